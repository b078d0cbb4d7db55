''' <summary>
''' Searches a law table by caption and section text, approval date, status and approver, shows the
''' matches in a grid and answers the paging control's navigation calls through IAIPPaging. init has
''' to run first: it stores the list handler and the host form, sets the page size and fills the
''' status and approver pickers. search and goNavigation both build their SQL from selectList and
''' searchWhereClause, so whether ucPaging is visible decides if a query is capped with TOP.
''' Double-clicking a grid row passes that row's view item to the handler given to init.
''' </summary>
Public Class UCSearchApproved
    Implements IAIPPaging
    ''' <summary>
    ''' Host form whose caption shows the row count; v_frmCap keeps its original caption so each
    ''' search rewrites the count instead of appending to it.
    ''' </summary>
    Private v_frmContainer As Form
    Private v_frmCap As String = ""
    Private v_isPaggingVisible As Boolean
    Private v_listHandler As IAIPListOP = Nothing


    Public ReadOnly Property Dgv As DataGridView
        Get
            Return Me.gv1
        End Get
    End Property

    Public Property IsPaggingVisible As Boolean
        Get
            Return ucPaging.Visible
        End Get
        Set(value As Boolean)
            ucPaging.Visible = value
        End Set
    End Property
    ''' <summary>
    ''' Must run before search, which writes to v_frmContainer; the page size defaults to 2000 and
    ''' becomes the TOP n in selectList.
    ''' </summary>
    Public Sub init(ByRef a_listHandler As IAIPListOP, ByRef a_frmContainer As Form, Optional ByVal a_pageRecCount As Integer = 2000)
        v_listHandler = a_listHandler
        v_frmContainer = a_frmContainer
        ' Read once here, so later caption changes made by search never feed back into v_frmCap.
        v_frmCap = v_frmContainer.Text
        Me.ucPaging.v_pageRecCNT = a_pageRecCount
        With Me.ucTxt
            ' The autocomplete key joins the parent form's name with this control's name, so
            ' ParentForm must already be set when init is called.
            NORVEVIASearchKnowledge.setAutoComplete(.txtContainsCap, Me.ParentForm, Me.ParentForm.Name & Me.Name & ".loadData.")
            NORVEVIASearchKnowledge.setAutoComplete(.txtContainsMatn, Me.ParentForm, Me.ParentForm.Name & Me.Name & ".loadData.")
            NORVEVIASearchKnowledge.setAutoComplete(.txtContainsNotCap, Me.ParentForm, Me.ParentForm.Name & Me.Name & ".loadData.")
            NORVEVIASearchKnowledge.setAutoComplete(.txtContainsNotMatn, Me.ParentForm, Me.ParentForm.Name & Me.Name & ".loadData.")
        End With
        ' The pickers show column "c" and hold "id"; searchWhereClause later reads the selected
        ' ids back comma-joined.
        ucApproverList.init(NORVEVIATanghihCommon.getDTCMApprover(Me.Name & ".init."), "c", "id", "", True)
        ucStatusList.init(NORVEVIATanghihCommon.getDTCMStatus(Me.Name & ".init."), "c", "id", "", True)

    End Sub

    Private Sub SplitContainer1_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles splMainSearch.DoubleClick
        splMainSearch.Panel1Collapsed = Not (splMainSearch.Panel1Collapsed)
    End Sub
    Public Sub search()
        Dim fldSelect As String = selectList()
        Dim fldSelectCount As String
        ' Counts distinct law ids because the left join to sections yields one row per section, so
        ' a law with three matching sections would otherwise count three times.
        fldSelectCount = " select count(distinct l.id) from lwlaw l left join lwsectionf ls on ls.F_LWLAWID=l.ID "

        Dim whereClause As String = searchWhereClause()


        Dim dt As DataTable = mdlDB.getDT(fldSelect & IIf(whereClause.Equals(""), "", " where ") & whereClause & " order by sno asc", "search")
        Dim v_rowCount As Integer = 0

        ' With paging on, dt holds at most one page, so the total comes from the count query; for
        ' example 5000 matches with a page size of 2000 give 2000 rows in dt and a count of 5000.
        If Me.IsPaggingVisible Then
            v_rowCount = CInt(mdlDB.getDT(fldSelectCount & IIf(whereClause.Equals(""), "", " where ") & whereClause, "count").Rows(0).Item(0))
        Else
            v_rowCount = dt.Rows.Count
        End If
        ' Each search box's text is saved together with the full query, under its own key suffix.
        NORVEVIASearchKnowledge.addOrUpdateSearchText(ucTxt.txtContainsCap.Text, fldSelect & IIf(whereClause.Equals(""), "", " where ") & whereClause & " order by sno asc", Me.ParentForm.Name & Me.Name & ".contains.")
        NORVEVIASearchKnowledge.addOrUpdateSearchText(ucTxt.txtContainsMatn.Text, fldSelect & IIf(whereClause.Equals(""), "", " where ") & whereClause & " order by sno asc", Me.ParentForm.Name & Me.Name & ".containsMatn.")
        NORVEVIASearchKnowledge.addOrUpdateSearchText(ucTxt.txtContainsNotCap.Text, fldSelect & IIf(whereClause.Equals(""), "", " where ") & whereClause & " order by sno asc", Me.ParentForm.Name & Me.Name & ".containsNOT.")
        NORVEVIASearchKnowledge.addOrUpdateSearchText(ucTxt.txtContainsNotMatn.Text, fldSelect & IIf(whereClause.Equals(""), "", " where ") & whereClause & " order by sno asc", Me.ParentForm.Name & Me.Name & ".containsNOTMatn.")

        ' Added empty; reorderSet is what fills it.
        dt.Columns.Add("rn", GetType(Integer))
        ' The grid shows the newest approvals first, even though the query itself orders by sno;
        ' d1 falls back to APPROVEDATELast when APPROVEDATE is null.
        dt.DefaultView.Sort = 
             "d1 desc"
        dt.DefaultView.AllowDelete = False
        dt.DefaultView.AllowNew = False
        dt.DefaultView.AllowEdit = False

        gv1.DataSource = dt
        If Me.IsPaggingVisible Then
            ' Paging mode hands the total to the paging control; otherwise the count goes into the
            ' host form's caption.
            ucPaging.init(v_rowCount, Me)
        Else
            v_frmContainer.Text = v_frmCap & " (تعداد :" & v_rowCount.ToString.Trim & ") "
        End If
    End Sub
    ''' <summary>
    ''' Numbers the rows 1..n in the view's current sort order. Editing is unlocked only for the
    ''' loop because search leaves the view read-only, and EndEdit commits each row before the next
    ''' one.
    ''' </summary>
    Private Sub reorderSet()
        Try
            Dim n As Integer = 0
            Dim dt As DataTable = gv1.DataSource
            If dt Is Nothing Then Exit Sub
            n = 0
            dt.DefaultView.AllowEdit = True
            For Each dr As DataRowView In dt.DefaultView
                n += 1
                dr.Item("rn") = n
                dr.EndEdit()

            Next
            dt.DefaultView.AllowEdit = False
        Catch ex As Exception
            mdlDB.showErrorMSG(ex, "خطا در اصلاح شمارگان جديد رديفها")
        End Try

    End Sub
    Private Sub btnSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSearch.Click
        ' The cursor is reset after the Try whatever happens, because the Catch reports the error
        ' without rethrowing it.
        mdlDB.WaitCursorMDI()
        Try
            Me.search()

        Catch ex As Exception
            mdlDB.showErrorMSG(ex, "خطا در جستجو")
        End Try

        mdlDB.DefCursorMDI()
    End Sub
    ''' <summary>The law list's columns and tables, limited to one page when paging is shown; search and paging share it.</summary>
    Private Function selectList() As String
        Dim fldSelect As String
        If Me.IsPaggingVisible Then
            fldSelect = " select distinct top " & ucPaging.v_pageRecCNT.ToString.Trim & " l.id,l.CAPTION c,l.sno,isnull(l.islaw,0) la , l.lawno , l.statuscap st ,ISNULL(l.APPROVEDATE,l.APPROVEDATELast) d1,l.approverdesc ap,l.majlesno mno from lwlaw l left join lwsectionf ls on ls.F_LWLAWID=l.ID "
        Else
            fldSelect = " select distinct  l.id,l.CAPTION c,l.sno,isnull(l.islaw,0) la , l.lawno , l.statuscap st ,ISNULL(l.APPROVEDATE,l.APPROVEDATELast) d1,l.approverdesc ap,l.majlesno mno from lwlaw l left join lwsectionf ls on ls.F_LWLAWID=l.ID "
        End If
        Return fldSelect
    End Function
    ''' <summary>The filters of the search panel (text, date, status, approver) as one where clause, "" when none is set.</summary>
    Private Function searchWhereClause() As String
        Dim whereClause As String = ""
        ucTxt.capField = "l.caption"
        ucTxt.secField = "ls.sectiontext"
        whereClause = ucTxt.whereClause

        Dim strDate As String = ""
        ucDate.dateField = " l.approvedate "
        strDate = ucDate.whereClause

        Dim strStatus As String = ucStatusList.getSelected("", False, ",")
        Dim strApprover As String = ucApproverList.getSelected("", False, ",")

        If Not strStatus.Trim.Equals("") Then
            strStatus = " l.F_CMBASETABLEID_LASTSTATUS in (" & strStatus & ") "
            whereClause &= IIf(whereClause.Equals(""), "", " AND ") & strStatus
        End If

        If Not strDate.Equals("") Then
            whereClause &= IIf(whereClause.Equals(""), "", " AND ") & strDate & " "
        End If
        If Not strApprover.Trim.Equals("") Then
            strApprover = " l.F_CMORGANIZATIONIDApprover in (" & strApprover & ") "
            whereClause &= IIf(whereClause.Equals(""), "", " AND ") & strApprover
        End If
        Return whereClause
    End Function
    ''' <summary>
    ''' Keyset paging on sno: each move runs the same select and filters again, anchored on the sno
    ''' values of the page currently bound to the grid instead of on an offset.
    ''' </summary>
    Private Sub goNavigation(a_navType As String)
        ' An empty navigation type leaves the grid unchanged.
        If a_navType.Trim.Equals("") Then Exit Sub
        Dim fldSelect As String = selectList()

        Dim whereClause As String = searchWhereClause()
        Dim dt As DataTable = gv1.DataSource
        If a_navType.Equals("next") Then
            If dt Is Nothing Then
                dt = mdlDB.getDT(fldSelect & IIf(whereClause.Equals(""), "", " where ") & whereClause & " order by sno asc", "search")
            Else
                ' Continues from the largest sno on the current page; for example, if that is 120,
                ' it fetches up to one page where l.sno>=120 plus the filters, in ascending order.
                dt = mdlDB.getDT(fldSelect & " where l.sno>=" & dt.Compute("max(sno)", "").ToString.Trim & IIf(whereClause.Equals(""), "", " and ") & whereClause & " order by sno asc", "search")
            End If
        ElseIf a_navType.Equals("prev") Then
            If dt Is Nothing Then
                dt = mdlDB.getDT(fldSelect & IIf(whereClause.Equals(""), "", " where ") & whereClause & " order by sno desc", "search")
            Else
                ' Anchors on the first row of the bound view and queries in descending order, so
                ' TOP picks the rows nearest below that sno rather than the earliest ones.
                dt = mdlDB.getDT(fldSelect & " where l.sno<=" & dt.DefaultView.Item(0)("sno").ToString.Trim & IIf(whereClause.Equals(""), "", " and ") & whereClause & " order by sno desc", "search")
            End If

        ElseIf a_navType.Equals("last") Then
            ' Descending order makes TOP return the highest sno values, which is the final page.
            dt = mdlDB.getDT(fldSelect & IIf(whereClause.Equals(""), "", " where ") & whereClause & " order by sno desc", "search")
        ElseIf a_navType.Equals("first") Then
            dt = mdlDB.getDT(fldSelect & IIf(whereClause.Equals(""), "", " where ") & whereClause & " order by sno asc", "search")
        End If
        ' Whatever order the query used, the page is shown in ascending sno order, and the next
        ' "prev" anchors on its first row.
        dt.DefaultView.Sort = "sno asc"
        dt.DefaultView.AllowDelete = False
        dt.DefaultView.AllowNew = False
        dt.DefaultView.AllowEdit = False
        gv1.DataSource = dt
    End Sub

    Public Sub goLast() Implements RenteFen.IAIPPaging.goLast
        goNavigation("last")
    End Sub

    Public Sub goFirst() Implements RenteFen.IAIPPaging.goFirst
        goNavigation("first")
    End Sub

    Public Sub goNext() Implements RenteFen.IAIPPaging.goNext
        goNavigation("next")
    End Sub

    Public Sub goPrev() Implements RenteFen.IAIPPaging.goPrev
        goNavigation("prev")
    End Sub

    Public Sub goToPage(a_pageNo As Integer) Implements RenteFen.IAIPPaging.goToPage

    End Sub

    Private Sub gv1_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gv1.CellDoubleClick
        listSelected()
    End Sub
    Private Sub gv1_CellContentDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gv1.CellContentDoubleClick
    End Sub
    ''' <summary>
    ''' Passes the current row of the table's DefaultView, which the grid is bound to, so a grid row
    ''' index matches the view index even after sorting.
    ''' </summary>
    Private Sub listSelected()
        Dim dt As DataTable = gv1.DataSource
        ' An empty or unbound grid has nothing to select.
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then Exit Sub

        If gv1.CurrentCell Is Nothing Then Exit Sub
        Dim rowIndex As Integer = gv1.CurrentCell.RowIndex
        ' A negative row index is ignored, so only a real data row reaches the list handler.
        If rowIndex < 0 Then Exit Sub
        v_listHandler.selectedRow(dt.DefaultView.Item(rowIndex))
    End Sub

    Private Sub UCSearchApproved_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub UcDateLimit1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ucDate.Load

    End Sub
End Class
