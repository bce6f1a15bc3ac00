Namespace Galnelio.Controls

    ''' <summary>The program's text box.</summary>
    Public Class TextBox
        Inherits System.Windows.Forms.TextBox
    End Class

End Namespace
