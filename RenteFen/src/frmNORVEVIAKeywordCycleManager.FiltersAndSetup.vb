' Turns the current law-section row into a word-frequency list and lets each word filter the
' section grid. wordProcessSelectedBody renders the row's caption and body in wb1 and reads the
' text back. It counts the words into a table bound to dgvWord. Selecting or clicking a word calls
' filterWordRecords, which reads the word-log table held in dgvWord.Tag and narrows dgv1's
' DefaultView to the matching law and section ids. v_ignoreDGVWord is raised while dgvWord is
' rebound, so its events do not filter during the rebuild. init loads the plan combo and the
' keyword table for the chosen plan.
Imports System.Data
Imports System.Data.SQLite
Imports System.Windows.Forms
Partial Public Class frmNORVEVIAKeywordCycleManager
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so that v_frmKey_Action receives the dialog's Action event. A new
    ''' instance is assigned on each btnKeyword click.
    ''' </summary>
    Private WithEvents v_frmKey As frmKeyword
    ''' <summary>
    ''' Opens a modal note window for the current dgv1 row. The row index is read through
    ''' DefaultView, so it matches the filtered and sorted rows the grid shows.
    ''' </summary>
    Private Sub AddNote2LawSec()
        Dim l_rowIndx As Integer
        If dgv1.CurrentCell Is Nothing Then
            Exit Sub
        End If
        l_rowIndx = dgv1.CurrentCell.RowIndex
        Dim l_dt As DataTable = dgv1.DataSource
        If l_rowIndx < 0 OrElse l_dt Is Nothing Then
            Exit Sub
        End If
        Dim frmNote As New frmNote
        frmNote.Text = "يادداشت " & l_dt.DefaultView.Item(l_rowIndx).Item("Caption")
        ' The section status goes through Val, so a blank or non-numeric status gives 0. That
        ' number picks the colour of the right-to-left paragraph.
        DisplayHtml("<p dir=""rtl"" style=""color:" & getLawStatusColor(Val(sd(l_dt.DefaultView.Item(l_rowIndx).Item("F_CMBaseTableID_SectionStatus")))) & """> " & sd(l_dt.DefaultView.Item(l_rowIndx).Item("SectionText")) & "</p>", frmNote.wb1, False, Nothing)
        ' When the section text is blank or only whitespace, a placeholder paragraph is also sent
        ' to the same browser.
        If sd(l_dt.DefaultView.Item(l_rowIndx).Item("SectionText")).ToString.Trim.Equals("") Then
            DisplayHtml("<p dir=""rtl"">خـــــــالـــــــي</p>", frmNote.wb1, False, Nothing)
        End If
        frmNote.v_lawId = l_dt.DefaultView.Item(l_rowIndx).Item("id").ToString.Trim
        frmNote.v_secId = l_dt.DefaultView.Item(l_rowIndx).Item("lwsecid").ToString.Trim
        frmNote.ShowDialog()
    End Sub
    ''' <summary>
    ''' Exits without change when no word-log table is stored in dgvWord.Tag, when the grid is being
    ''' rebuilt, or when dgv1 has no table.
    ''' </summary>
    Private Sub filterWordRecords(ByVal a_rowIndx As Integer)
        If dgvWord.Tag Is Nothing Then
            Exit Sub
        End If
        If v_ignoreDGVWord Then
            Exit Sub
        End If
        Dim l_dt1 As DataTable = dgv1.DataSource
        If l_dt1 Is Nothing Then
            Exit Sub
        End If
        Dim l_dt As DataTable
        l_dt = dgvWord.DataSource

        ' A negative row or a missing word table removes the filter, so dgv1 shows all rows again.
        If a_rowIndx < 0 OrElse l_dt Is Nothing Then
            If l_dt1 IsNot Nothing Then l_dt1.DefaultView.RowFilter = ""
        Else
            ' Rows without a wordid leave the current dgv1 filter as it is.
            If IsDBNull(l_dt.DefaultView.Item(a_rowIndx).Item("wordid")) OrElse sd(l_dt.DefaultView.Item(a_rowIndx).Item("wordid")).ToString.Trim.Equals("") Then
                Exit Sub
            End If
            v_currentRowIndex = -1

            Dim l_dtWordsLog As DataTable = dgvWord.Tag
            ' The wordid is concatenated without quotes, so this filter expression expects a
            ' numeric wordid column.
            l_dtWordsLog.DefaultView.RowFilter = "wordid=" & l_dt.DefaultView.Item(a_rowIndx).Item("wordid")
            ' The id list starts with a comma and each id adds a trailing one, and the filter
            ' wraps it in 0 ... 0. For example, law ids 5 and 9 give ",5,9," and then "id in
            ' (0,5,9,0)". With no log rows it becomes "(0,0)".
            Dim l_rowFilterIds As String = ","
            Dim l_rowFilterSecIDs As String = ""

            For Each k_row As DataRowView In l_dtWordsLog.DefaultView
                l_rowFilterIds += k_row.Item("F_LWLawID").ToString.Trim & ","
                If Not k_row.Item("SecID").ToString.Trim.Equals("") Then
                    l_rowFilterSecIDs += k_row.Item("SecID").ToString.Trim & ","
                End If
            Next

            ' When no log row carries a section id, only the law id condition is applied.
            If l_rowFilterSecIDs.Trim.Equals(",,") OrElse l_rowFilterSecIDs.Trim.Equals("") Then
                l_dt1.DefaultView.RowFilter = " id in (0" & l_rowFilterIds & "0) "
            Else
                l_dt1.DefaultView.RowFilter = " id in (0" & l_rowFilterIds & "0) AND lwsecid in(0" & l_rowFilterSecIDs & "0) "
            End If
            ' Enables the clear button, and the title shows the word and the number of dgv1 rows
            ' left visible.
            btnClearDGV1Filter.Enabled = True
            Me.Text = "تعداد نمايش داده شده براي واژه " & sd(l_dt.DefaultView.Item(a_rowIndx).Item("caption")) & " برابر " & l_dt1.DefaultView.Count.ToString.Trim
        End If
    End Sub
    ''' <summary>
    ''' A click and a current-cell change both lead to the same filter routine.
    ''' </summary>
    Private Sub dgvWord_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvWord.CellContentClick
        filterWordRecords(e.RowIndex)
    End Sub
    Private Sub btnClearDGV1Filter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClearDGV1Filter.Click
        Dim l_dt As DataTable
        l_dt = dgv1.DataSource
        If l_dt Is Nothing Then
            Exit Sub
        End If
        l_dt.DefaultView.RowFilter = ""
        btnClearDGV1Filter.Enabled = False
    End Sub
    Private Sub dgvWord_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvWord.CurrentCellChanged
        If dgvWord.CurrentCell Is Nothing OrElse v_ignoreDGVWord Then
            Exit Sub
        End If
        filterWordRecords(dgvWord.CurrentCell.RowIndex)
    End Sub

    Private Sub chkIsTopic_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIsTopic.CheckedChanged
        ' The "for content" option is enabled only when the "not topic" box is checked and the
        ' topic box is not. Both handlers use this same expression, so the result holds whichever
        ' box changed.
        chkIsTopcCap4Content.Enabled = chkIsTopicNot.Checked And chkIsTopic.Checked = False
    End Sub

    Private Sub chkIsTopicNot_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIsTopicNot.CheckedChanged
        chkIsTopcCap4Content.Enabled = chkIsTopicNot.Checked And chkIsTopic.Checked = False
    End Sub
    ''' <summary>
    ''' Returns "0" when no plan is selected, so callers always get a usable id string.
    ''' </summary>
    Private Function getPlanCurrID() As String
        If cmbPlan.SelectedValue Is Nothing OrElse sd(cmbPlan.SelectedValue).ToString.Trim.Equals("") Then
            Return "0"
        Else
            Return sd(cmbPlan.SelectedValue).ToString.Trim
        End If
    End Function
    ''' <summary>
    ''' Opens the favourites form as an MDI sibling with all edit and select buttons disabled,
    ''' leaving it view-only.
    ''' </summary>
    Private Sub btnFavView_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim frmFav1 As New frmFav
        frmFav1.MdiParent = Me.MdiParent
        frmFav1.btnDel.Enabled = False
        frmFav1.btnNew.Enabled = False
        frmFav1.btnSave.Enabled = False
        frmFav1.btnSaveNew.Enabled = False
        frmFav1.btnSelect.Enabled = False
        frmFav1.Show()
    End Sub
    ''' <summary>
    ''' Applies the user's control and menu permissions. A failure is shown in a message, but the
    ''' form still opens.
    ''' </summary>
    Private Sub frmNORVEVIAKeywordCycleManager_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            g_UserCurr.setTrustyFormCTLs(Me, Me.Name)
            g_UserCurr.setTrustyFormMenues(Me, Me.Name)
        Catch ex As Exception
            MsgBox("خطا در دسترسي ها!!!" & vbCrLf & "جهت جلوگيري از مشکلات حتما به مدير سامانه اطلاع دهيد" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "")
        End Try
    End Sub

    ''' <summary>
    ''' DefCursor comes after the Try block, and the Catch swallows errors, so the cursor is
    ''' restored even when loading fails. v_ignorePlan is held True while the combo fills, so
    ''' plan-change handling can skip the binding.
    ''' </summary>
    Public Sub init()
        WaitCursor(Me)
        Try
            v_ignorePlan = True
            setComboPlan()
            v_ignorePlan = False
            v_dtKey = NORVEVIATanghihCommon.getKeywordDT(getPlanCurrID)
            ' The table is named from the plan id, for example "p12", or "p0" when no plan is
            ' selected.
            v_dtKey.TableName = "p" & getPlanCurrID()
            NORVEVIASearchKnowledge.setAutoComplete(txtSearch, Me, Me.Name & ".init.")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "خطا در مقدار دهي اوليه")
        End Try
        DefCursor(Me)
    End Sub
    Private Sub setComboPlan()
        Try
            Dim l_dt As DataTable
            l_dt = NORVEVIATanghihCommon.getDTPlanTreeList(Me.Name & ".setComboPlan")
            setCombo(cmbPlan, l_dt, "caption", "id")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "خطا در پر کردن کومبو کدهاي موضوعي(پلان)")
        End Try
    End Sub
    ''' <summary>
    ''' Exits without change unless dgv1 is bound and has a current row.
    ''' </summary>
    Private Sub wordProcessSelectedBody()
        If dgv1.DataSource Is Nothing Then
            Exit Sub
        End If
        If dgv1.CurrentCell Is Nothing OrElse dgv1.CurrentCell.RowIndex < 0 Then
            Exit Sub
        End If
        v_ignoreDGVWord = True
        loadWordBlackList()
        Dim l_dr As DataRowView
        l_dr = CType(dgv1.DataSource, DataTable).DefaultView.Item(dgv1.CurrentCell.RowIndex)
        ' The query uses id=-1 to obtain a table with a caption column and a numeric cnt column.
        ' Words are then added to this table.
        Dim l_dtWords As DataTable = getSQLiteNahadDT("select caption ,0 cnt from lwlaw where id=-1", Nothing, "")
        Dim l_wordCnt As Integer = 0
        Dim l_wordFoundedCnt As Integer = 0
        ' Sorting on caption is needed so that DefaultView.Find can look up an exact word.
        l_dtWords.DefaultView.Sort = "caption"
        Dim l_dtLogCnt As Integer = 0
        Dim l_WordBody As String = ""
        If Not IsDBNull(l_dr("caption")) AndAlso Not l_dr.Row.IsNull("caption") AndAlso Not l_dr("caption").ToString.Trim.Equals("") Then
            l_WordBody = l_dr("caption")
        End If
        ' The caption and body are joined with a space and rendered in wb1. Reading back InnerText
        ' strips the HTML markup, so only visible text is split.
        l_WordBody &= " " & getBodyContent(l_dr("ID"), True)
        DisplayHtml(l_WordBody, wb1, False, Nothing)
        l_WordBody = wbBody(wb1).InnerText
        If Not l_WordBody.ToString.Trim.Equals("") Then
            Dim l_words() As String

            ' The text is split on single spaces only. Runs of spaces give empty items, which are
            ' skipped, and punctuation stays attached to words.
            l_words = Split(l_WordBody, " ")
            For l_kl As Integer = LBound(l_words) To UBound(l_words)
                If Not l_words(l_kl).Trim.Equals("") Then
                    Dim l_findRowIndx As Integer
                    Dim l_findRowIndxBL As Integer
                    l_findRowIndx = l_dtWords.DefaultView.Find(l_words(l_kl))
                    l_findRowIndxBL = v_dtWordBL.DefaultView.Find(l_words(l_kl))
                    ' A word not yet in the table is added with cnt 1 only if it is not
                    ' blacklisted, not numeric and longer than one character. A word already
                    ' listed gets its cnt increased. Every unlisted occurrence adds to l_wordCnt,
                    ' including rejected ones. For example, "law 5 law" adds "law" (found=1,
                    ' words=1), rejects "5" (words=2), then raises law's cnt to 2.
                    If l_findRowIndx < 0 Then
                        If l_findRowIndxBL < 0 AndAlso Not IsNumeric(l_words(l_kl).Trim) AndAlso l_words(l_kl).Trim.Length > 1 Then
                            Dim l_wordRow As DataRow = l_dtWords.NewRow
                            l_wordRow("caption") = l_words(l_kl)
                            l_wordRow("cnt") = 1
                            l_dtWords.Rows.Add(l_wordRow)
                            l_wordFoundedCnt += 1
                        End If
                        l_wordCnt += 1
                    Else
                        l_dtWords.DefaultView.Item(l_findRowIndx).Item("cnt") += 1
                    End If
                End If
            Next
        End If
        l_dtLogCnt += 1
        ' DoEvents lets the title and grid repaint during the rebuild.
        Application.DoEvents()
        Application.DoEvents()
        Me.Text = " Words Count:" & l_wordCnt.ToString.Trim & " wordFoundedCount=" & l_wordFoundedCnt.ToString.Trim
        Application.DoEvents()
        Application.DoEvents()
        ' The Tag is cleared, so filterWordRecords does nothing until a word-log table is stored
        ' there again.
        dgvWord.Tag = Nothing
        dgvWord.DataSource = l_dtWords
        Application.DoEvents()
        Application.DoEvents()
        ' The flag is lowered only after dgvWord has been rebound, so the CurrentCellChanged
        ' events from binding are ignored.
        v_ignoreDGVWord = False
    End Sub
    ''' <summary>
    ''' The modal keyword dialog receives the search text, the current plan id and the select-button
    ''' option.
    ''' </summary>
    Private Sub btnKeyword_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnKeyword.Click
        v_frmKey = New frmKeyword
        v_frmKey.v_selected = txtSearch.Text
        v_frmKey.v_lwplanid = getPlanCurrID()
        v_frmKey.v_isShowSelectButton = True
        v_frmKey.ShowDialog()
    End Sub
    ''' <summary>
    ''' The sender's text is a comma-separated list. Each non-blank item is appended after a space,
    ''' so txtSearch ends up starting with a space. a_request is not used.
    ''' </summary>
    Private Sub v_frmKey_Action(ByRef a_sender As Object, ByVal a_request As String) Handles v_frmKey.Action
        txtSearch.Text = ""
        Dim l_selectedWord As String
        l_selectedWord = a_sender.ToString.Trim
        Dim l_selectedWords() As String
        l_selectedWords = Split(l_selectedWord, ",")
        For i_kl As Integer = 0 To l_selectedWords.Length - 1
            If Not l_selectedWords(i_kl).Trim.Equals("") Then
                txtSearch.Text &= " " & l_selectedWords(i_kl)
            End If
        Next
    End Sub
End Class
