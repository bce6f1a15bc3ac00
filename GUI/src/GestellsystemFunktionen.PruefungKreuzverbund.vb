' Decides, for each module at the open edge of a cross-layered mounting layout, whether it can be
' extended toward the nearest roof structure, and stores the verdict in the module's
' VerlaengernMoeglich. Modules are first grouped by one coordinate. Then, depending on module
' orientation and roof-structure orientation, one of four branches probes each edge that has no
' neighbour. For such an edge the method finds the roof structure with getDachkonstruktionLautPos,
' stretches every supporting rail's rectangle toward it, and asks LiegtObjektOutOfRoofOrOnObject
' whether that strip is obstructed. Within a group the left or top pass runs over all modules
' before the opposite pass, because the second pass combines its result with the value the first
' one left.
Imports Galnelio.Dachzeichnung.Controls
Imports Galnelio.Dachzeichnung
Imports Galnelio.Helper
Imports Galnelio.Typ
Imports System.Drawing.Drawing2D
Imports Galnelio.CAD

Partial Module GestellsystemFunktionen

#Region "Kreuzverbund"

    ''' <summary>
    ''' Überprüfung auf fehlerhaft liegende Module -> verlängern möglich / nicht möglich
    ''' </summary>
    Public Sub fehlerhafteModuleAufVerlaengernPruefenKreuzverbund(ByVal p_ListeModule As List(Of PVModul), _
                                                               ByVal GrundtraegerSchienen As List(Of Controls.Rail), _
                                                               ByVal ModultraegerSchienen As List(Of Controls.Rail), _
                                                               ByVal GesamteDachkonstruktionAufDach As List(Of Controls.Dachkonstruktion), _
                                                               ByVal ModulausrichtungHochkant As Boolean, _
                                                               ByVal DachKonstruktionenAusrichtungVertikal As Boolean, _
                                                               ByVal ArtDerDachkonstruktion As Galnelio.Typ.Dachkonstruktion, _
                                                               ByVal Schienenbreite_m As Decimal, _
                                                               ByVal BreiteDachkonstruktion_m As Decimal, _
                                                               ByVal skalierungsFaktor As Single, _
                                                               ByVal RoofElemente As Galnelio.Dachzeichnung.RoofElemente, _
                                                               ByVal outofroof As System.Drawing.Region)

        ' Groups modules by exact coordinate value, so values that differ by any fraction form
        ' separate groups. SortedList keeps keys ascending, so groups are visited from the
        ' smallest to the largest coordinate. Apart from this visiting order, the grouping does
        ' not change which checks run for a module.
        Dim sortedModuleinReihen As SortedList(Of Double, List(Of PVModul)) = New SortedList(Of Double, List(Of PVModul))

        For Each elem As PVModul In p_ListeModule
            ' Portrait (Hochkant) modules are grouped by their left edge, giving columns. The Else
            ' branch groups landscape modules by their top edge, giving rows.
            If ModulausrichtungHochkant = True Then
                If (Not sortedModuleinReihen.ContainsKey(elem.Left_cm)) Then
                    ' A list is created the first time a coordinate value appears. Later modules
                    ' with the identical value are appended to it in input order.
                    sortedModuleinReihen.Add(elem.Left_cm, New List(Of PVModul))
                End If
                sortedModuleinReihen(elem.Left_cm).Add(elem)
            Else
                If (Not sortedModuleinReihen.ContainsKey(elem.Top_cm)) Then
                    sortedModuleinReihen.Add(elem.Top_cm, New List(Of PVModul))
                End If
                sortedModuleinReihen(elem.Top_cm).Add(elem)
            End If
        Next

        ' The four orientation combinations below exclude each other, so exactly one branch runs
        ' per group. The vertical-roof-structure cases probe left and right, and the horizontal
        ' cases probe top and bottom. Portrait-horizontal and landscape-vertical use
        ' direction-filtered Grundtraeger rails, while the other two use the Modultraeger rails
        ' under the module.
        For Each ModulangleichungsListe As List(Of PVModul) In sortedModuleinReihen.Values
            If ModulausrichtungHochkant = True Then
                If DachKonstruktionenAusrichtungVertikal = True Then
                    'auf linken Nachbarn prüfen
                    For Each Modul In ModulangleichungsListe
                        ' Only modules without a left neighbour are probed. Every other module
                        ' keeps whatever VerlaengernMoeglich it had before this pass.
                        If Modul.hatLinkenNachbar = False Then
                            ' Looks up the roof structure at the module's left edge, passing True,
                            ' whereas the opposite-edge lookups pass False. If no structure is
                            ' found (Nothing), the module is left unchanged.
                            Dim DkL As Controls.Dachkonstruktion = getDachkonstruktionLautPos(GesamteDachkonstruktionAufDach, Modul.Left_cm, True, DachKonstruktionenAusrichtungVertikal, ArtDerDachkonstruktion)
                            If IsNothing(DkL) = False Then
                                ' Each rail under the module is tested in turn, and each result
                                ' overwrites or combines with the value the previous rail left, so
                                ' with several rails the last one largely decides. If no rails are
                                ' returned, nothing changes.
                                For Each m As Rail In getModultraegerUnterModul(ModultraegerSchienen, Modul)
                                    If Math.Abs(m.Left_cm - DkL.left_cm) >= 0 Then
                                        ' Gap between module edge and roof structure. Example:
                                        ' Modul.Left_cm 120 and DkL.left_cm 100 give Abs(20) * 0.9
                                        ' = 18 cm.
                                        Dim Abstand As Single = Math.Abs(Modul.Left_cm - DkL.left_cm) * 0.9     '0.9 Faktor, da sonst zuweilen zu nahe an DK links
                                        ' Moves the rail's start left by the gap, then multiplies
                                        ' by 10, the scaling applied to every coordinate handed to
                                        ' LiegtObjektOutOfRoofOrOnObject. A rail at X = 125 cm
                                        ' with gap 18 gives PosX = (125 - 18) * 10 = 1070.
                                        Dim PosX As Single = (m.positionInCM.X - Abstand) * 10
                                        Dim PosY As Single = (m.positionInCM.Y) * 10

                                        ' Widens the rail by the gap, so the strip runs from the
                                        ' shifted start to the rail's original right end. A 5 cm
                                        ' rail gives (5 + 18) * 10 = 230, covering 1070 to 1300,
                                        ' that is 107 to 130 cm.
                                        Dim SizeW As Single = (m.RailSize.Width + Abstand) * 10
                                        Dim SizeH As Single = (m.RailSize.Height) * 10

                                        Dim posi As PointF = New PointF(PosX, PosY)
                                        Dim sizo As SizeF = New SizeF(SizeW, SizeH)
                                        ' False means the stretched strip is neither outside the
                                        ' roof nor on an object, so the way toward the roof
                                        ' structure is free.
                                        If LiegtObjektOutOfRoofOrOnObject(RoofElemente, New RectangleF(posi, sizo), outofroof) = False Then
                                            ' When the strip is free, an existing wegenModul is
                                            ' kept and any other value becomes
                                            ' wegenDachkonstruktion.
                                            If Modul.VerlaengernMoeglich = VerlaengerungsMoeglichkeiten.wegenModul Then
                                            Else
                                                Modul.VerlaengernMoeglich = VerlaengerungsMoeglichkeiten.wegenDachkonstruktion
                                            End If
                                        Else
                                            ' An obstructed strip forces keine, overwriting every
                                            ' earlier value, including wegenModul.
                                            Modul.VerlaengernMoeglich = VerlaengerungsMoeglichkeiten.keine
                                        End If
                                    End If
                                Next
                            End If
                        End If
                    Next

                    'auf rechten Nachbarn prüfen
                    For Each Modul In ModulangleichungsListe
                        ' Runs only after the left pass has finished for the whole group, so each
                        ' module here already carries its left-side result, which the transitions
                        ' below build on.
                        If Modul.hatRechtenNachbar = False Then
                            ' Schienenbreite_m is in metres, so multiplying by 100 converts it to
                            ' centimetres before it is subtracted. Example: Right_cm 300 with a
                            ' 0.04 m rail looks up position 296.
                            Dim DkR As Controls.Dachkonstruktion = getDachkonstruktionLautPos(GesamteDachkonstruktionAufDach, Modul.Right_cm - (Schienenbreite_m * 100), False, DachKonstruktionenAusrichtungVertikal, ArtDerDachkonstruktion)
                            If IsNothing(DkR) = False Then
                                For Each m In getModultraegerUnterModul(ModultraegerSchienen, Modul)
                                    If Math.Abs(m.Right_cm - DkR.right_cm) >= 0 Then
                                        ' Gap to the structure's right edge. Example: Right_cm 300
                                        ' and DkR.right_cm 320 give 20 * 0.9 = 18.
                                        Dim Abstand As Single = Math.Abs(Modul.Right_cm - DkR.right_cm) * 0.9     '0.9 Faktor, da sonst zuweilen zu nahe an DK links
                                        ' The start stays at the rail's own X and only the width
                                        ' grows, so the strip extends rightwards. A rail at 290 cm
                                        ' that is 5 cm wide gives 2900 and 230, that is 290 to 313
                                        ' cm.
                                        Dim PosX As Single = (m.positionInCM.X) * 10
                                        Dim PosY As Single = (m.positionInCM.Y) * 10

                                        Dim SizeW As Single = (m.RailSize.Width + Abstand) * 10
                                        Dim SizeH As Single = (m.RailSize.Height) * 10

                                        Dim posi As PointF = New PointF(PosX, PosY)  ' Achtung, bezieht sich nur auf oberes Modul -> abhängig von der Positionierung der Prüfung in der Code-Methode
                                        Dim sizo As SizeF = New SizeF(SizeW, SizeH)

                                        ' This assumes the left pass set the value; the four
                                        ' outcomes follow. If both sides are free, the result is
                                        ' wegenDachkonstruktionkeine. If the left is free and the
                                        ' right blocked, wegenDachkonstruktion stays. If the left
                                        ' is blocked and the right free, keine stays. If both are
                                        ' blocked, the result is wegenModul. A wegenModul that is
                                        ' still present survives either way.
                                        If LiegtObjektOutOfRoofOrOnObject(RoofElemente, New RectangleF(posi, sizo), outofroof) = False Then
                                            If Modul.VerlaengernMoeglich = VerlaengerungsMoeglichkeiten.wegenModul Then
                                            Else
                                                ' Reaching here with wegenDachkonstruktion means a
                                                ' free first side and now a free second side, and
                                                ' that pair is recorded as
                                                ' wegenDachkonstruktionkeine.
                                                If Modul.VerlaengernMoeglich = VerlaengerungsMoeglichkeiten.wegenDachkonstruktion Then
                                                    Modul.VerlaengernMoeglich = VerlaengerungsMoeglichkeiten.wegenDachkonstruktionkeine
                                                ElseIf Modul.VerlaengernMoeglich = VerlaengerungsMoeglichkeiten.wegenDachkonstruktionkeine Then
                                                    'wenn wegenDachkonstruktionkeine, dann auch wegenDachkonstruktionkeine beibehalten
                                                Else
                                                    ' Any other value ends as keine when the right strip
                                                    ' is free. This includes keine from a blocked left
                                                    ' strip and a value carried in from before the call.
                                                    Modul.VerlaengernMoeglich = VerlaengerungsMoeglichkeiten.keine
                                                End If
                                            End If
                                        Else
                                            ' Blocked right strip: wegenDachkonstruktion is kept
                                            ' unchanged.
                                            If Modul.VerlaengernMoeglich = VerlaengerungsMoeglichkeiten.wegenDachkonstruktion Then
                                            ElseIf Modul.VerlaengernMoeglich = VerlaengerungsMoeglichkeiten.wegenDachkonstruktionkeine Then
                                                ' A wegenDachkonstruktionkeine, for example one set
                                                ' by an earlier rail of this module, falls back to
                                                ' wegenDachkonstruktion when a later rail's strip is
                                                ' blocked.
                                                Modul.VerlaengernMoeglich = VerlaengerungsMoeglichkeiten.wegenDachkonstruktion
                                            Else
                                                ' Everything else becomes wegenModul, notably keine
                                                ' from a blocked left strip, so both sides blocked
                                                ' reads as wegenModul.
                                                Modul.VerlaengernMoeglich = VerlaengerungsMoeglichkeiten.wegenModul
                                            End If
                                        End If
                                    End If
                                Next
                            End If
                        End If
                    Next
                End If
            End If

            If ModulausrichtungHochkant = True Then
                ' Portrait modules with horizontal roof structures: each column's modules are
                ' probed upward and downward, using Grundtraeger rails instead of Modultraeger
                ' rails.
                If DachKonstruktionenAusrichtungVertikal = False Then
                    'auf oberen Nachbarn prüfen
                    For Each Modul In ModulangleichungsListe
                        If Modul.hatOberenNachbar = False Then
                            ' The lookup uses the module's top edge with True. The found
                            ' structure's top_cm(True) supplies the reference edge for the gap.
                            Dim DkO As Controls.Dachkonstruktion = getDachkonstruktionLautPos(GesamteDachkonstruktionAufDach, Modul.Top_cm, True, DachKonstruktionenAusrichtungVertikal, ArtDerDachkonstruktion)
                            If IsNothing(DkO) = False Then

                                ' Rails are selected by getGrundtraegerUnterModul for direction
                                ' OBEN with factor 1.1. An empty result leaves the module
                                ' unchanged.
                                For Each m In getGrundtraegerUnterModul(GrundtraegerSchienen, Modul, Richtung.OBEN, 1.1)

                                    If Math.Abs(m.Top_cm - DkO.top_cm(True)) >= 0 Then
                                        ' Vertical gap. Example: Top_cm 50 and top_cm(True) 30
                                        ' give 20 * 0.9 = 18.
                                        Dim Abstand As Single = Math.Abs(Modul.Top_cm - DkO.top_cm(True)) * 0.9    '0.9 Faktor, da sonst zuweilen zu nahe an DK links
                                        Dim PosX As Single = (m.positionInCM.X) * 10
                                        ' Moves the strip's top up by the gap. With the rail at Y
                                        ' = 52 cm, PosY = (52 - 18) * 10 = 340.
                                        Dim PosY As Single = (m.positionInCM.Y - Abstand) * 10

                                        Dim SizeW As Single = (m.RailSize.Width) * 10
                                        ' The height grows by the same gap, so the bottom edge
                                        ' stays at the rail's bottom while the width stays the
                                        ' rail width.
                                        Dim SizeH As Single = (m.RailSize.Height + Abstand) * 10

                                        Dim posi As PointF = New PointF(PosX, PosY)
                                        Dim sizo As SizeF = New SizeF(SizeW, SizeH)

                                        ' Same first-side rule as the left check: a free strip
                                        ' keeps wegenModul or sets wegenDachkonstruktion, and a
                                        ' blocked strip sets keine.
                                        If LiegtObjektOutOfRoofOrOnObject(RoofElemente, New RectangleF(posi, sizo), outofroof) = False Then
                                            If Modul.VerlaengernMoeglich = VerlaengerungsMoeglichkeiten.wegenModul Then
                                            Else
                                                Modul.VerlaengernMoeglich = VerlaengerungsMoeglichkeiten.wegenDachkonstruktion
                                            End If
                                        Else
                                            Modul.VerlaengernMoeglich = VerlaengerungsMoeglichkeiten.keine
                                        End If
                                    End If
                                Next
                            End If
                        End If
                    Next

                    'auf unteren Nachbarn prüfen
                    For Each Modul In ModulangleichungsListe
                        If Modul.hatUnterenNachbar = False Then
                            ' Bottom edge minus the rail width in centimetres, mirroring the
                            ' right-side lookup. Bottom_cm(True) of the result is the reference
                            ' edge.
                            Dim DkU As Controls.Dachkonstruktion = getDachkonstruktionLautPos(GesamteDachkonstruktionAufDach, Modul.Bottom_cm - (Schienenbreite_m * 100), False, DachKonstruktionenAusrichtungVertikal, ArtDerDachkonstruktion)
                            If IsNothing(DkU) = False Then
                                ' Downward Grundtraeger rails are selected via Richtung.UNTEN with
                                ' factor 1.1.
                                For Each m In getGrundtraegerUnterModul(GrundtraegerSchienen, Modul, Richtung.UNTEN, 1.1)
                                    If Math.Abs(m.Bottom_cm - DkU.Bottom_cm(True)) >= 0 Then
                                        ' Example: Bottom_cm 200 and DkU.Bottom_cm(True) 220 give
                                        ' 20 * 0.9 = 18.
                                        Dim Abstand As Single = Math.Abs(Modul.Bottom_cm - DkU.Bottom_cm(True)) * 0.9     '0.9 Faktor, da sonst zuweilen zu nahe an DK links
                                        Dim PosX As Single = (m.positionInCM.X) * 10
                                        Dim PosY As Single = (m.positionInCM.Y) * 10

                                        Dim SizeW As Single = (m.RailSize.Width) * 10
                                        ' Y stays at the rail's top and only the height grows by
                                        ' the gap, so the strip extends downward past the rail's
                                        ' bottom.
                                        Dim SizeH As Single = (m.RailSize.Height + Abstand) * 10

                                        Dim posi As PointF = New PointF(PosX, PosY)
                                        Dim sizo As SizeF = New SizeF(SizeW, SizeH)

                                        ' Same two-sided combination as the right-side check, with
                                        ' top playing the role of left and bottom the role of
                                        ' right.
                                        If LiegtObjektOutOfRoofOrOnObject(RoofElemente, New RectangleF(posi, sizo), outofroof) = False Then
                                            If Modul.VerlaengernMoeglich = VerlaengerungsMoeglichkeiten.wegenModul Then
                                            Else
                                                If Modul.VerlaengernMoeglich = VerlaengerungsMoeglichkeiten.wegenDachkonstruktion Then
                                                    Modul.VerlaengernMoeglich = VerlaengerungsMoeglichkeiten.wegenDachkonstruktionkeine
                                                ElseIf Modul.VerlaengernMoeglich = VerlaengerungsMoeglichkeiten.wegenDachkonstruktionkeine Then
                                                    'wenn wegenDachkonstruktionkeine, dann auch wegenDachkonstruktionkeine beibehalten
                                                Else
                                                    Modul.VerlaengernMoeglich = VerlaengerungsMoeglichkeiten.keine
                                                End If
                                            End If
                                        Else
                                            ' Blocked bottom strip: same fallbacks as on the right
                                            ' side, so a blocked top and a blocked bottom end as
                                            ' wegenModul.
                                            If Modul.VerlaengernMoeglich = VerlaengerungsMoeglichkeiten.wegenDachkonstruktion Then
                                            ElseIf Modul.VerlaengernMoeglich = VerlaengerungsMoeglichkeiten.wegenDachkonstruktionkeine Then
                                                Modul.VerlaengernMoeglich = VerlaengerungsMoeglichkeiten.wegenDachkonstruktion
                                            Else
                                                Modul.VerlaengernMoeglich = VerlaengerungsMoeglichkeiten.wegenModul
                                            End If
                                        End If
                                    End If
                                Next
                            End If
                        End If
                    Next
                End If
            End If

            If ModulausrichtungHochkant = False Then
                ' Landscape modules with horizontal roof structures: each row is probed upward and
                ' downward, using the Modultraeger rails under the module as in the first branch.
                If DachKonstruktionenAusrichtungVertikal = False Then
                    'auf oberen Nachbarn prüfen
                    For Each Modul In ModulangleichungsListe
                        If Modul.hatOberenNachbar = False Then
                            ' Top-edge lookup with True, as in the portrait-horizontal branch.
                            Dim DkO As Controls.Dachkonstruktion = getDachkonstruktionLautPos(GesamteDachkonstruktionAufDach, Modul.Top_cm, True, DachKonstruktionenAusrichtungVertikal, ArtDerDachkonstruktion)
                            If IsNothing(DkO) = False Then
                                ' The rails here are Modultraeger rails rather than
                                ' direction-filtered Grundtraeger rails, but the strip geometry
                                ' below matches the Grundtraeger version.
                                For Each m In getModultraegerUnterModul(ModultraegerSchienen, Modul)
                                    If Math.Abs(m.Top_cm - DkO.top_cm(True)) >= 0 Then
                                        Dim Abstand As Single = Math.Abs(Modul.Top_cm - DkO.top_cm(True)) * 0.9    '0.9 Faktor, da sonst zuweilen zu nahe an DK links
                                        Dim PosX As Single = (m.positionInCM.X) * 10
                                        ' The strip grows upward: PosY moves up by the gap and
                                        ' SizeH grows by the same amount, so the strip still ends
                                        ' at the rail's bottom.
                                        Dim PosY As Single = (m.positionInCM.Y - Abstand) * 10

                                        Dim SizeW As Single = (m.RailSize.Width) * 10
                                        Dim SizeH As Single = (m.RailSize.Height + Abstand) * 10

                                        Dim posi As PointF = New PointF(PosX, PosY)
                                        Dim sizo As SizeF = New SizeF(SizeW, SizeH)

                                        ' The top-side outcome is written here, before the bottom
                                        ' pass reads it.
                                        If LiegtObjektOutOfRoofOrOnObject(RoofElemente, New RectangleF(posi, sizo), outofroof) = False Then
                                            If Modul.VerlaengernMoeglich = VerlaengerungsMoeglichkeiten.wegenModul Then
                                            Else
                                                Modul.VerlaengernMoeglich = VerlaengerungsMoeglichkeiten.wegenDachkonstruktion
                                            End If
                                        Else
                                            ' A blocked top strip overrides any previous value
                                            ' with keine.
                                            Modul.VerlaengernMoeglich = VerlaengerungsMoeglichkeiten.keine
                                        End If
                                    End If
                                Next
                            End If
                        End If
                    Next

                    'auf unteren Nachbarn prüfen
                    For Each Modul In ModulangleichungsListe
                        If Modul.hatUnterenNachbar = False Then
                            ' The bottom lookup reduces Bottom_cm by Schienenbreite_m * 100.
                            ' Example: 200 - 4 = 196 for a 0.04 m rail.
                            Dim DkU As Controls.Dachkonstruktion = getDachkonstruktionLautPos(GesamteDachkonstruktionAufDach, Modul.Bottom_cm - (Schienenbreite_m * 100), False, DachKonstruktionenAusrichtungVertikal, ArtDerDachkonstruktion)
                            If IsNothing(DkU) = False Then
                                ' Each Modultraeger rail re-applies the bottom transition to the
                                ' value the previous rail left.
                                For Each m In getModultraegerUnterModul(ModultraegerSchienen, Modul)
                                    If Math.Abs(m.Bottom_cm - DkU.Bottom_cm(True)) >= 0 Then
                                        Dim Abstand As Single = Math.Abs(Modul.Bottom_cm - DkU.Bottom_cm(True)) * 0.9     '0.9 Faktor, da sonst zuweilen zu nahe an DK links
                                        Dim PosX As Single = (m.positionInCM.X) * 10
                                        Dim PosY As Single = (m.positionInCM.Y) * 10

                                        Dim SizeW As Single = (m.RailSize.Width) * 10
                                        ' Only the height grows, so the strip runs downward from
                                        ' the rail's top.
                                        Dim SizeH As Single = (m.RailSize.Height + Abstand) * 10

                                        Dim posi As PointF = New PointF(PosX, PosY)
                                        Dim sizo As SizeF = New SizeF(SizeW, SizeH)

                                        ' Free bottom strip: wegenModul and
                                        ' wegenDachkonstruktionkeine are kept,
                                        ' wegenDachkonstruktion becomes
                                        ' wegenDachkonstruktionkeine, and anything else becomes
                                        ' keine.
                                        If LiegtObjektOutOfRoofOrOnObject(RoofElemente, New RectangleF(posi, sizo), outofroof) = False Then
                                            If Modul.VerlaengernMoeglich = VerlaengerungsMoeglichkeiten.wegenModul Then
                                            Else
                                                If Modul.VerlaengernMoeglich = VerlaengerungsMoeglichkeiten.wegenDachkonstruktion Then
                                                    Modul.VerlaengernMoeglich = VerlaengerungsMoeglichkeiten.wegenDachkonstruktionkeine
                                                ElseIf Modul.VerlaengernMoeglich = VerlaengerungsMoeglichkeiten.wegenDachkonstruktionkeine Then
                                                    'wenn wegenDachkonstruktionkeine, dann auch wegenDachkonstruktionkeine beibehalten
                                                Else
                                                    Modul.VerlaengernMoeglich = VerlaengerungsMoeglichkeiten.keine
                                                End If
                                            End If
                                        Else
                                            ' Blocked bottom strip: wegenDachkonstruktion is kept,
                                            ' wegenDachkonstruktionkeine reverts to
                                            ' wegenDachkonstruktion, and the rest becomes
                                            ' wegenModul.
                                            If Modul.VerlaengernMoeglich = VerlaengerungsMoeglichkeiten.wegenDachkonstruktion Then
                                            ElseIf Modul.VerlaengernMoeglich = VerlaengerungsMoeglichkeiten.wegenDachkonstruktionkeine Then
                                                Modul.VerlaengernMoeglich = VerlaengerungsMoeglichkeiten.wegenDachkonstruktion
                                            Else
                                                Modul.VerlaengernMoeglich = VerlaengerungsMoeglichkeiten.wegenModul
                                            End If
                                        End If
                                    End If
                                Next
                            End If
                        End If
                    Next
                End If
            End If

            If ModulausrichtungHochkant = False Then
                ' Landscape modules with vertical roof structures: rows are probed left and right,
                ' using direction-filtered Grundtraeger rails.
                If DachKonstruktionenAusrichtungVertikal = True Then
                    'auf linken Nachbarn prüfen
                    For Each Modul In ModulangleichungsListe
                        If Modul.hatLinkenNachbar = False Then
                            ' Left-edge lookup with True. A missing structure leaves the module
                            ' untouched.
                            Dim DkL As Controls.Dachkonstruktion = getDachkonstruktionLautPos(GesamteDachkonstruktionAufDach, Modul.Left_cm, True, DachKonstruktionenAusrichtungVertikal, ArtDerDachkonstruktion)
                            If IsNothing(DkL) = False Then
                                ' Rails come from getGrundtraegerUnterModul for Richtung.LINKS
                                ' with factor 1.1.
                                For Each m In getGrundtraegerUnterModul(GrundtraegerSchienen, Modul, Richtung.LINKS, 1.1)
                                    If Math.Abs(m.Left_cm - DkL.left_cm) >= 0 Then
                                        Dim Abstand As Single = Math.Abs(Modul.Left_cm - DkL.left_cm) * 0.9   '0.9 Faktor, da sonst zuweilen zu nahe an DK links
                                        ' Same leftward strip as in the first branch: the start
                                        ' moves left by the gap and the width grows by it, both
                                        ' scaled by 10.
                                        Dim PosX As Single = (m.positionInCM.X - Abstand) * 10
                                        Dim PosY As Single = (m.positionInCM.Y) * 10

                                        Dim SizeW As Single = (m.RailSize.Width + Abstand) * 10
                                        Dim SizeH As Single = (m.RailSize.Height) * 10

                                        Dim posi As PointF = New PointF(PosX, PosY)
                                        Dim sizo As SizeF = New SizeF(SizeW, SizeH)

                                        ' A free strip keeps wegenModul or sets
                                        ' wegenDachkonstruktion. A blocked strip sets keine.
                                        If LiegtObjektOutOfRoofOrOnObject(RoofElemente, New RectangleF(posi, sizo), outofroof) = False Then
                                            If Modul.VerlaengernMoeglich = VerlaengerungsMoeglichkeiten.wegenModul Then
                                            Else
                                                Modul.VerlaengernMoeglich = VerlaengerungsMoeglichkeiten.wegenDachkonstruktion
                                            End If
                                        Else
                                            Modul.VerlaengernMoeglich = VerlaengerungsMoeglichkeiten.keine
                                        End If
                                    End If
                                Next
                            End If
                        End If
                    Next

                    'auf rechten Nachbarn prüfen
                    For Each Modul In ModulangleichungsListe
                        ' The right pass follows the whole row's left pass, mirroring the first
                        ' branch.
                        If Modul.hatRechtenNachbar = False Then
                            ' Right edge minus the rail width in centimetres, with False, as in
                            ' the portrait-vertical right check.
                            Dim DkR As Controls.Dachkonstruktion = getDachkonstruktionLautPos(GesamteDachkonstruktionAufDach, Modul.Right_cm - (Schienenbreite_m * 100), False, DachKonstruktionenAusrichtungVertikal, ArtDerDachkonstruktion)
                            If IsNothing(DkR) = False Then
                                ' Rightward Grundtraeger rails are selected via Richtung.RECHTS
                                ' with factor 1.1.
                                For Each m In getGrundtraegerUnterModul(GrundtraegerSchienen, Modul, Richtung.RECHTS, 1.1)

                                    If Math.Abs(m.Right_cm - DkR.right_cm) >= 0 Then
                                        Dim Abstand As Single = Math.Abs(Modul.Right_cm - DkR.right_cm) * 0.9    '0.9 Faktor, da sonst zuweilen zu nahe an DK links
                                        ' The strip starts at the rail's X and widens to the right
                                        ' by the gap.
                                        Dim PosX As Single = (m.positionInCM.X) * 10
                                        Dim PosY As Single = (m.positionInCM.Y) * 10

                                        Dim SizeW As Single = (m.RailSize.Width + Abstand) * 10
                                        Dim SizeH As Single = (m.RailSize.Height) * 10

                                        Dim posi As PointF = New PointF(PosX, PosY)  ' Achtung, bezieht sich nur auf oberes Modul -> abhängig von der Positionierung der Prüfung in der Code-Methode
                                        Dim sizo As SizeF = New SizeF(SizeW, SizeH)

                                        ' Free right strip: wegenDachkonstruktion becomes
                                        ' wegenDachkonstruktionkeine, wegenModul and
                                        ' wegenDachkonstruktionkeine are kept, and other values
                                        ' become keine.
                                        If LiegtObjektOutOfRoofOrOnObject(RoofElemente, New RectangleF(posi, sizo), outofroof) = False Then
                                            If Modul.VerlaengernMoeglich = VerlaengerungsMoeglichkeiten.wegenModul Then
                                            Else
                                                If Modul.VerlaengernMoeglich = VerlaengerungsMoeglichkeiten.wegenDachkonstruktion Then
                                                    Modul.VerlaengernMoeglich = VerlaengerungsMoeglichkeiten.wegenDachkonstruktionkeine
                                                ElseIf Modul.VerlaengernMoeglich = VerlaengerungsMoeglichkeiten.wegenDachkonstruktionkeine Then
                                                    'wenn wegenDachkonstruktionkeine, dann auch wegenDachkonstruktionkeine beibehalten
                                                Else
                                                    Modul.VerlaengernMoeglich = VerlaengerungsMoeglichkeiten.keine
                                                End If
                                            End If
                                        Else
                                            ' Blocked right strip: wegenDachkonstruktion is kept,
                                            ' wegenDachkonstruktionkeine reverts to
                                            ' wegenDachkonstruktion, and keine or any other value
                                            ' becomes wegenModul.
                                            If Modul.VerlaengernMoeglich = VerlaengerungsMoeglichkeiten.wegenDachkonstruktion Then
                                            ElseIf Modul.VerlaengernMoeglich = VerlaengerungsMoeglichkeiten.wegenDachkonstruktionkeine Then
                                                Modul.VerlaengernMoeglich = VerlaengerungsMoeglichkeiten.wegenDachkonstruktion
                                            Else
                                                Modul.VerlaengernMoeglich = VerlaengerungsMoeglichkeiten.wegenModul
                                            End If

                                        End If
                                    End If
                                Next
                            End If
                        End If
                    Next
                End If
            End If
        Next

    End Sub

#End Region

End Module
