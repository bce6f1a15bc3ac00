Imports Galnelio.Gestellsystem
Imports Galnelio.Gestellsystem.GSysDatas

''' <summary>
''' A roof for the tests: rafters 80 mm wide every 800 mm (the first from X 360), and a field of
''' upright modules 1000 x 1700 mm, 20 mm apart, starting at (2000, 1500).
''' </summary>
Friend Module TestDach

    ''' <summary>
    ''' Builds the test roof in a fixed order: the mounting-system spacings first, then the rafters,
    ''' then the module grid. Module ids are "M&lt;row&gt;.&lt;column&gt;", counted from 1, so
    ''' passing "M2.2" with 3 rows and 3 columns leaves a hole in the middle of the field.
    ''' </summary>
    Function neuesDach(ByVal p_Art As Typ.ArtGSys, ByVal p_Reihen As Integer, ByVal p_Spalten As Integer, Optional ByVal p_Ohne As String = "") As GSysData
        Dim data As New GSysData
        data.GewaehltesGestellsystem.GestellsystemTyp = p_Art
        data.GewaehltesGestellsystem.Klemmabstand_mm = 20
        data.GewaehltesGestellsystem.AbstandZwischenModulreihen_mm = 20
        data.GewaehltesGestellsystem.Endklemmabstand_mm = 50
        data.Befestigungsmittel.MaxAbstand_horizontal_mm = 1200
        data.Befestigungsmittel.MaxAbstand_vertikal_mm = 1200
        ' Gives 31 rafters at X 360, 1160, … 24360, each 9000 mm long; the last one ends at X
        ' 24440.
        For x As Decimal = 360 To 24600 Step 800
            data.Dachdaten.ListeDachkonstruktion.Add(New DachKonstruktionGSys(New List(Of PunktGSys) From {
                New PunktGSys(x, 0), New PunktGSys(x, 9000), New PunktGSys(x + 80, 9000), New PunktGSys(x + 80, 0)}))
        Next
        For reihe As Integer = 0 To p_Reihen - 1
            For spalte As Integer = 0 To p_Spalten - 1
                Dim id As String = String.Format("M{0}.{1}", reihe + 1, spalte + 1)
                If id = p_Ohne Then Continue For
                ' The column pitch is 1020 (1000 width plus a 20 mm gap) and the row pitch is 1720
                ' (1700 height plus 20). For example, M2.3 gets its lower-left corner at (2000 +
                ' 2·1020, 1500 + 1720) = (4040, 3220).
                data.ListeAllerPVmodule.Add(modul(id, 2000 + spalte * 1020, 1500 + reihe * 1720, 1000, 1700))
            Next
        Next
        Return data
    End Function

    ''' <summary>
    ''' Height goes to the constructor before width. Corners run lower-left, upper-left,
    ''' upper-right, lower-right, and the flag p_Hoehe &gt; p_Breite marks a module as upright, so a
    ''' square module counts as crosswise.
    ''' </summary>
    Function modul(ByVal p_ID As String, ByVal p_X As Decimal, ByVal p_Y As Decimal, ByVal p_Breite As Decimal, ByVal p_Hoehe As Decimal) As PVmodulGSys
        Return New PVmodulGSys(p_ID, p_Hoehe, p_Breite, 40, 20, 400, 400, Galnelio.Typ.PVModulrahmen.UNBEKANNT, False, p_Hoehe > p_Breite,
                               New List(Of PunktGSys) From {New PunktGSys(p_X, p_Y), New PunktGSys(p_X, p_Y + p_Hoehe), New PunktGSys(p_X + p_Breite, p_Y + p_Hoehe), New PunktGSys(p_X + p_Breite, p_Y)})
    End Function

End Module
