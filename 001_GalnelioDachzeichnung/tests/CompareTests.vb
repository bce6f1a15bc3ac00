Imports System.Drawing
Imports Galnelio.Dachzeichnung.Data
Imports Xunit

Public Class CompareTests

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
        Assert.False(Galnelio.Zeichnung.Helper.Compare.Equals(liste1, Nothing))
    End Sub

End Class
