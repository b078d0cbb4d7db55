''' <summary>
''' Builds and compares lists of law sections. The first grid lists sections coded with plans. The
''' second lists sections linked to topics, or the plan details opened by double-clicking a row of
''' the first grid. The third shows set operations between the first two. init must run first: it
''' fills the plan, group, group-type and topic pickers and the plan context menus. showReport then
''' turns those pickers and the date and check boxes into SQL, with getFilter1 supplying the
''' law-level conditions both queries share. vp_dgv remembers the grid last pressed, so context-menu
''' actions act on it. dgv1.Tag keeps the text of the plan query so the favourites form can save and
''' reload it.
''' </summary>
Public Class frmApprovedPlanExpertList
    Public Sub init(ByVal a_callerName As String)
        ' The caller's name plus this form's name forms a label that is passed to every query call
        ' below.
        Dim vl_thisMethodName As String = a_callerName & Me.Name & ".init."
        ' The wait cursor is set outside the Try and reset after End Try, so it returns to default
        ' even when an error is caught and shown.
        WaitCursor(Me)
        Try
            ' lstPlan shows the caption column and returns the id column of the table getPlanDT
            ' gives for argument 2.
            lstPlan.init(NORVEVIATanghihCommon.getPlanDT(2, vl_thisMethodName), "caption", "id", "", True)
            lstGroup.init(g_UserCurr.dtUserGroupALL, "c", "id", "", True)


            ' Works on a copy so that deleting a row does not change the shared g_UserCurr table.
            Dim dtGroupType As DataTable = g_UserCurr.dtGroupType.Copy
            Dim vl_i As Int32 = 0
            ' Removes only the first row whose id is 10 and then stops. AcceptChanges makes the
            ' deletion final, so the list control never sees a row left in the Deleted state. If
            ' no row has id 10, the copy is bound unchanged.
            Do While vl_i < dtGroupType.Rows.Count
                If dtGroupType.Rows(vl_i).Item("id") = 10 Then
                    dtGroupType.Rows(vl_i).Delete()
                    dtGroupType.AcceptChanges()
                    Exit Do
                End If
                vl_i += 1
            Loop
            lstGroupType.init(dtGroupType, "caption", "id", "", True)



            ' Aliases i, c and p feed the topic tree as id, caption and parent. A null parent
            ' becomes 0, so those rows act as roots, and rows are ordered by CODE.
            Dim vl_dt As DataTable = getDT("select id i,caption c ,isnull(l1.f_parentid,0) p from lwtopic l1 order by CODE", vl_thisMethodName & "getLWTopic")
            ucTopic.initView(vl_dt, "c", "i", "p", "")


            ' Adds the plan items to the four context submenus; each item's click is routed to
            ' mnu_AddPlanOtherItem_Click.
            Call setPlanMenu()


        Catch ex As Exception
            showErrorMSG(ex, "خطا در آماده سازي اطلاعات فرم")
        End Try
        DefCursor(Me)
    End Sub

    ''' <summary>
    ''' Returns up to three parenthesised conditions on alias l (lwlaw) joined by AND, or an empty
    ''' string when nothing is set. Both queries in showReport and the detail query in
    ''' dgv1_MouseDoubleClick prepend " AND " themselves. For example, with only the To date filled
    ''' and only chkIsLaw checked, the result is " ( l.APPROVEDATELast&lt;='…') AND (
    ''' l.ISLAW&lt;&gt;0 ) ".
    ''' </summary>
    Private Function getFilter1() As String
        Dim vl_selPlan As String = ""
        ' Single quotes are doubled because the text is placed inside an SQL string literal.
        Dim vl_dtF As String = txtDateF.Text.Trim.Replace("'", "''")
        Dim vl_dtT As String = txtDateTo.Text.Trim.Replace("'", "''")
        Dim vl_dtFilter As String = ""
        ' "and" is inserted between the two bounds only when both boxes have text; either bound
        ' alone gives a one-sided range.
        vl_dtFilter = IIf(vl_dtF.Equals(""), "", " l.APPROVEDATELast>='" & vl_dtF & "'").ToString & _
        IIf(vl_dtT.Equals(""), "", IIf(vl_dtF.Equals(""), " l.APPROVEDATELast<='" & vl_dtT & "'", " and l.APPROVEDATELast<='" & vl_dtT & "'")).ToString
        vl_selPlan = IIf(vl_dtFilter.Trim.Equals(""), "", " (" & vl_dtFilter & ") ").ToString

        Dim vl_IsProtocolSearchStr As String = ""

        ' True only when exactly one of the two protocol boxes is checked. Checked alone gives "=
        ' 5", NOT alone gives "<> 5", and a null law type counts as 0. Both or neither checked
        ' adds no condition.
        If chkIsProtocol.Checked = Not chkIsProtocolNOT.Checked Then
            vl_IsProtocolSearchStr = " isnull(l.f_lwlawtypeid,0) " & IIf(chkIsProtocol.Checked, "=", "<>").ToString & " 5 "
        End If

        If Not vl_IsProtocolSearchStr.Trim.Equals("") Then
            If vl_selPlan.Trim.Equals("") Then
                vl_selPlan = " (" & vl_IsProtocolSearchStr & ") "
            Else
                vl_selPlan &= " AND (" & vl_IsProtocolSearchStr & ") "
            End If
        End If


        Dim vl_lawTypeSql As String = ""
        ' When all three boxes match (all checked or none), no law-type condition is added. Two
        ' checked give an OR of their flags, and one checked gives that flag alone.
        If (chkIsLaw.Checked = chkIsRegulation.Checked) AndAlso chkIsCongress.Checked = chkIsRegulation.Checked Then
        ElseIf chkIsLaw.Checked AndAlso chkIsRegulation.Checked Then
            vl_lawTypeSql = " (l.ISLAW<>0 or l.ISREGULATION<>0 ) "
        ElseIf chkIsCongress.Checked AndAlso chkIsRegulation.Checked Then
            vl_lawTypeSql = " (l.ISREGULATION<>0 or l.ISCONGRESS<>0) "
        ElseIf chkIsLaw.Checked AndAlso chkIsCongress.Checked Then
            vl_lawTypeSql = " (l.ISLAW<>0 or l.ISCONGRESS<>0) "
        ElseIf chkIsLaw.Checked Then
            vl_lawTypeSql = " l.ISLAW<>0 "
        ElseIf chkIsRegulation.Checked Then
            vl_lawTypeSql = " l.ISREGULATION<>0 "
        ElseIf chkIsCongress.Checked Then
            vl_lawTypeSql = " l.ISCONGRESS<>0 "

        End If

        If Not vl_lawTypeSql.Trim.Equals("") Then
            If vl_selPlan.Trim.Equals("") Then
                vl_selPlan = " (" & vl_lawTypeSql & ") "
            Else
                vl_selPlan &= " AND (" & vl_lawTypeSql & ") "
            End If
        End If


        ' Each added group is wrapped in parentheses, so an OR inside a group cannot leak into the
        ' surrounding AND chain.
        Return vl_selPlan
    End Function

    ''' <summary>
    ''' Any exception from showReport is caught here too, and the cursor is restored afterwards.
    ''' </summary>
    Private Sub btnReportRefresh_Click(sender As System.Object, e As System.EventArgs) Handles btnReportRefresh.Click
        WaitCursor(Me)
        Try
            Call showReport("")
        Catch ex As Exception
            showErrorMSG(ex, "بروز خطا در نمايش فهرست احکام کدگذاري شده")
        End Try
        DefCursor(Me)
    End Sub


    ''' <summary>
    ''' Rebuilds dgv1 from the plan query and dgv2 from the topic query. dgv3 is only cleared, since
    ''' its comparison would no longer match the new lists.
    ''' </summary>
    Sub showReport(ByVal a_calleName As String)
        Dim vl_thisMethodName As String = a_calleName & Me.Name & ".showReport."
        ' This outer select is closed at the end of the plan branch, so DISTINCT removes duplicate
        ' rows produced by the joins.
        Dim vl_sql As String = "select distinct * from ("
        Try

            If Not dgv1.DataSource Is Nothing Then
                ' DataSource is typed Object, so clear() is a late-bound call on whatever table
                ' the grid holds.
                dgv1.DataSource.clear()
            End If
            If Not dgv2.DataSource Is Nothing Then
                dgv2.DataSource.clear()
            End If
            If Not dgv3.DataSource Is Nothing Then
                dgv3.DataSource.clear()
            End If

            'آماده سازی کدهای موضوعی انتخاب شده و در صورتی که هیچکدام از کدهای موضوعی انتخاب نشده باشد کلیه کدهای
            'موضوعی دسترسی کاربری درج می شود
            Dim vl_sel_selectedPlanItems As String = lstPlan.getSelected("", False, ",").Trim
            ' With no plan picked, each first-level plan id X the user may access adds
            ' "p.hierarchy Like ',X,%'" joined by OR. For example, "3,7" gives two Like terms, one
            ' for ',3,%' and one for ',7,%'. If the access list is empty, the string stays empty
            ' and the fixed-prefix branch below is used.
            If vl_sel_selectedPlanItems.Trim.Equals("") Then
                Dim vl_AccessPlanIDsFirstLevel As String = NORVEVIAUserCurr.AccessPlanIDs_FirstLevel
                If Not vl_AccessPlanIDsFirstLevel.Equals("") Then
                    Dim vl_CheckedPlanIDs As String() = Split(vl_AccessPlanIDsFirstLevel, ",")
                    Dim vl_tmp_planId As String
                    For Each vl_tmp_planId In vl_CheckedPlanIDs
                        If Not vl_tmp_planId.Trim.Equals("") Then vl_sel_selectedPlanItems &= IIf(vl_sel_selectedPlanItems.Equals(""), "", " OR ").ToString & " p.hierarchy Like '," & vl_tmp_planId.Trim & ",%' "
                    Next
                End If
            Else
                ' Picked plan ids are used directly in an IN list.
                vl_sel_selectedPlanItems = " p.id in (" & vl_sel_selectedPlanItems & ") "
            End If

            Dim vl_sel_selectedGroupItems As String = lstGroup.getSelected("", False, ",")
            Dim vl_sel_selectedGroupTypes As String = lstGroupType.getSelected("", False, ",")
            Dim vl_filterGroup As String = ""

            ' Group types are used only when no specific group is picked; the groups of those
            ' types are then looked up and used instead.
            If Not vl_sel_selectedGroupTypes.Equals("") AndAlso vl_sel_selectedGroupItems.Trim.Equals("") Then
                Dim dt As DataTable = getDT("select id from NORVEVIAGroup where f_aipgrouptypeid in (" & vl_sel_selectedGroupTypes & ")", vl_thisMethodName & "getGrpFromGroupType")
                For Each dr As DataRow In dt.Rows
                    vl_sel_selectedGroupItems &= IIf(vl_sel_selectedGroupItems.Equals(""), "", ",").ToString & dr("id").ToString.Trim
                Next
            End If

            If Not vl_sel_selectedGroupItems.Equals("") Then
                ' Limits codings to users who belong to any chosen group, matched through
                ' lp.username.
                vl_filterGroup = " and lp.username in (select usrname from NORVEVIAUser where id in (select f_aipuserid from NORVEVIAUser_Group where F_NORVEVIAGroupID in (" & vl_sel_selectedGroupItems & "))) "
            End If

            Dim vl_filterPlan As String = getFilter1()
            ' The " AND " is needed because this text follows the ON clause of the last join.
            vl_filterPlan = IIf(vl_filterPlan.Trim.Equals(""), "", " AND ").ToString & vl_filterPlan

            Dim vl_regDateF As String = txtDateFCode.Text.Trim.Replace("'", "''")
            Dim vl_regDateT As String = txtDateTCode.Text.Trim.Replace("'", "''")
            ' Builds the coding-date range on lp.regdate in the same way getFilter1 builds
            ' approval dates.
            Dim vl_filterDTReg As String = IIf(vl_regDateF.Equals(""), "", " lp.regdate>='" & vl_regDateF & "'").ToString & _
            IIf(vl_regDateT.Equals(""), "", IIf(vl_regDateF.Equals(""), " lp.regdate<='" & vl_regDateT & "'", " and lp.regdate<='" & vl_regDateT & "'")).ToString
            Dim vl_filterPrimSec As String = ""
            ' planstate 1 is required when only the principal box is checked, and 2 when only the
            ' secondary box is checked. Both or neither leaves planstate open.
            If chkIsPrinplan.Checked = Not chkIsSecplan.Checked Then
                If chkIsPrinplan.Checked Then
                    vl_filterPrimSec = "  AND lp.planstate=1 "
                Else
                    vl_filterPrimSec = "  AND lp.planstate=2 "
                End If

            End If

            ' Joins the registration-date range onto the same condition string, so both end up in
            ' the first join's ON clause.
            If Not vl_filterDTReg.Trim.Equals("") Then vl_filterPrimSec &= " AND (" & vl_filterDTReg & ") "

            ' All plan, state, date and group conditions sit in the first inner join's ON clause.
            ' The aliases pln, af, tg, lw, dt, pat, st, lsi, li and o are read by name by
            ' unionList and the context-menu handlers, so renaming them breaks those.
            If Not vl_sel_selectedPlanItems.Equals("") Then
                vl_sql &= " select " &
                " p.caption pln,lp.planstate af,lp.sectext tg,l.CAPTION lw,l.APPROVEDATELast dt,ls.FULLPATH pat,ls.SECTIONTEXT st,ls.ID lsi,l.id li,ls.TEXTORDER o from lwlawplan lp inner join lwplan p on lp.f_lwplanid=p.ID " &
                "And lp.recstate<>-1 " & vl_filterPrimSec & " And  " & vl_sel_selectedPlanItems &
                vl_filterGroup &
                "  inner join lwsection ls on ls.id=lp.f_lwlawsecid inner join lwlaw l on l.id=ls.F_LWLAWID  " & vl_filterPlan
            Else

                'کد موضوعی کل
                vl_sql &= " select " &
              " p.caption pln,lp.planstate af,lp.sectext tg,l.CAPTION lw,l.APPROVEDATELast dt,ls.FULLPATH pat,ls.SECTIONTEXT st,ls.ID lsi,l.id li,ls.TEXTORDER o from lwlawplan lp inner join lwplan p on lp.f_lwplanid=p.ID " &
                "And lp.recstate<>-1 " & vl_filterPrimSec &
                " And p.hierarchy Like ',766,%' " & " " &
                vl_filterGroup &
                " inner join lwsection ls on ls.id=lp.f_lwlawsecid inner join lwlaw l on l.id=ls.F_LWLAWID  " & vl_filterPlan
            End If

            ' Sorts by plan caption, then newest approval date, then law id and section text
            ' order.
            vl_sql &= " ) a order by a.pln,a.dt desc,a.li,a.o "
            Dim dt1 As DataTable = getDT(vl_sql, vl_thisMethodName & "getPlanSectionTNG")
            ' Keeps the exact query text for vp_frmFav_Action, which stores it as a favourite.
            dgv1.Tag = vl_sql
            ' rn starts empty and is filled by reorderSet.
            dt1.Columns.Add("rn", GetType(Int32))
            For Each dr As DataRow In dt1.Rows
                ' af becomes True for planstate 1 and False otherwise. A null af makes ToString
                ' return "", so Int32.Parse throws and the outer Catch shows the error.
                If Int32.Parse(dr("af").ToString) = 1 Then dr("af") = True Else dr("af") = False
                dr.EndEdit()
            Next
            ' The view is locked read-only; reorderSet unlocks it only while it writes rn.
            dt1.DefaultView.AllowNew = False
            dt1.DefaultView.AllowEdit = False
            dt1.DefaultView.AllowDelete = False
            dgv1.DataSource = dt1
            reorderSet(dgv1)


            ' The topic list is a three-part UNION over law-type rows (ISLAW<>0). The parts are
            ' section links in lwsectiontopic, section links in lwsectiontopicExtTopic, and
            ' lwsectiontopic rows with a null section id, which match every section of their law.
            ' UNION also removes rows repeated across parts. Its columns are dgv1's minus af and
            ' tg, which unionList relies on.
            vl_sql = "select * from ("
            Dim vl_selectedTopicItems As String = ucTopic.getSelected("", False, ",")
            If vl_selectedTopicItems.Equals("") Then
                vl_sql &= " select " &
                " p.caption pln,l.CAPTION lw,l.APPROVEDATELast dt,ls.FULLPATH pat,ls.SECTIONTEXT st,ls.ID lsi,l.id li,ls.TEXTORDER o from lwsectiontopic lp inner join lwtopic p on lp.F_TOPICID=p.ID  "
                vl_sql &= " inner join lwlaw l on l.id=lp.F_LWLAWID  " &
                " AND " & " ( l.ISLAW<>0 ) inner join lwsection ls on ls.id=lp.F_SECTIONID " & " " & vl_filterPlan
                vl_sql &= " union  "
                vl_sql &= " select " &
                " p.caption pln,l.CAPTION lw,l.APPROVEDATELast dt,ls.FULLPATH pat,ls.SECTIONTEXT st,ls.ID lsi,l.id li,ls.TEXTORDER o from lwsectiontopicExtTopic lp inner join lwtopic p on lp.F_TOPICID=p.ID  "
                vl_sql &= " inner join lwlaw l on l.id=lp.F_LWLAWID  " &
                " AND " & " ( l.ISLAW<>0 ) inner join lwsection ls on ls.id=lp.F_SECTIONID " & " " & vl_filterPlan

                vl_sql &= " union  "
                vl_sql &= " select " &
                " p.caption pln,l.CAPTION lw,l.APPROVEDATELast dt,ls.FULLPATH pat,ls.SECTIONTEXT st,ls.ID lsi,l.id li,ls.TEXTORDER o from lwsectiontopic lp inner join lwtopic p on lp.F_TOPICID=p.ID  "
                vl_sql &= " inner join lwlaw l on l.id=lp.F_LWLAWID  " &
                " AND " & " ( l.ISLAW<>0 ) inner join lwsection ls on lp.F_SECTIONID is null and ls.F_LWLAWID=l.ID " & vl_filterPlan
            Else
                ' With topics picked, each of the three parts is limited to those topic ids in the
                ' join condition.
                vl_sql &= " select " &
                 " p.caption pln,l.CAPTION lw,l.APPROVEDATELast dt,ls.FULLPATH pat,ls.SECTIONTEXT st,ls.ID lsi,l.id li,ls.TEXTORDER o from lwsectiontopic lp inner join lwtopic p on lp.F_TOPICID=p.ID " _
                 & " And  p.id in (" & vl_selectedTopicItems.Trim & ") "
                vl_sql &= " inner join lwlaw l on l.id=lp.F_LWLAWID  " &
                " AND " & " ( l.ISLAW<>0 ) inner join lwsection ls on ls.id=lp.F_SECTIONID " & " " & vl_filterPlan
                vl_sql &= " union  "

                vl_sql &= " select " &
                 " p.caption pln,l.CAPTION lw,l.APPROVEDATELast dt,ls.FULLPATH pat,ls.SECTIONTEXT st,ls.ID lsi,l.id li,ls.TEXTORDER o from lwsectiontopicExtTopic lp inner join lwtopic p on lp.F_TOPICID=p.ID " _
                 & " And  p.id in (" & vl_selectedTopicItems.Trim & ") "
                vl_sql &= " inner join lwlaw l on l.id=lp.F_LWLAWID  " &
                " AND " & " ( l.ISLAW<>0 ) inner join lwsection ls on ls.id=lp.F_SECTIONID " & " " & vl_filterPlan

                vl_sql &= " union  "
                vl_sql &= " select " &
                 " p.caption pln,l.CAPTION lw,l.APPROVEDATELast dt,ls.FULLPATH pat,ls.SECTIONTEXT st,ls.ID lsi,l.id li,ls.TEXTORDER o from lwsectiontopic lp inner join lwtopic p on lp.F_TOPICID=p.ID " _
                & " And  p.id in (" & vl_selectedTopicItems.Trim & ") "
                vl_sql &= " inner join lwlaw l on l.id=lp.F_LWLAWID  " &
                " AND " & " ( l.ISLAW<>0 ) inner join lwsection ls on lp.F_SECTIONID is null and ls.F_LWLAWID=l.ID " & vl_filterPlan

            End If
            vl_sql &= " ) a order by a.pln,a.dt desc,a.li,a.o "

            ' dt1 is reused for the second table; dgv1 keeps its reference to the first one.
            dt1 = getDT(vl_sql, vl_thisMethodName & "getTopicSectionOtherSrc")
            dt1.Columns.Add("rn", GetType(Int32))
            dt1.DefaultView.AllowNew = False
            dt1.DefaultView.AllowEdit = False
            dt1.DefaultView.AllowDelete = False
            dgv2.DataSource = dt1
            reorderSet(dgv2)

        Catch ex As Exception
            showErrorMSG(ex, "بروز خطا در نمايش گزارش")
        End Try
    End Sub

    ''' <summary>
    ''' Sorting a grid reorders its DefaultView, so the row numbers are rebuilt to follow the new
    ''' display order.
    ''' </summary>
    Private Sub gv1_Sorted(sender As System.Object, e As System.EventArgs) Handles dgv1.Sorted, dgv2.Sorted, dgv3.Sorted
        reorderSet(CType(sender, DataGridView))
    End Sub
    ''' <summary>
    ''' Numbers the rows 1..n in the order of the table's DefaultView, which is the grid's display
    ''' order. If the grid holds a table without an rn column, the error is caught and shown.
    ''' AllowEdit is opened only for the writes and then closed again.
    ''' </summary>
    Sub reorderSet(ByRef gv1 As DataGridView)
        Try
            Dim dt As DataTable = gv1.DataSource
            If dt Is Nothing Then Exit Sub
            Dim vl_newRN As Int32 = 0
            dt.DefaultView.AllowEdit = True
            For Each drv As DataRowView In dt.DefaultView
                vl_newRN += 1
                drv("rn") = vl_newRN
                drv.EndEdit()
            Next
            dt.DefaultView.AllowEdit = False
        Catch ex As Exception
            showErrorMSG(ex, "خطا در اصلاح شمارگان جديد رديفها")
        End Try
    End Sub

    ''' <summary>
    ''' Runs when a group-type check is about to change, with a_sender carrying the
    ''' ItemCheckEventArgs and a_extraValue the type id. The code treats getSelected as the set
    ''' before the change, adds or removes a_extraValue itself, and filters lstGroup on column t by
    ''' the result.
    ''' </summary>
    Private Sub lstGroupType_Action(ByRef a_sender As Object, a_req As String, a_extraValue As String) Handles lstGroupType.Action
        If a_req.Equals("changechecked") Then
            Dim selItems As String = lstGroupType.getSelected("", False, ",")
            ' With nothing selected yet, checking (NewValue not Unchecked) limits groups to that
            ' one type. Otherwise the full group list is restored.
            If selItems.Equals("") Then
                If CType(a_sender, ItemCheckEventArgs).NewValue <> 0 Then
                    selItems = a_extraValue
                    Dim vl_dtGrp As DataTable = g_UserCurr.dtUserGroupALL.Copy
                    vl_dtGrp.DefaultView.RowFilter = "t in (" & selItems & ")"
                    lstGroup.initView(vl_dtGrp, "c", "id", "")
                Else
                    lstGroup.init(g_UserCurr.dtUserGroupALL, "c", "id", "", True)
                End If
            Else
                Dim vl_dtGrp As DataTable = g_UserCurr.dtUserGroupALL.Copy
                If CType(a_sender, ItemCheckEventArgs).NewValue <> 0 Then
                    selItems &= "," & a_extraValue

                Else
                    ' Removes the id from the comma list. The middle case turns "3,7,9" minus 7
                    ' into "3,9". The tail case turns "3,7" into "3", the head case turns "7,9"
                    ' into "9", and a sole "7" becomes "".
                    If selItems.Contains("," & a_extraValue & ",") Then
                        selItems = MReplace(selItems, "," & a_extraValue & ",", ",")

                    Else
                        If selItems.IndexOf("," & a_extraValue) > -1 AndAlso selItems.IndexOf("," & a_extraValue) = selItems.LastIndexOf("," & a_extraValue) Then
                            selItems = MReplace(selItems, "," & a_extraValue, "")
                        ElseIf selItems.IndexOf(a_extraValue & ",") > -1 AndAlso selItems.IndexOf(a_extraValue & ",") = selItems.LastIndexOf(a_extraValue & ",") Then
                            selItems = MReplace(selItems, a_extraValue & ",", "")
                        ElseIf selItems.Equals(a_extraValue) Then
                            selItems = ""
                        End If
                    End If
                End If


                ' An empty result shows all groups again through init; otherwise the filtered view
                ' is shown through initView.
                If selItems.Equals("") Then
                    vl_dtGrp.DefaultView.RowFilter = ""
                    lstGroup.init(vl_dtGrp, "c", "id", "", True)
                Else
                    vl_dtGrp.DefaultView.RowFilter = "t in (" & selItems & ")"
                    lstGroup.initView(vl_dtGrp, "c", "id", "")
                End If
            End If
        End If

    End Sub


    Private Sub dgv2_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv2.CellContentClick
        Try


            Dim dg As DataTable = dgv2.DataSource
            If dg Is Nothing Then Exit Sub
            If dgv2.CurrentCell Is Nothing Then Exit Sub
            Dim i As Int32 = dgv2.CurrentCell.RowIndex
            If i < 0 Then Exit Sub

        Catch ex As Exception
        End Try
    End Sub

    Private Sub dgv2_MouseDoubleClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles dgv2.MouseDoubleClick
    End Sub

    ''' <summary>
    ''' Replaces dgv2 with the codings of the clicked row's plan by users in a fixed set of group
    ''' ids. The plan id is found by matching the row's caption with like and taking the first row.
    ''' This lookup runs before the Try, so an unmatched caption makes Rows(0) throw outside this
    ''' method's Catch.
    ''' </summary>
    Private Sub dgv1_MouseDoubleClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles dgv1.MouseDoubleClick
        Dim dg As DataTable = dgv1.DataSource
        If dg Is Nothing Then Exit Sub
        If dgv1.CurrentCell Is Nothing Then Exit Sub
        Dim i As Int32 = dgv1.CurrentCell.RowIndex
        If i < 0 Then Exit Sub

        Dim vl_planId As String = getDT("select id,caption from lwplan where caption like '" & dg.DefaultView(i)("pln").ToString.Trim.Replace("'", "''") & "'", "").Rows(0)("id").ToString.Trim

        ' The grid row index is used as the DefaultView index because the grid is bound to the
        ' view and shows it in the same order.
        Dim vl_sql As String = "Select  l.id, l.caption c , l.approvedate d , l.approverdesc a , ls.fullpath p from lwlawplan lp "
        vl_sql &= " inner Join NORVEVIAUser u on lp.f_lwplanid=" & vl_planId & "   and lp.username=u.usrname "
        vl_sql &= " inner Join NORVEVIAUser_Group ug on u.id=ug.F_NORVEVIAUserID"
        vl_sql &= " inner Join NORVEVIAGroup g on ug.F_NORVEVIAGroupID=g.ID "
        vl_sql &= " inner Join NORVEVIAGroupType gt On g.F_NORVEVIAGroupTypeID =gt.ID And g.id In (3, 7, 9, 10, 11, 45, 46, 47, 15, 17, 18, 19, 20, 21, 22, 24, 25, 27, 30, 31, 32)"
        vl_sql &= " inner Join lwsectionf ls on ls.id=lp.f_lwlawsecid "
        vl_sql &= " inner Join lwlaw l on l.id=ls.f_lwlawid "
        Try
            If Not dgv2.DataSource Is Nothing Then
                dgv2.DataSource.clear()
            End If
            Dim vl_selGrp As String = lstGroup.getSelected("", False, ",")
            Dim vl_selGrpTopic As String = ucTopic.getSelected("", False, ",")

            ' Groups and ucTopic picks both present: a user qualifies if their id is among the
            ' ucTopic selection OR they belong to a chosen group.
            If Not vl_selGrp.Equals("") AndAlso Not vl_selGrpTopic.Equals("") Then
                vl_selGrpTopic = " AND lp.username in (select usrname from aipuser where id in (" & vl_selGrpTopic & ") OR id in " & _
                "(select f_aipuserid from NORVEVIAUser_Group where f_aipgroupid in (" & vl_selGrp & "))) "
            ElseIf Not vl_selGrp.Equals("") Then
                vl_selGrpTopic = " AND lp.username in (select usrname from aipuser" _
                                       & " where id in (select f_aipuserid from NORVEVIAUser_Group where f_aipgroupid in (" & vl_selGrp & "))) "
            ElseIf Not vl_selGrpTopic.Equals("") Then
                vl_selGrpTopic = " AND lp.username in ( " & ucTopic.getSelected("usrname", True, ",") & " ) "
            Else
                ' Nothing picked: with no plan selected, the usrname values of all ucTopic items
                ' are used; otherwise every user qualifies.
                If lstPlan.isSelectionNone Then
                    vl_selGrpTopic = " AND lp.username in ( " & ucTopic.getItemsAll("usrname", True, ",") & " ) "
                Else
                    vl_selGrpTopic = " AND lp.username in ( select usrname from aipuser ) "

                End If

            End If


            Dim vl_filterPlan As String = getFilter1()
            vl_filterPlan = IIf(vl_filterPlan.Trim.Equals(""), "", " AND ").ToString & vl_filterPlan

            ' The new table has different columns (id, c, d, a, p), so unionList cannot read it as
            ' the topic list until showReport runs again.
            Dim vl_dt2 As DataTable = getDT(vl_sql & vl_selGrpTopic & vl_filterPlan, Me.Name & ".showReport.Detail.getDT")
            vl_dt2.DefaultView.AllowNew = False
            vl_dt2.DefaultView.AllowEdit = False
            vl_dt2.DefaultView.AllowDelete = False
            dgv2.DataSource = vl_dt2

        Catch ex As Exception
            showErrorMSG(ex, "بروز خطا در نمايش گزارش")
        End Try
    End Sub

    ''' <summary>
    ''' Opens the management form, loads its data, then sets the highlight text to the row's section
    ''' path before jumping to the row's law id.
    ''' </summary>
    Private Sub cntMnu_approvedCodification_Click(sender As System.Object, e As System.EventArgs) Handles cntMnu_approvedCodification.Click


        If dgv1.CurrentCell Is Nothing Then Exit Sub
        Dim i As Int32 = dgv1.CurrentCell.RowIndex
        Dim dt As DataTable = dgv1.DataSource
        If i < 0 OrElse dt Is Nothing Then Exit Sub

        Dim frm As New frmNORVEVIAApprovedManagement
        frm.v_callerName = Me.Name & ".lwCodific."
        frm.MdiParent = g_mdiForm
        frm.Show()
        frm.loadData()
        frm.txtMatnHighlight.Text = dt.DefaultView(i)("pat")
        frm.gotoLawWithID(dt.DefaultView(i)("li"), True)

    End Sub

    Private Sub cntListsComparison_TopicListWithoutIntersect_Click(sender As System.Object, e As System.EventArgs) Handles cntListsComparison_TopicListWithoutIntersect.Click
        unionList("topicwithoutplan")
    End Sub

    Private Sub cntListsComparison_PlanListWithoutIntersect_Click(sender As System.Object, e As System.EventArgs) Handles cntListsComparison_PlanListWithoutIntersect.Click
        unionList("planwithouttopic")
    End Sub

    Private Sub cntListsComparison_UnionWithoutIntersect_Click(sender As System.Object, e As System.EventArgs) Handles cntListsComparison_UnionWithoutIntersect.Click
        unionList("unionwithoutintersect")
    End Sub

    Private Sub cntListsComparison_Union_Click(sender As System.Object, e As System.EventArgs) Handles cntListsComparison_Union.Click
        unionList("union")
    End Sub
    Private Sub cntListsComparison_Intersect_Click(sender As System.Object, e As System.EventArgs) Handles cntListsComparison_Intersect.Click
        unionList("intersect")
    End Sub
    ''' <summary>
    ''' Compares dgv1's plan list with dgv2's topic list, matching on law id li and section id lsi.
    ''' Copies are used so the RowFilter changes do not alter the visible grids. "intersect" keeps
    ''' dgv1 rows that have a match. "union" keeps all dgv1 rows plus unmatched dgv2 rows.
    ''' "planwithouttopic" keeps unmatched dgv1 rows, "topicwithoutplan" keeps unmatched dgv2 rows,
    ''' and "unionwithoutintersect" keeps both unmatched sets.
    ''' </summary>
    Private Sub unionList(ByVal a_actType As String)
        Dim dt1 As DataTable = dgv1.DataSource
        If dt1 Is Nothing Then Exit Sub
        dt1 = dt1.Copy
        Dim dt2 As DataTable = dgv2.DataSource
        If dt2 Is Nothing Then Exit Sub
        dt2 = dt2.Copy
        If Not dgv3.DataSource Is Nothing Then
            dgv3.DataSource.clear()
        End If
        Dim dt3 As DataTable = dt1.Clone
        ' dt3 has dgv1's columns; rows taken from dgv2 have no af value, so af defaults to False.
        dt3.Columns("af").DefaultValue = False
        WaitCursor(Me)
        Try
            If Not a_actType.Equals("topicwithoutplan") Then
                For Each dr1 As DataRow In dt1.Rows
                    ' like with no wildcards acts as an exact text match on the two ids. dgv2 must
                    ' hold the topic table from showReport; otherwise the li or lsi lookups raise
                    ' an error that is caught below.
                    dt2.DefaultView.RowFilter = "li like '" & dr1("li").ToString.Trim & "' and lsi like '" & dr1("lsi").ToString.Trim & "'"
                    Dim pln As String = ""
                    If a_actType.Equals("intersect") Then
                        For Each drv As DataRowView In dt2.DefaultView
                            pln &= IIf(pln.Equals(""), "", "-").ToString & drv("pln").ToString.Trim
                        Next
                        If Not pln.Equals("") Then
                            ' LoadDataRow with True adds the row in the Unchanged state; the
                            ' cloned schema has no key to update against here.
                            dt3.LoadDataRow(dr1.ItemArray, True)

                        End If
                    ElseIf a_actType.Equals("union") Then
                        dt3.LoadDataRow(dr1.ItemArray, True)
                    ElseIf a_actType.Equals("planwithouttopic") OrElse a_actType.Equals("unionwithoutintersect") Then
                        If dt2.DefaultView.Count = 0 Then
                            dt3.LoadDataRow(dr1.ItemArray, True)
                        End If
                    End If
                    ' pln is filled only in intersect mode, and the row just loaded is the last
                    ' one. For example, plan "A" matching topics "T1" and "T2" becomes "A(T1-T2)".
                    If Not pln.Equals("") Then
                        dt3.Rows(dt3.Rows.Count - 1)("pln") = dt3.Rows(dt3.Rows.Count - 1)("pln").ToString & "(" & pln & ")"
                    End If
                Next
            End If


            If a_actType.Equals("union") OrElse a_actType.Equals("topicwithoutplan") OrElse a_actType.Equals("unionwithoutintersect") Then
                For Each dr2 As DataRow In dt2.Rows
                    dt1.DefaultView.RowFilter = "li like '" & dr2("li").ToString.Trim & "' and lsi like '" & dr2("lsi").ToString.Trim & "'"
                    If dt1.DefaultView.Count = 0 Then
                        Dim dr3 As DataRow = dt3.NewRow
                        For Each dcTmp As DataColumn In dt3.Columns
                            ' rn, af and tg are skipped: af and tg do not exist in the topic
                            ' table, and rn is rebuilt by reorderSet.
                            If Not dcTmp.ColumnName.Equals("rn") AndAlso Not dcTmp.ColumnName.Equals("af") AndAlso Not dcTmp.ColumnName.Equals("tg") Then dr3(dcTmp.ColumnName) = dr2(dcTmp.ColumnName)
                        Next
                        dr3("af") = False
                        dr3.EndEdit()
                        dt3.Rows.Add(dr3)
                    End If
                Next
            End If
            dt3.DefaultView.AllowNew = False
            dt3.DefaultView.AllowEdit = False
            dt3.DefaultView.AllowDelete = False
            dgv3.DataSource = dt3
            reorderSet(dgv3)

        Catch ex As Exception
            showErrorMSG(ex, "خطا در نمايش اطلاعات مقایسه اي دو ليست")
        End Try
        DefCursor(Me)
    End Sub

    ''' <summary>
    ''' Acts on vp_dgv, the grid last pressed; planState 1 opens the plan form for a principal
    ''' coding.
    ''' </summary>
    Private Sub cntListsComparison_addPlanPrimary_Click(sender As System.Object, e As System.EventArgs) Handles cntListsComparison_addPlanPrimary.Click
        If vp_dgv Is Nothing Then Exit Sub
        Dim dg As DataTable = vp_dgv.DataSource
        If dg Is Nothing Then Exit Sub
        If vp_dgv.CurrentCell Is Nothing Then Exit Sub
        Dim i As Int32 = vp_dgv.CurrentCell.RowIndex
        If i < 0 Then Exit Sub
        ' li and lsi are passed as objects and converted to Decimal by the parameter types.
        showPlan(dg.DefaultView(i)("li"), dg.DefaultView(i)("lsi"), "", dg.DefaultView(i)("st"), 1)
    End Sub

    Private Sub cntListsComparison_AddPlanSecondary_Click(sender As System.Object, e As System.EventArgs) Handles cntListsComparison_AddPlanSecondary.Click
        If vp_dgv Is Nothing Then Exit Sub
        Dim dg As DataTable = vp_dgv.DataSource
        If dg Is Nothing Then Exit Sub
        If vp_dgv.CurrentCell Is Nothing Then Exit Sub
        Dim i As Int32 = vp_dgv.CurrentCell.RowIndex
        If i < 0 Then Exit Sub
        showPlan(dg.DefaultView(i)("li"), dg.DefaultView(i)("lsi"), "", dg.DefaultView(i)("st"), 2)
    End Sub

    ''' <summary>
    ''' Opens a non-modal plan form for one section. The selected-text arguments are "" from every
    ''' caller here. The section text is wrapped in a right-to-left paragraph so it displays in that
    ''' direction.
    ''' </summary>
    Private Sub showPlan(ByVal a_lawId As Decimal, ByVal a_secId As Decimal, ByVal a_selectedText As String, ByVal a_secText As String, ByVal a_planState As Int32)

        Dim frm As New frmPlan
        frm.v_callerName = Me.Name & ".showPlan.lwid" & a_lawId.ToString.Trim & ".secId" & a_secId.ToString.Trim
        frm.v_lawId = a_lawId
        frm.MdiParent = Me.MdiParent
        frm.v_lawSecId = a_secId.ToString.Trim
        frm.txtSelectedText.Text = a_selectedText
        frm.v_lawSecText = a_selectedText
        frm.v_planState = a_planState

        Dim vl_html As String = "<p dir=""rtl"">" & a_secText & "</p>"
        DisplayHtml(vl_html, frm.wbSecText, True, Nothing)
        frm.Show()

    End Sub

    ''' <summary>
    ''' With vp_dgv still Nothing, the first access throws and the Catch shows the error message.
    ''' </summary>
    Private Sub cntListsComparison_ShowFirstSectionText_Click(sender As System.Object, e As System.EventArgs) Handles cntListsComparison_ShowFirstSectionText.Click
        Try

            If vp_dgv.CurrentCell Is Nothing Then Exit Sub
            Dim i As Int32 = vp_dgv.CurrentCell.RowIndex
            Dim dt As DataTable = vp_dgv.DataSource
            If i < 0 OrElse dt Is Nothing Then Exit Sub

            Dim frm As New frmApprovedTextMNG
            frm.MdiParent = Me.MdiParent
            frm.Show()
            frm.showLawText(Decimal.Parse(dt.DefaultView(i)("li")), dt.DefaultView(i)("lw").ToString, Me.Name & ".showLawTextRaw.")
        Catch ex As Exception
            showErrorMSG(ex, "بروز خطا در نمايش متن اوليه يکپارچه")
        End Try
    End Sub

    ''' <summary>
    ''' Same as the principal-plan item above, but always uses dgv1 rather than the last-pressed
    ''' grid.
    ''' </summary>
    Private Sub cntMnu_PrimPlan_Click(sender As System.Object, e As System.EventArgs) Handles cntMnu_PrimPlan.Click
        Dim dg As DataTable = dgv1.DataSource
        If dg Is Nothing Then Exit Sub
        If dgv1.CurrentCell Is Nothing Then Exit Sub
        Dim i As Int32 = dgv1.CurrentCell.RowIndex
        If i < 0 Then Exit Sub

        showPlan(dg.DefaultView(i)("li"), dg.DefaultView(i)("lsi"), "", dg.DefaultView(i)("st"), 1)

    End Sub

    Private Sub cntMnu_SecPlan_Click(sender As System.Object, e As System.EventArgs) Handles cntMnu_SecPlan.Click
        Dim dg As DataTable = dgv1.DataSource
        If dg Is Nothing Then Exit Sub
        If dgv1.CurrentCell Is Nothing Then Exit Sub
        Dim i As Int32 = dgv1.CurrentCell.RowIndex
        If i < 0 Then Exit Sub

        showPlan(dg.DefaultView(i)("li"), dg.DefaultView(i)("lsi"), "", dg.DefaultView(i)("st"), 2)

    End Sub

    ''' <summary>
    ''' Both CellMouseDown and MouseDown record the grid, so the context-menu handlers act on the
    ''' grid the user pressed.
    ''' </summary>
    Private Sub dgv1_CellMouseDown(sender As System.Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgv1.CellMouseDown
        vp_dgv = dgv1
    End Sub
    Private Sub dgv2_CellMouseDown(sender As System.Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgv2.CellMouseDown
        vp_dgv = dgv2
    End Sub
    Private Sub dgv3_CellMouseDown(sender As System.Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgv3.CellMouseDown
        vp_dgv = dgv3
    End Sub
    Private vp_dtUser As DataTable = Nothing
    ''' <summary>
    ''' Last grid pressed; shared by all list-comparison menu actions and
    ''' mnu_AddPlanOtherItem_Click.
    ''' </summary>
    Private vp_dgv As DataGridView = Nothing

    Private Sub dgv1_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles dgv1.MouseDown
        vp_dgv = dgv1

    End Sub

    Private Sub dgv2_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles dgv2.MouseDown
        vp_dgv = dgv2

    End Sub

    Private Sub dgv3_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles dgv3.MouseDown
        vp_dgv = dgv3

    End Sub


    ''' <summary>
    ''' Adds level-2 plans as items to four submenus, each item's Tag holding the plan id. Plans
    ''' from getPlanDT(1) are named "ps_" and go under the two principal submenus, while plans from
    ''' getPlanDT(2) are named "ss_" and go under the two secondary submenus. The first letter of
    ''' the name tells the click handler which kind was chosen. The outer loop runs once, for level
    ''' 2.
    ''' </summary>
    Private Sub setPlanMenu()
        Dim vl_thisMethodName As String = Me.Name & ".setPlanMenu"
        Dim dt As DataTable = NORVEVIATanghihCommon.getPlanDT(1, vl_thisMethodName & ".getPlanPrimDT")
        For i As Int32 = 2 To 2
            dt.DefaultView.RowFilter = "planlevel=" & (i).ToString.Trim
            For Each drv As DataRowView In dt.DefaultView
                Dim mnu As New ToolStripMenuItem(drv("caption").ToString.Trim)
                mnu.BackColor = Color.FromArgb(200, 255, 150)
                mnu.Name = "ps_" & drv("ID").ToString.Trim
                mnu.Tag = drv("ID").ToString.Trim
                AddHandler mnu.Click, AddressOf mnu_AddPlanOtherItem_Click
                cntListsComparison_PrimPlan4AllList.DropDownItems.Add(mnu)

                Dim mnu2 As New ToolStripMenuItem(drv("caption").ToString.Trim)
                mnu2.BackColor = Color.FromArgb(200, 255, 150)
                mnu2.Name = "ps_" & drv("ID").ToString.Trim
                mnu2.Tag = drv("ID").ToString.Trim
                AddHandler mnu2.Click, AddressOf mnu_AddPlanOtherItem_Click
                cntMnu_PrimPlan4AllList.DropDownItems.Add(mnu2)
            Next
        Next

        dt = NORVEVIATanghihCommon.getPlanDT(2, vl_thisMethodName & ".getPlanSecDT")
        dt.DefaultView.RowFilter = "planlevel=2"
        For Each drv As DataRowView In dt.DefaultView
            Dim mnu As New ToolStripMenuItem(drv("caption").ToString.Trim)
            mnu.BackColor = Color.FromArgb(150, 155, 220)
            mnu.Name = "ss_" & drv("ID").ToString.Trim
            mnu.Tag = drv("ID").ToString.Trim
            AddHandler mnu.Click, AddressOf mnu_AddPlanOtherItem_Click
            cntListsComparison_SecondaryPlan4AllList.DropDownItems.Add(mnu)

            Dim mnu2 As New ToolStripMenuItem(drv("caption").ToString.Trim)
            mnu2.BackColor = Color.FromArgb(150, 155, 220)
            mnu2.Name = "ss_" & drv("ID").ToString.Trim
            mnu2.Tag = drv("ID").ToString.Trim
            AddHandler mnu2.Click, AddressOf mnu_AddPlanOtherItem_Click
            cntMnu_SecondaryPlan4AllList.DropDownItems.Add(mnu2)
        Next

    End Sub

    ''' <summary>
    ''' After confirmation, assigns the plan in the clicked item's Tag to every section in the
    ''' current view of the last-pressed grid, passing all lsi values as one comma list. Items whose
    ''' name starts with "p" assign a principal code, and all others a secondary one.
    ''' </summary>
    Private Sub mnu_AddPlanOtherItem_Click(sender As Object, e As System.EventArgs)
        Dim dg As DataTable = vp_dgv.DataSource
        If dg Is Nothing Then Exit Sub
        If vp_dgv.CurrentCell Is Nothing Then Exit Sub
        Dim i As Int32 = vp_dgv.CurrentCell.RowIndex
        If i < 0 Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        ' DoEvents lets the wait cursor paint before the confirmation and the insert run.
        Application.DoEvents()
        Try

            Dim vl_isPrimPlan As Boolean = IIf(mmLeft(sender.name.ToString.Trim, 1).Equals("p"), True, False)
            Dim vl_primSecName As String = IIf(vl_isPrimPlan, " اصلي ", " فرعي ").ToString

            ' Only a Yes answer performs the assignment; any other answer leaves the data
            ' unchanged.
            If showQuestion("آيا از اختصاص " & vbCrLf & sender.text & vbCrLf & " بعنوان کد " & vl_primSecName & " به احکام موجود در ليست مطمئن هستيد؟ ", _
                          sender.text & " بعنوان کد" & vl_primSecName & " به کل احکام ") = MsgBoxResult.Yes Then
                Dim vl_selectedLawSections As String = ""
                For Each drv As DataRowView In dg.DefaultView
                    vl_selectedLawSections &= IIf(vl_selectedLawSections.Equals(""), "", ",").ToString & drv("lsi").ToString.Trim
                Next
                Call NORVEVIATanghihCommon.insertPlan2SecLists(sender.tag, vl_selectedLawSections, vl_isPrimPlan, Me.Name & ".mnu_AddPlanID" & sender.tag.ToString.Trim & ".AddPrimPlan4ListAll.")
                showMSG("اختصاص کد" & vbCrLf & sender.text & vbCrLf & " با موفقيت انجام شد", "موفقيت آميز بودن اختصاص کد " & sender.text & " به احکام کل فهرست ")
            End If


        Catch ex As Exception
            showErrorMSG(ex, "بروز خطا در اختصاص کد به کليه احکام فهرست")
        End Try
        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    Private Sub btnFilter_Click(sender As System.Object, e As System.EventArgs) Handles btnFilter.Click
        add2Fav()
    End Sub

    ''' <summary>
    ''' Reuses one frmFav instance, recreating it only if it is Nothing. Its fields are reset and
    ''' the request set to "selected" before showing it.
    ''' </summary>
    Private Sub add2Fav()

        If vp_frmFav Is Nothing Then vp_frmFav = New frmFav

        vp_frmFav.MdiParent = MdiParent
        vp_frmFav.v_lwlawids = ""
        vp_frmFav.v_lwlawsectionids = ""
        vp_frmFav.txtCaption.Tag = ""
        vp_frmFav.txtDesc1.Tag = ""

        vp_frmFav.vp_reqName = "selected"
        vp_frmFav.v_lwPlanId = 0

        vp_frmFav.Show()


    End Sub

    ''' <summary>
    ''' WithEvents lets vp_frmFav_Action receive the form's requests; the instance is created
    ''' together with this form.
    ''' </summary>
    Dim WithEvents vp_frmFav As New frmFav
    ''' <summary>
    ''' a_sender carries "id,,value", for example "12,,name" gives id "12". "selected" stores dgv1's
    ''' saved query in lwfav.sentQ for that id. "selectedload" reruns a stored query into dgv1. An
    ''' empty or ",," request does nothing.
    ''' </summary>
    Private Sub vp_frmFav_Action(ByRef a_sender As Object, a_request As String) Handles vp_frmFav.Action
        If a_request.Equals("selected") Then
            Dim vl_req As String = a_sender.ToString.Trim
            If vl_req.Equals("") OrElse vl_req.Equals(",,") = True Then Exit Sub
            Dim reqParts() As String = Split(vl_req, ",,")
            Dim vl_reqId As String = reqParts(LBound(reqParts))
            Dim vl_reqValue As String = ""
            If UBound(reqParts) > LBound(reqParts) Then vl_reqValue = reqParts(UBound(reqParts))

            Dim vl_sql As String = mdlDB.sd(dgv1.Tag).ToString.Trim
            ' Quotes in the query are doubled so it fits inside the SQL string literal.
            SQLExecCMD("update lwfav set sentQ='" & MReplace(vl_sql, "'", "''") & "' where id=" & vl_reqId, "")
        ElseIf a_request.Equals("selectedload") Then
            ' The pickers and the other two grids are hidden, since only the plan list is rebuilt
            ' from the stored query.
            dgv2.DataSource = Nothing
            dgv3.DataSource = Nothing
            lstGroup.Visible = False

            lstGroupType.Visible = False
            lstPlan.Visible = False
            dgv2.Visible = False
            dgv3.Visible = False
            Dim dtTmp4Q As DataTable = Nothing
            Dim selectedCallerSQL As String = ""
            Dim vl_req As String = a_sender.ToString.Trim
            If vl_req.Equals("") OrElse vl_req.Equals(",,") = True Then
            Else
                Dim reqParts() As String = Split(vl_req, ",,")
                Dim vl_reqId As String = reqParts(LBound(reqParts))
                Dim vl_reqValue As String = ""
                If UBound(reqParts) > LBound(reqParts) Then vl_reqValue = reqParts(UBound(reqParts))
                dtTmp4Q = getDT("select isnull(sentQ,'') q from lwfav where id=" & vl_reqId, "")
                If dtTmp4Q.Rows.Count > 0 Then selectedCallerSQL = dtTmp4Q.Rows(0)("q").ToString
            End If

            ' With no stored query, the method ends here and leaves those controls hidden.
            If selectedCallerSQL.Equals("") Then Exit Sub
            ' The stored text becomes dgv1.Tag again so it can be saved once more, and rows get
            ' the same af and rn handling as in showReport.
            Dim dt1 As DataTable = getDT(selectedCallerSQL, Me.Name & ".showReport.getPlanSectionTNG")
            dgv1.Tag = selectedCallerSQL

            dt1.Columns.Add("rn", GetType(Int32))
            For Each dr As DataRow In dt1.Rows
                If Int32.Parse(dr("af").ToString) = 1 Then dr("af") = True Else dr("af") = False
                dr.EndEdit()
            Next
            dt1.DefaultView.AllowNew = False
            dt1.DefaultView.AllowEdit = False
            dt1.DefaultView.AllowDelete = False
            dgv1.DataSource = dt1
            reorderSet(dgv1)


        End If

    End Sub

    ''' <summary>
    ''' Opens the filter form modally after its init call.
    ''' </summary>
    Private Sub btnExport2XML_Click(sender As System.Object, e As System.EventArgs) Handles btnExport2XML.Click
        Dim frm As New frmNORVEVIASectionStructerFilter
        frm.init()
        frm.ShowDialog()
    End Sub
End Class
