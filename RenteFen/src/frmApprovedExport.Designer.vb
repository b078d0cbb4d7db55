Partial Class frmApprovedExport
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.txtFilter = New System.Windows.Forms.TextBox()
        Me.txtSecPathSep = New System.Windows.Forms.TextBox()
        Me.txtFullPathSep = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ucStatusList = New RenteFen.UCListChecked()
        Me.chkIsPlanDeleted = New System.Windows.Forms.CheckBox()
        Me.chkIsPlanNotDeleted = New System.Windows.Forms.CheckBox()
        Me.chkHasOtherNaskh = New System.Windows.Forms.CheckBox()
        Me.chkIsSNO = New System.Windows.Forms.CheckBox()
        Me.chkShowOnlyEmptyPhase2And3 = New System.Windows.Forms.CheckBox()
        Me.ucStructure = New RenteFen.UCListChecked()
        Me.btnExport2XML = New System.Windows.Forms.Button()
        Me.btnApprovedLetter = New System.Windows.Forms.Button()
        Me.btnSelectPlan = New System.Windows.Forms.Button()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.txtFilterNot = New System.Windows.Forms.TextBox()
        Me.txtDateF = New System.Windows.Forms.TextBox()
        Me.txtDateFCode = New System.Windows.Forms.TextBox()
        Me.txtDateTo = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtDateTCode = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkIsSecplan = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.chkIsPrinplan = New System.Windows.Forms.CheckBox()
        Me.chkIsProtocolNOT = New System.Windows.Forms.CheckBox()
        Me.chkIsProtocol = New System.Windows.Forms.CheckBox()
        Me.chkIsReverseFullPath = New System.Windows.Forms.CheckBox()
        Me.chkIsStatus = New System.Windows.Forms.CheckBox()
        Me.chkIsShoSectionText = New System.Windows.Forms.CheckBox()
        Me.chkIsShowPlanCaps = New System.Windows.Forms.CheckBox()
        Me.chkIsNasekhNote = New System.Windows.Forms.CheckBox()
        Me.chkIsNasekh_SecText = New System.Windows.Forms.CheckBox()
        Me.chkIsLawApprover = New System.Windows.Forms.CheckBox()
        Me.chkIsNasekh_approver = New System.Windows.Forms.CheckBox()
        Me.chkIsNasekh_law = New System.Windows.Forms.CheckBox()
        Me.chkIsFilterNoteNot = New System.Windows.Forms.CheckBox()
        Me.chkIsFilterMatnNot = New System.Windows.Forms.CheckBox()
        Me.chkIsFilterFullPathNot = New System.Windows.Forms.CheckBox()
        Me.chkIsFilterCapNot = New System.Windows.Forms.CheckBox()
        Me.chkIsNote = New System.Windows.Forms.CheckBox()
        Me.chkIsShowUsername = New System.Windows.Forms.CheckBox()
        Me.chkIsSecFullPath = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lstUserRelation = New RenteFen.UCListChecked()
        Me.lstUser = New RenteFen.UCListChecked()
        Me.cntMnuExport_settings = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMnu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cntMnu_noteEffecter = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMnu_noteEffecterAllLaw = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMnu_approvedCodification = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMnu_sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cntMnu_PrimPlan = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMnu_SecPlan = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMnu_sep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cntMnu_ApprovedRelationList = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMnu_ApprovedRelationListEffective = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMnu_approvedRelated = New System.Windows.Forms.ToolStripMenuItem()
        Me.splContent = New System.Windows.Forms.SplitContainer()
        Me.cmbPlan = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lstTanghihNot = New RenteFen.UCListChecked()
        Me.lstTanghih = New RenteFen.UCListChecked()
        Me.chkIsFilterNote = New System.Windows.Forms.CheckBox()
        Me.chkIsFilterMatn = New System.Windows.Forms.CheckBox()
        Me.chkIsFilterCap = New System.Windows.Forms.CheckBox()
        Me.cntMnuExport_sep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.chkIsFilterFullPath = New System.Windows.Forms.CheckBox()
        Me.cntMnuExport_NasekhMansookh_Merged = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMnuExport_NasekhMansookh = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMnuExport_sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cntMnuExport_ExportRptOfTanghih = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMnuExport_ExportRptTanghihDetailed = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMnuExport_ExportRptAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMnuExport_ExportRptGrid = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMnuExport = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.splMain = New System.Windows.Forms.SplitContainer()
        Me.wb1 = New System.Windows.Forms.WebBrowser()
        Me.cntMnu.SuspendLayout()
        CType(Me.splContent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splContent.Panel1.SuspendLayout()
        Me.splContent.SuspendLayout()
        Me.cntMnuExport.SuspendLayout()
        CType(Me.splMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splMain.Panel1.SuspendLayout()
        Me.splMain.Panel2.SuspendLayout()
        Me.splMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtFilter
        '
        Me.txtFilter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFilter.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFilter.Location = New System.Drawing.Point(851, 192)
        Me.txtFilter.Name = "txtFilter"
        Me.txtFilter.Size = New System.Drawing.Size(241, 22)
        Me.txtFilter.TabIndex = 50
        Me.txtFilter.Visible = False
        '
        'txtSecPathSep
        '
        Me.txtSecPathSep.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSecPathSep.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSecPathSep.ForeColor = System.Drawing.Color.Red
        Me.txtSecPathSep.Location = New System.Drawing.Point(714, 211)
        Me.txtSecPathSep.MaxLength = 3
        Me.txtSecPathSep.Name = "txtSecPathSep"
        Me.txtSecPathSep.Size = New System.Drawing.Size(30, 21)
        Me.txtSecPathSep.TabIndex = 76
        Me.txtSecPathSep.Text = "،"
        Me.txtSecPathSep.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtSecPathSep.Visible = False
        '
        'txtFullPathSep
        '
        Me.txtFullPathSep.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFullPathSep.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFullPathSep.ForeColor = System.Drawing.Color.Red
        Me.txtFullPathSep.Location = New System.Drawing.Point(714, 190)
        Me.txtFullPathSep.MaxLength = 1
        Me.txtFullPathSep.Name = "txtFullPathSep"
        Me.txtFullPathSep.Size = New System.Drawing.Size(30, 21)
        Me.txtFullPathSep.TabIndex = 76
        Me.txtFullPathSep.Text = ">"
        Me.txtFullPathSep.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtFullPathSep.Visible = False
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(745, 213)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(103, 13)
        Me.Label9.TabIndex = 77
        Me.Label9.Text = "جداکننده مابين احکام"
        Me.Label9.Visible = False
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(745, 192)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(102, 13)
        Me.Label8.TabIndex = 77
        Me.Label8.Text = "جداکننده مسير کامل"
        Me.Label8.Visible = False
        '
        'ucStatusList
        '
        Me.ucStatusList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ucStatusList.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.ucStatusList.CaptionLabal = "به استثناء"
        Me.ucStatusList.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucStatusList.Location = New System.Drawing.Point(585, 3)
        Me.ucStatusList.Name = "ucStatusList"
        Me.ucStatusList.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ucStatusList.Size = New System.Drawing.Size(125, 188)
        Me.ucStatusList.TabIndex = 75
        '
        'chkIsPlanDeleted
        '
        Me.chkIsPlanDeleted.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsPlanDeleted.AutoSize = True
        Me.chkIsPlanDeleted.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsPlanDeleted.Location = New System.Drawing.Point(718, 157)
        Me.chkIsPlanDeleted.Name = "chkIsPlanDeleted"
        Me.chkIsPlanDeleted.Size = New System.Drawing.Size(142, 17)
        Me.chkIsPlanDeleted.TabIndex = 58
        Me.chkIsPlanDeleted.Text = "نمايش کدهاي حذف شده"
        Me.chkIsPlanDeleted.UseVisualStyleBackColor = True
        Me.chkIsPlanDeleted.Visible = False
        '
        'chkIsPlanNotDeleted
        '
        Me.chkIsPlanNotDeleted.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsPlanNotDeleted.AutoSize = True
        Me.chkIsPlanNotDeleted.Checked = True
        Me.chkIsPlanNotDeleted.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsPlanNotDeleted.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsPlanNotDeleted.Location = New System.Drawing.Point(714, 142)
        Me.chkIsPlanNotDeleted.Name = "chkIsPlanNotDeleted"
        Me.chkIsPlanNotDeleted.Size = New System.Drawing.Size(146, 17)
        Me.chkIsPlanNotDeleted.TabIndex = 58
        Me.chkIsPlanNotDeleted.Text = "نمايش کدهاي حذف نشده"
        Me.chkIsPlanNotDeleted.UseVisualStyleBackColor = True
        Me.chkIsPlanNotDeleted.Visible = False
        '
        'chkHasOtherNaskh
        '
        Me.chkHasOtherNaskh.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkHasOtherNaskh.AutoSize = True
        Me.chkHasOtherNaskh.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkHasOtherNaskh.Location = New System.Drawing.Point(708, 127)
        Me.chkHasOtherNaskh.Name = "chkHasOtherNaskh"
        Me.chkHasOtherNaskh.Size = New System.Drawing.Size(152, 17)
        Me.chkHasOtherNaskh.TabIndex = 58
        Me.chkHasOtherNaskh.Text = "نمايش اطلاعات ساير نظرات"
        Me.chkHasOtherNaskh.UseVisualStyleBackColor = True
        Me.chkHasOtherNaskh.Visible = False
        '
        'chkIsSNO
        '
        Me.chkIsSNO.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsSNO.AutoSize = True
        Me.chkIsSNO.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsSNO.Location = New System.Drawing.Point(1019, 126)
        Me.chkIsSNO.Name = "chkIsSNO"
        Me.chkIsSNO.Size = New System.Drawing.Size(107, 17)
        Me.chkIsSNO.TabIndex = 58
        Me.chkIsSNO.Text = "شماره شناسنامه"
        Me.chkIsSNO.UseVisualStyleBackColor = True
        Me.chkIsSNO.Visible = False
        '
        'chkShowOnlyEmptyPhase2And3
        '
        Me.chkShowOnlyEmptyPhase2And3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkShowOnlyEmptyPhase2And3.AutoSize = True
        Me.chkShowOnlyEmptyPhase2And3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkShowOnlyEmptyPhase2And3.Location = New System.Drawing.Point(931, 174)
        Me.chkShowOnlyEmptyPhase2And3.Name = "chkShowOnlyEmptyPhase2And3"
        Me.chkShowOnlyEmptyPhase2And3.Size = New System.Drawing.Size(195, 17)
        Me.chkShowOnlyEmptyPhase2And3.TabIndex = 60
        Me.chkShowOnlyEmptyPhase2And3.Text = "فقط نمايش احکام فاقد اطلاعات نسخ"
        Me.chkShowOnlyEmptyPhase2And3.UseVisualStyleBackColor = True
        Me.chkShowOnlyEmptyPhase2And3.Visible = False
        '
        'ucStructure
        '
        Me.ucStructure.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ucStructure.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.ucStructure.CaptionLabal = "به استثناء"
        Me.ucStructure.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucStructure.Location = New System.Drawing.Point(585, 191)
        Me.ucStructure.Name = "ucStructure"
        Me.ucStructure.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ucStructure.Size = New System.Drawing.Size(125, 84)
        Me.ucStructure.TabIndex = 75
        '
        'btnExport2XML
        '
        Me.btnExport2XML.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnExport2XML.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnExport2XML.Location = New System.Drawing.Point(713, 230)
        Me.btnExport2XML.Name = "btnExport2XML"
        Me.btnExport2XML.Size = New System.Drawing.Size(55, 23)
        Me.btnExport2XML.TabIndex = 0
        Me.btnExport2XML.Text = "W"
        Me.btnExport2XML.UseVisualStyleBackColor = False
        '
        'btnApprovedLetter
        '
        Me.btnApprovedLetter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnApprovedLetter.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnApprovedLetter.Location = New System.Drawing.Point(765, 251)
        Me.btnApprovedLetter.Name = "btnApprovedLetter"
        Me.btnApprovedLetter.Size = New System.Drawing.Size(73, 27)
        Me.btnApprovedLetter.TabIndex = 0
        Me.btnApprovedLetter.Text = "تائيد و ارسال"
        Me.btnApprovedLetter.UseVisualStyleBackColor = False
        Me.btnApprovedLetter.Visible = False
        '
        'btnSelectPlan
        '
        Me.btnSelectPlan.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnSelectPlan.Location = New System.Drawing.Point(711, 2)
        Me.btnSelectPlan.Name = "btnSelectPlan"
        Me.btnSelectPlan.Size = New System.Drawing.Size(27, 24)
        Me.btnSelectPlan.TabIndex = 0
        Me.btnSelectPlan.Text = "..."
        Me.btnSelectPlan.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSelectPlan.UseVisualStyleBackColor = False
        '
        'btnSearch
        '
        Me.btnSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSearch.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnSearch.Location = New System.Drawing.Point(713, 251)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(54, 27)
        Me.btnSearch.TabIndex = 0
        Me.btnSearch.Text = "جستجو"
        Me.btnSearch.UseVisualStyleBackColor = False
        '
        'txtFilterNot
        '
        Me.txtFilterNot.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFilterNot.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFilterNot.ForeColor = System.Drawing.Color.Red
        Me.txtFilterNot.Location = New System.Drawing.Point(851, 235)
        Me.txtFilterNot.Name = "txtFilterNot"
        Me.txtFilterNot.Size = New System.Drawing.Size(241, 22)
        Me.txtFilterNot.TabIndex = 50
        Me.txtFilterNot.Visible = False
        '
        'txtDateF
        '
        Me.txtDateF.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDateF.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDateF.Location = New System.Drawing.Point(951, 28)
        Me.txtDateF.Name = "txtDateF"
        Me.txtDateF.Size = New System.Drawing.Size(78, 22)
        Me.txtDateF.TabIndex = 50
        '
        'txtDateFCode
        '
        Me.txtDateFCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDateFCode.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDateFCode.Location = New System.Drawing.Point(951, 53)
        Me.txtDateFCode.Name = "txtDateFCode"
        Me.txtDateFCode.Size = New System.Drawing.Size(78, 22)
        Me.txtDateFCode.TabIndex = 51
        '
        'txtDateTo
        '
        Me.txtDateTo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDateTo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDateTo.Location = New System.Drawing.Point(862, 28)
        Me.txtDateTo.Name = "txtDateTo"
        Me.txtDateTo.Size = New System.Drawing.Size(79, 22)
        Me.txtDateTo.TabIndex = 48
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Red
        Me.Label7.Location = New System.Drawing.Point(1092, 239)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(34, 14)
        Me.Label7.TabIndex = 52
        Me.Label7.Text = "غير از"
        Me.Label7.Visible = False
        '
        'txtDateTCode
        '
        Me.txtDateTCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDateTCode.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDateTCode.Location = New System.Drawing.Point(862, 53)
        Me.txtDateTCode.Name = "txtDateTCode"
        Me.txtDateTCode.Size = New System.Drawing.Size(79, 22)
        Me.txtDateTCode.TabIndex = 49
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(1092, 194)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 14)
        Me.Label4.TabIndex = 52
        Me.Label4.Text = "فيلتر"
        Me.Label4.Visible = False
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(1030, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 14)
        Me.Label2.TabIndex = 52
        Me.Label2.Text = "تاريخ تصويب از"
        '
        'chkIsSecplan
        '
        Me.chkIsSecplan.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsSecplan.AutoSize = True
        Me.chkIsSecplan.Checked = True
        Me.chkIsSecplan.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsSecplan.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsSecplan.Location = New System.Drawing.Point(747, 54)
        Me.chkIsSecplan.Name = "chkIsSecplan"
        Me.chkIsSecplan.Size = New System.Drawing.Size(114, 17)
        Me.chkIsSecplan.TabIndex = 57
        Me.chkIsSecplan.Text = "کد موضوعي فرعي"
        Me.chkIsSecplan.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(1030, 54)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(87, 14)
        Me.Label6.TabIndex = 53
        Me.Label6.Text = "تاريخ کدگذاري از"
        '
        'chkIsPrinplan
        '
        Me.chkIsPrinplan.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsPrinplan.AutoSize = True
        Me.chkIsPrinplan.Checked = True
        Me.chkIsPrinplan.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsPrinplan.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsPrinplan.Location = New System.Drawing.Point(748, 30)
        Me.chkIsPrinplan.Name = "chkIsPrinplan"
        Me.chkIsPrinplan.Size = New System.Drawing.Size(113, 17)
        Me.chkIsPrinplan.TabIndex = 56
        Me.chkIsPrinplan.Text = "کد موضوعي اصلي"
        Me.chkIsPrinplan.UseVisualStyleBackColor = True
        '
        'chkIsProtocolNOT
        '
        Me.chkIsProtocolNOT.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsProtocolNOT.AutoSize = True
        Me.chkIsProtocolNOT.Checked = True
        Me.chkIsProtocolNOT.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsProtocolNOT.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsProtocolNOT.Location = New System.Drawing.Point(724, 111)
        Me.chkIsProtocolNOT.Name = "chkIsProtocolNOT"
        Me.chkIsProtocolNOT.Size = New System.Drawing.Size(136, 17)
        Me.chkIsProtocolNOT.TabIndex = 58
        Me.chkIsProtocolNOT.Text = "نمايش غير از موافقتنامه"
        Me.chkIsProtocolNOT.UseVisualStyleBackColor = True
        '
        'chkIsProtocol
        '
        Me.chkIsProtocol.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsProtocol.AutoSize = True
        Me.chkIsProtocol.Checked = True
        Me.chkIsProtocol.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsProtocol.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsProtocol.Location = New System.Drawing.Point(753, 95)
        Me.chkIsProtocol.Name = "chkIsProtocol"
        Me.chkIsProtocol.Size = New System.Drawing.Size(107, 17)
        Me.chkIsProtocol.TabIndex = 58
        Me.chkIsProtocol.Text = "نمايش موافقتنامه"
        Me.chkIsProtocol.UseVisualStyleBackColor = True
        Me.chkIsProtocol.Visible = False
        '
        'chkIsReverseFullPath
        '
        Me.chkIsReverseFullPath.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsReverseFullPath.AutoSize = True
        Me.chkIsReverseFullPath.Checked = True
        Me.chkIsReverseFullPath.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsReverseFullPath.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsReverseFullPath.Location = New System.Drawing.Point(715, 174)
        Me.chkIsReverseFullPath.Name = "chkIsReverseFullPath"
        Me.chkIsReverseFullPath.Size = New System.Drawing.Size(213, 17)
        Me.chkIsReverseFullPath.TabIndex = 58
        Me.chkIsReverseFullPath.Text = "مسير کامل از جزء به کل نمايش داده شود"
        Me.chkIsReverseFullPath.UseVisualStyleBackColor = True
        Me.chkIsReverseFullPath.Visible = False
        '
        'chkIsStatus
        '
        Me.chkIsStatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsStatus.AutoSize = True
        Me.chkIsStatus.Checked = True
        Me.chkIsStatus.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsStatus.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsStatus.Location = New System.Drawing.Point(885, 159)
        Me.chkIsStatus.Name = "chkIsStatus"
        Me.chkIsStatus.Size = New System.Drawing.Size(98, 17)
        Me.chkIsStatus.TabIndex = 58
        Me.chkIsStatus.Text = "عمليات تنقيحي"
        Me.chkIsStatus.UseVisualStyleBackColor = True
        Me.chkIsStatus.Visible = False
        '
        'chkIsShoSectionText
        '
        Me.chkIsShoSectionText.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsShoSectionText.AutoSize = True
        Me.chkIsShoSectionText.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsShoSectionText.Location = New System.Drawing.Point(890, 143)
        Me.chkIsShoSectionText.Name = "chkIsShoSectionText"
        Me.chkIsShoSectionText.Size = New System.Drawing.Size(93, 17)
        Me.chkIsShoSectionText.TabIndex = 58
        Me.chkIsShoSectionText.Text = "نمايش متن بند"
        Me.chkIsShoSectionText.UseVisualStyleBackColor = True
        Me.chkIsShoSectionText.Visible = False
        '
        'chkIsShowPlanCaps
        '
        Me.chkIsShowPlanCaps.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsShowPlanCaps.AutoSize = True
        Me.chkIsShowPlanCaps.Checked = True
        Me.chkIsShowPlanCaps.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsShowPlanCaps.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsShowPlanCaps.Location = New System.Drawing.Point(723, 79)
        Me.chkIsShowPlanCaps.Name = "chkIsShowPlanCaps"
        Me.chkIsShowPlanCaps.Size = New System.Drawing.Size(137, 17)
        Me.chkIsShowPlanCaps.TabIndex = 58
        Me.chkIsShowPlanCaps.Text = "نمايش ساختار موضوعي"
        Me.chkIsShowPlanCaps.UseVisualStyleBackColor = True
        Me.chkIsShowPlanCaps.Visible = False
        '
        'chkIsNasekhNote
        '
        Me.chkIsNasekhNote.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsNasekhNote.AutoSize = True
        Me.chkIsNasekhNote.Checked = True
        Me.chkIsNasekhNote.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsNasekhNote.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsNasekhNote.Location = New System.Drawing.Point(858, 127)
        Me.chkIsNasekhNote.Name = "chkIsNasekhNote"
        Me.chkIsNasekhNote.Size = New System.Drawing.Size(125, 17)
        Me.chkIsNasekhNote.TabIndex = 58
        Me.chkIsNasekhNote.Text = "نمايش يادداشت نسخ"
        Me.chkIsNasekhNote.UseVisualStyleBackColor = True
        Me.chkIsNasekhNote.Visible = False
        '
        'chkIsNasekh_SecText
        '
        Me.chkIsNasekh_SecText.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsNasekh_SecText.AutoSize = True
        Me.chkIsNasekh_SecText.Checked = True
        Me.chkIsNasekh_SecText.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsNasekh_SecText.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsNasekh_SecText.Location = New System.Drawing.Point(897, 110)
        Me.chkIsNasekh_SecText.Name = "chkIsNasekh_SecText"
        Me.chkIsNasekh_SecText.Size = New System.Drawing.Size(86, 17)
        Me.chkIsNasekh_SecText.TabIndex = 58
        Me.chkIsNasekh_SecText.Text = "متن بند موخر"
        Me.chkIsNasekh_SecText.UseVisualStyleBackColor = True
        Me.chkIsNasekh_SecText.Visible = False
        '
        'chkIsLawApprover
        '
        Me.chkIsLawApprover.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsLawApprover.AutoSize = True
        Me.chkIsLawApprover.Checked = True
        Me.chkIsLawApprover.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsLawApprover.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsLawApprover.Location = New System.Drawing.Point(1043, 95)
        Me.chkIsLawApprover.Name = "chkIsLawApprover"
        Me.chkIsLawApprover.Size = New System.Drawing.Size(83, 17)
        Me.chkIsLawApprover.TabIndex = 58
        Me.chkIsLawApprover.Text = "مرجع تصويب"
        Me.chkIsLawApprover.UseVisualStyleBackColor = True
        Me.chkIsLawApprover.Visible = False
        '
        'chkIsNasekh_approver
        '
        Me.chkIsNasekh_approver.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsNasekh_approver.AutoSize = True
        Me.chkIsNasekh_approver.Checked = True
        Me.chkIsNasekh_approver.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsNasekh_approver.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsNasekh_approver.Location = New System.Drawing.Point(874, 93)
        Me.chkIsNasekh_approver.Name = "chkIsNasekh_approver"
        Me.chkIsNasekh_approver.Size = New System.Drawing.Size(109, 17)
        Me.chkIsNasekh_approver.TabIndex = 58
        Me.chkIsNasekh_approver.Text = "مرجع تصويب موخر"
        Me.chkIsNasekh_approver.UseVisualStyleBackColor = True
        Me.chkIsNasekh_approver.Visible = False
        '
        'chkIsNasekh_law
        '
        Me.chkIsNasekh_law.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsNasekh_law.AutoSize = True
        Me.chkIsNasekh_law.Checked = True
        Me.chkIsNasekh_law.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsNasekh_law.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsNasekh_law.Location = New System.Drawing.Point(873, 76)
        Me.chkIsNasekh_law.Name = "chkIsNasekh_law"
        Me.chkIsNasekh_law.Size = New System.Drawing.Size(110, 17)
        Me.chkIsNasekh_law.TabIndex = 58
        Me.chkIsNasekh_law.Text = "عنوان مصوبه موخر"
        Me.chkIsNasekh_law.UseVisualStyleBackColor = True
        Me.chkIsNasekh_law.Visible = False
        '
        'chkIsFilterNoteNot
        '
        Me.chkIsFilterNoteNot.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsFilterNoteNot.AutoSize = True
        Me.chkIsFilterNoteNot.Checked = True
        Me.chkIsFilterNoteNot.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsFilterNoteNot.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsFilterNoteNot.ForeColor = System.Drawing.Color.Red
        Me.chkIsFilterNoteNot.Location = New System.Drawing.Point(858, 258)
        Me.chkIsFilterNoteNot.Name = "chkIsFilterNoteNot"
        Me.chkIsFilterNoteNot.Size = New System.Drawing.Size(66, 17)
        Me.chkIsFilterNoteNot.TabIndex = 59
        Me.chkIsFilterNoteNot.Text = "يادداشت"
        Me.chkIsFilterNoteNot.UseVisualStyleBackColor = True
        Me.chkIsFilterNoteNot.Visible = False
        '
        'chkIsFilterMatnNot
        '
        Me.chkIsFilterMatnNot.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsFilterMatnNot.AutoSize = True
        Me.chkIsFilterMatnNot.Checked = True
        Me.chkIsFilterMatnNot.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsFilterMatnNot.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsFilterMatnNot.ForeColor = System.Drawing.Color.Red
        Me.chkIsFilterMatnNot.Location = New System.Drawing.Point(924, 258)
        Me.chkIsFilterMatnNot.Name = "chkIsFilterMatnNot"
        Me.chkIsFilterMatnNot.Size = New System.Drawing.Size(60, 17)
        Me.chkIsFilterMatnNot.TabIndex = 59
        Me.chkIsFilterMatnNot.Text = "متن بند"
        Me.chkIsFilterMatnNot.UseVisualStyleBackColor = True
        Me.chkIsFilterMatnNot.Visible = False
        '
        'chkIsFilterFullPathNot
        '
        Me.chkIsFilterFullPathNot.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsFilterFullPathNot.AutoSize = True
        Me.chkIsFilterFullPathNot.Checked = True
        Me.chkIsFilterFullPathNot.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsFilterFullPathNot.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsFilterFullPathNot.ForeColor = System.Drawing.Color.Red
        Me.chkIsFilterFullPathNot.Location = New System.Drawing.Point(984, 258)
        Me.chkIsFilterFullPathNot.Name = "chkIsFilterFullPathNot"
        Me.chkIsFilterFullPathNot.Size = New System.Drawing.Size(78, 17)
        Me.chkIsFilterFullPathNot.TabIndex = 59
        Me.chkIsFilterFullPathNot.Text = "مسير کامل"
        Me.chkIsFilterFullPathNot.UseVisualStyleBackColor = True
        Me.chkIsFilterFullPathNot.Visible = False
        '
        'chkIsFilterCapNot
        '
        Me.chkIsFilterCapNot.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsFilterCapNot.AutoSize = True
        Me.chkIsFilterCapNot.Checked = True
        Me.chkIsFilterCapNot.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsFilterCapNot.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsFilterCapNot.ForeColor = System.Drawing.Color.Red
        Me.chkIsFilterCapNot.Location = New System.Drawing.Point(1062, 258)
        Me.chkIsFilterCapNot.Name = "chkIsFilterCapNot"
        Me.chkIsFilterCapNot.Size = New System.Drawing.Size(52, 17)
        Me.chkIsFilterCapNot.TabIndex = 59
        Me.chkIsFilterCapNot.Text = "عنوان"
        Me.chkIsFilterCapNot.UseVisualStyleBackColor = True
        Me.chkIsFilterCapNot.Visible = False
        '
        'chkIsNote
        '
        Me.chkIsNote.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsNote.AutoSize = True
        Me.chkIsNote.Checked = True
        Me.chkIsNote.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsNote.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsNote.Location = New System.Drawing.Point(982, 79)
        Me.chkIsNote.Name = "chkIsNote"
        Me.chkIsNote.Size = New System.Drawing.Size(144, 17)
        Me.chkIsNote.TabIndex = 59
        Me.chkIsNote.Text = "نمايش يادداشت(گردآوري)"
        Me.chkIsNote.UseVisualStyleBackColor = True
        Me.chkIsNote.Visible = False
        '
        'chkIsShowUsername
        '
        Me.chkIsShowUsername.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsShowUsername.AutoSize = True
        Me.chkIsShowUsername.Checked = True
        Me.chkIsShowUsername.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsShowUsername.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsShowUsername.Location = New System.Drawing.Point(1028, 143)
        Me.chkIsShowUsername.Name = "chkIsShowUsername"
        Me.chkIsShowUsername.Size = New System.Drawing.Size(98, 17)
        Me.chkIsShowUsername.TabIndex = 60
        Me.chkIsShowUsername.Text = "نمايش نام کاربر "
        Me.chkIsShowUsername.UseVisualStyleBackColor = True
        Me.chkIsShowUsername.Visible = False
        '
        'chkIsSecFullPath
        '
        Me.chkIsSecFullPath.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsSecFullPath.AutoSize = True
        Me.chkIsSecFullPath.Checked = True
        Me.chkIsSecFullPath.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsSecFullPath.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsSecFullPath.Location = New System.Drawing.Point(1020, 110)
        Me.chkIsSecFullPath.Name = "chkIsSecFullPath"
        Me.chkIsSecFullPath.Size = New System.Drawing.Size(106, 17)
        Me.chkIsSecFullPath.TabIndex = 60
        Me.chkIsSecFullPath.Text = "نمايش آدرس ماده"
        Me.chkIsSecFullPath.UseVisualStyleBackColor = True
        Me.chkIsSecFullPath.Visible = False
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(1030, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(89, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "پلان /کد موضوعی"
        '
        'lstUserRelation
        '
        Me.lstUserRelation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstUserRelation.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.lstUserRelation.CaptionLabal = "خروجي فازهاي 2 و 3 کاربران "
        Me.lstUserRelation.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstUserRelation.Location = New System.Drawing.Point(3, 3)
        Me.lstUserRelation.Name = "lstUserRelation"
        Me.lstUserRelation.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lstUserRelation.Size = New System.Drawing.Size(191, 272)
        Me.lstUserRelation.TabIndex = 3
        '
        'lstUser
        '
        Me.lstUser.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstUser.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.lstUser.CaptionLabal = "خروجي کد گذاري کاربران"
        Me.lstUser.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstUser.Location = New System.Drawing.Point(197, 3)
        Me.lstUser.Name = "lstUser"
        Me.lstUser.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lstUser.Size = New System.Drawing.Size(191, 272)
        Me.lstUser.TabIndex = 3
        '
        'cntMnuExport_settings
        '
        Me.cntMnuExport_settings.Name = "cntMnuExport_settings"
        Me.cntMnuExport_settings.Size = New System.Drawing.Size(293, 22)
        Me.cntMnuExport_settings.Text = "تنظيمات خروجي"
        '
        'cntMnu
        '
        Me.cntMnu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cntMnu_noteEffecter, Me.cntMnu_noteEffecterAllLaw, Me.cntMnu_approvedCodification, Me.cntMnu_sep1, Me.cntMnu_PrimPlan, Me.cntMnu_SecPlan, Me.cntMnu_sep2, Me.cntMnu_ApprovedRelationList, Me.cntMnu_ApprovedRelationListEffective, Me.cntMnu_approvedRelated})
        Me.cntMnu.Name = "cntMnu"
        Me.cntMnu.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cntMnu.Size = New System.Drawing.Size(338, 192)
        '
        'cntMnu_noteEffecter
        '
        Me.cntMnu_noteEffecter.Name = "cntMnu_noteEffecter"
        Me.cntMnu_noteEffecter.Size = New System.Drawing.Size(337, 22)
        Me.cntMnu_noteEffecter.Text = "فرم مدیریت نسخ حکم(ماده يا تبصره يا بند...)"
        '
        'cntMnu_noteEffecterAllLaw
        '
        Me.cntMnu_noteEffecterAllLaw.Name = "cntMnu_noteEffecterAllLaw"
        Me.cntMnu_noteEffecterAllLaw.Size = New System.Drawing.Size(337, 22)
        Me.cntMnu_noteEffecterAllLaw.Text = "فرم مديريت نسخ کل مصوبه"
        '
        'cntMnu_approvedCodification
        '
        Me.cntMnu_approvedCodification.Name = "cntMnu_approvedCodification"
        Me.cntMnu_approvedCodification.Size = New System.Drawing.Size(337, 22)
        Me.cntMnu_approvedCodification.Text = "مشاهده مصوبه - فرم کدیفیکاسیون"
        '
        'cntMnu_sep1
        '
        Me.cntMnu_sep1.Name = "cntMnu_sep1"
        Me.cntMnu_sep1.Size = New System.Drawing.Size(334, 6)
        '
        'cntMnu_PrimPlan
        '
        Me.cntMnu_PrimPlan.Name = "cntMnu_PrimPlan"
        Me.cntMnu_PrimPlan.Size = New System.Drawing.Size(337, 22)
        Me.cntMnu_PrimPlan.Text = "کد اصلي - فرم تغيير کد اصلي"
        '
        'cntMnu_SecPlan
        '
        Me.cntMnu_SecPlan.Name = "cntMnu_SecPlan"
        Me.cntMnu_SecPlan.Size = New System.Drawing.Size(337, 22)
        Me.cntMnu_SecPlan.Text = "کدفرعي- فرم تغيير کد فرعي"
        '
        'cntMnu_sep2
        '
        Me.cntMnu_sep2.Name = "cntMnu_sep2"
        Me.cntMnu_sep2.Size = New System.Drawing.Size(334, 6)
        '
        'cntMnu_ApprovedRelationList
        '
        Me.cntMnu_ApprovedRelationList.Name = "cntMnu_ApprovedRelationList"
        Me.cntMnu_ApprovedRelationList.Size = New System.Drawing.Size(337, 22)
        Me.cntMnu_ApprovedRelationList.Text = "لیست مصوبات مرتبط (ناسخ-اصلاح کننده-تفسی" & _
            "ر و ....)"
        '
        'cntMnu_ApprovedRelationListEffective
        '
        Me.cntMnu_ApprovedRelationListEffective.Name = "cntMnu_ApprovedRelationListEffective"
        Me.cntMnu_ApprovedRelationListEffective.Size = New System.Drawing.Size(337, 22)
        Me.cntMnu_ApprovedRelationListEffective.Text = "لیست مصوبات مرتبط اثرپذير از اين مصوبه"
        '
        'cntMnu_approvedRelated
        '
        Me.cntMnu_approvedRelated.Name = "cntMnu_approvedRelated"
        Me.cntMnu_approvedRelated.Size = New System.Drawing.Size(337, 22)
        Me.cntMnu_approvedRelated.Text = "مصوبات مرتبط پيشنهادي"
        '
        'splContent
        '
        Me.splContent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splContent.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.splContent.Location = New System.Drawing.Point(0, 0)
        Me.splContent.Name = "splContent"
        Me.splContent.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'splContent.Panel1
        '
        Me.splContent.Panel1.Controls.Add(Me.wb1)
        Me.splContent.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'splContent.Panel2
        '
        Me.splContent.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.splContent.Panel2Collapsed = True
        Me.splContent.Size = New System.Drawing.Size(1128, 315)
        Me.splContent.SplitterDistance = 201
        Me.splContent.TabIndex = 3
        '
        'cmbPlan
        '
        Me.cmbPlan.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbPlan.FormattingEnabled = True
        Me.cmbPlan.Location = New System.Drawing.Point(738, 4)
        Me.cmbPlan.Name = "cmbPlan"
        Me.cmbPlan.Size = New System.Drawing.Size(292, 21)
        Me.cmbPlan.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(939, 29)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(14, 14)
        Me.Label3.TabIndex = 54
        Me.Label3.Text = "تا"
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(939, 54)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(14, 14)
        Me.Label5.TabIndex = 55
        Me.Label5.Text = "تا"
        '
        'lstTanghihNot
        '
        Me.lstTanghihNot.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstTanghihNot.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.lstTanghihNot.CaptionLabal = "به استثناء"
        Me.lstTanghihNot.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstTanghihNot.Location = New System.Drawing.Point(391, 191)
        Me.lstTanghihNot.Name = "lstTanghihNot"
        Me.lstTanghihNot.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lstTanghihNot.Size = New System.Drawing.Size(191, 84)
        Me.lstTanghihNot.TabIndex = 61
        '
        'lstTanghih
        '
        Me.lstTanghih.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstTanghih.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.lstTanghih.CaptionLabal = "عمليات تنقيحي"
        Me.lstTanghih.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstTanghih.Location = New System.Drawing.Point(391, 3)
        Me.lstTanghih.Name = "lstTanghih"
        Me.lstTanghih.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lstTanghih.Size = New System.Drawing.Size(191, 188)
        Me.lstTanghih.TabIndex = 61
        '
        'chkIsFilterNote
        '
        Me.chkIsFilterNote.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsFilterNote.AutoSize = True
        Me.chkIsFilterNote.Checked = True
        Me.chkIsFilterNote.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsFilterNote.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsFilterNote.Location = New System.Drawing.Point(858, 215)
        Me.chkIsFilterNote.Name = "chkIsFilterNote"
        Me.chkIsFilterNote.Size = New System.Drawing.Size(66, 17)
        Me.chkIsFilterNote.TabIndex = 59
        Me.chkIsFilterNote.Text = "يادداشت"
        Me.chkIsFilterNote.UseVisualStyleBackColor = True
        Me.chkIsFilterNote.Visible = False
        '
        'chkIsFilterMatn
        '
        Me.chkIsFilterMatn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsFilterMatn.AutoSize = True
        Me.chkIsFilterMatn.Checked = True
        Me.chkIsFilterMatn.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsFilterMatn.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsFilterMatn.Location = New System.Drawing.Point(924, 215)
        Me.chkIsFilterMatn.Name = "chkIsFilterMatn"
        Me.chkIsFilterMatn.Size = New System.Drawing.Size(60, 17)
        Me.chkIsFilterMatn.TabIndex = 59
        Me.chkIsFilterMatn.Text = "متن بند"
        Me.chkIsFilterMatn.UseVisualStyleBackColor = True
        Me.chkIsFilterMatn.Visible = False
        '
        'chkIsFilterCap
        '
        Me.chkIsFilterCap.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsFilterCap.AutoSize = True
        Me.chkIsFilterCap.Checked = True
        Me.chkIsFilterCap.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsFilterCap.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsFilterCap.Location = New System.Drawing.Point(1062, 215)
        Me.chkIsFilterCap.Name = "chkIsFilterCap"
        Me.chkIsFilterCap.Size = New System.Drawing.Size(52, 17)
        Me.chkIsFilterCap.TabIndex = 59
        Me.chkIsFilterCap.Text = "عنوان"
        Me.chkIsFilterCap.UseVisualStyleBackColor = True
        Me.chkIsFilterCap.Visible = False
        '
        'cntMnuExport_sep2
        '
        Me.cntMnuExport_sep2.Name = "cntMnuExport_sep2"
        Me.cntMnuExport_sep2.Size = New System.Drawing.Size(290, 6)
        '
        'chkIsFilterFullPath
        '
        Me.chkIsFilterFullPath.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsFilterFullPath.AutoSize = True
        Me.chkIsFilterFullPath.Checked = True
        Me.chkIsFilterFullPath.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsFilterFullPath.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsFilterFullPath.Location = New System.Drawing.Point(984, 215)
        Me.chkIsFilterFullPath.Name = "chkIsFilterFullPath"
        Me.chkIsFilterFullPath.Size = New System.Drawing.Size(78, 17)
        Me.chkIsFilterFullPath.TabIndex = 59
        Me.chkIsFilterFullPath.Text = "مسير کامل"
        Me.chkIsFilterFullPath.UseVisualStyleBackColor = True
        Me.chkIsFilterFullPath.Visible = False
        '
        'cntMnuExport_NasekhMansookh_Merged
        '
        Me.cntMnuExport_NasekhMansookh_Merged.Name = "cntMnuExport_NasekhMansookh_Merged"
        Me.cntMnuExport_NasekhMansookh_Merged.Size = New System.Drawing.Size(293, 22)
        Me.cntMnuExport_NasekhMansookh_Merged.Text = "گزارش تجميعي مصوبات موثر و متاثر"
        '
        'cntMnuExport_NasekhMansookh
        '
        Me.cntMnuExport_NasekhMansookh.Name = "cntMnuExport_NasekhMansookh"
        Me.cntMnuExport_NasekhMansookh.Size = New System.Drawing.Size(293, 22)
        Me.cntMnuExport_NasekhMansookh.Text = "گزارش مصوبات موثر و متاثر"
        '
        'cntMnuExport_sep1
        '
        Me.cntMnuExport_sep1.Name = "cntMnuExport_sep1"
        Me.cntMnuExport_sep1.Size = New System.Drawing.Size(290, 6)
        '
        'cntMnuExport_ExportRptOfTanghih
        '
        Me.cntMnuExport_ExportRptOfTanghih.Name = "cntMnuExport_ExportRptOfTanghih"
        Me.cntMnuExport_ExportRptOfTanghih.Size = New System.Drawing.Size(293, 22)
        Me.cntMnuExport_ExportRptOfTanghih.Text = "گزارش طرح تنقيحي ...."
        '
        'cntMnuExport_ExportRptTanghihDetailed
        '
        Me.cntMnuExport_ExportRptTanghihDetailed.Name = "cntMnuExport_ExportRptTanghihDetailed"
        Me.cntMnuExport_ExportRptTanghihDetailed.Size = New System.Drawing.Size(293, 22)
        Me.cntMnuExport_ExportRptTanghihDetailed.Text = "گزارش طرح تنقيحي به تفکيک عمليات تنقيحي"
        '
        'cntMnuExport_ExportRptAll
        '
        Me.cntMnuExport_ExportRptAll.Name = "cntMnuExport_ExportRptAll"
        Me.cntMnuExport_ExportRptAll.Size = New System.Drawing.Size(293, 22)
        Me.cntMnuExport_ExportRptAll.Text = "گزارش تجميعي طرح تنقيحي"
        '
        'cntMnuExport_ExportRptGrid
        '
        Me.cntMnuExport_ExportRptGrid.Name = "cntMnuExport_ExportRptGrid"
        Me.cntMnuExport_ExportRptGrid.Size = New System.Drawing.Size(293, 22)
        Me.cntMnuExport_ExportRptGrid.Text = "گزارش ريز طرح تنقيحي"
        '
        'cntMnuExport
        '
        Me.cntMnuExport.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cntMnuExport_ExportRptGrid, Me.cntMnuExport_ExportRptAll, Me.cntMnuExport_ExportRptTanghihDetailed, Me.cntMnuExport_ExportRptOfTanghih, Me.cntMnuExport_sep1, Me.cntMnuExport_NasekhMansookh, Me.cntMnuExport_NasekhMansookh_Merged, Me.cntMnuExport_sep2, Me.cntMnuExport_settings})
        Me.cntMnuExport.Name = "cntMnuExport"
        Me.cntMnuExport.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cntMnuExport.Size = New System.Drawing.Size(294, 170)
        '
        'splMain
        '
        Me.splMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splMain.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.splMain.Location = New System.Drawing.Point(0, 0)
        Me.splMain.Name = "splMain"
        Me.splMain.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'splMain.Panel1
        '
        Me.splMain.Panel1.ContextMenuStrip = Me.cntMnuExport
        Me.splMain.Panel1.Controls.Add(Me.txtFilter)
        Me.splMain.Panel1.Controls.Add(Me.txtSecPathSep)
        Me.splMain.Panel1.Controls.Add(Me.txtFullPathSep)
        Me.splMain.Panel1.Controls.Add(Me.Label9)
        Me.splMain.Panel1.Controls.Add(Me.Label8)
        Me.splMain.Panel1.Controls.Add(Me.ucStatusList)
        Me.splMain.Panel1.Controls.Add(Me.chkIsPlanDeleted)
        Me.splMain.Panel1.Controls.Add(Me.chkIsPlanNotDeleted)
        Me.splMain.Panel1.Controls.Add(Me.chkHasOtherNaskh)
        Me.splMain.Panel1.Controls.Add(Me.chkIsSNO)
        Me.splMain.Panel1.Controls.Add(Me.chkShowOnlyEmptyPhase2And3)
        Me.splMain.Panel1.Controls.Add(Me.ucStructure)
        Me.splMain.Panel1.Controls.Add(Me.btnExport2XML)
        Me.splMain.Panel1.Controls.Add(Me.btnApprovedLetter)
        Me.splMain.Panel1.Controls.Add(Me.btnSelectPlan)
        Me.splMain.Panel1.Controls.Add(Me.btnSearch)
        Me.splMain.Panel1.Controls.Add(Me.txtFilterNot)
        Me.splMain.Panel1.Controls.Add(Me.txtDateF)
        Me.splMain.Panel1.Controls.Add(Me.txtDateFCode)
        Me.splMain.Panel1.Controls.Add(Me.txtDateTo)
        Me.splMain.Panel1.Controls.Add(Me.Label7)
        Me.splMain.Panel1.Controls.Add(Me.txtDateTCode)
        Me.splMain.Panel1.Controls.Add(Me.Label4)
        Me.splMain.Panel1.Controls.Add(Me.Label2)
        Me.splMain.Panel1.Controls.Add(Me.chkIsSecplan)
        Me.splMain.Panel1.Controls.Add(Me.Label6)
        Me.splMain.Panel1.Controls.Add(Me.chkIsPrinplan)
        Me.splMain.Panel1.Controls.Add(Me.chkIsProtocolNOT)
        Me.splMain.Panel1.Controls.Add(Me.chkIsProtocol)
        Me.splMain.Panel1.Controls.Add(Me.chkIsReverseFullPath)
        Me.splMain.Panel1.Controls.Add(Me.chkIsStatus)
        Me.splMain.Panel1.Controls.Add(Me.chkIsShoSectionText)
        Me.splMain.Panel1.Controls.Add(Me.chkIsShowPlanCaps)
        Me.splMain.Panel1.Controls.Add(Me.chkIsNasekhNote)
        Me.splMain.Panel1.Controls.Add(Me.chkIsNasekh_SecText)
        Me.splMain.Panel1.Controls.Add(Me.chkIsLawApprover)
        Me.splMain.Panel1.Controls.Add(Me.chkIsNasekh_approver)
        Me.splMain.Panel1.Controls.Add(Me.chkIsNasekh_law)
        Me.splMain.Panel1.Controls.Add(Me.chkIsFilterNoteNot)
        Me.splMain.Panel1.Controls.Add(Me.chkIsFilterMatnNot)
        Me.splMain.Panel1.Controls.Add(Me.chkIsFilterFullPathNot)
        Me.splMain.Panel1.Controls.Add(Me.chkIsFilterCapNot)
        Me.splMain.Panel1.Controls.Add(Me.chkIsNote)
        Me.splMain.Panel1.Controls.Add(Me.chkIsShowUsername)
        Me.splMain.Panel1.Controls.Add(Me.chkIsSecFullPath)
        Me.splMain.Panel1.Controls.Add(Me.Label1)
        Me.splMain.Panel1.Controls.Add(Me.lstUserRelation)
        Me.splMain.Panel1.Controls.Add(Me.lstUser)
        Me.splMain.Panel1.Controls.Add(Me.cmbPlan)
        Me.splMain.Panel1.Controls.Add(Me.Label3)
        Me.splMain.Panel1.Controls.Add(Me.Label5)
        Me.splMain.Panel1.Controls.Add(Me.lstTanghihNot)
        Me.splMain.Panel1.Controls.Add(Me.lstTanghih)
        Me.splMain.Panel1.Controls.Add(Me.chkIsFilterNote)
        Me.splMain.Panel1.Controls.Add(Me.chkIsFilterMatn)
        Me.splMain.Panel1.Controls.Add(Me.chkIsFilterFullPath)
        Me.splMain.Panel1.Controls.Add(Me.chkIsFilterCap)
        Me.splMain.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'splMain.Panel2
        '
        Me.splMain.Panel2.Controls.Add(Me.splContent)
        Me.splMain.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.splMain.Size = New System.Drawing.Size(1128, 599)
        Me.splMain.SplitterDistance = 280
        Me.splMain.TabIndex = 6
        '
        'wb1
        '
        Me.wb1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.wb1.Location = New System.Drawing.Point(0, 0)
        Me.wb1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wb1.Name = "wb1"
        Me.wb1.Size = New System.Drawing.Size(1128, 315)
        Me.wb1.TabIndex = 1
        '
        'frmApprovedExport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1128, 599)
        Me.Controls.Add(Me.splMain)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Name = "frmApprovedExport"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Text = "فرم گزارش طرح هاي تنقيحي"
        Me.cntMnu.ResumeLayout(False)
        Me.splContent.Panel1.ResumeLayout(False)
        CType(Me.splContent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splContent.ResumeLayout(False)
        Me.cntMnuExport.ResumeLayout(False)
        Me.splMain.Panel1.ResumeLayout(False)
        Me.splMain.Panel1.PerformLayout()
        Me.splMain.Panel2.ResumeLayout(False)
        CType(Me.splMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splMain.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
