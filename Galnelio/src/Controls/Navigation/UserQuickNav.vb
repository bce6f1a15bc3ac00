Namespace Galnelio.Controls.Navigation

    ''' <summary>The quick navigation of the main window.</summary>
    Public Class UserQuickNav
        Inherits DesignUserControl
    End Class

End Namespace
