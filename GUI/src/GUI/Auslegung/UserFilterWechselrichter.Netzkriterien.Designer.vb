Namespace GUI.Auslegung
Partial Class UserFilterWechselrichter
    Inherits Galnelio.UserControl
    Friend WithEvents labArtdesFilters As Galnelio.Controls.LabelLanguage
    Friend WithEvents tt_GewaehlteHersteller As ToolTip
    Friend WithEvents cm_hersteller As ContextMenuStrip
    Friend WithEvents AlleAuswaehlenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents KeinenAuswaehlenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AuswahlUmkehrenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents panRueckstromschutz As Panel
    Friend WithEvents cbRueckstromsicherung As CheckBox
    Friend WithEvents labRueckstromsicherung As Galnelio.Controls.LabelLanguage
    Friend WithEvents tbCosPhi As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents panCosPhi As System.Windows.Forms.Panel
    Friend WithEvents cbCosPhi As System.Windows.Forms.CheckBox
    Friend WithEvents labCosPhi As Galnelio.Controls.LabelLanguage
    Friend WithEvents panEinspeiseregelung As System.Windows.Forms.Panel
    Friend WithEvents cbEinspeiseregelung As System.Windows.Forms.CheckBox
    Friend WithEvents labEinspeiseregelung As Galnelio.Controls.LabelLanguage
    Friend WithEvents comboEinspeiseregelung As Galnelio.Controls.ComboBoxLanguage
    Friend WithEvents buQuickTipCosPhi As Galnelio.Controls.ButtonLanguage
    Friend WithEvents btn_FilterAnpassen As Galnelio.Controls.ButtonLanguage
    Friend WithEvents panZenlalioWechselrichter As System.Windows.Forms.Panel
    Friend WithEvents cbNurZenlalioWechselrichter As System.Windows.Forms.CheckBox
End Class
End Namespace
