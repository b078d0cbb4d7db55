Partial Public Class frmNORVEVIAApprovedManagement
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the law with this id: finds its sno and goes there.
    ''' </summary>
    Public Sub gotoLawWithID(ByVal a_lwLawId As Decimal, ByVal a_isClearFilter As Boolean)
        gotoLawWithSNO(NORVEVIATanghihCommon.getLawSNOFromID(a_lwLawId), a_isClearFilter)
    End Sub

    ''' <summary>
    ''' Shows the law with this sno. With a_isClearFilter the law filters are emptied first, so
    ''' the law is found whatever was filtered before.
    ''' </summary>
    Public Sub gotoLawWithSNO(ByVal a_lwLawSNO As Decimal, ByVal a_isClearFilter As Boolean)
        If a_isClearFilter Then
            txtDateF.Text = "" : txtDateTo.Text = "" : txtLawNoF.Text = "" : txtLawNoT.Text = ""
            chkSearchInPlans.Checked = False : chkSearchInNotPlans.Checked = False
            chkIsShowActivrPlanApproved.Checked = False : chkIsSystemCondidatedApproved.Checked = False
            chkIsLaw.Checked = False : chkIsRegulation.Checked = False : chkIsCongress.Checked = False
            vp_approverFilter = ""
            cmbLetter.SelectedIndex = -1
        End If
        ' "next" shows the first law whose sno is above v_lawSNO, that is this one.
        v_lawSNO = a_lwLawSNO - 1
        search("next")
    End Sub

    ''' <summary>
    ''' Runs the search in the given direction and keeps the filters and the law reached for the
    ''' next opening (read back by loadDefs under the same keys).
    ''' </summary>
    Private Sub goNavigate(ByVal a_navType As String)
        search(a_navType)
        Dim l_sec As String = Me.v_callerName & g_UserCurr.usrname
        For Each l_ctl As Control In New Control() {txtDateF, txtDateTo, txtLawNoF, txtLawNoT, txtRecCount, txtMatnHighlight, txtRecNo}
            SaveSetting("Tanghih", l_sec, l_ctl.Name, l_ctl.Text)
        Next
        For Each l_chk As CheckBox In New CheckBox() {chkIsPlanTv, chkIsNasekh, chkIsNote, chkIsPlanPrimary, chkIsPlanSec, chkIsShowActivrPlanApproved, chkIsTopicNahad,
                                                      chkNotPlanShowOnly, chkPlanShowOnly, chkSearchInNotPlans, chkSearchInPlans, chkIsMatnShow, chkIsLaw, chkIsRegulation,
                                                      chkIsSystemCondidatedApproved, chkIsSecSystemCondid}
            SaveSetting("Tanghih", l_sec, l_chk.Name, IIf(l_chk.Checked, "1", "0"))
        Next
        SaveSetting("Tanghih", l_sec, "IsNotUser", IIf(chkIsNotUser.Checked, "1", "0"))
        SaveSetting("Tanghih", l_sec, "isFirstContent", IIf(rdoFirstContent.Checked, "1", "0"))
        SaveSetting("Tanghih", l_sec, "approverFilter", vp_approverFilter)
        SaveSetting("Tanghih", l_sec, "approverFilterIdsTTP", vp_approverFilterIds)
        SaveSetting("Tanghih", l_sec, "approverFilterIsNOT", IIf(vp_approverFilterIsNOT, "1", "0"))
        SaveSetting("Tanghih", l_sec, "approverFilterTTP", ttp1.GetToolTip(chkIsLaw))
        SaveSetting("Tanghih", l_sec, "LetterID", sd(cmbLetter.SelectedValue).ToString.Trim)
        SaveSetting("Tanghih", l_sec, "planId", getPlanCurrID())
        SaveSetting("Tanghih", l_sec, "userId", getUserId())
        ' Kept as "next" from the sno before this law, so the next opening shows this law again.
        SaveSetting("Tanghih", l_sec, "navType", "next")
        SaveSetting("Tanghih", l_sec, "lastOPT", v_lastOPT.ToString.Trim)
        SaveSetting("Tanghih", l_sec, "lastWCTotal", v_lastWCTotal)
        SaveSetting("Tanghih", l_sec, "lastSysCondid", IIf(v_lastSysCondid, "1", "0"))
        SaveSetting("Tanghih", l_sec, "lastIsActivePlan", IIf(v_lastIsActivePlan, "1", "0"))
        SaveSetting("Tanghih", l_sec, "lawSNO", (v_lawSNO - 1).ToString.Trim)
    End Sub

    ''' <summary>
    ''' Shows the plan and user the coding buttons work with as their tooltips.
    ''' </summary>
    Private Sub setTooltipCoding()
        Dim l_tip As String = "ساختار موضوعي: " & getPlanCurrCap() & vbCrLf & "کاربر: " & getUserName()
        ttp1.SetToolTip(btnPlanPrimary, l_tip)
        ttp1.SetToolTip(btnPlanSecondary, l_tip)
    End Sub

    ''' <summary>
    ''' Filter on lwlawplan (lp) for the codes whose makers the plan detail menu shows: the user's
    ''' group, supervisors (group type 2), executors (group type 1), the other groups, and users in
    ''' no group. "" when all are shown.
    ''' </summary>
    Private Function getPlanUserFilter() As String
        If mnuPlanDetailFilter_mygroup.Checked AndAlso mnuPlanDetailFilter_Nezarat.Checked AndAlso mnuPlanDetailFilter_Mojri.Checked AndAlso
            mnuPlanDetailFilter_Advar.Checked AndAlso mnuPlanDetailFilter_OtherCode.Checked Then Return ""
        Dim l_grpUsers As String = "select usrname from NORVEVIAUser where id in (select f_aipuserid from NORVEVIAUser_Group where F_NORVEVIAGroupID in (select id from NORVEVIAGroup where "
        Dim l_res As String = ""
        If mnuPlanDetailFilter_mygroup.Checked Then l_res &= " OR lp.username in (" & g_UserCurr.UserNameListSameGroupWC("usrname", True, True) & ") "
        If mnuPlanDetailFilter_Nezarat.Checked Then l_res &= " OR lp.username in (" & l_grpUsers & "F_NORVEVIAGroupTypeID=2))) "
        If mnuPlanDetailFilter_Mojri.Checked Then l_res &= " OR lp.username in (" & l_grpUsers & "F_NORVEVIAGroupTypeID=1))) "
        If mnuPlanDetailFilter_Advar.Checked Then l_res &= " OR lp.username in (" & l_grpUsers & "not F_NORVEVIAGroupTypeID in (1,2)))) "
        If mnuPlanDetailFilter_OtherCode.Checked Then l_res &= " OR not lp.username in (" & l_grpUsers & "1=1))) "
        If l_res.Equals("") Then Return " 1=0 "
        Return l_res.Substring(4)
    End Function

    ''' <summary>
    ''' Codes the right-clicked section with the plan of the menu item; with a_isCopyAll the plan
    ''' chosen in the combo is added as its secondary code too.
    ''' </summary>
    Private Sub insertPlan(ByVal a_isPrimary As Boolean, ByVal a_planId As String, ByVal a_planCap As String, ByVal a_isCopyAll As Boolean)
        If v_nodeRClickedLates Is Nothing Then Exit Sub
        Dim l_cNm As String = v_callerName & Me.Name & ".insertPlan."
        Try
            NORVEVIATanghihCommon.insertPlan(CDec(a_planId), v_nodeRClickedLates.lwSectionID, a_isPrimary, "", l_cNm)
            If a_isCopyAll AndAlso Val(getPlanCurrID()) > 0 Then
                NORVEVIATanghihCommon.insertPlan(CDec(getPlanCurrID()), v_nodeRClickedLates.lwSectionID, False, "", l_cNm)
            End If
        Catch ex As Exception
            showErrorMSG(ex, "خطا در ثبت " & a_planCap)
        End Try
    End Sub

    ''' <summary>
    ''' Codes every section of the shown law with the plan of the menu item; with a_isCopyAll the
    ''' plan chosen in the combo is added to them as secondary code too. Then shows the law again.
    ''' </summary>
    Private Sub insertPlanAllSection(ByVal a_isPrimary As Boolean, ByVal a_planId As String, ByVal a_planCap As String, ByVal a_isCopyAll As Boolean)
        If v_lawID <= 0 Then Exit Sub
        Dim l_cNm As String = v_callerName & Me.Name & ".insertPlanAllSection."
        Try
            NORVEVIATanghihCommon.insertPlanAllSec(CDec(a_planId), v_lawID.ToString, a_isPrimary, "", l_cNm)
            If a_isCopyAll AndAlso Val(getPlanCurrID()) > 0 Then
                NORVEVIATanghihCommon.insertPlanAllSec(CDec(getPlanCurrID()), v_lawID.ToString, False, "", l_cNm)
            End If
        Catch ex As Exception
            showErrorMSG(ex, "خطا در ثبت " & a_planCap)
        End Try
        fetchLawText(v_lawID)
    End Sub

    ''' <summary>Right-clicking a section opens the section menu (coding) for it.</summary>
    Private Sub tv1_NodeMouseClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles tv1.NodeMouseClick
        If e.Button <> MouseButtons.Right OrElse Not TypeOf e.Node Is LawNode Then Exit Sub
        v_nodeRClickedLates = e.Node
        mnuSec.Show(tv1, e.Location)
    End Sub

    Private Sub btnAddNote_Click(sender As Object, e As EventArgs) Handles btnAddNote.Click
        AddNote2LawSec()
    End Sub

    Private Sub btnGoToLawWithSNO_Click(sender As Object, e As EventArgs) Handles btnGoToLawWithSNO.Click
        Dim l_sno As String = InputBox("شماره مصوبه", btnGoToLawWithSNO.Text, v_lawSNO.ToString)
        If Val(l_sno) > 0 Then gotoLawWithSNO(Val(l_sno), True)
    End Sub

    Private Sub btnIncreaseDecrease_Click(sender As Object, e As EventArgs) Handles btnIncrease.Click, btnDecrease.Click
        ' Same zoom as the simple law view: the saved font size times a factor that grows or
        ' shrinks by 1.5 each click.
        v_zoomFactor = IIf(sender Is btnIncrease, v_zoomFactor * 1.5, v_zoomFactor / 1.5)
        Dim l_fontName As String = GetSetting("MMLawTanghih", g_UserCurr.usrname + "UsrPrf", "FNTN", "Tahoma")
        Dim l_fontSize As String = GetSetting("MMLawTanghih", g_UserCurr.usrname + "UsrPrf", "FNTS", "30")
        mdlDB.setUserFontStr(l_fontName, (Val(l_fontSize) * v_zoomFactor).ToString.Trim)
        DisplayHtml(sd(wb1.Tag).ToString, wb1, False)
    End Sub

    ''' <summary>
    ''' A changed plan, user or display option shows the current law again with it.
    ''' </summary>
    Private Sub viewOption_Changed(sender As Object, e As EventArgs) Handles cmbPlan.SelectedIndexChanged, cmbUser.SelectedIndexChanged,
        chkIsMatnShow.CheckedChanged, chkIsNote.CheckedChanged, chkIsNasekh.CheckedChanged, chkIsPlanPrimary.CheckedChanged, chkIsPlanSec.CheckedChanged,
        chkIsTopicNahad.CheckedChanged, chkIsDeletedShow.CheckedChanged, rdoFirstContent.CheckedChanged, chkPlanShowOnly.CheckedChanged,
        chkNotPlanShowOnly.CheckedChanged, chkPlanShowOnlyUser.CheckedChanged, chkPlanShowOnlyUserNot.CheckedChanged, chkIsSecSystemCondid.CheckedChanged,
        mnuPlanDetailFilter_mygroup.CheckedChanged, mnuPlanDetailFilter_Nezarat.CheckedChanged, mnuPlanDetailFilter_Mojri.CheckedChanged, mnuPlanDetailFilter_Advar.CheckedChanged,
        mnuPlanDetailFilter_OtherCode.CheckedChanged, mnuPlanDetailFilter_time.CheckedChanged, mnuPlanDetailFilter_username.CheckedChanged
        If v_ignorePlanChanged OrElse v_ignoreUserChanged OrElse v_ignoreMatnChecked Then Exit Sub
        setTooltipCoding()
        If v_lawID > 0 Then
            tv1.Tag = ""
            fetchLawText(v_lawID)
        End If
    End Sub

    ''' <summary>
    ''' Codes the right-clicked section, or with the "All" items every section of the law, with the
    ''' plan chosen in the combo.
    ''' </summary>
    Private Sub mnuSecPlan_Click(sender As Object, e As EventArgs) Handles mnuSec_PrimPlan.Click, mnuSec_SecPlan.Click, mnuSec_PrimPlanAll.Click, mnuSec_SecondPlanAll.Click
        If Val(getPlanCurrID()) <= 0 Then
            MsgBox("ساختار موضوعي (پلان) انتخاب نشده است", MsgBoxStyle.Critical)
            Exit Sub
        End If
        Dim l_isPrimary As Boolean = (sender Is mnuSec_PrimPlan OrElse sender Is mnuSec_PrimPlanAll)
        If sender Is mnuSec_PrimPlanAll OrElse sender Is mnuSec_SecondPlanAll Then
            insertPlanAllSection(l_isPrimary, getPlanCurrID(), getPlanCurrCap(), False)
        ElseIf v_nodeRClickedLates IsNot Nothing Then
            insertPlan(l_isPrimary, getPlanCurrID(), getPlanCurrCap(), False)
            NORVEVIATanghihCommon.refreshLawNodePlan(v_nodeRClickedLates, chkIsDeletedShow.Checked)
            NORVEVIATanghihCommon.changeNode2HasPlanNode(v_nodeRClickedLates, getPlanCurrID(), chkIsDeletedShow.Checked)
            tv1.Tag = ""
            afterSelectLawNode(v_nodeRClickedLates)
        End If
    End Sub

    Private Sub mnuApproved_LawAllNaskh_Click(sender As Object, e As EventArgs) Handles mnuApproved_LawAllNaskh.Click
        If v_lawID <= 0 Then Exit Sub
        NORVEVIATanghihCommon.showNaskh(v_lawID, 0, txtApproved.Text.Trim, "", Val(getPlanCurrID()), v_callerName & Me.Name & ".LawAllNaskh.")
    End Sub

    Private Sub mnuApproved_ApprovedRelationList_Click(sender As Object, e As EventArgs) Handles mnuApproved_ApprovedRelationList.Click, mnuApproved_ApprovedRelationListEffective.Click
        If v_lawID <= 0 Then Exit Sub
        NORVEVIATanghihCommon.showEffecter_EffectedList(sender Is mnuApproved_ApprovedRelationList, v_lawID, txtApproved.Text.Trim, Val(getPlanCurrID()),
                                                        v_callerName & Me.Name & ".showApprovedEffected_EffectiveList.")
    End Sub

    Private Sub mnuApproved_LawRelationCandidateList_Click(sender As Object, e As EventArgs) Handles mnuApproved_LawRelationCandidateList.Click
        If v_lawID <= 0 Then Exit Sub
        Dim l_frm As New frmNORVEVIAApprovedRelatedCandidate
        l_frm.v_callerName = v_callerName & Me.Name & ".lwRelated."
        l_frm.loadData(v_lawID.ToString, getPlanCurrID(), v_callerName & Me.Name)
        l_frm.MdiParent = g_mdiForm
        l_frm.Show()
    End Sub

    Private Sub mnuApproved_LawSameList_Click(sender As Object, e As EventArgs) Handles mnuApproved_LawSameList.Click
        Dim l_frm As New frmApprovedSameList
        l_frm.v_Id = -1
        l_frm.txtCaption.Text = txtApproved.Text.Trim
        l_frm.txtDate.Text = ""
        l_frm.txtSno.Text = v_lawSNO
        l_frm.dgv1.DataSource = NORVEVIATanghihCommon.getLawDTSameCap(txtApproved.Text.Trim, "")
        l_frm.Text = txtApproved.Text.Trim
        l_frm.v_cap = txtApproved.Text.Trim
        l_frm.v_tblName = ""
        l_frm.ShowDialog()
    End Sub

    Private Sub mnuPlan_Show_Click(sender As Object, e As EventArgs) Handles mnuPlan_ShowPlanHasSec.Click, mnuPlan_ShowAllPlan.Click
        mnuPlan_ShowAllPlan.Checked = sender Is mnuPlan_ShowAllPlan
        mnuPlan_ShowPlanHasSec.Checked = Not mnuPlan_ShowAllPlan.Checked
        viewOption_Changed(sender, e)
    End Sub

    Private Sub chkIsPlanTv_CheckedChanged(sender As Object, e As EventArgs) Handles chkIsPlanTv.CheckedChanged
        If Not v_ignoreChkIsLawPlanTvChecked Then viewOption_Changed(sender, e)
    End Sub

    ''' <summary>The first (raw, unified) text of the law shown.</summary>
    Private Sub btnEditSec_Click(sender As Object, e As EventArgs) Handles btnEditSec.Click, mnuApproved_ApprovedSectionText.Click
        If v_lawID <= 0 Then Exit Sub
        Dim l_frm As New frmApprovedTextMNG With {.MdiParent = MdiParent}
        l_frm.Show()
        l_frm.showLawText(v_lawID, txtApproved.Text.Trim, v_callerName & Me.Name & ".showLawTextRaw.")
    End Sub

    Private Sub mnuApproved_ApprovedHeaderEdit_Click(sender As Object, e As EventArgs) Handles mnuApproved_ApprovedHeaderEdit.Click
        If v_lawID <= 0 Then Exit Sub
        Dim l_frm As New frmNORVEVIAApprovedDML With {.v_callerName = v_callerName & Me.Name & ".", .MdiParent = MdiParent}
        l_frm.Show()
        l_frm.init(v_lawID.ToString, txtApproved.Text.Trim)
    End Sub

    Private Sub mnuApproved_ApprovedInsert_Click(sender As Object, e As EventArgs) Handles mnuApproved_ApprovedInsert.Click
        Dim l_frm As New frmNORVEVIAApprovedInsert With {.MdiParent = MdiParent}
        l_frm.Show()
    End Sub

    ''' <summary>Naskh of the section chosen in the tree (of the whole law when none is).</summary>
    Private Sub mnuApproved_LawValidationSarih_Click(sender As Object, e As EventArgs) Handles mnuApproved_LawValidationSarih.Click
        If TypeOf tv1.SelectedNode Is LawNode AndAlso tv1.SelectedNode.Parent IsNot Nothing Then
            NORVEVIATanghihCommon.showNaskh(CType(tv1.SelectedNode, LawNode), Val(getPlanCurrID()), v_callerName & Me.Name & ".SecNaskh.")
        Else
            mnuApproved_LawAllNaskh_Click(sender, e)
        End If
    End Sub
End Class
