' Restores this form's filters, check boxes, text fields, combo selections and some internal state
' from per-user settings read with GetSetting, then runs a search. Every value comes from the
' "Tanghih" application under a section built from the caller name followed by the current user
' name, so each caller and user pair keeps its own copy. Each read passes the control's current
' value as the default, so a missing key leaves that control unchanged. The four navigation
' buttons share one handler that adjusts the record number box and then calls goNavigate with a
' direction word.
Partial Public Class frmNORVEVIAApprovedManagement
    Inherits System.Windows.Forms.Form

    Private WithEvents v_frmPlanSelect As frmPlan

    ''' <summary>
    ''' Restores saved state and then searches. Boolean keys hold "1" or "0", and most are read
    ''' through Val, so any stored string whose numeric value is nonzero counts as True.
    ''' </summary>
    Sub loadDefs()
        Application.DoEvents()
        ' Val("1") gives 1, so the item is checked. Both "0" and a non-numeric string such as "x"
        ' give 0, so it is unchecked.
        mnuPlanDetailFilter_Advar.Checked = Not Val(GetSetting("Tanghih", Me.v_callerName & g_UserCurr.usrname, mnuPlanDetailFilter_Advar.Name, IIf(mnuPlanDetailFilter_Advar.Checked, "1", "0"))) = 0
        mnuPlanDetailFilter_Mojri.Checked = Not Val(GetSetting("Tanghih", Me.v_callerName & g_UserCurr.usrname, mnuPlanDetailFilter_Mojri.Name, IIf(mnuPlanDetailFilter_Mojri.Checked, "1", "0"))) = 0
        mnuPlanDetailFilter_mygroup.Checked = Not Val(GetSetting("Tanghih", Me.v_callerName & g_UserCurr.usrname, mnuPlanDetailFilter_mygroup.Name, IIf(mnuPlanDetailFilter_mygroup.Checked, "1", "0"))) = 0
        mnuPlanDetailFilter_Nezarat.Checked = Not Val(GetSetting("Tanghih", Me.v_callerName & g_UserCurr.usrname, mnuPlanDetailFilter_Nezarat.Name, IIf(mnuPlanDetailFilter_Nezarat.Checked, "1", "0"))) = 0
        mnuPlanDetailFilter_OtherCode.Checked = Not Val(GetSetting("Tanghih", Me.v_callerName & g_UserCurr.usrname, mnuPlanDetailFilter_OtherCode.Name, IIf(mnuPlanDetailFilter_OtherCode.Checked, "1", "0"))) = 0
        mnuPlanDetailFilter_time.Checked = Not Val(GetSetting("Tanghih", Me.v_callerName & g_UserCurr.usrname, mnuPlanDetailFilter_time.Name, IIf(mnuPlanDetailFilter_time.Checked, "1", "0"))) = 0
        mnuPlanDetailFilter_username.Checked = Not Val(GetSetting("Tanghih", Me.v_callerName & g_UserCurr.usrname, mnuPlanDetailFilter_username.Name, IIf(mnuPlanDetailFilter_username.Checked, "1", "0"))) = 0

        ' The approver filter IDs are stored under the key "approverFilterIdsTTP", not under a
        ' name derived from the field.
        vp_approverFilter = GetSetting("Tanghih", Me.v_callerName & g_UserCurr.usrname, "approverFilter", vp_approverFilter)
        vp_approverFilterIds = GetSetting("Tanghih", Me.v_callerName & g_UserCurr.usrname, "approverFilterIdsTTP", vp_approverFilterIds)
        ' Unlike the Val-based flags, only the exact string "1" gives True, so a stored "2" gives
        ' False. A missing key defaults to "1" and gives True.
        vp_approverFilterIsNOT = IIf(GetSetting("Tanghih", Me.v_callerName & g_UserCurr.usrname, "approverFilterIsNOT", "1").Equals("1"), True, False)

        ' The tooltip text of chkIsLaw is restored from its own key, "approverFilterTTP".
        ttp1.SetToolTip(Me.chkIsLaw, GetSetting("Tanghih", Me.v_callerName & g_UserCurr.usrname, "approverFilterTTP", ttp1.GetToolTip(Me.chkIsLaw)))
        ' Text box keys are the control names, so renaming a control orphans its saved value.
        txtDateF.Text = GetSetting("Tanghih", Me.v_callerName & g_UserCurr.usrname, txtDateF.Name, txtDateF.Text)
        txtDateTo.Text = GetSetting("Tanghih", Me.v_callerName & g_UserCurr.usrname, txtDateTo.Name, txtDateTo.Text)
        txtLawNoF.Text = GetSetting("Tanghih", Me.v_callerName & g_UserCurr.usrname, txtLawNoF.Name, txtLawNoF.Text)
        txtLawNoT.Text = GetSetting("Tanghih", Me.v_callerName & g_UserCurr.usrname, txtLawNoT.Name, txtLawNoT.Text)
        txtRecCount.Text = GetSetting("Tanghih", Me.v_callerName & g_UserCurr.usrname, txtRecCount.Name, txtRecCount.Text)
        txtMatnHighlight.Text = GetSetting("Tanghih", Me.v_callerName & g_UserCurr.usrname, txtMatnHighlight.Name, txtMatnHighlight.Text)
        txtRecNo.Text = GetSetting("Tanghih", Me.v_callerName & g_UserCurr.usrname, txtRecNo.Name, txtRecNo.Text)

        ' The flag is True only for the duration of the assignment below and is reset straight
        ' after it, so any code that checks it while Checked changes sees True.
        v_ignoreChkIsLawPlanTvChecked = True
        chkIsPlanTv.Checked = Not Val(GetSetting("Tanghih", Me.v_callerName & g_UserCurr.usrname, chkIsPlanTv.Name, IIf(chkIsPlanTv.Checked, "1", "0"))) = 0
        v_ignoreChkIsLawPlanTvChecked = False

        chkIsNasekh.Checked = Not Val(GetSetting("Tanghih", Me.v_callerName & g_UserCurr.usrname, chkIsNasekh.Name, IIf(chkIsNasekh.Checked, "1", "0"))) = 0
        chkIsNote.Checked = Not Val(GetSetting("Tanghih", Me.v_callerName & g_UserCurr.usrname, chkIsNote.Name, IIf(chkIsNote.Checked, "1", "0"))) = 0


        chkIsPlanPrimary.Checked = Not Val(GetSetting("Tanghih", Me.v_callerName & g_UserCurr.usrname, chkIsPlanPrimary.Name, IIf(chkIsPlanPrimary.Checked, "1", "0"))) = 0
        chkIsPlanSec.Checked = Not Val(GetSetting("Tanghih", Me.v_callerName & g_UserCurr.usrname, chkIsPlanSec.Name, IIf(chkIsPlanSec.Checked, "1", "0"))) = 0

        chkIsShowActivrPlanApproved.Checked = Not Val(GetSetting("Tanghih", Me.v_callerName & g_UserCurr.usrname, chkIsShowActivrPlanApproved.Name, IIf(chkIsShowActivrPlanApproved.Checked, "1", "0"))) = 0


        chkIsTopicNahad.Checked = Not Val(GetSetting("Tanghih", Me.v_callerName & g_UserCurr.usrname, chkIsTopicNahad.Name, IIf(chkIsTopicNahad.Checked, "1", "0"))) = 0

        chkNotPlanShowOnly.Checked = Not Val(GetSetting("Tanghih", Me.v_callerName & g_UserCurr.usrname, chkNotPlanShowOnly.Name, IIf(chkNotPlanShowOnly.Checked, "1", "0"))) = 0
        chkPlanShowOnly.Checked = Not Val(GetSetting("Tanghih", Me.v_callerName & g_UserCurr.usrname, chkPlanShowOnly.Name, IIf(chkPlanShowOnly.Checked, "1", "0"))) = 0
        chkSearchInNotPlans.Checked = Not Val(GetSetting("Tanghih", Me.v_callerName & g_UserCurr.usrname, chkSearchInNotPlans.Name, IIf(chkSearchInNotPlans.Checked, "1", "0"))) = 0
        chkSearchInPlans.Checked = Not Val(GetSetting("Tanghih", Me.v_callerName & g_UserCurr.usrname, chkSearchInPlans.Name, IIf(chkSearchInPlans.Checked, "1", "0"))) = 0

        ' The same bracketing is used here with v_ignoreMatnChecked for the chkIsMatnShow
        ' assignment.
        v_ignoreMatnChecked = True
        chkIsMatnShow.Checked = Not Val(GetSetting("Tanghih", Me.v_callerName & g_UserCurr.usrname, chkIsMatnShow.Name, IIf(chkIsMatnShow.Checked, "1", "0"))) = 0
        v_ignoreMatnChecked = False

        ' Val turns a damaged or non-numeric stored value into 0 instead of raising an error.
        v_lastOPT = Val(GetSetting("Tanghih", Me.v_callerName & g_UserCurr.usrname, "lastOPT", v_lastOPT.ToString.Trim))
        v_lastWCTotal = GetSetting("Tanghih", Me.v_callerName & g_UserCurr.usrname, "lastWCTotal", v_lastWCTotal)

        ' Any exception raised while assigning SelectedValue is caught and ignored, so the rest of
        ' the restore still runs.
        Try
            Me.cmbLetter.SelectedValue = GetSetting("Tanghih", Me.v_callerName & g_UserCurr.usrname, "LetterID", sd(cmbLetter.SelectedValue).ToString.Trim)
        Catch ex As Exception

        End Try
        ' These are internal fields, not controls, and they use the same "1" or "0" encoding as
        ' the check boxes.
        v_lastSysCondid = Not Val(GetSetting("Tanghih", Me.v_callerName & g_UserCurr.usrname, "lastSysCondid", IIf(v_lastSysCondid, "1", "0"))) = 0
        v_lastIsActivePlan = Not Val(GetSetting("Tanghih", Me.v_callerName & g_UserCurr.usrname, "lastIsActivePlan", IIf(v_lastIsActivePlan, "1", "0"))) = 0
        v_lawSNO = Val(GetSetting("Tanghih", Me.v_callerName & g_UserCurr.usrname, "lawSNO", v_lawSNO.ToString.Trim))

        chkIsLaw.Checked = Not Val(GetSetting("Tanghih", Me.v_callerName & g_UserCurr.usrname, chkIsLaw.Name, IIf(chkIsLaw.Checked, "1", "0"))) = 0
        chkIsRegulation.Checked = Not Val(GetSetting("Tanghih", Me.v_callerName & g_UserCurr.usrname, chkIsRegulation.Name, IIf(chkIsRegulation.Checked, "1", "0"))) = 0
        chkIsSystemCondidatedApproved.Checked = Not Val(GetSetting("Tanghih", Me.v_callerName & g_UserCurr.usrname, chkIsSystemCondidatedApproved.Name, IIf(chkIsSystemCondidatedApproved.Checked, "1", "0"))) = 0

        ' The saved direction defaults to "next" and is passed to search at the end of this
        ' method.
        Dim vl_navType As String = GetSetting("Tanghih", Me.v_callerName & g_UserCurr.usrname, "navType", "next")
        ' CStr(Val(...)) normalizes the stored ID. For example " 12 " becomes "12", and
        ' non-numeric text becomes "0".
        cmbPlan.SelectedValue = CStr(Val(GetSetting("Tanghih", Me.v_callerName & g_UserCurr.usrname, "planId", sd(cmbPlan.SelectedValue).ToString.Trim)))
        cmbUser.SelectedValue = CStr(Val(GetSetting("Tanghih", Me.v_callerName & g_UserCurr.usrname, "userId", sd(cmbUser.SelectedValue).ToString.Trim)))
        chkIsSecSystemCondid.Checked = Not Val(GetSetting("Tanghih", Me.v_callerName & g_UserCurr.usrname, chkIsSecSystemCondid.Name, IIf(chkIsSecSystemCondid.Checked, "1", "0"))) = 0
        ' This key is the literal "IsNotUser", not the control's Name.
        chkIsNotUser.Checked = Not Val(GetSetting("Tanghih", Me.v_callerName & g_UserCurr.usrname, "IsNotUser", IIf(chkIsNotUser.Checked, "1", "0"))) = 0

        ' Only a trimmed "1" selects the first-content option. Any other value selects the
        ' last-content option, so exactly one of the two radio buttons ends up checked.
        Dim vLstAnswerType As String = GetSetting("Tanghih", Me.v_callerName & g_UserCurr.usrname, "isFirstContent", IIf(rdoFirstContent.Checked, "1", "0"))
        If vLstAnswerType.Trim.Equals("1") Then
            rdoFirstContent.Checked = True
            rdoLastContent.Checked = False
        Else
            rdoFirstContent.Checked = False
            rdoLastContent.Checked = True
        End If

        ' The search runs last, after every control has its restored value, and uses the saved
        ' direction.
        setTooltipCoding()
        search(vl_navType)
    End Sub
    ''' <summary>
    ''' One handler serves all four buttons and picks the action by comparing sender to each button.
    ''' </summary>
    Private Sub btnGotoFirst_Click(sender As System.Object, e As System.EventArgs) Handles btnGotoFirst.Click, btnGotoLast.Click, btnGotoPrev.Click, btnGotoNext.Click
        If sender Is btnGotoFirst Then
            ' First and Last leave txtRecNo as it is.
            goNavigate("first")
        ElseIf sender Is btnGotoLast Then
            goNavigate("last")
        ElseIf sender Is btnGotoNext Then
            ' The record number is raised only if it stays within the count. With RecNo 5 and
            ' RecCount 5 it stays 5, but goNavigate("next") is still called.
            If Val(txtRecNo.Text) + 1 <= Val(txtRecCount.Text) Then
                txtRecNo.Text = (Val(txtRecNo.Text) + 1).ToString
            End If
            goNavigate("next")
        ElseIf sender Is btnGotoPrev Then
            ' The record number is lowered only while it is above zero, so 1 becomes 0 and 0 stays
            ' 0. goNavigate("prev") is called in either case.
            If Val(txtRecNo.Text) > 0 Then
                txtRecNo.Text = (Val(txtRecNo.Text) - 1).ToString
            End If
            goNavigate("prev")
        End If

    End Sub

End Class
