''' <summary>Import, export and conversion jobs, run through the program's own code (remote-service stand-in, SQLite files, MariaDB).</summary>
<Xunit.Collection("Core")>
Public Class ImportTests
    Implements IClassFixture(Of CoreFixture), IClassFixture(Of SqlServerFixture)

    ''' <summary>Answers every message box a job shows: a WinForms timer of the test's thread ticks inside the dialog's loop. Seen holds the texts of the message boxes answered.</summary>
    Friend Class AutoAnswer
        Implements IDisposable
        ''' <summary>
        ''' A Windows.Forms timer ticks on the thread that created it, and a message box shown on
        ''' that thread runs a modal loop. The tick handler therefore runs while the job waits in a
        ''' dialog, every 20 ms.
        ''' </summary>
        Private ReadOnly v_t As New System.Windows.Forms.Timer With {.Interval = 20}
        ''' <summary>
        ''' Gets one entry per modal form found on a tick, so tests can check which boxes a job
        ''' showed.
        ''' </summary>
        Public ReadOnly Seen As New List(Of String)
        Public Sub New(Optional ByVal a_answer As DialogResult = DialogResult.Yes)
            AddHandler v_t.Tick, Sub()
                                     For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                         If Not f.Modal Then Continue For
                                         ' The ?. gives Nothing for a modal form with no private
                                         ' msgbox_text field, so Seen can hold Nothing entries.
                                         Seen.Add(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)?.GetValue(f))
                                         ' Setting DialogResult on a modal form ends its
                                         ' ShowDialog, which then returns a_answer (Yes unless
                                         ' given) to the job.
                                         f.DialogResult = a_answer
                                     Next
                                 End Sub
            v_t.Start()
        End Sub
        Public Sub Dispose() Implements IDisposable.Dispose
            ' Disposing the timer stops it, so code after the Using block gets no automatic
            ' answers.
            v_t.Dispose()
        End Sub
    End Class

    ''' <summary>A new SQLite file holding the given statements; becomes the "Cust" database of the LawBrowser4 jobs.</summary>
    Friend Shared Function custDb(ParamArray a_sql() As String) As String
        ' GetTempFileName creates an empty file, and SQLite treats an empty file as a new
        ' database.
        Dim l_path As String = System.IO.Path.GetTempFileName()
        Dim l_cnn As New System.Data.SQLite.SQLiteConnection("Data Source=" & l_path & ";Version=3;UseUTF16Encoding=True;")
        l_cnn.Open()
        For Each l_s As String In a_sql
            Using l_cmd As New System.Data.SQLite.SQLiteCommand(l_s, l_cnn)
                l_cmd.ExecuteNonQuery()
            End Using
        Next
        ' The connection stays open and replaces any earlier Cust connection in mdlDB. cust and
        ' the manager jobs then read the newest file.
        RenteFen.mdlDB.v_sqliteCnnCust = l_cnn
        Return l_path
    End Function

    Friend Shared Function cust(ByVal a_sql As String) As String
        ' Returns the first column of the first row as text. A query that returns no rows throws
        ' here.
        Return RenteFen.mdlDB.getSQLiteDTCust(a_sql).Rows(0)(0).ToString
    End Function

    Private Shared Function manager() As RenteFen.clsManager
        ' A hidden TabControl is given to mdlDB before clsManager is built, with a new Form as its
        ' owner.
        RenteFen.mdlDB.g_tabCTL = New TabControl With {.Visible = False}
        Return New RenteFen.clsManager(New Form)
    End Function

    Friend Shared Sub run(ByVal a_obj As Object, ByVal a_method As String, ParamArray a_args() As Object)
        ' Calls a private instance method by name, such as a Click handler or convertWord2SQL. An
        ' exception inside it comes back wrapped in a TargetInvocationException.
        a_obj.GetType().GetMethod(a_method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(a_obj, a_args)
    End Sub

    <Fact>
    Public Sub WordImportReadsTableRowsOfDocx()
        ' The temporary file gets a .docx suffix, giving a new path that the Open XML package is
        ' created at.
        Dim l_doc As String = System.IO.Path.GetTempFileName() & ".docx"
        ' Each cell holds one paragraph with one run of text. The first row is the header row the
        ' import reads its column names from.
        Dim cell = Function(t As String) New DocumentFormat.OpenXml.Wordprocessing.TableCell(New DocumentFormat.OpenXml.Wordprocessing.Paragraph(New DocumentFormat.OpenXml.Wordprocessing.Run(New DocumentFormat.OpenXml.Wordprocessing.Text(t))))
        Dim row = Function(a() As String) New DocumentFormat.OpenXml.Wordprocessing.TableRow(a.Select(cell))
        Using d = DocumentFormat.OpenXml.Packaging.WordprocessingDocument.Create(l_doc, DocumentFormat.OpenXml.WordprocessingDocumentType.Document)
            d.AddMainDocumentPart().Document = New DocumentFormat.OpenXml.Wordprocessing.Document(New DocumentFormat.OpenXml.Wordprocessing.Body(New DocumentFormat.OpenXml.Wordprocessing.Table(
                row({"رديف", "عنوان", "تاريخ", "مرجع", "ارتباط"}), row({"1", "قانون آزمون واردات", "1350/01/01", "مجلس", "ماده 2"}))))
        End Using
        Using New AutoAnswer
            ' Imports into plan "1". The rows are then looked up under the current user name with
            ' ".1" appended.
            Call New RenteFen.NORVEVIAWordDocMNG().processDocTable(l_doc, "1", "کد", True, "ImportTests", False)
        End Using
        ' Finds the imported row by its title cell and checks that the fourth and fifth cells
        ' landed in approvercap and relcap.
        Dim l_dt As DataTable = RenteFen.mdlDB.getDT("select approvercap,relcap from approvedmajles where caption='قانون آزمون واردات' and usrname='" & RenteFen.mdlDB.g_UserCurr.usrname & ".1'")
        Assert.Equal("مجلس|ماده 2", l_dt.Rows(0)(0) & "|" & l_dt.Rows(0)(1))
    End Sub

    ''' <summary>A .docx holding one table with the given rows.</summary>
    Private Shared Function docx(ParamArray a_rows()() As String) As String
        ' Builds the same kind of document as above, with one table holding the given rows, header
        ' row first.
        Dim l_doc As String = System.IO.Path.GetTempFileName() & ".docx"
        Dim cell = Function(t As String) New DocumentFormat.OpenXml.Wordprocessing.TableCell(New DocumentFormat.OpenXml.Wordprocessing.Paragraph(New DocumentFormat.OpenXml.Wordprocessing.Run(New DocumentFormat.OpenXml.Wordprocessing.Text(t))))
        Using d = DocumentFormat.OpenXml.Packaging.WordprocessingDocument.Create(l_doc, DocumentFormat.OpenXml.WordprocessingDocumentType.Document)
            d.AddMainDocumentPart().Document = New DocumentFormat.OpenXml.Wordprocessing.Document(New DocumentFormat.OpenXml.Wordprocessing.Body(New DocumentFormat.OpenXml.Wordprocessing.Table(
                a_rows.Select(Function(r) New DocumentFormat.OpenXml.Wordprocessing.TableRow(r.Select(cell))))))
        End Using
        Return l_doc
    End Function

    <Fact>
    Public Sub WordImportOfMainCodeWritesOneRecordPerRowAndKeepsOtherPlansNotes()
        Dim l_usr As String = RenteFen.mdlDB.g_UserCurr.usrname & ".1"
        ' Clears plan 990031's rows and the other plan's note, so both counts below start from a
        ' known state. Notes of this import carry the user name with ".1".
        RenteFen.mdlDB.SQLExecCMD("delete from approvedmajles where f_lwplanid=990031 delete from lwlawnote where username='" & l_usr & "' and notetext='يادداشت کد ديگر'")
        ' Adds a note on law 2, section 0, that importing plan 990031 must leave in place.
        RenteFen.mdlDB.SQLExecCMD("insert into lwlawnote (notetext,f_lwlawid,f_lwsecid,username) values ('يادداشت کد ديگر',2,0,'" & l_usr & "')")
        Dim l_doc As String = docx({"رديف", "عنوان", "تاريخ", "مرجع", "ارتباط", "توضيحات"}, {"1", "قانون شش ستوني", "1350/01/01", "مجلس", "ماده 2", "توضيح"})
        Using New AutoAnswer
            Call New RenteFen.NORVEVIAWordDocMNG().processDocTable(l_doc, "990031", "کد", True, "ImportTests", False)
        End Using
        ' The six-column table must not produce a record with an empty caption for plan 990031.
        Assert.Equal("0", RenteFen.mdlDB.getDT("select count(*) from approvedmajles where f_lwplanid=990031 and caption=''").Rows(0)(0).ToString)
        ' Exactly one copy of the other plan's note must remain after the import.
        Assert.Equal("1", RenteFen.mdlDB.getDT("select count(*) from lwlawnote where username='" & l_usr & "' and notetext='يادداشت کد ديگر'").Rows(0)(0).ToString)
    End Sub

    <Fact>
    Public Sub WordFileImportSkipsColumnsWithoutHeader()
        ' The second header cell is empty. Its data cell must be skipped so the later columns keep
        ' their headers.
        Dim l_doc As String = docx({"رديف", "", "عنوان", "نوع ارتباط"}, {"1", "بي عنوان", "قانون ستون خالي", "اصلي"})
        Using New AutoAnswer
            ' This entry point takes a Word interop Application, plan id "11" and file id 990032.
            ' The fourth column must end up in reltype.
            Call New RenteFen.NORVEVIAWordDocMNG().processDocTableCompeletAnyWordFile(l_doc, "11", "1-1-تعاريف", "ImportTests", "990032", "ImportTests", "0", New Microsoft.Office.Interop.Word.Application)
        End Using
        Assert.Equal("اصلي", RenteFen.mdlDB.getDT("select reltype from approvedmajles where f_approvedmajlesfileid=990032 and caption='قانون ستون خالي'").Rows(0)(0).ToString)
    End Sub

    <Fact>
    Public Sub TextImportStagesTheRowsOfThePlanAndKeepsOtherNotes()
        ' The text import uses the plain user name, without the ".1" suffix of the Word import.
        Dim l_usr As String = RenteFen.mdlDB.g_UserCurr.usrname
        RenteFen.mdlDB.SQLExecCMD("delete from lwlawnote where username='" & l_usr & "' and notetext='يادداشت پلان ديگر'")
        RenteFen.mdlDB.SQLExecCMD("insert into lwlawnote (notetext,f_lwlawid,f_lwsecid,username) values ('يادداشت پلان ديگر',2,0,'" & l_usr & "')")
        Dim l_file As String = System.IO.Path.GetTempFileName()
        ' Fields within a record are split by CR, and the pieces are joined with CRLF. The first
        ' record has all seven fields on one line. The second puts its number and its title on
        ' lines of their own, and the other five fields on one CR-split line.
        System.IO.File.WriteAllText(l_file, String.Join(vbCrLf, {String.Join(vbCr, {"1", "قانون نمونه حمايت از حقوق شهروندي", "1390/05/10", "مجلس شوراي اسلامي", "ماده 2", "اصلی", "توضيح"}),
                                                                 "2", "قانون متني آزمون", String.Join(vbCr, {"1391/02/20", "هيأت وزيران", "ماده 1", "اصلی", "توضيح"})}))
        Dim l_plan As String
        Using f As New RenteFen.frmImportFromWord, a As New AutoAnswer
            ' The load handler fills cmbPlan. The first plan is chosen, and its id is used to read
            ' the staged rows.
            run(f, "frmImportFromWord_Load", Nothing, EventArgs.Empty)
            f.cmbPlan.SelectedIndex = 0
            l_plan = f.cmbPlan.SelectedValue.ToString
            run(f, "convertWord2SQL", l_file)
        End Using
        ' In id order, the first record keeps origin id 1. The second gets an empty origin id even
        ' though its number 2 stands on its own line.
        Assert.Equal({"1:قانون نمونه حمايت از حقوق شهروندي", ":قانون متني آزمون"}, RenteFen.mdlDB.getDT("select originid,titlen from approvedimported where f_lwplanid=" & l_plan & " order by id").Rows.Cast(Of DataRow).Select(Function(r) r("originid") & ":" & r("titlen")))
        ' The note of another plan must survive staging, exactly one copy.
        Assert.Equal("1", RenteFen.mdlDB.getDT("select count(*) from lwlawnote where username='" & l_usr & "' and notetext='يادداشت پلان ديگر'").Rows(0)(0).ToString)
    End Sub

    <Fact>
    Public Sub RailwayDiscrepancyListShowsDifferingCaption()
        ' One batch deletes both rows.
        RenteFen.mdlDB.SQLExecCMD("delete from lwlaw where id=990001 delete from RailWay_GhanoonRel where id=990001")
        ' The two captions differ while sno and date agree. The error list must give this row a
        ' non-empty diffDesc.
        RenteFen.mdlDB.SQLExecCMD("insert into lwlaw (id,caption,sno,APPROVEDATELast) values (990001,'قانون راه آهن سراسري',990001,'1310/01/01')")
        RenteFen.mdlDB.SQLExecCMD("insert into RailWay_GhanoonRel (id,caption,sno,approveddate) values (990001,'قانون راه آهن',990001,'1310/01/01')")
        Using f As New RenteFen.frmRailWayImport
            run(f, "btnInternal_ErrorList_Click", Nothing, EventArgs.Empty)
            Dim l_row As DataRow = CType(f.dgv1.DataSource, DataTable).Select("id=990001")(0)
            Assert.NotEqual("", l_row("diffDesc").ToString)
        End Using
    End Sub

    <Fact>
    Public Sub RailwayImportReadsLabelsOfExportedFile()
        RenteFen.mdlDB.SQLExecCMD("delete from lwplan where id=761")
        ' Plan 761 is recreated here and passed to the form through txtPlanId.
        RenteFen.mdlDB.SQLExecCMD("insert into lwplan (id,caption,planlevel) values (761,'بين الملل',1)")
        Dim l_file As String = System.IO.Path.GetTempFileName()
        ' Label lines follow the title. The approver and the status are the texts after each
        ' colon.
        System.IO.File.WriteAllText(l_file, String.Join(vbCrLf, {"قانون راه آهن آزمون", "شـناسـنامه قـانـون", "مرجع (مراجع) تصویب: مجلس شورای ملی", "وضعیت: معتبر"}))
        Using f As New RenteFen.frmRailWayImport, a As New AutoAnswer
            f.txtPlanId.Text = "761"
            run(f, "frmRailWayImport_Load", Nothing, EventArgs.Empty)
            run(f, "convertWord2SQL", l_file)
            Dim l_row As DataRow = CType(f.dgv1.DataSource, DataTable).Select("titlerail like '%آزمون%'")(0)
            ' The grid must show the approver and status taken from the labels. The row must also
            ' be saved to approvedrailway on SQL Server.
            Assert.Equal("مجلس شورای ملی|معتبر", l_row("approvercaprail") & "|" & l_row("statuscaprail"))
        End Using
        Assert.Equal("معتبر", SqlServerTests.sqlRows("select statuscaprail from approvedrailway where titlerail like '%آزمون%'"))
    End Sub

    <Fact>
    Public Sub RailwayImportOnLocalFileLinksTheLawsSectionsAgain()
        ' Builds a SQLite file from schema.sql and adds one law with one section already coded to
        ' plan 761. The file becomes both the Nadad file path and, through custDb, the Cust
        ' connection.
        RenteFen.mdlDB.v_SQLiteNadadFilePath = custDb(System.IO.File.ReadAllText(System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "schema.sql")),
            "insert into lwplan (id,caption,planlevel) values (761,'بين الملل',1)",
            "insert into cmbasetable (id,caption) values (99601,'ماده')",
            "insert into lwlawstructure (id,F_BASETABLEID_SECTIONTYPE,f_lwlawid) values (99601,99601,99601)",
            "insert into lwlaw (id,caption,sno,islaw,APPROVEDATE) values (99601,'قانون راه آهن محلي',99601,1,'1350/01/01')",
            "insert into lwsection (id,f_lwlawid,F_LWLAWSTRUCTUREID,textorder,SECTIONTYPENOTEXT,fullpath,sectiontext) values (996011,99601,99601,1,'1','ماده 1','ماده 1- حکم محلي')",
            "insert into lwlawplan (f_lwplanid,f_lwlawsecid) values (761,996011)")
        RenteFen.mdlDB.v_SQLiteNadadFilePass = ""
        ' Clears the cached Nahad connection and sets an empty password, so the job has to open
        ' the file itself.
        RenteFen.mdlDB.v_sqliteNahadCnn = Nothing
        Dim l_file As String = System.IO.Path.GetTempFileName()
        System.IO.File.WriteAllText(l_file, String.Join(vbCrLf, {"قانون راه آهن محلي", "شـناسـنامه قـانـون", "متن قانون:", "ماده 1- حکم محلي"}))
        Try
            ' The job runs on the local database. Finally restores the setting and closes and
            ' drops the connection the job opened.
            RenteFen.mdlDB.v_useInternetDb = False
            Using f As New RenteFen.frmRailWayImport, a As New AutoAnswer
                f.txtPlanId.Text = "761"
                run(f, "frmRailWayImport_Load", Nothing, EventArgs.Empty)
                run(f, "convertWord2SQL", l_file)
            End Using
            ' After the import the link of section 996011 to plan 761 must exist, exactly once.
            Assert.Equal("1", RenteFen.mdlDB.getDT("select count(*) from lwlawplan where f_lwplanid=761 and f_lwlawsecid=996011").Rows(0)(0).ToString)
        Finally
            RenteFen.mdlDB.v_useInternetDb = True
            RenteFen.mdlDB.v_sqliteNahadCnn.Close()
            RenteFen.mdlDB.v_sqliteNahadCnn = Nothing
        End Try
    End Sub

    <Fact>
    Public Sub ProtocolLawTypeUpdateThatFailsShowsNoSuccess()
        ' Deletes and then inserts the row in one batch. The row has only an id, a title and a
        ' sno.
        RenteFen.mdlDB.SQLExecCMD("delete from approvedrailway where id=990101 insert into approvedrailway (id,titlerail,sno) values (990101,'قانون بدون شناسه',990101)")
        Dim l_seen As List(Of String)
        Try
            ' Boxes are answered with OK. Seen is kept in l_seen because the helper is disposed at
            ' End Using.
            Using f As New RenteFen.frmRailWayImport, a As New AutoAnswer(DialogResult.OK)
                run(f, "btnUpdateProtocolLawType_Click", Nothing, EventArgs.Empty)
                l_seen = a.Seen
            End Using
        Finally
            RenteFen.mdlDB.SQLExecCMD("delete from approvedrailway where id=990101")
        End Try
        ' Exactly one box may appear, and its text must start with the error prefix, so no success
        ' box was shown.
        Assert.Single(l_seen)
        Assert.StartsWith("خطا در انجام عمليات", l_seen(0))
    End Sub

    <Fact>
    Public Sub SnoNumberingCountsEachKindInDateOrder()
        ' Four rows: 1 is a law dated 1350, 2 a regulation dated 1351, 3 a law with only
        ' APPROVEDATELast 1352, and 4 a congress item dated 1353.
        custDb("create table lwlaw (id integer, APPROVEDATE text, APPROVEDATELast text, islaw int, ISREGULATION int, ISOPINION int, ISCONGRESS int, sno decimal)",
               "insert into lwlaw values (1,'1350/01/01',null,1,0,0,0,null),(2,'1351/01/01',null,0,1,0,0,null),(3,null,'1352/01/01',1,0,0,0,null),(4,'1353/01/01',null,0,0,0,1,null)")
        Using New AutoAnswer(DialogResult.No)
            manager().updateSnoLaw(True)
        End Using
        ' Numbers are counted per kind in date order, with rows listed by id. Laws 1 and 3 become
        ' 101 and 102; law 3 is placed through its APPROVEDATELast. The single regulation gets 301
        ' and the congress item 801.
        Assert.Equal("101,301,102,801", String.Join(",", RenteFen.mdlDB.getSQLiteDTCust("select sno from lwlaw order by id").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString)))
    End Sub

    <Fact>
    Public Sub StatusCaptionsFollowStatusIds()
        ' Law 1 has laststatus 1 and no status id. Law 2 has status id 7, which names a row in
        ' lwlawstatus.
        custDb("create table lwlaw (id integer, f_cmbasetableid_laststatus int, f_lwlawstatusid int, statuscap text)", "create table lwlawstatus (id int, caption text)",
               "insert into lwlaw values (1,1,null,null),(2,1,7,null)", "insert into lwlawstatus values (7,'منسوخ')")
        Using New AutoAnswer
            manager().redunduntStstusCap(True)
        End Using
        ' Law 1 gets its caption from laststatus 1, and law 2 gets the caption of status row 7.
        Assert.Equal("معتبر", cust("select statuscap from lwlaw where id=1"))
        Assert.Equal("منسوخ", cust("select statuscap from lwlaw where id=2"))
    End Sub

    <Fact>
    Public Sub ApproverDateTakesLatestApproval()
        ' Law 1 has two phases, each with one approval, dated 1350/01/01 by organization 5 and
        ' 1352/03/03 by organization 6.
        custDb("create table lwlaw (id integer, APPROVEDATELast text, F_CMORGANIZATIONIDApprover int)", "create table lwphase (id int, f_lwlawid int)",
               "create table lwapprover (id int, F_LWPHASEID int, APPROVEDATE text, F_CMORGANIZATIONID int)",
               "insert into lwlaw values (1,null,null)", "insert into lwphase values (1,1),(2,1)", "insert into lwapprover values (1,1,'1350/01/01',5),(2,2,'1352/03/03',6)")
        Using New AutoAnswer
            manager().lawApproverAndDateUpdateSQLiteCust(True)
        End Using
        ' The later approval wins both fields: 1352/03/03 and organization 6.
        Assert.Equal("1352/03/03|6", cust("select APPROVEDATELast||'|'||F_CMORGANIZATIONIDApprover from lwlaw"))
    End Sub

    <Fact>
    Public Sub StructureJobAddsColumnsAndTables()
        ' Only bare tables, so the job has to add the sno column and the lwlawnote table.
        custDb("create table lwlaw (id integer)", "create table lwsection (id integer)")
        Using New AutoAnswer
            manager().updateLawBrowser4FromBrisabexServerDDL()
        End Using
        ' count(sno) is 0 on an empty table but fails if the column is missing, so this proves the
        ' column exists.
        Assert.Equal("0", cust("select count(sno) from lwlaw"))
        Assert.Equal("1", cust("select count(*) from sqlite_master where name='lwlawnote'"))
    End Sub

    <Fact>
    Public Sub IndexJobCreatesIndexes()
        custDb("create table lwlaw (id integer, sno decimal)")
        Using New AutoAnswer
            manager().crateIndexOnNewDB()
        End Using
        ' The index must exist under exactly this name.
        Assert.Equal("1", cust("select count(*) from sqlite_master where type='index' and name='IX_lwlawsno'"))
    End Sub

    <Fact>
    Public Sub TypeStatusAndTanghihIdsComeFromServer()
        ' Server-side rows 990002 hold the ids that the local copy made below lacks.
        RenteFen.mdlDB.SQLExecCMD("delete from lwlaw where id=990002 delete from lwsection where id=990002")
        RenteFen.mdlDB.SQLExecCMD("insert into lwlaw (id,caption,f_lwlawtypeid,f_lwlawstatusid,f_lwlawtanghihid) values (990002,'x',3,4,5)")
        RenteFen.mdlDB.SQLExecCMD("insert into lwsection (id,f_lwlawid,f_lwlawstatusid,f_lwlawtanghihid) values (990002,990002,6,7)")
        custDb("create table lwlaw (id integer, f_lwlawtypeid int, f_lwlawstatusid int, f_lwlawtanghihid int)", "create table lwsection (id integer, f_lwlawstatusid int, f_lwlawtanghihid int)",
               "insert into lwlaw (id) values (990002)", "insert into lwsection (id) values (990002)")
        Using New AutoAnswer
            Dim m As RenteFen.clsManager = manager()
            ' Runs the law update and then the section update. The server's 3, 4, 5 and 6, 7 must
            ' be copied across.
            m.updateLawTypeStatusTanghihIDs()
            m.updateTanghihDataLawAndSec()
        End Using
        Assert.Equal("3|4|5", cust("select f_lwlawtypeid||'|'||f_lwlawstatusid||'|'||f_lwlawtanghihid from lwlaw"))
        Assert.Equal("6|7", cust("select f_lwlawstatusid||'|'||f_lwlawtanghihid from lwsection"))
    End Sub

    <Fact>
    Public Sub AndroidExportWritesTopicsAndLaws()
        RenteFen.mdlDB.SQLExecCMD("delete from lwplan where id=990003")
        ' The server hierarchy is comma-separated, and the Android topic table must receive it
        ' with dots.
        RenteFen.mdlDB.SQLExecCMD("insert into lwplan (id,caption,hierarchy,planlevel,ordno) values (990003,'موضوع آزمون',',758,990003,',2,1)")
        ' Fills approved and approvedsec on SQL Server with one law and one section. The section's
        ' f_approvedid 70 matches the law's originid.
        RenteFen.mdlDB.SQLExec("delete from approved delete from approvedsec insert into approved (id,title,rowno,rulegroup,appyear,islaw,ISREGULATION,ISCORRECTIONLETTER,ISOPINION,ISCONGRESS,originid)" &
                               " values (7,N'قانون همراه',1,1,1350,1,0,0,0,0,70) insert into approvedsec (id,f_approvedid,sectext,textordno,plancaps,originid) values (8,70,N'ماده 1',1,N'سلامت',80)")
        ' The Android target file has empty settings rows 201 and 202 and tables shaped like the
        ' export's output.
        Dim l_android As String = custDb("create table mmtopic (id integer, caption text, hierarchy text, fehrestlevel int, ordno int)", "create table aipebookset (id integer, convalue text)", "insert into aipebookset values (201,''),(202,'')",
            "create table approved (id integer, title text, rowno int, rulegroup int, rulegrouptitle text, approvaldate text, appyear int, executerid text, executercap text, topicid text, topiccap text, islaw int, ISREGULATION int, ISCORRECTIONLETTER int, ISOPINION int, ISCONGRESS int, effectivecap text, effectiveid text, statuscap text, originid int)",
            "create table approvedsec (id integer, f_approvedid int, sectext text, textordno int, planids text, plancaps text, effectiveids text, effectivecaps text, notetext text, originid int)")
        Using f As New RenteFen.frmConvertBedasht, a As New AutoAnswer
            f.rdoSQL.Checked = True
            f.chkAndroid.Checked = True
            f.txtAndroidDBFilePath.Text = l_android
            run(f, "StartConvert")
        End Using
        ' The commas of ,758,990003, become dots in the exported topic.
        Assert.Equal(".758.990003.", cust("select hierarchy from mmtopic where id=990003"))
        ' The law keeps id 7 and originid 70, setting 201 must hold the largest stm of the
        ' server's approved table, and the section text is copied.
        Assert.Equal("7|70|" & SqlServerTests.sqlRows("select max(cast(stm as bigint)) from approved") & "|ماده 1", cust("select a.id||'|'||a.originid||'|'||(select convalue from aipebookset where id=201)||'|'||s.sectext from approved a, approvedsec s"))
    End Sub

    ''' <summary>Whether a MySQL server answers at the program's MySQL setting.</summary>
    Private Shared Function mysqlUp() As Boolean
        Try
            ' Opens a TCP connection and closes it at once. Any failure returns False, and the
            ' MySQL tests then return early.
            Using c As New System.Net.Sockets.TcpClient(RenteFen.mdlDB.v_mysqlServer, CInt(RenteFen.mdlDB.v_mysqlPort))
            End Using
            Return True
        Catch
            Return False
        End Try
    End Function

    <Fact>
    Public Sub WebsiteExportAddsPlanCaptionsToEverySection()
        If Not mysqlUp() Then Return
        Using f As New RenteFen.frmConvertBedasht, a As New AutoAnswer
            ' The load handler runs first so the MySQL login fields are filled before any MySQL
            ' call.
            run(f, "frmConvert_Load", Nothing, EventArgs.Empty) ' the login boxes take the settings' login, as mdlDB does
            ' The schema script is found five folders up from the test output folder.
            RenteFen.mdlDB.mysqlExec(System.IO.File.ReadAllText(System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../RenteFen/db/railway-mysql.sql")))
            ' Two plans: section 10 is coded to both, section 11 only to the second.
            RenteFen.mdlDB.mysqlExec("delete from btplan; delete from lawapprovedplan; delete from lawapprovedsection; insert into btplan (id,caption,ordno) values (1,'حمل',1),(2,'نقل',2); " &
                                     "insert into lawapprovedplan (id,f_btplanid,f_lawapprovedsectionid) values (1,1,10),(2,2,10),(3,2,11); insert into lawapprovedsection (id,sectiontext) values (10,'ماده 1'),(11,'ماده 2')")
            run(f, "btnAddPlanText2Section_Click", Nothing, EventArgs.Empty)
        End Using
        Dim l_dt As DataTable = RenteFen.mdlDB.getmysqlDT("select sectiontext from lawapprovedsection order by id")
        ' Each section text gets its plan captions after <br/>, in parentheses, joined with " || "
        ' in plan order.
        Assert.Contains("ماده 1<br/>(حمل || نقل)</div>", l_dt.Rows(0)(0).ToString)
        Assert.Contains("ماده 2<br/>(نقل)</div>", l_dt.Rows(1)(0).ToString)
    End Sub

    <Fact>
    Public Sub WordFolderImportFindsPlanFromFolder()
        ' The folder name carries the plan code and title. Its random parent becomes the root that
        ' the import scans.
        Dim l_dir As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), System.IO.Path.GetRandomFileName(), "1-1-تعاريف")
        System.IO.Directory.CreateDirectory(l_dir)
        Dim cell = Function(t As String) New DocumentFormat.OpenXml.Wordprocessing.TableCell(New DocumentFormat.OpenXml.Wordprocessing.Paragraph(New DocumentFormat.OpenXml.Wordprocessing.Run(New DocumentFormat.OpenXml.Wordprocessing.Text(t))))
        Dim row = Function(a() As String) New DocumentFormat.OpenXml.Wordprocessing.TableRow(a.Select(cell))
        Using d = DocumentFormat.OpenXml.Packaging.WordprocessingDocument.Create(System.IO.Path.Combine(l_dir, "فهرست کد اصلي.docx"), DocumentFormat.OpenXml.WordprocessingDocumentType.Document)
            d.AddMainDocumentPart().Document = New DocumentFormat.OpenXml.Wordprocessing.Document(New DocumentFormat.OpenXml.Wordprocessing.Body(New DocumentFormat.OpenXml.Wordprocessing.Table(
                row({"رديف", "عنوان", "نوع ارتباط"}), row({"1", "قانون آزمون پوشه", "اصلي"}))))
        End Using
        ' SaveSetting stores the root folder under the program's settings keys, and the all-files
        ' import reads the root from there.
        SaveSetting("MMLawTanghih", "MajlesAllWordFilesImport", "MajlesCodificationRootFilesPath", System.IO.Path.GetDirectoryName(l_dir))
        Using f As New RenteFen.frmImportFromWord, a As New AutoAnswer
            run(f, "cntImportCode_AllWordFiles_Click", Nothing, EventArgs.Empty)
        End Using
        Dim l_dt As DataTable = RenteFen.mdlDB.getDT("select m.f_lwplanid,f.plancap from approvedmajles m inner join approvedmajlesfile f on f.id=m.f_approvedmajlesfileid where m.caption='قانون آزمون پوشه'")
        ' The plan id 11 and the plan caption must both come from the folder name.
        Assert.Equal("11|1-1-تعاريف", l_dt.Rows(0)(0) & "|" & l_dt.Rows(0)(1))
    End Sub

    <Fact>
    Public Sub RailwayRelatedSectionsGetThePlan()
        RenteFen.mdlDB.SQLExecCMD("delete from RailWay_GhanoonRel where id=990002 delete from lwlawplan where f_lwplanid=21 and f_lwlawsecid=3")
        ' A related-sections row for sno 1002 with a whole-text relation. Processing must mark it
        ' completed and link section 3 to plan 21.
        RenteFen.mdlDB.SQLExecCMD("insert into RailWay_GhanoonRel (id,caption,sno,iscompleted,laststatus,sectionrel) values (990002,'آيين نامه اجرايي',1002,0,'معتبر','کل متن')")
        Using f As New RenteFen.frmRailWayImport, a As New AutoAnswer
            f.txtPlanId.Text = "21"
            run(f, "btnProcessRepSec_Click", Nothing, EventArgs.Empty)
        End Using
        Assert.Equal("1", RenteFen.mdlDB.getDT("select iscompleted from RailWay_GhanoonRel where id=990002").Rows(0)(0).ToString)
        Assert.Equal("1", RenteFen.mdlDB.getDT("select count(*) from lwlawplan where f_lwplanid=21 and f_lwlawsecid=3").Rows(0)(0).ToString)
    End Sub

    <Fact>
    Public Sub RailwayLawTitlesAreNotLinkedToALawOfAnotherTitle()
        RenteFen.mdlDB.SQLExecCMD("delete from RailWay_GhanoonRel where id=990005 delete from lwlaw where id=99502")
        ' The two titles differ and the railway row has an empty date. The job must not link them,
        ' so the row's sno stays empty.
        RenteFen.mdlDB.SQLExecCMD("insert into lwlaw (id,caption,sno,islaw) values (99502,'تصميم متخذه كميسيون برنامه نسبت بموافقت با تأمين اعتبار هشتاد ميليون ريال از دويست ميليون ريال مندرج در بند 5 برنامه هاي فوري راه آهن مصوب اسفند ماه 1333',99502,1)" &
                                  " insert into RailWay_GhanoonRel (id,caption,approveddate,iscompleted) values (990005,'تصمیم متخذه بودجه مجلس شورای ملی دائر به تعیین 35 اتومبیل دولتی جهت اداره دخانیات','',0)")
        Try
            Using f As New RenteFen.frmRailWayImport, a As New AutoAnswer
                run(f, "btnGhavanin_Click", Nothing, EventArgs.Empty)
            End Using
            Assert.Equal("", RenteFen.mdlDB.getDT("select sno from RailWay_GhanoonRel where id=990005").Rows(0)(0).ToString)
        Finally
            RenteFen.mdlDB.SQLExecCMD("delete from RailWay_GhanoonRel where id=990005 delete from lwlaw where id=99502")
        End Try
    End Sub

    <Fact>
    Public Sub RailwayRegulationRowsGetTheirNote()
        RenteFen.mdlDB.SQLExecCMD("delete from RailWayMoghar2 where id=990003")
        ' A regulation row for sno 1002. The note carrying its title must land on law id 2.
        RenteFen.mdlDB.SQLExecCMD("insert into RailWayMoghar2 (id,radif,sno1,sno,titlerail,statuscaprail) values (990003,1,'1002',1002,'مقرره آزمون ريلي','معتبر')")
        Using f As New RenteFen.frmRailWayImport, a As New AutoAnswer
            run(f, "btnReg_Click", Nothing, EventArgs.Empty)
        End Using
        Assert.Equal("2", RenteFen.mdlDB.getDT("select f_lwlawid from lwlawnote where notetext like '%مقرره آزمون ريلي%'").Rows(0)(0).ToString)
    End Sub

    <Fact>
    Public Sub RailwayRegulationLinesWithoutSectionNumbersFindTheirSectionsByText()
        ' Clears every row this test adds, so a rerun starts clean.
        RenteFen.mdlDB.SQLExecCMD("delete from RailWayMoghar2 where id=990004 delete from cmbasetable where id=99501 delete from lwlawstructure where id=99501 delete from lwlaw where id=99501 delete from lwsection where f_lwlawid=99501 delete from lwlawnote where f_lwlawid=99501")
        RenteFen.mdlDB.SQLExecCMD("insert into cmbasetable (id,caption,F_CMBASETABLETYPEID) values (99501,'ماده',5) insert into lwlawstructure (id,F_BASETABLEID_SECTIONTYPE,f_lwlawid) values (99501,99501,99501) insert into lwlaw (id,caption,sno,islaw) values (99501,'قانون آزمون متن ريلي',99501,1)" &
                                  " insert into lwsection (id,f_lwlawid,F_LWLAWSTRUCTUREID,textorder,sectiontext) values (995011,99501,99501,1,'ماده 1- تعريف آزمون'),(995012,99501,99501,2,'ماده 2- حکم آزمون')" &
                                  " insert into RailWayMoghar2 (id,radif,sno1,sno,titlerail,bodyrail,statuscaprail) values (990004,1,'99501',99501,'مقرره آزمون متن','ماده 1- تعريف آزمون" & vbCrLf & "ماده 2- حکم آزمون','معتبر')")
        Try
            Using f As New RenteFen.frmRailWayImport, a As New AutoAnswer
                f.txtPlanId.Text = "21"
                run(f, "btnReg_Click", Nothing, EventArgs.Empty)
            End Using
        Finally
            RenteFen.mdlDB.SQLExecCMD("delete from RailWayMoghar2 where id=990004")
        End Try
        ' Both sections must be linked to plan 21, and the note must carry the current user name.
        Assert.Equal("2", RenteFen.mdlDB.getDT("select count(*) from lwlawplan where f_lwplanid=21 and f_lwlawsecid in (995011,995012)").Rows(0)(0).ToString)
        Assert.Equal(RenteFen.mdlDB.g_UserCurr.usrname, RenteFen.mdlDB.getDT("select username from lwlawnote where f_lwlawid=99501").Rows(0)(0).ToString)
    End Sub

    <Fact>
    Public Sub WebsiteExportTakesOpinionsAndInternalRegulations()
        If Not mysqlUp() Then Return
        ' Source rows on SQL Server: one opinion and one internal regulation with plan ids 4 and
        ' 6.
        RenteFen.mdlDB.SQLExec("delete from DivanHealthOpinion941217 delete from railwayapprovedinternal delete from RailWayMogharInternal insert into DivanHealthOpinion941217 (id,cap,date1,body1,code1,no1) values (1,N'نظر آزمون','5/3/72',N'متن نظر','',N'101')" &
                               " insert into RailWayMogharInternal (id,desc1) values (5,N'داخلي') insert into railwayapprovedinternal (id,f_RailWayMogharInternalid,caption,approveddate,approvedtext,f_urgencyid,f_orgapprovedtypeid,f_cmorganizationchartid,f_lwplanid,f_lwplanidSec) values (7,5,N'مقرره داخلي',N'1396/01/01',N'متن',1,2,3,4,6)")
        Using f As New RenteFen.frmConvertBedasht, a As New AutoAnswer
            run(f, "frmConvert_Load", Nothing, EventArgs.Empty)
            ' The MySQL target starts with one law row, one section and one plan link, id 1 each.
            RenteFen.mdlDB.mysqlExec("delete from lawapproved; delete from lawapprovedsection; delete from lawapprovedplan; insert into lawapproved (id,islaw,isopinion) values (1,1,0); insert into lawapprovedsection (id) values (1); insert into lawapprovedplan (id) values (1)")
            run(f, "btnConvertOpinion_Click", Nothing, EventArgs.Empty)
            run(f, "btnInternalApprovedConvert_Click", Nothing, EventArgs.Empty)
        End Using
        ' The opinion must be written as a law row with isopinion 1 and sno 70101, with its body
        ' as the section text.
        Assert.Equal("70101|متن نظر", RenteFen.mdlDB.getmysqlDT("select concat(l.sno,'|',s.sectiontext) from lawapproved l inner join lawapprovedsection s on s.f_lawapprovedid=l.id where l.isopinion=1").Rows(0)(0).ToString)
        ' The internal regulation's id 7 becomes its sno, and its first plan id, 4, becomes the
        ' plan link.
        Assert.Equal("7|4", RenteFen.mdlDB.getmysqlDT("select concat(o.sno,'|',p.f_btplanid) from orgapproved o inner join orgapprovedplan p on p.f_orgapprovedid=o.id").Rows(0)(0).ToString)
    End Sub
    <Fact>
    Public Sub SectionIdsCopyWhenOneOfThemIsNull()
        RenteFen.mdlDB.SQLExecCMD("delete from lwsection where id=990004")
        ' A server section with status 6 and a null tanghih id.
        RenteFen.mdlDB.SQLExecCMD("insert into lwsection (id,f_lwlawid,f_lwlawstatusid) values (990004,990002,6)")
        custDb("create table lwsection (id integer, f_lwlawstatusid int, f_lwlawtanghihid int)", "insert into lwsection (id) values (990004)")
        Using New AutoAnswer
            manager().updateTanghihDataLawAndSec()
        End Using
        ' The server row is removed before the assert, so a failed check does not leave it behind.
        RenteFen.mdlDB.SQLExecCMD("delete from lwsection where id=990004")
        ' The status id must be copied even though the tanghih id next to it is null.
        Assert.Equal("6", cust("select f_lwlawstatusid from lwsection"))
    End Sub

End Class
