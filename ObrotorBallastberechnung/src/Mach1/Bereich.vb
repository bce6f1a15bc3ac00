' Maps a row range (N, M or S) and a column range (eins, zwei or drei) to the combined range for
' that cell of a three-by-three grid. The shared function keeps no state, so calls need no
' particular order.
Namespace Mach1
Friend Class Bereich

  ''' <summary>
  ''' Bestimmt den Disponierbaren bereich wenn 2 Reihenbereiche und 2 Spaltenbereiche Zusammengestezt Werden
  ''' </summary>
  ''' <param name="p_Reihenbreich">Der Zugehörige Reihenbereich</param>
  ''' <param name="p_Spaltenbereich">Der Zugehörige Spaltenbereich</param>
  ''' <returns>Der Disponierbare Bereich</returns>
  Shared Function getBereich(p_Reihenbreich As ReihenBereich, p_Spaltenbereich As SpaltenBereich) As BereichKombiniert
    ' Holds the result. If no branch below matches, it keeps the enum default of zero.
    Dim l_BereichKombiniert As BereichKombiniert
    ' The nine conditions are mutually exclusive, so the order of the branches does not change the
    ' result.
    If p_Reihenbreich = ReihenBereich.N AndAlso p_Spaltenbereich = SpaltenBereich.eins Then
      l_BereichKombiniert = BereichKombiniert.N1
    ElseIf p_Reihenbreich = ReihenBereich.N AndAlso p_Spaltenbereich = SpaltenBereich.zwei Then
      l_BereichKombiniert = BereichKombiniert.N2
    ElseIf p_Reihenbreich = ReihenBereich.N AndAlso p_Spaltenbereich = SpaltenBereich.drei Then
      l_BereichKombiniert = BereichKombiniert.N3
    ElseIf p_Reihenbreich = ReihenBereich.M AndAlso p_Spaltenbereich = SpaltenBereich.eins Then
      l_BereichKombiniert = BereichKombiniert.M1
    ElseIf p_Reihenbreich = ReihenBereich.M AndAlso p_Spaltenbereich = SpaltenBereich.zwei Then
      l_BereichKombiniert = BereichKombiniert.M2
    ElseIf p_Reihenbreich = ReihenBereich.M AndAlso p_Spaltenbereich = SpaltenBereich.drei Then
      l_BereichKombiniert = BereichKombiniert.M3
    ElseIf p_Reihenbreich = ReihenBereich.S AndAlso p_Spaltenbereich = SpaltenBereich.eins Then
      l_BereichKombiniert = BereichKombiniert.S1
    ElseIf p_Reihenbreich = ReihenBereich.S AndAlso p_Spaltenbereich = SpaltenBereich.zwei Then
      l_BereichKombiniert = BereichKombiniert.S2
    ElseIf p_Reihenbreich = ReihenBereich.S AndAlso p_Spaltenbereich = SpaltenBereich.drei Then
      l_BereichKombiniert = BereichKombiniert.S3
    End If
    ' Returns the combined value that the matching branch set.
    Return l_BereichKombiniert
  End Function


End Class
End Namespace
