Imports Galnelio.Controls

Partial Class UserGestellsystemObrotor
    Inherits Galnelio.UserControl

    Friend WithEvents labReihenverbinder As LabelLanguage
    Friend WithEvents comboReihenverbinder As Galnelio.Controls.ComboBox
    Friend WithEvents labBlechaufhaengung As LabelLanguage
    Friend WithEvents comboBlechaufhaengung As Galnelio.Controls.ComboBox
    Friend WithEvents labRueckwandblech As LabelLanguage
    Friend WithEvents comboRueckwandblech As Galnelio.Controls.ComboBox

    Friend WithEvents labKabelMeldungsText As LabelLanguage

    Friend WithEvents tb_Kabel_AnzahlKabelklemmen As TextboxDescValueUnitConverterLanguage
    Friend WithEvents tb_Kabel_AnzahlDeckel As TextboxDescValueUnitConverterLanguage
    Friend WithEvents tb_Kabel_AnzahlReihenverbinder1020 As TextboxDescValueUnitConverterLanguage
    Friend WithEvents tb_Kabel_AnzahlReihenverbinder680 As TextboxDescValueUnitConverterLanguage
    Friend WithEvents tb_Kabel_AnzahlReihenverbinder380 As TextboxDescValueUnitConverterLanguage
    Friend WithEvents buArtikelOptionenReset As ButtonLanguage
    Friend WithEvents comboErweitertAnschalten As Galnelio.Controls.ComboBox
    Friend WithEvents labErweitertAnschalten As LabelLanguage
    Friend WithEvents labErweitertAnschalten_Hinweis As LabelLanguage
    Friend WithEvents cbModultraegerVormontiert As CheckBoxLanguage
End Class
