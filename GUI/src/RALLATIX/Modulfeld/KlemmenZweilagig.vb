' Lengthens existing rails so that the outermost modules reach the nearest roof construction, and
' creates new base rails ("Grundschienen") for a band of modules. UeberkragungKoriegieren groups
' the given modules by their left or top edge. For each group it picks a roof construction via
' getDachkonstruktionLautPos and grows each rail under the group's modules toward it. It then
' records the group in one of four per-direction lists on the class, so later code can tell which
' modules were already extended. setzeGrundSchienenFrei uses the two nested filter classes as
' FindAll predicates to select the modules in one band. It then adds selected base rails to
' Me.GrundSchienen.
Option Strict On

Imports Galnelio
Imports Galnelio.Dachzeichnung.Controls
Imports Galnelio.Typ

Namespace RALLATIX.Modulfeld

    Partial Public Class KlemmenZweilagig
        Inherits WelroNo.Gestellsystem.StatischesModulfeld

        ''' <summary>
        ''' Handles the four combinations of ModulausrichtungHochkant and
        ''' DachKonstruktionenAusrichtungVertikal (the code's Fall6 to Fall9). In each combination
        ''' only two of the four Richtung values have any effect; any other direction leaves the
        ''' rails and lists untouched. Each lookup passes
        ''' Me.DachKonstruktionen(0).ArtDerDachkonstruktion, so the list must hold at least one
        ''' entry whenever a matching direction is processed.
        ''' </summary>
        Private Sub UeberkragungKoriegieren(ByVal p_ListeModule As List(Of PVModul), ByVal p_Richtung As Richtung)

            ' Groups modules that share one coordinate. The SortedList makes the groups come out
            ' in ascending coordinate order, and each group keeps the input order of
            ' p_ListeModule.
            Dim ZumAendernListeModule As New SortedList(Of Double, List(Of PVModul))
            For Each pvm As PVModul In p_ListeModule
                ' Upright modules are grouped per column (same Left_cm), all others per row (same
                ' Top_cm). Only exactly equal values share a group.
                If Me.ModulausrichtungHochkant Then
                    ' The group list is created on the first module with this key, so every group
                    ' holds at least one module and index 0 below is always valid.
                    If ZumAendernListeModule.ContainsKey(pvm.Left_cm) = False Then
                        ZumAendernListeModule.Add(pvm.Left_cm, New List(Of PVModul))
                    End If
                    ZumAendernListeModule.Item(pvm.Left_cm).Add(pvm)
                Else
                    If ZumAendernListeModule.ContainsKey(pvm.Top_cm) = False Then
                        ZumAendernListeModule.Add(pvm.Top_cm, New List(Of PVModul))
                    End If
                    ZumAendernListeModule.Item(pvm.Top_cm).Add(pvm)
                End If
            Next

            For Each zumAendernliste As List(Of PVModul) In ZumAendernListeModule.Values
                'Fall6
                If Me.ModulausrichtungHochkant = True AndAlso
                   Me.DachKonstruktionenAusrichtungVertikal = True Then

                    'Deck-Fall1 - normal
                    If zumAendernliste(0).hatLinkenNachbar = False AndAlso _
                        p_Richtung = Richtung.LINKS Then
                        ' Upright modules on vertical constructions, left side. Only the group's
                        ' first module is checked for a left neighbour. The lookup starts at that
                        ' module's left edge, with True used for the leading side.
                        Dim firstKomponente As Dachzeichnung.Controls.Dachkonstruktion = getDachkonstruktionLautPos(zumAendernliste(0).Left_cm, True, Me.DachKonstruktionenAusrichtungVertikal, Me.DachKonstruktionen(0).ArtDerDachkonstruktion)
                        If Not firstKomponente Is Nothing Then
                            ' Called before the rails under the modules are enumerated, so the
                            ' loop below sees whatever rails this call leaves in place.
                            setzeGrundSchienenParalellZurDk(firstKomponente, zumAendernliste)
                            For Each pvm As PVModul In zumAendernliste
                                'Grundträger nach hinten verschieben wenn es zu nahe an der Komp ist. ( Deck-Fall1.2 )
                                For Each GT As Dachzeichnung.Controls.Rail In getModultraegerUnterModul(pvm)
                                    ' Rails whose left edge already lies within 3 cm of the
                                    ' construction's left edge are not changed.
                                    If Math.Abs(GT.Left_cm - firstKomponente.left_cm) > 3 Then 'Abstand zur DK muss größer als Toleranz sein.
                                        ' The delta is measured from the module edge, not the rail
                                        ' edge, and Abs ignores the sign. Example: module Left
                                        ' 120, construction left 100, rail X 118 with width 200
                                        ' gives a difference of 18 > 3 and a delta of 20. The rail
                                        ' then runs from 98 to 318.
                                        Dim deltaUeberkragung As Single = Math.Abs(pvm.Left_cm - firstKomponente.left_cm)
                                        ' Moving X back by delta while widening by the same delta
                                        ' keeps the rail's right end fixed.
                                        GT.positionInCM = New PointF(GT.positionInCM.X - deltaUeberkragung, GT.positionInCM.Y)
                                        GT.RailSize = New SizeF(GT.RailSize.Width + deltaUeberkragung, GT.RailSize.Height)
                                    End If
                                Next
                            Next
                            'Merken welche Module schon verlaengert wurden.
                            Me.nachLinksVerlaengertePvms.AddRange(zumAendernliste)
                        End If
                    End If
                    'Deck-Fall1 - normal
                    If zumAendernliste(0).hatRechtenNachbar = False AndAlso _
                        p_Richtung = Richtung.RECHTS Then
                        ' Right side: the lookup point is the module's right edge minus the
                        ' two-dimensional rail width, converted from metres to centimetres. False
                        ' marks the trailing side.
                        Dim firstKomponente As Dachzeichnung.Controls.Dachkonstruktion = getDachkonstruktionLautPos(zumAendernliste(0).Right_cm - CSng(Gestellsystem.SchienenbreiteZweindimensional_m * 100), False, Me.DachKonstruktionenAusrichtungVertikal, Me.DachKonstruktionen(0).ArtDerDachkonstruktion)
                        If Not firstKomponente Is Nothing Then
                            setzeGrundSchienenParalellZurDk(firstKomponente, zumAendernliste)
                            For Each pvm As PVModul In zumAendernliste
                                'Grundträger nach hinten verschieben wenn es zu nahe an der Komp ist. ( Deck-Fall1.2 )
                                For Each GT As Dachzeichnung.Controls.Rail In getModultraegerUnterModul(pvm)
                                    If Math.Abs(GT.Right_cm - firstKomponente.right_cm) > 3 Then 'Abstand zur DK muss größer als Toleranz sein.
                                        Dim deltaUeberkragung As Single = Math.Abs(pvm.Right_cm - firstKomponente.right_cm)
                                        ' Only the width grows, so the left end stays put and the
                                        ' right end moves out by delta.
                                        GT.RailSize = New SizeF(GT.RailSize.Width + deltaUeberkragung, GT.RailSize.Height)
                                    End If
                                Next
                            Next
                            'Merken welche Module schon verlaengert wurden.
                            Me.nachRechtsVerlaengertePvms.AddRange(zumAendernliste)
                        End If
                    End If

                    'Fall 7
                ElseIf Me.ModulausrichtungHochkant = True AndAlso _
                        Me.DachKonstruktionenAusrichtungVertikal = False Then

                    'Deck-Fall1 - normal
                    If p_Richtung = Richtung.OBEN Then
                        ' Upright modules on horizontal constructions, top side. Unlike Fall6
                        ' there is no neighbour check here, so every group is processed. These
                        ' rails come from getGrundtraegerUnterModul instead of
                        ' getModultraegerUnterModul.
                        Dim firstKomponente As Dachzeichnung.Controls.Dachkonstruktion = getDachkonstruktionLautPos(zumAendernliste(0).Top_cm, True, Me.DachKonstruktionenAusrichtungVertikal, Me.DachKonstruktionen(0).ArtDerDachkonstruktion) 'Suche erste Trägerkonstruktion im Bereich!
                        If Not firstKomponente Is Nothing Then

                            For Each pvm As PVModul In zumAendernliste
                                'Grundträger nach hinten verschieben wenn es zu nahe an der Komp ist. ( Deck-Fall1.2 )
                                For Each GT As Dachzeichnung.Controls.Rail In getGrundtraegerUnterModul(pvm)
                                    ' The tolerance here is 1 cm, stricter than the 3 cm used in
                                    ' Fall6 and Fall8.
                                    If Math.Abs(GT.Top_cm - firstKomponente.top_cm(True)) > 1 Then    'Abstand zur DK muss größer als Toleranz sein.
                                        Dim deltaUeberkragung As Single = Math.Abs(pvm.Top_cm - firstKomponente.top_cm(True))
                                        ' Shifts Y up by delta and adds delta to the height, so
                                        ' the bottom end of the rail stays where it was.
                                        GT.positionInCM = New PointF(GT.positionInCM.X, GT.positionInCM.Y - deltaUeberkragung)
                                        GT.RailSize = New SizeF(GT.RailSize.Width, GT.RailSize.Height + deltaUeberkragung)
                                    End If
                                Next
                            Next
                            'Merken welche Module schon verlaengert wurden.
                            Me.nachObenVerlaengertePvms.AddRange(zumAendernliste)
                        End If
                    End If

                    If p_Richtung = Richtung.UNTEN Then
                        ' Bottom side: the lookup starts at the module bottom minus the
                        ' one-dimensional rail width in cm. The Fall6 and Fall8 branches use the
                        ' two-dimensional width instead.
                        Dim firstKomponente As Dachzeichnung.Controls.Dachkonstruktion = getDachkonstruktionLautPos(zumAendernliste(0).Bottom_cm - CSng(Gestellsystem.SchienenbreiteEindimensional_m * 100), False, Me.DachKonstruktionenAusrichtungVertikal, Me.DachKonstruktionen(0).ArtDerDachkonstruktion)
                        If Not firstKomponente Is Nothing Then

                            For Each pvm As PVModul In zumAendernliste
                                For Each GT As Dachzeichnung.Controls.Rail In getGrundtraegerUnterModul(pvm)
                                    If Math.Abs(GT.Bottom_cm - firstKomponente.Bottom_cm(True)) > 1 Then    'Abstand zur DK muss größer als Toleranz sein.
                                        Dim deltaUeberkragung As Single = Math.Abs(pvm.Bottom_cm - firstKomponente.Bottom_cm(True))
                                        ' Only the height grows, extending the rail downward while
                                        ' its top stays fixed.
                                        GT.RailSize = New SizeF(GT.RailSize.Width, GT.RailSize.Height + deltaUeberkragung)
                                    End If
                                Next
                            Next
                            'Merken welche Module schon verlaengert wurden.
                            Me.nachUntenVerlaengertePvms.AddRange(zumAendernliste)
                        End If
                    End If

                    'Fall8
                ElseIf Me.ModulausrichtungHochkant = False AndAlso _
                        Me.DachKonstruktionenAusrichtungVertikal = False Then

                    'Fall8
                    'Liegend parallel

                    'Deck-Fall1 - normal
                    If zumAendernliste(0).hatOberenNachbar = False AndAlso _
                        p_Richtung = Richtung.OBEN Then
                        ' Landscape modules on horizontal constructions, top side. As in Fall6,
                        ' the first module's neighbour flag gates the group,
                        ' setzeGrundSchienenParalellZurDk runs first, and the tolerance is 3 cm.
                        Dim firstKomponente As Dachzeichnung.Controls.Dachkonstruktion = getDachkonstruktionLautPos(zumAendernliste(0).Top_cm, True, Me.DachKonstruktionenAusrichtungVertikal, Me.DachKonstruktionen(0).ArtDerDachkonstruktion)
                        If Not firstKomponente Is Nothing Then
                            setzeGrundSchienenParalellZurDk(firstKomponente, zumAendernliste)
                            For Each pvm As PVModul In zumAendernliste
                                'Grundträger nach hinten verschieben wenn es zu nahe an der Komp ist. ( Deck-Fall1.2 )
                                For Each GT As Dachzeichnung.Controls.Rail In getModultraegerUnterModul(pvm)
                                    If Math.Abs(GT.Top_cm - firstKomponente.top_cm(True)) > 3 Then 'Abstand zur DK muss größer als Toleranz sein.
                                        Dim deltaUeberkragung As Single = Math.Abs(pvm.Top_cm - firstKomponente.top_cm(True))
                                        ' Same upward extension as in Fall7: Y moves up by delta
                                        ' and the height grows by delta, keeping the bottom end
                                        ' fixed.
                                        GT.positionInCM = New PointF(GT.positionInCM.X, GT.positionInCM.Y - deltaUeberkragung)
                                        GT.RailSize = New SizeF(GT.RailSize.Width, GT.RailSize.Height + deltaUeberkragung)
                                    End If
                                Next
                            Next
                            'Merken welche Module schon verlaengert wurden.
                            Me.nachObenVerlaengertePvms.AddRange(zumAendernliste)
                        End If
                    End If

                    'Deck-Fall1 - normal
                    If zumAendernliste(0).hatUnterenNachbar = False AndAlso _
                        p_Richtung = Richtung.UNTEN Then
                        ' Bottom side of Fall8: lookup at the module bottom minus the
                        ' two-dimensional rail width, again gated by the first module's
                        ' lower-neighbour flag.
                        Dim firstKomponente As Dachzeichnung.Controls.Dachkonstruktion = getDachkonstruktionLautPos(zumAendernliste(0).Bottom_cm - CSng(Gestellsystem.SchienenbreiteZweindimensional_m * 100), False, Me.DachKonstruktionenAusrichtungVertikal, Me.DachKonstruktionen(0).ArtDerDachkonstruktion)
                        If Not firstKomponente Is Nothing Then
                            setzeGrundSchienenParalellZurDk(firstKomponente, zumAendernliste)
                            For Each pvm As PVModul In zumAendernliste
                                'Grundträger nach hinten verschieben wenn es zu nahe an der Komp ist. ( Deck-Fall1.2 )
                                For Each GT As Dachzeichnung.Controls.Rail In getModultraegerUnterModul(pvm)
                                    If Math.Abs(GT.Bottom_cm - firstKomponente.Bottom_cm(True)) > 3 Then 'Abstand zur DK muss größer als Toleranz sein.
                                        Dim deltaUeberkragung As Single = Math.Abs(pvm.Bottom_cm - firstKomponente.Bottom_cm(True))
                                        ' The height grows by the gap between the module bottom
                                        ' and the construction bottom; the rail's top does not
                                        ' move.
                                        GT.RailSize = New SizeF(GT.RailSize.Width, GT.RailSize.Height + deltaUeberkragung)
                                    End If
                                Next
                            Next
                            'Merken welche Module schon verlaengert wurden.
                            Me.nachUntenVerlaengertePvms.AddRange(zumAendernliste)
                        End If
                    End If

                    'Fall9
                ElseIf Me.ModulausrichtungHochkant = False AndAlso _
                        Me.DachKonstruktionenAusrichtungVertikal = True Then

                    'Deck-Fall1 - normal
                    If p_Richtung = Richtung.LINKS Then
                        ' Landscape modules on vertical constructions, left side. There is no
                        ' neighbour check, and the base rails use the 1 cm tolerance.
                        Dim firstKomponente As Dachzeichnung.Controls.Dachkonstruktion = getDachkonstruktionLautPos(zumAendernliste(0).Left_cm, True, Me.DachKonstruktionenAusrichtungVertikal, Me.DachKonstruktionen(0).ArtDerDachkonstruktion)
                        If Not firstKomponente Is Nothing Then
                            For Each pvm As PVModul In zumAendernliste
                                For Each GT As Dachzeichnung.Controls.Rail In getGrundtraegerUnterModul(pvm)
                                    If Math.Abs(GT.Left_cm - firstKomponente.left_cm) > 1 Then   'Abstand zur DK muss größer als Toleranz sein.
                                        Dim deltaUeberkragung As Single = Math.Abs(pvm.Left_cm - firstKomponente.left_cm)
                                        ' X moves left by delta and the width grows by delta, so
                                        ' the right end is unchanged.
                                        GT.positionInCM = New PointF(GT.positionInCM.X - deltaUeberkragung, GT.positionInCM.Y)
                                        GT.RailSize = New SizeF(GT.RailSize.Width + deltaUeberkragung, GT.RailSize.Height)
                                    End If
                                Next
                            Next
                            'Merken welche Module schon verlaengert wurden.
                            Me.nachLinksVerlaengertePvms.AddRange(zumAendernliste)
                        End If
                    End If

                    'Deck-Fall1 - normal
                    If p_Richtung = Richtung.RECHTS Then
                        ' Right side of Fall9: lookup at the module's right edge minus the
                        ' one-dimensional rail width in cm.
                        Dim firstKomponente As Dachzeichnung.Controls.Dachkonstruktion = getDachkonstruktionLautPos(zumAendernliste(0).Right_cm - CSng(Gestellsystem.SchienenbreiteEindimensional_m * 100), False, Me.DachKonstruktionenAusrichtungVertikal, Me.DachKonstruktionen(0).ArtDerDachkonstruktion)
                        If Not firstKomponente Is Nothing Then
                            For Each pvm As PVModul In zumAendernliste
                                For Each GT As Dachzeichnung.Controls.Rail In getGrundtraegerUnterModul(pvm)
                                    If Math.Abs(GT.Right_cm - firstKomponente.right_cm) > 1 Then   'Abstand zur DK muss größer als Toleranz sein.
                                        Dim deltaUeberkragung As Single = Math.Abs(pvm.Right_cm - firstKomponente.right_cm)
                                        ' Only the width grows, pushing the right end outward.
                                        GT.RailSize = New SizeF(GT.RailSize.Width + deltaUeberkragung, GT.RailSize.Height)
                                    End If
                                Next
                            Next
                            'Merken welche Module schon verlaengert wurden.
                            Me.nachRechtsVerlaengertePvms.AddRange(zumAendernliste)
                        End If
                    End If
                End If
            Next
        End Sub

        ''' <summary>
        ''' Builds new base rails for the modules lying in one band that starts at p_pos_cm and
        ''' spans one module length. Each rail is marked selected and appended to Me.GrundSchienen,
        ''' and existing rails are not touched.
        ''' </summary>
        Private Sub setzeGrundSchienenFrei(ByVal p_pos_cm As Single, ByVal p_listeModule As List(Of PVModul))
            ' Upright modules get vertical rails at x = p_pos_cm; all others get horizontal rails
            ' at y = p_pos_cm.
            If Me.ModulausrichtungHochkant Then
                ' FindAll needs a one-argument predicate, so the band position is carried in the
                ' filter object's posRef field.
                Dim objekteOA As New ObereModuleFilter

                Dim ueberstand As Single = CSng(Me.Gestellsystem.KragarmEindimensional_m * 100)
                Dim ObererSchnittpunkt As Single = CSng(Me.Links_m * 100 + ueberstand)

                objekteOA.posRef = p_pos_cm
                Dim stueckeOben As New List(Of Dachzeichnung.Strecke)
                Dim stueckeUnten As New List(Of Dachzeichnung.Strecke)
                ' Selects modules whose Left_cm lies in the half-open band [p_pos_cm, p_pos_cm +
                ' module length).
                Dim gefundeneModule As IList(Of PVModul) = p_listeModule.FindAll(AddressOf objekteOA.myObereModule)
                For Each pvm As PVModul In gefundeneModule
                    ' Each module contributes its own top-to-bottom span to stueckeUnten.
                    Dim NachObenGefuehrteStrecke As Double = pvm.Top_cm
                    Dim NachUntenGefuehrteStrecke As Double = pvm.Bottom_cm
                    stueckeUnten.Add(New Dachzeichnung.Strecke(NachObenGefuehrteStrecke, NachUntenGefuehrteStrecke))
                    ' The stueckeOben span is stretched to the bottom of the first lower neighbour
                    ' that is also in the band. Exit For makes the order of UntereNachbarn decide
                    ' which neighbour is used. Example: A spans 0..100 and its neighbour B
                    ' 102..202, so A contributes 0..202.
                    For Each setze As PVModul In pvm.UntereNachbarn
                        If gefundeneModule.Contains(setze) Then
                            NachUntenGefuehrteStrecke = setze.Bottom_cm
                            Exit For
                        End If
                    Next
                    stueckeOben.Add(New Dachzeichnung.Strecke(NachObenGefuehrteStrecke, NachUntenGefuehrteStrecke))
                Next
                ' Both span lists are replaced by the result of Strecke.bildeStrecken before they
                ' are used.
                stueckeOben = Dachzeichnung.Strecke.bildeStrecken(stueckeOben)
                stueckeUnten = Dachzeichnung.Strecke.bildeStrecken(stueckeUnten)
                Dim dicOben As New Dictionary(Of Double, List(Of Dachzeichnung.Strecke))
                Dim dicUnten As New Dictionary(Of Double, List(Of Dachzeichnung.Strecke))
                ' Each dictionary holds a single entry keyed by the band position, widened from
                ' Single to Double.
                dicOben.Add(objekteOA.posRef, stueckeOben)
                dicUnten.Add(objekteOA.posRef, stueckeUnten)

                Dim grundschienenLaenge As Double = CDbl(DatenZeichnung.BreiteDachkonstruktion_cm)
                ' The rail is built with the ratio of the two elements' scale factors.
                Dim faktorAufWeite As Single = Me.RoofElemente.ScaleFactor / Me.UserRoofComplete.ScaleFactor

                ' Only the stueckeOben spans become rails.
                For Each kvp1 As KeyValuePair(Of Double, List(Of Dachzeichnung.Strecke)) In dicOben
                    For Each stueck_ As Dachzeichnung.Strecke In kvp1.Value
                        ' The rail starts at the band position on x and at the span start on y.
                        ' Its width is BreiteDachkonstruktion_cm and its height is the span
                        ' length.
                        Dim punkt As New PointF(CSng(kvp1.Key), CSng(stueck_.Start))
                        Dim vecor As New SizeF(CSng(DatenZeichnung.BreiteDachkonstruktion_cm), CSng(stueck_.Laenge))
                        Dim newGrundSchienen As New Dachzeichnung.Controls.Rail(punkt, faktorAufWeite, Me.RoofElemente, vecor, New List(Of Integer)(New Integer() {-1}), Dachzeichnung.enumArtDerSchiene.Grundschiene)
                        ' New rails are created already selected.
                        newGrundSchienen.Selected = True
                        Me.GrundSchienen.Add(newGrundSchienen)
                    Next
                Next

            Else
                ' Horizontal counterpart: the band runs over Top_cm, and spans run from left to
                ' right.
                Dim objekteUA As New RechteModuleFilter

                Dim ueberstand As Single = CSng(Me.Gestellsystem.KragarmEindimensional_m * 100)
                Dim ObererSchnittpunkt As Single = CSng(Me.Oben_m * 100 + ueberstand)

                objekteUA.posRef = p_pos_cm
                Dim stueckeLinks As New List(Of Dachzeichnung.Strecke)
                Dim stueckeRechts As New List(Of Dachzeichnung.Strecke)
                ' Selects modules whose Top_cm lies in [p_pos_cm, p_pos_cm + module length).
                Dim gefundeneModule As IList(Of PVModul) = p_listeModule.FindAll(AddressOf objekteUA.myRechteModule)
                For Each pvm As PVModul In gefundeneModule
                    Dim NachLinksGefuehrteStrecke As Double = pvm.Left_cm
                    Dim NachRechtsGefuehrteStrecke As Double = pvm.Right_cm
                    stueckeRechts.Add(New Dachzeichnung.Strecke(NachLinksGefuehrteStrecke, NachRechtsGefuehrteStrecke))
                    ' Extends the span to the right edge of the first right neighbour that is also
                    ' in the band, mirroring the vertical case.
                    For Each setze As PVModul In pvm.RechteNachbarn
                        If gefundeneModule.Contains(setze) Then
                            NachRechtsGefuehrteStrecke = setze.Right_cm
                            Exit For
                        End If
                    Next
                    stueckeLinks.Add(New Dachzeichnung.Strecke(NachLinksGefuehrteStrecke, NachRechtsGefuehrteStrecke))
                Next
                stueckeLinks = Dachzeichnung.Strecke.bildeStrecken(stueckeLinks)
                stueckeRechts = Dachzeichnung.Strecke.bildeStrecken(stueckeRechts)
                Dim dicOben As New Dictionary(Of Double, List(Of Dachzeichnung.Strecke))
                Dim dicUnten As New Dictionary(Of Double, List(Of Dachzeichnung.Strecke))
                dicOben.Add(objekteUA.posRef, stueckeLinks)
                dicUnten.Add(objekteUA.posRef, stueckeRechts)

                Dim grundschienenLaenge As Double = CDbl(DatenZeichnung.BreiteDachkonstruktion_cm)
                Dim faktorAufWeite As Single = Me.RoofElemente.ScaleFactor / Me.UserRoofComplete.ScaleFactor

                ' Only the stueckeLinks spans, which include the neighbour extension, are turned
                ' into rails.
                For Each kvp1 As KeyValuePair(Of Double, List(Of Dachzeichnung.Strecke)) In dicOben
                    For Each stueck_ As Dachzeichnung.Strecke In kvp1.Value
                        ' Places the rail at the span start on x and the band position on y.
                        Dim punkt As New PointF(CSng(stueck_.Start), CSng(kvp1.Key))
                        ' Unlike the vertical case, the rail's thickness is the two-dimensional
                        ' rail width in cm, not BreiteDachkonstruktion_cm.
                        Dim vecor As New SizeF(CSng(stueck_.Laenge), CSng(Gestellsystem.SchienenbreiteZweindimensional_m * 100))
                        Dim newGrundSchienen As New Dachzeichnung.Controls.Rail(punkt, faktorAufWeite, Me.RoofElemente, vecor, New List(Of Integer)(New Integer() {-1}), Dachzeichnung.enumArtDerSchiene.Grundschiene)
                        newGrundSchienen.Selected = True
                        Me.GrundSchienen.Add(newGrundSchienen)
                    Next
                Next
            End If
        End Sub


        ''' <summary>
        ''' Predicate holder for FindAll that tests modules against the band position stored in
        ''' posRef. Despite its name, it filters on the left edge.
        ''' </summary>
        Private Class ObereModuleFilter

            Public posRef As Single

            Public Function myObereModule(ByVal p1 As PVModul) As Boolean
                ' The window is half-open, and its length is rounded to an integer by CInt.
                ' Example: posRef 100 with a length of 170 accepts Left_cm from 100 up to, but not
                ' including, 270.
                Return (p1.Left_cm >= Me.posRef _
                            AndAlso p1.Left_cm < Me.posRef + CInt(Konstanten_Statik.LaengeEinesPVModuls))
            End Function

        End Class

        ''' <summary>
        ''' Predicate holder for the horizontal band, filtering on Top_cm against posRef.
        ''' </summary>
        Private Class RechteModuleFilter
            Public posRef As Single

            Public Function myRechteModule(ByVal p1 As PVModul) As Boolean
                ' Same half-open, integer-rounded window as ObereModuleFilter, applied to the
                ' module's top edge.
                Return (p1.Top_cm >= Me.posRef _
                            AndAlso p1.Top_cm < Me.posRef + CInt(Konstanten_Statik.LaengeEinesPVModuls))
            End Function

        End Class

    End Class

End Namespace
