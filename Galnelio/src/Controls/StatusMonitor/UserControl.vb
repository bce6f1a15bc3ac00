Namespace Galnelio.Controls.StatusMonitor

    ''' <summary>The status monitor of the main window: the results of the project.</summary>
    Public Class UserControl
        Inherits System.Windows.Forms.UserControl
    End Class

End Namespace
