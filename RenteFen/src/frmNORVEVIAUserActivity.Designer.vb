<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNORVEVIAUserActivity
    Inherits frmNORVEVIACommon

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
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle42 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle43 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle44 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle45 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle46 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgv1 = New System.Windows.Forms.DataGridView()
        Me.colid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colf_aipuserid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colfullname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colts = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colte = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colsm = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.coldesc1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.coldesc2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colhrdesc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colleaderdesc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colstatusdesc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colcomment1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colchangedate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colchangetime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colregdate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colregtime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ucDate1 = New RenteFen.UCDateLimit()
        Me.cmbUser = New System.Windows.Forms.ComboBox()
        Me.btnShow = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnActivityApproved = New System.Windows.Forms.Button()
        Me.ucAct = New RenteFen.UCActivity()
        Me.splMain = New System.Windows.Forms.SplitContainer()
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.splMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splMain.Panel1.SuspendLayout()
        Me.splMain.Panel2.SuspendLayout()
        Me.splMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgv1
        '
        Me.dgv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colid, Me.colf_aipuserid, Me.colfullname, Me.colts, Me.colte, Me.colsm, Me.coldesc1, Me.coldesc2, Me.colhrdesc, Me.colleaderdesc, Me.colstatusdesc, Me.colcomment1, Me.colchangedate, Me.colchangetime, Me.colregdate, Me.colregtime})
        Me.dgv1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgv1.Location = New System.Drawing.Point(0, 0)
        Me.dgv1.Margin = New System.Windows.Forms.Padding(2)
        Me.dgv1.MultiSelect = False
        Me.dgv1.Name = "dgv1"
        Me.dgv1.RowTemplate.Height = 90
        Me.dgv1.Size = New System.Drawing.Size(970, 175)
        Me.dgv1.TabIndex = 13
        '
        'colid
        '
        Me.colid.DataPropertyName = "id"
        Me.colid.HeaderText = "id"
        Me.colid.Name = "colid"
        Me.colid.Visible = False
        '
        'colf_aipuserid
        '
        Me.colf_aipuserid.DataPropertyName = "u"
        Me.colf_aipuserid.HeaderText = "شناسه کاربر"
        Me.colf_aipuserid.Name = "colf_aipuserid"
        Me.colf_aipuserid.Visible = False
        '
        'colfullname
        '
        Me.colfullname.DataPropertyName = "c"
        DataGridViewCellStyle41.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colfullname.DefaultCellStyle = DataGridViewCellStyle41
        Me.colfullname.HeaderText = "نام و نام خانوادگي"
        Me.colfullname.Name = "colfullname"
        '
        'colts
        '
        Me.colts.DataPropertyName = "d"
        Me.colts.HeaderText = "تاريخ"
        Me.colts.Name = "colts"
        Me.colts.Width = 90
        '
        'colte
        '
        Me.colte.DataPropertyName = "ts"
        Me.colte.HeaderText = "ساعت شروع"
        Me.colte.Name = "colte"
        Me.colte.Width = 85
        '
        'colsm
        '
        Me.colsm.DataPropertyName = "te"
        Me.colsm.HeaderText = "ساعت خاتمه"
        Me.colsm.Name = "colsm"
        Me.colsm.Width = 85
        '
        'coldesc1
        '
        Me.coldesc1.DataPropertyName = "a"
        DataGridViewCellStyle42.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.coldesc1.DefaultCellStyle = DataGridViewCellStyle42
        Me.coldesc1.HeaderText = "شرح  فعاليت"
        Me.coldesc1.Name = "coldesc1"
        Me.coldesc1.Width = 350
        '
        'coldesc2
        '
        Me.coldesc2.DataPropertyName = "ta"
        DataGridViewCellStyle43.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.coldesc2.DefaultCellStyle = DataGridViewCellStyle43
        Me.coldesc2.HeaderText = "نظر مسئول مربوطه"
        Me.coldesc2.Name = "coldesc2"
        Me.coldesc2.Width = 200
        '
        'colhrdesc
        '
        Me.colhrdesc.DataPropertyName = "hd"
        DataGridViewCellStyle44.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colhrdesc.DefaultCellStyle = DataGridViewCellStyle44
        Me.colhrdesc.HeaderText = "نظر حضور غياب"
        Me.colhrdesc.Name = "colhrdesc"
        Me.colhrdesc.Width = 150
        '
        'colleaderdesc
        '
        Me.colleaderdesc.DataPropertyName = "ld"
        DataGridViewCellStyle45.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colleaderdesc.DefaultCellStyle = DataGridViewCellStyle45
        Me.colleaderdesc.HeaderText = "نظر نهايي"
        Me.colleaderdesc.Name = "colleaderdesc"
        Me.colleaderdesc.Width = 150
        '
        'colstatusdesc
        '
        Me.colstatusdesc.DataPropertyName = "statusdesc"
        Me.colstatusdesc.HeaderText = "آخرين وضعيت"
        Me.colstatusdesc.Name = "colstatusdesc"
        Me.colstatusdesc.Visible = False
        Me.colstatusdesc.Width = 150
        '
        'colcomment1
        '
        Me.colcomment1.DataPropertyName = "c1"
        DataGridViewCellStyle46.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colcomment1.DefaultCellStyle = DataGridViewCellStyle46
        Me.colcomment1.HeaderText = "توضيحات"
        Me.colcomment1.Name = "colcomment1"
        '
        'colchangedate
        '
        Me.colchangedate.DataPropertyName = "cd"
        Me.colchangedate.HeaderText = "تاريخ بروزرساني"
        Me.colchangedate.Name = "colchangedate"
        '
        'colchangetime
        '
        Me.colchangetime.DataPropertyName = "ct"
        Me.colchangetime.HeaderText = "ساعت بروزرساني"
        Me.colchangetime.Name = "colchangetime"
        '
        'colregdate
        '
        Me.colregdate.DataPropertyName = "d1"
        Me.colregdate.HeaderText = "تاريخ ثبت"
        Me.colregdate.Name = "colregdate"
        '
        'colregtime
        '
        Me.colregtime.DataPropertyName = "t1"
        Me.colregtime.HeaderText = "زمان ثبت"
        Me.colregtime.Name = "colregtime"
        '
        'ucDate1
        '
        Me.ucDate1.BackColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.ucDate1.DateCaption = "تاريخ از"
        Me.ucDate1.dateField = ""
        Me.ucDate1.DateFrom = ""
        Me.ucDate1.DateTo = ""
        Me.ucDate1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.ucDate1.Location = New System.Drawing.Point(316, 5)
        Me.ucDate1.Name = "ucDate1"
        Me.ucDate1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ucDate1.Size = New System.Drawing.Size(247, 32)
        Me.ucDate1.TabIndex = 12
        '
        'cmbUser
        '
        Me.cmbUser.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbUser.FormattingEnabled = True
        Me.cmbUser.Location = New System.Drawing.Point(569, 11)
        Me.cmbUser.Name = "cmbUser"
        Me.cmbUser.Size = New System.Drawing.Size(403, 22)
        Me.cmbUser.TabIndex = 11
        '
        'btnShow
        '
        Me.btnShow.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnShow.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnShow.Location = New System.Drawing.Point(180, 8)
        Me.btnShow.Name = "btnShow"
        Me.btnShow.Size = New System.Drawing.Size(129, 28)
        Me.btnShow.TabIndex = 10
        Me.btnShow.Text = "نمايش جزئيات فعاليتها"
        Me.btnShow.UseVisualStyleBackColor = False
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Location = New System.Drawing.Point(97, 8)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 28)
        Me.btnSave.TabIndex = 10
        Me.btnSave.Text = "ثبت"
        Me.btnSave.UseVisualStyleBackColor = False
        Me.btnSave.Visible = False
        '
        'btnActivityApproved
        '
        Me.btnActivityApproved.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnActivityApproved.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnActivityApproved.Location = New System.Drawing.Point(4, 8)
        Me.btnActivityApproved.Name = "btnActivityApproved"
        Me.btnActivityApproved.Size = New System.Drawing.Size(85, 28)
        Me.btnActivityApproved.TabIndex = 10
        Me.btnActivityApproved.Text = "تائيد مسئول"
        Me.btnActivityApproved.UseVisualStyleBackColor = False
        Me.btnActivityApproved.Visible = False
        '
        'ucAct
        '
        Me.ucAct.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.ucAct.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucAct.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucAct.Location = New System.Drawing.Point(0, 0)
        Me.ucAct.Name = "ucAct"
        Me.ucAct.Size = New System.Drawing.Size(970, 358)
        Me.ucAct.TabIndex = 14
        '
        'splMain
        '
        Me.splMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.splMain.BackColor = System.Drawing.Color.Red
        Me.splMain.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.splMain.Location = New System.Drawing.Point(5, 42)
        Me.splMain.Name = "splMain"
        Me.splMain.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'splMain.Panel1
        '
        Me.splMain.Panel1.Controls.Add(Me.dgv1)
        Me.splMain.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'splMain.Panel2
        '
        Me.splMain.Panel2.Controls.Add(Me.ucAct)
        Me.splMain.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.splMain.Size = New System.Drawing.Size(970, 538)
        Me.splMain.SplitterDistance = 175
        Me.splMain.SplitterWidth = 5
        Me.splMain.TabIndex = 15
        '
        'frmNORVEVIAUserActivity
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(983, 580)
        Me.Controls.Add(Me.splMain)
        Me.Controls.Add(Me.ucDate1)
        Me.Controls.Add(Me.cmbUser)
        Me.Controls.Add(Me.btnActivityApproved)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnShow)
        Me.Name = "frmNORVEVIAUserActivity"
        Me.Text = "فرم گزارش فعاليت روزانه"
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splMain.Panel1.ResumeLayout(False)
        Me.splMain.Panel2.ResumeLayout(False)
        CType(Me.splMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splMain.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgv1 As System.Windows.Forms.DataGridView
    Friend WithEvents ucDate1 As RenteFen.UCDateLimit
    Friend WithEvents cmbUser As System.Windows.Forms.ComboBox
    Friend WithEvents btnShow As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnActivityApproved As System.Windows.Forms.Button
    Friend WithEvents ucAct As RenteFen.UCActivity
    Friend WithEvents splMain As System.Windows.Forms.SplitContainer
    Friend WithEvents colid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colf_aipuserid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colfullname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colts As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colte As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colsm As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coldesc1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coldesc2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colhrdesc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colleaderdesc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colstatusdesc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colcomment1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colchangedate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colchangetime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colregdate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colregtime As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
