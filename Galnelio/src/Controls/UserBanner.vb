Namespace Galnelio.Controls

    ''' <summary>The banner of the main window.</summary>
    Public Class UserBanner
        Inherits System.Windows.Forms.UserControl
    End Class

End Namespace
