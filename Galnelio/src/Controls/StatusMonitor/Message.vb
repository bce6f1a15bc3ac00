Namespace Galnelio.Controls.StatusMonitor

    ''' <summary>A message for the status monitor, as a page of the main frame describes itself.</summary>
    Public Class Message
    End Class

End Namespace
