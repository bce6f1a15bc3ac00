Namespace GUI.Service
Partial Class UserWirtschaftlichkeitsFinanzierung
    Inherits Galnelio.UserControl

    Friend WithEvents CheckBoxUmstatzsteuer As System.Windows.Forms.CheckBox
    Friend WithEvents labErtragssteuern As Galnelio.Controls.LabelLanguage
    Friend WithEvents CheckBoxErtragsseuern As System.Windows.Forms.CheckBox
    Friend WithEvents grpAbschreibung As Galnelio.Controls.GroupBoxLanguage
    Friend WithEvents labAbschreibungsmethode As Galnelio.Controls.LabelLanguage
    Friend WithEvents comboAbschreibungsmethode As Galnelio.Controls.ComboBoxLanguage
    Friend WithEvents NumericUpDownAbschreibungssatz As Galnelio.Controls.NumericUpDown
    Private WithEvents labAbschreibungssatzEinheit As System.Windows.Forms.Label
    Friend WithEvents labAbschreibungssatz As Galnelio.Controls.LabelLanguage
    Friend WithEvents comboAbschreibungsdauer As Galnelio.Controls.ComboBox
    Friend WithEvents labAbschreibungsdauer As Galnelio.Controls.LabelLanguage
    Friend WithEvents LabelLanguage2 As Galnelio.Controls.LabelLanguage
    Friend WithEvents labSonderabschreibung As Galnelio.Controls.LabelLanguage
    Friend WithEvents CheckBoxSonderabschreibung As System.Windows.Forms.CheckBox
    Friend WithEvents labSonderabschreibungsbetrag As Galnelio.Controls.LabelDescriptionValueUnitLanguage
    Friend WithEvents NumericUpDownSonderabschreibungssatz As Galnelio.Controls.NumericUpDown
    Private WithEvents labSonderabschreibungssatzEinheit As System.Windows.Forms.Label
    Friend WithEvents labSonderabschreibungssatz As Galnelio.Controls.LabelLanguage
    Friend WithEvents labJahr2 As Galnelio.Controls.LabelLanguage
    Friend WithEvents labJahr1 As Galnelio.Controls.LabelLanguage
    Friend WithEvents labAufteilung As Galnelio.Controls.LabelLanguage
    Friend WithEvents labJahr3 As Galnelio.Controls.LabelLanguage
    Friend WithEvents labJahr4 As Galnelio.Controls.LabelLanguage
    Friend WithEvents labJahr5 As Galnelio.Controls.LabelLanguage
    Friend WithEvents NumericUpDownJahr1 As Galnelio.Controls.NumericUpDown
    Friend WithEvents NumericUpDownJahr2 As Galnelio.Controls.NumericUpDown
    Friend WithEvents NumericUpDownJahr3 As Galnelio.Controls.NumericUpDown

End Class
End Namespace
