Namespace Data
    ''' <summary>
    ''' One string of a wiring combination, as erzeugeStrangVerschaltungKombinationsDetails builds it.
    ''' </summary>
    Public Class stangVerschaltungKombinationsDetailObjekt
        Public Property anzahlModule As Integer
        Public Property stangFarbe As Color
        Public Property StrangFortlaufend As Integer
        Public Property strangWr As Integer
        Public Property wechselRichter As String
        Public Property wrNummer As Integer
    End Class
End Namespace
