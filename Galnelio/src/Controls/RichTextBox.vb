Namespace Galnelio.Controls

    ''' <summary>The program's rich text box.</summary>
    Public Class RichTextBox
        Inherits System.Windows.Forms.RichTextBox
    End Class

End Namespace
