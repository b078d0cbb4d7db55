Imports MySql.Data
Imports System.Threading.Thread
Imports MySql.Data.MySqlClient

Partial Public Class frmNORVEVIAApprovedManagement
    Inherits Form

    ''' <summary>
    ''' Builds the right-to-left HTML body for one law, and rebuilds the tv1 tree and the tvPlan
    ''' tree along the way. Section rows come from lwsectionf when rdoFirstContent is checked and
    ''' from lwsection otherwise. The note, plan, topic and approval check boxes decide which extras
    ''' are woven into the HTML and the tree, and the filter boxes decide which sections appear. The
    ''' finished HTML is also stored in txtMatnHighlight.Tag.
    ''' </summary>
    Private Function getBodyContentHTML(ByVal a_lawId As Decimal) As String
        ' This label is passed to getDT and getLawPlanDT. Each query adds its own suffix and the
        ' law id, such as ".F.12" or ".SecTopic.12", so every call carries a distinct tag.
        Dim v_functionName As String = v_callerName & Me.Name & ".getLawMatn"
        ' tv1 is cleared before anything is fetched. A law with no sections returns early at the
        ' empty-section check without adding lawRoot, so tv1 then stays empty.
        tv1.Nodes.Clear()
        tv1.Tag = a_lawId

        Dim txt As String = ""
        DisplayHtml(txt, wb1, True)
        ' This must run before the getApprovedSecRelation calls further down, because those read
        ' v_dtRel. It refetches only when chkIsNasekh is checked and the law id differs from
        ' v_lwId_relation.
        getApprovedRelation(a_lawId.ToString.Trim, True)



        ' v_planFilter is handed unchanged to every getLawPlanDT call below. planfilter is a
        ' different thing: the SQL fragment appended to the section query.
        Dim v_planFilter As String = getPlanUserFilter()
        Dim planfilter As String = ""
        ' A section restriction is built only when at least one plan or letter "show only" box is
        ' checked, and neither chkNotPlanShowOnly nor chkIsSecSystemCondid is checked. Otherwise
        ' planfilter stays empty and every section of the law is read.
        If (chkPlanShowOnlyUser.Checked OrElse chkPlanShowOnlyUserNot.Checked OrElse chkPlanShowOnly.Checked OrElse chkPlanLetterShowOnly.Checked OrElse chkPlanNotLetterShowOnly.Checked) AndAlso Not chkNotPlanShowOnly.Checked AndAlso (Not chkIsSecSystemCondid.Checked) Then
            ' The "p."-prefixed clause only tests whether the user has any plans. With none, the
            ' list becomes the literal "0", giving "f_lwplanid in (0)". Otherwise it becomes a
            ' subselect over lwplan using the unprefixed clause.
            Dim v_strplanids As String = NORVEVIAUserCurr.getPlanAllWC4User("p.")
            If v_strplanids.Trim.Equals("") Then
                v_strplanids = "0"
            Else
                v_strplanids = " select id from lwplan p where " + NORVEVIAUserCurr.getPlanAllWC4User("")
            End If
            Dim v_userFilterSub As String = ""
            Dim v_letterFilter As String = ""

            ' The empty branch leaves v_userFilterSub blank when chkPlanShowOnly is checked, or
            ' when both user boxes share a state. So the user filter applies only when exactly one
            ' of the two is checked and visible. Example: user on, userNot off, showOnly off falls
            ' to the next branch.
            If (chkPlanShowOnly.Checked OrElse chkPlanShowOnlyUser.Checked = chkPlanShowOnlyUserNot.Checked) Then

            ElseIf chkPlanShowOnlyUser.Checked AndAlso chkPlanShowOnlyUser.Visible Then
                ' A user id of -1 widens the filter to the whole same-group user list. Otherwise
                ' only the current user name is matched, with single quotes doubled.
                If getUserId() = -1 Then
                    v_userFilterSub = " " & " f_lwlawsecid in (select f_lwlawsecid from lwlawplan where recstate<>-1 and username in (" & g_UserCurr.getUserListSameGroup("usrname", True, True) & ")" & " " & " AND  " & _
                    IIf(chkIsShowActivrPlanApproved.Checked, " f_lwplanid=" & getPlanCurrID(), " f_lwplanid in (" & v_strplanids & ")") & " ) AND "
                Else
                    v_userFilterSub = " " & " f_lwlawsecid in (select f_lwlawsecid from lwlawplan where recstate<>-1 and username = '" & Replace(Me.getUserName(), "'", "''") & "'" & " " & " AND  " & _
                    IIf(chkIsShowActivrPlanApproved.Checked, " f_lwplanid=" & getPlanCurrID(), " f_lwplanid in (" & v_strplanids & ")") & " ) AND "
                End If
            ElseIf chkPlanShowOnlyUserNot.Checked AndAlso chkPlanShowOnlyUserNot.Visible Then
                ' This mirrors the branch above with "not": sections planned by these users are
                ' excluded instead of kept.
                If getUserId() = -1 Then
                    v_userFilterSub = " not f_lwlawsecid in (select f_lwlawsecid from lwlawplan where recstate<>-1 and username in (" & g_UserCurr.getUserListSameGroup("usrname", True, True) & ")" & " " & " AND  " & _
                    IIf(chkIsShowActivrPlanApproved.Checked, " f_lwplanid=" & getPlanCurrID(), " f_lwplanid in (" & v_strplanids & ")") & " ) AND "
                Else
                    v_userFilterSub = " not f_lwlawsecid in (select f_lwlawsecid from lwlawplan where recstate<>-1 and username = '" & Replace(Me.getUserName(), "'", "''") & "'" & " " & " AND  " & _
                    IIf(chkIsShowActivrPlanApproved.Checked, " f_lwplanid=" & getPlanCurrID(), " f_lwplanid in (" & v_strplanids & ")") & " ) AND "
                End If
            End If
            ' The letter filter is used only when exactly one of the two letter boxes is checked.
            ' The comparison is true only when the "not letter" box differs from the "letter" box.
            ' cmbLetter must also be visible and have a selection.
            If chkPlanNotLetterShowOnly.Checked = (Not chkPlanLetterShowOnly.Checked) AndAlso cmbLetter.Visible AndAlso cmbLetter.SelectedIndex > -1 Then

                If chkPlanLetterShowOnly.Checked AndAlso chkPlanLetterShowOnly.Visible Then
                    ' This fragment matches lwlawplan rows by their own id in
                    ' lwlawplan_planletter. The "not" variant below instead excludes whole
                    ' sections that carry any plan linked to the letter.
                    v_letterFilter = "  id in (select f_lwlawplanid from lwlawplan_planletter where f_lwplanletterid=" & cmbLetter.SelectedValue.ToString.Trim & ")" & "  " & " AND  "
                ElseIf chkPlanNotLetterShowOnly.Checked AndAlso chkPlanNotLetterShowOnly.Visible Then
                    v_letterFilter = " not f_lwlawsecid in (select f_lwlawsecid from lwlawplan where " & _
                    " id in (select f_lwlawplanid from lwlawplan_planletter where f_lwplanletterid=" & cmbLetter.SelectedValue.ToString.Trim & ")" & " )  AND  "

                End If
            End If
            ' Every fragment ends in "AND", so the plan-id condition always closes the WHERE
            ' clause. Example: one user "x" with the active plan 12 checked gives " AND id in
            ' (select f_lwlawsecid from lwlawplan where f_lwlawsecid in (… username = 'x' AND
            ' f_lwplanid=12 ) AND f_lwplanid=12 AND recstate<>-1)". Rows with recstate -1 are kept
            ' only when chkIsDeletedShow is checked.
            planfilter = " AND id in (select f_lwlawsecid from lwlawplan where " & v_letterFilter & v_userFilterSub & IIf(chkIsShowActivrPlanApproved.Checked, " f_lwplanid=" & getPlanCurrID(), " f_lwplanid in (" & v_strplanids & ")") & IIf(chkIsDeletedShow.Checked, "", " AND recstate<>-1 ") & ")  "
        End If


        Dim rstSection As DataTable
        ' Both queries return the same columns. isnull turns a missing section status into 0,
        ' which the colouring below treats as black. Ordering by textorder puts rows with equal
        ' TextOrder next to each other, which the loop's duplicate skip relies on.
        If rdoFirstContent.Checked Then
            rstSection = getDT(" select SectionText, TextOrder, StateNo,isnull(F_CMBaseTableID_SectionStatus,0) F_CMBaseTableID_SectionStatus ,FULLPATH,id " & "from lwsectionf " & _
                         " where F_LWLAWID=" & a_lawId.ToString.Trim & planfilter & " order by textorder ASC ", v_functionName & ".F." & a_lawId.ToString.Trim)
        Else
            rstSection = getDT(" select SectionText, TextOrder, StateNo,isnull(F_CMBaseTableID_SectionStatus,0) F_CMBaseTableID_SectionStatus ,FULLPATH,id " & "from lwsection " & _
                         " where F_LWLAWID=" & a_lawId.ToString.Trim & planfilter & " order by textorder ASC", v_functionName & ".L." & a_lawId.ToString.Trim)
        End If

        Dim v_planCurrCap As String = getPlanCurrCap()
        ' lawRoot is filled off-screen and attached to tv1 only after the section loop finishes.
        Dim lawRoot As New LawNode(txtApproved.Text, a_lawId, 0, "law", "", mnuSec)
        If txtApproved.Tag IsNot Nothing Then
            ' When txtApproved.Tag is set, its "lawstatus" value colours the root node. The two
            ' text boxes then copy that colour.
            lawRoot.ForeColor = getLawStatusColor_Color(txtApproved.Tag("lawstatus"))
        End If

        txtApproved.ForeColor = lawRoot.ForeColor
        txtApprovedBaseInfo.ForeColor = lawRoot.ForeColor

        Dim DTNote As DataTable = Nothing
        ' DTNote is fetched only when chkIsNote is checked. Every later read of it sits behind the
        ' same check box, so it is never used while Nothing.
        If chkIsNote.Checked Then
            DTNote = NORVEVIATanghihCommon.getLawNoteDT(a_lawId)
        End If

        Dim txtNote As New System.Text.StringBuilder("")
        Dim existNote As Boolean = False
        If chkIsNote.Checked Then

            ' The filter "f_lwsecid=0" selects notes on the law itself rather than on a section.
            ' The per-section loop later replaces this filter with each section's id.
            DTNote.DefaultView.RowFilter = "f_lwsecid=0"
            If (DTNote.DefaultView.Count > 0) Then
                existNote = True
                txtNote.Append("يادداشت :")
            Else
                txtNote.Clear()
            End If

            For Each RowNote As DataRowView In DTNote.DefaultView
                txtNote.Append("<br/>")
                ' The author name is shown unless the user is isUserMojriOnly and the note belongs
                ' to someone else. hasUserAccess can still allow the name. The note text is always
                ' shown, HTML-encoded, with CRLF turned into <br/>, and a separator line follows
                ' each note.
                If Not (g_UserCurr.isUserMojriOnly AndAlso Not sd(RowNote("username")).ToString.ToLower.Trim.Equals((g_UserCurr.usrname.ToLower.Trim))) OrElse NORVEVIATanghihCommon.hasUserAccess(sd(RowNote("username")).ToString) Then
                    txtNote.Append(System.Net.WebUtility.HtmlEncode(sd(RowNote("username")).ToString.Trim))
                    txtNote.Append(" : ")
                End If
                txtNote.Append(Replace(System.Net.WebUtility.HtmlEncode(sd(RowNote("notetext")).ToString.Trim), vbCrLf, "<br/>"))
                txtNote.Append("<br/>")

                txtNote.Append("=================     =================    =================   =================")
            Next

            If (existNote) Then
                ' Law-level notes become one "lawnote" child of the root, holding the whole
                ' accumulated HTML text.
                Dim lawNode As New LawNode(txtNote.ToString, a_lawId, 0, "lawnote", "", Nothing)
                lawRoot.Nodes.Add(lawNode)

            End If

        End If

        ' With no sections the method returns early: the law notes alone, or the empty
        ' placeholder. lawRoot is never added, txtMatnHighlight.Tag keeps its old value, and the
        ' plan trees are not touched.
        If rstSection.Rows.Count = 0 Then
            If (existNote) Then
                getBodyContentHTML = "<html><body id=""mmbody"" dir=""rtl""><p>" & mdlDB.getPersianHalfSpace(getPersianAlphabetic(txtNote.ToString.ToString())) & "</p></body></html>"
            Else
                getBodyContentHTML = "<html><body id=""mmbody"" dir=""rtl""><p>" & "(خالـــــــــي)" & "</p></body></html>"
            End If

            Exit Function
        End If
        Dim dtSecTopic As DataTable = Nothing
        If (chkIsTopicNahad.Checked) Then
            ' Topics with no section get F_SectionID 0. The view is sorted on that column and is
            ' filtered per section inside the loop.
            dtSecTopic = getDT("select t.caption topiccap ,lst.F_LWLAwID,isnull(lst.F_SectionID,0) F_SectionID from lwsectiontopic lst inner join lwtopic t on lst.F_TOPICID=t.id" & _
                               " where lst.F_LWLAwID=" & a_lawId.ToString.Trim, v_functionName & ".SecTopic." & a_lawId.ToString.Trim)
            dtSecTopic.DefaultView.Sort = "F_SectionID"
        End If
        Dim DTPlanMerge As DataTable = Nothing, DTPlan As DataTable = Nothing
        ' When either plan-code box is checked, plan rows feed both the tree and the per-section
        ' code text. In the other branch, plans are loaded only for tvPlan or for the
        ' planned/unplanned filters.
        If (chkIsPlanPrimary.Checked OrElse chkIsPlanSec.Checked) Then

            DTPlan = NORVEVIATanghihCommon.getLawPlanDT(a_lawId.ToString.Trim, chkIsDeletedShow.Checked, False, v_functionName & ".", rdoFirstContent.Checked, v_planFilter)
            ' DTPlanMerge is a copy, so its RowFilter and Sort never disturb DTPlan's view, which
            ' is refiltered per section later. Its filter keeps only rows whose istaghti is not
            ' '0'.
            DTPlanMerge = DTPlan.Copy
            DTPlanMerge.DefaultView.RowFilter = " not " & "istaghti" & " like '0' "
            DTPlanMerge.DefaultView.Sort = "sectext"

            tvPlan.Nodes.Clear()

            If chkIsPlanTv.Checked Then
                splStructure.Panel2Collapsed = False
                ' The tree copy drops sectext, planstate and planlevel before getPlanTree. DTPlan
                ' itself is sorted "sectext,caption" so rows sharing a sectext sit together for
                ' the prevSec grouping later.
                Dim DTPlan4Tree As DataTable = DTPlan.Copy
                DTPlan4Tree.DefaultView.Sort = "caption"
                DTPlan.DefaultView.Sort = "sectext,caption"
                DTPlan4Tree.Columns.Remove("sectext")
                DTPlan4Tree.Columns.Remove("planstate")
                DTPlan4Tree.Columns.Remove("planlevel")
                Call getPlanTree(Nothing, Nothing, DTPlan4Tree, mnuPlan_ShowAllPlan.Checked)
            Else
                splStructure.Panel2Collapsed = True

            End If

            ' This second fetch passes True as the third argument and gives the law-level codes.
            ' Rows without sectext go to txtCode1 when planstate is 1 and to txtCode2 otherwise;
            ' rows with sectext go to txtCode3. The Contains test keeps a description from being
            ' added twice.
            Dim DTPlanSum As DataTable = NORVEVIATanghihCommon.getLawPlanDT(a_lawId.ToString.Trim, chkIsDeletedShow.Checked, True, v_functionName & ".", rdoFirstContent.Checked, v_planFilter)
            Dim txtCode1 As String = "", txtCode2 As String = "", txtCode3 As String = ""
            For Each RowPlan As DataRow In DTPlanSum.Rows
                If sd(RowPlan("sectext")).ToString.Trim.Equals("") Then
                    If RowPlan("planstate") = 1 Then

                        Dim planText As String = NORVEVIATanghihCommon.getPlanDesc(RowPlan, mnuPlanDetailFilter_username.Checked, mnuPlanDetailFilter_time.Checked)
                        If Not txtCode1.Contains(planText) Then
                            txtCode1 &= planText
                        End If

                    Else
                        Dim planText As String = NORVEVIATanghihCommon.getPlanDesc(RowPlan, mnuPlanDetailFilter_username.Checked, mnuPlanDetailFilter_time.Checked)
                        If Not txtCode2.Contains(planText) Then
                            txtCode2 &= planText
                        End If
                    End If
                Else
                    Dim planText As String = NORVEVIATanghihCommon.getPlanDesc(RowPlan, mnuPlanDetailFilter_username.Checked, mnuPlanDetailFilter_time.Checked)
                    If Not txtCode3.Contains(planText) Then
                        txtCode3 &= planText
                    End If

                End If
            Next
            ' planExist becomes True when a non-empty group contains the current plan caption, or
            ' when chkSearchInPlans is checked. The root node is then marked with
            ' changeNode2HasPlanNode.
            Dim planExist As Boolean = False
            If (Not txtCode1.Trim.Equals("")) Then
                Dim lawNode As New LawNode("کدهاي اصلي:" & txtCode1, a_lawId, 0, "lawplan1", "", Nothing)

                lawRoot.Nodes.Add(lawNode)
                If (chkSearchInPlans.Checked OrElse txtCode1.Contains(v_planCurrCap)) Then planExist = True
            End If
            If (Not txtCode2.Trim.Equals("")) Then
                Dim lawNode As New LawNode("کدهاي فرعي:" & txtCode2, a_lawId, 0, "lawplan2", "", Nothing)

                lawRoot.Nodes.Add(lawNode)
                If (chkSearchInPlans.Checked OrElse txtCode2.Contains(v_planCurrCap)) Then planExist = True

            End If
            If (Not txtCode3.Trim.Equals("")) Then
                Dim lawNode As New LawNode("کدهاي تقطيع:" & txtCode3, a_lawId, 0, "lawplan3", "", Nothing)

                lawRoot.Nodes.Add(lawNode)
                If (chkSearchInPlans.Checked OrElse txtCode3.Contains(v_planCurrCap)) Then planExist = True

            End If

            'add has plan color
            If (planExist) Then NORVEVIATanghihCommon.changeNode2HasPlanNode(lawRoot, chkIsDeletedShow.Checked)
        Else
            tvPlan.Nodes.Clear()
            ' Inside this Else both plan-code boxes are unchecked, so the condition effectively
            ' depends on chkIsPlanTv alone.
            If (chkIsPlanPrimary.Checked OrElse chkIsPlanSec.Checked) OrElse chkIsPlanTv.Checked Then
                DTPlan = NORVEVIATanghihCommon.getLawPlanDT(a_lawId.ToString.Trim, chkIsDeletedShow.Checked, False, v_functionName & ".", rdoFirstContent.Checked, v_planFilter)
                DTPlan.DefaultView.Sort = "caption"
                If chkIsPlanTv.Checked Then
                    splStructure.Panel2Collapsed = False
                    Call getPlanTree(Nothing, Nothing, DTPlan, mnuPlan_ShowAllPlan.Checked)
                Else
                    splStructure.Panel2Collapsed = True
                End If
            End If
            ' DTPlan is loaded here only when the planned or unplanned filter needs hasSec and the
            ' tree branch did not already load it.
            If DTPlan Is Nothing AndAlso (chkPlanShowOnly.Checked OrElse chkNotPlanShowOnly.Checked) Then
                DTPlan = NORVEVIATanghihCommon.getLawPlanDT(a_lawId.ToString.Trim, chkIsDeletedShow.Checked, False, v_functionName & ".", rdoFirstContent.Checked, v_planFilter)
            End If


        End If

        Dim txtLaw As New System.Text.StringBuilder("")
        If (chkIsTopicNahad.Checked) Then
            ' Law-level topics go first in the HTML body and as a "lawtopic" child of the root.
            txtLaw.Append(getLawTopic(a_lawId))
            Dim strCode4 As String = getLawTopicText(a_lawId)
            Dim lawNode As New LawNode("کدهاي ساير منابع:" & strCode4, a_lawId, 0, "lawtopic", "", Nothing)

            lawRoot.Nodes.Add(lawNode)

        End If
        If chkIsNasekh.Checked Then
            ' Passing "0" picks the v_dtRel rows whose id is 0, so law-level approvals are placed
            ' before any section.
            txtLaw.Append(getApprovedSecRelation("0"))
        End If
        ' Starting at -2 makes the first row differ from the "previous" one. Later rows that
        ' repeat the previous TextOrder are skipped for display but still get their approvals
        ' appended.
        Dim numTextOrderOLD As Integer = -2

        ' The law id must exist in lwlaw, since Rows(0) is read directly. A null status becomes 0.
        Dim LawStatus As Integer = CInt(getDT("select isnull(F_CMBASETABLEID_LASTSTATUS,0) lwstatus from lwlaw where id=" & a_lawId.ToString.Trim, v_functionName & ".getLawStatus." & a_lawId.ToString.Trim).Rows(0)(0))
        Dim prevText As String = ""
        ' These are the law's sections indexed by keywords of the current plan. The table is
        ' sorted by f_lwsectionid and handed to systemCondidate4Code for each row.
        Dim DTSysCand As DataTable = getDT("select f_lwsectionid from lwlawindex where f_lwlawid=" & a_lawId.ToString.Trim & " AND f_lwkeywordid in (select f_lwkeywordid from MMKeyword where f_lwplanid=" & getPlanCurrID() & ") ", v_functionName & ".getSysCondidSec4Plan." & a_lawId.ToString.Trim)
        DTSysCand.DefaultView.Sort = "f_lwsectionid"
        For Each Row As DataRowView In rstSection.DefaultView

            If numTextOrderOLD <> Row("TextOrder") Then
                Dim planText1 As String = ""
                Dim planText2 As String = ""
                Dim planText3 As String = ""
                Dim strFullPath As String = ""
                ' Single and double quotes are stripped from the section text. The same stripped
                ' text goes into the paragraph and into the sectiontext node.
                Dim strSec As String = Replace(Replace(Row("SectionText").ToString, "'", ""), """", "")
                Dim ColorSec As Color = Color.Black


                Dim isSysCand As Boolean = NORVEVIATanghihCommon.systemCondidate4Code(Row("id"), DTSysCand)
                Dim sSysCand As String = ""
                ' The second assignment overwrites the first. A candidate section therefore gets a
                ' solid border and a yellow background added to its style.
                If isSysCand Then
                    sSysCand = """;border:solid"""
                    sSysCand = ";border-style:solid;background-color:yellow"
                End If
                ' A status below 1, including the 0 from isnull, renders black. Any other status
                ' except 1 uses getLawStatusColor. Status 1 renders red when LawStatus is 7, 5 or
                ' 9, and otherwise uses its own status colour. Each paragraph gets the id "secId"
                ' plus the section id.
                If (Row("F_CMBaseTableID_SectionStatus") < 1) Then
                    prevText = "<p dir=""rtl"" id=""secId" & Row("Id").ToString.Trim & """ style=""color:Black" & sSysCand & """>" & sd(Row("fullpath")) & "<br/>" & strSec & "</p>"
                ElseIf Row("F_CMBaseTableID_SectionStatus") <> 1 Then


                    ColorSec = getLawStatusColor_Color(Row("F_CMBaseTableID_SectionStatus"))
                    prevText = "<p dir=""rtl"" id=""secId" & Row("Id").ToString.Trim & """ style=""color:" & getLawStatusColor(Row("F_CMBaseTableID_SectionStatus")) & sSysCand & """>" & sd(Row("fullpath")) & "<br/>" & strSec & "</p>"

                Else
                    If LawStatus = 7 OrElse LawStatus = 5 OrElse LawStatus = 9 Then

                        ColorSec = Color.Red
                        prevText = "<p dir=""rtl"" id=""secId" & Row("Id").ToString.Trim & """ style=""color:Red" & sSysCand & """>" & sd(Row("fullpath")) & "<br/>" & strSec & "</p>"
                    Else
                        ColorSec = getLawStatusColor_Color(Row("F_CMBaseTableID_SectionStatus"))
                        If Row("F_CMBaseTableID_SectionStatus") = 11 Then
                            prevText = "<p dir=""rtl"" id=""secId" & Row("Id").ToString.Trim & """ style=""color:" & getLawStatusColor(Row("F_CMBaseTableID_SectionStatus")) & sSysCand & """>" & "<b>تفسير :</b>" & sd(Row("fullpath")) & "<br/>" & strSec & "</p>"
                        Else
                            prevText = "<p dir=""rtl"" id=""secId" & Row("Id").ToString.Trim & """ style=""color:" & getLawStatusColor(Row("F_CMBaseTableID_SectionStatus")) & sSysCand & """>" & sd(Row("fullpath")) & "<br/>" & strSec & "</p>"
                        End If
                    End If
                End If
                If chkIsPlanPrimary.Checked OrElse chkIsPlanSec.Checked Then
                    ' Every occurrence of each split-plan sectext in prevText, the full path
                    ' included, is wrapped in an "#" link.
                    DTPlanMerge.DefaultView.RowFilter = "  " & "istaghti" & "<>'0' and f_lwlawsecid=" & Row("Id").ToString.Trim
                    For Each RowPlan As DataRowView In DTPlanMerge.DefaultView
                        If Not sd(RowPlan("sectext")).ToString.Trim.Equals("") Then
                            prevText = Replace(prevText, sd(RowPlan("sectext")).ToString, "<a href=""#"">" & sd(RowPlan("sectext")).ToString.Trim & "</a>")
                        End If
                    Next
                End If
                Dim checkBox As String = ""
                If chkIsTopicNahad.Checked Then
                    Dim txtCode As String = ""
                    dtSecTopic.DefaultView.RowFilter = "F_SectionID=" & Row("id").ToString.Trim
                    Dim strResouce As String = ""
                    ' Topic captions are joined with a trailing dash, for example "A-B-". The same
                    ' list feeds the HTML paragraph and the topicnahad node.
                    For Each RowTopic As DataRowView In dtSecTopic.DefaultView
                        strResouce &= RowTopic("topiccap") & "-"
                    Next
                    txtCode = "<p dir=""rtl"" style=""color:BLUE"">" & " کدهاي ساير منابع : " & strResouce & "</p>"
                    checkBox = txtCode


                    strFullPath = "کدهاي ساير منابع:" & strResouce
                End If
                Dim hasMerge As Boolean = False, hasSec As Boolean = False
                Dim txtSecPlan As String = ""
                If chkIsPlanPrimary.Checked OrElse chkIsPlanSec.Checked Then
                    Dim txtCode As String = ""
                    ' The view now holds only this section's plan rows. hasSec becomes True if any
                    ' of them has recstate 0.
                    DTPlan.DefaultView.RowFilter = "f_lwlawsecid=" & Row("id").ToString.Trim
                    Dim txtCode1 As String = ""
                    Dim txtCode2 As String = ""
                    Dim txtCode3A As String = ""
                    Dim txtCode3B As String = ""
                    Dim prevSec As String = ""
                    For Each RowPlan As DataRowView In DTPlan.DefaultView
                        If RowPlan("recstate") = 0 Then hasSec = True
                        hasMerge = True
                        If sd(RowPlan("sectext")).ToString.Trim.Equals("") Then
                            If RowPlan("planstate") = 1 Then

                                Dim planText As String = NORVEVIATanghihCommon.getPlanDesc(RowPlan.Row, mnuPlanDetailFilter_username.Checked, mnuPlanDetailFilter_time.Checked)
                                If Not txtCode1.Contains(planText) Then
                                    txtCode1 &= planText
                                End If

                            Else
                                Dim planText As String = NORVEVIATanghihCommon.getPlanDesc(RowPlan.Row, mnuPlanDetailFilter_username.Checked, mnuPlanDetailFilter_time.Checked)
                                If Not txtCode2.Contains(planText) Then
                                    txtCode2 &= planText
                                End If
                            End If
                        Else
                            ' A row with the same sectext as the previous row adds only its
                            ' description. A new sectext opens an entry "link:description",
                            ' prefixed with " | " when the group already has text. Example:
                            ' planstate-1 rows with sectext a, a, b give "<a>a</a>:d1d2 |
                            ' <a>b</a>:d3".
                            If prevSec.Trim.Equals(sd(RowPlan("sectext")).ToString.Trim) Then
                                Dim planText As String = NORVEVIATanghihCommon.getPlanDesc(RowPlan.Row, mnuPlanDetailFilter_username.Checked, mnuPlanDetailFilter_time.Checked)

                                If RowPlan("planstate") = 1 Then

                                    If Not txtCode3A.Contains(planText) Then
                                        txtCode3A &= planText
                                    End If

                                Else
                                    If Not txtCode3B.Contains(planText) Then
                                        txtCode3B &= planText
                                    End If


                                End If
                            Else
                                If RowPlan("planstate") = 1 Then

                                    Dim planText As String = IIf(txtCode3A.Trim.Equals(""), "", " | ") & "<a href=" & """" & "#" & """" & ">" & sd(RowPlan("sectext")).ToString.Trim & "</a>" & ":" & NORVEVIATanghihCommon.getPlanDesc(RowPlan.Row, mnuPlanDetailFilter_username.Checked, mnuPlanDetailFilter_time.Checked)

                                    If Not txtCode3A.Contains(planText) Then
                                        txtCode3A &= planText
                                    End If

                                Else
                                    Dim planText As String = IIf(txtCode3B.Trim.Equals(""), "", " | ") & "<a href=" & """" & "#" & """" & ">" & sd(RowPlan("sectext")).ToString.Trim & "</a>" & ":" & NORVEVIATanghihCommon.getPlanDesc(RowPlan.Row, mnuPlanDetailFilter_username.Checked, mnuPlanDetailFilter_time.Checked)

                                    If Not txtCode3B.Contains(planText) Then
                                        txtCode3B &= planText
                                    End If
                                End If
                            End If
                        End If
                        ' prevSec is updated on every row, including rows without sectext. So an
                        ' empty-sectext row between two equal sectexts restarts the grouping.
                        prevSec = sd(RowPlan("sectext")).ToString.Trim
                    Next
                    ' Primary codes appear only when chkIsPlanPrimary is checked and secondary
                    ' codes only when chkIsPlanSec is checked. Split codes appear whenever they
                    ' are non-empty.
                    txtCode = "<p dir=""rtl"" style=""color:BLUE"">" & _
                       " " & IIf(chkIsPlanPrimary.Checked AndAlso Not txtCode1.Equals(""), " کدهاي اصلي : " & txtCode1 & "<br/>", "") & IIf(chkIsPlanSec.Checked AndAlso Not txtCode2.Equals(""), "<a style=""color:RED"">  کدهاي فرعي : " & txtCode2 & "</a>", "") & _
                       IIf(txtCode3A.Equals(""), "", "<br/>  کدهاي تقطيع اصلي: " & txtCode3A) & IIf(txtCode3B.Equals(""), "", "<br/> کدهاي تقطيع فرعي: " & txtCode3B) & "</p> "
                    txtSecPlan = txtCode
                    If Not txtCode1.Equals("") Then
                        planText1 = "کدهاي اصلي:" & txtCode1
                    End If
                    If Not txtCode2.Equals("") Then
                        planText2 = "کدهاي فرعي:" & txtCode2
                    End If
                    If Not txtCode3A.Trim.Equals("") Then
                        planText3 = " کدهاي تقطيع اصلي :" & txtCode3A

                    End If
                    If Not txtCode3B.Trim.Equals("") Then
                        planText3 &= " کدهاي تقطيع فرعي :" & txtCode3B
                    End If
                ElseIf DTPlan IsNot Nothing Then
                    ' Without the code boxes, hasSec is still worked out from DTPlan so the
                    ' visibility test below can use it.
                    For Each RowPlan As DataRow In DTPlan.Select("f_lwlawsecid=" & Row("id").ToString.Trim)
                        If RowPlan("recstate") = 0 Then hasSec = True
                    Next
                End If

                ' A section is shown when it is a system candidate under chkIsSecSystemCondid, or
                ' is unplanned under chkNotPlanShowOnly, or is planned under chkPlanShowOnly. It
                ' is also shown when all three boxes share one state. Example: all three unchecked
                ' makes the last clause true, so every section is shown.
                If (chkIsSecSystemCondid.Checked AndAlso isSysCand) OrElse (chkNotPlanShowOnly.Checked AndAlso Not hasSec) OrElse (chkPlanShowOnly.Checked AndAlso hasSec) OrElse (chkNotPlanShowOnly.Checked = chkPlanShowOnly.Checked AndAlso chkIsSecSystemCondid.Checked = chkPlanShowOnly.Checked) Then
                    txtLaw.Append(checkBox & txtSecPlan)
                    txtLaw.Append(prevText)
                End If
                Dim hasNote As Boolean = False
                Dim txtNoteSec As String = ""
                ' Section notes are appended whenever they exist, regardless of the visibility
                ' test above. The node below is added only for visible sections.
                If chkIsNote.Checked Then
                    DTNote.DefaultView.RowFilter = "f_lwsecid=" & Row("id").ToString.Trim
                    Dim txtNoteTmp = New System.Text.StringBuilder("يادداشت :")
                    If (DTNote.DefaultView.Count = 0) Then
                        txtNoteTmp.Clear()
                    Else
                        hasNote = True
                    End If
                    For Each RowNote As DataRowView In DTNote.DefaultView
                        txtNoteTmp.Append("<br/>")
                        If Not (g_UserCurr.isUserMojriOnly AndAlso Not sd(RowNote("username")).ToString.ToLower.Trim.Equals((g_UserCurr.usrname.ToLower.Trim))) OrElse NORVEVIATanghihCommon.hasUserAccess(sd(RowNote("username")).ToString) Then
                            txtNoteTmp.Append(System.Net.WebUtility.HtmlEncode(sd(RowNote("username")).ToString.Trim))
                            txtNoteTmp.Append(" : ")
                        End If
                        txtNoteTmp.Append("<br/>" & Replace(System.Net.WebUtility.HtmlEncode(sd(RowNote("notetext")).ToString.Trim), vbCrLf, "<br/>"))
                    Next

                    If (hasNote) Then
                        txtLaw.Append("<p  style=""color:GREEN"">" & txtNoteTmp.ToString & "</p>")
                    End If
                    txtNoteSec = txtNoteTmp.ToString
                End If

                ' This is the same visibility test as above, with the last equality written in the
                ' other order. It decides whether the section gets a separator and its tree nodes.
                If (chkIsSecSystemCondid.Checked AndAlso isSysCand) OrElse (chkNotPlanShowOnly.Checked AndAlso Not hasSec) OrElse (chkPlanShowOnly.Checked AndAlso hasSec) OrElse (chkNotPlanShowOnly.Checked = chkPlanShowOnly.Checked AndAlso chkPlanShowOnly.Checked = chkIsSecSystemCondid.Checked) Then
                    txtLaw.Append("<p  style=""color:BLACK""><hr></p>")
                    ' The fullpath node carries prevText. Candidate sections get a suffix on their
                    ' caption. Its child nodes take the section colour chosen above.
                    Dim lawNodeFP As New LawNode(sd(Row("FULLPATH")) & IIf(isSysCand, "(پيشنهادي سامانه)", ""), a_lawId, Row("id"), "fullpath", prevText, mnuSec)
                    lawRoot.Nodes.Add(lawNodeFP)
                    lawNodeFP.Tag = ""
                    lawNodeFP.ForeColor = ColorSec
                    Dim lawNodeText As New LawNode(strSec, a_lawId, Row("id"), "sectiontext", "", mnuSec)
                    lawNodeFP.Nodes.Add(lawNodeText)
                    lawNodeText.ForeColor = ColorSec

                    If (hasSec) Then
                        ' A node is marked only when the section has an active plan row, and
                        ' either chkSearchInPlans is checked or one of its code texts contains the
                        ' current plan caption.
                        If (chkSearchInPlans.Checked OrElse planText1.Contains(v_planCurrCap) OrElse planText2.Contains(v_planCurrCap) OrElse planText3.Contains(v_planCurrCap)) Then
                            NORVEVIATanghihCommon.changeNode2HasPlanNode(lawNodeFP, chkIsDeletedShow.Checked)
                        End If
                    End If
                    If chkIsPlanPrimary.Checked Then
                        Dim lawNodeplan1 As New LawNode(planText1, a_lawId, Row("id"), "plan1", "", Nothing) : lawNodeplan1.ForeColor = Color.Blue : lawNodeFP.Nodes.Add(lawNodeplan1)
                    End If

                    If chkIsPlanSec.Checked Then
                        Dim lawNodeplan2 As New LawNode(planText2, a_lawId, Row("id"), "plan2", "", Nothing) : lawNodeplan2.ForeColor = Color.Blue : lawNodeFP.Nodes.Add(lawNodeplan2)
                    End If
                    If (chkIsPlanPrimary.Checked OrElse chkIsPlanSec.Checked) Then
                        ' The plan3 node is added whenever either code box is checked, even when
                        ' planText3 is empty.
                        Dim lawNodeplan3 As New LawNode(planText3, a_lawId, Row("id"), "plan3", "", Nothing) : lawNodeplan3.ForeColor = Color.Blue : lawNodeFP.Nodes.Add(lawNodeplan3)
                    End If

                    If chkIsTopicNahad.Checked Then

                        Dim lawNodeTopicNahad As New LawNode(strFullPath, a_lawId, Row("id"), "topicnahad", "", Nothing) : lawNodeTopicNahad.ForeColor = Color.Black : lawNodeFP.Nodes.Add(lawNodeTopicNahad)
                    End If

                    If chkIsNote.Checked AndAlso hasNote Then
                        Dim lawNodeNote As New LawNode(txtNoteSec, a_lawId, Row("id"), "note", "", Nothing) : lawNodeNote.ForeColor = Color.Green : lawNodeFP.Nodes.Add(lawNodeNote)
                    End If



                End If

                ' DoEvents runs once per distinct section so the UI keeps responding on long laws.
                ' It also means other events can run while the build is unfinished.
                Application.DoEvents()

            End If
            ' This is updated for every row, so a run of rows with the same TextOrder shows only
            ' its first row.
            numTextOrderOLD = Row("TextOrder")

            ' Approvals are appended for every row, including duplicate-TextOrder rows and
            ' sections hidden by the filters.
            If chkIsNasekh.Checked Then
                txtLaw.Append(getApprovedSecRelation(Row("id").ToString.Trim))
            End If

        Next

        Try
            tv1.Nodes.Add(lawRoot)
            If tv1.Nodes.Count > 0 Then tv1.Nodes(0).Expand()
            If tvPlan.Nodes.Count = 1 Then tvPlan.Nodes(0).Expand()
            ' Law notes are placed first in a green paragraph, closed by the "</p>" appended to
            ' txtNote. The whole text then goes through CRLF to <br/>, getPersianAlphabetic and
            ' getPersianHalfSpace before being wrapped.
            If (chkIsNote.Checked AndAlso existNote) Then
                Dim text As New System.Text.StringBuilder("")
                txtNote.Append("</p>")
                text.Append("<p  style=""color:GREEN"">" & txtNote.ToString)
                text.Append(txtLaw)
                txtMatnHighlight.Tag = "<html><body id=""mmbody"" dir=""rtl"">" & getPersianHalfSpace(getPersianAlphabetic(MReplace(text.ToString, vbCrLf, "<br/>"))) & "</body></html>"
                getBodyContentHTML = txtMatnHighlight.Tag
            Else
                txtMatnHighlight.Tag = "<html><body id=""mmbody"" dir=""rtl"">" & getPersianHalfSpace(getPersianAlphabetic(MReplace(txtLaw.ToString, vbCrLf, "<br/>"))) & "</body></html>"
                getBodyContentHTML = txtMatnHighlight.Tag
            End If
        Catch ex As Exception
            ' On any error in the final assembly, a message box is shown. Execution then jumps to
            ' the fallback.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "body error")
            GoTo kk

        End Try
        Exit Function
kk:
        ' The fallback returns the raw txtLaw text with no html/body wrapper, no law notes and no
        ' Persian conversions. It is still stored in txtMatnHighlight.Tag.
        txtMatnHighlight.Tag = txtLaw.ToString
        getBodyContentHTML = txtMatnHighlight.Tag
        Exit Function



    End Function

End Class
