Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents statusBarSI As Global.Galnelio.Controls.StatusStrip
    Friend WithEvents sIStandort As Global.Galnelio.Controls.ToolStripStatusLabel
    Friend WithEvents sIPVGenerator As Global.Galnelio.Controls.ToolStripStatusLabelMaskedLanguage
    Friend WithEvents sIeMailLink As Global.Galnelio.Controls.ToolStripStatusLabel
    Friend WithEvents sINavigationsBereich As Global.Galnelio.Controls.ToolStripStatusLabel
    Friend WithEvents menuBarMI As Global.Galnelio.Controls.MenuStrip
    Friend WithEvents mIDatei As Galnelio.Controls.Menue.ToolStripTopMenuItemLanguage
    Friend WithEvents mIDateiProjektNeu As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents miDateiProjektOeffnenWelroNo As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents mIDateiProjektSpeichern As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents mIDateiSpeichernUnter As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents mIDateiSepProjektVerlauf As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mIDateiSepExport As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mIDateiSepImport As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mIDateiExport As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents mIDateiImport As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents mIDateiImport_pv_web_Projekt As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents mIDateiImportIpadDaten As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents mIDateiExport_Adulo As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents mIDateiExport_Renusol As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents mIDateiExportWelroNoStueckliste As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents mIDateiExportWelroNoBestellliste As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents mIDateiExportCADDatei As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents mIDateiExportPVModuleiPad As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents mIDateiExport_Obrotor As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents mIDateiExport_ZenlalioArtikelstamm As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
End Class
