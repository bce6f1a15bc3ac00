Imports Galnelio.Gestellsystem
Imports Galnelio.Gestellsystem.FunktionsModule
Imports Galnelio.Gestellsystem.GSysDatas
Imports Xunit

Public Class BefestigungTests

    ''' <summary>
    ''' Field 3040 x 3420 mm = 10.3968 m² at 2 hooks/m² gives 20.7936 hooks over four base rails
    ''' 3140 mm long: Ceiling(20.7936 / 12560 * 3140) = 6 on each.
    ''' </summary>
    <Fact>
    Public Sub bestimmeAnzahlBefestigungsPunkte_verteilt_die_Haken_der_Flaeche()
        Dim data As GSysData = TestDach.neuesDach(Typ.ArtGSys.EINLAGIG_KLEMMSYSTEM, 2, 3)
        data.Dachdaten.DachelementListe.Add(New RechteckGSys(New PunktGSys(0, 0), New PunktGSys(0, 9000), New PunktGSys(25000, 9000), New PunktGSys(25000, 0), 2))
        SchienenFunktionen.SchienenHinzufuegen(data)

        BefestigungsMittelFunktionen.bestimmeAnzahlBefestigungsPunkte(data)

        Assert.Equal(4, data.ListeSchienen.Count)
        Assert.All(data.ListeSchienen, Sub(s) Assert.Equal(6D, s.AnzahlBefestigungsmittel))
    End Sub

    ''' <summary>
    ''' A rail 1950..5090 mm across rafters (centres every 800 mm from 2000) is fastened on the
    ''' rafters it crosses, the first and the last crossing first; a rail along the purlins gets its
    ''' fasteners spread evenly, 1200 mm apart and centred.
    ''' </summary>
    <Fact>
    Public Sub bestimmeBefestigungsPunkte_setzt_die_Haken_auf_die_Dachkonstruktion()
        Dim data As GSysData = TestDach.neuesDach(Typ.ArtGSys.EINLAGIG_KLEMMSYSTEM, 1, 3)
        SchienenFunktionen.SchienenHinzufuegen(data)

        BefestigungsMittelFunktionen.bestimmeBefestigungsPunkte(data)

        Dim haken As List(Of String) = data.ListeBefestigungsMittel.ConvertAll(Function(p) String.Format(Globalization.CultureInfo.InvariantCulture, "{0}:{1:0.0},{2:0.00}", p.ID, p.ListeEckpunkteVonLinksUnten_m(0).X, p.ListeEckpunkteVonLinksUnten_m(0).Y))
        Assert.Equal("1:2.0,1.84 2:4.4,1.84 3:2.8,1.84 4:3.6,1.84 1:2.0,2.86 2:4.4,2.86 3:2.8,2.86 4:3.6,2.86", String.Join(" ", haken))
        Assert.Equal(3D, data.ListeSchienen(0).AnzahlBefestigungsmittel)

        ' purlins 80 mm high every 1000 mm, a base rail 1000..6000 along them
        data = New GSysData
        data.GewaehltesGestellsystem.GestellsystemTyp = Typ.ArtGSys.EINLAGIG_KLEMMSYSTEM
        data.Befestigungsmittel.MaxAbstand_horizontal_mm = 1200
        For y As Decimal = 500 To 6500 Step 1000
            data.Dachdaten.ListeDachkonstruktion.Add(New DachKonstruktionGSys(New List(Of PunktGSys) From {
                New PunktGSys(0, y), New PunktGSys(0, y + 80), New PunktGSys(9000, y + 80), New PunktGSys(9000, y)}))
        Next
        data.ListeAllerPVmodule.Add(TestDach.modul("M", 1000, 1000, 1700, 1000))
        data.ListeSchienen.Add(New GesamtSchieneGSys(New SchienenteilGSys(1, New PunktGSys(1000, 2000), New PunktGSys(6000, 2000), 0, 2, Galnelio.Dachzeichnung.enumArtDerSchiene.Grundschiene)))

        BefestigungsMittelFunktionen.bestimmeBefestigungsPunkte(data)

        haken = data.ListeBefestigungsMittel.ConvertAll(Function(p) String.Format(Globalization.CultureInfo.InvariantCulture, "{0}:{1:0.00},{2:0.00}", p.ID, p.ListeEckpunkteVonLinksUnten_m(0).X, p.ListeEckpunkteVonLinksUnten_m(0).Y))
        Assert.Equal("1:1.10,2.00 2:5.90,2.00 3:2.30,2.00 4:3.50,2.00 5:4.70,2.00", String.Join(" ", haken))
    End Sub

End Class
