' Draws a DataTable as a multi-series chart and lets the user switch the chart type from a context
' menu, remembering the choice per user and per control. loadChart rebuilds every series from
' scratch, with one series per named column and one point per row of the table's default view,
' using a label column as the X value. It reads the chart type from the VB settings store under a
' key built from the current user name and this control's Name. changeChartType writes that same
' key, so a type picked from the menu is reused on the next load.
Imports System.Windows.Forms.DataVisualization.Charting


Public Class UCPlanDashboard

    ''' <summary>
    ''' a_XCap names the column whose text becomes each point's X label, and a_barFlds is a
    ''' comma-separated list of value columns, each becoming one series; for "cnt,sub" the chart
    ''' gets series "cnt" and "sub", each with one point per visible row.
    ''' </summary>
    Public Sub loadChart(ByVal a_dt As DataTable, ByVal a_XCap As String, a_barFlds As String)
        ' Old series are cleared before the argument check, so calling with an empty caption or
        ' field list leaves a blank chart rather than stale data.
        chartMain.Series.Clear()

        If (a_XCap.Trim().Equals("") OrElse a_barFlds.Trim().Equals("")) Then
            Exit Sub
        End If

        ' The first chart area is renamed so the axis setup below can address it by a fixed name
        ' whatever the designer called it.
        chartMain.ChartAreas(0).Name = "chartArea"

        ' With no stored value yet, the default is StackedBar; the stored integer is cast back to
        ' the enum, mirroring the CInt written by changeChartType.
        Dim t As SeriesChartType = CType(GetSetting("ObraLin", "Dashboard-" & g_UserCurr.usrname & "-" & Me.Name, "ChType", CInt(SeriesChartType.StackedBar)), SeriesChartType)
        ' Split keeps empty entries, so input such as "cnt,,sub" yields an empty middle element;
        ' both loops skip blank entries.
        Dim w() As String = Split(a_barFlds, ",")
        For Each fld In w
            If Not fld.Trim.Equals("") Then
                chartMain.Series.Add(fld.Trim)
                chartMain.Series(fld.Trim).ChartType = t
                chartMain.Series(fld.Trim).IsValueShownAsLabel = True
                chartMain.Series(fld.Trim).IsVisibleInLegend = True
                ' Only the series named exactly "cnt" gets the first legend text; every other
                ' series shares the second, so two non-"cnt" series show the same legend label.
                If fld.Trim.Equals("cnt") Then
                    chartMain.Series(fld.Trim).LegendText = "اصلي"
                Else
                    chartMain.Series(fld.Trim).LegendText = "فرعي"
                End If
                ' Indexed X values place points at positions 1, 2, 3... in row order instead of
                ' parsing the label text, which lets string labels line up across all series.
                chartMain.Series(fld.Trim).IsXValueIndexed = True
            End If
        Next

        ' Rows come from DefaultView, so any sort or row filter already set on the table decides
        ' which rows are plotted and in what order.
        For Each dr As DataRowView In a_dt.DefaultView
            For Each fld In w
                If Not fld.Trim.Equals("") Then
                    ' AddXY returns the index of the new point, used to set per-point label and
                    ' legend flags on exactly that point; the value is passed as its string form.
                    Dim num = chartMain.Series(fld.Trim).Points.AddXY(dr(a_XCap).ToString.Trim, dr(fld).ToString)
                    chartMain.Series(fld.Trim).Points(num).IsValueShownAsLabel = True
                    chartMain.Series(fld.Trim).Points(num).IsVisibleInLegend = True
                End If
            Next
        Next

        ' Interval 1 on the X axis asks for a label at every indexed position, so no category name
        ' is skipped.
        chartMain.ChartAreas("chartArea").AxisX.LabelStyle.IsEndLabelVisible = True
        chartMain.ChartAreas("chartArea").AxisX.LabelStyle.Interval = 1.0#

        chartMain.ChartAreas("chartArea").AxisY.LabelStyle.IsEndLabelVisible = True
        ' Numeric interval types make the Y labels step by plain numbers rather than date units.
        chartMain.ChartAreas("chartArea").AxisY.LabelStyle.IntervalType = DateTimeIntervalType.Number
        chartMain.ChartAreas("chartArea").AxisY.LabelStyle.IntervalOffsetType = DateTimeIntervalType.Number
        ' With interval and offset both 500, Y labels fall at 500, 1000, 1500 and so on; smaller
        ' values still plot but fall between labels.
        chartMain.ChartAreas("chartArea").AxisY.LabelStyle.Interval = 500
        chartMain.ChartAreas("chartArea").AxisY.LabelStyle.IntervalOffset = 500
        chartMain.ChartAreas("chartArea").AxisY.IsLabelAutoFit = True
        chartMain.ChartAreas("chartArea").AxisX.ScaleView.Zoomable = True
        ' Zooming to positions 1 through 10 shows at most the first ten rows at once; with 25 rows
        ' the rest are reached by scrolling the zoomable X axis.
        chartMain.ChartAreas("chartArea").AxisX.ScaleView.Zoom(1.0#, 10.0#)

    End Sub

    ''' <summary>
    ''' Each menu handler below only forwards its chart type to changeChartType, which both redraws
    ''' and stores the choice.
    ''' </summary>
    Private Sub SLineToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles cntMenu1_chartType_FastPoint.Click
        changeChartType(SeriesChartType.FastPoint)
    End Sub

    Private Sub cntMenu1_chartType_Point_Click(sender As Object, e As EventArgs) Handles cntMenu1_chartType_Point.Click
        changeChartType(SeriesChartType.Point)
    End Sub

    ''' <summary>
    ''' Applies one chart type to every existing series, then saves it under the same per-user,
    ''' per-control key that loadChart reads.
    ''' </summary>
    Public Sub changeChartType(a_type As SeriesChartType)
        Try
            ' The loop variable is typed Object, so ChartType is set through late binding on each
            ' series.
            For Each ss As Object In chartMain.Series
                ss.ChartType = a_type
            Next
            ' Saving comes after the loop, so if setting a series type throws, the catch skips the
            ' save and the stored type stays unchanged.
            SaveSetting("ObraLin", "Dashboard-" & g_UserCurr.usrname & "-" & Me.Name, "ChType", CInt(a_type))
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cntMenu1_chartType_line_Click(sender As Object, e As EventArgs) Handles cntMenu1_chartType_line.Click
        changeChartType(SeriesChartType.Line)
    End Sub

    Private Sub cntMenu1_chartType_bar_Click(sender As Object, e As EventArgs) Handles cntMenu1_chartType_bar.Click
        changeChartType(SeriesChartType.Bar)
    End Sub

    Private Sub cntMenu1_chartType_column_Click(sender As Object, e As EventArgs) Handles cntMenu1_chartType_column.Click
        changeChartType(SeriesChartType.Column)
    End Sub

    Private Sub cntMenu1_chartType_area_Click(sender As Object, e As EventArgs) Handles cntMenu1_chartType_area.Click
        changeChartType(SeriesChartType.Area)
    End Sub

    Private Sub cntMenu1_chartType_pie_Click(sender As Object, e As EventArgs) Handles cntMenu1_chartType_pie.Click
        changeChartType(SeriesChartType.Pie)
    End Sub

    Private Sub cntMenu1_chartType_doughnut_Click(sender As Object, e As EventArgs) Handles cntMenu1_chartType_doughnut.Click
        changeChartType(SeriesChartType.Doughnut)
    End Sub

    Private Sub cntMenu1_chartType_Range_Click(sender As Object, e As EventArgs) Handles cntMenu1_chartType_Range.Click
        changeChartType(SeriesChartType.Range)
    End Sub

    Private Sub cntMenu1_chartType_RangeBar_Click(sender As Object, e As EventArgs) Handles cntMenu1_chartType_RangeBar.Click
        changeChartType(SeriesChartType.RangeBar)
    End Sub

    Private Sub cntMenu1_chartType_RangeColumn_Click(sender As Object, e As EventArgs) Handles cntMenu1_chartType_RangeColumn.Click
        changeChartType(SeriesChartType.RangeColumn)
    End Sub

    Private Sub cntMenu1_chartType_Funnel_Click(sender As Object, e As EventArgs) Handles cntMenu1_chartType_Funnel.Click
        changeChartType(SeriesChartType.Funnel)
    End Sub

    Private Sub cntMenu1_chartType_Pyramid_Click(sender As Object, e As EventArgs) Handles cntMenu1_chartType_Pyramid.Click
        changeChartType(SeriesChartType.Pyramid)
    End Sub

    Private Sub cntMenu1_chartType_Spline_Click(sender As Object, e As EventArgs) Handles cntMenu1_chartType_Spline.Click
        changeChartType(SeriesChartType.Spline)
    End Sub

    Private Sub cntMenu1_chartType_StepLine_Click(sender As Object, e As EventArgs) Handles cntMenu1_chartType_StepLine.Click
        changeChartType(SeriesChartType.StepLine)
    End Sub

    Private Sub cntMenu1_chartType_FastLine_Click(sender As Object, e As EventArgs) Handles cntMenu1_chartType_FastLine.Click
        changeChartType(SeriesChartType.FastLine)
    End Sub

    Private Sub cntMenu1_chartType_StackBar100_Click(sender As Object, e As EventArgs) Handles cntMenu1_chartType_StackBar100.Click
        changeChartType(SeriesChartType.StackedBar100)
    End Sub

    Private Sub cntMenu1_chartType_StackedColumn100_Click(sender As Object, e As EventArgs) Handles cntMenu1_chartType_StackedColumn100.Click
        changeChartType(SeriesChartType.StackedColumn100)
    End Sub

    Private Sub cntMenu1_chartType_SplineArea_Click(sender As Object, e As EventArgs) Handles cntMenu1_chartType_SplineArea.Click
        changeChartType(SeriesChartType.SplineArea)
    End Sub

    Private Sub cntMenu1_chartType_StackedArea_Click(sender As Object, e As EventArgs) Handles cntMenu1_chartType_StackedArea.Click
        changeChartType(SeriesChartType.StackedArea)
    End Sub

    Private Sub cntMenu1_chartType_StackedArea100_Click(sender As Object, e As EventArgs) Handles cntMenu1_chartType_StackedArea100.Click
        changeChartType(SeriesChartType.StackedArea100)
    End Sub

    Private Sub cntMenu1_chartType_Stock_Click(sender As Object, e As EventArgs) Handles cntMenu1_chartType_Stock.Click
        changeChartType(SeriesChartType.Stock)
    End Sub

    Private Sub cntMenu1_chartType_CandlesticToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles cntMenu1_chartType_CandlesticToolStripMenuItem.Click
        changeChartType(SeriesChartType.Candlestick)
    End Sub

    Private Sub cntMenu1_chartType_SplineRangeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles cntMenu1_chartType_SplineRangeToolStripMenuItem.Click
        changeChartType(SeriesChartType.SplineRange)
    End Sub

    Private Sub cntMenu1_chartType_RadarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles cntMenu1_chartType_RadarToolStripMenuItem.Click
        changeChartType(SeriesChartType.Radar)
    End Sub

    Private Sub cntMenu1_chartType_PolarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles cntMenu1_chartType_PolarToolStripMenuItem.Click
        changeChartType(SeriesChartType.Polar)
    End Sub

    Private Sub cntMenu1_chartType_ErrorBarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles cntMenu1_chartType_ErrorBarToolStripMenuItem.Click
        changeChartType(SeriesChartType.ErrorBar)
    End Sub

    Private Sub cntMenu1_chartType_BoxPlotToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles cntMenu1_chartType_BoxPlotToolStripMenuItem.Click
        changeChartType(SeriesChartType.BoxPlot)
    End Sub

    Private Sub cntMenu1_chartType_Renko_Click(sender As Object, e As EventArgs) Handles cntMenu1_chartType_Renko.Click
        changeChartType(SeriesChartType.Renko)
    End Sub

    Private Sub cntMenu1_chartType_ThreeLineBreakToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles cntMenu1_chartType_ThreeLineBreakToolStripMenuItem.Click
        changeChartType(SeriesChartType.ThreeLineBreak)
    End Sub

    Private Sub cntMenu1_chartType_KagiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles cntMenu1_chartType_KagiToolStripMenuItem.Click
        changeChartType(SeriesChartType.Kagi)
    End Sub

    Private Sub cntMenu1_chartType_PointAndFingerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles cntMenu1_chartType_PointAndFingerToolStripMenuItem.Click
        changeChartType(SeriesChartType.PointAndFigure)
    End Sub

    ''' <summary>
    ''' StackedBar is also the default loadChart falls back to when nothing has been saved.
    ''' </summary>
    Private Sub cntMenu1_chartType_StackBar_Click(sender As Object, e As EventArgs) Handles cntMenu1_chartType_StackBar.Click
        changeChartType(SeriesChartType.StackedBar)
    End Sub

    Private Sub cntMenu1_chartType_StackColumn_Click(sender As Object, e As EventArgs) Handles cntMenu1_chartType_StackColumn.Click
        changeChartType(SeriesChartType.StackedColumn)
    End Sub
End Class
