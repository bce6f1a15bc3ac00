Partial Class FrmModulverteiler
        Inherits FrmDatabase

    Friend WithEvents lvListeOverview As Galnelio.Controls.ListView
    Friend WithEvents comboDCAnschlussTyp As Galnelio.Controls.ComboBoxLanguageSelfTranslatedClass
    Friend WithEvents labDCAnschlusstyp As Galnelio.Controls.LabelLanguage
    Friend WithEvents tb_Hersteller As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents tb_ImaxGesamt_A As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents tb_Beschreibung_EN As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents tb_Beschreibung_DE As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents tb_QuerschnittEingang_qmm As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents tb_QuerschnittAusgang_qmm As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents tb_ImaxProStrang_A As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents tb_ImaxProMesskanal_A As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents tb_StranganzahlMax As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents tb_Originalpreis_Euro As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents tb_UdcMax_V As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents tb_StromstaerkeStrangsicherung As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents checkbox_Strangueberwachung As Galnelio.Controls.CheckBoxLanguage
    Friend WithEvents lab_Strangueberwachung As Galnelio.Controls.LabelLanguage
    Friend WithEvents checkbox_StrangSicherung As Galnelio.Controls.CheckBoxLanguage
    Friend WithEvents lab_StrangSicherung As Galnelio.Controls.LabelLanguage
    Friend WithEvents comboProduktGruppe As Galnelio.Controls.ComboBoxLanguageSelfTranslatedClass
    Friend WithEvents labProduktGruppe As Galnelio.Controls.LabelLanguage
    Friend WithEvents labModulRahmen As Galnelio.Controls.LabelLanguage
    Friend WithEvents comboRabattGruppe As Galnelio.Controls.ComboBoxLanguageSelfTranslatedClass
    Friend WithEvents labRabattGruppe As Galnelio.Controls.LabelLanguage
    Friend WithEvents buLoeschen As Galnelio.Controls.ButtonLanguage
    Friend WithEvents buEdit As Galnelio.Controls.ButtonLanguage
    Friend WithEvents buSave As Galnelio.Controls.ButtonLanguage
    Friend WithEvents buCopy As Galnelio.Controls.ButtonLanguage
    Friend WithEvents buExport As Galnelio.Controls.ButtonLanguage
    Friend WithEvents buImport As Galnelio.Controls.ButtonLanguage
    Friend WithEvents lvListeImportExport As Galnelio.Controls.ListView
    Friend WithEvents buEditNichtEigeneModul As Galnelio.Controls.ButtonLanguage
End Class
