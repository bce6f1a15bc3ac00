Namespace Galnelio
Partial Class FrmWechselrichter
    Inherits Galnelio.FrmDatabase

    Friend WithEvents buEdit As Galnelio.Controls.ButtonLanguage
    Friend WithEvents tb_CosPhi As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents buLoeschen As Galnelio.Controls.ButtonLanguage
    Friend WithEvents buCopy As Galnelio.Controls.ButtonLanguage
    Friend WithEvents buSave As Galnelio.Controls.ButtonLanguage
    Friend WithEvents lvListeCopy As Galnelio.Controls.ListView
    Friend WithEvents buEditNichtEigeneWR As Galnelio.Controls.ButtonLanguage
    Friend WithEvents combo_maxAusgangsquerschnitt As Galnelio.Controls.ComboBoxLanguageSelfTranslatedClass
    Friend WithEvents lab_maxAusgangsquerschnitt As Galnelio.Controls.LabelLanguage
    Friend WithEvents combo_minAusgangsquerschnitt As Galnelio.Controls.ComboBoxLanguageSelfTranslatedClass
    Friend WithEvents lab_minAusgangsquerschnitt As Galnelio.Controls.LabelLanguage
    Friend WithEvents combo_maxEingangsquerschnitt As Galnelio.Controls.ComboBoxLanguageSelfTranslatedClass
    Friend WithEvents lab_maxEingangsquerschnitt As Galnelio.Controls.LabelLanguage
    Friend WithEvents combo_minEingangsquerschnitt As Galnelio.Controls.ComboBoxLanguageSelfTranslatedClass
    Friend WithEvents lab_minEingangsquerschnitt As Galnelio.Controls.LabelLanguage
    Friend WithEvents buReset As Galnelio.Controls.ButtonLanguage
    Friend WithEvents buClose2 As Galnelio.Controls.ButtonLanguage
    Friend WithEvents buClose3 As Galnelio.Controls.ButtonLanguage
    Friend WithEvents buClose1 As Galnelio.Controls.ButtonLanguage
    Friend WithEvents buClose5 As Galnelio.Controls.ButtonLanguage
    Friend WithEvents budefault As Galnelio.Controls.ButtonLanguage
    Friend WithEvents tbArtikelnummer As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents panWirkungsgradkurven As Galnelio.Controls.Panel
    Friend WithEvents regWirkungsgradkurven As Galnelio.Controls.Navigation.Registerkarten
    Friend WithEvents panWirkungsgradKurve2 As Galnelio.Controls.Panel
    Friend WithEvents tb_Eta5_2 As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents tbEingangsspannung1_2 As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents tb_Eta10_2 As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents tb_Eta30_2 As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents tb_Eta20_2 As Galnelio.Controls.TextBoxDescValueUnitLanguage
End Class
End Namespace
