Partial Class UserStoerobjekt
    Inherits Galnelio.UserControl

    Friend WithEvents labStartpointY As Galnelio.Controls.TextboxDescValueUnitConverterLanguage
    Friend WithEvents labStartpointYDachausschnitt As Galnelio.Controls.TextboxDescValueUnitConverterLanguage
    Friend WithEvents labStartpointX As Galnelio.Controls.TextboxDescValueUnitConverterLanguage
    Friend WithEvents labStartpointXDachausschnitt As Galnelio.Controls.TextboxDescValueUnitConverterLanguage
    Friend WithEvents labC As Galnelio.UserControls.Quicktip.TextBoxDescValueUnitLanguage
    Friend WithEvents labA As Galnelio.UserControls.Quicktip.TextBoxDescValueUnitLanguage
    Friend WithEvents labGDachausschnit As Galnelio.Controls.TextboxDescValueUnitConverterLanguage
    Friend WithEvents labB As Galnelio.UserControls.Quicktip.TextBoxDescValueUnitLanguage
    Friend WithEvents labHDachausschnitt As Galnelio.Controls.TextboxDescValueUnitConverterLanguage
    Friend WithEvents labName As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents labNameDachausschnitt As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents txtName As Galnelio.Controls.TextBoxMaskedLanguage
    Friend WithEvents txtNameDachausschnitt As Galnelio.Controls.TextBoxMaskedLanguage
    Friend WithEvents labStoerobjektTitel As Galnelio.Controls.LabelLanguage
    Friend WithEvents labStoerobjektTitelDachausschnitt As Galnelio.Controls.LabelLanguage
    Friend WithEvents buUebernehmen As Galnelio.Controls.ButtonNavLanguage
    Friend WithEvents buUebernehmenDachausschnitt As Galnelio.Controls.ButtonNavLanguage
    Friend WithEvents cbBildDesStoerobjektsAnzeigen As Galnelio.Controls.CheckBoxLanguage
    Friend WithEvents picDachfenster As Galnelio.Controls.RadioButton.RadioButtonPicture
    Friend WithEvents picGiebelgaube As Galnelio.Controls.RadioButton.RadioButtonPicture
    Friend WithEvents picKamin As Galnelio.Controls.RadioButton.RadioButtonPicture
    Friend WithEvents picRundkamin As Galnelio.Controls.RadioButton.RadioButtonPicture
    Friend WithEvents picSchleppgaube As Galnelio.Controls.RadioButton.RadioButtonPicture
    Friend WithEvents picDreieckRechterWinkelLinksUnten As Galnelio.Controls.RadioButton.RadioButtonPicture
    Friend WithEvents picDreieckRechterWinkelRechtsUnten As Galnelio.Controls.RadioButton.RadioButtonPicture
    Friend WithEvents picDreieckGleichschenklig As Galnelio.Controls.RadioButton.RadioButtonPicture

End Class
