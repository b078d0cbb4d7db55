' Menu click handlers for the main MDI form, plus one database maintenance routine. Most handlers
' either pass the work to cManager() between WaitCursor and DefCursor, or create a child form,
' attach it to g_mdiForm, show and maximize it, call DoEvents and then call its init. The View
' menu item that shows or hides tbc1 sets g_mdiForm, so it decides whether later child forms open
' inside this window. g_UserCurr supplies the user for permission capture, saved settings and
' activity reports. updateLWSectionHierarchy rebuilds dotted path strings for law sections through
' repeated SQL passes.
Imports System.Drawing.Printing
Imports System.Linq
Imports System.Text.RegularExpressions


Imports DataGridViewAutoFilter
Imports RenteFen.myCMS


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


#Region "file"


    ''' <summary>
    ''' Shows the wait cursor, asks cManager() to open the view, then restores the default cursor.
    ''' This is the pattern for most cManager handlers in this file. The menu item's own caption and
    ''' the tab control tbc1 are passed along.
    ''' </summary>
    Private Sub mnuAction_ApprovedManagement_Click(sender As Object, e As EventArgs) Handles mnuAction_ApprovedManagement.Click
        WaitCursor(Me)
        ' sender is typed As Object, so sender.text is resolved by late binding. This only works
        ' because the sender is the clicked menu item, which has a Text property.
        cManager().showNORVEVIAApprovedMNG(sender.text, tbc1)
        DefCursor(Me)
    End Sub

    Private Sub mnuAdminAction_ActStop_Click(sender As Object, e As EventArgs) Handles mnuAdminAction_ActStop.Click
        WaitCursor(Me)
        cManager().AdminStop()
        DefCursor(Me)
    End Sub

    Private Sub mnuAdminAction_ActStart_Click(sender As Object, e As EventArgs) Handles mnuAdminAction_ActStart.Click
        WaitCursor(Me)
        cManager().AdminStart()
        DefCursor(Me)
    End Sub

    Private Sub mnuApproved_wordmeans_Click(sender As Object, e As EventArgs) Handles mnuApproved_wordmeans.Click
        WaitCursor(Me)
        cManager().showWordMean(sender.text)
        DefCursor(Me)
    End Sub

    Private Sub mnuActions_lwLawIndexing_Click(sender As Object, e As EventArgs) Handles mnuActions_lwLawIndexing.Click
        WaitCursor(Me)
        cManager().showLawIndexing(sender.text)
        DefCursor(Me)
    End Sub

    Private Sub mnuFile_UserFont_Click(sender As Object, e As EventArgs) Handles mnuFile_UserFont.Click
        ShowFont()
    End Sub

#End Region

#Region "Group"
    ''' <summary>
    ''' The Group handlers call cManager() directly, with no wait-cursor wrapping.
    ''' </summary>
    Private Sub mnuMNG_GroupENT_Click(sender As Object, e As EventArgs) Handles mnuMNG_GroupENT.Click
        cManager().showGroupENT()
    End Sub

    Private Sub mnuMNG_GroupList_Click(sender As Object, e As EventArgs) Handles mnuMNG_GroupList.Click
        cManager().showGroupManagement()

    End Sub

#End Region

#Region "NORVEVIA"


    Private Sub mnuDashboard_DashboardManager_Click(sender As Object, e As EventArgs) Handles mnuDashboard_DashboardManager.Click
        cManager().showNORVEVIADashMNG()
    End Sub

    Private Sub mnuDashboard_ReportManager_Click(sender As Object, e As EventArgs) Handles mnuDashboard_ReportManager.Click
        cManager().showNORVEVIAReport()
    End Sub


#Region "approvalLaw"

    Private Sub mnuApproved_hvm_Click(sender As Object, e As EventArgs) Handles mnuApproved_hvm.Click

    End Sub


    Private Sub mnuApproved_quran_Click(sender As Object, e As EventArgs) Handles mnuApproved_quran.Click

    End Sub

    Private Sub mnuApproved_ShoraNegahbanFlow_Click(sender As Object, e As EventArgs) Handles mnuApproved_ShoraNegahbanFlow.Click

    End Sub

    Private Sub mnuApproved_ShoraNegahbanHoghooghi_Click(sender As Object, e As EventArgs) Handles mnuApproved_ShoraNegahbanHoghooghi.Click

    End Sub

#End Region

#Region "Report"
    Private Sub mnuRPT_ApprovesNotPlan_Click(sender As Object, e As EventArgs) Handles mnuRPT_ApprovesNotPlan.Click

    End Sub

    Private Sub mnuRPT_ApprovalsPlanComp_Click(sender As Object, e As EventArgs) Handles mnuRPT_ApprovalsPlanComp.Click

    End Sub

    Private Sub mnuRPT_ApprovalsNotComplete_Click(sender As Object, e As EventArgs) Handles mnuRPT_ApprovalsNotComplete.Click

    End Sub

    Private Sub mnuRPT_PlanSummuray_Click(sender As Object, e As EventArgs) Handles mnuRPT_PlanSummuray.Click

    End Sub


#End Region

#Region "Tanghihat"
    Private Sub mnuTotalLaw_TanghihTaghnin_Click(sender As Object, e As EventArgs) Handles mnuTotalLaw_TanghihTaghnin.Click

    End Sub

#End Region


#End Region

    Private Sub mnuFile_LawBrowser4Update_AddPermissionList_Click(sender As Object, e As EventArgs) Handles mnuFile_LawBrowser4Update_AddPermissionList.Click

        ' Form.ActiveControl is checked first, so permissions are recorded for the focused control
        ' when there is one. Otherwise the application's active form (Form.ActiveForm) is used.
        ' Only the first branch shows the confirmation box, and the final branch just beeps.
        If ActiveControl IsNot Nothing Then
            ' The same object, text and name go to both calls: one records controls and the other
            ' records menus for the permission lists.
            g_UserCurr.addPermissionFormCTLs(Me.ActiveControl, Me.ActiveControl.Text, Me.ActiveControl.Name)
            g_UserCurr.addPermissionFormMenues(Me.ActiveControl, Me.ActiveControl.Text, Me.ActiveControl.Name)
            MsgBox("ok", MsgBoxStyle.Information, "")
        ElseIf ActiveForm IsNot Nothing Then
            g_UserCurr.addPermissionFormCTLs(ActiveForm, ActiveForm.Text, ActiveForm.Name)
            g_UserCurr.addPermissionFormMenues(ActiveForm, ActiveForm.Text, ActiveForm.Name)
        Else
            Beep()
        End If

    End Sub

    Private Sub mnuWindows_hor_Click(sender As Object, e As EventArgs) Handles mnuWindows_hor.Click
        ' LayoutMdi arranges only the MDI child windows of this form. The four Windows items
        ' differ only in the MdiLayout value they pass.
        Me.LayoutMdi(MdiLayout.TileHorizontal)
    End Sub

    Private Sub mnuWindows_ver_Click(sender As Object, e As EventArgs) Handles mnuWindows_ver.Click
        Me.LayoutMdi(MdiLayout.TileVertical)
    End Sub

    Private Sub mnuWindows_cascade_Click(sender As Object, e As EventArgs) Handles mnuWindows_cascade.Click
        Me.LayoutMdi(MdiLayout.Cascade)
    End Sub

    Private Sub mnuWindows_time_Click(sender As Object, e As EventArgs) Handles mnuWindows_time.Click
        ' ArrangeIcons lines up minimized children only and leaves open windows where they are.
        Me.LayoutMdi(MdiLayout.ArrangeIcons)
    End Sub


    Private Sub mnuDashboard_meList_Click(sender As Object, e As EventArgs) Handles mnuDashboard_meList.Click

    End Sub


    Private Sub mnuActions_SearchApprovedList_Click(sender As Object, e As EventArgs) Handles mnuActions_SearchApprovedList.Click
        ' Unlike the g_mdiForm handlers further down, this form is always parented to Me and
        ' registered with tbc1 through add2Tab before it is shown.
        Dim f As New frmNORVEVIAApprovedList
        f.MdiParent = Me
        cManager.add2Tab(f, tbc1)
        f.Show()
    End Sub


    Private Sub mnuCMS_IdentificationInfo_Click(sender As Object, e As EventArgs) Handles mnuCMS_IdentificationInfo.Click
        WaitCursor(Me)
        cManager().showNORVEVIALawConformity(sender.Text)
        DefCursor(Me)
    End Sub


    Private Sub mnuAction_ApprovedValidation_Click(sender As Object, e As EventArgs) Handles mnuAction_ApprovedValidation.Click
        WaitCursor(Me)
        cManager().showApprovedStatus(sender.Text)
        DefCursor(Me)
    End Sub

    Private Sub mnuMng_NORVEVIALetter_Plan_List_Click(sender As Object, e As EventArgs) Handles mnuMng_NORVEVIALetter_Plan_List.Click
        WaitCursor(Me)
        cManager.showPlanLetter()
        DefCursor(Me)
    End Sub

    Private Sub mnuMng_DelPlanAllSecALaw_Click(sender As Object, e As EventArgs) Handles mnuMng_DelPlanAllSecALaw.Click
        WaitCursor(Me)
        cManager.showPlanRemoveAllSecc()
        DefCursor(Me)

    End Sub

    Private Sub mnuMng_NORVEVIALetterReferList_Click(sender As Object, e As EventArgs) Handles mnuMng_NORVEVIALetterReferList.Click
        WaitCursor(Me)
        cManager.showLetterReferList()
        DefCursor(Me)
    End Sub


    Private Sub mnuFile_isToolbarShow_CheckedChanged(sender As Object, e As EventArgs) Handles mnuFile_isToolbarShow.CheckedChanged
        ' The toolbar panel simply follows the menu item's check state, so the two cannot drift
        ' apart.
        Me.pnlToolbar.Visible = Me.mnuFile_isToolbarShow.Checked
        ' The setting is saved only when a current user exists, because the section name is built
        ' from g_UserCurr.usrname.
        If g_UserCurr IsNot Nothing Then
            ' SaveSetting stores the value per user under application MMLawTanghih, section
            ' usrname followed by mainSearchTool, key isShow. For example, user ali gets section
            ' alimainSearchTool, with "1" when the toolbar is visible and "0" when it is hidden.
            SaveSetting("MMLawTanghih", g_UserCurr.usrname & "mainSearchTool", "isShow", IIf(pnlToolbar.Visible, "1", "0"))
        End If
    End Sub

    Private Sub mnuWindows_showTabCtl_Click(sender As Object, e As EventArgs) Handles mnuWindows_showTabCtl.Click
        ' The tab control's visibility follows the check state.
        Me.tbc1.Visible = Me.mnuWindows_showTabCtl.Checked
        ' g_mdiForm is the parent used by the child-form handlers below. With tabs visible it
        ' becomes Nothing, so those forms open as separate top-level windows. With tabs hidden it
        ' is Me, so they open as MDI children here.
        If tbc1.Visible Then
            g_mdiForm = Nothing
        Else
            g_mdiForm = Me
        End If
    End Sub

    Private Sub mnuDashboard_UserSystemTimeUsage_Click(sender As Object, e As EventArgs) Handles mnuDashboard_UserSystemTimeUsage.Click
        WaitCursor(Me)
        cManager.showUserSystemTimeUsage()
        DefCursor(Me)
    End Sub


    Private Sub mnuDashboard_UserSystemTimeUsage_selfinput_Click(sender As Object, e As EventArgs) Handles mnuDashboard_UserSystemTimeUsage_selfinput.Click
        Try
            ' The user id is trimmed text, and getDate is passed as both date arguments. Any
            ' exception is caught and shown through showErrorMSG rather than escaping the click.
            NORVEVIATanghihCommon.showUserActivites_Selfdeclaration(g_UserCurr.UserId.ToString.Trim, getDate, getDate, "")
        Catch ex As Exception
            showErrorMSG(ex, "خطا در نمايش فرم کارکرد کاربر")
        End Try
    End Sub

    Private Sub mnuDashboard_UserSystemTimeUsage_userbase_Click(sender As Object, e As EventArgs) Handles mnuDashboard_UserSystemTimeUsage_userbase.Click
        Try
            NORVEVIATanghihCommon.showUserActivites_system(g_UserCurr.UserId.ToString.Trim, getDate, getDate, "")
        Catch ex As Exception
            showErrorMSG(ex, "خطا در نمايش فرم کارکرد کاربر")
        End Try
    End Sub

    Private Sub mnuActions_WordBookProcessing_Click(sender As Object, e As EventArgs) Handles mnuActions_WordBookProcessing.Click
        WaitCursor(Me)
        cManager.showWordBookProcessing(sender.Text)
        DefCursor(Me)
    End Sub

    ''' <summary>
    ''' The Windows menu list is rebuilt each time the menu opens, so it reflects the child forms
    ''' that exist at that moment.
    ''' </summary>
    Private Sub mnuWindows_DropDownOpening(sender As Object, e As EventArgs) Handles mnuWindows.DropDownOpening
        refreshMDIList()
    End Sub


    Private Sub MnuFile_LawBrowser4Update_updateLWSectionHierarchyField_Click(sender As Object, e As EventArgs) Handles mnuFile_LawBrowser4Update_updateLWSectionHierarchyField.Click
        updateLWSectionHierarchy()
    End Sub
    ''' <summary>
    ''' Rebuilds lwsection.hr for every section of laws whose lwlaw.islaw is non-zero. The path is a
    ''' dot-separated chain of ids from the root section, for example ".12.40.77.". The result is
    ''' then copied into lwsectionf.HIERARCHY. Each step runs through SQLExecCMD or getDT with a tag
    ''' made of the form name and the step name.
    ''' </summary>
    Private Sub updateLWSectionHierarchy()


        ' DefCursor sits after the Try, so the cursor is restored even when a statement fails. Any
        ' failure is reported, and the statements that already ran stay applied.
        WaitCursor(Me)
        Try
            'اصلاح ساختار فهرست گذاري 

            SQLExecCMD("update lwsection set hr ='.'+ltrim(rtrim(str(id)))+'.'  where isnull(f_parentid,0)=0 AND  f_lwlawid in (select id from lwlaw where islaw<>0 ) ", Me.Name & ".updateLWSectionHierarchy.hr.1")
            ' All non-root paths are cleared so that every child path is recomputed from the
            ' freshly set roots. No stale value can survive.
            SQLExecCMD("update lwsection set hr ='' where isnull(f_parentid,0)<>0 AND  f_lwlawid in (select id from lwlaw where islaw<>0 ) ", Me.Name & ".updateLWSectionHierarchy.hr.clear")


            ' The loop continues while some non-root section still has an empty hr but its parent
            ' already has one. Each pass therefore fills exactly one more tree level. Sections
            ' whose parent never receives a path, such as a missing parent or a parent cycle,
            ' never match this test, so they cannot keep the loop running.
            While getDT("select top 1 * from (select hr,(select hr from lwsection l2 where l2.id=l1.f_parentid) hrParent from lwsection l1 where isnull(f_parentid,0) <>0 AND f_lwlawid in (select id from lwlaw where islaw<>0 ) ) aa where isnull(hrParent,'')<>'' and ltrim(rtrim(isnull(hr,'')))='' ", Me.Name & ".updateLWSectionHierarchy.checkWhile").Rows.Count > 0
                ' Appends the row's own id to the parent's path. With root 12 at ".12.", child 40
                ' becomes ".12.40." in the first pass, and its child 77 becomes ".12.40.77." in
                ' the next pass. Rows are limited to those found by the loop test, so a non-empty
                ' parent path is never concatenated with a NULL.
                SQLExecCMD("update lwsection set hr=(select hr from lwsection l2 where l2.id=lwsection.f_parentid)+ltrim(rtrim(str(id)))+'.' where  ltrim(rtrim(isnull(hr,'')))='' and id in (select id from (select id,hr,(select hr from lwsection l2 where l2.id=l1.f_parentid) hrParent from lwsection l1 where isnull(f_parentid,0) <>0 AND f_lwlawid in (select id from lwlaw where islaw<>0 ) ) aa where isnull(hrParent,'')<>'' and ltrim(rtrim(isnull(hr,'')))='') ", Me.Name & ".updateLWSectionHierarchy.hr.2")
            End While
            ' Copies the finished path to the lwsectionf row with the same id. An lwsectionf row
            ' with no matching lwsection id gets NULL from the subquery.
            SQLExecCMD("update lwsectionf set HIERARCHY =(select hr from lwsection where lwsectionf.id=lwsection.id)  where  f_lwlawid in (select id from lwlaw where islaw<>0 ) ", Me.Name & ".updateLWSectionHierarchy.hr.3")

        Catch ex As Exception
            showErrorMSG(ex, "خطا در بازسازي ساختار فهرست گذاري")
        End Try
        DefCursor(Me)

    End Sub

    ''' <summary>
    ''' Opens the overall report with an empty argument. Failures are shown with showErrorMSG
    ''' instead of propagating.
    ''' </summary>
    Private Sub MnuDashboard_TotalReportAll_Click(sender As Object, e As EventArgs) Handles mnuDashboard_TotalReportAll.Click
        Try
            NORVEVIATanghihCommon.showTotalReport("")
        Catch ex As Exception
            showErrorMSG(ex, "خطا در نمايش فرم آمار جامع")
        End Try
    End Sub

    Private Sub MnuEstelam_Form_Click(sender As Object, e As EventArgs) Handles mnuEstelam_Form.Click
        cManager.showNORVEVIAEstelamForm()
    End Sub
    Private Sub MnuEstelam_List_Click(sender As Object, e As EventArgs) Handles mnuEstelam_List.Click
        cManager.showNORVEVIAEstelamList()
    End Sub

    Private Sub MnuEstelam_parlimentmembers_Click(sender As Object, e As EventArgs) Handles mnuEstelam_parlimentmembers.Click
        cManager.showParlimentMember()
    End Sub

    Private Sub MnuEstelam_parlimentduration_Click(sender As Object, e As EventArgs) Handles mnuEstelam_parlimentduration.Click
        cManager.showParlimentDuration()
    End Sub

    Private Sub MnuEstelam_parlimentregion_Click(sender As Object, e As EventArgs) Handles mnuEstelam_parlimentregion.Click
        cManager.showParlimentRegion()
    End Sub

    Private Sub MnuEstelam_parlimentcommission_Click(sender As Object, e As EventArgs) Handles mnuEstelam_parlimentcommission.Click
        cManager.showParlimentCommission()
    End Sub

    Private Sub MnuEstelam_ActoinType_Click(sender As Object, e As EventArgs) Handles mnuEstelam_ActoinType.Click
    End Sub

    Private Sub MnuEstelam_Positions_Click(sender As Object, e As EventArgs) Handles mnuEstelam_Positions.Click
        cManager.showParlimentPosition()
    End Sub


    Private Sub MnuAction_NORVEVIADastourThesaurus_Click(sender As Object, e As EventArgs) Handles mnuAction_NORVEVIADastourThesaurus.Click
        cManager.showNORVEVIAThesaurusEX()
    End Sub

    Private Sub MnuAdminAction_AdminErrorDetection_Click(sender As Object, e As EventArgs) Handles mnuAdminAction_AdminErrorDetection.Click
        cManager.showNORVEVIAAdminErrorDetection()
    End Sub

    Private Sub mnuActions_SearchGeneral_Click(sender As Object, e As EventArgs) Handles mnuActions_SearchGeneral.Click

        ' Shows and maximizes the form, then pumps pending window messages with DoEvents so it is
        ' drawn before init runs its loading work.
        Dim f As New frmNORVEVIAApprovedMultiTab
        f.MdiParent = g_mdiForm
        f.Show()
        f.WindowState = FormWindowState.Maximized
        Application.DoEvents()
        f.init()
    End Sub

    ''' <summary>
    ''' The drill-down report receives this form's name plus a dot, the same prefix form used for
    ''' the command tags in updateLWSectionHierarchy.
    ''' </summary>
    Private Sub mnuDashboard_TotalRepotDrillDown_Click(sender As Object, e As EventArgs) Handles mnuDashboard_TotalRepotDrillDown.Click
        Try
            NORVEVIATanghihCommon.showTotalReportDrillDown(Me.Name & ".")
        Catch ex As Exception
            showErrorMSG(ex, "خطا در نمايش فرم آمار جامع")
        End Try
    End Sub

    Private Sub mnuActions_SearchAdvanced_Click(sender As Object, e As EventArgs) Handles mnuActions_SearchAdvanced.Click
        ' Same steps as the general search handler, except that no init call follows.
        Dim f As New frmNORVEVIAAdvancedSearchMultiTab
        f.MdiParent = g_mdiForm
        f.Show()
        f.WindowState = FormWindowState.Maximized
        Application.DoEvents()
    End Sub

    Private Sub mnuAdminAction_FetchLawListAllSources_Click(sender As Object, e As EventArgs) Handles mnuAdminAction_FetchLawListAllSources.Click
        ' Shows the form maximized and lets it paint, then calls showLists to fill it.
        Dim frm As New frmNORVEVIASourceLawList
        frm.MdiParent = g_mdiForm
        frm.Show()
        frm.WindowState = FormWindowState.Maximized
        Application.DoEvents()
        frm.showLists()
    End Sub

    Private Sub mnuMajles_fetchListOfLawSource_Click(sender As Object, e As EventArgs) Handles mnuMajles_fetchListOfLawSource.Click
        ' Repeats the FetchLawListAllSources handler step for step, so both menu items open the
        ' same form in the same state.
        Dim frm As New frmNORVEVIASourceLawList
        frm.MdiParent = g_mdiForm
        frm.Show()
        frm.WindowState = FormWindowState.Maximized
        Application.DoEvents()
        frm.showLists()

    End Sub

    Private Sub mnuMajles_search_Click(sender As Object, e As EventArgs) Handles mnuMajles_search.Click
        ' Same sequence as mnuActions_SearchGeneral_Click, including the init call after DoEvents.
        Dim f As New frmNORVEVIAApprovedMultiTab
        f.MdiParent = g_mdiForm
        f.Show()
        f.WindowState = FormWindowState.Maximized
        Application.DoEvents()
        f.init()
    End Sub

    Private Sub mnuMajles_searchAdvanced_Click(sender As Object, e As EventArgs) Handles mnuMajles_searchAdvanced.Click
        ' Same as mnuActions_SearchAdvanced_Click: the form is shown maximized with no init call.
        Dim f As New frmNORVEVIAAdvancedSearchMultiTab
        f.MdiParent = g_mdiForm
        f.Show()
        f.WindowState = FormWindowState.Maximized
        Application.DoEvents()
    End Sub

    Private Sub mnuActions_KeywordManager_Click(sender As Object, e As EventArgs) Handles mnuActions_KeywordManager.Click
        ' Follows the show, maximize, DoEvents, init order so the keyword manager is visible
        ' before it loads.
        Dim f As New frmNORVEVIAKeywordCycleManager
        f.MdiParent = g_mdiForm
        f.Show()
        f.WindowState = FormWindowState.Maximized
        Application.DoEvents()
        f.init()
    End Sub

    Private Sub mnuMajles_ApprovedListConfirmation_Click(sender As Object, e As EventArgs) Handles mnuMajles_ApprovedListConfirmation.Click
        ' The form is shown and maximized, and nothing further is called on it here.
        Dim f As New frmNORVEVIAApprovedConformation
        f.MdiParent = g_mdiForm
        f.Show()
        f.WindowState = FormWindowState.Maximized
        Application.DoEvents()

    End Sub

    Private Sub جدولشماره1ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles جدولشماره1ToolStripMenuItem.Click
        ' Each of the four table items passes its own fixed title to the same showApprovedExport
        ' call. Only that string differs between them.
        cManager.showApprovedExport("گزارش شماره 1")
    End Sub

    Private Sub جدولشماره2ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles جدولشماره2ToolStripMenuItem.Click
        cManager.showApprovedExport("گزارش شماره 2")
    End Sub

    Private Sub جدولشماره3ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles جدولشماره3ToolStripMenuItem.Click
        cManager.showApprovedExport("گزارش شماره 3")
    End Sub

    Private Sub جدولشماره4ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles جدولشماره4ToolStripMenuItem.Click
        cManager.showApprovedExport("گزارش شماره 4")
    End Sub

    Private Sub mnuMajles_lwLawTextMangement_Click(sender As Object, e As EventArgs) Handles mnuMajles_lwLawTextMangement.Click
        ' The form is shown maximized, with no init call afterwards.
        Dim f As New frmLawTextManagging
        f.MdiParent = g_mdiForm
        f.Show()
        f.WindowState = FormWindowState.Maximized
        Application.DoEvents()
    End Sub

    Private Sub mnuMajles_ApprovedPlanExpertList_Click(sender As Object, e As EventArgs) Handles mnuMajles_ApprovedPlanExpertList.Click
        ' The window state is not set here, and DoEvents runs twice before init. init receives
        ' this form's name plus a dot as its prefix argument.
        Dim f As New frmApprovedPlanExpertList
        f.MdiParent = g_mdiForm
        f.Show()
        Application.DoEvents()
        Application.DoEvents()
        f.init(Me.Name & ".")
    End Sub

    Private Sub mnuMajles_ApprovedConfirmationSync_Click(sender As Object, e As EventArgs) Handles mnuMajles_ApprovedConfirmationSync.Click
        ' Unlike the other child forms, init runs before Show. Its loading work happens before the
        ' window appears, and the form is maximized only afterwards.
        Dim f As New frmNORVEVIALawConfirmationSync
        f.MdiParent = g_mdiForm
        f.init()
        Application.DoEvents()
        f.Show()
        f.WindowState = FormWindowState.Maximized
        Application.DoEvents()
    End Sub

    Private Sub mnuMajles_PlanComparative_Click(sender As Object, e As EventArgs) Handles mnuMajles_PlanComparative.Click
        ' Same sequence as the expert-list handler: show, two DoEvents calls, then init with the
        ' form-name prefix.
        Dim f As New frmApprovedPlanComparative
        f.MdiParent = g_mdiForm
        f.Show()
        Application.DoEvents()
        Application.DoEvents()
        f.init(Me.Name & ".")
    End Sub

    Private Sub نرمالسازيواژگانهوشمصنوعيToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles نرمالسازيواژگانهوشمصنوعيToolStripMenuItem.Click
        ' Opened modally with ShowDialog and no MDI parent, so the main window waits until this
        ' dialog closes.
        Dim f As New frmNormalsazi
        f.ShowDialog()
    End Sub

    Private Sub mnuMajles_EffecterList_Click(sender As Object, e As EventArgs) Handles mnuMajles_EffecterList.Click
        ' Same show, two DoEvents, init(prefix) sequence as the other plan list handlers, parented
        ' to g_mdiForm.
        Dim f As New frmNORVEVIAApprovedEffecterList
        f.MdiParent = g_mdiForm
        f.Show()
        Application.DoEvents()
        Application.DoEvents()
        f.init(Me.Name & ".")
    End Sub

End Class
