''' <summary>
''' Compares two lists of law sections coded under plans and can combine them into a third.
''' showReport builds two SQL queries that share the date, type and plan-state filters but use
''' separate plan selections and user filters, and shows the results in dgv1 and dgv2. unionList
''' then works on copies of those two tables to fill dgv3 with a union, an intersection or a
''' one-sided difference. vp_dgv is set whenever any grid gets a mouse-down, and the context-menu
''' handlers use it to pick which grid's current row or whole list they act on. The two extra user
''' filters come from one shared frmUserGroupSelective dialog and take effect on the next refresh.
''' </summary>
Public Class frmApprovedPlanComparative
    Dim vp_dtUser As DataTable = Nothing
    ''' <summary>
    ''' A single filter dialog serves both lists, and WithEvents lets its Action event write back
    ''' into vp_filterUsrPlan1 or vp_filterUsrPlan2.
    ''' </summary>
    Private WithEvents vp_frmFilter As frmUserGroupSelective
    ''' <summary>
    ''' Holds the grid that last got a mouse-down, which is the grid the comparison context menu
    ''' acts on; it stays Nothing until some grid has been clicked.
    ''' </summary>
    Dim vp_dgv As DataGridView = Nothing
    ''' <summary>
    ''' These two SQL fragments come from the filter dialog and are pasted as-is into the lwplan
    ''' join of the first and second query; they stay empty until the dialog reports a clause, and
    ''' they persist across refreshes.
    ''' </summary>
    Dim vp_filterUsrPlan1 As String = ""
    Dim vp_filterUsrPlan2 As String = ""
    ''' <summary>
    ''' Prepares the form: it fills both plan pickers and builds the plan-assignment submenus. It
    ''' should run once per form, because setPlanMenu adds menu items without clearing the old ones.
    ''' </summary>
    Public Sub init(ByVal a_callerName As String)
        Dim l_procName As String = a_callerName & Me.Name & ".init."
        WaitCursor(Me)
        Try
            lstPlan.init(NORVEVIATanghihCommon.getPlanDT(2, l_procName), "caption", "id", "", True)
            ' .Copy gives lstPlan2 its own table instance, so selecting in one picker and working
            ' with its rows stays separate from the other.
            lstPlan2.init(NORVEVIATanghihCommon.getPlanDT(2, l_procName).Copy, "caption", "id", "", True)
            ' Lets the two lists paint before the slower menu building in setPlanMenu.
            Application.DoEvents()
            setPlanMenu()
        Catch ex As Exception
            showErrorMSG(ex, "خطا در آماده سازي اطلاعات فرم")
        End Try
        DefCursor(Me)
    End Sub
    ''' <summary>
    ''' Returns the law-level part of the WHERE text as parenthesised pieces joined by AND, or an
    ''' empty string when no filter applies; showReport prefixes it with AND.
    ''' </summary>
    Private Function getFilter1() As String
        Dim l_Filter As String = ""

        Dim ldateF As String = txtDateF.Text.Trim.Replace("'", "''")
        Dim ldateT As String = txtDateTo.Text.Trim.Replace("'", "''")
        Dim lDateFilter As String = ""
        ' Builds a one- or two-sided range on the last approval date. With only a From value A it
        ' gives " l.APPROVEDATELast>='A'"; with both A and B it gives "... >='A' and
        ' l.APPROVEDATELast<='B'"; with neither it stays empty.
        lDateFilter = IIf(ldateF.Equals(""), "", " l.APPROVEDATELast>='" & ldateF & "'").ToString & IIf(ldateT.Equals(""), "", IIf(ldateF.Equals(""), " l.APPROVEDATELast<='" & ldateT & "'", " and l.APPROVEDATELast<='" & ldateT & "'")).ToString
        l_Filter = IIf(lDateFilter.Trim.Equals(""), "", " (" & lDateFilter & ") ").ToString
        'protocol
        Dim lwprotocolFilter As String = ""
        ' The test is true only when exactly one of the two boxes is checked. Checking "protocol"
        ' gives "= 5" and checking "not protocol" gives "<> 5"; a null type counts as 0, so it
        ' falls in the "<> 5" group.
        If chkIsProtocol.Checked = (Not chkIsProtocolNOT.Checked) Then
            'just one of them checked or unchecked
            'If both protocol and noprotocol checked then nothing to filter
            lwprotocolFilter = " isnull(l.f_lwlawtypeid,0) " & IIf(chkIsProtocol.Checked, "=", "<>").ToString & " 5 "
        End If

        If Not lwprotocolFilter.Trim.Equals("") Then
            If l_Filter.Trim.Equals("") Then
                l_Filter = " (" & lwprotocolFilter & ") "
            Else
                l_Filter = l_Filter & " AND (" & lwprotocolFilter & ") "
            End If
        End If
        Dim larwfilter As String = ""

        'If IsLaw ,IsRegulation, IsCongress checked then nothing to filter, if they all unchecked then nothing to filter
        If ((chkIsLaw.Checked = chkIsRegulation.Checked) AndAlso (chkIsCongress.Checked = chkIsRegulation.Checked)) Then
            'filter is useless,because one of these conditions removes all the records or there is 
            'none this type is selected
        ElseIf chkIsLaw.Checked AndAlso chkIsRegulation.Checked Then
            larwfilter = " (l.ISLAW<>0 or l.ISREGULATION<>0 ) "
        ElseIf chkIsCongress.Checked AndAlso chkIsRegulation.Checked Then
            larwfilter = " (l.ISREGULATION<>0 or l.ISCONGRESS<>0) "
        ElseIf chkIsLaw.Checked AndAlso chkIsCongress.Checked Then
            larwfilter = " (l.ISLAW<>0 or l.ISCONGRESS<>0) "
        ElseIf chkIsLaw.Checked Then
            larwfilter = " l.ISLAW<>0 "
        ElseIf chkIsRegulation.Checked Then
            larwfilter = " l.ISREGULATION<>0 "
        ElseIf chkIsCongress.Checked Then
            larwfilter = " l.ISCONGRESS<>0 "
        End If
        If Not larwfilter.Trim.Equals("") Then
            If l_Filter.Trim.Equals("") Then
                l_Filter = " (" & larwfilter & ") "
            Else
                l_Filter = l_Filter & " AND (" & larwfilter & ") "
            End If
        End If
        Return l_Filter
    End Function

    Private Sub btnReportRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReportRefresh.Click
        WaitCursor(Me)
        Try
            ' The empty caller name only shortens the procedure-name text that is passed on to
            ' getDT.
            showReport("")
        Catch ex As Exception
            showErrorMSG(ex, "بروز خطا در نمايش فهرست احکام کدگذاري شده")
        End Try
        DefCursor(Me)
    End Sub
    ''' <summary>
    ''' Runs both list queries and binds them to dgv1 and dgv2. The filters shared by both queries
    ''' are built once, and then each half adds its own plan condition and user filter. dgv3 is only
    ''' cleared here; it is filled later by unionList.
    ''' </summary>
    Public Sub showReport(ByVal a_calleName As String)
        Dim l_qry As String = "select distinct * from ("

        Try

            ' DataSource is late-bound here, so the old rows are cleared first; if a later step
            ' throws, the grids are left empty rather than showing stale rows.
            If Not dgv1.DataSource Is Nothing Then
                dgv1.DataSource.clear()
            End If
            If Not dgv2.DataSource Is Nothing Then
                dgv2.DataSource.clear()
            End If
            If Not dgv3.DataSource Is Nothing Then
                dgv3.DataSource.clear()
            End If

            Dim l_selectedPlanIDs As String = lstPlan.getSelected("", False, ",").Trim
            ' When no plan is picked, the plan condition falls back to the user's first-level
            ' access plans. For access "12,34" it becomes " p.hierarchy Like ',12,%'  OR
            ' p.hierarchy Like ',34,%' ", which matches those plans and everything beneath them. A
            ' picked list such as "3,7" becomes " p.id in (3,7) " instead.
            If l_selectedPlanIDs.Trim.Equals("") Then
                'User didnot select any plan ,,,use user's plan access id

                Dim l_accessPlanIDs As String = NORVEVIAUserCurr.AccessPlanIDs_FirstLevel
                If Not l_accessPlanIDs.Equals("") Then
                    Dim larr() As String = Split(l_accessPlanIDs, ",")
                    For i As Integer = 0 To larr.Length - 1
                        Dim l_plnID As String = larr(i)
                        If Not l_plnID.Trim.Equals("") Then
                            l_selectedPlanIDs = l_selectedPlanIDs & IIf(l_selectedPlanIDs.Equals(""), "", " OR ") & " p.hierarchy Like '," & l_plnID.Trim & ",%' "
                        End If
                    Next
                End If
            Else
                l_selectedPlanIDs = " p.id in (" & l_selectedPlanIDs & ") "
            End If

            Dim lStrFilter As String = getFilter1()
            ' The AND is added only when there is a filter, because the text is appended straight
            ' after the final ON clause of the lwlaw join.
            lStrFilter = IIf(lStrFilter.Trim.Equals(""), "", " AND ").ToString & lStrFilter
            '-------------------
            'new generate date filter
            Dim ldateF As String = txtDateFCode.Text.Trim.Replace("'", "''")
            Dim ldateT As String = txtDateTCode.Text.Trim.Replace("'", "''")
            Dim lDateFilter As String = ""
            ' This range is on the coding registration date (lp.regdate), taken from the second
            ' pair of date boxes, and it follows the same one- or two-sided pattern as the
            ' approval-date range.
            lDateFilter = IIf(ldateF.Equals(""), "", " lp.regdate>='" & ldateF & "'").ToString & IIf(ldateT.Equals(""), "", IIf(ldateF.Equals(""), " lp.regdate<='" & ldateT & "'", " and lp.regdate<='" & ldateT & "'")).ToString
            'end generate date filter
            '-------------------
            'Prim,sec 
            Dim lstrPlanState As String = ""
            ' A planstate filter is added only when exactly one of the primary/secondary boxes is
            ' checked: primary only gives planstate=1, secondary only gives planstate=2, and both
            ' or neither give no filter.
            If chkIsPrinplan.Checked = (Not chkIsSecplan.Checked) Then
                'just one of them checked or unchecked
                If chkIsPrinplan.Checked Then
                    lstrPlanState = "  AND lp.planstate=1 "
                Else
                    lstrPlanState = "  AND lp.planstate=2 "
                End If
            End If
            If Not lDateFilter.Trim.Equals("") Then
                ' The coding-date range rides on the same string, so both end up inside the ON
                ' clause of the lwplan join in both queries.
                lstrPlanState = lstrPlanState & " AND (" & lDateFilter & ") "
            End If
            '----------------------------
            If Not l_selectedPlanIDs.Equals("") Then
                ' Selects one row per plan and section coding, with short aliases that the grids,
                ' unionList and the context menus read by name: pln, af, tg, lw, dt, pat, st, lsi,
                ' li, o. The user filter is placed after the plan condition inside the same ON
                ' clause.
                l_qry = l_qry & " select  p.caption pln,lp.planstate af,lp.sectext tg,l.CAPTION lw,l.APPROVEDATELast dt,ls.FULLPATH pat,ls.SECTIONTEXT st,ls.ID lsi,l.id li,ls.TEXTORDER o from lwlawplan lp inner join lwplan p on lp.f_lwplanid=p.ID And lp.recstate<>-1 " & lstrPlanState & " And  (" & l_selectedPlanIDs & ") " & vp_filterUsrPlan1 & "  inner join lwsection ls on ls.id=lp.f_lwlawsecid inner join lwlaw l on l.id=ls.F_LWLAWID  " & lStrFilter
            Else
                ' This branch is reached only when neither a picked plan nor any access plan
                ' exists, and it falls back to a fixed hierarchy prefix.
                l_qry = l_qry & " select  p.caption pln,lp.planstate af,lp.sectext tg,l.CAPTION lw,l.APPROVEDATELast dt,ls.FULLPATH pat,ls.SECTIONTEXT st,ls.ID lsi,l.id li,ls.TEXTORDER o from lwlawplan lp inner join lwplan p on lp.f_lwplanid=p.ID And lp.recstate<>-1 " & lstrPlanState & " And p.hierarchy Like ',766,%'  " & vp_filterUsrPlan1 & " inner join lwsection ls on ls.id=lp.f_lwlawsecid inner join lwlaw l on l.id=ls.F_LWLAWID  " & lStrFilter
            End If
            ' Rows are grouped by plan caption, newest approval first, then by law and text order;
            ' "distinct" removes rows that repeat exactly.
            l_qry = l_qry & " ) a order by a.pln,a.dt desc,a.li,a.o "

            Dim l_DT As DataTable = getDT(l_qry, a_calleName & Me.Name & ".showReportPlan1.getPlanSectionTNG")
            ' rn is filled afterwards by reorderSet and gives the on-screen row number.
            l_DT.Columns.Add("rn", GetType(Integer))
            For Each row As DataRow In l_DT.Rows
                ' Rewrites af so that planstate 1 becomes True and any other value becomes False,
                ' so the grid shows a primary/secondary flag.
                If Integer.Parse(row("af").ToString) = 1 Then
                    row("af") = True
                Else
                    row("af") = False
                End If
                row.EndEdit()
            Next
            ' Locking the default view makes the grid read-only; reorderSet unlocks editing only
            ' while it writes rn.
            l_DT.DefaultView.AllowNew = False
            l_DT.DefaultView.AllowEdit = False
            l_DT.DefaultView.AllowDelete = False
            dgv1.DataSource = l_DT
            reorderSet(dgv1)

            '---------------------------------------------------------------------------------
            '---- second Part for second PLanID list
            Dim l_selectedPlanIDs2 As String = lstPlan2.getSelected("", False, ",").Trim
            ' This second half repeats the plan-condition logic for lstPlan2 and
            ' vp_filterUsrPlan2. It reuses lStrFilter and lstrPlanState, so both lists always
            ' share the date, type and plan-state filters.
            If l_selectedPlanIDs2.Trim.Equals("") Then
                'User didnot select any plan ,,,use user's plan access id

                Dim l_accessPlanIDs As String = NORVEVIAUserCurr.AccessPlanIDs_FirstLevel
                If Not l_accessPlanIDs.Equals("") Then
                    Dim larr() As String = Split(l_accessPlanIDs, ",")
                    For i As Integer = 0 To larr.Length - 1
                        Dim l_plnID As String = larr(i)
                        If Not l_plnID.Trim.Equals("") Then
                            l_selectedPlanIDs2 = l_selectedPlanIDs2 & IIf(l_selectedPlanIDs2.Equals(""), "", " OR ") & " p.hierarchy Like '," & l_plnID.Trim & ",%' "
                        End If
                    Next
                End If
            Else
                l_selectedPlanIDs2 = " p.id in (" & l_selectedPlanIDs2 & ") "
            End If
            ' l_qry is reset here because it still holds the first query.
            l_qry = "select distinct * from ("
            If Not l_selectedPlanIDs2.Equals("") Then
                l_qry = l_qry & " select  p.caption pln,lp.planstate af,lp.sectext tg,l.CAPTION lw,l.APPROVEDATELast dt,ls.FULLPATH pat,ls.SECTIONTEXT st,ls.ID lsi,l.id li,ls.TEXTORDER o from lwlawplan lp inner join lwplan p on lp.f_lwplanid=p.ID And lp.recstate<>-1 " & lstrPlanState & " And  (" & l_selectedPlanIDs2 & ") " & vp_filterUsrPlan2 & "  inner join lwsection ls on ls.id=lp.f_lwlawsecid inner join lwlaw l on l.id=ls.F_LWLAWID  " & lStrFilter
            Else
                l_qry = l_qry & " select  p.caption pln,lp.planstate af,lp.sectext tg,l.CAPTION lw,l.APPROVEDATELast dt,ls.FULLPATH pat,ls.SECTIONTEXT st,ls.ID lsi,l.id li,ls.TEXTORDER o from lwlawplan lp inner join lwplan p on lp.f_lwplanid=p.ID And lp.recstate<>-1 " & lstrPlanState & " And p.hierarchy Like ',766,%'  " & vp_filterUsrPlan2 & " inner join lwsection ls on ls.id=lp.f_lwlawsecid inner join lwlaw l on l.id=ls.F_LWLAWID  " & lStrFilter
            End If
            l_qry = l_qry & " ) a order by a.pln,a.dt desc,a.li,a.o "
            Dim l_DT2 As DataTable = getDT(l_qry, a_calleName & Me.Name & ".showReportPlan2.getPlanSectionTNG")
            l_DT2.Columns.Add("rn", GetType(Integer))

            For Each row As DataRow In l_DT2.Rows
                If Integer.Parse(row("af").ToString) = 1 Then
                    row("af") = True
                Else
                    row("af") = False
                End If
                row.EndEdit()
            Next
            l_DT2.DefaultView.AllowNew = False
            l_DT2.DefaultView.AllowEdit = False
            l_DT2.DefaultView.AllowDelete = False
            dgv2.DataSource = l_DT2
            reorderSet(dgv2)
        Catch ex As Exception
            showErrorMSG(ex, "بروز خطا در نمايش گزارش")
        End Try

    End Sub

    ''' <summary>
    ''' Re-numbers rn after any column sort, so that row numbers follow the new display order.
    ''' </summary>
    Private Sub gv1_Sorted(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv1.Sorted, dgv2.Sorted, dgv3.Sorted
        reorderSet(CType(sender, DataGridView))
    End Sub
    ''' <summary>
    ''' Writes 1, 2, 3 ... into rn in the DefaultView's current sort order. For example, if sorting
    ''' puts rows B, A, C on screen, B gets 1, A gets 2 and C gets 3. Editing is switched on only
    ''' for the loop and then locked again; a grid with no table is skipped.
    ''' </summary>
    Public Sub reorderSet(ByRef gv1 As DataGridView)
        Try
            Dim l_dt As DataTable = CType(gv1.DataSource, DataTable)
            If l_dt Is Nothing Then
                Exit Sub
            End If
            Dim rn As Integer = 0
            l_dt.DefaultView.AllowEdit = True
            For Each drv As DataRowView In l_dt.DefaultView
                rn = rn + 1
                drv.Item("rn") = rn
                drv.EndEdit()
            Next
            l_dt.DefaultView.AllowEdit = False
        Catch ex As Exception
            showErrorMSG(ex, "خطا در اصلاح شمارگان جديد رديفها")
        End Try
    End Sub

    Private Sub dgv2_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv2.CellContentClick
        Try
            Dim lDT As DataTable = CType(dgv2.DataSource, DataTable)
            If lDT IsNot Nothing AndAlso dgv2.CurrentCell IsNot Nothing Then
                Dim lRowINdex As Integer = dgv2.CurrentCell.RowIndex
                If lRowINdex < 0 Then
                    Exit Sub
                End If
            End If
        Catch ex As Exception

        End Try


    End Sub

    Private Sub dgv2_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgv2.MouseDoubleClick
    End Sub

#Region "dgv1Context"
    ''' <summary>
    ''' Opens the approved-text management form on the law of the current dgv1 row and highlights
    ''' that row's section path. The row index is applied to DefaultView because the grid shows the
    ''' view's sorted order.
    ''' </summary>
    Private Sub cntMnu_approvedCodification_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMnu_approvedCodification.Click
        If dgv1.CurrentCell Is Nothing Then
            Exit Sub
        End If
        Dim lRowINdex As Integer = dgv1.CurrentCell.RowIndex
        Dim ldt As DataTable = CType(dgv1.DataSource, DataTable)
        If lRowINdex < 0 OrElse ldt Is Nothing Then
            Exit Sub
        End If

        Dim lfrmNORVEVIAApprovedManagement As New frmNORVEVIAApprovedManagement
        lfrmNORVEVIAApprovedManagement.v_callerName = Me.Name & ".lwCodific."
        lfrmNORVEVIAApprovedManagement.MdiParent = g_mdiForm
        lfrmNORVEVIAApprovedManagement.Show()
        ' loadData runs after Show and before the highlight text and the law jump are set, so
        ' those act on loaded data.
        lfrmNORVEVIAApprovedManagement.loadData()
        lfrmNORVEVIAApprovedManagement.txtMatnHighlight.Text = ldt.DefaultView(lRowINdex).Item("pat")
        lfrmNORVEVIAApprovedManagement.gotoLawWithID(ldt.DefaultView(lRowINdex).Item("li"), True)
    End Sub


#End Region

#Region "compare1&2"
#Region "cntCompareLists"
    Private Sub cntListsComparison_TopicListWithoutIntersect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cntListsComparison_TopicListWithoutIntersect.Click
        unionList("topicwithoutplan")
    End Sub

    Private Sub cntListsComparison_PlanListWithoutIntersect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cntListsComparison_PlanListWithoutIntersect.Click
        unionList("planwithouttopic")
    End Sub
    Private Sub cntListsComparison_UnionWithoutIntersect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntListsComparison_UnionWithoutIntersect.Click
        unionList("unionwithoutintersect")
    End Sub

    Private Sub cntListsComparison_Union_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cntListsComparison_Union.Click
        unionList("union")
    End Sub

    Private Sub cntListsComparison_Intersect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cntListsComparison_Intersect.Click
        unionList("intersect")
    End Sub
    ''' <summary>
    ''' Fills dgv3 by comparing the rows of dgv1 and dgv2 that have the same law (li) and section
    ''' (lsi). The modes work as follows: "union" gives all of list 1 plus the list-2 rows missing
    ''' from list 1; "intersect" gives the list-1 rows found in list 2; "planwithouttopic" gives
    ''' list 1 only; "topicwithoutplan" gives list 2 only; "unionwithoutintersect" gives both
    ''' one-sided parts.
    ''' </summary>
    Private Sub unionList(ByVal a_actType As String)
        Dim ldt1 As DataTable = CType(dgv1.DataSource, DataTable)
        If ldt1 Is Nothing Then Exit Sub
        ' Both tables are copied so that the RowFilter set below does not change what dgv1 and
        ' dgv2 display.
        ldt1 = ldt1.Copy
        Dim ldt2 As DataTable = CType(dgv2.DataSource, DataTable)
        If ldt2 Is Nothing Then Exit Sub
        ldt2 = ldt2.Copy
        If Not dgv3.DataSource Is Nothing Then
            dgv3.DataSource.clear()
        End If
        ' Clone copies only the columns of list 1, so newView starts empty with the same schema.
        Dim newView As DataTable = ldt1.Clone
        newView.Columns("af").DefaultValue = False
        WaitCursor(Me)
        Try
            If Not (a_actType.Equals("topicwithoutplan")) Then

                For Each drv As DataRow In ldt1.Rows
                    ' Narrows list 2 to rows with the same li and lsi as the current list-1 row;
                    ' the size of the view then tells whether the row exists in both lists.
                    ldt2.DefaultView.RowFilter = "li like '" & drv.Item("li").ToString.Trim & "' and lsi like '" & drv.Item("lsi").ToString.Trim & "'"
                    Dim intersect As String = ""
                    If a_actType.Equals("intersect") Then
                        For Each drv2 As DataRowView In ldt2.DefaultView
                            ' In intersect mode the plan captions of all matches are collected;
                            ' for example, two matches under plans X and Y give "X-Y".
                            intersect = intersect & IIf(intersect.Equals(""), "", "-").ToString & drv2.Item("pln").ToString.Trim
                        Next
                        If (Not intersect.Equals("")) Then
                            newView.LoadDataRow(drv.ItemArray, True)
                        End If
                    ElseIf a_actType.Equals("union") Then
                        newView.LoadDataRow(drv.ItemArray, True)
                    ElseIf a_actType.Equals("planwithouttopic") OrElse a_actType.Equals("unionwithoutintersect") Then
                        If ldt2.DefaultView.Count = 0 Then
                            newView.LoadDataRow(drv.ItemArray, True)
                        End If
                    End If
                    ' intersect is non-empty only in intersect mode, and the row loaded just
                    ' before is the last row, so its caption becomes, for example, "P(X-Y)".
                    If (Not intersect.Equals("")) Then
                        newView.Rows(newView.Rows.Count - 1).Item("pln") = newView.Rows(newView.Rows.Count - 1).Item("pln").ToString & "(" & intersect & ")"
                    End If
                Next
            End If
            ' This second pass adds the list-2 rows that have no match in list 1. Union and the
            ' symmetric difference need this part, and topicwithoutplan consists of it alone.
            If a_actType.Equals("union") OrElse a_actType.Equals("topicwithoutplan") OrElse a_actType.Equals("unionwithoutintersect") Then
                For Each drv2 As DataRow In ldt2.Rows
                    ldt1.DefaultView.RowFilter = "li like '" & drv2.Item("li").ToString.Trim & "' and lsi like '" & drv2.Item("lsi").ToString.Trim & "'"
                    If ldt1.DefaultView.Count = 0 Then
                        'this element of second list is not found in 1'st list, so not intersect
                        Dim ldr As DataRow
                        ldr = newView.NewRow
                        For Each col As DataColumn In newView.Columns
                            ' rn is recomputed later and tg is left empty, and af is set just
                            ' below, so only the remaining columns are copied across by name.
                            If Not col.ColumnName.Equals("rn") AndAlso Not col.ColumnName.Equals("af") AndAlso Not col.ColumnName.Equals("tg") Then
                                ldr.Item(col.ColumnName) = drv2.Item(col.ColumnName)
                            End If
                        Next
                        ldr.Item("af") = False 'planstate can't be in other lists
                        ldr.EndEdit()
                        newView.Rows.Add(ldr)
                    End If
                Next
            End If
            newView.DefaultView.AllowNew = False
            newView.DefaultView.AllowEdit = False
            newView.DefaultView.AllowDelete = False
            ' The combined table is locked and numbered the same way as the two source grids.
            dgv3.DataSource = newView
            reorderSet(dgv3)
        Catch ex As Exception
            showErrorMSG(ex, "خطا در نمايش اطلاعات مقایسه اي دو ليست")
        End Try
        DefCursor(Me)
    End Sub

#End Region
    ''' <summary>
    ''' Opens the plan-coding form for the current row of whichever grid was last clicked, asking
    ''' for a primary code (state 1).
    ''' </summary>
    Private Sub cntListsComparison_addPlanPrimary_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cntListsComparison_addPlanPrimary.Click
        If vp_dgv Is Nothing Then
            Exit Sub
        End If

        Dim gv As DataGridView = vp_dgv

        Dim lDtSectionText As DataTable = CType(gv.DataSource, DataTable)
        If lDtSectionText Is Nothing Then
            Exit Sub
        End If
        If gv.CurrentCell Is Nothing Then
            Exit Sub
        End If
        Dim lRowIndex As Integer = gv.CurrentCell.RowIndex
        If lRowIndex < 0 Then
            Exit Sub
        End If
        showPlan(lDtSectionText.DefaultView.Item(lRowIndex).Item("li"), lDtSectionText.DefaultView.Item(lRowIndex).Item("lsi"), "", lDtSectionText.DefaultView.Item(lRowIndex).Item("st"), 1)
    End Sub

    ''' <summary>
    ''' Does the same as the primary handler but passes plan state 2 for a secondary code.
    ''' </summary>
    Private Sub cntListsComparison_AddPlanSecondary_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cntListsComparison_AddPlanSecondary.Click
        If vp_dgv Is Nothing Then
            Exit Sub
        End If

        Dim gv As DataGridView = vp_dgv

        Dim lDtSectionText As DataTable = CType(gv.DataSource, DataTable)
        If lDtSectionText Is Nothing Then
            Exit Sub
        End If
        If gv.CurrentCell Is Nothing Then
            Exit Sub
        End If
        Dim lRowIndex As Integer = gv.CurrentCell.RowIndex
        If lRowIndex < 0 Then
            Exit Sub
        End If
        showPlan(lDtSectionText.DefaultView.Item(lRowIndex).Item("li"), lDtSectionText.DefaultView.Item(lRowIndex).Item("lsi"), "", lDtSectionText.DefaultView.Item(lRowIndex).Item("st"), 2)
    End Sub
    ''' <summary>
    ''' Opens frmPlan for one section. The section text is wrapped in a right-to-left paragraph and
    ''' rendered in the form's browser control before the form is shown. Every caller in this class
    ''' passes an empty selected text.
    ''' </summary>
    Private Sub showPlan(ByVal a_lawId As Decimal, ByVal a_secId As Decimal, ByVal a_selectedText As String, ByVal a_secText As String, ByVal a_planState As Integer)
        Dim lfrmPlan As New frmPlan
        lfrmPlan.v_callerName = Me.Name & ".showPlan.lwid" & a_lawId.ToString.Trim & ".secId" & a_secId.ToString.Trim
        lfrmPlan.v_lawId = a_lawId
        lfrmPlan.MdiParent = Me.MdiParent
        lfrmPlan.v_lawSecId = a_secId.ToString.Trim
        lfrmPlan.txtSelectedText.Text = a_selectedText
        lfrmPlan.v_lawSecText = a_selectedText
        lfrmPlan.v_planState = a_planState
        Dim html As String = "<p dir=""rtl"">" & a_secText & "</p>"
        DisplayHtml(html, lfrmPlan.wbSecText, True, Nothing)
        lfrmPlan.Show()
    End Sub


    ''' <summary>
    ''' Opens the full text of the current row's law, taking the law id from li and the title from
    ''' lw, from the grid that was last clicked.
    ''' </summary>
    Private Sub cntListsComparison_ShowFirstSectionText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntListsComparison_ShowFirstSectionText.Click
        Try

            If vp_dgv.CurrentCell Is Nothing Then
                Exit Sub
            End If
            Dim lRowINdex As Integer = vp_dgv.CurrentCell.RowIndex
            Dim ldt As DataTable = CType(vp_dgv.DataSource, DataTable)
            If lRowINdex < 0 OrElse ldt Is Nothing Then
                Exit Sub
            End If

            Dim lfrmApprovedTextMNG As New frmApprovedTextMNG
            lfrmApprovedTextMNG.MdiParent = Me.MdiParent
            lfrmApprovedTextMNG.Show()
            lfrmApprovedTextMNG.showLawText(Decimal.Parse(ldt.DefaultView(lRowINdex).Item("li")), ldt.DefaultView(lRowINdex).Item("lw").ToString, Me.Name & ".showLawTextRaw.")
        Catch ex As Exception
            showErrorMSG(ex, "بروز خطا در نمايش متن اوليه يکپارچه")
        End Try

    End Sub
#End Region

#Region "cntMenu"
    ''' <summary>
    ''' Works like the comparison-menu handler, but it is always bound to dgv1 rather than the
    ''' last-clicked grid.
    ''' </summary>
    Private Sub cntMnu_PrimPlan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMnu_PrimPlan.Click
        Dim lDtSectionText As DataTable = CType(dgv1.DataSource, DataTable)
        If lDtSectionText Is Nothing Then
            Exit Sub
        End If
        If dgv1.CurrentCell Is Nothing Then
            Exit Sub
        End If
        Dim lRowIndex As Integer = dgv1.CurrentCell.RowIndex
        If lRowIndex < 0 Then
            Exit Sub
        End If
        showPlan(lDtSectionText.DefaultView.Item(lRowIndex).Item("li"), lDtSectionText.DefaultView.Item(lRowIndex).Item("lsi"), "", lDtSectionText.DefaultView.Item(lRowIndex).Item("st"), 1)
    End Sub

    Private Sub cntMnu_SecPlan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMnu_SecPlan.Click
        Dim lDtSectionText As DataTable = CType(dgv1.DataSource, DataTable)
        If lDtSectionText Is Nothing Then
            Exit Sub
        End If
        If dgv1.CurrentCell Is Nothing Then
            Exit Sub
        End If
        Dim lRowIndex As Integer = dgv1.CurrentCell.RowIndex
        If lRowIndex < 0 Then
            Exit Sub
        End If
        showPlan(lDtSectionText.DefaultView.Item(lRowIndex).Item("li"), lDtSectionText.DefaultView.Item(lRowIndex).Item("lsi"), "", lDtSectionText.DefaultView.Item(lRowIndex).Item("st"), 2)
    End Sub

    ''' <summary>
    ''' Both the cell and the plain mouse-down events record the grid, so a click on a header or an
    ''' empty area also retargets the context menus.
    ''' </summary>
    Private Sub dgv1_CellMouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgv1.CellMouseDown
        vp_dgv = dgv1
    End Sub
    Private Sub dgv2_CellMouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgv2.CellMouseDown
        vp_dgv = dgv2
    End Sub
    Private Sub dgv3_CellMouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgv3.CellMouseDown
        vp_dgv = dgv3
    End Sub

    Private Sub dgv1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgv1.MouseDown
        vp_dgv = dgv1
    End Sub
    Private Sub dgv2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgv2.MouseDown
        vp_dgv = dgv2
    End Sub
    Private Sub dgv3_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgv3.MouseDown
        vp_dgv = dgv3
    End Sub
    ''' <summary>
    ''' Builds the plan submenus of both context menus from plans at planlevel 2: primary plans
    ''' (type 1) in one color and secondary plans (type 2) in another. Each plan gets two separate
    ''' items, because a ToolStripItem can belong to only one menu. The "ps_" or "ss_" name prefix
    ''' and the Tag id are what mnu_AddPlanOtherItem_Click reads.
    ''' </summary>
    Private Sub setPlanMenu()
        Dim l_procName As String = Me.Name & ".setPlanMenu"
        Dim ldtPrim As DataTable = NORVEVIATanghihCommon.getPlanDT(1, l_procName & ".getPlanPrimDT")
        Dim li As Integer = 2
        ' The loop runs a single time with li = 2, so only level-2 primary plans are listed.
        For i As Integer = 2 To 2
            ldtPrim.DefaultView.RowFilter = "planlevel=" & li.ToString.Trim
            For Each drView As DataRowView In ldtPrim.DefaultView
                Dim ToolStripMenuItem As New ToolStripMenuItem(drView.Item("caption").ToString.Trim)
                ToolStripMenuItem.BackColor = Color.FromArgb(200, 255, 150)
                ToolStripMenuItem.Name = "ps_" & drView.Item("ID").ToString.Trim
                ToolStripMenuItem.Tag = drView.Item("ID").ToString.Trim
                AddHandler ToolStripMenuItem.Click, AddressOf mnu_AddPlanOtherItem_Click
                cntListsComparison_PrimPlan4AllList.DropDownItems.Add(ToolStripMenuItem)

                Dim ToolStripMenuItem1 As New ToolStripMenuItem(drView.Item("caption").ToString.Trim)
                ToolStripMenuItem1.BackColor = Color.FromArgb(200, 255, 150)
                ToolStripMenuItem1.Name = "ps_" & drView.Item("ID").ToString.Trim
                ToolStripMenuItem1.Tag = drView.Item("ID").ToString.Trim
                AddHandler ToolStripMenuItem1.Click, AddressOf mnu_AddPlanOtherItem_Click
                cntMnu_PrimPlan4AllList.DropDownItems.Add(ToolStripMenuItem1)

            Next
            li = li + 1
        Next

        Dim ldtSec As DataTable = NORVEVIATanghihCommon.getPlanDT(2, l_procName & ".getPlanSecDT")
        ldtSec.DefaultView.RowFilter = "planlevel=2"
        For Each drView As DataRowView In ldtSec.DefaultView
            Dim ToolStripMenuItem As New ToolStripMenuItem(drView.Item("caption").ToString.Trim)
            ToolStripMenuItem.BackColor = Color.FromArgb(150, 155, 220)
            ToolStripMenuItem.Name = "ss_" & drView.Item("ID").ToString.Trim
            ToolStripMenuItem.Tag = drView.Item("ID").ToString.Trim
            AddHandler ToolStripMenuItem.Click, AddressOf mnu_AddPlanOtherItem_Click
            cntListsComparison_SecondaryPlan4AllList.DropDownItems.Add(ToolStripMenuItem)


            Dim ToolStripMenuItem1 As New ToolStripMenuItem(drView.Item("caption").ToString.Trim)
            ToolStripMenuItem1.BackColor = Color.FromArgb(150, 155, 220)
            ToolStripMenuItem1.Name = "ss_" & drView.Item("ID").ToString.Trim
            ToolStripMenuItem1.Tag = drView.Item("ID").ToString.Trim
            AddHandler ToolStripMenuItem1.Click, AddressOf mnu_AddPlanOtherItem_Click
            cntMnu_SecondaryPlan4AllList.DropDownItems.Add(ToolStripMenuItem1)
        Next

    End Sub


    ''' <summary>
    ''' Assigns the clicked plan, as a primary or secondary code, to every section listed in the
    ''' last-clicked grid. The code type comes from the first letter of the item name ("p" means
    ''' primary), and the plan id comes from Tag. Nothing is written unless the user confirms.
    ''' </summary>
    Private Sub mnu_AddPlanOtherItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim lDT As DataTable = CType(vp_dgv.DataSource, DataTable)
        If lDT Is Nothing Then Exit Sub
        If vp_dgv.CurrentCell Is Nothing Then Exit Sub
        Dim lRowIndex As Integer = vp_dgv.CurrentCell.RowIndex
        If lRowIndex < 0 Then Exit Sub

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Try
            Dim lbIsPrim As Boolean = IIf(mmLeft(sender.name.ToString.Trim, 1).Equals("p"), True, False)
            Dim lStrPrimSec As String = IIf(lbIsPrim, " اصلي ", " فرعي ").ToString
            If showQuestion("آيا از اختصاص " & vbCrLf & sender.text & vbCrLf & " بعنوان کد " & lStrPrimSec & " به احکام موجود در ليست مطمئن هستيد؟ ", sender.text & " بعنوان کد" & lStrPrimSec & " به کل احکام ") = MsgBoxResult.Yes Then
                Dim lstrLawSecList As String = ""
                ' Collects lsi from each row in the current view into a comma list. For rows 10,
                ' 10 and 11 this gives "10,10,11", because a section shown under several plans
                ' appears once per row.
                For Each drView As DataRowView In lDT.DefaultView
                    lstrLawSecList = lstrLawSecList & IIf(lstrLawSecList.Equals(""), "", ",").ToString & drView.Item("lsi").ToString.Trim
                Next
                NORVEVIATanghihCommon.insertPlan2SecLists(sender.tag, lstrLawSecList, lbIsPrim, Me.Name & ".mnu_AddPlanID" & sender.tag.ToString.Trim & ".AddPrimPlan4ListAll.")
                showMSG("اختصاص کد" & vbCrLf & sender.text & vbCrLf & " با موفقيت انجام شد", "موفقيت آميز بودن اختصاص کد " & sender.text & " به احکام کل فهرست ")
            End If
        Catch ex As Exception
            showErrorMSG(ex, "بروز خطا در اختصاص کد به کليه احکام فهرست")
        End Try
        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub
#End Region

#Region "filter Btn"
    ''' <summary>
    ''' The request name identifies which list the dialog was opened for, and the returned
    ''' where-clause text replaces that list's filter. The change takes effect on the next refresh.
    ''' </summary>
    Private Sub vp_frmFilter_Action(ByRef a_sender As Object, ByVal a_req As String) Handles vp_frmFilter.Action
        If a_req.Equals("selectedWhereClausePlan1") Then
            vp_filterUsrPlan1 = a_sender.ToString.Trim
        ElseIf a_req.Equals("selectedWhereClausePlan2") Then
            vp_filterUsrPlan2 = a_sender.ToString.Trim
        End If
    End Sub
    ''' <summary>
    ''' The dialog is created and initialized once against the lp.username column. Later clicks only
    ''' switch vp_reqName, so the same instance serves both lists and the Action handler routes the
    ''' result.
    ''' </summary>
    Private Sub btnFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFilter.Click
        If vp_frmFilter Is Nothing Then
            vp_frmFilter = New frmUserGroupSelective
            vp_frmFilter.init("selectedWhereClausePlan1", "lp.username")
        Else
            vp_frmFilter.vp_reqName = "selectedWhereClausePlan1"
        End If
        vp_frmFilter.ShowDialog()
    End Sub

    ''' <summary>
    ''' This is the same as btnFilter_Click but tags the request for the second list.
    ''' </summary>
    Private Sub btnFilter2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFilter2.Click
        If vp_frmFilter Is Nothing Then
            vp_frmFilter = New frmUserGroupSelective
            vp_frmFilter.init("selectedWhereClausePlan2", "lp.username")
        Else
            vp_frmFilter.vp_reqName = "selectedWhereClausePlan2"
        End If
        vp_frmFilter.ShowDialog()
    End Sub

#End Region
End Class
