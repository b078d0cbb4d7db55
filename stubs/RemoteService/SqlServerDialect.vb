' Stand-in part: lets the SQL Server SQL the program sends run on SQLite. Registers the SQL Server functions the program's
' SQL calls and rewrites the few forms SQLite lacks (top N, + between strings, batches without ";", delete without from,
' dbo. prefixes, N'..' literals, convert(type, ..), isnull/left/right as function names, begin/commit tran, set xact_abort).
Public Module SqlServerDialect

    Private Class Tok
        Public K As Char   ' s string, w word, b [bracket], o operator, _ space
        Public T As String
        Sub New(ByVal a_k As Char, ByVal a_t As String)
            K = a_k
            T = a_t
        End Sub
    End Class

    Private ReadOnly v_stringFuncs As String() = {"ltrim", "rtrim", "str", "sqlleft", "sqlright", "substring", "substr", "replace", "convert", "lower", "upper"}

    Private Function tokenize(ByVal a_sql As String) As List(Of Tok)
        Dim v_l As New List(Of Tok)
        Dim i As Integer = 0
        While i < a_sql.Length
            Dim c As Char = a_sql(i)
            Dim j As Integer = i + 1
            If (c = "N"c OrElse c = "n"c) AndAlso j < a_sql.Length AndAlso a_sql(j) = "'"c AndAlso (i = 0 OrElse Not isWordChar(a_sql(i - 1))) Then
                i += 1
                Continue While
            ElseIf c = "'"c Then
                Do While j < a_sql.Length
                    If a_sql(j) = "'"c Then
                        If j + 1 < a_sql.Length AndAlso a_sql(j + 1) = "'"c Then
                            j += 2
                            Continue Do
                        End If
                        j += 1
                        Exit Do
                    End If
                    j += 1
                Loop
                v_l.Add(New Tok("s"c, a_sql.Substring(i, j - i)))
            ElseIf c = "["c Then
                j = a_sql.IndexOf("]"c, i)
                j = If(j < 0, a_sql.Length, j + 1)
                v_l.Add(New Tok("b"c, a_sql.Substring(i, j - i)))
            ElseIf c = "-"c AndAlso j < a_sql.Length AndAlso a_sql(j) = "-"c Then
                j = a_sql.IndexOf(vbLf, i)
                j = If(j < 0, a_sql.Length, j)
                v_l.Add(New Tok("_"c, " "))
            ElseIf Char.IsWhiteSpace(c) Then
                While j < a_sql.Length AndAlso Char.IsWhiteSpace(a_sql(j))
                    j += 1
                End While
                v_l.Add(New Tok("_"c, a_sql.Substring(i, j - i)))
            ElseIf isWordChar(c) Then
                While j < a_sql.Length AndAlso (isWordChar(a_sql(j)) OrElse (Char.IsDigit(c) AndAlso a_sql(j) = "."c))
                    j += 1
                End While
                v_l.Add(New Tok("w"c, a_sql.Substring(i, j - i)))
            Else
                If j < a_sql.Length AndAlso "<>!|".Contains(c) AndAlso "=>|".Contains(a_sql(j)) Then j += 1
                v_l.Add(New Tok("o"c, a_sql.Substring(i, j - i)))
            End If
            i = j
        End While
        Return v_l
    End Function

    Private Function isWordChar(ByVal c As Char) As Boolean
        Return Char.IsLetterOrDigit(c) OrElse c = "_"c OrElse c = "@"c OrElse c = "#"c
    End Function

    Private Function isW(ByVal a_t As Tok, ByVal a_word As String) As Boolean
        Return a_t IsNot Nothing AndAlso (a_t.K = "w"c OrElse a_t.K = "b"c) AndAlso a_t.T.Trim("["c, "]"c).Equals(a_word, StringComparison.OrdinalIgnoreCase)
    End Function

    ''' <summary>index of the next/previous token that is not space, or -1</summary>
    Private Function sig(ByVal a_l As List(Of Tok), ByVal a_i As Integer, ByVal a_step As Integer) As Integer
        Dim i As Integer = a_i + a_step
        While i >= 0 AndAlso i < a_l.Count
            If a_l(i).K <> "_"c Then Return i
            i += a_step
        End While
        Return -1
    End Function

    Private Function tokAt(ByVal a_l As List(Of Tok), ByVal a_i As Integer) As Tok
        Return If(a_i >= 0 AndAlso a_i < a_l.Count, a_l(a_i), Nothing)
    End Function

    Private Function matching(ByVal a_l As List(Of Tok), ByVal a_i As Integer, ByVal a_step As Integer) As Integer
        Dim d As Integer = 0
        Dim i As Integer = a_i
        While i >= 0 AndAlso i < a_l.Count
            If a_l(i).T = "(" Then d += a_step
            If a_l(i).T = ")" Then d -= a_step
            If d = 0 Then Return i
            i += a_step
        End While
        Return -1
    End Function

    ''' <summary>True when the call whose "(" is at a_open yields text.</summary>
    Private Function isTextCall(ByVal a_l As List(Of Tok), ByVal a_open As Integer) As Boolean
        Dim v_fn As Tok = tokAt(a_l, sig(a_l, a_open, -1))
        If v_fn Is Nothing OrElse v_fn.K <> "w"c Then Return False
        If v_stringFuncs.Contains(v_fn.T.ToLower) Then Return True
        Dim v_close As Integer = matching(a_l, a_open, 1)
        If v_close < 0 Then Return False
        If isW(v_fn, "ifnull") OrElse isW(v_fn, "coalesce") Then
            Dim v_last As Tok = tokAt(a_l, sig(a_l, v_close, -1))
            Return v_last IsNot Nothing AndAlso v_last.K = "s"c
        End If
        If isW(v_fn, "cast") Then
            For k As Integer = a_open To v_close
                If a_l(k).K = "w"c AndAlso a_l(k).T.ToLower.Contains("char") Then Return True
            Next
        End If
        Return False
    End Function

    Public Function rewrite(ByVal a_sql As String) As String
        Dim v_l As List(Of Tok) = tokenize(a_sql)
        ' 1: names, select .. into T → create table T as select ..
        Dim i As Integer = 0
        Dim v_depth0 As Integer = 0
        Dim v_selAt As Integer = -1
        Dim v_updTable As String = ""
        While i < v_l.Count
            Dim v_t As Tok = v_l(i)
            Dim v_next As Tok = tokAt(v_l, sig(v_l, i, 1))
            If v_t.T = "(" Then v_depth0 += 1
            If v_t.T = ")" Then v_depth0 -= 1
            If v_depth0 = 0 AndAlso (isW(v_t, "insert") OrElse isW(v_t, "update") OrElse isW(v_t, "delete")) Then v_selAt = -1
            If v_depth0 = 0 AndAlso isW(v_t, "select") AndAlso Not (isW(tokAt(v_l, sig(v_l, i, -1)), "union") OrElse isW(tokAt(v_l, sig(v_l, i, -1)), "all")) Then v_selAt = i
            If v_depth0 = 0 AndAlso isW(v_t, "into") AndAlso v_selAt >= 0 AndAlso v_next IsNot Nothing Then
                Dim v_name As String = v_next.T
                v_l.RemoveRange(i, sig(v_l, i, 1) - i + 1)
                v_l.Insert(v_selAt, New Tok("w"c, "create table " & v_name & " as "))
                v_selAt = -1
                i += 1
                Continue While
            End If
            If isW(v_t, "dbo") AndAlso v_next IsNot Nothing AndAlso v_next.T = "." Then
                Dim v_dot As Integer = sig(v_l, i, 1)
                v_l.RemoveRange(i, v_dot - i + 1)
                Dim v_p As Integer = sig(v_l, i, -1)
                If v_p >= 1 AndAlso v_l(v_p).T = "." AndAlso "wb".Contains(v_l(v_p - 1).K) Then
                    v_l.RemoveRange(v_p - 1, i - v_p + 1)
                    i = v_p - 1
                End If
                Continue While
            End If
            If v_t.K = "w"c AndAlso v_next IsNot Nothing AndAlso v_next.T = "(" Then
                Select Case v_t.T.ToLower
                    Case "cast"
                        ' cast(x as time/date..) → sqlcast(x, 'time'): SQLite's cast would read '10:00:00' as 10
                        Dim v_close As Integer = matching(v_l, sig(v_l, i, 1), 1)
                        Dim v_ty As Integer = If(v_close > 0, sig(v_l, v_close, -1), -1)
                        Dim v_as As Integer = If(v_ty > 0, sig(v_l, v_ty, -1), -1)
                        If v_as > 0 AndAlso isW(v_l(v_as), "as") AndAlso (v_l(v_ty).T.ToLower.Contains("date") OrElse isW(v_l(v_ty), "time")) Then
                            v_l(v_as) = New Tok("o"c, ",")
                            v_l(v_ty) = New Tok("s"c, "'" & v_l(v_ty).T & "'")
                            v_t.T = "sqlcast"
                        End If
                    Case "isnull" : v_t.T = "ifnull"
                    Case "left" : v_t.T = "sqlleft"
                    Case "right" : v_t.T = "sqlright"
                    Case "convert", "datediff"
                        ' the type or date part becomes a text argument
                        Dim v_a As Integer = sig(v_l, sig(v_l, i, 1), 1)
                        Dim v_e As Integer = v_a
                        Dim v_d As Integer = 0
                        While v_e < v_l.Count AndAlso Not (v_d = 0 AndAlso v_l(v_e).T = ",")
                            If v_l(v_e).T = "(" Then v_d += 1
                            If v_l(v_e).T = ")" Then v_d -= 1
                            v_e += 1
                        End While
                        If v_a > 0 AndAlso v_e < v_l.Count Then
                            Dim v_type As String = String.Join("", v_l.GetRange(v_a, v_e - v_a).Select(Function(x) x.T)).Trim
                            v_l.RemoveRange(v_a, v_e - v_a)
                            v_l.Insert(v_a, New Tok("s"c, "'" & v_type & "'"))
                        End If
                End Select
            End If
            If isW(v_t, "tran") Then v_t.T = "transaction"
            ' set xact_abort on/off: dropped; here a batch stops at its first error and its transaction is rolled back
            If isW(v_t, "set") AndAlso isW(v_next, "xact_abort") Then
                v_l.RemoveRange(i, sig(v_l, sig(v_l, i, 1), 1) - i + 1)
                Continue While
            End If
            ' truncate table T (SQL Server) → delete from T
            If isW(v_t, "truncate") AndAlso isW(v_next, "table") Then
                ' SQL Server's truncate also resets an identity column to its seed. This delete
                ' leaves any SQLite AUTOINCREMENT counter where it was.
                v_t.T = "delete"
                v_next.T = "from"
            End If
            ' update T set T.c = .. → set c = ..: SQLite names no table before a column it sets
            If isW(v_t, "update") AndAlso v_next IsNot Nothing Then v_updTable = v_next.T
            Dim v_col As Integer = sig(v_l, sig(v_l, i, 1), 1)
            If v_updTable <> "" AndAlso isW(v_t, v_updTable) AndAlso v_next IsNot Nothing AndAlso v_next.T = "." AndAlso tokAt(v_l, sig(v_l, v_col, 1)) IsNot Nothing AndAlso v_l(sig(v_l, v_col, 1)).T = "=" AndAlso
                (isW(tokAt(v_l, sig(v_l, i, -1)), "set") OrElse tokAt(v_l, sig(v_l, i, -1))?.T = ",") Then
                v_l.RemoveRange(i, v_col - i)
                Continue While
            End If
            ' insert into T (..) (select ..) → insert into T (..) select ..: SQLite takes no brackets round an insert's select
            If v_t.T = "(" AndAlso isW(v_next, "select") AndAlso tokAt(v_l, sig(v_l, i, -1))?.T = ")" AndAlso matching(v_l, i, 1) > 0 Then
                v_l.RemoveAt(matching(v_l, i, 1))
                v_l.RemoveAt(i)
                v_depth0 -= 1
                Continue While
            End If
            ' nvarchar(max) → nvarchar: SQLite takes only a number as a type's size
            Dim v_open As Integer = sig(v_l, i, -1)
            If isW(v_t, "max") AndAlso v_next IsNot Nothing AndAlso v_next.T = ")" AndAlso v_open >= 0 AndAlso v_l(v_open).T = "(" Then
                v_l.RemoveRange(v_open, sig(v_l, i, 1) - v_open + 1)
                v_depth0 -= 1
                i = v_open
                Continue While
            End If
            i += 1
        End While
        ' 2: + between strings
        For i = 0 To v_l.Count - 1
            If v_l(i).T <> "+" Then Continue For
            Dim v_p As Tok = tokAt(v_l, sig(v_l, i, -1))
            Dim v_n As Integer = sig(v_l, i, 1)
            Dim v_isText As Boolean = False
            If v_p IsNot Nothing AndAlso v_p.K = "s"c Then v_isText = True
            If v_p IsNot Nothing AndAlso v_p.T = ")" AndAlso isTextCall(v_l, matching(v_l, sig(v_l, i, -1), -1)) Then v_isText = True
            If v_n >= 0 AndAlso v_l(v_n).K = "s"c Then v_isText = True
            If v_n >= 0 AndAlso v_l(v_n).K = "w"c AndAlso tokAt(v_l, sig(v_l, v_n, 1)) IsNot Nothing AndAlso v_l(sig(v_l, v_n, 1)).T = "(" AndAlso isTextCall(v_l, sig(v_l, v_n, 1)) Then v_isText = True
            If v_isText Then v_l(i).T = "||"
        Next
        ' 3: statements, top N, delete without from
        Dim v_out As New System.Text.StringBuilder
        Dim v_depth As Integer = 0
        Dim v_limit As New Dictionary(Of Integer, String)
        Dim v_kind As String = ""
        Dim v_seenBody As Boolean = False
        Dim v_prev As Tok = Nothing
        i = 0
        While i < v_l.Count
            Dim v_t As Tok = v_l(i)
            If v_t.T = ")" Then
                flushLimit(v_out, v_limit, v_depth)
                v_depth -= 1
            ElseIf v_t.T = "(" Then
                v_depth += 1
            ElseIf v_t.K = "w"c AndAlso v_depth = 0 Then
                Dim v_w As String = v_t.T.ToLower
                Dim v_split As Boolean = False
                Select Case v_w
                    Case "insert", "update", "delete", "begin", "commit", "rollback"
                        v_split = v_kind <> "" AndAlso Not (v_kind = "begin" AndAlso v_prev IsNot Nothing AndAlso isW(v_prev, "begin"))
                    Case "select"
                        If v_prev IsNot Nothing AndAlso (isW(v_prev, "union") OrElse isW(v_prev, "all") OrElse isW(v_prev, "except") OrElse isW(v_prev, "intersect")) Then
                        ElseIf v_kind = "insert" AndAlso Not v_seenBody Then
                            v_seenBody = True
                        Else
                            v_split = v_kind <> ""
                        End If
                    Case "values"
                        v_seenBody = True
                    Case "union", "except", "intersect"
                        flushLimit(v_out, v_limit, 0)
                End Select
                If v_split Then
                    flushLimit(v_out, v_limit, 0)
                    v_out.Append(";" & vbLf)
                    v_kind = ""
                End If
                If v_kind = "" Then
                    v_kind = If(v_w.StartsWith("create table"), "insert", v_w)
                    v_seenBody = False
                End If
            End If
            If isW(v_t, "select") Then
                Dim v_a As Integer = sig(v_l, i, 1)
                If isW(tokAt(v_l, v_a), "distinct") Then v_a = sig(v_l, v_a, 1)
                If isW(tokAt(v_l, v_a), "top") Then
                    Dim v_b As Integer = sig(v_l, v_a, 1)
                    Dim v_n As String = ""
                    If tokAt(v_l, v_b) IsNot Nothing AndAlso v_l(v_b).T = "(" Then
                        v_n = v_l(sig(v_l, v_b, 1)).T
                        v_b = sig(v_l, sig(v_l, v_b, 1), 1)
                    ElseIf tokAt(v_l, v_b) IsNot Nothing Then
                        v_n = v_l(v_b).T
                    End If
                    v_limit(v_depth) = v_n
                    v_l.RemoveRange(v_a, v_b - v_a + 1)
                End If
            End If
            If isW(v_t, "delete") AndAlso Not isW(tokAt(v_l, sig(v_l, i, 1)), "from") Then
                v_t = New Tok("w"c, v_t.T & " from")
            End If
            v_out.Append(v_t.T)
            If v_t.K <> "_"c Then v_prev = v_t
            i += 1
        End While
        flushLimit(v_out, v_limit, 0)
        Return v_out.ToString
    End Function

    Private Sub flushLimit(ByVal a_out As System.Text.StringBuilder, ByVal a_limit As Dictionary(Of Integer, String), ByVal a_depth As Integer)
        If a_limit.ContainsKey(a_depth) Then
            a_out.Append(" limit " & a_limit(a_depth) & " ")
            a_limit.Remove(a_depth)
        End If
    End Sub

    ' ---- SQL Server functions the program's SQL calls ----

    Private Class SqlFn
        Inherits System.Data.SQLite.SQLiteFunction
        Private v_name As String
        Sub New(ByVal a_name As String)
            v_name = a_name
        End Sub
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            Return callFn(v_name, args)
        End Function
    End Class

    Public Sub bindFunctions(ByVal a_cnn As System.Data.SQLite.SQLiteConnection)
        For Each v_f As String In {"len:1", "str:-1", "isnumeric:1", "getdate:0", "sysdatetime:0", "convert:-1", "datediff:3", "sqlleft:2", "sqlright:2", "sqlcast:2"}
            Dim v_p As String() = v_f.Split(":"c)
            a_cnn.BindFunction(New System.Data.SQLite.SQLiteFunctionAttribute(v_p(0), CInt(v_p(1)), System.Data.SQLite.FunctionType.Scalar), New SqlFn(v_p(0)))
        Next
    End Sub

    Private Function callFn(ByVal a_name As String, ByVal a_args() As Object) As Object
        Dim v_null As Boolean = a_args.Length > 0 AndAlso IsDBNull(a_args(a_args.Length - 1))
        Select Case a_name
            Case "getdate", "sysdatetime"
                ' Both names give text in local time with three fractional digits. SQL Server
                ' gives a date value instead: datetime for getdate, and seven fractional digits
                ' for sysdatetime.
                Return Now.ToString("yyyy-MM-dd HH:mm:ss.fff")
            Case "len"
                Return If(v_null, DBNull.Value, CStr(a_args(0)).TrimEnd(" "c).Length)
            Case "isnumeric"
                Dim v_d As Double
                Return If(Not v_null AndAlso Double.TryParse(CStr(a_args(0)).Trim, System.Globalization.NumberStyles.Any, System.Globalization.CultureInfo.InvariantCulture, v_d), 1, 0)
            Case "str"
                If IsDBNull(a_args(0)) Then Return DBNull.Value
                Dim v_len As Integer = If(a_args.Length > 1, CInt(a_args(1)), 10)
                Dim v_dec As Integer = If(a_args.Length > 2, CInt(a_args(2)), 0)
                ' SQL Server's str gives a string of '*' of the given length when the number does
                ' not fit, as str(12345, 3) gives '***'. Here PadLeft never shortens, so the full
                ' '12345' comes back.
                Return Math.Round(CDbl(a_args(0)), v_dec).ToString("F" & v_dec, System.Globalization.CultureInfo.InvariantCulture).PadLeft(v_len)
            Case "sqlleft", "sqlright"
                If IsDBNull(a_args(0)) Then Return DBNull.Value
                Dim v_s As String = CStr(a_args(0))
                ' A negative length is clamped to 0 here and gives an empty string, where SQL
                ' Server raises an invalid length error.
                Dim v_n As Integer = Math.Min(Math.Max(CInt(a_args(1)), 0), v_s.Length)
                Return If(a_name = "sqlleft", v_s.Substring(0, v_n), v_s.Substring(v_s.Length - v_n))
            Case "sqlcast"
                Return callFn("convert", {a_args(1), a_args(0)})
            Case "convert"
                If IsDBNull(a_args(1)) Then Return DBNull.Value
                ' convert is bound with any number of arguments, so a third argument, SQL Server's
                ' style code, is ignored. A date converted to text keeps this database's own text
                ' form.
                Dim v_type As String = CStr(a_args(0)).ToLower
                Dim v_s As String = Convert.ToString(a_args(1), System.Globalization.CultureInfo.InvariantCulture)
                If v_type.StartsWith("time") Then Return msDot(If(v_s.Contains(" "), v_s.Substring(v_s.IndexOf(" ") + 1), v_s))
                If v_type = "date" Then Return v_s.Split(" "c)(0)
                ' CLng rounds, so 12.7 becomes 13 here, where SQL Server truncates a number to 12.
                ' Val reads only a leading number, so 'abc' becomes 0 and '12abc' becomes 12
                ' instead of a conversion error.
                If v_type.StartsWith("int") OrElse v_type.StartsWith("bigint") Then Return CLng(Val(v_s))
                If v_type.StartsWith("decimal") OrElse v_type.StartsWith("numeric") OrElse v_type.StartsWith("float") Then Return Val(v_s)
                ' A length such as varchar(5) is not applied. convert(varchar(5), 'abcdefgh')
                ' returns the whole text here, where SQL Server cuts it to 'abcde'.
                Return v_s
            Case "datediff"
                If IsDBNull(a_args(1)) OrElse IsDBNull(a_args(2)) Then Return DBNull.Value
                ' the part's boundaries crossed, as SQL Server counts
                Dim v_unit As Long = TimeSpan.TicksPerDay
                Select Case CStr(a_args(0)).ToLower
                    Case "second", "ss", "s" : v_unit = TimeSpan.TicksPerSecond
                    Case "minute", "mi", "n" : v_unit = TimeSpan.TicksPerMinute
                    Case "hour", "hh" : v_unit = TimeSpan.TicksPerHour
                End Select
                Return toDate(a_args(2)).Ticks \ v_unit - toDate(a_args(1)).Ticks \ v_unit
        End Select
        Return DBNull.Value
    End Function

    Private Function toDate(ByVal a_v As Object) As DateTime
        Dim v_s As String = msDot(CStr(a_v).Trim)
        Dim v_ts As TimeSpan
        If TimeSpan.TryParse(v_s, v_ts) Then Return DateTime.MinValue.Add(v_ts)
        Return DateTime.Parse(v_s, System.Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>hh:mm:ss:fff (milliseconds after a colon, as SQL Server reads them) → hh:mm:ss.fff.</summary>
    Private Function msDot(ByVal a_s As String) As String
        Return System.Text.RegularExpressions.Regex.Replace(a_s, "(\d+:\d+:\d+):(\d+)\s*$", "$1.$2")
    End Function
End Module
