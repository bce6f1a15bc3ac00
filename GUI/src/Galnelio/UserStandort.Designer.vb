Partial Class UserStandort
    Inherits Galnelio.UserControl

    Friend WithEvents UserStandortAuswahl1 As Galnelio.Controls.UserStandortAuswahl
    Friend WithEvents grpLocationAuswahl As Galnelio.Controls.GroupBoxLanguage
    Friend WithEvents labBreitengrad As Galnelio.Controls.LabelDescriptionValueUnitLanguage
    Friend WithEvents labLaengengrad As Galnelio.Controls.LabelDescriptionValueUnitLanguage
    Friend WithEvents grpStandortParameter As Galnelio.Controls.GroupBoxLanguage
    Friend WithEvents pEinstrahlungskarte As Galnelio.Controls.PanelWithPictureBox
    Friend WithEvents pGelaendeKategorie1 As Galnelio.Controls.RadioButton.RadioButtonPicture
    Friend WithEvents pGelaendeKategorie2 As Galnelio.Controls.RadioButton.RadioButtonPicture
    Friend WithEvents pGelaendeKategorie3 As Galnelio.Controls.RadioButton.RadioButtonPicture
    Friend WithEvents pGelaendeKategorie4 As Galnelio.Controls.RadioButton.RadioButtonPicture
    Friend WithEvents pGelaendeKategorie5 As Galnelio.Controls.RadioButton.RadioButtonPicture
    Friend WithEvents pGelaendeKategorie6 As Galnelio.Controls.RadioButton.RadioButtonPicture
    Friend WithEvents labHNN As Galnelio.Controls.TextboxDescValueUnitConverterLanguage
    Friend WithEvents labWindlastzoneTitel As Galnelio.Controls.LabelLanguage
    Friend WithEvents labKategorieTitel As Galnelio.Controls.LabelLanguage
    Friend WithEvents labSonnen As Galnelio.Controls.LabelDescriptionValueUnitLanguage
    Friend WithEvents pSchneelastzonenkarteDE As Galnelio.Controls.PanelWithPictureBoxLanguage
    Friend WithEvents pWindlastzonenkarteDE As Galnelio.Controls.PanelWithPictureBoxLanguage
    Friend WithEvents pSchneelastzonenkarteTR As Galnelio.Controls.PanelWithPictureBoxLanguage
End Class
