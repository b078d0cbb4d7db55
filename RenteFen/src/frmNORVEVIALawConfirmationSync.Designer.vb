<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNORVEVIALawConfirmationSync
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.txtDateTo = New SyveLia.SDateTextBox()
        Me.txtDateFrom = New SyveLia.SDateTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.gv1 = New System.Windows.Forms.DataGridView()
        Me.colIsSeleted = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colradif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colisAddedNew = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colfn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.coluserupdate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colISCap = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colc1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFolderDesc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cold1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colidt = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.coldd2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colsecid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colislaw = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colla1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colapprover = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colia = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colap1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colapi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colapi1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRegDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRegTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colusi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnSyncLawConfirmation2LwLawTable = New System.Windows.Forms.Button()
        Me.btnSelectAll = New System.Windows.Forms.Button()
        Me.btnSelectNone = New System.Windows.Forms.Button()
        Me.chkIsNOTSynced = New System.Windows.Forms.CheckBox()
        Me.chkIsSynced = New System.Windows.Forms.CheckBox()
        Me.btnExportDB2ITofMajles = New System.Windows.Forms.Button()
        CType(Me.gv1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtDateTo
        '
        Me.txtDateTo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDateTo.Location = New System.Drawing.Point(679, 7)
        Me.txtDateTo.MaxLength = 10
        Me.txtDateTo.Name = "txtDateTo"
        Me.txtDateTo.NullText = ""
        Me.txtDateTo.Size = New System.Drawing.Size(103, 21)
        Me.txtDateTo.TabIndex = 21
        '
        'txtDateFrom
        '
        Me.txtDateFrom.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDateFrom.Location = New System.Drawing.Point(797, 7)
        Me.txtDateFrom.MaxLength = 10
        Me.txtDateFrom.Name = "txtDateFrom"
        Me.txtDateFrom.NullText = ""
        Me.txtDateFrom.Size = New System.Drawing.Size(100, 21)
        Me.txtDateFrom.TabIndex = 22
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(783, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(13, 13)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "تا"
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label1.Location = New System.Drawing.Point(897, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 27)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "تاريخ تصويب از"
        '
        'btnSearch
        '
        Me.btnSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSearch.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(205, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnSearch.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnSearch.Location = New System.Drawing.Point(325, 3)
        Me.btnSearch.Margin = New System.Windows.Forms.Padding(0)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(148, 49)
        Me.btnSearch.TabIndex = 18
        Me.btnSearch.Text = "نمايش فهرست اطلاعات مقابله شده توسط کاربران مجاز"
        Me.btnSearch.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSearch.UseVisualStyleBackColor = False
        '
        'gv1
        '
        Me.gv1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gv1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colIsSeleted, Me.colid, Me.colradif, Me.colisAddedNew, Me.colfn, Me.coluserupdate, Me.colc, Me.colISCap, Me.colc1, Me.colFolderDesc, Me.cold1, Me.colidt, Me.coldd2, Me.colsecid, Me.colislaw, Me.colla1, Me.colapprover, Me.colia, Me.colap1, Me.colapi, Me.colapi1, Me.colRegDate, Me.colRegTime, Me.colusi})
        Me.gv1.Location = New System.Drawing.Point(13, 58)
        Me.gv1.MultiSelect = False
        Me.gv1.Name = "gv1"
        Me.gv1.Size = New System.Drawing.Size(927, 418)
        Me.gv1.TabIndex = 38
        '
        'colIsSeleted
        '
        Me.colIsSeleted.DataPropertyName = "chk"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.NullValue = "0"
        Me.colIsSeleted.DefaultCellStyle = DataGridViewCellStyle1
        Me.colIsSeleted.FalseValue = "0"
        Me.colIsSeleted.HeaderText = "انتخاب"
        Me.colIsSeleted.Name = "colIsSeleted"
        Me.colIsSeleted.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colIsSeleted.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colIsSeleted.TrueValue = "1"
        Me.colIsSeleted.Width = 50
        '
        'colid
        '
        Me.colid.DataPropertyName = "id"
        Me.colid.HeaderText = "id"
        Me.colid.Name = "colid"
        Me.colid.ReadOnly = True
        Me.colid.Visible = False
        '
        'colradif
        '
        Me.colradif.DataPropertyName = "rn"
        Me.colradif.HeaderText = "رديف"
        Me.colradif.Name = "colradif"
        Me.colradif.ReadOnly = True
        Me.colradif.Width = 65
        '
        'colisAddedNew
        '
        Me.colisAddedNew.DataPropertyName = "jj"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.NullValue = "0"
        Me.colisAddedNew.DefaultCellStyle = DataGridViewCellStyle3
        Me.colisAddedNew.FalseValue = "0"
        Me.colisAddedNew.HeaderText = "جديد"
        Me.colisAddedNew.Name = "colisAddedNew"
        Me.colisAddedNew.ReadOnly = True
        Me.colisAddedNew.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colisAddedNew.TrueValue = "1"
        Me.colisAddedNew.Width = 50
        '
        'colfn
        '
        Me.colfn.DataPropertyName = "fn"
        Me.colfn.HeaderText = "شماره پرونده"
        Me.colfn.Name = "colfn"
        Me.colfn.ReadOnly = True
        '
        'coluserupdate
        '
        Me.coluserupdate.DataPropertyName = "uu"
        Me.coluserupdate.HeaderText = "آخرين تغییر دهنده"
        Me.coluserupdate.Name = "coluserupdate"
        Me.coluserupdate.ReadOnly = True
        Me.coluserupdate.Width = 120
        '
        'colc
        '
        Me.colc.DataPropertyName = "c"
        Me.colc.HeaderText = "عنوان مصوبه"
        Me.colc.Name = "colc"
        Me.colc.ReadOnly = True
        Me.colc.Width = 350
        '
        'colISCap
        '
        Me.colISCap.DataPropertyName = "ic"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.NullValue = "0"
        Me.colISCap.DefaultCellStyle = DataGridViewCellStyle9
        Me.colISCap.FalseValue = "0"
        Me.colISCap.HeaderText = "تاييد عنوان"
        Me.colISCap.Name = "colISCap"
        Me.colISCap.ReadOnly = True
        Me.colISCap.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colISCap.TrueValue = "1"
        Me.colISCap.Width = 60
        '
        'colc1
        '
        Me.colc1.DataPropertyName = "c1"
        Me.colc1.HeaderText = "عنوان تغییر یافته"
        Me.colc1.Name = "colc1"
        Me.colc1.ReadOnly = True
        Me.colc1.Width = 350
        '
        'colFolderDesc
        '
        Me.colFolderDesc.DataPropertyName = "fd"
        Me.colFolderDesc.HeaderText = "توضيحات"
        Me.colFolderDesc.Name = "colFolderDesc"
        Me.colFolderDesc.ReadOnly = True
        Me.colFolderDesc.Width = 150
        '
        'cold1
        '
        Me.cold1.DataPropertyName = "d1"
        Me.cold1.HeaderText = "تاريخ تصويب"
        Me.cold1.Name = "cold1"
        Me.cold1.ReadOnly = True
        Me.cold1.Width = 80
        '
        'colidt
        '
        Me.colidt.DataPropertyName = "idt"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.NullValue = "0"
        Me.colidt.DefaultCellStyle = DataGridViewCellStyle11
        Me.colidt.FalseValue = "0"
        Me.colidt.HeaderText = "تاييد تاريخ"
        Me.colidt.Name = "colidt"
        Me.colidt.ReadOnly = True
        Me.colidt.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colidt.TrueValue = "1"
        Me.colidt.Width = 65
        '
        'coldd2
        '
        Me.coldd2.DataPropertyName = "d2"
        Me.coldd2.HeaderText = "تاریخ تصویب تغییریافته"
        Me.coldd2.Name = "coldd2"
        Me.coldd2.ReadOnly = True
        '
        'colsecid
        '
        Me.colsecid.DataPropertyName = "secid"
        Me.colsecid.HeaderText = "colsecid"
        Me.colsecid.Name = "colsecid"
        Me.colsecid.ReadOnly = True
        Me.colsecid.Visible = False
        '
        'colislaw
        '
        Me.colislaw.DataPropertyName = "la"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.NullValue = "0"
        Me.colislaw.DefaultCellStyle = DataGridViewCellStyle2
        Me.colislaw.FalseValue = "0"
        Me.colislaw.HeaderText = "قانون"
        Me.colislaw.Name = "colislaw"
        Me.colislaw.ReadOnly = True
        Me.colislaw.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colislaw.TrueValue = "1"
        Me.colislaw.Width = 50
        '
        'colla1
        '
        Me.colla1.DataPropertyName = "la1"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.NullValue = "0"
        Me.colla1.DefaultCellStyle = DataGridViewCellStyle4
        Me.colla1.FalseValue = "0"
        Me.colla1.HeaderText = "قانون تایید شده"
        Me.colla1.Name = "colla1"
        Me.colla1.ReadOnly = True
        Me.colla1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colla1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colla1.TrueValue = "1"
        Me.colla1.Width = 65
        '
        'colapprover
        '
        Me.colapprover.DataPropertyName = "ap"
        Me.colapprover.HeaderText = "مرجع تصويب"
        Me.colapprover.Name = "colapprover"
        Me.colapprover.ReadOnly = True
        Me.colapprover.Width = 200
        '
        'colia
        '
        Me.colia.DataPropertyName = "ia"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.NullValue = "0"
        Me.colia.DefaultCellStyle = DataGridViewCellStyle5
        Me.colia.FalseValue = "0"
        Me.colia.HeaderText = "تاييد مرجع"
        Me.colia.Name = "colia"
        Me.colia.ReadOnly = True
        Me.colia.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colia.TrueValue = "1"
        Me.colia.Width = 65
        '
        'colap1
        '
        Me.colap1.DataPropertyName = "ap1"
        Me.colap1.HeaderText = "مرجع تصويب تاييد شده"
        Me.colap1.Name = "colap1"
        Me.colap1.ReadOnly = True
        Me.colap1.Width = 200
        '
        'colapi
        '
        Me.colapi.DataPropertyName = "api"
        Me.colapi.HeaderText = "شناسه مرجع تصويب"
        Me.colapi.Name = "colapi"
        Me.colapi.ReadOnly = True
        Me.colapi.Visible = False
        '
        'colapi1
        '
        Me.colapi1.DataPropertyName = "api1"
        Me.colapi1.HeaderText = "شناسه مرجع تصویب تایید شده"
        Me.colapi1.Name = "colapi1"
        Me.colapi1.ReadOnly = True
        Me.colapi1.Visible = False
        '
        'colRegDate
        '
        Me.colRegDate.DataPropertyName = "rd"
        Me.colRegDate.HeaderText = "آخرين تاريخ مقابله"
        Me.colRegDate.Name = "colRegDate"
        Me.colRegDate.ReadOnly = True
        Me.colRegDate.Width = 80
        '
        'colRegTime
        '
        Me.colRegTime.DataPropertyName = "rt"
        Me.colRegTime.HeaderText = "آخرين ساعت مقابله"
        Me.colRegTime.Name = "colRegTime"
        Me.colRegTime.ReadOnly = True
        Me.colRegTime.Width = 90
        '
        'colusi
        '
        Me.colusi.DataPropertyName = "usi"
        Me.colusi.HeaderText = "userId"
        Me.colusi.Name = "colusi"
        Me.colusi.ReadOnly = True
        Me.colusi.Visible = False
        '
        'btnSyncLawConfirmation2LwLawTable
        '
        Me.btnSyncLawConfirmation2LwLawTable.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(205, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnSyncLawConfirmation2LwLawTable.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnSyncLawConfirmation2LwLawTable.Location = New System.Drawing.Point(16, 4)
        Me.btnSyncLawConfirmation2LwLawTable.Margin = New System.Windows.Forms.Padding(0)
        Me.btnSyncLawConfirmation2LwLawTable.Name = "btnSyncLawConfirmation2LwLawTable"
        Me.btnSyncLawConfirmation2LwLawTable.Size = New System.Drawing.Size(274, 25)
        Me.btnSyncLawConfirmation2LwLawTable.TabIndex = 18
        Me.btnSyncLawConfirmation2LwLawTable.Text = "اعمال تغييرات موارد انتخابي روي پايگاه اطلاعات تنقيح"
        Me.btnSyncLawConfirmation2LwLawTable.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSyncLawConfirmation2LwLawTable.UseVisualStyleBackColor = False
        '
        'btnSelectAll
        '
        Me.btnSelectAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSelectAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(205, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnSelectAll.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnSelectAll.Location = New System.Drawing.Point(854, 33)
        Me.btnSelectAll.Margin = New System.Windows.Forms.Padding(0)
        Me.btnSelectAll.Name = "btnSelectAll"
        Me.btnSelectAll.Size = New System.Drawing.Size(85, 24)
        Me.btnSelectAll.TabIndex = 18
        Me.btnSelectAll.Text = "انتخاب همه"
        Me.btnSelectAll.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSelectAll.UseVisualStyleBackColor = False
        '
        'btnSelectNone
        '
        Me.btnSelectNone.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSelectNone.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(205, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnSelectNone.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnSelectNone.Location = New System.Drawing.Point(761, 32)
        Me.btnSelectNone.Margin = New System.Windows.Forms.Padding(0)
        Me.btnSelectNone.Name = "btnSelectNone"
        Me.btnSelectNone.Size = New System.Drawing.Size(91, 24)
        Me.btnSelectNone.TabIndex = 18
        Me.btnSelectNone.Text = "انتخاب هيچکدام"
        Me.btnSelectNone.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSelectNone.UseVisualStyleBackColor = False
        '
        'chkIsNOTSynced
        '
        Me.chkIsNOTSynced.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsNOTSynced.AutoSize = True
        Me.chkIsNOTSynced.Checked = True
        Me.chkIsNOTSynced.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsNOTSynced.Location = New System.Drawing.Point(516, 6)
        Me.chkIsNOTSynced.Name = "chkIsNOTSynced"
        Me.chkIsNOTSynced.Size = New System.Drawing.Size(153, 17)
        Me.chkIsNOTSynced.TabIndex = 39
        Me.chkIsNOTSynced.Text = "فهرست همسازي نشده ها"
        Me.chkIsNOTSynced.UseVisualStyleBackColor = True
        '
        'chkIsSynced
        '
        Me.chkIsSynced.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsSynced.AutoSize = True
        Me.chkIsSynced.Location = New System.Drawing.Point(520, 29)
        Me.chkIsSynced.Name = "chkIsSynced"
        Me.chkIsSynced.Size = New System.Drawing.Size(149, 17)
        Me.chkIsSynced.TabIndex = 39
        Me.chkIsSynced.Text = "فهرست همسازي شده ها"
        Me.chkIsSynced.UseVisualStyleBackColor = True
        '
        'btnExportDB2ITofMajles
        '
        Me.btnExportDB2ITofMajles.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(205, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnExportDB2ITofMajles.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnExportDB2ITofMajles.Location = New System.Drawing.Point(15, 30)
        Me.btnExportDB2ITofMajles.Margin = New System.Windows.Forms.Padding(0)
        Me.btnExportDB2ITofMajles.Name = "btnExportDB2ITofMajles"
        Me.btnExportDB2ITofMajles.Size = New System.Drawing.Size(274, 25)
        Me.btnExportDB2ITofMajles.TabIndex = 18
        Me.btnExportDB2ITofMajles.Text = "ارسال اطلاعات به فناوري مجلس"
        Me.btnExportDB2ITofMajles.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnExportDB2ITofMajles.UseVisualStyleBackColor = False
        '
        'frmNORVEVIALawConfirmationSync
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(949, 485)
        Me.Controls.Add(Me.chkIsSynced)
        Me.Controls.Add(Me.chkIsNOTSynced)
        Me.Controls.Add(Me.gv1)
        Me.Controls.Add(Me.txtDateTo)
        Me.Controls.Add(Me.txtDateFrom)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnExportDB2ITofMajles)
        Me.Controls.Add(Me.btnSyncLawConfirmation2LwLawTable)
        Me.Controls.Add(Me.btnSelectNone)
        Me.Controls.Add(Me.btnSelectAll)
        Me.Controls.Add(Me.btnSearch)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Name = "frmNORVEVIALawConfirmationSync"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "فرم مديريت اطلاعات مقابله شده و همسان سازي با پايگاه اطلاعات تنقيح"
        CType(Me.gv1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtDateTo As SyveLia.SDateTextBox
    Friend WithEvents txtDateFrom As SyveLia.SDateTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents gv1 As System.Windows.Forms.DataGridView
    Friend WithEvents btnSyncLawConfirmation2LwLawTable As System.Windows.Forms.Button
    Friend WithEvents btnSelectAll As System.Windows.Forms.Button
    Friend WithEvents btnSelectNone As System.Windows.Forms.Button
    Friend WithEvents colIsSeleted As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colradif As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colisAddedNew As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colfn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coluserupdate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colISCap As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colc1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFolderDesc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cold1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colidt As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents coldd2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colsecid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colislaw As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colla1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colapprover As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colia As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colap1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colapi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colapi1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRegDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRegTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colusi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chkIsNOTSynced As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsSynced As System.Windows.Forms.CheckBox
    Friend WithEvents btnExportDB2ITofMajles As System.Windows.Forms.Button
End Class
