''' <summary>Keyword, word-processing, thesaurus and terminology screens against the stand-in service.</summary>
<Xunit.Collection("Core")>
Public Class KeywordsTests
    Implements IClassFixture(Of CoreFixture)
    Private Const BF = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance
    ''' <summary>
    ''' Shared, so the seeding in the constructor runs once per test process even though xUnit
    ''' builds a new instance of this class for every test; the flag has no locking and leans on the
    ''' "Core" collection running its tests one after another.
    ''' </summary>
    Private Shared v_ready As Boolean

    Public Sub New()
        If v_ready Then Exit Sub
        ' Each id range is deleted before it is inserted, so a database still holding rows from an
        ' earlier run gets no duplicate keys. Law 770001 has section 7700011 tagged with three
        ' topics of differing hierarchy. Law 770002 has section 7700012 with no topic. Plan 77001
        ' names topic 770003 in topicnahadids and links both sections. Plan 21163 and the
        ' thesaurus rows serve the thesaurus tests.
        For Each q As String In {"delete from lwlaw where id between 770001 and 770002", "delete from lwsection where id between 7700011 and 7700012", "delete from lwphase where id=770001",
                "delete from lwsectiontopic where f_lwlawid=770001", "delete from lwtopic where id between 770001 and 770003", "delete from lwplan where id=77001",
                "delete from lwlawplan where f_lwplanid=77001", "delete from Terminologi where id=77001", "delete from FarhangMotaradefMotazad where id between 77001 and 77002",
                "insert into lwlaw (id,caption,islaw,approverdesc,f_cmbasetableid_laststatus) values (770001,'قانون پژوهانه نخست',1,'مجلس',1)",
                "insert into lwlaw (id,caption,islaw,approverdesc) values (770002,'قانون پژوهانه دوم',1,'مجلس')",
                "insert into lwphase (id,f_lwlawid) values (770001,770001)",
                "insert into lwsection (id,f_lwlawid,sectiontext,textorder,stateno,f_cmbasetableid_sectionstatus) values (7700011,770001,'متن ماده پژوهانه',1,'1',1)",
                "insert into lwtopic (id,caption,hierarchy) values (770001,'مبحث شورا','.5.770001.')",
                "insert into lwtopic (id,caption,hierarchy) values (770002,'مبحث بريسابکس','.2.30.770002.')",
                "insert into lwtopic (id,caption,hierarchy) values (770003,'مبحث پلان','.770003.')",
                "insert into lwsectiontopic (f_lwlawid,f_sectionid,f_topicid) values (770001,7700011,770001)",
                "insert into lwsectiontopic (f_lwlawid,f_sectionid,f_topicid) values (770001,7700011,770002)",
                "insert into lwsectiontopic (f_lwlawid,f_sectionid,f_topicid) values (770001,7700011,770003)",
                "insert into lwplan (id,caption,planlevel,f_parentid,hierarchy,ordno,topicnahadids,plantype) values (77001,'پلان پژوهانه',1,0,',77001,',1,',770003,',1)",
                "insert into lwlawplan (f_lwplanid,f_lwlawsecid,planstate,recstate) values (77001,7700011,1,0)",
                "insert into lwsection (id,f_lwlawid,sectiontext,textorder,stateno) values (7700012,770002,'متن بي مبحث',1,'1')",
                "insert into lwlawplan (f_lwplanid,f_lwlawsecid,planstate,recstate) values (77001,7700012,1,0)",
                "insert into Terminologi (id,word,detail) values (77001,'اصطلاح پژوهانه','شرح')",
                "insert into FarhangMotaradefMotazad (id,cap,capmean) values (77001,'واژه پژوهانه','معني')",
                "insert into FarhangMotaradefMotazad (id,cap,capmean) values (77002,'نامه [اداري]','مکتوب')",
                "delete from lwkeyword where id=77001", "insert into lwkeyword (id,caption,wordtype) values (77001,'واژهنامهآزما',0)",
                "delete from lwplan where id=21163", "insert into lwplan (id,caption,planlevel,f_parentid,hierarchy,ordno,plantype) values (21163,'اصطلاحنامه',1,0,',21163,',1,1)",
                "delete from NORVEVIADastourThesaurus where id=77001", "delete from NORVEVIADastourThesaurusContent where id=77001",
                "insert into NORVEVIADastourThesaurus (id,caption,isword,sourceid) values (77001,'مالیات پژوهانه',0,77001)",
                "insert into NORVEVIADastourThesaurusContent (id,approvedcap,approvedsec,rel_thesaurus_id,approvedsecid) values (77001,'قانون پژوهانه','<p>بند <b>اصطلاحنامه</b></p>',77001,7700011)"}
            RenteFen.mdlDB.SQLExecCMD(q, "KeywordsTests")
        Next
        ' These static fields on NORVEVIATanghihCommon keep their values across screens; setting
        ' them to Nothing drops any value filled before the rows above were seeded.
        For Each n As String In {"v_dtWords", "v_dtThesaurusExWords", "vp_dtPlanList", "vp_dtPlanSec", "vp_dtMotaradef"}
            GetType(RenteFen.NORVEVIATanghihCommon).GetField(n, BF Or Reflection.BindingFlags.Static).SetValue(Nothing, Nothing)
        Next
        ' Set only after every statement and reset has succeeded, so if one throws, the next
        ' test's constructor repeats the whole seeding.
        v_ready = True
    End Sub

    ''' <summary>Runs a screen's private method by name.</summary>
    Private Shared Function run(ByVal o As Object, ByVal n As String, ParamArray a() As Object) As Object
        ' GetMethod with BF also reaches private event handlers. A wrong name gives Nothing and so
        ' a NullReferenceException, and an exception inside the handler comes back wrapped in
        ' TargetInvocationException.
        Return o.GetType().GetMethod(n, BF).Invoke(o, a)
    End Function
    Private Shared Function rows(ByVal a_dgv As DataGridView) As IEnumerable(Of DataRowView)
        ' Enumerating DefaultView rather than the table's rows means any RowFilter or Sort the
        ' screen put on the view shapes what the tests see; a DataSource that is not a DataTable
        ' makes CType throw.
        Return CType(a_dgv.DataSource, DataTable).DefaultView.Cast(Of DataRowView)
    End Function
    ''' <summary>
    ''' Char 13 is Enter, the key the screens' KeyPress handlers react to when the user finishes
    ''' typing a search or filter.
    ''' </summary>
    Private Shared ReadOnly Enter As New KeyPressEventArgs(ChrW(13))
    ''' <summary>Runs a_act, closing every modal window it opens; returns their texts.</summary>
    Private Shared Function dismiss(ByVal a_act As Action) As List(Of String)
        ' A Windows Forms Timer ticks through the message loop, and a modal dialog runs its own
        ' loop while it is shown, so the tick still fires while a_act is blocked inside
        ' ShowDialog. At 300 ms each dialog stays up for at most one interval before it is closed.
        Dim l_seen As New List(Of String), t As New Timer With {.Interval = 300}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal).ToList
                                   ' The title and the form's msgbox_text field are recorded; ?.
                                   ' gives Nothing for forms without that field, leaving just
                                   ' "title:". BeginInvoke defers the Close until the tick handler
                                   ' returns, so the form list is not changed while it is being
                                   ' looped over.
                                   l_seen.Add(f.Text & ":" & f.GetType().GetField("msgbox_text", BF)?.GetValue(f)) : f.BeginInvoke(New MethodInvoker(AddressOf f.Close))
                               Next
                           End Sub
        t.Start()
        Try
            a_act()
        Finally
            ' Stopping in Finally keeps a throwing action from leaving a live timer that would
            ' close windows belonging to later tests.
            t.Stop()
        End Try
        ' An empty list means no modal window opened, which several tests assert to prove a step
        ' showed no message.
        Return l_seen
    End Function

    <Fact>
    Public Sub WordFrequency_CountsTheWordsOfLawTitles()
        Using f As New RenteFen.frmTopicProcessing
            f.TopicProcessing()
            ' The seeded captions of laws 770001 and 770002 each hold this word once, which is the
            ' expected count of 2.
            Assert.Equal("2", rows(f.dgv1).First(Function(r) r("caption") = "پژوهانه")("cnt").ToString)
        End Using
    End Sub

    <Fact>
    Public Sub WordFrequency_ExportBeforeAnyWordIsShownWritesNothing()
        Using f As New RenteFen.frmTopicProcessing
            ' The export handler is invoked before TopicProcessing has run, and the grid must
            ' still have no data source afterwards.
            run(f, "btnExport2XML_Click", f.btnExport2XML, EventArgs.Empty)
            Assert.Null(f.dgv1.DataSource)
        End Using
    End Sub

    <Fact>
    Public Sub SearchBrisabex_FindsTitleWordUnderItsTopics()
        Using f As New RenteFen.frmSearchBrisabex With {.v_type = 1}
            f.txtSearch.Text = "پژوهانه" : f.chkIsCaption.Checked = True : f.chkIsTopic.Checked = True
            ' Caption and topic matching are both on; of the seeded laws carrying this word, only
            ' 770001 has topics, so exactly one row is expected.
            Assert.Empty(dismiss(Sub() run(f, "txtSearch_KeyPress", f.txtSearch, Enter)))
            Assert.Equal(770001, CInt(rows(f.dgv1).Single()("id")))
            ' The export from the context menu passes only if no dialog it raised has text
            ' containing "completed".
            Assert.DoesNotContain(dismiss(Sub() f.cntMenu1_Export2XML.PerformClick()), Function(m) m.Contains("completed"))
        End Using
    End Sub

    <Fact>
    Public Sub SearchBrisabex_AnyWordWithATrailingSpaceFindsOnlyItsLaw()
        Using f As New RenteFen.frmSearchBrisabex With {.v_type = 1}
            ' With chkIsAND off, any typed word may match, and the trailing space must not turn
            ' into an empty word that matches every law.
            f.txtSearch.Text = "نخست " : f.chkIsCaption.Checked = True : f.chkIsTopic.Checked = False : f.chkIsAND.Checked = False
            Assert.Empty(dismiss(Sub() run(f, "txtSearch_KeyPress", f.txtSearch, Enter)))
            ' Distinct ids, because the grid may list one law on more than one row.
            Assert.Equal({770001}, rows(f.dgv1).Select(Function(r) CInt(r("id"))).Distinct())
        End Using
    End Sub

    <Fact>
    Public Sub SearchShoora_FindsTitleWordUnderItsTopics()
        Using f As New RenteFen.frmSearchBrisabex With {.v_type = 2}
            f.txtSearch.Text = "پژوهانه" : f.chkIsCaption.Checked = True : f.chkIsTopic.Checked = True
            Assert.Empty(dismiss(Sub() run(f, "txtSearch_KeyPress", f.txtSearch, Enter)))
            ' v_type 2 runs the same screen in the other mode, and the row's topiccap must include
            ' the caption of seeded topic 770001.
            Assert.Contains("مبحث شورا", rows(f.dgv1).Single()("topiccap").ToString)
        End Using
    End Sub

    <Fact>
    Public Sub SearchBrisabex_BasketChangedAfterANewSearchCaptionsOnlyItsOwnLaw()
        ' Two laws whose captions share the search word, plus basket 77011 whose law and section
        ' lists start as a bare comma.
        For Each q As String In {"delete from lwlaw where id between 770011 and 770012", "delete from lwphase where id between 770011 and 770012", "delete from lwfav where id=77011",
                "insert into lwlaw (id,caption,islaw) values (770011,'سبدآزما يکم',1)", "insert into lwlaw (id,caption,islaw) values (770012,'سبدآزما دوم',1)",
                "insert into lwphase (id,f_lwlawid) values (770011,770011)", "insert into lwphase (id,f_lwlawid) values (770012,770012)",
                "insert into lwfav (id,caption,lwlawids,lwlawsectionids,f_lwplanid) values (77011,'سبد جابجايي',',',',',0)"}
            RenteFen.mdlDB.SQLExecCMD(q, "KeywordsTests")
        Next
        Using f As New RenteFen.frmSearchBrisabex With {.v_type = 1}
            f.txtSearch.Text = "سبدآزما" : f.chkIsCaption.Checked = True : f.chkIsTopic.Checked = False
            run(f, "txtSearch_KeyPress", f.txtSearch, Enter)
            ' Picks the first row of the broad search; this is the law that is meant to end up in
            ' the basket.
            f.dgv1.CurrentCell = f.dgv1.Rows(0).Cells(1)
            dismiss(Sub() run(f.cntMenu1_ChangeFav, "OnClick", EventArgs.Empty))
            ' The basket chooser is still open after dismiss, so it is not modal and is closed
            ' here; Single fails if none or several are open.
            Application.OpenForms.OfType(Of RenteFen.frmFavSelect).Single().Close()
            ' The search is narrowed to the second law with whole-word matching, so the grid
            ' changes before changeFav runs.
            f.txtSearch.Text = "سبدآزما دوم" : f.chkIsWordComplete.Checked = True
            run(f, "txtSearch_KeyPress", f.txtSearch, Enter)
            run(f, "changeFav", ",77011,")
            Assert.Equal(",770011,", RenteFen.mdlDB.getDT("select lwlawids from lwfav where id=77011").Rows(0)(0).ToString)
            ' The basket must hold only the law picked before the new search (",770011,"), and the
            ' second law now shown must have no basket caption.
            Assert.Equal("", rows(f.dgv1).Single()("favCap").ToString)
        End Using
    End Sub

    <Fact>
    Public Sub Search_NoTextTopicOrTypeFindsEveryLaw()
        ' Runs both modes on both screens: empty text with the topic and law filters off must
        ' still list seeded law 770001.
        For Each l_type As Integer In {1, 2}
            Using f As New RenteFen.frmSearchBrisabex With {.v_type = l_type}
                f.txtSearch.Text = "" : f.chkIsTopic.Checked = False : f.chkIsLaw.Checked = False
                Assert.Empty(dismiss(Sub() run(f, "txtSearch_KeyPress", f.txtSearch, Enter)))
                Assert.Contains(rows(f.dgv1), Function(r) CInt(r("id")) = 770001)
            End Using
            Using f As New RenteFen.frmNORVEVIAKeywordCycleManager With {.v_type = l_type}
                f.txtSearch.Text = "" : f.chkIsTopic.Checked = False : f.chkIsLaw.Checked = False
                Assert.Empty(dismiss(Sub() run(f, "txtSearch_KeyPress", f.txtSearch, Enter)))
                Assert.Contains(rows(f.dgv1), Function(r) CInt(r("id")) = 770001)
            End Using
        Next
    End Sub

    <Fact>
    Public Sub SearchBrisabex_WordProcessingOfOneLawCountsAPunctuatedRepeatOnItsWord()
        ' The caption repeats one word, the second copy followed by an Arabic comma, so the
        ' punctuation must be stripped for both copies to count as one word.
        For Each q As String In {"delete from lwlaw where id=770021", "delete from lwphase where id=770021",
                "insert into lwlaw (id,caption,islaw) values (770021,'دوبارآزما دوبارآزما،',1)", "insert into lwphase (id,f_lwlawid) values (770021,770021)"}
            RenteFen.mdlDB.SQLExecCMD(q, "KeywordsTests")
        Next
        Using f As New RenteFen.frmSearchBrisabex With {.v_type = 1}
            f.txtSearch.Text = "دوبارآزما" : f.chkIsCaption.Checked = True : f.chkIsTopic.Checked = False
            run(f, "txtSearch_KeyPress", f.txtSearch, Enter)
            dismiss(Sub() run(f, "wordProcessAll"))
            ' One row with a count of 2 shows the punctuated copy was merged into the same word.
            Assert.Equal("2", rows(f.dgvWord).Single()("cnt").ToString)
        End Using
    End Sub

    <Fact>
    Public Sub KeywordCycleManager_ListsThePlansLawsUnderChosenTopics()
        Using f As New RenteFen.frmNORVEVIAKeywordCycleManager
            Assert.Empty(dismiss(Sub() f.init()))
            ' Plan 77001 links sections 7700011 and 7700012; with the topic filter on, only
            ' 7700011 carries topics, so only law 770001 may appear.
            f.cmbPlan.SelectedValue = "77001"
            f.chkIsTopic.Checked = True
            Assert.Empty(dismiss(Sub() run(f.btnSearchLawOfPlan, "OnClick", EventArgs.Empty)))
            Assert.Equal(770001, CInt(rows(f.dgv1).Single()("id")))
        End Using
    End Sub

    <Fact>
    Public Sub KeywordCycleManager_LeavesOutSectionsUnderExcludedTopics()
        Using f As New RenteFen.frmNORVEVIAKeywordCycleManager
            Assert.Empty(dismiss(Sub() f.init()))
            f.cmbPlan.SelectedValue = "77001"
            ' The topic filter is off and exclusion is on; the test expects the plan's search to
            ' return no row at all.
            f.chkIsTopic.Checked = False : f.chkIsTopicNot.Checked = True
            Assert.Empty(dismiss(Sub() run(f.btnSearchLawOfPlan, "OnClick", EventArgs.Empty)))
            Assert.Empty(rows(f.dgv1))
        End Using
    End Sub

    <Fact>
    Public Sub Terminology_FiltersByTypedWord()
        Using f As New RenteFen.frmNORVEVIATerminology
            f.init()
            f.txtsearch.Text = "پژوهانه"
            run(f, "txtsearch_KeyPress", f.txtsearch, Enter)
            ' Only seeded term 77001 contains the typed word, so Single also checks that nothing
            ' else matched.
            Assert.Equal("شرح", rows(f.dgv1).Single()("detail"))
        End Using
    End Sub

    <Fact>
    Public Sub WordMean_FiltersSynonymsByTypedWord()
        Using f As New RenteFen.frmWordMean
            f.init()
            f.txtsearch.Text = "پژوهانه"
            run(f, "txtsearch_KeyPress", f.txtsearch, Enter)
            Assert.Equal("معني", rows(f.dgv1).Single()("capmean"))
        End Using
    End Sub

    <Fact>
    Public Sub WordMean_FindsAnEntryByItsBracketedWord()
        Using f As New RenteFen.frmWordMean
            f.init()
            ' The search text keeps its square brackets; the entry whose cap holds the bracketed
            ' word must be found by that word.
            f.txtsearch.Text = "[اداري]"
            run(f, "txtsearch_KeyPress", f.txtsearch, Enter)
            Assert.Equal("مکتوب", rows(f.dgv1).Single()("capmean"))
        End Using
    End Sub

    <Fact>
    Public Sub Normalsazi_ShowsTheNormalFormOfEachWord()
        Using f As New RenteFen.frmNormalsazi
            f.txtWords.Text = "کتاب" & vbCrLf & "یک"
            run(f.btnNormal, "OnClick", EventArgs.Empty)
            ' The input uses the Persian forms of kaf and yeh, and the grid's second column must
            ' show each word with the Arabic forms of those letters, one row per input line.
            Assert.Equal({"كتاب", "يك"}, rows(f.dgv1).Select(Function(r) r(1).ToString))
        End Using
    End Sub

    <Fact>
    Public Sub LawIndexing_IndexesTitleAndSectionWords()
        Using f As New RenteFen.frmKeywordWordProcessing
            f.init()
            dismiss(Sub() run(f.cntMenu1_ProcessAllLaws, "OnClick", EventArgs.Empty))
            ' Exactly one index row must tie the title word to law 770001 and its section 7700011,
            ' so the word appears in the index once, not once per place it occurs.
            Assert.Equal("1", RenteFen.mdlDB.getDT("select count(*) from lwlawindex i inner join lwkeyword k on k.id=i.f_lwkeywordid where k.caption='پژوهانه' and i.f_lwlawid=770001 and i.f_lwsectionid=7700011").Rows(0)(0).ToString)
        End Using
    End Sub

    <Fact>
    Public Sub LawIndexing_FullTextShowsTheLatestStateOfASection()
        ' Two sections of law 770004 share textorder 1 and differ only in stateno ('0' and '2'),
        ' so the screen must pick the one with the higher state.
        For Each q As String In {"delete from lwlaw where id=770004", "delete from lwsection where f_lwlawid=770004",
                "insert into lwlaw (id,caption,islaw,f_cmbasetableid_laststatus) values (770004,'قانون دو متن',0,1)",
                "insert into lwsection (id,f_lwlawid,sectiontext,textorder,stateno,f_cmbasetableid_sectionstatus) values (7700041,770004,'متن نخستين',1,'0',1)",
                "insert into lwsection (id,f_lwlawid,sectiontext,textorder,stateno,f_cmbasetableid_sectionstatus) values (7700042,770004,'متن اصلاحي',1,'2',1)"}
            RenteFen.mdlDB.SQLExecCMD(q, "KeywordsTests")
        Next
        Using f As New RenteFen.frmKeywordWordProcessing
            ' The law id is passed as a Decimal literal together with True, and the HTML body must
            ' contain only the later text.
            Dim l_html As String = run(f, "getBodyContent", 770004D, True)
            Assert.Contains("متن اصلاحي", l_html)
            Assert.DoesNotContain("متن نخستين", l_html)
        End Using
    End Sub

    <Fact>
    Public Sub Thesaurus_WordFilterBeforeProcessingLeavesTheScreenUsable()
        Using f As New RenteFen.frmNORVEVIAThesaurusEx
            Assert.Empty(dismiss(Sub() f.init()))
            f.txtWordFIlter.Text = "قانون"
            ' Filtering before any processing has filled the word lists; the test passes if the
            ' handler raises no exception.
            run(f, "txtFilter_KeyPress", f.txtWordFIlter, Enter)
        End Using
    End Sub

    <Fact>
    Public Sub WordBook_MarksTheChosenWordApproved()
        Using f As New RenteFen.frmNORVEVIAWordProcessor
            f.init()
            f.txtFilter.Text = "واژهنامهآزما"
            run(f, "txtFilter_KeyPress", f.txtFilter, Enter)
            f.chkKeyword.SelectedIndex = 0
            run(f.cntMenu1_AddWordApproved, "OnClick", EventArgs.Empty)
            ' Approving keyword 77001 must change its wordtype from the seeded 0 to 1 and list it
            ' among the approved words.
            Assert.Equal("1", RenteFen.mdlDB.getDT("select wordtype from lwkeyword where id=77001").Rows(0)(0).ToString)
            Assert.Contains(CType(f.dgvWhiteWord.DataSource, DataTable).Rows.Cast(Of DataRow), Function(r) r("caption") = "واژهنامهآزما")
        End Using
    End Sub

    <Fact>
    Public Sub WordBook_NoteOnALawKeepsItsSectionShown()
        ' Two statements in one batch: the keyword's old index rows are cleared, then it is
        ' indexed for law 1, section 1 only.
        RenteFen.mdlDB.SQLExecCMD("delete from lwlawindex where f_lwkeywordid=77001 insert into lwlawindex (f_lwlawid,f_lwsectionid,f_lwkeywordid) values (1,1,77001)", "KeywordsTests")
        Using f As New RenteFen.frmNORVEVIAWordProcessor
            f.init()
            f.txtFilter.Text = "واژهنامهآزما"
            run(f, "txtFilter_KeyPress", f.txtFilter, Enter)
            f.chkKeyword.SelectedIndex = 0
            run(f, "chkKeyword_DoubleClick", f.chkKeyword, EventArgs.Empty)
            f.dgv1.CurrentCell = f.dgv1.Rows(0).Cells(1)
            dismiss(Sub() run(f.cntApproved_Note, "OnClick", EventArgs.Empty))
            ' The note is built for the current row, and the browser's Tag text must still carry
            ' the section label.
            Assert.Contains("ماده 1", f.wb1.Tag.ToString)
        End Using
    End Sub

    <Fact>
    Public Sub WordBook_BasketOfAWholeLawAndASectionKeepsThemPaired()
        ' Keyword 77003 is indexed twice, once for law 1 section 1 and once for all of law 770001
        ' with a null section.
        RenteFen.mdlDB.SQLExecCMD("delete from lwkeyword where id=77003 insert into lwkeyword (id,caption,wordtype) values (77003,'واژهسبدآزما',0) delete from lwlawindex where f_lwkeywordid=77003 " &
            "insert into lwlawindex (f_lwlawid,f_lwsectionid,f_lwkeywordid) values (1,1,77003) insert into lwlawindex (f_lwlawid,f_lwsectionid,f_lwkeywordid) values (770001,null,77003)", "KeywordsTests")
        ' Resets the shared word table again so keyword 77003, inserted after seeding, is picked
        ' up.
        GetType(RenteFen.NORVEVIATanghihCommon).GetField("v_dtWords", BF Or Reflection.BindingFlags.Static).SetValue(Nothing, Nothing)
        Using f As New RenteFen.frmNORVEVIAWordProcessor
            f.init()
            f.txtFilter.Text = "واژهسبدآزما"
            run(f, "txtFilter_KeyPress", f.txtFilter, Enter)
            f.chkKeyword.SelectedIndex = 0
            run(f, "chkKeyword_DoubleClick", f.chkKeyword, EventArgs.Empty)
            For Each r As DataGridViewRow In f.dgv1.Rows : r.Selected = True : Next
            ' Basket forms already open are noted so Except can isolate the one this menu opens.
            Dim l_open As List(Of RenteFen.frmFav) = Application.OpenForms.OfType(Of RenteFen.frmFav).ToList
            run(f.cntApproved_AddFav, "OnClick", EventArgs.Empty)
            Using l_fav As RenteFen.frmFav = Application.OpenForms.OfType(Of RenteFen.frmFav).Except(l_open).Single()
                ' The two Tags hold comma-framed lists in step with each other: the i-th law goes
                ' with the i-th section. Zipping them checks the pairs, and the whole-law row must
                ' be coded as section -1.
                Dim l_laws() As String = l_fav.txtCaption.Tag.ToString.Trim(","c).Split(","c), l_secs() As String = l_fav.txtDesc1.Tag.ToString.Trim(","c).Split(","c)
                Assert.Equal({"1:1", "770001:-1"}, l_laws.Zip(l_secs, Function(l, s) l & ":" & s).OrderBy(Function(x) x))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub Thesaurus_ListsSectionsOfTheTermAndTheirWords()
        Using f As New RenteFen.frmNORVEVIAThesaurusEx
            Assert.Empty(dismiss(Sub() f.init()))
            ' Setting -1 first forces a selection change even if the target item was already
            ' selected, so the grid reloads.
            f.chkKeyword.SelectedIndex = -1 : f.chkKeyword.SelectedIndex = f.chkKeyword.FindStringExact("مالیات پژوهانه")
            Assert.Equal("قانون پژوهانه", rows(f.dgv1).Single()("c"))
            dismiss(Sub() run(f.cntApproved__ProcessAllLaws, "OnClick", EventArgs.Empty))
            ' Processing must yield the words of the approved caption and of the section HTML with
            ' its tags removed; Subset allows further words.
            Assert.Subset(rows(f.dgvKeywords).Select(Function(r) r("c").ToString).ToHashSet, {"قانون", "پژوهانه", "بند", "اصطلاحنامه"}.ToHashSet)
        End Using
    End Sub

    <Fact>
    Public Sub Thesaurus_PlanMenusCodeTheSectionAsPrimaryOrSecondary()
        ' Clears every link to plan 21163 so the two menu actions below start from nothing.
        RenteFen.mdlDB.SQLExecCMD("delete from lwlawplan where f_lwplanid=21163", "KeywordsTests")
        Using f As New RenteFen.frmNORVEVIAThesaurusEx
            dismiss(Sub() f.init())
            f.chkKeyword.SelectedIndex = -1 : f.chkKeyword.SelectedIndex = f.chkKeyword.FindStringExact("مالیات پژوهانه")
            ' Selects the first visible cell, because CurrentCell cannot be set to a hidden
            ' column.
            f.dgv1.CurrentCell = f.dgv1.Rows(0).Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
            dismiss(Sub() run(f.cntApproved_AddPlanPrimary, "OnClick", EventArgs.Empty))
            dismiss(Sub() run(f.cntApproved_AddPlanSecondary, "OnClick", EventArgs.Empty))
        End Using
        ' Checked after the form is disposed: the primary and secondary actions must leave two
        ' links for section 7700011, with planstate 1 and 2.
        Assert.Equal("1,2", String.Join(",", RenteFen.mdlDB.getDT("select planstate from lwlawplan where f_lwplanid=21163 and f_lwlawsecid=7700011 order by planstate", "KeywordsTests").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString)))
    End Sub

    <Fact>
    Public Sub SearchBrisabex_TopicFilterOffOrExcludingNoPickedTopicFindsTitleWord()
        For Each l_isNot As Boolean In {False, True}
            Using f As New RenteFen.frmSearchBrisabex With {.v_type = 1}
                ' Runs with the topic filter off, once with exclusion off and once with it on;
                ' with no topic picked, exclusion must not drop law 770001.
                f.txtSearch.Text = "پژوهانه" : f.chkIsCaption.Checked = True : f.chkIsTopic.Checked = False : f.chkIsTopicNot.Checked = l_isNot
                Assert.Empty(dismiss(Sub() run(f, "txtSearch_KeyPress", f.txtSearch, Enter)))
                Assert.Contains(rows(f.dgv1), Function(r) CInt(r("id")) = 770001)
            End Using
        Next
    End Sub

    <Fact>
    Public Sub PlanKeywords_SplitListSavesAWordTypedTwiceOnce()
        ' Clears the plan's keywords so the count below reflects only this save.
        RenteFen.mdlDB.SQLExecCMD("delete from MMKeyword where f_lwplanid=77001", "KeywordsTests")
        Using f As New RenteFen.frmKeyword With {.v_lwplanid = 77001}
            run(f, "loadKeyword")
            ' The same word twice, split by an Arabic comma and a space, must be saved once,
            ' giving a count of 1.
            f.txtCaption.Text = "کليدپژوهانه، کليدپژوهانه"
            dismiss(Sub() run(f, "saveFromSpliterList"))
        End Using
        Assert.Equal("1", RenteFen.mdlDB.getDT("select count(*) from MMKeyword where f_lwplanid=77001", "KeywordsTests").Rows(0)(0).ToString)
    End Sub

End Class
