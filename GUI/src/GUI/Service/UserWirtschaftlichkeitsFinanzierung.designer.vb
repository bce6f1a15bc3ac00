Imports Galnelio.Controls

Namespace GUI.Service
Partial Class UserWirtschaftlichkeitsFinanzierung
    Inherits Galnelio.UserControl

    Friend WithEvents grpEigenverbrauch As Galnelio.Controls.GroupBoxLanguage
    Friend WithEvents grpSteuern As Galnelio.Controls.GroupBoxLanguage
    Friend WithEvents grpkosten As Galnelio.Controls.GroupBoxLanguage
    Friend WithEvents labZusatzBetriebskosten As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents labBetriebskosten As Galnelio.Controls.LabelDescriptionValueUnitLanguage
    Friend WithEvents labZusatzInvestionskosten As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents labBetriebskostenSteigerung As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents labReparaturrueckstellungEinheit As Galnelio.Controls.LabelLanguage
    Friend WithEvents labReparaturrueckstellung As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents grpInstallation As Galnelio.Controls.GroupBoxLanguage
    Friend WithEvents comboInbetriebnahmeJahr As Galnelio.Controls.ComboBoxLanguage
    Friend WithEvents ComboInbetriebnahmeMonat As Galnelio.Controls.ComboBoxLanguage
    Friend WithEvents labInbetriebnahme As Galnelio.Controls.LabelLanguage
    Friend WithEvents labInbetriebnahmeMonat As Galnelio.Controls.LabelLanguage
    Friend WithEvents labInbetriebnahmeJahr As Galnelio.Controls.LabelLanguage
    Friend WithEvents LabelLanguage1 As Galnelio.Controls.LabelLanguage

    Friend WithEvents labWirtschaftlicheNutzungsdauer As Galnelio.Controls.LabelLanguage
    Friend WithEvents comboWirtschaftlicheNutzungsdauer As Galnelio.Controls.ComboBoxLanguage
    Friend WithEvents labLeistungsminderung As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents labPeriode3Value As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents labPeriode2Value As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents labPeriode1Value As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents labEinspeiseverguetung As Galnelio.Controls.LabelLanguage
    Friend WithEvents grpFinanzierung As Galnelio.Controls.GroupBoxLanguage
    Friend WithEvents labFinanzierungsanteil As Galnelio.Controls.LabelLanguage
    Friend WithEvents labVariante As Galnelio.Controls.LabelLanguage
    Friend WithEvents labKredit As Galnelio.Controls.LabelLanguage
    Friend WithEvents labFremdfinanzierung As Galnelio.Controls.LabelLanguage
    Friend WithEvents labAuszahlung As Galnelio.Controls.LabelLanguage
    Friend WithEvents labAuszahlungsbetrag As Galnelio.Controls.LabelLanguage
    Friend WithEvents buNeuKredit As Galnelio.Controls.ButtonLanguage
    Friend WithEvents NumericUpDownUmsatzsteuerAbzugSatz As Galnelio.Controls.NumericUpDown
    Private WithEvents labUmsatzsteuerAbzugEinheit As System.Windows.Forms.Label
    Friend WithEvents labUmstatzsteuerAbzug As Galnelio.Controls.LabelLanguage
    Friend WithEvents labSatz As Galnelio.Controls.LabelLanguage
End Class
End Namespace
