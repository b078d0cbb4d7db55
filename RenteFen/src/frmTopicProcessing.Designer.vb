<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTopicProcessing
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
        Me.btnView = New System.Windows.Forms.Button()
        Me.dgv1 = New System.Windows.Forms.DataGridView()
        Me.colCaption = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCNT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.wb1 = New System.Windows.Forms.WebBrowser()
        Me.chkIsTopic = New System.Windows.Forms.CheckBox()
        Me.chkIsCaption = New System.Windows.Forms.CheckBox()
        Me.chkIsSection = New System.Windows.Forms.CheckBox()
        Me.chkIsLaw = New System.Windows.Forms.CheckBox()
        Me.chkIsOpinion = New System.Windows.Forms.CheckBox()
        Me.chkIsReg = New System.Windows.Forms.CheckBox()
        Me.chkIsWordComplete = New System.Windows.Forms.CheckBox()
        Me.btnExport2XML = New System.Windows.Forms.Button()
        Me.chkIsAND = New System.Windows.Forms.CheckBox()
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnView
        '
        Me.btnView.BackColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.btnView.Location = New System.Drawing.Point(4, 5)
        Me.btnView.Name = "btnView"
        Me.btnView.Size = New System.Drawing.Size(105, 30)
        Me.btnView.TabIndex = 0
        Me.btnView.Text = "نمايش اطلاعات"
        Me.btnView.UseVisualStyleBackColor = False
        '
        'dgv1
        '
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dgv1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgv1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colCaption, Me.colCNT})
        Me.dgv1.Location = New System.Drawing.Point(0, 44)
        Me.dgv1.Name = "dgv1"
        Me.dgv1.RowTemplate.Height = 30
        Me.dgv1.Size = New System.Drawing.Size(1184, 453)
        Me.dgv1.TabIndex = 1
        '
        'colCaption
        '
        Me.colCaption.DataPropertyName = "caption"
        Me.colCaption.HeaderText = "واژه"
        Me.colCaption.Name = "colCaption"
        Me.colCaption.Width = 1000
        '
        'colCNT
        '
        Me.colCNT.DataPropertyName = "cnt"
        Me.colCNT.HeaderText = "تعداد"
        Me.colCNT.Name = "colCNT"
        Me.colCNT.Width = 120
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(1128, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(51, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "جستجو"
        Me.Label1.Visible = False
        '
        'txtSearch
        '
        Me.txtSearch.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSearch.Location = New System.Drawing.Point(772, 9)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(350, 23)
        Me.txtSearch.TabIndex = 3
        Me.txtSearch.Visible = False
        '
        'wb1
        '
        Me.wb1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.wb1.Location = New System.Drawing.Point(0, 422)
        Me.wb1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wb1.Name = "wb1"
        Me.wb1.Size = New System.Drawing.Size(1181, 80)
        Me.wb1.TabIndex = 4
        Me.wb1.Visible = False
        '
        'chkIsTopic
        '
        Me.chkIsTopic.AutoSize = True
        Me.chkIsTopic.Checked = True
        Me.chkIsTopic.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsTopic.Location = New System.Drawing.Point(528, 9)
        Me.chkIsTopic.Name = "chkIsTopic"
        Me.chkIsTopic.Size = New System.Drawing.Size(79, 20)
        Me.chkIsTopic.TabIndex = 5
        Me.chkIsTopic.Text = "موضوعات"
        Me.chkIsTopic.UseVisualStyleBackColor = True
        Me.chkIsTopic.Visible = False
        '
        'chkIsCaption
        '
        Me.chkIsCaption.AutoSize = True
        Me.chkIsCaption.Location = New System.Drawing.Point(438, 9)
        Me.chkIsCaption.Name = "chkIsCaption"
        Me.chkIsCaption.Size = New System.Drawing.Size(90, 20)
        Me.chkIsCaption.TabIndex = 5
        Me.chkIsCaption.Text = "عنوان قانون"
        Me.chkIsCaption.UseVisualStyleBackColor = True
        Me.chkIsCaption.Visible = False
        '
        'chkIsSection
        '
        Me.chkIsSection.AutoSize = True
        Me.chkIsSection.Location = New System.Drawing.Point(357, 10)
        Me.chkIsSection.Name = "chkIsSection"
        Me.chkIsSection.Size = New System.Drawing.Size(81, 20)
        Me.chkIsSection.TabIndex = 5
        Me.chkIsSection.Text = "متن قانون"
        Me.chkIsSection.UseVisualStyleBackColor = True
        Me.chkIsSection.Visible = False
        '
        'chkIsLaw
        '
        Me.chkIsLaw.AutoSize = True
        Me.chkIsLaw.Checked = True
        Me.chkIsLaw.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsLaw.Location = New System.Drawing.Point(298, 10)
        Me.chkIsLaw.Name = "chkIsLaw"
        Me.chkIsLaw.Size = New System.Drawing.Size(55, 20)
        Me.chkIsLaw.TabIndex = 5
        Me.chkIsLaw.Text = "قانون"
        Me.chkIsLaw.UseVisualStyleBackColor = True
        Me.chkIsLaw.Visible = False
        '
        'chkIsOpinion
        '
        Me.chkIsOpinion.AutoSize = True
        Me.chkIsOpinion.Location = New System.Drawing.Point(242, 10)
        Me.chkIsOpinion.Name = "chkIsOpinion"
        Me.chkIsOpinion.Size = New System.Drawing.Size(45, 20)
        Me.chkIsOpinion.TabIndex = 5
        Me.chkIsOpinion.Text = "نظر"
        Me.chkIsOpinion.UseVisualStyleBackColor = True
        Me.chkIsOpinion.Visible = False
        '
        'chkIsReg
        '
        Me.chkIsReg.AutoSize = True
        Me.chkIsReg.Location = New System.Drawing.Point(182, 9)
        Me.chkIsReg.Name = "chkIsReg"
        Me.chkIsReg.Size = New System.Drawing.Size(57, 20)
        Me.chkIsReg.TabIndex = 5
        Me.chkIsReg.Text = "مقرره"
        Me.chkIsReg.UseVisualStyleBackColor = True
        Me.chkIsReg.Visible = False
        '
        'chkIsWordComplete
        '
        Me.chkIsWordComplete.AutoSize = True
        Me.chkIsWordComplete.Location = New System.Drawing.Point(615, 11)
        Me.chkIsWordComplete.Name = "chkIsWordComplete"
        Me.chkIsWordComplete.Size = New System.Drawing.Size(87, 20)
        Me.chkIsWordComplete.TabIndex = 5
        Me.chkIsWordComplete.Text = "عين عبارت"
        Me.chkIsWordComplete.UseVisualStyleBackColor = True
        Me.chkIsWordComplete.Visible = False
        '
        'btnExport2XML
        '
        Me.btnExport2XML.BackColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.btnExport2XML.Location = New System.Drawing.Point(115, 5)
        Me.btnExport2XML.Name = "btnExport2XML"
        Me.btnExport2XML.Size = New System.Drawing.Size(61, 30)
        Me.btnExport2XML.TabIndex = 6
        Me.btnExport2XML.Text = "2XML"
        Me.btnExport2XML.UseVisualStyleBackColor = False
        '
        'chkIsAND
        '
        Me.chkIsAND.AutoSize = True
        Me.chkIsAND.Checked = True
        Me.chkIsAND.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsAND.Location = New System.Drawing.Point(709, 11)
        Me.chkIsAND.Name = "chkIsAND"
        Me.chkIsAND.Size = New System.Drawing.Size(51, 20)
        Me.chkIsAND.TabIndex = 7
        Me.chkIsAND.Text = "AND"
        Me.chkIsAND.UseVisualStyleBackColor = True
        Me.chkIsAND.Visible = False
        '
        'frmTopicProcessing
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1185, 509)
        Me.Controls.Add(Me.dgv1)
        Me.Controls.Add(Me.chkIsAND)
        Me.Controls.Add(Me.btnExport2XML)
        Me.Controls.Add(Me.chkIsReg)
        Me.Controls.Add(Me.chkIsOpinion)
        Me.Controls.Add(Me.chkIsLaw)
        Me.Controls.Add(Me.chkIsSection)
        Me.Controls.Add(Me.chkIsCaption)
        Me.Controls.Add(Me.chkIsWordComplete)
        Me.Controls.Add(Me.chkIsTopic)
        Me.Controls.Add(Me.wb1)
        Me.Controls.Add(Me.txtSearch)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnView)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmTopicProcessing"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "پردازش فراواني واژه ها در عناوين قوانين بدون در نظر گرفتني ليست سياه"
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnView As System.Windows.Forms.Button
    Friend WithEvents dgv1 As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents wb1 As System.Windows.Forms.WebBrowser
    Friend WithEvents chkIsTopic As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsCaption As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsSection As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsLaw As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsOpinion As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsReg As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsWordComplete As System.Windows.Forms.CheckBox
    Friend WithEvents btnExport2XML As System.Windows.Forms.Button
    Friend WithEvents chkIsAND As System.Windows.Forms.CheckBox
    Friend WithEvents colCaption As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCNT As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
