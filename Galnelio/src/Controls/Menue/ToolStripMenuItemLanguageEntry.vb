Namespace Galnelio.Controls.Menue

    ''' <summary>An entry of the language menu.</summary>
    Public Class ToolStripMenuItemLanguageEntry
        Inherits ToolStripMenuItemLanguage
    End Class

End Namespace
