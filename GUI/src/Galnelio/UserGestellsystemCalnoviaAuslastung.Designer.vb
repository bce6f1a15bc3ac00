Partial Class UserGestellsystemCalnoviaAuslastung
    Inherits Galnelio.UserControl

    Friend WithEvents comboGestellsystemTyp As Galnelio.Controls.ComboBoxLanguage
    Friend WithEvents labGestellsystemTyp As Galnelio.Controls.LabelLanguage
    Friend WithEvents pCalnoviaKlemmsystem As Galnelio.Controls.Panel
    Friend WithEvents cbHolzschrauben As Galnelio.Controls.CheckBoxLanguage
    Friend WithEvents labHolzschrauben As Galnelio.Controls.LabelLanguage
    Friend WithEvents comboHolzschrauben As Galnelio.Controls.ComboBox
    Friend WithEvents cb4MeterSchiene As Galnelio.Controls.CheckBoxLanguage
    Friend WithEvents pbKlemme As Galnelio.Controls.PictureBox
    Friend WithEvents comboModulKlemmen As Galnelio.Controls.ComboBox
    Friend WithEvents labModulKlemmen As Galnelio.Controls.LabelLanguage
    Friend WithEvents lblRenrizaSchienenlaenge As Galnelio.Controls.LabelLanguage
    Friend WithEvents labMoeglicheBelegung As Galnelio.Controls.LabelLanguage
    Friend WithEvents pbGestellsystem As Galnelio.Controls.PictureBox
    Friend WithEvents userFixZKonfiguration As Galnelio.UserGestellsystemkonfigurationFixZ
    Friend WithEvents lblHinweisHolzschraube As Galnelio.Controls.LabelLanguage
    Friend WithEvents pAuslastungBfmSchiene As Galnelio.Controls.Panel
    Friend WithEvents pbBFM As Galnelio.Controls.PictureBox
    Friend WithEvents pbTraegerprofil As Galnelio.Controls.PictureBox
    Friend WithEvents comboHakenVariante As Galnelio.Controls.ComboBoxLanguage
    Friend WithEvents labBefestigungsmittel As Galnelio.Controls.LabelLanguage
    Friend WithEvents userRegisterkarten As Galnelio.Controls.Navigation.Registerkarten
    Friend WithEvents lvAuslastungSchieneMt As System.Windows.Forms.ListView
    Friend WithEvents lvAuslastungBFM As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents comboGewuenschteSchienenLaenge As Galnelio.Controls.ComboBox
    Friend WithEvents panDummyTop As Galnelio.Controls.Panel
    Friend WithEvents labModulabstandVertikal_mm As Galnelio.Controls.LabelDescriptionValueUnitLanguage
    Friend WithEvents labModulabstandHorizontal_mm As Galnelio.Controls.LabelDescriptionValueUnitLanguage
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents pbGrundprofil As Galnelio.Controls.PictureBox
End Class
