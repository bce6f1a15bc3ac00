Partial Class FrmPVModule
    Inherits FrmDatabase

    Friend WithEvents chkKurzeSeiteKlemmen As Galnelio.Controls.CheckBoxLanguage
    Friend WithEvents comboAktuell As Galnelio.Controls.ComboBoxLanguageSelfTranslatedClass
    Friend WithEvents labAktuell As Galnelio.Controls.LabelLanguage
    Friend WithEvents lvListeImportExport As Galnelio.Controls.ListView
    Friend WithEvents buEditNichtEigeneModul As Galnelio.Controls.ButtonLanguage
    Friend WithEvents lvListeCopy As Galnelio.Controls.ListView
    Friend WithEvents buCloseImportExport As Galnelio.Controls.ButtonLanguage
    Friend WithEvents buCloseOverview As Galnelio.Controls.ButtonLanguage
    Friend WithEvents buCloseEdit As Galnelio.Controls.ButtonLanguage
    Friend WithEvents buDefaultModul As Galnelio.Controls.ButtonLanguage
    Friend WithEvents buReset As Galnelio.Controls.ButtonLanguage
    Friend WithEvents buCloseCopy As Galnelio.Controls.ButtonLanguage
    Friend WithEvents labHinweisZuDenEinheiten As Galnelio.Controls.LabelLanguage
    Friend WithEvents tb_Artikelnummer As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents upSuche As UserpartArtikelsuche
End Class
