Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.mnuMain = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFile_isToolbarShow = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFile_UserFont = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFile_LawBrowser4Update = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFile_LawBrowser4Update_BrisabexDDL = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFile_LawBrowser4Update_CreateIndex = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFile_LawBrowser4Update_ApproverUpdate = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFile_LawBrowser4Update_UpdateBrisabexDataAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFile_LawBrowser4Update_UpdateSNo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFile_LawBrowser4Update_TanghihUpdate = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFile_LawBrowser4Update_updateLawTypeStatusTanghihIDs = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFile_LawBrowser4Update_RedunduntStatusCap = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFile_LawBrowser4Update_sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFile_LawBrowser4Update_updateLWSectionHierarchyField = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFile_LawBrowser4Update_sep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFile_LawBrowser4Update_AddPermissionList = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFile_Calculate = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFile_Sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.دربارهماToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFile_Exit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCMS = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCMS_IdentificationInfo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCMS_ConformityTextAndDoc = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCMS_sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCMS_ContentTextMNG = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuApproved = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuApproved_dotic = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuApproved_dasour = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuApproved_shooraNegahban = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuApproved_DivanEdalat = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuApproved_DivanAali = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuApproved_Majles = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuApproved_hvm = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuApproved_quran = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuApproved_terminology = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuApproved_wordmeans = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuApproved_sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuApproved_majlesMozakerat = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuApproved_ShoraNegahbanFlow = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuApproved_ShoraNegahbanHoghooghi = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuApproved_ShooraNegahbanFeghhi = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuApproved_sep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuApproved_Refrence = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuApproved_Refrence_asasi = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuApproved_Refrence_siasatha = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuApproved_Refrence_sanad = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuApproved_Refrence_barnameh = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuActions = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuActionPlanMnager = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAction_ApprovedManagement = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuActions_ApprovalPlanHealth = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuActions_SearchApprovedList = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuActions_SearchBrisabex = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAction_NoteLawList = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuActions_lwLawIndexing = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuActions_WordBookProcessing = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuActions_importWord = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuActions_RailWaySendData2WebSite = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuActions_RailWayImportData = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuActions_SearchManual = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuActions_WordProcessing = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuActions_SearchShoorayeEnghlabFarhangi = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuActions_FavReplication = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuActions_PlanCreatePrimInfo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuActions_NewConfig = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuActions_LawApprover = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAction_ApprovedValidation = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAction_NORVEVIADastourThesaurus = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuActions_SearchGeneral = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuActions_SearchAdvanced = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRPT = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRPT_Plans = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRPT_ApprovesNotPlan = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRPT_ApprovalsPlanComp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRPT_ApprovalsNotComplete = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRPT_PlanSummuray = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRPT_TotalLaw = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRPT_TanghihListWithPlan = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRPT_ListOfSectionHasPlan = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEstelam = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEstelam_Form = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEstelam_List = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEstelam_sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEstelam_parlimentmembers = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEstelam_parlimentduration = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEstelam_parlimentcommission = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEstelam_parlimentregion = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEstelam_ActoinType = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEstelam_Positions = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTotalLaw = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTotalLaw_TanghihTaghnin = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTotalLaw_TanghihEjra = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTotalLaw_TanghihOfOrg = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTotalLaw_TanghihOrgDetail = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMng = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMNG_ChangePassword = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMNG_UserENT = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMNG_UserList = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMng_sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMNG_GroupENT = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMNG_GroupList = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMng_sep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMng_changeActiveOrg = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMng_changeOrg = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMng_OrgList = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMng_Sep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMng_UseInternetDB = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMng_UseLocalDB = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMng_Sep4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMng_NORVEVIALetter_Plan_List = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMng_NORVEVIALetterReferList = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMng_Sep5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMng_DelPlanAllSecALaw = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAdminAction = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAdminAction_SQLIteNahad2AIPSQL = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAdminAction_ActStop = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAdminAction_ActStart = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAdminAction_AdminErrorDetection = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAdminAction_FetchLawListAllSources = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.نرمالسازيواژگانهوشمصنوعيToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDashboard = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDashboard_meList = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDashboard_otherList = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDashboard_sep = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuDashboard_TotalReportAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDashboard_TotalRepotDrillDown = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDashboard_GridRPT = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDashboard_sep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuDashboard_DashboardManager = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDashboard_ReportManager = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDashboard_sep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuDashboard_UserSystemTimeUsage = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDashboard_UserSystemTimeUsage_userbase = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDashboard_UserSystemTimeUsage_selfinput = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWindows = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWindows_hor = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWindows_ver = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWindows_cascade = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWindows_time = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWindows_sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuWindows_windowsList = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWindows_showTabCtl = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMajles = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMajles_search = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMajles_searchAdvanced = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuActions_KeywordManager = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMajles_sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMajles_fetchListOfLawSource = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMajles_sep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMajles_ApprovedListConfirmation = New System.Windows.Forms.ToolStripMenuItem()
        Me.گزارشاتتنقیحیطرحهاToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.جدولشماره1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.جدولشماره2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.جدولشماره3ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.جدولشماره4ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMajles_lwLawTextMangement = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMajles_sep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMajles_ApprovedPlanExpertList = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMajles_ApprovedConfirmationSync = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMajles_sep4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMajles_PlanComparative = New System.Windows.Forms.ToolStripMenuItem()
        Me.stb1 = New System.Windows.Forms.StatusBar()
        Me.sbpLorvibexCaption = New System.Windows.Forms.StatusBarPanel()
        Me.stbDate = New System.Windows.Forms.StatusBarPanel()
        Me.stbUser = New System.Windows.Forms.StatusBarPanel()
        Me.sbpLocation = New System.Windows.Forms.StatusBarPanel()
        Me.stbVersion = New System.Windows.Forms.StatusBarPanel()
        Me.stbURL = New System.Windows.Forms.StatusBarPanel()
        Me.tbc1 = New System.Windows.Forms.TabControl()
        Me.mnuMajles_EffecterList = New System.Windows.Forms.ToolStripMenuItem()
        Me.pnlToolbar = New System.Windows.Forms.Panel()
        Me.ucSrch = New RenteFen.UCSearchText()
        Me.dgv1 = New System.Windows.Forms.DataGridView()
        Me.colid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cold1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colsecid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colislaw = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colsno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.collawno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnexit = New System.Windows.Forms.Button()
        Me.btnRptPlan = New System.Windows.Forms.Button()
        Me.btnUsrInfo = New System.Windows.Forms.Button()
        Me.btnSearchApproval = New System.Windows.Forms.Button()
        Me.TanghihListWithPlan = New System.Windows.Forms.Button()
        Me.btnActionPlanMnager = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.picHeader = New System.Windows.Forms.PictureBox()
        Me.mnuMain.SuspendLayout()
        CType(Me.sbpLorvibexCaption, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stbDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stbUser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbpLocation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stbVersion, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stbURL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlToolbar.SuspendLayout()
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHeader, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'mnuMain
        '
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuCMS, Me.mnuApproved, Me.mnuActions, Me.mnuRPT, Me.mnuEstelam, Me.mnuTotalLaw, Me.mnuMng, Me.mnuAdminAction, Me.mnuDashboard, Me.mnuWindows, Me.mnuMajles})
        Me.mnuMain.Location = New System.Drawing.Point(0, 104)
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Padding = New System.Windows.Forms.Padding(4, 2, 0, 2)
        Me.mnuMain.Size = New System.Drawing.Size(1118, 24)
        Me.mnuMain.TabIndex = 3
        Me.mnuMain.Text = "MenuStrip1"
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile_isToolbarShow, Me.mnuFile_UserFont, Me.mnuFile_LawBrowser4Update, Me.mnuFile_Calculate, Me.mnuFile_Sep1, Me.ToolStripMenuItem1, Me.دربارهماToolStripMenuItem, Me.ToolStripMenuItem3, Me.mnuFile_Exit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(49, 20)
        Me.mnuFile.Text = "پرونده"
        '
        'mnuFile_isToolbarShow
        '
        Me.mnuFile_isToolbarShow.Checked = True
        Me.mnuFile_isToolbarShow.CheckOnClick = True
        Me.mnuFile_isToolbarShow.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuFile_isToolbarShow.Name = "mnuFile_isToolbarShow"
        Me.mnuFile_isToolbarShow.Size = New System.Drawing.Size(223, 22)
        Me.mnuFile_isToolbarShow.Text = "نمايش نوار ابزار"
        '
        'mnuFile_UserFont
        '
        Me.mnuFile_UserFont.Name = "mnuFile_UserFont"
        Me.mnuFile_UserFont.Size = New System.Drawing.Size(223, 22)
        Me.mnuFile_UserFont.Text = "قلم متن مصوبات"
        '
        'mnuFile_LawBrowser4Update
        '
        Me.mnuFile_LawBrowser4Update.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile_LawBrowser4Update_BrisabexDDL, Me.mnuFile_LawBrowser4Update_CreateIndex, Me.mnuFile_LawBrowser4Update_ApproverUpdate, Me.mnuFile_LawBrowser4Update_UpdateBrisabexDataAll, Me.mnuFile_LawBrowser4Update_UpdateSNo, Me.mnuFile_LawBrowser4Update_TanghihUpdate, Me.mnuFile_LawBrowser4Update_updateLawTypeStatusTanghihIDs, Me.mnuFile_LawBrowser4Update_RedunduntStatusCap, Me.mnuFile_LawBrowser4Update_sep1, Me.mnuFile_LawBrowser4Update_updateLWSectionHierarchyField, Me.mnuFile_LawBrowser4Update_sep2, Me.mnuFile_LawBrowser4Update_AddPermissionList})
        Me.mnuFile_LawBrowser4Update.Name = "mnuFile_LawBrowser4Update"
        Me.mnuFile_LawBrowser4Update.Size = New System.Drawing.Size(223, 22)
        Me.mnuFile_LawBrowser4Update.Text = "انتقال تغييرات به ديتابيس جديد"
        '
        'mnuFile_LawBrowser4Update_BrisabexDDL
        '
        Me.mnuFile_LawBrowser4Update_BrisabexDDL.Name = "mnuFile_LawBrowser4Update_BrisabexDDL"
        Me.mnuFile_LawBrowser4Update_BrisabexDDL.Size = New System.Drawing.Size(460, 22)
        Me.mnuFile_LawBrowser4Update_BrisabexDDL.Text = "ايجاد ساختار تنقيح در ديتابيس جديد"
        '
        'mnuFile_LawBrowser4Update_CreateIndex
        '
        Me.mnuFile_LawBrowser4Update_CreateIndex.Name = "mnuFile_LawBrowser4Update_CreateIndex"
        Me.mnuFile_LawBrowser4Update_CreateIndex.Size = New System.Drawing.Size(460, 22)
        Me.mnuFile_LawBrowser4Update_CreateIndex.Text = "ايجاد ايندکس در ديتابيس جديد"
        '
        'mnuFile_LawBrowser4Update_ApproverUpdate
        '
        Me.mnuFile_LawBrowser4Update_ApproverUpdate.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.mnuFile_LawBrowser4Update_ApproverUpdate.Name = "mnuFile_LawBrowser4Update_ApproverUpdate"
        Me.mnuFile_LawBrowser4Update_ApproverUpdate.Size = New System.Drawing.Size(460, 22)
        Me.mnuFile_LawBrowser4Update_ApproverUpdate.Text = "بروزرساني تاريخ و مرجع تصويب"
        '
        'mnuFile_LawBrowser4Update_UpdateBrisabexDataAll
        '
        Me.mnuFile_LawBrowser4Update_UpdateBrisabexDataAll.Name = "mnuFile_LawBrowser4Update_UpdateBrisabexDataAll"
        Me.mnuFile_LawBrowser4Update_UpdateBrisabexDataAll.Size = New System.Drawing.Size(460, 22)
        Me.mnuFile_LawBrowser4Update_UpdateBrisabexDataAll.Text = "درج اطلاعات از سرور در ديتابيس جديد"
        '
        'mnuFile_LawBrowser4Update_UpdateSNo
        '
        Me.mnuFile_LawBrowser4Update_UpdateSNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.mnuFile_LawBrowser4Update_UpdateSNo.Name = "mnuFile_LawBrowser4Update_UpdateSNo"
        Me.mnuFile_LawBrowser4Update_UpdateSNo.Size = New System.Drawing.Size(460, 22)
        Me.mnuFile_LawBrowser4Update_UpdateSNo.Text = "شماره گذاري شناسنامه قوانين و مقررات در ديتابيس جديد"
        '
        'mnuFile_LawBrowser4Update_TanghihUpdate
        '
        Me.mnuFile_LawBrowser4Update_TanghihUpdate.Name = "mnuFile_LawBrowser4Update_TanghihUpdate"
        Me.mnuFile_LawBrowser4Update_TanghihUpdate.Size = New System.Drawing.Size(460, 22)
        Me.mnuFile_LawBrowser4Update_TanghihUpdate.Text = "بروزرساني اطلاعات تنقيح و وضعيت در ديتابيس جديد از سرور "
        '
        'mnuFile_LawBrowser4Update_updateLawTypeStatusTanghihIDs
        '
        Me.mnuFile_LawBrowser4Update_updateLawTypeStatusTanghihIDs.Name = "mnuFile_LawBrowser4Update_updateLawTypeStatusTanghihIDs"
        Me.mnuFile_LawBrowser4Update_updateLawTypeStatusTanghihIDs.Size = New System.Drawing.Size(460, 22)
        Me.mnuFile_LawBrowser4Update_updateLawTypeStatusTanghihIDs.Text = "بروزرساني نوع مصوبه، وضعيت و نوع تنقيح"
        '
        'mnuFile_LawBrowser4Update_RedunduntStatusCap
        '
        Me.mnuFile_LawBrowser4Update_RedunduntStatusCap.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.mnuFile_LawBrowser4Update_RedunduntStatusCap.Name = "mnuFile_LawBrowser4Update_RedunduntStatusCap"
        Me.mnuFile_LawBrowser4Update_RedunduntStatusCap.Size = New System.Drawing.Size(460, 22)
        Me.mnuFile_LawBrowser4Update_RedunduntStatusCap.Text = "اضافه کردن متن وضعیت قانون از روی شناسه های(ریداندانت اطلاعات وضعیت)"
        '
        'mnuFile_LawBrowser4Update_sep1
        '
        Me.mnuFile_LawBrowser4Update_sep1.Name = "mnuFile_LawBrowser4Update_sep1"
        Me.mnuFile_LawBrowser4Update_sep1.Size = New System.Drawing.Size(457, 6)
        '
        'mnuFile_LawBrowser4Update_updateLWSectionHierarchyField
        '
        Me.mnuFile_LawBrowser4Update_updateLWSectionHierarchyField.Name = "mnuFile_LawBrowser4Update_updateLWSectionHierarchyField"
        Me.mnuFile_LawBrowser4Update_updateLWSectionHierarchyField.Size = New System.Drawing.Size(460, 22)
        Me.mnuFile_LawBrowser4Update_updateLWSectionHierarchyField.Text = "بررسي و رفع مشکل اطلاعاتي hierarchy جدول متون lwsection"
        '
        'mnuFile_LawBrowser4Update_sep2
        '
        Me.mnuFile_LawBrowser4Update_sep2.Name = "mnuFile_LawBrowser4Update_sep2"
        Me.mnuFile_LawBrowser4Update_sep2.Size = New System.Drawing.Size(457, 6)
        '
        'mnuFile_LawBrowser4Update_AddPermissionList
        '
        Me.mnuFile_LawBrowser4Update_AddPermissionList.Name = "mnuFile_LawBrowser4Update_AddPermissionList"
        Me.mnuFile_LawBrowser4Update_AddPermissionList.Size = New System.Drawing.Size(460, 22)
        Me.mnuFile_LawBrowser4Update_AddPermissionList.Text = "اضافه کردن دسترسي هاي فرم فعال"
        '
        'mnuFile_Calculate
        '
        Me.mnuFile_Calculate.Name = "mnuFile_Calculate"
        Me.mnuFile_Calculate.Size = New System.Drawing.Size(223, 22)
        Me.mnuFile_Calculate.Text = "ماشين حساب"
        '
        'mnuFile_Sep1
        '
        Me.mnuFile_Sep1.Name = "mnuFile_Sep1"
        Me.mnuFile_Sep1.Size = New System.Drawing.Size(220, 6)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(223, 22)
        Me.ToolStripMenuItem1.Text = "درباره برنامه"
        '
        'دربارهماToolStripMenuItem
        '
        Me.دربارهماToolStripMenuItem.Name = "دربارهماToolStripMenuItem"
        Me.دربارهماToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.دربارهماToolStripMenuItem.Text = "درباره ما"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(220, 6)
        '
        'mnuFile_Exit
        '
        Me.mnuFile_Exit.Name = "mnuFile_Exit"
        Me.mnuFile_Exit.Size = New System.Drawing.Size(223, 22)
        Me.mnuFile_Exit.Text = "خروج"
        '
        'mnuCMS
        '
        Me.mnuCMS.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCMS_IdentificationInfo, Me.mnuCMS_ConformityTextAndDoc, Me.mnuCMS_sep1, Me.mnuCMS_ContentTextMNG})
        Me.mnuCMS.Name = "mnuCMS"
        Me.mnuCMS.Size = New System.Drawing.Size(93, 20)
        Me.mnuCMS.Text = "مديريت محتوي"
        '
        'mnuCMS_IdentificationInfo
        '
        Me.mnuCMS_IdentificationInfo.Name = "mnuCMS_IdentificationInfo"
        Me.mnuCMS_IdentificationInfo.Size = New System.Drawing.Size(178, 22)
        Me.mnuCMS_IdentificationInfo.Text = "شناسنامه مصوبات"
        '
        'mnuCMS_ConformityTextAndDoc
        '
        Me.mnuCMS_ConformityTextAndDoc.Enabled = False
        Me.mnuCMS_ConformityTextAndDoc.Name = "mnuCMS_ConformityTextAndDoc"
        Me.mnuCMS_ConformityTextAndDoc.Size = New System.Drawing.Size(178, 22)
        Me.mnuCMS_ConformityTextAndDoc.Text = "مقابله محتوي و اسناد"
        '
        'mnuCMS_sep1
        '
        Me.mnuCMS_sep1.Name = "mnuCMS_sep1"
        Me.mnuCMS_sep1.Size = New System.Drawing.Size(175, 6)
        '
        'mnuCMS_ContentTextMNG
        '
        Me.mnuCMS_ContentTextMNG.Enabled = False
        Me.mnuCMS_ContentTextMNG.Name = "mnuCMS_ContentTextMNG"
        Me.mnuCMS_ContentTextMNG.Size = New System.Drawing.Size(178, 22)
        Me.mnuCMS_ContentTextMNG.Text = "مديريت متون"
        '
        'mnuApproved
        '
        Me.mnuApproved.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuApproved_dotic, Me.mnuApproved_dasour, Me.mnuApproved_shooraNegahban, Me.mnuApproved_DivanEdalat, Me.mnuApproved_DivanAali, Me.mnuApproved_Majles, Me.mnuApproved_hvm, Me.mnuApproved_quran, Me.mnuApproved_terminology, Me.mnuApproved_wordmeans, Me.mnuApproved_sep1, Me.mnuApproved_majlesMozakerat, Me.mnuApproved_ShoraNegahbanFlow, Me.mnuApproved_ShoraNegahbanHoghooghi, Me.mnuApproved_ShooraNegahbanFeghhi, Me.mnuApproved_sep2, Me.mnuApproved_Refrence})
        Me.mnuApproved.Name = "mnuApproved"
        Me.mnuApproved.Size = New System.Drawing.Size(125, 20)
        Me.mnuApproved.Text = "اطلاعات جامع حقوقي"
        '
        'mnuApproved_dotic
        '
        Me.mnuApproved_dotic.Name = "mnuApproved_dotic"
        Me.mnuApproved_dotic.Size = New System.Drawing.Size(275, 22)
        Me.mnuApproved_dotic.Text = "معاونت حقوقي رياست جمهوري"
        '
        'mnuApproved_dasour
        '
        Me.mnuApproved_dasour.Name = "mnuApproved_dasour"
        Me.mnuApproved_dasour.Size = New System.Drawing.Size(275, 22)
        Me.mnuApproved_dasour.Text = "روزنامه رسمي کشور"
        '
        'mnuApproved_shooraNegahban
        '
        Me.mnuApproved_shooraNegahban.Name = "mnuApproved_shooraNegahban"
        Me.mnuApproved_shooraNegahban.Size = New System.Drawing.Size(275, 22)
        Me.mnuApproved_shooraNegahban.Text = "نظرات شوراي نگهبان"
        '
        'mnuApproved_DivanEdalat
        '
        Me.mnuApproved_DivanEdalat.Name = "mnuApproved_DivanEdalat"
        Me.mnuApproved_DivanEdalat.Size = New System.Drawing.Size(275, 22)
        Me.mnuApproved_DivanEdalat.Text = "آراء ديوان عدالت اداري"
        '
        'mnuApproved_DivanAali
        '
        Me.mnuApproved_DivanAali.Name = "mnuApproved_DivanAali"
        Me.mnuApproved_DivanAali.Size = New System.Drawing.Size(275, 22)
        Me.mnuApproved_DivanAali.Text = "آراء ديوان عالي کشور"
        '
        'mnuApproved_Majles
        '
        Me.mnuApproved_Majles.Name = "mnuApproved_Majles"
        Me.mnuApproved_Majles.Size = New System.Drawing.Size(275, 22)
        Me.mnuApproved_Majles.Text = "مجلس شوراي اسلامي"
        '
        'mnuApproved_hvm
        '
        Me.mnuApproved_hvm.Name = "mnuApproved_hvm"
        Me.mnuApproved_hvm.Size = New System.Drawing.Size(275, 22)
        Me.mnuApproved_hvm.Text = "دادگستري"
        '
        'mnuApproved_quran
        '
        Me.mnuApproved_quran.Name = "mnuApproved_quran"
        Me.mnuApproved_quran.Size = New System.Drawing.Size(275, 22)
        Me.mnuApproved_quran.Text = "قرآن کريم"
        '
        'mnuApproved_terminology
        '
        Me.mnuApproved_terminology.Name = "mnuApproved_terminology"
        Me.mnuApproved_terminology.Size = New System.Drawing.Size(275, 22)
        Me.mnuApproved_terminology.Text = "ترمينولوژي حقوقي"
        '
        'mnuApproved_wordmeans
        '
        Me.mnuApproved_wordmeans.Name = "mnuApproved_wordmeans"
        Me.mnuApproved_wordmeans.Size = New System.Drawing.Size(275, 22)
        Me.mnuApproved_wordmeans.Text = "مترادف - هم معني - چند املائي"
        '
        'mnuApproved_sep1
        '
        Me.mnuApproved_sep1.Name = "mnuApproved_sep1"
        Me.mnuApproved_sep1.Size = New System.Drawing.Size(272, 6)
        '
        'mnuApproved_majlesMozakerat
        '
        Me.mnuApproved_majlesMozakerat.Name = "mnuApproved_majlesMozakerat"
        Me.mnuApproved_majlesMozakerat.Size = New System.Drawing.Size(275, 22)
        Me.mnuApproved_majlesMozakerat.Text = "مشروح مذاکرات مجلس"
        '
        'mnuApproved_ShoraNegahbanFlow
        '
        Me.mnuApproved_ShoraNegahbanFlow.Name = "mnuApproved_ShoraNegahbanFlow"
        Me.mnuApproved_ShoraNegahbanFlow.Size = New System.Drawing.Size(275, 22)
        Me.mnuApproved_ShoraNegahbanFlow.Text = "شناسنامه گردش کار نظرات شوراي نگهبان"
        '
        'mnuApproved_ShoraNegahbanHoghooghi
        '
        Me.mnuApproved_ShoraNegahbanHoghooghi.Name = "mnuApproved_ShoraNegahbanHoghooghi"
        Me.mnuApproved_ShoraNegahbanHoghooghi.Size = New System.Drawing.Size(275, 22)
        Me.mnuApproved_ShoraNegahbanHoghooghi.Text = "شوراي حقوقي- شوراي نگهبان"
        '
        'mnuApproved_ShooraNegahbanFeghhi
        '
        Me.mnuApproved_ShooraNegahbanFeghhi.Name = "mnuApproved_ShooraNegahbanFeghhi"
        Me.mnuApproved_ShooraNegahbanFeghhi.Size = New System.Drawing.Size(275, 22)
        Me.mnuApproved_ShooraNegahbanFeghhi.Text = "شوراي فقهي شوراي نگهبان"
        '
        'mnuApproved_sep2
        '
        Me.mnuApproved_sep2.Name = "mnuApproved_sep2"
        Me.mnuApproved_sep2.Size = New System.Drawing.Size(272, 6)
        '
        'mnuApproved_Refrence
        '
        Me.mnuApproved_Refrence.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuApproved_Refrence_asasi, Me.mnuApproved_Refrence_siasatha, Me.mnuApproved_Refrence_sanad, Me.mnuApproved_Refrence_barnameh})
        Me.mnuApproved_Refrence.Name = "mnuApproved_Refrence"
        Me.mnuApproved_Refrence.Size = New System.Drawing.Size(275, 22)
        Me.mnuApproved_Refrence.Text = "اسناد بالادستي کشور"
        '
        'mnuApproved_Refrence_asasi
        '
        Me.mnuApproved_Refrence_asasi.Name = "mnuApproved_Refrence_asasi"
        Me.mnuApproved_Refrence_asasi.Size = New System.Drawing.Size(203, 22)
        Me.mnuApproved_Refrence_asasi.Text = "قانون اساسي"
        '
        'mnuApproved_Refrence_siasatha
        '
        Me.mnuApproved_Refrence_siasatha.Name = "mnuApproved_Refrence_siasatha"
        Me.mnuApproved_Refrence_siasatha.Size = New System.Drawing.Size(203, 22)
        Me.mnuApproved_Refrence_siasatha.Text = "سيساستهاي کلي"
        '
        'mnuApproved_Refrence_sanad
        '
        Me.mnuApproved_Refrence_sanad.Name = "mnuApproved_Refrence_sanad"
        Me.mnuApproved_Refrence_sanad.Size = New System.Drawing.Size(203, 22)
        Me.mnuApproved_Refrence_sanad.Text = "سند چشم انداز"
        '
        'mnuApproved_Refrence_barnameh
        '
        Me.mnuApproved_Refrence_barnameh.Name = "mnuApproved_Refrence_barnameh"
        Me.mnuApproved_Refrence_barnameh.Size = New System.Drawing.Size(203, 22)
        Me.mnuApproved_Refrence_barnameh.Text = "قانون برنامه پنجساله ششم"
        '
        'mnuActions
        '
        Me.mnuActions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuActionPlanMnager, Me.mnuAction_ApprovedManagement, Me.mnuActions_ApprovalPlanHealth, Me.mnuActions_SearchApprovedList, Me.mnuActions_SearchBrisabex, Me.mnuAction_NoteLawList, Me.mnuActions_lwLawIndexing, Me.mnuActions_WordBookProcessing, Me.mnuActions_importWord, Me.mnuActions_RailWaySendData2WebSite, Me.mnuActions_RailWayImportData, Me.mnuActions_SearchManual, Me.mnuActions_WordProcessing, Me.mnuActions_SearchShoorayeEnghlabFarhangi, Me.mnuActions_FavReplication, Me.mnuActions_PlanCreatePrimInfo, Me.mnuActions_NewConfig, Me.mnuActions_LawApprover, Me.mnuAction_ApprovedValidation, Me.mnuAction_NORVEVIADastourThesaurus, Me.mnuActions_SearchGeneral, Me.mnuActions_SearchAdvanced})
        Me.mnuActions.Name = "mnuActions"
        Me.mnuActions.Size = New System.Drawing.Size(56, 20)
        Me.mnuActions.Text = "امکانات"
        '
        'mnuActionPlanMnager
        '
        Me.mnuActionPlanMnager.Name = "mnuActionPlanMnager"
        Me.mnuActionPlanMnager.Size = New System.Drawing.Size(323, 22)
        Me.mnuActionPlanMnager.Text = "تعريف ساختار موضوعي"
        '
        'mnuAction_ApprovedManagement
        '
        Me.mnuAction_ApprovedManagement.Name = "mnuAction_ApprovedManagement"
        Me.mnuAction_ApprovedManagement.Size = New System.Drawing.Size(323, 22)
        Me.mnuAction_ApprovedManagement.Text = "بررسي مصوبات به ترتيب تصويب"
        '
        'mnuActions_ApprovalPlanHealth
        '
        Me.mnuActions_ApprovalPlanHealth.Name = "mnuActions_ApprovalPlanHealth"
        Me.mnuActions_ApprovalPlanHealth.Size = New System.Drawing.Size(323, 22)
        Me.mnuActions_ApprovalPlanHealth.Text = "جستجوي اطلاعات تنقيحي(جستجو ساده)"
        '
        'mnuActions_SearchApprovedList
        '
        Me.mnuActions_SearchApprovedList.Name = "mnuActions_SearchApprovedList"
        Me.mnuActions_SearchApprovedList.Size = New System.Drawing.Size(323, 22)
        Me.mnuActions_SearchApprovedList.Text = "جستجوي پويا"
        '
        'mnuActions_SearchBrisabex
        '
        Me.mnuActions_SearchBrisabex.Name = "mnuActions_SearchBrisabex"
        Me.mnuActions_SearchBrisabex.Size = New System.Drawing.Size(323, 22)
        Me.mnuActions_SearchBrisabex.Text = "مديريت چرخه احصاء کليد واژه ها(جستجوي پيشرفته)"
        '
        'mnuAction_NoteLawList
        '
        Me.mnuAction_NoteLawList.Name = "mnuAction_NoteLawList"
        Me.mnuAction_NoteLawList.Size = New System.Drawing.Size(323, 22)
        Me.mnuAction_NoteLawList.Text = "ليست مصوبات داراي يادداشت"
        '
        'mnuActions_lwLawIndexing
        '
        Me.mnuActions_lwLawIndexing.Name = "mnuActions_lwLawIndexing"
        Me.mnuActions_lwLawIndexing.Size = New System.Drawing.Size(323, 22)
        Me.mnuActions_lwLawIndexing.Text = "مديريت واژه نگاري عناوين و متون مصوبات"
        '
        'mnuActions_WordBookProcessing
        '
        Me.mnuActions_WordBookProcessing.Name = "mnuActions_WordBookProcessing"
        Me.mnuActions_WordBookProcessing.Size = New System.Drawing.Size(323, 22)
        Me.mnuActions_WordBookProcessing.Text = "واژه نگاري مصوبات"
        '
        'mnuActions_importWord
        '
        Me.mnuActions_importWord.Name = "mnuActions_importWord"
        Me.mnuActions_importWord.Size = New System.Drawing.Size(323, 22)
        Me.mnuActions_importWord.Text = "کانورت اطلاعات حوزه ها(کد های موضوعی)"
        '
        'mnuActions_RailWaySendData2WebSite
        '
        Me.mnuActions_RailWaySendData2WebSite.Name = "mnuActions_RailWaySendData2WebSite"
        Me.mnuActions_RailWaySendData2WebSite.Size = New System.Drawing.Size(323, 22)
        Me.mnuActions_RailWaySendData2WebSite.Text = "ارسال اطلاعات کدهای موضوعي به وب سایت"
        '
        'mnuActions_RailWayImportData
        '
        Me.mnuActions_RailWayImportData.Name = "mnuActions_RailWayImportData"
        Me.mnuActions_RailWayImportData.Size = New System.Drawing.Size(323, 22)
        Me.mnuActions_RailWayImportData.Text = "کانورت اطلاعات حوزه حمل و نقل ريلي"
        '
        'mnuActions_SearchManual
        '
        Me.mnuActions_SearchManual.Name = "mnuActions_SearchManual"
        Me.mnuActions_SearchManual.Size = New System.Drawing.Size(323, 22)
        Me.mnuActions_SearchManual.Text = "جستجوي دلخواه"
        '
        'mnuActions_WordProcessing
        '
        Me.mnuActions_WordProcessing.Name = "mnuActions_WordProcessing"
        Me.mnuActions_WordProcessing.Size = New System.Drawing.Size(323, 22)
        Me.mnuActions_WordProcessing.Text = "پردازش فراواني کلمات"
        '
        'mnuActions_SearchShoorayeEnghlabFarhangi
        '
        Me.mnuActions_SearchShoorayeEnghlabFarhangi.Name = "mnuActions_SearchShoorayeEnghlabFarhangi"
        Me.mnuActions_SearchShoorayeEnghlabFarhangi.Size = New System.Drawing.Size(323, 22)
        Me.mnuActions_SearchShoorayeEnghlabFarhangi.Text = "جستجو در مصوبات شوراي عالي انقلاب فرهتگي"
        '
        'mnuActions_FavReplication
        '
        Me.mnuActions_FavReplication.Name = "mnuActions_FavReplication"
        Me.mnuActions_FavReplication.Size = New System.Drawing.Size(323, 22)
        Me.mnuActions_FavReplication.Text = "دريافت-تجميع سبد کاربران"
        Me.mnuActions_FavReplication.Visible = False
        '
        'mnuActions_PlanCreatePrimInfo
        '
        Me.mnuActions_PlanCreatePrimInfo.Name = "mnuActions_PlanCreatePrimInfo"
        Me.mnuActions_PlanCreatePrimInfo.Size = New System.Drawing.Size(323, 22)
        Me.mnuActions_PlanCreatePrimInfo.Text = "ايجاد اطلاعات اوليه پلن"
        '
        'mnuActions_NewConfig
        '
        Me.mnuActions_NewConfig.Name = "mnuActions_NewConfig"
        Me.mnuActions_NewConfig.Size = New System.Drawing.Size(323, 22)
        Me.mnuActions_NewConfig.Text = "پيکربندي تغييرات جديد"
        '
        'mnuActions_LawApprover
        '
        Me.mnuActions_LawApprover.Name = "mnuActions_LawApprover"
        Me.mnuActions_LawApprover.Size = New System.Drawing.Size(323, 22)
        Me.mnuActions_LawApprover.Text = "اصلاح مرجع تصويب و تاريخ تصويب"
        '
        'mnuAction_ApprovedValidation
        '
        Me.mnuAction_ApprovedValidation.Name = "mnuAction_ApprovedValidation"
        Me.mnuAction_ApprovedValidation.Size = New System.Drawing.Size(323, 22)
        Me.mnuAction_ApprovedValidation.Text = "اعتبار سنجي"
        '
        'mnuAction_NORVEVIADastourThesaurus
        '
        Me.mnuAction_NORVEVIADastourThesaurus.Name = "mnuAction_NORVEVIADastourThesaurus"
        Me.mnuAction_NORVEVIADastourThesaurus.Size = New System.Drawing.Size(323, 22)
        Me.mnuAction_NORVEVIADastourThesaurus.Text = "واژه پرداز اصطلاحنامه - تزاروس - عبارات کليدي"
        '
        'mnuActions_SearchGeneral
        '
        Me.mnuActions_SearchGeneral.Name = "mnuActions_SearchGeneral"
        Me.mnuActions_SearchGeneral.Size = New System.Drawing.Size(323, 22)
        Me.mnuActions_SearchGeneral.Text = "جستجو عمومي"
        '
        'mnuActions_SearchAdvanced
        '
        Me.mnuActions_SearchAdvanced.Name = "mnuActions_SearchAdvanced"
        Me.mnuActions_SearchAdvanced.Size = New System.Drawing.Size(323, 22)
        Me.mnuActions_SearchAdvanced.Text = "جستجوی پيشرفته"
        '
        'mnuRPT
        '
        Me.mnuRPT.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuRPT_Plans, Me.mnuRPT_ApprovesNotPlan, Me.mnuRPT_ApprovalsPlanComp, Me.mnuRPT_ApprovalsNotComplete, Me.mnuRPT_PlanSummuray, Me.mnuRPT_TotalLaw, Me.mnuRPT_TanghihListWithPlan, Me.mnuRPT_ListOfSectionHasPlan})
        Me.mnuRPT.Name = "mnuRPT"
        Me.mnuRPT.Size = New System.Drawing.Size(89, 20)
        Me.mnuRPT.Text = "گزارش و کنترل"
        '
        'mnuRPT_Plans
        '
        Me.mnuRPT_Plans.Name = "mnuRPT_Plans"
        Me.mnuRPT_Plans.Size = New System.Drawing.Size(337, 22)
        Me.mnuRPT_Plans.Text = "نمايش مصوبات  به تفکيک ساختار موضوعي"
        '
        'mnuRPT_ApprovesNotPlan
        '
        Me.mnuRPT_ApprovesNotPlan.Name = "mnuRPT_ApprovesNotPlan"
        Me.mnuRPT_ApprovesNotPlan.Size = New System.Drawing.Size(337, 22)
        Me.mnuRPT_ApprovesNotPlan.Text = "ليست قوانين فاقد ساختار موضوعي"
        '
        'mnuRPT_ApprovalsPlanComp
        '
        Me.mnuRPT_ApprovalsPlanComp.Name = "mnuRPT_ApprovalsPlanComp"
        Me.mnuRPT_ApprovalsPlanComp.Size = New System.Drawing.Size(337, 22)
        Me.mnuRPT_ApprovalsPlanComp.Text = "ليست قوانين داراي پلان کامل"
        '
        'mnuRPT_ApprovalsNotComplete
        '
        Me.mnuRPT_ApprovalsNotComplete.Name = "mnuRPT_ApprovalsNotComplete"
        Me.mnuRPT_ApprovalsNotComplete.Size = New System.Drawing.Size(337, 22)
        Me.mnuRPT_ApprovalsNotComplete.Text = "ليست قوانين پلان ناقص"
        '
        'mnuRPT_PlanSummuray
        '
        Me.mnuRPT_PlanSummuray.Name = "mnuRPT_PlanSummuray"
        Me.mnuRPT_PlanSummuray.Size = New System.Drawing.Size(337, 22)
        Me.mnuRPT_PlanSummuray.Text = "گزارش آمار پلان"
        '
        'mnuRPT_TotalLaw
        '
        Me.mnuRPT_TotalLaw.Name = "mnuRPT_TotalLaw"
        Me.mnuRPT_TotalLaw.Size = New System.Drawing.Size(337, 22)
        Me.mnuRPT_TotalLaw.Text = "گزارش اوليه قانون جامع"
        '
        'mnuRPT_TanghihListWithPlan
        '
        Me.mnuRPT_TanghihListWithPlan.Name = "mnuRPT_TanghihListWithPlan"
        Me.mnuRPT_TanghihListWithPlan.Size = New System.Drawing.Size(337, 22)
        Me.mnuRPT_TanghihListWithPlan.Text = "ليست ناسخ و منسوخ مصوبات داراي ساختار موضوعي"
        '
        'mnuRPT_ListOfSectionHasPlan
        '
        Me.mnuRPT_ListOfSectionHasPlan.Name = "mnuRPT_ListOfSectionHasPlan"
        Me.mnuRPT_ListOfSectionHasPlan.Size = New System.Drawing.Size(337, 22)
        Me.mnuRPT_ListOfSectionHasPlan.Text = "نمايش ليست رکوردهاي داراي ساختار موضوعي"
        '
        'mnuEstelam
        '
        Me.mnuEstelam.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEstelam_Form, Me.mnuEstelam_List, Me.mnuEstelam_sep1, Me.mnuEstelam_parlimentmembers, Me.mnuEstelam_parlimentduration, Me.mnuEstelam_parlimentcommission, Me.mnuEstelam_parlimentregion, Me.mnuEstelam_ActoinType, Me.mnuEstelam_Positions})
        Me.mnuEstelam.Name = "mnuEstelam"
        Me.mnuEstelam.Size = New System.Drawing.Size(71, 20)
        Me.mnuEstelam.Text = "استعلامات"
        '
        'mnuEstelam_Form
        '
        Me.mnuEstelam_Form.Name = "mnuEstelam_Form"
        Me.mnuEstelam_Form.Size = New System.Drawing.Size(210, 22)
        Me.mnuEstelam_Form.Text = "فرم گردش استعلامات"
        '
        'mnuEstelam_List
        '
        Me.mnuEstelam_List.Name = "mnuEstelam_List"
        Me.mnuEstelam_List.Size = New System.Drawing.Size(210, 22)
        Me.mnuEstelam_List.Text = "ليست استعلامات"
        '
        'mnuEstelam_sep1
        '
        Me.mnuEstelam_sep1.Name = "mnuEstelam_sep1"
        Me.mnuEstelam_sep1.Size = New System.Drawing.Size(207, 6)
        '
        'mnuEstelam_parlimentmembers
        '
        Me.mnuEstelam_parlimentmembers.Name = "mnuEstelam_parlimentmembers"
        Me.mnuEstelam_parlimentmembers.Size = New System.Drawing.Size(210, 22)
        Me.mnuEstelam_parlimentmembers.Text = "نمايندگان مجلس"
        '
        'mnuEstelam_parlimentduration
        '
        Me.mnuEstelam_parlimentduration.Name = "mnuEstelam_parlimentduration"
        Me.mnuEstelam_parlimentduration.Size = New System.Drawing.Size(210, 22)
        Me.mnuEstelam_parlimentduration.Text = "دوره هاي مجلس"
        '
        'mnuEstelam_parlimentcommission
        '
        Me.mnuEstelam_parlimentcommission.Name = "mnuEstelam_parlimentcommission"
        Me.mnuEstelam_parlimentcommission.Size = New System.Drawing.Size(210, 22)
        Me.mnuEstelam_parlimentcommission.Text = "کميسيونها"
        '
        'mnuEstelam_parlimentregion
        '
        Me.mnuEstelam_parlimentregion.Name = "mnuEstelam_parlimentregion"
        Me.mnuEstelam_parlimentregion.Size = New System.Drawing.Size(210, 22)
        Me.mnuEstelam_parlimentregion.Text = "حوزه هاي انتخابيه"
        '
        'mnuEstelam_ActoinType
        '
        Me.mnuEstelam_ActoinType.Name = "mnuEstelam_ActoinType"
        Me.mnuEstelam_ActoinType.Size = New System.Drawing.Size(210, 22)
        Me.mnuEstelam_ActoinType.Text = "انواع اقدامات"
        '
        'mnuEstelam_Positions
        '
        Me.mnuEstelam_Positions.Name = "mnuEstelam_Positions"
        Me.mnuEstelam_Positions.Size = New System.Drawing.Size(210, 22)
        Me.mnuEstelam_Positions.Text = "سمت ها( سمتهاي سازماني)"
        '
        'mnuTotalLaw
        '
        Me.mnuTotalLaw.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTotalLaw_TanghihTaghnin, Me.mnuTotalLaw_TanghihEjra, Me.mnuTotalLaw_TanghihOfOrg, Me.mnuTotalLaw_TanghihOrgDetail})
        Me.mnuTotalLaw.Name = "mnuTotalLaw"
        Me.mnuTotalLaw.Size = New System.Drawing.Size(73, 20)
        Me.mnuTotalLaw.Text = "قانون جامع"
        '
        'mnuTotalLaw_TanghihTaghnin
        '
        Me.mnuTotalLaw_TanghihTaghnin.Name = "mnuTotalLaw_TanghihTaghnin"
        Me.mnuTotalLaw_TanghihTaghnin.Size = New System.Drawing.Size(350, 22)
        Me.mnuTotalLaw_TanghihTaghnin.Text = "تنقيح تقنين"
        '
        'mnuTotalLaw_TanghihEjra
        '
        Me.mnuTotalLaw_TanghihEjra.Name = "mnuTotalLaw_TanghihEjra"
        Me.mnuTotalLaw_TanghihEjra.Size = New System.Drawing.Size(350, 22)
        Me.mnuTotalLaw_TanghihEjra.Text = "تنقيح اجراء"
        '
        'mnuTotalLaw_TanghihOfOrg
        '
        Me.mnuTotalLaw_TanghihOfOrg.Name = "mnuTotalLaw_TanghihOfOrg"
        Me.mnuTotalLaw_TanghihOfOrg.Size = New System.Drawing.Size(350, 22)
        Me.mnuTotalLaw_TanghihOfOrg.Text = "مدیریت اطلاعات قانون جامع يک وزارتخانه/سازمان"
        '
        'mnuTotalLaw_TanghihOrgDetail
        '
        Me.mnuTotalLaw_TanghihOrgDetail.Name = "mnuTotalLaw_TanghihOrgDetail"
        Me.mnuTotalLaw_TanghihOrgDetail.Size = New System.Drawing.Size(350, 22)
        Me.mnuTotalLaw_TanghihOrgDetail.Text = "مديريت اطلاعات قانون جامع به تفکيک وزارتخانه / سازمان"
        '
        'mnuMng
        '
        Me.mnuMng.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMNG_ChangePassword, Me.mnuMNG_UserENT, Me.mnuMNG_UserList, Me.mnuMng_sep1, Me.mnuMNG_GroupENT, Me.mnuMNG_GroupList, Me.mnuMng_sep2, Me.mnuMng_changeActiveOrg, Me.mnuMng_changeOrg, Me.mnuMng_OrgList, Me.mnuMng_Sep3, Me.mnuMng_UseInternetDB, Me.mnuMng_UseLocalDB, Me.mnuMng_Sep4, Me.mnuMng_NORVEVIALetter_Plan_List, Me.mnuMng_NORVEVIALetterReferList, Me.mnuMng_Sep5, Me.mnuMng_DelPlanAllSecALaw})
        Me.mnuMng.Name = "mnuMng"
        Me.mnuMng.Size = New System.Drawing.Size(57, 20)
        Me.mnuMng.Text = "مديريت"
        '
        'mnuMNG_ChangePassword
        '
        Me.mnuMNG_ChangePassword.Name = "mnuMNG_ChangePassword"
        Me.mnuMNG_ChangePassword.Size = New System.Drawing.Size(209, 22)
        Me.mnuMNG_ChangePassword.Text = "تغيير کلمه عبور(رمز عبور)"
        '
        'mnuMNG_UserENT
        '
        Me.mnuMNG_UserENT.Name = "mnuMNG_UserENT"
        Me.mnuMNG_UserENT.Size = New System.Drawing.Size(209, 22)
        Me.mnuMNG_UserENT.Text = "تعريف کاربر جديد"
        '
        'mnuMNG_UserList
        '
        Me.mnuMNG_UserList.Name = "mnuMNG_UserList"
        Me.mnuMNG_UserList.Size = New System.Drawing.Size(209, 22)
        Me.mnuMNG_UserList.Text = "ليست کاربران"
        '
        'mnuMng_sep1
        '
        Me.mnuMng_sep1.Name = "mnuMng_sep1"
        Me.mnuMng_sep1.Size = New System.Drawing.Size(206, 6)
        '
        'mnuMNG_GroupENT
        '
        Me.mnuMNG_GroupENT.Name = "mnuMNG_GroupENT"
        Me.mnuMNG_GroupENT.Size = New System.Drawing.Size(209, 22)
        Me.mnuMNG_GroupENT.Text = "تعريف گروه کاري جديد"
        '
        'mnuMNG_GroupList
        '
        Me.mnuMNG_GroupList.Name = "mnuMNG_GroupList"
        Me.mnuMNG_GroupList.Size = New System.Drawing.Size(209, 22)
        Me.mnuMNG_GroupList.Text = "ليست گروههاي کاري"
        '
        'mnuMng_sep2
        '
        Me.mnuMng_sep2.Name = "mnuMng_sep2"
        Me.mnuMng_sep2.Size = New System.Drawing.Size(206, 6)
        '
        'mnuMng_changeActiveOrg
        '
        Me.mnuMng_changeActiveOrg.Name = "mnuMng_changeActiveOrg"
        Me.mnuMng_changeActiveOrg.Size = New System.Drawing.Size(209, 22)
        Me.mnuMng_changeActiveOrg.Text = "تغيير وزارتخانه/سازمان فعال"
        '
        'mnuMng_changeOrg
        '
        Me.mnuMng_changeOrg.Name = "mnuMng_changeOrg"
        Me.mnuMng_changeOrg.Size = New System.Drawing.Size(209, 22)
        Me.mnuMng_changeOrg.Text = "تعريف وزارتخانه / سازمانها"
        '
        'mnuMng_OrgList
        '
        Me.mnuMng_OrgList.Name = "mnuMng_OrgList"
        Me.mnuMng_OrgList.Size = New System.Drawing.Size(209, 22)
        Me.mnuMng_OrgList.Text = "ليست وزارتخانه / سازمانها"
        '
        'mnuMng_Sep3
        '
        Me.mnuMng_Sep3.Name = "mnuMng_Sep3"
        Me.mnuMng_Sep3.Size = New System.Drawing.Size(206, 6)
        '
        'mnuMng_UseInternetDB
        '
        Me.mnuMng_UseInternetDB.Name = "mnuMng_UseInternetDB"
        Me.mnuMng_UseInternetDB.Size = New System.Drawing.Size(209, 22)
        Me.mnuMng_UseInternetDB.Text = "استفاده از بستر اینترنت"
        '
        'mnuMng_UseLocalDB
        '
        Me.mnuMng_UseLocalDB.Name = "mnuMng_UseLocalDB"
        Me.mnuMng_UseLocalDB.Size = New System.Drawing.Size(209, 22)
        Me.mnuMng_UseLocalDB.Text = "استفاده از بستر محلی"
        '
        'mnuMng_Sep4
        '
        Me.mnuMng_Sep4.Name = "mnuMng_Sep4"
        Me.mnuMng_Sep4.Size = New System.Drawing.Size(206, 6)
        '
        'mnuMng_NORVEVIALetter_Plan_List
        '
        Me.mnuMng_NORVEVIALetter_Plan_List.Name = "mnuMng_NORVEVIALetter_Plan_List"
        Me.mnuMng_NORVEVIALetter_Plan_List.Size = New System.Drawing.Size(209, 22)
        Me.mnuMng_NORVEVIALetter_Plan_List.Text = "مکاتبات"
        '
        'mnuMng_NORVEVIALetterReferList
        '
        Me.mnuMng_NORVEVIALetterReferList.Name = "mnuMng_NORVEVIALetterReferList"
        Me.mnuMng_NORVEVIALetterReferList.Size = New System.Drawing.Size(209, 22)
        Me.mnuMng_NORVEVIALetterReferList.Text = "کارپوشه من"
        '
        'mnuMng_Sep5
        '
        Me.mnuMng_Sep5.Name = "mnuMng_Sep5"
        Me.mnuMng_Sep5.Size = New System.Drawing.Size(206, 6)
        '
        'mnuMng_DelPlanAllSecALaw
        '
        Me.mnuMng_DelPlanAllSecALaw.Name = "mnuMng_DelPlanAllSecALaw"
        Me.mnuMng_DelPlanAllSecALaw.Size = New System.Drawing.Size(209, 22)
        Me.mnuMng_DelPlanAllSecALaw.Text = "حذف کد از کل متن مصوبه"
        '
        'mnuAdminAction
        '
        Me.mnuAdminAction.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAdminAction_SQLIteNahad2AIPSQL, Me.mnuAdminAction_ActStop, Me.mnuAdminAction_ActStart, Me.mnuAdminAction_AdminErrorDetection, Me.mnuAdminAction_FetchLawListAllSources, Me.ToolStripMenuItem2, Me.نرمالسازيواژگانهوشمصنوعيToolStripMenuItem})
        Me.mnuAdminAction.Name = "mnuAdminAction"
        Me.mnuAdminAction.Size = New System.Drawing.Size(66, 20)
        Me.mnuAdminAction.Text = "سوپروايزر"
        '
        'mnuAdminAction_SQLIteNahad2AIPSQL
        '
        Me.mnuAdminAction_SQLIteNahad2AIPSQL.Name = "mnuAdminAction_SQLIteNahad2AIPSQL"
        Me.mnuAdminAction_SQLIteNahad2AIPSQL.Size = New System.Drawing.Size(359, 22)
        Me.mnuAdminAction_SQLIteNahad2AIPSQL.Text = "انتقال اطلاعات از ديتابيس لوح نهاد به SQL هوش مصنوعي"
        '
        'mnuAdminAction_ActStop
        '
        Me.mnuAdminAction_ActStop.Name = "mnuAdminAction_ActStop"
        Me.mnuAdminAction_ActStop.Size = New System.Drawing.Size(359, 22)
        Me.mnuAdminAction_ActStop.Text = "سرويس بخش اول پشتيباني فني"
        '
        'mnuAdminAction_ActStart
        '
        Me.mnuAdminAction_ActStart.Name = "mnuAdminAction_ActStart"
        Me.mnuAdminAction_ActStart.Size = New System.Drawing.Size(359, 22)
        Me.mnuAdminAction_ActStart.Text = "سرويس بخش دوم پشتيباني فني"
        '
        'mnuAdminAction_AdminErrorDetection
        '
        Me.mnuAdminAction_AdminErrorDetection.Name = "mnuAdminAction_AdminErrorDetection"
        Me.mnuAdminAction_AdminErrorDetection.Size = New System.Drawing.Size(359, 22)
        Me.mnuAdminAction_AdminErrorDetection.Text = "کنترل خطا و اشکالات"
        '
        'mnuAdminAction_FetchLawListAllSources
        '
        Me.mnuAdminAction_FetchLawListAllSources.Name = "mnuAdminAction_FetchLawListAllSources"
        Me.mnuAdminAction_FetchLawListAllSources.Size = New System.Drawing.Size(359, 22)
        Me.mnuAdminAction_FetchLawListAllSources.Text = "فهرست مقايسه اي مصوبات منابع مختلف"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(356, 6)
        '
        'نرمالسازيواژگانهوشمصنوعيToolStripMenuItem
        '
        Me.نرمالسازيواژگانهوشمصنوعيToolStripMenuItem.Name = "نرمالسازيواژگانهوشمصنوعيToolStripMenuItem"
        Me.نرمالسازيواژگانهوشمصنوعيToolStripMenuItem.Size = New System.Drawing.Size(359, 22)
        Me.نرمالسازيواژگانهوشمصنوعيToolStripMenuItem.Text = "نرمال سازي واژگان - هوش مصنوعي"
        '
        'mnuDashboard
        '
        Me.mnuDashboard.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDashboard_meList, Me.mnuDashboard_otherList, Me.mnuDashboard_sep, Me.mnuDashboard_TotalReportAll, Me.mnuDashboard_TotalRepotDrillDown, Me.mnuDashboard_GridRPT, Me.mnuDashboard_sep2, Me.mnuDashboard_DashboardManager, Me.mnuDashboard_ReportManager, Me.mnuDashboard_sep3, Me.mnuDashboard_UserSystemTimeUsage, Me.mnuDashboard_UserSystemTimeUsage_userbase, Me.mnuDashboard_UserSystemTimeUsage_selfinput})
        Me.mnuDashboard.Name = "mnuDashboard"
        Me.mnuDashboard.Size = New System.Drawing.Size(58, 20)
        Me.mnuDashboard.Text = "داشبورد"
        '
        'mnuDashboard_meList
        '
        Me.mnuDashboard_meList.Name = "mnuDashboard_meList"
        Me.mnuDashboard_meList.Size = New System.Drawing.Size(308, 22)
        Me.mnuDashboard_meList.Text = "داشبوردهاي من"
        '
        'mnuDashboard_otherList
        '
        Me.mnuDashboard_otherList.Name = "mnuDashboard_otherList"
        Me.mnuDashboard_otherList.Size = New System.Drawing.Size(308, 22)
        Me.mnuDashboard_otherList.Text = "ساير داشبوردها"
        '
        'mnuDashboard_sep
        '
        Me.mnuDashboard_sep.Name = "mnuDashboard_sep"
        Me.mnuDashboard_sep.Size = New System.Drawing.Size(305, 6)
        '
        'mnuDashboard_TotalReportAll
        '
        Me.mnuDashboard_TotalReportAll.Name = "mnuDashboard_TotalReportAll"
        Me.mnuDashboard_TotalReportAll.Size = New System.Drawing.Size(308, 22)
        Me.mnuDashboard_TotalReportAll.Text = "آمار جامع"
        '
        'mnuDashboard_TotalRepotDrillDown
        '
        Me.mnuDashboard_TotalRepotDrillDown.Name = "mnuDashboard_TotalRepotDrillDown"
        Me.mnuDashboard_TotalRepotDrillDown.Size = New System.Drawing.Size(308, 22)
        Me.mnuDashboard_TotalRepotDrillDown.Text = "آمار جامع کل به جزء(گزارشات زنجیره اي اطلاعات)"
        '
        'mnuDashboard_GridRPT
        '
        Me.mnuDashboard_GridRPT.Name = "mnuDashboard_GridRPT"
        Me.mnuDashboard_GridRPT.Size = New System.Drawing.Size(308, 22)
        Me.mnuDashboard_GridRPT.Text = "گزارشات تفصيلي"
        '
        'mnuDashboard_sep2
        '
        Me.mnuDashboard_sep2.Name = "mnuDashboard_sep2"
        Me.mnuDashboard_sep2.Size = New System.Drawing.Size(305, 6)
        '
        'mnuDashboard_DashboardManager
        '
        Me.mnuDashboard_DashboardManager.Name = "mnuDashboard_DashboardManager"
        Me.mnuDashboard_DashboardManager.Size = New System.Drawing.Size(308, 22)
        Me.mnuDashboard_DashboardManager.Text = "مديريت داشبوردها"
        '
        'mnuDashboard_ReportManager
        '
        Me.mnuDashboard_ReportManager.Name = "mnuDashboard_ReportManager"
        Me.mnuDashboard_ReportManager.Size = New System.Drawing.Size(308, 22)
        Me.mnuDashboard_ReportManager.Text = "مديريت گزارشات"
        '
        'mnuDashboard_sep3
        '
        Me.mnuDashboard_sep3.Name = "mnuDashboard_sep3"
        Me.mnuDashboard_sep3.Size = New System.Drawing.Size(305, 6)
        '
        'mnuDashboard_UserSystemTimeUsage
        '
        Me.mnuDashboard_UserSystemTimeUsage.Name = "mnuDashboard_UserSystemTimeUsage"
        Me.mnuDashboard_UserSystemTimeUsage.Size = New System.Drawing.Size(308, 22)
        Me.mnuDashboard_UserSystemTimeUsage.Text = "ساعت کارکرد در سامانه"
        '
        'mnuDashboard_UserSystemTimeUsage_userbase
        '
        Me.mnuDashboard_UserSystemTimeUsage_userbase.Name = "mnuDashboard_UserSystemTimeUsage_userbase"
        Me.mnuDashboard_UserSystemTimeUsage_userbase.Size = New System.Drawing.Size(308, 22)
        Me.mnuDashboard_UserSystemTimeUsage_userbase.Text = "ساعت کارکرد در سامانه-برحسب کاربر"
        '
        'mnuDashboard_UserSystemTimeUsage_selfinput
        '
        Me.mnuDashboard_UserSystemTimeUsage_selfinput.Name = "mnuDashboard_UserSystemTimeUsage_selfinput"
        Me.mnuDashboard_UserSystemTimeUsage_selfinput.Size = New System.Drawing.Size(308, 22)
        Me.mnuDashboard_UserSystemTimeUsage_selfinput.Text = "ساعت کارکرد در سامانه-خوداظهاري کاربر"
        '
        'mnuWindows
        '
        Me.mnuWindows.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuWindows_hor, Me.mnuWindows_ver, Me.mnuWindows_cascade, Me.mnuWindows_time, Me.mnuWindows_sep1, Me.mnuWindows_windowsList, Me.mnuWindows_showTabCtl})
        Me.mnuWindows.Name = "mnuWindows"
        Me.mnuWindows.Size = New System.Drawing.Size(44, 20)
        Me.mnuWindows.Text = "پنجره"
        '
        'mnuWindows_hor
        '
        Me.mnuWindows_hor.Name = "mnuWindows_hor"
        Me.mnuWindows_hor.Size = New System.Drawing.Size(181, 22)
        Me.mnuWindows_hor.Text = "چيدن افقي"
        '
        'mnuWindows_ver
        '
        Me.mnuWindows_ver.Name = "mnuWindows_ver"
        Me.mnuWindows_ver.Size = New System.Drawing.Size(181, 22)
        Me.mnuWindows_ver.Text = "چيدن عمودي"
        '
        'mnuWindows_cascade
        '
        Me.mnuWindows_cascade.Name = "mnuWindows_cascade"
        Me.mnuWindows_cascade.Size = New System.Drawing.Size(181, 22)
        Me.mnuWindows_cascade.Text = "چيدن آبشاري"
        '
        'mnuWindows_time
        '
        Me.mnuWindows_time.Name = "mnuWindows_time"
        Me.mnuWindows_time.Size = New System.Drawing.Size(181, 22)
        Me.mnuWindows_time.Text = "چيدن فرش کردن"
        '
        'mnuWindows_sep1
        '
        Me.mnuWindows_sep1.Name = "mnuWindows_sep1"
        Me.mnuWindows_sep1.Size = New System.Drawing.Size(178, 6)
        '
        'mnuWindows_windowsList
        '
        Me.mnuWindows_windowsList.Name = "mnuWindows_windowsList"
        Me.mnuWindows_windowsList.Size = New System.Drawing.Size(181, 22)
        Me.mnuWindows_windowsList.Text = "پنجره ها"
        '
        'mnuWindows_showTabCtl
        '
        Me.mnuWindows_showTabCtl.CheckOnClick = True
        Me.mnuWindows_showTabCtl.Name = "mnuWindows_showTabCtl"
        Me.mnuWindows_showTabCtl.Size = New System.Drawing.Size(181, 22)
        Me.mnuWindows_showTabCtl.Text = "نمايش برگه اي(تب ها)"
        '
        'mnuMajles
        '
        Me.mnuMajles.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMajles_search, Me.mnuMajles_searchAdvanced, Me.mnuActions_KeywordManager, Me.mnuMajles_sep1, Me.mnuMajles_fetchListOfLawSource, Me.mnuMajles_sep2, Me.mnuMajles_ApprovedListConfirmation, Me.گزارشاتتنقیحیطرحهاToolStripMenuItem, Me.mnuMajles_lwLawTextMangement, Me.mnuMajles_sep3, Me.mnuMajles_ApprovedPlanExpertList, Me.mnuMajles_ApprovedConfirmationSync, Me.mnuMajles_sep4, Me.mnuMajles_PlanComparative, Me.mnuMajles_EffecterList})
        Me.mnuMajles.Name = "mnuMajles"
        Me.mnuMajles.Size = New System.Drawing.Size(257, 20)
        Me.mnuMajles.Text = "پايگاه ملي قوانين و مقررات جمهوري اسلامي ايران"
        '
        'mnuMajles_search
        '
        Me.mnuMajles_search.Name = "mnuMajles_search"
        Me.mnuMajles_search.Size = New System.Drawing.Size(305, 22)
        Me.mnuMajles_search.Text = "جستجو"
        '
        'mnuMajles_searchAdvanced
        '
        Me.mnuMajles_searchAdvanced.Name = "mnuMajles_searchAdvanced"
        Me.mnuMajles_searchAdvanced.Size = New System.Drawing.Size(305, 22)
        Me.mnuMajles_searchAdvanced.Text = "جستجوي پيشرفته"
        '
        'mnuActions_KeywordManager
        '
        Me.mnuActions_KeywordManager.Name = "mnuActions_KeywordManager"
        Me.mnuActions_KeywordManager.Size = New System.Drawing.Size(305, 22)
        Me.mnuActions_KeywordManager.Text = "مديريت چرخه پالايش کليدواژگان"
        '
        'mnuMajles_sep1
        '
        Me.mnuMajles_sep1.Name = "mnuMajles_sep1"
        Me.mnuMajles_sep1.Size = New System.Drawing.Size(302, 6)
        '
        'mnuMajles_fetchListOfLawSource
        '
        Me.mnuMajles_fetchListOfLawSource.Name = "mnuMajles_fetchListOfLawSource"
        Me.mnuMajles_fetchListOfLawSource.Size = New System.Drawing.Size(305, 22)
        Me.mnuMajles_fetchListOfLawSource.Text = "فهرست مقايسه اي مصوبات منابع مختلف"
        '
        'mnuMajles_sep2
        '
        Me.mnuMajles_sep2.Name = "mnuMajles_sep2"
        Me.mnuMajles_sep2.Size = New System.Drawing.Size(302, 6)
        '
        'mnuMajles_ApprovedListConfirmation
        '
        Me.mnuMajles_ApprovedListConfirmation.Name = "mnuMajles_ApprovedListConfirmation"
        Me.mnuMajles_ApprovedListConfirmation.Size = New System.Drawing.Size(305, 22)
        Me.mnuMajles_ApprovedListConfirmation.Text = "فرم مديريت مقابله اطلاعات شناسنامه مصوبات"
        '
        'گزارشاتتنقیحیطرحهاToolStripMenuItem
        '
        Me.گزارشاتتنقیحیطرحهاToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.جدولشماره1ToolStripMenuItem, Me.جدولشماره2ToolStripMenuItem, Me.جدولشماره3ToolStripMenuItem, Me.جدولشماره4ToolStripMenuItem})
        Me.گزارشاتتنقیحیطرحهاToolStripMenuItem.Name = "گزارشاتتنقیحیطرحهاToolStripMenuItem"
        Me.گزارشاتتنقیحیطرحهاToolStripMenuItem.Size = New System.Drawing.Size(305, 22)
        Me.گزارشاتتنقیحیطرحهاToolStripMenuItem.Text = "گزارشات تنقیحی طرح ها"
        '
        'جدولشماره1ToolStripMenuItem
        '
        Me.جدولشماره1ToolStripMenuItem.Name = "جدولشماره1ToolStripMenuItem"
        Me.جدولشماره1ToolStripMenuItem.Size = New System.Drawing.Size(143, 22)
        Me.جدولشماره1ToolStripMenuItem.Text = "جدول شماره 1"
        '
        'جدولشماره2ToolStripMenuItem
        '
        Me.جدولشماره2ToolStripMenuItem.Name = "جدولشماره2ToolStripMenuItem"
        Me.جدولشماره2ToolStripMenuItem.Size = New System.Drawing.Size(143, 22)
        Me.جدولشماره2ToolStripMenuItem.Text = "جدول شماره 2"
        '
        'جدولشماره3ToolStripMenuItem
        '
        Me.جدولشماره3ToolStripMenuItem.Name = "جدولشماره3ToolStripMenuItem"
        Me.جدولشماره3ToolStripMenuItem.Size = New System.Drawing.Size(143, 22)
        Me.جدولشماره3ToolStripMenuItem.Text = "جدول شماره 3"
        '
        'جدولشماره4ToolStripMenuItem
        '
        Me.جدولشماره4ToolStripMenuItem.Name = "جدولشماره4ToolStripMenuItem"
        Me.جدولشماره4ToolStripMenuItem.Size = New System.Drawing.Size(143, 22)
        Me.جدولشماره4ToolStripMenuItem.Text = "جدول شماره 4"
        '
        'mnuMajles_lwLawTextMangement
        '
        Me.mnuMajles_lwLawTextMangement.Name = "mnuMajles_lwLawTextMangement"
        Me.mnuMajles_lwLawTextMangement.Size = New System.Drawing.Size(305, 22)
        Me.mnuMajles_lwLawTextMangement.Text = "مديريت متون مصوبات و پرده هاي زماني"
        '
        'mnuMajles_sep3
        '
        Me.mnuMajles_sep3.Name = "mnuMajles_sep3"
        Me.mnuMajles_sep3.Size = New System.Drawing.Size(302, 6)
        '
        'mnuMajles_ApprovedPlanExpertList
        '
        Me.mnuMajles_ApprovedPlanExpertList.Name = "mnuMajles_ApprovedPlanExpertList"
        Me.mnuMajles_ApprovedPlanExpertList.Size = New System.Drawing.Size(305, 22)
        Me.mnuMajles_ApprovedPlanExpertList.Text = "مديريت اطلاعات کديفيکاسيون"
        '
        'mnuMajles_ApprovedConfirmationSync
        '
        Me.mnuMajles_ApprovedConfirmationSync.Name = "mnuMajles_ApprovedConfirmationSync"
        Me.mnuMajles_ApprovedConfirmationSync.Size = New System.Drawing.Size(305, 22)
        Me.mnuMajles_ApprovedConfirmationSync.Text = "فرم انتقال و همسام سازي اطلاعات مقابله شده"
        '
        'mnuMajles_sep4
        '
        Me.mnuMajles_sep4.Name = "mnuMajles_sep4"
        Me.mnuMajles_sep4.Size = New System.Drawing.Size(302, 6)
        '
        'mnuMajles_PlanComparative
        '
        Me.mnuMajles_PlanComparative.Name = "mnuMajles_PlanComparative"
        Me.mnuMajles_PlanComparative.Size = New System.Drawing.Size(305, 22)
        Me.mnuMajles_PlanComparative.Text = "فرم مقايسه بين کدي پلان موضوعي"
        '
        'stb1
        '
        Me.stb1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.stb1.Location = New System.Drawing.Point(0, 575)
        Me.stb1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.stb1.Name = "stb1"
        Me.stb1.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.sbpLorvibexCaption, Me.stbDate, Me.stbUser, Me.sbpLocation, Me.stbVersion, Me.stbURL})
        Me.stb1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.stb1.ShowPanels = True
        Me.stb1.Size = New System.Drawing.Size(1118, 22)
        Me.stb1.TabIndex = 11
        '
        'sbpLorvibexCaption
        '
        Me.sbpLorvibexCaption.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.sbpLorvibexCaption.Name = "sbpLorvibexCaption"
        Me.sbpLorvibexCaption.Text = "بستر مديريت پردازش سيستماتيک قوانين و مقررات-شرکت نمونه نرم افزار"
        Me.sbpLorvibexCaption.Width = 458
        '
        'stbDate
        '
        Me.stbDate.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.stbDate.Name = "stbDate"
        Me.stbDate.Text = "تاريخ : "
        Me.stbDate.Width = 49
        '
        'stbUser
        '
        Me.stbUser.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.stbUser.Name = "stbUser"
        Me.stbUser.Text = "کـاربـر جـاري : "
        Me.stbUser.Width = 92
        '
        'sbpLocation
        '
        Me.sbpLocation.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.sbpLocation.Name = "sbpLocation"
        Me.sbpLocation.Text = "بستر ملي تدوين و تنقيح سيستماتيک"
        Me.sbpLocation.Width = 224
        '
        'stbVersion
        '
        Me.stbVersion.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.stbVersion.Name = "stbVersion"
        Me.stbVersion.Text = "1.0906.88.1"
        Me.stbVersion.Width = 86
        '
        'stbURL
        '
        Me.stbURL.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.stbURL.Name = "stbURL"
        Me.stbURL.Text = "http://"
        Me.stbURL.Width = 54
        '
        'tbc1
        '
        Me.tbc1.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.tbc1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbc1.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.tbc1.HotTrack = True
        Me.tbc1.ItemSize = New System.Drawing.Size(0, 30)
        Me.tbc1.Location = New System.Drawing.Point(0, 221)
        Me.tbc1.Multiline = True
        Me.tbc1.Name = "tbc1"
        Me.tbc1.RightToLeftLayout = True
        Me.tbc1.SelectedIndex = 0
        Me.tbc1.ShowToolTips = True
        Me.tbc1.Size = New System.Drawing.Size(1118, 354)
        Me.tbc1.TabIndex = 17
        Me.tbc1.Visible = False
        '
        'mnuMajles_EffecterList
        '
        Me.mnuMajles_EffecterList.Name = "mnuMajles_EffecterList"
        Me.mnuMajles_EffecterList.Size = New System.Drawing.Size(305, 22)
        Me.mnuMajles_EffecterList.Text = "فهرست مصوبات ناسخ(مصوبات موخر-اثرگذار)"
        '
        'pnlToolbar
        '
        Me.pnlToolbar.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pnlToolbar.BackgroundImage = CType(resources.GetObject("pnlToolbar.BackgroundImage"), System.Drawing.Image)
        Me.pnlToolbar.Controls.Add(Me.ucSrch)
        Me.pnlToolbar.Controls.Add(Me.dgv1)
        Me.pnlToolbar.Controls.Add(Me.btnexit)
        Me.pnlToolbar.Controls.Add(Me.btnRptPlan)
        Me.pnlToolbar.Controls.Add(Me.btnUsrInfo)
        Me.pnlToolbar.Controls.Add(Me.btnSearchApproval)
        Me.pnlToolbar.Controls.Add(Me.TanghihListWithPlan)
        Me.pnlToolbar.Controls.Add(Me.btnActionPlanMnager)
        Me.pnlToolbar.Controls.Add(Me.Button7)
        Me.pnlToolbar.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlToolbar.Location = New System.Drawing.Point(0, 128)
        Me.pnlToolbar.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.pnlToolbar.Name = "pnlToolbar"
        Me.pnlToolbar.Size = New System.Drawing.Size(1118, 93)
        Me.pnlToolbar.TabIndex = 13
        '
        'ucSrch
        '
        Me.ucSrch.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ucSrch.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ucSrch.capField = Nothing
        Me.ucSrch.CTLNotVisible = False
        Me.ucSrch.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.ucSrch.isLaw = True
        Me.ucSrch.isNotLaw = False
        Me.ucSrch.Location = New System.Drawing.Point(734, 3)
        Me.ucSrch.Name = "ucSrch"
        Me.ucSrch.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ucSrch.secField = Nothing
        Me.ucSrch.Size = New System.Drawing.Size(382, 85)
        Me.ucSrch.TabIndex = 35
        Me.ucSrch.TextContainsCap = ""
        Me.ucSrch.TextContainsMatn = ""
        Me.ucSrch.TextContainsOP = CType(1, Byte)
        Me.ucSrch.TextContainsOPMatn = CType(1, Byte)
        Me.ucSrch.TextNotContainsCap = ""
        Me.ucSrch.TextNotContainsMatn = ""
        Me.ucSrch.TextNotContainsOP = CType(1, Byte)
        Me.ucSrch.TextNotContainsOPMatn = CType(1, Byte)
        '
        'dgv1
        '
        Me.dgv1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv1.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colid, Me.colc, Me.cold1, Me.colsecid, Me.colislaw, Me.colsno, Me.collawno})
        Me.dgv1.Location = New System.Drawing.Point(0, -1)
        Me.dgv1.Name = "dgv1"
        Me.dgv1.Size = New System.Drawing.Size(672, 94)
        Me.dgv1.TabIndex = 34
        '
        'colid
        '
        Me.colid.DataPropertyName = "id"
        Me.colid.HeaderText = "id"
        Me.colid.Name = "colid"
        Me.colid.Visible = False
        '
        'colc
        '
        Me.colc.DataPropertyName = "c"
        Me.colc.HeaderText = "عنوان مصوبه"
        Me.colc.Name = "colc"
        Me.colc.Width = 500
        '
        'cold1
        '
        Me.cold1.DataPropertyName = "d1"
        Me.cold1.HeaderText = "تاريخ تصويب"
        Me.cold1.Name = "cold1"
        Me.cold1.Width = 70
        '
        'colsecid
        '
        Me.colsecid.DataPropertyName = "secid"
        Me.colsecid.HeaderText = "colsecid"
        Me.colsecid.Name = "colsecid"
        Me.colsecid.Visible = False
        '
        'colislaw
        '
        Me.colislaw.DataPropertyName = "la"
        Me.colislaw.FalseValue = "0"
        Me.colislaw.HeaderText = "قانون"
        Me.colislaw.Name = "colislaw"
        Me.colislaw.TrueValue = "1"
        Me.colislaw.Width = 50
        '
        'colsno
        '
        Me.colsno.DataPropertyName = "sno"
        Me.colsno.HeaderText = "ش مصوبه"
        Me.colsno.Name = "colsno"
        '
        'collawno
        '
        Me.collawno.DataPropertyName = "lawno"
        Me.collawno.HeaderText = "ش نهاد"
        Me.collawno.Name = "collawno"
        '
        'btnexit
        '
        Me.btnexit.Image = CType(resources.GetObject("btnexit.Image"), System.Drawing.Image)
        Me.btnexit.Location = New System.Drawing.Point(3, -1)
        Me.btnexit.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnexit.Name = "btnexit"
        Me.btnexit.Size = New System.Drawing.Size(27, 29)
        Me.btnexit.TabIndex = 20
        Me.btnexit.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btnexit.UseVisualStyleBackColor = True
        Me.btnexit.Visible = False
        '
        'btnRptPlan
        '
        Me.btnRptPlan.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRptPlan.BackColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.btnRptPlan.BackgroundImage = CType(resources.GetObject("btnRptPlan.BackgroundImage"), System.Drawing.Image)
        Me.btnRptPlan.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnRptPlan.Image = CType(resources.GetObject("btnRptPlan.Image"), System.Drawing.Image)
        Me.btnRptPlan.Location = New System.Drawing.Point(379, 1)
        Me.btnRptPlan.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnRptPlan.Name = "btnRptPlan"
        Me.btnRptPlan.Size = New System.Drawing.Size(28, 26)
        Me.btnRptPlan.TabIndex = 18
        Me.btnRptPlan.UseVisualStyleBackColor = False
        Me.btnRptPlan.Visible = False
        '
        'btnUsrInfo
        '
        Me.btnUsrInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnUsrInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.btnUsrInfo.BackgroundImage = CType(resources.GetObject("btnUsrInfo.BackgroundImage"), System.Drawing.Image)
        Me.btnUsrInfo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnUsrInfo.Image = CType(resources.GetObject("btnUsrInfo.Image"), System.Drawing.Image)
        Me.btnUsrInfo.Location = New System.Drawing.Point(435, 1)
        Me.btnUsrInfo.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnUsrInfo.Name = "btnUsrInfo"
        Me.btnUsrInfo.Size = New System.Drawing.Size(28, 26)
        Me.btnUsrInfo.TabIndex = 17
        Me.btnUsrInfo.UseVisualStyleBackColor = False
        Me.btnUsrInfo.Visible = False
        '
        'btnSearchApproval
        '
        Me.btnSearchApproval.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSearchApproval.BackColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.btnSearchApproval.BackgroundImage = CType(resources.GetObject("btnSearchApproval.BackgroundImage"), System.Drawing.Image)
        Me.btnSearchApproval.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnSearchApproval.Image = CType(resources.GetObject("btnSearchApproval.Image"), System.Drawing.Image)
        Me.btnSearchApproval.Location = New System.Drawing.Point(671, 1)
        Me.btnSearchApproval.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnSearchApproval.Name = "btnSearchApproval"
        Me.btnSearchApproval.Size = New System.Drawing.Size(60, 90)
        Me.btnSearchApproval.TabIndex = 16
        Me.btnSearchApproval.UseVisualStyleBackColor = False
        '
        'TanghihListWithPlan
        '
        Me.TanghihListWithPlan.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TanghihListWithPlan.BackColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.TanghihListWithPlan.BackgroundImage = CType(resources.GetObject("TanghihListWithPlan.BackgroundImage"), System.Drawing.Image)
        Me.TanghihListWithPlan.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.TanghihListWithPlan.Image = CType(resources.GetObject("TanghihListWithPlan.Image"), System.Drawing.Image)
        Me.TanghihListWithPlan.Location = New System.Drawing.Point(351, 1)
        Me.TanghihListWithPlan.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TanghihListWithPlan.Name = "TanghihListWithPlan"
        Me.TanghihListWithPlan.Size = New System.Drawing.Size(28, 26)
        Me.TanghihListWithPlan.TabIndex = 15
        Me.TanghihListWithPlan.UseVisualStyleBackColor = False
        Me.TanghihListWithPlan.Visible = False
        '
        'btnActionPlanMnager
        '
        Me.btnActionPlanMnager.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnActionPlanMnager.BackColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.btnActionPlanMnager.BackgroundImage = CType(resources.GetObject("btnActionPlanMnager.BackgroundImage"), System.Drawing.Image)
        Me.btnActionPlanMnager.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnActionPlanMnager.Image = CType(resources.GetObject("btnActionPlanMnager.Image"), System.Drawing.Image)
        Me.btnActionPlanMnager.Location = New System.Drawing.Point(407, 1)
        Me.btnActionPlanMnager.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnActionPlanMnager.Name = "btnActionPlanMnager"
        Me.btnActionPlanMnager.Size = New System.Drawing.Size(28, 26)
        Me.btnActionPlanMnager.TabIndex = 13
        Me.btnActionPlanMnager.UseVisualStyleBackColor = False
        Me.btnActionPlanMnager.Visible = False
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Button7.BackgroundImage = CType(resources.GetObject("Button7.BackgroundImage"), System.Drawing.Image)
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button7.Image = CType(resources.GetObject("Button7.Image"), System.Drawing.Image)
        Me.Button7.Location = New System.Drawing.Point(31, 1)
        Me.Button7.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(28, 26)
        Me.Button7.TabIndex = 9
        Me.Button7.UseVisualStyleBackColor = False
        Me.Button7.Visible = False
        '
        'picHeader
        '
        Me.picHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.picHeader.Location = New System.Drawing.Point(0, 0)
        Me.picHeader.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.picHeader.Name = "picHeader"
        Me.picHeader.Size = New System.Drawing.Size(1118, 104)
        Me.picHeader.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picHeader.TabIndex = 5
        Me.picHeader.TabStop = False
        Me.picHeader.Visible = False
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(1118, 597)
        Me.Controls.Add(Me.tbc1)
        Me.Controls.Add(Me.pnlToolbar)
        Me.Controls.Add(Me.stb1)
        Me.Controls.Add(Me.mnuMain)
        Me.Controls.Add(Me.picHeader)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.mnuMain
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmMain"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Text = "کنترل پنل سامانه پردازش قوانين حوزه شوراي عالي انقلاب فرهنگي - نسخه 1.001.1"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        CType(Me.sbpLorvibexCaption, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stbDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stbUser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbpLocation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stbVersion, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stbURL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlToolbar.ResumeLayout(False)
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHeader, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
