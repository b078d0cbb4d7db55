Partial Class frmNORVEVIAKeywordCycleManager
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.cntMenu1_RuleList = New System.Windows.Forms.ToolStripMenuItem()
        Me.chkIsSection = New System.Windows.Forms.CheckBox()
        Me.chkIsLaw = New System.Windows.Forms.CheckBox()
        Me.chkIsOpinion = New System.Windows.Forms.CheckBox()
        Me.chkIsReg = New System.Windows.Forms.CheckBox()
        Me.dgvWord = New System.Windows.Forms.DataGridView()
        Me.colCaption = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCNT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cntMNUKey = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cntMNUKey_AddKey2Plan = New System.Windows.Forms.ToolStripMenuItem()
        Me.chkIsAND = New System.Windows.Forms.CheckBox()
        Me.cmbPlan = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnSearchLawOfPlan = New System.Windows.Forms.Button()
        Me.btnKeyword = New System.Windows.Forms.Button()
        Me.grpSearchIn = New System.Windows.Forms.GroupBox()
        Me.btnClearDGV1Filter = New System.Windows.Forms.Button()
        Me.chkIsWithOutBlackList = New System.Windows.Forms.CheckBox()
        Me.chkIsWhitelistOnly = New System.Windows.Forms.CheckBox()
        Me.chkIsOnlyKeywordProcessing = New System.Windows.Forms.CheckBox()
        Me.chkIsNotShowTopicInFav = New System.Windows.Forms.CheckBox()
        Me.chkIsCaption = New System.Windows.Forms.CheckBox()
        Me.chkIsHighlightSearch = New System.Windows.Forms.CheckBox()
        Me.chkIsHighlightKeys = New System.Windows.Forms.CheckBox()
        Me.chkIsTopicNot = New System.Windows.Forms.CheckBox()
        Me.chkIsTopcCap4Content = New System.Windows.Forms.CheckBox()
        Me.chkIsTopic = New System.Windows.Forms.CheckBox()
        Me.dgv1 = New System.Windows.Forms.DataGridView()
        Me.F_CMBaseTableID_SectionStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RULENO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TextOrder = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StateNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.collawid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.collawsecid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.coltitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colapprovaldate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.apcaption = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.coltopiccap = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colhierarchy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colbody = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.collwstatusid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cntMenu1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cntMenu1_ChangePlan = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMenu1_AddFav = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMenu1_ChangeFav = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMenu1_Note = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMenu1_LawNoteList = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMenu1_viewFirstBodyComplete = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMenu1_viewBodyComplete = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMenu1_showBlackList = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMenu1_wordProc_Selected = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMenu1_WordProc_SelectedBody = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMenu1_WordProcAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMenu1_KeyWordProcAllLoad = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMenu1_Export2XML = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnView = New System.Windows.Forms.Button()
        Me.chkIsWordComplete = New System.Windows.Forms.CheckBox()
        Me.wb1 = New System.Windows.Forms.WebBrowser()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkIsFirstMatn = New System.Windows.Forms.CheckBox()
        CType(Me.dgvWord, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cntMNUKey.SuspendLayout()
        Me.grpSearchIn.SuspendLayout()
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cntMenu1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cntMenu1_RuleList
        '
        Me.cntMenu1_RuleList.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cntMenu1_RuleList.Name = "cntMenu1_RuleList"
        Me.cntMenu1_RuleList.Size = New System.Drawing.Size(393, 22)
        Me.cntMenu1_RuleList.Text = "ليست قوانين"
        '
        'chkIsSection
        '
        Me.chkIsSection.AutoSize = True
        Me.chkIsSection.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsSection.Location = New System.Drawing.Point(277, 5)
        Me.chkIsSection.Name = "chkIsSection"
        Me.chkIsSection.Size = New System.Drawing.Size(79, 18)
        Me.chkIsSection.TabIndex = 70
        Me.chkIsSection.Text = "متن مصوبه"
        Me.chkIsSection.UseVisualStyleBackColor = True
        Me.chkIsSection.Visible = False
        '
        'chkIsLaw
        '
        Me.chkIsLaw.AutoSize = True
        Me.chkIsLaw.Checked = True
        Me.chkIsLaw.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsLaw.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsLaw.Location = New System.Drawing.Point(109, 17)
        Me.chkIsLaw.Name = "chkIsLaw"
        Me.chkIsLaw.Size = New System.Drawing.Size(49, 17)
        Me.chkIsLaw.TabIndex = 5
        Me.chkIsLaw.Text = "قانون"
        Me.chkIsLaw.UseVisualStyleBackColor = True
        '
        'chkIsOpinion
        '
        Me.chkIsOpinion.AutoSize = True
        Me.chkIsOpinion.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsOpinion.Location = New System.Drawing.Point(60, 17)
        Me.chkIsOpinion.Name = "chkIsOpinion"
        Me.chkIsOpinion.Size = New System.Drawing.Size(42, 17)
        Me.chkIsOpinion.TabIndex = 5
        Me.chkIsOpinion.Text = "نظر"
        Me.chkIsOpinion.UseVisualStyleBackColor = True
        '
        'chkIsReg
        '
        Me.chkIsReg.AutoSize = True
        Me.chkIsReg.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsReg.Location = New System.Drawing.Point(4, 17)
        Me.chkIsReg.Name = "chkIsReg"
        Me.chkIsReg.Size = New System.Drawing.Size(52, 17)
        Me.chkIsReg.TabIndex = 5
        Me.chkIsReg.Text = "مقرره"
        Me.chkIsReg.UseVisualStyleBackColor = True
        '
        'dgvWord
        '
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.dgvWord.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle7
        Me.dgvWord.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgvWord.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvWord.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colCaption, Me.colCNT})
        Me.dgvWord.ContextMenuStrip = Me.cntMNUKey
        Me.dgvWord.Location = New System.Drawing.Point(4, 98)
        Me.dgvWord.Name = "dgvWord"
        Me.dgvWord.Size = New System.Drawing.Size(283, 537)
        Me.dgvWord.TabIndex = 73
        '
        'colCaption
        '
        Me.colCaption.DataPropertyName = "caption"
        Me.colCaption.HeaderText = "واژه"
        Me.colCaption.Name = "colCaption"
        Me.colCaption.Width = 150
        '
        'colCNT
        '
        Me.colCNT.DataPropertyName = "cnt"
        Me.colCNT.HeaderText = "تعداد"
        Me.colCNT.Name = "colCNT"
        Me.colCNT.Width = 80
        '
        'cntMNUKey
        '
        Me.cntMNUKey.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cntMNUKey_AddKey2Plan})
        Me.cntMNUKey.Name = "cntMNUKey"
        Me.cntMNUKey.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cntMNUKey.Size = New System.Drawing.Size(205, 26)
        '
        'cntMNUKey_AddKey2Plan
        '
        Me.cntMNUKey_AddKey2Plan.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cntMNUKey_AddKey2Plan.Name = "cntMNUKey_AddKey2Plan"
        Me.cntMNUKey_AddKey2Plan.Size = New System.Drawing.Size(204, 22)
        Me.cntMNUKey_AddKey2Plan.Text = "اضافه کردن کليد واژه به کد"
        '
        'chkIsAND
        '
        Me.chkIsAND.AutoSize = True
        Me.chkIsAND.Checked = True
        Me.chkIsAND.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsAND.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsAND.Location = New System.Drawing.Point(529, 5)
        Me.chkIsAND.Name = "chkIsAND"
        Me.chkIsAND.Size = New System.Drawing.Size(50, 18)
        Me.chkIsAND.TabIndex = 72
        Me.chkIsAND.Text = "AND"
        Me.chkIsAND.UseVisualStyleBackColor = True
        '
        'cmbPlan
        '
        Me.cmbPlan.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbPlan.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.cmbPlan.FormattingEnabled = True
        Me.cmbPlan.Location = New System.Drawing.Point(602, 28)
        Me.cmbPlan.Name = "cmbPlan"
        Me.cmbPlan.Size = New System.Drawing.Size(578, 21)
        Me.cmbPlan.TabIndex = 86
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label5.Location = New System.Drawing.Point(1181, 25)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(50, 35)
        Me.Label5.TabIndex = 85
        Me.Label5.Text = "پلان/کد موضوعي"
        '
        'btnSearchLawOfPlan
        '
        Me.btnSearchLawOfPlan.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnSearchLawOfPlan.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnSearchLawOfPlan.Location = New System.Drawing.Point(497, 27)
        Me.btnSearchLawOfPlan.Name = "btnSearchLawOfPlan"
        Me.btnSearchLawOfPlan.Size = New System.Drawing.Size(104, 23)
        Me.btnSearchLawOfPlan.TabIndex = 82
        Me.btnSearchLawOfPlan.Text = "ليست مصوبات پلان"
        Me.btnSearchLawOfPlan.UseVisualStyleBackColor = False
        '
        'btnKeyword
        '
        Me.btnKeyword.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnKeyword.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnKeyword.Location = New System.Drawing.Point(590, 0)
        Me.btnKeyword.Name = "btnKeyword"
        Me.btnKeyword.Size = New System.Drawing.Size(50, 23)
        Me.btnKeyword.TabIndex = 79
        Me.btnKeyword.Text = "انتخاب"
        Me.btnKeyword.UseVisualStyleBackColor = False
        '
        'grpSearchIn
        '
        Me.grpSearchIn.Controls.Add(Me.chkIsLaw)
        Me.grpSearchIn.Controls.Add(Me.chkIsOpinion)
        Me.grpSearchIn.Controls.Add(Me.chkIsReg)
        Me.grpSearchIn.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.grpSearchIn.Location = New System.Drawing.Point(98, 1)
        Me.grpSearchIn.Name = "grpSearchIn"
        Me.grpSearchIn.Size = New System.Drawing.Size(172, 39)
        Me.grpSearchIn.TabIndex = 77
        Me.grpSearchIn.TabStop = False
        Me.grpSearchIn.Text = "جستجو در : "
        '
        'btnClearDGV1Filter
        '
        Me.btnClearDGV1Filter.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnClearDGV1Filter.Enabled = False
        Me.btnClearDGV1Filter.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnClearDGV1Filter.Location = New System.Drawing.Point(4, 41)
        Me.btnClearDGV1Filter.Name = "btnClearDGV1Filter"
        Me.btnClearDGV1Filter.Size = New System.Drawing.Size(85, 39)
        Me.btnClearDGV1Filter.TabIndex = 75
        Me.btnClearDGV1Filter.Text = "پاکسازي فيلتر "
        Me.btnClearDGV1Filter.UseVisualStyleBackColor = False
        '
        'chkIsWithOutBlackList
        '
        Me.chkIsWithOutBlackList.AutoSize = True
        Me.chkIsWithOutBlackList.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsWithOutBlackList.Location = New System.Drawing.Point(144, 58)
        Me.chkIsWithOutBlackList.Name = "chkIsWithOutBlackList"
        Me.chkIsWithOutBlackList.Size = New System.Drawing.Size(146, 17)
        Me.chkIsWithOutBlackList.TabIndex = 71
        Me.chkIsWithOutBlackList.Text = "عدم پردازش مردد و حذفي"
        Me.chkIsWithOutBlackList.UseVisualStyleBackColor = True
        '
        'chkIsWhitelistOnly
        '
        Me.chkIsWhitelistOnly.AutoSize = True
        Me.chkIsWhitelistOnly.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsWhitelistOnly.Location = New System.Drawing.Point(162, 43)
        Me.chkIsWhitelistOnly.Name = "chkIsWhitelistOnly"
        Me.chkIsWhitelistOnly.Size = New System.Drawing.Size(128, 17)
        Me.chkIsWhitelistOnly.TabIndex = 61
        Me.chkIsWhitelistOnly.Text = "شامل واژه هاي سفيد"
        Me.chkIsWhitelistOnly.UseVisualStyleBackColor = True
        '
        'chkIsOnlyKeywordProcessing
        '
        Me.chkIsOnlyKeywordProcessing.AutoSize = True
        Me.chkIsOnlyKeywordProcessing.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsOnlyKeywordProcessing.Location = New System.Drawing.Point(156, 75)
        Me.chkIsOnlyKeywordProcessing.Name = "chkIsOnlyKeywordProcessing"
        Me.chkIsOnlyKeywordProcessing.Size = New System.Drawing.Size(134, 17)
        Me.chkIsOnlyKeywordProcessing.TabIndex = 67
        Me.chkIsOnlyKeywordProcessing.Text = "فقط پردازش کليدواژه ها"
        Me.chkIsOnlyKeywordProcessing.UseVisualStyleBackColor = True
        '
        'chkIsNotShowTopicInFav
        '
        Me.chkIsNotShowTopicInFav.AutoSize = True
        Me.chkIsNotShowTopicInFav.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsNotShowTopicInFav.Location = New System.Drawing.Point(290, 63)
        Me.chkIsNotShowTopicInFav.Name = "chkIsNotShowTopicInFav"
        Me.chkIsNotShowTopicInFav.Size = New System.Drawing.Size(196, 17)
        Me.chkIsNotShowTopicInFav.TabIndex = 66
        Me.chkIsNotShowTopicInFav.Text = "عدم نمايش کدهاي موضوعي در سبد"
        Me.chkIsNotShowTopicInFav.UseVisualStyleBackColor = True
        '
        'chkIsCaption
        '
        Me.chkIsCaption.AutoSize = True
        Me.chkIsCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsCaption.Location = New System.Drawing.Point(357, 5)
        Me.chkIsCaption.Name = "chkIsCaption"
        Me.chkIsCaption.Size = New System.Drawing.Size(87, 18)
        Me.chkIsCaption.TabIndex = 65
        Me.chkIsCaption.Text = "عنوان مصوبه"
        Me.chkIsCaption.UseVisualStyleBackColor = True
        Me.chkIsCaption.Visible = False
        '
        'chkIsHighlightSearch
        '
        Me.chkIsHighlightSearch.AutoSize = True
        Me.chkIsHighlightSearch.Checked = True
        Me.chkIsHighlightSearch.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsHighlightSearch.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsHighlightSearch.Location = New System.Drawing.Point(289, 46)
        Me.chkIsHighlightSearch.Name = "chkIsHighlightSearch"
        Me.chkIsHighlightSearch.Size = New System.Drawing.Size(197, 17)
        Me.chkIsHighlightSearch.TabIndex = 64
        Me.chkIsHighlightSearch.Text = "هاي لايت کلمات جستجو شده در متن"
        Me.chkIsHighlightSearch.UseVisualStyleBackColor = True
        '
        'chkIsHighlightKeys
        '
        Me.chkIsHighlightKeys.AutoSize = True
        Me.chkIsHighlightKeys.Checked = True
        Me.chkIsHighlightKeys.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsHighlightKeys.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsHighlightKeys.Location = New System.Drawing.Point(330, 27)
        Me.chkIsHighlightKeys.Name = "chkIsHighlightKeys"
        Me.chkIsHighlightKeys.Size = New System.Drawing.Size(156, 17)
        Me.chkIsHighlightKeys.TabIndex = 63
        Me.chkIsHighlightKeys.Text = "هاي لايت کليدواژه ها در متن"
        Me.chkIsHighlightKeys.UseVisualStyleBackColor = True
        '
        'chkIsTopicNot
        '
        Me.chkIsTopicNot.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsTopicNot.AutoSize = True
        Me.chkIsTopicNot.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsTopicNot.Location = New System.Drawing.Point(1024, 62)
        Me.chkIsTopicNot.Name = "chkIsTopicNot"
        Me.chkIsTopicNot.Size = New System.Drawing.Size(111, 17)
        Me.chkIsTopicNot.TabIndex = 62
        Me.chkIsTopicNot.Text = "موضوع غيرانتخابي"
        Me.chkIsTopicNot.UseVisualStyleBackColor = True
        '
        'chkIsTopcCap4Content
        '
        Me.chkIsTopcCap4Content.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsTopcCap4Content.AutoSize = True
        Me.chkIsTopcCap4Content.Checked = True
        Me.chkIsTopcCap4Content.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsTopcCap4Content.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsTopcCap4Content.Location = New System.Drawing.Point(898, 62)
        Me.chkIsTopcCap4Content.Name = "chkIsTopcCap4Content"
        Me.chkIsTopcCap4Content.Size = New System.Drawing.Size(118, 17)
        Me.chkIsTopcCap4Content.TabIndex = 69
        Me.chkIsTopcCap4Content.Text = "تسري عنوان به متن"
        Me.chkIsTopcCap4Content.UseVisualStyleBackColor = True
        '
        'chkIsTopic
        '
        Me.chkIsTopic.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsTopic.AutoSize = True
        Me.chkIsTopic.Checked = True
        Me.chkIsTopic.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsTopic.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsTopic.Location = New System.Drawing.Point(1147, 62)
        Me.chkIsTopic.Name = "chkIsTopic"
        Me.chkIsTopic.Size = New System.Drawing.Size(90, 17)
        Me.chkIsTopic.TabIndex = 60
        Me.chkIsTopic.Text = "انتخاب موضوع"
        Me.chkIsTopic.UseVisualStyleBackColor = True
        '
        'dgv1
        '
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dgv1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle8
        Me.dgv1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.F_CMBaseTableID_SectionStatus, Me.RULENO, Me.TextOrder, Me.StateNo, Me.colId, Me.collawid, Me.collawsecid, Me.coltitle, Me.colapprovaldate, Me.apcaption, Me.coltopiccap, Me.colhierarchy, Me.colbody, Me.collwstatusid})
        Me.dgv1.ContextMenuStrip = Me.cntMenu1
        Me.dgv1.Location = New System.Drawing.Point(293, 84)
        Me.dgv1.Name = "dgv1"
        Me.dgv1.Size = New System.Drawing.Size(949, 231)
        Me.dgv1.TabIndex = 56
        '
        'F_CMBaseTableID_SectionStatus
        '
        Me.F_CMBaseTableID_SectionStatus.DataPropertyName = "F_CMBaseTableID_SectionStatus"
        Me.F_CMBaseTableID_SectionStatus.HeaderText = "F_CMBaseTableID_SectionStatus"
        Me.F_CMBaseTableID_SectionStatus.Name = "F_CMBaseTableID_SectionStatus"
        Me.F_CMBaseTableID_SectionStatus.Visible = False
        '
        'RULENO
        '
        Me.RULENO.DataPropertyName = "RULENO"
        Me.RULENO.HeaderText = "RULENO"
        Me.RULENO.Name = "RULENO"
        Me.RULENO.Visible = False
        '
        'TextOrder
        '
        Me.TextOrder.DataPropertyName = "TextOrder"
        Me.TextOrder.HeaderText = "TextOrder"
        Me.TextOrder.Name = "TextOrder"
        Me.TextOrder.Visible = False
        '
        'StateNo
        '
        Me.StateNo.DataPropertyName = "StateNo"
        Me.StateNo.HeaderText = "StateNo"
        Me.StateNo.Name = "StateNo"
        Me.StateNo.Visible = False
        '
        'colId
        '
        Me.colId.DataPropertyName = "lawno"
        Me.colId.HeaderText = "شناسه"
        Me.colId.Name = "colId"
        Me.colId.Width = 55
        '
        'collawid
        '
        Me.collawid.DataPropertyName = "id"
        Me.collawid.HeaderText = "شناسه مصوبه"
        Me.collawid.Name = "collawid"
        Me.collawid.Visible = False
        '
        'collawsecid
        '
        Me.collawsecid.DataPropertyName = "lwsecid"
        Me.collawsecid.HeaderText = "شناسه ساختار مصوبه"
        Me.collawsecid.Name = "collawsecid"
        Me.collawsecid.Visible = False
        '
        'coltitle
        '
        Me.coltitle.DataPropertyName = "caption"
        Me.coltitle.HeaderText = "عنوان مصوبه"
        Me.coltitle.Name = "coltitle"
        Me.coltitle.ReadOnly = True
        Me.coltitle.Width = 400
        '
        'colapprovaldate
        '
        Me.colapprovaldate.DataPropertyName = "APPROVEDATE"
        Me.colapprovaldate.HeaderText = "تاريخ تصويب"
        Me.colapprovaldate.Name = "colapprovaldate"
        Me.colapprovaldate.ReadOnly = True
        Me.colapprovaldate.Width = 80
        '
        'apcaption
        '
        Me.apcaption.DataPropertyName = "apcaption"
        Me.apcaption.HeaderText = "مرجع تصويب"
        Me.apcaption.Name = "apcaption"
        Me.apcaption.Width = 150
        '
        'coltopiccap
        '
        Me.coltopiccap.DataPropertyName = "topiccap"
        Me.coltopiccap.HeaderText = "موضوعات مرتبط"
        Me.coltopiccap.Name = "coltopiccap"
        Me.coltopiccap.ReadOnly = True
        Me.coltopiccap.Visible = False
        Me.coltopiccap.Width = 150
        '
        'colhierarchy
        '
        Me.colhierarchy.DataPropertyName = "hierarchy"
        Me.colhierarchy.HeaderText = "hierarchy"
        Me.colhierarchy.Name = "colhierarchy"
        Me.colhierarchy.Visible = False
        '
        'colbody
        '
        Me.colbody.DataPropertyName = "SectionText"
        Me.colbody.HeaderText = "متن "
        Me.colbody.Name = "colbody"
        Me.colbody.ReadOnly = True
        Me.colbody.Width = 500
        '
        'collwstatusid
        '
        Me.collwstatusid.DataPropertyName = "lwstatusid"
        Me.collwstatusid.HeaderText = "شناسه وضعيت"
        Me.collwstatusid.Name = "collwstatusid"
        Me.collwstatusid.Visible = False
        '
        'cntMenu1
        '
        Me.cntMenu1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cntMenu1_ChangePlan, Me.cntMenu1_AddFav, Me.cntMenu1_ChangeFav, Me.cntMenu1_Note, Me.cntMenu1_LawNoteList, Me.cntMenu1_viewFirstBodyComplete, Me.cntMenu1_viewBodyComplete, Me.cntMenu1_showBlackList, Me.cntMenu1_wordProc_Selected, Me.cntMenu1_WordProc_SelectedBody, Me.cntMenu1_WordProcAll, Me.cntMenu1_KeyWordProcAllLoad, Me.cntMenu1_Export2XML, Me.cntMenu1_RuleList})
        Me.cntMenu1.Name = "cntMenu1"
        Me.cntMenu1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cntMenu1.Size = New System.Drawing.Size(394, 312)
        '
        'cntMenu1_ChangePlan
        '
        Me.cntMenu1_ChangePlan.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cntMenu1_ChangePlan.Name = "cntMenu1_ChangePlan"
        Me.cntMenu1_ChangePlan.Size = New System.Drawing.Size(393, 22)
        Me.cntMenu1_ChangePlan.Text = "مديريت پلان موضوعي - کد اصلي"
        '
        'cntMenu1_AddFav
        '
        Me.cntMenu1_AddFav.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cntMenu1_AddFav.Name = "cntMenu1_AddFav"
        Me.cntMenu1_AddFav.Size = New System.Drawing.Size(393, 22)
        Me.cntMenu1_AddFav.Text = "اضافه به سبد"
        '
        'cntMenu1_ChangeFav
        '
        Me.cntMenu1_ChangeFav.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cntMenu1_ChangeFav.Name = "cntMenu1_ChangeFav"
        Me.cntMenu1_ChangeFav.Size = New System.Drawing.Size(393, 22)
        Me.cntMenu1_ChangeFav.Text = "تغيير سبد"
        '
        'cntMenu1_Note
        '
        Me.cntMenu1_Note.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cntMenu1_Note.Name = "cntMenu1_Note"
        Me.cntMenu1_Note.Size = New System.Drawing.Size(393, 22)
        Me.cntMenu1_Note.Text = "ثبت يادداشت"
        '
        'cntMenu1_LawNoteList
        '
        Me.cntMenu1_LawNoteList.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cntMenu1_LawNoteList.Name = "cntMenu1_LawNoteList"
        Me.cntMenu1_LawNoteList.Size = New System.Drawing.Size(393, 22)
        Me.cntMenu1_LawNoteList.Text = "ليست يادداشت هاي مصوبه"
        '
        'cntMenu1_viewFirstBodyComplete
        '
        Me.cntMenu1_viewFirstBodyComplete.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cntMenu1_viewFirstBodyComplete.Name = "cntMenu1_viewFirstBodyComplete"
        Me.cntMenu1_viewFirstBodyComplete.Size = New System.Drawing.Size(393, 22)
        Me.cntMenu1_viewFirstBodyComplete.Text = "مشاهده متن کامل مصوبه- متن اوليه"
        '
        'cntMenu1_viewBodyComplete
        '
        Me.cntMenu1_viewBodyComplete.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cntMenu1_viewBodyComplete.Name = "cntMenu1_viewBodyComplete"
        Me.cntMenu1_viewBodyComplete.Size = New System.Drawing.Size(393, 22)
        Me.cntMenu1_viewBodyComplete.Text = "مشاهده متن کامل مصوبه- آخرين متن"
        '
        'cntMenu1_showBlackList
        '
        Me.cntMenu1_showBlackList.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cntMenu1_showBlackList.Name = "cntMenu1_showBlackList"
        Me.cntMenu1_showBlackList.Size = New System.Drawing.Size(393, 22)
        Me.cntMenu1_showBlackList.Text = "نمايش ليست سياه واژه ها"
        '
        'cntMenu1_wordProc_Selected
        '
        Me.cntMenu1_wordProc_Selected.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cntMenu1_wordProc_Selected.Name = "cntMenu1_wordProc_Selected"
        Me.cntMenu1_wordProc_Selected.Size = New System.Drawing.Size(393, 22)
        Me.cntMenu1_wordProc_Selected.Text = "واژه نگاري آيتم انتخاب شده از ليست"
        '
        'cntMenu1_WordProc_SelectedBody
        '
        Me.cntMenu1_WordProc_SelectedBody.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cntMenu1_WordProc_SelectedBody.Name = "cntMenu1_WordProc_SelectedBody"
        Me.cntMenu1_WordProc_SelectedBody.Size = New System.Drawing.Size(393, 22)
        Me.cntMenu1_WordProc_SelectedBody.Text = "واژه نگاري متن کامل آيتم انتخاب شده از ليست"
        '
        'cntMenu1_WordProcAll
        '
        Me.cntMenu1_WordProcAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cntMenu1_WordProcAll.Name = "cntMenu1_WordProcAll"
        Me.cntMenu1_WordProcAll.Size = New System.Drawing.Size(393, 22)
        Me.cntMenu1_WordProcAll.Text = "واژه نگاري تمام آيتم هاي نمايش داده شده - نتايج جستجو"
        '
        'cntMenu1_KeyWordProcAllLoad
        '
        Me.cntMenu1_KeyWordProcAllLoad.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cntMenu1_KeyWordProcAllLoad.Name = "cntMenu1_KeyWordProcAllLoad"
        Me.cntMenu1_KeyWordProcAllLoad.Size = New System.Drawing.Size(393, 22)
        Me.cntMenu1_KeyWordProcAllLoad.Text = "بارگذاري کليدواژه هاي پردازش شده"
        '
        'cntMenu1_Export2XML
        '
        Me.cntMenu1_Export2XML.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cntMenu1_Export2XML.Name = "cntMenu1_Export2XML"
        Me.cntMenu1_Export2XML.Size = New System.Drawing.Size(393, 22)
        Me.cntMenu1_Export2XML.Text = "ايجاذ فايل XML براي استفاده در اکسل"
        '
        'btnView
        '
        Me.btnView.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnView.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnView.Location = New System.Drawing.Point(4, 4)
        Me.btnView.Name = "btnView"
        Me.btnView.Size = New System.Drawing.Size(85, 30)
        Me.btnView.TabIndex = 55
        Me.btnView.Text = "نمايش کامل"
        Me.btnView.UseVisualStyleBackColor = False
        '
        'chkIsWordComplete
        '
        Me.chkIsWordComplete.AutoSize = True
        Me.chkIsWordComplete.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsWordComplete.Location = New System.Drawing.Point(444, 5)
        Me.chkIsWordComplete.Name = "chkIsWordComplete"
        Me.chkIsWordComplete.Size = New System.Drawing.Size(79, 18)
        Me.chkIsWordComplete.TabIndex = 68
        Me.chkIsWordComplete.Text = "عين عبارت"
        Me.chkIsWordComplete.UseVisualStyleBackColor = True
        Me.chkIsWordComplete.Visible = False
        '
        'wb1
        '
        Me.wb1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.wb1.Location = New System.Drawing.Point(293, 317)
        Me.wb1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wb1.Name = "wb1"
        Me.wb1.Size = New System.Drawing.Size(948, 318)
        Me.wb1.TabIndex = 59
        '
        'txtSearch
        '
        Me.txtSearch.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSearch.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtSearch.Location = New System.Drawing.Point(640, 1)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(540, 21)
        Me.txtSearch.TabIndex = 58
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label1.Location = New System.Drawing.Point(1186, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 14)
        Me.Label1.TabIndex = 57
        Me.Label1.Text = "جستجو"
        '
        'chkIsFirstMatn
        '
        Me.chkIsFirstMatn.AutoSize = True
        Me.chkIsFirstMatn.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsFirstMatn.Location = New System.Drawing.Point(529, 62)
        Me.chkIsFirstMatn.Name = "chkIsFirstMatn"
        Me.chkIsFirstMatn.Size = New System.Drawing.Size(71, 18)
        Me.chkIsFirstMatn.TabIndex = 68
        Me.chkIsFirstMatn.Text = "متن اوليه"
        Me.chkIsFirstMatn.UseVisualStyleBackColor = True
        Me.chkIsFirstMatn.Visible = False
        '
        'frmNORVEVIAKeywordCycleManager
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1243, 635)
        Me.Controls.Add(Me.chkIsSection)
        Me.Controls.Add(Me.dgvWord)
        Me.Controls.Add(Me.chkIsAND)
        Me.Controls.Add(Me.cmbPlan)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btnSearchLawOfPlan)
        Me.Controls.Add(Me.btnKeyword)
        Me.Controls.Add(Me.grpSearchIn)
        Me.Controls.Add(Me.btnClearDGV1Filter)
        Me.Controls.Add(Me.chkIsWithOutBlackList)
        Me.Controls.Add(Me.chkIsWhitelistOnly)
        Me.Controls.Add(Me.chkIsOnlyKeywordProcessing)
        Me.Controls.Add(Me.chkIsNotShowTopicInFav)
        Me.Controls.Add(Me.chkIsCaption)
        Me.Controls.Add(Me.chkIsHighlightSearch)
        Me.Controls.Add(Me.chkIsHighlightKeys)
        Me.Controls.Add(Me.chkIsTopicNot)
        Me.Controls.Add(Me.chkIsTopcCap4Content)
        Me.Controls.Add(Me.chkIsTopic)
        Me.Controls.Add(Me.dgv1)
        Me.Controls.Add(Me.chkIsFirstMatn)
        Me.Controls.Add(Me.btnView)
        Me.Controls.Add(Me.chkIsWordComplete)
        Me.Controls.Add(Me.wb1)
        Me.Controls.Add(Me.txtSearch)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "frmNORVEVIAKeywordCycleManager"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Text = "چرخه مديريت واژگان کدهاي موضوعي"
        CType(Me.dgvWord, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cntMNUKey.ResumeLayout(False)
        Me.grpSearchIn.ResumeLayout(False)
        Me.grpSearchIn.PerformLayout()
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cntMenu1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
