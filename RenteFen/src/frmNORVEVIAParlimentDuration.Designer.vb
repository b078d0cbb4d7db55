<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNORVEVIAParlimentDuration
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
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnDel = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.dgv1 = New System.Windows.Forms.DataGridView()
        Me.colID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colrptname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colregion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colduration = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.coldesc1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtdesc1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtenddate = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtstartdate = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtcaption = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.FromArgb(CType(CType(152, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.btnClose.Location = New System.Drawing.Point(12, 99)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(66, 30)
        Me.btnClose.TabIndex = 11
        Me.btnClose.Text = "بستن"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnDel
        '
        Me.btnDel.BackColor = System.Drawing.Color.FromArgb(CType(CType(152, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.btnDel.Location = New System.Drawing.Point(12, 69)
        Me.btnDel.Name = "btnDel"
        Me.btnDel.Size = New System.Drawing.Size(66, 30)
        Me.btnDel.TabIndex = 10
        Me.btnDel.Text = "حذف"
        Me.btnDel.UseVisualStyleBackColor = False
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.FromArgb(CType(CType(152, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.btnSave.Location = New System.Drawing.Point(12, 39)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(66, 30)
        Me.btnSave.TabIndex = 8
        Me.btnSave.Text = "ثبت"
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'btnNew
        '
        Me.btnNew.BackColor = System.Drawing.Color.FromArgb(CType(CType(152, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.btnNew.Location = New System.Drawing.Point(12, 9)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(66, 30)
        Me.btnNew.TabIndex = 9
        Me.btnNew.Text = "جديد"
        Me.btnNew.UseVisualStyleBackColor = False
        '
        'dgv1
        '
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dgv1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgv1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colID, Me.colrptname, Me.colregion, Me.colduration, Me.coldesc1})
        Me.dgv1.Location = New System.Drawing.Point(1, 147)
        Me.dgv1.Name = "dgv1"
        Me.dgv1.Size = New System.Drawing.Size(979, 438)
        Me.dgv1.TabIndex = 12
        '
        'colID
        '
        Me.colID.DataPropertyName = "ID"
        Me.colID.HeaderText = "ID"
        Me.colID.Name = "colID"
        Me.colID.Visible = False
        '
        'colrptname
        '
        Me.colrptname.DataPropertyName = "caption"
        Me.colrptname.HeaderText = "عنوان دوره"
        Me.colrptname.Name = "colrptname"
        Me.colrptname.Width = 300
        '
        'colregion
        '
        Me.colregion.DataPropertyName = "startdate"
        Me.colregion.HeaderText = "تاريخ شروع"
        Me.colregion.Name = "colregion"
        Me.colregion.Width = 110
        '
        'colduration
        '
        Me.colduration.DataPropertyName = "enddate"
        Me.colduration.HeaderText = "تاريخ خاتمه"
        Me.colduration.Name = "colduration"
        Me.colduration.Width = 110
        '
        'coldesc1
        '
        Me.coldesc1.DataPropertyName = "desc1"
        Me.coldesc1.HeaderText = "توضيحات"
        Me.coldesc1.Name = "coldesc1"
        Me.coldesc1.Width = 500
        '
        'txtdesc1
        '
        Me.txtdesc1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtdesc1.Location = New System.Drawing.Point(96, 43)
        Me.txtdesc1.Multiline = True
        Me.txtdesc1.Name = "txtdesc1"
        Me.txtdesc1.Size = New System.Drawing.Size(818, 87)
        Me.txtdesc1.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(917, 69)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 16)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "توضيحات"
        '
        'txtenddate
        '
        Me.txtenddate.Location = New System.Drawing.Point(109, 8)
        Me.txtenddate.Name = "txtenddate"
        Me.txtenddate.Size = New System.Drawing.Size(170, 23)
        Me.txtenddate.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(282, 12)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(70, 16)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "تاريخ خاتمه"
        '
        'txtstartdate
        '
        Me.txtstartdate.Location = New System.Drawing.Point(358, 10)
        Me.txtstartdate.Name = "txtstartdate"
        Me.txtstartdate.Size = New System.Drawing.Size(181, 23)
        Me.txtstartdate.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(541, 13)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(69, 16)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "تاريخ شروع"
        '
        'txtcaption
        '
        Me.txtcaption.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtcaption.Location = New System.Drawing.Point(616, 10)
        Me.txtcaption.Name = "txtcaption"
        Me.txtcaption.Size = New System.Drawing.Size(298, 23)
        Me.txtcaption.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(921, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "عنوان دوره"
        '
        'frmNORVEVIAParlimentDuration
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(979, 591)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnDel)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.dgv1)
        Me.Controls.Add(Me.txtdesc1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtenddate)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtstartdate)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtcaption)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmNORVEVIAParlimentDuration"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Text = "فرم دوره هاي مجلس"
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnDel As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents dgv1 As System.Windows.Forms.DataGridView
    Friend WithEvents txtdesc1 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtenddate As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtstartdate As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtcaption As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents colID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colrptname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colregion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colduration As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coldesc1 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
