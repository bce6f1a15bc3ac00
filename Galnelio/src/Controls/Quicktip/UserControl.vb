Namespace Galnelio.Controls.Quicktip

    ''' <summary>The quick tips of the main window.</summary>
    Public Class UserControl
        Inherits System.Windows.Forms.UserControl
    End Class

End Namespace
