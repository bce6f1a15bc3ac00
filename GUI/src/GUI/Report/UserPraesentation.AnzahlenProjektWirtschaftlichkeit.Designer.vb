Namespace GUI.Report
Partial Class UserPraesentation
    Inherits Galnelio.UserControl
    Implements Galnelio.Navigation.IControlUserMainFrame
    Implements Galnelio.Controls.IReloadable

    Friend WithEvents numDachzeichnungPVGenerator As Galnelio.Controls.NumericUpDown
    Friend WithEvents numProjektUebersicht As Galnelio.Controls.NumericUpDown
    Friend WithEvents numIPadProjektdatenUebersicht As Galnelio.Controls.NumericUpDown
    Friend WithEvents numAkkuDiagramme As Galnelio.Controls.NumericUpDown
    Friend WithEvents numWirtschaftlichkeitFinanzplan As Galnelio.Controls.NumericUpDown
    Friend WithEvents numWirtschaftlichkeitErfolgsplan As Galnelio.Controls.NumericUpDown
    Friend WithEvents numWirtschaftlichkeitDiagramme As Galnelio.Controls.NumericUpDown
    Friend WithEvents numWirtschaftlichkeitLiqiditaetsplan As Galnelio.Controls.NumericUpDown
    Friend WithEvents numWirtschaftlichkeitEingabeprotokoll As Galnelio.Controls.NumericUpDown
    Friend WithEvents numStuecklisteMaterialliste As Galnelio.Controls.NumericUpDown
    Friend WithEvents numAntragBundesnetzagentur As Galnelio.Controls.NumericUpDown
    Friend WithEvents numErtragsminderung As Galnelio.Controls.NumericUpDown
    Friend WithEvents cbAkkuDiagramme As Galnelio.Controls.CheckBoxLanguage
    Friend WithEvents cbStuecklisteAngebotsschreiben As Galnelio.Controls.CheckBoxLanguage
    Friend WithEvents buEigeneAusdruckseite As Galnelio.Controls.ButtonLanguage
End Class
End Namespace
