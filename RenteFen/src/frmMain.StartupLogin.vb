' Startup, login and menu handling for the main form. On load the form registers itself and tbc1
' in globals and sets its captions. When v_timer ticks, it hides the splash, shows the form and
' runs loginCheck, which ends the application if no user name is set. loginCheck then may switch
' the remote URL, offers an upgrade, applies menu permissions, restores the toolbar setting and
' builds the dashboard menus. Menu handlers hand the clicked item's text, and for dashboards its
' Tag id, to one lazily created clsManager.
Imports SyveLia

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every handler goes through this accessor, so the form creates one clsManager on first use
    ''' and reuses it after that.
    ''' </summary>
    Private Function cManager() As clsManager
        If v_manager Is Nothing Then v_manager = New clsManager(Me)
        Return v_manager
    End Function

    ''' <summary>
    ''' Besides opening the calculator, this rebuilds expiredateno for every aipuser row that has an expiredate by removing
    ''' the slashes from expiredate. All updates are sent as one batch in a single SQLExecCMD call.
    ''' </summary>
    Private Sub mnuFile_Calculate_Click(sender As Object, e As System.EventArgs) Handles mnuFile_Calculate.Click
        Try
            Shell("calc.exe", AppWinStyle.MinimizedFocus, False, -1)
        Catch ex As System.IO.FileNotFoundException
            ' A machine without calc.exe still gets the expiry update below.
        End Try
        Dim dt As DataTable = getDT("select id,[expiredate] from aipuser", "")
        Dim tmpstr As New System.Text.StringBuilder("")
        For Each tmpRow As DataRow In dt.Rows
            ' Slashes are removed and the result trimmed; for example "11/22/33" becomes "112233".
            ' A row whose value is empty after this adds no statement.
            Dim tmpNo As String = MReplace(sd(tmpRow("expiredate")), "/", "").Trim
            ' The number is concatenated without quotes, so expiredateno receives it as a numeric
            ' literal.
            If tmpNo <> "" Then tmpstr.AppendLine(" update aipuser set expiredateno=" & tmpNo & "   where id=" & tmpRow("id").ToString.Trim & " " & vbCrLf)
        Next
        SQLExecCMD(tmpstr.ToString, "")
        tmpstr.Clear()
        tmpstr = Nothing
    End Sub

    Private Sub mnuFile_Exit_Click(sender As Object, e As System.EventArgs) Handles mnuFile_Exit.Click
        ' The End after Close stops the process at once, without waiting for other open forms.
        Me.Close()
        End
    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem1.Click
        MsgBox(getVersion(), vbInformation, "Version")
    End Sub

    Private Sub mnuActions_WordProcessing_Click(sender As System.Object, e As System.EventArgs) Handles mnuActions_WordProcessing.Click
        cManager.showWordProcessing(sender.text)
    End Sub

    Private Sub mnuActions_SearchBrisabex_Click(sender As System.Object, e As System.EventArgs) Handles mnuActions_SearchBrisabex.Click
        cManager.showSearchBrisabex(sender.text, tbc1)
    End Sub


    Private Sub mnuAction_NoteLawList_Click(sender As System.Object, e As System.EventArgs) Handles mnuAction_NoteLawList.Click
        ' DoEvents lets the wait cursor paint before the potentially slow call; the second
        ' DoEvents does the same for the default cursor.
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        cManager.showLawNoteList(sender.text)
        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    Private Sub frmMain_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The globals are set before initMain so that later code reading g_mdiForm or g_tabCTL
        ' finds this form.
        g_mdiForm = Me
        g_tabCTL = tbc1
        v_frmCap = Me.Text
        initMain()
    End Sub

#Region "timer"
    ''' <summary>
    ''' The timer fires once: its Tick handler stops it and drops the reference.
    ''' </summary>
    Private WithEvents v_timer As Timer
#End Region

    Private Sub initDashboard()
        Dim tmpPage As String = Me.Name & ".initDashboard"
        ' Own dashboards are rows the user owns, or whose comma-wrapped hierarchyUserCreator list
        ' names the user. For example ",3,12," matches user 12 through '%,12,%'. Each row becomes
        ' an item in both the list menu and the grid menu.
        Dim tmpDT As DataTable = _
            getDT("select * from NORVEVIAUserDashboard where isActive<>0 and " & _
                  " (F_NORVEVIAUserID=" & g_UserCurr.UserId.ToString.Trim & _
                  "  OR   hierarchyUserCreator like '%," & g_UserCurr.UserId.ToString.Trim & ",%' )" & _
                  " order by ordno", _
                  tmpPage & ".getUsrDash." & g_UserCurr.usrname)
        ' Each parent menu keeps the whole DataTable in its Tag, and each item keeps its row ID as
        ' a string.
        Me.mnuDashboard_meList.Tag = tmpDT
        Me.mnuDashboard_GridRPT.Tag = tmpDT
        Dim tmpMNUItem As ToolStripMenuItem
        Dim tmpMNUItemG As ToolStripMenuItem
        For Each tmpRow As DataRow In tmpDT.Rows
            tmpMNUItem = New ToolStripMenuItem(tmpRow("caption").ToString.Trim)
            tmpMNUItem.Tag = tmpRow("ID").ToString.Trim
            AddHandler tmpMNUItem.Click, AddressOf mnuDashboardItem_Click
            mnuDashboard_meList.DropDownItems.Add(tmpMNUItem)

            tmpMNUItemG = New ToolStripMenuItem(tmpRow("caption").ToString.Trim)
            tmpMNUItemG.Tag = tmpRow("ID").ToString.Trim
            AddHandler tmpMNUItemG.Click, AddressOf mnuDashboardItemG_Click
            mnuDashboard_GridRPT.DropDownItems.Add(tmpMNUItemG)
        Next
        ' The second query takes active rows that neither belong to nor list the current user, and
        ' it fills only the other-users list menu.
        tmpDT = _
            getDT("select * from NORVEVIAUserDashboard where isActive<>0 and " & _
                  " not hierarchyUserCreator like '%," & g_UserCurr.UserId.ToString.Trim & ",%' " & _
                  " and  F_NORVEVIAUserID<>" & g_UserCurr.UserId.ToString.Trim & _
                  "  order by ordno", _
                  tmpPage & ".getOtherUsrDash." & _
                  "UsrID." & g_UserCurr.UserId.ToString.Trim)
        Me.mnuDashboard_otherList.Tag = tmpDT

        For Each tmpRow As DataRow In tmpDT.Rows
            tmpMNUItem = New ToolStripMenuItem(tmpRow("caption").ToString.Trim)
            tmpMNUItem.Tag = tmpRow("ID").ToString.Trim
            AddHandler tmpMNUItem.Click, AddressOf mnuDashboardItem_Click
            mnuDashboard_otherList.DropDownItems.Add(tmpMNUItem)
        Next
    End Sub

    ''' <summary>
    ''' The clicked item's Tag, which holds the dashboard ID, and its caption are passed on to open
    ''' the list view.
    ''' </summary>
    Private Sub mnuDashboardItem_Click(sender As System.Object, e As System.EventArgs)
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        cManager.showNORVEVIADashboradLst(sender.Tag, sender.text)
        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' This does the same as mnuDashboardItem_Click but opens the grid view.
    ''' </summary>
    Private Sub mnuDashboardItemG_Click(sender As System.Object, e As System.EventArgs)
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        cManager.showNORVEVIADashboradGrid(sender.Tag, sender.text)
        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    Private Sub v_timer_Tick(sender As Object, e As EventArgs) Handles v_timer.Tick
        ' The timer is stopped before the modal dialogs below run, so it cannot tick again while
        ' they block.
        v_timer.Stop()
        v_timer = Nothing

        v_splash.Hide()
        v_splash = Nothing
        Me.Show()
        ' Login runs after the form is shown and before the user's font is fetched.
        loginCheck()
        fetchUserFont()

        ' ucSrch is created only if missing. Its four text boxes get autocomplete from
        ' NORVEVIASearchKnowledge.
        If ucSrch Is Nothing Then ucSrch = New UCSearchText
        With ucSrch
            NORVEVIASearchKnowledge.setAutoComplete(.txtContainsCap, Me, Me.Name & ".loadData.")
            NORVEVIASearchKnowledge.setAutoComplete(.txtContainsMatn, Me, Me.Name & ".loadData.")
            NORVEVIASearchKnowledge.setAutoComplete(.txtContainsNotCap, Me, Me.Name & ".loadData.")
            NORVEVIASearchKnowledge.setAutoComplete(.txtContainsNotMatn, Me, Me.Name & ".loadData.")
        End With
        ' Tab control visibility follows the check state of its Windows menu item.
        tbc1.Visible = Me.mnuWindows_showTabCtl.Checked
        Dim tmpMsg As New frmMessagingShow
        tmpMsg.ShowDialog()

    End Sub

    Private Sub loginCheck()
        Try
            Dim tmpLogIn As New frmLogIn
            tmpLogIn.ShowDialog()
            ' The login dialog is expected to fill g_UserCurr. A missing user or a blank user name
            ' ends the application.
            If g_UserCurr Is Nothing OrElse g_UserCurr.usrname Is Nothing OrElse sd(g_UserCurr.usrname).Trim.Equals("") Then
                AppEnd()
            End If
            ' The admin menu is enabled only for an exact, case-sensitive match of this user name.
            Me.mnuAdminAction.Enabled = g_UserCurr.usrname.Equals("norvevia")
            stbUser.Text() = "کاربر:" & g_UserCurr.usrname

            WaitCursorMDI()
            ' A machine whose IPv4 address contains the listed prefix keeps the default URL.
            ' Otherwise, for versions containing "RW", the URL is chosen by UserIdMod3: 0 gives
            ' index 0, 1 gives index 6 and 2 gives index 7. A failure here only shows a message.
            If GetIPv4Address().Contains("192.168.5.") Then
            Else
                If getVersion().Contains("RW") Then
                    Try
                        Select Case g_UserCurr.UserIdMod3
                            Case 0
                                g_dbRmt.gv_URL = g_dbRmt.getURLs(0)
                            Case 1
                                g_dbRmt.gv_URL = g_dbRmt.getURLs(6)
                            Case Else
                                g_dbRmt.gv_URL = g_dbRmt.getURLs(7)
                        End Select
                    Catch ex As Exception
                        showErrorMSG(ex, "خطا در بهينه سازي کانال ارتباطي")
                    End Try
                End If

            End If

            Try
                Dim tmpUpDB As New NORVEVIAUpgradeMNG()
                ' The upgrade is offered only when a new final version is flagged, and it is
                ' applied only on Yes. Errors are shown and login continues.
                If tmpUpDB.isUpdateNewFinalVer Then
                    Dim tmpRes As MsgBoxResult = MsgBox("نسخه جديد آماده نصب است، آيا سامانه بروزرساني شود؟", MsgBoxStyle.YesNo, "بروزرساني سامانه")
                    If tmpRes = MsgBoxResult.Yes Then
                        tmpUpDB.updateClientFinalVer()
                    End If


                End If

            Catch ex As Exception
                showErrorMSG(ex, "خطا در بروزرساني سامانه")
            End Try
            Try
            Catch ex As Exception

            End Try

            WaitCursorMDI()

            ' Permissions are applied to mnuMain first. The Windows menu items are then forced
            ' visible and enabled, and each toolbar button copies the enabled state of its menu
            ' counterpart, so this order must stay.
            g_UserCurr.setMenuTrusty(mnuMain)
            mnuWindows.Visible = True
            mnuWindows.Enabled = True


            mnuWindows_cascade.Visible = True
            mnuWindows_cascade.Enabled = True

            mnuWindows_hor.Visible = True
            mnuWindows_hor.Enabled = True

            mnuWindows_ver.Visible = True
            mnuWindows_ver.Enabled = True


            mnuWindows_time.Visible = True
            mnuWindows_time.Enabled = True

            mnuWindows_windowsList.Enabled = True
            mnuWindows_windowsList.Visible = True

            btnUsrInfo.Enabled = mnuApproved_Refrence_asasi.Enabled

            btnActionPlanMnager.Enabled = mnuActionPlanMnager.Enabled
            btnRptPlan.Enabled = mnuRPT_Plans.Enabled
            btnSearchApproval.Enabled = mnuActions_SearchBrisabex.Enabled

            ' The toolbar setting is stored per user under the application name. The default "1"
            ' shows the toolbar.
            Dim tmpBoolstr As String = GetSetting("MMLawTanghih", g_UserCurr.usrname & "mainSearchTool", "isShow", "1")
            Me.mnuFile_isToolbarShow.Checked = tmpBoolstr.Trim.Equals("1")
            pnlToolbar.Visible = Me.mnuFile_isToolbarShow.Checked


        Catch ex As Exception
            ' Any failure in the steps above shows a message and ends the application.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "اشکال در ورود به سامانه")
            DefCursorMDI()
            AppEnd()

        End Try
        Try
            ' This replaces the client date set in initMain. A failure only shows a message.
            Me.stbDate.Text = "تاريخ : " + getDate()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "اشکال در دريافت اطلاعات از سرويس دهنده ")
        End Try
        Try
            ' Dashboard errors are silently ignored, and the cursor is reset afterwards either
            ' way.
            WaitCursorMDI()
            initDashboard()
        Catch
        End Try
        DefCursorMDI()
    End Sub

    Private Sub initMain()
        ' Captions and the client-side date are set at load, before any login. A failure ends the
        ' application.
        Me.sbpLocation.Text = "بستر يکپارچه ملي تدوين و تنقيح "
        Me.Text = " کنترل پنل بستر پردازش قوانين و مقررات شرکت نمونه  - بستر اينترنت - " & getVersion()

        Try
            Me.stbVersion.Text = getVersion()
            Me.stbDate.Text = "تاريخ : " + getDateClient()


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "")
            AppEnd()

        End Try
    End Sub
    Private Sub setTrusty()

    End Sub
    Private Sub AppEnd()
        ' Any exception from Close or End is swallowed.
        Try
            Me.Close()
            End
        Catch ex As Exception

        End Try

    End Sub

    Private Sub mnuActions_SearchShoorayeEnghlabFarhangi_Click(sender As System.Object, e As System.EventArgs) Handles mnuActions_SearchShoorayeEnghlabFarhangi.Click
        cManager.showSearchShooraEngFarhangi(sender.text)
    End Sub

    Private Sub mnuActions_FavReplication_Click(sender As System.Object, e As System.EventArgs) Handles mnuActions_FavReplication.Click
        Call cManager.showFavReplication(sender.text)
    End Sub

End Class
