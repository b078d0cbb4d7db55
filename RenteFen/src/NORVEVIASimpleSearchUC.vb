''' <summary>
''' Simple law search: the words typed are looked for in the captions (capField) and texts
''' (secField) of the chosen kinds of law; double-clicking a law found raises Action with its id,
''' caption and "showLawLst" ("showLawLstAcive" with Ctrl held, to stay at the list).
''' </summary>
Public Class NORVEVIASimpleSearchUC
    ''' <summary>
    ''' Raised on a double-click in the grid. The trimmed law id is passed as a_sender, the caption
    ''' as a_val, and the request name as a_request.
    ''' </summary>
    Public Event Action(ByRef a_sender As Object, ByVal a_val As String, ByVal a_request As String)
    Public Property capField As String
    Public Property dateField As String
    Public Property secField As String
    Public Property isLaw As Boolean
    Public Property isOpinion As Boolean
    Public Property isRegulation As Boolean

    Public Property TextSearch As String
        Get
            Return txtSearch.Text
        End Get
        Set(ByVal value As String)
            txtSearch.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Any error while setting up autocomplete is ignored, so the search box still gets focus.
    ''' </summary>
    Public Sub init()
        Try
            NORVEVIASearchKnowledge.setAutoComplete(txtSearch, FindForm(), Name & ".init.")
        Catch ex As Exception
        End Try
        txtSearch.Focus()
    End Sub

    Public Sub search()
        ' When capField, secField or dateField is blank, a default column is used. The defaults
        ' use the aliases l and ls that the query below defines.
        Dim l_cap As String = If(String.IsNullOrEmpty(capField), " l.caption ", capField)
        Dim l_sec As String = If(String.IsNullOrEmpty(secField), " ls.SectionText ", secField)
        Dim l_date As String = If(String.IsNullOrEmpty(dateField), "l.APPROVEDATELast", dateField)
        Dim l_wc As String = ""
        ' Every word must appear in the caption or in the section text. For "tax law" the clause
        ' becomes (tax in caption OR tax in text) AND (law in caption OR law in text).
        For Each l_word As String In Split(txtSearch.Text.Trim)
            If l_word.Trim.Equals("") Then Continue For
            l_wc &= IIf(l_wc.Equals(""), "", " AND ") & "(" & getWordAllWC(l_word, l_cap, False) & " OR " & getWordAllWC(l_word, l_sec, False) & ")"
        Next
        Dim l_kind As String = ""
        ' The chosen kinds are ORed together, then ANDed with the word clause. For example, isLaw
        ' with isOpinion gives (words) AND ( l.ISLAW<>0 OR l.ISOPINION<>0 ).
        If isLaw Then l_kind = " l.ISLAW<>0 "
        If isRegulation Then l_kind &= IIf(l_kind.Equals(""), "", " OR ") & " l.ISREGULATION<>0 "
        If isOpinion Then l_kind &= IIf(l_kind.Equals(""), "", " OR ") & " l.ISOPINION<>0 "
        If Not l_kind.Equals("") Then l_wc = IIf(l_wc.Equals(""), "", "(" & l_wc & ") AND ") & "(" & l_kind & ")"
        ' With no words and no kinds chosen, the grid keeps its previous result.
        If l_wc.Equals("") Then Exit Sub
        ' The left join yields one row per section, and distinct folds them back into one row per
        ' law.
        Dim l_dt As DataTable = getDT(" select distinct l.id,l.sno,l.caption," & l_date & " APPROVEDATE,l.approverdesc apcaption" &
                                      " from lwlaw l left join lwsection ls on l.id=ls.F_lwlawid where " & l_wc, Name & ".search.S." & txtSearch.Text)
        ' The newest laws come first. Because the double-click reads the same DefaultView, the row
        ' index matches the sorted display.
        l_dt.DefaultView.Sort = "APPROVEDATE DESC"
        dgv1.DataSource = l_dt
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        search()
    End Sub

    Private Sub txtSearch_KeyUp(sender As Object, e As KeyEventArgs) Handles txtSearch.KeyUp
        If e.KeyCode = Keys.Enter Then search()
    End Sub

    Private Sub dgv1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv1.CellDoubleClick
        Dim l_dt As DataTable = dgv1.DataSource
        ' A header click has RowIndex -1 and is ignored.
        If e.RowIndex < 0 OrElse l_dt Is Nothing Then Exit Sub
        RaiseEvent Action(l_dt.DefaultView(e.RowIndex)("id").ToString.Trim, sd(l_dt.DefaultView(e.RowIndex)("caption")).ToString,
                          IIf(ModifierKeys = Keys.Control, "showLawLstAcive", "showLawLst"))
    End Sub
End Class
