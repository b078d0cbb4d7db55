' Builds the HTML body for one approved law and fills the law tree (tv1) and the plan tree
' (tvPlan) in the same pass. The checkbox state on the control picks the section table, the SQL
' filter on linked plans, user and letter, and which plan, topic, relation and note blocks are
' shown. Law-level notes, plans and topics come first. Then each section row adds a coloured HTML
' paragraph and a tree node. The finished markup is stored in txtMatnHighlight.Tag and also
' returned, so callers can read either one.
Imports PelnoNex.DateProcessing
Imports RenteFen.ElearningUser
Imports System.Data.SqlClient

Partial Public Class UCAIPApprovedManagement
    Inherits System.Windows.Forms.UserControl

    Private Function getBodyContentHTML(ByVal a_lawId As Decimal) As String
        ' The local caller name hides the field of the same name and is extended with the law id
        ' to tag each query below.
        Dim v_callerName As String = Me.v_callerName & Me.Name & ".getLawMatn"
        ' Clearing the tree, tagging it with the law id and blanking wb1 first means a failed or
        ' empty load never shows the previous law's content.
        tv1.Nodes.Clear()
        tv1.Tag = a_lawId

        mdlDB.DisplayHtml("", wb1, True)

        getApprovedRelation(a_lawId.ToString.Trim, True)
        Dim wc As String = ""
        ' Builds the extra WHERE clause only when some plan or letter filter is on and neither the
        ' not-plan filter nor the system-candidate filter is on, because those two filter per
        ' section later instead.
        If (chkPlanShowOnlyUser.Checked OrElse chkPlanShowOnlyUserNot.Checked OrElse chkPlanShowOnly.Checked OrElse chkPlanLetterShowOnly.Checked OrElse chkPlanNotLetterShowOnly.Checked) _
               AndAlso chkNotPlanShowOnly.Checked = False AndAlso chkIsSecSystemCondid.Checked = False Then
            Dim subPlanFilter As String = NORVEVIAUserCurr.getPlanAllWC4User("p.")
            ' An empty per-user plan filter becomes "0", so the later "f_lwplanid in (0)" test
            ' matches no plan instead of producing invalid SQL.
            If subPlanFilter.Trim.Equals("") Then
                subPlanFilter = "0"
            Else
                subPlanFilter = " select id from lwplan p where " & NORVEVIAUserCurr.getPlanAllWC4User("")
            End If
            Dim subLWPlan As String = ""
            ' Adds no user restriction when show-only is checked or when the user and not-user
            ' boxes have the same state (both on or both off). Each clause built below ends in
            ' "AND" so it can be joined ahead of the plan test.
            If chkPlanShowOnly.Checked OrElse chkPlanShowOnlyUser.Checked = chkPlanShowOnlyUserNot.Checked Then
            ElseIf chkPlanShowOnlyUser.Checked AndAlso chkPlanShowOnlyUser.Visible Then
                ' A user id of -1 matches plans by any user name in the current user's group list.
                ' Otherwise it matches the single name, with quotes doubled for the SQL literal.
                If getUserId() = -1 Then
                    subLWPlan = " " & _
                            " f_lwlawsecid in (select f_lwlawsecid from lwlawplan where recstate<>-1 and username in (" & g_UserCurr.getUserListSameGroup("usrname", True, True) & ") " & _
                            " AND  " & IIf(chkIsShowActivrPlanApproved.Checked, " f_lwplanid=" & getPlanCurrID, " f_lwplanid in (" & subPlanFilter & ")") & " ) AND "
                Else
                    subLWPlan = " " & _
                            " f_lwlawsecid in (select f_lwlawsecid from lwlawplan where recstate<>-1 and username = '" & Replace(getUserName(), "'", "''") & "' " & _
                            " AND  " & IIf(chkIsShowActivrPlanApproved.Checked, " f_lwplanid=" & getPlanCurrID, " f_lwplanid in (" & subPlanFilter & ")") & " ) AND "
                End If
            ElseIf chkPlanShowOnlyUserNot.Checked AndAlso chkPlanShowOnlyUserNot.Visible Then
                If getUserId() = -1 Then
                    subLWPlan = " not f_lwlawsecid in (select f_lwlawsecid from lwlawplan where recstate<>-1 and username in (" & g_UserCurr.getUserListSameGroup("usrname", True, True) & ") " & _
                            " AND  " & IIf(chkIsShowActivrPlanApproved.Checked, " f_lwplanid=" & getPlanCurrID, " f_lwplanid in (" & subPlanFilter & ")") & " ) AND "
                Else
                    subLWPlan = " not f_lwlawsecid in (select f_lwlawsecid from lwlawplan where recstate<>-1 and username = '" & Replace(getUserName(), "'", "''") & "' " & _
                            " AND  " & IIf(chkIsShowActivrPlanApproved.Checked, " f_lwplanid=" & getPlanCurrID, " f_lwplanid in (" & subPlanFilter & ")") & " ) AND "
                End If
            End If
            Dim subLetter As String = ""
            ' Adds no letter clause when both letter boxes have the same state, or when the letter
            ' combo is hidden or has no selection, so SelectedValue is only read when an item is
            ' chosen.
            If chkPlanNotLetterShowOnly.Checked = chkPlanLetterShowOnly.Checked OrElse (cmbLetter.Visible = False OrElse cmbLetter.SelectedIndex = -1) Then
            ElseIf chkPlanLetterShowOnly.Checked AndAlso chkPlanLetterShowOnly.Visible Then
                subLetter = "  id in (select f_lwlawplanid from lwlawplan_planletter where f_lwplanletterid=" & cmbLetter.SelectedValue.ToString.Trim & ")   AND  "
            ElseIf chkPlanNotLetterShowOnly.Checked AndAlso chkPlanNotLetterShowOnly.Visible Then
                subLetter = " not f_lwlawsecid in (select f_lwlawsecid from lwlawplan where  id in (select f_lwlawplanid from lwlawplan_planletter where f_lwplanletterid=" & cmbLetter.SelectedValue.ToString.Trim & ") )  AND  "
            End If

            ' Limits sections to those linked in lwlawplan under the letter and user clauses, the
            ' current plan or the allowed plan set, and non-deleted rows unless deleted ones are
            ' shown. Example: only show-only checked, current plan 12 and no deleted rows gives "
            ' AND id in (select f_lwlawsecid from lwlawplan where  f_lwplanid=12 AND recstate<>-1
            ' )".
            wc = " AND id in (select f_lwlawsecid from lwlawplan where " & subLetter &
                        subLWPlan &
                        IIf(chkIsShowActivrPlanApproved.Checked, " f_lwplanid=" & getPlanCurrID, " f_lwplanid in (" & subPlanFilter & ")") & _
                        IIf(chkIsDeletedShow.Checked, "", " AND recstate<>-1 ") & ")  "

        End If


        Dim ds As DataTable
        ' The radio button picks lwsectionf or lwsection. The ".F." or ".L." tag keeps the two
        ' query tags distinct. Rows are ordered by textorder, which the duplicate skip in the loop
        ' relies on.
        If rdoFirstContent.Checked Then
            ds = mdlDB.getDT(" select SectionText, TextOrder, StateNo,isnull(F_CMBaseTableID_SectionStatus,0) F_CMBaseTableID_SectionStatus ,FULLPATH,id from lwsectionf " & _
                        " where F_LWLAWID=" & a_lawId.ToString.Trim & wc & " order by textorder ASC ", v_callerName & ".F." & a_lawId.ToString.Trim)
        Else
            ds = mdlDB.getDT(" select SectionText, TextOrder, StateNo,isnull(F_CMBaseTableID_SectionStatus,0) F_CMBaseTableID_SectionStatus ,FULLPATH,id from lwsection " & _
                        " where F_LWLAWID=" & a_lawId.ToString.Trim & wc & " order by textorder ASC", v_callerName & ".L." & a_lawId.ToString.Trim)
        End If


        ' The current plan caption is searched for in plan text to decide which nodes get plan
        ' highlighting. An empty caption is contained in every string, so it would match
        ' everywhere.
        Dim saecPlanHLText As String = getPlanCurrCap()
        ' The root node and both law text boxes share the colour derived from the law status kept
        ' in txtApproved.Tag.
        Dim rootNode As LawNode = New LawNode(txtApproved.Text, a_lawId, 0, "law", "", mnuSec)
        rootNode.ForeColor = mdlDB.getLawStatusColor_Color(txtApproved.Tag("lawstatus"))
        txtApproved.ForeColor = rootNode.ForeColor
        txtApprovedBaseInfo.ForeColor = rootNode.ForeColor

        Dim lawNoteDT As DataTable = Nothing
        ' The notes table is loaded only when notes are shown. Every later use of lawNoteDT is
        ' guarded by the same checkbox.
        If chkIsNote.Checked Then
            lawNoteDT = NORVEVIATanghihCommon.getLawNoteDT(a_lawId)
        End If

        Dim sbLawNote As New System.Text.StringBuilder("")
        Dim hasNoteLaw As Boolean = False

        If chkIsNote.Checked Then
            ' Notes with f_lwsecid 0 belong to the law itself rather than to a section.
            lawNoteDT.DefaultView.RowFilter = "f_lwsecid=0"
            If lawNoteDT.DefaultView.Count > 0 Then
                hasNoteLaw = True
                sbLawNote.Append("يادداشت :")
            Else
                ' With no law-level notes the builder is emptied, and the loop below then adds
                ' nothing.
                sbLawNote.Clear()
            End If

            For Each uRowN As DataRowView In lawNoteDT.DefaultView
                sbLawNote.Append("<br/>")
                ' The author name is shown unless the current user is isUserMojriOnly, did not
                ' write the note, and hasUserAccess denies that author.
                If g_UserCurr.isUserMojriOnly = False OrElse sd(uRowN("username")).ToString.ToLower.Trim.Equals(g_UserCurr.usrname.ToLower.Trim) OrElse NORVEVIATanghihCommon.hasUserAccess(sd(uRowN("username")).ToString) Then
                    sbLawNote.Append(System.Net.WebUtility.HtmlEncode(sd(uRowN("username")).ToString.Trim))
                    sbLawNote.Append(" : ")
                End If
                ' Encoding runs before line breaks are turned into <br/>, so the inserted tags are
                ' not escaped.
                sbLawNote.Append(Replace(System.Net.WebUtility.HtmlEncode(sd(uRowN("notetext")).ToString.Trim), vbCrLf, "<br/>"))
                sbLawNote.Append("<br/>=================     =================    =================   =================")
            Next
            If hasNoteLaw Then
                rootNode.Nodes.Add(New LawNode(sbLawNote.ToString, a_lawId, 0, "lawnote", "", Nothing))
            End If
        End If
        ' With no sections the method returns early with either the law notes or a placeholder
        ' paragraph. rootNode is never added to tv1 on this path, so the tree stays empty.
        If ds.Rows.Count = 0 Then
            If hasNoteLaw Then
                txtMatnHighlight.Tag = "<html><body id=""mmbody"" dir=""rtl""><p>" & getPersianHalfSpace(getPersianAlphabetic(sbLawNote.ToString.ToString)) & "</p></body></html>"
                Return txtMatnHighlight.Tag

            Else
                txtMatnHighlight.Tag = "<html><body id=""mmbody"" dir=""rtl""><p>(خالـــــــــي)</p></body></html>"
                Return txtMatnHighlight.Tag
            End If

        End If


#Region "Load Data"

        Dim dtTopic As DataTable = Nothing
        If chkIsTopicNahad.Checked Then
            ' Topics are loaded for the whole law, with a null section id read as 0, and sorted by
            ' section for the per-section row filter in the loop.
            dtTopic = mdlDB.getDT("select t.caption topiccap ,lst.F_LWLAwID,isnull(lst.F_SectionID,0) F_SectionID from lwsectiontopic lst inner join lwtopic t on lst.F_TOPICID=t.id where lst.F_LWLAwID=" & a_lawId.ToString.Trim, v_callerName & ".SecTopic." & a_lawId.ToString.Trim)
            dtTopic.DefaultView.Sort = "F_SectionID"
        End If

        Dim dtPlanPrimary As DataTable = Nothing
        Dim dtPlan As DataTable = Nothing
        ' With primary or secondary plans requested, dtPlan holds each section's plan links.
        ' dtPlanPrimary is a copy, so its row filter and sort do not disturb dtPlan's.
        If chkIsPlanPrimary.Checked OrElse chkIsPlanSec.Checked Then
            dtPlan = NORVEVIATanghihCommon.getLawPlanDT(a_lawId.ToString.Trim, chkIsDeletedShow.Checked, False, v_callerName & ".", rdoFirstContent.Checked, getPlanUserFilter)
            dtPlanPrimary = dtPlan.Copy
            dtPlanPrimary.DefaultView.RowFilter = " not istaghti like '0' "
            dtPlanPrimary.DefaultView.Sort = "sectext"

            tvPlan.Nodes.Clear()
            If chkIsPlanTv.Checked Then

                splStructure.Panel2Collapsed = False
                ' The tree copy drops the section-fragment and state columns before getPlanTree.
                ' dtPlan is sorted by fragment then caption so rows with the same fragment sit
                ' together for the grouping in the loop.
                Dim dtTV As DataTable = dtPlan.Copy
                dtTV.DefaultView.Sort = "caption"
                dtPlan.DefaultView.Sort = "sectext,caption"
                dtTV.Columns.Remove("sectext")
                dtTV.Columns.Remove("planstate")
                dtTV.Columns.Remove("planlevel")
                getPlanTree(Nothing, Nothing, dtTV, mnuPlan_ShowAllPlan.Checked)
            Else

                splStructure.Panel2Collapsed = True
            End If

            ' The second plan query (its third argument True) feeds the law-level nodes. Rows
            ' without a fragment go to primary when planstate is 1 and to sub otherwise. Rows with
            ' a fragment go to the fragment list.
            Dim dtPlanAll As DataTable = NORVEVIATanghihCommon.getLawPlanDT(a_lawId.ToString.Trim, chkIsDeletedShow.Checked, True, v_callerName & ".", rdoFirstContent.Checked, getPlanUserFilter)
            Dim strPlanPrimary As String = ""
            Dim strPlanSub As String = ""
            Dim strPlanSaec As String = ""
            For Each dr As DataRow In dtPlanAll.Rows
                If sd(dr("sectext")).ToString.Trim.Equals("") Then
                    If dr("planstate") = 1 Then
                        strPlanPrimary &= NORVEVIATanghihCommon.getPlanDesc(dr)
                    Else
                        strPlanSub &= NORVEVIATanghihCommon.getPlanDesc(dr)
                    End If
                Else
                    strPlanSaec &= NORVEVIATanghihCommon.getPlanDesc(dr)
                End If
            Next
            Dim secHasPlan As Boolean = False
            If strPlanPrimary.Trim.Equals("") = False Then
                rootNode.Nodes.Add(New LawNode("کدهاي اصلي:" & strPlanPrimary, a_lawId, 0, "lawplan1", "", Nothing))
                ' The root is marked as having plans when plan search is on or a list contains the
                ' current plan caption. Any one of the three lists is enough.
                If chkSearchInPlans.Checked OrElse strPlanPrimary.Contains(saecPlanHLText) Then secHasPlan = True
            End If
            If strPlanSub.Trim.Equals("") = False Then
                rootNode.Nodes.Add(New LawNode("کدهاي فرعي:" & strPlanSub, a_lawId, 0, "lawplan2", "", Nothing))
                If chkSearchInPlans.Checked OrElse strPlanSub.Contains(saecPlanHLText) Then secHasPlan = True
            End If
            If strPlanSaec.Trim.Equals("") = False Then
                rootNode.Nodes.Add(New LawNode("کدهاي تقطيع:" & strPlanSaec, a_lawId, 0, "lawplan3", "", Nothing))
                If chkSearchInPlans.Checked OrElse strPlanSaec.Contains(saecPlanHLText) Then secHasPlan = True
            End If
            If secHasPlan Then NORVEVIATanghihCommon.changeNode2HasPlanNode(rootNode, chkIsDeletedShow.Checked)

        Else
            tvPlan.Nodes.Clear()
            ' In this branch the primary and secondary boxes are both off, so only the plan-tree
            ' box can make this test true.
            If chkIsPlanPrimary.Checked OrElse chkIsPlanSec.Checked OrElse chkIsPlanTv.Checked Then
                dtPlan = NORVEVIATanghihCommon.getLawPlanDT(a_lawId.ToString.Trim, chkIsDeletedShow.Checked, False, v_callerName & ".", rdoFirstContent.Checked, getPlanUserFilter)
                dtPlan.DefaultView.Sort = "caption"
                If chkIsPlanTv.Checked Then

                    splStructure.Panel2Collapsed = False
                    getPlanTree(Nothing, Nothing, dtPlan, mnuPlan_ShowAllPlan.Checked)
                Else

                    splStructure.Panel2Collapsed = True
                End If
            End If
            ' The show-only and not-plan filters need dtPlan to set hasPlanIsDeleted per section,
            ' so it is loaded here if nothing above loaded it.
            If dtPlan Is Nothing AndAlso (chkPlanShowOnly.Checked OrElse chkNotPlanShowOnly.Checked) Then
                dtPlan = NORVEVIATanghihCommon.getLawPlanDT(a_lawId.ToString.Trim, chkIsDeletedShow.Checked, False, v_callerName & ".", rdoFirstContent.Checked, getPlanUserFilter)
            End If
        End If

        ' sbTopic collects the whole HTML body, not only topics. Topic and relation blocks for the
        ' law go first.
        Dim sbTopic As New System.Text.StringBuilder("")
        If chkIsTopicNahad.Checked Then
            sbTopic.Append(getLawTopic(a_lawId))

            rootNode.Nodes.Add(New LawNode("کدهاي ساير منابع:" & getLawTopicText(a_lawId), a_lawId, 0, "lawtopic", "", Nothing))
        End If
        If chkIsNasekh.Checked Then
            sbTopic.Append(getApprovedSecRelation("0"))
        End If
        ' Starting at -2 makes the first row always render. Later rows whose TextOrder equals the
        ' previous row's are skipped, so each order value is rendered once.
        Dim lastOrder As Integer = -2
        ' Reads the law's last status, with 0 when null. Rows(0) expects the law row to exist.
        Dim lawState As Integer = getDT("select isnull(F_CMBASETABLEID_LASTSTATUS,0) lwstatus from lwlaw where id=" & a_lawId.ToString.Trim, v_callerName & ".getLawStatus." & a_lawId.ToString.Trim).Rows(0)(0)
        Dim TextStatusL As String = ""

        ' Sections indexed under keywords tied to the current plan are the system candidates.
        ' Sorting lets systemCondidate4Code look them up.
        Dim dtSysCondidatePlan As DataTable = mdlDB.getDT("select f_lwsectionid from lwlawindex where f_lwlawid=" & a_lawId.ToString.Trim & " AND f_lwkeywordid in (select f_lwkeywordid from MMKeyword where f_lwplanid=" & getPlanCurrID() & ") ", v_callerName & ".getSysCondidSec4Plan." & a_lawId.ToString.Trim)
        dtSysCondidatePlan.DefaultView.Sort = "f_lwsectionid"
        For Each dr As DataRowView In ds.DefaultView()

#Region "_____________________"
            If lastOrder <> dr("TextOrder") Then
                Dim textPlanPic As String = ""

                ' Single and double quotes are stripped from the section text before it is encoded
                ' and used for both the HTML and the tree node.
                Dim uid_Sec As String = Replace(Replace(dr("SectionText").ToString(), "'", ""), """", "")
                Dim uid_SecHtml As String = System.Net.WebUtility.HtmlEncode(uid_Sec)
                Dim fullPathHtml As String = System.Net.WebUtility.HtmlEncode(sd(dr("fullpath")).ToString)
                Dim planNodeTexPrimary As String = ""
                Dim planNodeTexSec As String = ""
                Dim planNodeTexSaec As String = ""
                Dim planNodeTexSubject As String = ""

                Dim secClr As Color = Color.Black
                Dim planCondidateSystem As Boolean = NORVEVIATanghihCommon.systemCondidate4Code(dr("id"), dtSysCondidatePlan)

                Dim strCondidateSystem As String = ""
                ' A candidate section gets a solid border and yellow background added to its
                ' paragraph style.
                If planCondidateSystem Then
                    strCondidateSystem = """;border:solid"""
                    strCondidateSystem = ";border-style:solid;background-color:yellow"
                End If
                ' Status below 1 is black. A status other than 1 uses that status colour. Status 1
                ' is red when the law status is 7, 5 or 9, and otherwise uses the status-1 colour.
                ' Each paragraph gets id secId plus the row id so the browser can address it.
                If dr("F_CMBaseTableID_SectionStatus") < 1 Then
                    TextStatusL = "<p dir=""rtl"" id=""secId" & dr("Id").ToString.Trim & """ style=""color:Black" & strCondidateSystem & """>" & fullPathHtml & "<br/>" & uid_SecHtml & "</p>"
                ElseIf dr("F_CMBaseTableID_SectionStatus") <> 1 Then
                    secClr = getLawStatusColor_Color(dr("F_CMBaseTableID_SectionStatus"))

                    TextStatusL = "<p dir=""rtl"" id=""secId" & dr("Id").ToString.Trim & """ style=""color:" & getLawStatusColor(dr("F_CMBaseTableID_SectionStatus")) & strCondidateSystem & """>" & fullPathHtml & "<br/>" & uid_SecHtml & "</p>"
                ElseIf lawState = 7 OrElse lawState = 5 OrElse lawState = 9 Then
                    secClr = Color.Red
                    TextStatusL = "<p dir=""rtl"" id=""secId" & dr("Id").ToString.Trim & """ style=""color:Red" & strCondidateSystem & """>" & fullPathHtml & "<br/>" & uid_SecHtml & "</p>"
                Else
                    secClr = getLawStatusColor_Color(dr("F_CMBaseTableID_SectionStatus"))

                    If dr("F_CMBaseTableID_SectionStatus") = 11 Then
                        TextStatusL = "<p dir=""rtl"" id=""secId" & dr("Id").ToString.Trim & """ style=""color:" & getLawStatusColor(dr("F_CMBaseTableID_SectionStatus")) & strCondidateSystem & """><b>تفسير :</b>" & fullPathHtml & "<br/>" & uid_SecHtml & "</p>"
                    Else
                        TextStatusL = "<p dir=""rtl"" id=""secId" & dr("Id").ToString.Trim & """ style=""color:" & getLawStatusColor(dr("F_CMBaseTableID_SectionStatus")) & strCondidateSystem & """>" & fullPathHtml & "<br/>" & uid_SecHtml & "</p>"
                    End If
                End If

                If chkIsPlanPrimary.Checked OrElse chkIsPlanSec.Checked Then
                    ' Each plan fragment linked to this section is wrapped in an anchor wherever
                    ' its encoded text appears in the paragraph, so matching spans show as links.
                    dtPlanPrimary.DefaultView.RowFilter = "  istaghti<>'0' and f_lwlawsecid=" & dr("Id").ToString.Trim
                    For Each secRowView As DataRowView In dtPlanPrimary.DefaultView
                        If sd(secRowView("sectext")).ToString.Trim.Equals("") = False Then
                            TextStatusL = Replace(TextStatusL, System.Net.WebUtility.HtmlEncode(sd(secRowView("sectext")).ToString), "<a href=""#"">" & System.Net.WebUtility.HtmlEncode(sd(secRowView("sectext")).ToString.Trim) & "</a>")
                        End If
                    Next
                End If
                Dim topicNahad As String = ""
                If chkIsTopicNahad.Checked Then
                    Dim topicNahadText As String = ""
                    ' Topic captions for this section are joined with a trailing "-" after each
                    ' one.
                    dtTopic.DefaultView.RowFilter = "F_SectionID=" & dr("id").ToString.Trim

                    Dim strTopic As String = ""
                    For Each topicRW As DataRowView In dtTopic.DefaultView
                        strTopic &= topicRW("topiccap") & "-"
                    Next
                    topicNahadText = "<p dir=""rtl"" style=""color:BLUE""> کدهاي ساير منابع : " & strTopic & "</p>"
                    topicNahad = topicNahadText
                    planNodeTexSubject = "کدهاي ساير منابع:" & strTopic
                End If

                Dim hasPlan As Boolean = False
                Dim hasPlanIsDeleted As Boolean = False
                If chkIsPlanPrimary.Checked OrElse chkIsPlanSec.Checked Then
                    Dim planTexPri As String = ""
                    Dim planTexSub As String = ""
                    ' Builds the plan text for this section. Fragment-free rows go to the primary
                    ' or sub lists. Consecutive rows with the same fragment share one link.
                    ' Example: rows A:x, A:y, B:z in the primary state give "<a>A</a>:x y-desc |
                    ' <a>B</a>:z-desc".
                    dtPlan.DefaultView.RowFilter = "f_lwlawsecid=" & dr("id").ToString.Trim
                    Dim planTexPriE As String = ""
                    Dim planTexSubE As String = ""
                    Dim planTextOld As String = ""
                    For Each planRV As DataRowView In dtPlan.DefaultView
                        ' Any plan row with recstate 0 sets the flag that the show-only and
                        ' not-plan filters test.
                        If planRV("recstate") = 0 Then hasPlanIsDeleted = True
                        hasPlan = True
                        If sd(planRV("sectext")).ToString.Trim.Equals("") Then
                            If planRV("planstate") = 1 Then
                                planTexPri &= NORVEVIATanghihCommon.getPlanDesc(planRV.Row)
                            Else
                                planTexSub &= NORVEVIATanghihCommon.getPlanDesc(planRV.Row)
                            End If
                        Else
                            If planTextOld.Trim.Equals(sd(planRV("sectext")).ToString.Trim) Then
                                If planRV("planstate") = 1 Then
                                    planTexPriE &= NORVEVIATanghihCommon.getPlanDesc(planRV.Row)

                                Else
                                    planTexSubE &= NORVEVIATanghihCommon.getPlanDesc(planRV.Row)
                                End If
                            Else
                                If planRV("planstate") = 1 Then
                                    planTexPriE &= IIf(planTexPriE.Trim.Equals(""), "", " | ") & "<a href=" & """" & "#" & """" & ">" & System.Net.WebUtility.HtmlEncode(sd(planRV("sectext")).ToString.Trim) & "</a>:" & NORVEVIATanghihCommon.getPlanDesc(planRV.Row)
                                Else
                                    planTexSubE &= IIf(planTexSubE.Trim.Equals(""), "", " | ") & "<a href=" & """" & "#" & """" & ">" & System.Net.WebUtility.HtmlEncode(sd(planRV("sectext")).ToString.Trim) & "</a>:" & NORVEVIATanghihCommon.getPlanDesc(planRV.Row)
                                End If
                            End If

                        End If
                        ' planTextOld is shared by the primary and sub lists, so grouping follows
                        ' row order across both states.
                        planTextOld = sd(planRV("sectext")).ToString.Trim
                    Next
                    ' Each block appears only if its box is checked, but the two fragment lines
                    ' are always written.
                    Dim planText As String = "<p dir=""rtl"" style=""color:BLUE""> " & "" & IIf(chkIsPlanPrimary.Checked, " کدهاي اصلي : " & planTexPri & "<br/>", "") & IIf(chkIsPlanSec.Checked, "<a style=""color:RED"">  کدهاي فرعي : " & planTexSub & "</a>", "") & "<br/>  کدهاي تقطيع اصلي: " & planTexPriE & "<br/> کدهاي تقطيع فرعي: " & planTexSubE & "</p> "
                    textPlanPic = planText

                    planNodeTexPrimary = "کدهاي اصلي:" & planTexPri
                    planNodeTexSec = "کدهاي فرعي:" & planTexSub
                    planNodeTexSaec = " کدهاي تقطيع اصلي :" & planTexPriE
                    planNodeTexSaec &= " کدهاي تقطيع فرعي :" & planTexSubE
                ElseIf dtPlan IsNot Nothing Then
                    ' When plan text is not shown but dtPlan exists, only the recstate flag is
                    ' computed, for the filters below.
                    For Each planR As DataRow In dtPlan.Select("f_lwlawsecid=" & dr("id").ToString.Trim)
                        If planR("recstate") = 0 Then hasPlanIsDeleted = True
                    Next
                End If
                ' The section paragraph is shown if it is a candidate under the candidate filter,
                ' has no recstate-0 plan under the not-plan filter, or has one under the show-only
                ' filter. Otherwise it is shown only when all three boxes are equal, for example
                ' all unchecked.
                Dim secSideIC As Boolean
                If chkIsSecSystemCondid.Checked AndAlso planCondidateSystem Then
                    secSideIC = True
                ElseIf chkNotPlanShowOnly.Checked AndAlso hasPlanIsDeleted = False Then
                    secSideIC = True
                ElseIf chkPlanShowOnly.Checked AndAlso hasPlanIsDeleted Then
                    secSideIC = True
                Else
                    secSideIC = chkNotPlanShowOnly.Checked = chkPlanShowOnly.Checked AndAlso chkIsSecSystemCondid.Checked = chkPlanShowOnly.Checked
                End If

                ' Topic and plan blocks come before the section paragraph in the output.
                If secSideIC Then
                    sbTopic.Append(topicNahad & textPlanPic)
                    sbTopic.Append(TextStatusL)
                End If
                Dim hasSecNote As Boolean = False
                Dim noteText As String = ""
                ' Section notes are built like law notes but appended whatever secSideIC decided.
                ' noteText keeps the text for the tree node.
                If chkIsNote.Checked Then
                    lawNoteDT.DefaultView.RowFilter = "f_lwsecid=" & dr("id").ToString.Trim


                    Dim sbSecNote As New System.Text.StringBuilder("يادداشت :")

                    If lawNoteDT.DefaultView.Count = 0 Then
                        sbSecNote.Clear()
                    Else
                        hasSecNote = True
                    End If

                    For Each uRowN As DataRowView In lawNoteDT.DefaultView
                        sbSecNote.Append("<br/>")
                        If g_UserCurr.isUserMojriOnly = False OrElse sd(uRowN("username")).ToString.ToLower.Trim.Equals(g_UserCurr.usrname.ToLower.Trim) OrElse NORVEVIATanghihCommon.hasUserAccess(sd(uRowN("username")).ToString) Then
                            sbSecNote.Append(System.Net.WebUtility.HtmlEncode(sd(uRowN("username")).ToString.Trim))
                            sbSecNote.Append(" : ")
                        End If
                        sbSecNote.Append("<br/>" & Replace(System.Net.WebUtility.HtmlEncode(sd(uRowN("notetext")).ToString.Trim), vbCrLf, "<br/>"))
                    Next
                    If hasSecNote Then sbTopic.Append("<p  style=""color:GREEN"">" & sbSecNote.ToString & "</p>")
                    noteText = sbSecNote.ToString
                End If
                ' Repeats the secSideIC test. Nothing it reads changes in between, so the
                ' separator and tree node follow the same decision as the paragraph.
                Dim secSideIC2 As Boolean
                If chkIsSecSystemCondid.Checked AndAlso planCondidateSystem Then
                    secSideIC2 = True
                ElseIf chkNotPlanShowOnly.Checked AndAlso hasPlanIsDeleted = False Then
                    secSideIC2 = True
                ElseIf chkPlanShowOnly.Checked AndAlso hasPlanIsDeleted Then
                    secSideIC2 = True
                Else
                    secSideIC2 = chkNotPlanShowOnly.Checked = chkPlanShowOnly.Checked AndAlso chkPlanShowOnly.Checked = chkIsSecSystemCondid.Checked
                End If
                If secSideIC2 Then
                    sbTopic.Append("<p  style=""color:BLACK""><hr></p>")

                    ' The section node shows the full path, with a candidate suffix for system
                    ' candidates. It carries TextStatusL, and its child holds the quote-stripped
                    ' text.
                    Dim udtNode As LawNode = New LawNode(sd(dr("FULLPATH")) & IIf(planCondidateSystem, "(پيشنهادي سامانه)", ""), a_lawId, dr("id"), "fullpath", TextStatusL, mnuSec)
                    rootNode.Nodes.Add(udtNode)

                    udtNode.Tag = ""
                    udtNode.ForeColor = secClr
                    Dim secNode2 As LawNode = New LawNode(uid_Sec, a_lawId, dr("id"), "sectiontext", "", mnuSec)
                    udtNode.Nodes.Add(secNode2)
                    secNode2.ForeColor = secClr

                    ' The section node is highlighted only when it has a recstate-0 plan and
                    ' either plan search is on or one of its plan texts contains the current plan
                    ' caption.
                    If hasPlanIsDeleted Then
                        If (chkSearchInPlans.Checked OrElse planNodeTexPrimary.Contains(saecPlanHLText) OrElse planNodeTexSec.Contains(saecPlanHLText) OrElse planNodeTexSaec.Contains(saecPlanHLText)) Then
                            NORVEVIATanghihCommon.changeNode2HasPlanNode(udtNode, chkIsDeletedShow.Checked)
                        End If
                    End If

                    If chkIsPlanPrimary.Checked Then
                        Dim newNodePlan1 As LawNode = New LawNode(planNodeTexPrimary, a_lawId, dr("id"), "plan1", "", Nothing)
                        newNodePlan1.ForeColor = Color.Blue
                        udtNode.Nodes.Add(newNodePlan1)
                    End If
                    If chkIsPlanSec.Checked Then
                        Dim newNodePlan2 As LawNode = New LawNode(planNodeTexSec, a_lawId, dr("id"), "plan2", "", Nothing)
                        newNodePlan2.ForeColor = Color.Blue
                        udtNode.Nodes.Add(newNodePlan2)
                    End If
                    If chkIsPlanPrimary.Checked OrElse chkIsPlanSec.Checked Then
                        Dim newNodePlan3 As LawNode = New LawNode(planNodeTexSaec, a_lawId, dr("id"), "plan3", "", Nothing)
                        newNodePlan3.ForeColor = Color.Blue
                        udtNode.Nodes.Add(newNodePlan3)
                    End If
                    If chkIsTopicNahad.Checked Then

                        Dim newNodePlan1 As LawNode = New LawNode(planNodeTexSubject, a_lawId, dr("id"), "topicnahad", "", Nothing)
                        newNodePlan1.ForeColor = Color.Black
                        udtNode.Nodes.Add(newNodePlan1)
                    End If
                    If chkIsNote.Checked AndAlso hasSecNote Then
                        Dim newNodenote As LawNode = New LawNode(noteText, a_lawId, dr("id"), "note", "", Nothing)
                        newNodenote.ForeColor = Color.Green
                        udtNode.Nodes.Add(newNodenote)
                    End If
                End If

                ' DoEvents lets the form repaint and handle input during long laws, so UI events
                ' can run while the trees are half built.
                System.Windows.Forms.Application.DoEvents()
            End If
#End Region
            ' lastOrder is updated for every row, including skipped duplicates. Relation blocks
            ' are also appended for every row.
            lastOrder = dr("TextOrder")
            If chkIsNasekh.Checked Then
                sbTopic.Append(getApprovedSecRelation(dr("id").ToString.Trim))
            End If
        Next
#End Region
        Try
            ' The tree is attached only after all nodes are built. tvPlan is expanded only when it
            ' has exactly one root.
            tv1.Nodes.Add(rootNode)
            If (tv1.Nodes.Count > 0) Then tv1.Nodes.Item(0).Expand()
            If (tvPlan.Nodes.Count = 1) Then tvPlan.Nodes.Item(0).Expand()
            If chkIsNote.Checked AndAlso hasNoteLaw Then
                Dim sbNote As New System.Text.StringBuilder("")
                ' Law notes open a green paragraph that sbLawNote closes here, and the rest of the
                ' body follows it.
                sbLawNote.Append("</p>")
                sbNote.Append("<p  style=""color:GREEN"">" & sbLawNote.ToString)
                sbNote.Append(sbTopic)

                txtMatnHighlight.Tag = "<html><body id=""mmbody"" dir=""rtl"">" & getPersianHalfSpace(getPersianAlphabetic(sbNote.ToString)) & "</body></html>"
                Return txtMatnHighlight.Tag
            Else
                txtMatnHighlight.Tag = "<html><body id=""mmbody"" dir=""rtl"">" & getPersianHalfSpace(getPersianAlphabetic(sbTopic.ToString)) & "</body></html>"
                Return txtMatnHighlight.Tag
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "body error")
        End Try
        ' This is reached only after an exception was reported. It returns the raw fragments
        ' without the html and body wrapper.
        txtMatnHighlight.Tag = sbTopic.ToString
        Return txtMatnHighlight.Tag

    End Function

End Class
