Namespace Galnelio.Controls.Navigation

    ''' <summary>The scrollable tab strip of the main window.</summary>
    Public Class RegisterkartenScrollable
        Inherits System.Windows.Forms.UserControl
    End Class

End Namespace
