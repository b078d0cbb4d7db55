''' <summary>The approved-law screens' controls: paging, text and plans, notes, plan codes, filters, exports, tanghih.</summary>
<Xunit.Collection("Core")>
Public Class EventsTests
    Implements IClassFixture(Of CoreFixture)
    ''' <summary>
    ''' Binding flags for public and non-public, instance and shared members. With them c and raise
    ''' can reach the designer-private controls of a screen, and the constructor can reach the
    ''' shared cache fields of NORVEVIATanghihCommon.
    ''' </summary>
    Private Const BF = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Static
    ''' <summary>
    ''' This flag is shared, while xUnit builds a new instance for each test. The rows are seeded
    ''' once per process, but g_mdiForm is still cleared on every construction.
    ''' </summary>
    Private Shared v_ready As Boolean
    ''' <summary>
    ''' Holds the modal forms found by the timer in dismiss during the current action, so a test can
    ''' read fields of a dialog after it has closed. Each call to dismiss clears it first.
    ''' </summary>
    Private Shared v_dialogs As New List(Of Form)

    Public Sub New()
        ' Cleared before the early exit, so every test starts with no MDI parent, not only the
        ' first test.
        RenteFen.mdlDB.g_mdiForm = Nothing
        If v_ready Then Exit Sub
        ' The deletes come before the inserts, so a run left half done does not collide on ids.
        ' The seeded ids are laws 990001..990003, sections 9900011..9900013, and 99001 for the
        ' plan, the tanghih and the note. The note ties law 990001 section 9900011 to law 990002
        ' section 9900012, which is the affected side.
        Dim l_sql As New List(Of String)({"delete from lwlaw where id between 990001 and 990003", "delete from lwsectionf where id between 9900011 and 9900013",
            "delete from lwsection where id between 9900011 and 9900013", "delete from lwlawnote where id=99001", "delete from lwplan where id=99001 or planlevel is null or f_parentid is null",
            "delete from lwlawplan where f_lwplanid=99001", "delete from lwlawtanghih where id=99001",
            "insert into lwplan (id,caption,planlevel,f_parentid,hierarchy,ordno,plantype) values (99001,'evplan',1,0,',99001,',1,1)",
            "insert into lwlawplan (f_lwplanid,f_lwlawsecid,planstate,recstate,username,sectext) values (99001,9900011,1,0,'coretest','')",
            "insert into lwlawtanghih (id,caption) values (99001,'evtng')",
            "insert into lwlawnote (id,f_lwlawid,f_lwsecid,f_lwlawid_eff,f_lwsecid_eff,notetext,username) values (99001,990001,9900011,990002,9900012,'evnote','coretest')"})
        ' Builds three laws. For i=2, id, sno and lawno are all 990002, the caption is evlaw2 and
        ' approvedatelast is 1400/01/02.
        For i As Integer = 1 To 3
            l_sql.Add("insert into lwlaw (id,sno,lawno,islaw,caption,approvedatelast) values (99000" & i & ",'99000" & i & "','99000" & i & "',1,'evlaw" & i & "','1400/01/0" & i & "')")
            ' The same section row goes into both lwsectionf and lwsection, with id "990001" & i.
            ' For law 990002 that gives section 9900012, path madde2 and text evsec2.
            For Each t As String In {"lwsectionf", "lwsection"}
                l_sql.Add("insert into " & t & " (id,f_lwlawid,textorder,stateno,sectiontext,fullpath,f_cmbasetableid_sectionstatus) values (990001" & i & ",99000" & i & ",1,'1','evsec" & i & "','madde" & i & "',1)")
            Next
        Next
        ' Runs in list order, so every delete precedes the inserts.
        For Each q As String In l_sql
            RenteFen.mdlDB.SQLExecCMD(q, "EventsTests")
        Next
        ' Sets the shared plan list and tanghih list of NORVEVIATanghihCommon back to Nothing.
        ' Later reads then load them again and include evplan and evtng from the rows inserted
        ' above.
        For Each n As String In {"vp_dtPlanList", "v_dtLawTanghih"}
            GetType(RenteFen.NORVEVIATanghihCommon).GetField(n, BF).SetValue(Nothing, Nothing)
        Next
        ' Set only after every statement has run. If setup throws, the flag stays False and the
        ' next test constructor seeds again.
        v_ready = True
    End Sub

    ''' <summary>A control (or field) of a screen by its name.</summary>
    Private Shared Function c(ByVal o As Object, ByVal n As String) As Object
        ' Tries a property first, then a field. If a name matches neither, GetField returns
        ' Nothing and the GetValue call throws, which fails the test.
        Dim p = o.GetType().GetProperty(n, BF)
        Return If(p IsNot Nothing, p.GetValue(o), o.GetType().GetField(n, BF).GetValue(o))
    End Function
    ''' <summary>Raises a control's event (On + name) as a user would.</summary>
    Private Shared Sub raise(ByVal o As Object, ByVal n As String, Optional ByVal ev As String = "OnClick", Optional ByVal arg As EventArgs = Nothing)
        Dim x = c(o, n)
        ' Invokes the control's protected On... method, OnClick unless told otherwise.
        ' EventArgs.Empty is passed when no argument is given, so the handlers run as after user
        ' input without focus or mouse.
        x.GetType().GetMethod(ev, BF).Invoke(x, {If(arg, EventArgs.Empty)})
    End Sub
    ''' <summary>Runs a test's steps, closing (and keeping in v_dialogs) every modal window they open.</summary>
    Private Shared Sub dismiss(ByVal a_act As Action)
        ' A WinForms timer ticks through the test thread's message loop, and a modal dialog keeps
        ' running that loop inside ShowDialog. The tick can therefore close a dialog that would
        ' otherwise block a_act.
        Dim t As New Timer With {.Interval = 300}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                                   If Not f.Modal Then Continue For
                                   If Not v_dialogs.Contains(f) Then v_dialogs.Add(f)
                                   ' Close is posted with BeginInvoke so that the dialog's own
                                   ' loop ends it and ShowDialog returns normally. The form stays
                                   ' in v_dialogs for later assertions.
                                   f.BeginInvoke(New MethodInvoker(AddressOf f.Close))
                               Next
                           End Sub
        ' Cleared before the timer starts, so v_dialogs records only the dialogs of this action.
        v_dialogs.Clear() : t.Start()
        Try
            a_act()
        Finally
            ' Stopped in Finally, so a failed assertion does not leave the timer closing the
            ' dialogs of a later test.
            t.Stop()
        End Try
    End Sub
    ''' <summary>Chooses evplan in the screen's plan combo (offered there if the user's plans leave it out).</summary>
    Private Shared Sub pickPlan(ByVal o As Object)
        ' The combo must already be bound to a DataTable with id and caption columns.
        Dim cmb As ComboBox = c(o, "cmbPlan"), dt As DataTable = cmb.DataSource
        ' The row is added only when id 99001 is absent, so a plan list that already holds evplan
        ' gets no duplicate.
        If dt.Select("id='99001'").Length = 0 Then
            Dim r = dt.NewRow : r("id") = "99001" : r("caption") = "evplan" : dt.Rows.Add(r)
        End If
        ' Selection by value works only after the row exists in the bound table.
        cmb.SelectedValue = "99001"
    End Sub
    Private Shared Function hostUC() As RenteFen.UCAIPApprovedManagement
        ' The user control is placed on a shown form so that its handles exist. DoEvents lets the
        ' load handlers run before the test sets any controls.
        Dim f As New Form, uc As New RenteFen.UCAIPApprovedManagement
        f.Controls.Add(uc) : f.Show() : Application.DoEvents()
        ' Unchecked so that laws are listed even if they have no active approved plan. The range
        ' 990001..990003 limits paging to the seeded laws, and btnGotoFirst loads the first of
        ' them.
        c(uc, "chkIsShowActivrPlanApproved").Checked = False
        c(uc, "txtLawNoF").Text = "990001" : c(uc, "txtLawNoT").Text = "990003"
        raise(uc, "btnGotoFirst")
        Return uc
    End Function

    <Fact>
    Public Sub LawPagingGoesFirstNextLastPrevAndToNumber()
        dismiss(Sub()
                    Dim uc = hostUC()
                    ' Each entry is "button:expected sno". The chain goes first to 990001, next to
                    ' 990002, last to 990003, and previous back to 990002.
                    For Each s As String In {"btnGotoFirst:990001", "btnGotoNext:990002", "btnGotoLast:990003", "btnGotoPrev:990002"}
                        raise(uc, Split(s, ":")(0))
                        ' txtApproved.Tag is indexed by "sno" and holds the sno of the law
                        ' currently shown.
                        Assert.Equal(Split(s, ":")(1), c(uc, "txtApproved").Tag("sno").ToString)
                    Next
                    ' txtLawNoF doubles as the number to jump to, so btnGoToLawWithSNO must land
                    ' on 990003.
                    c(uc, "txtLawNoF").Text = "990003"
                    raise(uc, "btnGoToLawWithSNO")
                    Assert.Equal("990003", c(uc, "txtApproved").Tag("sno").ToString)
                    uc.FindForm.Close()
                End Sub)
    End Sub

    <Fact>
    Public Sub LawTextShowsSectionsNotesAndPlanTree()
        dismiss(Sub()
                    Dim uc = hostUC()
                    ' With notes, plan tree and text shown, wb1.Tag holds the rendered text. It
                    ' must contain section 9900011's text and the note written on that section.
                    c(uc, "chkIsNote").Checked = True : c(uc, "chkIsPlanTv").Checked = True : c(uc, "chkIsMatnShow").Checked = True
                    Assert.Contains("evsec1", c(uc, "wb1").Tag.ToString)
                    Assert.Contains("evnote", c(uc, "wb1").Tag.ToString)
                    ' evplan must appear as a node because the seeded lwlawplan row ties plan
                    ' 99001 to section 9900011.
                    Assert.Contains(CType(c(uc, "tvPlan"), TreeView).Nodes.Cast(Of TreeNode), Function(n) n.Text.Contains("evplan"))
                    uc.FindForm.Close()
                End Sub)
    End Sub

    <Fact>
    Public Sub PlanTreeMenuShowsAllPlansThenOnlyCodedOnes()
        dismiss(Sub()
                    Dim uc = hostUC()
                    c(uc, "chkIsPlanTv").Checked = True : c(uc, "chkIsMatnShow").Checked = True
                    ' GetNodeCount(True) counts nodes at every depth. The first count is taken
                    ' with the default view, which lists only plans that have coded sections.
                    Dim tv As TreeView = c(uc, "tvPlan"), l_coded As Integer = tv.GetNodeCount(True)
                    raise(uc, "mnuPlan_ShowAllPlan")
                    ' Showing all plans must add nodes. Going back must restore exactly the first
                    ' count.
                    Assert.True(tv.GetNodeCount(True) > l_coded)
                    raise(uc, "mnuPlan_ShowPlanHasSec")
                    Assert.Equal(l_coded, tv.GetNodeCount(True))
                    uc.FindForm.Close()
                End Sub)
    End Sub

    <Fact>
    Public Sub SectionCodesAndNotesGoToTheChosenSection()
        dismiss(Sub()
                    Dim uc = hostUC()
                    ' Makes evplan the current plan, which the coding menu and the secondary-plan
                    ' button below act on.
                    pickPlan(uc)
                    c(uc, "chkIsMatnShow").Checked = True
                    Dim tv As TreeView = c(uc, "tv1")
                    ' Section nodes hang under the first root node, and madde1 marks section
                    ' 9900011. The node is chosen again before each action, so every action starts
                    ' from the same section.
                    Dim pick = Sub() tv.SelectedNode = tv.Nodes(0).Nodes.Cast(Of TreeNode).First(Function(n) n.Text.Contains("madde1"))
                    pick() : raise(uc, "mnuSec_SecPlan")
                    ' The row was seeded with planstate 1. After mnuSec_SecPlan, exactly one link
                    ' of section 9900011 to plan 99001 must have planstate 2.
                    Assert.Equal("1", RenteFen.mdlDB.getDT("select count(*) from lwlawplan where f_lwplanid=99001 and f_lwlawsecid=9900011 and planstate=2").Rows(0)(0).ToString)
                    pick() : raise(uc, "btnPlanSecondary")
                    ' frmPlan opens modally and dismiss closes it but keeps it in v_dialogs.
                    ' Single therefore checks that exactly one frmPlan opened and lets the test
                    ' read its fields.
                    Dim p As RenteFen.frmPlan = v_dialogs.OfType(Of RenteFen.frmPlan).Single
                    Assert.Equal({"9900011", "2"}, {p.v_lawSecId, p.v_planState.ToString})
                    raise(uc, "btnAddNote")
                    ' The note dialog must receive the chosen section id, compared as text.
                    Assert.Equal("9900011", v_dialogs.OfType(Of RenteFen.frmNote).Single.v_secId)
                    uc.FindForm.Close()
                End Sub)
    End Sub

    <Fact>
    Public Sub TanghihNoteListShowsNotesOnAndByTheSectionAndCloses()
        dismiss(Sub()
                    Dim f As New RenteFen.frmApprovalTanghih
                    ' With the checkboxes as the form starts, the list shows notes made by section
                    ' 9900011. The eln column of the first row is the affected law, 990002.
                    f.v_lawSecId = 9900011 : f.fetchNoteList()
                    Assert.Equal("990002", c(f, "dgNoteList").DataSource.Rows(0)("eln").ToString)
                    ' Switches the list to notes that affect a section. Section 9900012 is the
                    ' affected side of the seeded note, so evnote must appear.
                    c(f, "chkIsEffecter").Checked = False : c(f, "chkIsEffected").Checked = True
                    f.v_lawSecId = 9900012 : f.fetchNoteList()
                    Assert.Equal("evnote", c(f, "dgNoteList").DataSource.Rows(0)("notetext").ToString)
                    ' Shown first so btnClose acts on a live form. IsDisposed confirms that
                    ' closing a non-modal form disposed it.
                    f.Show() : raise(f, "btnClose")
                    Assert.True(f.IsDisposed)
                End Sub)
    End Sub

    <Fact>
    Public Sub TanghihNoteSpreadToSubsectionsGivesTheSectionOneNote()
        ' Makes section 9900013 a top-level section whose hierarchy holds only itself. It also
        ' deletes the notes of law 990003 so the count below sees only this save. Both statements
        ' run as one batch.
        RenteFen.mdlDB.SQLExecCMD("update lwsectionf set hierarchy=',9900013,',sectionlevel=1 where id=9900013 delete from lwlawnote where f_lwlawid=990003")
        ' AutoAnswer answers every message box of the save with Yes. Using disposes the form and
        ' the timer before the count is checked.
        Using f As New RenteFen.frmApprovalTanghih, a As New ImportTests.AutoAnswer
            f.v_lawId = 990003 : f.v_lawSecId = 9900013
            f.Show()
            ' Both combos are filled from the shared lists that the constructor reset, so evtng
            ' can be found there by its exact caption.
            RenteFen.mdlDB.setCombo(c(f, "cmblwLawStatus"), RenteFen.NORVEVIATanghihCommon.getDTLawStatus(""), "caption", "id")
            RenteFen.mdlDB.setCombo(c(f, "cmblwLawTanghih"), RenteFen.NORVEVIATanghihCommon.getDTLawTanghih(""), "caption", "id")
            c(f, "cmblwLawTanghih").SelectedIndex = c(f, "cmblwLawTanghih").FindStringExact("evtng")
            c(f, "cmblwLawStatus").SelectedIndex = 0
            ' The spread-to-subsections option is set. The count below expects the save to leave
            ' exactly one note with this text on section 9900013.
            c(f, "txtNote").Text = "evspread" : c(f, "chkIsTasariKol2Joz").Checked = True
            raise(f, "btnSave")
        End Using
        Assert.Equal("1", RenteFen.mdlDB.getDT("select count(*) from lwlawnote where f_lwsecid=9900013 and notetext='evspread'").Rows(0)(0).ToString)
    End Sub

    <Fact>
    Public Sub PlanSearchListsLawsOfThePlan()
        dismiss(Sub()
                    Dim f As New RenteFen.frmApprovalsPlaning
                    ' init runs after Show, and pickPlan needs the plan combo that init fills.
                    f.Show() : f.init()
                    pickPlan(f)
                    raise(f, "btnSearchLawOfPlan")
                    ' Only law 990001 has a section coded to evplan, so the result grid must hold
                    ' exactly one row, with that id.
                    Assert.Equal("990001", CType(c(f, "dgv1").DataSource, DataTable).Rows.Cast(Of DataRow).Single()("id").ToString)
                    f.Close()
                End Sub)
    End Sub

    Private Shared Function exportForm() As RenteFen.frmApprovedExport
        Dim f As New RenteFen.frmApprovedExport
        f.Show()
        ' The grid gets a hand-built table with the export's column names. The first row has
        ' tanghih evtng and no note; the second has the note "old" and no tanghih.
        Dim g As DataGridView = c(f, "dgv1"), dt As New DataTable
        For Each n As String In Split("id,secId,td,c,p,st,LawNote,Status", ",") : dt.Columns.Add(n) : Next
        dt.Rows.Add("990001", "9900011", "", "evlaw1", "madde1", "evsec1", "", "evtng")
        dt.Rows.Add("990002", "9900012", "", "evlaw2", "madde2", "evsec2", "old", "")
        ' Adding g to f places the grid directly on the form before binding. DoEvents lets the
        ' binding settle so CurrentCell can point at the first row, which the row menus act on.
        f.Controls.Add(g) : g.DataSource = dt : Application.DoEvents()
        g.CurrentCell = g(0, 0)
        Return f
    End Function

    <Fact>
    Public Sub ExportFiltersKeepMatchingRows()
        dismiss(Sub()
                    Dim f = exportForm(), dt As DataTable = c(f, "dgv1").DataSource
                    ' Enter (character 13) in txtFilter applies both boxes. Rows containing evsec
                    ' are kept and rows with evlaw2 are dropped, which leaves one row.
                    c(f, "txtFilter").Text = "evsec" : c(f, "txtFilterNot").Text = "evlaw2"
                    raise(f, "txtFilter", "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
                    Assert.Equal(1, dt.DefaultView.Count)
                    c(f, "txtFilter").Text = "" : c(f, "txtFilterNot").Text = ""
                    ' The filter texts are cleared, so only this checkbox filters. The test
                    ' expects just row 990001, the one with an empty LawNote.
                    c(f, "chkShowOnlyEmptyPhase2And3").Checked = True
                    Assert.Equal("990001", dt.DefaultView.Cast(Of DataRowView).Single()("id"))
                    f.Close()
                End Sub)
    End Sub

    <Fact>
    Public Sub ExportMenusReportTheGrid()
        dismiss(Sub()
                    Dim f = exportForm()
                    ' Each entry is "action:text expected in wb1.Tag". The Tag is emptied before
                    ' each action, so each check sees only that action's output.
                    For Each s As String In {"cntMnuExport_ExportRptGrid:evlaw2", "cntMnuExport_ExportRptAll:evlaw1", "cntMnuExport_ExportRptTanghihDetailed:evtng", "btnExport2XML:evlaw2"}
                        c(f, "wb1").Tag = ""
                        raise(f, Split(s, ":")(0))
                        Assert.Contains(Split(s, ":")(1), c(f, "wb1").Tag.ToString)
                    Next
                    ' The settings menu must open exactly one export-settings dialog.
                    raise(f, "cntMnuExport_settings")
                    Assert.Single(v_dialogs.OfType(Of RenteFen.frmNORVEVIAExportSetting))
                    f.Close()
                End Sub)
    End Sub

    <Fact>
    Public Sub ExportAllKeepsTheLastPartOfALaw()
        dismiss(Sub()
                    Dim f = exportForm()
                    ' Both rows now share law id 990001. The all-rows report must still show
                    ' madde2, the section from the later row.
                    CType(c(f, "dgv1").DataSource, DataTable).Rows(1)("id") = "990001"
                    raise(f, "cntMnuExport_ExportRptAll")
                    Assert.Contains("madde2", c(f, "wb1").Tag.ToString)
                    f.Close()
                End Sub)
    End Sub

    <Fact>
    Public Sub ExportRowMenuOpensTanghihRelationsAndCodificationOfTheRow()
        dismiss(Sub()
                    Dim f = exportForm()
                    ' The row menus act on the current row, law 990001 and section 9900011. The
                    ' tanghih form they open is not modal, so it is found as the last open form of
                    ' its type.
                    raise(f, "cntMnu_noteEffecter")
                    Dim t = Application.OpenForms.OfType(Of RenteFen.frmApprovalTanghih).Last
                    ' Compared as Decimal (D suffix).
                    Assert.Equal(9900011D, t.v_lawSecId)
                    Assert.Equal("evnote", c(t, "dgNoteList").DataSource.Rows(0)("notetext").ToString)
                    t.Close()
                    raise(f, "cntMnu_ApprovedRelationList")
                    Assert.NotEmpty(Application.OpenForms.OfType(Of RenteFen.frmNORVEVIAApprovedChanges))
                    raise(f, "cntMnu_approvedCodification")
                    Assert.NotEmpty(Application.OpenForms.OfType(Of RenteFen.frmNORVEVIAApprovedManagement))
                    f.Close()
                End Sub)
    End Sub

    <Fact>
    Public Sub ExportToAFileAgainReplacesIt()
        ' One temporary file is written twice. AutoAnswer(No) answers every prompt of the export
        ' with No.
        Dim l_path As String = System.IO.Path.GetTempFileName(), dt As New DataTable, l_html As String = ""
        dt.Columns.Add("c") : dt.Columns.Add("p")
        dt.Rows.Add("evlaw1", "madde1")
        Using New ImportTests.AutoAnswer(DialogResult.No)
            For i As Integer = 1 To 2
                ' Same table and path both times. The assertions expect the file to hold exactly
                ' the second call's output.
                l_html = RenteFen.NORVEVIATanghihCommon.DatatableToHTML(dt, l_path, "c=عنوان,st=متن,p=ماده", True, "", "")
            Next
        End Using
        Assert.Equal(l_html, System.IO.File.ReadAllText(l_path))
        ' The regex counts th and td tags that carry attributes. There are three mapped names and
        ' one data row, so 3 header cells plus 3 data cells.
        Assert.Equal(3 + 3, System.Text.RegularExpressions.Regex.Matches(l_html, "<t[hd] ").Count)
        ' The file must end with the p cell (madde1), the last name in the column map, and then
        ' the closing tags.
        Assert.EndsWith(">madde1</td></tr></table>", l_html)
    End Sub

    <Fact>
    Public Sub ExportAllReportsLawsWithoutNote()
        ' Codes section 9900013 of law 990003 to evplan for this test only. Finally removes the
        ' link even when the test fails.
        RenteFen.mdlDB.SQLExecCMD("insert into lwlawplan (f_lwplanid,f_lwlawsecid,planstate,recstate,username,sectext) values (99001,9900013,1,0,'coretest','')", "EventsTests")
        Try
            dismiss(Sub()
                        Dim f As New RenteFen.frmApprovedExport
                        f.Show()
                        ' The plan combo holds only evplan, so btnSearch lists the sections coded
                        ' to that plan.
                        c(f, "cmbPlan").DataSource = RenteFen.mdlDB.getDT("select id,caption,f_parentid from lwplan where id=99001")
                        raise(f, "btnSearch")
                        raise(f, "cntMnuExport_ExportRptAll")
                        ' Law 990003 reaches the report through the link added above.
                        Assert.Contains("evlaw3", c(f, "wb1").Tag.ToString)
                        f.Close()
                    End Sub)
        Finally
            RenteFen.mdlDB.SQLExecCMD("delete from lwlawplan where f_lwplanid=99001 and f_lwlawsecid=9900013", "EventsTests")
        End Try
    End Sub

    <Fact>
    Public Sub PlanTreeOfPrimaryCodesGoesToTheCodedSection()
        dismiss(Sub()
                    Dim uc = hostUC()
                    ' In primary-plan mode, choosing evplan in the plan tree must select its coded
                    ' section, madde1, in the text tree tv1.
                    c(uc, "chkIsPlanPrimary").Checked = True : c(uc, "chkIsPlanTv").Checked = True : c(uc, "chkIsMatnShow").Checked = True
                    Dim tv As TreeView = c(uc, "tvPlan")
                    tv.SelectedNode = tv.Nodes.Cast(Of TreeNode).First(Function(n) n.Text.Contains("evplan"))
                    Assert.Contains("madde1", CType(c(uc, "tv1"), TreeView).SelectedNode.Text)
                    uc.FindForm.Close()
                End Sub)
    End Sub

End Class
