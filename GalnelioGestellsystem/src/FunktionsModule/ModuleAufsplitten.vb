' Divides each PV module's rectangle into pieces that each lie on a single roof zone, and gives
' every piece the Hacken_pro_qm value of its zone. split drives the work: it stores the module's
' four corners and the zone under each corner in module-level fields. It then either keeps the
' whole rectangle, or builds triangles per zone and fills the remaining gaps with fehlendeStuecke
' until checkIfFinish finds the module area covered. A gap is found by keeping only piece edges
' that are neither shared by two pieces nor on the module border, then probing one unit to either
' side of such an edge. Every helper that reads the shared fields depends on split having set them
' for the current module, so calls to split must not overlap.
Imports Galnelio.Geometrie
Imports Galnelio.Geometrie.Data
Imports Galnelio.Gestellsystem.GSysDatas
Imports Line = Galnelio.Gestellsystem.GSysDatas.Line

Namespace FunktionsModule
Public Module ModuleAufsplitten

    ''' <summary>
    ''' Roof zone holding each corner of the module split is working on. split resets and refills
    ''' these for every module, and restlichenFaelle, horizontaleTrennung and vertikaleTrennung read
    ''' them.
    ''' </summary>
    Private m_DachteilUnterPunktA As GrafikElementGSys = Nothing
    Private m_DachteilUnterPunktB As GrafikElementGSys = Nothing
    Private m_DachteilUnterPunktC As GrafikElementGSys = Nothing
    Private m_DachteilUnterPunktD As GrafikElementGSys = Nothing

    ''' <summary>
    ''' Corners A to D of the current module, overwritten by split on each iteration and read by the
    ''' helpers and by checkIfFinish.
    ''' </summary>
    Private m_PunktA As New PunktGSys
    Private m_PunktB As New PunktGSys
    Private m_PunktC As New PunktGSys
    Private m_PunktD As New PunktGSys

    Private m_modulGedreht As Boolean = False

    ''' <summary>
    ''' For each module, locates the zone under every corner. A module with a corner outside all
    ''' zones is reported in p_me.ListePVmoduleMitFehlerhafterStatik. A module on one zone gets one
    ''' rectangular piece. Any other module is split into triangles and then patched until its
    ''' pieces cover its area. If a patching pass adds nothing, the module is reported instead and
    ''' keeps whatever pieces it already has.
    ''' </summary>
    Public Sub split(ByRef p_ListePVModule As List(Of PVmodulGSys), _
                         ByRef p_ListeDachBereiche As List(Of GrafikElementGSys), _
                         p_me As GSysData)

        For Each pvModul As PVmodulGSys In p_ListePVModule

            ' Index des PV-Moduls in der Dachteil-Liste ermitteln
            Dim indexPV As Integer = p_ListePVModule.IndexOf(pvModul)

            ' Eckpunkte des Moduls ermitteln
            m_PunktA = pvModul.ListeEckpunkteModul_mm.Item(0)
            ' Indices 0 to 3 are taken as A to D in order around the border, so the corner list
            ' needs at least four points. checkIfFinish depends on this order, because triangles
            ' B-C-A and C-D-A only add up to the module area when the corners are in sequence.
            m_PunktB = pvModul.ListeEckpunkteModul_mm.Item(1)
            m_PunktC = pvModul.ListeEckpunkteModul_mm.Item(2)
            m_PunktD = pvModul.ListeEckpunkteModul_mm.Item(3)

            ' Sonderfälle: Dachteile, in denen sich die Eckpunkte befinden ermitteln
            m_DachteilUnterPunktA = Nothing
            ' Nothing means "not found yet" for the search loops below, and the reset stops a zone
            ' from the previous module from carrying over.
            m_DachteilUnterPunktB = Nothing
            m_DachteilUnterPunktC = Nothing
            m_DachteilUnterPunktD = Nothing

            m_modulGedreht = False

            Dim i As Integer = 0
            ' Scans the zones in list order and stops at the first one containing the corner, so
            ' where zones overlap the earlier zone wins. The field stays Nothing when no zone
            ' contains the corner.
            Do Until m_DachteilUnterPunktA IsNot Nothing OrElse i >= p_ListeDachBereiche.Count
                If p_ListeDachBereiche(i).enthaeltPunkt(m_PunktA) Then
                    m_DachteilUnterPunktA = p_ListeDachBereiche(i)
                End If
                i = i + 1
            Loop

            i = 0
            Do Until m_DachteilUnterPunktC IsNot Nothing OrElse i >= p_ListeDachBereiche.Count
                If p_ListeDachBereiche(i).enthaeltPunkt(m_PunktC) Then
                    m_DachteilUnterPunktC = p_ListeDachBereiche(i)
                End If
                i = i + 1
            Loop

            i = 0
            Do Until m_DachteilUnterPunktB IsNot Nothing OrElse i >= p_ListeDachBereiche.Count
                If p_ListeDachBereiche(i).enthaeltPunkt(m_PunktB) Then
                    m_DachteilUnterPunktB = p_ListeDachBereiche(i)
                End If
                i = i + 1
            Loop

            i = 0
            Do Until m_DachteilUnterPunktD IsNot Nothing OrElse i >= p_ListeDachBereiche.Count
                If p_ListeDachBereiche(i).enthaeltPunkt(m_PunktD) Then
                    m_DachteilUnterPunktD = p_ListeDachBereiche(i)
                End If
                i = i + 1
            Loop

            i = 0
            ' One corner without a zone is enough to report the module, and no pieces are created
            ' for it.
            If m_DachteilUnterPunktA Is Nothing OrElse _
                m_DachteilUnterPunktB Is Nothing OrElse _
                m_DachteilUnterPunktC Is Nothing OrElse _
                m_DachteilUnterPunktD Is Nothing Then
                p_me.ListePVmoduleMitFehlerhafterStatik.Add(pvModul)
            Else
                ' The three comparisons together mean all four corners share one zone.
                If m_DachteilUnterPunktA.Equals(m_DachteilUnterPunktB) AndAlso _
                    m_DachteilUnterPunktC.Equals(m_DachteilUnterPunktD) AndAlso _
                    m_DachteilUnterPunktA.Equals(m_DachteilUnterPunktC) Then

                    ' Gesamte Fläche ist auf einem Dachteil
                    Dim rechteck As New RechteckGSys(m_PunktA, m_PunktB, m_PunktC, m_PunktD, m_DachteilUnterPunktA.Hacken_pro_qm)

                    ' The whole module becomes a single piece carrying that zone's value.
                    pvModul.ListeZugehoerigerPVmodulTeile.Add(New PVmodulTeilGSys(rechteck, _
                                                          m_DachteilUnterPunktA.Hacken_pro_qm, _
                                                          pvModul.ListeZugehoerigerSchienen))

                Else

                    ' Adds one group of triangles for each distinct zone under a corner.
                    restlichenFaelle(pvModul, p_ListeDachBereiche)

                    ' Duplicates are removed before the area check, because checkIfFinish sums
                    ' piece areas and would count a repeated piece twice.
                    pvModul.ListeZugehoerigerPVmodulTeile = deleteDoppelteFlaechen(pvModul.ListeZugehoerigerPVmodulTeile)

                    ' Ends when checkIfFinish returns True; a pass that adds no new piece marks
                    ' the module as faulty and ends the passes.
                    Do Until checkIfFinish(pvModul)
                        ' The count before the pass shows whether fehlendeStuecke added any new,
                        ' non-duplicate piece.
                        Dim anzahlTeile As Integer = pvModul.ListeZugehoerigerPVmodulTeile.Count
                        fehlendeStuecke(pvModul, p_ListeDachBereiche)
                        pvModul.ListeZugehoerigerPVmodulTeile = deleteDoppelteFlaechen(pvModul.ListeZugehoerigerPVmodulTeile)
                        ' An unchanged count means no uncovered point or zone was found. Looping
                        ' again would repeat the same result forever, so the module is reported
                        ' and patching ends.
                        If pvModul.ListeZugehoerigerPVmodulTeile.Count = anzahlTeile Then
                            p_me.ListePVmoduleMitFehlerhafterStatik.Add(pvModul)
                            Exit Do
                        End If
                    Loop

                End If
            End If

        Next

    End Sub

    ''' <summary>
    ''' Cuts the module with one horizontal line into a lower and an upper rectangle. The lower one
    ''' gets the value of the zone under A, the upper one the value of the zone under C.
    ''' </summary>
    Private Sub horizontaleTrennung(ByRef p_elem As PVmodulGSys)

        Dim p1 As PunktGSys = m_PunktA

        ' Example: module A.Y=0, B.Y=2000 and zone D.Y=1200 gives a cut at Y=1200. If the zone's
        ' D.Y is not strictly between A.Y and B.Y, the cut uses the zone's B.Y instead.
        If m_PunktB.Y > m_DachteilUnterPunktA.PunktD.Y And _
            m_PunktA.Y < m_DachteilUnterPunktA.PunktD.Y Then
            p1.Y = m_DachteilUnterPunktA.PunktD.Y
        Else
            p1.Y = m_DachteilUnterPunktA.PunktB.Y
        End If

        ' Stück A
        Dim rechteckA As New RechteckGSys(m_PunktA, p1, _
                                          New PunktGSys(m_PunktD.X, p1.Y), m_PunktD, _
                                          m_DachteilUnterPunktA.Hacken_pro_qm)

        ' Stück B
        Dim rechteckB As New RechteckGSys(p1, m_PunktB, _
                                          m_PunktC, New PunktGSys(m_PunktD.X, p1.Y), _
                                          m_DachteilUnterPunktC.Hacken_pro_qm)

        p_elem.ListeZugehoerigerPVmodulTeile.Add(New PVmodulTeilGSys(rechteckA, _
                                                                     m_DachteilUnterPunktA.Hacken_pro_qm, _
                                                                     p_elem.ListeZugehoerigerSchienen))

        p_elem.ListeZugehoerigerPVmodulTeile.Add(New PVmodulTeilGSys(rechteckB, _
                                                                     m_DachteilUnterPunktC.Hacken_pro_qm, _
                                                                     p_elem.ListeZugehoerigerSchienen))

    End Sub

    ''' <summary>
    ''' Cuts the module with one vertical line at p1.X into two rectangles, one on each side of the
    ''' line. The cut position is taken from the zone under corner B.
    ''' </summary>
    Private Sub vertikaleTrennung(ByRef p_elem As PVmodulGSys)

        Dim p1 As PunktGSys = m_PunktB

        ' Example: B.X=0, C.X=1000 and the zone's C.X=600 gives a cut at X=600. If the zone's C.X
        ' is not strictly between them, the cut uses the zone's A.X instead.
        If m_PunktB.X < m_DachteilUnterPunktB.PunktC.X And _
            m_PunktC.X > m_DachteilUnterPunktB.PunktC.X Then
            p1.X = m_DachteilUnterPunktB.PunktC.X
        Else
            p1.X = m_DachteilUnterPunktB.PunktA.X
        End If

        ' Stück A
        Dim rechteckA As New RechteckGSys(m_PunktA, m_PunktB, _
                                          p1, New PunktGSys(p1.X, m_PunktA.Y), _
                                          m_DachteilUnterPunktB.Hacken_pro_qm)

        ' Stück B
        Dim rechteckB As New RechteckGSys(New PunktGSys(p1.X, m_PunktA.Y), p1, _
                                          m_PunktC, m_PunktD, _
                                          m_DachteilUnterPunktC.Hacken_pro_qm)

        p_elem.ListeZugehoerigerPVmodulTeile.Add(New PVmodulTeilGSys(rechteckA, _
                                                                     m_DachteilUnterPunktA.Hacken_pro_qm, _
                                                                     p_elem.ListeZugehoerigerSchienen))

        p_elem.ListeZugehoerigerPVmodulTeile.Add(New PVmodulTeilGSys(rechteckB, _
                                                                     m_DachteilUnterPunktC.Hacken_pro_qm, _
                                                                     p_elem.ListeZugehoerigerSchienen))

    End Sub

    ''' <summary>
    ''' For each distinct zone under a corner, intersects the zone with the module, takes the convex
    ''' hull of the intersection points and triangulates it. Each triangle becomes a piece with that
    ''' zone's value. The module rectangle is given a value of 0 because only its outline is used
    ''' here.
    ''' </summary>
    Private Sub restlichenFaelle(ByRef p_elem As PVmodulGSys, _
                                 p_ListeDachBereiche As List(Of GrafikElementGSys))

        ' Modul als Rechteck anlegen
        Dim modulRechteck As New RechteckGSys(p_elem.ListeEckpunkteModul_mm(0), p_elem.ListeEckpunkteModul_mm(1), _
                                          p_elem.ListeEckpunkteModul_mm(2), p_elem.ListeEckpunkteModul_mm(3), 0)

        ' Erstellung eines Dictionary, in welchem die Dachteile mit zugehörigen Eckpunkten gesammelt werden
        Dim dictDachteilMitEcken As New Dictionary(Of GrafikElementGSys, List(Of PunktGSys))

        ' The dictionary is still empty, so A's zone can be added without a check. The ContainsKey
        ' checks below keep each zone as a single key, which gives one triangle group per distinct
        ' zone.
        dictDachteilMitEcken.Add(m_DachteilUnterPunktA, New List(Of PunktGSys))
        dictDachteilMitEcken(m_DachteilUnterPunktA).Add(m_PunktA)

        If Not dictDachteilMitEcken.ContainsKey(m_DachteilUnterPunktB) Then
            dictDachteilMitEcken.Add(m_DachteilUnterPunktB, New List(Of PunktGSys))
        End If
        dictDachteilMitEcken.Item(m_DachteilUnterPunktB).Add(m_PunktB)

        If Not dictDachteilMitEcken.ContainsKey(m_DachteilUnterPunktC) Then
            dictDachteilMitEcken.Add(m_DachteilUnterPunktC, New List(Of PunktGSys))
        End If
        dictDachteilMitEcken.Item(m_DachteilUnterPunktC).Add(m_PunktC)

        If Not dictDachteilMitEcken.ContainsKey(m_DachteilUnterPunktD) Then
            dictDachteilMitEcken.Add(m_DachteilUnterPunktD, New List(Of PunktGSys))
        End If
        dictDachteilMitEcken.Item(m_DachteilUnterPunktD).Add(m_PunktD)

        Dim DictTriangles As New Dictionary(Of List(Of Triangle), _
                                            Decimal)


        ' Runs once per distinct zone, so two corners on the same zone do not produce the same
        ' triangles twice.
        For Each pElement As GrafikElementGSys In dictDachteilMitEcken.Keys

            ' Zones must be RechteckGSys; any other GrafikElementGSys makes the cast throw
            ' InvalidCastException.
            Dim rechteck As RechteckGSys = CType(pElement, RechteckGSys)

            ' Die Fläche eines Dachteiles mit dem Modul schneiden, sodass die Schnittpunkte bekannt sind
            Dim listeSchnittpunkte As List(Of PunktGSys) = getSchnittpunkte(rechteck, modulRechteck)

            ' Doppelte Punkte aus der Liste entfernen
            Dim doppelPunkte As Boolean = False
            ' Each pass removes at most one duplicate and then restarts the scan, and the loop
            ' ends after a pass that removes nothing. Example: [P,Q,P,P] becomes [P,Q,P], then
            ' [P,Q], then a pass with no removal ends the loop.
            Do Until doppelPunkte
                Dim punkteRaus As Boolean = False

                For ko As Integer = 0 To listeSchnittpunkte.Count - 2
                    For ki As Integer = ko + 1 To listeSchnittpunkte.Count - 1
                        If PunktGSys.Equals(listeSchnittpunkte.Item(ko), listeSchnittpunkte.Item(ki)) Then
                            punkteRaus = True
                            listeSchnittpunkte.RemoveAt(ki)
                            Exit For
                        End If
                    Next

                    If punkteRaus Then
                        Exit For
                    End If

                Next

                If Not punkteRaus Then
                    doppelPunkte = True
                End If
            Loop

            Dim listeSchnittpunkteKonvex As New List(Of Point)

            For Each pSchnittpunkt As PunktGSys In listeSchnittpunkte

                ' ConvexHull works on Point with Double coordinates, so the decimal coordinates
                ' are converted here.
                listeSchnittpunkteKonvex.Add(New Point(Convert.ToDouble(pSchnittpunkt.X), Convert.ToDouble(pSchnittpunkt.Y)))

            Next

            ' Konvexe Hülle errechnen
            Dim convexe As New ConvexHull()
            ' computeHull returns the number of hull corners. The lines below keep only the first
            ' Ecken entries of the same list, so the code relies on the hull corners being placed
            ' at the front of that list.
            Dim Ecken As Integer = convexe.computeHull(listeSchnittpunkteKonvex)

            ' Nur die Ecken der Hülle übernehmen
            Dim listeUngenutzteEcken As New List(Of Point)

            For ie As Integer = 0 To Ecken - 1
                listeUngenutzteEcken.Add(listeSchnittpunkteKonvex(ie))
            Next

            listeSchnittpunkteKonvex.Clear()
            listeSchnittpunkteKonvex.AddRange(listeUngenutzteEcken)

            ' Each key is a new list, and List(Of T) compares by reference, so Add never hits an
            ' existing key.
            DictTriangles.Add(Triangulate.doTriangulation(listeSchnittpunkteKonvex), _
                              pElement.Hacken_pro_qm)

        Next


        For Each listTriangles As List(Of Triangle) In DictTriangles.Keys
            For Each Dreieck As Triangle In listTriangles
                ' Triangle coordinates are Double; each one is turned back into a DreieckGSys and
                ' given the value of the zone it came from.
                p_elem.ListeZugehoerigerPVmodulTeile.Add(New PVmodulTeilGSys(New DreieckGSys(New PunktGSys(Dreieck.PointA.X, Dreieck.PointA.Y), _
                                                                                  New PunktGSys(Dreieck.PointB.X, Dreieck.PointB.Y), _
                                                                                  New PunktGSys(Dreieck.PointC.X, Dreieck.PointC.Y), _
                                                                                  DictTriangles(listTriangles)), _
                                                  DictTriangles(listTriangles), _
                                                  p_elem.ListeZugehoerigerSchienen))
            Next
        Next

    End Sub

    ''' <summary>
    ''' Adds the overlap between the module and one further zone. Borders between covered and
    ''' uncovered area are edges that occur in exactly one piece and do not lie on the module
    ''' outline. The first such edge with a free probe point inside a zone decides which zone is
    ''' added.
    ''' </summary>
    Private Sub fehlendeStuecke(ByRef p_elem As PVmodulGSys, _
                                ByRef p_ListeDachBereiche As List(Of GrafikElementGSys))

        ' Liste zum Sammeln aller Linien des Moduls
        Dim listeLinien As New List(Of Line)
        listeLinien.Clear()

        ' Alle Linien von den bereits vorhandenen Rechtecken in eine 
        ' gesammelte Liste ordnen
        For Each modulTeil As PVmodulTeilGSys In p_elem.ListeZugehoerigerPVmodulTeile

            ' Collects every edge of every piece; a shared inner edge is collected twice, once
            ' from each piece.
            Dim pForm As GrafikElementGSys = modulTeil.Form

            Dim linieAB As New Line(pForm.PunktA, pForm.PunktB)
            Dim linieBC As New Line(pForm.PunktB, pForm.PunktC)
            listeLinien.Add(linieAB)
            listeLinien.Add(linieBC)

            ' Triangles add their closing edge C-A and quadrilaterals add C-D and D-A. A shape
            ' with any other corner count contributes only AB and BC.
            If pForm.getAnzahlEcken = 3 Then

                Dim drittLinie As New Line(pForm.PunktC, pForm.PunktA)
                listeLinien.Add(drittLinie)

            ElseIf pForm.getAnzahlEcken = 4 Then

                Dim linieCD As New Line(pForm.PunktC, pForm.PunktD)

                Dim linieDA As New Line(pForm.PunktD, pForm.PunktA)

                listeLinien.Add(linieCD)
                listeLinien.Add(linieDA)

            End If
        Next

        ' Doppelte Linien löschen
        deleteDoppelteLinien(listeLinien)

        ' Alle Linien löschen, die zur Modulkante gehören
        deleteRandLinien(listeLinien, p_elem.ListeEckpunkteModul_mm)

        ' Einen ungenutzten Punkt finden KANN NOTHING ZURÜCK GEBEN!
        Dim punkt As PunktGSys
        ' Index into listeLinien; each edge is tried at most once per call.
        Dim linienZaehler As Integer = 0
        Dim listeFachteile As New List(Of GrafikElementGSys)
        listeFachteile.Clear()

        ' Tries one edge after another until a probe point yields at least one piece or no edge
        ' is left. An edge whose probes on both sides already lie in pieces is skipped.
        Do Until listeFachteile.Count <> 0 OrElse linienZaehler >= listeLinien.Count

            ' soll ein Punkt gefunden werden, der nicht von PV-Modul abgedeckt ist
            punkt = getUngenutzetenPunkt(listeLinien(linienZaehler), _
                                         p_elem.ListeZugehoerigerPVmodulTeile)

            ' hat ein Punkt gefunden
            If punkt IsNot Nothing Then

                ' Teil der Dachfläche finden, in dem der Punkt liegt
                Dim dachTeil As GrafikElementGSys = Nothing
                Dim i As Integer = 0

                ' dachTeil stays Nothing when no zone holds the probe point, and the edge is
                ' skipped.
                Do Until dachTeil IsNot Nothing OrElse i >= p_ListeDachBereiche.Count
                    ' The first zone in list order containing the probe point is used.
                    If p_ListeDachBereiche(i).enthaeltPunkt(punkt) Then
                        dachTeil = p_ListeDachBereiche(i)
                    End If

                    i = i + 1
                Loop

                ' Stückform ermitteln
                Dim modulRechteck As New RechteckGSys(p_elem.ListeEckpunkteModul_mm(0), p_elem.ListeEckpunkteModul_mm(1), _
                                  p_elem.ListeEckpunkteModul_mm(2), p_elem.ListeEckpunkteModul_mm(3), 0)

                ' modulRechteck carries the value 0, so the shapes returned by getSchnittflaeche
                ' take the zone's value when that value is positive. An empty result, from fewer
                ' than three distinct overlap points, lets the outer loop go on to the next edge.
                If dachTeil IsNot Nothing Then listeFachteile = getSchnittflaeche(modulRechteck, dachTeil)

                ' Dachteile zu PVLine hinzufügen
                For Each stueck As GrafikElementGSys In listeFachteile
                    ' Each piece gets the value of the zone it was cut from.
                    p_elem.ListeZugehoerigerPVmodulTeile.Add(New PVmodulTeilGSys(stueck, _
                                                                                 dachTeil.Hacken_pro_qm, _
                                                                                 p_elem.ListeZugehoerigerSchienen))
                Next

            End If

            ' Moves on to the next edge whether or not a probe point was found.
            linienZaehler = linienZaehler + 1

        Loop

    End Sub

    ''' <summary>
    ''' Keeps only lines that occur exactly once in the list; every copy of a repeated line is
    ''' dropped, not just the extras. Example: two squares sharing the edge (0,0)-(0,1000), one
    ''' storing it in each direction, lose that edge completely. What remains is the outline of the
    ''' covered area.
    ''' </summary>
    Private Sub deleteDoppelteLinien(ByRef p_LinienListe As List(Of Line))

        Dim listeNeuzuschreibendeLinien As New List(Of Line)
        listeNeuzuschreibendeLinien.Clear()
        listeNeuzuschreibendeLinien.AddRange(p_LinienListe)
        p_LinienListe.Clear()

        ' Alle Linien durchgehen und doppelte Löschen- Start
        For linienZaehler As Integer = 0 To listeNeuzuschreibendeLinien.Count - 1

            ' Schauen, ob die Linie mehrfach in der Liste ist
            Dim linie1 As Line = listeNeuzuschreibendeLinien(linienZaehler)

            Dim linieDoppelt As Boolean = False

            For linienZaehler2 As Integer = 0 To listeNeuzuschreibendeLinien.Count - 1

                Dim linie2 As Line = listeNeuzuschreibendeLinien(linienZaehler2)

                ' Direction is ignored: a line matches whether its ends are stored in the same
                ' order or swapped.
                If (linie2.StartPunkt = linie1.StartPunkt AndAlso _
                    linie2.EndPunkt = linie1.EndPunkt) OrElse _
                    (linie2.StartPunkt = linie1.EndPunkt AndAlso _
                    linie2.EndPunkt = linie1.StartPunkt) Then

                    ' A line always matches itself, so it counts as doubled only when a second
                    ' index matches.
                    If Not linienZaehler = linienZaehler2 Then

                        linieDoppelt = True
                        Exit For

                    End If

                End If

            Next

            ' Wenn die Linie nicht doppelt ist
            If Not linieDoppelt Then

                ' Surviving lines are rebuilt from copies of their end points.
                p_LinienListe.Add(New Line(linie1.StartPunkt.Copy, linie1.EndPunkt.Copy))

            End If

        Next

    End Sub

    ''' <summary>
    ''' Removes every line whose two end points both lie on the same module edge according to
    ''' CheckIfOnLine. The lines left over run through the inside of the module, where covered and
    ''' uncovered area meet.
    ''' </summary>
    Private Sub deleteRandLinien(ByRef p_LinienListe As List(Of Line), _
                                 p_ListeEckpunkteModul As List(Of PunktGSys))

        ' Modulpunkte sammeln
        Dim linieModulAB As New Line(p_ListeEckpunkteModul(0), p_ListeEckpunkteModul(1))
        Dim linieModulBC As New Line(p_ListeEckpunkteModul(1), p_ListeEckpunkteModul(2))
        Dim linieModulCD As New Line(p_ListeEckpunkteModul(2), p_ListeEckpunkteModul(3))
        Dim linieModulDA As New Line(p_ListeEckpunkteModul(3), p_ListeEckpunkteModul(0))

        ' Lines puffern
        Dim linienPuffer As New List(Of Line)
        linienPuffer.Clear()
        linienPuffer.AddRange(p_LinienListe)
        p_LinienListe.Clear()

        ' Überprüfung
        For Each linie As Line In linienPuffer

            ' Set when the line runs along any of the four module edges.
            Dim linieLäuft As Boolean = False

            ' Linien durchgehen und checken, ob sie auf derselben Richtung laufen
            If linieModulAB.CheckIfOnLine(linie.StartPunkt) AndAlso _
                linieModulAB.CheckIfOnLine(linie.EndPunkt) Then

                linieLäuft = True
            ElseIf linieModulBC.CheckIfOnLine(linie.StartPunkt) AndAlso _
                linieModulBC.CheckIfOnLine(linie.EndPunkt) Then

                linieLäuft = True
            ElseIf linieModulCD.CheckIfOnLine(linie.StartPunkt) AndAlso _
                linieModulCD.CheckIfOnLine(linie.EndPunkt) Then

                linieLäuft = True
            ElseIf linieModulDA.CheckIfOnLine(linie.StartPunkt) AndAlso _
                linieModulDA.CheckIfOnLine(linie.EndPunkt) Then

                linieLäuft = True

            End If

            ' Linie wird nur wieder hinzugefügt, wenn sie nicht auf einer kante des Ursprungsmoduls läuft
            If Not linieLäuft Then
                ' Only lines away from the module border are kept, so probing never leaves the
                ' module through its outline.
                p_LinienListe.Add(linie)
            End If

        Next

    End Sub

    ''' <summary>
    ''' Returns a point one unit to either side of the line's midpoint that lies in no existing
    ''' piece. The first probe returned by getPunkteIn90GradWinkelMitAbstandZurLinie is tried first,
    ''' then the second. Returns Nothing when both probes are already covered.
    ''' </summary>
    Private Function getUngenutzetenPunkt(ByVal p_Linie As Line, _
                         p_ModulTeilListe As List(Of PVmodulTeilGSys)) As PunktGSys

        Dim punktMitte As PunktGSys
        punktMitte = p_Linie.getMidpoint

        Dim invers As Boolean
        Dim listePunkte As New List(Of PunktGSys)

        Dim punktModulTeil As New PunktGSys

        listePunkte.Clear()
        ' The distance 1 is in the same units as the corner coordinates. The code takes the first
        ' two entries of the returned list as the two probes.
        listePunkte = p_Linie.getPunkteIn90GradWinkelMitAbstandZurLinie(punktMitte, 1)
        punktModulTeil = listePunkte.Item(0)

        ' Haben die Punkte in der Liste (nach rechts leuchtend in welchem flächt liegen)
        invers = False

        ' invers turns True at the first piece containing the probe; the Not invers test skips the
        ' containment check for the remaining pieces.
        For Each pModulTeil As PVmodulTeilGSys In p_ModulTeilListe
            If Not invers AndAlso _
                pModulTeil.Form.enthaeltPunkt(punktModulTeil) Then

                invers = True

            End If
        Next

        If Not invers Then
            ' The first probe is uncovered, so the gap lies on this side.
            Return punktModulTeil
        End If

        invers = False

        punktModulTeil = listePunkte.Item(1)

        ' Haben die Punkte in der Liste (nach links leuchtend in welchem flächt liegen)
        For Each pModulTeil As PVmodulTeilGSys In p_ModulTeilListe
            If Not invers AndAlso _
                pModulTeil.Form.enthaeltPunkt(punktModulTeil) Then

                invers = True

            End If
        Next

        If Not invers Then
            Return punktModulTeil
        End If

        ' Both sides are covered, so this edge borders no gap.
        Return Nothing

    End Function

    ''' <summary>
    ''' Builds the overlap of two shapes as triangles. It removes near-duplicate intersection
    ''' points, orders the rest with PunkteImUhrzeigerSinnOrdnen and fans triangles from the first
    ''' point. Every triangle carries the larger of the two Hacken_pro_qm values. The result is
    ''' empty when fewer than three distinct points remain.
    ''' </summary>
    Private Function getSchnittflaeche(ByRef p_Flaeche1 As RechteckGSys, _
                                       ByRef p_Flaeche2 As GrafikElementGSys) As List(Of GrafikElementGSys)

        ' Schnittpunkte ermitteln
        Dim listeSchnittpunkte As List(Of PunktGSys) = getSchnittpunkte(p_Flaeche1, CType(p_Flaeche2, RechteckGSys))

        Dim listeSchnittpunkteCorrect As New List(Of PunktGSys)
        listeSchnittpunkteCorrect.Clear()

        For Each pSchnittpunkt As PunktGSys In listeSchnittpunkte
            Dim existiert As Boolean = False

            For Each pCorrectPunkt As PunktGSys In listeSchnittpunkteCorrect
                ' Two points count as the same when both X and Y differ by less than 1e-10.
                If Convert.ToDouble(pSchnittpunkt.X) > Convert.ToDouble(pCorrectPunkt.X) - 0.0000000001 AndAlso _
                    Convert.ToDouble(pSchnittpunkt.X) < Convert.ToDouble(pCorrectPunkt.X) + 0.0000000001 AndAlso _
                    Convert.ToDouble(pSchnittpunkt.Y) > Convert.ToDouble(pCorrectPunkt.Y) - 0.0000000001 AndAlso _
                    Convert.ToDouble(pSchnittpunkt.Y) < Convert.ToDouble(pCorrectPunkt.Y) + 0.0000000001 Then

                    existiert = True

                End If

            Next

            If Not existiert Then
                listeSchnittpunkteCorrect.Add(pSchnittpunkt)
            Else
                existiert = False
            End If

        Next

        ' Liste zum respeichern der flächen
        Dim Flaechenliste As New List(Of GrafikElementGSys)
        Flaechenliste.Clear()

        ' Fewer than three distinct points can't enclose an area, so an empty list is returned.
        If listeSchnittpunkteCorrect.Count < 3 Then

            ' Möchte eine Fläche berechnet werden, die kleiner als ein dreieck ist
            ' soll diese ignoriert werden!
            Return Flaechenliste

        End If

        ' Vieleck aus allen Punkten erzeugen
        Dim vieleck As New VielEckGSys(listeSchnittpunkteCorrect)

        ' Liste wieder sortieren
        vieleck.PunkteImUhrzeigerSinnOrdnen(True)
        listeSchnittpunkteCorrect.Clear()
        ' The ordered corner list replaces the unordered one, so the fan below follows the polygon
        ' outline.
        listeSchnittpunkteCorrect.AddRange(vieleck.PunkteListe)

        ' Berechnung der Fläche (aufsplittung der fläche)
        Dim hacken_pro_Qm As Decimal = p_Flaeche1.Hacken_pro_qm

        ' Uses the larger value. Example: 0 for the module and 4 for the zone gives 4.
        If p_Flaeche2.Hacken_pro_qm > hacken_pro_Qm Then
            hacken_pro_Qm = p_Flaeche2.Hacken_pro_qm
        End If

        ' Three points are already a single triangle.
        If listeSchnittpunkteCorrect.Count = 3 Then

            Flaechenliste.Add(New DreieckGSys(listeSchnittpunkteCorrect.Item(0), _
                                              listeSchnittpunkteCorrect.Item(1), _
                                              listeSchnittpunkteCorrect.Item(2), _
                                              hacken_pro_Qm))

        Else
            ' Four or more points are fanned into triangles.
            builtFlaechen(listeSchnittpunkteCorrect, Flaechenliste, hacken_pro_Qm)
        End If

        Return Flaechenliste

    End Function

    ''' <summary>
    ''' Fans the polygon from its first corner into Ecken-2 triangles (0,i+1,i+2). Example: 5
    ''' corners give (0,1,2), (0,2,3) and (0,3,4). The fan covers the polygon exactly when the
    ''' polygon is convex, which holds for the overlap of two convex shapes.
    ''' </summary>
    Private Sub builtFlaechen(ByRef p_EckpunkteListe As List(Of PunktGSys), _
                          ByRef p_FlaechenListe As List(Of GrafikElementGSys), _
                          ByRef p_Hacken_pro_qm As Decimal)

        ' Berechnung der Fläche (aufsplittung der fläche)
        Dim Ecken As Integer = p_EckpunkteListe.Count
        Dim i As Integer = 0

        Dim listeZwischenFlaechenStueck As New List(Of GrafikElementGSys)
        listeZwischenFlaechenStueck.Clear()

        Dim listeZwischenLinien As New List(Of Line)
        listeZwischenLinien.Clear()

        ' Stops when i+2 would pass the last corner; with fewer than three corners no triangle is
        ' made.
        Do Until i >= Ecken - 2
            Dim newLinie As Line
            newLinie = New Line(p_EckpunkteListe.Item(i + 1), p_EckpunkteListe.Item(i + 2))
            listeZwischenFlaechenStueck.Add(New DreieckGSys(p_EckpunkteListe.Item(0), _
                                                            p_EckpunkteListe.Item(i + 1), _
                                                            p_EckpunkteListe.Item(i + 2), _
                                                            p_Hacken_pro_qm))
            listeZwischenLinien.Add(newLinie)
            i = i + 1
        Loop

        For Each pStueck As GrafikElementGSys In listeZwischenFlaechenStueck
            p_FlaechenListe.Add(pStueck)
        Next

    End Sub

    ''' <summary>
    ''' Wraps Line.intersection in a list with zero or one point, which callers can merge into
    ''' larger point lists.
    ''' </summary>
    Public Function getSchnittpunkt(ByVal pLine1 As Line, _
                                     pLine2 As Line) As List(Of PunktGSys)

        Dim listeSchnittpunkte As New List(Of PunktGSys)

        ' intersection is called once for the test and again for the value added.
        If pLine1.intersection(pLine2) IsNot Nothing Then
            listeSchnittpunkte.Add(pLine1.intersection(pLine2))
        End If

        Return listeSchnittpunkte

    End Function

    ''' <summary>
    ''' Collects all points that outline the overlap of two shapes. These are the corners of each
    ''' shape that lie inside the other, plus every crossing of an edge of one shape with an edge of
    ''' the other. A shape with three corners is treated as a triangle with closing edge C-A. The
    ''' list can hold the same point more than once, which is why callers remove duplicates.
    ''' </summary>
    Public Function getSchnittpunkte(ByRef p_Flaeche1 As RechteckGSys, _
                                   ByRef p_Flaeche2 As RechteckGSys) As List(Of PunktGSys)


        ' Liste der Schnittpunkte
        Dim listeSchnittpunkte As New List(Of PunktGSys)

        ' Erst die Eckpunkte übertragen
        If p_Flaeche1.enthaeltPunkt(p_Flaeche2.PunktA) Then
            ' Corners of shape 2 inside shape 1 come first, then corners of shape 1 inside shape
            ' 2.
            listeSchnittpunkte.Add(p_Flaeche2.PunktA)
        End If

        If p_Flaeche1.enthaeltPunkt(p_Flaeche2.PunktB) Then
            listeSchnittpunkte.Add(p_Flaeche2.PunktB)
        End If

        If p_Flaeche1.enthaeltPunkt(p_Flaeche2.PunktC) Then
            listeSchnittpunkte.Add(p_Flaeche2.PunktC)
        End If

        ' PunktD is only checked for shapes with four corners.
        If p_Flaeche2.getAnzahlEcken = 4 Then
            If p_Flaeche1.enthaeltPunkt(p_Flaeche2.PunktD) Then
                listeSchnittpunkte.Add(p_Flaeche2.PunktD)
            End If
        End If


        If p_Flaeche2.enthaeltPunkt(p_Flaeche1.PunktA) Then
            listeSchnittpunkte.Add(p_Flaeche1.PunktA)
        End If

        If p_Flaeche2.enthaeltPunkt(p_Flaeche1.PunktB) Then
            listeSchnittpunkte.Add(p_Flaeche1.PunktB)
        End If

        If p_Flaeche2.enthaeltPunkt(p_Flaeche1.PunktC) Then
            listeSchnittpunkte.Add(p_Flaeche1.PunktC)
        End If

        If p_Flaeche1.getAnzahlEcken = 4 Then
            If p_Flaeche2.enthaeltPunkt(p_Flaeche1.PunktD) Then
                listeSchnittpunkte.Add(p_Flaeche1.PunktD)
            End If
        End If

        ' Jede Line vom Rechteck 1
        Dim linie1AB As New Line(p_Flaeche1.PunktA.Copy, p_Flaeche1.PunktB.Copy)
        ' The edges are built from copies of the corners, so any change made through a Line cannot
        ' reach the shapes' own points.
        Dim linie1BC As New Line(p_Flaeche1.PunktB.Copy, p_Flaeche1.PunktC.Copy)
        Dim linie1CD As New Line
        Dim linie1DA As New Line

        If p_Flaeche1.getAnzahlEcken = 4 Then
            linie1CD = New Line(p_Flaeche1.PunktC.Copy, p_Flaeche1.PunktD.Copy)
            linie1DA = New Line(p_Flaeche1.PunktD.Copy, p_Flaeche1.PunktA.Copy)
        Else
            ' For a triangle the third edge closes back to A, and linie1DA stays unused.
            linie1CD = New Line(p_Flaeche1.PunktC.Copy, p_Flaeche1.PunktA.Copy)
        End If

        ' Jede Line vom Rechteck 2
        Dim linie2AB As New Line(p_Flaeche2.PunktA.Copy, p_Flaeche2.PunktB.Copy)
        Dim linie2BC As New Line(p_Flaeche2.PunktB.Copy, p_Flaeche2.PunktC.Copy)
        Dim linie2CD As New Line
        Dim linie2DA As New Line

        If p_Flaeche2.getAnzahlEcken = 4 Then
            linie2CD = New Line(p_Flaeche2.PunktC.Copy, p_Flaeche2.PunktD.Copy)
            linie2DA = New Line(p_Flaeche2.PunktD.Copy, p_Flaeche2.PunktA.Copy)
        Else
            linie2CD = New Line(p_Flaeche2.PunktC.Copy, p_Flaeche2.PunktA.Copy)
        End If

        ' Alle schnittpunkte in eine List schreiben
        Dim schnittPunkt As New PunktGSys

        ' Linie1AB mit Line2
        schnittPunkt = linie1AB.getSchnittpunkt(linie2AB)

        ' A copy is stored, so the list does not share this point with the edge it came from.
        If schnittPunkt IsNot Nothing Then
            listeSchnittpunkte.Add(schnittPunkt.Copy)
        End If

        schnittPunkt = linie1AB.getSchnittpunkt(linie2BC)

        If schnittPunkt IsNot Nothing Then
            listeSchnittpunkte.Add(schnittPunkt.Copy)
        End If

        schnittPunkt = linie1AB.getSchnittpunkt(linie2CD)

        If schnittPunkt IsNot Nothing Then
            listeSchnittpunkte.Add(schnittPunkt.Copy)
        End If

        ' The D-A edge of shape 2 exists only for four corners; up to 16 edge pairs are tested in
        ' all.
        If p_Flaeche2.getAnzahlEcken = 4 Then

            schnittPunkt = linie1AB.getSchnittpunkt(linie2DA)

            If schnittPunkt IsNot Nothing Then
                listeSchnittpunkte.Add(schnittPunkt.Copy)
            End If

        End If

        ' Linie1BC mit Line2
        schnittPunkt = linie1BC.getSchnittpunkt(linie2AB)

        If schnittPunkt IsNot Nothing Then
            listeSchnittpunkte.Add(schnittPunkt.Copy)
        End If

        schnittPunkt = linie1BC.getSchnittpunkt(linie2BC)

        If schnittPunkt IsNot Nothing Then
            listeSchnittpunkte.Add(schnittPunkt.Copy)
        End If

        schnittPunkt = linie1BC.getSchnittpunkt(linie2CD)

        If schnittPunkt IsNot Nothing Then
            listeSchnittpunkte.Add(schnittPunkt.Copy)
        End If

        If p_Flaeche2.getAnzahlEcken = 4 Then
            schnittPunkt = linie1BC.getSchnittpunkt(linie2DA)

            If schnittPunkt IsNot Nothing Then
                listeSchnittpunkte.Add(schnittPunkt.Copy)
            End If

        End If

        ' Linie1CD mit Line2
        schnittPunkt = linie1CD.getSchnittpunkt(linie2AB)

        If schnittPunkt IsNot Nothing Then
            listeSchnittpunkte.Add(schnittPunkt.Copy)
        End If

        schnittPunkt = linie1CD.getSchnittpunkt(linie2BC)

        If schnittPunkt IsNot Nothing Then
            listeSchnittpunkte.Add(schnittPunkt.Copy)
        End If

        schnittPunkt = linie1CD.getSchnittpunkt(linie2CD)

        If schnittPunkt IsNot Nothing Then
            listeSchnittpunkte.Add(schnittPunkt.Copy)
        End If

        If p_Flaeche2.getAnzahlEcken = 4 Then
            schnittPunkt = linie1CD.getSchnittpunkt(linie2DA)

            If schnittPunkt IsNot Nothing Then
                listeSchnittpunkte.Add(schnittPunkt.Copy)
            End If

        End If


        ' Linie1DA mit Line2
        If p_Flaeche1.getAnzahlEcken = 4 Then
            schnittPunkt = linie1DA.getSchnittpunkt(linie2AB)

            If schnittPunkt IsNot Nothing Then
                listeSchnittpunkte.Add(schnittPunkt.Copy)
            End If

            schnittPunkt = linie1DA.getSchnittpunkt(linie2BC)

            If schnittPunkt IsNot Nothing Then
                listeSchnittpunkte.Add(schnittPunkt.Copy)
            End If

            schnittPunkt = linie1DA.getSchnittpunkt(linie2CD)

            If schnittPunkt IsNot Nothing Then
                listeSchnittpunkte.Add(schnittPunkt.Copy)
            End If

            If p_Flaeche2.getAnzahlEcken = 4 Then
                schnittPunkt = linie1DA.getSchnittpunkt(linie2DA)

                If schnittPunkt IsNot Nothing Then
                    listeSchnittpunkte.Add(schnittPunkt.Copy)
                End If

            End If
        End If

        Return listeSchnittpunkte

    End Function

    ''' <summary>
    ''' Treats the module as finished when the summed piece area reaches the module area, allowing a
    ''' shortfall of up to 0.0001. The module area comes from the shared corner fields, so it is
    ''' valid only for the module split is currently working on.
    ''' </summary>
    Private Function checkIfFinish(ByRef p_elem As PVmodulGSys) As Boolean
        Dim pvDreieck1 As New DreieckGSys(m_PunktB, m_PunktC, m_PunktA, 1)
        Dim pvDreieck2 As New DreieckGSys(m_PunktC, m_PunktD, m_PunktA, 1)

        ' Triangles B-C-A and C-D-A together cover the quadrilateral A-B-C-D when its corners are
        ' in order around the border.
        Dim flaechePVModul As Decimal = pvDreieck1.getFlaeche_qm + pvDreieck2.getFlaeche_qm
        Dim flaechePVTeil As Decimal = 0

        Dim ungenauigkeit As Decimal = 0.0001D

        For Each pvTeilFlaeche As PVmodulTeilGSys In p_elem.ListeZugehoerigerPVmodulTeile
            flaechePVTeil = flaechePVTeil + pvTeilFlaeche.getFlaeche_qm
        Next

        ' Example: module area 2.0000 and pieces summing to 1.99995. Since 2.0000-0.0001=1.9999 is
        ' not greater than 1.99995, the result is True. Overlapping pieces can push the sum above
        ' the module area, which also gives True.
        If flaechePVModul - ungenauigkeit > flaechePVTeil Then

            Return False

        End If

        Return True

    End Function

    ''' <summary>
    ''' Keeps the first of every group of pieces that PVmodulTeilGSys.Equals treats as equal, in
    ''' their original order. The reduced list is returned and also assigned to the ByRef argument.
    ''' </summary>
    Private Function deleteDoppelteFlaechen(ByRef p_FlaechenStueckListe As List(Of PVmodulTeilGSys)) As List(Of PVmodulTeilGSys)

        Dim flaechenListe As New List(Of PVmodulTeilGSys)
        flaechenListe.Clear()

        For Each pStück1 As PVmodulTeilGSys In p_FlaechenStueckListe

            Dim existiert As Boolean = False

            For Each pStück2 As PVmodulTeilGSys In flaechenListe

                ' Each piece is compared only with pieces already kept, so the work grows with the
                ' square of the piece count.
                If PVmodulTeilGSys.Equals(pStück2, pStück1) Then

                    existiert = True
                    Exit For

                End If

            Next

            If Not existiert Then

                flaechenListe.Add(pStück1)

            Else

                existiert = False

            End If

        Next

        ' Replaces the caller's reference through ByRef, so the original list object is not
        ' changed.
        p_FlaechenStueckListe = flaechenListe

        Return flaechenListe

    End Function

End Module
End Namespace
