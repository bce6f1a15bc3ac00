Namespace Galnelio.Controls

    ''' <summary>A field of the program's status bar.</summary>
    Public Class ToolStripStatusLabel
        Inherits System.Windows.Forms.ToolStripStatusLabel
    End Class

End Namespace
