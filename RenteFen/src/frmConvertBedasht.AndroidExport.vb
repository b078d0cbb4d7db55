' Copies data into the Android SQLite database in three stages. First, topic rows from lwplan go
' into mmtopic. Second, approved rows go into approved. Third, approvedsec rows whose parent is
' among the exported approved rows go into approvedsec. Each stage empties its target table and
' refills it, and the last two also store the highest stm stamp in aipebookset and MMTableStamp. A
' failing stage shows a message and skips every later stage. The file also fills blank lwapprover
' approval dates and wires the form's path controls and saved settings.
Imports System.Data.SQLite
Imports System.IO
Imports System.Text
Partial Public Class frmConvertBedasht
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the three stages in a fixed order. Progress goes to the form caption and lstRes, and
    ''' Application.DoEvents keeps the window repainting during the long loops. The shared
    ''' connection field and the path field are reset from the textbox before the first
    ''' getAndroidCnn call.
    ''' </summary>
    Private Sub SQL2AndroidDotic()
        v_androidCnn = Nothing
        v_androidDBFilePath = txtAndroidDBFilePath.Text
        Me.Text = "Starting sql2android , please wait... at " & Now.ToLongTimeString()
        lstRes.Items.Add(Me.Text)
        Me.Text = "Starting sending plan(topic) 2 mobile , please wait... at " & Now.ToLongTimeString()
        lstRes.Items.Add(Me.Text)
        ' Only plans whose hierarchy starts with ",758," are taken. They are inserted level by
        ' level, and by ordno within a level.
        Dim tmpCmd As String = "select * from lwplan where hierarchy like ',758,%' order by planlevel,ordno"
        Dim dt As DataTable = getSQLiteNahadDT(tmpCmd, Nothing, "")
        Dim cnn As SQLiteConnection = getAndroidCnn()
        Dim MyCmd As New SQLiteCommand("") With {.CommandType = CommandType.Text}
        Dim trn As SQLiteTransaction = cnn.BeginTransaction()
        With MyCmd
            .CommandType = CommandType.Text
            .Connection = cnn
            .Transaction = trn
        End With
        Dim mesg = ""
        Try
            ' The old topic rows are deleted inside the same transaction as the inserts.
            MyCmd.CommandText = "delete from mmtopic"
            MyCmd.ExecuteNonQuery()

            For Each r As DataRow In dt.Rows
                ' mesg names the row being written, so that if a later statement fails, the
                ' message box shows which caption and id caused it.
                mesg = r("caption") & " id:" & r("id").ToString().Trim()
                MyCmd.Parameters.Clear()
                MyCmd.Parameters.AddWithValue("@caption", r("caption") & "")
                ' Commas in hierarchy become dots, so ",758,12," is stored as ".758.12.".
                MyCmd.Parameters.AddWithValue("@hierarchy", Replace(r("hierarchy"), ",", "."))
                ' A null ordno is written as 0. The id, planlevel and ordno values are placed into
                ' the SQL text, while caption and hierarchy go in as parameters.
                If IsDBNull(r("ordno")) Then
                    MyCmd.CommandText = "insert into mmtopic (id,caption,hierarchy,fehrestlevel,ordno) values(" & r("id") & ",@caption,@hierarchy," & r("planlevel") & ",0)"
                Else
                    MyCmd.CommandText = "insert into mmtopic (id,caption,hierarchy,fehrestlevel,ordno) values(" & r("id") & ",@caption,@hierarchy," & r("planlevel") & "," & r("ordno") & ")"
                End If
                MyCmd.ExecuteNonQuery()
            Next
            trn.Commit()
        Catch ex As Exception
            ' Any failure undoes both the topic delete and all inserts, and the approved and
            ' approvedsec stages do not run.
            trn.Rollback()
            MsgBox(mesg, MsgBoxStyle.Critical)
            Exit Sub
        End Try
        trn = Nothing
        Me.Text = "deleting approved old data , please wait... at " & Now.ToLongTimeString()
        lstRes.Items.Add(Me.Text)
        Application.DoEvents()
        Application.DoEvents()
        ' Unlike the topic delete, this delete is not undone if the inserts below roll back.
        androidExec("delete from approved")
        ' cntr counts inserted rows and drives the batch commits. It is reset to 0 before the
        ' approvedsec stage.
        Dim cntr As Integer = 0
        Me.Text = "fetching data from sql , please wait... at " & Now.ToLongTimeString()
        lstRes.Items.Add(Me.Text)
        Application.DoEvents()
        ' Fetches only approved rows that have at least one approvedsec row with non-blank
        ' plancaps, ordered by rowno.
        Dim dt2 As DataTable = getSQLDT("select * from approved WHERE originid IN (SELECT f_approvedid FROM approvedsec WHERE ltrim(rtrim(isnull(plancaps,'')))<>'') order by rowno asc")
        Dim trn2 As SQLiteTransaction = Nothing
        Try
            Dim cnn2 As SQLiteConnection = getAndroidCnn()
            Dim MyCmd2 As New SQLiteCommand("") With {.CommandType = CommandType.Text}
            trn2 = cnn2.BeginTransaction()
            With MyCmd2
                .CommandType = CommandType.Text
                .Connection = cnn2
                .Transaction = trn2
            End With
            For Each r As DataRow In dt2.Rows
                cntr += 1
                MyCmd2.Parameters.Clear()
                ' Title is the only column passed through encrypt before it is stored.
                MyCmd2.Parameters.AddWithValue("@title", encrypt(r("title")))
                MyCmd2.Parameters.AddWithValue("@rulegrouptitle", r("rulegrouptitle") & "")
                MyCmd2.Parameters.AddWithValue("@approvaldate", r("approvaldate") & "")
                MyCmd2.Parameters.AddWithValue("@executerid", r("executerid") & "")
                MyCmd2.Parameters.AddWithValue("@executercap", r("executercap") & "")
                MyCmd2.Parameters.AddWithValue("@topicid", r("topicid") & "")
                MyCmd2.Parameters.AddWithValue("@topiccap", r("topiccap") & "")
                MyCmd2.Parameters.AddWithValue("@effectivecap", r("effectivecap") & "")
                MyCmd2.Parameters.AddWithValue("@effectiveid", r("effectiveid") & "")
                MyCmd2.Parameters.AddWithValue("@statuscap", r("statuscap") & "")
                ' Each boolean flag becomes 1 or 0 through IIf. The id, rowno, rulegroup, appyear
                ' and originid values are concatenated as text, and the remaining columns are
                ' parameters.
                MyCmd2.CommandText = "INSERT INTO approved (id,title,rowno,rulegroup,rulegrouptitle,approvaldate,appyear,executerid,executercap,topicid,topiccap,islaw,ISREGULATION,ISCORRECTIONLETTER,ISOPINION,ISCONGRESS,effectivecap,effectiveid,statuscap,originid) " &
                    "VALUES(" & r("id").ToString().Trim() & ",@title," & r("rowno").ToString().Trim() & "," & r("rulegroup") & ",@rulegrouptitle,@approvaldate," & r("appyear") & ",@executerid,@executercap,@topicid,@topiccap," & IIf(r("islaw"), "1", "0") & "," & IIf(r("ISREGULATION"), "1", "0") & "," & IIf(r("ISCORRECTIONLETTER"), "1", "0") & "," & IIf(r("ISOPINION"), "1", "0") & "," & IIf(r("ISCONGRESS"), "1", "0") & ",@effectivecap,@effectiveid,@statuscap," & r("originid") & " ) "
                MyCmd2.ExecuteNonQuery()
                ' Commits every 50000 rows and starts a new transaction, rebinding the command to
                ' it. With 120000 rows, commits happen after rows 50000 and 100000, and the last
                ' 20000 are committed together with the stamp update. If a later row fails, only
                ' the open batch is rolled back, and the earlier batches stay.
                If cntr Mod 50000 = 0 Then
                    trn2.Commit()
                    trn2 = cnn2.BeginTransaction()
                    With MyCmd2
                        .CommandType = CommandType.Text
                        .Connection = cnn2
                        .Transaction = trn2
                    End With
                End If
                Me.Text = "SQL2Android count : " & cntr.ToString().Trim()
                Application.DoEvents()
            Next
            ' The stamp is the largest stm over the whole SQL approved table, not only over the
            ' rows exported above.
            Dim maxStm As Decimal = getSQLDT("select max(cast(stm as bigint)) from approved ").Rows(0)(0)
            MyCmd2.Parameters.Clear()
            ' The approved stamp is kept as text in aipebookset row 201, inside the same
            ' transaction as the final batch.
            MyCmd2.CommandText = "update aipebookset set convalue='" & maxStm.ToString().Trim() & "' where id=201" 'updating max stamp in android db
            MyCmd2.ExecuteNonQuery()

            ' Commits the final batch and the stamp together.
            If trn2 IsNot Nothing Then trn2.Commit()

            lstRes.Items.Add("updating last timestamp .... at " & Now.ToLongTimeString())
            ' The SQL-side record of the last sent stamp is written only after the Android commit
            ' has succeeded.
            SQLExec("update MMTableStamp set LastStampSent=" & maxStm.ToString().Trim() & " where TableName='approved'")

            lstRes.Items.Add("end update last timestamp at " & Now.ToLongTimeString())
        Catch ex As Exception
            If trn2 IsNot Nothing Then
                trn2.Rollback()
            End If
            lstRes.Items.Add("error : " & ex.Message & " " & Now.ToLongTimeString())
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        End Try
        ' The error path above exits the method, so this point is reached only when approved was
        ' fully written.
        trn2 = Nothing

        '------------------ Sec Data
        Me.Text = "deleting approvedsec old data , please wait... at " & Now.ToLongTimeString()
        lstRes.Items.Add(Me.Text)
        Application.DoEvents()
        Application.DoEvents()
        ' Like the approved delete, this runs outside the transaction that follows.
        androidExec("delete from approvedsec")
        cntr = 0
        Me.Text = "fetching data from sql , please wait... at " & Now.ToLongTimeString()
        lstRes.Items.Add(Me.Text)
        Application.DoEvents()
        ' Reuses the approved filter from the earlier stage, so only sections belonging to
        ' exported approved rows are copied, ordered by id.
        Dim dt3 As DataTable = getSQLDT("select * from approvedsec where f_approvedid in (SELECT originid FROM approved WHERE originid IN (SELECT f_approvedid FROM approvedsec WHERE ltrim(rtrim(isnull(plancaps,'')))<>'')) order by id asc")
        Dim cnn3 As SQLiteConnection = getAndroidCnn()
        Dim trn3 As SQLiteTransaction = Nothing
        Try
            Dim MyCmd3 As New SQLiteCommand("") With {.CommandType = CommandType.Text}
            trn3 = cnn3.BeginTransaction()
            With MyCmd3
                .CommandType = CommandType.Text
                .Connection = cnn3
                .Transaction = trn3
            End With
            For Each r As DataRow In dt3.Rows
                cntr += 1
                MyCmd3.Parameters.Clear()
                MyCmd3.Parameters.AddWithValue("@sectext", r("sectext") & "")
                MyCmd3.Parameters.AddWithValue("@planids", r("planids") & "")
                MyCmd3.Parameters.AddWithValue("@plancaps", r("plancaps") & "")
                MyCmd3.Parameters.AddWithValue("@effectiveids", r("effectiveids") & "")
                MyCmd3.Parameters.AddWithValue("@effectivecaps", r("effectivecaps") & "")
                MyCmd3.Parameters.AddWithValue("@notetext", r("notetext") & "")
                ' id, f_approvedid, textordno and originid are concatenated as text, and the text
                ' columns go in as parameters.
                MyCmd3.CommandText = "INSERT INTO approvedsec (id,f_approvedid,sectext,textordno,planids,plancaps,effectiveids,effectivecaps,notetext,originid) " &
                    "VALUES(" & r("id").ToString().Trim() & "," & r("f_approvedid").ToString().Trim() & ",@sectext," & r("textordno").ToString().Trim() & ",@planids,@plancaps,@effectiveids,@effectivecaps,@notetext," & r("originid") & ") "
                MyCmd3.ExecuteNonQuery()
                ' Same 50000-row batching as the approved stage. A failure rolls back only the
                ' open batch.
                If cntr Mod 50000 = 0 Then
                    trn3.Commit()
                    trn3 = cnn3.BeginTransaction()
                    With MyCmd3
                        .CommandType = CommandType.Text
                        .Connection = cnn3
                        .Transaction = trn3
                    End With
                End If
                Me.Text = "SQL2Android count od Sec : " & cntr.ToString().Trim()
                Application.DoEvents()
            Next
            Dim maxStm As Decimal = getSQLDT("select max(cast(stm as bigint)) from approvedsec ").Rows(0)(0)
            MyCmd3.Parameters.Clear()
            ' Row 202 of aipebookset holds the approvedsec stamp, next to row 201 for approved.
            MyCmd3.CommandText = "update aipebookset set convalue='" & maxStm.ToString().Trim() & "' where id=202" 'updating max stamp in android db
            MyCmd3.ExecuteNonQuery()
            If trn3 IsNot Nothing Then
                trn3.Commit()
            End If
            lstRes.Items.Add("updating last SEC timestamp .... at " & Now.ToLongTimeString())
            ' As with approved, the SQL-side stamp is recorded only after the Android commit.
            SQLExec("update MMTableStamp set LastStampSent=" & maxStm.ToString().Trim() & " where TableName='approvedsec'")
            lstRes.Items.Add("end update last SEC timestamp at " & Now.ToLongTimeString())
        Catch ex As Exception
            If trn3 IsNot Nothing Then
                trn3.Rollback()
            End If
            lstRes.Items.Add("error2 : " & ex.Message & " " & Now.ToLongTimeString())
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        End Try
        Try
            ' VACUUM rebuilds the SQLite file after the large deletes. If it throws, a second
            ' statement is tried, and any error from that attempt is ignored.
            androidExec("VACUUM ;")
        Catch ex As Exception
            Try
                androidExec(" PRAGMA VACUUM ;")
            Catch ex1 As Exception

            End Try
        End Try
        ' At this point cntr holds the approvedsec row count only.
        Me.Text = "SQL2Android count : " & cntr.ToString().Trim() & " Completed in " + Now.ToLongTimeString()
        lstRes.Items.Add(Me.Text)
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Fills empty lwapprover.ApproveDate values. The value comes first from the joined lwphase
    ''' row, then from the lwlaw row, and finally falls back to "1300/01/01" with a beep. All
    ''' updates are gathered into one script wrapped in BEGIN and commit TRANSACTION and run by a
    ''' single SQLExecCMD call.
    ''' </summary>
    Private Sub updateSQLiteNahadNullDate()
        Dim tmpCmd As String = "select ap.id , p.F_LWLawID , p.ApproveDate from lwapprover ap inner join lwphase p on p.id=ap.F_LWPhaseID where ap.ApproveDate is null or ap.ApproveDate='' or ltrim(rtrim(ap.ApproveDate))='' "
        Dim dt As DataTable = getSQLiteNahadDT(tmpCmd, Nothing, "")
        Dim cApproveDate As String = ""
        Dim updCmd As New StringBuilder(" BEGIN TRANSACTION  " & vbCrLf)
        For Each r As DataRow In dt.Rows ' از آنجا که عمده نقص در این است که در لیست مصوبات نمی دانیم تاریخ تصویب را بیاوریم و برای هر مصوبه در واقع بایستی تاریخ تصویب را از جدول قوانین جستجو کنیم این قسمت اضافه شده
            ' The law is looked up only when the phase has no date.
            If IsDBNull(r("ApproveDate")) OrElse r("ApproveDate").ToString().Trim() = "" Then
                cApproveDate = ""
                Dim ApproveDateCmd As String = "select ApproveDate from lwlaw where id=" & r("F_LWLawID")
                Dim o As Object = getSQLiteNahadDT(ApproveDateCmd, Nothing, "").Rows(0)(0)
                If Not IsDBNull(o) Then
                    cApproveDate = o.ToString.Trim()
                End If
                If cApproveDate.Trim() = "" Then
                    cApproveDate = "1300/01/01" 'بدلیل یک قانون قدیمی خاص این تاریخ قرار داده شد
                    Beep()
                End If
                ' Single quotes are doubled for the SQL literal, so a date text such as 1390'01
                ' becomes 1390''01.
                updCmd.Append("update lwapprover set ApproveDate='" & Replace(cApproveDate, "'", "''") & "' where id=" & r("id") & " " & vbCrLf)
            Else
                ' Otherwise the phase's own date is copied to the approver row.
                updCmd.Append("update lwapprover set ApproveDate='" & Replace(r("ApproveDate") & "", "'", "''") & "' where id=" & r("id") & " " & vbCrLf)
            End If

        Next
        updCmd.Append(" commit TRANSACTION  " & vbCrLf)
        ' If the query returned no rows, the script holds only BEGIN and commit and changes
        ' nothing.
        SQLExecCMD(updCmd.ToString, "")
    End Sub


    ''' <summary>
    ''' Creates a frmAsyncDML carrying this form's caption, passes it the SQL and lstRes for output,
    ''' and returns that form to the caller.
    ''' </summary>
    Private Function executeAscSQL(ByVal a_cmdTxt As String) As frmAsyncDML
        Dim a_asyncfrm As New frmAsyncDML With {.Text = Me.Text}
        With a_asyncfrm
            .executeAscSQL(a_cmdTxt, lstRes)
        End With
        Application.DoEvents()
        Return a_asyncfrm
    End Function


    ''' <summary>
    ''' Shared by both radio buttons. The SQLite path controls are enabled only while rdoSQLite is
    ''' checked. Choosing rdoSQL clears chkSQLServer, checks chkSQLServerAndAndroid and disables
    ''' chkSQLServer, so that mode always includes the Android export.
    ''' </summary>
    Private Sub rdoSQLite_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rdoSQLite.CheckedChanged, rdoSQL.CheckedChanged
        btnSelectSQLIteNahadDB.Enabled = rdoSQLite.Checked
        txtSQLiteNahadDBFilePath.Enabled = rdoSQLite.Checked
        txtSQLiteNadahPass.Enabled = rdoSQLite.Checked
        If rdoSQL.Checked Then
            chkSQLServer.Checked = Not rdoSQL.Checked
            chkSQLServerAndAndroid.Checked = rdoSQL.Checked
        End If
        chkSQLServer.Enabled = Not rdoSQL.Checked
    End Sub

    ''' <summary>
    ''' Shared by both checkboxes. The Android file controls are usable only while
    ''' chkSQLServerAndAndroid is checked.
    ''' </summary>
    Private Sub chkSQLServerAndSQLite_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkSQLServer.CheckedChanged, chkSQLServerAndAndroid.CheckedChanged
        txtAndroidDBFilePath.Enabled = chkSQLServerAndAndroid.Checked
        btnSelectAndroidDB.Enabled = chkSQLServerAndAndroid.Checked
    End Sub

    Private Sub btnSelectSQLIteNahadDB_Click(sender As System.Object, e As System.EventArgs) Handles btnSelectSQLIteNahadDB.Click
        ' Restricts the picker to .db files.
        selectFile(txtSQLiteNahadDBFilePath, "Nahad SQLite Db file (*.db) | *.db")
    End Sub
    Private Sub btnSelectAndroidDB_Click(sender As System.Object, e As System.EventArgs) Handles btnSelectAndroidDB.Click
        ' Restricts the picker to .mmn files.
        selectFile(txtAndroidDBFilePath, "Android Db file (*.mmn) | *.mmn")
    End Sub

    ''' <summary>
    ''' Permission setup errors are shown but do not stop loading. Saved file paths and MySQL
    ''' settings are then restored, and each lookup falls back to the textbox's current text.
    ''' </summary>
    Private Sub frmConvert_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            g_UserCurr.setTrustyFormCTLs(Me, Me.Name)
            g_UserCurr.setTrustyFormMenues(Me, Me.Name)
        Catch ex As Exception
            MsgBox("خطا در دسترسي ها!!!" & vbCrLf & "جهت جلوگيري از مشکلات حتما به مدير سامانه اطلاع دهيد" & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        End Try
        ' Paths are read from the "aipmdoticpnl" settings, "history" section, with the default
        ' file name as the key.
        txtSQLiteNahadDBFilePath.Text = GetSetting("aipmdoticpnl", "history", "LawBrowser4.db", txtSQLiteNahadDBFilePath.Text)
        txtAndroidDBFilePath.Text = GetSetting("aipmdoticpnl", "history", "mmdotic.mmn", txtAndroidDBFilePath.Text)
        ' The MySQL connection fields come from application settings rather than from the per-user
        ' history.
        txtMySqlServer.Text = getAppSetting("MySqlServer", txtMySqlServer.Text)
        txtMySqlPort.Text = getAppSetting("MySqlPort", txtMySqlPort.Text)
        txtMySqlUser.Text = getAppSetting("MySqlUser", txtMySqlUser.Text)
        txtMySqlPass.Text = getAppSetting("MySqlPassword", txtMySqlPass.Text)
        txtMySqlDB.Text = getAppSetting("MySqlDatabase", txtMySqlDB.Text)
    End Sub

    Private Sub btnSetLWPlanHirerarchy_Click(sender As System.Object, e As System.EventArgs) Handles btnSetLWPlanHirerarchy.Click
        setHirerarchy()
    End Sub

    Private Sub btnConvert2MySQL_Click(sender As System.Object, e As System.EventArgs) Handles btnConvert2MySQL.Click
        ConvertSQL2MySql()
    End Sub


End Class
