<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCApprovedRelationCandidate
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgv1 = New System.Windows.Forms.DataGridView()
        Me.collawno1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colcaption = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colapproveddate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colapproverddesc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.collawno2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.collseId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colcapeffected = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.coldateeffectivd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colapprovereffected = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colfp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colsectext = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colss = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colid1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cntMnuRelation = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cntMnuRelation_TanghihNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMnuRelation_codificationEffected = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cntMnuRelation.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgv1
        '
        DataGridViewCellStyle37.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dgv1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle37
        Me.dgv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.collawno1, Me.colcaption, Me.colapproveddate, Me.colapproverddesc, Me.collawno2, Me.collseId, Me.colcapeffected, Me.coldateeffectivd, Me.colapprovereffected, Me.colfp, Me.colsectext, Me.colss, Me.colid, Me.colid1})
        Me.dgv1.ContextMenuStrip = Me.cntMnuRelation
        Me.dgv1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgv1.Location = New System.Drawing.Point(0, 0)
        Me.dgv1.Name = "dgv1"
        DataGridViewCellStyle38.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle38.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle38.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle38.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle38.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle38.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle38.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv1.RowHeadersDefaultCellStyle = DataGridViewCellStyle38
        Me.dgv1.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.dgv1.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.Empty
        Me.dgv1.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv1.RowTemplate.Height = 80
        Me.dgv1.Size = New System.Drawing.Size(1181, 475)
        Me.dgv1.TabIndex = 1
        '
        'collawno1
        '
        Me.collawno1.DataPropertyName = "n1"
        Me.collawno1.HeaderText = "ش مصوبه"
        Me.collawno1.Name = "collawno1"
        '
        'colcaption
        '
        Me.colcaption.DataPropertyName = "c1"
        Me.colcaption.HeaderText = "عنوان مصوبه"
        Me.colcaption.Name = "colcaption"
        Me.colcaption.Width = 150
        '
        'colapproveddate
        '
        Me.colapproveddate.DataPropertyName = "d1"
        Me.colapproveddate.HeaderText = "تاريخ مصوبه"
        Me.colapproveddate.Name = "colapproveddate"
        Me.colapproveddate.Width = 80
        '
        'colapproverddesc
        '
        Me.colapproverddesc.DataPropertyName = "a1"
        Me.colapproverddesc.HeaderText = "مرجع تصويب"
        Me.colapproverddesc.Name = "colapproverddesc"
        Me.colapproverddesc.Width = 120
        '
        'collawno2
        '
        Me.collawno2.DataPropertyName = "n"
        Me.collawno2.HeaderText = "ش مصوبه مرتبط"
        Me.collawno2.Name = "collawno2"
        Me.collawno2.Width = 70
        '
        'collseId
        '
        Me.collseId.DataPropertyName = "seId"
        Me.collseId.HeaderText = "seId"
        Me.collseId.Name = "collseId"
        Me.collseId.Visible = False
        '
        'colcapeffected
        '
        Me.colcapeffected.DataPropertyName = "c"
        Me.colcapeffected.HeaderText = "عنوان مصوبه مرتبط"
        Me.colcapeffected.Name = "colcapeffected"
        Me.colcapeffected.Width = 200
        '
        'coldateeffectivd
        '
        Me.coldateeffectivd.DataPropertyName = "d"
        Me.coldateeffectivd.HeaderText = "تاريخ مصوبه مرتبط"
        Me.coldateeffectivd.Name = "coldateeffectivd"
        Me.coldateeffectivd.Width = 80
        '
        'colapprovereffected
        '
        Me.colapprovereffected.DataPropertyName = "a"
        Me.colapprovereffected.HeaderText = "مرجع تصويب مرتبط"
        Me.colapprovereffected.Name = "colapprovereffected"
        Me.colapprovereffected.Width = 120
        '
        'colfp
        '
        Me.colfp.DataPropertyName = "p"
        DataGridViewCellStyle39.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle39.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colfp.DefaultCellStyle = DataGridViewCellStyle39
        Me.colfp.HeaderText = "ماده ، تبصره ، بند و ...  مرتبط"
        Me.colfp.Name = "colfp"
        Me.colfp.Width = 150
        '
        'colsectext
        '
        Me.colsectext.DataPropertyName = "s"
        Me.colsectext.HeaderText = "متن ماده، تبصره، .... مرتبط"
        Me.colsectext.Name = "colsectext"
        Me.colsectext.Width = 300
        '
        'colss
        '
        Me.colss.DataPropertyName = "ss"
        Me.colss.HeaderText = "وضعيت"
        Me.colss.Name = "colss"
        '
        'colid
        '
        Me.colid.DataPropertyName = "id"
        Me.colid.HeaderText = "id"
        Me.colid.Name = "colid"
        Me.colid.Visible = False
        '
        'colid1
        '
        Me.colid1.DataPropertyName = "id1"
        Me.colid1.HeaderText = "colid1"
        Me.colid1.Name = "colid1"
        Me.colid1.Visible = False
        '
        'cntMnuRelation
        '
        Me.cntMnuRelation.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cntMnuRelation_TanghihNew, Me.cntMnuRelation_codificationEffected})
        Me.cntMnuRelation.Name = "cntMnu1"
        Me.cntMnuRelation.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cntMnuRelation.Size = New System.Drawing.Size(211, 48)
        '
        'cntMnuRelation_TanghihNew
        '
        Me.cntMnuRelation_TanghihNew.Name = "cntMnuRelation_TanghihNew"
        Me.cntMnuRelation_TanghihNew.Size = New System.Drawing.Size(210, 22)
        Me.cntMnuRelation_TanghihNew.Text = "ثبت نسخ - فرم مديريت نسخ"
        '
        'cntMnuRelation_codificationEffected
        '
        Me.cntMnuRelation_codificationEffected.Name = "cntMnuRelation_codificationEffected"
        Me.cntMnuRelation_codificationEffected.Size = New System.Drawing.Size(210, 22)
        Me.cntMnuRelation_codificationEffected.Text = "فرم کديفيکاسيون"
        '
        'UCApprovedRelationCandidate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.dgv1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "UCApprovedRelationCandidate"
        Me.Size = New System.Drawing.Size(1181, 475)
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cntMnuRelation.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgv1 As System.Windows.Forms.DataGridView
    Friend WithEvents cntMnuRelation As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cntMnuRelation_TanghihNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMnuRelation_codificationEffected As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents collawno1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colcaption As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colapproveddate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colapproverddesc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents collawno2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents collseId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colcapeffected As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coldateeffectivd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colapprovereffected As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colfp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colsectext As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colss As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colid1 As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
