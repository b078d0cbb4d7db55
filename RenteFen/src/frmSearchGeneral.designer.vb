<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSearchGeneral
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.tbc1 = New System.Windows.Forms.TabControl()
        Me.tpSearch = New System.Windows.Forms.TabPage()
        Me.TextOrder = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.collawid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.collawsecid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.coltitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colsno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colapprovaldate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.apcaption = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.coltopiccap = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colbody = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StateNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.collwstatusid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmnu1_plan = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnu1_fav = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnu1_Tanghih = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnu1_LawCodofication = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnu1_ApprovedRelatedCondid = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnu1_LawAllNaskh = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnu1_sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnu1_ApprovedRelationList = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnu1_ApprovedRelationListEffective = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnu1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.splMain = New System.Windows.Forms.SplitContainer()
        Me.splTop = New System.Windows.Forms.SplitContainer()
        Me.grpSearchFilter = New System.Windows.Forms.GroupBox()
        Me.cmnuSearchOptions = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmnuSearchOptions_AllAbleWords = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuSearchOptions_WordMeans = New System.Windows.Forms.ToolStripMenuItem()
        Me.rdoLastContent = New System.Windows.Forms.RadioButton()
        Me.chkIsCongress = New System.Windows.Forms.CheckBox()
        Me.rdoFirstContent = New System.Windows.Forms.RadioButton()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.txtDateTo = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtDateF = New System.Windows.Forms.TextBox()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkIsOpinions = New System.Windows.Forms.CheckBox()
        Me.chkIsLaw = New System.Windows.Forms.CheckBox()
        Me.chkIsRegulation = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.chkIsCaption = New System.Windows.Forms.CheckBox()
        Me.chkIsSection = New System.Windows.Forms.CheckBox()
        Me.dgv1 = New System.Windows.Forms.DataGridView()
        Me.F_CMBaseTableID_SectionStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFavCap = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RULENO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.wb1 = New System.Windows.Forms.WebBrowser()
        Me.tbc1.SuspendLayout()
        Me.cmnu1.SuspendLayout()
        CType(Me.splMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splMain.Panel1.SuspendLayout()
        Me.splMain.Panel2.SuspendLayout()
        Me.splMain.SuspendLayout()
        CType(Me.splTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splTop.Panel1.SuspendLayout()
        Me.splTop.Panel2.SuspendLayout()
        Me.splTop.SuspendLayout()
        Me.grpSearchFilter.SuspendLayout()
        Me.cmnuSearchOptions.SuspendLayout()
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tbc1
        '
        Me.tbc1.Controls.Add(Me.tpSearch)
        Me.tbc1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbc1.Location = New System.Drawing.Point(0, 0)
        Me.tbc1.Name = "tbc1"
        Me.tbc1.RightToLeftLayout = True
        Me.tbc1.SelectedIndex = 0
        Me.tbc1.Size = New System.Drawing.Size(991, 642)
        Me.tbc1.TabIndex = 0
        '
        'tpSearch
        '
        Me.tpSearch.Location = New System.Drawing.Point(4, 25)
        Me.tpSearch.Name = "tpSearch"
        Me.tpSearch.Padding = New System.Windows.Forms.Padding(3)
        Me.tpSearch.Size = New System.Drawing.Size(983, 613)
        Me.tpSearch.TabIndex = 0
        Me.tpSearch.Text = "جستجو"
        Me.tpSearch.UseVisualStyleBackColor = True
        '
        'TextOrder
        '
        Me.TextOrder.DataPropertyName = "TextOrder"
        Me.TextOrder.HeaderText = "TextOrder"
        Me.TextOrder.Name = "TextOrder"
        Me.TextOrder.Visible = False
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
        'StateNo
        '
        Me.StateNo.DataPropertyName = "StateNo"
        Me.StateNo.HeaderText = "StateNo"
        Me.StateNo.Name = "StateNo"
        Me.StateNo.Visible = False
        '
        'collwstatusid
        '
        Me.collwstatusid.DataPropertyName = "lwstatusid"
        Me.collwstatusid.HeaderText = "شناسه وضعيت"
        Me.collwstatusid.Name = "collwstatusid"
        Me.collwstatusid.Visible = False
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
        'cmnu1
        '
        Me.cmnu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnu1_plan, Me.cmnu1_fav, Me.cmnu1_Tanghih, Me.cmnu1_LawCodofication, Me.cmnu1_ApprovedRelatedCondid, Me.cmnu1_LawAllNaskh, Me.cmnu1_sep1, Me.cmnu1_ApprovedRelationList, Me.cmnu1_ApprovedRelationListEffective})
        Me.cmnu1.Name = "cmnu1"
        Me.cmnu1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cmnu1.Size = New System.Drawing.Size(412, 186)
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
        Me.splMain.TabIndex = 58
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
        Me.splTop.Panel1.Controls.Add(Me.grpSearchFilter)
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
        'grpSearchFilter
        '
        Me.grpSearchFilter.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.grpSearchFilter.ContextMenuStrip = Me.cmnuSearchOptions
        Me.grpSearchFilter.Controls.Add(Me.rdoLastContent)
        Me.grpSearchFilter.Controls.Add(Me.chkIsCongress)
        Me.grpSearchFilter.Controls.Add(Me.rdoFirstContent)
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
        Me.grpSearchFilter.Controls.Add(Me.chkIsCaption)
        Me.grpSearchFilter.Controls.Add(Me.chkIsSection)
        Me.grpSearchFilter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpSearchFilter.Location = New System.Drawing.Point(0, 0)
        Me.grpSearchFilter.Name = "grpSearchFilter"
        Me.grpSearchFilter.Size = New System.Drawing.Size(991, 142)
        Me.grpSearchFilter.TabIndex = 54
        Me.grpSearchFilter.TabStop = False
        Me.grpSearchFilter.Text = "جستجو- شرايط(فيلتر) جستجو"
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
        'rdoLastContent
        '
        Me.rdoLastContent.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rdoLastContent.AutoSize = True
        Me.rdoLastContent.Location = New System.Drawing.Point(813, 86)
        Me.rdoLastContent.Name = "rdoLastContent"
        Me.rdoLastContent.Size = New System.Drawing.Size(84, 20)
        Me.rdoLastContent.TabIndex = 40
        Me.rdoLastContent.Text = "متن نهائي"
        Me.rdoLastContent.UseVisualStyleBackColor = True
        '
        'chkIsCongress
        '
        Me.chkIsCongress.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsCongress.AutoSize = True
        Me.chkIsCongress.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsCongress.Location = New System.Drawing.Point(668, 52)
        Me.chkIsCongress.Name = "chkIsCongress"
        Me.chkIsCongress.Size = New System.Drawing.Size(76, 18)
        Me.chkIsCongress.TabIndex = 53
        Me.chkIsCongress.Text = "طرح/لايحه"
        Me.chkIsCongress.UseVisualStyleBackColor = True
        Me.chkIsCongress.Visible = False
        '
        'rdoFirstContent
        '
        Me.rdoFirstContent.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rdoFirstContent.AutoSize = True
        Me.rdoFirstContent.Checked = True
        Me.rdoFirstContent.Location = New System.Drawing.Point(903, 86)
        Me.rdoFirstContent.Name = "rdoFirstContent"
        Me.rdoFirstContent.Size = New System.Drawing.Size(76, 20)
        Me.rdoFirstContent.TabIndex = 40
        Me.rdoFirstContent.TabStop = True
        Me.rdoFirstContent.Text = "متن اوليه"
        Me.rdoFirstContent.UseVisualStyleBackColor = True
        '
        'txtSearch
        '
        Me.txtSearch.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSearch.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtSearch.Location = New System.Drawing.Point(93, 19)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(838, 21)
        Me.txtSearch.TabIndex = 20
        '
        'txtDateTo
        '
        Me.txtDateTo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDateTo.Location = New System.Drawing.Point(428, 86)
        Me.txtDateTo.Name = "txtDateTo"
        Me.txtDateTo.Size = New System.Drawing.Size(74, 23)
        Me.txtDateTo.TabIndex = 36
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label2.Location = New System.Drawing.Point(589, 90)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 11)
        Me.Label2.TabIndex = 37
        Me.Label2.Text = "تاريخ تصويب از"
        '
        'txtDateF
        '
        Me.txtDateF.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDateF.Location = New System.Drawing.Point(515, 86)
        Me.txtDateF.Name = "txtDateF"
        Me.txtDateF.Size = New System.Drawing.Size(74, 23)
        Me.txtDateF.TabIndex = 36
        '
        'btnSearch
        '
        Me.btnSearch.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnSearch.ContextMenuStrip = Me.cmnuSearchOptions
        Me.btnSearch.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnSearch.Location = New System.Drawing.Point(6, 17)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(81, 26)
        Me.btnSearch.TabIndex = 17
        Me.btnSearch.Text = "جستجو"
        Me.btnSearch.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label1.Location = New System.Drawing.Point(937, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 14)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "جستجو"
        '
        'chkIsOpinions
        '
        Me.chkIsOpinions.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsOpinions.AutoSize = True
        Me.chkIsOpinions.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsOpinions.Location = New System.Drawing.Point(744, 52)
        Me.chkIsOpinions.Name = "chkIsOpinions"
        Me.chkIsOpinions.Size = New System.Drawing.Size(83, 18)
        Me.chkIsOpinions.TabIndex = 22
        Me.chkIsOpinions.Text = "آراء و نظرات"
        Me.chkIsOpinions.UseVisualStyleBackColor = True
        '
        'chkIsLaw
        '
        Me.chkIsLaw.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsLaw.AutoSize = True
        Me.chkIsLaw.Checked = True
        Me.chkIsLaw.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsLaw.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsLaw.Location = New System.Drawing.Point(880, 52)
        Me.chkIsLaw.Name = "chkIsLaw"
        Me.chkIsLaw.Size = New System.Drawing.Size(51, 18)
        Me.chkIsLaw.TabIndex = 22
        Me.chkIsLaw.Text = "قانون"
        Me.chkIsLaw.UseVisualStyleBackColor = True
        '
        'chkIsRegulation
        '
        Me.chkIsRegulation.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsRegulation.AutoSize = True
        Me.chkIsRegulation.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsRegulation.Location = New System.Drawing.Point(827, 52)
        Me.chkIsRegulation.Name = "chkIsRegulation"
        Me.chkIsRegulation.Size = New System.Drawing.Size(53, 18)
        Me.chkIsRegulation.TabIndex = 22
        Me.chkIsRegulation.Text = "مقرره"
        Me.chkIsRegulation.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(501, 89)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(16, 16)
        Me.Label3.TabIndex = 38
        Me.Label3.Text = "تا"
        '
        'chkIsCaption
        '
        Me.chkIsCaption.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsCaption.AutoSize = True
        Me.chkIsCaption.Checked = True
        Me.chkIsCaption.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsCaption.Location = New System.Drawing.Point(169, 52)
        Me.chkIsCaption.Name = "chkIsCaption"
        Me.chkIsCaption.Size = New System.Drawing.Size(84, 17)
        Me.chkIsCaption.TabIndex = 27
        Me.chkIsCaption.Text = "عنوان مصوبه"
        Me.chkIsCaption.UseVisualStyleBackColor = True
        Me.chkIsCaption.Visible = False
        '
        'chkIsSection
        '
        Me.chkIsSection.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsSection.AutoSize = True
        Me.chkIsSection.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsSection.Location = New System.Drawing.Point(93, 52)
        Me.chkIsSection.Name = "chkIsSection"
        Me.chkIsSection.Size = New System.Drawing.Size(76, 17)
        Me.chkIsSection.TabIndex = 26
        Me.chkIsSection.Text = "متن مصوبه"
        Me.chkIsSection.UseVisualStyleBackColor = True
        Me.chkIsSection.Visible = False
        '
        'dgv1
        '
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgv1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.dgv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.F_CMBaseTableID_SectionStatus, Me.colFavCap, Me.RULENO, Me.TextOrder, Me.StateNo, Me.colId, Me.collawid, Me.collawsecid, Me.coltitle, Me.colsno, Me.colapprovaldate, Me.apcaption, Me.coltopiccap, Me.colbody, Me.collwstatusid})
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
        'wb1
        '
        Me.wb1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.wb1.Location = New System.Drawing.Point(0, 0)
        Me.wb1.MinimumSize = New System.Drawing.Size(20, 18)
        Me.wb1.Name = "wb1"
        Me.wb1.Size = New System.Drawing.Size(150, 46)
        Me.wb1.TabIndex = 33
        '
        'frmSearchGeneral
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(991, 642)
        Me.Controls.Add(Me.splMain)
        Me.Controls.Add(Me.tbc1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmSearchGeneral"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Text = "جستجوي مصوبات"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.tbc1.ResumeLayout(False)
        Me.cmnu1.ResumeLayout(False)
        Me.splMain.Panel1.ResumeLayout(False)
        Me.splMain.Panel2.ResumeLayout(False)
        CType(Me.splMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splMain.ResumeLayout(False)
        Me.splTop.Panel1.ResumeLayout(False)
        Me.splTop.Panel2.ResumeLayout(False)
        CType(Me.splTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splTop.ResumeLayout(False)
        Me.grpSearchFilter.ResumeLayout(False)
        Me.grpSearchFilter.PerformLayout()
        Me.cmnuSearchOptions.ResumeLayout(False)
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tbc1 As System.Windows.Forms.TabControl
    Friend WithEvents tpSearch As System.Windows.Forms.TabPage
    Friend WithEvents TextOrder As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents collawid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents collawsecid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coltitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colsno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colapprovaldate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents apcaption As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coltopiccap As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colbody As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StateNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents collwstatusid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmnu1_plan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnu1_fav As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnu1_Tanghih As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnu1_LawCodofication As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnu1_ApprovedRelatedCondid As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnu1_LawAllNaskh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnu1_sep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmnu1_ApprovedRelationList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnu1_ApprovedRelationListEffective As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnu1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents splMain As System.Windows.Forms.SplitContainer
    Friend WithEvents splTop As System.Windows.Forms.SplitContainer
    Friend WithEvents grpSearchFilter As System.Windows.Forms.GroupBox
    Friend WithEvents cmnuSearchOptions As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmnuSearchOptions_AllAbleWords As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuSearchOptions_WordMeans As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents rdoLastContent As System.Windows.Forms.RadioButton
    Friend WithEvents chkIsCongress As System.Windows.Forms.CheckBox
    Friend WithEvents rdoFirstContent As System.Windows.Forms.RadioButton
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents txtDateTo As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtDateF As System.Windows.Forms.TextBox
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkIsOpinions As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsLaw As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsRegulation As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkIsCaption As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsSection As System.Windows.Forms.CheckBox
    Friend WithEvents dgv1 As System.Windows.Forms.DataGridView
    Friend WithEvents F_CMBaseTableID_SectionStatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFavCap As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RULENO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents wb1 As System.Windows.Forms.WebBrowser
End Class
