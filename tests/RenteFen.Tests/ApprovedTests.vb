''' <summary>
''' Approved-law screens, each job started the way frmMain starts it (MDI mode, tabs hidden),
''' against the stand-in service, signed in as the sample user norvevia (sample laws 1 and 2).
''' </summary>
<Xunit.Collection("Core")>
Public Class ApprovedTests
    Implements IClassFixture(Of CoreFixture)

    ''' <summary>
    ''' Most tests start here. It sets the module-wide current user, tab control and MDI parent that
    ''' the forms read from mdlDB, so a test that skips it runs on whatever an earlier test left
    ''' there. Rows(0) throws if the user row is missing.
    ''' </summary>
    Private Shared Function signIn() As clsManager
        mdlDB.setCurrUser(New NORVEVIAUserCurr(mdlDB.getDT("select * from NORVEVIAUser where usrname='norvevia'").Rows(0)))
        mdlDB.g_tabCTL = New TabControl With {.Visible = False}
        Dim l_mdi As New Form With {.IsMdiContainer = True}
        ' Each call builds and shows a new container and never closes the one before, so the
        ' containers pile up over a run. Forms given mdlDB.g_mdiForm as MdiParent open inside the
        ' latest one.
        l_mdi.Show()
        mdlDB.g_mdiForm = l_mdi
        Return New clsManager(l_mdi)
    End Function

    ''' <summary>
    ''' This counts the rows left visible through DefaultView, so any RowFilter the form applied is
    ''' taken into account, unlike Rows.Count. CType throws InvalidCastException if the grid is
    ''' bound to anything but a DataTable.
    ''' </summary>
    Private Shared Function rows(ByVal a_dgv As DataGridView) As Integer
        Return CType(a_dgv.DataSource, DataTable).DefaultView.Count
    End Function

    <Fact>
    Public Sub ApprovedManagement_GoesToTheLawAsked()
        signIn()
        Dim l_frm As New frmNORVEVIAApprovedManagement
        l_frm.Show()
        l_frm.loadData()
        l_frm.gotoLawWithID(2, True)
        ' The check is on v_lawSNO, so it proves the form landed on the row of law id 2, whose
        ' sample SNO the test expects to be 1002.
        Assert.Equal(1002, l_frm.v_lawSNO)
        l_frm.chkIsMatnShow.Checked = True
        ' The test relies on ticking chkIsMatnShow to fill wb1. It looks for a phrase of sample
        ' law 2 in wb1.Tag passed through mdlDB.sd.
        Assert.Contains("در اجراي قانون نمونه", mdlDB.sd(l_frm.wb1.Tag))
    End Sub

    <Fact>
    Public Sub LawNoteList_ListsANoteWritten()
        Dim l_mgr As clsManager = signIn()
        Dim l_note As New frmNote With {.v_lawId = "1", .v_secId = "2"}
        l_note.Show()
        l_note.txtNote.Text = "يادداشت آزمون مصوبات"
        l_note.btnSave.PerformClick()
        l_mgr.showLawNoteList("notes")
        ' DataTable.Select() with no filter returns every current row whatever the grid's view
        ' hides, so the note only has to be in the list's table, not visible.
        Assert.Contains(CType(l_mgr.fLawNoteList.dgv1.DataSource, DataTable).Select(), Function(r) r("notetext").ToString = "يادداشت آزمون مصوبات")
    End Sub

    <Fact>
    Public Sub TanghihListWithPlan_ListsCodedSections()
        Dim l_mgr As clsManager = signIn()
        l_mgr.showTanghihListWithPlan("tl")
        l_mgr.fTngList.btnSearch.PerformClick()
        Assert.True(rows(l_mgr.fTngList.dgv1) > 0)
    End Sub

    <Fact>
    Public Sub TanghihListWithPlan_GivesBackItsTitleAfterTheSearch()
        Dim l_mgr As clsManager = signIn()
        l_mgr.showTanghihListWithPlan("tl")
        l_mgr.fTngList.btnSearch.PerformClick()
        ' The title passed to showTanghihListWithPlan must still be the form's Text after the
        ' search has run.
        Assert.Equal("tl", l_mgr.fTngList.Text)
    End Sub

    <Fact>
    Public Sub ApprovedRef_ShowsTheSourceAsked()
        signIn()
        Dim l_frm As New frmNORVEVIAApproved
        l_frm.Show()
        l_frm.ShowForm("majles")
        Assert.Equal("مجلس شوراي اسلامي", l_frm.Text)
    End Sub

    <Fact>
    Public Sub SearchGeneral_FindsAndOpensALaw()
        signIn()
        Dim l_frm As New frmNORVEVIAApprovedMultiTab
        l_frm.Show()
        l_frm.init()
        l_frm.NorveviaSimpleSearchUC1.TextSearch = "حقوق شهروندي"
        l_frm.NorveviaSimpleSearchUC1.search()
        ' Exactly one row must match the search text. The tab count checked below includes any tab
        ' the form holds after init, so a change in what init opens changes that number too.
        Assert.Equal(1, rows(l_frm.NorveviaSimpleSearchUC1.dgv1))
        l_frm.showLaw(1, "قانون", "t.")
        Assert.Equal(2, l_frm.tbc.TabPages.Count)
    End Sub

    <Fact>
    Public Sub SearchKnowledge_SearchingAgainCountsTheUse()
        signIn()
        NORVEVIASearchKnowledge.addOrUpdateSearchText("جستجوي آزمون تکرار", "w1", "t.")
        ' The second text differs from the first only by a trailing space, and the second argument
        ' differs too. The query reads just the first joined row and expects both calls to have
        ' counted on one search row (cnt 2) and on a detail row whose own count is also 2.
        NORVEVIASearchKnowledge.addOrUpdateSearchText("جستجوي آزمون تکرار ", "w2", "t.")
        Dim r As DataRow = mdlDB.getDT("select s.cnt,d.cnt dcnt from NORVEVIASearch s inner join NORVEVIASearchDetail d on d.f_NORVEVIASearchid=s.id where s.searchtext='جستجوي آزمون تکرار'").Rows(0)
        Assert.Equal("2|2", r("cnt").ToString & "|" & r("dcnt").ToString)
    End Sub

    <Fact>
    Public Sub SearchAdvanced_OpensTheLawTextInATab()
        signIn()
        Dim l_frm As New frmNORVEVIAAdvancedSearchMultiTab
        l_frm.Show()
        l_frm.addViewApproved(2, "آيين نامه", "t.")
        ' The assignment from Controls(0) is an implicit narrowing conversion. It needs Option
        ' Strict Off and throws InvalidCastException if the first control of the first tab is not
        ' a UCApprovedView.
        Dim l_uc As UCApprovedView = l_frm.tblView.TabPages(0).Controls(0)
        Assert.True(l_uc.isHideFilter)
        Assert.Contains("در اجراي قانون نمونه", mdlDB.sd(l_uc.wb1.Tag))
    End Sub

    <Fact>
    Public Sub SearchManual_FindsByCaption()
        signIn()
        Dim l_frm As New frmSearchManual
        l_frm.Show()
        l_frm.txtSearch.Text = "حمايت"
        l_frm.chkIsCaption.Checked = True
        l_frm.search()
        ' Only the first row is checked, so the sample data must make law 1 the first caption
        ' match for this word.
        Assert.Equal("1", CType(l_frm.dgv1.DataSource, DataTable).Rows(0)("id").ToString)
    End Sub

    <Fact>
    Public Sub SearchManual_WithNoTextDateOrKindListsAllLaws()
        signIn()
        Using l_frm As New frmSearchManual
            l_frm.Show()
            l_frm.chkIsLaw.Checked = False
            ' The scope is disposed right after search, so ImportTests.AutoAnswer covers only that
            ' call.
            Using New ImportTests.AutoAnswer
                l_frm.search()
            End Using
            Assert.Contains(CType(l_frm.dgv1.DataSource, DataTable).Select(), Function(r) r("id").ToString = "1")
        End Using
    End Sub

    <Fact>
    Public Sub SearchManual_AllSpellingsFindTheOtherSpellingOfAWord()
        signIn()
        ' The inserted caption spells the word differently from the search text, so only the
        ' all-spellings option can match it. Id 9102 is deleted before the insert and again in
        ' Finally, so a row left by an earlier run does not clash.
        mdlDB.SQLExecCMD("delete from lwlaw where id=9102")
        mdlDB.SQLExecCMD("insert into lwlaw (id,caption,islaw,sno) values (9102,'قانون نظام پزشگي',1,9102)")
        Dim l_frm As New frmSearchManual
        l_frm.Show()
        l_frm.txtSearch.Text = "پزشک"
        l_frm.chkIsCaption.Checked = True
        l_frm.cmnuSearchOptions_AllAbleWords.Checked = True
        Try
            l_frm.search()
            Assert.Contains(CType(l_frm.dgv1.DataSource, DataTable).Select(), Function(r) r("id").ToString = "9102")
        Finally
            mdlDB.SQLExecCMD("delete from lwlaw where id=9102")
        End Try
    End Sub

    <Fact>
    Public Sub AdminErrorDetection_ListsALawWithoutText()
        signIn()
        ' The row is deleted first so a rerun's insert with the same id does not clash. It is left
        ' in place afterwards.
        mdlDB.SQLExecCMD("delete from lwlaw where id=9101")
        mdlDB.SQLExecCMD("insert into lwlaw (id,caption,islaw,sno) values (9101,'قانون بدون متن',1,9101)")
        Dim l_frm As New NORVEVIAAdminErrorDetection
        l_frm.Show()
        l_frm.btnNoFirstContent.PerformClick()
        Assert.Contains(CType(l_frm.dgv1.DataSource, DataTable).Select(), Function(r) r("id").ToString = "9101")
    End Sub

    <Fact>
    Public Sub SourceLawList_ListsTheLaws()
        signIn()
        Dim l_frm As New frmNORVEVIASourceLawList
        l_frm.Show()
        l_frm.showLists()
        ' The sample data holds laws 1 and 2, hence at least two rows.
        Assert.True(rows(l_frm.dgvLaw) >= 2)
    End Sub

    <Fact>
    Public Sub LawTextManagement_LoadsTheLawList()
        signIn()
        Dim l_frm As New frmLawTextManagging
        l_frm.Show()
        l_frm.btnLoadLawList.PerformClick()
        Assert.True(rows(l_frm.dgv) > 0)
    End Sub

    <Fact>
    Public Sub PlanExpertList_ListsCodedSections()
        signIn()
        Dim l_frm As New frmApprovedPlanExpertList
        l_frm.Show()
        l_frm.init("t.")
        l_frm.btnReportRefresh.PerformClick()
        Assert.True(rows(l_frm.dgv1) > 0)
    End Sub

    <Fact>
    Public Sub PlanComparative_ListsCodedSections()
        signIn()
        Dim l_frm As New frmApprovedPlanComparative
        l_frm.Show()
        l_frm.init("t.")
        l_frm.btnReportRefresh.PerformClick()
        Assert.True(rows(l_frm.dgv1) > 0)
    End Sub

    <Fact>
    Public Sub EffecterList_ListsTheLawThatChangedAnother()
        signIn()
        ' This row ties law 2 section 3 to tanghih 1 and to law 1 as the changing law. It is never
        ' deleted, so each run adds another; the test only needs law 1 listed once the tanghih
        ' action list is ticked.
        mdlDB.SQLExecCMD("insert into lwlawnote (notetext,f_lwlawid,f_lwsecid,username,f_lwlawtanghihid,f_lwlawid_eff,regtime) values ('نسخ',2,3,'norvevia',1,1,'1405/01/02')")
        Dim l_frm As New frmNORVEVIAApprovedEffecterList
        l_frm.Show()
        l_frm.init("t.")
        l_frm.chkIsShowTanghihActionList.Checked = True
        l_frm.btnReportRefresh.PerformClick()
        Assert.Contains(CType(l_frm.dgvAll.DataSource, DataTable).Select(), Function(r) r("id").ToString = "1")
    End Sub

    <Fact>
    Public Sub Fav_SavesTheSelectedLawsInABasket()
        signIn()
        Dim l_frm As New frmFav With {.v_lwPlanId = 11}
        ' The tags are set before Show and hold comma-framed id lists. The law ids in
        ' txtCaption.Tag must be stored as they are; the -1 paired with law 2 in txtDesc1.Tag is
        ' the whole-law entry the next test checks.
        l_frm.txtCaption.Tag = ",1,2,"
        l_frm.txtDesc1.Tag = ",1,-1,"
        l_frm.Show()
        l_frm.txtCaption.Text = "سبد آزمون"
        l_frm.btnSaveNew.PerformClick()
        ' No lwfav row is deleted, so a rerun adds another row with this caption and the check
        ' reads whichever the query returns first.
        Assert.Equal(",1,2,", mdlDB.getDT("select lwlawids from lwfav where caption='سبد آزمون'").Rows(0)(0).ToString)
    End Sub

    <Fact>
    Public Sub Fav_WholeLawsGetOneSectionEntryEach()
        signIn()
        Dim l_frm As New frmFav With {.v_lwPlanId = 11}
        l_frm.txtCaption.Tag = ",1,2,"
        l_frm.txtDesc1.Tag = ","
        l_frm.Show()
        l_frm.txtCaption.Text = "سبد قانون کامل"
        l_frm.btnSaveNew.PerformClick()
        ' Worked case: txtCaption.Tag names laws 1 and 2 and txtDesc1.Tag names no section, so
        ' each law gets one -1, giving ",-1,-1,".
        Assert.Equal(",-1,-1,", mdlDB.getDT("select lwlawsectionids from lwfav where caption='سبد قانون کامل'").Rows(0)(0).ToString)
        l_frm.Close()
    End Sub

    <Fact>
    Public Sub DynamicSearch_FindsLawsByCaption()
        signIn()
        Dim l_frm As New frmNORVEVIAApprovedList With {.MdiParent = mdlDB.g_mdiForm}
        l_frm.Show()
        l_frm.UcSearchApproved1.ucTxt.TextContainsCap = "نمونه"
        l_frm.UcSearchApproved1.search()
        Assert.Equal("1", CType(l_frm.UcSearchApproved1.gv1.DataSource, DataTable).Rows(0)("id").ToString)
    End Sub

    <Fact>
    Public Sub IdentificationInfo_ShowsTheLawChosen()
        Dim l_mgr As clsManager = signIn()
        l_mgr.showNORVEVIALawConformity("conf")
        Dim l_frm As NORVEVIALawConformity = l_mgr.fNORVEVIALawConformity
        l_frm.UcSearchApproved1.ucTxt.TextContainsCap = "حمايت"
        l_frm.UcSearchApproved1.search()
        ' The first row of the grid's DefaultView is passed as the chosen law. Its caption must
        ' reach the property panel's caption box.
        l_frm.selectedRow(CType(l_frm.UcSearchApproved1.gv1.DataSource, DataTable).DefaultView(0))
        Assert.Equal("قانون نمونه حمايت از حقوق شهروندي", l_frm.UcApprovedProperty1.txtcaption.Text)
    End Sub

    <Fact>
    Public Sub Validation_ListsTodaysCoding()
        Dim l_mgr As clsManager = signIn()
        ' The plan row is dated with the user's current date from getDateCurr, so it falls on the
        ' day the status form lists by default. Each run adds one more row.
        mdlDB.SQLExecCMD("insert into lwlawplan (f_lwplanid,f_lwlawsecid,username,planstate,recstate,sectext,regdate) values (11,2,'norvevia',1,0,'','" & mdlDB.g_UserCurr.getDateCurr & "')")
        l_mgr.showApprovedStatus("st")
        l_mgr.fAppStatus.cmbPlan.SelectedIndex = 0
        l_mgr.fAppStatus.btnSearch.PerformClick()
        Assert.True(rows(l_mgr.fAppStatus.dgv1) > 0)
    End Sub

    <Fact>
    Public Sub ConfirmationListAndSync_ListTheConfirmedLaw()
        signIn()
        mdlDB.SQLExecCMD("delete from lwlawConfirm where id=9201")
        mdlDB.SQLExecCMD("insert into lwlawConfirm (id,caption,islaw,f_aipuserid_update,isAddedNew) values (9201,'مصوبه مقابله شده',1,20224,1)")
        Dim l_list As New frmNORVEVIAApprovedConformation With {.MdiParent = mdlDB.g_mdiForm}
        l_list.Show()
        ' The list form is shown before init, but the sync form below gets init before Show. Both
        ' must list the confirmation row with id 9201, added by the same user id with isAddedNew
        ' 1.
        l_list.init()
        l_list.NorveviaAppConfirmationList1.search()
        Assert.Contains(CType(l_list.NorveviaAppConfirmationList1.gv1.DataSource, DataTable).Select(), Function(r) r("id").ToString = "9201")
        Dim l_sync As New frmNORVEVIALawConfirmationSync With {.MdiParent = mdlDB.g_mdiForm}
        l_sync.init()
        l_sync.Show()
        l_sync.btnSearch.PerformClick()
        Assert.Contains(CType(l_sync.gv1.DataSource, DataTable).Select(), Function(r) r("id").ToString = "9201")
    End Sub

    <Fact>
    Public Sub ConfirmationList_FiltersAsTheSearchBoxChanges()
        signIn()
        mdlDB.SQLExecCMD("delete from lwlawConfirm where id=9202")
        mdlDB.SQLExecCMD("insert into lwlawConfirm (id,caption,islaw,isConfirmedCap,f_aipuserid_update,isAddedNew) values (9202,'مصوبه [متن تاييد شده]',1,1,20224,1)")
        Dim l_list As New frmNORVEVIAApprovedConformation With {.MdiParent = mdlDB.g_mdiForm}
        l_list.Show()
        l_list.init()
        Dim l_uc As NORVEVIAAppConfirmationList = l_list.NorveviaAppConfirmationList1
        l_uc.search()
        l_uc.chkIsCapOK.Checked = True
        ' The text starts with '[', which DataView RowFilter LIKE patterns treat as a special
        ' character, so the box's filtering has to cope with it. Single() throws unless exactly
        ' one visible row remains, and clearing the box must bring the row back.
        l_uc.txtSearch.Text = "[متن"
        Assert.Equal("9202", CType(l_uc.gv1.DataSource, DataTable).DefaultView.Cast(Of DataRowView).Single()("id").ToString)
        l_uc.txtSearch.Text = ""
        Assert.Contains(CType(l_uc.gv1.DataSource, DataTable).DefaultView.Cast(Of DataRowView), Function(r) r("id").ToString = "9202")
    End Sub

    <Fact>
    Public Sub AdminErrorDetection_ShowsEachSectionOfTheLawPicked()
        signIn()
        mdlDB.SQLExecCMD("delete from lwlaw where id=9103 delete from lwsectionf where f_lwlawid=9103")
        ' Both SQL statements go in one batch. Law 9103 gets two final sections, and the second
        ' has no section status.
        mdlDB.SQLExecCMD("insert into lwlaw (id,caption,islaw,sno) values (9103,'قانون بدون متن نهايي',1,9103) insert into lwsectionf (id,f_lwlawid,textorder,fullpath,sectiontext,f_cmbasetableid_sectionstatus) values (91031,9103,1,'ماده 1','حکم اول',1),(91032,9103,2,'ماده 2','حکم دوم',null)")
        Dim l_frm As New NORVEVIAAdminErrorDetection
        l_frm.Show()
        l_frm.btnNoLatesContent.PerformClick()
        Dim l_rows As List(Of DataRowView) = CType(l_frm.dgv1.DataSource, DataTable).DefaultView.Cast(Of DataRowView).ToList
        ' A DataGridView bound to a DataTable shows its DefaultView, so an index in that view is
        ' also the grid row index. FindIndex gives -1 when 9103 is missing, and the indexer then
        ' throws.
        l_frm.dgv1.CurrentCell = l_frm.dgv1(0, l_rows.FindIndex(Function(r) r("id").ToString = "9103"))
        ' The double-click handler is called through ImportTests.run with no sender or event args,
        ' so it must work from CurrentCell alone.
        ImportTests.run(l_frm, "dgv1_CellMouseDoubleClick", Nothing, Nothing)
        Assert.Contains("secId91032", mdlDB.sd(l_frm.wb1.Tag))
    End Sub

    <Fact>
    Public Sub ExportSetting_SavesTheColumnsChosen()
        signIn()
        Dim l_dt As New DataTable
        l_dt.Columns.Add("cn") : l_dt.Columns.Add("cnf")
        l_dt.Rows.Add("c", "عنوان") : l_dt.Rows.Add("d", "تاريخ")
        Dim l_frm As New frmNORVEVIAExportSetting
        l_frm.init(l_dt)
        l_frm.Show()
        ' Item 1 of the column list is the second table row, so the value saved for this export
        ' name is that row's cn, "d".
        l_frm.chkLColumn.SetItemChecked(1, True)
        l_frm.txtExportName.Text = "آزمون"
        l_frm.btnSave.PerformClick()
        ' The key is "ExportSetting_" joined with the export name passed through
        ' mdlDB.getContentPersian, read back with GetSetting under the form's Name as section.
        Assert.Equal("d", GetSetting("ObraLin", l_frm.Name, "ExportSetting_" & mdlDB.getContentPersian("آزمون"), ""))
    End Sub

    <Fact>
    Public Sub ApprovedManagement_RelationListShowsTheLawThatChangedIt()
        signIn()
        mdlDB.SQLExecCMD("delete from lwlawsectionstatus where id=901")
        mdlDB.SQLExecCMD("insert into lwlawsectionstatus (id,caption) values (901,'اصلاحي')")
        ' Status 901 is recreated each run, but this change row is never deleted. It records law 2
        ' section 3 as changing law 1 section 1.
        mdlDB.SQLExecCMD("insert into lwsectionchange (F_LWLAWID_EFFECTED,F_LWLAWID_EFFECTIVE,F_LWSECTIONID_EFFECTED,F_LWSECTIONID_EFFECTIVE,F_CMBASETABLEID_SECTIONSTATUS) values (1,2,1,3,901)")
        Dim l_frm As New frmNORVEVIAApprovedManagement With {.MdiParent = mdlDB.g_mdiForm}
        l_frm.Show()
        l_frm.loadData()
        l_frm.gotoLawWithID(1, True)
        l_frm.mnuApproved_ApprovedRelationList.PerformClick()
        ' First() throws if the menu item opened no frmNORVEVIAApprovedChanges child in the
        ' current container.
        Dim l_list As frmNORVEVIAApprovedChanges = mdlDB.g_mdiForm.MdiChildren.OfType(Of frmNORVEVIAApprovedChanges).First
        Assert.Contains(CType(l_list.uc1.dgv1.DataSource, DataTable).Select(), Function(r) r("leId").ToString = "2")
    End Sub

    <Fact>
    Public Sub ApprovedManagement_PlanDetailFilterHidesSupervisorsCodes()
        signIn()
        Dim l_frm As New frmNORVEVIAApprovedManagement With {.MdiParent = mdlDB.g_mdiForm}
        l_frm.Show()
        l_frm.loadData()
        l_frm.gotoLawWithID(1, True)
        l_frm.chkIsMatnShow.Checked = True
        l_frm.chkIsPlanPrimary.Checked = True
        Assert.Contains("(user1)", mdlDB.sd(l_frm.wb1.Tag))
        l_frm.mnuPlanDetailFilter_Nezarat.PerformClick()
        ' After the filter, the codes of the other user must be gone while those of the signed-in
        ' user stay.
        Assert.DoesNotContain("(user1)", mdlDB.sd(l_frm.wb1.Tag))
        Assert.Contains("(norvevia)", mdlDB.sd(l_frm.wb1.Tag))
    End Sub

    <Fact>
    Public Sub ApprovedManagement_SectionMenuCodesTheSection()
        signIn()
        Dim l_frm As New frmNORVEVIAApprovedManagement With {.MdiParent = mdlDB.g_mdiForm}
        l_frm.Show()
        l_frm.loadData()
        l_frm.gotoLawWithID(2, True)
        l_frm.chkIsMatnShow.Checked = True
        l_frm.cmbPlan.SelectedValue = "12"
        ' The handler is private, so it is reached by reflection. If it is renamed, GetMethod
        ' returns Nothing and Invoke throws NullReferenceException. The right click targets the
        ' first child of the first tree node, which the check below expects to be section 3.
        l_frm.GetType().GetMethod("tv1_NodeMouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(l_frm, New Object() {l_frm.tv1, New TreeNodeMouseClickEventArgs(l_frm.tv1.Nodes(0).Nodes(0), MouseButtons.Right, 1, 1, 1)})
        ' The menu is closed before its item is clicked from code, so the test does not leave it
        ' open.
        l_frm.mnuSec.Close()
        l_frm.mnuSec_SecPlan.PerformClick()
        Assert.True(CInt(mdlDB.getDT("select count(*) from lwlawplan where f_lwplanid=12 and f_lwlawsecid=3 and planstate=2").Rows(0)(0)) > 0)
    End Sub

    <Fact>
    Public Sub LawTextManagement_ConvertsTheListedLawsAndLogsTheFailingOne()
        signIn()
        ' Both text tables are emptied outright, so every row they hold afterwards comes from this
        ' conversion.
        mdlDB.SQLExecCMD("delete from lwlawtext delete from lwlawtextErr delete from lwlaw where id=9302 delete from lwsection where id=93021")
        mdlDB.SQLExecCMD("insert into lwlaw (id,caption,islaw,sno) values (9302,'قانون بدون وضعيت حکم',1,9302) insert into lwsection (id,f_lwlawid,textorder,stateno,sectiontext) values (93021,9302,1,1,'حکم بدون وضعيت')")
        Dim l_frm As New frmLawTextManagging
        l_frm.Show()
        l_frm.btnLoadLawList.PerformClick()
        l_frm.btnConvertFromGrid.PerformClick()
        Assert.Contains("ماده 1- در اين قانون", mdlDB.getDT("select txt from lwlawtext where f_lwlawid=1").Rows(0)(0).ToString)
        ' Law 9302 has a section with no status, and its conversion must log exactly one error
        ' with a description. Law 1 must still be converted, so one failure does not stop the
        ' others.
        Assert.Equal("1", mdlDB.getDT("select count(*) from lwlawtextErr where f_lwlawid=9302 and desc1 is not null").Rows(0)(0).ToString)
    End Sub

    <Fact>
    Public Sub ConfirmationSync_WritesTheConfirmedValuesIntoTheLaw()
        signIn()
        mdlDB.SQLExecCMD("delete from lwlaw where id=9401 delete from lwlawConfirm where id=9401")
        ' Worked mapping: after sync, lwlaw.caption must take CAPTION1, desc1 must take
        ' folderdesc, and isLawTasmim must come across as 1, as the assertion below spells out.
        mdlDB.SQLExecCMD("insert into lwlaw (id,caption,islaw) values (9401,'پيش از همسان سازي',1) insert into lwlawConfirm (id,caption,CAPTION1,isConfirmedCap,islaw,isConfirmedIsLaw,isLawTasmim,folderdesc,f_aipuserid_update,isAddedNew) values (9401,'پيش از همسان سازي','پس از مقابله',0,1,0,1,'پوشه',20224,1)")
        Dim l_sync As New frmNORVEVIALawConfirmationSync With {.MdiParent = mdlDB.g_mdiForm}
        l_sync.init()
        l_sync.Show()
        l_sync.btnSearch.PerformClick()
        l_sync.btnSelectAll.PerformClick()
        Using New ImportTests.AutoAnswer
            l_sync.btnSyncLawConfirmation2LwLawTable.PerformClick()
        End Using
        Dim l_row As DataRow = mdlDB.getDT("select caption,desc1,isLawTasmim from lwlaw where id=9401").Rows(0)
        Assert.Equal("پس از مقابله|پوشه|1", l_row(0) & "|" & l_row(1) & "|" & l_row(2))
    End Sub

    <Fact>
    Public Sub Validation_ShowsPlanCaptionsAndSectionText()
        Dim l_mgr As clsManager = signIn()
        mdlDB.SQLExecCMD("insert into lwlawplan (f_lwplanid,f_lwlawsecid,username,planstate,recstate,sectext,regdate) values (11,2,'norvevia',1,0,'','" & mdlDB.g_UserCurr.getDateCurr & "')")
        l_mgr.showApprovedStatus("st")
        l_mgr.fAppStatus.cmbPlan.SelectedValue = "11"
        l_mgr.fAppStatus.chkIsShowPlanCaps.Checked = True
        l_mgr.fAppStatus.chkIsShoSectionText.Checked = True
        Using New ImportTests.AutoAnswer
            l_mgr.fAppStatus.btnSearch.PerformClick()
        End Using
        ' Select("id=1")(0) throws if law 1 is not in the result. Its PlansCap must hold the plan
        ' 11 caption once plan captions are ticked.
        Assert.Contains("1-1-تعاريف", CType(l_mgr.fAppStatus.dgv1.DataSource, DataTable).Select("id=1")(0)("PlansCap").ToString)
    End Sub

    <Fact>
    Public Sub IdentificationInfo_SavingTwiceKeepsOnePropertyRow()
        Dim l_mgr As clsManager = signIn()
        ' The property rows of law 1 are cleared first, so a count of exactly 1 after two saves
        ' shows the second save did not insert again.
        mdlDB.SQLExecCMD("delete from lwlawproperty where f_lwlawid=1")
        l_mgr.showNORVEVIALawConformity("conf")
        Dim l_frm As NORVEVIALawConformity = l_mgr.fNORVEVIALawConformity
        l_frm.UcSearchApproved1.ucTxt.TextContainsCap = "حمايت"
        l_frm.UcSearchApproved1.search()
        l_frm.selectedRow(CType(l_frm.UcSearchApproved1.gv1.DataSource, DataTable).DefaultView(0))
        Using New ImportTests.AutoAnswer
            l_frm.UcApprovedProperty1.btnsave.PerformClick()
            l_frm.UcApprovedProperty1.btnsave.PerformClick()
        End Using
        Assert.Equal("1", mdlDB.getDT("select count(*) from lwlawproperty where f_lwlawid=1").Rows(0)(0).ToString)
    End Sub

    <Fact>
    Public Sub PlanExpertList_DoubleClickShowsThePlansLaws()
        signIn()
        Dim l_frm As New frmApprovedPlanExpertList
        l_frm.Show()
        l_frm.init("t.")
        l_frm.btnReportRefresh.PerformClick()
        Using New ImportTests.AutoAnswer
            ImportTests.run(l_frm, "dgv1_MouseDoubleClick", l_frm.dgv1, New MouseEventArgs(MouseButtons.Left, 2, 1, 1, 0))
        End Using
        ' dgv1 was not given a current cell, so the double click works on whatever row the grid
        ' selects by default. The check only needs dgv2 bound to a table with a column "a".
        Assert.True(CType(l_frm.dgv2.DataSource, DataTable).Columns.Contains("a"))
    End Sub

    <Fact>
    Public Sub PlanExpertList_DoubleClickKeepsToTheGroupAndDateChosen()
        ' The same cleanup runs before the inserts and again in Finally. It also removes any plan
        ' 11 row for section 3 that other tests added.
        Const l_clean As String = "delete from NORVEVIAGroup where id in (45,46) delete from NORVEVIAUser_Group where f_norveviagroupid in (45,46) delete from lwlawplan where f_lwplanid=11 and f_lwlawsecid=3"
        mdlDB.SQLExecCMD(l_clean)
        mdlDB.SQLExecCMD("insert into NORVEVIAGroup (id,caption,f_norveviagrouptypeid) values (45,'کدگذاران الف',2),(46,'کدگذاران ب',2) insert into NORVEVIAUser_Group (f_norveviagroupid,f_norveviauserid) values (45,1),(46,2) " &
                         "insert into lwlawplan (f_lwplanid,f_lwlawsecid,username,planstate,recstate,sectext,regdate) values (11,3,'user1',1,0,'','1405/01/01')")
        ' signIn comes after the inserts, so groups 45 and 46 exist when the form loads its lists.
        signIn()
        Try
            Using l_frm As New frmApprovedPlanExpertList
                l_frm.Show()
                l_frm.init("t.")
                l_frm.btnReportRefresh.PerformClick()
                ' CurrentCell is set to the first visible cell because a DataGridView refuses an
                ' invisible one as current.
                l_frm.dgv1.CurrentCell = l_frm.dgv1.Rows(CType(l_frm.dgv1.DataSource, DataTable).DefaultView.Cast(Of DataRowView).ToList.FindIndex(Function(r) r("pln").ToString = "1-1-تعاريف")).Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
                ' IndexOf gives -1 if the group is missing, and SetItemChecked then throws
                ' ArgumentOutOfRangeException. Group 45 holds user 1.
                l_frm.lstGroup.chkLst.SetItemChecked(l_frm.lstGroup.chkLst.Items.IndexOf("کدگذاران الف"), True)
                ' Each call repeats the double click and returns the distinct law ids in dgv2.
                ' This lets the same gesture be checked before and after the from-date changes:
                ' first only law 1, then none.
                Dim l_lawIds = Function()
                                   Using New ImportTests.AutoAnswer
                                       ImportTests.run(l_frm, "dgv1_MouseDoubleClick", l_frm.dgv1, New MouseEventArgs(MouseButtons.Left, 2, 1, 1, 0))
                                   End Using
                                   Return CType(l_frm.dgv2.DataSource, DataTable).DefaultView.Cast(Of DataRowView).Select(Function(r) r("id").ToString).Distinct.ToArray
                               End Function
                Assert.Equal({"1"}, l_lawIds())
                l_frm.txtDateF.Text = "1391/01/01"
                Assert.Empty(l_lawIds())
            End Using
        Finally
            mdlDB.SQLExecCMD(l_clean)
        End Try
    End Sub

    <Fact>
    Public Sub GroupTypeList_ListsOnlyTheGroupsOfTheTypesLeftChecked()
        ' The extra group type is added before signIn so both forms load it, and it is deleted in
        ' Finally.
        mdlDB.SQLExecCMD("delete from NORVEVIAGroupType where id=903 insert into NORVEVIAGroupType (id,caption) values (903,'نوع آزمون')")
        signIn()
        Try
            Using l_sel As New frmUserGroupSelective, l_exp As New frmApprovedPlanExpertList
                l_sel.init("r", "lp.username")
                l_sel.Show()
                l_exp.Show()
                l_exp.init("t.")
                ' The same steps run on both forms. In each, the groups of the one unchecked type
                ' must vanish from the group list while a group of a type still checked stays.
                For Each l_lists As UCListChecked() In {New UCListChecked() {l_sel.lstGroupType, l_sel.lstGroup}, New UCListChecked() {l_exp.lstGroupType, l_exp.lstGroup}}
                    Dim l_types As CheckedListBox = l_lists(0).chkLst
                    For Each l_type As String In {"مديران", "کارشناسان", "نوع آزمون"}
                        l_types.SetItemChecked(l_types.Items.IndexOf(l_type), True)
                    Next
                    l_types.SetItemChecked(l_types.Items.IndexOf("کارشناسان"), False)
                    Dim l_groups As IEnumerable(Of String) = l_lists(1).chkLst.Items.Cast(Of Object).Select(Function(o) o.ToString)
                    Assert.Contains("مديران سامانه", l_groups)
                    Assert.DoesNotContain("کارشناسان تنقيح", l_groups)
                Next
            End Using
        Finally
            mdlDB.SQLExecCMD("delete from NORVEVIAGroupType where id=903")
        End Try
    End Sub

    <Fact>
    Public Sub LawNoteList_DeletedNoteLeavesTheList()
        Dim l_mgr As clsManager = signIn()
        mdlDB.SQLExecCMD("insert into lwlawnote (notetext,f_lwlawid,f_lwsecid,username,isGroupNote,regtime) values ('يادداشت حذفي',1,1,'norvevia',0,'1405/01/03')")
        l_mgr.showLawNoteList("notes")
        Dim l_list As frmLawNoteList = l_mgr.fLawNoteList
        ' The table is captured before the delete, so the check reads this table even if the form
        ' rebinds the grid to another one.
        Dim l_dt As DataTable = CType(l_list.dgv1.DataSource, DataTable)
        l_list.dgv1.CurrentCell = l_list.dgv1.Rows(l_dt.DefaultView.Cast(Of DataRowView).ToList.FindIndex(Function(r) r("notetext").ToString = "يادداشت حذفي")).Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
        Using New ImportTests.AutoAnswer
            l_list.btnDelNote.PerformClick()
        End Using
        ' Select() with no filter skips rows in the Deleted state, so a row only marked deleted
        ' passes as well as one removed.
        Assert.DoesNotContain(l_dt.Select(), Function(r) r("notetext").ToString = "يادداشت حذفي")
    End Sub

    <Fact>
    Public Sub Paging_NextHighlightsTheNewPage()
        Using p As New UCPaging
            ' This test needs no signIn. The control is set up with 45 and Nothing, and
            ' pnlNumbers.Tag is expected to hold the Label of the page now highlighted.
            p.init(45, Nothing)
            ImportTests.run(p, "btnNext_Click", Nothing, EventArgs.Empty)
            Assert.Equal("2", CType(p.pnlNumbers.Tag, Label).Text)
        End Using
    End Sub

    ''' <summary>
    ''' This opens the management form in the current container with its data loaded but no law
    ''' chosen, which the tests do next.
    ''' </summary>
    Private Shared Function openManagement() As frmNORVEVIAApprovedManagement
        Dim l_frm As New frmNORVEVIAApprovedManagement With {.MdiParent = mdlDB.g_mdiForm}
        l_frm.Show()
        l_frm.loadData()
        Return l_frm
    End Function

    <Fact>
    Public Sub ApprovedManagement_ShowsTheTextOfASectionWithNoStatus()
        signIn()
        mdlDB.SQLExecCMD("delete from lwlaw where id=9501 delete from lwsection where id=95011 delete from lwsectionf where id=95011")
        ' The law's one section is written to both lwsection and lwsectionf with the same id. The
        ' text box is ticked before the law is chosen, unlike the other tests.
        mdlDB.SQLExecCMD("insert into lwlaw (id,caption,islaw,sno) values (9501,'قانون بي وضعيت',1,9501) insert into lwsection (id,f_lwlawid,textorder,stateno,sectiontext) values (95011,9501,1,1,'بند بي وضعيت') insert into lwsectionf (id,f_lwlawid,textorder,stateno,sectiontext) values (95011,9501,1,1,'بند بي وضعيت')")
        Dim l_frm As frmNORVEVIAApprovedManagement = openManagement()
        l_frm.chkIsMatnShow.Checked = True
        l_frm.gotoLawWithID(9501, True)
        Assert.Contains("بند بي وضعيت", mdlDB.sd(l_frm.wb1.Tag))
    End Sub

    <Fact>
    Public Sub ApprovedManagement_PlanTreeShowsTheLawsCodes()
        signIn()
        Dim l_frm As frmNORVEVIAApprovedManagement = openManagement()
        l_frm.gotoLawWithID(1, True)
        l_frm.chkIsMatnShow.Checked = True
        l_frm.chkIsPlanPrimary.Checked = True
        ' The answer is given as DialogResult.OK for the prompts raised while the plan tree box is
        ' ticked.
        Using New ImportTests.AutoAnswer(DialogResult.OK)
            l_frm.chkIsPlanTv.Checked = True
        End Using
        Assert.True(l_frm.tvPlan.Nodes.Count > 0)
    End Sub

    <Fact>
    Public Sub ApprovedViewSimple_PlanTreeIsBuiltFromThePlans()
        signIn()
        Using l_uc As New NORVEVIAApprovedViewSimpleUC
            Dim l_sec As New DataTable
            l_sec.Columns.Add("id", GetType(Integer)) : l_sec.Columns.Add("f_lwlawsecid", GetType(Integer))
            ' getPlanTree is private and is called by reflection with two Nothing arguments and a
            ' section table with no rows. The tree must still get nodes from the plans alone.
            l_uc.GetType().GetMethod("getPlanTree", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(l_uc, {Nothing, Nothing, l_sec, True})
            Assert.True(l_uc.tvPlan.Nodes.Count > 0)
        End Using
    End Sub

    <Fact>
    Public Sub ApprovedManagement_NumberRangeLeavesOutLawsOutsideIt()
        signIn()
        mdlDB.SQLExecCMD("delete from lwlaw where id in (9503,9504)")
        ' Worked case for the range 200 to 299: law 9503 has lawno 300 and ruleno 100, both
        ' outside it, while law 9504 has lawno 250 inside it. Moving on from SNO 1 must therefore
        ' skip 9503 and stop at 9504.
        mdlDB.SQLExecCMD("insert into lwlaw (id,caption,islaw,sno,lawno,ruleno) values (9503,'شماره ها بيرون بازه',1,9503,300,100) insert into lwlaw (id,caption,islaw,sno,lawno) values (9504,'شماره در بازه',1,9504,250)")
        Dim l_frm As frmNORVEVIAApprovedManagement = openManagement()
        l_frm.gotoLawWithID(1, True)
        l_frm.txtLawNoF.Text = "200" : l_frm.txtLawNoT.Text = "299"
        l_frm.gotoLawWithSNO(1, False)
        Assert.Equal(9504, l_frm.v_lawSNO)
    End Sub

    ''' <summary>
    ''' This field is Shared, so it outlives each test instance and holds the one law form kept
    ''' open. The last one opened stays open after the tests.
    ''' </summary>
    Private Shared v_dml As frmNORVEVIAApprovedDML
    ' The law form on a_lawId; the one opened before it is closed.
    Private Shared Function approvedInfo(ByVal a_lawId As String) As UCApprovedInfo
        If v_dml IsNot Nothing Then v_dml.Dispose()
        v_dml = New frmNORVEVIAApprovedDML With {.MdiParent = mdlDB.g_mdiForm}
        v_dml.Show()
        v_dml.init(a_lawId, "")
        Return v_dml.ucAppHeader
    End Function

    <Fact>
    Public Sub ApprovedInfo_SavingALoadedLawUpdatesItsPhase()
        signIn()
        mdlDB.SQLExecCMD("delete from lwlaw where id=9601 delete from lwphase where f_lwlawid=9601")
        mdlDB.SQLExecCMD("insert into lwlaw (id,caption,islaw,sno,lawno,F_CMBASETABLEID_LASTSTATUS,F_CMORGANIZATIONIDApprover) values (9601,'قانون مرحله دار',1,9601,601,1,1) insert into lwphase (id,f_lwlawid,[no],printno) values (96011,9601,1,'5')")
        Dim l_info As UCApprovedInfo = approvedInfo("9601")
        l_info.txtPublishNo.Text = "44"
        ' A click in each list's box leaves the caret there, with no text highlighted.
        l_info.cmbApprover.SelectionLength = 0 : l_info.cmbStatus.SelectionLength = 0
        save(l_info)
        ' The count must stay 1, so saving updated the existing phase row rather than adding one.
        ' Its newspaperno must take the publish number typed, 44.
        Assert.Equal("1|44", mdlDB.getDT("select count(*) from lwphase where f_lwlawid=9601").Rows(0)(0).ToString & "|" & mdlDB.getDT("select newspaperno from lwphase where id=96011").Rows(0)(0).ToString)
        Dim l_law As DataRow = mdlDB.getDT("select approverdesc,statuscap from lwlaw where id=9601").Rows(0)
        ' The law row must store the texts shown in both combos as approverdesc and statuscap.
        Assert.Equal(l_info.cmbApprover.Text & "|" & l_info.cmbStatus.Text, l_law("approverdesc").ToString & "|" & l_law("statuscap").ToString)
    End Sub

    Private Shared Sub save(ByVal a_info As UCApprovedInfo)
        Using New ImportTests.AutoAnswer
            a_info.btnsave.PerformClick()
        End Using
    End Sub

    ''' <summary>
    ''' This fills a caption, the given number and print number 1, and picks the first item of each
    ''' combo before saving.
    ''' </summary>
    Private Shared Sub saveNew(ByVal a_info As UCApprovedInfo, ByVal a_number As String)
        a_info.txtcaption.Text = "مصوبه تازه"
        a_info.txtdoticno.Text = a_number
        a_info.txtprintno.Text = "1"
        a_info.cmbStatus.SelectedIndex = 0
        a_info.cmbApprover.SelectedIndex = 0
        save(a_info)
    End Sub

    <Fact>
    Public Sub ApprovedInfo_NewLawKeepsItsNumberOnReload()
        signIn()
        ' Id 999999 is assumed to match no law, so the form opens empty for a new one. The reload
        ' takes max(id) as the law just saved.
        Dim l_info As UCApprovedInfo = approvedInfo("999999")
        l_info.chkIsLaw.Checked = True
        saveNew(l_info, "777")
        Assert.Equal("777", approvedInfo(mdlDB.getDT("select max(id) from lwlaw").Rows(0)(0).ToString).txtdoticno.Text)
    End Sub

    <Fact>
    Public Sub ApprovedInfo_ActThatIsNotOnlyALawKeepsItsNumberOnReload()
        signIn()
        Dim l_info As UCApprovedInfo = approvedInfo("999999")
        l_info.chkIsOpinion.Checked = True
        saveNew(l_info, "55")
        Dim l_id As String = mdlDB.getDT("select max(id) from lwlaw").Rows(0)(0).ToString
        l_info = approvedInfo(l_id)
        Assert.Equal("55", l_info.txtdoticno.Text)
        ' The reloaded act is also ticked as law and regulation before its number changes from 55
        ' to 66, and the new number must survive another reload.
        l_info.chkIsLaw.Checked = True
        l_info.chkIsRegulation.Checked = True
        l_info.txtdoticno.Text = "66"
        save(l_info)
        Assert.Equal("66", approvedInfo(l_id).txtdoticno.Text)
    End Sub

    <Fact>
    Public Sub ApprovedInfo_LayeheStaysTickedOnReload()
        signIn()
        Dim l_info As UCApprovedInfo = approvedInfo("999999")
        l_info.chkIsLayehe.Checked = True
        saveNew(l_info, "0")
        ' This test looks up the new law by min(id), where the two tests above use max(id).
        Dim l_id As String = mdlDB.getDT("select min(id) from lwlaw").Rows(0)(0).ToString
        Assert.True(approvedInfo(l_id).chkIsLayehe.Checked)
        ' The flag is cleared in the database directly, so the form must tick it again from a
        ' reload and save it.
        mdlDB.SQLExecCMD("update lwlaw set isLayehe=0 where id=" & l_id)
        l_info = approvedInfo(l_id)
        l_info.chkIsLayehe.Checked = True
        save(l_info)
        l_info = approvedInfo(l_id)
        ' After the save, Layehe must be ticked and Tarh not.
        Assert.Equal("True|False", l_info.chkIsLayehe.Checked & "|" & l_info.chkIsTarh.Checked)
    End Sub

    <Fact>
    Public Sub RelationCandidate_CodificationSendsTheOtherLawsIdWithItsCaption()
        signIn()
        ' Relation row 9701 links law 1 to law 2 section 3, and the loop opens the candidate list
        ' from each side in turn.
        mdlDB.SQLExecCMD("delete from lwlaw_rel where id=9701 insert into lwlaw_rel (id,f_lwlawid,f_lwlawid_rel,f_lwsecid_rel) values (9701,1,2,3)")
        Dim l_sent As New List(Of String)
        For Each l_law As String In {"1", "2"}
            Dim l_uc As New UCApprovedRelationCandidate
            Using l_frm As New Form
                l_frm.Controls.Add(l_uc)
                l_frm.Show()
                l_uc.loadApprovedRelation(l_law, "", "t.")
                ' The handler is attached after loading and records the sender with the third
                ' argument of each Action raised by showCodification.
                AddHandler l_uc.Action, Sub(ByRef s As Object, r As String, d As String) l_sent.Add(s.ToString & "|" & d)
                Dim l_row As Integer = CType(l_uc.dgv1.DataSource, DataTable).DefaultView.Cast(Of DataRowView).ToList.FindIndex(Function(r) r("id1").ToString = "1" AndAlso r("id").ToString = "2")
                ' Only the row pairing laws 1 and 2 is chosen. FindIndex gives -1 if it is
                ' missing, and Rows(-1) then throws.
                l_uc.dgv1.CurrentCell = l_uc.dgv1.Rows(l_row).Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
                l_uc.showCodification()
            End Using
        Next
        Dim l_cap As Func(Of String, String) = Function(id) mdlDB.getDT("select caption from lwlaw where id=" & id).Rows(0)(0).ToString
        ' Worked case: from law 1's side the other law is 2, and from law 2's side it is 1. So
        ' each entry holds the other law's id with its caption as read from lwlaw.
        Assert.Equal({"2|" & l_cap("2"), "1|" & l_cap("1")}, l_sent)
    End Sub

End Class
