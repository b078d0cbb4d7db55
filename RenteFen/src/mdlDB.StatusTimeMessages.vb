' Shared helpers that map law status ids to display colors and Persian captions, bind combo boxes
' to query results, build time and date strings, and show message boxes. Several members cache
' their first result in module-level fields (server time, server IP, local IPv4 list, device name)
' and return that cached value afterwards. getDate and getDateTime read from the user object
' stored by setCurrUser, so setCurrUser must run before either is called. The server IP and
' local-connection checks both parse the remote URL held in g_dbRmt.
Partial Module mdlDB
#Region "remote db"
#End Region
#Region "getLawStatusColor_Color(statusId as string)"
    Public Function getLawStatusColor_Color(ByVal a_statusId As String) As System.Drawing.Color
        ' Blank or whitespace input is treated as status 1, and Val reads only the leading number,
        ' so "  " gives 1 (Black) and "11" gives 11 (Goldenrod); ids outside 1 to 16 fall through
        ' to Black.
        Dim v_statusId As Integer = CInt(IIf(a_statusId.Trim.Equals(""), 1, Val(a_statusId)))
        Dim l_color As System.Drawing.Color = System.Drawing.Color.Black
        Select Case v_statusId
            Case 1 'The Valid
                Return System.Drawing.Color.Black
            Case 2 'Correspondence
                Return System.Drawing.Color.Green
            Case 3 'The Try
                Return System.Drawing.Color.DarkMagenta
            Case 4 'Temporary
                Return System.Drawing.Color.DarkMagenta
            Case 5 'OF enforcement
                Return System.Drawing.Color.Red
            Case 6 'KHAMIM structure  
                Return System.Drawing.Color.Green
            Case 7 'Abrogated
                Return System.Drawing.Color.Red
            Case 8 'Dispatch Corrective
                Return System.Drawing.Color.Green
            Case 9 'OBSOLETE
                Return System.Drawing.Color.Red
            Case 10 'The Revivals
                Return System.Drawing.Color.Green
            Case 11 'Interpretation
                Return System.Drawing.Color.Goldenrod
            Case 12 'structure replace
                Return System.Drawing.Color.Green
            Case 13 'The Cessation
                Return System.Drawing.Color.Green
            Case 14 'nation
                Return System.Drawing.Color.Black
            Case 15 'Access
                Return System.Drawing.Color.DarkMagenta
            Case 16 'KHAMIM structure  
                Return System.Drawing.Color.Green
            Case Else

        End Select
        Return l_color
    End Function
    ''' <summary>
    ''' Same id numbering as getLawStatusColor_Color, but returns the Persian caption shown to
    ''' users.
    ''' </summary>
    Public Function getLawStatusCaption(ByVal a_statusId As Integer) As String
        Dim l_color As String = "Black"
        Select Case a_statusId
            Case 1 'The Valid
                Return "معتبر"
            Case 2 'Correspondence
                Return "اصلاحي"
            Case 3 'The Try
                Return "آزمايشي"
            Case 4 'Temporary
                Return "موقت"
            Case 5 'OF enforcement
                Return "موقوف الاجراء"
            Case 6 'KHAMIM structure  
                Return "ساختار الحاقي"
            Case 7 'Abrogated
                Return "منسوخه"
            Case 8 'Dispatch Corrective
                Return "نامه اصلاحي"
            Case 9 'OBSOLETE
                Return "بااجرامنتفي مي شود"
            Case 10 'The Revivals
                Return "احياء"
            Case 11 'Interpretation
                Return "تفسير"
            Case 12 'structure replace
                Return "ساختار جايگزين"
            Case 13 'The Cessation
                Return "جايگزين شده"
            Case 14 'nation
                Return "تنفيذ"
            Case 15 'Access
                Return "تمديد"
            Case 16 'KHAMIM structure  
                Return "ساختار الحاقي مكرر"
            Case Else

        End Select
        Return l_color
    End Function
#End Region
#Region "global function"
    Public Function wordCount(ByVal a_text As String, Optional ByVal a_setprator As String = " ") As Integer
        ' Nothing or blank text counts as zero words before any split is attempted.
        If a_text Is Nothing OrElse sd(a_text).ToString.Trim.Equals("") Then
            Return 0
        End If
        Dim l_wc As Integer = 0
        ' Splitting "a  b" on a space gives "a", "" and "b"; the blank-piece check below counts 2,
        ' so repeated separators do not add words.
        Dim l_txt() As String = Split(a_text, a_setprator)
        For Each l_str As String In l_txt
            If Not l_str.Trim.Equals("") Then
                l_wc = l_wc + 1
            End If
        Next
        Return l_wc
    End Function
    Public Function removeNumeric(ByVal a_str As String) As String
        Dim l_lawStr As String = a_str
        If l_lawStr.Trim.Equals("") Then
            Return ""
        End If
        ' Each MReplace call targets one bracket, period or digit character with an empty
        ' replacement, in this fixed order; blank input returns an empty string first.
        l_lawStr = MReplace(l_lawStr, "(", "")
        l_lawStr = MReplace(l_lawStr, ")", "")
        l_lawStr = MReplace(l_lawStr, ".", "")
        l_lawStr = MReplace(l_lawStr, "]", "")
        l_lawStr = MReplace(l_lawStr, "[", "")
        l_lawStr = MReplace(l_lawStr, "1", "")
        l_lawStr = MReplace(l_lawStr, "2", "")
        l_lawStr = MReplace(l_lawStr, "3", "")
        l_lawStr = MReplace(l_lawStr, "4", "")
        l_lawStr = MReplace(l_lawStr, "5", "")
        l_lawStr = MReplace(l_lawStr, "6", "")
        l_lawStr = MReplace(l_lawStr, "7", "")
        l_lawStr = MReplace(l_lawStr, "8", "")
        l_lawStr = MReplace(l_lawStr, "9", "")
        l_lawStr = MReplace(l_lawStr, "0", "")
        Return l_lawStr
    End Function
    Public Sub setCombo(ByRef a_cmb As System.Windows.Forms.ComboBox, ByVal a_tableName As String, _
                        Optional ByVal a_displayName As String = "caption", _
                        Optional ByVal a_valueName As String = "id", _
                        Optional ByVal a_whereClause As String = "")
        ' This id is built from the table name and passed to getDT with each query.
        Dim v_tableID As String = "mdlDB.setCombo.tbl." & a_tableName
        Dim l_tbl As DataTable
        ' Without a where clause the query is "select <value>,<display> from <table>"; otherwise "
        ' where " and the clause are appended as given.
        If a_whereClause.Trim.Equals("") Then
            l_tbl = getDT("select " & a_valueName & "," & a_displayName & " from " & a_tableName, v_tableID)
        Else
            l_tbl = getDT("select " & a_valueName & "," & a_displayName & " from " & a_tableName & " where " & a_whereClause, v_tableID)
        End If

        ' Member names are set before DataSource so the binding uses these columns as soon as the
        ' table is attached.
        a_cmb.DisplayMember = a_displayName
        a_cmb.ValueMember = a_valueName
        a_cmb.DataSource = l_tbl
    End Sub
    Public Sub setCombo(ByRef a_cmb As System.Windows.Forms.ComboBox, ByVal a_dt As DataTable, _
                        Optional ByVal a_displayName As String = "caption", _
                        Optional ByVal a_valueName As String = "id")

        a_cmb.DisplayMember = a_displayName
        a_cmb.ValueMember = a_valueName
        a_cmb.DataSource = a_dt
        ' Clears the selection after binding so no row is preselected; the table-name overload
        ' does not do this.
        a_cmb.SelectedIndex = -1
    End Sub
    Public Property getTimeServer() As String
        Get
            ' The server time is queried only while the cached string is blank; later reads return
            ' that first value rather than the current time, and assigning "" through the setter
            ' forces a new query.
            If v_timeServer.Trim.Equals("") Then
                ' Reads the first cell of the first row, the server clock converted to a time
                ' value and left-trimmed.
                v_timeServer = getDT("select ltrim(CONVERT(time,SYSDATETIME())) t", "mdlDB.GetServerTime").Rows(0).Item(0).ToString
            End If
            Return v_timeServer
        End Get
        Set(value As String)
            v_timeServer = value
        End Set
    End Property
    Public Function getTime() As String
        ' Parts are not zero-padded: 9 hours, 5 minutes and 7 seconds gives "9:5:7".
        Return Now.Hour & ":" & Now.Minute & ":" & Now.Second
    End Function
    Public Function getTimeComplete() As String
        Return Now.Hour & ":" & Now.Minute & ":" & Now.Second & ":" & Now.Millisecond
    End Function
    Public Function getDateTime() As String
        Dim v_time As String = Now.Hour & ":" & Now.Minute & ":" & Now.Second & ":" & Now.Millisecond
        ' Date comes from the current user object and the time from the local clock, joined by one
        ' space.
        v_time = g_UserCurr.getDateCurr & " " & v_time
        Return v_time
    End Function
    Public Function getDate() As String
        Return g_UserCurr.getDateCurr
    End Function
    Public Function getDateClient() As String
        Dim l_dtCnv As New PelnoNex.DateCnv
        ' Uses the client machine's date, unlike getDate which reads the current user object.
        Return l_dtCnv.M2S(Date.Today)
    End Function
    Public Function getNORVEVIATomorrowDate() As String
        Dim l_dtCnv As New PelnoNex.DateCnv
        Return l_dtCnv.M2S(Date.Today.AddDays(1))
    End Function
    Public Sub setCurrUser(ByRef a_userCurr As NORVEVIAUserCurr)
        g_UserCurr = a_userCurr
    End Sub
    Public Sub showErrorMSG(ByVal a_ex As Exception, ByVal a_title As String)
        Try
            If a_ex.InnerException Is Nothing Then
                ' Adds the inner exception's message on a second line when there is one; any error
                ' while showing the box is caught and reported in a plain fallback box.
                MsgBox("خطا در انجام عمليات" & vbCrLf & a_ex.Message, vbCritical, a_title)
            Else
                MsgBox("خطا در انجام عمليات" & vbCrLf & a_ex.Message & vbCrLf & a_ex.InnerException.Message, vbCritical, a_title)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "error in err show!!")
        End Try
    End Sub
    Public Sub showErrorMSG(ByVal a_errDesc As String, ByVal a_title As String)
        Try
            MsgBox("خطا در انجام عمليات" & vbCrLf & a_errDesc, vbCritical, a_title)
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "error in err show!!")
        End Try
    End Sub
    Public Sub showMSG(ByVal a_message As String, ByVal a_title As String)
        Try
            ' Failures while showing the message are silently ignored.
            MsgBox(a_message, vbInformation, a_title)
        Catch ex As Exception
        End Try
    End Sub
    Public Function showQuestion(ByVal a_message As String, Optional ByVal a_title As String = "") As MsgBoxResult
        ' Returns the Yes or No button the user pressed; the title defaults to empty.
        Return MsgBox(a_message, vbYesNo, a_title)
    End Function
    Public Sub setFormCapCNT(ByRef a_frm As Form, ByVal a_capForm As String, ByVal a_counter As Integer, ByVal a_totalCNT As Integer)
        ' Caption reads like "<caption> تعداد 3 از 10" for item 3 of 10; DoEvents lets the form
        ' repaint while a long loop is running.
        a_frm.Text = a_capForm & " تعداد " & a_counter.ToString.Trim & " از " & a_totalCNT.ToString.Trim
        System.Windows.Forms.Application.DoEvents()
    End Sub
    Public Function getPlanCurrID(ByVal a_cmbPlan As System.Windows.Forms.ComboBox) As String
        ' Returns "0" when nothing is selected or the selected value is blank.
        If a_cmbPlan.SelectedValue Is Nothing OrElse sd(a_cmbPlan.SelectedValue).ToString.Trim.Equals("") Then
            Return "0"
        Else
            Return sd(a_cmbPlan.SelectedValue).ToString.Trim
        End If
    End Function
    Public Function getPlanCurrCap(ByVal a_cmbPlan As System.Windows.Forms.ComboBox) As String
        If a_cmbPlan.SelectedItem Is Nothing OrElse a_cmbPlan.Text Is Nothing OrElse sd(a_cmbPlan.Text).ToString.Trim.Equals("") Then
            Return ""
        Else
            ' Only the text before the first "-" is kept: "North - Phase 2" returns "North".
            Dim v_plan() As String = Split(CStr(sd(a_cmbPlan.Text)), "-")
            Return v_plan(0).Trim
        End If
    End Function
    Public Function getColorRange(ByVal a_colorNo As Integer) As Integer
        ' Clamps to the 0 to 255 range of a color channel: -4 gives 0 and 300 gives 255.
        If a_colorNo < 0 Then
            Return 0
        ElseIf a_colorNo > 255 Then
            Return 255
        Else
            Return a_colorNo
        End If
    End Function
    Public Function TestInternetConnection() As Boolean
        Try
            Dim l_ping As New System.Net.NetworkInformation.Ping()
            ' Any exception from the ping gives False; when Send returns, the result is True
            ' whatever the reply status.
            l_ping.Send("google.com")
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function getVersion() As String
        Return "1.026.109.RW"
    End Function
    Public Function getVersionNo() As Integer
        ' Removes "R" and every period, then "L101", and Val reads the leading digits:
        ' "1.026.109.RW" becomes "1026109W" and then 1026109.
        Dim l_ver As String = MReplace(MReplace(getVersion, "R", ""), ".", "")
        l_ver = MReplace(l_ver, "L101", "")
        Return CInt(Val(l_ver))
    End Function
#Region "local ip server"
    Public ReadOnly Property g_ServerIP() As String
        Get
            ' Once parsed, the cached host is returned without reading the URL again.
            If Not gv_ServerIP.Trim.Equals("") Then
                Return gv_ServerIP
            End If
            Dim l_ServerIP() As String = Split(g_dbRmt.g_URL, "http://")
            l_ServerIP = Split(l_ServerIP(UBound(l_ServerIP)), ":9090")
            gv_ServerIP = l_ServerIP(0)
            Return gv_ServerIP
        End Get
    End Property
    Public Function hasLocalCnn2Server() As Boolean
        If g_dbRmt.g_URL.Contains("192.168.6.") Then
            Return True
        End If
        If g_dbRmt.g_URL.Contains("192.168.5.") Then
            Return True
        End If
        If g_dbRmt.g_URL.Contains("192.168.4.") Then
            Return True
        End If
        If g_dbRmt.g_URL.Contains("192.168.10.") Then
            Return True
        End If
        If g_dbRmt.g_URL.Contains("192.168.1.") Then
            Return True
        End If
        If getVersion.Contains("L101") Then
            Return True
        End If

        Return False
    End Function
#End Region
    Public Function GetIPv4Address() As String
        ' A non-blank cached list is returned straight away; if the host has no IPv4 address the
        ' cache stays empty and the lookup repeats on the next call.
        If Not v_ipS.Trim.Equals("") Then
            Return v_ipS
        End If
        GetIPv4Address = String.Empty
        Dim strHostName As String = System.Net.Dns.GetHostName()
        Dim iphe As System.Net.IPHostEntry = System.Net.Dns.GetHostEntry(strHostName)

        For Each ipheal As System.Net.IPAddress In iphe.AddressList
            If ipheal.AddressFamily = System.Net.Sockets.AddressFamily.InterNetwork Then
                ' Each IPv4 address is followed by CRLF, so the result has one address per line
                ' and ends with a line break.
                GetIPv4Address += ipheal.ToString & vbCrLf
            End If
        Next
        v_ipS = GetIPv4Address
    End Function
    Public Function GetDeviceName() As String
        If Not v_DeviceName.Trim.Equals("") Then
            Return v_DeviceName
        End If
        ' Looked up once and cached in v_DeviceName for later calls.
        v_DeviceName = System.Net.Dns.GetHostName()
        Return v_DeviceName
    End Function
#End Region
End Module
