' Lays out the ground rails and supports of this module field and ties each support to one PV
' module lying over it. setzeBodenschienen collects horizontal segments per vertical position from
' every connected generator unit, merges close segments into ground rails, and draws each unmerged
' segment as a support. Both kinds of rail go into the shared Schienen list, and supports also go
' into Stuetzen. Module assignment tests the Bounds of the modules in PvModuleTRICF, so those
' modules must already be placed before this runs. The parameterless setzeModulschienen fills in
' its overload's arguments from the field's own state.
Imports WelroNo.Gestellsystem.Zenlalio
Imports Galnelio.Dachzeichnung.Controls
Imports Galnelio.Dachzeichnung

Namespace Zenlalio.Modulfeld
Partial Public Class TRICFboxOstWestAufstaenderung
    Inherits WelroNo.Gestellsystem.StatischesModulfeld


    ''' <summary>
    ''' Sizes arrive in metres and are worked in millimetres, then handed to Rail in centimetres (mm
    ''' / 10, m * 100). skalierungsFaktor and RoofElemente are only passed through to each new Rail.
    ''' </summary>
    Private Sub setzeBodenschienen(ByVal SchienenbreiteEindimensional_m As Single, ByVal VertikalAbstand_m As Single, ByVal RoofElemente As Galnelio.Dachzeichnung.RoofElemente, ByVal skalierungsFaktor As Single, ByVal Modulfeldhoehe_m As Double)
        'Für jede höher liegende Modulreihe wird eine neue Stützenreihe benötigt
        Dim auflagepunkteJeReihe_mm As New List(Of Double)
        ' Key is a vertical position in mm and value is every horizontal segment at that height.
        ' SortedDictionary makes the drawing loop run from the smallest key upward, and equal
        ' Double keys share one list.
        Dim stuetzenpositionenVonRechtsMitOverhangJeReihe_mm As New SortedDictionary(Of Double, List(Of Strecke))
        Dim vertikalOffsetNachOben_mm As Double = Math.Round(VertikalAbstand_m * 1000 / 2, 0)
        ' Half the rail width plus half the vertical gap, rounded to whole mm: for example 0.04 m
        ' and 0.02 m give 20 + 10 = 30 mm.
        Dim stuetzenVertikalOffset_mm As Double = Math.Round(SchienenbreiteEindimensional_m * 1000 / 2, 0) + vertikalOffsetNachOben_mm

        ' The field height is padded by 0.025 m before it is used to find the row count and row
        ' spacing. With n rows this yields n - 2 support points at the lower edge plus 1..n-2 row
        ' spacings. If there are two rows or fewer, the list stays empty.
        For index As Integer = 1 To Gestellsystem.AnzahlModulreihen(Modulfeldhoehe_m + 0.025) - 2
            'Position der Auflagepunkte für die aktuelle Modulreihe bestimmen
            auflagepunkteJeReihe_mm.Add(Me.UnterkanteFeststellen * 1000 + Gestellsystem.Reihenabstand_m(Modulfeldhoehe_m + 0.025) * 1000 * index)
        Next

        'Alle Stützen finden, welche unterhalb der Module der aktuellen Reihe sind
        For Each generatoreinheitenJeSpalte In ZusammenhaengendePvGeneratorEinheitenVonLinks.Values
            For Each generatoreinheit In generatoreinheitenJeSpalte
                Dim untererPunktVonLinksYOffset_mm = 0.0
                Dim obererPunktVonLinksYOffset_mm = 0.0
                untererPunktVonLinksYOffset_mm = generatoreinheit.ZeichnungsausrichtungNachOben
                ' The lower key comes directly from the unit, and the upper key is its height
                ' without overhang minus twice the support offset: 2000 mm with a 30 mm offset
                ' gives 1940.
                obererPunktVonLinksYOffset_mm = generatoreinheit.HoeheJeEbeneOhneUeberstand_mm - stuetzenVertikalOffset_mm * 2

                ' Keys are created on first use, so units that share an edge height add to one
                ' list instead of making a duplicate key.
                If Not stuetzenpositionenVonRechtsMitOverhangJeReihe_mm.ContainsKey(untererPunktVonLinksYOffset_mm) Then
                    stuetzenpositionenVonRechtsMitOverhangJeReihe_mm.Add(untererPunktVonLinksYOffset_mm, New List(Of Strecke))
                End If
                If Not stuetzenpositionenVonRechtsMitOverhangJeReihe_mm.ContainsKey(obererPunktVonLinksYOffset_mm) Then
                    stuetzenpositionenVonRechtsMitOverhangJeReihe_mm.Add(obererPunktVonLinksYOffset_mm, New List(Of Strecke))
                End If

                'die supports werden vertikal gezeichnet, um die befestigung unten zu verwenden
                stuetzenpositionenVonRechtsMitOverhangJeReihe_mm(untererPunktVonLinksYOffset_mm).Add(New Strecke(generatoreinheit.ZeichnungsursprungAmGestell, generatoreinheit.ZeichnungsursprungAmGestell + generatoreinheit.VertikalerAbstandModulrand_mm * 0.5))
                stuetzenpositionenVonRechtsMitOverhangJeReihe_mm(untererPunktVonLinksYOffset_mm).Add(New Strecke(generatoreinheit.ZeichnungsursprungAmGestell + generatoreinheit.VertikalerAbstandModulrand_mm * 0.5, generatoreinheit.ZeichnungsendeAmGestell))

                stuetzenpositionenVonRechtsMitOverhangJeReihe_mm(obererPunktVonLinksYOffset_mm).Add(New Strecke(generatoreinheit.ZeichnungsursprungAmGestell, generatoreinheit.ZeichnungsursprungAmGestell + generatoreinheit.VertikalerAbstandModulrand_mm * 0.5))
                stuetzenpositionenVonRechtsMitOverhangJeReihe_mm(obererPunktVonLinksYOffset_mm).Add(New Strecke(generatoreinheit.ZeichnungsursprungAmGestell + generatoreinheit.VertikalerAbstandModulrand_mm * 0.5, generatoreinheit.ZeichnungsendeAmGestell))

                'Den RechterPunkt anhand aller Stützen bestimmen, welche nicht größer als diese Stelle sind
                Dim rechterPunkt As Double
                ' Only support points beyond the unit's drawing origin are used. The same two
                ' segments are then filed again under each such point as an extra key.
                For Each rechteStuetzenstelle_mm In (From sp In auflagepunkteJeReihe_mm Where sp > generatoreinheit.ZeichnungsursprungAmGestell Select sp)
                    rechterPunkt = rechteStuetzenstelle_mm
                    ' A point at 0 or below is skipped. This also covers a rechterPunkt that has
                    ' not been set yet, which would be 0.
                    If rechterPunkt > 0 Then
                        If Not stuetzenpositionenVonRechtsMitOverhangJeReihe_mm.ContainsKey(rechterPunkt) Then
                            stuetzenpositionenVonRechtsMitOverhangJeReihe_mm.Add(rechterPunkt, New List(Of Strecke))
                        End If
                        stuetzenpositionenVonRechtsMitOverhangJeReihe_mm(rechterPunkt).Add(New Strecke(generatoreinheit.ZeichnungsursprungAmGestell, generatoreinheit.ZeichnungsursprungAmGestell + generatoreinheit.VertikalerAbstandModulrand_mm * 0.5))
                        stuetzenpositionenVonRechtsMitOverhangJeReihe_mm(rechterPunkt).Add(New Strecke(generatoreinheit.ZeichnungsursprungAmGestell + generatoreinheit.VertikalerAbstandModulrand_mm * 0.5, generatoreinheit.ZeichnungsendeAmGestell))
                    End If
                Next
            Next
        Next

        'Für jede identifizierte Reihe die Bodenschienen und die Stützen zeichnen
        For Each kvp In stuetzenpositionenVonRechtsMitOverhangJeReihe_mm
            Dim zusammengefassteStrecken As List(Of Strecke)
            ' Sorting by start is what lets the merge step below compare each segment only with
            ' the run before it.
            Dim sortierteStrecken As List(Of Strecke) = kvp.Value.OrderBy(Function(st) st.Anfang).ToList
            zusammengefassteStrecken = New List(Of Strecke)

            'Nahe beieinander liegende Strecken zu einer Bodenschiene zusammenfassen
            If sortierteStrecken.Count > 0 Then
                Dim aktuelleStrecke As Strecke = sortierteStrecken(0)
                For i As Integer = 1 To sortierteStrecken.Count - 1
                    Dim naechsteStrecke As Strecke = sortierteStrecken(i)
                    ' The gap tolerance is one module length. With a 1000 mm length, [0,500] and
                    ' [500,1700] merge into [0,1700], but a following [3000,3500] has a gap of
                    ' 1300, so [0,1700] is stored and a new run starts. The end takes the maximum
                    ' so that a contained segment cannot shorten the run.
                    If Math.Abs(naechsteStrecke.Anfang - aktuelleStrecke.Ende) <= Gestellsystem.PVModulLaengsAusrichtung_m(True) * 1000 Then
                        aktuelleStrecke = New Strecke(aktuelleStrecke.Anfang, Math.Max(aktuelleStrecke.Ende, naechsteStrecke.Ende))
                    Else
                        zusammengefassteStrecken.Add(aktuelleStrecke)
                        aktuelleStrecke = naechsteStrecke
                    End If
                Next
                ' The last open run is never flushed inside the loop, so it is added here.
                zusammengefassteStrecken.Add(aktuelleStrecke)
            End If

            For Each bodenschienenStrecke In zusammengefassteStrecken
                ' Millimetres become centimetres for the Rail: start 1500 mm and key 2400 mm give
                ' the point (150, 240).
                Dim bodenschienenPosition As New PointF(CSng(bodenschienenStrecke.Anfang / 10), CSng(kvp.Key / 10))
                ' The rail height is the rail width converted from metres to centimetres, for
                ' example 0.04 m gives 4.
                Dim bodenschienenGroesse As New SizeF(CSng(bodenschienenStrecke.Laenge / 10), SchienenbreiteEindimensional_m * 100)
                Dim bodenschiene As New Rail(bodenschienenPosition, skalierungsFaktor, RoofElemente, bodenschienenGroesse, New List(Of Integer), enumArtDerSchiene.Bodenschiene)
                bodenschiene.Visible = True
                Schienen.Add(bodenschiene)
            Next

            For Each stuetzenStrecke In sortierteStrecken
                ' Supports use every sorted segment rather than the merged ones, and sit 10 cm
                ' lower in Y than the ground rail at the same key.
                Dim stuetzenPosition As New PointF(CSng(stuetzenStrecke.Anfang / 10), CSng(kvp.Key / 10 - 10))
                ' Supports are drawn three times as tall as the rail width: 0.04 m gives 12 cm.
                Dim stuetzenGroesse As New SizeF(CSng(stuetzenStrecke.Laenge / 10), SchienenbreiteEindimensional_m * 300)
                Dim stuetze As New Rail(stuetzenPosition, skalierungsFaktor, RoofElemente, stuetzenGroesse, New List(Of Integer), enumArtDerSchiene.Stuetze)
                stuetze.Visible = True
                Stuetzen.Add(stuetze)
                ' A support goes into both lists, so any code that walks Schienen also meets the
                ' supports.
                Schienen.Add(stuetze)

                'Die Module über der Stütze nach Dachbereich gruppieren
                Dim moduleJeBereich As Dictionary(Of BasisGestellZenlalio.Bereich, List(Of Zenlalio.Dachzeichnung.Controls.PVModulTRICF)) =
                    (From pvm In PvModuleTRICF
                     Where pvm.Bounds.IntersectsWith(stuetze.Bounds)
                     Group By pvm.Bereich Into Group).ToDictionary(Function(gruppe) gruppe.Bereich, Function(gruppe) gruppe.Group.ToList)

                ' If every overlapping module is in one area, two or more modules are passed
                ' sorted by Y center to the tie-break; a single module simply gets the support. If
                ' no module overlaps, the support is left unassigned.
                If moduleJeBereich.Count = 1 Then
                    For Each bereichsModule In moduleJeBereich
                        If bereichsModule.Value.Count >= 2 Then
                            ' The ascending Y order is what FindeModulWelchesMehrAufStuezteLiegt
                            ' relies on when it treats element 0 as the upper module.
                            Dim modul As Zenlalio.Dachzeichnung.Controls.PVModulTRICF = FindeModulWelchesMehrAufStuezteLiegt(bereichsModule.Value.OrderBy(Function(sortModul) sortModul.Mittelpunkt_mm.Y).ToList, stuetze)
                            If modul IsNot Nothing Then
                                modul.StuetzeZuordnen(stuetze)
                                testmodulsetzen(modul)
                            End If
                        Else
                            For Each einzelModul In bereichsModule.Value
                                einzelModul.StuetzeZuordnen(stuetze)
                                testmodulsetzen(einzelModul)
                                ' Exit For limits the assignment to the first module of the group.
                                Exit For
                            Next
                        End If
                    Next
                ElseIf moduleJeBereich.Count <> 0 Then
                    ' When modules from several areas overlap, only the first module of the
                    ' highest-ranked area gets the support, in the order Eck, then Rand, then
                    ' Stoer, then Normal.
                    If moduleJeBereich.ContainsKey(BasisGestellZenlalio.Bereich.Eck) Then
                        For Each eckModul In moduleJeBereich(BasisGestellZenlalio.Bereich.Eck)
                            eckModul.StuetzeZuordnen(stuetze)
                            testmodulsetzen(eckModul)
                            Exit For
                        Next
                    ElseIf moduleJeBereich.ContainsKey(BasisGestellZenlalio.Bereich.Rand) Then
                        For Each randModul In moduleJeBereich(BasisGestellZenlalio.Bereich.Rand)
                            randModul.StuetzeZuordnen(stuetze)
                            testmodulsetzen(randModul)
                            Exit For
                        Next
                    ElseIf moduleJeBereich.ContainsKey(BasisGestellZenlalio.Bereich.Stoer) Then
                        For Each stoerModul In moduleJeBereich(BasisGestellZenlalio.Bereich.Stoer)
                            stoerModul.StuetzeZuordnen(stuetze)
                            testmodulsetzen(stoerModul)
                            Exit For
                        Next
                    Else
                        ' This branch is reached only when none of the other three areas is
                        ' present, so the Normal key is looked up directly.
                        For Each normalModul In moduleJeBereich(BasisGestellZenlalio.Bereich.Normal)
                            normalModul.StuetzeZuordnen(stuetze)
                            testmodulsetzen(normalModul)
                            Exit For
                        Next
                    End If
                End If
            Next
        Next
    End Sub

    Private Sub testmodulsetzen(ByRef p_pvm As Zenlalio.Dachzeichnung.Controls.PVModulTRICF)

    End Sub

    ''' <summary>
    ''' Picks which of the given modules sits more on the support and returns it, or Nothing for
    ''' missing input.
    ''' </summary>
    Private Function FindeModulWelchesMehrAufStuezteLiegt(ByVal p_Module As List(Of Zenlalio.Dachzeichnung.Controls.PVModulTRICF), ByVal p_stuetze As Rail) As Zenlalio.Dachzeichnung.Controls.PVModulTRICF
        If p_Module Is Nothing OrElse p_Module.Count = 0 OrElse p_stuetze Is Nothing Then
            Return Nothing
        End If

        'Wenn nur 2 Module über der Stütze liegen und die Liste bei Übergabe sortiert wird *siehe aufrufende Methode*, dann reicht ein Vergleich
        'der Ranges zueinander, um zu sehen, welches Modul mehr über der Stütze liegt
        'da die Koordinaten dem umliegenden Raum bei der Transformation angepasst sind, reicht der Vergleich hier aus.
        If p_Module.Count = 2 Then
            ' The caller sorts by ascending Y center, so pvm1 is the upper module and is measured
            ' against the support top, while pvm2 is measured against the support bottom.
            Dim pvm1 As Dachzeichnung.Controls.PVModulTRICF = p_Module(0)
            'Range des oberen Punktes zur Stütze vom ersten Modul
            Dim pvm2 As Dachzeichnung.Controls.PVModulTRICF = p_Module(1)
            'Range des oberen Punktes zur Stütze vom zweiten Modul
            If Math.Abs(p_stuetze.Top_cm * 10 - pvm1.Mittelpunkt_mm.Y) <=
                Math.Abs(pvm2.Mittelpunkt_mm.Y - p_stuetze.Bottom_cm * 10) Then
                ' Ties go to the upper module. For example, with top 100 cm and pvm1 at Y 900 mm
                ' the distance is 100, and with bottom 103 cm and pvm2 at Y 1200 mm it is 170, so
                ' pvm1 is returned.
                Return pvm1
            Else
                Return pvm2
            End If
        End If

        'Wenn mehrere module über der stütze angebracht wären müsste an dieser stelle die Punktekoordinaten in den Räumen
        'zu Rate gezogen werden .....

        Return p_Module(0)
    End Function

    ''' <summary>
    ''' Calls the overload with this field's rails, connected generator units, cross and lengthwise
    ''' module dimensions (length taken with False), roof surface and scale.
    ''' </summary>
    Public Sub setzeModulschienen()
        setzeModulschienen(Schienen, Me.ZusammenhaengendePvGeneratorEinheitenVonLinks, Gestellsystem.PVModulQuerAusrichtung_m, Gestellsystem.PVModulLaengsAusrichtung_m(False), Me.Dachflaeche, Me.Skalierung)
    End Sub
End Class

End Namespace
