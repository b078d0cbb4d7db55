Imports System.Text
Imports System.ComponentModel

Public Class frmNORVEVIAThesaurusEx

    Public Event Action(ByRef a_sender As Object, ByVal a_request As String)
    Public v_selected As String = ""
    ''' <summary>
    ''' Keyword list bound to chkKeyword with display column c and value id; filterWord and
    ''' loadPlanWord narrow it through its DefaultView.RowFilter, and each loadWordAll replaces it.
    ''' </summary>
    Private v_dtKeyword As DataTable
    Private v_dtBlackList As DataTable
    ''' <summary>
    ''' Reset by loadData to the caption of that moment; progress counts, the chosen keyword and
    ''' word counts are appended to this base text, so the caption does not keep growing.
    ''' </summary>
    Private v_capForm As String = Me.Text
    Private v_isCompleteHtmlLoad As Boolean = False
    ''' <summary>
    ''' Set while code rebinds or refilters chkKeyword, so chkKeyword_SelectedIndexChanged does not
    ''' query content for an item the user did not pick.
    ''' </summary>
    Private v_ignoreListSelect As Boolean = False
    ''' <summary>
    ''' Set while dgv1 gets a new data source; dgv1_CellClick and showContentText return at once
    ''' while it is on.
    ''' </summary>
    Private v_ignoreCellChange As Boolean = False
    ''' <summary>
    ''' Blocks cmbPlan_SelectedIndexChanged while setComboPlan fills the combo.
    ''' </summary>
    Private v_ignorePlanChanged As Boolean = False
    ''' <summary>
    ''' Row last drawn in wb1; showContentText skips a repeat click on it, and resetting it to -1
    ''' with each new table makes the next click redraw.
    ''' </summary>
    Private v_currentRowIndex As Integer = -1
    ''' <summary>
    ''' Error log shown in dgvRes during word processing; addErr2Grid fills its one column cap,
    ''' which loadData adds.
    ''' </summary>
    Private v_dtRes As New System.Data.DataTable("resualt1")


    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Must run once per form: a second call would add the cap column again, and Columns.Add throws
    ''' on a duplicate name, which init then reports. The word lists load before the plan combo,
    ''' whose filling ends by fetching the plan's keywords.
    ''' </summary>
    Private Sub loadData()
        v_dtRes.Columns.Add("cap", GetType(String))
        loadWordAll()
        loadBlackList()
        ' setComboPlan clears the flag itself before its last selection, so that selection still
        ' reaches cmbPlan_SelectedIndexChanged and fetchPlanKeyword runs; the flag here covers
        ' only the fill.
        v_ignorePlanChanged = True
        setComboPlan()
        v_ignorePlanChanged = False
        v_capForm = Me.Text

    End Sub
    ''' <summary>
    ''' Replaces v_dtKeyword with the table from getThesaurusExWordsDT, passing a_isgetRefresh
    ''' through, sorts it by c and rebinds chkKeyword. Rebinding moves the selection, so
    ''' v_ignoreListSelect is held meanwhile. Any RowFilter on the old table is lost with it, which
    ''' is why BtnRefreshWithForceFilter_Click calls filterWord afterwards.
    ''' </summary>
    Private Sub loadWordAll(Optional a_isgetRefresh As Boolean = False)
        v_ignoreListSelect = True
        ' The fourth argument is a fixed word when chkIsMaliat is checked and an empty string
        ' otherwise.
        v_dtKeyword = NORVEVIATanghihCommon.getThesaurusExWordsDT(Me.Name & ".loadThesaurusExWordAll.", a_isgetRefresh, False, IIf(chkIsMaliat.Checked, "مالیات", ""))
        v_dtKeyword.DefaultView.Sort = "c"
        chkKeyword.DataSource = v_dtKeyword
        chkKeyword.DisplayMember = "c"
        chkKeyword.ValueMember = "id"
        v_ignoreListSelect = False
    End Sub
    Private Sub loadBlackList()
        v_dtBlackList = NORVEVIATanghihCommon.getWordDTBlackList(Me.Name & ".loadBlackList.", False)
        v_dtBlackList.DefaultView.Sort = "WordCaption"
    End Sub
    ''' <summary>
    ''' Shows only the keywords attached to the plan in dgvPlanKey: the list is reloaded, then
    ''' filtered to that grid's f_lwkeywordid values. The filter starts with 0, so plan keywords 5
    ''' and 9 give " id in (0,5,9)" and a plan without keywords gives " id in (0)".
    ''' </summary>
    Private Sub loadPlanWord()
        Dim l_dt As DataTable = dgvPlanKey.DataSource
        If l_dt Is Nothing Then Exit Sub
        v_ignoreListSelect = True
        loadWordAll()
        Dim l_filter As StringBuilder = New StringBuilder(" id in (0")
        For Each l_R As DataRow In l_dt.Rows
            l_filter.Append("," & l_R!f_lwkeywordid.ToString.Trim)
        Next
        v_dtKeyword.DefaultView.RowFilter = l_filter.ToString & ")"
        v_ignoreListSelect = False
    End Sub
    ''' <summary>
    ''' The two g_UserCurr calls get the form and its name; a failure is shown as a critical message
    ''' and the form still opens.
    ''' </summary>
    Private Sub frmNORVEVIAThesaurusEx_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            g_UserCurr.setTrustyFormCTLs(Me, Me.Name)
            g_UserCurr.setTrustyFormMenues(Me, Me.Name)
        Catch ex As Exception
            MsgBox("خطا در دسترسي ها!!!" & vbCrLf & "جهت جلوگيري از مشکلات حتما به مدير سامانه اطلاع دهيد" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "")
        End Try

    End Sub

    ''' <summary>
    ''' Nothing loads on Load, so the caller calls init after creating the form; an exception from
    ''' loadData is shown and the cursor is restored either way.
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
    ''' A word is skipped when it is one character long after trimming or IsNumeric accepts it, as
    ''' with "7", "12" or any single letter. A Nothing argument makes Trim throw; the error is shown
    ''' and False returned, so callers test for blank first.
    ''' </summary>
    Public Function isIgnoreWord4Key(ByVal a_w As String) As Boolean
        Dim ret As Boolean = False
        Try

            If (a_w.Trim.Length = 1) OrElse IsNumeric(a_w) Then ret = True

        Catch ex As Exception
            showErrorMSG(ex, "isIgnoreWord4Key err!!")
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Cleans one word in place for indexing: punctuation, brackets, quotes and the other listed
    ''' characters are removed, line breaks become spaces, and blank or Nothing input is left as it
    ''' is. Single '_' and '-' are not targets of this list, only their doubled forms, so a lone one
    ''' is left to the edge test below.
    ''' </summary>
    Public Sub removeInvalidChr(ByRef a_w As String)

        If sd(a_w).Trim.Equals("") Then Exit Sub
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
        a_w = MReplace(a_w, vbCrLf, " ")
        a_w = MReplace(a_w, vbLf, " ")
        a_w = MReplace(a_w, vbCr, " ")
        a_w = MReplace(a_w, Chr(34), "")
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

        ' Only one branch runs: a trimmed word starting or ending with '_' loses every '_',
        ' otherwise one starting or ending with '-' loses every '-'. So "-abc" becomes "abc",
        ' while "a-b" keeps its dash.
        If mmLeft(a_w.Trim, 1).Equals("_") OrElse mmRight(a_w.Trim, 1).Equals("_") Then
            a_w = MReplace(a_w, "_", "")
        ElseIf mmLeft(a_w.Trim, 1).Equals("-") OrElse mmRight(a_w.Trim, 1).Equals("-") Then
            a_w = MReplace(a_w, "-", "")
        ElseIf mmLeft(a_w.Trim, 1).Equals("_") OrElse mmRight(a_w.Trim, 1).Equals("_") Then
            a_w = MReplace(a_w, "_", "")
        End If
        ' The body runs three times, l_i being 1, 2 and 3 after the passes, each pass replacing
        ' doubled spaces with one and dropping dots.
        Dim l_i As Integer = 0
        Do
            a_w = MReplace(a_w, "  ", " ")
            a_w = MReplace(a_w, ".", "")
            l_i += 1
        Loop While (l_i <= 2)
        ' '$' and '%' survive only between numeric pieces, as getValidStr decides.
        a_w = getValidStr(a_w, "$")
        a_w = getValidStr(a_w, "%")

    End Sub
    ''' <summary>
    ''' Splits a_st on a_chr and returns it unchanged only when every piece passes IsNumeric;
    ''' otherwise every a_chr is removed. "50%" splits into "50" and "", and IsNumeric("") is False,
    ''' so the result is "50"; "5%5" keeps its '%'. A string without a_chr is a single piece, so a
    ''' number passes unchanged and other text has nothing to remove.
    ''' </summary>
    Public Function getValidStr(ByVal a_st As String, ByVal a_chr As String) As String
        Dim l_ar() As String = Split(a_st, a_chr)
        For Each ss As String In l_ar
            If Not IsNumeric(ss) Then
                Return MReplace(a_st, a_chr, "")
            End If
        Next
        Return a_st
    End Function

    ''' <summary>
    ''' Indexes one text of a law in the database. Each cleaned, kept word is found in a_dtKeyword
    ''' through DefaultView.Find, so the caller must have sorted that view by c. Unknown words are
    ''' inserted into NORVEVIADastourThesaurus at once and added to a_dtKeyword, so later words of
    ''' this or later texts reuse the id. All lwlawindexthesaurus statements are queued in one batch
    ''' and sent once after the loop.
    ''' </summary>
    Public Sub addWords2Keyword(ByVal a_text As String, ByVal a_lwlawid As String, ByVal a_lwSecID As String, ByRef a_dtKeyword As DataTable)
        Try
            ' An empty or "0" section id becomes the text "null"; it is used only in the local
            ' l_dtWo key, never in the statements sent.
            If a_lwSecID.Trim.Equals("") OrElse a_lwSecID.Trim.Equals("0") Then a_lwSecID = "null"
            If a_text.Trim.Equals("") Then Exit Sub
            a_text = MReplace(a_text, vbCrLf, " ")
            a_text = MReplace(a_text, vbLf, " ")
            a_text = MReplace(a_text, vbCr, " ")
            Dim l_words() As String = Split(a_text, " ")
            Dim l_keyId As String = "0"
            Dim l_sb As StringBuilder = New StringBuilder("BEGIN TRANSACTION " & vbCrLf)
            Dim l_lastErr As String = ""
            Dim l_dtWo As DataTable = New DataTable("")
            l_dtWo.Columns.Add("keyid", GetType(String))
            l_dtWo.Columns.Add("lawid", GetType(String))
            l_dtWo.Columns.Add("secid", GetType(String))
            Dim l_wordIndex As Integer = 0
            For Each l_w As String In l_words
                removeInvalidChr(l_w)
                If sd(l_w).Trim.Equals("") OrElse isIgnoreWord4Key(l_w) Then
                    Continue For
                End If
                ' Counts only words that survive cleaning and skipping, so wordorder numbers
                ' positions among kept words.
                l_wordIndex = l_wordIndex + 1
                l_keyId = "0"
                Dim l_ind As Integer = a_dtKeyword.DefaultView.Find(l_w)
                Dim l_new As Boolean = False
                l_lastErr = ""
                If l_ind = -1 Then
                    l_new = True
                    Try
                        ' Captions are cut to their first 399 characters before both the insert
                        ' and the lookup, so the two use the same text.
                        If l_w.Length >= 400 Then
                            l_w = mmLeft(l_w, 399)
                        End If
                        ' An insert error is only remembered in l_lastErr; the lookup below
                        ' decides, so a caption already stored still resolves to its id, and
                        ' l_lastErr reaches the error row only when the lookup fails too.
                        SQLExecCMD("insert into [NORVEVIALawCMSNew].[dbo].[NORVEVIADastourThesaurus] " &
                                   "(caption,isword) values('" & l_w.Replace("'", "''") & "',1)", "")
                    Catch ex As Exception
                        l_lastErr = ex.Message
                    End Try
                    Try
                        ' The pattern carries no wildcards of its own, so like acts as an equality
                        ' test unless the word itself holds one; Rows(0) throws when no row comes
                        ' back, and the catch logs the word and skips it.
                        l_keyId = getDT("select id from [NORVEVIALawCMSNew].[dbo].[NORVEVIADastourThesaurus] " &
                                        "where caption like '" & l_w.Replace("'", "''") & "'", "").Rows(0)(0).ToString.Trim
                    Catch ex As Exception
                        addErr2Grid("خطا : " & l_w & vbCrLf & ex.Message & vbCrLf & "lastErr=" & l_lastErr & vbCrLf & "امکان ثبت و بازيابي واژه")
                        Continue For
                    End Try
                    ' Adding the row to a_dtKeyword lets its sorted view find the word next time,
                    ' so it is not inserted twice.
                    Dim l_dr = a_dtKeyword.NewRow
                    l_dr("c") = l_w.Trim
                    l_dr("id") = Val(l_keyId)
                    l_dr.EndEdit()
                    a_dtKeyword.Rows.Add(l_dr)
                Else
                    l_keyId = a_dtKeyword.DefaultView(l_ind)("id").ToString.Trim
                End If
                ' l_dtWo records which keyword, law and section triples were queued in this call.
                ' The first occurrence queues an insert with wordorder ",n,", later ones append
                ' "n,". For "tax law tax" with all words new: tax gives ",1,", law ",2,", and the
                ' second tax appends "3,", giving ",1,3,". The table is created per call, so this
                ' tracking covers only the one text.
                l_dtWo.DefaultView.RowFilter = "keyid like '" & l_keyId.Trim & "' and lawid like '" & a_lwlawid.Trim & "' and secid like '" & a_lwSecID.Trim & "'"
                If l_dtWo.DefaultView.Count = 0 Then
                    l_sb.AppendLine(" INSERT INTO lwlawindexthesaurus " &
                                   "(f_NORVEVIADastourThesaurusid,f_NORVEVIADastourThesaurusContentid,wordorder) " &
                                   "values(" & l_keyId.Trim & "," & a_lwlawid & ",'," & l_wordIndex.ToString.Trim & ",') ")

                    Dim l_R As DataRow = l_dtWo.NewRow
                    l_R("keyid") = l_keyId.Trim
                    l_R("lawid") = a_lwlawid.Trim
                    l_R("secid") = a_lwSecID.Trim
                    l_R.EndEdit()
                    l_dtWo.Rows.Add(l_R)
                Else
                    l_sb.AppendLine(" update lwlawindexthesaurus set wordorder=wordorder+'" & l_wordIndex.ToString.Trim & ",' WHERE f_NORVEVIADastourThesaurusContentid=" & a_lwlawid & "  And f_NORVEVIADastourThesaurusid =" & l_keyId.Trim & " ")
                End If
            Next
            l_dtWo.Rows.Clear()
            l_dtWo = Nothing
            ' The batch goes out as one command wrapped in BEGIN and COMMIT TRANSACTION; if
            ' SQLExecCMD throws, the catch below logs the message together with the whole text.
            l_sb.Append("COMMIT TRANSACTION " & vbCrLf)
            SQLExecCMD(l_sb.ToString, "")
            l_sb.Clear()
            l_sb = Nothing

        Catch ex As Exception
            addErr2Grid("خطا واژه نگاري : " & ex.Message & vbCrLf & a_text)
        End Try

    End Sub

    ''' <summary>
    ''' Appends one message to v_dtRes; DoEvents lets dgvRes, bound to that table during processing,
    ''' repaint inside long loops. Errors while adding are swallowed.
    ''' </summary>
    Private Sub addErr2Grid(a_cap As String)
        Dim l_r As System.Data.DataRow
        Try
            l_r = v_dtRes.NewRow
            l_r.Item("cap") = a_cap
            l_r.EndEdit()
            v_dtRes.Rows.Add(l_r)
            Application.DoEvents()
        Catch ex As Exception
            Application.DoEvents()
        End Try
    End Sub
    ''' <summary>
    ''' Loads about:blank, then keeps pumping messages, beeping each round, until wb1 has a
    ''' Document, and only then writes the html into it; the caption shows a waiting note meanwhile
    ''' and is restored before the write.
    ''' </summary>
    Private Sub DisplayHtml4Process(ByVal html As String)
        wb1.Navigate("about:blank")
        Dim myText = Me.Text
        Me.Text = myText & " منتظر متن بدون تگ.... "
        Application.DoEvents()
        While wb1.Document Is Nothing
            Beep()
            Application.DoEvents()
        End While
        Me.Text = myText
        Application.DoEvents()
        wb1.Document.Write(html)
    End Sub

    ''' <summary>
    ''' Gets the visible text of an html fragment by letting wb1 render it and reading
    ''' Body.InnerText, which has no tags. With no body text it beeps and returns "".
    ''' </summary>
    Private Function getInnerText(ByVal a_htmlText As String) As String

        ' Mono's WebBrowser never gets a Document, so there the text is the html without its tags.
        If Type.GetType("Mono.Runtime") IsNot Nothing Then Return htmlPlainText(a_htmlText)
        Dim l_ret As String = ""
        DisplayHtml4Process(a_htmlText)
        If wb1.Document.Body IsNot Nothing AndAlso wb1.Document.Body.InnerText IsNot Nothing Then
            l_ret = wb1.Document.Body.InnerText
        Else
            Beep()
        End If
        Return l_ret
    End Function

    ''' <summary>
    ''' In-memory counterpart of addWords2Keyword: same cleaning and skip rules, and each distinct
    ''' word is added once to a_dtWord, which must be sorted by c for Find. a_wordId is ByRef so
    ''' numbering continues across calls: from 10, "alpha beta alpha" adds alpha as 11 and beta as
    ''' 12, and the second alpha is found and skipped.
    ''' </summary>
    Public Sub addWords2List(ByVal a_text As String, ByRef a_dtWord As DataTable, ByRef a_wordId As Long)
        If sd(a_text).ToString.Trim.Equals("") Then Exit Sub
        ' vbCrLf needs no step of its own: its two characters become two spaces, and the empty
        ' piece between them is skipped as blank.
        a_text = MReplace(a_text, vbLf, " ")
        a_text = MReplace(a_text, vbCr, " ")
        Dim l_words() As String = Split(a_text, " ")
        For Each l_w As String In l_words
            removeInvalidChr(l_w)
            If l_w.Trim.Equals("") OrElse isIgnoreWord4Key(l_w) OrElse IsNumeric(l_w) Then
                Continue For
            End If
            Dim l_ind As Integer = a_dtWord.DefaultView.Find(l_w.Trim)
            If l_ind = -1 Then
                a_wordId = a_wordId + 1
                Dim l_R As DataRow = a_dtWord.NewRow
                l_R("id") = a_wordId
                l_R("c") = l_w.Trim
                l_R.EndEdit()
                a_dtWord.Rows.Add(l_R)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Builds the list of distinct words in the content rows of dgv1 without writing to the
    ''' database: titles (c) and section html (s, through getInnerText) are passed through
    ''' getPersianAlphabetic, and addWords2List collects their words into l_dtWord, which ends up in
    ''' dgvKeywords. Progress goes into the caption and errors into v_dtRes. With no table in dgv1
    ''' the first use of l_dt throws and is logged.
    ''' </summary>
    Private Sub keywordProcessingNew()
        WaitCursor(Me)
        v_ignoreListSelect = True
        Dim l_dt As DataTable = dgv1.DataSource
        Dim l_crntRowCNT = 0
        Dim l_allRowCNT = 0
        Dim l_dtWord As New DataTable("word")
        l_dtWord.Columns.Add("id", GetType(Long))
        l_dtWord.Columns.Add("c", GetType(String))
        l_dtWord.DefaultView.Sort = "c"
        Try
            dgvRes.DataSource = v_dtRes
            Me.Text = v_capForm & " در حال خواندن اطلاعات مصوبات: قوانين "
            Application.DoEvents()
            l_allRowCNT = l_dt.Rows.Count
            Dim l_CurrWord = ""
            Dim l_text As String = ""
            Dim l_counter As Long = 0
            For Each l_R As DataRowView In l_dt.DefaultView
                l_crntRowCNT = l_crntRowCNT + 1
                ' Rows come ordered by roozmajmooeheader and approvedcap, so one law's sections
                ' sit together; the title is processed only when it differs from l_CurrWord, not
                ' for every section.
                If Not l_CurrWord.Equals(sd(l_R("c")).ToString.Trim) Then
                    l_CurrWord = getPersianAlphabetic(sd(l_R("c")).ToString.Trim)
                    addWords2List(l_CurrWord, l_dtWord, l_counter)
                End If
                l_text = getPersianAlphabetic(getInnerText(sd(l_R("s")))).ToString.Trim
                addWords2List(l_text, l_dtWord, l_counter)
                setFormCapCNT(Me, v_capForm, l_crntRowCNT, l_allRowCNT)
            Next
            showMSG("خاتمه پردازش واژه" & ChrW(173) & "نگاري", "واژه" & ChrW(173) & "نگاري")
        Catch ex As Exception
            addErr2Grid("خطا در سطح دوم پردازش واژه گان : " & ex.Message)
        End Try
        ' Runs after the Try, so the final word count appears in the caption even when processing
        ' stopped on an error.
        setFormCapCNT(Me, v_capForm & " WordCNT:" & l_dtWord.Rows.Count.ToString.Trim & "  >>  ", l_crntRowCNT, l_allRowCNT)

        dgvKeywords.DataSource = l_dtWord
        Application.DoEvents()
        v_ignoreListSelect = False
        DefCursor(Me)
    End Sub

    ''' <summary>
    ''' Database-writing variant: the words of each title and section go through addWords2Keyword
    ''' into the thesaurus tables. The keyword table is fetched with refresh and copied, so this
    ''' run's additions stay in its own table, which is sorted by c for Find and bound to chkKeyword
    ''' at the end.
    ''' </summary>
    Private Sub keywordProcessing()
        WaitCursor(Me)
        v_ignoreListSelect = True
        Dim l_dt As DataTable = dgv1.DataSource
        Dim l_crntRowCNT = 0
        Dim l_allRowCNT = 0
        Dim l_dtKeyword As DataTable = NORVEVIATanghihCommon.getThesaurusExWordsDT(Me.Name & ".loadThesaurusExWordAll.", True, True, IIf(chkIsMaliat.Checked, "مالیات", "")).Copy
        l_dtKeyword.DefaultView.Sort = "c"
        Try
            dgvRes.DataSource = v_dtRes
            Me.Text = v_capForm & " در حال خواندن اطلاعات مصوبات: قوانين "
            Application.DoEvents()

            l_allRowCNT = l_dt.Rows.Count
            Dim l_CurrWord = ""
            Dim l_text As String = ""
            For Each l_R As DataRowView In l_dt.DefaultView
                l_crntRowCNT = l_crntRowCNT + 1
                If Not l_CurrWord.Equals(sd(l_R("c")).ToString.Trim) Then
                    l_CurrWord = sd(l_R("c")).ToString.Trim
                    ' The title is indexed under the row's id with section "null", the section
                    ' text with its lid.
                    addWords2Keyword(l_CurrWord, l_R("id").ToString.Trim, "null", l_dtKeyword)
                End If
                l_text = getInnerText(sd(l_R("s"))).ToString.Trim
                addWords2Keyword(l_text, l_R("id").ToString.Trim, l_R("lid").ToString.Trim, l_dtKeyword)
                setFormCapCNT(Me, v_capForm, l_crntRowCNT, l_allRowCNT)
            Next
            showMSG("خاتمه پردازش واژه" & ChrW(173) & "نگاري", "واژه" & ChrW(173) & "نگاري")
        Catch ex As Exception
            addErr2Grid("خطا در سطح دوم پردازش واژه گان : " & ex.Message)
        End Try
        chkKeyword.DataSource = l_dtKeyword
        v_ignoreListSelect = False
        DefCursor(Me)
    End Sub

    ''' <summary>
    ''' Errors that escape keywordProcessingNew are written to v_dtRes directly, in the same form
    ''' addErr2Grid uses.
    ''' </summary>
    Private Sub cntApproved__ProcessAllLaws_Click(sender As System.Object, e As System.EventArgs) Handles cntApproved__ProcessAllLaws.Click
        v_ignoreListSelect = True
        WaitCursor(Me)
        Try
            keywordProcessingNew()

        Catch ex As Exception
            Dim l_r As System.Data.DataRow
            l_r = v_dtRes.NewRow
            l_r.Item("cap") = "خطا در سطح اول پردازش واژه گان : " & ex.Message
            l_r.EndEdit()
            v_dtRes.Rows.Add(l_r)
            Application.DoEvents()
        End Try
        v_ignoreListSelect = False
        DefCursor(Me)
    End Sub

    ''' <summary>
    ''' Loads into dgv1 the content rows whose rel_thesaurus_id equals the selected item's srcId.
    ''' The aliases c, s, p, pl, a, ss and lid are the names filterApproveds, showContentText,
    ''' insertPlan and add2Fav read. Any failure, such as an empty srcId leaving the query
    ''' incomplete, clears the current table and beeps.
    ''' </summary>
    Private Sub chkKeyword_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles chkKeyword.SelectedIndexChanged
        If v_ignoreListSelect Then Exit Sub
        Try
            Dim l_caption As String = chkKeyword.SelectedItem("c")
            Dim l_id As String = chkKeyword.SelectedItem("srcId")
            DisplayHtml("خالي", wb1, False, Nothing)
            Me.Text = v_capForm & " - " & l_caption
            Dim l_dtG As DataTable = Nothing

            l_dtG = getDT(" select id,approvedcap c, approvedsec s,seccap p,rel_thesaurus_cap pl, roozmajmooeheader a ,sectextabstract ss  " &
                          ", approvedsecid lid from [NORVEVIALawCMSNew].[dbo].[NORVEVIADastourThesaurusContent] where cast([rel_thesaurus_id] as int)=" & l_id.Trim & " order by  roozmajmooeheader,approvedcap,approvedsecid ", "")
            l_dtG.DefaultView.AllowNew = False
            l_dtG.DefaultView.AllowDelete = False
            Dim l_recordCNT As Integer = l_dtG.Rows.Count
            setFormCapCNT(Me, v_capForm, l_recordCNT, l_recordCNT)
            ' No filter is set yet, so both counts equal the row count.
            txtStatus.Text = l_dtG.DefaultView.Count.ToString.Trim & " OF " & l_dtG.Rows.Count.ToString.Trim
            Application.DoEvents()
            ' Rebinding may raise cell events, so v_ignoreCellChange is held; resetting
            ' v_currentRowIndex makes the first click on the new table draw its text.
            v_currentRowIndex = -1
            v_ignoreCellChange = True
            dgv1.DataSource = l_dtG
            v_ignoreCellChange = False
        Catch ex As Exception
            Dim l_DT As DataTable = dgv1.DataSource
            If l_DT IsNot Nothing Then l_DT.Clear()
            Beep()
        End Try

    End Sub

    Private Sub dgv1_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv1.CellContentClick
    End Sub

    ''' <summary>
    ''' Wraps text in highlight spans: every keyword of the plan in dgvPlanKey in green, then the
    ''' selected keyword and each word of txtContentFilter in yellow with red, each in raw and
    ''' getContentPersian form. A keyword must be selected, since chkKeyword.SelectedItem is indexed
    ''' without a check.
    ''' </summary>
    Private Function applyHighlightAll(ByVal a_st As String) As String
        Dim l_st As String = a_st
        Dim l_dt As DataTable = dgvPlanKey.DataSource
        If l_dt IsNot Nothing Then
            Dim l_word As String = ""
            For Each l_R As DataRow In l_dt.Rows
                l_word = sd(l_R("caption"))
                If sd(l_word).ToString.Trim.Equals("") Then Continue For
                l_st = Replace(l_st, sd(l_word), "<span style=""background-color:green;color:yellow"">" & sd(l_word) & "</span>")
                l_st = Replace(l_st, getContentPersian(sd(l_word)).Trim, "<span style=""background-color:green;color:yellow"">" & getContentPersian(sd(l_word)).Trim & "</span>")
            Next
        End If
        Dim l_ChrCurrWord As String = chkKeyword.SelectedItem("c").Trim
        Dim l_ChrCurrWordFa As String = getContentPersian(l_ChrCurrWord).Trim
        l_st = Replace(l_st, l_ChrCurrWord, "<span style=""background-color:yellow;color:red"">" & l_ChrCurrWord & "</span>")
        l_st = Replace(l_st, l_ChrCurrWordFa, "<span style=""background-color:yellow;color:red"">" & l_ChrCurrWordFa & "</span>")
        If txtContentFilter.Text.Trim.Equals("") Then
            Return l_st
        End If
        ' The first filter word is held until a second one appears or the loop ends: for "a b c",
        ' a and b are highlighted when b is reached, then c; a lone "a" is highlighted by the test
        ' after the loop.
        Dim l_words() As String = Split(txtContentFilter.Text, " ")
        Dim l_i As Integer = 0
        Dim l_firstWord As String = ""
        For Each l_w As String In l_words
            If sd(l_w).ToString.Trim.Equals("") Then Continue For
            l_i = l_i + 1
            If l_i = 2 Then
                l_st = Replace(l_st, l_firstWord, "<span style=""background-color:yellow;color:red"">" & l_firstWord & "</span>")
                l_st = Replace(l_st, getContentPersian(l_firstWord).Trim, "<span style=""background-color:yellow;color:red"">" & getContentPersian(l_firstWord).Trim & "</span>")
            ElseIf l_i = 1 Then
                l_firstWord = sd(l_w)
                Continue For
            End If
            l_st = Replace(l_st, sd(l_w), "<span style=""background-color:yellow;color:red"">" & sd(l_w) & "</span>")
            l_st = Replace(l_st, getContentPersian(sd(l_w)).Trim, "<span style=""background-color:yellow;color:red"">" & getContentPersian(sd(l_w)).Trim & "</span>")
        Next
        If l_i = 1 Then
            l_st = Replace(l_st, l_firstWord, "<span style=""background-color:yellow;color:red"">" & l_firstWord & "</span>")
            l_st = Replace(l_st, getContentPersian(l_firstWord).Trim, "<span style=""background-color:yellow;color:red"">" & getContentPersian(l_firstWord).Trim & "</span>")
        End If
        Return l_st

    End Function
    ''' <summary>
    ''' Draws the row in wb1 as three right-to-left paragraphs, title c, section caption p and
    ''' section text s, each highlighted and then highlighted again as a whole. It returns while
    ''' rebinding, for index -1 and for the row already shown; v_currentRowIndex is set before the
    ''' table check.
    ''' </summary>
    Private Sub showContentText(ByVal a_rowIndex As Integer)
        If v_ignoreCellChange Then Exit Sub
        If a_rowIndex < 0 Then Exit Sub
        If v_currentRowIndex = a_rowIndex Then Exit Sub
        v_currentRowIndex = a_rowIndex
        Dim l_dt As DataTable = dgv1.DataSource
        DisplayHtml("خـــــــالـــــــي", wb1, False, Nothing)
        If l_dt Is Nothing Then Exit Sub
        Dim l_text As String = ""
        If a_rowIndex > -1 Then
            l_text = l_text & "<p dir=""rtl"" style=""color:black""> " & applyHighlightAll(sd(l_dt.DefaultView(a_rowIndex)("c"))) & "</p>"
            l_text = l_text & "<p dir=""rtl"" style=""color:black""> " & applyHighlightAll(sd(l_dt.DefaultView(a_rowIndex)("p"))) & "</p>"
            l_text = l_text & "<p dir=""rtl"" style=""color:black""> " & applyHighlightAll(sd(l_dt.DefaultView(a_rowIndex)("s"))) & "</p>"
            l_text = applyHighlightAll(l_text)


            DisplayHtml(l_text, wb1, False, Nothing)
            ' A page whose DocumentText comes back empty is replaced by a placeholder paragraph.
            If wb1.DocumentText.Trim.Equals("") Then
                DisplayHtml("<p dir=""rtl"">خـــــــالـــــــي</p>", wb1, False, Nothing)
            End If
        End If
    End Sub

    Private Sub wb1_DocumentCompleted(sender As System.Object, e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles wb1.DocumentCompleted

    End Sub

    ''' <summary>
    ''' Tidies LWKeyword in two passes. First, among keywords used by lwlawindex or MMKeyword, rows
    ''' with a blank caption are deleted with their lwlawindex rows, in one batch sent only if there
    ''' is any. Second, for each caption stored more than once, the used keywords matching it, raw
    ''' or in getContentPersian form, are merged into the first in id order: references in
    ''' lwlawindex and MMKeyword move to it and the others are deleted. Unused duplicates are not in
    ''' l_dtKeywords and so stay.
    ''' </summary>
    Private Sub cntMenu1_WordUpdate_Click(sender As System.Object, e As System.EventArgs) Handles cntMenu1_WordUpdate.Click
        Dim l_dt As DataTable = getDT("select id,caption from LWKeyword where not id in (select f_lwkeywordid from lwlawindex) and not id in (select f_lwkeywordid from MMKeyword)", "")
        Dim l_dtKeywords As DataTable = getDT("select id,caption from LWKeyword where  id in (select f_lwkeywordid from lwlawindex) OR id in (select f_lwkeywordid from MMKeyword)", "")
        l_dtKeywords.DefaultView.Sort = "caption"
        Dim l_keyword As String = ""
        Dim l_currRowCNT As Integer = 0
        Dim l_allRowCNT As Integer = l_dt.Rows.Count
        Dim l_SQL As StringBuilder = New StringBuilder("BEGIN TRANSACTION " & vbCrLf)
        l_SQL.Clear()
        l_currRowCNT = 0
        Dim l_delCnt As Integer = 0
        l_allRowCNT = l_dtKeywords.Rows.Count
        l_SQL.Append("BEGIN TRANSACTION " & vbCrLf)
        For Each l_R As DataRow In l_dtKeywords.Rows
            l_keyword = l_R("caption")
            If l_keyword.Trim.Equals("") Then
                l_SQL.Append("delete from lwkeyword where id=" & l_R("id").ToString.Trim & vbCrLf)
                l_SQL.Append("delete from lwlawindex where f_lwkeywordid=" & l_R("id").ToString.Trim & vbCrLf)
                l_delCnt = l_delCnt + 1
            End If
            l_currRowCNT = l_currRowCNT + 1
            setFormCapCNT(Me, v_capForm & " تعداد حذفي: " & l_delCnt.ToString.Trim & "  ", l_currRowCNT, l_allRowCNT)
        Next
        If l_delCnt > 0 Then
            l_SQL.Append("COMMIT TRANSACTION " & vbCrLf)
            SQLExecCMD(l_SQL.ToString, "")
        End If
        l_SQL.Clear()

        showMSG("پايان بخش دوم:حذف کلمات نامعتبر" & vbCrLf & "شروع بخش سوم:حذف کلمات تکراري", " حذف کلمات ايندکس نشده يا نامعتبر يا تکراري")

        Dim l_dtGrpRepeat As DataTable = getDT("select caption,count(id) cnt from LWKeyword group by caption having count(id)>1 order by caption", "")
        l_currRowCNT = 0
        l_delCnt = 0
        l_allRowCNT = l_dtGrpRepeat.Rows.Count
        ' Sorting by id makes row 0 of each filtered view the keyword the others are merged into.
        l_dtKeywords.DefaultView.Sort = "id"
        For Each l_R As DataRow In l_dtGrpRepeat.Rows
            l_keyword = l_R("caption")
            l_dtKeywords.DefaultView.RowFilter = "caption like '" & l_keyword & "' or caption like '" & getContentPersian(l_keyword) & "'"
            If l_dtKeywords.DefaultView.Count > 1 Then
                For l_c As Int32 = 1 To l_dtKeywords.DefaultView.Count - 1
                    ' Each duplicate goes in its own batch. If that fails, a second batch repeats
                    ' the step without the lwlawindex update; if that fails too, the error is
                    ' shown and the loop goes on.
                    Try
                        l_SQL.Append("BEGIN TRANSACTION " & vbCrLf)
                        l_SQL.Append("update lwlawindex set f_lwkeywordid=" & l_dtKeywords.DefaultView(0)("id").ToString.Trim & " where f_lwkeywordid=" & l_dtKeywords.DefaultView(l_c)("id").ToString.Trim & vbCrLf)
                        l_SQL.Append("update MMKeyword  set f_lwkeywordid=" & l_dtKeywords.DefaultView(0)("id").ToString.Trim & " where f_lwkeywordid=" & l_dtKeywords.DefaultView(l_c)("id").ToString.Trim & vbCrLf)
                        l_SQL.Append("delete from lwkeyword where id=" & l_dtKeywords.DefaultView(l_c)("id").ToString.Trim & vbCrLf)
                        l_SQL.Append("COMMIT TRANSACTION " & vbCrLf)
                        SQLExecCMD(l_SQL.ToString, "")
                        l_SQL.Clear()
                    Catch ex As Exception
                        Try
                            l_SQL.Clear()
                            l_SQL.Append("BEGIN TRANSACTION " & vbCrLf)
                            l_SQL.Append("update MMKeyword  set f_lwkeywordid=" & l_dtKeywords.DefaultView(0)("id").ToString.Trim & " where f_lwkeywordid=" & l_dtKeywords.DefaultView(l_c)("id").ToString.Trim & vbCrLf)
                            l_SQL.Append("delete from lwkeyword where id=" & l_dtKeywords.DefaultView(l_c)("id").ToString.Trim & vbCrLf)
                            l_SQL.Append("COMMIT TRANSACTION " & vbCrLf)
                            SQLExecCMD(l_SQL.ToString, "")
                            l_SQL.Clear()
                        Catch ex1 As Exception
                            l_SQL.Clear()
                            showErrorMSG(ex1, "Inner Err")
                        End Try
                    End Try
                    l_delCnt = l_delCnt + 1
                Next
            Else
                ' Beeps when fewer than two used keywords match the caption, leaving the group
                ' unchanged.
                Beep()
            End If
            l_currRowCNT = l_currRowCNT + 1
            setFormCapCNT(Me, v_capForm & " تعداد حذفي: " & l_delCnt.ToString.Trim & "  ", l_currRowCNT, l_allRowCNT)
        Next
        ' Each batch above clears the builder after running, so this sends only text left over.
        If l_SQL.Length > 0 Then
            l_SQL.Append("COMMIT TRANSACTION " & vbCrLf)
            SQLExecCMD(l_SQL.ToString, "")
        End If
        l_SQL.Clear()
        l_SQL = Nothing

    End Sub

    Private Sub txtFilter_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtFilter.TextChanged, txtContentFilter.TextChanged, txtWordFIlter.TextChanged, txtStatus.TextChanged

    End Sub

    ''' <summary>
    ''' Filtering runs only on Enter, whose key code 13 is compared with Keys.Enter: txtFilter
    ''' filters the keyword list, txtWordFIlter the word grid and txtContentFilter the content rows;
    ''' txtStatus is wired to this handler but has no branch.
    ''' </summary>
    Private Sub txtFilter_KeyPress(ByVal sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtFilter.KeyPress, txtContentFilter.KeyPress, txtWordFIlter.KeyPress, txtStatus.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            If sender Is txtFilter Then
                filterWord()
            ElseIf sender Is txtWordFIlter Then
                filterWordGrid()
            ElseIf sender Is txtContentFilter Then
                filterApproveds()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Filters chkKeyword's list by the words of txtFilter; a row stays when any one word matches
    ''' it, raw or in getContentPersian form. chkIsWordHoly drops the % wildcards so like compares
    ''' whole captions. For "tax law" unchecked the filter is (c like '%tax%' OR the same for its
    ''' getContentPersian form) OR (the same pair for law). The content table and wb1 are emptied
    ''' first.
    ''' </summary>
    Private Sub filterWord()
        v_ignoreListSelect = True
        DisplayHtml(" ", wb1, False, Nothing)
        Dim l_DT As DataTable = dgv1.DataSource
        If l_DT IsNot Nothing Then l_DT.Clear()
        Dim l_likeChr As String = IIf(chkIsWordHoly.Checked, "", "%")
        If txtFilter.Text.Trim.Equals("") Then
            v_dtKeyword.DefaultView.RowFilter = ""
        Else
            Dim l_words() As String = Split(txtFilter.Text, " ")
            Dim l_filter As String = ""
            Dim l_i As Integer = 0
            For Each l_w As String In l_words
                If sd(l_w).ToString.Trim.Equals("") Then Continue For
                l_i = l_i + 1
                If l_filter.Equals("") Then
                    ' Single quotes are doubled per word so a quote in the text cannot end the
                    ' string inside the filter expression.
                    l_filter = " (c like '" & l_likeChr & sd(l_w).ToString.Trim.Replace("'", "''") & l_likeChr & "' OR c like '" & l_likeChr & getContentPersian(sd(l_w).ToString.Trim).Replace("'", "''") & l_likeChr & "') "
                Else
                    l_filter = l_filter & " OR (c like '" & l_likeChr & sd(l_w).ToString.Trim.Replace("'", "''") & l_likeChr & "' OR c like '" & l_likeChr & getContentPersian(sd(l_w).ToString.Trim).Replace("'", "''") & l_likeChr & "') "
                End If
            Next
            v_dtKeyword.DefaultView.RowFilter = l_filter
        End If
        v_ignoreListSelect = False
    End Sub

    ''' <summary>
    ''' Same word filter as filterWord, applied to the word grid built by keyword processing; here
    ''' quotes are doubled on the whole text before splitting, and the caption shows how many words
    ''' remain of the total.
    ''' </summary>
    Private Sub filterWordGrid()
        v_ignoreListSelect = True
        DisplayHtml(" ", wb1, False, Nothing)
        Dim l_dt As DataTable = dgvKeywords.DataSource
        If l_dt Is Nothing Then
            v_ignoreListSelect = False
            Exit Sub
        End If
        Dim l_likeChr As String = IIf(chkIsWordHoly.Checked, "", "%")
        If txtWordFIlter.Text.Trim.Equals("") Then
            l_dt.DefaultView.RowFilter = ""
            Me.Text = v_capForm & "  تعداد واژه ها " & l_dt.Rows.Count.ToString.Trim & " از " & l_dt.Rows.Count.ToString.Trim
            Application.DoEvents()
        Else
            Dim l_words() As String = Split(txtWordFIlter.Text.Replace("'", "''"), " ")
            Dim l_filter As String = ""
            Dim l_i As Integer = 0
            For Each l_w As String In l_words
                If sd(l_w).ToString.Trim.Equals("") Then Continue For
                l_i = l_i + 1
                If l_filter.Equals("") Then
                    l_filter = " (c like '" & l_likeChr & sd(l_w).ToString.Trim & l_likeChr & "' OR c like '" & l_likeChr & getContentPersian(sd(l_w).ToString.Trim) & l_likeChr & "') "
                Else
                    l_filter = l_filter & " OR (c like '" & l_likeChr & sd(l_w).ToString.Trim & l_likeChr & "' OR c like '" & l_likeChr & getContentPersian(sd(l_w).ToString.Trim) & l_likeChr & "') "
                End If
            Next
            l_dt.DefaultView.RowFilter = l_filter
            Me.Text = v_capForm & "  تعداد واژه ها " & l_dt.DefaultView.Count.ToString.Trim & " از " & l_dt.Rows.Count.ToString.Trim
            Application.DoEvents()
        End If
        v_ignoreListSelect = False
    End Sub
    ''' <summary>
    ''' Same word rule over six content columns: a row stays when any word matches its title c, text
    ''' s, abstract ss, pl, p or a. txtStatus shows "shown OF total" only when a filter is set.
    ''' </summary>
    Private Sub filterApproveds()
        v_ignoreListSelect = True
        DisplayHtml(" ", wb1, False, Nothing)
        Dim l_dt As DataTable = dgv1.DataSource
        If l_dt Is Nothing Then
            v_ignoreListSelect = False
            Exit Sub
        End If
        Dim l_likeChr As String = IIf(chkIsWordHoly.Checked, "", "%")
        If txtContentFilter.Text.Trim.Equals("") Then
            l_dt.DefaultView.RowFilter = ""
        Else
            Dim l_words() As String = Split(txtContentFilter.Text.Replace("'", "''"), " ")
            Dim l_filter As String = ""
            Dim l_i As Integer = 0
            For Each l_w As String In l_words
                If sd(l_w).ToString.Trim.Equals("") Then Continue For
                l_i = l_i + 1
                If l_filter.Equals("") Then
                    l_filter = " ( c like '" & l_likeChr & sd(l_w).ToString.Trim & l_likeChr & "' OR c like '" & l_likeChr & getContentPersian(sd(l_w).ToString.Trim) & l_likeChr & "' "
                    l_filter = l_filter & " OR s like '" & l_likeChr & sd(l_w).ToString.Trim & l_likeChr & "' OR s like '" & l_likeChr & getContentPersian(sd(l_w).ToString.Trim) & l_likeChr & "' "
                    l_filter = l_filter & " OR ss like '" & l_likeChr & sd(l_w).ToString.Trim & l_likeChr & "' OR ss like '" & l_likeChr & getContentPersian(sd(l_w).ToString.Trim) & l_likeChr & "' "
                    l_filter = l_filter & " OR pl like '" & l_likeChr & sd(l_w).ToString.Trim & l_likeChr & "' OR pl like '" & l_likeChr & getContentPersian(sd(l_w).ToString.Trim) & l_likeChr & "' "
                    l_filter = l_filter & " OR p like '" & l_likeChr & sd(l_w).ToString.Trim & l_likeChr & "' OR p like '" & l_likeChr & getContentPersian(sd(l_w).ToString.Trim) & l_likeChr & "' "
                    l_filter = l_filter & " OR a like '" & l_likeChr & sd(l_w).ToString.Trim & l_likeChr & "' OR a like '" & l_likeChr & getContentPersian(sd(l_w).ToString.Trim) & l_likeChr & "' )  "
                Else
                    l_filter = l_filter & " OR ( c like '" & l_likeChr & sd(l_w).ToString.Trim & l_likeChr & "' OR c like '" & l_likeChr & getContentPersian(sd(l_w).ToString.Trim) & l_likeChr & "'  "
                    l_filter = l_filter & " OR s like '" & l_likeChr & sd(l_w).ToString.Trim & l_likeChr & "' OR s like '" & l_likeChr & getContentPersian(sd(l_w).ToString.Trim) & l_likeChr & "' "
                    l_filter = l_filter & " OR ss like '" & l_likeChr & sd(l_w).ToString.Trim & l_likeChr & "' OR ss like '" & l_likeChr & getContentPersian(sd(l_w).ToString.Trim) & l_likeChr & "' "
                    l_filter = l_filter & " OR pl like '" & l_likeChr & sd(l_w).ToString.Trim & l_likeChr & "' OR pl like '" & l_likeChr & getContentPersian(sd(l_w).ToString.Trim) & l_likeChr & "' "
                    l_filter = l_filter & " OR p like '" & l_likeChr & sd(l_w).ToString.Trim & l_likeChr & "' OR p like '" & l_likeChr & getContentPersian(sd(l_w).ToString.Trim) & l_likeChr & "' "
                    l_filter = l_filter & " OR a like '" & l_likeChr & sd(l_w).ToString.Trim & l_likeChr & "' OR a like '" & l_likeChr & getContentPersian(sd(l_w).ToString.Trim) & l_likeChr & "' )  "
                End If
            Next
            l_dt.DefaultView.RowFilter = l_filter
            txtStatus.Text = l_dt.DefaultView.Count.ToString.Trim & " OF " & l_dt.Rows.Count.ToString.Trim
            Application.DoEvents()
        End If
        v_ignoreListSelect = False
    End Sub

    Private Sub dgv1_CellClick(ByVal sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv1.CellClick
        If v_ignoreCellChange Then Exit Sub
        showContentText(e.RowIndex)
    End Sub

    ''' <summary>
    ''' Fills cntrepeat for each keyword that has none: the number of keywords whose caption
    ''' contains it, raw or in getContentPersian form, itself included. With keywords "tax", "taxes"
    ''' and "income tax", "tax" gets 3. Statements go out every 100 rows, errors inside the loop are
    ''' caught and not shown, progress shows every 50 rows, and the remainder is sent at the end.
    ''' </summary>
    Private Sub cntMenu1_WordRepeatCNT_Click(sender As System.Object, e As System.EventArgs) Handles cntMenu1_WordRepeatCNT.Click
        Dim l_dt As DataTable = getDT("select id , caption from lwkeyword ", "")
        Dim l_dtWord As DataTable = getDT("select id , caption from lwkeyword where isnull(cntrepeat,0)=0", "")
        Dim l_sb As StringBuilder = New StringBuilder("")
        Dim l_indx As Integer = 0
        Dim l_allRowCNT As Integer = l_dtWord.Rows.Count
        l_sb.Append(" BEGIN TRANSACTION " & vbCrLf)
        For Each l_R As DataRow In l_dtWord.Rows
            Try
                If sd(l_R("id")).ToString.Trim.Equals("") Then
                    Beep()
                Else
                    l_dt.DefaultView.RowFilter = "caption like '%" & l_R("caption").ToString.Trim & "%' OR caption like '%" & getContentPersian(l_R("caption").ToString.Trim) & "%'"
                    l_sb.Append(" update lwkeyword set cntrepeat=" & l_dt.DefaultView.Count.ToString.Trim &
                                " where id=" & l_R("id").ToString.Trim & vbCrLf)
                End If
            Catch ex As Exception
            End Try
            l_indx += 1
            If l_indx Mod 100 = 0 Then
                l_sb.Append(" COMMIT TRANSACTION " & vbCrLf)
                Try
                    SQLExecCMD(l_sb.ToString(), "")
                Catch ex As Exception
                End Try
                l_sb.Clear()
                l_sb.Append(" BEGIN TRANSACTION " & vbCrLf)
            End If
            If l_indx Mod 50 = 0 Then setFormCapCNT(Me, v_capForm, l_indx, l_allRowCNT)
        Next
        setFormCapCNT(Me, v_capForm, l_indx, l_allRowCNT)
        l_sb.Append(" COMMIT TRANSACTION " & vbCrLf)
        SQLExecCMD(l_sb.ToString(), "")
        l_sb.Clear()
        l_sb = Nothing
    End Sub
    ''' <summary>
    ''' Fills cmbPlan from the SQLite source through getSQLiteNahadDT with one fixed plan id and
    ''' selects it.
    ''' </summary>
    Private Sub setComboPlan()
        v_ignorePlanChanged = True
        WaitCursor(Me)
        Try
            Dim l_dt As DataTable
            Dim l_sql As String = "select id , caption from lwplan where id=21163"
            l_dt = getSQLiteNahadDT(l_sql, Nothing, "")
            setCombo(cmbPlan, l_dt, "caption", "id")
            cmbPlan.SelectedValue = 21163
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "خطا در پر کردن کومبو کدهاي موضوعي(پلان)")
        End Try
        DefCursor(Me)
        v_ignorePlanChanged = False
        ' Setting -1 and then 0 makes the final selection a real change even if index 0 was
        ' already selected, so cmbPlan_SelectedIndexChanged runs with the flag cleared and the
        ' plan's keywords are fetched.
        cmbPlan.SelectedIndex = -1
        If cmbPlan.Items.Count > 0 Then cmbPlan.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Recursively appends plans to a_dtRet with captions joined to their ancestors by "-", so a
    ''' child B of root A is stored as "B-A" and the first "-" part is the plan's own caption. The
    ''' top call (a_dt Nothing) loads the plans given by getPlanWC and starts from the lowest
    ''' planlevel from 1 to 20 that has rows; deeper calls receive a table filtered to the children.
    ''' A row is added after its children, so B comes before A.
    ''' </summary>
    Private Sub getPlanTree(ByVal a_dt As DataTable, ByRef a_dtRet As DataTable, ByVal a_parentCap As String)
        Application.DoEvents()
        Dim l_DTAlL As DataTable = a_dt
        Dim l_mainDT As DataTable
        If a_dt Is Nothing Then
            Dim l_sWC As String = NORVEVIAUserCurr.getPlanWC()
            If Not l_sWC.Trim.Equals("") Then
                l_sWC = " where id in " & l_sWC
            End If
            l_DTAlL = getDT("select id,caption,planlevel,f_parentid,hierarchy,ordno from lwPlan " & l_sWC & " order by planlevel,ordno", "")
        End If

        ' Copy takes all rows regardless of the view's filter, so l_mainDT can be filtered for
        ' each row's children without touching the view being iterated.
        l_mainDT = l_DTAlL.Copy

        Dim l_R As DataRow
        If a_dt Is Nothing Then
            Dim l_indx As Integer = 1
            Do
                l_DTAlL.DefaultView.RowFilter = "planlevel=" & l_indx.ToString.Trim
                If l_DTAlL.DefaultView.Count > 0 Then
                    Exit Do
                End If
                l_indx = l_indx + 1
            Loop While (l_indx <= 20)
        End If

        For Each l_RLL As DataRowView In l_DTAlL.DefaultView
            l_R = a_dtRet.NewRow
            l_R("id") = l_RLL("id")
            If a_parentCap.Trim.Equals("") Then
                l_R("caption") = l_RLL("caption")
            Else
                l_R("caption") = l_RLL("caption") & "-" & a_parentCap
            End If
            l_mainDT.DefaultView.RowFilter = "f_parentid=" & l_RLL("id").ToString.Trim

            If l_mainDT.DefaultView.Count > 0 Then
                getPlanTree(l_mainDT, a_dtRet, l_R("caption").ToString.Trim)
            End If
            l_R.EndEdit()
            a_dtRet.Rows.Add(l_R)
        Next
    End Sub

    Private Sub cmbPlan_SelectedIndexChanged(ByVal sender As Object, e As System.EventArgs) Handles cmbPlan.SelectedIndexChanged
        If v_ignorePlanChanged Then Exit Sub
        If cmbPlan.SelectedItem Is Nothing OrElse cmbPlan.SelectedIndex < 0 Then Exit Sub

        fetchPlanKeyword()
    End Sub

    ''' <summary>
    ''' Loads the selected plan's keywords from MMKeyword with captions from lwkeyword. The sort by
    ''' caption is what DefaultView.Find in CntWords_SaveKeyWord searches on.
    ''' </summary>
    Private Sub fetchPlanKeyword()
        Dim l_SQL As String = "select lk.caption,k.id,k.f_lwkeywordid from MMKeyword k left join lwkeyword lk on lk.id=k.f_lwkeywordid " &
                " where k.f_lwplanid=" & sd(cmbPlan.SelectedValue).ToString.Trim
        Dim l_dt As DataTable = getDT(l_SQL, "")
        l_dt.DefaultView.AllowDelete = False
        l_dt.DefaultView.AllowNew = False
        l_dt.DefaultView.Sort = "caption"
        dgvPlanKey.DataSource = l_dt
    End Sub

    ''' <summary>
    ''' Double-clicking a plan keyword puts its caption in txtFilter and filters the keyword list by
    ''' it.
    ''' </summary>
    Private Sub dgvPlanKey_CellContentDoubleClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPlanKey.CellContentDoubleClick
        If dgvPlanKey.DataSource Is Nothing Then Exit Sub
        If e.RowIndex < 0 Then Exit Sub
        Dim l_dt As DataTable = dgvPlanKey.DataSource
        txtFilter.Text = sd(l_dt.DefaultView(e.RowIndex)("caption"))
        filterWord()
    End Sub

    Private Sub cntMenu1_Opening(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles cntMenu1.Opening
        If chkKeyword.SelectedItem Is Nothing _
                OrElse cmbPlan.SelectedItem Is Nothing Then Exit Sub
        ' The menu texts quote the selected keyword and use the first "-" part of the plan
        ' caption.
        cntMenu1_AddKey.Text = "اضافه کردن واژه """ & sd(chkKeyword.SelectedItem("c")) & """ به پلان " & Split(cmbPlan.SelectedItem("caption"), "-")(0)
        cntMenu1_LoadPlanKeyword.Text = " نمايش واژگان پلان """ & Split(cmbPlan.SelectedItem("caption"), "-")(0) & """"
        cntMenu1_AddPlan1ToAllOfKeywordRes.Text = " اختصاص پلان """ & Split(cmbPlan.SelectedItem("caption"), "-")(0) & """ بعنوان کد اصلي تمامي احکام مرتبط با واژه """ & sd(chkKeyword.SelectedItem("c")) & """"
        cntMenu1_AddPlan2ToAllOfKeywordRes.Text = " اختصاص پلان """ & Split(cmbPlan.SelectedItem("caption"), "-")(0) & """ بعنوان کد فرعي تمامي احکام مرتبط با واژه """ & sd(chkKeyword.SelectedItem("c")) & """"
    End Sub

    Private Sub cntMenu1_AddKey_Click(sender As System.Object, e As System.EventArgs) Handles cntMenu1_AddKey.Click
        WaitCursor(Me)
        Try
            AddKey2Plan()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "خطا در اضافه کردن کليدواژه")
        End Try
        DefCursor(Me)
    End Sub

    ''' <summary>
    ''' Links the selected keyword to the selected plan in MMKeyword, storing the caption in
    ''' getContentPersian form with OrderNo 1, then reloads dgvPlanKey. A link that already exists
    ''' is reported and not inserted; an empty caption does nothing.
    ''' </summary>
    Private Sub AddKey2Plan()
        If chkKeyword.SelectedItem Is Nothing _
                OrElse cmbPlan.SelectedItem Is Nothing _
               Then Exit Sub
        Dim l_keyCap As String = sd(chkKeyword.SelectedItem("c"))
        Dim l_keyCapFA As String = getContentPersian(l_keyCap).Trim
        Dim l_keyId As String = sd(chkKeyword.SelectedItem("id")).ToString.Trim
        If l_keyCap.Trim.Equals("") Then Exit Sub
        If getDT("select isnull(count(isnull(id,0)),0) from  MMKeyword where f_lwplanid=" _
                 & sd(cmbPlan.SelectedValue).ToString.Trim & " AND f_lwkeywordid=" & l_keyId, "").Rows(0)(0) > 0 Then
            MsgBox("کليد واژه " & vbCrLf & l_keyCap & vbCrLf & "تکراريست", MsgBoxStyle.Critical, "اطلاعت تکراريست")
            Exit Sub
        End If
        SQLExecCMD("insert into MMKeyword (Caption,OrderNo,f_lwplanid,f_lwkeywordid) " &
                   "values('" & l_keyCapFA.Replace("'", "''") & "',1," & sd(cmbPlan.SelectedValue).ToString.Trim & "," & l_keyId & ")", "")
        fetchPlanKeyword()
    End Sub

    Private Sub cntApproved_Opening(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles cntApproved.Opening
        If cmbPlan.SelectedItem Is Nothing OrElse dgv1.DataSource Is Nothing OrElse dgv1.CurrentCell Is Nothing Then Exit Sub
        cntApproved_AddPlanPrimary.Text = "اختصاص پلان """ & Split(cmbPlan.SelectedItem("caption"), "-")(0) & """ بعنوان کد اصلي اين حکم"
        cntApproved_AddPlanSecondary.Text = "اختصاص پلان """ & Split(cmbPlan.SelectedItem("caption"), "-")(0) & """ بعنوان کد فرعي اين حکم"
    End Sub

    ''' <summary>
    ''' Both menu items share this handler. sender is typed Object, so the call binds to the Object
    ''' overload, which picks primary when sender is cntApproved_AddPlanPrimary.
    ''' </summary>
    Private Sub cntApproved_AddPlanPrimary_Click(sender As System.Object, e As System.EventArgs) Handles cntApproved_AddPlanPrimary.Click, cntApproved_AddPlanSecondary.Click
        insertPlan(sender)
    End Sub
    ''' <summary>
    ''' Codes the current content row's section (lid) under the selected plan through
    ''' NORVEVIATanghihCommon.insertPlan, then marks the current cell yellow and reports success
    ''' with the row's p text. l_sPlanCode is set only after the insert, so the error message shows
    ''' it empty when the insert fails.
    ''' </summary>
    Private Sub insertPlan(ByVal a_isPrimaryPlan As Boolean)
        Dim l_logKey As String = Me.Name & ".updateNORVEVIAThesaurusPlan" & IIf(a_isPrimaryPlan, "1.", "2.")
        Dim l_sPlanCode As String = ""
        Dim l_approved As String = ""
        Try
            If cmbPlan.DataSource Is Nothing OrElse cmbPlan.SelectedItem Is Nothing OrElse cmbPlan.SelectedValue Is Nothing Then Exit Sub
            Dim l_dt As DataTable = dgv1.DataSource
            Dim l_lwSecId As String = sd(l_dt.DefaultView(dgv1.CurrentCell.RowIndex)("lid"))

            l_approved = sd(l_dt.DefaultView(dgv1.CurrentCell.RowIndex)("p"))
            NORVEVIATanghihCommon.insertPlan(cmbPlan.SelectedValue, l_lwSecId, a_isPrimaryPlan, "", l_logKey, False)
            dgv1.CurrentCell.Style.BackColor = Color.Yellow
            l_sPlanCode = (Split(sd(cmbPlan.SelectedItem("caption")), "-")(0)).Trim
            MsgBox("ثبت و اختصاص کد " & IIf(a_isPrimaryPlan, " اصلي ", " فرعي ") & l_sPlanCode & " به " & vbCrLf & l_approved & vbCrLf & "با موفقيت انجام شد", MsgBoxStyle.Information, "موفقيت در اختصاص کد " & IIf(a_isPrimaryPlan, " اصلي ", " فرعي "))
        Catch ex As Exception
            MsgBox("خطا در ثبت و اختصاص کد " & IIf(a_isPrimaryPlan, " اصلي ", " فرعي ") & l_sPlanCode & " به " & vbCrLf & l_approved & vbCrLf & ex.Message, MsgBoxStyle.Critical, "خطا در اختصاص کد " & IIf(a_isPrimaryPlan, " اصلي ", " فرعي "))
        End Try
    End Sub

    ''' <summary>
    ''' Repeats the selection checks before the Boolean overload reads dgv1.CurrentCell.
    ''' </summary>
    Private Sub insertPlan(ByVal a_sender As Object)
        If cmbPlan.SelectedItem Is Nothing OrElse dgv1.DataSource Is Nothing OrElse dgv1.CurrentCell Is Nothing Then Exit Sub
        insertPlan(a_sender Is cntApproved_AddPlanPrimary)
    End Sub

    Private Sub cntApproved_AddFav_Click(sender As System.Object, e As System.EventArgs) Handles cntApproved_AddFav.Click
        add2Fav()
    End Sub

    ''' <summary>
    ''' Collects the law ids and section ids of the selected dgv1 rows as comma-bounded lists and
    ''' hands them to a new frmFav through the Tag of its txtCaption and txtDesc1. Rows with law ids
    ''' 7 and 9, lid 31 and no lid, give laws ",7,9," and sections ",31,-1,", the -1 keeping the
    ''' lists aligned. With no row selected the current row is used, and a missing lid is then left
    ''' out.
    ''' </summary>
    Private Sub add2Fav()
        If dgv1.SelectedCells Is Nothing Then Exit Sub
        Dim l_dt As DataTable = dgv1.DataSource
        Dim l_laws As String = ","
        Dim l_sections As String = ","
        Dim l_frmFav As frmFav
        If l_dt IsNot Nothing Then
            For Each l_DGVR As DataGridViewRow In dgv1.SelectedRows
                l_laws = l_laws & l_dt.DefaultView(l_DGVR.Index)("id").ToString.Trim & ","
                If Not sd(l_dt.DefaultView(l_DGVR.Index)("lid")).ToString.Trim.Equals("") AndAlso Not IsDBNull(l_dt.DefaultView(l_DGVR.Index)("lid")) Then
                    l_sections = l_sections & l_dt.DefaultView(l_DGVR.Index)("lid").ToString.Trim & ","
                Else
                    l_sections = l_sections & "-1,"
                End If
            Next
        End If
        If l_laws.Trim.Equals(",") AndAlso l_sections.Trim.Equals(",") Then
            If dgv1.CurrentCell IsNot Nothing Then
                If dgv1.CurrentCell.RowIndex > -1 Then
                    Dim l_rowInedex As Integer = dgv1.CurrentCell.RowIndex
                    l_laws = l_laws & l_dt.DefaultView(l_rowInedex)("id").ToString.Trim & ","
                    If Not sd(l_dt.DefaultView(l_rowInedex)("lid")).ToString.Trim.Equals("") AndAlso Not IsDBNull(l_dt.DefaultView(l_rowInedex)("lid")) Then
                        l_sections = l_sections & l_dt.DefaultView(l_rowInedex)("lid").ToString.Trim & ","
                    End If
                End If
            End If
        End If
        If l_laws.Trim.Equals(",") AndAlso l_sections.Trim.Equals(",") Then
            MsgBox("هيچ آيتمي براي اضافه به سبد انتخاب نشده است!", MsgBoxStyle.Critical, "عدم انتخاب صحيح!")
            Exit Sub
        End If
        l_frmFav = New frmFav
        l_frmFav.MdiParent = Me.MdiParent
        l_frmFav.v_lwlawids = ""
        l_frmFav.v_lwlawsectionids = ""
        l_frmFav.txtCaption.Tag = l_laws
        l_frmFav.txtDesc1.Tag = l_sections
        ' The plan id is "0" when no plan is selected, as getPlanCurrID returns.
        l_frmFav.v_lwPlanId = CLng(getPlanCurrID())
        l_frmFav.Show()
    End Sub


    Private Function getPlanCurrID() As String
        If cmbPlan.SelectedValue Is Nothing OrElse sd(cmbPlan.SelectedValue).ToString.Trim.Equals("") Then
            Return "0"
        Else
            Return sd(cmbPlan.SelectedValue).ToString.Trim
        End If
    End Function

    Private Sub cntApproved_Note_Click(sender As System.Object, e As System.EventArgs) Handles cntApproved_Note.Click
        AddNote2LawSec()
    End Sub

    Private Sub AddNote2LawSec()

    End Sub

    ''' <summary>
    ''' Both body menu items reach showContentText for the current row, which does nothing when that
    ''' row is already shown.
    ''' </summary>
    Private Sub showBodyMatn(Optional a_isLastMatn As Boolean = True)
        If dgv1.CurrentCell Is Nothing Then Exit Sub
        WaitCursor(Me)
        Try
            showContentText(dgv1.CurrentCell.RowIndex)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "body error")
        End Try
        DefCursor(Me)
    End Sub

    Private Sub cntApproved_viewBodyCompleteFirst_Click(sender As System.Object, e As System.EventArgs) Handles cntApproved_viewBodyCompleteFirst.Click
        showBodyMatn(False)
    End Sub

    Private Sub cntApproved_viewBodyCompleteLast_Click(sender As System.Object, e As System.EventArgs) Handles cntApproved_viewBodyCompleteLast.Click
        showBodyMatn(True)
    End Sub

    ''' <summary>
    ''' Clears the filter text, reloads the full list and removes any row filter, with the selection
    ''' handler held off throughout.
    ''' </summary>
    Private Sub cntMenu1_LoadAllWord_Click(sender As System.Object, e As System.EventArgs) Handles cntMenu1_LoadAllWord.Click
        v_ignoreListSelect = True
        txtFilter.Text = ""
        loadWordAll()
        If v_dtKeyword IsNot Nothing Then
            v_dtKeyword.DefaultView.RowFilter = ""
        End If
        v_ignoreListSelect = False
    End Sub

    Private Sub cntMenu1_LoadPlanKeyword_Click(sender As System.Object, e As System.EventArgs) Handles cntMenu1_LoadPlanKeyword.Click
        txtFilter.Text = ""
        loadPlanWord()
    End Sub

    Private Sub cntMenu1_AddPlan1ToAllOfKeywordRes_Click(sender As System.Object, e As System.EventArgs) Handles cntMenu1_AddPlan1ToAllOfKeywordRes.Click
        insertPlan2AllResualt(True)
    End Sub
    Private Sub cntMenu1_AddPlan2ToAllOfKeywordRes_Click(sender As System.Object, e As System.EventArgs) Handles cntMenu1_AddPlan2ToAllOfKeywordRes.Click
        insertPlan2AllResualt(False)
    End Sub
    ''' <summary>
    ''' Both overloads only show a warning message box; no plan is assigned.
    ''' </summary>
    Public Sub insertPlan2AllResualt(ByVal a_isPrimaryPlan As Boolean)

        MsgBox("امکان اضافه کردن پلان  ، بدون بررسی دقيق امکان پذير نيست و جهت اطمينان بايد احکام مطالعه و به اندازه کافي بررسي گردد", MsgBoxStyle.Critical, "هشدار دقت عمليات")
    End Sub

    Public Sub insertPlan2AllResualt(ByVal a_planId As String, ByVal a_isPrimaryPlan As Boolean)

        MsgBox("امکان اضافه کردن پلان  ، بدون بررسی دقيق امکان پذير نيست و جهت اطمينان بايد احکام مطالعه و به اندازه کافي بررسي گردد", MsgBoxStyle.Critical, "هشدار دقت عمليات")
    End Sub

    Private Sub BtnShowAllSection_Click(sender As System.Object, e As System.EventArgs) Handles btnShowAllSection.Click
        showAllSection()
    End Sub

    ''' <summary>
    ''' Loads all content rows, optionally limited on rel_thesaurus_cap: the txtFilter text, raw or
    ''' in getPersianAlphabetic form, with or without wildcards per chkIsWordHoly, and with
    ''' chkIsMaliat checked also two fixed patterns joined by AND. The selected keyword is read only
    ''' for the caption, yet with none selected the indexer throws and the catch only beeps, so
    ''' nothing loads.
    ''' </summary>
    Public Sub showAllSection()
        Dim l_filter As String = ""
        Dim l_likeChr As String = IIf(chkIsWordHoly.Checked, "", "%")
        If Not txtFilter.Text.Trim.Equals("") Then
            l_filter = " rel_thesaurus_cap like '" & l_likeChr & txtFilter.Text.Trim.Replace("'", "''") & l_likeChr & "' "
            l_filter = l_filter & " OR rel_thesaurus_cap like '" & l_likeChr & getPersianAlphabetic(txtFilter.Text.Trim).Replace("'", "''") & l_likeChr & "' "
        End If
        If chkIsMaliat.Checked Then
            If l_filter.Trim.Equals("") Then
                l_filter = " rel_thesaurus_cap like '%مالیات%' or  rel_thesaurus_cap like '%ماليات%' "
            Else
                l_filter = " ( " & l_filter & " ) AND  ( rel_thesaurus_cap like '%مالیات%' or  rel_thesaurus_cap like '%ماليات%' ) "
            End If
        End If
        Try
            Dim l_caption As String = chkKeyword.SelectedItem("c")
            Dim l_id As String = chkKeyword.SelectedItem("srcId")
            DisplayHtml("خالي", wb1, False, Nothing)
            Me.Text = v_capForm & " - " & l_caption
            Dim l_dtG As DataTable = Nothing

            l_dtG = getDT(" select id,approvedcap c, approvedsec s,seccap p,rel_thesaurus_cap pl, roozmajmooeheader a ,sectextabstract ss" &
                          " , approvedsecid lid  from [NORVEVIALawCMSNew].[dbo].[NORVEVIADastourThesaurusContent]  " &
                          IIf(l_filter.Trim.Equals(""), "", " where " & l_filter) &
                          "  order by  roozmajmooeheader,approvedcap,approvedsecid ", "")
            l_dtG.DefaultView.AllowNew = False
            l_dtG.DefaultView.AllowDelete = False
            Dim l_recordCNT As Integer = l_dtG.Rows.Count
            setFormCapCNT(Me, v_capForm, l_recordCNT, l_recordCNT)
            v_currentRowIndex = -1
            v_ignoreCellChange = True
            dgv1.DataSource = l_dtG
            v_ignoreCellChange = False
            txtStatus.Text = l_dtG.DefaultView.Count.ToString.Trim & " OF " & l_dtG.Rows.Count.ToString.Trim
            Application.DoEvents()
        Catch ex As Exception
            Beep()
        End Try
    End Sub

    ''' <summary>
    ''' A refreshed list is a new table without the old filter, so filterWord reapplies txtFilter.
    ''' </summary>
    Private Sub BtnRefreshWithForceFilter_Click(sender As System.Object, e As System.EventArgs) Handles btnRefreshWithForceFilter.Click
        loadWordAll(True)
        filterWord()
    End Sub

    ''' <summary>
    ''' Takes the current row of the word grid; the duplicate check uses Find on dgvPlanKey's view,
    ''' sorted by caption in fetchPlanKeyword, and with no table there the CType result is Nothing
    ''' and the error is shown. The keyword is saved for the selected plan, with l_keywordId
    ''' starting at -1.
    ''' </summary>
    Private Sub CntWords_SaveKeyWord_Click(sender As System.Object, e As System.EventArgs) Handles cntWords_SaveKeyWord.Click
        Dim l_logKey As String = Me.Name & ".saveoraddkeyword2plan."
        Dim l_dt As DataTable = dgvKeywords.DataSource
        If l_dt Is Nothing OrElse dgvKeywords.CurrentCell Is Nothing OrElse dgvKeywords.CurrentCell.RowIndex = -1 Then Exit Sub
        Dim l_rowInedex As Integer = dgvKeywords.CurrentCell.RowIndex
        Dim l_caption As String = sd(l_dt.DefaultView(l_rowInedex)("c")).ToString.Trim

        WaitCursor(Me)
        Try
            If CType(dgvPlanKey.DataSource, DataTable).DefaultView.Find(l_caption) > -1 Then
                MsgBox("امکان ثبت کليدواژه تکراري وجود ندارد" & vbCrLf & l_caption & " : تکراريست ", MsgBoxStyle.Critical, "طلاعات تکراريست!!!")
                DefCursor(Me)
                Exit Sub
            End If
            Dim l_keywordId As Decimal = -1
            NORVEVIATanghihCommon.saveKeyword(l_caption, l_keywordId, CDec(cmbPlan.SelectedValue.ToString.Trim), l_logKey)
        Catch ex As Exception
            showErrorMSG(ex, "خطا در ثبت کليدواژه")
        End Try
        DefCursor(Me)
    End Sub
End Class
