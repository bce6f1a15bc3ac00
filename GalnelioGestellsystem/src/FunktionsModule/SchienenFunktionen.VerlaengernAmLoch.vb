' Rebuilds rails in the shared GSysData around a module that sits next to a roof opening or at the
' field edge, by tying them to the nearest roof-structure member on one side. Each sub first
' searches Dachdaten.ListeDachkonstruktion for the member lying closest beyond the module (or
' field) in its direction, and changes nothing if no member qualifies. It then collects the rails
' of ListeSchienen that cross the module rectangle, in one orientation widened by Klemmabstand_mm
' across the rail direction. The matching end of each rail running toward that member is moved to
' the member's midline. Depending on orientation and GestellsystemTyp, it may then append one
' connecting rail across the module on that midline, unless an overlapping rail already lies
' there. Rails are replaced in place by index, and a new rail gets the next free index as its ID.
Imports Galnelio.Gestellsystem.GSysDatas

Namespace FunktionsModule
Partial Public Module SchienenFunktionen


    ''' <summary>
    ''' verlängert die Schienen nach oben am Dachfenster
    ''' </summary>
    ''' <param name="p_GSysData">die GSysData-Instanz</param>
    ''' <param name="pModul">das PVmodulGSys</param>
    ''' <param name="field">das Modulfeld</param>
    ''' <param name="loch">das Dachfenster</param>
    Private Sub verlaengernNachObenAmLoch(ByRef p_GSysData As GSysData, _
                                          pModul As PVmodulGSys, _
                                          ByVal field As Modulfeld, _
                                          ByVal loch As RechteckGSys)
        ' Holds the smallest positive gap found so far. Starting at Decimal.MaxValue lets the
        ' first member above the module win.
        Dim diffOben As Decimal = Decimal.MaxValue
        Dim minDachk As DachKonstruktionGSys = Nothing
        Dim diffDach As Decimal
        Dim index As Integer = -1

        For j = 0 To p_GSysData.Dachdaten.ListeDachkonstruktion.Count - 1

            ' Measures the gap from the module's top edge to the member's lower edge, which is
            ' positive for a member lying wholly above. Example: module top Y 2000 and members
            ' with lower Y 2100, 2500 and 1900 give 100, 500 and -100, so the 2100 member is
            ' chosen.
            diffDach = p_GSysData.Dachdaten.ListeDachkonstruktion.Item(j).getMinPoint.Y - pModul.getMaxPoint_mm.Y

            ' Members that touch or overlap the top edge (gap 0 or less) are skipped. Because the
            ' test is strict, the earlier member in the list stays on equal gaps.
            If diffDach > 0 AndAlso diffDach < diffOben Then
                minDachk = p_GSysData.Dachdaten.ListeDachkonstruktion.Item(j)
                index = j
                diffOben = diffDach
            End If

        Next

        ' With no member above the module, every rail is left unchanged.
        If Not minDachk Is Nothing Then

            'Verkürzung der Schienen die durch das Loch gehen
            Dim listeSchienenIndizes As New List(Of Integer)
            ' Indices are gathered first and the rails rewritten in a second pass, so every
            ' crossing test sees the layout before any rail was moved.
            For s As Integer = 0 To p_GSysData.ListeSchienen.Count - 1
                Dim temp As RechteckGSys = pModul.toRechteckGSys_mm

                ' For portrait modules the test rectangle is widened left and right by
                ' Klemmabstand_mm, so vertical rails up to that distance beside the module also
                ' count as crossing. Example: module X 1000..2000 with Klemmabstand 20 is tested
                ' as 980..2020.
                If field.IstHochkant Then

                    Dim x1 As Decimal = temp.PunktA.X - p_GSysData.GewaehltesGestellsystem.Klemmabstand_mm
                    Dim y1 As Decimal = temp.PunktA.Y
                    Dim x2 As Decimal = temp.PunktC.X + p_GSysData.GewaehltesGestellsystem.Klemmabstand_mm
                    Dim y2 As Decimal = temp.PunktC.Y

                    ' A and C serve as opposite corners, and B and D are rebuilt from their mixed
                    ' coordinates so all four corners describe the widened box.
                    temp.PunktA = New PunktGSys(x1, y1)
                    temp.PunktB = New PunktGSys(x1, y2)
                    temp.PunktC = New PunktGSys(x2, y2)
                    temp.PunktD = New PunktGSys(x2, y1)
                End If

                ' Each rail is tested as a line against the rectangle, and only its index is kept.
                If temp.crossedByLine(p_GSysData.ListeSchienen.Item(s).toLine, False) Then
                    listeSchienenIndizes.Add(s)
                End If
            Next
            For Each Schiene As Integer In listeSchienenIndizes
                ' Only vertical rails (equal start and end X) are moved; horizontal rails crossing
                ' the module stay as they are.
                If p_GSysData.ListeSchienen.Item(Schiene).Startpunkt_mm.X = p_GSysData.ListeSchienen.Item(Schiene).Endpunkt_mm.X Then

                    Dim tempSchiene1 As SchienenteilGSys
                    ' The rail keeps its ID, start point, fastener count and type, and only its
                    ' end Y moves to the member's midline. Example: a member spanning Y 2100..2260
                    ' puts the end at 2180. No length check follows, so the end is set there
                    ' whether that lengthens or shortens the rail.
                    tempSchiene1 = New SchienenteilGSys(p_GSysData.ListeSchienen.Item(Schiene).ID, New PunktGSys(p_GSysData.ListeSchienen.Item(Schiene).Startpunkt_mm.X, p_GSysData.ListeSchienen.Item(Schiene).Startpunkt_mm.Y), New PunktGSys(p_GSysData.ListeSchienen.Item(Schiene).Endpunkt_mm.X, (minDachk.getMinPoint.Y + minDachk.getMaxPoint.Y) / 2), 0, _
                                     p_GSysData.ListeSchienen.Item(Schiene).AnzahlBefestigungsmittel, p_GSysData.ListeSchienen.Item(Schiene).ArtDerSchiene)

                    ' The new part goes through korrigiereSchienenKoordinaten before it is wrapped
                    ' and stored.
                    korrigiereSchienenKoordinaten(tempSchiene1)

                    ' Replacing by index keeps the list length, so the remaining collected indices
                    ' still point at the right rails.
                    p_GSysData.ListeSchienen(Schiene) = New GesamtSchieneGSys(tempSchiene1)
                End If
            Next

            ' A horizontal connecting rail is considered only when IstHochkant is false and the
            ' system is not EINLAGIG_KLEMMSYSTEM.
            If Not field.IstHochkant AndAlso Not (p_GSysData.GewaehltesGestellsystem.GestellsystemTyp = Typ.ArtGSys.EINLAGIG_KLEMMSYSTEM) Then

                ' The index list is reused to collect horizontal rails already lying at the
                ' member.
                listeSchienenIndizes.Clear()
                'Prüfung ob es schon eine verbindende Schiene gibt.

                For i = 0 To p_GSysData.ListeSchienen.Count - 1

                    ' Collects horizontal rails whose Y lies within the structure's Y range,
                    ' limits included, and whose X span overlaps the module's.
                    If p_GSysData.ListeSchienen.Item(i).Startpunkt_mm.Y = p_GSysData.ListeSchienen.Item(i).Endpunkt_mm.Y AndAlso _
                                    p_GSysData.ListeSchienen.Item(i).Startpunkt_mm.Y >= minDachk.getMinPoint.Y AndAlso _
                                    p_GSysData.ListeSchienen.Item(i).Endpunkt_mm.Y <= minDachk.getMaxPoint.Y AndAlso _
                                    p_GSysData.ListeSchienen.Item(i).Startpunkt_mm.X < pModul.getMaxPoint_mm.X AndAlso p_GSysData.ListeSchienen.Item(i).Endpunkt_mm.X > pModul.getMinPoint_mm.X Then

                        listeSchienenIndizes.Add(i)
                    End If


                Next

                ' A single overlapping rail ends the sub, so nothing is appended.
                If listeSchienenIndizes.Count > 0 Then Return

                'Erzeugung der verbindenden Schiene
                Dim tempSchiene As SchienenteilGSys
                ' The new rail spans exactly the module's X range on the member's midline. Its ID
                ' is the current rail count, which is the index it gets once appended. False is
                ' passed to getAnzahlBfm and getSchienenTyp for this horizontal rail; the left and
                ' right variants pass True for their vertical ones.
                tempSchiene = New SchienenteilGSys(p_GSysData.ListeSchienen.Count, New PunktGSys(pModul.getMinPoint_mm.X, (minDachk.getMinPoint.Y + minDachk.getMaxPoint.Y) / 2), New PunktGSys(pModul.getMaxPoint_mm.X, (minDachk.getMinPoint.Y + minDachk.getMaxPoint.Y) / 2), 0, _
getAnzahlBfm(p_GSysData, field, False), getSchienenTyp(p_GSysData, field, False))

                korrigiereSchienenKoordinaten(tempSchiene)

                ' The ID is set again after korrigiereSchienenKoordinaten, so it matches the
                ' append position.
                tempSchiene.ID = p_GSysData.ListeSchienen.Count
                ' The appended rail lies beyond all collected indices, so it is not moved in this
                ' call.
                p_GSysData.ListeSchienen.Add(New GesamtSchieneGSys(tempSchiene))
            End If
        End If
    End Sub

    ''' <summary>
    ''' verlängert die Schienen nach unten am Dachfenster
    ''' </summary>
    ''' <param name="p_GSysData">die GSysData-Instanz</param>
    ''' <param name="pModul">das PVmodulGSys</param>
    ''' <param name="field">das Modulfeld</param>
    ''' <param name="loch">das Dachfenster</param>
    Private Sub verlaengernNachUntenAmLoch(ByRef p_GSysData As GSysData, _
                                           pModul As PVmodulGSys, _
                                           ByVal field As Modulfeld, _
                                           ByVal loch As RechteckGSys)
        ' Holds the smallest positive gap below the module, starting at Decimal.MaxValue.
        Dim diffUnten As Decimal = Decimal.MaxValue
        Dim minDachk As DachKonstruktionGSys = Nothing
        Dim diffDach As Decimal
        Dim index As Integer = -1

        For j = 0 To p_GSysData.Dachdaten.ListeDachkonstruktion.Count - 1

            ' Measures the gap from each member's lower edge up to the module's lower edge, which
            ' is positive when the member starts below the module. Example: module bottom Y 1000
            ' and members with lower Y 800 and 950 give 200 and 50, so the 950 member wins. Only
            ' the member's lower edge is compared, so the chosen member may still reach into the
            ' module.
            diffDach = pModul.getMinPoint_mm.Y - p_GSysData.Dachdaten.ListeDachkonstruktion.Item(j).getMinPoint.Y

            ' A gap of zero or less is skipped, and on ties the earlier member stays.
            If diffDach > 0 AndAlso diffDach < diffUnten Then
                minDachk = p_GSysData.Dachdaten.ListeDachkonstruktion.Item(j)
                index = j
                diffUnten = diffDach
            End If

        Next

        ' Without a member below, nothing changes.
        If Not minDachk Is Nothing Then
            'Verkürzung der Schienen die durch das Loch gehen
            Dim listeSchienenIndizes As New List(Of Integer)
            For s As Integer = 0 To p_GSysData.ListeSchienen.Count - 1

                Dim temp As RechteckGSys = pModul.toRechteckGSys_mm
                ' Portrait modules get the same left/right widening by Klemmabstand_mm as in the
                ' upward variant.
                If field.IstHochkant Then

                    Dim x1 As Decimal = temp.PunktA.X - p_GSysData.GewaehltesGestellsystem.Klemmabstand_mm
                    Dim y1 As Decimal = temp.PunktA.Y
                    Dim x2 As Decimal = temp.PunktC.X + p_GSysData.GewaehltesGestellsystem.Klemmabstand_mm
                    Dim y2 As Decimal = temp.PunktC.Y

                    temp.PunktA = New PunktGSys(x1, y1)
                    temp.PunktB = New PunktGSys(x1, y2)
                    temp.PunktC = New PunktGSys(x2, y2)
                    temp.PunktD = New PunktGSys(x2, y1)
                End If

                If temp.crossedByLine(p_GSysData.ListeSchienen.Item(s).toLine, False) Then
                    listeSchienenIndizes.Add(s)
                End If
            Next

            ' Again only vertical rails are moved.
            For Each Schiene As Integer In listeSchienenIndizes
                If p_GSysData.ListeSchienen.Item(Schiene).Startpunkt_mm.X = p_GSysData.ListeSchienen.Item(Schiene).Endpunkt_mm.X Then

                    Dim tempSchiene1 As SchienenteilGSys
                    ' The start Y moves to the member's midline while the end stays, with ID,
                    ' fasteners and type carried over. There is no length check here either.
                    tempSchiene1 = New SchienenteilGSys(p_GSysData.ListeSchienen.Item(Schiene).ID, New PunktGSys(p_GSysData.ListeSchienen.Item(Schiene).Startpunkt_mm.X, (minDachk.getMinPoint.Y + minDachk.getMaxPoint.Y) / 2), New PunktGSys(p_GSysData.ListeSchienen.Item(Schiene).Endpunkt_mm.X, p_GSysData.ListeSchienen.Item(Schiene).Endpunkt_mm.Y), 0, _
                                     p_GSysData.ListeSchienen.Item(Schiene).AnzahlBefestigungsmittel, p_GSysData.ListeSchienen.Item(Schiene).ArtDerSchiene)

                    korrigiereSchienenKoordinaten(tempSchiene1)

                    ' The in-place replacement keeps the indices of the other collected rails
                    ' valid.
                    p_GSysData.ListeSchienen(Schiene) = New GesamtSchieneGSys(tempSchiene1)
                End If
            Next


            ' The conditions match the upward variant: IstHochkant false and the system not
            ' EINLAGIG_KLEMMSYSTEM.
            If Not field.IstHochkant AndAlso Not (p_GSysData.GewaehltesGestellsystem.GestellsystemTyp = Typ.ArtGSys.EINLAGIG_KLEMMSYSTEM) Then

                'Prüfung ob es schon eine verbindende Schiene gibt.
                listeSchienenIndizes.Clear()

                For i = 0 To p_GSysData.ListeSchienen.Count - 1

                    ' The criteria match the upward variant: a horizontal rail with Y inside the
                    ' member's Y range (limits included) and an X span overlapping the module's
                    ' (strict bounds).
                    If p_GSysData.ListeSchienen.Item(i).Startpunkt_mm.Y = p_GSysData.ListeSchienen.Item(i).Endpunkt_mm.Y AndAlso _
                                    p_GSysData.ListeSchienen.Item(i).Startpunkt_mm.Y >= minDachk.getMinPoint.Y AndAlso _
                                    p_GSysData.ListeSchienen.Item(i).Endpunkt_mm.Y <= minDachk.getMaxPoint.Y AndAlso _
                                    p_GSysData.ListeSchienen.Item(i).Startpunkt_mm.X < pModul.getMaxPoint_mm.X AndAlso p_GSysData.ListeSchienen.Item(i).Endpunkt_mm.X > pModul.getMinPoint_mm.X Then

                        listeSchienenIndizes.Add(i)
                    End If


                Next

                ' Any match ends the sub without adding a rail.
                If listeSchienenIndizes.Count > 0 Then Return

                'Erzeugung der verbindenden Schiene
                Dim tempSchiene As SchienenteilGSys
                ' A horizontal rail is placed across the module at the member's midline. Example:
                ' module X 3000..4700 and a member spanning Y 500..660 give a rail from (3000,580)
                ' to (4700,580).
                tempSchiene = New SchienenteilGSys(p_GSysData.ListeSchienen.Count, New PunktGSys(pModul.getMinPoint_mm.X, (minDachk.getMinPoint.Y + minDachk.getMaxPoint.Y) / 2), New PunktGSys(pModul.getMaxPoint_mm.X, (minDachk.getMinPoint.Y + minDachk.getMaxPoint.Y) / 2), 0, _
getAnzahlBfm(p_GSysData, field, False), getSchienenTyp(p_GSysData, field, False))

                korrigiereSchienenKoordinaten(tempSchiene)

                ' The ID is re-set after korrigiereSchienenKoordinaten so it equals the index the
                ' rail is appended at.
                tempSchiene.ID = p_GSysData.ListeSchienen.Count
                p_GSysData.ListeSchienen.Add(New GesamtSchieneGSys(tempSchiene))
            End If
        End If

    End Sub


    ''' <summary>
    ''' verlängert die Schienen nach links am Dachfenster
    ''' </summary>
    ''' <param name="p_GSysData">die GSysData-Instanz</param>
    ''' <param name="pModul">das PVmodulGSys</param>
    ''' <param name="field">das Modulfeld</param>
    ''' <param name="loch">das Dachfenster</param>
    Private Sub verlaengernNachLinksAmLoch(ByRef p_GSysData As GSysData, _
                                           pModul As PVmodulGSys, _
                                           ByVal field As Modulfeld, _
                                           ByVal loch As RechteckGSys)
        ' Holds the smallest positive gap to the left of the module.
        Dim diffLinks As Decimal = Decimal.MaxValue
        Dim minDachk As DachKonstruktionGSys = Nothing
        Dim diffDach As Decimal
        Dim index As Integer = -1

        For j = 0 To p_GSysData.Dachdaten.ListeDachkonstruktion.Count - 1

            ' Measures the gap from each member's left edge to the module's left edge, which is
            ' positive when the member starts left of the module. Example: module left X 3000 and
            ' members with left X 2500 and 2900 give 500 and 100, so the 2900 member is chosen.
            diffDach = pModul.getMinPoint_mm.X - p_GSysData.Dachdaten.ListeDachkonstruktion.Item(j).getMinPoint.X

            If diffDach > 0 AndAlso diffDach < diffLinks Then
                minDachk = p_GSysData.Dachdaten.ListeDachkonstruktion.Item(j)
                index = j
                diffLinks = diffDach
            End If

        Next

        ' With no member to the left, the rails stay as they are.
        If Not minDachk Is Nothing Then
            'Verkürzung der Schienen die durch das Loch gehen
            Dim listeSchienenIndizes As New List(Of Integer)
            For s As Integer = 0 To p_GSysData.ListeSchienen.Count - 1

                Dim temp As RechteckGSys = pModul.toRechteckGSys_mm

                ' Here the widening applies to non-portrait modules and runs up and down by
                ' Klemmabstand_mm, so horizontal rails just above or below the module count as
                ' crossing. Example: module Y 1000..1700 with Klemmabstand 20 is tested as
                ' 980..1720.
                If Not field.IstHochkant Then
                    Dim x1 As Decimal = temp.PunktA.X
                    Dim y1 As Decimal = temp.PunktA.Y - p_GSysData.GewaehltesGestellsystem.Klemmabstand_mm
                    Dim x2 As Decimal = temp.PunktC.X
                    Dim y2 As Decimal = temp.PunktC.Y + p_GSysData.GewaehltesGestellsystem.Klemmabstand_mm

                    temp.PunktA = New PunktGSys(x1, y1)
                    temp.PunktB = New PunktGSys(x1, y2)
                    temp.PunktC = New PunktGSys(x2, y2)
                    temp.PunktD = New PunktGSys(x2, y1)
                End If

                If temp.crossedByLine(p_GSysData.ListeSchienen.Item(s).toLine, False) Then
                    listeSchienenIndizes.Add(s)
                End If
            Next
            For Each Schiene As Integer In listeSchienenIndizes

                ' Only horizontal rails (equal start and end Y) are moved.
                If p_GSysData.ListeSchienen.Item(Schiene).Startpunkt_mm.Y = p_GSysData.ListeSchienen.Item(Schiene).Endpunkt_mm.Y Then
                    Dim tempSchiene1 As SchienenteilGSys
                    ' The start X goes to the member's midline X while the end stays, and ID,
                    ' fasteners and type carry over.
                    tempSchiene1 = New SchienenteilGSys(p_GSysData.ListeSchienen.Item(Schiene).ID, New PunktGSys((minDachk.getMinPoint.X + minDachk.getMaxPoint.X) / 2, p_GSysData.ListeSchienen.Item(Schiene).Startpunkt_mm.Y), New PunktGSys(p_GSysData.ListeSchienen.Item(Schiene).Endpunkt_mm.X, p_GSysData.ListeSchienen.Item(Schiene).Endpunkt_mm.Y), 0, _
                                     p_GSysData.ListeSchienen.Item(Schiene).AnzahlBefestigungsmittel, p_GSysData.ListeSchienen.Item(Schiene).ArtDerSchiene)

                    korrigiereSchienenKoordinaten(tempSchiene1)

                    ' The change is kept only if the new start is not right of the old one, so the
                    ' rail can only grow leftwards. Example: old start X 1500 and a member
                    ' spanning X 1100..1300 give 1200, which is taken; a midline of 1600 would
                    ' shorten the rail and is dropped.
                    If tempSchiene1.Startpunkt.X <= p_GSysData.ListeSchienen.Item(Schiene).Startpunkt_mm.X Then
                        p_GSysData.ListeSchienen(Schiene) = New GesamtSchieneGSys(tempSchiene1)
                    End If
                End If
            Next

            ' A vertical connecting rail is considered for portrait modules unless the system is
            ' EINLAGIG_KLEMMSYSTEM or EINLEGESYSTEM_EINLAGIG, and for EINLEGESYSTEM in either
            ' orientation.
            If (field.IstHochkant AndAlso Not (p_GSysData.GewaehltesGestellsystem.GestellsystemTyp = Typ.ArtGSys.EINLAGIG_KLEMMSYSTEM) AndAlso Not (p_GSysData.GewaehltesGestellsystem.GestellsystemTyp = Typ.ArtGSys.EINLEGESYSTEM_EINLAGIG)) _
                OrElse p_GSysData.GewaehltesGestellsystem.GestellsystemTyp = Typ.ArtGSys.EINLEGESYSTEM Then

                'Prüfung ob es schon eine verbindende Schiene gibt.
                listeSchienenIndizes.Clear()

                For i = 0 To p_GSysData.ListeSchienen.Count - 1
                    ' Collects vertical rails whose X lies within the structure's X range, limits
                    ' included, and whose Y span overlaps the module's.
                    If p_GSysData.ListeSchienen.Item(i).Startpunkt_mm.X = p_GSysData.ListeSchienen.Item(i).Endpunkt_mm.X AndAlso _
                        p_GSysData.ListeSchienen.Item(i).Startpunkt_mm.X >= minDachk.getMinPoint.X AndAlso _
                        p_GSysData.ListeSchienen.Item(i).Endpunkt_mm.X <= minDachk.getMaxPoint.X AndAlso _
                        p_GSysData.ListeSchienen.Item(i).Startpunkt_mm.Y < pModul.getMaxPoint_mm.Y AndAlso p_GSysData.ListeSchienen.Item(i).Endpunkt_mm.Y > pModul.getMinPoint_mm.Y Then

                        'Schiene erweitern
                        listeSchienenIndizes.Add(i)

                    End If
                Next


                ' Any vertical rail already found there ends the sub.
                If listeSchienenIndizes.Count > 0 Then Return

                'Erzeugung der verbindenden Schiene
                Dim tempSchiene As SchienenteilGSys
                ' The new vertical rail runs at the member's midline X over the module's full Y
                ' range, with True passed to getAnzahlBfm and getSchienenTyp. Example: a member
                ' spanning X 1100..1300 and module Y 1000..1700 give a rail from (1200,1000) to
                ' (1200,1700).
                tempSchiene = New SchienenteilGSys(p_GSysData.ListeSchienen.Count, New PunktGSys((minDachk.getMinPoint.X + minDachk.getMaxPoint.X) / 2, pModul.getMinPoint_mm.Y), New PunktGSys((minDachk.getMinPoint.X + minDachk.getMaxPoint.X) / 2, pModul.getMaxPoint_mm.Y), 0, _
getAnzahlBfm(p_GSysData, field, True), getSchienenTyp(p_GSysData, field, True))

                korrigiereSchienenKoordinaten(tempSchiene)

                ' Resetting the ID after korrigiereSchienenKoordinaten keeps it equal to the
                ' rail's list index.
                tempSchiene.ID = p_GSysData.ListeSchienen.Count
                p_GSysData.ListeSchienen.Add(New GesamtSchieneGSys(tempSchiene))


            End If
        End If

    End Sub

    ''' <summary>
    ''' verlängert die Schienen nach rechts am Dachfenster
    ''' </summary>
    ''' <param name="p_GSysData">die GSysData-Instanz</param>
    ''' <param name="pModul">das PVmodulGSys</param>
    ''' <param name="field">das Modulfeld</param>
    ''' <param name="loch">das Dachfenster</param>
    Private Sub verlaengernNachRechtsAmLoch(ByRef p_GSysData As GSysData, _
                                            pModul As PVmodulGSys, _
                                            ByVal field As Modulfeld, _
                                            ByVal loch As RechteckGSys)
        ' Holds the smallest positive gap to the right of the module.
        Dim diffRechts As Decimal = Decimal.MaxValue
        Dim minDachk As DachKonstruktionGSys = Nothing
        Dim diffDach As Decimal
        Dim index As Integer = -1

        For j = 0 To p_GSysData.Dachdaten.ListeDachkonstruktion.Count - 1

            ' Measures the gap from the module's right edge to each member's left edge, which is
            ' positive when the member starts beyond that edge. Example: module right X 5000 and
            ' members with left X 5200 and 5600 give 200 and 600, so the 5200 member is chosen.
            diffDach = p_GSysData.Dachdaten.ListeDachkonstruktion.Item(j).getMinPoint.X - pModul.getMaxPoint_mm.X

            If diffDach > 0 AndAlso diffDach < diffRechts Then
                minDachk = p_GSysData.Dachdaten.ListeDachkonstruktion.Item(j)
                index = j
                diffRechts = diffDach
            End If

        Next

        ' With no member to the right, nothing is changed.
        If Not minDachk Is Nothing Then
            'Verkürzung der Schienen die durch das Loch gehen
            Dim listeSchienenIndizes As New List(Of Integer)
            For s As Integer = 0 To p_GSysData.ListeSchienen.Count - 1
                Dim temp As RechteckGSys = pModul.toRechteckGSys_mm

                ' The same up/down widening for non-portrait modules applies as in the left
                ' variant.
                If Not field.IstHochkant Then
                    Dim x1 As Decimal = temp.PunktA.X
                    Dim y1 As Decimal = temp.PunktA.Y - p_GSysData.GewaehltesGestellsystem.Klemmabstand_mm
                    Dim x2 As Decimal = temp.PunktC.X
                    Dim y2 As Decimal = temp.PunktC.Y + p_GSysData.GewaehltesGestellsystem.Klemmabstand_mm

                    temp.PunktA = New PunktGSys(x1, y1)
                    temp.PunktB = New PunktGSys(x1, y2)
                    temp.PunktC = New PunktGSys(x2, y2)
                    temp.PunktD = New PunktGSys(x2, y1)
                End If

                If temp.crossedByLine(p_GSysData.ListeSchienen.Item(s).toLine, False) Then
                    listeSchienenIndizes.Add(s)
                End If
            Next

            For Each Schiene As Integer In listeSchienenIndizes

                'Prüfung ob der Startpunkt den Endpunkt nicht überschreitet, weil sonst die Schiene einen negativen Output erzeugt.
                If p_GSysData.ListeSchienen.Item(Schiene).Startpunkt_mm.Y = p_GSysData.ListeSchienen.Item(Schiene).Endpunkt_mm.Y Then

                    ' The start stays, and the end X moves to the member's midline.
                    Dim tempSchiene1 As SchienenteilGSys
                    tempSchiene1 = New SchienenteilGSys(p_GSysData.ListeSchienen.Item(Schiene).ID, New PunktGSys(p_GSysData.ListeSchienen.Item(Schiene).Startpunkt_mm.X, p_GSysData.ListeSchienen.Item(Schiene).Startpunkt_mm.Y), New PunktGSys((minDachk.getMinPoint.X + minDachk.getMaxPoint.X) / 2, p_GSysData.ListeSchienen.Item(Schiene).Endpunkt_mm.Y), 0, _
                                     p_GSysData.ListeSchienen.Item(Schiene).AnzahlBefestigungsmittel, p_GSysData.ListeSchienen.Item(Schiene).ArtDerSchiene)

                    korrigiereSchienenKoordinaten(tempSchiene1)

                    ' The change is kept only if the new end is not left of the old end, so the
                    ' rail can only grow to the right. Example: old end 4800 with midline 5300 is
                    ' accepted, while a midline of 4500 is not.
                    If tempSchiene1.Endpunkt.X >= p_GSysData.ListeSchienen.Item(Schiene).Endpunkt_mm.X Then
                        p_GSysData.ListeSchienen(Schiene) = New GesamtSchieneGSys(tempSchiene1)
                    End If
                End If
            Next

            ' The same orientation and system conditions apply as in the left variant.
            If (field.IstHochkant AndAlso Not (p_GSysData.GewaehltesGestellsystem.GestellsystemTyp = Typ.ArtGSys.EINLAGIG_KLEMMSYSTEM) AndAlso Not (p_GSysData.GewaehltesGestellsystem.GestellsystemTyp = Typ.ArtGSys.EINLEGESYSTEM_EINLAGIG)) _
                OrElse p_GSysData.GewaehltesGestellsystem.GestellsystemTyp = Typ.ArtGSys.EINLEGESYSTEM Then

                'Prüfung ob es schon eine verbindende Schiene gibt.
                listeSchienenIndizes.Clear()
                For i = 0 To p_GSysData.ListeSchienen.Count - 1

                    ' The test matches the left variant: a vertical rail with X inside the
                    ' member's X range and a Y span overlapping the module's.
                    If p_GSysData.ListeSchienen.Item(i).Startpunkt_mm.X = p_GSysData.ListeSchienen.Item(i).Endpunkt_mm.X AndAlso _
                        p_GSysData.ListeSchienen.Item(i).Startpunkt_mm.X >= minDachk.getMinPoint.X AndAlso _
                        p_GSysData.ListeSchienen.Item(i).Endpunkt_mm.X <= minDachk.getMaxPoint.X AndAlso _
                        p_GSysData.ListeSchienen.Item(i).Startpunkt_mm.Y < pModul.getMaxPoint_mm.Y AndAlso p_GSysData.ListeSchienen.Item(i).Endpunkt_mm.Y > pModul.getMinPoint_mm.Y Then

                        'Schiene erweitern
                        listeSchienenIndizes.Add(i)

                    End If
                Next


                ' A match means no rail is appended.
                If listeSchienenIndizes.Count > 0 Then Return

                'Erzeugung der verbindenden Schiene
                Dim tempSchiene As SchienenteilGSys
                ' The vertical rail runs at the member's midline X from the module's lower to its
                ' upper Y.
                tempSchiene = New SchienenteilGSys(p_GSysData.ListeSchienen.Count, New PunktGSys((minDachk.getMinPoint.X + minDachk.getMaxPoint.X) / 2, pModul.getMinPoint_mm.Y), New PunktGSys((minDachk.getMinPoint.X + minDachk.getMaxPoint.X) / 2, pModul.getMaxPoint_mm.Y), 0, _
getAnzahlBfm(p_GSysData, field, True), getSchienenTyp(p_GSysData, field, True))

                korrigiereSchienenKoordinaten(tempSchiene)

                ' The ID is re-set so it matches the append index.
                tempSchiene.ID = p_GSysData.ListeSchienen.Count
                p_GSysData.ListeSchienen.Add(New GesamtSchieneGSys(tempSchiene))


            End If

        End If
    End Sub


    ''' <summary>
    ''' verlängert die Schienen nach oben am Feldrand
    ''' </summary>
    ''' <param name="p_GSysData">die GSysData-Instanz</param>
    ''' <param name="pModul">das PVmodulGSys</param>
    ''' <param name="field">das Modulfeld</param>
    Private Sub verlaengernNachObenAmFeldRand(ByRef p_GSysData As GSysData, _
                                               pModul As PVmodulGSys, _
                                               ByVal field As Modulfeld)
        ' Holds the smallest positive gap above the field.
        Dim diffOben As Decimal = Decimal.MaxValue
        Dim minDachk As DachKonstruktionGSys = Nothing
        Dim diffDach As Decimal
        Dim index As Integer = -1

        For j = 0 To p_GSysData.Dachdaten.ListeDachkonstruktion.Count - 1

            ' The gap is measured from the field's top edge rather than the module's, so the
            ' chosen member lies above the whole field. The crossing test below still uses the
            ' single module. Example: field top Y 6000 and a member with lower Y 6150 give 150.
            diffDach = p_GSysData.Dachdaten.ListeDachkonstruktion.Item(j).getMinPoint.Y - field.MaxPoint_mm.Y

            If diffDach > 0 AndAlso diffDach < diffOben Then
                minDachk = p_GSysData.Dachdaten.ListeDachkonstruktion.Item(j)
                index = j
                diffOben = diffDach
            End If

        Next

        ' Without a member above the field, nothing changes.
        If Not minDachk Is Nothing Then

            'Verkürzung der Schienen die durch das Loch gehen
            Dim listeSchienenIndizes As New List(Of Integer)
            For s As Integer = 0 To p_GSysData.ListeSchienen.Count - 1
                Dim temp As RechteckGSys = pModul.toRechteckGSys_mm

                ' Portrait modules get the left/right widening by Klemmabstand_mm here too.
                If field.IstHochkant Then

                    Dim x1 As Decimal = temp.PunktA.X - p_GSysData.GewaehltesGestellsystem.Klemmabstand_mm
                    Dim y1 As Decimal = temp.PunktA.Y
                    Dim x2 As Decimal = temp.PunktC.X + p_GSysData.GewaehltesGestellsystem.Klemmabstand_mm
                    Dim y2 As Decimal = temp.PunktC.Y

                    temp.PunktA = New PunktGSys(x1, y1)
                    temp.PunktB = New PunktGSys(x1, y2)
                    temp.PunktC = New PunktGSys(x2, y2)
                    temp.PunktD = New PunktGSys(x2, y1)
                End If

                If temp.crossedByLine(p_GSysData.ListeSchienen.Item(s).toLine, False) Then
                    listeSchienenIndizes.Add(s)
                End If
            Next

            For Each Schiene As Integer In listeSchienenIndizes
                'Prüfung ob der Startpunkt den Endpunkt nicht überschreitet, weil sonst die Schiene einen negativen Output erzeugt
                If p_GSysData.ListeSchienen.Item(Schiene).Startpunkt_mm.X = p_GSysData.ListeSchienen.Item(Schiene).Endpunkt_mm.X Then

                    Dim tempSchiene1 As SchienenteilGSys
                    ' The end Y is set to the member's midline, with the start X used for both
                    ' points since the rail is vertical. No length check is applied.
                    tempSchiene1 = New SchienenteilGSys(p_GSysData.ListeSchienen.Item(Schiene).ID, New PunktGSys(p_GSysData.ListeSchienen.Item(Schiene).Startpunkt_mm.X, p_GSysData.ListeSchienen.Item(Schiene).Startpunkt_mm.Y), New PunktGSys(p_GSysData.ListeSchienen.Item(Schiene).Startpunkt_mm.X, (minDachk.getMinPoint.Y + minDachk.getMaxPoint.Y) / 2), 0, _
                                     p_GSysData.ListeSchienen.Item(Schiene).AnzahlBefestigungsmittel, p_GSysData.ListeSchienen.Item(Schiene).ArtDerSchiene)

                    korrigiereSchienenKoordinaten(tempSchiene1)

                    ' Replacement by index leaves the list length and the other indices unchanged.
                    p_GSysData.ListeSchienen(Schiene) = New GesamtSchieneGSys(tempSchiene1)
                End If
            Next

            ' The conditions match the opening variants: IstHochkant false and the system not
            ' EINLAGIG_KLEMMSYSTEM.
            If Not field.IstHochkant AndAlso Not (p_GSysData.GewaehltesGestellsystem.GestellsystemTyp = Typ.ArtGSys.EINLAGIG_KLEMMSYSTEM) Then

                'Prüfung ob es schon eine verbindende Schiene gibt.

                listeSchienenIndizes.Clear()
                For i = 0 To p_GSysData.ListeSchienen.Count - 1

                    ' An existing horizontal rail counts only if its Y equals the member's midline
                    ' exactly, not merely lies inside the member. Decimal arithmetic keeps that
                    ' midline exact; for example, Y 6150..6310 gives 6230.
                    If p_GSysData.ListeSchienen.Item(i).Startpunkt_mm.Y = p_GSysData.ListeSchienen.Item(i).Endpunkt_mm.Y AndAlso _
                        p_GSysData.ListeSchienen.Item(i).Startpunkt_mm.Y = (minDachk.getMinPoint.Y + minDachk.getMaxPoint.Y) / 2 AndAlso _
                        p_GSysData.ListeSchienen.Item(i).Startpunkt_mm.X < pModul.getMaxPoint_mm.X AndAlso p_GSysData.ListeSchienen.Item(i).Endpunkt_mm.X > pModul.getMinPoint_mm.X Then

                        'Schiene erweitern
                        listeSchienenIndizes.Add(i)
                    End If
                Next
                ' A rail already on the midline ends the sub.
                If listeSchienenIndizes.Count > 0 Then Return

                Dim tempSchiene As SchienenteilGSys
                ' A horizontal rail is placed across the module's X range on the member's midline,
                ' with False passed for the horizontal case.
                tempSchiene = New SchienenteilGSys(p_GSysData.ListeSchienen.Count, New PunktGSys(pModul.getMinPoint_mm.X, (minDachk.getMinPoint.Y + minDachk.getMaxPoint.Y) / 2), New PunktGSys(pModul.getMaxPoint_mm.X, (minDachk.getMinPoint.Y + minDachk.getMaxPoint.Y) / 2), 0, _
getAnzahlBfm(p_GSysData, field, False), getSchienenTyp(p_GSysData, field, False))

                korrigiereSchienenKoordinaten(tempSchiene)

                ' The ID is set again after korrigiereSchienenKoordinaten to equal the index the
                ' rail is appended at.
                tempSchiene.ID = p_GSysData.ListeSchienen.Count
                p_GSysData.ListeSchienen.Add(New GesamtSchieneGSys(tempSchiene))
            End If
        End If

    End Sub


End Module
End Namespace
