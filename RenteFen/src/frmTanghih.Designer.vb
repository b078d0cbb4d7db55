<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTanghih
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
        Me.chlMatn = New System.Windows.Forms.CheckedListBox()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.chlAddKey = New System.Windows.Forms.CheckedListBox()
        Me.chkHasAllTopic = New System.Windows.Forms.CheckBox()
        Me.chkHasOneTopic = New System.Windows.Forms.CheckBox()
        Me.chkHasAllKeywords = New System.Windows.Forms.CheckBox()
        Me.chkHasOneKeywords = New System.Windows.Forms.CheckBox()
        Me.dgv1 = New System.Windows.Forms.DataGridView()
        Me.colid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCAPTION = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSECTIONTEXT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colsecCap = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLAWNO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAPPROVEDATELast = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colapproverdesc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFULLPATH = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSECTIONTYPENOTEXT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chkIsCaptionExactly = New System.Windows.Forms.CheckBox()
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'chlMatn
        '
        Me.chlMatn.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chlMatn.BackColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(160, Byte), Integer))
        Me.chlMatn.FormattingEnabled = True
        Me.chlMatn.Location = New System.Drawing.Point(426, 6)
        Me.chlMatn.MultiColumn = True
        Me.chlMatn.Name = "chlMatn"
        Me.chlMatn.Size = New System.Drawing.Size(802, 68)
        Me.chlMatn.TabIndex = 0
        Me.chlMatn.ThreeDCheckBoxes = True
        '
        'btnSearch
        '
        Me.btnSearch.BackColor = System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(190, Byte), Integer))
        Me.btnSearch.Location = New System.Drawing.Point(3, 3)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(75, 71)
        Me.btnSearch.TabIndex = 1
        Me.btnSearch.Text = "جستجوي مصوبات مرتبط"
        Me.btnSearch.UseVisualStyleBackColor = False
        '
        'chlAddKey
        '
        Me.chlAddKey.BackColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(160, Byte), Integer))
        Me.chlAddKey.FormattingEnabled = True
        Me.chlAddKey.Location = New System.Drawing.Point(158, 6)
        Me.chlAddKey.MultiColumn = True
        Me.chlAddKey.Name = "chlAddKey"
        Me.chlAddKey.Size = New System.Drawing.Size(262, 68)
        Me.chlAddKey.TabIndex = 2
        '
        'chkHasAllTopic
        '
        Me.chkHasAllTopic.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkHasAllTopic.AutoSize = True
        Me.chkHasAllTopic.Location = New System.Drawing.Point(1060, 81)
        Me.chkHasAllTopic.Name = "chkHasAllTopic"
        Me.chkHasAllTopic.Size = New System.Drawing.Size(166, 17)
        Me.chkHasAllTopic.TabIndex = 3
        Me.chkHasAllTopic.Text = "نمايش همه موضوعي مشترک"
        Me.chkHasAllTopic.UseVisualStyleBackColor = True
        '
        'chkHasOneTopic
        '
        Me.chkHasOneTopic.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkHasOneTopic.AutoSize = True
        Me.chkHasOneTopic.Location = New System.Drawing.Point(896, 81)
        Me.chkHasOneTopic.Name = "chkHasOneTopic"
        Me.chkHasOneTopic.Size = New System.Drawing.Size(158, 17)
        Me.chkHasOneTopic.TabIndex = 3
        Me.chkHasOneTopic.Text = "نمايش هر موضوعي مشترک"
        Me.chkHasOneTopic.UseVisualStyleBackColor = True
        '
        'chkHasAllKeywords
        '
        Me.chkHasAllKeywords.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkHasAllKeywords.AutoSize = True
        Me.chkHasAllKeywords.Location = New System.Drawing.Point(1067, 104)
        Me.chkHasAllKeywords.Name = "chkHasAllKeywords"
        Me.chkHasAllKeywords.Size = New System.Drawing.Size(159, 17)
        Me.chkHasAllKeywords.TabIndex = 3
        Me.chkHasAllKeywords.Text = "نمايش همه کليدواژه مشترک"
        Me.chkHasAllKeywords.UseVisualStyleBackColor = True
        '
        'chkHasOneKeywords
        '
        Me.chkHasOneKeywords.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkHasOneKeywords.AutoSize = True
        Me.chkHasOneKeywords.Location = New System.Drawing.Point(903, 104)
        Me.chkHasOneKeywords.Name = "chkHasOneKeywords"
        Me.chkHasOneKeywords.Size = New System.Drawing.Size(151, 17)
        Me.chkHasOneKeywords.TabIndex = 3
        Me.chkHasOneKeywords.Text = "نمايش هر کليدواژه مشترک"
        Me.chkHasOneKeywords.UseVisualStyleBackColor = True
        '
        'dgv1
        '
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dgv1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgv1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colid, Me.colCAPTION, Me.colSECTIONTEXT, Me.colsecCap, Me.colLAWNO, Me.colAPPROVEDATELast, Me.colapproverdesc, Me.colFULLPATH, Me.colSECTIONTYPENOTEXT})
        Me.dgv1.Location = New System.Drawing.Point(3, 127)
        Me.dgv1.Name = "dgv1"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv1.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgv1.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.dgv1.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv1.RowTemplate.Height = 100
        Me.dgv1.Size = New System.Drawing.Size(1231, 262)
        Me.dgv1.TabIndex = 4
        '
        'colid
        '
        Me.colid.DataPropertyName = "id"
        Me.colid.HeaderText = "id"
        Me.colid.Name = "colid"
        Me.colid.Visible = False
        '
        'colCAPTION
        '
        Me.colCAPTION.DataPropertyName = "CAPTION"
        Me.colCAPTION.HeaderText = "عنوان مصوبه"
        Me.colCAPTION.Name = "colCAPTION"
        Me.colCAPTION.Width = 200
        '
        'colSECTIONTEXT
        '
        Me.colSECTIONTEXT.DataPropertyName = "SECTIONTEXT"
        Me.colSECTIONTEXT.HeaderText = "متن ماده"
        Me.colSECTIONTEXT.Name = "colSECTIONTEXT"
        Me.colSECTIONTEXT.Width = 400
        '
        'colsecCap
        '
        Me.colsecCap.DataPropertyName = "secCap"
        Me.colsecCap.HeaderText = "عنوان ماده"
        Me.colsecCap.Name = "colsecCap"
        Me.colsecCap.Width = 80
        '
        'colLAWNO
        '
        Me.colLAWNO.DataPropertyName = "LAWNO"
        Me.colLAWNO.HeaderText = "شماره مصوبه"
        Me.colLAWNO.Name = "colLAWNO"
        Me.colLAWNO.Width = 80
        '
        'colAPPROVEDATELast
        '
        Me.colAPPROVEDATELast.DataPropertyName = "APPROVEDATELast"
        Me.colAPPROVEDATELast.HeaderText = "تاريخ تصويب"
        Me.colAPPROVEDATELast.Name = "colAPPROVEDATELast"
        '
        'colapproverdesc
        '
        Me.colapproverdesc.DataPropertyName = "approverdesc"
        Me.colapproverdesc.HeaderText = "مرجع تصويب"
        Me.colapproverdesc.Name = "colapproverdesc"
        Me.colapproverdesc.Width = 180
        '
        'colFULLPATH
        '
        Me.colFULLPATH.DataPropertyName = "FULLPATH"
        Me.colFULLPATH.HeaderText = "مسير ماده"
        Me.colFULLPATH.Name = "colFULLPATH"
        '
        'colSECTIONTYPENOTEXT
        '
        Me.colSECTIONTYPENOTEXT.DataPropertyName = "SECTIONTYPENOTEXT"
        Me.colSECTIONTYPENOTEXT.HeaderText = "شماره ماده"
        Me.colSECTIONTYPENOTEXT.Name = "colSECTIONTYPENOTEXT"
        '
        'chkIsCaptionExactly
        '
        Me.chkIsCaptionExactly.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsCaptionExactly.AutoSize = True
        Me.chkIsCaptionExactly.Location = New System.Drawing.Point(656, 81)
        Me.chkIsCaptionExactly.Name = "chkIsCaptionExactly"
        Me.chkIsCaptionExactly.Size = New System.Drawing.Size(234, 17)
        Me.chkIsCaptionExactly.TabIndex = 3
        Me.chkIsCaptionExactly.Text = "فقط نمايش عين عنوان قانون در مصوبات مرتبط"
        Me.chkIsCaptionExactly.UseVisualStyleBackColor = True
        '
        'frmTanghih
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1233, 391)
        Me.Controls.Add(Me.dgv1)
        Me.Controls.Add(Me.chkHasOneKeywords)
        Me.Controls.Add(Me.chkIsCaptionExactly)
        Me.Controls.Add(Me.chkHasOneTopic)
        Me.Controls.Add(Me.chkHasAllKeywords)
        Me.Controls.Add(Me.chkHasAllTopic)
        Me.Controls.Add(Me.chlAddKey)
        Me.Controls.Add(Me.btnSearch)
        Me.Controls.Add(Me.chlMatn)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Name = "frmTanghih"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "فرم مديريت تنقيح هوشمند"
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chlMatn As System.Windows.Forms.CheckedListBox
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents chlAddKey As System.Windows.Forms.CheckedListBox
    Friend WithEvents chkHasAllTopic As System.Windows.Forms.CheckBox
    Friend WithEvents chkHasOneTopic As System.Windows.Forms.CheckBox
    Friend WithEvents chkHasAllKeywords As System.Windows.Forms.CheckBox
    Friend WithEvents chkHasOneKeywords As System.Windows.Forms.CheckBox
    Friend WithEvents dgv1 As System.Windows.Forms.DataGridView
    Friend WithEvents chkIsCaptionExactly As System.Windows.Forms.CheckBox
    Friend WithEvents colid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCAPTION As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSECTIONTEXT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colsecCap As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLAWNO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAPPROVEDATELast As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colapproverdesc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFULLPATH As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSECTIONTYPENOTEXT As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
