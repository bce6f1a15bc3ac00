Namespace Galnelio.Controls.Quicktip

    ''' <summary>The object through which the main window takes the events of its quick tips.</summary>
    Public Class EventHandling
    End Class

End Namespace
