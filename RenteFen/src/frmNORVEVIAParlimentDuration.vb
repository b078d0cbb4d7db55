''' <summary>
''' Edits rows of the NORVEVIAMajleDuration table through a grid and four text boxes. loadData fills
''' the grid sorted by caption. Double-clicking a row copies it into the boxes through editForm and
''' stores its id in v_id. That id decides whether save inserts or updates, and which row del
''' removes. newForm clears the boxes and resets v_id to -1, so the next save inserts a new row.
''' </summary>
Public Class frmNORVEVIAParlimentDuration
    Private Sub dgv1_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv1.CellDoubleClick
        'load a row into form
        If dgv1.CurrentCell Is Nothing OrElse dgv1.CurrentCell.RowIndex < 0 Then Exit Sub
        ' The row index is read through DefaultView because the grid shows the view's order, which
        ' can differ from the table's row order.
        Dim dt As DataTable = dgv1.DataSource
        Dim i As Integer = dgv1.CurrentCell.RowIndex
        Dim dr As DataRowView = dt.DefaultView(i)
        editForm(dr)
    End Sub
    Public Sub editForm(ByVal a_row As DataRowView)
        txtdesc1.Text = sd(a_row("desc1"))
        txtcaption.Text = sd(a_row("caption"))
        txtstartdate.Text = sd(a_row("startdate"))
        txtenddate.Text = sd(a_row("enddate"))
        ' Setting v_id here switches save to update mode for this row.
        v_id = a_row("id")
    End Sub
    ''' <summary>
    ''' -1 means no record is loaded, so save inserts and del only clears the form.
    ''' </summary>
    Dim v_id As Integer = -1
    Private Function sqlText(ByVal s As String) As String
        ' Doubles each single quote so the text fits inside a quoted SQL literal, e.g. O'Neil
        ' becomes O''Neil.
        Return s.Replace("'", "''")
    End Function
    Private Sub save()
        Dim funcName As String = Me.Name + ".save"
        Try
            ' After an insert, v_id is read back as the largest id with the same trimmed caption.
            ' A second click then updates that row instead of inserting a duplicate.
            If v_id = -1 Then
                'insert new record
                SQLExecCMD("insert into NORVEVIAMajleDuration (caption,startdate,enddate,desc1) values ('" & sqlText(txtcaption.Text.Trim) & "','" & sqlText(txtstartdate.Text) & "','" & sqlText(txtenddate.Text) & "','" & sqlText(txtdesc1.Text) & "')", _
                                     funcName & ".insertparlimentduration.byUser." & g_UserCurr.usrname)
                'get id
                v_id = getDT("Select max(id) from NORVEVIAMajleDuration where caption = '" & sqlText(txtcaption.Text.Trim) & "' ", _
                             funcName & ".getIdNewMajlesDuration.byUser." & g_UserCurr.usrname).Rows(0)(0)
            Else
                'UPDATE record
                SQLExecCMD("update NORVEVIAMajleDuration Set caption='" & sqlText(txtcaption.Text.Trim) & "',startdate='" & sqlText(txtstartdate.Text.Trim) & "',enddate='" & sqlText(txtenddate.Text.Trim) & "',desc1='" & sqlText(txtdesc1.Text.Trim) & "' where id=" & v_id.ToString.Trim, _
                           funcName & ".updateParlimentDuration.byUser." & g_UserCurr.usrname)
            End If
            ' Reloading is optional; answering No leaves the grid with old data while the boxes
            ' keep the saved values.
            If MsgBox("اطلاعات با موفقيت ثبت شد" & vbCrLf & "آيا اطلاعات ليست به روز شود؟", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "") = MsgBoxResult.Yes Then
                Call loadData()
            End If
        Catch ex As Exception
            ' Errors from any of the commands are reported here, and focus still returns to the
            ' caption box afterwards.
            MsgBox("خطا در ثبت اطلاعات" & vbCrLf & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "")
        End Try
        txtcaption.Focus()
    End Sub

    Sub loadData()
        Dim funcName As String = Me.Name + ".loadData.ParlimentDurationList"
        Try
            ' The current row position is kept before rebinding so it can be reselected. It is a
            ' position, not an id, so after an insert or delete it may land on a different record.
            Dim iCurr As Integer = -1
            If dgv1.DataSource IsNot Nothing Then
                If dgv1.CurrentCell IsNot Nothing Then iCurr = dgv1.CurrentCell.RowIndex
            End If
            Dim dt = getDT("select * from NORVEVIAMajleDuration  order by caption", funcName & ".getListAll")
            ' The view is made read-only so the grid cannot change data; changes go only through
            ' save and del.
            dt.DefaultView.AllowDelete = False
            dt.DefaultView.AllowEdit = False
            dt.DefaultView.AllowNew = False
            dgv1.DataSource = dt
            ' The range check covers a list that got shorter, for example after a delete.
            If iCurr > -1 AndAlso iCurr < dgv1.Rows.Count Then
                dgv1.ClearSelection()
                dgv1.CurrentCell = dgv1.Rows(iCurr).Cells(1)
                dgv1.Rows(iCurr).Selected = True
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "")
        End Try
    End Sub

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        newForm()
    End Sub
    Public Sub newForm()
        txtcaption.Text = ""
        txtstartdate.Text = ""
        txtdesc1.Text = ""
        txtenddate.Text = ""
        v_id = -1
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Call save()
    End Sub

    Private Sub btnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDel.Click
        Call del()
    End Sub
    Private Sub del()
        ' Answering No exits without clearing the form, so the record stays loaded.
        If v_id > -1 Then
            If MsgBox("آيا از حذف " & vbCrLf & txtcaption.Text & vbCrLf & "مطمئن هستيد؟", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "حذف " & txtcaption.Text & " ??? ") = MsgBoxResult.Yes Then
                Dim funcName As String = Me.Name & ".del.id." & v_id.ToString.Trim & ".caption." & txtcaption.Text
                SQLExecCMD("delete from NORVEVIAMajleDuration where id=" & v_id.ToString.Trim, funcName)
                loadData()
            Else
                Exit Sub
            End If
        End If
        ' Clearing after a delete stops v_id from pointing at the removed row.
        newForm()
    End Sub

    Private Sub frmNORVEVIAParlimentDuration_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' If setting up the controls and menus fails, the error is shown but the form still
            ' opens.
            g_UserCurr.setTrustyFormCTLs(Me, Me.Name) 'for trustyFormCtls
            g_UserCurr.setTrustyFormMenues(Me, Me.Name) 'for trustyFormMenues
        Catch ex As Exception
            MsgBox("خطا در دسترسي ها!!!" & vbCrLf & _
                   "جهت جلوگيري از مشکلات حتما به مدير سامانه اطلاع دهيد" & vbCrLf & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "")
        End Try
    End Sub
End Class
