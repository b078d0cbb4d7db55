<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportFromWord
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
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgv1 = New System.Windows.Forms.DataGridView()
        Me.colrowno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.coltitlerail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.coltitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colappdaterail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAPPROVEDATELast = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colapprovaldate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colsno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colapprovercaprail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colrulegrouptitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colbodyrail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colbody = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colappcategory = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.coldesc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.collwplancap = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colIDentity = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colexecutercap = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colexecutercaprail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colstatuscap = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colstatuscaprail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.coltopiccap = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.coloriginid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.coleffectivecap = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.coleffectivecaprail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.coleblaghnorail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.coleblaghdaterail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colpublishnorail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colpublishdaterail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colshooradaterail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colrundaterail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.coldeadlinerail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.coleffectionrail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colappcategory1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.mnuAction = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuAction_EditSysLaw = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAction_PlanPrimary = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAction_PlanSecendary = New System.Windows.Forms.ToolStripMenuItem()
        Me.يادداشتهاToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ويرايشعنوانمصوبهToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.تائيدکليToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnImport = New System.Windows.Forms.Button()
        Me.cmbPlan = New System.Windows.Forms.ComboBox()
        Me.btnImportFromSQL2SQL = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkIsComplete = New System.Windows.Forms.CheckBox()
        Me.chkIsSnoNotNull = New System.Windows.Forms.CheckBox()
        Me.chkIsSnoNull = New System.Windows.Forms.CheckBox()
        Me.cntImportCode = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cntImportCode_Sabt = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntImportCodeNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntImportCodeNewNazer = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntImportCode_AllWordFiles = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnImportNew = New System.Windows.Forms.Button()
        Me.chkIsSameCapNot = New System.Windows.Forms.CheckBox()
        Me.cntImportCode_Section = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnuAction.SuspendLayout()
        Me.cntImportCode.SuspendLayout()
        Me.SuspendLayout()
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
        Me.dgv1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colrowno, Me.coltitlerail, Me.coltitle, Me.colappdaterail, Me.colAPPROVEDATELast, Me.colapprovaldate, Me.colsno, Me.colapprovercaprail, Me.colrulegrouptitle, Me.colbodyrail, Me.colbody, Me.colappcategory, Me.coldesc, Me.collwplancap, Me.colIDentity, Me.colexecutercap, Me.colexecutercaprail, Me.colstatuscap, Me.colstatuscaprail, Me.coltopiccap, Me.coloriginid, Me.coleffectivecap, Me.coleffectivecaprail, Me.coleblaghnorail, Me.coleblaghdaterail, Me.colpublishnorail, Me.colpublishdaterail, Me.colshooradaterail, Me.colrundaterail, Me.coldeadlinerail, Me.coleffectionrail, Me.colappcategory1})
        Me.dgv1.ContextMenuStrip = Me.mnuAction
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv1.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgv1.Location = New System.Drawing.Point(7, 118)
        Me.dgv1.Name = "dgv1"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv1.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgv1.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.dgv1.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dgv1.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv1.RowTemplate.Height = 100
        Me.dgv1.Size = New System.Drawing.Size(1086, 629)
        Me.dgv1.TabIndex = 8
        '
        'colrowno
        '
        Me.colrowno.DataPropertyName = "radif"
        Me.colrowno.HeaderText = "رديف"
        Me.colrowno.Name = "colrowno"
        Me.colrowno.Width = 65
        '
        'coltitlerail
        '
        Me.coltitlerail.DataPropertyName = "caption"
        Me.coltitlerail.HeaderText = "عنوان قانون"
        Me.coltitlerail.Name = "coltitlerail"
        Me.coltitlerail.Width = 250
        '
        'coltitle
        '
        Me.coltitle.DataPropertyName = "capsys"
        Me.coltitle.HeaderText = "عنوان قانون سیستمی"
        Me.coltitle.Name = "coltitle"
        Me.coltitle.Width = 250
        '
        'colappdaterail
        '
        Me.colappdaterail.DataPropertyName = "appdate"
        Me.colappdaterail.HeaderText = "تاریخ تصویب"
        Me.colappdaterail.Name = "colappdaterail"
        Me.colappdaterail.Width = 130
        '
        'colAPPROVEDATELast
        '
        Me.colAPPROVEDATELast.DataPropertyName = "APPROVEDATELast"
        Me.colAPPROVEDATELast.HeaderText = "آخرين تاريخ تصويب"
        Me.colAPPROVEDATELast.Name = "colAPPROVEDATELast"
        '
        'colapprovaldate
        '
        Me.colapprovaldate.DataPropertyName = "APPROVEDATE"
        Me.colapprovaldate.HeaderText = "تاریخ تصویب سیستمی"
        Me.colapprovaldate.Name = "colapprovaldate"
        '
        'colsno
        '
        Me.colsno.DataPropertyName = "sno"
        Me.colsno.HeaderText = " ش شناسنامه"
        Me.colsno.Name = "colsno"
        '
        'colapprovercaprail
        '
        Me.colapprovercaprail.DataPropertyName = "approvercap"
        Me.colapprovercaprail.HeaderText = "مراجع تصویب"
        Me.colapprovercaprail.Name = "colapprovercaprail"
        Me.colapprovercaprail.Width = 150
        '
        'colrulegrouptitle
        '
        Me.colrulegrouptitle.DataPropertyName = "approverdesc"
        Me.colrulegrouptitle.HeaderText = "مرجع تصویب سیستمی"
        Me.colrulegrouptitle.Name = "colrulegrouptitle"
        Me.colrulegrouptitle.Width = 150
        '
        'colbodyrail
        '
        Me.colbodyrail.DataPropertyName = "relcap"
        Me.colbodyrail.HeaderText = "مواد مرتبط"
        Me.colbodyrail.Name = "colbodyrail"
        Me.colbodyrail.Width = 300
        '
        'colbody
        '
        Me.colbody.DataPropertyName = "body"
        Me.colbody.HeaderText = "متن مصوبه"
        Me.colbody.Name = "colbody"
        Me.colbody.Visible = False
        Me.colbody.Width = 300
        '
        'colappcategory
        '
        Me.colappcategory.DataPropertyName = "reltype"
        Me.colappcategory.HeaderText = "نوع ارتباط"
        Me.colappcategory.Name = "colappcategory"
        '
        'coldesc
        '
        Me.coldesc.DataPropertyName = "desc1"
        Me.coldesc.HeaderText = "توضیحات (كد اصلي مواد قوانين فرعي)"
        Me.coldesc.Name = "coldesc"
        Me.coldesc.Width = 200
        '
        'collwplancap
        '
        Me.collwplancap.DataPropertyName = "codedesc"
        Me.collwplancap.HeaderText = "کد ساختار موضوعی"
        Me.collwplancap.Name = "collwplancap"
        Me.collwplancap.Width = 150
        '
        'colIDentity
        '
        Me.colIDentity.DataPropertyName = "id"
        Me.colIDentity.HeaderText = "ID"
        Me.colIDentity.Name = "colIDentity"
        Me.colIDentity.Visible = False
        '
        'colexecutercap
        '
        Me.colexecutercap.DataPropertyName = "executercap"
        Me.colexecutercap.HeaderText = "مجریان سیستمی"
        Me.colexecutercap.Name = "colexecutercap"
        Me.colexecutercap.Visible = False
        '
        'colexecutercaprail
        '
        Me.colexecutercaprail.DataPropertyName = "executercapn"
        Me.colexecutercaprail.HeaderText = "مجریان"
        Me.colexecutercaprail.Name = "colexecutercaprail"
        Me.colexecutercaprail.Visible = False
        '
        'colstatuscap
        '
        Me.colstatuscap.DataPropertyName = "statuscap"
        Me.colstatuscap.HeaderText = "وضعیت سیستمی"
        Me.colstatuscap.Name = "colstatuscap"
        Me.colstatuscap.Visible = False
        '
        'colstatuscaprail
        '
        Me.colstatuscaprail.DataPropertyName = "statuscapn"
        Me.colstatuscaprail.HeaderText = "وضعیت"
        Me.colstatuscaprail.Name = "colstatuscaprail"
        Me.colstatuscaprail.Visible = False
        '
        'coltopiccap
        '
        Me.coltopiccap.DataPropertyName = "topiccap"
        Me.coltopiccap.HeaderText = "موضوعات مرتبط"
        Me.coltopiccap.Name = "coltopiccap"
        Me.coltopiccap.Visible = False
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
        Me.coleffectivecap.HeaderText = "اثرگذار سیستمی"
        Me.coleffectivecap.Name = "coleffectivecap"
        Me.coleffectivecap.Visible = False
        Me.coleffectivecap.Width = 200
        '
        'coleffectivecaprail
        '
        Me.coleffectivecaprail.DataPropertyName = "effectivecapn"
        Me.coleffectivecaprail.HeaderText = "اثر گذار راه آهن"
        Me.coleffectivecaprail.Name = "coleffectivecaprail"
        Me.coleffectivecaprail.Visible = False
        Me.coleffectivecaprail.Width = 200
        '
        'coleblaghnorail
        '
        Me.coleblaghnorail.DataPropertyName = "eblaghnon"
        Me.coleblaghnorail.HeaderText = "شماره ابلاغ"
        Me.coleblaghnorail.Name = "coleblaghnorail"
        Me.coleblaghnorail.Visible = False
        '
        'coleblaghdaterail
        '
        Me.coleblaghdaterail.DataPropertyName = "eblaghdaten"
        Me.coleblaghdaterail.HeaderText = "تاریخ ابلاغ"
        Me.coleblaghdaterail.Name = "coleblaghdaterail"
        Me.coleblaghdaterail.Visible = False
        '
        'colpublishnorail
        '
        Me.colpublishnorail.DataPropertyName = "publishnon"
        Me.colpublishnorail.HeaderText = "شماره انتشار"
        Me.colpublishnorail.Name = "colpublishnorail"
        Me.colpublishnorail.Visible = False
        '
        'colpublishdaterail
        '
        Me.colpublishdaterail.DataPropertyName = "publishdaten"
        Me.colpublishdaterail.HeaderText = "تاریخ انتشار"
        Me.colpublishdaterail.Name = "colpublishdaterail"
        Me.colpublishdaterail.Visible = False
        '
        'colshooradaterail
        '
        Me.colshooradaterail.DataPropertyName = "shooradaten"
        Me.colshooradaterail.HeaderText = "تاریخ تایید شورای نگهبان"
        Me.colshooradaterail.Name = "colshooradaterail"
        Me.colshooradaterail.Visible = False
        '
        'colrundaterail
        '
        Me.colrundaterail.DataPropertyName = "rundaten"
        Me.colrundaterail.HeaderText = "تاریخ اجرا"
        Me.colrundaterail.Name = "colrundaterail"
        Me.colrundaterail.Visible = False
        '
        'coldeadlinerail
        '
        Me.coldeadlinerail.DataPropertyName = "deadlinen"
        Me.coldeadlinerail.HeaderText = "مهلت اعتبار"
        Me.coldeadlinerail.Name = "coldeadlinerail"
        Me.coldeadlinerail.Visible = False
        '
        'coleffectionrail
        '
        Me.coleffectionrail.DataPropertyName = "effectionn"
        Me.coleffectionrail.HeaderText = "متاثر راه آهن"
        Me.coleffectionrail.Name = "coleffectionrail"
        Me.coleffectionrail.Visible = False
        '
        'colappcategory1
        '
        Me.colappcategory1.DataPropertyName = "f_lwplanid"
        Me.colappcategory1.HeaderText = "f_lwplanid"
        Me.colappcategory1.Name = "colappcategory1"
        Me.colappcategory1.Visible = False
        '
        'mnuAction
        '
        Me.mnuAction.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAction_EditSysLaw, Me.mnuAction_PlanPrimary, Me.mnuAction_PlanSecendary, Me.يادداشتهاToolStripMenuItem, Me.ويرايشعنوانمصوبهToolStripMenuItem, Me.تائيدکليToolStripMenuItem})
        Me.mnuAction.Name = "mnuAction"
        Me.mnuAction.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.mnuAction.Size = New System.Drawing.Size(228, 136)
        '
        'mnuAction_EditSysLaw
        '
        Me.mnuAction_EditSysLaw.Name = "mnuAction_EditSysLaw"
        Me.mnuAction_EditSysLaw.Size = New System.Drawing.Size(227, 22)
        Me.mnuAction_EditSysLaw.Text = "اصلاح مصوبه متناظر در سامانه"
        '
        'mnuAction_PlanPrimary
        '
        Me.mnuAction_PlanPrimary.Name = "mnuAction_PlanPrimary"
        Me.mnuAction_PlanPrimary.Size = New System.Drawing.Size(227, 22)
        Me.mnuAction_PlanPrimary.Text = "اختصاص کد اصلي"
        '
        'mnuAction_PlanSecendary
        '
        Me.mnuAction_PlanSecendary.Name = "mnuAction_PlanSecendary"
        Me.mnuAction_PlanSecendary.Size = New System.Drawing.Size(227, 22)
        Me.mnuAction_PlanSecendary.Text = "اختصاص کد فرعي"
        '
        'يادداشتهاToolStripMenuItem
        '
        Me.يادداشتهاToolStripMenuItem.Name = "يادداشتهاToolStripMenuItem"
        Me.يادداشتهاToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.يادداشتهاToolStripMenuItem.Text = "يادداشت ها"
        '
        'ويرايشعنوانمصوبهToolStripMenuItem
        '
        Me.ويرايشعنوانمصوبهToolStripMenuItem.Name = "ويرايشعنوانمصوبهToolStripMenuItem"
        Me.ويرايشعنوانمصوبهToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.ويرايشعنوانمصوبهToolStripMenuItem.Text = "ويرايش عنوان مصوبه"
        '
        'تائيدکليToolStripMenuItem
        '
        Me.تائيدکليToolStripMenuItem.Name = "تائيدکليToolStripMenuItem"
        Me.تائيدکليToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.تائيدکليToolStripMenuItem.Text = "تائيد کلي"
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(821, 51)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 16)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "کد موضوعی"
        '
        'btnImport
        '
        Me.btnImport.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnImport.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnImport.Location = New System.Drawing.Point(908, 2)
        Me.btnImport.Name = "btnImport"
        Me.btnImport.Size = New System.Drawing.Size(177, 50)
        Me.btnImport.TabIndex = 5
        Me.btnImport.Text = "انتخاب فایل و شروع تبدیل سیستماتیک اطلاعات"
        Me.btnImport.UseVisualStyleBackColor = False
        '
        'cmbPlan
        '
        Me.cmbPlan.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbPlan.FormattingEnabled = True
        Me.cmbPlan.Location = New System.Drawing.Point(12, 48)
        Me.cmbPlan.Name = "cmbPlan"
        Me.cmbPlan.Size = New System.Drawing.Size(810, 24)
        Me.cmbPlan.TabIndex = 9
        '
        'btnImportFromSQL2SQL
        '
        Me.btnImportFromSQL2SQL.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnImportFromSQL2SQL.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnImportFromSQL2SQL.Location = New System.Drawing.Point(908, 67)
        Me.btnImportFromSQL2SQL.Name = "btnImportFromSQL2SQL"
        Me.btnImportFromSQL2SQL.Size = New System.Drawing.Size(177, 50)
        Me.btnImportFromSQL2SQL.TabIndex = 5
        Me.btnImportFromSQL2SQL.Text = "دريافت اطلاعات از جدول معادل فايل وردي"
        Me.btnImportFromSQL2SQL.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(893, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(208, 16)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "   يا            يا            يا            يا   "
        '
        'chkIsComplete
        '
        Me.chkIsComplete.AutoSize = True
        Me.chkIsComplete.Checked = True
        Me.chkIsComplete.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsComplete.Location = New System.Drawing.Point(382, 12)
        Me.chkIsComplete.Name = "chkIsComplete"
        Me.chkIsComplete.Size = New System.Drawing.Size(123, 20)
        Me.chkIsComplete.TabIndex = 10
        Me.chkIsComplete.Text = "نمايش همه موارد"
        Me.chkIsComplete.UseVisualStyleBackColor = True
        '
        'chkIsSnoNotNull
        '
        Me.chkIsSnoNotNull.AutoSize = True
        Me.chkIsSnoNotNull.Location = New System.Drawing.Point(177, 12)
        Me.chkIsSnoNotNull.Name = "chkIsSnoNotNull"
        Me.chkIsSnoNotNull.Size = New System.Drawing.Size(197, 20)
        Me.chkIsSnoNotNull.TabIndex = 10
        Me.chkIsSnoNotNull.Text = "نمايش موارد معادل سازي شده"
        Me.chkIsSnoNotNull.UseVisualStyleBackColor = True
        '
        'chkIsSnoNull
        '
        Me.chkIsSnoNull.AutoSize = True
        Me.chkIsSnoNull.Location = New System.Drawing.Point(16, 12)
        Me.chkIsSnoNull.Name = "chkIsSnoNull"
        Me.chkIsSnoNull.Size = New System.Drawing.Size(153, 20)
        Me.chkIsSnoNull.TabIndex = 10
        Me.chkIsSnoNull.Text = "نمايش موارد پيدا نشده"
        Me.chkIsSnoNull.UseVisualStyleBackColor = True
        '
        'cntImportCode
        '
        Me.cntImportCode.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cntImportCode_Sabt, Me.cntImportCodeNew, Me.cntImportCodeNewNazer, Me.cntImportCode_AllWordFiles, Me.cntImportCode_Section})
        Me.cntImportCode.Name = "cntImportCode"
        Me.cntImportCode.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cntImportCode.Size = New System.Drawing.Size(428, 136)
        '
        'cntImportCode_Sabt
        '
        Me.cntImportCode_Sabt.Name = "cntImportCode_Sabt"
        Me.cntImportCode_Sabt.Size = New System.Drawing.Size(427, 22)
        Me.cntImportCode_Sabt.Text = "ورود اطلاعات کد ثبت از جدول approvedmajlessabt"
        Me.cntImportCode_Sabt.Visible = False
        '
        'cntImportCodeNew
        '
        Me.cntImportCodeNew.Name = "cntImportCodeNew"
        Me.cntImportCodeNew.Size = New System.Drawing.Size(427, 22)
        Me.cntImportCodeNew.Text = "انتخاب فایل و شروع تبدیل سیستماتیک اطلاعات با روش جديد"
        '
        'cntImportCodeNewNazer
        '
        Me.cntImportCodeNewNazer.Name = "cntImportCodeNewNazer"
        Me.cntImportCodeNewNazer.Size = New System.Drawing.Size(427, 22)
        Me.cntImportCodeNewNazer.Text = "انتخاب فايل تکميلي ناظر و شروع تبديل سيستماتيک اطلاعات با روش جديد"
        '
        'cntImportCode_AllWordFiles
        '
        Me.cntImportCode_AllWordFiles.Name = "cntImportCode_AllWordFiles"
        Me.cntImportCode_AllWordFiles.Size = New System.Drawing.Size(427, 22)
        Me.cntImportCode_AllWordFiles.Text = "دريافت همه فايلهاي وردي و تبديل سيستماتيک آنها"
        '
        'btnImportNew
        '
        Me.btnImportNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnImportNew.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnImportNew.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnImportNew.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnImportNew.Location = New System.Drawing.Point(562, 6)
        Me.btnImportNew.Name = "btnImportNew"
        Me.btnImportNew.Size = New System.Drawing.Size(338, 36)
        Me.btnImportNew.TabIndex = 5
        Me.btnImportNew.Text = "انتخاب فایل و شروع تبدیل سیستماتیک اطلاعات با روش جديد"
        Me.btnImportNew.UseVisualStyleBackColor = False
        '
        'chkIsSameCapNot
        '
        Me.chkIsSameCapNot.AutoSize = True
        Me.chkIsSameCapNot.Location = New System.Drawing.Point(314, 83)
        Me.chkIsSameCapNot.Name = "chkIsSameCapNot"
        Me.chkIsSameCapNot.Size = New System.Drawing.Size(191, 20)
        Me.chkIsSameCapNot.TabIndex = 10
        Me.chkIsSameCapNot.Text = "نمايش عنوان هاي غير يکسان"
        Me.chkIsSameCapNot.UseVisualStyleBackColor = True
        '
        'cntImportCode_Section
        '
        Me.cntImportCode_Section.Name = "cntImportCode_Section"
        Me.cntImportCode_Section.Size = New System.Drawing.Size(427, 22)
        Me.cntImportCode_Section.Text = "پردازش کدهاي اصلي و فرعي مواد و تبصره ها"
        '
        'frmImportFromWord
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1097, 753)
        Me.ContextMenuStrip = Me.cntImportCode
        Me.Controls.Add(Me.chkIsSnoNotNull)
        Me.Controls.Add(Me.chkIsSnoNull)
        Me.Controls.Add(Me.chkIsSameCapNot)
        Me.Controls.Add(Me.chkIsComplete)
        Me.Controls.Add(Me.cmbPlan)
        Me.Controls.Add(Me.dgv1)
        Me.Controls.Add(Me.btnImportFromSQL2SQL)
        Me.Controls.Add(Me.btnImportNew)
        Me.Controls.Add(Me.btnImport)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmImportFromWord"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "فرم مدیریت دریافت اطلاعات کدهای موضوعی از فایل ورد"
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnuAction.ResumeLayout(False)
        Me.cntImportCode.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgv1 As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnImport As System.Windows.Forms.Button
    Friend WithEvents cmbPlan As System.Windows.Forms.ComboBox
    Friend WithEvents mnuAction As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuAction_EditSysLaw As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAction_PlanPrimary As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAction_PlanSecendary As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents يادداشتهاToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ويرايشعنوانمصوبهToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents تائيدکليToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnImportFromSQL2SQL As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkIsComplete As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsSnoNotNull As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsSnoNull As System.Windows.Forms.CheckBox
    Friend WithEvents cntImportCode As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cntImportCode_Sabt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnImportNew As System.Windows.Forms.Button
    Friend WithEvents cntImportCodeNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkIsSameCapNot As System.Windows.Forms.CheckBox
    Friend WithEvents colrowno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coltitlerail As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coltitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colappdaterail As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAPPROVEDATELast As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colapprovaldate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colsno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colapprovercaprail As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colrulegrouptitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colbodyrail As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colbody As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colappcategory As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coldesc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents collwplancap As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colIDentity As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colexecutercap As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colexecutercaprail As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colstatuscap As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colstatuscaprail As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coltopiccap As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coloriginid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coleffectivecap As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coleffectivecaprail As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coleblaghnorail As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coleblaghdaterail As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colpublishnorail As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colpublishdaterail As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colshooradaterail As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colrundaterail As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coldeadlinerail As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coleffectionrail As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colappcategory1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cntImportCodeNewNazer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntImportCode_AllWordFiles As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntImportCode_Section As System.Windows.Forms.ToolStripMenuItem
End Class
