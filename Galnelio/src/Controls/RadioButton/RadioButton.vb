Namespace Galnelio.Controls.RadioButton

    ''' <summary>The program's radio button.</summary>
    Public Class RadioButton
        Inherits System.Windows.Forms.RadioButton
    End Class

End Namespace
