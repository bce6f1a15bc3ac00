Namespace GSysDatas
''' <summary>
''' Die Daten des Daches: seine Dachkonstruktion (Sparren oder Pfetten, entlang der Achse geordnet)
''' und seine Dachbereiche mit den Dachhaken je qm.
''' </summary>
Public Class DachdatenGSys
    Public Property ListeDachkonstruktion As New List(Of DachKonstruktionGSys)
    Public Property DachelementListe As New List(Of GrafikElementGSys)

    ''' <summary>
    ''' Größter Abstand zweier benachbarter Teile der Dachkonstruktion in mm, gemessen zwischen ihren
    ''' Mitten quer zu ihrer Richtung. Mit weniger als zwei Teilen 0.
    ''' </summary>
    Public Function getMaxDKAbstand_mm() As Decimal
        Dim myMitten As New List(Of Decimal)
        For Each dk As DachKonstruktionGSys In ListeDachkonstruktion
            If dk.IstVertikal Then
                myMitten.Add((dk.getMinPoint.X + dk.getMaxPoint.X) / 2)
            Else
                myMitten.Add((dk.getMinPoint.Y + dk.getMaxPoint.Y) / 2)
            End If
        Next
        myMitten.Sort()

        Dim myMaxAbstand As Decimal = 0
        For i As Integer = 1 To myMitten.Count - 1
            myMaxAbstand = Math.Max(myMaxAbstand, myMitten(i) - myMitten(i - 1))
        Next
        Return myMaxAbstand
    End Function

End Class
End Namespace
