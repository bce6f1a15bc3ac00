' Maps sun elevation angles to colours and draws the whole 0 to 90 degree range as a horizontal
' colour bar. The shared getColor function either defers to a caller-installed delegate or walks a
' six-segment ramp: green, cyan, blue, magenta, red, black. DoPaint renders one strip per degree
' into an offscreen bitmap and swaps it in as the control's background image. Resize, visibility,
' enabled and parent changes all trigger a full repaint.
Option Explicit On
Option Strict On

Partial Public Class Farbskala
    Inherits System.Windows.Forms.UserControl

    Public Const MinimumSunHeight As Double = 0
    Public Const MaximumSunHeight As Double = 90


    ''' <summary>
    ''' Funktion zur Umsetzung von Winkeln der Sonnenhöhe in Farben
    ''' </summary>
    ''' <param name="p_Value">zu überprüfende Sonnenhöhe</param>
    ''' <param name="p_Minimum">vom Anwender definierte untere Grenze</param>
    ''' <param name="p_Maximum">vom Anwender definierte obere Grenze</param>
    Public Delegate Function colorTransformer(ByVal p_Value As Double, ByVal p_Minimum As Double, ByVal p_Maximum As Double) As Color
    ''' <summary>
    ''' Shared across all instances. Once set, getColor returns the delegate's result for every
    ''' call, including the strips DoPaint draws.
    ''' </summary>
    Public Shared m_funcColorTransformer As colorTransformer = Nothing

    ''' <summary>
    ''' Reußennabbildung der Winkel auf die 6 Grundfarben RGB und deren Überblendung
    ''' pro Farbe 255 Farbstufen
    ''' </summary>
    Public Shared Function getColor(ByVal p_Value As Double, ByVal p_Minimum As Double, ByVal p_Maximum As Double) As Color
        Dim R As Integer
        Dim G As Integer
        Dim B As Integer
        Const alpha As Integer = 255

        Dim m As Double
        Dim vmin As Double
        Dim vmax As Double
        Dim dv As Double
        Dim v As Double


        If Not Farbskala.m_funcColorTransformer Is Nothing Then
            ' Anwendervorgabe
            Return Farbskala.m_funcColorTransformer(p_Value, p_Minimum, p_Maximum)
        End If

        R = 0
        B = 0
        G = 0

        vmin = Farbskala.MinimumSunHeight
        vmax = Farbskala.MaximumSunHeight
        dv = (Farbskala.MaximumSunHeight - Farbskala.MinimumSunHeight) / 6

        ' Any range with maximum not above minimum falls back to 0..90. For example, getColor(30,
        ' 50, 50) uses dv = 15.
        If p_Maximum > p_Minimum Then
            vmin = p_Minimum
            vmax = p_Maximum
            dv = (p_Maximum - p_Minimum) / 6
        End If

        ' Slope of 255 colour steps per segment. With the range 0..90, dv = 15 and m = 17. A value
        ' of 20 lies in the second segment (15..30), so B = round(17 * 5) = 85, giving (0, 255,
        ' 85).
        m = 255 / dv
        v = p_Value

        ' Adjacent segments share their boundary values. The earlier ElseIf wins, but both
        ' formulas give the same colour there, e.g. pure green at 15. Values outside vmin..vmax
        ' fall to the final Else and become black.
        If (v >= vmin) AndAlso (v <= (vmin + 1 * dv)) Then

            R = CInt(Math.Round(255 - (m * (p_Value - vmin))))
            G = 255
            B = 0

        ElseIf (v >= (vmin + 1 * dv)) AndAlso (v <= (vmin + 2 * dv)) Then

            R = 0
            G = 255
            B = CInt(Math.Round(m * (p_Value - (vmin + 1 * dv))))

        ElseIf (v >= (vmin + 2 * dv)) AndAlso (v <= (vmin + 3 * dv)) Then

            R = 0
            G = CInt(Math.Round(255 - (m * (p_Value - (vmin + 2 * dv)))))
            B = 255

        ElseIf (v >= (vmin + 3 * dv)) AndAlso (v <= (vmin + 4 * dv)) Then

            R = CInt(Math.Round(m * (p_Value - (vmin + 3 * dv))))
            G = 0
            B = 255

        ElseIf (v >= (vmin + 4 * dv)) AndAlso (v <= (vmin + 5 * dv)) Then

            R = 255
            G = 0
            B = CInt(Math.Round(255 - (m * (p_Value - (vmin + 4 * dv)))))

        ElseIf (v >= (vmin + 5 * dv)) AndAlso (v <= (vmin + 6 * dv)) Then

            ' The last segment fades red to black, so vmax itself also yields black.
            R = CInt(Math.Round(255 - (m * (p_Value - (vmin + 5 * dv)))))
            G = 0
            B = 0

        Else

            R = 0
            G = 0
            B = 0

        End If

        Return Color.FromArgb(alpha, R, G, B)
    End Function


    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
    End Sub


    Public Sub DoPaint()

        ' A zero-sized Bitmap would throw, so minimised or collapsed controls skip painting.
        If (Me.Width <= 0) OrElse (Me.Height <= 0) Then
            Return
        End If
        Dim bitBuffer As Bitmap
        Dim gpxBuffer As Graphics
        Dim dValue As Double
        Dim dWidthPerUnit As Double
        Dim dLeft As Double

        'init
        bitBuffer = New Bitmap(Me.Width, Me.Height)
        gpxBuffer = Graphics.FromImage(bitBuffer)

        ' Pixels per degree. A width of 180 gives 2 px per degree.
        dWidthPerUnit = Me.Width / Farbskala.MaximumSunHeight
        If dWidthPerUnit <= 0 Then
            ' Skala darf nicht abgewertet werden.
            dWidthPerUnit = 1
        End If

        'workhorse: plot the rectangles
        dLeft = 0
        ' The counter runs in pixels, so dValue / dWidthPerUnit recovers the degree. With width
        ' 180, 2-px strips are drawn for 0, 1, ..., 90 degrees.
        For dValue = 0 To Farbskala.MaximumSunHeight * dWidthPerUnit Step dWidthPerUnit
            Using brushStrip As New SolidBrush(getColor(dValue / dWidthPerUnit, Farbskala.MinimumSunHeight, Farbskala.MaximumSunHeight))
                gpxBuffer.FillRectangle(brushStrip, New RectangleF(CSng(dLeft), 0, CSng(dWidthPerUnit), Me.Height))
            End Using

            dLeft += dWidthPerUnit
        Next

        ' letzte Farbe.. Wert kann derart nicht erreicht werden
        If dLeft < Me.Width Then
            Using brushLast As New SolidBrush(getColor(Farbskala.MaximumSunHeight, Farbskala.MinimumSunHeight, Farbskala.MaximumSunHeight))
                gpxBuffer.FillRectangle(brushLast, New RectangleF(CSng(dLeft), 0, CSng(Me.Width - dLeft), Me.Height))
            End Using
        End If

        gpxBuffer.Dispose()

        ' The old image is disposed only after replacement, so the control never holds a disposed
        ' background.
        Dim imgOld As Image = Me.BackgroundImage
        Me.BackgroundImage = bitBuffer
        If imgOld IsNot Nothing Then
            imgOld.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' Each of these handlers rebuilds the bitmap from scratch via DoPaint.
    ''' </summary>
    Private Sub Farbskala_EnabledChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.EnabledChanged
        Me.DoPaint()
    End Sub


    Private Sub Farbskala_ParentChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.ParentChanged
        Me.DoPaint()
    End Sub

    Private Sub Farbskala_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Resize
        Me.DoPaint()
    End Sub

    Private Sub Farbskala_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.VisibleChanged
        Me.DoPaint()
    End Sub

End Class
