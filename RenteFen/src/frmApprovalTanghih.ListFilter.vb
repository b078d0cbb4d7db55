' Filters the note grid on this approval form and copies text selected in a browser control into
' the split-text field. changeFilter does the filtering: it builds the DataView RowFilter from the
' search box and check boxes, joining a user clause with an OR group of text-search clauses. The
' Enter key, the user check boxes and the effect toggles all call it. The effect toggles first
' reload the notes.
Imports System.Data
Partial Public Class frmApprovalTanghih
    Inherits System.Windows.Forms.Form

    Private Sub cntMnuNote_effectionLawCodification_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cntMnuNote_effectionLawCodification.Click
        ' The grid row index is looked up in dt.DefaultView, so it follows the view's current
        ' filter and sort, not raw table order.
        If (dgNoteList.CurrentCell Is Nothing) Then Exit Sub
        Dim rowIndex As Integer = dgNoteList.CurrentCell.RowIndex
        Dim dt As DataTable = dgNoteList.DataSource
        If (rowIndex < 0 OrElse dt Is Nothing) Then Exit Sub
        showCodification(CStr(dt.DefaultView(rowIndex)("f_lwlawid")))
    End Sub

    Private Sub btnCopyTaghti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopyTaghti.Click
        ' Confirmation is asked only when split text is already stored; answering No leaves it
        ' untouched.
        If Not v_lwTaghtiDesc.Trim.Equals("") Then
            If (MsgBox("آيا از متن فعلي جايگزين متن تقطيعي قبلي شود؟", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "جايگزيني متن تقطيعي؟؟") <> MsgBoxResult.Yes) Then
                Exit Sub
            End If
        End If
        ' wb1 must have focus before Ctrl+C is sent, and SendWait returns only after the keystroke
        ' is processed, so the clipboard is read afterwards.
        wb1.Focus()
        SendKeys.SendWait("^(c)")
        Dim str As String = Clipboard.GetText()
        ' Blank clipboard text clears chkIsTaghti, but the stored text is still overwritten below.
        If (str.Trim.Equals("")) Then
            chkIsTaghti.Checked = False
        Else : chkIsTaghti.Checked = True
        End If
        v_lwTaghtiDesc = str
        DisplayHtml("<p dir='rtl'>" + str + "</p>", wbTaghti, True)
    End Sub

    Private Sub txtFilter_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFilter.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            changeFilter()
        End If
    End Sub

    Private Sub changeFilter()
        Dim dt As DataTable = dgNoteList.DataSource
        If dt Is Nothing Then Exit Sub
        ' The grid is bound to an empty clone while the filter is rebuilt; dt is rebound at each
        ' exit once its RowFilter is set.
        dgNoteList.DataSource = dt.Clone
        Dim resUser As String = ""
        ' With both boxes unchecked resUser stays empty and no user restriction applies; with only
        ' chkIsOtherSysNot checked it becomes "username not in ('svcaccount.main')".
        If (chkIsOtherUserNot.Checked) Then
            resUser = g_UserCurr.getUserListSameGroup("usrname", False, True)
        End If
        If (chkIsOtherSysNot.Checked) Then
            If (Not resUser.Equals("")) Then
                resUser = " username in (" + resUser + ") "
            Else
                resUser = " username not in ('svcaccount.main') "
            End If
        Else
            If (Not resUser.Equals("")) Then
                resUser = " username in (" + resUser + ",'svcaccount.main') "
            End If
        End If
        If (txtFilter.Text.Trim.Equals("")) Then
            dt.DefaultView.RowFilter = resUser
            dgNoteList.DataSource = dt
            Exit Sub
        End If
        Dim res As String = ""
        If Not txtFilter.Text.Trim.Equals("") Then
            If (chkIsFilterCap.Checked) Then
                ' Each field is matched against both the raw text and its getPersianAlphabetic
                ' form, each escaped for LIKE.
                res = " (lawcaption like '%" + escapeRowFilterLike(txtFilter.Text) + "%'  or lawcaption like '%" + escapeRowFilterLike(getPersianAlphabetic(txtFilter.Text)) + "%' or effcap  like '%" + escapeRowFilterLike(txtFilter.Text) + "%'  or  effcap like '%" + escapeRowFilterLike(getPersianAlphabetic(txtFilter.Text)) + "%' )  "
            End If
            If (chkIsFilterUser.Checked) Then
                ' Selected fields are joined with OR, so a row matching any chosen field passes.
                res = IIf(res.Equals(""), "", res + " or ") & " (username like '%" & escapeRowFilterLike(txtFilter.Text) & "%' OR username like '%" & escapeRowFilterLike(getPersianAlphabetic(txtFilter.Text)) & "%') "
            End If
            If (chkIsFilterMatn.Checked) Then
                res = IIf(res.Equals(""), "", res + " or ") & "  ( st like '%" & escapeRowFilterLike(txtFilter.Text) & "%' OR st like '%" & escapeRowFilterLike(getPersianAlphabetic(txtFilter.Text)) & "%'  OR  sectexteff like '%" & escapeRowFilterLike(txtFilter.Text) & "%' OR sectexteff like '%" & escapeRowFilterLike(getPersianAlphabetic(txtFilter.Text)) & "%' ) "
            End If
            If (chkIsFilterNote.Checked) Then
                res = IIf(res.Equals(""), "", res + " or ") & " (notetext like '%" & escapeRowFilterLike(txtFilter.Text) & "%' or notetext like '%" & escapeRowFilterLike(getPersianAlphabetic(txtFilter.Text)) & "%') "
            End If
        End If
        If (resUser.Trim.Equals("")) Then
            dt.DefaultView.RowFilter = res
        Else
            If (res.Trim.Equals("")) Then
                dt.DefaultView.RowFilter = resUser
            Else
                ' res is parenthesised so the AND applies to the whole OR group rather than its
                ' last clause.
                dt.DefaultView.RowFilter = " (" + res + ")  AND " + resUser
            End If
        End If
        dgNoteList.DataSource = dt
    End Sub

    Private Sub chkIsOtherUserNot_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIsOtherUserNot.CheckedChanged
        changeFilter()
    End Sub

    Private Sub chkIsOtherSysNot_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIsOtherSysNot.CheckedChanged
        changeFilter()
    End Sub


    Private Sub txtFilter_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFilter.TextChanged

    End Sub

    Private Sub ChkIsEffected_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIsEffected.CheckedChanged, chkIsEffecter.CheckedChanged
        ' vp_ignoreEffChange suppresses the reload; otherwise fetchNoteList reloads the notes and
        ' changeFilter reapplies the current filter to them.
        If vp_ignoreEffChange Then Exit Sub
        Call fetchNoteList()
        changeFilter()
        Call DefCursor(Me)
    End Sub
End Class
