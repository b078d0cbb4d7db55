<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmApprovedSameList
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
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.dgv1 = New System.Windows.Forms.DataGridView
        Me.colsno = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colrailcap = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colAPPROVEDATELast = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colPerc1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.mnu1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnu_updateSameApproved = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_updateLaw = New System.Windows.Forms.ToolStripMenuItem
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtCaption = New System.Windows.Forms.TextBox
        Me.txtDate = New System.Windows.Forms.TextBox
        Me.btnRefresh = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.txtSno = New System.Windows.Forms.TextBox
        Me.txtCapLaw = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnu1.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgv1
        '
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dgv1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgv1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colsno, Me.colrailcap, Me.colAPPROVEDATELast, Me.colPerc1})
        Me.dgv1.ContextMenuStrip = Me.mnu1
        Me.dgv1.Location = New System.Drawing.Point(5, 178)
        Me.dgv1.Name = "dgv1"
        Me.dgv1.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.dgv1.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgv1.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv1.RowTemplate.Height = 70
        Me.dgv1.Size = New System.Drawing.Size(984, 342)
        Me.dgv1.TabIndex = 0
        '
        'colsno
        '
        Me.colsno.DataPropertyName = "sno"
        Me.colsno.HeaderText = "شماره شناسنامه"
        Me.colsno.Name = "colsno"
        '
        'colrailcap
        '
        Me.colrailcap.DataPropertyName = "caption"
        Me.colrailcap.HeaderText = "عنوان مصوبه"
        Me.colrailcap.Name = "colrailcap"
        Me.colrailcap.Width = 600
        '
        'colAPPROVEDATELast
        '
        Me.colAPPROVEDATELast.DataPropertyName = "APPROVEDATELast"
        Me.colAPPROVEDATELast.HeaderText = "تاريخ مصوبه"
        Me.colAPPROVEDATELast.Name = "colAPPROVEDATELast"
        '
        'colPerc1
        '
        Me.colPerc1.DataPropertyName = "perc1"
        Me.colPerc1.HeaderText = "درصد تشابه"
        Me.colPerc1.Name = "colPerc1"
        '
        'mnu1
        '
        Me.mnu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_updateSameApproved, Me.mnu_updateLaw})
        Me.mnu1.Name = "mnu1"
        Me.mnu1.Size = New System.Drawing.Size(240, 48)
        '
        'mnu_updateSameApproved
        '
        Me.mnu_updateSameApproved.Name = "mnu_updateSameApproved"
        Me.mnu_updateSameApproved.Size = New System.Drawing.Size(239, 22)
        Me.mnu_updateSameApproved.Text = "ثبت بعنوان مصوبه معادل"
        '
        'mnu_updateLaw
        '
        Me.mnu_updateLaw.Name = "mnu_updateLaw"
        Me.mnu_updateLaw.Size = New System.Drawing.Size(239, 22)
        Me.mnu_updateLaw.Text = "تغيير عنوان و تاريخ مصوبه سامانه"
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(914, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(68, 14)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "عنوان مصوبه"
        '
        'txtCaption
        '
        Me.txtCaption.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCaption.Location = New System.Drawing.Point(87, 4)
        Me.txtCaption.Multiline = True
        Me.txtCaption.Name = "txtCaption"
        Me.txtCaption.Size = New System.Drawing.Size(829, 82)
        Me.txtCaption.TabIndex = 2
        '
        'txtDate
        '
        Me.txtDate.Location = New System.Drawing.Point(2, 5)
        Me.txtDate.Name = "txtDate"
        Me.txtDate.Size = New System.Drawing.Size(84, 22)
        Me.txtDate.TabIndex = 3
        '
        'btnRefresh
        '
        Me.btnRefresh.Location = New System.Drawing.Point(2, 86)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(85, 23)
        Me.btnRefresh.TabIndex = 4
        Me.btnRefresh.Text = "نمايش مجدد"
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(2, 109)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(85, 23)
        Me.btnExit.TabIndex = 4
        Me.btnExit.Text = "بستن"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'txtSno
        '
        Me.txtSno.Location = New System.Drawing.Point(2, 29)
        Me.txtSno.Name = "txtSno"
        Me.txtSno.Size = New System.Drawing.Size(84, 22)
        Me.txtSno.TabIndex = 3
        '
        'txtCapLaw
        '
        Me.txtCapLaw.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCapLaw.Location = New System.Drawing.Point(87, 89)
        Me.txtCapLaw.Multiline = True
        Me.txtCapLaw.Name = "txtCapLaw"
        Me.txtCapLaw.Size = New System.Drawing.Size(829, 82)
        Me.txtCapLaw.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.Location = New System.Drawing.Point(922, 92)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(68, 51)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "عنوان مصوبه مشابه در سامانه"
        '
        'frmApprovedSameList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(994, 526)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnRefresh)
        Me.Controls.Add(Me.txtSno)
        Me.Controls.Add(Me.txtDate)
        Me.Controls.Add(Me.txtCapLaw)
        Me.Controls.Add(Me.txtCaption)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dgv1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Name = "frmApprovedSameList"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ليست مصوبات مشابه مصوبه :"
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnu1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgv1 As System.Windows.Forms.DataGridView
    Friend WithEvents colsno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colrailcap As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAPPROVEDATELast As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPerc1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCaption As System.Windows.Forms.TextBox
    Friend WithEvents txtDate As System.Windows.Forms.TextBox
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents mnu1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnu_updateSameApproved As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtSno As System.Windows.Forms.TextBox
    Friend WithEvents txtCapLaw As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents mnu_updateLaw As System.Windows.Forms.ToolStripMenuItem
End Class
