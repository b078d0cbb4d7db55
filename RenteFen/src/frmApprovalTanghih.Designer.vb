Partial Class frmApprovalTanghih
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.wb1 = New System.Windows.Forms.WebBrowser()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmblwLawTanghih = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmblwLawStatus = New System.Windows.Forms.ComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cntMnuNote = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cntMnuNote_effectionLawCodification = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMnuNote_effecterLawCodification = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMnuNote_sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cntMnuNote_mygroup = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMnuNote_Nezarat = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMnuNote_Mojri = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMnuNote_Advar = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMnuNote_OtherCode = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMnuNote_time = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMnuNote_username = New System.Windows.Forms.ToolStripMenuItem()
        Me.wbLawSec = New System.Windows.Forms.WebBrowser()
        Me.btnSelectLaw = New System.Windows.Forms.Button()
        Me.dgvEff = New System.Windows.Forms.DataGridView()
        Me.coln = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colcap = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colappdate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colapproverdesc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colpath = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colsectext = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.coldesc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLawEffID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSecEffID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmbNoType = New System.Windows.Forms.ComboBox()
        Me.btnGetLaw = New System.Windows.Forms.Button()
        Me.wbLawCap = New System.Windows.Forms.WebBrowser()
        Me.txtLawNoEff = New System.Windows.Forms.TextBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtNote = New System.Windows.Forms.TextBox()
        Me.dgNoteList = New System.Windows.Forms.DataGridView()
        Me.colnotetext = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.collwlawstatusid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.collawcaption = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSectionText = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.coleffcap = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colsectexteff = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colledt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colleapp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ern = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colcopyFlag = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colhasParentPath = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colisTaghti = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colf_aipuserid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colnotetype = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colisGroupNote = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colf_lwlawstatusid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colf_lwlawtanghihid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colF_lwlawid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colf_lwsecid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colF_CMBaseTableID_SectionStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRULENO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLAWNO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.collwlawtanghihid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colisTasariKol2Joz = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.coleln = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colusername = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colregtime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colf_lwlawid_eff = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colf_lwsecid_eff = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colf_lwplanid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTaghtiDesc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.btnDel = New System.Windows.Forms.Button()
        Me.chkIsTaghti = New System.Windows.Forms.CheckBox()
        Me.wbTaghti = New System.Windows.Forms.WebBrowser()
        Me.btnCopyTaghti = New System.Windows.Forms.Button()
        Me.chkIsTasariKol2Joz = New System.Windows.Forms.CheckBox()
        Me.txtFilter = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.chkIsFilterNote = New System.Windows.Forms.CheckBox()
        Me.chkIsFilterMatn = New System.Windows.Forms.CheckBox()
        Me.chkIsFilterUser = New System.Windows.Forms.CheckBox()
        Me.chkIsFilterCap = New System.Windows.Forms.CheckBox()
        Me.chkIsOtherUserNot = New System.Windows.Forms.CheckBox()
        Me.chkIsOtherSysNot = New System.Windows.Forms.CheckBox()
        Me.chkIsEffected = New System.Windows.Forms.CheckBox()
        Me.chkIsEffecter = New System.Windows.Forms.CheckBox()
        Me.chkHasParentPath = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        Me.cntMnuNote.SuspendLayout()
        CType(Me.dgvEff, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgNoteList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'wb1
        '
        Me.wb1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.wb1.Location = New System.Drawing.Point(366, 6)
        Me.wb1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wb1.Name = "wb1"
        Me.wb1.Size = New System.Drawing.Size(622, 102)
        Me.wb1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(841, 120)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "نوع عمليات"
        '
        'cmblwLawTanghih
        '
        Me.cmblwLawTanghih.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmblwLawTanghih.FormattingEnabled = True
        Me.cmblwLawTanghih.Location = New System.Drawing.Point(633, 117)
        Me.cmblwLawTanghih.Name = "cmblwLawTanghih"
        Me.cmblwLawTanghih.Size = New System.Drawing.Size(206, 21)
        Me.cmblwLawTanghih.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(518, 119)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "وضعيت"
        '
        'cmblwLawStatus
        '
        Me.cmblwLawStatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmblwLawStatus.FormattingEnabled = True
        Me.cmblwLawStatus.Location = New System.Drawing.Point(367, 116)
        Me.cmblwLawStatus.Name = "cmblwLawStatus"
        Me.cmblwLawStatus.Size = New System.Drawing.Size(150, 21)
        Me.cmblwLawStatus.TabIndex = 2
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(98, Byte), Integer), CType(CType(205, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupBox1.ContextMenuStrip = Me.cntMnuNote
        Me.GroupBox1.Controls.Add(Me.wbLawSec)
        Me.GroupBox1.Controls.Add(Me.dgvEff)
        Me.GroupBox1.Controls.Add(Me.btnSelectLaw)
        Me.GroupBox1.Controls.Add(Me.cmbNoType)
        Me.GroupBox1.Controls.Add(Me.btnGetLaw)
        Me.GroupBox1.Controls.Add(Me.wbLawCap)
        Me.GroupBox1.Controls.Add(Me.txtLawNoEff)
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(5, 192)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(983, 221)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "مستند نسخ"
        '
        'cntMnuNote
        '
        Me.cntMnuNote.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cntMnuNote_effectionLawCodification, Me.cntMnuNote_effecterLawCodification, Me.cntMnuNote_sep1, Me.cntMnuNote_mygroup, Me.cntMnuNote_Nezarat, Me.cntMnuNote_Mojri, Me.cntMnuNote_Advar, Me.cntMnuNote_OtherCode, Me.cntMnuNote_time, Me.cntMnuNote_username})
        Me.cntMnuNote.Name = "cntMnuNote"
        Me.cntMnuNote.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cntMnuNote.Size = New System.Drawing.Size(300, 208)
        '
        'cntMnuNote_effectionLawCodification
        '
        Me.cntMnuNote_effectionLawCodification.Name = "cntMnuNote_effectionLawCodification"
        Me.cntMnuNote_effectionLawCodification.Size = New System.Drawing.Size(299, 22)
        Me.cntMnuNote_effectionLawCodification.Text = "متن مصوبه مقدم(متاثر) - فرم کدیفیکاسیون"
        '
        'cntMnuNote_effecterLawCodification
        '
        Me.cntMnuNote_effecterLawCodification.Name = "cntMnuNote_effecterLawCodification"
        Me.cntMnuNote_effecterLawCodification.Size = New System.Drawing.Size(299, 22)
        Me.cntMnuNote_effecterLawCodification.Text = "متن مصوبه موخر - فرم کدیفیکاسیون"
        '
        'cntMnuNote_sep1
        '
        Me.cntMnuNote_sep1.Name = "cntMnuNote_sep1"
        Me.cntMnuNote_sep1.Size = New System.Drawing.Size(296, 6)
        '
        'cntMnuNote_mygroup
        '
        Me.cntMnuNote_mygroup.Checked = True
        Me.cntMnuNote_mygroup.CheckOnClick = True
        Me.cntMnuNote_mygroup.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cntMnuNote_mygroup.Name = "cntMnuNote_mygroup"
        Me.cntMnuNote_mygroup.Size = New System.Drawing.Size(299, 22)
        Me.cntMnuNote_mygroup.Text = "نمايش عملياتهاي تنقيحي گروه"
        '
        'cntMnuNote_Nezarat
        '
        Me.cntMnuNote_Nezarat.Checked = True
        Me.cntMnuNote_Nezarat.CheckOnClick = True
        Me.cntMnuNote_Nezarat.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cntMnuNote_Nezarat.Name = "cntMnuNote_Nezarat"
        Me.cntMnuNote_Nezarat.Size = New System.Drawing.Size(299, 22)
        Me.cntMnuNote_Nezarat.Text = "نمايش عملياتهاي تنقيحي ساير گروههاي نظارت"
        '
        'cntMnuNote_Mojri
        '
        Me.cntMnuNote_Mojri.Checked = True
        Me.cntMnuNote_Mojri.CheckOnClick = True
        Me.cntMnuNote_Mojri.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cntMnuNote_Mojri.Name = "cntMnuNote_Mojri"
        Me.cntMnuNote_Mojri.Size = New System.Drawing.Size(299, 22)
        Me.cntMnuNote_Mojri.Text = "نمايش عملياتهاي تنقيحي مجريان"
        '
        'cntMnuNote_Advar
        '
        Me.cntMnuNote_Advar.Checked = True
        Me.cntMnuNote_Advar.CheckOnClick = True
        Me.cntMnuNote_Advar.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cntMnuNote_Advar.Name = "cntMnuNote_Advar"
        Me.cntMnuNote_Advar.Size = New System.Drawing.Size(299, 22)
        Me.cntMnuNote_Advar.Text = "نمايش عملياتهاي تنقيحي نمايندگان ادوار"
        '
        'cntMnuNote_OtherCode
        '
        Me.cntMnuNote_OtherCode.CheckOnClick = True
        Me.cntMnuNote_OtherCode.Name = "cntMnuNote_OtherCode"
        Me.cntMnuNote_OtherCode.Size = New System.Drawing.Size(299, 22)
        Me.cntMnuNote_OtherCode.Text = "نمايش عملياتهاي تنقيحي سايرين"
        '
        'cntMnuNote_time
        '
        Me.cntMnuNote_time.CheckOnClick = True
        Me.cntMnuNote_time.Name = "cntMnuNote_time"
        Me.cntMnuNote_time.Size = New System.Drawing.Size(299, 22)
        Me.cntMnuNote_time.Text = "نمايش زمان عملياتهاي تنقيحي"
        '
        'cntMnuNote_username
        '
        Me.cntMnuNote_username.Checked = True
        Me.cntMnuNote_username.CheckOnClick = True
        Me.cntMnuNote_username.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cntMnuNote_username.Name = "cntMnuNote_username"
        Me.cntMnuNote_username.Size = New System.Drawing.Size(299, 22)
        Me.cntMnuNote_username.Text = "نمايش نام کاربران در عملياتهاي تنقيحي"
        '
        'wbLawSec
        '
        Me.wbLawSec.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.wbLawSec.ContextMenuStrip = Me.cntMnuNote
        Me.wbLawSec.Location = New System.Drawing.Point(6, 60)
        Me.wbLawSec.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wbLawSec.Name = "wbLawSec"
        Me.wbLawSec.Size = New System.Drawing.Size(972, 158)
        Me.wbLawSec.TabIndex = 3
        '
        'btnSelectLaw
        '
        Me.btnSelectLaw.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSelectLaw.BackColor = System.Drawing.Color.FromArgb(CType(CType(122, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnSelectLaw.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnSelectLaw.Location = New System.Drawing.Point(809, 35)
        Me.btnSelectLaw.Name = "btnSelectLaw"
        Me.btnSelectLaw.Size = New System.Drawing.Size(173, 24)
        Me.btnSelectLaw.TabIndex = 5
        Me.btnSelectLaw.Text = "انتخاب مصوبه"
        Me.btnSelectLaw.UseVisualStyleBackColor = False
        '
        'dgvEff
        '
        Me.dgvEff.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvEff.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvEff.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.coln, Me.colcap, Me.colappdate, Me.colapproverdesc, Me.colpath, Me.colsectext, Me.coldesc, Me.colLawEffID, Me.colSecEffID})
        Me.dgvEff.Location = New System.Drawing.Point(3, 128)
        Me.dgvEff.Name = "dgvEff"
        Me.dgvEff.Size = New System.Drawing.Size(977, 90)
        Me.dgvEff.TabIndex = 8
        Me.dgvEff.Visible = False
        '
        'coln
        '
        Me.coln.DataPropertyName = "n"
        Me.coln.HeaderText = "شناسه مصوبه"
        Me.coln.Name = "coln"
        Me.coln.Width = 110
        '
        'colcap
        '
        Me.colcap.DataPropertyName = "c"
        Me.colcap.HeaderText = "مصوبه مرتبط"
        Me.colcap.Name = "colcap"
        Me.colcap.Width = 150
        '
        'colappdate
        '
        Me.colappdate.DataPropertyName = "ad"
        Me.colappdate.HeaderText = "تاريخ تصويب"
        Me.colappdate.Name = "colappdate"
        '
        'colapproverdesc
        '
        Me.colapproverdesc.DataPropertyName = "a"
        Me.colapproverdesc.HeaderText = "مرجع تصويب"
        Me.colapproverdesc.Name = "colapproverdesc"
        Me.colapproverdesc.Width = 110
        '
        'colpath
        '
        Me.colpath.DataPropertyName = "p"
        Me.colpath.HeaderText = "حکم مرتبط"
        Me.colpath.Name = "colpath"
        '
        'colsectext
        '
        Me.colsectext.DataPropertyName = "s"
        Me.colsectext.HeaderText = "متن حکم مرتبط(ماده ، تبصره ، بند ...)"
        Me.colsectext.Name = "colsectext"
        Me.colsectext.Width = 300
        '
        'coldesc
        '
        Me.coldesc.DataPropertyName = "ds"
        Me.coldesc.HeaderText = "توضيحات"
        Me.coldesc.Name = "coldesc"
        Me.coldesc.Width = 400
        '
        'colLawEffID
        '
        Me.colLawEffID.DataPropertyName = "leID"
        Me.colLawEffID.HeaderText = "LawEffID"
        Me.colLawEffID.Name = "colLawEffID"
        Me.colLawEffID.Visible = False
        '
        'colSecEffID
        '
        Me.colSecEffID.DataPropertyName = "lseID"
        Me.colSecEffID.HeaderText = "lwSecEffID"
        Me.colSecEffID.Name = "colSecEffID"
        Me.colSecEffID.Visible = False
        '
        'cmbNoType
        '
        Me.cmbNoType.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbNoType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.cmbNoType.FormattingEnabled = True
        Me.cmbNoType.Location = New System.Drawing.Point(894, 17)
        Me.cmbNoType.Name = "cmbNoType"
        Me.cmbNoType.Size = New System.Drawing.Size(87, 21)
        Me.cmbNoType.TabIndex = 7
        '
        'btnGetLaw
        '
        Me.btnGetLaw.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnGetLaw.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnGetLaw.Location = New System.Drawing.Point(782, 16)
        Me.btnGetLaw.Margin = New System.Windows.Forms.Padding(0)
        Me.btnGetLaw.Name = "btnGetLaw"
        Me.btnGetLaw.Size = New System.Drawing.Size(26, 23)
        Me.btnGetLaw.TabIndex = 6
        Me.btnGetLaw.Text = "..."
        Me.btnGetLaw.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnGetLaw.UseVisualStyleBackColor = True
        '
        'wbLawCap
        '
        Me.wbLawCap.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.wbLawCap.Location = New System.Drawing.Point(6, 11)
        Me.wbLawCap.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wbLawCap.Name = "wbLawCap"
        Me.wbLawCap.Size = New System.Drawing.Size(775, 44)
        Me.wbLawCap.TabIndex = 4
        '
        'txtLawNoEff
        '
        Me.txtLawNoEff.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLawNoEff.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtLawNoEff.Location = New System.Drawing.Point(805, 17)
        Me.txtLawNoEff.Name = "txtLawNoEff"
        Me.txtLawNoEff.Size = New System.Drawing.Size(88, 21)
        Me.txtLawNoEff.TabIndex = 2
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnSave.Location = New System.Drawing.Point(76, 111)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(118, 30)
        Me.btnSave.TabIndex = 5
        Me.btnSave.Text = "ذخيره نسخ جديد"
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnClose.Location = New System.Drawing.Point(2, 111)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(74, 30)
        Me.btnClose.TabIndex = 5
        Me.btnClose.Text = "بازگشت"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(896, 144)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(97, 13)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "توضيحات - يادداشت"
        '
        'txtNote
        '
        Me.txtNote.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNote.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtNote.Location = New System.Drawing.Point(5, 144)
        Me.txtNote.Multiline = True
        Me.txtNote.Name = "txtNote"
        Me.txtNote.Size = New System.Drawing.Size(889, 44)
        Me.txtNote.TabIndex = 7
        '
        'dgNoteList
        '
        DataGridViewCellStyle39.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle39.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgNoteList.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle39
        Me.dgNoteList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgNoteList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgNoteList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colnotetext, Me.collwlawstatusid, Me.collawcaption, Me.colSectionText, Me.coleffcap, Me.colsectexteff, Me.colledt, Me.colleapp, Me.ern, Me.colcopyFlag, Me.colhasParentPath, Me.colisTaghti, Me.colf_aipuserid, Me.colnotetype, Me.colisGroupNote, Me.colf_lwlawstatusid, Me.colf_lwlawtanghihid, Me.colId, Me.colF_lwlawid, Me.colf_lwsecid, Me.colF_CMBaseTableID_SectionStatus, Me.colRULENO, Me.colLAWNO, Me.collwlawtanghihid, Me.colisTasariKol2Joz, Me.coleln, Me.colusername, Me.colregtime, Me.colf_lwlawid_eff, Me.colf_lwsecid_eff, Me.colf_lwplanid, Me.colTaghtiDesc, Me.col})
        Me.dgNoteList.ContextMenuStrip = Me.cntMnuNote
        Me.dgNoteList.Location = New System.Drawing.Point(5, 441)
        Me.dgNoteList.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dgNoteList.Name = "dgNoteList"
        Me.dgNoteList.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgNoteList.RowTemplate.Height = 30
        Me.dgNoteList.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgNoteList.Size = New System.Drawing.Size(985, 181)
        Me.dgNoteList.TabIndex = 8
        '
        'colnotetext
        '
        Me.colnotetext.DataPropertyName = "notetext"
        Me.colnotetext.HeaderText = "يادداشت"
        Me.colnotetext.Name = "colnotetext"
        Me.colnotetext.Width = 200
        '
        'collwlawstatusid
        '
        Me.collwlawstatusid.DataPropertyName = "statuscap"
        Me.collwlawstatusid.HeaderText = "وضعيت"
        Me.collwlawstatusid.Name = "collwlawstatusid"
        '
        'collawcaption
        '
        Me.collawcaption.DataPropertyName = "lawcaption"
        Me.collawcaption.HeaderText = "عنوان مصوبه"
        Me.collawcaption.Name = "collawcaption"
        Me.collawcaption.Width = 300
        '
        'colSectionText
        '
        Me.colSectionText.DataPropertyName = "st"
        Me.colSectionText.HeaderText = "بند مصوبه"
        Me.colSectionText.Name = "colSectionText"
        Me.colSectionText.Width = 500
        '
        'coleffcap
        '
        Me.coleffcap.DataPropertyName = "effcap"
        DataGridViewCellStyle40.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.coleffcap.DefaultCellStyle = DataGridViewCellStyle40
        Me.coleffcap.HeaderText = "مستند به"
        Me.coleffcap.Name = "coleffcap"
        Me.coleffcap.Width = 200
        '
        'colsectexteff
        '
        Me.colsectexteff.DataPropertyName = "sectexteff"
        DataGridViewCellStyle41.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colsectexteff.DefaultCellStyle = DataGridViewCellStyle41
        Me.colsectexteff.HeaderText = "مستند به بند"
        Me.colsectexteff.Name = "colsectexteff"
        Me.colsectexteff.Width = 300
        '
        'colledt
        '
        Me.colledt.DataPropertyName = "ledt"
        Me.colledt.HeaderText = "ت تصويب مصوبه موخر"
        Me.colledt.Name = "colledt"
        '
        'colleapp
        '
        Me.colleapp.DataPropertyName = "leapp"
        Me.colleapp.HeaderText = "مرجع تصويب مصوبه موخر"
        Me.colleapp.Name = "colleapp"
        '
        'ern
        '
        Me.ern.DataPropertyName = "ern"
        Me.ern.HeaderText = "ش مصوبه موخر"
        Me.ern.Name = "ern"
        Me.ern.Visible = False
        '
        'colcopyFlag
        '
        Me.colcopyFlag.DataPropertyName = "copyFlag"
        Me.colcopyFlag.FalseValue = "0"
        Me.colcopyFlag.HeaderText = "کپي"
        Me.colcopyFlag.Name = "colcopyFlag"
        Me.colcopyFlag.ReadOnly = True
        Me.colcopyFlag.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colcopyFlag.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colcopyFlag.TrueValue = "1"
        Me.colcopyFlag.Visible = False
        Me.colcopyFlag.Width = 50
        '
        'colhasParentPath
        '
        Me.colhasParentPath.DataPropertyName = "hasParentPath"
        Me.colhasParentPath.HeaderText = "بهمراه سرشاخه"
        Me.colhasParentPath.Name = "colhasParentPath"
        Me.colhasParentPath.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colhasParentPath.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'colisTaghti
        '
        Me.colisTaghti.DataPropertyName = "isTaghti"
        Me.colisTaghti.HeaderText = "تقطيع ساختار"
        Me.colisTaghti.Name = "colisTaghti"
        Me.colisTaghti.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colisTaghti.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colisTaghti.TrueValue = ""
        Me.colisTaghti.Width = 70
        '
        'colf_aipuserid
        '
        Me.colf_aipuserid.DataPropertyName = "f_aipuserid"
        Me.colf_aipuserid.HeaderText = "f_aipuserid"
        Me.colf_aipuserid.Name = "colf_aipuserid"
        Me.colf_aipuserid.Visible = False
        '
        'colnotetype
        '
        Me.colnotetype.DataPropertyName = "notetype"
        Me.colnotetype.HeaderText = "نوع یادداشت"
        Me.colnotetype.Name = "colnotetype"
        Me.colnotetype.Visible = False
        '
        'colisGroupNote
        '
        Me.colisGroupNote.DataPropertyName = "isGroupNote"
        Me.colisGroupNote.HeaderText = "نوع گروه"
        Me.colisGroupNote.Name = "colisGroupNote"
        Me.colisGroupNote.Visible = False
        '
        'colf_lwlawstatusid
        '
        Me.colf_lwlawstatusid.DataPropertyName = "f_lwlawstatusid"
        Me.colf_lwlawstatusid.HeaderText = "f_lwlawstatusid"
        Me.colf_lwlawstatusid.Name = "colf_lwlawstatusid"
        Me.colf_lwlawstatusid.Visible = False
        '
        'colf_lwlawtanghihid
        '
        Me.colf_lwlawtanghihid.DataPropertyName = "f_lwlawtanghihid"
        Me.colf_lwlawtanghihid.HeaderText = "f_lwlawtanghihid"
        Me.colf_lwlawtanghihid.Name = "colf_lwlawtanghihid"
        Me.colf_lwlawtanghihid.Visible = False
        '
        'colId
        '
        Me.colId.DataPropertyName = "id"
        Me.colId.HeaderText = "NoteID"
        Me.colId.Name = "colId"
        Me.colId.Visible = False
        '
        'colF_lwlawid
        '
        Me.colF_lwlawid.DataPropertyName = "f_lwlawid"
        Me.colF_lwlawid.HeaderText = "f_lwlawid"
        Me.colF_lwlawid.Name = "colF_lwlawid"
        Me.colF_lwlawid.Visible = False
        '
        'colf_lwsecid
        '
        Me.colf_lwsecid.DataPropertyName = "f_lwsecid"
        Me.colf_lwsecid.HeaderText = "f_lwsecid"
        Me.colf_lwsecid.Name = "colf_lwsecid"
        Me.colf_lwsecid.Visible = False
        '
        'colF_CMBaseTableID_SectionStatus
        '
        Me.colF_CMBaseTableID_SectionStatus.DataPropertyName = "F_CMBaseTableID_SectionStatus"
        Me.colF_CMBaseTableID_SectionStatus.HeaderText = "F_CMBaseTableID_SectionStatus"
        Me.colF_CMBaseTableID_SectionStatus.Name = "colF_CMBaseTableID_SectionStatus"
        Me.colF_CMBaseTableID_SectionStatus.Visible = False
        '
        'colRULENO
        '
        Me.colRULENO.DataPropertyName = "RULENO"
        Me.colRULENO.HeaderText = "شناسنامه"
        Me.colRULENO.Name = "colRULENO"
        Me.colRULENO.Visible = False
        '
        'colLAWNO
        '
        Me.colLAWNO.DataPropertyName = "LAWNO"
        Me.colLAWNO.HeaderText = "شناسنامه"
        Me.colLAWNO.Name = "colLAWNO"
        '
        'collwlawtanghihid
        '
        Me.collwlawtanghihid.DataPropertyName = "tanghihcap"
        Me.collwlawtanghihid.HeaderText = "نسخ"
        Me.collwlawtanghihid.Name = "collwlawtanghihid"
        '
        'colisTasariKol2Joz
        '
        Me.colisTasariKol2Joz.DataPropertyName = "isTasariKol2Joz"
        Me.colisTasariKol2Joz.HeaderText = "تسري عمليات تنقيحي از کل به اجزاء"
        Me.colisTasariKol2Joz.Name = "colisTasariKol2Joz"
        Me.colisTasariKol2Joz.Width = 80
        '
        'coleln
        '
        Me.coleln.DataPropertyName = "eln"
        Me.coleln.HeaderText = "ش مصوبه موخر"
        Me.coleln.Name = "coleln"
        '
        'colusername
        '
        Me.colusername.DataPropertyName = "username"
        Me.colusername.HeaderText = "کاربر"
        Me.colusername.Name = "colusername"
        '
        'colregtime
        '
        Me.colregtime.DataPropertyName = "regtime"
        Me.colregtime.HeaderText = "زمان"
        Me.colregtime.Name = "colregtime"
        '
        'colf_lwlawid_eff
        '
        Me.colf_lwlawid_eff.DataPropertyName = "f_lwlawid_eff"
        Me.colf_lwlawid_eff.HeaderText = "f_lwlawid_eff"
        Me.colf_lwlawid_eff.Name = "colf_lwlawid_eff"
        Me.colf_lwlawid_eff.Visible = False
        '
        'colf_lwsecid_eff
        '
        Me.colf_lwsecid_eff.DataPropertyName = "f_lwsecid_eff"
        Me.colf_lwsecid_eff.HeaderText = "f_lwsecideff"
        Me.colf_lwsecid_eff.Name = "colf_lwsecid_eff"
        Me.colf_lwsecid_eff.Visible = False
        '
        'colf_lwplanid
        '
        Me.colf_lwplanid.DataPropertyName = "f_lwplanid"
        Me.colf_lwplanid.HeaderText = "شناسه پلان"
        Me.colf_lwplanid.Name = "colf_lwplanid"
        Me.colf_lwplanid.Visible = False
        '
        'colTaghtiDesc
        '
        Me.colTaghtiDesc.DataPropertyName = "TaghtiDesc"
        Me.colTaghtiDesc.HeaderText = "متن تقطيع"
        Me.colTaghtiDesc.Name = "colTaghtiDesc"
        '
        'col
        '
        Me.col.DataPropertyName = "f_parentid"
        Me.col.HeaderText = "f_parentid"
        Me.col.Name = "col"
        Me.col.Visible = False
        '
        'btnNew
        '
        Me.btnNew.BackColor = System.Drawing.Color.FromArgb(CType(CType(122, Byte), Integer), CType(CType(205, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnNew.Location = New System.Drawing.Point(194, 111)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(62, 30)
        Me.btnNew.TabIndex = 5
        Me.btnNew.Text = "جديد"
        Me.btnNew.UseVisualStyleBackColor = False
        '
        'btnDel
        '
        Me.btnDel.BackColor = System.Drawing.Color.Red
        Me.btnDel.Enabled = False
        Me.btnDel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnDel.Location = New System.Drawing.Point(256, 111)
        Me.btnDel.Name = "btnDel"
        Me.btnDel.Size = New System.Drawing.Size(67, 30)
        Me.btnDel.TabIndex = 5
        Me.btnDel.Text = "حذف"
        Me.btnDel.UseVisualStyleBackColor = False
        Me.btnDel.Visible = False
        '
        'chkIsTaghti
        '
        Me.chkIsTaghti.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsTaghti.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.chkIsTaghti.ForeColor = System.Drawing.Color.Red
        Me.chkIsTaghti.Location = New System.Drawing.Point(905, 109)
        Me.chkIsTaghti.Name = "chkIsTaghti"
        Me.chkIsTaghti.Size = New System.Drawing.Size(81, 34)
        Me.chkIsTaghti.TabIndex = 9
        Me.chkIsTaghti.Text = "فقط بخش تقطيع شده"
        Me.chkIsTaghti.UseVisualStyleBackColor = False
        '
        'wbTaghti
        '
        Me.wbTaghti.Location = New System.Drawing.Point(5, 6)
        Me.wbTaghti.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wbTaghti.Name = "wbTaghti"
        Me.wbTaghti.Size = New System.Drawing.Size(318, 102)
        Me.wbTaghti.TabIndex = 3
        '
        'btnCopyTaghti
        '
        Me.btnCopyTaghti.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnCopyTaghti.Location = New System.Drawing.Point(326, 5)
        Me.btnCopyTaghti.Name = "btnCopyTaghti"
        Me.btnCopyTaghti.Size = New System.Drawing.Size(36, 103)
        Me.btnCopyTaghti.TabIndex = 5
        Me.btnCopyTaghti.Text = ">>>>>>>>>>>>>>>"
        Me.btnCopyTaghti.UseVisualStyleBackColor = False
        '
        'chkIsTasariKol2Joz
        '
        Me.chkIsTasariKol2Joz.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsTasariKol2Joz.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.chkIsTasariKol2Joz.ForeColor = System.Drawing.Color.Red
        Me.chkIsTasariKol2Joz.Location = New System.Drawing.Point(560, 109)
        Me.chkIsTasariKol2Joz.Name = "chkIsTasariKol2Joz"
        Me.chkIsTasariKol2Joz.Size = New System.Drawing.Size(70, 34)
        Me.chkIsTasariKol2Joz.TabIndex = 9
        Me.chkIsTasariKol2Joz.Text = "تسري از کل به جزء"
        Me.chkIsTasariKol2Joz.UseVisualStyleBackColor = False
        '
        'txtFilter
        '
        Me.txtFilter.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFilter.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFilter.Location = New System.Drawing.Point(247, 416)
        Me.txtFilter.Name = "txtFilter"
        Me.txtFilter.Size = New System.Drawing.Size(150, 22)
        Me.txtFilter.TabIndex = 53
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(399, 418)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 14)
        Me.Label3.TabIndex = 54
        Me.Label3.Text = "فيلتر"
        '
        'chkIsFilterNote
        '
        Me.chkIsFilterNote.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkIsFilterNote.AutoSize = True
        Me.chkIsFilterNote.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsFilterNote.Location = New System.Drawing.Point(7, 420)
        Me.chkIsFilterNote.Name = "chkIsFilterNote"
        Me.chkIsFilterNote.Size = New System.Drawing.Size(66, 17)
        Me.chkIsFilterNote.TabIndex = 60
        Me.chkIsFilterNote.Text = "يادداشت"
        Me.chkIsFilterNote.UseVisualStyleBackColor = True
        '
        'chkIsFilterMatn
        '
        Me.chkIsFilterMatn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkIsFilterMatn.AutoSize = True
        Me.chkIsFilterMatn.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsFilterMatn.Location = New System.Drawing.Point(73, 420)
        Me.chkIsFilterMatn.Name = "chkIsFilterMatn"
        Me.chkIsFilterMatn.Size = New System.Drawing.Size(60, 17)
        Me.chkIsFilterMatn.TabIndex = 61
        Me.chkIsFilterMatn.Text = "متن بند"
        Me.chkIsFilterMatn.UseVisualStyleBackColor = True
        '
        'chkIsFilterUser
        '
        Me.chkIsFilterUser.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkIsFilterUser.AutoSize = True
        Me.chkIsFilterUser.Checked = True
        Me.chkIsFilterUser.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsFilterUser.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsFilterUser.Location = New System.Drawing.Point(133, 420)
        Me.chkIsFilterUser.Name = "chkIsFilterUser"
        Me.chkIsFilterUser.Size = New System.Drawing.Size(62, 17)
        Me.chkIsFilterUser.TabIndex = 62
        Me.chkIsFilterUser.Text = "نام کاربر"
        Me.chkIsFilterUser.UseVisualStyleBackColor = True
        '
        'chkIsFilterCap
        '
        Me.chkIsFilterCap.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkIsFilterCap.AutoSize = True
        Me.chkIsFilterCap.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsFilterCap.Location = New System.Drawing.Point(195, 420)
        Me.chkIsFilterCap.Name = "chkIsFilterCap"
        Me.chkIsFilterCap.Size = New System.Drawing.Size(52, 17)
        Me.chkIsFilterCap.TabIndex = 63
        Me.chkIsFilterCap.Text = "عنوان"
        Me.chkIsFilterCap.UseVisualStyleBackColor = True
        '
        'chkIsOtherUserNot
        '
        Me.chkIsOtherUserNot.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsOtherUserNot.AutoSize = True
        Me.chkIsOtherUserNot.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.chkIsOtherUserNot.Checked = True
        Me.chkIsOtherUserNot.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsOtherUserNot.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsOtherUserNot.Location = New System.Drawing.Point(838, 419)
        Me.chkIsOtherUserNot.Name = "chkIsOtherUserNot"
        Me.chkIsOtherUserNot.Size = New System.Drawing.Size(151, 17)
        Me.chkIsOtherUserNot.TabIndex = 63
        Me.chkIsOtherUserNot.Text = "عدم نمايش اطلاعات ديگران"
        Me.chkIsOtherUserNot.UseVisualStyleBackColor = False
        '
        'chkIsOtherSysNot
        '
        Me.chkIsOtherSysNot.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsOtherSysNot.AutoSize = True
        Me.chkIsOtherSysNot.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.chkIsOtherSysNot.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsOtherSysNot.Location = New System.Drawing.Point(667, 419)
        Me.chkIsOtherSysNot.Name = "chkIsOtherSysNot"
        Me.chkIsOtherSysNot.Size = New System.Drawing.Size(169, 17)
        Me.chkIsOtherSysNot.TabIndex = 63
        Me.chkIsOtherSysNot.Text = "عدم نمايش اطلاعات ساير منابع"
        Me.chkIsOtherSysNot.UseVisualStyleBackColor = False
        '
        'chkIsEffected
        '
        Me.chkIsEffected.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsEffected.AutoSize = True
        Me.chkIsEffected.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.chkIsEffected.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsEffected.Location = New System.Drawing.Point(432, 419)
        Me.chkIsEffected.Name = "chkIsEffected"
        Me.chkIsEffected.Size = New System.Drawing.Size(116, 17)
        Me.chkIsEffected.TabIndex = 63
        Me.chkIsEffected.Text = "احکام مقدم(اثرپذير)"
        Me.chkIsEffected.UseVisualStyleBackColor = False
        '
        'chkIsEffecter
        '
        Me.chkIsEffecter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsEffecter.AutoSize = True
        Me.chkIsEffecter.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(205, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.chkIsEffecter.Checked = True
        Me.chkIsEffecter.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsEffecter.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsEffecter.Location = New System.Drawing.Point(550, 419)
        Me.chkIsEffecter.Name = "chkIsEffecter"
        Me.chkIsEffecter.Size = New System.Drawing.Size(115, 17)
        Me.chkIsEffecter.TabIndex = 63
        Me.chkIsEffecter.Text = "احکام موخر(اثرگذار)"
        Me.chkIsEffecter.UseVisualStyleBackColor = False
        '
        'chkHasParentPath
        '
        Me.chkHasParentPath.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkHasParentPath.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.chkHasParentPath.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkHasParentPath.ForeColor = System.Drawing.Color.Red
        Me.chkHasParentPath.Location = New System.Drawing.Point(900, 160)
        Me.chkHasParentPath.Name = "chkHasParentPath"
        Me.chkHasParentPath.Size = New System.Drawing.Size(90, 27)
        Me.chkHasParentPath.TabIndex = 9
        Me.chkHasParentPath.Text = "بهمراه سرشاخه تا ماده"
        Me.chkHasParentPath.UseVisualStyleBackColor = False
        '
        'frmApprovalTanghih
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(142, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(994, 624)
        Me.ContextMenuStrip = Me.cntMnuNote
        Me.Controls.Add(Me.chkIsFilterNote)
        Me.Controls.Add(Me.chkIsFilterMatn)
        Me.Controls.Add(Me.chkIsFilterUser)
        Me.Controls.Add(Me.chkIsEffecter)
        Me.Controls.Add(Me.chkIsEffected)
        Me.Controls.Add(Me.chkIsOtherSysNot)
        Me.Controls.Add(Me.chkIsOtherUserNot)
        Me.Controls.Add(Me.chkIsFilterCap)
        Me.Controls.Add(Me.txtFilter)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.chkIsTasariKol2Joz)
        Me.Controls.Add(Me.chkHasParentPath)
        Me.Controls.Add(Me.chkIsTaghti)
        Me.Controls.Add(Me.dgNoteList)
        Me.Controls.Add(Me.txtNote)
        Me.Controls.Add(Me.wbTaghti)
        Me.Controls.Add(Me.btnCopyTaghti)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnDel)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmblwLawStatus)
        Me.Controls.Add(Me.cmblwLawTanghih)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.wb1)
        Me.Controls.Add(Me.Label2)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Name = "frmApprovalTanghih"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "فرم نسخ مصوبه (عمليات تنقيحي)"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.cntMnuNote.ResumeLayout(False)
        CType(Me.dgvEff, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgNoteList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
