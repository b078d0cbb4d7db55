''' <summary>For the SqlClient jobs: the SQL Server stand-in is the one CoreFixture starts.</summary>
Public Class SqlServerFixture

    ''' <summary>
    ''' xUnit builds this once before the class's tests run. Clearing the program's shared
    ''' connection makes it open a new one, and ClearAllPools drops pooled physical connections to
    ''' the earlier server.
    ''' </summary>
    Public Sub New()
        ' connections the program holds to a stand-in of an earlier fixture are dead
        RenteFen.mdlDB.v_sqlCnn = Nothing
        System.Data.SqlClient.SqlConnection.ClearAllPools()
    End Sub
End Class

''' <summary>The jobs that write to SQL Server through SqlClient, run through the program's own code against the stand-in.</summary>
<Xunit.Collection("Core")>
Public Class SqlServerTests
    Implements IClassFixture(Of CoreFixture), IClassFixture(Of SqlServerFixture)

    ''' <summary>
    ''' Reads the first column of each row through the program's SQL Server helper and joins the
    ''' values with commas. An ordered list can then be compared as one string, and no rows gives
    ''' "".
    ''' </summary>
    Friend Shared Function sqlRows(ByVal a_sql As String) As String
        Return String.Join(",", RenteFen.mdlDB.getSQLDT(a_sql).Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString))
    End Function

    <Fact>
    Public Sub LawBrowserCopyFillsSqlServerTables()
        ' The menu handler works through the program-wide main form, so the previous one is saved
        ' here and put back afterwards.
        Dim l_prev As Form = RenteFen.mdlDB.g_mdiForm
        ' Builds a SQLite file from schema.sql plus two laws and points the program's source path
        ' at it.
        RenteFen.mdlDB.v_SQLiteNadadFilePath = ImportTests.custDb(System.IO.File.ReadAllText(System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "schema.sql")),
                                                                 "insert into lwlaw (id,caption) values (991,'قانون کپی'),(992,'قانون دوم')")
        RenteFen.mdlDB.v_SQLiteNadadFilePass = ""
        ' Clearing the cached connection makes the copy open the new file instead of reusing an
        ' earlier one.
        RenteFen.mdlDB.v_sqliteNahadCnn = Nothing
        Using f As New RenteFen.frmMain, a As New ImportTests.AutoAnswer
            RenteFen.mdlDB.g_mdiForm = f
            ImportTests.run(f, "mnuAdminAction_SQLIteNahad2AIPSQL_Click", Nothing, EventArgs.Empty)
        End Using
        RenteFen.mdlDB.g_mdiForm = l_prev
        ' The copy leaves its SQLite connection set; closing and clearing it lets later tests open
        ' their own file.
        RenteFen.mdlDB.v_sqliteNahadCnn.Close()
        RenteFen.mdlDB.v_sqliteNahadCnn = Nothing
        Assert.Equal("991,992", sqlRows("select id from lwlaw where id in (991,992) order by id"))
        Assert.Equal(2, RenteFen.mdlDB.getDT("select id from lwlaw where id in (991,992)").Rows.Count)
        ' The source file was given no lwlawplan rows, so none are expected in SQL Server.
        Assert.Equal("0", sqlRows("select count(*) from lwlawplan"))
    End Sub

    ''' <summary>Imports a_lines, as a text file, through frmRailWayImport's internal-approved import into plan a_planId.</summary>
    Private Shared Sub importInternal(ByVal a_planId As String, ParamArray a_lines() As String)
        ' The lines are joined with CRLF, so a trailing "" argument adds a closing line break to
        ' the file.
        Dim l_file As String = System.IO.Path.GetTempFileName()
        System.IO.File.WriteAllText(l_file, String.Join(vbCrLf, a_lines))
        Using f As New RenteFen.frmRailWayImport, a As New ImportTests.AutoAnswer
            f.txtPlanId.Text = a_planId
            ImportTests.run(f, "convertInternalApproved", l_file)
        End Using
    End Sub

    <Fact>
    Public Sub RailwayInternalApprovedSavesItsRowsIntoApprovedRailway()
        ' Deleting before inserting in the same batch lets the test run again over its own earlier
        ' rows.
        RenteFen.mdlDB.SQLExecCMD("delete from lwlaw where id=990008 insert into lwlaw (id,caption) values (990008,'قانون راه آهن داخلي')")
        RenteFen.mdlDB.SQLExec("delete from approved where originid=990008 insert into approved (id,title,originid) values (9,N'قانون راه آهن داخلي',990008)")
        importInternal("762", "قانون راه آهن داخلي", "شـناسـنامه قـانـون")
        Assert.Equal("990008", sqlRows("select originid from approvedrailway where title='قانون راه آهن داخلي'"))
    End Sub

    <Fact>
    Public Sub RailwayInternalApprovedTakesNoLawOrSectionForABlankLine()
        RenteFen.mdlDB.SQLExecCMD("delete from lwlaw where id=990018 delete from lwsection where f_lwlawid=990018 insert into lwlaw (id,caption) values (990018,'قانون راه آهن سطر خالي')")
        RenteFen.mdlDB.SQLExecCMD("insert into lwsection (id,f_lwlawid,sectiontext) values (9900181,990018,'ماده 1- حکم نخست'),(9900182,990018,'ماده 2- حکم دوم')")
        ' a blank line between the title and the heading, and the file's closing line break
        importInternal("990018", "قانون راه آهن سطر خالي", "", "شـناسـنامه قـانـون", "متن قانون:", "ماده 2- حکم دوم", "")
        ' The plan rows are read from the SQLite connection. The blank line gives no law or
        ' section, so only section 2 is linked.
        Assert.Equal("9900182", String.Join(",", RenteFen.mdlDB.getSQLiteNahadDT("select f_lwlawsecid from lwlawplan where f_lwplanid=990018", Nothing, "").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString)))
    End Sub

    <Fact>
    Public Sub RailwayInternalApprovedKeepsTheFieldsOfAnUnknownLawOnItsOwnRow()
        RenteFen.mdlDB.SQLExecCMD("delete from lwlaw where id=990025 insert into lwlaw (id,caption) values (990025,'قانون راه آهن شناخته')")
        ' The first and third laws are not in lwlaw. Each one still keeps its own status, and
        ' ordering by id expects them in file order.
        importInternal("990025", "قانون ناشناخته اول", "شـناسـنامه قـانـون", "وضعیت: اول", "قانون راه آهن شناخته", "شـناسـنامه قـانـون", "وضعیت: دوم", "قانون ناشناخته سوم", "شـناسـنامه قـانـون", "وضعیت: سوم")
        Assert.Equal("اول,دوم,سوم", sqlRows("select statuscaprail from approvedrailway where titlerail in ('قانون ناشناخته اول','قانون راه آهن شناخته','قانون ناشناخته سوم') order by id"))
    End Sub

    ''' <summary>Runs the conversion with only a_step of the SQL steps checked and waits for its batch, which runs on its own connection (frmAsyncDML) and reports to the log list.</summary>
    Private Shared Sub runConversionStep(ByVal a_step As String)
        Using f As New RenteFen.frmConvertBedasht, a As New ImportTests.AutoAnswer
            ' Every step is unchecked except the one whose control Name equals a_step.
            For Each l_chk As CheckBox In {f.chkNullDate, f.chkTopic, f.chkExecuter, f.chkEffective, f.chkBody, f.chkLaws, f.chkUpdate, f.chkOpinion, f.chkLawOpinionMerg, f.chkAndroid, f.chkIsIndexCreate}
                l_chk.Checked = l_chk.Name.Equals(a_step)
            Next
            ImportTests.run(f, "btnStart_Click", Nothing, EventArgs.Empty)
            ' Polls for up to 200 × 50 ms, about 10 s, pumping messages so the batch's reports
            ' reach lstRes. It stops at the first entry containing " rows " or " error ", and
            ' otherwise ends silently, leaving the verdict to the caller's assertions.
            For i As Integer = 1 To 200
                If f.lstRes.Items.Cast(Of Object).Any(Function(x) x.ToString.Contains(" rows ") OrElse x.ToString.Contains(" error ")) Then Exit For
                Application.DoEvents()
                System.Threading.Thread.Sleep(50)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub ExecuterConversionRunsItsBatch()
        RenteFen.mdlDB.SQLExecCMD("delete from LWEXECUTOR where f_lwlawid=990005 delete from cmorganization where id in (990006,990007)")
        RenteFen.mdlDB.SQLExecCMD("insert into cmorganization (id,caption) values (990006,'وزارت'),(990007,'سازمان') insert into LWEXECUTOR (f_lwlawid,F_CMORGANIZATIONID) values (990005,990006),(990005,990007)")
        runConversionStep("chkExecuter")
        ' The executer ids of one law are gathered into a single comma-framed value.
        Assert.Equal(",990006,990007,", sqlRows("select executerid from approvedexecuter where F_LWLawID=990005"))
    End Sub

    <Fact>
    Public Sub EffectiveConversionWritesTheLastLawsGroup()
        ' Both changes affect the same law, so both effective ids belong to one group.
        RenteFen.mdlDB.SQLExecCMD("delete from LWLAWCHANGE where id in (990010,990011) insert into LWLAWCHANGE (id,F_LWLAWID_EFFECTED,F_LWLAWID_EFFECTIVE) values (990010,99900010,1),(990011,99900010,2)")
        runConversionStep("chkEffective")
        ' the affected law with the highest id closes the run: its group is written too
        Assert.Equal(",1,2,", sqlRows("select effectiveid from approvedeffective where F_LWLawID=99900010"))
    End Sub
End Class
