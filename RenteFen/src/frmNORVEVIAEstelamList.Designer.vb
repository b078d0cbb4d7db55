<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNORVEVIAEstelamList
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
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btnDel = New System.Windows.Forms.Button()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.dgv1 = New System.Windows.Forms.DataGridView()
        Me.btnEdit = New System.Windows.Forms.Button()
        Me.colId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colusrname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colexpireDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.coluseradmin = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.coluseradminalter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colgrouptype = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colF_NORVEVIAUserID_admin = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colf_aipuserid_salahiatkarshenas = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colaipuserid_create = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colbaridno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLastchangetime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.coldesc1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnDel
        '
        Me.btnDel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDel.Location = New System.Drawing.Point(872, 432)
        Me.btnDel.Name = "btnDel"
        Me.btnDel.Size = New System.Drawing.Size(75, 26)
        Me.btnDel.TabIndex = 2
        Me.btnDel.Text = "حذف"
        Me.btnDel.UseVisualStyleBackColor = True
        '
        'btnNew
        '
        Me.btnNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNew.Location = New System.Drawing.Point(953, 432)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(75, 26)
        Me.btnNew.TabIndex = 1
        Me.btnNew.Text = "جديد"
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.Location = New System.Drawing.Point(710, 432)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(75, 26)
        Me.btnExit.TabIndex = 4
        Me.btnExit.Text = "خروج"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'dgv1
        '
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dgv1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle10
        Me.dgv1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colId, Me.colusrname, Me.colexpireDate, Me.coluseradmin, Me.coluseradminalter, Me.colgrouptype, Me.colF_NORVEVIAUserID_admin, Me.colf_aipuserid_salahiatkarshenas, Me.colaipuserid_create, Me.colbaridno, Me.colLastchangetime, Me.coldesc1})
        Me.dgv1.Location = New System.Drawing.Point(7, 12)
        Me.dgv1.Name = "dgv1"
        Me.dgv1.RowTemplate.Height = 30
        Me.dgv1.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv1.Size = New System.Drawing.Size(1016, 414)
        Me.dgv1.TabIndex = 0
        '
        'btnEdit
        '
        Me.btnEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEdit.Location = New System.Drawing.Point(791, 432)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(75, 26)
        Me.btnEdit.TabIndex = 3
        Me.btnEdit.Text = "ويرايش"
        Me.btnEdit.UseVisualStyleBackColor = True
        '
        'colId
        '
        Me.colId.DataPropertyName = "id"
        Me.colId.HeaderText = "id"
        Me.colId.Name = "colId"
        Me.colId.Visible = False
        '
        'colusrname
        '
        Me.colusrname.DataPropertyName = "subjectdesc"
        Me.colusrname.HeaderText = "موضوع استعلام"
        Me.colusrname.Name = "colusrname"
        Me.colusrname.ReadOnly = True
        Me.colusrname.Width = 300
        '
        'colexpireDate
        '
        Me.colexpireDate.DataPropertyName = "nemayandeh"
        Me.colexpireDate.HeaderText = "نماينده مجلس"
        Me.colexpireDate.Name = "colexpireDate"
        Me.colexpireDate.Width = 90
        '
        'coluseradmin
        '
        Me.coluseradmin.DataPropertyName = "orgname"
        Me.coluseradmin.HeaderText = "نام دستگاه"
        Me.coluseradmin.Name = "coluseradmin"
        Me.coluseradmin.Width = 150
        '
        'coluseradminalter
        '
        Me.coluseradminalter.DataPropertyName = "letterno"
        Me.coluseradminalter.HeaderText = "شماره ثبت نامه وارده"
        Me.coluseradminalter.Name = "coluseradminalter"
        Me.coluseradminalter.Width = 150
        '
        'colgrouptype
        '
        Me.colgrouptype.DataPropertyName = "letterdate"
        Me.colgrouptype.HeaderText = "تاريخ ثبت نامه وارده"
        Me.colgrouptype.Name = "colgrouptype"
        Me.colgrouptype.Width = 110
        '
        'colF_NORVEVIAUserID_admin
        '
        Me.colF_NORVEVIAUserID_admin.DataPropertyName = "f_aipmajlessalahiatrefid"
        Me.colF_NORVEVIAUserID_admin.HeaderText = "f_aipmajlessalahiatrefid"
        Me.colF_NORVEVIAUserID_admin.Name = "colF_NORVEVIAUserID_admin"
        Me.colF_NORVEVIAUserID_admin.Visible = False
        '
        'colf_aipuserid_salahiatkarshenas
        '
        Me.colf_aipuserid_salahiatkarshenas.DataPropertyName = "f_aipuserid_salahiatkarshenas"
        Me.colf_aipuserid_salahiatkarshenas.HeaderText = "f_aipuserid_salahiatkarshenas"
        Me.colf_aipuserid_salahiatkarshenas.Name = "colf_aipuserid_salahiatkarshenas"
        Me.colf_aipuserid_salahiatkarshenas.Visible = False
        '
        'colaipuserid_create
        '
        Me.colaipuserid_create.DataPropertyName = "aipuserid_create"
        Me.colaipuserid_create.HeaderText = "aipuserid_create"
        Me.colaipuserid_create.Name = "colaipuserid_create"
        Me.colaipuserid_create.Visible = False
        '
        'colbaridno
        '
        Me.colbaridno.DataPropertyName = "baridno"
        Me.colbaridno.HeaderText = "شماره ثبت بريد"
        Me.colbaridno.Name = "colbaridno"
        '
        'colLastchangetime
        '
        Me.colLastchangetime.DataPropertyName = "lastchangetime"
        Me.colLastchangetime.HeaderText = "زمان آخرين تغييرات"
        Me.colLastchangetime.Name = "colLastchangetime"
        '
        'coldesc1
        '
        Me.coldesc1.DataPropertyName = "desc1"
        Me.coldesc1.HeaderText = "توضيحات"
        Me.coldesc1.Name = "coldesc1"
        Me.coldesc1.Width = 200
        '
        'frmNORVEVIAEstelamList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1030, 468)
        Me.Controls.Add(Me.btnDel)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.dgv1)
        Me.Controls.Add(Me.btnEdit)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Name = "frmNORVEVIAEstelamList"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ليست استعلامات"
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnDel As System.Windows.Forms.Button
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents dgv1 As System.Windows.Forms.DataGridView
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents colId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colusrname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colexpireDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coluseradmin As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coluseradminalter As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colgrouptype As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colF_NORVEVIAUserID_admin As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colf_aipuserid_salahiatkarshenas As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colaipuserid_create As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colbaridno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLastchangetime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coldesc1 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
