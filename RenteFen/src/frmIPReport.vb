''' <summary>
''' Edits saved reports (name, description, query text, public flag) held in the NORVEVIAReport
''' table. Double-clicking a grid row copies it into the edit boxes and remembers its id in v_id;
''' save then updates that row, or inserts a new one while v_id is -1. loadData fills the grid. When
''' UserId is positive, it shows only reports whose hierarchyUserCreator holds ",UserId,", the same
''' comma-wrapped form that save writes on insert. New resets the boxes to insert mode and Copy
''' resets only the id. Enter in the filter box filters the already loaded rows.
''' </summary>
Public Class frmIPReport
    Inherits frmNORVEVIACommon
    ''' <summary>
    ''' -1 means the boxes hold an unsaved report; any other value is the id that save updates and
    ''' del removes.
    ''' </summary>
    Dim v_id As Integer = -1
    Dim v_hierarchyUserCreator As String = ""
    Private Sub dgv1_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv1.CellDoubleClick
        If dgv1.CurrentCell Is Nothing Then Exit Sub
        ' Clicking a header gives row index -1, which has no data row behind it.
        If dgv1.CurrentCell.RowIndex < 0 Then Exit Sub
        Dim dt_tmp As DataTable = dgv1.DataSource
        Dim i As Integer = dgv1.CurrentCell.RowIndex
        ' Reads through DefaultView, so while a RowFilter is active, grid row i maps to the i-th
        ' filtered row rather than the i-th table row.
        editForm(dt_tmp.DefaultView.Item(i))
    End Sub
    Public Sub editForm(ByVal a_row As DataRowView)
        txtdesc1.Text = sd(a_row.Item("desc1"))
        txtrptname.Text = sd(a_row.Item("rptname"))
        txtrptquery.Text = sd(a_row.Item("rptquery"))
        v_id = CInt(a_row.Item("id"))
        v_hierarchyUserCreator = sd(a_row.Item("hierarchyUserCreator"))
        ' A DBNull ispublic is treated as not public.
        chkIsPublic.Checked = Not IsDBNull(a_row.Item("ispublic")) AndAlso CBool(a_row.Item("ispublic"))
    End Sub

    Private Sub save()
        Dim _ef As String = Me.Name + ".save"
        Try
            If v_id = -1 Then
                Dim v_hierarchyUserCreator As String = ""
                ' Builds a comma-separated chain of user ids that ends with the current user. For
                ' example, a chain of ",3,7," and user 12 gives ",3,7,12,". An empty chain or ","
                ' gives ",12,".
                If g_UserCurr.hierarchyUserCreator.Trim.Equals("") Or g_UserCurr.hierarchyUserCreator.Trim.Equals(",") Then
                    v_hierarchyUserCreator = "," + g_UserCurr.UserId.ToString.Trim + ","
                Else
                    v_hierarchyUserCreator = g_UserCurr.hierarchyUserCreator.Trim + g_UserCurr.UserId.ToString.Trim + ","
                End If
                ' Single quotes are doubled so the text fits inside SQL string literals.
                SQLExecCMD("insert into NORVEVIAReport (rptname,desc1,rptquery,hierarchyUserCreator,ispublic) values ('" + MReplace(txtrptname.Text.Trim, "'", "''") + "','" + MReplace(txtdesc1.Text, "'", "''") + "','" + MReplace(txtrptquery.Text, "'", "''") + "','" + v_hierarchyUserCreator + "'," & IIf(chkIsPublic.Checked, "1", "0") & ")", _ef + ".insertreport." + txtrptname.Text.Trim + ".byUser." + g_UserCurr.usrname)
                ' The new id is the largest id among rows with this name, so with duplicate names
                ' the newest row is taken.
                v_id = CInt(getDT("Select max(id) from NORVEVIAReport where rptname = '" + MReplace(txtrptname.Text.Trim, "'", "''") + "' ", _ef + ".getIdNewReport." + txtrptname.Text.Trim + ".byUser." + g_UserCurr.usrname).Rows(0).Item(0))
            Else
                ' The update leaves hierarchyUserCreator unchanged. Name and description are
                ' trimmed; the query is stored as typed.
                SQLExecCMD("update NORVEVIAReport Set ispublic=" & IIf(chkIsPublic.Checked, "1", "0") & ",rptname ='" & MReplace(txtrptname.Text.Trim, "'", "''") & "',desc1='" & MReplace(txtdesc1.Text.Trim, "'", "''") & "',rptquery='" & MReplace(txtrptquery.Text, "'", "''") & "' where id=" & v_id.ToString.Trim, _ef + ".updateReport." + txtrptname.Text.Trim + ".byUser." + g_UserCurr.usrname)

            End If
            ' Reloading the list after a successful save is optional and happens only on Yes.
            If MsgBox("اطلاعات با موفقيت ثبت شد" + vbCrLf + "آيا اطلاعات ليست گزارشات به روز شود؟", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "") = MsgBoxResult.Yes Then loadData()
        Catch ex As Exception
            MsgBox("خطا در ثبت اطلاعات" + vbCrLf + ex.Message, MsgBoxStyle.Critical, "")
        End Try
        ' Focus goes back to the name box whether the save succeeded or failed.
        txtrptname.Focus()

    End Sub

    Public Sub loadData()
        Dim _ef As String = Me.Name + ".loadData.ReportList"
        Try
            ' Remembers the current row so the selection can be restored after rebinding.
            Dim _currIndex As Integer = -1
            If Not dgv1.DataSource Is Nothing Then
                If Not dgv1.CurrentCell Is Nothing Then
                    _currIndex = dgv1.CurrentCell.RowIndex
                End If
            End If

            Dim dt As DataTable
            ' For user 7, the pattern '%,7,%' matches ",3,7,12," but not ",17,", because the
            ' commas stop partial matches.
            If g_UserCurr.UserId > 0 Then
                dt = getDT("select * from NORVEVIAReport where hierarchyUserCreator like '%," + g_UserCurr.UserId.ToString + ",%' order by rptname", _ef + ".getReportListOfUsrID" + g_UserCurr.UserId.ToString.Trim)
            Else
                dt = getDT("select * from NORVEVIAReport  order by rptname", _ef + ".getReportListAll")
            End If
            ' Makes the bound view read-only, so rows can't be changed in the grid.
            dt.DefaultView.AllowDelete = False
            dt.DefaultView.AllowEdit = False
            dt.DefaultView.AllowNew = False
            dgv1.DataSource = dt
            ' Restores the selection only if the old index still exists, and puts the current cell
            ' in column 1 of that row.
            If _currIndex > -1 And _currIndex < dgv1.Rows.Count Then
                dgv1.ClearSelection()
                dgv1.CurrentCell = dgv1.Rows(_currIndex).Cells(1)
                dgv1.Rows(_currIndex).Selected = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "")
        End Try
    End Sub
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        newForm()

    End Sub
    Public Sub newForm()
        txtdesc1.Text = ""
        txtrptname.Text = ""
        txtrptquery.Text = ""
        v_id = -1
        chkIsPublic.Checked = False
        v_hierarchyUserCreator = ""
    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        save()

    End Sub

    Private Sub btnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDel.Click
        del()

    End Sub
    Private Sub del()
        ' When no report is loaded, the code skips straight to clearing the boxes. Answering No
        ' returns without clearing anything.
        If v_id > -1 Then
            If MsgBox("آيا از حذف گزارش" + vbCrLf + txtrptname.Text + vbCrLf + "مطمئن هستيد؟", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "حذف " + txtrptname.Text + " ??? ") = MsgBoxResult.Yes Then

                Dim _ef As String = Me.Name + ".del.id." + v_id.ToString.Trim + ".rptCap." + txtrptname.Text

                SQLExecCMD("delete from NORVEVIAReport where id=" + v_id.ToString.Trim, _ef)
                loadData()
            Else
                Exit Sub
            End If
        End If
        newForm()
    End Sub

    Private Sub frmIPReport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Applies the current user's control and menu rules to this form. A failure is shown,
            ' but the form still opens.
            g_UserCurr.setTrustyFormCTLs(Me, Me.Name)

            g_UserCurr.setTrustyFormMenues(Me, Me.Name)
        Catch ex As Exception
            MsgBox("خطا در دسترسي ها!!!" + vbCrLf + "جهت جلوگيري از مشکلات حتما به مدير سامانه اطلاع دهيد" + vbCrLf + ex.Message, MsgBoxStyle.Critical, "")
        End Try

    End Sub
    Private Sub btnCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopy.Click
        'Copy
        v_id = -1
    End Sub

    Private Sub TxtFilter_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFilter.TextChanged

    End Sub
    
    Private Sub txtFilter_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFilter.KeyPress
        ' The Enter character has code 13, which equals Keys.Enter.
        If Asc(e.KeyChar) = Keys.Enter Then Beep()
        If Asc(e.KeyChar) = Keys.Enter Then
            Dim dt As DataTable = dgv1.DataSource
            If dt Is Nothing Then Exit Sub
            Dim f As String = escapeRowFilterLike(txtFilter.Text.Trim)
            Dim fp As String = escapeRowFilterLike(getPersianAlphabetic(txtFilter.Text).Trim)
            ' Matches both the raw text and its getPersianAlphabetic form against the name, query
            ' and description columns.
            dt.DefaultView.RowFilter = " rptname like '%" + f + "%' or  rptname like '%" + fp + "%'  OR  rptquery like '%" + f + "%' or  rptquery like '%" + fp + "%'   OR  desc1 like '%" + f + "%' or  desc1 like '%" + fp + "%' "
        End If
    End Sub

End Class
