Imports System.Data.SqlClient
Imports System.Data.SQLite

Imports MySql.Data
Imports MySql.Data.MySqlClient


Partial Module mdlDB


#Region "Public Properties"

    ''' <summary>
    ''' Holds the signed-in user. setCurrUser assigns it, and getDate, getDateTime, the local branch
    ''' of getServerDate and the font routines all read it, so it must be set before any of them
    ''' runs.
    ''' </summary>
    Public g_UserCurr As NORVEVIAUserCurr

    Public g_AppNO As Integer = 1

    Public g_tabCTL As TabControl = Nothing

    Private vg_mdiForm As Form

    Public g_taghtiCNT As Integer = 100

    ''' <summary>
    ''' The value includes its own double quotes, so it can be dropped straight in as an attribute
    ''' value. Its Tahoma/14px defaults match the defaults fetchUserFont uses, and setUserFontStr
    ''' rebuilds it.
    ''' </summary>
    Public g_matnStyle As String = """font-family: Tahoma, Times, serif;font-size: 14px;"""

    ''' <summary>
    ''' These marker texts are public and can be changed. Any code that joins text with one of them
    ''' and code that later splits on it must use the same value.
    ''' </summary>
    Public v_sepText As String = ",MAIP140PIAM,"
    Public v_sepTextRow As String = "RAIP140PIAR"
    Public v_sepTextRet As String = ",ReNORVEVIA1sdA40PIAT,"
    Public v_sepTextRowRet As String = "ReNORVEVIA,1sdA40,PIAT"
    Public v_sepTextAllContent As String = "CCAIP140PIACC"
    Public v_sepTextReg As String = "MAIP140PIAM"
    Public v_sepParam As String = "DM22P12a94IlEn"
    Public v_sepParamVlu As String = "VVLLu14091Mm2Mm3M"

    ''' <summary>
    ''' While the tab control exists and is visible, callers get Nothing instead of the stored form.
    ''' The stored value is kept and comes back as soon as the tab control is hidden or cleared.
    ''' </summary>
    Public Property g_mdiForm As Form
        Get
            If g_tabCTL IsNot Nothing AndAlso g_tabCTL.Visible = True Then
                Return Nothing
            Else
                Return vg_mdiForm
            End If
        End Get
        Set(ByVal value As Form)
            vg_mdiForm = value
        End Set
    End Property

    Private v_dtCMKey As DataTable

    Private v_dtLwTopic As DataTable
    ''' <summary>
    ''' Loaded once on first read and then served from the cache. Assigning Nothing makes the next
    ''' read query again, through getDT, which goes to the remote database while v_useInternetDb is
    ''' True.
    ''' </summary>
    Public Property dtCMKeywordNahad() As DataTable
        Get
            If v_dtCMKey Is Nothing Then
                Dim caller As String = "mdlDB.dtCMKeywordNahad"
                v_dtCMKey = getDT("select ID,CAPTION from cmkeyword order by caption", caller)

            End If


            Return v_dtCMKey
        End Get
        Set(ByVal value As DataTable)
            v_dtCMKey = value
        End Set
    End Property

    Public Property dtTopicNahad() As DataTable
        Get
            If v_dtLwTopic Is Nothing Then
                Dim caller As String = "mdlDB.dtTopicNahad"
                ' The filter id=-1 is there to get the four-column layout for the result table.
                ' Any row whose id really is -1 would also be kept. getNahadTopicTree then fills
                ' in only id and caption, so F_PARENTID and HIERARCHY stay null in the rows it
                ' adds.
                v_dtLwTopic = getDT("select ID,CAPTION,coalesce(F_PARENTID,0) 'F_PARENTID', HIERARCHY from lwtopic where id=-1", caller)
                getNahadTopicTree(Nothing, v_dtLwTopic)
            End If


            Return v_dtLwTopic
        End Get
        Set(ByVal value As DataTable)
            v_dtLwTopic = value
        End Set
    End Property
#End Region

#Region "Nahad"

    ''' <summary>
    ''' Builds a flat, depth-first list of the topic tree in a_dtRet. The top call (a_dt Nothing)
    ''' loads every topic and starts from the roots, where parent is 0. Each added row is followed
    ''' at once by its descendants.
    ''' </summary>
    Private Sub getNahadTopicTree(ByVal a_dt As DataTable, ByRef a_dtRet As DataTable, Optional ByVal a_parentCap As String = "")
        Application.DoEvents()
        Dim v_dtx As DataTable = a_dt
        If a_dt Is Nothing Then
            Dim v_k = "select ID,CAPTION,coalesce(F_PARENTID,0) 'F_PARENTID', HIERARCHY from lwtopic order by F_PARENTID,caption"
            ' Goes through getSQLiteNahadDT, so the rows come from the remote database whenever
            ' v_useInternetDb is True, not from the local file.
            v_dtx = getSQLiteNahadDT(v_k)
        End If
        ' Copy is taken before the root filter is applied, and a copied table starts with an
        ' unfiltered view. v_dtNext therefore always holds every topic, which the child filter
        ' below needs. Each recursion level makes another full copy.
        Dim v_dtNext As DataTable = v_dtx.Copy()
        If a_dt Is Nothing Then
            v_dtx.DefaultView.RowFilter = "F_PARENTID=0"
        End If
        Dim v_dtROW As DataRow

        For Each v_drv As DataRowView In v_dtx.DefaultView
            v_dtROW = a_dtRet.NewRow
            v_dtROW("id") = v_drv("id")
            If a_parentCap.Trim.Equals("") Then
                v_dtROW("caption") = v_drv("caption")

            Else
                ' Captions grow toward the root. For example, root "Tax" (id 5) stays "Tax", its
                ' child "Income" becomes "Income-Tax", and a grandchild "Rates" becomes
                ' "Rates-Income-Tax".
                v_dtROW("caption") = v_drv("caption") & "-" & a_parentCap
            End If

            v_dtROW.EndEdit()
            a_dtRet.Rows.Add(v_dtROW)

            ' Filtering the full copy by this row's id selects its direct children. The filtered
            ' copy becomes a_dt of the recursive call, which iterates just that view. A parent
            ' cycle in the data would recurse without end.
            v_dtNext.DefaultView.RowFilter = "f_parentid=" & v_drv("id").ToString.Trim
            If v_dtNext.DefaultView.Count > 0 Then
                getNahadTopicTree(v_dtNext, a_dtRet, v_dtROW("caption").ToString.Trim)
            End If
        Next
    End Sub

#End Region

#Region "Sqlite Android"
    Public v_androidDBFilePath As String = getAppSettingPath("SQLitePathAndroid", "C:\Users\user\Desktop\Mobile\Android\aipedastiar.norvevia")

    Function androidCnnSt() As String
        Return "Data Source=" & v_androidDBFilePath & ";Version=3;UseUTF16Encoding=True;"
    End Function

    Public v_androidCnn As SQLiteConnection

    ''' <summary>
    ''' One shared connection is created lazily and reopened whenever it is not open. If opening
    ''' fails, a message box is shown and the exception is rethrown to the caller.
    ''' </summary>
    Function getAndroidCnn() As SQLiteConnection
        Try
            If v_androidCnn Is Nothing Then
                v_androidCnn = New SQLiteConnection(androidCnnSt)
            End If

            If v_androidCnn.State <> ConnectionState.Open Then
                v_androidCnn.Open()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            Throw
        End Try
        Return v_androidCnn
    End Function

    Function getAndroidDA(ByVal a_selectText As String) As SQLiteDataAdapter
        Return New SQLiteDataAdapter(a_selectText, getAndroidCnn)
    End Function

    ''' <summary>
    ''' The command builder derives insert, update and delete commands from the select text. By the
    ''' usual ADO.NET rule, that select must read a single table that has a primary key or unique
    ''' column.
    ''' </summary>
    Function getAndroidDAComplete(ByVal a_selectText As String) As SQLiteDataAdapter
        Dim da As New SQLiteDataAdapter(a_selectText, getAndroidCnn)
        Dim cmb As New SQLiteCommandBuilder(da)
        da.InsertCommand = cmb.GetInsertCommand
        da.UpdateCommand = cmb.GetUpdateCommand
        da.DeleteCommand = cmb.GetDeleteCommand

        Return da
    End Function

    Function getAndroidCmd(ByVal a_query As String) As SQLiteCommand
        Dim oCmd As New SQLiteCommand(a_query)
        oCmd.CommandType = CommandType.Text
        oCmd.Connection = getAndroidCnn()
        Return oCmd

    End Function

    Sub androidExec(ByVal a_query As String)
        Dim oCmd = getAndroidCmd(a_query)
        oCmd.ExecuteNonQuery()
    End Sub

    Function getAndroidDT(ByVal a_select As String) As DataTable
        Dim dt As New DataTable
        getAndroidDA(a_select).Fill(dt)
        Return dt
    End Function


#End Region




#Region "SQLite Nahad"
    Public v_SQLiteNadadFilePass As String = getAppSetting("SQLitePassword", "<SQLITE_DB_PASSWORD>")
    ''' <summary>
    ''' This connection string is fixed once, when the module initializes, from the path setting and
    ''' sqlitePassPart. Changing v_SQLiteNadadFilePath later does not affect connections built from
    ''' it.
    ''' </summary>
    Private v_SQLiteCnnStCust As String = "Data Source=" & getAppSettingPath("SQLitePathLawBrowser", "D:\NORVEVIA\LawBrowser4.db") & ";Version=3;UseUTF16Encoding=True;" & sqlitePassPart()
    Public v_SQLiteNadadFilePath As String = getAppSettingPath("SQLitePathLawBrowser", "D:\NORVEVIA\LawBrowser4.db")

    ''' <summary>
    ''' A new connection is opened on every call and is not cached. The caller owns it and must
    ''' close it. A fresh connection is always closed, so the state check always opens it.
    ''' </summary>
    Public Function getSQLiteCnnCustNew() As SQLiteConnection
        Dim v_oCnn As SQLiteConnection = New SQLiteConnection(v_SQLiteCnnStCust)
        If v_oCnn.State <> ConnectionState.Open Then
            v_oCnn.Open()

        End If
        Return v_oCnn
    End Function

    Public v_sqliteCnnCust As SQLiteConnection
    ''' <summary>
    ''' Shared, lazily created connection on the fixed connection string. It is reopened on the next
    ''' call if something closed it.
    ''' </summary>
    Public Function getSQLiteCnnCust() As SQLiteConnection

        If v_sqliteCnnCust Is Nothing Then
            v_sqliteCnnCust = New SQLiteConnection(v_SQLiteCnnStCust)

        End If
        If v_sqliteCnnCust.State <> ConnectionState.Open Then
            v_sqliteCnnCust.Open()

        End If

        Return v_sqliteCnnCust
    End Function

    Public Function getSQLiteDACust(ByVal a_selectText As String, Optional ByRef a_cnn As SQLiteConnection = Nothing) As SQLiteDataAdapter
        If Not a_cnn Is Nothing Then
            Return New SQLiteDataAdapter(a_selectText, a_cnn)
        Else
            Return New SQLiteDataAdapter(a_selectText, getSQLiteCnnCust)
        End If

    End Function

    ''' <summary>
    ''' The given connection is used when there is one, otherwise the shared custom connection. The
    ''' same transaction is put on all four commands, so any transaction passed must belong to the
    ''' connection the adapter uses.
    ''' </summary>
    Public Function getSQliteDACompleteCust(ByVal a_selectText As String, Optional ByRef a_cnn As SQLiteConnection = Nothing, Optional ByRef a_tran As SQLiteTransaction = Nothing) As SQLiteDataAdapter
        Dim v_cnn As SQLiteConnection = Nothing
        v_cnn = If(Not a_cnn Is Nothing, a_cnn, getSQLiteCnnCust())
        Dim v_da = New SQLiteDataAdapter(a_selectText, v_cnn)
        Dim cmb = New SQLiteCommandBuilder(v_da)
        v_da.InsertCommand = cmb.GetInsertCommand
        v_da.UpdateCommand = cmb.GetUpdateCommand
        v_da.DeleteCommand = cmb.GetDeleteCommand

        v_da.SelectCommand.Transaction = a_tran
        v_da.InsertCommand.Transaction = a_tran
        v_da.UpdateCommand.Transaction = a_tran
        v_da.DeleteCommand.Transaction = a_tran

        Return v_da
    End Function

    ''' <summary>
    ''' The command always runs on the shared custom connection.
    ''' </summary>
    Public Function getSQLiteCmdCust(ByVal a_query As String, Optional ByRef a_tran As SQLiteTransaction = Nothing) As SQLiteCommand
        Dim oCmd As New SQLiteCommand(a_query)
        oCmd.CommandType = CommandType.Text
        oCmd.Connection = getSQLiteCnnCust()
        Return oCmd

    End Function


    Public Sub SQLiteExecCust(ByVal a_query As String, Optional ByRef a_tran As SQLiteTransaction = Nothing)
        Dim oCmd = getSQLiteCmdCust(a_query, a_tran)
        oCmd.ExecuteNonQuery()
    End Sub

    Public Function getSQLiteDTCust(ByVal a_select As String, Optional ByRef a_cnn As SQLiteConnection = Nothing) As DataTable
        Dim dt As New DataTable
        getSQLiteDACust(a_select, a_cnn).Fill(dt)
        Return dt
    End Function

    Function getSQLiteNahadCnnSt() As String
        Return "Data Source=" & v_SQLiteNadadFilePath & ";Version=3;UseUTF16Encoding=True;" & sqlitePassPart()
    End Function

    ''' <summary>
    ''' Opens a new connection to any database file, using the same options and password part as the
    ''' other SQLite connections. The caller must close it.
    ''' </summary>
    Function getSQLiteCnn(ByVal a_dbFileNamePath As String) As SQLiteConnection
        Dim v_sc As New SQLiteConnection("Data Source=" & a_dbFileNamePath & ";Version=3;UseUTF16Encoding=True;" & sqlitePassPart())

        v_sc.Open()
        Return v_sc
    End Function

    Public Sub setSQLiteDBPass(ByVal a_pass As String)

    End Sub

    Public v_sqliteNahadCnn As SQLiteConnection
    ''' <summary>
    ''' Shared connection to the file named by v_SQLiteNadadFilePath. It is only built on first use,
    ''' so that path can still be changed before then.
    ''' </summary>
    Public Function getSQLiteNahadCnn() As SQLiteConnection

        If v_sqliteNahadCnn Is Nothing Then
            v_sqliteNahadCnn = New SQLiteConnection(getSQLiteNahadCnnSt)

        End If
        If v_sqliteNahadCnn.State <> ConnectionState.Open Then
            v_sqliteNahadCnn.Open()

        End If

        Return v_sqliteNahadCnn
    End Function


    Public Function getSQLiteNahadDA(ByVal a_selectText As String, Optional ByRef a_cnn As SQLiteConnection = Nothing) As SQLiteDataAdapter
        If Not a_cnn Is Nothing Then
            Return New SQLiteDataAdapter(a_selectText, a_cnn)
        Else
            Return New SQLiteDataAdapter(a_selectText, getSQLiteNahadCnn)
        End If

    End Function

    Public Function getSQLiteNahadCmd(ByVal a_query As String, Optional ByRef a_tran As SQLiteTransaction = Nothing) As SQLiteCommand
        Dim oCmd As New SQLiteCommand(a_query)
        oCmd.CommandType = CommandType.Text
        oCmd.Connection = getSQLiteNahadCnn()
        Return oCmd

    End Function


    ''' <summary>
    ''' Routing depends on v_useInternetDb. In remote mode the query and a_actDesc go to
    ''' g_dbRmt.execRemote. In local mode the query runs on the shared local connection and
    ''' a_actDesc is not used.
    ''' </summary>
    Public Sub SQLiteNahadExec(ByVal a_query As String, Optional ByRef a_tran As SQLiteTransaction = Nothing, Optional ByVal a_actDesc As String = "")
        If v_useInternetDb = True Then
            g_dbRmt.execRemote(a_query, False, False, a_actDesc)
        Else
            Dim oCmd = getSQLiteNahadCmd(a_query, a_tran)
            oCmd.ExecuteNonQuery()

        End If
    End Sub

    ''' <summary>
    ''' In remote mode a_cnn is ignored and the table comes from g_dbRmt. In local mode a_actDesc is
    ''' ignored.
    ''' </summary>
    Public Function getSQLiteNahadDT(ByVal a_select As String, Optional ByRef a_cnn As SQLiteConnection = Nothing, Optional ByVal a_actDesc As String = "") As DataTable
        If v_useInternetDb = True Then
            Return g_dbRmt.getDTRemote(a_select, a_actDesc)
        Else
            Dim dt As New DataTable
            getSQLiteNahadDA(a_select, a_cnn).Fill(dt)
            Return dt
        End If

    End Function

    ''' <summary>
    ''' Always reads the local file, whatever v_useInternetDb says.
    ''' </summary>
    Public Function getSQLiteNahadDTLocal(ByVal a_select As String, Optional ByRef a_cnn As SQLiteConnection = Nothing) As DataTable
        Dim dt As New DataTable
        getSQLiteNahadDA(a_select, a_cnn).Fill(dt)
        Return dt
    End Function


    Public Sub SQLiteNahadExecLocal(ByVal a_query As String, Optional ByRef a_tran As SQLiteTransaction = Nothing)
        Dim oCmd = getSQLiteNahadCmd(a_query, a_tran)
        oCmd.ExecuteNonQuery()
    End Sub

#End Region

#Region "MySql"

    ''' <summary>
    ''' Built from the fields below when the connection is first created. Changing those fields
    ''' afterwards does not affect the cached v_mysqlCnn until it is replaced with Nothing.
    ''' </summary>
    Private Function getmysqlCnnSt() As String
        Return "Server=" & v_mysqlServer & ";Port=" & v_mysqlPort & " ; Uid=" & v_mysqlUser & "; Pwd=" & v_mysqlPass &
            "; Database=" & v_mysqlDB & ";CharSet=utf8;"

    End Function
    Public v_mysqlServer As String = getAppSetting("MySqlServer", "127.0.0.1")
    Public v_mysqlUser As String = getAppSetting("MySqlUser", "root")
    Public v_mysqlPass As String = getAppSetting("MySqlPassword", "<MYSQL_PASSWORD>")
    Public v_mysqlDB As String = getAppSetting("MySqlDatabase", "railwaynew")
    Public v_mysqlPort As String = getAppSetting("MySqlPort", "1294")

    Public v_mysqlCnn As MySqlConnection
    ''' <summary>
    ''' Lazily creates the one shared MySQL connection and reopens it whenever it is not open. Every
    ''' adapter and command below uses it.
    ''' </summary>
    Public Function getmysqlCnn() As MySqlConnection
        If v_mysqlCnn Is Nothing Then
            v_mysqlCnn = New MySqlConnection(getmysqlCnnSt)
        End If

        If v_mysqlCnn.State <> ConnectionState.Open Then
            v_mysqlCnn.Open()
        End If

        Return v_mysqlCnn
    End Function


    Public Function getmysqlDA(ByVal a_selectText As String) As MySqlDataAdapter
        Return New MySqlDataAdapter(a_selectText, getmysqlCnn)
    End Function


    Public Function getmysqlCmd(ByVal a_query As String) As MySqlCommand
        Dim oCmd As New MySqlCommand(a_query)
        oCmd.CommandType = CommandType.Text
        oCmd.Connection = getmysqlCnn()
        Return oCmd

    End Function


    Public Sub mysqlExec(ByVal a_query As String)
        Dim oCmd = getmysqlCmd(a_query)
        oCmd.ExecuteNonQuery()
    End Sub


    Public Function getmysqlDT(ByVal a_select As String) As DataTable
        Dim dt As New DataTable
        getmysqlDA(a_select).Fill(dt)
        Return dt
    End Function

#End Region

#Region "SQL Server"
    Public v_server As String = "dbserver.example\SQL2008"
    Public v_user As String = getAppSetting("SqlServerUser", "")
    Public v_pass As String = getAppSetting("SqlServerPassword", "")
    Public v_dbName As String = "aipmobile"

    ''' <summary>
    ''' Reads the named entry from the application configuration file. It throws if that entry is
    ''' missing, because the lookup returns Nothing.
    ''' </summary>
    Public Function getConnectionString() As String
        Return System.Configuration.ConfigurationManager.ConnectionStrings("NORVEVIAEbookSQLCnnString").ConnectionString
    End Function

    ''' <summary>
    ''' Builds a string from the module fields instead of the configuration file. getSQLCnn and
    ''' CnnSQLGetNew use getConnectionString, not this.
    ''' </summary>
    Public Function getConnectionString1() As String
        Return "Data Source=" & v_server &
            ";Initial Catalog=" & v_dbName &
            ";Persist Security Info=True;User ID=" & v_user & ";Password=" & v_pass
    End Function

    Public v_sqlCnn As SqlConnection
    ''' <summary>
    ''' Shared SQL Server connection, created lazily and reopened when it is not open. Any failure
    ''' is shown in a message box and then rethrown.
    ''' </summary>
    Public Function getSQLCnn() As SqlConnection
        Try
            If v_sqlCnn Is Nothing Then
                v_sqlCnn = New SqlConnection(getConnectionString)
            End If

            If v_sqlCnn.State <> ConnectionState.Open Then
                Try
                    v_sqlCnn.Open()
                Catch ex As Exception
                    Throw
                End Try
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            Throw
        End Try
        Return v_sqlCnn
    End Function

    ''' <summary>
    ''' Opens a separate connection on every call, independent of v_sqlCnn, so the caller can work
    ''' in parallel with the shared connection. The caller must close it.
    ''' </summary>
    Public Function CnnSQLGetNew() As SqlConnection
        Dim rvCnn As SqlConnection = Nothing
        Try
            rvCnn = New SqlConnection(getConnectionString)
            rvCnn.Open()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "SQL New Cnn open faild!!")
            Throw
        End Try
        Return rvCnn
    End Function

    Public Function getSQLDA(ByVal a_selectText As String) As SqlDataAdapter
        Dim v_da As New SqlDataAdapter(a_selectText, getSQLCnn)
        ' A CommandTimeout of 0 means the command waits indefinitely, so long selects are never
        ' cut off by a timeout.
        v_da.SelectCommand.CommandTimeout = 0
        Return v_da
    End Function

    Public Function getSQLDAComplete(ByVal a_selectText As String) As SqlDataAdapter
        Dim da As New SqlDataAdapter(a_selectText, getSQLCnn)
        Dim cmb As New SqlCommandBuilder(da)
        da.InsertCommand = cmb.GetInsertCommand
        da.UpdateCommand = cmb.GetUpdateCommand
        da.DeleteCommand = cmb.GetDeleteCommand

        Return da
    End Function

    Public Function getSQLCmd(ByVal a_query As String) As SqlCommand
        Dim oCmd As New SqlCommand(a_query)
        oCmd.CommandType = CommandType.Text
        oCmd.Connection = getSQLCnn()
        oCmd.CommandTimeout = 0
        Return oCmd

    End Function

    Public Function getSQLCmd(ByVal a_query As String, ByRef a_cnn As SqlConnection) As SqlCommand
        Dim oCmd As New SqlCommand(a_query)
        oCmd.CommandType = CommandType.Text
        oCmd.Connection = a_cnn
        oCmd.CommandTimeout = 0
        Return oCmd

    End Function


    Public Sub SQLExec(ByVal a_query As String)
        Dim oCmd = getSQLCmd(a_query)
        oCmd.ExecuteNonQuery()
    End Sub

    Public Function getSQLDT(ByVal a_select As String) As DataTable
        Dim dt As New DataTable
        getSQLDA(a_select).Fill(dt)
        Return dt
    End Function

    ''' <summary>
    ''' Each command gets its own newly opened connection. Whoever runs the command must close its
    ''' Connection afterwards, or the connection stays open.
    ''' </summary>
    Function getCommandSQLNewCnn(Optional ByVal a_cmdText As String = "") As SqlCommand
        Dim rvCMD As SqlCommand
        rvCMD = New SqlCommand(a_cmdText, CnnSQLGetNew)
        rvCMD.CommandTimeout = 0
        Return rvCMD
    End Function


#End Region

#Region "General"

    ''' <summary>
    ''' True by default, so getDT, SQLExecCMD, getServerDate and the topic tree all go to g_dbRmt
    ''' unless this is set to False.
    ''' </summary>
    Public v_useInternetDb As Boolean = True

    ''' <summary>
    ''' Single entry point for selects across the program, such as setCombo and getTimeServer.
    ''' a_actDesc only reaches the remote side.
    ''' </summary>
    Function getDT(ByVal a_selectText As String, Optional ByVal a_actDesc As String = "") As DataTable
        Return getSQLiteNahadDT(a_selectText, Nothing, a_actDesc)
    End Function

    Sub SQLExecCMD(ByVal a_cmdText As String, Optional ByVal a_actDesc As String = "")
        SQLiteNahadExec(a_cmdText, , a_actDesc)
    End Sub

    ''' <summary>
    ''' FormatNumber with a_floatNum decimals, the culture's leading-zero and parentheses defaults,
    ''' and digit grouping on. For example, 1234.5 with 3 decimals gives "1,234.500" under a culture
    ''' that uses "," for grouping.
    ''' </summary>
    Public Function MMFormat(ByVal a_num As Single, Optional ByVal a_floatNum As Integer = 3) As String
        Return FormatNumber(a_num, a_floatNum, TriState.UseDefault, TriState.UseDefault, TriState.True)

    End Function

    ''' <summary>
    ''' Runs a select that does nothing, so that in remote mode a_actDesc still reaches the server
    ''' with a command. Any error is swallowed, so logging can never stop the caller.
    ''' </summary>
    Public Sub insertLog_otherOP(ByVal a_actDesc As String)
        Try
            SQLExecCMD("select 1 as a ", a_actDesc)

        Catch ex As Exception

        End Try

    End Sub

    Public Sub setUserFontStr(ByVal a_fontName As String, ByVal a_fontSize As String)
        ' IsNumeric reads the current culture, and the size is then written with invariant
        ' formatting. For example, "14,5" on a comma-decimal system becomes "14.5", which is valid
        ' in the CSS text.
        If IsNumeric(a_fontSize) Then a_fontSize = CSng(a_fontSize).ToString(System.Globalization.CultureInfo.InvariantCulture)
        g_matnStyle = """font-family: " & a_fontName & ",Tahoma, Times, serif;font-size: " & a_fontSize & "px;"""

    End Sub

    ''' <summary>
    ''' Reads per-user keys from the Visual Basic registry settings, so g_UserCurr must already be
    ''' set. Only the name and size feed setUserFontStr.
    ''' </summary>
    Public Sub fetchUserFont()
        Dim fntName As String = GetSetting("ObraLin", g_UserCurr.usrname & "UsrPrf", "FNTN", "Tahoma")
        Dim fntSize As String = GetSetting("ObraLin", g_UserCurr.usrname & "UsrPrf", "FNTS", "14")
        Dim fntbi As String = GetSetting("ObraLin", g_UserCurr.usrname & "UsrPrf", "FNTI", 0)
        Dim fntBold As String = GetSetting("ObraLin", g_UserCurr.usrname & "UsrPrf", "FNTB", 0)
        Dim fntSo As String = GetSetting("ObraLin", g_UserCurr.usrname & "UsrPrf", "FNTSO", 0)
        Dim fntU As String = GetSetting("ObraLin", g_UserCurr.usrname & "UsrPrf", "FNTU", 0)

        setUserFontStr(fntName, fntSize)

    End Sub

    Public Sub ShowFont()
        Dim oFNTP As New FontDialog

        Dim fntName As String = GetSetting("ObraLin", g_UserCurr.usrname & "UsrPrf", "FNTN", "Tahoma")
        Dim fntSize As String = GetSetting("ObraLin", g_UserCurr.usrname & "UsrPrf", "FNTS", "14")
        Dim fntbi As String = GetSetting("ObraLin", g_UserCurr.usrname & "UsrPrf", "FNTI", 0)
        Dim fntBold As String = GetSetting("ObraLin", g_UserCurr.usrname & "UsrPrf", "FNTB", 0)
        Dim fntSo As String = GetSetting("ObraLin", g_UserCurr.usrname & "UsrPrf", "FNTSO", 0)
        Dim fntU As String = GetSetting("ObraLin", g_UserCurr.usrname & "UsrPrf", "FNTU", 0)

        ' The stored size is turned back into a Single using the current culture, matching how
        ' SaveSetting wrote it.
        oFNTP.Font = New Drawing.Font(fntName, CType(fntSize, System.Single))
        Dim v_result = oFNTP.ShowDialog
        ' Cancelling the dialog leaves both the saved settings and g_matnStyle unchanged.
        If v_result = DialogResult.OK Then
            SaveSetting("ObraLin", g_UserCurr.usrname & "UsrPrf", "FNTN", oFNTP.Font.FontFamily.Name)
            SaveSetting("ObraLin", g_UserCurr.usrname & "UsrPrf", "FNTS", oFNTP.Font.Size)
            SaveSetting("ObraLin", g_UserCurr.usrname & "UsrPrf", "FNTI", oFNTP.Font.Italic)
            SaveSetting("ObraLin", g_UserCurr.usrname & "UsrPrf", "FNTB", oFNTP.Font.Bold)
            SaveSetting("ObraLin", g_UserCurr.usrname & "UsrPrf", "FNTSO", oFNTP.Font.Strikeout)
            SaveSetting("ObraLin", g_UserCurr.usrname & "UsrPrf", "FNTU", oFNTP.Font.Underline)
            setUserFontStr(oFNTP.Font.FontFamily.Name, oFNTP.Font.Size.ToString.Trim)
        End If

    End Sub


    ''' <summary>
    ''' The local branch takes the date from g_UserCurr, not from a server.
    ''' </summary>
    Public Function getServerDate(ByVal a_callerName As String) As String
        If v_useInternetDb Then
            Return g_dbRmt.getServerDate(a_callerName)
        Else
            Return getDate()
        End If

    End Function


    ''' <summary>
    ''' Text that is Nothing or blank comes back as "", so "   " becomes "". Otherwise every
    ''' occurrence of a_replaceWhat is replaced.
    ''' </summary>
    Public Function MReplace(ByVal a_st As String, ByVal a_replaceWhat As String, ByVal a_replaceWith As String) As String
        If sd(a_st).Trim.Equals("") Then
            Return ""
        Else

            Return Replace(a_st, a_replaceWhat, a_replaceWith)
        End If
    End Function

    Public Function mmLeft(ByVal a_str As String, ByVal a_len As Integer) As String
        Return Left(a_str, a_len)
    End Function
    Public Function mmRight(ByVal a_str As String, ByVal a_len As Integer) As String
        Return Right(a_str, a_len)
    End Function
    ''' <summary>
    ''' Only the match text is trimmed. The comparison is case-sensitive and checks a prefix or a
    ''' suffix. For example, "save law" matched with "save " trims to "save", takes the left 4
    ''' characters and returns True.
    ''' </summary>
    Public Function mmIsAct(ByVal a_actDesc As String, ByVal a_matchStr As String, Optional ByVal a_isLeftWords As Boolean = True) As Boolean
        a_matchStr = a_matchStr.Trim
        If a_isLeftWords = True Then
            If mmLeft(a_actDesc, a_matchStr.Length).Equals(a_matchStr) Then
                Return True
            End If
        Else
            If mmRight(a_actDesc, a_matchStr.Length).Equals(a_matchStr) Then
                Return True
            End If

        End If

        Return False
    End Function


#End Region

#Region "Remote Db"

    ''' <summary>
    ''' Created when the module initializes and shared by every remote query. g_ServerIP and
    ''' hasLocalCnn2Server read its g_URL.
    ''' </summary>
    Public g_dbRmt As New CUtilRemote

#End Region

    ''' <summary>
    ''' An empty string marks each of these caches as not yet loaded. Only the server time can be
    ''' reset, by assigning "" through getTimeServer.
    ''' </summary>
    Private v_timeServer As String = ""
    Private gv_ServerIP As String = ""
    Private v_ipS As String = ""
    Private v_DeviceName As String = ""
End Module
