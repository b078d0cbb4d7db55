' Copies a local SQLite database into SQL Server in two stages. replicateStructure reads table
' definitions from sqlite_master, rewrites each CREATE TABLE statement into SQL Server types,
' recreates the table and returns a comma list of the tables it handled. ConvertTablesData takes
' such a list, building it through replicateStructure when none is passed, and copies each table's
' rows as batched INSERT or UPDATE statements. Both methods show progress by rewriting the title
' of g_mdiForm and calling Application.DoEvents, and restore the saved title when they finish.
' alterTables adds primary keys that the rewritten CREATE statements drop.
Imports System.Data.SQLite
Imports System.Text
Imports System.Drawing
Imports System.Data.OleDb

Public Class NORVEVIANahadLawBrowser2SQL


    ''' <summary>
    ''' Returns a comma-terminated list such as "lwsection,lwplan,". Without schema replication it
    ''' only lists the non-excluded tables. With it, it drops and recreates each non-excluded table
    ''' on SQL Server and lists those tables.
    ''' </summary>
    Public Function replicateStructure(ByVal a_isReplicateSchema As Boolean, Optional ByVal a_tblName As String = "") As String
        Dim ret As String = ""

        Dim C_main As String = g_mdiForm.Text
        Dim tblSource As DataTable = Nothing

        ' An empty name selects every table. Otherwise the name goes to LIKE, so % and _ act as
        ' wildcards, and single quotes are doubled to keep the literal intact.
        If a_tblName.Trim.Equals("") Then
            tblSource = getSQLiteNahadDTLocal("SELECT name " & IIf(a_isReplicateSchema = True, ",sql", "") & "  FROM sqlite_master where type='table'")
        Else
            tblSource = getSQLiteNahadDTLocal("SELECT name " & IIf(a_isReplicateSchema = True, ",sql", "") & "  FROM sqlite_master where type='table' and name like '" & Replace(a_tblName.Trim, "'", "''") & "'")
        End If

        ' Names are wrapped in commas so Contains matches whole names only: ",Book," matches Book
        ' but not BookItems. The match is case-sensitive.
        Dim C_tblsExcluded As String = ",sqlite_sequence,BaseData,Book,BookItems,cmbasket,cmbasketitem,Format_Style,Help,lwLogTables,LWUpdate,Options,Query,"
        Dim strSQL As String = ""

        For Each rw As DataRow In tblSource.Rows
            g_mdiForm.Text = rw("name").ToString.Trim & " ....."
            Application.DoEvents()

            ' In list-only mode the sql column was not selected, so only the name is used here.
            If Not a_isReplicateSchema AndAlso Not C_tblsExcluded.Contains("," & rw("name").ToString.Trim & ",") Then
                ret &= rw("name").ToString.Trim & ","
            End If

            If a_isReplicateSchema Then
                '1. create same structure on SQL Server
                strSQL = rw("sql")

                ' Replace compares case-sensitively by default, so these rewrites only hit the
                ' exact spellings shown.
                strSQL = Replace(strSQL, "`", "")
                strSQL = Replace(strSQL, " Decimal ", " Decimal(18,0) ")
                ' The round trip turns both spellings into NVARCHAR without producing NNVARCHAR:
                ' "NVARCHAR(50)" becomes "VARCHAR(50)" and then "NVARCHAR(50)", while
                ' "VARCHAR(10)" becomes "NVARCHAR(10)".
                strSQL = Replace(Replace(strSQL, "NVARCHAR", "VARCHAR"), "VARCHAR", "NVARCHAR")
                strSQL = Replace(strSQL, "Int32", "Integer")
                strSQL = Replace(strSQL, " Text", " NVARCHAR(max) ")
                strSQL = Replace(strSQL, "Int64", " BigInt ")
                strSQL = Replace(strSQL, "Int16", " smallint ")
                strSQL = Replace(strSQL, "Blob", " image ")
                ' The key and autoincrement are stripped, so recreated tables have no primary key
                ' or identity. alterTables restores keys for a fixed set of tables.
                strSQL = Replace(strSQL, "NOT NULL PRIMARY KEY AUTOINCREMENT", "  NOT NULL ")
                ' This must follow the VARCHAR rewrite, which is what turns VARCHAR(8000) into
                ' NVARCHAR(8000).
                strSQL = Replace(strSQL, "NVARCHAR(8000)", "NVARCHAR(MAX)")

                If Not C_tblsExcluded.Contains("," & rw("name").ToString.Trim & ",") Then
                    Try
                        ' Only non-excluded tables are dropped. A missing table's error is swallowed.
                        SQLExec("DROP TABLE " & rw("name").ToString.Trim)
                    Catch ex As Exception
                    End Try

                    SQLExec(strSQL)
                    ret &= rw("name").ToString.Trim & ","
                End If

                g_mdiForm.Text = rw("name").ToString.Trim & " OK! "
                Application.DoEvents()
            End If
        Next

        g_mdiForm.Text = C_main
        Application.DoEvents()

        Return ret
    End Function

    ''' <summary>
    ''' a_isReplicateSchema only matters when no table list is passed, because it is then forwarded
    ''' to replicateStructure. Errors are collected per table and shown together at the end.
    ''' </summary>
    Public Sub ConvertTablesData(ByVal a_isReplicateSchema As Boolean, Optional ByVal a_tbls As String = "")
        Dim sTblsNew As String = ""

        If a_tbls.Trim.Equals("") Then
            sTblsNew = replicateStructure(a_isReplicateSchema)
            a_tbls = sTblsNew
        End If

        Dim sbErrs As New System.Text.StringBuilder("")

        Dim tableNames() As String = Split(a_tbls, ",")

        Dim C_main As String = g_mdiForm.Text
        For Each strTbl As String In tableNames
            ' The list from replicateStructure ends with a comma, so Split yields a trailing empty
            ' entry that is skipped here.
            If strTbl.Trim.Equals("") Then Continue For

            Try
                g_mdiForm.Text = " در حال دريافت اطلاعات از اس کيو ال لايت  جدول: " & strTbl.Trim
                Application.DoEvents()

                Dim rdrS As DataTable = Nothing

                Dim l_lpsl As Integer = 1 'ياک سري انجام شود
                Dim l_lpsc As Integer = 1 'ياک سري 
                Dim srcRowCount As Long = -1
                ' The whole target table is loaded. Its columns decide which fields are written,
                ' and its rows decide between insert and update.
                Dim dTblA As DataTable = getSQLDT("select * from " & strTbl.Trim)
                Dim C_keyCol As String = "ID"
                ' The key is ID, else wordid, else law_id. With none of these it stays "ID".
                If Not dTblA.Columns.Contains("ID") Then
                    If dTblA.Columns.Contains("wordid") Then
                        C_keyCol = "wordid"
                    ElseIf dTblA.Columns.Contains("law_id") Then
                        C_keyCol = "law_id"
                    End If
                End If
                ' Sorting on the key is what lets DefaultView.Find below search by key value.
                dTblA.DefaultView.Sort = C_keyCol

                Dim maxIDCurAut As Decimal = 0
                ' Any source key above the target's current maximum must be new, so it skips the
                ' Find lookup.
                maxIDCurAut = getSQLDT("select isnull(max(" & C_keyCol & "),0) from " & strTbl.Trim).Rows(0)(0)
                ' If the whole source table does not fit in memory, the copy switches to six
                ' passes and only the row count is read up front.
                Try
                    rdrS = getSQLiteNahadDTLocal("select * from " & strTbl.Trim)
                    srcRowCount = rdrS.Rows.Count
                Catch ex As OutOfMemoryException
                    l_lpsc = 6
                    srcRowCount = getSQLiteNahadDTLocal("select ifnull(count(*),0) from " & strTbl.Trim).Rows(0)(0)
                End Try

                Dim batchRowCount As Long = 0
                Dim rowsWritten As Long = 0

                Dim C_idLastPrevLp As Decimal = 0

                ' l_lpsl starts at 1 and is incremented before the read, so a single pass runs
                ' once on the table already loaded. With six passes, iterations 1–4 read chunks of
                ' Int(count/6) rows above the last key seen. Iteration 5 reads everything
                ' remaining, and iteration 6 starts after the last key. For example, 1200 rows
                ' give four chunks of 200 and then 400.
                While l_lpsl <= l_lpsc
                    Dim strQ As New System.Text.StringBuilder("")
                    strQ.Append(" Begin Transaction " & vbCrLf)

                    l_lpsl = l_lpsl + 1

                    ' read new data

                    If l_lpsc = 1 Then
                    ElseIf l_lpsc = l_lpsl Then
                        rdrS = getSQLiteNahadDTLocal("select * from " & strTbl.Trim & " where " & C_keyCol & ">" & C_idLastPrevLp.ToString.Trim & " order by " & C_keyCol & " ")
                    Else
                        rdrS = getSQLiteNahadDTLocal("select * from " & strTbl.Trim & " where " & C_keyCol & ">" & C_idLastPrevLp.ToString.Trim & " order by " & C_keyCol & " limit " & Str(Int(srcRowCount / l_lpsc)).Trim)
                    End If

                    '--- write new Data

                    Dim iCounter As Integer = 0
                    For Each rw As DataRow In rdrS.Rows
                        iCounter = iCounter + 1

                        Dim isInsert As Boolean = False

                        ' Example: with a target maximum of 100, key 150 is inserted. Key 42 is
                        ' updated if Find locates it and inserted otherwise.
                        If rw(C_keyCol) > maxIDCurAut Then
                            isInsert = True
                        Else
                            If dTblA.DefaultView.Find(rw(C_keyCol)) < 0 Then
                                isInsert = True
                            End If
                        End If

                        ' In chunked mode the last key of each row is remembered so the next
                        ' chunk's WHERE clause resumes after it. The rows arrive ordered by key.
                        If l_lpsc > 1 Then
                            If rdrS.Columns.Contains("ID") Then
                                C_idLastPrevLp = rw("ID")
                            ElseIf rdrS.Columns.Contains("wordid") Then
                                C_idLastPrevLp = rw("wordid")
                            ElseIf rdrS.Columns.Contains("law_id") Then
                                C_idLastPrevLp = rw("Law_ID")
                            Else
                                MsgBox("فيلد شناسه در جدول وجود ندارد؟!!", MsgBoxStyle.Critical, "p_lastId = p_r(ID) Err")
                            End If
                        End If

                        ' prepare sql write Statement
                        Dim strFields As String = ""
                        Dim strVals As String = ""
                        For Each dCol As DataColumn In dTblA.Columns
                            ' For lwsection, seclen is not copied. It is computed as the trimmed
                            ' length of sectiontext, so the source need not have that column.
                            If strTbl.ToLower.Trim.Equals("lwsection") AndAlso dCol.ColumnName.ToLower.Trim.Equals("seclen") Then
                                If strFields.Trim.Equals("") Then
                                    If isInsert Then
                                        strFields = "seclen"
                                        strVals = sd(rw("sectiontext")).ToString.Trim.Length.ToString.Trim
                                    Else
                                        strFields = " seclen=" & sd(rw("sectiontext")).ToString.Trim.Length.ToString.Trim
                                    End If
                                Else
                                    If isInsert Then
                                        strFields &= ",seclen"
                                        strVals &= "," & sd(rw("sectiontext")).ToString.Trim.Length.ToString.Trim
                                    Else
                                        strFields &= ",seclen=" & sd(rw("sectiontext")).ToString.Trim.Length.ToString.Trim
                                    End If
                                End If

                            Else
                                If Not rdrS.Columns.Contains(dCol.ColumnName) Then
                                    ' iCounter resets on every pass, so a missing source column is
                                    ' reported once per pass, not once per row.
                                    If iCounter = 1 Then
                                        MsgBox(dCol.ColumnName & " dose not in belong SOURCE table ", MsgBoxStyle.Critical, "ignore this field")
                                    End If
                                Else
                                    Dim strVal As String = sd(rw(dCol.ColumnName)).ToString.Trim
                                    Dim type1 As String = dCol.DataType.Name.ToLower.Trim
                                    ' Text types are quoted with single quotes doubled. Other
                                    ' types are inlined in invariant form, dates quoted, and an
                                    ' empty value becomes null.
                                    If type1.Equals("string") OrElse type1.Equals("ntext") OrElse type1.Equals("text") OrElse type1.Equals("nvarchar") OrElse type1.Equals("varchar") OrElse type1.Equals("char") Then
                                        strVal = "'" & getPersianAlphabetic(MReplace(strVal, "'", "''")) & "'"
                                    Else
                                        If strVal.Trim.Equals("") Then
                                            strVal = "null"
                                        ElseIf type1.Equals("datetime") Then
                                            ' The ISO-style pattern with invariant culture gives a
                                            ' literal that does not depend on the client's date
                                            ' settings.
                                            strVal = "'" & CDate(rw(dCol.ColumnName)).ToString("yyyy-MM-dd'T'HH:mm:ss.fff", System.Globalization.CultureInfo.InvariantCulture) & "'"
                                        ElseIf type1.Equals("boolean") Then
                                            strVal = If(CBool(rw(dCol.ColumnName)), "1", "0")
                                        Else
                                            ' Invariant culture keeps the decimal separator a
                                            ' period, for example 3.5 rather than 3,5.
                                            strVal = Convert.ToString(rw(dCol.ColumnName), System.Globalization.CultureInfo.InvariantCulture).Trim
                                        End If
                                    End If

                                    ' An empty strFields marks the first column, which gets no
                                    ' leading comma. In an update a skipped id column leaves it
                                    ' empty, so the next column is treated as the first.
                                    If strFields.Trim.Equals("") Then
                                        If isInsert Then
                                            strFields = "[" & dCol.ColumnName & "]"
                                            strVals = strVal
                                        Else
                                            ' Updates never set a column named id, since that is
                                            ' the row's identity. Other key columns such as wordid
                                            ' are still written.
                                            If Not dCol.ColumnName.ToLower.Trim.Equals("id") Then
                                                strFields = " [" & dCol.ColumnName & "] =" & strVal
                                            End If
                                        End If
                                    Else
                                        If isInsert Then
                                            strFields &= ",[" & dCol.ColumnName & "]"
                                            strVals &= "," & strVal
                                        Else
                                            If Not dCol.ColumnName.ToLower.Trim.Equals("id") Then
                                                strFields &= ",[" & dCol.ColumnName & "] =" & strVal
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        Next

                        If isInsert Then
                            strQ.Append(" INSERT INTO " & strTbl & " (" & strFields & ")  VALUES (" & strVals & ") " & vbCrLf)
                        Else
                            ' The key value is inlined unquoted, so the match relies on the key
                            ' being numeric.
                            strQ.Append(" UPDATE " & strTbl & " set " & strFields & " WHERE " & C_keyCol & "=" & rw(C_keyCol).ToString.Trim & " " & vbCrLf)
                        End If

                        batchRowCount += 1
                        rowsWritten += 1
                        g_mdiForm.Text = " تعداد " & rowsWritten.ToString.Trim & " از " & srcRowCount.ToString.Trim & " جدول: " & strTbl.Trim
                        Application.DoEvents()
                        ' Every 500 statements the batch is closed with Commit and sent as one
                        ' command. IDENTITY_INSERT is switched on around it so explicit key values
                        ' can be inserted, and its failure is ignored on tables without an
                        ' identity column. A new transaction is then opened for the next batch.
                        If batchRowCount = 500 Then

                            g_mdiForm.Text = " تعداد " & rowsWritten.ToString.Trim & " از " & srcRowCount.ToString.Trim & " در حال ثبت در بانک اطلاعاتي اس کيو ال....  جدول: " & strTbl.Trim
                            Application.DoEvents()

                            strQ.Append(" Commit Transaction " & vbCrLf)

                            SQLExecIgnoreErr(" SET IDENTITY_INSERT " & strTbl.Trim & " ON ")
                            SQLExec(strQ.ToString)
                            SQLExecIgnoreErr(" SET IDENTITY_INSERT " & strTbl.Trim & " OFF ")

                            strQ.Clear()
                            Application.DoEvents()

                            strQ.Append(" Begin Transaction " & vbCrLf)
                            batchRowCount = 0
                        End If

                    Next

                    ' After each flush batchRowCount is back to 0, so the statements left in this
                    ' pass are always sent here as one more transaction.
                    If batchRowCount <> 500 Then

                        g_mdiForm.Text = " تعداد " & rowsWritten.ToString.Trim & " از " & srcRowCount.ToString.Trim & " در حال ثبت در بانک اطلاعاتي اس کيو ال....  جدول: " & strTbl.Trim
                        strQ.Append(" Commit Transaction " & vbCrLf)
                        SQLExecIgnoreErr(" SET IDENTITY_INSERT " & strTbl.Trim & " ON ")
                        SQLExec(strQ.ToString)
                        SQLExecIgnoreErr(" SET IDENTITY_INSERT " & strTbl.Trim & " OFF ")

                        strQ.Clear()
                        Application.DoEvents()
                    End If
                End While

                g_mdiForm.Text = " تعداد " & rowsWritten.ToString.Trim & " از " & srcRowCount.ToString.Trim & " خاتمه عمليات  جدول: " & strTbl.Trim

            Catch ex As Exception
                ' Any failure abandons only the current table, and batches already committed stay
                ' in place. The message is cut to 100 characters, and the loop moves on to the
                ' next table.
                sbErrs.Append(strTbl & " Err: " & Left(ex.Message, 100) & vbCrLf)
            End Try

        Next

        MsgBox("اتمام عمليات انتقال اطلاعات " & vbCrLf & "----------------" & vbCrLf & sbErrs.ToString, MsgBoxStyle.Information, "خاتمه انتقال اطلاعات به SQL")
        g_mdiForm.Text = C_main
        Application.DoEvents()
    End Sub


    ''' <summary>
    ''' Runs a statement and discards any error. Used where failure is expected for some tables,
    ''' such as switching IDENTITY_INSERT or re-adding an existing key.
    ''' </summary>
    Private Sub SQLExecIgnoreErr(ByVal a_q As String)
        Try
            SQLExec(a_q)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Makes each key column NOT NULL before adding the primary key, because SQL Server requires
    ''' non-nullable key columns. Each statement runs on its own, so one failure does not stop the
    ''' rest.
    ''' </summary>
    Private Sub alterTables()
        Try

            SQLExecIgnoreErr("alter table lwlawplan alter column id bigint  Not null")
            SQLExecIgnoreErr("ALTER TABLE lwlawplan   ADD PRIMARY KEY (id)")

            SQLExecIgnoreErr("alter table lwfav alter column id int Not null")
            SQLExecIgnoreErr("ALTER TABLE lwfav   ADD PRIMARY KEY (id)")

            SQLExecIgnoreErr("alter table lwfavitems alter column id int  Not null")
            SQLExecIgnoreErr("ALTER TABLE lwfavitems   ADD PRIMARY KEY (id)")

            SQLExecIgnoreErr("alter table lwplan alter column id int  Not null")
            SQLExecIgnoreErr("ALTER TABLE lwplan   ADD PRIMARY KEY (id)")

            SQLExecIgnoreErr("alter table lwsectionedited alter column id bigint  Not null")
            SQLExecIgnoreErr("ALTER TABLE lwsectionedited   ADD PRIMARY KEY (id)")

            SQLExecIgnoreErr("alter table MMKeyword alter column id int  Not null")
            SQLExecIgnoreErr("ALTER TABLE MMKeyword   ADD PRIMARY KEY (id)")

            SQLExecIgnoreErr("alter table MMKeywordProccessd alter column wordid int  Not null")
            SQLExecIgnoreErr("ALTER TABLE MMKeywordProccessd   ADD PRIMARY KEY (wordid)")

            SQLExecIgnoreErr("alter table MMKeywordProccessdApproved alter column wordid int  Not null")
            SQLExecIgnoreErr("ALTER TABLE MMKeywordProccessdApproved   ADD PRIMARY KEY (wordid)")

            SQLExecIgnoreErr("alter table WordBlackList alter column id int  Not null")
            SQLExecIgnoreErr("ALTER TABLE WordBlackList   ADD PRIMARY KEY (id)")

        Catch ex As Exception

        End Try
    End Sub
End Class
