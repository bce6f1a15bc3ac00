' Extends the support rails of a PV module field toward the nearest roof construction member in
' one requested direction, for the cross-bond mounting layout. The routine groups the modules into
' rows by a shared edge coordinate. It then picks one of four branches from the module orientation
' and the roof construction orientation. Two branches lengthen the module-carrier rails after
' setzeGrundSchienenParalellZurDk has handled the base rails, and the other two lengthen the base
' rails directly. Rails are changed in place, the optional module field accumulates the added
' length per side in millimetres, and the affected modules are appended to the caller's
' per-direction lists.
Imports Galnelio.Dachzeichnung
Imports Galnelio.Dachzeichnung.Controls
Imports Galnelio.Typ
Imports Galnelio.Lastberechnung
Imports Galnelio.Helper

Partial Friend Module GestellsystemFunktionen

#Region "Schienenverlängerung"
    ''' <summary>
    ''' NoInlining stops the JIT from inlining this routine. Nothing is returned. The results are
    ''' the changed Rail objects that were passed in, the four caller-owned lists (only appended to,
    ''' never cleared) and the optional field's NachSchienenVerlaengerung_mm counters. A row whose
    ''' construction lookup returns Nothing is left untouched and is not listed.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)> _
    Public Sub UeberkragungKoriegierenKreuzverbund(ByVal p_ListeModule As List(Of PVModul), ByVal p_Richtung As Galnelio.Typ.Richtung,
                                                   ByVal GrundtraegerSchienen As List(Of Rail), ByVal ModultraegerSchienen As List(Of Rail),
                                                   ByVal GesamteDachkonstruktionAufDach As List(Of Galnelio.Dachzeichnung.Controls.Dachkonstruktion), ByVal ModulausrichtungHochkant As Boolean,
                                                   ByVal DachKonstruktionenAusrichtungVertikal As Boolean, ByVal ArtDerDachkonstruktion As Galnelio.Typ.Dachkonstruktion,
                                                   ByVal Schienenbreite_m As Decimal, ByVal BreiteDachkonstruktion_m As Decimal, ByVal skalierungsFaktor As Single, ByVal RoofElemente As Galnelio.Dachzeichnung.RoofElemente,
                                                   ByVal nachLinksVerlaengertePvms As List(Of PVModul), ByVal nachRechtsVerlaengertePvms As List(Of PVModul),
                                                   ByVal nachUntenVerlaengertePvms As List(Of PVModul), ByVal nachObenVerlaengertePvms As List(Of PVModul),
                                                   Optional p_betroffenesModulfeld As Galnelio.Dachzeichnung.Controls.ModulField = Nothing)


        'Die Pvms im Array den Reihen nach ordnen
        Dim Rows As New SortedList(Of Double, List(Of PVModul))

        ' Portrait modules are keyed by Left_cm and landscape ones by Top_cm. Keys must match
        ' exactly, so modules whose coordinate differs even by a fraction form separate groups.
        ' The SortedList makes the loop below visit groups in ascending coordinate order, and each
        ' group keeps the input order of its modules.
        For Each Modul As PVModul In p_ListeModule
            If ModulausrichtungHochkant Then
                If Not Rows.ContainsKey(Modul.Left_cm) Then
                    Rows.Add(Modul.Left_cm, New List(Of PVModul))
                End If
                Rows(Modul.Left_cm).Add(Modul)
            Else
                If Not Rows.ContainsKey(Modul.Top_cm) Then
                    Rows.Add(Modul.Top_cm, New List(Of PVModul))
                End If
                Rows(Modul.Top_cm).Add(Modul)
            End If
        Next


        ' An empty module list yields no groups, and the routine then does nothing. Every group is
        ' created together with its first module, so Reihe(0) always exists. Only Reihe(0)'s
        ' neighbour flags and edges are consulted, so the whole group is extended according to its
        ' first module.
        For Each Reihe As List(Of PVModul) In Rows.Values

            ' Portrait modules on vertical constructions: module-carrier rails are stretched
            ' sideways, but only when the group's first module has no neighbour on the requested
            ' side.
            If ModulausrichtungHochkant AndAlso DachKonstruktionenAusrichtungVertikal = True Then
                If Not Reihe(0).hatLinkenNachbar AndAlso p_Richtung = Richtung.LINKS Then
                    ' The left edge of the group is probed with True. The right-side lookup below
                    ' passes False and moves the probe point inward by the rail width, where
                    ' Schienenbreite_m * 100 turns metres into centimetres.
                    Dim Dk As Galnelio.Dachzeichnung.Controls.Dachkonstruktion = getDachkonstruktionLautPos(GesamteDachkonstruktionAufDach, Reihe(0).Left_cm, True, DachKonstruktionenAusrichtungVertikal, ArtDerDachkonstruktion)
                    If Not Dk Is Nothing Then
                        ' Runs before any carrier rail is touched, so the base rails have already
                        ' been handled by setzeGrundSchienenParalellZurDk when stretching starts.
                        ' The final 0 is the same in every call of it in this routine.
                        Call setzeGrundSchienenParalellZurDk(Dk, Reihe, GrundtraegerSchienen, Schienenbreite_m, BreiteDachkonstruktion_m, skalierungsFaktor, RoofElemente, DachKonstruktionenAusrichtungVertikal, 0)
                        'ModuleSchienen nach links verlängern
                        For Each Modul As PVModul In Reihe
                            For Each MTS As Rail In getModultraegerUnterModul(ModultraegerSchienen, Modul)
                                ' A carrier rail is extended when the construction's left edge
                                ' lies left of the rail or within 1 cm of it. Example: module
                                ' Left_cm 250, Dk.left_cm 180 and a rail at X 250 with width 400
                                ' give VersatzX_cm 70. The rail then moves to X 180 with width
                                ' 470, and its right end stays at 650.
                                If Dk.left_cm < MTS.Left_cm OrElse Math.Abs(MTS.Left_cm - Dk.left_cm) < 1 Then
                                    ' The offset runs from the module's left edge to the
                                    ' construction's left edge, not from the rail's own end.
                                    Dim VersatzX_cm As Single = Math.Abs(Modul.Left_cm - Dk.left_cm)
                                    'Position einer Schiene verändern
                                    MTS.positionInCM = New PointF(MTS.positionInCM.X - VersatzX_cm, MTS.positionInCM.Y)
                                    MTS.RailSize = New SizeF(MTS.RailSize.Width + VersatzX_cm, MTS.RailSize.Height)
                                    ' This value changes once per extended rail, so two rails
                                    ' extended by 70 cm shift it by 1400 mm.
                                    If Not p_betroffenesModulfeld Is Nothing Then p_betroffenesModulfeld.LeftNachSchienenVerlaengerung_mm -= VersatzX_cm * 10
                                End If
                            Next
                        Next
                        ' The whole group is recorded as soon as a construction was found, whether
                        ' or not any of its rails passed the test above.
                        nachLinksVerlaengertePvms.AddRange(Reihe)
                    End If
                End If
                If Not Reihe(0).hatRechtenNachbar AndAlso p_Richtung = Richtung.RECHTS Then
                    Dim Dk As Galnelio.Dachzeichnung.Controls.Dachkonstruktion = getDachkonstruktionLautPos(GesamteDachkonstruktionAufDach, Reihe(0).Right_cm - (Schienenbreite_m * 100), False, DachKonstruktionenAusrichtungVertikal, ArtDerDachkonstruktion)
                    If Not Dk Is Nothing Then
                        Call setzeGrundSchienenParalellZurDk(Dk, Reihe, GrundtraegerSchienen, Schienenbreite_m, BreiteDachkonstruktion_m, skalierungsFaktor, RoofElemente, DachKonstruktionenAusrichtungVertikal, 0)
                        'ModuleSchienen nach rechts verlängern
                        For Each Modul As PVModul In Reihe
                            For Each MTS As Rail In getModultraegerUnterModul(ModultraegerSchienen, Modul)
                                ' Mirror of the left case: the rail's right end is compared with
                                ' the construction's right edge. A rail that ends short of that
                                ' edge, or within 1 cm of it, is widened.
                                If MTS.Right_cm < Dk.right_cm OrElse Math.Abs(MTS.Right_cm - Dk.right_cm) < 1 Then
                                    ' Only the width grows, because the rail extends rightward
                                    ' from an unchanged origin. Example: module Right_cm 600 and
                                    ' Dk.right_cm 640 add 40 cm of width and raise
                                    ' RightNachSchienenVerlaengerung_mm by 400.
                                    Dim VersatzX_cm As Single = Math.Abs(Modul.Right_cm - Dk.right_cm)
                                    'Größe der Schiene verändern
                                    MTS.RailSize = New SizeF(MTS.RailSize.Width + VersatzX_cm, MTS.RailSize.Height)
                                    If Not p_betroffenesModulfeld Is Nothing Then p_betroffenesModulfeld.RightNachSchienenVerlaengerung_mm += VersatzX_cm * 10
                                End If
                            Next
                        Next
                        nachRechtsVerlaengertePvms.AddRange(Reihe)
                    End If
                End If

            ElseIf ModulausrichtungHochkant AndAlso DachKonstruktionenAusrichtungVertikal = False Then
                'Grundträger nach oben verlängern
                If p_Richtung = Richtung.OBEN Then
                    ' Portrait modules on horizontal constructions: base rails are stretched
                    ' upward, with no neighbour check and no setzeGrundSchienenParalellZurDk call.
                    ' The probe point is the group's top edge.
                    Dim Dk As Galnelio.Dachzeichnung.Controls.Dachkonstruktion = getDachkonstruktionLautPos(GesamteDachkonstruktionAufDach, Reihe(0).Top_cm, True, DachKonstruktionenAusrichtungVertikal, ArtDerDachkonstruktion)
                    If Not Dk Is Nothing Then
                        For Each Modul As PVModul In Reihe
                            ' Base rails are fetched per module, with the requested direction and
                            ' the value 1.1 passed through to getGrundtraegerUnterModul.
                            For Each Gtr As Rail In getGrundtraegerUnterModul(GrundtraegerSchienen, Modul, p_Richtung, 1.1)
                                ' A base rail is skipped when its top is already within 1 cm of
                                ' the construction's top. Example: module Top_cm 300 and
                                ' Dk.top_cm(True) 260 give 40. The rail origin moves up 40 cm, its
                                ' height grows by 40, and TopNachSchienenVerlaengerung_mm drops by
                                ' 400.
                                If Math.Abs(Gtr.Top_cm - Dk.top_cm(True)) > 1 Then
                                    Dim VersatzY_cm As Single = Math.Abs(Modul.Top_cm - Dk.top_cm(True))
                                    'Position einer Schiene verändern
                                    Gtr.positionInCM = New PointF(Gtr.positionInCM.X, Gtr.positionInCM.Y - VersatzY_cm)
                                    Gtr.RailSize = New SizeF(Gtr.RailSize.Width, Gtr.RailSize.Height + VersatzY_cm)
                                    If Not p_betroffenesModulfeld Is Nothing Then p_betroffenesModulfeld.TopNachSchienenVerlaengerung_mm -= VersatzY_cm * 10
                                End If
                            Next
                        Next
                        nachObenVerlaengertePvms.AddRange(Reihe)
                    End If
                End If
                'Grundträger nach unten verlängern
                If p_Richtung = Richtung.UNTEN Then
                    ' The downward probe uses the bottom edge minus the rail width, as on the
                    ' right side. Only the height grows, so the rail's top stays where it was.
                    Dim Dk As Galnelio.Dachzeichnung.Controls.Dachkonstruktion = getDachkonstruktionLautPos(GesamteDachkonstruktionAufDach, Reihe(0).Bottom_cm - (Schienenbreite_m * 100), False, DachKonstruktionenAusrichtungVertikal, ArtDerDachkonstruktion)
                    If Not Dk Is Nothing Then
                        For Each Modul As PVModul In Reihe
                            For Each Gtr As Rail In getGrundtraegerUnterModul(GrundtraegerSchienen, Modul, p_Richtung, 1.1)
                                If Math.Abs(Gtr.Bottom_cm - Dk.Bottom_cm(True)) > 1 Then
                                    Dim VersatzY_cm As Single = Math.Abs(Modul.Bottom_cm - Dk.Bottom_cm(True))
                                    Gtr.RailSize = New SizeF(Gtr.RailSize.Width, Gtr.RailSize.Height + VersatzY_cm)
                                    If Not p_betroffenesModulfeld Is Nothing Then p_betroffenesModulfeld.BottomNachSchienenVerlaengerung_mm += VersatzY_cm * 10
                                End If
                            Next
                        Next
                        nachUntenVerlaengertePvms.AddRange(Reihe)
                    End If
                End If

            ElseIf Not ModulausrichtungHochkant AndAlso Not DachKonstruktionenAusrichtungVertikal Then
                'Nach Oben verlängern
                If Not Reihe(0).hatOberenNachbar AndAlso p_Richtung = Richtung.OBEN Then
                    ' Landscape modules on horizontal constructions: the portrait/vertical flow
                    ' turned by 90 degrees. It checks the first module's upper and lower
                    ' neighbours and stretches the carrier rails vertically.
                    Dim Dk As Galnelio.Dachzeichnung.Controls.Dachkonstruktion = getDachkonstruktionLautPos(GesamteDachkonstruktionAufDach, Reihe(0).Top_cm, True, DachKonstruktionenAusrichtungVertikal, ArtDerDachkonstruktion)
                    If Not Dk Is Nothing Then
                        Call setzeGrundSchienenParalellZurDk(Dk, Reihe, GrundtraegerSchienen, Schienenbreite_m, BreiteDachkonstruktion_m, skalierungsFaktor, RoofElemente, DachKonstruktionenAusrichtungVertikal, 0)
                        'ModuleSchienen nach oben verlängern
                        For Each Modul As PVModul In Reihe
                            For Each MTS As Rail In getModultraegerUnterModul(ModultraegerSchienen, Modul)
                                ' A rail is extended when the construction's top lies above the
                                ' rail's top or within 1 cm of it. It moves up and grows by the
                                ' module-to-construction distance, so its bottom end stays fixed.
                                If Dk.top_cm(True) < MTS.Top_cm OrElse Math.Abs(MTS.Top_cm - Dk.top_cm(True)) < 1 Then
                                    Dim VersatzY_cm As Single = Math.Abs(Modul.Top_cm - Dk.top_cm(True))
                                    MTS.positionInCM = New PointF(MTS.positionInCM.X, MTS.positionInCM.Y - VersatzY_cm)
                                    MTS.RailSize = New SizeF(MTS.RailSize.Width, MTS.RailSize.Height + VersatzY_cm)
                                    If Not p_betroffenesModulfeld Is Nothing Then p_betroffenesModulfeld.TopNachSchienenVerlaengerung_mm -= VersatzY_cm * 10
                                End If
                            Next
                        Next
                        nachObenVerlaengertePvms.AddRange(Reihe)
                    End If
                End If
                'Nach Unten verlängern
                If Not Reihe(0).hatUnterenNachbar AndAlso p_Richtung = Richtung.UNTEN Then
                    Dim Dk As Galnelio.Dachzeichnung.Controls.Dachkonstruktion = getDachkonstruktionLautPos(GesamteDachkonstruktionAufDach, Reihe(0).Bottom_cm - (Schienenbreite_m * 100), False, DachKonstruktionenAusrichtungVertikal, ArtDerDachkonstruktion)
                    If Not Dk Is Nothing Then
                        Call setzeGrundSchienenParalellZurDk(Dk, Reihe, GrundtraegerSchienen, Schienenbreite_m, BreiteDachkonstruktion_m, skalierungsFaktor, RoofElemente, DachKonstruktionenAusrichtungVertikal, 0)
                        'ModuleSchienen nach unten verlängern
                        For Each Modul As PVModul In Reihe
                            For Each MTS As Rail In getModultraegerUnterModul(ModultraegerSchienen, Modul)
                                ' Bottom counterpart: a rail ending above the construction's
                                ' bottom, or within 1 cm of it, grows in height only.
                                ' BottomNachSchienenVerlaengerung_mm rises by ten times the
                                ' offset, converting centimetres to millimetres.
                                If MTS.Bottom_cm < Dk.Bottom_cm(True) OrElse Math.Abs(MTS.Bottom_cm - Dk.Bottom_cm(True)) < 1 Then
                                    Dim VersatzY_cm As Single = Math.Abs(Modul.Bottom_cm - Dk.Bottom_cm(True))
                                    MTS.RailSize = New SizeF(MTS.RailSize.Width, MTS.RailSize.Height + VersatzY_cm)
                                    If Not p_betroffenesModulfeld Is Nothing Then p_betroffenesModulfeld.BottomNachSchienenVerlaengerung_mm += VersatzY_cm * 10
                                End If
                            Next
                        Next
                        nachUntenVerlaengertePvms.AddRange(Reihe)
                    End If
                End If
            ElseIf Not ModulausrichtungHochkant AndAlso DachKonstruktionenAusrichtungVertikal Then
                'Grundträger nach links verlängern
                If p_Richtung = Richtung.LINKS Then
                    ' Landscape modules on vertical constructions: base rails are stretched left
                    ' or right with no neighbour check. This mirrors the portrait/horizontal
                    ' branch sideways.
                    Dim Dk As Galnelio.Dachzeichnung.Controls.Dachkonstruktion = getDachkonstruktionLautPos(GesamteDachkonstruktionAufDach, Reihe(0).Left_cm, True, DachKonstruktionenAusrichtungVertikal, ArtDerDachkonstruktion)
                    If Not Dk Is Nothing Then
                        For Each Modul As PVModul In Reihe
                            For Each Gtr As Rail In getGrundtraegerUnterModul(GrundtraegerSchienen, Modul, p_Richtung, 1.1)
                                ' A rail is skipped when its left end is within 1 cm of the
                                ' construction's left edge. Otherwise it shifts left and widens by
                                ' the module-to-construction distance, keeping its right end
                                ' fixed.
                                If Math.Abs(Gtr.Left_cm - Dk.left_cm) > 1 Then
                                    Dim VersatzX_cm As Single = Math.Abs(Modul.Left_cm - Dk.left_cm)
                                    'Position einer Schiene verändern
                                    Gtr.positionInCM = New PointF(Gtr.positionInCM.X - VersatzX_cm, Gtr.positionInCM.Y)
                                    Gtr.RailSize = New SizeF(Gtr.RailSize.Width + VersatzX_cm, Gtr.RailSize.Height)
                                    If Not p_betroffenesModulfeld Is Nothing Then p_betroffenesModulfeld.LeftNachSchienenVerlaengerung_mm -= VersatzX_cm * 10
                                End If
                            Next
                        Next
                        nachLinksVerlaengertePvms.AddRange(Reihe)
                    End If
                End If
                'Grundträger nach rechts verlängern
                If p_Richtung = Richtung.RECHTS Then
                    Dim Dk As Galnelio.Dachzeichnung.Controls.Dachkonstruktion = getDachkonstruktionLautPos(GesamteDachkonstruktionAufDach, Reihe(0).Right_cm - (Schienenbreite_m * 100), False, DachKonstruktionenAusrichtungVertikal, ArtDerDachkonstruktion)
                    If Not Dk Is Nothing Then
                        For Each Modul As PVModul In Reihe
                            For Each Gtr As Rail In getGrundtraegerUnterModul(GrundtraegerSchienen, Modul, p_Richtung, 1.1)
                                ' Right counterpart: only the width grows, and rails whose right
                                ' end is already within 1 cm of the construction's right edge are
                                ' left as they are.
                                If Math.Abs(Gtr.Right_cm - Dk.right_cm) > 1 Then
                                    Dim VersatzX_cm As Single = Math.Abs(Modul.Right_cm - Dk.right_cm)
                                    'Größe der Schiene verändern
                                    Gtr.RailSize = New SizeF(Gtr.RailSize.Width + VersatzX_cm, Gtr.RailSize.Height)
                                    If Not p_betroffenesModulfeld Is Nothing Then p_betroffenesModulfeld.RightNachSchienenVerlaengerung_mm += VersatzX_cm * 10
                                End If
                            Next
                        Next
                        ' The group is listed even when every base rail was skipped for already
                        ' reaching the construction.
                        nachRechtsVerlaengertePvms.AddRange(Reihe)
                    End If
                End If
            End If
        Next

    End Sub

#End Region

End Module
