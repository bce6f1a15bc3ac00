' Builds the GDI+ outlines used to draw a rail mounting layout. It marks joints where a cut rail
' piece ends inside a full rail, lengthwise and across. It also draws small circles where rails
' cross crossrails and at roof hook points that are set, and produces the cut list for crossrails.
' The geometry methods share one pattern: they take the rounded bounding box of each full rail and
' compare it with the bounding box of each cut piece or crossing path. Each method builds a new
' list of new GraphicsPath objects, so the caller owns the returned paths and should dispose them.
Imports Calnovia
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices
Imports System.Xml.Serialization
Imports Galnelio.Dachzeichnung
Imports Galnelio.Statik.Berechnung
Imports System.Math

Namespace WelroNo.BaseGestellsystem
    Partial Public Class Calnovia
        Inherits WelroNo.Dachzeichnung.BaseGestellsystem
        ''' <summary>
        ''' Pairs every full rail with every cut piece. Where a piece shares the rail's low or high
        ''' y end and lies within the rail's x range, it adds a joint marker at the piece's other y
        ''' end, centred on the rail's x midpoint. A marker is a small rectangle with an X drawn
        ''' through it. Markers whose points coincide with an earlier marker are dropped, so a joint
        ''' found from several rails or pieces is drawn once. The last two parameters are not read
        ''' by this method.
        ''' </summary>
        Public Function getListeProfilverbindeLaengsGraphicsPath(arrSchienen() As GraphicsPath, arrSchienenZugesaegt() As GraphicsPath, listeClickFix As List(Of GraphicsPath), listeModulklemmen As List(Of PointF)) As List(Of GraphicsPath)
            Dim listeClicks As New List(Of GraphicsPath)
            For Each gpSchiene As GraphicsPath In arrSchienen
                ' The sentinels start inverted so the first point sets all four extremes. With an
                ' empty path they stay at the sentinels, and the midpoint below works out as 0.
                Dim xMaxSchiene As Decimal = Decimal.MinValue
                Dim xMinSchiene As Decimal = Decimal.MaxValue
                Dim yMaxSchiene As Decimal = Decimal.MinValue
                Dim yMinSchiene As Decimal = Decimal.MaxValue
                For Each pkt As PointF In gpSchiene.PathPoints
                    If pkt.X > xMaxSchiene Then
                        ' Extremes are stored rounded to four decimal places, so the equality
                        ' tests against cut pieces below compare values at that precision and
                        ' ignore smaller float noise.
                        xMaxSchiene = Math.Round(pkt.X, 4)
                    End If
                    If pkt.X < xMinSchiene Then
                        xMinSchiene = Math.Round(pkt.X, 4)
                    End If
                    If pkt.Y > yMaxSchiene Then
                        yMaxSchiene = Math.Round(pkt.Y, 4)
                    End If
                    If pkt.Y < yMinSchiene Then
                        yMinSchiene = Math.Round(pkt.Y, 4)
                    End If
                Next
                ' Worked example: a rail from x 2.00 to 2.04 gives a midpoint of 2.02. Every
                ' lengthwise marker for this rail is centred on that x.
                Dim xMittelpunktSchiene As Decimal = (xMaxSchiene + xMinSchiene) / 2

                'Haken längs ranzeichnen
                For Each gpSchieneZugesaegt As GraphicsPath In arrSchienenZugesaegt

                    ' The cut piece's bounding box is found the same way, with the same rounding,
                    ' so its extremes can be compared with the rail's for exact equality.
                    Dim xMaxSchieneZugesaegt As Decimal = Decimal.MinValue
                    Dim xMinSchieneZugesaegt As Decimal = Decimal.MaxValue
                    Dim yMaxSchieneZugesaegt As Decimal = Decimal.MinValue
                    Dim yMinSchieneZugesaegt As Decimal = Decimal.MaxValue
                    For Each pkt As PointF In gpSchieneZugesaegt.PathPoints
                        If pkt.X > xMaxSchieneZugesaegt Then
                            xMaxSchieneZugesaegt = Math.Round(pkt.X, 4)
                        End If
                        If pkt.X < xMinSchieneZugesaegt Then
                            xMinSchieneZugesaegt = Math.Round(pkt.X, 4)
                        End If
                        If pkt.Y > yMaxSchieneZugesaegt Then
                            yMaxSchieneZugesaegt = Math.Round(pkt.Y, 4)
                        End If
                        If pkt.Y < yMinSchieneZugesaegt Then
                            yMinSchieneZugesaegt = Math.Round(pkt.Y, 4)
                        End If
                    Next

                    ' The piece must start or end exactly where the rail does, and its x range
                    ' must fit inside the rail's. Example: rail y 0 to 6 and piece y 0 to 3.5 pass
                    ' the test on the shared low end. A piece that matches neither end gets no
                    ' marker here.
                    If yMinSchieneZugesaegt = yMinSchiene OrElse yMaxSchieneZugesaegt = yMaxSchiene Then 'Haken längs anzeichnen
                        If xMinSchieneZugesaegt >= xMinSchiene AndAlso xMaxSchieneZugesaegt <= xMaxSchiene Then
                            ' These are half sizes. Each marker spans 0.1 across the rail (±0.05
                            ' in x) and 0.2 along it (±0.1 in y) around the joint.
                            Dim maxSchienenverbinderBreite As Decimal = 0.05 'Meter
                            Dim kleinerAbstandZurSchiene As Decimal = 0.1

                            'SafeclickR
                            If yMinSchieneZugesaegt <> yMinSchiene Then
                                Dim gp As New GraphicsPath
                                Dim listePoints As New List(Of PointF)
                                ' Example: with midpoint 2.02 and a joint at y 3.5, the rectangle
                                ' corners are (1.97, 3.4), (2.07, 3.4), (2.07, 3.6) and (1.97,
                                ' 3.6).
                                listePoints.Add(New PointF(xMittelpunktSchiene - maxSchienenverbinderBreite, yMinSchieneZugesaegt - kleinerAbstandZurSchiene))
                                listePoints.Add(New PointF(xMittelpunktSchiene + maxSchienenverbinderBreite, yMinSchieneZugesaegt - kleinerAbstandZurSchiene))
                                listePoints.Add(New PointF(xMittelpunktSchiene + maxSchienenverbinderBreite, yMinSchieneZugesaegt + kleinerAbstandZurSchiene))
                                listePoints.Add(New PointF(xMittelpunktSchiene - maxSchienenverbinderBreite, yMinSchieneZugesaegt + kleinerAbstandZurSchiene))

                                gp.AddPolygon(listePoints.ToArray)

                                ' Each corner is repeated, so this four-point polygon collapses to
                                ' one diagonal of the rectangle. Together with the next polygon it
                                ' draws an X. Every marker path therefore holds the same number of
                                ' points: three polygons of four points each.
                                Dim listePointsLaenglicherSteg As New List(Of PointF)
                                listePointsLaenglicherSteg.Add(New PointF(xMittelpunktSchiene - maxSchienenverbinderBreite, yMinSchieneZugesaegt - kleinerAbstandZurSchiene))
                                listePointsLaenglicherSteg.Add(New PointF(xMittelpunktSchiene - maxSchienenverbinderBreite, yMinSchieneZugesaegt - kleinerAbstandZurSchiene))
                                listePointsLaenglicherSteg.Add(New PointF(xMittelpunktSchiene + maxSchienenverbinderBreite, yMinSchieneZugesaegt + kleinerAbstandZurSchiene))
                                listePointsLaenglicherSteg.Add(New PointF(xMittelpunktSchiene + maxSchienenverbinderBreite, yMinSchieneZugesaegt + kleinerAbstandZurSchiene))
                                gp.AddPolygon(listePointsLaenglicherSteg.ToArray)

                                Dim listePointsLaenglicherSteg2 As New List(Of PointF)
                                listePointsLaenglicherSteg2.Add(New PointF(xMittelpunktSchiene + maxSchienenverbinderBreite, yMinSchieneZugesaegt - kleinerAbstandZurSchiene))
                                listePointsLaenglicherSteg2.Add(New PointF(xMittelpunktSchiene + maxSchienenverbinderBreite, yMinSchieneZugesaegt - kleinerAbstandZurSchiene))
                                listePointsLaenglicherSteg2.Add(New PointF(xMittelpunktSchiene - maxSchienenverbinderBreite, yMinSchieneZugesaegt + kleinerAbstandZurSchiene))
                                listePointsLaenglicherSteg2.Add(New PointF(xMittelpunktSchiene - maxSchienenverbinderBreite, yMinSchieneZugesaegt + kleinerAbstandZurSchiene))
                                gp.AddPolygon(listePointsLaenglicherSteg2.ToArray)

                                ' A new marker counts as a duplicate as soon as any point at the
                                ' same index equals that point in any marker already kept.
                                ' Indexing gp by the existing path's length relies on all markers
                                ' having the same point count.
                                Dim doppelt As Boolean = False
                                For Each gpExist As GraphicsPath In listeClicks
                                    For Pos As Integer = 0 To gpExist.PathPoints.Length - 1
                                        If gpExist.PathPoints(Pos) = gp.PathPoints(Pos) Then
                                            doppelt = True
                                        End If
                                    Next
                                Next

                                If Not doppelt Then
                                    listeClicks.Add(gp)
                                Else
                                    ' A rejected marker is never returned, so it is disposed here
                                    ' to release its GDI+ handle.
                                    gp.Dispose()
                                End If
                            End If

                            'SafeclickL
                            If yMaxSchieneZugesaegt <> yMaxSchiene Then
                                Dim gp As New GraphicsPath
                                Dim listePoints As New List(Of PointF)
                                listePoints.Add(New PointF(xMittelpunktSchiene - maxSchienenverbinderBreite, yMaxSchieneZugesaegt - kleinerAbstandZurSchiene))
                                listePoints.Add(New PointF(xMittelpunktSchiene + maxSchienenverbinderBreite, yMaxSchieneZugesaegt - kleinerAbstandZurSchiene))
                                listePoints.Add(New PointF(xMittelpunktSchiene + maxSchienenverbinderBreite, yMaxSchieneZugesaegt + kleinerAbstandZurSchiene))
                                listePoints.Add(New PointF(xMittelpunktSchiene - maxSchienenverbinderBreite, yMaxSchieneZugesaegt + kleinerAbstandZurSchiene))
                                gp.AddPolygon(listePoints.ToArray)

                                Dim listePointsLaenglicherSteg As New List(Of PointF)
                                listePointsLaenglicherSteg.Add(New PointF(xMittelpunktSchiene - maxSchienenverbinderBreite, yMaxSchieneZugesaegt - kleinerAbstandZurSchiene))
                                listePointsLaenglicherSteg.Add(New PointF(xMittelpunktSchiene - maxSchienenverbinderBreite, yMaxSchieneZugesaegt - kleinerAbstandZurSchiene))
                                listePointsLaenglicherSteg.Add(New PointF(xMittelpunktSchiene + maxSchienenverbinderBreite, yMaxSchieneZugesaegt + kleinerAbstandZurSchiene))
                                listePointsLaenglicherSteg.Add(New PointF(xMittelpunktSchiene + maxSchienenverbinderBreite, yMaxSchieneZugesaegt + kleinerAbstandZurSchiene))
                                gp.AddPolygon(listePointsLaenglicherSteg.ToArray)

                                Dim listePointsLaenglicherSteg2 As New List(Of PointF)
                                listePointsLaenglicherSteg2.Add(New PointF(xMittelpunktSchiene + maxSchienenverbinderBreite, yMaxSchieneZugesaegt - kleinerAbstandZurSchiene))
                                listePointsLaenglicherSteg2.Add(New PointF(xMittelpunktSchiene + maxSchienenverbinderBreite, yMaxSchieneZugesaegt - kleinerAbstandZurSchiene))
                                listePointsLaenglicherSteg2.Add(New PointF(xMittelpunktSchiene - maxSchienenverbinderBreite, yMaxSchieneZugesaegt + kleinerAbstandZurSchiene))
                                listePointsLaenglicherSteg2.Add(New PointF(xMittelpunktSchiene - maxSchienenverbinderBreite, yMaxSchieneZugesaegt + kleinerAbstandZurSchiene))
                                gp.AddPolygon(listePointsLaenglicherSteg2.ToArray)

                                Dim doppelt As Boolean = False
                                For Each gpExist As GraphicsPath In listeClicks
                                    For Pos As Integer = 0 To gpExist.PathPoints.Length - 1
                                        If gpExist.PathPoints(Pos) = gp.PathPoints(Pos) Then
                                            doppelt = True
                                        End If
                                    Next
                                Next
                                If Not doppelt Then
                                    listeClicks.Add(gp)
                                Else
                                    gp.Dispose()
                                End If
                            End If
                        End If
                    End If
                Next

            Next

            ' The list is empty when there are no rails or no piece meets the tests. The caller
            ' takes ownership of every path in it.
            Return listeClicks
        End Function

        ''' <summary>
        ''' This is the crosswise counterpart of the lengthwise marker method. Markers sit at the x
        ''' ends of cut pieces, centred on each crossrail's y midpoint, with the rectangle turned so
        ''' its long side runs along x. Duplicates are filtered and disposed in the same way. The
        ''' last two parameters are not read.
        ''' </summary>
        Public Function getListeProfilverbinderQuerGraphicsPath(arrQuerSchienen() As GraphicsPath, arrQuerschienenZugesaegt() As GraphicsPath, arrSchienenZugesaegt() As GraphicsPath, listeClickFix As List(Of GraphicsPath), listeModulklemmen As List(Of PointF)) As List(Of GraphicsPath)
            Dim listeClicks As New List(Of GraphicsPath)
            For Each gpQuerSchiene As GraphicsPath In arrQuerSchienen
                Dim xMaxQuerSchiene As Decimal = Decimal.MinValue
                Dim xMinQuerSchiene As Decimal = Decimal.MaxValue
                Dim yMaxQuerSchiene As Decimal = Decimal.MinValue
                Dim yMinQuerSchiene As Decimal = Decimal.MaxValue
                For Each pkt As PointF In gpQuerSchiene.PathPoints
                    If pkt.X > xMaxQuerSchiene Then
                        xMaxQuerSchiene = Math.Round(pkt.X, 4)
                    End If
                    If pkt.X < xMinQuerSchiene Then
                        xMinQuerSchiene = Math.Round(pkt.X, 4)
                    End If
                    If pkt.Y > yMaxQuerSchiene Then
                        yMaxQuerSchiene = Math.Round(pkt.Y, 4)
                    End If
                    If pkt.Y < yMinQuerSchiene Then
                        yMinQuerSchiene = Math.Round(pkt.Y, 4)
                    End If
                Next
                ' Example: a crossrail from y 1.00 to 1.04 gives a midpoint of 1.02. Every
                ' crosswise marker for this crossrail is centred on that y.
                Dim yMittelpunktQuerschiene As Decimal = (yMaxQuerSchiene + yMinQuerSchiene) / 2

                'Haken quer zeichnen
                Dim arrQuerschienenNeu As GraphicsPath() = arrQuerschienenZugesaegt
                ' When there are no cut crossrails, the cut lengthwise rails are compared against
                ' the crossrails instead. The fallback is re-evaluated for each crossrail but
                ' gives the same array every time.
                If arrQuerschienenZugesaegt.Length <= 0 Then
                    arrQuerschienenNeu = arrSchienenZugesaegt
                End If
                For Each gpQuerSchieneZugesaegt As GraphicsPath In arrQuerschienenNeu

                    Dim xMaxQuerSchieneZugesaegt As Decimal = Decimal.MinValue
                    Dim xMinQuerSchieneZugesaegt As Decimal = Decimal.MaxValue
                    Dim yMaxQuerSchieneZugesaegt As Decimal = Decimal.MinValue
                    Dim yMinQuerSchieneZugesaegt As Decimal = Decimal.MaxValue
                    For Each pkt As PointF In gpQuerSchieneZugesaegt.PathPoints
                        If pkt.X > xMaxQuerSchieneZugesaegt Then
                            xMaxQuerSchieneZugesaegt = Math.Round(pkt.X, 4)
                        End If
                        If pkt.X < xMinQuerSchieneZugesaegt Then
                            xMinQuerSchieneZugesaegt = Math.Round(pkt.X, 4)
                        End If
                        If pkt.Y > yMaxQuerSchieneZugesaegt Then
                            yMaxQuerSchieneZugesaegt = Math.Round(pkt.Y, 4)
                        End If
                        If pkt.Y < yMinQuerSchieneZugesaegt Then
                            yMinQuerSchieneZugesaegt = Math.Round(pkt.Y, 4)
                        End If
                    Next

                    ' The pairing test is the same as in the lengthwise method. It checks a shared
                    ' low or high y end plus x containment, applied to the crossrail's and the
                    ' piece's bounding boxes.
                    If yMinQuerSchieneZugesaegt = yMinQuerSchiene OrElse yMaxQuerSchieneZugesaegt = yMaxQuerSchiene Then 'Haken quer anzeichnen
                        If xMinQuerSchieneZugesaegt >= xMinQuerSchiene AndAlso xMaxQuerSchieneZugesaegt <= xMaxQuerSchiene Then
                            Dim kleinerAbstandZurSchiene As Decimal = 0.1
                            Dim maxSchienenverbinderBreite As Decimal = 0.05 'Meter

                            'SafeclickR
                            If xMinQuerSchieneZugesaegt <> xMinQuerSchiene Then
                                Dim gp As New GraphicsPath
                                Dim listePoints As New List(Of PointF)
                                listePoints.Add(New PointF(xMinQuerSchieneZugesaegt - kleinerAbstandZurSchiene, yMittelpunktQuerschiene - maxSchienenverbinderBreite))
                                listePoints.Add(New PointF(xMinQuerSchieneZugesaegt + kleinerAbstandZurSchiene, yMittelpunktQuerschiene - maxSchienenverbinderBreite))
                                listePoints.Add(New PointF(xMinQuerSchieneZugesaegt + kleinerAbstandZurSchiene, yMittelpunktQuerschiene + maxSchienenverbinderBreite))
                                listePoints.Add(New PointF(xMinQuerSchieneZugesaegt - kleinerAbstandZurSchiene, yMittelpunktQuerschiene + maxSchienenverbinderBreite))
                                gp.AddPolygon(listePoints.ToArray)

                                ' As in the lengthwise method, these repeated-corner polygons are
                                ' two diagonals. They give the same three-by-four point layout
                                ' that the duplicate check depends on.
                                Dim listePointsLaenglicherSteg As New List(Of PointF)
                                listePointsLaenglicherSteg.Add(New PointF(xMinQuerSchieneZugesaegt - kleinerAbstandZurSchiene, yMittelpunktQuerschiene - maxSchienenverbinderBreite))
                                listePointsLaenglicherSteg.Add(New PointF(xMinQuerSchieneZugesaegt - kleinerAbstandZurSchiene, yMittelpunktQuerschiene - maxSchienenverbinderBreite))
                                listePointsLaenglicherSteg.Add(New PointF(xMinQuerSchieneZugesaegt + kleinerAbstandZurSchiene, yMittelpunktQuerschiene + maxSchienenverbinderBreite))
                                listePointsLaenglicherSteg.Add(New PointF(xMinQuerSchieneZugesaegt + kleinerAbstandZurSchiene, yMittelpunktQuerschiene + maxSchienenverbinderBreite))
                                gp.AddPolygon(listePointsLaenglicherSteg.ToArray)

                                Dim listePointsLaenglicherSteg2 As New List(Of PointF)
                                listePointsLaenglicherSteg2.Add(New PointF(xMinQuerSchieneZugesaegt + kleinerAbstandZurSchiene, yMittelpunktQuerschiene - maxSchienenverbinderBreite))
                                listePointsLaenglicherSteg2.Add(New PointF(xMinQuerSchieneZugesaegt + kleinerAbstandZurSchiene, yMittelpunktQuerschiene - maxSchienenverbinderBreite))
                                listePointsLaenglicherSteg2.Add(New PointF(xMinQuerSchieneZugesaegt - kleinerAbstandZurSchiene, yMittelpunktQuerschiene + maxSchienenverbinderBreite))
                                listePointsLaenglicherSteg2.Add(New PointF(xMinQuerSchieneZugesaegt - kleinerAbstandZurSchiene, yMittelpunktQuerschiene + maxSchienenverbinderBreite))
                                gp.AddPolygon(listePointsLaenglicherSteg2.ToArray)

                                ' This uses the same any-matching-point-at-the-same-index rule as
                                ' in the lengthwise method, so every marker path must share one
                                ' point count.
                                Dim doppelt As Boolean = False
                                For Each gpExist As GraphicsPath In listeClicks
                                    For Pos As Integer = 0 To gpExist.PathPoints.Length - 1
                                        If gpExist.PathPoints(Pos) = gp.PathPoints(Pos) Then
                                            doppelt = True
                                        End If
                                    Next
                                Next

                                If Not doppelt Then
                                    listeClicks.Add(gp)
                                Else
                                    gp.Dispose()
                                End If
                            End If

                            'SafeclickL
                            If xMaxQuerSchieneZugesaegt <> xMaxQuerSchiene Then
                                Dim gp As New GraphicsPath
                                Dim listePoints As New List(Of PointF)
                                listePoints.Add(New PointF(xMaxQuerSchieneZugesaegt - kleinerAbstandZurSchiene, yMittelpunktQuerschiene - maxSchienenverbinderBreite))
                                listePoints.Add(New PointF(xMaxQuerSchieneZugesaegt + kleinerAbstandZurSchiene, yMittelpunktQuerschiene - maxSchienenverbinderBreite))
                                listePoints.Add(New PointF(xMaxQuerSchieneZugesaegt + kleinerAbstandZurSchiene, yMittelpunktQuerschiene + maxSchienenverbinderBreite))
                                listePoints.Add(New PointF(xMaxQuerSchieneZugesaegt - kleinerAbstandZurSchiene, yMittelpunktQuerschiene + maxSchienenverbinderBreite))
                                gp.AddPolygon(listePoints.ToArray)

                                Dim listePointsLaenglicherSteg As New List(Of PointF)
                                listePointsLaenglicherSteg.Add(New PointF(xMaxQuerSchieneZugesaegt - kleinerAbstandZurSchiene, yMittelpunktQuerschiene - maxSchienenverbinderBreite))
                                listePointsLaenglicherSteg.Add(New PointF(xMaxQuerSchieneZugesaegt - kleinerAbstandZurSchiene, yMittelpunktQuerschiene - maxSchienenverbinderBreite))
                                listePointsLaenglicherSteg.Add(New PointF(xMaxQuerSchieneZugesaegt + kleinerAbstandZurSchiene, yMittelpunktQuerschiene + maxSchienenverbinderBreite))
                                listePointsLaenglicherSteg.Add(New PointF(xMaxQuerSchieneZugesaegt + kleinerAbstandZurSchiene, yMittelpunktQuerschiene + maxSchienenverbinderBreite))
                                gp.AddPolygon(listePointsLaenglicherSteg.ToArray)

                                Dim listePointsLaenglicherSteg2 As New List(Of PointF)
                                listePointsLaenglicherSteg2.Add(New PointF(xMaxQuerSchieneZugesaegt + kleinerAbstandZurSchiene, yMittelpunktQuerschiene - maxSchienenverbinderBreite))
                                listePointsLaenglicherSteg2.Add(New PointF(xMaxQuerSchieneZugesaegt + kleinerAbstandZurSchiene, yMittelpunktQuerschiene - maxSchienenverbinderBreite))
                                listePointsLaenglicherSteg2.Add(New PointF(xMaxQuerSchieneZugesaegt - kleinerAbstandZurSchiene, yMittelpunktQuerschiene + maxSchienenverbinderBreite))
                                listePointsLaenglicherSteg2.Add(New PointF(xMaxQuerSchieneZugesaegt - kleinerAbstandZurSchiene, yMittelpunktQuerschiene + maxSchienenverbinderBreite))
                                gp.AddPolygon(listePointsLaenglicherSteg2.ToArray)

                                Dim doppelt As Boolean = False
                                For Each gpExist As GraphicsPath In listeClicks
                                    For Pos As Integer = 0 To gpExist.PathPoints.Length - 1
                                        If gpExist.PathPoints(Pos) = gp.PathPoints(Pos) Then
                                            doppelt = True
                                        End If
                                    Next
                                Next
                                If Not doppelt Then
                                    listeClicks.Add(gp)
                                Else
                                    gp.Dispose()
                                End If
                            End If
                        End If
                    End If
                Next
            Next

            Return listeClicks
        End Function

        ''' <summary>
        ''' Puts a circle at each place where a rail and a crossrail cross. Every rail is tested
        ''' against every crossrail, so the result can hold up to one circle per pair, and no
        ''' duplicate filtering is done.
        ''' </summary>
        Public Function getListeSafeClickGraphicsPath(listeSchienen As List(Of GraphicsPath), listeQuerschienen As List(Of GraphicsPath)) As List(Of GraphicsPath)
            Dim listeSafeClickGraphicsPath As New List(Of GraphicsPath)

            For Each gpSchiene As GraphicsPath In listeSchienen
                Dim xSchiene As Single = 0
                Dim yMaxSchiene As Single = Single.MinValue
                Dim yMinSchiene As Single = Single.MaxValue
                For Each pkt As PointF In gpSchiene.PathPoints
                    ' The X of the last point is kept, which treats the rail as a line of constant
                    ' x. The y range is tracked across all points.
                    xSchiene = pkt.X
                    If yMaxSchiene < pkt.Y Then yMaxSchiene = pkt.Y
                    If yMinSchiene > pkt.Y Then yMinSchiene = pkt.Y
                Next
                For Each gpQuerschiene As GraphicsPath In listeQuerschienen
                    Dim yQuerschiene As Single = 0
                    Dim xMaxQuerschiene As Single = Single.MinValue
                    Dim xMinQuerschiene As Single = Single.MaxValue
                    For Each pkt As PointF In gpQuerschiene.PathPoints
                        ' Likewise the Y of the last point is kept, treating the crossrail as a
                        ' line of constant y with its full x range tracked.
                        yQuerschiene = pkt.Y
                        If xMaxQuerschiene < pkt.X Then xMaxQuerschiene = pkt.X
                        If xMinQuerschiene > pkt.X Then xMinQuerschiene = pkt.X
                    Next
                    ' The rail's x must fall within the crossrail's x range exactly. The
                    ' crossrail's y may lie up to 0.01 outside the rail's y range. Example: rail
                    ' at x 2 spanning y 0 to 5, crossrail at y 5.005 spanning x 0 to 4, passes
                    ' because 5.005 <= 5.01. An empty path leaves its extremes at the sentinels
                    ' and never passes.
                    If xSchiene >= xMinQuerschiene AndAlso xSchiene <= xMaxQuerschiene AndAlso yQuerschiene + 0.01 >= yMinSchiene AndAlso yQuerschiene <= yMaxSchiene + 0.01 Then
                        Dim neuerGP As New GraphicsPath
                        Dim punktRadius As Single = 0.1
                        ' AddEllipse takes a bounding box, so punktRadius acts as the diameter.
                        ' Example: a crossing at (2, 5) gives a box from (1.95, 4.95) with side
                        ' 0.1.
                        neuerGP.AddEllipse(xSchiene - punktRadius / 2, yQuerschiene - punktRadius / 2, punktRadius, punktRadius)
                        listeSafeClickGraphicsPath.Add(neuerGP)
                    End If
                Next
            Next

            Return listeSafeClickGraphicsPath

        End Function

        ''' <summary>
        ''' Returns one circle for each roof hook point whose flag is set, skipping unset points.
        ''' The result is empty when no flag is set.
        ''' </summary>
        Public Function getListeDachhakenGraphicsPath(arrDachhakenPunkte() As PointF, arrDachhakenPunkteGesetzt() As Boolean) As List(Of GraphicsPath)
            Dim listeRueckgabe As New List(Of GraphicsPath)

            For i = 0 To arrDachhakenPunkte.Length - 1
                ' The flag array is read at the same index as the point array, so it must be at
                ' least as long. Otherwise indexing it throws.
                If arrDachhakenPunkteGesetzt(i) Then
                    Dim neuerGP As New GraphicsPath
                    Dim punktRadius As Single = 0.2
                    ' Worked example: a point at (3, 4) gives a box from (2.9, 3.9) with side 0.2,
                    ' so the circle has diameter 0.2, twice the size of the crossing circles.
                    neuerGP.AddEllipse(arrDachhakenPunkte(i).X - punktRadius / 2, arrDachhakenPunkte(i).Y - punktRadius / 2, punktRadius, punktRadius)
                    listeRueckgabe.Add(neuerGP)
                End If
            Next

            Return listeRueckgabe
        End Function

        ''' <summary>
        ''' Computes the cut list for the given crossrails. It uses the crossrail profile of this
        ''' system and passes the stock-length flag through unchanged.
        ''' </summary>
        Public Function getListeQuerschienenZugesaegt(p_ListeQuerschienen As List(Of Galnelio.Dachzeichnung.Data.Rail), p_NurStangenWare As Boolean) As List(Of Galnelio.Dachzeichnung.Data.Rail)
            ' CType throws an InvalidCastException if the profile object cannot be converted to a
            ' rail article. The same object is then passed to both calls below, with
            ' fuelleVerfuegbareSchienen running before the cut computation.
            Dim querSchiene As Global.Calnovia.Artikel.Schiene = CType(getQuerProfil(), Global.Calnovia.Artikel.Schiene)
            fuelleVerfuegbareSchienen(querSchiene)
            Return berechneListeDachzeichnungItemZugesaegt(p_ListeQuerschienen, True, querSchiene, p_NurStangenWare)
        End Function

    End Class

End Namespace
