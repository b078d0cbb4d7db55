' Copies approved internal railway regulation records from the source database into the MySQL
' orgapproved table and its link tables. The converter first empties orgapproved, then reads the
' source rows ordered by approval date and tidies each row's text fields. It then builds and runs
' one SQL batch per row, made of the main insert plus up to three child inserts. The child inserts
' find their parent through the highest orgapproved id, so each batch must run before the next row
' is processed. The form title shows progress, and on failure any unexecuted SQL is left on the
' clipboard.
Imports System.Text

Partial Public Class frmConvertBedasht
    Inherits System.Windows.Forms.Form

    Private Sub convertRailwayInternalApproved()
        v_mysqlDB = txtMySqlDB.Text
        v_mysqlPass = txtMySqlPass.Text
        v_mysqlServer = txtMySqlServer.Text
        v_mysqlUser = txtMySqlUser.Text
        ' The connection fields must be copied from the text boxes before setDBsSetting runs, so
        ' that the settings use the values currently typed on the form.
        setDBsSetting()
        Dim prevTitle = Me.Text
        Dim cntr = 0
        Dim cnvrtCntr = 0

        Dim sqlExec As New System.Text.StringBuilder("")
        Dim dtSql As DataTable
        Try
            addLog(lstRes, "fetching railwayapprovedinternal  ...")
            dtSql = getSQLDT("select ri.*,r.desc1 railDesc  from railwayapprovedinternal ri inner join RailWayMogharInternal r on ri.f_RailWayMogharInternalid=r.id order by ri.approveddate")
            cntr = dtSql.Rows.Count
            addLog(lstRes, "start Delete InternalApproved:orgapproved .... ")
            ' Every existing orgapproved row is removed before any insert, so running this again
            ' reloads the table instead of adding duplicates.
            mysqlExec("delete from orgapproved")
            addLog(lstRes, "start Delete InternalApproved:orgapproved ....  ")

            addLog(lstRes, "fetching max id of orgapproved  ")
            addLog(lstRes, "start convertInternalApproved .... ")
            For Each rd As DataRow In dtSql.Rows
                rd("caption") = rd("caption").ToString.Trim.Replace("""", "")
                rd("caption") = getContentPersian(rd("caption"))
                rd("approvedtext") = rd("approvedtext").ToString.Trim.Replace("""", "")
                rd("approvedtext") = getContentPersian(rd("approvedtext"))
                ' Double quotes are stripped and the text is trimmed before getContentPersian runs
                ' on each field.
                rd("approvedtext") = MReplace(rd("approvedtext"), vbNewLine, vbCr)

                rd("desc1") = rd("railDesc") & vbNewLine & rd("desc1")

                rd.EndEdit()

                sqlExec.AppendLine("insert into orgapproved (f_urgency_id, is_old, caption, regdate, f_btclassificationtitleid, f_btapprovedtypeid, f_orgchartid_approver, appdate, f_orgchartid_notification, notificationdate, notification_number, rundate, f_btappstatusid, has_legal_confirmation, expiredate, desc1, body, status, f_mmuser_id, edition_date, f_orgchartid_proposer, is_editable, rejected_by_legal, sno) values(" & sd(rd("f_urgencyid")) & ",1,'" & sd(rd("caption")) & "','1396/09/01',4," & rd("f_orgapprovedtypeid") & "," & rd("f_cmorganizationchartid") & ",'" & sqlText(rd("approveddate")) & "'," & rd("f_cmorganizationchartid") & ",'" & sqlText(rd("eblaghdate")) & "','" & sqlText(rd("eblaghno")) & "','" & sqlText(rd("executiondate")) & "',7,0,'" & sqlText(rd("expiredate")) & "','" & sqlText(rd("f_RailWayMogharInternalid").ToString.Trim & "<br/>" & rd("desc1")) & "','" & sqlText(rd("approvedtext")) & "',1,64,''," & rd("f_cmorganizationchartid") & ",1,0," & rd("id") & ") ; ")
                If Not IsDBNull(rd("f_cmorganizationchartid")) Then
                    ' max(id) points to the orgapproved row inserted earlier in this same batch. A
                    ' row with all three optional ids set produces four statements.
                    sqlExec.AppendLine(" insert into orgapprovedchart (f_orgapprovedid,f_btorgchartid,f_btorgroletypeid) VALUES((select max(id) from orgapproved)," & rd("f_cmorganizationchartid") & ",3)  ; ")
                End If
                If Not IsDBNull(rd("f_lwplanid")) Then
                    sqlExec.AppendLine(" insert into orgapprovedplan  (f_orgapprovedid,f_btplanid) VALUES((select max(id) from orgapproved)," & rd("f_lwplanid") & ")  ; ")
                End If
                If Not IsDBNull(rd("f_lwplanidSec")) Then
                    sqlExec.AppendLine(" insert into orgapprovedsubplan  (f_orgapprovedid,f_btplanid) VALUES((select max(id) from orgapproved)," & rd("f_lwplanidSec") & ")  ; ")
                End If
                cnvrtCntr = cnvrtCntr + 1

                addLog(lstRes, "executing batch query ...")
                mysqlExec(MReplace(sqlExec.ToString, "<br/>", vbCr))
                addLog(lstRes, "executing batch query completed ")
                ' Clearing after each execution keeps every batch to a single source row, which
                ' the max(id) lookups depend on.
                sqlExec.Clear()
                Application.DoEvents()
                ' After the third of ten rows, the title reads the original title followed by "3
                ' of 10 proccessing .... ".
                Me.Text = prevTitle & " " & cnvrtCntr.ToString.Trim & " of " & cntr.ToString.Trim & " proccessing .... "
                Application.DoEvents()
            Next
            sqlExec.Clear()
            sqlExec = Nothing
            Application.DoEvents()
            Application.DoEvents()
            Application.DoEvents()
            addLog(lstRes, "railwayapprovedinternal ok ...")
        Catch ex As Exception
            showErrorMSG(ex, "انتقال مقررات داخلي به سايت")
            ' Only the batch that failed can still be in the builder, so the clipboard receives
            ' just that row's SQL.
            If sqlExec IsNot Nothing AndAlso sqlExec.Length > 0 Then
                Clipboard.SetText(sqlExec.ToString)
            End If
            addLog(lstRes, "railwayapprovedinternal Err:" & ex.Message)
        End Try
        ' The original title is restored on both success and failure.
        Me.Text = prevTitle
        Application.DoEvents()
    End Sub

    Private Shared Function sqlText(ByVal value As Object) As String
        ' Nothing and DBNull both become an empty string, which the callers write as the quoted
        ' literal ''.
        If value Is Nothing OrElse IsDBNull(value) Then Return ""
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(value.ToString())
    End Function

End Class
