Partial Class UserVerbrauch
    Inherits Galnelio.UserControl

    Friend WithEvents panLastStandard As Galnelio.Controls.Panel
    Friend WithEvents panDiagramm As Galnelio.Controls.Panel
    Friend WithEvents panDiagrammLastgang As Galnelio.Controls.Panel
    Friend WithEvents panImportierteLast As Galnelio.Controls.Panel
    Friend WithEvents panQuoten As Galnelio.Controls.Panel

    Friend WithEvents comboLastgangTyp As Galnelio.Controls.ComboBoxLanguage
    Friend WithEvents labLastgangTyp As Galnelio.Controls.LabelLanguage
    Friend WithEvents comboLastgangJahr As Galnelio.Controls.ComboBoxLanguage
    Friend WithEvents labLastgangJahr As Galnelio.Controls.LabelLanguage

    Friend WithEvents rdbAutarkiequote As Galnelio.Controls.RadioButton.RadioButtonLanguage
    Friend WithEvents numAutarkiequote As Galnelio.Controls.NumericUpDown
    Friend WithEvents labAutarkiequoteEinheit As Galnelio.Controls.LabelLanguage
    Friend WithEvents rdbEigenverbrauchsquote As Galnelio.Controls.RadioButton.RadioButtonLanguage
    Friend WithEvents numEigenverbrauchsquote As Galnelio.Controls.NumericUpDown
    Friend WithEvents cbAkkuBeachten As Galnelio.Controls.CheckBoxLanguage
    Friend WithEvents labEigenverbrauchsquoteEinheit As Galnelio.Controls.LabelLanguage

    Friend WithEvents comboLastprofile As Galnelio.Controls.ComboBoxLanguage
    Friend WithEvents labLastprofile As Galnelio.Controls.LabelLanguage
    Friend WithEvents comboVorlageJahr As Galnelio.Controls.ComboBoxLanguage
    Friend WithEvents labVorlageJahr As Galnelio.Controls.LabelLanguage
    Friend WithEvents tbGesamtverbauchJahr As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents tbImportLastprofil As Galnelio.Controls.TextBoxDescValueUnitLanguage

    Friend WithEvents buDurchsuchenImport As Galnelio.Controls.ButtonLanguage

    Friend WithEvents btnZurueck As Galnelio.Controls.ButtonLanguage
    Friend WithEvents btnVorwaerts As Galnelio.Controls.ButtonLanguage
    Friend WithEvents dtpLastgangTag As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnJahresuebersicht As Galnelio.Controls.ButtonLanguage
    Friend WithEvents panLastgangDatum As Galnelio.Controls.Panel
    Friend WithEvents lab_LabelY As Galnelio.Controls.Label
End Class
