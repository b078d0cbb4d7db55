<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmApprovedPlanExpertList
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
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
        Me.cntMnu_sep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.cntMnu_PrimPlan4AllList = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMnu_SecondaryPlan4AllList = New System.Windows.Forms.ToolStripMenuItem()
        Me.chkIsCongress = New System.Windows.Forms.CheckBox()
        Me.chkIsLaw = New System.Windows.Forms.CheckBox()
        Me.chkIsRegulation = New System.Windows.Forms.CheckBox()
        Me.chkIsProtocolNOT = New System.Windows.Forms.CheckBox()
        Me.chkIsProtocol = New System.Windows.Forms.CheckBox()
        Me.txtDateF = New System.Windows.Forms.TextBox()
        Me.txtDateFCode = New System.Windows.Forms.TextBox()
        Me.dgv1 = New System.Windows.Forms.DataGridView()
        Me.colrnpln = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colli = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.collsi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colplan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colIsPrimPlan = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colLawCap = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLawDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFullPath = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSectionText = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.coltaghti = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.coltextorderpln = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtDateTo = New System.Windows.Forms.TextBox()
        Me.txtDateTCode = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkIsSecplan = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.chkIsPrinplan = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cntMnuExport_NasekhMansookh_Merged = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMnuExport_sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cntMnuExport_ExportRptOfTanghih = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMnuExport_ExportRptTanghihDetailed = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMnuExport_ExportRptAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMnuExport_ExportRptGrid = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMnuExport = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cntMnuExport_NasekhMansookh = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMnuExport_sep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cntMnuExport_settings = New System.Windows.Forms.ToolStripMenuItem()
        Me.dgv2 = New System.Windows.Forms.DataGridView()
        Me.colrntopic = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPlnTopic = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLwCap = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDTLaw = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPatOther = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSecText = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLSIOther = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLiOther = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTextOrderOther = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cntListsComparison = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cntListsComparison_Intersect = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntListsComparison_Union = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntListsComparison_UnionWithoutIntersect = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntListsComparison_PlanListWithoutIntersect = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntListsComparison_TopicListWithoutIntersect = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntListsComparison_sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cntListsComparison_addPlanPrimary = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntListsComparison_AddPlanSecondary = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntListsComparison_ShowFirstSectionText = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntListsComparison_sep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cntListsComparison_PrimPlan4AllList = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntListsComparison_SecondaryPlan4AllList = New System.Windows.Forms.ToolStripMenuItem()
        Me.splMain = New System.Windows.Forms.SplitContainer()
        Me.ucTopic = New UCTreeChecked()
        Me.lstGroupType = New UCListChecked()
        Me.lstGroup = New UCListChecked()
        Me.lstPlan = New UCListChecked()
        Me.btnFilter = New System.Windows.Forms.Button()
        Me.btnExport2XML = New System.Windows.Forms.Button()
        Me.btnReportRefresh = New System.Windows.Forms.Button()
        Me.splContent = New System.Windows.Forms.SplitContainer()
        Me.dgv3 = New System.Windows.Forms.DataGridView()
        Me.colrn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colplndiff = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.collwcapdiff = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDTDiff = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPatDiff = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSecTextDiff = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colafunion = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colliunion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.collsiunion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.coltextorderunion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.coltgunion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cntMnu.SuspendLayout()
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cntMnuExport.SuspendLayout()
        CType(Me.dgv2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cntListsComparison.SuspendLayout()
        CType(Me.splMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splMain.Panel1.SuspendLayout()
        Me.splMain.Panel2.SuspendLayout()
        Me.splMain.SuspendLayout()
        CType(Me.splContent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splContent.Panel1.SuspendLayout()
        Me.splContent.Panel2.SuspendLayout()
        Me.splContent.SuspendLayout()
        CType(Me.dgv3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cntMnu
        '
        Me.cntMnu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cntMnu_noteEffecter, Me.cntMnu_noteEffecterAllLaw, Me.cntMnu_approvedCodification, Me.cntMnu_sep1, Me.cntMnu_PrimPlan, Me.cntMnu_SecPlan, Me.cntMnu_sep2, Me.cntMnu_ApprovedRelationList, Me.cntMnu_ApprovedRelationListEffective, Me.cntMnu_approvedRelated, Me.cntMnu_sep3, Me.cntMnu_PrimPlan4AllList, Me.cntMnu_SecondaryPlan4AllList})
        Me.cntMnu.Name = "cntMnu"
        Me.cntMnu.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cntMnu.Size = New System.Drawing.Size(338, 242)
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
        Me.cntMnu_ApprovedRelationList.Text = "لیست مصوبات مرتبط (ناسخ-اصلاح کننده-تفسیر و ....)"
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
        'cntMnu_sep3
        '
        Me.cntMnu_sep3.Name = "cntMnu_sep3"
        Me.cntMnu_sep3.Size = New System.Drawing.Size(334, 6)
        '
        'cntMnu_PrimPlan4AllList
        '
        Me.cntMnu_PrimPlan4AllList.Name = "cntMnu_PrimPlan4AllList"
        Me.cntMnu_PrimPlan4AllList.Size = New System.Drawing.Size(337, 22)
        Me.cntMnu_PrimPlan4AllList.Text = "اختصاص کد اصلي به همه احکام فهرست"
        '
        'cntMnu_SecondaryPlan4AllList
        '
        Me.cntMnu_SecondaryPlan4AllList.Name = "cntMnu_SecondaryPlan4AllList"
        Me.cntMnu_SecondaryPlan4AllList.Size = New System.Drawing.Size(337, 22)
        Me.cntMnu_SecondaryPlan4AllList.Text = "اختصاص کد فرعي به همه احکام فهرست"
        '
        'chkIsCongress
        '
        Me.chkIsCongress.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsCongress.AutoSize = True
        Me.chkIsCongress.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsCongress.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.chkIsCongress.Location = New System.Drawing.Point(10, 38)
        Me.chkIsCongress.Name = "chkIsCongress"
        Me.chkIsCongress.Size = New System.Drawing.Size(72, 17)
        Me.chkIsCongress.TabIndex = 114
        Me.chkIsCongress.Text = "طرح/لايحه"
        Me.chkIsCongress.UseVisualStyleBackColor = True
        '
        'chkIsLaw
        '
        Me.chkIsLaw.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsLaw.AutoSize = True
        Me.chkIsLaw.Checked = True
        Me.chkIsLaw.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsLaw.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsLaw.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.chkIsLaw.Location = New System.Drawing.Point(31, 2)
        Me.chkIsLaw.Name = "chkIsLaw"
        Me.chkIsLaw.Size = New System.Drawing.Size(51, 18)
        Me.chkIsLaw.TabIndex = 112
        Me.chkIsLaw.Text = "قانون"
        Me.chkIsLaw.UseVisualStyleBackColor = True
        '
        'chkIsRegulation
        '
        Me.chkIsRegulation.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsRegulation.AutoSize = True
        Me.chkIsRegulation.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsRegulation.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.chkIsRegulation.Location = New System.Drawing.Point(29, 20)
        Me.chkIsRegulation.Name = "chkIsRegulation"
        Me.chkIsRegulation.Size = New System.Drawing.Size(53, 18)
        Me.chkIsRegulation.TabIndex = 113
        Me.chkIsRegulation.Text = "مقرره"
        Me.chkIsRegulation.UseVisualStyleBackColor = True
        '
        'chkIsProtocolNOT
        '
        Me.chkIsProtocolNOT.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsProtocolNOT.AutoSize = True
        Me.chkIsProtocolNOT.Checked = True
        Me.chkIsProtocolNOT.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsProtocolNOT.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsProtocolNOT.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.chkIsProtocolNOT.Location = New System.Drawing.Point(125, 53)
        Me.chkIsProtocolNOT.Name = "chkIsProtocolNOT"
        Me.chkIsProtocolNOT.Size = New System.Drawing.Size(93, 17)
        Me.chkIsProtocolNOT.TabIndex = 111
        Me.chkIsProtocolNOT.Text = "غير موافقتنامه"
        Me.chkIsProtocolNOT.UseVisualStyleBackColor = True
        '
        'chkIsProtocol
        '
        Me.chkIsProtocol.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsProtocol.AutoSize = True
        Me.chkIsProtocol.Checked = True
        Me.chkIsProtocol.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsProtocol.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsProtocol.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.chkIsProtocol.Location = New System.Drawing.Point(51, 53)
        Me.chkIsProtocol.Name = "chkIsProtocol"
        Me.chkIsProtocol.Size = New System.Drawing.Size(74, 17)
        Me.chkIsProtocol.TabIndex = 110
        Me.chkIsProtocol.Text = "موافقتنامه"
        Me.chkIsProtocol.UseVisualStyleBackColor = True
        '
        'txtDateF
        '
        Me.txtDateF.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDateF.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDateF.Location = New System.Drawing.Point(169, 3)
        Me.txtDateF.Name = "txtDateF"
        Me.txtDateF.Size = New System.Drawing.Size(76, 22)
        Me.txtDateF.TabIndex = 102
        '
        'txtDateFCode
        '
        Me.txtDateFCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDateFCode.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDateFCode.Location = New System.Drawing.Point(169, 28)
        Me.txtDateFCode.Name = "txtDateFCode"
        Me.txtDateFCode.Size = New System.Drawing.Size(76, 22)
        Me.txtDateFCode.TabIndex = 103
        '
        'dgv1
        '
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgv1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colrnpln, Me.colli, Me.collsi, Me.colplan, Me.colIsPrimPlan, Me.colLawCap, Me.colLawDate, Me.colFullPath, Me.colSectionText, Me.coltaghti, Me.coltextorderpln})
        Me.dgv1.ContextMenuStrip = Me.cntMnu
        Me.dgv1.Location = New System.Drawing.Point(0, 0)
        Me.dgv1.Name = "dgv1"
        Me.dgv1.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.dgv1.RowTemplate.DefaultCellStyle.Format = "#,###"
        Me.dgv1.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv1.RowTemplate.Height = 50
        Me.dgv1.Size = New System.Drawing.Size(657, 221)
        Me.dgv1.TabIndex = 1
        '
        'colrnpln
        '
        Me.colrnpln.DataPropertyName = "rn"
        Me.colrnpln.HeaderText = "رديف"
        Me.colrnpln.Name = "colrnpln"
        Me.colrnpln.Width = 60
        '
        'colli
        '
        Me.colli.DataPropertyName = "li"
        Me.colli.HeaderText = "lwID"
        Me.colli.Name = "colli"
        Me.colli.Visible = False
        '
        'collsi
        '
        Me.collsi.DataPropertyName = "lsi"
        Me.collsi.HeaderText = "lwSecID"
        Me.collsi.Name = "collsi"
        Me.collsi.Visible = False
        '
        'colplan
        '
        Me.colplan.DataPropertyName = "pln"
        Me.colplan.HeaderText = "کد موضوعي"
        Me.colplan.Name = "colplan"
        '
        'colIsPrimPlan
        '
        Me.colIsPrimPlan.DataPropertyName = "af"
        Me.colIsPrimPlan.HeaderText = "کد اصلي"
        Me.colIsPrimPlan.Name = "colIsPrimPlan"
        Me.colIsPrimPlan.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colIsPrimPlan.Width = 60
        '
        'colLawCap
        '
        Me.colLawCap.DataPropertyName = "lw"
        Me.colLawCap.HeaderText = "عنوان مصوبه"
        Me.colLawCap.Name = "colLawCap"
        Me.colLawCap.Width = 150
        '
        'colLawDate
        '
        Me.colLawDate.DataPropertyName = "dt"
        Me.colLawDate.HeaderText = "تاريخ تصويب"
        Me.colLawDate.Name = "colLawDate"
        Me.colLawDate.Width = 80
        '
        'colFullPath
        '
        Me.colFullPath.DataPropertyName = "pat"
        Me.colFullPath.HeaderText = "ماده و تبصره مرتبط"
        Me.colFullPath.Name = "colFullPath"
        Me.colFullPath.Width = 120
        '
        'colSectionText
        '
        Me.colSectionText.DataPropertyName = "st"
        Me.colSectionText.HeaderText = "خلاصه متن ماده تبصره بند..."
        Me.colSectionText.Name = "colSectionText"
        Me.colSectionText.Width = 200
        '
        'coltaghti
        '
        Me.coltaghti.DataPropertyName = "tg"
        Me.coltaghti.HeaderText = "متن تقطیع"
        Me.coltaghti.Name = "coltaghti"
        Me.coltaghti.Width = 200
        '
        'coltextorderpln
        '
        Me.coltextorderpln.DataPropertyName = "o"
        Me.coltextorderpln.HeaderText = "textorder"
        Me.coltextorderpln.Name = "coltextorderpln"
        Me.coltextorderpln.Visible = False
        '
        'txtDateTo
        '
        Me.txtDateTo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDateTo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDateTo.Location = New System.Drawing.Point(83, 3)
        Me.txtDateTo.Name = "txtDateTo"
        Me.txtDateTo.Size = New System.Drawing.Size(76, 22)
        Me.txtDateTo.TabIndex = 100
        '
        'txtDateTCode
        '
        Me.txtDateTCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDateTCode.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDateTCode.Location = New System.Drawing.Point(83, 28)
        Me.txtDateTCode.Name = "txtDateTCode"
        Me.txtDateTCode.Size = New System.Drawing.Size(76, 22)
        Me.txtDateTCode.TabIndex = 101
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label2.Location = New System.Drawing.Point(244, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 14)
        Me.Label2.TabIndex = 104
        Me.Label2.Text = "تاريخ تصويب از"
        '
        'chkIsSecplan
        '
        Me.chkIsSecplan.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsSecplan.AutoSize = True
        Me.chkIsSecplan.Checked = True
        Me.chkIsSecplan.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsSecplan.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsSecplan.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.chkIsSecplan.Location = New System.Drawing.Point(218, 53)
        Me.chkIsSecplan.Name = "chkIsSecplan"
        Me.chkIsSecplan.Size = New System.Drawing.Size(54, 17)
        Me.chkIsSecplan.TabIndex = 109
        Me.chkIsSecplan.Text = "فرعي"
        Me.chkIsSecplan.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label6.Location = New System.Drawing.Point(244, 29)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(87, 14)
        Me.Label6.TabIndex = 105
        Me.Label6.Text = "تاريخ کدگذاري از"
        '
        'chkIsPrinplan
        '
        Me.chkIsPrinplan.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsPrinplan.AutoSize = True
        Me.chkIsPrinplan.Checked = True
        Me.chkIsPrinplan.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsPrinplan.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsPrinplan.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.chkIsPrinplan.Location = New System.Drawing.Point(272, 53)
        Me.chkIsPrinplan.Name = "chkIsPrinplan"
        Me.chkIsPrinplan.Size = New System.Drawing.Size(53, 17)
        Me.chkIsPrinplan.TabIndex = 108
        Me.chkIsPrinplan.Text = "اصلي"
        Me.chkIsPrinplan.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(157, 4)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(14, 14)
        Me.Label3.TabIndex = 106
        Me.Label3.Text = "تا"
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(157, 29)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(14, 14)
        Me.Label5.TabIndex = 107
        Me.Label5.Text = "تا"
        '
        'cntMnuExport_NasekhMansookh_Merged
        '
        Me.cntMnuExport_NasekhMansookh_Merged.Name = "cntMnuExport_NasekhMansookh_Merged"
        Me.cntMnuExport_NasekhMansookh_Merged.Size = New System.Drawing.Size(293, 22)
        Me.cntMnuExport_NasekhMansookh_Merged.Text = "گزارش تجميعي مصوبات موثر و متاثر"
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
        'cntMnuExport_NasekhMansookh
        '
        Me.cntMnuExport_NasekhMansookh.Name = "cntMnuExport_NasekhMansookh"
        Me.cntMnuExport_NasekhMansookh.Size = New System.Drawing.Size(293, 22)
        Me.cntMnuExport_NasekhMansookh.Text = "گزارش مصوبات موثر و متاثر"
        '
        'cntMnuExport_sep2
        '
        Me.cntMnuExport_sep2.Name = "cntMnuExport_sep2"
        Me.cntMnuExport_sep2.Size = New System.Drawing.Size(290, 6)
        '
        'cntMnuExport_settings
        '
        Me.cntMnuExport_settings.Name = "cntMnuExport_settings"
        Me.cntMnuExport_settings.Size = New System.Drawing.Size(293, 22)
        Me.cntMnuExport_settings.Text = "تنظيمات خروجي"
        '
        'dgv2
        '
        Me.dgv2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colrntopic, Me.colPlnTopic, Me.colLwCap, Me.colDTLaw, Me.colPatOther, Me.colSecText, Me.colLSIOther, Me.colLiOther, Me.colTextOrderOther})
        Me.dgv2.ContextMenuStrip = Me.cntListsComparison
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.Format = "#,###"
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgv2.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgv2.Location = New System.Drawing.Point(3, 227)
        Me.dgv2.Name = "dgv2"
        Me.dgv2.Size = New System.Drawing.Size(654, 215)
        Me.dgv2.TabIndex = 2
        '
        'colrntopic
        '
        Me.colrntopic.DataPropertyName = "rn"
        Me.colrntopic.HeaderText = "رديف"
        Me.colrntopic.Name = "colrntopic"
        Me.colrntopic.Width = 65
        '
        'colPlnTopic
        '
        Me.colPlnTopic.DataPropertyName = "pln"
        Me.colPlnTopic.HeaderText = "کد موضوعي"
        Me.colPlnTopic.Name = "colPlnTopic"
        Me.colPlnTopic.Width = 120
        '
        'colLwCap
        '
        Me.colLwCap.DataPropertyName = "lw"
        Me.colLwCap.HeaderText = "عنوان مصوبه"
        Me.colLwCap.Name = "colLwCap"
        Me.colLwCap.Width = 150
        '
        'colDTLaw
        '
        Me.colDTLaw.DataPropertyName = "dt"
        Me.colDTLaw.HeaderText = "تاريخ تصويب"
        Me.colDTLaw.Name = "colDTLaw"
        Me.colDTLaw.Width = 60
        '
        'colPatOther
        '
        Me.colPatOther.DataPropertyName = "pat"
        Me.colPatOther.HeaderText = "ماده و تبصره مرتبط"
        Me.colPatOther.Name = "colPatOther"
        Me.colPatOther.Width = 120
        '
        'colSecText
        '
        Me.colSecText.DataPropertyName = "st"
        Me.colSecText.HeaderText = "خلاصه متن ماده و تبصره و بند و ..."
        Me.colSecText.Name = "colSecText"
        Me.colSecText.Width = 300
        '
        'colLSIOther
        '
        Me.colLSIOther.DataPropertyName = "lsi"
        Me.colLSIOther.HeaderText = "lsi"
        Me.colLSIOther.Name = "colLSIOther"
        Me.colLSIOther.Visible = False
        '
        'colLiOther
        '
        Me.colLiOther.DataPropertyName = "li"
        Me.colLiOther.HeaderText = "li"
        Me.colLiOther.Name = "colLiOther"
        Me.colLiOther.Visible = False
        '
        'colTextOrderOther
        '
        Me.colTextOrderOther.DataPropertyName = "o"
        Me.colTextOrderOther.HeaderText = "o"
        Me.colTextOrderOther.Name = "colTextOrderOther"
        Me.colTextOrderOther.Visible = False
        '
        'cntListsComparison
        '
        Me.cntListsComparison.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cntListsComparison_Intersect, Me.cntListsComparison_Union, Me.cntListsComparison_UnionWithoutIntersect, Me.cntListsComparison_PlanListWithoutIntersect, Me.cntListsComparison_TopicListWithoutIntersect, Me.cntListsComparison_sep1, Me.cntListsComparison_addPlanPrimary, Me.cntListsComparison_AddPlanSecondary, Me.cntListsComparison_ShowFirstSectionText, Me.cntListsComparison_sep2, Me.cntListsComparison_PrimPlan4AllList, Me.cntListsComparison_SecondaryPlan4AllList})
        Me.cntListsComparison.Name = "cntListsComparison"
        Me.cntListsComparison.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cntListsComparison.Size = New System.Drawing.Size(273, 236)
        '
        'cntListsComparison_Intersect
        '
        Me.cntListsComparison_Intersect.Name = "cntListsComparison_Intersect"
        Me.cntListsComparison_Intersect.Size = New System.Drawing.Size(272, 22)
        Me.cntListsComparison_Intersect.Text = "اشتراک هر دو لیست"
        '
        'cntListsComparison_Union
        '
        Me.cntListsComparison_Union.Name = "cntListsComparison_Union"
        Me.cntListsComparison_Union.Size = New System.Drawing.Size(272, 22)
        Me.cntListsComparison_Union.Text = "اجتماع هر دو ليست"
        '
        'cntListsComparison_UnionWithoutIntersect
        '
        Me.cntListsComparison_UnionWithoutIntersect.Name = "cntListsComparison_UnionWithoutIntersect"
        Me.cntListsComparison_UnionWithoutIntersect.Size = New System.Drawing.Size(272, 22)
        Me.cntListsComparison_UnionWithoutIntersect.Text = "افتراق هر دو لیست"
        '
        'cntListsComparison_PlanListWithoutIntersect
        '
        Me.cntListsComparison_PlanListWithoutIntersect.Name = "cntListsComparison_PlanListWithoutIntersect"
        Me.cntListsComparison_PlanListWithoutIntersect.Size = New System.Drawing.Size(272, 22)
        Me.cntListsComparison_PlanListWithoutIntersect.Text = "ليست اول منهاي موارد مشترک"
        '
        'cntListsComparison_TopicListWithoutIntersect
        '
        Me.cntListsComparison_TopicListWithoutIntersect.Name = "cntListsComparison_TopicListWithoutIntersect"
        Me.cntListsComparison_TopicListWithoutIntersect.Size = New System.Drawing.Size(272, 22)
        Me.cntListsComparison_TopicListWithoutIntersect.Text = "ليست دوم منهاي موارد مشترک"
        '
        'cntListsComparison_sep1
        '
        Me.cntListsComparison_sep1.Name = "cntListsComparison_sep1"
        Me.cntListsComparison_sep1.Size = New System.Drawing.Size(269, 6)
        '
        'cntListsComparison_addPlanPrimary
        '
        Me.cntListsComparison_addPlanPrimary.Name = "cntListsComparison_addPlanPrimary"
        Me.cntListsComparison_addPlanPrimary.Size = New System.Drawing.Size(272, 22)
        Me.cntListsComparison_addPlanPrimary.Text = "اختصاص کد اصلي"
        '
        'cntListsComparison_AddPlanSecondary
        '
        Me.cntListsComparison_AddPlanSecondary.Name = "cntListsComparison_AddPlanSecondary"
        Me.cntListsComparison_AddPlanSecondary.Size = New System.Drawing.Size(272, 22)
        Me.cntListsComparison_AddPlanSecondary.Text = "اختصاص کد فرعي"
        '
        'cntListsComparison_ShowFirstSectionText
        '
        Me.cntListsComparison_ShowFirstSectionText.Name = "cntListsComparison_ShowFirstSectionText"
        Me.cntListsComparison_ShowFirstSectionText.Size = New System.Drawing.Size(272, 22)
        Me.cntListsComparison_ShowFirstSectionText.Text = "نمايش متن اوليه يکپارچه"
        '
        'cntListsComparison_sep2
        '
        Me.cntListsComparison_sep2.Name = "cntListsComparison_sep2"
        Me.cntListsComparison_sep2.Size = New System.Drawing.Size(269, 6)
        '
        'cntListsComparison_PrimPlan4AllList
        '
        Me.cntListsComparison_PrimPlan4AllList.Name = "cntListsComparison_PrimPlan4AllList"
        Me.cntListsComparison_PrimPlan4AllList.Size = New System.Drawing.Size(272, 22)
        Me.cntListsComparison_PrimPlan4AllList.Text = "اختصاص کد اصلي به همه احکام فهرست"
        '
        'cntListsComparison_SecondaryPlan4AllList
        '
        Me.cntListsComparison_SecondaryPlan4AllList.Name = "cntListsComparison_SecondaryPlan4AllList"
        Me.cntListsComparison_SecondaryPlan4AllList.Size = New System.Drawing.Size(272, 22)
        Me.cntListsComparison_SecondaryPlan4AllList.Text = "اختصاص کد فرعي به همه احکام فهرست"
        '
        'splMain
        '
        Me.splMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splMain.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.splMain.Location = New System.Drawing.Point(0, 0)
        Me.splMain.Name = "splMain"
        '
        'splMain.Panel1
        '
        Me.splMain.Panel1.ContextMenuStrip = Me.cntMnuExport
        Me.splMain.Panel1.Controls.Add(Me.ucTopic)
        Me.splMain.Panel1.Controls.Add(Me.chkIsCongress)
        Me.splMain.Panel1.Controls.Add(Me.chkIsLaw)
        Me.splMain.Panel1.Controls.Add(Me.chkIsRegulation)
        Me.splMain.Panel1.Controls.Add(Me.chkIsProtocolNOT)
        Me.splMain.Panel1.Controls.Add(Me.chkIsProtocol)
        Me.splMain.Panel1.Controls.Add(Me.txtDateF)
        Me.splMain.Panel1.Controls.Add(Me.txtDateFCode)
        Me.splMain.Panel1.Controls.Add(Me.txtDateTo)
        Me.splMain.Panel1.Controls.Add(Me.txtDateTCode)
        Me.splMain.Panel1.Controls.Add(Me.Label2)
        Me.splMain.Panel1.Controls.Add(Me.chkIsSecplan)
        Me.splMain.Panel1.Controls.Add(Me.Label6)
        Me.splMain.Panel1.Controls.Add(Me.chkIsPrinplan)
        Me.splMain.Panel1.Controls.Add(Me.Label3)
        Me.splMain.Panel1.Controls.Add(Me.Label5)
        Me.splMain.Panel1.Controls.Add(Me.lstGroupType)
        Me.splMain.Panel1.Controls.Add(Me.lstGroup)
        Me.splMain.Panel1.Controls.Add(Me.lstPlan)
        Me.splMain.Panel1.Controls.Add(Me.btnFilter)
        Me.splMain.Panel1.Controls.Add(Me.btnExport2XML)
        Me.splMain.Panel1.Controls.Add(Me.btnReportRefresh)
        Me.splMain.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'splMain.Panel2
        '
        Me.splMain.Panel2.Controls.Add(Me.splContent)
        Me.splMain.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.splMain.Size = New System.Drawing.Size(999, 657)
        Me.splMain.SplitterDistance = 335
        Me.splMain.TabIndex = 8
        '
        'ucTopic
        '
        Me.ucTopic.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ucTopic.CaptionLabal = "کدهاي موضوعي منابع دیگر"
        Me.ucTopic.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.ucTopic.Location = New System.Drawing.Point(4, 467)
        Me.ucTopic.Name = "ucTopic"
        Me.ucTopic.Size = New System.Drawing.Size(324, 151)
        Me.ucTopic.TabIndex = 115
        '
        'lstGroupType
        '
        Me.lstGroupType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstGroupType.BackColor = System.Drawing.Color.FromArgb(CType(CType(182, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lstGroupType.CaptionLabal = "انواع گروهها"
        Me.lstGroupType.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstGroupType.Location = New System.Drawing.Point(2, 219)
        Me.lstGroupType.Name = "lstGroupType"
        Me.lstGroupType.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lstGroupType.Size = New System.Drawing.Size(330, 100)
        Me.lstGroupType.TabIndex = 82
        '
        'lstGroup
        '
        Me.lstGroup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstGroup.BackColor = System.Drawing.Color.FromArgb(CType(CType(182, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lstGroup.CaptionLabal = "گروهها"
        Me.lstGroup.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstGroup.Location = New System.Drawing.Point(2, 323)
        Me.lstGroup.Name = "lstGroup"
        Me.lstGroup.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lstGroup.Size = New System.Drawing.Size(330, 138)
        Me.lstGroup.TabIndex = 82
        '
        'lstPlan
        '
        Me.lstPlan.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstPlan.BackColor = System.Drawing.Color.FromArgb(CType(CType(182, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lstPlan.CaptionLabal = "کدهاي موضوعي"
        Me.lstPlan.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstPlan.Location = New System.Drawing.Point(2, 76)
        Me.lstPlan.Name = "lstPlan"
        Me.lstPlan.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lstPlan.Size = New System.Drawing.Size(330, 138)
        Me.lstPlan.TabIndex = 82
        '
        'btnFilter
        '
        Me.btnFilter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnFilter.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.btnFilter.Location = New System.Drawing.Point(276, 613)
        Me.btnFilter.Name = "btnFilter"
        Me.btnFilter.Size = New System.Drawing.Size(52, 42)
        Me.btnFilter.TabIndex = 0
        Me.btnFilter.Text = "ارسال به سبد"
        Me.btnFilter.UseVisualStyleBackColor = False
        '
        'btnExport2XML
        '
        Me.btnExport2XML.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnExport2XML.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.btnExport2XML.Location = New System.Drawing.Point(90, 613)
        Me.btnExport2XML.Name = "btnExport2XML"
        Me.btnExport2XML.Size = New System.Drawing.Size(182, 41)
        Me.btnExport2XML.TabIndex = 0
        Me.btnExport2XML.Text = "تسري موضوعات به زير مجموعه ها"
        Me.btnExport2XML.UseVisualStyleBackColor = False
        '
        'btnReportRefresh
        '
        Me.btnReportRefresh.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnReportRefresh.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.btnReportRefresh.Location = New System.Drawing.Point(4, 613)
        Me.btnReportRefresh.Name = "btnReportRefresh"
        Me.btnReportRefresh.Size = New System.Drawing.Size(86, 41)
        Me.btnReportRefresh.TabIndex = 0
        Me.btnReportRefresh.Text = "نمايش گزارش"
        Me.btnReportRefresh.UseVisualStyleBackColor = False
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
        Me.splContent.Panel1.Controls.Add(Me.dgv2)
        Me.splContent.Panel1.Controls.Add(Me.dgv1)
        Me.splContent.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'splContent.Panel2
        '
        Me.splContent.Panel2.Controls.Add(Me.dgv3)
        Me.splContent.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.splContent.Size = New System.Drawing.Size(660, 657)
        Me.splContent.SplitterDistance = 446
        Me.splContent.TabIndex = 3
        '
        'dgv3
        '
        Me.dgv3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv3.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colrn, Me.colplndiff, Me.collwcapdiff, Me.colDTDiff, Me.colPatDiff, Me.colSecTextDiff, Me.colafunion, Me.colliunion, Me.collsiunion, Me.coltextorderunion, Me.coltgunion})
        Me.dgv3.ContextMenuStrip = Me.cntListsComparison
        Me.dgv3.Location = New System.Drawing.Point(4, 3)
        Me.dgv3.Name = "dgv3"
        Me.dgv3.Size = New System.Drawing.Size(651, 199)
        Me.dgv3.TabIndex = 0
        '
        'colrn
        '
        Me.colrn.DataPropertyName = "rn"
        Me.colrn.HeaderText = "رديف"
        Me.colrn.Name = "colrn"
        Me.colrn.Width = 45
        '
        'colplndiff
        '
        Me.colplndiff.DataPropertyName = "pln"
        Me.colplndiff.HeaderText = "کدموضوعي"
        Me.colplndiff.Name = "colplndiff"
        Me.colplndiff.Width = 120
        '
        'collwcapdiff
        '
        Me.collwcapdiff.DataPropertyName = "lw"
        Me.collwcapdiff.HeaderText = "عنوان مصوبه"
        Me.collwcapdiff.Name = "collwcapdiff"
        Me.collwcapdiff.Width = 150
        '
        'colDTDiff
        '
        Me.colDTDiff.DataPropertyName = "dt"
        Me.colDTDiff.HeaderText = "تاريخ تصويب"
        Me.colDTDiff.Name = "colDTDiff"
        Me.colDTDiff.Width = 80
        '
        'colPatDiff
        '
        Me.colPatDiff.DataPropertyName = "pat"
        Me.colPatDiff.HeaderText = "ماده تبصره بند..."
        Me.colPatDiff.Name = "colPatDiff"
        Me.colPatDiff.Width = 120
        '
        'colSecTextDiff
        '
        Me.colSecTextDiff.DataPropertyName = "st"
        Me.colSecTextDiff.HeaderText = "خلاصه متن ماده تبصره بند..."
        Me.colSecTextDiff.Name = "colSecTextDiff"
        Me.colSecTextDiff.Width = 200
        '
        'colafunion
        '
        Me.colafunion.DataPropertyName = "af"
        Me.colafunion.HeaderText = "اصلي"
        Me.colafunion.Name = "colafunion"
        Me.colafunion.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colafunion.Width = 60
        '
        'colliunion
        '
        Me.colliunion.DataPropertyName = "li"
        Me.colliunion.HeaderText = "li"
        Me.colliunion.Name = "colliunion"
        Me.colliunion.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colliunion.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colliunion.Visible = False
        '
        'collsiunion
        '
        Me.collsiunion.DataPropertyName = "lsi"
        Me.collsiunion.HeaderText = "lsi"
        Me.collsiunion.Name = "collsiunion"
        Me.collsiunion.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.collsiunion.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.collsiunion.Visible = False
        '
        'coltextorderunion
        '
        Me.coltextorderunion.DataPropertyName = "o"
        Me.coltextorderunion.HeaderText = "o"
        Me.coltextorderunion.Name = "coltextorderunion"
        Me.coltextorderunion.Visible = False
        '
        'coltgunion
        '
        Me.coltgunion.DataPropertyName = "tg"
        Me.coltgunion.HeaderText = "tg"
        Me.coltgunion.Name = "coltgunion"
        Me.coltgunion.Visible = False
        '
        'frmApprovedPlanExpertList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(999, 657)
        Me.Controls.Add(Me.splMain)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Name = "frmApprovedPlanExpertList"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "فرم اطلاعات مديريتي کديفيکاسيون"
        Me.cntMnu.ResumeLayout(False)
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cntMnuExport.ResumeLayout(False)
        CType(Me.dgv2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cntListsComparison.ResumeLayout(False)
        Me.splMain.Panel1.ResumeLayout(False)
        Me.splMain.Panel1.PerformLayout()
        Me.splMain.Panel2.ResumeLayout(False)
        CType(Me.splMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splMain.ResumeLayout(False)
        Me.splContent.Panel1.ResumeLayout(False)
        Me.splContent.Panel2.ResumeLayout(False)
        CType(Me.splContent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splContent.ResumeLayout(False)
        CType(Me.dgv3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cntMnu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cntMnu_noteEffecter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMnu_noteEffecterAllLaw As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMnu_approvedCodification As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMnu_sep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cntMnu_PrimPlan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMnu_SecPlan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMnu_sep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cntMnu_ApprovedRelationList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMnu_ApprovedRelationListEffective As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMnu_approvedRelated As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkIsCongress As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsLaw As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsRegulation As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsProtocolNOT As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsProtocol As System.Windows.Forms.CheckBox
    Friend WithEvents txtDateF As System.Windows.Forms.TextBox
    Friend WithEvents txtDateFCode As System.Windows.Forms.TextBox
    Friend WithEvents dgv1 As System.Windows.Forms.DataGridView
    Friend WithEvents txtDateTo As System.Windows.Forms.TextBox
    Friend WithEvents txtDateTCode As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkIsSecplan As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents chkIsPrinplan As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lstGroupType As UCListChecked
    Friend WithEvents cntMnuExport_NasekhMansookh_Merged As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMnuExport_sep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cntMnuExport_ExportRptOfTanghih As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMnuExport_ExportRptTanghihDetailed As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMnuExport_ExportRptAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMnuExport_ExportRptGrid As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMnuExport As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cntMnuExport_NasekhMansookh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMnuExport_sep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cntMnuExport_settings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents dgv2 As System.Windows.Forms.DataGridView
    Friend WithEvents splMain As System.Windows.Forms.SplitContainer
    Friend WithEvents btnFilter As System.Windows.Forms.Button
    Friend WithEvents btnExport2XML As System.Windows.Forms.Button
    Friend WithEvents btnReportRefresh As System.Windows.Forms.Button
    Friend WithEvents splContent As System.Windows.Forms.SplitContainer
    Friend WithEvents ucTopic As UCTreeChecked
    Friend WithEvents lstGroup As UCListChecked
    Friend WithEvents lstPlan As UCListChecked
    Friend WithEvents dgv3 As System.Windows.Forms.DataGridView
    Friend WithEvents cntListsComparison As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cntListsComparison_Intersect As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntListsComparison_Union As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntListsComparison_UnionWithoutIntersect As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntListsComparison_PlanListWithoutIntersect As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntListsComparison_TopicListWithoutIntersect As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents colrntopic As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPlnTopic As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLwCap As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDTLaw As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPatOther As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSecText As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLSIOther As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLiOther As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTextOrderOther As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colrnpln As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colli As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents collsi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colplan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colIsPrimPlan As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colLawCap As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLawDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFullPath As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSectionText As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coltaghti As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coltextorderpln As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cntListsComparison_sep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cntListsComparison_addPlanPrimary As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntListsComparison_AddPlanSecondary As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntListsComparison_ShowFirstSectionText As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMnu_sep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cntMnu_PrimPlan4AllList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMnu_SecondaryPlan4AllList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntListsComparison_sep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cntListsComparison_PrimPlan4AllList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntListsComparison_SecondaryPlan4AllList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents colrn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colplndiff As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents collwcapdiff As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDTDiff As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPatDiff As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSecTextDiff As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colafunion As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colliunion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents collsiunion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coltextorderunion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coltgunion As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
