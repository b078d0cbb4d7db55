<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLawNoteList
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
        Dim dataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgv1 = New System.Windows.Forms.DataGridView()
        Me.cntNoteList = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cntNoteList_filter = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntNoteList_editRelation = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntNoteList_approvedCodification = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntNoteList_approvedEffecterCodification = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntNoteList_noteEff = New System.Windows.Forms.ToolStripMenuItem()
        Me.wb1 = New System.Windows.Forms.WebBrowser()
        Me.txtNote = New System.Windows.Forms.TextBox()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnViewBody = New System.Windows.Forms.Button()
        Me.btnDelNote = New System.Windows.Forms.Button()
        Me.pnl2 = New System.Windows.Forms.Panel()
        Me.rdoIsGeneral = New System.Windows.Forms.RadioButton()
        Me.rdoIsGroupNote = New System.Windows.Forms.RadioButton()
        Me.rdoIsPersonal = New System.Windows.Forms.RadioButton()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.colf_lwlawstatusid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colcopyFlag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colnotetype = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colf_aipuserid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colf_lwlawtanghihid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colisGroupNote = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colF_lwlawid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colf_lwsecid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.collawcaption = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSectionText = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colF_CMBaseTableID_SectionStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRULENO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLAWNO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.collwlawtanghihid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.collwlawstatusid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colnotetext = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colleno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colledt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colleapp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.coleffcap = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colsectexteff = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colf_lwlawid_eff = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colf_lwsecid_eff = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colusername = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colregtime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colf_parentid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colisTasariKol2Joz = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colTaghtiDesc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colf_lwplanid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colisTaghti = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cntNoteList.SuspendLayout()
        Me.pnl2.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgv1
        '
        dataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgv1.AlternatingRowsDefaultCellStyle = dataGridViewCellStyle1
        Me.dgv1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colf_lwlawstatusid, Me.colcopyFlag, Me.colnotetype, Me.colf_aipuserid, Me.colf_lwlawtanghihid, Me.colId, Me.colisGroupNote, Me.colF_lwlawid, Me.colf_lwsecid, Me.collawcaption, Me.colSectionText, Me.colF_CMBaseTableID_SectionStatus, Me.colRULENO, Me.colLAWNO, Me.collwlawtanghihid, Me.collwlawstatusid, Me.colnotetext, Me.colleno, Me.colledt, Me.colleapp, Me.coleffcap, Me.colsectexteff, Me.colf_lwlawid_eff, Me.colf_lwsecid_eff, Me.colusername, Me.colregtime, Me.colf_parentid, Me.colisTasariKol2Joz, Me.colTaghtiDesc, Me.colf_lwplanid, Me.colisTaghti})
        Me.dgv1.ContextMenuStrip = Me.cntNoteList
        Me.dgv1.Location = New System.Drawing.Point(3, 4)
        Me.dgv1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dgv1.Name = "dgv1"
        Me.dgv1.RowTemplate.Height = 35
        Me.dgv1.Size = New System.Drawing.Size(1038, 180)
        Me.dgv1.TabIndex = 0
        '
        'cntNoteList
        '
        Me.cntNoteList.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cntNoteList_filter, Me.cntNoteList_editRelation, Me.cntNoteList_approvedCodification, Me.cntNoteList_approvedEffecterCodification, Me.cntNoteList_noteEff})
        Me.cntNoteList.Name = "cntNoteList"
        Me.cntNoteList.Size = New System.Drawing.Size(275, 114)
        '
        'cntNoteList_filter
        '
        Me.cntNoteList_filter.Name = "cntNoteList_filter"
        Me.cntNoteList_filter.Size = New System.Drawing.Size(274, 22)
        Me.cntNoteList_filter.Text = "فيلتر"
        '
        'cntNoteList_editRelation
        '
        Me.cntNoteList_editRelation.Name = "cntNoteList_editRelation"
        Me.cntNoteList_editRelation.Size = New System.Drawing.Size(274, 22)
        Me.cntNoteList_editRelation.Text = "ويرايش مصوبه مرتبط"
        '
        'cntNoteList_approvedCodification
        '
        Me.cntNoteList_approvedCodification.Name = "cntNoteList_approvedCodification"
        Me.cntNoteList_approvedCodification.Size = New System.Drawing.Size(274, 22)
        Me.cntNoteList_approvedCodification.Text = "مشاهده مصوبه - فرم کدیفیکاسیون"
        '
        'cntNoteList_approvedEffecterCodification
        '
        Me.cntNoteList_approvedEffecterCodification.Name = "cntNoteList_approvedEffecterCodification"
        Me.cntNoteList_approvedEffecterCodification.Size = New System.Drawing.Size(274, 22)
        Me.cntNoteList_approvedEffecterCodification.Text = "مشاهده مصوبه موخر - فرم کدیفیکاسیون"
        '
        'cntNoteList_noteEff
        '
        Me.cntNoteList_noteEff.Name = "cntNoteList_noteEff"
        Me.cntNoteList_noteEff.Size = New System.Drawing.Size(274, 22)
        Me.cntNoteList_noteEff.Text = "نسخ"
        '
        'wb1
        '
        Me.wb1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.wb1.ContextMenuStrip = Me.cntNoteList
        Me.wb1.Location = New System.Drawing.Point(3, 187)
        Me.wb1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wb1.Name = "wb1"
        Me.wb1.Size = New System.Drawing.Size(1038, 201)
        Me.wb1.TabIndex = 6
        '
        'txtNote
        '
        Me.txtNote.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNote.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtNote.ContextMenuStrip = Me.cntNoteList
        Me.txtNote.Location = New System.Drawing.Point(5, 3)
        Me.txtNote.Multiline = True
        Me.txtNote.Name = "txtNote"
        Me.txtNote.Size = New System.Drawing.Size(1034, 136)
        Me.txtNote.TabIndex = 5
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnExit.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnExit.Location = New System.Drawing.Point(8, 145)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(75, 31)
        Me.btnExit.TabIndex = 3
        Me.btnExit.Text = "خروج"
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSave.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnSave.Location = New System.Drawing.Point(89, 145)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 31)
        Me.btnSave.TabIndex = 4
        Me.btnSave.Text = "ثبت"
        Me.btnSave.UseVisualStyleBackColor = False
        Me.btnSave.Visible = False
        '
        'btnViewBody
        '
        Me.btnViewBody.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnViewBody.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnViewBody.Location = New System.Drawing.Point(170, 145)
        Me.btnViewBody.Name = "btnViewBody"
        Me.btnViewBody.Size = New System.Drawing.Size(154, 31)
        Me.btnViewBody.TabIndex = 4
        Me.btnViewBody.Text = "نمايش متن کامل مصوبه"
        Me.btnViewBody.UseVisualStyleBackColor = False
        '
        'btnDelNote
        '
        Me.btnDelNote.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnDelNote.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnDelNote.Location = New System.Drawing.Point(330, 145)
        Me.btnDelNote.Name = "btnDelNote"
        Me.btnDelNote.Size = New System.Drawing.Size(107, 31)
        Me.btnDelNote.TabIndex = 4
        Me.btnDelNote.Text = "حذف يادداشت"
        Me.btnDelNote.UseVisualStyleBackColor = False
        Me.btnDelNote.Visible = False
        '
        'pnl2
        '
        Me.pnl2.ContextMenuStrip = Me.cntNoteList
        Me.pnl2.Controls.Add(Me.rdoIsGeneral)
        Me.pnl2.Controls.Add(Me.rdoIsGroupNote)
        Me.pnl2.Controls.Add(Me.rdoIsPersonal)
        Me.pnl2.Controls.Add(Me.btnDelNote)
        Me.pnl2.Controls.Add(Me.btnSave)
        Me.pnl2.Controls.Add(Me.txtNote)
        Me.pnl2.Controls.Add(Me.btnViewBody)
        Me.pnl2.Controls.Add(Me.btnExit)
        Me.pnl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnl2.Location = New System.Drawing.Point(0, 0)
        Me.pnl2.Name = "pnl2"
        Me.pnl2.Size = New System.Drawing.Size(1044, 179)
        Me.pnl2.TabIndex = 8
        '
        'rdoIsGeneral
        '
        Me.rdoIsGeneral.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rdoIsGeneral.AutoSize = True
        Me.rdoIsGeneral.Checked = True
        Me.rdoIsGeneral.Location = New System.Drawing.Point(675, 150)
        Me.rdoIsGeneral.Name = "rdoIsGeneral"
        Me.rdoIsGeneral.Size = New System.Drawing.Size(120, 20)
        Me.rdoIsGeneral.TabIndex = 7
        Me.rdoIsGeneral.TabStop = True
        Me.rdoIsGeneral.Text = "يادداشت عمومي"
        Me.rdoIsGeneral.UseVisualStyleBackColor = True
        '
        'rdoIsGroupNote
        '
        Me.rdoIsGroupNote.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rdoIsGroupNote.AutoSize = True
        Me.rdoIsGroupNote.Location = New System.Drawing.Point(795, 150)
        Me.rdoIsGroupNote.Name = "rdoIsGroupNote"
        Me.rdoIsGroupNote.Size = New System.Drawing.Size(116, 20)
        Me.rdoIsGroupNote.TabIndex = 7
        Me.rdoIsGroupNote.TabStop = True
        Me.rdoIsGroupNote.Text = "يادداشت گروهي"
        Me.rdoIsGroupNote.UseVisualStyleBackColor = True
        '
        'rdoIsPersonal
        '
        Me.rdoIsPersonal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rdoIsPersonal.AutoSize = True
        Me.rdoIsPersonal.Location = New System.Drawing.Point(911, 150)
        Me.rdoIsPersonal.Name = "rdoIsPersonal"
        Me.rdoIsPersonal.Size = New System.Drawing.Size(123, 20)
        Me.rdoIsPersonal.TabIndex = 7
        Me.rdoIsPersonal.TabStop = True
        Me.rdoIsPersonal.Text = "يادداشت شخصي"
        Me.rdoIsPersonal.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.wb1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.dgv1)
        Me.SplitContainer1.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.pnl2)
        Me.SplitContainer1.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.SplitContainer1.Panel2MinSize = 50
        Me.SplitContainer1.Size = New System.Drawing.Size(1044, 577)
        Me.SplitContainer1.SplitterDistance = 392
        Me.SplitContainer1.SplitterWidth = 6
        Me.SplitContainer1.TabIndex = 9
        '
        'colf_lwlawstatusid
        '
        Me.colf_lwlawstatusid.DataPropertyName = "f_lwlawstatusid"
        Me.colf_lwlawstatusid.HeaderText = "f_lwlawstatusid"
        Me.colf_lwlawstatusid.Name = "colf_lwlawstatusid"
        Me.colf_lwlawstatusid.Visible = False
        '
        'colcopyFlag
        '
        Me.colcopyFlag.DataPropertyName = "copyFlag"
        Me.colcopyFlag.HeaderText = "کپی شده"
        Me.colcopyFlag.Name = "colcopyFlag"
        Me.colcopyFlag.Visible = False
        '
        'colnotetype
        '
        Me.colnotetype.DataPropertyName = "notetype"
        Me.colnotetype.HeaderText = "نوع یادداشت"
        Me.colnotetype.Name = "colnotetype"
        Me.colnotetype.Visible = False
        '
        'colf_aipuserid
        '
        Me.colf_aipuserid.DataPropertyName = "f_aipuserid"
        Me.colf_aipuserid.HeaderText = "شناسه کاربر"
        Me.colf_aipuserid.Name = "colf_aipuserid"
        Me.colf_aipuserid.Visible = False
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
        'colisGroupNote
        '
        Me.colisGroupNote.DataPropertyName = "isGroupNote"
        Me.colisGroupNote.FalseValue = "0"
        Me.colisGroupNote.HeaderText = "يادداشت گروهي"
        Me.colisGroupNote.IndeterminateValue = "0"
        Me.colisGroupNote.Name = "colisGroupNote"
        Me.colisGroupNote.ReadOnly = True
        Me.colisGroupNote.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colisGroupNote.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colisGroupNote.TrueValue = "1"
        Me.colisGroupNote.Width = 60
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
        'collawcaption
        '
        Me.collawcaption.DataPropertyName = "lawcaption"
        Me.collawcaption.HeaderText = "عنوان مصوبه"
        Me.collawcaption.Name = "collawcaption"
        Me.collawcaption.Width = 300
        '
        'colSectionText
        '
        Me.colSectionText.DataPropertyName = "SectionText"
        Me.colSectionText.HeaderText = "بند مصوبه"
        Me.colSectionText.Name = "colSectionText"
        Me.colSectionText.Width = 500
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
        'collwlawstatusid
        '
        Me.collwlawstatusid.DataPropertyName = "statuscap"
        Me.collwlawstatusid.HeaderText = "وضعيت"
        Me.collwlawstatusid.Name = "collwlawstatusid"
        '
        'colnotetext
        '
        Me.colnotetext.DataPropertyName = "notetext"
        Me.colnotetext.HeaderText = "يادداشت"
        Me.colnotetext.Name = "colnotetext"
        Me.colnotetext.Width = 200
        '
        'colleno
        '
        Me.colleno.DataPropertyName = "leno"
        Me.colleno.HeaderText = "ش مصوبه موخر"
        Me.colleno.Name = "colleno"
        '
        'colledt
        '
        Me.colledt.DataPropertyName = "ledt"
        Me.colledt.HeaderText = "ت مصوبه موخر"
        Me.colledt.Name = "colledt"
        '
        'colleapp
        '
        Me.colleapp.DataPropertyName = "leapp"
        Me.colleapp.HeaderText = "مرجع تصويب مصوبه موخر"
        Me.colleapp.Name = "colleapp"
        '
        'coleffcap
        '
        Me.coleffcap.DataPropertyName = "effcap"
        Me.coleffcap.HeaderText = "مستند به مصوبه موخر"
        Me.coleffcap.Name = "coleffcap"
        Me.coleffcap.Width = 150
        '
        'colsectexteff
        '
        Me.colsectexteff.DataPropertyName = "sectexteff"
        Me.colsectexteff.HeaderText = "مستند به بند مصوبه موخر"
        Me.colsectexteff.Name = "colsectexteff"
        Me.colsectexteff.Width = 200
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
        Me.colf_lwsecid_eff.HeaderText = "f_lwsecid_eff"
        Me.colf_lwsecid_eff.Name = "colf_lwsecid_eff"
        Me.colf_lwsecid_eff.Visible = False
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
        'colf_parentid
        '
        Me.colf_parentid.DataPropertyName = "f_parentid"
        Me.colf_parentid.HeaderText = "f_parentid"
        Me.colf_parentid.Name = "colf_parentid"
        Me.colf_parentid.Visible = False
        '
        'colisTasariKol2Joz
        '
        Me.colisTasariKol2Joz.DataPropertyName = "isTasariKol2Joz"
        Me.colisTasariKol2Joz.HeaderText = "تسري کل به جزء"
        Me.colisTasariKol2Joz.Name = "colisTasariKol2Joz"
        Me.colisTasariKol2Joz.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colisTasariKol2Joz.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'colTaghtiDesc
        '
        Me.colTaghtiDesc.DataPropertyName = "TaghtiDesc"
        Me.colTaghtiDesc.HeaderText = "متن تقطيع"
        Me.colTaghtiDesc.Name = "colTaghtiDesc"
        Me.colTaghtiDesc.Width = 120
        '
        'colf_lwplanid
        '
        Me.colf_lwplanid.DataPropertyName = "f_lwplanid"
        Me.colf_lwplanid.HeaderText = "f_lwplanid"
        Me.colf_lwplanid.Name = "colf_lwplanid"
        Me.colf_lwplanid.Visible = False
        '
        'colisTaghti
        '
        Me.colisTaghti.DataPropertyName = "isTaghti"
        Me.colisTaghti.HeaderText = "تقطيع"
        Me.colisTaghti.Name = "colisTaghti"
        Me.colisTaghti.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colisTaghti.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'frmLawNoteList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1044, 577)
        Me.ContextMenuStrip = Me.cntNoteList
        Me.Controls.Add(Me.SplitContainer1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmLawNoteList"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Text = "ليست مصوبات حاوي يادداشت"
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cntNoteList.ResumeLayout(False)
        Me.pnl2.ResumeLayout(False)
        Me.pnl2.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgv1 As System.Windows.Forms.DataGridView
    Friend WithEvents wb1 As System.Windows.Forms.WebBrowser
    Friend WithEvents txtNote As System.Windows.Forms.TextBox
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnViewBody As System.Windows.Forms.Button
    Friend WithEvents btnDelNote As System.Windows.Forms.Button
    Friend WithEvents pnl2 As System.Windows.Forms.Panel
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents cntNoteList As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cntNoteList_filter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntNoteList_editRelation As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents rdoIsGeneral As System.Windows.Forms.RadioButton
    Friend WithEvents rdoIsGroupNote As System.Windows.Forms.RadioButton
    Friend WithEvents rdoIsPersonal As System.Windows.Forms.RadioButton
    Friend WithEvents cntNoteList_approvedCodification As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntNoteList_approvedEffecterCodification As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntNoteList_noteEff As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents colf_lwlawstatusid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colcopyFlag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colnotetype As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colf_aipuserid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colf_lwlawtanghihid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colisGroupNote As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colF_lwlawid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colf_lwsecid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents collawcaption As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSectionText As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colF_CMBaseTableID_SectionStatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRULENO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLAWNO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents collwlawtanghihid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents collwlawstatusid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colnotetext As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colleno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colledt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colleapp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coleffcap As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colsectexteff As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colf_lwlawid_eff As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colf_lwsecid_eff As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colusername As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colregtime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colf_parentid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colisTasariKol2Joz As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colTaghtiDesc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colf_lwplanid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colisTaghti As System.Windows.Forms.DataGridViewCheckBoxColumn
End Class
