' Maintains the NORVEVIAMajlesPosition table through a grid and two text boxes. loadData fills the
' read-only grid, and double-clicking a row copies it into the text boxes through editForm. save
' then either inserts or updates, depending on v_id, which newForm resets. del removes the loaded
' row. All database work goes through SQLExecCMD and getDT, each given a method tag that includes
' the form name and, for saves, the current user name.
Imports System.Data
Public Class frmNORVEVIAPositionsOrg
    ''' <summary>
    ''' Id of the record shown in the text boxes, or -1 when the form holds a new, unsaved record.
    ''' It is set by editForm and by the insert branch of save, and reset by newForm.
    ''' </summary>
    Dim v_id As Integer = -1



    Private Sub dgv1_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv1.CellDoubleClick
        If dgv1.CurrentCell Is Nothing Then Exit Sub
        If dgv1.CurrentCell.RowIndex < 0 Then Exit Sub
        Dim dt As DataTable = dgv1.DataSource
        Dim r As Integer = dgv1.CurrentCell.RowIndex
        ' The row index is read from the table's DefaultView, the same view the grid shows in
        ' caption order.
        editForm(dt.DefaultView(r))
    End Sub

    Public Sub editForm(ByVal a_row As DataRowView)
        txtdesc1.Text = sd(a_row("desc1"))
        txtcaption.Text = sd(a_row("caption"))
        v_id = a_row("id")
    End Sub

    Private Sub save()
        Dim cMthd = Me.Name & ".save"
        Try
            ' With -1, no row is loaded, so an insert is needed.
            If v_id = -1 Then
                SQLExecCMD("insert into NORVEVIAMajlesPosition (caption,desc1) values (" & _
                           "'" & txtcaption.Text.Trim.Replace("'", "''") & "'," & _
                           "'" & txtdesc1.Text.Replace("'", "''") & "'" & _
                           ")", cMthd & ".insertparlimentposition" & ".byUser." & g_UserCurr.usrname)
                ' Reads back the highest id with this caption so later saves on the same form
                ' update this row instead of inserting it again.
                v_id = getDT("Select max(id) from NORVEVIAMajlesPosition where caption = '" & txtcaption.Text.Trim.Replace("'", "''") & "' ", cMthd & ".getIdNewMajlesposition" & ".byUser." & g_UserCurr.usrname).Rows(0)(0)
            Else
                SQLExecCMD("update NORVEVIAMajlesPosition Set " & _
                           "caption='" & txtcaption.Text.Trim.Replace("'", "''") & "'," & _
                           "desc1='" & txtdesc1.Text.Trim.Replace("'", "''") & "' " & _
                           "where id=" & v_id.ToString.Trim, cMthd & ".updateParlimentposition" & ".byUser." & g_UserCurr.usrname)
            End If
            ' The list is reloaded only if the user answers Yes.
            If MsgBox("اطلاعات با موفقيت ثبت شد" & vbCrLf & "آيا اطلاعات ليست به روز شود؟", vbYesNo + MsgBoxStyle.Information, "") = MsgBoxResult.Yes Then loadData()
        Catch ex As Exception
            MsgBox("خطا در ثبت اطلاعات" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "")
        End Try
        txtcaption.Focus()
    End Sub

    Public Sub loadData()
        Dim cMthd = Me.Name & ".loadData" & ".ParlimentpositionList"
        Try
            ' The current row position is remembered so the selection can be restored after
            ' rebinding.
            Dim iRow As Integer = -1
            If dgv1.DataSource IsNot Nothing Then
                If dgv1.CurrentCell IsNot Nothing Then
                    iRow = dgv1.CurrentCell.RowIndex
                End If
            End If
            Dim dt As DataTable = getDT("select * from NORVEVIAMajlesPosition " & _
                                      " order by caption", _
                                      cMthd & ".getListAll")
            ' The view is made read-only, so edits only reach the database through the text boxes
            ' and save.
            dt.DefaultView.AllowDelete = False
            dt.DefaultView.AllowEdit = False
            dt.DefaultView.AllowNew = False
            dgv1.DataSource = dt
            ' This clamps the old position to the new row count. For example, if row 5 was
            ' selected and 3 rows remain, row 2 is selected. With no rows, iRow becomes -1 and
            ' nothing is selected.
            If iRow > dgv1.Rows.Count - 1 Then iRow = dgv1.Rows.Count - 1
            If iRow > -1 Then
                dgv1.ClearSelection()
                dgv1.CurrentCell = dgv1.Rows(iRow).Cells(1)
                dgv1.Rows(iRow).Selected = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "")
        End Try
    End Sub


    Private Sub btnNew_Click(sender As System.Object, e As System.EventArgs) Handles btnNew.Click
        newForm()
    End Sub

    Public Sub newForm()
        txtcaption.Text = ""
        txtdesc1.Text = ""
        v_id = -1
    End Sub

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
        save()
    End Sub

    Private Sub btnDel_Click(sender As System.Object, e As System.EventArgs) Handles btnDel.Click
        del()
    End Sub

    Private Sub del()
        ' With no loaded record, nothing is deleted and the form is only cleared. A declined
        ' confirmation exits before the clearing.
        If v_id > -1 Then
            If MsgBox("آيا از حذف " & vbCrLf & txtcaption.Text & vbCrLf & "مطمئن هستيد؟", _
                      vbYesNo + MsgBoxStyle.Question, "حذف " & txtcaption.Text & " ??? ") <> MsgBoxResult.Yes Then Exit Sub
            Dim cMthd = Me.Name & ".del" & ".id." & v_id.ToString.Trim & ".caption." & txtcaption.Text
            SQLExecCMD("delete from NORVEVIAMajlesPosition where id=" & v_id.ToString.Trim, cMthd)
            loadData()
        End If
        newForm()
    End Sub

   

    Private Sub frmNORVEVIAPositionsOrg_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            ' Applies the current user's permissions to the form's controls and menus. If this
            ' fails, a message is shown but the form still opens.
            g_UserCurr.setTrustyFormCTLs(Me, Me.Name)
            g_UserCurr.setTrustyFormMenues(Me, Me.Name)
        Catch ex As Exception
            MsgBox("خطا در دسترسي ها!!!" & vbCrLf & _
                   "جهت جلوگيري از مشکلات حتما به مدير سامانه اطلاع دهيد" & vbCrLf & _
                   ex.Message, MsgBoxStyle.Critical, "")
        End Try
    End Sub
End Class
