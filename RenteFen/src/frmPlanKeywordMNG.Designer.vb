<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPlanKeywordMNG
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
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.cmbPlan = New System.Windows.Forms.ComboBox()
        Me.txtFilter = New System.Windows.Forms.TextBox()
        Me.wb1 = New System.Windows.Forms.WebBrowser()
        Me.dgv1 = New System.Windows.Forms.DataGridView()
        Me.coltitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TextOrder = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StateNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colsno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.collawid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.collawsecid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colbody = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFULLPATH = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.btnSelect = New System.Windows.Forms.Button()
        Me.chkKeyword = New System.Windows.Forms.CheckedListBox()
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmbPlan
        '
        Me.cmbPlan.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbPlan.FormattingEnabled = True
        Me.cmbPlan.Location = New System.Drawing.Point(718, 84)
        Me.cmbPlan.Name = "cmbPlan"
        Me.cmbPlan.Size = New System.Drawing.Size(239, 22)
        Me.cmbPlan.TabIndex = 14
        '
        'txtFilter
        '
        Me.txtFilter.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFilter.Location = New System.Drawing.Point(718, 108)
        Me.txtFilter.Name = "txtFilter"
        Me.txtFilter.Size = New System.Drawing.Size(239, 22)
        Me.txtFilter.TabIndex = 13
        '
        'wb1
        '
        Me.wb1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.wb1.Location = New System.Drawing.Point(8, 365)
        Me.wb1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wb1.Name = "wb1"
        Me.wb1.Size = New System.Drawing.Size(704, 239)
        Me.wb1.TabIndex = 12
        '
        'dgv1
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgv1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.coltitle, Me.TextOrder, Me.StateNo, Me.colId, Me.colsno, Me.collawid, Me.collawsecid, Me.colbody, Me.colFULLPATH})
        Me.dgv1.Location = New System.Drawing.Point(8, 6)
        Me.dgv1.Name = "dgv1"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv1.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgv1.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.dgv1.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv1.RowTemplate.Height = 50
        Me.dgv1.Size = New System.Drawing.Size(704, 353)
        Me.dgv1.TabIndex = 11
        '
        'coltitle
        '
        Me.coltitle.DataPropertyName = "caption"
        Me.coltitle.HeaderText = "عنوان مصوبه"
        Me.coltitle.Name = "coltitle"
        Me.coltitle.ReadOnly = True
        Me.coltitle.Width = 400
        '
        'TextOrder
        '
        Me.TextOrder.DataPropertyName = "TextOrder"
        Me.TextOrder.HeaderText = "TextOrder"
        Me.TextOrder.Name = "TextOrder"
        Me.TextOrder.Visible = False
        '
        'StateNo
        '
        Me.StateNo.DataPropertyName = "StateNo"
        Me.StateNo.HeaderText = "StateNo"
        Me.StateNo.Name = "StateNo"
        Me.StateNo.Visible = False
        '
        'colId
        '
        Me.colId.DataPropertyName = "lawno"
        Me.colId.HeaderText = "شناسه نهاد"
        Me.colId.Name = "colId"
        Me.colId.Width = 55
        '
        'colsno
        '
        Me.colsno.DataPropertyName = "sno"
        Me.colsno.HeaderText = "شناسه تنقيح"
        Me.colsno.Name = "colsno"
        '
        'collawid
        '
        Me.collawid.DataPropertyName = "id"
        Me.collawid.HeaderText = "شناسه مصوبه"
        Me.collawid.Name = "collawid"
        Me.collawid.Visible = False
        '
        'collawsecid
        '
        Me.collawsecid.DataPropertyName = "lwsecid"
        Me.collawsecid.HeaderText = "شناسه ساختار مصوبه"
        Me.collawsecid.Name = "collawsecid"
        Me.collawsecid.Visible = False
        '
        'colbody
        '
        Me.colbody.DataPropertyName = "SectionText"
        Me.colbody.HeaderText = "متن "
        Me.colbody.Name = "colbody"
        Me.colbody.ReadOnly = True
        Me.colbody.Visible = False
        Me.colbody.Width = 500
        '
        'colFULLPATH
        '
        Me.colFULLPATH.DataPropertyName = "FULLPATH"
        Me.colFULLPATH.HeaderText = "حکم / بند /ماده / تبصره/ ..."
        Me.colFULLPATH.Name = "colFULLPATH"
        Me.colFULLPATH.Width = 300
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnExit.Location = New System.Drawing.Point(775, 585)
        Me.btnExit.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(87, 25)
        Me.btnExit.TabIndex = 9
        Me.btnExit.Text = "خروج"
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'btnSelect
        '
        Me.btnSelect.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSelect.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnSelect.Location = New System.Drawing.Point(868, 585)
        Me.btnSelect.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Size = New System.Drawing.Size(87, 25)
        Me.btnSelect.TabIndex = 10
        Me.btnSelect.Text = "انتخاب"
        Me.btnSelect.UseVisualStyleBackColor = False
        '
        'chkKeyword
        '
        Me.chkKeyword.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkKeyword.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.chkKeyword.FormattingEnabled = True
        Me.chkKeyword.Location = New System.Drawing.Point(716, 155)
        Me.chkKeyword.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.chkKeyword.Name = "chkKeyword"
        Me.chkKeyword.Size = New System.Drawing.Size(238, 310)
        Me.chkKeyword.TabIndex = 8
        '
        'frmPlanKeywordMNG
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(966, 616)
        Me.Controls.Add(Me.cmbPlan)
        Me.Controls.Add(Me.txtFilter)
        Me.Controls.Add(Me.wb1)
        Me.Controls.Add(Me.dgv1)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnSelect)
        Me.Controls.Add(Me.chkKeyword)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Name = "frmPlanKeywordMNG"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Text = "frmPlanKeywordMNG"
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmbPlan As System.Windows.Forms.ComboBox
    Friend WithEvents txtFilter As System.Windows.Forms.TextBox
    Friend WithEvents wb1 As System.Windows.Forms.WebBrowser
    Friend WithEvents dgv1 As System.Windows.Forms.DataGridView
    Friend WithEvents coltitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TextOrder As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StateNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colsno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents collawid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents collawsecid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colbody As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFULLPATH As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnSelect As System.Windows.Forms.Button
    Friend WithEvents chkKeyword As System.Windows.Forms.CheckedListBox
End Class
