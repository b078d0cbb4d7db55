' Shows law records from dgv1 in the wb1 browser control and builds word-frequency tables from
' their caption and section text. Grid clicks and key presses go to showContentText, which draws
' either a short summary of the row or, through getBodyContent, every section text of the law.
' TopicProcessing tokenizes every row and filters the tokens against a black/gray list, a white
' list, a keyword list or the word blacklist. It puts the counts in dgvWord, puts a word-to-law
' reference table in dgvWord.Tag, and writes both to XML. wordProcessSelected counts words for the
' current row only, and double-clicking a word in dgvWord adds it to the blacklist.
Imports System.Data.SQLite
Imports System.Data
Imports MySql.Data.MySqlClient

Partial Public Class frmNORVEVIAKeywordCycleManager
    Inherits System.Windows.Forms.Form

    ' { region public
    ' } endregion public


    ' { region private

#Region "private declare "



#End Region
    '-------------------------------------------------------------------------
    Private Sub showContentText(ByVal a_rowIndex As Integer, _
                         Optional ByVal a_isfullContent As Boolean = False, _
                         Optional ByVal a_isLastMatn As Boolean = True)

        ' When v_ignoreCellChange is set, nothing is redrawn; the grid event handlers test the
        ' same flag before calling in.
        If v_ignoreCellChange = True Then
            Exit Sub
        End If

        If a_rowIndex < 0 Then Exit Sub

        ' In summary mode a second request for the row already shown does nothing, while
        ' full-content mode always redraws. Searches and TopicProcessing set v_currentRowIndex to
        ' -1 so that the next click redraws even the same index.
        If a_isfullContent = False Then
            If v_currentRowIndex = a_rowIndex Then
                Exit Sub
            End If
        End If
        v_currentRowIndex = a_rowIndex

        ' Rows are read through DefaultView, so a grid row index is taken as a position in the
        ' sorted or filtered view, not in dt.Rows.
        Dim dt As DataTable = CType(dgv1.DataSource, DataTable)
        ' The placeholder is drawn first, so it stays visible if there is no table or if building
        ' the HTML throws.
        DisplayHtml("<p dir=""rtl"">" & "خـــــــالـــــــي" & "</p>", wb1)

        If dt Is Nothing Then Exit Sub
        If a_rowIndex > -1 Then
            If a_isfullContent Then
                ' Full mode ignores the summary columns and renders every section of the law from
                ' the database, then highlights the result.
                Dim htmlTextContent As String = applyHighlightAll(getBodyContent(CType(dt.DefaultView.Item(a_rowIndex).Item("ID"), Decimal), a_isLastMatn))

                DisplayHtml(htmlTextContent, wb1)

            Else
                ' getLawTopicAllArr returns a pair: element 0 heads the summary, and element 1 is
                ' appended further down when topiccap is blank or holds the fixed marker phrase.
                ' The caption is coloured by the law's status.
                Dim htmlTextContent As String = getLawTopicAllArr(CType(dt.DefaultView.Item(a_rowIndex).Item("id"), Decimal), CType(dt.DefaultView.Item(a_rowIndex).Item("lwsecid"), Decimal))(0) _
                                                 + "<p dir=""rtl"" style=""color:" + mdlDB.getLawStatusColor(dt.DefaultView.Item(a_rowIndex).Item("lwstatusid")) + """>" _
                                                 + " " + applyHighlightAll(dt.DefaultView.Item(a_rowIndex).Item("caption")) +
                                                 "</p>"
                ' The section path is appended only when lwsecid is non-blank.
                If Not sd(dt.DefaultView.Item(a_rowIndex).Item("lwsecid")).ToString.Trim.Equals("") Then
                    htmlTextContent += NORVEVIATanghihCommon.getFullPath(CType(dt.DefaultView.Item(a_rowIndex).Item("lwsecid"), Decimal))
                End If
                ' When topiccap has real content it is shown in blue with a label instead of the
                ' second element of getLawTopicAllArr.
                If sd(dt.DefaultView.Item(a_rowIndex).Item("topiccap")).ToString.Trim.Contains("جهت مشاهده کليک کنيد") OrElse sd(dt.DefaultView.Item(a_rowIndex).Item("topiccap")).ToString.Trim.Equals("") Then

                    htmlTextContent += getLawTopicAllArr(CType(dt.DefaultView.Item(a_rowIndex).Item("id"), Decimal), CType(dt.DefaultView.Item(a_rowIndex).Item("lwsecid"), Decimal))(1)
                Else
                    htmlTextContent = htmlTextContent +
                                     "<p dir=""rtl"" style=""color:BLUE""> " +
                                     "کدهاي ساير منابع : " & sd(dt.DefaultView.Item(a_rowIndex).Item("topiccap")) & "</p>"

                End If
                ' Section text is coloured by the section's own status, not the law's.
                If Not sd(dt.DefaultView.Item(a_rowIndex).Item("SectionText")).ToString.Trim.Equals("") Then
                    htmlTextContent = htmlTextContent +
                                       "<p dir=""rtl"" style=""color:" + mdlDB.getLawStatusColor(CType(dt.DefaultView.Item(a_rowIndex).Item("F_CMBaseTableID_SectionStatus"), String)) + """>" +
                                                 " " + applyHighlightAll(dt.DefaultView.Item(a_rowIndex).Item("SectionText")) +
                                                 "</p>"
                End If
                ' This pass also covers the header from getLawTopicAllArr, the path and the
                ' topiccap text, which were not highlighted when they were added.
                htmlTextContent = applyHighlightAll(htmlTextContent)

                DisplayHtml(htmlTextContent, wb1)
            End If
            ' If the browser ends up with blank document text, the placeholder is drawn again.
            If wb1.DocumentText.Trim.Equals("") Then
                DisplayHtml("<p dir=""rtl"">" & "خـــــــالـــــــي" & "</p>", wb1)
            End If
        End If
    End Sub
    '-------------------------------------------------------------------------
    Private Sub ShowNotesLawSec(ByVal a_lwLawId As Decimal, ByVal a_secId As Decimal)
        ' Each call opens a new, non-modal note list form under the same MDI parent as this form,
        ' preset with the law and section ids.
        Dim frm As New frmLawNoteList
        frm.v_lawId = a_lwLawId
        frm.v_lawSecId = a_secId
        frm.MdiParent = Me.MdiParent
        frm.Show()
    End Sub
    '-------------------------------------------------------------------------
    Private Sub dgv1_CellContentDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv1.CellContentDoubleClick
        If v_ignoreCellChange = True Then
            Exit Sub
        End If

        ' Double click, mouse click, plain click and key-up all route to the same summary call.
        ' Repeated calls for the same row do nothing because of the v_currentRowIndex check.
        showContentText(e.RowIndex, False, True)
    End Sub
    '-------------------------------------------------------------------------
    Private Sub dgv1_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgv1.CellMouseClick
        If v_ignoreCellChange = True Then
            Exit Sub
        End If

        showContentText(e.RowIndex, False, True)
    End Sub

    Private Sub dgv1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv1.Click
        If v_ignoreCellChange = True Then
            Exit Sub
        End If
        ' Clicking outside any cell leaves CurrentCell as Nothing or on a header row, so nothing
        ' is shown.
        If dgv1.CurrentCell Is Nothing OrElse dgv1.CurrentCell.RowIndex < 0 Then Exit Sub
        showContentText(dgv1.CurrentCell.RowIndex, False, True)

    End Sub
    '-------------------------------------------------------------------------
    Private Sub dgv1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgv1.KeyUp
        ' This handler does not test v_ignoreCellChange itself; showContentText tests it.
        If dgv1.CurrentCell Is Nothing OrElse dgv1.CurrentCell.RowIndex < 0 Then Exit Sub
        showContentText(dgv1.CurrentCell.RowIndex, False, True)
    End Sub
    '-------------------------------------------------------------------------
    Private Sub txtSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        ' Enter runs the search that matches v_type (1 or 2); any other value runs no search but
        ' still resets the shown row.
        If Asc(e.KeyChar) = Keys.Enter Then
            If (v_type = 1) Then
                searchBrisabex(True)
            ElseIf (v_type = 2) Then
                searchShoora(True)
            End If
            ' This reset makes the next click redraw the new results, even when the clicked index
            ' matches the one shown before the search.
            v_currentRowIndex = -1
        End If

    End Sub

    Private Sub txtSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged
        ' The search-option checkboxes are shown only while the search box holds non-blank text.
        If txtSearch.Text.Trim.Equals("") Then
            chkIsCaption.Visible = False
            chkIsSection.Visible = False
            chkIsWordComplete.Visible = False
        Else
            chkIsCaption.Visible = True
            chkIsSection.Visible = True
            chkIsWordComplete.Visible = True
        End If
    End Sub
    '-------------------------------------------------------------------------
    Private Sub export2XML()
        Dim dt As DataTable
        dt = CType(dgv1.DataSource, DataTable)
        If dt Is Nothing Then Exit Sub

        ' DataTable.WriteXml needs a TableName, so the table bound to the grid is renamed before
        ' writing.
        dt.TableName = "mmdotic"
        Dim SaveFileDialog1 As New SaveFileDialog()
        If SaveFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub

        Dim strfilename As String
        strfilename = SaveFileDialog1.FileName
        ' Only the data is written; no schema is included.
        dt.WriteXml(strfilename)

        MsgBox("export 2 xml " & strfilename & " completed")
    End Sub
    Private Sub loadWordBlackList()
        ' DataView.Find searches on the Sort column, so the sort on WordCaption is what makes the
        ' blacklist lookups in TopicProcessing, wordProcessSelected and the dgvWord double-click
        ' handler work.
        Me.v_dtWordBL = getSQLiteNahadDT("select * from WordBlackList order by WordCaption")
        v_dtWordBL.DefaultView.Sort = "WordCaption"
    End Sub
    Private Sub loadKeyword()
        ' The keyword table for the current plan is sorted by caption so TopicProcessing can Find
        ' normalized words in it.
        v_dtKeyword = NORVEVIATanghihCommon.getKeywordDT(getPlanCurrID())
        v_dtKeyword.DefaultView.Sort = "caption"
    End Sub
    ''' <summary>
    ''' Only the list that TopicProcessing will read is loaded: keywords in keyword mode, the word
    ''' blacklist otherwise. v_ignoreDGVWord stays set for the whole run.
    ''' </summary>
    Private Sub wordProcessAll()
        v_ignoreDGVWord = True

        If chkIsOnlyKeywordProcessing.Checked Then
            loadKeyword()
        Else
            loadWordBlackList()
        End If
        TopicProcessing()
        v_ignoreDGVWord = False
    End Sub


    Private Sub loadBlackGrayList()
        ' Loaded once per form instance; later changes to the black/gray list are not picked up
        ' while the form is open.
        If vp_dtNoWordOK Is Nothing Then
            ' Sorting is set on a copy, so the table returned by NORVEVIATanghihCommon keeps its own
            ' view.
            vp_dtNoWordOK = NORVEVIATanghihCommon.getWordsDTBG(Me.Name + ".loadBlackGrayList.", False).Copy
            vp_dtNoWordOK.DefaultView.Sort = "c"
        End If
    End Sub

    Private Sub loadWhiteList()
        If vp_dtWordOK Is Nothing Then
            ' Also cached once; the copy is sorted on column c so Find can match normalized words.
            vp_dtWordOK = NORVEVIATanghihCommon.getWordsDTWhiteList(Me.Name + ".loadWhiteList.", False).Copy
            vp_dtWordOK.DefaultView.Sort = "c"
        End If
    End Sub
    ''' <summary>
    ''' Public, but it reads v_dtKeyword in keyword mode and v_dtWordBL otherwise, so the matching
    ''' list must already be loaded, as wordProcessAll does.
    ''' </summary>
    Public Sub TopicProcessing()
        If dgv1.DataSource Is Nothing Then
            Exit Sub
        End If
        ' Rows come from a copy, so the loop is not affected by changes made to the bound table
        ' during the Application.DoEvents calls.
        Dim dt As DataTable = CType(dgv1.DataSource, DataTable).Copy
        Dim dtcount As Integer = dt.Rows.Count
        Dim v_dtWord As DataTable
        Dim strsql As String
        ' The id=-1 filter returns no rows; the query only supplies an empty table with columns
        ' wordid, caption and cnt.
        strsql = "select 0 wordid ,caption , 0 cnt  from lwlaw where id=-1"
        v_dtWord = getSQLiteNahadDT(strsql)

        Dim v_dtwordRef As DataTable
        ' Same empty-schema query for the reference table: one row per counted occurrence, linking
        ' keycap and wordid to a law id and section id.
        strsql = "select  '' keycap , 0 wordid  ,F_LWLAWID ,F_LWLAWID SecID from lwsection where id=-1"
        v_dtwordRef = getSQLiteNahadDT(strsql)

        If chkIsWithOutBlackList.Checked Then
            loadBlackGrayList()
        End If

        If chkIsWhitelistOnly.Checked Then
            loadWhiteList()
        End If

        Dim v_intID As Integer = 0
        Dim v_wordCntNotInWhiteCounter As Integer = 0
        ' The sort on caption lets Find locate a word. The view picks up rows added later in the
        ' loop, so every later token is checked against words already collected.
        v_dtWord.DefaultView.Sort = "caption"
        Dim v_count As Integer = 0
        If CType(dgv1.DataSource, DataTable).DefaultView.Count > 1 Then
            showContentText(1, False, True)
        End If
        Dim cntAll As Double = 0
        Dim cntKeys As Double = 0
        For Each dr As DataRow In dt.Rows

            Dim v_strWordsTmp As String = ""
            ' Caption and section text are joined with a space; either may be absent.
            If Not IsDBNull(dr.Item("caption")) AndAlso Not dr.IsNull("caption") AndAlso Not sd(dr.Item("caption")).ToString.Trim.Equals("") Then
                v_strWordsTmp = getContentPersian(dr.Item("caption"))
            End If
            If Not IsDBNull(dr.Item("SectionText")) AndAlso Not dr.IsNull("SectionText") AndAlso Not sd(dr.Item("SectionText")).ToString.Trim.Equals("") Then
                v_strWordsTmp = v_strWordsTmp + " " + getContentPersian(dr.Item("SectionText"))


            End If

            ' The text is rendered in wb1 and read back as InnerText to drop HTML tags. As a side
            ' effect, wb1 shows the raw row text while processing runs. If the body is not
            ' available, the device beeps and the unrendered string is used.
            DisplayHtml(v_strWordsTmp, wb1)

            If (wbBody(wb1) IsNot Nothing) AndAlso (wbBody(wb1).InnerText IsNot Nothing) Then
                v_strWordsTmp = wbBody(wb1).InnerText
            Else
                Beep()
            End If

            If Not v_strWordsTmp.ToString.Trim.Equals("") Then
                Dim v_arrWord() As String
                ' Tokens are split on single spaces only. Runs of spaces give empty tokens, which
                ' the next test skips.
                v_arrWord = Split(v_strWordsTmp, " ")
                Dim I As Integer
                For I = LBound(v_arrWord) To UBound(v_arrWord) Step 1
                    If Not v_arrWord(I).Trim.Equals("") Then
                        ' cntAll counts every non-empty token before any filtering.
                        cntAll += 1

                        Dim v_listIndex As Integer = -1

                        Dim v_word As String
                        ' Normalization removes brackets, the percent sign, slashes, comma,
                        ' dashes, underscore, Latin and Arabic question marks, the Arabic comma,
                        ' Latin digits and double quotes. For example, the token "(12)abc,"
                        ' becomes "abc".
                        v_word = MReplace(MReplace(MReplace(MReplace(MReplace(v_arrWord(I), "%", ""), "]", ""), "[", ""), "(", ""), ")", "").Trim
                        v_word = MReplace(v_word, "/", "")
                        v_word = MReplace(v_word, ",", "")
                        v_word = MReplace(v_word, "\", "")
                        v_word = MReplace(v_word, "-", "")
                        v_word = MReplace(v_word, "_", "")
                        v_word = MReplace(v_word, "?", "")
                        v_word = MReplace(v_word, "؟", "")
                        v_word = MReplace(v_word, "،", "")
                        v_word = MReplace(v_word, "0", "")
                        v_word = MReplace(v_word, "1", "")
                        v_word = MReplace(v_word, "2", "")
                        v_word = MReplace(v_word, "3", "")
                        v_word = MReplace(v_word, "4", "")
                        v_word = MReplace(v_word, "5", "")
                        v_word = MReplace(v_word, "6", "")
                        v_word = MReplace(v_word, "7", "")
                        v_word = MReplace(v_word, "8", "")
                        v_word = MReplace(v_word, "9", "")
                        v_word = MReplace(v_word, """", "")
                        ' v_wordIndex is a position in the sorted view, not in v_dtWord.Rows, and
                        ' it is used only through DefaultView.Item.
                        Dim v_wordIndex As Integer = v_dtWord.DefaultView.Find(v_word)

                        ' The counter grows when the normalized word is new, or when it exists but
                        ' the raw trimmed token does not. For example, the first "abc," counts; a
                        ' later "abc," counts again because "abc," itself is not a caption; a
                        ' later "abc" does not count.
                        If v_wordIndex < 0 Then
                            v_wordCntNotInWhiteCounter += 1
                        Else
                            If v_dtWord.DefaultView.Find(v_arrWord(I).Trim) < 0 Then
                                v_wordCntNotInWhiteCounter += 1
                            End If

                        End If


                        ' A token is dropped when either its normalized or its raw form is on the
                        ' black/gray list; dropped tokens add nothing to the word or reference
                        ' tables.
                        If chkIsWithOutBlackList.Checked Then

                            v_listIndex = vp_dtNoWordOK.DefaultView.Find(v_word)

                            If v_listIndex > -1 Then
                                Continue For
                            End If

                            v_listIndex = vp_dtNoWordOK.DefaultView.Find(v_arrWord(I).Trim)
                            If v_listIndex > -1 Then
                                Continue For
                            End If

                        End If

                        '-----------------------------------------
                        If Me.chkIsWhitelistOnly.Checked Then
                            ' Whitelist mode keeps only tokens whose normalized form is on the
                            ' white list; unlike the black/gray check, the raw form is not tried.
                            v_listIndex = vp_dtWordOK.DefaultView.Find(v_word)


                            If v_listIndex = -1 Then
                                Continue For
                            End If
                        End If
                        ' In keyword mode cntKeys counts tokens that are keywords. A new word is
                        ' added only when it is a keyword, not numeric and longer than one
                        ' character; a word already in the table is always counted again.
                        If chkIsOnlyKeywordProcessing.Checked Then
                            Dim v_keywordIndex As Integer = v_dtKeyword.DefaultView.Find(v_word)
                            If v_keywordIndex > -1 Then
                                cntKeys += 1
                            End If

                            If v_wordIndex < 0 Then
                                If v_keywordIndex > -1 AndAlso Not IsNumeric(v_word) AndAlso v_word.Length > 1 Then
                                    Dim v_row As DataRow

                                    v_row = v_dtWord.NewRow()
                                    v_row("caption") = v_word
                                    v_row("cnt") = 1
                                    ' Ids run 1, 2, 3… in order of first appearance, so v_intID
                                    ' always equals the number of distinct words collected.
                                    v_row("wordid") = v_intID + 1

                                    v_dtWord.Rows.Add(v_row)

                                    Dim v_rowRef As DataRow
                                    v_rowRef = v_dtwordRef.NewRow()
                                    v_rowRef("keycap") = v_word
                                    v_rowRef("wordid") = v_intID + 1
                                    ' Each occurrence adds its own reference row, so a word seen
                                    ' three times in one law gives three rows with the same
                                    ' wordid, law id and section id.
                                    v_rowRef("F_LWLAWID") = dr.Item("id")
                                    v_rowRef("SecID") = dr.Item("lwsecid")
                                    v_dtwordRef.Rows.Add(v_rowRef)

                                    v_intID = v_intID + 1
                                End If
                            Else
                                ' v_wordIndex is still valid here because no row has been added
                                ' to v_dtWord since the Find for this token.
                                v_dtWord.DefaultView.Item(v_wordIndex)("cnt") += 1
                                Dim v_rowRef As DataRow

                                v_rowRef = v_dtwordRef.NewRow()
                                v_rowRef("wordid") = v_dtWord.DefaultView.Item(v_wordIndex)("wordid")
                                v_rowRef("F_LWLAWID") = dr.Item("id")
                                v_rowRef("SecID") = dr.Item("lwsecid")

                                v_dtwordRef.Rows.Add(v_rowRef)
                            End If
                        Else
                            ' Outside keyword mode the word blacklist decides. A new word is added
                            ' only when it is not blacklisted, not numeric and longer than one
                            ' character.
                            Dim v_blackListIndex As Integer = v_dtWordBL.DefaultView.Find(v_word)
                            If v_wordIndex < 0 Then

                                If v_blackListIndex < 0 AndAlso Not IsNumeric(v_word) AndAlso v_word.Length > 1 Then
                                    Dim v_row As DataRow

                                    v_row = v_dtWord.NewRow()
                                    v_row("caption") = v_word
                                    v_row("cnt") = 1
                                    v_row("wordid") = v_intID + 1

                                    v_dtWord.Rows.Add(v_row)

                                    Dim v_rowRef As DataRow
                                    v_rowRef = v_dtwordRef.NewRow()
                                    v_rowRef("wordid") = v_intID + 1
                                    v_rowRef("F_LWLAWID") = dr.Item("id")
                                    v_rowRef("SecID") = dr.Item("lwsecid")
                                    v_dtwordRef.Rows.Add(v_rowRef)

                                    v_intID = v_intID + 1
                                End If
                            Else
                                v_dtWord.DefaultView.Item(v_wordIndex)("cnt") += 1
                                Dim v_rowRef As DataRow

                                v_rowRef = v_dtwordRef.NewRow()
                                v_rowRef("wordid") = v_dtWord.DefaultView.Item(v_wordIndex)("wordid")
                                v_rowRef("F_LWLAWID") = dr.Item("id")
                                v_rowRef("SecID") = dr.Item("lwsecid")

                                v_dtwordRef.Rows.Add(v_rowRef)
                            End If
                        End If
                        '-----------------------------------------
                    End If
                Next
            End If
            v_count = v_count + 1
            ' Progress is written to the form title after each row. Application.DoEvents keeps the
            ' UI responsive but lets other events run mid-loop.
            Me.Text = "Total word count:" + cntAll.ToString.Trim + "Total word count in Keys:" + cntKeys.ToString.Trim + " Words Count:" + v_wordCntNotInWhiteCounter.ToString.Trim + " wordFoundedCount=" + v_intID.ToString.Trim + " Record Processed : " + v_count.ToString.Trim + " from " + dtcount.ToString.Trim
            Application.DoEvents()
        Next

        ' v_currentRowIndex is reset because wb1 was overwritten by the processing, so the next
        ' grid click must redraw its row.
        dgvWord.DataSource = v_dtWord
        v_currentRowIndex = -1

        ' The reference table is sorted by wordid and kept in dgvWord.Tag, so a word's occurrences
        ' can be found through its view by wordid.
        v_dtwordRef.DefaultView.Sort = "wordid"
        dgvWord.Tag = v_dtwordRef

        Try
            ' The files go to the startup folder, named by the current plan id, and replace
            ' earlier files for that plan. A write failure only shows a message; the grid keeps
            ' the results.
            v_dtWord.TableName = "keyword_" + getPlanCurrID().ToString
            v_dtWord.WriteXml(Application.StartupPath + "\keyword_" + getPlanCurrID().ToString + ".xml")

            v_dtwordRef.TableName = "mmkeys"
            v_dtwordRef.WriteXml(Application.StartupPath + "\keyProcess_" + getPlanCurrID().ToString + ".xml")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "خطا در ذخيره نتايج پردازش")
        End Try
        Application.DoEvents()

        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Double-clicking a word blacklists it in the database and in v_dtWordBL, then removes it from
    ''' the word grid. A word already in v_dtWordBL is left alone. v_dtWordBL must already be
    ''' loaded.
    ''' </summary>
    Private Sub dgvWord_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvWord.CellMouseDoubleClick
        Dim v_RowIndex As Integer
        v_RowIndex = e.RowIndex

        Dim v_dtWord As DataTable
        v_dtWord = CType(dgvWord.DataSource, DataTable)
        If v_RowIndex < 0 OrElse v_dtWord Is Nothing Then
            Exit Sub
        End If

        Dim v_wordCaption As String
        v_wordCaption = CType(v_dtWord.DefaultView.Item(v_RowIndex).Item("caption"), String)

        Dim v_blackListIndex As Integer

        v_blackListIndex = v_dtWordBL.DefaultView.Find(v_wordCaption)


        If v_blackListIndex < 0 Then
            Dim txtSql As String
            ' Single quotes are doubled so the word stays inside the SQL literal; for example, a'b
            ' is stored from 'a''b'.
            txtSql = "insert into WordBlackList (WordCaption) VALUES ('" + Replace(v_wordCaption, "'", "''") + "')"

            SQLiteNahadExec(txtSql)

            Dim v_rowAdd As DataRow
            v_rowAdd = v_dtWordBL.NewRow()

            ' Adding the row to the in-memory list keeps later Find calls in line with the
            ' database without reloading it.
            v_rowAdd("WordCaption") = v_wordCaption
            v_rowAdd.EndEdit()
            v_dtWordBL.Rows.Add(v_rowAdd)

            ' Only the word row is deleted; reference rows with its wordid stay in the table held
            ' in dgvWord.Tag.
            v_dtWord.DefaultView.Item(v_RowIndex).Delete()
        End If
    End Sub
    ''' <summary>
    ''' Counts words for the current row only, always against the word blacklist, with no wordid
    ''' column and no reference table.
    ''' </summary>
    Private Sub wordProcessSelected()
        If Me.dgv1.DataSource Is Nothing Then
            Exit Sub

        End If

        If Me.dgv1.CurrentCell Is Nothing OrElse Me.dgv1.CurrentCell.RowIndex < 0 Then
            Exit Sub
        End If
        v_ignoreDGVWord = True

        loadWordBlackList()
        Dim v_dr As DataRowView
        v_dr = CType(Me.dgv1.DataSource, DataTable).DefaultView.Item(Me.dgv1.CurrentCell.RowIndex)


        ' The id=-1 query only supplies an empty table with caption and cnt columns, here taken
        ' from getDT rather than the SQLite helper.
        Dim dt As DataTable = getDT("select caption ,0 cnt from lwlaw where id=-1", Me.Name + ".wordProcessSelected")
        Dim v_wordCnt As Integer
        v_wordCnt = 0
        Dim v_wordFoundedCount As Integer = 0
        dt.DefaultView.Sort = "caption"
        Dim v_count As Integer = 0
        Dim v_strWords As String = ""

        If Not IsDBNull(v_dr.Item("caption")) AndAlso Not v_dr.Row.IsNull("caption") AndAlso Not v_dr.Item("caption").ToString.Trim.Equals("") Then
            v_strWords = CType(v_dr.Item("caption"), String)
        End If
        If Not IsDBNull(v_dr.Item("SectionText")) AndAlso Not v_dr.Row.IsNull("SectionText") AndAlso Not v_dr.Item("SectionText").ToString.Trim.Equals("") Then
            v_strWords = v_strWords + " " & v_dr.Item("SectionText")
        End If

        ' The same render-and-read-back step strips HTML, but here the body is used without a
        ' Nothing check.
        DisplayHtml(v_strWords, wb1)

        v_strWords = wbBody(wb1).InnerText

        If Not v_strWords.ToString.Trim.Equals("") Then
            Dim v_arrWord() As String
            v_arrWord = Split(v_strWords, " ")
            Dim I As Integer
            For I = LBound(v_arrWord) To UBound(v_arrWord) Step 1
                If Not v_arrWord(I).Trim.Equals("") Then

                Else
                    Continue For
                End If



                Dim v_wordIndex As Integer = -1

                Dim v_word As String
                ' The character set removed is wider than in TopicProcessing: it also strips angle
                ' and curly brackets, guillemets, the plus sign and several Arabic-Indic digits.
                v_word = MReplace(MReplace(MReplace(MReplace(MReplace(v_arrWord(I), "%", ""), "]", ""), "[", ""), "(", ""), ")", "").Trim
                v_word = MReplace(v_word, "/", "")
                v_word = MReplace(v_word, ",", "")
                v_word = MReplace(v_word, "\", "")
                v_word = MReplace(v_word, ">", "")
                v_word = MReplace(v_word, "<", "")
                v_word = MReplace(v_word, "}", "")
                v_word = MReplace(v_word, "{", "")
                v_word = MReplace(v_word, "«", "")
                v_word = MReplace(v_word, "»", "")
                v_word = MReplace(v_word, "+", "")
                v_word = MReplace(v_word, "-", "")
                v_word = MReplace(v_word, "_", "")
                v_word = MReplace(v_word, "?", "")
                v_word = MReplace(v_word, "؟", "")
                v_word = MReplace(v_word, "،", "")
                v_word = MReplace(v_word, "0", "")
                v_word = MReplace(v_word, "1", "")
                v_word = MReplace(v_word, "2", "")
                v_word = MReplace(v_word, "3", "")
                v_word = MReplace(v_word, "4", "")
                v_word = MReplace(v_word, "5", "")
                v_word = MReplace(v_word, "6", "")
                v_word = MReplace(v_word, "7", "")
                v_word = MReplace(v_word, "8", "")
                v_word = MReplace(v_word, "9", "")
                v_word = MReplace(v_word, "٣", "")
                v_word = MReplace(v_word, "٣", "")
                v_word = MReplace(v_word, "٥", "")
                v_word = MReplace(v_word, "٦", "")
                v_word = MReplace(v_word, "٧", "")
                v_word = MReplace(v_word, "٨", "")
                v_word = MReplace(v_word, "٩", "")
                v_word = MReplace(v_word, """", "")
                v_wordIndex = dt.DefaultView.Find(v_word)
                Dim v_blackListIndex As Integer = v_dtWordBL.DefaultView.Find(v_word)

                ' v_wordCnt counts each token whose normalized form was not yet in the table,
                ' including tokens then rejected as blacklisted, numeric or too short.
                ' v_wordFoundedCount counts only the words actually added.
                If v_wordIndex < 0 Then
                    If v_blackListIndex < 0 AndAlso Not IsNumeric(v_word) AndAlso v_word.Length > 1 Then
                        Dim v_row As DataRow

                        v_row = dt.NewRow()
                        v_row("caption") = v_word
                        v_row("cnt") = 1
                        dt.Rows.Add(v_row)
                        v_wordFoundedCount += 1
                    End If

                    v_wordCnt = v_wordCnt + 1
                Else

                    dt.DefaultView.Item(v_wordIndex)("cnt") += 1
                End If
            Next


        End If
        v_count = v_count + 1

        Application.DoEvents()
        Application.DoEvents()
        Me.Text = " Words Count:" + v_wordCnt.ToString.Trim + " wordFoundedCount=" + v_wordFoundedCount.ToString.Trim
        Application.DoEvents()
        Application.DoEvents()

        ' The Tag is cleared so no reference table from an earlier TopicProcessing run stays
        ' paired with these per-row counts.
        Me.dgvWord.Tag = Nothing
        Me.dgvWord.DataSource = dt
        Application.DoEvents()
        Application.DoEvents()
        v_ignoreDGVWord = False

    End Sub
    ''' <summary>
    ''' Forces full-content mode for the current row; any exception is reported and the cursor is
    ''' restored either way.
    ''' </summary>
    Private Sub showBodyMatn(Optional ByVal a_isLastMatn As Boolean = True)
        If dgv1.CurrentCell Is Nothing Then Exit Sub
        WaitCursor(Me)
        Try
            showContentText(dgv1.CurrentCell.RowIndex, True, a_isLastMatn)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "body error")
        End Try

        DefCursor(Me)
    End Sub
    ''' <summary>
    ''' Builds the full HTML body of a law: its topic, then one paragraph per TextOrder, each
    ''' followed by its section topic. The result is wrapped in html and body tags.
    ''' </summary>
    Private Function getBodyContent(ByVal a_lawId As Decimal, Optional a_isLastStateMatn As Boolean = True) As String

        Dim strsql As String
        Dim dt As DataTable
        If a_isLastStateMatn Then
            ' The right join gives a law with no sections one row, with the caption as text,
            ' TextOrder 1, StateNo 0, section id 0 and the law's last status.
            strsql = " SELECT isnull(ls.SectionText,l.caption) SectionText," _
                    + " isnull(ls.TextOrder,1) TextOrder," _
                    + " isnull(ls.StateNo,0) StateNo," _
                    + "isnull(ls.F_CMBaseTableID_SectionStatus,l.F_CMBASETABLEID_LASTSTATUS) F_CMBaseTableID_SectionStatus ,ls.F_LWLawID,l.F_CMBASETABLEID_LASTSTATUS lwstatus" +
                     ",isnull(ls.id,0) id FROM lwsection ls right join lwlaw l on l.id=ls.F_LWLawID where l.id=" + a_lawId.ToString.Trim + " ORDER BY ls.F_LWLawID ASC , ls.TextOrder ASC,  ls.StateNo DESC"
            dt = getSQLiteNahadDT(strsql)

        Else
            ' The other mode reads lwsectionf or lwsection, depending on chkIsFirstMatn, with no
            ' join. A law without sections then yields only its topic.
            strsql = " select SectionText, TextOrder, StateNo,F_CMBaseTableID_SectionStatus ,F_LWLawID,id from " + IIf(chkIsFirstMatn.Checked = True, "lwsectionf", "lwsection").ToString + " where F_LWLAWID=" + a_lawId.ToString.Trim + "  order by F_LWLawID ASC, textorder ASC "
            dt = getSQLiteNahadDT(strsql)
        End If
        Dim v_LawTopic As String = getLawTopic(a_lawId)
        ' Sentinel that the first row's TextOrder is compared against.
        Dim v_textOrder As Integer = -2

        Dim v_count As Integer = dt.DefaultView.Count

        strsql = "select isnull(F_CMBASETABLEID_LASTSTATUS,0) lwstatus from lwlaw where id=" + a_lawId.ToString.Trim
        ' Rows(0) expects the law to exist. If it does not, the exception reaches the Catch
        ' in showBodyMatn, a message is shown and the placeholder text stays shown.
        Dim lawstatus As Integer = CType(getSQLiteNahadDT(strsql).Rows(0).Item(0), Integer)

        For Each dr As DataRowView In dt.DefaultView

            ' Only the first row of each TextOrder run is rendered. With StateNo descending in the
            ' first query, that is the row with the highest StateNo.
            If v_textOrder <> dr.Item("TextOrder") Then
                ' For law status 7, 5 or 9 every section is drawn in red, whatever its own status.
                ' Otherwise section status 11 adds a bold label before the text. Single and double
                ' quotes are removed from section text.
                If lawstatus = 7 OrElse lawstatus = 5 OrElse lawstatus = 9 Then

                    v_LawTopic = v_LawTopic + "<p dir=""rtl"" style=""color:Red"">" + Replace(Replace(dr.Item("SectionText").ToString, "'", ""), """", "") + "</p>"
                Else
                    If dr.Item("F_CMBaseTableID_SectionStatus") = 11 Then
                        v_LawTopic = v_LawTopic + "<p dir=""rtl"" style=""color:" + mdlDB.getLawStatusColor(CType(dr.Item("F_CMBaseTableID_SectionStatus"), String)) + """><b>تفسير :</b>" + Replace(Replace(dr.Item("SectionText").ToString, "'", ""), """", "") + "</p>"
                    Else
                        v_LawTopic = v_LawTopic + "<p dir=""rtl"" style=""color:" + mdlDB.getLawStatusColor(CType(dr.Item("F_CMBaseTableID_SectionStatus"), String)) + """>" + Replace(Replace(dr.Item("SectionText").ToString, "'", ""), """", "") + "</p>"
                    End If
                End If
                ' The per-section topic follows each rendered section; in the join query a law
                ' without sections passes id 0 here.
                v_LawTopic += getLawTopicSection(a_lawId, dr.Item("id"))

            End If
            ' Updated on every row, so later rows that repeat a TextOrder are skipped. For
            ' example, rows (TextOrder 1, StateNo 3), (1, 2), (2, 1) render only the first and
            ' third.
            v_textOrder = dr.Item("TextOrder")


        Next
        Try
            ' If getContentPersian throws, a message is shown and the unwrapped HTML is returned.
            v_LawTopic = "<html><body>" + getContentPersian(v_LawTopic) + "</body></html>"
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "body error")
        End Try
        Return v_LawTopic
    End Function
    ' } endregion private

End Class
