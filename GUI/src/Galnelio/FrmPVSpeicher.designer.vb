Namespace Galnelio
Partial Class FrmPVSpeicher
    Inherits Galnelio.FrmDatabase

    Friend WithEvents buReset As Galnelio.Controls.ButtonLanguage
    Friend WithEvents buCloseCopy As Galnelio.Controls.ButtonLanguage
    Friend WithEvents tb_Artikelnummer As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents comboAktuell As Galnelio.Controls.ComboBoxLanguageSelfTranslatedClass
    Friend WithEvents labAktuell As Galnelio.Controls.LabelLanguage
    Friend WithEvents upSuche As Galnelio.UserpartArtikelsuche
    Friend WithEvents labSystemArt As Galnelio.Controls.LabelLanguage
    Friend WithEvents tb_MaxZyklen As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents tb_MaxEntladeLesitung As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents tb_MaxLadeLesitung As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents tb_ETAEntladen As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents tb_ETALaden As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents tb_DOD As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents tb_Kapazitaet As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents tb_AnzahlPhasen As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents tb_ArtikelnummerModule As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents tb_AnzahlModule As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents cb_Basiseinheit As Galnelio.Controls.CheckBoxLanguage
    Friend WithEvents tb_MaxStrangStrom As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents tb_MaxStrangspannung As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents cb_Netzparallel As Galnelio.Controls.CheckBoxLanguage
    Friend WithEvents cb_Foerderfaehig As Galnelio.Controls.CheckBoxLanguage
    Friend WithEvents cb_Drehstromfaehig As Galnelio.Controls.CheckBoxLanguage
    Friend WithEvents cb_PVSWRSet As Galnelio.Controls.CheckBoxLanguage
    Friend WithEvents cb_WRKompatiblitaet As Galnelio.Controls.CheckBoxLanguage
    Friend WithEvents bu_WRKompatilitaet As Galnelio.Controls.ButtonLanguage
    Friend WithEvents lv_WRKompatiblitaet As Galnelio.Controls.ListView
    Friend WithEvents cbBeachteMaxStrangstrom As Galnelio.Controls.CheckBoxLanguage
    Friend WithEvents cbBeachteMaxStrangSpannung As Galnelio.Controls.CheckBoxLanguage
    Friend WithEvents buNone As Galnelio.Controls.ButtonLanguage
End Class
End Namespace
