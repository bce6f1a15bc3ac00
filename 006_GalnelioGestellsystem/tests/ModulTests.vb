Imports Galnelio.Dachzeichnung
Imports Galnelio.Gestellsystem
Imports Galnelio.Gestellsystem.FunktionsModule
Imports Galnelio.Gestellsystem.GSysDatas
Imports Xunit

Public Class ModulTests

    ''' <summary>
    ''' A module 1000 x 1700 mm whose rails lie 340 mm inside its lower and upper edge passes the
    ''' 400 mm cantilever; with the upper rail 500 mm inside it is flagged, once.
    ''' </summary>
    <Fact>
    Public Sub bestimmeFehlerhafteModule_prueft_den_Kragarm()
        Dim data As GSysData = TestDach.neuesDach(Typ.ArtGSys.EINLAGIG_KLEMMSYSTEM, 1, 2)
        Dim gut As PVmodulGSys = data.ListeAllerPVmodule(0)
        Dim schlecht As PVmodulGSys = data.ListeAllerPVmodule(1)
        gut.ListeZugehoerigerSchienen.Add(New SchienenteilGSys(1, New PunktGSys(2000, 1840), New PunktGSys(3000, 1840), 0, 0, enumArtDerSchiene.Grundschiene))
        gut.ListeZugehoerigerSchienen.Add(New SchienenteilGSys(2, New PunktGSys(2000, 2860), New PunktGSys(3000, 2860), 0, 0, enumArtDerSchiene.Grundschiene))
        schlecht.ListeZugehoerigerSchienen.Add(New SchienenteilGSys(1, New PunktGSys(3020, 1840), New PunktGSys(4020, 1840), 0, 0, enumArtDerSchiene.Grundschiene))
        schlecht.ListeZugehoerigerSchienen.Add(New SchienenteilGSys(2, New PunktGSys(3020, 2700), New PunktGSys(4020, 2700), 0, 0, enumArtDerSchiene.Grundschiene))

        ModulfeldFunktionen.bestimmeFehlerhafteModule(data)
        ModulfeldFunktionen.bestimmeFehlerhafteModule(data)

        Assert.Equal({schlecht}, data.ListeModuleFehlerhafterKragarm.ToArray)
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
