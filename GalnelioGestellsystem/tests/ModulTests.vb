Imports Galnelio.Gestellsystem
Imports Galnelio.Gestellsystem.FunktionsModule
Imports Galnelio.Gestellsystem.GSysDatas
Imports Xunit

Public Class ModulTests

    ''' <summary>
    ''' The two-layer system lays its mounting rails 20 % of the module height inside the lower and
    ''' upper edge: 340 mm on modules 1700 mm high passes the 400 mm cantilever, 420 mm on modules
    ''' 2100 mm high does not. The base rails under the modules are no module's rails. A module is
    ''' flagged once, however often the check runs.
    ''' </summary>
    <Fact>
    Public Sub bestimmeFehlerhafteModule_prueft_den_Kragarm()
        Dim data As GSysData = TestDach.neuesDach(Typ.ArtGSys.ZWEILAGIG_KLEMMSYSTEM, 1, 3)
        Dim lang As New List(Of PVmodulGSys) From {TestDach.modul("L1", 12000, 1500, 1000, 2100), TestDach.modul("L2", 13020, 1500, 1000, 2100)}
        data.ListeAllerPVmodule.AddRange(lang)

        SchienenFunktionen.SchienenHinzufuegen(data)
        ModulfeldFunktionen.bestimmeFehlerhafteModule(data)
        ModulfeldFunktionen.bestimmeFehlerhafteModule(data)

        Assert.Equal(lang, data.ListeModuleFehlerhafterKragarm)
    End Sub

    ''' <summary>
    ''' A module over two roof zones is split along the zone border into triangles that carry their
    ''' zone's hooks per m² (0.5 m² and 1.2 m²); a module with a corner off the roof goes to the
    ''' modules with faulty statics.
    ''' </summary>
    <Fact>
    Public Sub split_teilt_das_Modul_nach_Dachbereichen()
        Dim data As New GSysData
        Dim zonen As New List(Of GrafikElementGSys) From {
            New RechteckGSys(New PunktGSys(0, 0), New PunktGSys(0, 1000), New PunktGSys(5000, 1000), New PunktGSys(5000, 0), 1.3D),
            New RechteckGSys(New PunktGSys(0, 1000), New PunktGSys(0, 5000), New PunktGSys(5000, 5000), New PunktGSys(5000, 1000), 1.35D)}
        Dim pvModule As New List(Of PVmodulGSys) From {TestDach.modul("A", 1000, 500, 1000, 1700), TestDach.modul("B", 4500, 500, 1000, 1700)}

        ModuleAufsplitten.split(pvModule, zonen, data)

        Dim teile As List(Of String) = pvModule(0).ListeZugehoerigerPVmodulTeile.ConvertAll(Function(t) String.Format(Globalization.CultureInfo.InvariantCulture, "{0:0.00}:{1:0.00}", t.HackenPro_qm, t.getFlaeche_qm))
        teile.Sort()
        Assert.Equal("1.30:0.25 1.30:0.25 1.35:0.60 1.35:0.60", String.Join(" ", teile))
        Assert.Equal({pvModule(1)}, data.ListePVmoduleMitFehlerhafterStatik.ToArray)
    End Sub

    ''' <summary>
    ''' Where the roof zones leave a gap under a module whose corners all lie in zones, the module
    ''' goes to the modules with faulty statics.
    ''' </summary>
    <Fact>
    Public Sub split_meldet_die_Luecke_zwischen_Dachbereichen()
        Dim data As New GSysData
        Dim zonen As New List(Of GrafikElementGSys) From {
            New RechteckGSys(New PunktGSys(0, 0), New PunktGSys(0, 1000), New PunktGSys(5000, 1000), New PunktGSys(5000, 0), 1.3D),
            New RechteckGSys(New PunktGSys(0, 1200), New PunktGSys(0, 5000), New PunktGSys(5000, 5000), New PunktGSys(5000, 1200), 1.35D)}
        Dim pvModule As New List(Of PVmodulGSys) From {TestDach.modul("A", 1000, 500, 1000, 1700)}

        ModuleAufsplitten.split(pvModule, zonen, data)

        Assert.Equal(pvModule, data.ListePVmoduleMitFehlerhafterStatik)
    End Sub

    ''' <summary>
    ''' A zone strip that holds no module corner (X 1200..1600) is found beside the upright border
    ''' of its neighbour's piece, and the module gets its pieces.
    ''' </summary>
    <Fact>
    Public Sub split_findet_den_Dachbereich_ohne_Modulecke()
        Dim data As New GSysData
        Dim zonen As New List(Of GrafikElementGSys)
        For Each x As Decimal() In {New Decimal() {0, 1200, 1.3D}, New Decimal() {1200, 1600, 1.35D}, New Decimal() {1600, 5000, 1.3D}}
            zonen.Add(New RechteckGSys(New PunktGSys(x(0), 0), New PunktGSys(x(0), 5000), New PunktGSys(x(1), 5000), New PunktGSys(x(1), 0), x(2)))
        Next
        Dim pvModule As New List(Of PVmodulGSys) From {TestDach.modul("A", 1000, 500, 1000, 1700)}

        ModuleAufsplitten.split(pvModule, zonen, data)

        Assert.Empty(data.ListePVmoduleMitFehlerhafterStatik)
        Assert.Equal(0.68D, pvModule(0).ListeZugehoerigerPVmodulTeile.FindAll(Function(t) t.HackenPro_qm = 1.35D).Sum(Function(t) t.getFlaeche_qm))
    End Sub

    ''' <summary>
    ''' A roof triangle cuts off the module's corner (0,0) along x + y = 4: the module gets two
    ''' triangles and two rectangles, the first triangle being the cut-off corner.
    ''' </summary>
    <Fact>
    Public Sub dachstueckeAufteilen_schneidet_die_Ecke_ab()
        Dim modul As PVmodulGSys = TestDach.modul("A", 0, 0, 10, 10)
        Dim dreieck As New DreieckGSys(New PunktGSys(-10, 14), New PunktGSys(14, -10), New PunktGSys(30, 30), 1)

        DachstueckAufteilung.dachstueckeAufteilen(New List(Of PVmodulGSys) From {modul}, New List(Of GrafikElementGSys) From {dreieck})

        Assert.Equal(4, modul.ListeZugehoerigerPVmodulTeile.Count)
        Dim ecke As GrafikElementGSys = modul.ListeZugehoerigerPVmodulTeile(0).Form
        Assert.IsType(Of DreieckGSys)(ecke)
        Assert.Equal("(0/4) (4/0) (0/0)", String.Join(" ", ecke.PunktA, ecke.PunktB, ecke.PunktC))
    End Sub

End Class
