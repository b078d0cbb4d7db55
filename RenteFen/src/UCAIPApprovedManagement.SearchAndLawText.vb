' Steps through approved records (rows of lwlaw) one at a time and shows the current one. search1
' turns the filter controls into SQL conditions and picks one of three scopes: laws outside plans,
' laws linked to plans, or all laws. It reruns the total and position counts only when the filter
' changed, then fetches the single neighbouring row by sno and fills the summary boxes. It hands
' the row id to fetchLawText, which renders the body with plan keywords and custom terms
' highlighted, using getPlanDomainWCForce for the plan scope. The v_last* fields hold the previous
' filter between calls, and v_lawSNO and v_lawID hold the current record that next and prev step
' from.
Partial Public Class UCAIPApprovedManagement
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' a_navType is compared against "first", "last", "next" and "prev". On success v_lawSNO,
    ''' v_lawID and the display move to the fetched row. When no row matches, a message is shown and
    ''' all of these stay as they were.
    ''' </summary>
    Private Sub search1(ByVal a_navType As String)
        Dim l_functionality_name As String = v_callerName & "frmNORVEVIAApprovedManagement.search"

        Dim dt2 As DataTable
        Dim l_wcLaw As String = ""

        Dim l_sqlAppender As String = ""
        Dim wcTotal As String = ""
        Dim wcTotal2 As String = ""
        ' Val reads only the leading number, so "12a" gives 12 and an empty box gives 0. Invariant
        ' formatting keeps any decimal point a dot, so the values are inserted into SQL as bare
        ' numbers.
        Dim l_lawNoF As String = Val(txtLawNoF.Text.Trim).ToString(System.Globalization.CultureInfo.InvariantCulture)
        Dim l_lawNoT As String = Val(txtLawNoT.Text.Trim).ToString(System.Globalization.CultureInfo.InvariantCulture)

        ' The date bounds are compared as text with APPROVEDATELast. Doubling the quotes keeps an
        ' apostrophe from closing the literal.
        If Not txtDateF.Text.Trim.Equals("") Then
            l_sqlAppender = " l.APPROVEDATELast>='" & txtDateF.Text.Trim.Replace("'", "''") & "' "
        End If
        If Not txtDateTo.Text.Trim.Equals("") Then
            l_sqlAppender = IIf(l_sqlAppender.Trim.Equals(""), "", l_sqlAppender & " AND ") & _
                                " l.APPROVEDATELast<='" & txtDateTo.Text.Trim.Replace("'", "''") & "' "
        End If
        ' wcTotal collects every condition group. l_sqlAppender is emptied here so it can hold the
        ' next group.
        wcTotal = l_sqlAppender
        l_sqlAppender = ""
        'تعیین محدوده مصوبات


        If Not txtLawNoF.Text.Trim.Equals("") AndAlso Not txtLawNoT.Text.Trim.Equals("") AndAlso txtLawNoT.Text.Trim.Equals(txtLawNoF.Text.Trim) Then
            l_sqlAppender = " (l.sno=" & l_lawNoF & " or l.lawno=" & l_lawNoF & " or l.ruleno=" & l_lawNoF & " ) "
        Else
            If Not txtLawNoF.Text.Trim = "" Then
                l_sqlAppender = " (l.sno>=" & l_lawNoF & " or l.lawno>=" & l_lawNoF & " or l.ruleno>=" & l_lawNoF & " ) "
            End If
            If Not txtLawNoT.Text.Trim = "" Then
                ' With both bounds, each column gets its own range and the three ranges are ORed.
                ' For example, 10..20 matches a row whose lawno is 15 even when its sno is 300.
                ' With only a to bound, each column is tested with <= alone.
                l_sqlAppender = IIf(l_sqlAppender.Trim = "", " (l.sno<=" & l_lawNoT & " or l.lawno<=" & l_lawNoT & " or l.ruleno<=" & l_lawNoT & " ) ", _
                                          " ((l.sno>=" & l_lawNoF & " and l.sno<=" & l_lawNoT & ") or (l.lawno>=" & l_lawNoF & " and l.lawno<=" & l_lawNoT & ") or (l.ruleno>=" & l_lawNoF & " and l.ruleno<=" & l_lawNoT & ") ) ")
            End If
        End If
        ' Each group is parenthesised before the AND, so the ORs inside it keep their scope.
        If Not l_sqlAppender.Trim.Equals("") Then
            If wcTotal.Trim.Equals("") Then
                wcTotal = l_sqlAppender
            Else
                wcTotal = " (" & wcTotal & ") AND  (" & l_sqlAppender & " ) "
            End If
        End If
        '******************************
        'نوع مصوبه
        If chkIsRegulation.Checked = chkIsLaw.Checked Then

        Else
            If chkIsLaw.Checked Then
                l_sqlAppender = " l.ISLAW<>0 "
            ElseIf chkIsRegulation.Checked Then
                l_sqlAppender = " l.ISREGULATION<>0 "
            End If
        End If
        If Not l_sqlAppender.Trim.Equals("") Then
            If wcTotal.Trim.Equals("") Then
                wcTotal = l_sqlAppender
            Else
                wcTotal = " (" & wcTotal & ") AND  (" & l_sqlAppender & " ) "
            End If
        End If
        ' wcTotal2 keeps the filter without the step condition. The total count and the cache
        ' comparison both use it.
        wcTotal2 = wcTotal
        ' next and prev add sno greater or less than the current sno. Together with the sort order
        ' and top 1, this picks the neighbour: from sno 120, next fetches the smallest sno above
        ' 120.
        If a_navType.Equals("next") OrElse a_navType.Equals("prev") Then
            If v_lawSNO > 0 Then
                If wcTotal.Trim.Equals("") Then
                    wcTotal = " l.sno" & IIf(a_navType.Equals("next"), ">", "<") & v_lawSNO.ToString.Trim
                Else
                    wcTotal = " (" & wcTotal & ") AND  ( " & "l.sno" & IIf(a_navType.Equals("next"), ">", "<") & v_lawSNO.ToString.Trim & " ) "
                End If
            End If
        End If
        ' With no current record, next and prev fall back to first, so the lowest sno is shown and
        ' the position becomes 1.
        If v_lawSNO <= 0 AndAlso (a_navType.Equals("next") OrElse a_navType.Equals("prev")) Then
            a_navType = "first"
        End If
        Dim l_wcPlanForce As String = ""
        Dim l_wcLatestPlan As String = ""
        Dim l_userName As String = getUserName.Trim().Replace("'", "''")
        Dim l_wcUserNames As String = ""
        ' When getUserId is -1, rows of every user who shares a group with g_UserCurr are
        ' included; otherwise only rows of the own user name. With deleted shown, rows those users
        ' deleted are added; otherwise rows with recstate -1 are excluded.
        If getUserId() = -1 Then
            l_wcUserNames = "  username in (select usrname from NORVEVIAUser where id in (select f_aipuserid from NORVEVIAUser_Group where f_aipgroupid in (select f_aipgroupid from NORVEVIAUser_Group where f_aipuserid=" & g_UserCurr.UserId.ToString.Trim & "))) "
            l_wcUserNames = l_wcUserNames & IIf(chkIsDeletedShow.Checked, " or username_deleter in (select usrname from NORVEVIAUser where id in (select f_aipuserid from NORVEVIAUser_Group where f_aipgroupid in (select f_aipgroupid from NORVEVIAUser_Group where f_aipuserid=" & g_UserCurr.UserId.ToString.Trim & "))) ", " and  recstate<>-1 ")
            l_wcUserNames = " and (" & l_wcUserNames & ") "

            ' With the active plan checked, the user clause is narrowed to the current plan id.
            ' The non-empty result then replaces the plan-domain clause built below.
            l_wcLatestPlan = IIf(chkIsShowActivrPlanApproved.Checked, l_wcUserNames & " and f_lwplanid=" & getPlanCurrID(), "")
        Else
            l_wcUserNames = "  username = '" & l_userName
            l_wcUserNames = l_wcUserNames & IIf(chkIsDeletedShow.Checked, "' or username_deleter = '" & l_userName & "' ", "' and  recstate<>-1 ")
            l_wcUserNames = " and (" & l_wcUserNames & ") "
            ' An empty user name drops the name test and keeps only the recstate condition.
            l_wcLatestPlan = IIf(chkIsShowActivrPlanApproved.Checked, IIf(l_userName.Equals(""), IIf(chkIsDeletedShow.Checked, "", " and  recstate<>-1  "), l_wcUserNames) & " and f_lwplanid=" & getPlanCurrID(), "")
        End If
        ' Without the active plan, the scope becomes the plans under the user's first-level access
        ' plans. If the user has none, l_wcPlanForce stays empty and no user clause is attached.
        If l_wcLatestPlan.Trim.Equals("") Then
            l_wcPlanForce = getPlanDomainWCForce(False, "") 'برای تسلط پلان مادر روی لحظ موارد
            If Not l_wcPlanForce.Trim.Equals("") Then
                If getUserId() = -1 Then
                    l_wcPlanForce = " and (username in (select usrname from NORVEVIAUser where id in (select f_aipuserid from NORVEVIAUser_Group where f_aipgroupid in (select f_aipgroupid from NORVEVIAUser_Group where f_aipuserid=" & g_UserCurr.UserId.ToString.Trim & ")))" & _
                           IIf(chkIsDeletedShow.Checked, " or username_deleter in (select usrname from NORVEVIAUser where id in (select f_aipuserid from NORVEVIAUser_Group where f_aipgroupid in (select f_aipgroupid from NORVEVIAUser_Group where f_aipuserid=" & g_UserCurr.UserId.ToString.Trim & ")))) ", "  and  recstate<>-1 ) ") & _
                           " and f_lwplanid in (" & l_wcPlanForce & ") "
                Else
                    l_wcPlanForce = IIf(l_userName.Equals(""), IIf(chkIsDeletedShow.Checked, "", " and  recstate<>-1  "), _
                                                                    " and (username = '" & l_userName & IIf(chkIsDeletedShow.Checked, "' or username_deleter = '" & l_userName & "') ", "'  and  recstate<>-1 ) ")) & _
                                    " and f_lwplanid in (" & l_wcPlanForce & ") " 'لحظ تاييد تغييرات و حذف مي بايست داشته باشد
                End If
                ' Candidate laws are those indexed in lwlawindex under keywords that belong to the
                ' domain plans.
                If chkIsSystemCondidatedApproved.Checked Then
                    l_wcLaw = " l.id in (select distinct f_lwlawid from lwlawindex where f_lwkeywordid in (select f_lwkeywordid from MMKeyword where f_lwplanid in (" & getPlanDomainWCForce(False, "") & ") ))  "
                End If
            End If
        Else
            ' Here candidate laws come from the current plan's keywords only.
            l_wcPlanForce = l_wcLatestPlan
            If chkIsSystemCondidatedApproved.Checked Then
                l_wcLaw = " l.id in (select distinct f_lwlawid from lwlawindex where f_lwkeywordid in (select f_lwkeywordid from MMKeyword where f_lwplanid=" & getPlanCurrID() & ")) "
            End If
        End If

        ' l_wcNoThisCondition is the scope condition that precedes wcTotal in every query of the
        ' chosen branch.
        Dim l_wcNoThisCondition As String = ""
        ' Outside-plans branch: laws with no section linked to the current plan (active checked),
        ' or to the domain plans, or to any plan when the domain is empty. Candidate laws narrow
        ' this with AND. The user and recstate clauses in l_wcPlanForce are not used here.
        If chkSearchInNotPlans.Checked AndAlso Not chkSearchInPlans.Checked Then 'تمایل جست جو در قوانین فاقد هر گونه برنامه
            If l_wcLaw.Trim.Equals("") Then
                l_wcNoThisCondition = " not l.id in (select distinct F_LWLAWID from lwsection where id in (select f_lwlawsecid from lwlawplan  " & _
                                            IIf(chkIsShowActivrPlanApproved.Checked, " where f_lwplanid =" & getPlanCurrID(), IIf(getPlanDomainWCForce(False, "").Trim.Equals(""), "", " where f_lwplanid in(" & getPlanDomainWCForce(False, "") & ") ")) & " )) "
            Else
                l_wcNoThisCondition = " ( not l.id in (select distinct F_LWLAWID from lwsection where id in (select f_lwlawsecid from lwlawplan  where f_lwplanid " & _
                                            IIf(chkIsShowActivrPlanApproved.Checked, " =" & getPlanCurrID(), " in(" & getPlanDomainWCForce(False, "") & ") ") & " )) " & _
                                            " AND " & l_wcLaw & ") "
            End If
            ' The count is redone only when the filter, the branch (v_lastOPT), the candidate
            ' check, the active-plan check or the plan condition changes. Otherwise the shown count
            ' stays as it was.
            If Not (v_lastWCTotal.Trim.Equals(wcTotal2.Trim) AndAlso v_lastOPT = 1 AndAlso v_lastSysCondid = chkIsSystemCondidatedApproved.Checked) OrElse Not v_lastIsActivePlan = chkIsShowActivrPlanApproved.Checked OrElse Not v_wcPlanForce.Trim.Equals(l_wcNoThisCondition.Trim) Then
                v_lastSysCondid = chkIsSystemCondidatedApproved.Checked
                v_lastIsActivePlan = chkIsShowActivrPlanApproved.Checked
                v_lastWCTotal = wcTotal2
                v_wcPlanForce = l_wcNoThisCondition
                ' The total uses wcTotal2, but l_recNoCurr counts only the rows on the stepping
                ' side. For next, position is total minus that count plus 1: with 10 rows and 4
                ' above the current sno, the new row is 7th. For prev, the count is the position:
                ' 3 rows below gives 3rd.
                txtRecCount.Text = getDT(" select count(*) from lwlaw l where " & l_wcNoThisCondition & IIf(v_lastWCTotal.Trim.Equals(""), "", " AND ") & v_lastWCTotal, l_functionality_name & ".getRowCount1").Rows(0).Item(0).ToString.Trim
                Dim l_recNoCurr As Integer = getDT(" select count(*) from lwlaw l where  " & l_wcNoThisCondition & IIf(wcTotal.Trim.Equals(""), "", " AND ") & wcTotal, l_functionality_name & "." & a_navType & ".navCNT1").Rows(0).Item(0)
                If a_navType.Equals("next") Then
                    txtRecNo.Text = CStr(Val(txtRecCount.Text) - l_recNoCurr + 1)
                ElseIf a_navType.Equals("prev") Then
                    txtRecNo.Text = CStr(l_recNoCurr)
                End If
                ' DoEvents lets the updated boxes repaint before the fetch query runs.
                Application.DoEvents()
            End If
            ' first and next sort ascending, prev and last descending, so top 1 with last gives
            ' the highest sno.
            dt2 = getDT(" select top 1 l.id,l.approverdesc apcaption,l.sno, l.LAWNO,l.ruleno,l.APPROVEDATELast APPROVEDATE,l.caption,isnull(l.F_CMBASETABLEID_LASTSTATUS,0) lawstatus from lwlaw l where " & l_wcNoThisCondition & IIf(wcTotal.Trim.Equals(""), "", " AND ") & wcTotal & " order by l.sno " & IIf(a_navType.Equals("next") OrElse a_navType.Equals("first"), " ASC ", " DESC "), l_functionality_name & "." & a_navType & "1")
            ' The branch number is stored so that switching branches forces a recount.
            v_lastOPT = 1
        ElseIf Not chkSearchInNotPlans.Checked AndAlso (chkSearchInPlans.Checked OrElse chkIsShowActivrPlanApproved.Checked) Then
            If l_wcLaw.Trim.Equals("") Then
                l_wcNoThisCondition = "  l.id in (select distinct F_LWLAWID from lwsection ls left join lwlawplan lp on lp.f_lwlawsecid=ls.ID   " & l_wcPlanForce & " where not lp.id is null ) "
            Else
                l_wcNoThisCondition = " (l.id in (select distinct F_LWLAWID from lwsection ls left join lwlawplan lp on lp.f_lwlawsecid=ls.ID   " & l_wcPlanForce & " where not lp.id is null )" & _
                                        " OR " & l_wcLaw & ") "
            End If
            ' Unlike the other branches, this cache test compares l_wcPlanForce itself rather than
            ' the scope string.
            If Not (v_lastWCTotal.Trim.Equals(wcTotal2.Trim) AndAlso v_lastOPT = 2 AndAlso v_lastSysCondid = chkIsSystemCondidatedApproved.Checked AndAlso _
                    v_lastIsActivePlan = chkIsShowActivrPlanApproved.Checked) OrElse Not v_wcPlanForce.Trim.Equals(l_wcPlanForce.Trim) Then
                v_lastSysCondid = chkIsSystemCondidatedApproved.Checked
                v_lastIsActivePlan = chkIsShowActivrPlanApproved.Checked
                v_lastWCTotal = wcTotal2
                v_wcPlanForce = l_wcPlanForce
                txtRecCount.Text = getDT(" select count(*) from lwlaw l  where " & l_wcNoThisCondition & IIf(v_lastWCTotal.Trim.Equals(""), "", " AND ") & v_lastWCTotal, l_functionality_name & ".getRowCount2").Rows(0).Item(0).ToString.Trim
                Dim l_recNoCurr As Integer = getDT(" select count(*) from lwlaw l  where " & l_wcNoThisCondition & IIf(wcTotal.Trim.Equals(""), "", " AND ") & wcTotal, l_functionality_name & "." & a_navType & ".navCNT2").Rows(0).Item(0)
                If a_navType.Equals("next") Then
                    txtRecNo.Text = CStr(Val(txtRecCount.Text) - l_recNoCurr + 1)
                ElseIf a_navType.Equals("prev") Then
                    txtRecNo.Text = CStr(l_recNoCurr)
                End If
                Application.DoEvents()
            End If
            dt2 = getDT(" select  top 1 l.id,l.approverdesc apcaption,l.sno, l.LAWNO,l.ruleno,l.APPROVEDATELast APPROVEDATE,l.caption,isnull(l.F_CMBASETABLEID_LASTSTATUS,0) lawstatus from lwlaw l  where " & l_wcNoThisCondition & IIf(wcTotal.Trim.Equals(""), "", " AND ") & wcTotal & " order by l.sno " & IIf(a_navType.Equals("next") OrElse a_navType.Equals("first"), " ASC ", " DESC "), l_functionality_name & "." & a_navType & "2")
            v_lastOPT = 2
        Else 'همه
            If chkIsSystemCondidatedApproved.Checked Then
                l_wcLaw = " l.id in (select distinct f_lwlawid from lwlawindex where f_lwkeywordid in (select f_lwkeywordid from MMKeyword where f_lwplanid=" & getPlanCurrID() & ")) "
                If wcTotal.Trim.Equals("") Then
                    wcTotal = l_wcLaw
                Else
                    wcTotal = l_wcLaw & " AND (" & wcTotal & ") "
                End If
                If wcTotal2.Trim.Trim.Equals("") Then
                    wcTotal2 = l_wcLaw
                Else
                    wcTotal2 = wcTotal2 & " AND " & l_wcLaw
                End If
            End If
            ' This check ignores the plan condition, since none applies in this branch.
            If Not (v_lastWCTotal.Trim.Equals(wcTotal2.Trim) AndAlso v_lastOPT = 3 AndAlso v_lastSysCondid = chkIsSystemCondidatedApproved.Checked) OrElse Not v_lastIsActivePlan = chkIsShowActivrPlanApproved.Checked Then
                v_lastSysCondid = chkIsSystemCondidatedApproved.Checked
                v_lastIsActivePlan = chkIsShowActivrPlanApproved.Checked
                v_lastWCTotal = wcTotal2

                txtRecCount.Text = getDT(" select count(*) from lwlaw l " & IIf(v_lastWCTotal.Trim.Equals(""), "", " where ") & v_lastWCTotal, l_functionality_name & ".getRowCount3").Rows(0).Item(0).ToString.Trim
                Dim l_recNoCurr As Integer = getDT(" select count(*) from lwlaw l " & IIf(wcTotal.Trim.Equals(""), "", " where ") & wcTotal, l_functionality_name & "." & a_navType & ".navCNT3").Rows(0).Item(0)
                If a_navType.Equals("next") Then
                    txtRecNo.Text = CStr(Val(txtRecCount.Text) - l_recNoCurr + 1)
                ElseIf a_navType.Equals("prev") Then
                    txtRecNo.Text = CStr(l_recNoCurr)
                End If
                Application.DoEvents()
            End If
            dt2 = getDT(" select top 1 l.id,l.approverdesc apcaption,l.sno, l.LAWNO,l.ruleno,l.APPROVEDATELast APPROVEDATE,l.caption,isnull(l.F_CMBASETABLEID_LASTSTATUS,0) lawstatus from lwlaw l " & IIf(wcTotal.Trim.Equals(""), "", " where ") & wcTotal & " order by l.sno " & IIf(a_navType.Equals("next") OrElse a_navType.Equals("first"), " ASC ", " DESC "), l_functionality_name & "." & a_navType & "3")
            v_lastOPT = 3
        End If
        ' first and last set the position directly, whether or not the counts were rerun.
        If a_navType.Equals("first") Then
            txtRecNo.Text = "1"
        ElseIf a_navType.Equals("last") Then
            txtRecNo.Text = txtRecCount.Text
        End If
        ' The record moves only when exactly one row came back. Otherwise next reports the end
        ' reached, prev reports the start, and other modes report no match. Exit Sub leaves the
        ' previous display and v_lawSNO untouched.
        If dt2.Rows.Count = 1 Then
            v_lawSNO = CLng(dt2.Rows(0).Item("sno"))
            v_lawID = CLng(dt2.Rows(0).Item("id"))
        Else
            Dim l_msg As String = "مصوبه اي با شرايط مورد نظر وجود ندارد"
            If a_navType.Equals("next") Then
                l_msg = " آخرين مصوبه "
            ElseIf a_navType.Equals("prev") Then
                l_msg = " اولين مصوبه "
            End If
            MsgBox(l_msg, MsgBoxStyle.Critical, "مصوبه اي براي نمايش پيدا نشد")
            Exit Sub
        End If
        ' The summary shows the date, the approver, lawno falling back to ruleno when empty, and
        ' sno. An empty date or approver is shown with a placeholder.
        Dim l_info As String = "تاريخ تصويب:" & (IIf(sd(dt2.Rows(0).Item("APPROVEDATE")).ToString.Trim.Equals(""), " (خالي) ", sd(dt2.Rows(0).Item("APPROVEDATE")).ToString.Trim))
        l_info = l_info & (" مرجع تصويب: " & IIf(sd(dt2.Rows(0).Item("apcaption")).ToString.Trim.Equals(""), " (خالي) ", sd(dt2.Rows(0).Item("apcaption")).ToString.Trim) & vbCrLf)
        l_info = l_info & " ش ش نهاد: " & IIf(sd(dt2.Rows(0).Item("LAWNO")).ToString.Trim.Equals(""), sd(dt2.Rows(0).Item("ruleno")).ToString.Trim, sd(dt2.Rows(0).Item("LAWNO")).ToString.Trim)
        l_info = l_info & " شماره مصوبه: " & sd(dt2.Rows(0).Item("sno")).ToString.Trim

        txtApprovedBaseInfo.Text = l_info
        txtApproved.Text = sd(dt2.Rows(0).Item("caption")).ToString.Trim & vbCrLf
        ' The whole DataRow is kept in Tag as the current record.
        txtApproved.Tag = dt2.Rows(0) 'مصوبه جاري ذخيره شود
        Application.DoEvents()
        v_nodeSelectedLates = Nothing
        fetchLawText(CDec(dt2.Rows(0).Item("id")))
    End Sub

    ''' <summary>
    ''' Builds a condition from the comma-separated first-level plan ids. For "3,7" it gives
    ''' hierarchy like ',3,%' OR hierarchy like ',7,%', matching plans whose hierarchy text begins
    ''' with that id. a_prefHirerachy is inserted before each hierarchy column name.
    ''' </summary>
    Private Function getPlanDomainWCForce(Optional ByVal a_ishierarchyWC As Boolean = False, Optional ByVal a_prefHirerachy As String = "") As String
        Dim wc As String = ""
        Dim l_arrPlans As String = NORVEVIAUserCurr.AccessPlanIDs_FirstLevel()
        If Not l_arrPlans.Trim.Equals("") Then
            Dim sp1() As String = Split(l_arrPlans, ",")
            For Each idArr As String In sp1
                ' Blank entries, such as one after a trailing comma, are skipped.
                If idArr.Trim.Equals("") Then
                Else
                    If wc.Trim.Equals("") Then
                        wc = " " & a_prefHirerachy & "hierarchy like '," & idArr.Trim & ",%' "
                    Else
                        wc = wc & " OR " & a_prefHirerachy & "hierarchy like '," & idArr.Trim & ",%' "
                    End If
                End If
            Next
        End If
        ' With a_ishierarchyWC the bare OR list is returned for a caller's own WHERE; otherwise it
        ' is wrapped as a subquery of lwPlan ids for use inside in (...). With no access plans the
        ' result is empty, and search1 tests for that before using it.
        If Not wc.Trim.Equals("") Then
            If a_ishierarchyWC Then
                Return wc
            Else
                wc = "select id from lwPlan  where " & wc
                Return wc
            End If
        Else
            Return wc
        End If
    End Function

    ''' <summary>
    ''' Shows the body of law a_lawId in wb1, highlighted with the current plan's keywords, but only
    ''' when chkIsMatnShow is checked. Any failure is shown in a message box.
    ''' </summary>
    Private Sub fetchLawText(ByVal a_lawId As Decimal)
        WaitCursor(Me.FindForm())
        Try
            ' The browser is cleared first, so an unchecked box or a failed load leaves it empty
            ' instead of showing the previous record's text.
            DisplayHtml("", wb1, True, Nothing)
            If chkIsMatnShow.Checked Then
                Dim l_dtKeyword As DataTable = NORVEVIATanghihCommon.getKeywordDT(getPlanCurrID().Trim)
                Dim l_html As String = applyHighlightAll(getBodyContentHTML(a_lawId), l_dtKeyword)
                DisplayHtml(l_html, wb1, False, Nothing)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "خطا در بارگذاري متن مصوبه")
        End Try
        ' Exceptions above are caught and reported, so the cursor is always restored here.
        DefCursor(Me.FindForm())
    End Sub

    ''' <summary>
    ''' This overload loads the keyword table itself; the overload that takes a table avoids that
    ''' query.
    ''' </summary>
    Private Function applyHighlightAll(ByVal a_st As String) As String
        Dim l_dtKeyword As DataTable = NORVEVIATanghihCommon.getKeywordDT(getPlanCurrID().ToString.Trim)
        Dim l_st As String = a_st
        For Each dr As DataRow In l_dtKeyword.Rows
            ' Each plan keyword is wrapped in a green span wherever its exact text appears outside tags.
            ' The match is case-sensitive.
            l_st = wrapOutsideTags(l_st, dr("caption").ToString.Trim, "<span style=""background-color:green;;color:white"">" & dr("caption").ToString.Trim & "</span>")
        Next
        ' Custom terms from txtMatnHighlight are applied after the keywords, on the already
        ' wrapped text.
        l_st = applayHighlightAllCustom(l_st, txtMatnHighlight.Text)
        Return l_st
    End Function

    ''' <summary>
    ''' Same highlighting as the overload above, but using a keyword table the caller already
    ''' loaded, as fetchLawText does.
    ''' </summary>
    Private Function applyHighlightAll(ByVal a_st As String, ByVal a_dtKeyword As DataTable) As String
        Dim l_st As String = a_st
        For Each dr As DataRow In a_dtKeyword.Rows
            l_st = wrapOutsideTags(l_st, dr("caption").ToString.Trim, "<span style=""background-color:green;;color:white"">" & dr("caption").ToString.Trim & "</span>")
        Next
        l_st = applayHighlightAllCustom(l_st, txtMatnHighlight.Text)
        Return l_st
    End Function

    ''' <summary>
    ''' Loads the change relations of a_lwLawId into v_dtRel, but only while chkIsNasekh is checked.
    ''' It skips the query when the id equals v_lwId_relation.
    ''' </summary>
    Private Sub getApprovedRelation(ByVal a_lwLawId As String, ByVal a_isEffecterList As Boolean)
        If chkIsNasekh.Checked Then
            If Not v_lwId_relation.Trim.Equals(a_lwLawId.Trim) Then

                v_dtRel = NORVEVIATanghihCommon.getDTApprovedChanges(a_lwLawId, a_isEffecterList, v_callerName & Me.Name & ".getApprovedRelation.")

                ' The default view is ordered by id, so readers of v_dtRel.DefaultView see the
                ' rows in id order.
                v_dtRel.DefaultView.Sort = "id"
            End If
        End If
    End Sub

End Class
