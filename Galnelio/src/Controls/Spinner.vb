Namespace Galnelio.Controls

    ''' <summary>A number field with up and down arrows.</summary>
    Public Class Spinner
        Inherits System.Windows.Forms.NumericUpDown
    End Class

End Namespace
