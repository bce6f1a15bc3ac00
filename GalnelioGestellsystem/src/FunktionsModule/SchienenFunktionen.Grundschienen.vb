' Adds base rails (Grundschienen) for each module field to r_GSysData.ListeSchienen, choosing a
' layout by the field's orientation and by whether the first roof member in Dachdaten counts as a
' rafter roof. Each rail is built as a SchienenteilGSys between two PunktGSys points, passed
' through korrigiereSchienenKoordinaten and wrapped in its own GesamtSchieneGSys before it is
' appended. Most rails follow the roof members that getDachkonstruktionenUnterBereich finds under
' the field's outline; others are spread evenly across the field at no more than the system type's
' maximum rail spacing. Afterwards, module rows or columns are checked against every base rail
' already in the list, and fuegeGrundschieneHinzu adds a rail where an edge is left more than 300
' mm uncovered, so rails from earlier fields can count as coverage for later ones.
Imports Galnelio.Gestellsystem.GSysDatas
Imports Galnelio.Gestellsystem.GestellsystemDatenbank
Imports System.Drawing.Drawing2D

Namespace FunktionsModule
Partial Public Module SchienenFunktionen

    ''' <summary>
    ''' Loops once over p_Felder and only appends to r_GSysData.ListeSchienen; the shown code never
    ''' reassigns r_GSysData itself. Every branch reads Dachdaten.ListeDachkonstruktion(0), so the
    ''' roof needs at least one member. The member lists from getDachkonstruktionenUnterBereich are
    ''' indexed at 0 without a check in several branches, so a field with no member under it makes
    ''' the List indexer throw ArgumentOutOfRangeException there.
    ''' </summary>
    Private Sub fuegeGrundschienenHinzu(ByRef r_GSysData As GSysData, ByVal p_Felder As List(Of Modulfeld))

        ' Passed as the first argument to getModulReihenSortiert and getModulSpaltenSortiert when
        ' the gap checks split a field into module rows or columns.
        Dim abstand_Grundschiene_Modulfeld As Decimal = 30 'bestimmt den Abstand, ob noch eine Grundschiene angefügt wird oder nicht
        ' Second argument to the same row and column splitting calls, taken from the chosen system
        ' so it is the configured gap between module rows.
        Dim abstand_Modulreihe As Decimal = r_GSysData.GewaehltesGestellsystem.AbstandZwischenModulreihen_mm

        ' Also caps the edge inset of the outer rails in the portrait non-rafter branch. Example:
        ' a row spans X 1000 to 4000 and its leftmost covering rail starts at X 1350; 1350 - 1000
        ' = 350 > 300, so a gap rail is added near the left edge.
        Dim x_Abstand_fehlenderSchienen As Decimal = 300 'die Verkürzung, erkennt, dass eine andere Grundschiene in der Nähe ist, ansonsten wird sie neu angelegt.
        ' Used as the inset of gap-filling rails from a row or column edge, and of rails 1 and 2
        ' from the field's Y edges in the landscape rafter branch. Example: a row starting at X
        ' 1000 gets its left gap rail at X 1050.
        Dim schienenVerkuerzung As Decimal = 50 'die Anpassung der Schienengröße, sodass die Schienenteile sich nicht überlappen.

        ' Numbering restarts for each field, so rail numbers such as 1 and 2 repeat across fields
        ' in ListeSchienen.
        For Each feld In p_Felder
            'Prüfen, ob Grundschienen erforderlich ist
            'Hochkant Modulfelder und Namensunterscheidungen
            If r_GSysData.aufJedeDachkonstruktionBelegen Then
                'es muss geschaut werden, welche Dachkonstruktionen die Felder berühren mit ihren oberen linken und rechten Punkten, diese geben die Schienen vor.
                Dim dachkonstruktionen As New List(Of DachKonstruktionGSys)
                ' The member search gets the field's path built with the end-clamp distance for
                ' both arguments; every branch below uses this same call.
                dachkonstruktionen = getDachkonstruktionenUnterBereich(feld.GetGraphicsPath_mm(r_GSysData.GewaehltesGestellsystem.Endklemmabstand_mm, r_GSysData.GewaehltesGestellsystem.Endklemmabstand_mm), r_GSysData.Dachdaten.ListeDachkonstruktion)

                'die Schienen werden gelegt wo sich der Punkt der Dachkante mit einer Dachkonstruktion überschneidet
                Dim nummer = 1 'ist nur noch für die Durchnummerierung der Schienen interessant.
                ' Only the first roof member decides whether the roof is treated as a rafter roof,
                ' for every field. The two cases here place one rail per member and skip the rest
                ' of the loop body; a portrait field on a non-rafter roof and a landscape field on
                ' a rafter roof fall through to the general branches below.
                If feld.IstHochkant AndAlso getDachkonstruktion_Sparrendach(r_GSysData.Dachdaten.ListeDachkonstruktion(0)) Then

                    For Each dachkonstruktion In dachkonstruktionen
                        Dim neueGrundschiene As SchienenteilGSys
                        ' Each rail is vertical at the member's minimum X, not its centre, and
                        ' runs from the field's minimum to its maximum Y. Members come in the
                        ' order getDachkonstruktionenUnterBereich returns them, so nummer follows
                        ' that order.
                        neueGrundschiene = New SchienenteilGSys(nummer, New PunktGSys(dachkonstruktion.getMinPoint.X, feld.MinPoint_mm.Y), New PunktGSys(dachkonstruktion.getMinPoint.X, feld.MaxPoint_mm.Y), 0, 1, enumArtDerSchiene.Grundschiene)
                        korrigiereSchienenKoordinaten(neueGrundschiene)
                        r_GSysData.ListeSchienen.Add(New GesamtSchieneGSys(neueGrundschiene))
                        nummer += 1
                    Next
                    ' Continue For skips the general layout, so these fields get neither the outer
                    ' rails nor the gap check below.
                    Continue For
                ElseIf Not feld.IstHochkant AndAlso Not getDachkonstruktion_Sparrendach(r_GSysData.Dachdaten.ListeDachkonstruktion(0)) Then
                    For Each dachkonstruktion In dachkonstruktionen
                        Dim neueGrundschiene As SchienenteilGSys
                        Dim verschiebeWert As Decimal = 0
                        ' Half the member's bounding-box height is subtracted from its minimum Y.
                        ' Example: a member with min Y 2000 and bounds height 60 gives a rail at Y
                        ' 1970.
                        verschiebeWert = CDec(dachkonstruktion.GetGraphicsPath_mm.GetBounds.Height)
                        neueGrundschiene = New SchienenteilGSys(nummer, New PunktGSys(feld.MinPoint_mm.X, dachkonstruktion.getMinPoint.Y - (verschiebeWert * 0.5)), New PunktGSys(feld.MaxPoint_mm.X, dachkonstruktion.getMinPoint.Y - (verschiebeWert * 0.5)), 0, 1, enumArtDerSchiene.Grundschiene)
                        korrigiereSchienenKoordinaten(neueGrundschiene)
                        r_GSysData.ListeSchienen.Add(New GesamtSchieneGSys(neueGrundschiene))
                        nummer += 1
                    Next
                    Continue For
                End If
            End If

            ' General layout, reached when the per-member mode is off or did not match the field's
            ' orientation and roof type. Portrait fields get vertical rails, landscape fields
            ' horizontal ones.
            If feld.IstHochkant Then 'Hochkantanlage

                'Überprüfen, ob Grundschienen gesetzt werden sollen
                If getDachkonstruktion_Sparrendach(r_GSysData.Dachdaten.ListeDachkonstruktion(0)) Then
                    ' Portrait on a rafter roof: rail 1 sits on the centre X of the first member
                    ' found and rail 2 on the centre X of the last, both spanning the field's Y
                    ' range. With a single member, both rails land at the same X. Example: a first
                    ' member from X 1000 to 1080 puts rail 1 at X 1040.
                    Dim dachkonstruktionen As New List(Of DachKonstruktionGSys)
                    dachkonstruktionen = getDachkonstruktionenUnterBereich(feld.GetGraphicsPath_mm(r_GSysData.GewaehltesGestellsystem.Endklemmabstand_mm, r_GSysData.GewaehltesGestellsystem.Endklemmabstand_mm), r_GSysData.Dachdaten.ListeDachkonstruktion)
                    'es wird auf jeder Dachkonstruktion unter dem oberen Punkt geschaut, zwei Schienen sollten gleich gelegt werden.
                    'und eine mittlere.

                    Dim neueGrundschiene As SchienenteilGSys
                    'die erste Schiene
                    neueGrundschiene = New SchienenteilGSys(1, New PunktGSys((dachkonstruktionen(0).getMinPoint.X + dachkonstruktionen(0).getMaxPoint.X) / 2, feld.MinPoint_mm.Y), New PunktGSys((dachkonstruktionen(0).getMinPoint.X + dachkonstruktionen(0).getMaxPoint.X) / 2, feld.MaxPoint_mm.Y), 0, 1, enumArtDerSchiene.Grundschiene)
                    korrigiereSchienenKoordinaten(neueGrundschiene)
                    ' Each rail is appended as its own GesamtSchieneGSys only after
                    ' korrigiereSchienenKoordinaten has run on its part.
                    r_GSysData.ListeSchienen.Add(New GesamtSchieneGSys(neueGrundschiene))
                    'die letzte Schiene
                    neueGrundschiene = New SchienenteilGSys(2, New PunktGSys((dachkonstruktionen(dachkonstruktionen.Count - 1).getMinPoint.X + dachkonstruktionen(dachkonstruktionen.Count - 1).getMaxPoint.X) / 2, feld.MinPoint_mm.Y), New PunktGSys((dachkonstruktionen(dachkonstruktionen.Count - 1).getMinPoint.X + dachkonstruktionen(dachkonstruktionen.Count - 1).getMaxPoint.X) / 2, feld.MaxPoint_mm.Y), 0, 1, enumArtDerSchiene.Grundschiene)
                    korrigiereSchienenKoordinaten(neueGrundschiene)
                    r_GSysData.ListeSchienen.Add(New GesamtSchieneGSys(neueGrundschiene))

                    'nur wenn mehr als zwei Dachkonstruktionen zur Verfügung stehen, kann die Größe des Flächenbereiches anders bestimmt werden.
                    If dachkonstruktionen.Count > 2 Then
                        '(ist das zweite Gestell, das nötig ist, ist wichtig für die Frage, wie viele weitere Grundschienen gebraucht werden. Idee: die Grundschienen liegen in einem 2-Flächenbereich. 
                        'Wenn diese Fläche nicht erreicht, wird, werden nur die drei Schienen gelegt, ansonsten werden mittelmäßige Schienen angelegt, sodass diese den Bereich möglichst gut abdecken.
                        Dim x_AbstandDerDachkonstruktionen As Integer = Math.Max(dachkonstruktionen.Count - 1, 1)
                        ' The step search over member indices starts with the widest span, from
                        ' member 0 to the last member, measured between the members' maximum X
                        ' values.
                        Dim x_AbstandZuDachnaehstemPunkt As Decimal = Math.Abs(dachkonstruktionen(x_AbstandDerDachkonstruktionen).getMaxPoint.X - dachkonstruktionen(0).getMaxPoint.X)
                        If r_GSysData.aufJedeDachkonstruktionBelegen Then
                            x_AbstandDerDachkonstruktionen = 1
                        End If

                        ' Shrinks the step until the span from member 0 to member[step] is within
                        ' 1 mm of the system type's maximum rail spacing; if no step matches, it
                        ' ends at 1 and every member gets a rail. Example: five members with max X
                        ' 0, 600, 1200, 1800, 2400 and a limit of 1200 give spans 2400, 1800, then
                        ' 1200 at step 2, which stops the loop, so rails go on members 0, 2 and 4.
                        Do While x_AbstandDerDachkonstruktionen > 1
                            ' The span must match to within 1 mm; a span that is merely below the
                            ' limit does not stop the search.
                            If (Math.Abs(x_AbstandZuDachnaehstemPunkt - r_GSysData.GewaehltesGestellsystem.GestellsystemTyp.max_Abstand_zw_zwei_Dachnahen_Schienen_bei_Doppellagig_in_mm) < 1) Then
                                Exit Do
                            Else
                                x_AbstandDerDachkonstruktionen -= 1
                                ' The recomputed span is rounded to whole millimetres, unlike the
                                ' first span measured before the loop.
                                x_AbstandZuDachnaehstemPunkt = Math.Round(Math.Abs(dachkonstruktionen(x_AbstandDerDachkonstruktionen).getMaxPoint.X - dachkonstruktionen(0).getMaxPoint.X))
                            End If
                        Loop

                        'Bestimmen des Abstandes orientiert an x_AbstandDerDachkonstruktionen, sodass die anderen Kosntruktionen auch eine Grundschieneneinlage bekommen.
                        Dim aufZundAnzahlErhoehung As Integer = 0
                        'setzen der zusätzlichen Grundschienen 
                        Dim zundAktuelleSchiene As Integer = 3
                        ' Extra rails go on the members at indices step, 2*step and so on, short
                        ' of the last member, which carries rail 2, each on that member's centre X
                        ' and numbered from 3. With step 2 and four members, only index 2 gets a
                        ' rail here. With step 1, every member between the first and the last.
                        Do
                            ' The counter grows by the step before its first use, so member 0,
                            ' which already holds rail 1, is skipped.
                            aufZundAnzahlErhoehung = aufZundAnzahlErhoehung + x_AbstandDerDachkonstruktionen
                            If aufZundAnzahlErhoehung >= dachkonstruktionen.Count - 1 Then
                                Exit Do
                            End If
                            neueGrundschiene = New SchienenteilGSys(zundAktuelleSchiene, New PunktGSys((dachkonstruktionen(aufZundAnzahlErhoehung).getMinPoint.X + dachkonstruktionen(aufZundAnzahlErhoehung).getMaxPoint.X) / 2, feld.MinPoint_mm.Y), New PunktGSys((dachkonstruktionen(aufZundAnzahlErhoehung).getMinPoint.X + dachkonstruktionen(aufZundAnzahlErhoehung).getMaxPoint.X) / 2, feld.MaxPoint_mm.Y), 0, 1, enumArtDerSchiene.Grundschiene)
                            korrigiereSchienenKoordinaten(neueGrundschiene)
                            r_GSysData.ListeSchienen.Add(New GesamtSchieneGSys(neueGrundschiene))
                            zundAktuelleSchiene += 1
                        Loop
                        'finden ob neue Grundschienen gesetzt werden müssen. Anhand des SchnittBereiches und der vorhandenen Grundschienen.
                            For Each modullreihe In feld.getModulReihenSortiert(abstand_Grundschiene_Modulfeld, abstand_Modulreihe)

                                'nachsehen, ob die oberste Grundschiene näher am oberen Punkt ist als der Abstand von x_Abstand_fehlenderSchienen, falls ja wird auch unten Grundschiene benötigt
                                Dim oberstesElement As GesamtSchieneGSys = Nothing
                                ' Despite the names, both elements are picked by X:
                                ' oberstesElement ends as the covering rail with the smallest
                                ' start X and untersteElement as the one with the largest.
                                Dim untersteElement As GesamtSchieneGSys = Nothing
                                ' Scans every base rail in ListeSchienen, including those from
                                ' earlier fields and other branches, so any of them can already
                                ' cover this row.
                                For Each grundschiene In r_GSysData.ListeSchienen
                                    ' A rail covers the row when its start X plus its width lies
                                    ' right of the row's minimum X, its end X lies left of the
                                    ' row's maximum X, and it runs at least from the row's minimum
                                    ' to its maximum Y.
                                    If grundschiene.ArtDerSchiene = enumArtDerSchiene.Grundschiene AndAlso grundschiene.Startpunkt_mm.X + grundschiene.BreiteDerSchiene_mm > modullreihe.MinPoint_mm.X AndAlso grundschiene.Endpunkt_mm.X < modullreihe.MaxPoint_mm.X AndAlso grundschiene.Startpunkt_mm.Y <= modullreihe.MinPoint_mm.Y AndAlso grundschiene.Endpunkt_mm.Y >= modullreihe.MaxPoint_mm.Y Then
                                        'berechnen des obersten Elements
                                        If Not oberstesElement Is Nothing Then
                                            If grundschiene.Startpunkt_mm.X < oberstesElement.Startpunkt_mm.X Then
                                                oberstesElement = grundschiene
                                            End If
                                        Else
                                            oberstesElement = grundschiene
                                        End If
                                        'untersteGrundschiene berechnen
                                        If Not untersteElement Is Nothing Then
                                            If grundschiene.Startpunkt_mm.X > untersteElement.Startpunkt_mm.X Then
                                                untersteElement = grundschiene
                                            End If
                                        Else
                                            untersteElement = grundschiene
                                        End If
                                    End If
                                Next
                                Dim obereGrundschieneBenoetigt As Boolean = False
                                Dim untereGrundschieneBenoetigt As Boolean = False
                                ' Both elements are set together, so either both are Nothing or
                                ' neither is; with no covering rail, a rail is added at each end
                                ' of the row.
                                If oberstesElement Is Nothing AndAlso untersteElement Is Nothing Then
                                    obereGrundschieneBenoetigt = True
                                    untereGrundschieneBenoetigt = True
                                Else
                                    ' Left gap: the leftmost covering rail starts more than 300 mm
                                    ' right of the row's left edge.
                                    If oberstesElement.Startpunkt_mm.X - modullreihe.MinPoint_mm.X > x_Abstand_fehlenderSchienen Then
                                        obereGrundschieneBenoetigt = True
                                    End If

                                    ' Right gap: the row's right edge lies more than 300 mm beyond
                                    ' the rightmost covering rail's start X. With one covering
                                    ' rail in the middle of a wide row, both gaps can be true at
                                    ' once.
                                    If modullreihe.MaxPoint_mm.X - untersteElement.Startpunkt_mm.X > x_Abstand_fehlenderSchienen Then
                                        untereGrundschieneBenoetigt = True
                                    End If
                                End If

                                If obereGrundschieneBenoetigt Then
                                    ' The new rail goes on the centre X of the member that
                                    ' findeDKRechtsVonXPosition returns for the row's left edge,
                                    ' and spans the row's Y range rather than the whole field.
                                    Dim dachknoahePunkt = findeDKRechtsVonXPosition(dachkonstruktionen, modullreihe.MinPoint_mm.X)
                                    fuegeGrundschieneHinzu(r_GSysData, (dachknoahePunkt.getMinPoint.X + dachknoahePunkt.getMaxPoint.X) * 0.5, modullreihe.MinPoint_mm.Y, (dachknoahePunkt.getMinPoint.X + dachknoahePunkt.getMaxPoint.X) * 0.5, modullreihe.MaxPoint_mm.Y)
                                End If
                                If untereGrundschieneBenoetigt Then
                                    ' Mirror of the left case: the member comes from
                                    ' findeDKlinksVonXPostion for the row's right edge.
                                    Dim dachknoahePunkt = findeDKlinksVonXPostion(dachkonstruktionen, modullreihe.MaxPoint_mm.X)
                                    fuegeGrundschieneHinzu(r_GSysData, (dachknoahePunkt.getMinPoint.X + dachknoahePunkt.getMaxPoint.X) * 0.5, modullreihe.MinPoint_mm.Y, (dachknoahePunkt.getMinPoint.X + dachknoahePunkt.getMaxPoint.X) * 0.5, modullreihe.MaxPoint_mm.Y)
                                End If
                            Next
                    End If
                Else
                    ' Portrait on a non-rafter roof: rails do not follow members. The edge inset
                    ' is the value feld returns for its IstHochkant flag, but never more than 300
                    ' mm.
                    Dim x_minPOint_mm As Decimal = Math.Min(feld(feld.IstHochkant), x_Abstand_fehlenderSchienen)

                    Dim neueGrundschiene As SchienenteilGSys
                    'die erste Schiene
                    neueGrundschiene = New SchienenteilGSys(1, New PunktGSys(feld.MinPoint_mm.X + x_minPOint_mm, feld.MinPoint_mm.Y), New PunktGSys(feld.MinPoint_mm.X + x_minPOint_mm, feld.MaxPoint_mm.Y), 0, 1, enumArtDerSchiene.Grundschiene)
                    ' Rail 1 sits the inset inside the field's left edge and rail 2, below, the
                    ' same inset inside its right edge; both span the field's full Y range.
                    korrigiereSchienenKoordinaten(neueGrundschiene)
                    r_GSysData.ListeSchienen.Add(New GesamtSchieneGSys(neueGrundschiene))
                    'die letzte Schiene
                    neueGrundschiene = New SchienenteilGSys(2, New PunktGSys(feld.MaxPoint_mm.X - x_minPOint_mm, feld.MinPoint_mm.Y), New PunktGSys(feld.MaxPoint_mm.X - x_minPOint_mm, feld.MaxPoint_mm.Y), 0, 1, enumArtDerSchiene.Grundschiene)

                    korrigiereSchienenKoordinaten(neueGrundschiene)
                    r_GSysData.ListeSchienen.Add(New GesamtSchieneGSys(neueGrundschiene))

                    ' größe des Schienenbereiches
                    Dim anzahlGrundschienen = CInt(Math.Max(Math.Ceiling((feld.Breite_mm - x_minPOint_mm * 2) / r_GSysData.GewaehltesGestellsystem.GestellsystemTyp.max_Abstand_zw_zwei_Dachnahen_Schienen_bei_Doppellagig_in_mm), 2)) + 1
                    ' The rail count comes from the width between the inset outer rails: ceil(span
                    ' / max spacing), at least 2, plus 1, and the rails are spaced evenly over
                    ' that span. Example: width 5000 and inset 300 give a span of 4400; with a
                    ' limit of 1200, ceil(3.67) = 4, so 5 rails 1100 apart. A narrow field still
                    ' gets 3 rails, the middle one halfway.
                    Dim neueGroesseDerDKInBereich As Decimal = (feld.Breite_mm - x_minPOint_mm * 2) / (anzahlGrundschienen - 1)
                    'setzen der übrigen Grundschienen
                    anzahlGrundschienen = anzahlGrundschienen - 2 '2 wurden bereits oben gesetzt
                    ' Starts from rail 1's X; each pass steps right before placing, so inner rails
                    ' fall at MinX + inset + k × spacing for k = 1 to count - 2. In the example
                    ' above they land 1400, 2500 and 3600 from the field's left edge.
                    Dim x_Bereich As Decimal = feld.MinPoint_mm.X + x_minPOint_mm
                    Dim zundAktuelleSchiene As Integer = 3
                    ' The count was reduced by 2 for rails 1 and 2, so this places exactly the
                    ' inner rails and stops one spacing short of rail 2.
                    Do While anzahlGrundschienen > 0
                        x_Bereich = x_Bereich + neueGroesseDerDKInBereich
                        neueGrundschiene = New SchienenteilGSys(zundAktuelleSchiene, New PunktGSys(x_Bereich, feld.MinPoint_mm.Y), New PunktGSys(x_Bereich, feld.MaxPoint_mm.Y), 0, 1, enumArtDerSchiene.Grundschiene)
                        korrigiereSchienenKoordinaten(neueGrundschiene)
                        r_GSysData.ListeSchienen.Add(New GesamtSchieneGSys(neueGrundschiene))
                        anzahlGrundschienen -= 1
                        zundAktuelleSchiene += 1
                    Loop

                    'hier werden die neuenGrundschienen gesetzt, für ein Modulfeld welches auf mehr als einer Dachkonstruktion liegt.
                    For Each modulreihe In feld.getModulReihenSortiert(abstand_Grundschiene_Modulfeld, abstand_Modulreihe)
                        'prüfen ob sich bereits eine Grundschiene im Modulreihenbereich und auch im Endkklemmabstand befindet. Es können mehr als zwei sein.
                        'diese deckt den kompletten Modulreihenbereich ab.
                        '  deswegen wird gescahut, welche die oberen und unteren reinragen und welche die obersten und untersten sind die Modulreihen ins ursprüngliche Modulfeld 
                        Dim oberstesElement As GesamtSchieneGSys = Nothing
                        ' Same coverage search as in the rafter branch, with the same X-based
                        ' choice of the leftmost and rightmost covering rail among all base rails
                        ' in the list.
                        Dim untersteElement As GesamtSchieneGSys = Nothing
                        For Each grundschiene In r_GSysData.ListeSchienen
                            If grundschiene.ArtDerSchiene = enumArtDerSchiene.Grundschiene AndAlso grundschiene.Startpunkt_mm.X + grundschiene.BreiteDerSchiene_mm > modulreihe.MinPoint_mm.X AndAlso grundschiene.Endpunkt_mm.X < modulreihe.MaxPoint_mm.X AndAlso grundschiene.Startpunkt_mm.Y <= modulreihe.MinPoint_mm.Y AndAlso grundschiene.Endpunkt_mm.Y >= modulreihe.MaxPoint_mm.Y Then
                                'berechnen des obersten Elements
                                If Not oberstesElement Is Nothing Then
                                    If grundschiene.Startpunkt_mm.X < oberstesElement.Startpunkt_mm.X Then
                                        oberstesElement = grundschiene
                                    End If
                                Else
                                    oberstesElement = grundschiene
                                End If
                                'untersteGrundschiene berechnen
                                If Not untersteElement Is Nothing Then
                                    If grundschiene.Startpunkt_mm.X > untersteElement.Startpunkt_mm.X Then
                                        untersteElement = grundschiene
                                    End If
                                Else
                                    untersteElement = grundschiene
                                End If
                            End If
                        Next
                        Dim obereGrundschieneBenoetigt As Boolean = False
                        Dim untereGrundschieneBenoetigt As Boolean = False
                        If oberstesElement Is Nothing AndAlso untersteElement Is Nothing Then
                            obereGrundschieneBenoetigt = True
                            untereGrundschieneBenoetigt = True
                        Else
                            If oberstesElement.Startpunkt_mm.X - modulreihe.MinPoint_mm.X > x_Abstand_fehlenderSchienen Then
                                obereGrundschieneBenoetigt = True
                            End If

                            If modulreihe.MaxPoint_mm.X - untersteElement.Startpunkt_mm.X > x_Abstand_fehlenderSchienen Then
                                untereGrundschieneBenoetigt = True
                            End If
                        End If

                        ' Gap rails here are not placed on members but 50 mm inside the row's left
                        ' or right edge, spanning the row's Y range.
                        If obereGrundschieneBenoetigt Then
                            ' Example: a row from X 1000 to 4000 with no covering rail gets rails
                            ' at X 1050 and 3950.
                            fuegeGrundschieneHinzu(r_GSysData, modulreihe.MinPoint_mm.X + schienenVerkuerzung, modulreihe.MinPoint_mm.Y, modulreihe.MinPoint_mm.X + schienenVerkuerzung, modulreihe.MaxPoint_mm.Y)
                        End If

                        If untereGrundschieneBenoetigt Then
                            fuegeGrundschieneHinzu(r_GSysData, modulreihe.MaxPoint_mm.X - schienenVerkuerzung, modulreihe.MinPoint_mm.Y, modulreihe.MaxPoint_mm.X - schienenVerkuerzung, modulreihe.MaxPoint_mm.Y)
                        End If
                    Next
                End If
            Else
                ' Landscape on a rafter roof: rails are horizontal and may extend beyond the field
                ' to reach the outermost members under it.
                If getDachkonstruktion_Sparrendach(r_GSysData.Dachdaten.ListeDachkonstruktion(0)) Then
                    '######################### Neue Schienenlogik für Sparrendächer überarbeitet:
                    'Vom max.links bis max.rechts sind zwei Grundschienen vorhanden, die mittlere wird hier angelegt, die anderen an den anderen Orten dann.


                    Dim dachkonstruktionenhochkant As New List(Of DachKonstruktionGSys)
                    dachkonstruktionenhochkant = getDachkonstruktionenUnterBereich(feld.GetGraphicsPath_mm(r_GSysData.GewaehltesGestellsystem.Endklemmabstand_mm, r_GSysData.GewaehltesGestellsystem.Endklemmabstand_mm), r_GSysData.Dachdaten.ListeDachkonstruktion)

                    ' The start values let the first member set both bounds; x_max_links becomes
                    ' the smallest left edge of the members.
                    Dim x_max_links As Single = Single.MaxValue
                    Dim x_max_rechts As Single = Single.MinValue
                    ' Each member's bounds are read from its graphics path in millimetres.
                    For Each dachkonstruktion In dachkonstruktionenhochkant
                        If dachkonstruktion.GetGraphicsPath_mm.GetBounds().X < x_max_links Then
                            x_max_links = dachkonstruktion.GetGraphicsPath_mm.GetBounds().X
                        End If
                        ' x_max_rechts takes a member's right edge whenever that member's left
                        ' edge lies beyond the right edge recorded so far; for members that do not
                        ' overlap this yields the rightmost right edge whatever their order.
                        If dachkonstruktion.GetGraphicsPath_mm.GetBounds().X > x_max_rechts Then
                            x_max_rechts = dachkonstruktion.GetGraphicsPath_mm.GetBounds().X + dachkonstruktion.GetGraphicsPath_mm.GetBounds().Width
                        End If
                    Next

                    ' Rail 1 runs 50 mm inside the field's minimum Y, from the smaller of the
                    ' field's MinX and the leftmost member edge to the larger of its MaxX and the
                    ' rightmost member edge. Example: a field from X 1000 to 6000 over members
                    ' reaching from 950 to 6100 gives a rail from 950 to 6100.
                    Dim neueGrundschiene As SchienenteilGSys = New SchienenteilGSys(1, New PunktGSys(Math.Min(feld.MinPoint_mm.X, x_max_links), CSng(feld.MinPoint_mm.Y + schienenVerkuerzung)), New PunktGSys(Math.Max(feld.MaxPoint_mm.X, x_max_rechts), CSng(feld.MinPoint_mm.Y + schienenVerkuerzung)), 0, 2, enumArtDerSchiene.Grundschiene)
                    korrigiereSchienenKoordinaten(neueGrundschiene)
                    r_GSysData.ListeSchienen.Add(New GesamtSchieneGSys(neueGrundschiene))

                    ' Rail 2 mirrors rail 1, 50 mm inside the field's maximum Y.
                    neueGrundschiene = New SchienenteilGSys(2, New PunktGSys(Math.Min(feld.MinPoint_mm.X, x_max_links), CSng(feld.MaxPoint_mm.Y - schienenVerkuerzung)), New PunktGSys(Math.Max(feld.MaxPoint_mm.X, x_max_rechts), CSng(feld.MaxPoint_mm.Y - schienenVerkuerzung)), 0, 2, enumArtDerSchiene.Grundschiene)
                    korrigiereSchienenKoordinaten(neueGrundschiene)
                    r_GSysData.ListeSchienen.Add(New GesamtSchieneGSys(neueGrundschiene))

                    '### neue Schienenlogik für Sparrendächer:
                    ' Die Mitte bekommt eine vom minY bis zum maxY eine Grundschiene.

                    Dim x_abstand_CE_t As Decimal = 0
                    ' With the zero offset, the count uses the full field height: ceil(height /
                    ' max spacing), at least 2, plus 1. Example: height 2000 and a limit of 1200
                    ' give ceil(1.67) = 2, so 3 rails and a spacing of 1000.
                    Dim anzahlGrundschienen As Integer = CInt(Math.Max(Math.Ceiling((feld.Hoehe_mm - x_abstand_CE_t * 2) / r_GSysData.GewaehltesGestellsystem.GestellsystemTyp.max_Abstand_zw_zwei_Dachnahen_Schienen_bei_Doppellagig_in_mm), 2)) + 1 '2 sind die Grundschienen und ein Zentrumteil.
                    Dim neueGroesseDerDKInBereich As Decimal = (feld.Hoehe_mm - x_abstand_CE_t * 2) / (anzahlGrundschienen - 1)
                    'setzen der übrigen Grundschienen
                    anzahlGrundschienen = anzahlGrundschienen - 2 '2 wurden bereits oben gesetzt
                    ' Inner rails are measured from the field's minimum Y, not from rail 1 at MinY
                    ' + 50, so in the example the single inner rail sits at MinY + 1000.
                    Dim y_Bereich As Decimal = feld.MinPoint_mm.Y + x_abstand_CE_t
                    Dim zundAktuelleSchiene As Integer = 3
                    ' Inner rails keep the widened X extent of rails 1 and 2.
                    Do While anzahlGrundschienen > 0
                        y_Bereich = y_Bereich + neueGroesseDerDKInBereich

                        neueGrundschiene = New SchienenteilGSys(zundAktuelleSchiene, New PunktGSys(Math.Min(feld.MinPoint_mm.X, x_max_links), CSng(y_Bereich)), New PunktGSys(Math.Max(feld.MaxPoint_mm.X, x_max_rechts), CSng(y_Bereich)), 0, 1, enumArtDerSchiene.Grundschiene)
                        korrigiereSchienenKoordinaten(neueGrundschiene)
                        r_GSysData.ListeSchienen.Add(New GesamtSchieneGSys(neueGrundschiene))
                        anzahlGrundschienen -= 1
                        zundAktuelleSchiene += 1
                    Loop

                    '##### wenn aber Durchstiege (Module) unterm Modulfeld befinden, muss dafür ebenfalls gesorgt werden, dass die Schiene keine Module durchquert. Bei Grundschnienen allemal.
                    If Not feld.listeLoecher Is Nothing AndAlso feld.listeLoecher.Count > 0 Then

                            ' Only fields with holes get the gap check in this branch: the field
                            ' is split into module columns, and each column is checked for
                            ' horizontal rail coverage near its upper and lower edges.
                            For Each modulreihe In feld.getModulSpaltenSortiert(abstand_Grundschiene_Modulfeld, abstand_Modulreihe)

                                Dim linkesElement As GesamtSchieneGSys = Nothing
                                Dim rechtesElement As GesamtSchieneGSys = Nothing
                                For Each grundschiene In r_GSysData.ListeSchienen
                                    ' A rail covers a column when it spans the column's full X
                                    ' range and its start and end Y lie within the column's Y
                                    ' range. linkesElement ends as the covering rail with the
                                    ' largest start Y and rechtesElement as the one with the
                                    ' smallest.
                                    If grundschiene.ArtDerSchiene = enumArtDerSchiene.Grundschiene AndAlso grundschiene.Startpunkt_mm.X <= modulreihe.MinPoint_mm.X AndAlso grundschiene.Endpunkt_mm.X >= modulreihe.MaxPoint_mm.X AndAlso grundschiene.Startpunkt_mm.Y >= modulreihe.MinPoint_mm.Y AndAlso grundschiene.Endpunkt_mm.Y <= modulreihe.MaxPoint_mm.Y Then
                                        'berechnen des obersten Elements
                                        If Not linkesElement Is Nothing Then
                                            If grundschiene.Startpunkt_mm.Y > linkesElement.Startpunkt_mm.Y Then
                                                linkesElement = grundschiene
                                            End If
                                        Else
                                            linkesElement = grundschiene
                                        End If
                                        'rechtes Element bestimmen
                                        If Not rechtesElement Is Nothing Then
                                            If grundschiene.Startpunkt_mm.Y < rechtesElement.Startpunkt_mm.Y Then
                                                rechtesElement = grundschiene
                                            End If
                                        Else
                                            rechtesElement = grundschiene
                                        End If
                                    End If
                                Next

                                Dim obereGrundschieneBenoetigt As Boolean = False
                                Dim untereGrundschieneBenoetigt As Boolean = False
                                If linkesElement Is Nothing AndAlso rechtesElement Is Nothing Then
                                    obereGrundschieneBenoetigt = True
                                    untereGrundschieneBenoetigt = True
                                Else
                                    ' Upper gap: the column's maximum Y lies more than 300 mm
                                    ' beyond the highest covering rail; lower gap, below: the
                                    ' lowest covering rail starts more than 300 mm above the
                                    ' column's minimum Y.
                                    If modulreihe.MaxPoint_mm.Y - linkesElement.Startpunkt_mm.Y > x_Abstand_fehlenderSchienen Then
                                        obereGrundschieneBenoetigt = True
                                    End If

                                    If rechtesElement.Startpunkt_mm.Y - modulreihe.MinPoint_mm.Y > x_Abstand_fehlenderSchienen Then
                                        untereGrundschieneBenoetigt = True
                                    End If
                                End If

                                If obereGrundschieneBenoetigt Then
                                    ' Gap rails run across the column's X range, 50 mm inside its
                                    ' maximum Y for the upper gap and 50 mm inside its minimum Y
                                    ' for the lower one; unlike rails 1 and 2, they do not extend
                                    ' to the members.
                                    fuegeGrundschieneHinzu(r_GSysData, modulreihe.MinPoint_mm.X, modulreihe.MaxPoint_mm.Y - schienenVerkuerzung, modulreihe.MaxPoint_mm.X, modulreihe.MaxPoint_mm.Y - schienenVerkuerzung)
                                End If

                                If untereGrundschieneBenoetigt Then
                                    fuegeGrundschieneHinzu(r_GSysData, modulreihe.MinPoint_mm.X, modulreihe.MinPoint_mm.Y + schienenVerkuerzung, modulreihe.MaxPoint_mm.X, modulreihe.MinPoint_mm.Y + schienenVerkuerzung)
                                End If
                            Next
                    End If
                Else
                    Dim dachkonstruktionenTRAPEZ As New List(Of DachKonstruktionGSys)
                    ' Landscape on a non-rafter roof: horizontal rails on member centre Y values,
                    ' spanning the field's X range.
                    dachkonstruktionenTRAPEZ = getDachkonstruktionenUnterBereich(feld.GetGraphicsPath_mm(r_GSysData.GewaehltesGestellsystem.Endklemmabstand_mm, r_GSysData.GewaehltesGestellsystem.Endklemmabstand_mm), r_GSysData.Dachdaten.ListeDachkonstruktion)


                    Dim neueGrundschiene As SchienenteilGSys
                    ' The shift stays 0, so every rail in this branch sits exactly on a member's
                    ' centre Y. Example: a first member from Y 2000 to 2080 puts rail 1 at Y 2040.
                    Dim verschiebeWert As Decimal = 0
                    'die erste Schiene
                    neueGrundschiene = New SchienenteilGSys(1, New PunktGSys(feld.MinPoint_mm.X, (dachkonstruktionenTRAPEZ(0).getMinPoint.Y + dachkonstruktionenTRAPEZ(0).getMaxPoint.Y) / 2 - verschiebeWert), New PunktGSys(feld.MaxPoint_mm.X, (dachkonstruktionenTRAPEZ(0).getMinPoint.Y + dachkonstruktionenTRAPEZ(0).getMaxPoint.Y) / 2 - verschiebeWert), 0, 1, enumArtDerSchiene.Grundschiene)
                    korrigiereSchienenKoordinaten(neueGrundschiene)
                    r_GSysData.ListeSchienen.Add(New GesamtSchieneGSys(neueGrundschiene))
                    'die letzte Schiene
                    neueGrundschiene = New SchienenteilGSys(2, New PunktGSys(feld.MinPoint_mm.X, (dachkonstruktionenTRAPEZ(dachkonstruktionenTRAPEZ.Count - 1).getMinPoint.Y + dachkonstruktionenTRAPEZ(dachkonstruktionenTRAPEZ.Count - 1).getMaxPoint.Y) / 2 - verschiebeWert), New PunktGSys(feld.MaxPoint_mm.X, (dachkonstruktionenTRAPEZ(dachkonstruktionenTRAPEZ.Count - 1).getMinPoint.Y + dachkonstruktionenTRAPEZ(dachkonstruktionenTRAPEZ.Count - 1).getMaxPoint.Y) / 2 - verschiebeWert), 0, 1, enumArtDerSchiene.Grundschiene)
                    ' Rail 2 uses the last member's centre Y; with one member, rails 1 and 2
                    ' coincide.
                    korrigiereSchienenKoordinaten(neueGrundschiene)
                    r_GSysData.ListeSchienen.Add(New GesamtSchieneGSys(neueGrundschiene))

                    ' This is the same step search as in the portrait rafter case, but it uses the
                    ' members' min Y and does not round. Extra rails sit on member Y centres,
                    ' short of the last member, which carries rail 2.
                    If dachkonstruktionenTRAPEZ.Count > 2 Then
                        Dim x_AbstandDerDachkonstruktionen As Integer = Math.Max(dachkonstruktionenTRAPEZ.Count - 1, 1)
                        Dim x_AbstandZuDachnaehstemPunkt As Decimal = Math.Abs(dachkonstruktionenTRAPEZ(x_AbstandDerDachkonstruktionen).getMinPoint.Y - dachkonstruktionenTRAPEZ(0).getMinPoint.Y)
                        ' Example: four members with min Y 0, 600, 1200, 1800 and a limit of 1200
                        ' give spans 1800, then 1200 at step 2, which stops the search; the loop
                        ' below then puts a rail on member 2, so rails sit on members 0, 2 and 3.
                        Do While x_AbstandDerDachkonstruktionen > 1
                            If (Math.Abs(x_AbstandZuDachnaehstemPunkt - r_GSysData.GewaehltesGestellsystem.GestellsystemTyp.max_Abstand_zw_zwei_Dachnahen_Schienen_bei_Doppellagig_in_mm) < 1) Then
                                Exit Do
                            Else
                                x_AbstandDerDachkonstruktionen -= 1
                                x_AbstandZuDachnaehstemPunkt = Math.Abs(dachkonstruktionenTRAPEZ(x_AbstandDerDachkonstruktionen).getMinPoint.Y - dachkonstruktionenTRAPEZ(0).getMinPoint.Y)
                            End If
                        Loop
                        'Bestimmen des Abstandes orientiert an x_AbstandDerDachkonstruktionen, sodass die anderen Kosntruktionen auch eine Grundschieneneinlage bekommen.
                        Dim aufZundAnzahlErhoehung As Integer = 0
                        'setzen der zusätzlichen Grundschienen 
                        Dim zundAktuelleSchiene As Integer = 3
                        Do
                            aufZundAnzahlErhoehung = aufZundAnzahlErhoehung + x_AbstandDerDachkonstruktionen
                            If aufZundAnzahlErhoehung >= dachkonstruktionenTRAPEZ.Count - 1 Then
                                Exit Do
                            End If
                            ' Extra rails span the field's X range on the selected member's centre
                            ' Y and are numbered from 3.
                            neueGrundschiene = New SchienenteilGSys(zundAktuelleSchiene, New PunktGSys(feld.MinPoint_mm.X, (dachkonstruktionenTRAPEZ(aufZundAnzahlErhoehung).getMinPoint.Y + dachkonstruktionenTRAPEZ(aufZundAnzahlErhoehung).getMaxPoint.Y) / 2 - verschiebeWert), New PunktGSys(feld.MaxPoint_mm.X, (dachkonstruktionenTRAPEZ(aufZundAnzahlErhoehung).getMinPoint.Y + dachkonstruktionenTRAPEZ(aufZundAnzahlErhoehung).getMaxPoint.Y) / 2 - verschiebeWert), 0, 1, enumArtDerSchiene.Grundschiene)
                            korrigiereSchienenKoordinaten(neueGrundschiene)
                            r_GSysData.ListeSchienen.Add(New GesamtSchieneGSys(neueGrundschiene))
                            zundAktuelleSchiene += 1
                        Loop
                        'finden ob neue Grundschienen gesetzt werden müssen. Anhand des SchnittBereiches und der vorhandenen Grundschienen.
                        If Not feld.listeLoecher Is Nothing AndAlso feld.listeLoecher.Count > 0 Then
                                ' The hole check sits inside the more-than-two-members block, so
                                ' fields over one or two members never get gap rails in this
                                ' branch.
                                For Each modulspalte In feld.getModulSpaltenSortiert(abstand_Grundschiene_Modulfeld, abstand_Modulreihe)

                                    'nachsehen, ob die oberste Grundschiene näher am oberen Punkt ist als der Abstand von x_Abstand_fehlenderSchienen, falls ja wird auch unten Grundschiene benötigt
                                    Dim oberstesElement As GesamtSchieneGSys = Nothing
                                    Dim untersteElement As GesamtSchieneGSys = Nothing
                                    For Each grundschiene In r_GSysData.ListeSchienen
                                        ' Same column coverage test as the landscape rafter
                                        ' branch: oberstesElement ends as the covering rail with
                                        ' the largest start Y, untersteElement as the one with the
                                        ' smallest.
                                        If grundschiene.ArtDerSchiene = enumArtDerSchiene.Grundschiene AndAlso grundschiene.Startpunkt_mm.X <= modulspalte.MinPoint_mm.X AndAlso grundschiene.Endpunkt_mm.X >= modulspalte.MaxPoint_mm.X AndAlso grundschiene.Startpunkt_mm.Y >= modulspalte.MinPoint_mm.Y AndAlso grundschiene.Endpunkt_mm.Y <= modulspalte.MaxPoint_mm.Y Then
                                            'berechnen des obersten Elements
                                            If Not oberstesElement Is Nothing Then
                                                If grundschiene.Startpunkt_mm.Y > oberstesElement.Startpunkt_mm.Y Then
                                                    oberstesElement = grundschiene
                                                End If
                                            Else
                                                oberstesElement = grundschiene
                                            End If
                                            'untersteGrundschiene berechnen
                                            If Not untersteElement Is Nothing Then
                                                If grundschiene.Startpunkt_mm.Y < untersteElement.Startpunkt_mm.Y Then
                                                    untersteElement = grundschiene
                                                End If
                                            Else
                                                untersteElement = grundschiene
                                            End If
                                        End If
                                    Next
                                    Dim obereGrundschieneBenoetigt As Boolean = False
                                    Dim untereGrundschieneBenoetigt As Boolean = False
                                    If oberstesElement Is Nothing AndAlso untersteElement Is Nothing Then
                                        obereGrundschieneBenoetigt = True
                                        untereGrundschieneBenoetigt = True
                                    Else
                                        ' A gap of more than 300 mm at the column's maximum or
                                        ' minimum Y calls for a rail, as in the rafter branch.
                                        If modulspalte.MaxPoint_mm.Y - oberstesElement.Startpunkt_mm.Y > x_Abstand_fehlenderSchienen Then
                                            obereGrundschieneBenoetigt = True
                                        End If

                                        If untersteElement.Startpunkt_mm.Y - modulspalte.MinPoint_mm.Y > x_Abstand_fehlenderSchienen Then
                                            untereGrundschieneBenoetigt = True
                                        End If
                                    End If

                                    If obereGrundschieneBenoetigt Then
                                        ' Unlike the rafter branch, gap rails go on a member's
                                        ' centre Y: findeDKUnterhalbVonYPosition for the column's
                                        ' maximum Y and findeDKOberhalbVonYPostion for its minimum
                                        ' Y, each spanning only the column's X range.
                                        Dim dachknoahePunkt = findeDKUnterhalbVonYPosition(dachkonstruktionenTRAPEZ, modulspalte.MaxPoint_mm.Y)
                                        fuegeGrundschieneHinzu(r_GSysData, modulspalte.MinPoint_mm.X, (dachknoahePunkt.getMinPoint.Y + dachknoahePunkt.getMaxPoint.Y) * 0.5, modulspalte.MaxPoint_mm.X, (dachknoahePunkt.getMinPoint.Y + dachknoahePunkt.getMaxPoint.Y) * 0.5)
                                    End If
                                    If untereGrundschieneBenoetigt Then
                                        Dim dachknoahePunkt = findeDKOberhalbVonYPostion(dachkonstruktionenTRAPEZ, modulspalte.MinPoint_mm.Y)
                                        fuegeGrundschieneHinzu(r_GSysData, modulspalte.MinPoint_mm.X, (dachknoahePunkt.getMinPoint.Y + dachknoahePunkt.getMaxPoint.Y) * 0.5, modulspalte.MaxPoint_mm.X, (dachknoahePunkt.getMinPoint.Y + dachknoahePunkt.getMaxPoint.Y) * 0.5)
                                    End If
                                Next
                        End If
                    End If
                End If
            End If
        Next

    End Sub

End Module
End Namespace
