' Builds a dashboard form that shows one report control per report assigned to a dashboard and
' visible to the current user. loadDashboard queries the rows, replaces the old controls, lays
' them out in rows grouped by OrdNo and sizes them from saved settings. It then loads each chart
' in turn, with a pause between charts. reArrajeUC repeats the same layout for zooming and
' reordering and saves the sizes back, so the next load uses them. Events from the report controls
' and from the dashboard manager form lead back to re-layout or a full reload.
Imports System.Windows.Forms.DataVisualization.Charting
Public Class frmNORVEVIADashboardGridRpt
    Inherits frmNORVEVIACommon

    ''' <summary>
    ''' Holds the report controls in layout order; the layout and refresh loops walk this list, not
    ''' Me.Controls.
    ''' </summary>
    Private v_lstUC As New List(Of UCAIPListRPT)
    Public v_callerName As String = ""
    Private v_dashboardId As String = "-1"
    Private v_ignoreMNuChecked As Boolean = False
    Public v_capForm As String = Me.Text

    Public Sub loadDashboard(ByVal a_dashBoardID As String)
        ' A label made from the caller, form and dashboard id, passed on to getDT with a suffix
        ' for the query.
        Dim l_rgFnc As String = v_callerName & Me.Name & ".loadDashboard.ID." & a_dashBoardID.Trim

        v_dashboardId = a_dashBoardID

        Dim l_dashId As Long
        ' A non-numeric id becomes -1, so the query still runs but filters on dashboard id -1.
        If Not Long.TryParse(a_dashBoardID.Trim, l_dashId) Then
            l_dashId = -1
        End If

        Dim t_rpt As DataTable
        ' Returns the active report entries of the dashboard whose report reaches the user through
        ' a group, a direct active assignment, the public flag or ",userId," in the creator
        ' hierarchy. Sorting by OrdNo matters because the layout below starts a new row each time
        ' OrdNo changes.
        t_rpt = getDT("select isnull(udr.caption,'') cap ,udr.OrdNo, r.*  from NORVEVIAUserDashReport udr " & _
                       "inner join NORVEVIAReport r on r.id=udr.F_NORVEVIAReportID " & _
                       "and (  r.id in (select f_aipreportid from NORVEVIAGroup_Report where f_aipgroupid in (select f_aipgroupid from NORVEVIAUser_Group where F_NORVEVIAUserID =" & _
                             g_UserCurr.UserId.ToString.Trim & "))  or  " & _
                       "r.id in (select f_aipreportid from NORVEVIAUser_Report where isActive<>0 and F_NORVEVIAUserID=" & g_UserCurr.UserId.ToString.Trim & ") or " & _
                       " r.ispublic<>0 or r.hierarchyUserCreator like '%," & g_UserCurr.UserId.ToString & ",%') " & _
                       " where udr.isActive<>0 and udr.F_NORVEVIAUserDashboardID=" & l_dashId.ToString & " order by udr.OrdNo", _
                      l_rgFnc & ".getUsrDashRpt.Usr." & g_UserCurr.usrname)

        ' Old controls are disposed and every child control is removed, so reloading replaces the
        ' dashboard rather than stacking onto it.
        For Each w_oldUC As UCAIPListRPT In v_lstUC
            w_oldUC.Dispose()
        Next
        v_lstUC.Clear()
        Me.Controls.Clear()

        Dim t_uc As UCAIPListRPT
        Dim t_lastOrderNo As Integer = -1
        Dim t_lastRight As Integer = 0
        Dim t_lastBottom As Integer = 0
        Dim t_lastTop As Integer = 0

        v_ignoreMNuChecked = True
        v_ignoreMNuChecked = False

        For Each w_row As DataRow In t_rpt.Rows
            ' Rows whose query is blank or the text "null" get no control.
            If sd(w_row("rptquery")).ToString.Trim.Equals("") OrElse _
               sd(w_row("rptquery")).ToString.ToLower.Trim.Equals("null") Then
                Continue For
            End If
            t_uc = New UCAIPListRPT
            t_uc.isShowCaptionReport = cntUI_ReportCaptionShow.Checked
            t_uc.v_dashboardID = a_dashBoardID
            t_uc.v_reportID = w_row("id").ToString.Trim
            ' This name is the key for the saved W/H settings, so each size is kept per user,
            ' dashboard and report.
            t_uc.Name = mdlDB.g_UserCurr.usrname & "_" & a_dashBoardID & "_" & w_row("id").ToString.Trim

            If sd(w_row("cap")).ToString.Trim.Equals("") Then
                t_uc.CaptionReport = sd(w_row("rptname")).ToString.Trim
            Else
                t_uc.CaptionReport = sd(w_row("cap")).ToString.Trim
            End If

            ' A control with the same OrdNo as the one before goes to its right on the same top. A
            ' new OrdNo starts at the left under the previous control. For example, with 300x200
            ' controls, OrdNo 1, 1, 2 are placed at (0,0), (300,0) and (0,200).
            If t_lastOrderNo = w_row("OrdNo") Then
                t_uc.Top = t_lastTop
                t_uc.Left = t_lastRight
            Else
                t_uc.Top = t_lastBottom
                t_uc.Left = 0
            End If

            ' With no saved value, the size defaults to one third of the form's width and height.
            Dim t_w As Integer = GetSetting("ObraLin", "Dashboard-" & mdlDB.g_UserCurr.usrname & "-" & t_uc.Name, "W", Me.Width / 3)
            Dim t_h As Integer = GetSetting("ObraLin", "Dashboard-" & mdlDB.g_UserCurr.usrname & "-" & t_uc.Name, "H", Me.Height / 3)

            t_uc.Width = t_w
            t_uc.Height = t_h

            t_uc.v_selectText = sd(w_row("rptquery")).ToString.Trim
            t_lastOrderNo = w_row("OrdNo")
            t_uc.OrderNo = t_lastOrderNo
            Try
                ' The caption colour shifts with OrdNo, and Color.FromArgb throws when a component
                ' leaves 0-255. OrdNo 3 gives (20,240,240). OrdNo 60 fails the first two formulas
                ' (305 and -20), and the third gives (195,60,195).
                t_uc.CaptionTextBox.BackColor = Color.FromArgb(5 + t_lastOrderNo * 5, 255 - t_lastOrderNo * 5, 255 - t_lastOrderNo * 5)
            Catch ex As exception
                Try
                    t_uc.CaptionTextBox.BackColor = Color.FromArgb(100 - t_lastOrderNo * 2, 255 - t_lastOrderNo * 2, 255 - t_lastOrderNo * 2)
                Catch ex2 As exception
                    t_uc.CaptionTextBox.BackColor = Color.FromArgb(255 - Math.Min(t_lastOrderNo, 255), Math.Min(t_lastOrderNo, 255), 255 - Math.Min(t_lastOrderNo, 255))
                End Try
            End Try

            Me.Controls.Add(t_uc)

            t_lastRight = t_uc.Right
            t_lastBottom = t_uc.Bottom
            t_lastTop = t_uc.Top
            AddHandler t_uc.Action, AddressOf UCAction_Action
            v_lstUC.Add(t_uc)
            ' DoEvents keeps the form painting while controls are added one by one.
            Application.DoEvents()
        Next

        Application.DoEvents()
        Dim l_ttlText As String = Me.Text
        Dim l_rptCnt As Integer = 0
        ' ToArray takes a snapshot because DoEvents inside the loop can let a reload clear
        ' v_lstUC. Once a disposed control is met, the loop stops.
        For Each w_uc As UCAIPListRPT In v_lstUC.ToArray()
            If w_uc.IsDisposed Then Exit For
            l_rptCnt += 1
            w_uc.loadChart()
            Me.Text = l_ttlText & " :  در حال بارگذاري اطلاعات نمودار  " & l_rptCnt.ToString.Trim & " .... "
            Application.DoEvents()
            ' The pause is 2 seconds per chart on the UI thread, so five charts hold the form for
            ' about ten seconds. The caption shows the running count.
            System.Threading.Thread.Sleep(2000)
        Next
        Me.Text = l_ttlText & " :  اتمام بارگذاري  " & l_rptCnt.ToString.Trim & " نمودار "
        Application.DoEvents()
    End Sub

    Private Sub cntUI_zonnInc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntUI_zonnInc.Click
        reArrajeUC(1.2)
    End Sub
    ''' <summary>
    ''' Uses the loadDashboard placement rule on the current list order and multiplies each size by
    ''' the factor. A factor of 1.2 turns 300x200 into 360x240, and a factor of 1 only re-lays out.
    ''' </summary>
    Private Sub reArrajeUC(ByVal a_zoomFactor As Decimal)
        Dim t_lastOrderNo As Integer = -1
        Dim t_lastRight As Integer = 0
        Dim t_lastBottom As Integer = 0
        Dim t_lastTop As Integer = 0

        Me.Controls.Clear()
        Application.DoEvents()
        For Each w_uc As UCAIPListRPT In v_lstUC
            If t_lastOrderNo = w_uc.OrderNo Then
                w_uc.Top = t_lastTop
                w_uc.Left = t_lastRight
            Else
                w_uc.Top = t_lastBottom
                w_uc.Left = 0
            End If
            w_uc.Width = w_uc.Width * a_zoomFactor
            w_uc.Height = w_uc.Height * a_zoomFactor
            ' Saving under the same keys that loadDashboard reads makes the zoomed size survive a
            ' reload.
            SaveSetting("ObraLin", "Dashboard-" & mdlDB.g_UserCurr.usrname & "-" & w_uc.Name, "W", w_uc.Width)
            SaveSetting("ObraLin", "Dashboard-" & mdlDB.g_UserCurr.usrname & "-" & w_uc.Name, "H", w_uc.Height)

            t_lastOrderNo = w_uc.OrderNo
            Me.Controls.Add(w_uc)
            t_lastRight = w_uc.Right
            t_lastBottom = w_uc.Bottom
            t_lastTop = w_uc.Top
            Application.DoEvents()
        Next
    End Sub
    Private Sub cntUI_zonnDec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntUI_zonnDec.Click
    End Sub

    ''' <summary>
    ''' "ZoomInc" and "ZoomDec" both re-lay out at factor 1. "changeorder" first re-sorts by OrderNo
    ''' so that equal numbers end up next to each other in the same row.
    ''' </summary>
    Private Sub UCAction_Action(ByRef a_sender As Object, ByVal a_request As String)
        If a_request.Equals("ZoomInc") Then
            reArrajeUC(1)

        ElseIf a_request.Equals("ZoomDec") Then
            reArrajeUC(1)

        ElseIf a_request.Equals("changeorder") Then
            v_lstUC.Sort(Function(x, y) x.OrderNo.CompareTo(y.OrderNo))
            reArrajeUC(1)

        ElseIf a_request.Equals("changesetting") Then
            changeDashboradSetting()

        End If
    End Sub

    Private Sub cntUI_DashMNG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntUI_DashMNG.Click
        Dim t_frm As New frmNORVEVIADashboardMNG

        t_frm.v_callerName = Me.Name & "."
        ' Removing the handler before adding it means DashManagerAction is subscribed once to this
        ' manager instance.
        RemoveHandler t_frm.Action, AddressOf DashManagerAction
        AddHandler t_frm.Action, AddressOf DashManagerAction

        t_frm.show4DashSetting(v_dashboardId, "-1")
    End Sub

    ''' <summary>
    ''' Save and delete requests fall through with no action. Only "changedDashboardSetting" reloads
    ''' the dashboard.
    ''' </summary>
    Private Sub DashManagerAction(ByRef a_sender As Object, ByVal a_req As String)
        If a_req.Trim.Equals("delDashRpt") OrElse _
            a_req.Trim.Equals("saveDashRpt") Then
        ElseIf a_req.Trim.Equals("closed") Then
            Exit Sub
        ElseIf a_req.Trim.Equals("changedDashboardSetting") Then
            changeDashboradSetting()

        End If
    End Sub
    Private Sub changeDashboradSetting()
        ' A full reload re-runs the query, so any report changes made in the manager become
        ' visible.
        loadDashboard(v_dashboardId)
    End Sub
    Private Sub cntUI_ReportCaptionShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntUI_ReportCaptionShow.Click

    End Sub
    ''' <summary>
    ''' Pushes the checkbox state to every control and saves it under a key built from the form name
    ''' and the dashboard id.
    ''' </summary>
    Private Sub captionUCChanged()
        Application.DoEvents()
        For Each w_uc As UCAIPListRPT In v_lstUC
            w_uc.isShowCaptionReport = cntUI_ReportCaptionShow.Checked
            SaveSetting("ObraLin", "Dashboard-" & mdlDB.g_UserCurr.usrname & "-" & Me.Name & "." & v_dashboardId.Trim, "RC", _
                            IIf(cntUI_ReportCaptionShow.Checked, "1", "0"))
            Application.DoEvents()
        Next
    End Sub
    Private Sub cntUI_ReportCaptionShow_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntUI_ReportCaptionShow.CheckedChanged
    End Sub

    Private Sub cntUI_LegendShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Calls the current user's two form-setup routines on this form. On any exception it shows a
    ''' critical message with the exception text and leaves the handler.
    ''' </summary>
    Private Sub frmNORVEVIADashboardGridRpt_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            g_UserCurr.setTrustyFormCTLs(Me, Me.Name)
            g_UserCurr.setTrustyFormMenues(Me, Me.Name)
        Catch ex As Exception
            MsgBox("خطا در دسترسي ها!!!" & vbCrLf & _
                   "جهت جلوگيري از مشکلات حتما به مدير سامانه اطلاع دهيد" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "")
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Reloads the charts of the existing controls without querying again, with the same snapshot,
    ''' stop and pause rules as loadDashboard.
    ''' </summary>
    Private Sub refreshReports()
        Application.DoEvents()
        Dim l_ttlText As String = Me.Text
        Dim l_rptCnt As Integer = 0
        For Each w_uc As UCAIPListRPT In v_lstUC.ToArray()
            If w_uc.IsDisposed Then Exit For
            l_rptCnt += 1
            w_uc.loadChart()
            Me.Text = l_ttlText & " :  در حال بارگذاري اطلاعات نمودار  " & l_rptCnt.ToString.Trim & " .... "
            Application.DoEvents()
            System.Threading.Thread.Sleep(2000)
        Next
        Me.Text = l_ttlText & " :  اتمام بارگذاري  " & l_rptCnt.ToString.Trim & " نمودار "
        Application.DoEvents()
    End Sub
    Private Sub cntUI_RefreshDashboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntUI_RefreshDashboard.Click
        refreshReports()
    End Sub
End Class
