' Renders the selected search-result row as right-to-left HTML in the wb1 browser, wraps search
' terms, keywords and the chosen word in coloured spans, and builds word-frequency tables from the
' result rows. Grid events and showBodyMatn all go through showContentText, which uses
' v_currentRowIndex to skip redrawing a row that is already shown; searches and processing reset
' it to -1 so the next click redraws. TopicProcessing and wordProcessSelected split the rendered
' text into cleaned words, bind the counted words to dgvWord, and filter them against the
' blacklist, keyword, gray and white tables loaded by the load methods. Those tables must be
' sorted before their DefaultView.Find calls work. Double-clicks on dgvWord and dgvBL add to or
' remove from the SQLite WordBlackList table and its in-memory copy together.
Imports System.Data.SqlClient
Imports System.Data.SQLite
Partial Public Class frmSearchBrisabex
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns a_st with spans added for the search terms and/or the keywords plus the current
    ''' dgvWord word, depending on the two checkboxes. The VB Replace calls use the default binary
    ''' compare, so matching is case-sensitive and exact. When search highlighting is on,
    ''' txtSearch.Text is rewritten, which also fires txtSearch_TextChanged.
    ''' </summary>
    Private Function applyHighlightAll(ByVal a_st As String) As String

        Dim str As String = a_st
        ' The raw search text is kept before txtSearch is normalized, so both the typed form and
        ' the normalized form get highlighted.
        Dim tempSearch As String = txtSearch.Text

        If chkIsHighlightSearch.Checked Then
            ' Each pass replaces non-overlapping double spaces, so three passes shrink a run of up
            ' to 8 spaces to one (8 to 4 to 2 to 1); a run of 5 goes 5 to 3 to 2 to 1.
            txtSearch.Text = Replace(txtSearch.Text, "  ", " ")
            txtSearch.Text = Replace(txtSearch.Text, "  ", " ")
            txtSearch.Text = Replace(txtSearch.Text, "  ", " ")
            txtSearch.Text = mdlDB.getContentPersian(txtSearch.Text)

            ' The term list joins the normalized text, the original text and its alphabetic form,
            ' then splits on single spaces. For example, "law tax" with an identical normalized
            ' form yields "law", "tax", "law", "tax" plus the alphabetic words.
            Dim sList() As String = Split(txtSearch.Text.Trim() + " " + tempSearch.Trim() + " " + mdlDB.getPersianAlphabetic(tempSearch).Trim(), " ")
            Dim i As Integer
            For i = LBound(sList) To UBound(sList)
                str = Replace(str, sList(i).Trim(), "<span style=""background-color:blue;color:yellow"">" + sList(i).Trim() + "</span>")
            Next i
        End If

        If chkIsHighlightKeys.Checked Then
            '//highlight keys
            Dim dtKey As DataTable
            ' The keyword table is cached per plan, and its TableName records the plan as "p" plus
            ' the plan id. It is fetched again only when the cache is empty or the current plan id
            ' no longer matches that name.
            If v_dtKey Is Nothing Then
                v_dtKey = NORVEVIATanghihCommon.getKeywordDT(getPlanCurrID())
                v_dtKey.TableName = "p" + getPlanCurrID()
            ElseIf Not v_dtKey.TableName.Trim.Equals("p" + getPlanCurrID().Trim) Then
                v_dtKey = NORVEVIATanghihCommon.getKeywordDT(getPlanCurrID())
                v_dtKey.TableName = "p" + getPlanCurrID()
            End If
            For Each dr As DataRow In v_dtKey.Rows
                str = Replace(str, dr("caption").ToString.Trim, "<span style=""background-color:yellow;;color:black"">" + dr("caption").ToString.Trim + "</span>")
            Next

            '//highlight selected word
            dtKey = dgvWord.DataSource
            If dtKey IsNot Nothing Then
                If dgvWord.CurrentCell IsNot Nothing AndAlso dgvWord.CurrentCell.RowIndex > -1 Then
                    Dim wordcap As String = dtKey.DefaultView(dgvWord.CurrentCell.RowIndex)("caption")
                    str = Replace(str, wordcap.ToString.Trim, "<span style=""background-color:yellow;;color:black"">" + wordcap.ToString.Trim + "</span>")
                    ' The alphabetic form is searched too, and the text found is wrapped as it is.
                    str = Replace(str, mdlDB.getPersianAlphabetic(wordcap.ToString).Trim, "<span style=""background-color:yellow;;color:black"">" + mdlDB.getPersianAlphabetic(wordcap.ToString).Trim + "</span>")
                End If
            End If

        End If
        Return str
    End Function
    ''' <summary>
    ''' Draws one dgv1 row into wb1. By default it shows a summary: the topic header, the caption
    ''' coloured by law status, the section path, the topic part or other-source codes, and the
    ''' section text. With a_isfullContent it shows the body from getBodyContent, passing
    ''' a_isLastMatn. Without a_isfullContent, a row equal to v_currentRowIndex is not redrawn.
    ''' </summary>
    Private Sub showContentText(ByVal a_rowIndex As Integer, _
                                Optional ByVal a_isfullContent As Boolean = False, _
                                Optional ByVal a_isLastMatn As Boolean = True)

        ' This guard covers every caller, including dgv1_KeyUp, which has no check of its own.
        If v_ignoreCellChange Then
            Exit Sub
        End If

        If a_rowIndex < 0 Then
            Exit Sub
        End If


        If a_isfullContent = False AndAlso v_currentRowIndex = a_rowIndex Then
            Exit Sub
        End If

        v_currentRowIndex = a_rowIndex
        Dim dt As DataTable = dgv1.DataSource
        ' A placeholder paragraph is drawn first, so it stays visible if the row or its data turn
        ' out to be missing.
        mdlDB.DisplayHtml("<p dir=""rtl"">خـــــــالـــــــي</p>", wb1, False, Nothing)

        If dt Is Nothing OrElse a_rowIndex < 0 Then
            Exit Sub
        End If

        If a_rowIndex > -1 Then
            If a_isfullContent Then
                mdlDB.DisplayHtml(applyHighlightAll( _
                                  getBodyContent(dt.DefaultView(a_rowIndex)("ID"), _
                                                 a_isLastMatn _
                                                 )), _
                                wb1, False, Nothing)

            Else
                Dim s As String

                ' getLawTopicAllArr returns an array whose element 0 opens the summary; element 1
                ' is used below only when topiccap gives nothing better.
                s = getLawTopicAllArr(dt.DefaultView(a_rowIndex)("id"), _
                                        dt.DefaultView(a_rowIndex)("lwsecid"))(0) _
                    + "<p dir=""rtl"" style=""color:" + mdlDB.getLawStatusColor(dt.DefaultView(a_rowIndex)("lwstatusid")) + """> " _
                    + applyHighlightAll(dt.DefaultView(a_rowIndex)("caption")) + "</p>"
                ' The full section path is appended only when lwsecid holds a non-blank value.
                If Not mdlDB.sd(dt.DefaultView(a_rowIndex)("lwsecid")).ToString.Trim.Equals("") Then
                    s += NORVEVIATanghihCommon.getFullPath(dt.DefaultView(a_rowIndex)("lwsecid"))
                End If


                ' If topiccap is blank or contains the fixed marker phrase, the topic part from
                ' getLawTopicAllArr is shown; otherwise topiccap itself is shown in a blue
                ' paragraph.
                If mdlDB.sd(dt.DefaultView(a_rowIndex)("topiccap")).ToString.Trim.Contains("جهت مشاهده کليک کنيد") _
                    OrElse mdlDB.sd(dt.DefaultView(a_rowIndex)("topiccap")).ToString.Trim.Equals("") Then
                    s += getLawTopicAllArr(dt.DefaultView(a_rowIndex)("id"), _
                            dt.DefaultView(a_rowIndex)("lwsecid"))(1)
                Else
                    s = s + "<p dir=""rtl"" style=""color:BLUE""> کدهاي ساير منابع : " & mdlDB.sd(dt.DefaultView(a_rowIndex)("topiccap")) & "</p>"
                End If

                If Not mdlDB.sd(dt.DefaultView(a_rowIndex)("SectionText")).ToString.Trim.Equals("") Then
                    s += "<p dir=""rtl"" style=""color:" + mdlDB.getLawStatusColor(dt.DefaultView(a_rowIndex)("F_CMBaseTableID_SectionStatus")) + """> " _
                      + applyHighlightAll(dt.DefaultView(a_rowIndex)("SectionText")) + "</p>"
                End If

                ' The finished HTML gets one more highlight pass, which reaches the header, path
                ' and topic parts that were added without highlighting.
                s = applyHighlightAll(s)
                mdlDB.DisplayHtml(s, wb1, False, Nothing)
            End If

            ' If the browser ended up with no document text, the placeholder is drawn again.
            If wb1.DocumentText.Trim.Equals("") Then
                mdlDB.DisplayHtml("<p dir=""rtl"">خـــــــالـــــــي</p>", wb1, False, Nothing)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Opens the law-note list for one law and section as a child of the same MDI parent as this
    ''' form, and does not wait for it to close.
    ''' </summary>
    Private Sub ShowNotesLawSec(ByVal a_lwLawId As Decimal, ByVal a_secId As Decimal)
        Dim fn As New frmLawNoteList
        fn.v_lawId = a_lwLawId
        fn.v_lawSecId = a_secId
        fn.MdiParent = Me.MdiParent
        fn.Show()
    End Sub

    Private Sub dgv1_CellContentDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv1.CellContentDoubleClick
        If v_ignoreCellChange Then
            Exit Sub
        End If

        ' Passes only the row and a_isLastMatn True, so this is the summary view, which is skipped
        ' when the row is already shown.
        showContentText(e.RowIndex, , True)
    End Sub

    Private Sub dgv1_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgv1.CellMouseClick
        If v_ignoreCellChange Then
            Exit Sub
        End If

        showContentText(e.RowIndex, , True)
    End Sub

    Private Sub dgv1_Click(sender As Object, e As EventArgs) Handles dgv1.Click
        If v_ignoreCellChange Then
            Exit Sub
        End If

        ' dgv1 can be clicked with no current cell or with the header row current, so those cases
        ' stop here.
        If dgv1.CurrentCell Is Nothing OrElse dgv1.CurrentCell.RowIndex < 0 Then
            Exit Sub
        End If

        showContentText(dgv1.CurrentCell.RowIndex, , True)
    End Sub

    ''' <summary>
    ''' Keyboard navigation follows the current cell after the key is released, so arrow keys update
    ''' the preview.
    ''' </summary>
    Private Sub dgv1_KeyUp(sender As Object, e As KeyEventArgs) Handles dgv1.KeyUp
        If dgv1.CurrentCell Is Nothing OrElse dgv1.CurrentCell.RowIndex < 0 Then
            Exit Sub
        End If
        showContentText(dgv1.CurrentCell.RowIndex, , True)

    End Sub

    Private Sub txtSearch_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSearch.KeyPress
        ' Enter is character code 13, which equals Keys.Enter. v_type picks the search: 1 runs
        ' searchBrisabex, 2 runs searchShoora, and any other value runs nothing.
        If Asc(e.KeyChar) = Keys.Enter Then
            If v_type = 1 Then
                searchBrisabex(True)
            ElseIf v_type = 2 Then
                searchShoora(True)
            End If
            ' Resetting the shown-row index makes the next selection redraw even if it has the
            ' same index as before the search.
            v_currentRowIndex = -1
        End If
    End Sub

    Private Sub txtSearch_TextChanged(sender As Object, e As EventArgs) Handles txtSearch.TextChanged
        ' The match options are shown only while the search box has non-whitespace text.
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
    ''' <summary>
    ''' Writes the table bound to dgv1 to a user-chosen XML file. The table gets a name first
    ''' because DataTable.WriteXml refuses an unnamed table; the new name stays on the bound table
    ''' afterwards. Cancelling the dialog writes nothing.
    ''' </summary>
    Private Sub export2XML()
        Dim dt As DataTable = dgv1.DataSource
        If dt Is Nothing Then Exit Sub
        dt.TableName = "mmdotic"
        Dim fsave As New SaveFileDialog
        If fsave.ShowDialog() <> DialogResult.OK Then Exit Sub
        Dim fname As String = fsave.FileName
        dt.WriteXml(fname)
        MsgBox("export 2 xml " + fname + " completed")
    End Sub

    Private Sub loadWordBlackList()
        ' The list is reloaded from SQLite on every call, so rows added or deleted in the database
        ' are picked up.
        v_dtWordBL = mdlDB.getSQLiteNahadDT("select * from WordBlackList order by WordCaption", Nothing, "")
        ' DefaultView.Find searches the view's sort key, so this Sort must be set before any Find
        ' on v_dtWordBL; Find returns -1 when a word is absent.
        v_dtWordBL.DefaultView.Sort = "WordCaption"
    End Sub
    Private Sub loadKeyword()
        ' Keyword mode in TopicProcessing looks words up in this table by caption, so the caption
        ' sort is required.
        v_dtKeyword = NORVEVIATanghihCommon.getKeywordDT(getPlanCurrID)
        v_dtKeyword.DefaultView.Sort = "caption"
    End Sub
    ''' <summary>
    ''' Reloads the table that TopicProcessing's chosen mode reads: keywords when keyword-only
    ''' processing is checked, otherwise the blacklist. TopicProcessing does not load either itself.
    ''' v_ignoreDGVWord is raised for the duration of the run.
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

    ''' <summary>
    ''' The gray/black word table is fetched once and then reused; a copy is kept and sorted on
    ''' column "c" so Find can look words up.
    ''' </summary>
    Private Sub loadBlackGrayList()
        If vp_dtNoWordOK Is Nothing Then
            vp_dtNoWordOK = NORVEVIATanghihCommon.getWordsDTBG(Me.Name + ".loadBlackGrayList.", False).Copy
            vp_dtNoWordOK.DefaultView.Sort = "c"
        End If
    End Sub
    ''' <summary>
    ''' Same once-only load for the white list, also sorted on "c".
    ''' </summary>
    Private Sub loadWhiteList()
        If vp_dtWordOK Is Nothing Then
            vp_dtWordOK = NORVEVIATanghihCommon.getWordsDTWhiteList(Me.Name + ".loadWhiteList.", False).Copy
            vp_dtWordOK.DefaultView.Sort = "c"
        End If
    End Sub


    ''' <summary>
    ''' Counts the words of every dgv1 row, from a copy of the table so the grid's data is not
    ''' touched. dtWord gets one row per accepted word (wordid, caption, cnt), and dtsec gets one
    ''' row per accepted occurrence linking a wordid to the row's id and lwsecid. The results are
    ''' bound to dgvWord with dtsec in its Tag and also saved as XML.
    ''' </summary>
    Sub TopicProcessing()
        If dgv1.DataSource Is Nothing Then
            Exit Sub
        End If
        Dim dt As DataTable = CType(dgv1.DataSource, DataTable).Copy
        Dim total As Integer = dt.Rows.Count
        Dim dr As DataRow
        Dim s As String

        ' The id=-1 filters return no rows, so these queries only supply empty tables with the
        ' needed columns and types.
        Const cst_sqlWord As String = "select 0 wordid ,caption , 0 cnt " _
             + " from lwlaw where id=-1"

        Const cst_sqlSecWord As String = "select  '' keycap , 0 wordid " _
            + " ,F_LWLAWID ,F_LWLAWID SecID from lwsection where id=-1"
        Dim dtWord As DataTable = mdlDB.getSQLiteNahadDT(cst_sqlWord, Nothing, "")
        Dim dtsec As DataTable = mdlDB.getSQLiteNahadDT(cst_sqlSecWord, Nothing, "")

        If chkIsWithOutBlackList.Checked Then
            loadBlackGrayList()
        End If
        If chkIsWhitelistOnly.Checked Then
            loadWhiteList()
        End If

        Dim wordFoundedCount As Integer = 0
        Dim wordNotFoundedCount As Integer = 0

        dtWord.DefaultView.Sort = "caption"

        Dim totalProccessed As Integer = 0
        If CType(dgv1.DataSource, DataTable).DefaultView.Count > 1 Then
            showContentText(1, , True)
        End If
        Dim totalWordCount As Double = 0
        Dim totalKeyWordCount As Double = 0

        ' Each row's caption and SectionText are normalized and joined with a space; null or blank
        ' fields are skipped.
        For Each dr In dt.Rows
            s = ""
            If Not IsDBNull(dr("caption")) Then
                If Not dr.IsNull("caption") AndAlso Not mdlDB.sd(dr("caption")).ToString.Trim.Equals("") Then
                    s = mdlDB.getContentPersian(dr("caption"))
                End If
            End If
            If Not IsDBNull(dr("SectionText")) Then
                If Not dr.IsNull("SectionText") AndAlso Not mdlDB.sd(dr("SectionText")).ToString.Trim.Equals("") Then
                    s += " " + mdlDB.getContentPersian(dr("SectionText"))
                End If
            End If

            ' The text is drawn in wb1 and read back as the body's InnerText, so any HTML markup
            ' is dropped before splitting. If the body cannot be read, a beep sounds and the
            ' unrendered text is used.
            mdlDB.DisplayHtml(s, wb1, False, Nothing)

            If Not wbBody(wb1) Is Nothing AndAlso Not wbBody(wb1).InnerText Is Nothing Then
                s = wbBody(wb1).InnerText
            Else
                Beep()
            End If

            If Not s.ToString.Trim.Equals("") Then
                ' Splitting on single spaces leaves empty entries for repeated spaces; those are
                ' skipped and not counted.
                Dim sarr() As String = Split(s, " ")
                For i As Integer = LBound(sarr) To UBound(sarr)
                    If Not sarr(i).Trim.Equals("") Then
                        totalWordCount += 1
                        Dim wordIndex As Integer = -1
                        ' Cleaning removes brackets, parentheses, percent signs, slashes, commas,
                        ' dashes, underscores, question marks, the Arabic comma, ASCII digits and
                        ' double quotes. For example, "(tax-15)" becomes "tax-15", then "tax15",
                        ' then "tax".
                        Dim word As String = mdlDB.MReplace( _
                                         mdlDB.MReplace( _
                                         mdlDB.MReplace( _
                                         mdlDB.MReplace( _
                                         mdlDB.MReplace( _
                                         sarr(i), _
                                         "%", _
                                        ""), "]", _
                                        ""), "[", _
                                       ""), "(", _
                                      ""), ")", _
                                     "").Trim
                        word = mdlDB.MReplace(word, "/", "")
                        word = mdlDB.MReplace(word, ",", "")
                        word = mdlDB.MReplace(word, "\", "")
                        word = mdlDB.MReplace(word, "-", "")
                        word = mdlDB.MReplace(word, "_", "")
                        word = mdlDB.MReplace(word, "?", "")
                        word = mdlDB.MReplace(word, "؟", "")
                        word = mdlDB.MReplace(word, "،", "")
                        word = mdlDB.MReplace(word, "0", "")
                        word = mdlDB.MReplace(word, "1", "")
                        word = mdlDB.MReplace(word, "2", "")
                        word = mdlDB.MReplace(word, "3", "")
                        word = mdlDB.MReplace(word, "4", "")
                        word = mdlDB.MReplace(word, "5", "")
                        word = mdlDB.MReplace(word, "6", "")
                        word = mdlDB.MReplace(word, "7", "")
                        word = mdlDB.MReplace(word, "8", "")
                        word = mdlDB.MReplace(word, "9", "")
                        word = mdlDB.MReplace(word, Chr(34), "")

                        ' A result of -1 means the cleaned word is not yet in dtWord; any other
                        ' value is its position in the caption-sorted view.
                        Dim dtWordIndex As Integer = dtWord.DefaultView.Find(word)

                        If dtWordIndex < 0 Then
                            wordNotFoundedCount += 1
                        Else
                            If dtWord.DefaultView.Find(sarr(i).Trim) < 0 Then
                                wordNotFoundedCount += 1
                            End If
                        End If
                        ' A blacklisted or gray word is dropped if either its cleaned form or its
                        ' raw trimmed form is listed.
                        If chkIsWithOutBlackList.Checked Then
                            wordIndex = vp_dtNoWordOK.DefaultView.Find(word)
                            If wordIndex > -1 Then
                                Continue For
                            End If

                            wordIndex = vp_dtNoWordOK.DefaultView.Find(sarr(i).Trim)
                            If wordIndex > -1 Then
                                Continue For
                            End If
                        End If

                        ' In white-list mode, only cleaned words found in the white list go on.
                        If chkIsWhitelistOnly.Checked Then
                            wordIndex = vp_dtWordOK.DefaultView.Find(word)
                            If wordIndex = -1 Then
                                Continue For
                            End If
                        End If

                        If chkIsOnlyKeywordProcessing.Checked Then
                            ' totalKeyWordCount counts every occurrence found in the keyword
                            ' table, whether or not the word is new.
                            Dim ik As Integer = v_dtKeyword.DefaultView.Find(word)
                            If ik > -1 Then
                                totalKeyWordCount += 1
                            End If
                            If dtWordIndex < 0 Then

                                ' A new word is recorded only if it is a keyword, not numeric and
                                ' longer than one character. Word ids run 1, 2, 3 in the order
                                ' words are first accepted.
                                If ik > -1 AndAlso Not IsNumeric(word) AndAlso word.Length > 1 Then
                                    Dim workRow As DataRow = dtWord.NewRow()
                                    workRow("caption") = word
                                    workRow("cnt") = 1
                                    workRow("wordid") = wordFoundedCount + 1
                                    dtWord.Rows.Add(workRow)

                                    Dim secRow As DataRow = dtsec.NewRow()
                                    secRow("keycap") = word
                                    secRow("wordid") = wordFoundedCount + 1
                                    secRow("F_LWLAWID") = dr("id")
                                    secRow("SecID") = dr("lwsecid")
                                    dtsec.Rows.Add(secRow)

                                    wordFoundedCount += 1
                                End If
                            Else
                                ' A known word gets its count raised and one more link row, so
                                ' dtsec can hold several rows for the same word and section.
                                dtWord.DefaultView(dtWordIndex)("cnt") += 1
                                Dim secRow As DataRow = dtsec.NewRow()
                                secRow("wordid") = dtWord.DefaultView(dtWordIndex)("wordid")
                                secRow("F_LWLAWID") = dr("id")
                                secRow("SecID") = dr("lwsecid")
                                dtsec.Rows.Add(secRow)

                            End If
                        Else

                            ' Blacklist mode accepts a new word only when it is absent from
                            ' v_dtWordBL, not numeric and longer than one character; repeat
                            ' occurrences are counted as in keyword mode.
                            Dim k As Integer = v_dtWordBL.DefaultView.Find(word)
                            If dtWordIndex < 0 Then
                                If k < 0 AndAlso Not IsNumeric(word) AndAlso word.Length > 1 Then
                                    Dim workRow As DataRow = dtWord.NewRow()
                                    workRow("caption") = word
                                    workRow("cnt") = 1
                                    workRow("wordid") = wordFoundedCount + 1
                                    dtWord.Rows.Add(workRow)

                                    Dim secRow As DataRow = dtsec.NewRow()
                                    secRow("wordid") = wordFoundedCount + 1
                                    secRow("F_LWLAWID") = dr("id")
                                    secRow("SecID") = dr("lwsecid")
                                    dtsec.Rows.Add(secRow)

                                    wordFoundedCount += 1
                                End If
                            Else
                                dtWord.DefaultView(dtWordIndex)("cnt") += 1
                                Dim secRow As DataRow = dtsec.NewRow()
                                secRow("wordid") = dtWord.DefaultView(dtWordIndex)("wordid")
                                secRow("F_LWLAWID") = dr("id")
                                secRow("SecID") = dr("lwsecid")
                                dtsec.Rows.Add(secRow)
                            End If
                        End If

                    End If
                Next
            End If
            totalProccessed += 1
            ' The title bar shows running totals after each row, and DoEvents lets the form
            ' repaint and handle input during the loop.
            Me.Text = "Total word count:" + totalWordCount.ToString.Trim() + _
                 "Total word count in Keys:" + totalKeyWordCount.ToString.Trim() + _
                " Words Count:" + wordNotFoundedCount.ToString.Trim() + " wordFoundedCount=" + wordFoundedCount.ToString.Trim() + _
                " Record Processed : " + totalProccessed.ToString.Trim() + " from " + total.ToString.Trim
            Application.DoEvents()
        Next
        dgvWord.DataSource = dtWord
        ' Forces the next dgv1 selection to redraw, because the loop left wb1 showing processing
        ' text.
        v_currentRowIndex = -1
        ' dtsec is sorted by wordid so its rows for one word can be found with its DefaultView.
        dtsec.DefaultView.Sort = "wordid"
        dgvWord.Tag = dtsec
        Try
            ' The XML file names include the current plan id; any failure is shown in a message
            ' box, and the grid keeps the results either way.
            dtWord.TableName = "keyword_" + getPlanCurrID()
            dtWord.WriteXml(Application.StartupPath + "\keyword_" + getPlanCurrID() + ".xml")
            dtsec.TableName = "mmkeys"
            dtsec.WriteXml(Application.StartupPath + "\keyProcess_" + getPlanCurrID() + ".xml")

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "خطا در ذخيره نتايج پردازش")
        End Try

        Application.DoEvents()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Double-clicking a word moves it to the blacklist: the row is inserted into SQLite and into
    ''' v_dtWordBL, then deleted from dgvWord's view. A word that is already listed is left
    ''' unchanged.
    ''' </summary>
    Private Sub dgvWord_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvWord.CellMouseDoubleClick
        Dim r As Integer = e.RowIndex
        Dim dt As DataTable = dgvWord.DataSource
        If r < 0 OrElse dt Is Nothing Then
            Exit Sub
        End If

        Dim s As String = dt.DefaultView(r)("caption")
        Dim k As Integer = v_dtWordBL.DefaultView.Find(s)
        If k < 0 Then

            ' Single quotes are doubled for the SQL literal, so O'Neil is stored through
            ' 'O''Neil'.
            Dim cmd As String = "insert into WordBlackList (WordCaption) VALUES ('" + s.Replace("'", "''") + "')"
            mdlDB.SQLiteNahadExec(cmd, Nothing, "")

            Dim dr As DataRow = v_dtWordBL.NewRow
            dr("WordCaption") = s
            dr.EndEdit()
            v_dtWordBL.Rows.Add(dr)
            ' Deleting through the DataRowView marks the row deleted, which removes it from the
            ' grid's view.
            dt.DefaultView(r).Delete()
        End If

    End Sub

    ''' <summary>
    ''' Counts words for the current dgv1 row only, using the blacklist rules. Words are added with
    ''' counts but without word ids or section links.
    ''' </summary>
    Private Sub wordProcessSelected()
        If dgv1.DataSource Is Nothing Then
            Exit Sub
        End If

        If dgv1.CurrentCell Is Nothing OrElse dgv1.CurrentCell.RowIndex < 0 Then
            Exit Sub
        End If

        v_ignoreDGVWord = True
        loadWordBlackList()

        Dim drv As DataRowView = CType(dgv1.DataSource, DataTable).DefaultView(dgv1.CurrentCell.RowIndex)
        Dim dtWord As DataTable = mdlDB.getDT("select caption ,0 cnt from lwlaw where id=-1", Me.Name + ".wordProcessSelected")

        Dim wordFoundedCount As Integer = 0
        Dim wordNotFoundedCount As Integer = 0

        dtWord.DefaultView.Sort = "caption"

        Dim totalProccessed As Integer = 0
        Dim s As String = ""
        ' Unlike TopicProcessing, caption and SectionText are used as stored, without
        ' getContentPersian.
        If Not IsDBNull(drv("caption")) Then
            If Not drv.Row.IsNull("caption") AndAlso Not drv("caption").ToString.Trim.Equals("") Then
                s = drv("caption")
            End If
        End If
        If Not IsDBNull(drv("SectionText")) Then
            If Not drv.Row.IsNull("SectionText") AndAlso Not drv("SectionText").ToString.Trim.Equals("") Then
                s = s + " " & drv("SectionText")
            End If
        End If

        mdlDB.DisplayHtml(s, wb1, False, Nothing)

        s = wbBody(wb1).InnerText

        If Not s.ToString.Trim.Equals("") Then
            Dim sarr() As String = Split(s, " ")
            For i As Integer = LBound(sarr) To UBound(sarr)
                If Not sarr(i).Trim.Equals("") Then
                    Dim wordIndex As Integer = -1
                    ' Cleaning here also strips angle brackets, braces, guillemets, plus signs and
                    ' several Arabic-Indic digits besides the characters TopicProcessing removes.
                    Dim w As String = mdlDB.MReplace( _
                                     mdlDB.MReplace( _
                                     mdlDB.MReplace( _
                                     mdlDB.MReplace( _
                                     mdlDB.MReplace( _
                                     sarr(i), _
                                     "%", _
                                    ""), "]", _
                                    ""), "[", _
                                   ""), "(", _
                                  ""), ")", _
                                  "").Trim
                    w = mdlDB.MReplace(w, "/", "")
                    w = mdlDB.MReplace(w, ",", "")
                    w = mdlDB.MReplace(w, "\", "")
                    w = mdlDB.MReplace(w, ">", "")
                    w = mdlDB.MReplace(w, "<", "")
                    w = mdlDB.MReplace(w, "}", "")
                    w = mdlDB.MReplace(w, "{", "")
                    w = mdlDB.MReplace(w, "«", "")
                    w = mdlDB.MReplace(w, "»", "")
                    w = mdlDB.MReplace(w, "+", "")
                    w = mdlDB.MReplace(w, "-", "")
                    w = mdlDB.MReplace(w, "_", "")
                    w = mdlDB.MReplace(w, "?", "")
                    w = mdlDB.MReplace(w, "؟", "")
                    w = mdlDB.MReplace(w, "،", "")
                    w = mdlDB.MReplace(w, "0", "")
                    w = mdlDB.MReplace(w, "1", "")
                    w = mdlDB.MReplace(w, "2", "")
                    w = mdlDB.MReplace(w, "3", "")
                    w = mdlDB.MReplace(w, "4", "")
                    w = mdlDB.MReplace(w, "5", "")
                    w = mdlDB.MReplace(w, "6", "")
                    w = mdlDB.MReplace(w, "7", "")
                    w = mdlDB.MReplace(w, "8", "")
                    w = mdlDB.MReplace(w, "9", "")
                    w = mdlDB.MReplace(w, "٣", "")
                    w = mdlDB.MReplace(w, "٣", "")
                    w = mdlDB.MReplace(w, "٥", "")
                    w = mdlDB.MReplace(w, "٦", "")
                    w = mdlDB.MReplace(w, "٧", "")
                    w = mdlDB.MReplace(w, "٨", "")
                    w = mdlDB.MReplace(w, "٩", "")
                    w = mdlDB.MReplace(w, Chr(34), "")

                    wordIndex = dtWord.DefaultView.Find(w)
                    Dim k As Integer = v_dtWordBL.DefaultView.Find(w)
                    If wordIndex < 0 Then
                        If k < 0 AndAlso Not IsNumeric(w) AndAlso w.Length > 1 Then
                            Dim dr As DataRow = dtWord.NewRow()
                            dr("caption") = w
                            dr("cnt") = 1
                            dtWord.Rows.Add(dr)

                            wordFoundedCount += 1
                        End If
                        ' This counter rises for every token not yet in dtWord, including tokens
                        ' rejected by the blacklist or length rules.
                        wordNotFoundedCount += 1

                    Else
                        dtWord.DefaultView(wordIndex)("cnt") += 1

                    End If
                End If
            Next
        End If
        totalProccessed += 1
        Application.DoEvents()
        Application.DoEvents()
        Me.Text = " Words Count:" + wordNotFoundedCount.ToString.Trim + " wordFoundedCount=" + wordFoundedCount.ToString.Trim
        Application.DoEvents()
        Application.DoEvents()
        ' The Tag is cleared because this pass builds no link table, so no section links from an
        ' earlier TopicProcessing run stay attached to the new word list.
        dgvWord.Tag = Nothing
        dgvWord.DataSource = dtWord
        Application.DoEvents()
        Application.DoEvents()

        v_ignoreDGVWord = False
    End Sub

    ''' <summary>
    ''' Reloads the blacklist and flips the visibility of dgvBL. The button caption is chosen from
    ''' the visibility before the flip.
    ''' </summary>
    Private Sub showBlackList()
        loadWordBlackList()
        If dgvBL.Visible Then
            btnBlackList.Text = "نمايش ليست سياه واژه ها"
        Else
            btnBlackList.Text = "عدم نمايش ليست سياه واژه ها"

        End If

        dgvBL.Visible = Not dgvBL.Visible
        ' Binding the DataTable shows its WordCaption-sorted DefaultView, so grid row indexes
        ' match v_dtWordBL.DefaultView indexes in the handler below.
        dgvBL.DataSource = v_dtWordBL
    End Sub
    Private Sub btnBlackList_Click(sender As Object, e As EventArgs) Handles btnBlackList.Click
        showBlackList()
    End Sub

    Private Sub dgvBL_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvBL.CellMouseDoubleClick
        If dgvBL.CurrentCell.RowIndex < 0 Then
            Exit Sub
        End If
        ' After the user confirms, the word is removed from SQLite by its id and from the
        ' in-memory list, and the deletion also removes it from dgvBL.
        If MsgBox("آيا از حذف " + vbCrLf _
                  & v_dtWordBL.DefaultView(dgvBL.CurrentCell.RowIndex)("WordCaption") & vbCrLf _
                  & " از ليست سياه واژه ها مطمئن هستيد ", MsgBoxStyle.YesNo, "") = MsgBoxResult.Yes Then

            mdlDB.SQLiteNahadExec("delete from WordBlackList where id=" & v_dtWordBL.DefaultView(dgvBL.CurrentCell.RowIndex)("id"), Nothing, "")

            v_dtWordBL.DefaultView(dgvBL.CurrentCell.RowIndex).Delete()
        End If

    End Sub

    ''' <summary>
    ''' Shows the full body of the current dgv1 row under a wait cursor. a_isLastMatn is passed
    ''' through to getBodyContent.
    ''' </summary>
    Private Sub showBodyMatn(Optional a_isLastMatn As Boolean = True)
        If dgv1.CurrentCell Is Nothing Then
            Exit Sub
        End If
        WaitCursor(Me)

        ' Exceptions while drawing the body are shown, and the default cursor is always restored.
        Try
            showContentText(dgv1.CurrentCell.RowIndex, True, a_isLastMatn)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "body error")
        End Try
        DefCursor(Me)
    End Sub
End Class
