Namespace GUI.PVSpeicher
Partial Class UserPVSpeicherFilter
    Inherits Galnelio.UserControl

    Friend WithEvents lbl_MaxZyklen As Galnelio.Controls.LabelLanguage
    Friend WithEvents chk_MaxZyklen As System.Windows.Forms.CheckBox
    Friend WithEvents pan_ACDC_System As System.Windows.Forms.Panel
    Friend WithEvents chk_ACDC_System As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_ACDC_System As Galnelio.Controls.LabelLanguage
    Friend WithEvents cb_ACDC_System As Galnelio.Controls.ComboBoxLanguage
    Friend WithEvents pan_Foerderfaehig As System.Windows.Forms.Panel
    Friend WithEvents chk_Foerderfaehig As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_Foerderfaehig As Galnelio.Controls.LabelLanguage
    Friend WithEvents cb_Foerderfaehig As Galnelio.Controls.ComboBoxLanguage
    Friend WithEvents pan_Netzparallel As System.Windows.Forms.Panel
    Friend WithEvents chk_Netzparallel As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_Netzparallel As Galnelio.Controls.LabelLanguage
    Friend WithEvents cb_Netzparallel As Galnelio.Controls.ComboBoxLanguage
    Friend WithEvents pan_SpeicherKapazitaet As System.Windows.Forms.Panel
    Friend WithEvents chk_PVSpeicherKapazitaet As System.Windows.Forms.CheckBox
    Friend WithEvents cbNurZenlalioArtikelAnzeigen As Galnelio.Controls.CheckBoxLanguage
    Friend WithEvents lbl_PVSpeicherKapazitaet As Galnelio.Controls.LabelLanguage
    Friend WithEvents tb_SpeicherKapazitaetVon As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents tb_SpeicherKapazitaetBis As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents lvListe As Galnelio.Controls.ListView
    Friend WithEvents AlleAuswaehlenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
End Namespace
