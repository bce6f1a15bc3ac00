Namespace Galnelio.Forms.Base
Partial Class FrmProgrammSetting
    Inherits Galnelio.Forms.FrmBase

    Friend WithEvents userStandortAuswahl As Galnelio.Controls.UserStandortAuswahl
    Friend WithEvents pStandort As Galnelio.Controls.Panel
    Friend WithEvents pAllgemein As Galnelio.Controls.Panel
    Friend WithEvents pAuslegung As Galnelio.Controls.Panel
    Friend WithEvents userRegisterkarten As Galnelio.Controls.Navigation.Registerkarten
    Friend WithEvents pDachzeichnung As Galnelio.Controls.Panel
    Friend WithEvents pVerschattung As Galnelio.Controls.Panel
    Friend WithEvents pStueckliste As Galnelio.Controls.Panel

    Friend WithEvents cbDachzeichnungWartungGangXAktiv As Galnelio.Controls.CheckBoxLanguage
    Friend WithEvents cbDachzeichnungWartungGangYAktiv As Galnelio.Controls.CheckBoxLanguage
    Friend WithEvents tbDachzeichnungWartungsgangXAbstandBeginnenNach_m As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents tbDachzeichnungWartungsgangYAbstandBeginnenNach_m As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents tbDachzeichnungWartungsgangBreiteX_m As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents tbDachzeichnungWartungsgangBreiteY_m As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents labWartungsgangTitel As Galnelio.Controls.LabelLanguage
    Friend WithEvents cbMaxPhasenSchieflastBeachten As Galnelio.Controls.CheckBoxLanguage

    Friend WithEvents comboStuecklisteSeperator As Galnelio.Controls.ComboBoxLanguage

    Friend WithEvents comboStuecklisteSpalte1 As Galnelio.Controls.ComboBoxLanguage
    Friend WithEvents comboStuecklisteSpalte2 As Galnelio.Controls.ComboBoxLanguage
    Friend WithEvents comboStuecklisteSpalte3 As Galnelio.Controls.ComboBoxLanguage
    Friend WithEvents comboStuecklisteSpalte4 As Galnelio.Controls.ComboBoxLanguage
    Friend WithEvents comboStuecklisteSpalte5 As Galnelio.Controls.ComboBoxLanguage
    Friend WithEvents comboStuecklisteSpalte6 As Galnelio.Controls.ComboBoxLanguage
    Friend WithEvents comboStuecklisteSpalte7 As Galnelio.Controls.ComboBoxLanguage
    Friend WithEvents labStuecklisteSetting As Galnelio.Controls.LabelLanguage
    Friend WithEvents labStuecklisteSettingSpalte5Und6 As Galnelio.Controls.LabelLanguage
    Friend WithEvents labStuecklisteSettingSpalte3Und4 As Galnelio.Controls.LabelLanguage
    Friend WithEvents labStuecklisteSettingSpalte1Und2 As Galnelio.Controls.LabelLanguage
    Friend WithEvents labStuecklisteSettingSeperator As Galnelio.Controls.LabelLanguage

    Friend WithEvents labStandortStandardTitel As Galnelio.Controls.LabelLanguage
    Friend WithEvents panDummyTop As Galnelio.Controls.GroupBoxLanguage
    Friend WithEvents comboCultureInfos As Galnelio.Controls.ComboBox
    Friend WithEvents labDefaultSprache As Galnelio.Controls.LabelLanguage
    Friend WithEvents labAllgemeinesTitel As Galnelio.Controls.LabelLanguage
    Friend WithEvents labPfadProjektdateien As Galnelio.Controls.LabelLanguage
    Friend WithEvents tbPfadProjektdateien As Galnelio.Controls.TextBox
    Protected WithEvents buPfadauswahlzuProjektdateien As Galnelio.Controls.ButtonLanguage
    Friend WithEvents labPfadStuecklistenexport As Galnelio.Controls.LabelLanguage
End Class
End Namespace
