' Converts law data from a SQLite source database into SQL Server tables and, optionally, an
' Android database, all started from the Start button. StartConvert copies the form's connection
' settings into shared mdlDB fields and drops any cached connections. It then runs either the
' Android export alone or the sequence of conversion steps chosen by checkboxes. Progress goes to
' lstRes and the form caption, and repeated Application.DoEvents calls keep the window responsive
' during the long single-threaded work. setHirerarchy builds comma-delimited ancestor paths for
' plan rows, and lawEffectiveConvert groups effective laws by the law they affect and inserts them
' in batches.
Imports System.Data.SqlClient
Imports System.IO.Compression
Imports System.Data.SQLite
Imports RenteFen.mdlDB
Imports System.Text
Partial Public Class frmConvertBedasht
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Clears the cached connections so that later helpers reopen them with the values just typed;
    ''' the SQLite source path and password change only when its radio button is checked, otherwise
    ''' the earlier values stay.
    ''' </summary>
    Private Sub setDBsSetting()
        mdlDB.v_mysqlPort = txtMySqlPort.Text
        ' Closes the old MySQL connection before the reference is dropped, so it does not stay
        ' open.
        If mdlDB.v_mysqlCnn IsNot Nothing Then mdlDB.v_mysqlCnn.Close()
        mdlDB.v_mysqlCnn = Nothing
        If rdoSQLite.Checked Then
            mdlDB.v_SQLiteNadadFilePath = txtSQLiteNahadDBFilePath.Text
            mdlDB.v_SQLiteNadadFilePass = txtSQLiteNadahPass.Text
            mdlDB.v_sqliteNahadCnn = Nothing
        End If
        mdlDB.v_androidDBFilePath = txtAndroidDBFilePath.Text
        mdlDB.v_androidCnn = Nothing
    End Sub

    Private Function checkValidConnections() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' The cursor is reset both in the Catch and after the Try, so it returns to default whether or
    ''' not a step throws; an exception stops all remaining steps and shows its message.
    ''' </summary>
    Private Sub StartConvert()
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Application.DoEvents()
        lstRes.Items.Clear()
        lstRes.Items.Add("start at " + Now.ToLongTimeString)
        Application.DoEvents()
        Try
            setDBsSetting()
            If checkValidConnections() Then
                ' A SQL source with Android checked runs only the Android export; every other
                ' combination runs the step sequence with a non-Oracle source.
                If rdoSQL.Checked AndAlso chkAndroid.Checked Then
                    SQL2AndroidDotic()
                Else
                    SQLiteOrOracle2SQLDotic(False)
                End If
            End If

        Catch ex As System.Exception
            Me.Cursor = Cursors.Default
            Application.DoEvents()
            Application.DoEvents()

            MsgBox(ex.Message, MsgBoxStyle.Critical, "خطا در کانورت")

        End Try
        Me.Cursor = Cursors.Default
        Application.DoEvents()
        Application.DoEvents()
    End Sub

    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click
        StartConvert()

    End Sub

    ''' <summary>
    ''' Levels run from 1 to 6 in order because each row reads its parent's hierarchy written in the
    ''' previous pass. Example: level-1 id 5 gets ",5,", and its level-2 child id 12 gets ",5,12,".
    ''' </summary>
    Private Sub setHirerarchy()

        Dim query1 As String = "select * from lwplan"

        Dim dt As DataTable
        Dim sqliteCn As SQLiteConnection = Nothing
        dt = getSQLiteNahadDT(query1, sqliteCn, "")

        ' Filtering the DefaultView lets the same loaded table be reused for each level without
        ' querying again.
        dt.DefaultView.RowFilter = "planlevel=1"
        Dim value1 As String
        Dim tran_An As SQLiteTransaction
        For Each drv As DataRowView In dt.DefaultView
            value1 = "," + drv!id.ToString.Trim + ","
            query1 = "update lwplan set hierarchy='" + value1 + "' where id=" + drv!id.ToString.Trim
            tran_An = Nothing
            SQLiteNahadExec(query1, tran_An, "")
        Next
        For I As Integer = 2 To 6
            dt.DefaultView.RowFilter = "planlevel=" + I.ToString.Trim
            For Each drv As DataRowView In dt.DefaultView
                value1 = ""
                ' coalesce returns ',' for a parent whose hierarchy is still null, so the child
                ' still gets ",id,".
                Dim query2 As String = "select coalesce(hierarchy,',')  from lwplan where id=" + drv!f_parentid.ToString.Trim
                sqliteCn = Nothing
                Dim dt_1 As DataTable = getSQLiteNahadDT(query2, sqliteCn, "")
                If dt_1.Rows.Count > 0 Then
                    value1 = sd(dt_1.Rows(0)(0).ToString).ToString.Trim
                    ' An empty result also falls back to ',' so the path keeps its leading comma.
                    If value1.Trim.Equals("") Then
                        value1 = ","
                    End If
                Else
                    ' When the parent is missing the code only beeps; value1 stays empty, so the
                    ' row gets "id," with no leading comma.
                    Beep()
                End If
                query1 = "update lwplan set hierarchy='" + value1 + drv!id.ToString.Trim + ",' where id=" + drv!id.ToString.Trim
                tran_An = Nothing
                SQLiteNahadExec(query1, tran_An, "")
            Next
        Next

        MsgBox("OK")
    End Sub

    Private Sub updateSQLiteNullDate()
        Text = "update null data , please wait... at " + Now.ToLongTimeString
        lstRes.Items.Add(Text)
        Application.DoEvents()
        updateSQLiteNahadNullDate()
        lstRes.Items.Add("update null data end in " + Now.ToLongTimeString)
    End Sub

    ''' <summary>
    ''' Each step runs only if its box is checked, in the fixed order shown; the null-date update
    ''' applies only to a non-Oracle source.
    ''' </summary>
    Private Sub SQLiteOrOracle2SQLDotic(ByVal a_isOracleSource As Boolean)
        If Not a_isOracleSource Then
            If chkNullDate.Checked Then
                updateSQLiteNullDate()
            End If
        End If
        If chkTopic.Checked Then
            lawTopicConvert(a_isOracleSource)
        End If
        If chkExecuter.Checked Then
            lawExecuterConvert(a_isOracleSource)
        End If
        If chkEffective.Checked Then
            lawEffectiveConvert(a_isOracleSource)
        End If
        If chkBody.Checked Then
            lawBodyConvert(a_isOracleSource)
        End If
        If chkLaws.Checked Then
            lawCaptionConvert(a_isOracleSource)
        End If
        If chkUpdate.Checked Then
            updateExecute()
        End If
        If chkOpinion.Checked Then
            SQLiteOrOracleNazar2SQL(a_isOracleSource)
        End If
        If chkLawOpinionMerg.Checked Then
            LawOpinionMerge(a_isOracleSource)
        End If

        ' Here the Android export needs both boxes checked.
        If chkAndroid.Checked AndAlso chkSQLServerAndAndroid.Checked Then
            SQL2AndroidDotic()
        End If
        If chkIsIndexCreate.Checked Then
            androidCreateIndex()
        End If

        Text = "End at " + Now.ToLongTimeString
        Application.DoEvents()
    End Sub

    Private Sub lawEffectiveConvert(ByVal a_isOracleSource As Boolean)
        lstRes.Items.Add("start effective at " + Now.ToLongTimeString)
        Text = "deleting old effective, please wait... "
        Application.DoEvents()
        ' Emptying the table first keeps a rerun from duplicating rows.
        SQLExec("truncate table approvedeffective")

        Dim l_effCap As String = ","
        Dim eff_id As String = ","

        Dim comm As Integer = 0
        Dim cur_effectedid As Decimal = 0
        Dim qCom As New StringBuilder("")
        Text = "Fetching effectives , please wait... "

        Application.DoEvents()
        Dim dt As DataTable = Nothing
        Dim dtCount As String
        Dim t_count As Integer
        Dim sqliteCn As SQLiteConnection
        If a_isOracleSource Then
        Else

            ' The union takes both change records and notes; each row gives an effective law's id
            ' and caption plus the id of the law it affects.
            Dim qs As String = "select l.id id,lc.F_LWLAWID_EFFECTED F_LWLAWID_EFFECTED ,l.caption caption from LWLAWCHANGE lc inner join lwlaw l on lc.F_LWLAWID_EFFECTIVE=l.id " _
            + " union select l.id,lc.f_lwlawid F_LWLAWID_EFFECTED,l.caption from lwlawnote lc inner join lwlaw l on lc.f_lwlawid_eff=l.id"
            sqliteCn = Nothing
            dt = getSQLiteNahadDT(qs, sqliteCn, "")
        End If
        dtCount = dt.Rows.Count.ToString.Trim
        ' Sorting by the affected law id puts all rows for one law next to each other, so each
        ' group is collected in a single pass.
        dt.DefaultView.Sort = "F_LWLAWID_EFFECTED"
        t_count = 0

        For Each drv As DataRowView In dt.DefaultView
            ' For the same affected law, the id and caption are added only once; searching for
            ' ",id," prevents partial matches such as 1 inside 12.
            If drv!F_LWLAWID_EFFECTED = cur_effectedid Then
                If InStr(eff_id, "," + drv("id").ToString.Trim + ",", CompareMethod.Text) = 0 Then
                    eff_id += drv("id").ToString.Trim + ","
                    l_effCap += getContentPersian(drv("caption").ToString.Trim) + ","
                End If
            Else
                ' On reaching a new law, the previous group is written out; at the start
                ' cur_effectedid is 0, so no empty group is written.
                If Not l_effCap.Equals(",") AndAlso cur_effectedid > 0 Then

                    Try
                        t_count += 1
                        qCom = qCom.Append("insert into approvedeffective (F_LWLawID,effectiveid,effectivecap) values (" + cur_effectedid.ToString.Trim + ",'" + eff_id + "','" + l_effCap.Replace("'", "''") + "') ; ")
                        ' Every 1000 groups the collected statements are sent as one batch and the
                        ' builder is cleared. Example: 2500 groups give batches at 1000 and 2000,
                        ' and the last 500 are sent at the end.
                        If t_count Mod 1000 = 0 Then
                            executeAscSQL(qCom.ToString).Text = Text
                            qCom.Clear()
                            Application.DoEvents()
                            Application.DoEvents()
                            Application.DoEvents()
                        End If

                    Catch ex As Exception
                        Beep()

                    End Try
                End If
                ' Starts the new group with comma-delimited lists so the duplicate check works for
                ' its first id.
                eff_id = "," + drv("id").ToString.Trim + ","
                l_effCap = "," + getContentPersian(drv("caption").ToString.Trim) + ","
            End If
            cur_effectedid = drv("F_LWLAWID_EFFECTED")

            comm += 1

            Text = "effective counter:" + comm.ToString.Trim + " from " + dtCount
            Application.DoEvents()
        Next
        ' The last group never reaches the Else branch, so it is added here.
        If Not l_effCap.Equals(",") AndAlso cur_effectedid > 0 Then
            t_count += 1
            qCom = qCom.Append("insert into approvedeffective (F_LWLawID,effectiveid,effectivecap) values (" + cur_effectedid.ToString.Trim + ",'" + eff_id + "','" + l_effCap.Replace("'", "''") + "') ; ")
        End If

        ' Sends the statements still pending and shows the total group count in the title.
        executeAscSQL(qCom.ToString).Text = Text + " Effecive Count:" + t_count.ToString.Trim
        qCom.Clear()
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
    End Sub

End Class
