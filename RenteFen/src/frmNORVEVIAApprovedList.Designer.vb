<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNORVEVIAApprovedList
    Inherits frmNORVEVIACommon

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
        Me.splMain = New System.Windows.Forms.SplitContainer()
        Me.UcSearchApproved1 = New RenteFen.UCSearchApproved()
        Me.cntMnuSearch = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cntMnuSearch_Codification = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMnuSearch_effecterList = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMnuSearch_effectedList = New System.Windows.Forms.ToolStripMenuItem()
        Me.cnuMnuSearch_approvedRelated = New System.Windows.Forms.ToolStripMenuItem()
        Me.cnuMnuSearch_LawNaskhAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.tblView = New System.Windows.Forms.TabControl()
        Me.cnuMnuSearch_sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cnuMnuSearch_ApprovedRelationList = New System.Windows.Forms.ToolStripMenuItem()
        Me.cnuMnuSearch_ApprovedRelationListEffective = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.splMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splMain.Panel1.SuspendLayout()
        Me.splMain.Panel2.SuspendLayout()
        Me.splMain.SuspendLayout()
        Me.cntMnuSearch.SuspendLayout()
        Me.SuspendLayout()
        '
        'splMain
        '
        Me.splMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splMain.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.splMain.Location = New System.Drawing.Point(0, 0)
        Me.splMain.Name = "splMain"
        Me.splMain.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'splMain.Panel1
        '
        Me.splMain.Panel1.Controls.Add(Me.UcSearchApproved1)
        Me.splMain.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'splMain.Panel2
        '
        Me.splMain.Panel2.Controls.Add(Me.tblView)
        Me.splMain.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.splMain.Size = New System.Drawing.Size(968, 520)
        Me.splMain.SplitterDistance = 251
        Me.splMain.TabIndex = 0
        '
        'UcSearchApproved1
        '
        Me.UcSearchApproved1.ContextMenuStrip = Me.cntMnuSearch
        Me.UcSearchApproved1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcSearchApproved1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.UcSearchApproved1.IsPaggingVisible = False
        Me.UcSearchApproved1.Location = New System.Drawing.Point(0, 0)
        Me.UcSearchApproved1.Name = "UcSearchApproved1"
        Me.UcSearchApproved1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.UcSearchApproved1.Size = New System.Drawing.Size(968, 251)
        Me.UcSearchApproved1.TabIndex = 0
        '
        'cntMnuSearch
        '
        Me.cntMnuSearch.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cntMnuSearch_Codification, Me.cntMnuSearch_effecterList, Me.cntMnuSearch_effectedList, Me.cnuMnuSearch_approvedRelated, Me.cnuMnuSearch_LawNaskhAll, Me.cnuMnuSearch_sep1, Me.cnuMnuSearch_ApprovedRelationList, Me.cnuMnuSearch_ApprovedRelationListEffective})
        Me.cntMnuSearch.Name = "cntMnuSearch"
        Me.cntMnuSearch.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cntMnuSearch.Size = New System.Drawing.Size(412, 186)
        '
        'cntMnuSearch_Codification
        '
        Me.cntMnuSearch_Codification.Name = "cntMnuSearch_Codification"
        Me.cntMnuSearch_Codification.Size = New System.Drawing.Size(411, 22)
        Me.cntMnuSearch_Codification.Text = "مشاهده فرم کدیفيکاسيون"
        '
        'cntMnuSearch_effecterList
        '
        Me.cntMnuSearch_effecterList.Name = "cntMnuSearch_effecterList"
        Me.cntMnuSearch_effecterList.Size = New System.Drawing.Size(411, 22)
        Me.cntMnuSearch_effecterList.Text = "ليست مصوبات اثرگذار"
        '
        'cntMnuSearch_effectedList
        '
        Me.cntMnuSearch_effectedList.Name = "cntMnuSearch_effectedList"
        Me.cntMnuSearch_effectedList.Size = New System.Drawing.Size(411, 22)
        Me.cntMnuSearch_effectedList.Text = "ليست مصوبات اثرپذير"
        '
        'cnuMnuSearch_approvedRelated
        '
        Me.cnuMnuSearch_approvedRelated.Name = "cnuMnuSearch_approvedRelated"
        Me.cnuMnuSearch_approvedRelated.Size = New System.Drawing.Size(411, 22)
        Me.cnuMnuSearch_approvedRelated.Text = "مصوبات مرتبط پيشنهادي"
        '
        'cnuMnuSearch_LawNaskhAll
        '
        Me.cnuMnuSearch_LawNaskhAll.Name = "cnuMnuSearch_LawNaskhAll"
        Me.cnuMnuSearch_LawNaskhAll.Size = New System.Drawing.Size(411, 22)
        Me.cnuMnuSearch_LawNaskhAll.Text = "فهرست عمليات تنقيحي(نسخ : اصلاح، نسخ صريح، ضمني و ...) مصوبه"
        '
        'tblView
        '
        Me.tblView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblView.Location = New System.Drawing.Point(0, 0)
        Me.tblView.Name = "tblView"
        Me.tblView.RightToLeftLayout = True
        Me.tblView.SelectedIndex = 0
        Me.tblView.Size = New System.Drawing.Size(968, 265)
        Me.tblView.TabIndex = 0
        '
        'cnuMnuSearch_sep1
        '
        Me.cnuMnuSearch_sep1.Name = "cnuMnuSearch_sep1"
        Me.cnuMnuSearch_sep1.Size = New System.Drawing.Size(408, 6)
        '
        'cnuMnuSearch_ApprovedRelationList
        '
        Me.cnuMnuSearch_ApprovedRelationList.Name = "cnuMnuSearch_ApprovedRelationList"
        Me.cnuMnuSearch_ApprovedRelationList.Size = New System.Drawing.Size(411, 22)
        Me.cnuMnuSearch_ApprovedRelationList.Text = "لیست مصوبات مرتبط (ناسخ-اصلاح کننده-تفسیر و ....)"
        '
        'cnuMnuSearch_ApprovedRelationListEffective
        '
        Me.cnuMnuSearch_ApprovedRelationListEffective.Name = "cnuMnuSearch_ApprovedRelationListEffective"
        Me.cnuMnuSearch_ApprovedRelationListEffective.Size = New System.Drawing.Size(411, 22)
        Me.cnuMnuSearch_ApprovedRelationListEffective.Text = "لیست مصوبات مرتبط اثرپذير از اين مصوبه"
        '
        'frmNORVEVIAApprovedList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(968, 520)
        Me.Controls.Add(Me.splMain)
        Me.Name = "frmNORVEVIAApprovedList"
        Me.Text = "فرم جستجوي پويا"
        Me.splMain.Panel1.ResumeLayout(False)
        Me.splMain.Panel2.ResumeLayout(False)
        CType(Me.splMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splMain.ResumeLayout(False)
        Me.cntMnuSearch.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents splMain As System.Windows.Forms.SplitContainer
    Friend WithEvents tblView As System.Windows.Forms.TabControl
    Friend WithEvents UcSearchApproved1 As UCSearchApproved
    Friend WithEvents cntMnuSearch As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cntMnuSearch_Codification As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMnuSearch_effecterList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMnuSearch_effectedList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cnuMnuSearch_approvedRelated As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cnuMnuSearch_LawNaskhAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cnuMnuSearch_sep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cnuMnuSearch_ApprovedRelationList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cnuMnuSearch_ApprovedRelationListEffective As System.Windows.Forms.ToolStripMenuItem
End Class
