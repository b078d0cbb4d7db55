Imports RenteFen.mdlDB

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub mnuActions_SearchManual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuActions_SearchManual.Click
        ' This form is parented to this window directly, not to g_mdiForm, so the tab-strip
        ' setting does not affect it.
        Dim frm1 As New frmSearchManual
        frm1.MdiParent = Me
        frm1.Show()
        ' The caption is set after Show, so the menu item's text replaces any caption the form
        ' sets while loading.
        frm1.Text = sender.text
    End Sub

    Private Sub mnuActions_ApprovalPlanHealth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuActions_ApprovalPlanHealth.Click
        Dim frm1 As New frmApprovalsPlaning
        frm1.MdiParent = Me
        ' The tab is added before Show, and v_type is set before both Show and init, so init sees
        ' type 1.
        cManager.add2Tab(frm1, Me.tbc1)
        frm1.v_type = 1
        frm1.Show()
        ' Pending messages are processed so the form is painted before init runs its work.
        Application.DoEvents()
        frm1.init()
        frm1.Text = sender.text
    End Sub

    Private Sub mnuRPT_Plans_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRPT_Plans.Click
        cManager.showPlanRPT(sender.text)
    End Sub

    Private Sub mnuActions_NewConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuActions_NewConfig.Click
        ' The table definition uses SQLite syntax (backtick name, INTEGER PRIMARY KEY
        ' AUTOINCREMENT) and is run through the SQLite helper.
        Dim cmd As String = ""
        Try
            cmd = "CREATE TABLE `lwsectionedited` "
            cmd += " ( "
            cmd += " id INTEGER NOT NULL PRIMARY KEY AUTOINCREMENT,"
            cmd += " caption varchar(4000) ,"
            cmd += " sectiontext TEXT NOT NULL,"
            cmd += " f_lwsectionid DECIMAL,"
            cmd += " f_lwlawid DECIMAL"
            cmd += " ) "

            SQLiteNahadExec(cmd, Nothing, "")
        Catch ex As Exception
            ' Any failure lands here, including the table already existing. The exception text is
            ' shown after the message.
            MsgBox("پيکربندي قبلا انجام شده است" + vbNewLine + ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub mnuActionPlanMnager_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuActionPlanMnager.Click
        WaitCursor(Me)
        cManager.showPlanMgr(sender.text)
        DefCursor(Me)
    End Sub
    ''' <summary>
    ''' This rebuilds the Windows list from scratch. mnuWindows_DropDownOpening calls it each time
    ''' the menu opens.
    ''' </summary>
    Private Sub refreshMDIList()
        Dim numforms As Integer = Me.MdiChildren.Count
        Dim sub_menu_items_count As Integer = Me.mnuWindows_windowsList.DropDownItems.Count
        ' Items are removed from the last index down, so each RemoveAt index stays valid while the
        ' list shrinks.
        For i As Integer = sub_menu_items_count - 1 To 0 Step -1
            Me.mnuWindows_windowsList.DropDownItems.RemoveAt(i)
        Next i

        If numforms > 0 Then
            Dim mi As ToolStripMenuItem
            ' Entries are numbered from 1. With three child windows they read "1. …", "2. …", "3.
            ' …".
            Dim i As Integer = 1
            For Each frm As Form In Me.MdiChildren
                mi = New ToolStripMenuItem
                mi.Text = i.ToString + ". " + frm.Text
                ' Tag keeps the child form itself, and WindowMenuItemClicked reads it back to
                ' activate that window. The active child gets the check mark.
                mi.Tag = frm
                If (frm Is Me.ActiveMdiChild) Then mi.Checked = True
                AddHandler mi.Click, AddressOf Me.WindowMenuItemClicked
                ' Inserting at Count appends, so the entries keep the order of MdiChildren.
                Me.mnuWindows_windowsList.DropDownItems.Insert(Me.mnuWindows_windowsList.DropDownItems.Count, mi)
                i += 1
            Next
        End If
    End Sub
    Private Sub WindowMenuItemClicked(ByVal sender As Object, ByVal e As EventArgs)
        Dim mi As ToolStripMenuItem = TryCast(sender, ToolStripMenuItem)
        Dim frm As Form = TryCast(mi.Tag, Form)
        ' TryCast gives Nothing when the Tag is not a Form, and then nothing is activated.
        If frm IsNot Nothing Then frm.Activate()
    End Sub

    Private Sub mnuRPT_TotalLaw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRPT_TotalLaw.Click
        cManager.showTotalLawRPT(sender.text)
    End Sub

    Private Sub mnuActions_LawApprover_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuActions_LawApprover.Click
        cManager.lawApproverAndDateUpdate()
    End Sub

    Private Sub mnuRPT_TanghihListWithPlan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRPT_TanghihListWithPlan.Click
        cManager.showTanghihListWithPlan(sender.text)
    End Sub

    Private Sub mnuFile_LawBrowser4Update_ApproverUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFile_LawBrowser4Update_ApproverUpdate.Click
        WaitCursor(Me)
        ' The prompt offers Yes, No and Cancel. Yes passes True, No passes False, and Cancel skips
        ' the update entirely.
        Dim msgRet As MsgBoxResult = MsgBox("ايا بروز رسانی تاريخ تصویب و تصویب کننده از روي " _
                           + vbNewLine + "SQLite ؟؟ ", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question, "بروز رسانی تاريخ تصویب و تصویب کننده")
        If msgRet = MsgBoxResult.Yes OrElse msgRet = MsgBoxResult.No Then
            cManager.lawApproverAndDateUpdateSQLiteCust(msgRet = MsgBoxResult.Yes)
        End If
        DefCursor(Me)
    End Sub

    Private Sub mnuFile_LawBrowser4Update_BrisabexDDL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFile_LawBrowser4Update_BrisabexDDL.Click
        WaitCursor(Me)
        cManager.updateLawBrowser4FromBrisabexServerDDL()
        DefCursor(Me)
    End Sub

    Private Sub mnuFile_LawBrowser4Update_UpdateBrisabexDataAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFile_LawBrowser4Update_UpdateBrisabexDataAll.Click
        WaitCursor(Me)
        cManager.updateLawBrowser4FromBehServDataAll()
        DefCursor(Me)
    End Sub

    Private Sub mnuFile_LawBrowser4Update_UpdateSNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFile_LawBrowser4Update_UpdateSNo.Click
        WaitCursor(Me)


        ' The same three-way prompt as the approver update: Yes gives True, No gives False, and
        ' Cancel does nothing.
        Dim msgRet As MsgBoxResult = MsgBox("ايا شماره گذاري براساس تاريخ تصويب از روي " _
                  + vbNewLine + "SQLite ؟؟ ", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question, "بروز رسانی شماره گذاري براساس تاريخ تصويب")
        If msgRet = MsgBoxResult.Yes OrElse msgRet = MsgBoxResult.No Then
            cManager.updateSnoLaw(msgRet = MsgBoxResult.Yes)
        End If


        DefCursor(Me)
    End Sub
    Private Sub mnuFile_LawBrowser4Update_TanghihUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFile_LawBrowser4Update_TanghihUpdate.Click
        WaitCursor(Me)
        cManager.updateTanghihDataLawAndSec()
        DefCursor(Me)
    End Sub

    Private Sub mnuFile_LawBrowser4Update_CreateIndex_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFile_LawBrowser4Update_CreateIndex.Click
        WaitCursor(Me)

        ' The success message appears only when index creation returns without throwing; otherwise
        ' the exception text is shown instead.
        Try
            cManager.crateIndexOnNewDB()
            MsgBox("ايجاد ايندکس ها به پايان رسيد", MsgBoxStyle.Information)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
        DefCursor(Me)
    End Sub

    Private Sub mnuRPT_ListOfSectionHasPlan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRPT_ListOfSectionHasPlan.Click
        cManager.showAIPRPTAllPhase("")
    End Sub

    Private Sub mnuMng_UseInternetDB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMng_UseInternetDB.Click
        ' The previous mode is kept so it can be restored if the server test fails.
        Dim l_wasInternetDb As Boolean = v_useInternetDb
        Try
            ' The flag is set before the test query so that getDT runs it against the internet
            ' database. The count of lwplan rows shown is the proof that the connection works.
            v_useInternetDb = True

            Dim dt As System.Data.DataTable = getDT("select count(*) from lwplan", "")
            MsgBox("تعداد کل کدهاي ساختار موضوعي" + vbNewLine + dt.Rows(0).Item(0).ToString.Trim + vbNewLine + "ميباشد", MsgBoxStyle.Information)
        Catch ex As Exception
            ' On failure the flag goes back to its earlier value, and the title is left unchanged.
            v_useInternetDb = l_wasInternetDb
            MsgBox("ارتباط با سرور برقرار نميباشد" & vbNewLine & ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        End Try

        v_useInternetDb = True
        ' The title is changed only after the test query succeeds.
        Me.Text = " کنترل پنل بستر پردازش قوانين - شرکت نرم افزاري نمونه  - بستر اينترنت - " + getVersion
    End Sub

    Private Sub mnuMng_UseLocalDB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMng_UseLocalDB.Click
        Dim msgRet As MsgBoxResult = MsgBox("آيا ميخواهيد به فايل محلي وصل شويد؟", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "تغيير به اتصال محلي")
        ' Answering No keeps or switches to internet mode and sets the internet-service title
        ' without asking for a file.
        If msgRet = MsgBoxResult.No Then
            v_useInternetDb = True
            Me.Text = " کنترل پنل بستر پردازش قوانين شرکت نرم افزاري نمونه  - بستر سرويس محلي - " + getVersion
            Exit Sub
        End If

        ' The default path comes from the per-user "localdbpath" setting. Without that setting, it
        ' falls back to the "SQLitePathLocalDB" app setting, and then to mmhealthlylaw.dmm in the
        ' startup folder.
        Dim dfltPath As String = GetSetting("MMLawTanghih", "settings", "localdbpath", getAppSettingPath("SQLitePathLocalDB", Application.StartupPath + "\mmhealthlylaw.dmm"))
        Dim l_prevPath As String = v_SQLiteNadadFilePath
        ' InputBox returns an empty string on Cancel, so cancelling takes the empty-input branch
        ' and the previous path is restored.
        v_SQLiteNadadFilePath = InputBox("لطفا نام و مسیر کامل بانک اطلاعاتي را وارد نمائيد", "انتخاب بانک اطلاعاتي روي کامپيوتر شخصي خودتان", dfltPath)

        If v_SQLiteNadadFilePath.Trim.Equals("") Then
            MsgBox("اطلاعات بصورت صحيح وارد نشده است لذا تغيير صورت نگرفت", MsgBoxStyle.Critical)
            v_SQLiteNadadFilePath = l_prevPath
            Exit Sub
        Else
            SaveSetting("MMLawTanghih", "settings", "localdbpath", v_SQLiteNadadFilePath)
            ' The held connection object is cleared before the test query runs against the new
            ' path. It is cleared again if that test fails.
            v_sqliteNahadCnn = Nothing

            Try
                Dim dt As New System.Data.DataTable
                Dim cmd As String = "select count(*) from lwplan"
                getSQLiteNahadDA(cmd, Nothing).Fill(dt)
                MsgBox("تعداد کل کدهاي ساختار موضوعي" + vbNewLine + dt.Rows(0).Item(0).ToString.Trim + vbNewLine + "ميباشد", MsgBoxStyle.Information)
            Catch ex As Exception
                MsgBox("اطلاعات بصورت صحيح وارد نشده است لذا تغيير صورت نگرفت" + vbNewLine + ex.Message, MsgBoxStyle.Critical)
                v_SQLiteNadadFilePath = l_prevPath
                v_sqliteNahadCnn = Nothing
                Exit Sub
            End Try

            ' Local mode is switched on only after the count query on the new file succeeds.
            v_useInternetDb = False
            Me.Text = " کنترل پنل بستر پردازش قوانين شرکت نرم افزاري نمونه  - بستر غيراينترنت - " + getVersion
        End If
    End Sub

    Private Sub mnuFile_LawBrowser4Update_updateLawTypeStatusTanghihIDs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFile_LawBrowser4Update_updateLawTypeStatusTanghihIDs.Click
        WaitCursor(Me)
        cManager.updateLawTypeStatusTanghihIDs()
        DefCursor(Me)
    End Sub

    Private Sub mnuActions_RailWayImportData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuActions_RailWayImportData.Click
        WaitCursor(Me)
        cManager.importRailwayData(sender.text)
        DefCursor(Me)
    End Sub

    Private Sub mnuActions_RailWaySendData2WebSite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuActions_RailWaySendData2WebSite.Click
        WaitCursor(Me)
        cManager.send2WebsiteRailwayData(sender.text)
        DefCursor(Me)
    End Sub

    Private Sub mnuActions_importWord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuActions_importWord.Click
        WaitCursor(Me)
        cManager.showImportForm(sender.text)
        DefCursor(Me)
    End Sub

    Private Sub mnuFile_LawBrowser4Update_RedunduntStatusCap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFile_LawBrowser4Update_RedunduntStatusCap.Click
        WaitCursor(Me)


        Dim msgRet As MsgBoxResult = MsgBox("ايا بروز رسانی متن وضعيت از روي " _
                           + vbNewLine + "SQLite ؟؟ ", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question, "بروز رسانی متن وضعيت ")
        If msgRet = MsgBoxResult.Yes OrElse msgRet = MsgBoxResult.No Then
            cManager.redunduntStstusCap(msgRet = MsgBoxResult.Yes)
        End If

        DefCursor(Me)
    End Sub

    Private Sub frmMain_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        ' v_ignoreSplash is set on the first run, so any later Shown event returns at once.
        If v_ignoreSplash Then Exit Sub


        v_ignoreSplash = True
        ' The main window hides while the splash form shows, and a timer is created and started.
        Me.Hide()
        v_splash = New NORVEVIATanghihSplash
        v_splash.Show()

        v_timer = New System.Windows.Forms.Timer()
        v_timer.Start()

        v_timer.Interval = 3000
    End Sub

    Private Sub mnuApproved_dotic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuApproved_dotic.Click
        WaitCursor(Me)
        ' The first argument is a fixed key that picks the reference source, so it must match a
        ' key showApprovedRef knows. The menu caption is passed as well.
        cManager.showApprovedRef("dotic", sender.text)
        DefCursor(Me)
    End Sub

    Private Sub mnuApproved_dasour_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuApproved_dasour.Click
        WaitCursor(Me)
        cManager.showApprovedRef("dastour", sender.text)
        DefCursor(Me)
    End Sub

    Private Sub mnuApproved_shooraNegahban_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuApproved_shooraNegahban.Click
        WaitCursor(Me)
        cManager.showApprovedRef("shooranegahban", sender.text)
        DefCursor(Me)
    End Sub

    Private Sub mnuApproved_Majles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuApproved_Majles.Click
        WaitCursor(Me)
        cManager.showApprovedRef("majles", sender.text)
        DefCursor(Me)
    End Sub


    Private Sub mnuApproved_Refrence_asasi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuApproved_Refrence_asasi.Click
        WaitCursor(Me)
        cManager.showApprovedRef("asasi", sender.text)
        DefCursor(Me)
    End Sub
    Private Sub mnuApproved_Refrence_siasatha_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuApproved_Refrence_siasatha.Click
        WaitCursor(Me)
        cManager.showApprovedRef("siasat", sender.text)
        DefCursor(Me)
    End Sub
    Private Sub mnuApproved_Refrence_barnameh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuApproved_Refrence_barnameh.Click
        WaitCursor(Me)
        cManager.showApprovedRef("barname", sender.text)
        DefCursor(Me)
    End Sub
    Private Sub mnuApproved_Refrence_sanad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuApproved_Refrence_sanad.Click
        WaitCursor(Me)
        cManager.showApprovedRef("sanad", sender.text)
        DefCursor(Me)
    End Sub
    Private Sub mnuApproved_majlesMozakerat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuApproved_majlesMozakerat.Click
        WaitCursor(Me)
        cManager.showApprovedRef("mashroohmozakerat", sender.text)
        DefCursor(Me)
    End Sub
    Private Sub mnuApproved_terminology_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuApproved_terminology.Click
        WaitCursor(Me)
        cManager.showTerminology(sender.text)
        DefCursor(Me)
    End Sub

    Private Sub mnuAdminAction_SQLIteNahad2AIPSQL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAdminAction_SQLIteNahad2AIPSQL.Click
        Dim x As New NORVEVIANahadLawBrowser2SQL
        ' Copying the table structure is optional and depends on the answer. Copying the data
        ' always follows.
        If MsgBox("اگر قبلا ساختار انتقال داده نشده بايد منتقل شود، آيا انتقال ساختار جداول انجام شود؟", MsgBoxStyle.YesNo, "انتقال ساختار جداول") = MsgBoxResult.Yes Then
            x.replicateStructure(True, "lwlawplan")
        End If
        ' The table list is one comma-separated string, and ConvertTablesData gets False as its
        ' first argument here.
        x.ConvertTablesData(False, "lwlaw,lwsection,lwsectionlog,lwsectionchange,lwlawstructure,lwphase,lwlawchange,lwsectionkeyword,lwsectiontopic,lwtopic,opopinion,opopinionlaw,opopiniontopic,lwlawsectionstatus,lwlawregulation,lwexecutor,lwexecutecondition,lwapprover,cmorganization,cmbasetabletype,cmbasetable")
    End Sub

    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        AppEnd()
    End Sub

    Private Sub btnActionPlanMnager_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActionPlanMnager.Click
        ' Each toolbar shortcut does nothing while its matching menu item is hidden, so showing or
        ' hiding the menu item also controls the button.
        If Not mnuActionPlanMnager.Visible Then Exit Sub
        WaitCursor(Me)
        cManager.showPlanMgr(sender.text)
        DefCursor(Me)
    End Sub

    Private Sub TanghihListWithPlan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TanghihListWithPlan.Click
        If Not mnuRPT_TanghihListWithPlan.Visible Then Exit Sub
        cManager.showTanghihListWithPlan(sender.text)
    End Sub

    Private Sub btnRptPlan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRptPlan.Click
        If Not mnuRPT_Plans.Visible Then Exit Sub
        cManager.showPlanRPT(sender.text)
    End Sub

    Private Sub btnSearchApproval_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearchApproval.Click
        ' The MDI-wide wait cursor is restored after the Try, so it comes back even when the
        ' search throws and the error is shown.
        WaitCursorMDI()
        Try
            search(False)
        Catch ex As Exception
            showErrorMSG(ex, "خطا در جستجو")
        End Try
        DefCursorMDI()
    End Sub
    ''' <summary>
    ''' This fills dgv1 with laws matching the ucSrch criteria, records the search texts, and shows
    ''' the row count in the title. All callers shown here pass False.
    ''' </summary>
    Public Sub search(ByVal IsPaggingVisible As Boolean)
        Dim cmd As String = ""
        If IsPaggingVisible Then

        Else
            ' A law joins to each of its sections, so DISTINCT keeps one row per law even when
            ' several sections match. la treats a NULL islaw as 0, and d1 uses APPROVEDATELast
            ' when APPROVEDATE is NULL.
            cmd = " select distinct  l.id,l.CAPTION c,l.sno,isnull(l.islaw,0) la , l.lawno ,ISNULL(l.APPROVEDATE,l.APPROVEDATELast) d1 from lwlaw l left join lwsectionf ls on ls.F_LWLAWID=l.ID "
        End If
        ' The count query uses count(distinct l.id) to match the DISTINCT rows of the main query,
        ' and it runs only when paging.
        Dim cmdCount As String = " select count(distinct l.id) from lwlaw l left join lwsectionf ls on ls.F_LWLAWID=l.ID "

        Dim where As String = ""

        ' The field names must be set before whereClause is read, so the criteria are built
        ' against the l and ls aliases used in both queries.
        ucSrch.capField = "l.caption"
        ucSrch.secField = "ls.sectiontext"
        where = ucSrch.whereClause

        ' WHERE is added only when the criteria are non-empty, and results are ordered by sno. The
        ' log tag ends with the caption and section search texts.
        Dim dt As DataTable = getDT(cmd & IIf(where.Equals(""), "", " where ") & where & " order by sno asc", Me.Name + ".search." + ucSrch.TextContainsCap + " " + ucSrch.TextContainsMatn)

        Dim rCount As Integer = 0
        If IsPaggingVisible Then
            ' With paging, the total comes from the separate count query. Without paging, it is
            ' the number of rows loaded.
            rCount = getDT(cmdCount & IIf(where.Equals(""), "", " where ") & where, "count").Rows(0).Item(0)
        Else
            rCount = dt.Rows.Count
        End If

        ' Each search text is saved together with the full SQL it produced, under its own tag. The
        ' two NOT texts are saved only when CTLNotVisible is true.
        NORVEVIASearchKnowledge.addOrUpdateSearchText(ucSrch.txtContainsCap.Text, cmd & IIf(where.Equals(""), "", " where ") & where & " order by sno asc", Me.Name + ".contains.")
        NORVEVIASearchKnowledge.addOrUpdateSearchText(ucSrch.txtContainsMatn.Text, cmd & IIf(where.Equals(""), "", " where ") & where & " order by sno asc", Me.Name + ".containsMatn.")
        If ucSrch.CTLNotVisible Then
            NORVEVIASearchKnowledge.addOrUpdateSearchText(ucSrch.txtContainsNotCap.Text, cmd & IIf(where.Equals(""), "", " where ") & where & " order by sno asc", Me.Name + ".containsNOT.")
            NORVEVIASearchKnowledge.addOrUpdateSearchText(ucSrch.txtContainsNotMatn.Text, cmd & IIf(where.Equals(""), "", " where ") & where & " order by sno asc", Me.Name + ".containsNOTMatn.")
        End If


        ' The view is made read-only before binding, so the grid cannot add, edit or delete rows.
        dt.DefaultView.AllowDelete = False
        dt.DefaultView.AllowNew = False
        dt.DefaultView.AllowEdit = False

        dgv1.DataSource = dt
        If IsPaggingVisible Then
        Else
            ' The title becomes v_frmCap plus the count. For example, 42 matching laws give
            ' "(تعداد :42)" after the caption.
            Me.Text = v_frmCap + " (تعداد :" + rCount.ToString.Trim + ") "
        End If

    End Sub

    Private Sub btnUsrInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUsrInfo.Click
        WaitCursor(Me)
        cManager.showApprovedRef("asasi", sender.text)
        DefCursor(Me)
    End Sub


    Private Sub mnuMNG_UserList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMNG_UserList.Click
        cManager.showUserManagement()
    End Sub

    Private Sub mnuMNG_ChangePassword_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMNG_ChangePassword.Click
        cManager.showChangePassword()
    End Sub

    Private Sub mnuMNG_UserENT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMNG_UserENT.Click
        cManager.showUserENT()
    End Sub
End Class
