Imports System.Drawing.Drawing2D

Namespace GSysDatas
''' <summary>
''' Ein Teil der Dachkonstruktion (Sparren, Pfette oder Latte) als Vieleck, Eckpunkte in mm.
''' Ein Teil, das höher als breit ist, liegt senkrecht (Sparren), eines, das breiter als hoch ist,
''' waagerecht (Pfette).
''' </summary>
Public Class DachKonstruktionGSys
    Public Sub New(ByVal p_ListeEckpunkte_mm As List(Of PunktGSys))
        ListeEckpunkte_mm = p_ListeEckpunkte_mm
    End Sub

    Public Property ListeEckpunkte_mm As List(Of PunktGSys)

    Public Function getMinPoint() As PunktGSys
        Dim l_result As New PunktGSys(Decimal.MaxValue, Decimal.MaxValue)
        For Each eck As PunktGSys In ListeEckpunkte_mm
            l_result.X = Math.Min(l_result.X, eck.X)
            l_result.Y = Math.Min(l_result.Y, eck.Y)
        Next
        Return l_result
    End Function

    Public Function getMaxPoint() As PunktGSys
        Dim l_result As New PunktGSys(Decimal.MinValue, Decimal.MinValue)
        For Each eck As PunktGSys In ListeEckpunkte_mm
            l_result.X = Math.Max(l_result.X, eck.X)
            l_result.Y = Math.Max(l_result.Y, eck.Y)
        Next
        Return l_result
    End Function

    Public Function GetGraphicsPath_mm() As GraphicsPath
        Dim myGraphicsPath As New GraphicsPath(FillMode.Winding)
        Dim myPointList As New List(Of Drawing.PointF)
        For Each eck As PunktGSys In ListeEckpunkte_mm
            myPointList.Add(New Drawing.PointF(CType(eck.X, Single), CType(eck.Y, Single)))
        Next
        myGraphicsPath.AddPolygon(myPointList.ToArray)
        Return myGraphicsPath
    End Function

    Public Function IstVertikal() As Boolean
        Return getMaxPoint.Y - getMinPoint.Y > getMaxPoint.X - getMinPoint.X
    End Function

    Public Function istHorizontal() As Boolean
        Return getMaxPoint.X - getMinPoint.X > getMaxPoint.Y - getMinPoint.Y
    End Function

    ''' <summary>
    ''' Mittellinie entlang der langen Seite, von der kleineren zur größeren Koordinate.
    ''' </summary>
    Public Function toLine() As Line
        Dim myMin As PunktGSys = getMinPoint()
        Dim myMax As PunktGSys = getMaxPoint()
        If IstVertikal() Then
            Return New Line(New PunktGSys((myMin.X + myMax.X) / 2, myMin.Y), New PunktGSys((myMin.X + myMax.X) / 2, myMax.Y))
        End If
        Return New Line(New PunktGSys(myMin.X, (myMin.Y + myMax.Y) / 2), New PunktGSys(myMax.X, (myMin.Y + myMax.Y) / 2))
    End Function

End Class
End Namespace
