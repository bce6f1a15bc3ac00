Namespace Galnelio.Controls

    ''' <summary>The program's button.</summary>
    Public Class Button
        Inherits System.Windows.Forms.Button
    End Class

End Namespace
