Imports Galnelio.Gestellsystem.GSysDatas

Namespace FunktionsModule
Partial Public Module SchienenFunktionen

    ''' <summary>
    ''' fügt je nach <see cref="Typ.ArtGSys">Art des Gestellsystems</see> Schienen zur Liste Schienen hinzu
    ''' und gibt jedem Modul die Schienen, die es tragen (<see cref="ordneSchienenDenModulenZu"/>)
    ''' </summary>
    Public Sub SchienenHinzufuegen(ByRef r_GSysData As GSysData)
        ' Both fault lists are reset on every run and for every system type, so entries from an
        ' earlier calculation never survive.
        r_GSysData.ListeModuleFehlerhafterKragarm.Clear()
        r_GSysData.ListePVmoduleMitFehlerhafterStatik.Clear()
        Dim liste_modulfelder = getModuleFields(r_GSysData)
        Dim neueSchiene As GSysDatas.GesamtSchieneGSys
        Select Case r_GSysData.GewaehltesGestellsystem.GestellsystemTyp
            Case Typ.ArtGSys.ZWEILAGIG_KLEMMSYSTEM
                ' This must run before fuegeGrundschienenHinzu because it clears ListeSchienen and
                ' would otherwise drop the base rails just added.
                fuegeModultraegerSchienenHinzu(r_GSysData, liste_modulfelder, enumArtDerSchiene.Querschiene)
                ordneSchienenDenModulenZu(r_GSysData)
                ' The whole-data korrigiereSchienenKoordinaten below runs once both rail kinds
                ' exist. Each carrier rail has already been corrected on its own while being
                ' built.
                fuegeGrundschienenHinzu(r_GSysData, liste_modulfelder)

                ' Fehlerkorrektur: Berechnung bei Unterkonstruktion Bauart Dreieck auf der Seite des OG
                korrigiereSchienenKoordinaten(r_GSysData)

            ' These types, and INDACH below, add no rails and leave ListeSchienen as it was. Only
            ' the two fault lists are cleared.
            Case Typ.ArtGSys.AUFGESTAENDERT, Typ.ArtGSys.CONSOLE
                ' Diese Klemmsysteme setzen keine Unterkonstruktion ein
            Case Typ.ArtGSys.EINLAGIG_KLEMMSYSTEM
                ' In the single-layer clamp system the carrier rails are created directly as
                ' Grundschiene, and no base rails are added on top.
                fuegeModultraegerSchienenHinzu(r_GSysData, liste_modulfelder, enumArtDerSchiene.Grundschiene)
                ordneSchienenDenModulenZu(r_GSysData)
            Case Typ.ArtGSys.EINLEGESYSTEM
                fuegeEinlegeSchienenHinzu(r_GSysData, liste_modulfelder)
                ordneSchienenDenModulenZu(r_GSysData)
                ' Base rails are added after the insert rails and before the coordinate
                ' correction, which then covers both.
                fuegeGrundschienenEinlegesystemHinzu(r_GSysData, liste_modulfelder)

                ' Fehlerkorrektur: Berechnung bei Unterkonstruktion Bauart Dreieck auf der Seite des OG
                korrigiereSchienenKoordinaten(r_GSysData)
            Case Typ.ArtGSys.EINLEGESYSTEM_EINLAGIG
                fuegeEinlegeSchienenHinzu(r_GSysData, liste_modulfelder)
                ' Every rail in ListeSchienen at this point is retyped as Grundschiene, so this
                ' loop must stay after fuegeEinlegeSchienenHinzu.
                For Each neueSchiene In r_GSysData.ListeSchienen
                    neueSchiene.ArtDerSchiene = enumArtDerSchiene.Grundschiene
                Next
                ordneSchienenDenModulenZu(r_GSysData)
            Case Typ.ArtGSys.INDACH
        End Select

    End Sub

    ''' <summary>
    ''' gibt jedem Modul die Teile der Schienen in der Liste, die über das Modul oder an seinen
    ''' Rändern (im Klemmabstand) entlang laufen, nummeriert nach ihrem Platz in der Liste, für die
    ''' Prüfung des Kragarms. Gerufen, solange die Liste nur die Schienen hält, die Module tragen.
    ''' </summary>
    Private Sub ordneSchienenDenModulenZu(ByRef r_GSysData As GSysData)
        Dim rand As Decimal = r_GSysData.GewaehltesGestellsystem.Klemmabstand_mm
        For Each modul As PVmodulGSys In r_GSysData.ListeAllerPVmodule
            Dim min As PunktGSys = modul.getMinPoint_mm
            Dim max As PunktGSys = modul.getMaxPoint_mm
            modul.ListeZugehoerigerSchienen = New List(Of SchienenteilGSys)
            For i As Integer = 0 To r_GSysData.ListeSchienen.Count - 1
                Dim s As PunktGSys = r_GSysData.ListeSchienen(i).Startpunkt_mm
                Dim e As PunktGSys = r_GSysData.ListeSchienen(i).Endpunkt_mm
                If s.Y = e.Y AndAlso s.Y >= min.Y - rand AndAlso s.Y <= max.Y + rand AndAlso s.X < max.X AndAlso e.X > min.X Then
                    modul.ListeZugehoerigerSchienen.Add(New SchienenteilGSys(i + 1, New PunktGSys(Math.Max(s.X, min.X), s.Y), New PunktGSys(Math.Min(e.X, max.X), s.Y), 0, 0, r_GSysData.ListeSchienen(i).ArtDerSchiene))
                ElseIf s.X = e.X AndAlso s.X >= min.X - rand AndAlso s.X <= max.X + rand AndAlso s.Y < max.Y AndAlso e.Y > min.Y Then
                    modul.ListeZugehoerigerSchienen.Add(New SchienenteilGSys(i + 1, New PunktGSys(s.X, Math.Max(s.Y, min.Y)), New PunktGSys(s.X, Math.Min(e.Y, max.Y)), 0, 0, r_GSysData.ListeSchienen(i).ArtDerSchiene))
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' fügt Schienen hinzu, auf welchen die Modulfelder befestigt werden
    ''' </summary>
    Private Sub fuegeModultraegerSchienenHinzu(ByRef r_GSysData As GSysData,
                                               ByVal p_Felder As List(Of GSysDatas.Modulfeld),
                                               ByVal p_Schienenart As enumArtDerSchiene)
        ' Every call starts from an empty rail list, so rails added before this call are dropped.
        ' The rails built below are then joined by EinlegeSchienenVerbinden, whose result replaces
        ' ListeSchienen.
        r_GSysData.ListeSchienen.Clear()
        Dim schienenTeil As GSysDatas.SchienenteilGSys ' Objekt zur Speicherung der aktuellen M-Trägerschiene

        ' Iteriere über die vorhandenen Modulfelder
        For Each modulfeld In p_Felder
            ' Fields without modules are skipped, which keeps the ListePVModule(0) reads in the
            ' branches below in range.
            If modulfeld.ListePVModule IsNot Nothing AndAlso modulfeld.ListePVModule.Count > 0 Then
                Dim istPVModulAnKurzerSeiteKlemmbar = modulfeld.ListePVModule(0).AnKurzerSeiteKlemmbar

                ' Portrait fields get rails along X, one pair per module row, when the first roof
                ' structure is vertical. Two-layer systems take this branch for every portrait
                ' field, whatever the roof. ListeDachkonstruktion must hold at least one entry,
                ' since item 0 is read here.
                If (modulfeld.IstHochkant AndAlso (r_GSysData.Dachdaten.ListeDachkonstruktion(0).IstVertikal _
                                                   OrElse r_GSysData.GewaehltesGestellsystem.GestellsystemTyp = Typ.ArtGSys.ZWEILAGIG_KLEMMSYSTEM)) Then

                    ' vertikale Schienenausrichtung
                    Dim y As Decimal = modulfeld.MinPoint_mm.Y 'globale y-Position der Schiene in mm
                    ' The counter restarts per field, not per row, so rail numbers run on across
                    ' all rows of one field.
                    Dim schienenZaehler As Integer = 1

                    ' Each row yields two rails, inset by modulreihe(True) from its lower and
                    ' upper edge. Example: a row at Y 2000 with ModuleHeight_mm 1700 and
                    ' modulreihe(True) 400 gives rails at Y 2400 and 3300.
                    For Each modulreihe As GSysDatas.Modulfeld In modulfeld.getModulReihenSortiert(30, r_GSysData.GewaehltesGestellsystem.AbstandZwischenModulreihen_mm)

                        ' Berücksichtigung der Endklemmabstände der Modulreihe
                        Dim globaleSchienenPositionX_unten = modulreihe.MinPoint_mm.X - r_GSysData.GewaehltesGestellsystem.Endklemmabstand_mm

                        ' The rail reaches Endklemmabstand_mm beyond the row at both ends.
                        ' Example: a row from X 1000 to 5000 with 50 mm gives a rail from 950 to
                        ' 5050.
                        Dim globaleSchienenPositionX_oben = modulreihe.MaxPoint_mm.X + r_GSysData.GewaehltesGestellsystem.Endklemmabstand_mm

                        ' Berücksichtigung der Bauart Dreieckprofil der Dachkonstruktion
                        If r_GSysData.Dachdaten IsNot Nothing AndAlso
                                    r_GSysData.Dachdaten.ListeDachkonstruktion IsNot Nothing AndAlso
                                    r_GSysData.Dachdaten.ListeDachkonstruktion.Count > 0 AndAlso
                                    r_GSysData.Dachdaten.ListeDachkonstruktion(0).IstVertikal Then
                            Dim listDachkons = getDachkonstruktionenUnterBereich(modulreihe.GetGraphicsPath_mm(0, r_GSysData.GewaehltesGestellsystem.Endklemmabstand_mm), r_GSysData.Dachdaten.ListeDachkonstruktion)
                            If listDachkons.Count > 0 Then
                                ' Min and Max only ever lengthen the rail to the outer edges of
                                ' the roof structures found, never shorten it. The first entry
                                ' supplies the minimum and the last the maximum, so the list is
                                ' taken as ordered along X. Example: a rail from 950 to 5050 over
                                ' structures spanning 800 to 5300 becomes 800 to 5300.
                                globaleSchienenPositionX_unten = Math.Min(listDachkons(0).getMinPoint.X, globaleSchienenPositionX_unten)
                                globaleSchienenPositionX_oben = Math.Max(listDachkons(listDachkons.Count - 1).getMaxPoint.X, globaleSchienenPositionX_oben)
                            End If
                        End If

                        ' Bestimmen der Y-Position: 
                        y = modulreihe.MinPoint_mm.Y

                        ' Die Koordinaten werden so übergeben, dass die Schiene auf der Z-Achse des OG verläuft. (Globaler Z-Wert = 0 )
                        schienenTeil = New GSysDatas.SchienenteilGSys(schienenZaehler,
                                                                      New GSysDatas.PunktGSys(globaleSchienenPositionX_unten, y + modulreihe(True)),
                                                                      New GSysDatas.PunktGSys(globaleSchienenPositionX_oben, y + modulreihe(True)),
                                                                      0, 1,
                                                                      p_Schienenart)
                        'Fehlerkorrektur: Berechnung bei Unterkonstruktion Bauart Dreieck auf der Seite des OG
                        korrigiereSchienenKoordinaten(schienenTeil)

                        ' füge die Schiene zur Liste der Schienen hinzu
                        r_GSysData.ListeSchienen.Add(New GSysDatas.GesamtSchieneGSys(schienenTeil))

                        ' nächste Schiene
                        schienenZaehler += 1

                        ' Die Koordinaten werden so übergeben, dass die Schiene auf der Z-Achse des OG verläuft. (Globaler Z-Wert = 0 )
                        schienenTeil = New GSysDatas.SchienenteilGSys(schienenZaehler,
                                                                      New GSysDatas.PunktGSys(globaleSchienenPositionX_unten, y + modulreihe.ModuleHeight_mm - modulreihe(True)),
                                                                      New GSysDatas.PunktGSys(globaleSchienenPositionX_oben, y + modulreihe.ModuleHeight_mm - modulreihe(True)),
                                                                      0, 1,
                                                                      p_Schienenart)
                        'Fehlerkorrektur: Berechnung bei Unterkonstruktion Bauart Dreieck auf der Seite des OG
                        korrigiereSchienenKoordinaten(schienenTeil)

                        ' füge die Schiene zur Liste der Schienen hinzu
                        r_GSysData.ListeSchienen.Add(New GSysDatas.GesamtSchieneGSys(schienenTeil))

                        ' nächste Schiene
                        schienenZaehler += 1
                    Next
                    ' Each field is handled by at most one of the four branches. A field that
                    ' matches none of their conditions gets no rails at all.
                    Continue For
                End If

                ' Modulfeld quer oder Dachkonstruktion quer, dann sortiere Modulspalten
                If Not modulfeld.IstHochkant AndAlso (r_GSysData.Dachdaten.ListeDachkonstruktion(0).istHorizontal _
                               OrElse r_GSysData.GewaehltesGestellsystem.GestellsystemTyp = Typ.ArtGSys.ZWEILAGIG_KLEMMSYSTEM) Then
                    ' horizontale Schienenausrichtung

                    ' Iteriere über die Modulspalten
                    For Each modulspalte In modulfeld.getModulSpaltenSortiert(r_GSysData.GewaehltesGestellsystem.AbstandZwischenModulreihen_mm, 30)
                        Dim x As Decimal = modulspalte.MinPoint_mm.X 'globale x-Position der Schiene in mm
                        ' Numbering restarts for every column, so rail numbers repeat across the
                        ' columns of one field.
                        Dim schienenZaehler As Integer = 1
                        ' IIf returns Object and evaluates both arguments, hence the CDec. The
                        ' value is the module extent along X: height for portrait, width for
                        ' landscape.
                        Dim aktuellesModulFeldZwischenXDistanz As Decimal = CDec(IIf(modulspalte.IstHochkant, modulspalte.ModuleHeight_mm, modulspalte.ModuleWidth_mm))

                        ' Berücksichtigung der Endklemmabstände der Modulreihe
                        Dim globaleSchienenPositionY_links = modulspalte.MinPoint_mm.Y - r_GSysData.GewaehltesGestellsystem.Endklemmabstand_mm

                        Dim globaleSchienenPositionY_rechts = modulspalte.MaxPoint_mm.Y + r_GSysData.GewaehltesGestellsystem.Endklemmabstand_mm

                        ' Berücksichtigung der Bauart Dreieckprofil der Dachkonstruktion
                        If r_GSysData.Dachdaten IsNot Nothing AndAlso
                                    r_GSysData.Dachdaten.ListeDachkonstruktion IsNot Nothing AndAlso
                                    r_GSysData.Dachdaten.ListeDachkonstruktion.Count > 0 AndAlso
                                    r_GSysData.Dachdaten.ListeDachkonstruktion(0).istHorizontal Then
                            ' This is the same widening as for rows, but along Y, and only when
                            ' the first roof structure is horizontal.
                            Dim listDachkons = getDachkonstruktionenUnterBereich(modulspalte.GetGraphicsPath_mm(r_GSysData.GewaehltesGestellsystem.Endklemmabstand_mm, 0), r_GSysData.Dachdaten.ListeDachkonstruktion)
                            If listDachkons.Count > 0 Then
                                globaleSchienenPositionY_links = Math.Min(listDachkons(0).getMinPoint.Y, globaleSchienenPositionY_links)
                                globaleSchienenPositionY_rechts = Math.Max(listDachkons(listDachkons.Count - 1).getMaxPoint.Y, globaleSchienenPositionY_rechts)
                            End If
                        End If

                        ' Each module in the column yields two rails along Y, inset by
                        ' modulspalte(False) from its left and right edge. x then moves on by the
                        ' module extent plus getXDistanz_mm. Example: x 0, extent 1000,
                        ' modulspalte(False) 250 and gap 20 give rails at 250 and 750, then at
                        ' 1270 and 1770.
                        For spaltenZaehler = 0 To modulspalte.AnzahlSpalten - 1

                            ' Die Koordinaten werden so übergeben, dass die Schiene auf der Z-Achse des OG verläuft. (Globaler Z-Wert = 0 )
                            schienenTeil = New GSysDatas.SchienenteilGSys(schienenZaehler,
                                                                          New GSysDatas.PunktGSys(x + modulspalte(False), globaleSchienenPositionY_links),
                                                                          New GSysDatas.PunktGSys(x + modulspalte(False), globaleSchienenPositionY_rechts),
                                                                          0, 1,
                                                                          p_Schienenart)

                            'Fehlerkorrektur: Berechnung bei Unterkonstruktion Bauart Dreieck auf der Seite des OG
                            korrigiereSchienenKoordinaten(schienenTeil)

                            ' füge die Schiene zur Liste der Schienen hinzu
                            r_GSysData.ListeSchienen.Add(New GSysDatas.GesamtSchieneGSys(schienenTeil))

                            ' nächste Schiene
                            schienenZaehler += 1

                            ' Die Koordinaten werden so übergeben, dass die Schiene auf der Z-Achse des OG verläuft. (Globaler Z-Wert = 0 )
                            schienenTeil = New GSysDatas.SchienenteilGSys(schienenZaehler,
                                                                          New GSysDatas.PunktGSys(x + aktuellesModulFeldZwischenXDistanz - modulspalte(False), globaleSchienenPositionY_links),
                                                                          New GSysDatas.PunktGSys(x + aktuellesModulFeldZwischenXDistanz - modulspalte(False), globaleSchienenPositionY_rechts),
                                                                          0, 1,
                                                                          p_Schienenart)
                            'Fehlerkorrektur: Berechnung bei Unterkonstruktion Bauart Dreieck auf der Seite des OG
                            korrigiereSchienenKoordinaten(schienenTeil)

                            ' füge die Schiene zur Liste der Schienen hinzu
                            r_GSysData.ListeSchienen.Add(New GSysDatas.GesamtSchieneGSys(schienenTeil))
                            ' nächste Schiene
                            schienenZaehler += 1

                            ' nächstes Feld
                            If spaltenZaehler <> modulspalte.AnzahlSpalten - 1 Then
                                ' The step is skipped after the last module, so x ends at that
                                ' module's start. x is not read after the loop.
                                x += aktuellesModulFeldZwischenXDistanz + modulspalte.getXDistanz_mm
                            End If
                        Next
                    Next
                    Continue For
                End If

                ' Einlageschiene bei Einlagigen Klemmsystem Querlage der Module und senkrecht Aufständerung
                If r_GSysData.GewaehltesGestellsystem.GestellsystemTyp = Typ.ArtGSys.EINLAGIG_KLEMMSYSTEM AndAlso
                    Not modulfeld.IstHochkant AndAlso
                    r_GSysData.Dachdaten.ListeDachkonstruktion(0).IstVertikal AndAlso
                    modulfeld.ListePVModule(0).AnKurzerSeiteKlemmbar Then

                    ' vertikale Schienenausrichtung
                    Dim pvModulMassY = modulfeld.MinPoint_mm.Y 'globale y-Position der Schiene in mm
                    ' This branch takes landscape fields over vertical roof structures in the
                    ' single-layer system, and only if the modules can be clamped on the short
                    ' side. It builds the same row rails as the portrait branch, numbered per
                    ' field.
                    Dim schienenZaehler As Integer = 1

                    For Each modulreihe As GSysDatas.Modulfeld In modulfeld.getModulReihenSortiert(30, r_GSysData.GewaehltesGestellsystem.AbstandZwischenModulreihen_mm)

                        ' Berücksichtigung der Endklemmabstände der Modulreihe
                        Dim globaleSchienenPositionX_unten = modulreihe.MinPoint_mm.X - r_GSysData.GewaehltesGestellsystem.Endklemmabstand_mm

                        Dim globaleSchienenPositionX_oben = modulreihe.MaxPoint_mm.X + r_GSysData.GewaehltesGestellsystem.Endklemmabstand_mm

                        ' Bestimmen der Y-Position: 
                        pvModulMassY = modulreihe.MinPoint_mm.Y

                        ' Berücksichtigung der Bauart Dreieckprofil der Dachkonstruktion
                        If r_GSysData.Dachdaten IsNot Nothing AndAlso
                                    r_GSysData.Dachdaten.ListeDachkonstruktion IsNot Nothing AndAlso
                                    r_GSysData.Dachdaten.ListeDachkonstruktion.Count > 0 AndAlso
                                    r_GSysData.Dachdaten.ListeDachkonstruktion(0).IstVertikal Then
                            Dim listDachkons = getDachkonstruktionenUnterBereich(modulreihe.GetGraphicsPath_mm(0, r_GSysData.GewaehltesGestellsystem.Endklemmabstand_mm), r_GSysData.Dachdaten.ListeDachkonstruktion)
                            If listDachkons.Count > 0 Then
                                globaleSchienenPositionX_unten = Math.Min(listDachkons(0).getMinPoint.X, globaleSchienenPositionX_unten)
                                globaleSchienenPositionX_oben = Math.Max(listDachkons(listDachkons.Count - 1).getMaxPoint.X, globaleSchienenPositionX_oben)
                            End If
                        End If

                        ' Die Koordinaten werden so übergeben, dass die Schiene auf der Z-Achse des OG verläuft. (Globaler Z-Wert = 0 )
                        schienenTeil = New GSysDatas.SchienenteilGSys(schienenZaehler,
                                                                      New GSysDatas.PunktGSys(globaleSchienenPositionX_unten, pvModulMassY + modulreihe(True)),
                                                                      New GSysDatas.PunktGSys(globaleSchienenPositionX_oben, pvModulMassY + modulreihe(True)),
                                                                      0, 1,
                                                                      p_Schienenart)

                        ' Fehlerkorrektur: Berechnung bei Unterkonstruktion Bauart Dreieck auf der Seite des OG
                        korrigiereSchienenKoordinaten(schienenTeil)

                        ' füge die Schiene zur Liste der Schienen hinzu
                        r_GSysData.ListeSchienen.Add(New GSysDatas.GesamtSchieneGSys(schienenTeil))
                        ' nächste Schiene
                        schienenZaehler += 1

                        ' Die Koordinaten werden so übergeben, dass die Schiene auf der Z-Achse des OG verläuft. (Globaler Z-Wert = 0 )
                        schienenTeil = New GSysDatas.SchienenteilGSys(schienenZaehler,
                                                                      New GSysDatas.PunktGSys(globaleSchienenPositionX_unten, pvModulMassY + modulreihe.ModuleHeight_mm - modulreihe(True)),
                                                                      New GSysDatas.PunktGSys(globaleSchienenPositionX_oben, pvModulMassY + modulreihe.ModuleHeight_mm - modulreihe(True)),
                                                                      0, 1,
                                                                      p_Schienenart)

                        ' Fehlerkorrektur: Berechnung bei Unterkonstruktion Bauart Dreieck auf der Seite des OG
                        korrigiereSchienenKoordinaten(schienenTeil)

                        ' füge die Schiene zur Liste der Schienen hinzu
                        r_GSysData.ListeSchienen.Add(New GSysDatas.GesamtSchieneGSys(schienenTeil))
                        ' nächste Schiene
                        schienenZaehler += 1
                    Next
                    Continue For

                End If

                ' Einlageschiene bei einlagigen Klemmsystem Hochkant und Dachkonstruktion mit horizontaler Ausrichtung.
                If r_GSysData.GewaehltesGestellsystem.GestellsystemTyp = Typ.ArtGSys.EINLAGIG_KLEMMSYSTEM AndAlso
                    modulfeld.IstHochkant AndAlso
                    r_GSysData.Dachdaten.ListeDachkonstruktion(0).istHorizontal AndAlso
                    modulfeld.ListePVModule(0).AnKurzerSeiteKlemmbar Then

                    ' This branch takes portrait fields over horizontal roof structures in the
                    ' single-layer system, again only for modules clampable on the short side.
                    ' Unlike the other column branch, the spacing here always uses ModuleWidth_mm.
                    For Each modulspalte As GSysDatas.Modulfeld In modulfeld.getModulSpaltenSortiert(r_GSysData.GewaehltesGestellsystem.AbstandZwischenModulreihen_mm, 30)
                        Dim x As Decimal = modulspalte.MinPoint_mm.X 'globale x-Position der Schiene in mm
                        Dim schienenZaehler As Integer = 1
                        Dim aktuellesModulFeldZwischenXDistanz As Decimal = modulspalte.ModuleWidth_mm
                        Dim globaleSchienenPositionY_unten = modulspalte.MinPoint_mm.Y - r_GSysData.GewaehltesGestellsystem.Endklemmabstand_mm
                        Dim globaleSchienenPositionY_oben = modulspalte.MaxPoint_mm.Y + r_GSysData.GewaehltesGestellsystem.Endklemmabstand_mm

                        ' Berücksichtigung der Bauart Dreieckprofil der Dachkonstruktion
                        If r_GSysData.Dachdaten IsNot Nothing AndAlso
                                r_GSysData.Dachdaten.ListeDachkonstruktion IsNot Nothing AndAlso
                                r_GSysData.Dachdaten.ListeDachkonstruktion.Count > 0 AndAlso
                                r_GSysData.Dachdaten.ListeDachkonstruktion(0).istHorizontal Then
                            Dim listDachkons = getDachkonstruktionenUnterBereich(modulspalte.GetGraphicsPath_mm(r_GSysData.GewaehltesGestellsystem.Endklemmabstand_mm, 0), r_GSysData.Dachdaten.ListeDachkonstruktion)
                            If listDachkons.Count > 0 Then
                                globaleSchienenPositionY_unten = Math.Min(listDachkons(0).getMinPoint.Y, globaleSchienenPositionY_unten)
                                globaleSchienenPositionY_oben = Math.Max(listDachkons(listDachkons.Count - 1).getMaxPoint.Y, globaleSchienenPositionY_oben)
                            End If
                        End If

                        For spaltenZaehler = 0 To modulspalte.AnzahlSpalten - 1
                            ' Die Koordinaten werden so übergeben, dass die Schiene auf der Z-Achse des OG verläuft. (Globaler Z-Wert = 0 )
                            schienenTeil = New GSysDatas.SchienenteilGSys(schienenZaehler,
                                                                          New GSysDatas.PunktGSys(x + modulspalte(False), globaleSchienenPositionY_unten),
                                                                          New GSysDatas.PunktGSys(x + modulspalte(False), globaleSchienenPositionY_oben),
                                                                          0, 1,
                                                                          p_Schienenart)
                            'Fehlerkorrektur: Berechnung bei Unterkonstruktion Bauart Dreieck auf der Seite des OG
                            korrigiereSchienenKoordinaten(schienenTeil)

                            r_GSysData.ListeSchienen.Add(New GSysDatas.GesamtSchieneGSys(schienenTeil))
                            ' nächste Schiene
                            schienenZaehler += 1

                            ' Die Koordinaten werden so übergeben, dass die Schiene auf der Z-Achse des OG verläuft. (Globaler Z-Wert = 0 )
                            schienenTeil = New GSysDatas.SchienenteilGSys(schienenZaehler,
                                                                          New GSysDatas.PunktGSys(x + aktuellesModulFeldZwischenXDistanz - modulspalte(False), globaleSchienenPositionY_unten),
                                                                          New GSysDatas.PunktGSys(x + aktuellesModulFeldZwischenXDistanz - modulspalte(False), globaleSchienenPositionY_oben),
                                                                          0, 1,
                                                                          p_Schienenart)
                            'Fehlerkorrektur: Berechnung bei Unterkonstruktion Bauart Dreieck auf der Seite des OG
                            korrigiereSchienenKoordinaten(schienenTeil)

                            r_GSysData.ListeSchienen.Add(New GSysDatas.GesamtSchieneGSys(schienenTeil))
                            ' nächste Schiene
                            schienenZaehler += 1

                            ' nächstes Feld
                            If spaltenZaehler <> modulspalte.AnzahlSpalten - 1 Then
                                x += aktuellesModulFeldZwischenXDistanz + modulspalte.getXDistanz_mm
                            End If
                        Next
                    Next
                End If

            End If
        Next

        'verbinde die Einlegeschienen
        r_GSysData.ListeSchienen = EinlegeSchienenVerbinden(r_GSysData.ListeSchienen, 20000, 30, r_GSysData.GewaehltesGestellsystem.AbstandZwischenModulreihen_mm, -1)

    End Sub

End Module
End Namespace
