Partial Public Class frmNORVEVIAApprovedManagement
    Inherits System.Windows.Forms.Form

    Private Sub search(ByVal a_navType As String)

        ' The wait cursor set here is put back by DefCursor on both ways out of this method: the
        ' not-found exit and the normal end.
        Call mdlDB.WaitCursor(Me)

        ' vl_lc is a label for the method. Each getDT call passes it with its own suffix, such as
        ' ".getRowCount1" or "next.navCNT2", so every query gets a distinct name.
        Dim vl_lc As String = v_callerName & "frmNORVEVIAApprovedManagement.search"
        Dim vl_dt As DataTable

        Dim vl_wcTotal As String = ""
        Dim vl_wcApp As String = ""
        Dim vl_wcLetter As String = ""
        ' The letter filter is used only when the combo is visible, bound and has a selection. The
        ' subqueries go from the chosen plan letter to lwlawplan rows, then to their sections,
        ' then to the laws that own those sections.
        If Me.cmbLetter.Visible AndAlso Me.cmbLetter.DataSource IsNot Nothing AndAlso Me.cmbLetter.SelectedItem IsNot Nothing AndAlso Me.cmbLetter.SelectedIndex > -1 Then
            ' With chkIsNotLetter checked, the same subquery is negated. The result is the laws
            ' that have no section tied to the chosen letter.
            If Me.chkIsNotLetter.Checked Then
                vl_wcLetter = "  not l.id in (select  f_lwlawid " & _
                                    "from lwsectionf " & _
                                    "where " & _
                                    " id in (select f_lwlawsecid from lwlawplan where id in (select f_lwlawplanid from lwlawplan_planletter where f_lwplanletterid=" & cmbLetter.SelectedValue.ToString.Trim & ") ) " & _
                                    ")  "
            Else
                vl_wcLetter = "  l.id in (select  f_lwlawid " & _
                                    "from lwsectionf " & _
                                    "where " & _
                                    "id in (select f_lwlawsecid from lwlawplan where id in (select f_lwlawplanid from lwlawplan_planletter where f_lwplanletterid=" & cmbLetter.SelectedValue.ToString.Trim & ") ) " & _
                                    ")  "
            End If
        End If

        ' Dates are compared with APPROVEDATELast as quoted text, just as typed. Single quotes are
        ' doubled so that a stray quote cannot end the literal.
        If Not Me.txtDateF.Text.Trim.Equals("") Then
            vl_wcApp = " l.APPROVEDATELast>='" & Me.txtDateF.Text.Trim.Replace("'", "''") & "' "
        End If
        If Not Me.txtDateTo.Text.Trim.Equals("") Then
            vl_wcApp = IIf(vl_wcApp.Trim.Equals(""), "", vl_wcApp & " AND ") & " l.APPROVEDATELast<='" & Me.txtDateTo.Text.Trim.Replace("'", "''") & "' "
        End If
        ' The date clause becomes the start of the combined filter, and vl_wcApp is cleared so it
        ' can hold the number clause next.
        vl_wcTotal = vl_wcApp
        vl_wcApp = ""

        ' When From and To hold the same text, the value must equal sno, lawno or ruleno. Val
        ' takes the leading number, so "12abc" matches 12, and text with no number gives 0.
        If Not Me.txtLawNoF.Text.Trim.Equals("") AndAlso Not Me.txtLawNoT.Text.Trim.Equals("") AndAlso Me.txtLawNoT.Text.Trim.Equals(Me.txtLawNoF.Text.Trim) Then
            vl_wcApp = " (l.sno=" & Val(Me.txtLawNoF.Text.Trim) & _
                                    " or l.lawno=" & Val(Me.txtLawNoF.Text.Trim) & _
                                               " or l.ruleno=" & Val(Me.txtLawNoF.Text.Trim) & _
                                               " ) "
        Else
            ' The From and To boxes can be used alone. From only gives a lower bound on any of the
            ' three columns, and To only gives an upper bound.
            If Not Me.txtLawNoF.Text.Trim.Equals("") Then
                vl_wcApp = " (l.sno>=" & Val(Me.txtLawNoF.Text.Trim) & _
                                    " or l.lawno>=" & Val(Me.txtLawNoF.Text.Trim) & _
                                               " or l.ruleno>=" & Val(Me.txtLawNoF.Text.Trim) & _
                                               " ) "
            End If
            If Not Me.txtLawNoT.Text.Trim.Equals("") Then
                ' With both bounds, each column is tested against its own range. For example, From
                ' 5 and To 9 accept a row whose sno is 7 even if its lawno is 200.
                If Not vl_wcApp.Trim.Equals("") Then
                    vl_wcApp = " ((l.sno>=" & Val(Me.txtLawNoF.Text.Trim) & " and l.sno<=" & Val(Me.txtLawNoT.Text.Trim) & ")" & _
                                        " or (l.lawno>=" & Val(Me.txtLawNoF.Text.Trim) & " and l.lawno<=" & Val(Me.txtLawNoT.Text.Trim) & ")" & _
                                                   " or (l.ruleno>=" & Val(Me.txtLawNoF.Text.Trim) & " and l.ruleno<=" & Val(Me.txtLawNoT.Text.Trim) & ")" & _
                                                   " ) "
                Else
                    vl_wcApp = " (l.sno<=" & Val(Me.txtLawNoT.Text.Trim) & _
                                        " or l.lawno<=" & Val(Me.txtLawNoT.Text.Trim) & _
                                                   " or l.ruleno<=" & Val(Me.txtLawNoT.Text.Trim) & _
                                                   " ) "
                End If
            End If
        End If
        ' Each side is wrapped in parentheses before the AND, so the OR terms inside the number
        ' clause cannot join the date clause.
        If Not vl_wcApp.Trim.Equals("") Then

            If vl_wcTotal.Trim.Equals("") Then
                vl_wcTotal = vl_wcApp
            Else
                vl_wcTotal = " (" & vl_wcTotal & ") AND  (" & vl_wcApp & " ) "
            End If

        End If
        vl_wcApp = ""

        ' The three type boxes act as one filter. When all three are checked, or none is, no type
        ' is forced and only vp_approverFilter applies, which may be empty.
        If Me.chkIsLaw.Checked = Me.chkIsRegulation.Checked AndAlso _
            Me.chkIsCongress.Checked = Me.chkIsRegulation.Checked Then
            vl_wcApp = vp_approverFilter
        ElseIf Me.chkIsLaw.Checked AndAlso Me.chkIsRegulation.Checked Then
            ' vp_approverFilter is appended only in the branches that include ISLAW. The
            ' regulation-only, congress-only and congress+regulation branches do not use it.
            vl_wcApp = " (l.ISLAW<>0 or l.ISREGULATION<>0  " & IIf(vp_approverFilter.Trim.Equals("") = True, ") ", " AND " & vp_approverFilter & " ) ")
        ElseIf chkIsCongress.Checked AndAlso chkIsRegulation.Checked Then
            vl_wcApp = " (l.ISREGULATION<>0 or l.ISCONGRESS<>0) "
        ElseIf chkIsLaw.Checked AndAlso chkIsCongress.Checked Then
            vl_wcApp = " (l.ISLAW<>0 or l.ISCONGRESS<>0 " & IIf(vp_approverFilter.Trim.Equals("") = True, ") ", " AND " & vp_approverFilter & " ) ")
        ElseIf Me.chkIsLaw.Checked Then
            vl_wcApp = " ( l.ISLAW<>0 " & IIf(vp_approverFilter.Trim.Equals("") = True, ") ", " AND " & vp_approverFilter & " ) ")
        ElseIf Me.chkIsRegulation.Checked Then
            vl_wcApp = " l.ISREGULATION<>0 "
        ElseIf chkIsCongress.Checked Then
            vl_wcApp = " l.ISCONGRESS<>0 "
        End If

        If Not vl_wcApp.Trim.Equals("") Then

            If vl_wcTotal.Trim.Equals("") Then
                vl_wcTotal = vl_wcApp
            Else
                vl_wcTotal = " (" & vl_wcTotal & ") AND  (" & vl_wcApp & " ) "
            End If

        End If

        ' The letter clause is ANDed last, after the date, number and type clauses.
        If Not vl_wcLetter.Trim.Equals("") Then

            If vl_wcTotal.Trim.Equals("") Then
                vl_wcTotal = vl_wcLetter
            Else
                vl_wcTotal = " (" & vl_wcTotal & ") AND  (" & vl_wcLetter & " ) "
            End If

        End If


        ' vl_navWC is the filter before the sno position clause is added. It stays the same while
        ' the user steps through records, so the cached counts stay valid.
        Dim vl_navWC As String = vl_wcTotal


        ' For "next" and "prev", only rows past the current sno are kept. "next" keeps rows with
        ' sno greater than v_lawSNO, and "prev" keeps rows with sno less than it. The ORDER BY
        ' below then picks the nearest one.
        If a_navType.Equals("next") OrElse a_navType.Equals("prev") Then
            If Me.v_lawSNO > 0 Then
                If vl_wcTotal.Trim.Equals("") Then
                    vl_wcTotal = " l.sno" & IIf(a_navType.Equals("next"), ">", "<") & v_lawSNO.ToString.Trim
                Else
                    vl_wcTotal = " (" & vl_wcTotal & ") AND  ( l.sno" & IIf(a_navType.Equals("next"), ">", "<") & v_lawSNO.ToString.Trim & " ) "
                End If
            End If

        End If


        ' With no current record there is nothing to step from. No sno clause was added, and the
        ' call runs as "first".
        If Me.v_lawSNO <= 0 AndAlso (a_navType.Equals("next") OrElse a_navType.Equals("prev")) Then

            a_navType = "first"

        End If

        Dim vl_whereForcedByWorkingCheckBox As String = ""
        Dim vl_whereForcedBySystemCondidated As String = ""
        Dim userNameSys As String = Me.getUserName.Trim.Replace("'", "''")
        Dim vl_whereForcedByPlan As String = ""
        Dim vl_userFilter As String = ""
        ' A user id of -1 selects group mode. The username tests then use the list built by
        ' g_UserCurr.UserNameListSameGroupWC in place of one quoted name.
        If getUserId() = -1 Then

            ' With chkIsNotUser checked, the clause excludes sections that have a lwlawplan row
            ' for these users. Without it, the clause keeps rows owned by them.
            If Me.chkIsNotUser.Checked Then
                vl_userFilter = "  not f_lwlawsecid in (select f_lwlawsecid from lwlawplan where " & _
                                                                " username in (" & mdlDB.g_UserCurr.UserNameListSameGroupWC("usrname", True, True) & ")  " & IIf(Me.chkIsDeletedShow.Checked = True, _
                                                               "   or   username_deleter in (" & mdlDB.g_UserCurr.UserNameListSameGroupWC("usrname", True, True) & ") )  ", _
                                                                                                                                           " and  recstate<>-1 ) ")
            Else
                ' With chkIsDeletedShow checked, rows that these users deleted are also accepted.
                ' Otherwise, the recstate<>-1 test drops deleted rows.
                vl_userFilter = "   username in (" & mdlDB.g_UserCurr.UserNameListSameGroupWC("usrname", True, True) & ") " & _
                                IIf(Me.chkIsDeletedShow.Checked = True, _
                                    "   or   username_deleter in (" & mdlDB.g_UserCurr.UserNameListSameGroupWC("usrname", True, True) & ")   ", " and  recstate<>-1 ")

            End If
            ' The user clause is wrapped as " and (...)", so it can be appended directly to
            ' another condition.
            vl_userFilter = " and (" & vl_userFilter & ") "

            ' The active-plan box ties rows to getPlanCurrID plus the user clause. When the box is
            ' off, this string stays empty, and the plan-domain path below is used instead.
            vl_whereForcedByWorkingCheckBox = IIf(Me.chkIsShowActivrPlanApproved.Checked = True, _
                                                  " and f_lwplanid=" & getPlanCurrID() & vl_userFilter, "")

        Else
            If Me.chkIsNotUser.Checked Then
                vl_userFilter = "  not f_lwlawsecid in (select f_lwlawsecid from lwlawplan where " & _
                                                        " username = '" & userNameSys & IIf(Me.chkIsDeletedShow.Checked = True, _
                                                        "'  or   username_deleter = '" & userNameSys & "' )  ", "'  and  recstate<>-1 ) ")
            Else
                ' In single-user mode, an empty user name gives no user clause at all. The wrap
                ' below is then skipped, so no empty " and ()" is produced.
                If Not userNameSys.Trim.Equals("") Then
                    vl_userFilter = "   username = '" & userNameSys & IIf(Me.chkIsDeletedShow.Checked = True, _
                                                           "'  or   username_deleter = '" & userNameSys & "'  ", "'  and  recstate<>-1  ")
                End If
            End If

            If Not vl_userFilter.Trim.Equals("") Then
                vl_userFilter = " and (" & vl_userFilter & ") "
            End If

            ' With the active plan on and no user name, only the recstate rule is added, and with
            ' deleted rows shown nothing is added. This matches the empty-name case above.
            vl_whereForcedByWorkingCheckBox = IIf(Me.chkIsShowActivrPlanApproved.Checked = True, _
                                                  " and f_lwplanid=" & getPlanCurrID() & IIf(userNameSys.Trim.Equals(""), IIf(Me.chkIsDeletedShow.Checked, "", " and  recstate<>-1  "), vl_userFilter), "")
        End If

        If vl_whereForcedByWorkingCheckBox.Trim.Equals("") Then
            ' getPlanDomainWCForce(False, "") returns "select id from lwPlan where ..." built from
            ' the user's first-level plans, or "" when there are none. With "", no plan clause and
            ' no keyword candidates are set.
            vl_whereForcedByPlan = getPlanDomainWCForce(False, "")
            If Not vl_whereForcedByPlan.Trim.Equals("") Then
                If getUserId() = -1 Then
                    If Me.chkIsNotUser.Checked Then
                        vl_userFilter = "  not f_lwlawsecid in (select f_lwlawsecid from lwlawplan where " & _
                                                                " username in (" & mdlDB.g_UserCurr.UserNameListSameGroupWC("usrname", True, True) & ")  " & IIf(Me.chkIsDeletedShow.Checked = True, _
                                                               "   or   username_deleter in (" & mdlDB.g_UserCurr.UserNameListSameGroupWC("usrname", True, True) & ") )  ", _
                                                                                                                                           " and  recstate<>-1 ) ")
                    Else
                        vl_userFilter = "   username in (" & mdlDB.g_UserCurr.UserNameListSameGroupWC("usrname", True, True) & ") " & _
                                        IIf(Me.chkIsDeletedShow.Checked = True, _
                                            "   or   username_deleter in (" & mdlDB.g_UserCurr.UserNameListSameGroupWC("usrname", True, True) & ") ", " and  recstate<>-1  ")

                    End If
                    vl_userFilter = " and (" & vl_userFilter & ") "
                    ' The result is " and f_lwplanid in (...) " followed by the user clause. Mode
                    ' 2 uses it as extra text in a join's ON condition.
                    vl_whereForcedByPlan = " and f_lwplanid in (" & vl_whereForcedByPlan & ") " & vl_userFilter
                Else

                    If Me.chkIsNotUser.Checked Then
                        vl_userFilter = "  not f_lwlawsecid in (select f_lwlawsecid from lwlawplan where " & _
                                                                " username = '" & userNameSys & IIf(Me.chkIsDeletedShow.Checked = True, _
                                                                "'  or   username_deleter = '" & userNameSys & "' ) ", "'  and  recstate<>-1 ) ")
                    Else
                        vl_userFilter = "   username = '" & userNameSys & IIf(Me.chkIsDeletedShow.Checked = True, _
                                                               "'  or   username_deleter = '" & userNameSys & "'  ", "'  and  recstate<>-1  ")
                    End If

                    vl_userFilter = " and (" & vl_userFilter & ") "

                    vl_whereForcedByPlan = " and f_lwplanid in (" & vl_whereForcedByPlan & ") " & _
                        IIf(userNameSys.Trim.Equals(""), IIf(Me.chkIsDeletedShow.Checked, "", " and  recstate<>-1  "), vl_userFilter)
                End If


                ' Keyword candidates are laws indexed under any keyword of any plan in the domain.
                ' They are built only on this path and on the active-plan path.
                If Me.chkIsSystemCondidatedApproved.Checked Then
                    vl_whereForcedBySystemCondidated = " l.id in (select distinct f_lwlawid from lwlawindex where f_lwkeywordid in (select f_lwkeywordid from MMKeyword where f_lwplanid in (" & getPlanDomainWCForce(False, "") & ") ))  "
                End If
            End If
        Else
            ' The active-plan clause is reused unchanged as the plan restriction. Candidates are
            ' then limited to keywords of the current plan.
            vl_whereForcedByPlan = vl_whereForcedByWorkingCheckBox
            If Me.chkIsSystemCondidatedApproved.Checked Then
                vl_whereForcedBySystemCondidated = " l.id in (select distinct f_lwlawid from lwlawindex where f_lwkeywordid in (select f_lwkeywordid from MMKeyword where f_lwplanid=" & getPlanCurrID() & ")) "
            End If
        End If


        Dim vl_whereForcedBySearchResults As String = ""
        ' Mode 1 applies when only "not in plans" is checked. It keeps laws that have no section
        ' linked through lwlawplan, within the active plan or the domain when one of them is set.
        If Me.chkSearchInNotPlans.Checked AndAlso (Me.chkSearchInPlans.Checked = False) Then


            If vl_whereForcedBySystemCondidated.Trim.Equals("") = True Then
                vl_whereForcedBySearchResults = " not l.id in (select distinct F_LWLAWID from lwsection where id in (select f_lwlawsecid from lwlawplan " & _
                IIf(Me.chkIsShowActivrPlanApproved.Checked = True, " where f_lwplanid =" & getPlanCurrID(), IIf(getPlanDomainWCForce(False, "").Trim.Equals(""), "", " where f_lwplanid in(" & getPlanDomainWCForce(False, "") & ") ")) & " )) "
            Else
                ' A candidate clause exists only when the active plan is on or the domain is
                ' non-empty. So this branch always has a plan id or a non-empty subquery after
                ' f_lwplanid.
                vl_whereForcedBySearchResults = " ( not l.id in (select distinct F_LWLAWID from lwsection where id in (select f_lwlawsecid from lwlawplan " & _
                " where f_lwplanid " & IIf(Me.chkIsShowActivrPlanApproved.Checked = True, " =" & getPlanCurrID(), " in(" & getPlanDomainWCForce(False, "") & ") ") & " ))  AND " & vl_whereForcedBySystemCondidated & ") "
            End If

            ' Counts are queried again only when something differs from the last call: the filter
            ' key, the mode, the candidate box, the active-plan box or the plan clause. Otherwise
            ' the previous count and record number stay as they were.
            If Not (Me.v_lastWCTotal.Trim.Equals(vl_navWC.Trim) AndAlso Me.v_lastOPT = 1 AndAlso Me.v_lastSysCondid = Me.chkIsSystemCondidatedApproved.Checked) OrElse Not (Me.v_lastIsActivePlan = Me.chkIsShowActivrPlanApproved.Checked) OrElse Not Me.v_wcPlanForce.Trim.Equals(vl_whereForcedBySearchResults.Trim) Then
                Me.v_lastSysCondid = Me.chkIsSystemCondidatedApproved.Checked
                Me.v_lastIsActivePlan = Me.chkIsShowActivrPlanApproved.Checked
                Me.v_lastWCTotal = vl_navWC
                Me.v_wcPlanForce = vl_whereForcedBySearchResults
                Me.txtRecCount.Text = mdlDB.getDT(" select count(*) from lwlaw l where " & vl_whereForcedBySearchResults & IIf(Me.v_lastWCTotal.Trim.Equals(""), "", " AND ") & Me.v_lastWCTotal, _
                                                  vl_lc & ".getRowCount1").Rows(0).Item(0).ToString.Trim

                ' The second count includes the sno position clause. For "next" with 10 in total
                ' and 7 above the current sno, the fetched record is number 10 - 7 + 1 = 4. For
                ' "prev", the count below the current sno is the position itself.
                Dim ll_val As Integer = mdlDB.getDT(" select count(*) from lwlaw l where  " & vl_whereForcedBySearchResults & IIf(vl_wcTotal.Trim.Equals(""), "", " AND ") & vl_wcTotal, vl_lc & "." & a_navType & ".navCNT1").Rows(0).Item(0)

                If a_navType.Equals("next") Then
                    Me.txtRecNo.Text = Val(Me.txtRecCount.Text) - ll_val + 1
                ElseIf a_navType.Equals("prev") Then
                    Me.txtRecNo.Text = ll_val
                End If
                ' DoEvents lets the count boxes repaint before the record query runs.
                Application.DoEvents()
            End If
            ' TOP 1 with ascending sno gives the nearest higher record for "next", or the lowest
            ' for "first". Descending order gives the nearest lower record for "prev", or the
            ' highest for "last". usy is 0 when the syncer column is null.
            vl_dt = mdlDB.getDT(" select top 1 l.id,l.approverdesc apcaption,l.sno, l.LAWNO,l.ruleno,l.APPROVEDATELast APPROVEDATE,l.caption,isnull(l.F_CMBASETABLEID_LASTSTATUS,0) lawstatus, isnull(l.f_aipuserid_syncer,0) usy from lwlaw l where " & _
                                    vl_whereForcedBySearchResults & IIf(vl_wcTotal.Trim.Equals(""), "", " AND ") & vl_wcTotal & " order by l.sno " & _
                                    IIf(a_navType.Equals("next") OrElse a_navType.Equals("first"), " ASC ", " DESC "), vl_lc & "." & a_navType & "1")
            Me.v_lastOPT = 1
        ElseIf Me.chkSearchInNotPlans.Checked = False AndAlso (Me.chkSearchInPlans.Checked OrElse Me.chkIsShowActivrPlanApproved.Checked) Then

            If vl_whereForcedBySystemCondidated.Trim.Equals("") = True Then
                ' vl_whereForcedByPlan begins with " and ", so it becomes part of the LEFT JOIN's
                ' ON condition. A link that fails it leaves lp.id null, and "not lp.id is null"
                ' then drops that section.
                vl_whereForcedBySearchResults = "  l.id in (select distinct F_LWLAWID from lwsection ls left join lwlawplan lp on lp.f_lwlawsecid=ls.ID   " & vl_whereForcedByPlan & _
                    " where not lp.id is null ) "
            Else

                ' Here the keyword candidates are ORed in, so indexed laws appear even when they
                ' have no linked section. In mode 1 the candidates are ANDed instead.
                vl_whereForcedBySearchResults = " (l.id in (select distinct F_LWLAWID from lwsection ls left join lwlawplan lp on lp.f_lwlawsecid=ls.ID   " & vl_whereForcedByPlan & _
                                   " where not lp.id is null ) OR " & vl_whereForcedBySystemCondidated & ") "
            End If

            ' In this mode v_wcPlanForce stores the plan/user clause, while mode 1 stores the full
            ' result clause. Because v_lastOPT is in both keys, the two kinds of value are never
            ' compared with each other.
            If Not (Me.v_lastWCTotal.Trim.Equals(vl_navWC.Trim) AndAlso Me.v_lastOPT = 2 AndAlso Me.v_lastSysCondid = Me.chkIsSystemCondidatedApproved.Checked AndAlso Me.v_lastIsActivePlan = Me.chkIsShowActivrPlanApproved.Checked) OrElse Not Me.v_wcPlanForce.Trim.Equals(vl_whereForcedByPlan.Trim) Then
                Me.v_lastSysCondid = Me.chkIsSystemCondidatedApproved.Checked
                Me.v_lastIsActivePlan = Me.chkIsShowActivrPlanApproved.Checked

                Me.v_lastWCTotal = vl_navWC
                Me.v_wcPlanForce = vl_whereForcedByPlan


                Me.txtRecCount.Text = mdlDB.getDT(" select count(*) from lwlaw l  where " & vl_whereForcedBySearchResults & IIf(Me.v_lastWCTotal.Trim.Equals(""), "", " AND ") & Me.v_lastWCTotal, _
                                                  vl_lc & ".getRowCount2").Rows(0).Item(0).ToString.Trim
                Dim ll_val As Integer = mdlDB.getDT(" select count(*) from lwlaw l  where " & vl_whereForcedBySearchResults & IIf(vl_wcTotal.Trim.Equals(""), "", " AND ") & vl_wcTotal, vl_lc & "." & a_navType & ".navCNT2").Rows(0).Item(0)
                If a_navType.Equals("next") Then
                    Me.txtRecNo.Text = Val(Me.txtRecCount.Text) - ll_val + 1
                ElseIf a_navType.Equals("prev") Then
                    Me.txtRecNo.Text = ll_val
                End If
                Application.DoEvents()
            End If

            vl_dt = mdlDB.getDT(" select  top 1 l.id,l.approverdesc apcaption,l.sno, l.LAWNO,l.ruleno,l.APPROVEDATELast APPROVEDATE,l.caption,isnull(l.F_CMBASETABLEID_LASTSTATUS,0) lawstatus , isnull(l.f_aipuserid_syncer,0) usy  from lwlaw l  where " & _
                                   vl_whereForcedBySearchResults & IIf(vl_wcTotal.Trim.Equals(""), "", " AND ") & vl_wcTotal & " order by l.sno " & _
                                    IIf(a_navType.Equals("next") OrElse a_navType.Equals("first"), " ASC ", " DESC "), vl_lc & "." & a_navType & "2")
            Me.v_lastOPT = 2

        Else
            ' The candidate clause is rebuilt here for the current plan only. It is added to both
            ' the fetch filter and the cache key, so switching it on forces a recount.
            If Me.chkIsSystemCondidatedApproved.Checked Then
                vl_whereForcedBySystemCondidated = " l.id in (select distinct f_lwlawid from lwlawindex where f_lwkeywordid in (select f_lwkeywordid from MMKeyword where f_lwplanid=" & getPlanCurrID() & ")) "
                If vl_wcTotal.Trim.Equals("") Then
                    vl_wcTotal = vl_whereForcedBySystemCondidated
                Else
                    vl_wcTotal = vl_whereForcedBySystemCondidated & " AND (" & vl_wcTotal & ") "
                End If
                If vl_navWC.Trim.Trim.Equals("") Then
                    vl_navWC = vl_whereForcedBySystemCondidated
                Else
                    vl_navWC = vl_navWC & " AND " & vl_whereForcedBySystemCondidated
                End If
            End If

            If Not (Me.v_lastWCTotal.Trim.Equals(vl_navWC.Trim) AndAlso Me.v_lastOPT = 3 AndAlso Me.v_lastSysCondid = Me.chkIsSystemCondidatedApproved.Checked) OrElse Not (Me.v_lastIsActivePlan = Me.chkIsShowActivrPlanApproved.Checked) Then
                Me.v_lastSysCondid = Me.chkIsSystemCondidatedApproved.Checked
                Me.v_lastIsActivePlan = Me.chkIsShowActivrPlanApproved.Checked
                Me.v_lastWCTotal = vl_navWC
                ' WHERE is added only when the key has content. With no filters, all lwlaw rows
                ' are counted.
                Me.txtRecCount.Text = mdlDB.getDT(" select count(*) from lwlaw l " & IIf(Me.v_lastWCTotal.Trim.Equals(""), "", " where ") & Me.v_lastWCTotal, _
                                                  vl_lc & ".getRowCount3").Rows(0).Item(0).ToString.Trim
                Dim ll_val As Integer = mdlDB.getDT(" select count(*) from lwlaw l " & IIf(vl_wcTotal.Trim.Equals(""), "", " where ") & vl_wcTotal, vl_lc & "." & a_navType & ".navCNT3").Rows(0).Item(0)
                If a_navType.Equals("next") Then
                    Me.txtRecNo.Text = Val(Me.txtRecCount.Text) - ll_val + 1
                ElseIf a_navType.Equals("prev") Then
                    Me.txtRecNo.Text = ll_val
                End If
                Application.DoEvents()
            End If

            vl_dt = mdlDB.getDT(" select top 1 l.id,l.approverdesc apcaption,l.sno, l.LAWNO,l.ruleno,l.APPROVEDATELast APPROVEDATE,l.caption,isnull(l.F_CMBASETABLEID_LASTSTATUS,0) lawstatus , isnull(l.f_aipuserid_syncer,0) usy from lwlaw l " & IIf(vl_wcTotal.Trim.Equals(""), "", " where ") & vl_wcTotal & " order by l.sno " & _
                                    IIf(a_navType.Equals("next") OrElse a_navType.Equals("first"), " ASC ", " DESC "), vl_lc & "." & a_navType & "3")
            Me.v_lastOPT = 3
        End If

        ' "first" and "last" need no position count. Their record number is 1 or the total.
        If a_navType.Equals("first") Then
            Me.txtRecNo.Text = "1"
        ElseIf a_navType.Equals("last") Then
            Me.txtRecNo.Text = Me.txtRecCount.Text
        End If

        ' Only a single returned row moves the current position. On no match, v_lawSNO and v_lawID
        ' keep their values, and a following "next" or "prev" starts again from the record still
        ' shown.
        If vl_dt.Rows.Count = 1 Then
            Me.v_lawSNO = vl_dt.Rows(0).Item("sno")
            Me.v_lawID = vl_dt.Rows(0).Item("id")
        Else
            Dim cap As String = "مصوبه اي با شرايط مورد نظر وجود ندارد"
            ' The message title stays the same. The body changes for "next" and "prev", which
            ' report that the end of the list was reached rather than that nothing matched.
            If a_navType.Equals("next") Then
                cap = " آخرين مصوبه "
            ElseIf a_navType.Equals("prev") Then
                cap = " اولين مصوبه "
            End If
            MsgBox(cap, MsgBoxStyle.Critical, "مصوبه اي براي نمايش پيدا نشد")
            Call mdlDB.DefCursor(Me)
            Exit Sub
        End If
        ' Empty date and approver values show a placeholder. The proposal-number line shows LAWNO,
        ' or ruleno when LAWNO is empty.
        Dim vl_str As String = "تاريخ تصويب:" & IIf(sd(vl_dt.Rows(0).Item("APPROVEDATE")).ToString.Trim.Equals(""), " (خالي) ", sd(vl_dt.Rows(0).Item("APPROVEDATE")).ToString.Trim) & vbCrLf

        vl_str = vl_str & " ش ش نهاد: " & IIf(sd(vl_dt.Rows(0).Item("LAWNO")).ToString.Trim.Equals(""), sd(vl_dt.Rows(0).Item("ruleno")).ToString.Trim, sd(vl_dt.Rows(0).Item("LAWNO")).ToString.Trim) & vbCrLf
        vl_str = vl_str & " شماره مصوبه: " & sd(vl_dt.Rows(0).Item("sno")).ToString.Trim & vbCrLf

        vl_str = vl_str & " مرجع تصويب: " & IIf(sd(vl_dt.Rows(0).Item("apcaption")).ToString.Trim.Equals(""), " (خالي) ", sd(vl_dt.Rows(0).Item("apcaption")).ToString.Trim)
        txtApprovedBaseInfo.Text = vl_str

        Me.txtApproved.Text = sd(vl_dt.Rows(0).Item("caption")).ToString.Trim & vbCrLf
        ' The whole DataRow stays on the Tag, including lawstatus and usy, which are not shown as
        ' text.
        txtApproved.Tag = vl_dt.Rows(0)
        ' Any non-zero syncer id checks the box. A null syncer was mapped to 0 in the query, so it
        ' leaves the box unchecked.
        Me.chkIsConfirmed_Identity.Checked = IIf(vl_dt.Rows(0).Item("usy") = 0, False, True)

        Application.DoEvents()

        v_nodeSelectedLates = Nothing

        ' The cursor is restored before fetchLawText, which sets and restores its own wait cursor
        ' while it saves the menu settings and loads the text.
        Call mdlDB.DefCursor(Me)

        fetchLawText(vl_dt.Rows(0).Item("id"))

    End Sub
End Class
