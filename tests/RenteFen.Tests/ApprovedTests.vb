''' <summary>
''' Approved-law screens, each job started the way frmMain starts it (MDI mode, tabs hidden),
''' against the stand-in service, signed in as the sample user norvevia (sample laws 1 and 2).
''' </summary>
<Xunit.Collection("Core")>
Public Class ApprovedTests
    Implements IClassFixture(Of CoreFixture)

    Private Shared Function signIn() As clsManager
        mdlDB.setCurrUser(New NORVEVIAUserCurr(mdlDB.getDT("select * from NORVEVIAUser where usrname='norvevia'").Rows(0)))
        mdlDB.g_tabCTL = New TabControl With {.Visible = False}
        Dim l_mdi As New Form With {.IsMdiContainer = True}
        l_mdi.Show()
        mdlDB.g_mdiForm = l_mdi
        Return New clsManager(l_mdi)
    End Function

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
        Assert.Equal(1002, l_frm.v_lawSNO)
        l_frm.chkIsMatnShow.Checked = True
        Assert.Contains("اين آيين نامه", mdlDB.sd(l_frm.wb1.Tag))
    End Sub

    <Fact>
    Public Sub LawNoteList_ListsANoteWritten()
        Dim l_mgr As clsManager = signIn()
        Dim l_note As New frmNote With {.v_lawId = "1", .v_secId = "2"}
        l_note.Show()
        l_note.txtNote.Text = "يادداشت آزمون مصوبات"
        l_note.btnSave.PerformClick()
        l_mgr.showLawNoteList("notes")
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
        Assert.Equal(1, rows(l_frm.NorveviaSimpleSearchUC1.dgv1))
        l_frm.showLaw(1, "قانون", "t.")
        Assert.Equal(2, l_frm.tbc.TabPages.Count)
    End Sub

    <Fact>
    Public Sub SearchAdvanced_OpensTheLawTextInATab()
        signIn()
        Dim l_frm As New frmNORVEVIAAdvancedSearchMultiTab
        l_frm.Show()
        l_frm.addViewApproved(2, "آيين نامه", "t.")
        Dim l_uc As UCApprovedView = l_frm.tblView.TabPages(0).Controls(0)
        Assert.True(l_uc.isHideFilter)
        Assert.Contains("اين آيين نامه", mdlDB.sd(l_uc.wb1.Tag))
    End Sub

    <Fact>
    Public Sub SearchManual_FindsByCaption()
        signIn()
        Dim l_frm As New frmSearchManual
        l_frm.Show()
        l_frm.txtSearch.Text = "آيين"
        l_frm.chkIsCaption.Checked = True
        l_frm.search()
        Assert.Equal(2, CType(l_frm.dgv1.DataSource, DataTable).Rows(0)("id"))
    End Sub

    <Fact>
    Public Sub AdminErrorDetection_ListsALawWithoutText()
        signIn()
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
        mdlDB.SQLExecCMD("insert into lwlawnote (notetext,f_lwlawid,f_lwsecid,username,f_lwlawtanghihid,f_lwlawid_eff,regtime) values ('نسخ',2,3,'norvevia',1,1,'1405/01/02')")
        Dim l_frm As New frmNORVEVIAApprovedEffecterLıst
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
        l_frm.txtCaption.Tag = ",1,2,"
        l_frm.txtDesc1.Tag = ",1,-1,"
        l_frm.Show()
        l_frm.txtCaption.Text = "سبد آزمون"
        l_frm.btnSaveNew.PerformClick()
        Assert.Equal(",1,2,", mdlDB.getDT("select lwlawids from lwfav where caption='سبد آزمون'").Rows(0)(0).ToString)
    End Sub

End Class
