' Writes plane geometry of the mounting system as a plain-text plot file of INI-style sections: a
' fixed header, one [Axes] section and numbered [PointSeriesN] sections, each holding a
' semicolon-separated point list. The writers for a whole GSysData and for a plain point list open
' the file through getWriter, write the header first, then the axes, then the series, and close
' the writer themselves. serializeFehlerhafteModule instead writes into a writer owned by the
' caller. Axis ranges come from the same points that later become series, so the written series
' lie inside the plotted area.
Imports Galnelio.Gestellsystem.GSysDatas


Friend Module GraphSerializer

    ''' <summary>
    ''' Opens the target with append set to False, so an existing file is overwritten rather than
    ''' extended; the caller owns the returned writer and must close it.
    ''' </summary>
    Private Function getWriter(ByVal filePath As String) As IO.TextWriter

        Return New IO.StreamWriter(filePath, False)

    End Function

    Private Sub writeHeader(ByRef tw As IO.TextWriter)

        ' Fixed header, independent of any data, written at the start of each file produced here,
        ' before [Axes] and all series.
        tw.WriteLine(";This file was created by Graph (http://www.padowan.dk)")
        tw.WriteLine(";Do not change this file from other programs.")
        tw.WriteLine("[Graph]")
        tw.WriteLine("Version = 4.3.0.384")
        tw.WriteLine("MinVersion = 2.5")
        tw.WriteLine("OS = Windows XP 5.1 Service Pack 3")
        tw.WriteLine()

    End Sub

    ''' <summary>
    ''' Serialisierung von fehlerhaften Modulen
    ''' </summary>
    ''' <param name="standalone">True: Wird ohne die allgemeinen Punkte als Series aufgezeichnet</param>
    Public Sub serializeFehlerhafteModule(ByRef tw As IO.TextWriter,
                                          ByVal modules As List(Of PVmodulGSys),
                                          ByVal standalone As Boolean)

        ' Only a call with standalone False writes header and axes into tw; with True the caller
        ' must already have written them and this method only appends series. It never opens or
        ' closes tw.
        If Not standalone = True Then

            writeHeader(tw)

            ' In this mode the axes are sized from the corners of the listed modules alone.
            Dim pointsList As New List(Of PunktGSys)
            For Each mod1 As PVmodulGSys In modules

                For Each point As PunktGSys In mod1.ListeEckpunkteModul_mm

                    pointsList.Add(point)

                Next

            Next
            ' Achsen
            writeAxes(tw, pointsList)
        End If

        ' Numbering starts at 1 on each call and also numbers the legend text.
        Dim series As Integer = 0
        For Each mod1 As PVmodulGSys In modules

            series += 1
            ' Each module becomes its own red series, PointSeries1, PointSeries2 and so on.
            tw.WriteLine(String.Format("[PointSeries{0}]", series))
            tw.WriteLine("FillColor = clRed")
            tw.WriteLine("LineColor = clRed")
            tw.WriteLine("Size = 5")
            tw.WriteLine("Style = 0")
            tw.WriteLine("LineStyle = 0")
            tw.WriteLine("ShowLabels = 0")
            Dim ps As New Text.StringBuilder
            ps.Append("Points = ")
            ' The bound runs one past the last index, but the Exit For in the last-index branch
            ' ends the loop before that index is read. Each step writes a segment from corner i to
            ' corner i+1, so inner corners appear twice: four corners p0..p3 give
            ' p0,p1,p1,p2,p2,p3,p3,p0. With a single corner the first pass takes the last-index
            ' branch and writes p0 twice. At least one corner is needed, since index 0 is always
            ' read.
            For i As Integer = 0 To mod1.ListeEckpunkteModul_mm.Count
                If i = mod1.ListeEckpunkteModul_mm.Count - 1 Then
                    ' letztes eintragen.
                    ps.AppendFormat("{0},{1};", mod1.ListeEckpunkteModul_mm(i).X.ToString.Replace(",", "."),
                                    mod1.ListeEckpunkteModul_mm(i).Y.ToString.Replace(",", "."))
                    ' schließen
                    ps.AppendFormat("{0},{1};", mod1.ListeEckpunkteModul_mm(0).X.ToString.Replace(",", "."),
                                    mod1.ListeEckpunkteModul_mm(0).Y.ToString.Replace(",", "."))
                    ' Leaving here keeps index Count, which does not exist in the list, from being
                    ' read as i or i+1.
                    Exit For
                End If
                ' The Replace turns a decimal comma produced by the current culture into the dot
                ' used in the file; each point is ended by a semicolon.
                ps.AppendFormat("{0},{1};", mod1.ListeEckpunkteModul_mm(i).X.ToString.Replace(",", "."),
                                 mod1.ListeEckpunkteModul_mm(i).Y.ToString.Replace(",", "."))
                ps.AppendFormat("{0},{1};", mod1.ListeEckpunkteModul_mm(i + 1).X.ToString.Replace(",", "."),
                                 mod1.ListeEckpunkteModul_mm(i + 1).Y.ToString.Replace(",", "."))
            Next
            tw.WriteLine(ps.ToString)
            tw.WriteLine(String.Format("LegendText = Fehlerhaftes Modul {0}", series))

        Next

    End Sub

    ''' <summary>
    ''' Serialisierung von Punkten
    ''' </summary>
    ''' <param name="points">Die Punkte deren Koordinaten im Mittelpunkt des Moduls liegen. 
    ''' D.h. Ecktpunkte des Moduls + Verstärkungspunkt (=Schwerpunkt des Moduls??)</param>
    ''' <remarks>die Punkte werden nur eine Series umfassen.</remarks>
    Public Sub serializePoints(ByVal points As System.Collections.Generic.List(Of PunktGSys),
                              ByVal filePath As String)

        ' The writer is closed in the Finally block, also when writing fails.
        Dim tw As IO.TextWriter = getWriter(filePath)
        ' getWriter runs before Try, so if opening the file fails there is no writer to close.
        Try
        writeHeader(tw)
        ' Achsen
        writeAxes(tw, points)


        ' Punkte eintragen
        tw.WriteLine("[PointSeries1]")
        tw.WriteLine("FillColor = clTeal")
        tw.WriteLine("LineColor = clTeal")
        tw.WriteLine("Size = 5")
        tw.WriteLine("Style = 0")
        tw.WriteLine("LineStyle = 0")
        tw.WriteLine("ShowLabels = 0")

        ' All points go into one series in list order; the first point is not repeated, so the
        ' outline is not closed.
        Dim ps As New Text.StringBuilder
        ps.Append("Points = ")
        For Each point As PunktGSys In points
            ' Points are written unscaled to match the axes from writeAxes.
            ps.AppendFormat("{0},{1};", point.X.ToString.Replace(",", "."),
                            point.Y.ToString.Replace(",", "."))
        Next
        tw.WriteLine(ps.ToString)
        tw.WriteLine("LegendText = Punkte")
        tw.Flush()
        Finally
        tw.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Gathers the points that serializeGSysData writes as visible or hidden series and passes them
    ''' to the list overload, so one shared range covers roof constructions, roof elements, module
    ''' corners, rails and fastening points. Sub-module shapes are not collected.
    ''' </summary>
    Private Sub writeAxes(ByRef tw As IO.TextWriter,
                          ByVal data As GSysData)

        Dim points As New List(Of PunktGSys)

        ' Dachdaten hinzufügen
        '   Dachkonstruktion
        For Each dkon As DachKonstruktionGSys In data.Dachdaten.ListeDachkonstruktion

            ' Only the extremes of the collected points matter, so the order in which groups are
            ' added does not change the result.
            For Each point As PunktGSys In dkon.ListeEckpunkte_mm
                points.Add(point)

            Next

        Next
        '   Dachelemente
        For Each drele As GrafikElementGSys In data.Dachdaten.DachelementListe

            ' Dachelement aufteilen
            If drele.GetType.Equals(GetType(DreieckGSys)) Then

                ' This branch is taken only when the runtime type is exactly DreieckGSys; a
                ' subclass of it, like any other element type, goes to the Else branch and is
                ' converted to RechteckGSys with four corners.
                Dim dr As DreieckGSys = drele
                points.Add(dr.PunktA)
                points.Add(dr.PunktB)
                points.Add(dr.PunktC)

            Else

                Dim de As RechteckGSys = drele
                points.Add(de.PunktA)
                points.Add(de.PunktB)
                points.Add(de.PunktC)
                points.Add(de.PunktD)

            End If

        Next

        ' Each module contributes its corners and the start and end point of every rail attached
        ' to it.
        For Each modul As PVmodulGSys In data.ListeAllerPVmodule

            ' Moduleckpunkte hinzufügen
            For Each point As PunktGSys In modul.ListeEckpunkteModul_mm
                points.Add(point)

            Next

            ' Alle Schienen hinzufügen
            For Each schiene As SchienenteilGSys In modul.ListeZugehoerigerSchienen
                points.Add(schiene.Startpunkt)
                points.Add(schiene.Endpunkt)
            Next

        Next

        ' Sparren - Vektoren
        For Each Sparrenvektor As Galnelio.Dachzeichnung.Data.RafterPoint In data.ListeBefestigungsMittel
            For Each vektorpunkt As PointF In Sparrenvektor.ListeEckpunkteVonLinksUnten_m
                ' PointF coordinates are copied into new PunktGSys objects so both overloads work
                ' on one point type.
                points.Add(New PunktGSys(vektorpunkt.X, vektorpunkt.Y))
            Next

        Next

        ' Resolves to the list overload, which writes the [Axes] section.
        writeAxes(tw, points)

    End Sub

    ''' <summary>
    ''' Writes the [Axes] section from the bounding values of the given points; both file writers
    ''' call it right after the header and before any series.
    ''' </summary>
    Private Sub writeAxes(ByRef tw As IO.TextWriter,
                          ByVal points As System.Collections.Generic.List(Of PunktGSys))

        ' Achsen in Graph ausgeben
        If points.Count = 0 Then Return
        ' Starting from the opposite extremes lets the first point set both bounds.
        Dim xmax As Decimal = Decimal.MinValue, xmin As Decimal = Decimal.MaxValue
        For Each point As PunktGSys In points
            If point.X > xmax Then xmax = point.X
            ' X and Y feed one shared minimum and maximum, so both axes get the same range and the
            ' plot keeps its aspect ratio. An empty list returns earlier without an [Axes] section.
            If point.Y > xmax Then xmax = point.Y
            If point.X < xmin Then xmin = point.X
            If point.Y < xmin Then xmin = point.Y

        Next
        ' Achsen ermitteln
        ' +1/10 der Länge als Rand geben
        Dim zehntel As Decimal = (xmax - xmin) / 10D
        ' A tenth of the range is added on each side and reused as tick and grid spacing. Example:
        ' coordinates from 0 to 1000 give zehntel 100, axes from -100 to 1100 and a tick every
        ' 100. If all coordinates are equal, zehntel is 0 and minimum and maximum coincide.
        xmax += zehntel
        xmin -= zehntel
        ' Achsen schreiben
        tw.WriteLine("[Axes]")
        ' Axis values are written unscaled, in the same units as the series of all serializers.
        tw.WriteLine(String.Format("xMin = {0}", xmin.ToString.Replace(",", ".")))
        tw.WriteLine(String.Format("xMax = {0}", xmax.ToString.Replace(",", ".")))
        ' Because the spacing equals the margin, the full axis always spans twelve spacings: ten
        ' for the data range and one margin on each side.
        tw.WriteLine(String.Format("xTickUnit = {0}", zehntel.ToString.Replace(",", ".")))
        tw.WriteLine(String.Format("xGridUnit = {0}", zehntel.ToString.Replace(",", ".")))
        tw.WriteLine("xShowGrid = 1")
        tw.WriteLine("xAutoTick = 0")
        tw.WriteLine("xAutoGrid = 0")
        ' The y lines reuse the x bounds and spacing computed above.
        tw.WriteLine(String.Format("yMin = {0}", xmin.ToString.Replace(",", ".")))
        tw.WriteLine(String.Format("yMax = {0}", xmax.ToString.Replace(",", ".")))
        tw.WriteLine(String.Format("yTickUnit = {0}", zehntel.ToString.Replace(",", ".")))
        tw.WriteLine(String.Format("yGridUnit = {0}", zehntel.ToString.Replace(",", ".")))
        tw.WriteLine("yAutoTick = 0")
        tw.WriteLine("yAutoGrid = 0")
        tw.WriteLine("AxesColor = clBlue")
        tw.WriteLine("GridColor = 0x00FF9999")
        tw.WriteLine("ShowLegend = 0")
        tw.WriteLine("Radian = 1")
        tw.WriteLine()

    End Sub

    ''' <summary>
    ''' Writes the whole data set in a fixed order: header, axes from the GSysData overload, roof
    ''' constructions, roof elements, then each module followed by its sub-modules and rails, and
    ''' finally the fastening points.
    ''' </summary>
    Public Sub serializeGSysData(ByVal data As GSysData,
                                 ByVal filePath As String)

        Dim tw As IO.TextWriter = getWriter(filePath)
        Try
        writeHeader(tw)
        ' Achsen
        writeAxes(tw, data)

        ' One counter runs over all groups so section names stay unique and consecutive, while nr,
        ' tmNr and schNr only number legend texts and restart per group or per module.
        Dim series As Integer = 0
        ' Dachdaten eintragen
        '   Dachkonstruktion  
        For Each dkonst As DachKonstruktionGSys In data.Dachdaten.ListeDachkonstruktion

            series += 1
            tw.WriteLine(String.Format("[PointSeries{0}]", series))
            tw.WriteLine("FillColor = clTeal")
            tw.WriteLine("LineColor = clTeal")
            tw.WriteLine("Size = 5")
            tw.WriteLine("Style = 0")
            tw.WriteLine("LineStyle = 0")
            tw.WriteLine("ShowLabels = 0")
            Dim ps As New Text.StringBuilder
            ps.Append("Points = ")
            For Each point As PunktGSys In dkonst.ListeEckpunkte_mm

                ps.AppendFormat("{0},{1};", point.X.ToString.Replace(",", "."),
                                point.Y.ToString.Replace(",", "."))

            Next
            ' Repeating the first corner closes the outline; this read of index 0 needs at least
            ' one corner.
            ps.AppendFormat("{0},{1};", dkonst.ListeEckpunkte_mm(0).X.ToString.Replace(",", "."),
                            dkonst.ListeEckpunkte_mm(0).Y.ToString.Replace(",", "."))
            tw.WriteLine(ps.ToString)
            ' Roof construction outlines are written with Visible = 0, as are the sub-module
            ' series further down.
            tw.WriteLine("Visible = 0")
            tw.WriteLine(String.Format("LegendText = Dachkonstruktion {0}", series))
            tw.WriteLine()

        Next
        '   Dachelemente
        Dim nr As Integer = 0
        For Each drele As GrafikElementGSys In data.Dachdaten.DachelementListe

            series += 1
            nr += 1
            tw.WriteLine(String.Format("[PointSeries{0}]", series))
            tw.WriteLine("FillColor = clGreen")
            tw.WriteLine("LineColor = clGreen")
            tw.WriteLine("Size = 5")
            tw.WriteLine("Style = 0")
            tw.WriteLine("LineStyle = 0")
            tw.WriteLine("ShowLabels = 1")
            Dim ds As New Text.StringBuilder
            ' Dachelemente aufteilen
            If drele.GetType.Equals(GetType(DreieckGSys)) Then

                ' Triangles are closed as A,B,C,A; every other element type, matched by exact
                ' runtime type as in writeAxes, is written as A,B,C,D,A.
                ds.AppendFormat("Points = {0},{1};{2},{3};{4},{5};{6},{7};",
                                drele.PunktA.X.ToString.Replace(",", "."),
                                drele.PunktA.Y.ToString.Replace(",", "."),
                                drele.PunktB.X.ToString.Replace(",", "."),
                                drele.PunktB.Y.ToString.Replace(",", "."),
                                drele.PunktC.X.ToString.Replace(",", "."),
                                drele.PunktC.Y.ToString.Replace(",", "."),
                                drele.PunktA.X.ToString.Replace(",", "."),
                                drele.PunktA.Y.ToString.Replace(",", "."))

            Else

                ds.AppendFormat("Points = {0},{1};{2},{3};{4},{5};{6},{7};{8},{9};",
                                drele.PunktA.X.ToString.Replace(",", "."),
                                drele.PunktA.Y.ToString.Replace(",", "."),
                                drele.PunktB.X.ToString.Replace(",", "."),
                                drele.PunktB.Y.ToString.Replace(",", "."),
                                drele.PunktC.X.ToString.Replace(",", "."),
                                drele.PunktC.Y.ToString.Replace(",", "."),
                                drele.PunktD.X.ToString.Replace(",", "."),
                                drele.PunktD.Y.ToString.Replace(",", "."),
                                drele.PunktA.X.ToString.Replace(",", "."),
                                drele.PunktA.Y.ToString.Replace(",", "."))
            End If

            tw.WriteLine(ds.ToString)
            tw.WriteLine(String.Format("LegendText = Dachelement {0} ", nr))
            tw.WriteLine()

        Next

        ' nr restarts so modules are numbered from 1, independent of how many roof elements came
        ' before.
        nr = 0
        'Module, Schienen und Teilmodule
        For Each modul As PVmodulGSys In data.ListeAllerPVmodule

            series += 1
            nr += 1
            tw.WriteLine(String.Format("[PointSeries{0}]", series))
            tw.WriteLine("FillColor = 0x000066FF")
            tw.WriteLine("LineColor = 0x000066FF")
            tw.WriteLine("Size = 5")
            tw.WriteLine("Style = 0")
            tw.WriteLine("LineStyle = 0")
            tw.WriteLine("ShowLabels = 1")
            ' Module
            Dim ps As New Text.StringBuilder
            ps.Append("Points = ")
            For Each point As PunktGSys In modul.ListeEckpunkteModul_mm

                ps.AppendFormat("{0},{1};", point.X.ToString.Replace(",", "."),
                                point.Y.ToString.Replace(",", "."))

            Next
            ps.AppendFormat("{0},{1};", modul.ListeEckpunkteModul_mm(0).X.ToString.Replace(",", "."),
                            modul.ListeEckpunkteModul_mm(0).Y.ToString.Replace(",", "."))
            tw.WriteLine(ps.ToString)
            tw.WriteLine(String.Format("LegendText = Modul {0}", nr))
            tw.WriteLine()

            Dim tmNr As Integer = 0
            ' mNr is the 1-based position of the module in the whole list and prefixes sub-module
            ' and rail legends; the second module gives Teilmodul 2.1, 2.2 and Schiene 2.1.
            ' IndexOf returns the first match, so a module listed twice gets the number of its
            ' first occurrence.
            Dim mNr As Integer = data.ListeAllerPVmodule.IndexOf(modul) + 1

            ' Teilmodule Zeichnen
            For Each tmodul As PVmodulTeilGSys In modul.ListeZugehoerigerPVmodulTeile

                series += 1
                tmNr += 1
                tw.WriteLine(String.Format("[PointSeries{0}]", series))
                tw.WriteLine("FillColor = clRed")
                tw.WriteLine("LineColor = clRed")
                tw.WriteLine("Size = 5")
                tw.WriteLine("Style = 0") '                        0 = ohne Punkte !
                tw.WriteLine("LineStyle = 0")
                tw.WriteLine("ShowLabels = 0")
                Dim spm As New Text.StringBuilder
                ' Same exact-type test as for roof elements: only shapes whose type is exactly
                ' DreieckGSys get three corners, all others four.
                If tmodul.Form.GetType.Equals(GetType(DreieckGSys)) Then

                    spm.AppendFormat("Points = {0},{1};{2},{3};{4},{5};{6},{7};",
                                     tmodul.Form.PunktA.X.ToString.Replace(",", "."),
                                     tmodul.Form.PunktA.Y.ToString.Replace(",", "."),
                                     tmodul.Form.PunktB.X.ToString.Replace(",", "."),
                                     tmodul.Form.PunktB.Y.ToString.Replace(",", "."),
                                     tmodul.Form.PunktC.X.ToString.Replace(",", "."),
                                     tmodul.Form.PunktC.Y.ToString.Replace(",", "."),
                                     tmodul.Form.PunktA.X.ToString.Replace(",", "."),
                                     tmodul.Form.PunktA.Y.ToString.Replace(",", "."))

                Else

                    spm.AppendFormat("Points = {0},{1};{2},{3};{4},{5};{6},{7};{8},{9};",
                                     tmodul.Form.PunktA.X.ToString.Replace(",", "."),
                                     tmodul.Form.PunktA.Y.ToString.Replace(",", "."),
                                     tmodul.Form.PunktB.X.ToString.Replace(",", "."),
                                     tmodul.Form.PunktB.Y.ToString.Replace(",", "."),
                                     tmodul.Form.PunktC.X.ToString.Replace(",", "."),
                                     tmodul.Form.PunktC.Y.ToString.Replace(",", "."),
                                     tmodul.Form.PunktD.X.ToString.Replace(",", "."),
                                     tmodul.Form.PunktD.Y.ToString.Replace(",", "."),
                                     tmodul.Form.PunktA.X.ToString.Replace(",", "."),
                                     tmodul.Form.PunktA.Y.ToString.Replace(",", "."))

                End If

                tw.WriteLine(spm.ToString)
                tw.WriteLine("Visible = 0") ' erst einmal aus.
                tw.WriteLine(String.Format("LegendText = Teilmodul {0}.{1}", mNr, tmNr))
                tw.WriteLine()

            Next
            ' schNr restarts for each module, like tmNr.
            Dim schNr As Integer = 0
            ' Schienen
            For Each schiene As SchienenteilGSys In modul.ListeZugehoerigerSchienen

                series += 1
                schNr += 1
                tw.WriteLine(String.Format("[PointSeries{0}]", series))
                tw.WriteLine("FillColor = clBlue")
                tw.WriteLine("LineColor = clBlue")
                tw.WriteLine("Size = 5")
                tw.WriteLine("Style = 0") '                        0 = ohne Punkte !
                tw.WriteLine("LineStyle = 0")
                tw.WriteLine("ShowLabels = 1")
                ' A rail is a single segment from start to end point and is not closed.
                tw.WriteLine(String.Format("Points = {0},{1};{2},{3};",
                                           schiene.Startpunkt.X.ToString.Replace(",", "."),
                                           schiene.Startpunkt.Y.ToString.Replace(",", "."),
                                           schiene.Endpunkt.X.ToString.Replace(",", "."),
                                           schiene.Endpunkt.Y.ToString.Replace(",", ".")))
                ' The legend combines module position, rail position within the module and the
                ' rail's own ID.
                tw.WriteLine(String.Format("LegendText = Schiene {0}.{1} - ID {2}", mNr, schNr, schiene.ID))
                tw.WriteLine()

            Next

        Next

        ' Sparren/Dachhaken Eintragen
        nr = 0
        For Each sparren As Galnelio.Dachzeichnung.Data.RafterPoint In data.ListeBefestigungsMittel

            series += 1
            nr += 1
            tw.WriteLine(String.Format("[PointSeries{0}]", series))
            tw.WriteLine("FillColor = clSilver")
            tw.WriteLine("LineColor = clSilver")
            tw.WriteLine("Size = 5")
            tw.WriteLine("Style = 0") '                        0 = ohne Punkte !
            tw.WriteLine("ShowLabels = 0")
            Dim sps As New Text.StringBuilder
            sps.Append("Points = ")
            ' Fastening points are written in list order without repeating the first one.
            For Each punkteVon As PointF In sparren.ListeEckpunkteVonLinksUnten_m
                sps.AppendFormat("{0},{1};", punkteVon.X.ToString.Replace(",", "."),
                                 punkteVon.Y.ToString.Replace(",", "."))
            Next

            tw.WriteLine(sps.ToString)
            ' The legend takes the element's ID, not the running counter nr.
            tw.WriteLine(String.Format("LegendText = Befestigungsmittel {0}", sparren.ID))
            tw.WriteLine()

        Next

        ' Flush runs only after all series have been written; Close runs in any case.
        tw.Flush()
        Finally
        tw.Close()
        End Try
    End Sub

End Module
