Imports Galnelio.Controls

Namespace GUI.Service
Partial Class UserWirtschaftlichkeitsFinanzierung
    Inherits Galnelio.UserControl

    Friend WithEvents lblEEGUmlageEinheit As Galnelio.Controls.LabelLanguage
    Friend WithEvents txtEEGUmlage As Galnelio.Controls.TextBoxMaskedLanguage
    Friend WithEvents lblEEGUmlage As Galnelio.Controls.LabelLanguage
    Friend WithEvents lblPersonenidentitaet As Galnelio.Controls.LabelLanguage
    Friend WithEvents comboPersonenidentitaet As Galnelio.Controls.ComboBoxLanguage
    Friend WithEvents btnInvestRefresh As Galnelio.Controls.ButtonLanguage

End Class
End Namespace
