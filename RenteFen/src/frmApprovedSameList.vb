''' <summary>
''' Lists rows that getLawDTSameCap returns for a caption and a date, and lets the user write the
''' chosen row back to the database. Refresh binds the result to dgv1, and each cell click or
''' current-cell change copies that row's caption into txtCapLaw through CellChangedUpdate. The
''' caller sets the public v_ fields before showing the form: v_Id and v_tblName choose the record
''' whose sno is updated, v_tblName also chooses an extra approvedrailway update or a lwlawplan
''' insert, and v_planId and v_planState feed that insert. Load applies g_UserCurr permissions and
''' disables both write menus if that fails.
''' </summary>
Public Class frmApprovedSameList
    Public v_Id As String = "-1"
    Public v_cap As String = ""
    ''' <summary>
    ''' Shown hides the same-approved menu when this is blank after trimming.
    ''' </summary>
    Public v_tblName As String = "RailWay_GhanoonRel"
    Public v_callerName As String = ""
    Public v_planId As String = "-1"
    Public v_planState As String = "1"
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        If (dgv1.DataSource IsNot Nothing) Then
            ' Empties the previous table through a late-bound Clear before rebinding, and DoEvents
            ' lets the emptied grid repaint while the query runs.
            dgv1.DataSource.clear()

        End If
        Application.DoEvents()
        dgv1.DataSource = NORVEVIATanghihCommon.getLawDTSameCap(txtCaption.Text, txtDate.Text)
    End Sub

    Private Sub dgv1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv1.CellContentClick
        CellChangedUpdate()
    End Sub
    Private Sub CellChangedUpdate()
        ' The cast expects the DataTable that Refresh binds. Rows are read through DefaultView, so
        ' index i matches the row order the grid shows after sorting.
        Dim dt As DataTable = CType(dgv1.DataSource, DataTable)
        If (dt IsNot Nothing AndAlso dgv1.CurrentCell IsNot Nothing) Then
            Dim i As Integer = dgv1.CurrentCell.RowIndex
            ' A negative row index has no data row behind it, so nothing is copied.
            If (i < 0) Then Exit Sub

            txtCapLaw.Text = dt.DefaultView(i).Item("caption")
        End If
    End Sub
    Private Sub mnu_updateSameApproved_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_updateSameApproved.Click
        ' Label passed with each command, e.g. caller "frmMain" gives
        ' "frmMainfrmApprovedSameList.updateSameApproved".
        Dim crtName As String = v_callerName + Me.Name + ".updateSameApproved"
        Dim dt As DataTable = CType(dgv1.DataSource, DataTable)
        If (dt IsNot Nothing AndAlso dgv1.CurrentCell IsNot Nothing) Then
            Dim i As Integer = dgv1.CurrentCell.RowIndex
            If (i < 0) Then Exit Sub
            ' Copies the selected row's sno into the v_Id record of v_tblName; with the default
            ' v_Id of "-1" the where clause targets id -1.
            SQLExecCMD("update " + v_tblName + " set sno=" & dt.DefaultView(i).Item("sno") & " where id=" & v_Id.Trim, crtName + ".upDateTbl." + v_tblName + ".sno" + dt.DefaultView(i).Item("sno").ToString.Trim + "lwID" + v_Id.Trim)
            ' The comparison is case-sensitive after trimming, so only the exact lowercase names
            ' take a branch.
            If (v_tblName.Trim.Equals("approvedrailway")) Then
                SQLExecCMD("update approvedrailway set originid=" + dt.DefaultView(i).Item("originid").ToString.Trim + " ,title='" & dt.DefaultView(i).Item("caption").ToString.Replace("'", "''") & "' ,rulegrouptitle='" & dt.DefaultView(i).Item("approverdesc").ToString.Replace("'", "''") & "' , approvaldate='" & dt.DefaultView(i).Item("APPROVEDATELast").ToString.Replace("'", "''") & _
                           "'    where id=" & v_Id.Trim, crtName + ".upDateTbl.approvedrailway.originid" + dt.DefaultView(i).Item("originid").ToString.Trim + "lwID" + v_Id.Trim)

            ElseIf (v_tblName.Trim.Equals("approvedmajles")) Then
                ' Links plan v_planId to the first section of the law found from the row's sno,
                ' taking the lowest textorder and then the lowest stateno, with empty sectext and
                ' recstate 0.
                SQLExecCMD(" insert into lwlawplan (f_lwplanid,f_lwlawsecid,sectext,planstate,recstate,username) values (" + v_planId + ",(select top 1 id from lwsection where f_lwlawid=" + NORVEVIATanghihCommon.getLawID(dt.DefaultView(i).Item("sno")).Trim + " order by textorder,stateno),''," + v_planState + ",0,'" + g_UserCurr.usrname.Replace("'", "''") + "') ", crtName + ".InsertPlan.PlnID" + v_planId)
            End If
            MsgBox("ثبت با موفقيت انجام شد", MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, "موفقيت")
        End If

    End Sub
    Private Sub dgv1_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv1.CellClick
        CellChangedUpdate()
    End Sub

    Private Sub dgv1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv1.CurrentCellChanged
        CellChangedUpdate()
    End Sub

    Private Sub mnu_updateLaw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_updateLaw.Click
        Dim crtName As String = v_callerName + Me.Name + ".updateLaw"
        Dim dt As DataTable = CType(dgv1.DataSource, DataTable)
        If (dt IsNot Nothing AndAlso dgv1.CurrentCell IsNot Nothing) Then
            Dim i As Integer = dgv1.CurrentCell.RowIndex
            If (i < 0) Then Exit Sub
            ' The edited caption goes through getContentPersian and has its single quotes doubled,
            ' then is stored on every lwlaw row with the selected sno.
            SQLExecCMD("update lwlaw set caption='" + getContentPersian(txtCapLaw.Text.Trim).Trim.Replace("'", "''") + "' where sno=" + dt.DefaultView(i).Item("sno").ToString.Trim, crtName + ".sno" + dt.DefaultView(i).Item("sno").ToString.Trim)
            MsgBox("ثبت با موفقيت انجام شد", MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, "موفقيت")
        End If
    End Sub

    Private Sub frmApprovedSameList_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If (Me.v_tblName.Trim.Equals("")) Then
            Me.mnu_updateSameApproved.Visible = False
        End If
    End Sub

    Private Sub frmApprovedSameList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            g_UserCurr.setTrustyFormCTLs(Me, Me.Name)
            g_UserCurr.setTrustyFormMenues(Me, Me.Name)
        Catch ex As Exception
            ' If permission setup throws, both write menus are disabled so neither update can run,
            ' and the exception text is shown.
            Me.mnu_updateSameApproved.Enabled = False
            Me.mnu_updateLaw.Enabled = False
            MsgBox("خطا در دسترسي ها!!!" + vbCrLf + "جهت جلوگيري از مشکلات حتما به مدير سامانه اطلاع دهيد" + vbCrLf + ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "")
        End Try
    End Sub
End Class
