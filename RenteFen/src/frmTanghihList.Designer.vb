<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTanghihList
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
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.dgv1 = New System.Windows.Forms.DataGridView()
        Me.colId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLawNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCaption = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPlansCap = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPlansSection = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPlansSectionText = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSecEffected = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.coltypecap = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colstatuscap = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.coltngcap = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLawEffect = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAPPROVEDATELast = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colapproverdesc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colstId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnExport2XML = New System.Windows.Forms.Button()
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnSearch
        '
        Me.btnSearch.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnSearch.Location = New System.Drawing.Point(93, 12)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(75, 23)
        Me.btnSearch.TabIndex = 0
        Me.btnSearch.Text = "جستجو"
        Me.btnSearch.UseVisualStyleBackColor = False
        '
        'dgv1
        '
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgv1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colId, Me.colLawNo, Me.colCaption, Me.colPlansCap, Me.colPlansSection, Me.colPlansSectionText, Me.colSecEffected, Me.coltypecap, Me.colstatuscap, Me.coltngcap, Me.colLawEffect, Me.colAPPROVEDATELast, Me.colapproverdesc, Me.colstId})
        Me.dgv1.Location = New System.Drawing.Point(3, 41)
        Me.dgv1.Name = "dgv1"
        Me.dgv1.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv1.RowTemplate.Height = 150
        Me.dgv1.Size = New System.Drawing.Size(1159, 476)
        Me.dgv1.TabIndex = 1
        '
        'colId
        '
        Me.colId.DataPropertyName = "id"
        Me.colId.HeaderText = "id"
        Me.colId.Name = "colId"
        Me.colId.Visible = False
        '
        'colLawNo
        '
        Me.colLawNo.DataPropertyName = "lawno"
        Me.colLawNo.HeaderText = "ش شناسنامه"
        Me.colLawNo.Name = "colLawNo"
        Me.colLawNo.Visible = False
        '
        'colCaption
        '
        Me.colCaption.DataPropertyName = "Caption"
        Me.colCaption.HeaderText = "عنوان"
        Me.colCaption.Name = "colCaption"
        Me.colCaption.Width = 200
        '
        'colPlansCap
        '
        Me.colPlansCap.DataPropertyName = "PlansCap"
        Me.colPlansCap.HeaderText = "ساختار موضوعي"
        Me.colPlansCap.Name = "colPlansCap"
        Me.colPlansCap.Width = 200
        '
        'colPlansSection
        '
        Me.colPlansSection.DataPropertyName = "PlansSection"
        Me.colPlansSection.HeaderText = "مواد داراي پلن"
        Me.colPlansSection.Name = "colPlansSection"
        Me.colPlansSection.Width = 200
        '
        'colPlansSectionText
        '
        Me.colPlansSectionText.DataPropertyName = "PlansSectionText"
        Me.colPlansSectionText.HeaderText = "متن مواد داراي پلن"
        Me.colPlansSectionText.Name = "colPlansSectionText"
        Me.colPlansSectionText.Width = 300
        '
        'colSecEffected
        '
        Me.colSecEffected.DataPropertyName = "SecEffected"
        Me.colSecEffected.HeaderText = "مواد منسوخه"
        Me.colSecEffected.Name = "colSecEffected"
        Me.colSecEffected.Width = 150
        '
        'coltypecap
        '
        Me.coltypecap.DataPropertyName = "typecap"
        Me.coltypecap.HeaderText = "نوع مصوبه"
        Me.coltypecap.Name = "coltypecap"
        Me.coltypecap.Width = 90
        '
        'colstatuscap
        '
        Me.colstatuscap.DataPropertyName = "statuscap"
        Me.colstatuscap.HeaderText = "وضعيت"
        Me.colstatuscap.Name = "colstatuscap"
        Me.colstatuscap.Width = 90
        '
        'coltngcap
        '
        Me.coltngcap.DataPropertyName = "tngcap"
        Me.coltngcap.HeaderText = "نوع نسخ"
        Me.coltngcap.Name = "coltngcap"
        '
        'colLawEffect
        '
        Me.colLawEffect.DataPropertyName = "LawEffect"
        Me.colLawEffect.HeaderText = "ناسخ"
        Me.colLawEffect.Name = "colLawEffect"
        Me.colLawEffect.Width = 200
        '
        'colAPPROVEDATELast
        '
        Me.colAPPROVEDATELast.DataPropertyName = "APPROVEDATELast"
        Me.colAPPROVEDATELast.HeaderText = "تاريخ تصويب"
        Me.colAPPROVEDATELast.Name = "colAPPROVEDATELast"
        Me.colAPPROVEDATELast.Visible = False
        '
        'colapproverdesc
        '
        Me.colapproverdesc.DataPropertyName = "approverdesc"
        Me.colapproverdesc.HeaderText = "مرجع تصويب"
        Me.colapproverdesc.Name = "colapproverdesc"
        Me.colapproverdesc.Visible = False
        '
        'colstId
        '
        Me.colstId.DataPropertyName = "stId"
        Me.colstId.HeaderText = "stId"
        Me.colstId.Name = "colstId"
        Me.colstId.Visible = False
        '
        'btnExport2XML
        '
        Me.btnExport2XML.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnExport2XML.Location = New System.Drawing.Point(12, 12)
        Me.btnExport2XML.Name = "btnExport2XML"
        Me.btnExport2XML.Size = New System.Drawing.Size(75, 23)
        Me.btnExport2XML.TabIndex = 0
        Me.btnExport2XML.Text = "خروجي XML"
        Me.btnExport2XML.UseVisualStyleBackColor = False
        '
        'frmTanghihList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1165, 520)
        Me.Controls.Add(Me.dgv1)
        Me.Controls.Add(Me.btnExport2XML)
        Me.Controls.Add(Me.btnSearch)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Name = "frmTanghihList"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ليست نسخ ها"
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents dgv1 As System.Windows.Forms.DataGridView
    Friend WithEvents btnExport2XML As System.Windows.Forms.Button
    Friend WithEvents colId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLawNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCaption As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPlansCap As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPlansSection As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPlansSectionText As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSecEffected As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coltypecap As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colstatuscap As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coltngcap As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLawEffect As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAPPROVEDATELast As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colapproverdesc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colstId As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
