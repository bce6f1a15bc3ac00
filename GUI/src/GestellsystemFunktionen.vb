' Checks, for a single-layer rail layout, whether the rails under edge modules could be lengthened
' toward the nearest roof construction element, and records the result in each module's
' VerlaengernMoeglich. A second routine marks which fastening points along the rails are used. The
' check groups modules into rows or columns. It runs one pass over modules with no neighbour on
' the start side, then a pass over those with no neighbour on the end side, and the second pass
' combines its result with the state left by the first. Each candidate extension is tested as a
' rectangle against roof elements and the out-of-roof region. The selection routine only ever sets
' Selected to True, so earlier selections remain.
Imports Galnelio
Imports Galnelio.Dachzeichnung
Imports Galnelio.Dachzeichnung.Controls

Partial Module GestellsystemFunktionen

   ''' <summary>
   ''' Prüft ob alle Module Verlängert werden können
   ''' </summary>
   ''' <param name="PvModule">Liste der PV-Module auf dem Dach</param>
   ''' <param name="BefestigungsPunkte">Liste aller Rafterpoint</param>
   ''' <param name="Schienen">Liste der Bereits gesetzten Schienen</param>
   ''' <param name="GesamteDachkonstruktionAufDach">Liste der Dachkonstruktionen auf dem Dach</param>
   ''' <param name="ModulausrichtungHochkant">Ausrichtung der Module</param>
   ''' <param name="DachKonstruktionenAusrichtungVertikal">Ausrichtung der Dachkonstruktionen zum platzieren</param>
   ''' <param name="ArtDerDachkonstruktion">Typ der Dachkonstruktion</param>
   Public Sub fehlerhafteModuleAufVerlaengernPruefenEinlagig(ByRef PvModule As List(Of PVModul), _
                             ByVal BefestigungsPunkte As List(Of RafterPoint), _
                             ByVal Schienen As List(Of Rail), _
                             ByVal GesamteDachkonstruktionAufDach As List(Of Dachkonstruktion), _
                             ByVal ModulausrichtungHochkant As Boolean, _
                             ByVal DachKonstruktionenAusrichtungVertikal As Boolean, _
                             ByVal ArtDerDachkonstruktion As Typ.Dachkonstruktion, _
                             ByVal SchienenbreiteEindimensional_m As Decimal, ByVal roofelemente As Dachzeichnung.RoofElemente, ByVal outofroof As Drawing.Region, ByVal schienenRichtungQuer As Boolean, ByVal p_endklemmenabstand_cm As Double)

      ' With no rails there is no orientation to read from Schienen(0), so no module is reset or
      ' marked.
      If Schienen.Count = 0 Then Exit Sub

      ' SortedList keeps groups in ascending coordinate order; modules group on an exact Left_cm
      ' (cross rails) or Top_cm, so values differing by a fraction form separate groups.
      Dim sorted = New SortedList(Of Double, List(Of PVModul))

      For Each iPVModul In PvModule
         ' Every module is reset here, so a state from an earlier run never feeds into the
         ' transitions below.
         iPVModul.VerlaengernMoeglich = VerlaengerungsMoeglichkeiten.undefiniert
         If schienenRichtungQuer Then
            If Not sorted.ContainsKey(iPVModul.Left_cm) Then
               sorted.Add(iPVModul.Left_cm, New List(Of PVModul))
            End If
            sorted.Item(iPVModul.Left_cm).Add(iPVModul)
         Else
            If Not sorted.ContainsKey(iPVModul.Top_cm) Then
               sorted.Add(iPVModul.Top_cm, New List(Of PVModul))
            End If
            sorted.Item(iPVModul.Top_cm).Add(iPVModul)
         End If

      Next

      For Each moduleColumnorRow As List(Of PVModul) In sorted.Values


         ' Only the first rail's orientation is read; if it is neither horizontal nor vertical,
         ' every module stays undefiniert.
         If Schienen(0).istHorizontal Then

            For Each module1 As PVModul In moduleColumnorRow
               ' Only modules with no left neighbour can get a rail extended to the left.
               If module1.hatLinkenNachbar Then Continue For
               ' The lookup uses the left edge of the group's first module, not module1, so all
               ' modules in the group are measured against the same construction element.
               Dim nearestDachkonstruktion = getDachkonstruktionLautPos(GesamteDachkonstruktionAufDach, moduleColumnorRow(0).Left_cm, True, DachKonstruktionenAusrichtungVertikal, ArtDerDachkonstruktion)
               If nearestDachkonstruktion Is Nothing Then Continue For

               For Each schiene As Rail In getModultraegerUnterModul(Schienen, module1)
                  ' A rail already ending within 1.5 cm of the construction element is skipped and
                  ' leaves the state unchanged.
                  If Math.Abs(schiene.Left_cm - nearestDachkonstruktion.left_cm) < 1.5 Then Continue For
                  ' Extension length is the gap from module edge to construction minus the end
                  ' clamp distance, e.g. module at 120, construction at 100 and clamp 5 give 15; a
                  ' gap below the clamp distance gives a negative value and a shorter test
                  ' rectangle.
                  Dim differenz As Single = CSng(Math.Abs(module1.Left_cm - nearestDachkonstruktion.left_cm) - p_endklemmenabstand_cm)
                  ' Coordinates are scaled by 10 for the roof element test; a left extension
                  ' starts the rectangle differenz earlier, e.g. X 130 with differenz 15 gives
                  ' 1150.
                  Dim pos1 As PointF = New PointF((schiene.positionInCM.X - differenz) * 10, schiene.positionInCM.Y * 10)
                  ' Width is scaled by 9.9 instead of 10, so the test rectangle stays slightly
                  ' short of the full extended length, e.g. (200 + 15) * 9.9 = 2128.5 rather than
                  ' 2150.
                  Dim size = New SizeF(CSng((schiene.RailSize.Width + differenz) * 9.9), schiene.RailSize.Height * 10)
                  If Not LiegtObjektOutOfRoofOrOnObject(roofelemente, New RectangleF(pos1, size), outofroof) Then
                     ' Once NichtMöglich or a blocked left side is set, a later free rail never lifts it.
                     If module1.VerlaengernMoeglich = VerlaengerungsMoeglichkeiten.NichtMöglich OrElse module1.VerlaengernMoeglich = VerlaengerungsMoeglichkeiten.rechtsLeidlichGeht Then Continue For
                     module1.VerlaengernMoeglich = VerlaengerungsMoeglichkeiten.linksErlaubt
                  Else
                     'sollte RR überschreiten oder ein Hindernis fällt unter das Modul
                     module1.VerlaengernMoeglich = VerlaengerungsMoeglichkeiten.rechtsLeidlichGeht
                     ' A blocked left extension leaves the module as possibly extendable only to
                     ' the right, which the right pass then confirms or turns into NichtMöglich.
                     Continue For
                  End If

               Next

            Next

            For Each module1 As PVModul In moduleColumnorRow
               If module1.hatRechtenNachbar Then Continue For
               ' The search point is the group's first module right edge moved inward by the rail
               ' width, converted from metres to cm by the factor 100.
               Dim nearestDachkonstruktion = getDachkonstruktionLautPos(GesamteDachkonstruktionAufDach, moduleColumnorRow(0).Right_cm - CSng(SchienenbreiteEindimensional_m * 100), False, DachKonstruktionenAusrichtungVertikal, ArtDerDachkonstruktion)
               If nearestDachkonstruktion Is Nothing Then Continue For

               For Each schiene As Rail In getModultraegerUnterModul(Schienen, module1)
                  ' Same 1.5 cm tolerance as the left pass, measured on right edges.
                  If Math.Abs(schiene.Right_cm - nearestDachkonstruktion.right_cm) < 1.5 Then Continue For
                  Dim differenz As Single = CSng(Math.Abs(module1.Right_cm - nearestDachkonstruktion.right_cm) - p_endklemmenabstand_cm)
                  ' A right extension keeps the rail's start point and only widens the rectangle.
                  Dim pos1 As PointF = New PointF(schiene.positionInCM.X * 10, schiene.positionInCM.Y * 10)
                  Dim size = New SizeF(CSng((schiene.RailSize.Width + differenz) * 9.9), schiene.RailSize.Height * 10)
                  ' Free right side: NichtMöglich stays, a left result (linksErlaubt or
                  ' linksLeidlichGeht) becomes linksLeidlichGeht, anything else becomes
                  ' rechtsLeidlichGeht; blocked right side: linksErlaubt stays, linksLeidlichGeht
                  ' becomes linksErlaubt, anything else becomes NichtMöglich.
                  If Not LiegtObjektOutOfRoofOrOnObject(roofelemente, New RectangleF(pos1, size), outofroof) Then
                     If module1.VerlaengernMoeglich = VerlaengerungsMoeglichkeiten.NichtMöglich Then Continue For
                     ' Transitions run once per rail, so with two rails under a module at
                     ' linksErlaubt, a free then a blocked rail give linksLeidlichGeht and then
                     ' linksErlaubt again.
                     If module1.VerlaengernMoeglich = VerlaengerungsMoeglichkeiten.linksErlaubt OrElse module1.VerlaengernMoeglich = VerlaengerungsMoeglichkeiten.linksLeidlichGeht Then
                        module1.VerlaengernMoeglich = VerlaengerungsMoeglichkeiten.linksLeidlichGeht
                     Else
                        module1.VerlaengernMoeglich = VerlaengerungsMoeglichkeiten.rechtsLeidlichGeht
                     End If

                  Else
                     'sollte RR überschreiten oder ein Hindernis fällt unter das Modul
                     If module1.VerlaengernMoeglich = VerlaengerungsMoeglichkeiten.linksErlaubt Then Continue For
                     If module1.VerlaengernMoeglich = VerlaengerungsMoeglichkeiten.linksLeidlichGeht Then
                        'nur links kann erlaubt werden
                        module1.VerlaengernMoeglich = VerlaengerungsMoeglichkeiten.linksErlaubt
                     Else
                        'weiter als aktuell soll es nicht gehen
                        module1.VerlaengernMoeglich = VerlaengerungsMoeglichkeiten.NichtMöglich
                     End If

                  End If

               Next
            Next

         ElseIf Schienen(0).IstVertikal Then


            ' Vertical rails mirror the horizontal case with top as start side and bottom as end
            ' side, using the oberhalb and unterhalb states; here the lookup uses module1's own
            ' edge rather than the group's first module.
            For Each module1 As PVModul In moduleColumnorRow
               If module1.hatOberenNachbar Then Continue For
               Dim nearestDachkonstruktion = getDachkonstruktionLautPos(GesamteDachkonstruktionAufDach, module1.Top_cm, True, DachKonstruktionenAusrichtungVertikal, ArtDerDachkonstruktion)
               If nearestDachkonstruktion Is Nothing Then Continue For

               For Each schiene As Rail In getModultraegerUnterModul(Schienen, module1)
                  ' Same 1.5 cm tolerance, measured on top edges.
                  If Math.Abs(schiene.Top_cm - nearestDachkonstruktion.top_cm(True)) < 1.5 Then Continue For
                  Dim differenz As Single = CSng(Math.Abs(module1.Top_cm - nearestDachkonstruktion.top_cm(True)) - p_endklemmenabstand_cm)
                  ' An upward extension moves the rectangle's Y back by differenz and grows its
                  ' height by the same amount.
                  Dim pos1 As PointF = New PointF(schiene.positionInCM.X * 10, (schiene.positionInCM.Y - differenz) * 10)
                  Dim size = New SizeF(schiene.RailSize.Width * 10, CSng((schiene.RailSize.Height + differenz) * 9.9))
                  If Not LiegtObjektOutOfRoofOrOnObject(roofelemente, New RectangleF(pos1, size), outofroof) Then
                     If module1.VerlaengernMoeglich = VerlaengerungsMoeglichkeiten.NichtMöglich OrElse module1.VerlaengernMoeglich = VerlaengerungsMoeglichkeiten.unterhalbLeidlichGeht Then Continue For
                     module1.VerlaengernMoeglich = VerlaengerungsMoeglichkeiten.oberhalbErlaubt
                  Else
                     'sollte RR überschreiten oder ein Hindernis fällt unter das Modul
                     module1.VerlaengernMoeglich = VerlaengerungsMoeglichkeiten.unterhalbLeidlichGeht
                     Continue For
                  End If

               Next

            Next

            ' Bottom pass follows the same transition table as the right pass, with oberhalb in
            ' place of links and unterhalb in place of rechts.
            For Each module1 As PVModul In moduleColumnorRow
               If module1.hatUnterenNachbar Then Continue For
               ' Unlike the right pass, module1's own bottom edge, moved up by the rail width, is
               ' the search point.
               Dim nearestDachkonstruktion = getDachkonstruktionLautPos(GesamteDachkonstruktionAufDach, module1.Bottom_cm - CSng(SchienenbreiteEindimensional_m * 100), False, DachKonstruktionenAusrichtungVertikal, ArtDerDachkonstruktion)
               If nearestDachkonstruktion Is Nothing Then Continue For

               For Each schiene As Rail In getModultraegerUnterModul(Schienen, module1)
                  If Math.Abs(schiene.Bottom_cm - nearestDachkonstruktion.Bottom_cm(True)) < 1.5 Then Continue For
                  Dim differenz As Single = CSng(Math.Abs(module1.Bottom_cm - nearestDachkonstruktion.Bottom_cm(True)) - p_endklemmenabstand_cm)
                  ' A downward extension keeps the rail's start point and only grows the height.
                  Dim pos1 As PointF = New PointF(schiene.positionInCM.X * 10, schiene.positionInCM.Y * 10)
                  Dim size = New SizeF(schiene.RailSize.Width * 10, CSng((schiene.RailSize.Height + differenz) * 9.9))
                  If Not LiegtObjektOutOfRoofOrOnObject(roofelemente, New RectangleF(pos1, size), outofroof) Then
                     If module1.VerlaengernMoeglich = VerlaengerungsMoeglichkeiten.NichtMöglich Then Continue For
                     If module1.VerlaengernMoeglich = VerlaengerungsMoeglichkeiten.oberhalbErlaubt OrElse module1.VerlaengernMoeglich = VerlaengerungsMoeglichkeiten.oberhalbLeidlichGeht Then
                        module1.VerlaengernMoeglich = VerlaengerungsMoeglichkeiten.oberhalbLeidlichGeht
                     Else
                        module1.VerlaengernMoeglich = VerlaengerungsMoeglichkeiten.unterhalbLeidlichGeht
                     End If

                  Else
                     'sollte RR überschreiten oder ein Hindernis fällt unter das Modul
                     If module1.VerlaengernMoeglich = VerlaengerungsMoeglichkeiten.oberhalbErlaubt Then Continue For
                     If module1.VerlaengernMoeglich = VerlaengerungsMoeglichkeiten.oberhalbLeidlichGeht Then
                        'nur oberhalb kann erlaubt werden
                        module1.VerlaengernMoeglich = VerlaengerungsMoeglichkeiten.oberhalbErlaubt
                     Else
                        'weiter als aktuell soll es nicht gehen
                        module1.VerlaengernMoeglich = VerlaengerungsMoeglichkeiten.NichtMöglich
                     End If

                  End If

               Next
            Next
         End If

      Next

   End Sub


   ''' <summary>
   ''' Sets Selected on fastening points under the rails: p_jedeXDK = 1 selects every point, 2 or
   ''' more thins interior points with an offset between neighbouring rail rows, and 0 or negative
   ''' selects nothing.
   ''' </summary>
   Public Sub selectiereBfpZickZack(ByRef BefestigungsPunkte As List(Of RafterPoint), ByVal Schienen As List(Of Rail), ByVal DachKonstruktionen As List(Of Dachkonstruktion), ByVal p_jedeXDK As Integer)
      If Schienen.Count <= 0 Then Exit Sub
      If p_jedeXDK = 1 Then
         'jede ist das gewünschte Ergebnis, also sind automatisch alle selektiert

         For Each bfp In BefestigungsPunkte
            bfp.Selected = True
         Next

      ElseIf p_jedeXDK >= 2 Then
         'es sollen zwischen den DKs bfp übrig bleiben in einem Rhythmus von jedeXDK bfp je eine Schiene verlegt wird
         'zickzack um Schienen zu sparen

         Dim sortedSchienen As Dictionary(Of Single, List(Of Rail)) = New Dictionary(Of Single, List(Of Rail))
         Dim sortedRafterpoints As List(Of RafterPoint)
         Dim sortedSchienenWithAsadRafterpoints As List(Of Rail) = New List(Of Rail)
         Dim myFirstAndLast As List(Of Single) = New List(Of Single)

         ' Rails are grouped into rows by their rounded cross coordinate (Top_cm for horizontal
         ' rails), each row ordered along the rail and the rows ordered by key; only Schienen(0)
         ' decides orientation.
         If Schienen(0).istHorizontal Then
            sortedSchienen = Schienen.OrderBy(Function(c) c.Left_cm).GroupBy(Function(c) Math.Round(c.Top_cm, 0)).OrderBy(Function(cs) cs.Key).ToDictionary(Function(v) CSng(v.Key), Function(w) w.ToList)
         ElseIf Schienen(0).IstVertikal Then
            sortedSchienen = Schienen.OrderBy(Function(c) c.Top_cm).GroupBy(Function(c) Math.Round(c.Left_cm, 0)).OrderBy(Function(cs) cs.Key).ToDictionary(Function(v) CSng(v.Key), Function(w) w.ToList)
         End If

         ' Takes the smallest and largest row key; with a single row the same key appears twice
         ' and its rails are listed twice, which only re-selects the same points.
         myFirstAndLast.AddRange(From zw In sortedSchienen.Keys.OrderBy(Function(t) t) Take 1 Select zw)
         myFirstAndLast.AddRange(From zw In sortedSchienen.Keys.OrderByDescending(Function(t) t) Take 1 Select zw)


         For Each mySchieneSortenFirstAndLast As Single In myFirstAndLast
            sortedSchienenWithAsadRafterpoints.AddRange(sortedSchienen(mySchieneSortenFirstAndLast))
         Next

         ' keepCounter is the row index in ascending key order, and its parity chooses the pattern
         ' below.
         For keepCounter = 0 To sortedSchienen.Keys.Count - 1
            Dim mySortedSchienen = sortedSchienen.Keys(keepCounter)
            For Each schiene As Rail In sortedSchienen(mySortedSchienen)

               ' Points within tolerance 0.2 of the rail, kept in BefestigungsPunkte order; first
               ' and last below refer to that order, not to position along the rail.
               sortedRafterpoints = BefestigungsPunkte.Where(Function(x) (schiene.schiene_an_position(x, 0.2))).ToList
               For rafterpointCounter = 0 To sortedRafterpoints.Count - 1
                  ' Both ends of every rail's point list are always selected.
                  If rafterpointCounter = 0 Or rafterpointCounter = sortedRafterpoints.Count - 1 Then
                     sortedRafterpoints(rafterpointCounter).Selected = True
                  Else
                     ' Even rows select indices with i Mod X = 1, odd rows those with i Mod X = 0;
                     ' with X = 2 and five points an even row selects 0, 1, 3, 4 and an odd row 0,
                     ' 2, 4, giving the zigzag.
                     If keepCounter Mod 2 = 0 Then
                        'even number
                        If rafterpointCounter Mod p_jedeXDK = 1 Then
                           sortedRafterpoints(rafterpointCounter).Selected = True
                        End If
                     Else
                        'odd number
                        If rafterpointCounter Mod p_jedeXDK = 0 Then
                           sortedRafterpoints(rafterpointCounter).Selected = True
                        End If
                     End If
                  End If
               Next

            Next

         Next

         ' In the outermost rows every fastening point is selected, whatever the thinning pattern
         ' chose.
         For Each schiene As Rail In sortedSchienenWithAsadRafterpoints
            sortedRafterpoints = BefestigungsPunkte.Where(Function(x) schiene.schiene_an_position(x, 0.2)).ToList
            For Each rafterpoint In sortedRafterpoints
               rafterpoint.Selected = True
            Next
         Next

      End If

   End Sub


End Module
