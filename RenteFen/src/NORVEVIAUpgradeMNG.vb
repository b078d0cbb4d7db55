Imports System.Net
Public Class NORVEVIAUpgradeMNG

    ''' <summary>
    ''' Returns True only when MMVersionInfo has at least one type-1 row whose verno is higher than
    ''' the local getVersionNo(); any failure beeps and falls through to False.
    ''' </summary>
    Public Function isUpdateNewFinalVer() As Boolean
        Dim svname As String = "NORVEVIAUpgradeMNG.isUpdateNewFinalVer.Ver." & getVersion()
        Try
            Dim dt As System.Data.DataTable = getDT("select isnull(count(*),0) from MMVersionInfo where versiontype=" & 1 & " and verno>" & getVersionNo().ToString().Trim(), svname)
            If Not dt Is Nothing AndAlso dt.Rows.Count > 0 AndAlso dt.Rows(0)(0) > 0 Then
                Return True
            End If
        Catch ex As Exception
            Beep()
        End Try
        Return False
    End Function

    Public Sub updateClientFinalVer()
        Dim svname As String = "NORVEVIAUpgradeMNG.updateClientFinalVer.Ver." & getVersion()
        Try
            ' Of the type-1 versions newer than the local one, the row with the highest id is
            ' used, not necessarily the highest verno.
            Dim dt As System.Data.DataTable = getDT("select top 1 * from MMVersionInfo where versiontype=" & 1 & " and verno>" & getVersionNo().ToString().Trim() & " order by id desc", svname)
            If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                Dim updateurl As String = sd(dt.Rows(0)("updateurl")).ToString().Trim()
                Dim updatefilelist As String = sd(dt.Rows(0)("updatefilelist")).ToString().Trim()
                Dim allfilelist As String = sd(dt.Rows(0)("allfilelist")).ToString().Trim()
                Dim updatername As String = sd(dt.Rows(0)("updatername")).ToString().Trim()
                Dim updaterargs As String = sd(dt.Rows(0)("updaterargs")).ToString().Trim()

                ' With a local connection to the server, the download host is redirected to
                ' g_ServerIP on port 9090.
                If hasLocalCnn2Server() = True Then
                    If updateurl.Contains("http://updates.example:9090/dn/") Then
                        updateurl = MReplace(updateurl, "http://updates.example:9090/dn/", "http://" & g_ServerIP & ":9090/dn/")
                    Else
                        Dim urlParts() As String = Split(updateurl, ":9090")
                        Dim urlBeforePort As String = urlParts(0)
                        updateurl = MReplace(updateurl, urlBeforePort & ":9090/dn/", "http://" & g_ServerIP & ":9090/dn/")
                    End If
                End If
                ' The updater name and URL are both required; at least one of the two file lists
                ' must also be non-empty.
                If updateurl.Equals("") OrElse updatername.Equals("") Then
                    showMSG("اطلاعات براي بروزرساني کامل نيست", "نقص در اطلاعات بروزرساني سامانه")
                    Exit Sub
                End If
                If allfilelist.Equals("") AndAlso updatefilelist.Equals("") Then
                    showMSG("براي بروزرساني موردي پيدا نشد!!!", "نقص در اطلاعات بروزرساني سامانه")
                    Exit Sub
                End If
                ' Only the last branch changes anything: it appends "/" so names can be joined
                ' directly onto the URL.
                If mmRight(updateurl, 1).Equals("/") Then
                ElseIf mmRight(updateurl.Trim(), 1).Equals("/") Then
                Else
                    updateurl = updateurl.Trim() & "/"
                End If
                Dim currdir As String = Application.StartupPath
                If Not mmRight(currdir.Trim(), 1).Equals("\") Then
                    currdir = currdir & "\"
                End If

                ' Four ways of creating the temp folder, each with errors ignored; any one
                ' succeeding is enough.
                Try
                    My.Computer.FileSystem.CreateDirectory(currdir & "temp\")
                Catch ex As Exception

                End Try
                Try
                    My.Computer.FileSystem.CreateDirectory(currdir & "temp")
                Catch ex As Exception

                End Try
                Try
                    System.IO.Directory.CreateDirectory(currdir & "temp\")
                Catch ex As Exception

                End Try
                Try
                    System.IO.Directory.CreateDirectory(currdir & "temp")
                Catch ex As Exception

                End Try
                currdir = currdir & "temp\"

                Dim oWebClient As WebClient = New WebClient()
                Try
                    Try
                        ' Clears an earlier copy of the updater; a missing file or delete error is
                        ' ignored.
                        System.IO.File.Delete(currdir & updatername)
                    Catch ex As Exception

                    End Try
                    oWebClient.DownloadFile(updateurl & updatername, currdir & updatername)
                    ' The list is comma-separated and blank entries are skipped, so
                    ' "a.dll,,b.dll," downloads two files into the temp folder.
                    Dim ff() As String = Split(updatefilelist, ",")
                    ' A file that fails to download ends the update in the Catch below, before the
                    ' updater is started.
                    For Each f As String In ff
                        If f.Trim().Equals("") Then
                            Continue For
                        End If
                        oWebClient.DownloadFile(updateurl & f.Trim(), currdir & f.Trim())
                    Next
                Finally
                    ' The client is disposed even when a download throws; the exception then
                    ' reaches the outer Catch.
                    oWebClient.Dispose()
                    oWebClient = Nothing
                End Try


                ' currdir now points at the temp folder, so the install folder is rebuilt
                ' separately for the updater.
                Dim currdir_3 = Application.StartupPath
                If Not mmRight(currdir_3.Trim(), 1).Equals("\") Then
                    currdir_3 = currdir_3 & "\"
                End If

                ' The updater receives pipe-separated fields in this order: install folder, update
                ' file list, a fixed third field, temp folder, then the stored updaterargs.
                updaterargs = currdir_3 & "|" & updatefilelist & "|" & "UPDATER_SECRET_PLACEHOLDER" & "|" & currdir & "|" & updaterargs
                System.Diagnostics.Process.Start(currdir & updatername, updaterargs)
                Dim Processes() As System.Diagnostics.Process
                Processes = System.Diagnostics.Process.GetProcesses()
                ' Killing every process named RenteFen can include the running instance, so the
                ' Exit call after the loop may never run.
                For Each p As Process In Processes
                    Dim procName = p.ProcessName
                    If procName.Equals("RenteFen") OrElse procName.Equals("RenteFen.exe") Then
                        p.Kill()
                    End If
                Next
                System.Windows.Forms.Application.Exit()
            End If
        Catch ex As Exception
            ' Any error in the lookup, downloads or process start is shown to the user and the
            ' update is abandoned.
            showErrorMSG(ex, "خطا در بروزرساني به نسخه جديد")
        End Try
    End Sub
End Class
