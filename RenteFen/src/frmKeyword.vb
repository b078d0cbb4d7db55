' Manages the keywords attached to one plan (v_lwplanid): it lists them, adds or renames one at a
' time, deletes, bulk-inserts a comma-separated list, and can return the checked captions through
' the Action event. Shown calls loadKeyword, which fills chk1 and keeps the query's DataTable in
' chk1.Tag. Save, delete, double-click and bulk insert all read that table to find ids or spot
' duplicates, so they rely on loadKeyword having run. v_id holds the selected MMKeyword row id,
' with -1 meaning nothing is selected. The public fields are read in Load and Shown, so they only
' take effect if set before the form is shown.
Imports BPSUNFDB
Public Class frmKeyword
    Public Event Action(ByRef a_sender As Object, ByVal a_request As String)
    Public v_selected As String = ""
    Public v_lwplanid As Long = 0
    Public v_lwplanCap As String = ""
    Public v_id As Long = -1
    Public v_isShowSelectButton As Boolean = False
    Public v_callerName As String = ""
    Dim v_capForm As String = Me.Text
    Private Sub btnExit_Click(sender As System.Object, e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
    Private Sub btnSelect_Click(sender As System.Object, e As System.EventArgs) Handles btnSelect.Click
        ' The string starts with a comma and each checked item adds another comma and its trimmed
        ' caption, so checking "a" and "b" gives ",,a,b"; this string is raised as the event's
        ' sender.
        Dim l_selected As String = ","
        For k1 As Integer = 0 To chk1.Items.Count - 1
            If chk1.GetItemChecked(k1) Then
                l_selected &= "," & chk1.Items(k1).ToString.Trim
            End If
        Next
        RaiseEvent Action(l_selected, "selected")
    End Sub

    Private Sub frmKeyword_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            g_UserCurr.setTrustyFormCTLs(Me, Me.Name)
            g_UserCurr.setTrustyFormMenues(Me, Me.Name)
        Catch ex As Exception
            MsgBox("خطا در دسترسي ها!!!" & vbCrLf & _
                   "جهت جلوگيري از مشکلات حتما به مدير سامانه اطلاع دهيد" & vbCrLf + ex.Message, MsgBoxStyle.Critical, "")
        End Try
        ' Keeps the base caption before adding the plan caption, e.g. "Keywords : Plan A".
        v_capForm = Me.Text
        Me.Text = v_capForm & " : " & v_lwplanCap
    End Sub
    Private Sub loadKeyword()
        Dim v_caller As String = v_callerName & Me.Name & ".loadKeywordOfPlan.PlnID" & v_lwplanid.ToString.Trim
        chk1.Items.Clear()
        Dim dt As DataTable = getDT("select mk.id, lk.caption,mk.f_lwkeywordid" & _
                                    " from MMKeyword mk left join lwkeyword lk on lk.id=mk.f_lwkeywordid" & _
                                    " where mk.f_lwplanid=" & v_lwplanid.ToString.Trim & _
                                    " order by lk.caption", v_caller)
        ' DefaultView.Find searches on the sort column, so the caption lookups in save,
        ' chk1_DoubleClick and saveFromSpliterList depend on this sort.
        dt.DefaultView.Sort = "caption"
        For Each c As DataRow In dt.Rows
            chk1.Items.Add(c("caption").ToString.Trim)
        Next
        btnSelect.Visible = v_isShowSelectButton
        ' Other methods cast Tag back to a DataTable, so it must be reloaded after every change to
        ' stay in step with the list.
        chk1.Tag = dt
        RightToLeftLayout = True
    End Sub
    Private Sub newKeyword()
        ' -1 means no row is selected: del refuses to run, and save checks for duplicates only in
        ' this state.
        v_id = -1
        txtCaption.Text = ""
    End Sub

    Private Sub btnNew_Click(sender As System.Object, e As System.EventArgs) Handles btnNew.Click
        newKeyword()
    End Sub

    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
        save()
    End Sub
    Private Sub btnDel_Click(sender As System.Object, e As System.EventArgs) Handles btnDel.Click
        del()
    End Sub
    Private Sub del()
        If v_id = -1 Then
            MsgBox("لطفا آيتم مورد نظر خود را براي حذف انتخاب کنيد", MsgBoxStyle.Information, "")
            Exit Sub
        End If
        Dim v_caller As String = v_callerName & Me.Name & ".delKey.KeyCap" & txtCaption.Text
        Dim ans As MsgBoxResult = MsgBox("آيا از حذف آيتم " & txtCaption.Text & " بهمراه اطلاعات مزتبط آن مطمئن هستيد؟ ", MsgBoxStyle.YesNo, "")
        If ans <> MsgBoxResult.Yes Then
            Exit Sub
        End If
        ' After deleting by id, the selection is cleared and the list and Tag are reloaded.
        SQLExecCMD("delete from MMKeyword where id=" & v_id.ToString.Trim, v_caller)
        newKeyword()
        loadKeyword()
    End Sub
    Private Sub savenew()
        ' newKeyword runs even when save exits early on empty or duplicate text, so the text box
        ' is cleared either way.
        save()
        newKeyword()
    End Sub
    Private Sub save()
        If txtCaption.Text.Trim.Equals("") Then
            Exit Sub
        End If
        Dim v_caller As String = v_callerName & Me.Name & ".save."
        Dim v_inserted As Boolean = False
        If v_id = -1 Then
            ' The trimmed text is compared with the loaded captions, but an edit of an existing
            ' row (v_id not -1) skips this check.
            v_inserted = (CType(chk1.Tag, DataTable).DefaultView.Find(txtCaption.Text.Trim) > -1)
        End If
        If v_inserted Then
            MsgBox("امکان ثبت کليدواژه تکراري وجود ندارد" & vbCrLf & _
                   txtCaption.Text.Trim & " : " & "تکراريست ", MsgBoxStyle.Critical, "طلاعات تکراريست!!!")
            Exit Sub
        End If
        NORVEVIATanghihCommon.saveKeyword(txtCaption.Text, v_id, v_lwplanid.ToString.Trim, v_caller)
        loadKeyword()
        txtCaption.Focus()
        Application.DoEvents()
    End Sub
    Private Sub btnSaveNew_Click(sender As System.Object, e As System.EventArgs) Handles btnSaveNew.Click
        savenew()
    End Sub

    Private Sub chk1_DoubleClick(sender As Object, e As System.EventArgs) Handles chk1.DoubleClick
        ' sender.text is the text of the list's current item, read late-bound.
        txtCaption.Text = getContentPersian(sender.text)
        If txtCaption.Text.Trim.Equals("") Then
            Exit Sub
        End If
        ' The first lookup uses the converted text; the second applies getContentPersian to it
        ' again before giving up.
        Dim i As Integer = CType(chk1.Tag, DataTable).DefaultView.Find(txtCaption.Text.Trim)
        If i = -1 Then
            i = CType(chk1.Tag, DataTable).DefaultView.Find(getContentPersian(txtCaption.Text.Trim))
        End If
        If i < 0 Then
            MsgBox(sender.text, MsgBoxStyle.Critical, "بروز خطا در انتخاب")
            Exit Sub
        End If
        ' v_id gets the MMKeyword row id from the view row that Find matched, not the index of the
        ' item in the list.
        v_id = (CType(chk1.Tag, DataTable).DefaultView(i))("id")
    End Sub
    Private Sub chk1_ItemCheck(sender As Object, e As System.Windows.Forms.ItemCheckEventArgs) Handles chk1.ItemCheck
        If v_isShowSelectButton Then
            Exit Sub
        End If
        ' Without the select button, every attempt to check an item is forced back to unchecked.
        e.NewValue = CheckState.Unchecked
    End Sub

    Private Sub frmKeyword_Shown(sender As Object, e As System.EventArgs) Handles MyBase.Shown
        loadKeyword()
    End Sub
    Private Sub saveFromSpliterList()
        If txtCaption.Text.Trim.Equals("") Then
            Exit Sub
        End If
        txtCaption.Text = getContentPersian(txtCaption.Text)
        Dim v_caller As String = v_callerName & Me.Name & ".saveFromSpliterList." & MReplace(txtCaption.Text, "'", "")
        Try
            ' The text is split on the Arabic comma, so "a، b،a" gives "a", " b" and "a", which
            ' become "a" and "b" after trim and Distinct.
            Dim s_list As String() = Split(txtCaption.Text, "،")
            ' All inserts are sent as one batch between BEGIN and COMMIT; if every item is
            ' skipped, the batch holds only those two statements.
            Dim l_SQL As New Text.StringBuilder(" BEGIN TRANSACTION " & vbCrLf)
            Dim l_cntOK As Integer = 0
            Dim l_cntAll As Integer = s_list.Count
            Dim v_wid As String = "-1"
            ' Items are trimmed before Distinct, so "x" and " x" count as one. Only rows
            ' already loaded are checked for duplicates.
            For Each s_item As String In s_list.Select(Function(x) x.Trim).Distinct
                ' Only items that are inserted are counted.
                If s_item.Trim.Equals("") OrElse _
                    CType(chk1.Tag, DataTable).DefaultView.Find(s_item.Trim) > -1 Then
                    Continue For
                End If
                l_cntOK += 1
                ' The value from getWordId is placed unquoted into the insert as f_lwkeywordid.
                v_wid = NORVEVIATanghihCommon.getWordId(s_item)
                l_SQL.Append(" insert into MMKeyword (caption,OrderNo,f_lwplanid,f_lwkeywordid) values ('" & s_item.Trim.Replace("'", "''") & "',1," & v_lwplanid.ToString.Trim & "," & v_wid & ") " & vbCrLf)
            Next
            l_SQL.Append("COMMIT TRANSACTION " & vbCrLf)
            SQLExecCMD(l_SQL.ToString, v_caller)
            l_SQL.Clear()
            l_SQL = Nothing
            loadKeyword()
            newKeyword()
            ' The message shows the number inserted and then the number of pieces from the split,
            ' e.g. "2 3".
            showMSG("ثبت با موفقيت انجام شد" & vbCrLf & _
                    l_cntOK.ToString & " " & l_cntAll.ToString.Trim, "واژگان کليدي")
        Catch ex As Exception
            showErrorMSG(ex, "خطا در ثبت واژگان کليدي")
        End Try
    End Sub
    Private Sub btnSaveFromSplit_Click(sender As System.Object, e As System.EventArgs) Handles btnSaveFromSplit.Click
        ' The wait cursor covers the whole bulk insert and reload.
        WaitCursor(Me)
        saveFromSpliterList()
        DefCursor(Me)
    End Sub

End Class
