''' <summary>Starts the SQL Server stand-in, serving the remote-service stand-in on the same database, when nothing answers on the
''' connection string's port, and signs in a test user.</summary>
Public Class CoreFixture
    Implements IDisposable
    ''' <summary>
    ''' The stub process this fixture started; it stays Nothing when a server was already answering,
    ''' so Dispose never kills one it did not start.
    ''' </summary>
    Private v_proc As System.Diagnostics.Process
    ''' <summary>
    ''' Port of the URL that getAppSetting returns for ServiceURL; the stub serves the remote
    ''' service on it.
    ''' </summary>
    Private Shared ReadOnly v_port As Integer = New Uri(RenteFen.mdlDB.getAppSetting("ServiceURL", "http://127.0.0.1:8085/")).Port
    ''' <summary>
    ''' Port after the last comma of the Data Source part, e.g. Data Source=host,14330 gives 14330;
    ''' without a comma CInt gets the whole part and fails, so the connection string must name its
    ''' port.
    ''' </summary>
    Private Shared ReadOnly v_sqlPort As Integer = CInt(RenteFen.mdlDB.getConnectionString().Split(";"c).First(Function(p) p.StartsWith("Data Source")).Split(","c).Last)

    ''' <summary>
    ''' Order matters: the stub must answer before any SQL runs, leftover coretest% users are
    ''' deleted so reruns do not duplicate them, then both users are inserted and coretest signs in,
    ''' which fills g_UserCurr for every test in the class.
    ''' </summary>
    Public Sub New()
        v_proc = startStub("SqlServer", v_sqlPort, "coretests", v_port)
        RenteFen.mdlDB.SQLExecCMD("delete from NORVEVIAUser where usrname like 'coretest%'", "CoreTests")
        ' expiredateno holds the expiry date's digits as a number, 1499/12/29 giving 14991229;
        ' coretest_old gets a past expiry for the refused sign-in case.
        RenteFen.mdlDB.SQLExecCMD("insert into NORVEVIAUser (usrname,usrpass,fname,lname,isActive,expireDate,expiredateno,hierarchyUserCreator) values ('coretest','pw1','f','l',1,'1499/12/29',14991229,',')", "CoreTests")
        RenteFen.mdlDB.SQLExecCMD("insert into NORVEVIAUser (usrname,usrpass,fname,lname,isActive,expireDate,expiredateno,hierarchyUserCreator) values ('coretest_old','pw1','f','l',1,'1300/01/01',13000101,',')", "CoreTests")
        ' logIn returns an empty string on success and a message otherwise.
        Assert.Equal("", RenteFen.frmLogIn.logIn("coretest", "pw1", "CoreTests"))
    End Sub

    ''' <summary>Starts stubs/a_name on the port (db a_db + port in the temp folder; the remote-service port after them when given)
    ''' when nothing answers there; Nothing when one does.</summary>
    Friend Shared Function startStub(ByVal a_name As String, ByVal a_port As Integer, ByVal a_db As String, Optional ByVal a_servicePort As Integer = 0) As System.Diagnostics.Process
        ' A server already listening is reused, and returning Nothing leaves its lifetime to
        ' whoever started it.
        If isUp(a_port) Then Return Nothing
        ' Climbs five folders from the test output to reach stubs, then takes the stub's own Debug
        ' net48 build.
        Dim l_exe As String = System.IO.Path.GetFullPath(System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../stubs/" & a_name & "/bin/Debug/net48/" & a_name & ".exe"))
        ' Arguments are the port, a temp database file named from a_db and the port, and the
        ' service port when one is given; the exe runs under mono without the shell.
        Dim l_proc As System.Diagnostics.Process = System.Diagnostics.Process.Start(New System.Diagnostics.ProcessStartInfo("mono", """" & l_exe & """ " & a_port & " " & System.IO.Path.Combine(System.IO.Path.GetTempPath(), a_db & a_port & ".db") & If(a_servicePort > 0, " " & a_servicePort, "")) With {.UseShellExecute = False})
        ' Polls up to 100 times at 200 ms, about 20 seconds, on the service port when given,
        ' otherwise on a_port.
        For i As Integer = 1 To 100
            If isUp(If(a_servicePort > 0, a_servicePort, a_port)) Then Exit For
            System.Threading.Thread.Sleep(200)
        Next
        Return l_proc
    End Function

    Private Shared Function isUp(ByVal a_port As Integer) As Boolean
        Try
            Using l_c As New System.Net.Sockets.TcpClient("127.0.0.1", a_port)
                Return True
            End Using
        Catch
            Return False
        End Try
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Kills only a stub this fixture started that is still running, then waits up to 5000 ms
        ' for it to exit.
        If v_proc IsNot Nothing AndAlso Not v_proc.HasExited Then
            v_proc.Kill()
            v_proc.WaitForExit(5000)
        End If
    End Sub
End Class

''' <summary>
''' Same collection as CalendarTests, so xUnit runs these one at a time; they change shared state in
''' mdlDB and in the registry.
''' </summary>
<Xunit.Collection("Core")>
Public Class CoreTests
    Implements IClassFixture(Of CoreFixture)

    Private ReadOnly Property usr As RenteFen.NORVEVIAUserCurr
        Get
            ' Set by the fixture's sign-in; the refused sign-ins in the tests leave it on
            ' coretest.
            Return RenteFen.mdlDB.g_UserCurr
        End Get
    End Property

    <Fact>
    Public Sub StartLoadMakesMainWindowTheMdiForm()
        Using f As New RenteFen.frmMain
            ' OnLoad is protected, so it is called by reflection instead of showing the window.
            f.GetType().GetMethod("OnLoad", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {EventArgs.Empty})
            Assert.Same(f, RenteFen.mdlDB.g_mdiForm)
            Assert.Contains(RenteFen.mdlDB.getVersion(), f.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SignInRefusesWrongPasswordAndExpiredAccount()
        Assert.NotEqual("", RenteFen.frmLogIn.logIn("coretest", "bad", "CoreTests"))
        ' The password is right but the expiry is past, so this sign-in is still refused.
        Assert.NotEqual("", RenteFen.frmLogIn.logIn("coretest_old", "pw1", "CoreTests"))
        ' The refused attempts did not replace the signed-in user.
        Assert.Equal("coretest", usr.usrname)
    End Sub

    <Fact>
    Public Sub MessagesListLettersSentToUserToday()
        ' The letter is addressed to the current user and dated with getDate, so it belongs on
        ' today's list.
        RenteFen.mdlDB.SQLExecCMD("insert into lwplanletter (caption,f_aipuserid_rec,regdate) values ('coremsg'," & usr.UserId & ",'" & RenteFen.mdlDB.getDate() & "')", "CoreTests")
        Using f As New RenteFen.frmMessagingShow
            Assert.Contains(f.fetchMessages().Rows.Cast(Of DataRow), Function(r) r("caption").ToString = "coremsg")
        End Using
    End Sub

    ' Runs a_body with the program switched to a new local SQLite file, then back to the remote service.
    Private Shared Sub inLocalDb(ByVal a_body As Action)
        Try
            ' GetTempFileName creates an empty file, which SQLite opens as an empty database.
            RenteFen.mdlDB.v_SQLiteNadadFilePath = System.IO.Path.GetTempFileName()
            RenteFen.mdlDB.v_SQLiteNadadFilePass = ""
            ' Clearing the cached connection makes the next query open the new file.
            RenteFen.mdlDB.v_sqliteNahadCnn = Nothing
            RenteFen.mdlDB.v_useInternetDb = False
            a_body()
        Finally
            ' Restored even when a_body throws, so later tests go back to the remote service; the
            ' temp path stays set.
            RenteFen.mdlDB.v_useInternetDb = True
            If RenteFen.mdlDB.v_sqliteNahadCnn IsNot Nothing Then RenteFen.mdlDB.v_sqliteNahadCnn.Close()
        End Try
    End Sub

    <Fact>
    Public Sub LocalDbModeUsesTheLocalFile()
        inLocalDb(Sub()
                      RenteFen.mdlDB.SQLExecCMD("create table lwplan (id integer)")
                      RenteFen.mdlDB.SQLExecCMD("insert into lwplan values (7)")
                      ' A count of 1 shows that the write and the read both went to the local
                      ' file.
                      Assert.Equal("1", RenteFen.mdlDB.getDT("select count(*) from lwplan").Rows(0)(0).ToString)
                  End Sub)
    End Sub

    <Fact>
    Public Sub LocalDbModeLoadsTheTopicTree()
        Try
            inLocalDb(Sub()
                          RenteFen.mdlDB.SQLExecCMD("create table lwtopic (ID integer, CAPTION text, F_PARENTID integer, HIERARCHY text)")
                          RenteFen.mdlDB.SQLExecCMD("insert into lwtopic values (1,'root',null,',1,'),(2,'kid',1,',1,2,')")
                          ' Clearing the cached topic table makes the read below load it from the
                          ' local file.
                          RenteFen.mdlDB.dtTopicNahad = Nothing
                          ' The child shows as its caption, a dash and its parent's caption, after
                          ' the root.
                          Assert.Equal({"root", "kid-root"}, RenteFen.mdlDB.dtTopicNahad.Rows.Cast(Of DataRow).Select(Function(r) r("caption").ToString).ToArray())
                      End Sub)
        Finally
            ' Cleared again so other tests do not see the local file's tree.
            RenteFen.mdlDB.dtTopicNahad = Nothing
        End Try
    End Sub

    ' Runs the main window's menu handler a_handler in local mode, answering every box with a_answer; mode and file stay as they were.
    Private Shared Sub failedSwitchKeepsLocalDb(ByVal a_handler As String, ByVal a_answer As DialogResult)
        inLocalDb(Sub()
                      Dim l_path As String = RenteFen.mdlDB.v_SQLiteNadadFilePath
                      ' AutoAnswer answers each message box with a_answer, and run invokes the
                      ' named handler on the form.
                      Using f As New RenteFen.frmMain, a As New ImportTests.AutoAnswer(a_answer)
                          ImportTests.run(f, a_handler, Nothing, EventArgs.Empty)
                      End Using
                      ' A failed or cancelled switch must leave local mode and the same file in
                      ' place.
                      Assert.False(RenteFen.mdlDB.v_useInternetDb)
                      Assert.Equal(l_path, RenteFen.mdlDB.v_SQLiteNadadFilePath)
                  End Sub)
    End Sub

    <Fact>
    Public Sub FailedSwitchOfDatabaseKeepsTheLocalOne()
        Dim l_url As String = RenteFen.mdlDB.g_dbRmt.gv_URL
        ' Pointing the remote client at port 1 on loopback makes the switch to the online database
        ' fail; the URL is put back in Finally.
        RenteFen.mdlDB.g_dbRmt.gv_URL = "http://127.0.0.1:1/"
        Try
            failedSwitchKeepsLocalDb("mnuMng_UseInternetDB_Click", DialogResult.OK)
        Finally
            RenteFen.mdlDB.g_dbRmt.gv_URL = l_url
        End Try
        ' Cancel answers the local file prompt, so no switch happens.
        failedSwitchKeepsLocalDb("mnuMng_UseLocalDB_Click", DialogResult.Cancel)
        ' SaveSetting stores the path in the registry; even with a stored path and OK answers, the
        ' file in use must stay the same.
        SaveSetting("MMLawTanghih", "settings", "localdbpath", System.IO.Path.GetTempFileName())
        failedSwitchKeepsLocalDb("mnuMng_UseLocalDB_Click", DialogResult.OK)
    End Sub

    <Fact>
    Public Sub UserFontComesFromTheUsersSettings()
        ' Font name and size come from per-user keys named after usrname; a size of 18 shows up as
        ' 18px in g_matnStyle.
        SaveSetting("ObraLin", usr.usrname & "UsrPrf", "FNTN", "Arial")
        SaveSetting("ObraLin", usr.usrname & "UsrPrf", "FNTS", "18")
        RenteFen.mdlDB.fetchUserFont()
        Assert.Contains("Arial", RenteFen.mdlDB.g_matnStyle)
        Assert.Contains("18px", RenteFen.mdlDB.g_matnStyle)
    End Sub

    <Fact>
    Public Sub ToolbarChoiceIsSavedPerUser()
        Using f As New RenteFen.frmMain
            ' Checking first makes the unchecking a real change; GetSetting's default of 1 means a
            ' 0 can only come from the save.
            f.mnuFile_isToolbarShow.Checked = True
            f.mnuFile_isToolbarShow.Checked = False
            Assert.Equal("0", GetSetting("MMLawTanghih", usr.usrname & "mainSearchTool", "isShow", "1"))
        End Using
    End Sub

    <Fact>
    Public Sub WindowsListShowsOpenChildren()
        Using f As New RenteFen.frmMain
            ' Setting MdiParent makes the form a child of f; refreshMDIList is private and reached
            ' by reflection, and one child gives one menu item.
            Dim c As New Form With {.MdiParent = f, .Text = "child"}
            f.GetType().GetMethod("refreshMDIList", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, Nothing)
            Assert.Equal(1, f.mnuWindows_windowsList.DropDownItems.Count)
        End Using
    End Sub

    <Fact>
    Public Sub UserAndGroupListsShowWhatTheUserMay()
        ' The group's creator hierarchy carries the current user's id between commas; the test
        ' expects such a group in this user's group list.
        RenteFen.mdlDB.SQLExecCMD("insert into NORVEVIAGroup (caption,hierarchyUserCreator) values ('coregrp',',," & usr.UserId & ",')", "CoreTests")
        Using fu As New RenteFen.frmNORVEVIAUserList, fg As New RenteFen.frmNORVEVIAGroupList
            fu.fetchList()
            fg.fetchList()
            Assert.Contains(CType(fu.dgv1.DataSource, DataTable).Rows.Cast(Of DataRow), Function(r) r("usrname").ToString = "coretest")
            Assert.Contains(CType(fg.dgv1.DataSource, DataTable).Rows.Cast(Of DataRow), Function(r) r("caption").ToString = "coregrp")
        End Using
    End Sub

    <Fact>
    Public Sub AddPermissionsOfFormGivesThemToTheUser()
        ' With the probe permission removed first, addPermissionFormCTLs must register it and
        ' grant it to the user for getTrusty to pass.
        RenteFen.mdlDB.SQLExecCMD("delete from NORVEVIAPermission where permission='frmCoreProbe.btnProbe'", "CoreTests")
        Using f As New Form With {.Name = "frmCoreProbe"}
            f.Controls.Add(New Button With {.Name = "btnProbe", .Text = "probe"})
            usr.addPermissionFormCTLs(f, "probe", f.Name)
            Assert.True(usr.getTrusty("frmCoreProbe.btnProbe"))
        End Using
    End Sub

    <Fact>
    Public Sub MenuItemHiddenWhenPermissionNotHeld()
        RenteFen.mdlDB.SQLExecCMD("delete from NORVEVIAPermission where permission='frmCoreMenu.mnuA'", "CoreTests")
        ' mnuA is registered as a permission but granted to no one; mnuB has no permission row.
        RenteFen.mdlDB.SQLExecCMD("insert into NORVEVIAPermission (permission,permissionFA,F_NORVEVIAPermissionTypeID) values ('frmCoreMenu.mnuA','a',1)", "CoreTests")
        Dim u As New RenteFen.NORVEVIAUserCurr(RenteFen.mdlDB.getDT("select * from NORVEVIAUser where usrname='coretest'").Rows(0))
        Using f As New Form With {.Name = "frmCoreMenu"}
            Dim m As New MenuStrip
            m.Items.Add(New ToolStripMenuItem("a") With {.Name = "mnuA"})
            m.Items.Add(New ToolStripMenuItem("b") With {.Name = "mnuB"})
            f.Controls.Add(m)
            ' setMenuTrusty disables mnuA for the missing grant and leaves mnuB, which no
            ' permission covers, enabled.
            u.setMenuTrusty(m)
            Assert.False(m.Items("mnuA").Enabled)
            Assert.True(m.Items("mnuB").Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub CalculatorRebuildsExpiryNumberSignInReads()
        ' A wrong expiry number is planted; the Calculate menu must rebuild it from expireDate,
        ' 1499/12/29 giving 14991229.
        RenteFen.mdlDB.SQLExecCMD("update NORVEVIAUser set expiredateno=1 where usrname='coretest'", "CoreTests")
        Using f As New RenteFen.frmMain
            f.mnuFile_Calculate.PerformClick()
        End Using
        Assert.Equal("14991229", RenteFen.mdlDB.getDT("select expiredateno from NORVEVIAUser where usrname='coretest'", "CoreTests").Rows(0)(0).ToString)
    End Sub

    <Fact>
    Public Sub UserEditShowsActiveUserActive()
        Using f As New RenteFen.frmNORVEVIAUserENT
            f.editForm(usr.UserId)
            ' coretest was inserted with isActive=1.
            Assert.True(f.chkIsActive.Checked)
        End Using
    End Sub

    <Fact>
    Public Sub SearchTextJoinsWordsOfCaption()
        ' Two words in the caption text give one LIKE per word joined by AND, plus the filter on
        ' islaw.
        Dim s As New RenteFen.UCSearchText With {.capField = "l.caption", .secField = "ls.sectiontext", .TextContainsCap = "قانون کار"}
        Dim wc As String = s.whereClause
        Assert.Contains(" AND ", wc)
        Assert.Contains("l.caption LIKE '%کار%'", wc)
        Assert.Contains("isnull(l.islaw,0)<>0", wc)
    End Sub

    <Fact>
    Public Sub AdminStopHaltsServiceUntilStart()
        Using f As New RenteFen.frmMain
            Dim m As New RenteFen.clsManager(f)
            m.AdminStop()
            ' AdminStop makes queries fail; AdminStart sits in Finally so a failing assertion does
            ' not leave the service stopped for later tests.
            Try
                Assert.ThrowsAny(Of Exception)(Sub() RenteFen.mdlDB.getDT("select 1 a", "CoreTests"))
            Finally
                m.AdminStart()
            End Try
            Assert.Equal("1", RenteFen.mdlDB.getDT("select 1 a", "CoreTests").Rows(0)(0).ToString)
        End Using
    End Sub

    <Fact>
    Public Sub GroupListEditTicksTheMembersOfEachGroupEdited()
        For Each g As String In {"coreedit1", "coreedit2"}
            RenteFen.mdlDB.SQLExecCMD("delete from NORVEVIAGroup where caption='" & g & "'", "CoreTests")
            RenteFen.mdlDB.SQLExecCMD("insert into NORVEVIAGroup (caption,hierarchyUserCreator,isActive,expireDate,expiredateno) values ('" & g & "',',," & usr.UserId & ",',1,'1499/12/29',14991229)", "CoreTests")
        Next
        ' coretest is a member of coreedit1 only.
        RenteFen.mdlDB.SQLExecCMD("insert into NORVEVIAUser_Group (F_NORVEVIAGroupID,F_NORVEVIAUserID) select id," & usr.UserId & " from NORVEVIAGroup where caption='coreedit1'", "CoreTests")
        Using f As New RenteFen.frmNORVEVIAGroupList
            f.Show()
            For Each g As String In {"coreedit1", "coreedit2"}
                ' Selects the group's row and Edit loads it into the entry form; Single then
                ' requires exactly one entry form open across both edits.
                f.dgv1.CurrentCell = f.dgv1.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("caption").Value = g).Cells(0)
                f.btnEdit.PerformClick()
                Dim l_ent As RenteFen.frmNORVEVIAGroupENT = Application.OpenForms.OfType(Of RenteFen.frmNORVEVIAGroupENT).Single()
                ' The coretest item must be ticked for coreedit1 and unticked for coreedit2, so
                ' ticks from the group edited before must not carry over.
                Assert.Equal(g = "coreedit1", l_ent.chkLstUser.CheckedItems.Cast(Of String).Any(Function(x) x.Contains("( coretest )")))
            Next
            ' The entry form left open by the edits is disposed explicitly.
            Application.OpenForms.OfType(Of RenteFen.frmNORVEVIAGroupENT).Single().Dispose()
        End Using
    End Sub

    <Fact>
    Public Sub GroupGivesPermissionsOnlyWhileActiveUnexpiredAndGranted()
        RenteFen.mdlDB.SQLExecCMD("delete from NORVEVIAPermission where permission='frmCoreGrp.btnA'", "CoreTests")
        RenteFen.mdlDB.SQLExecCMD("delete from NORVEVIAGroup where caption='coregrpperm'", "CoreTests")
        RenteFen.mdlDB.SQLExecCMD("insert into NORVEVIAPermission (permission,permissionFA,F_NORVEVIAPermissionTypeID) values ('frmCoreGrp.btnA','a',2)", "CoreTests")
        RenteFen.mdlDB.SQLExecCMD("insert into NORVEVIAGroup (caption,hierarchyUserCreator) values ('coregrpperm',',')", "CoreTests")
        ' Subquery text placed into the later statements to stand for the group's id.
        Dim l_grp As String = "(select id from NORVEVIAGroup where caption='coregrpperm')"
        RenteFen.mdlDB.SQLExecCMD("insert into NORVEVIAUser_Group (F_NORVEVIAGroupID,F_NORVEVIAUserID) select " & l_grp & "," & usr.UserId, "CoreTests")
        RenteFen.mdlDB.SQLExecCMD("insert into NORVEVIAGroup_Permission (F_NORVEVIAGroupID,F_NORVEVIAPermissionID,isActive) select " & l_grp & ",id,1 from NORVEVIAPermission where permission='frmCoreGrp.btnA'", "CoreTests")
        ' Each case gives group isActive, group expiredateno, grant isActive and the expected
        ' result: only an active, unexpired group with an active grant passes the permission on,
        ' and 14000101 counts as expired.
        For Each c As String() In {({"1", "14991229", "1", "True"}), ({"0", "14991229", "1", "False"}), ({"1", "14000101", "1", "False"}), ({"1", "14991229", "0", "False"})}
            RenteFen.mdlDB.SQLExecCMD("update NORVEVIAGroup set isActive=" & c(0) & ",expiredateno=" & c(1) & " where caption='coregrpperm'", "CoreTests")
            RenteFen.mdlDB.SQLExecCMD("update NORVEVIAGroup_Permission set isActive=" & c(2) & " where F_NORVEVIAGroupID=" & l_grp, "CoreTests")
            ' A new user object for each case reads the changed rows.
            Dim u As New RenteFen.NORVEVIAUserCurr(RenteFen.mdlDB.getDT("select * from NORVEVIAUser where usrname='coretest'").Rows(0))
            Assert.Equal(CBool(c(3)), u.getTrusty("frmCoreGrp.btnA"))
        Next
    End Sub

    <Fact>
    Public Sub ApprovingPermissionsLeaveOutTheUsersInactiveGrants()
        RenteFen.mdlDB.SQLExecCMD("delete from NORVEVIAPermission where permission='frmNORVEVIALawPlanApproving.coreprobe'", "CoreTests")
        RenteFen.mdlDB.SQLExecCMD("insert into NORVEVIAPermission (permission,permissionFA,F_NORVEVIAPermissionTypeID) values ('frmNORVEVIALawPlanApproving.coreprobe','a',2)", "CoreTests")
        ' The user's direct grant is stored with isActive 0, so it must not appear among the
        ' approving permissions, whose en column holds the permission name.
        RenteFen.mdlDB.SQLExecCMD("insert into NORVEVIAUser_Permission (F_NORVEVIAUserID,F_NORVEVIAPermissionID,isActive) select " & usr.UserId & ",id,0 from NORVEVIAPermission where permission='frmNORVEVIALawPlanApproving.coreprobe'", "CoreTests")
        Assert.DoesNotContain(usr.dtApprovedPlanPermission().Rows.Cast(Of DataRow), Function(r) r("en").ToString = "frmNORVEVIALawPlanApproving.coreprobe")
    End Sub

    <Fact>
    Public Sub WithoutServiceUrlSettingTheProgramsOwnAddressesServe()
        Dim l_cfg As String = System.IO.Path.GetTempFileName()
        System.IO.File.WriteAllText(l_cfg, "<?xml version=""1.0""?><configuration><appSettings></appSettings></configuration>")
        ' A separate AppDomain reads a config whose appSettings is empty, leaving this domain's
        ' settings untouched.
        Dim l_dom As AppDomain = AppDomain.CreateDomain("noServiceURL", Nothing, New AppDomainSetup With {.ApplicationBase = AppDomain.CurrentDomain.BaseDirectory, .ConfigurationFile = l_cfg})
        Try
            ' readURLs runs inside that domain, and its results come back through SetData and
            ' GetData because statics are not shared across domains.
            l_dom.DoCallBack(AddressOf readURLs)
            Assert.Equal("", l_dom.GetData("gv_URL"))
            ' "" & x turns a Nothing entry into an empty string before Contains.
            Assert.DoesNotContain(CType(l_dom.GetData("urls"), String()), Function(x) ("" & x).Contains("127.0.0.1"))
        Finally
            AppDomain.Unload(l_dom)
        End Try
    End Sub
    Private Shared Sub readURLs()
        Dim l_rmt As New RenteFen.CUtilRemote
        AppDomain.CurrentDomain.SetData("gv_URL", l_rmt.gv_URL)
        AppDomain.CurrentDomain.SetData("urls", l_rmt.getURLs())
    End Sub
End Class
