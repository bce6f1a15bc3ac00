Namespace GUI.ACAnschlussplan
Partial Class UserACAnschlussplan
    Inherits Galnelio.UserControl

    Protected WithEvents grpAuslegungErgebnis As Galnelio.Controls.GroupBoxLanguage
    Friend WithEvents lvWechselrichter As Galnelio.Controls.ListView
    Friend WithEvents tbUnterverteilungen As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents comboVerlegeartAbUV As Galnelio.Controls.ComboBoxLanguageSelfTranslatedClass
    Friend WithEvents labKabelVerlegeartAbUV As Galnelio.Controls.LabelLanguage
    Friend WithEvents comboKabelmaterialAbUV As Galnelio.Controls.ComboBoxLanguageSelfTranslatedClass
    Friend WithEvents labKabelMaterialAbUV As Galnelio.Controls.LabelLanguage
    Friend WithEvents lvUnterverteilungen As Galnelio.Controls.ListView
    Friend WithEvents labKabelVerlegeartAbWr As Galnelio.Controls.LabelLanguage
    Friend WithEvents comboVerlegeartAbWr As Galnelio.Controls.ComboBoxLanguageSelfTranslatedClass
    Friend WithEvents labKabelMaterialAbWr As Galnelio.Controls.LabelLanguage
    Friend WithEvents comboKabelmaterialAbWr As Galnelio.Controls.ComboBoxLanguageSelfTranslatedClass
    Friend WithEvents tbKabellaengeAbHV As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents labGesamtSpannungsabfall As Galnelio.Controls.LabelDescriptionValueUnitLanguage
    Friend WithEvents labSpannungsabfallABHV As Galnelio.Controls.LabelDescriptionValueUnitLanguage
    Friend WithEvents labGesamteACleistung As Galnelio.Controls.LabelDescriptionValueUnitLanguage
    Friend WithEvents comboVerlegeartAbHV As Galnelio.Controls.ComboBoxLanguageSelfTranslatedClass
    Friend WithEvents labKabelVerlegeartAbHV As Galnelio.Controls.LabelLanguage
    Friend WithEvents labKabelQuerschnittAbHV As Galnelio.Controls.LabelLanguage
    Friend WithEvents comboKabelQuerschnittAbHV As Galnelio.Controls.ComboBoxLanguageSelfTranslatedClass
    Friend WithEvents comboKabelmaterialAbHV As Galnelio.Controls.ComboBoxLanguageSelfTranslatedClass
    Friend WithEvents labKabelMaterialAbHV As Galnelio.Controls.LabelLanguage
    Friend WithEvents lbUeberschriftUnterverteilungAufteilung As Galnelio.Controls.LabelLanguage
    Friend WithEvents labSchieflast As Galnelio.Controls.LabelDescriptionValueUnitLanguage
    Friend WithEvents labPhase3 As Galnelio.Controls.LabelDescriptionValueUnitLanguage
    Friend WithEvents labPhase2 As Galnelio.Controls.LabelDescriptionValueUnitLanguage
    Friend WithEvents labPhase1 As Galnelio.Controls.LabelDescriptionValueUnitLanguage
    Friend WithEvents lbUeberschriftErgebnisse As Galnelio.Controls.LabelLanguage
    Friend WithEvents lbUeberschriftHauptleitung As Galnelio.Controls.LabelLanguage
    Friend WithEvents lbUeberschriftZaehler As Galnelio.Controls.LabelLanguage
    Friend WithEvents lbUeberschriftWechselrichterVerschaltung As Galnelio.Controls.LabelLanguage
End Class
End Namespace
