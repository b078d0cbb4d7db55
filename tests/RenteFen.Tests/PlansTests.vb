''' <summary>Plans, reports, dashboards, letters and inquiries, against the remote-service stand-in (see CoreFixture).</summary>
<Xunit.Collection("Core")>
Public Class PlansTests
    Implements IClassFixture(Of CoreFixture)

    ''' <summary>
    ''' Runs a query through mdlDB.getDT and tags the request with "PlansTests".
    ''' RequestsAreLoggedAsTheUsersActionsOfToday looks for that tag in the user's action log.
    ''' </summary>
    Private Shared Function dt(ByVal a_sql As String) As DataTable
        Return RenteFen.mdlDB.getDT(a_sql, "PlansTests")
    End Function

    ''' <summary>
    ''' Runs statements that return no rows. Callers often send several statements as one batch,
    ''' separated only by spaces (see lawPaneWithCodes).
    ''' </summary>
    Private Shared Sub exec(ByVal a_sql As String)
        RenteFen.mdlDB.SQLExecCMD(a_sql, "PlansTests")
    End Sub

    ''' <summary>
    ''' Returns the id of whoever mdlDB currently holds as the user, as text, so it can be spliced
    ''' into SQL and combo values. It changes after frmLogIn.logIn or setCurrUser, so call it at the
    ''' point of use rather than caching it.
    ''' </summary>
    Private Shared Function uid() As String
        Return RenteFen.mdlDB.g_UserCurr.UserId.ToString
    End Function

    ''' <summary>
    ''' Calls a non-public, parameterless instance method by name. GetMethod returns Nothing for a
    ''' wrong name, which turns into a NullReferenceException. An exception inside the method
    ''' arrives wrapped in a TargetInvocationException.
    ''' </summary>
    Private Shared Sub run(ByVal a_obj As Object, ByVal a_method As String)
        a_obj.GetType().GetMethod(a_method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(a_obj, Nothing)
    End Sub

    ''' <summary>Runs a_action answering Yes to every message box it shows.</summary>
    Private Shared Sub answeringYes(ByVal a_action As Action)
        ' A Windows Forms timer ticks on the UI thread whenever messages are pumped, including
        ' inside the modal loop a dialog runs. So every 100 ms while a_action is blocked on a
        ' dialog, each open modal form gets DialogResult Yes, which closes it.
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               ' The open forms are copied with ToList first, because closing a
                               ' form changes Application.OpenForms while it is being enumerated.
                               For Each f As Form In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal).ToList
                                   f.DialogResult = DialogResult.Yes
                               Next
                           End Sub
        t.Start()
        Try
            a_action()
        Finally
            ' The timer is disposed in Finally so it stops answering dialogs once a_action ends,
            ' even when a_action throws.
            t.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Expects the grid to be bound directly to a DataTable; any other source fails the cast. It
    ''' yields every row of the table, ignoring any DefaultView filter. Tests that need the filtered
    ''' view read DefaultView instead.
    ''' </summary>
    Private Shared Function rows(ByVal a_dgv As DataGridView) As IEnumerable(Of DataRow)
        Return CType(a_dgv.DataSource, DataTable).Rows.Cast(Of DataRow)
    End Function

    <Fact>
    Public Sub UserPlanFilterShowsItsLabelsInsideTheFilter()
        Using f As New RenteFen.frmNORVEVIAUserPlanFilter
            f.Show()
            Dim l_uc = f.ucFltrUserPln
            ' In this right-to-left layout, the label's right edge must lie within the control and
            ' the combo must end before the label starts.
            Assert.True(l_uc.lblPlan.Right <= l_uc.ClientSize.Width AndAlso l_uc.cmbPlan.Right < l_uc.lblPlan.Left)
        End Using
    End Sub

    <Fact>
    Public Sub PlanManagerAddsChildUnderSelectedPlanWithItsHierarchy()
        Using f As New RenteFen.frmPlanManager
            f.init()
            ' The new plan is started under the root node with id 1, so it becomes a second-level
            ' plan.
            f.startNew(f.tv1.Nodes.Cast(Of RenteFen.PlanNode).First(Function(n) n.id = 1))
            f.txtcaption.Text = "plnTestChild"
            ' The form is disposed before the database is read, so the checks see only what save
            ' wrote.
            f.save()
        End Using
        Dim r As DataRow = dt("select id,planlevel,hierarchy from lwplan where caption='plnTestChild'").Rows(0)
        ' Hierarchy is the parent's path followed by the new id, wrapped in commas. For example, a
        ' new id of 57 under plan 1 gives ",1,57,".
        Assert.Equal(",1," & r("id").ToString & ",", r("hierarchy").ToString)
        Assert.Equal("2", r("planlevel").ToString)
    End Sub

    <Fact>
    Public Sub PlanReportShowsPlansTree()
        Using f As New RenteFen.frmPlanApprovalsRpt
            f.init()
            ' selectPlan must return something for plan code "11" once init has filled the tree.
            Assert.NotNull(f.selectPlan(Nothing, "11"))
        End Using
    End Sub

    ''' <summary>The plan report's law pane for a law of one section with the given plan codes on it ("plan id,cut text"); the law
    ''' is removed again.</summary>
    Private Shared Function lawPaneWithCodes(ByVal a_id As Integer, ParamArray a_codes() As String) As String
        ' The section id is a_id with the digit 1 appended as text, so law 99801 gets section
        ' 998011. Deletion runs child-first (plan codes, then sections, then the law). The same
        ' batch clears leftovers before the inserts and cleans up afterwards.
        Dim l_del As String = "delete from lwlawplan where f_lwlawsecid=" & a_id & "1 delete from lwsection where f_lwlawid=" & a_id & " delete from lwlaw where id=" & a_id
        exec(l_del)
        exec("insert into lwlaw (id,caption,sno,islaw) values (" & a_id & ",'قانون آزمون کدها'," & a_id & ",1) insert into lwsection (id,f_lwlawid,textorder,stateno,sectiontext,f_cmbasetableid_sectionstatus) values (" & a_id & "1," & a_id & ",1,1,'ماده 1- متن آزمون کدها',1)")
        ' Each code is "plan id,cut text". Only the first two comma pieces are used, so "12,"
        ' gives an empty cut text. A code with no comma fails on the index.
        For Each l_c As String In a_codes
            exec("insert into lwlawplan (f_lwplanid,f_lwlawsecid,username,planstate,recstate,sectext) values (" & Split(l_c, ",")(0) & "," & a_id & "1,'norvevia',1,1,'" & Split(l_c, ",")(1) & "')")
        Next
        Try
            ' The Finally runs only after getLawBodyHTML has built the page, so the rows exist
            ' during the call and are removed whether it succeeds or throws.
            Return RenteFen.mdlDB.getLawBodyHTML(a_id)
        Finally
            exec(l_del)
        End Try
    End Function

    <Fact>
    Public Sub PlanReportLawPaneListsACodeWhoseCaptionIsPartOfAnother()
        ' Plan 99801 is recreated as its own level-1 root. Its id matches the law id used below,
        ' but the two sit in different tables.
        exec("delete from lwplan where id=99801 insert into lwplan (id,caption,planlevel,plantype,f_parentid,hierarchy) values (99801,'اصول',1,1,0,',99801,')")
        Try
            ' Plan 12 renders as "1-2-" plus its caption, and the new plan has the same caption
            ' with no number. Both must be listed, so the caption appears twice, each followed by
            ' a hyphen.
            Assert.Contains("1-2-اصول-اصول-", lawPaneWithCodes(99801, "12,", "99801,"))
        Finally
            exec("delete from lwplan where id=99801")
        End Try
    End Sub

    <Fact>
    Public Sub PlanReportLawPaneSeparatesEveryCodeOfOneCutText()
        ' All three codes share one cut text. After the colon, each code must appear as its
        ' number, caption and trailing hyphen, one after another.
        Assert.Contains(":1-1-تعاريف-1-2-اصول-2-1-حقوق بيماران-", lawPaneWithCodes(99802, "11,متن آزمون", "12,متن آزمون", "21,متن آزمون"))
    End Sub

    <Fact>
    Public Sub TotalLawReportListsCodedSectionsOfLawType()
        Using f As New RenteFen.frmPlanReport
            f.init()
            ' Law type 1 picks the laws whose coded sections the report collects.
            f.cmblawtype.SelectedValue = 1
            run(f, "search")
            ' The generated page is read from wb1.Tag, where search leaves it.
            Assert.Contains("ماده 1- در اين قانون", CStr(f.wb1.Tag))
        End Using
    End Sub

    <Fact>
    Public Sub SectionsWithPlansListsSectionsCodedUnderPlan()
        Using f As New RenteFen.frmNORVEVIARptAllPhase
            f.Show()
            ' Fixture data codes section 1 under plan 11.
            f.cmbPlan.SelectedValue = "11"
            f.btnSearch.PerformClick()
            Assert.Contains(rows(f.dgv1), Function(r) r("secId").ToString = "1")
        End Using
    End Sub

    <Fact>
    Public Sub SectionsWithPlansListsSectionsWithStatusAloneAndEmptyNotesOnly()
        ' The search runs inside answeringYes, so any dialog it raises is confirmed instead of
        ' blocking the test.
        answeringYes(Sub()
                         Using f As New RenteFen.frmNORVEVIARptAllPhase
                             f.Show()
                             f.cmbPlan.SelectedValue = "11"
                             ' Every content option except the empty-notes filter is cleared, so
                             ' section 1 must be found by its status alone.
                             For Each c As CheckBox In {f.chkIsNasekh_law, f.chkIsNote, f.chkIsNasekhNote, f.chkIsNasekh_approver, f.chkIsNasekh_SecText}
                                 c.Checked = False
                             Next
                             f.chkShowOnlyEmptyPhase2And3.Checked = True
                             f.btnSearch.PerformClick()
                             Assert.Contains(rows(f.dgv1), Function(r) r("secId").ToString = "1")
                         End Using
                     End Sub)
    End Sub

    <Fact>
    Public Sub SectionWithPlanList_EmptyNoteBoxAfterASearchWithoutNotesKeepsTheRows()
        answeringYes(Sub()
                         Using f As New RenteFen.frmSectionWithPlnList
                             f.Show()
                             f.cmbPlan.SelectedValue = "11"
                             f.chkIsNasekh.Checked = False
                             f.chkIsNote.Checked = False
                             f.txtDateFCode.Text = ""
                             ' The search runs with notes off. The empty-notes box is checked only
                             ' afterwards, which filters the rows already loaded.
                             f.btnSearch.PerformClick()
                             f.chkShowOnlyEmptyPhase2And3.Checked = True
                             ' DefaultView is read, not the table, so the check sees what remains
                             ' visible after the filter.
                             Assert.Contains(CType(f.dgv1.DataSource, DataTable).DefaultView.Cast(Of DataRowView), Function(r) r("secId").ToString = "1")
                         End Using
                     End Sub)
    End Sub

    <Fact>
    Public Sub SectionWithPlanList_FilterTermWithAPercentSignFindsTheRow()
        Dim t As New DataTable
        ' A minimal table with only the columns the filter uses is bound directly, so no database
        ' search is involved.
        For Each n As String In Split("id,secId,c", ",") : t.Columns.Add(n) : Next
        t.Rows.Add("1", "1", "نرخ 9% ماليات")
        t.Rows.Add("1", "2", "نرخ 95 ماليات")
        Using f As New RenteFen.frmSectionWithPlnList
            f.Show()
            f.dgv1.DataSource = t
            ' A bare % in a DataView LIKE filter is a wildcard, so "9%" would also match "95".
            ' Only the row with the literal "9%" (secId 1) may remain.
            f.txtFilter.Text = "9%"
            run(f, "changeFilter")
            Assert.Equal({"1"}, CType(f.dgv1.DataSource, DataTable).DefaultView.Cast(Of DataRowView).Select(Function(r) r("secId").ToString))
        End Using
    End Sub

    ''' <summary>Runs the merged export of frmNORVEVIARptAllPhase on a_rows; returns the page it shows.</summary>
    Private Shared Function mergedExport(ByVal a_rows As DataTable) As String
        ' The page is captured through the closure, because the lambda passed to answeringYes
        ' cannot return a value.
        Dim l_page As String = ""
        answeringYes(Sub()
                         Using f As New RenteFen.frmNORVEVIARptAllPhase
                             f.Show()
                             f.cmbPlan.SelectedValue = "11"
                             f.dgv1.DataSource = a_rows
                             ' export2XML is called with True, False. The page is taken from
                             ' wb1.Tag before the form is disposed.
                             f.GetType().GetMethod("export2XML", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {True, False})
                             l_page = CStr(f.wb1.Tag)
                         End Using
                     End Sub)
        Return l_page
    End Function

    <Fact>
    Public Sub SectionsWithPlansMergedExportKeepsTheLastPartOfALaw()
        Dim t As New DataTable
        For Each n As String In Split("id,secId,c,p,LawNote", ",") : t.Columns.Add(n) : Next
        t.Rows.Add("1", "1", "law", "madde1", "")
        ' Both rows belong to law 1, and the second, last part carries the note. The export must
        ' still include it.
        t.Rows.Add("1", "2", "law", "madde2", "note")
        Assert.Contains("madde2", mergedExport(t))
    End Sub

    <Fact>
    Public Sub SectionsWithPlansMergedExportTakesASectionWithoutAnEffecter()
        Dim t As New DataTable
        For Each n As String In Split("id,secId,c,p,LawNote,c1,p1,st1", ",") : t.Columns.Add(n) : Next
        ' Rows.Add gets five values for eight columns, so c1, p1 and st1 stay null. That is the
        ' section with no effecter.
        t.Rows.Add("1", "1", "law", "madde1", "")
        Assert.Contains("madde1", mergedExport(t))
    End Sub

    <Fact>
    Public Sub DashboardManagerSavesDashboardAndItsReport()
        ' A public report is inserted so the dashboard form has a report to attach.
        exec("insert into NORVEVIAReport (rptname,rptquery,ispublic,hierarchyUserCreator) values ('plnTestRpt','select 1 a',1,',')")
        Dim l_req As New List(Of String)
        Using f As New RenteFen.frmNORVEVIADashboardMNG
            ' Every request string the form raises through Action is recorded, to check later that
            ' it announced the change.
            AddHandler f.Action, Sub(ByRef s As Object, r As String) l_req.Add(r)
            ' Init, show and load run before any save, so the form's lists are filled first.
            f.initForm()
            f.Show()
            f.loadData()
            f.txtDashCaption.Text = "plnTestDash"
            f.saveDash()
            ' The report is chosen by its database id, looked up by name.
            f.cmbReport.SelectedValue = dt("select id from NORVEVIAReport where rptname='plnTestRpt'").Rows(0)(0).ToString
            f.saveDashRpt()
            Assert.Equal(1, rows(f.dgvRpt).Count)
        End Using
        ' Saving must raise the "changedDashboardSetting" request.
        Assert.Contains("changedDashboardSetting", l_req)
        ' Exactly one dashboard with this caption must belong to the current user.
        Assert.Equal(1, dt("select count(*) from NORVEVIAUserDashboard where caption='plnTestDash' and F_NORVEVIAUserID=" & uid()).Rows(0)(0))
    End Sub

    <Fact>
    Public Sub GridDashboardShowsAListPerReport()
        exec("insert into NORVEVIAReport (rptname,rptquery,ispublic,hierarchyUserCreator) values ('plnTestChart','select 1 a, 2 b',1,',')")
        exec("insert into NORVEVIAUserDashboard (caption,isActive,F_NORVEVIAUserID,ordno) values ('plnTestMine',1," & uid() & ",1)")
        ' max(id) is the dashboard just inserted. Tests in one xUnit collection run one at a time.
        Dim l_dash As String = dt("select max(id) from NORVEVIAUserDashboard").Rows(0)(0).ToString
        ' Inserting from a select links the new dashboard to the report found by name, in one
        ' statement.
        exec("insert into NORVEVIAUserDashReport (F_NORVEVIAUserDashboardID,F_NORVEVIAReportID,OrdNo,isActive) select " & l_dash & ",id,1,1 from NORVEVIAReport where rptname='plnTestChart'")
        Using g As New RenteFen.frmNORVEVIADashboardGridRpt
            g.loadDashboard(l_dash)
            ' The dashboard must add one list control per linked report. Here there is one.
            Assert.Equal(1, g.Controls.OfType(Of RenteFen.UCAIPListRPT).Count)
        End Using
    End Sub

    <Fact>
    Public Sub ReportManagerListsUsersReports()
        ' The report is private (ispublic 0), and its creator path holds the current user's id
        ' between commas. The manager must still list it for that user.
        exec("insert into NORVEVIAReport (rptname,rptquery,ispublic,hierarchyUserCreator) values ('plnTestOwn','select 1',0,'," & uid() & ",')")
        Using f As New RenteFen.frmIPReport
            f.loadData()
            Assert.Contains(rows(f.dgv1), Function(r) r("rptname").ToString = "plnTestOwn")
        End Using
    End Sub

    <Fact>
    Public Sub ReportManagerKeepsAPublicReportPublicOnSave()
        exec("delete from NORVEVIAReport where rptname='plnTestPublic'")
        exec("insert into NORVEVIAReport (rptname,rptquery,ispublic,hierarchyUserCreator) values ('plnTestPublic','select 1',1,'," & uid() & ",')")
        Using f As New RenteFen.frmIPReport
            f.loadData()
            ' editForm receives the view row of the public report, loading it as a save would see
            ' it.
            f.editForm(CType(f.dgv1.DataSource, DataTable).DefaultView.Cast(Of DataRowView).First(Function(r) r("rptname").ToString = "plnTestPublic"))
            answeringYes(Sub() run(f, "save"))
        End Using
        ' ispublic must still be 1 after the save.
        Assert.Equal("1", dt("select ispublic from NORVEVIAReport where rptname='plnTestPublic'").Rows(0)(0).ToString)
    End Sub

    <Fact>
    Public Sub LettersListShowsLettersOfUser()
        ' The current user is the receiver. Sender and registrar are user 1.
        exec("insert into lwplanletter (caption,no1,f_aipuserid_sender,f_aipuserid_rec,f_aipuserid_reg) values ('plnTestLetter','1',1," & uid() & ",1)")
        Using f As New RenteFen.frmNORVEVIATaskList_Letter
            f.loadData()
            Assert.Contains(rows(f.dgv1), Function(r) r("caption").ToString = "plnTestLetter")
            f.txtsearch.Text = "nothing-like-this"
            ' Typing into txtsearch filters at once. The count comes from DefaultView because
            ' rows() would still show the hidden row.
            Assert.Equal(0, CType(f.dgv1.DataSource, DataTable).DefaultView.Count)
        End Using
    End Sub

    <Fact>
    Public Sub ReferralIsSavedAndListedInMyFolder()
        exec("insert into lwplanletter (caption,f_aipuserid_sender,f_aipuserid_rec,f_aipuserid_reg) values ('plnTestReferLetter',1,1,1)")
        Using f As New RenteFen.frmNORVEVIATaskReferTo
            f.Show()
            f.newForm()
            ' The newest letter is the one inserted above.
            f.v_letterId = dt("select max(id) from lwplanletter").Rows(0)(0).ToString
            f.cmbUserSender.SelectedValue = uid()
            f.cmbUser_rec.SelectedValue = uid()
            f.txtReferDesc.Text = "plnTestRefer"
            f.save()
        End Using
        Using l As New RenteFen.frmTaskReferToList
            l.loadData()
            ' Column lc of the referral list shows the letter's caption.
            Assert.Contains(rows(l.dgv1), Function(r) r("lc").ToString = "plnTestReferLetter")
        End Using
    End Sub

    <Fact>
    Public Sub ReferralListShowsTheActionDateNotTheViewTime()
        exec("insert into lwplanletter (caption,f_aipuserid_sender,f_aipuserid_rec,f_aipuserid_reg) values ('plnTestActLetter',1,1,1)")
        ' The action date is deliberately different from the later view date and time. This shows
        ' which one the list displays.
        exec("insert into lwplanletterrefer (f_lwplanletterid,f_aipuserid_sender,f_aipuserid_rec,f_aipuserid_reg,actioncaption,acttime,viewdatelast,viewtimelast) select max(id)," & uid() & "," & uid() & "," & uid() & ",'plnTestAct','1405/02/06','1405/02/07','09:10:11' from lwplanletter")
        Using l As New RenteFen.frmTaskReferToList
            l.loadData()
            ' Column at1 must hold the action date, not the view values.
            Assert.Equal("1405/02/06", rows(l.dgv1).First(Function(r) r("ac").ToString = "plnTestAct")("at1").ToString)
        End Using
    End Sub

    <Fact>
    Public Sub TimeUsageGivesMinutesBetweenFirstAndLastAction()
        ' Two actions on one day, at 08:10 and 11:00, stored as text with milliseconds after a
        ' colon.
        exec("insert into MMLog (actdesc,datetime1,f_aipuserid) values ('a','1405/02/03 08:10:00:000'," & uid() & "),('b','1405/02/03 11:00:00:000'," & uid() & ")")
        Using f As New RenteFen.frmNORVEVIAEvalution
            f.Show()
            f.init()
            f.ucDate1.DateFrom = "1405/02/03" : f.ucDate1.DateTo = "1405/02/03"
            f.cmbUser.SelectedValue = uid()
            f.loadData()
            Dim r As DataRow = rows(f.dgv1).Single()
            ' From 08:10 to 11:00 is 2 h 50 min = 170 minutes. There are two actions, so n is 2.
            ' Single requires exactly one row for this user and day.
            Assert.Equal("170", r("mn").ToString)
            Assert.Equal("2", r("n").ToString)
        End Using
    End Sub

    <Fact>
    Public Sub SelfDeclaredActivityIsSavedAndListed()
        Using f As New RenteFen.frmNORVEVIAUserActivity
            ' The list is loaded for the day before an activity exists, then loaded again after
            ' the save to pick it up.
            f.showUserActivities(uid(), "1405/02/04", "1405/02/04", "")
            f.ucAct.init()
            f.ucAct.txtFactdate.Text = "1405/02/04"
            f.ucAct.txtactdesc.Text = "plnTestActivity"
            f.ucAct.save()
            f.showUserActivities(uid(), "1405/02/04", "1405/02/04", "")
            Assert.Contains(rows(f.dgv1), Function(r) r("a").ToString = "plnTestActivity")
        End Using
    End Sub

    <Fact>
    Public Sub UserActionsShowSecondsToNextAction()
        ' The actions are at 10:00:00 and 10:02:30.
        exec("insert into MMLog (actdesc,datetime1,f_aipuserid) values ('x','1405/02/05 10:00:00:000'," & uid() & "),('y','1405/02/05 10:02:30:000'," & uid() & ")")
        Using f As New RenteFen.frmNORVEVIAUserActionDetail
            f.showUserActivities(uid(), "1405/02/05", "1405/02/05", "")
            ' The first row's dl is the gap to the next action: 2 min 30 s = 150 seconds.
            Assert.Equal("150", rows(f.dgv1).First()("dl").ToString)
        End Using
    End Sub

    <Fact>
    Public Sub RequestsAreLoggedAsTheUsersActionsOfToday()
        ' Issues at least one tagged request, so today's log has an entry from this test.
        dt("select 1 c")
        Using f As New RenteFen.frmNORVEVIAEvalution
            f.Show()
            f.init()
            f.cmbUser.SelectedValue = uid()
            ' Without a date range set, the evaluation is expected to cover today. It must count
            ' more than one action.
            f.loadData()
            Assert.True(CInt(rows(f.dgv1).Single()("n")) > 1)
        End Using
        Using f As New RenteFen.frmNORVEVIAUserActionDetail
            ' Today's date comes from mdlDB.getDate, so the detail view covers the same day the
            ' requests were logged.
            f.showUserActivities(uid(), RenteFen.mdlDB.getDate(), RenteFen.mdlDB.getDate(), "")
            Assert.Contains(rows(f.dgv1), Function(r) r("a1").ToString = "PlansTests")
        End Using
    End Sub

    <Fact>
    Public Sub TotalStatisticsCountsCodesOfUser()
        ' Two codes for coretest on one day: one live (recstate 0) and one with recstate -1, the
        ' value a logical removal sets.
        exec("insert into lwlawplan (f_lwplanid,f_lwlawsecid,username,planstate,recstate,regdate) values (11,2,'coretest',1,0,'1405/03/01'),(11,3,'coretest',1,-1,'1405/03/01')")
        Using f As New RenteFen.frmNORVEVIATotalReport
            f.ucDate1.DateFrom = "1405/03/01" : f.ucDate1.DateTo = "1405/03/01"
            f.loadData()
            Dim r As DataRow = rows(f.dgv1).First(Function(x) x("usrname").ToString = "coretest")
            ' Of the two inserted rows, only the live one may be counted, in both pc and lc.
            Assert.Equal("1", r("pc").ToString)
            Assert.Equal("1", r("lc").ToString)
        End Using
    End Sub

    <Fact>
    Public Sub DrillDownGoesFromPlanToChildrenToLaws()
        Using f As New RenteFen.frmNORVEVIARptChain
            ' An empty argument opens the top level of plans.
            f.init("")
            Dim l_rows As List(Of DataRow) = rows(f.dgv1).ToList
            ' FindIndex gives -1 if plan 2 is not listed.
            f.openRow(l_rows.FindIndex(Function(r) r("id").ToString = "2"))
            ' Opening plan 2 must show its single child plan, 21.
            Assert.Equal("21", rows(f.dgv1).Single()("id").ToString)
            f.openRow(0)
            ' Opening plan 21 must show its one coded law, with id 1.
            Assert.Equal("1", rows(f.dgv1).Single()("id").ToString)
        End Using
    End Sub

    <Fact>
    Public Sub InquiryIsSavedAndListed()
        Using f As New RenteFen.frmNORVEVIAMainEstelam
            f.newForm()
            f.txtsubjectdesc.Text = "plnTestEstelam"
            ' The inquiry is saved and the form disposed before the list form reads it.
            f.save()
        End Using
        Using l As New RenteFen.frmNORVEVIAEstelamList
            l.init()
            Assert.Contains(rows(l.dgv1), Function(r) r("subjectdesc").ToString = "plnTestEstelam")
        End Using
    End Sub

    <Fact>
    Public Sub RegionAndMemberAreSavedWithTheirLinks()
        Using f As New RenteFen.frmNORVEVIAParlimentRegion
            f.newForm()
            f.txtcaption.Text = "plnTestRegion"
            f.save()
        End Using
        Using f As New RenteFen.frmNORVEVIAParlimentMember
            f.Show()
            f.loadData()
            f.newForm()
            f.txtcaption.Text = "plnTestMember"
            ' The member is linked to the region saved just above, looked up by caption.
            f.cmbRegion.SelectedValue = dt("select id from NORVEVIAMajlesRegion where caption='plnTestRegion'").Rows(0)(0).ToString
            f.save()
            ' The grid must show the member with its region's caption joined in as regionCap.
            Assert.Contains(rows(f.dgv1), Function(r) r("caption").ToString = "plnTestMember" AndAlso r("regionCap").ToString = "plnTestRegion")
        End Using
    End Sub

    <Fact>
    Public Sub TermsCommissionsAndPositionsAreListed()
        exec("insert into NORVEVIAMajleDuration (caption) values ('plnTestTerm')")
        exec("insert into NORVEVIAMajlesCommission (caption) values ('plnTestComm')")
        exec("insert into NORVEVIAMajlesPosition (caption) values ('plnTestPos')")
        ' The three list forms are independent. One Using disposes them all.
        Using d As New RenteFen.frmNORVEVIAParlimentDuration, c As New RenteFen.frmNORVEVIAParlimentCommission, p As New RenteFen.frmNORVEVIAPositionsOrg
            d.loadData() : c.loadData() : p.loadData()
            Assert.Contains(rows(d.dgv1), Function(r) r("caption").ToString = "plnTestTerm")
            Assert.Contains(rows(c.dgv1), Function(r) r("caption").ToString = "plnTestComm")
            Assert.Contains(rows(p.dgv1), Function(r) r("caption").ToString = "plnTestPos")
        End Using
    End Sub

    <Fact>
    Public Sub RemovingPlanFromWholeLawMarksItsCodesDeleted()
        ' Plan 12 gets live codes on sections 1 and 2 of the fixture law.
        exec("insert into lwlawplan (f_lwplanid,f_lwlawsecid,username,planstate,recstate) values (12,1,'coretest',1,0),(12,2,'coretest',1,0)")
        Using f As New RenteFen.frmPlanRemoveAllSecALaw
            f.Show()
            ' The law is chosen by its sno and loaded through getApproved before the plan and user
            ' are picked.
            f.txtSNO.Text = "1001"
            run(f, "getApproved")
            f.cmbPlan.SelectedValue = "12"
            f.cmbUser.SelectedValue = uid()
            f.chkIsPrinary.Checked = True
            ' The logical delete runs inside answeringYes to confirm its prompt.
            answeringYes(Sub() f.btnDelLogical.PerformClick())
        End Using
        ' Rows are kept but marked -1, so no row of plan 12 may remain with another recstate.
        Assert.Equal(0, dt("select count(*) from lwlawplan where f_lwplanid=12 and recstate<>-1").Rows(0)(0))
    End Sub

    <Fact>
    Public Sub RemovingPlanFromWholeLawTakesOnlyTheChosenUsersLiveCodes()
        exec("delete from lwlawplan where username in ('pln_u','plnxu')")
        exec("delete from NORVEVIAUser where usrname='pln_u'")
        ' A throwaway user is recreated, so the delete runs under a login other than the
        ' fixture's.
        exec("insert into NORVEVIAUser (usrname,usrpass,fname,lname,isActive,expireDate,expiredateno,hierarchyUserCreator) values ('pln_u','pw1','f','l',1,'1499/12/29',14991229,',')")
        ' pln_u has a live code on section 1 and an already removed one on section 2 (deleter
        ' plnold). Another user, plnxu, has a live code on section 1.
        exec("insert into lwlawplan (f_lwplanid,f_lwlawsecid,username,planstate,recstate,username_deleter) values (11,1,'pln_u',1,0,null),(11,2,'pln_u',1,-1,'plnold'),(11,1,'plnxu',1,0,null)")
        ' logIn returns an empty string on success. The rest of the test then runs as pln_u.
        Assert.Equal("", RenteFen.frmLogIn.logIn("pln_u", "pw1", "PlansTests"))
        Try
            Using f As New RenteFen.frmPlanRemoveAllSecALaw
                f.Show()
                f.txtSNO.Text = "1001"
                run(f, "getApproved")
                f.cmbPlan.SelectedValue = "11"
                f.chkIsPrinary.Checked = True
                answeringYes(Sub() f.btnDelLogical.PerformClick())
            End Using
        Finally
            ' The fixture user is logged back in even when the delete throws, so later tests keep
            ' their user.
            RenteFen.frmLogIn.logIn("coretest", "pw1", "PlansTests")
        End Try
        ' Only pln_u's live code is marked removed.
        Assert.Equal("-1", dt("select recstate from lwlawplan where username='pln_u' and f_lwlawsecid=1").Rows(0)(0).ToString)
        ' The row that was already removed keeps its original deleter.
        Assert.Equal("plnold", dt("select username_deleter from lwlawplan where username='pln_u' and f_lwlawsecid=2").Rows(0)(0).ToString)
        ' The other user's code on the same section stays live.
        Assert.Equal("0", dt("select recstate from lwlawplan where username='plnxu'").Rows(0)(0).ToString)
    End Sub

    <Fact>
    Public Sub CollectingSetsLawTypeFromBrisabexFlags()
        exec("insert into lwlaw (id,caption,lawno,f_lwlawtypeid) values (901,'plnTestLaw','901',1)")
        ' The brisabex row matches the law through ruleno = lawno, both '901'.
        exec("insert into brisabex (ruleno,IsBarname) values ('901',1)")
        Using f As New RenteFen.frmPlanReplication
            run(f, "sendNaskhData")
        End Using
        ' After the run, law 901 must have law type 4 in place of 1.
        Assert.Equal("4", dt("select f_lwlawtypeid from lwlaw where id=901").Rows(0)(0).ToString)
    End Sub

    <Fact>
    Public Sub RepealedReportRowsFollowTheHeaderColumns()
        Dim t As New DataTable
        For Each c As String In {"c", "p", "st", "c1"}
            t.Columns.Add(c)
        Next
        t.Rows.Add("law", "ماده 1", "text", "eff")
        ' The row starts with a running number (1), then the four values, then two empty cells.
        ' That makes seven cells, matching the header columns rather than the four table columns.
        Assert.Equal("<tr><td>1</td><td>law</td><td>ماده 1</td><td>text</td><td>eff</td><td></td><td></td></tr>", RenteFen.mdlDB.getHTMLTable_TNGNasekhMansookh(t).ToString)
    End Sub

    <Fact>
    Public Sub MyDashboardChartsTheRowsOfItsReport()
        ' Plan 931 has user A on sections 1 and 2 and user B on section 3.
        exec("insert into lwlawplan (f_lwplanid,f_lwlawsecid,username) values (931,1,'plnChartA'),(931,2,'plnChartA'),(931,3,'plnChartB')")
        ' The report counts distinct sections per user, ordered by name, which gives A=2 and B=1.
        exec("insert into NORVEVIAReport (rptname,rptquery,ispublic,hierarchyUserCreator) values ('plnTestBars','select username,count(distinct f_lwlawsecid) from lwlawplan where f_lwplanid=931 group by username order by username',1,',')")
        exec("insert into NORVEVIAUserDashboard (caption,isActive,F_NORVEVIAUserID,ordno) values ('plnTestBarsDash',1," & uid() & ",1)")
        Dim l_dash As String = dt("select max(id) from NORVEVIAUserDashboard").Rows(0)(0).ToString
        ' max(id) is the report just inserted.
        exec("insert into NORVEVIAUserDashReport (F_NORVEVIAUserDashboardID,F_NORVEVIAReportID,OrdNo,isActive) select " & l_dash & ",max(id),1,1 from NORVEVIAReport")
        Using f As New RenteFen.frmNORVEVIADashboard
            f.Show()
            f.loadDashboard(l_dash)
            Dim l_pts = f.Controls.OfType(Of RenteFen.UCAIPChart).Single().NORVEVIAChart.Series(0).Points
            ' The points may arrive after loadDashboard returns. Messages are pumped up to 50
            ' times, 100 ms apart (about 5 s), until both points are in.
            For i As Integer = 1 To 50
                If l_pts.Count = 2 Then Exit For
                Application.DoEvents() : Threading.Thread.Sleep(100)
            Next
            Assert.Equal({"plnChartA=2", "plnChartB=1"}, l_pts.Select(Function(p) p.AxisLabel & "=" & p.YValues(0)))
        End Using
    End Sub

    <Fact>
    Public Sub ChartLoadsEveryRowOfALongTable()
        Dim t As New DataTable
        t.Columns.Add("x") : t.Columns.Add("y")
        ' 160 rows, each with a label and a number.
        For i As Integer = 1 To 160
            t.Rows.Add("r" & i, i)
        Next
        Using u As New RenteFen.UCAIPChart With {.Name = "plnTestLongChart"}
            u.loadChart(t)
            Assert.Equal(160, u.NORVEVIAChart.Series(0).Points.Count)
        End Using
    End Sub

    <Fact>
    Public Sub ChartSizePromptCancelledKeepsTheSize()
        Using u As New RenteFen.UCAIPChart With {.Name = "plnTestSizeChart", .Width = 300, .Height = 200}
            ' Every prompt shown in this block is answered Cancel.
            Using New ImportTests.AutoAnswer(DialogResult.Cancel)
                u.cntMenu1_widthSize.PerformClick()
                u.cntMenu1_heightSize.PerformClick()
            End Using
            ' Cancelling both the width and height prompts must leave the size at 300 × 200.
            Assert.Equal(New Size(300, 200), u.Size)
        End Using
    End Sub

    <Fact>
    Public Sub ChartWithAFailingQueryShowsTheErrorAndEndsItsLoad()
        ' The host form is shown with both controls on it. Disposing it also disposes the
        ' controls.
        Using f As New Form With {.Name = "plnTestChartHost"}, a As New ImportTests.AutoAnswer(DialogResult.OK)
            ' Both controls run the same query on a column that does not exist.
            Dim u As New RenteFen.UCAIPChart With {.Name = "plnTestBadChart", .v_selectText = "select nosuchcolumn from lwlaw"}
            Dim l_grid As New RenteFen.UCAIPListRPT With {.Name = "plnTestBadGrid", .v_selectText = "select nosuchcolumn from lwlaw"}
            f.Controls.Add(u) : f.Controls.Add(l_grid) : f.Show()
            u.loadChart()
            l_grid.loadChart()
            ' Each failure shows a dialog that AutoAnswer closes with OK. Messages are pumped up
            ' to 5 s until two dialogs are seen.
            For i As Integer = 1 To 50
                If a.Seen.Count > 1 Then Exit For
                Application.DoEvents() : Threading.Thread.Sleep(100)
            Next
            Assert.Equal(2, a.Seen.Count)
            ' A non-null v_dt shows the chart finished its load after the error.
            Assert.NotNull(u.v_dt)
        End Using
    End Sub

    <Fact>
    Public Sub NewLetterFromListIsSavedWithSenderAndStep()
        Using f As New RenteFen.frmNORVEVIATaskList_Letter
            ' The list form is never shown, and PerformClick does nothing for a button that cannot
            ' be selected. So OnClick is called to raise Click directly.
            f.btnNew.GetType().GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.btnNew, {EventArgs.Empty})
        End Using
        ' The click opens frmTaskRefer, which stays open after the list form is disposed. Single
        ' requires exactly one.
        Using e As RenteFen.frmTaskRefer = Application.OpenForms.OfType(Of RenteFen.frmTaskRefer).Single()
            e.txtCaption.Text = "plnTestNewLetter"
            e.cmbUser_rec.SelectedValue = uid()
            e.cmbCodeStep.SelectedValue = "2"
            answeringYes(Sub() e.btnPlanReferSave.PerformClick())
        End Using
        Dim r As DataRow = dt("select f_aipuserid_sender,f_lwCodificationStepid from lwplanletter where caption='plnTestNewLetter'").Rows(0)
        ' The sender must be the current user and the step 2. Both are joined into one string to
        ' compare them at once.
        Assert.Equal(uid() & "|2", r(0).ToString & "|" & r(1).ToString)
    End Sub

    <Fact>
    Public Sub LetterStepChangedOnEditIsSaved()
        ' Steps 5 and 6 are recreated with known ids so the letter can move between them.
        exec("delete from lwCodificationStep where id in (5,6)")
        exec("insert into lwCodificationStep (id,caption) values (5,'plnTestStep5'),(6,'plnTestStep6')")
        ' The current user is reloaded from its database row before editing.
        RenteFen.mdlDB.setCurrUser(New RenteFen.NORVEVIAUserCurr(dt("select * from NORVEVIAUser where id=" & uid()).Rows(0)))
        ' The letter starts at step 5, with the current user as sender and receiver.
        exec("insert into lwplanletter (caption,f_lwplanid,f_lwCodificationStepid,f_aipuserid_sender,f_aipuserid_rec,f_aipuserid_reg) values ('plnTestStepLetter',1,5," & uid() & "," & uid() & ",0)")
        Using e As New RenteFen.frmTaskRefer
            e.Show()
            e.editForm(CInt(dt("select max(id) from lwplanletter").Rows(0)(0)))
            ' Editing must leave the step combo enabled. Otherwise the change below could not be
            ' made.
            Assert.True(e.cmbCodeStep.Enabled)
            e.cmbCodeStep.SelectedValue = "6"
            answeringYes(Sub() e.btnPlanReferSave.PerformClick())
        End Using
        Assert.Equal("6", dt("select f_lwCodificationStepid from lwplanletter where caption='plnTestStepLetter'").Rows(0)(0).ToString)
    End Sub
    <Fact>
    Public Sub DateLimitNextDayRollsEsfand29OfCommonYear()
        Using u As New RenteFen.UCDateLimit
            u.DateFrom = "1402/12/29"
            ' The click handler is called directly with no sender.
            ImportTests.run(u, "btnNextDay_Click", Nothing, EventArgs.Empty)
            ' In a common year, the day after the last day of the twelfth month must be the first
            ' day of the next year.
            Assert.Equal("1403/01/01", u.DateFrom)
        End Using
    End Sub

End Class
