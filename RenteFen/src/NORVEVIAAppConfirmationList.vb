Imports SyveLia

''' <summary>
''' Search-and-review list for confirmation records. It builds a SQL WHERE clause from the search
''' box, the type check boxes and the date range, then loads the matching rows into gv1. It filters
''' those loaded rows in memory as the user types. It raises Action when a row is opened or a new
''' row is added.
''' </summary>
Public Class NORVEVIAAppConfirmationList

    ''' <summary>
    ''' Raised by a double-click on a grid row and by the add-new button. The last argument is the
    ''' DataRow itself, so a handler can read or fill every column of that record, not only the five
    ''' strings.
    ''' </summary>
    Public Event Action(ByVal a_lwlawId As String, ByVal a_lwCaption As String, ByVal a_lwAppDate As String, ByVal a_lwApprover As String, ByVal a_lwApproverId As String, ByRef a_row As DataRow)
    ''' <summary>
    ''' Set to True by gv1_KeyDown while Control is pressed. Any key release over the grid clears
    ''' it.
    ''' </summary>
    Dim vp_isActiveCTL As Boolean = False

    ''' <summary>
    ''' Setting this replaces the search box text, which raises txtSearch_TextChanged and re-filters
    ''' the rows already loaded.
    ''' </summary>
    Public Property TextSearch() As String
        Get
            Return sd(txtSearch.Text)
        End Get
        Set(ByVal value As String)
            txtSearch.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Builds a range condition on dateField from the two date boxes, with single quotes doubled.
    ''' With dateField "d", from "X" and to "Y", the result is " ( d&gt;='X'   and d&lt;='Y'   ) ".
    ''' With only one box filled, only that bound appears. The result is "" when dateField is empty
    ''' or both boxes are empty.
    ''' </summary>
    Public ReadOnly Property getDateWC() As String
        Get
            Dim a_where As String = ""
            Dim a_df As String = txtDateFrom.Text.Trim.Replace("'", "''")
            Dim a_dt As String = txtDateTo.Text.Trim.Replace("'", "''")
            If dateField.Equals("") OrElse (a_df.Equals("") AndAlso a_dt.Equals("")) Then
                Return ""
            Else
                If Not a_df.Equals("") Then
                    a_where = dateField & ">='" & a_df & "'  "
                End If
                If Not a_dt.Trim.Equals("") Then
                    If a_where.Equals("") Then
                        a_where = dateField & "<='" & a_dt & "'  "
                    Else
                        a_where &= " and " & dateField & "<='" & a_dt & "'  "
                    End If
                End If
                If Not a_where.Equals("") Then
                    a_where = " ( " & a_where & " ) "
                End If
                Return a_where
            End If
        End Get
    End Property

    Public Property isLaw() As Boolean
        Get
            Return chkIsLaw.Checked
        End Get
        Set(value As Boolean)
            chkIsLaw.Checked = value
        End Set
    End Property
    Public Property isRegulation() As Boolean
        Get
            Return chkIsRegulation.Checked
        End Get
        Set(value As Boolean)
            chkIsRegulation.Checked = value
        End Set
    End Property
    Public Property isOpinion() As Boolean
        Get
            Return chkIsOpinion.Checked
        End Get
        Set(value As Boolean)
            chkIsOpinion.Checked = value
        End Set
    End Property
    ''' <summary>
    ''' Exceptions from the autocomplete setup are swallowed, so focus and the default cursor are
    ''' still restored. The autocomplete key combines the form name, this control's name and
    ''' ".loadData.".
    ''' </summary>
    Public Sub init()
        WaitCursorMDI()
        Try
            NORVEVIASearchKnowledge.setAutoComplete(txtSearch, FindForm, FindForm.Name & "." & Name & ".loadData.")
        Catch ex As Exception
        End Try
        txtSearch.Focus()

        DefCursorMDI()
    End Sub

    ''' <summary>
    ''' capField and dateField are pasted verbatim into SQL by whereClause, getWordWC and getDateWC,
    ''' so they must be set before those are read; search assigns both.
    ''' </summary>
    Public Property capField() As String
    Public Property dateField() As String

    ''' <summary>
    ''' Combines the caption text search with the record-type filter. With both present the result
    ''' is " ( type ) AND ( text ) "; otherwise it is whichever one exists, or "".
    ''' </summary>
    Public ReadOnly Property whereClause() As String
        Get
            Dim a_where As String = ""
            ' Fixed at 4, so quoted phrases are always matched as %phrase% on both sides.
            Dim vl_accuracy As Integer = 4
            Dim a_searchTW As String = ""

            Dim vl_searchText As String = txtSearch.Text.Trim.Replace("'", "''")

            If Not vl_searchText.Equals("") Then


                ' Text wrapped in double quotes is searched as one phrase after the quotes are
                ' removed. Any other text goes to getWordWC, which needs every word to match.
                If mmLeft(vl_searchText.Trim, 1).Equals("""") AndAlso mmRight(vl_searchText.Trim, 1).Equals("""") Then
                    vl_searchText = MReplace(vl_searchText, """", "")
                    If (chkIsCaption.Checked) Then
                        a_searchTW = " ( " & capField & " like '" & IIf(vl_accuracy = 4, "%", "") & vl_searchText & IIf(vl_accuracy = 4, "%", "") & "' "
                        ' Each pattern is also tried in the form returned by getPersianAlphabetic,
                        ' so a caption matches if either spelling occurs.
                        a_searchTW &= " OR " & capField & " like '" & IIf(vl_accuracy = 4, "%", "") & getPersianAlphabetic(vl_searchText) & IIf(vl_accuracy = 4, "%", "") & "' "
                        a_searchTW &= " ) "
                    End If
                Else
                    If (chkIsCaption.Checked) Then
                        a_searchTW = getWordWC(vl_searchText, True)
                    End If
                End If
            End If
            If Not a_searchTW.Trim.Equals("") Then
                a_where = a_searchTW
            End If


            Dim a_lawopinion As String = ""

            ' When all three type boxes share one state, whether all checked or all unchecked, no
            ' type filter is added at all.
            If (isLaw = isRegulation AndAlso isRegulation = isOpinion) Then

            Else
                '-----------filter-------------------
                If isLaw Then
                    ' Checked types are ORed together, and rows whose id appears in
                    ' lwlawConfirmLog are always ORed in too. With only isLaw checked, the result
                    ' is " l.islaw<>0  OR  l.id in  (select id from lwlawConfirmLog)   ".
                    a_lawopinion = " l.islaw<>0 "
                End If

                If isRegulation Then
                    If a_lawopinion.Trim.Equals("") Then
                        a_lawopinion = " l.ISREGULATION<>0 "
                    Else
                        a_lawopinion &= " OR l.ISREGULATION<>0  "
                    End If
                End If

                If isOpinion Then
                    If a_lawopinion.Trim.Equals("") Then
                        a_lawopinion = " l.ISOPINION<>0 "
                    Else
                        a_lawopinion &= " OR l.ISOPINION<>0  "
                    End If
                End If
                If a_lawopinion.Trim.Equals("") Then
                    a_lawopinion = " l.id in (select id from lwlawConfirmLog) "
                Else
                    a_lawopinion &= " OR  l.id in  (select id from lwlawConfirmLog)   "
                End If
            End If


            If a_where.Trim.Equals("") Then
                a_where = a_lawopinion
            Else
                If Not a_lawopinion.Trim.Equals("") Then
                    a_where = " ( " & a_lawopinion & " ) AND ( " & a_where & " ) "
                End If
            End If

            Return a_where
        End Get
    End Property
    ''' <summary>
    ''' SQL form of the word search. The input is split on spaces and empty pieces from repeated
    ''' spaces are skipped. Each word becomes ( capField like '%w%' OR capField like '%alt%' ), and
    ''' the groups are joined with AND, so "a b" needs both words in the caption. Returns "" when
    ''' a_isSearchCap is False or no words remain.
    ''' </summary>
    Public Function getWordWC(ByVal a_str As String, ByVal a_isSearchCap As Boolean) As String
        Dim a_where As String = ""
        Dim aw_Clause() As String = Split(a_str.Trim, " ")
        Dim pb_Clause As String = ""
        Dim spb_Clause As String = ""
        Dim s_And As String = " AND "
        Dim within_i As Integer = 1
        For Each a_s As String In aw_Clause
            If a_s.Trim.Equals("") Then
            Else
                a_s = a_s.Trim
                If a_isSearchCap Then
                    pb_Clause = IIf(pb_Clause.Trim.Equals(""), "", pb_Clause & s_And) & " ( " & capField & " like '" & IIf(within_i = 1, "%", "% ") & a_s & IIf(within_i = 1, "%", " %") & "' " & IIf(within_i = 3, " OR " & capField & " like '% " & a_s & "' OR " & capField & " like '" & a_s & " %' ", "")
                    pb_Clause &= " OR " & capField & " like '" & IIf(within_i = 1, "%", "% ") & getPersianAlphabetic(a_s) & IIf(within_i = 1, "%", " %") & "' " & IIf(within_i = 3, " OR " & capField & " like '% " & getPersianAlphabetic(a_s) & "' OR " & capField & " like '" & getPersianAlphabetic(a_s) & " %' ", "")
                    pb_Clause &= " ) "
                End If
            End If
        Next
        If Not pb_Clause.Equals("") Then
            a_where = pb_Clause
        End If
        Return a_where
    End Function
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        WaitCursorMDI()
        Try
            search()
        Catch ex As Exception
            ' Any failure in search, including the database call, is reported here and the wait
            ' cursor is still reset.
            showErrorMSG(ex, "بروز اشکال در بارگذاري فهرست مصوبات درخواستي")
        End Try
        DefCursorMDI()
    End Sub
    ''' <summary>
    ''' Runs the server query and rebinds the grid. capField must be set before whereClause is read,
    ''' and dateField before getDateWC. The date condition is ANDed after the other conditions.
    ''' </summary>
    Public Sub search()
        Dim qs As String = ""
        qs = " select isAddedNew jj, isnull(l.folderdesc,'') fd, isnull(l.folderno,'') fn,isnull(u.lname,'')+' '+ isnull(u.fname,'') uu,l.id,l.CAPTION c,isnull(CAPTION1,'') c1,isnull(isConfirmedCap,0) ic, ISNULL(l.APPROVEDATE,l.APPROVEDATELast) d1,isnull(isConfirmedDate,0) idt,ISNULL(l.APPROVEDATE1,'') d2,l.approverdesc ap,isnull(approverdesc1,'') ap1 ,isnull(isConfirmedApproverId,0) ia ,l.F_CMORGANIZATIONIDApprover api , isnull(F_CMORGANIZATIONIDApprover1,-1) api1 ,isnull(l.islaw,0) la,isnull(l.isConfirmedIsLaw,0) la1, isnull(l.regdate,'') rd,isnull(l.regTime,'') rt , isnull(l.f_aipuserid_update,0) usi from lwlawConfirm l   left join NORVEVIAUser u on u.id=l.f_aipuserid_update "
        Dim a_where As String = ""
        capField = "l.caption"
        a_where = whereClause
        Dim a_WC As String = ""
        dateField = " ISNULL(l.APPROVEDATELast,l.APPROVEDATE) "
        a_WC = getDateWC
        If Not a_WC.Equals("") Then
            a_where = IIf(a_where.Equals(""), "", " ( " & a_where & ") AND ").ToString & a_WC & " "
        End If


        ' Results come newest first by the later approval date, falling back to the first. The
        ' second argument is a key built from the parent form name, this control's name and
        ' ".search.".
        Dim gDT As DataTable = getDT(qs & IIf(a_where.Equals(""), "", " where ") & a_where & " order by ISNULL(l.APPROVEDATELast,l.APPROVEDATE)  desc", Me.ParentForm.Name & "." & Name & ".search.")
        Dim a_rn As Integer = 0

        a_rn = gDT.Rows.Count
        ' Saves the search text together with a variant of the same query ordered by sno, under a
        ' ".contains." key.
        NORVEVIASearchKnowledge.addOrUpdateSearchText(txtSearch.Text.Trim, qs & IIf(a_where.Equals(""), "", " where ") & a_where & " order by sno asc", Me.ParentForm.Name & "." & Name & ".contains.")
        ' rn is added on the client only, after the query, so reorderSet can number rows in
        ' display order.
        gDT.Columns.Add("rn", GetType(Integer))

        ' AllowEdit is turned off here, which is why reorderSet must switch it back on briefly to
        ' write rn.
        gDT.DefaultView.Sort = "d1 desc"
        gDT.DefaultView.AllowDelete = False
        gDT.DefaultView.AllowNew = False
        gDT.DefaultView.AllowEdit = False
        gv1.DataSource = gDT

        reorderSet()

        ' The title shows the number of rows returned by the query, not the number left after
        ' client-side filtering.
        FindForm.Text = "جستجو (تعداد :" & a_rn.ToString.Trim & ") "
    End Sub
    Private Sub gv1_CellMouseDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles gv1.CellMouseDoubleClick
        If gv1.CurrentCell Is Nothing Then
            Exit Sub
        End If

        ' The grid is bound through the table's DefaultView, so a grid row index points into the
        ' sorted and filtered view. That is why the values are read from DefaultView(i) and not
        ' from Rows(i).
        Dim i As Integer = gv1.CurrentCell.RowIndex
        Dim gDT As DataTable = gv1.DataSource

        If i < 0 OrElse gDT Is Nothing Then
            Exit Sub
        End If

        Dim a_lwlawId As String = gDT.DefaultView(i)("id").ToString.Trim
        Dim a_lwCaption As String = gDT.DefaultView(i)("c").ToString.Trim
        Dim a_lwAppDate As String = gDT.DefaultView(i)("d1").ToString.Trim
        Dim a_lwApprover As String = gDT.DefaultView(i)("ap").ToString.Trim
        Dim a_lwApproverId As String = gDT.DefaultView(i)("api").ToString.Trim

        RaiseEvent Action(a_lwlawId, a_lwCaption, a_lwAppDate, a_lwApprover, a_lwApproverId, gDT.DefaultView(i).Row)
    End Sub

    ''' <summary>
    ''' Enter runs the same path as the search button, with its error handling.
    ''' </summary>
    Private Sub txtSearch_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyUp
        If e.KeyData = Keys.Enter Then
            btnSearch_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub gv1_Sorted(ByVal sender As Object, ByVal e As System.EventArgs) Handles gv1.Sorted
        reorderSet()
    End Sub
    ''' <summary>
    ''' Writes 1..n into rn in current view order. It runs after each load and after each grid sort,
    ''' so row numbers always follow what is on screen. Errors are shown, not thrown.
    ''' </summary>
    Public Sub reorderSet()

        Try
            Dim gdt As DataTable = gv1.DataSource
            If gdt Is Nothing Then
                Exit Sub
            End If
            Dim l_i As Integer = 0
            gdt.DefaultView.AllowEdit = True
            For Each gdr As DataRowView In gdt.DefaultView
                l_i += 1
                gdr("rn") = l_i
                gdr.EndEdit()
            Next
            gdt.DefaultView.AllowEdit = False
        Catch ex As Exception
            showErrorMSG(ex, "خطا در اصلاح شمارگان جديد رديفها")
        End Try
    End Sub

    Private Sub gv1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gv1.KeyDown
        If e.Control Then
            vp_isActiveCTL = True
        End If
    End Sub

    Private Sub gv1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gv1.KeyUp
        vp_isActiveCTL = False
    End Sub

    ''' <summary>
    ''' Filters the already loaded table in memory through DefaultView.RowFilter, using the column
    ''' aliases from search's query (c, ic, idt, ia) rather than SQL names. With the caption and
    ''' date boxes checked and no text, the filter is " ic&lt;&gt;0  AND  idt&lt;&gt;0 ". With text
    ''' as well, it becomes " ( … ) AND " followed by the text clause. An empty result clears the
    ''' filter.
    ''' </summary>
    Private Sub txtSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged
        Dim a_gDT As DataTable = gv1.DataSource
        If a_gDT Is Nothing Then
            Exit Sub
        End If

        Dim vl_searchText As String = txtSearch.Text.Trim.Replace("'", "''")
        Dim a_searchTW As String = ""

        If Not vl_searchText.Equals("") Then

            If mmLeft(vl_searchText.Trim, 1).Equals("""") AndAlso mmRight(vl_searchText.Trim, 1).Equals("""") Then
                vl_searchText = MReplace(vl_searchText, """", "")
                If (chkIsCaption.Checked) Then
                    ' Here the phrase goes through escLike, because RowFilter LIKE gives special
                    ' meaning to [, ], * and %.
                    a_searchTW = " ( c like '%" & escLike(vl_searchText) & "%' "
                    a_searchTW &= " OR c like '%" & escLike(getPersianAlphabetic(vl_searchText)) & "%' "
                    a_searchTW &= " ) "

                End If
            Else
                If (chkIsCaption.Checked) Then
                    a_searchTW = getWordWC(vl_searchText)
                End If
            End If
        End If

        Dim a_wc As String = ""

        If chkIsCapOK.Checked Then
            a_wc = " ic<>0 "
        End If

        If chkIDateOK.Checked Then
            a_wc &= IIf(a_wc.Equals(""), "", " AND ") & " idt<>0 "
        End If

        If chkIsApproverOK.Checked Then
            a_wc &= IIf(a_wc.Equals(""), "", " AND ") & " ia<>0 "
        End If

        a_gDT.DefaultView.RowFilter = IIf(a_wc.Equals(""), "", IIf(a_searchTW.Trim.Equals(""), a_wc, " (" & a_wc & ") AND ")).ToString & a_searchTW


    End Sub
    ''' <summary>
    ''' RowFilter counterpart of the two-argument overload. It always searches column c and escapes
    ''' each word. "a b" gives two ( c like '%…%' OR c like '%…%' ) groups joined by AND. An empty
    ''' or all-space input returns "".
    ''' </summary>
    Public Function getWordWC(ByVal a_str As String) As String
        Dim aw_Clause() As String = Split(a_str.Trim, " ")
        Dim pb_Clause As String = ""
        Dim s_And As String = " AND "
        For Each a_s As String In aw_Clause
            If a_s.Trim.Equals("") Then
            Else
                a_s = a_s.Trim
                pb_Clause = IIf(pb_Clause.Equals(""), "", pb_Clause & s_And).ToString.Trim & " ( c like '%" & escLike(a_s) & "%' "

                pb_Clause &= " OR c like '%" & escLike(getPersianAlphabetic(a_s)) & "%' "
                pb_Clause &= " ) "
            End If
        Next
        Return pb_Clause
    End Function

    ''' <summary>
    ''' Wraps each DataView LIKE wildcard character in brackets so it matches literally; for example
    ''' "50%" becomes "50[%]". All other characters pass through unchanged.
    ''' </summary>
    Private Function escLike(ByVal a_s As String) As String
        Dim sb As New System.Text.StringBuilder()
        For Each ch As Char In a_s
            If ch = "["c OrElse ch = "]"c OrElse ch = "*"c OrElse ch = "%"c Then
                sb.Append("[").Append(ch).Append("]")
            Else
                sb.Append(ch)
            End If
        Next
        Return sb.ToString
    End Function

    Private Sub btnAddNewApproved_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddNewApproved.Click
        Dim a_gDT As DataTable = gv1.DataSource
        If a_gDT Is Nothing Then
            Exit Sub
        End If

        ' The row is added to the table directly rather than through the view, so the view's
        ' AllowNew = False set by search does not block it.
        Dim a_row As DataRow = a_gDT.NewRow

        a_gDT.Rows.Add(a_row)
        ' The new, empty row is handed to Action with id "0", an empty caption, date and approver,
        ' and approver id "15", so the handler can fill in that row.
        RaiseEvent Action("0", "", "", "", "15", a_row)

    End Sub

    Private Sub gv1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gv1.CellContentClick

    End Sub

    Private Sub chkIsDeletedShow_CheckedChanged(sender As System.Object, e As System.EventArgs)

    End Sub
End Class
