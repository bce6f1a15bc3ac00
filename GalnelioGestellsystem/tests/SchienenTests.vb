Imports Galnelio.Dachzeichnung
Imports Galnelio.Gestellsystem
Imports Galnelio.Gestellsystem.FunktionsModule
Imports Galnelio.Gestellsystem.GSysDatas
Imports Xunit

Public Class SchienenTests

    Private Shared Function art(ByVal p_Name As String) As Typ.ArtGSys
        Return CType(GetType(Typ.ArtGSys).GetField(p_Name).GetValue(Nothing), Typ.ArtGSys)
    End Function

    Private Shared Function beschreibe(ByVal p_Data As GSysData) As String
        Return String.Join(" ", p_Data.ListeSchienen.ConvertAll(Function(s) String.Format("{0}:{1},{2}-{3},{4}", s.ArtDerSchiene.ToString()(0), s.Startpunkt_mm.X, s.Startpunkt_mm.Y, s.Endpunkt_mm.X, s.Endpunkt_mm.Y)))
    End Function

    ''' <summary>
    ''' Two rows of three upright modules on rafters: the clamp systems lay two rails per row, 20 %
    ''' of the module height in, from the outer rafter edges; the insert systems a rail on each row
    ''' edge, one between the rows; the two-layer systems add base rails on the rafters.
    ''' </summary>
    <Theory>
    <InlineData("EINLAGIG_KLEMMSYSTEM", "G:1950,1840-5090,1840 G:1950,2860-5090,2860 G:1950,3560-5090,3560 G:1950,4580-5090,4580")>
    <InlineData("EINLEGESYSTEM_EINLAGIG", "G:1950,1500-5090,1500 G:1950,3210-5090,3210 G:1950,4920-5090,4920")>
    <InlineData("ZWEILAGIG_KLEMMSYSTEM", "Q:1950,1840-5090,1840 Q:1950,2860-5090,2860 Q:1950,3560-5090,3560 Q:1950,4580-5090,4580 G:2000,1500-2000,4920 G:4400,1500-4400,4920 G:2800,1500-2800,4920 G:3600,1500-3600,4920")>
    <InlineData("EINLEGESYSTEM", "Q:1950,1500-5090,1500 Q:1950,3210-5090,3210 Q:1950,4920-5090,4920 G:2000,1500-2000,4920 G:4400,1500-4400,4920 G:2800,1500-2800,4920 G:3600,1500-3600,4920")>
    <InlineData("AUFGESTAENDERT", "")>
    <InlineData("INDACH", "")>
    Public Sub SchienenHinzufuegen_legt_die_Schienen_der_Art(ByVal p_Art As String, ByVal p_Erwartet As String)
        Dim data As GSysData = TestDach.neuesDach(art(p_Art), 2, 3)
        data.ListeModuleFehlerhafterKragarm.Add(data.ListeAllerPVmodule(0))

        SchienenFunktionen.SchienenHinzufuegen(data)

        Assert.Equal(p_Erwartet, beschreibe(data))
        Assert.Empty(data.ListeModuleFehlerhafterKragarm)
    End Sub

    <Fact>
    Public Sub getModuleFields_findet_Feld_und_Loch()
        Dim data As GSysData = TestDach.neuesDach(Typ.ArtGSys.EINLAGIG_KLEMMSYSTEM, 3, 3, "M2.2")
        data.ListeAllerPVmodule.Add(TestDach.modul("Q", 9000, 1500, 1700, 1000))

        Dim felder As List(Of Modulfeld) = SchienenFunktionen.getModuleFields(data)

        Assert.Equal(2, felder.Count)
        Assert.Equal(8, felder(0).ListePVModule.Count)
        Assert.Equal(New PunktGSys(2000, 1500), felder(0).MinPoint_mm)
        Assert.Equal(New PunktGSys(5040, 6640), felder(0).MaxPoint_mm)
        Dim loch As RechteckGSys = Assert.Single(felder(0).listeLoecher)
        Assert.Equal("(3000/3220)-(4040/4920)", loch.getBoundaryPoint(True).ToString & "-" & loch.getBoundaryPoint(False).ToString)
        Assert.Empty(felder(1).listeLoecher)
        ' the fields are kept until the list is emptied
        Assert.Same(data.listeModulfelderGSys(0), SchienenFunktionen.getModuleFields(data)(0))
    End Sub

    ''' <summary>
    ''' The field's left edge lies 600 mm before the first rafter under it, beyond the 400 mm
    ''' cantilever: the rails reach back to the rafter left of the field.
    ''' </summary>
    <Fact>
    Public Sub SchienenAutomatischVerlaengern_verlaengert_bis_zum_Sparren()
        Dim data As GSysData = TestDach.neuesDach(Typ.ArtGSys.EINLAGIG_KLEMMSYSTEM, 1, 2)
        data.Dachdaten.ListeDachkonstruktion.RemoveAll(Function(dk) dk.getMinPoint.X < 2600 AndAlso dk.getMinPoint.X > 1000)
        SchienenFunktionen.SchienenHinzufuegen(data)
        Assert.Equal("G:1950,1840-4070,1840 G:1950,2860-4070,2860", beschreibe(data))

        SchienenFunktionen.SchienenAutomatischVerlaengern(data)

        Assert.Equal("G:400,1840-4400,1840 G:400,2860-4400,2860", beschreibe(data))
    End Sub

    ''' <summary>
    ''' The two-layer system on a small roof, laid and extended: no two rails of a kind lie on one
    ''' line. Rafters (portrait modules) or purlins (landscape modules) every 800 mm; the field's
    ''' left or lower edge lies on the middle of one, so no rail reaches past it.
    ''' </summary>
    <Theory>
    <InlineData(True)>
    <InlineData(False)>
    Public Sub ZWEILAGIG_legt_keine_Schiene_doppelt(ByVal p_Sparren As Boolean)
        Dim data As GSysData = TestDach.neuesDach(Typ.ArtGSys.ZWEILAGIG_KLEMMSYSTEM, 2, 3)
        If Not p_Sparren Then
            data.ListeAllerPVmodule.Clear()
            data.Dachdaten.ListeDachkonstruktion.Clear()
            For y As Decimal = 360 To 8600 Step 800
                data.Dachdaten.ListeDachkonstruktion.Add(New DachKonstruktionGSys(New List(Of PunktGSys) From {
                    New PunktGSys(0, y), New PunktGSys(0, y + 80), New PunktGSys(25000, y + 80), New PunktGSys(25000, y)}))
            Next
            For i As Integer = 0 To 5
                data.ListeAllerPVmodule.Add(TestDach.modul("M" & i, 2000 + (i Mod 3) * 1720, 2000 + (i \ 3) * 1020, 1700, 1000))
            Next
        End If

        SchienenFunktionen.SchienenHinzufuegen(data)
        SchienenFunktionen.SchienenAutomatischVerlaengern(data)

        Dim s As List(Of GesamtSchieneGSys) = data.ListeSchienen
        For i As Integer = 0 To s.Count - 1
            For j As Integer = i + 1 To s.Count - 1
                Dim aufEinerLinie As Boolean = s(i).ArtDerSchiene = s(j).ArtDerSchiene AndAlso
                    ((s(i).Startpunkt_mm.X = s(i).Endpunkt_mm.X AndAlso s(j).Startpunkt_mm.X = s(i).Startpunkt_mm.X AndAlso s(j).Endpunkt_mm.X = s(i).Startpunkt_mm.X AndAlso s(j).Startpunkt_mm.Y < s(i).Endpunkt_mm.Y AndAlso s(i).Startpunkt_mm.Y < s(j).Endpunkt_mm.Y) OrElse
                     (s(i).Startpunkt_mm.Y = s(i).Endpunkt_mm.Y AndAlso s(j).Startpunkt_mm.Y = s(i).Startpunkt_mm.Y AndAlso s(j).Endpunkt_mm.Y = s(i).Startpunkt_mm.Y AndAlso s(j).Startpunkt_mm.X < s(i).Endpunkt_mm.X AndAlso s(i).Startpunkt_mm.X < s(j).Endpunkt_mm.X))
                Assert.False(aufEinerLinie, beschreibe(data))
            Next
        Next
    End Sub

    ''' <summary>
    ''' An upright and a crosswise field on the rafters: the upright field's rafters carry base rails
    ''' under its own rows only, the crosswise field gets its rails across the rafters.
    ''' </summary>
    <Fact>
    Public Sub ZWEILAGIG_legt_die_Grundschienen_je_Feld()
        Dim data As GSysData = TestDach.neuesDach(Typ.ArtGSys.ZWEILAGIG_KLEMMSYSTEM, 1, 3)
        For i As Integer = 0 To 1
            data.ListeAllerPVmodule.Add(TestDach.modul("Q" & i, 9000 + i * 1720, 5000, 1700, 1000))
        Next

        SchienenFunktionen.SchienenHinzufuegen(data)

        Assert.EndsWith("G:2000,1500-2000,3200 G:4400,1500-4400,3200 G:2800,1500-2800,3200 G:3600,1500-3600,3200 G:9000,5050-12440,5050 G:9000,5950-12440,5950 G:9000,5500-12440,5500", beschreibe(data))
    End Sub

    ''' <summary>
    ''' A crosswise field with a module left out beside an upright field, on rafters or purlins: its
    ''' columns at the gap get their base rails across, the upright field's columns none.
    ''' </summary>
    <Theory>
    <InlineData(True, "G:9000,5050-14140,5050 G:9000,6970-14140,6970 G:9000,6010-14140,6010 G:10720,5950-12420,5950")>
    <InlineData(False, "G:9000,5200-14140,5200 G:9000,6800-14140,6800 G:9000,6000-14140,6000")>
    Public Sub ZWEILAGIG_legt_am_Loch_nur_Schienen_des_Feldes(ByVal p_Sparren As Boolean, ByVal p_Erwartet As String)
        Dim data As GSysData = TestDach.neuesDach(Typ.ArtGSys.ZWEILAGIG_KLEMMSYSTEM, 1, 3)
        If Not p_Sparren Then
            data.Dachdaten.ListeDachkonstruktion.Clear()
            For y As Decimal = 360 To 8600 Step 800
                data.Dachdaten.ListeDachkonstruktion.Add(New DachKonstruktionGSys(New List(Of PunktGSys) From {
                    New PunktGSys(0, y), New PunktGSys(0, y + 80), New PunktGSys(25000, y + 80), New PunktGSys(25000, y)}))
            Next
        End If
        For i As Integer = 0 To 5
            If i <> 4 Then data.ListeAllerPVmodule.Insert(0, TestDach.modul("Q" & i, 9000 + (i Mod 3) * 1720, 5000 + (i \ 3) * 1020, 1700, 1000))
        Next

        SchienenFunktionen.SchienenHinzufuegen(data)

        data.ListeSchienen.RemoveAll(Function(s) s.ArtDerSchiene <> enumArtDerSchiene.Grundschiene OrElse s.Startpunkt_mm.X = s.Endpunkt_mm.X)
        Assert.Equal(p_Erwartet, beschreibe(data))
    End Sub

    <Fact>
    Public Sub SchienenManuelVerlaengern_nach_rechts_bis_zum_Sparren()
        Dim data As GSysData = TestDach.neuesDach(Typ.ArtGSys.EINLEGESYSTEM, 1, 2)
        SchienenFunktionen.SchienenHinzufuegen(data)
        Assert.Equal("Q:1950,1500-4070,1500 Q:1950,3200-4070,3200 G:2000,1500-2000,3200 G:3600,1500-3600,3200 G:2800,1500-2800,3200", beschreibe(data))

        SchienenFunktionen.SchienenManuelVerlaengern(data.ListeAllerPVmodule(1), SchienenFunktionen.enumRichtungErweiterung.Rechts, data)

        ' the rails across the module reach the rafter right of the field, and a base rail lies on it
        Assert.Equal("Q:1950,1500-4400,1500 Q:1950,3200-4400,3200 G:2000,1500-2000,3200 G:3600,1500-3600,3200 G:2800,1500-2800,3200 G:4400,1500-4400,3200", beschreibe(data))
    End Sub

    <Fact>
    Public Sub EinlegeSchienenVerbinden_verbindet_bis_zur_Dehnungsfuge()
        Dim schienen As New List(Of GesamtSchieneGSys)
        For Each x As Decimal In {0, 9000, 18000}
            schienen.Add(New GesamtSchieneGSys(New SchienenteilGSys(1, New PunktGSys(x, 0), New PunktGSys(x + 8990, 0), 0, 1, enumArtDerSchiene.Querschiene)))
        Next
        schienen.Add(New GesamtSchieneGSys(New SchienenteilGSys(2, New PunktGSys(0, 500), New PunktGSys(8990, 500), 0, 1, enumArtDerSchiene.Querschiene)))
        schienen.Add(New GesamtSchieneGSys(New SchienenteilGSys(3, New PunktGSys(0, 20), New PunktGSys(4000, 20), 0, 1, enumArtDerSchiene.Grundschiene)))

        Dim verbunden As List(Of GesamtSchieneGSys) = SchienenFunktionen.EinlegeSchienenVerbinden(schienen, 20000, 30, 20, enumArtDerSchiene.Unbekannt)

        Assert.Equal(4, verbunden.Count)
        Assert.Equal(New PunktGSys(0, 0), verbunden(0).Startpunkt_mm)
        Assert.Equal(New PunktGSys(17990, 0), verbunden(0).Endpunkt_mm)
        Assert.Equal(New PunktGSys(18000, 0), verbunden(1).Startpunkt_mm)
    End Sub

    ''' <summary>
    ''' On purlins the insert system spreads its base rails evenly over the field, no farther apart
    ''' than 1200 mm: a field 2020 mm wide gets three.
    ''' </summary>
    <Fact>
    Public Sub EINLEGESYSTEM_auf_Pfetten_haelt_den_Schienenabstand()
        Dim data As GSysData = TestDach.neuesDach(Typ.ArtGSys.EINLEGESYSTEM, 1, 2)
        data.Dachdaten.ListeDachkonstruktion.Clear()
        For y As Decimal = 360 To 8600 Step 800
            data.Dachdaten.ListeDachkonstruktion.Add(New DachKonstruktionGSys(New List(Of PunktGSys) From {
                New PunktGSys(0, y), New PunktGSys(0, y + 80), New PunktGSys(25000, y + 80), New PunktGSys(25000, y)}))
        Next

        SchienenFunktionen.SchienenHinzufuegen(data)

        Assert.Equal("Q:1950,1500-4070,1500 Q:1950,3200-4070,3200 G:2000,1500-2000,3200 G:4020,1500-4020,3200 G:3010,1500-3010,3200", beschreibe(data))
    End Sub

    ''' <summary>
    ''' The field's right edge lies 460 mm past the rafter at X 3600: its rails reach the rafter at
    ''' 4400, where each row gets its own base rail, and extending a module there again adds none.
    ''' </summary>
    <Fact>
    Public Sub Verlaengern_legt_je_Reihe_eine_Schiene_auf_den_Sparren()
        Dim data As GSysData = TestDach.neuesDach(Typ.ArtGSys.EINLEGESYSTEM, 2, 2)
        SchienenFunktionen.SchienenHinzufuegen(data)

        SchienenFunktionen.SchienenAutomatischVerlaengern(data)
        SchienenFunktionen.SchienenManuelVerlaengern(data.ListeAllerPVmodule(1), SchienenFunktionen.enumRichtungErweiterung.Rechts, data)

        Assert.Equal("Q:1950,1500-4400,1500 Q:1950,3210-4400,3210 Q:1950,4920-4400,4920 G:2000,1500-2000,4920 G:3600,1500-3600,4920 G:2800,1500-2800,4920 G:4400,1500-4400,3200 G:4400,3220-4400,4920", beschreibe(data))
    End Sub

End Class
