Namespace Galnelio.Controls.StatusMonitor

    ''' <summary>The object through which the main window takes the events of its status monitor.</summary>
    Public Class EventHandling
    End Class

End Namespace
