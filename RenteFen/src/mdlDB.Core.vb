<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("RenteFen.Tests")>

Partial Module mdlDB

    ''' <summary>The text with every html tag removed.</summary>
    Public Function returnString_HtmlTagEliminate(ByVal a_st As String) As String
        Return System.Text.RegularExpressions.Regex.Replace(sd(a_st).ToString, "<[^>]*>", "")
    End Function

    ''' <summary>A value of the program's config file (appSettings), or a_default when it has none.</summary>
    Public Function getAppSetting(ByVal a_key As String, ByVal a_default As String) As String
        Dim l_val As String = System.Configuration.ConfigurationManager.AppSettings(a_key)
        If l_val Is Nothing Then Return a_default
        Return l_val
    End Function

    ''' <summary>A file path of the config file; a relative one is taken beside the program.</summary>
    Public Function getAppSettingPath(ByVal a_key As String, ByVal a_default As String) As String
        Dim l_val As String = getAppSetting(a_key, a_default)
        If l_val.Trim.Equals("") OrElse System.IO.Path.IsPathRooted(l_val) OrElse l_val.Contains(":\") Then Return l_val
        Return System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, l_val)
    End Function

    ''' <summary>The Password part of an SQLite connection string; none when the password is empty (an empty one fails to open).</summary>
    Public Function sqlitePassPart() As String
        If sd(v_SQLiteNadadFilePass).ToString.Equals("") Then Return ""
        Return "Password=" & v_SQLiteNadadFilePass & ";"
    End Function

End Module
