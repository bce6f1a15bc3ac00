' Represents a segment between two PunktGSys points and provides 2D geometry on it: slope and
' y-intercept, length, midpoint, point-on-segment tests, containment, perpendicular offsets, and
' intersections with other segments, triangle edges and rectangle edges. The endpoints are held by
' reference, so the constructor keeps the caller's point objects, and sortPoints, reached through
' containsLine, changes their coordinates in place. There are three intersection routines.
' intersection uses the two-point determinant formula with a 0.5 distance tolerance, and
' getSchnittpunktOnlyOnLine narrows its result with CheckIfOnLine's 1e-10 tolerance.
' getSchnittpunkt(Line) works from slope and y-intercept with exact endpoint range checks, and the
' triangle and rectangle overloads call it.
Imports Galnelio.Gestellsystem.GSysDatas
Imports Galnelio.Gestellsystem.GSysDatasTRI

Namespace GSysDatas

    Public Class Line

        Private m_startpunkt As PunktGSys
        Private m_endpunkt As PunktGSys

        Public Property StartPunkt As PunktGSys
            Get
                Return m_startpunkt
            End Get
            Set(value As PunktGSys)
                m_startpunkt = value
            End Set
        End Property

        Public Property EndPunkt As PunktGSys
            Get
                Return m_endpunkt
            End Get
            Set(value As PunktGSys)
                m_endpunkt = value
            End Set
        End Property

        ''' <summary>
        ''' Stores the given point objects themselves, so later changes to them, including swaps by
        ''' sortPoints, are seen by both this line and the caller.
        ''' </summary>
        Public Sub New(ByVal pStartPunkt As PunktGSys, ByVal pEndPunkt As PunktGSys)
            Me.StartPunkt = pStartPunkt
            Me.EndPunkt = pEndPunkt
        End Sub

        Public Sub New()
            Me.StartPunkt = New PunktGSys()
            Me.EndPunkt = New PunktGSys()
        End Sub


        ''' <summary>
        ''' True when one line is vertical (equal X) and the other horizontal (equal Y); a line that
        ''' is neither gives False. Only orientation is tested: no other coordinates are compared,
        ''' and a zero-length Me counts as vertical.
        ''' </summary>
        Public Function intersects(ByVal pLine As Line) As Boolean

            If Me.StartPunkt.X = Me.EndPunkt.X Then
                If pLine.StartPunkt.Y <> pLine.EndPunkt.Y Then
                    Return False
                End If

            ElseIf Me.StartPunkt.Y = Me.EndPunkt.Y Then
                If pLine.StartPunkt.X <> pLine.EndPunkt.X Then
                    Return False
                End If

            Else
                Return False
            End If

            Return True

        End Function

        Public Function intersection(ByVal pLine As Line) As PunktGSys
            Try
                ' Intersection of the two infinite lines by the determinant formula; the shared
                ' denominator is zero for parallel or coincident lines. Example: Me (0,0)-(10,0)
                ' and pLine (5,-5)-(5,5) give numerator 500 over denominator 100, so x = 5, and
                ' the y numerator is 0, so y = 0.
                Dim schnittx = ((((Me.StartPunkt.X * Me.EndPunkt.Y) - (Me.StartPunkt.Y * Me.EndPunkt.X)) * (pLine.StartPunkt.X - pLine.EndPunkt.X)) - ((Me.StartPunkt.X - Me.EndPunkt.X) * ((pLine.StartPunkt.X * pLine.EndPunkt.Y) - (pLine.StartPunkt.Y * pLine.EndPunkt.X)))) / (((Me.StartPunkt.X - Me.EndPunkt.X) * (pLine.StartPunkt.Y - pLine.EndPunkt.Y)) - ((Me.StartPunkt.Y - Me.EndPunkt.Y) * (pLine.StartPunkt.X - pLine.EndPunkt.X)))
                Dim schnitty = ((((Me.StartPunkt.X * Me.EndPunkt.Y) - (Me.StartPunkt.Y * Me.EndPunkt.X)) * (pLine.StartPunkt.Y - pLine.EndPunkt.Y)) - ((Me.StartPunkt.Y - Me.EndPunkt.Y) * ((pLine.StartPunkt.X * pLine.EndPunkt.Y) - (pLine.StartPunkt.Y * pLine.EndPunkt.X)))) / (((Me.StartPunkt.X - Me.EndPunkt.X) * (pLine.StartPunkt.Y - pLine.EndPunkt.Y)) - ((Me.StartPunkt.Y - Me.EndPunkt.Y) * (pLine.StartPunkt.X - pLine.EndPunkt.X)))

                Dim schnittPunkt = New PunktGSys(schnittx, schnitty)

                ' A point lies on a segment when start-to-point plus point-to-end equals the
                ' segment length, since any point off the segment makes the sum larger. Both
                ' segments must pass with a slack of 0.5 coordinate units, so points slightly
                ' beyond an end are still accepted.
                If Math.Abs(((getDistance(Me.StartPunkt, schnittPunkt) + getDistance(schnittPunkt, Me.EndPunkt)) - getDistance(Me.StartPunkt, Me.EndPunkt))) <= 0.5 AndAlso
                    Math.Abs(((getDistance(pLine.StartPunkt, schnittPunkt) + getDistance(schnittPunkt, pLine.EndPunkt)) - getDistance(pLine.StartPunkt, pLine.EndPunkt))) <= 0.5 Then
                    Return schnittPunkt
                Else
                    Return Nothing
                End If

            Catch ex As Exception
                Return Nothing
            End Try

        End Function

        ''' <summary>
        ''' Accepts intersection's result only if it also passes CheckIfOnLine on both lines, whose
        ''' 1e-10 tolerance is far tighter than the 0.5 used inside intersection.
        ''' </summary>
        Public Function getSchnittpunktOnlyOnLine(ByVal p_Line As Line) As PunktGSys
            Dim schnittPunkt = Me.intersection(p_Line)

            If schnittPunkt Is Nothing Then
                Return Nothing
            End If

            If p_Line.CheckIfOnLine(schnittPunkt) = False Then
                Return Nothing
            End If
            If Me.CheckIfOnLine(schnittPunkt) = False Then
                Return Nothing
            End If

            Return schnittPunkt
        End Function

        ''' <summary>
        ''' Euclidean distance, computed in Double by Math.Pow and Math.Sqrt and converted to
        ''' Decimal on return.
        ''' </summary>
        Private Function getDistance(ByVal pA As PunktGSys, ByVal pB As PunktGSys) As Decimal
            Dim Radius = Math.Sqrt((Math.Pow((pA.Y - pB.Y), 2)) + (Math.Pow((pA.X - pB.X), 2)))
            Return Radius
        End Function

        ''' <summary>
        ''' Slope as rise over run. A vertical line returns 0, the same as a horizontal one, so
        ''' callers that must tell them apart test X equality themselves. Example: (0,0)-(2,4) gives
        ''' (0-4)/(0-2) = 2.
        ''' </summary>
        Public Function getSteigung() As Decimal
            Dim xs = m_startpunkt.X
            Dim xe = m_endpunkt.X
            Dim ys = m_startpunkt.Y
            Dim ye = m_endpunkt.Y

            If (xs - xe) = 0 Then
                Return 0
            Else
                Return (ys - ye) / (xs - xe)
            End If
        End Function

        ''' <summary>
        ''' The y-intercept b of y = m·x + b, taken from the two endpoints; 0 for a vertical line.
        ''' Example: (1,3)-(3,7) gives (3·3 − 1·7)/(3 − 1) = 1, matching slope 2 through (1,3).
        ''' </summary>
        Public Function getYachsenSchnitt() As Decimal
            Dim xs = m_startpunkt.X
            Dim xe = m_endpunkt.X
            Dim ys = m_startpunkt.Y
            Dim ye = m_endpunkt.Y

            If (xe - xs) = 0 Then
                Return 0
            Else
                Dim yachsenSchnitt As Decimal = (xe * ys - xs * ye) / (xe - xs)
                Return yachsenSchnitt
            End If
        End Function

        ''' <summary>
        ''' Tests this segment against the triangle edges AB, BC and CA via getSchnittpunkt(Line)
        ''' and collects the hits in edge order. Range checks there are inclusive, so a crossing at
        ''' a vertex can add the same point for both edges meeting there; duplicates are kept.
        ''' </summary>
        Public Function getSchnittpunkt(p_Dreieck As DreieckGSys) As List(Of PunktGSys)
            Dim liste As New List(Of PunktGSys)
            liste.Clear()

            Dim lineAB = New Line(p_Dreieck.PunktA, p_Dreieck.PunktB)
            Dim lineBC = New Line(p_Dreieck.PunktB, p_Dreieck.PunktC)
            Dim lineCA = New Line(p_Dreieck.PunktC, p_Dreieck.PunktA)

            Dim punkt = Me.getSchnittpunkt(lineAB)
            If Not punkt Is Nothing Then
                liste.Add(punkt)
            End If
            punkt = Me.getSchnittpunkt(lineBC)
            If Not punkt Is Nothing Then
                liste.Add(punkt)
            End If
            punkt = Me.getSchnittpunkt(lineCA)
            If Not punkt Is Nothing Then
                liste.Add(punkt)
            End If

            Return liste

        End Function

        ''' <summary>
        ''' Same as the triangle overload, using the four edges AB, BC, CD and DA, giving zero to
        ''' four points.
        ''' </summary>
        Public Function getSchnittpunkte(p_Viereck As RechteckGSys) As List(Of PunktGSys)
            Dim liste As New List(Of PunktGSys)
            liste.Clear()

            Dim lineAB = New Line(p_Viereck.PunktA, p_Viereck.PunktB)
            Dim lineBC = New Line(p_Viereck.PunktB, p_Viereck.PunktC)
            Dim lineCD = New Line(p_Viereck.PunktC, p_Viereck.PunktD)
            Dim lineDA = New Line(p_Viereck.PunktD, p_Viereck.PunktA)

            Dim punkt = Me.getSchnittpunkt(lineAB)
            If Not punkt Is Nothing Then
                liste.Add(punkt)
            End If
            punkt = Me.getSchnittpunkt(lineBC)
            If Not punkt Is Nothing Then
                liste.Add(punkt)
            End If
            punkt = Me.getSchnittpunkt(lineCD)
            If Not punkt Is Nothing Then
                liste.Add(punkt)
            End If
            punkt = Me.getSchnittpunkt(lineDA)
            If Not punkt Is Nothing Then
                liste.Add(punkt)
            End If

            Return liste

        End Function


        ''' <summary>
        ''' Intersects this segment with p_Linie via slope-intercept forms; index 1 belongs to
        ''' p_Linie and 2 to Me. Returns Nothing for parallel or collinear lines, for two vertical
        ''' lines, and when the crossing lies outside either segment.
        ''' </summary>
        Public Function getSchnittpunkt(p_Linie As Line) As PunktGSys
            ' A vertical line has no slope (Nothing), which the branches below handle.
            Dim steigung1 As Object = If(p_Linie.StartPunkt.X = p_Linie.EndPunkt.X, Nothing, CObj(p_Linie.getSteigung()))
            Dim steigung2 As Object = If(Me.StartPunkt.X = Me.EndPunkt.X, Nothing, CObj(Me.getSteigung()))
            Dim yachsenSchnitt1 = p_Linie.getYachsenSchnitt()
            Dim yachsenSchnitt2 = Me.getYachsenSchnitt()

            ' ySteigung holds the numeric slope with 0 for vertical; the Nothing test on
            ' steigung1/2 still tells vertical from horizontal.
            Dim ySteigung1 As Decimal = 0
            If steigung1 IsNot Nothing Then
                ySteigung1 = steigung1
            End If

            Dim ySteigung2 As Decimal = 0
            If steigung2 IsNot Nothing Then
                ySteigung2 = steigung2
            End If

            ' Equal finite slopes mean parallel lines. Both the distinct-intercept case and the
            ' coincident case return Nothing, so overlapping collinear segments report no point.
            If ySteigung1 = ySteigung2 AndAlso Not yachsenSchnitt1 = yachsenSchnitt2 AndAlso Not steigung1 Is Nothing AndAlso Not steigung2 Is Nothing Then
                Return Nothing
            ElseIf ySteigung1 = ySteigung2 AndAlso yachsenSchnitt1 = yachsenSchnitt2 AndAlso Not steigung1 Is Nothing AndAlso Not steigung2 Is Nothing Then
                Return Nothing
            Else
                Dim schnittPunkt As New PunktGSys()

                ' With exactly one vertical line, the crossing's X is that line's X and its Y
                ' comes from the other line's equation.
                If steigung1 Is Nothing OrElse steigung2 Is Nothing Then
                    If steigung1 Is Nothing AndAlso steigung2 Is Nothing Then
                        Return Nothing
                    ElseIf steigung1 Is Nothing Then
                        schnittPunkt.X = p_Linie.StartPunkt.X
                        schnittPunkt.Y = ySteigung2 * schnittPunkt.X + yachsenSchnitt2
                    Else
                        schnittPunkt.X = Me.StartPunkt.X
                        schnittPunkt.Y = ySteigung1 * schnittPunkt.X + yachsenSchnitt1
                    End If

                Else
                    ' Slopes differing by less than 1e-14 are treated as parallel, because
                    ' dividing by that difference would give a huge or meaningless point.
                    If (ySteigung1 - ySteigung2) < 0.00000000000001 AndAlso (ySteigung1 - ySteigung2) > -0.00000000000001 Then
                        Return Nothing
                    End If
                    ' Solves m1·x + b1 = m2·x + b2. Example: Me (0,0)-(4,4) has m2 = 1 and b2 = 0,
                    ' and p_Linie (0,4)-(4,0) has m1 = -1 and b1 = 4. So x = (0−4)/(−1−1) = 2 and
                    ' y = (0·(−1) − 4·1)/(−2) = 2.
                    schnittPunkt.X = (yachsenSchnitt2 - yachsenSchnitt1) / (ySteigung1 - ySteigung2)
                    schnittPunkt.Y = (yachsenSchnitt2 * ySteigung1 - yachsenSchnitt1 * ySteigung2) / (ySteigung1 - ySteigung2)
                End If
                ' The point must lie within Me's extent, judged on X when Me is not vertical and
                ' on Y when it is; bounds are inclusive and exact, with no tolerance.
                Dim inRange As Boolean = False

                If Me.m_startpunkt.X < Me.m_endpunkt.X Then
                    If Me.m_startpunkt.X <= schnittPunkt.X AndAlso Me.m_endpunkt.X >= schnittPunkt.X Then
                        inRange = True
                    End If
                ElseIf Me.m_startpunkt.X > Me.m_endpunkt.X Then
                    If Me.m_startpunkt.X >= schnittPunkt.X AndAlso Me.m_endpunkt.X <= schnittPunkt.X Then
                        inRange = True
                    End If
                Else
                    If Me.m_startpunkt.Y < Me.m_endpunkt.Y Then
                        If Me.m_startpunkt.Y <= schnittPunkt.Y AndAlso Me.m_endpunkt.Y >= schnittPunkt.Y Then
                            inRange = True
                        End If
                    ElseIf Me.m_startpunkt.Y >= schnittPunkt.Y AndAlso Me.m_endpunkt.Y <= schnittPunkt.Y Then
                        inRange = True
                    End If
                End If

                ' Same inclusive extent test for p_Linie; the point is returned only when both
                ' tests pass.
                If inRange = True Then
                    If p_Linie.StartPunkt.X < p_Linie.EndPunkt.X Then
                        If p_Linie.StartPunkt.X <= schnittPunkt.X AndAlso p_Linie.EndPunkt.X >= schnittPunkt.X Then
                            Return schnittPunkt
                        End If
                    ElseIf p_Linie.StartPunkt.X > p_Linie.EndPunkt.X Then
                        If p_Linie.StartPunkt.X >= schnittPunkt.X AndAlso p_Linie.EndPunkt.X <= schnittPunkt.X Then
                            Return schnittPunkt
                        End If
                    Else
                        If p_Linie.StartPunkt.Y < p_Linie.EndPunkt.Y Then
                            If p_Linie.StartPunkt.Y <= schnittPunkt.Y AndAlso p_Linie.EndPunkt.Y >= schnittPunkt.Y Then
                                Return schnittPunkt
                            End If
                        ElseIf p_Linie.StartPunkt.Y >= schnittPunkt.Y AndAlso p_Linie.EndPunkt.Y <= schnittPunkt.Y Then
                            Return schnittPunkt
                        End If
                    End If

                End If

            End If

            Return Nothing
        End Function

        ''' <summary>
        ''' True when both ends of pLine lie on this segment and pLine is strictly shorter, so
        ''' identical segments give False. sortPoints runs first on both lines and may change the
        ''' shared point objects.
        ''' </summary>
        Public Function containsLine(ByVal pLine As Line) As Boolean
            Me.sortPoints()
            pLine.sortPoints()

            If Me.CheckIfOnLine(pLine.StartPunkt) AndAlso Me.CheckIfOnLine(pLine.EndPunkt) AndAlso pLine.getLength() < Me.getLength() Then
                Return True
            Else
                Return False
            End If

        End Function

        ''' <summary>
        ''' Mirror of containsLine, so it also reorders the points of both lines.
        ''' </summary>
        Public Function containedByLine(ByVal pLine As Line) As Boolean
            Return pLine.containsLine(Me)
        End Function

        ''' <summary>
        ''' Puts the lower Y first on vertical lines and the lower X first on horizontal ones. It
        ''' does this by swapping coordinate values inside the existing point objects rather than
        ''' the references, so every holder of those points sees the change. Other lines are left as
        ''' they are.
        ''' </summary>
        Private Sub sortPoints()
            If Me.StartPunkt.X = Me.EndPunkt.X AndAlso Me.StartPunkt.Y > Me.EndPunkt.Y Then
                Dim tmpY As Decimal = Me.StartPunkt.Y
                Me.StartPunkt.Y = Me.EndPunkt.Y
                Me.EndPunkt.Y = tmpY
            End If

            If Me.StartPunkt.Y = Me.EndPunkt.Y AndAlso Me.StartPunkt.X > Me.EndPunkt.X Then
                Dim tmpX As Decimal = Me.StartPunkt.X
                Me.StartPunkt.X = Me.EndPunkt.X
                Me.EndPunkt.X = tmpX
            End If
        End Sub

        ''' <summary>
        ''' punktGross is the endpoint with the larger X, or the larger Y when X is equal. Vertical
        ''' lines need X within 1e-10 of the start and Y inside the end range; other lines need Y
        ''' within 1e-10 of m·x + b and X inside the end range. Example: for (0,0)-(4,2), (2,1) is
        ''' on the line, while (6,3) fits the equation but fails the X range.
        ''' </summary>
        Public Function CheckIfOnLine(p_Punkt As PunktGSys) As Boolean
            Dim punktGross = Me.StartPunkt.Copy()
            Dim punktKlein = Me.EndPunkt.Copy()

            If punktGross.X < punktKlein.X Then
                punktGross = Me.EndPunkt.Copy()
                punktKlein = Me.StartPunkt.Copy()
            ElseIf punktGross.X = punktKlein.X AndAlso punktGross.Y < punktKlein.Y Then
                punktGross = Me.EndPunkt.Copy()
                punktKlein = Me.StartPunkt.Copy()
            End If

            Dim steigung = Me.getSteigung()
            Dim toleranz As Decimal = 0.0000000001D
            If punktGross.X = punktKlein.X Then
                If p_Punkt.X < StartPunkt.X - toleranz OrElse p_Punkt.X > StartPunkt.X + toleranz Then
                    Return False
                End If
                If p_Punkt.Y < punktKlein.Y OrElse p_Punkt.Y > punktGross.Y Then
                    Return False
                End If
            Else



                Dim y = p_Punkt.X * steigung + getYachsenSchnitt()

                If p_Punkt.Y < y - toleranz OrElse p_Punkt.Y > y + toleranz Then
                    Return False
                End If
                If p_Punkt.X < punktKlein.X OrElse p_Punkt.X > punktGross.X Then
                    Return False
                End If
            End If

            Return True
        End Function


        ''' <summary>
        ''' Euclidean length; (0,0)-(3,4) gives 5.
        ''' </summary>
        Public Function getLength() As Decimal
            Dim x = m_startpunkt.X - m_endpunkt.X
            Dim y = m_startpunkt.Y - m_endpunkt.Y

            Return Math.Sqrt(x * x + y * y)
        End Function

        ''' <summary>
        ''' Adds half of the start-minus-end offset to the end point. Example: (2,4)-(6,0) gives
        ''' offsets -2 and 2, so the midpoint is (4,2).
        ''' </summary>
        Public Function getMidpoint() As PunktGSys
            Dim midX = (StartPunkt.X - EndPunkt.X) / 2
            Dim midY = (StartPunkt.Y - EndPunkt.Y) / 2
            Return New PunktGSys(EndPunkt.X + midX, EndPunkt.Y + midY)
        End Function

        ''' <summary>
        ''' Returns two points at distance p_Abstand from p_Ausgangspunkt along the perpendicular to
        ''' this line, one on each side; a negative p_Abstand only swaps their order. Vertical lines
        ''' offset in X and horizontal ones in Y, while other lines go through the quadratic below.
        ''' </summary>
        Public Function getPunkteIn90GradWinkelMitAbstandZurLinie(p_Ausgangspunkt As PunktGSys, p_Abstand As Decimal) As List(Of PunktGSys)
            Dim linie = New Line(Me.StartPunkt, Me.EndPunkt)
            Dim steigung90Grad As Decimal = 0
            Dim liste As New List(Of PunktGSys)

            Dim lx As Decimal = 0
            Dim rx As Decimal = 0
            Dim ly As Decimal = 0
            Dim ry As Decimal = 0

            If linie.StartPunkt.X = linie.EndPunkt.X Then
                lx = p_Ausgangspunkt.X + p_Abstand
                rx = p_Ausgangspunkt.X - p_Abstand
                ly = p_Ausgangspunkt.Y
                ry = p_Ausgangspunkt.Y
            ElseIf linie.getSteigung() <> 0 Then
                ' Perpendicular slope −1/m; the two points lie on y = steigung90Grad·x + k through
                ' p_Ausgangspunkt.
                steigung90Grad = -1 / linie.getSteigung()


                ' Substituting that line into the circle of radius p_Abstand around
                ' p_Ausgangspunkt gives A·x² + B·x + C = 0. Algebraically pk equals
                ' 4·A·p_Abstand², so the roots are Ausgangspunkt.X ± p_Abstand/√A. Example: line
                ' (0,0)-(4,3), point (0,0) and distance 5 give A = 25/9, B = 0 and C = −25. The
                ' roots are 3 and −3, so the points are (3,−4) and (−3,4), up to Decimal rounding
                ' of −4/3.
                Dim A = steigung90Grad * steigung90Grad + 1
                Dim k = p_Ausgangspunkt.Y - steigung90Grad * p_Ausgangspunkt.X
                Dim B = 2 * steigung90Grad * (k - p_Ausgangspunkt.Y) - 2 * p_Ausgangspunkt.X
                Dim C = p_Ausgangspunkt.X * p_Ausgangspunkt.X + (k - p_Ausgangspunkt.Y) * (k - p_Ausgangspunkt.Y) - p_Abstand * p_Abstand
                Dim pk = (B * B - 4 * A * C)

                lx = (-B + Math.Sqrt(pk)) / (2 * A)
                rx = (-B - Math.Sqrt(pk)) / (2 * A)
                ly = steigung90Grad * lx + k
                ry = steigung90Grad * rx + k
            Else
                lx = p_Ausgangspunkt.X
                rx = p_Ausgangspunkt.X
                ly = p_Ausgangspunkt.Y + p_Abstand
                ry = p_Ausgangspunkt.Y - p_Abstand
            End If

            liste.Add(New PunktGSys(lx, ly))
            liste.Add(New PunktGSys(rx, ry))
            Return liste
        End Function

    End Class

End Namespace
