Imports System.Globalization
Imports Galnelio.Gestellsystem
Imports Galnelio.Gestellsystem.FunktionsModule
Imports Galnelio.Gestellsystem.GSysDatas

''' <summary>
''' Lays rails and fasteners on the test roof for a mounting-system type and prints the rails, the
''' fasteners and the faulty modules: Gestellsystem.exe EINLAGIG_KLEMMSYSTEM
''' </summary>
Module Program

    Function Main(ByVal args As String()) As Integer
        Dim art As Reflection.FieldInfo = Nothing
        ' GetField matches a public static field by exact, case-sensitive name, and enum members
        ' are such fields. Any other argument, or a wrong argument count, leaves art as Nothing
        ' and exits with 1.
        If args.Length = 1 Then art = GetType(Typ.ArtGSys).GetField(args(0))
        If art Is Nothing Then
            Console.WriteLine("usage: Gestellsystem EINLAGIG_KLEMMSYSTEM|ZWEILAGIG_KLEMMSYSTEM|EINLEGESYSTEM|EINLEGESYSTEM_EINLAGIG|AUFGESTAENDERT|CONSOLE|INDACH")
            Return 1
        End If

        Dim data As New GSysData
        ' GetValue(Nothing) returns the boxed enum member, which CType unboxes.
        data.GewaehltesGestellsystem.GestellsystemTyp = CType(art.GetValue(Nothing), Typ.ArtGSys)
        data.GewaehltesGestellsystem.Klemmabstand_mm = 20
        data.GewaehltesGestellsystem.AbstandZwischenModulreihen_mm = 20
        data.GewaehltesGestellsystem.Endklemmabstand_mm = 50
        data.Befestigungsmittel.MaxAbstand_horizontal_mm = 1200
        data.Befestigungsmittel.MaxAbstand_vertikal_mm = 1200

        ' the test roof: its zones, and a rafter (80 mm) every 800 mm
        data.Dachdaten.DachelementListe = New Test.GSysTestDach().getBeispieldach()
        ' Runs from 360 to 24360 mm in 800 mm steps, since 25160 would exceed 24600. That gives 31
        ' rafters, each 80 mm wide and 9000 mm long.
        For x As Decimal = 360 To 24600 Step 800
            data.Dachdaten.ListeDachkonstruktion.Add(New DachKonstruktionGSys(New List(Of PunktGSys) From {
                New PunktGSys(x, 0), New PunktGSys(x, 9000), New PunktGSys(x + 80, 9000), New PunktGSys(x + 80, 0)}))
        Next

        ' three rows of eight upright modules (1000 x 1700 mm), the third module of the middle row left out
        For reihe As Integer = 0 To 2
            For spalte As Integer = 0 To 7
                If reihe = 1 AndAlso spalte = 2 Then Continue For
                ' A step of 1020 is the 1000 mm module width plus a 20 mm gap, and the row step of
                ' 1720 is 1700 plus 20. Eight modules span from 2000 to 10140 mm.
                Dim x As Decimal = 2000 + spalte * 1020
                Dim y As Decimal = 1500 + reihe * 1720
                ' IDs are 1-based, so the skipped module would have been M2.3.
                data.ListeAllerPVmodule.Add(New PVmodulGSys(String.Format("M{0}.{1}", reihe + 1, spalte + 1), 1700, 1000, 40, 20, 400, 400,
                                                            Galnelio.Typ.PVModulrahmen.UNBEKANNT, False, True,
                                                            New List(Of PunktGSys) From {New PunktGSys(x, y), New PunktGSys(x, y + 1700), New PunktGSys(x + 1000, y + 1700), New PunktGSys(x + 1000, y)}))
            Next
        Next

        ' All steps share data. Rails are laid first and extended only if any exist. The number of
        ' fastening points is set before their positions, and faulty modules are found before the
        ' split.
        SchienenFunktionen.SchienenHinzufuegen(data)
        If data.ListeSchienen.Count > 0 Then SchienenFunktionen.SchienenAutomatischVerlaengern(data)
        BefestigungsMittelFunktionen.bestimmeAnzahlBefestigungsPunkte(data)
        BefestigungsMittelFunktionen.bestimmeBefestigungsPunkte(data)
        ModulfeldFunktionen.bestimmeFehlerhafteModule(data)
        ModuleAufsplitten.split(data.ListeAllerPVmodule, data.Dachdaten.DachelementListe, data)

        ' InvariantCulture prints decimals with a point on any machine locale.
        Dim c As CultureInfo = CultureInfo.InvariantCulture
        Console.WriteLine("{0}: {1} rails, {2} fasteners", args(0), data.ListeSchienen.Count, data.ListeBefestigungsMittel.Count)
        For Each schiene As GesamtSchieneGSys In data.ListeSchienen
            Console.WriteLine(String.Format(c, "rail {0,3} {1,-12} ({2:0},{3:0}) - ({4:0},{5:0}) mm, {6} fasteners", schiene.ID, schiene.ArtDerSchiene,
                                            schiene.Startpunkt_mm.X, schiene.Startpunkt_mm.Y, schiene.Endpunkt_mm.X, schiene.Endpunkt_mm.Y, schiene.AnzahlBefestigungsmittel))
        Next
        For Each punkt In data.ListeBefestigungsMittel
            Console.WriteLine(String.Format(c, "fastener {0,2} at ({1:0.000}, {2:0.000}) m", punkt.ID, punkt.ListeEckpunkteVonLinksUnten_m(0).X, punkt.ListeEckpunkteVonLinksUnten_m(0).Y))
        Next
        ' An empty list prints nothing after the colon.
        Console.WriteLine("faulty modules (cantilever): {0}", String.Join(" ", data.ListeModuleFehlerhafterKragarm.ConvertAll(Function(m) m.ID)))
        Console.WriteLine("faulty modules (off the roof zones): {0}", String.Join(" ", data.ListePVmoduleMitFehlerhafterStatik.ConvertAll(Function(m) m.ID)))
        Return 0
    End Function

End Module
