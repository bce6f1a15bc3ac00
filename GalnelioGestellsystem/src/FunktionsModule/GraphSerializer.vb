' Writes a drawing of rails, points, modules and rectangles as INI-style text with a [Graph]
' header, an [Axes] section and numbered [PointSeriesN] sections. serializeStart must run first:
' it creates or truncates the file and writes the header with fixed 0 to 10 axes. Every other
' public method then opens the same file in Append mode, adds its sections, and flushes and closes
' it before returning. The file is never held open between calls. Series numbers come from the
' caller's count or id, except serializeModules, which advances the caller's id itself.
Namespace FunktionsModule
Module GraphSerializer
    Private Sub writeHeader(ByRef tw As System.IO.TextWriter)
        tw.WriteLine(";This file was created by Graph (http://www.padowan.dk)")
        tw.WriteLine(";Do not change this file from other programs.")
        tw.WriteLine("[Graph]")
        tw.WriteLine("Version = 4.3.0.384")
        tw.WriteLine("MinVersion = 2.5")
        tw.WriteLine("OS = Windows XP 5.1 Service Pack 3")
        tw.WriteLine()
    End Sub

    Private Sub writeAxes(ByRef tw As System.IO.TextWriter, ByVal points As Generic.List(Of GSysDatas.PunktGSys))
        Dim maxVal = Decimal.MinValue
        Dim minVal = Decimal.MaxValue
        Dim offsetVal As Decimal

        'get min/max
        For Each point In points
            If point.X > maxVal Then maxVal = point.X
            If point.Y > maxVal Then maxVal = point.Y
            If point.X < minVal Then minVal = point.X
            If point.Y < minVal Then minVal = point.Y
        Next

        'calc tickundgridunit
        offsetVal = (maxVal - minVal) / 10

        'add offset
        maxVal = maxVal + (offsetVal)
        minVal = minVal - (offsetVal)


        tw.WriteLine("[Axes]")
        tw.WriteLine(String.Format("xMin = {0}", (minVal * 1000D).ToString.Replace(",", ".")))
        tw.WriteLine(String.Format("xMax = {0}", (maxVal * 1000D).ToString.Replace(",", ".")))
        tw.WriteLine(String.Format("xTickUnit = {0}", (offsetVal * 1000D).ToString.Replace(",", ".")))
        tw.WriteLine(String.Format("xGridUnit = {0}", (offsetVal * 1000D).ToString.Replace(",", ".")))
        tw.WriteLine("xShowGrid = 1")
        tw.WriteLine("xAutoTick = 0")
        tw.WriteLine("xAutoGrid = 0")
        tw.WriteLine(String.Format("yMin = {0}", (minVal * 1000D).ToString.Replace(",", ".")))
        tw.WriteLine(String.Format("yMax = {0}", (maxVal * 1000D).ToString.Replace(",", ".")))
        tw.WriteLine(String.Format("yTickUnit = {0}", (offsetVal * 1000D).ToString.Replace(",", ".")))
        tw.WriteLine(String.Format("yGridUnit = {0}", (offsetVal * 1000D).ToString.Replace(",", ".")))
        tw.WriteLine("yAutoTick = 0")
        tw.WriteLine("yAutoGrid = 0")
        tw.WriteLine("AxesColor = clBlue")
        tw.WriteLine("GridColor = 0x00FF9999")
        tw.WriteLine("ShowLegend = 0")
        tw.WriteLine("Radian = 1")
        tw.WriteLine()
    End Sub

    Public Sub serializeStart(ByVal fileName As String)
        ' FileMode.Create empties an existing file, so calling this again after series were
        ' appended discards them.
        Dim fs As New System.IO.FileStream(fileName, IO.FileMode.Create, IO.FileAccess.Write, IO.FileShare.None)
        Dim file As System.IO.TextWriter = New System.IO.StreamWriter(fs)

        file.WriteLine(";This file was created by Graph (http://www.padowan.dk)")
        file.WriteLine(";Do not change this file from other programs.")
        file.WriteLine("[Graph]")
        file.WriteLine("Version = 4.3.0.384")
        file.WriteLine("MinVersion = 2.5")
        file.WriteLine("OS = Windows NT 6.1 ")
        ' The axes are fixed at 0 to 10 with unit ticks, whatever the data holds.
        file.WriteLine("[Axes]")
        file.WriteLine("xMin = 0")
        file.WriteLine("xMax = 10")
        file.WriteLine("xTickUnit = 1")
        file.WriteLine("xGridUnit = 1")
        file.WriteLine("yMin = 0")
        file.WriteLine("yMax = 10")
        file.WriteLine("yTickUnit = 1")
        file.WriteLine("yGridUnit = 1")
        file.WriteLine("AxesColor = clBlue")
        file.WriteLine("GridColor = 0x00FF9999")
        file.WriteLine("ShowLegend = 0")
        file.WriteLine("Radian = 1")
        file.Flush()
        file.Close()
        fs.Close()
    End Sub

    Public Sub serializeSchiene(ByVal fileName As String, ByVal schiene As GSysDatas.SchienenteilGSys, ByVal count As Integer)
        ' Append mode assumes serializeStart already wrote the header. FileShare.None makes any
        ' other open of the same file fail until this method closes it.
        Dim fs As New System.IO.FileStream(fileName, IO.FileMode.Append, IO.FileAccess.Write, IO.FileShare.None)
        Dim file As System.IO.TextWriter = New System.IO.StreamWriter(fs)

        file.WriteLine()
        ' This WriteLine overload formats its arguments, so a count of 3 gives "[PointSeries3]".
        file.WriteLine("[PointSeries{0}]", count)
        file.WriteLine("FillColor = clRed")
        file.WriteLine("LineColor = clRed")
        file.WriteLine("Size = 5")
        file.WriteLine("Style = 0")
        file.WriteLine("LineSize = 2")
        file.WriteLine("LineStyle = 0")
        ' Decimal.ToString uses the current culture. Replace turns a comma decimal separator into
        ' a dot, so 12,5 becomes "12.5", and this also holds under a dot culture. Start and end
        ' give two pairs, which form one line segment.
        file.WriteLine("Points = {0},{1};{2},{3};", schiene.Startpunkt.X.ToString.Replace(",", "."),
                                                         schiene.Startpunkt.Y.ToString.Replace(",", "."),
                                                         schiene.Endpunkt.X.ToString.Replace(",", "."),
                                                         schiene.Endpunkt.Y.ToString.Replace(",", "."))
        file.WriteLine("Visible = 1")
        file.WriteLine("LegendText = Schiene {0}", count)
        file.Flush()
        ' Closing the StreamWriter also closes fs, so the later fs.Close has nothing left to
        ' release.
        file.Close()
        fs.Close()
    End Sub

    Public Sub serializeGesamtSchiene(ByVal fileName As String, ByVal schiene As GSysDatas.GesamtSchieneGSys, ByVal prefix As String, ByVal count As Integer)
        Dim fs As New System.IO.FileStream(fileName, IO.FileMode.Append, IO.FileAccess.Write, IO.FileShare.None)
        Dim file As System.IO.TextWriter = New System.IO.StreamWriter(fs)

        file.WriteLine()
        file.WriteLine("[PointSeries{0}]", count)
        file.WriteLine("FillColor = clGreen")
        file.WriteLine("LineColor = clGreen")
        file.WriteLine("Size = 5")
        file.WriteLine("Style = 0")
        file.WriteLine("LineSize = 2")
        file.WriteLine("LineStyle = 0")
        ' Uses the _mm start and end points, in the same dot-separated two-pair form as
        ' serializeSchiene.
        file.WriteLine("Points = {0},{1};{2},{3};", schiene.Startpunkt_mm.X.ToString.Replace(",", "."),
                                                         schiene.Startpunkt_mm.Y.ToString.Replace(",", "."),
                                                         schiene.Endpunkt_mm.X.ToString.Replace(",", "."),
                                                         schiene.Endpunkt_mm.Y.ToString.Replace(",", "."))
        file.WriteLine("Visible = 1")
        ' A null or empty prefix gives "GesamtSchiene7" with no space. A prefix such as "Links"
        ' gives "Links GesamtSchiene 7".
        If String.IsNullOrEmpty(prefix) Then
            file.WriteLine("LegendText = GesamtSchiene{0}", count)
        Else
            file.WriteLine("LegendText = {0} GesamtSchiene {1}", prefix, count)
        End If
        file.Flush()
        file.Close()
        fs.Close()
    End Sub

    Public Sub serializePoint(ByVal fileName As String, ByVal x As Decimal, ByVal y As Decimal, ByVal count As Integer)
        Dim fs As New System.IO.FileStream(fileName, IO.FileMode.Append, IO.FileAccess.Write, IO.FileShare.None)
        Dim file As System.IO.TextWriter = New System.IO.StreamWriter(fs)

        file.WriteLine()
        file.WriteLine("[PointSeries{0}]", count)
        file.WriteLine("FillColor = clBlue")
        file.WriteLine("LineColor = clBlue")
        file.WriteLine("Size = 5")
        file.WriteLine("Style = 0")
        file.WriteLine("LineSize = 2")
        file.WriteLine("LineStyle = 0")
        ' A single pair, so the series draws one marker rather than a line.
        file.WriteLine("Points = {0},{1};", x.ToString.Replace(",", "."), y.ToString.Replace(",", "."))
        file.WriteLine("Visible = 1")
        file.WriteLine("LegendText = BFM {0}", count)
        file.Flush()
        file.Close()
        fs.Close()
    End Sub

    ''' <summary>
    ''' id is ByRef and rises by one per module, so the caller's counter ends at its start value
    ''' plus mods.Count.
    ''' </summary>
    Public Sub serializeModules(ByVal fileName As String, ByVal mods As Generic.List(Of GSysDatas.PVmodulGSys), ByRef id As Integer)
        Dim fs As New System.IO.FileStream(fileName, IO.FileMode.Append, IO.FileAccess.Write, IO.FileShare.None)
        Dim file As System.IO.TextWriter = New System.IO.StreamWriter(fs)
        For Each modul As GSysDatas.PVmodulGSys In mods
            ' The section number is id - 1 while the legend uses id. With id = 3 and two modules,
            ' the sections are 2 and 3, the legends are "Modul 3" and "Modul 4", and id ends at 5.
            file.WriteLine(String.Format("[PointSeries{0}]", id - 1))
            file.WriteLine("FillColor = clRed")
            file.WriteLine("LineColor = clRed")
            file.WriteLine("Size = 5")
            file.WriteLine("Style = 0")
            file.WriteLine("LineStyle = 0")
            file.WriteLine("ShowLabels = 0")

            Dim pointstr As New Text.StringBuilder
            pointstr.Append("Points = ")
            ' Each corner is appended in order. After the last one the first corner is appended
            ' again, which closes the outline. Four corners give five pairs. An empty corner list
            ' leaves just "Points = ".
            For i = 0 To modul.ListeEckpunkteModul_mm.Count - 1
                pointstr.AppendFormat("{0},{1};", modul.ListeEckpunkteModul_mm(i).X.ToString.Replace(",", "."), modul.ListeEckpunkteModul_mm(i).Y.ToString.Replace(",", "."))
                If i = modul.ListeEckpunkteModul_mm.Count - 1 Then
                    pointstr.AppendFormat("{0},{1};", modul.ListeEckpunkteModul_mm(0).X.ToString.Replace(",", "."), modul.ListeEckpunkteModul_mm(0).Y.ToString.Replace(",", "."))
                End If
            Next

            file.WriteLine(pointstr.ToString)


            file.WriteLine("LegendText = Modul {0}", id)
            ' The increment happens after the legend is written, so the next module's section
            ' number equals this module's legend number.
            id = id + 1
        Next

        file.Flush()
        file.Close()
        fs.Close()
    End Sub

    ''' <summary>
    ''' Unlike serializeModules, id is ByVal and used directly for both the section number and the
    ''' legend. The caller must pass a number that no other series already uses.
    ''' </summary>
    Public Sub serializeRechteck(ByVal fileName As String, ByVal rect As GSysDatas.RechteckGSys, ByVal prefix As String, ByVal id As Integer)
        Dim fs As New System.IO.FileStream(fileName, IO.FileMode.Append, IO.FileAccess.Write, IO.FileShare.None)
        Dim file As System.IO.TextWriter = New System.IO.StreamWriter(fs)

        file.WriteLine(String.Format("[PointSeries{0}]", id))
        file.WriteLine("FillColor = clGreen")
        file.WriteLine("LineColor = clGreen")
        file.WriteLine("Size = 5")
        file.WriteLine("Style = 0")
        file.WriteLine("LineStyle = 0")
        file.WriteLine("ShowLabels = 0")

        ' Corners are listed in the order A, B, C, D, so the outline follows that order. If the
        ' corners are not in order around the rectangle, the drawn shape crosses itself.
        Dim punkteListe As New Generic.List(Of GSysDatas.PunktGSys)
        punkteListe.Add(rect.PunktA)
        punkteListe.Add(rect.PunktB)
        punkteListe.Add(rect.PunktC)
        punkteListe.Add(rect.PunktD)
        Dim pointstr As New Text.StringBuilder
        pointstr.Append("Points = ")
        For i = 0 To punkteListe.Count - 1
            pointstr.AppendFormat("{0},{1};", punkteListe(i).X.ToString.Replace(",", "."), punkteListe(i).Y.ToString.Replace(",", "."))
            ' Repeating PunktA after PunktD closes the rectangle, giving five pairs in total.
            If i = punkteListe.Count - 1 Then
                pointstr.AppendFormat("{0},{1};", punkteListe(0).X.ToString.Replace(",", "."), punkteListe(0).Y.ToString.Replace(",", "."))
            End If
        Next

        file.WriteLine(pointstr.ToString)


        ' The prefix is written as given. A null or empty prefix leaves the legend starting with a
        ' space before the id.
        file.WriteLine("LegendText = {0} {1}", prefix, id)

        file.Flush()
        file.Close()
        fs.Close()
    End Sub
End Module
End Namespace
