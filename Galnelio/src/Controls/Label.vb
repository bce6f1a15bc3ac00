Namespace Galnelio.Controls

    ''' <summary>The program's label.</summary>
    Public Class Label
        Inherits System.Windows.Forms.Label
    End Class

End Namespace
