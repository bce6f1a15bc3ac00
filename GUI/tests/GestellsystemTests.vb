Imports System.Collections.Generic
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Linq
Imports Galnelio.Dachzeichnung
Imports Galnelio.Dachzeichnung.Controls
Imports Richtung = Galnelio.Typ.Richtung
Imports WelroNo.Gestellsystem.Zenlalio
Imports Xunit
Imports Zenlalio.Dachzeichnung.Controls

''' <summary>
''' Tests for the mounting-system geometry and ballast, plus the article catalogue, export and
''' conversion helpers. Fields are built in centimetres from hand-made modules, rails and rafters.
''' </summary>
Public Class GestellsystemTests

    ''' <summary>
    ''' Each roof comes from a new UserRoofComplete, so no test sees another test's modules. The
    ''' height is set in millimetres and defaults to 0.
    ''' </summary>
    Private Shared Function Dach(Optional ByVal p_Hoehe_mm As Decimal = 0) As RoofElemente
        Dim roof As New UserRoofComplete With {.Hoehe = p_Hoehe_mm}
        Return roof.RoofElemente1
    End Function

    Private Shared Function Modul(ByVal p_Dach As RoofElemente, ByVal x As Single, ByVal y As Single, ByVal b As Single, ByVal h As Single) As PVModul
        Dim m As New PVModul(New PointF(x, y), 1, p_Dach, New SizeF(b, h))
        ' The module is registered on the roof, because the mounting systems read their field from
        ' p_Dach.PVModule.
        p_Dach.PVModule.Add(m)
        Return m
    End Function

    Private Shared Function Schiene(ByVal p_Dach As RoofElemente, ByVal x As Single, ByVal y As Single, ByVal b As Single, ByVal h As Single) As Rail
        ' Rails are not added to the roof. Each test passes them to the code under test in its own
        ' lists.
        Return New Rail(New PointF(x, y), 1, p_Dach, New SizeF(b, h), New List(Of Integer), enumArtDerSchiene.Querschiene)
    End Function

    Private Shared Function Sparren(ByVal x As Single) As Dachkonstruktion
        ' A rafter is 8 cm wide and 600 cm long from y = 0, so every rail row in these tests
        ' crosses it.
        Return New Dachkonstruktion(New PointF(x, 0), 1, New SizeF(8, 600), ArtDerRegions.Sparren)
    End Function

    ''' <summary>
    ''' A field of p_Spalten x p_Reihen TRICF modules 100 cm square, each on its own generator unit.
    ''' </summary>
    Private Shared Function TricfFeld(ByVal p_Dach As RoofElemente, ByVal p_Spalten As Integer, ByVal p_Reihen As Integer) As List(Of PVModulTRICF)
        Dim feld As New List(Of PVModulTRICF)
        For reihe As Integer = 0 To p_Reihen - 1
            For spalte As Integer = 0 To p_Spalten - 1
                ' Numbering is row-major and 1-based, so list index i sits at row i \ columns and
                ' column i Mod columns. In a 6 x 6 field, feld(14) is row 2, column 2, a module
                ' with two modules on every side.
                Dim m As New PVModulTRICF(New PointF(spalte * 100, reihe * 100), 1, p_Dach, New SizeF(100, 100)) With {.ModulNummer = feld.Count + 1}
                p_Dach.PVModule.Add(m)
                Dim einheit As New GeneratorEinheitControl(m.ModulNummer, New List(Of PVModul) From {m})
                feld.Add(m)
            Next
        Next
        Return feld
    End Function

    <Fact>
    Public Sub UeberkragungEinlagig_VerlaengertDieSchieneBisZumSparrenUndMerktDenWeg()
        Dim roof As RoofElemente = Dach()
        Dim m As PVModul = Modul(roof, 200, 100, 170, 100)
        Dim s As Rail = Schiene(roof, 205, 120, 160, 4)
        Dim feld As New ModulField(roof.PVModule, New List(Of Rail) From {s})

        ' The rail runs from 205 to 365 cm under a module from 200 to 370 cm. The rafter at 400 cm
        ' lies right of the rail's end, so only the left one at 150 cm can be reached going Links.
        UeberkragungKoriegierenEinlagig(New List(Of PVModul) From {m}, Richtung.Links, New List(Of Rail) From {s}, New List(Of Dachkonstruktion) From {Sparren(150), Sparren(400)}, False, True, Nothing, 0.04D, True, 5, feld)

        ' 200 - 150 less the 5 cm end clamp distance
        Assert.Equal(160.0F, s.Left_cm)
        ' The right end stays at 205 + 160, because only the side named by the direction is
        ' extended.
        Assert.Equal(365.0F, s.Right_cm)
        ' The field keeps its new left edge in millimetres, unlike the rail, which is in
        ' centimetres.
        Assert.Equal(1550.0F, feld.LeftNachSchienenVerlaengerung_mm)
    End Sub

    <Fact>
    Public Sub UeberkragungKreuzverbund_LegtGrundschieneAufDiePfetteUndVerlaengertDieModulschieneNachOben()
        Dim roof As RoofElemente = Dach()
        Dim m As PVModul = Modul(roof, 200, 100, 170, 100)
        Dim s As Rail = Schiene(roof, 250, 105, 4, 90)
        Dim feld As New ModulField(roof.PVModule, New List(Of Rail) From {s})
        Dim grund As New List(Of Rail)
        Dim oben As New List(Of PVModul)
        Dim pfette As New Dachkonstruktion(New PointF(0, 40), 1, New SizeF(600, 8), ArtDerRegions.Pfetten)

        ' The rail is vertical, 105 to 195 cm, under a module from y 100 to 200 cm. The purlin
        ' band spans y 40 to 48 cm. The list oben starts empty so the call's additions can be
        ' counted.
        UeberkragungKoriegierenKreuzverbund(New List(Of PVModul) From {m}, Richtung.Oben, grund, New List(Of Rail) From {s}, New List(Of Dachkonstruktion) From {pfette}, False, False, Nothing, 0.04D, 0.08D, 1, roof, New List(Of PVModul), New List(Of PVModul), New List(Of PVModul), oben, feld)

        ' 100 - 40 from the module's upper edge to the purlin's; the field's upper edge moves up by as much
        Assert.Equal(45.0F, s.Top_cm)
        ' Only the top end moves, so the bottom stays at 105 + 90.
        Assert.Equal(195.0F, s.Bottom_cm)
        ' 400 mm is 40 cm, the purlin's y, now the field's top edge.
        Assert.Equal(400.0F, feld.TopNachSchienenVerlaengerung_mm)
        Dim g As Rail = Assert.Single(grund)
        Assert.Equal(enumArtDerSchiene.Grundschiene, g.ArtDerSchiene)
        ' The ground rail takes the module's width, 200 to 370 cm, and sits centred in the 8 cm
        ' purlin band: 40 + (8 - 4) / 2 = 42.
        Assert.Equal(New RectangleF(200, 42, 170, 4), New RectangleF(g.Left_cm, g.Top_cm, g.Right_cm - g.Left_cm, g.Bottom_cm - g.Top_cm))
        ' Extended modules are reported through the list the caller passes in, not through a
        ' return value.
        Assert.Same(m, Assert.Single(oben))
    End Sub

    <Fact>
    Public Sub UeberkragungEinlegesystem_VerlaengertDieGrundschieneNachOben()
        Dim roof As RoofElemente = Dach()
        Dim m As PVModul = Modul(roof, 200, 100, 170, 100)
        Dim einlege As Rail = Schiene(roof, 205, 120, 160, 4)
        Dim grund As Rail = Schiene(roof, 250, 105, 4, 90)
        Dim pfette As New Dachkonstruktion(New PointF(0, 40), 1, New SizeF(600, 8), ArtDerRegions.Pfetten)
        Dim oben As New List(Of PVModul)

        ' Unlike the cross-mounted variant, no ModulField is passed and the insertion rail einlege
        ' stays as it was. Only the ground rails are extended.
        UeberkragungKoriegierenEinlegesystem(New List(Of PVModul) From {m}, Richtung.Oben, New List(Of Rail) From {grund}, New List(Of Rail) From {einlege}, New List(Of Dachkonstruktion) From {pfette}, False, False, Nothing, 0.04D, 0.08D, 1, roof, New List(Of PVModul), New List(Of PVModul), New List(Of PVModul), oben)

        ' 100 - 40 from the module's upper edge to the purlin's
        Assert.Equal(45.0F, grund.Top_cm)
        ' The ground rail keeps its bottom at 105 + 90 and only its top moves to the purlin.
        Assert.Equal(195.0F, grund.Bottom_cm)
        Assert.Same(m, Assert.Single(oben))
    End Sub

    <Fact>
    Public Sub VerlaengernPruefen_VerweigertDasModulWennBeideSeitenAusDemDachRagen()
        Dim roof As RoofElemente = Dach()
        Dim m As PVModul = Modul(roof, 200, 100, 170, 100)
        Dim schienen As New List(Of Rail) From {Schiene(roof, 205, 120, 160, 4)}
        Dim balken As New List(Of Dachkonstruktion) From {Sparren(150), Sparren(400)}
        Dim ausserhalb As New Region(New RectangleF(0, 0, 1700, 5000))
        ' The two rectangles leave only the gap from 1700 to 3700 free, so the module has no room
        ' on either side.
        ausserhalb.Union(New RectangleF(3700, 0, 2000, 5000))

        fehlerhafteModuleAufVerlaengernPruefenEinlagig(roof.PVModule, New List(Of RafterPoint), schienen, balken, False, True, Nothing, 0.04D, roof, ausserhalb, True, 5)
        Assert.Equal(VerlaengerungsMoeglichkeiten.NichtMöglich, m.VerlaengernMoeglich)

        ' The same module is checked again with an empty outside region. Its result is
        ' overwritten, so the order of the two asserts matters.
        fehlerhafteModuleAufVerlaengernPruefenEinlagig(roof.PVModule, New List(Of RafterPoint), schienen, balken, False, True, Nothing, 0.04D, roof, New Region(RectangleF.Empty), True, 5)
        Assert.Equal(VerlaengerungsMoeglichkeiten.linksLeidlichGeht, m.VerlaengernMoeglich)
    End Sub

    <Fact>
    Public Sub ZickZack_WaehltJedenDrittenPunktVersetztUndAussenAlle()
        Dim roof As RoofElemente = Dach()
        Dim schienen As New List(Of Rail)
        Dim punkte As New List(Of RafterPoint)
        For Each y As Single In {100.0F, 200.0F, 300.0F}
            schienen.Add(Schiene(roof, 0, y, 800, 4))
            For x As Single = 50 To 750 Step 100
                ' Each 5 x 5 point is centred at (x, y + 2), the middle of the 4 cm rail band.
                ' That gives 8 points per rail at x = 50 ... 750 and 24 in all, listed rail by
                ' rail.
                punkte.Add(New RafterPoint(New PointF(x - 2.5F, y - 0.5F), 1, New SizeF(5, 5)))
            Next
        Next

        ' The last argument is 3, matching the every-third pattern asserted for the middle rail
        ' below.
        selectiereBfpZickZack(punkte, schienen, New List(Of Dachkonstruktion), 3)

        ' Points 0 to 7 lie on the first rail and 16 to 23 on the last. On these outer rails every
        ' point is selected.
        Assert.All(punkte.Take(8).Concat(punkte.Skip(16)), Sub(p) Assert.True(p.Selected))
        ' On the middle rail, indices 0, 3 and 6 are chosen by the step, and index 7 is chosen as
        ' well, so the row ends held.
        Assert.Equal({True, False, False, True, False, False, True, True}, punkte.Skip(8).Take(8).Select(Function(p) p.Selected).ToArray())
    End Sub

    <Fact>
    Public Sub KlemmenZweilagig_LegtGrundschienenJeBandUndVerlaengertSieZumSparren()
        Dim roof As RoofElemente = Dach()
        Dim m As PVModul = Modul(roof, 0, 0, 170, 100)
        Modul(roof, 170, 0, 170, 100)
        Modul(roof, 0, 100, 170, 100)
        ' Two by two modules of 170 x 100 cm form one band 340 cm wide and 200 cm high.
        Modul(roof, 170, 100, 170, 100)
        ' The rafter is placed left of the field at -50 cm and added to the roof, where
        ' setzeGestellsystem finds it.
        roof.Dachkonstruktionen.Add(Sparren(-50))
        Dim system As New RALLATIX.Modulfeld.KlemmenZweilagig(roof, New WelroNo.Dachzeichnung.BaseGestellsystem With {.SchienenbreiteZweindimensional_m = 0.04D}) With {
            .DachKonstruktionenAusrichtungVertikal = True,
            .DatenZeichnung = New WelroNo.Dachzeichnung.DatenDachzeichnung With {.BreiteDachkonstruktion_cm = 8}}

        system.setzeGestellsystem()
        Dim g As Rail = Assert.Single(system.GrundSchienen)
        ' One ground rail covers the whole width from 0 to 340 cm, 4 cm high at the band's top.
        Assert.Equal(New RectangleF(0, 0, 340, 4), New RectangleF(g.Left_cm, g.Top_cm, g.Right_cm - g.Left_cm, g.Bottom_cm - g.Top_cm))

        system.schienenVerlaengern(m, Richtung.Links)
        Assert.Equal(-50.0F, g.Left_cm)
        Assert.Equal(340.0F, g.Right_cm)
        ' Only the module passed to schienenVerlaengern is recorded as extended to the left.
        Assert.Same(m, Assert.Single(system.nachLinksVerlaengertePvms))
    End Sub

    <Fact>
    Public Sub KlemmenZweilagig_NimmtEinModulMitGebrochenerOberkanteInSeinBand()
        Dim roof As RoofElemente = Dach()
        Modul(roof, 0, 0.4F, 170, 100)
        Dim system As New RALLATIX.Modulfeld.KlemmenZweilagig(roof, New WelroNo.Dachzeichnung.BaseGestellsystem With {.SchienenbreiteZweindimensional_m = 0.04D}) With {
            .DatenZeichnung = New WelroNo.Dachzeichnung.DatenDachzeichnung With {.BreiteDachkonstruktion_cm = 8}}

        system.setzeGestellsystem()
        ' A module offset by 0.4 cm still forms its own band. The rail follows it to y 0.4,
        ' compared to 3 decimal places.
        Assert.Equal(0.4F, Assert.Single(system.GrundSchienen).Top_cm, 3)
    End Sub

    <Fact>
    Public Sub TritonSued_SetztSchienenUndBallastJeZone()
        Dim roof As RoofElemente = Dach(2000)
        For y As Integer = 0 To 5
            For x As Integer = 0 To 5
                Modul(roof, x * 100, y * 100, 100, 100)
            Next
        Next
        Dim system As New Renvotro.Modulfeld.TritonSuedAufstaenderung(roof, New WelroNo.Dachzeichnung.BaseGestellsystem With {.SchienenbreiteEindimensional_m = 0.04D, .PVModulLaenge_m = 1, .PVModulQuerAusrichtung_m = 1, .Windlastzone = 1})

        system.setzeGestellsystem()

        ' Six columns of modules get 7 ground rails, one more than the columns, and 6 module
        ' locks.
        Assert.Equal(7, system.Schienen.Where(Function(s) s.ArtDerSchiene = enumArtDerSchiene.Bodenschiene).Count())
        Assert.Equal(6, system.Schienen.Where(Function(s) s.ArtDerSchiene = enumArtDerSchiene.Modulsicherung).Count())
        ' Field of 36 modules: the table's class of 24 hooks, tilt 10°, 0.5 kN/m² at 2 m in wind zone 1;
        ' 1.5 / 0.9 × 0.21 (corner) and 0.14 (inner) × 0.5 × 100 × 1 m²
        Assert.Equal(17.5, roof.PVModule(0).Ballastierung.Gewicht_kg)
        Assert.Equal(11.7, roof.PVModule(14).Ballastierung.Gewicht_kg)
        ' Module 0 is a corner and module 14, row 2 column 2, lies inside, so the two ballast
        ' assignments must differ.
        Assert.NotEqual(roof.PVModule(0).Ballastierung.Zuordnung, roof.PVModule(14).Ballastierung.Zuordnung)
    End Sub

    <Fact>
    Public Sub TricfBoxSued_TeiltDieZonenEinUndBallastiertJeZone()
        Dim roof As RoofElemente = Dach(5000)
        Dim feld As List(Of PVModulTRICF) = TricfFeld(roof, 6, 6)
        Dim gestell As New BasisGestellZenlalio With {.PVModulLaenge_m = 1, .PVModulQuerAusrichtung_m = 1, .Windlastzone = 1}

        ' Call New runs setzeGestellsystem on an instance that is never stored. The results land
        ' on the modules and on gestell.
        Call New Zenlalio.Modulfeld.TRICFboxSuedAufstaenderung(roof, gestell).setzeGestellsystem()

        Assert.Equal(16, feld.Where(Function(m) m.Bereich = BasisGestellZenlalio.Bereich.Eck).Count())
        ' Of 36 modules, 16 are corners and 8 edges. The remaining 12 are neither, since no module
        ' is hidden for the Stoer pass.
        Assert.Equal(8, feld.Where(Function(m) m.Bereich = BasisGestellZenlalio.Bereich.Rand).Count())
        Assert.Equal(BasisGestellZenlalio.Bereich.Normal, feld(14).Bereich)
        Assert.Equal(75.0, feld(0).Ballastierung.Gewicht)
        Assert.Equal(25.0, feld(14).Ballastierung.Gewicht)
        Assert.Equal(WelroNo.Helpers.MeineFarben.pvFeldEck, feld(0).Ballastierung.Farbe)
        ' The maximum corner ballast is written back to the settings object passed in, so the
        ' caller can read it after the run.
        Assert.Equal(75.0, gestell.MaxBallastEck, 2)
    End Sub

    <Fact>
    Public Sub TricfDuo_MarkiertDieUmgebungEineZoneHoeher()
        Dim roof As RoofElemente = Dach()
        Dim feld As List(Of PVModulTRICF) = TricfFeld(roof, 6, 6)

        Call New Zenlalio.Modulfeld.TRICFduoOstWestAufstaenderung(roof, New BasisGestellZenlalio).setzeGestellsystem()

        Assert.Equal(BasisGestellZenlalio.Bereich.Eck, feld(0).Bereich)
        ' feld(2) is row 0, column 2, feld(8) is row 1, column 2, and feld(14) is row 2, column 2.
        Assert.Equal(BasisGestellZenlalio.Bereich.Rand, feld(2).Bereich)
        Assert.Equal(BasisGestellZenlalio.Bereich.Rand, feld(8).Bereich)
        Assert.Equal(BasisGestellZenlalio.Bereich.Stoer, feld(14).Bereich)
    End Sub

    <Fact>
    Public Sub TricfDuo_UebergehtFremdeModuleEinerEinheit()
        Dim roof As RoofElemente = Dach()
        Dim feld As List(Of PVModulTRICF) = TricfFeld(roof, 3, 3)
        ' The extra module is a plain PVModul outside the 3 x 3 TRICF field. It shares generator
        ' unit 10 with feld(2).
        Dim fremd As PVModul = Modul(roof, 300, 0, 100, 100)
        fremd.ModulNummer = 10
        Dim einheit As New GeneratorEinheitControl(10, New List(Of PVModul) From {feld(2), fremd})

        Call New Zenlalio.Modulfeld.TRICFduoOstWestAufstaenderung(roof, New BasisGestellZenlalio).setzeGestellsystem()

        ' The mixed unit must not disturb the zoning: the field's first module stays a corner.
        Assert.Equal(BasisGestellZenlalio.Bereich.Eck, feld(0).Bereich)
    End Sub

    <Fact>
    Public Sub TricfBoxOstWest_SetztZonenStuetzenUndModulschienen()
        Dim roof As RoofElemente = Dach()
        Dim feld As List(Of PVModulTRICF) = TricfFeld(roof, 6, 6)
        Dim system As New Zenlalio.Modulfeld.TRICFboxOstWestAufstaenderung(roof, New BasisGestellZenlalio With {.SchienenbreiteEindimensional_m = 0.04D, .PVModulLaenge_m = 1, .PVModulQuerAusrichtung_m = 1, .Reihenteilung_m = 2})

        system.setzeGestellsystem()

        Assert.Equal(BasisGestellZenlalio.Bereich.Eck, feld(0).Bereich)
        Assert.Equal(BasisGestellZenlalio.Bereich.Rand, feld(2).Bereich)
        Assert.NotEmpty(system.Stuetzen)
        ' No support may be listed on more than one module.
        Assert.All(system.Stuetzen, Sub(s) Assert.True(feld.Where(Function(m) m.Stuetzen.Contains(s)).Count() <= 1))
        ' 72 cross rails for 36 modules, two per module.
        Assert.Equal(72, system.Schienen.Where(Function(s) s.ArtDerSchiene = enumArtDerSchiene.Querschiene).Count())

        ' A field wider than high (8 x 3): its third column lies at the edge, not in a corner.
        Dim breit As RoofElemente = Dach()
        Dim lang As List(Of PVModulTRICF) = TricfFeld(breit, 8, 3)
        Dim breitesFeld As New Zenlalio.Modulfeld.TRICFboxOstWestAufstaenderung(breit, New BasisGestellZenlalio With {.SchienenbreiteEindimensional_m = 0.04D, .PVModulLaenge_m = 1, .PVModulQuerAusrichtung_m = 1, .Reihenteilung_m = 2})
        breitesFeld.setzeGestellsystem()
        Assert.Equal(BasisGestellZenlalio.Bereich.Rand, lang(2).Bereich)
        ' UebersichtBereiche is keyed by (column, row), so Point(3, 1) is column 3 of row 1 in the
        ' 8 x 3 field.
        Assert.Equal(BasisGestellZenlalio.Bereich.Rand, breitesFeld.UebersichtBereiche(New Point(3, 1)).Item1)
    End Sub

    <Fact>
    Public Sub GeneratorEinheiten_BildenReihenUndSpaltenUeberIhreNachbarn()
        Dim roof As RoofElemente = Dach()
        Dim einheiten As New List(Of GeneratorEinheitControl)
        For Each p As Point In {New Point(0, 0), New Point(100, 0), New Point(200, 0), New Point(100, 100)}
            einheiten.Add(New GeneratorEinheitControl(einheiten.Count, New List(Of PVModul) From {Modul(roof, p.X, p.Y, 100, 100)}))
        Next

        ' Units stand at (0,0), (100,0), (200,0) and (100,100). The row of unit 1 starts with
        ' itself, then its left and then its right neighbour.
        Assert.Equal(New IGeneratorEinheit() {einheiten(1), einheiten(0), einheiten(2)}, New LANDANEX.Gestellsystem.GeneratorEinheitReihe().getReihe(einheiten(1)))
        ' The column of unit 1 is itself, then the unit below it at y 100.
        Assert.Equal(New IGeneratorEinheit() {einheiten(1), einheiten(3)}, New WelroNo.Gestellsystem.Zenlalio.GeneratorEinheitSpalte().getSpalte(einheiten(1)))
    End Sub

    <Fact>
    Public Sub Markierungen_UndQuerschienenAufLagerlaengenZugesaegt()
        Dim schiene As New GraphicsPath
        schiene.AddPolygon({New PointF(0.98F, 0), New PointF(1.02F, 0), New PointF(1.02F, 5), New PointF(0.98F, 5)})
        Dim stueck1 As New GraphicsPath
        stueck1.AddPolygon({New PointF(0.98F, 0), New PointF(1.02F, 0), New PointF(1.02F, 2), New PointF(0.98F, 2)})
        Dim stueck2 As New GraphicsPath
        stueck2.AddPolygon({New PointF(0.98F, 2), New PointF(1.02F, 2), New PointF(1.02F, 5), New PointF(0.98F, 5)})
        ' The rail runs from y 0 to 5 and is cut at y 2 into two pieces. Exactly one connector
        ' mark is expected at that joint.
        Dim verbinder As List(Of GraphicsPath) = New WelroNo.BaseGestellsystem.Calnovia().getListeProfilverbindeLaengsGraphicsPath({schiene}, {stueck1, stueck2}, Nothing, Nothing)
        Dim marke As RectangleF = Assert.Single(verbinder).GetBounds()
        ' The mark's vertical centre is compared to 3 decimal places.
        Assert.Equal(2.0F, marke.Top + marke.Height / 2, 3)

        Dim querschiene As New Data.Rail With {.ListeEckpunkteVonLinksUnten_m = New List(Of PointF) From {New PointF(0, 0), New PointF(7, 0), New PointF(7, 0.04F), New PointF(0, 0.04F)}}
        Dim rallatix As New WelroNo.BaseGestellsystem.RallaTix With {.Querprofil = New RALLATIX.Artikel.Schiene With {.Schienentyp = New Galnelio.Typ.Base("RALLATIXQuer")}}
        Dim stuecke As List(Of Data.Rail) = rallatix.getListeQuerschienenZugesaegt(New List(Of Data.Rail) From {querschiene}, True)
        ' The 7-long cross rail comes back as pieces of 3, 3 and 1, the last one taking the
        ' remainder.
        Assert.Equal({3.0F, 3.0F, 1.0F}, stuecke.Select(Function(r) r.ListeEckpunkteVonLinksUnten_m.Max(Function(p) p.X) - r.ListeEckpunkteVonLinksUnten_m.Min(Function(p) p.X)).ToArray())
    End Sub

    <Fact>
    Public Sub Artikelkatalog_LiestDieEingebettetenArtikeldateien()
        ' The databases are re-imported first, so the catalogue is read fresh from the embedded
        ' files and not from earlier test state.
        ModDatenbankCalnovia.DatenbankenNeuImportieren()
        Dim alle As List(Of Galnelio.Artikel.Artikel) = HoleAlleArtikel()

        Dim schiene As Calnovia.Artikel.Schiene = alle.OfType(Of Calnovia.Artikel.Schiene).Single(Function(s) s.Artikelnummer = "120100-000")
        Assert.Equal(4200D, schiene.SchienenLaenge_mm)
        Assert.Equal("Profil40", schiene.Schienentyp.TextKey)
        Assert.True(schiene.IstStange)
        Assert.Same(Galnelio.Typ.Unit.METER_DREI_NKST, schiene.Einheit)
        Assert.True(alle.OfType(Of Calnovia.Artikel.Schiene).Single(Function(s) s.Artikelnummer = "120200-050").istEinSet)
        Assert.Equal(Calnovia.Artikel.Schraube.enumSchraubenTyp.Unbekannt, alle.OfType(Of Calnovia.Artikel.Schraube).Single(Function(s) s.Artikelnummer = "130300-000").Schraubentyp)
        Assert.Equal(4, alle.OfType(Of Calnovia.Artikel.Haken).Count())
        Assert.Equal(2, alle.OfType(Of RALLATIX.Artikel.Schiene).Count())
        Assert.Single(alle.OfType(Of WelroNo.Artikel.Wechselrichter))
    End Sub

    <Fact>
    Public Sub CalnoviaExport_SchreibtDieKlemmenAlsCsvInDieGewaehlteDatei()
        Dim datei As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "Klemmen" & Guid.NewGuid().ToString("N") & ".csv")
        Dim zeit As New System.Windows.Forms.Timer With {.Interval = 200}
        ' The save dialog blocks the call below. The timer ticks on the UI thread while the
        ' dialog's message loop runs, fills in the file name and presses Save. It is stopped first
        ' so it fires only once.
        AddHandler zeit.Tick, Sub()
                                  zeit.Stop()
                                  ' The dialog is taken as the last open form.
                                  Dim dialog As System.Windows.Forms.Form = System.Windows.Forms.Application.OpenForms.Cast(Of System.Windows.Forms.Form).Last()
                                  dialog.Controls.OfType(Of System.Windows.Forms.ComboBox).Single(Function(c) c.Text = "Klemmen").Text = datei
                                  dialog.Controls.OfType(Of System.Windows.Forms.Button).Single(Function(b) b.Text = "Save").PerformClick()
                              End Sub
        zeit.Start()

        ' The export is a private shared method, so it is called through reflection with the table
        ' name and the clamp list.
        GetType(ModDatenbankCalnovia).GetMethod("exportCalnoviaKlemmen", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).Invoke(Nothing, {"Klemmen", ModDatenbankCalnovia.getDatabaseKlemmenCalnovia()})

        Dim zeilen As String() = System.IO.File.ReadAllLines(datei)
        ' The file holds a header line and one line per clamp: 3 lines in all.
        Assert.Equal(3, zeilen.Length)
        Assert.StartsWith("Artikelnummer;", zeilen(0))
        Assert.StartsWith("114100-000;True;Mittelklemme 35-45;", zeilen(1))
        ' The temporary file has a GUID in its name, so runs do not collide. It is deleted only
        ' after all asserts pass.
        System.IO.File.Delete(datei)
    End Sub

    <Fact>
    Public Sub Haken_WerdenNachIhrerGruppeEingeordnet()
        Dim haken As List(Of Calnovia.Artikel.Haken) = ModDatenbankCalnovia.getDatabaseHakenCalnovia()
        Dim rapid As Calnovia.Artikel.Haken = haken.Single(Function(h) h.Artikelnummer = Calnovia.Artikel.Haken.c_ARTNUM_113002_000_FIX2000_KLICKTOP)

        ' One hook can belong to one group and not to another, so each group check is tested
        ' against an article number of its own.
        Assert.True(Calnovia.Artikel.Haken.IstRapidHakenVertikalVon(rapid))
        Assert.False(Calnovia.Artikel.Haken.IstSingleFixHVon(rapid))
        Assert.True(Calnovia.Artikel.Haken.IstSingleFixHVon(haken.Single(Function(h) h.Artikelnummer = "113003-000")))
        Assert.True(Calnovia.Artikel.Haken.IstSingleFixMitSchieneVon(haken.Single(Function(h) h.Artikelnummer = "113004-000")))
    End Sub

    <Fact>
    Public Sub ArtikelUmwandlung_LiefertNurPassendeArtikel()
        Dim wr As New WelroNo.Artikel.Wechselrichter
        ' Converting an inverter to an article and back returns the same instance.
        Assert.Same(wr, ConvertArtikelToWechselrichter(ConvertWechselrichterToArtikel(wr)))
        ' An inverter is not a storage unit, so that conversion returns Nothing.
        Assert.Null(ConvertArtikelToPVSpeicher(wr))
    End Sub

End Class
