Namespace Galnelio.Controls

    ''' <summary>The small "?" button beside a field that opens its help.</summary>
    Public Class ButtonHelp
        Inherits Button

        Public Sub New()
            Text = "?"
        End Sub

    End Class

End Namespace
