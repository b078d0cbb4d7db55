' Lets a user sort keywords into three word types and browse the law sections each keyword is
' indexed to. init calls loadData, which copies the keyword table into v_dtKeyword.
' loadCheckListWord then binds a filtered copy of it to chkKeyword, and loadWhiteBlackGrayList
' splits the rows of types 1, 2 and 3 into three read-only grids. Double-clicking a keyword loads
' the matching law rows into dgv1, and clicking a row renders highlighted html into wb1. Menu and
' key handlers run SQL updates on LWKeyword or lwlawindex and then repeat the same change in
' v_dtKeyword and the grid tables, so nothing is reloaded from the database.
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.StartPanel
Imports System.Math
Imports SyveLia
Imports MySql.Data
Imports MySql.Data.Types
Imports MySql.Data.MySqlClient
Imports System.Data.SQLite
Imports PelnoNex
Imports System.Net.Mail
Imports System.Security.Cryptography
Imports System.Data.SqlClient

Public Class frmNORVEVIAWordProcessor
    Inherits frmNORVEVIACommon
    Public v_selected As String = ""
    ''' <summary>
    ''' Working copy of the keyword table shared by every handler. Its DefaultView.RowFilter holds
    ''' the current text filter, which loadCheckListWord reuses. AddWord, AddInfo2Word and
    ''' loadWhiteBlackGrayList replace this filter for a moment and must put it back.
    ''' </summary>
    Private v_dtKeyword As DataTable
    ''' <summary>
    ''' Base caption. chkKeyword_DoubleClick appends the selected keyword to this value rather than
    ''' to the current Me.Text, so keyword suffixes never pile up.
    ''' </summary>
    Private v_capForm As String = Me.Text

    Private v_isCompleteHtmlLoad As Boolean = False
    ''' <summary>
    ''' True while chkKeyword is being rebound. chkKeyword_DoubleClick returns early while it is
    ''' set.
    ''' </summary>
    Private v_ignoreListSelect As Boolean = False
    ''' <summary>
    ''' Set while dgv1.DataSource is replaced, so cell events raised by the binding do not render
    ''' content.
    ''' </summary>
    Private v_ignoreCellChange As Boolean = False
    Private v_ignorePlanChanged As Boolean = False
    ''' <summary>
    ''' Row of dgv1 that was last rendered, or -1 for none. showContentText uses it to skip
    ''' re-rendering the same row, and cntMenu1_AddWordMeanInLaw uses it to choose the row it
    ''' updates.
    ''' </summary>
    Private v_currentRowIndex As Integer = -1
    Public Event Action(ByRef a_sender As Object, ByVal a_request As String)
    Private Sub btnExit_Click(sender As System.Object, e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub loadData()
        ' The order matters: loadWhiteBlackGrayList reads v_dtKeyword, which loadWordAll fills.
        loadWordAll()
        loadWhiteBlackGrayList()
        ' The caption is captured again after loading, so later keyword suffixes are built on the
        ' caption the form has at this point.
        v_capForm = Me.Text
    End Sub

    Private Sub loadWordAll()
        ' Copy gives the form its own table, so the in-memory wordtype and field edits below
        ' change only this copy.
        v_dtKeyword = NORVEVIATanghihCommon.getWordsDT(Name & ".loadWordAll.", False).Copy
        v_dtKeyword.DefaultView.Sort = "id"
        loadCheckListWord()
    End Sub
    ''' <summary>
    ''' Rebinds chkKeyword to a fresh copy of v_dtKeyword, so the list's own sort and filter never
    ''' change v_dtKeyword's view. With no text filter and show-all unchecked, only wordtype '0' or
    ''' '' rows are listed. Otherwise the filter built by filterWord is reused, and that filter
    ''' already carries the show-all clause.
    ''' </summary>
    Private Sub loadCheckListWord()
        ' Assigning DataSource can raise selection events; the flag makes list handlers ignore
        ' them.
        v_ignoreListSelect = True
        Dim sortValue As String = "caption"
        Dim a_dt As DataTable = v_dtKeyword.Copy
        If sd(v_dtKeyword.DefaultView.RowFilter).ToString.Trim.Equals("") Then
            If Not chkIsShowAll.Checked Then
                a_dt.DefaultView.RowFilter = " wordtype like '0' or wordtype like ''   "
            End If
        Else
            a_dt.DefaultView.RowFilter = v_dtKeyword.DefaultView.RowFilter
        End If
        ' The sort column matches DisplayMember, so the list appears in caption order.
        a_dt.DefaultView.Sort = sortValue
        chkKeyword.DataSource = a_dt
        chkKeyword.DisplayMember = sortValue
        chkKeyword.ValueMember = "id"
        v_ignoreListSelect = False
    End Sub

    ''' <summary>
    ''' Splits rows of types 1, 2 and 3 into three tables made with Clone, which copies only the
    ''' schema. Rows of any other type, such as 0, appear in no grid. Each call builds new tables,
    ''' so F5 rebuilds the grids from the current in-memory types.
    ''' </summary>
    Private Sub loadWhiteBlackGrayList()

        Dim dtWhite As DataTable = v_dtKeyword.Clone
        Dim dtGray As DataTable = v_dtKeyword.Clone
        Dim dtBlack As DataTable = v_dtKeyword.Clone

        ' The user's text filter lives on this view, so it is saved here and restored once the
        ' split is done.
        Dim WordRF As String = v_dtKeyword.DefaultView.RowFilter
        v_dtKeyword.DefaultView.RowFilter = "wordtype like '1' or wordtype like '2'  or wordtype like '3'  "
        For Each row As DataRowView In v_dtKeyword.DefaultView
            If row("wordtype").ToString.Trim.Equals("1") Then
                ' LoadDataRow with True accepts the row, so it enters the grid table as unchanged.
                dtWhite.LoadDataRow(row.Row.ItemArray, True)
            ElseIf row("wordtype").ToString.Trim.Equals("2") Then
                dtGray.LoadDataRow(row.Row.ItemArray, True)
            ElseIf row("wordtype").ToString.Trim.Equals("3") Then
                dtBlack.LoadDataRow(row.Row.ItemArray, True)
            End If
        Next
        v_dtKeyword.DefaultView.RowFilter = WordRF

        dtWhite.DefaultView.Sort = "caption"
        ' The grids are read-only through their views. AddWord and AddInfo2Word turn these flags
        ' on only around their own in-memory updates.
        dtWhite.DefaultView.AllowEdit = False
        dtWhite.DefaultView.AllowDelete = False
        dtWhite.DefaultView.AllowNew = False
        Me.dgvWhiteWord.DataSource = dtWhite

        dtGray.DefaultView.Sort = "caption"
        dtGray.DefaultView.AllowEdit = False
        dtGray.DefaultView.AllowDelete = False
        dtGray.DefaultView.AllowNew = False
        Me.dgvGrayWord.DataSource = dtGray

        dtBlack.DefaultView.Sort = "caption"
        dtBlack.DefaultView.AllowEdit = False
        dtBlack.DefaultView.AllowDelete = False
        dtBlack.DefaultView.AllowNew = False
        Me.dgvBlackWord.DataSource = dtBlack
    End Sub

    ''' <summary>
    ''' Only applies the per-user control and menu settings through g_UserCurr; no data is loaded
    ''' here. On failure a message is shown and the handler stops.
    ''' </summary>
    Private Sub frmNORVEVIAWordProcessor_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Try
            g_UserCurr.setTrustyFormCTLs(Me, Me.Name)
            g_UserCurr.setTrustyFormMenues(Me, Me.Name)
        Catch ex As Exception
            MsgBox("خطا در دسترسي ها!!!" & vbCrLf & "جهت جلوگيري از مشکلات حتما به مدير سامانه اطلاع دهيد" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "")

            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Public entry point that loads all data. An error is shown in a message box, and the cursor
    ''' is still restored because DefCursor sits outside the Try.
    ''' </summary>
    Public Sub init()
        WaitCursor(Me)
        Try
            loadData()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "خطا در بارگذاری اطلاعات اوليه")
        End Try
        DefCursor(Me)

    End Sub

    ''' <summary>
    ''' Returns True for a value that is one character after trimming, or that IsNumeric accepts.
    ''' Examples: " a " gives True, "12" gives True, "ab" gives False. A Nothing argument throws on
    ''' Trim; the error is reported and False is returned.
    ''' </summary>
    Public Function isIgnoreWord4Key(ByVal a_w As String) As Boolean
        Dim retBool As Boolean = False

        Try
            If a_w.Trim.Length = 1 OrElse IsNumeric(a_w) Then
                retBool = True
            End If
        Catch ex As Exception
            mdlDB.showErrorMSG(ex, "isIgnoreWord4Key err!!")
        End Try

        Return retBool
    End Function

    ''' <summary>
    ''' Cleans a word in place through ByRef; blank input is left as it is. The method strips
    ''' brackets, quotes, punctuation and symbols, turns line breaks into spaces and collapses
    ''' doubled spaces. Dollar and percent signs are handled last by getValidStr.
    ''' </summary>
    Public Sub removeInvalidChr(ByRef a_w As String)
        If sd(a_w).Trim.Equals("") Then Exit Sub

        a_w = mdlDB.MReplace(a_w, ".", "")
        a_w = mdlDB.MReplace(a_w, "?", "")
        a_w = mdlDB.MReplace(a_w, "؟", "")
        a_w = mdlDB.MReplace(a_w, "(", "")
        a_w = mdlDB.MReplace(a_w, ")", "")
        a_w = mdlDB.MReplace(a_w, ")", "")
        a_w = mdlDB.MReplace(a_w, "(", "")
        a_w = mdlDB.MReplace(a_w, "|", "")
        a_w = mdlDB.MReplace(a_w, "[", "")
        a_w = mdlDB.MReplace(a_w, "]", "")

        ' CRLF is replaced before LF and CR on their own, so a CRLF pair becomes one space rather
        ' than two.
        a_w = mdlDB.MReplace(a_w, vbCrLf, " ")
        a_w = mdlDB.MReplace(a_w, vbLf, " ")
        a_w = mdlDB.MReplace(a_w, vbCr, " ")

        a_w = mdlDB.MReplace(a_w, Chr(34), "")
        a_w = mdlDB.MReplace(a_w, "*", "")
        a_w = mdlDB.MReplace(a_w, "#", "")
        a_w = mdlDB.MReplace(a_w, "«", "")
        a_w = mdlDB.MReplace(a_w, "»", "")
        a_w = mdlDB.MReplace(a_w, "{", "")
        a_w = mdlDB.MReplace(a_w, "}", "")
        ' Only doubled dashes and underscores are removed here; single ones inside a word stay
        ' unless the edge check below applies.
        a_w = mdlDB.MReplace(a_w, "--", "")
        a_w = mdlDB.MReplace(a_w, "--", "")

        a_w = mdlDB.MReplace(a_w, "__", "")
        a_w = mdlDB.MReplace(a_w, "__", "")

        a_w = mdlDB.MReplace(a_w, "ـ", "")
        a_w = mdlDB.MReplace(a_w, "`", "")

        a_w = mdlDB.MReplace(a_w, "‹‹", "")
        a_w = mdlDB.MReplace(a_w, "››", "")
        a_w = mdlDB.MReplace(a_w, Chr(147), "")
        a_w = mdlDB.MReplace(a_w, Chr(148), "")

        a_w = mdlDB.MReplace(a_w, "<", "")
        a_w = mdlDB.MReplace(a_w, ">", "")
        a_w = mdlDB.MReplace(a_w, "+", "")
        a_w = mdlDB.MReplace(a_w, "=", "")
        a_w = mdlDB.MReplace(a_w, "´", "")
        a_w = mdlDB.MReplace(a_w, "¤", "")
        a_w = mdlDB.MReplace(a_w, ChrW(&HAD) & ChrW(&HAD), "")


        ' The check runs on the trimmed value, and the first matching branch wins. For example,
        ' "_abc_def" loses every underscore and becomes "abcdef", while "a-b" is unchanged because
        ' neither end is a dash. A word that starts with "_" and ends with "-" loses only its
        ' underscores.
        If mdlDB.mmLeft(a_w.Trim, 1).Equals("_") OrElse mdlDB.mmRight(a_w.Trim, 1).Equals("_") Then
            a_w = mdlDB.MReplace(a_w, "_", "")
        ElseIf mdlDB.mmLeft(a_w.Trim, 1).Equals("-") OrElse mdlDB.mmRight(a_w.Trim, 1).Equals("-") Then
            a_w = mdlDB.MReplace(a_w, "-", "")
        ElseIf mdlDB.mmLeft(a_w.Trim, 1).Equals("_") OrElse mdlDB.mmRight(a_w.Trim, 1).Equals("_") Then
            a_w = mdlDB.MReplace(a_w, "_", "")
        End If

        ' Three passes let runs of spaces left by the earlier removals shrink further on each
        ' pass.
        For z As Integer = 0 To 2
            a_w = mdlDB.MReplace(a_w, "  ", " ")
            a_w = mdlDB.MReplace(a_w, ".", "")
        Next

        ' Each sign is removed only when some piece around it is not numeric; see getValidStr.
        a_w = getValidStr(a_w, "$")
        a_w = getValidStr(a_w, "%")


    End Sub

    ''' <summary>
    ''' Splits a_st on a_chr and removes every a_chr as soon as any piece fails IsNumeric; otherwise
    ''' a_st is returned unchanged. Example: "50%25" splits into "50" and "25", both numeric, so it
    ''' is kept. "100%" splits into "100" and "", and "" is not numeric, so the result is "100". A
    ''' sign at either end is therefore always removed.
    ''' </summary>
    Public Function getValidStr(ByVal a_st As String, ByVal a_chr As String) As String
        Dim words() As String = Split(a_st, a_chr)
        For Each word As String In words
            If Not IsNumeric(word) Then
                Return MReplace(a_st, a_chr, "")
            End If
        Next
        Return a_st
    End Function

    ''' <summary>
    ''' Navigates wb1 to a blank page and then writes the html into its document, so getInnerText
    ''' can read the rendered body.
    ''' </summary>
    Private Sub DisplayHtml4Process(ByVal html As String)
        Dim orgStr As String
        wb1.Navigate("about:blank")
        orgStr = Me.Text
        Me.Text = orgStr & " منتظر متن بدون تگ.... "
        Application.DoEvents()
        ' Busy-waits, pumping messages so the navigation can finish, until wb1.Document exists.
        ' The caption shows a waiting note and a beep sounds on each pass.
        While wb1.Document Is Nothing
            Beep()
            Application.DoEvents()
        End While
        ' The original caption is restored before the html is written.
        Me.Text = orgStr
        Application.DoEvents()
        wb1.Document.Write(html)
    End Sub

    ''' <summary>
    ''' Gets the plain text of html by rendering it in wb1. If the body or its text is missing, it
    ''' beeps and returns an empty string.
    ''' </summary>
    Private Function getInnerText(ByVal a_htmlText As String) As String
        Dim txtString As String = ""
        DisplayHtml4Process(a_htmlText)
        If Not wb1.Document.Body Is Nothing AndAlso Not wb1.Document.Body.InnerText Is Nothing Then
            txtString = wb1.Document.Body.InnerText
        Else
            Beep()
        End If
        Return txtString
    End Function
    Private Sub chkKeyword_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles chkKeyword.SelectedIndexChanged

    End Sub

    Private Sub dgv1_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv1.CellContentClick

    End Sub

    ''' <summary>
    ''' Wraps each occurrence of the selected keyword caption and its getContentPersian form in a
    ''' yellow and red span, and does the same for the filter text when one is set. Replace is
    ''' case-sensitive here by VB's default comparison.
    ''' </summary>
    Private Function applyHighlightAll(ByVal a_st As String) As String
        Dim retStr As String = a_st
        Dim v_selectedCap As String = chkKeyword.SelectedItem("caption").Trim
        Dim v_selectedCapPRS As String = getContentPersian(v_selectedCap).Trim

        retStr = Replace(retStr, v_selectedCap, "<span style=""background-color:yellow;color:red"">" & v_selectedCap & "</span>")
        retStr = Replace(retStr, v_selectedCapPRS, "<span style=""background-color:yellow;color:red"">" & v_selectedCapPRS & "</span>")
        ' Without filter text, only the keyword forms are highlighted.
        If txtFilter.Text.Trim.Equals("") Then Return retStr
        retStr = Replace(retStr, sd(txtFilter.Text).ToString.Trim, "<span style=""background-color:yellow;color:red"">" & sd(txtFilter.Text).ToString.Trim & "</span>")
        retStr = Replace(retStr, getContentPersian(sd(txtFilter.Text).ToString.Trim).Trim, "<span style=""background-color:yellow;color:red"">" & getContentPersian(sd(txtFilter.Text).ToString.Trim).Trim & "</span>")

        Return retStr
    End Function

    ''' <summary>
    ''' Renders row a_rowIndex of dgv1's current view into wb1. Full mode uses getBodyContent.
    ''' Otherwise it builds paragraphs from column c, from column p when lid is non-empty, and from
    ''' getSecText when lid is neither empty nor "null". A placeholder is shown first, and shown
    ''' again as a paragraph if the final document text is blank.
    ''' </summary>
    Private Sub showContentText(ByVal a_rowIndex As Integer, Optional ByVal a_isfullContent As Boolean = False, Optional ByVal a_isLastMatn As Boolean = True)

        If v_ignoreCellChange Then Exit Sub

        If a_rowIndex < 0 Then Exit Sub
        ' Clicking the same row again does not re-render the summary. Full mode always renders,
        ' which lets the body menu items force a refresh.
        If Not a_isfullContent AndAlso v_currentRowIndex = a_rowIndex Then Exit Sub
        ' The index is recorded before rendering, so cntMenu1_AddWordMeanInLaw targets this row
        ' even if the rendering below fails.
        v_currentRowIndex = a_rowIndex

        ' Rows are read through DefaultView, so a grid row index maps to the sorted view set in
        ' chkKeyword_DoubleClick and not to the raw table order.
        Dim dt As DataTable = dgv1.DataSource
        mdlDB.DisplayHtml("خـــــــالـــــــي", Me.wb1, False, Nothing)
        If dt Is Nothing Then Exit Sub
        Dim retStr As String = ""
        If a_rowIndex > -1 Then

            If a_isfullContent Then
                mdlDB.DisplayHtml(applyHighlightAll(getBodyContent(dt.DefaultView(a_rowIndex)("ID"), a_isLastMatn)), Me.wb1, False, Nothing)
            Else
                retStr &= "<p dir=""rtl"" style=""color:black""> " & applyHighlightAll(mdlDB.sd(dt.DefaultView(a_rowIndex)("c"))) & "</p>"
                If Not mdlDB.sd(dt.DefaultView(a_rowIndex)("lid")).ToString.Trim.Equals("") Then
                    retStr &= "<p dir=""rtl"" style=""color:black""> " & applyHighlightAll(mdlDB.sd(dt.DefaultView(a_rowIndex)("p"))) & "</p>"
                End If
                If Not mdlDB.sd(dt.DefaultView(a_rowIndex)("lid")).ToString.Trim.Equals("") AndAlso Not mdlDB.sd(dt.DefaultView(a_rowIndex)("lid")).ToString.ToLower.Trim.Equals("null") Then
                    Dim secno As String = ""
                    Dim SectionText As String
                    ' secno is passed to getSecText, but this method does not use its value
                    ' afterwards.
                    SectionText = NORVEVIATanghihCommon.getSecText(mdlDB.sd(dt.DefaultView(a_rowIndex)("lid")).ToString.Trim, secno)
                    retStr &= "<p dir=""rtl"" style=""color:black""> " & applyHighlightAll(SectionText) & "</p>"
                End If
                retStr = applyHighlightAll(retStr)
                mdlDB.DisplayHtml(retStr, Me.wb1, False, Nothing)
            End If
            If wb1.DocumentText.Trim.Equals("") Then
                mdlDB.DisplayHtml("<p dir=""rtl"">خـــــــالـــــــي</p>", Me.wb1, False, Nothing)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds the full html of one law: the getLawTopic result followed by one paragraph per
    ''' TextOrder. With a_isLastStateMatn the right join means a law with no sections still yields
    ''' one row, using the law caption as text, TextOrder 1 and StateNo 0. Otherwise rows come from
    ''' lwsectionf ordered by textorder.
    ''' </summary>
    Private Function getBodyContent(ByVal a_lawId As Decimal, Optional ByVal a_isLastStateMatn As Boolean = True) As String

        Dim dt As DataTable
        Dim str As String

        If a_isLastStateMatn Then
            str = " SELECT isnull(ls.SectionText,l.caption) SectionText, isnull(ls.TextOrder,1) TextOrder, isnull(ls.StateNo,0) StateNo,isnull(ls.F_CMBaseTableID_SectionStatus,l.F_CMBASETABLEID_LASTSTATUS) F_CMBaseTableID_SectionStatus ,ls.F_LWLawID,l.F_CMBASETABLEID_LASTSTATUS lwstatus,isnull(ls.id,0) id " & _
            "FROM lwsection ls right join lwlaw l on l.id=ls.F_LWLawID where l.id=" & a_lawId.ToString.Trim & " " & _
            "ORDER BY ls.F_LWLawID ASC , ls.TextOrder ASC,  ls.StateNo DESC"
            dt = getSQLiteNahadDT(str, Nothing, "")
        Else
            str = " select SectionText, TextOrder, StateNo,F_CMBaseTableID_SectionStatus ,F_LWLawID,id from lwsectionf where F_LWLAWID=" & a_lawId.ToString.Trim & "  order by F_LWLawID ASC, textorder ASC "
            dt = getSQLiteNahadDT(str, Nothing, "")
        End If
        Dim str2 As String
        ' The topic html opens the output, and the section paragraphs are appended after it.
        str2 = getLawTopic(a_lawId)
        ' Starts at -2 so the first row is always emitted. A row whose TextOrder matches the
        ' previous row is skipped. Example: orders 1, 1, 2 emit rows 1 and 3. In the lwsection
        ' branch the highest StateNo per order is kept.
        Dim prevorder As Integer = -2
        ' The law's own status, with null read as 0, is fetched separately. For 7, 5 or 9 every
        ' paragraph is red whatever its section status. Otherwise the colour comes from
        ' getLawStatusColor of the section status, and status 11 gets a bold prefix.
        Dim lwstatus As Integer = getSQLiteNahadDT("select isnull(F_CMBASETABLEID_LASTSTATUS,0) lwstatus from lwlaw where id=" & a_lawId.ToString.Trim, Nothing, "").Rows(0)(0)
        For Each row As DataRowView In dt.DefaultView
            If Not prevorder = row("TextOrder") Then
                If lwstatus = 7 OrElse lwstatus = 5 OrElse lwstatus = 9 Then
                    ' Single and double quotes are stripped from the section text before it is
                    ' embedded.
                    str2 &= "<p dir=""rtl"" style=""color:Red"">" & (Replace(Replace(row("SectionText").ToString, "'", ""), """", "")) & "</p>"
                Else


                    If row("F_CMBaseTableID_SectionStatus") = 11 Then
                        str2 &= "<p dir=""rtl"" style=""color:" & getLawStatusColor(row("F_CMBaseTableID_SectionStatus")) & """><b>تفسير :</b>" & (Replace(Replace(row("SectionText").ToString, "'", ""), """", "")) & "</p>"
                    Else
                        str2 &= "<p dir=""rtl"" style=""color:" & getLawStatusColor(row("F_CMBaseTableID_SectionStatus")) & """>" & (Replace(Replace(row("SectionText").ToString, "'", ""), """", "")) & "</p>"
                    End If
                End If
            End If
            ' prevorder is updated for every row, skipped ones included, so only the first row of
            ' each run of equal TextOrder values is emitted.
            prevorder = row("TextOrder")
        Next

        Try
            ' The assembled html is passed through getContentPersian before it is wrapped. If that
            ' throws, a message is shown and the unwrapped html is returned.
            str2 = "<html><body>" & getContentPersian(str2) & "</body></html>"
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "body error")
        End Try
        Return str2

    End Function

    Private Sub txtFilter_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtFilter.KeyPress
        ' Only Enter applies the filter; any other key just edits the text.
        If Asc(e.KeyChar) = Keys.Enter Then
            filterWord()
        End If
    End Sub

    ''' <summary>
    ''' Builds a RowFilter on v_dtKeyword and rebinds the list. dgv1 and wb1 are cleared first
    ''' because their content belongs to the previous keyword. Example: text "ab" with both boxes
    ''' unchecked gives " (caption like '%ab%' OR caption like '%&lt;getContentPersian form&gt;%')
    ''' AND  (wordtype like '0' or wordtype like '') ". With chkIsWordHoly checked there are no %
    ''' wildcards, so the caption must match exactly.
    ''' </summary>
    Private Sub filterWord()
        v_ignoreListSelect = True
        mdlDB.DisplayHtml(" ", Me.wb1, False, Nothing)

        Dim dt As DataTable = dgv1.DataSource
        If dt IsNot Nothing Then
            ' Clear empties the table still bound to dgv1, so the grid shows no rows.
            dt.Clear()
        End If
        Dim filterWordType As String = IIf(chkIsWordHoly.Checked, "", "%")
        Dim filterShowAll As String = IIf(chkIsShowAll.Checked, "", " (wordtype like '0' or wordtype like '') ")
        If txtFilter.Text.Trim.Equals("") Then
            ' Empty filter text leaves only the show-all clause. That clause is empty when
            ' show-all is checked, and then every word is listed.
            v_dtKeyword.DefaultView.RowFilter = filterShowAll
        Else
            Dim filterStr As String = ""
            ' Single quotes are doubled so the text stays one literal inside the DataView
            ' expression.
            filterStr = " (caption like '" & filterWordType & Replace(txtFilter.Text.Trim, "'", "''") & filterWordType & "' OR caption like '" & filterWordType & Replace(getContentPersian(txtFilter.Text.Trim), "'", "''") & filterWordType & "') "
            If Not filterShowAll.Trim.Equals("") Then
                If filterStr.Trim.Equals("") Then
                    filterStr = filterShowAll
                Else
                    filterStr &= " AND " & filterShowAll
                End If

            End If
            v_dtKeyword.DefaultView.RowFilter = filterStr
        End If
        loadCheckListWord()
        v_ignoreListSelect = False
    End Sub

    Private Sub dgv1_CellClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv1.CellClick

        If v_ignoreCellChange Then Exit Sub

        ' showContentText checks the same flag; this check also covers any call made here.
        showContentText(e.RowIndex)
    End Sub

    ''' <summary>
    ''' One handler serves all three word grids; the sender tells them apart.
    ''' </summary>
    Private Sub dgvWordList_CellContentDoubleClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGrayWord.CellContentDoubleClick, dgvWhiteWord.CellContentDoubleClick, dgvBlackWord.CellContentDoubleClick
        WaitCursor(Me)
        Try
            Dim dgvW As DataGridView = CType(sender, DataGridView)
            dgvWordDBLClick(dgvW, e.RowIndex)
        Catch ex As Exception
            mdlDB.showErrorMSG(ex, "خطا در فيلتر واژه")
        End Try
        DefCursor(Me)

    End Sub

    ''' <summary>
    ''' Makes the double-clicked classified word the filter. Both boxes are checked first, so the
    ''' match is exact and words of every type are included.
    ''' </summary>
    Private Sub dgvWordDBLClick(ByRef a_dgv As DataGridView, ByVal a_rowIndex As Integer)
        If a_dgv.DataSource Is Nothing Then Exit Sub
        If a_rowIndex < 0 Then Exit Sub
        Dim dt As DataTable = a_dgv.DataSource
        chkIsShowAll.Checked = True
        chkIsWordHoly.Checked = True
        txtFilter.Text = sd(dt.DefaultView(a_rowIndex)("caption"))
        filterWord()
    End Sub

    Private Sub cntMenu1_AddWordApproved_Click(sender As System.Object, e As System.EventArgs) Handles cntMenu1_AddWordApproved.Click
        ' Type 1 rows go to dgvWhiteWord.
        AddWord("1")
    End Sub
    ''' <summary>
    ''' Sets wordtype in LWKeyword for the selected keyword or keywords, then repeats the change in
    ''' v_dtKeyword and appends the rows to the grid for the new type. The id list for several items
    ''' ends with a 0 that closes the trailing comma: ids 5 and 9 give " (5,9,0)", and a single id
    ''' gives " (5) ". wstring is used only in the error caption.
    ''' </summary>
    Private Sub AddWord(ByVal a_wordType As String)
        If chkKeyword.SelectedItem Is Nothing AndAlso chkKeyword.SelectedItems Is Nothing Then Exit Sub
        ' The index is remembered so the list can reselect the same position after rebinding. A
        ' reclassified word drops out of the unclassified list, so the next word moves into that
        ' place.
        Dim ssIndex As Integer = chkKeyword.SelectedIndex
        WaitCursor(Me)
        Dim wstring As String = " تاييد شده "
        If a_wordType.Trim.Equals("2") Then
            wstring = " مردد "
        ElseIf a_wordType.Trim.Equals("3") Then
            wstring = " حذفي "
        End If
        Try

            Dim keystr As String
            Dim keystrPRS As String
            keystr = mdlDB.sd(chkKeyword.SelectedItem("caption"))
            keystrPRS = getContentPersian(keystr).Trim
            Dim WordIDs As String = ""

            If Not chkKeyword.SelectedItems Is Nothing AndAlso chkKeyword.SelectedItems.Count > 1 Then
                For Each RR As DataRowView In chkKeyword.SelectedItems
                    WordIDs &= RR("id").ToString.Trim & ","
                Next
                WordIDs &= "0)"
                WordIDs = " (" & WordIDs
            Else
                WordIDs = " (" & mdlDB.sd(chkKeyword.SelectedItem("id")).ToString.Trim & ") "
            End If

            If WordIDs.Trim.Equals("") Then Exit Sub

            ' The second argument is a label built from the form name, the type, the ids and the
            ' caption.
            SQLExecCMD("update  LWKeyword  set wordtype=" & a_wordType.Trim & "  where id IN " & WordIDs, Name & ".AddWord.WT." & a_wordType.Trim & ".WrdID." & WordIDs.Trim & ".w." & keystr)

            Dim WordRF As String = v_dtKeyword.DefaultView.RowFilter
            ' The view is narrowed to the same id list, so only the changed rows are updated in
            ' memory.
            v_dtKeyword.DefaultView.RowFilter = " id in " & WordIDs.Trim
            For Each rowKy As DataRowView In v_dtKeyword.DefaultView
                ' With the type changed in memory, loadCheckListWord drops the word from the
                ' unclassified list without a reload.
                rowKy("wordtype") = a_wordType
                rowKy.EndEdit()

                If a_wordType.Trim.Equals("1") Then
                    Dim dt As DataTable = Me.dgvWhiteWord.DataSource
                    ' AllowNew is opened only for the load and then set back, keeping the grid
                    ' read-only.
                    dt.DefaultView.AllowNew = True
                    dt.LoadDataRow(rowKy.Row.ItemArray, True)
                    dt.DefaultView.AllowNew = False
                    Me.dgvWhiteWord.DataSource = dt
                ElseIf a_wordType.Trim.Equals("2") Then
                    Dim dt As DataTable = Me.dgvGrayWord.DataSource
                    dt.DefaultView.AllowNew = True
                    dt.LoadDataRow(rowKy.Row.ItemArray, True)
                    dt.DefaultView.AllowNew = False
                    Me.dgvGrayWord.DataSource = dt
                ElseIf a_wordType.Trim.Equals("3") Then
                    Dim dt As DataTable = Me.dgvBlackWord.DataSource
                    dt.DefaultView.AllowNew = True
                    dt.LoadDataRow(rowKy.Row.ItemArray, True)
                    dt.DefaultView.AllowNew = False
                    Me.dgvBlackWord.DataSource = dt
                End If

            Next
            ' The saved filter must be back in place before loadCheckListWord, which copies it.
            v_dtKeyword.DefaultView.RowFilter = WordRF
            chkKeyword.ClearSelected()
            loadCheckListWord()
            ' The index is reselected only when it is still inside the shorter list.
            If ssIndex < chkKeyword.Items.Count Then chkKeyword.SelectedIndex = ssIndex
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "خطا در اضافه کردن به ليست واژه هاي " & wstring)
        End Try
        DefCursor(Me)

    End Sub

    Private Sub cntApproved_AddFav_Click(sender As System.Object, e As System.EventArgs) Handles cntApproved_AddFav.Click

        add2Fav()
    End Sub

    ''' <summary>
    ''' Collects law ids and section ids (-1 for a selected row without one) of the selected rows as
    ''' comma-wrapped lists such as ",12,15,". If no row is selected, the current cell's row is
    ''' used. frmFav receives the lists through the Tag properties.
    ''' </summary>
    Private Sub add2Fav()
        If dgv1.SelectedCells Is Nothing Then Exit Sub
        Dim dt As DataTable = dgv1.DataSource
        Dim lwids As String = ","
        Dim lwsecids As String = ","
        If dt IsNot Nothing Then
            For Each row As DataGridViewRow In dgv1.SelectedRows
                lwids &= dt.DefaultView(row.Index)("id").ToString.Trim & ","
                If Not mdlDB.sd(dt.DefaultView(row.Index)("lid")).ToString.Trim.Equals("") AndAlso Not IsDBNull(dt.DefaultView(row.Index)("lid")) Then
                    lwsecids &= dt.DefaultView(row.Index)("lid").ToString.Trim & ","
                Else
                    lwsecids &= "-1,"
                End If
            Next
        End If
        ' This fallback runs only when no whole row is selected. Unlike the loop, it adds nothing
        ' to lwsecids for a row without lid, so lwsecids can stay ",".
        If lwids.Trim.Equals(",") AndAlso lwsecids.Trim.Equals(",") AndAlso dgv1.CurrentCell IsNot Nothing AndAlso dgv1.CurrentCell.RowIndex > -1 Then
            Dim rndex As Integer = dgv1.CurrentCell.RowIndex
            lwids &= dt.DefaultView(rndex)("id").ToString.Trim & ","
            If Not mdlDB.sd(dt.DefaultView(rndex)("lid")).ToString.Trim.Equals("") AndAlso Not IsDBNull(dt.DefaultView(rndex)("lid")) Then
                lwsecids &= dt.DefaultView(rndex)("lid").ToString.Trim & ","
            End If
        End If

        ' Both lists still being just "," means no row was found.
        If lwids.Trim.Equals(",") AndAlso lwsecids.Trim.Equals(",") Then
            MsgBox("هيچ آيتمي براي اضافه به سبد انتخاب نشده است!", MsgBoxStyle.Critical, "عدم انتخاب صحيح!")

        Else

            Dim childform As New frmFav
            ' frmFav opens without blocking in the same MDI parent, with empty id fields and plan
            ' id -1.
            childform.MdiParent = Me.MdiParent
            childform.v_lwlawids = ""
            childform.v_lwlawsectionids = ""
            childform.txtCaption.Tag = lwids
            childform.txtDesc1.Tag = lwsecids
            childform.v_lwPlanId = -1
            childform.Show()

        End If

    End Sub

    Private Sub cntApproved_Note_Click(sender As System.Object, e As System.EventArgs) Handles cntApproved_Note.Click
        AddNote2LawSec()
    End Sub

    ''' <summary>
    ''' Works on the current row. It loads the section text from lwsectionf by lid, previews column
    ''' p and that text in wb1, and opens frmNote modally with the law and section ids; the section
    ''' id may be empty.
    ''' </summary>
    Private Sub AddNote2LawSec()
        If dgv1.CurrentCell Is Nothing Then Exit Sub
        Dim rndex As Integer = dgv1.CurrentCell.RowIndex
        Dim dt As DataTable = dgv1.DataSource
        If rndex < 0 OrElse dt Is Nothing Then Exit Sub

        Dim Frm As New frmNote
        Frm.Text = "يادداشت " & dt.DefaultView(rndex)("c")
        Dim SecID As String = mdlDB.sd(dt.DefaultView(rndex)("lid")).ToString.Trim
        Dim SecText As String = ""
        If Not SecID.Trim.Equals("") Then
            Dim dtsec As DataTable = getDT("select sectiontext from lwsectionf where id=" & SecID, Name & ".AddNote2LawSec.getSecTxt.ID." & SecID)
            If Not dtsec Is Nothing AndAlso dtsec.Rows.Count > 0 Then
                SecText = mdlDB.sd(dtsec.Rows(0)("sectiontext"))
            End If

        End If
        mdlDB.DisplayHtml("<p dir=""rtl"" style=""color:black""> " & mdlDB.sd(dt.DefaultView(rndex)("p")) & IIf(SecID.Equals(""), "", "<br>" & SecText & "</br>") & "</p>", Me.wb1, False, Nothing)
        ' The placeholder replaces the preview when both column p and the section text are blank.
        If (mdlDB.sd(dt.DefaultView(rndex)("p")).ToString & SecText).Trim.Equals("") Then
            mdlDB.DisplayHtml("<p dir=""rtl"">خـــــــالـــــــي</p>", Me.wb1, False, Nothing)
        End If
        Frm.v_lawId = dt.DefaultView(rndex)("id").ToString.Trim
        Frm.v_secId = dt.DefaultView(rndex)("lid").ToString.Trim
        Frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Errors are shown, and the cursor is always restored.
    ''' </summary>
    Private Sub showBodyMatn(Optional ByVal a_isLastMatn As Boolean = True)
        ' Passes True for full content, which skips the same-row check in showContentText.
        If dgv1.CurrentCell Is Nothing Then Exit Sub
        WaitCursor(Me)
        Try
            showContentText(dgv1.CurrentCell.RowIndex, True, a_isLastMatn)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "body error")
        End Try
        DefCursor(Me)
    End Sub
    Private Sub cntApproved_viewBodyCompleteFirst_Click(sender As System.Object, e As System.EventArgs) Handles cntApproved_viewBodyCompleteFirst.Click
        ' False reads the lwsectionf branch of getBodyContent.
        showBodyMatn(False)
    End Sub
    Private Sub cntApproved_viewBodyCompleteLast_Click(sender As System.Object, e As System.EventArgs) Handles cntApproved_viewBodyCompleteLast.Click
        ' True reads the lwsection branch, where the highest StateNo per TextOrder wins.
        showBodyMatn(True)
    End Sub

    Private Sub cntMenu1_AddWordBlackList_Click(sender As System.Object, e As System.EventArgs) Handles cntMenu1_AddWordBlackList.Click

        ' Type 3 rows go to dgvBlackWord.
        AddWord("3")
    End Sub

    Private Sub cntMenu1_AddWordVacillatory_Click(sender As System.Object, e As System.EventArgs) Handles cntMenu1__AddWordVacillatory.Click
        ' Type 2 rows go to dgvGrayWord.
        AddWord("2")
    End Sub

    Private Sub chkKeyword_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles chkKeyword.KeyPress
        ' Enter classifies the word as type 1; Space loads its laws just as a double-click does.
        If Asc(e.KeyChar) = Keys.Enter Then
            AddWord(1)
        ElseIf Asc(e.KeyChar) = Keys.Space Then
            chkKeyword_DoubleClick(Nothing, Nothing)
        End If
    End Sub

    Private Sub chkKeyword_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles chkKeyword.KeyUp
        ' Shift+Delete must be tested first, because the plain Delete branch would catch it too.
        ' Shift+Delete gives type 2 and Delete gives type 3.
        If e.Shift AndAlso e.KeyCode = Keys.Delete Then
            AddWord(2)
        ElseIf e.KeyCode = Keys.Delete Then
            AddWord(3)
        ElseIf e.KeyCode = Keys.F5 Then
            Dim ssIndex As Integer = chkKeyword.SelectedIndex
            loadCheckListWord()
            loadWhiteBlackGrayList()
            Try
                chkKeyword.SelectedIndex = ssIndex
            Catch ex As Exception

            End Try

        End If
    End Sub

    ''' <summary>
    ''' Loads every law indexed to the selected keyword with islaw&lt;&gt;0. The left join on the
    ''' indexed section id keeps law-level entries as rows with a null lid, and ws carries the
    ''' stored meaning. Any error only beeps.
    ''' </summary>
    Private Sub chkKeyword_DoubleClick(sender As Object, e As System.EventArgs) Handles chkKeyword.DoubleClick
        If v_ignoreListSelect Then Exit Sub
        Try
            Dim sSTDB As String = chkKeyword.SelectedItem("caption")
            mdlDB.DisplayHtml("خالي", Me.wb1, False, Nothing)
            Me.Text = v_capForm & " - " & sSTDB
            Dim dt As DataTable = Nothing
            dt = getDT(" select distinct l.id, l.caption c,'' s, ls.id lid,ls.TextOrder t,ls.FULLPATH p,  ls.StateNo sn,l.lawno,l.sno , li.wordmeanlawsec ws  " & _
            "from lwlaw l inner join lwlawindex li on li.f_lwlawid=l.id  AND l.islaw<>0 AND li.f_lwkeywordid=" & chkKeyword.SelectedItem("id").ToString.Trim & " " & _
            " left   join lwsection ls on l.id=ls.F_lwlawid and ls.id=li.f_lwsectionid ", "")

            ' This view order is the one showContentText and the menu handlers index into.
            dt.DefaultView.Sort = "sno ASC , t ASC,  sn DESC "
            dt.DefaultView.AllowNew = False
            dt.DefaultView.AllowDelete = False


            Dim rcnt As Integer = dt.Rows.Count
            setFormCapCNT(Me, v_capForm, rcnt, rcnt)

            ' Resetting to -1 makes the first click on the new rows render even if it lands on an
            ' index used before.
            v_currentRowIndex = -1
            ' The flag stays set while DataSource changes, so binding events do not render
            ' content.
            v_ignoreCellChange = True
            dgv1.DataSource = dt
            ' The keyword id is kept so cntMenu1_AddWordMeanInLaw can check that dgv1's rows
            ' belong to the selected keyword.
            dgv1.Tag = chkKeyword.SelectedItem("id").ToString.Trim
            v_ignoreCellChange = False
        Catch ex As Exception
            Beep()
        End Try
    End Sub

    Private Sub chkKeyword_Leave(sender As Object, e As System.EventArgs) Handles chkKeyword.Leave

    End Sub

    Private Sub cntMenu1_AddWordNote_Click(sender As System.Object, e As System.EventArgs) Handles cntMenu1_AddWordNote.Click
        ' An InputBox that is cancelled returns "", which makes AddInfo2Word exit without changes.
        AddInfo2Word(InputBox("لطفا توضيحات مورد نظر خود را وارد نماييد", "ثبت يادداشت توضيحي براي واژه"), "desc1")
    End Sub
    ''' <summary>
    ''' Writes a_desc into column a_fldName of LWKeyword for the selected ids. The column name is
    ''' placed into the SQL as is, and the callers here pass only desc1, capmean or captionedited.
    ''' The change is then repeated in v_dtKeyword and in whichever grid holds each row, chosen by
    ''' its wordtype.
    ''' </summary>
    Private Sub AddInfo2Word(ByVal a_desc As String, ByVal a_fldName As String)
        ' AndAlso binds tighter than OrElse, so a blank description always exits.
        If chkKeyword.SelectedItem Is Nothing AndAlso chkKeyword.SelectedItems Is Nothing OrElse sd(a_desc).ToString.Trim.Equals("") Then Exit Sub
        WaitCursor(Me)
        Dim ssIndex As Integer = chkKeyword.SelectedIndex


        Try


            Dim WordIDs As String = ""

            If Not chkKeyword.SelectedItems Is Nothing AndAlso chkKeyword.SelectedItems.Count > 1 Then
                For Each RR As DataRowView In chkKeyword.SelectedItems
                    WordIDs &= RR("id").ToString.Trim & ","
                Next
                WordIDs &= "0)"
                WordIDs = " (" & WordIDs
            Else
                WordIDs = " (" & mdlDB.sd(chkKeyword.SelectedItem("id")).ToString.Trim & ") "
            End If

            If WordIDs.Trim.Equals("") Then Exit Sub

            ' Single quotes in the text are doubled; the id list is built just as in AddWord.
            SQLExecCMD("update  LWKeyword  set " & a_fldName & "='" & Replace(a_desc.Trim, "'", "''") & "'  where id IN " & WordIDs, Name & ".AddInfo2Word.fld." & a_fldName.Trim & ".WrdID." & WordIDs.Trim & ".desc1." & a_desc)

            Dim WordRF As String = v_dtKeyword.DefaultView.RowFilter
            v_dtKeyword.DefaultView.RowFilter = " id in " & WordIDs.Trim
            For Each rowKy As DataRowView In v_dtKeyword.DefaultView
                rowKy(a_fldName) = a_desc
                rowKy.EndEdit()

                If rowKy("wordtype").ToString.Trim.Equals("1") Then
                    Dim dt As DataTable = Me.dgvWhiteWord.DataSource
                    dt.DefaultView.AllowEdit = True
                    Dim gridRF As String = dt.DefaultView.RowFilter
                    ' The grid view is narrowed to this id to find its row, and its previous
                    ' filter is restored right after.
                    dt.DefaultView.RowFilter = " id = " & rowKy("id").ToString.Trim
                    If dt.DefaultView.Count > 0 Then
                        dt.DefaultView(0)(a_fldName) = a_desc
                        dt.DefaultView(0).EndEdit()
                    End If
                    dt.DefaultView.RowFilter = gridRF
                    dt.DefaultView.AllowEdit = False
                    Me.dgvWhiteWord.DataSource = dt
                ElseIf rowKy("wordtype").ToString.Trim.Equals("2") Then
                    Dim dt As DataTable = Me.dgvGrayWord.DataSource
                    dt.DefaultView.AllowEdit = True
                    Dim gridRF As String = dt.DefaultView.RowFilter
                    dt.DefaultView.RowFilter = " id = " & rowKy("id").ToString.Trim
                    If dt.DefaultView.Count > 0 Then
                        dt.DefaultView(0)(a_fldName) = a_desc
                        dt.DefaultView(0).EndEdit()
                    End If
                    dt.DefaultView.RowFilter = gridRF
                    dt.DefaultView.AllowEdit = False
                    Me.dgvGrayWord.DataSource = dt
                ElseIf rowKy("wordtype").ToString.Trim.Equals("3") Then
                    Dim dt As DataTable = Me.dgvBlackWord.DataSource
                    dt.DefaultView.AllowEdit = True
                    Dim gridRF As String = dt.DefaultView.RowFilter
                    dt.DefaultView.RowFilter = " id = " & rowKy("id").ToString.Trim
                    If dt.DefaultView.Count > 0 Then
                        dt.DefaultView(0)(a_fldName) = a_desc
                        dt.DefaultView(0).EndEdit()
                    End If
                    dt.DefaultView.RowFilter = gridRF
                    dt.DefaultView.AllowEdit = False
                    Me.dgvBlackWord.DataSource = dt
                End If

            Next
            v_dtKeyword.DefaultView.RowFilter = WordRF
            chkKeyword.ClearSelected()
            loadCheckListWord()
            chkKeyword.SelectedIndex = ssIndex
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "خطا در بروزرساني تغييرات واژه ها ")
        End Try
        DefCursor(Me)
    End Sub

    Private Sub cntMenu1_AddWordMeanInLaw_Click(sender As System.Object, e As System.EventArgs) Handles cntMenu1_AddWordMeanInLaw.Click
        ' Records what the keyword means in the current law row. The prompt offers the keyword
        ' itself as the default answer.
        If chkKeyword.SelectedItem Is Nothing Then Exit Sub
        Dim keystr As String = sd(chkKeyword.SelectedItem("caption")).ToString.Trim
        Dim secmean As String = InputBox("معني واژه " & keystr & "  از مراد قانونگذار در حکم مصوبه را ثبت کنيد", "قانونگذار، واژه " & keystr & "   را به چه معني يا موضوعي در حکم مصوبه استفاده کرده است", keystr)
        If keystr.Trim.Equals("") OrElse secmean.Trim.Equals("") Then Exit Sub

        WaitCursor(Me)
        Try
            Dim WordID As String = sd(chkKeyword.SelectedItem("id")).ToString.Trim
            If WordID.Trim.Equals("") Then Exit Sub
            ' Stops when dgv1 holds rows loaded for a different keyword than the one now selected.
            If Not WordID.Trim.Equals(sd(dgv1.Tag).ToString.Trim) Then
                showErrorMSG("احکام مرتبط با واژه" & vbCrLf & keystr & vbCrLf & "درست انتخاب نشده است", "مغايرت در انتخاب حکم مرتبط با واژه")
                Exit Sub
            End If
            Dim lwId As String = ""
            Dim secId As String = ""
            If v_currentRowIndex < 0 Then Exit Sub
            Dim dt As DataTable = dgv1.DataSource
            If dt Is Nothing Then Exit Sub
            lwId = sd(dt.DefaultView(v_currentRowIndex)("id")).ToString.Trim
            secId = sd(dt.DefaultView(v_currentRowIndex)("lid")).ToString.Trim

            If WordID.Trim.Equals("") OrElse lwId.Equals("") Then Exit Sub

            ' When secId is empty the section condition is left out, so every index row of this
            ' keyword and law is updated.
            SQLExecCMD("update  lwlawindex  set wordmeanlawsec='" & Replace(secmean.Trim, "'", "''") & "'  where f_lwkeywordid=" & WordID & IIf(secId.Equals(""), "", " AND  f_lwsectionid =" & secId) & "  AND f_lwlawid=" & lwId, Name & ".AddWordMeanInLaw.WrdID." & WordID.Trim & ".lwId." & lwId & ".secId." & secId & ".mean." & secmean)

            ' The meaning is also stored in the row's ws column, so the grid shows it without a
            ' reload.
            dt.DefaultView(v_currentRowIndex)("ws") = secmean
            dt.DefaultView(v_currentRowIndex).Row.EndEdit()


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "خطا در بروزرساني تغييرات واژه ها ")
        End Try
        DefCursor(Me)
    End Sub

    Private Sub cntMenu1_AddWordMean_Click(sender As System.Object, e As System.EventArgs) Handles cntMenu1_AddWordMean.Click
        ' Stores the text in the capmean column.
        AddInfo2Word(InputBox("لطفا کلمات هم معني و مترادف واژه را وارد نماييد", "ثبت مترادفها و کلمات هم معني براي واژه"), "capmean")
    End Sub

    Private Sub cntMenu1_EditWord_Click(sender As System.Object, e As System.EventArgs) Handles cntMenu1_EditWord.Click
        ' Stores the text in the captionedited column.
        AddInfo2Word(InputBox("لطفا نگارش و املاء صحيح و مدنظر واژه را وارد نمائيد", "اصلاح نگارشي و املائي واژه"), "captionedited")
    End Sub


    Private Sub cntApproved_AddWordMeanInLaw_Click(sender As System.Object, e As System.EventArgs) Handles cntَApproved_AddWordMeanInLaw.Click
        ' Shares the keyword-meaning logic of the main menu item.
        cntMenu1_AddWordMeanInLaw_Click(Nothing, Nothing)
    End Sub

    Private Sub txtFilter_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtFilter.TextChanged

    End Sub
End Class
