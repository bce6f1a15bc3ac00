Imports Galnelio.Dachzeichnung.Controls
Imports Galnelio.Typ

Module GestellsystemFunktionen

#Region "Gestellplanung / Modulträger Planung"

    ''' <summary>
    ''' Verlängert die Schienen der Randmodule in der angegebenen Richtung bis zur Dachkonstruktion
    ''' </summary>
    Public Sub UeberkragungKoriegierenEinlagig(p_ListeModule As List(Of PVModul),
                                               ByVal p_Richtung As Richtung,
                                               ByRef Schienen As List(Of Rail),
                                               GesamteDachkonstruktionAufDach As List(Of Galnelio.Dachzeichnung.Controls.Dachkonstruktion),
                                               ByVal ModulausrichtungHochkant As Boolean,
                                               ByVal DachKonstruktionenAusrichtungVertikal As Boolean,
                                               ByVal ArtDerDachkonstruktion As Galnelio.Typ.Dachkonstruktion,
                                               ByVal SchienenbreiteEindimensional_m As Decimal,
                                               ByVal schienenRichtungQuer As Boolean,
                                               ByVal p_endklemmenabstand_cm As Double,
                                               ByVal p_betroffenesModulfeld As ModulField)

        ' Modules are grouped by exact coordinate equality, so one that is off by even a fraction
        ' of a centimetre starts its own group. An empty module list gives no groups, and nothing
        ' changes.
        Dim tempListe As New SortedList(Of Double, List(Of PVModul))
        'Gruppieren nach Ort (also pro Rail/Reihe zusammentragen)
        For Each modul In p_ListeModule
            ' Portrait modules are grouped into columns by Left_cm. All others are grouped into
            ' rows by Top_cm.
            If ModulausrichtungHochkant Then
                If Not tempListe.ContainsKey(modul.Left_cm) Then tempListe.Add(modul.Left_cm, New List(Of PVModul))
                tempListe.Item(modul.Left_cm).Add(modul)
            Else
                If Not tempListe.ContainsKey(modul.Top_cm) Then tempListe.Add(modul.Top_cm, New List(Of PVModul))
                tempListe.Item(modul.Top_cm).Add(modul)
            End If
        Next
        'ÜberkragungsPrüfung/Balkenverlängerung-Prüfung pro Reihe und Spalte
        For Each modList In tempListe.Values
            ' Only the neighbour flags of the group's first module, in input order, decide for the
            ' whole group. Each call extends in just the one direction given by p_Richtung.
            If schienenRichtungQuer Then 'QUER
                'LINKS ÜBERKRAGUNGSPRÜFUNG für den ersten Nachbarn(!), weil nur hier eine Balken verlängerung erlaubt ist
                If Not modList(0).hatLinkenNachbar AndAlso p_Richtung = Richtung.LINKS Then
                    'Alle Module nach links überkragen?
                    Dim balkenanfang As Galnelio.Dachzeichnung.Controls.Dachkonstruktion = getDachkonstruktionLautPos(GesamteDachkonstruktionAufDach, modList(0).Left_cm, True, DachKonstruktionenAusrichtungVertikal, ArtDerDachkonstruktion)

                    'Verlängerung der Rails nach links
                    If balkenanfang IsNot Nothing Then
                        ' Each matching rail reassigns this value before using it, so nothing
                        ' carries over from one rail to the next.
                        Dim differenzZuBalkenanfang As Single
                        For Each modul In modList
                            ' Rails are changed in place. The Schienen list itself is never
                            ' replaced, even though it is passed ByRef.
                            For Each tr In getModultraegerUnterModul(Schienen, modul)
                                'Nur die trägerstücke bekommen, deren Linkskante links der Balkenanfang liegt (oder in Summe innerhalb der Dachkonstruktion und dann doch aufgrund einer Korrektur ein bißschen raus überstehen)
                                'Balkenanfang darf nicht über Trägeranfang hinausgehen!
                                If balkenanfang.left_cm < tr.Left_cm OrElse Math.Abs(tr.Left_cm - balkenanfang.left_cm) < 1 Then
                                    ' The gap is measured from the module edge, not the rail edge.
                                    ' Example: module left 250, beam left 200, end clamp distance
                                    ' 5 gives 50 - 5 = 45, so the rail moves 45 left. If the gap
                                    ' is smaller than the clamp distance, the result is negative
                                    ' and the rail gets shorter.
                                    differenzZuBalkenanfang = Math.Abs(modul.Left_cm - balkenanfang.left_cm)
                                    'Differenz minus p_endklemmenabstand_cm
                                    differenzZuBalkenanfang = differenzZuBalkenanfang - p_endklemmenabstand_cm
                                    'Nach links verschieben:
                                    tr.positionInCM = New PointF(tr.positionInCM.X - differenzZuBalkenanfang, tr.positionInCM.Y)
                                    ' Widening by the same amount as the shift keeps the rail's
                                    ' right end where it was.
                                    tr.RailSize = New SizeF(tr.RailSize.Width + differenzZuBalkenanfang, tr.RailSize.Height)
                                    ' This is decremented once for every rail extended. Without a
                                    ' module field, rails are still extended but nothing is
                                    ' recorded.
                                    If Not p_betroffenesModulfeld Is Nothing Then p_betroffenesModulfeld.LeftNachSchienenVerlaengerung_mm = p_betroffenesModulfeld.LeftNachSchienenVerlaengerung_mm - differenzZuBalkenanfang * 10
                                End If
                            Next
                        Next
                    End If
                End If
                'RECHTS ÜBERKRAGUNGSPRÜFUNG wie links
                If Not modList(0).hatRechtenNachbar AndAlso p_Richtung = Richtung.RECHTS Then
                    'Alle Module nach rechts überkragen?
                    Dim balkenende As Galnelio.Dachzeichnung.Controls.Dachkonstruktion = getDachkonstruktionLautPos(GesamteDachkonstruktionAufDach, modList(0).Right_cm - CSng(SchienenbreiteEindimensional_m * 100), False, DachKonstruktionenAusrichtungVertikal, ArtDerDachkonstruktion)

                    'Verlängerung der Rails nach rechts
                    If balkenende IsNot Nothing Then
                        ' The beam is looked up at the module's right edge minus the rail width,
                        ' converted from metres to centimetres. For example, 0.04 m gives 4 cm.
                        Dim differenzZuBalkenende As Single
                        For Each modul In modList
                            For Each tr In getModultraegerUnterModul(Schienen, modul)
                                'Nur die trägerstücke bekommen, deren Rechtskante rechts der Balken liegt
                                'Balkenende darf nicht über Trägerende hinausgehen!
                                If tr.Right_cm < balkenende.right_cm OrElse Math.Abs(tr.Right_cm - balkenende.right_cm) < 1 Then
                                    ' Only the width grows, because extending to the right leaves
                                    ' the left end in place. Rails whose edge lies within 1 cm of
                                    ' the beam edge are also extended.
                                    differenzZuBalkenende = Math.Abs(modul.Right_cm - balkenende.right_cm)
                                    'Differenz minus p_endklemmenabstand_cm
                                    differenzZuBalkenende = differenzZuBalkenende - p_endklemmenabstand_cm
                                    'Zu breit nach rechts verschieben:
                                    tr.RailSize = New SizeF(tr.RailSize.Width + differenzZuBalkenende, tr.RailSize.Height)
                                    ' This grows once for every rail extended.
                                    If Not p_betroffenesModulfeld Is Nothing Then p_betroffenesModulfeld.RightNachSchienenVerlaengerung_mm = p_betroffenesModulfeld.RightNachSchienenVerlaengerung_mm + differenzZuBalkenende * 10
                                End If
                            Next
                        Next
                    End If
                End If
            ElseIf Not schienenRichtungQuer Then 'Längs
                'OBEN ÜBERKRAGUNGSPRÜFUNG für den ersten Nachbarn(!), weil nur hier eine Balken verlängerung erlaubt ist
                If Not modList(0).hatOberenNachbar AndAlso p_Richtung = Richtung.OBEN Then
                    'Alle Module nach oben überkragen?
                    Dim balkenanfang As Galnelio.Dachzeichnung.Controls.Dachkonstruktion = getDachkonstruktionLautPos(GesamteDachkonstruktionAufDach, modList(0).Top_cm, True, DachKonstruktionenAusrichtungVertikal, ArtDerDachkonstruktion)

                    'Verlängerung der Rails nach oben
                    If balkenanfang IsNot Nothing Then
                        ' If no beam is found for the group, it keeps its rails unchanged.
                        Dim differenzZuBalkenanfang As Single
                        For Each modul In modList
                            For Each tr In getModultraegerUnterModul(Schienen, modul)
                                'Nur die trägerstücke bekommen, deren Oberkante oberhalb der Balkenanfang liegt (oder in Summe innerhalb der Dachkonstruktion und dann doch aufgrund einer Korrektur ein bißschen raus überstehen)
                                'Balkenanfang darf nicht über Trägeranfang hinausgehen!
                                If balkenanfang.top_cm(True) < tr.Top_cm OrElse Math.Abs(tr.Top_cm - balkenanfang.top_cm(True)) < 1 Then
                                    'Modul Oberkante - Balken Oberkante
                                    differenzZuBalkenanfang = Math.Abs(modul.Top_cm - balkenanfang.top_cm(True))
                                    'Differenz minus p_endklemmenabstand_cm
                                    differenzZuBalkenanfang = differenzZuBalkenanfang - p_endklemmenabstand_cm
                                    'Nach oben verschieben:
                                    tr.positionInCM = New PointF(tr.positionInCM.X, tr.positionInCM.Y - differenzZuBalkenanfang)
                                    ' Growing the height by the upward shift keeps the rail's
                                    ' bottom end fixed.
                                    tr.RailSize = New SizeF(tr.RailSize.Width, tr.RailSize.Height + differenzZuBalkenanfang)
                                    ' This is decremented once for every rail extended. It stays
                                    ' untouched when no module field is given.
                                    If Not p_betroffenesModulfeld Is Nothing Then p_betroffenesModulfeld.TopNachSchienenVerlaengerung_mm = p_betroffenesModulfeld.TopNachSchienenVerlaengerung_mm - differenzZuBalkenanfang * 10
                                End If
                            Next
                        Next
                    End If
                End If
                'UNTEN ÜBERKRAGUNGSPRÜFUNG wie oben
                If Not modList(0).hatUnterenNachbar AndAlso p_Richtung = Richtung.UNTEN Then
                    'Alle Module nach unten überkragen?
                    Dim balkenende As Galnelio.Dachzeichnung.Controls.Dachkonstruktion = getDachkonstruktionLautPos(GesamteDachkonstruktionAufDach, modList(0).Bottom_cm - CSng(SchienenbreiteEindimensional_m * 100), False, DachKonstruktionenAusrichtungVertikal, ArtDerDachkonstruktion)

                    'Verlängerung der Rails nach unten
                    If balkenende IsNot Nothing Then
                        ' The beam is looked up at the module's bottom edge minus the rail width
                        ' in centimetres.
                        Dim differenzZuBalkenende As Single
                        For Each modul In modList
                            For Each tr In getModultraegerUnterModul(Schienen, modul)
                                'Nur die trägerstücke bekommen, deren Unterkante unter dem Balken liegt
                                'Balkenende darf nicht über Trägerende hinausgehen!
                                If tr.Bottom_cm < balkenende.Bottom_cm(True) OrElse Math.Abs(tr.Bottom_cm - balkenende.Bottom_cm(True)) < 1 Then
                                    ' The gap is measured from the module's bottom edge. As above,
                                    ' it goes negative when the gap is smaller than the clamp
                                    ' distance.
                                    differenzZuBalkenende = Math.Abs(modul.Bottom_cm - balkenende.Bottom_cm(True))
                                    'Differenz minus p_endklemmenabstand_cm
                                    differenzZuBalkenende = differenzZuBalkenende - p_endklemmenabstand_cm
                                    'Zu breit nach unten verschieben:
                                    tr.RailSize = New SizeF(tr.RailSize.Width, tr.RailSize.Height + differenzZuBalkenende)
                                    ' Only the height grows here, since the top end stays in
                                    ' place. The value is added once per rail.
                                    If Not p_betroffenesModulfeld Is Nothing Then p_betroffenesModulfeld.BottomNachSchienenVerlaengerung_mm = p_betroffenesModulfeld.BottomNachSchienenVerlaengerung_mm + differenzZuBalkenende * 10
                                End If
                            Next
                        Next
                    End If
                End If
            End If
        Next
    End Sub
#End Region

End Module
