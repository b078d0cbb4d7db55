''' <summary>
''' A Windows form that lists the rows of the NORVEVIAMajlesCommission table in a grid and edits one
''' row at a time through text boxes. Double-clicking a grid row copies its values into the boxes
''' and stores its id in v_id. While v_id is -1, save inserts a new row; otherwise it updates the
''' row with that id, and del deletes it. The shared v_id field links these steps, and newForm
''' resets it to -1 so the next save inserts. loadData rebuilds the grid from a fresh query and
''' tries to keep the previous row selected.
''' </summary>
Public Class frmNORVEVIAParlimentCommission
    ''' <summary>
    ''' -1 means no row is loaded; any other value is the id of the row shown in the text boxes.
    ''' </summary>
    Private v_id As Integer = -1
    Private Sub dgv1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv1.CellDoubleClick
        If dgv1.CurrentCell Is Nothing OrElse dgv1.CurrentCell.RowIndex < 0 Then
            Exit Sub
        End If

        Dim the_dt As DataTable = dgv1.DataSource
        Dim ind As Integer = dgv1.CurrentCell.RowIndex
        ' The index is applied to DefaultView, the view the grid is bound to, so it still matches
        ' the clicked row after the user sorts a column.
        Me.editForm(the_dt.DefaultView(ind))
    End Sub
    Public Sub editForm(ByVal a_row As DataRowView)
        txtdesc1.Text = sd(a_row("desc1"))
        txtcaption.Text = sd(a_row("caption"))
        txtactivedatefrom.Text = sd(a_row("activedatefrom"))
        txtactivedateuntil.Text = sd(a_row("activedateuntil"))
        txtcreationdate.Text = sd(a_row("creationdate"))
        ' The id is set only after all text boxes are filled, so the form is in update mode only
        ' once the whole row is shown.
        v_id = a_row("id")

    End Sub
    Private Sub save()
        Dim methodName As String = Me.Name & ".save"
        Try
            If v_id = -1 Then
                SQLExecCMD("insert into NORVEVIAMajlesCommission (caption,creationdate,activedatefrom,activedateuntil,desc1) values ('" & txtcaption.Text.Trim.Replace("'", "''") & "','" & txtcreationdate.Text.Replace("'", "''") & "','" & txtactivedatefrom.Text.Replace("'", "''") & "','" & txtactivedateuntil.Text.Replace("'", "''") & "','" & txtdesc1.Text.Replace("'", "''") & "')", methodName & ".insertparlimentcommission.byUser." & g_UserCurr.usrname)
                ' The new id is read back as the largest id with the same trimmed caption, so a
                ' second save of this entry updates it instead of inserting again.
                v_id = getDT("Select max(id) from NORVEVIAMajlesCommission where caption = '" & txtcaption.Text.Trim.Replace("'", "''") & "' ", methodName & ".getIdNewMajlescommission.byUser." & g_UserCurr.usrname).Rows(0).Item(0)
            Else
                SQLExecCMD("update NORVEVIAMajlesCommission Set caption='" & txtcaption.Text.Trim.Replace("'", "''") & "',creationdate='" & txtcreationdate.Text.Trim.Replace("'", "''") & "',activedatefrom='" & txtactivedatefrom.Text.Trim.Replace("'", "''") & "',activedateuntil='" & txtactivedateuntil.Text.Trim.Replace("'", "''") & "',desc1='" & txtdesc1.Text.Trim.Replace("'", "''") & "' where id=" & v_id.ToString.Trim, methodName & ".updateParlimentcommission.byUser." & g_UserCurr.usrname)
            End If
            ' The reload is optional; answering No leaves the grid showing data from before the
            ' save.
            If MsgBox("اطلاعات با موفقيت ثبت شد" & vbCrLf & "آيا اطلاعات ليست به روز شود؟", MsgBoxStyle.YesNo + MsgBoxStyle.Information) = MsgBoxResult.Yes Then
                loadData()
            End If
        Catch ex As Exception
            MsgBox("خطا در ثبت اطلاعات" & vbCrLf & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
        End Try
        ' Reached after both success and failure, so the caption box always gets focus back.
        txtcaption.Focus()
    End Sub

    Public Sub loadData()
        Dim methodName As String = Me.Name & ".loadData.ParlimentcommissionList"
        Try
            ' The selected row index is kept before rebinding, because assigning a new DataSource
            ' resets the current cell.
            Dim ind As Integer = -1
            If Not dgv1.DataSource Is Nothing Then
                If Not dgv1.CurrentCell Is Nothing Then
                    ind = dgv1.CurrentCell.RowIndex
                End If
            End If
            Dim the_dt As DataTable = getDT("select * from NORVEVIAMajlesCommission  order by caption", methodName & ".getListAll")
            ' The view is made read-only, so the grid itself cannot add, edit or delete rows; all
            ' changes go through save and del.
            the_dt.DefaultView.AllowDelete = False
            the_dt.DefaultView.AllowEdit = False
            the_dt.DefaultView.AllowNew = False
            dgv1.DataSource = the_dt
            ' The check covers a shorter list. For example, with 5 rows and ind 4, deleting one
            ' leaves 4 rows, so ind 4 fails and nothing is reselected.
            If ind > -1 AndAlso ind < dgv1.Rows.Count Then
                dgv1.ClearSelection()
                ' Column 1 is used, so the query must return at least two columns.
                dgv1.CurrentCell = dgv1.Rows(ind).Cells(1)
                dgv1.Rows(ind).Selected = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
        End Try
    End Sub

    Private Sub btnNew_Click(sender As Object, e As EventArgs) Handles btnNew.Click
        newForm()
    End Sub
    Public Sub newForm()
        txtcaption.Text = ""
        txtcreationdate.Text = ""
        txtdesc1.Text = ""
        txtactivedatefrom.Text = ""
        txtactivedateuntil.Text = ""
        v_id = -1
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        save()
    End Sub

    Private Sub btnDel_Click(sender As Object, e As EventArgs) Handles btnDel.Click
        del()
    End Sub
    Private Sub del()
        ' With v_id at -1 nothing is deleted and only the boxes are cleared below.
        If v_id > -1 Then
            If Not MsgBox("آيا از حذف " & vbNewLine & txtcaption.Text & vbNewLine & "مطمئن هستيد؟", vbQuestion + vbYesNo, "حذف " & txtcaption.Text & " ??? ") = MsgBoxResult.Yes Then
                Exit Sub
            End If
            Dim methodName As String = Me.Name & ".del.id." & v_id.ToString.Trim & ".caption." & txtcaption.Text
            SQLExecCMD("delete from NORVEVIAMajlesCommission where id=" & v_id.ToString.Trim, methodName)
            loadData()
        End If
        ' Answering No above exits before this line, so the boxes keep the row.
        Me.newForm()
    End Sub

    Private Sub frmNORVEVIAParlimentCommission_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Failures here are only reported, and the form still opens.
            g_UserCurr.setTrustyFormCTLs(Me, Me.Name)
            g_UserCurr.setTrustyFormMenues(Me, Me.Name)
        Catch ex As Exception
            MsgBox("خطا در دسترسي ها!!!" & vbCrLf & "جهت جلوگيري از مشکلات حتما به مدير سامانه اطلاع دهيد" & vbCrLf & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
        End Try
    End Sub
End Class
