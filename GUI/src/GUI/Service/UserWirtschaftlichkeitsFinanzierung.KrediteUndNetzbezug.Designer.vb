Namespace GUI.Service
Partial Class UserWirtschaftlichkeitsFinanzierung
    Inherits Galnelio.UserControl

    Friend WithEvents buQuicktipBetriebskostenIxdalin As Galnelio.Controls.ButtonLanguage
    Friend WithEvents buQuicktipReparaturueckstellungIxdalin As Galnelio.Controls.ButtonLanguage
    Friend WithEvents buQuicktipKredite As Galnelio.Controls.ButtonLanguage
    Friend WithEvents labInterest As Galnelio.Controls.LabelLanguage
    Friend WithEvents NumerisUpDownInterest As Galnelio.Controls.NumericUpDown
    Private WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents buKrediteVerwalten As Galnelio.Controls.ButtonLanguage
    Friend WithEvents tbSpezifischerErtrag_kWh_pro_kWp As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents tbAnlagengroesse_kWp As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents comboPeriode3Bis As Galnelio.Controls.ComboBoxLanguage
    Friend WithEvents comboPeriode2Bis As Galnelio.Controls.ComboBoxLanguage
    Friend WithEvents comboPeriode1Bis As Galnelio.Controls.ComboBoxLanguage
    Friend WithEvents labPeriode1VonXBis As Galnelio.Controls.LabelLanguage
    Friend WithEvents labPeriode3VonXBis As Galnelio.Controls.LabelLanguage
    Friend WithEvents labPeriode2VonXBis As Galnelio.Controls.LabelLanguage
    Friend WithEvents buEinspeiseverguetungBerechnen As Galnelio.Controls.ButtonLanguage
    Friend WithEvents lblBeschreibung As Galnelio.Controls.LabelLanguage
    Friend WithEvents comboDirektverbrauchStartJahr As Galnelio.Controls.ComboBoxLanguage
    Friend WithEvents lblDirektverbrauchStartJahr As Galnelio.Controls.LabelLanguage
    Friend WithEvents lblKostenNetzbezugsstrom As Galnelio.Controls.LabelLanguage
    Friend WithEvents txtKostenNetzbezugsstrom As Galnelio.Controls.TextBoxMaskedLanguage
    Friend WithEvents lblKostenNetzbezugsstromEinheit As Galnelio.Controls.LabelLanguage
    Friend WithEvents buQuicktipNetzbezugsstrom As Galnelio.Controls.ButtonLanguage
    Friend WithEvents lblPreissteigerungNetzbezugsstrom As Galnelio.Controls.LabelLanguage
    Friend WithEvents nudPreissteigerungNetzbezugsstrom As Galnelio.Controls.NumericUpDown
    Friend WithEvents lblPreissteigerungNetzbezugsstromEinheit As Galnelio.Controls.LabelLanguage
End Class
End Namespace
