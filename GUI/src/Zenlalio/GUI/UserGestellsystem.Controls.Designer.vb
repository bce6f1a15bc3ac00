Namespace Zenlalio.GUI

Partial Class UserGestellsystem
    Inherits Galnelio.UserControl
    Implements Galnelio.IUserGestellsystemTyp

    Friend WithEvents labModulabstandHorizontal_mm As Galnelio.Controls.LabelDescriptionValueUnitLanguage
    Friend WithEvents grpGestellsystem As Galnelio.Controls.GroupBoxLanguage
    Friend WithEvents pAufstaenderung As Windows.Forms.Panel
    Friend WithEvents pSchraegdach As Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents labMoeglicheBelegung As Galnelio.Controls.LabelLanguage
    Friend WithEvents labGestellsystemTyp As Galnelio.Controls.LabelLanguage
    Friend WithEvents comboGestellsystemTyp As Galnelio.Controls.ComboBoxLanguage
    Friend WithEvents pbGestellsystem As System.Windows.Forms.PictureBox
    Friend WithEvents lblAnmerkungText As Galnelio.Controls.LabelLanguage
    Friend WithEvents lblAnmerkung As Galnelio.Controls.LabelLanguage
    Friend WithEvents comboDachhaken As Galnelio.Controls.ComboBoxLanguage
    Friend WithEvents labBefestigungsmittel As Galnelio.Controls.LabelLanguage
    Friend WithEvents comboGrundProfilArt As Galnelio.Controls.ComboBox
    Friend WithEvents labGestellsystemGrundSchiene As Galnelio.Controls.LabelLanguage
    Friend WithEvents comboTraegerProfilArt As Galnelio.Controls.ComboBox
    Friend WithEvents labGestellsystemTraegerSchiene As Galnelio.Controls.LabelLanguage
    Friend WithEvents comboKlemmsystem As Galnelio.Controls.ComboBox
    Friend WithEvents labModulKlemmen As Galnelio.Controls.LabelLanguage
    Friend WithEvents tbReihenAbstand As Galnelio.Controls.TextboxDescValueUnitConverterLanguage
    Friend WithEvents comboVerschattungswinkel As Galnelio.Controls.ComboBox
    Friend WithEvents lblVerschattungswinkel As Galnelio.Controls.LabelLanguage
    Friend WithEvents lblModulausrichtung As Galnelio.Controls.LabelLanguage
    Friend WithEvents comboBautenschutz As Galnelio.Controls.ComboBox
    Friend WithEvents lblBautenschutz As Galnelio.Controls.LabelLanguage
    Friend WithEvents labGKVerfeinerung As Galnelio.Controls.LabelLanguage
    Friend WithEvents comboGKVerfeinerung As Galnelio.Controls.ComboBox
    Friend WithEvents pbModulklemme As System.Windows.Forms.PictureBox
    Friend WithEvents pbGrundprofile As System.Windows.Forms.PictureBox
    Friend WithEvents pbTraegerProfil As System.Windows.Forms.PictureBox
    Friend WithEvents pbBFM As System.Windows.Forms.PictureBox
    Friend WithEvents comboSchienenlaenge As Galnelio.Controls.ComboBox
    Friend WithEvents labSchienenlaenge As Galnelio.Controls.LabelLanguage
    Friend WithEvents pbGestellsystemTyp As System.Windows.Forms.PictureBox
    Friend WithEvents comboModulklemmenFlachdach As Galnelio.Controls.ComboBox
    Friend WithEvents lblModulklemmenFlachdach As Galnelio.Controls.LabelLanguage
End Class

End Namespace
