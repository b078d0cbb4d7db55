' Copies law data for plan 758 from a source database into MySQL tables, through two variants of
' the same routine: ConvertSQL2MySql reads with mdlDB.getDT and ConvertSQLite2MySql reads with
' mdlDB.getSQLiteNahadDT, while both write with mdlDB.mysqlExec. Each variant first copies the
' MySQL connection fields from the form's text boxes into shared mdlDB fields and calls
' setDBsSetting, so those boxes must be filled before either runs. The steps run in a fixed order:
' the optional plan tree and lookup tables, then approving organizations, then laws with their
' approver links, and finally notes, plan links and sections through convertBaseTableSQLite2MySql.
' Each target table is truncated just before its rows are inserted, one statement per row, and the
' form title shows the processed count against the total.
#Region "Imports"
Imports System.Security.Cryptography
Imports SyveLia.SyveLia
Imports System.Linq
Imports System.Data.SQLite
Imports System.Threading
Imports MySql.Data.MySqlClient
#End Region

Partial Public Class frmConvertBedasht
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs every step in order, reading source rows through mdlDB.getDT. The original form title
    ''' is saved in txtOLD, overwritten with per-row progress, and restored between steps.
    ''' </summary>
    Private Sub ConvertSQL2MySql()
        Dim txtOLD As String = Me.Text
        ' i holds the current step's row total and fcount counts the rows done; every loop reuses
        ' both, so fcount is reset before each new loop.
        Dim i As Integer = 0
        Dim fcount As Integer = 0

        ' These shared connection fields are read from the text boxes on every run and applied by
        ' setDBsSetting before any query, so edits in the boxes take effect on the next
        ' conversion.
        mdlDB.v_mysqlDB = txtMySqlDB.Text
        mdlDB.v_mysqlPass = txtMySqlPass.Text
        mdlDB.v_mysqlServer = txtMySqlServer.Text
        mdlDB.v_mysqlUser = txtMySqlUser.Text
        setDBsSetting()

        ' Answering No skips the plan tree and the three lookup tables and leaves their MySQL
        ' contents untouched; the organization, law, note, plan-link and section steps still run.
        If (MsgBox("آيا اطلاعات پايه هم کانورت شود؟", MsgBoxStyle.YesNo, "") = MsgBoxResult.Yes) Then
            lstRes.addLog("fetch lwplan ... ")
            ' Only plan rows whose hierarchy string starts with ",758," are taken, ordered by
            ' planlevel and then ordno.
            Dim dtPlanLvl As DataTable = mdlDB.getDT("select id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId,ordno from lwplan  where hierarchy like ',758,%' order by planlevel,ordno", "")
            lstRes.addLog("TRUNCATE btplan ...")
            ' The table is emptied first so that a rerun does not add a second copy of each source
            ' id.
            mdlDB.mysqlExec("TRUNCATE btplan")

            lstRes.addLog("Converting lwplan 2 btplan ... ")
            i = dtPlanLvl.Rows.Count
            For Each item As DataRow In dtPlanLvl.Rows
                ' Text values are escaped with MySqlHelper.EscapeString and quoted, and numbers
                ' are concatenated as they are. A parent id of 0 is written as SQL null, so that
                ' row has no parent in btplan. This loop has no Try, so a failing insert ends the
                ' whole method.
                mdlDB.mysqlExec("insert into btplan (id,caption,f_parentid,hirarchytxt,desc1,ordno) values (" + item("id").ToString.Trim + ",'" + MySqlHelper.EscapeString(item("caption").ToString.Trim) + "'," & IIf(item("f_parentid") = 0, "null", item("f_parentid").ToString.Trim) & ",'" & MySqlHelper.EscapeString(item("hierarchy").ToString.Trim) & "','" & MySqlHelper.EscapeString(sd(item("desc1")).ToString.Trim) & "'," & item("ordno") & ")")
                fcount += 1
                Me.Text = txtOLD + " >>  تعداد " + fcount.ToString.Trim + " از تعداد کل " + i.ToString.Trim + " در حال پردازش... "
            Next
            Me.Text = txtOLD

            ' Each call copies a source lookup table into its MySQL counterpart using only the two
            ' table names; the title is reset to txtOLD between calls.
            convertBaseTableSQLite2MySql("lwlawtanghih", "btabrogatingtype")
            Me.Text = txtOLD
            convertBaseTableSQLite2MySql("lwlawtype", "btlawapprovecategory")
            Me.Text = txtOLD
            convertBaseTableSQLite2MySql("lwlawstatus", "btauthenticitystatus")
        End If

        lstRes.addLog("fetching approver .... ")
        ' Approvers are limited to organizations that approved at least one law with a section
        ' linked to plan 758, and distinct removes duplicates.
        Dim dtOrg As DataTable = mdlDB.getDT("select distinct F_CMORGANIZATIONIDApprover , org.caption from lwlaw l inner join cmorganization org on org.id=l.F_CMORGANIZATIONIDApprover where l.id in (select f_lwlawid from lwsection where id in (select f_lwlawsecid from lwlawplan where f_lwplanid=758))  order by org.caption", "")

        lstRes.addLog("TRUNCATE btorganization ...")
        mdlDB.mysqlExec("TRUNCATE btorganization")

        lstRes.addLog("Converting CMORGANIZATIONIDApprover 2 btorganization ... ")
        i = dtOrg.Rows.Count
        fcount = 0
        Try
            For Each item As DataRow In dtOrg.Rows
                Dim cap As String = ""
                ' Ids are wrapped in commas before the substring test so that only whole ids
                ' match. For example, id 14 finds ",14," in ",13,14,15," and gets the first
                ' prefix, while id 1 looks for ",1,", which neither list contains, so it gets the
                ' else prefix.
                If ",13,14,15,".Contains("," + item("F_CMORGANIZATIONIDApprover").ToString.Trim + ",") Then
                    cap = "مجالس شورا-" & item("caption")
                ElseIf ",16,133,130,145,647,751,160,749,151,259,159,".Contains("," + item("F_CMORGANIZATIONIDApprover").ToString.Trim + ",") Then
                    ' Ids in this second list keep their caption with no prefix.
                    cap = item("caption")
                Else
                    cap = "ساير-" & item("caption")
                End If
                ' Every organization is written at level 1, as an approver and not an executer.
                mdlDB.mysqlExec("insert into btorganization (id,caption,orglevel,isapprover,isexecuter) values (" + item("F_CMORGANIZATIONIDApprover").ToString.Trim + ",'" + MySqlHelper.EscapeString(cap.Trim) + "',1,1,0)")
                fcount += 1
                Me.Text = txtOLD + " >> btorganization :  تعداد " + fcount.ToString.Trim + " از تعداد کل " + i.ToString.Trim + " در حال پردازش... "
            Next
        Catch ex As Exception
            lstRes.addLog(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Converting CMORGANIZATIONIDApprover 2 btorganization error ")
        End Try


        lstRes.addLog("SQL : insert note of lawStatus cap lwlawType of railway from tbls : approvedrailway , RailWay_GhanoonRel , RailWayMoghar2  START ... ")

        lstRes.addLog("fetch lwlaw ... ")
        ' isnull supplies 0 for missing law flags, law number and approver. publishdate,
        ' impartdate, publishno and executedate are selected as empty literals so that every row
        ' has these columns. Ordering by APPROVEDATELast fixes the order in which link ids are
        ' assigned below.
        Dim dt As DataTable = mdlDB.getDT("select id,caption,isnull(ISLAW,0) islaw,isnull(ISREGULATION,0) ISREGULATION,f_lwlawtypeid,APPROVEDATELast,'' publishdate,'' impartdate,sno,isnull(LAWNO,0) lawno,'' publishno,f_lwlawstatusid,EXPIREDATE,'' executedate,f_lwlawtanghihid,isnull(F_CMORGANIZATIONIDApprover,0) F_CMORGANIZATIONIDApprover from lwlaw where id in (select distinct s.f_lwlawid from lwsection s inner join lwlawplan p on p.f_lwlawsecid=s.id where p.f_lwplanid=758) order by APPROVEDATELast", "")

        lstRes.addLog("TRUNCATE lawapproved ...")
        mdlDB.mysqlExec("TRUNCATE lawapproved")
        lstRes.addLog("TRUNCATE lawapprovedorganization ...")
        ' Both tables are emptied together because the loop fills them in pairs and numbers the
        ' link rows from 1.
        mdlDB.mysqlExec("TRUNCATE lawapprovedorganization")

        lstRes.addLog("Converting lwlaw 2 lawapproved , lawapprovedorganization ... ")

        i = dt.Rows.Count
        fcount = 0
        Try
            For Each item As DataRow In dt.Rows
                ' Optional foreign keys become SQL null when their trimmed text is empty, and
                ' dates are escaped and quoted. publishdate, impartdate and publishno are written
                ' as empty strings, LAWNO goes to nahadno and EXPIREDATE goes to validationdate.
                mdlDB.mysqlExec("insert into lawapproved (id,caption,islaw,isregulation,f_btlawapprovecategoryid,approveddate,publishdate,impartdate,sno,nahadno,publishno,f_authenticitystatusid,validationdate,executedate,f_btabrogatingtypeid) values (" + item("id").ToString.Trim + ",'" + MySqlHelper.EscapeString(item("caption").ToString.Trim) + "'," & item("ISLAW") & "," & item("ISREGULATION") & "," & IIf(sd(item("f_lwlawtypeid")).ToString.Trim.Equals(""), "null", sd(item("f_lwlawtypeid"))) & ",'" & MySqlHelper.EscapeString(item("APPROVEDATELast") & "") & "','',''," & item("sno") & "," & item("LAWNO") & ",''," & IIf(sd(item("f_lwlawstatusid")).ToString.Trim.Equals(""), "null", sd(item("f_lwlawstatusid"))) & ",'" & MySqlHelper.EscapeString(sd(item("EXPIREDATE")) & "") & "','" & MySqlHelper.EscapeString(sd(item("executedate")) & "") & "'," & IIf(sd(item("f_lwlawtanghihid")).ToString.Trim.Equals(""), "null", sd(item("f_lwlawtanghihid"))) & ")")
                ' The link id is fcount+1, so after the truncation the ids run 1, 2, 3 in
                ' approval-date order. For example, the third law gets link id 3, pointing at its
                ' own id and its approver organization.
                mdlDB.mysqlExec("insert into lawapprovedorganization (id,f_lawapprovedid,f_btorganizationid,isapprover,isexecuter,iscopycarbon,approveddate) values (" + (fcount + 1).ToString.Trim + "," + item("id").ToString.Trim + "," + item("F_CMORGANIZATIONIDApprover").ToString.Trim + ",1,0,0,'" + MySqlHelper.EscapeString(item("APPROVEDATELast").ToString.Trim) + "') ")
                fcount += 1
                Me.Text = txtOLD + " >> lwlaw :  تعداد " + fcount.ToString.Trim + " از تعداد کل " + i.ToString.Trim + " در حال پردازش... "
            Next

        Catch ex As Exception
            lstRes.addLog(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Converting lwlaw 2 lawapproved , lawapprovedorganization error")
        End Try

        Me.Text = txtOLD
        Me.Text = txtOLD
        ' Column lists are mapped by position, so f_lwlawtanghihid fills f_btnotetypeid and
        ' f_lwsecid fills f_lawapprovedsectionid. The f_lwsecid=0 condition keeps only notes not
        ' tied to a section, for laws under plan 758.
        convertBaseTableSQLite2MySql("lwlawnote", "lawapprovednote", "id,f_lwlawtanghihid,f_lwlawid,f_lwsecid,notetext", "id,f_btnotetypeid,f_lawapprovedid,f_lawapprovedsectionid,notetext", " f_lwsecid=0 and F_LWLAWID in (select s.f_lwlawid from lwsection s inner join lwlawplan p on p.f_lwlawsecid=s.id where p.f_lwplanid  =758) ")
        Me.Text = txtOLD
        ' Unlike the note and section calls, no filter text is passed here. The columns still map
        ' by position: f_lwplanid to f_btplanid and F_LWLAWID to f_lawapprovedid.
        convertBaseTableSQLite2MySql("lwlawplan", "lawapprovedplan", "id,f_lwplanid,F_LWLAWID,f_lwlawsecid", "id,f_btplanid,f_lawapprovedid,f_lawapprovedsectionid", "")

        Me.Text = txtOLD
        ' Every section of any law that has at least one section linked to plan 758 is copied, not
        ' only the linked sections.
        convertBaseTableSQLite2MySql("lwsection", "lawapprovedsection", "id,F_LWLAWID,SECTIONTEXT,CAPTION,TEXTORDER", "id,f_lawapprovedid,sectiontext,sectioncaption,textorder", " F_LWLAWID in (select s.f_lwlawid from lwsection s inner join lwlawplan p on p.f_lwlawsecid=s.id where p.f_lwplanid =758) ")

    End Sub

#Region "Tasks SQLTie TO MySql"
    ''' <summary>
    ''' Runs the same steps as ConvertSQL2MySql, except that every source read goes through
    ''' mdlDB.getSQLiteNahadDT with Nothing as its second argument. The inserts, truncations and
    ''' copy calls are identical, so a mapping change made in one method normally needs the same
    ''' change in the other.
    ''' </summary>
    Private Sub ConvertSQLite2MySql()
        Dim txtOLD As String = Me.Text

        Dim i As Integer = 0
        Dim fcount As Integer = 0

        ' The connection fields are taken from the text boxes as in the first method and applied
        ' by setDBsSetting before the first read.
        mdlDB.v_mysqlDB = txtMySqlDB.Text
        mdlDB.v_mysqlPass = txtMySqlPass.Text
        mdlDB.v_mysqlServer = txtMySqlServer.Text
        mdlDB.v_mysqlUser = txtMySqlUser.Text
        setDBsSetting()

        If (MsgBox("آيا اطلاعات پايه هم کانورت شود؟", MsgBoxStyle.YesNo, "") = MsgBoxResult.Yes) Then
            lstRes.addLog("fetch lwplan ... ")
            Dim dtPlanLvl As DataTable = mdlDB.getSQLiteNahadDT("select id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId,ordno from lwplan  where hierarchy like ',758,%' order by planlevel,ordno", Nothing, "")
            lstRes.addLog("TRUNCATE btplan ...")
            mdlDB.mysqlExec("TRUNCATE btplan")

            lstRes.addLog("Converting lwplan 2 btplan ... ")
            i = dtPlanLvl.Rows.Count
            For Each item As DataRow In dtPlanLvl.Rows
                ' Uses the same row mapping as the first method: parent id 0 becomes null, text is
                ' escaped and quoted, and there is no Try around the loop.
                mdlDB.mysqlExec("insert into btplan (id,caption,f_parentid,hirarchytxt,desc1,ordno) values (" + item("id").ToString.Trim + ",'" + MySqlHelper.EscapeString(item("caption").ToString.Trim) + "'," & IIf(item("f_parentid") = 0, "null", item("f_parentid").ToString.Trim) & ",'" & MySqlHelper.EscapeString(item("hierarchy").ToString.Trim) & "','" & MySqlHelper.EscapeString(sd(item("desc1")).ToString.Trim) & "'," & item("ordno") & ")")
                fcount += 1
                Me.Text = txtOLD + " >>  تعداد " + fcount.ToString.Trim + " از تعداد کل " + i.ToString.Trim + " در حال پردازش... "
            Next
            Me.Text = txtOLD

            convertBaseTableSQLite2MySql("lwlawtanghih", "btabrogatingtype")
            Me.Text = txtOLD
            convertBaseTableSQLite2MySql("lwlawtype", "btlawapprovecategory")
            Me.Text = txtOLD
            convertBaseTableSQLite2MySql("lwlawstatus", "btauthenticitystatus")
        End If

        lstRes.addLog("fetching approver .... ")
        Dim dtOrg As DataTable = mdlDB.getSQLiteNahadDT("select distinct F_CMORGANIZATIONIDApprover , org.caption from lwlaw l inner join cmorganization org on org.id=l.F_CMORGANIZATIONIDApprover where l.id in (select f_lwlawid from lwsection where id in (select f_lwlawsecid from lwlawplan where f_lwplanid =758))  order by org.caption", Nothing, "")

        lstRes.addLog("TRUNCATE btorganization ...")
        mdlDB.mysqlExec("TRUNCATE btorganization")

        lstRes.addLog("Converting CMORGANIZATIONIDApprover 2 btorganization ... ")
        i = dtOrg.Rows.Count
        fcount = 0
        Try
            For Each item As DataRow In dtOrg.Rows
                Dim cap As String = ""
                ' Uses the same whole-id test. The id is framed as ",id," and searched in the
                ' comma-framed lists; for example, 15 matches the first list and 259 matches the
                ' second.
                If ",13,14,15,".Contains("," + item("F_CMORGANIZATIONIDApprover").ToString.Trim + ",") Then
                    cap = "مجالس شورا-" & item("caption")
                ElseIf ",16,133,130,145,647,751,160,749,151,259,159,".Contains("," + item("F_CMORGANIZATIONIDApprover").ToString.Trim + ",") Then
                    cap = item("caption")
                Else
                    cap = "ساير-" & item("caption")
                End If
                mdlDB.mysqlExec("insert into btorganization (id,caption,orglevel,isapprover,isexecuter) values (" + item("F_CMORGANIZATIONIDApprover").ToString.Trim + ",'" + MySqlHelper.EscapeString(cap.Trim) + "',1,1,0)")
                fcount += 1
                Me.Text = txtOLD + " >> btorganization :  تعداد " + fcount.ToString.Trim + " از تعداد کل " + i.ToString.Trim + " در حال پردازش... "
            Next
        Catch ex As Exception
            lstRes.addLog(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Converting CMORGANIZATIONIDApprover 2 btorganization error ")
        End Try

        lstRes.addLog("fetch lwlaw ... ")
        ' Uses the same law query as the first method; the empty literals and isnull defaults give
        ' every row the columns that the inserts below read.
        Dim dt As DataTable = mdlDB.getSQLiteNahadDT("select id,caption,isnull(ISLAW,0) islaw,isnull(ISREGULATION,0) ISREGULATION,f_lwlawtypeid,APPROVEDATELast,'' publishdate,'' impartdate,sno,isnull(LAWNO,0) lawno,'' publishno,f_lwlawstatusid,EXPIREDATE,'' executedate,f_lwlawtanghihid,isnull(F_CMORGANIZATIONIDApprover,0) F_CMORGANIZATIONIDApprover from lwlaw where id in (select distinct s.f_lwlawid from lwsection s inner join lwlawplan p on p.f_lwlawsecid=s.id where p.f_lwplanid  =758) order by APPROVEDATELast", Nothing, "")

        lstRes.addLog("TRUNCATE lawapproved ...")
        mdlDB.mysqlExec("TRUNCATE lawapproved")
        lstRes.addLog("TRUNCATE lawapprovedorganization ...")
        mdlDB.mysqlExec("TRUNCATE lawapprovedorganization")

        lstRes.addLog("Converting lwlaw 2 lawapproved , lawapprovedorganization ... ")

        i = dt.Rows.Count
        fcount = 0
        Try
            For Each item As DataRow In dt.Rows
                mdlDB.mysqlExec("insert into lawapproved (id,caption,islaw,isregulation,f_btlawapprovecategoryid,approveddate,publishdate,impartdate,sno,nahadno,publishno,f_authenticitystatusid,validationdate,executedate,f_btabrogatingtypeid) values (" + item("id").ToString.Trim + ",'" + MySqlHelper.EscapeString(item("caption").ToString.Trim) + "'," & item("ISLAW") & "," & item("ISREGULATION") & "," & IIf(sd(item("f_lwlawtypeid")).ToString.Trim.Equals(""), "null", sd(item("f_lwlawtypeid"))) & ",'" & MySqlHelper.EscapeString(item("APPROVEDATELast") & "") & "','',''," & item("sno") & "," & item("LAWNO") & ",''," & IIf(sd(item("f_lwlawstatusid")).ToString.Trim.Equals(""), "null", sd(item("f_lwlawstatusid"))) & ",'" & MySqlHelper.EscapeString(sd(item("EXPIREDATE")) & "") & "','" & MySqlHelper.EscapeString(sd(item("executedate")) & "") & "'," & IIf(sd(item("f_lwlawtanghihid")).ToString.Trim.Equals(""), "null", sd(item("f_lwlawtanghihid"))) & ")")
                ' Link ids again run from 1 in approval-date order, because fcount was reset to 0
                ' and the table was truncated.
                mdlDB.mysqlExec("insert into lawapprovedorganization (id,f_lawapprovedid,f_btorganizationid,isapprover,isexecuter,iscopycarbon,approveddate) values (" + (fcount + 1).ToString.Trim + "," + item("id").ToString.Trim + "," + item("F_CMORGANIZATIONIDApprover").ToString.Trim + ",1,0,0,'" + MySqlHelper.EscapeString(item("APPROVEDATELast").ToString.Trim) + "') ")
                fcount += 1
                Me.Text = txtOLD + " >> lwlaw :  تعداد " + fcount.ToString.Trim + " از تعداد کل " + i.ToString.Trim + " در حال پردازش... "
            Next

        Catch ex As Exception
            lstRes.addLog(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Converting lwlaw 2 lawapproved , lawapprovedorganization error")
        End Try

        Me.Text = txtOLD
        Me.Text = txtOLD
        ' Uses the same positional column mapping and the same filter for notes without a section
        ' as the first method.
        convertBaseTableSQLite2MySql("lwlawnote", "lawapprovednote", "id,f_lwlawtanghihid,f_lwlawid,f_lwsecid,notetext", "id,f_btnotetypeid,f_lawapprovedid,f_lawapprovedsectionid,notetext", " f_lwsecid=0 and F_LWLAWID in (select s.f_lwlawid from lwsection s inner join lwlawplan p on p.f_lwlawsecid=s.id where p.f_lwplanid  =758) ")
        Me.Text = txtOLD
        convertBaseTableSQLite2MySql("lwlawplan", "lawapprovedplan", "id,f_lwplanid,F_LWLAWID,f_lwlawsecid", "id,f_btplanid,f_lawapprovedid,f_lawapprovedsectionid", "")

        Me.Text = txtOLD
        ' Again copies every section of any law that has a section linked to plan 758.
        convertBaseTableSQLite2MySql("lwsection", "lawapprovedsection", "id,F_LWLAWID,SECTIONTEXT,CAPTION,TEXTORDER", "id,f_lawapprovedid,sectiontext,sectioncaption,textorder", " F_LWLAWID in (select s.f_lwlawid from lwsection s inner join lwlawplan p on p.f_lwlawsecid=s.id where p.f_lwplanid  =758) ")

    End Sub
#End Region


End Class
