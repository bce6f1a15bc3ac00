Namespace GUI.Auslegung
Partial Class UserFilterWechselrichter
    Inherits Galnelio.UserControl

    Friend WithEvents comboDCFreischalter As Galnelio.Controls.ComboBoxLanguage
    Friend WithEvents labDCNennLeistung As Galnelio.Controls.LabelLanguage
    Friend WithEvents tbDCNennLeistungVon As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents tbDCNennLeistungBis As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents labACNennLeistung As Galnelio.Controls.LabelLanguage
    Friend WithEvents tbACNennLeistungVon As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents tbACNennLeistungBis As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents cbACNennLeistung As System.Windows.Forms.CheckBox
    Friend WithEvents labDCFreischalter As Galnelio.Controls.LabelLanguage
    Friend WithEvents cbDCFreischalter As System.Windows.Forms.CheckBox
    Friend WithEvents cbDCNennLeistung As System.Windows.Forms.CheckBox
    Friend WithEvents buFilterSpeichern As Galnelio.Controls.ButtonLanguage
    Friend WithEvents buFilterAnwenden As Galnelio.Controls.ButtonLanguage
    Friend WithEvents lvListe As Galnelio.Controls.ListView
End Class
End Namespace
