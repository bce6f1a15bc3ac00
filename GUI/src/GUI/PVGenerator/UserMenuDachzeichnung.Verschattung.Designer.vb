Namespace GUI.PVGenerator
Partial Class UserMenuDachzeichnung
    Inherits Galnelio.UserControl
    Implements Galnelio.Navigation.IControlUserMainFrame

    Friend WithEvents mitVerschattungMonatsschattenMai As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents mitVerschattungMonatsschattenJuni As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents mitVerschattungMonatsschattenJuli As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents mitVerschattungMonatsschattenAugust As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents mitVerschattungMonatsschattenSeptember As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents mitVerschattungMonatsschattenOktober As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents mitVerschattungMonatsschattenNovember As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents mitVerschattungMonatsschattenDezember As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents menuItemModulAnsicht As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents menuItemGestellsystemAnsicht As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents menuItemStatikBerechnen As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents menuItemSeperatorVorZoom As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuItemSeperatorStatikBerechnen As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuItemSeperatorNennleistungBerechnen As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiSchattenEntfernen As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents tsmiLegendeSchatten As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents tsmiSchattenSehrHoch As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents tsmiSchattenHoch As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents tsmiSchattenNormal As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents tsmiSchattenNiedrig As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents tsmiSchattenSehrNiedrig As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents tsmiSchattenLegendeAnzeigen As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents tsmiNennleistungsvorschlagMitAkku As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents tsmiNennleistungsvorschlagOhneAkku As Galnelio.Controls.Menue.ToolStripMenuItemLanguage

End Class
End Namespace
