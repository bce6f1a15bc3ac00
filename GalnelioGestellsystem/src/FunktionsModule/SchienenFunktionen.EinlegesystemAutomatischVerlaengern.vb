' Lays out the rails of an insertion mounting system over module fields, then lengthens rails
' wherever modules overhang the roof structure too far. Cross rails are built per module layer
' along the top edge, the bottom edge and the gaps between rows. Each rail part goes through
' korrigiereSchienenKoordinaten, is wrapped in a GesamtSchieneGSys, and the whole set is finally
' merged by EinlegeSchienenVerbinden. Base rails are placed vertically, either on roof
' constructions under the field or at even spacing. Both layout routines share
' r_GSysData.ListeSchienen: the cross-rail routine clears it, while the base-rail routine only
' appends, so base rails survive only if they are added afterwards. The first entry of
' ListeDachkonstruktion alone decides whether the roof counts as a rafter roof, and that choice
' selects the X-direction or the Y-direction checks during extension.
Imports Galnelio.Gestellsystem.GSysDatas

Namespace FunktionsModule
Partial Public Module SchienenFunktionen

#Region "Einlegesystem"

    ''' <summary>
    ''' Dieses Unterprogramm setzt die Schienen an den richtigen Platz
    ''' </summary>
    ''' <param name="r_GSysData"></param>
    ''' <remarks></remarks>
    Private Sub fuegeEinlegeSchienenHinzu(ByRef r_GSysData As GSysData, ByVal p_Felder As List(Of Modulfeld))
        ' Everything already in ListeSchienen is dropped here, including base rails from an
        ' earlier call, so this routine has to run before any rails that must remain are appended.
        r_GSysData.ListeSchienen.Clear()

        ' Rails 1 and 2 are the top and bottom rails, so middle rails start at 3; numbering
        ' restarts for every layer, so numbers repeat across layers and fields.
        Dim index As Integer
        Dim Y_Pos As Decimal

        For Each aktuellesFeld As Modulfeld In p_Felder

            ' Rails are generated per sorted layer of the field rather than per field, so every
            ' layer gets its own top, bottom and middle rails.
            For Each aktuelleLage As Modulfeld In aktuellesFeld.getModulReihenSortiert(30, r_GSysData.GewaehltesGestellsystem.AbstandZwischenModulreihen_mm)

                ' The upright and the landscape branch use the same placement rules; both take
                ' ModuleHeight_mm of the layer as the row pitch.
                If aktuelleLage.IstHochkant Then

                    'Obere Quetschiene
                    Dim obereQuerschiene As New SchienenteilGSys(1,
                                                                 New PunktGSys(aktuelleLage.MinPoint_mm.X - r_GSysData.GewaehltesGestellsystem.Endklemmabstand_mm, aktuelleLage.MinPoint_mm.Y),
                                                                 New PunktGSys(aktuelleLage.MaxPoint_mm.X + r_GSysData.GewaehltesGestellsystem.Endklemmabstand_mm, aktuelleLage.MinPoint_mm.Y),
                                                                 0, 1, enumArtDerSchiene.Querschiene)

                    ' Every cross rail spans the layer width plus Endklemmabstand_mm on each side,
                    ' so the end clamps beyond the outer modules still have rail under them.
                    korrigiereSchienenKoordinaten(obereQuerschiene)

                    r_GSysData.ListeSchienen.Add(New GesamtSchieneGSys(obereQuerschiene))

                    'Untere Quetschiene
                    Dim untereQuerschiene As New SchienenteilGSys(2,
                                                                 New PunktGSys(aktuelleLage.MinPoint_mm.X - r_GSysData.GewaehltesGestellsystem.Endklemmabstand_mm, aktuelleLage.MaxPoint_mm.Y),
                                                                 New PunktGSys(aktuelleLage.MaxPoint_mm.X + r_GSysData.GewaehltesGestellsystem.Endklemmabstand_mm, aktuelleLage.MaxPoint_mm.Y),
                                                                 0, 1, enumArtDerSchiene.Querschiene)
                    korrigiereSchienenKoordinaten(untereQuerschiene)
                    r_GSysData.ListeSchienen.Add(New GesamtSchieneGSys(untereQuerschiene))

                    ' The first middle rail lies in the centre of the gap below the first row: top
                    ' edge plus one module height plus half the row gap. Example: MinPoint Y 0,
                    ' module height 1700 and gap 20 give 1710.
                    Y_Pos = aktuelleLage.MinPoint_mm.Y + aktuelleLage.ModuleHeight_mm + (aktuelleLage.getYDistanz_mm / 2)

                    index = 3
                    ' There is one middle rail per gap between rows, so a single-row layer gets
                    ' none; for three rows the example continues with a second rail at 1710 + 1720
                    ' = 3430.
                    For iZeile = 1 To aktuelleLage.AnzahlModulreihen - 1
                        Dim mittlereQuerschiene As New SchienenteilGSys(index,
                                                                        New PunktGSys(aktuelleLage.MinPoint_mm.X - r_GSysData.GewaehltesGestellsystem.Endklemmabstand_mm, Y_Pos),
                                                                        New PunktGSys(aktuelleLage.MaxPoint_mm.X + r_GSysData.GewaehltesGestellsystem.Endklemmabstand_mm, Y_Pos),
                                                                        0, 1, enumArtDerSchiene.Querschiene)
                        korrigiereSchienenKoordinaten(mittlereQuerschiene)
                        r_GSysData.ListeSchienen.Add(New GesamtSchieneGSys(mittlereQuerschiene))

                        ' Advancing by one module height plus one gap keeps each rail centred in
                        ' the next gap.
                        Y_Pos += aktuelleLage.ModuleHeight_mm + aktuelleLage.getYDistanz_mm
                        index += 1
                    Next
                Else

                    'Obere Quetschiene
                    Dim obereQuerschiene As New SchienenteilGSys(1,
                                                                New PunktGSys(aktuelleLage.MinPoint_mm.X - r_GSysData.GewaehltesGestellsystem.Endklemmabstand_mm, aktuelleLage.MinPoint_mm.Y),
                                                                New PunktGSys(aktuelleLage.MaxPoint_mm.X + r_GSysData.GewaehltesGestellsystem.Endklemmabstand_mm, aktuelleLage.MinPoint_mm.Y),
                                                                0, 1, enumArtDerSchiene.Querschiene)
                    korrigiereSchienenKoordinaten(obereQuerschiene)
                    r_GSysData.ListeSchienen.Add(New GesamtSchieneGSys(obereQuerschiene))

                    'Untere Quetschiene
                    Dim untereQuerschiene As New SchienenteilGSys(2,
                                                                 New PunktGSys(aktuelleLage.MinPoint_mm.X - r_GSysData.GewaehltesGestellsystem.Endklemmabstand_mm, aktuelleLage.MaxPoint_mm.Y),
                                                                 New PunktGSys(aktuelleLage.MaxPoint_mm.X + r_GSysData.GewaehltesGestellsystem.Endklemmabstand_mm, aktuelleLage.MaxPoint_mm.Y),
                                                                 0, 1, enumArtDerSchiene.Querschiene)
                    korrigiereSchienenKoordinaten(untereQuerschiene)
                    r_GSysData.ListeSchienen.Add(New GesamtSchieneGSys(untereQuerschiene))

                    Y_Pos = aktuelleLage.MinPoint_mm.Y + aktuelleLage.ModuleHeight_mm + (aktuelleLage.getYDistanz_mm / 2)

                    ' This plays the same role as index in the upright branch and is reset to 3
                    ' for each layer.
                    Dim aktuellerIndex As Integer = 3
                    For iZeile = 1 To aktuelleLage.AnzahlModulreihen - 1
                        Dim mittlereQuerschiene As New SchienenteilGSys(aktuellerIndex,
                                                                        New PunktGSys(aktuelleLage.MinPoint_mm.X - r_GSysData.GewaehltesGestellsystem.Endklemmabstand_mm, Y_Pos),
                                                                        New PunktGSys(aktuelleLage.MaxPoint_mm.X + r_GSysData.GewaehltesGestellsystem.Endklemmabstand_mm, Y_Pos),
                                                                        0, 1, enumArtDerSchiene.Querschiene)
                        korrigiereSchienenKoordinaten(mittlereQuerschiene)
                        r_GSysData.ListeSchienen.Add(New GesamtSchieneGSys(mittlereQuerschiene))

                        Y_Pos += aktuelleLage.ModuleHeight_mm + aktuelleLage.getYDistanz_mm
                        aktuellerIndex += 1
                    Next
                End If
            Next
        Next

        ' Merging runs once over the rails of all fields and layers together, and its result
        ' replaces the list, so later code sees only the rails returned by
        ' EinlegeSchienenVerbinden.
        r_GSysData.ListeSchienen = EinlegeSchienenVerbinden(r_GSysData.ListeSchienen, 20000, 30, r_GSysData.GewaehltesGestellsystem.AbstandZwischenModulreihen_mm, -1)
    End Sub

    ''' <summary>
    ''' Diese Schienen werden in die Grundschienen eingelegt. Auf den Grundschienen werden die Module befestigt
    ''' </summary>
    ''' <param name="r_GSysData"></param>
    ''' <remarks></remarks>
    Private Sub fuegeGrundschienenEinlegesystemHinzu(ByRef r_GSysData As GSysData, ByVal p_Felder As List(Of Modulfeld))
        ' Places vertical base rails spanning each field from its minimum to its maximum Y and
        ' appends them to ListeSchienen without clearing it. On a rafter roof the rails sit at the
        ' X midpoints of selected constructions under the field; otherwise they are spread evenly
        ' between the field's left and right edges.
        Dim AnzahlSiKo As Integer
        Dim AbstandSiKo As Decimal

        'Schienen einzeichnen
        For Each aktuellesFeld As Modulfeld In p_Felder
            ' Only the first roof construction decides the roof type, and that decision applies to
            ' every field.
            If getDachkonstruktion_Sparrendach(r_GSysData.Dachdaten.ListeDachkonstruktion(0)) Then
                Dim ZusammenhaengendeKons As New List(Of DachKonstruktionGSys)

                ' The search area is the field path built with Endklemmabstand_mm for both
                ' arguments. At least one construction must be found, because the first and last
                ' entries are read directly.
                ZusammenhaengendeKons = getDachkonstruktionenUnterBereich(aktuellesFeld.GetGraphicsPath_mm(r_GSysData.GewaehltesGestellsystem.Endklemmabstand_mm,
                                                                                                            r_GSysData.GewaehltesGestellsystem.Endklemmabstand_mm),
                                                                          r_GSysData.Dachdaten.ListeDachkonstruktion)

                ' The first and the last construction in the returned list always get a rail,
                ' numbered 1 and 2, at the midpoint between their min and max X.
                Dim erstekonstruktion As New SchienenteilGSys(1, New PunktGSys((ZusammenhaengendeKons(0).getMinPoint.X + ZusammenhaengendeKons(0).getMaxPoint.X) / 2, aktuellesFeld.MinPoint_mm.Y),
                                                              New PunktGSys((ZusammenhaengendeKons(0).getMinPoint.X + ZusammenhaengendeKons(0).getMaxPoint.X) / 2, aktuellesFeld.MaxPoint_mm.Y), 0, 1, enumArtDerSchiene.Grundschiene)
                korrigiereSchienenKoordinaten(erstekonstruktion)
                r_GSysData.ListeSchienen.Add(New GesamtSchieneGSys(erstekonstruktion))

                erstekonstruktion = New SchienenteilGSys(2,
                                                         New PunktGSys((ZusammenhaengendeKons(ZusammenhaengendeKons.Count - 1).getMinPoint.X + ZusammenhaengendeKons(ZusammenhaengendeKons.Count - 1).getMaxPoint.X) / 2,
                                                                       aktuellesFeld.MinPoint_mm.Y),
                                                         New PunktGSys((ZusammenhaengendeKons(ZusammenhaengendeKons.Count - 1).getMinPoint.X + ZusammenhaengendeKons(ZusammenhaengendeKons.Count - 1).getMaxPoint.X) / 2,
                                                                       aktuellesFeld.MaxPoint_mm.Y), 0, 1, enumArtDerSchiene.Grundschiene)
                korrigiereSchienenKoordinaten(erstekonstruktion)
                r_GSysData.ListeSchienen.Add(New GesamtSchieneGSys(erstekonstruktion))

                ' AnzahlSiKo is the step, counted in constructions, between neighbouring rails. It
                ' starts at the largest step (count - 1) and is reduced until the span fits; a
                ' step of 1 puts a rail on every construction.
                AnzahlSiKo = Math.Max(ZusammenhaengendeKons.Count - 1, 1)
                If (r_GSysData.aufJedeDachkonstruktionBelegen) Then AnzahlSiKo = 1 'Bei Halle muss Schiene an Anfang und Ende sitzen. Keine Schiene weglassen

                'Wenn die Minimale Dachkonstruktionsbreite nicht unterschritten wird und noch eine weiter bis zur Modulgrenze liegt, füge diese dennoch hinzu
                AbstandSiKo = 0
                ' The span is measured only from construction 0 to construction AnzahlSiKo, using
                ' max X, so only the first step is checked against the limit, not each later one.
                If ZusammenhaengendeKons.Count > 1 Then AbstandSiKo = Math.Abs(ZusammenhaengendeKons(AnzahlSiKo).getMaxPoint.X - ZusammenhaengendeKons(0).getMaxPoint.X)
                ' Example: seven constructions with max X at 0, 600, ..., 3600 and a limit of
                ' 1300. Step 6 gives 3600, 5 gives 3000, 4 gives 2400, 3 gives 1800 and 2 gives
                ' 1200, which fits, so the step stays 2.
                While AnzahlSiKo > 1 AndAlso AbstandSiKo > r_GSysData.GewaehltesGestellsystem.GestellsystemTyp.max_Abstand_zw_zwei_Dachnahen_Schienen_bei_Doppellagig_in_mm
                    AnzahlSiKo -= 1
                    AbstandSiKo = Math.Abs(ZusammenhaengendeKons(AnzahlSiKo).getMaxPoint.X - ZusammenhaengendeKons(0).getMaxPoint.X)
                End While

                Dim Index As Integer = 0
                ' counter continues the per-field numbering after rails 1 and 2.
                Dim counter As Integer = 3
                ' Index runs through step, 2*step, and so on, and stops before the last
                ' construction, which already has rail 2. In the example above, rails land on
                ' constructions 2 and 4 while 6 is the last one.
                Do
                    Index += AnzahlSiKo

                    If Index >= ZusammenhaengendeKons.Count - 1 Then Exit Do

                    erstekonstruktion = New SchienenteilGSys(counter, New PunktGSys((ZusammenhaengendeKons(Index).getMinPoint.X + ZusammenhaengendeKons(Index).getMaxPoint.X) / 2, aktuellesFeld.MinPoint_mm.Y),
                                                             New PunktGSys((ZusammenhaengendeKons(Index).getMinPoint.X + ZusammenhaengendeKons(Index).getMaxPoint.X) / 2,
                                                                           aktuellesFeld.MaxPoint_mm.Y), 0, 1, enumArtDerSchiene.Grundschiene)
                    korrigiereSchienenKoordinaten(erstekonstruktion)
                    r_GSysData.ListeSchienen.Add(New GesamtSchieneGSys(erstekonstruktion))
                    counter += 1
                Loop
            Else
                'Einfach mit gleichem Abstand belegen
                Dim linkeKonstruktion As New SchienenteilGSys(1, New PunktGSys(aktuellesFeld.MinPoint_mm.X, aktuellesFeld.MinPoint_mm.Y), New PunktGSys(aktuellesFeld.MinPoint_mm.X, aktuellesFeld.MaxPoint_mm.Y), 0, 1, enumArtDerSchiene.Grundschiene)
                korrigiereSchienenKoordinaten(linkeKonstruktion)

                r_GSysData.ListeSchienen.Add(New GesamtSchieneGSys(linkeKonstruktion))

                Dim rechteKonstruktion As New SchienenteilGSys(2, New PunktGSys(aktuellesFeld.MaxPoint_mm.X, aktuellesFeld.MinPoint_mm.Y), New PunktGSys(aktuellesFeld.MaxPoint_mm.X, aktuellesFeld.MaxPoint_mm.Y), 0, 1, enumArtDerSchiene.Grundschiene)
                korrigiereSchienenKoordinaten(rechteKonstruktion)

                r_GSysData.ListeSchienen.Add(New GesamtSchieneGSys(rechteKonstruktion))

                ' The rail count, edge rails included, is the field width divided by the maximum
                ' spacing, rounded up, plus one, and at least 2. The rails are then spread evenly. Example:
                ' a width of 3000 mm and a limit of 1300 mm give ceil(2.31) + 1 = 4 rails, 1000 mm
                ' apart.
                AnzahlSiKo = Math.Max(Math.Ceiling(aktuellesFeld.Breite_mm / r_GSysData.GewaehltesGestellsystem.GestellsystemTyp.max_Abstand_zw_zwei_Dachnahen_Schienen_bei_Doppellagig_in_mm) + 1, 2)
                ' AnzahlSiKo - 1 is the number of gaps; the lower bound of 2 keeps the divisor at
                ' 1 or more, even for a zero-width field.
                AbstandSiKo = aktuellesFeld.Breite_mm / (AnzahlSiKo - 1)

                ' Both edge rails are already in the list, so only interior rails remain; in the
                ' 3000 mm example two follow, at 1000 and 2000 mm from the left edge.
                AnzahlSiKo -= 2

                ' insPos accumulates the spacing, so the last interior rail ends one spacing short
                ' of the right edge, where rail 2 already sits.
                Dim insPos As Decimal = aktuellesFeld.MinPoint_mm.X
                Dim counter As Integer = 3
                Do While AnzahlSiKo > 0
                    insPos += AbstandSiKo
                    rechteKonstruktion = New SchienenteilGSys(counter, New PunktGSys(insPos, aktuellesFeld.MinPoint_mm.Y),
                                                                New PunktGSys(insPos, aktuellesFeld.MaxPoint_mm.Y), 0, 1, enumArtDerSchiene.Grundschiene)
                    korrigiereSchienenKoordinaten(rechteKonstruktion)

                    r_GSysData.ListeSchienen.Add(New GesamtSchieneGSys(rechteKonstruktion))

                    AnzahlSiKo -= 1
                    counter += 1
                Loop
            End If
        Next


    End Sub

#End Region

#Region "Schienen verlängern"

    ''' <summary>
    ''' Diese Funktion verlängert die Schienen, wenn die Module über die Dachkonstruktion hinaus überstehen
    ''' </summary>
    ''' <param name="p_GSysData"></param>
    ''' <remarks></remarks>
    Public Sub SchienenAutomatischVerlaengern(ByRef p_GSysData As GSysData)
        'Pruefen ob die Schienen sehr lange raugeführt werden müssen
        For Each aktuellesFeld As Modulfeld In getModuleFields(p_GSysData)
            ' Each module lying on a field edge is checked against the nearest roof construction
            ' crossing the field: on a rafter roof only the left and right edges, otherwise only
            ' the top and bottom edges. When the overhang from that construction to the edge
            ' exceeds max_Kragarm_mm, the matching verlaengern helper is called for this module,
            ' so an edge shared by several modules leads to one call per module.
            For Each aktuellesModul As PVmodulGSys In aktuellesFeld.ListePVModule

                ' Edge membership is an exact Decimal comparison, so only modules whose max X
                ' equals the field's max X qualify.
                If aktuellesModul.getMaxPoint_mm.X = aktuellesFeld.MaxPoint_mm.X AndAlso getDachkonstruktion_Sparrendach(p_GSysData.Dachdaten.ListeDachkonstruktion(0)) Then
                    'Überprfen ob das Modul zu weit überragt. Wenn ja Schienen verlängern


                    Dim minVerlaengerungX As Decimal = Decimal.MaxValue
                    Dim liefereNaechsteKonstruktion As DachKonstruktionGSys = Nothing
                    Dim NaechsteKonsIndex As Integer = -1
                    Dim testVerlaengerung As Decimal
                    For i As Integer = 0 To p_GSysData.Dachdaten.ListeDachkonstruktion.Count - 1
                        ' This is the distance from the field's right edge back to a
                        ' construction's left side. The > 0 filter keeps only constructions that
                        ' start left of the edge, and the minimum picks the nearest one. Example:
                        ' edge 5000 with constructions starting at 3800 and 4600 gives 1200 and
                        ' 400, so 400 is kept.
                        testVerlaengerung = aktuellesFeld.MaxPoint_mm.X - p_GSysData.Dachdaten.ListeDachkonstruktion(i).getMinPoint.X

                        ' Passing False to crossedByLine limits the candidates to constructions
                        ' whose line crosses the field rectangle; constructions beside the field
                        ' are ignored even if they are nearer.
                        If aktuellesFeld.toRechteckGSys.crossedByLine(p_GSysData.Dachdaten.ListeDachkonstruktion(i).toLine, False) AndAlso
                            testVerlaengerung > 0 AndAlso
                                Math.Abs(testVerlaengerung) < minVerlaengerungX Then
                            minVerlaengerungX = testVerlaengerung
                            NaechsteKonsIndex = i
                            liefereNaechsteKonstruktion = p_GSysData.Dachdaten.ListeDachkonstruktion(i)
                        End If
                    Next

                    'Wenn negative Verlängerung also Übergreifung, dann nicht verlängern
                    If liefereNaechsteKonstruktion IsNot Nothing AndAlso Math.Abs(minVerlaengerungX) > p_GSysData.GewaehltesGestellsystem.GestellsystemTyp.max_Kragarm_mm Then
                        ' Continuing the example, with max_Kragarm_mm 500 the 400 mm overhang
                        ' stays as it is; an overhang of 600 would lengthen the rails to the
                        ' right.
                        verlaengernNachRechtsAmFeldRand(p_GSysData, aktuellesModul, aktuellesFeld)
                    End If
                End If

                ' The left edge is tested independently of the right, so a module filling the
                ' whole field width can trigger both extensions.
                If aktuellesModul.getMinPoint_mm.X = aktuellesFeld.MinPoint_mm.X AndAlso getDachkonstruktion_Sparrendach(p_GSysData.Dachdaten.ListeDachkonstruktion(0)) Then
                    'Überprfen ob das Modul zu weit überragt. Wenn ja Schienen verlängern
                    Dim minVerlaengerungX As Decimal = Decimal.MaxValue
                    Dim liefereNaechsteKonstruktion As DachKonstruktionGSys = Nothing
                    Dim NaechsteKonsIndex As Integer = -1
                    Dim testVerlaengerung As Decimal
                    For i As Integer = 0 To p_GSysData.Dachdaten.ListeDachkonstruktion.Count - 1
                        ' This mirrors the right edge: the distance runs from the field's left
                        ' edge forward to a construction's left side. A construction that
                        ' straddles the edge gives 0 or less, and then nothing is extended.
                        testVerlaengerung = p_GSysData.Dachdaten.ListeDachkonstruktion(i).getMinPoint.X - aktuellesFeld.MinPoint_mm.X
                        If aktuellesFeld.toRechteckGSys.crossedByLine(p_GSysData.Dachdaten.ListeDachkonstruktion(i).toLine, False) AndAlso
                            testVerlaengerung < minVerlaengerungX Then
                            minVerlaengerungX = testVerlaengerung
                            NaechsteKonsIndex = i
                            liefereNaechsteKonstruktion = p_GSysData.Dachdaten.ListeDachkonstruktion(i)
                        End If
                    Next

                    'Wenn negative Verlängerung also Übergreifung, dann nicht verlängern
                    If liefereNaechsteKonstruktion IsNot Nothing AndAlso minVerlaengerungX > p_GSysData.GewaehltesGestellsystem.GestellsystemTyp.max_Kragarm_mm Then
                        ' Example: field left edge 0 with constructions starting at 700 and 1300
                        ' gives 700; with max_Kragarm_mm 500 the rails are lengthened to the left.
                        verlaengernNachLinksAmFeldRand(p_GSysData, aktuellesModul, aktuellesFeld)
                    End If
                End If

                ' On any roof other than a rafter roof the overhang is measured along Y instead,
                ' mirroring the X checks above.
                If aktuellesModul.getMaxPoint_mm.Y = aktuellesFeld.MaxPoint_mm.Y AndAlso Not getDachkonstruktion_Sparrendach(p_GSysData.Dachdaten.ListeDachkonstruktion(0)) Then
                    'Überprfen ob das Modul zu weit überragt. Wenn ja Schienen verlängern
                    Dim minVerlaengerungY As Decimal = Decimal.MaxValue
                    Dim liefereNaechsteKonstruktion As DachKonstruktionGSys = Nothing
                    Dim NaechsteKonsIndex As Integer = -1
                    Dim testVerlaengerung As Decimal
                    For i As Integer = 0 To p_GSysData.Dachdaten.ListeDachkonstruktion.Count - 1
                        ' This is the same nearest-construction search as for the right edge,
                        ' taken from the field's max Y back to each construction's min Y.
                        testVerlaengerung = aktuellesFeld.MaxPoint_mm.Y - p_GSysData.Dachdaten.ListeDachkonstruktion(i).getMinPoint.Y
                        If aktuellesFeld.toRechteckGSys.crossedByLine(p_GSysData.Dachdaten.ListeDachkonstruktion(i).toLine, False) AndAlso
                            testVerlaengerung > 0 AndAlso
                            testVerlaengerung < minVerlaengerungY Then
                            minVerlaengerungY = testVerlaengerung
                            NaechsteKonsIndex = i
                            liefereNaechsteKonstruktion = p_GSysData.Dachdaten.ListeDachkonstruktion(i)
                        End If
                    Next

                    'Wenn negative Verlängerung also Übergreifung, dann nicht verlängern
                    If liefereNaechsteKonstruktion IsNot Nothing AndAlso minVerlaengerungY > p_GSysData.GewaehltesGestellsystem.GestellsystemTyp.max_Kragarm_mm Then
                        verlaengernNachObenAmFeldRand(p_GSysData, aktuellesModul, aktuellesFeld)
                    End If
                End If

                If aktuellesModul.getMinPoint_mm.Y = aktuellesFeld.MinPoint_mm.Y AndAlso Not getDachkonstruktion_Sparrendach(p_GSysData.Dachdaten.ListeDachkonstruktion(0)) Then
                    'Überprfen ob das Modul zu weit überragt. Wenn ja Schienen verlängern
                    Dim minVerlaengerungY As Decimal = Decimal.MaxValue
                    Dim liefereNaechsteKonstruktion As DachKonstruktionGSys = Nothing
                    Dim NaechsteKonsIndex As Integer = -1
                    Dim testVerlaengerung As Decimal
                    For i As Integer = 0 To p_GSysData.Dachdaten.ListeDachkonstruktion.Count - 1
                        ' Like the left edge, this has no > 0 filter: a construction starting at
                        ' or before the field's min Y makes the minimum 0 or negative and prevents
                        ' the extension.
                        testVerlaengerung = p_GSysData.Dachdaten.ListeDachkonstruktion(i).getMinPoint.Y - aktuellesFeld.MinPoint_mm.Y
                        If aktuellesFeld.toRechteckGSys.crossedByLine(p_GSysData.Dachdaten.ListeDachkonstruktion(i).toLine, False) AndAlso
                            testVerlaengerung < minVerlaengerungY Then
                            minVerlaengerungY = testVerlaengerung
                            NaechsteKonsIndex = i
                            liefereNaechsteKonstruktion = p_GSysData.Dachdaten.ListeDachkonstruktion(i)
                        End If
                    Next

                    'Wenn negative Verlängerung also Übergreifung, dann nicht verlängern
                    If liefereNaechsteKonstruktion IsNot Nothing AndAlso minVerlaengerungY > p_GSysData.GewaehltesGestellsystem.GestellsystemTyp.max_Kragarm_mm Then
                        verlaengernNachUntenAmFeldRand(p_GSysData, aktuellesModul, aktuellesFeld)
                    End If
                End If

            Next

            'Wenn dann das Schienen immernoch zu weit überstehen, dann hier entfernen
            For Each aktuellesLoch As RechteckGSys In aktuellesFeld.listeLoecher
                ' Holes are handled per module. A module ending within one module gap of a hole
                ' side, and lying fully inside the hole's span on the other axis, gets the same
                ' overhang check, measured against constructions crossing the module rather than
                ' the whole field.
                For Each aktuellesModul As PVmodulGSys In aktuellesFeld.ListePVModule

                    ' The code treats getBoundaryPoint(True) as the hole's lower corner and
                    ' getBoundaryPoint(False) as its upper corner. The gap from the module's max X
                    ' to the hole's min X must be above 0 and at most getXDistanz_mm, so the
                    ' module stands directly left of the hole.
                    If aktuellesLoch.getBoundaryPoint(True).X - aktuellesModul.getMaxPoint_mm.X <= aktuellesFeld.getXDistanz_mm _
                            AndAlso aktuellesLoch.getBoundaryPoint(True).X - aktuellesModul.getMaxPoint_mm.X > 0 _
                            AndAlso aktuellesModul.getMinPoint_mm.Y >= aktuellesLoch.getBoundaryPoint(True).Y _
                            AndAlso aktuellesModul.getMaxPoint_mm.Y <= aktuellesLoch.getBoundaryPoint(False).Y _
                            AndAlso getDachkonstruktion_Sparrendach(p_GSysData.Dachdaten.ListeDachkonstruktion(0)) Then
                        'Überprfen ob das Modul zu weit überragt. Wenn ja Schienen verlängern
                        Dim minVerlaengerungX As Decimal = Decimal.MaxValue
                        Dim liefereNaechsteKonstruktion As DachKonstruktionGSys = Nothing
                        Dim NaechsteKonsIndex As Integer = -1
                        Dim testVerlaengerung As Decimal
                        For i As Integer = 0 To p_GSysData.Dachdaten.ListeDachkonstruktion.Count - 1
                            ' Example: module max X 2000 with constructions starting at 1400 and
                            ' 1900 gives 600 and 100; only 100 is compared with max_Kragarm_mm.
                            testVerlaengerung = aktuellesModul.getMaxPoint_mm.X - p_GSysData.Dachdaten.ListeDachkonstruktion(i).getMinPoint.X
                            If aktuellesModul.toRechteckGSys_mm.crossedByLine(p_GSysData.Dachdaten.ListeDachkonstruktion(i).toLine, False) AndAlso
                                testVerlaengerung > 0 AndAlso
                                testVerlaengerung < minVerlaengerungX Then
                                minVerlaengerungX = testVerlaengerung
                                NaechsteKonsIndex = i
                                liefereNaechsteKonstruktion = p_GSysData.Dachdaten.ListeDachkonstruktion(i)
                            End If
                        Next

                        'Wenn negative Verlängerung also Übergreifung, dann nicht verlängern
                        If liefereNaechsteKonstruktion IsNot Nothing AndAlso minVerlaengerungX > p_GSysData.GewaehltesGestellsystem.GestellsystemTyp.max_Kragarm_mm Then
                            verlaengernNachRechtsAmLoch(p_GSysData, aktuellesModul, aktuellesFeld, aktuellesLoch)
                        End If
                    End If

                    'Links
                    If aktuellesModul.getMinPoint_mm.X - aktuellesLoch.getBoundaryPoint(False).X <= aktuellesFeld.getXDistanz_mm _
                            AndAlso aktuellesModul.getMinPoint_mm.X - aktuellesLoch.getBoundaryPoint(False).X > 0 _
                            AndAlso aktuellesModul.getMinPoint_mm.Y >= aktuellesLoch.getBoundaryPoint(True).Y _
                            AndAlso aktuellesModul.getMaxPoint_mm.Y <= aktuellesLoch.getBoundaryPoint(False).Y _
                            AndAlso getDachkonstruktion_Sparrendach(p_GSysData.Dachdaten.ListeDachkonstruktion(0)) Then
                        'Überprfen ob das Modul zu weit überragt. Wenn ja Schienen verlängern
                        Dim minVerlaengerungX As Decimal = Decimal.MaxValue
                        Dim liefereNaechsteKonstruktion As DachKonstruktionGSys = Nothing
                        Dim NaechsteKonsIndex As Integer = -1
                        Dim testVerlaengerung As Decimal
                        For i As Integer = 0 To p_GSysData.Dachdaten.ListeDachkonstruktion.Count - 1
                            ' Unlike at the field's left edge, the > 0 filter applies here, so a
                            ' construction straddling the module's left side is skipped and a
                            ' further one may still trigger the extension.
                            testVerlaengerung = p_GSysData.Dachdaten.ListeDachkonstruktion(i).getMinPoint.X - aktuellesModul.getMinPoint_mm.X
                            If aktuellesModul.toRechteckGSys_mm.crossedByLine(p_GSysData.Dachdaten.ListeDachkonstruktion(i).toLine, False) AndAlso
                                testVerlaengerung > 0 AndAlso
                                testVerlaengerung < minVerlaengerungX Then
                                minVerlaengerungX = testVerlaengerung
                                NaechsteKonsIndex = i
                                liefereNaechsteKonstruktion = p_GSysData.Dachdaten.ListeDachkonstruktion(i)
                            End If
                        Next

                        'Wenn negative Verlängerung also Übergreifung, dann nicht verlängern
                        If liefereNaechsteKonstruktion IsNot Nothing AndAlso minVerlaengerungX > p_GSysData.GewaehltesGestellsystem.GestellsystemTyp.max_Kragarm_mm Then
                            verlaengernNachLinksAmLoch(p_GSysData, aktuellesModul, aktuellesFeld, aktuellesLoch)
                        End If
                    End If

                    ' For the hole's low-Y side, the module's max Y must lie below the hole's min
                    ' Y by at most getYDistanz_mm, and the module's X span must lie within the
                    ' hole's X span; this check runs only on non-rafter roofs.
                    If aktuellesLoch.getBoundaryPoint(True).Y - aktuellesModul.getMaxPoint_mm.Y <= aktuellesFeld.getYDistanz_mm _
                            AndAlso aktuellesLoch.getBoundaryPoint(True).Y - aktuellesModul.getMaxPoint_mm.Y > 0 _
                            AndAlso aktuellesModul.getMinPoint_mm.X >= aktuellesLoch.getBoundaryPoint(True).X _
                            AndAlso aktuellesModul.getMaxPoint_mm.X <= aktuellesLoch.getBoundaryPoint(False).X _
                            AndAlso Not getDachkonstruktion_Sparrendach(p_GSysData.Dachdaten.ListeDachkonstruktion(0)) Then
                        'Überprfen ob das Modul zu weit überragt. Wenn ja Schienen verlängern
                        Dim minVerlaengerungY As Decimal = Decimal.MaxValue
                        Dim liefereNaechsteKonstruktion As DachKonstruktionGSys = Nothing
                        Dim NaechsteKonsIndex As Integer = -1
                        Dim testVerlaengerung As Decimal
                        For i As Integer = 0 To p_GSysData.Dachdaten.ListeDachkonstruktion.Count - 1
                            testVerlaengerung = aktuellesModul.getMaxPoint_mm.Y - p_GSysData.Dachdaten.ListeDachkonstruktion(i).getMinPoint.Y
                            If aktuellesModul.toRechteckGSys_mm.crossedByLine(p_GSysData.Dachdaten.ListeDachkonstruktion(i).toLine, False) AndAlso
                                testVerlaengerung > 0 AndAlso
                                testVerlaengerung < minVerlaengerungY Then
                                minVerlaengerungY = testVerlaengerung
                                NaechsteKonsIndex = i
                                liefereNaechsteKonstruktion = p_GSysData.Dachdaten.ListeDachkonstruktion(i)
                            End If
                        Next

                        'Wenn negative Verlängerung also Übergreifung, dann nicht verlängern
                        If liefereNaechsteKonstruktion IsNot Nothing AndAlso minVerlaengerungY > p_GSysData.GewaehltesGestellsystem.GestellsystemTyp.max_Kragarm_mm Then
                            verlaengernNachObenAmLoch(p_GSysData, aktuellesModul, aktuellesFeld, aktuellesLoch)
                        End If
                    End If

                    ' This mirrors the previous test for a module lying beyond the hole's max Y,
                    ' within one row gap of it.
                    If aktuellesModul.getMinPoint_mm.Y - aktuellesLoch.getBoundaryPoint(False).Y <= aktuellesFeld.getYDistanz_mm _
                        AndAlso aktuellesModul.getMinPoint_mm.Y - aktuellesLoch.getBoundaryPoint(False).Y > 0 _
                        AndAlso aktuellesModul.getMinPoint_mm.X >= aktuellesLoch.getBoundaryPoint(True).X _
                        AndAlso aktuellesModul.getMaxPoint_mm.X <= aktuellesLoch.getBoundaryPoint(False).X _
                        AndAlso Not getDachkonstruktion_Sparrendach(p_GSysData.Dachdaten.ListeDachkonstruktion(0)) Then
                        'Überprfen ob das Modul zu weit überragt. Wenn ja Schienen verlängern
                        Dim minVerlaengerungY As Decimal = Decimal.MaxValue
                        Dim liefereNaechsteKonstruktion As DachKonstruktionGSys = Nothing
                        Dim NaechsteKonsIndex As Integer = -1
                        Dim testVerlaengerung As Decimal
                        For i As Integer = 0 To p_GSysData.Dachdaten.ListeDachkonstruktion.Count - 1
                            ' This measures from the module's min Y forward to each construction's
                            ' min Y; the nearest positive distance is compared with
                            ' max_Kragarm_mm.
                            testVerlaengerung = p_GSysData.Dachdaten.ListeDachkonstruktion(i).getMinPoint.Y - aktuellesModul.getMinPoint_mm.Y
                            If aktuellesModul.toRechteckGSys_mm.crossedByLine(p_GSysData.Dachdaten.ListeDachkonstruktion(i).toLine, False) AndAlso
                               testVerlaengerung > 0 AndAlso
                               testVerlaengerung < minVerlaengerungY Then
                                minVerlaengerungY = testVerlaengerung
                                NaechsteKonsIndex = i
                                liefereNaechsteKonstruktion = p_GSysData.Dachdaten.ListeDachkonstruktion(i)
                            End If
                        Next

                        'Wenn negative Verlängerung also Übergreifung, dann nicht verlängern
                        If liefereNaechsteKonstruktion IsNot Nothing AndAlso minVerlaengerungY > p_GSysData.GewaehltesGestellsystem.GestellsystemTyp.max_Kragarm_mm Then
                            verlaengernNachUntenAmLoch(p_GSysData, aktuellesModul, aktuellesFeld, aktuellesLoch)
                        End If
                    End If
                Next
            Next
        Next
    End Sub

#End Region

End Module
End Namespace
