' Extends the rails of an insertion-type mounting system so that an outer row or column of PV
' modules reaches the nearest roof construction member in one requested direction. The modules are
' first grouped by a shared edge coordinate. Each group is then handled according to the
' orientation of the insertion rails, the orientation of the roof construction and the given
' direction. For a matching group it finds the member with getDachkonstruktionLautPos, in some
' cases realigns the base rails through setzeGrundSchienenParalellZurDk, and then moves and
' lengthens the rails under each module by the distance from module edge to member. Rails are
' changed in place, and handled groups are appended to the caller's list for that direction.
Option Strict Off
Option Explicit On

Imports System.Drawing.Drawing2D
Imports Typ = Galnelio.Typ
Imports System.Data.OleDb
Imports Galnelio.Dachzeichnung
Imports Galnelio.Dachzeichnung.Controls
Imports Galnelio.Config
Imports System.Drawing
Imports System.Exception


Partial Friend Module GestellsystemFunktionen

    ''' <summary>
    ''' EinlegesSchienen must hold at least one rail, because only its first entry decides which
    ''' branches run. Nothing is returned: the four nach...VerlaengertePvms lists are filled as
    ''' outputs. A direction that does not fit the current rail and roof construction orientation
    ''' changes nothing, e.g. horizontal rails over vertical members with p_Richtung OBEN.
    ''' </summary>
    Public Sub UeberkragungKoriegierenEinlegesystem(ByVal p_ListeModule As List(Of PVModul), _
                                            ByVal p_Richtung As Typ.Richtung, _
                                            ByVal GrundtraegerSchienen As List(Of Rail), _
                                            ByVal EinlegesSchienen As List(Of Rail), _
                                            ByVal GesamteDachkonstruktionAufDach As List(Of Dachkonstruktion), _
                                            ByVal ModulausrichtungHochkant As Boolean, _
                                            ByVal DachKonstruktionenAusrichtungVertikal As Boolean, _
                                            ByVal ArtDerDachkonstruktion As Typ.Dachkonstruktion, _
                                            ByVal Schienenbreite_m As Decimal, _
                                            ByVal BreiteDachkonstruktion_m As Decimal, _
                                            ByVal skalierungsFaktor As Single, _
                                            ByVal RoofElemente As RoofElemente, _
                                            ByVal nachLinksVerlaengertePvms As List(Of PVModul), _
                                            ByVal nachRechtsVerlaengertePvms As List(Of PVModul), _
                                            ByVal nachUntenVerlaengertePvms As List(Of PVModul), _
                                            ByVal nachObenVerlaengertePvms As List(Of PVModul))


        ' Keys are edge coordinates in cm. SortedList keeps them ascending, so groups are
        ' processed from the smallest coordinate upward. A list is created only when its key first
        ' appears, so no group is ever empty.
        Dim sortiertePvmListen As New SortedList(Of Double, List(Of PVModul))
        'sortiere in listen mit gleichem top
        For Each modul In p_ListeModule
            ' With horizontal insertion rails the key is Left_cm, so a group is a column sharing a
            ' left edge. Otherwise it is Top_cm, a row sharing a top edge. Keys must match
            ' exactly, so edges differing by a fraction of a centimetre form separate groups.
            If EinlegesSchienen(0).istHorizontal Then
                If Not sortiertePvmListen.ContainsKey(modul.Left_cm) Then
                    sortiertePvmListen.Add(modul.Left_cm, New List(Of PVModul))
                End If
                sortiertePvmListen(modul.Left_cm).Add(modul)
            Else
                If Not sortiertePvmListen.ContainsKey(modul.Top_cm) Then
                    sortiertePvmListen.Add(modul.Top_cm, New List(Of PVModul))
                End If
                sortiertePvmListen(modul.Top_cm).Add(modul)
            End If
        Next


        ' Each group is judged by its first module, which is the first one with that key in
        ' p_ListeModule order. Neighbour flags of the other members are not read.
        For Each pvmListe As List(Of PVModul) In sortiertePvmListen.Values

            ' Horizontal insertion rails over vertical roof members: the overhang is closed
            ' sideways, to the left or to the right.
            If EinlegesSchienen(0).istHorizontal() AndAlso DachKonstruktionenAusrichtungVertikal = True Then

                ' Only a column whose first module has nothing to its left counts as the outer
                ' edge.
                If pvmListe.Item(0).hatLinkenNachbar = False Then

                    If p_Richtung = Typ.Richtung.LINKS Then

                        ' The search uses the module's left edge. True is passed for the left and
                        ' top searches and False for the right and bottom ones.
                        Dim dk = getDachkonstruktionLautPos(GesamteDachkonstruktionAufDach, pvmListe.Item(0).Left_cm, True, DachKonstruktionenAusrichtungVertikal, ArtDerDachkonstruktion)

                        If dk IsNot Nothing Then

                            ' Base rails are realigned to the member before the insertion rails
                            ' are stretched. The trailing 5 is passed on unchanged.
                            setzeGrundSchienenParalellZurDk(dk, pvmListe, GrundtraegerSchienen, Schienenbreite_m, BreiteDachkonstruktion_m, skalierungsFaktor, RoofElemente, DachKonstruktionenAusrichtungVertikal, 5)

                            For Each modul In pvmListe
                                'überbreite schienen des Grundtraeger korrigieren
                                For Each einlegeSchiene As Rail In getEinlegeSchieneUnterModul(EinlegesSchienen, modul)
                                    ' A rail is stretched only if its left end lies right of the
                                    ' member's left edge or within 1 cm of it.
                                    If dk.left_cm < einlegeSchiene.Left_cm OrElse Math.Abs(einlegeSchiene.Left_cm - dk.left_cm) < 1 Then
                                        ' The amount is measured from the module edge, not from
                                        ' the rail end. Example: module Left_cm 120 and member
                                        ' left_cm 100 give 20. A rail at X 118 with width 300
                                        ' becomes X 98 with width 320, so its right end stays put.
                                        Dim uVerstand_cm As Single = Math.Abs(modul.Left_cm - dk.left_cm)
                                        einlegeSchiene.positionInCM = New PointF(einlegeSchiene.positionInCM.X - uVerstand_cm, einlegeSchiene.positionInCM.Y)
                                        einlegeSchiene.RailSize = New SizeF(einlegeSchiene.RailSize.Width + uVerstand_cm, einlegeSchiene.RailSize.Height)
                                    End If
                                Next
                            Next


                            ' The whole column is recorded, even if no rail met the condition.
                            nachLinksVerlaengertePvms.AddRange(pvmListe)

                        End If

                    End If

                End If


                If pvmListe.Item(0).hatRechtenNachbar = False Then

                    If p_Richtung = Typ.Richtung.RECHTS Then

                        ' Schienenbreite_m is in metres, so times 100 gives cm. The search point
                        ' lies one rail width inside the right edge, e.g. Right_cm 500 and 0.04 m
                        ' give 496.
                        Dim dk2 = getDachkonstruktionLautPos(GesamteDachkonstruktionAufDach, pvmListe.Item(0).Right_cm - (Schienenbreite_m * 100), False, DachKonstruktionenAusrichtungVertikal, ArtDerDachkonstruktion)

                        If dk2 IsNot Nothing Then

                            setzeGrundSchienenParalellZurDk(dk2, pvmListe, GrundtraegerSchienen, Schienenbreite_m, BreiteDachkonstruktion_m, skalierungsFaktor, RoofElemente, DachKonstruktionenAusrichtungVertikal, 5)

                            For Each modul In pvmListe
                                'überbreite schienen des Grundtraeger korrigieren
                                For Each schiene As Rail In getModultraegerUnterModul(EinlegesSchienen, modul)
                                    ' A rail qualifies if its right end is left of the member's
                                    ' right edge or within 1 cm of it. Rails come from
                                    ' getModultraegerUnterModul over the insertion rails.
                                    If schiene.Right_cm < dk2.right_cm OrElse Math.Abs(schiene.Right_cm - dk2.right_cm) < 1 Then
                                        Dim uVerstand_cm As Single = Math.Abs(modul.Right_cm - dk2.right_cm)
                                        ' Only the width grows, so the left end stays and the
                                        ' right end moves out. Example: module Right_cm 500 and
                                        ' member right_cm 530 add 30 cm.
                                        schiene.RailSize = New SizeF(schiene.RailSize.Width + uVerstand_cm, schiene.RailSize.Height)
                                    End If
                                Next
                            Next


                            nachRechtsVerlaengertePvms.AddRange(pvmListe)

                        End If

                    End If

                End If

            ElseIf EinlegesSchienen(0).istHorizontal() AndAlso DachKonstruktionenAusrichtungVertikal = False Then


                'Überstände an Seiten
                If p_Richtung = Typ.Richtung.OBEN Then

                    ' Horizontal insertion rails over horizontal members: base rails are stretched
                    ' vertically. No neighbour flag is checked and setzeGrundSchienenParalellZurDk
                    ' is not called, so every column-keyed group is processed.
                    Dim dk = getDachkonstruktionLautPos(GesamteDachkonstruktionAufDach, pvmListe.Item(0).Top_cm, True, DachKonstruktionenAusrichtungVertikal, ArtDerDachkonstruktion)

                    If dk IsNot Nothing Then

                        'nur horizontal ausgericteten, da es sonst keine länger verlängerten pvms geben kann
                        'bei richtung oben/unten
                        For Each modul In pvmListe
                            'überbreite schienen des Grundtraeger korrigieren
                            For Each schiene As Rail In getGrundtraegerUnterModul(GrundtraegerSchienen, modul, p_Richtung, 1.1)
                                ' Unlike the insertion-rail cases, a rail is stretched only if its
                                ' top differs from the member's top by more than 1 cm, on either
                                ' side.
                                If Math.Abs(schiene.Top_cm - dk.top_cm(True)) > 1 Then
                                    ' The rail moves up and grows by the same amount, which keeps
                                    ' its bottom end fixed. Example: module Top_cm 50 and member
                                    ' top 30 raise the top by 20 cm.
                                    Dim uVerstand_cm As Single = Math.Abs(modul.Top_cm - dk.top_cm(True))
                                    schiene.positionInCM = New PointF(schiene.positionInCM.X, schiene.positionInCM.Y - uVerstand_cm)
                                    schiene.RailSize = New SizeF(schiene.RailSize.Width, schiene.RailSize.Height + uVerstand_cm)
                                End If
                            Next
                        Next

                        nachObenVerlaengertePvms.AddRange(pvmListe)

                    End If

                End If

                ' This is the downward counterpart. Its search point lies one rail width above the
                ' modules' bottom edge.
                If p_Richtung = Typ.Richtung.UNTEN Then

                    Dim dk3 = getDachkonstruktionLautPos(GesamteDachkonstruktionAufDach, pvmListe.Item(0).Bottom_cm - (Schienenbreite_m * 100), False, DachKonstruktionenAusrichtungVertikal, ArtDerDachkonstruktion)

                    If dk3 IsNot Nothing Then

                        'nur horizontal ausgerichteten, da es sonst keine länger verlängerten pvms geben kann
                        'bei richtung links/rechts
                        For Each modul In pvmListe
                            'überbreite schienen des Grundtraeger korrigieren
                            For Each schiene As Rail In getGrundtraegerUnterModul(GrundtraegerSchienen, modul, p_Richtung, 1.1)
                                ' As for the top, a gap of more than 1 cm on either side triggers
                                ' stretching.
                                If Math.Abs(schiene.Bottom_cm - dk3.Bottom_cm(True)) > 1 Then
                                    ' Only the height grows, so the top stays and the bottom end
                                    ' moves down by the module-to-member distance.
                                    Dim uVerstand_cm As Single = Math.Abs(modul.Bottom_cm - dk3.Bottom_cm(True))
                                    schiene.RailSize = New SizeF(schiene.RailSize.Width, schiene.RailSize.Height + uVerstand_cm)
                                End If
                            Next
                        Next

                        nachUntenVerlaengertePvms.AddRange(pvmListe)

                    End If

                End If

            ElseIf EinlegesSchienen(0).IstVertikal() AndAlso DachKonstruktionenAusrichtungVertikal = False Then


                ' Vertical insertion rails over horizontal members: groups are rows sharing
                ' Top_cm, and only a row whose first module has no upper neighbour is extended
                ' upward.
                If pvmListe.Item(0).hatOberenNachbar = False Then

                    If p_Richtung = Typ.Richtung.OBEN Then

                        Dim dk = getDachkonstruktionLautPos(GesamteDachkonstruktionAufDach, pvmListe.Item(0).Top_cm, True, DachKonstruktionenAusrichtungVertikal, ArtDerDachkonstruktion)

                        If dk IsNot Nothing Then

                            setzeGrundSchienenParalellZurDk(dk, pvmListe, GrundtraegerSchienen, Schienenbreite_m, BreiteDachkonstruktion_m, skalierungsFaktor, RoofElemente, DachKonstruktionenAusrichtungVertikal, 5)

                            For Each modul In pvmListe
                                'überbreite schienen des Grundtraeger korrigieren
                                For Each einlegeSchiene As Rail In getEinlegeSchieneUnterModul(EinlegesSchienen, modul)
                                    ' This mirrors the left-side test along Y. A rail qualifies if
                                    ' its top lies below the member's top or within 1 cm of it.
                                    If dk.top_cm(True) < einlegeSchiene.Top_cm OrElse Math.Abs(einlegeSchiene.Top_cm - dk.top_cm(True)) < 1 Then
                                        Dim uVerstand_cm As Single = Math.Abs(modul.Top_cm - dk.top_cm(True))
                                        ' Shifting Y up and adding the same amount to the height
                                        ' keeps the lower end of the rail fixed.
                                        einlegeSchiene.positionInCM = New PointF(einlegeSchiene.positionInCM.X, einlegeSchiene.positionInCM.Y - uVerstand_cm)
                                        einlegeSchiene.RailSize = New SizeF(einlegeSchiene.RailSize.Width, einlegeSchiene.RailSize.Height + uVerstand_cm)
                                    End If
                                Next
                            Next

                            nachObenVerlaengertePvms.AddRange(pvmListe)

                        End If

                    End If

                End If


                ' Only a row whose first module has no lower neighbour is extended downward.
                If pvmListe.Item(0).hatUnterenNachbar = False Then

                    If p_Richtung = Typ.Richtung.UNTEN Then


                        Dim dk = getDachkonstruktionLautPos(GesamteDachkonstruktionAufDach, pvmListe.Item(0).Bottom_cm - (Schienenbreite_m * 100), False, DachKonstruktionenAusrichtungVertikal, ArtDerDachkonstruktion)

                        If dk IsNot Nothing Then

                            setzeGrundSchienenParalellZurDk(dk, pvmListe, GrundtraegerSchienen, Schienenbreite_m, BreiteDachkonstruktion_m, skalierungsFaktor, RoofElemente, DachKonstruktionenAusrichtungVertikal, 5)

                            For Each modul In pvmListe
                                'überbreite schienen des Grundtraeger korrigieren
                                For Each schiene As Rail In getModultraegerUnterModul(EinlegesSchienen, modul)
                                    ' A rail qualifies if its bottom end lies above the member's
                                    ' bottom or within 1 cm of it.
                                    If schiene.Bottom_cm < dk.Bottom_cm(True) OrElse Math.Abs(schiene.Bottom_cm - dk.Bottom_cm(True)) < 1 Then
                                        Dim uVerstand_cm As Single = Math.Abs(modul.Bottom_cm - dk.Bottom_cm(True))
                                        ' Only the height grows, so the bottom end moves down by
                                        ' the gap between module bottom and member bottom.
                                        schiene.RailSize = New SizeF(schiene.RailSize.Width, schiene.RailSize.Height + uVerstand_cm)
                                    End If
                                Next
                            Next

                            ' The whole row is recorded, even when no rail was lengthened.
                            nachUntenVerlaengertePvms.AddRange(pvmListe)

                        End If

                    End If

                End If

            ElseIf EinlegesSchienen(0).IstVertikal() Then


                ' Vertical insertion rails over vertical members: base rails are stretched
                ' sideways. There is no neighbour check and no call to
                ' setzeGrundSchienenParalellZurDk, so every row is processed.
                If DachKonstruktionenAusrichtungVertikal = True Then


                    If p_Richtung = Typ.Richtung.LINKS Then

                        Dim dk = getDachkonstruktionLautPos(GesamteDachkonstruktionAufDach, pvmListe.Item(0).Left_cm, True, DachKonstruktionenAusrichtungVertikal, ArtDerDachkonstruktion)

                        If dk IsNot Nothing Then

                            For Each modul In pvmListe
                                'überbreite schienen des Grundtraeger korrigieren
                                For Each schiene As Rail In getGrundtraegerUnterModul(GrundtraegerSchienen, modul, p_Richtung, 1.1)
                                    ' A rail is stretched whenever its left end is more than 1 cm
                                    ' from the member's left edge, on either side.
                                    If Math.Abs(schiene.Left_cm - dk.left_cm) > 1 Then
                                        Dim uVerstand_cm As Single = Math.Abs(modul.Left_cm - dk.left_cm)
                                        ' Moving X left and widening by the same amount keeps the
                                        ' right end fixed.
                                        schiene.positionInCM = New PointF(schiene.positionInCM.X - uVerstand_cm, schiene.positionInCM.Y)
                                        schiene.RailSize = New SizeF(schiene.RailSize.Width + uVerstand_cm, schiene.RailSize.Height)
                                    End If
                                Next
                            Next

                            nachLinksVerlaengertePvms.AddRange(pvmListe)

                        End If

                    End If

                    'überstände rechts
                    If p_Richtung = Typ.Richtung.RECHTS Then

                        ' The right side is searched one rail width inside the right edge, with
                        ' False as the side flag.
                        Dim dk2 = getDachkonstruktionLautPos(GesamteDachkonstruktionAufDach, pvmListe.Item(0).Right_cm - (Schienenbreite_m * 100), False, DachKonstruktionenAusrichtungVertikal, ArtDerDachkonstruktion)

                        If dk2 IsNot Nothing Then

                            For Each modul In pvmListe
                                'überbreite schienen des Grundtraeger korrigieren
                                For Each schiene As Rail In getGrundtraegerUnterModul(GrundtraegerSchienen, modul, p_Richtung, 1.1)
                                    ' The same more-than-1-cm rule applies at the right end.
                                    If Math.Abs(schiene.Right_cm - dk2.right_cm) > 1 Then
                                        Dim uVerstand_cm As Single = Math.Abs(modul.Right_cm - dk2.right_cm)
                                        ' Only the width grows, so the right end moves out by the
                                        ' module-to-member distance.
                                        schiene.RailSize = New SizeF(schiene.RailSize.Width + uVerstand_cm, schiene.RailSize.Height)
                                    End If
                                Next
                            Next


                            ' The row is recorded as extended to the right whether or not any rail
                            ' changed.
                            nachRechtsVerlaengertePvms.AddRange(pvmListe)

                        End If

                    End If

                End If

            End If

        Next

    End Sub

End Module
