Imports System.Drawing
Imports Galnelio.Dachzeichnung
Imports Xunit

Public Class UserRoofCompleteTests

    <Fact>
    Public Sub ShowsTheDrawingOnItsCanvasWithNeighbours()
        Dim zeichnung As New Data.Dachzeichnung
        zeichnung.erzeugeDachEckpunkte(Galnelio.Typ.Dachart.Rechteck, 10000D, 5000D)
        ' Two modules side by side 2 cm apart on the bottom row, a third 1 m above the first.
        zeichnung.ListePVModule.Add(New Data.PVModul With {.ID = 1, .ListeEckpunkteVonLinksUnten_m = DachzeichnungTests.Rechteck(1, 0.5F, 1.65F, 1)})
        zeichnung.ListePVModule.Add(New Data.PVModul With {.ID = 2, .ListeEckpunkteVonLinksUnten_m = DachzeichnungTests.Rechteck(2.67F, 0.5F, 1.65F, 1)})
        zeichnung.ListePVModule.Add(New Data.PVModul With {.ID = 3, .ListeEckpunkteVonLinksUnten_m = DachzeichnungTests.Rechteck(1, 2.5F, 1.65F, 1)})
        zeichnung.ListeSchienen.Add(New Data.Rail With {.ID = 4, .ArtDerSchiene = enumArtDerSchiene.Grundschiene, .ListeEckpunkteVonLinksUnten_m = DachzeichnungTests.Rechteck(0.9F, 0.8F, 3.5F, 0.04F)})

        Using dach As New UserRoofComplete With {.Size = New Size(1000, 500)}
            dach.Dachzeichnung = zeichnung
            Dim dachflaeche As RoofElemente = dach.RoofElemente1

            Assert.Equal(1.0F, dach.ScaleFactor, 3)
            Assert.Equal(3, dachflaeche.PVModule.Count)
            Dim links As Controls.PVModul = dachflaeche.PVModule(0)
            ' 0.5 m above the eaves of a 5 m roof: its upper edge is 3.5 m below the ridge.
            Assert.Equal({100.0F, 350.0F, 265.0F, 450.0F}, {links.Left_cm, links.Top_cm, links.Right_cm, links.Bottom_cm}.Select(Function(w) CSng(Math.Round(w, 3))))
            Assert.Equal({dachflaeche.PVModule(1)}, links.RechteNachbarn)
            Assert.False(links.hatOberenNachbar)
            ' Rows count from the ridge: the third module is row 0, the first two row 1.
            Assert.Equal({1, 1, 0}, dachflaeche.PVModule.Select(Function(m) m.Reihe))
            Assert.Equal({0, 1, 0}, dachflaeche.PVModule.Select(Function(m) m.Spalte))
            Assert.Equal(1, dachflaeche.Schienen(0).istInReihe)
            Assert.True(dachflaeche.Schienen(0).istHorizontal())
            Assert.Equal(New Rectangle(90, 416, 350, 4), dachflaeche.Schienen(0).Bounds)
        End Using
    End Sub

End Class
