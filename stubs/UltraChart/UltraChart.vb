' Stand-in for Infragistics UltraChart (Infragistics.Win.UltraWinChart.UltraChart and the appearance
' classes of Infragistics.UltraChart.*), a commercial chart control that no registry serves here.
' It holds only the members that the program's pages set, and hands the chart on to
' System.Windows.Forms.DataVisualization.Charting: when the designer ends its initialisation, each
' chart area with its axes, each layer and each legend becomes a Charting area, series and legend
' (where the runtime's Charting implements them: Mono's does not, and shows the background only).
Imports System.Windows.Forms.DataVisualization
Imports Infragistics.UltraChart.Resources.Appearance
Imports Infragistics.UltraChart.Shared.Styles

Namespace Infragistics.UltraChart.Shared.Styles

    Public Enum AxisDataType
        [String]
        Numeric
    End Enum

    Public Enum AxisNumber
        X_Axis
        Y_Axis
        X2_Axis
    End Enum

    Public Enum AxisTickStyle
        Smart
    End Enum

    Public Enum ChartType
        Composite
    End Enum

    Public Enum LineCapStyle
        NoAnchor
    End Enum

    Public Enum LineDrawStyle
        Solid
        Dash
        Dot
    End Enum

    Public Enum MeasureType
        Pixels
        Percentage
    End Enum

    Public Enum PaintElementType
        None
    End Enum

    Public Enum TextOrientation
        Horizontal
    End Enum

End Namespace

Namespace Infragistics.UltraChart.Core.Layers

    Public Enum SetLabelAxisType
        Automatic
    End Enum

End Namespace

Namespace Infragistics.UltraChart.Resources.Appearance

    Public Class PaintElement
        Public Property ElementType As PaintElementType
        Public Property Fill As Color = Color.Empty
    End Class

    Public Class SeriesLabelsAppearance
        Public Property FormatString As String
        Public Property HorizontalAlign As StringAlignment
        Public Property VerticalAlign As StringAlignment
        Public Property Orientation As TextOrientation
    End Class

    Public Class AxisLabelAppearance
        Public Property Font As Font
        Public Property HorizontalAlign As StringAlignment
        Public Property VerticalAlign As StringAlignment
        Public Property ItemFormatString As String
        Public Property Orientation As TextOrientation
        Public Property Visible As Boolean = True
        Public ReadOnly Property SeriesLabels As New SeriesLabelsAppearance()
    End Class

    Public Class GridlineAppearance
        Public Property AlphaLevel As Byte = 255
        Public Property Color As Color = Color.Gray
        Public Property DrawStyle As LineDrawStyle
        Public Property Visible As Boolean

        ''' <summary>Hands the grid lines on to a Charting grid.</summary>
        Friend Sub Uebertrage(ByVal p_Grid As Charting.Grid)
            p_Grid.Enabled = Visible
            p_Grid.LineColor = Color.FromArgb(AlphaLevel, Color)
            p_Grid.LineDashStyle = If(DrawStyle = LineDrawStyle.Dot, Charting.ChartDashStyle.Dot, If(DrawStyle = LineDrawStyle.Dash, Charting.ChartDashStyle.Dash, Charting.ChartDashStyle.Solid))
        End Sub
    End Class

    Public Class AxisItem
        Public Property DataType As AxisDataType
        Public Property Extent As Integer
        Public Property Key As String
        Public Property LineThickness As Integer = 1
        Public Property OrientationType As AxisNumber
        Public Property SetLabelAxisType As Infragistics.UltraChart.Core.Layers.SetLabelAxisType
        Public Property TickmarkInterval As Double
        Public Property TickmarkStyle As AxisTickStyle
        Public Property Visible As Boolean = True
        Public ReadOnly Property Labels As New AxisLabelAppearance()
        Public ReadOnly Property MajorGridLines As New GridlineAppearance() With {.Visible = True}
        Public ReadOnly Property MinorGridLines As New GridlineAppearance()

        ''' <summary>Hands the axis on to a Charting axis: its visibility, labels, grid lines and interval.</summary>
        Friend Sub Uebertrage(ByVal p_Achse As Charting.Axis)
            p_Achse.Enabled = If(Visible, Charting.AxisEnabled.True, Charting.AxisEnabled.False)
            p_Achse.LineWidth = LineThickness
            p_Achse.LabelStyle.Enabled = Labels.Visible
            If Labels.Font IsNot Nothing Then p_Achse.LabelStyle.Font = Labels.Font
            If TickmarkInterval > 0 Then p_Achse.Interval = TickmarkInterval
            MajorGridLines.Uebertrage(p_Achse.MajorGrid)
            MinorGridLines.Uebertrage(p_Achse.MinorGrid)
        End Sub
    End Class

    Public Class BorderAppearance
        Public Property CornerRadius As Integer
        Public Property Thickness As Integer = 1
    End Class

    Public Class ChartArea
        Public Property Key As String
        Public Property Bounds As Rectangle
        Public Property BoundsMeasureType As MeasureType
        Public Property PE As PaintElement
        Public Property GridPE As PaintElement
        Public ReadOnly Property Axes As New List(Of AxisItem)
        Public ReadOnly Property Border As New BorderAppearance()
    End Class

    Public Class ChartLayerAppearance
        Public Property Key As String
        Public Property AxisXKey As String
        Public Property AxisYKey As String
        Public Property ChartAreaKey As String
        Public Property ChartType As ChartType
        Public Property SwapRowsAndColumns As Boolean
    End Class

    Public Class CompositeLegend
        Public Property Bounds As Rectangle
        Public Property BoundsMeasureType As MeasureType
        Public Property PE As PaintElement
    End Class

    Public Class ColumnAppearance
        Public Property SeriesSpacing As Integer
    End Class

    Public Class ColumnLineChartAppearance
        Public ReadOnly Property Column As New ColumnAppearance()
    End Class

    Public Class DoughnutChartAppearance
    End Class

    Public Class GradientEffect
    End Class

    Public Class LineStyle
        Public Property DrawStyle As LineDrawStyle
        Public Property EndStyle As LineCapStyle
    End Class

    Public Class LabelStyle
        Public Property Font As Font
        Public Property HorizontalAlign As StringAlignment
    End Class

    Public Class GanttChartAppearance
        Public Property CompletePercentagesPE As PaintElement
        Public Property EmptyPercentagesPE As PaintElement
        Public ReadOnly Property LinkLineStyle As New LineStyle()
        Public ReadOnly Property OwnersLabelStyle As New LabelStyle()
    End Class

    Public Class RadarChartAppearance
        Public Property StartAngle As Single
    End Class

    Public Class SplineAreaChart3DAppearance
    End Class

    Public Class SplineChart3DAppearance
    End Class

    Public Class TreeMapChartAppearance
        Public Property IndexColumn As Object
        Public ReadOnly Property LabelStyle As New LabelStyle()
    End Class

End Namespace

Namespace Infragistics.Win.UltraWinChart

    ''' <summary>The axes of a chart that has no chart areas of its own.</summary>
    Public Class AxisAppearance
        Public Property BackColor As Color
        Public Property PE As PaintElement
        Public ReadOnly Property X As New AxisItem() With {.OrientationType = AxisNumber.X_Axis}
        Public ReadOnly Property X2 As New AxisItem() With {.OrientationType = AxisNumber.X2_Axis}
        Public ReadOnly Property Y As New AxisItem() With {.OrientationType = AxisNumber.Y_Axis}
        Public ReadOnly Property Y2 As New AxisItem()
        Public ReadOnly Property Z As New AxisItem()
        Public ReadOnly Property Z2 As New AxisItem()
    End Class

    Public Class CompositeChartAppearance
        Public ReadOnly Property ChartAreas As New List(Of ChartArea)
        Public ReadOnly Property ChartLayers As New List(Of ChartLayerAppearance)
        Public ReadOnly Property Legends As New List(Of CompositeLegend)
    End Class

    Public Class ColorModelAppearance
        Public Property AlphaLevel As Byte = 255
    End Class

    Public Class EmptyAppearance
        Public ReadOnly Property LineStyle As New LineStyle()
    End Class

    Public Class DataAppearance
        Public ReadOnly Property EmptyStyle As New EmptyAppearance()
    End Class

    Public Class EffectsAppearance
        Public ReadOnly Property Effects As New List(Of GradientEffect)
    End Class

    Public Class TooltipsAppearance
        Public Property Font As Font
        Public Property HighlightDataPoint As Boolean
    End Class

    ''' <summary>
    ''' A chart: its appearance is set while the designer initialises it and, at the end of that,
    ''' handed on to the Charting chart that it is.
    ''' </summary>
    Public Class UltraChart
        Inherits Charting.Chart
        Implements System.ComponentModel.ISupportInitialize

        Public ReadOnly Property Axis As New AxisAppearance()
        Public ReadOnly Property Border As New BorderAppearance()
        Public ReadOnly Property ColorModel As New ColorModelAppearance()
        Public ReadOnly Property CompositeChart As New CompositeChartAppearance()
        Public ReadOnly Property Data As New DataAppearance()
        Public ReadOnly Property Effects As New EffectsAppearance()
        Public ReadOnly Property Tooltips As New TooltipsAppearance()
        Public Property ChartType As ChartType
        Public Property ColumnLineChart As ColumnLineChartAppearance
        Public Property DoughnutChart As DoughnutChartAppearance
        Public Property GanttChart As GanttChartAppearance
        Public Property RadarChart As RadarChartAppearance
        Public Property SplineAreaChart3D As SplineAreaChart3DAppearance
        Public Property SplineChart3D As SplineChart3DAppearance
        Public Property TreeMapChart As TreeMapChartAppearance

        Public Shadows Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        ''' <summary>
        ''' Hands the appearance on to Charting. Mono's Charting holds no legends and implements no
        ''' collection of areas or series; there the chart shows its background only.
        ''' </summary>
        Public Shadows Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
            If Legends IsNot Nothing Then Uebertrage()
        End Sub

        ''' <summary>
        ''' Makes the Charting areas, series and legends: one area for each chart area with the axes
        ''' it holds, or one with the chart's own axes; a column series for each layer in its area.
        ''' </summary>
        Private Sub Uebertrage()
            ChartAreas.Clear()
            Series.Clear()
            Legends.Clear()
            Dim bereiche As New List(Of ChartArea)(CompositeChart.ChartAreas)
            If bereiche.Count = 0 Then
                Dim eigener As New ChartArea() With {.Key = "", .PE = Axis.PE}
                eigener.Axes.AddRange({Axis.X, Axis.Y, Axis.X2})
                bereiche.Add(eigener)
            End If
            For Each bereich As ChartArea In bereiche
                ' The area's Bounds and BoundsMeasureType are ignored here, so Charting lays the
                ' areas out itself. UltraChart places each chart area by those bounds.
                Dim area As New Charting.ChartArea(If(bereich.Key, ""))
                If bereich.PE IsNot Nothing AndAlso Not bereich.PE.Fill.IsEmpty Then area.BackColor = bereich.PE.Fill
                If Not Axis.BackColor.IsEmpty Then area.BackColor = Axis.BackColor
                For Each achse As AxisItem In bereich.Axes
                    achse.Uebertrage(ChartAchse(area, achse))
                Next
                ChartAreas.Add(area)
            Next
            For Each schicht As ChartLayerAppearance In CompositeChart.ChartLayers
                ' Every layer becomes an empty column series, whatever its ChartType, and no data
                ' is bound. In UltraChart each layer draws its own chart type from its data.
                Dim reihe As New Charting.Series(If(schicht.Key, "")) With {.ChartType = Charting.SeriesChartType.Column}
                ' A layer whose ChartAreaKey names no area falls back to the first area, and its
                ' AxisXKey and AxisYKey are ignored. UltraChart binds a layer to the axes with
                ' those keys.
                reihe.ChartArea = If(ChartAreas.IndexOf(If(schicht.ChartAreaKey, "")) >= 0, schicht.ChartAreaKey, ChartAreas(0).Name)
                reihe.Color = Color.FromArgb(ColorModel.AlphaLevel, reihe.Color)
                Series.Add(reihe)
            Next
            For Each legende As CompositeLegend In CompositeChart.Legends
                ' Each legend is added with Charting's defaults, ignoring its Bounds and PE.
                ' UltraChart positions and paints a composite legend by those values.
                Legends.Add(New Charting.Legend())
            Next
        End Sub

        Private Shared Function ChartAchse(ByVal p_Area As Charting.ChartArea, ByVal p_Achse As AxisItem) As Charting.Axis
            Select Case p_Achse.OrientationType
                Case AxisNumber.Y_Axis
                    Return p_Area.AxisY
                Case AxisNumber.X2_Axis
                    Return p_Area.AxisX2
                Case Else
                    Return p_Area.AxisX
            End Select
        End Function

    End Class

End Namespace
