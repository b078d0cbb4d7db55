''' <summary>
''' Electoral regions (NORVEVIAMajlesRegion): list, new, save, delete, in the manner of the
''' parliament terms form.
''' </summary>
Public Class frmNORVEVIAParlimentRegion
    ''' <summary>-1 means no stored record is loaded: save inserts.</summary>
    Dim v_id As Integer = -1

    ''' <summary>
    ''' Each single quote becomes two, so a caption like it's stays inside its quoted SQL literal.
    ''' </summary>
    Private Function sqlText(ByVal s As String) As String
        Return s.Replace("'", "''")
    End Function

    ''' <summary>
    ''' The region list has no joins, so each row is read straight from NORVEVIAMajlesRegion.
    ''' </summary>
    Sub loadData()
        Try
            Dim dt As DataTable = getDT("select * from NORVEVIAMajlesRegion order by caption", Me.Name & ".loadData.getListAll")
            ' Rows cannot be edited in the grid. Changes go through the text fields and save.
            dt.DefaultView.AllowDelete = False : dt.DefaultView.AllowEdit = False : dt.DefaultView.AllowNew = False
            dgv1.DataSource = dt
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "")
        End Try
    End Sub

    Public Sub newForm()
        txtcaption.Text = "" : txtprovince.Text = "" : txtdesc1.Text = ""
        ' With v_id at -1, the next save inserts.
        v_id = -1
    End Sub

    Public Sub editForm(ByVal a_row As DataRowView)
        txtcaption.Text = sd(a_row("caption")) : txtprovince.Text = sd(a_row("province")) : txtdesc1.Text = sd(a_row("desc1"))
        ' From here on, save updates this region by its id.
        v_id = a_row("id")
    End Sub

    Public Sub save()
        Dim funcName As String = Me.Name & ".save"
        ' The caption is required, and province and description may be blank.
        If txtcaption.Text.Trim.Equals("") Then
            showMSG("عنوان حوزه را وارد فرماييد", "اطلاعات ناقص است") : Exit Sub
        End If
        Try
            If v_id = -1 Then
                SQLExecCMD("insert into NORVEVIAMajlesRegion (caption,province,desc1) values ('" & sqlText(txtcaption.Text.Trim) & "','" & sqlText(txtprovince.Text.Trim) & "','" & sqlText(txtdesc1.Text) & "')", funcName & ".insertRegion.byUser." & g_UserCurr.usrname)
                ' The new id is read back as the highest id carrying this caption, so a second
                ' save updates the row instead of adding a duplicate.
                v_id = getDT("select max(id) from NORVEVIAMajlesRegion where caption = '" & sqlText(txtcaption.Text.Trim) & "'", funcName & ".getIdNewRegion").Rows(0).Item(0)
            Else
                SQLExecCMD("update NORVEVIAMajlesRegion set caption='" & sqlText(txtcaption.Text.Trim) & "',province='" & sqlText(txtprovince.Text.Trim) & "',desc1='" & sqlText(txtdesc1.Text) & "' where id=" & v_id.ToString, funcName & ".updateRegion.byUser." & g_UserCurr.usrname)
            End If
            ' Reloading shows the saved region in the grid.
            loadData()
        Catch ex As Exception
            MsgBox("خطا در ثبت اطلاعات" & vbCrLf & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "")
        End Try
    End Sub

    Private Sub del()
        ' Only a loaded record can be deleted. If the user declines, Exit Sub keeps the form
        ' unchanged.
        If v_id > -1 Then
            If MsgBox("آيا از حذف " & vbCrLf & txtcaption.Text & vbCrLf & "مطمئن هستيد؟", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "حذف") <> MsgBoxResult.Yes Then Exit Sub
            SQLExecCMD("delete from NORVEVIAMajlesRegion where id=" & v_id.ToString, Me.Name & ".del.id." & v_id.ToString)
            loadData()
        End If
        ' Clearing the form also puts v_id back to -1.
        newForm()
    End Sub

    Private Sub dgv1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv1.CellDoubleClick
        ' A header double-click has RowIndex -1 and is ignored.
        If e.RowIndex < 0 Then Exit Sub
        editForm(CType(dgv1.DataSource, DataTable).DefaultView(e.RowIndex))
    End Sub

    Private Sub btnNew_Click(sender As Object, e As EventArgs) Handles btnNew.Click
        newForm()
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        save()
    End Sub

    Private Sub btnDel_Click(sender As Object, e As EventArgs) Handles btnDel.Click
        del()
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmNORVEVIAParlimentRegion_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The current user object receives the form and its name for its control and menu
        ' settings.
        g_UserCurr.setTrustyFormCTLs(Me, Me.Name)
        g_UserCurr.setTrustyFormMenues(Me, Me.Name)
    End Sub
End Class
