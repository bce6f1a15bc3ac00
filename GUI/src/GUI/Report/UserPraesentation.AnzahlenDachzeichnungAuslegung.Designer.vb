Namespace GUI.Report
Partial Class UserPraesentation
    Inherits Galnelio.UserControl


    Friend WithEvents cbWirtschaftlichkeitDiagramme As Galnelio.Controls.CheckBoxLanguage
    Friend WithEvents numDachzeichnungFixZ As Galnelio.Controls.NumericUpDown
    Friend WithEvents numDachzeichnungZenlalioInfo As Galnelio.Controls.NumericUpDown
    Friend WithEvents cbDachzeichnungVerschattung As Galnelio.Controls.CheckBoxLanguage
    Friend WithEvents numDachzeichnungVerschattung As Galnelio.Controls.NumericUpDown
    Friend WithEvents numDachzeichnungBemassungInnen As Galnelio.Controls.NumericUpDown
    Friend WithEvents numDachzeichnungBemassungKettenmass As Galnelio.Controls.NumericUpDown
    Friend WithEvents numDachzeichnungGestellsystem As Galnelio.Controls.NumericUpDown
    Friend WithEvents numDachzeichnungInfobloecke As Galnelio.Controls.NumericUpDown
    Friend WithEvents numDachzeichnungBemassungAussen As Galnelio.Controls.NumericUpDown
    Friend WithEvents numDachzeichnungBemassung As Galnelio.Controls.NumericUpDown
    Friend WithEvents numElektronischesDiagramm As Galnelio.Controls.NumericUpDown
    Friend WithEvents numElektronischeInformationen As Galnelio.Controls.NumericUpDown
    Friend WithEvents numACAnschlussplan As Galnelio.Controls.NumericUpDown
    Friend WithEvents numStrangverschaltung As Galnelio.Controls.NumericUpDown
    Friend WithEvents numDCSchaltPlan As Galnelio.Controls.NumericUpDown
    Friend WithEvents numAuslegungInfo As Galnelio.Controls.NumericUpDown
    Friend WithEvents cbACAnschlussplan As Galnelio.Controls.CheckBoxLanguage
    Friend WithEvents buShowHideOptionaleAusdrucke As Galnelio.Controls.ButtonLanguage
    Friend WithEvents buPrintToPdf As Galnelio.Controls.ButtonLanguage
    Friend WithEvents btnHelp_Export_Ertrag_EON As Galnelio.Controls.ButtonLanguage
End Class
End Namespace
