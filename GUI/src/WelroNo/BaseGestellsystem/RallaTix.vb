' Builds the GraphicsPath shapes for drawing a rail mounting layout, and computes the cut list for
' cross rails. Two methods compare each rail's bounding box with the bounding boxes of its cut
' segments. Where a segment ends inside the rail rather than on its outer edge, they emit a small
' boxed-X marker; the lengthwise method works along Y and the cross method along X. Two further
' methods emit circles: one where a rail and a cross rail intersect, and one at each roof hook
' point flagged as set. All the drawing methods are independent, share no state, and hand every
' returned path to the caller, who then owns and disposes it.
Imports Galnelio.Dachzeichnung
Imports Galnelio.Typ
Imports Galnelio.Helper
Imports Galnelio.Interface
Imports RALLATIX.Artikel

Namespace WelroNo.BaseGestellsystem
Partial Public Class RallaTix
    Inherits WelroNo.Dachzeichnung.BaseGestellsystem

#Region "Methoden zeichnen"
    ''' <summary>
    ''' Returns one boxed-X marker per distinct joint between cut segments along a lengthwise rail.
    ''' Every segment in arrSchienenZugesaegt is tested against every rail in arrSchienen, so a
    ''' segment only yields markers for the rail whose box contains it. The listeClickFix and
    ''' listeModulklemmen arguments are not read here.
    ''' </summary>
    Public Function getListeProfilverbindeLaengsGraphicsPath(ByVal arrSchienen() As Drawing2D.GraphicsPath, ByVal arrSchienenZugesaegt() As Drawing2D.GraphicsPath, ByVal listeClickFix As List(Of Drawing2D.GraphicsPath), ByVal listeModulklemmen As List(Of PointF)) As List(Of Drawing2D.GraphicsPath)
        Dim listeGraphicsPaths As New List(Of Drawing2D.GraphicsPath)

        For Each spSchiene As Drawing2D.GraphicsPath In arrSchienen
            '---- Punkte der Schiene finden ----
            Dim dec_X_max As Decimal = Decimal.MinValue
            Dim dec_X_min As Decimal = Decimal.MaxValue
            Dim dec_Y_max As Decimal = Decimal.MinValue
            Dim dec_Y_min As Decimal = Decimal.MaxValue
            ' The bounding box is rounded to four decimal places so that the equality tests
            ' against the segment edges below match, even when two paths differ by float noise in
            ' the last digits.
            For Each ptSchiene As PointF In spSchiene.PathPoints
                If ptSchiene.X > dec_X_max Then dec_X_max = Math.Round(ptSchiene.X, 4)
                If ptSchiene.X < dec_X_min Then dec_X_min = Math.Round(ptSchiene.X, 4)
                If ptSchiene.Y > dec_Y_max Then dec_Y_max = Math.Round(ptSchiene.Y, 4)
                If ptSchiene.Y < dec_Y_min Then dec_Y_min = Math.Round(ptSchiene.Y, 4)
            Next
            ' The X midline of the rail; the markers are centred on it so they sit across the
            ' rail's width. For example, a rail spanning X 0.0 to 0.4 gives a midline of 0.2.
            Dim dec_schiene_mitte As Decimal = (dec_X_max + dec_X_min) / 2

            ' Every cut segment is checked against the current rail, not only the segments
            ' belonging to it. The Y-edge and X-containment tests below decide which pairs
            ' actually belong together.
            For Each spSchieneZugesaegt As Drawing2D.GraphicsPath In arrSchienenZugesaegt

                '---- Punkte der Modulklemme finden ----
                Dim dec_X_ZZ_max As Decimal = Decimal.MinValue
                Dim dec_X_ZZ_min As Decimal = Decimal.MaxValue
                Dim dec_Y_ZZ_max As Decimal = Decimal.MinValue
                Dim dec_Y_ZZ_min As Decimal = Decimal.MaxValue
                ' The segment's box is rounded the same way as the rail's, which is what makes the
                ' exact = and <> comparisons in the next tests workable.
                For Each ptSchieneZugesaegt As PointF In spSchieneZugesaegt.PathPoints
                    If ptSchieneZugesaegt.X > dec_X_ZZ_max Then dec_X_ZZ_max = Math.Round(ptSchieneZugesaegt.X, 4)
                    If ptSchieneZugesaegt.X < dec_X_ZZ_min Then dec_X_ZZ_min = Math.Round(ptSchieneZugesaegt.X, 4)
                    If ptSchieneZugesaegt.Y > dec_Y_ZZ_max Then dec_Y_ZZ_max = Math.Round(ptSchieneZugesaegt.Y, 4)
                    If ptSchieneZugesaegt.Y < dec_Y_ZZ_min Then dec_Y_ZZ_min = Math.Round(ptSchieneZugesaegt.Y, 4)
                Next

                ' The segment must share at least one Y edge with the rail, meaning it starts or
                ' ends at the rail's start or end. A segment lying fully inside, touching neither
                ' end, yields no marker.
                If dec_Y_ZZ_min = dec_Y_min OrElse dec_Y_ZZ_max = dec_Y_max Then   'prüfen ob eine der Kanten des Modulelementes Obere-/ Untere- Kante auf Profilkante liegt
                    ' The segment must also lie within the rail's X extent. This ties the segment
                    ' to this rail when several rails share the same Y edges.
                    If dec_X_ZZ_min >= dec_X_min AndAlso dec_X_ZZ_max <= dec_X_max Then

                        Dim dec_Hindernis_Offset As Decimal
                        Dim dec_Hindernis_Breite As Decimal
                        ' The marker is 0.1 wide (midline ±0.05) and 0.2 tall (edge ±0.1), in the
                        ' drawing's own units.
                        dec_Hindernis_Offset = 0.05
                        dec_Hindernis_Breite = 0.1

                        ' No marker is drawn at the segment's lower end if that end coincides with
                        ' the rail's lower end. Only inner joints are marked. Example: rail Y
                        ' 1.0–5.0 and segment Y 1.0–3.0 gives no marker at 1.0.
                        If dec_Y_ZZ_min <> dec_Y_min Then

                            '*** erstes Obere-/ Untere- Ansatzstück hinzufügen ***

                            '---- erstes Gitter hinzufügen: Punkte definieren ----
                            Dim gpFix1 As New Drawing2D.GraphicsPath
                            Dim plistFix1 As New List(Of PointF)
                            ' The rectangle is centred on the joint at dec_Y_ZZ_min. With midline
                            ' 0.2 and joint 3.0 it spans X 0.15–0.25 and Y 2.9–3.1.
                            plistFix1.Add(New PointF(dec_schiene_mitte - dec_Hindernis_Offset, dec_Y_ZZ_min - dec_Hindernis_Breite))
                            plistFix1.Add(New PointF(dec_schiene_mitte + dec_Hindernis_Offset, dec_Y_ZZ_min - dec_Hindernis_Breite))
                            plistFix1.Add(New PointF(dec_schiene_mitte + dec_Hindernis_Offset, dec_Y_ZZ_min + dec_Hindernis_Breite))
                            plistFix1.Add(New PointF(dec_schiene_mitte - dec_Hindernis_Offset, dec_Y_ZZ_min + dec_Hindernis_Breite))
                            gpFix1.AddPolygon(plistFix1.ToArray)
                            '---- 2. Gitter hinzufügen: Punkte definieren ----
                            Dim plistFix2 As New List(Of PointF)
                            ' Each point in this polygon is repeated, so it encloses no area and
                            ' draws as a single diagonal from the lower-left to the upper-right
                            ' corner of the rectangle.
                            plistFix2.Add(New PointF(dec_schiene_mitte - dec_Hindernis_Offset, dec_Y_ZZ_min - dec_Hindernis_Breite))
                            plistFix2.Add(New PointF(dec_schiene_mitte - dec_Hindernis_Offset, dec_Y_ZZ_min - dec_Hindernis_Breite))
                            plistFix2.Add(New PointF(dec_schiene_mitte + dec_Hindernis_Offset, dec_Y_ZZ_min + dec_Hindernis_Breite))
                            plistFix2.Add(New PointF(dec_schiene_mitte + dec_Hindernis_Offset, dec_Y_ZZ_min + dec_Hindernis_Breite))
                            gpFix1.AddPolygon(plistFix2.ToArray)
                            '---- 3. Gitter hinzufügen: Punkte definieren ----
                            Dim plistFix3 As New List(Of PointF)
                            ' The opposite diagonal, from the lower-right to the upper-left
                            ' corner. Together with the previous one it forms the X inside the
                            ' rectangle.
                            plistFix3.Add(New PointF(dec_schiene_mitte + dec_Hindernis_Offset, dec_Y_ZZ_min - dec_Hindernis_Breite))
                            plistFix3.Add(New PointF(dec_schiene_mitte + dec_Hindernis_Offset, dec_Y_ZZ_min - dec_Hindernis_Breite))
                            plistFix3.Add(New PointF(dec_schiene_mitte - dec_Hindernis_Offset, dec_Y_ZZ_min + dec_Hindernis_Breite))
                            plistFix3.Add(New PointF(dec_schiene_mitte - dec_Hindernis_Offset, dec_Y_ZZ_min + dec_Hindernis_Breite))
                            gpFix1.AddPolygon(plistFix3.ToArray)


                            ' This detects a marker already added by a neighbouring segment. For
                            ' segments Y 1.0–3.0 and 3.0–5.0, both produce a marker at 3.0, and
                            ' only the first is kept. A single equal point at the same index in
                            ' any existing path is enough to count as a duplicate.
                            Dim blnListeContainsObject As Boolean = False
                            For Each gp As Drawing2D.GraphicsPath In listeGraphicsPaths
                                For p1_2 As Integer = 0 To gp.PathPoints.Length - 1
                                    If gp.PathPoints(p1_2) = gpFix1.PathPoints(p1_2) Then blnListeContainsObject = True
                                Next
                            Next
                            ' Rejected markers are disposed here, because no other reference to
                            ' them exists. Accepted ones belong to the returned list.
                            If Not blnListeContainsObject Then listeGraphicsPaths.Add(gpFix1) Else gpFix1.Dispose()

                        End If

                        ' This is the mirror case for the segment's upper end. In the example rail
                        ' Y 1.0–5.0 with segment 1.0–3.0, the end at 3.0 differs from 5.0, so a
                        ' marker is built at Y 3.0.
                        If dec_Y_ZZ_max <> dec_Y_max Then 'Y-max prüfen

                            '*** zweites Obere-/ Untere- Ansatzstück hinzufügen ***

                            '---- erstes Gitter hinzufügen: Punkte definieren ----
                            Dim gpFix1 As New Drawing2D.GraphicsPath
                            Dim plistFix1 As New List(Of PointF)
                            ' This is the same rectangle-plus-two-diagonals marker as above,
                            ' centred on dec_Y_ZZ_max instead of dec_Y_ZZ_min.
                            plistFix1.Add(New PointF(dec_schiene_mitte - dec_Hindernis_Offset, dec_Y_ZZ_max - dec_Hindernis_Breite))
                            plistFix1.Add(New PointF(dec_schiene_mitte + dec_Hindernis_Offset, dec_Y_ZZ_max - dec_Hindernis_Breite))
                            plistFix1.Add(New PointF(dec_schiene_mitte + dec_Hindernis_Offset, dec_Y_ZZ_max + dec_Hindernis_Breite))
                            plistFix1.Add(New PointF(dec_schiene_mitte - dec_Hindernis_Offset, dec_Y_ZZ_max + dec_Hindernis_Breite))
                            gpFix1.AddPolygon(plistFix1.ToArray)
                            '---- 2. Gitter hinzufügen: Punkte definieren ----
                            Dim plistFix2 As New List(Of PointF)
                            plistFix2.Add(New PointF(dec_schiene_mitte - dec_Hindernis_Offset, dec_Y_ZZ_max - dec_Hindernis_Breite))
                            plistFix2.Add(New PointF(dec_schiene_mitte - dec_Hindernis_Offset, dec_Y_ZZ_max - dec_Hindernis_Breite))
                            plistFix2.Add(New PointF(dec_schiene_mitte + dec_Hindernis_Offset, dec_Y_ZZ_max + dec_Hindernis_Breite))
                            plistFix2.Add(New PointF(dec_schiene_mitte + dec_Hindernis_Offset, dec_Y_ZZ_max + dec_Hindernis_Breite))
                            gpFix1.AddPolygon(plistFix2.ToArray)
                            '---- 3. Gitter hinzufügen: Punkte definieren ----
                            Dim plistFix3 As New List(Of PointF)
                            plistFix3.Add(New PointF(dec_schiene_mitte + dec_Hindernis_Offset, dec_Y_ZZ_max - dec_Hindernis_Breite))
                            plistFix3.Add(New PointF(dec_schiene_mitte + dec_Hindernis_Offset, dec_Y_ZZ_max - dec_Hindernis_Breite))
                            plistFix3.Add(New PointF(dec_schiene_mitte - dec_Hindernis_Offset, dec_Y_ZZ_max + dec_Hindernis_Breite))
                            plistFix3.Add(New PointF(dec_schiene_mitte - dec_Hindernis_Offset, dec_Y_ZZ_max + dec_Hindernis_Breite))
                            gpFix1.AddPolygon(plistFix3.ToArray)

                            Dim blnListeContainsObject As Boolean = False
                            For Each gp As Drawing2D.GraphicsPath In listeGraphicsPaths
                                For p1_2 As Integer = 0 To gp.PathPoints.Length - 1
                                    If gp.PathPoints(p1_2) = gpFix1.PathPoints(p1_2) Then blnListeContainsObject = True
                                Next
                            Next
                            If Not blnListeContainsObject Then listeGraphicsPaths.Add(gpFix1) Else gpFix1.Dispose()

                        End If

                    End If
                End If
            Next
        Next
        ' The list is empty when no segment shares an edge with and lies inside a rail, or when
        ' either input array is empty.
        Return listeGraphicsPaths
    End Function

    'Bei RALLATIX gibt es kein Quer.-Profilverbinderobjekt. Es wird immer die Schiene unterseitig verschraubt. Daher ist hier das gleiche Profilverbinderoefst zu verwenden wie für lang
    Public Function getListeProfilverbinderQuerGraphicsPath(ByVal arrQuerSchienen() As Drawing2D.GraphicsPath, ByVal arrQuerschienenZugesaegt() As Drawing2D.GraphicsPath, ByVal arrSchienenZugesaegt() As Drawing2D.GraphicsPath, ByVal listeClickFix As List(Of Drawing2D.GraphicsPath), ByVal listeModulklemmen As List(Of PointF)) As List(Of Drawing2D.GraphicsPath)
        ' This collects the markers for the cross rails; the layout matches the lengthwise method,
        ' rotated to run along X.
        Dim listeGraphicsPaths As New List(Of Drawing2D.GraphicsPath)

        For Each spQuerSchiene As Drawing2D.GraphicsPath In arrQuerSchienen
            '---- Punkte der Schiene finden ----
            Dim dec_X_max As Decimal = Decimal.MinValue
            Dim dec_X_min As Decimal = Decimal.MaxValue
            Dim dec_Y_max As Decimal = Decimal.MinValue
            Dim dec_Y_min As Decimal = Decimal.MaxValue
            ' The cross rail's box is rounded to four decimals, as in the lengthwise method, so
            ' the edge comparisons below can match exactly.
            For Each ptQuerSchiene As PointF In spQuerSchiene.PathPoints
                If ptQuerSchiene.X > dec_X_max Then dec_X_max = Math.Round(ptQuerSchiene.X, 4)
                If ptQuerSchiene.X < dec_X_min Then dec_X_min = Math.Round(ptQuerSchiene.X, 4)
                If ptQuerSchiene.Y > dec_Y_max Then dec_Y_max = Math.Round(ptQuerSchiene.Y, 4)
                If ptQuerSchiene.Y < dec_Y_min Then dec_Y_min = Math.Round(ptQuerSchiene.Y, 4)
            Next
            ' For a cross rail the midline is taken in Y, since the rail runs along X. For
            ' example, Y 2.0 to 2.4 gives 2.2.
            Dim dec_schiene_mitte As Decimal = (dec_Y_max + dec_Y_min) / 2
            Dim arrQuerschiene As Drawing2D.GraphicsPath() = arrQuerschienenZugesaegt
            ' When no cut cross-rail segments are passed, the lengthwise cut segments are checked
            ' against the cross rails instead.
            If arrQuerschienenZugesaegt.Length <= 0 Then arrQuerschiene = arrSchienenZugesaegt
            For Each spQuerschieneZugesaegt As Drawing2D.GraphicsPath In arrQuerschiene

                '---- Punkte des Modulklemme finden ----
                Dim dec_X_ZZ_max As Decimal = Decimal.MinValue
                Dim dec_X_ZZ_min As Decimal = Decimal.MaxValue
                Dim dec_Y_ZZ_max As Decimal = Decimal.MinValue
                Dim dec_Y_ZZ_min As Decimal = Decimal.MaxValue
                For Each ptQuerSchieneZugesaegt As PointF In spQuerschieneZugesaegt.PathPoints
                    If ptQuerSchieneZugesaegt.X > dec_X_ZZ_max Then dec_X_ZZ_max = Math.Round(ptQuerSchieneZugesaegt.X, 4)
                    If ptQuerSchieneZugesaegt.X < dec_X_ZZ_min Then dec_X_ZZ_min = Math.Round(ptQuerSchieneZugesaegt.X, 4)
                    If ptQuerSchieneZugesaegt.Y > dec_Y_ZZ_max Then dec_Y_ZZ_max = Math.Round(ptQuerSchieneZugesaegt.Y, 4)
                    If ptQuerSchieneZugesaegt.Y < dec_Y_ZZ_min Then dec_Y_ZZ_min = Math.Round(ptQuerSchieneZugesaegt.Y, 4)
                Next

                ' The qualifying test is the same as in the lengthwise method. The segment shares
                ' a Y edge with the cross rail and lies within its X extent; the markers
                ' themselves are then placed at the segment's X ends.
                If dec_Y_ZZ_min = dec_Y_min OrElse dec_Y_ZZ_max = dec_Y_max Then 'prüfen ob eine der Kanten des Modulelementes Obere-/ Untere- Kante auf Profilkante liegt
                    If dec_X_ZZ_min >= dec_X_min AndAlso dec_X_ZZ_max <= dec_X_max Then

                        Dim dec_Hindernis_Offset As Decimal
                        Dim dec_Hindernis_Breite As Decimal
                        dec_Hindernis_Breite = 0.1
                        dec_Hindernis_Offset = 0.05

                        ' A marker goes at the segment's left end only if that end is not the
                        ' cross rail's left end. Example: cross rail X 0–6 and segment X 0–2.5
                        ' gives no marker at 0.
                        If dec_X_ZZ_min <> dec_X_min Then
                            '*** erstes Linke- / Rechte- Ansatzstück hinzufügen ***

                            '---- erstes Gitter hinzufügen: Punkte definieren ----
                            Dim gpFix1 As New Drawing2D.GraphicsPath
                            Dim plistFix1 As New List(Of PointF)
                            ' Breite and Offset swap axes here, so the marker is 0.2 long in X and
                            ' 0.1 in Y and lies along the cross rail. At joint 2.5 with midline
                            ' 2.2 it spans X 2.4–2.6 and Y 2.15–2.25.
                            plistFix1.Add(New PointF(dec_X_ZZ_min - dec_Hindernis_Breite, dec_schiene_mitte - dec_Hindernis_Offset))
                            plistFix1.Add(New PointF(dec_X_ZZ_min + dec_Hindernis_Breite, dec_schiene_mitte - dec_Hindernis_Offset))
                            plistFix1.Add(New PointF(dec_X_ZZ_min + dec_Hindernis_Breite, dec_schiene_mitte + dec_Hindernis_Offset))
                            plistFix1.Add(New PointF(dec_X_ZZ_min - dec_Hindernis_Breite, dec_schiene_mitte + dec_Hindernis_Offset))
                            gpFix1.AddPolygon(plistFix1.ToArray)
                            '---- 2. Gitter hinzufügen: Punkte definieren ----
                            Dim plistFix2 As New List(Of PointF)
                            plistFix2.Add(New PointF(dec_X_ZZ_min - dec_Hindernis_Breite, dec_schiene_mitte - dec_Hindernis_Offset))
                            plistFix2.Add(New PointF(dec_X_ZZ_min - dec_Hindernis_Breite, dec_schiene_mitte - dec_Hindernis_Offset))
                            plistFix2.Add(New PointF(dec_X_ZZ_min + dec_Hindernis_Breite, dec_schiene_mitte + dec_Hindernis_Offset))
                            plistFix2.Add(New PointF(dec_X_ZZ_min + dec_Hindernis_Breite, dec_schiene_mitte + dec_Hindernis_Offset))
                            gpFix1.AddPolygon(plistFix2.ToArray)
                            '---- 3. Gitter hinzufügen: Punkte definieren ----
                            Dim plistFix3 As New List(Of PointF)
                            plistFix3.Add(New PointF(dec_X_ZZ_min + dec_Hindernis_Breite, dec_schiene_mitte - dec_Hindernis_Offset))
                            plistFix3.Add(New PointF(dec_X_ZZ_min + dec_Hindernis_Breite, dec_schiene_mitte - dec_Hindernis_Offset))
                            plistFix3.Add(New PointF(dec_X_ZZ_min - dec_Hindernis_Breite, dec_schiene_mitte + dec_Hindernis_Offset))
                            plistFix3.Add(New PointF(dec_X_ZZ_min - dec_Hindernis_Breite, dec_schiene_mitte + dec_Hindernis_Offset))
                            gpFix1.AddPolygon(plistFix3.ToArray)


                            Dim blnListeContainsObject As Boolean = False
                            For Each gp As Drawing2D.GraphicsPath In listeGraphicsPaths
                                For p1_2 As Integer = 0 To gp.PathPoints.Length - 1
                                    ' This uses the same index-wise duplicate check as the
                                    ' lengthwise method. Two segments meeting at the same X
                                    ' produce the marker only once, and the second copy is
                                    ' disposed below.
                                    If gp.PathPoints(p1_2) = gpFix1.PathPoints(p1_2) Then blnListeContainsObject = True
                                Next
                            Next
                            If Not blnListeContainsObject Then listeGraphicsPaths.Add(gpFix1) Else gpFix1.Dispose()

                        End If

                        ' In the example with cross rail X 0–6 and segment X 0–2.5, the right end
                        ' 2.5 differs from 6, so a marker is placed at X 2.5.
                        If dec_X_ZZ_max <> dec_X_max Then 'X-max prüfen

                            '*** zweites Linke- / Rechte- Ansatzstück hinzufügen ***

                            '---- erstes Gitter hinzufügen: Punkte definieren ----
                            Dim gpFix1 As New Drawing2D.GraphicsPath
                            Dim plistFix1 As New List(Of PointF)
                            ' This is the same rotated marker centred on the segment's right end.
                            plistFix1.Add(New PointF(dec_X_ZZ_max - dec_Hindernis_Breite, dec_schiene_mitte - dec_Hindernis_Offset))
                            plistFix1.Add(New PointF(dec_X_ZZ_max + dec_Hindernis_Breite, dec_schiene_mitte - dec_Hindernis_Offset))
                            plistFix1.Add(New PointF(dec_X_ZZ_max + dec_Hindernis_Breite, dec_schiene_mitte + dec_Hindernis_Offset))
                            plistFix1.Add(New PointF(dec_X_ZZ_max - dec_Hindernis_Breite, dec_schiene_mitte + dec_Hindernis_Offset))
                            gpFix1.AddPolygon(plistFix1.ToArray)
                            '---- 2. Gitter hinzufügen: Punkte definieren ----
                            Dim plistFix2 As New List(Of PointF)
                            plistFix2.Add(New PointF(dec_X_ZZ_max - dec_Hindernis_Breite, dec_schiene_mitte - dec_Hindernis_Offset))
                            plistFix2.Add(New PointF(dec_X_ZZ_max - dec_Hindernis_Breite, dec_schiene_mitte - dec_Hindernis_Offset))
                            plistFix2.Add(New PointF(dec_X_ZZ_max + dec_Hindernis_Breite, dec_schiene_mitte + dec_Hindernis_Offset))
                            plistFix2.Add(New PointF(dec_X_ZZ_max + dec_Hindernis_Breite, dec_schiene_mitte + dec_Hindernis_Offset))
                            gpFix1.AddPolygon(plistFix2.ToArray)
                            '---- 3. Gitter hinzufügen: Punkte definieren ----
                            Dim plistFix3 As New List(Of PointF)
                            plistFix3.Add(New PointF(dec_X_ZZ_max + dec_Hindernis_Breite, dec_schiene_mitte - dec_Hindernis_Offset))
                            plistFix3.Add(New PointF(dec_X_ZZ_max + dec_Hindernis_Breite, dec_schiene_mitte - dec_Hindernis_Offset))
                            plistFix3.Add(New PointF(dec_X_ZZ_max - dec_Hindernis_Breite, dec_schiene_mitte + dec_Hindernis_Offset))
                            plistFix3.Add(New PointF(dec_X_ZZ_max - dec_Hindernis_Breite, dec_schiene_mitte + dec_Hindernis_Offset))
                            gpFix1.AddPolygon(plistFix3.ToArray)

                            Dim blnListeContainsObject As Boolean = False
                            For Each gp As Drawing2D.GraphicsPath In listeGraphicsPaths
                                For p1_2 As Integer = 0 To gp.PathPoints.Length - 1
                                    If gp.PathPoints(p1_2) = gpFix1.PathPoints(p1_2) Then blnListeContainsObject = True
                                Next
                            Next
                            If Not blnListeContainsObject Then listeGraphicsPaths.Add(gpFix1) Else gpFix1.Dispose()

                        End If

                    End If
                End If
            Next
        Next
        ' The caller owns the returned paths. The list is empty when no segment meets the edge and
        ' containment tests.
        Return listeGraphicsPaths
    End Function

    ''' <summary>
    ''' Emits one circle per rail and cross-rail pair whose positions cross. There is no duplicate
    ''' check, so two identical pairs give two circles.
    ''' </summary>
    Public Function getListeSafeClickGraphicsPath(ByVal listeSchienen As List(Of Drawing2D.GraphicsPath), ByVal listeQuerschienen As List(Of Drawing2D.GraphicsPath)) As List(Of Drawing2D.GraphicsPath)
        Dim listeSafeClick As New List(Of Drawing2D.GraphicsPath)

        For Each gp_schiene As Drawing2D.GraphicsPath In listeSchienen
            Dim xSchiene As Single = 0.0F
            Dim ymax As Single = Single.MinValue
            Dim ymin As Single = Single.MaxValue
            For Each pt_schiene As PointF In gp_schiene.PathPoints
                ' xSchiene ends up with the X of the last path point. The rail's position in X
                ' comes from that one point, while ymin and ymax hold its Y extent.
                xSchiene = pt_schiene.X
                If ymax < pt_schiene.Y Then ymax = pt_schiene.Y
                If ymin > pt_schiene.Y Then ymin = pt_schiene.Y
            Next
            ' Each rail is paired with every cross rail, so the work grows with the product of the
            ' two list sizes.
            For Each gp_Querschiene As Drawing2D.GraphicsPath In listeQuerschienen
                Dim yQuerschiene As Single = 0.0F
                Dim xmax As Single = Single.MinValue
                Dim xmin As Single = Single.MaxValue
                For Each pt_qschiene As PointF In gp_Querschiene.PathPoints
                    ' Likewise, yQuerschiene ends up with the Y of the last point of the cross
                    ' rail, and xmin and xmax hold its X extent.
                    yQuerschiene = pt_qschiene.Y
                    If xmax < pt_qschiene.X Then xmax = pt_qschiene.X
                    If xmin > pt_qschiene.X Then xmin = pt_qschiene.X
                Next
                ' The rail's X must fall within the cross rail's X extent, and the cross rail's Y
                ' within the rail's Y extent. The Y test allows 0.01 of tolerance on both ends.
                ' Example: a rail at X 1.5 over Y 0–4 and a cross rail at Y 2.0 over X 0–6
                ' qualify.
                If xSchiene >= xmin AndAlso xSchiene <= xmax AndAlso yQuerschiene + 0.01 >= ymin AndAlso yQuerschiene <= ymax + 0.01 Then
                    Dim safeClick As New Drawing2D.GraphicsPath
                    Dim breiteSC As Single = 0.1F
                    ' AddEllipse takes the bounding rectangle's top-left corner, so half the
                    ' diameter is subtracted to centre the circle on the crossing. In the example
                    ' the box spans X 1.45–1.55 and Y 1.95–2.05.
                    safeClick.AddEllipse(xSchiene - breiteSC / 2, yQuerschiene - breiteSC / 2, breiteSC, breiteSC)
                    listeSafeClick.Add(safeClick)
                End If
            Next
        Next

        Return listeSafeClick
    End Function
    ''' <summary>
    ''' Draws a circle of diameter 0.2 at each roof hook point whose flag is True. The two arrays
    ''' are read by the same index, so the flag array must be at least as long as the point array.
    ''' </summary>
    Public Function getListeDachhakenGraphicsPath(ByVal arrDachhakenPunkte() As PointF, ByVal arrDachhakenPunkteGesetzt() As Boolean) As List(Of Drawing2D.GraphicsPath)
        Dim list As New List(Of Drawing2D.GraphicsPath)

        For counter As Integer = 0 To arrDachhakenPunkte.Length - 1
            ' Points whose flag is False are skipped without a placeholder, so result indices do
            ' not line up with the input indices.
            If arrDachhakenPunkteGesetzt(counter) Then
                Dim gp As New Drawing2D.GraphicsPath
                Dim breite As Single = 0.2F
                ' The bounding rectangle is shifted by half the diameter so the circle is centred
                ' on the point. A point at (3.0, 1.0) gives a box from (2.9, 0.9) with side 0.2.
                gp.AddEllipse(arrDachhakenPunkte(counter).X - breite / 2, arrDachhakenPunkte(counter).Y - breite / 2, breite, breite)
                list.Add(gp)
            End If
        Next

        Return list
    End Function


#End Region

    ''' <summary>
    ''' Computes the cut list for the cross rails, using the cross profile returned by getQuerProfil
    ''' as the rail article.
    ''' </summary>
    Public Function getListeQuerschienenZugesaegt(ByVal p_ListeQuerschienen As System.Collections.Generic.List(Of Galnelio.Dachzeichnung.Data.Rail), ByVal p_NurStangenWare As Boolean) As System.Collections.Generic.List(Of Galnelio.Dachzeichnung.Data.Rail)


        Dim tmp_Schiene As Global.RALLATIX.Artikel.Schiene = getQuerProfil()
        ' The profile is passed to fuelleVerfuegbareSchienen before the calculation runs, and the
        ' same object is then handed to berechneListeDachzeichnungItemZugesaegt.
        fuelleVerfuegbareSchienen(tmp_Schiene)

        ' The True argument and p_NurStangenWare are passed through unchanged, and the result of
        ' the calculation is returned as is.
        Return berechneListeDachzeichnungItemZugesaegt(p_ListeQuerschienen, True, tmp_Schiene, p_NurStangenWare)

    End Function

End Class
End Namespace
