Imports System.Data.SqlClient
Imports System.Runtime.InteropServices
Imports System.Security.Principal
Imports Microsoft.Win32
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Text
Imports System.Net.Mail

''' <summary>
''' Holds the selected endpoint as shared mutable state in gv_URL, gv_RemoteAppName and gv_Urls,
''' plus the rotation counters, so callers must reach it through one shared instance for the caching
''' to take effect.
''' </summary>
Public Class CUtilRemote

    Public v_localURL40 As String = "http://192.168.5.40:9090/MMTanghihRplSGartaroNez1/MMTanghihRplS.aspx"
    Public v_localURL43 As String = "http://192.168.5.40:9090/MMTanghihRplSGartaroNez2/MMTanghihRplS.aspx"
    Public v_localURL006 As String = "http://192.168.6.101:9090/MMTanghihRplSGartaroNez3/MMTanghihRplS.aspx"
    Public v_localURL101 As String = "http://192.168.5.40:9090/MMTanghihRplSGartaroNez4/MMTanghihRplS.aspx"
    Public v_localURL10_101 As String = "http://192.168.5.40:9090/MMTanghihRplSGartaroNez5/MMTanghihRplS.aspx"
    Public v_remoteURL As String = "http://203.0.113.10:9090/MMTanghihRplSGartaro/MMTanghihRplS.aspx"

    ''' <summary>
    ''' Declared with upper bound 8, so it has nine slots. getURLs fills slots 0 to 7 only, and slot
    ''' 8 stays Nothing. The probe loop in g_URL passes that Nothing to checkURL, where creating the
    ''' request throws and the probe returns False.
    ''' </summary>
    Private gv_Urls(8) As String
    ''' <summary>
    ''' The path segment that MReplace swaps out of gv_URL to pick an instance. It is reset from the
    ''' URL's second path piece whenever a probe selects an address, so it must keep matching the
    ''' segment actually present in gv_URL.
    ''' </summary>
    Public gv_RemoteAppName As String = "MMTanghihRplSGartaro"
    Public gv_URLDash As String = ""
    ''' <summary>
    ''' Round-robin counter for dashboard report instances; g_URLRptDashboard keeps it in the range
    ''' 1 to 14.
    ''' </summary>
    Public gv_appNoRpt As Integer = 0
    ''' <summary>
    ''' Read from configuration once, when the instance is created. A blank value makes g_URL run
    ''' its full selection, which then stores the chosen address here. A non-blank value skips
    ''' selection and probing entirely.
    ''' </summary>
    Public gv_URL As String = getAppSetting("ServiceURL", "")

    ''' <summary>
    ''' Outside PILOT builds, each call advances the shared mdlDB.g_AppNO and wraps it back to 1
    ''' once it reaches 32, so the suffix cycles through 1 to 31. For example, a counter at 31
    ''' becomes 32, is reset to 1, and the result is "MMTanghihRplSGartaroNez1". PILOT builds return
    ''' a fixed name and leave the counter untouched.
    ''' </summary>
    Public Function RemoteAppName() As String
        Dim v_str As String = "MMTanghihRplSGartaroNez"
        If getVersion().Contains("PILOT") Then
            Return "MMTanghihRplSGartaroPilotIT"
        Else
            mdlDB.g_AppNO = mdlDB.g_AppNO + 1
            If mdlDB.g_AppNO >= 32 Then
                mdlDB.g_AppNO = 1
            End If
            v_str += mdlDB.g_AppNO.ToString.Trim
            Return v_str
        End If

    End Function

    ''' <summary>
    ''' Builds the candidate table once and returns the cached array afterwards. The slot index
    ''' carries meaning, because g_URL reads specific slots for specific versions and subnets.
    ''' </summary>
    Public Function getURLs() As String()
        ' The cache counts as filled only when slot 0 holds non-blank text after sd. Until then,
        ' ServiceURL is read again on every call.
        If Not (gv_Urls Is Nothing OrElse gv_Urls(0) Is Nothing OrElse sd(gv_Urls(0)).ToString.Trim.Equals("")) Then
            Return gv_Urls
        End If
        Dim v_urlSetting As String = getAppSetting("ServiceURL", "")
        ' A configured ServiceURL goes into every slot 0 to 7, so whichever index g_URL reads, it
        ' gets the configured address.
        If Not v_urlSetting.Trim.Equals("") Then
            For v_i As Integer = 0 To 7
                gv_Urls(v_i) = v_urlSetting
            Next
            Return gv_Urls
        End If
        ' PILOT builds put one pilot address in all eight slots, so subnet and version branches
        ' cannot send them elsewhere.
        If getVersion().Contains("PILOT") Then
            gv_Urls(0) = "http://server1.example:9090/MMTanghihRplSGartaroPilotIT/MMTanghihRplS.aspx"
            gv_Urls(6) = gv_Urls(0)
            gv_Urls(7) = gv_Urls(0)
            gv_Urls(1) = gv_Urls(0)
            gv_Urls(2) = gv_Urls(0)
            gv_Urls(3) = gv_Urls(0)
            gv_Urls(4) = gv_Urls(0)
            gv_Urls(5) = gv_Urls(0)
            Return gv_Urls
        End If
        ' Slot use in g_URL: 0 is the default and RW6, 6 is RW1 and the usual RW pick, 7 is RW8, 3
        ' is L101, and 1, 2, 4 and 5 are the subnet branches. Several slots share one address, so
        ' the fallback scan may probe the same server more than once.
        Dim v_url6 As String = "http://server1.example:9090/MMTanghihRplSGartaro/MMTanghihRplS.aspx"
        Dim v_url4 As String = "http://203.0.113.10:9090/MMTanghihRplSGartaro/MMTanghihRplS.aspx"
        Dim v_urlRw As String = "http://server2.example:9090/MMTanghihRplSGartaro/MMTanghihRplS.aspx"
        Dim v_url1 As String = "http://192.168.5.40:9090/MMTanghihRplSGartaro/MMTanghihRplS.aspx"
        Dim v_url2 As String = "http://192.168.5.40:9090/MMTanghihRplSGartaro/MMTanghihRplS.aspx"
        Dim v_urlL101 As String = "http://192.168.5.40:9090/MMTanghihRplSGartaro/MMTanghihRplS.aspx"
        Dim v_url3 As String = "http://192.168.6.101:9090/MMTanghihRplSGartaro/MMTanghihRplS.aspx"
        Dim v_url5 As String = "http://192.168.5.40:9090/MMTanghihRplSGartaro/MMTanghihRplS.aspx"
        gv_Urls(0) = v_url6
        gv_Urls(6) = v_url4
        gv_Urls(7) = v_urlRw
        gv_Urls(1) = v_url1
        gv_Urls(2) = v_url2
        gv_Urls(3) = v_urlL101
        gv_Urls(4) = v_url3
        gv_Urls(5) = v_url5

        Return gv_Urls
    End Function

    ''' <summary>
    ''' Reports whether an endpoint answers by requesting the server date from that explicit URL.
    ''' Passing the URL explicitly keeps the probe from re-entering g_URL.
    ''' </summary>
    Private Function checkURL(a_url As String) As Boolean
        Try
            Dim v_RcTange As String = g_dbRmt.getServerDate("NORVEVIAUserCurr.getDateCurrSrv", a_url)
            Return True
        Catch ex As Exception
            ' An execution error carrying this specific code still proves the server responded, so
            ' the endpoint is counted as reachable.
            If ex.Message.Contains("خطا در اجرا خطا ي 85167762") Then
                Return True
            ElseIf ex.Message.Contains("Unable to connect to the remote server") Then
                Return False
            End If
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Starts from gv_URL, or runs the g_URL selection when it is blank, then advances gv_appNoRpt
    ''' and swaps the application segment for "MMTanghihRplSGartaroNezRpt" plus that number. For
    ''' example, a counter at 14 becomes 15, is reset to 1, and the URL names "...NezRpt1". The
    ''' status bar is updated as a side effect.
    ''' </summary>
    Public Function g_URLRptDashboard() As String
        Dim v_url As String = gv_URL
        If v_url.Trim.Equals("") Then
            v_url = g_URL
        End If
        Dim v_str1 As String = "MMTanghihRplSGartaroNezRpt"
        gv_appNoRpt += 1
        If gv_appNoRpt > 14 Then
            gv_appNoRpt = 1
        End If
        v_str1 += gv_appNoRpt.ToString.Trim
        v_url = MReplace(v_url, gv_RemoteAppName, v_str1)
        setMainFormStatusURL(v_url)
        Return v_url
    End Function
    ''' <summary>
    ''' Unlike the dashboard variant, this does not rotate: every call targets the single
    ''' "MMTanghihRplSGartaroNez101" instance on the current host.
    ''' </summary>
    Public Function g_URLRpt() As String
        Dim v_url As String = gv_URL
        If v_url.Trim.Equals("") Then
            v_url = g_URL
        End If
        Dim v_str1 As String = "MMTanghihRplSGartaroNez101"
        v_url = MReplace(v_url, gv_RemoteAppName, v_str1)
        setMainFormStatusURL(v_url)
        Return v_url
    End Function
    ''' <summary>
    ''' Shows the chosen instance in the main form's status bar. If the path after ":9090/" is
    ''' "MMTanghihRplSGartaroNez7/MMTanghihRplS.aspx", the page suffix is removed and the prefix
    ''' shortened, giving " LN&lt;line&gt; - Nez7". A URL without ":9090/" leaves v_arr with one
    ''' element, so indexing throws. That exception, like a main form that is not frmMain, is
    ''' swallowed and the status is left unchanged.
    ''' </summary>
    Public Sub setMainFormStatusURL(a_url As String)
        Try
            Dim v_arr() As String = Split(a_url, ":9090/")
            v_arr(0) = MReplace(v_arr(0), "http://", "")
            v_arr(1) = MReplace(v_arr(1), "/MMTanghihRplS.aspx", "")
            CType(mdlDB.g_mdiForm, frmMain).stbURL.Text = " LN" & g_UserCurr.InternetLineNo & " - " & MReplace(v_arr(1), "MMTanghihRplSGartaroNez", "Nez")
            ' Lets the status bar repaint before the blocking web request that usually follows.
            Application.DoEvents()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Resolution order: a PILOT build returns the pilot address; a cached gv_URL is returned with
    ''' a rotated instance name; otherwise an address is chosen by subnet or version, probed, and
    ''' replaced by the first reachable candidate if the probe fails.
    ''' </summary>
    Public ReadOnly Property g_URL As String
        Get

            If getVersion().Contains("PILOT") Then
                Return "http://server1.example:9090/MMTanghihRplSGartaroPilotIT/MMTanghihRplS.aspx"
            End If

            ' Every read through this branch calls RemoteAppName and advances the shared counter.
            ' Two reads of g_URL in a row can therefore target different instances. No probe is
            ' made here.
            If Not (gv_URL.Trim.Equals("")) Then
                Dim s As String = gv_URL
                Dim s3 As String = RemoteAppName()
                s = MReplace(s, gv_RemoteAppName, s3)
                setMainFormStatusURL(s)
                Return s
            End If
            ' The local subnet is tested before any version text, so a machine on this subnet
            ' ignores RW settings. Branch order sets the priority.
            If GetIPv4Address().Contains("192.168.5.") Then
                gv_URL = getURLs()(1)
                gv_RemoteAppName = "MMTanghihRplSGartaroNez1"
            ElseIf getVersion().Contains("RW") Then
                ' Contains is used, so the order matters: a version holding "RW6" takes slot 0
                ' before the "RW1" and "RW8" tests are reached.
                If getVersion().Contains("RW6") Then
                    gv_URL = getURLs()(0)
                ElseIf getVersion().Contains("RW1") Then
                    gv_URL = getURLs()(6)
                ElseIf getVersion().Contains("RW8") Then
                    gv_URL = getURLs()(7)
                Else
                    ' For other RW versions, every value of UserIdMod3 picks slot 6. If that
                    ' address answers, it is cached and returned at once. Otherwise gv_URL stays
                    ' blank and the recovery block below runs.
                    Dim v_url As String = ""
                    Try
                        Select Case g_UserCurr.UserIdMod3
                            Case 0
                                v_url = g_dbRmt.getURLs()(6)
                            Case 1
                                v_url = g_dbRmt.getURLs()(6)
                            Case Else
                                v_url = g_dbRmt.getURLs()(6)
                        End Select
                        If checkURL(v_url) Then
                            gv_URL = v_url
                            Dim v_s As String = MReplace(v_url, "http://", "")
                            ' The app name is the second "/" piece once the scheme is removed. For
                            ' example, "host:9090/App/MMTanghihRplS.aspx" yields "App".
                            gv_RemoteAppName = Split(v_s, "/")(1)
                            Return gv_URL
                        End If
                    Catch ex As Exception
                        ' The error is shown and then swallowed, so selection continues with the
                        ' general fallback instead of aborting.
                        showErrorMSG(ex, "خطا در بهينه سازي کانال ارتباطي")
                    End Try

                End If
                gv_RemoteAppName = "MMTanghihRplSGartaro"
            ElseIf GetIPv4Address().Contains("192.168.6.") Then
                gv_URL = getURLs()(4)
            ElseIf GetIPv4Address().Contains("192.168.5.") Then
                gv_URL = getURLs()(1)
                gv_RemoteAppName = "MMTanghihRplSGartaroNez1"
            ElseIf GetIPv4Address().Contains("192.168.4.") Then
                gv_URL = getURLs()(2)
            ElseIf GetIPv4Address().Contains("192.168.10.") Then
                gv_URL = getURLs()(5)
            ElseIf getVersion().Contains("L101") Then
                gv_URL = getURLs()(3)
            Else
                gv_URL = getURLs()(0)
                gv_RemoteAppName = "MMTanghihRplSGartaro"
            End If

            ' Recovery when the chosen address does not answer. RW versions first try one of three
            ' slots by UserIdMod3 (0 gives slot 0, 1 gives slot 6, anything else gives slot 7),
            ' spreading users over three servers.
            If Not (checkURL(gv_URL)) Then
                If getVersion().Contains("RW") Then
                    Dim v_url As String = ""
                    Try
                        Select Case g_UserCurr.UserIdMod3
                            Case 0
                                v_url = g_dbRmt.getURLs()(0)
                            Case 1
                                v_url = g_dbRmt.getURLs()(6)
                            Case Else
                                v_url = g_dbRmt.getURLs()(7)
                        End Select
                        If checkURL(v_url) Then
                            gv_URL = v_url
                            Dim v_s As String = MReplace(v_url, "http://", "")
                            gv_RemoteAppName = Split(v_s, "/")(1)
                            Return gv_URL
                        End If
                    Catch ex As Exception
                        showErrorMSG(ex, "خطا در بهينه سازي کانال ارتباطي")
                    End Try

                End If

                ' Scans every slot in order and keeps the first that answers. If none answers,
                ' gv_URL keeps the unreachable choice, and later calls fail at request time.
                Dim v_urls As String() = getURLs()
                For Each v_item As String In v_urls
                    If checkURL(v_item) Then
                        gv_URL = v_item
                        Dim v_s As String = MReplace(v_item, "http://", "")
                        gv_RemoteAppName = Split(v_s, "/")(1)
                        Exit For
                    End If
                Next
            End If

            ' Once gv_URL is set, later reads take the cached branch above and skip selection and
            ' probing.
            Return gv_URL
        End Get
    End Property

    Public Function getSpeed(a_url As String) As String
        Return String.Format("Delay: {0}s", getSpeedDelay(a_url))
    End Function

    ''' <summary>
    ''' Times one full round trip of the "srvDrtv" call in wall-clock seconds; the server's answer
    ''' is ignored. The NoUsr variant is used, so no logged-in user is needed. Network errors
    ''' propagate to the caller.
    ''' </summary>
    Public Function getSpeedDelay(a_url As String) As Double
        Dim v_now As Date = Date.Now
        Dim v_qry As String = "srvDrtv"
        Dim v_resu As String = callServerMethodNoUsr(v_qry, True, "CUtilRemote.getNetSpeed", a_url)
        Dim v_now2 As Date = Date.Now
        Dim v_rese As Double = (v_now2 - v_now).TotalSeconds()
        Return v_rese
    End Function

    ''' <summary>
    ''' Takes an explicit URL, which lets checkURL probe a candidate without triggering endpoint
    ''' selection.
    ''' </summary>
    Public Function getServerDate(ByVal a_callerName As String, a_url As String) As String
        Return callServerMethod("srvDrtv", True, a_callerName, a_url)
    End Function
    ''' <summary>
    ''' Resolves its target through g_URL, which may run selection or advance the instance counter.
    ''' </summary>
    Public Function getServerDate(ByVal a_callerName As String) As String
        Return callServerMethod("srvDrtv", True, a_callerName)
    End Function

    ''' <summary>
    ''' Sends one named server method. a_hasResualt sets the encrypted "mfl" flag and decides
    ''' whether the first result field is returned.
    ''' </summary>
    Private Function callServerMethod(a_methodName As String, _
                                      a_hasResualt As Boolean, a_actDesc As String, a_url As String) As String
        Dim v_cphRst As String = IIf(a_hasResualt, encrypt("1"), encrypt("0"))
        Dim v_u As String = "atp===" & _
                            encrypt(a_methodName) & _
                            "c6m125&=&ach===" & encrypt("ACCESS_CODE_PLACEHOLDER") & "&=&mfl===" & v_cphRst & _
                            "&=&tpm===" & encrypt("PASSWORD_PLACEHOLDER") & _
                            "&=&upt===" & encrypt("DB_PASSWORD_PLACEHOLDER")

        ' The client description from getPCInfo travels encrypted with every call, including the
        ' current user's name and password.
        v_u += "&=&cpinf===" & encrypt(getPCInfo())

        ' The action description is trimmed and capped at 399 characters, so a 450-character text
        ' is sent as its first 399. An over-long or blank description triggers Beep but is still
        ' sent.
        If a_actDesc.Length > 399 Then
            Beep()
            a_actDesc = mmLeft(a_actDesc.Trim, 399).Trim
            v_u += "&=&wtac===" & encrypt(a_actDesc)
        Else
            If a_actDesc.Trim.Equals("") Then
                Beep()
            End If
            v_u += "&=&wtac===" & encrypt(a_actDesc)

        End If

        ' ContentLength must equal the UTF-8 byte count written to the stream, not the character
        ' count, because non-ASCII text takes several bytes per character.
        Dim v_byteArray As Byte() = Encoding.UTF8.GetBytes(v_u)
        Dim v_request As Net.WebRequest = Net.WebRequest.Create(a_url)
        v_request.Method = "POST"
        v_request.Timeout = 999999999
        v_request.ContentLength = v_byteArray.Length
        Dim v_dataStream As IO.Stream = v_request.GetRequestStream()
        v_dataStream.Write(v_byteArray, 0, v_byteArray.Length)
        v_dataStream.Close()
        v_request.Timeout = 999999999
        Dim v_response As Net.WebResponse = v_request.GetResponse()
        v_dataStream = v_response.GetResponseStream()
        Dim v_reader As New IO.StreamReader(v_dataStream)
        Dim v_responseFromServer As String = v_reader.ReadToEnd
        v_reader.Close()
        v_dataStream.Close()
        v_response.Close()
        ' Anything from an HTML doctype onward is page markup after the encrypted payload and is
        ' cut off before decryption. Only the text before "<<MMMessage" is kept as payload.
        Dim v_resContent As String = sd(v_responseFromServer)
        If v_resContent.IndexOf("<!DOCTYPE html PUBLIC") > -1 Then
            v_resContent = sd(Split(v_resContent, "<!DOCTYPE html PUBLIC")(0))
        End If
        v_resContent = decrypt(v_resContent)
        Dim v_err As String = Split(v_resContent, "<<MMMessage")(0)
        ' Server-side failures arrive as text rather than HTTP errors. These markers are turned
        ' into an exception, with "<br/>" replaced by line breaks.
        If v_err.Contains("خطا در اجرا") OrElse v_err.Contains("CnnError:Timeout expired") Then
            Throw New Exception(Replace(v_err, "<br/>", vbCrLf))
        End If
        ' Returns the trimmed first field before Chr(4). For example, "abc" & Chr(4) & "def"
        ' yields "abc". A blank first field, or a call without a result, yields "".
        If a_hasResualt Then
            Dim arrStr As String() = Split(v_err.ToString(), Chr(4))
            If Not (arrStr(0) Is Nothing) AndAlso Not (arrStr(0).Trim.Equals("")) Then
                Return arrStr(0).Trim
            End If
        End If
        Return ""
    End Function
    ''' <summary>
    ''' Same wire format and response handling as callServerMethod. The client description is built
    ''' from fixed placeholder credentials instead of g_UserCurr, so it does not depend on a
    ''' logged-in user.
    ''' </summary>
    Private Function callServerMethodNoUsr(a_methodName As String, _
                                      a_hasResualt As Boolean, a_actDesc As String, a_url As String) As String
        Dim v_cphRst As String = IIf(a_hasResualt, encrypt("1"), encrypt("0"))
        Dim v_u As String = "atp===" & _
                            encrypt(a_methodName) & _
                            "c6m125&=&ach===" & encrypt("ACCESS_CODE_PLACEHOLDER") & "&=&mfl===" & v_cphRst & _
                            "&=&tpm===" & encrypt("PASSWORD_PLACEHOLDER") & _
                            "&=&upt===" & encrypt("DB_PASSWORD_PLACEHOLDER")

        v_u += "&=&cpinf===" & encrypt(getPCInfo("USER_PLACEHOLDER", "USER_PASSWORD_PLACEHOLDER"))

        If a_actDesc.Length > 399 Then
            Beep()
            a_actDesc = mmLeft(a_actDesc.Trim, 399).Trim
            v_u += "&=&wtac===" & encrypt(a_actDesc)
        Else
            If a_actDesc.Trim.Equals("") Then
                Beep()
            End If
            v_u += "&=&wtac===" & encrypt(a_actDesc)

        End If

        Dim v_byteArray As Byte() = Encoding.UTF8.GetBytes(v_u)
        Dim v_request As Net.WebRequest = Net.WebRequest.Create(a_url)
        v_request.Method = "POST"
        v_request.Timeout = 999999999
        v_request.ContentLength = v_byteArray.Length
        Dim v_dataStream As IO.Stream = v_request.GetRequestStream()
        v_dataStream.Write(v_byteArray, 0, v_byteArray.Length)
        v_dataStream.Close()
        v_request.Timeout = 999999999
        Dim v_response As Net.WebResponse = v_request.GetResponse()
        v_dataStream = v_response.GetResponseStream()
        Dim v_reader As New IO.StreamReader(v_dataStream)
        Dim v_responseFromServer As String = v_reader.ReadToEnd
        v_reader.Close()
        v_dataStream.Close()
        v_response.Close()
        Dim v_resContent As String = sd(v_responseFromServer)
        If v_resContent.IndexOf("<!DOCTYPE html PUBLIC") > -1 Then
            v_resContent = sd(Split(v_resContent, "<!DOCTYPE html PUBLIC")(0))
        End If
        v_resContent = decrypt(v_resContent)
        Dim v_err As String = Split(v_resContent, "<<MMMessage")(0)
        If v_err.Contains("خطا در اجرا") OrElse v_err.Contains("CnnError:Timeout expired") Then
            Throw New Exception(Replace(v_err, "<br/>", vbCrLf))
        End If
        If a_hasResualt Then
            Dim arrStr As String() = Split(v_err.ToString(), Chr(4))
            If Not (arrStr(0) Is Nothing) AndAlso Not (arrStr(0).Trim.Equals("")) Then
                Return arrStr(0).Trim
            End If
        End If
        Return ""
    End Function
    ''' <summary>
    ''' Resolves the target through g_URL, so selection and instance rotation happen here for calls
    ''' without an explicit URL.
    ''' </summary>
    Private Function callServerMethod(a_methodName As String, _
                                      a_hasResualt As Boolean, a_actDesc As String) As String
        Return callServerMethod(a_methodName, a_hasResualt, a_actDesc, g_URL)
    End Function


    ''' <summary>
    ''' Asks exec for a result, so the server payload is parsed into rows by generateDT.
    ''' </summary>
    Public Function getDTRemote(ByVal a_query As String, ByVal a_actDesc As String) As DataTable
        Dim v_dt As DataTable = CType(exec(a_query, True, False, False, a_actDesc), DataTable)
        Return v_dt
    End Function
    ''' <summary>
    ''' Runs a statement without a result and returns the payload text, such as the server's status
    ''' message. Admin and start flags add the extra "sss" code.
    ''' </summary>
    Public Function execRemote(ByVal a_query As String, a_isAdminAction As Boolean, a_isStart As Boolean, ByVal a_actDesc As String) As String
        Return CType(exec(a_query, False, a_isAdminAction, a_isStart, a_actDesc), String)
    End Function

    ''' <summary>
    ''' Older GET form: every parameter goes in the query string with "?" and "&amp;" separators,
    ''' and the query text itself is not encrypted.
    ''' </summary>
    Private Function exec1(ByVal a_query As String, ByVal a_hasResualt As Boolean, Optional a_isAdminAction As Boolean = False, Optional a_isStart As Boolean = False) As Object
        Dim v_query As String = "MMMMM" & a_query
        Dim v_strHasRslt As String = IIf(a_hasResualt, encrypt("1"), encrypt("0"))
        Dim v_str As String = ""
        If a_isAdminAction Then
            v_strHasRslt = CStr(False)
            Dim v_alsCode As String = IIf(a_isStart, "START_CODE_PLACEHOLDER", "ADMIN_CODE_PLACEHOLDER")
            v_str = g_URL & "?atp=16" & _
                                "&ach=" & encrypt("ACCESS_CODE_PLACEHOLDER") & _
                                "&mfl=" & v_strHasRslt & _
                                "&tmq=" & v_query & _
                                "&tpm=" & encrypt("PASSWORD_PLACEHOLDER") & _
                                "&upt=" & encrypt("DB_PASSWORD_PLACEHOLDER") & _
                                "&sss=" & encrypt(v_alsCode)
        Else
            v_str = g_URL & "?atp=16" & _
                                "&ach=" & encrypt("ACCESS_CODE_PLACEHOLDER") & _
                                "&mfl=" & v_strHasRslt & _
                                "&tmq=" & v_query & _
                                "&tpm=" & encrypt("PASSWORD_PLACEHOLDER") & _
                                "&upt=" & encrypt("DB_PASSWORD_PLACEHOLDER")
        End If

        Dim v_request As System.Net.WebRequest = System.Net.WebRequest.Create(v_str)
        Dim v_proxy As New System.Net.WebProxy("myproxy", 80)
        v_proxy.BypassProxyOnLocal = True
        v_request.Proxy = System.Net.WebProxy.GetDefaultProxy
        Dim dataStream As IO.Stream = v_request.GetResponse().GetResponseStream()
        Dim reader As New IO.StreamReader(dataStream)
        Dim str2 As New System.Text.StringBuilder()
        str2.Append(reader.ReadToEnd)
        ' Here the message marker arrives encrypted. If present, the decrypted text before it is
        ' returned when it equals the success message and thrown otherwise.
        Dim arrStr As String() = Split(str2.ToString(), encrypt("<<MMMessage"))
        If str2.ToString.Contains(encrypt("<<MMMessage")) Then
            Dim v_err As String = decrypt(sd(arrStr(0)).ToString.Trim).Trim
            If v_err.Equals("عمليات با موفقيت انجام شد") Then
                Return v_err
            Else
                Throw New Exception(v_err)
            End If
        End If
        ' For result queries, the text before the XHTML doctype is decrypted and split on "<br/>"
        ' into the rows passed to generateDT. Otherwise the split array itself is returned.
        If a_hasResualt Then
            Dim arrStr2 As String() = Split(str2.ToString(), "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">")
            If Not (arrStr2(0) Is Nothing) AndAlso Not (arrStr2(0).Trim.Equals("")) Then
                Dim v_dt As DataTable = generateDT(Split(decrypt(arrStr2(0)), "<br/>"))
                Return v_dt
            End If
        End If
        Return arrStr
    End Function
    ''' <summary>
    ''' Builds a newline-separated description: the "Usr:" line with name, separator and password,
    ''' then device name, OS user, OS version, runtime version, uptime, current and system folders,
    ''' and the app version. The inner Try keeps whatever lines were already appended if a later
    ''' item fails.
    ''' </summary>
    Private Function getPCInfo(a_usr As String, a_pass As String) As String

        Dim v_describe As New Text.StringBuilder("")
        Try
            v_describe.Append("Usr:" & a_usr.Trim & v_sepTextRet & a_pass & vbCrLf)
            Try
                v_describe.Append(GetDeviceName() & vbCrLf)
                v_describe.Append(Environment.UserName.ToString() & vbCrLf)
                v_describe.Append(Environment.OSVersion.ToString() & vbCrLf)
                v_describe.Append(Environment.Version.ToString & vbCrLf)
                ' Uptime is milliseconds divided into hours, cut to five characters. For example,
                ' a TickCount of 10,000,000 gives 2.7777…, shown as "2.777 :Hours".
                v_describe.Append(Mid((Environment.TickCount / 3600000), 1, 5) & " :Hours" & vbCrLf)
                v_describe.Append(Environment.CurrentDirectory.ToString() & vbCrLf)
                v_describe.Append(Environment.SystemDirectory & vbCrLf)
                v_describe.Append(getVersion() & vbCrLf)
            Catch ex As Exception

            End Try

        Catch ex As Exception

        End Try
        Return v_describe.ToString
    End Function
    ''' <summary>
    ''' Same layout as the overload above, but the user line comes from g_UserCurr. If that line
    ''' throws, the outer Catch leaves the builder empty and "" is sent.
    ''' </summary>
    Private Function getPCInfo() As String

        Dim v_describe As New Text.StringBuilder("")
        Try
            v_describe.Append("Usr:" & g_UserCurr.usrname.Trim & v_sepTextRet & g_UserCurr.usrpass & vbCrLf)
            Try
                v_describe.Append(GetDeviceName() & vbCrLf)
                v_describe.Append(Environment.UserName.ToString() & vbCrLf)
                v_describe.Append(Environment.OSVersion.ToString() & vbCrLf)
                v_describe.Append(Environment.Version.ToString & vbCrLf)
                v_describe.Append(Mid((Environment.TickCount / 3600000), 1, 5) & " :Hours" & vbCrLf)
                v_describe.Append(Environment.CurrentDirectory.ToString() & vbCrLf)
                v_describe.Append(Environment.SystemDirectory & vbCrLf)
                v_describe.Append(getVersion() & vbCrLf)

            Catch ex As Exception

            End Try

        Catch ex As Exception

        End Try

        Return v_describe.ToString
    End Function
    ''' <summary>
    ''' Central query sender behind getDTRemote and execRemote. The caller's action description
    ''' doubles as the routing key, so renaming a form or method in that text changes which server
    ''' instance receives the query.
    ''' </summary>
    Private Function exec(ByVal a_query As String, ByVal a_hasResualt As Boolean, a_isAdminAction As Boolean, a_isStart As Boolean, a_actDesc As String) As Object
        Dim v_query As String = "MMMMM" & a_query

        Dim v_strHasRslt As String = IIf(a_hasResualt, encrypt("1"), encrypt("0"))
        Dim v_str As String = ""
        Dim v_a_url As String = ""
        ' Descriptions containing the full-phase report search go to the fixed report instance,
        ' and the listed list, chart and dashboard forms go to rotating dashboard instances.
        ' Everything else uses g_URL, and PILOT builds override all of these.
        If (a_actDesc.Contains("frmNORVEVIARptAllPhase.search.")) Then
            v_a_url = g_URLRpt()
        ElseIf ((a_actDesc.Contains("frmApprovedPlanComparative.") _
                        OrElse a_actDesc.Contains("frmNORVEVIAApprovedEffecterList.") _
                        OrElse a_actDesc.Contains("frmApprovedExport.") _
                        OrElse a_actDesc.Contains("frmApprovedPlanExpertList.") _
                        OrElse a_actDesc.Contains("frmApprovedStatusMNG.") _
                        OrElse a_actDesc.Contains("frmSectionWithPlnList.") _
                        OrElse a_actDesc.Contains("frmTanghihList.") _
                        OrElse a_actDesc.Contains("UCAIPChart.") _
                        OrElse a_actDesc.Contains("frmNORVEVIADashboard.loadDashboard") _
                    ) OrElse a_actDesc.Contains("refreshChart.TwoPram")) Then
            v_a_url = g_URLRptDashboard()
        Else
            v_a_url = g_URL
        End If
        If getVersion().Contains("PILOT") Then
            v_a_url = "http://server1.example:9090/MMTanghihRplSGartaroPilotIT/MMTanghihRplS.aspx"
        End If

        Dim v_str_s As String = ""
        ' Admin calls replace the flag with the unencrypted text "False". They add an "sss" field
        ' holding the start or admin code, chosen by a_isStart and appended after the description.
        If a_isAdminAction Then
            v_strHasRslt = CStr(False)
            Dim v_alsCode As String = IIf(a_isStart, "START_CODE_PLACEHOLDER", "ADMIN_CODE_PLACEHOLDER")
            v_str_s = "&=&sss===" & encrypt(v_alsCode)
        End If
        ' The query is prefixed with "MMMMM" and sent as is in "tmq", while the fixed codes are
        ' encrypted.
        v_str = "atp===16" & _
                            "&=&ach===" & encrypt("ACCESS_CODE_PLACEHOLDER") & _
                            "&=&mfl===" & v_strHasRslt & _
                            "&=&tmq===" & v_query & _
                            "&=&tpm===" & encrypt("PASSWORD_PLACEHOLDER") & _
                            "&=&upt===" & encrypt("DB_PASSWORD_PLACEHOLDER")
        v_str += "&=&cpinf===" & encrypt(getPCInfo())

        ' Same 399-character cap as the other senders, but without the Beep.
        If a_actDesc.Length > 399 Then
            a_actDesc = mmLeft(a_actDesc.Trim, 399).Trim
            v_str += "&=&wtac===" & encrypt(a_actDesc) & v_str_s
        Else
            v_str += "&=&wtac===" & encrypt(a_actDesc) & v_str_s
        End If

        Dim v_byteArray As Byte() = Encoding.UTF8.GetBytes(v_str)
        Dim v_request As Net.WebRequest = Net.WebRequest.Create(v_a_url)
        v_request.Method = "POST"
        v_request.Timeout = 999999999
        v_request.ContentLength = v_byteArray.Length
        Dim v_dataStream As IO.Stream = v_request.GetRequestStream()
        v_dataStream.Write(v_byteArray, 0, v_byteArray.Length)
        v_dataStream.Close()

        v_request.Timeout = 999999999
        Dim v_response As Net.WebResponse = v_request.GetResponse()
        v_dataStream = v_response.GetResponseStream()
        Dim v_reader As New IO.StreamReader(v_dataStream)
        Dim v_responseFromServer As String = v_reader.ReadToEnd
        v_reader.Close()
        v_dataStream.Close()
        v_response.Close()

        Dim v_resContent As String = sd(v_responseFromServer)
        If v_resContent.IndexOf("<!DOCTYPE html PUBLIC") > -1 Then
            v_resContent = sd(Split(v_resContent, "<!DOCTYPE html PUBLIC")(0))
        End If
        v_resContent = decrypt(v_resContent)
        Dim v_err As String = Split(v_resContent, "<<MMMessage")(0)
        If v_err.Contains("خطا در اجرا") OrElse v_err.Contains("CnnError:Timeout expired") Then
            Throw New Exception(Replace(v_err, "<br/>", vbCrLf))
        End If

        ' A non-blank payload is split on "<br/>" into rows for generateDT. A blank payload, or a
        ' call without a result, returns the payload string, so callers receive either a DataTable
        ' or a String.
        If a_hasResualt Then
            If Not (v_err Is Nothing) AndAlso Not (v_err.Trim.Equals("")) Then
                Dim v_dt As DataTable = generateDT(Split(v_err, "<br/>"))
                Return v_dt
            End If
        End If
        Return v_err
    End Function

    ''' <summary>
    ''' Uploads a whole file in one POST to the g_URL instance. The header fields end with
    ''' "&amp;=&amp;ggg===", and the raw file bytes follow directly after them, unencoded.
    ''' </summary>
    Public Function uploadFile(ByVal a_fileName As String, ByVal a_actDesc As String) As Object
        Dim v_remoteURL As String = "http://localhost/MMTanghihRplS/MMTanghihRplS.aspx"
        v_remoteURL = g_URL
        Dim v_stmRead As New IO.StreamReader(a_fileName)
        ' VB array declarations give the upper bound, so this buffer is one byte longer than the
        ' file and its last byte stays zero.
        Dim v_byteArrayFile(v_stmRead.BaseStream.Length) As Byte
        v_stmRead.BaseStream.Read(v_byteArrayFile, 0, v_byteArrayFile.Length)
        v_stmRead.Close()
        Dim v_str As String = "atp===1450" & _
                            "&=&ach===" & encrypt("ACCESS_CODE_PLACEHOLDER") & _
                            "&=&tpm===" & encrypt("PASSWORD_PLACEHOLDER") & _
                            "&=&upt===" & encrypt("DB_PASSWORD_PLACEHOLDER")

        v_str += "&=&cpinf===" & encrypt(getPCInfo())

        If a_actDesc.Length > 399 Then
            Beep()
            a_actDesc = mmLeft(a_actDesc.Trim, 399).Trim
            v_str += "&=&wtac===" & encrypt(a_actDesc)
        Else
            If a_actDesc.Trim.Equals("") Then
                Beep()
            End If
            v_str += "&=&wtac===" & encrypt(a_actDesc)
        End If
        v_str += "&=&ggg==="

        Dim v_previewByteArray As Byte() = Encoding.UTF8.GetBytes(v_str)
        ' The combined buffer is again sized by upper bound, so the body is the header bytes, the
        ' file bytes, and two trailing zero bytes.
        Dim v_lenFix As Integer = v_byteArrayFile.Length + v_previewByteArray.Length
        Dim v_byteArray(v_lenFix) As Byte
        v_previewByteArray.CopyTo(v_byteArray, 0)
        v_byteArrayFile.CopyTo(v_byteArray, v_previewByteArray.Length)
        Dim v_request As Net.WebRequest = Net.WebRequest.Create(v_remoteURL)
        v_request.Method = "POST"
        v_request.Timeout = 999999999
        v_request.ContentLength = v_byteArray.Length
        Dim v_dataStream As IO.Stream = v_request.GetRequestStream()
        v_dataStream.Write(v_byteArray, 0, v_byteArray.Length)
        v_dataStream.Close()

        v_request.Timeout = 999999999
        Dim v_response As Net.WebResponse = v_request.GetResponse()
        v_dataStream = v_response.GetResponseStream()
        Dim v_reader As New IO.StreamReader(v_dataStream)
        Dim v_responseFromServer As String = v_reader.ReadToEnd
        v_reader.Close()
        v_dataStream.Close()
        v_response.Close()

        Dim v_resContent As String = sd(v_responseFromServer)
        If v_resContent.IndexOf("<!DOCTYPE html PUBLIC") > -1 Then
            v_resContent = sd(Split(v_resContent, "<!DOCTYPE html PUBLIC")(0))
        End If
        v_resContent = decrypt(v_resContent)
        Dim v_err As String = Split(v_resContent, "<<MMMessage")(0)
        If v_err.Contains("خطا در اجرا") OrElse v_err.Contains("CnnError:Timeout expired") Then
            Throw New Exception(Replace(v_err, "<br/>", vbCrLf))
        End If
        ' The response is handled like exec with a result: non-blank payload text becomes a
        ' DataTable, and blank text is returned as a string.
        If Not (v_err Is Nothing) AndAlso Not (v_err.Trim.Equals("")) Then
            Dim v_dt As DataTable = generateDT(Split(v_err, "<br/>"))
            Return v_dt
        End If
        Return v_err
    End Function
End Class
