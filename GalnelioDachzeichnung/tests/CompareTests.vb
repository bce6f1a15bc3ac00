Imports System.Drawing
Imports Galnelio.Dachzeichnung.Data
Imports Xunit

''' <summary>
''' Checks that Compare.Equals finds two Modulfield lists equal in any order, but not when one field
''' differs, an item repeats, or the other list is Nothing.
''' </summary>
Public Class CompareTests

    ''' <summary>
    ''' Builds a field whose single corner point is (id, 0), so fields with the same ID differ only
    ''' in their module IDs.
    ''' </summary>
    Private Shared Function Feld(ByVal id As Integer, ParamArray modulIDs As Integer()) As Modulfield
        Return New Modulfield With {.ID = id, .ListeModulIDs = modulIDs.ToList(), .ListeEckpunkteVonLinksUnten_m = New List(Of PointF) From {New PointF(id, 0)}}
    End Function

    <Fact>
    Public Sub ListsAreEqualInAnyOrderButNotWithOneItemChanged()
        Dim liste1 As New List(Of Modulfield) From {Feld(1, 1, 2), Feld(2, 3)}
        Assert.True(Galnelio.Zeichnung.Helper.Compare.Equals(liste1, New List(Of Modulfield) From {Feld(2, 3), Feld(1, 1, 2)}))
        ' Only the modules of the field differ, which the Item fields do not show.
        Assert.False(Galnelio.Zeichnung.Helper.Compare.Equals(liste1, New List(Of Modulfield) From {Feld(2, 3), Feld(1, 1, 4)}))
        ' Each item pairs with its own partner.
        Assert.False(Galnelio.Zeichnung.Helper.Compare.Equals(New List(Of Modulfield) From {Feld(1, 1), Feld(1, 1)}, New List(Of Modulfield) From {Feld(1, 1), Feld(2, 3)}))
        ' Comparing with Nothing must give False.
        Assert.False(Galnelio.Zeichnung.Helper.Compare.Equals(liste1, Nothing))
    End Sub

End Class

''' <summary>
''' Traces bildeStrecken on unordered input, a pair given in reverse and an interval nested in
''' another.
''' </summary>
Public Class StreckeTests

    <Fact>
    Public Sub BildeStreckenMergesOverlappingAndTouchingIntervals()
        Dim strecken As New List(Of Galnelio.Dachzeichnung.Strecke) From {
            New Galnelio.Dachzeichnung.Strecke(12, 14), New Galnelio.Dachzeichnung.Strecke(8, 3),
            New Galnelio.Dachzeichnung.Strecke(0, 5), New Galnelio.Dachzeichnung.Strecke(8, 10), New Galnelio.Dachzeichnung.Strecke(1, 2)}

        ' Sorted by Anfang, the input is 0–5, 1–2, 3–8, 8–10, 12–14. 1–2 lies inside 0–5, 3–8
        ' extends it to 0–8, 8–10 touches it and gives 0–10, and 12–14 starts a new interval.
        Dim ergebnis = Galnelio.Dachzeichnung.Strecke.bildeStrecken(strecken)

        Assert.Equal({0.0, 12.0}, ergebnis.Select(Function(s) s.Start))
        Assert.Equal({10.0, 2.0}, ergebnis.Select(Function(s) s.Laenge))
    End Sub

End Class
