Namespace GUI.PVSpeicher
Partial Class UserPVSpeicherFilter
    Inherits Galnelio.UserControl

    Friend WithEvents SplitContainer_UserPVSpeicherFilter As System.Windows.Forms.SplitContainer
    Friend WithEvents cm_hersteller As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents panFilter As System.Windows.Forms.Panel
    Friend WithEvents btn_FilterLoeschen As Galnelio.Controls.ButtonLanguage
    Friend WithEvents lbl_ArtdesFilters As Galnelio.Controls.LabelLanguage
    Friend WithEvents cb_FilterWaehlen As Galnelio.Controls.ComboBoxLanguage
    Friend WithEvents chk_VorhandenenFilterVerwenden As System.Windows.Forms.CheckBox
    Friend WithEvents panFilterManuell As System.Windows.Forms.Panel
    Friend WithEvents panPVSpeicherHersteller As System.Windows.Forms.Panel
    Friend WithEvents cbHerstellerPVSpeicher As System.Windows.Forms.CheckBox
    Friend WithEvents lvHersteller As Galnelio.Controls.ListView
    Friend WithEvents pan_Buttons As System.Windows.Forms.Panel
    Friend WithEvents btn_FilterReset As Galnelio.Controls.ButtonLanguage
    Friend WithEvents btn_FilterAnwenden As Galnelio.Controls.ButtonLanguage
    Friend WithEvents btn_FilterSpeichern As Galnelio.Controls.ButtonLanguage
    Friend WithEvents btn_FilterAnpassen As Galnelio.Controls.ButtonLanguage
    Friend WithEvents btn_AuswahlKeine As Galnelio.Controls.ButtonLanguage
    Friend WithEvents btn_AkkuBerechnen As Galnelio.Controls.ButtonLanguage
    Friend WithEvents btn_AuswahlAlle As Galnelio.Controls.ButtonLanguage
    Friend WithEvents pan_MaxZyklen As System.Windows.Forms.Panel
    Friend WithEvents tb_MaxZyklen As Galnelio.Controls.TextBoxDescValueUnitLanguage
End Class
End Namespace
