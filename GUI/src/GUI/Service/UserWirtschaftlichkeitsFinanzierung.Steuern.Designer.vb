Namespace GUI.Service
Partial Class UserWirtschaftlichkeitsFinanzierung
    Inherits Galnelio.UserControl
    Implements Galnelio.Navigation.IControlUserMainFrame
    Implements Galnelio.Controls.IReloadable

    Friend WithEvents NumericUpDownJahr4 As Galnelio.Controls.NumericUpDown
    Friend WithEvents NumericUpDownJahr5 As Galnelio.Controls.NumericUpDown
    Friend WithEvents comboEinkommenKoerperschaftssteuer As Galnelio.Controls.ComboBoxLanguage
    Friend WithEvents labEinkommenKoerperschaftssteuer As Galnelio.Controls.LabelLanguage
    Friend WithEvents labHebesatz As Galnelio.Controls.LabelLanguage
    Private WithEvents labHebesatzEinheit As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownHebesatz As Galnelio.Controls.NumericUpDown
    Friend WithEvents labKoerpschaftenMesszahl As Galnelio.Controls.LabelLanguage
    Private WithEvents labKoerpschaftenMesszahlEinheit As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownbKoerpschaftenMesszahl As Galnelio.Controls.NumericUpDown
    Friend WithEvents NumericUpDownSteuersatz As Galnelio.Controls.NumericUpDown
    Private WithEvents labSteuersatzEinheit As System.Windows.Forms.Label
    Friend WithEvents labSteuersatz As Galnelio.Controls.LabelLanguage
    Friend WithEvents labInvestitionssumme As Galnelio.Controls.LabelDescriptionValueUnitLanguage
    Friend WithEvents labUmsatzsteuer As Galnelio.Controls.LabelDescriptionValueUnitLanguage
    Friend WithEvents labFinanzierungsbedarf As Galnelio.Controls.LabelDescriptionValueUnitLanguage
    Friend WithEvents labEigenkapital As Galnelio.Controls.LabelDescriptionValueUnitLanguage
    Friend WithEvents labZusatzBetriebskostenEinheit As Galnelio.Controls.LabelLanguage
    Friend WithEvents buQuicktipLeistungsminderung As Galnelio.Controls.ButtonLanguage
    Friend WithEvents buQuicktipEEG3 As Galnelio.Controls.ButtonLanguage
    Friend WithEvents buQuicktipEEG2 As Galnelio.Controls.ButtonLanguage
    Friend WithEvents buQuicktipEEG1 As Galnelio.Controls.ButtonLanguage
    Friend WithEvents labBetriebskostenSteigerungEinheit As Galnelio.Controls.LabelLanguage
    Friend WithEvents buQuicktipErtragssteuer As Galnelio.Controls.ButtonLanguage
    Friend WithEvents buQuicktipBetriebskostenSteigerung As Galnelio.Controls.ButtonLanguage
End Class
End Namespace
