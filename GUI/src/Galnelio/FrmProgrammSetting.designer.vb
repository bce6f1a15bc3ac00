Namespace Galnelio
Partial Class FrmProgrammSetting
    Inherits Galnelio.FrmBase

#Region "Vom Windows Form-Designer generierter Code"

    Friend WithEvents tbPfadStuecklistenexport As Galnelio.Controls.TextBox
    Protected WithEvents buPfadauswahlzuStuecklistenexporten As Galnelio.Controls.ButtonLanguage
    Friend WithEvents labDefaultPVM As Galnelio.Controls.LabelLanguage
    Friend WithEvents labAktuellesPVM As Galnelio.Controls.Label
    Protected WithEvents buAktuellesPVM As Galnelio.Controls.ButtonLanguage
    Friend WithEvents subNavUserQuicktip As Galnelio.Controls.Quicktip.UserControl
    Friend WithEvents navUserHelpFrameUserContainer As Galnelio.Controls.Navigation.UserHelpFrame
    Friend WithEvents tbBerechnungsintervall_minuten As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents tbMinimalerSonnenwinkelUeberGebaeude_grad As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents tbMinimalerSonnenwinkelUeberHorizont_grad As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents panFarbe5 As System.Windows.Forms.Panel
    Friend WithEvents panFarbe4 As System.Windows.Forms.Panel
    Friend WithEvents panFarbe3 As System.Windows.Forms.Panel
    Friend WithEvents panFarbe2 As System.Windows.Forms.Panel
    Friend WithEvents panFarbe1 As System.Windows.Forms.Panel
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents labFarbe3 As Galnelio.Controls.LabelLanguage
    Friend WithEvents labFarbe2 As Galnelio.Controls.LabelLanguage
    Friend WithEvents labFarbe1 As Galnelio.Controls.LabelLanguage
    Friend WithEvents labFarbe5 As Galnelio.Controls.LabelLanguage
    Friend WithEvents labFarbe4 As Galnelio.Controls.LabelLanguage
    Friend WithEvents LabelLanguage2 As Galnelio.Controls.LabelLanguage
    Friend WithEvents LabelLanguage4 As Galnelio.Controls.LabelLanguage
    Friend WithEvents tbTemperaturVonUoc_Grad As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents tbTemperaturVonUmpp_Grad As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents labTemperaturModul As Galnelio.Controls.LabelLanguage
    Friend WithEvents labAuslegungsverhaeltnis As Galnelio.Controls.LabelLanguage
    Friend WithEvents tbAuslegungsverhaeltnisVon_Prozent As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents tbTemperaturBis_Grad As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents tbAuslegungsverhaeltnisBis_Prozent As Galnelio.Controls.TextBoxDescValueUnitLanguage
#End Region


End Class
End Namespace
