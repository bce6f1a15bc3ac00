' Extension methods that read a Rail's corner list (metres from the lower left) as a box and turn
' it into mounting-system data. getMinPoint_m and getMaxPoint_m give that box's corners, one
' coordinate at a time. toLine and both lengthening methods build on them: toLine draws the rail's
' centre line, and the lengthening methods move one edge of the box. The lengthening methods
' assign a new list, so the rail's old corner list is left unchanged.
Option Strict On

Imports System.Runtime.CompilerServices
Imports Galnelio.Dachzeichnung.Data

Namespace Dachzeichnungselemente
    ''' <summary>
    ''' Members of Galnelio.Dachzeichnung.Data.Rail that work with the GSysDatas types of this part.
    ''' </summary>
    Public Module RailGSys

        ''' <summary>
        ''' Corners (1, 0.8), (4.5, 0.8), (4.5, 0.84) and (1, 0.84) form a horizontal rail, so the
        ''' line runs from (1, 0.82) to (4.5, 0.82).
        ''' </summary>
        <Extension()> Public Function toLine(p_Rail As Rail) As GSysDatas.Line
            Dim maxPoint_m As GSysDatas.PunktGSys
            Dim minPoint_m As GSysDatas.PunktGSys

            minPoint_m = p_Rail.getMinPoint_m()
            maxPoint_m = p_Rail.getMaxPoint_m()

            'Zeichne Senkrechte Linie
            If p_Rail.IstVertikal() Then
                ' The vertical test comes first, so it wins if a rail passes both tests. The line
                ' runs at the middle X from the lowest to the highest Y.
                Return New GSysDatas.Line(New GSysDatas.PunktGSys((minPoint_m.X + maxPoint_m.X) / 2, minPoint_m.Y), New GSysDatas.PunktGSys((minPoint_m.X + maxPoint_m.X) / 2, maxPoint_m.Y))
            End If

            'Zeichne Waagerechte Linie
            If p_Rail.istHorizontal() Then
                Return New GSysDatas.Line(New GSysDatas.PunktGSys(minPoint_m.X, (minPoint_m.Y + maxPoint_m.Y) / 2), New GSysDatas.PunktGSys(maxPoint_m.X, (minPoint_m.Y + maxPoint_m.Y) / 2))
            End If

            ' A rail that passes neither test gets a zero-length line at the origin.
            Return New GSysDatas.Line(New GSysDatas.PunktGSys(0, 0), New GSysDatas.PunktGSys(0, 0))

        End Function

        <Extension()> Public Function getMinPoint_m(p_Rail As Rail) As GSysDatas.PunktGSys
            Dim minPointSoFar As GSysDatas.PunktGSys

            ' Starting at Decimal.MaxValue lets the first corner set both coordinates. With no
            ' corners, the point stays at MaxValue. X and Y come from the smallest of each, so
            ' they can come from different corners.
            minPointSoFar = New GSysDatas.PunktGSys(Decimal.MaxValue, Decimal.MaxValue)
            For Each pointBreamEnde In p_Rail.ListeEckpunkteVonLinksUnten_m
                minPointSoFar.X = CDec(Math.Min(minPointSoFar.X, pointBreamEnde.X))
                minPointSoFar.Y = CDec(Math.Min(minPointSoFar.Y, pointBreamEnde.Y))
            Next

            Return minPointSoFar
        End Function

        <Extension()> Public Function getMaxPoint_m(p_Rail As Rail) As GSysDatas.PunktGSys
            Dim maxPointSoFar As GSysDatas.PunktGSys

            ' Starts at Decimal.MinValue, the mirror of getMinPoint_m.
            maxPointSoFar = New GSysDatas.PunktGSys(Decimal.MinValue, Decimal.MinValue)
            For Each pointBreamEnde In p_Rail.ListeEckpunkteVonLinksUnten_m
                maxPointSoFar.X = CDec(Math.Max(maxPointSoFar.X, pointBreamEnde.X))
                maxPointSoFar.Y = CDec(Math.Max(maxPointSoFar.Y, pointBreamEnde.Y))
            Next

            Return maxPointSoFar
        End Function

        <Extension()> Public Sub verlaengerVertikaleSchiene(p_Rail As Rail, p_verlaengerung_m As Decimal)
            If (p_Rail.ListeEckpunkteVonLinksUnten_m Is Nothing OrElse p_Rail.ListeEckpunkteVonLinksUnten_m.Count = 0) Then Return

            Dim newListeEckpunkteVonLinksUnten_m As New List(Of PointF)
            Dim minY As Decimal
            minY = p_Rail.getMinPoint_m.Y
            For Each Point As PointF In p_Rail.ListeEckpunkteVonLinksUnten_m
                ' Every corner on the lowest Y is moved by p_verlaengerung_m in Y. With corners at
                ' Y 1 and 3 and a value of 0.5, the lower corners move to 1.5.
                If Point.Y = minY Then
                    newListeEckpunkteVonLinksUnten_m.Add(New PointF(Point.X, Point.Y + Convert.ToSingle(p_verlaengerung_m)))
                Else
                    newListeEckpunkteVonLinksUnten_m.Add(Point)
                End If
            Next
            p_Rail.ListeEckpunkteVonLinksUnten_m = newListeEckpunkteVonLinksUnten_m
        End Sub

        <Extension()> Public Sub verlaengerHorizontaleSchiene(p_Rail As Rail, p_verlaengerung_m As Decimal)
            If (p_Rail.ListeEckpunkteVonLinksUnten_m Is Nothing OrElse p_Rail.ListeEckpunkteVonLinksUnten_m.Count = 0) Then Return

            Dim newListeEckpunkteVonLinksUnten_m As New List(Of PointF)
            Dim maxX As Decimal
            maxX = p_Rail.getMaxPoint_m.X
            For Each Point As PointF In p_Rail.ListeEckpunkteVonLinksUnten_m
                ' Every corner on the largest X is moved right by the value. A right edge at 4.5
                ' with 0.2 ends at 4.7.
                If Point.X = maxX Then
                    newListeEckpunkteVonLinksUnten_m.Add(New PointF(Point.X + Convert.ToSingle(p_verlaengerung_m), Point.Y))
                Else
                    newListeEckpunkteVonLinksUnten_m.Add(Point)
                End If
            Next
            p_Rail.ListeEckpunkteVonLinksUnten_m = newListeEckpunkteVonLinksUnten_m
        End Sub

    End Module
End Namespace
