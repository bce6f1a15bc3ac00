Partial Class UserGestellsystemIXRATEC
    Inherits Galnelio.UserControl

    Friend WithEvents labModulabstandHorizontal_mm As Galnelio.Controls.LabelDescriptionValueUnitLanguage
    Friend WithEvents comboModulKlemmen As Galnelio.Controls.ComboBox
    Friend WithEvents labBefestigungsmittel As Galnelio.Controls.LabelLanguage
    Friend WithEvents comboDachhaken As Galnelio.Controls.ComboBoxLanguage
    Friend WithEvents comboTraegerProfilArt As Galnelio.Controls.ComboBox
    Friend WithEvents labGestellsystemTyp As Galnelio.Controls.LabelLanguage
    Friend WithEvents comboGestellsystemTyp As Galnelio.Controls.ComboBoxLanguage
    Friend WithEvents grpGestellsystem As Galnelio.Controls.GroupBoxLanguage
    Friend WithEvents labMoeglicheBelegung As Galnelio.Controls.LabelLanguage
    Friend WithEvents labGestellsystemTraegerSchiene As Galnelio.Controls.LabelLanguage
    Friend WithEvents labModulKlemmen As Galnelio.Controls.LabelLanguage
    Friend WithEvents pbGestellsystembild As Galnelio.Controls.PanelWithPictureBox
    Friend WithEvents pbLogo As Galnelio.Controls.PanelWithPictureBox
    Friend WithEvents tbBreiteRevisionsgang As Galnelio.Controls.TextboxDescValueUnitConverterLanguage
    Friend WithEvents lblAufstaenderungsWinkel As Galnelio.Controls.LabelLanguage
    Friend WithEvents comboAufstaenderungswinkel As Galnelio.Controls.ComboBox
    Friend WithEvents pbTraegerprofil As Galnelio.Controls.PictureBox
    Friend WithEvents pbBfm As Galnelio.Controls.PictureBox
    Friend WithEvents labAuslastungSchiene As Galnelio.Controls.LabelDescriptionValueUnitLanguage
    Friend WithEvents labAuslastungHaken As Galnelio.Controls.LabelDescriptionValueUnitLanguage
    Friend WithEvents pbKlemmen As Galnelio.Controls.PictureBox
End Class
