<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCPlanDashboard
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
        Dim ChartArea10 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend10 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series10 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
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
        Me.cntMenu1_chartType_StackBar = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMenu1_chartType_StackColumn = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.chartMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cntMenu1.SuspendLayout()
        Me.SuspendLayout()
        '
        'chartMain
        '
        Me.chartMain.BorderSkin.BorderColor = System.Drawing.Color.Yellow
        Me.chartMain.BorderSkin.BorderWidth = 5
        Me.chartMain.BorderSkin.PageColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.chartMain.BorderSkin.SkinStyle = System.Windows.Forms.DataVisualization.Charting.BorderSkinStyle.Emboss
        ChartArea10.Area3DStyle.Inclination = 60
        ChartArea10.Area3DStyle.IsRightAngleAxes = False
        ChartArea10.Area3DStyle.Rotation = 20
        ChartArea10.Area3DStyle.WallWidth = 5
        ChartArea10.AxisX.Interval = 1.0R
        ChartArea10.AxisX.IntervalAutoMode = System.Windows.Forms.DataVisualization.Charting.IntervalAutoMode.VariableCount
        ChartArea10.AxisX.IntervalOffset = 4.0R
        ChartArea10.AxisX.IntervalOffsetType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Number
        ChartArea10.AxisX.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Number
        ChartArea10.AxisX.MajorGrid.Enabled = False
        ChartArea10.AxisX.MajorGrid.LineColor = System.Drawing.Color.Transparent
        ChartArea10.AxisX.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.NotSet
        ChartArea10.AxisX.ScaleView.SizeType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Number
        ChartArea10.BackImageTransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        ChartArea10.BackSecondaryColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        ChartArea10.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        ChartArea10.CursorX.IsUserSelectionEnabled = True
        ChartArea10.Name = "ChartArea1"
        Me.chartMain.ChartAreas.Add(ChartArea10)
        Me.chartMain.ContextMenuStrip = Me.cntMenu1
        Me.chartMain.Dock = System.Windows.Forms.DockStyle.Fill
        Legend10.Name = "Legend1"
        Me.chartMain.Legends.Add(Legend10)
        Me.chartMain.Location = New System.Drawing.Point(0, 0)
        Me.chartMain.Name = "chartMain"
        Series10.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
        Series10.BorderWidth = 5
        Series10.ChartArea = "ChartArea1"
        Series10.IsValueShownAsLabel = True
        Series10.IsXValueIndexed = True
        Series10.Legend = "Legend1"
        Series10.MarkerSize = 10
        Series10.Name = "Series1"
        Series10.SmartLabelStyle.AllowOutsidePlotArea = System.Windows.Forms.DataVisualization.Charting.LabelOutsidePlotAreaStyle.No
        Series10.SmartLabelStyle.CalloutLineAnchorCapStyle = System.Windows.Forms.DataVisualization.Charting.LineAnchorCapStyle.None
        Me.chartMain.Series.Add(Series10)
        Me.chartMain.Size = New System.Drawing.Size(885, 794)
        Me.chartMain.TabIndex = 0
        Me.chartMain.Text = "داشبورد"
        '
        'cntMenu1
        '
        Me.cntMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cntMenu1_chartType})
        Me.cntMenu1.Name = "cntMenu1"
        Me.cntMenu1.Size = New System.Drawing.Size(153, 48)
        '
        'cntMenu1_chartType
        '
        Me.cntMenu1_chartType.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cntMenu1_chartType_Point, Me.cntMenu1_chartType_line, Me.cntMenu1_chartType_bar, Me.cntMenu1_chartType_column, Me.cntMenu1_chartType_area, Me.cntMenu1_chartType_pie, Me.cntMenu1_chartType_doughnut, Me.cntMenu1_chartType_Range, Me.cntMenu1_chartType_RangeBar, Me.cntMenu1_chartType_RangeColumn, Me.cntMenu1_chartType_Funnel, Me.cntMenu1_chartType_Pyramid, Me.cntMenu1_chartType_sep1, Me.cntMenu1_chartType_StackBar, Me.cntMenu1_chartType_StackColumn, Me.cntMenu1_chartType_FastPoint, Me.cntMenu1_chartType_Spline, Me.cntMenu1_chartType_StepLine, Me.cntMenu1_chartType_FastLine, Me.cntMenu1_chartType_StackBar100, Me.cntMenu1_chartType_StackedColumn100, Me.cntMenu1_chartType_SplineArea, Me.cntMenu1_chartType_StackedArea, Me.cntMenu1_chartType_StackedArea100, Me.cntMenu1_chartType_Stock, Me.cntMenu1_chartType_CandlesticToolStripMenuItem, Me.cntMenu1_chartType_SplineRangeToolStripMenuItem, Me.cntMenu1_chartType_RadarToolStripMenuItem, Me.cntMenu1_chartType_PolarToolStripMenuItem, Me.cntMenu1_chartType_ErrorBarToolStripMenuItem, Me.cntMenu1_chartType_BoxPlotToolStripMenuItem, Me.cntMenu1_chartType_Renko, Me.cntMenu1_chartType_ThreeLineBreakToolStripMenuItem, Me.cntMenu1_chartType_KagiToolStripMenuItem, Me.cntMenu1_chartType_PointAndFingerToolStripMenuItem})
        Me.cntMenu1_chartType.Name = "cntMenu1_chartType"
        Me.cntMenu1_chartType.Size = New System.Drawing.Size(152, 22)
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
        'UCPlanDashboard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ContextMenuStrip = Me.cntMenu1
        Me.Controls.Add(Me.chartMain)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "UCPlanDashboard"
        Me.Size = New System.Drawing.Size(885, 794)
        CType(Me.chartMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cntMenu1.ResumeLayout(False)
        Me.ResumeLayout(False)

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
    Friend WithEvents cntMenu1_chartType_StackBar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMenu1_chartType_StackColumn As System.Windows.Forms.ToolStripMenuItem

End Class
