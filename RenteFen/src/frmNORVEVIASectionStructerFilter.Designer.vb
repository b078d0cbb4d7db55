<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNORVEVIASectionStructerFilter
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
        Me.ucStructure = New RenteFen.UCListChecked()
        Me.btnStartProcess = New System.Windows.Forms.Button()
        Me.dgv1 = New System.Windows.Forms.DataGridView()
        Me.chkIsLaw = New System.Windows.Forms.CheckBox()
        Me.chkIsAll = New System.Windows.Forms.CheckBox()
        Me.txtTotalCNTDesc = New System.Windows.Forms.TextBox()
        Me.txtCNTProcessed = New System.Windows.Forms.TextBox()
        Me.colLawId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSecID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSatatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colHirarchy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ucStructure
        '
        Me.ucStructure.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ucStructure.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.ucStructure.CaptionLabal = "ساختار قابل تسري را انتخاب کنيد"
        Me.ucStructure.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucStructure.Location = New System.Drawing.Point(718, 10)
        Me.ucStructure.Name = "ucStructure"
        Me.ucStructure.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ucStructure.Size = New System.Drawing.Size(224, 552)
        Me.ucStructure.TabIndex = 76
        '
        'btnStartProcess
        '
        Me.btnStartProcess.Location = New System.Drawing.Point(10, 10)
        Me.btnStartProcess.Name = "btnStartProcess"
        Me.btnStartProcess.Size = New System.Drawing.Size(284, 51)
        Me.btnStartProcess.TabIndex = 77
        Me.btnStartProcess.Text = "شروع تسري موضوعات احکام به بندهاي زير مجموعه"
        Me.btnStartProcess.UseVisualStyleBackColor = True
        '
        'dgv1
        '
        Me.dgv1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colLawId, Me.colSecID, Me.colSatatus, Me.colHirarchy})
        Me.dgv1.Location = New System.Drawing.Point(10, 67)
        Me.dgv1.Name = "dgv1"
        Me.dgv1.Size = New System.Drawing.Size(702, 496)
        Me.dgv1.TabIndex = 78
        '
        'chkIsLaw
        '
        Me.chkIsLaw.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsLaw.AutoSize = True
        Me.chkIsLaw.Checked = True
        Me.chkIsLaw.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsLaw.Location = New System.Drawing.Point(656, 12)
        Me.chkIsLaw.Name = "chkIsLaw"
        Me.chkIsLaw.Size = New System.Drawing.Size(55, 18)
        Me.chkIsLaw.TabIndex = 79
        Me.chkIsLaw.Text = "قوانين"
        Me.chkIsLaw.UseVisualStyleBackColor = True
        '
        'chkIsAll
        '
        Me.chkIsAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsAll.AutoSize = True
        Me.chkIsAll.Location = New System.Drawing.Point(622, 39)
        Me.chkIsAll.Name = "chkIsAll"
        Me.chkIsAll.Size = New System.Drawing.Size(89, 18)
        Me.chkIsAll.TabIndex = 79
        Me.chkIsAll.Text = "همه مصوبات"
        Me.chkIsAll.UseVisualStyleBackColor = True
        '
        'txtTotalCNTDesc
        '
        Me.txtTotalCNTDesc.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTotalCNTDesc.Enabled = False
        Me.txtTotalCNTDesc.Location = New System.Drawing.Point(300, 10)
        Me.txtTotalCNTDesc.Name = "txtTotalCNTDesc"
        Me.txtTotalCNTDesc.Size = New System.Drawing.Size(316, 22)
        Me.txtTotalCNTDesc.TabIndex = 80
        Me.txtTotalCNTDesc.TabStop = False
        '
        'txtCNTProcessed
        '
        Me.txtCNTProcessed.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCNTProcessed.Enabled = False
        Me.txtCNTProcessed.Location = New System.Drawing.Point(300, 39)
        Me.txtCNTProcessed.Name = "txtCNTProcessed"
        Me.txtCNTProcessed.Size = New System.Drawing.Size(316, 22)
        Me.txtCNTProcessed.TabIndex = 80
        Me.txtCNTProcessed.TabStop = False
        '
        'colLawId
        '
        Me.colLawId.DataPropertyName = "l"
        Me.colLawId.HeaderText = "شناسه مصوبه"
        Me.colLawId.Name = "colLawId"
        Me.colLawId.Width = 120
        '
        'colSecID
        '
        Me.colSecID.DataPropertyName = "id"
        Me.colSecID.HeaderText = "شناسه حکم سرشاخه"
        Me.colSecID.Name = "colSecID"
        Me.colSecID.Width = 130
        '
        'colSatatus
        '
        Me.colSatatus.DataPropertyName = "t"
        Me.colSatatus.HeaderText = "شناسه موضوع"
        Me.colSatatus.Name = "colSatatus"
        Me.colSatatus.Width = 120
        '
        'colHirarchy
        '
        Me.colHirarchy.DataPropertyName = "h"
        Me.colHirarchy.HeaderText = "اطلاعات آبشاري سرشاخه"
        Me.colHirarchy.Name = "colHirarchy"
        Me.colHirarchy.Width = 250
        '
        'frmNORVEVIASectionStructerFilter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.ClientSize = New System.Drawing.Size(952, 573)
        Me.Controls.Add(Me.txtCNTProcessed)
        Me.Controls.Add(Me.txtTotalCNTDesc)
        Me.Controls.Add(Me.chkIsAll)
        Me.Controls.Add(Me.chkIsLaw)
        Me.Controls.Add(Me.dgv1)
        Me.Controls.Add(Me.btnStartProcess)
        Me.Controls.Add(Me.ucStructure)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "frmNORVEVIASectionStructerFilter"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Text = "فرم تسري کدهاي موضوعي منابع ديگر به زيرمجموعه هاي احکام"
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ucStructure As UCListChecked
    Friend WithEvents btnStartProcess As System.Windows.Forms.Button
    Friend WithEvents dgv1 As System.Windows.Forms.DataGridView
    Friend WithEvents chkIsLaw As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsAll As System.Windows.Forms.CheckBox
    Friend WithEvents txtTotalCNTDesc As System.Windows.Forms.TextBox
    Friend WithEvents txtCNTProcessed As System.Windows.Forms.TextBox
    Friend WithEvents colLawId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSecID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSatatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colHirarchy As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
