Namespace Galnelio.Controls

    ''' <summary>The program's number field.</summary>
    Public Class NumericUpDown
        Inherits System.Windows.Forms.NumericUpDown
    End Class

End Namespace
