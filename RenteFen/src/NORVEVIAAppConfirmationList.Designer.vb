<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NORVEVIAAppConfirmationList
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.txtDateTo = New SyveLia.SDateTextBox()
        Me.pnlSearch = New System.Windows.Forms.Panel()
        Me.chkIsApproverOK = New System.Windows.Forms.CheckBox()
        Me.chkIDateOK = New System.Windows.Forms.CheckBox()
        Me.chkIsCapOK = New System.Windows.Forms.CheckBox()
        Me.txtDateFrom = New SyveLia.SDateTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkIsOpinion = New System.Windows.Forms.CheckBox()
        Me.chkIsNotValid = New System.Windows.Forms.CheckBox()
        Me.chkIsValid = New System.Windows.Forms.CheckBox()
        Me.chkIsRegulation = New System.Windows.Forms.CheckBox()
        Me.chkIsLaw = New System.Windows.Forms.CheckBox()
        Me.chkIsMatn = New System.Windows.Forms.CheckBox()
        Me.chkIsCaption = New System.Windows.Forms.CheckBox()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.btnAddNewApproved = New System.Windows.Forms.Button()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.gv1 = New System.Windows.Forms.DataGridView()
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
        Me.pnlSearch.SuspendLayout()
        CType(Me.gv1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Splitter1
        '
        Me.Splitter1.Cursor = System.Windows.Forms.Cursors.HSplit
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter1.Location = New System.Drawing.Point(0, 30)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(994, 3)
        Me.Splitter1.TabIndex = 39
        Me.Splitter1.TabStop = False
        '
        'txtDateTo
        '
        Me.txtDateTo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDateTo.Location = New System.Drawing.Point(735, 3)
        Me.txtDateTo.MaxLength = 10
        Me.txtDateTo.Name = "txtDateTo"
        Me.txtDateTo.NullText = ""
        Me.txtDateTo.Size = New System.Drawing.Size(103, 22)
        Me.txtDateTo.TabIndex = 16
        '
        'pnlSearch
        '
        Me.pnlSearch.BackColor = System.Drawing.Color.FromArgb(CType(CType(152, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.pnlSearch.Controls.Add(Me.chkIsApproverOK)
        Me.pnlSearch.Controls.Add(Me.chkIDateOK)
        Me.pnlSearch.Controls.Add(Me.chkIsCapOK)
        Me.pnlSearch.Controls.Add(Me.txtDateTo)
        Me.pnlSearch.Controls.Add(Me.txtDateFrom)
        Me.pnlSearch.Controls.Add(Me.Label2)
        Me.pnlSearch.Controls.Add(Me.Label3)
        Me.pnlSearch.Controls.Add(Me.Label1)
        Me.pnlSearch.Controls.Add(Me.chkIsOpinion)
        Me.pnlSearch.Controls.Add(Me.chkIsNotValid)
        Me.pnlSearch.Controls.Add(Me.chkIsValid)
        Me.pnlSearch.Controls.Add(Me.chkIsRegulation)
        Me.pnlSearch.Controls.Add(Me.chkIsLaw)
        Me.pnlSearch.Controls.Add(Me.chkIsMatn)
        Me.pnlSearch.Controls.Add(Me.chkIsCaption)
        Me.pnlSearch.Controls.Add(Me.txtSearch)
        Me.pnlSearch.Controls.Add(Me.btnAddNewApproved)
        Me.pnlSearch.Controls.Add(Me.btnSearch)
        Me.pnlSearch.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlSearch.Location = New System.Drawing.Point(0, 0)
        Me.pnlSearch.Name = "pnlSearch"
        Me.pnlSearch.Size = New System.Drawing.Size(994, 30)
        Me.pnlSearch.TabIndex = 38
        '
        'chkIsApproverOK
        '
        Me.chkIsApproverOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsApproverOK.AutoSize = True
        Me.chkIsApproverOK.ForeColor = System.Drawing.Color.Blue
        Me.chkIsApproverOK.Location = New System.Drawing.Point(380, 6)
        Me.chkIsApproverOK.Name = "chkIsApproverOK"
        Me.chkIsApproverOK.Size = New System.Drawing.Size(90, 18)
        Me.chkIsApproverOK.TabIndex = 18
        Me.chkIsApproverOK.Text = "مراجع تصويب"
        Me.chkIsApproverOK.UseVisualStyleBackColor = True
        '
        'chkIDateOK
        '
        Me.chkIDateOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIDateOK.AutoSize = True
        Me.chkIDateOK.ForeColor = System.Drawing.Color.Blue
        Me.chkIDateOK.Location = New System.Drawing.Point(471, 6)
        Me.chkIDateOK.Name = "chkIDateOK"
        Me.chkIDateOK.Size = New System.Drawing.Size(48, 18)
        Me.chkIDateOK.TabIndex = 19
        Me.chkIDateOK.Text = "تاريخ"
        Me.chkIDateOK.UseVisualStyleBackColor = True
        '
        'chkIsCapOK
        '
        Me.chkIsCapOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsCapOK.AutoSize = True
        Me.chkIsCapOK.ForeColor = System.Drawing.Color.Blue
        Me.chkIsCapOK.Location = New System.Drawing.Point(525, 6)
        Me.chkIsCapOK.Name = "chkIsCapOK"
        Me.chkIsCapOK.Size = New System.Drawing.Size(58, 18)
        Me.chkIsCapOK.TabIndex = 20
        Me.chkIsCapOK.Text = "عناوين"
        Me.chkIsCapOK.UseVisualStyleBackColor = True
        '
        'txtDateFrom
        '
        Me.txtDateFrom.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDateFrom.Location = New System.Drawing.Point(853, 3)
        Me.txtDateFrom.MaxLength = 10
        Me.txtDateFrom.Name = "txtDateFrom"
        Me.txtDateFrom.NullText = ""
        Me.txtDateFrom.Size = New System.Drawing.Size(100, 22)
        Me.txtDateFrom.TabIndex = 17
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(839, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(14, 14)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "تا"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(330, 7)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 14)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "فیلتر"
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label1.Location = New System.Drawing.Point(953, 2)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 27)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "تاريخ تصويب از"
        '
        'chkIsOpinion
        '
        Me.chkIsOpinion.AutoSize = True
        Me.chkIsOpinion.Location = New System.Drawing.Point(144, 34)
        Me.chkIsOpinion.Name = "chkIsOpinion"
        Me.chkIsOpinion.Size = New System.Drawing.Size(41, 18)
        Me.chkIsOpinion.TabIndex = 7
        Me.chkIsOpinion.Text = "آراء"
        Me.chkIsOpinion.UseVisualStyleBackColor = True
        Me.chkIsOpinion.Visible = False
        '
        'chkIsNotValid
        '
        Me.chkIsNotValid.AutoSize = True
        Me.chkIsNotValid.Location = New System.Drawing.Point(8, 32)
        Me.chkIsNotValid.Name = "chkIsNotValid"
        Me.chkIsNotValid.Size = New System.Drawing.Size(79, 18)
        Me.chkIsNotValid.TabIndex = 8
        Me.chkIsNotValid.Text = "نسخ صريح"
        Me.chkIsNotValid.UseVisualStyleBackColor = True
        Me.chkIsNotValid.Visible = False
        '
        'chkIsValid
        '
        Me.chkIsValid.AutoSize = True
        Me.chkIsValid.Location = New System.Drawing.Point(87, 34)
        Me.chkIsValid.Name = "chkIsValid"
        Me.chkIsValid.Size = New System.Drawing.Size(51, 18)
        Me.chkIsValid.TabIndex = 9
        Me.chkIsValid.Text = "معتبر"
        Me.chkIsValid.UseVisualStyleBackColor = True
        Me.chkIsValid.Visible = False
        '
        'chkIsRegulation
        '
        Me.chkIsRegulation.AutoSize = True
        Me.chkIsRegulation.Location = New System.Drawing.Point(191, 34)
        Me.chkIsRegulation.Name = "chkIsRegulation"
        Me.chkIsRegulation.Size = New System.Drawing.Size(60, 18)
        Me.chkIsRegulation.TabIndex = 10
        Me.chkIsRegulation.Text = "مقررات"
        Me.chkIsRegulation.UseVisualStyleBackColor = True
        Me.chkIsRegulation.Visible = False
        '
        'chkIsLaw
        '
        Me.chkIsLaw.AutoSize = True
        Me.chkIsLaw.Checked = True
        Me.chkIsLaw.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsLaw.Location = New System.Drawing.Point(257, 34)
        Me.chkIsLaw.Name = "chkIsLaw"
        Me.chkIsLaw.Size = New System.Drawing.Size(55, 18)
        Me.chkIsLaw.TabIndex = 11
        Me.chkIsLaw.Text = "قوانين"
        Me.chkIsLaw.UseVisualStyleBackColor = True
        Me.chkIsLaw.Visible = False
        '
        'chkIsMatn
        '
        Me.chkIsMatn.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsMatn.AutoSize = True
        Me.chkIsMatn.Location = New System.Drawing.Point(775, 30)
        Me.chkIsMatn.Name = "chkIsMatn"
        Me.chkIsMatn.Size = New System.Drawing.Size(101, 18)
        Me.chkIsMatn.TabIndex = 12
        Me.chkIsMatn.Text = "جستجو در متن"
        Me.chkIsMatn.UseVisualStyleBackColor = True
        '
        'chkIsCaption
        '
        Me.chkIsCaption.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsCaption.AutoSize = True
        Me.chkIsCaption.Checked = True
        Me.chkIsCaption.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsCaption.Location = New System.Drawing.Point(882, 30)
        Me.chkIsCaption.Name = "chkIsCaption"
        Me.chkIsCaption.Size = New System.Drawing.Size(109, 18)
        Me.chkIsCaption.TabIndex = 13
        Me.chkIsCaption.Text = "جستجو در عنوان"
        Me.chkIsCaption.UseVisualStyleBackColor = True
        '
        'txtSearch
        '
        Me.txtSearch.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSearch.Location = New System.Drawing.Point(4, 3)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(326, 22)
        Me.txtSearch.TabIndex = 6
        '
        'btnAddNewApproved
        '
        Me.btnAddNewApproved.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAddNewApproved.Location = New System.Drawing.Point(585, 1)
        Me.btnAddNewApproved.Margin = New System.Windows.Forms.Padding(0)
        Me.btnAddNewApproved.Name = "btnAddNewApproved"
        Me.btnAddNewApproved.Size = New System.Drawing.Size(66, 25)
        Me.btnAddNewApproved.TabIndex = 5
        Me.btnAddNewApproved.Text = "درج مصوبه"
        Me.btnAddNewApproved.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnAddNewApproved.UseVisualStyleBackColor = True
        '
        'btnSearch
        '
        Me.btnSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSearch.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnSearch.Location = New System.Drawing.Point(650, 2)
        Me.btnSearch.Margin = New System.Windows.Forms.Padding(0)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(85, 24)
        Me.btnSearch.TabIndex = 5
        Me.btnSearch.Text = "نمايش فهرست"
        Me.btnSearch.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'gv1
        '
        Me.gv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gv1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colid, Me.colradif, Me.colisAddedNew, Me.colfn, Me.coluserupdate, Me.colc, Me.colISCap, Me.colc1, Me.colFolderDesc, Me.cold1, Me.colidt, Me.coldd2, Me.colsecid, Me.colislaw, Me.colla1, Me.colapprover, Me.colia, Me.colap1, Me.colapi, Me.colapi1, Me.colRegDate, Me.colRegTime, Me.colusi})
        Me.gv1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gv1.Location = New System.Drawing.Point(0, 33)
        Me.gv1.MultiSelect = False
        Me.gv1.Name = "gv1"
        Me.gv1.Size = New System.Drawing.Size(994, 473)
        Me.gv1.TabIndex = 37
        '
        'colid
        '
        Me.colid.DataPropertyName = "id"
        Me.colid.HeaderText = "id"
        Me.colid.Name = "colid"
        Me.colid.Visible = False
        '
        'colradif
        '
        Me.colradif.DataPropertyName = "rn"
        Me.colradif.HeaderText = "رديف"
        Me.colradif.Name = "colradif"
        Me.colradif.Width = 65
        '
        'colisAddedNew
        '
        Me.colisAddedNew.DataPropertyName = "jj"
        Me.colisAddedNew.HeaderText = "جديد"
        Me.colisAddedNew.Name = "colisAddedNew"
        Me.colisAddedNew.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colisAddedNew.Width = 60
        '
        'colfn
        '
        Me.colfn.DataPropertyName = "fn"
        Me.colfn.HeaderText = "شماره پرونده"
        Me.colfn.Name = "colfn"
        '
        'coluserupdate
        '
        Me.coluserupdate.DataPropertyName = "uu"
        Me.coluserupdate.HeaderText = "آخرين تغییر دهنده"
        Me.coluserupdate.Name = "coluserupdate"
        Me.coluserupdate.Width = 120
        '
        'colc
        '
        Me.colc.DataPropertyName = "c"
        Me.colc.HeaderText = "عنوان مصوبه"
        Me.colc.Name = "colc"
        Me.colc.Width = 350
        '
        'colISCap
        '
        Me.colISCap.DataPropertyName = "ic"
        Me.colISCap.HeaderText = "تاييد عنوان"
        Me.colISCap.Name = "colISCap"
        Me.colISCap.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colISCap.Width = 60
        '
        'colc1
        '
        Me.colc1.DataPropertyName = "c1"
        Me.colc1.HeaderText = "عنوان تغییر یافته"
        Me.colc1.Name = "colc1"
        Me.colc1.Width = 350
        '
        'colFolderDesc
        '
        Me.colFolderDesc.DataPropertyName = "fd"
        Me.colFolderDesc.HeaderText = "توضيحات"
        Me.colFolderDesc.Name = "colFolderDesc"
        Me.colFolderDesc.Width = 150
        '
        'cold1
        '
        Me.cold1.DataPropertyName = "d1"
        Me.cold1.HeaderText = "تاريخ تصويب"
        Me.cold1.Name = "cold1"
        Me.cold1.Width = 80
        '
        'colidt
        '
        Me.colidt.DataPropertyName = "idt"
        Me.colidt.HeaderText = "تاييد تاريخ"
        Me.colidt.Name = "colidt"
        Me.colidt.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colidt.Width = 65
        '
        'coldd2
        '
        Me.coldd2.DataPropertyName = "d2"
        Me.coldd2.HeaderText = "تاریخ تصویب تغییریافته"
        Me.coldd2.Name = "coldd2"
        '
        'colsecid
        '
        Me.colsecid.DataPropertyName = "secid"
        Me.colsecid.HeaderText = "colsecid"
        Me.colsecid.Name = "colsecid"
        Me.colsecid.Visible = False
        '
        'colislaw
        '
        Me.colislaw.DataPropertyName = "la"
        Me.colislaw.FalseValue = "0"
        Me.colislaw.HeaderText = "قانون"
        Me.colislaw.Name = "colislaw"
        Me.colislaw.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colislaw.TrueValue = "1"
        Me.colislaw.Width = 50
        '
        'colla1
        '
        Me.colla1.DataPropertyName = "la1"
        Me.colla1.FalseValue = "0"
        Me.colla1.HeaderText = "قانون تایید شده"
        Me.colla1.Name = "colla1"
        Me.colla1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colla1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colla1.TrueValue = "1"
        Me.colla1.Width = 80
        '
        'colapprover
        '
        Me.colapprover.DataPropertyName = "ap"
        Me.colapprover.HeaderText = "مرجع تصويب"
        Me.colapprover.Name = "colapprover"
        Me.colapprover.Width = 200
        '
        'colia
        '
        Me.colia.DataPropertyName = "ia"
        Me.colia.HeaderText = "تاييد مرجع"
        Me.colia.Name = "colia"
        Me.colia.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colia.Width = 65
        '
        'colap1
        '
        Me.colap1.DataPropertyName = "ap1"
        Me.colap1.HeaderText = "مرجع تصويب تاييد شده"
        Me.colap1.Name = "colap1"
        Me.colap1.Width = 200
        '
        'colapi
        '
        Me.colapi.DataPropertyName = "api"
        Me.colapi.HeaderText = "شناسه مرجع تصويب"
        Me.colapi.Name = "colapi"
        Me.colapi.Visible = False
        '
        'colapi1
        '
        Me.colapi1.DataPropertyName = "api1"
        Me.colapi1.HeaderText = "شناسه مرجع تصویب تایید شده"
        Me.colapi1.Name = "colapi1"
        Me.colapi1.Visible = False
        '
        'colRegDate
        '
        Me.colRegDate.DataPropertyName = "rd"
        Me.colRegDate.HeaderText = "آخرين تاريخ مقابله"
        Me.colRegDate.Name = "colRegDate"
        Me.colRegDate.Width = 150
        '
        'colRegTime
        '
        Me.colRegTime.DataPropertyName = "rt"
        Me.colRegTime.HeaderText = "آخرين ساعت مقابله"
        Me.colRegTime.Name = "colRegTime"
        Me.colRegTime.Width = 150
        '
        'colusi
        '
        Me.colusi.DataPropertyName = "usi"
        Me.colusi.HeaderText = "userId"
        Me.colusi.Name = "colusi"
        Me.colusi.Visible = False
        '
        'NORVEVIAAppConfirmationList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gv1)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.pnlSearch)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Name = "NORVEVIAAppConfirmationList"
        Me.Size = New System.Drawing.Size(994, 506)
        Me.pnlSearch.ResumeLayout(False)
        Me.pnlSearch.PerformLayout()
        CType(Me.gv1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents txtDateTo As SyveLia.SDateTextBox
    Friend WithEvents pnlSearch As System.Windows.Forms.Panel
    Friend WithEvents txtDateFrom As SyveLia.SDateTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkIsOpinion As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsNotValid As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsValid As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsRegulation As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsLaw As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsMatn As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsCaption As System.Windows.Forms.CheckBox
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents gv1 As System.Windows.Forms.DataGridView
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnAddNewApproved As System.Windows.Forms.Button
    Friend WithEvents chkIsApproverOK As System.Windows.Forms.CheckBox
    Friend WithEvents chkIDateOK As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsCapOK As System.Windows.Forms.CheckBox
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

End Class
