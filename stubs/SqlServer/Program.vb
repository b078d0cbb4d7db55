' Stand-in for SQL Server (the aipmobile catalog the SqlClient jobs reach), which can't be had here. A TDS listener on
' 127.0.0.1: it answers the pre-login without encryption, takes a SQL login, and runs SQL batches and sp_executesql calls
' on its own SQLite database made from RenteFen/db/schema.sql, with the SQL Server dialect of stubs/RemoteService;
' given the remote-service ports, it serves the remote-service stand-in too, both on one database made as that one makes it.
' Columns go back as int/bigint, bit, float, nvarchar(max) or varbinary(max); under SET NO_BROWSETABLE ON (the key query
' of SqlCommandBuilder) their base tables and key columns go with them, under SET FMTONLY ON the columns only.
' Start: mono SqlServer.exe [port] [dbFile] [remote-service port[,port..]]   (default 1433 and SqlServer.db in the temp folder)
Public Module Program

    Friend v_cnn As SQLiteConnection
    Friend ReadOnly v_lock As Object = RemoteService.Program.v_lock

    Function Main(ByVal a_args As String()) As Integer
        Dim v_port As Integer = If(a_args.Length > 0, CInt(a_args(0)), 1433)
        Dim v_dbPath As String = If(a_args.Length > 1, a_args(1), IO.Path.Combine(IO.Path.GetTempPath(), "SqlServer.db"))
        ' the port first: a stand-in that can't have its port must not recreate a db file another one uses
        Dim v_listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, v_port)
        v_listener.Start()
        If a_args.Length > 2 Then
            Dim v_rs As New Threading.Thread(Sub() RemoteService.Program.Main({a_args(2), v_dbPath})) With {.IsBackground = True}
            v_rs.Start()
            While RemoteService.Program.v_cnn Is Nothing
                Threading.Thread.Sleep(50)
            End While
            v_cnn = RemoteService.Program.v_cnn
        Else
            v_cnn = RemoteService.Program.createDB(v_dbPath, {"schema.sql"})
        End If
        Console.WriteLine("SqlServer listening on 127.0.0.1," & v_port & "  db: " & v_dbPath)
        Do
            Dim v_session As New Session(v_listener.AcceptTcpClient())
            Dim v_t As New Threading.Thread(AddressOf v_session.run) With {.IsBackground = True}
            v_t.Start()
        Loop
    End Function
End Module

''' <summary>One client connection: TDS messages in, token streams back.</summary>
Friend Class Session
    Private ReadOnly v_client As Net.Sockets.TcpClient
    Private ReadOnly v_stream As Net.Sockets.NetworkStream
    Private v_packetSize As Integer = 4096
    Private v_fmtOnly As Boolean
    Private v_browse As Boolean
    Private Shared ReadOnly v_setRx As New Text.RegularExpressions.Regex("^\s*;?\s*SET\s+(\w+)(?:\s+[\w\.\[\]]+)?\s+(ON|OFF)\s*;?", Text.RegularExpressions.RegexOptions.IgnoreCase)
    Private Shared ReadOnly v_setEndRx As New Text.RegularExpressions.Regex(";?\s*SET\s+(\w+)(?:\s+[\w\.\[\]]+)?\s+(ON|OFF)\s*;?\s*$", Text.RegularExpressions.RegexOptions.IgnoreCase)

    Sub New(ByVal a_client As Net.Sockets.TcpClient)
        v_client = a_client
        v_stream = a_client.GetStream()
    End Sub

    Sub run()
        Try
            Do
                Dim v_type As Byte
                Dim v_msg As Byte() = readMessage(v_type)
                If v_msg Is Nothing Then Exit Do
                Dim w As New TdsWriter
                Try
                    Select Case v_type
                        Case &H12 : preLogin(w)
                        Case &H10 : login(v_msg, w)
                        Case &H1
                            Dim v_at As Integer = BitConverter.ToInt32(v_msg, 0)   ' after ALL_HEADERS
                            execute(w, Text.Encoding.Unicode.GetString(v_msg, v_at, v_msg.Length - v_at), Nothing, False)
                        Case &H3 : rpc(v_msg, w)
                        Case &H6 : w.done(&HFD, &H20, 0)   ' attention: nothing runs on after an answer
                        Case Else : Throw New NotSupportedException("TDS message type " & v_type & " is not served here")
                    End Select
                Catch ex As NotSupportedException
                    w = New TdsWriter
                    w.errorToken(ex.Message)
                    w.done(&HFD, 2, 0)
                End Try
                send(w.ToArray)
            Loop
        Catch ex As IO.IOException
        Finally
            v_client.Close()
        End Try
    End Sub

    Private Function readMessage(ByRef a_type As Byte) As Byte()
        Using v_ms As New IO.MemoryStream
            Do
                Dim h As Byte() = readExact(8)
                If h Is Nothing Then Return Nothing
                a_type = h(0)
                Dim v_body As Byte() = readExact(h(2) * 256 + h(3) - 8)
                If v_body Is Nothing Then Return Nothing
                v_ms.Write(v_body, 0, v_body.Length)
                If (h(1) And 1) = 1 Then Return v_ms.ToArray
            Loop
        End Using
    End Function

    Private Function readExact(ByVal a_n As Integer) As Byte()
        Dim b(a_n - 1) As Byte
        Dim v_got As Integer = 0
        While v_got < a_n
            Dim k As Integer = v_stream.Read(b, v_got, a_n - v_got)
            If k <= 0 Then Return Nothing
            v_got += k
        End While
        Return b
    End Function

    ''' <summary>The answer as tabular-result packets of the agreed size.</summary>
    Private Sub send(ByVal a_data As Byte())
        Dim v_pos As Integer = 0
        Dim v_id As Integer = 1
        Do
            Dim n As Integer = Math.Min(v_packetSize - 8, a_data.Length - v_pos)
            Dim h As Byte() = {4, If(v_pos + n = a_data.Length, 1, 0), (n + 8) >> 8, (n + 8) And 255, 0, 0, v_id And 255, 0}
            v_stream.Write(h, 0, 8)
            v_stream.Write(a_data, v_pos, n)
            v_pos += n
            v_id += 1
        Loop While v_pos < a_data.Length
    End Sub

    ''' <summary>VERSION, ENCRYPTION 2 (not supported: nothing is wrapped in TLS), INSTOPT, MARS off.</summary>
    Private Sub preLogin(ByVal w As TdsWriter)
        Dim v_ids As Byte() = {0, 1, 2, 4}
        Dim v_data As Byte()() = {New Byte() {15, 0, 7, 208, 0, 0}, New Byte() {2}, New Byte() {0}, New Byte() {0}}
        Dim v_off As Integer = v_ids.Length * 5 + 1
        For i As Integer = 0 To v_ids.Length - 1
            w.Write(v_ids(i))
            w.Write(New Byte() {v_off >> 8, v_off And 255, 0, v_data(i).Length})
            v_off += v_data(i).Length
        Next
        w.Write(CByte(&HFF))
        For Each d As Byte() In v_data
            w.Write(d)
        Next
    End Sub

    Private Sub login(ByVal m As Byte(), ByVal w As TdsWriter)
        v_packetSize = Math.Max(512, Math.Min(32767, BitConverter.ToInt32(m, 8)))
        Dim v_text = Function(a_at As Integer) Text.Encoding.Unicode.GetString(m, BitConverter.ToUInt16(m, a_at), BitConverter.ToUInt16(m, a_at + 2) * 2)
        ' Any login name and password are accepted here without a check. The database the login
        ' names is only echoed back in the ENVCHANGE. SQL Server, by contrast, refuses a login it
        ' can't authenticate or whose database it can't open.
        Dim v_db As String = If(v_text(68) = "", "master", v_text(68))
        Console.WriteLine(Now.ToString("HH:mm:ss") & " login " & v_text(40) & " to " & v_db)
        w.envChange(1, TdsWriter.bVarChar(v_db), TdsWriter.bVarChar("master"))
        w.envChange(7, New Byte() {5, 9, 4, &HD0, 0, &H34}, New Byte() {0})   ' collation Latin1_General_CI_AS
        w.envChange(4, TdsWriter.bVarChar(v_packetSize.ToString), TdsWriter.bVarChar(v_packetSize.ToString))
        Dim v_ack As New TdsWriter
        v_ack.Write(New Byte() {1, &H74, 0, 0, 4})   ' T-SQL, TDS 7.4
        v_ack.Write(TdsWriter.bVarChar("SqlServer stand-in"))
        v_ack.Write(New Byte() {15, 0, 7, 208})
        w.token(&HAD, v_ack.ToArray)
        w.done(&HFD, 0, 0)
    End Sub

    ''' <summary>sp_executesql only: its statement, then its parameters by name (the second one declares them).</summary>
    Private Sub rpc(ByVal m As Byte(), ByVal w As TdsWriter)
        Dim r As New IO.BinaryReader(New IO.MemoryStream(m))
        r.ReadBytes(r.ReadInt32() - 4)
        Dim v_nameLen As Integer = r.ReadUInt16()
        Dim v_proc As String = If(v_nameLen = &HFFFF, "#" & r.ReadUInt16(), Text.Encoding.Unicode.GetString(r.ReadBytes(v_nameLen * 2)))
        r.ReadUInt16()
        Dim v_vals As New List(Of SQLiteParameter)
        While r.BaseStream.Position < m.Length
            Dim v_name As String = Text.Encoding.Unicode.GetString(r.ReadBytes(r.ReadByte() * 2))
            ' Each parameter's status byte is skipped, so an output parameter gets no value back.
            ' SQL Server sends a RETURNVALUE token for it.
            r.ReadByte()
            v_vals.Add(New SQLiteParameter(v_name, readValue(r)))
        End While
        If Not (v_proc = "#10" OrElse v_proc.ToLower = "sp_executesql") Then Throw New NotSupportedException("procedure " & v_proc & " is not served here")
        ' The second parameter, the declaration list, is dropped unread, so the rest bind by name
        ' with the types they arrived in. A parameter the list doesn't declare is still bound
        ' here, where SQL Server refuses it.
        execute(w, CStr(v_vals(0).Value), v_vals.Skip(2).ToList, True)
    End Sub

    ''' <summary>A parameter's TYPE_INFO and value, as SQLite binds it.</summary>
    Private Function readValue(ByVal r As IO.BinaryReader) As Object
        Dim t As Byte = r.ReadByte()
        Select Case t
            Case &H26, &H68, &H6D   ' intn, bitn, floatn
                r.ReadByte()
                Dim b As Byte() = r.ReadBytes(r.ReadByte())
                If b.Length = 0 Then Return DBNull.Value
                If t = &H6D Then Return If(b.Length = 4, CDbl(BitConverter.ToSingle(b, 0)), BitConverter.ToDouble(b, 0))
                If b.Length = 1 Then Return CLng(b(0))
                Return If(b.Length = 2, BitConverter.ToInt16(b, 0), If(b.Length = 4, CLng(BitConverter.ToInt32(b, 0)), BitConverter.ToInt64(b, 0)))
            Case &HE7, &HEF, &HA5, &HAD   ' nvarchar, nchar, varbinary, binary
                Dim v_max As Integer = r.ReadUInt16()
                If t = &HE7 OrElse t = &HEF Then r.ReadBytes(5)
                Dim b As Byte()
                If v_max = &HFFFF Then
                    b = readPlp(r)
                Else
                    Dim n As Integer = r.ReadUInt16()
                    b = If(n = &HFFFF, Nothing, r.ReadBytes(n))
                End If
                If b Is Nothing Then Return DBNull.Value
                Return If(t = &HA5 OrElse t = &HAD, CObj(b), Text.Encoding.Unicode.GetString(b))
            Case &H63   ' ntext
                r.ReadInt32()
                r.ReadBytes(5)
                Dim n As Integer = r.ReadInt32()
                Return If(n < 0, DBNull.Value, CObj(Text.Encoding.Unicode.GetString(r.ReadBytes(n))))
        End Select
        ' Parameters of any other type, such as datetime, decimal or uniqueidentifier, end the
        ' call with an error token here, where SQL Server accepts them.
        Throw New NotSupportedException("parameter type 0x" & Hex(t) & " is not served here")
    End Function

    ''' <summary>A partly length-prefixed value: total length, then chunks until a zero one; Nothing for null.</summary>
    Private Function readPlp(ByVal r As IO.BinaryReader) As Byte()
        If r.ReadUInt64() = ULong.MaxValue Then Return Nothing
        Using v_ms As New IO.MemoryStream
            Dim n As Integer = r.ReadInt32()
            While n > 0
                v_ms.Write(r.ReadBytes(n), 0, n)
                n = r.ReadInt32()
            End While
            Return v_ms.ToArray
        End Using
    End Function

    ''' <summary>Runs a batch or an sp_executesql statement: its result sets, then its count of changed rows.</summary>
    Private Sub execute(ByVal w As TdsWriter, ByVal a_sql As String, ByVal a_params As List(Of SQLiteParameter), ByVal a_inProc As Boolean)
        ' SET options before and after the statements: FMTONLY and NO_BROWSETABLE shape the results, the others (IDENTITY_INSERT, NOCOUNT ..) change nothing here
        Dim v_m As Text.RegularExpressions.Match = v_setRx.Match(a_sql)
        While v_m.Success
            setOption(v_m)
            a_sql = a_sql.Substring(v_m.Length)
            v_m = v_setRx.Match(a_sql)
        End While
        Dim v_after As New List(Of Text.RegularExpressions.Match)
        v_m = v_setEndRx.Match(a_sql)
        While v_m.Success
            v_after.Insert(0, v_m)
            a_sql = a_sql.Substring(0, v_m.Index)
            v_m = v_setEndRx.Match(a_sql)
        End While
        Dim v_count As Integer = -1
        SyncLock v_lock
            Try
                If a_sql.Trim <> "" Then
                    Using v_cmd As New SQLiteCommand(RemoteService.SqlServerDialect.rewrite(a_sql), v_cnn)
                        If a_params IsNot Nothing Then v_cmd.Parameters.AddRange(a_params.ToArray)
                        Using v_rd As SQLiteDataReader = v_cmd.ExecuteReader(If(v_fmtOnly, CommandBehavior.SchemaOnly, CommandBehavior.Default) Or If(v_browse, CommandBehavior.KeyInfo, CommandBehavior.Default))
                            Do
                                If v_rd.FieldCount > 0 Then writeResult(w, v_rd, If(a_inProc, &HFF, &HFD))
                            Loop While v_rd.NextResult()
                            v_count = v_rd.RecordsAffected
                        End Using
                    End Using
                End If
            Catch ex As Exception
                Console.WriteLine("  error: " & ex.Message & vbLf & "  in: " & a_sql)
                ' a failed batch leaves no transaction open, or the next "begin transaction" fails too
                If Not v_cnn.AutoCommit Then
                    Using v_rb As New SQLiteCommand("rollback", v_cnn)
                        v_rb.ExecuteNonQuery()
                    End Using
                End If
                w.errorToken(ex.Message.Replace(vbCr, "").Replace(vbLf, " "))
                w.done(If(a_inProc, &HFE, &HFD), 2, 0)
                Return
            End Try
        End SyncLock
        v_after.ForEach(AddressOf setOption)
        If a_inProc Then
            If v_count >= 0 Then w.done(&HFF, &H11, v_count)
            w.Write(CByte(&H79))
            w.Write(0)
            w.done(&HFE, 0, 0)
        Else
            w.done(&HFD, If(v_count >= 0, &H10, 0), Math.Max(v_count, 0))
        End If
    End Sub

    Private Sub setOption(ByVal a_m As Text.RegularExpressions.Match)
        Dim v_on As Boolean = a_m.Groups(2).Value.ToUpper = "ON"
        Select Case a_m.Groups(1).Value.ToUpper
            Case "FMTONLY" : v_fmtOnly = v_on
            Case "NO_BROWSETABLE" : v_browse = v_on
        End Select
    End Sub

    ''' <summary>COLMETADATA (with TABNAME and COLINFO under NO_BROWSETABLE), the rows, and a DONE with their count.</summary>
    Private Sub writeResult(ByVal w As TdsWriter, ByVal a_rd As SQLiteDataReader, ByVal a_done As Byte)
        Dim n As Integer = a_rd.FieldCount
        Dim v_decl(n - 1) As String
        For i As Integer = 0 To n - 1
            v_decl(i) = a_rd.GetDataTypeName(i)
        Next
        Dim v_schema As DataTable = If(v_browse, a_rd.GetSchemaTable(), Nothing)
        Dim v_rows As New List(Of Object())
        While Not v_fmtOnly AndAlso a_rd.Read()
            Dim v_row(n - 1) As Object
            a_rd.GetValues(v_row)
            v_rows.Add(v_row)
        End While
        Dim v_kinds(n - 1) As Char
        w.Write(CByte(&H81))
        w.Write(CUShort(n))
        For i As Integer = 0 To n - 1
            v_kinds(i) = kindOf(v_decl(i), v_rows, i)
            Dim v_isExpr As Boolean = v_schema IsNot Nothing AndAlso v_schema.Rows(i)("BaseTableName").ToString = ""
            w.Write(0)
            w.Write(CUShort(If(v_isExpr, 1, 9)))   ' nullable, read/write unless an expression
            Select Case v_kinds(i)
                Case "i"c, "l"c : w.Write(New Byte() {&H26, If(v_kinds(i) = "i"c, 4, 8)})
                Case "b"c : w.Write(New Byte() {&H68, 1})
                Case "f"c : w.Write(New Byte() {&H6D, 8})
                Case "x"c : w.Write(New Byte() {&HA5, &HFF, &HFF})
                Case Else : w.Write(New Byte() {&HE7, &HFF, &HFF, 9, 4, &HD0, 0, &H34})
            End Select
            w.Write(TdsWriter.bVarChar(a_rd.GetName(i)))
        Next
        If v_schema IsNot Nothing Then writeBrowseInfo(w, v_schema)
        For Each v_row As Object() In v_rows
            w.Write(CByte(&HD1))
            For i As Integer = 0 To n - 1
                writeValue(w, v_kinds(i), v_row(i))
            Next
        Next
        w.done(a_done, If(v_fmtOnly, 1, &H11), v_rows.Count, &HC1)   ' a select's count is no changed rows
    End Sub

    ''' <summary>TABNAME: the base tables; COLINFO: each column's table, key, hidden and expression marks and base name.</summary>
    Private Sub writeBrowseInfo(ByVal w As TdsWriter, ByVal a_schema As DataTable)
        Dim v_tables As New List(Of String)
        Dim v_info As New TdsWriter
        For Each v_r As DataRow In a_schema.Rows
            Dim v_table As String = v_r("BaseTableName").ToString
            If v_table <> "" AndAlso Not v_tables.Contains(v_table) Then v_tables.Add(v_table)
            Dim v_base As String = v_r("BaseColumnName").ToString
            Dim v_status As Integer = If(v_table = "", 4, 0) Or If(v_r("IsKey") Is DBNull.Value OrElse Not CBool(v_r("IsKey")), 0, 8) Or
                If(a_schema.Columns.Contains("IsHidden") AndAlso v_r("IsHidden") IsNot DBNull.Value AndAlso CBool(v_r("IsHidden")), &H10, 0)
            If v_base <> "" AndAlso v_base <> v_r("ColumnName").ToString Then v_status = v_status Or &H20
            v_info.Write(New Byte() {CByte(a_schema.Rows.IndexOf(v_r) + 1), CByte(v_tables.IndexOf(v_table) + 1), CByte(v_status)})
            If (v_status And &H20) <> 0 Then v_info.Write(TdsWriter.bVarChar(v_base))
        Next
        Dim v_names As New TdsWriter
        For Each v_t As String In v_tables
            v_names.Write(CByte(1))
            v_names.Write(CUShort(v_t.Length))
            v_names.Write(Text.Encoding.Unicode.GetBytes(v_t))
        Next
        w.token(&HA4, v_names.ToArray)
        w.token(&HA5, v_info.ToArray)
    End Sub

    ''' <summary>The column's type: i int, l bigint, b bit, f float, x varbinary(max), s nvarchar(max); the declared
    ''' type's, widened to what the values hold.</summary>
    Private Function kindOf(ByVal a_decl As String, ByVal a_rows As List(Of Object()), ByVal a_i As Integer) As Char
        Dim d As String = a_decl.ToUpper
        Dim k As Char = If(d = "", "?"c, If(d.Contains("BIGINT"), "l"c, If(d.Contains("INT"), "i"c, If(d = "BIT" OrElse d = "BOOLEAN", "b"c,
            If(d.Contains("REAL") OrElse d.Contains("FLOA") OrElse d.Contains("DOUB") OrElse d.Contains("DEC") OrElse d.Contains("NUM"), "f"c,
            If(d.Contains("BLOB") OrElse d.Contains("IMAGE") OrElse d.Contains("BINARY"), "x"c, "s"c))))))
        For Each v_row As Object() In a_rows
            Dim v As Object = v_row(a_i)
            If IsDBNull(v) Then Continue For
            Dim vk As Char = "s"c
            Select Case Type.GetTypeCode(v.GetType)
                Case TypeCode.Boolean : vk = "b"c
                Case TypeCode.Byte, TypeCode.Int16, TypeCode.Int32 : vk = "i"c
                Case TypeCode.Int64 : vk = If(CLng(v) >= Integer.MinValue AndAlso CLng(v) <= Integer.MaxValue, "i"c, "l"c)
                Case TypeCode.Single, TypeCode.Double, TypeCode.Decimal : vk = "f"c
                Case Else : If TypeOf v Is Byte() Then vk = "x"c
            End Select
            If k = "?"c Then
                k = vk
            ElseIf k <> vk AndAlso Not (k = "b"c AndAlso vk = "i"c) Then
                k = If("ilf".Contains(k) AndAlso "ilf".Contains(vk), "ilf"(Math.Max("ilf".IndexOf(k), "ilf".IndexOf(vk))), "s"c)
            End If
        Next
        Return If(k = "?"c, "s"c, k)
    End Function

    Private Sub writeValue(ByVal w As TdsWriter, ByVal a_kind As Char, ByVal v As Object)
        If IsDBNull(v) Then
            If "ilbf".Contains(a_kind) Then w.Write(CByte(0)) Else w.Write(ULong.MaxValue)
            Return
        End If
        Select Case a_kind
            Case "i"c
                w.Write(CByte(4))
                w.Write(CInt(v))
            Case "l"c
                w.Write(CByte(8))
                w.Write(CLng(v))
            Case "b"c
                w.Write(New Byte() {1, If(CBool(v), 1, 0)})
            Case "f"c
                w.Write(CByte(8))
                w.Write(CDbl(v))
            Case Else
                Dim b As Byte() = If(a_kind = "x"c, TryCast(v, Byte()), Text.Encoding.Unicode.GetBytes(Convert.ToString(v, Globalization.CultureInfo.InvariantCulture)))
                w.Write(CULng(b.Length))
                If b.Length > 0 Then
                    w.Write(b.Length)
                    w.Write(b)
                End If
                w.Write(0)
        End Select
    End Sub
End Class

''' <summary>Token stream writer (little-endian, as TDS tokens are).</summary>
Friend Class TdsWriter
    Inherits IO.BinaryWriter

    Sub New()
        MyBase.New(New IO.MemoryStream)
    End Sub

    Public Function ToArray() As Byte()
        Return CType(BaseStream, IO.MemoryStream).ToArray
    End Function

    Public Shared Function bVarChar(ByVal a_s As String) As Byte()
        Return New Byte() {CByte(a_s.Length)}.Concat(Text.Encoding.Unicode.GetBytes(a_s)).ToArray
    End Function

    ''' <summary>A token whose data follows a USHORT length.</summary>
    Public Sub token(ByVal a_type As Byte, ByVal a_data As Byte())
        Write(a_type)
        Write(CUShort(a_data.Length))
        Write(a_data)
    End Sub

    Public Sub envChange(ByVal a_type As Byte, ByVal a_new As Byte(), ByVal a_old As Byte())
        token(&HE3, New Byte() {a_type}.Concat(a_new).Concat(a_old).ToArray)
    End Sub

    Public Sub done(ByVal a_token As Byte, ByVal a_status As Integer, ByVal a_count As Long, Optional ByVal a_curCmd As Integer = 0)
        Write(a_token)
        Write(CUShort(a_status))
        Write(CUShort(a_curCmd))
        Write(a_count)
    End Sub

    Public Sub errorToken(ByVal a_msg As String)
        Dim e As New TdsWriter
        ' Every error carries number 50000, state 1 and class 16, whatever failed. SQL Server
        ' sends each error's own number, so a client that tests SqlException.Number always sees
        ' 50000 here.
        e.Write(50000)
        e.Write(New Byte() {1, 16})
        e.Write(CUShort(a_msg.Length))
        e.Write(Text.Encoding.Unicode.GetBytes(a_msg))
        e.Write(bVarChar("SqlServer"))
        e.Write(CByte(0))
        e.Write(1)
        token(&HAA, e.ToArray)
    End Sub
End Class
