Imports Galnelio.Gestellsystem
Imports Galnelio.Gestellsystem.GSysDatas
Imports Xunit

Public Class TestDachTests

    ''' <summary>
    ''' The sample roof has 24 zones; the edge piece right of the bottom strip spans X 23500..24000.
    ''' </summary>
    <Fact>
    Public Sub getBeispieldach_liefert_die_Dachbereiche()
        Dim dach As List(Of GrafikElementGSys) = New Test.GSysTestDach().getBeispieldach()

        Assert.Equal(24, dach.Count)
        Assert.Equal(0.5D, dach(4).getFlaeche_qm)
        Assert.True(dach(4).enthaeltPunkt(New PunktGSys(23750, 500)))
        Assert.False(dach(4).enthaeltPunkt(New PunktGSys(20000, 500)))
        Assert.Equal(1.35D, dach(4).Hacken_pro_qm)
    End Sub

    ''' <summary>
    ''' Both graph writers make plot files: the whole calculation, and rails appended one by one.
    ''' </summary>
    <Fact>
    Public Sub GraphSerializer_schreiben_Plotdateien()
        Dim data As GSysData = TestDach.neuesDach(Typ.ArtGSys.EINLAGIG_KLEMMSYSTEM, 1, 1)
        data.Dachdaten.DachelementListe = New Test.GSysTestDach().getBeispieldach()
        Dim datei As String = IO.Path.GetTempFileName()
        Try
            Galnelio.Gestellsystem.GraphSerializer.serializeGSysData(data, datei)
            Dim text As String = IO.File.ReadAllText(datei)
            Assert.Contains("[Graph]", text)
            Assert.Contains("LegendText = Dachkonstruktion 1", text)

            Galnelio.Gestellsystem.FunktionsModule.GraphSerializer.serializeStart(datei)
            Galnelio.Gestellsystem.FunktionsModule.GraphSerializer.serializeSchiene(datei, New SchienenteilGSys(1, New PunktGSys(1.5D, 0), New PunktGSys(1.5D, 3), 0, 0, Galnelio.Dachzeichnung.enumArtDerSchiene.Grundschiene), 4)
            text = IO.File.ReadAllText(datei)
            Assert.Contains("xMax = 10", text)
            Assert.Contains("[PointSeries4]", text)
            Assert.Contains("Points = 1.5,0;1.5,3;", text)
        Finally
            IO.File.Delete(datei)
        End Try
    End Sub

    ''' <summary>
    ''' A plan with nothing in it is written without axes; the axes of a plan span its own mm, here
    ''' the rafters' coordinates from 0 to 24440, with a tenth of that as margin.
    ''' </summary>
    <Fact>
    Public Sub GraphSerializer_schreibt_Achsen_zum_Plan()
        Dim datei As String = IO.Path.GetTempFileName()
        Try
            Galnelio.Gestellsystem.GraphSerializer.serializeGSysData(New GSysData, datei)
            Assert.DoesNotContain("[Axes]", IO.File.ReadAllText(datei))

            Galnelio.Gestellsystem.GraphSerializer.serializeGSysData(TestDach.neuesDach(Typ.ArtGSys.EINLAGIG_KLEMMSYSTEM, 1, 1), datei)
            Assert.Contains("xMax = 26884" & Environment.NewLine, IO.File.ReadAllText(datei))
        Finally
            IO.File.Delete(datei)
        End Try
    End Sub

End Class
