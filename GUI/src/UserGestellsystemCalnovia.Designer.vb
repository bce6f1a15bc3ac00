Partial Class UserGestellsystemCalnovia
    Inherits Galnelio.UserControl

    Friend WithEvents comboGestellsystemTyp As Galnelio.Controls.ComboBoxLanguage
    Friend WithEvents labGestellsystemTyp As Galnelio.Controls.LabelLanguage
    Friend WithEvents pCalnoviaKlemmsystem As System.Windows.Forms.Panel
    Friend WithEvents comboDacheindeckung As Galnelio.Controls.ComboBoxLanguage
    Friend WithEvents labDacheindeckung As Galnelio.Controls.LabelLanguage
    Friend WithEvents cbHolzschrauben As Galnelio.Controls.CheckBoxLanguage
    Friend WithEvents labHolzschrauben As Galnelio.Controls.LabelLanguage
    Friend WithEvents comboHolzschrauben As Galnelio.Controls.ComboBox
    Friend WithEvents labModulabstandVertikal_mm As Galnelio.Controls.LabelDescriptionValueUnitLanguage
    Friend WithEvents cb4MeterSchiene As Galnelio.Controls.CheckBoxLanguage
    Friend WithEvents labModulabstandHorizontal_mm As Galnelio.Controls.LabelDescriptionValueUnitLanguage
    Friend WithEvents pbKlemme As Galnelio.Controls.PictureBox
    Friend WithEvents comboModulKlemmen As Galnelio.Controls.ComboBox
    Friend WithEvents cbKlickTop As Galnelio.Controls.CheckBoxLanguage
    Friend WithEvents comboHakenVariante As Galnelio.Controls.ComboBoxLanguage
    Friend WithEvents labModulKlemmen As Galnelio.Controls.LabelLanguage
    Friend WithEvents labBefestigungsmittel As Galnelio.Controls.LabelLanguage
    Friend WithEvents pbTraegerprofil As Galnelio.Controls.PictureBox
    Friend WithEvents comboDachhaken As Galnelio.Controls.ComboBoxLanguage
    Friend WithEvents comboTraegerProfilArt As Galnelio.Controls.ComboBox
    Friend WithEvents labGestellsystemSchiene As Galnelio.Controls.LabelLanguage
    Friend WithEvents comboStuetzen As Galnelio.Controls.ComboBoxLanguage
    Friend WithEvents labAnstellwinkel_grad As Galnelio.Controls.LabelLanguage
    Friend WithEvents numAnstellwinkel_grad As Galnelio.Controls.NumericUpDownDecimal
    Friend WithEvents labAnstellwinkel_gradEinheit As System.Windows.Forms.Label
    Friend WithEvents cbMitAufliegen As Galnelio.Controls.CheckBoxLanguage
    Friend WithEvents comboGewuenschteSchienenLaenge As Galnelio.Controls.ComboBox
    Friend WithEvents lblRenrizaSchienenlaenge As Galnelio.Controls.LabelLanguage
    Friend WithEvents grpGestellsystem As Galnelio.Controls.GroupBoxLanguage
    Friend WithEvents labMoeglicheBelegung As Galnelio.Controls.LabelLanguage
    Friend WithEvents pbGestellsystem As Galnelio.Controls.PictureBox
    Friend WithEvents userFixZKonfiguration As UserGestellsystemkonfigurationFixZ
    Friend WithEvents pbAluGridStandard As Galnelio.Controls.PictureBox
    Friend WithEvents pAluGrid As System.Windows.Forms.Panel
    Friend WithEvents pAluGrid100 As System.Windows.Forms.Panel
End Class
