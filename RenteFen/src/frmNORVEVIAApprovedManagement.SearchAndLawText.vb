' Finds one approved enactment row in lwlaw at a time and shows its summary and highlighted text
' on the form. search1 builds SQL WHERE fragments from the form's date, number, type, user, plan
' and keyword filters, and picks one of three option branches by the plan checkboxes. It moves a
' cursor through rows ordered by sno: first, last, next or previous. Form fields keep the last
' filter and cursor, so the counts run only when the filter changes. getPlanDomainWCForce supplies
' the plan-scope fragment, and fetchLawText renders the chosen row's body text.
Option Explicit On
Imports SyveLia

Partial Public Class frmNORVEVIAApprovedManagement
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' a_navType is compared against "first", "last", "next" and "prev". Any other value falls
    ''' through as a DESC fetch without touching txtRecNo. On success it updates v_lawSNO and
    ''' v_lawID, which the next call uses as the cursor.
    ''' </summary>
    Private Sub search1(ByVal a_navType As String)
        Dim currMethName As String = v_callerName & "frmNORVEVIAApprovedManagement.search"
        Dim rdt1 As DataTable
        Dim wc As String = ""
        Dim wcCndNav As String
        Dim wcCndGAD As String
        Dim wcLawLocal As String
        Dim wcNavTotal As String
        Dim userName As String
        Dim wcCndUSER As String
        Dim wcIsPlanAccessMod As String
        Dim res As String

        ' The dates are compared as quoted strings, so the range works only if the stored values
        ' sort the same way as the text typed in the boxes. Single quotes are doubled before they
        ' go into the literal.
        If txtDateF.Text.Trim <> "" Then
            wc = " l.APPROVEDATELast>='" & txtDateF.Text.Trim.Replace("'", "''") & "' "
        End If
        If txtDateTo.Text.Trim <> "" Then
            wc = IIf(wc.Trim.Equals(""), "", wc & " AND ") & " l.APPROVEDATELast<='" & txtDateTo.Text.Trim.Replace("'", "''") & "' "
        End If

        ' wcNavTotal gathers the user's filter conditions, and wc is reset so it can hold each new
        ' part before it is ANDed in.
        wcNavTotal = wc
        wc = ""
        ' Val turns non-numeric input into 0 and keeps a leading number, so "12a" gives 12. The
        ' invariant culture keeps the decimal separator valid in SQL.
        Dim lawNoF As String = Val(txtLawNoF.Text.Trim).ToString(System.Globalization.CultureInfo.InvariantCulture)
        Dim lawNoT As String = Val(txtLawNoT.Text.Trim).ToString(System.Globalization.CultureInfo.InvariantCulture)
        ' When From and To are the same text, this is an exact match on any of the three number
        ' columns. Otherwise it is a range that one of the three columns must fall in.
        If Not txtLawNoF.Text.Trim.Equals("") AndAlso Not txtLawNoT.Text.Trim.Equals("") AndAlso _
            txtLawNoT.Text.Trim = txtLawNoF.Text.Trim Then
            wc = " (l.sno=" & lawNoF & " or l.lawno=" & lawNoF & " or l.ruleno=" & lawNoF & " ) "
        Else
            ' With only From filled, the row matches when any of the three number columns is at
            ' least From.
            If txtLawNoF.Text.Trim <> "" Then
                wc = " (l.sno>=" & lawNoF & " or l.lawno>=" & lawNoF & " or l.ruleno>=" & lawNoF & " ) "
            End If
            ' With only To filled, each column is tested with <= To. With both filled and
            ' different, one column must lie inside the range: From 5 and To 10 keeps a row whose
            ' lawno is 7 even if its sno is 50.
            If txtLawNoT.Text.Trim <> "" Then
                wc = IIf(wc.Trim.Equals(""), " (l.sno<=" & lawNoT & " or l.lawno<=" & lawNoT & " or l.ruleno<=" & lawNoT & " ) ", _
                         " ((l.sno>=" & lawNoF & " and l.sno<=" & lawNoT & ") or (l.lawno>=" & lawNoF & " and l.lawno<=" & lawNoT & ") or (l.ruleno>=" & lawNoF & " and l.ruleno<=" & lawNoT & ") ) ")
            End If
        End If

        ' The range is ANDed onto the date condition, and each side is wrapped in parentheses so
        ' that the ORs inside stay grouped.
        If Not wc.Trim.Equals("") Then
            If wcNavTotal.Trim.Equals("") Then
                wcNavTotal = wc
            Else
                wcNavTotal = " (" & wcNavTotal & ") AND  (" & wc & " ) "
            End If
        End If

        ' A type condition is added only when exactly one of the two boxes is checked. When both
        ' or neither are checked, wc keeps its earlier value, and ANDing that same condition again
        ' does not change the result.
        If chkIsRegulation.Checked = chkIsLaw.Checked Then
        ElseIf chkIsLaw.Checked Then
            wc = " l.ISLAW<>0 "
        ElseIf chkIsRegulation.Checked Then
            wc = " l.ISREGULATION<>0 "
        End If

        If Not wc.Trim.Equals("") Then
            If wcNavTotal.Trim.Equals("") Then
                wcNavTotal = wc
            Else
                wcNavTotal = " (" & wcNavTotal & ") AND  (" & wc & " ) "
            End If
        End If
        ' wcCndNav is the filter without the cursor condition. It is the key for the count cache
        ' and the source of the total count, while wcNavTotal also carries the sno cursor.
        wcCndNav = wcNavTotal

        ' Next adds sno > current and prev adds sno < current, so the top-1 query below returns
        ' the neighbouring row.
        If a_navType.Equals("next") OrElse a_navType.Equals("prev") Then
            If v_lawSNO > 0 Then
                If wcNavTotal.Trim.Equals("") Then
                    wcNavTotal = " l.sno" & IIf(a_navType.Equals("next"), ">", "<") & v_lawSNO.ToString.Trim
                Else
                    wcNavTotal = " (" & wcNavTotal & ") AND  ( l.sno" & IIf(a_navType.Equals("next"), ">", "<") & v_lawSNO.ToString.Trim & " ) "
                End If
            End If
        End If
        ' With no current row yet, next and prev act as first.
        If v_lawSNO <= 0 AndAlso (a_navType.Equals("next") OrElse a_navType.Equals("prev")) Then
            a_navType = "first"
        End If

        wcCndGAD = ""
        wcIsPlanAccessMod = ""
        userName = getUserName.Trim.Replace("'", "''")
        Dim lteMod As String = ""
        wcCndUSER = ""
        ' A user id of -1 widens visibility to rows whose username belongs to any user sharing a
        ' group with the current user. Other users see only their own rows. Rows with recstate -1
        ' are hidden unless chkIsDeletedShow is checked, which instead also admits rows deleted by
        ' those users.
        If CDbl(getUserId) = -1 Then
            wcCndUSER = "  username in (select usrname from NORVEVIAUser where id in (select f_aipuserid from NORVEVIAUser_Group where f_aipgroupid in (select f_aipgroupid from NORVEVIAUser_Group where f_aipuserid=" & g_UserCurr.UserId.ToString.Trim & "))) "
            wcCndUSER = wcCndUSER & IIf(chkIsDeletedShow.Checked, " or username_deleter in (select usrname from NORVEVIAUser where id in (select f_aipuserid from NORVEVIAUser_Group where f_aipgroupid in (select f_aipgroupid from NORVEVIAUser_Group where f_aipuserid=" & g_UserCurr.UserId.ToString.Trim & "))) ", " and  recstate<>-1 ")
            wcCndUSER = " and (" & wcCndUSER & ") "
            ' lteMod is filled only when chkIsShowActivrPlanApproved is checked. It limits the
            ' user condition to the current plan.
            lteMod = IIf(chkIsShowActivrPlanApproved.Checked, wcCndUSER & " and f_lwplanid=" & Me.getPlanCurrID, "")
        Else
            wcCndUSER = "  username = '" & userName
            wcCndUSER = wcCndUSER & IIf(chkIsDeletedShow.Checked, "' or username_deleter = '" & userName & "' ", "' and  recstate<>-1 ")
            wcCndUSER = " and (" & wcCndUSER & ") "
            ' An empty user name skips the username test but still applies the recstate filter
            ' unless deleted rows are shown.
            lteMod = IIf(chkIsShowActivrPlanApproved.Checked, _
                           IIf(userName.Equals(""), _
                               IIf(chkIsDeletedShow.Checked, "", " and  recstate<>-1  "), _
                               wcCndUSER) & _
                        " and f_lwplanid=" & Me.getPlanCurrID, "")
        End If
        ' Without an active-plan restriction, scope falls back to every plan under the user's
        ' first-level plans. If getPlanDomainWCForce returns nothing, wcIsPlanAccessMod stays
        ' empty and no user or plan condition applies.
        If lteMod.Trim.Equals("") Then
            wcIsPlanAccessMod = getPlanDomainWCForce()
            If Not wcIsPlanAccessMod.Trim.Equals("") Then
                If CDbl(getUserId) = -1 Then
                    wcIsPlanAccessMod = " and (username in (select usrname from NORVEVIAUser where id in (select f_aipuserid from NORVEVIAUser_Group where f_aipgroupid in (select f_aipgroupid from NORVEVIAUser_Group where f_aipuserid=" & g_UserCurr.UserId.ToString.Trim & ")))" & _
                    IIf(chkIsDeletedShow.Checked, " or username_deleter in (select usrname from NORVEVIAUser where id in (select f_aipuserid from NORVEVIAUser_Group where f_aipgroupid in (select f_aipgroupid from NORVEVIAUser_Group where f_aipuserid=" & g_UserCurr.UserId.ToString.Trim & ")))) ", "  and  recstate<>-1 ) ") & _
                    " and f_lwplanid in (" & wcIsPlanAccessMod & ") "
                Else
                    wcIsPlanAccessMod = IIf(userName.Equals(""), _
                               IIf(chkIsDeletedShow.Checked, "", " and  recstate<>-1  "), _
                               " and (username = '" & userName & _
                               IIf(chkIsDeletedShow.Checked, "' or username_deleter = '" & userName & "') ", "'  and  recstate<>-1 ) ")) & _
                    " and f_lwplanid in (" & wcIsPlanAccessMod & ") "
                End If
                ' The system-candidate condition keeps laws that are indexed by keywords belonging
                ' to plans in the user's domain.
                If chkIsSystemCondidatedApproved.Checked Then
                    wcCndGAD = " l.id in (select distinct f_lwlawid from lwlawindex where f_lwkeywordid in (select f_lwkeywordid from MMKeyword where f_lwplanid in (" & getPlanDomainWCForce() & ") ))  "
                End If
            End If
        Else
            ' With the active plan chosen, both the access condition and the keyword candidate
            ' condition are tied to getPlanCurrID.
            wcIsPlanAccessMod = lteMod
            If chkIsSystemCondidatedApproved.Checked Then
                wcCndGAD = " l.id in (select distinct f_lwlawid from lwlawindex where f_lwkeywordid in (select f_lwkeywordid from MMKeyword where f_lwplanid=" & getPlanCurrID() & ")) "
            End If
        End If
        wcLawLocal = ""

        ' Option 1 runs when only chkSearchInNotPlans is checked. It keeps laws with no section
        ' linked through lwlawplan, scoped to the current plan or to the domain plans when either
        ' applies. A candidate condition narrows this further with AND.
        If chkSearchInNotPlans.Checked AndAlso Not chkSearchInPlans.Checked Then 'قوانین فهرستی نشده
            If wcCndGAD.Trim.Equals("") Then
                wcLawLocal = " not l.id in (select distinct F_LWLAWID from lwsection where id in (select f_lwlawsecid from lwlawplan  " & IIf(chkIsShowActivrPlanApproved.Checked, " where f_lwplanid =" & getPlanCurrID, IIf(getPlanDomainWCForce().Trim.Equals(""), "", " where f_lwplanid in(" & getPlanDomainWCForce() & ") ")) & " )) "
            Else
                wcLawLocal = " ( not l.id in (select distinct F_LWLAWID from lwsection where id in (select f_lwlawsecid from lwlawplan  " & IIf(chkIsShowActivrPlanApproved.Checked, " where f_lwplanid =" & getPlanCurrID, IIf(getPlanDomainWCForce().Trim.Equals(""), "", " where f_lwplanid in(" & getPlanDomainWCForce() & ") ")) & " ))  AND " & wcCndGAD & ") "
            End If
            ' The empty Then branch skips both count queries when the filter, branch, checkboxes
            ' and plan scope all match the previous call. In that case txtRecCount and txtRecNo
            ' keep their values.
            If v_lastWCTotal.Trim.Equals(wcCndNav.Trim) AndAlso
                v_lastOPT = 1 AndAlso v_lastSysCondid = chkIsSystemCondidatedApproved.Checked AndAlso
                v_lastIsActivePlan = chkIsShowActivrPlanApproved.Checked AndAlso
                v_wcPlanForce.Trim.Equals(wcLawLocal.Trim) Then
            Else
                v_lastSysCondid = chkIsSystemCondidatedApproved.Checked
                v_lastIsActivePlan = chkIsShowActivrPlanApproved.Checked
                v_lastWCTotal = wcCndNav
                v_wcPlanForce = wcLawLocal
                txtRecCount.Text = getDT(" select count(*) from lwlaw l where " & wcLawLocal & IIf(v_lastWCTotal.Trim.Equals(""), "", " AND ") & v_lastWCTotal, currMethName & ".getRowCount1").Rows(0).Item(0).ToString.Trim
                ' This counts the rows that pass the filter plus the cursor condition, which is
                ' the number of rows strictly after the current one (next) or before it (prev).
                Dim rc1NavCnt As Integer = CInt(getDT(" select count(*) from lwlaw l where  " & wcLawLocal & IIf(wcNavTotal.Trim.Equals(""), "", " AND ") & wcNavTotal, currMethName & "." & a_navType & ".navCNT1").Rows(0).Item(0))
                ' Example: with 10 matching rows and the cursor at position 4, six rows have a
                ' larger sno, so next gives 10 - 6 + 1 = 5. For prev, three rows lie below, so
                ' prev gives position 3.
                If a_navType.Equals("next") Then
                    txtRecNo.Text = CDbl(Val(txtRecCount.Text) - rc1NavCnt + 1)
                ElseIf a_navType.Equals("prev") Then
                    txtRecNo.Text = rc1NavCnt
                End If
                System.Windows.Forms.Application.DoEvents()
            End If
            ' TOP 1 with ascending sno gives the first or next row, and descending gives the last
            ' or previous row.
            rdt1 = getDT(" select top 1 l.id,l.approverdesc apcaption,l.sno, l.LAWNO,l.ruleno,l.APPROVEDATELast APPROVEDATE,l.caption,isnull(l.F_CMBASETABLEID_LASTSTATUS,0) lawstatus from lwlaw l where " & _
                         wcLawLocal & IIf(wcNavTotal.Trim.Equals(""), "", " AND ") & _
                         wcNavTotal & " order by l.sno " & _
                         IIf(a_navType.Equals("next") OrElse a_navType.Equals("first"), " ASC ", " DESC "), currMethName & "." & a_navType & "1")
            v_lastOPT = 1
        ElseIf Not chkSearchInNotPlans.Checked AndAlso (chkSearchInPlans.Checked OrElse chkIsShowActivrPlanApproved.Checked) Then  'قوانین فهرستی شده
            ' Option 2 runs when chkSearchInNotPlans is off and either plan box is on. It keeps
            ' laws that have a section linked to a plan. The access condition is placed in the
            ' join text before WHERE, and a candidate condition widens the set with OR instead of
            ' narrowing it.
            If wcCndGAD.Trim.Equals("") Then
                wcLawLocal = "  l.id in (select distinct F_LWLAWID from lwsection ls left join lwlawplan lp on lp.f_lwlawsecid=ls.ID   " & wcIsPlanAccessMod & " where not lp.id is null ) "
            Else
                wcLawLocal = " (l.id in (select distinct F_LWLAWID from lwsection ls left join lwlawplan lp on lp.f_lwlawsecid=ls.ID   " & wcIsPlanAccessMod & " where not lp.id is null ) OR " & wcCndGAD & ") "
            End If
            ' Unlike option 1, this cache key compares v_wcPlanForce against the access condition
            ' rather than against the whole law-scope clause.
            If v_lastWCTotal.Trim.Equals(wcCndNav.Trim) AndAlso
                v_lastOPT = 2 AndAlso v_lastSysCondid = chkIsSystemCondidatedApproved.Checked AndAlso v_lastIsActivePlan = chkIsShowActivrPlanApproved.Checked AndAlso
                v_wcPlanForce.Trim.Equals(wcIsPlanAccessMod.Trim) Then
            Else
                v_lastSysCondid = chkIsSystemCondidatedApproved.Checked
                v_lastIsActivePlan = chkIsShowActivrPlanApproved.Checked
                v_lastWCTotal = wcCndNav
                v_wcPlanForce = wcIsPlanAccessMod
                txtRecCount.Text = getDT(" select count(*) from lwlaw l  where " & wcLawLocal & IIf(v_lastWCTotal.Trim.Equals(""), "", " AND ") & v_lastWCTotal, currMethName & ".getRowCount2").Rows(0).Item(0).ToString.Trim
                Dim rc1NavCnt As Integer = CInt(getDT(" select count(*) from lwlaw l  where " & wcLawLocal & IIf(wcNavTotal.Trim.Equals(""), "", " AND ") & wcNavTotal, currMethName & "." & a_navType & ".navCNT2").Rows(0).Item(0))
                If a_navType.Equals("next") Then
                    txtRecNo.Text = CDbl(Val(txtRecCount.Text) - rc1NavCnt + 1)
                ElseIf a_navType.Equals("prev") Then
                    txtRecNo.Text = rc1NavCnt
                End If
                System.Windows.Forms.Application.DoEvents()
            End If
            rdt1 = getDT(" select  top 1 l.id,l.approverdesc apcaption,l.sno, l.LAWNO,l.ruleno,l.APPROVEDATELast APPROVEDATE,l.caption,isnull(l.F_CMBASETABLEID_LASTSTATUS,0) lawstatus from lwlaw l  where " & _
                     wcLawLocal & IIf(wcNavTotal.Trim.Equals(""), "", " AND ") & _
                     wcNavTotal & " order by l.sno " & _
                     IIf(a_navType.Equals("next") OrElse a_navType.Equals("first"), " ASC ", " DESC "), currMethName & "." & a_navType & "2")
            v_lastOPT = 2
        Else
            ' Option 3 applies no plan-link test, so here the candidate condition is ANDed
            ' straight into both the cursor filter and the cache key.
            If chkIsSystemCondidatedApproved.Checked Then
                wcCndGAD = " l.id in (select distinct f_lwlawid from lwlawindex where f_lwkeywordid in (select f_lwkeywordid from MMKeyword where f_lwplanid=" & getPlanCurrID() & ")) "
                If wcNavTotal.Trim.Equals("") Then
                    wcNavTotal = wcCndGAD
                Else
                    wcNavTotal = wcCndGAD & " AND (" & wcNavTotal & ") "
                End If
                If wcCndNav.Trim.Trim.Equals("") Then
                    wcCndNav = wcCndGAD
                Else
                    wcCndNav = wcCndNav & " AND " & wcCndGAD
                End If
            End If

            ' The plan-scope string is not part of this cache key. Changing only the user's plans
            ' therefore does not force a recount in this branch.
            If v_lastWCTotal.Trim.Equals(wcCndNav.Trim) AndAlso
                v_lastOPT = 3 AndAlso v_lastSysCondid = chkIsSystemCondidatedApproved.Checked AndAlso
                v_lastIsActivePlan = chkIsShowActivrPlanApproved.Checked Then
            Else
                v_lastSysCondid = chkIsSystemCondidatedApproved.Checked
                v_lastIsActivePlan = chkIsShowActivrPlanApproved.Checked
                v_lastWCTotal = wcCndNav
                ' This branch has no law-scope prefix, so WHERE is added only when some filter
                ' text exists.
                txtRecCount.Text = getDT(" select count(*) from lwlaw l " & IIf(v_lastWCTotal.Trim.Equals(""), "", " where ") & v_lastWCTotal, currMethName & ".getRowCount3").Rows(0).Item(0).ToString.Trim
                Dim rc1NavCnt As Integer = CInt(getDT(" select count(*) from lwlaw l " & IIf(wcNavTotal.Trim.Equals(""), "", " where ") & wcNavTotal, currMethName & "." & a_navType & ".navCNT3").Rows(0).Item(0))
                If a_navType.Equals("next") Then
                    txtRecNo.Text = CDbl(Val(txtRecCount.Text) - rc1NavCnt + 1)
                ElseIf a_navType.Equals("prev") Then
                    txtRecNo.Text = rc1NavCnt
                End If
                System.Windows.Forms.Application.DoEvents()
            End If
            rdt1 = getDT(" select top 1 l.id,l.approverdesc apcaption,l.sno, l.LAWNO,l.ruleno,l.APPROVEDATELast APPROVEDATE,l.caption,isnull(l.F_CMBASETABLEID_LASTSTATUS,0) lawstatus from lwlaw l " & _
                         IIf(wcNavTotal.Trim.Equals(""), "", " where ") & wcNavTotal & " order by l.sno " & _
                         IIf(a_navType.Equals("next") OrElse a_navType.Equals("first"), " ASC ", " DESC "), currMethName & "." & a_navType & "3")
            v_lastOPT = 3
        End If

        ' First and last set the position directly, since they have no cursor count.
        If a_navType.Equals("first") Then
            txtRecNo.Text = "1"
        ElseIf a_navType.Equals("last") Then
            txtRecNo.Text = txtRecCount.Text
        End If
        ' The cursor moves only when a row is found. On failure it stays on the current row, so
        ' pressing next again at the end keeps showing the same message.
        If rdt1.Rows.Count = 1 Then
            v_lawSNO = CLng(rdt1.Rows(0).Item("sno"))
            v_lawID = CLng(rdt1.Rows(0).Item("id"))
        Else
            ' The default message applies to first and last with no matches. Next and prev get
            ' their own messages for running off either end.
            Dim msg As String = "مصوبه اي با شرايط مورد نظر وجود ندارد"
            If a_navType.Equals("next") Then
                msg = " آخرين مصوبه "
            ElseIf a_navType.Equals("prev") Then
                msg = " اولين مصوبه "
            End If
            MsgBox(msg, MsgBoxStyle.Critical, "مصوبه اي براي نمايش پيدا نشد")
            Exit Sub
        End If
        'txtApprovedBaseInfo
        res = "تاريخ تصويب:" & IIf(sd(rdt1.Rows(0).Item("APPROVEDATE")).ToString.Trim.Equals(""), " (خالي) ", sd(rdt1.Rows(0).Item("APPROVEDATE")).ToString.Trim)
        ' When LAWNO is empty, the ruleno value is shown in its place.
        res = res & " مرجع تصويب: " & IIf(sd(rdt1.Rows(0).Item("apcaption")).ToString.Trim.Equals(""), " (خالي) ", sd(rdt1.Rows(0).Item("apcaption")).ToString.Trim) & vbCrLf
        res = res & " ش ش نهاد: " & IIf(sd(rdt1.Rows(0).Item("LAWNO")).ToString.Trim.Equals(""), sd(rdt1.Rows(0).Item("ruleno")).ToString.Trim, sd(rdt1.Rows(0).Item("LAWNO")).ToString.Trim)
        res = res & " شماره مصوبه: " & sd(rdt1.Rows(0).Item("sno")).ToString.Trim
        Me.txtApprovedBaseInfo.Text = res
        txtApproved.Text = sd(rdt1.Rows(0).Item("caption")).ToString.Trim & vbCrLf

        ' The whole DataRow is kept in the Tag, so other handlers can read the shown record
        ' without a new query.
        txtApproved.Tag = rdt1.Rows(0)
        System.Windows.Forms.Application.DoEvents()
        ' Clearing v_nodeSelectedLates drops any node selection left over from the previous law
        ' before its text loads.
        v_nodeSelectedLates = Nothing
        fetchLawText(rdt1.Rows(0).Item("id"))
    End Sub
    ''' <summary>
    ''' The function splits the user's first-level plan ids on commas, skips blanks, and ORs one
    ''' hierarchy prefix test per id. For "3,7" it yields hierarchy like ',3,%' OR hierarchy like
    ''' ',7,%'. By default it wraps that in a "select id from lwPlan" subquery for use with IN.
    ''' a_ishierarchyWC returns the bare predicate, and a_prefHirerachy adds a table alias before
    ''' the column. With no ids it returns an empty string.
    ''' </summary>
    Private Function getPlanDomainWCForce(Optional ByVal a_ishierarchyWC As Boolean = False,
                                          Optional a_prefHirerachy As String = "") As String
        Dim res As String = ""
        Dim s As String = NORVEVIAUserCurr.AccessPlanIDs_FirstLevel
        If Not s.Trim.Equals("") Then
            Dim pa1() As String = Split(s, ",")
            For Each planid As String In pa1
                If planid.Trim.Equals("") Then
                    Continue For
                End If
                If res.Trim.Equals("") Then
                    res = " " & a_prefHirerachy & "hierarchy like '," & planid.Trim & ",%' "
                Else
                    res = res & " OR " & a_prefHirerachy & "hierarchy like '," & planid.Trim & ",%' "
                End If
            Next
        End If
        If Not res.Trim.Equals("") Then
            If a_ishierarchyWC Then
                Return res
            Else
                res = "select id from lwPlan  where " & res
                Return res
            End If
        End If
        Return res
    End Function
    ''' <summary>
    ''' Menu filter states are saved first, then the browser is cleared, and the text is loaded only
    ''' when chkIsMatnShow is checked. Any failure is reported through showErrorMSG, and the wait
    ''' cursor is reset afterwards in either case.
    ''' </summary>
    Private Sub fetchLawText(ByVal a_lawId As Decimal)
        waitCursor(Me)
        Try
            ' Each menu check state is stored as "1" or "0" under the Tanghih application key. The
            ' section name joins v_callerName with the user name, so each user keeps separate
            ' settings.
            SaveSetting("Tanghih", v_callerName & g_UserCurr.usrname, mnuPlanDetailFilter_Advar.Name, IIf(mnuPlanDetailFilter_Advar.Checked, "1", "0"))
            SaveSetting("Tanghih", v_callerName & g_UserCurr.usrname, mnuPlanDetailFilter_Mojri.Name, IIf(mnuPlanDetailFilter_Mojri.Checked, "1", "0"))
            SaveSetting("Tanghih", v_callerName & g_UserCurr.usrname, mnuPlanDetailFilter_mygroup.Name, IIf(mnuPlanDetailFilter_mygroup.Checked, "1", "0"))
            SaveSetting("Tanghih", v_callerName & g_UserCurr.usrname, mnuPlanDetailFilter_Nezarat.Name, IIf(mnuPlanDetailFilter_Nezarat.Checked, "1", "0"))
            SaveSetting("Tanghih", v_callerName & g_UserCurr.usrname, mnuPlanDetailFilter_OtherCode.Name, IIf(mnuPlanDetailFilter_OtherCode.Checked, "1", "0"))
            SaveSetting("Tanghih", v_callerName & g_UserCurr.usrname, mnuPlanDetailFilter_time.Name, IIf(mnuPlanDetailFilter_time.Checked, "1", "0"))
            SaveSetting("Tanghih", v_callerName & g_UserCurr.usrname, mnuPlanDetailFilter_username.Name, IIf(mnuPlanDetailFilter_username.Checked, "1", "0"))
            Dim rdt1 As DataTable
            Dim res As String

            ' Clearing the browser first means the previous law's text is not left on screen when
            ' the body is hidden or loading fails.
            DisplayHtml("", wb1)

            ' The body HTML is highlighted with the current plan's keywords before it is
            ' displayed.
            If chkIsMatnShow.Checked Then

                rdt1 = NORVEVIATanghihCommon.getKeywordDT(getPlanCurrID().Trim)

                res = getBodyContentHTML(a_lawId)
                res = applyHighlightAll(res, rdt1)
                DisplayHtml(res, wb1, False)
            End If

        Catch ex As Exception
            showErrorMSG(ex, "خطا در نمايش متن و اطلاعات مرتبط آن")
        End Try
        defCursor(Me)
    End Sub
End Class
