''' <summary>
''' Manages the current user's dashboards (NORVEVIAUserDashboard) and the reports each one shows
''' (NORVEVIAUserDashReport, from the reports the user may see in NORVEVIAReport). Raises Action
''' "saveDashRpt", "delDashRpt" and "changedDashboardSetting" after changes, "closed" on closing.
''' </summary>
Public Class frmNORVEVIADashboardMNG
    ''' <summary>
    ''' Handlers receive the form by reference and tell events apart only by the request string:
    ''' "saveDashRpt", "delDashRpt", "changedDashboardSetting" or "closed".
    ''' </summary>
    Public Event Action(ByRef a_sender As Object, ByVal a_req As String)
    ''' <summary>
    ''' A prefix for the label strings that every getDT and SQLExecCMD call in this form receives
    ''' together with the form name, the method name and an id or user name. It must be set before
    ''' those calls run.
    ''' </summary>
    Public v_callerName As String = ""
    ''' <summary>
    ''' Any value that Val turns into 0 or less, such as the default "-1", means that no dashboard
    ''' is selected and the fields hold a new one. v_rptId follows the same rule for the selected
    ''' report link.
    ''' </summary>
    Private v_dashId As String = "-1"
    Private v_rptId As String = "-1"

    ''' <summary>
    ''' Wraps the text in single quotes and doubles the quotes inside it, so that O'Neil becomes
    ''' 'O''Neil' as a SQL literal.
    ''' </summary>
    Private Function q(ByVal a_text As String) As String
        Return "'" & Replace(a_text, "'", "''") & "'"
    End Function

    Public Sub initForm()
        Dim l_uid As String = g_UserCurr.UserId.ToString.Trim
        ' A report is listed if it is public, if the user's id appears in its comma-wrapped
        ' creator hierarchy, if it is granted directly and active, or if it is granted to one of
        ' the user's groups. Because the like pattern is wrapped in commas, user 7 matches ",3,7,"
        ' but not ",17,".
        Dim l_dt As DataTable = getDT("select id,rptname from NORVEVIAReport r where r.ispublic<>0 or r.hierarchyUserCreator like '%," & l_uid & ",%'" &
                                      " or r.id in (select f_aipreportid from NORVEVIAUser_Report where isActive<>0 and F_NORVEVIAUserID=" & l_uid & ")" &
                                      " or r.id in (select f_aipreportid from NORVEVIAGroup_Report where f_aipgroupid in (select f_aipgroupid from NORVEVIAUser_Group where F_NORVEVIAUserID=" & l_uid & "))" &
                                      " order by rptname", v_callerName & Me.Name & ".initForm.getReports.usr." & g_UserCurr.usrname)
        ' loadRpt later sets SelectedValue to a stored report id, so this list must be filled
        ' before any dashboard report is loaded.
        setCombo(cmbReport, l_dt, "rptname", "id")
    End Sub

    ''' <summary>Lists the current user's dashboards and selects v_dashId again.</summary>
    Public Sub loadData()
        Dim l_dt As DataTable = getDT("select * from NORVEVIAUserDashboard where F_NORVEVIAUserID=" & g_UserCurr.UserId.ToString.Trim & " order by ordno",
                                      v_callerName & Me.Name & ".loadData.getUsrDash." & g_UserCurr.usrname)
        ' The views are read-only so the grids cannot change the fetched rows. All edits go
        ' through the text boxes and SQL.
        l_dt.DefaultView.AllowDelete = False : l_dt.DefaultView.AllowEdit = False : l_dt.DefaultView.AllowNew = False
        dgvDash.DataSource = l_dt
        ' Selects the previously chosen dashboard again after the grid is rebound. loadDash then
        ' fills the fields from v_dashId and not from the grid selection.
        selectRow(dgvDash, v_dashId)
        loadDash()
    End Sub

    Private Sub selectRow(ByVal a_dgv As DataGridView, ByVal a_id As String)
        a_dgv.ClearSelection()
        Dim l_dt As DataTable = a_dgv.DataSource
        ' Walks DefaultView, not the table, so that index i matches the grid row order. The
        ' Rows.Count check keeps the index inside the grid.
        For i As Integer = 0 To l_dt.DefaultView.Count - 1
            If l_dt.DefaultView(i)("id").ToString.Trim.Equals(a_id.Trim) AndAlso i < a_dgv.Rows.Count Then
                a_dgv.Rows(i).Selected = True
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>Fills the dashboard fields and its report list from v_dashId.</summary>
    Private Sub loadDash()
        Dim l_dt As DataTable = dgvDash.DataSource
        ' Narrows the view to the one dashboard. Val turns a non-numeric id into 0, which matches
        ' no row.
        l_dt.DefaultView.RowFilter = "id=" & Val(v_dashId).ToString
        If l_dt.DefaultView.Count > 0 Then
            txtDashCaption.Text = sd(l_dt.DefaultView(0)("caption")) : txtDashOrdNo.Text = sd(l_dt.DefaultView(0)("ordno")).ToString
            chkDashIsActive.Checked = (Val(sd(l_dt.DefaultView(0)("isActive"))) <> 0)
        Else
            ' If no row matches, the form falls back to an empty new dashboard that is active by
            ' default. v_dashId is reset so that saveDash inserts.
            v_dashId = "-1" : txtDashCaption.Text = "" : txtDashOrdNo.Text = "" : chkDashIsActive.Checked = True
        End If
        ' The grid shows this same view, so the filter must be cleared, or the other dashboards
        ' would vanish and selectRow indices would shift.
        l_dt.DefaultView.RowFilter = ""
        ' The id column is the report id, not a key of the link table. A dashboard report is
        ' therefore identified by the dashboard and report pair, which is the pair that update and
        ' delete use. With v_dashId "-1" the query returns no rows and the report grid empties.
        Dim l_dtRpt As DataTable = getDT("select udr.F_NORVEVIAReportID id,isnull(udr.caption,'') caption,udr.OrdNo,r.rptname,udr.isActive from NORVEVIAUserDashReport udr " &
                                         "inner join NORVEVIAReport r on r.id=udr.F_NORVEVIAReportID where udr.F_NORVEVIAUserDashboardID=" & Val(v_dashId).ToString & " order by udr.OrdNo",
                                         v_callerName & Me.Name & ".loadDash.getDashRpt.dashId." & v_dashId)
        l_dtRpt.DefaultView.AllowDelete = False : l_dtRpt.DefaultView.AllowEdit = False : l_dtRpt.DefaultView.AllowNew = False
        dgvRpt.DataSource = l_dtRpt
        selectRow(dgvRpt, v_rptId)
        loadRpt()
    End Sub

    Private Sub loadRpt()
        Dim l_dt As DataTable = dgvRpt.DataSource
        l_dt.DefaultView.RowFilter = "id=" & Val(v_rptId).ToString
        If l_dt.DefaultView.Count > 0 Then
            txtRptCaption.Text = sd(l_dt.DefaultView(0)("caption")) : txtRptOrdNo.Text = sd(l_dt.DefaultView(0)("OrdNo")).ToString
            ' The combo is locked for an existing link because the report id is part of its key.
            ' To change the report, the link must be deleted and added again.
            cmbReport.SelectedValue = l_dt.DefaultView(0)("id") : cmbReport.Enabled = False
        Else
            ' If no link matches, the fields are cleared and the combo is unlocked for choosing a
            ' report to add.
            v_rptId = "-1" : txtRptCaption.Text = "" : txtRptOrdNo.Text = "" : cmbReport.SelectedIndex = -1 : cmbReport.Enabled = True
        End If
        l_dt.DefaultView.RowFilter = ""
    End Sub

    ''' <summary>Opens the manager on dashboard a_dashId and its report a_rptId ("-1": none).</summary>
    Public Sub show4DashSetting(ByVal a_dashId As String, ByVal a_rptId As String)
        ' The ids must be set before loadData, which reselects them. initForm must run before
        ' loadData so the combo is filled before loadRpt sets its value.
        v_dashId = a_dashId : v_rptId = a_rptId
        Me.MdiParent = g_mdiForm
        Me.Show()
        ' Lets the shown form paint before the queries run.
        Application.DoEvents()
        initForm()
        loadData()
    End Sub

    Public Sub saveDash()
        Dim l_src As String = v_callerName & Me.Name & ".saveDash.dashId." & v_dashId
        If txtDashCaption.Text.Trim.Equals("") Then
            showMSG("عنوان داشبورد را وارد فرماييد", "اطلاعات ناقص است") : Exit Sub
        End If
        If Val(v_dashId) <= 0 Then
            Dim l_hie As String = sd(g_UserCurr.hierarchyUserCreator).ToString.Trim
            ' An empty hierarchy becomes "," so the stored value is ",7," for user 7. A hierarchy
            ' of ",3," becomes ",3,7,".
            If l_hie.Equals("") OrElse l_hie.Equals(",") Then l_hie = ","
            SQLExecCMD("insert into NORVEVIAUserDashboard (caption,ordno,isActive,F_NORVEVIAUserID,hierarchyUserCreator) values (" & q(txtDashCaption.Text.Trim) & "," &
                       Val(txtDashOrdNo.Text).ToString & "," & IIf(chkDashIsActive.Checked, "1", "0") & "," & g_UserCurr.UserId.ToString.Trim & "," & q(l_hie & g_UserCurr.UserId.ToString.Trim & ",") & ")", l_src & ".insert")
            ' The new id is taken as this user's highest dashboard id, read after the insert.
            ' loadData then selects the new row.
            v_dashId = getDT("select max(id) from NORVEVIAUserDashboard where F_NORVEVIAUserID=" & g_UserCurr.UserId.ToString.Trim, l_src & ".getNewId").Rows(0)(0).ToString
        Else
            SQLExecCMD("update NORVEVIAUserDashboard set caption=" & q(txtDashCaption.Text.Trim) & ",ordno=" & Val(txtDashOrdNo.Text).ToString & ",isActive=" & IIf(chkDashIsActive.Checked, "1", "0") &
                       " where id=" & Val(v_dashId).ToString, l_src & ".update")
        End If
        ' The grid is reloaded before the event is raised, so handlers see the saved state.
        loadData()
        RaiseEvent Action(Me, "changedDashboardSetting")
    End Sub

    Public Sub delDash()
        If Val(v_dashId) <= 0 Then Exit Sub
        If MsgBox("آيا از حذف داشبورد " & txtDashCaption.Text & " مطمئن هستيد؟", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "حذف") <> MsgBoxResult.Yes Then Exit Sub
        ' Both deletes are sent as one command: first the dashboard's report links, then the
        ' dashboard itself.
        SQLExecCMD("delete from NORVEVIAUserDashReport where F_NORVEVIAUserDashboardID=" & Val(v_dashId).ToString & vbCrLf &
                   "delete from NORVEVIAUserDashboard where id=" & Val(v_dashId).ToString, v_callerName & Me.Name & ".delDash.dashId." & v_dashId)
        v_dashId = "-1"
        loadData()
        RaiseEvent Action(Me, "changedDashboardSetting")
    End Sub

    Public Sub saveDashRpt()
        Dim l_src As String = v_callerName & Me.Name & ".saveDashRpt.dashId." & v_dashId & ".rptId." & v_rptId
        ' A report can be attached only after its dashboard has been saved and has an id.
        If Val(v_dashId) <= 0 Then
            showMSG("ابتدا داشبورد را ثبت فرماييد", "داشبورد مشخص نيست") : Exit Sub
        End If
        If Val(v_rptId) <= 0 Then
            If cmbReport.SelectedValue Is Nothing Then
                showMSG("گزارش را انتخاب فرماييد", "اطلاعات ناقص است") : Exit Sub
            End If
            ' v_rptId is taken from the combo before the insert, so loadDash reselects the newly
            ' added link.
            v_rptId = cmbReport.SelectedValue.ToString
            ' New links are always stored as active. The update below never changes isActive.
            SQLExecCMD("insert into NORVEVIAUserDashReport (F_NORVEVIAUserDashboardID,F_NORVEVIAReportID,OrdNo,caption,isActive) values (" & Val(v_dashId).ToString & "," &
                       Val(v_rptId).ToString & "," & Val(txtRptOrdNo.Text).ToString & "," & q(txtRptCaption.Text.Trim) & ",1)", l_src & ".insert")
        Else
            SQLExecCMD("update NORVEVIAUserDashReport set OrdNo=" & Val(txtRptOrdNo.Text).ToString & ",caption=" & q(txtRptCaption.Text.Trim) &
                       " where F_NORVEVIAUserDashboardID=" & Val(v_dashId).ToString & " and F_NORVEVIAReportID=" & Val(v_rptId).ToString, l_src & ".update")
        End If
        loadDash()
        ' The specific event is raised first, then the general settings-changed event, as in
        ' delDashRpt.
        RaiseEvent Action(Me, "saveDashRpt")
        RaiseEvent Action(Me, "changedDashboardSetting")
    End Sub

    Public Sub delDashRpt()
        ' Both a saved dashboard and a selected report are needed, since the delete key is their
        ' pair.
        If Val(v_dashId) <= 0 OrElse Val(v_rptId) <= 0 Then Exit Sub
        If MsgBox("آيا از حذف گزارش از داشبورد مطمئن هستيد؟", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "حذف") <> MsgBoxResult.Yes Then Exit Sub
        SQLExecCMD("delete from NORVEVIAUserDashReport where F_NORVEVIAUserDashboardID=" & Val(v_dashId).ToString & " and F_NORVEVIAReportID=" & Val(v_rptId).ToString,
                   v_callerName & Me.Name & ".delDashRpt.dashId." & v_dashId & ".rptId." & v_rptId)
        v_rptId = "-1"
        loadDash()
        RaiseEvent Action(Me, "delDashRpt")
        RaiseEvent Action(Me, "changedDashboardSetting")
    End Sub

    Private Sub dgvDash_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDash.CellClick
        If e.RowIndex < 0 Then Exit Sub
        ' The grid is bound to the table's DefaultView, so the row index picks the same row there.
        v_dashId = CType(dgvDash.DataSource, DataTable).DefaultView(e.RowIndex)("id").ToString
        ' The report selection is cleared because its links belonged to the previously selected
        ' dashboard.
        v_rptId = "-1"
        loadDash()
    End Sub

    Private Sub dgvRpt_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvRpt.CellClick
        If e.RowIndex < 0 Then Exit Sub
        v_rptId = CType(dgvRpt.DataSource, DataTable).DefaultView(e.RowIndex)("id").ToString
        loadRpt()
    End Sub

    Private Sub btnDashNew_Click(sender As Object, e As EventArgs) Handles btnDashNew.Click
        v_dashId = "-1" : v_rptId = "-1"
        ' Clearing ids and selection, then calling loadDash, empties both the dashboard and report
        ' fields for new entry.
        dgvDash.ClearSelection()
        loadDash()
    End Sub

    Private Sub btnRptNew_Click(sender As Object, e As EventArgs) Handles btnRptNew.Click
        v_rptId = "-1"
        dgvRpt.ClearSelection()
        loadRpt()
    End Sub

    Private Sub btnDashSave_Click(sender As Object, e As EventArgs) Handles btnDashSave.Click
        ' The button handlers catch every error and show it, so a failed query is reported and
        ' does not escape the click.
        Try
            saveDash()
        Catch ex As Exception
            showErrorMSG(ex, "خطا در ثبت داشبورد")
        End Try
    End Sub

    Private Sub btnDashDel_Click(sender As Object, e As EventArgs) Handles btnDashDel.Click
        Try
            delDash()
        Catch ex As Exception
            showErrorMSG(ex, "خطا در حذف داشبورد")
        End Try
    End Sub

    Private Sub btnRptSave_Click(sender As Object, e As EventArgs) Handles btnRptSave.Click
        Try
            saveDashRpt()
        Catch ex As Exception
            showErrorMSG(ex, "خطا در ثبت گزارش داشبورد")
        End Try
    End Sub

    Private Sub btnRptDel_Click(sender As Object, e As EventArgs) Handles btnRptDel.Click
        Try
            delDashRpt()
        Catch ex As Exception
            showErrorMSG(ex, "خطا در حذف گزارش داشبورد")
        End Try
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmNORVEVIADashboardMNG_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Raised on every close, whether it comes from btnClose or elsewhere.
        RaiseEvent Action(Me, "closed")
    End Sub

    Private Sub frmNORVEVIADashboardMNG_Load(sender As Object, e As EventArgs) Handles Me.Load
        g_UserCurr.setTrustyFormCTLs(Me, Me.Name)
        g_UserCurr.setTrustyFormMenues(Me, Me.Name)
    End Sub
End Class
