Partial Class frmApprovalsPlaning
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.chkIsAND = New System.Windows.Forms.CheckBox()
        Me.chkIsSection = New System.Windows.Forms.CheckBox()
        Me.chkIsCaption = New System.Windows.Forms.CheckBox()
        Me.chkIsWordComplete = New System.Windows.Forms.CheckBox()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dgv1 = New System.Windows.Forms.DataGridView()
        Me.F_CMBaseTableID_SectionStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colradif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFavCap = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RULENO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TextOrder = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StateNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.collawid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.collawsecid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.coltitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colsno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colapprovaldate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.apcaption = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.coltopiccap = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colbody = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.collwstatusid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cola = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmnu1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmnu1_plan = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnu1_fav = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnu1_Tanghih = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnu1_LawCodofication = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnu1_ApprovedRelatedCondid = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnu1_LawAllNaskh = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnu1_sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnu1_ApprovedRelationList = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnu1_ApprovedRelationListEffective = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnu1_sep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnu1_delLaw = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnu1_editLaeSpec = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnu1_editLawFirstContent = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnu1_editLawContentHistory = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnu1_editLawStructure = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnu1_sep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnu1_showLawTextRaw = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.cmnuSearchOptions = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmnuSearchOptions_AllAbleWords = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuSearchOptions_WordMeans = New System.Windows.Forms.ToolStripMenuItem()
        Me.wb1 = New System.Windows.Forms.WebBrowser()
        Me.btnPlanPrimary = New System.Windows.Forms.Button()
        Me.btnUpdateInternet = New System.Windows.Forms.Button()
        Me.txtDateF = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtDateTo = New System.Windows.Forms.TextBox()
        Me.btnAddNote = New System.Windows.Forms.Button()
        Me.btnEditSec = New System.Windows.Forms.Button()
        Me.chkNotPlanShowOnly = New System.Windows.Forms.CheckBox()
        Me.chkSearchInNotPlans = New System.Windows.Forms.CheckBox()
        Me.chkPlanShowOnly = New System.Windows.Forms.CheckBox()
        Me.chkSearchInPlans = New System.Windows.Forms.CheckBox()
        Me.btnPlanSecondary = New System.Windows.Forms.Button()
        Me.btnSelectSec = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtLawNo = New System.Windows.Forms.TextBox()
        Me.chkIsShowMatnAfterClick = New System.Windows.Forms.CheckBox()
        Me.chkIsLaw = New System.Windows.Forms.CheckBox()
        Me.chkIsRegulation = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbPlan = New System.Windows.Forms.ComboBox()
        Me.groupAction = New System.Windows.Forms.GroupBox()
        Me.chkIsTopicNahad = New System.Windows.Forms.CheckBox()
        Me.rdoLastContent = New System.Windows.Forms.RadioButton()
        Me.rdoFirstContent = New System.Windows.Forms.RadioButton()
        Me.btnNaskh = New System.Windows.Forms.Button()
        Me.chkIsPlanShow = New System.Windows.Forms.CheckBox()
        Me.chkIsNote = New System.Windows.Forms.CheckBox()
        Me.grpSearchFilter = New System.Windows.Forms.GroupBox()
        Me.chkIsCongress = New System.Windows.Forms.CheckBox()
        Me.cmbUser = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.chkIsOpinions = New System.Windows.Forms.CheckBox()
        Me.btnSearchApprovedRelated = New System.Windows.Forms.Button()
        Me.btnSearchLawOfPlan = New System.Windows.Forms.Button()
        Me.splMain = New System.Windows.Forms.SplitContainer()
        Me.splTop = New System.Windows.Forms.SplitContainer()
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmnu1.SuspendLayout()
        Me.cmnuSearchOptions.SuspendLayout()
        Me.groupAction.SuspendLayout()
        Me.grpSearchFilter.SuspendLayout()
        CType(Me.splMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splMain.Panel1.SuspendLayout()
        Me.splMain.Panel2.SuspendLayout()
        Me.splMain.SuspendLayout()
        CType(Me.splTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splTop.Panel1.SuspendLayout()
        Me.splTop.Panel2.SuspendLayout()
        Me.splTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkIsAND
        '
        Me.chkIsAND.AutoSize = True
        Me.chkIsAND.Checked = True
        Me.chkIsAND.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsAND.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsAND.Location = New System.Drawing.Point(84, 22)
        Me.chkIsAND.Name = "chkIsAND"
        Me.chkIsAND.Size = New System.Drawing.Size(47, 17)
        Me.chkIsAND.TabIndex = 28
        Me.chkIsAND.Text = "AND"
        Me.chkIsAND.UseVisualStyleBackColor = True
        '
        'chkIsSection
        '
        Me.chkIsSection.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsSection.AutoSize = True
        Me.chkIsSection.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsSection.Location = New System.Drawing.Point(78, 70)
        Me.chkIsSection.Name = "chkIsSection"
        Me.chkIsSection.Size = New System.Drawing.Size(76, 17)
        Me.chkIsSection.TabIndex = 26
        Me.chkIsSection.Text = "متن مصوبه"
        Me.chkIsSection.UseVisualStyleBackColor = True
        Me.chkIsSection.Visible = False
        '
        'chkIsCaption
        '
        Me.chkIsCaption.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsCaption.AutoSize = True
        Me.chkIsCaption.Checked = True
        Me.chkIsCaption.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsCaption.Location = New System.Drawing.Point(154, 70)
        Me.chkIsCaption.Name = "chkIsCaption"
        Me.chkIsCaption.Size = New System.Drawing.Size(84, 17)
        Me.chkIsCaption.TabIndex = 27
        Me.chkIsCaption.Text = "عنوان مصوبه"
        Me.chkIsCaption.UseVisualStyleBackColor = True
        Me.chkIsCaption.Visible = False
        '
        'chkIsWordComplete
        '
        Me.chkIsWordComplete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsWordComplete.AutoSize = True
        Me.chkIsWordComplete.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsWordComplete.Location = New System.Drawing.Point(3, 70)
        Me.chkIsWordComplete.Name = "chkIsWordComplete"
        Me.chkIsWordComplete.Size = New System.Drawing.Size(75, 17)
        Me.chkIsWordComplete.TabIndex = 22
        Me.chkIsWordComplete.Text = "عين عبارت"
        Me.chkIsWordComplete.UseVisualStyleBackColor = True
        Me.chkIsWordComplete.Visible = False
        '
        'txtSearch
        '
        Me.txtSearch.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSearch.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtSearch.Location = New System.Drawing.Point(135, 19)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(320, 21)
        Me.txtSearch.TabIndex = 20
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label1.Location = New System.Drawing.Point(461, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 14)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "جستجو"
        '
        'dgv1
        '
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgv1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.F_CMBaseTableID_SectionStatus, Me.colradif, Me.colFavCap, Me.RULENO, Me.TextOrder, Me.StateNo, Me.colId, Me.collawid, Me.collawsecid, Me.coltitle, Me.colsno, Me.colapprovaldate, Me.apcaption, Me.coltopiccap, Me.colbody, Me.collwstatusid, Me.cola})
        Me.dgv1.ContextMenuStrip = Me.cmnu1
        Me.dgv1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgv1.Location = New System.Drawing.Point(0, 0)
        Me.dgv1.MultiSelect = False
        Me.dgv1.Name = "dgv1"
        Me.dgv1.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.dgv1.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv1.RowTemplate.Height = 30
        Me.dgv1.Size = New System.Drawing.Size(991, 496)
        Me.dgv1.TabIndex = 18
        '
        'F_CMBaseTableID_SectionStatus
        '
        Me.F_CMBaseTableID_SectionStatus.DataPropertyName = "F_CMBaseTableID_SectionStatus"
        Me.F_CMBaseTableID_SectionStatus.HeaderText = "F_CMBaseTableID_SectionStatus"
        Me.F_CMBaseTableID_SectionStatus.Name = "F_CMBaseTableID_SectionStatus"
        Me.F_CMBaseTableID_SectionStatus.Visible = False
        '
        'colradif
        '
        Me.colradif.DataPropertyName = "rn"
        Me.colradif.HeaderText = "رديف"
        Me.colradif.Name = "colradif"
        Me.colradif.Width = 70
        '
        'colFavCap
        '
        Me.colFavCap.DataPropertyName = "favCap"
        Me.colFavCap.HeaderText = "سبد"
        Me.colFavCap.Name = "colFavCap"
        Me.colFavCap.ReadOnly = True
        Me.colFavCap.Visible = False
        Me.colFavCap.Width = 150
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
        Me.coltitle.Width = 850
        '
        'colsno
        '
        Me.colsno.DataPropertyName = "sno"
        Me.colsno.HeaderText = "ش شناسنامه جديد"
        Me.colsno.Name = "colsno"
        Me.colsno.Width = 120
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
        'colbody
        '
        Me.colbody.DataPropertyName = "SectionText"
        Me.colbody.HeaderText = "متن "
        Me.colbody.Name = "colbody"
        Me.colbody.ReadOnly = True
        Me.colbody.Visible = False
        Me.colbody.Width = 500
        '
        'collwstatusid
        '
        Me.collwstatusid.DataPropertyName = "lwstatusid"
        Me.collwstatusid.HeaderText = "شناسه وضعيت"
        Me.collwstatusid.Name = "collwstatusid"
        Me.collwstatusid.Visible = False
        '
        'cola
        '
        Me.cola.DataPropertyName = "a"
        Me.cola.HeaderText = "approverId"
        Me.cola.Name = "cola"
        Me.cola.Visible = False
        '
        'cmnu1
        '
        Me.cmnu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnu1_plan, Me.cmnu1_fav, Me.cmnu1_Tanghih, Me.cmnu1_LawCodofication, Me.cmnu1_ApprovedRelatedCondid, Me.cmnu1_LawAllNaskh, Me.cmnu1_sep1, Me.cmnu1_ApprovedRelationList, Me.cmnu1_ApprovedRelationListEffective, Me.cmnu1_sep2, Me.cmnu1_delLaw, Me.cmnu1_editLaeSpec, Me.cmnu1_editLawFirstContent, Me.cmnu1_editLawContentHistory, Me.cmnu1_editLawStructure, Me.cmnu1_sep3, Me.cmnu1_showLawTextRaw})
        Me.cmnu1.Name = "cmnu1"
        Me.cmnu1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cmnu1.Size = New System.Drawing.Size(412, 352)
        '
        'cmnu1_plan
        '
        Me.cmnu1_plan.Name = "cmnu1_plan"
        Me.cmnu1_plan.Size = New System.Drawing.Size(411, 22)
        Me.cmnu1_plan.Text = "ساختار موضوعي"
        '
        'cmnu1_fav
        '
        Me.cmnu1_fav.Name = "cmnu1_fav"
        Me.cmnu1_fav.Size = New System.Drawing.Size(411, 22)
        Me.cmnu1_fav.Text = "سبد کاربر"
        '
        'cmnu1_Tanghih
        '
        Me.cmnu1_Tanghih.Name = "cmnu1_Tanghih"
        Me.cmnu1_Tanghih.Size = New System.Drawing.Size(411, 22)
        Me.cmnu1_Tanghih.Text = "تنقيح هوشمند"
        '
        'cmnu1_LawCodofication
        '
        Me.cmnu1_LawCodofication.Name = "cmnu1_LawCodofication"
        Me.cmnu1_LawCodofication.Size = New System.Drawing.Size(411, 22)
        Me.cmnu1_LawCodofication.Text = "مشاهده فرم کديفيکاسيون"
        '
        'cmnu1_ApprovedRelatedCondid
        '
        Me.cmnu1_ApprovedRelatedCondid.Name = "cmnu1_ApprovedRelatedCondid"
        Me.cmnu1_ApprovedRelatedCondid.Size = New System.Drawing.Size(411, 22)
        Me.cmnu1_ApprovedRelatedCondid.Text = "مصوبات مرتبط پيشنهادي"
        '
        'cmnu1_LawAllNaskh
        '
        Me.cmnu1_LawAllNaskh.Name = "cmnu1_LawAllNaskh"
        Me.cmnu1_LawAllNaskh.Size = New System.Drawing.Size(411, 22)
        Me.cmnu1_LawAllNaskh.Text = "فهرست عمليات تنقيحي(نسخ : اصلاح، نسخ صريح، ضمني و ...) مصوبه"
        '
        'cmnu1_sep1
        '
        Me.cmnu1_sep1.Name = "cmnu1_sep1"
        Me.cmnu1_sep1.Size = New System.Drawing.Size(408, 6)
        '
        'cmnu1_ApprovedRelationList
        '
        Me.cmnu1_ApprovedRelationList.Name = "cmnu1_ApprovedRelationList"
        Me.cmnu1_ApprovedRelationList.Size = New System.Drawing.Size(411, 22)
        Me.cmnu1_ApprovedRelationList.Text = "لیست مصوبات مرتبط (ناسخ-اصلاح کننده-تفسیر و ....)"
        '
        'cmnu1_ApprovedRelationListEffective
        '
        Me.cmnu1_ApprovedRelationListEffective.Name = "cmnu1_ApprovedRelationListEffective"
        Me.cmnu1_ApprovedRelationListEffective.Size = New System.Drawing.Size(411, 22)
        Me.cmnu1_ApprovedRelationListEffective.Text = "لیست مصوبات مرتبط اثرپذير از اين مصوبه"
        '
        'cmnu1_sep2
        '
        Me.cmnu1_sep2.Name = "cmnu1_sep2"
        Me.cmnu1_sep2.Size = New System.Drawing.Size(408, 6)
        '
        'cmnu1_delLaw
        '
        Me.cmnu1_delLaw.Name = "cmnu1_delLaw"
        Me.cmnu1_delLaw.Size = New System.Drawing.Size(411, 22)
        Me.cmnu1_delLaw.Text = "حذف مصوبه"
        '
        'cmnu1_editLaeSpec
        '
        Me.cmnu1_editLaeSpec.Name = "cmnu1_editLaeSpec"
        Me.cmnu1_editLaeSpec.Size = New System.Drawing.Size(411, 22)
        Me.cmnu1_editLaeSpec.Text = "اصلاح شناسنامه"
        '
        'cmnu1_editLawFirstContent
        '
        Me.cmnu1_editLawFirstContent.Name = "cmnu1_editLawFirstContent"
        Me.cmnu1_editLawFirstContent.Size = New System.Drawing.Size(411, 22)
        Me.cmnu1_editLawFirstContent.Text = "اصلاح متن اوليه"
        '
        'cmnu1_editLawContentHistory
        '
        Me.cmnu1_editLawContentHistory.Name = "cmnu1_editLawContentHistory"
        Me.cmnu1_editLawContentHistory.Size = New System.Drawing.Size(411, 22)
        Me.cmnu1_editLawContentHistory.Text = "درج مصوبه جديد"
        '
        'cmnu1_editLawStructure
        '
        Me.cmnu1_editLawStructure.Name = "cmnu1_editLawStructure"
        Me.cmnu1_editLawStructure.Size = New System.Drawing.Size(411, 22)
        Me.cmnu1_editLawStructure.Text = "اصلاح ساختاربندي"
        '
        'cmnu1_sep3
        '
        Me.cmnu1_sep3.Name = "cmnu1_sep3"
        Me.cmnu1_sep3.Size = New System.Drawing.Size(408, 6)
        '
        'cmnu1_showLawTextRaw
        '
        Me.cmnu1_showLawTextRaw.Name = "cmnu1_showLawTextRaw"
        Me.cmnu1_showLawTextRaw.Size = New System.Drawing.Size(411, 22)
        Me.cmnu1_showLawTextRaw.Text = "نمايش متن اوليه يکپارچه"
        '
        'btnSearch
        '
        Me.btnSearch.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnSearch.ContextMenuStrip = Me.cmnuSearchOptions
        Me.btnSearch.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnSearch.Location = New System.Drawing.Point(6, 20)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(81, 24)
        Me.btnSearch.TabIndex = 17
        Me.btnSearch.Text = "جستجو"
        Me.btnSearch.UseVisualStyleBackColor = False
        '
        'cmnuSearchOptions
        '
        Me.cmnuSearchOptions.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnuSearchOptions_AllAbleWords, Me.cmnuSearchOptions_WordMeans})
        Me.cmnuSearchOptions.Name = "cmnuSearchOptions"
        Me.cmnuSearchOptions.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cmnuSearchOptions.Size = New System.Drawing.Size(299, 48)
        '
        'cmnuSearchOptions_AllAbleWords
        '
        Me.cmnuSearchOptions_AllAbleWords.CheckOnClick = True
        Me.cmnuSearchOptions_AllAbleWords.Name = "cmnuSearchOptions_AllAbleWords"
        Me.cmnuSearchOptions_AllAbleWords.Size = New System.Drawing.Size(298, 22)
        Me.cmnuSearchOptions_AllAbleWords.Text = "فعالسازي جستجو در حالت دايره لغات حداکثري "
        '
        'cmnuSearchOptions_WordMeans
        '
        Me.cmnuSearchOptions_WordMeans.CheckOnClick = True
        Me.cmnuSearchOptions_WordMeans.Name = "cmnuSearchOptions_WordMeans"
        Me.cmnuSearchOptions_WordMeans.Size = New System.Drawing.Size(298, 22)
        Me.cmnuSearchOptions_WordMeans.Text = "فعالسازي مترادف ها و هم معني ها"
        '
        'wb1
        '
        Me.wb1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.wb1.Location = New System.Drawing.Point(0, 0)
        Me.wb1.MinimumSize = New System.Drawing.Size(20, 18)
        Me.wb1.Name = "wb1"
        Me.wb1.Size = New System.Drawing.Size(150, 46)
        Me.wb1.TabIndex = 33
        '
        'btnPlanPrimary
        '
        Me.btnPlanPrimary.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnPlanPrimary.Location = New System.Drawing.Point(174, 83)
        Me.btnPlanPrimary.Name = "btnPlanPrimary"
        Me.btnPlanPrimary.Size = New System.Drawing.Size(106, 27)
        Me.btnPlanPrimary.TabIndex = 34
        Me.btnPlanPrimary.Text = "اختصاص کد اصلي"
        Me.btnPlanPrimary.UseVisualStyleBackColor = False
        '
        'btnUpdateInternet
        '
        Me.btnUpdateInternet.Location = New System.Drawing.Point(214, 21)
        Me.btnUpdateInternet.Name = "btnUpdateInternet"
        Me.btnUpdateInternet.Size = New System.Drawing.Size(61, 22)
        Me.btnUpdateInternet.TabIndex = 35
        Me.btnUpdateInternet.Text = "ارسال به سرور مرکزي و دريافت تغييرات"
        Me.btnUpdateInternet.UseVisualStyleBackColor = True
        Me.btnUpdateInternet.Visible = False
        '
        'txtDateF
        '
        Me.txtDateF.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDateF.Location = New System.Drawing.Point(95, 44)
        Me.txtDateF.Name = "txtDateF"
        Me.txtDateF.Size = New System.Drawing.Size(74, 22)
        Me.txtDateF.TabIndex = 36
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label2.Location = New System.Drawing.Point(169, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 11)
        Me.Label2.TabIndex = 37
        Me.Label2.Text = "تاريخ تصويب از"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(81, 47)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(14, 14)
        Me.Label3.TabIndex = 38
        Me.Label3.Text = "تا"
        '
        'txtDateTo
        '
        Me.txtDateTo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDateTo.Location = New System.Drawing.Point(8, 44)
        Me.txtDateTo.Name = "txtDateTo"
        Me.txtDateTo.Size = New System.Drawing.Size(74, 22)
        Me.txtDateTo.TabIndex = 36
        '
        'btnAddNote
        '
        Me.btnAddNote.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAddNote.Location = New System.Drawing.Point(348, 83)
        Me.btnAddNote.Name = "btnAddNote"
        Me.btnAddNote.Size = New System.Drawing.Size(60, 27)
        Me.btnAddNote.TabIndex = 39
        Me.btnAddNote.Text = "يادداشت"
        Me.btnAddNote.UseVisualStyleBackColor = False
        '
        'btnEditSec
        '
        Me.btnEditSec.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnEditSec.Location = New System.Drawing.Point(280, 83)
        Me.btnEditSec.Name = "btnEditSec"
        Me.btnEditSec.Size = New System.Drawing.Size(68, 27)
        Me.btnEditSec.TabIndex = 39
        Me.btnEditSec.Text = "ويرايش بند"
        Me.btnEditSec.UseVisualStyleBackColor = False
        '
        'chkNotPlanShowOnly
        '
        Me.chkNotPlanShowOnly.AutoSize = True
        Me.chkNotPlanShowOnly.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkNotPlanShowOnly.Location = New System.Drawing.Point(11, 40)
        Me.chkNotPlanShowOnly.Name = "chkNotPlanShowOnly"
        Me.chkNotPlanShowOnly.Size = New System.Drawing.Size(201, 17)
        Me.chkNotPlanShowOnly.TabIndex = 22
        Me.chkNotPlanShowOnly.Text = "نمايش بند هاي فاقد پلن در متن مصوبه"
        Me.chkNotPlanShowOnly.UseVisualStyleBackColor = True
        '
        'chkSearchInNotPlans
        '
        Me.chkSearchInNotPlans.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkSearchInNotPlans.AutoSize = True
        Me.chkSearchInNotPlans.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkSearchInNotPlans.Location = New System.Drawing.Point(362, 71)
        Me.chkSearchInNotPlans.Name = "chkSearchInNotPlans"
        Me.chkSearchInNotPlans.Size = New System.Drawing.Size(145, 17)
        Me.chkSearchInNotPlans.TabIndex = 22
        Me.chkSearchInNotPlans.Text = "مصوبات داراي بند فاقد پلن"
        Me.chkSearchInNotPlans.UseVisualStyleBackColor = True
        '
        'chkPlanShowOnly
        '
        Me.chkPlanShowOnly.AutoSize = True
        Me.chkPlanShowOnly.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkPlanShowOnly.Location = New System.Drawing.Point(5, 22)
        Me.chkPlanShowOnly.Name = "chkPlanShowOnly"
        Me.chkPlanShowOnly.Size = New System.Drawing.Size(207, 17)
        Me.chkPlanShowOnly.TabIndex = 22
        Me.chkPlanShowOnly.Text = "نمايش بند هاي داراي پلن در متن مصوبه"
        Me.chkPlanShowOnly.UseVisualStyleBackColor = True
        '
        'chkSearchInPlans
        '
        Me.chkSearchInPlans.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkSearchInPlans.AutoSize = True
        Me.chkSearchInPlans.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkSearchInPlans.Location = New System.Drawing.Point(250, 71)
        Me.chkSearchInPlans.Name = "chkSearchInPlans"
        Me.chkSearchInPlans.Size = New System.Drawing.Size(107, 17)
        Me.chkSearchInPlans.TabIndex = 22
        Me.chkSearchInPlans.Text = "مصوبات داراي پلن"
        Me.chkSearchInPlans.UseVisualStyleBackColor = True
        '
        'btnPlanSecondary
        '
        Me.btnPlanSecondary.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnPlanSecondary.Location = New System.Drawing.Point(67, 83)
        Me.btnPlanSecondary.Name = "btnPlanSecondary"
        Me.btnPlanSecondary.Size = New System.Drawing.Size(107, 27)
        Me.btnPlanSecondary.TabIndex = 34
        Me.btnPlanSecondary.Text = "اختصاص کد فرعي"
        Me.btnPlanSecondary.UseVisualStyleBackColor = False
        '
        'btnSelectSec
        '
        Me.btnSelectSec.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnSelectSec.Location = New System.Drawing.Point(2, 83)
        Me.btnSelectSec.Name = "btnSelectSec"
        Me.btnSelectSec.Size = New System.Drawing.Size(65, 27)
        Me.btnSelectSec.TabIndex = 39
        Me.btnSelectSec.Text = "انتخاب بند"
        Me.btnSelectSec.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label4.Location = New System.Drawing.Point(455, 49)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(57, 11)
        Me.Label4.TabIndex = 51
        Me.Label4.Text = "شماره مصوبه"
        '
        'txtLawNo
        '
        Me.txtLawNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLawNo.Location = New System.Drawing.Point(388, 45)
        Me.txtLawNo.Name = "txtLawNo"
        Me.txtLawNo.Size = New System.Drawing.Size(66, 22)
        Me.txtLawNo.TabIndex = 50
        '
        'chkIsShowMatnAfterClick
        '
        Me.chkIsShowMatnAfterClick.AutoSize = True
        Me.chkIsShowMatnAfterClick.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsShowMatnAfterClick.Location = New System.Drawing.Point(236, 43)
        Me.chkIsShowMatnAfterClick.Name = "chkIsShowMatnAfterClick"
        Me.chkIsShowMatnAfterClick.Size = New System.Drawing.Size(224, 17)
        Me.chkIsShowMatnAfterClick.TabIndex = 22
        Me.chkIsShowMatnAfterClick.Text = "نمايش متن مصوبه با کليک روي آن در ليست"
        Me.chkIsShowMatnAfterClick.UseVisualStyleBackColor = True
        '
        'chkIsLaw
        '
        Me.chkIsLaw.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsLaw.AutoSize = True
        Me.chkIsLaw.Checked = True
        Me.chkIsLaw.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsLaw.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsLaw.Location = New System.Drawing.Point(344, 41)
        Me.chkIsLaw.Name = "chkIsLaw"
        Me.chkIsLaw.Size = New System.Drawing.Size(44, 15)
        Me.chkIsLaw.TabIndex = 22
        Me.chkIsLaw.Text = "قانون"
        Me.chkIsLaw.UseVisualStyleBackColor = True
        '
        'chkIsRegulation
        '
        Me.chkIsRegulation.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsRegulation.AutoSize = True
        Me.chkIsRegulation.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsRegulation.Location = New System.Drawing.Point(342, 56)
        Me.chkIsRegulation.Name = "chkIsRegulation"
        Me.chkIsRegulation.Size = New System.Drawing.Size(45, 15)
        Me.chkIsRegulation.TabIndex = 22
        Me.chkIsRegulation.Text = "مقرره"
        Me.chkIsRegulation.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label5.Location = New System.Drawing.Point(859, 7)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(125, 14)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "پلان(کد موضوعي) فعال"
        '
        'cmbPlan
        '
        Me.cmbPlan.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbPlan.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbPlan.FormattingEnabled = True
        Me.cmbPlan.Location = New System.Drawing.Point(109, 4)
        Me.cmbPlan.Name = "cmbPlan"
        Me.cmbPlan.Size = New System.Drawing.Size(749, 22)
        Me.cmbPlan.TabIndex = 52
        '
        'groupAction
        '
        Me.groupAction.BackColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.groupAction.Controls.Add(Me.chkIsTopicNahad)
        Me.groupAction.Controls.Add(Me.rdoLastContent)
        Me.groupAction.Controls.Add(Me.rdoFirstContent)
        Me.groupAction.Controls.Add(Me.btnUpdateInternet)
        Me.groupAction.Controls.Add(Me.chkIsShowMatnAfterClick)
        Me.groupAction.Controls.Add(Me.btnEditSec)
        Me.groupAction.Controls.Add(Me.btnPlanPrimary)
        Me.groupAction.Controls.Add(Me.btnSelectSec)
        Me.groupAction.Controls.Add(Me.btnPlanSecondary)
        Me.groupAction.Controls.Add(Me.btnNaskh)
        Me.groupAction.Controls.Add(Me.btnAddNote)
        Me.groupAction.Controls.Add(Me.chkIsPlanShow)
        Me.groupAction.Controls.Add(Me.chkIsNote)
        Me.groupAction.Controls.Add(Me.chkNotPlanShowOnly)
        Me.groupAction.Controls.Add(Me.chkPlanShowOnly)
        Me.groupAction.Location = New System.Drawing.Point(4, 28)
        Me.groupAction.Name = "groupAction"
        Me.groupAction.Size = New System.Drawing.Size(465, 112)
        Me.groupAction.TabIndex = 53
        Me.groupAction.TabStop = False
        Me.groupAction.Text = "عمليات مرتبط با نتايج جستجو(ليست مصوبات)"
        '
        'chkIsTopicNahad
        '
        Me.chkIsTopicNahad.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsTopicNahad.AutoSize = True
        Me.chkIsTopicNahad.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsTopicNahad.Location = New System.Drawing.Point(253, 62)
        Me.chkIsTopicNahad.Name = "chkIsTopicNahad"
        Me.chkIsTopicNahad.Size = New System.Drawing.Size(162, 17)
        Me.chkIsTopicNahad.TabIndex = 41
        Me.chkIsTopicNahad.Text = "نمايش کدهاي موضوعي منابع"
        Me.chkIsTopicNahad.UseVisualStyleBackColor = True
        '
        'rdoLastContent
        '
        Me.rdoLastContent.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rdoLastContent.AutoSize = True
        Me.rdoLastContent.Location = New System.Drawing.Point(304, 23)
        Me.rdoLastContent.Name = "rdoLastContent"
        Me.rdoLastContent.Size = New System.Drawing.Size(77, 18)
        Me.rdoLastContent.TabIndex = 40
        Me.rdoLastContent.Text = "متن نهائي"
        Me.rdoLastContent.UseVisualStyleBackColor = True
        '
        'rdoFirstContent
        '
        Me.rdoFirstContent.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rdoFirstContent.AutoSize = True
        Me.rdoFirstContent.Checked = True
        Me.rdoFirstContent.Location = New System.Drawing.Point(388, 23)
        Me.rdoFirstContent.Name = "rdoFirstContent"
        Me.rdoFirstContent.Size = New System.Drawing.Size(70, 18)
        Me.rdoFirstContent.TabIndex = 40
        Me.rdoFirstContent.TabStop = True
        Me.rdoFirstContent.Text = "متن اوليه"
        Me.rdoFirstContent.UseVisualStyleBackColor = True
        '
        'btnNaskh
        '
        Me.btnNaskh.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnNaskh.Location = New System.Drawing.Point(407, 83)
        Me.btnNaskh.Name = "btnNaskh"
        Me.btnNaskh.Size = New System.Drawing.Size(56, 27)
        Me.btnNaskh.TabIndex = 39
        Me.btnNaskh.Text = "نسخ"
        Me.btnNaskh.UseVisualStyleBackColor = False
        '
        'chkIsPlanShow
        '
        Me.chkIsPlanShow.AutoSize = True
        Me.chkIsPlanShow.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsPlanShow.Location = New System.Drawing.Point(112, 61)
        Me.chkIsPlanShow.Name = "chkIsPlanShow"
        Me.chkIsPlanShow.Size = New System.Drawing.Size(137, 17)
        Me.chkIsPlanShow.TabIndex = 22
        Me.chkIsPlanShow.Text = "نمايش کدهاي موضوعي"
        Me.chkIsPlanShow.UseVisualStyleBackColor = True
        '
        'chkIsNote
        '
        Me.chkIsNote.AutoSize = True
        Me.chkIsNote.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsNote.Location = New System.Drawing.Point(4, 61)
        Me.chkIsNote.Name = "chkIsNote"
        Me.chkIsNote.Size = New System.Drawing.Size(102, 17)
        Me.chkIsNote.TabIndex = 22
        Me.chkIsNote.Text = "نمايش يادداشتها"
        Me.chkIsNote.UseVisualStyleBackColor = True
        '
        'grpSearchFilter
        '
        Me.grpSearchFilter.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpSearchFilter.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.grpSearchFilter.ContextMenuStrip = Me.cmnuSearchOptions
        Me.grpSearchFilter.Controls.Add(Me.chkIsCongress)
        Me.grpSearchFilter.Controls.Add(Me.cmbUser)
        Me.grpSearchFilter.Controls.Add(Me.Label6)
        Me.grpSearchFilter.Controls.Add(Me.Label4)
        Me.grpSearchFilter.Controls.Add(Me.txtLawNo)
        Me.grpSearchFilter.Controls.Add(Me.txtSearch)
        Me.grpSearchFilter.Controls.Add(Me.txtDateTo)
        Me.grpSearchFilter.Controls.Add(Me.Label2)
        Me.grpSearchFilter.Controls.Add(Me.txtDateF)
        Me.grpSearchFilter.Controls.Add(Me.btnSearch)
        Me.grpSearchFilter.Controls.Add(Me.Label1)
        Me.grpSearchFilter.Controls.Add(Me.chkIsOpinions)
        Me.grpSearchFilter.Controls.Add(Me.chkIsLaw)
        Me.grpSearchFilter.Controls.Add(Me.chkIsRegulation)
        Me.grpSearchFilter.Controls.Add(Me.Label3)
        Me.grpSearchFilter.Controls.Add(Me.chkIsAND)
        Me.grpSearchFilter.Controls.Add(Me.chkSearchInPlans)
        Me.grpSearchFilter.Controls.Add(Me.chkIsWordComplete)
        Me.grpSearchFilter.Controls.Add(Me.chkSearchInNotPlans)
        Me.grpSearchFilter.Controls.Add(Me.chkIsCaption)
        Me.grpSearchFilter.Controls.Add(Me.chkIsSection)
        Me.grpSearchFilter.Controls.Add(Me.btnSearchApprovedRelated)
        Me.grpSearchFilter.Location = New System.Drawing.Point(473, 28)
        Me.grpSearchFilter.Name = "grpSearchFilter"
        Me.grpSearchFilter.Size = New System.Drawing.Size(515, 112)
        Me.grpSearchFilter.TabIndex = 54
        Me.grpSearchFilter.TabStop = False
        Me.grpSearchFilter.Text = "جستجو- شرايط(فيلتر) جستجو"
        '
        'chkIsCongress
        '
        Me.chkIsCongress.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsCongress.AutoSize = True
        Me.chkIsCongress.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsCongress.Location = New System.Drawing.Point(276, 55)
        Me.chkIsCongress.Name = "chkIsCongress"
        Me.chkIsCongress.Size = New System.Drawing.Size(61, 15)
        Me.chkIsCongress.TabIndex = 53
        Me.chkIsCongress.Text = "طرح/لايحه"
        Me.chkIsCongress.UseVisualStyleBackColor = True
        '
        'cmbUser
        '
        Me.cmbUser.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbUser.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbUser.FormattingEnabled = True
        Me.cmbUser.Location = New System.Drawing.Point(6, 87)
        Me.cmbUser.Name = "cmbUser"
        Me.cmbUser.Size = New System.Drawing.Size(455, 22)
        Me.cmbUser.TabIndex = 52
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label6.Location = New System.Drawing.Point(459, 91)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(31, 13)
        Me.Label6.TabIndex = 51
        Me.Label6.Text = "کاربر:"
        '
        'chkIsOpinions
        '
        Me.chkIsOpinions.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsOpinions.AutoSize = True
        Me.chkIsOpinions.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsOpinions.Location = New System.Drawing.Point(271, 40)
        Me.chkIsOpinions.Name = "chkIsOpinions"
        Me.chkIsOpinions.Size = New System.Drawing.Size(66, 15)
        Me.chkIsOpinions.TabIndex = 22
        Me.chkIsOpinions.Text = "آراء و نظرات"
        Me.chkIsOpinions.UseVisualStyleBackColor = True
        '
        'btnSearchApprovedRelated
        '
        Me.btnSearchApprovedRelated.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnSearchApprovedRelated.Enabled = False
        Me.btnSearchApprovedRelated.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnSearchApprovedRelated.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnSearchApprovedRelated.Location = New System.Drawing.Point(6, -1)
        Me.btnSearchApprovedRelated.Name = "btnSearchApprovedRelated"
        Me.btnSearchApprovedRelated.Size = New System.Drawing.Size(131, 24)
        Me.btnSearchApprovedRelated.TabIndex = 17
        Me.btnSearchApprovedRelated.Text = "ج مصوبات مرتبط"
        Me.btnSearchApprovedRelated.UseVisualStyleBackColor = False
        Me.btnSearchApprovedRelated.Visible = False
        '
        'btnSearchLawOfPlan
        '
        Me.btnSearchLawOfPlan.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnSearchLawOfPlan.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnSearchLawOfPlan.Location = New System.Drawing.Point(4, 3)
        Me.btnSearchLawOfPlan.Name = "btnSearchLawOfPlan"
        Me.btnSearchLawOfPlan.Size = New System.Drawing.Size(103, 26)
        Me.btnSearchLawOfPlan.TabIndex = 55
        Me.btnSearchLawOfPlan.Text = "ليست مصوبات پلان"
        Me.btnSearchLawOfPlan.UseVisualStyleBackColor = False
        '
        'splMain
        '
        Me.splMain.BackColor = System.Drawing.Color.FromArgb(CType(CType(198, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.splMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splMain.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.splMain.Location = New System.Drawing.Point(0, 0)
        Me.splMain.Name = "splMain"
        Me.splMain.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'splMain.Panel1
        '
        Me.splMain.Panel1.Controls.Add(Me.splTop)
        Me.splMain.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'splMain.Panel2
        '
        Me.splMain.Panel2.Controls.Add(Me.wb1)
        Me.splMain.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.splMain.Panel2Collapsed = True
        Me.splMain.Size = New System.Drawing.Size(991, 642)
        Me.splMain.SplitterDistance = 497
        Me.splMain.TabIndex = 56
        '
        'splTop
        '
        Me.splTop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splTop.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.splTop.Location = New System.Drawing.Point(0, 0)
        Me.splTop.Name = "splTop"
        Me.splTop.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'splTop.Panel1
        '
        Me.splTop.Panel1.Controls.Add(Me.btnSearchLawOfPlan)
        Me.splTop.Panel1.Controls.Add(Me.Label5)
        Me.splTop.Panel1.Controls.Add(Me.groupAction)
        Me.splTop.Panel1.Controls.Add(Me.grpSearchFilter)
        Me.splTop.Panel1.Controls.Add(Me.cmbPlan)
        Me.splTop.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'splTop.Panel2
        '
        Me.splTop.Panel2.Controls.Add(Me.dgv1)
        Me.splTop.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.splTop.Size = New System.Drawing.Size(991, 642)
        Me.splTop.SplitterDistance = 142
        Me.splTop.TabIndex = 57
        '
        'frmApprovalsPlaning
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(198, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(991, 642)
        Me.Controls.Add(Me.splMain)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmApprovalsPlaning"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "فرم مديريت ساختار موضوعي مصوبات "
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmnu1.ResumeLayout(False)
        Me.cmnuSearchOptions.ResumeLayout(False)
        Me.groupAction.ResumeLayout(False)
        Me.groupAction.PerformLayout()
        Me.grpSearchFilter.ResumeLayout(False)
        Me.grpSearchFilter.PerformLayout()
        Me.splMain.Panel1.ResumeLayout(False)
        Me.splMain.Panel2.ResumeLayout(False)
        CType(Me.splMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splMain.ResumeLayout(False)
        Me.splTop.Panel1.ResumeLayout(False)
        Me.splTop.Panel1.PerformLayout()
        Me.splTop.Panel2.ResumeLayout(False)
        CType(Me.splTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splTop.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
