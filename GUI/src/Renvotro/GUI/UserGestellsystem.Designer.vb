Namespace Renvotro.GUI
    Partial Class UserGestellsystem
        Inherits Galnelio.UserControl

        Friend WithEvents LabelLanguage1 As Galnelio.Controls.LabelLanguage
        Friend WithEvents TextBoxDescValueUnitLanguageMontagepreis As Galnelio.Controls.TextBoxDescValueUnitLanguage
        Friend WithEvents ComboBoxLanguage1 As Galnelio.Controls.ComboBoxLanguage
        Friend WithEvents LabelLanguage2 As Galnelio.Controls.LabelLanguage
        Friend WithEvents ComboBoxLanguage2 As Galnelio.Controls.ComboBoxLanguage
        Friend WithEvents ComboBoxLanguage3 As Galnelio.Controls.ComboBoxLanguage
        Friend WithEvents LabelLanguage3 As Galnelio.Controls.LabelLanguage
        Friend WithEvents ComboBoxLanguage4 As Galnelio.Controls.ComboBoxLanguage
        Friend WithEvents LabelLanguage4 As Galnelio.Controls.LabelLanguage
        Friend WithEvents CheckBoxLanguageMontageAufFlachdach As Galnelio.Controls.CheckBoxLanguage
        Friend WithEvents CheckBoxLanguageMontageInnerhalb As Galnelio.Controls.CheckBoxLanguage
        Friend WithEvents TextBoxDescValueUnitLanguageModulHoehe As Galnelio.Controls.TextBoxDescValueUnitLanguage
        Friend WithEvents TextBoxDescValueUnitLanguage1 As Galnelio.Controls.TextBoxDescValueUnitLanguage
        Friend WithEvents TextBoxDescValueUnitLanguage2 As Galnelio.Controls.TextBoxDescValueUnitLanguage
        Friend WithEvents TextBoxDescValueUnitLanguage3 As Galnelio.Controls.TextBoxDescValueUnitLanguage
        Friend WithEvents GroupBoxLanguage1 As Galnelio.Controls.GroupBoxLanguage
        Friend WithEvents TextBoxDescValueUnitLanguage4 As Galnelio.Controls.TextBoxDescValueUnitLanguage
        Friend WithEvents LabelLanguage5 As Galnelio.Controls.LabelLanguage
        Friend WithEvents TextBoxDescValueUnitLanguage5 As Galnelio.Controls.TextBoxDescValueUnitLanguage
        Friend WithEvents TextBoxDescValueUnitLanguage6 As Galnelio.Controls.TextBoxDescValueUnitLanguage
        Friend WithEvents PictureBox1 As Galnelio.Controls.PictureBox
        Friend WithEvents PictureBox2 As Galnelio.Controls.PictureBox
        Friend WithEvents LabelLanguage6 As Galnelio.Controls.LabelLanguage
        Friend WithEvents TextBoxDescValueUnitLanguagePreisProOberflAechenzuschlag As Galnelio.Controls.TextBoxDescValueUnitLanguage
        Friend WithEvents GroupBoxLanguage2 As Galnelio.Controls.GroupBoxLanguage
        Friend WithEvents PictureBox3 As Galnelio.Controls.PictureBox
        Friend WithEvents PictureBox4 As Galnelio.Controls.PictureBox
        Friend WithEvents PictureBox5 As Galnelio.Controls.PictureBox
        Friend WithEvents PictureBox6 As Galnelio.Controls.PictureBox
        Friend WithEvents CheckBoxLanguageAufgebockt As Galnelio.Controls.CheckBoxLanguage
        Friend WithEvents ComboBoxLanguage5 As Galnelio.Controls.ComboBoxLanguage
        Friend WithEvents LabelLanguage7 As Galnelio.Controls.LabelLanguage
        Friend WithEvents ComboBoxLanguageMarkeKonusdach As Galnelio.Controls.ComboBoxLanguage
        Friend WithEvents GroupBoxLanguage3 As Galnelio.Controls.GroupBoxLanguage
        Friend WithEvents ComboBoxLanguage6 As Galnelio.Controls.ComboBoxLanguage
        Friend WithEvents LabelLanguage8 As Galnelio.Controls.LabelLanguage
        Friend WithEvents ComboBoxLanguage7 As Galnelio.Controls.ComboBoxLanguage
        Friend WithEvents LabelLanguage9 As Galnelio.Controls.LabelLanguage
        Friend WithEvents ComboBoxLanguage8 As Galnelio.Controls.ComboBoxLanguage
        Friend WithEvents LabelLanguage10 As Galnelio.Controls.LabelLanguage
    End Class
End Namespace
