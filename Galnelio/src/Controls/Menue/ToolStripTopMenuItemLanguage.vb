Namespace Galnelio.Controls.Menue

    ''' <summary>A menu of the menu bar, such as File or Help.</summary>
    Public Class ToolStripTopMenuItemLanguage
        Inherits ToolStripMenuItemLanguage
    End Class

End Namespace
