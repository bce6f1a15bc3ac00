Namespace Hilfsklasse
Partial Public Class TabelleCpWerte

    ''' <summary>
    ''' Leere Tabelle ohne Namen, der getKlasseAusString die Zeilen hinzufügt
    ''' </summary>
    Public Sub New()
        Me.New("", New Generic.SortedList(Of Integer, TabellenZeileCpWerte))
    End Sub

End Class
End Namespace
