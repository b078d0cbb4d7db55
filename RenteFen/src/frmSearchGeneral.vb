Imports RenteFen.mdlDB
Public Class frmSearchGeneral
#Region "Declares-------------------------------------------"

    Public Event Action(ByRef a_Sender As Object, ByVal a_request As String)
    ''' <summary>
    ''' Set to True while dgv1 is being rebound in search, so showContentText and both double-click
    ''' handlers return at once during that time.
    ''' </summary>
    Dim v_ignoreCellChange As Boolean = False
    Public v_type As Integer
    ''' <summary>
    ''' Index of the row last rendered by showContentText. The value -2 matches no grid row and no
    ''' header index (-1), so the next pick after a reset always renders.
    ''' </summary>
    Dim v_rowIndx As Integer = -2
    Private WithEvents v_frmPlanSelect As frmPlan
    ''' <summary>
    ''' Given its four columns (SecId, IndexFrom, IndexTo, SecText) in the Load handler.
    ''' </summary>
    Dim v_dtSecText As DataTable = New DataTable
    Private WithEvents v_IEDoc As HtmlDocument
    ''' <summary>
    ''' The element last clicked in the browser document, and its style as it was before the green
    ''' border was applied. The next click uses this saved style to restore the element.
    ''' </summary>
    Dim v_currElement As HtmlElement
    Dim v_currElmStyle As String = ""
    Private WithEvents v_frmTang As frmTanghih
    ''' <summary>
    ''' Prefix for every trace label passed to getDT and the other helpers. It is also part of the
    ''' registry section that holds the search-option settings.
    ''' </summary>
    Public v_callerName As String = ""
    Public v_lwlawId4Related As String = ""
    Public vp_isDoc As Boolean = False
    ''' <summary>
    ''' Set by getBodyContentHTML to the law whose text is being built.
    ''' </summary>
    Dim vp_lwLawID As Decimal = 0
#End Region
#Region "Seach---------------------------------------------------"
    Private Sub btnSearch_Click(sender As System.Object, e As System.EventArgs) Handles btnSearch.Click
        search()
    End Sub
    ''' <summary>
    ''' Public entry point used by the Search button and the Enter key. It wraps the real search in
    ''' the wait cursor and turns any exception into a message box.
    ''' </summary>
    Public Sub search()
        WaitCursor(Me)
        Try
            search(False, False)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        DefCursor(Me)
    End Sub
    ''' <summary>
    ''' Builds a WHERE clause from the search text, the type checkboxes and the date range, then
    ''' binds the matching laws to dgv1. Inside the text condition, the caption and section
    ''' conditions for one word are ORed together, and the words are ANDed. For example, the words
    ''' "a b" with both scopes checked give "( capA OR secA ) AND ( capB OR secB )".
    ''' </summary>
    Private Sub search(a_isPlanList As Boolean, a_isApprovedRelated As Boolean)
        Dim v_procName As String = v_callerName & Me.Name & ".search"
        If Me.cmnuSearchOptions_AllAbleWords.Checked Then
            v_procName &= ".AllAbleWords."
        End If
        If Me.cmnuSearchOptions_WordMeans.Checked Then
            v_procName &= ".WordMeans."
        End If
        ' Resetting to -2 makes the first row picked after a new search render, even if it has the
        ' same index as the row shown before.
        v_rowIndx = -2
        WaitCursor(Me)
        Dim v_Wherestr As String = ""
        '-----SearchTextPart
        Dim v_WordsListAnd As String = ""
        Dim v_WordsListOr As String = ""
        ' Text entered with neither Caption nor Section checked stops the search with a message.
        If Not txtSearch.Text.Trim.Equals("") Then
            If Not chkIsCaption.Checked And Not chkIsSection.Checked Then
                MsgBox("لطفا محدوده جستجو را در عنوان و يا متن مصوبات مشخص نماييد", MsgBoxStyle.Critical, "")
                Exit Sub
            End If
        End If
        If Not txtSearch.Text.Trim.Equals("") AndAlso (chkIsCaption.Checked OrElse chkIsSection.Checked) Then
            v_procName &= ".S." & txtSearch.Text
            Dim v_lst() As String
            Dim v_sttxt As String = txtSearch.Text
            ' Padding brackets with spaces makes Split return them as separate tokens. For
            ' example, "(a b)" becomes " ( a b ) ", which gives the tokens "(", "a", "b" and ")"
            ' plus empty ones that the loop skips.
            If txtSearch.Text.Contains(")") Then v_sttxt = MReplace(v_sttxt, ")", " ) ")
            If txtSearch.Text.Contains("(") Then v_sttxt = MReplace(v_sttxt, "(", " ( ")
            If txtSearch.Text.Contains("]") Then v_sttxt = MReplace(v_sttxt, "]", " ] ")
            If txtSearch.Text.Contains("[") Then v_sttxt = MReplace(v_sttxt, "[", " [ ")
            ' Text wrapped in double quotes is kept as one token and is not split into words.
            ' ReDim v_lst(1) creates two slots, fills only index 0, and sends the unfilled slot
            ' through the same empty-token check.
            If mmLeft(v_sttxt.Trim, 1).Equals("""") AndAlso mmRight(v_sttxt.Trim, 1).Equals("""") Then
                ReDim v_lst(1)
                v_lst(0) = v_sttxt
            Else
                v_lst = Split(v_sttxt)
            End If
            For i = LBound(v_lst) To UBound(v_lst)
                v_WordsListOr = ""
                If sd(v_lst(i)).Trim.Equals("") Then
                    Continue For
                End If
                If Me.chkIsCaption.Checked Then
                    v_WordsListOr = getWordAllWC(v_lst(i), " l.caption ", Me.cmnuSearchOptions_AllAbleWords.Checked)
                End If
                If Me.chkIsSection.Checked Then
                    ' If the caption condition is empty, the section condition stands alone.
                    ' Otherwise it is joined to the caption condition with OR.
                    If v_WordsListOr.Trim.Equals("") Then
                        If rdoFirstContent.Checked Then
                            v_WordsListOr = getWordAllWC(v_lst(i), " ls.SectionText ", Me.cmnuSearchOptions_AllAbleWords.Checked)
                        Else
                            v_WordsListOr = getWordAllWC(v_lst(i), " ls.SectionText ", Me.cmnuSearchOptions_AllAbleWords.Checked)
                        End If
                    Else
                        If Me.rdoFirstContent.Checked Then
                            v_WordsListOr &= " OR " & getWordAllWC(v_lst(i), " ls.SectionText ", Me.cmnuSearchOptions_AllAbleWords.Checked)
                        Else
                            v_WordsListOr &= " OR " & getWordAllWC(v_lst(i), " ls.SectionText ", Me.cmnuSearchOptions_AllAbleWords.Checked)
                        End If
                    End If
                End If
                ' The first word starts the AND chain, and each later word is appended with " AND
                ' ".
                If v_WordsListAnd.Trim.Equals("") Then
                    v_WordsListAnd = "( " & v_WordsListOr & " ) "
                Else
                    v_WordsListAnd &= " AND ( " & v_WordsListOr & " ) "
                End If
            Next
        End If
        '----- end search textpart
        If (chkIsLaw.Checked = chkIsRegulation.Checked) _
         AndAlso (chkIsCongress.Checked = chkIsRegulation.Checked) _
         AndAlso (chkIsCongress.Checked = chkIsOpinions.Checked) Then
            ' When all four type boxes are equal (all checked or all unchecked), no type filter is
            ' added. Otherwise the checked flags are ORed inside parentheses; for example, Law
            ' plus Opinions gives " ( l.ISLAW<>0 OR l.ISOPINION<>0 ) ".
            v_Wherestr = ""
        Else
            If chkIsLaw.Checked Then v_Wherestr = " l.ISLAW<>0 "
            If chkIsRegulation.Checked Then v_Wherestr &= IIf(v_Wherestr.Trim.Equals(""), "", " OR ") & " l.ISREGULATION<>0 "
            If chkIsCongress.Checked Then v_Wherestr &= IIf(v_Wherestr.Trim.Equals(""), "", " OR ") & " l.ISCONGRESS<>0 "
            If chkIsOpinions.Checked Then v_Wherestr &= IIf(v_Wherestr.Trim.Equals(""), "", " OR ") & " l.ISOPINION<>0 "
            v_Wherestr = " ( " & v_Wherestr & " ) "
        End If
        If Not txtDateF.Text.Trim.Equals("") Then
            ' The date bounds compare l.APPROVEDATELast as a string against the trimmed text.
            ' Single quotes in the text are doubled before it is placed inside the SQL literal.
            v_Wherestr &= IIf(v_Wherestr.Trim.Equals(""), "", " AND ") & " l.APPROVEDATELast>='" & Replace(txtDateF.Text.Trim, "'", "''") & "' "
        End If
        If Not txtDateTo.Text.Trim.Equals("") Then
            v_Wherestr &= IIf(v_Wherestr.Trim.Equals(""), "", " AND ") & " l.APPROVEDATELast<='" & Replace(txtDateTo.Text.Trim, "'", "''") & "' "
        End If
        ' With no text condition, the type/date filter is used alone. If that is empty too, " 1=1
        ' " keeps the WHERE clause valid.
        If v_WordsListAnd.Trim.Equals("") Then
            v_WordsListAnd = IIf(v_Wherestr.Trim.Equals(""), " 1=1 ", v_Wherestr)
        Else
            If Not v_Wherestr.Trim.Equals("") Then
                v_WordsListAnd = " (" & v_WordsListAnd & ") AND  (" & v_Wherestr & " ) "
            End If
        End If
        ' The LEFT JOIN to lwsection keeps laws that have no sections. DISTINCT collapses the
        ' one-row-per-matching-section output back to one row per law. APPROVEDATE falls back to
        ' APPROVEDATELast when it is null.
        Dim v_dt As DataTable = getDT(" select distinct l.id,l.approverdesc apcaption,l.sno, l.RULENO,l.LAWNO,isnull(l.APPROVEDATE,l.APPROVEDATELast) APPROVEDATE,l.caption" & _
                               " from lwlaw l left join lwsection ls on l.id=ls.F_lwlawid " & _
                               " where  " & v_WordsListAnd, v_procName & ".SearchAll")
        ' The raw search text and the exact same SQL are recorded through NORVEVIASearchKnowledge.
        ' The same helper supplies the autocomplete list in init.
        NORVEVIASearchKnowledge.addOrUpdateSearchText(txtSearch.Text, " select distinct l.id,l.approverdesc apcaption,l.sno, l.RULENO,l.LAWNO,isnull(l.APPROVEDATE,l.APPROVEDATELast) APPROVEDATE,l.caption" & _
                               " from lwlaw l left join lwsection ls on l.id=ls.F_lwlawid " & _
                               " where  " & v_WordsListAnd, v_procName & ".")
        ' The grid shows this sorted DefaultView, newest first. For that reason, every later
        ' lookup by grid row index goes through DefaultView and not through Rows.
        v_dt.DefaultView.Sort = "APPROVEDATE DESC"
        v_dt.DefaultView.AllowDelete = False
        v_dt.DefaultView.AllowEdit = False
        v_dt.DefaultView.AllowNew = False
        v_ignoreCellChange = True
        dgv1.DataSource = v_dt
        v_ignoreCellChange = False
        ' The window title shows the number of rows found.
        Me.Text = "مشاهده محتوي قوانين و مقررات" & " تعداد يافت شده : " & v_dt.Rows.Count
        DefCursor(Me)
        v_ignoreCellChange = False
    End Sub
    ''' <summary>
    ''' Collects the topic captions linked to one section of one law, in F_SectionID order. Each
    ''' caption is followed by "-"; for example, topics A and B give the prefix plus "A-B-". With no
    ''' topics, only the prefix is returned.
    ''' </summary>
    Private Function getLawTopicSection(ByVal a_lawId As Decimal, ByVal a_lwsecId As Decimal) As String
        Dim v_procName As String = v_callerName & Me.Name & ".getLawTopicSection.lwID" & _
                                   a_lawId.ToString.Trim & ".secId" & a_lwsecId.ToString.Trim
        Dim v_dt As DataTable = getDT("select t.caption topiccap ,lst.F_LWLAwID,lst.F_SectionID from lwsectiontopic lst inner join lwtopic t on lst.F_TOPICID=t.id where (lst.f_lwlawid=" & a_lawId.ToString.Trim & " and lst.F_SectionID=" & _
                                      a_lwsecId.ToString.Trim & ")", v_procName)
        v_dt.DefaultView.Sort = "F_SectionID"
        Dim v_topiccap As String = ""
        For Each dtrv As DataRowView In v_dt.DefaultView
            v_topiccap &= dtrv("topiccap") & "-"
        Next
        Return "> کدهاي ساير منابع : " & v_topiccap

    End Function
    ''' <summary>
    ''' Wraps every word of the search box in a blue/yellow span inside the given HTML. This
    ''' rewrites txtSearch itself, which also fires txtSearch_TextChanged.
    ''' </summary>
    Private Function applyHighlightAll(ByVal a_st As String) As String
        Dim tst As String = a_st
        ' Each pass turns a run of n spaces into ceil(n/2) spaces, so three passes reduce runs of
        ' up to 8 spaces to one (8→4→2→1). A run of 9 still leaves 2 spaces (9→5→3→2).
        txtSearch.Text = Replace(txtSearch.Text, "  ", " ")
        txtSearch.Text = Replace(txtSearch.Text, "  ", " ")
        txtSearch.Text = Replace(txtSearch.Text, "  ", " ")
        txtSearch.Text = getContentPersian(txtSearch.Text)
        Dim v_lst() As String = Split(txtSearch.Text)
        For i = LBound(v_lst) To UBound(v_lst)
            tst = Replace(tst, v_lst(i).Trim, "<span style=""background-color:blue;color:yellow"">" & v_lst(i).Trim & "</span>")
        Next
        Return tst
    End Function
    ''' <summary>
    ''' The Caption and Section scope checkboxes are shown only while the search box holds non-blank
    ''' text.
    ''' </summary>
    Private Sub txtSearch_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtSearch.TextChanged
        If txtSearch.Text.Trim.Equals("") Then
            chkIsCaption.Visible = False
            chkIsSection.Visible = False
        Else
            chkIsCaption.Visible = True
            chkIsSection.Visible = True
        End If
    End Sub
#End Region
#Region "GridEvents---------------------------------------------"
    Private Sub dgv1_CellContentDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv1.CellContentDoubleClick
        If v_ignoreCellChange Then Exit Sub
        WaitCursor(Me)
        Try
            showContentText(e.RowIndex)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        DefCursor(Me)

    End Sub
    ''' <summary>
    ''' Renders the law of the given grid row into wb1 with the search words highlighted. Both grid
    ''' double-click handlers call this method, and the v_rowIndx check stops the same row from
    ''' being rendered twice when both events fire.
    ''' </summary>
    Private Sub showContentText(ByVal a_rowIndex As Integer)
        If v_ignoreCellChange OrElse v_rowIndx = a_rowIndex Then Exit Sub
        WaitCursorMDI()
        WaitCursor(Me)
        Try
            ' The index is recorded before the negative-index exit, so a header double-click (-1)
            ' is remembered as well.
            v_rowIndx = a_rowIndex
            If a_rowIndex < 0 Then Exit Sub
            Dim v_dt As DataTable = Me.dgv1.DataSource
            ' The browser is cleared and the click-selection state is dropped, because the old
            ' document's elements no longer exist.
            DisplayHtml("", wb1, True, v_IEDoc)
            v_currElmStyle = ""
            v_currElement = Nothing
            If v_dt Is Nothing Then
                DefCursor(Me)
                DefCursorMDI()
                Exit Sub
            End If
            If a_rowIndex > -1 Then
                ' The index is used against DefaultView because the grid is bound to that sorted
                ' view.
                Dim v_body As String = getBodyContentHTML(v_dt.DefaultView(a_rowIndex).Item("ID"))
                v_body = applyHighlightAll(v_body)
                DisplayHtml(v_body, wb1, False, v_IEDoc)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        DefCursor(Me)
        DefCursorMDI()
    End Sub
    ''' <summary>
    ''' Returns the SectionText of the lwsectionlog entry with the lowest STATENO for the section,
    ''' or "" when there is none.
    ''' </summary>
    Private Function getFirstSecText(ByVal a_lwSecID As Decimal) As String
        Dim v_dt As DataTable = getDT("select SECTIONTEXT from lwsectionlog where F_LWSECTIONID=" & a_lwSecID.ToString.Trim & _
                                      "  order by STATENO limit 1", "")
        If v_dt.Rows.Count > 0 Then
            Return v_dt.Rows(0)("SECTIONTEXT")
        Else : Return ""
        End If
    End Function

    ''' <summary>
    ''' Builds the full HTML body of one law, one right-to-left paragraph per section. The source
    ''' table depends on the radio buttons: lwsectionf when First Content is selected, lwsection
    ''' otherwise. Each paragraph gets the id "secId" followed by the section Id, which
    ''' v_IEDoc_Click uses to recognise section paragraphs.
    ''' </summary>
    Private Function getBodyContentHTML(ByVal a_lawId As Decimal) As String
        vp_lwLawID = a_lawId
        Dim v_procName As String = v_callerName & Me.Name & ".getBodyContentHTML.lwID" & _
                                   a_lawId.ToString.Trim
        Dim v_dt As DataTable
        If rdoFirstContent.Checked Then
            v_dt = getDT(" select SectionText, TextOrder, StateNo,F_CMBaseTableID_SectionStatus ,F_LWLawID,id from lwsectionf " & _
                         " where F_LWLAWID=" & a_lawId.ToString.Trim & _
                         " order by F_LWLawID ASC, textorder ASC ", v_procName & ".first")
        Else
            v_dt = getDT(" select SectionText, TextOrder, StateNo,F_CMBaseTableID_SectionStatus ,F_LWLawID,id from lwsection " & _
                         " where F_LWLAWID=" & a_lawId.ToString.Trim & _
                         " order by F_LWLawID ASC, textorder ASC ", v_procName & ".last")
        End If

        Dim v_body As String = ""
        ' Rows arrive ordered by TextOrder. Only the first row of each TextOrder value is
        ' rendered, and later rows with the same value are skipped. The starting value -2 lets the
        ' first row through.
        Dim v_lastTextOrder As Integer = -2
        ' Reads Rows(0) directly, so the law id must exist in lwlaw. A null status becomes 0.
        Dim v_lawStatus As Integer = getDT("select isnull(F_CMBASETABLEID_LASTSTATUS,0) lwstatus from lwlaw where id=" & a_lawId.ToString.Trim, v_procName & ".getLwStatus").Rows(0).Item(0)
        Dim v_addText As String = ""
        For Each dtrv As DataRowView In v_dt.DefaultView
            If v_lastTextOrder <> dtrv("TextOrder") Then
                ' A section status below 1 beeps and adds no text, but the <hr> separator is still
                ' appended for that TextOrder.
                If dtrv("F_CMBaseTableID_SectionStatus") < 1 Then
                    Beep()
                    v_addText = ""
                Else
                    If dtrv("F_CMBaseTableID_SectionStatus") <> 1 Then
                        ' Single and double quotes are removed from the section text before it is
                        ' placed into the paragraph.
                        v_addText = "<p dir=""rtl"" id=""secId" & dtrv("Id").ToString.Trim & """ style=""color:" & getLawStatusColor(dtrv("F_CMBaseTableID_SectionStatus")) & """>" & Replace(Replace(dtrv("SectionText").ToString, "'", ""), """", "") & "</p>"
                    Else
                        ' For status 1, a law whose last status is 5, 7 or 9 shows the section in
                        ' red. Otherwise the color comes from getLawStatusColor.
                        Select Case v_lawStatus
                            Case 7, 5, 9
                                v_addText = "<p dir=""rtl"" id=""secId" & dtrv("Id").ToString.Trim & """ style=""color:Red"">" & Replace(Replace(dtrv("SectionText").ToString, "'", ""), """", "") & "</p>"
                            Case Else
                                If dtrv.Item("F_CMBaseTableID_SectionStatus") = 11 Then
                                    v_addText = "<p dir=""rtl"" id=""secId" & dtrv("Id").ToString.Trim & """ style=""color:" & getLawStatusColor(dtrv("F_CMBaseTableID_SectionStatus")) & """><b>تفسير :</b>" & Replace(Replace(dtrv("SectionText").ToString, "'", ""), """", "") & "</p>"
                                Else
                                    v_addText = "<p dir=""rtl"" id=""secId" & dtrv("Id").ToString.Trim & """ style=""color:" & getLawStatusColor(dtrv("F_CMBaseTableID_SectionStatus")) & """>" & Replace(Replace(dtrv("SectionText").ToString, "'", ""), """", "") & "</p>"
                                End If
                        End Select
                    End If
                End If
                v_body &= v_addText
                v_body &= "<p  style=""color:BLACK""><hr></p>"
            End If
            v_lastTextOrder = CInt(dtrv("TextOrder"))
        Next
        Try
            ' Line breaks become <br/>. The body element gets the id "mmbody", which the click
            ' handler excludes from section highlighting. If getContentPersian throws, the error
            ' is shown and the unwrapped body is returned.
            v_body = MReplace(v_body, vbNewLine, "<br/>")
            v_body = "<html><body id=""mmbody"" dir=""rtl"">" & getContentPersian(v_body) & "</body></html>"
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "body error")
        End Try
        Return v_body
    End Function
#End Region
#Region "FormEvents--------------------------------------------"
    ''' <summary>
    ''' Applies the user's permissions to controls, menus and grid multi-select. The two
    ''' search-option checks are then restored from the registry under the section v_callerName plus
    ''' the user name, using each item's current state as the default.
    ''' </summary>
    Private Sub frmSearchGeneral_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Try
            g_UserCurr.setTrustyFormCTLs(Me, Me.Name)
            g_UserCurr.setTrustyFormMenues(Me, Me.Name)
            Me.dgv1.MultiSelect = g_UserCurr.getTrusty(Me.Name & ".GridListEnableMulitSelect")
        Catch ex As Exception
            MsgBox("خطا در دسترسي ها!!!" & vbNewLine & _
                   "جهت جلوگيري از مشکلات حتما به مدير سامانه اطلاع دهيد" & vbNewLine & ex.Message, MsgBoxStyle.Critical, "")
        End Try
        Me.cmnuSearchOptions_AllAbleWords.Checked = IIf(GetSetting("Tanghih", v_callerName & g_UserCurr.usrname, Me.cmnuSearchOptions_AllAbleWords.Name, IIf(Me.cmnuSearchOptions_AllAbleWords.Checked, "1", "0")).Equals("1"), True, False)
        Me.cmnuSearchOptions_WordMeans.Checked = IIf(GetSetting("Tanghih", v_callerName & g_UserCurr.usrname, Me.cmnuSearchOptions_WordMeans.Name, IIf(Me.cmnuSearchOptions_WordMeans.Checked, "1", "0")).Equals("1"), True, False)
        v_dtSecText.Columns.Add("SecId", GetType(Decimal))
        v_dtSecText.Columns.Add("IndexFrom", GetType(Decimal))
        v_dtSecText.Columns.Add("IndexTo", GetType(Decimal))
        v_dtSecText.Columns.Add("SecText", GetType(String))
        txtSearch.Focus()
    End Sub
    ''' <summary>
    ''' Sets up the autocomplete for the search box. Any failure is ignored, so the form still opens
    ''' without suggestions.
    ''' </summary>
    Public Sub init()
        WaitCursor(Me)
        Try
            NORVEVIASearchKnowledge.setAutoComplete(txtSearch, Me, v_callerName & Me.Name & ".loadData.")
        Catch ex As Exception
        End Try
        txtSearch.Focus()
        DefCursor(Me)
    End Sub
#End Region
    ''' <summary>
    ''' Keeps exactly one section paragraph marked with a green dotted border. It first restores the
    ''' previously clicked element's saved style, then saves the new element's original style before
    ''' changing it. The clipboard is cleared only when a different element is clicked.
    ''' </summary>
    Private Sub v_IEDoc_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.HtmlElementEventArgs) Handles v_IEDoc.Click
        If v_IEDoc Is Nothing Then Exit Sub
        Dim v_newElement As HtmlElement = v_IEDoc.GetElementFromPoint(e.ClientMousePosition)
        If v_currElement IsNot v_newElement Then
            Clipboard.Clear()
        End If
        If Not v_currElement Is Nothing Then
            If Not sd(v_currElement.Style).Trim.Equals(sd(v_currElmStyle).Trim) Then v_currElement.Style = v_currElmStyle
        End If
        v_currElement = v_newElement
        v_currElmStyle = v_currElement.Style
        ' Only elements whose id starts with "secId" (the section paragraphs from
        ' getBodyContentHTML) are marked. The body and elements without an id are left unchanged.
        If Not sd(v_currElement.Id).ToString.Trim.Equals("mmbody") AndAlso
                 Not sd(v_currElement.Id).ToString.Trim.Equals("") AndAlso
                Strings.Left(sd(v_currElement.Id).ToString.Trim, 5).Equals("secId") Then
            If Not sd(v_currElement.Style).Equals("border-style: dotted solid;border-color: green;") Then v_currElement.Style = "border-style: dotted solid;border-color: green;"
        End If
    End Sub
    ''' <summary>
    ''' Returns one shared frmTanghih instance. A new instance is created with this form's MDI
    ''' parent only when none exists or the previous one was closed.
    ''' </summary>
    Private Function frmTng() As frmTanghih
        If v_frmTang Is Nothing OrElse v_frmTang.IsDisposed Then
            v_frmTang = New frmTanghih
            v_frmTang.MdiParent = Me.MdiParent
        End If
        Return v_frmTang
    End Function
    Private Sub cmnu1_Tanghih_Click(sender As System.Object, e As System.EventArgs) Handles cmnu1_Tanghih.Click
        If dgv1.CurrentCell Is Nothing Then Exit Sub
        Dim rindx As Integer = dgv1.CurrentCell.RowIndex

        Dim v_dt As DataTable = Me.dgv1.DataSource
        If rindx < 0 OrElse v_dt Is Nothing Then Exit Sub
        frmTng.v_callerName = v_callerName & Me.Name & ".Tanghih."
        ' The id and caption come from DefaultView at the current cell's row, matching the sorted
        ' grid.
        frmTng.v_lawId = v_dt.DefaultView(rindx).Item("id")
        frmTng.v_lawCap = v_dt.DefaultView.Item(rindx)("caption")
        frmTng.Show()
        frmTng.showTng()
    End Sub

    Private Sub rdoFirstContent_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rdoFirstContent.CheckedChanged
        ' The two radio buttons keep each other opposite. RadioButton raises CheckedChanged only
        ' when the value actually changes, so the pair settles after one round.
        rdoLastContent.Checked = Not rdoFirstContent.Checked
    End Sub

    Private Sub rdoLastContent_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rdoLastContent.CheckedChanged
        rdoFirstContent.Checked = Not rdoLastContent.Checked
    End Sub
    Private Sub cmnu1_LawCodofication_Click(sender As System.Object, e As System.EventArgs) Handles cmnu1_LawCodofication.Click
        If dgv1.CurrentCell Is Nothing Then Exit Sub
        Dim rindx As Integer = dgv1.CurrentCell.RowIndex
        Dim v_dt As DataTable = Me.dgv1.DataSource
        If rindx < 0 OrElse v_dt Is Nothing Then Exit Sub
        ' Opens a new management form each time. The order is Show, then loadData, then the
        ' highlight text, then the jump to the selected law.
        Dim v_frm As frmNORVEVIAApprovedManagement = New frmNORVEVIAApprovedManagement
        v_frm.v_callerName = v_callerName & Me.Name & ".lwCodific."
        v_frm.MdiParent = g_mdiForm
        v_frm.Show()
        v_frm.loadData()
        v_frm.txtMatnHighlight.Text = txtSearch.Text
        v_frm.gotoLawWithID(v_dt.DefaultView(rindx).Item("id"), True)
    End Sub

    Private Sub cmnu1_fav_Click(sender As System.Object, e As System.EventArgs) Handles cmnu1_fav.Click
        add2Fav()
    End Sub
    ''' <summary>
    ''' Builds comma-wrapped id lists such as ",12,40," from the selected full rows. If no rows are
    ''' selected, it falls back to the current cell's row. A list that is still just "," means
    ''' nothing was chosen. The lists are handed to frmFav through the Tag properties of two of its
    ''' text boxes; the section list stays ",".
    ''' </summary>
    Private Sub add2Fav()
        If dgv1.SelectedCells Is Nothing Then
            Exit Sub
        End If
        Dim v_dt As DataTable = Me.dgv1.DataSource
        Dim v_lwLawIDs As String = ","
        Dim v_lwLawSecIDs As String = ","
        If Not v_dt Is Nothing Then
            For Each dgvR As DataGridViewRow In Me.dgv1.SelectedRows
                v_lwLawIDs &= v_dt.DefaultView(dgvR.Index).Item("id").ToString.Trim & ","
            Next
        End If
        If v_lwLawIDs.Trim.Equals(",") AndAlso v_lwLawSecIDs.Trim.Equals(",") Then
            If Me.dgv1.CurrentCell IsNot Nothing AndAlso Me.dgv1.CurrentCell.RowIndex > -1 Then
                Dim v_rowIndx As Integer = Me.dgv1.CurrentCell.RowIndex
                v_lwLawIDs &= v_dt.DefaultView(v_rowIndx).Item("id").ToString.Trim & ","
            End If
        End If
        If v_lwLawIDs.Trim.Equals(",") AndAlso v_lwLawSecIDs.Trim.Equals(",") Then
            MsgBox("هيچ آيتمي براي اضافه به سبد انتخاب نشده است!", MsgBoxStyle.Critical, "عدم انتخاب صحيح!")
            Exit Sub
        End If
        Dim v_frmFav As frmFav
        v_frmFav = New frmFav
        v_frmFav.MdiParent = Me.MdiParent
        v_frmFav.v_lwlawids = ""
        v_frmFav.v_lwlawsectionids = ""
        v_frmFav.txtCaption.Tag = v_lwLawIDs
        v_frmFav.txtDesc1.Tag = v_lwLawSecIDs
        v_frmFav.Show()
    End Sub

    Private Sub cmnu1_ApprovedRelatedCondid_Click(sender As System.Object, e As System.EventArgs) Handles cmnu1_ApprovedRelatedCondid.Click
        If dgv1.CurrentCell Is Nothing Then Exit Sub
        Dim rindx As Integer = dgv1.CurrentCell.RowIndex
        Dim v_dt As DataTable = Me.dgv1.DataSource
        If rindx < 0 OrElse v_dt Is Nothing Then Exit Sub
        Dim v_frm As frmNORVEVIAApprovedRelatedCandidate = New frmNORVEVIAApprovedRelatedCandidate

        v_frm.v_callerName = v_callerName & Me.Name & ".lwRelated."
        ' The candidate form is loaded with the law id before it is attached to the MDI parent and
        ' shown.
        v_frm.loadData(v_dt.DefaultView(rindx).Item("id").ToString.Trim, "0", v_callerName & Me.Name)
        v_frm.MdiParent = g_mdiForm
        v_frm.Show()
    End Sub

    ''' <summary>
    ''' Handles CheckedChanged for both option items and saves both states each time. The Load
    ''' handler and search read the same keys back.
    ''' </summary>
    Private Sub CmnuSearchOptions_AllAbleWords_Click(sender As System.Object, e As System.EventArgs) Handles cmnuSearchOptions_AllAbleWords.CheckedChanged, cmnuSearchOptions_WordMeans.CheckedChanged
        SaveSetting("Tanghih", v_callerName & g_UserCurr.usrname, Me.cmnuSearchOptions_AllAbleWords.Name, IIf(Me.cmnuSearchOptions_AllAbleWords.Checked, "1", "0"))
        SaveSetting("Tanghih", v_callerName & g_UserCurr.usrname, Me.cmnuSearchOptions_WordMeans.Name, IIf(Me.cmnuSearchOptions_WordMeans.Checked, "1", "0"))
    End Sub

    Private Sub Cmnu1_LawAllNaskh_Click(sender As System.Object, e As System.EventArgs) Handles cmnu1_LawAllNaskh.Click
        If dgv1.CurrentCell Is Nothing Then Exit Sub
        Dim rindx As Integer = dgv1.CurrentCell.RowIndex
        Dim v_dt As DataTable = Me.dgv1.DataSource
        If rindx < 0 OrElse v_dt Is Nothing Then Exit Sub
        NORVEVIATanghihCommon.showNaskh(v_dt.DefaultView(rindx).Item("id"), 0, v_dt.DefaultView.Item(rindx)("caption").ToString.Trim, "", _
                  "0", v_callerName & Me.Name & ".LawAllNaskh.")
    End Sub

    Private Sub cmnu1_ApprovedRelationList_Click(sender As System.Object, e As System.EventArgs) Handles cmnu1_ApprovedRelationList.Click, cmnu1_ApprovedRelationListEffective.Click
        If dgv1.CurrentCell Is Nothing Then Exit Sub
        Dim rindx As Integer = dgv1.CurrentCell.RowIndex
        Dim v_dt As DataTable = Me.dgv1.DataSource
        If rindx < 0 OrElse v_dt Is Nothing Then Exit Sub
        ' One handler serves both relation menus. The first argument is True only for
        ' cmnu1_ApprovedRelationList, which tells the shared routine which list to show.
        NORVEVIATanghihCommon.showEffecter_EffectedList(sender Is cmnu1_ApprovedRelationList, v_dt.DefaultView(rindx).Item("id"), v_dt.DefaultView.Item(rindx)("caption").ToString.Trim, 0,
                                                        v_callerName & Me.Name & ".showApprovedEffected_EffectiveList.")
    End Sub

    ''' <summary>
    ''' Pressing Enter in the search box runs the same search as the button.
    ''' </summary>
    Private Sub txtSearch_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyUp
        If e.KeyCode = Keys.Enter Then search()
    End Sub

    ''' <summary>
    ''' Shares showContentText with the content double-click handler, so a double-click anywhere in
    ''' a row opens its text.
    ''' </summary>
    Private Sub dgv1_CellMouseDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgv1.CellMouseDoubleClick
        If v_ignoreCellChange Then Exit Sub
        WaitCursor(Me)
        Try
            showContentText(e.RowIndex)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        DefCursor(Me)

    End Sub
End Class
