<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCAIPChart
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Me.chartMain = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.cntMenu1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cntMenu1_chartType = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMenu1_chartType_Point = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMenu1_chartType_line = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMenu1_chartType_bar = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMenu1_chartType_column = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMenu1_chartType_area = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMenu1_chartType_pie = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMenu1_chartType_doughnut = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMenu1_chartType_Range = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMenu1_chartType_RangeBar = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMenu1_chartType_RangeColumn = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMenu1_chartType_Funnel = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMenu1_chartType_Pyramid = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMenu1_chartType_sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cntMenu1_chartType_StackBar = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMenu1_chartType_StackColumn = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMenu1_chartType_FastPoint = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMenu1_chartType_Spline = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMenu1_chartType_StepLine = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMenu1_chartType_FastLine = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMenu1_chartType_StackBar100 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMenu1_chartType_StackedColumn100 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMenu1_chartType_SplineArea = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMenu1_chartType_StackedArea = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMenu1_chartType_StackedArea100 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMenu1_chartType_Stock = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMenu1_chartType_CandlesticToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMenu1_chartType_SplineRangeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMenu1_chartType_RadarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMenu1_chartType_PolarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMenu1_chartType_ErrorBarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMenu1_chartType_BoxPlotToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMenu1_chartType_Renko = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMenu1_chartType_ThreeLineBreakToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMenu1_chartType_KagiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMenu1_chartType_PointAndFingerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMenu1_sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cntMenu1_3D = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMenu1_Legend = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMenu1_hasReportCap = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMenu1_sep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cntMenu1_zoomInc = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMenu1_zoomDec = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMenu1_widthSize = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMenu1_heightSize = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMenu1_sep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.cntMenu1_DashMNG = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMenu1_sep4 = New System.Windows.Forms.ToolStripSeparator()
        Me.cntMenu1_goUp = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMenu1_goDown = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMenu1_sep5 = New System.Windows.Forms.ToolStripSeparator()
        Me.cntMenu1_refreshReport = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtCaption = New System.Windows.Forms.TextBox()
        Me.btnFilter = New System.Windows.Forms.Button()
        CType(Me.chartMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cntMenu1.SuspendLayout()
        Me.SuspendLayout()
        '
        'chartMain
        '
        Me.chartMain.BorderSkin.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.chartMain.BorderSkin.BackGradientStyle = System.Windows.Forms.DataVisualization.Charting.GradientStyle.VerticalCenter
        Me.chartMain.BorderSkin.BackHatchStyle = System.Windows.Forms.DataVisualization.Charting.ChartHatchStyle.DarkVertical
        Me.chartMain.BorderSkin.BackImageAlignment = System.Windows.Forms.DataVisualization.Charting.ChartImageAlignmentStyle.Center
        Me.chartMain.BorderSkin.BorderColor = System.Drawing.Color.White
        Me.chartMain.BorderSkin.PageColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.chartMain.BorderSkin.SkinStyle = System.Windows.Forms.DataVisualization.Charting.BorderSkinStyle.Emboss
        ChartArea1.Name = "ChartArea1"
        Me.chartMain.ChartAreas.Add(ChartArea1)
        Me.chartMain.ContextMenuStrip = Me.cntMenu1
        Me.chartMain.Dock = System.Windows.Forms.DockStyle.Fill
        Legend1.Name = "Legend1"
        Me.chartMain.Legends.Add(Legend1)
        Me.chartMain.Location = New System.Drawing.Point(0, 0)
        Me.chartMain.Name = "chartMain"
        Me.chartMain.Palette = System.Windows.Forms.DataVisualization.Charting.ChartColorPalette.Excel
        Series1.ChartArea = "ChartArea1"
        Series1.Legend = "Legend1"
        Series1.Name = "Series1"
        Me.chartMain.Series.Add(Series1)
        Me.chartMain.Size = New System.Drawing.Size(510, 330)
        Me.chartMain.TabIndex = 0
        Me.chartMain.Text = "نمودار مديريتي"
        '
        'cntMenu1
        '
        Me.cntMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cntMenu1_chartType, Me.cntMenu1_sep1, Me.cntMenu1_3D, Me.cntMenu1_Legend, Me.cntMenu1_hasReportCap, Me.cntMenu1_sep2, Me.cntMenu1_zoomInc, Me.cntMenu1_zoomDec, Me.cntMenu1_widthSize, Me.cntMenu1_heightSize, Me.cntMenu1_sep3, Me.cntMenu1_DashMNG, Me.cntMenu1_sep4, Me.cntMenu1_goUp, Me.cntMenu1_goDown, Me.cntMenu1_sep5, Me.cntMenu1_refreshReport})
        Me.cntMenu1.Name = "cntMenu1"
        Me.cntMenu1.Size = New System.Drawing.Size(184, 320)
        '
        'cntMenu1_chartType
        '
        Me.cntMenu1_chartType.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cntMenu1_chartType_Point, Me.cntMenu1_chartType_line, Me.cntMenu1_chartType_bar, Me.cntMenu1_chartType_column, Me.cntMenu1_chartType_area, Me.cntMenu1_chartType_pie, Me.cntMenu1_chartType_doughnut, Me.cntMenu1_chartType_Range, Me.cntMenu1_chartType_RangeBar, Me.cntMenu1_chartType_RangeColumn, Me.cntMenu1_chartType_Funnel, Me.cntMenu1_chartType_Pyramid, Me.cntMenu1_chartType_sep1, Me.cntMenu1_chartType_StackBar, Me.cntMenu1_chartType_StackColumn, Me.cntMenu1_chartType_FastPoint, Me.cntMenu1_chartType_Spline, Me.cntMenu1_chartType_StepLine, Me.cntMenu1_chartType_FastLine, Me.cntMenu1_chartType_StackBar100, Me.cntMenu1_chartType_StackedColumn100, Me.cntMenu1_chartType_SplineArea, Me.cntMenu1_chartType_StackedArea, Me.cntMenu1_chartType_StackedArea100, Me.cntMenu1_chartType_Stock, Me.cntMenu1_chartType_CandlesticToolStripMenuItem, Me.cntMenu1_chartType_SplineRangeToolStripMenuItem, Me.cntMenu1_chartType_RadarToolStripMenuItem, Me.cntMenu1_chartType_PolarToolStripMenuItem, Me.cntMenu1_chartType_ErrorBarToolStripMenuItem, Me.cntMenu1_chartType_BoxPlotToolStripMenuItem, Me.cntMenu1_chartType_Renko, Me.cntMenu1_chartType_ThreeLineBreakToolStripMenuItem, Me.cntMenu1_chartType_KagiToolStripMenuItem, Me.cntMenu1_chartType_PointAndFingerToolStripMenuItem})
        Me.cntMenu1_chartType.Name = "cntMenu1_chartType"
        Me.cntMenu1_chartType.Size = New System.Drawing.Size(183, 22)
        Me.cntMenu1_chartType.Text = "نوع نمودار"
        '
        'cntMenu1_chartType_Point
        '
        Me.cntMenu1_chartType_Point.Name = "cntMenu1_chartType_Point"
        Me.cntMenu1_chartType_Point.Size = New System.Drawing.Size(176, 22)
        Me.cntMenu1_chartType_Point.Text = "نقطه اي"
        '
        'cntMenu1_chartType_line
        '
        Me.cntMenu1_chartType_line.Name = "cntMenu1_chartType_line"
        Me.cntMenu1_chartType_line.Size = New System.Drawing.Size(176, 22)
        Me.cntMenu1_chartType_line.Text = "خطي"
        '
        'cntMenu1_chartType_bar
        '
        Me.cntMenu1_chartType_bar.Name = "cntMenu1_chartType_bar"
        Me.cntMenu1_chartType_bar.Size = New System.Drawing.Size(176, 22)
        Me.cntMenu1_chartType_bar.Text = "ميله اي"
        '
        'cntMenu1_chartType_column
        '
        Me.cntMenu1_chartType_column.Name = "cntMenu1_chartType_column"
        Me.cntMenu1_chartType_column.Size = New System.Drawing.Size(176, 22)
        Me.cntMenu1_chartType_column.Text = "ستوني"
        '
        'cntMenu1_chartType_area
        '
        Me.cntMenu1_chartType_area.Name = "cntMenu1_chartType_area"
        Me.cntMenu1_chartType_area.Size = New System.Drawing.Size(176, 22)
        Me.cntMenu1_chartType_area.Text = "ناحيه اي"
        '
        'cntMenu1_chartType_pie
        '
        Me.cntMenu1_chartType_pie.Name = "cntMenu1_chartType_pie"
        Me.cntMenu1_chartType_pie.Size = New System.Drawing.Size(176, 22)
        Me.cntMenu1_chartType_pie.Text = "کيکي"
        '
        'cntMenu1_chartType_doughnut
        '
        Me.cntMenu1_chartType_doughnut.Name = "cntMenu1_chartType_doughnut"
        Me.cntMenu1_chartType_doughnut.Size = New System.Drawing.Size(176, 22)
        Me.cntMenu1_chartType_doughnut.Text = "حلقه اي - دونات"
        '
        'cntMenu1_chartType_Range
        '
        Me.cntMenu1_chartType_Range.Name = "cntMenu1_chartType_Range"
        Me.cntMenu1_chartType_Range.Size = New System.Drawing.Size(176, 22)
        Me.cntMenu1_chartType_Range.Text = "رنجي - محدوده اي"
        '
        'cntMenu1_chartType_RangeBar
        '
        Me.cntMenu1_chartType_RangeBar.Name = "cntMenu1_chartType_RangeBar"
        Me.cntMenu1_chartType_RangeBar.Size = New System.Drawing.Size(176, 22)
        Me.cntMenu1_chartType_RangeBar.Text = "ميله اي - رنجي"
        '
        'cntMenu1_chartType_RangeColumn
        '
        Me.cntMenu1_chartType_RangeColumn.Name = "cntMenu1_chartType_RangeColumn"
        Me.cntMenu1_chartType_RangeColumn.Size = New System.Drawing.Size(176, 22)
        Me.cntMenu1_chartType_RangeColumn.Text = "ستوني - رنجي"
        '
        'cntMenu1_chartType_Funnel
        '
        Me.cntMenu1_chartType_Funnel.Name = "cntMenu1_chartType_Funnel"
        Me.cntMenu1_chartType_Funnel.Size = New System.Drawing.Size(176, 22)
        Me.cntMenu1_chartType_Funnel.Text = "قيفي"
        '
        'cntMenu1_chartType_Pyramid
        '
        Me.cntMenu1_chartType_Pyramid.Name = "cntMenu1_chartType_Pyramid"
        Me.cntMenu1_chartType_Pyramid.Size = New System.Drawing.Size(176, 22)
        Me.cntMenu1_chartType_Pyramid.Text = "هرمي"
        '
        'cntMenu1_chartType_sep1
        '
        Me.cntMenu1_chartType_sep1.Name = "cntMenu1_chartType_sep1"
        Me.cntMenu1_chartType_sep1.Size = New System.Drawing.Size(173, 6)
        '
        'cntMenu1_chartType_StackBar
        '
        Me.cntMenu1_chartType_StackBar.Name = "cntMenu1_chartType_StackBar"
        Me.cntMenu1_chartType_StackBar.Size = New System.Drawing.Size(176, 22)
        Me.cntMenu1_chartType_StackBar.Text = "StackedBar"
        '
        'cntMenu1_chartType_StackColumn
        '
        Me.cntMenu1_chartType_StackColumn.Name = "cntMenu1_chartType_StackColumn"
        Me.cntMenu1_chartType_StackColumn.Size = New System.Drawing.Size(176, 22)
        Me.cntMenu1_chartType_StackColumn.Text = "StackedColumn"
        '
        'cntMenu1_chartType_FastPoint
        '
        Me.cntMenu1_chartType_FastPoint.Name = "cntMenu1_chartType_FastPoint"
        Me.cntMenu1_chartType_FastPoint.Size = New System.Drawing.Size(176, 22)
        Me.cntMenu1_chartType_FastPoint.Text = "FastPoint"
        '
        'cntMenu1_chartType_Spline
        '
        Me.cntMenu1_chartType_Spline.Name = "cntMenu1_chartType_Spline"
        Me.cntMenu1_chartType_Spline.Size = New System.Drawing.Size(176, 22)
        Me.cntMenu1_chartType_Spline.Text = "Spline"
        '
        'cntMenu1_chartType_StepLine
        '
        Me.cntMenu1_chartType_StepLine.Name = "cntMenu1_chartType_StepLine"
        Me.cntMenu1_chartType_StepLine.Size = New System.Drawing.Size(176, 22)
        Me.cntMenu1_chartType_StepLine.Text = "StepLine"
        '
        'cntMenu1_chartType_FastLine
        '
        Me.cntMenu1_chartType_FastLine.Name = "cntMenu1_chartType_FastLine"
        Me.cntMenu1_chartType_FastLine.Size = New System.Drawing.Size(176, 22)
        Me.cntMenu1_chartType_FastLine.Text = "FastLine"
        '
        'cntMenu1_chartType_StackBar100
        '
        Me.cntMenu1_chartType_StackBar100.Name = "cntMenu1_chartType_StackBar100"
        Me.cntMenu1_chartType_StackBar100.Size = New System.Drawing.Size(176, 22)
        Me.cntMenu1_chartType_StackBar100.Text = "StackedBar100"
        '
        'cntMenu1_chartType_StackedColumn100
        '
        Me.cntMenu1_chartType_StackedColumn100.Name = "cntMenu1_chartType_StackedColumn100"
        Me.cntMenu1_chartType_StackedColumn100.Size = New System.Drawing.Size(176, 22)
        Me.cntMenu1_chartType_StackedColumn100.Text = "StackedColumn100"
        '
        'cntMenu1_chartType_SplineArea
        '
        Me.cntMenu1_chartType_SplineArea.Name = "cntMenu1_chartType_SplineArea"
        Me.cntMenu1_chartType_SplineArea.Size = New System.Drawing.Size(176, 22)
        Me.cntMenu1_chartType_SplineArea.Text = "SplineArea"
        '
        'cntMenu1_chartType_StackedArea
        '
        Me.cntMenu1_chartType_StackedArea.Name = "cntMenu1_chartType_StackedArea"
        Me.cntMenu1_chartType_StackedArea.Size = New System.Drawing.Size(176, 22)
        Me.cntMenu1_chartType_StackedArea.Text = "StackedArea"
        '
        'cntMenu1_chartType_StackedArea100
        '
        Me.cntMenu1_chartType_StackedArea100.Name = "cntMenu1_chartType_StackedArea100"
        Me.cntMenu1_chartType_StackedArea100.Size = New System.Drawing.Size(176, 22)
        Me.cntMenu1_chartType_StackedArea100.Text = "StackedArea100"
        '
        'cntMenu1_chartType_Stock
        '
        Me.cntMenu1_chartType_Stock.Name = "cntMenu1_chartType_Stock"
        Me.cntMenu1_chartType_Stock.Size = New System.Drawing.Size(176, 22)
        Me.cntMenu1_chartType_Stock.Text = "Stock"
        '
        'cntMenu1_chartType_CandlesticToolStripMenuItem
        '
        Me.cntMenu1_chartType_CandlesticToolStripMenuItem.Name = "cntMenu1_chartType_CandlesticToolStripMenuItem"
        Me.cntMenu1_chartType_CandlesticToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.cntMenu1_chartType_CandlesticToolStripMenuItem.Text = "Candlestick"
        '
        'cntMenu1_chartType_SplineRangeToolStripMenuItem
        '
        Me.cntMenu1_chartType_SplineRangeToolStripMenuItem.Name = "cntMenu1_chartType_SplineRangeToolStripMenuItem"
        Me.cntMenu1_chartType_SplineRangeToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.cntMenu1_chartType_SplineRangeToolStripMenuItem.Text = "SplineRange"
        '
        'cntMenu1_chartType_RadarToolStripMenuItem
        '
        Me.cntMenu1_chartType_RadarToolStripMenuItem.Name = "cntMenu1_chartType_RadarToolStripMenuItem"
        Me.cntMenu1_chartType_RadarToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.cntMenu1_chartType_RadarToolStripMenuItem.Text = "Radar"
        '
        'cntMenu1_chartType_PolarToolStripMenuItem
        '
        Me.cntMenu1_chartType_PolarToolStripMenuItem.Name = "cntMenu1_chartType_PolarToolStripMenuItem"
        Me.cntMenu1_chartType_PolarToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.cntMenu1_chartType_PolarToolStripMenuItem.Text = "Polar"
        '
        'cntMenu1_chartType_ErrorBarToolStripMenuItem
        '
        Me.cntMenu1_chartType_ErrorBarToolStripMenuItem.Name = "cntMenu1_chartType_ErrorBarToolStripMenuItem"
        Me.cntMenu1_chartType_ErrorBarToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.cntMenu1_chartType_ErrorBarToolStripMenuItem.Text = "ErrorBar"
        '
        'cntMenu1_chartType_BoxPlotToolStripMenuItem
        '
        Me.cntMenu1_chartType_BoxPlotToolStripMenuItem.Name = "cntMenu1_chartType_BoxPlotToolStripMenuItem"
        Me.cntMenu1_chartType_BoxPlotToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.cntMenu1_chartType_BoxPlotToolStripMenuItem.Text = "BoxPlot"
        '
        'cntMenu1_chartType_Renko
        '
        Me.cntMenu1_chartType_Renko.Name = "cntMenu1_chartType_Renko"
        Me.cntMenu1_chartType_Renko.Size = New System.Drawing.Size(176, 22)
        Me.cntMenu1_chartType_Renko.Text = "Renko"
        '
        'cntMenu1_chartType_ThreeLineBreakToolStripMenuItem
        '
        Me.cntMenu1_chartType_ThreeLineBreakToolStripMenuItem.Name = "cntMenu1_chartType_ThreeLineBreakToolStripMenuItem"
        Me.cntMenu1_chartType_ThreeLineBreakToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.cntMenu1_chartType_ThreeLineBreakToolStripMenuItem.Text = "ThreeLineBreak"
        '
        'cntMenu1_chartType_KagiToolStripMenuItem
        '
        Me.cntMenu1_chartType_KagiToolStripMenuItem.Name = "cntMenu1_chartType_KagiToolStripMenuItem"
        Me.cntMenu1_chartType_KagiToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.cntMenu1_chartType_KagiToolStripMenuItem.Text = "Kagi"
        '
        'cntMenu1_chartType_PointAndFingerToolStripMenuItem
        '
        Me.cntMenu1_chartType_PointAndFingerToolStripMenuItem.Name = "cntMenu1_chartType_PointAndFingerToolStripMenuItem"
        Me.cntMenu1_chartType_PointAndFingerToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.cntMenu1_chartType_PointAndFingerToolStripMenuItem.Text = "PointAndFinger"
        '
        'cntMenu1_sep1
        '
        Me.cntMenu1_sep1.Name = "cntMenu1_sep1"
        Me.cntMenu1_sep1.Size = New System.Drawing.Size(180, 6)
        '
        'cntMenu1_3D
        '
        Me.cntMenu1_3D.CheckOnClick = True
        Me.cntMenu1_3D.Name = "cntMenu1_3D"
        Me.cntMenu1_3D.Size = New System.Drawing.Size(183, 22)
        Me.cntMenu1_3D.Text = "نمايش سه بعدي"
        '
        'cntMenu1_Legend
        '
        Me.cntMenu1_Legend.CheckOnClick = True
        Me.cntMenu1_Legend.Name = "cntMenu1_Legend"
        Me.cntMenu1_Legend.Size = New System.Drawing.Size(183, 22)
        Me.cntMenu1_Legend.Text = "نمايش راهنماي رنگ ها"
        '
        'cntMenu1_hasReportCap
        '
        Me.cntMenu1_hasReportCap.Checked = True
        Me.cntMenu1_hasReportCap.CheckOnClick = True
        Me.cntMenu1_hasReportCap.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cntMenu1_hasReportCap.Name = "cntMenu1_hasReportCap"
        Me.cntMenu1_hasReportCap.Size = New System.Drawing.Size(183, 22)
        Me.cntMenu1_hasReportCap.Text = "نمايش عنوان گزارش"
        '
        'cntMenu1_sep2
        '
        Me.cntMenu1_sep2.Name = "cntMenu1_sep2"
        Me.cntMenu1_sep2.Size = New System.Drawing.Size(180, 6)
        '
        'cntMenu1_zoomInc
        '
        Me.cntMenu1_zoomInc.Name = "cntMenu1_zoomInc"
        Me.cntMenu1_zoomInc.Size = New System.Drawing.Size(183, 22)
        Me.cntMenu1_zoomInc.Text = "بزرگ نمايي"
        '
        'cntMenu1_zoomDec
        '
        Me.cntMenu1_zoomDec.Name = "cntMenu1_zoomDec"
        Me.cntMenu1_zoomDec.Size = New System.Drawing.Size(183, 22)
        Me.cntMenu1_zoomDec.Text = "کوچک نمايي"
        '
        'cntMenu1_widthSize
        '
        Me.cntMenu1_widthSize.Name = "cntMenu1_widthSize"
        Me.cntMenu1_widthSize.Size = New System.Drawing.Size(183, 22)
        Me.cntMenu1_widthSize.Text = "اندازه پهنا"
        '
        'cntMenu1_heightSize
        '
        Me.cntMenu1_heightSize.Name = "cntMenu1_heightSize"
        Me.cntMenu1_heightSize.Size = New System.Drawing.Size(183, 22)
        Me.cntMenu1_heightSize.Text = "اندازه ارتفاع"
        '
        'cntMenu1_sep3
        '
        Me.cntMenu1_sep3.Name = "cntMenu1_sep3"
        Me.cntMenu1_sep3.Size = New System.Drawing.Size(180, 6)
        '
        'cntMenu1_DashMNG
        '
        Me.cntMenu1_DashMNG.Name = "cntMenu1_DashMNG"
        Me.cntMenu1_DashMNG.Size = New System.Drawing.Size(183, 22)
        Me.cntMenu1_DashMNG.Text = "مديريت داشبورد"
        '
        'cntMenu1_sep4
        '
        Me.cntMenu1_sep4.Name = "cntMenu1_sep4"
        Me.cntMenu1_sep4.Size = New System.Drawing.Size(180, 6)
        '
        'cntMenu1_goUp
        '
        Me.cntMenu1_goUp.Name = "cntMenu1_goUp"
        Me.cntMenu1_goUp.Size = New System.Drawing.Size(183, 22)
        Me.cntMenu1_goUp.Text = "بالاتر"
        '
        'cntMenu1_goDown
        '
        Me.cntMenu1_goDown.Name = "cntMenu1_goDown"
        Me.cntMenu1_goDown.Size = New System.Drawing.Size(183, 22)
        Me.cntMenu1_goDown.Text = "پايين تر"
        '
        'cntMenu1_sep5
        '
        Me.cntMenu1_sep5.Name = "cntMenu1_sep5"
        Me.cntMenu1_sep5.Size = New System.Drawing.Size(180, 6)
        '
        'cntMenu1_refreshReport
        '
        Me.cntMenu1_refreshReport.Name = "cntMenu1_refreshReport"
        Me.cntMenu1_refreshReport.Size = New System.Drawing.Size(183, 22)
        Me.cntMenu1_refreshReport.Text = "بروز رساني گزارش"
        '
        'txtCaption
        '
        Me.txtCaption.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCaption.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCaption.Location = New System.Drawing.Point(30, 0)
        Me.txtCaption.Name = "txtCaption"
        Me.txtCaption.Size = New System.Drawing.Size(478, 22)
        Me.txtCaption.TabIndex = 1
        Me.txtCaption.TabStop = False
        Me.txtCaption.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtCaption.Visible = False
        '
        'btnFilter
        '
        Me.btnFilter.BackgroundImage = My.Resources.Resources.calendar
        Me.btnFilter.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFilter.Location = New System.Drawing.Point(2, -1)
        Me.btnFilter.Name = "btnFilter"
        Me.btnFilter.Size = New System.Drawing.Size(28, 23)
        Me.btnFilter.TabIndex = 2
        Me.btnFilter.UseVisualStyleBackColor = True
        '
        'UCAIPChart
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ContextMenuStrip = Me.cntMenu1
        Me.Controls.Add(Me.btnFilter)
        Me.Controls.Add(Me.txtCaption)
        Me.Controls.Add(Me.chartMain)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Name = "UCAIPChart"
        Me.Size = New System.Drawing.Size(510, 330)
        CType(Me.chartMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cntMenu1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chartMain As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents cntMenu1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cntMenu1_chartType As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMenu1_chartType_Point As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMenu1_chartType_line As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMenu1_chartType_bar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMenu1_chartType_column As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMenu1_chartType_area As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMenu1_chartType_pie As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMenu1_chartType_doughnut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMenu1_chartType_Range As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMenu1_chartType_RangeBar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMenu1_chartType_RangeColumn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMenu1_chartType_Funnel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMenu1_chartType_Pyramid As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMenu1_chartType_sep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cntMenu1_chartType_StackBar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMenu1_chartType_StackColumn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMenu1_chartType_FastPoint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMenu1_chartType_Spline As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMenu1_chartType_StepLine As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMenu1_chartType_FastLine As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMenu1_chartType_StackBar100 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMenu1_chartType_StackedColumn100 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMenu1_chartType_SplineArea As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMenu1_chartType_StackedArea As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMenu1_chartType_StackedArea100 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMenu1_chartType_Stock As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMenu1_chartType_CandlesticToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMenu1_chartType_SplineRangeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMenu1_chartType_RadarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMenu1_chartType_PolarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMenu1_chartType_ErrorBarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMenu1_chartType_BoxPlotToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMenu1_chartType_Renko As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMenu1_chartType_ThreeLineBreakToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMenu1_chartType_KagiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMenu1_chartType_PointAndFingerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMenu1_3D As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMenu1_Legend As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtCaption As System.Windows.Forms.TextBox
    Friend WithEvents cntMenu1_zoomInc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMenu1_zoomDec As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMenu1_sep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cntMenu1_hasReportCap As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMenu1_sep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cntMenu1_sep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cntMenu1_DashMNG As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMenu1_sep4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cntMenu1_goUp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMenu1_goDown As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMenu1_sep5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cntMenu1_refreshReport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnFilter As System.Windows.Forms.Button
    Friend WithEvents cntMenu1_widthSize As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMenu1_heightSize As System.Windows.Forms.ToolStripMenuItem
End Class
