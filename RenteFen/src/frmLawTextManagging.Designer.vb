<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLawTextManagging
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
        Me.components = New System.ComponentModel.Container()
        Me.btnConvertLawText = New System.Windows.Forms.Button()
        Me.dgv = New System.Windows.Forms.DataGridView()
        Me.cmnuList = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmnu1_plan = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnu1_fav = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnu1_Tanghih = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnu1_LawCodofication = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnu1_ApprovedRelatedCondid = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnu1_LawAllNaskh = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnu1_sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnu1_ApprovedRelationList = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnu1_ApprovedRelationListEffective = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnu1_sep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnu1_delLaw = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnu1_editLaeSpec = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnu1_editLawFirstContent = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnu1_editLawContentHistory = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnu1_editLawStructure = New System.Windows.Forms.ToolStripMenuItem()
        Me.wb1 = New System.Windows.Forms.WebBrowser()
        Me.btnLoadLawList = New System.Windows.Forms.Button()
        Me.btnConvertFromGrid = New System.Windows.Forms.Button()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmnuList.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnConvertLawText
        '
        Me.btnConvertLawText.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnConvertLawText.Location = New System.Drawing.Point(875, 6)
        Me.btnConvertLawText.Name = "btnConvertLawText"
        Me.btnConvertLawText.Size = New System.Drawing.Size(104, 61)
        Me.btnConvertLawText.TabIndex = 0
        Me.btnConvertLawText.Text = "بارگذاري فهرست مصوبات - ايجاد متون اوليه"
        Me.btnConvertLawText.UseVisualStyleBackColor = True
        '
        'dgv
        '
        Me.dgv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv.ContextMenuStrip = Me.cmnuList
        Me.dgv.Location = New System.Drawing.Point(3, 6)
        Me.dgv.Name = "dgv"
        Me.dgv.Size = New System.Drawing.Size(866, 235)
        Me.dgv.TabIndex = 1
        '
        'cmnuList
        '
        Me.cmnuList.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnu1_plan, Me.cmnu1_fav, Me.cmnu1_Tanghih, Me.cmnu1_LawCodofication, Me.cmnu1_ApprovedRelatedCondid, Me.cmnu1_LawAllNaskh, Me.cmnu1_sep1, Me.cmnu1_ApprovedRelationList, Me.cmnu1_ApprovedRelationListEffective, Me.cmnu1_sep2, Me.cmnu1_delLaw, Me.cmnu1_editLaeSpec, Me.cmnu1_editLawFirstContent, Me.cmnu1_editLawContentHistory, Me.cmnu1_editLawStructure})
        Me.cmnuList.Name = "cmnu1"
        Me.cmnuList.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cmnuList.Size = New System.Drawing.Size(412, 302)
        '
        'cmnu1_plan
        '
        Me.cmnu1_plan.Name = "cmnu1_plan"
        Me.cmnu1_plan.Size = New System.Drawing.Size(411, 22)
        Me.cmnu1_plan.Text = "ساختار موضوعي"
        '
        'cmnu1_fav
        '
        Me.cmnu1_fav.Name = "cmnu1_fav"
        Me.cmnu1_fav.Size = New System.Drawing.Size(411, 22)
        Me.cmnu1_fav.Text = "سبد کاربر"
        '
        'cmnu1_Tanghih
        '
        Me.cmnu1_Tanghih.Name = "cmnu1_Tanghih"
        Me.cmnu1_Tanghih.Size = New System.Drawing.Size(411, 22)
        Me.cmnu1_Tanghih.Text = "تنقيح هوشمند"
        '
        'cmnu1_LawCodofication
        '
        Me.cmnu1_LawCodofication.Name = "cmnu1_LawCodofication"
        Me.cmnu1_LawCodofication.Size = New System.Drawing.Size(411, 22)
        Me.cmnu1_LawCodofication.Text = "مشاهده فرم کديفيکاسيون"
        '
        'cmnu1_ApprovedRelatedCondid
        '
        Me.cmnu1_ApprovedRelatedCondid.Name = "cmnu1_ApprovedRelatedCondid"
        Me.cmnu1_ApprovedRelatedCondid.Size = New System.Drawing.Size(411, 22)
        Me.cmnu1_ApprovedRelatedCondid.Text = "مصوبات مرتبط پيشنهادي"
        '
        'cmnu1_LawAllNaskh
        '
        Me.cmnu1_LawAllNaskh.Name = "cmnu1_LawAllNaskh"
        Me.cmnu1_LawAllNaskh.Size = New System.Drawing.Size(411, 22)
        Me.cmnu1_LawAllNaskh.Text = "فهرست عمليات تنقيحي(نسخ : اصلاح، نسخ صريح، ضمني و ...) مصوبه"
        '
        'cmnu1_sep1
        '
        Me.cmnu1_sep1.Name = "cmnu1_sep1"
        Me.cmnu1_sep1.Size = New System.Drawing.Size(408, 6)
        '
        'cmnu1_ApprovedRelationList
        '
        Me.cmnu1_ApprovedRelationList.Name = "cmnu1_ApprovedRelationList"
        Me.cmnu1_ApprovedRelationList.Size = New System.Drawing.Size(411, 22)
        Me.cmnu1_ApprovedRelationList.Text = "لیست مصوبات مرتبط (ناسخ-اصلاح کننده-تفسیر و ....)"
        '
        'cmnu1_ApprovedRelationListEffective
        '
        Me.cmnu1_ApprovedRelationListEffective.Name = "cmnu1_ApprovedRelationListEffective"
        Me.cmnu1_ApprovedRelationListEffective.Size = New System.Drawing.Size(411, 22)
        Me.cmnu1_ApprovedRelationListEffective.Text = "لیست مصوبات مرتبط اثرپذير از اين مصوبه"
        '
        'cmnu1_sep2
        '
        Me.cmnu1_sep2.Name = "cmnu1_sep2"
        Me.cmnu1_sep2.Size = New System.Drawing.Size(408, 6)
        '
        'cmnu1_delLaw
        '
        Me.cmnu1_delLaw.Name = "cmnu1_delLaw"
        Me.cmnu1_delLaw.Size = New System.Drawing.Size(411, 22)
        Me.cmnu1_delLaw.Text = "حذف مصوبه"
        '
        'cmnu1_editLaeSpec
        '
        Me.cmnu1_editLaeSpec.Name = "cmnu1_editLaeSpec"
        Me.cmnu1_editLaeSpec.Size = New System.Drawing.Size(411, 22)
        Me.cmnu1_editLaeSpec.Text = "اصلاح شناسنامه"
        '
        'cmnu1_editLawFirstContent
        '
        Me.cmnu1_editLawFirstContent.Name = "cmnu1_editLawFirstContent"
        Me.cmnu1_editLawFirstContent.Size = New System.Drawing.Size(411, 22)
        Me.cmnu1_editLawFirstContent.Text = "اصلاح متن اوليه"
        '
        'cmnu1_editLawContentHistory
        '
        Me.cmnu1_editLawContentHistory.Name = "cmnu1_editLawContentHistory"
        Me.cmnu1_editLawContentHistory.Size = New System.Drawing.Size(411, 22)
        Me.cmnu1_editLawContentHistory.Text = "اصلاح متن در پرده هاي زماني"
        '
        'cmnu1_editLawStructure
        '
        Me.cmnu1_editLawStructure.Name = "cmnu1_editLawStructure"
        Me.cmnu1_editLawStructure.Size = New System.Drawing.Size(411, 22)
        Me.cmnu1_editLawStructure.Text = "اصلاح ساختاربندي"
        '
        'wb1
        '
        Me.wb1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.wb1.Location = New System.Drawing.Point(3, 247)
        Me.wb1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wb1.Name = "wb1"
        Me.wb1.Size = New System.Drawing.Size(979, 342)
        Me.wb1.TabIndex = 2
        '
        'btnLoadLawList
        '
        Me.btnLoadLawList.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLoadLawList.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnLoadLawList.Location = New System.Drawing.Point(875, 149)
        Me.btnLoadLawList.Name = "btnLoadLawList"
        Me.btnLoadLawList.Size = New System.Drawing.Size(104, 42)
        Me.btnLoadLawList.TabIndex = 0
        Me.btnLoadLawList.Text = "بارگذاري فهرست مصوبات"
        Me.btnLoadLawList.UseVisualStyleBackColor = False
        '
        'btnConvertFromGrid
        '
        Me.btnConvertFromGrid.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnConvertFromGrid.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnConvertFromGrid.Location = New System.Drawing.Point(875, 197)
        Me.btnConvertFromGrid.Name = "btnConvertFromGrid"
        Me.btnConvertFromGrid.Size = New System.Drawing.Size(104, 42)
        Me.btnConvertFromGrid.TabIndex = 0
        Me.btnConvertFromGrid.Text = "ايجاد متون اوليه "
        Me.btnConvertFromGrid.UseVisualStyleBackColor = False
        '
        'frmLawTextManagging
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(989, 596)
        Me.Controls.Add(Me.wb1)
        Me.Controls.Add(Me.dgv)
        Me.Controls.Add(Me.btnConvertFromGrid)
        Me.Controls.Add(Me.btnLoadLawList)
        Me.Controls.Add(Me.btnConvertLawText)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "frmLawTextManagging"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "فرم مديريت متون مصوبات"
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmnuList.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnConvertLawText As System.Windows.Forms.Button
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
    Friend WithEvents wb1 As System.Windows.Forms.WebBrowser
    Friend WithEvents btnLoadLawList As System.Windows.Forms.Button
    Friend WithEvents cmnuList As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmnu1_plan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnu1_fav As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnu1_Tanghih As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnu1_LawCodofication As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnu1_ApprovedRelatedCondid As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnu1_LawAllNaskh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnu1_sep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmnu1_ApprovedRelationList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnu1_ApprovedRelationListEffective As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnu1_sep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmnu1_delLaw As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnu1_editLaeSpec As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnu1_editLawFirstContent As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnu1_editLawContentHistory As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnu1_editLawStructure As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnConvertFromGrid As System.Windows.Forms.Button
End Class
