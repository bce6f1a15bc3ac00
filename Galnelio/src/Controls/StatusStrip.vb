Namespace Galnelio.Controls

    ''' <summary>The program's status bar.</summary>
    Public Class StatusStrip
        Inherits System.Windows.Forms.StatusStrip
    End Class

End Namespace
