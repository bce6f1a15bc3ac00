Namespace Galnelio.Controls

    ''' <summary>The program's picture box.</summary>
    Public Class PictureBox
        Inherits System.Windows.Forms.PictureBox
    End Class

End Namespace
