Partial Class frmRailWayImport
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btnInternalApproved = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtPlanId = New System.Windows.Forms.TextBox()
        Me.dgv1 = New System.Windows.Forms.DataGridView()
        Me.coltitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colIDentity = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.coltitlerail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colrowno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colrulegrouptitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colapprovercaprail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colapprovaldate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colappdaterail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colexecutercap = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colexecutercaprail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colstatuscap = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colstatuscaprail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.coltopiccap = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.coloriginid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.coleffectivecap = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.coleffectivecaprail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colbody = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colbodyrail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.coleblaghnorail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.coleblaghdaterail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colpublishnorail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colpublishdaterail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colshooradaterail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colrundaterail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.coldeadlinerail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.coleffectionrail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colappcategory = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colappcategory1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.mnu1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnu_Codofication = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_ApprovalsPlanning = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblPlanCap = New System.Windows.Forms.Label()
        Me.btnGhavanin = New System.Windows.Forms.Button()
        Me.btnProtocols = New System.Windows.Forms.Button()
        Me.btnReg = New System.Windows.Forms.Button()
        Me.btnInternal_ErrorList = New System.Windows.Forms.Button()
        Me.chkIsSnoNull = New System.Windows.Forms.CheckBox()
        Me.chkIsCapNotSame = New System.Windows.Forms.CheckBox()
        Me.chkIsDateNotSame = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtResualtCount = New System.Windows.Forms.TextBox()
        Me.chkIsNotShowSame = New System.Windows.Forms.CheckBox()
        Me.btnSQL2MySQL_2WebSite = New System.Windows.Forms.Button()
        Me.btnProcessRepSec = New System.Windows.Forms.Button()
        Me.btnProtocols_SecPlan = New System.Windows.Forms.Button()
        Me.btnUpdateProtocolLawType = New System.Windows.Forms.Button()
        Me.btnInsertStatusNote = New System.Windows.Forms.Button()
        Me.btnInternalRegu = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.lstError = New System.Windows.Forms.ListBox()
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnu1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnInternalApproved
        '
        Me.btnInternalApproved.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnInternalApproved.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnInternalApproved.Location = New System.Drawing.Point(696, 12)
        Me.btnInternalApproved.Name = "btnInternalApproved"
        Me.btnInternalApproved.Size = New System.Drawing.Size(215, 30)
        Me.btnInternalApproved.TabIndex = 0
        Me.btnInternalApproved.Text = "قوانین تنقیحی داخلی / بين الملل"
        Me.btnInternalApproved.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label1.Location = New System.Drawing.Point(550, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(142, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "(ID)شناسه ساختار موضوعي"
        '
        'txtPlanId
        '
        Me.txtPlanId.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPlanId.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtPlanId.Location = New System.Drawing.Point(456, 16)
        Me.txtPlanId.Name = "txtPlanId"
        Me.txtPlanId.Size = New System.Drawing.Size(91, 21)
        Me.txtPlanId.TabIndex = 3
        Me.txtPlanId.Text = "758"
        '
        'dgv1
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgv1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.coltitle, Me.colIDentity, Me.coltitlerail, Me.colrowno, Me.colrulegrouptitle, Me.colapprovercaprail, Me.colapprovaldate, Me.colappdaterail, Me.colexecutercap, Me.colexecutercaprail, Me.colstatuscap, Me.colstatuscaprail, Me.coltopiccap, Me.coloriginid, Me.coleffectivecap, Me.coleffectivecaprail, Me.colbody, Me.colbodyrail, Me.coleblaghnorail, Me.coleblaghdaterail, Me.colpublishnorail, Me.colpublishdaterail, Me.colshooradaterail, Me.colrundaterail, Me.coldeadlinerail, Me.coleffectionrail, Me.colappcategory, Me.colappcategory1})
        Me.dgv1.ContextMenuStrip = Me.mnu1
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv1.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgv1.Location = New System.Drawing.Point(1, 144)
        Me.dgv1.Name = "dgv1"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv1.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgv1.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.dgv1.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dgv1.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv1.RowTemplate.Height = 100
        Me.dgv1.Size = New System.Drawing.Size(910, 436)
        Me.dgv1.TabIndex = 4
        '
        'coltitle
        '
        Me.coltitle.DataPropertyName = "title"
        Me.coltitle.HeaderText = "عنوان قانون"
        Me.coltitle.Name = "coltitle"
        Me.coltitle.Width = 250
        '
        'colIDentity
        '
        Me.colIDentity.DataPropertyName = "id"
        Me.colIDentity.HeaderText = "ID"
        Me.colIDentity.Name = "colIDentity"
        Me.colIDentity.Visible = False
        '
        'coltitlerail
        '
        Me.coltitlerail.DataPropertyName = "titlerail"
        Me.coltitlerail.HeaderText = "عنوان مصوبه راه آهن"
        Me.coltitlerail.Name = "coltitlerail"
        Me.coltitlerail.Width = 250
        '
        'colrowno
        '
        Me.colrowno.DataPropertyName = "rowno"
        Me.colrowno.HeaderText = "rowno"
        Me.colrowno.Name = "colrowno"
        Me.colrowno.Visible = False
        '
        'colrulegrouptitle
        '
        Me.colrulegrouptitle.DataPropertyName = "rulegrouptitle"
        Me.colrulegrouptitle.HeaderText = "مرجع تصویب"
        Me.colrulegrouptitle.Name = "colrulegrouptitle"
        Me.colrulegrouptitle.Width = 150
        '
        'colapprovercaprail
        '
        Me.colapprovercaprail.DataPropertyName = "approvercaprail"
        Me.colapprovercaprail.HeaderText = "مراجع تصویب راه آهن"
        Me.colapprovercaprail.Name = "colapprovercaprail"
        Me.colapprovercaprail.Width = 150
        '
        'colapprovaldate
        '
        Me.colapprovaldate.DataPropertyName = "approvaldate"
        Me.colapprovaldate.HeaderText = "تاریخ تصویب"
        Me.colapprovaldate.Name = "colapprovaldate"
        '
        'colappdaterail
        '
        Me.colappdaterail.DataPropertyName = "appdaterail"
        Me.colappdaterail.HeaderText = "تاریخ تصویب راه آهن"
        Me.colappdaterail.Name = "colappdaterail"
        Me.colappdaterail.Width = 130
        '
        'colexecutercap
        '
        Me.colexecutercap.DataPropertyName = "executercap"
        Me.colexecutercap.HeaderText = "مجریان"
        Me.colexecutercap.Name = "colexecutercap"
        '
        'colexecutercaprail
        '
        Me.colexecutercaprail.DataPropertyName = "executercaprail"
        Me.colexecutercaprail.HeaderText = "مجریان راه آهن"
        Me.colexecutercaprail.Name = "colexecutercaprail"
        '
        'colstatuscap
        '
        Me.colstatuscap.DataPropertyName = "statuscap"
        Me.colstatuscap.HeaderText = "وضعیت"
        Me.colstatuscap.Name = "colstatuscap"
        '
        'colstatuscaprail
        '
        Me.colstatuscaprail.DataPropertyName = "statuscaprail"
        Me.colstatuscaprail.HeaderText = "وضعیت مصوبه راه آهن"
        Me.colstatuscaprail.Name = "colstatuscaprail"
        '
        'coltopiccap
        '
        Me.coltopiccap.DataPropertyName = "topiccap"
        Me.coltopiccap.HeaderText = "موضوعات مرتبط"
        Me.coltopiccap.Name = "coltopiccap"
        '
        'coloriginid
        '
        Me.coloriginid.DataPropertyName = "originid"
        Me.coloriginid.HeaderText = "originid"
        Me.coloriginid.Name = "coloriginid"
        Me.coloriginid.Visible = False
        '
        'coleffectivecap
        '
        Me.coleffectivecap.DataPropertyName = "effectivecap"
        Me.coleffectivecap.HeaderText = "اثرگذار"
        Me.coleffectivecap.Name = "coleffectivecap"
        Me.coleffectivecap.Width = 200
        '
        'coleffectivecaprail
        '
        Me.coleffectivecaprail.DataPropertyName = "effectivecaprail"
        Me.coleffectivecaprail.HeaderText = "اثر گذار راه آهن"
        Me.coleffectivecaprail.Name = "coleffectivecaprail"
        Me.coleffectivecaprail.Width = 200
        '
        'colbody
        '
        Me.colbody.DataPropertyName = "body"
        Me.colbody.HeaderText = "متن مصوبه"
        Me.colbody.Name = "colbody"
        Me.colbody.Width = 300
        '
        'colbodyrail
        '
        Me.colbodyrail.DataPropertyName = "bodyrail"
        Me.colbodyrail.HeaderText = "متن مصوبه راه آهن"
        Me.colbodyrail.Name = "colbodyrail"
        Me.colbodyrail.Width = 300
        '
        'coleblaghnorail
        '
        Me.coleblaghnorail.DataPropertyName = "eblaghnorail"
        Me.coleblaghnorail.HeaderText = "شماره ابلاغ"
        Me.coleblaghnorail.Name = "coleblaghnorail"
        '
        'coleblaghdaterail
        '
        Me.coleblaghdaterail.DataPropertyName = "eblaghdaterail"
        Me.coleblaghdaterail.HeaderText = "تاریخ ابلاغ"
        Me.coleblaghdaterail.Name = "coleblaghdaterail"
        '
        'colpublishnorail
        '
        Me.colpublishnorail.DataPropertyName = "publishnorail"
        Me.colpublishnorail.HeaderText = "شماره انتشار"
        Me.colpublishnorail.Name = "colpublishnorail"
        '
        'colpublishdaterail
        '
        Me.colpublishdaterail.DataPropertyName = "publishdaterail"
        Me.colpublishdaterail.HeaderText = "تاریخ انتشار"
        Me.colpublishdaterail.Name = "colpublishdaterail"
        '
        'colshooradaterail
        '
        Me.colshooradaterail.DataPropertyName = "shooradaterail"
        Me.colshooradaterail.HeaderText = "تاریخ تایید شورای نگهبان"
        Me.colshooradaterail.Name = "colshooradaterail"
        '
        'colrundaterail
        '
        Me.colrundaterail.DataPropertyName = "rundaterail"
        Me.colrundaterail.HeaderText = "تاریخ اجرا"
        Me.colrundaterail.Name = "colrundaterail"
        '
        'coldeadlinerail
        '
        Me.coldeadlinerail.DataPropertyName = "deadlinerail"
        Me.coldeadlinerail.HeaderText = "مهلت اعتبار"
        Me.coldeadlinerail.Name = "coldeadlinerail"
        '
        'coleffectionrail
        '
        Me.coleffectionrail.DataPropertyName = "effectionrail"
        Me.coleffectionrail.HeaderText = "متاثر راه آهن"
        Me.coleffectionrail.Name = "coleffectionrail"
        '
        'colappcategory
        '
        Me.colappcategory.DataPropertyName = "appcategorycap"
        Me.colappcategory.HeaderText = "طبقه بندی حوزه ریلی"
        Me.colappcategory.Name = "colappcategory"
        '
        'colappcategory1
        '
        Me.colappcategory1.DataPropertyName = "appcategory"
        Me.colappcategory1.HeaderText = "appcategory"
        Me.colappcategory1.Name = "colappcategory1"
        Me.colappcategory1.Visible = False
        '
        'mnu1
        '
        Me.mnu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_Codofication, Me.mnu_ApprovalsPlanning})
        Me.mnu1.Name = "mnu1"
        Me.mnu1.Size = New System.Drawing.Size(201, 48)
        '
        'mnu_Codofication
        '
        Me.mnu_Codofication.Name = "mnu_Codofication"
        Me.mnu_Codofication.Size = New System.Drawing.Size(200, 22)
        Me.mnu_Codofication.Text = "مشاهده فرم کديفيکاسيون"
        '
        'mnu_ApprovalsPlanning
        '
        Me.mnu_ApprovalsPlanning.Name = "mnu_ApprovalsPlanning"
        Me.mnu_ApprovalsPlanning.Size = New System.Drawing.Size(200, 22)
        Me.mnu_ApprovalsPlanning.Text = "مشاهده فرم مديريت پلان"
        '
        'lblPlanCap
        '
        Me.lblPlanCap.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPlanCap.AutoSize = True
        Me.lblPlanCap.Location = New System.Drawing.Point(74, 16)
        Me.lblPlanCap.Name = "lblPlanCap"
        Me.lblPlanCap.Size = New System.Drawing.Size(0, 16)
        Me.lblPlanCap.TabIndex = 5
        '
        'btnGhavanin
        '
        Me.btnGhavanin.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnGhavanin.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnGhavanin.Location = New System.Drawing.Point(597, 48)
        Me.btnGhavanin.Name = "btnGhavanin"
        Me.btnGhavanin.Size = New System.Drawing.Size(314, 30)
        Me.btnGhavanin.TabIndex = 0
        Me.btnGhavanin.Text = "قوانين داخلي"
        Me.btnGhavanin.UseVisualStyleBackColor = False
        '
        'btnProtocols
        '
        Me.btnProtocols.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnProtocols.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnProtocols.Location = New System.Drawing.Point(396, 48)
        Me.btnProtocols.Name = "btnProtocols"
        Me.btnProtocols.Size = New System.Drawing.Size(169, 30)
        Me.btnProtocols.TabIndex = 0
        Me.btnProtocols.Text = "قوانين بين المللي"
        Me.btnProtocols.UseVisualStyleBackColor = False
        '
        'btnReg
        '
        Me.btnReg.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnReg.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnReg.Location = New System.Drawing.Point(327, 48)
        Me.btnReg.Name = "btnReg"
        Me.btnReg.Size = New System.Drawing.Size(65, 30)
        Me.btnReg.TabIndex = 0
        Me.btnReg.Text = "مقررات"
        Me.btnReg.UseVisualStyleBackColor = False
        '
        'btnInternal_ErrorList
        '
        Me.btnInternal_ErrorList.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnInternal_ErrorList.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnInternal_ErrorList.Location = New System.Drawing.Point(717, 84)
        Me.btnInternal_ErrorList.Name = "btnInternal_ErrorList"
        Me.btnInternal_ErrorList.Size = New System.Drawing.Size(194, 30)
        Me.btnInternal_ErrorList.TabIndex = 0
        Me.btnInternal_ErrorList.Text = "ليست مغايرتهاي قوانين داخلي"
        Me.btnInternal_ErrorList.UseVisualStyleBackColor = False
        '
        'chkIsSnoNull
        '
        Me.chkIsSnoNull.AutoSize = True
        Me.chkIsSnoNull.Location = New System.Drawing.Point(828, 118)
        Me.chkIsSnoNull.Name = "chkIsSnoNull"
        Me.chkIsSnoNull.Size = New System.Drawing.Size(81, 20)
        Me.chkIsSnoNull.TabIndex = 6
        Me.chkIsSnoNull.Text = "پيدا نشده"
        Me.chkIsSnoNull.UseVisualStyleBackColor = True
        '
        'chkIsCapNotSame
        '
        Me.chkIsCapNotSame.AutoSize = True
        Me.chkIsCapNotSame.Location = New System.Drawing.Point(717, 118)
        Me.chkIsCapNotSame.Name = "chkIsCapNotSame"
        Me.chkIsCapNotSame.Size = New System.Drawing.Size(107, 20)
        Me.chkIsCapNotSame.TabIndex = 6
        Me.chkIsCapNotSame.Text = "مغايرت عنواني"
        Me.chkIsCapNotSame.UseVisualStyleBackColor = True
        '
        'chkIsDateNotSame
        '
        Me.chkIsDateNotSame.AutoSize = True
        Me.chkIsDateNotSame.Location = New System.Drawing.Point(576, 118)
        Me.chkIsDateNotSame.Name = "chkIsDateNotSame"
        Me.chkIsDateNotSame.Size = New System.Drawing.Size(134, 20)
        Me.chkIsDateNotSame.TabIndex = 6
        Me.chkIsDateNotSame.Text = "مغايرت تاريخ تصويب"
        Me.chkIsDateNotSame.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label2.Location = New System.Drawing.Point(297, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(153, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "تعداد نمايش داده شده در ليست"
        '
        'txtResualtCount
        '
        Me.txtResualtCount.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtResualtCount.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtResualtCount.Enabled = False
        Me.txtResualtCount.Location = New System.Drawing.Point(205, 16)
        Me.txtResualtCount.Name = "txtResualtCount"
        Me.txtResualtCount.ReadOnly = True
        Me.txtResualtCount.Size = New System.Drawing.Size(91, 23)
        Me.txtResualtCount.TabIndex = 3
        '
        'chkIsNotShowSame
        '
        Me.chkIsNotShowSame.AutoSize = True
        Me.chkIsNotShowSame.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsNotShowSame.Location = New System.Drawing.Point(12, 18)
        Me.chkIsNotShowSame.Name = "chkIsNotShowSame"
        Me.chkIsNotShowSame.Size = New System.Drawing.Size(182, 17)
        Me.chkIsNotShowSame.TabIndex = 7
        Me.chkIsNotShowSame.Text = "عدم نمايش مشابهت هاي عنواني"
        Me.chkIsNotShowSame.UseVisualStyleBackColor = True
        '
        'btnSQL2MySQL_2WebSite
        '
        Me.btnSQL2MySQL_2WebSite.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSQL2MySQL_2WebSite.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnSQL2MySQL_2WebSite.Location = New System.Drawing.Point(1, 47)
        Me.btnSQL2MySQL_2WebSite.Name = "btnSQL2MySQL_2WebSite"
        Me.btnSQL2MySQL_2WebSite.Size = New System.Drawing.Size(172, 30)
        Me.btnSQL2MySQL_2WebSite.TabIndex = 0
        Me.btnSQL2MySQL_2WebSite.Text = "SQL to MySQL(Web Site)"
        Me.btnSQL2MySQL_2WebSite.UseVisualStyleBackColor = False
        '
        'btnProcessRepSec
        '
        Me.btnProcessRepSec.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnProcessRepSec.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnProcessRepSec.Location = New System.Drawing.Point(576, 84)
        Me.btnProcessRepSec.Name = "btnProcessRepSec"
        Me.btnProcessRepSec.Size = New System.Drawing.Size(135, 30)
        Me.btnProcessRepSec.TabIndex = 0
        Me.btnProcessRepSec.Text = "پردازش احکام"
        Me.btnProcessRepSec.UseVisualStyleBackColor = False
        '
        'btnProtocols_SecPlan
        '
        Me.btnProtocols_SecPlan.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnProtocols_SecPlan.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnProtocols_SecPlan.Location = New System.Drawing.Point(396, 78)
        Me.btnProtocols_SecPlan.Name = "btnProtocols_SecPlan"
        Me.btnProtocols_SecPlan.Size = New System.Drawing.Size(169, 30)
        Me.btnProtocols_SecPlan.TabIndex = 0
        Me.btnProtocols_SecPlan.Text = "پردازش احکام کد نخورده"
        Me.btnProtocols_SecPlan.UseVisualStyleBackColor = False
        '
        'btnUpdateProtocolLawType
        '
        Me.btnUpdateProtocolLawType.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnUpdateProtocolLawType.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnUpdateProtocolLawType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnUpdateProtocolLawType.Location = New System.Drawing.Point(396, 109)
        Me.btnUpdateProtocolLawType.Name = "btnUpdateProtocolLawType"
        Me.btnUpdateProtocolLawType.Size = New System.Drawing.Size(169, 34)
        Me.btnUpdateProtocolLawType.TabIndex = 0
        Me.btnUpdateProtocolLawType.Text = "بروزرساني طبقه مصوبات -  موافقنامه ها"
        Me.btnUpdateProtocolLawType.UseVisualStyleBackColor = False
        '
        'btnInsertStatusNote
        '
        Me.btnInsertStatusNote.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnInsertStatusNote.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnInsertStatusNote.Location = New System.Drawing.Point(1, 78)
        Me.btnInsertStatusNote.Name = "btnInsertStatusNote"
        Me.btnInsertStatusNote.Size = New System.Drawing.Size(172, 65)
        Me.btnInsertStatusNote.TabIndex = 0
        Me.btnInsertStatusNote.Text = "ايجاد يادداشتهاي مرتبط با وضعيتها"
        Me.btnInsertStatusNote.UseVisualStyleBackColor = False
        '
        'btnInternalRegu
        '
        Me.btnInternalRegu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnInternalRegu.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnInternalRegu.Location = New System.Drawing.Point(174, 47)
        Me.btnInternalRegu.Name = "btnInternalRegu"
        Me.btnInternalRegu.Size = New System.Drawing.Size(151, 30)
        Me.btnInternalRegu.TabIndex = 0
        Me.btnInternalRegu.Text = "1. مقررات داخلي"
        Me.btnInternalRegu.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button1.Location = New System.Drawing.Point(174, 78)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(151, 30)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "2. مقررات داخلي"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'lstError
        '
        Me.lstError.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstError.FormattingEnabled = True
        Me.lstError.ItemHeight = 16
        Me.lstError.Location = New System.Drawing.Point(1, 584)
        Me.lstError.Name = "lstError"
        Me.lstError.Size = New System.Drawing.Size(910, 100)
        Me.lstError.TabIndex = 8
        '
        'frmRailWayImport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(914, 692)
        Me.Controls.Add(Me.lstError)
        Me.Controls.Add(Me.chkIsNotShowSame)
        Me.Controls.Add(Me.chkIsDateNotSame)
        Me.Controls.Add(Me.chkIsCapNotSame)
        Me.Controls.Add(Me.chkIsSnoNull)
        Me.Controls.Add(Me.lblPlanCap)
        Me.Controls.Add(Me.dgv1)
        Me.Controls.Add(Me.txtResualtCount)
        Me.Controls.Add(Me.txtPlanId)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnInsertStatusNote)
        Me.Controls.Add(Me.btnSQL2MySQL_2WebSite)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.btnInternalRegu)
        Me.Controls.Add(Me.btnReg)
        Me.Controls.Add(Me.btnUpdateProtocolLawType)
        Me.Controls.Add(Me.btnProtocols_SecPlan)
        Me.Controls.Add(Me.btnProtocols)
        Me.Controls.Add(Me.btnProcessRepSec)
        Me.Controls.Add(Me.btnInternal_ErrorList)
        Me.Controls.Add(Me.btnGhavanin)
        Me.Controls.Add(Me.btnInternalApproved)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmRailWayImport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "فرم کانورت اطلاعات تنقيحي حوزه حمل و نقل ريلي"
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnu1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnInternalApproved As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtPlanId As System.Windows.Forms.TextBox
    Friend WithEvents dgv1 As System.Windows.Forms.DataGridView
    Friend WithEvents lstError As System.Windows.Forms.ListBox
End Class
