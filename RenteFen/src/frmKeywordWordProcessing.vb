''' <summary>
''' Builds and browses a word index over law texts and ties its keywords to subject plans.
''' keywordProcessing reads every law that has no index rows yet and splits its caption and section
''' texts into cleaned words through addWords2Keyword. That step adds unseen words to LWKeyword and
''' writes lwlawindex rows that record each word's positions. Picking a keyword in chkKeyword loads
''' the matching laws and sections into dgv1, and clicking a row renders its highlighted text in
''' wb1. filterWord narrows the keyword list and, for several "+" terms, stores an intersecting law
''' query in v_filterLawComposite, which the keyword selection and the bulk plan assignment reuse.
''' The v_ignore flags silence the list, grid and combo handlers while their data sources are
''' swapped, and since the Load handler only applies user permissions, init has to run before the
''' lists hold data.
''' </summary>
Public Class frmKeywordWordProcessing



    Public v_selected As String = ""
    ''' <summary>
    ''' Keyword table shown in chkKeyword. Its default view is sorted by caption so DefaultView.Find
    ''' in addWords2Keyword looks words up by caption, and the filter methods narrow the list
    ''' through its RowFilter. keywordProcessing swaps in a fresh table read straight from
    ''' lwkeyword.
    ''' </summary>
    Dim v_dtKeyword As DataTable
    ''' <summary>
    ''' Blacklist rows, kept sorted by WordCaption once loaded.
    ''' </summary>
    Dim v_dtBlackList As DataTable

    ''' <summary>
    ''' Base caption. Progress and status captions are built by appending to it, and Text is set
    ''' back to it afterwards; loadData captures it again once loading is done.
    ''' </summary>
    Dim v_capForm As String = Me.Text

    Dim v_isCompleteHtmlLoad As Boolean = False
    ''' <summary>
    ''' While True, chkKeyword_SelectedIndexChanged returns at once, so rebinding or filtering the
    ''' keyword list does not fire a database query per change.
    ''' </summary>
    Dim v_ignoreListSelect As Boolean = False
    ''' <summary>
    ''' While True, showContentText and dgv1_CellClick return at once; it is raised around every
    ''' assignment of dgv1.DataSource.
    ''' </summary>
    Dim v_ignoreCellChange As Boolean = False
    ''' <summary>
    ''' While True, cmbPlan_SelectedIndexChanged does not reload the plan's keywords.
    ''' </summary>
    Dim v_ignorePlanChanged As Boolean = False

    ''' <summary>
    ''' Row of dgv1 last rendered in wb1. showContentText skips a repeat click on the same row, so
    ''' the grid loaders reset this to -1 to make the next click render.
    ''' </summary>
    Dim v_currentRowIndex As Integer = -1
    ''' <summary>
    ''' Empty when the filter has at most one term. Otherwise it holds the SELECT of laws and
    ''' sections that match every term; chkKeyword_SelectedIndexChanged patches an extra INTERSECT
    ''' into it, and insertPlan2AllResualt switches to per-row inserts when it is set.
    ''' </summary>
    Dim v_filterLawComposite As String = ""
    ''' <summary>
    ''' Result and error log shown in dgvRes; its single "cap" column is added by loadData.
    ''' </summary>
    Dim v_dtRes As New DataTable("resualt1")
    Public Event Action(ByRef a_sender As Object, ByVal a_request As String)
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Fills the keyword list, the blacklist and the plan combo. It adds the "cap" column to
    ''' v_dtRes first, so a second call would fail on the duplicate column name and the later steps
    ''' would not run.
    ''' </summary>
    Private Sub loadData()

        v_dtRes.Columns.Add("cap", GetType(String))

        loadWordAll()

        loadBlackList()

        ' setComboPlan clears this flag itself before it selects the first plan, so that selection
        ' still loads the plan's keywords into dgvPlanKey.
        v_ignorePlanChanged = True

        setComboPlan()

        v_ignorePlanChanged = False

        ' Recaptured here so the base caption is the one in place after loading.
        v_capForm = Me.Text

    End Sub


    ''' <summary>
    ''' Reloads every keyword into v_dtKeyword and binds it to chkKeyword, showing captions and
    ''' using ids as values. The flag keeps the rebinding from triggering a keyword query, and it is
    ''' False again on return.
    ''' </summary>
    Private Sub loadWordAll()
        v_ignoreListSelect = True

        v_dtKeyword = NORVEVIATanghihCommon.getWordsDT(Me.Name & ".loadWordAll.", False)
        ' The caption sort both orders the list and sets the key that DefaultView.Find searches.
        v_dtKeyword.DefaultView.Sort = "caption"
        chkKeyword.DataSource = v_dtKeyword

        chkKeyword.DisplayMember = "caption"
        chkKeyword.ValueMember = "id"

        v_ignoreListSelect = False

    End Sub
    ''' <summary>
    ''' Reads the blacklist through the shared helper, passing a purpose label built from the form
    ''' name.
    ''' </summary>
    Private Sub loadBlackList()
        v_dtBlackList = NORVEVIATanghihCommon.getWordDTBlackList(Name & ".loadBlackList.", False)
        v_dtBlackList.DefaultView.Sort = "WordCaption"
    End Sub

    ''' <summary>
    ''' Limits the keyword list to the keywords of the plan shown in dgvPlanKey. Nothing happens
    ''' when that grid has no data source.
    ''' </summary>
    Private Sub loadPlanWord()

        Dim l_dt As DataTable = dgvPlanKey.DataSource

        If l_dt Is Nothing Then
            Exit Sub
        End If

        v_ignoreListSelect = True

        ' Starts from a fresh full table, so any earlier filter is gone. loadWordAll sets
        ' v_ignoreListSelect back to False on return.
        loadWordAll()

        ' The filter opens with id 0 so a plan without keywords still gives a valid expression:
        ' rows with keyword ids 12 and 34 build " id in (0,12,34)", and no rows build " id in
        ' (0)".
        Dim l_idS As New Text.StringBuilder(" id in (0")

        For Each l_row As DataRow In l_dt.Rows
            l_idS.Append("," & l_row.Item("f_lwkeywordid").ToString.Trim)
        Next

        v_dtKeyword.DefaultView.RowFilter = l_idS.ToString & ")"
        v_ignoreListSelect = False

    End Sub

    ''' <summary>
    ''' Applies the current user's permissions to the form's controls and menus. A failure only
    ''' shows a message and the form still opens; data is loaded by init, not here.
    ''' </summary>
    Private Sub frmKeywordWordProcessing_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Try
            g_UserCurr.setTrustyFormCTLs(Me, Me.Name)

            g_UserCurr.setTrustyFormMenues(Me, Me.Name)
        Catch ex As Exception

            MsgBox("خطا در دسترسي ها!!!" & vbCrLf & "جهت جلوگيري از مشکلات حتما به مدير سامانه اطلاع دهيد" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "")

        End Try

    End Sub
    ''' <summary>
    ''' Entry point that loads the form's data under a wait cursor; any load error is shown in a
    ''' message box and the cursor is restored either way.
    ''' </summary>
    Sub init()
        WaitCursor(Me)
        Try
            loadData()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "خطا در بارگذاری اطلاعات اوليه")
        End Try

        DefCursor(Me)

    End Sub
    ''' <summary>
    ''' True for words that must not become keywords: one character after trimming, or text
    ''' IsNumeric accepts. For example "a", "7" and "12.5" are skipped while "ab" is kept. If the
    ''' check throws, for instance on Nothing, the error is shown and False is returned.
    ''' </summary>
    Function isIgnoreWord4Key(ByVal a_w As String) As Boolean
        Dim l_blnRet As Boolean = False
        Try
            If a_w.Trim.Length = 1 OrElse IsNumeric(a_w) Then
                l_blnRet = True
            End If
        Catch ex As Exception
            showErrorMSG(ex, "isIgnoreWord4Key err!!")

        End Try
        Return l_blnRet
    End Function

    ''' <summary>
    ''' Cleans one word in place through the caller's variable, before it is looked up as a keyword.
    ''' Each MReplace call pairs a punctuation, bracket, quote or other mark with an empty
    ''' replacement, and each line break with a space.
    ''' </summary>
    Sub removeInvalidChr(ByRef a_w As String)

        ' A blank word is left as it is and skips every step.
        If sd(a_w).Trim.Equals("") Then
            Exit Sub
        End If
        a_w = MReplace(a_w, ".", "")
        a_w = MReplace(a_w, "?", "")
        a_w = MReplace(a_w, "؟", "")
        a_w = MReplace(a_w, "(", "")
        a_w = MReplace(a_w, ")", "")
        a_w = MReplace(a_w, ")", "")
        a_w = MReplace(a_w, "(", "")
        a_w = MReplace(a_w, "|", "")
        a_w = MReplace(a_w, "[", "")
        a_w = MReplace(a_w, "]", "")
        ' vbCrLf is handled before vbLf and vbCr so a Windows line break becomes one space rather
        ' than two.
        a_w = MReplace(a_w, vbCrLf, " ")
        a_w = MReplace(a_w, vbLf, " ")
        a_w = MReplace(a_w, vbCr, " ")
        a_w = MReplace(a_w, """", "")

        a_w = MReplace(a_w, "*", "")
        a_w = MReplace(a_w, "#", "")
        a_w = MReplace(a_w, "«", "")
        a_w = MReplace(a_w, "»", "")
        a_w = MReplace(a_w, "{", "")
        a_w = MReplace(a_w, "}", "")
        a_w = MReplace(a_w, "--", "")
        a_w = MReplace(a_w, "--", "")
        a_w = MReplace(a_w, "__", "")
        a_w = MReplace(a_w, "__", "")
        a_w = MReplace(a_w, "ـ", "")

        a_w = MReplace(a_w, "`", "")
        a_w = MReplace(a_w, "‹‹", "")
        a_w = MReplace(a_w, "››", "")
        a_w = MReplace(a_w, Chr(147), "")
        a_w = MReplace(a_w, Chr(148), "")
        a_w = MReplace(a_w, "<", "")
        a_w = MReplace(a_w, ">", "")

        a_w = MReplace(a_w, "+", "")
        a_w = MReplace(a_w, "=", "")
        a_w = MReplace(a_w, "´", "")
        a_w = MReplace(a_w, "¤", "")
        a_w = MReplace(a_w, ChrW(173) & ChrW(173), "")
        ' Underscores and hyphens inside a word are left alone unless the trimmed word's first or
        ' last character, as mmLeft and mmRight return it, is one of them; then every occurrence
        ' of that mark gets an empty replacement.
        If mmLeft(a_w.Trim, 1).Equals("_") OrElse mmRight(a_w.Trim, 1).Equals("_") Then
            a_w = MReplace(a_w, "_", "")
        ElseIf mmLeft(a_w.Trim, 1).Equals("-") OrElse mmRight(a_w.Trim, 1).Equals("-") Then
            a_w = MReplace(a_w, "-", "")
        ElseIf mmLeft(a_w.Trim, 1).Equals("_") OrElse mmRight(a_w.Trim, 1).Equals("_") Then
            a_w = MReplace(a_w, "_", "")
        End If
        ' Three passes, so longer runs of spaces keep shrinking and dots are handled again after
        ' the earlier steps.
        For l_i = 0 To 2
            a_w = MReplace(a_w, "  ", " ")
            a_w = MReplace(a_w, ".", "")
        Next

        ' Dollar and percent signs survive only between numeric pieces; see getValidStr.
        a_w = getValidStr(a_w, "$")
        a_w = getValidStr(a_w, "%")


    End Sub

    ''' <summary>
    ''' Keeps a_chr only when every piece of the text split on it is numeric; otherwise all
    ''' occurrences go to MReplace with an empty replacement. "12%5" splits into "12" and "5" and is
    ''' returned unchanged. "12%" splits into "12" and "", and since IsNumeric("") is False the
    ''' replacement runs. Text without a_chr yields one piece.
    ''' </summary>
    Function getValidStr(ByVal a_st As String, ByVal a_chr As String) As String
        Dim l_strs() As String = Split(a_st, a_chr)
        For Each l_st In l_strs
            If Not IsNumeric(l_st) Then
                Return MReplace(a_st, a_chr, "")
            End If
        Next
        Return a_st
    End Function


    ''' <summary>
    ''' Indexes one caption or section text for law a_lwlawid and section a_lwSecID. Every kept word
    ''' is found or created in LWKeyword, and its 1-based position among kept words is stored in
    ''' lwlawindex.wordorder. New keywords are inserted at once, one by one, while index statements
    ''' go into one BEGIN/COMMIT batch run after the loop. "tax on tax" gives an insert with
    ''' wordorder ',1,' for "tax", then an update appending '3,', giving ',1,3,'.
    ''' </summary>
    Sub addWords2Keyword(ByVal a_text As String, ByVal a_lwlawid As String, ByVal a_lwSecID As String)

        Try

            ' A missing or zero section id becomes the literal SQL null, so title words are
            ' indexed with a null f_lwsectionid; keywordProcessing passes "null" for captions.
            If a_lwSecID.Trim.Equals("") OrElse a_lwSecID.Trim.Equals("0") Then
                a_lwSecID = "null"
            End If

            If a_text.Trim.Equals("") Then

                Exit Sub

            End If

            ' Line breaks become spaces so the split on " " below also separates words across
            ' lines.
            a_text = MReplace(a_text, vbCrLf, " ")
            a_text = MReplace(a_text, vbLf, " ")
            a_text = MReplace(a_text, vbCr, " ")

            Dim l_strs() As String = Split(a_text, " ")
            ' Keyword id of the current word; "0" until it is found or read back.
            Dim l_lastKey As String = "0"
            Dim l_sqlBulk As New Text.StringBuilder("BEGIN TRANSACTION " & vbCrLf)

            Dim l_lastErr As String = ""
            ' Key, law and section triples already given an INSERT in this call, so a word seen
            ' again only appends its position instead of inserting a second index row.
            Dim l_dtIDs As New DataTable("")
            l_dtIDs.Columns.Add("keyid", GetType(String))
            l_dtIDs.Columns.Add("lawid", GetType(String))
            l_dtIDs.Columns.Add("secid", GetType(String))
            Dim l_cnt As Integer = 0

            For Each l_w As String In l_strs


                removeInvalidChr(l_w)
                ' Blank, one-character and numeric words are skipped without advancing l_cnt, so
                ' positions count kept words only.
                If sd(l_w).Trim.Equals("") OrElse isIgnoreWord4Key(l_w) Then

                Else
                    l_cnt += 1

                    l_lastKey = "0"

                    ' Exact lookup on the caption sort key; -1 means the word is not yet in the
                    ' table.
                    Dim l_rowIndex As Integer = v_dtKeyword.DefaultView.Find(l_w)
                    l_lastErr = ""
                    If l_rowIndex = -1 Then
                        Dim l_rowNEW As DataRow
                        Try
                            ' Words of 400 characters or more go through mmLeft with a length of
                            ' 399 before being stored and read back.
                            If Not l_w.Length < 400 Then
                                l_w = mmLeft(l_w, 399)
                            End If
                            ' An insert failure is kept in l_lastErr and the id is still read back
                            ' below, so the logged message can show both errors.
                            SQLExecCMD("insert into LWKeyword (caption,capmean,weightdef,desc1) values('" & Replace(l_w, "'", "''") & "','',0,'')")
                        Catch ex As Exception
                            l_lastErr = ex.Message
                        End Try
                        Try
                            ' The id is read back by caption; if that fails, the error is logged
                            ' and l_lastKey stays "0".
                            l_lastKey = getDT("select id from LWKeyword where caption like '" & Replace(l_w, "'", "''") & "'").Rows(0).Item(0).ToString.Trim
                        Catch ex As Exception
                            addErr2Grid("خطا : " & l_w & vbCrLf & ex.Message & vbCrLf & "lastErr=" & l_lastErr & vbCrLf & "امکان ثبت و بازيابي واژه")
                        End Try

                        ' The new word joins the in-memory table so later occurrences in this text
                        ' and in later calls are found without another insert.
                        l_rowNEW = v_dtKeyword.NewRow
                        l_rowNEW.Item("caption") = l_w.Trim
                        l_rowNEW.Item("id") = Val(l_lastKey)

                        l_rowNEW.EndEdit()
                        v_dtKeyword.Rows.Add(l_rowNEW)
                    Else
                        l_lastKey = v_dtKeyword.DefaultView.Item(l_rowIndex).Item("id").ToString.Trim
                    End If

                    ' The like patterns carry no wildcards, so they act as equality tests; the
                    ' section may be the string "null".
                    l_dtIDs.DefaultView.RowFilter = "keyid like '" & l_lastKey.Trim & "' and lawid like '" & a_lwlawid.Trim & "' and secid like '" & a_lwSecID.Trim & "'"

                    If l_dtIDs.DefaultView.Count = 0 Then
                        ' wordorder starts as ",n," with commas on both sides, so later updates
                        ' can append "m," and each position stays comma-delimited.
                        l_sqlBulk.AppendLine(" INSERT INTO lwlawindex (f_lwkeywordid,f_lwlawid,f_lwsectionid,desc1,wordorder) values(" & l_lastKey.Trim & "," & a_lwlawid & "," & a_lwSecID & ",'','," & l_cnt.ToString.Trim & ",') ")

                        Dim l_rowId As DataRow = l_dtIDs.NewRow

                        l_rowId.Item("keyid") = l_lastKey.Trim
                        l_rowId.Item("lawid") = a_lwlawid.Trim
                        l_rowId.Item("secid") = a_lwSecID.Trim

                        l_rowId.EndEdit()
                        l_dtIDs.Rows.Add(l_rowId)
                    Else
                        ' Runs in the same batch after the INSERT above, so the appended position
                        ' lands on the row just inserted.
                        l_sqlBulk.AppendLine(" update lwlawindex set wordorder=wordorder+'" & l_cnt.ToString.Trim & ",' WHERE f_lwlawid=" & a_lwlawid & " AND f_lwsectionid=" & a_lwSecID & "  And f_lwkeywordid =" & l_lastKey.Trim & " ")
                    End If

                End If
            Next
            l_dtIDs.Rows.Clear()
            l_dtIDs = Nothing
            l_sqlBulk.Append("COMMIT TRANSACTION " & vbCrLf)

            ' The whole index batch is sent at once. If anything threw before this point, none of
            ' these index rows are written, while keywords already inserted stay.
            SQLExecCMD(l_sqlBulk.ToString)
            l_sqlBulk.Clear()
            l_sqlBulk = Nothing

        Catch ex As Exception
            ' Any failure is logged with the text being indexed, and the caller moves on to its
            ' next text.
            addErr2Grid("خطا واژه نگاري : " & ex.Message & vbCrLf & a_text)

        End Try


    End Sub


    ''' <summary>
    ''' Appends a line to v_dtRes and lets the UI repaint so the log grid updates during long loops;
    ''' any error here is swallowed.
    ''' </summary>
    Private Sub addErr2Grid(ByVal a_cap As String)

        Try

            Dim l_row As DataRow = v_dtRes.NewRow
            l_row.Item("cap") = a_cap
            l_row.EndEdit()
            v_dtRes.Rows.Add(l_row)

            Application.DoEvents()

        Catch ex As Exception

            Application.DoEvents()

        End Try

    End Sub

    ''' <summary>
    ''' Clears wb1 by navigating to about:blank and pumps messages until the control exposes a
    ''' Document, showing a waiting note in the caption meanwhile; only then can the HTML be
    ''' written. The loop has no timeout, which is why getInnerText bypasses it under Mono.
    ''' </summary>
    Private Sub DisplayHtml4Process(ByVal html As String)

        wb1.Navigate("about:blank")
        Dim l_capForm As String = Text
        Text = l_capForm & " منتظر متن بدون تگ.... "
        Application.DoEvents()
        While wb1.Document Is Nothing
            Application.DoEvents()
        End While
        Text = l_capForm
        Application.DoEvents()
        wb1.Document.Write(html)


    End Sub

    ''' <summary>
    ''' Returns the visible text of an HTML section by letting wb1 parse it and reading the body's
    ''' InnerText; with no body or no text, it returns an empty string.
    ''' </summary>
    Private Function getInnerText(ByVal a_htmlText As String) As String

        ' Mono's WebBrowser never gets a Document, so there the text is the html without its tags.
        If Type.GetType("Mono.Runtime") IsNot Nothing Then Return htmlPlainText(a_htmlText)
        Dim l_RetVal As String = ""

        DisplayHtml4Process(a_htmlText)

        If wb1.Document.Body IsNot Nothing AndAlso wb1.Document.Body.InnerText IsNot Nothing Then

            l_RetVal = wb1.Document.Body.InnerText

        Else

        End If

        Return l_RetVal

    End Function

    ''' <summary>
    ''' Indexes every law with islaw&lt;&gt;0 that has no lwlawindex row at all. The query
    ''' left-joins sections, so a law without sections still appears once with a null section id.
    ''' Rows are walked by law id, TextOrder and StateNo descending. Each law's caption is indexed
    ''' with a null section, and each section's text is stripped of tags and indexed under its
    ''' section id; errors go to the result grid.
    ''' </summary>
    Private Sub keywordProcessing()
        WaitCursor(Me)
        Dim l_dtAll As DataTable
        Dim l_r As DataRowView

        Dim l_cntProses As Integer = 0
        Dim l_cntRec As Integer = 0

        Try
            v_ignoreListSelect = True

            dgvRes.DataSource = v_dtRes
            ' Shows progress in a caption built from the base caption.
            Text = v_capForm & " در حال خواندن اطلاعات مصوبات: قوانين "
            Application.DoEvents()
            l_dtAll = getDT(" select l.id, l.caption ,ls.sectiontext, ls.id lid,ls.TextOrder ,  ls.StateNo   from lwlaw l " & _
                            " left   join lwsection ls on l.id=ls.F_lwlawid where l.islaw<>0 " & _
                            " and l.id in ( select l.id from lwlaw l left join lwlawindex i on l.id=i.f_lwlawid where l.islaw <>0  and i.id is null) ")
            v_ignoreListSelect = True
            ' The list is unbound while processing so the rows addWords2Keyword adds do not redraw
            ' it word by word; it is bound again at the end.
            chkKeyword.DataSource = Nothing
            chkKeyword.Refresh()

            Application.DoEvents()
            v_dtKeyword.Rows.Clear()

            ' The keyword table is reread from the database and sorted by caption, so
            ' DefaultView.Find in addWords2Keyword sees every stored keyword.
            v_dtKeyword = getDT("select * from lwkeyword")
            v_dtKeyword.DefaultView.Sort = "caption"

            l_dtAll.DefaultView.Sort = "id ASC , TextOrder ASC,  StateNo DESC "
            l_cntRec = l_dtAll.Rows.Count
            Dim l_lastTitle As String = ""

            Dim l_content As String = ""

            For Each l_r In l_dtAll.DefaultView
                l_cntProses += 1
                ' The caption is indexed only when it differs from the previous row's, so a law's
                ' caption is indexed once across its sections; two consecutive laws with the same
                ' caption get it indexed only for the first.
                If Not l_lastTitle.Equals(sd(l_r.Item("caption")).ToString.Trim) Then
                    l_lastTitle = sd(l_r.Item("caption")).ToString.Trim
                    addWords2Keyword(l_lastTitle, l_r.Item("id").ToString.Trim, "null")
                End If

                ' A section is indexed only when its id is present, is not 0 or "null", and it has
                ' text.
                If Not IsDBNull(l_r.Item("lid")) AndAlso
                        Not sd(l_r.Item("lid")).ToString.ToLower.Trim.Equals("null") AndAlso
                        Not sd(l_r.Item("lid")).ToString.ToLower.Trim.Equals("0") AndAlso
                        Not sd(l_r.Item("lid")).ToString.ToLower.Trim.Equals("") AndAlso
                        Not sd(l_r.Item("sectiontext")).ToString.Trim.Equals("") Then
                    l_content = getInnerText(sd(l_r.Item("sectiontext"))).ToString.Trim
                    addWords2Keyword(l_content, l_r.Item("id").ToString.Trim, l_r.Item("lid").ToString.Trim)
                End If
                setFormCapCNT(Me, v_capForm, l_cntProses, l_cntRec)
                ' After each row, the law id, section id, TextOrder and StateNo are stored with
                ' SaveSetting as a comma-separated last position.
                SaveSetting("MMLawTanghih", "lawindexing", "lastprocess", l_r.Item("id").ToString.Trim & "," & sd(l_r.Item("lid")).ToString & "," & sd(l_r.Item("TextOrder")).ToString & "," & sd(l_r.Item("StateNo")).ToString)
            Next
            showMSG("خاتمه پردازش واژه" & ChrW(173) & "نگاري", "واژه" & ChrW(173) & "نگاري")
        Catch ex As Exception
            addErr2Grid("خطا در سطح دوم پردازش واژه گان : " & ex.Message)
        End Try

        chkKeyword.DataSource = v_dtKeyword
        chkKeyword.DisplayMember = "caption"
        chkKeyword.ValueMember = "id"
        ' The flag is left True here; cntMenu1_ProcessAllLaws_Click clears it after this returns.
        v_ignoreListSelect = True

        DefCursor(Me)
    End Sub
    ''' <summary>
    ''' Runs the whole indexing pass under a wait cursor; an error that escapes keywordProcessing is
    ''' written to the result grid directly.
    ''' </summary>
    Private Sub cntMenu1_ProcessAllLaws_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMenu1_ProcessAllLaws.Click
        v_ignoreListSelect = True
        WaitCursor(Me)
        Try

            keywordProcessing()
        Catch ex As Exception
            Dim l_row As DataRow = v_dtRes.NewRow
            l_row.Item("cap") = "خطا در سطح اول پردازش واژه گان : " & ex.Message
            l_row.EndEdit()
            v_dtRes.Rows.Add(l_row)

            Application.DoEvents()

        End Try
        v_ignoreListSelect = False

        DefCursor(Me)
    End Sub


    ''' <summary>
    ''' Loads into dgv1 the laws and sections indexed under the selected keyword. Without a
    ''' multi-term filter it joins lwlawindex on the keyword id and left-joins sections, so
    ''' title-only entries give rows with a null lid. With one, it reuses v_filterLawComposite, so
    ''' only pairs holding this keyword and every filter term remain.
    ''' </summary>
    Private Sub chkKeyword_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkKeyword.SelectedIndexChanged

        If v_ignoreListSelect Then
            Exit Sub
        End If
        Try

            Dim l_strS As String

            l_strS = chkKeyword.SelectedItem("caption")
            DisplayHtml("خالي", wb1)
            Text = v_capForm & " - " & l_strS

            Dim l_dt As DataTable = Nothing
            Dim l_cnt As Integer

            If v_filterLawComposite.Equals("") Then
                l_dt = getDT(" select distinct l.id, l.caption c,'' s, ls.id lid,ls.TextOrder t,ls.FULLPATH p,  ls.StateNo sn,l.lawno,l.sno " & _
                                                    " from lwlaw l inner join lwlawindex li on li.f_lwlawid=l.id  AND l.islaw<>0 AND li.f_lwkeywordid=" & chkKeyword.SelectedItem("id").ToString.Trim & "  left   join lwsection ls on l.id=ls.F_lwlawid and ls.id=li.f_lwsectionid ")
            Else
                ' The Replace relies on v_filterLawComposite containing " from lwlaw l inner join
                ' ( " exactly as filterWord writes it. It puts this keyword's law and section
                ' pairs in front of the stored INTERSECT chain.
                l_dt = getDT(Replace(v_filterLawComposite, " from lwlaw l inner join ( ", " from lwlaw l inner join ( select distinct f_lwlawid,f_lwsectionid from lwlawindex where f_lwkeywordid = " & chkKeyword.SelectedItem("id").ToString.Trim & " INTERSECT "))
            End If

            ' The aliases c, lid, t, p and sn are read by showContentText, insertPlan, add2Fav and
            ' AddNote2LawSec; renaming them in either query breaks those readers.
            l_dt.DefaultView.Sort = "sno ASC , t ASC,  sn DESC "
            l_dt.DefaultView.AllowNew = False
            l_dt.DefaultView.AllowDelete = False
            l_cnt = l_dt.Rows.Count
            setFormCapCNT(Me, v_capForm, l_cnt, l_cnt)
            ' Reset so the first click on the new rows renders, with cell events held off during
            ' the rebind.
            v_currentRowIndex = -1
            v_ignoreCellChange = True
            dgv1.DataSource = l_dt
            v_ignoreCellChange = False

        Catch ex As Exception
            showErrorMSG(ex, "chkKeyword_SelectedIndexChanged err!!")
        End Try
    End Sub

    Private Sub dgv1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv1.CellContentClick

    End Sub

    ''' <summary>
    ''' Wraps every occurrence of the plan's keywords in green and yellow spans and of the selected
    ''' keyword in yellow and red spans, each also in its getContentPersian form. Replace works on
    ''' the raw string, so a keyword is also wrapped where it sits inside a longer word.
    ''' </summary>
    Private Function applyHighlightAll(ByVal a_st As String) As String

        Dim l_Ret As String = a_st

        ' Plan keywords come from dgvPlanKey's current table; without one, only the selected
        ' keyword is highlighted.
        Dim l_plans As DataTable = dgvPlanKey.DataSource

        If l_plans IsNot Nothing Then
            Dim l_w As String = ""
            For Each l_row As DataRow In l_plans.Rows
                l_w = sd(l_row.Item("caption")).ToString

                If sd(l_w).ToString.Trim.Equals("") Then

                Else
                    l_Ret = Replace(l_Ret, sd(l_w), "<span style=""background-color:green;color:yellow"">" & sd(l_w) & "</span>")
                    l_Ret = Replace(l_Ret, getContentPersian(sd(l_w)).Trim, "<span style=""background-color:green;color:yellow"">" & getContentPersian(sd(l_w)).Trim & "</span>")
                End If
            Next
        End If

        ' Requires a selected keyword; with none, SelectedItem is Nothing and this throws.
        Dim l_mainWord As String = chkKeyword.SelectedItem("caption").Trim
        Dim l_mainWordPer As String = getContentPersian(l_mainWord).Trim

        l_Ret = Replace(l_Ret, l_mainWord, "<span style=""background-color:yellow;color:red"">" & l_mainWord & "</span>")
        l_Ret = Replace(l_Ret, l_mainWordPer, "<span style=""background-color:yellow;color:red"">" & l_mainWordPer & "</span>")

        ' Filter terms are highlighted only while a multi-term filter is active, since a single
        ' term never sets v_filterLawComposite.
        If Not v_filterLawComposite.Equals("") Then
            If txtFilter.Text.Trim.Equals("") Then
                Return l_Ret
            End If
            ' The first term is held back and highlighted once a second appears, then each later
            ' term is highlighted in turn. With "a+b+c", a is stored, b's step highlights a and
            ' then b, and c's step highlights c; blank pieces are not counted.
            Dim l_As() As String = Split(txtFilter.Text, "+")
            Dim l_selIndex As Integer = 0
            Dim l_LstSelW As String = ""
            For Each l_w As String In l_As
                If sd(l_w).ToString.Trim.Equals("") Then

                Else
                    l_selIndex += 1
                    If l_selIndex = 2 Then
                        l_Ret = Replace(l_Ret, l_LstSelW, "<span style=""background-color:yellow;color:red"">" & l_LstSelW & "</span>")
                        l_Ret = Replace(l_Ret, getContentPersian(l_LstSelW).Trim, "<span style=""background-color:yellow;color:red"">" & getContentPersian(l_LstSelW).Trim & "</span>")
                    ElseIf l_selIndex = 1 Then
                        l_LstSelW = sd(l_w)
                        Continue For
                    End If
                    l_Ret = Replace(l_Ret, sd(l_w), "<span style=""background-color:yellow;color:red"">" & sd(l_w) & "</span>")
                    l_Ret = Replace(l_Ret, getContentPersian(sd(l_w)).Trim, "<span style=""background-color:yellow;color:red"">" & getContentPersian(sd(l_w)).Trim & "</span>")

                End If
            Next
        End If

        Return l_Ret
    End Function
    ''' <summary>
    ''' Renders one dgv1 row in wb1. In summary mode it shows the law caption, the section path when
    ''' lid is set, and the section text from getSecText when lid is neither blank nor "null", all
    ''' highlighted. In full mode it shows the whole law from getBodyContent. Summary mode ignores a
    ''' repeat of the row already shown.
    ''' </summary>
    Private Sub showContentText(ByVal a_rowIndex As Integer, Optional ByVal a_isfullContent As Boolean = False, Optional ByVal a_isLastMatn As Boolean = True)
        If v_ignoreCellChange Then
            Exit Sub
        End If

        If a_rowIndex < 0 Then
            Exit Sub
        End If

        If Not a_isfullContent Then
            If v_currentRowIndex = a_rowIndex Then
                Exit Sub
            End If
        End If

        v_currentRowIndex = a_rowIndex

        Dim l_dt As DataTable = dgv1.DataSource
        ' The placeholder goes in first so wb1 is cleared even when nothing else is written.
        DisplayHtml("خـــــــالـــــــي", wb1)

        If l_dt Is Nothing Then
            Exit Sub
        End If

        Dim l_lastCap As String = ""
        If a_rowIndex > -1 Then
            If a_isfullContent Then

                ' Full mode looks the law up by its ID column; a_isLastMatn chooses which section
                ' table getBodyContent reads.
                DisplayHtml(applyHighlightAll(getBodyContent(l_dt.DefaultView.Item(a_rowIndex).Item("ID"), a_isLastMatn)), wb1)

            Else
                l_lastCap &= "<p dir=""rtl"" style=""color:black""> " & applyHighlightAll(sd(l_dt.DefaultView.Item(a_rowIndex).Item("c"))) & "</p>"
                If Not sd(l_dt.DefaultView.Item(a_rowIndex).Item("lid")).ToString.Trim.Equals("") Then
                    l_lastCap &= "<p dir=""rtl"" style=""color:black""> " & applyHighlightAll(sd(l_dt.DefaultView.Item(a_rowIndex).Item("p"))) & "</p>"
                End If
                If Not sd(l_dt.DefaultView.Item(a_rowIndex).Item("lid")).ToString.Trim.Equals("") AndAlso Not sd(l_dt.DefaultView.Item(a_rowIndex).Item("lid")).ToString.ToLower.Trim.Equals("null") Then
                    Dim l_AssText As String = ""
                    Dim l_secText As String = NORVEVIATanghihCommon.getSecText(sd(l_dt.DefaultView.Item(a_rowIndex).Item("lid")).ToString.Trim, l_AssText)
                    l_lastCap &= "<p dir=""rtl"" style=""color:black""> " & applyHighlightAll(l_secText) & "</p>"
                End If

                ' The combined summary goes through highlighting once more before it is shown.
                l_lastCap = applyHighlightAll(l_lastCap)

                DisplayHtml(l_lastCap, wb1)

            End If
            ' If wb1 ends up empty, the placeholder is shown again inside a right-to-left
            ' paragraph.
            If wb1.DocumentText.Trim.Equals("") Then
                DisplayHtml("<p dir=""rtl"">خـــــــالـــــــي</p>", wb1)
            End If

        End If


    End Sub

    ''' <summary>
    ''' Builds the full HTML of one law: getLawTopic's heading, then one paragraph per TextOrder.
    ''' With a_isLastStateMatn it reads lwsection right-joined to lwlaw, so a law without sections
    ''' still yields one row whose text is the law caption, with TextOrder 1, StateNo 0 and id 0.
    ''' Otherwise it reads lwsectionf ordered by TextOrder only. Single and double quotes are
    ''' dropped from section text.
    ''' </summary>
    Private Function getBodyContent(ByVal a_lawId As Decimal, Optional ByVal a_isLastStateMatn As Boolean = True) As String

        Dim l_dt As DataTable
        Dim l_Ret As String

        If a_isLastStateMatn Then
            l_dt = getSQLiteNahadDT(" SELECT isnull(ls.SectionText,l.caption) SectionText, isnull(ls.TextOrder,1) TextOrder, isnull(ls.StateNo,0) StateNo,isnull(ls.F_CMBaseTableID_SectionStatus,l.F_CMBASETABLEID_LASTSTATUS) F_CMBaseTableID_SectionStatus ,ls.F_LWLawID,l.F_CMBASETABLEID_LASTSTATUS lwstatus,isnull(ls.id,0) id FROM lwsection ls " & _
                                "right join lwlaw l on l.id=ls.F_LWLawID where l.id=" & a_lawId.ToString.Trim & _
            " ORDER BY ls.F_LWLawID ASC , ls.TextOrder ASC,  ls.StateNo DESC")
        Else
            l_dt = getSQLiteNahadDT(" select SectionText, TextOrder, StateNo,F_CMBaseTableID_SectionStatus ,F_LWLawID,id from lwsectionf where F_LWLAWID=" & a_lawId.ToString.Trim & "  order by F_LWLawID ASC, textorder ASC ")
        End If
        l_Ret = getLawTopic(a_lawId)

        Dim l_lastTextOrder As Integer = -2
        Dim l_cnt As Integer = l_dt.DefaultView.Count

        ' The law's status is read once; Rows(0) throws when the id is not in lwlaw.
        Dim l_lstrstatus As Integer = getSQLiteNahadDT("select isnull(F_CMBASETABLEID_LASTSTATUS,0) lwstatus from lwlaw where id=" & a_lawId.ToString.Trim).Rows(0).Item(0)
        For Each l_row As DataRowView In l_dt.DefaultView
            ' Only the first row of each TextOrder is written. Rows are sorted by StateNo
            ' descending within a TextOrder, so rows with TextOrder and StateNo (1,2), (1,0), (2,0)
            ' produce only (1,2) and (2,0). l_lastTextOrder starts at -2 so the first row is
            ' always written.
            If l_lastTextOrder <> l_row.Item("TextOrder") Then
                ' For law statuses 7, 5 and 9 every paragraph is red. Otherwise each paragraph
                ' takes getLawStatusColor of its own section status, and section status 11 gets a
                ' bold label before its text.
                Select Case l_lstrstatus
                    Case 7, 5, 9
                        l_Ret = l_Ret & "<p dir=""rtl"" style=""color:Red"">" & Replace(Replace(l_row.Item("SectionText").ToString, "'", ""), """", "") & "</p>"

                    Case Else
                        If l_row.Item("F_CMBaseTableID_SectionStatus") = 11 Then
                            l_Ret = l_Ret & "<p dir=""rtl"" style=""color:" & getLawStatusColor(l_row.Item("F_CMBaseTableID_SectionStatus")) & """><b>تفسير :</b>" & Replace(Replace(l_row.Item("SectionText").ToString, "'", ""), """", "") & "</p>"
                        Else
                            l_Ret = l_Ret & "<p dir=""rtl"" style=""color:" & getLawStatusColor(l_row.Item("F_CMBaseTableID_SectionStatus")) & """>" & Replace(Replace(l_row.Item("SectionText").ToString, "'", ""), """", "") & "</p>"
                        End If

                End Select

            End If
            l_lastTextOrder = l_row.Item("TextOrder")
        Next

        Try
            ' If getContentPersian throws, a message is shown and the heading and paragraphs are
            ' returned without the html and body wrapper.
            l_Ret = "<html><body>" & getContentPersian(l_Ret) & "</body></html>"
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "body error")
        End Try

        Return l_Ret
    End Function

    Private Sub wb1_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles wb1.DocumentCompleted

    End Sub


    ''' <summary>
    ''' Cleans the keyword table in two phases. First, among keywords referenced by lwlawindex or
    ''' MMKeyword, those with a blank caption are deleted with their index rows, in one batch sent
    ''' only when at least one was found. Second, for each caption stored more than once, the
    ''' referenced keywords matching it or its getContentPersian form are merged into the one with
    ''' the lowest id: references move to it and the others are deleted.
    ''' </summary>
    Private Sub cntMenu1_WordUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMenu1_WordUpdate.Click

        Dim dtNoIndex As DataTable = getDT("select id,caption from LWKeyword where not id in (select f_lwkeywordid from lwlawindex) and not id in (select f_lwkeywordid from MMKeyword)")

        Dim dtALL As DataTable = getDT("select id,caption from LWKeyword where  id in (select f_lwkeywordid from lwlawindex) OR id in (select f_lwkeywordid from MMKeyword)")
        dtALL.DefaultView.Sort = "caption"
        Dim l_caption As String = ""

        Dim Cnt As Integer = 0

        Dim l_cntMax As Integer = dtNoIndex.Rows.Count

        Dim l_sqlBulk As New Text.StringBuilder("BEGIN TRANSACTION " & vbCrLf)
        l_sqlBulk.Clear()
        Cnt = 0
        Dim l_cntDelete As Integer = 0
        l_cntMax = dtALL.Rows.Count

        ' The batch text opens with a transaction; it is committed and sent only when deletions
        ' were added.
        l_sqlBulk.Append("BEGIN TRANSACTION " & vbCrLf)

        For Each l_rowNoIndex As DataRow In dtALL.Rows
            l_caption = l_rowNoIndex("caption")
            If l_caption.Trim.Equals("") Then
                l_sqlBulk.Append("delete from lwkeyword where id=" & l_rowNoIndex("id").ToString.Trim & vbCrLf)
                l_sqlBulk.Append("delete from lwlawindex where f_lwkeywordid=" & l_rowNoIndex("id").ToString.Trim & vbCrLf)

                l_cntDelete += 1

            End If
            Cnt += 1
            setFormCapCNT(Me, v_capForm & " تعداد حذفي: " & l_cntDelete.ToString.Trim & "  ", Cnt, l_cntMax)

        Next

        If l_cntDelete > 0 Then
            l_sqlBulk.Append("COMMIT TRANSACTION " & vbCrLf)

            SQLExecCMD(l_sqlBulk.ToString)
        End If
        l_sqlBulk.Clear()

        showMSG("پايان بخش دوم:حذف کلمات نامعتبر" & vbCrLf & "شروع بخش سوم:حذف کلمات تکراري", " حذف کلمات ايندکس نشده يا نامعتبر يا تکراري")

        Dim dtRepeated As DataTable = getDT("select caption,count(id) cnt from LWKeyword group by caption having count(id)>1 order by caption")
        Cnt = 0
        l_cntDelete = 0
        l_cntMax = dtRepeated.Rows.Count
        ' Sorting by id before filtering makes Item(0) the lowest id, which is the keyword kept.
        dtALL.DefaultView.Sort = "id"
        For Each l_row As DataRow In dtRepeated.Rows
            l_caption = l_row("caption")
            ' Matches both the caption and its getContentPersian form, so spellings that differ
            ' only there are merged too. Only keywords in dtALL, those still referenced, take
            ' part.
            dtALL.DefaultView.RowFilter = "caption like '" & Replace(l_caption, "'", "''") & "' or caption like '" & Replace(getContentPersian(l_caption), "'", "''") & "'"
            If dtALL.DefaultView.Count > 1 Then

                ' Each duplicate is merged in its own transaction so one failure does not undo the
                ' others.
                For l_index As Integer = 1 To dtALL.DefaultView.Count - 1
                    Try

                        l_sqlBulk.Append("BEGIN TRANSACTION " & vbCrLf)
                        l_sqlBulk.Append("update lwlawindex set f_lwkeywordid=" & dtALL.DefaultView.Item(0).Item("id").ToString.Trim & " where f_lwkeywordid=" & dtALL.DefaultView.Item(l_index).Item("id").ToString.Trim & vbCrLf)
                        l_sqlBulk.Append("update MMKeyword  set f_lwkeywordid=" & dtALL.DefaultView.Item(0).Item("id").ToString.Trim & " where f_lwkeywordid=" & dtALL.DefaultView.Item(l_index).Item("id").ToString.Trim & vbCrLf)
                        l_sqlBulk.Append("delete from lwkeyword where id=" & dtALL.DefaultView.Item(l_index).Item("id").ToString.Trim & vbCrLf)
                        l_sqlBulk.Append("COMMIT TRANSACTION " & vbCrLf)

                        SQLExecCMD(l_sqlBulk.ToString)
                        l_sqlBulk.Clear()
                    Catch ex As Exception

                        ' If the full merge fails, it retries without moving lwlawindex rows,
                        ' moving only MMKeyword references before deleting the duplicate. A
                        ' failure here is shown and the loop goes on.
                        Try
                            l_sqlBulk.Clear()
                            l_sqlBulk.Append("BEGIN TRANSACTION " & vbCrLf)

                            l_sqlBulk.Append("update MMKeyword  set f_lwkeywordid=" & dtALL.DefaultView.Item(0).Item("id").ToString.Trim & " where f_lwkeywordid=" & dtALL.DefaultView.Item(l_index).Item("id").ToString.Trim & vbCrLf)
                            l_sqlBulk.Append("delete from lwkeyword where id=" & dtALL.DefaultView.Item(l_index).Item("id").ToString.Trim & vbCrLf)
                            l_sqlBulk.Append("COMMIT TRANSACTION " & vbCrLf)

                            SQLExecCMD(l_sqlBulk.ToString)
                            l_sqlBulk.Clear()

                        Catch inEx As Exception

                            l_sqlBulk.Clear()
                            showErrorMSG(inEx, "Inner Err")

                        End Try

                    End Try


                    ' Counted whether or not the merge succeeded.
                    l_cntDelete += 1

                Next


            Else

            End If


            Cnt += 1
            setFormCapCNT(Me, v_capForm & " تعداد حذفي: " & l_cntDelete.ToString.Trim & "  ", Cnt, l_cntMax)

        Next

        If l_sqlBulk.Length > 0 Then
            l_sqlBulk.Append("COMMIT TRANSACTION " & vbCrLf)
            SQLExecCMD(l_sqlBulk.ToString)
        End If
        l_sqlBulk.Clear()
        l_sqlBulk = Nothing
    End Sub

    Private Sub txtFilter_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFilter.TextChanged

    End Sub

    ''' <summary>
    ''' Enter runs the filter; typing alone does not.
    ''' </summary>
    Private Sub txtFilter_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFilter.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            filterWord()
        End If
    End Sub

    ''' <summary>
    ''' Filters keywords by the "+"-separated terms in txtFilter. Each term matches a caption in its
    ''' raw and getContentPersian forms, as a whole caption when chkIsWordHoly is checked and as a
    ''' substring otherwise. One term only filters the keyword list. Several terms intersect, per
    ''' term, the law and section pairs indexed under any matching keyword, then limit the list to
    ''' matching keywords found in those pairs and load the pairs into dgv1. Empty text clears the
    ''' keyword filter and the stored query.
    ''' </summary>
    Private Sub filterWord()
        v_ignoreListSelect = True


        DisplayHtml(" ", wb1)

        ' Rows shown for the previous keyword are cleared before the new filter applies.
        Dim l_dtR As DataTable = dgv1.DataSource

        If l_dtR IsNot Nothing Then
            l_dtR.Clear()
        End If


        ' With no wildcard, like works as an exact match; with "%" on both sides, "tax" also
        ' matches "surtax" and "taxation".
        Dim l_LK As String = IIf(chkIsWordHoly.Checked, "", "%")

        Dim l_joinLaw As String = ""

        If txtFilter.Text.Trim.Equals("") Then
            v_dtKeyword.DefaultView.RowFilter = ""
            v_filterLawComposite = ""
        Else
            Dim l_As() As String = Split(txtFilter.Text, "+")

            Dim l_strSel As String = ""
            Dim l_selIndex As Integer = 0
            For Each l_w As String In l_As
                If sd(l_w).ToString.Trim.Equals("") Then

                Else
                    l_selIndex += 1
                    Dim l_wSql As String = Replace(sd(l_w).ToString.Trim, "'", "''")
                    Dim l_wPerSql As String = Replace(getContentPersian(sd(l_w).ToString.Trim), "'", "''")
                    If l_strSel.Equals("") Then


                        l_strSel = " (caption like '" & l_LK & l_wSql & l_LK & "' OR caption like '" & l_LK & l_wPerSql & l_LK & "') "
                        ' l_joinLaw grows into "pairs for term 1 INTERSECT pairs for term 2 ...",
                        ' so a pair remains only when it holds a keyword for every term.
                        l_joinLaw = " select distinct f_lwlawid,f_lwsectionid from lwlawindex where f_lwkeywordid in ( SELECT ID FROM LWKeyword where caption like '" & l_LK & l_wSql & l_LK & "' OR caption like '" & l_LK & l_wPerSql & l_LK & "' ) " & vbCrLf

                    Else
                        ' The keyword condition is an OR across terms, while the pair condition in
                        ' l_joinLaw is an INTERSECT.
                        l_strSel &= " OR (caption like '" & l_LK & l_wSql & l_LK & "' OR caption like '" & l_LK & l_wPerSql & l_LK & "') "
                        l_joinLaw &= " INTERSECT " & vbCrLf
                        l_joinLaw &= " select  f_lwlawid,f_lwsectionid from lwlawindex where f_lwkeywordid in ( SELECT ID FROM LWKeyword where caption like '" & l_LK & l_wSql & l_LK & "' OR caption like '" & l_LK & l_wPerSql & l_LK & "' ) " & vbCrLf
                    End If

                End If
            Next

            ' A text of only "+" signs leaves l_strSel empty, so the keyword filter is cleared.
            If l_selIndex <= 1 Then
                v_dtKeyword.DefaultView.RowFilter = l_strSel
                v_filterLawComposite = ""
            End If

            If l_selIndex > 1 Then


                Dim l_joinWord As New Text.StringBuilder("")
                Dim l_row As DataRow
                ' Keyword ids that match any term and occur in at least one pair surviving the
                ' intersection.
                Dim l_idRows As DataTable = getDT("select distinct f_lwkeywordid id from lwlawindex li inner join ( " & l_joinLaw & ") lli on li.f_lwlawid=lli.f_lwlawid and li.f_lwsectionid=lli.f_lwsectionid and (f_lwkeywordid in ( SELECT ID FROM LWKeyword where " & l_strSel & " ) )")
                For Each l_row In l_idRows.Rows
                    If l_row.Item("id").ToString.Trim.Equals("") Then

                    Else
                        l_joinWord.Append(l_row.Item("id").ToString.Trim & ",")
                    End If
                Next
                ' The trailing 0 closes the comma list, giving "id in (0)" when no id was found.
                l_joinWord.Append("0")

                If l_idRows Is Nothing Then
                    v_dtKeyword.DefaultView.RowFilter = " id=-1"
                    Exit Sub
                End If
                v_dtKeyword.DefaultView.RowFilter = "id in (" & l_joinWord.ToString & ")"
                l_joinWord.Clear()
                l_joinWord = Nothing
                ' Keep the text " from lwlaw l inner join ( " unchanged:
                ' chkKeyword_SelectedIndexChanged finds it by exact match to add the selected
                ' keyword's pairs.
                v_filterLawComposite = " select   l.id, l.caption c ,'' s, ls.id lid,ls.TextOrder t,ls.FULLPATH p,  ls.StateNo sn,l.lawno,l.sno  from lwlaw l inner join ( " & l_joinLaw & ")  li on li.f_lwlawid=l.id and l.ISLAW<>0 left   join lwsection ls on l.id=ls.F_lwlawid and ls.id=li.f_lwsectionid "

                Dim l_dtL As DataTable = getDT(v_filterLawComposite)

                l_dtL.DefaultView.Sort = "sno ASC , t ASC,  sn DESC "
                l_dtL.DefaultView.AllowNew = False
                l_dtL.DefaultView.AllowDelete = False
                Dim l_cnt As Integer = l_dtL.Rows.Count
                setFormCapCNT(Me, v_capForm, l_cnt, l_cnt)
                v_currentRowIndex = -1
                v_ignoreCellChange = True
                dgv1.DataSource = l_dtL
                v_ignoreCellChange = False


            End If

        End If

        v_ignoreListSelect = False
    End Sub


    ''' <summary>
    ''' Multi-term keyword filter that always matches terms as substrings. For several terms it runs
    ''' the intersected pair query and splits the result into title-level pairs and pairs with a
    ''' section. From these it builds explicit id lists for both the keyword list and
    ''' v_filterLawComposite, whose columns here are named caption, lwsecid, TextOrder and StateNo.
    ''' </summary>
    Private Sub filterWord1()
        v_ignoreListSelect = True


        DisplayHtml(" ", wb1)

        Dim l_dtR As DataTable = dgv1.DataSource

        If l_dtR IsNot Nothing Then
            l_dtR.Clear()
        End If


        Dim l_joinLaw As String = ""

        If txtFilter.Text.Trim.Equals("") Then
            v_dtKeyword.DefaultView.RowFilter = ""
            v_filterLawComposite = ""
        Else
            Dim l_As() As String = Split(txtFilter.Text, "+")

            Dim l_strSel As String = ""
            Dim l_selIndex As Integer = 0
            For Each l_w As String In l_As
                If sd(l_w).ToString.Trim.Equals("") Then

                Else
                    l_selIndex += 1
                    Dim l_wSql As String = Replace(sd(l_w).ToString.Trim, "'", "''")
                    Dim l_wPerSql As String = Replace(getContentPersian(sd(l_w).ToString.Trim), "'", "''")
                    If l_strSel.Equals("") Then

                        l_strSel = " (caption like '%" & l_wSql & "%' OR caption like '%" & l_wPerSql & "%') "
                        l_joinLaw = " select distinct f_lwlawid,f_lwsectionid from lwlawindex where f_lwkeywordid in ( SELECT ID FROM LWKeyword where caption like '%" & l_wSql & "%' OR caption like '%" & l_wPerSql & "%' ) " & vbCrLf

                    Else

                        l_strSel &= " OR (caption like '%" & l_wSql & "%' OR caption like '%" & l_wPerSql & "%') "


                        l_joinLaw &= " INTERSECT " & vbCrLf
                        l_joinLaw &= " select  distinct  f_lwlawid,f_lwsectionid from lwlawindex where f_lwkeywordid in ( SELECT ID FROM LWKeyword where caption like '%" & l_wSql & "%' OR caption like '%" & l_wPerSql & "%' ) " & vbCrLf
                    End If

                End If
            Next

            ' Unlike filterWord, the list is filtered by the terms first, and the visible ids are
            ' then collected into l_joinWord.
            v_dtKeyword.DefaultView.RowFilter = l_strSel
            If l_selIndex <= 1 Then
                v_filterLawComposite = ""
            End If

            If l_selIndex > 1 Then


                Dim l_joinWord As New Text.StringBuilder("")
                Dim l_rowView As DataRowView
                For Each l_rowView In v_dtKeyword.DefaultView

                    If l_rowView.Item("id").ToString.Trim.Equals("") Then

                    Else
                        l_joinWord.Append(l_rowView.Item("id").ToString.Trim & ",")
                    End If
                Next
                l_joinWord.Append("0")

                Dim l_dtJR As DataTable = getDT(l_joinLaw)
                Dim l_oneSelW As String = ""

                Dim l_joinRowLaw As New Text.StringBuilder("")
                Dim l_joinRowSec As New Text.StringBuilder("")
                Dim l_joinLawIDS As New Text.StringBuilder("")

                For Each l_row As DataRow In l_dtJR.Rows
                    ' A section id that reads as null, blank or 0 marks a title-level pair,
                    ' matched by law id with a null section; the others feed the section id and
                    ' law id lists.
                    If Not (Not sd(l_row.Item("f_lwsectionid")).ToString.ToLower.Trim.Equals("null") AndAlso
                        Not sd(l_row.Item("f_lwsectionid")).ToString.ToLower.Trim.Equals("")) OrElse l_row.Item("f_lwsectionid") = 0 Then

                        If l_oneSelW.Equals("") Then
                            l_oneSelW = " (f_lwlawid=" & l_row.Item("f_lwlawid").ToString.Trim & " and f_lwsectionid is null ) "
                        Else

                            ' l_oneSelW holds only the latest clause; l_joinRowLaw accumulates
                            ' them, the first without a leading OR.
                            l_oneSelW = " OR (f_lwlawid=" & l_row.Item("f_lwlawid").ToString.Trim & " and f_lwsectionid is null ) "

                        End If
                        l_joinRowLaw.Append(l_oneSelW)
                    Else

                        If l_joinRowSec.Length = 0 Then
                            l_joinRowSec.Append(l_row.Item("f_lwsectionid"))
                        Else
                            l_joinRowSec.Append("," & l_row.Item("f_lwsectionid"))
                        End If

                        ' Each law id carries a trailing comma, closed by the "0" appended in the
                        ' queries below.
                        l_joinLawIDS.Append(l_row.Item("f_lwlawid") & ",")

                    End If
                Next

                ' Stays Nothing when the intersection gave no rows, and the list is then emptied
                ' with id=-1.
                Dim l_idRows As DataTable = Nothing
                If l_joinLawIDS.Length > 0 Then


                    If l_oneSelW.Equals("") Then

                        l_idRows = getDT("select distinct f_lwkeywordid from lwlawindex where f_lwlawid in (" & l_joinLawIDS.ToString & "0) and f_lwsectionid in (" & l_joinRowSec.ToString & ") and f_lwkeywordid in (" & l_joinWord.ToString & ") ")
                        v_filterLawComposite = " select distinct l.id, l.caption ,ls.sectiontext, ls.id lwsecid,ls.TextOrder ,ls.FULLPATH, " & " ls.StateNo ,l.lawno,l.sno " & " from lwlaw l inner join lwlawindex li on li.f_lwlawid=l.id   AND " & " li.f_lwlawid in (" & l_joinLawIDS.ToString & "0) and li.f_lwsectionid in (" & l_joinRowSec.ToString & ") " & " left   join lwsection ls on l.id=ls.F_lwlawid and ls.id=li.f_lwsectionid "

                    Else
                        l_idRows = getDT("select distinct f_lwkeywordid from lwlawindex where ( (f_lwlawid in (" & l_joinLawIDS.ToString & "0) " & " and f_lwsectionid in (" & l_joinRowSec.ToString & ") )" & " " & " OR (" & l_joinRowLaw.ToString & ") ) and f_lwkeywordid in (" & l_joinWord.ToString & ") ")
                        v_filterLawComposite = " select  distinct l.id, l.caption ,ls.sectiontext, ls.id lwsecid,ls.TextOrder ,ls.FULLPATH, " & " ls.StateNo ,l.lawno,l.sno " & " from lwlaw l inner join lwlawindex li on li.f_lwlawid=l.id   AND " & " ( (li.f_lwlawid in (" & l_joinLawIDS.ToString & "0) " & " and li.f_lwsectionid in (" & l_joinRowSec.ToString & ") )" & " " & " OR (" & MReplace(l_joinRowLaw.ToString, "f_lwlawid=", "li.f_lwlawid=") & ") ) " & " left   join lwsection ls on l.id=ls.F_lwlawid and ls.id=li.f_lwsectionid "
                    End If

                Else
                    If Not l_oneSelW.Equals("") Then
                        l_idRows = getDT("select distinct f_lwkeywordid from lwlawindex where (" & l_joinRowLaw.ToString & ") AND f_lwkeywordid in (" & l_joinWord.ToString & ") ")
                        v_filterLawComposite = " select  distinct l.id, l.caption ,ls.sectiontext, ls.id lwsecid,ls.TextOrder ,ls.FULLPATH, " & " ls.StateNo ,l.lawno,l.sno " & " from lwlaw l inner join lwlawindex li on li.f_lwlawid=l.id  " & "  AND (" & MReplace(l_joinRowLaw.ToString, "f_lwlawid=", "li.f_lwlawid=") & ") " & " left   join lwsection ls on l.id=ls.F_lwlawid and ls.id=li.f_lwsectionid "
                    End If
                End If

                If l_idRows Is Nothing Then
                    v_dtKeyword.DefaultView.RowFilter = " id=-1"
                    Exit Sub
                End If


                l_joinWord.Clear()

                For Each l_row As DataRow In l_idRows.Rows
                    l_joinWord.Append(l_row.Item("f_lwkeywordid").ToString.Trim & ",")
                Next

                ' The keyword list shows only ids found in the surviving pairs.
                v_dtKeyword.DefaultView.RowFilter = " id in (" & l_joinWord.ToString & "0)"
                Dim l_dtL As DataTable = getDT(v_filterLawComposite)

                l_dtL.DefaultView.Sort = "sno ASC , TextOrder ASC,  StateNo DESC "
                l_dtL.DefaultView.AllowNew = False
                l_dtL.DefaultView.AllowDelete = False
                Dim l_cnt As Integer = l_dtL.Rows.Count
                setFormCapCNT(Me, v_capForm, l_cnt, l_cnt)
                v_currentRowIndex = -1
                v_ignoreCellChange = True
                dgv1.DataSource = l_dtL
                v_ignoreCellChange = False
            End If
        End If


        v_ignoreListSelect = False
    End Sub

    ''' <summary>
    ''' Shows the clicked row in summary mode.
    ''' </summary>
    Private Sub dgv1_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv1.CellClick

        If v_ignoreCellChange Then
            Exit Sub
        End If

        showContentText(e.RowIndex)
    End Sub
    ''' <summary>
    ''' Fills lwkeyword.cntrepeat, for keywords where it is null or 0, with the number of keywords
    ''' whose caption contains this caption in its raw or getContentPersian form, itself included.
    ''' With "tax", "surtax" and "taxation" stored, "tax" gets 3. Updates go out in transactions of
    ''' 100, with a caption update every 50 rows.
    ''' </summary>
    Private Sub cntMenu1_WordRepeatCNT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMenu1_WordRepeatCNT.Click


        Dim l_dtALL As DataTable = getDT("select id , caption from lwkeyword ")
        Dim l_dtNoCNT As DataTable = getDT("select id , caption from lwkeyword where isnull(cntrepeat,0)=0")

        Dim l_sqlBuk As New Text.StringBuilder("")

        Dim l_currecCNT As Integer = 0
        Dim l_MaxCNT As Integer = l_dtNoCNT.Rows.Count

        l_sqlBuk.Append(" BEGIN TRANSACTION " & vbCrLf)
        For Each l_row As DataRow In l_dtNoCNT.Rows
            Try

                If sd(l_row.Item("id")).ToString.Trim.Equals("") Then

                Else
                    ' The count is taken in memory over all keywords, not by a database query.
                    l_dtALL.DefaultView.RowFilter = "caption like '%" & Replace(l_row.Item("caption").ToString.Trim, "'", "''") & "%' OR caption like '%" & Replace(getContentPersian(l_row.Item("caption").ToString.Trim), "'", "''") & "%'"
                    l_sqlBuk.Append(" update lwkeyword set cntrepeat=" & l_dtALL.DefaultView.Count.ToString.Trim & " where id=" & l_row.Item("id").ToString.Trim & vbCrLf)
                End If
            Catch ex As Exception
                showErrorMSG(ex, "WordRepeatCNT err!!")
            End Try


            l_currecCNT += 1
            ' A batch in which a row threw still commits the rows that were built; a failed send
            ' is shown and a new transaction starts.
            If l_currecCNT Mod 100 = 0 Then
                l_sqlBuk.Append(" COMMIT TRANSACTION " & vbCrLf)
                Try

                    SQLExecCMD(l_sqlBuk.ToString)

                Catch ex As Exception
                    showErrorMSG(ex, "WordRepeatCNT update err!!")
                End Try
                l_sqlBuk.Clear()
                l_sqlBuk.Append(" BEGIN TRANSACTION " & vbCrLf)
            End If
            If l_currecCNT Mod 50 = 0 Then
                setFormCapCNT(Me, v_capForm, l_currecCNT, l_MaxCNT)
            End If
        Next
        setFormCapCNT(Me, v_capForm, l_currecCNT, l_MaxCNT)
        ' Commits whatever is left after the last full batch of 100.
        l_sqlBuk.Append(" COMMIT TRANSACTION " & vbCrLf)
        SQLExecCMD(l_sqlBuk.ToString)
        l_sqlBuk.Clear()
        l_sqlBuk = Nothing

    End Sub

    ''' <summary>
    ''' Fills cmbPlan with the plan tree. The "id=-1" query only supplies an empty id and caption
    ''' table for getPlanTree to fill. The flag is cleared before the selection is set, so choosing
    ''' the first plan loads its keywords.
    ''' </summary>
    Private Sub setComboPlan()

        v_ignorePlanChanged = True

        WaitCursor(Me)
        Try
            Dim l_dt As DataTable = getSQLiteNahadDT("select id , caption from lwplan where id=-1")

            getPlanTree(Nothing, l_dt, "")
            setCombo(cmbPlan, l_dt, "caption", "id")

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "خطا در پر کردن کومبو کدهاي موضوعي(پلان)")
        End Try

        DefCursor(Me)
        v_ignorePlanChanged = False

        ' Resetting to -1 first makes the move to index 0 a real change, so the handler runs even
        ' when 0 was already selected.
        cmbPlan.SelectedIndex = -1
        If cmbPlan.Items.Count > 0 Then cmbPlan.SelectedIndex = 0

    End Sub


    ''' <summary>
    ''' Adds plans to a_dtRet depth-first. The top call, with a_dt Nothing, loads the allowed plans
    ''' and walks the lowest planlevel from 1 to 20 that has rows. Each row's caption is its own
    ''' caption followed by "-" and its parent's caption chain, and its children are added by
    ''' recursion before the row itself. A root "A" with child "B" and grandchild "C" gives rows
    ''' "C-B-A", "B-A" and "A"; elsewhere, Split on "-" takes the first part as the plan's own
    ''' caption.
    ''' </summary>
    Private Sub getPlanTree(ByVal a_dt As DataTable, ByRef a_dtRet As DataTable, ByVal a_parentCap As String)
        Application.DoEvents()
        Dim l_dt As DataTable = a_dt

        If a_dt Is Nothing Then
            ' The top call reads only plans allowed by NORVEVIAUserCurr.getPlanWC; an empty clause
            ' reads all plans.
            Dim l_PlanWC As String = NORVEVIAUserCurr.getPlanWC()
            If Not l_PlanWC.Trim.Equals("") Then
                l_PlanWC = " where id in " & l_PlanWC
            End If
            l_dt = getDT("select id,caption,planlevel,f_parentid,hierarchy,ordno from lwPlan " & l_PlanWC & " order by planlevel,ordno")
        End If

        ' Children are filtered on a copy so the RowFilter set on it does not change the view the
        ' loop below is walking.
        Dim l_dtChild As DataTable = l_dt.Copy

        Dim l_rowf As DataRow
        If a_dt Is Nothing Then

            ' If no level from 1 to 20 has rows, the filter stays on level 20 and nothing is
            ' added.
            For l_index = 1 To 20
                l_dt.DefaultView.RowFilter = "planlevel=" & l_index.ToString.Trim

                If l_dt.DefaultView.Count > 0 Then
                    Exit For
                End If
            Next

        End If

        For Each l_rowView As DataRowView In l_dt.DefaultView
            l_rowf = a_dtRet.NewRow
            l_rowf.Item("id") = l_rowView.Item("id")
            If a_parentCap.Trim.Equals("") Then
                l_rowf.Item("caption") = l_rowView.Item("caption")
            Else
                l_rowf.Item("caption") = l_rowView.Item("caption") & "-" & a_parentCap
            End If
            l_dtChild.DefaultView.RowFilter = "f_parentid=" & l_rowView.Item("id").ToString.Trim

            If l_dtChild.DefaultView.Count > 0 Then
                getPlanTree(l_dtChild, a_dtRet, l_rowf.Item("caption").ToString.Trim)
            End If
            l_rowf.EndEdit()
            a_dtRet.Rows.Add(l_rowf)
        Next

    End Sub


    Private Sub cmbPlan_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPlan.SelectedIndexChanged

        If v_ignorePlanChanged Then
            Exit Sub
        End If

        If cmbPlan.SelectedItem Is Nothing OrElse cmbPlan.SelectedIndex < 0 Then
            Exit Sub
        End If

        fetchPlanKeyword()

    End Sub

    ''' <summary>
    ''' Loads the plan's keywords into dgvPlanKey. The left join keeps MMKeyword rows whose keyword
    ''' is gone, with a null caption. applyHighlightAll reads caption and loadPlanWord reads
    ''' f_lwkeywordid from this grid.
    ''' </summary>
    Private Sub fetchPlanKeyword()

        Dim l_dtPlan As DataTable = getDT("select lk.caption,k.id,k.f_lwkeywordid from MMKeyword k left join lwkeyword lk on lk.id=k.f_lwkeywordid  where k.f_lwplanid=" & sd(cmbPlan.SelectedValue).ToString.Trim)
        l_dtPlan.DefaultView.AllowDelete = False
        l_dtPlan.DefaultView.AllowNew = False
        dgvPlanKey.DataSource = l_dtPlan

    End Sub

    ''' <summary>
    ''' Double-clicking a plan keyword copies its caption into txtFilter and runs the filter,
    ''' matching as a substring unless whole-word is checked.
    ''' </summary>
    Private Sub dgvPlanKey_CellContentDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPlanKey.CellContentDoubleClick
        If dgvPlanKey.DataSource Is Nothing Then
            Exit Sub
        End If
        If e.RowIndex < 0 Then
            Exit Sub
        End If

        Dim l_dt As DataTable = dgvPlanKey.DataSource
        txtFilter.Text = sd(l_dt.DefaultView.Item(e.RowIndex).Item("caption"))
        filterWord()

    End Sub

    ''' <summary>
    ''' Names the menu items after the selected keyword and the plan's own caption, the part before
    ''' the first "-", because getPlanTree appends ancestor captions after a "-".
    ''' </summary>
    Private Sub cntMenu1_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cntMenu1.Opening
        If chkKeyword.SelectedItem Is Nothing OrElse cmbPlan.SelectedItem Is Nothing Then
            Exit Sub
        End If
        cntMenu1_AddKey.Text = "اضافه کردن واژه " & ChrW(34) & sd(chkKeyword.SelectedItem("caption")) & ChrW(34) & " به پلان " & Split(cmbPlan.SelectedItem("caption"), "-")(0)
        cntMenu1_LoadPlanKeyword.Text = " نمايش واژگان پلان " & ChrW(34) & Split(cmbPlan.SelectedItem("caption"), "-")(0) & ChrW(34)
        cntMenu1_AddPlan1ToAllOfKeywordRes.Text = " اختصاص پلان " & ChrW(34) & Split(cmbPlan.SelectedItem("caption"), "-")(0) & ChrW(34) & " بعنوان کد اصلي تمامي احکام مرتبط با واژه " & ChrW(34) & sd(chkKeyword.SelectedItem("caption")) & ChrW(34)
        cntMenu1_AddPlan2ToAllOfKeywordRes.Text = " اختصاص پلان " & ChrW(34) & Split(cmbPlan.SelectedItem("caption"), "-")(0) & ChrW(34) & " بعنوان کد فرعي تمامي احکام مرتبط با واژه " & ChrW(34) & sd(chkKeyword.SelectedItem("caption")) & ChrW(34)

    End Sub

    Private Sub cntMenu1_AddKey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMenu1_AddKey.Click
        WaitCursor(Me)
        Try
            AddKey2Plan()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "خطا در اضافه کردن کليدواژه")
        End Try
        DefCursor(Me)
    End Sub

    ''' <summary>
    ''' Links the selected keyword to the selected plan in MMKeyword, storing the getContentPersian
    ''' caption with OrderNo 1, then reloads the plan's keywords. An existing link for the same plan
    ''' and keyword shows a message and inserts nothing.
    ''' </summary>
    Private Sub AddKey2Plan()
        If chkKeyword.SelectedItem Is Nothing OrElse cmbPlan.SelectedItem Is Nothing Then
            Exit Sub
        End If
        Dim l_caption As String = sd(chkKeyword.SelectedItem("caption"))
        Dim l_cptper As String = getContentPersian(l_caption).Trim
        Dim l_keyID As String = sd(chkKeyword.SelectedItem("id")).ToString.Trim

        If l_caption.Trim.Equals("") Then
            Exit Sub
        End If

        If getDT("select isnull(count(isnull(id,0)),0) from  MMKeyword where f_lwplanid=" & sd(cmbPlan.SelectedValue).ToString.Trim & " AND f_lwkeywordid=" & l_keyID).Rows(0).Item(0) > 0 Then
            MsgBox("کليد واژه " & vbCrLf & l_caption & vbCrLf & "تکراريست", MsgBoxStyle.Critical, "اطلاعت تکراريست")
            Exit Sub
        End If

        SQLExecCMD("insert into MMKeyword (Caption,OrderNo,f_lwplanid,f_lwkeywordid) values('" & Replace(l_cptper, "'", "''") & "',1," & sd(cmbPlan.SelectedValue).ToString.Trim & "," & l_keyID & ")")

        fetchPlanKeyword()

    End Sub

    Private Sub cntApproved_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cntApproved.Opening
        If cmbPlan.SelectedItem Is Nothing OrElse dgv1.DataSource Is Nothing Then
            Exit Sub
        End If
        If dgv1.CurrentCell Is Nothing Then
            Exit Sub
        End If

        cntApproved_AddPlanPrimary.Text = "اختصاص پلان " & ChrW(34) & Split(cmbPlan.SelectedItem("caption"), "-")(0) & ChrW(34) & " بعنوان کد اصلي اين حکم"
        cntApproved_AddPlanSecondary.Text = "اختصاص پلان " & ChrW(34) & Split(cmbPlan.SelectedItem("caption"), "-")(0) & ChrW(34) & " بعنوان کد فرعي اين حکم"

    End Sub

    ''' <summary>
    ''' One handler for both items; insertPlan(Object) tells them apart by sender.
    ''' </summary>
    Private Sub cntApproved_AddPlanPrimary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntApproved_AddPlanPrimary.Click, cntApproved_AddPlanSecondary.Click
        insertPlan(sender)
    End Sub


    ''' <summary>
    ''' Assigns the selected plan to the section of the current dgv1 row through
    ''' NORVEVIATanghihCommon.insertPlan, as primary or secondary, marks the cell yellow and reports
    ''' the result. The row's lid is passed as it is, even when blank.
    ''' </summary>
    Private Sub insertPlan(ByVal a_isPrimaryPlan As Boolean)
        Dim l_strPurpose As String = Me.Name & ".insertPlan" & IIf(a_isPrimaryPlan, "1.", "2.")
        Dim l_PlgCod As String = ""
        Dim l_capPlan As String = ""

        Try

            If cmbPlan.DataSource Is Nothing OrElse cmbPlan.SelectedItem Is Nothing Then
                Exit Sub
            End If

            If cmbPlan.SelectedValue Is Nothing Then
                Exit Sub
            End If

            Dim l_dt As DataTable = dgv1.DataSource
            Dim l_lwSecidtxt As String = sd(l_dt.DefaultView.Item(dgv1.CurrentCell.RowIndex).Item("lid"))
            l_capPlan = sd(l_dt.DefaultView.Item(dgv1.CurrentCell.RowIndex).Item("p"))
            NORVEVIATanghihCommon.insertPlan(cmbPlan.SelectedValue, l_lwSecidtxt, a_isPrimaryPlan, "", l_strPurpose, False)
            dgv1.CurrentCell.Style.BackColor = Color.Yellow
            l_PlgCod = Split(sd(cmbPlan.SelectedItem("caption")), "-")(0).Trim

            MsgBox("ثبت و اختصاص کد " & IIf(a_isPrimaryPlan, " اصلي ", " فرعي ") & l_PlgCod & " به " & vbCrLf & l_capPlan & vbCrLf & "با موفقيت انجام شد", MsgBoxStyle.Information, "موفقيت در اختصاص کد " & IIf(a_isPrimaryPlan, " اصلي ", " فرعي "))
        Catch ex As Exception
            MsgBox("خطا در ثبت و اختصاص کد " & IIf(a_isPrimaryPlan, " اصلي ", " فرعي ") & l_PlgCod & " به " & vbCrLf & l_capPlan & vbCrLf & ex.Message, MsgBoxStyle.Critical, "خطا در اختصاص کد " & IIf(a_isPrimaryPlan, " اصلي ", " فرعي "))
        End Try
    End Sub

    ''' <summary>
    ''' Checks that a plan and a current cell exist, then calls the Boolean overload with True only
    ''' for the primary menu item.
    ''' </summary>
    Private Sub insertPlan(ByVal a_sender As Object)
        If cmbPlan.SelectedItem Is Nothing OrElse dgv1.DataSource Is Nothing Then
            Exit Sub
        End If
        If dgv1.CurrentCell Is Nothing Then
            Exit Sub
        End If
        insertPlan(a_sender Is cntApproved_AddPlanPrimary)

    End Sub

    Private Sub cntApproved_AddFav_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntApproved_AddFav.Click
        add2Fav()
    End Sub


    ''' <summary>
    ''' Opens frmFav with the selected dgv1 rows as comma-wrapped id lists. Rows of law 12 section
    ''' 40 and law 15 without a section give ",12,15," and ",40,-1,", where -1 marks a title-only
    ''' row.
    ''' </summary>
    Private Sub add2Fav()
        If dgv1.SelectedCells Is Nothing Then
            Exit Sub
        End If

        Dim l_dt As DataTable = dgv1.DataSource
        Dim l_lawid As String = ","
        Dim l_lwsectionid As String = ","

        If l_dt IsNot Nothing Then
            For Each l_row As DataGridViewRow In dgv1.SelectedRows
                l_lawid &= l_dt.DefaultView.Item(l_row.Index).Item("id").ToString.Trim & ","
                If Not sd(l_dt.DefaultView.Item(l_row.Index).Item("lid")).ToString.Trim.Equals("") AndAlso
                        Not IsDBNull(l_dt.DefaultView.Item(l_row.Index).Item("lid")) Then
                    l_lwsectionid &= l_dt.DefaultView.Item(l_row.Index).Item("lid").ToString.Trim & ","
                Else
                    l_lwsectionid &= "-1,"
                End If
            Next
        End If

        ' With no whole rows selected, the current cell's row is used; in this case a blank
        ' section adds nothing instead of -1.
        If l_lawid.Trim.Equals(",") AndAlso
            l_lwsectionid.Trim.Equals(",") AndAlso
            Not dgv1.CurrentCell Is Nothing AndAlso
             dgv1.CurrentCell.RowIndex > -1 Then

            Dim l_rowIndex As Integer = dgv1.CurrentCell.RowIndex

            l_lawid &= l_dt.DefaultView.Item(l_rowIndex).Item("id").ToString.Trim & ","
            If Not sd(l_dt.DefaultView.Item(l_rowIndex).Item("lid")).ToString.Trim.Equals("") AndAlso
                    Not IsDBNull(l_dt.DefaultView.Item(l_rowIndex).Item("lid")) Then
                l_lwsectionid &= l_dt.DefaultView.Item(l_rowIndex).Item("lid").ToString.Trim & ","
            End If
        End If

        If l_lawid.Trim.Equals(",") AndAlso
         l_lwsectionid.Trim.Equals(",") Then
            MsgBox("هيچ آيتمي براي اضافه به سبد انتخاب نشده است!", MsgBoxStyle.Critical, "عدم انتخاب صحيح!")
            Exit Sub
        End If
        Dim l_frm As New frmFav
        l_frm.MdiParent = Me.MdiParent
        l_frm.v_lwlawids = ""
        l_frm.v_lwlawsectionids = ""

        l_frm.txtCaption.Tag = l_lawid
        l_frm.txtDesc1.Tag = l_lwsectionid
        ' The favorites form gets the current plan id, or "0" when none is selected.
        l_frm.v_lwPlanId = getPlanCurrID()

        l_frm.Show()

    End Sub

    Private Function getPlanCurrID() As String
        If cmbPlan.SelectedValue Is Nothing OrElse
            sd(cmbPlan.SelectedValue).ToString.Trim.Equals("") Then
            Return "0"
        Else
            Return sd(cmbPlan.SelectedValue).ToString.Trim
        End If
    End Function

    Private Sub cntApproved_Note_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntApproved_Note.Click
        AddNote2LawSec()
    End Sub
    ''' <summary>
    ''' Opens frmNote modally for the current dgv1 row. It shows the section path and, when the row
    ''' has a section, that section's text read from lwsectionf; the law and section ids are handed
    ''' to the form.
    ''' </summary>
    Private Sub AddNote2LawSec()
        If dgv1.CurrentCell Is Nothing Then
            Exit Sub
        End If

        Dim l_row As Integer = dgv1.CurrentCell.RowIndex
        Dim l_dt As DataTable = dgv1.DataSource
        If l_row < 0 OrElse l_dt Is Nothing Then
            Exit Sub
        End If

        Dim l_fm As New frmNote
        l_fm.Text = "يادداشت " & l_dt.DefaultView.Item(l_row).Item("c")
        Dim l_lwSecId As String = sd(l_dt.DefaultView.Item(l_row).Item("lid")).ToString.Trim
        Dim l_secTxt As String = ""
        Dim l_dtSecTxt As DataTable
        If Not l_lwSecId.Trim.Equals("") Then

            l_dtSecTxt = getDT("select sectiontext from lwsectionf where id=" & l_lwSecId, Name & ".AddNote2LawSec.getSecTxt.ID." & l_lwSecId)
            If l_dtSecTxt IsNot Nothing AndAlso l_dtSecTxt.Rows.Count > 0 Then
                l_secTxt = sd(l_dtSecTxt.Rows(0).Item("sectiontext"))
            End If
        End If

        ' Without a section id, only the path paragraph is shown.
        Dim l_html As String = "<p dir=""rtl"" style=""color:black""> " & sd(l_dt.DefaultView.Item(l_row).Item("p")) & IIf(l_lwSecId.Equals(""), "", "<br>" & l_secTxt & "</br>") & "</p>"

        DisplayHtml(l_html, l_fm.wb1)
        If l_fm.wb1.DocumentText.Trim.Equals("") Then
            DisplayHtml("<p dir=""rtl"">خـــــــالـــــــي</p>", l_fm.wb1)
        End If
        l_fm.v_lawId = l_dt.DefaultView.Item(l_row).Item("id").ToString.Trim
        l_fm.v_secId = l_dt.DefaultView.Item(l_row).Item("lid").ToString.Trim
        l_fm.ShowDialog()
    End Sub


    ''' <summary>
    ''' Shows the whole law for the current row, reading lwsection when a_isLastMatn is True and
    ''' lwsectionf when it is False. Errors are shown and the cursor is restored.
    ''' </summary>
    Private Sub showBodyMatn(Optional ByVal a_isLastMatn As Boolean = True)
        If dgv1.CurrentCell Is Nothing Then
            Exit Sub
        End If
        WaitCursor(Me)
        Try
            showContentText(dgv1.CurrentCell.RowIndex, True, a_isLastMatn)
        Catch ex As Exception
            showErrorMSG(ex, "showBodyMatn err!!")
        End Try
        DefCursor(Me)
    End Sub
    Private Sub cntApproved_viewBodyCompleteFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntApproved_viewBodyCompleteFirst.Click

        ' False selects the lwsectionf text in getBodyContent.
        showBodyMatn(False)

    End Sub

    Private Sub cntApproved_viewBodyCompleteLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntApproved_viewBodyCompleteLast.Click
        showBodyMatn()

    End Sub

    ''' <summary>
    ''' Clears the filter text and reloads the full keyword list. Clearing the text does not run
    ''' filterWord, so v_filterLawComposite keeps its value until the filter runs again.
    ''' </summary>
    Private Sub cntMenu1_LoadAllWord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMenu1_LoadAllWord.Click
        v_ignoreListSelect = True
        txtFilter.Text = ""
        loadWordAll()
        If Not v_dtKeyword Is Nothing Then
            v_dtKeyword.DefaultView.RowFilter = ""
        End If
        v_ignoreListSelect = False
    End Sub

    ''' <summary>
    ''' Clears the filter text and limits the list to the plan's keywords; v_filterLawComposite
    ''' keeps its value here too.
    ''' </summary>
    Private Sub cntMenu1_LoadPlanKeyword_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMenu1_LoadPlanKeyword.Click
        txtFilter.Text = ""
        loadPlanWord()
    End Sub

    Private Sub cntMenu1_AddPlan1ToAllOfKeywordRes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMenu1_AddPlan1ToAllOfKeywordRes.Click
        insertPlan2AllResualt(True)
    End Sub

    Private Sub cntMenu1_AddPlan2ToAllOfKeywordRes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMenu1_AddPlan2ToAllOfKeywordRes.Click
        insertPlan2AllResualt(False)
    End Sub
    ''' <summary>
    ''' Checks that a plan is selected, then assigns it to every entry of the current results under
    ''' a wait cursor; errors are shown in a message box.
    ''' </summary>
    Public Sub insertPlan2AllResualt(ByVal a_isPrimaryPlan As Boolean)
        If cmbPlan.SelectedItem Is Nothing OrElse
            cmbPlan.DataSource Is Nothing OrElse
            cmbPlan.SelectedItem Is Nothing Then
            Exit Sub
        End If

        If cmbPlan.SelectedValue Is Nothing Then
            Exit Sub
        End If
        WaitCursor(Me)

        Try
            insertPlan2AllResualt(cmbPlan.SelectedValue.ToString.Trim, a_isPrimaryPlan)

        Catch ex As Exception

            MsgBox("خطا در ثبت کد" & IIf(a_isPrimaryPlan, " اصلي ", " فرعي ") & vbCrLf & ex.Message, MsgBoxStyle.Critical, "خطا در ثبت کد " & IIf(a_isPrimaryPlan, " اصلي ", " فرعي ") & " براي تمامي رکوردها")

        End Try
        DefCursor(Me)
    End Sub

    ''' <summary>
    ''' Assigns plan a_planId, as primary (1) or secondary (2), to every result of the current view.
    ''' Without a multi-term filter it inserts straight from lwlawindex for the selected keyword:
    ''' entries with a section use that section, and title entries use their law's first section by
    ''' textorder. With a filter it inserts one row per dgv1 row. The user name gets a suffix
    ''' telling which path wrote the row.
    ''' </summary>
    Public Sub insertPlan2AllResualt(ByVal a_planId As String, ByVal a_isPrimaryPlan As Boolean)
        Dim l_strPurpose As String = Me.Name & ".insertPlan2AllResualt." & IIf(a_isPrimaryPlan, "1.PlnId", "2.PlnId") & a_planId
        Dim l_PlgCod As String = ""

        Try
            If v_filterLawComposite.Equals("") Then
                SQLExecCMD(" insert into lwlawplan (f_lwplanid,f_lwlawsecid,sectext,username,planstate,recstate,regdate,regtime,istaghti) select " & a_planId.Trim & ",f_lwsectionid,'','" & g_UserCurr.usrname & ".Key'," & IIf(a_isPrimaryPlan, "1", "2") & "," & "0,'" & getDate() & "',CONVERT(time,SYSDATETIME()),0 from lwlawindex where f_lwkeywordid=" & chkKeyword.SelectedItem("id").ToString.Trim & " and isnull( f_lwsectionid,0)<>0", l_strPurpose & ".insertLawSec")
                ' Title-level entries, with a null or 0 section, take the first section of their
                ' law by textorder.
                SQLExecCMD(" insert into lwlawplan (f_lwplanid,f_lwlawsecid,sectext,username,planstate,recstate,regdate,regtime,istaghti) select " & a_planId.Trim & ",(select top 1 id from lwsection where lwsection.f_lwlawid=lwlawindex.f_lwlawid order by textorder),'','" & g_UserCurr.usrname & ".0Key'," & IIf(a_isPrimaryPlan, "1", "2") & "," & "0,'" & getDate() & "',CONVERT(time,SYSDATETIME()),0 from lwlawindex where f_lwkeywordid=" & chkKeyword.SelectedItem("id").ToString.Trim & " and isnull( f_lwsectionid,0)=0", l_strPurpose & ".insertLawSec.0")

            Else

                ' A copy is walked so changes to the grid's table during the loop do not affect
                ' it.
                Dim l_dt As DataTable = dgv1.DataSource.copy
                If l_dt Is Nothing Then
                    Exit Sub
                End If

                Dim l_sql As New Text.StringBuilder("")

                Dim l_cnt As Integer = 0
                Dim l_cntMax As Integer = l_dt.Rows.Count
                For Each l_r As DataRow In l_dt.Rows
                    l_cnt += 1

                    If sd(l_r.Item("lid")).ToString.Trim.Equals("") OrElse sd(l_r.Item("lid")).ToString.ToLower.Trim.Equals("null") Then
                        l_sql.AppendLine("insert into lwlawplan (f_lwplanid,f_lwlawsecid,username,planstate,recstate,sectext,regdate,regtime) values (" &
                                         a_planId.ToString.Trim & ",(select top 1 id from lwsection where f_lwlawid=" & l_r.Item("id").ToString.Trim & "  order by textorder),'" &
                                         g_UserCurr.usrname & ".0Key1'," & IIf(a_isPrimaryPlan, "1", "2") & "," &
                                         "0,'','" & g_UserCurr.getDateCurr & "',CONVERT(time,SYSDATETIME()) ) " & vbCrLf)
                    Else
                        l_sql.AppendLine("insert into lwlawplan (f_lwplanid,f_lwlawsecid,username,planstate,recstate,sectext,regdate,regtime) values (" &
                                        a_planId.ToString.Trim & "," & sd(l_r.Item("lid")).ToString.Trim & ",'" &
                                        g_UserCurr.usrname & ".Key1'," & IIf(a_isPrimaryPlan, "1", "2") & "," &
                                        "0,'','" & g_UserCurr.getDateCurr & "',CONVERT(time,SYSDATETIME()) ) " & vbCrLf)
                    End If

                    ' Inserts are sent every 50 rows without a transaction, so batches already
                    ' sent stay written if a later one fails; the catch only reports.
                    If l_cnt Mod 50 = 0 Then
                        SQLExecCMD(l_sql.ToString, l_strPurpose & ".cnt." & l_cnt.ToString.Trim & ".of." & l_cntMax.ToString.Trim)
                        l_sql.Clear()
                    End If
                    setFormCapCNT(Me, v_capForm, l_cnt, l_cntMax)
                Next
                SQLExecCMD(l_sql.ToString)
                l_sql.Clear()
                l_sql = Nothing
                setFormCapCNT(Me, v_capForm, l_cnt, l_cntMax)
            End If
            l_PlgCod = Split(sd(cmbPlan.SelectedItem("caption")), "-")(0).Trim

            MsgBox("ثبت و اختصاص کد " & IIf(a_isPrimaryPlan, " اصلي ", " فرعي ") & l_PlgCod & " به تمامي اطلاعات نمايش داده شده " & vbCrLf & "با موفقيت انجام شد", MsgBoxStyle.Information, "موفقيت در اختصاص کد " & IIf(a_isPrimaryPlan, " اصلي ", " فرعي "))
        Catch ex As Exception
            MsgBox("خطا در ثبت و اختصاص کد " & IIf(a_isPrimaryPlan, " اصلي ", " فرعي ") & l_PlgCod & " به تمامي اطلاعات نمايش داده شده " & vbCrLf & ex.Message, MsgBoxStyle.Critical, "خطا در اختصاص کد " & IIf(a_isPrimaryPlan, " اصلي ", " فرعي "))
        End Try
        ' Restores the caption after the progress display.
        Text = v_capForm

    End Sub
End Class
