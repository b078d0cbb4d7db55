' Stand-in for the remote service MMTanghihRplS.aspx and the SQL Server behind it, which can't be had here.
' It speaks the protocol CUtilRemote posts (fields joined by "&=&" and "===", values shifted by 9 as mdlDB.encrypt does)
' and runs the SQL on a fresh SQLite database made from RenteFen/db/schema.sql and sample.sql.
' Start: mono RemoteService.exe [port[,port..]] [dbFile]   (ports also from env REMOTESERVICE_PORT, default 8085;
' several ports, e.g. "8085,8921", are served alike)
Public Module Program

    Private v_sepTextRet As String = ",ReNORVEVIA1sdA40PIAT,"
    Private v_sepTextRowRet As String = "ReNORVEVIA,1sdA40,PIAT"
    Private v_errText As String = "خطا در اجرا"
    Private v_okText As String = "عمليات با موفقيت انجام شد"
    Public v_cnn As System.Data.SQLite.SQLiteConnection
    ' one request at a time on v_cnn: SqlServer.exe, serving this stand-in in its own process, runs its batches under it too
    Public ReadOnly v_lock As New Object
    Private v_dbPath As String
    Private v_isStopped As Boolean = False

    Function Main(ByVal a_args As String()) As Integer
        Dim v_port As String = Environment.GetEnvironmentVariable("REMOTESERVICE_PORT")
        If a_args.Length > 0 Then v_port = a_args(0)
        If String.IsNullOrEmpty(v_port) Then v_port = "8085"
        v_dbPath = If(a_args.Length > 1, a_args(1), System.IO.Path.Combine(System.IO.Path.GetTempPath(), "RemoteService.db"))
        ' the port first: a stand-in that can't have its port must not recreate a db file another one uses
        Dim v_listener As New System.Net.HttpListener
        For Each v_p As String In v_port.Split(","c)
            v_listener.Prefixes.Add("http://127.0.0.1:" & v_p.Trim & "/")
        Next
        v_listener.Start()
        v_cnn = createDB(v_dbPath, {"schema.sql", "sample.sql"})
        Console.WriteLine("RemoteService listening on http://127.0.0.1:" & v_port & "/  db: " & v_dbPath)
        Do
            Dim v_ctx As System.Net.HttpListenerContext = v_listener.GetContext()
            Try
                Dim v_answer As String
                SyncLock v_lock
                    v_answer = handle(readAll(v_ctx.Request.InputStream))
                End SyncLock
                Dim v_bytes As Byte() = System.Text.Encoding.UTF8.GetBytes(encrypt(v_answer))
                v_ctx.Response.ContentType = "text/html; charset=utf-8"
                v_ctx.Response.ContentLength64 = v_bytes.Length
                v_ctx.Response.OutputStream.Write(v_bytes, 0, v_bytes.Length)
            Catch ex As Exception
                Console.WriteLine("request failed: " & ex.Message)
            End Try
            v_ctx.Response.Close()
        Loop
    End Function

    ''' <summary>A new database at a_path from the .sql files beside the program (schema.sql first).</summary>
    Public Function createDB(ByVal a_path As String, ByVal a_files As String()) As System.Data.SQLite.SQLiteConnection
        If System.IO.File.Exists(a_path) Then System.IO.File.Delete(a_path)
        Dim v_c As System.Data.SQLite.SQLiteConnection = openDB(a_path)
        For Each v_file As String In a_files
            Using v_cmd As New System.Data.SQLite.SQLiteCommand(System.IO.File.ReadAllText(System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, v_file)), v_c)
                v_cmd.ExecuteNonQuery()
            End Using
            If v_file = "schema.sql" Then columnTriggers(v_c)
        Next
        Return v_c
    End Function

    ''' <summary>Columns kept as SQL Server keeps them: BIT columns 1/0, whatever 'True'/'False'/-1 an insert or update gives;
    ''' ROWVERSION (timestamp) columns the database's next row stamp on every insert and update.</summary>
    Private Sub columnTriggers(ByVal a_cnn As System.Data.SQLite.SQLiteConnection)
        Dim v_sb As New System.Text.StringBuilder("CREATE TABLE rowstamp (v INTEGER); INSERT INTO rowstamp VALUES (0);" & vbLf)
        Using v_cmd As New System.Data.SQLite.SQLiteCommand("select m.name, p.name, upper(p.type) from sqlite_master m, pragma_table_info(m.name) p where m.type='table' and upper(p.type) in ('BIT','ROWVERSION')", a_cnn)
            Using v_rd As System.Data.SQLite.SQLiteDataReader = v_cmd.ExecuteReader()
                While v_rd.Read()
                    Dim t As String = v_rd.GetString(0), c As String = v_rd.GetString(1)
                    If v_rd.GetString(2) = "BIT" Then
                        For Each v_ev As String In {"INSERT", "UPDATE OF " & c}
                            ' Text such as 'abc' becomes 1 through this trigger, where SQL Server
                            ' rejects it with a conversion error.
                            v_sb.AppendLine("CREATE TRIGGER bit_" & t & "_" & c & "_" & v_ev.Substring(0, 1) & " AFTER " & v_ev & " ON " & t & " WHEN new." & c & " NOT IN (0,1)" &
                                            " BEGIN UPDATE " & t & " SET " & c & "=(lower(new." & c & ")<>'false' AND new." & c & "<>0) WHERE rowid=new.rowid; END;")
                        Next
                    Else
                        For Each v_ev As String In {"INSERT", "UPDATE"}
                            ' SQL Server's rowversion is an eight-byte binary value that a client
                            ' reads as a byte array. Here it is a plain integer from the rowstamp
                            ' counter, so the client gets its decimal text, not Base64.
                            v_sb.AppendLine("CREATE TRIGGER stm_" & t & "_" & c & "_" & v_ev.Substring(0, 1) & " AFTER " & v_ev & " ON " & t & If(v_ev = "UPDATE", " WHEN new." & c & " IS old." & c, "") &
                                            " BEGIN UPDATE rowstamp SET v=v+1; UPDATE " & t & " SET " & c & "=(SELECT v FROM rowstamp) WHERE rowid=new.rowid; END;")
                        Next
                    End If
                End While
            End Using
        End Using
        Using v_cmd As New System.Data.SQLite.SQLiteCommand(v_sb.ToString, a_cnn)
            v_cmd.ExecuteNonQuery()
        End Using
    End Sub

    Function openDB(ByVal a_path As String) As System.Data.SQLite.SQLiteConnection
        Dim v_c As New System.Data.SQLite.SQLiteConnection("Data Source=" & a_path & ";Version=3;UseUTF16Encoding=True;")
        v_c.Open()
        SqlServerDialect.bindFunctions(v_c)
        Return v_c
    End Function

    Private Function readAll(ByVal a_stream As System.IO.Stream) As Byte()
        Using v_ms As New System.IO.MemoryStream
            a_stream.CopyTo(v_ms)
            Return v_ms.ToArray
        End Using
    End Function

    Public Function encrypt(ByVal a_st As String) As String
        If a_st Is Nothing OrElse a_st.Trim = "" Then Return ""
        Dim sr As New System.Text.StringBuilder
        For Each c As Char In a_st
            sr.Append(ChrW(AscW(c) + 9))
        Next
        Return sr.ToString
    End Function

    Public Function decrypt(ByVal a_st As String) As String
        If a_st Is Nothing OrElse a_st.Trim = "" Then Return ""
        Dim sr As New System.Text.StringBuilder
        For Each c As Char In a_st
            sr.Append(ChrW(AscW(c) - 9))
        Next
        Return sr.ToString
    End Function

    ''' <summary>One request: the answer text before it is shifted.</summary>
    Public Function handle(ByVal a_body As Byte()) As String
        Dim v_fileAt As Integer = indexOf(a_body, System.Text.Encoding.UTF8.GetBytes("&=&ggg==="))
        Dim v_text As String = System.Text.Encoding.UTF8.GetString(a_body, 0, If(v_fileAt >= 0, v_fileAt, a_body.Length))
        Dim v_f As New Dictionary(Of String, String)
        For Each v_part As String In Split(v_text, "&=&")
            Dim v_i As Integer = v_part.IndexOf("===")
            If v_i > 0 Then v_f(v_part.Substring(0, v_i)) = v_part.Substring(v_i + 3)
        Next
        Dim v_atp As String = If(v_f.ContainsKey("atp"), v_f("atp"), "")
        Console.WriteLine(Now.ToString("HH:mm:ss") & " atp=" & If(v_atp.EndsWith("c6m125"), decrypt(v_atp.Replace("c6m125", "")), v_atp) & " " & decrypt(If(v_f.ContainsKey("wtac"), v_f("wtac"), "")))
        Dim v_wasInTran As Boolean = Not v_cnn.AutoCommit
        Try
            logRequest(decrypt(If(v_f.ContainsKey("cpinf"), v_f("cpinf"), "")), decrypt(If(v_f.ContainsKey("wtac"), v_f("wtac"), "")))
            If v_atp = "1450" Then
                ' uploadFile: the file's bytes follow "&=&ggg===" (the client pads two zero bytes)
                Dim v_start As Integer = v_fileAt + 9
                Dim v_len As Integer = Math.Max(0, a_body.Length - v_start - 2)
                Dim v_dir As String = System.IO.Path.Combine(System.IO.Path.GetDirectoryName(System.IO.Path.GetFullPath(v_dbPath)), "uploads")
                System.IO.Directory.CreateDirectory(v_dir)
                Dim v_name As String = System.IO.Path.Combine(v_dir, "upload_" & Now.ToString("yyyyMMddHHmmssfff") & ".dat")
                Using v_fs As New System.IO.FileStream(v_name, System.IO.FileMode.Create)
                    v_fs.Write(a_body, v_start, v_len)
                End Using
                Return "fileName" & v_sepTextRet & v_name & v_sepTextRowRet & "<br/>"
            End If
            If v_atp.EndsWith("c6m125") Then
                Dim v_method As String = decrypt(v_atp.Substring(0, v_atp.Length - 6))
                If v_method = "srvDrtv" Then
                    Return solarDate(Now)
                End If
                Return v_errText & " unknown method " & v_method
            End If
            If v_f.ContainsKey("sss") Then
                ' admin start/stop of the service
                v_isStopped = Not decrypt(v_f("sss")).StartsWith("START")
                Return v_okText
            End If
            If v_isStopped Then Return v_errText & " service stopped by admin"
            Dim v_sql As String = If(v_f.ContainsKey("tmq"), v_f("tmq"), "")
            If v_sql.StartsWith("MMMMM") Then v_sql = v_sql.Substring(5)
            Return runSQL(v_sql, decrypt(If(v_f.ContainsKey("mfl"), v_f("mfl"), "")) = "1")
        Catch ex As Exception
            Console.WriteLine("  error: " & ex.Message)
            ' a batch that failed inside its BEGIN TRANSACTION: roll back what it opened, so later requests don't run inside it
            If Not v_wasInTran AndAlso Not v_cnn.AutoCommit Then
                Using v_cmd As New System.Data.SQLite.SQLiteCommand("ROLLBACK", v_cnn)
                    v_cmd.ExecuteNonQuery()
                End Using
            End If
            Return v_errText & " " & ex.Message
        End Try
    End Function

    ''' <summary>The solar date of a_t as yyyy/MM/dd.</summary>
    Private Function solarDate(ByVal a_t As DateTime) As String
        Dim v_pc As New System.Globalization.PersianCalendar
        Return v_pc.GetYear(a_t) & "/" & v_pc.GetMonth(a_t).ToString("00") & "/" & v_pc.GetDayOfMonth(a_t).ToString("00")
    End Function

    ''' <summary>The service's request log: one MMLog row for a request whose cpinf names a user ("Usr:" name), at the solar date and time.</summary>
    Private Sub logRequest(ByVal a_pcInfo As String, ByVal a_actDesc As String)
        If Not a_pcInfo.StartsWith("Usr:") Then Return
        Dim v_now As DateTime = Now
        Using v_cmd As New System.Data.SQLite.SQLiteCommand("insert into MMLog (actdesc,datetime1,f_aipuserid) select @a,@d,id from NORVEVIAUser where usrname=@u limit 1", v_cnn)
            v_cmd.Parameters.AddWithValue("@a", a_actDesc)
            v_cmd.Parameters.AddWithValue("@d", solarDate(v_now) & v_now.ToString(" HH:mm:ss:fff", System.Globalization.CultureInfo.InvariantCulture))
            v_cmd.Parameters.AddWithValue("@u", Split(a_pcInfo.Substring(4), v_sepTextRet)(0))
            v_cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>Runs the SQL; rows in generateDT's form, or a one-row "-99999" answer when none.</summary>
    Public Function runSQL(ByVal a_sql As String, ByVal a_hasResult As Boolean) As String
        Dim v_sql As String = SqlServerDialect.rewrite(a_sql)
        Dim v_sb As New System.Text.StringBuilder
        Using v_cmd As New System.Data.SQLite.SQLiteCommand(v_sql, v_cnn)
            Using v_rd As System.Data.SQLite.SQLiteDataReader = v_cmd.ExecuteReader()
                Dim v_names As New List(Of String)
                Do
                    If v_rd.FieldCount > 0 AndAlso v_names.Count = 0 Then
                        For i As Integer = 0 To v_rd.FieldCount - 1
                            Dim v_n As String = v_rd.GetName(i)
                            Dim v_k As Integer = 1
                            While v_names.Contains(v_n)
                                v_n = v_rd.GetName(i) & v_k
                                v_k += 1
                            End While
                            v_names.Add(v_n)
                        Next
                        While v_rd.Read()
                            For i As Integer = 0 To v_names.Count - 1
                                v_sb.Append(v_names(i) & v_sepTextRet & valueText(v_rd.GetValue(i), v_rd.GetDataTypeName(i)) & v_sepTextRowRet)
                            Next
                            v_sb.Append("<br/>")
                        End While
                    End If
                Loop While v_rd.NextResult()
                If Not a_hasResult Then Return ""
                If v_sb.Length = 0 Then
                    If v_names.Count = 0 Then v_names.Add("c")
                    For Each v_n As String In v_names
                        v_sb.Append(v_n & v_sepTextRet & "-99999" & v_sepTextRowRet)
                    Next
                    v_sb.Append("<br/>")
                End If
            End Using
        End Using
        Return v_sb.ToString
    End Function

    Private Function valueText(ByVal a_v As Object, ByVal a_type As String) As String
        If a_v Is Nothing OrElse IsDBNull(a_v) Then Return ""
        ' SQL Server's bit comes to the client as a .NET Boolean's text
        If String.Equals(a_type, "BIT", StringComparison.OrdinalIgnoreCase) Then Return If(TypeOf a_v Is Boolean, CBool(a_v), Val(a_v.ToString) <> 0).ToString
        If TypeOf a_v Is Double Then Return CDbl(a_v).ToString(System.Globalization.CultureInfo.InvariantCulture)
        If TypeOf a_v Is Byte() Then Return Convert.ToBase64String(CType(a_v, Byte()))
        Return a_v.ToString
    End Function

    Private Function indexOf(ByVal a_hay As Byte(), ByVal a_needle As Byte()) As Integer
        For i As Integer = 0 To a_hay.Length - a_needle.Length
            Dim j As Integer = 0
            While j < a_needle.Length AndAlso a_hay(i + j) = a_needle(j)
                j += 1
            End While
            If j = a_needle.Length Then Return i
        Next
        Return -1
    End Function
End Module
