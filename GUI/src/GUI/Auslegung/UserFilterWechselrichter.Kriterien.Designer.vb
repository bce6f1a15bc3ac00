Namespace GUI.Auslegung
Partial Class UserFilterWechselrichter
    Inherits Galnelio.UserControl

    Friend WithEvents buFilterReset As Galnelio.Controls.ButtonLanguage
    Friend WithEvents comboIndoorOutdoor As Galnelio.Controls.ComboBoxLanguage
    Friend WithEvents labIndoorOutdoor As Galnelio.Controls.LabelLanguage
    Friend WithEvents cbIndoorOutdoor As System.Windows.Forms.CheckBox
    Friend WithEvents comboTechnologie As Galnelio.Controls.ComboBoxLanguage
    Friend WithEvents labTechnologie As Galnelio.Controls.LabelLanguage
    Friend WithEvents cbTechnologie As System.Windows.Forms.CheckBox
    Friend WithEvents comboAkkukompatibel As Galnelio.Controls.ComboBoxLanguage
    Friend WithEvents labAkkukompatibel As Galnelio.Controls.LabelLanguage
    Friend WithEvents cbAkkukompatibel As System.Windows.Forms.CheckBox
    Friend WithEvents comboDCOptimizer As Galnelio.Controls.ComboBoxLanguage
    Friend WithEvents labDCOptimizer As Galnelio.Controls.LabelLanguage
    Friend WithEvents comboWrMitAkku As Galnelio.Controls.ComboBoxLanguage
    Friend WithEvents labWrMitAkku As Galnelio.Controls.LabelLanguage
    Friend WithEvents comboDatenbank As Galnelio.Controls.ComboBoxLanguage
    Friend WithEvents labDatenbank As Galnelio.Controls.LabelLanguage
    Friend WithEvents cbHerstellerWr As System.Windows.Forms.CheckBox
    Friend WithEvents SplitContainer_UserFilterWR As System.Windows.Forms.SplitContainer
    Friend WithEvents panFilter As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents buAuswahlAlle As Galnelio.Controls.ButtonLanguage
    Friend WithEvents buAuswahlKeine As Galnelio.Controls.ButtonLanguage
    Friend WithEvents labAnzahlWechselrichterFuerAuslegung As Galnelio.Controls.Label
End Class
End Namespace
