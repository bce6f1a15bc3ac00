Imports Infragistics.UltraChart
Imports Galnelio.Forms
Imports Infragistics.UltraChart.Resources.Appearance
Imports Infragistics.UltraChart.Shared.Styles
Imports Galnelio.Controls

Namespace GUI.PVSpeicher
    Partial Class UserPVSpeicherPraesentation
        Inherits Galnelio.UserControl
        Implements Galnelio.Navigation.IControlUserMainFrame, Galnelio.Controls.IReloadable

        Friend WithEvents Zentral_Chart As Infragistics.Win.UltraWinChart.UltraChart
        Friend WithEvents PanelChart As Galnelio.Controls.Panel
        Friend WithEvents PanelNavigation As Galnelio.Controls.Panel
        Friend WithEvents ButtonAnzeigen As Galnelio.Controls.ButtonLanguage
        Friend WithEvents DateTimePickerTag As System.Windows.Forms.DateTimePicker
        Friend WithEvents ButtonVor As Galnelio.Controls.ButtonLanguage
        Friend WithEvents ButtonZurueck As Galnelio.Controls.ButtonLanguage
        Friend WithEvents TableLayoutPanelLegende As System.Windows.Forms.TableLayoutPanel

        Private Sub InitializeComponent()
            Dim PaintElement1 As Infragistics.UltraChart.Resources.Appearance.PaintElement
            Dim ColumnLineChartAppearance As Infragistics.UltraChart.Resources.Appearance.ColumnLineChartAppearance
            Dim Zentral_Chart_AreaAppearance As Infragistics.UltraChart.Resources.Appearance.ChartArea
            Dim AxisItem1 As Infragistics.UltraChart.Resources.Appearance.AxisItem
            Dim AxisItem2 As Infragistics.UltraChart.Resources.Appearance.AxisItem
            Dim AxisItem3 As Infragistics.UltraChart.Resources.Appearance.AxisItem
            Dim PaintElement2 As Infragistics.UltraChart.Resources.Appearance.PaintElement
            Dim PaintElement3 As Infragistics.UltraChart.Resources.Appearance.PaintElement
            Dim Zentral_Chartdata_Appearance As Infragistics.UltraChart.Resources.Appearance.ChartLayerAppearance
            Dim Zentral_Chartdata_SecondaryAppearance As Infragistics.UltraChart.Resources.Appearance.ChartLayerAppearance
            Dim Zentral_Legende_Appearance As Infragistics.UltraChart.Resources.Appearance.CompositeLegend
            Dim PaintElement4 As Infragistics.UltraChart.Resources.Appearance.PaintElement
            Dim DoughnutChartAppearance As Infragistics.UltraChart.Resources.Appearance.DoughnutChartAppearance
            Dim GradientEffect As Infragistics.UltraChart.Resources.Appearance.GradientEffect
            Dim GanttChartAppearance As Infragistics.UltraChart.Resources.Appearance.GanttChartAppearance
            Dim PaintElement5 As Infragistics.UltraChart.Resources.Appearance.PaintElement
            Dim PaintElement6 As Infragistics.UltraChart.Resources.Appearance.PaintElement
            Dim RadarChartAppearance As Infragistics.UltraChart.Resources.Appearance.RadarChartAppearance
            Dim SplineAreaChart3DAppearance As Infragistics.UltraChart.Resources.Appearance.SplineAreaChart3DAppearance
            Dim SplineChart3DAppearance As Infragistics.UltraChart.Resources.Appearance.SplineChart3DAppearance
            Dim TreeMapChartAppearance As Infragistics.UltraChart.Resources.Appearance.TreeMapChartAppearance
            Dim resources As System.ComponentModel.ComponentResourceManager
            PaintElement1 = New Infragistics.UltraChart.Resources.Appearance.PaintElement
            ColumnLineChartAppearance = New Infragistics.UltraChart.Resources.Appearance.ColumnLineChartAppearance
            Zentral_Chart_AreaAppearance = New Infragistics.UltraChart.Resources.Appearance.ChartArea
            AxisItem1 = New Infragistics.UltraChart.Resources.Appearance.AxisItem
            AxisItem2 = New Infragistics.UltraChart.Resources.Appearance.AxisItem
            AxisItem3 = New Infragistics.UltraChart.Resources.Appearance.AxisItem
            PaintElement2 = New Infragistics.UltraChart.Resources.Appearance.PaintElement
            PaintElement3 = New Infragistics.UltraChart.Resources.Appearance.PaintElement
            Zentral_Chartdata_Appearance = New Infragistics.UltraChart.Resources.Appearance.ChartLayerAppearance
            Zentral_Chartdata_SecondaryAppearance = New Infragistics.UltraChart.Resources.Appearance.ChartLayerAppearance
            Zentral_Legende_Appearance = New Infragistics.UltraChart.Resources.Appearance.CompositeLegend
            PaintElement4 = New Infragistics.UltraChart.Resources.Appearance.PaintElement
            DoughnutChartAppearance = New Infragistics.UltraChart.Resources.Appearance.DoughnutChartAppearance
            GradientEffect = New Infragistics.UltraChart.Resources.Appearance.GradientEffect
            GanttChartAppearance = New Infragistics.UltraChart.Resources.Appearance.GanttChartAppearance
            PaintElement5 = New Infragistics.UltraChart.Resources.Appearance.PaintElement
            PaintElement6 = New Infragistics.UltraChart.Resources.Appearance.PaintElement
            RadarChartAppearance = New Infragistics.UltraChart.Resources.Appearance.RadarChartAppearance
            SplineAreaChart3DAppearance = New Infragistics.UltraChart.Resources.Appearance.SplineAreaChart3DAppearance
            SplineChart3DAppearance = New Infragistics.UltraChart.Resources.Appearance.SplineChart3DAppearance
            TreeMapChartAppearance = New Infragistics.UltraChart.Resources.Appearance.TreeMapChartAppearance
            resources = New System.ComponentModel.ComponentResourceManager(GetType(UserPVSpeicherPraesentation))
            Me.Zentral_Chart = New Infragistics.Win.UltraWinChart.UltraChart
            Me.PanelChart = New Galnelio.Controls.Panel
            Me.PanelNavigation = New Galnelio.Controls.Panel
            Me.ButtonAnzeigen = New Galnelio.Controls.ButtonLanguage
            Me.DateTimePickerTag = New System.Windows.Forms.DateTimePicker
            Me.ButtonVor = New Galnelio.Controls.ButtonLanguage
            Me.ButtonZurueck = New Galnelio.Controls.ButtonLanguage
            Me.TableLayoutPanelLegende = New System.Windows.Forms.TableLayoutPanel
            CType(Me.Zentral_Chart, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.PanelChart.SuspendLayout()
            Me.PanelNavigation.SuspendLayout()
            Me.SuspendLayout()
            '
            'Zentral_Chart
            '
            Me.Zentral_Chart.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.Zentral_Chart.Axis.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(220, Byte), Integer))
            PaintElement1.ElementType = Infragistics.UltraChart.Shared.Styles.PaintElementType.None
            PaintElement1.Fill = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(220, Byte), Integer))
            Me.Zentral_Chart.Axis.PE = PaintElement1
            Me.Zentral_Chart.Axis.X.Labels.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!)
            Me.Zentral_Chart.Axis.X.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near
            Me.Zentral_Chart.Axis.X.Labels.ItemFormatString = "<ITEM_LABEL>"
            Me.Zentral_Chart.Axis.X.Labels.Orientation = CType(0, Infragistics.UltraChart.Shared.Styles.TextOrientation)
            Me.Zentral_Chart.Axis.X.Labels.SeriesLabels.FormatString = ""
            Me.Zentral_Chart.Axis.X.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near
            Me.Zentral_Chart.Axis.X.Labels.SeriesLabels.Orientation = CType(0, Infragistics.UltraChart.Shared.Styles.TextOrientation)
            Me.Zentral_Chart.Axis.X.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
            Me.Zentral_Chart.Axis.X.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
            Me.Zentral_Chart.Axis.X.MajorGridLines.AlphaLevel = CType(255, Byte)
            Me.Zentral_Chart.Axis.X.MajorGridLines.Color = System.Drawing.Color.Gainsboro
            Me.Zentral_Chart.Axis.X.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
            Me.Zentral_Chart.Axis.X.MajorGridLines.Visible = True
            Me.Zentral_Chart.Axis.X.MinorGridLines.AlphaLevel = CType(255, Byte)
            Me.Zentral_Chart.Axis.X.MinorGridLines.Color = System.Drawing.Color.LightGray
            Me.Zentral_Chart.Axis.X.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
            Me.Zentral_Chart.Axis.X.MinorGridLines.Visible = False
            Me.Zentral_Chart.Axis.X.Visible = True
            Me.Zentral_Chart.Axis.X2.Labels.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!)
            Me.Zentral_Chart.Axis.X2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far
            Me.Zentral_Chart.Axis.X2.Labels.ItemFormatString = "<ITEM_LABEL>"
            Me.Zentral_Chart.Axis.X2.Labels.Orientation = CType(0, Infragistics.UltraChart.Shared.Styles.TextOrientation)
            Me.Zentral_Chart.Axis.X2.Labels.SeriesLabels.FormatString = ""
            Me.Zentral_Chart.Axis.X2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Far
            Me.Zentral_Chart.Axis.X2.Labels.SeriesLabels.Orientation = CType(0, Infragistics.UltraChart.Shared.Styles.TextOrientation)
            Me.Zentral_Chart.Axis.X2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
            Me.Zentral_Chart.Axis.X2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
            Me.Zentral_Chart.Axis.X2.Labels.Visible = False
            Me.Zentral_Chart.Axis.X2.MajorGridLines.AlphaLevel = CType(255, Byte)
            Me.Zentral_Chart.Axis.X2.MajorGridLines.Color = System.Drawing.Color.Gainsboro
            Me.Zentral_Chart.Axis.X2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
            Me.Zentral_Chart.Axis.X2.MajorGridLines.Visible = True
            Me.Zentral_Chart.Axis.X2.MinorGridLines.AlphaLevel = CType(255, Byte)
            Me.Zentral_Chart.Axis.X2.MinorGridLines.Color = System.Drawing.Color.LightGray
            Me.Zentral_Chart.Axis.X2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
            Me.Zentral_Chart.Axis.X2.MinorGridLines.Visible = False
            Me.Zentral_Chart.Axis.X2.Visible = False
            Me.Zentral_Chart.Axis.Y.Labels.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!)
            Me.Zentral_Chart.Axis.Y.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far
            Me.Zentral_Chart.Axis.Y.Labels.ItemFormatString = "<DATA_VALUE:00.##>"
            Me.Zentral_Chart.Axis.Y.Labels.Orientation = CType(2, Infragistics.UltraChart.Shared.Styles.TextOrientation)
            Me.Zentral_Chart.Axis.Y.Labels.SeriesLabels.FormatString = ""
            Me.Zentral_Chart.Axis.Y.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Far
            Me.Zentral_Chart.Axis.Y.Labels.SeriesLabels.Orientation = CType(2, Infragistics.UltraChart.Shared.Styles.TextOrientation)
            Me.Zentral_Chart.Axis.Y.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
            Me.Zentral_Chart.Axis.Y.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
            Me.Zentral_Chart.Axis.Y.MajorGridLines.AlphaLevel = CType(255, Byte)
            Me.Zentral_Chart.Axis.Y.MajorGridLines.Color = System.Drawing.Color.Transparent
            Me.Zentral_Chart.Axis.Y.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
            Me.Zentral_Chart.Axis.Y.MajorGridLines.Visible = True
            Me.Zentral_Chart.Axis.Y.MinorGridLines.AlphaLevel = CType(255, Byte)
            Me.Zentral_Chart.Axis.Y.MinorGridLines.Color = System.Drawing.Color.Transparent
            Me.Zentral_Chart.Axis.Y.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
            Me.Zentral_Chart.Axis.Y.MinorGridLines.Visible = True
            Me.Zentral_Chart.Axis.Y.TickmarkInterval = 50.0R
            Me.Zentral_Chart.Axis.Y.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart
            Me.Zentral_Chart.Axis.Y.Visible = True
            Me.Zentral_Chart.Axis.Y2.Labels.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!)
            Me.Zentral_Chart.Axis.Y2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near
            Me.Zentral_Chart.Axis.Y2.Labels.ItemFormatString = "<DATA_VALUE:00.##>"
            Me.Zentral_Chart.Axis.Y2.Labels.Orientation = CType(2, Infragistics.UltraChart.Shared.Styles.TextOrientation)
            Me.Zentral_Chart.Axis.Y2.Labels.SeriesLabels.FormatString = ""
            Me.Zentral_Chart.Axis.Y2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near
            Me.Zentral_Chart.Axis.Y2.Labels.SeriesLabels.Orientation = CType(2, Infragistics.UltraChart.Shared.Styles.TextOrientation)
            Me.Zentral_Chart.Axis.Y2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
            Me.Zentral_Chart.Axis.Y2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
            Me.Zentral_Chart.Axis.Y2.Labels.Visible = False
            Me.Zentral_Chart.Axis.Y2.MajorGridLines.AlphaLevel = CType(255, Byte)
            Me.Zentral_Chart.Axis.Y2.MajorGridLines.Color = System.Drawing.Color.Gainsboro
            Me.Zentral_Chart.Axis.Y2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
            Me.Zentral_Chart.Axis.Y2.MajorGridLines.Visible = True
            Me.Zentral_Chart.Axis.Y2.MinorGridLines.AlphaLevel = CType(255, Byte)
            Me.Zentral_Chart.Axis.Y2.MinorGridLines.Color = System.Drawing.Color.LightGray
            Me.Zentral_Chart.Axis.Y2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
            Me.Zentral_Chart.Axis.Y2.MinorGridLines.Visible = False
            Me.Zentral_Chart.Axis.Y2.Visible = False
            Me.Zentral_Chart.Axis.Z.Labels.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!)
            Me.Zentral_Chart.Axis.Z.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near
            Me.Zentral_Chart.Axis.Z.Labels.ItemFormatString = "<DATA_VALUE:00.##>"
            Me.Zentral_Chart.Axis.Z.Labels.Orientation = CType(2, Infragistics.UltraChart.Shared.Styles.TextOrientation)
            Me.Zentral_Chart.Axis.Z.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near
            Me.Zentral_Chart.Axis.Z.Labels.SeriesLabels.Orientation = CType(2, Infragistics.UltraChart.Shared.Styles.TextOrientation)
            Me.Zentral_Chart.Axis.Z.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
            Me.Zentral_Chart.Axis.Z.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
            Me.Zentral_Chart.Axis.Z.MajorGridLines.AlphaLevel = CType(255, Byte)
            Me.Zentral_Chart.Axis.Z.MajorGridLines.Color = System.Drawing.Color.Gainsboro
            Me.Zentral_Chart.Axis.Z.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
            Me.Zentral_Chart.Axis.Z.MajorGridLines.Visible = True
            Me.Zentral_Chart.Axis.Z.MinorGridLines.AlphaLevel = CType(255, Byte)
            Me.Zentral_Chart.Axis.Z.MinorGridLines.Color = System.Drawing.Color.LightGray
            Me.Zentral_Chart.Axis.Z.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
            Me.Zentral_Chart.Axis.Z.MinorGridLines.Visible = False
            Me.Zentral_Chart.Axis.Z.Visible = False
            Me.Zentral_Chart.Axis.Z2.Labels.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!)
            Me.Zentral_Chart.Axis.Z2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near
            Me.Zentral_Chart.Axis.Z2.Labels.ItemFormatString = ""
            Me.Zentral_Chart.Axis.Z2.Labels.Orientation = CType(2, Infragistics.UltraChart.Shared.Styles.TextOrientation)
            Me.Zentral_Chart.Axis.Z2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near
            Me.Zentral_Chart.Axis.Z2.Labels.SeriesLabels.Orientation = CType(2, Infragistics.UltraChart.Shared.Styles.TextOrientation)
            Me.Zentral_Chart.Axis.Z2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
            Me.Zentral_Chart.Axis.Z2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
            Me.Zentral_Chart.Axis.Z2.Labels.Visible = False
            Me.Zentral_Chart.Axis.Z2.MajorGridLines.AlphaLevel = CType(255, Byte)
            Me.Zentral_Chart.Axis.Z2.MajorGridLines.Color = System.Drawing.Color.Gainsboro
            Me.Zentral_Chart.Axis.Z2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
            Me.Zentral_Chart.Axis.Z2.MajorGridLines.Visible = True
            Me.Zentral_Chart.Axis.Z2.MinorGridLines.AlphaLevel = CType(255, Byte)
            Me.Zentral_Chart.Axis.Z2.MinorGridLines.Color = System.Drawing.Color.LightGray
            Me.Zentral_Chart.Axis.Z2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
            Me.Zentral_Chart.Axis.Z2.MinorGridLines.Visible = False
            Me.Zentral_Chart.Axis.Z2.Visible = False
            Me.Zentral_Chart.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
            Me.Zentral_Chart.Border.CornerRadius = 5
            Me.Zentral_Chart.ChartType = Infragistics.UltraChart.Shared.Styles.ChartType.Composite
            Me.Zentral_Chart.ColorModel.AlphaLevel = CType(150, Byte)
            ColumnLineChartAppearance.Column.SeriesSpacing = 0
            Me.Zentral_Chart.ColumnLineChart = ColumnLineChartAppearance
            '
            'Zentral_Chart_AreaAppearance
            '
            AxisItem1.DataType = Infragistics.UltraChart.Shared.Styles.AxisDataType.String
            AxisItem1.Extent = 50
            AxisItem1.Key = "x_axis"
            AxisItem1.Labels.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!)
            AxisItem1.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near
            AxisItem1.Labels.ItemFormatString = "<ITEM_LABEL>"
            AxisItem1.Labels.Orientation = CType(0, Infragistics.UltraChart.Shared.Styles.TextOrientation)
            AxisItem1.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near
            AxisItem1.Labels.SeriesLabels.Orientation = CType(0, Infragistics.UltraChart.Shared.Styles.TextOrientation)
            AxisItem1.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Near
            AxisItem1.Labels.VerticalAlign = System.Drawing.StringAlignment.Near
            AxisItem1.LineThickness = 1
            AxisItem1.MajorGridLines.AlphaLevel = CType(255, Byte)
            AxisItem1.MajorGridLines.Color = System.Drawing.Color.Gainsboro
            AxisItem1.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
            AxisItem1.MajorGridLines.Visible = True
            AxisItem1.MinorGridLines.AlphaLevel = CType(255, Byte)
            AxisItem1.MinorGridLines.Color = System.Drawing.Color.LightGray
            AxisItem1.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
            AxisItem1.MinorGridLines.Visible = False
            AxisItem1.OrientationType = Infragistics.UltraChart.Shared.Styles.AxisNumber.X_Axis
            AxisItem1.SetLabelAxisType = CType(0, Infragistics.UltraChart.Core.Layers.SetLabelAxisType)
            AxisItem2.DataType = Infragistics.UltraChart.Shared.Styles.AxisDataType.Numeric
            AxisItem2.Extent = 40
            AxisItem2.Key = "y_axis"
            AxisItem2.Labels.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!)
            AxisItem2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near
            AxisItem2.Labels.ItemFormatString = "<DATA_VALUE:0.##>"
            AxisItem2.Labels.Orientation = CType(2, Infragistics.UltraChart.Shared.Styles.TextOrientation)
            AxisItem2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near
            AxisItem2.Labels.SeriesLabels.Orientation = CType(2, Infragistics.UltraChart.Shared.Styles.TextOrientation)
            AxisItem2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
            AxisItem2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
            AxisItem2.LineThickness = 1
            AxisItem2.MajorGridLines.AlphaLevel = CType(255, Byte)
            AxisItem2.MajorGridLines.Color = System.Drawing.Color.Gainsboro
            AxisItem2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
            AxisItem2.MajorGridLines.Visible = True
            AxisItem2.MinorGridLines.AlphaLevel = CType(255, Byte)
            AxisItem2.MinorGridLines.Color = System.Drawing.Color.LightGray
            AxisItem2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
            AxisItem2.MinorGridLines.Visible = False
            AxisItem2.OrientationType = Infragistics.UltraChart.Shared.Styles.AxisNumber.Y_Axis
            AxisItem2.SetLabelAxisType = CType(0, Infragistics.UltraChart.Core.Layers.SetLabelAxisType)
            AxisItem2.TickmarkInterval = 0.2R
            AxisItem2.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart
            AxisItem3.DataType = Infragistics.UltraChart.Shared.Styles.AxisDataType.String
            AxisItem3.Extent = 10
            AxisItem3.Key = "x2_axis"
            AxisItem3.Labels.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!)
            AxisItem3.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near
            AxisItem3.Labels.ItemFormatString = "<ITEM_LABEL>"
            AxisItem3.Labels.Orientation = CType(0, Infragistics.UltraChart.Shared.Styles.TextOrientation)
            AxisItem3.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near
            AxisItem3.Labels.SeriesLabels.Orientation = CType(2, Infragistics.UltraChart.Shared.Styles.TextOrientation)
            AxisItem3.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
            AxisItem3.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
            AxisItem3.Labels.Visible = False
            AxisItem3.LineThickness = 1
            AxisItem3.MajorGridLines.AlphaLevel = CType(255, Byte)
            AxisItem3.MajorGridLines.Color = System.Drawing.Color.Gainsboro
            AxisItem3.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
            AxisItem3.MajorGridLines.Visible = False
            AxisItem3.MinorGridLines.AlphaLevel = CType(255, Byte)
            AxisItem3.MinorGridLines.Color = System.Drawing.Color.LightGray
            AxisItem3.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
            AxisItem3.MinorGridLines.Visible = False
            AxisItem3.OrientationType = Infragistics.UltraChart.Shared.Styles.AxisNumber.X2_Axis
            AxisItem3.SetLabelAxisType = CType(1, Infragistics.UltraChart.Core.Layers.SetLabelAxisType)
            AxisItem3.Visible = False
            Zentral_Chart_AreaAppearance.Axes.Add(AxisItem1)
            Zentral_Chart_AreaAppearance.Axes.Add(AxisItem2)
            Zentral_Chart_AreaAppearance.Axes.Add(AxisItem3)
            Zentral_Chart_AreaAppearance.Border.Thickness = 0
            Zentral_Chart_AreaAppearance.Bounds = New System.Drawing.Rectangle(0, 0, 95, 85)
            Zentral_Chart_AreaAppearance.BoundsMeasureType = Infragistics.UltraChart.Shared.Styles.MeasureType.Percentage
            PaintElement2.ElementType = Infragistics.UltraChart.Shared.Styles.PaintElementType.None
            Zentral_Chart_AreaAppearance.GridPE = PaintElement2
            Zentral_Chart_AreaAppearance.Key = "area1"
            Zentral_Chart_AreaAppearance.PE = PaintElement3
            Me.Zentral_Chart.CompositeChart.ChartAreas.Add(Zentral_Chart_AreaAppearance)
            '
            'Zentral_Chartdata_Appearance
            '
            Zentral_Chartdata_Appearance.AxisXKey = "x_axis"
            Zentral_Chartdata_Appearance.AxisYKey = "y_axis"
            Zentral_Chartdata_Appearance.ChartAreaKey = "area1"
            Zentral_Chartdata_Appearance.ChartType = CType(16, Infragistics.UltraChart.Shared.Styles.ChartType)
            Zentral_Chartdata_Appearance.Key = "chartLayer1"
            Zentral_Chartdata_Appearance.SwapRowsAndColumns = True
            '
            'Zentral_Chartdata_SecondaryAppearance
            '
            Zentral_Chartdata_SecondaryAppearance.AxisXKey = "x2_axis"
            Zentral_Chartdata_SecondaryAppearance.AxisYKey = "y_axis"
            Zentral_Chartdata_SecondaryAppearance.ChartAreaKey = "area1"
            Zentral_Chartdata_SecondaryAppearance.ChartType = CType(3, Infragistics.UltraChart.Shared.Styles.ChartType)
            Zentral_Chartdata_SecondaryAppearance.Key = "chartLayer2"
            Me.Zentral_Chart.CompositeChart.ChartLayers.AddRange(New Infragistics.UltraChart.Resources.Appearance.ChartLayerAppearance() {Zentral_Chartdata_Appearance, Zentral_Chartdata_SecondaryAppearance})
            '
            'Zentral_Legende_Appearance
            '
            Zentral_Legende_Appearance.Bounds = New System.Drawing.Rectangle(1, 90, 30, 10)
            Zentral_Legende_Appearance.BoundsMeasureType = Infragistics.UltraChart.Shared.Styles.MeasureType.Percentage
            PaintElement4.ElementType = CType(16, Infragistics.UltraChart.Shared.Styles.PaintElementType)
            Zentral_Legende_Appearance.PE = PaintElement4
            Me.Zentral_Chart.CompositeChart.Legends.Add(Zentral_Legende_Appearance)
            Me.Zentral_Chart.Data.EmptyStyle.LineStyle.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dash
            Me.Zentral_Chart.DoughnutChart = DoughnutChartAppearance
            Me.Zentral_Chart.Effects.Effects.Add(GradientEffect)
            Me.Zentral_Chart.ForeColor = System.Drawing.SystemColors.ControlText
            PaintElement5.Fill = System.Drawing.Color.Yellow
            GanttChartAppearance.CompletePercentagesPE = PaintElement5
            PaintElement6.Fill = System.Drawing.Color.White
            GanttChartAppearance.EmptyPercentagesPE = PaintElement6
            GanttChartAppearance.LinkLineStyle.EndStyle = CType(1, Infragistics.UltraChart.Shared.Styles.LineCapStyle)
            GanttChartAppearance.OwnersLabelStyle.Font = New System.Drawing.Font("Arial", 7.8!)
            Me.Zentral_Chart.GanttChart = GanttChartAppearance
            Me.Zentral_Chart.Location = New System.Drawing.Point(3, 3)
            Me.Zentral_Chart.Name = "Zentral_Chart"
            RadarChartAppearance.StartAngle = 0.0!
            Me.Zentral_Chart.RadarChart = RadarChartAppearance
            Me.Zentral_Chart.Size = New System.Drawing.Size(669, 164)
            Me.Zentral_Chart.SplineAreaChart3D = SplineAreaChart3DAppearance
            Me.Zentral_Chart.SplineChart3D = SplineChart3DAppearance
            Me.Zentral_Chart.TabIndex = 22
            Me.Zentral_Chart.Tooltips.Font = New System.Drawing.Font("Arial", 7.8!)
            Me.Zentral_Chart.Tooltips.HighlightDataPoint = False
            TreeMapChartAppearance.IndexColumn = Nothing
            TreeMapChartAppearance.LabelStyle.Font = New System.Drawing.Font("Arial", 7.8!)
            TreeMapChartAppearance.LabelStyle.HorizontalAlign = System.Drawing.StringAlignment.Near
            Me.Zentral_Chart.TreeMapChart = TreeMapChartAppearance
            '
            'PanelChart
            '
            Me.PanelChart.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.PanelChart.BackColor = System.Drawing.Color.Transparent
            Me.PanelChart.BackColor = System.Drawing.Color.Transparent
            Me.PanelChart.Controls.Add(Me.Zentral_Chart)
            Me.PanelChart.Location = New System.Drawing.Point(3, 3)
            Me.PanelChart.Name = "PanelChart"
            Me.PanelChart.Size = New System.Drawing.Size(675, 170)
            Me.PanelChart.TabIndex = 23
            '
            'PanelNavigation
            '
            Me.PanelNavigation.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
            Me.PanelNavigation.BackColor = System.Drawing.Color.Transparent
            Me.PanelNavigation.BackColor = System.Drawing.Color.Transparent
            Me.PanelNavigation.Controls.Add(Me.ButtonAnzeigen)
            Me.PanelNavigation.Controls.Add(Me.DateTimePickerTag)
            Me.PanelNavigation.Controls.Add(Me.ButtonZurueck)
            Me.PanelNavigation.Controls.Add(Me.ButtonVor)
            Me.PanelNavigation.Location = New System.Drawing.Point(6, 276)
            Me.PanelNavigation.Name = "PanelNavigation"
            Me.PanelNavigation.Size = New System.Drawing.Size(282, 56)
            Me.PanelNavigation.TabIndex = 8
            '
            'ButtonAnzeigen
            '
            Me.ButtonAnzeigen.AutoEllipsis = True
            Me.ButtonAnzeigen.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
            Me.ButtonAnzeigen.BackgroundImage = CType(resources.GetObject("ButtonAnzeigen.BackgroundImage"), System.Drawing.Image)
            Me.ButtonAnzeigen.Cursor = System.Windows.Forms.Cursors.Hand
            Me.ButtonAnzeigen.Enabled = False
            Me.ButtonAnzeigen.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.ButtonAnzeigen.Location = New System.Drawing.Point(3, 31)
            Me.ButtonAnzeigen.Name = "ButtonAnzeigen"
            Me.ButtonAnzeigen.PictureDisabled = Nothing
            Me.ButtonAnzeigen.PictureHover = Nothing
            Me.ButtonAnzeigen.PicturePressed = Nothing
            Me.ButtonAnzeigen.Size = New System.Drawing.Size(276, 23)
            Me.ButtonAnzeigen.TabIndex = 6
            Me.ButtonAnzeigen.Text = "Anzeigen"
            '
            'DateTimePickerTag
            '
            Me.DateTimePickerTag.Location = New System.Drawing.Point(41, 5)
            Me.DateTimePickerTag.Name = "DateTimePickerTag"
            Me.DateTimePickerTag.Size = New System.Drawing.Size(200, 20)
            Me.DateTimePickerTag.TabIndex = 3
            '
            'ButtonZurueck
            '
            Me.ButtonZurueck.AutoEllipsis = True
            Me.ButtonZurueck.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
            Me.ButtonZurueck.BackgroundImage = CType(resources.GetObject("ButtonZurueck.BackgroundImage"), System.Drawing.Image)
            Me.ButtonZurueck.Cursor = System.Windows.Forms.Cursors.Hand
            Me.ButtonZurueck.Enabled = False
            Me.ButtonZurueck.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.ButtonZurueck.Location = New System.Drawing.Point(3, 2)
            Me.ButtonZurueck.Name = "ButtonZurueck"
            Me.ButtonZurueck.PictureDisabled = Nothing
            Me.ButtonZurueck.PictureHover = Nothing
            Me.ButtonZurueck.PicturePressed = Nothing
            Me.ButtonZurueck.Size = New System.Drawing.Size(32, 23)
            Me.ButtonZurueck.TabIndex = 5
            Me.ButtonZurueck.Text = "<"
            '
            'ButtonVor
            '
            Me.ButtonVor.AutoEllipsis = True
            Me.ButtonVor.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
            Me.ButtonVor.BackgroundImage = CType(resources.GetObject("ButtonVor.BackgroundImage"), System.Drawing.Image)
            Me.ButtonVor.Cursor = System.Windows.Forms.Cursors.Hand
            Me.ButtonVor.Enabled = False
            Me.ButtonVor.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.ButtonVor.Location = New System.Drawing.Point(247, 2)
            Me.ButtonVor.Name = "ButtonVor"
            Me.ButtonVor.PictureDisabled = Nothing
            Me.ButtonVor.PictureHover = Nothing
            Me.ButtonVor.PicturePressed = Nothing
            Me.ButtonVor.Size = New System.Drawing.Size(32, 23)
            Me.ButtonVor.TabIndex = 4
            Me.ButtonVor.Text = ">"
            '
            'TableLayoutPanelLegende
            '
            Me.TableLayoutPanelLegende.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
            Me.TableLayoutPanelLegende.ColumnCount = 5
            Me.TableLayoutPanelLegende.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
            Me.TableLayoutPanelLegende.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
            Me.TableLayoutPanelLegende.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
            Me.TableLayoutPanelLegende.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
            Me.TableLayoutPanelLegende.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
            Me.TableLayoutPanelLegende.Location = New System.Drawing.Point(294, 175)
            Me.TableLayoutPanelLegende.Name = "TableLayoutPanelLegende"
            Me.TableLayoutPanelLegende.RowCount = 2
            Me.TableLayoutPanelLegende.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
            Me.TableLayoutPanelLegende.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
            Me.TableLayoutPanelLegende.Size = New System.Drawing.Size(430, 215)
            Me.TableLayoutPanelLegende.TabIndex = 24
            '
            'UserPVSpeicherPraesentation
            '
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
            Me.Controls.Add(Me.TableLayoutPanelLegende)
            Me.Controls.Add(Me.PanelNavigation)
            Me.Controls.Add(Me.PanelChart)
            Me.Name = "UserPVSpeicherPraesentation"
            Me.Size = New System.Drawing.Size(681, 388)
            Me.Text = "PV-Speicher"
            CType(Me.Zentral_Chart, System.ComponentModel.ISupportInitialize).EndInit()
            Me.PanelChart.ResumeLayout(False)
            Me.PanelNavigation.ResumeLayout(False)
            Me.ResumeLayout(False)
        End Sub

    End Class
End Namespace
