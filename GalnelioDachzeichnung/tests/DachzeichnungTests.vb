Imports System.Drawing
Imports System.IO
Imports System.Xml.Serialization
Imports Galnelio.Dachzeichnung
Imports Galnelio.Dachzeichnung.Data
Imports Galnelio.Interface.Strangverschaltung
Imports Xunit

Public Class DachzeichnungTests

    ''' <summary>
    ''' Returns a closed outline that starts at the lower left corner, runs right, up, left and back
    ''' down, and repeats the first point at the end.
    ''' </summary>
    Friend Shared Function Rechteck(ByVal x As Single, ByVal y As Single, ByVal breite As Single, ByVal hoehe As Single) As List(Of PointF)
        Return New List(Of PointF) From {New PointF(x, y), New PointF(x + breite, y), New PointF(x + breite, y + hoehe), New PointF(x, y + hoehe), New PointF(x, y)}
    End Function

    ''' <summary>
    ''' A landscape module 1.65 m wide and 1.0 m high, with its lower left corner at (x, y) in m.
    ''' </summary>
    Private Shared Function Modul(ByVal id As Integer, ByVal x As Single, ByVal y As Single) As PVModul
        Return New PVModul With {.ID = id, .ListeEckpunkteVonLinksUnten_m = Rechteck(x, y, 1.65F, 1.0F)}
    End Function

    <Fact>
    Public Sub XmlRoundTripKeepsModulesRailsAndRoofPoints()
        ' Each kind of list is filled once, so the single Equals check after the round trip covers
        ' modules, rails, rafter points, module fields and roof objects.
        Dim zeichnung As New Dachzeichnung With {.ID = 7, .BreiteDachkonstruktion_cm = 8D}
        zeichnung.erzeugeDachEckpunkte(Galnelio.Typ.Dachart.Rechteck, 10000D, 5000D)
        Dim modul1 As PVModul = Modul(1, 0.5F, 0.5F)
        modul1.setStrangverschaltung(Color.Red.ToArgb(), 1, "WR 1", 0, 0, 0, Galnelio.Typ.Richtung.Links)
        zeichnung.ListePVModule.Add(modul1)
        ' 2.17 = 0.5 + 1.65 + 0.02, so the second module sits 2 cm right of the first.
        zeichnung.ListePVModule.Add(Modul(2, 2.17F, 0.5F))
        zeichnung.ListeSchienen.Add(New Rail With {.ID = 3, .ArtDerSchiene = enumArtDerSchiene.Bodenschiene, .ModulfeldIDList = New List(Of Integer) From {1}, .ListeEckpunkteVonLinksUnten_m = Rechteck(0.4F, 0.8F, 3.5F, 0.04F)})
        ' RafterId is set after the constructor and must still survive the round trip.
        zeichnung.ListeRafterPoints.Add(New RafterPoint(4, 1D, 0.82D, False) With {.RafterId = 2})
        zeichnung.ListeModulfields.Add(New Modulfield With {.ID = 5, .ListeModulIDs = New List(Of Integer) From {1, 2}})
        zeichnung.ListeDachobjekte.Add(New Dachobjekt With {.ID = 6, .Art = enumDisturbObjektType.KaminEckig, .ListeEckpunkteVonLinksUnten_m = Rechteck(8, 3, 0.5F, 0.5F)})

        Dim serializer As New XmlSerializer(GetType(Dachzeichnung))
        Dim text As New StringWriter()
        serializer.Serialize(text, zeichnung)
        Dim gelesen As Dachzeichnung = CType(serializer.Deserialize(New StringReader(text.ToString())), Dachzeichnung)

        Assert.True(Dachzeichnung.Equals(zeichnung, gelesen))
        ' The four corners of the rectangle plus the closing point give 5 roof points.
        Assert.Equal(5, gelesen.ListeRoofPoints.Count)
        Assert.Equal("WR 1", gelesen.ListePVModule(0).Wechselrichter)
        Assert.Equal(enumArtDerSchiene.Bodenschiene, gelesen.ListeSchienen(0).ArtDerSchiene)
        Assert.Equal(2, gelesen.ListeRafterPoints(0).RafterId)
        ' The rail's lower left corner is the first point that was passed to Rechteck.
        Assert.Equal(New PointF(0.4F, 0.8F), gelesen.ListeSchienen(0).getLinkeUntereEckeBezogenAufUntenLinks_m)
    End Sub

    <Fact>
    Public Sub XmlRoundTripOfRailWithEmptyModuleFieldList()
        Dim schiene As New Rail With {.ArtDerSchiene = enumArtDerSchiene.Bodenschiene, .ModulfeldIDList = New List(Of Integer), .ListeEckpunkteVonLinksUnten_m = Rechteck(0.4F, 0.8F, 3.5F, 0.04F)}

        Dim serializer As New XmlSerializer(GetType(Rail))
        Dim text As New StringWriter()
        serializer.Serialize(text, schiene)
        Dim gelesen As Rail = CType(serializer.Deserialize(New StringReader(text.ToString())), Rail)

        ' An empty module field list must be read back as an empty list.
        Assert.Empty(gelesen.ModulfeldIDList)
        Assert.Equal(enumArtDerSchiene.Bodenschiene, gelesen.ArtDerSchiene)
    End Sub

    ''' <summary>
    ''' Examples: Dreieck 6000, 5000, 5000 has corners (0, 0), (6, 0) and (3, 4), a 6 m base with
    ''' two 5 m sides, since 3² + 4² = 5². The two Trapez rows swap 10000 and 4000, and so swap the
    ''' 10 m and 4 m edges between bottom and top. Mirroring the Parallelogramm moves its 2 m offset
    ''' from the top edge to the bottom edge.
    ''' </summary>
    Public Shared ReadOnly Property Dacharten As TheoryData(Of Galnelio.Typ.Dachart, Boolean, Single())
        Get
            ' Sides in mm, then the expected corners in m (x, y, ...) from the lower left corner.
            Return New TheoryData(Of Galnelio.Typ.Dachart, Boolean, Single()) From {
                {Galnelio.Typ.Dachart.Rechteck, False, {10000, 5000, 0, 0, 0, 0, 0, 10, 0, 10, 5, 0, 5}},
                {Galnelio.Typ.Dachart.Dreieck, False, {6000, 5000, 5000, 0, 0, 0, 0, 6, 0, 3, 4}},
                {Galnelio.Typ.Dachart.Trapez, False, {10000, 4000, 3000, 0, 0, 0, 0, 10, 0, 7, 3, 3, 3}},
                {Galnelio.Typ.Dachart.Trapez, False, {4000, 10000, 3000, 0, 0, 3, 0, 7, 0, 10, 3, 0, 3}},
                {Galnelio.Typ.Dachart.Parallelogramm, False, {8000, 3000, 2000, 0, 0, 0, 0, 8, 0, 10, 3, 2, 3}},
                {Galnelio.Typ.Dachart.Fuenfeck, False, {8000, 3000, 4000, 6000, 3000, 0, 0, 8, 0, 8, 3, 4, 6, 0, 3}},
                {Galnelio.Typ.Dachart.Parallelogramm, True, {8000, 3000, 2000, 0, 0, 2, 0, 10, 0, 8, 3, 0, 3}}
            }
        End Get
    End Property

    <Theory, MemberData(NameOf(Dacharten))>
    Public Sub RoofOutlineOfEachRoofType(ByVal dachart As Galnelio.Typ.Dachart, ByVal gespiegelt As Boolean, ByVal werte As Single())
        Dim zeichnung As New Dachzeichnung
        ' The five side values are read from the first five entries. Values a roof type does not
        ' use are 0.
        zeichnung.erzeugeDachEckpunkte(dachart, gespiegelt, CDec(werte(0)), CDec(werte(1)), CDec(werte(2)), CDec(werte(3)), CDec(werte(4)))

        ' Example: Rechteck has 13 values, so (13 - 5) \ 2 = 4 corners.
        Dim ecken As Integer = (werte.Length - 5) \ 2
        ' The outline holds one closing point more than it has corners.
        Assert.Equal(ecken + 1, zeichnung.ListeRoofPoints.Count)
        For i As Integer = 0 To ecken
            Dim punkt As PointF = zeichnung.ListeRoofPoints(i).getLinkeUntereEckeBezogenAufUntenLinks_m
            ' i Mod ecken maps the last index back to 0, so the closing point is checked against
            ' the first corner. For Rechteck, i = 4 reads k = 5 again.
            Dim k As Integer = 5 + 2 * (i Mod ecken)
            ' Coordinates are compared to three decimal places.
            Assert.Equal(werte(k), punkt.X, 3)
            Assert.Equal(werte(k + 1), punkt.Y, 3)
        Next
    End Sub

    ''' <summary>
    ''' Minimal terminal data. InterneVerschaltungsIndex stays 0 in every use here.
    ''' </summary>
    Private Class Klemme
        Implements Anschlussklemme.IData
        Public Property AnzahlStrings As Integer Implements Anschlussklemme.IData.AnzahlStrings
        Public Property AnzahlModuleProString As Integer Implements Anschlussklemme.IData.AnzahlModuleProString
        Public Property InterneVerschaltungsIndex As Integer Implements Anschlussklemme.IData.InterneVerschaltungsIndex
    End Class

    ''' <summary>
    ''' One inverter that is also its own terminal list: Anschlussklemmen returns Me, and the
    ''' interface member for the terminals yields Klemmen.
    ''' </summary>
    Private Class Verschaltung
        Implements IVerschaltung, Anschlussklemmen.IData
        Public Property Wechselrichter As String Implements IVerschaltung.Wechselrichter
        Public Property Klemmen As New List(Of Anschlussklemme.IData)
        Public ReadOnly Property Anschlussklemmen As Anschlussklemmen.IData Implements IVerschaltung.Anschlussklemmen
            Get
                Return Me
            End Get
        End Property
        Private ReadOnly Property Liste As IEnumerable(Of Anschlussklemme.IData) Implements Anschlussklemmen.IData.Anschlussklemmen
            Get
                Return Klemmen
            End Get
        End Property
    End Class

    ''' <summary>
    ''' AnzahlStraenge sums AnzahlStrings over every terminal of every inverter. Cast(Of
    ''' Verschaltung) throws for any entry of another type. For KombinationAusDreiStraengen the sum
    ''' is 2 + 0 + 1 = 3.
    ''' </summary>
    Private Class Kombination
        Implements Galnelio.Interface.Strangverschaltung.Kombination.IData
        Public Property Verschaltungen As New List(Of IVerschaltung)
        Public ReadOnly Property AnzahlStraenge As Integer Implements Galnelio.Interface.Strangverschaltung.Kombination.IData.AnzahlStraenge
            Get
                Return Verschaltungen.Cast(Of Verschaltung).SelectMany(Function(v) v.Klemmen).Sum(Function(k) k.AnzahlStrings)
            End Get
        End Property
        Private ReadOnly Property Liste As IEnumerable(Of IVerschaltung) Implements Galnelio.Interface.Strangverschaltung.Kombination.IData.Verschaltungen
            Get
                Return Verschaltungen
            End Get
        End Property
    End Class

    Private Shared Function KombinationAusDreiStraengen() As Kombination
        ' Two inverters: the first with terminals of 2 and 0 strings, the second with 1 string.
        Dim wr1 As New Verschaltung With {.Wechselrichter = "WR A"}
        wr1.Klemmen.Add(New Klemme With {.AnzahlStrings = 2, .AnzahlModuleProString = 2})
        ' This terminal has no strings and must add no entry to the string details.
        wr1.Klemmen.Add(New Klemme With {.AnzahlStrings = 0, .AnzahlModuleProString = 2})
        Dim wr2 As New Verschaltung With {.Wechselrichter = "WR B"}
        wr2.Klemmen.Add(New Klemme With {.AnzahlStrings = 1, .AnzahlModuleProString = 2})
        Dim kombination As New Kombination
        kombination.Verschaltungen.AddRange({wr1, wr2})
        Return kombination
    End Function

    <Fact>
    Public Sub StringWiringDetailsNumberStringsAcrossInverters()
        ' details(0) is the list with one entry per string.
        Dim details = Dachzeichnung.erzeugeStrangVerschaltungKombinationsDetails(KombinationAusDreiStraengen())

        Dim straenge As List(Of stangVerschaltungKombinationsDetailObjekt) = details(0)
        Assert.Equal({1, 2, 3}, straenge.Select(Function(s) s.StrangFortlaufend))
        ' strangWr restarts at 0 for each inverter, while StrangFortlaufend counts on across
        ' inverters and wrNummer is the 0-based inverter index.
        Assert.Equal({0, 1, 0}, straenge.Select(Function(s) s.strangWr))
        Assert.Equal({0, 0, 1}, straenge.Select(Function(s) s.wrNummer))
        Assert.Equal({"WR A", "WR A", "WR B"}, straenge.Select(Function(s) s.wechselRichter))
        ' Each of the three strings gets a colour of its own.
        Assert.Equal(3, straenge.Select(Function(s) s.stangFarbe).Distinct().Count())
    End Sub

    ''' <summary>
    ''' Two rows of three landscape modules, 2 cm apart, in shuffled list order. The expected
    ''' string numbers run bottom row left to right, then top row left to right.
    ''' </summary>
    <Theory>
    <InlineData(Galnelio.Typ.Richtung.Links, New Integer() {1, 1, 2, 3, 3, 2})>
    <InlineData(Galnelio.Typ.Richtung.Unten, New Integer() {1, 2, 3, 1, 2, 3})>
    <InlineData(Galnelio.Typ.Richtung.Oben, New Integer() {1, 2, 3, 1, 2, 3})>
    <InlineData(Galnelio.Typ.Richtung.Rechts, New Integer() {2, 3, 1, 2, 3, 1})>
    Public Sub StringWiringOfSmallModuleField(ByVal richtung As Galnelio.Typ.Richtung, ByVal erwartet As Integer())
        Dim straenge = Dachzeichnung.erzeugeStrangVerschaltungKombinationsDetails(KombinationAusDreiStraengen())(0)
        Dim pvModule As New List(Of PVModul)
        ' Rows at y 1.02 and 0 and columns at x 0, 1.67 and 3.34 leave 2 cm gaps. The top row and
        ' a shuffled x order come first, so IDs 1 to 6 do not follow the positions.
        For Each y As Single In {1.02F, 0F}
            For Each x As Single In {3.34F, 0F, 1.67F}
                pvModule.Add(Modul(pvModule.Count + 1, x, y))
            Next
        Next

        ' 1650 and 1000 equal the module size of Modul in mm.
        Dachzeichnung.strangVerschaltungSchreibeKombination(straenge, richtung, pvModule, 1650, 1000)

        ' Sorting the bottom row first, then left to right, makes the check independent of the
        ' list order.
        Dim sortiert = pvModule.OrderBy(Function(m) m.getLinkeUntereEckeBezogenAufUntenLinks_m.Y).ThenBy(Function(m) m.getLinkeUntereEckeBezogenAufUntenLinks_m.X).ToList()
        ' Read as bottom row, then top row. With Links, string 1 takes the bottom left pair,
        ' string 2 the right column and string 3 the top left pair. Unten and Oben give one string
        ' per column from the left. Rechts puts string 1 in the right column.
        Assert.Equal(erwartet, sortiert.Select(Function(m) m.StrangNummerFortlaufend))
        ' Each string of two holds positions 0 and 1.
        Assert.All(sortiert.GroupBy(Function(m) m.StrangNummerFortlaufend), Sub(g) Assert.Equal({0, 1}, g.Select(Function(m) m.IndexImStrang).OrderBy(Function(i) i)))
    End Sub

    ''' <summary>
    ''' Landscape modules at the given lower left corners (x, y in m), wired with anzahlStraenge
    ''' strings of anzahlModule; the expected string number of each module in list order, 0 for
    ''' unwired. The string starts in the lowest row, keeps to touching modules and ends when no
    ''' module is left.
    ''' </summary>
    <Theory>
    <InlineData(Galnelio.Typ.Richtung.Links, 2, 1, New Single() {0, 1.02F, 1.67F, 0, 3.34F, 0}, New Integer() {0, 1, 1})>
    <InlineData(Galnelio.Typ.Richtung.Rechts, 2, 1, New Single() {5, 1.02F, 1.67F, 0, 0, 0}, New Integer() {0, 1, 1})>
    <InlineData(Galnelio.Typ.Richtung.Links, 3, 1, New Single() {5, 0, 0, 1.02F, 5, 1.02F, 5, 2.04F}, New Integer() {1, 0, 1, 1})>
    <InlineData(Galnelio.Typ.Richtung.Links, 2, 3, New Single() {0, 0, 1.67F, 0}, New Integer() {1, 1})>
    Public Sub StringWiringOfUnevenModuleField(ByVal richtung As Galnelio.Typ.Richtung, ByVal anzahlModule As Integer, ByVal anzahlStraenge As Integer, ByVal ecken As Single(), ByVal erwartet As Integer())
        ' The strings are built directly, numbered 1 to anzahlStraenge with anzahlModule each,
        ' without a Kombination.
        Dim straenge = Enumerable.Range(1, anzahlStraenge).Select(Function(i) New stangVerschaltungKombinationsDetailObjekt With {.anzahlModule = anzahlModule, .StrangFortlaufend = i}).ToList()
        ' Each (x, y) pair in ecken becomes a module, with IDs from 1 in the same order.
        Dim pvModule = Enumerable.Range(0, ecken.Length \ 2).Select(Function(i) Modul(i + 1, ecken(2 * i), ecken(2 * i + 1))).ToList()

        Dachzeichnung.strangVerschaltungSchreibeKombination(straenge, richtung, pvModule, 1650, 1000)

        ' Example for the third row: the lowest module, at (5, 0), starts the string, which goes
        ' up to (5, 1.02) and (5, 2.04). The module at (0, 1.02) lies 3.35 m away from them and
        ' stays 0. In the last row only string 1 is used.
        Assert.Equal(erwartet, pvModule.Select(Function(m) m.StrangNummerFortlaufend))
    End Sub

End Class
