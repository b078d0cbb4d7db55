<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNORVEVIAParlimentCommission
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
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.txtdesc1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtactivedateuntil = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtactivedatefrom = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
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
        Me.colcreationdate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtcaption = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtcreationdate = New System.Windows.Forms.TextBox()
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtdesc1
        '
        Me.txtdesc1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtdesc1.Location = New System.Drawing.Point(90, 65)
        Me.txtdesc1.Multiline = True
        Me.txtdesc1.Name = "txtdesc1"
        Me.txtdesc1.Size = New System.Drawing.Size(818, 62)
        Me.txtdesc1.TabIndex = 9
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(911, 74)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 16)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "توضيحات"
        '
        'txtactivedateuntil
        '
        Me.txtactivedateuntil.Location = New System.Drawing.Point(90, 34)
        Me.txtactivedateuntil.Name = "txtactivedateuntil"
        Me.txtactivedateuntil.Size = New System.Drawing.Size(170, 23)
        Me.txtactivedateuntil.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(263, 38)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(73, 16)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "فعال تا تاريخ"
        '
        'txtactivedatefrom
        '
        Me.txtactivedatefrom.Location = New System.Drawing.Point(355, 36)
        Me.txtactivedatefrom.Name = "txtactivedatefrom"
        Me.txtactivedatefrom.Size = New System.Drawing.Size(181, 23)
        Me.txtactivedatefrom.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(538, 39)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(73, 16)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "فعال از تاريخ"
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(911, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "کميسيون"
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.FromArgb(CType(CType(182, Byte), Integer), CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.btnClose.ForeColor = System.Drawing.Color.Black
        Me.btnClose.Location = New System.Drawing.Point(6, 97)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(66, 30)
        Me.btnClose.TabIndex = 13
        Me.btnClose.Text = "بستن"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnDel
        '
        Me.btnDel.BackColor = System.Drawing.Color.FromArgb(CType(CType(182, Byte), Integer), CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.btnDel.ForeColor = System.Drawing.Color.Black
        Me.btnDel.Location = New System.Drawing.Point(6, 67)
        Me.btnDel.Name = "btnDel"
        Me.btnDel.Size = New System.Drawing.Size(66, 30)
        Me.btnDel.TabIndex = 12
        Me.btnDel.Text = "حذف"
        Me.btnDel.UseVisualStyleBackColor = False
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.FromArgb(CType(CType(182, Byte), Integer), CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.btnSave.ForeColor = System.Drawing.Color.Black
        Me.btnSave.Location = New System.Drawing.Point(6, 37)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(66, 30)
        Me.btnSave.TabIndex = 10
        Me.btnSave.Text = "ثبت"
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'btnNew
        '
        Me.btnNew.BackColor = System.Drawing.Color.FromArgb(CType(CType(182, Byte), Integer), CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.btnNew.ForeColor = System.Drawing.Color.Black
        Me.btnNew.Location = New System.Drawing.Point(6, 7)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(66, 30)
        Me.btnNew.TabIndex = 11
        Me.btnNew.Text = "جديد"
        Me.btnNew.UseVisualStyleBackColor = False
        '
        'dgv1
        '
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dgv1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgv1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colID, Me.colrptname, Me.colregion, Me.colduration, Me.coldesc1, Me.colcreationdate})
        Me.dgv1.Location = New System.Drawing.Point(6, 137)
        Me.dgv1.Name = "dgv1"
        Me.dgv1.Size = New System.Drawing.Size(962, 478)
        Me.dgv1.TabIndex = 14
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
        Me.colregion.DataPropertyName = "activedatefrom"
        Me.colregion.HeaderText = "فعال از"
        Me.colregion.Name = "colregion"
        Me.colregion.Width = 110
        '
        'colduration
        '
        Me.colduration.DataPropertyName = "activedateuntil"
        Me.colduration.HeaderText = "فعال تا"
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
        'colcreationdate
        '
        Me.colcreationdate.DataPropertyName = "creationdate"
        Me.colcreationdate.HeaderText = "تاريخ ثبت"
        Me.colcreationdate.Name = "colcreationdate"
        Me.colcreationdate.Visible = False
        '
        'txtcaption
        '
        Me.txtcaption.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtcaption.Location = New System.Drawing.Point(90, 5)
        Me.txtcaption.Name = "txtcaption"
        Me.txtcaption.Size = New System.Drawing.Size(818, 23)
        Me.txtcaption.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(910, 39)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 16)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "تاريخ ايجاد"
        '
        'txtcreationdate
        '
        Me.txtcreationdate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtcreationdate.Location = New System.Drawing.Point(635, 36)
        Me.txtcreationdate.Name = "txtcreationdate"
        Me.txtcreationdate.Size = New System.Drawing.Size(273, 23)
        Me.txtcreationdate.TabIndex = 3
        '
        'frmNORVEVIAParlimentCommission
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(152, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(975, 621)
        Me.Controls.Add(Me.txtdesc1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtactivedateuntil)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtcreationdate)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtactivedatefrom)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnDel)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.dgv1)
        Me.Controls.Add(Me.txtcaption)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmNORVEVIAParlimentCommission"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "اطلاعات کميسيونها"
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtdesc1 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtactivedateuntil As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtactivedatefrom As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnDel As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents dgv1 As System.Windows.Forms.DataGridView
    Friend WithEvents txtcaption As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtcreationdate As System.Windows.Forms.TextBox
    Friend WithEvents colID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colrptname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colregion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colduration As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coldesc1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colcreationdate As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
