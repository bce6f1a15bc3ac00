Namespace Galnelio.Controls.Navigation

    ''' <summary>The help frame beside the pages of the main window.</summary>
    Public Class UserHelpFrame
        Inherits DesignUserControl
    End Class

End Namespace
