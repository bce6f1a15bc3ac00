Namespace Galnelio.Controls

    ''' <summary>The program's panel.</summary>
    Public Class Panel
        Inherits System.Windows.Forms.Panel
    End Class

End Namespace
