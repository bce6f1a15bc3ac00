' Works out how many fasteners each mounting rail needs and where they sit, using the rails, the
' roof's supporting members and the spacing limits held in a GSysData.
' bestimmeAnzahlBefestigungsPunkte spreads a hooks-per-area demand over the total base-rail
' length. bestimmeBefestigungsPunkte first sets each base rail's count from its length, cantilever
' and spacing, then in a second pass that relies on those counts appends RafterPoint entries to
' ListeBefestigungsMittel. Where rail and roof members cross, positions come from
' getSchittpunkteSchieneVsDachkonstruktion; where they run parallel, points are spread evenly
' along the rail. Inputs are read in millimetres and stored coordinates are divided by 1000. Two
' helpers collect or count crossings between first- and second-layer rails, and two comparers
' order rail parts by X or Y extent.
Imports System.Drawing.Drawing2D
Imports System.Math
Imports Galnelio.Gestellsystem.Dachzeichnungselemente
Imports Galnelio.Dachzeichnung.Data
Imports Galnelio.Gestellsystem.GSysDatas
Namespace FunktionsModule
Public Module BefestigungsMittelFunktionen


    ''' <summary>
    ''' Returns candidate fastening points of one rail against the given roof members, in metres. A
    ''' parallel member yields a row of points every 110 mm along the rail. A crossing member yields
    ''' one point where the two bounding-box centre lines meet.
    ''' </summary>
    Public Function getSchittpunkteSchieneVsDachkonstruktion(ByVal p_GSysData As GSysData, ByVal p_Schiene As GesamtSchieneGSys, ByVal p_listeDachkonstruktion As List(Of DachKonstruktionGSys)) As List(Of PunktGSys)

        ' A missing rail, a missing list or an empty list gives an empty list rather than Nothing,
        ' so callers can test Count without a null check.
        If p_Schiene Is Nothing OrElse p_listeDachkonstruktion Is Nothing Then
            Return New List(Of PunktGSys)
        End If
        '
        If p_listeDachkonstruktion.Count = 0 Then
            Return New List(Of PunktGSys)
        End If

        '
        Dim result As New List(Of PunktGSys)
        '
        Select Case p_GSysData.GewaehltesGestellsystem.GestellsystemTyp
            ' For insertion and two-layer clamp systems only base rails are fastened to the roof,
            ' so any other rail kind returns the still empty result.
            Case Typ.ArtGSys.EINLEGESYSTEM, Typ.ArtGSys.ZWEILAGIG_KLEMMSYSTEM
                If Not p_Schiene.ArtDerSchiene = enumArtDerSchiene.Grundschiene Then
                    Return result
                End If
        End Select
        '
        Dim listeDachkonstruktion As List(Of DachKonstruktionGSys) = p_listeDachkonstruktion
        '
        Dim rechteck As RechteckGSys
        Dim schwerpunkt As PunktGSys
        With p_Schiene
            ' ecken des Bodens:
            rechteck = New RechteckGSys(New PunktGSys(.ListeEckpunkteVonLinksUnten_m(0).X, .ListeEckpunkteVonLinksUnten_m(0).Y), _
                                        New PunktGSys(.ListeEckpunkteVonLinksUnten_m(1).X, .ListeEckpunkteVonLinksUnten_m(1).Y), _
                                        New PunktGSys(.ListeEckpunkteVonLinksUnten_m(2).X, .ListeEckpunkteVonLinksUnten_m(2).Y), _
                                        New PunktGSys(.ListeEckpunkteVonLinksUnten_m(3).X, .ListeEckpunkteVonLinksUnten_m(3).Y)) ' punkt wird nicht benötigt
            ' Centre of the rail's bounding box in mm; the parallel branches use its Y
            ' (horizontal) or X (vertical) as the fixed coordinate of every point.
            schwerpunkt = New PunktGSys( _
                                            .GetGraphicsPath_mm.GetBounds.Left + (.GetGraphicsPath_mm.GetBounds.Width * 0.5), _
                                            .GetGraphicsPath_mm.GetBounds.Top + (.GetGraphicsPath_mm.GetBounds.Height * 0.5))
        End With
        '
        For Each da As DachKonstruktionGSys In listeDachkonstruktion
            '
            If p_Schiene.istHorizontal AndAlso da.istHorizontal Then
                '
                Dim abstandsLaenge As Decimal = CType(110, Decimal)
                ' Example: a width of 500 mm gives 4 whole 110 mm steps and a rest of 60 mm.
                Dim anzahlAbstände As Integer = CType(Floor(p_Schiene.GetGraphicsPath_mm.GetBounds.Width / abstandsLaenge), Integer)
                Dim rest As Decimal = CType(p_Schiene.GetGraphicsPath_mm.GetBounds.Width - (anzahlAbstände * abstandsLaenge), Decimal)
                ' Half the rest plus half a step centres the points in their 110 mm cells: for 500
                ' mm the first lands at X+85, then X+195, X+305 and X+415, and X+525 exceeds ende,
                ' so the loop stops.
                Dim beginn As Decimal = CType(p_Schiene.GetGraphicsPath_mm.GetBounds.X + (rest * 0.5) + (abstandsLaenge * 0.5), Decimal)
                Dim ende As Decimal = CType(p_Schiene.GetGraphicsPath_mm.GetBounds.X + p_Schiene.GetGraphicsPath_mm.GetBounds.Width, Decimal)
                '
                For laufPos As Decimal = beginn To ende Step abstandsLaenge
                    ' The points depend only on the rail, not on da, so every parallel member in
                    ' the list appends the same row again.
                    Dim punkt As New PunktGSys(laufPos / 1000, schwerpunkt.Y / 1000)
                    result.Add(punkt)
                Next

            ElseIf p_Schiene.IstVertikal AndAlso da.IstVertikal Then
                '
                Dim abstandsLaenge As Decimal = CType(110, Decimal)
                ' Same spacing rule as the horizontal branch, applied to the bounding-box height
                ' and Y.
                Dim anzahlAbstände As Integer = CType(Floor(p_Schiene.GetGraphicsPath_mm.GetBounds.Height / abstandsLaenge), Integer)
                Dim rest As Decimal = CType(p_Schiene.GetGraphicsPath_mm.GetBounds.Height - (anzahlAbstände * abstandsLaenge), Decimal)
                Dim beginn As Decimal = CType(p_Schiene.GetGraphicsPath_mm.GetBounds.Y + (rest * 0.5) + (abstandsLaenge * 0.5), Decimal)
                Dim ende As Decimal = CType(p_Schiene.GetGraphicsPath_mm.GetBounds.Y + p_Schiene.GetGraphicsPath_mm.GetBounds.Height, Decimal)
                '
                For laufPos As Decimal = beginn To ende Step abstandsLaenge
                    ' X stays at the rail's centre line; only Y advances.
                    Dim punkt As New PunktGSys(schwerpunkt.X / 1000, laufPos / 1000)
                    result.Add(punkt)
                Next
            Else
                Dim rechteckDA As RechteckGSys
                rechteckDA = New RechteckGSys(New PunktGSys(da.ListeEckpunkte_mm(0).X / 1000, da.ListeEckpunkte_mm(0).Y / 1000), _
                                              New PunktGSys(da.ListeEckpunkte_mm(1).X / 1000, da.ListeEckpunkte_mm(1).Y / 1000), _
                                              New PunktGSys(da.ListeEckpunkte_mm(2).X / 1000, da.ListeEckpunkte_mm(2).Y / 1000), _
                                              New PunktGSys(da.ListeEckpunkte_mm(3).X / 1000, da.ListeEckpunkte_mm(3).Y / 1000))
                Dim liste As List(Of PunktGSys)
                ' Only whether an intersection exists is used; the returned coordinates are not,
                ' since the point is rebuilt from bounding-box centres below.
                liste = ModuleAufsplitten.getSchnittpunkt(p_Schiene.toLine(100, 100), da.toLine)
                '
                If liste.Count > 0 Then
                    Dim schittpunkt As New PunktGSys
                    ' A vertical member fixes X at its own centre and Y at the rail's centre; any
                    ' other member is handled the other way round.
                    If da.IstVertikal Then
                        schittpunkt = New PunktGSys( _
                                        (da.GetGraphicsPath_mm.GetBounds.X + da.GetGraphicsPath_mm.GetBounds.Width * 0.5) / 1000, _
                                        (p_Schiene.GetGraphicsPath_mm.GetBounds.Y + p_Schiene.GetGraphicsPath_mm.GetBounds.Height * 0.5) / 1000)
                    Else
                        schittpunkt = New PunktGSys( _
                                        (p_Schiene.GetGraphicsPath_mm.GetBounds.X + p_Schiene.GetGraphicsPath_mm.GetBounds.Width * 0.5) / 1000, _
                                        (da.GetGraphicsPath_mm.GetBounds.Y + da.GetGraphicsPath_mm.GetBounds.Height * 0.5) / 1000)
                    End If

                    result.Add(schittpunkt)

                End If

            End If


        Next
        '
        Return result
    End Function

    ''' <summary>
    ''' Eigentlich nur für Schienen 2 Lage (Unterschied)
    ''' </summary>
    Public Function getSchittpunkteSchiene1LageVs2Lage(ByVal p_listeSchienen1Lage As List(Of GesamtSchieneGSys), ByVal p_listeSchienen2Lage As List(Of GesamtSchieneGSys)) As List(Of PunktGSys)

        ' Either list missing or empty means no crossings, so an empty list is returned.
        If p_listeSchienen1Lage Is Nothing OrElse p_listeSchienen2Lage Is Nothing Then
            Return New List(Of PunktGSys)
        End If
        '
        If p_listeSchienen1Lage.Count = 0 OrElse p_listeSchienen2Lage.Count = 0 Then
            Return New List(Of PunktGSys)
        End If
        '
        Dim result As New List(Of PunktGSys)
        Dim listeSchienen1Lage As List(Of GesamtSchieneGSys) = p_listeSchienen1Lage
        Dim listeSchienen2Lage As List(Of GesamtSchieneGSys) = p_listeSchienen2Lage
        '
        Dim rechteckSchiene1Lage As RechteckGSys
        Dim rechteckSchiene2Lage As RechteckGSys
        '
        For Each sch1Lage As Rail In listeSchienen1Lage
            Dim schwerpunktSchieneNeu As Decimal = 0
            '
            ' ecken der ersten Lage:
            rechteckSchiene1Lage = New RechteckGSys(New PunktGSys(sch1Lage.ListeEckpunkteVonLinksUnten_m(0).X, sch1Lage.ListeEckpunkteVonLinksUnten_m(0).Y), _
                                        New PunktGSys(sch1Lage.ListeEckpunkteVonLinksUnten_m(1).X, sch1Lage.ListeEckpunkteVonLinksUnten_m(1).Y), _
                                        New PunktGSys(sch1Lage.ListeEckpunkteVonLinksUnten_m(2).X, sch1Lage.ListeEckpunkteVonLinksUnten_m(2).Y), _
                                        New PunktGSys(sch1Lage.ListeEckpunkteVonLinksUnten_m(3).X, sch1Lage.ListeEckpunkteVonLinksUnten_m(3).Y)) ' punkt wird nicht benötigt
            '
            For Each sch2Lage As Rail In listeSchienen2Lage
                '
                ' ecken der zweiten Lage:
                rechteckSchiene2Lage = New RechteckGSys(New PunktGSys(sch2Lage.ListeEckpunkteVonLinksUnten_m(0).X, sch2Lage.ListeEckpunkteVonLinksUnten_m(0).Y), _
                                            New PunktGSys(sch2Lage.ListeEckpunkteVonLinksUnten_m(1).X, sch2Lage.ListeEckpunkteVonLinksUnten_m(1).Y), _
                                            New PunktGSys(sch2Lage.ListeEckpunkteVonLinksUnten_m(2).X, sch2Lage.ListeEckpunkteVonLinksUnten_m(2).Y), _
                                            New PunktGSys(sch2Lage.ListeEckpunkteVonLinksUnten_m(3).X, sch2Lage.ListeEckpunkteVonLinksUnten_m(3).Y)) ' punkt wird nicht benötigt
                '
                Dim liste As List(Of PunktGSys)
                ' Every first-layer rail is intersected with every second-layer rail, so the cost
                ' grows with the product of both list sizes.
                liste = ModuleAufsplitten.getSchnittpunkt(sch1Lage.toLine, sch2Lage.toLine)
                '
                If liste.Count > 0 Then
                    For Each cut As PunktGSys In liste
                        ' Each crossing is copied before it is stored, so the result does not hold
                        ' the objects returned by getSchnittpunkt.
                        Dim pTemp As New PunktGSys(cut.X, cut.Y)
                        Dim br As Boolean = False
                        ' A crossing is added only if no earlier result has exactly the same X and
                        ' Y; points differing only by rounding are kept as separate entries.
                        For Each vk As PunktGSys In result
                            If pTemp.X = vk.X AndAlso pTemp.Y = vk.Y Then
                                br = True
                            End If
                        Next
                        '
                        If Not br Then result.Add(pTemp)
                    Next
                End If
            Next
        Next

        Return result
    End Function

    ''' <summary>
    ''' Eigentlich nur für Schienen 2 Lage (Unterschied)
    ''' </summary>
    Public Function getAnzahlSchittpunkteSchiene1LageVs2Lage(ByVal p_listeSchienen1Lage As List(Of GesamtSchieneGSys), ByVal p_listeSchienen2Lage As List(Of GesamtSchieneGSys)) As Integer
        ' Stays 0 when either list is missing or empty.
        Dim result As Integer = 0
        If p_listeSchienen1Lage Is Nothing OrElse p_listeSchienen2Lage Is Nothing Then
            Return result
        End If
        '
        If p_listeSchienen1Lage.Count = 0 OrElse p_listeSchienen2Lage.Count = 0 Then
            Return result
        End If


        Dim listeSchienen1Lage As List(Of GesamtSchieneGSys) = p_listeSchienen1Lage
        Dim listeSchienen2Lage As List(Of GesamtSchieneGSys) = p_listeSchienen2Lage
        '
        Dim rechteckSchiene1Lage As RechteckGSys
        Dim rechteckSchiene2Lage As RechteckGSys
        Dim ctrl As Control
        '
        For Each sch1Lage As Rail In listeSchienen1Lage
            Dim schwerpunktSchieneNeu As Decimal = 0
            '
            ' ecken der ersten Lage:
            rechteckSchiene1Lage = New RechteckGSys(New PunktGSys(sch1Lage.ListeEckpunkteVonLinksUnten_m(0).X, sch1Lage.ListeEckpunkteVonLinksUnten_m(0).Y), _
                                        New PunktGSys(sch1Lage.ListeEckpunkteVonLinksUnten_m(1).X, sch1Lage.ListeEckpunkteVonLinksUnten_m(1).Y), _
                                        New PunktGSys(sch1Lage.ListeEckpunkteVonLinksUnten_m(2).X, sch1Lage.ListeEckpunkteVonLinksUnten_m(2).Y), _
                                        New PunktGSys(sch1Lage.ListeEckpunkteVonLinksUnten_m(3).X, sch1Lage.ListeEckpunkteVonLinksUnten_m(3).Y)) ' punkt wird nicht benötigt
            '
            For Each sch2Lage As Rail In listeSchienen2Lage
                '
                ' ecken der zweiten Lage:
                rechteckSchiene2Lage = New RechteckGSys(New PunktGSys(sch2Lage.ListeEckpunkteVonLinksUnten_m(0).X, sch2Lage.ListeEckpunkteVonLinksUnten_m(0).Y), _
                                            New PunktGSys(sch2Lage.ListeEckpunkteVonLinksUnten_m(1).X, sch2Lage.ListeEckpunkteVonLinksUnten_m(1).Y), _
                                            New PunktGSys(sch2Lage.ListeEckpunkteVonLinksUnten_m(2).X, sch2Lage.ListeEckpunkteVonLinksUnten_m(2).Y), _
                                            New PunktGSys(sch2Lage.ListeEckpunkteVonLinksUnten_m(3).X, sch2Lage.ListeEckpunkteVonLinksUnten_m(3).Y)) ' punkt wird nicht benötigt

                ' A Control is created only to obtain a Graphics object for the path test.
                ctrl = New Control
                '
                Try
                    Using g As System.Drawing.Graphics = ctrl.CreateGraphics
                        ' One is added per rail pair whose paths satisfy the test, so a pair
                        ' counts at most once however many points the two paths share.
                        If modGSys.IsGraphicsPathInGraphicsPath(g, sch1Lage.GetGraphicsPath_mm(), sch2Lage.GetGraphicsPath_mm(), False) Then
                            result = result + 1
                        End If
                    End Using
                Finally
                    ' Disposing in Finally releases the control even when the path test throws;
                    ' the Graphics is released by Using.
                    ctrl.Dispose()
                End Try
                '
            Next
        Next

        Return result
    End Function

    ''' <summary>
    ''' Sets AnzahlBefestigungsmittel on the rails from the hooks-per-square-metre demand of the
    ''' roof and the usable module area.
    ''' </summary>
    Public Sub bestimmeAnzahlBefestigungsPunkte(ByRef p_GSysData As GSysData)

        ' The field is recalculated and the rail counts rewritten once per module field.
        Dim listeModulfelder As List(Of Modulfeld) = SchienenFunktionen.getModuleFields(p_GSysData)
        Dim modulFlaeche As Decimal
        Dim anzahlGrundschienen As Integer

        Dim kraefteJeQM As Decimal
        Dim sumLaengeSchienen As Decimal

        For Each mf As Modulfeld In listeModulfelder
            anzahlGrundschienen = 0
            modulFlaeche = mf.toRechteckGSys.getFlaeche_qm
            '
            Dim AbstandSchienenstoesse As Decimal
            ' Starting at Decimal.MinValue lets the first roof element's value win the Max below.
            kraefteJeQM = Decimal.MinValue
            sumLaengeSchienen = 0
            AbstandSchienenstoesse = 0
            '
            For Each sch As GesamtSchieneGSys In p_GSysData.ListeSchienen
                If sch.ArtDerSchiene = enumArtDerSchiene.Grundschiene Then
                    anzahlGrundschienen = anzahlGrundschienen + 1
                    ' The total covers every base rail in the data, not just rails inside this
                    ' module field.
                    sumLaengeSchienen = sumLaengeSchienen + sch.toLine.getLength
                End If
            Next
            '
            ' Löcher von der Modulfläche abziehen
            For Each lp As RechteckGSys In mf.listeLoecher
                ' Hole areas are subtracted so only covered area contributes to the demand.
                modulFlaeche = modulFlaeche - lp.getFlaeche_qm
            Next

            ' größte Anzahl Haken je qm über alle Dachelemente
            For Each dg As GrafikElementGSys In p_GSysData.Dachdaten.DachelementListe
                ' The largest hooks-per-qm value over all roof elements is used for the whole
                ' field.
                kraefteJeQM = Max(kraefteJeQM, dg.Hacken_pro_qm)
            Next
            '
            kraefteJeQM = kraefteJeQM * modulFlaeche
            '
            If sumLaengeSchienen <> 0 Then
                ' Demand per unit of rail length; for example 2.5 per qm on 20 qm gives 50, and 25
                ' units of base rail give 2 per unit. With no base rails it stays 0, so every rail
                ' below gets 0.
                AbstandSchienenstoesse = kraefteJeQM / sumLaengeSchienen
            End If

            ' Each rail gets the per-length demand times its own length, rounded up: at 2 per unit
            ' a rail of 6 units gets 12, and one of 6.2 gets 13.
            For i As Integer = 0 To (p_GSysData.ListeSchienen.Count - 1)
                ' The system type is compared by TextKey; for insertion and two-layer clamp
                ' systems non-base rails keep their previous count, while other types update every
                ' rail.
                If p_GSysData.GewaehltesGestellsystem.GestellsystemTyp.TextKey.Equals(Typ.ArtGSys.EINLEGESYSTEM.TextKey) OrElse p_GSysData.GewaehltesGestellsystem.GestellsystemTyp.TextKey.Equals(Typ.ArtGSys.ZWEILAGIG_KLEMMSYSTEM.TextKey) Then

                    If Not p_GSysData.ListeSchienen(i).ArtDerSchiene = enumArtDerSchiene.Grundschiene Then
                        Continue For
                    End If
                End If
                '
                p_GSysData.ListeSchienen(i).AnzahlBefestigungsmittel = Ceiling(AbstandSchienenstoesse * p_GSysData.ListeSchienen(i).toLine.getLength)
            Next
            '
        Next
    End Sub

    ''' <summary>
    ''' Tolerante BefestigungsPunkte ermitteln
    ''' </summary>
    ''' <param name="r_GSysData"></param>
    Public Sub bestimmeBefestigungsPunkte(ByRef r_GSysData As GSysData)

        ' Der Abstand der Befestigungspunkte bestimmt sich anhand der Tragstruktur des Daches,
        ' des maximalen Kragarms und des verwendeten Systemprofiles.

        Dim listeModulfelder As List(Of Modulfeld) = SchienenFunktionen.getModuleFields(r_GSysData)
        ' Counts are written to each rail; the second pass reads them back as
        ' AnzahlBefestigungsmittel.
        Dim anzahlBelegung As Integer

        For Each mf As Modulfeld In listeModulfelder

            ' First pass: fills each rail's interface data and sets the fastener count of base
            ' rails from geometry.
            For spaltenZaehler As Integer = 0 To (r_GSysData.ListeSchienen.Count - 1)

                ' Called for every rail, base rail or not, before its count is set.
                r_GSysData.ListeSchienen(spaltenZaehler).fuelleSchnittstelle()


                If r_GSysData.ListeSchienen(spaltenZaehler).ArtDerSchiene = enumArtDerSchiene.Grundschiene Then

                    ' 1000 mm is the spacing used when the rail is neither horizontal nor
                    ' vertical.
                    Dim ZweiDachsparrenAbstand As Double = 1000
                    Dim GesamteSchienenLaenge As Double

                    ' Der Abstand der Befestigungspunkte darf nicht größer als der max. Abstand der Befestigungsmittel sein

                    If r_GSysData.ListeSchienen(spaltenZaehler).istHorizontal Then
                        ' The larger of the max and min horizontal spacing is taken as the allowed
                        ' distance between two fasteners.
                        ZweiDachsparrenAbstand = CType(Max(r_GSysData.Befestigungsmittel.MaxAbstand_horizontal_mm, r_GSysData.Befestigungsmittel.MinAbstand_horizontal_mm), Double)
                    ElseIf r_GSysData.ListeSchienen(spaltenZaehler).IstVertikal Then
                        ZweiDachsparrenAbstand = CType(Max(r_GSysData.Befestigungsmittel.MaxAbstand_vertikal_mm, r_GSysData.Befestigungsmittel.MinAbstand_vertikal_mm), Double)
                    End If

                    ' The cantilever at each rail end is taken from the chosen mounting system
                    ' type.
                    Dim KraglaengeSchienensystem As Decimal = r_GSysData.GewaehltesGestellsystem.GestellsystemTyp.max_Kragarm_mm

                    GesamteSchienenLaenge = CType(r_GSysData.ListeSchienen(spaltenZaehler).toLine.getLength(), Double)

                    Dim lWork As Double = 0

                    ' Schienenlänge abzüglich der beiden Kragarme
                    lWork = GesamteSchienenLaenge - CType(2D * KraglaengeSchienensystem, Double)

                    ' Example: 5000 long, 300 cantilever and 1200 spacing give 4400 to bridge;
                    ' 4400/1200 rounds up to 4 gaps, so 5 fasteners.
                    anzahlBelegung = CType(Ceiling(lWork / ZweiDachsparrenAbstand) + 1D, Integer)

                    ' A rail shorter than twice the cantilever gives zero or fewer, so at least 2
                    ' fasteners, one near each end, are kept.
                    anzahlBelegung = Max(2, anzahlBelegung)

                    If anzahlBelegung > 2 AndAlso (lWork / CType((anzahlBelegung - 1), Double)) > ZweiDachsparrenAbstand Then
                        anzahlBelegung = anzahlBelegung - 1
                    End If

                    r_GSysData.ListeSchienen(spaltenZaehler).AnzahlBefestigungsmittel = anzahlBelegung

                End If
            Next

            ' Second pass: places the fasteners of each base rail using the counts set above.
            For Each schiene As GesamtSchieneGSys In r_GSysData.ListeSchienen
                If schiene.ArtDerSchiene = enumArtDerSchiene.Grundschiene Then

                    ' Same spacing choice as in the first pass, again 1000 when the rail is
                    ' neither horizontal nor vertical.
                    Dim weite As Double = 1000

                    If schiene.istHorizontal Then
                        weite = CType(Max(r_GSysData.Befestigungsmittel.MaxAbstand_horizontal_mm, r_GSysData.Befestigungsmittel.MinAbstand_horizontal_mm), Double)
                    ElseIf schiene.IstVertikal Then
                        weite = CType(Max(r_GSysData.Befestigungsmittel.MaxAbstand_vertikal_mm, r_GSysData.Befestigungsmittel.MinAbstand_vertikal_mm), Double)

                    End If


                    If schiene.istHorizontal Then

                        ' The first roof member alone decides the roof's direction, so
                        ' ListeDachkonstruktion needs at least one entry at this point.
                        If r_GSysData.Dachdaten.ListeDachkonstruktion(0).istHorizontal Then

                            Dim anzahl As Integer = CType(schiene.AnzahlBefestigungsmittel, Integer)
                            Dim offset As Decimal
                            Dim schrittweite As Decimal
                            Dim pos As Decimal = schiene.Startpunkt_mm.X
                            ' The spare length left after (n-1) spacings is split across both
                            ' ends: 5000 long, 5 fasteners at 1200 gives (5000-4800)/2 = 100; a
                            ' negative spare is clamped to 0.
                            offset = CType((schiene.toLine.getLength() - ((schiene.AnzahlBefestigungsmittel - 1) * weite)) / 2, Decimal)
                            offset = Max(0, offset)

                            pos = pos + offset ' Einrücken vom Start
                            schrittweite = CType(weite, Decimal)
                            ' Points 1 and 2 are the two end fasteners, offset inwards from start
                            ' and end; this assumes the start point has the smaller X.
                            Dim bmP As New RafterPoint(1, (schiene.Startpunkt_mm.X + offset) / 1000, schiene.Startpunkt_mm.Y / 1000, True)
                            r_GSysData.ListeBefestigungsMittel.Add(bmP)
                            ' For the example, point 2 lies at end X minus 100, i.e. start X plus
                            ' 4900.
                            bmP = New RafterPoint(2, (schiene.Endpunkt_mm.X - offset) / 1000, schiene.Endpunkt_mm.Y / 1000, True)
                            r_GSysData.ListeBefestigungsMittel.Add(bmP)
                            ' The first pass guarantees at least 2, so after the ends the loop
                            ' adds n-2 inner points.
                            anzahl = anzahl - 2
                            Dim posIndex As Integer = 3
                            '
                            Do While anzahl > 0
                                ' Inner points step from the indented start: for the example at
                                ' start X plus 1300, 2500 and 3700, numbered from 3.
                                pos = pos + schrittweite
                                bmP = New RafterPoint(posIndex, pos / 1000, schiene.Startpunkt_mm.Y / 1000, True)
                                r_GSysData.ListeBefestigungsMittel.Add(bmP)
                                anzahl = anzahl - 1
                                posIndex = posIndex + 1
                            Loop

                        ElseIf r_GSysData.Dachdaten.ListeDachkonstruktion(0).IstVertikal Then
                            Dim liste As New List(Of DachKonstruktionGSys)
                            For Each da As DachKonstruktionGSys In r_GSysData.Dachdaten.ListeDachkonstruktion
                                ' Only roof members whose centre line crosses the rail's rectangle
                                ' are passed on to the intersection search.
                                If schiene.toRechteckGSys.crossedByLine(da.toLine, False) Then
                                    liste.Add(da)
                                End If
                            Next
                            Dim schnittliste As List(Of PunktGSys)
                            schnittliste = getSchittpunkteSchieneVsDachkonstruktion(r_GSysData, schiene, liste)

                            If schnittliste.Count > 0 Then

                                ' No more fasteners are used than there are crossings, and none
                                ' fewer than the first and last crossing.
                                Dim anzahlDBB As Integer = CType(Min(schiene.AnzahlBefestigungsmittel, schnittliste.Count), Integer)
                                ' Step through the crossings; Max guards against a count of 0, and
                                ' since anzahlDBB never exceeds the crossing count the step is at
                                ' least 1, so the loop below always advances.
                                Dim SchnittposMin As Integer = CType(Floor(schnittliste.Count / Max(anzahlDBB, 1)), Integer)
                                Dim SchnittposMax As Integer = CType(Ceiling(schnittliste.Count / Max(anzahlDBB, 1)), Integer)
                                ' The larger step is used when that many roof-member spacings
                                ' still fit within the allowed spacing: 9 crossings and 4
                                ' fasteners give steps 2 and 3, and with 400 member spacing and
                                ' 1200 allowed, 3*400 fits, so the step is 3.
                                If (SchnittposMax * r_GSysData.Dachdaten.getMaxDKAbstand_mm) <= weite Then
                                    SchnittposMin = SchnittposMax
                                End If

                                ' The first and last crossing in list order become points 1 and 2
                                ' whatever the count.
                                Dim bmP As New RafterPoint(1, schnittliste(0).X, schnittliste(0).Y, True)
                                r_GSysData.ListeBefestigungsMittel.Add(bmP)
                                bmP = New RafterPoint(2, schnittliste(schnittliste.Count - 1).X, schnittliste(schnittliste.Count - 1).Y, True)
                                r_GSysData.ListeBefestigungsMittel.Add(bmP)
                                Dim schnittindex As Integer = 0
                                Dim posIndex As Integer = 3
                                '
                                Do
                                    ' With step 3 and 9 crossings indices 3 and 6 are taken; 9
                                    ' would pass index 7, the one before the last, so the loop
                                    ' ends.
                                    schnittindex = schnittindex + SchnittposMin
                                    If schnittindex > schnittliste.Count - 2 Then Exit Do
                                    bmP = New RafterPoint(posIndex, schnittliste(schnittindex).X, schnittliste(schnittindex).Y, True)
                                    r_GSysData.ListeBefestigungsMittel.Add(bmP)
                                    posIndex = posIndex + 1
                                Loop
                            End If
                        End If
                    Else
                        If schiene.IstVertikal Then

                            ' Mirror of the horizontal case: spacing and offset run along Y while
                            ' X stays at the rail's start X.
                            If r_GSysData.Dachdaten.ListeDachkonstruktion(0).IstVertikal Then

                                Dim anzahl As Integer = CType(schiene.AnzahlBefestigungsmittel, Integer)
                                Dim offset As Decimal
                                Dim schrittweite As Decimal
                                Dim pos As Decimal = schiene.Startpunkt_mm.Y
                                ' Same offset rule as the horizontal case, applied along Y; this
                                ' assumes the start point has the smaller Y.
                                offset = CType((schiene.toLine.getLength() - ((schiene.AnzahlBefestigungsmittel - 1) * weite)) / 2, Decimal)
                                offset = Max(0, offset)

                                pos = pos + offset ' Einrücken vom Start

                                schrittweite = CType(weite, Decimal)
                                ' The end points are indented by the offset in Y, each keeping its
                                ' own end's X.
                                Dim bmP As New RafterPoint(1, (schiene.Startpunkt_mm.X) / 1000, (schiene.Startpunkt_mm.Y + offset) / 1000, True)
                                r_GSysData.ListeBefestigungsMittel.Add(bmP)
                                bmP = New RafterPoint(2, schiene.Endpunkt_mm.X / 1000, (schiene.Endpunkt_mm.Y - offset) / 1000, True)
                                r_GSysData.ListeBefestigungsMittel.Add(bmP)
                                anzahl = anzahl - 2
                                Dim posIndex As Integer = 3
                                '
                                Do While anzahl > 0
                                    pos = pos + schrittweite
                                    ' Inner points use the start X and advance in Y by the
                                    ' spacing.
                                    bmP = New RafterPoint(posIndex, schiene.Startpunkt_mm.X / 1000, (pos) / 1000, True)
                                    r_GSysData.ListeBefestigungsMittel.Add(bmP)
                                    anzahl = anzahl - 1
                                    posIndex = posIndex + 1
                                Loop
                            ElseIf r_GSysData.Dachdaten.ListeDachkonstruktion(0).istHorizontal Then
                                ' Roof members crossing a vertical rail are gathered exactly as
                                ' for a horizontal rail.
                                Dim liste As New List(Of DachKonstruktionGSys)
                                For Each da As DachKonstruktionGSys In r_GSysData.Dachdaten.ListeDachkonstruktion
                                    If schiene.toRechteckGSys.crossedByLine(da.toLine, False) Then
                                        liste.Add(da)
                                    End If
                                Next
                                Dim schnittliste As List(Of PunktGSys)
                                schnittliste = getSchittpunkteSchieneVsDachkonstruktion(r_GSysData, schiene, liste)

                                If schnittliste.Count > 0 Then

                                    ' Same step selection as in the horizontal crossing case.
                                    Dim anzahlDBB As Integer = CType(Min(schiene.AnzahlBefestigungsmittel, schnittliste.Count), Integer)
                                    Dim SchnittposMin As Integer = CType(Floor(schnittliste.Count / Max(anzahlDBB, 1)), Integer)
                                    Dim SchnittposMax As Integer = CType(Ceiling(schnittliste.Count / Max(anzahlDBB, 1)), Integer)
                                    If (SchnittposMax * r_GSysData.Dachdaten.getMaxDKAbstand_mm) <= weite Then
                                        SchnittposMin = SchnittposMax
                                    End If

                                    Dim orientierungPR42Versatz As Decimal = 0

                                    ' When every roof member is to be fastened, every point is
                                    ' moved down by the first member's bounding-box height,
                                    ' converted from mm to m.
                                    If r_GSysData.aufJedeDachkonstruktionBelegen Then
                                        orientierungPR42Versatz = CType(r_GSysData.Dachdaten.ListeDachkonstruktion(0).GetGraphicsPath_mm.GetBounds.Height, Decimal) / 1000
                                    End If

                                    ' The shift applies to Y only and is applied alike to the end
                                    ' points and the inner points.
                                    Dim bmP As New RafterPoint(1, schnittliste(0).X, schnittliste(0).Y - orientierungPR42Versatz, True)
                                    r_GSysData.ListeBefestigungsMittel.Add(bmP)
                                    bmP = New RafterPoint(2, schnittliste(schnittliste.Count - 1).X, schnittliste(schnittliste.Count - 1).Y - orientierungPR42Versatz, True)
                                    r_GSysData.ListeBefestigungsMittel.Add(bmP)
                                    Dim schnittindex As Integer = 0
                                    Dim posIndex As Integer = 3
                                    '
                                    Do
                                        ' Same index stepping as the horizontal crossing case,
                                        ' always keeping the last crossing out of the inner
                                        ' points.
                                        schnittindex = schnittindex + SchnittposMin
                                        If schnittindex > schnittliste.Count - 2 Then Exit Do
                                        bmP = New RafterPoint(posIndex, schnittliste(schnittindex).X, schnittliste(schnittindex).Y - orientierungPR42Versatz, True)
                                        r_GSysData.ListeBefestigungsMittel.Add(bmP)
                                        posIndex = posIndex + 1
                                    Loop
                                End If
                            End If
                        End If
                    End If
                End If
            Next

        Next

    End Sub

    ''' <summary>
    ''' Orders rail parts by the X of both start and end: a part lies before another only when both
    ''' its ends are smaller. Parts that overlap or nest compare as equal, so their order after a
    ''' sort is left to the sort routine.
    ''' </summary>
    Private Class SchienenTeilXComparer
        Implements IComparer(Of SchienenteilGSys)

        Public Function Compare(ByVal x As SchienenteilGSys, ByVal y As SchienenteilGSys) As Integer Implements Collections.Generic.IComparer(Of SchienenteilGSys).Compare
            ' Matching start and end X count as equal.
            If x.Startpunkt.X = y.Startpunkt.X AndAlso x.Endpunkt.X = y.Endpunkt.X Then
                Return 0
            ElseIf x.Startpunkt.X < y.Startpunkt.X AndAlso x.Endpunkt.X < y.Endpunkt.X Then
                Return -1
            ElseIf x.Startpunkt.X > y.Startpunkt.X AndAlso x.Endpunkt.X > y.Endpunkt.X Then
                Return 1
            Else
                ' One end smaller and the other larger, for example 0–10 against 2–8, gives 0.
                Return 0
            End If
        End Function
    End Class
    ''' <summary>
    ''' Same rule as the X comparer, applied to the Y of start and end points.
    ''' </summary>
    Private Class SchienenTeilYComparer
        Implements IComparer(Of SchienenteilGSys)

        ''' <summary>
        ''' Returns -1 or 1 only when both Y values lie on the same side; any other combination
        ''' gives 0.
        ''' </summary>
        Public Function Compare(ByVal x As SchienenteilGSys, ByVal y As SchienenteilGSys) As Integer Implements Collections.Generic.IComparer(Of SchienenteilGSys).Compare
            If x.Startpunkt.Y = y.Startpunkt.Y AndAlso x.Endpunkt.Y = y.Endpunkt.Y Then
                Return 0
            ElseIf x.Startpunkt.Y < y.Startpunkt.Y AndAlso x.Endpunkt.Y < y.Endpunkt.Y Then
                Return -1
            ElseIf x.Startpunkt.Y > y.Startpunkt.Y AndAlso x.Endpunkt.Y > y.Endpunkt.Y Then
                Return 1
            Else
                Return 0
            End If
        End Function
    End Class
End Module
End Namespace
