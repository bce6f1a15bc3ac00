' Combines a row band and a column band into one combined area value through a fixed lookup, so
' callers can work with a single area key.
Namespace Mach1FastWest
Friend Class Bereich

    ''' <summary>
    ''' The row band O, OM or M picks the letter prefix and the column band eins, zwei or drei picks
    ''' the digit; for example OM with zwei yields OM2.
    ''' </summary>
    Public Shared Function getBereich(ByVal p_Reihenbreich As ReihenBereich, ByVal p_Spaltenbereich As SpaltenBereich) As BereichKombiniert

        Dim ergebnis As BereichKombiniert

        ' Each branch tests one of the nine row and column pairs, and the first match sets the
        ' result.
        If p_Reihenbreich = ReihenBereich.O AndAlso p_Spaltenbereich = SpaltenBereich.eins Then
            ergebnis = BereichKombiniert.O1
        ElseIf p_Reihenbreich = ReihenBereich.O AndAlso p_Spaltenbereich = SpaltenBereich.zwei Then
            ergebnis = BereichKombiniert.O2
        ElseIf p_Reihenbreich = ReihenBereich.O AndAlso p_Spaltenbereich = SpaltenBereich.drei Then
            ergebnis = BereichKombiniert.O3
        ElseIf p_Reihenbreich = ReihenBereich.OM AndAlso p_Spaltenbereich = SpaltenBereich.eins Then
            ergebnis = BereichKombiniert.OM1
        ElseIf p_Reihenbreich = ReihenBereich.OM AndAlso p_Spaltenbereich = SpaltenBereich.zwei Then
            ergebnis = BereichKombiniert.OM2
        ElseIf p_Reihenbreich = ReihenBereich.OM AndAlso p_Spaltenbereich = SpaltenBereich.drei Then
            ergebnis = BereichKombiniert.OM3
        ElseIf p_Reihenbreich = ReihenBereich.M AndAlso p_Spaltenbereich = SpaltenBereich.eins Then
            ergebnis = BereichKombiniert.M1
        ElseIf p_Reihenbreich = ReihenBereich.M AndAlso p_Spaltenbereich = SpaltenBereich.zwei Then
            ergebnis = BereichKombiniert.M2
        ElseIf p_Reihenbreich = ReihenBereich.M AndAlso p_Spaltenbereich = SpaltenBereich.drei Then
            ergebnis = BereichKombiniert.M3
        End If

        ' If no pair matched, the result keeps the enum's default zero value.
        Return ergebnis

    End Function

End Class
End Namespace
