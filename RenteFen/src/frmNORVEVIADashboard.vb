''' <summary>
''' A Windows Forms dashboard that fills itself with UCAIPChart controls, lays them out in rows and
''' loads each chart's SQL one after another while reporting progress in the title bar.
''' loadDashboards builds a fixed set of charts with hard-coded queries, while loadDashboard builds
''' charts from the report rows assigned to a dashboard id for the current user. Both append to
''' v_lstUC, and reArrajeUC, refreshReports and the caption/legend handlers all work from that list.
''' Chart sizes and the caption/legend toggles are kept per user with GetSetting/SaveSetting, so a
''' reload restores what zooming or the menus last saved.
''' </summary>
Public Class frmNORVEVIADashboard
    ''' <summary>
    ''' Every chart currently on the form, in layout order. reArrajeUC places them in this order and
    ''' the load loops fetch them in this order, so sorting or clearing it changes both.
    ''' </summary>
    Private v_lstUC As New Generic.List(Of UCAIPChart)
    ''' <summary>
    ''' Prefixed to the tag passed to getDT so the logged method name shows which caller opened this
    ''' dashboard.
    ''' </summary>
    Public v_callerName As String = ""
    ''' <summary>
    ''' Set by loadDashboard. It is read again when the dashboard is reloaded, when the manager form
    ''' is opened and as part of the settings key for the caption and legend toggles.
    ''' </summary>
    Private v_dashboardId As String = "-1"
    ''' <summary>
    ''' While True, the CheckedChanged handler ignores menu changes, so loadDashboard can restore
    ''' the saved check states without writing them back or touching charts.
    ''' </summary>
    Private v_ignoreMNuChecked As Boolean = False

    Public v_capForm As String = Me.Text

    ''' <summary>
    ''' Builds a fixed dashboard from hard-coded queries, all filtered to plans whose parent id is
    ''' 766. The layout is a top row of three third-width charts, then rows for plans, users and
    ''' daily/hourly counts. l_UC_X and l_UC_Y carry the running right edge and the next row's top,
    ''' and each row restarts X at 0. The charts are added to the form and to v_lstUC first and then
    ''' loaded in sequence. No Action handler is attached here, unlike loadDashboard.
    ''' </summary>
    Public Sub loadDashboards()
        Dim l_UC As New UCAIPChart
        Dim l_capForm As String, l_UC_X As Integer, l_UC_Y As Integer
        Dim li As Integer, l_ucLoad As UCAIPChart
        '======================================
        l_UC.Name = "UCChartTotal"
        l_UC.Left = 0
        l_UC.Top = 1
        l_UC.Width = Me.Width / 3
        l_UC.Height = Me.Height
        ' Each branch dedupes (plan caption, section text) pairs, drops rows with recstate -1 and
        ' sums text lengths. It then divides by a fixed constant and multiplies by 100. Casting to
        ' decimal(20,3) before the multiply avoids integer division. For example, a sum of
        ' 1,000,000 gives 100,000,000 / 83434874 = 1.1985…, which rounds to 1.20. The second and
        ' third branches repeat the first with planstate 1 and 2.
        l_UC.v_selectText = "select 'درصد کل' cap, cast((cast(sum(len(t.SECTIONTEXT)) as decimal(20,3))*100/83434874) as decimal(20,2)) smper from (" _
            & " select distinct p.caption, ls.SECTIONTEXT" _
            & " from lwlawplan lp" _
            & " inner join lwplan p on p.id=lp.f_lwplanid" _
            & " inner join lwsection ls  on lp.f_lwlawsecid=ls.ID" _
            & " where lp.recstate<>-1 and p.f_parentid=766" _
            & " ) t " _
            & " union all " _
            & "select 'درصد کدهاي اصلي' cap,cast((cast(sum(len(t.SECTIONTEXT)) as decimal(20,3))*100/83434874) as decimal(20,2)) smper" _
            & " from (" _
            & " select distinct p.caption, ls.SECTIONTEXT" _
            & " from lwlawplan lp" _
            & " inner join lwplan p on p.id=lp.f_lwplanid" _
            & " inner join lwsection ls  on lp.f_lwlawsecid=ls.ID" _
            & " where lp.planstate=1 AND lp.recstate<>-1 and p.f_parentid=766" _
            & " ) t " _
            & " union all " _
            & "select 'درصد کدهاي فرعي' cap,cast((cast(sum(len(t.SECTIONTEXT)) as decimal(20,3))*100/83434874) as decimal(20,2)) smper" _
            & " from (" _
            & " select distinct p.caption, ls.SECTIONTEXT" _
            & " from lwlawplan lp" _
            & " inner join lwplan p on p.id=lp.f_lwplanid" _
            & " inner join lwsection ls  on lp.f_lwlawsecid=ls.ID" _
            & " where lp.planstate=2 AND lp.recstate<>-1 and p.f_parentid=766" _
            & " ) t " _
            & ""

        ' A chart must be both on the form (to show) and in v_lstUC (to be loaded by the loop at
        ' the end).
        Me.Controls.Add(l_UC)
        Me.v_lstUC.Add(l_UC)
        ' Remembers the bottom and right edge so the next chart sits to the right and the next row
        ' starts below.
        l_UC_Y = l_UC.Bottom
        l_UC_X = l_UC.Right
        '======================================
        l_UC = New UCAIPChart
        l_UC.Name = "UCChartTotalLen"
        l_UC.Left = l_UC_X
        l_UC.Top = 1
        l_UC.Width = Me.Width / 3
        l_UC.Height = Me.Height
        ' The first branch subtracts the summed lengths from the same constant used as the
        ' percentage divisor above. The other branches return the raw sums for all rows, for
        ' planstate 1 and for planstate 2.
        l_UC.v_selectText = "select 'حجم باقيمانده' cap,83434874- sum(len(t.SECTIONTEXT)) sm" _
            & " from (" _
            & " select distinct p.caption, ls.SECTIONTEXT" _
            & " from lwlawplan lp" _
            & " inner join lwplan p on p.id=lp.f_lwplanid" _
            & " inner join lwsection ls  on lp.f_lwlawsecid=ls.ID" _
            & " where lp.recstate<>-1 and p.f_parentid=766" _
            & " ) t " _
            & " union all " _
            & "select 'حجم انجام شده' cap, sum(len(t.SECTIONTEXT)) sm" _
            & " from (" _
            & " select distinct p.caption, ls.SECTIONTEXT" _
            & " from lwlawplan lp" _
            & " inner join lwplan p on p.id=lp.f_lwplanid" _
            & " inner join lwsection ls  on lp.f_lwlawsecid=ls.ID" _
            & " where lp.recstate<>-1 and p.f_parentid=766" _
            & " ) t " _
            & " union all " _
            & "select 'حجم کدهاي اصلي' cap, sum(len(t.SECTIONTEXT)) sm " _
            & " from (" _
            & " select distinct p.caption, ls.SECTIONTEXT" _
            & " from lwlawplan lp" _
            & " inner join lwplan p on p.id=lp.f_lwplanid" _
            & " inner join lwsection ls  on lp.f_lwlawsecid=ls.ID" _
            & " where lp.planstate=1 AND lp.recstate<>-1 and p.f_parentid=766" _
            & " ) t " _
            & " union all " _
            & "select 'حجم کدهاي فرعي' cap, sum(len(t.SECTIONTEXT)) sm" _
            & " from (" _
            & " select distinct p.caption, ls.SECTIONTEXT" _
            & " from lwlawplan lp" _
            & " inner join lwplan p on p.id=lp.f_lwplanid" _
            & " inner join lwsection ls  on lp.f_lwlawsecid=ls.ID" _
            & " where lp.planstate=2 AND lp.recstate<>-1 and p.f_parentid=766" _
            & " ) t " _
            & ""

        Me.Controls.Add(l_UC)
        Me.v_lstUC.Add(l_UC)
        l_UC_Y = l_UC.Bottom
        l_UC_X = l_UC.Right
        '======================================
        l_UC = New UCAIPChart
        l_UC.Name = "UCChartTotalCNT"
        l_UC.Left = l_UC_X
        l_UC.Top = 1
        l_UC.Width = Me.Width / 3
        l_UC.Height = Me.Height
        ' Same structure as the length chart, but it counts section texts. COUNT on a column skips
        ' NULL text, so NULL sections are not counted. The first row is a fixed constant minus
        ' that count.
        l_UC.v_selectText = "select 'احکام باقيمانده' cap,246601- count(t.SECTIONTEXT) cnt" _
            & " from (" _
            & " select distinct p.caption, ls.SECTIONTEXT" _
            & " from lwlawplan lp" _
            & " inner join lwplan p on p.id=lp.f_lwplanid" _
            & " inner join lwsection ls  on lp.f_lwlawsecid=ls.ID" _
            & " where lp.recstate<>-1 and p.f_parentid=766" _
            & " ) t " _
            & " union all " _
            & "select 'احکام انجام شده' cap,  count(t.SECTIONTEXT) cnt" _
            & " from (" _
            & " select distinct p.caption, ls.SECTIONTEXT" _
            & " from lwlawplan lp" _
            & " inner join lwplan p on p.id=lp.f_lwplanid" _
            & " inner join lwsection ls  on lp.f_lwlawsecid=ls.ID" _
            & " where lp.recstate<>-1 and p.f_parentid=766" _
            & " ) t " _
            & " union all " _
            & "select 'احکام کدهاي اصلي' cap,  count(t.SECTIONTEXT) cnt " _
            & " from (" _
            & " select distinct p.caption, ls.SECTIONTEXT" _
            & " from lwlawplan lp" _
            & " inner join lwplan p on p.id=lp.f_lwplanid" _
            & " inner join lwsection ls  on lp.f_lwlawsecid=ls.ID" _
            & " where lp.planstate=1 AND lp.recstate<>-1 and p.f_parentid=766" _
            & " ) t " _
            & " union all " _
            & "select 'احکام کدهاي فرعي' cap,  count(t.SECTIONTEXT) cnt" _
            & " from (" _
            & " select distinct p.caption, ls.SECTIONTEXT" _
            & " from lwlawplan lp" _
            & " inner join lwplan p on p.id=lp.f_lwplanid" _
            & " inner join lwsection ls  on lp.f_lwlawsecid=ls.ID" _
            & " where lp.planstate=2 AND lp.recstate<>-1 and p.f_parentid=766" _
            & " ) t " _
            & ""

        Me.Controls.Add(l_UC)
        Me.v_lstUC.Add(l_UC)
        l_UC_Y = l_UC.Bottom
        l_UC_X = l_UC.Right
        '======================================
        'plan
        '======================================
        l_UC_X = 0
        ' The plan row starts at the left edge, just below the top row. Each of its four charts is
        ' half the form width, so together the row is twice the form's width.
        l_UC = New UCAIPChart
        l_UC.Name = "UCChartPln1"
        l_UC.Left = l_UC_X
        l_UC.Top = l_UC_Y
        l_UC.Width = Me.Width / 2
        l_UC.Height = Me.Height
        ' Counts distinct sections per plan caption, as a percentage of a fixed constant, ordered
        ' from highest. Unlike the text queries, this one does not join lwsection.
        l_UC.v_selectText = "select p.caption,cast(cast(count(distinct f_lwlawsecid) as decimal(20,3))*100/12995  as decimal(20,2)) cntper" _
            & " from lwlawplan lp" _
            & " inner join lwplan p on p.id=lp.f_lwplanid and p.f_parentid=766 and lp.recstate<>-1 " _
            & " group by p.caption" _
            & " order by cntper desc" _
            & ""

        Me.Controls.Add(l_UC)
        Me.v_lstUC.Add(l_UC)
        l_UC_X = l_UC.Right
        '===========================
        l_UC = New UCAIPChart
        l_UC.Name = "UCChartPln2"
        l_UC.Left = l_UC_X
        l_UC.Top = l_UC_Y
        l_UC.Width = Me.Width / 2
        l_UC.Height = Me.Height
        l_UC.v_selectText = "select p.caption,count(distinct f_lwlawsecid) cnt " _
            & " from lwlawplan lp" _
            & " inner join lwplan p on p.id=lp.f_lwplanid and p.f_parentid=766 and lp.recstate<>-1 " _
            & " group by p.caption" _
            & " order by cnt desc" _
            & ""


        Me.Controls.Add(l_UC)
        Me.v_lstUC.Add(l_UC)
        l_UC_X = l_UC.Right
        '===========================
        l_UC = New UCAIPChart
        l_UC.Name = "UCChartPln3"
        l_UC.Left = l_UC_X
        l_UC.Top = l_UC_Y
        l_UC.Width = Me.Width / 2
        l_UC.Height = Me.Height
        ' Per plan caption, the summed text length as a percentage of a different constant from
        ' the top-row charts. Ordering by caption after the percentage keeps ties in a stable
        ' order.
        l_UC.v_selectText = "select caption cap, cast(cast(sum(len(t.SECTIONTEXT)) as decimal(20,3))*100/9706615 as decimal(20,2)) smper from" _
            & " (" _
            & " select distinct p.caption, ls.SECTIONTEXT" _
            & " from lwlawplan lp" _
            & " inner join lwplan p on p.id=lp.f_lwplanid" _
            & " inner join lwsection ls  on lp.f_lwlawsecid=ls.ID" _
            & " where lp.recstate<>-1 and p.f_parentid=766" _
            & " ) t" _
            & " group by t.caption" _
            & " order by smper desc ,cap" _
            & ""

        Me.Controls.Add(l_UC)
        Me.v_lstUC.Add(l_UC)
        l_UC_X = l_UC.Right

        '===========================
        l_UC = New UCAIPChart
        l_UC.Name = "UCChartPln4"
        l_UC.Left = l_UC_X
        l_UC.Top = l_UC_Y
        l_UC.Width = Me.Width / 2
        l_UC.Height = Me.Height
        l_UC.v_selectText = "select caption cap, sum(len(t.SECTIONTEXT))  sm from" _
            & " (" _
            & " select distinct p.caption, ls.SECTIONTEXT" _
            & " from lwlawplan lp" _
            & " inner join lwplan p on p.id=lp.f_lwplanid" _
            & " inner join lwsection ls  on lp.f_lwlawsecid=ls.ID" _
            & " where lp.recstate<>-1 and p.f_parentid=766" _
            & " ) t" _
            & " group by t.caption" _
            & " order by sm desc ,cap" _
            & ""

        Me.Controls.Add(l_UC)
        Me.v_lstUC.Add(l_UC)
        ' Only the last plan chart moves l_UC_Y down, because the four plan charts share one top.
        l_UC_Y = l_UC.Bottom
        l_UC_X = l_UC.Right
        '===========================
        l_UC = New UCAIPChart
        l_UC.Name = "UCChartTotalPLN"
        l_UC.Left = 0
        l_UC.Top = l_UC_Y
        ' Twice the form width, so it spans the same width as the four half-width plan charts
        ' above it.
        l_UC.Width = Me.Width * 2
        l_UC.Height = Me.Height
        ' The same per-caption percentage as UCChartPln3, but divided by the top-row constant
        ' instead.
        l_UC.v_selectText = "select t.caption,cast((cast(sum(len(t.SECTIONTEXT)) as decimal(20,3))*100/83434874) as decimal(20,2)) smper from" _
            & " (" _
            & " select distinct p.caption, ls.SECTIONTEXT" _
            & " from lwlawplan lp" _
            & " inner join lwplan p on p.id=lp.f_lwplanid" _
            & " inner join lwsection ls  on lp.f_lwlawsecid=ls.ID" _
            & " where lp.recstate<>-1 and p.f_parentid=766" _
            & " ) t" _
            & " group by t.caption" _
            & " order by smper desc" _
            & ""

        Me.Controls.Add(l_UC)
        Me.v_lstUC.Add(l_UC)
        l_UC_Y = l_UC.Bottom
        l_UC_X = l_UC.Right
        '===========================================
        'USER
        '===========================================
        l_UC_X = 0
        l_UC = New UCAIPChart
        l_UC.Name = "UCChartUsr1"
        l_UC.NORVEVIAChart.Text = "تعداد کد کاربران"
        l_UC.Left = l_UC_X
        l_UC.Top = l_UC_Y
        l_UC.Width = Me.Width
        ' User-row charts are full form width and twice its height. Four of them are placed side
        ' by side.
        l_UC.Height = Me.Height * 2
        ' Counts lwlawplan rows per username for the same parent plan. Unlike the charts above, no
        ' recstate filter is applied.
        l_UC.v_selectText = "select username,count(*) cnt" _
            & " from lwlawplan " _
            & " where f_lwplanid in (select id from lwplan where f_parentid=766)" _
            & " group by username" _
            & " order by cnt desc" _
            & ""

        Me.Controls.Add(l_UC)
        Me.v_lstUC.Add(l_UC)
        l_UC_X = l_UC.Right

        '===========================
        l_UC = New UCAIPChart
        l_UC.Name = "UCChartUsr2"
        l_UC.NORVEVIAChart.Text = "تعداد کد هر ماه"
        ' Months are drawn as a spline line rather than the control's default chart type.
        l_UC.NORVEVIAChartType = DataVisualization.Charting.SeriesChartType.Spline
        l_UC.Left = l_UC_X
        l_UC.Top = l_UC_Y
        l_UC.Width = Me.Width
        l_UC.Height = Me.Height * 2
        ' Groups on the first seven characters of regdate, so the buckets depend on how regdate is
        ' stored. Rows with NULL or empty regdate are excluded through isnull.
        l_UC.v_selectText = "select left(regdate,7) mon,count(*) cnt" _
            & " from lwlawplan" _
            & " where f_lwplanid in (select id from lwplan where f_parentid=766) and isnull(regdate,'')<>''" _
            & " group by left(regdate,7)" _
            & " order by mon" _
            & ""

        Me.Controls.Add(l_UC)
        Me.v_lstUC.Add(l_UC)
        l_UC_X = l_UC.Right

        '===========================
        l_UC = New UCAIPChart
        l_UC.Name = "UCChartUsr3"
        l_UC.NORVEVIAChart.Text = " مجموع طول احکام احصائي به تفکيک کاربران"
        l_UC.Left = l_UC_X
        l_UC.Top = l_UC_Y
        l_UC.Width = Me.Width
        l_UC.Height = Me.Height * 2
        ' The inner distinct pair (username, section id) counts a section once per user. The same
        ' section can still count again under another user who also linked it.
        l_UC.v_selectText = "select t.username, sum(len(ls.sectiontext)) sm from" _
            & " (select distinct username,f_lwlawsecid from lwlawplan" _
            & " where  f_lwplanid in (select id from lwplan where f_parentid=766)) t" _
            & " inner join lwsection ls on t.f_lwlawsecid=ls.id" _
            & " group by t.username " _
            & " order by sm desc " _
            & ""

        Me.Controls.Add(l_UC)
        Me.v_lstUC.Add(l_UC)
        l_UC_X = l_UC.Right

        '===========================
        l_UC = New UCAIPChart
        l_UC.Name = "UCChartUsr4"
        l_UC.NORVEVIAChart.Text = " درصد طول احکام احصائي کاربران به کل طولي احصائي تا حال حاضر"
        l_UC.Left = l_UC_X
        l_UC.Top = l_UC_Y
        l_UC.Width = Me.Width
        l_UC.Height = Me.Height * 2
        ' The same per-user sum as UCChartUsr3, expressed as a percentage of the constant also
        ' used by UCChartPln3.
        l_UC.v_selectText = "select t.username, cast(cast(sum(len(ls.sectiontext)) as decimal(20,3))*100/9706615 as decimal(20,2)) sm from" _
            & " (select distinct username,f_lwlawsecid from lwlawplan" _
            & " where  f_lwplanid in (select id from lwplan where f_parentid=766)) t" _
            & " inner join lwsection ls on t.f_lwlawsecid=ls.id" _
            & " group by t.username " _
            & " order by sm desc " _
            & ""

        Me.Controls.Add(l_UC)
        Me.v_lstUC.Add(l_UC)
        ' Only the last user chart advances the row position.
        l_UC_Y = l_UC.Bottom

        '===========================================
        'Daily
        '===========================================
        l_UC_X = 0
        l_UC = New UCAIPChart
        l_UC.Name = "UCChartDaily1"
        l_UC.NORVEVIAChart.Text = "تعداد کد روزانه"
        l_UC.Left = l_UC_X
        l_UC.Top = l_UC_Y
        ' The daily chart spans three form widths and 1.5 form heights. It groups by the full
        ' regdate, newest first.
        l_UC.Width = Me.Width * 3
        l_UC.Height = Me.Height * 1.5
        l_UC.NORVEVIAChartType = DataVisualization.Charting.SeriesChartType.SplineArea
        l_UC.v_selectText = "select regdate,count(*) cnt" _
            & " from lwlawplan " _
            & " where f_lwplanid in (select id from lwplan where f_parentid=766) " _
            & " and isnull(regdate,'')<>'' " _
            & " group by regdate" _
            & " order by regdate desc" _
            & ""
        Me.Controls.Add(l_UC)
        Me.v_lstUC.Add(l_UC)
        l_UC_Y = l_UC.Bottom

        '===========================
        l_UC_X = 0
        l_UC = New UCAIPChart
        l_UC.Name = "UCChartHourly1"
        l_UC.NORVEVIAChart.Text = "امروز: تعداد کد در ساعت"
        l_UC.Left = l_UC_X
        l_UC.Top = l_UC_Y
        l_UC.Width = Me.Width
        l_UC.Height = Me.Height
        ' Restricts rows to those whose regdate matches the string returned by getDate(), then
        ' buckets them by the first two characters of regtime. Since the value is concatenated
        ' into the SQL, any LIKE wildcards in it take effect.
        l_UC.v_selectText = "select left(regtime,2) h,count(*) cnt" _
            & " from lwlawplan " _
            & " where regdate like '" & getDate() & "' and f_lwplanid in (select id from lwplan where f_parentid=766)" _
            & " group by left(regtime,2)" _
            & " order by h asc" _
            & ""
        Me.Controls.Add(l_UC)
        Me.v_lstUC.Add(l_UC)
        l_UC_X = l_UC.Right

        '===========================
        l_UC = New UCAIPChart
        l_UC.Name = "UCChartHourly2"
        l_UC.NORVEVIAChart.Text = "امروز: تعداد کد هر کاربر"
        l_UC.NORVEVIAChartType = DataVisualization.Charting.SeriesChartType.Spline
        l_UC.Left = l_UC_X
        l_UC.Top = l_UC_Y
        l_UC.Width = Me.Width
        l_UC.Height = Me.Height
        ' Same date filter as the hourly chart, but counted per username, highest first.
        l_UC.v_selectText = "select username,count(*) cnt" _
           & " from lwlawplan " _
           & " where regdate like '" & getDate() & "' and f_lwplanid in (select id from lwplan where f_parentid=766)" _
           & " group by username" _
           & " order by cnt desc" _
           & ""
        Me.Controls.Add(l_UC)
        Me.v_lstUC.Add(l_UC)
        ' Lets the newly added controls paint before the blocking load loop starts.
        Application.DoEvents()

        ' Captures the title once so each progress message replaces the previous one instead of
        ' piling up.
        l_capForm = Me.Text
        li = 0
        For Each l_ucLoad In Me.v_lstUC
            li += 1
            l_ucLoad.loadChart()
            Me.Text = l_capForm & " :  در حال بارگذاري اطلاعات نمودار  " & li.ToString.Trim & " .... "
            Application.DoEvents()
            ' The loop does not move on until this chart's v_dt has been set, so charts load
            ' strictly one at a time. It then beeps once per finished chart.
            While l_ucLoad.v_dt Is Nothing
            End While
            Beep()
        Next
        Me.Text = l_capForm & " :  اتمام بارگذاري  " & li.ToString.Trim & " نمودار "
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Rebuilds the form for one dashboard id. It queries the reports assigned to that dashboard
    ''' that the current user may see, disposes the old charts and restores the saved caption/legend
    ''' toggles. It then creates one chart per report row, placed by OrdNo, and loads them in
    ''' sequence with a pause between each. Reloading after a settings change comes back through
    ''' here via changeDashboradSetting.
    ''' </summary>
    Public Sub loadDashboard(ByVal a_dashBoardID As String)

        ' Tag passed to getDT, and on to the logging, so the log shows the caller, form and
        ' dashboard id.
        Dim l_MethodName As String = Me.v_callerName & Me.Name & ".loadDashboard.ID." & a_dashBoardID.Trim
        Me.v_dashboardId = a_dashBoardID
        Dim l_dashIdNum As Long
        ' Only a parsed Long reaches the SQL text, so a non-numeric id becomes -1 and matches no
        ' dashboard rows.
        If Not Long.TryParse(a_dashBoardID.Trim, l_dashIdNum) Then
            l_dashIdNum = -1
        End If
        ' Keeps active dashboard rows whose report the user can reach in one of four ways: a group
        ' grant, an active direct grant, a public report, or the user id found inside
        ' hierarchyUserCreator. The commas around the id in the LIKE pattern keep, for example, id
        ' 5 from matching 15. Rows come back ordered by OrdNo, which the row layout below depends
        ' on.
        Dim l_dt As DataTable = getDT("select isnull(udr.caption,'') cap ,udr.OrdNo, r.*  from NORVEVIAUserDashReport udr" _
                                     & " inner join NORVEVIAReport r on r.id=udr.F_NORVEVIAReportID and ( " _
                                     & " r.id in (select f_aipreportid from NORVEVIAGroup_Report where f_aipgroupid in (select f_aipgroupid from NORVEVIAUser_Group where F_NORVEVIAUserID =" & g_UserCurr.UserId.ToString.Trim & ")) " _
                                     & " or  r.id in (select f_aipreportid from NORVEVIAUser_Report where isActive<>0 and F_NORVEVIAUserID=" & g_UserCurr.UserId.ToString.Trim & ")" _
                                     & " or  r.ispublic<>0 or r.hierarchyUserCreator like '%," & g_UserCurr.UserId.ToString & ",%') " _
                                     & " where udr.isActive<>0 and udr.F_NORVEVIAUserDashboardID=" & l_dashIdNum.ToString _
                                     & " order by udr.OrdNo" _
                                      , l_MethodName & ".getUsrDashRpt.Usr." & g_UserCurr.usrname)

        '=======================================================
        Dim l_uc As UCAIPChart
        Dim l_numRpt As Integer = -1, l_rightX, l_uCWidth, l_uCheight As Integer
        Dim l_lastLineY As Integer = 0, l_lastLineDownY As Integer = 0
        '=======================================================
        For Each l_oldUC As UCAIPChart In Me.v_lstUC
            ' Unhooking before Dispose keeps a discarded chart from raising Action into this form
            ' later.
            RemoveHandler l_oldUC.Action, AddressOf UCAction_Action
            l_oldUC.Dispose()
        Next
        Me.v_lstUC.Clear()
        ' Also removes every other control on the form, not just the charts.
        Me.Controls.Clear()
        '=======================================================

        Dim l_isShowDashboardLegend As Boolean = CBool(GetSetting("ObraLin", "Dashboard-" & mdlDB.g_UserCurr.usrname & "-" & Me.Name & "." & a_dashBoardID.Trim, "RL", CStr(IIf(cntUI_LegendShow.Checked, "1", "0"))))
        Dim l_isShowDashboardCap As Boolean = CBool(GetSetting("ObraLin", "Dashboard-" & mdlDB.g_UserCurr.usrname & "-" & Me.Name & "." & a_dashBoardID.Trim, "RC", CStr(IIf(cntUI_ReportCaptionShow.Checked, "1", "0"))))

        ' Suppresses the CheckedChanged handler while the menus are set. Otherwise
        ' captionUCChanged would run and save the values just read.
        Me.v_ignoreMNuChecked = True
        cntUI_ReportCaptionShow.Checked = l_isShowDashboardCap
        cntUI_LegendShow.Checked = l_isShowDashboardLegend
        Me.v_ignoreMNuChecked = False

        For Each l_row As DataRow In l_dt.Rows
            ' Report rows whose query, after sd and trimming, is empty or the literal text null
            ' get no chart at all.
            If sd(l_row.Item("rptquery")).ToString.Trim.Equals("") OrElse _
                sd(l_row.Item("rptquery")).ToString.ToLower.Trim.Equals("null") Then
                Continue For
            End If

            l_uc = New UCAIPChart
            l_uc.isShowCaptionReport = cntUI_ReportCaptionShow.Checked
            l_uc.cntMenu1_Legend.Checked = cntUI_LegendShow.Checked

            l_uc.v_dashboardID = a_dashBoardID
            l_uc.v_reportID = l_row.Item("id").ToString.Trim

            ' The name is unique per user, dashboard and report. It also forms the settings key
            ' under which reArrajeUC saves this chart's size.
            l_uc.Name = g_UserCurr.usrname & "_" & a_dashBoardID & "_" & l_row.Item("id").ToString.Trim
            If sd(l_row.Item("cap")).ToString.Trim.Equals("") Then
                l_uc.CaptionReport = sd(l_row.Item("rptname")).ToString.Trim
                l_uc.v_originCaption = sd(l_row.Item("rptname")).ToString.Trim
            Else
                l_uc.CaptionReport = sd(l_row.Item("cap")).ToString.Trim
                l_uc.v_originCaption = sd(l_row.Item("cap")).ToString.Trim
            End If
            ' Rows with the same OrdNo as the previous row go to its right, at its top. A new
            ' OrdNo starts a line at x 0 below the lowest bottom so far. For example, with 300×200
            ' charts and OrdNo 1, 1, 2, they land at (0,0), (300,0) and (0,200). Since l_numRpt
            ' starts at -1, the first row always starts a line unless its OrdNo is -1.
            If l_numRpt = l_row.Item("OrdNo") Then
                l_uc.Top = l_lastLineDownY
                l_uc.Left = l_rightX
            Else
                l_uc.Top = l_lastLineY
                l_uc.Left = 0
            End If

            ' Falls back to a third of the form's size when no size has been saved. CInt rounds
            ' the fractional default string, for example 1000/3 becomes 333.
            l_uCWidth = CInt(GetSetting("ObraLin", "Dashboard-" & g_UserCurr.usrname & "-" & l_uc.Name, "W", CStr(Me.Width / 3)))

            l_uCheight = CInt(GetSetting("ObraLin", "Dashboard-" & g_UserCurr.usrname & "-" & l_uc.Name, "H", CStr(Me.Height / 3)))
            l_uc.Width = l_uCWidth
            l_uc.Height = l_uCheight
            l_uc.v_selectText = sd(l_row.Item("rptquery")).ToString.Trim
            l_numRpt = l_row.Item("OrdNo")
            l_uc.OrderNo = l_numRpt
            Try
                ' The caption tint shifts with OrdNo. For OrdNo 3 it is getColorRange(20),
                ' getColorRange(240), getColorRange(240). If Color.FromArgb rejects the resulting
                ' components, two gentler formulas are tried in turn.
                l_uc.CaptionTextBox.BackColor = Drawing.Color.FromArgb(getColorRange(5 + l_numRpt * 5), getColorRange(255 - l_numRpt * 5), getColorRange(255 - l_numRpt * 5))
            Catch ex As Exception
                Try
                    l_uc.CaptionTextBox.BackColor = Drawing.Color.FromArgb(getColorRange(100 - l_numRpt * 2), getColorRange(255 - l_numRpt * 2), getColorRange(255 - l_numRpt * 2))
                Catch ex2 As Exception
                    l_uc.CaptionTextBox.BackColor = Drawing.Color.FromArgb(getColorRange(255 - l_numRpt), getColorRange(l_numRpt), getColorRange(255 - l_numRpt))
                End Try
            End Try

            Me.Controls.Add(l_uc)
            ' Right edge and top feed the same-OrdNo placement of the next row. l_lastLineY only
            ' ever grows, so a new line clears the tallest chart so far.
            l_rightX = l_uc.Right
            If l_lastLineY < l_uc.Bottom Then
                l_lastLineY = l_uc.Bottom
            End If
            l_lastLineDownY = l_uc.Top
            ' Connects the chart's requests (resize, reorder, settings) to this form. The old
            ' charts were unhooked above so handlers are not doubled.
            AddHandler l_uc.Action, AddressOf UCAction_Action
            l_uc.changeLegendEnable(l_isShowDashboardLegend)
            Me.v_lstUC.Add(l_uc)
            Application.DoEvents()
        Next

        Application.DoEvents()

        Dim l_capForm As String = Me.Text
        Dim li As Integer = 0
        ' Iterates a copy because DoEvents can run handlers that rebuild v_lstUC mid-loop. Once a
        ' chart has been disposed by such a rebuild, the remaining old charts are skipped.
        For Each l_uc In Me.v_lstUC.ToArray()
            If l_uc.IsDisposed Then Exit For
            li += 1
            l_uc.loadChart()
            Me.Text = l_capForm & " :  در حال بارگذاري اطلاعات نمودار  " & li.ToString.Trim & " .... "
            Application.DoEvents()
            ' Blocks the UI thread for two seconds after each chart, so ten charts take at least
            ' twenty seconds.
            System.Threading.Thread.Sleep(2000)
        Next
        Me.Text = l_capForm & " :  اتمام بارگذاري  " & li.ToString.Trim & " نمودار "
        Application.DoEvents()
    End Sub


    Private Sub cntUI_zonnInc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntUI_zonnInc.Click
        ' Enlarges every chart by 20% and saves the new sizes.
        reArrajeUC(1.2)
    End Sub
    ''' <summary>
    ''' Lays out v_lstUC again in list order with the same OrdNo row rule as loadDashboard, scaling
    ''' each chart by the factor. It saves each new size under the key loadDashboard reads, so the
    ''' zoom survives a reload. A factor of 1 only re-positions the charts and re-saves their
    ''' current sizes.
    ''' </summary>
    Private Sub reArrajeUC(a_zoomFactor As Decimal)
        Dim l_lastLineY As Integer = 0, l_lastLineX As Integer = 0, l_lastLineDownY As Integer = 0
        Dim l_numRpt As Integer = -1
        '=======================================================
        Me.Controls.Clear()
        Application.DoEvents()
        For Each l_ucChart As UCAIPChart In Me.v_lstUC
            If l_numRpt = l_ucChart.OrderNo Then
                l_ucChart.Top = l_lastLineDownY
                l_ucChart.Left = l_lastLineX
            Else
                l_ucChart.Top = l_lastLineY
                l_ucChart.Left = 0
            End If
            ' CInt rounds each time. Zooming 300 in gives 360, and zooming back out gives
            ' CInt(300.00000000000024) = 300, so one in/out pair returns to the start here.
            l_ucChart.Width = CInt(l_ucChart.Width * a_zoomFactor)
            l_ucChart.Height = CInt(l_ucChart.Height * a_zoomFactor)

            SaveSetting("ObraLin", "Dashboard-" & mdlDB.g_UserCurr.usrname & "-" & l_ucChart.Name, "W", CStr(l_ucChart.Width))
            SaveSetting("ObraLin", "Dashboard-" & mdlDB.g_UserCurr.usrname & "-" & l_ucChart.Name, "H", CStr(l_ucChart.Height))
            ' Must be taken after the comparison above, so the next chart is matched against this
            ' one's OrderNo.
            l_numRpt = l_ucChart.OrderNo
            Me.Controls.Add(l_ucChart)
            l_lastLineX = l_ucChart.Right
            If l_lastLineY < l_ucChart.Bottom Then
                l_lastLineY = l_ucChart.Bottom
            End If

            l_lastLineDownY = l_ucChart.Top
            Application.DoEvents()
        Next
    End Sub

    Private Sub cntUI_zonnDec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntUI_zonnDec.Click
        ' Close to 1/1.2, so it roughly undoes one zoom-in.
        reArrajeUC(0.833333333333334)
    End Sub
    ''' <summary>
    ''' Handles requests raised by a chart. Size requests only re-layout at factor 1 from each
    ''' chart's current size. Reorder sorts first, because the row rule only groups equal OrderNo
    ''' values that sit next to each other. List.Sort is not stable, so charts with equal OrderNo
    ''' may swap places.
    ''' </summary>
    Private Sub UCAction_Action(ByRef a_sender As Object, ByVal a_request As String)

        If a_request.Equals("ZoomInc") Then
            reArrajeUC(1)

        ElseIf a_request.Equals("ZoomDec") Then
            reArrajeUC(1)

        ElseIf a_request.Equals("ChangeSize") Then
            reArrajeUC(1)

        ElseIf a_request.Equals("changeorder") Then
            Me.v_lstUC.Sort(Function(x As UCAIPChart, y As UCAIPChart) x.OrderNo.CompareTo(y.OrderNo))
            reArrajeUC(1)

        ElseIf a_request.Equals("changesetting") Then
            ' A settings change rebuilds the whole dashboard from the database.
            changeDashboradSetting()

        End If
    End Sub

    ''' <summary>
    ''' Opens the dashboard manager for the current dashboard id, passing "-1" as the second
    ''' argument, and listens for its Action requests.
    ''' </summary>
    Private Sub cntUI_DashMNG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntUI_DashMNG.Click
        Dim l_frm As New frmNORVEVIADashboardMNG
        l_frm.v_callerName = Me.Name & "."
        RemoveHandler l_frm.Action, AddressOf DashManagerAction
        AddHandler l_frm.Action, AddressOf DashManagerAction
        l_frm.show4DashSetting(Me.v_dashboardId, "-1")
    End Sub
    ''' <summary>
    ''' Only changedDashboardSetting acts, by reloading the dashboard. The other requests are
    ''' accepted and ignored.
    ''' </summary>
    Private Sub DashManagerAction(ByRef a_sender As Object, ByVal a_req As String)
        If a_req.Trim.Equals("delDashRpt") Then
        ElseIf a_req.Trim.Equals("saveDashRpt") Then
        ElseIf a_req.Trim.Equals("closed") Then
        ElseIf a_req.Trim.Equals("changedDashboardSetting") Then
            changeDashboradSetting()
        End If
    End Sub
    ''' <summary>
    ''' Reloads with the stored id, so it relies on loadDashboard having set v_dashboardId.
    ''' </summary>
    Private Sub changeDashboradSetting()
        Me.loadDashboard(Me.v_dashboardId)

    End Sub

    Private Sub cntUI_ReportCaptionShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntUI_ReportCaptionShow.Click
    End Sub

    ''' <summary>
    ''' Pushes the current caption and legend menu states onto every chart and saves both toggles
    ''' under the current dashboard's key. The saves sit inside the loop, so with no charts loaded
    ''' nothing is persisted.
    ''' </summary>
    Private Sub captionUCChanged()
        Application.DoEvents()
        For Each l_uc In Me.v_lstUC

            l_uc.isShowCaptionReport = Me.cntUI_ReportCaptionShow.Checked
            l_uc.cntMenu1_Legend.Checked = Me.cntUI_LegendShow.Checked
            SaveSetting("ObraLin", "Dashboard-" & mdlDB.g_UserCurr.usrname & "-" & Me.Name & "." & Me.v_dashboardId.Trim, "RC", CStr(IIf(cntUI_ReportCaptionShow.Checked, "1", "0")))
            SaveSetting("ObraLin", "Dashboard-" & mdlDB.g_UserCurr.usrname & "-" & Me.Name & "." & Me.v_dashboardId.Trim, "RL", CStr(IIf(cntUI_LegendShow.Checked, "1", "0")))
            Application.DoEvents()
        Next
    End Sub

    ''' <summary>
    ''' One handler serves both menu items, because either change re-applies both states.
    ''' </summary>
    Private Sub cntUI_ReportCaptionShow_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntUI_LegendShow.CheckedChanged, cntUI_ReportCaptionShow.CheckedChanged
        If Me.v_ignoreMNuChecked Then
            Exit Sub
        End If

        captionUCChanged()
    End Sub

    Private Sub cntUI_LegendShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntUI_LegendShow.Click

    End Sub

    ''' <summary>
    ''' Applies the current user's permissions to this form's controls and menus. A failure only
    ''' shows an error box, and the form stays open.
    ''' </summary>
    Private Sub frmNORVEVIADashboard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            g_UserCurr.setTrustyFormCTLs(Me, Me.Name)
            g_UserCurr.setTrustyFormMenues(Me, Me.Name)
        Catch ex As Exception
            MsgBox("خطا در دسترسي ها!!!" & vbCrLf & "جهت جلوگيري از مشکلات حتما به مدير سامانه اطلاع دهيد" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "")
        End Try
    End Sub
    ''' <summary>
    ''' Reloads the data of the existing charts without rebuilding them, using the same copy,
    ''' disposal check, progress title and two-second pause as the loop in loadDashboard.
    ''' </summary>
    Private Sub refreshReports()
        Application.DoEvents()
        Dim l_capForm As String = Me.Text
        Dim li As Integer = 0
        For Each l_uc In Me.v_lstUC.ToArray()
            If l_uc.IsDisposed Then Exit For
            li += 1
            l_uc.loadChart()
            Me.Text = l_capForm & " :  در حال بارگذاري اطلاعات نمودار  " & li.ToString.Trim & " .... "
            Application.DoEvents()
            System.Threading.Thread.Sleep(2000)
        Next
        Me.Text = l_capForm & " :  اتمام بارگذاري  " & li.ToString.Trim & " نمودار "
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Re-runs every chart's query without re-reading the dashboard definition or layout.
    ''' </summary>
    Private Sub cntUI_RefreshDashboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntUI_RefreshDashboard.Click
        refreshReports()
    End Sub
End Class
