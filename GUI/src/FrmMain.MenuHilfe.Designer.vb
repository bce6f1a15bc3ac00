Partial Class FrmMain
	Inherits System.Windows.Forms.Form
	Friend WithEvents mIEinstellungenStueckliste As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
	Friend WithEvents mIEinstellungenSepLanguage As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents mIEinstellungenLanguage As Galnelio.Controls.Menue.ToolStripMenuItemLanguageEntry
	Friend WithEvents mIEinstellungenAnwenderdaten As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
	Friend WithEvents mIHilfe As Galnelio.Controls.Menue.ToolStripTopMenuItemLanguage
	Friend WithEvents mIHilfeHandbuch As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
	Friend WithEvents mIHilfeAufnahmebogen As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
	Friend WithEvents mIHilfeAufnahmebogenErgaenzung As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
	Friend WithEvents mIHilfeChangelog As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
	Friend WithEvents mIHilfeInternetUpdate As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
	Friend WithEvents mIHilfeLinks As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
	Friend WithEvents mIHilfeLinksWebShop As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
	Friend WithEvents mIHilfeLinksWelroNoInternetseite As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
	Friend WithEvents miHilfeSupport As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
	Friend WithEvents miHilfeSupportTeamViewer As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
	Friend WithEvents mIHilfeSep1 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents mIHilfeSep2 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents mIHilfeSep3 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents mIHilfeInfo As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
	Friend WithEvents mIHilfeEula As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
	Friend WithEvents mIHilfeLizenzverwaltung As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
End Class
