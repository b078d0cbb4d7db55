' Turns a stored query into a chart tile and keeps the user's view choices for it. The query
' template stays in v_selectText; loadChart(String) or filter_Action replace its date markers,
' then refreshChartInThread runs initChart on the calling thread and refreshChart on a task, which
' fills v_dt through getDT and adds each row as a colored point through Invoke. The two DataTable
' overloads of loadChart draw a given table at once on the calling thread, the second with one
' series per named field. Settings are keyed by "Dashboard-", the current user name and this
' control's Name, so two tiles with the same Name share them. Menu handlers change those settings
' and raise Action with a request string, which the host answers.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Threading
''' <summary>
''' Dashboard tile that charts one stored report query. Chart type, 3D, legend, caption and size are
''' kept per user and per tile with SaveSetting, and the order is kept in NORVEVIAUserDashReport.
''' </summary>
Public Class UCAIPChart
    ''' <summary>
    ''' Passed to the dashboard manager form and, through CLng, into the order update. The "-1"
    ''' default converts cleanly, so updateOrderNo still builds a statement before real ids are set.
    ''' </summary>
    Public v_dashboardID As String = "-1"
    Public v_reportID As String = "-1"
    ''' <summary>
    ''' Holds the table last loaded. Each load replaces it, and refreshChartInThread sets it to a
    ''' new empty table when the query or drawing fails.
    ''' </summary>
    Public v_dt As DataTable = Nothing
    ''' <summary>
    ''' Query template with its date markers left in place, so loadChart() can rerun it and
    ''' substitute fresh dates each time. filter_Action never writes it back, so a later refresh
    ''' returns to today's date.
    ''' </summary>
    Public v_selectText As String = ""
    ''' <summary>
    ''' Caption template. Only the single-date path rewrites txtCaption from it, swapping a fixed
    ''' word for a phrase plus the chosen date.
    ''' </summary>
    Public v_originCaption As String = ""

    ''' <summary>
    ''' Raised with "ZoomInc", "ZoomDec", "ChangeSize", "changeorder" or "changesetting"; every
    ''' request except "changesetting" passes this control as the sender.
    ''' </summary>
    Public Event Action(ByRef a_sender As Object, ByVal a_request As String)


    ''' <summary>
    ''' With v_zoomTo, -1 means no zoom: the load methods call ScaleView.Zoom only when both bounds
    ''' are above -1, so setting just one has no effect.
    ''' </summary>
    Private v_zoomFrom As Double = -1
    Private v_zoomTo As Double = -1
    Private v_OrderNo As Integer

    Public Property NORVEVIAChart() As Chart
        Get
            Return chartMain
        End Get
        Set(ByVal value As Chart)
            chartMain = value
        End Set
    End Property

    ''' <summary>
    ''' Looks the area up by the name "chartArea", which initChart and the loadChart overloads give
    ''' to area 0 before any other use.
    ''' </summary>
    Public Property NORVEVIAChartArea() As ChartArea
        Get
            Return chartMain.ChartAreas.Item("chartArea")
        End Get
        Set(ByVal value As ChartArea)
            chartMain.ChartAreas.Item("chartArea") = value
        End Set
    End Property

    ''' <summary>
    ''' Setting this changes the menu check; when the value actually changes, CheckedChanged calls
    ''' changeChart3D, which applies it to every area and saves it.
    ''' </summary>
    Public Property is3D() As Boolean
        Get
            Return cntMenu1_3D.Checked
        End Get
        Set(ByVal value As Boolean)
            cntMenu1_3D.Checked = value
        End Set
    End Property

    ''' <summary>
    ''' Same chain as is3D: a changed check runs changeLegendEnable, which toggles every legend and
    ''' saves "LegEn".
    ''' </summary>
    Public Property isLegendShow() As Boolean
        Get
            Return cntMenu1_Legend.Checked
        End Get
        Set(ByVal value As Boolean)
            cntMenu1_Legend.Checked = value
        End Set
    End Property

    ''' <summary>
    ''' The getter reads the saved setting, not the series, so it reports the last saved type even
    ''' if a series was changed directly. The setter goes through changeChartType, which applies the
    ''' type to every series and saves it.
    ''' </summary>
    Public Property NORVEVIAChartType() As DataVisualization.Charting.SeriesChartType
        Get
            Return GetSetting("MMLawTanghih", "Dashboard-" + g_UserCurr.usrname + "-" + Me.Name, "ChType", 7)
        End Get
        Set(ByVal value As DataVisualization.Charting.SeriesChartType)
            changeChartType(value)
        End Set
    End Property

    Public Property zoomFrom() As Double
        Get
            Return v_zoomFrom
        End Get
        Set(ByVal value As Double)
            v_zoomFrom = value
        End Set
    End Property

    Public Property zoomTo() As Double
        Get
            Return v_zoomTo
        End Get
        Set(ByVal value As Double)
            v_zoomTo = value
        End Set
    End Property
    Public ReadOnly Property CaptionTextBox() As TextBox
        Get
            Return txtCaption
        End Get
    End Property
    Public Property CaptionReport() As String
        Get
            Return txtCaption.Text()
        End Get
        Set(ByVal value As String)
            ' The value is passed through sd, then turned into trimmed text before it is shown.
            txtCaption.Text = sd(value).ToString.Trim
        End Set
    End Property
    Public Property isShowCaptionReport() As Boolean
        Get
            Return txtCaption.Visible
        End Get
        Set(ByVal value As Boolean)
            txtCaption.Visible = value
            ' Changing the menu check raises its CheckedChanged handler, which also saves the
            ' "Cap" setting; setting the same value again saves nothing.
            cntMenu1_hasReportCap.Checked = value
        End Set
    End Property
    Public Property OrderNo() As Integer
        Get
            Return v_OrderNo
        End Get
        Set(ByVal value As Integer)
            v_OrderNo = value
        End Set
    End Property


    ''' <summary>
    ''' Rebuilds the chart to a single empty series named after this control, because refreshChart
    ''' and loadChart(DataTable) add points to Series(Me.Name). Area 0 is renamed "chartArea" here
    ''' since every later lookup uses that name. The saved settings are then read with defaults of
    ''' StackedBar, no 3D, no legend and caption shown; the string "1" or "0" converts to True or
    ''' False.
    ''' </summary>
    Private Sub initChart(ByVal a_chart As DataVisualization.Charting.Chart)
        a_chart.Series.Clear()

        a_chart.Series.Add(Name)

        a_chart.ChartAreas.Item(0).Name = "chartArea"
        With a_chart.ChartAreas.Item(0)
            Dim ch As SeriesChartType = GetSetting("MMLawTanghih", "Dashboard-" + g_UserCurr.usrname + "-" + Me.Name, "ChType", SeriesChartType.StackedBar)
            Dim isUI3D As Boolean = GetSetting("MMLawTanghih", "Dashboard-" + g_UserCurr.usrname + "-" + Me.Name, "UI3D", "0")
            Dim isleg As Boolean = GetSetting("MMLawTanghih", "Dashboard-" + g_UserCurr.usrname + "-" + Me.Name, "LegEn", "0")
            Dim isCap As Boolean = GetSetting("MMLawTanghih", "Dashboard-" + g_UserCurr.usrname + "-" + Me.Name, "Cap", "1")

            ' Assigning the property goes through changeChartType, so the type read from the
            ' settings is written straight back to them.
            NORVEVIAChartType = ch
            ' Setting the checks here triggers their CheckedChanged handlers, which apply legend
            ' and 3D to the chart, so the chart follows the menu state.
            cntMenu1_Legend.Checked = isleg
            cntMenu1_3D.Checked = isUI3D
            isShowCaptionReport = isCap

            a_chart.Series(Name).ChartType = ch
            a_chart.Series(Name).IsValueShownAsLabel = True
            a_chart.Series(Name).IsVisibleInLegend = True
            a_chart.Series(Name).LegendText = ""
        End With
    End Sub

    ''' <summary>
    ''' Overload resolution picks the Chart overload for chartMain; this one is chosen only for
    ''' arguments not typed as Chart, and then does nothing.
    ''' </summary>
    Private Sub initChart(ByVal chartMain As Object)
    End Sub

    ''' <summary>
    ''' Runs on the task started by refreshChartInThread. Column 0 of each row becomes the X label
    ''' and column 1 the Y value, so the query must return at least two columns. Every chart change
    ''' is sent to the UI thread with Invoke.
    ''' </summary>
    Public Sub refreshChart(ByVal a_selectRpt As String, ByVal a_chart As DataVisualization.Charting.Chart)
        ' Any single-date marker still left in the text is replaced with today's date before the
        ' query runs.
        a_selectRpt = mdlDB.MReplace(a_selectRpt, "?????1CD", getDate)
        v_dt = getDT(a_selectRpt, Me.Name + ".refreshChart.TwoPram")
        Dim cnt As Integer = 0
        Dim cnt1 As Integer = 0
        a_chart.ForeColor = Color.FromArgb(255, 255, 255)
        For Each row As DataRowView In v_dt.DefaultView
            ' Invoke waits until the UI thread has run the block, so the block always sees cnt as
            ' it is before the increment after it.
            a_chart.Invoke(Sub()
                               Dim index = a_chart.Series(Me.Name).Points.AddXY(row(0).ToString.Trim(), row(1).ToString())
                               a_chart.Series(Me.Name).Points(index).IsValueShownAsLabel = True
                               a_chart.Series(Me.Name).Points(index).IsVisibleInLegend = True
                               a_chart.ForeColor = Color.FromArgb(255, 255, 255)
                               a_chart.Series(Me.Name).Points(index).LabelForeColor = Color.White
                               a_chart.Series(Me.Name).Points(index).LabelBackColor = Color.DarkBlue
                               ' cnt1 steps 1 to 7 and is reset at 7, cycling seven color formulas
                               ' while cnt grows by 5 per row. Row 0: cnt 0, cnt1 1, color
                               ' (0,0,255). Row 1: cnt 5, cnt1 2, color (250,5,250). Row 6: cnt
                               ' 30, cnt1 7, color (30,30,30), then cnt1 returns to 0.
                               cnt1 += 1
                               Try
                                   ' The cycling colors cover rows 0 to 50, where cnt stays at 250
                                   ' or less and each channel stays within 0 to 255.
                                   If cnt < 255 Then
                                       If cnt1 = 1 Then
                                           a_chart.Series(Me.Name).Points(index).Color = Color.FromArgb(cnt, cnt, 255 - cnt)
                                       ElseIf cnt1 = 2 Then
                                           a_chart.Series(Me.Name).Points(index).Color = Color.FromArgb(255 - cnt, cnt, 255 - cnt)
                                       ElseIf cnt1 = 3 Then
                                           a_chart.Series(Me.Name).Points(index).Color = Color.FromArgb(cnt, 255 - cnt, 255 - cnt)
                                       ElseIf cnt1 = 4 Then
                                           a_chart.Series(Me.Name).Points(index).Color = Color.FromArgb(255 - cnt, 255 - cnt, cnt)
                                       ElseIf cnt1 = 5 Then
                                           a_chart.Series(Me.Name).Points(index).Color = Color.FromArgb(255 - cnt, cnt, cnt)
                                       ElseIf cnt1 = 6 Then
                                           a_chart.Series(Me.Name).Points(index).Color = Color.FromArgb(cnt, 255 - cnt, cnt)
                                       Else
                                           a_chart.Series(Me.Name).Points(index).Color = Color.FromArgb(cnt, cnt, cnt)
                                           cnt1 = 0
                                       End If
                                   Else
                                       ' From row 51 (cnt 255) the color is a single ramp; row 51
                                       ' gives arguments (255,0,255) to getColorRange, and row 102
                                       ' (cnt 510) starts the second branch with (0,255,0).
                                       If cnt < 510 Then
                                           a_chart.Series(Me.Name).Points(index).Color = Color.FromArgb(getColorRange(510 - cnt), getColorRange(cnt - 255), getColorRange(510 - cnt))
                                       Else
                                           a_chart.Series(Me.Name).Points(index).Color = Color.FromArgb(getColorRange(cnt - 510), getColorRange(765 - cnt), getColorRange(cnt - 510))
                                       End If
                                   End If
                               Catch ex As Exception
                                   ' A color failure only beeps; the point stays on the chart with
                                   ' its default color and the loop goes on.
                                   Beep()
                               End Try
                               ' Repaints the whole control after each point, so the tile fills in
                               ' row by row as the task runs.
                               Me.Refresh()
                           End Sub)
            cnt += 5
        Next

        ' Axis settings run once after all points are in, still on the UI thread. Interval 1 gives
        ' every X category its own label.
        a_chart.Invoke(Sub()
                           a_chart.ChartAreas("chartArea").AxisX.LabelStyle.IsEndLabelVisible = True
                           a_chart.ChartAreas("chartArea").AxisX.LabelStyle.Interval = 1
                           a_chart.ChartAreas("chartArea").AxisY.LabelStyle.IsEndLabelVisible = True
                           a_chart.ChartAreas("chartArea").AxisY.IsLabelAutoFit = True
                           a_chart.ChartAreas("chartArea").AxisX.ScaleView.Zoomable = True
                           If zoomFrom > -1 AndAlso zoomTo > -1 Then a_chart.ChartAreas("chartArea").AxisX.ScaleView.Zoom(zoomFrom, zoomTo)

                           Me.Refresh()
                       End Sub)
    End Sub

    ''' <summary>
    ''' Reruns the last query; before any query has been loaded this does nothing.
    ''' </summary>
    Public Sub loadChart()
        If v_selectText.Trim.Equals("") Then Exit Sub
        loadChart(v_selectText)
    End Sub

    ''' <summary>
    ''' The caption and the query are updated here, but drawing happens later on a task, so the
    ''' chart is still empty when this returns.
    ''' </summary>
    Public Sub loadChart(ByVal a_selectRpt As String)
        v_selectText = a_selectRpt

        initChart(chartMain)

        Dim stDateFormatStr As String = ""
        Dim arDateFormatStr As String = ""

        ' Both locals start empty, so these lines always set both dates to today's date from
        ' getDate.
        If stDateFormatStr.Equals("") Then stDateFormatStr = getDate()
        If arDateFormatStr.Equals("") Then arDateFormatStr = getDate()

        Dim q As String = ""
        ' The range markers are checked first because "?????1CDF" and "?????1CDT" both begin with
        ' "?????1CD". Replacing the short marker first would leave a stray F or T in the query.
        If (Not v_selectText.Contains("?????1CDF")) AndAlso Not v_selectText.Contains("?????1CDT") AndAlso v_selectText.Contains("?????1CD") Then
            q = MReplace(v_selectText, "?????1CD", stDateFormatStr)
            txtCaption.Text = MReplace(v_originCaption, "امروز", "در تاريخ " + stDateFormatStr)
        Else
            q = MReplace(v_selectText, "?????1CDF", stDateFormatStr)
            q = MReplace(q, "?????1CDT", arDateFormatStr)
        End If
        ' The wait cursor is cleared by DefCursorMDI in the task's Finally, not here.
        WaitCursorMDI()
        refreshChartInThread(q)
    End Sub

    ''' <summary>
    ''' Draws a given table at once on the calling thread, with no query and no task. Colors follow
    ''' the same seven-step cycle and ramp as refreshChart. The legend default comes from the
    ''' current menu check, and the caption setting is not read.
    ''' </summary>
    Public Sub loadChart(ByVal a_dt As DataTable)
        chartMain.Series.Clear()

        chartMain.Series.Add(Name)
        v_dt = a_dt
        chartMain.ChartAreas.Item(0).Name = "chartArea"
        With chartMain.ChartAreas.Item(0)
            Dim ch As SeriesChartType = GetSetting("MMLawTanghih", "Dashboard-" + g_UserCurr.usrname + "-" + Me.Name, "ChType", SeriesChartType.StackedBar)
            Dim isUI3D As Boolean = GetSetting("MMLawTanghih", "Dashboard-" + g_UserCurr.usrname + "-" + Me.Name, "UI3D", "0")
            ' With no stored value, the legend keeps its current checked state instead of a fixed
            ' default.
            Dim isleg As Boolean = GetSetting("MMLawTanghih", "Dashboard-" + g_UserCurr.usrname + "-" + Me.Name, "LegEn", IIf(cntMenu1_Legend.Checked, "1", "0"))

            NORVEVIAChartType = ch
            cntMenu1_Legend.Checked = isleg
            cntMenu1_3D.Checked = isUI3D
            Dim cnt As Integer = 0
            chartMain.Series(Me.Name).ChartType = ch
            chartMain.Series(Me.Name).IsValueShownAsLabel = True
            chartMain.Series(Me.Name).IsVisibleInLegend = True
            chartMain.Series(Me.Name).LegendText = ""
            Dim cnt1 As Integer = 0
            For Each row As DataRowView In a_dt.DefaultView
                Dim index = chartMain.Series(Me.Name).Points.AddXY(row(0).ToString.Trim(), row(1).ToString())
                chartMain.Series(Me.Name).Points(index).IsValueShownAsLabel = True
                chartMain.Series(Me.Name).Points(index).IsVisibleInLegend = True
                cnt1 += 1
                If cnt < 255 Then
                    If cnt1 = 1 Then
                        chartMain.Series(Me.Name).Points(index).Color = Color.FromArgb(cnt, cnt, 255 - cnt)
                    ElseIf cnt1 = 2 Then
                        chartMain.Series(Me.Name).Points(index).Color = Color.FromArgb(255 - cnt, cnt, 255 - cnt)
                    ElseIf cnt1 = 3 Then
                        chartMain.Series(Me.Name).Points(index).Color = Color.FromArgb(cnt, 255 - cnt, 255 - cnt)
                    ElseIf cnt1 = 4 Then
                        chartMain.Series(Me.Name).Points(index).Color = Color.FromArgb(255 - cnt, 255 - cnt, cnt)
                    ElseIf cnt1 = 5 Then
                        chartMain.Series(Me.Name).Points(index).Color = Color.FromArgb(255 - cnt, cnt, cnt)
                    ElseIf cnt1 = 6 Then
                        chartMain.Series(Me.Name).Points(index).Color = Color.FromArgb(cnt, 255 - cnt, cnt)
                    Else
                        chartMain.Series(Me.Name).Points(index).Color = Color.FromArgb(cnt, cnt, cnt)
                        cnt1 = 0
                    End If
                Else
                    ' Color.FromArgb accepts only 0 to 255 per channel, so these values go through
                    ' getColorRange, as in refreshChart; from row 155 (cnt 770) on they are clamped.
                    If cnt < 510 Then
                        chartMain.Series(Me.Name).Points(index).Color = Color.FromArgb(getColorRange(510 - cnt), getColorRange(cnt - 255), getColorRange(510 - cnt))
                    Else
                        chartMain.Series(Me.Name).Points(index).Color = Color.FromArgb(getColorRange(cnt - 510), getColorRange(765 - cnt), getColorRange(cnt - 510))
                    End If
                End If
                cnt += 5
            Next
            chartMain.ChartAreas("chartArea").AxisX.LabelStyle.IsEndLabelVisible = True
            chartMain.ChartAreas("chartArea").AxisX.LabelStyle.Interval = 1
            chartMain.ChartAreas("chartArea").AxisY.LabelStyle.IsEndLabelVisible = True


            chartMain.ChartAreas("chartArea").AxisY.IsLabelAutoFit = True
            chartMain.ChartAreas("chartArea").AxisX.ScaleView.Zoomable = True
            If zoomFrom > -1 AndAlso zoomTo > -1 Then NORVEVIAChartArea.AxisX.ScaleView.Zoom(zoomFrom, zoomTo)
        End With
    End Sub

    ''' <summary>
    ''' Draws one series per comma-separated field in a_barFlds, with X taken from column a_XCap.
    ''' The series are cleared before the argument check, so blank arguments leave an empty chart.
    ''' Example: "cnt, sub," gives the series "cnt" and "sub"; the trailing empty item is skipped.
    ''' </summary>
    Public Sub loadChart(ByVal a_dt As DataTable, ByVal a_XCap As String, ByVal a_barFlds As String)
        chartMain.Series.Clear()
        If a_XCap.Trim.Equals("") OrElse a_barFlds.Trim.Equals("") Then Exit Sub
        v_dt = a_dt
        chartMain.ChartAreas.Item(0).Name = "chartArea"
        With chartMain.ChartAreas.Item(0)
            ' The type is applied to each series directly, so unlike initChart it is not written
            ' back to the settings.
            Dim ch As SeriesChartType = GetSetting("MMLawTanghih", "Dashboard-" + g_UserCurr.usrname + "-" + Me.Name, "ChType", SeriesChartType.StackedBar)
            Dim isUI3D As Boolean = GetSetting("MMLawTanghih", "Dashboard-" + g_UserCurr.usrname + "-" + Me.Name, "UI3D", "0")
            Dim isleg As Boolean = GetSetting("MMLawTanghih", "Dashboard-" + g_UserCurr.usrname + "-" + Me.Name, "LegEn", IIf(cntMenu1_Legend.Checked, "1", "0"))

            cntMenu1_Legend.Checked = isleg
            cntMenu1_3D.Checked = isUI3D
            Dim cnt As Integer = 0

            For Each bf As String In Split(a_barFlds, ",")
                If Not bf.Trim.Equals("") Then
                    chartMain.Series.Add(bf.Trim)
                    chartMain.Series.Item(bf.Trim).ChartType = ch
                    chartMain.Series.Item(bf.Trim).IsValueShownAsLabel = True
                    chartMain.Series.Item(bf.Trim).IsVisibleInLegend = True
                    ' Only the field named exactly "cnt" gets the first legend text; every other
                    ' field gets the second.
                    If bf.Trim.Equals("cnt") Then chartMain.Series.Item(bf.Trim).LegendText = "اصلي" Else chartMain.Series.Item(bf.Trim).LegendText = "فرعي"
                    ' Indexed X values place the points by position, so each row's points line up
                    ' across the series even though X is a text label.
                    chartMain.Series.Item(bf.Trim).IsXValueIndexed = True
                End If
            Next

            ' Every row adds one point to each series, so n rows and k fields give n times k
            ' points.
            For Each row As DataRowView In a_dt.DefaultView
                For Each bf As String In Split(a_barFlds, ",")
                    If Not bf.Trim.Equals("") Then
                        Dim index = chartMain.Series(bf.Trim).Points.AddXY(row(a_XCap).ToString.Trim(), row(bf.Trim).ToString())
                        chartMain.Series(bf.Trim).Points(index).IsValueShownAsLabel = True
                        chartMain.Series(bf.Trim).Points(index).IsVisibleInLegend = True
                    End If
                Next
            Next
            chartMain.ChartAreas("chartArea").AxisX.LabelStyle.IsEndLabelVisible = True
            chartMain.ChartAreas("chartArea").AxisX.LabelStyle.Interval = 1
            chartMain.ChartAreas("chartArea").AxisY.LabelStyle.IsEndLabelVisible = True
            ' The Y labels are set to a fixed step of 500 that also starts at 500.
            chartMain.ChartAreas("chartArea").AxisY.LabelStyle.IntervalType = DateTimeIntervalType.Number
            chartMain.ChartAreas("chartArea").AxisY.LabelStyle.IntervalOffsetType = DateTimeIntervalType.Number
            chartMain.ChartAreas("chartArea").AxisY.LabelStyle.Interval = 500
            chartMain.ChartAreas("chartArea").AxisY.LabelStyle.IntervalOffset = 500
            chartMain.ChartAreas("chartArea").AxisY.IsLabelAutoFit = True
            chartMain.ChartAreas("chartArea").AxisX.ScaleView.Zoomable = True
            ' Zoom is always set to positions 1 to 10 here; zoomFrom and zoomTo are not used.
            chartMain.ChartAreas("chartArea").AxisX.ScaleView.Zoom(1, 10)
        End With
    End Sub

    ''' <summary>
    ''' Exceptions are swallowed, so a failure while toggling or saving leaves the legends partly
    ''' changed and gives the caller no signal.
    ''' </summary>
    Public Sub changeLegendEnable(ByVal a_isEnable As Boolean)
        Try
            For Each leg As Legend In chartMain.Legends
                leg.Enabled = a_isEnable
            Next
            SaveSetting("MMLawTanghih", "Dashboard-" + g_UserCurr.usrname + "-" + Me.Name, "LegEn", IIf(a_isEnable, "1", "0"))
        Catch ex As Exception
        End Try
    End Sub

    Public Sub changeChart3D(ByVal a_is3D As Boolean)
        Try
            For Each area As ChartArea In chartMain.ChartAreas
                area.Area3DStyle.Enable3D = a_is3D
            Next
            SaveSetting("MMLawTanghih", "Dashboard-" + g_UserCurr.usrname + "-" + Me.Name, "UI3D", IIf(a_is3D, "1", "0"))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Each series is handled late bound as Object. The enum is saved as its number, which
    ''' initChart reads back and converts to the type.
    ''' </summary>
    Public Sub changeChartType(ByVal a_type As DataVisualization.Charting.SeriesChartType)
        Try
            For Each ser As Object In chartMain.Series
                ser.ChartType = a_type
            Next
            SaveSetting("MMLawTanghih", "Dashboard-" + g_UserCurr.usrname + "-" + Me.Name, "ChType", a_type)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Each handler below sets one chart type for all series and saves it through changeChartType;
    ''' the handler names do not always match the type they set.
    ''' </summary>
    Private Sub SLineToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMenu1_chartType_FastPoint.Click
        changeChartType(SeriesChartType.FastPoint)
    End Sub

    Private Sub cntMenu1_chartType_Point_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMenu1_chartType_Point.Click
        changeChartType(SeriesChartType.Point)
    End Sub

    Private Sub cntMenu1_chartType_line_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMenu1_chartType_line.Click
        changeChartType(SeriesChartType.Line)
    End Sub

    Private Sub cntMenu1_chartType_bar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMenu1_chartType_bar.Click
        changeChartType(SeriesChartType.Bar)
    End Sub

    Private Sub cntMenu1_chartType_column_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMenu1_chartType_column.Click
        changeChartType(SeriesChartType.Column)
    End Sub

    Private Sub cntMenu1_chartType_area_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMenu1_chartType_area.Click
        changeChartType(SeriesChartType.Area)
    End Sub

    Private Sub cntMenu1_chartType_pie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMenu1_chartType_pie.Click
        changeChartType(SeriesChartType.Pie)
    End Sub

    Private Sub cntMenu1_chartType_doughnut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMenu1_chartType_doughnut.Click
        changeChartType(SeriesChartType.Doughnut)
    End Sub

    Private Sub cntMenu1_chartType_Range_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMenu1_chartType_Range.Click
        changeChartType(SeriesChartType.Range)
    End Sub

    Private Sub cntMenu1_chartType_RangeBar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMenu1_chartType_RangeBar.Click
        changeChartType(SeriesChartType.RangeBar)
    End Sub

    Private Sub cntMenu1_chartType_RangeColumn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMenu1_chartType_RangeColumn.Click
        changeChartType(SeriesChartType.RangeColumn)
    End Sub

    Private Sub cntMenu1_chartType_Funnel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMenu1_chartType_Funnel.Click
        changeChartType(SeriesChartType.Funnel)
    End Sub

    Private Sub cntMenu1_chartType_Pyramid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMenu1_chartType_Pyramid.Click
        changeChartType(SeriesChartType.Pyramid)
    End Sub

    Private Sub cntMenu1_chartType_Spline_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMenu1_chartType_Spline.Click
        changeChartType(SeriesChartType.Spline)
    End Sub

    Private Sub cntMenu1_chartType_StepLine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMenu1_chartType_StepLine.Click
        changeChartType(SeriesChartType.StepLine)
    End Sub

    Private Sub cntMenu1_chartType_FastLine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMenu1_chartType_FastLine.Click
        changeChartType(SeriesChartType.FastLine)
    End Sub

    Private Sub cntMenu1_chartType_StackBar100_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMenu1_chartType_StackBar100.Click
        changeChartType(SeriesChartType.StackedBar100)
    End Sub

    Private Sub cntMenu1_chartType_StackedColumn100_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMenu1_chartType_StackedColumn100.Click
        changeChartType(SeriesChartType.StackedColumn100)
    End Sub

    Private Sub cntMenu1_chartType_SplineArea_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMenu1_chartType_SplineArea.Click
        changeChartType(SeriesChartType.SplineArea)
    End Sub

    Private Sub cntMenu1_chartType_StackedArea_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMenu1_chartType_StackedArea.Click
        changeChartType(SeriesChartType.StackedArea)
    End Sub

    Private Sub cntMenu1_chartType_StackedArea100_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMenu1_chartType_StackedArea100.Click
        changeChartType(SeriesChartType.StackedArea100)
    End Sub

    Private Sub cntMenu1_chartType_Stock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMenu1_chartType_Stock.Click
        changeChartType(SeriesChartType.Stock)
    End Sub

    Private Sub cntMenu1_chartType_CandlesticToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMenu1_chartType_CandlesticToolStripMenuItem.Click
        changeChartType(SeriesChartType.Candlestick)
    End Sub

    Private Sub cntMenu1_chartType_SplineRangeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMenu1_chartType_SplineRangeToolStripMenuItem.Click
        changeChartType(SeriesChartType.SplineRange)
    End Sub

    Private Sub cntMenu1_chartType_RadarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMenu1_chartType_RadarToolStripMenuItem.Click
        changeChartType(SeriesChartType.Radar)
    End Sub

    Private Sub cntMenu1_chartType_PolarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMenu1_chartType_PolarToolStripMenuItem.Click
        changeChartType(SeriesChartType.Polar)
    End Sub

    Private Sub cntMenu1_chartType_ErrorBarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMenu1_chartType_ErrorBarToolStripMenuItem.Click
        changeChartType(SeriesChartType.ErrorBar)
    End Sub

    Private Sub cntMenu1_chartType_BoxPlotToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMenu1_chartType_BoxPlotToolStripMenuItem.Click
        changeChartType(SeriesChartType.BoxPlot)
    End Sub

    Private Sub cntMenu1_chartType_Renko_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMenu1_chartType_Renko.Click
        changeChartType(SeriesChartType.Renko)
    End Sub

    Private Sub cntMenu1_chartType_ThreeLineBreakToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMenu1_chartType_ThreeLineBreakToolStripMenuItem.Click
        changeChartType(SeriesChartType.ThreeLineBreak)
    End Sub

    Private Sub cntMenu1_chartType_KagiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMenu1_chartType_KagiToolStripMenuItem.Click
        changeChartType(SeriesChartType.Kagi)
    End Sub

    Private Sub cntMenu1_chartType_PointAndFingerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMenu1_chartType_PointAndFingerToolStripMenuItem.Click
        changeChartType(SeriesChartType.PointAndFigure)
    End Sub

    Private Sub cntMenu1_chartType_StackBar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMenu1_chartType_StackBar.Click
        changeChartType(SeriesChartType.StackedBar)
    End Sub

    Private Sub cntMenu1_chartType_StackColumn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMenu1_chartType_StackColumn.Click
        changeChartType(SeriesChartType.StackedColumn)
    End Sub

    ''' <summary>
    ''' Also runs when code sets the check, as initChart and the load methods do.
    ''' </summary>
    Private Sub cntMenu1_Legend_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMenu1_Legend.CheckedChanged
        changeLegendEnable(cntMenu1_Legend.Checked)
    End Sub
    Private Sub cntMenu1_3D_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMenu1_3D.CheckedChanged
        changeChart3D(cntMenu1_3D.Checked)
    End Sub
    ''' <summary>
    ''' Scales both sides by 1.2 and rounds to whole pixels: 300 becomes 360, and ZoomDec turns 360
    ''' back into 300. Odd sizes can drift by a pixel (301 becomes 361, then 301).
    ''' </summary>
    Private Sub cntMenu1_zoomInc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMenu1_zoomInc.Click
        Me.Width = Me.Width * 1.2
        Me.Height = Me.Height * 1.2
        SaveSetting("MMLawTanghih", "Dashboard-" + g_UserCurr.usrname + "-" + Me.Name, "W", Me.Width)
        SaveSetting("MMLawTanghih", "Dashboard-" + g_UserCurr.usrname + "-" + Me.Name, "H", Me.Height)
        ' The new size is saved before the event, so the host reads the stored values when it
        ' re-lays out the tiles.
        RaiseEvent Action(Me, "ZoomInc")
    End Sub

    Private Sub cntMenu1_zoomDec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMenu1_zoomDec.Click
        Me.Width = Me.Width / 1.2
        Me.Height = Me.Height / 1.2
        SaveSetting("MMLawTanghih", "Dashboard-" + g_UserCurr.usrname + "-" + Me.Name, "W", Me.Width)
        SaveSetting("MMLawTanghih", "Dashboard-" + g_UserCurr.usrname + "-" + Me.Name, "H", Me.Height)
        RaiseEvent Action(Me, "ZoomDec")
    End Sub

    Private Sub cntMenu1_Legend_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cntMenu1_Legend.Click
    End Sub

    Private Sub cntMenu1_hasReportCap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMenu1_hasReportCap.Click
    End Sub

    ''' <summary>
    ''' The saved value is read back through isShowCaptionReport, that is txtCaption.Visible, just
    ''' set on the line above.
    ''' </summary>
    Private Sub cntMenu1_hasReportCap_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMenu1_hasReportCap.CheckedChanged
        txtCaption.Visible = cntMenu1_hasReportCap.Checked
        SaveSetting("MMLawTanghih", "Dashboard-" + g_UserCurr.usrname + "-" + Me.Name, "Cap", IIf(isShowCaptionReport, "1", "0"))
    End Sub

    ''' <summary>
    ''' Opens the dashboard manager for this tile's dashboard and report ids. Removing the handler
    ''' before adding it keeps one subscription; on a new form the removal has no effect.
    ''' </summary>
    Private Sub cntMenu1_DashMNG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMenu1_DashMNG.Click
        Dim dm As New frmNORVEVIADashboardMNG
        dm.v_callerName = Me.Name + "."
        RemoveHandler dm.Action, AddressOf DashManagerAction
        AddHandler dm.Action, AddressOf DashManagerAction
        dm.show4DashSetting(v_dashboardID, v_reportID)
    End Sub

    ''' <summary>
    ''' Only "changedDashboardSetting" is forwarded, as "changesetting", with the manager's sender.
    ''' Delete, save and close requests are ignored.
    ''' </summary>
    Private Sub DashManagerAction(ByRef a_sender As Object, ByVal a_req As String)
        If a_req.Trim.Equals("delDashRpt") OrElse a_req.Trim.Equals("saveDashRpt") Then
        ElseIf a_req.Trim.Equals("closed") Then
        ElseIf a_req.Trim.Equals("changedDashboardSetting") Then
            RaiseEvent Action(a_sender, "changesetting")
        End If
    End Sub

    ''' <summary>
    ''' Moving up from order 0 gives -1, which is put back to 0 and ends the call, so nothing is
    ''' saved and no event is raised. There is no upper bound when moving down.
    ''' </summary>
    Private Sub cntMenu1_goUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMenu1_goUp.Click
        OrderNo = OrderNo - 1
        If OrderNo < 0 Then
            OrderNo = 0
            Exit Sub
        End If
        Me.updateOrderNo()
        RaiseEvent Action(Me, "changeorder")
    End Sub

    Private Sub cntMenu1_goDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMenu1_goDown.Click
        OrderNo = OrderNo + 1
        Me.updateOrderNo()
        RaiseEvent Action(Me, "changeorder")
    End Sub

    ''' <summary>
    ''' Both ids go through CLng, so only whole numbers reach the statement; non-numeric ids throw,
    ''' and the message box shows the error. The second argument is a tag made of the control name,
    ''' the order and the two ids.
    ''' </summary>
    Public Sub updateOrderNo()
        Try
            SQLExecCMD("update NORVEVIAUserDashReport set OrdNo=" + OrderNo.ToString.Trim + " where F_NORVEVIAUserDashboardID=" + CLng(v_dashboardID.Trim).ToString + " and F_NORVEVIAReportID=" + CLng(v_reportID.Trim).ToString, Me.Name + ".updateOrderNo." + OrderNo.ToString.Trim + ".dashId." + v_dashboardID + ".reportId." + v_reportID)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "")
        End Try
    End Sub

    Private Sub cntMenu1_refreshReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMenu1_refreshReport.Click
        loadChart()
    End Sub

    Private Sub btnFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFilter.Click
        ' Since both range markers contain "?????1CD", the filter opens for any date marker or for
        ' "?????1PLN"; otherwise the button does nothing.
        If (Not v_selectText.Contains("?????1CDF")) AndAlso (Not v_selectText.Contains("?????1CD")) AndAlso Not v_selectText.Contains("?????1PLN") Then Exit Sub

        Dim frm As New frmFilter
        frm.ucDate1.Enabled = False
        frm.chkIsPrinplan.Visible = False
        frm.chkIsSecplan.Visible = False

        ' Cases are checked in this order, so a query with both a date marker and "?????1PLN" gets
        ' only the date settings and the two plan boxes stay hidden.
        If v_selectText.Contains("?????1CDF") Then
            frm.ucDate1.DateCaption = "تاريخ از:"
            frm.ucDate1.Enabled = True
        ElseIf v_selectText.Contains("?????1CD") Then
            frm.ucDate1.Enabled = True
            frm.ucDate1.DateFrom = getDate()
            frm.ucDate1.txtDateTo.Visible = False
            frm.ucDate1.lblDateTo.Visible = False
            frm.ucDate1.btnNextDay.Visible = True
            frm.ucDate1.btnPrevDay.Visible = True
            frm.ucDate1.DateCaption = "تاريخ:"
        ElseIf v_selectText.Contains("?????1PLN") Then
            frm.chkIsPrinplan.Visible = True
            frm.chkIsSecplan.Visible = True
        End If

        ' The end date defaults to today in every case, including the single-date case where its
        ' box is hidden.
        frm.ucDate1.DateTo = getDate()
        AddHandler frm.Action, AddressOf filter_Action
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Runs when the filter form raises "filter". An empty start date gets a fixed early lower
    ''' bound and an empty end date gets today. Unlike loadChart(String), the dates go through
    ''' sqlLiteralText before substitution.
    ''' </summary>
    Public Sub filter_Action(ByRef a_sender As UCDateLimit, ByVal a_request As String)
        If a_request.Trim.Equals("filter") Then
            Dim stDateFormatStr As String = a_sender.DateFrom
            Dim arDateFormatStr As String = a_sender.DateTo

            If stDateFormatStr.Equals("") Then stDateFormatStr = "1285/01/01"
            If arDateFormatStr.Equals("") Then arDateFormatStr = getDate()
            Dim q As String = ""
            If (Not v_selectText.Contains("?????1CDF")) AndAlso Not v_selectText.Contains("?????1CDT") AndAlso v_selectText.Contains("?????1CD") Then
                q = MReplace(v_selectText, "?????1CD", sqlLiteralText(stDateFormatStr))
                txtCaption.Text = MReplace(v_originCaption, "امروز", "در تاريخ " + stDateFormatStr)
            Else
                q = MReplace(v_selectText, "?????1CDF", sqlLiteralText(stDateFormatStr))
                q = MReplace(q, "?????1CDT", sqlLiteralText(arDateFormatStr))
            End If
            WaitCursorMDI()
            refreshChartInThread(q)
        End If
    End Sub

    ''' <summary>
    ''' Doubles each single quote so the value stays inside a quoted SQL literal: a'b becomes a''b.
    ''' </summary>
    Private Shared Function sqlLiteralText(ByVal a_value As String) As String
        Return a_value.Replace("'", "''")
    End Function

    Private Sub refreshChartInThread(ByVal a_selectRpt As String)
        refreshChartInThread(a_selectRpt, chartMain)
    End Sub

    ''' <summary>
    ''' getDT and the point loop run on a task, and every point is marshalled back to the UI thread
    ''' with Invoke. DefCursorMDI runs on the task once drawing ends or fails. A failure is shown,
    ''' and v_dt is left an empty table, since the dashboard waits for v_dt to be set.
    ''' </summary>
    Private Sub refreshChartInThread(ByVal a_selectRpt As String, ByVal a_chart As DataVisualization.Charting.Chart)
        ' The task is created but not started until initChart has rebuilt the series on the
        ' calling thread, so refreshChart finds Series(Me.Name) ready.
        Dim newTStart As New System.Threading.Tasks.Task(Sub()
                                                             Try
                                                                 refreshChart(a_selectRpt, a_chart)
                                                             Catch ex As Exception
                                                                 v_dt = New DataTable
                                                                 a_chart.Invoke(Sub() MsgBox(ex.Message, MsgBoxStyle.Critical, ""))
                                                             Finally
                                                                 DefCursorMDI()
                                                             End Try
                                                         End Sub)
        initChart(a_chart)
        newTStart.Start()

        ' The calling thread sleeps two seconds after starting the task. When that is the UI
        ' thread, the task's Invoke calls wait until it wakes.
        System.Threading.Thread.Sleep(2000)

    End Sub

    Private Sub cntMenu1_widthSize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMenu1_widthSize.Click
        ' The box opens with the saved width, or the current width when none is saved.
        Dim x As String = InputBox("لطفا اندازه عرض نمودار را مشخص فرماييد", "عرض نمودار؟؟", GetSetting("MMLawTanghih", "Dashboard-" + g_UserCurr.usrname + "-" + Me.Name, "W", Me.Width))
        ' Cancel returns an empty string. Empty or non-numeric text leaves the width as it is.
        If Not IsNumeric(x) Then Exit Sub
        ' CInt rounds any decimal input, so "360.6" sets 361 pixels while the typed text is what
        ' gets saved.
        Me.Width = CInt(x)
        SaveSetting("MMLawTanghih", "Dashboard-" + g_UserCurr.usrname + "-" + Me.Name, "W", x)
        RaiseEvent Action(Me, "ChangeSize")
    End Sub

    Private Sub cntMenu1_heightSize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMenu1_heightSize.Click
        Dim x As String = InputBox("لطفا اندازه ارتفاع نمودار را مشخص فرماييد", "ارتفاع نمودار؟؟", GetSetting("MMLawTanghih", "Dashboard-" + g_UserCurr.usrname + "-" + Me.Name, "H", Me.Height))
        If Not IsNumeric(x) Then Exit Sub
        Me.Height = CInt(x)
        ' The typed text is saved as is, the same as for the width.
        SaveSetting("MMLawTanghih", "Dashboard-" + g_UserCurr.usrname + "-" + Me.Name, "H", x)
        RaiseEvent Action(Me, "ChangeSize")
    End Sub

    ''' <summary>
    ''' These two 3D handlers hold no code; the 3D toggle works through cntMenu1_3D_CheckedChanged.
    ''' </summary>
    Private Sub cntMenu1_3D_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMenu1_3D.Click

    End Sub

    Private Sub cntMenu1_3D_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cntMenu1_3D.CheckStateChanged

    End Sub
End Class
