Namespace Hilfsklasse
Partial Public Class TabellenZeileCpWerte

    ''' <summary>
    ''' Leere Zeile ohne Namen und ohne Werte
    ''' </summary>
    Public Sub New()
        Me.New("", 0, New Generic.SortedList(Of Integer, CpWert))
    End Sub

End Class
End Namespace
