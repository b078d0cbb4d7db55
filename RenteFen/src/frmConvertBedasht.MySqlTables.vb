' Copies legal data into MySQL for a conversion form. Base tables are read from SQLite and
' rewritten row by row into MySQL tables. Opinion records fetched through mdlDB.getSQLDT become
' laws with one section each and optional plan links. A later pass wraps section texts and can
' append their plan captions. Each routine logs to lstRes through mdlDB.addLog and shows progress
' in the form title. Destination tables are emptied, or their opinion rows deleted, before
' writing, so a rerun replaces earlier output instead of appending to it.
Imports System.Data.SQLite
Imports MySql.Data.MySqlClient
Partial Public Class frmConvertBedasht
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Replaces the whole destination table with the id and caption of every source row. The source
    ''' must have id and caption columns. Any failure ends the copy through the outer Catch, which
    ''' logs it, and rows already inserted stay in MySQL. The form title is left showing the last
    ''' progress text.
    ''' </summary>
    Private Sub convertBaseTableSQLite2MySql(ByVal a_srcTable As String, ByVal a_desTable As String)

        Dim v_oldFormText As String = MyBase.Text
        Dim v_rowCount As Integer = 0
        Dim v_rowNo As Integer = 0

        Try
            Call mdlDB.addLog(lstRes, "fetch " & a_srcTable)
            Dim v_sql As String = "select * from " & a_srcTable
            Dim v_SqliteConn As SQLiteConnection = Nothing
            Dim v_dt As DataTable = mdlDB.getSQLiteNahadDT(v_sql, v_SqliteConn, "")

            Call mdlDB.addLog(lstRes, "TRUNCATE " & a_desTable & " ...")
            ' TRUNCATE is tried first. If it throws, a plain delete empties the table instead. A
            ' failure of that delete as well reaches the outer Catch before any row is copied.
            Try
                mdlDB.mysqlExec("TRUNCATE " & a_desTable)
            Catch ex As Exception
                mdlDB.mysqlExec("delete from " & a_desTable)
            End Try


            Call mdlDB.addLog(lstRes, "Converting " & a_srcTable & " 2 " & a_desTable & " ... ")
            v_rowCount = v_dt.Rows.Count

            For Each lwRow As DataRow In v_dt.Rows
                ' id is written unquoted, so it must be numeric. caption is trimmed and escaped.
                ' One statement is executed per row.
                mdlDB.mysqlExec("insert into " & a_desTable & " (id,caption) values (" & lwRow("id").ToString.Trim & ",'" & MySqlHelper.EscapeString(lwRow("caption").ToString.Trim) & "')")
                v_rowNo = v_rowNo + 1
                Me.Text = v_oldFormText & " >> " & a_srcTable & " :  تعداد " & v_rowNo.ToString.Trim & " از تعداد کل " & v_rowCount.ToString.Trim & " در حال پردازش... "
            Next

        Catch ex As Exception
            Call mdlDB.addLog(lstRes, "Converting " & a_srcTable & " 2 " & a_desTable & " Error:" & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Generic copy: the values of a_srcCols are inserted into a_desCols by position, one insert
    ''' per source row, after the destination is emptied. Text columns named SECTIONTEXT or CAPTION
    ''' are quoted and passed through getContentPersian. Other values are written bare when numeric.
    ''' The pair lwsection to lawapprovedsection also gets the red marking below, and lwlawplan uses
    ''' a fixed query.
    ''' </summary>
    Private Sub convertBaseTableSQLite2MySql(ByVal a_srcTable As String, ByVal a_desTable As String, ByVal a_srcCols As String, ByVal a_desCols As String, Optional ByVal a_srcWhereClause As String = "")
        Dim v_oldFormText As String = MyBase.Text
        Dim v_rowCount As Integer = 0
        Dim v_rowNo As Integer = 0
        Dim v_sql As String = ""
        Dim v_dt_OK_S As DataTable
        Dim v_dt_OK_Sec As DataTable
        Dim v_dt_NO_S As DataTable
        Dim v_dt_NO_Sec As DataTable
        Try
            ' Loads lwlawnote rows with f_lwlawtanghihid=1, split four ways: law-level
            ' (f_lwsecid=0) or section-level notes, each with status 2 or with any other status.
            ' These tables are filled only for this table pair, and only the same pair reads them
            ' later.
            If a_srcTable.Trim.Equals("lwsection") AndAlso a_desTable.Trim.Equals("lawapprovedsection") Then
                Call mdlDB.addLog(lstRes, "fetch law status and tanghih info")
                v_dt_OK_S = mdlDB.getSQLiteNahadDT("select id,f_lwlawid from lwlawnote where f_lwsecid=0 and f_lwlawstatusid=2 and f_lwlawtanghihid=1 order by f_lwlawid , id desc", Nothing, "")
                v_dt_NO_S = mdlDB.getSQLiteNahadDT("select id,f_lwlawid from lwlawnote where f_lwsecid=0 and f_lwlawstatusid<>2 and f_lwlawtanghihid=1 order by f_lwlawid , id desc", Nothing, "")
                v_dt_OK_Sec = mdlDB.getSQLiteNahadDT("select id,f_lwlawid,f_lwsecid from lwlawnote where f_lwsecid<>0 and f_lwlawstatusid=2 and f_lwlawtanghihid=1 order by f_lwlawid ,f_lwsecid, id desc", Nothing, "")
                v_dt_NO_Sec = mdlDB.getSQLiteNahadDT("select id,f_lwlawid,f_lwsecid from lwlawnote where f_lwsecid<>0 and f_lwlawstatusid<>2 and f_lwlawtanghihid=1 order by f_lwlawid ,f_lwsecid, id desc", Nothing, "")
            End If

            Call mdlDB.addLog(lstRes, "fetch " & a_srcTable)

            Dim v_dt As DataTable
            ' For lwlawplan, a_srcCols and a_srcWhereClause play no part in the select. a_srcCols
            ' still picks values from the fixed result, so it must name columns of that join.
            If a_srcTable.Trim.Equals("lwlawplan") Then
                v_dt = mdlDB.getSQLiteNahadDT(" select distinct p.id,p.f_lwplanid,s.F_LWLAWID,p.f_lwlawsecid from lwlawplan p inner join lwsection s on p.f_lwlawsecid=s.id  where p.f_lwplanid  =758", Nothing, "")
            Else
                ' An empty or blank a_srcWhereClause adds no where clause. Otherwise the text is
                ' appended as given.
                v_dt = mdlDB.getSQLiteNahadDT("select " & a_srcCols & " from " & a_srcTable & IIf(a_srcWhereClause.Trim.Equals(""), "", " where " & a_srcWhereClause), Nothing, "")
            End If


            Call mdlDB.addLog(lstRes, "TRUNCATE " & a_desTable & " ...")
            Try
                mdlDB.mysqlExec("TRUNCATE " & a_desTable)
            Catch ex As Exception
                mdlDB.mysqlExec("delete from " & a_desTable)
            End Try


            Call mdlDB.addLog(lstRes, "Converting " & a_srcTable & " 2 " & a_desTable & " ... ")
            ' Each piece of a_srcCols is used as it stands to index the row. The values list
            ' therefore follows a_srcCols order and must line up column for column with a_desCols.
            Dim v_srcCols() As String = Split(a_srcCols, ",")
            Dim v_sqlCols As String = ""

            v_rowCount = v_dt.Rows.Count

            For Each lwRow As DataRow In v_dt.Rows
                v_sqlCols = ""
                For Each v_srcCol As String In v_srcCols

                    ' Only SECTIONTEXT and CAPTION, matched after trimming and ignoring case, take
                    ' the quoted text path, whatever their content.
                    If v_srcCol.ToUpper.Trim.Equals("SECTIONTEXT") OrElse v_srcCol.ToUpper.Trim.Equals("CAPTION") Then
                        If v_srcCol.ToUpper.Trim.Equals("SECTIONTEXT") Then
                            If a_srcTable.Trim.Equals("lwsection") AndAlso a_desTable.Trim.Equals("lawapprovedsection") Then
                                ' The marking step needs the row to carry F_LWLAWID and id
                                ' columns, because the note filters below are built from them.
                                ' Blank section text skips the marking.
                                If Not mdlDB.sd(lwRow(v_srcCol)).ToString.Trim.Equals("") Then

                                    ' Narrows the law-level notes to this row's law. The view is
                                    ' re-filtered for every row.
                                    v_dt_OK_S.DefaultView.RowFilter = "f_lwlawid=" & lwRow("F_LWLAWID").ToString.Trim
                                    v_dt_NO_S.DefaultView.RowFilter = "f_lwlawid=" & lwRow("F_LWLAWID").ToString.Trim

                                    Dim v_currDecId As Decimal = 0
                                    Dim v_hasRecord As Boolean = False

                                    ' Finds the highest id among this law's status-2 notes.
                                    ' v_hasRecord shows whether any such note exists.
                                    For Each v_r As DataRowView In v_dt_OK_S.DefaultView
                                        If v_currDecId < v_r("id") Then
                                            v_currDecId = v_r("id")
                                        End If
                                        v_hasRecord = True
                                    Next

                                    ' Clears v_hasRecord as soon as a non-status-2 note with a
                                    ' higher id is met. Example: status-2 ids {5, 9} and other ids
                                    ' {7} keeps it True. Other ids {12} clears it.
                                    If v_hasRecord Then
                                        For Each v_r As DataRowView In v_dt_NO_S.DefaultView
                                            If v_currDecId < v_r("id") Then
                                                v_currDecId = v_r("id")
                                                v_hasRecord = False
                                                Exit For
                                            End If
                                        Next
                                    End If

                                    ' The highest id is reset so that the section-level check
                                    ' compares only section notes. That check runs when the law
                                    ' level found no status-2 note or found a newer other one.
                                    v_currDecId = 0
                                    If Not v_hasRecord Then
                                        ' Section notes are matched by this law and by f_lwsecid
                                        ' equal to the source row id.
                                        v_dt_OK_Sec.DefaultView.RowFilter = "f_lwlawid=" & lwRow("F_LWLAWID").ToString.Trim & " AND f_lwsecid=" & lwRow("id").ToString.Trim
                                        v_dt_NO_Sec.DefaultView.RowFilter = "f_lwlawid=" & lwRow("F_LWLAWID").ToString.Trim & " AND f_lwsecid=" & lwRow("id").ToString.Trim

                                        For Each v_r As DataRowView In v_dt_OK_Sec.DefaultView
                                            If v_currDecId < v_r("id") Then
                                                v_currDecId = v_r("id")
                                            End If
                                            v_hasRecord = True
                                        Next

                                        If v_hasRecord Then
                                            For Each v_r As DataRowView In v_dt_NO_Sec.DefaultView
                                                If v_currDecId < v_r("id") Then
                                                    v_currDecId = v_r("id")
                                                    v_hasRecord = False
                                                    Exit For
                                                End If
                                            Next
                                        End If
                                    End If

                                    ' When the deciding level's newest status-2 note is not
                                    ' outranked, the section text is wrapped in a red paragraph.
                                    ' The text is changed in the DataTable row before it is
                                    ' escaped and inserted.
                                    If v_hasRecord Then
                                        lwRow(v_srcCol) = "<p style=""color:Red"">" & lwRow(v_srcCol) & "</p>"
                                    End If


                                End If
                            End If
                        End If

                        ' The value is quoted and escaped after getContentPersian. The first value
                        ' gets no leading comma.
                        v_sqlCols = v_sqlCols & IIf(v_sqlCols.Trim.Equals(""), "", ",") & "'" & MySqlHelper.EscapeString(mdlDB.getContentPersian(mdlDB.sd(lwRow(v_srcCol))).ToString) & "' "

                    Else
                        ' Numeric text is inserted bare, so "12" becomes 12 while "A1" becomes
                        ' 'A1'. Non-numeric values are escaped and quoted.
                        If IsNumeric(mdlDB.sd(lwRow(v_srcCol))) Then
                            v_sqlCols = v_sqlCols & IIf(v_sqlCols.Trim.Equals(""), "", ",") & mdlDB.sd(lwRow(v_srcCol))
                        Else
                            v_sqlCols = v_sqlCols & IIf(v_sqlCols.Trim.Equals(""), "", ",") & "'" & MySqlHelper.EscapeString(mdlDB.sd(lwRow(v_srcCol)).ToString) & "' "
                        End If
                    End If
                Next

                ' One insert per source row. A failing statement stops the whole loop through the
                ' outer Catch.
                v_sql = "insert into " & a_desTable & "(" & a_desCols & ") VALUES (" & v_sqlCols & ")"
                mdlDB.mysqlExec(v_sql)
                v_rowNo = v_rowNo + 1
                Me.Text = v_oldFormText & " >> " & a_srcTable & " :  تعداد " & v_rowNo.ToString.Trim & " از تعداد کل " & v_rowCount.ToString.Trim & "  پردازش شد"
            Next
            Call mdlDB.addLog(lstRes, Me.Text)
        Catch ex As Exception
            ' v_sql holds the last insert built, which is empty if the failure came before the
            ' first row.
            Call mdlDB.addLog(lstRes, "Err:" & v_sql)
            Call mdlDB.addLog(lstRes, "Converting " & a_srcTable & " 2 " & a_desTable & " Error:" & ex.Message)
        End Try

    End Sub


    ''' <summary>
    ''' Runs the opinion import on the UI thread. Progress shows through the DoEvents calls inside
    ''' it.
    ''' </summary>
    Private Sub btnConvertOpinion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConvertOpinion.Click
        convertHealthOpinion()
    End Sub


    ''' <summary>
    ''' Imports opinion records as lawapproved rows. Each record gets one lawapprovedsection row,
    ''' and a lawapprovedplan link when its code1 resolves to a btplan child. New ids continue from
    ''' the current maximum of each table. Inserts are sent in batches of 15 records.
    ''' </summary>
    Private Sub convertHealthOpinion()
        '------------------ Set PWD
        mdlDB.v_mysqlDB = txtMySqlDB.Text
        mdlDB.v_mysqlPass = txtMySqlPass.Text
        mdlDB.v_mysqlServer = txtMySqlServer.Text
        mdlDB.v_mysqlUser = txtMySqlUser.Text
        Call setDBsSetting()

        Dim v_oldFormText As String = MyBase.Text
        Dim v_rowCount As Integer = 0
        Dim v_rowNo As Integer = 0

        Try
            Call mdlDB.addLog(lstRes, "fetching DivanHealthOpinion  ...")
            ' getSQLDT is separate from the MySQL helpers. Only records with a non-blank cap are
            ' imported, newest date1 first.
            Dim v_dt As DataTable = mdlDB.getSQLDT("select * from DivanHealthOpinion941217 WHERE ltrim(rtrim(isnull(cap,'')))<>'' order by date1 desc")
            v_rowCount = v_dt.Rows.Count

            Dim lngNewID As Decimal = 0
            Dim lngNewIDSec As Decimal = 0

            '//////////////////////////////////////DELETE
            Call mdlDB.addLog(lstRes, "start Delete Opinion:lawapprovedsection .... ")
            ' Sections are deleted before their laws, while the subquery can still find the
            ' opinion law ids. Both deletes happen before any insert, so a later failure leaves
            ' the opinions partly rebuilt.
            mdlDB.mysqlExec("delete from lawapprovedsection where f_lawapprovedid in (select id from lawapproved where isopinion<>0 and islaw=0)")
            Call mdlDB.addLog(lstRes, "start Delete Opinion:lawapproved .... ")
            mdlDB.mysqlExec("delete from lawapproved where isopinion<>0 and islaw=0")


            Call mdlDB.addLog(lstRes, "fetch btplan")
            ' Ordering by f_parentid and ordno makes DefaultView(0) below the lowest-ordered match
            ' when duplicates exist.
            Dim v_dt_plan As DataTable = mdlDB.getmysqlDT("select id ,f_parentid  ,ordno from btplan order by f_parentid  ,ordno")

            Dim v_strSplit() As String
            Dim decisionPlanCodeSpl() As String

            Dim v_StartDate As String = ""
            Dim v_sectionId As Integer = 0
            Dim v_ordId As Integer = 0

            Call mdlDB.addLog(lstRes, "fetching max id of lawapproved and lawapprovedsection and lawapprovedplan  ... ")
            ' Ids are allocated here by incrementing these maxima rather than by MySQL. Each table
            ' needs at least one row, since max(id) of an empty table is NULL and cannot be
            ' converted to a number.
            lngNewID = mdlDB.getmysqlDT("select max(id) from lawapproved").Rows(0)(0)
            lngNewIDSec = mdlDB.getmysqlDT("select max(id) from lawapprovedsection").Rows(0)(0)
            Dim v_planIdInOPSec As Integer = mdlDB.getmysqlDT("select max(id) from lawapprovedplan").Rows(0)(0)

            Call mdlDB.addLog(lstRes, "fetched max id of lawapproved =" & lngNewID.ToString.Trim & " and lawapprovedsection =" & lngNewIDSec.ToString.Trim & " and lawapprovedplan =" & v_planIdInOPSec.ToString.Trim)

            Call mdlDB.addLog(lstRes, "start convertHealthOpinion .... ")

            Dim v_batchQuery As New System.Text.StringBuilder("")

            For Each lwRow As DataRow In v_dt.Rows

                v_StartDate = ""
                ' date1 is split on "/" into three or more parts and reassembled in reverse order.
                ' A two-digit last part gets "13" in front, and one-digit parts get a leading
                ' zero. Example: "5/3/94" becomes "1394/03/05". Fewer than three parts leave the
                ' date empty.
                If Not IsDBNull(lwRow("date1")) AndAlso Not mdlDB.sd(lwRow("date1")).ToString.Trim.Equals("") Then
                    v_strSplit = Split(lwRow("date1"), "/")
                    If UBound(v_strSplit) > 1 Then
                        If v_strSplit(2).Trim.Length = 2 Then
                            v_strSplit(2) = "13" & v_strSplit(2).Trim
                        End If
                        If v_strSplit(1).Trim.Length = 1 Then
                            v_strSplit(1) = "0" & v_strSplit(1).Trim
                        End If
                        If v_strSplit(0).Trim.Length = 1 Then
                            v_strSplit(0) = "0" & v_strSplit(0).Trim
                        End If
                        v_StartDate = v_strSplit(2).Trim & "/" & v_strSplit(1).Trim & "/" & v_strSplit(0).Trim
                    End If
                End If


                'Code1  [Order]  Filter: f_parentid is null and ordno=[Order]     [CodeID]  f_parentid=[CodeID] and ordno=CodeAfterDot
                '72.1.3
                v_ordId = 0
                v_sectionId = 0
                ' code1 needs at least two dot-separated parts. "72.1.3" looks up the top-level
                ' plan with ordno 72, then its child with ordno 1, and the third part is not used.
                If Not IsDBNull(lwRow("code1")) AndAlso Not mdlDB.sd(lwRow("code1")).ToString.Trim.Equals("") Then
                    decisionPlanCodeSpl = Split(lwRow("code1"), ".")
                    If UBound(decisionPlanCodeSpl) > 0 Then
                        Try
                            ' The top-level lookup finds rows with no parent. Its id becomes the
                            ' parent for the second lookup.
                            v_dt_plan.DefaultView.RowFilter = " f_parentid is null and ordno=" & decisionPlanCodeSpl(0).Trim
                            If v_dt_plan.DefaultView.Count > 0 Then
                                v_sectionId = v_dt_plan.DefaultView(0)("id")


                                v_dt_plan.DefaultView.RowFilter = " f_parentid=" & v_sectionId.ToString.Trim & " and ordno=" & decisionPlanCodeSpl(1).Trim
                                If v_dt_plan.DefaultView.Count > 0 Then
                                    v_ordId = v_dt_plan.DefaultView(0)("id")
                                Else
                                    Call mdlDB.addLog(lstRes, "Code1=" & (lwRow("code1")).ToString.Trim & " Filter: f_parentid=" & v_sectionId.ToString.Trim & " and ordno=" & decisionPlanCodeSpl(1).Trim & " not found ")
                                End If

                            Else
                                Call mdlDB.addLog(lstRes, "Code1=" & (lwRow("code1")).ToString.Trim & " Filter: f_parentid is null and ordno=" & decisionPlanCodeSpl(0).Trim & " not found ")
                            End If

                        Catch ex As Exception
                            Call mdlDB.addLog(lstRes, "Code1=" & (lwRow("code1")).ToString.Trim & " err:" & ex.Message)
                        End Try
                    End If
                End If


                ' Both counters advance once per record, so each opinion gets exactly one section.
                lngNewID = lngNewID + 1
                lngNewIDSec = lngNewIDSec + 1
                ' Double quotes are removed and the text is trimmed before getContentPersian. The
                ' same is done for body1.
                lwRow("cap") = lwRow("cap").ToString.Trim.Replace("""", "")
                lwRow("cap") = mdlDB.getContentPersian(lwRow("cap"))

                lwRow("body1") = lwRow("body1").ToString.Trim.Replace("""", "")
                lwRow("body1") = mdlDB.getContentPersian(lwRow("body1"))

                ' Each opinion is flagged isopinion=1 and islaw=0, which matches what the delete
                ' above removes. sno and nahadno are no1 with "70" in front, and publishno is no1
                ' as is.
                v_batchQuery.Append("insert into lawapproved (f_authenticitystatusid,impartdate,publishdate,islaw,isregulation,isopinion,f_btlawapprovecategoryid,id,caption,approveddate,sno,nahadno,publishno) values(-1,'','',0,0,1,1," & lngNewID.ToString.Trim & ",'" & MySqlHelper.EscapeString(mdlDB.sd(lwRow("cap")).ToString.Trim) & "','" & MySqlHelper.EscapeString(v_StartDate) & "','70" & MySqlHelper.EscapeString(mdlDB.sd(lwRow("no1")).ToString.Trim) & "','70" & MySqlHelper.EscapeString(mdlDB.sd(lwRow("no1")).ToString.Trim) & "','" & MySqlHelper.EscapeString(mdlDB.sd(lwRow("no1")).ToString.Trim) & "') ; ")
                v_batchQuery.Append("insert into lawapprovedsection (id,f_lawapprovedid,sectiontext,sectioncaption,textorder) values(" & lngNewIDSec.ToString.Trim & "," & lngNewID.ToString.Trim & ",'" & MySqlHelper.EscapeString(mdlDB.sd(lwRow("body1")).ToString) & "','',1); ")

                ' A plan link is written only when both code1 lookups succeeded.
                If v_ordId <> 0 Then 'f_btplanid
                    v_planIdInOPSec += 1
                    v_batchQuery.Append("insert into lawapprovedplan (id,f_btplanid,f_lawapprovedid,f_lawapprovedsectionid) values(" & v_planIdInOPSec.ToString.Trim & "," & v_ordId.ToString.Trim & "," & lngNewID.ToString.Trim & "," & lngNewIDSec.ToString.Trim & ") ; ")
                End If

                v_rowNo = v_rowNo + 1
                ' Every 15th record executes the accumulated semicolon-separated statements. A
                ' failing batch ends the import, and earlier batches stay written.
                If v_rowNo Mod 15 = 0 Then
                    Call mdlDB.addLog(lstRes, "executing batch query ...")
                    mdlDB.mysqlExec(v_batchQuery.ToString)
                    Call mdlDB.addLog(lstRes, "executing batch query completed ")
                    v_batchQuery.Clear()
                    System.Windows.Forms.Application.DoEvents()
                    System.Windows.Forms.Application.DoEvents()
                    System.Windows.Forms.Application.DoEvents()
                End If
                Me.Text = v_oldFormText & " " & v_rowNo.ToString.Trim & " of " & v_rowCount.ToString.Trim & " proccessing .... "
                System.Windows.Forms.Application.DoEvents()
                System.Windows.Forms.Application.DoEvents()
            Next
            ' Sends the records left over after the last full batch of 15. With zero source rows,
            ' an empty string is executed.
            mdlDB.mysqlExec(v_batchQuery.ToString)
            v_batchQuery.Clear()
            System.Windows.Forms.Application.DoEvents()
            System.Windows.Forms.Application.DoEvents()
            System.Windows.Forms.Application.DoEvents()
            Call mdlDB.addLog(lstRes, "convertHealthOpinion ok ...")
        Catch ex As Exception
            Call mdlDB.addLog(lstRes, "convertHealthOpinion Err:" & ex.Message)
        End Try

        ' Restores the title on both success and failure paths.
        Me.Text = v_oldFormText
        System.Windows.Forms.Application.DoEvents()

    End Sub


    Private Sub btnAddPlanText2Section_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddPlanText2Section.Click
        addPlanText2Sec()
    End Sub


    ''' <summary>
    ''' Wraps the text of every section that has plan links in a yellow bordered div. The user is
    ''' asked whether to append the section's plan captions. Only sections reached by the inner
    ''' joins are updated. The stored sectiontext is read, so any markup from an earlier run ends up
    ''' inside the new div.
    ''' </summary>
    Private Sub addPlanText2Sec()
        '------------------ Set PWD
        mdlDB.v_mysqlDB = txtMySqlDB.Text
        mdlDB.v_mysqlPass = txtMySqlPass.Text
        mdlDB.v_mysqlServer = txtMySqlServer.Text
        mdlDB.v_mysqlUser = txtMySqlUser.Text
        Call setDBsSetting()

        ' The answer applies to every section in this run.
        Dim v_AddPlanNS As MsgBoxResult = MsgBox("آيا پلان در داخل متن مصوبات اضافه شود؟", MsgBoxStyle.YesNo, "نمايش پلان در ذيل مواد و تبصره ها؟")

        Dim v_oldFormText As String = MyBase.Text
        Dim v_rowCount As Integer = 0
        Dim v_rowNo As Integer = 0

        Try
            Call mdlDB.addLog(lstRes, "fetching plans  ...")
            ' Rows arrive grouped by section and ordered by plan ordno, so the captions are joined
            ' in plan order.
            Dim v_dt As DataTable = mdlDB.getmysqlDT("select distinct lp.f_lawapprovedsectionid,p.caption,s.sectiontext from lawapprovedplan lp inner join btplan p on p.id=lp.f_btplanid inner join lawapprovedsection s on s.id=lp.f_lawapprovedsectionid order by lp.f_lawapprovedsectionid,p.ordno ")
            v_rowCount = v_dt.Rows.Count

            Dim v_sec As Decimal = 0
            Dim v_planCap As String = ""
            Dim v_secText As String = ""
            Dim v_divOpenTag As String = "<div style=""border-style:solid;background-color:yellow"">"
            Call mdlDB.addLog(lstRes, "start add plantext 2 sectext .... ")

            For Each lwRow As DataRow In v_dt.Rows
                ' Consecutive rows of the same section add their caption with " || ". Example:
                ' captions A and B for section 10 become "A || B" in the written text.
                If v_sec = lwRow("f_lawapprovedsectionid") Then
                    v_planCap = v_planCap & " || " & lwRow("caption").ToString.Trim
                Else
                    ' A section is written when the next section id appears, the last one after the
                    ' loop. v_sec starts at 0, so no write happens before the first group.
                    If v_sec > 0 Then
                        If v_AddPlanNS = MsgBoxResult.Yes Then
                            mdlDB.mysqlExec("update lawapprovedsection set sectiontext='" & MySqlHelper.EscapeString(v_divOpenTag & v_secText & "<br/>(" & v_planCap.Trim & ")</div>") & "'  where id=" & v_sec.ToString.Trim)
                        Else
                            mdlDB.mysqlExec("update lawapprovedsection set sectiontext='" & MySqlHelper.EscapeString(v_divOpenTag & v_secText & "</div>") & "'  where id=" & v_sec.ToString.Trim)
                        End If
                    End If

                    v_planCap = lwRow("caption").ToString.Trim
                    v_secText = lwRow("sectiontext").ToString.Trim

                End If

                v_sec = lwRow("f_lawapprovedsectionid")
                v_rowNo = v_rowNo + 1
                Me.Text = v_oldFormText & " " & v_rowNo.ToString.Trim & " of " & v_rowCount.ToString.Trim & " proccessing .... "
                System.Windows.Forms.Application.DoEvents()
            Next
            ' Writes the final group, which no later section id triggers. It uses the same two
            ' text forms as the loop. Section ids must be above 0, or they are never written.
            If v_sec > 0 Then mdlDB.mysqlExec("update lawapprovedsection set sectiontext='" & MySqlHelper.EscapeString(v_divOpenTag & v_secText & IIf(v_AddPlanNS = MsgBoxResult.Yes, "<br/>(" & v_planCap.Trim & ")", "") & "</div>") & "'  where id=" & v_sec.ToString.Trim)
            Call mdlDB.addLog(lstRes, "plantext 2 sectext ok ...")
        Catch ex As Exception
            Call mdlDB.addLog(lstRes, "plantext 2 sectext Err:" & ex.Message)
        End Try

        Me.Text = v_oldFormText
        System.Windows.Forms.Application.DoEvents()
    End Sub


    ''' <summary>
    ''' Shows the wait cursor during the conversion, then a completion or error message, and
    ''' restores the default cursor either way.
    ''' </summary>
    Private Sub btnInternalApprovedConvert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInternalApprovedConvert.Click
        mdlDB.WaitCursor(Me)
        Try
            convertRailwayInternalApproved()
            mdlDB.showMSG("اتمام عمليات", "کانورت مقررات داخلي")
        Catch ex As Exception
            mdlDB.showErrorMSG(ex, "کانورت مقررات داخلي")
        End Try
        mdlDB.DefCursor(Me)
    End Sub


End Class
