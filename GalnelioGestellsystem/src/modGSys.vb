''' <summary>
''' Geometric queries on PV modules and roof constructions, all working on the millimetre graphics
''' paths the objects return. The four neighbour functions compare bounding rectangles. A match must
''' share the reference's row or column within 1 unit and lie one module width or height away, with
''' an actual gap of at most 1.5 times the spacing from GSysData. ModuleSortieren orders modules
''' into a grid by their first corner point. The two getDachkonstruktionen functions use
''' IsGraphicsPathInGraphicsPath to find constructions overlapping a module or area, returned
''' ordered by position. The module keeps no state between calls.
''' </summary>
Public Module modGSys
    ''' <summary>
    ''' Liefet ein Modul GSys, das sich direkt links vom übergebenem Modul p_refPVMGSys befindet.
    ''' </summary>
    ''' <param name="p_refPVMGSys">Refernzmodul GSys</param>
    ''' <param name="p_GSysData">GSys-Daten, in denen das Modul liegt</param>
    ''' <returns>Modul GSys</returns>
    Function getPVModulGSysLinksVonReferenzModul(p_refPVMGSys As GSysDatas.PVmodulGSys, p_GSysData As GSysData) As GSysDatas.PVmodulGSys
        ' Same row means Top and Bottom lie within 1 unit of the reference's. For a candidate on
        ' the left, delta = reference Left − candidate Left, which equals the candidate width plus
        ' the actual gap, so the test accepts a gap of at most 1.5 times the horizontal spacing.
        ' Example: width 1000, spacing 20, candidate Left 1020 before the reference gives |1020 −
        ' 1000| = 20 ≤ 30, accepted; the next module further left gives |2040 − 1000| = 1040,
        ' rejected. The strict Left comparison keeps the reference out. The first match in list
        ' order is returned, Nothing if none.
        If p_refPVMGSys Is Nothing Then Return Nothing
        Dim rechteckGSysReferenzModulgroesse As System.Drawing.RectangleF
        Dim distanceHorizontal_mm As Decimal
        rechteckGSysReferenzModulgroesse = p_refPVMGSys.GetGraphicsPath_mm.GetBounds()
        distanceHorizontal_mm = p_GSysData.getHorizontalenAbstandZwischenDenModulen_mm
        For Each pvmodulgsys In p_GSysData.ListeAllerPVmodule
            Dim recGSysModulGroesse As System.Drawing.RectangleF
            recGSysModulGroesse = pvmodulgsys.GetGraphicsPath_mm.GetBounds()
            Dim delta As Decimal
            If Math.Abs(recGSysModulGroesse.Top - rechteckGSysReferenzModulgroesse.Top) <= 1 AndAlso _
               Math.Abs(recGSysModulGroesse.Bottom - rechteckGSysReferenzModulgroesse.Bottom) <= 1 AndAlso
               (recGSysModulGroesse.Left < rechteckGSysReferenzModulgroesse.Left) Then
                delta = rechteckGSysReferenzModulgroesse.Left - recGSysModulGroesse.Left
                If delta > 0 AndAlso Math.Abs(Convert.ToSingle(delta) - recGSysModulGroesse.Width) <= Convert.ToDouble(distanceHorizontal_mm) * 1.5 Then
                    Return pvmodulgsys
                End If
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Liefet ein Modul GSys, das sich direkt rechts vom übergebenem Modul p_refPVMGSys befindet.
    ''' </summary>
    ''' <param name="p_refPVMGSys">Refernzmodul GSys</param>
    ''' <param name="p_GSysData">GSys-Daten, in denen das Modul liegt</param>
    ''' <returns>Modul GSys</returns>
    Function getPVModulGSysRechtsVonReferenzModul(p_refPVMGSys As GSysDatas.PVmodulGSys, p_GSysData As GSysData) As GSysDatas.PVmodulGSys
        ' Works like the left search but measures on the right edges. delta = candidate Right −
        ' reference Right, again the candidate width plus the actual gap, with the same 1.5 ×
        ' spacing tolerance. The strict comparison excludes the reference.
        If p_refPVMGSys Is Nothing Then Return Nothing
        Dim distanceHorizontal_mm As Decimal
        Dim rechteckGSysReferenzModulgroesse As System.Drawing.RectangleF
        distanceHorizontal_mm = p_GSysData.getHorizontalenAbstandZwischenDenModulen_mm
        rechteckGSysReferenzModulgroesse = p_refPVMGSys.GetGraphicsPath_mm.GetBounds()
        For Each pvmodulgsys In p_GSysData.ListeAllerPVmodule
            Dim recGSysModulGroesse As System.Drawing.RectangleF
            recGSysModulGroesse = pvmodulgsys.GetGraphicsPath_mm.GetBounds()
            Dim delta As Decimal
            If Math.Abs(recGSysModulGroesse.Top - rechteckGSysReferenzModulgroesse.Top) <= 1 AndAlso _
               Math.Abs(recGSysModulGroesse.Bottom - rechteckGSysReferenzModulgroesse.Bottom) <= 1 AndAlso
               (rechteckGSysReferenzModulgroesse.Right < recGSysModulGroesse.Right) Then
                delta = recGSysModulGroesse.Right - rechteckGSysReferenzModulgroesse.Right
                If delta > 0 AndAlso Math.Abs(Convert.ToSingle(delta) - recGSysModulGroesse.Width) <= Convert.ToDouble(distanceHorizontal_mm) * 1.5 Then
                    Return pvmodulgsys
                End If
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Liefet ein Modul GSys, das sich direkt über dem übergebenem Modul p_refPVMGSys befindet.
    ''' </summary>
    ''' <param name="p_refPVMGSys">Refernzmodul GSys</param>
    ''' <param name="p_GSysData">GSys-Daten, in denen das Modul liegt</param>
    ''' <returns>Modul GSys</returns>
    Function getPVModulGSysObenVonReferenzModul(p_refPVMGSys As GSysDatas.PVmodulGSys, p_GSysData As GSysData) As GSysDatas.PVmodulGSys
        ' Same column means Left and Right lie within 1 unit. The candidate must have the larger
        ' Bottom, so this search looks toward increasing Y. delta, the difference of the Bottom
        ' edges, is the candidate height plus the vertical gap, accepted up to 1.5 times the
        ' vertical spacing. With a spacing of 0 the tolerance is 0, so only exactly touching
        ' modules match.
        If p_refPVMGSys Is Nothing Then Return Nothing
        Dim distanceVertikal_mm As Decimal
        Dim rechteckGSysReferenzModulgroesse As System.Drawing.RectangleF
        rechteckGSysReferenzModulgroesse = p_refPVMGSys.GetGraphicsPath_mm.GetBounds()
        distanceVertikal_mm = p_GSysData.getVertikalenAbstandZwischenDenModulen_mm()
        For Each pvmodulgsys In p_GSysData.ListeAllerPVmodule
            Dim recGSysModulGroesse As System.Drawing.RectangleF
            recGSysModulGroesse = pvmodulgsys.GetGraphicsPath_mm.GetBounds()
            Dim delta As Decimal
            If Math.Abs(recGSysModulGroesse.Left - rechteckGSysReferenzModulgroesse.Left) <= 1 AndAlso _
               Math.Abs(recGSysModulGroesse.Right - rechteckGSysReferenzModulgroesse.Right) <= 1 AndAlso
               (recGSysModulGroesse.Bottom > rechteckGSysReferenzModulgroesse.Bottom) Then
                delta = Math.Abs(rechteckGSysReferenzModulgroesse.Bottom - recGSysModulGroesse.Bottom)
                If delta > 0 AndAlso Math.Abs(Convert.ToSingle(delta) - recGSysModulGroesse.Height) <= Convert.ToDouble(distanceVertikal_mm) * 1.5 Then
                    Return pvmodulgsys
                End If
            End If


        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Liefet ein Modul GSys, das sich direkt unter dem übergebenem Modul p_refPVMGSys befindet.
    ''' </summary>
    ''' <param name="p_refPVMGSys">Refernzmodul GSys</param>
    ''' <param name="p_GSysData">GSys-Daten, in denen das Modul liegt</param>
    ''' <returns>Modul GSys</returns>
    Function getPVModulGSysUntenVonReferenzModul(p_refPVMGSys As GSysDatas.PVmodulGSys, p_GSysData As GSysData) As GSysDatas.PVmodulGSys
        ' Counterpart toward decreasing Y. The candidate's Top must be smaller, and reference Top
        ' − candidate Top must equal the candidate height plus a gap of at most 1.5 times the
        ' vertical spacing.
        If p_refPVMGSys Is Nothing Then Return Nothing
        Dim distanceVertikal_mm As Decimal
        Dim rechteckGSysReferenzModulgroesse As System.Drawing.RectangleF
        rechteckGSysReferenzModulgroesse = p_refPVMGSys.GetGraphicsPath_mm.GetBounds()
        distanceVertikal_mm = p_GSysData.getVertikalenAbstandZwischenDenModulen_mm()
        For Each pvmodulgsys In p_GSysData.ListeAllerPVmodule
            Dim recGSysModulGroesse As System.Drawing.RectangleF
            recGSysModulGroesse = pvmodulgsys.GetGraphicsPath_mm.GetBounds()
            Dim delta As Decimal
            If Math.Abs(recGSysModulGroesse.Left - rechteckGSysReferenzModulgroesse.Left) <= 1 AndAlso _
               Math.Abs(recGSysModulGroesse.Right - rechteckGSysReferenzModulgroesse.Right) <= 1 AndAlso
               (recGSysModulGroesse.Top < rechteckGSysReferenzModulgroesse.Top) Then
                delta = Math.Abs(recGSysModulGroesse.Top - rechteckGSysReferenzModulgroesse.Top)
                If delta > 0 AndAlso Math.Abs(Convert.ToSingle(delta) - recGSysModulGroesse.Height) <= Convert.ToDouble(distanceVertikal_mm) * 1.5 Then
                    Return pvmodulgsys
                End If
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Sortiert die Liste der PV-Module der Größe nach (GSys ist y-Achse von oben nach unten, x-Achse von Links nach Rechts).
    ''' Zuerst wird nach absteigen Y, dann nach aufstehend X sortiert
    ''' </summary>
    Function ModuleSortieren(p_listePVModuleGSyS As List(Of GSysDatas.PVmodulGSys)) As List(Of GSysDatas.PVmodulGSys)
        ' Only the first corner point (index 0) positions a module. Distinct X and Y values are
        ' collected and both sorted ascending. The grid is then walked by Y ascending, and within
        ' a row by X ascending, taking the first module whose first corner matches exactly.
        ' Example: first corners (1020,0), (0,1720), (0,0) come out as (0,0), (1020,0), (0,1720).
        ' Modules without corners are skipped. Of two modules with the same first corner, only the
        ' earlier one is kept, so the result can be shorter than the input. Matching uses exact
        ' equality, so 1000 and 1000.1 form separate columns.
        Dim listeSortiertPvmodule As List(Of GSysDatas.PVmodulGSys)
        listeSortiertPvmodule = New List(Of GSysDatas.PVmodulGSys)
        If p_listePVModuleGSyS Is Nothing OrElse p_listePVModuleGSyS.Count = 0 Then Return listeSortiertPvmodule
        Dim listeAllex As List(Of Decimal)
        Dim listeAlley As List(Of Decimal)
        listeAllex = New List(Of Decimal)
        listeAlley = New List(Of Decimal)
        For Each pvm As GSysDatas.PVmodulGSys In p_listePVModuleGSyS
            If pvm.ListeEckpunkteModul_mm.Count = 0 Then Continue For
            If Not listeAllex.Contains(pvm.ListeEckpunkteModul_mm(0).X) Then
                listeAllex.Add(pvm.ListeEckpunkteModul_mm(0).X)
            End If
            If Not listeAlley.Contains(pvm.ListeEckpunkteModul_mm(0).Y) Then
                listeAlley.Add(pvm.ListeEckpunkteModul_mm(0).Y)
            End If
        Next

        listeAllex.Sort()
        listeAlley.Sort()
        For Each y As Decimal In listeAlley
            For Each x As Decimal In listeAllex
                For Each pvmScenario As GSysDatas.PVmodulGSys In p_listePVModuleGSyS
                    If pvmScenario.ListeEckpunkteModul_mm.Count > 0 AndAlso pvmScenario.ListeEckpunkteModul_mm(0).X = x AndAlso pvmScenario.ListeEckpunkteModul_mm(0).Y = y Then
                        listeSortiertPvmodule.Add(pvmScenario)
                        Exit For
                    End If
                Next
            Next
        Next
        Return listeSortiertPvmodule
    End Function

    ''' <summary>
    ''' Returns the roof constructions whose path overlaps the module's path, ordered by the key
    ''' chosen below. An empty list comes back when the module or list is Nothing or the list is
    ''' empty.
    ''' </summary>
    Function getDachkonstruktionenUnterModul(p_ModulGSys As GSysDatas.PVmodulGSys, _
                                             p_listeDachkonstruktion As List(Of GSysDatas.DachKonstruktionGSys), _
                                             Optional p_Graphics As System.Drawing.Graphics = Nothing) As List(Of GSysDatas.DachKonstruktionGSys)
        Dim listeDKGSys As List(Of GSysDatas.DachKonstruktionGSys)
        Dim listeSortieren As SortedDictionary(Of Decimal, GSysDatas.DachKonstruktionGSys)
        Dim kandidaten As List(Of GSysDatas.DachKonstruktionGSys)
        listeSortieren = New SortedDictionary(Of Decimal, GSysDatas.DachKonstruktionGSys)
        kandidaten = New List(Of GSysDatas.DachKonstruktionGSys)
        If p_ModulGSys Is Nothing OrElse p_listeDachkonstruktion Is Nothing Then Return kandidaten
        If p_listeDachkonstruktion.Count = 0 Then Return kandidaten
        listeDKGSys = p_listeDachkonstruktion
        Dim graphics As System.Drawing.Graphics
        graphics = Nothing
        Dim control As System.Windows.Forms.Control
        ' Region.IsEmpty needs a Graphics. Without one from the caller, the Graphics of a new
        ' Control is used, and both are disposed after the loop. A caller's Graphics is left open.
        If p_Graphics Is Nothing Then
            control = New System.Windows.Forms.Control
            graphics = control.CreateGraphics
        Else
            graphics = p_Graphics
        End If
        For Each dkGSys As GSysDatas.DachKonstruktionGSys In listeDKGSys
            If modGSys.IsGraphicsPathInGraphicsPath(graphics, p_ModulGSys.GetGraphicsPath_mm, dkGSys.GetGraphicsPath_mm, False) Then
                ' The key is the Top edge for pieces wider than tall and the Left edge otherwise,
                ' so both kinds share one ascending order. A piece whose key is already taken is
                ' dropped: a horizontal piece at Top 500 found after a vertical one at Left 500 is
                ' lost.
                If dkGSys.GetGraphicsPath_mm.GetBounds.Width > dkGSys.GetGraphicsPath_mm.GetBounds.Height Then
                    If listeSortieren.ContainsKey(dkGSys.GetGraphicsPath_mm.GetBounds.Top) = False Then
                        listeSortieren.Add(dkGSys.GetGraphicsPath_mm.GetBounds.Top, dkGSys)
                    End If
                Else
                    If listeSortieren.ContainsKey(dkGSys.GetGraphicsPath_mm.GetBounds.Left) = False Then
                        listeSortieren.Add(dkGSys.GetGraphicsPath_mm.GetBounds.Left, dkGSys)
                    End If
                End If

            End If
        Next

        If p_Graphics Is Nothing Then
            graphics.Dispose()
            control.Dispose()
        End If

        For Each kp As KeyValuePair(Of Decimal, GSysDatas.DachKonstruktionGSys) In listeSortieren
            kandidaten.Add(kp.Value)
        Next

        Return kandidaten
    End Function

    ''' <summary>
    ''' Same selection, key and ordering as getDachkonstruktionenUnterModul, but for any path. A new
    ''' Control and its Graphics are created and disposed for every construction.
    ''' </summary>
    Function getDachkonstruktionenUnterBereich(p_Bereich As System.Drawing.Drawing2D.GraphicsPath, _
                                               p_listeDachkonstruktion As List(Of GSysDatas.DachKonstruktionGSys)) As List(Of GSysDatas.DachKonstruktionGSys)
        Dim listeDKGSys As List(Of GSysDatas.DachKonstruktionGSys)
        Dim listeSortieren As SortedDictionary(Of Decimal, GSysDatas.DachKonstruktionGSys)
        Dim kandidaten As List(Of GSysDatas.DachKonstruktionGSys)
        listeSortieren = New SortedDictionary(Of Decimal, GSysDatas.DachKonstruktionGSys)
        kandidaten = New List(Of GSysDatas.DachKonstruktionGSys)
        If p_Bereich Is Nothing OrElse p_listeDachkonstruktion Is Nothing Then Return kandidaten
        If p_listeDachkonstruktion.Count = 0 Then Return kandidaten
        Dim control As System.Windows.Forms.Control
        For Each dkGSys As GSysDatas.DachKonstruktionGSys In p_listeDachkonstruktion
            control = New System.Windows.Forms.Control
            Dim dkGraphics As System.Drawing.Graphics = control.CreateGraphics
            If modGSys.IsGraphicsPathInGraphicsPath(dkGraphics, p_Bereich, dkGSys.GetGraphicsPath_mm, False) Then
                If dkGSys.GetGraphicsPath_mm.GetBounds.Width > dkGSys.GetGraphicsPath_mm.GetBounds.Height Then
                    If listeSortieren.ContainsKey(dkGSys.GetGraphicsPath_mm.GetBounds.Top) = False Then
                        listeSortieren.Add(dkGSys.GetGraphicsPath_mm.GetBounds.Top, dkGSys)
                    End If
                Else
                    If listeSortieren.ContainsKey(dkGSys.GetGraphicsPath_mm.GetBounds.Left) = False Then
                        listeSortieren.Add(dkGSys.GetGraphicsPath_mm.GetBounds.Left, dkGSys)
                    End If
                End If


            End If
            dkGraphics.Dispose()
            control.Dispose()
        Next

        For Each kp As KeyValuePair(Of Decimal, GSysDatas.DachKonstruktionGSys) In listeSortieren
            kandidaten.Add(kp.Value)
        Next

        Return kandidaten
    End Function
    ''' <summary>
    ''' Returns True when the regions of the two paths share any area, that is, when they overlap,
    ''' not only when one contains the other. p_g serves only the IsEmpty test.
    ''' </summary>
    Function IsGraphicsPathInGraphicsPath(p_g As System.Drawing.Graphics, _
                                          p_path1 As System.Drawing.Drawing2D.GraphicsPath, _
                                          p_path2 As System.Drawing.Drawing2D.GraphicsPath, _
                                          Optional p_bildAusgeben As Boolean = False) As Boolean
        Dim region1 As System.Drawing.Region
        Dim region2 As System.Drawing.Region
        region1 = New System.Drawing.Region(p_path1)
        region2 = New System.Drawing.Region(p_path2)
        ' libgdiplus (Mono) rasterises a path region at one pixel per unit and refuses more than
        ' about two million pixels, so larger paths are scaled down together; an overlap stays one.
        Dim flaeche As Single = Math.Max(p_path1.GetBounds.Width * p_path1.GetBounds.Height, p_path2.GetBounds.Width * p_path2.GetBounds.Height)
        ' The larger of the two bounding-box areas sets the factor. For example, 4000 × 2000 =
        ' 8,000,000 gives sqrt(2,000,000 / 8,000,000) = 0.5 on both axes, bringing that box down
        ' to 2,000,000. Both regions use the same matrix, so their relative position is kept, and
        ' the transform acts on the regions, not on the callers' paths.
        If flaeche > 2000000 Then
            Dim skalierung As New System.Drawing.Drawing2D.Matrix
            skalierung.Scale(CSng(Math.Sqrt(2000000 / flaeche)), CSng(Math.Sqrt(2000000 / flaeche)))
            region1.Transform(skalierung)
            region2.Transform(skalierung)
        End If
        ' Intersect replaces region1 with the common area, so region1 no longer holds p_path1
        ' afterwards.
        region1.Intersect(region2)
        Dim ergebnis As Boolean = Not region1.IsEmpty(p_g)
        region1.Dispose()
        region2.Dispose()
        Return ergebnis
    End Function
End Module
