''' <summary>
''' Runs one batch of statements on SQL Server in the background, on a connection of its own, while
''' the caller goes on with the next batch. The form stays open while its batch runs; the outcome
''' goes to the caller's log list, then the form closes.
''' </summary>
Public Class frmAsyncDML
    Inherits System.Windows.Forms.Form

    Public Async Sub executeAscSQL(ByVal a_cmdTxt As String, ByVal a_lst As ListBox)
        Show()
        Dim v_cmd As System.Data.SqlClient.SqlCommand = Nothing
        Try
            v_cmd = mdlDB.getCommandSQLNewCnn(a_cmdTxt)
            Dim v_cnt As Integer = Await v_cmd.ExecuteNonQueryAsync()
            a_lst.addLog(Text & " : " & v_cnt.ToString.Trim & " rows ")
        Catch ex As Exception
            a_lst.addLog(Text & " : error " & ex.Message & " ")
        End Try
        If v_cmd IsNot Nothing AndAlso v_cmd.Connection IsNot Nothing Then v_cmd.Connection.Close()
        Close()
    End Sub
End Class
