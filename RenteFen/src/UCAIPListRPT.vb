''' <summary>
''' A user control that shows report rows in the grid dgv1, filled either from SQL text or from a
''' DataTable passed in. For SQL text, loadChart stores the text and runs initChart on the calling
''' thread, which clears the grid and applies the saved caption setting. A background task then runs
''' refreshChart, which executes the query and binds the result back on the grid's thread. The
''' context menu opens a dashboard manager form, and that form's setting-change request is passed on
''' through this control's own Action event. updateOrderNo writes OrderNo to the row matching
''' v_dashboardID and v_reportID.
''' </summary>
Public Class UCAIPListRPT
    Public Delegate Sub ActionEventHandler(ByRef a_sender As Object, ByVal a_request As String)
    'DECLARATION OF INTIAL INFO 
    Public Event Action As ActionEventHandler

    ''' <summary>
    ''' These IDs are joined unquoted into the SQL in updateOrderNo and are also passed to the
    ''' manager form, so they should hold numeric text.
    ''' </summary>
    Public v_dashboardID As String = "-1"
    Public v_reportID As String = "-1"
    ''' <summary>
    ''' This is the table most recently bound to dgv1.
    ''' </summary>
    Public v_dt As DataTable = Nothing
    ''' <summary>
    ''' The parameterless loadChart replays this text, so it must be kept after each SQL load.
    ''' </summary>
    Public v_selectText As String = ""

    ''' <summary>
    ''' A value of -1 means unset; loadChart(DataTable) tests both bounds against -1.
    ''' </summary>
    Private v_zoomFrom As Double = -1
    Private v_zoomTo As Double = -1
    Public Property NORVEVIAList As DataGridView
        Get
            Return dgv1
        End Get
        Set(value As DataGridView)
            dgv1 = value
        End Set
    End Property
    Public Property zoomFrom As Double
        Get
            Return v_zoomFrom
        End Get
        Set(value As Double)
            v_zoomFrom = value
        End Set
    End Property
    Public Property zoomTo As Double
        Get
            Return v_zoomTo
        End Get
        Set(value As Double)
            v_zoomTo = value
        End Set
    End Property
    Public ReadOnly Property CaptionTextBox As TextBox
        Get
            Return txtCaption
        End Get
    End Property
    Public Property CaptionReport As String
        Get
            Return txtCaption.Text
        End Get
        Set(ByVal value As String)
            txtCaption.Text = sd(value).ToString.Trim()
        End Set
    End Property
    Public Property isShowCaptionReport As Boolean
        Get
            Return txtCaption.Visible
        End Get
        Set(ByVal value As Boolean)
            ' Setting the check mark here keeps the menu item in step with the caption's
            ' visibility.
            txtCaption.Visible = value
            cntMenu1_hasReportCap.Checked = value
        End Set
    End Property
    Private v_OrderNo As Integer
    Public Property OrderNo As Integer
        Get
            Return v_OrderNo
        End Get
        Set(ByVal value As Integer)
            v_OrderNo = value
        End Set
    End Property

    Private Sub initChart()
        clearDGV()
        ' Settings are read per user and per control name. Numeric strings convert to Boolean by
        ' value, so "Cap" defaults to "1" (True) and the caption shows when nothing has been
        ' saved.
        Dim showLegEn As Boolean = CType(GetSetting("MMLawTanghih", "Dashboard-" & g_UserCurr.usrname & "-" & Me.Name, "LegEn", "0"), Boolean)
        Dim isShowCaption As Boolean = CType(GetSetting("MMLawTanghih", "Dashboard-" & g_UserCurr.usrname & "-" & Me.Name, "Cap", "1"), Boolean)
        isShowCaptionReport = isShowCaption
    End Sub
    Public Sub refreshChart(ByVal a_selectRpt As String, ByVal a_dgv As DataGridView)
        ' The fixed token built from character codes is replaced with the result of getDate()
        ' before the query runs.
        a_selectRpt = MReplace(a_selectRpt, ChrW(63926) & ChrW(63926) & ChrW(63926) & ChrW(63926) & ChrW(63926) & ChrW(49) & ChrW(67) & ChrW(68), getDate())

        ' When called from loadChart's task this runs off the UI thread, so binding goes through
        ' Invoke whenever InvokeRequired is true.
        Dim t_dt As DataTable = getDT(a_selectRpt, "")
        If dgv1.InvokeRequired Then
            dgv1.Invoke(New MethodInvoker(Sub()
                                              v_dt = t_dt
                                              dgv1.DataSource = v_dt
                                          End Sub))
        Else
            v_dt = t_dt
            dgv1.DataSource = v_dt
        End If
    End Sub
    Public Sub loadChart()
        ' Blank text means no SQL load has happened yet, so a refresh does nothing.
        If v_selectText.Trim.Equals("") Then Exit Sub
        loadChart(v_selectText)
    End Sub
    Public Sub loadChart(ByVal a_selectRpt As String)
        v_selectText = a_selectRpt

        initChart()
        ' The task is not awaited, so loadChart returns before the query runs and v_dt is replaced
        ' only when refreshChart finishes. A failed query is shown in a message box.
        Dim t_refreshTask As New System.Threading.Tasks.Task(Sub()
                                                                 Try
                                                                     refreshChart(a_selectRpt, dgv1)
                                                                 Catch ex As Exception
                                                                     ' The error box is shown on the grid's thread, not
                                                                     ' on the task's thread.
                                                                     dgv1.Invoke(Sub() MsgBox(ex.Message, MsgBoxStyle.Critical, ""))
                                                                 End Try
                                                             End Sub)
        t_refreshTask.Start()
    End Sub
    Private Sub clearDGV()
        ' Rows are cleared in place, so v_dt and any other reference to the same table are emptied
        ' as well.
        If dgv1.DataSource Is Nothing Then Exit Sub
        Try
            ' For a DataView source, the underlying table is cleared. Any other source type fails
            ' the cast, and that error is swallowed.
            If TypeOf (dgv1.DataSource) Is DataTable Then CType(dgv1.DataSource, DataTable).Rows.Clear() Else CType(dgv1.DataSource, DataView).Table.Clear()
        Catch ex As Exception
        End Try
    End Sub
    Public Sub loadChart(ByVal a_dt As DataTable)
        ' If a_dt is the table already bound, it is kept as is and rebound.
        If dgv1.DataSource IsNot a_dt Then clearDGV()
        v_dt = a_dt
        dgv1.DataSource = v_dt

        If zoomFrom > -1 AndAlso zoomTo > -1 Then
        End If
    End Sub
    Public Sub loadChart(ByVal a_dt As DataTable, ByVal a_XCap As String, ByVal a_barFlds As String)
        ' The grid is cleared before the argument check. For example, if a_XCap is "  ", the grid
        ' is left empty and v_dt keeps its old table.
        clearDGV()

        If a_XCap.Trim.Equals("") OrElse a_barFlds.Trim.Equals("") Then Exit Sub
        v_dt = a_dt
        dgv1.DataSource = v_dt
    End Sub
    Private Sub cntMenu1_zoomInc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMenu1_zoomInc.Click
    End Sub

    Private Sub cntMenu1_zoomDec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMenu1_zoomDec.Click
    End Sub

    Private Sub cntMenu1_hasReportCap_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMenu1_hasReportCap.CheckedChanged
    End Sub

    Private Sub cntMenu1_DashMNG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMenu1_DashMNG.Click
        Dim frmMNG As New frmNORVEVIADashboardMNG
        frmMNG.v_callerName = Me.Name & "."
        ' Removing the handler before adding it means DashManagerAction is subscribed only once.
        RemoveHandler frmMNG.Action, AddressOf DashManagerAction
        AddHandler frmMNG.Action, AddressOf DashManagerAction
        frmMNG.show4DashSetting(v_dashboardID, v_reportID)
    End Sub
    Private Sub DashManagerAction(ByRef a_sender As Object, ByVal a_req As String)
        ' Only "changedDashboardSetting" is relayed, as "changesetting"; every other request is
        ' ignored.
        If a_req.Trim.Equals("delDashRpt") OrElse a_req.Trim.Equals("saveDashRpt") Then
        ElseIf a_req.Trim.Equals("closed") Then
        ElseIf a_req.Trim.Equals("changedDashboardSetting") Then
            RaiseEvent Action(a_sender, "changesetting")
        End If

    End Sub
    Private Sub cntMenu1_goUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMenu1_goUp.Click
    End Sub

    Private Sub cntMenu1_goDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMenu1_goDown.Click
    End Sub
    Public Sub updateOrderNo()
        Try
            ' For example, OrderNo 3, dashboard "12" and report "7" give "...set OrdNo=3 where
            ' F_NORVEVIAUserDashboardID=12 and F_NORVEVIAReportID=7". The second argument becomes
            ' "<Name>.updateOrderNo.3.dashId.12.reportId.7".
            SQLExecCMD("update NORVEVIAUserDashReport set OrdNo=" & OrderNo.ToString().Trim() & " where F_NORVEVIAUserDashboardID=" & v_dashboardID.Trim() & " and F_NORVEVIAReportID=" & v_reportID.Trim(), Me.Name & ".updateOrderNo." & OrderNo.ToString().Trim() & ".dashId." & v_dashboardID & ".reportId." & v_reportID)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "")
        End Try
    End Sub
    Private Sub cntMenu1_refreshReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMenu1_refreshReport.Click
        loadChart()
        ' loadChart returns while its task is still running, and this line then holds the UI
        ' thread for 2000 ms.
        System.Threading.Thread.Sleep(2000)
    End Sub

End Class
