<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSectionWithPlnList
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
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.dgv1 = New System.Windows.Forms.DataGridView()
        Me.colCaption = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colIsProtocol = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colfullpath = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colsectiontext = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSecText = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPlansCap = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAPPROVEDATELast = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLawNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLawNote = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colsecId = New System.Windows.Forms.DataGridViewTextBoxColumn()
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
        Me.btnExport2XML = New System.Windows.Forms.Button()
        Me.cmbPlan = New System.Windows.Forms.ComboBox()
        Me.splContent = New System.Windows.Forms.SplitContainer()
        Me.wb1 = New System.Windows.Forms.WebBrowser()
        Me.splMain = New System.Windows.Forms.SplitContainer()
        Me.btnApprovedLetter = New System.Windows.Forms.Button()
        Me.txtFilterNot = New System.Windows.Forms.TextBox()
        Me.txtFilter = New System.Windows.Forms.TextBox()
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
        Me.chkHasOtherNaskh = New System.Windows.Forms.CheckBox()
        Me.chkIsProtocolNOT = New System.Windows.Forms.CheckBox()
        Me.chkIsProtocol = New System.Windows.Forms.CheckBox()
        Me.chkIsShoSectionText = New System.Windows.Forms.CheckBox()
        Me.chkIsShowPlanCaps = New System.Windows.Forms.CheckBox()
        Me.chkIsNasekh = New System.Windows.Forms.CheckBox()
        Me.chkIsFilterNoteNot = New System.Windows.Forms.CheckBox()
        Me.chkIsFilterMatnNot = New System.Windows.Forms.CheckBox()
        Me.chkIsFilterFullPathNot = New System.Windows.Forms.CheckBox()
        Me.chkIsFilterCapNot = New System.Windows.Forms.CheckBox()
        Me.chkIsNote = New System.Windows.Forms.CheckBox()
        Me.chkIsShowUsername = New System.Windows.Forms.CheckBox()
        Me.chkShowOnlyEmptyPhase2And3 = New System.Windows.Forms.CheckBox()
        Me.chkIsSecFullPath = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.chkIsFilterNote = New System.Windows.Forms.CheckBox()
        Me.chkIsFilterMatn = New System.Windows.Forms.CheckBox()
        Me.chkIsFilterFullPath = New System.Windows.Forms.CheckBox()
        Me.chkIsFilterCap = New System.Windows.Forms.CheckBox()
        Me.cntMnuExport = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cntMnuExport_settings = New System.Windows.Forms.ToolStripMenuItem()
        Me.ucStructure = New UCListChecked()
        Me.ucStatusList = New UCListChecked()
        Me.lstUserRelation = New UCListChecked()
        Me.lstUser = New UCListChecked()
        Me.lstUserRelationNot = New UCListChecked()
        Me.lstUserNot = New UCListChecked()
        Me.lstTanghihNot = New UCListChecked()
        Me.lstTanghih = New UCListChecked()
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cntMnu.SuspendLayout()
        CType(Me.splContent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splContent.Panel1.SuspendLayout()
        Me.splContent.Panel2.SuspendLayout()
        Me.splContent.SuspendLayout()
        CType(Me.splMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splMain.Panel1.SuspendLayout()
        Me.splMain.Panel2.SuspendLayout()
        Me.splMain.SuspendLayout()
        Me.cntMnuExport.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnSearch
        '
        Me.btnSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSearch.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnSearch.Location = New System.Drawing.Point(713, 202)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(54, 27)
        Me.btnSearch.TabIndex = 0
        Me.btnSearch.Text = "جستجو"
        Me.btnSearch.UseVisualStyleBackColor = False
        '
        'dgv1
        '
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colCaption, Me.colIsProtocol, Me.colfullpath, Me.colsectiontext, Me.colSecText, Me.colPlansCap, Me.colAPPROVEDATELast, Me.colLawNo, Me.colLawNote, Me.colId, Me.colsecId})
        Me.dgv1.ContextMenuStrip = Me.cntMnu
        Me.dgv1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgv1.Location = New System.Drawing.Point(0, 0)
        Me.dgv1.Name = "dgv1"
        Me.dgv1.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv1.RowTemplate.Height = 150
        Me.dgv1.Size = New System.Drawing.Size(1128, 248)
        Me.dgv1.TabIndex = 1
        '
        'colCaption
        '
        Me.colCaption.DataPropertyName = "c"
        Me.colCaption.HeaderText = "عنوان"
        Me.colCaption.Name = "colCaption"
        Me.colCaption.Width = 200
        '
        'colIsProtocol
        '
        Me.colIsProtocol.DataPropertyName = "isProtocol"
        Me.colIsProtocol.HeaderText = "موافقتنامه"
        Me.colIsProtocol.Name = "colIsProtocol"
        Me.colIsProtocol.Width = 70
        '
        'colfullpath
        '
        Me.colfullpath.DataPropertyName = "p"
        Me.colfullpath.HeaderText = "مسير کامل"
        Me.colfullpath.Name = "colfullpath"
        Me.colfullpath.Width = 150
        '
        'colsectiontext
        '
        Me.colsectiontext.DataPropertyName = "st"
        Me.colsectiontext.HeaderText = "متن بند"
        Me.colsectiontext.Name = "colsectiontext"
        Me.colsectiontext.Width = 450
        '
        'colSecText
        '
        Me.colSecText.DataPropertyName = "td"
        Me.colSecText.HeaderText = "متن تقطيع"
        Me.colSecText.Name = "colSecText"
        Me.colSecText.Width = 150
        '
        'colPlansCap
        '
        Me.colPlansCap.DataPropertyName = "PlansCap"
        Me.colPlansCap.HeaderText = "ساختار موضوعي"
        Me.colPlansCap.Name = "colPlansCap"
        Me.colPlansCap.Width = 200
        '
        'colAPPROVEDATELast
        '
        Me.colAPPROVEDATELast.DataPropertyName = "d"
        Me.colAPPROVEDATELast.HeaderText = "تاريخ تصويب"
        Me.colAPPROVEDATELast.Name = "colAPPROVEDATELast"
        Me.colAPPROVEDATELast.Visible = False
        '
        'colLawNo
        '
        Me.colLawNo.DataPropertyName = "n"
        Me.colLawNo.HeaderText = "ش شناسنامه"
        Me.colLawNo.Name = "colLawNo"
        Me.colLawNo.Visible = False
        '
        'colLawNote
        '
        Me.colLawNote.DataPropertyName = "LawNote"
        Me.colLawNote.HeaderText = "مستندات و دلايل(يادداشت ها)"
        Me.colLawNote.Name = "colLawNote"
        Me.colLawNote.Width = 1000
        '
        'colId
        '
        Me.colId.DataPropertyName = "id"
        Me.colId.HeaderText = "id"
        Me.colId.Name = "colId"
        Me.colId.Visible = False
        '
        'colsecId
        '
        Me.colsecId.DataPropertyName = "secId"
        Me.colsecId.HeaderText = "secId"
        Me.colsecId.Name = "colsecId"
        Me.colsecId.Visible = False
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
        'btnExport2XML
        '
        Me.btnExport2XML.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnExport2XML.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnExport2XML.Location = New System.Drawing.Point(713, 175)
        Me.btnExport2XML.Name = "btnExport2XML"
        Me.btnExport2XML.Size = New System.Drawing.Size(125, 27)
        Me.btnExport2XML.TabIndex = 0
        Me.btnExport2XML.Text = "خروجي Word"
        Me.btnExport2XML.UseVisualStyleBackColor = False
        '
        'cmbPlan
        '
        Me.cmbPlan.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbPlan.FormattingEnabled = True
        Me.cmbPlan.Location = New System.Drawing.Point(716, 4)
        Me.cmbPlan.Name = "cmbPlan"
        Me.cmbPlan.Size = New System.Drawing.Size(314, 21)
        Me.cmbPlan.TabIndex = 2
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
        Me.splContent.Panel1.Controls.Add(Me.dgv1)
        Me.splContent.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'splContent.Panel2
        '
        Me.splContent.Panel2.Controls.Add(Me.wb1)
        Me.splContent.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.splContent.Size = New System.Drawing.Size(1128, 362)
        Me.splContent.SplitterDistance = 248
        Me.splContent.TabIndex = 3
        '
        'wb1
        '
        Me.wb1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.wb1.Location = New System.Drawing.Point(0, 0)
        Me.wb1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wb1.Name = "wb1"
        Me.wb1.Size = New System.Drawing.Size(1128, 110)
        Me.wb1.TabIndex = 0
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
        Me.splMain.Panel1.Controls.Add(Me.ucStructure)
        Me.splMain.Panel1.Controls.Add(Me.ucStatusList)
        Me.splMain.Panel1.Controls.Add(Me.btnExport2XML)
        Me.splMain.Panel1.Controls.Add(Me.btnApprovedLetter)
        Me.splMain.Panel1.Controls.Add(Me.btnSearch)
        Me.splMain.Panel1.Controls.Add(Me.txtFilterNot)
        Me.splMain.Panel1.Controls.Add(Me.txtFilter)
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
        Me.splMain.Panel1.Controls.Add(Me.chkHasOtherNaskh)
        Me.splMain.Panel1.Controls.Add(Me.chkIsProtocolNOT)
        Me.splMain.Panel1.Controls.Add(Me.chkIsProtocol)
        Me.splMain.Panel1.Controls.Add(Me.chkIsShoSectionText)
        Me.splMain.Panel1.Controls.Add(Me.chkIsShowPlanCaps)
        Me.splMain.Panel1.Controls.Add(Me.chkIsNasekh)
        Me.splMain.Panel1.Controls.Add(Me.chkIsFilterNoteNot)
        Me.splMain.Panel1.Controls.Add(Me.chkIsFilterMatnNot)
        Me.splMain.Panel1.Controls.Add(Me.chkIsFilterFullPathNot)
        Me.splMain.Panel1.Controls.Add(Me.chkIsFilterCapNot)
        Me.splMain.Panel1.Controls.Add(Me.chkIsNote)
        Me.splMain.Panel1.Controls.Add(Me.chkIsShowUsername)
        Me.splMain.Panel1.Controls.Add(Me.chkShowOnlyEmptyPhase2And3)
        Me.splMain.Panel1.Controls.Add(Me.chkIsSecFullPath)
        Me.splMain.Panel1.Controls.Add(Me.Label1)
        Me.splMain.Panel1.Controls.Add(Me.lstUserRelation)
        Me.splMain.Panel1.Controls.Add(Me.lstUser)
        Me.splMain.Panel1.Controls.Add(Me.cmbPlan)
        Me.splMain.Panel1.Controls.Add(Me.Label3)
        Me.splMain.Panel1.Controls.Add(Me.Label5)
        Me.splMain.Panel1.Controls.Add(Me.lstUserRelationNot)
        Me.splMain.Panel1.Controls.Add(Me.lstUserNot)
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
        Me.splMain.SplitterDistance = 233
        Me.splMain.TabIndex = 4
        '
        'btnApprovedLetter
        '
        Me.btnApprovedLetter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnApprovedLetter.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnApprovedLetter.Location = New System.Drawing.Point(765, 202)
        Me.btnApprovedLetter.Name = "btnApprovedLetter"
        Me.btnApprovedLetter.Size = New System.Drawing.Size(73, 27)
        Me.btnApprovedLetter.TabIndex = 0
        Me.btnApprovedLetter.Text = "تائيد و ارسال"
        Me.btnApprovedLetter.UseVisualStyleBackColor = False
        '
        'txtFilterNot
        '
        Me.txtFilterNot.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFilterNot.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFilterNot.ForeColor = System.Drawing.Color.Red
        Me.txtFilterNot.Location = New System.Drawing.Point(851, 188)
        Me.txtFilterNot.Name = "txtFilterNot"
        Me.txtFilterNot.Size = New System.Drawing.Size(241, 22)
        Me.txtFilterNot.TabIndex = 50
        '
        'txtFilter
        '
        Me.txtFilter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFilter.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFilter.Location = New System.Drawing.Point(851, 145)
        Me.txtFilter.Name = "txtFilter"
        Me.txtFilter.Size = New System.Drawing.Size(241, 22)
        Me.txtFilter.TabIndex = 50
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
        Me.Label7.Location = New System.Drawing.Point(1092, 192)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(34, 14)
        Me.Label7.TabIndex = 52
        Me.Label7.Text = "غير از"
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
        Me.Label4.Location = New System.Drawing.Point(1092, 147)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 14)
        Me.Label4.TabIndex = 52
        Me.Label4.Text = "فيلتر"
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
        Me.chkIsSecplan.Location = New System.Drawing.Point(747, 57)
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
        '
        'chkIsShoSectionText
        '
        Me.chkIsShoSectionText.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsShoSectionText.AutoSize = True
        Me.chkIsShoSectionText.Checked = True
        Me.chkIsShoSectionText.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsShoSectionText.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsShoSectionText.Location = New System.Drawing.Point(887, 97)
        Me.chkIsShoSectionText.Name = "chkIsShoSectionText"
        Me.chkIsShoSectionText.Size = New System.Drawing.Size(93, 17)
        Me.chkIsShoSectionText.TabIndex = 58
        Me.chkIsShoSectionText.Text = "نمايش متن بند"
        Me.chkIsShoSectionText.UseVisualStyleBackColor = True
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
        '
        'chkIsNasekh
        '
        Me.chkIsNasekh.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsNasekh.AutoSize = True
        Me.chkIsNasekh.Checked = True
        Me.chkIsNasekh.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsNasekh.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsNasekh.Location = New System.Drawing.Point(859, 79)
        Me.chkIsNasekh.Name = "chkIsNasekh"
        Me.chkIsNasekh.Size = New System.Drawing.Size(122, 17)
        Me.chkIsNasekh.TabIndex = 58
        Me.chkIsNasekh.Text = "نمايش اطلاعات نسخ"
        Me.chkIsNasekh.UseVisualStyleBackColor = True
        '
        'chkIsFilterNoteNot
        '
        Me.chkIsFilterNoteNot.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsFilterNoteNot.AutoSize = True
        Me.chkIsFilterNoteNot.Checked = True
        Me.chkIsFilterNoteNot.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsFilterNoteNot.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsFilterNoteNot.ForeColor = System.Drawing.Color.Red
        Me.chkIsFilterNoteNot.Location = New System.Drawing.Point(858, 211)
        Me.chkIsFilterNoteNot.Name = "chkIsFilterNoteNot"
        Me.chkIsFilterNoteNot.Size = New System.Drawing.Size(66, 17)
        Me.chkIsFilterNoteNot.TabIndex = 59
        Me.chkIsFilterNoteNot.Text = "يادداشت"
        Me.chkIsFilterNoteNot.UseVisualStyleBackColor = True
        '
        'chkIsFilterMatnNot
        '
        Me.chkIsFilterMatnNot.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsFilterMatnNot.AutoSize = True
        Me.chkIsFilterMatnNot.Checked = True
        Me.chkIsFilterMatnNot.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsFilterMatnNot.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsFilterMatnNot.ForeColor = System.Drawing.Color.Red
        Me.chkIsFilterMatnNot.Location = New System.Drawing.Point(924, 211)
        Me.chkIsFilterMatnNot.Name = "chkIsFilterMatnNot"
        Me.chkIsFilterMatnNot.Size = New System.Drawing.Size(60, 17)
        Me.chkIsFilterMatnNot.TabIndex = 59
        Me.chkIsFilterMatnNot.Text = "متن بند"
        Me.chkIsFilterMatnNot.UseVisualStyleBackColor = True
        '
        'chkIsFilterFullPathNot
        '
        Me.chkIsFilterFullPathNot.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsFilterFullPathNot.AutoSize = True
        Me.chkIsFilterFullPathNot.Checked = True
        Me.chkIsFilterFullPathNot.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsFilterFullPathNot.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsFilterFullPathNot.ForeColor = System.Drawing.Color.Red
        Me.chkIsFilterFullPathNot.Location = New System.Drawing.Point(984, 211)
        Me.chkIsFilterFullPathNot.Name = "chkIsFilterFullPathNot"
        Me.chkIsFilterFullPathNot.Size = New System.Drawing.Size(78, 17)
        Me.chkIsFilterFullPathNot.TabIndex = 59
        Me.chkIsFilterFullPathNot.Text = "مسير کامل"
        Me.chkIsFilterFullPathNot.UseVisualStyleBackColor = True
        '
        'chkIsFilterCapNot
        '
        Me.chkIsFilterCapNot.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsFilterCapNot.AutoSize = True
        Me.chkIsFilterCapNot.Checked = True
        Me.chkIsFilterCapNot.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsFilterCapNot.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsFilterCapNot.ForeColor = System.Drawing.Color.Red
        Me.chkIsFilterCapNot.Location = New System.Drawing.Point(1062, 211)
        Me.chkIsFilterCapNot.Name = "chkIsFilterCapNot"
        Me.chkIsFilterCapNot.Size = New System.Drawing.Size(52, 17)
        Me.chkIsFilterCapNot.TabIndex = 59
        Me.chkIsFilterCapNot.Text = "عنوان"
        Me.chkIsFilterCapNot.UseVisualStyleBackColor = True
        '
        'chkIsNote
        '
        Me.chkIsNote.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsNote.AutoSize = True
        Me.chkIsNote.Checked = True
        Me.chkIsNote.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsNote.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsNote.Location = New System.Drawing.Point(978, 79)
        Me.chkIsNote.Name = "chkIsNote"
        Me.chkIsNote.Size = New System.Drawing.Size(144, 17)
        Me.chkIsNote.TabIndex = 59
        Me.chkIsNote.Text = "نمايش يادداشت(گردآوري)"
        Me.chkIsNote.UseVisualStyleBackColor = True
        '
        'chkIsShowUsername
        '
        Me.chkIsShowUsername.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsShowUsername.AutoSize = True
        Me.chkIsShowUsername.Checked = True
        Me.chkIsShowUsername.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsShowUsername.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsShowUsername.Location = New System.Drawing.Point(1024, 111)
        Me.chkIsShowUsername.Name = "chkIsShowUsername"
        Me.chkIsShowUsername.Size = New System.Drawing.Size(98, 17)
        Me.chkIsShowUsername.TabIndex = 60
        Me.chkIsShowUsername.Text = "نمايش نام کاربر "
        Me.chkIsShowUsername.UseVisualStyleBackColor = True
        '
        'chkShowOnlyEmptyPhase2And3
        '
        Me.chkShowOnlyEmptyPhase2And3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkShowOnlyEmptyPhase2And3.AutoSize = True
        Me.chkShowOnlyEmptyPhase2And3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkShowOnlyEmptyPhase2And3.Location = New System.Drawing.Point(927, 127)
        Me.chkShowOnlyEmptyPhase2And3.Name = "chkShowOnlyEmptyPhase2And3"
        Me.chkShowOnlyEmptyPhase2And3.Size = New System.Drawing.Size(195, 17)
        Me.chkShowOnlyEmptyPhase2And3.TabIndex = 60
        Me.chkShowOnlyEmptyPhase2And3.Text = "فقط نمايش احکام فاقد اطلاعات نسخ"
        Me.chkShowOnlyEmptyPhase2And3.UseVisualStyleBackColor = True
        '
        'chkIsSecFullPath
        '
        Me.chkIsSecFullPath.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsSecFullPath.AutoSize = True
        Me.chkIsSecFullPath.Checked = True
        Me.chkIsSecFullPath.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsSecFullPath.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsSecFullPath.Location = New System.Drawing.Point(1016, 95)
        Me.chkIsSecFullPath.Name = "chkIsSecFullPath"
        Me.chkIsSecFullPath.Size = New System.Drawing.Size(106, 17)
        Me.chkIsSecFullPath.TabIndex = 60
        Me.chkIsSecFullPath.Text = "نمايش آدرس ماده"
        Me.chkIsSecFullPath.UseVisualStyleBackColor = True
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
        'chkIsFilterNote
        '
        Me.chkIsFilterNote.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsFilterNote.AutoSize = True
        Me.chkIsFilterNote.Checked = True
        Me.chkIsFilterNote.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsFilterNote.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsFilterNote.Location = New System.Drawing.Point(858, 168)
        Me.chkIsFilterNote.Name = "chkIsFilterNote"
        Me.chkIsFilterNote.Size = New System.Drawing.Size(66, 17)
        Me.chkIsFilterNote.TabIndex = 59
        Me.chkIsFilterNote.Text = "يادداشت"
        Me.chkIsFilterNote.UseVisualStyleBackColor = True
        '
        'chkIsFilterMatn
        '
        Me.chkIsFilterMatn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsFilterMatn.AutoSize = True
        Me.chkIsFilterMatn.Checked = True
        Me.chkIsFilterMatn.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsFilterMatn.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsFilterMatn.Location = New System.Drawing.Point(924, 168)
        Me.chkIsFilterMatn.Name = "chkIsFilterMatn"
        Me.chkIsFilterMatn.Size = New System.Drawing.Size(60, 17)
        Me.chkIsFilterMatn.TabIndex = 59
        Me.chkIsFilterMatn.Text = "متن بند"
        Me.chkIsFilterMatn.UseVisualStyleBackColor = True
        '
        'chkIsFilterFullPath
        '
        Me.chkIsFilterFullPath.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsFilterFullPath.AutoSize = True
        Me.chkIsFilterFullPath.Checked = True
        Me.chkIsFilterFullPath.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsFilterFullPath.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsFilterFullPath.Location = New System.Drawing.Point(984, 168)
        Me.chkIsFilterFullPath.Name = "chkIsFilterFullPath"
        Me.chkIsFilterFullPath.Size = New System.Drawing.Size(78, 17)
        Me.chkIsFilterFullPath.TabIndex = 59
        Me.chkIsFilterFullPath.Text = "مسير کامل"
        Me.chkIsFilterFullPath.UseVisualStyleBackColor = True
        '
        'chkIsFilterCap
        '
        Me.chkIsFilterCap.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsFilterCap.AutoSize = True
        Me.chkIsFilterCap.Checked = True
        Me.chkIsFilterCap.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsFilterCap.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsFilterCap.Location = New System.Drawing.Point(1062, 168)
        Me.chkIsFilterCap.Name = "chkIsFilterCap"
        Me.chkIsFilterCap.Size = New System.Drawing.Size(52, 17)
        Me.chkIsFilterCap.TabIndex = 59
        Me.chkIsFilterCap.Text = "عنوان"
        Me.chkIsFilterCap.UseVisualStyleBackColor = True
        '
        'cntMnuExport
        '
        Me.cntMnuExport.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cntMnuExport_settings})
        Me.cntMnuExport.Name = "cntMnuExport"
        Me.cntMnuExport.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cntMnuExport.Size = New System.Drawing.Size(155, 48)
        '
        'cntMnuExport_settings
        '
        Me.cntMnuExport_settings.Name = "cntMnuExport_settings"
        Me.cntMnuExport_settings.Size = New System.Drawing.Size(154, 22)
        Me.cntMnuExport_settings.Text = "تنظيمات خروجي"
        '
        'ucStructure
        '
        Me.ucStructure.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ucStructure.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.ucStructure.CaptionLabal = "به استثناء"
        Me.ucStructure.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucStructure.Location = New System.Drawing.Point(585, 144)
        Me.ucStructure.Name = "ucStructure"
        Me.ucStructure.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ucStructure.Size = New System.Drawing.Size(125, 84)
        Me.ucStructure.TabIndex = 75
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
        Me.ucStatusList.Size = New System.Drawing.Size(125, 141)
        Me.ucStatusList.TabIndex = 75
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
        Me.lstUserRelation.Size = New System.Drawing.Size(191, 145)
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
        Me.lstUser.Size = New System.Drawing.Size(191, 145)
        Me.lstUser.TabIndex = 3
        '
        'lstUserRelationNot
        '
        Me.lstUserRelationNot.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstUserRelationNot.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.lstUserRelationNot.CaptionLabal = "به استثناء"
        Me.lstUserRelationNot.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstUserRelationNot.Location = New System.Drawing.Point(3, 144)
        Me.lstUserRelationNot.Name = "lstUserRelationNot"
        Me.lstUserRelationNot.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lstUserRelationNot.Size = New System.Drawing.Size(191, 84)
        Me.lstUserRelationNot.TabIndex = 61
        '
        'lstUserNot
        '
        Me.lstUserNot.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstUserNot.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.lstUserNot.CaptionLabal = "به استثناء"
        Me.lstUserNot.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstUserNot.Location = New System.Drawing.Point(197, 144)
        Me.lstUserNot.Name = "lstUserNot"
        Me.lstUserNot.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lstUserNot.Size = New System.Drawing.Size(191, 84)
        Me.lstUserNot.TabIndex = 61
        '
        'lstTanghihNot
        '
        Me.lstTanghihNot.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstTanghihNot.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.lstTanghihNot.CaptionLabal = "به استثناء"
        Me.lstTanghihNot.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstTanghihNot.Location = New System.Drawing.Point(391, 144)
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
        Me.lstTanghih.Size = New System.Drawing.Size(191, 141)
        Me.lstTanghih.TabIndex = 61
        '
        'frmSectionWithPlnList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1128, 599)
        Me.Controls.Add(Me.splMain)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Name = "frmSectionWithPlnList"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ليست بندهاي داراي پلان"
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cntMnu.ResumeLayout(False)
        Me.splContent.Panel1.ResumeLayout(False)
        Me.splContent.Panel2.ResumeLayout(False)
        CType(Me.splContent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splContent.ResumeLayout(False)
        Me.splMain.Panel1.ResumeLayout(False)
        Me.splMain.Panel1.PerformLayout()
        Me.splMain.Panel2.ResumeLayout(False)
        CType(Me.splMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splMain.ResumeLayout(False)
        Me.cntMnuExport.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents dgv1 As System.Windows.Forms.DataGridView
    Friend WithEvents btnExport2XML As System.Windows.Forms.Button
    Friend WithEvents cmbPlan As System.Windows.Forms.ComboBox
    Friend WithEvents splContent As System.Windows.Forms.SplitContainer
    Friend WithEvents splMain As System.Windows.Forms.SplitContainer
    Friend WithEvents lstUser As UCListChecked
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtDateF As System.Windows.Forms.TextBox
    Friend WithEvents txtDateFCode As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtDateTo As System.Windows.Forms.TextBox
    Friend WithEvents txtDateTCode As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkIsSecplan As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents chkIsPrinplan As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsNasekh As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsNote As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsSecFullPath As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsShoSectionText As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsShowPlanCaps As System.Windows.Forms.CheckBox
    Friend WithEvents lstTanghih As UCListChecked
    Friend WithEvents lstUserRelation As UCListChecked
    Friend WithEvents cntMnu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cntMnu_approvedCodification As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMnu_noteEffecter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnApprovedLetter As System.Windows.Forms.Button
    Friend WithEvents wb1 As System.Windows.Forms.WebBrowser
    Friend WithEvents chkIsProtocol As System.Windows.Forms.CheckBox
    Friend WithEvents cntMnu_sep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cntMnu_PrimPlan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMnu_SecPlan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtFilter As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ucStatusList As UCListChecked
    Friend WithEvents chkIsShowUsername As System.Windows.Forms.CheckBox
    Friend WithEvents chkHasOtherNaskh As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowOnlyEmptyPhase2And3 As System.Windows.Forms.CheckBox
    Friend WithEvents cntMnu_noteEffecterAllLaw As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMnu_sep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cntMnu_ApprovedRelationList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMnu_ApprovedRelationListEffective As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ucStructure As UCListChecked
    Friend WithEvents chkIsFilterNote As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsFilterMatn As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsFilterFullPath As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsFilterCap As System.Windows.Forms.CheckBox
    Friend WithEvents txtFilterNot As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chkIsFilterNoteNot As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsFilterMatnNot As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsFilterFullPathNot As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsFilterCapNot As System.Windows.Forms.CheckBox
    Friend WithEvents colCaption As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colIsProtocol As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colfullpath As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colsectiontext As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSecText As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPlansCap As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAPPROVEDATELast As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLawNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLawNote As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colsecId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lstTanghihNot As UCListChecked
    Friend WithEvents lstUserRelationNot As UCListChecked
    Friend WithEvents lstUserNot As UCListChecked
    Friend WithEvents cntMnu_approvedRelated As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkIsProtocolNOT As System.Windows.Forms.CheckBox
    Friend WithEvents cntMnuExport As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cntMnuExport_settings As System.Windows.Forms.ToolStripMenuItem
End Class
