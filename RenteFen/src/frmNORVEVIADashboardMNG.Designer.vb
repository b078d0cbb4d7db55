<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNORVEVIADashboardMNG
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
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.dgvDash = New System.Windows.Forms.DataGridView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtDashCaption = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtDashOrdNo = New System.Windows.Forms.TextBox()
        Me.chkDashIsActive = New System.Windows.Forms.CheckBox()
        Me.btnDashNew = New System.Windows.Forms.Button()
        Me.btnDashSave = New System.Windows.Forms.Button()
        Me.btnDashDel = New System.Windows.Forms.Button()
        Me.dgvRpt = New System.Windows.Forms.DataGridView()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtRptCaption = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtRptOrdNo = New System.Windows.Forms.TextBox()
        Me.cmbReport = New System.Windows.Forms.ComboBox()
        Me.btnRptNew = New System.Windows.Forms.Button()
        Me.btnRptSave = New System.Windows.Forms.Button()
        Me.btnRptDel = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.dgvDash, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvRpt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.dgvDash)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.dgvRpt)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel2)
        Me.SplitContainer1.Size = New System.Drawing.Size(980, 560)
        Me.SplitContainer1.SplitterDistance = 470
        Me.SplitContainer1.TabIndex = 0
        '
        'dgvDash
        '
        Me.dgvDash.AllowUserToAddRows = False
        Me.dgvDash.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvDash.Location = New System.Drawing.Point(0, 100)
        Me.dgvDash.MultiSelect = False
        Me.dgvDash.Name = "dgvDash"
        Me.dgvDash.ReadOnly = True
        Me.dgvDash.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDash.Size = New System.Drawing.Size(470, 460)
        Me.dgvDash.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txtDashCaption)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.txtDashOrdNo)
        Me.Panel1.Controls.Add(Me.chkDashIsActive)
        Me.Panel1.Controls.Add(Me.btnDashNew)
        Me.Panel1.Controls.Add(Me.btnDashSave)
        Me.Panel1.Controls.Add(Me.btnDashDel)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(470, 100)
        Me.Panel1.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(370, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(95, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "داشبورد :"
        '
        'txtDashCaption
        '
        Me.txtDashCaption.Location = New System.Drawing.Point(110, 5)
        Me.txtDashCaption.Name = "txtDashCaption"
        Me.txtDashCaption.Size = New System.Drawing.Size(255, 22)
        Me.txtDashCaption.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(370, 36)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(95, 20)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "ترتيب :"
        '
        'txtDashOrdNo
        '
        Me.txtDashOrdNo.Location = New System.Drawing.Point(300, 33)
        Me.txtDashOrdNo.Name = "txtDashOrdNo"
        Me.txtDashOrdNo.Size = New System.Drawing.Size(65, 22)
        Me.txtDashOrdNo.TabIndex = 3
        '
        'chkDashIsActive
        '
        Me.chkDashIsActive.Location = New System.Drawing.Point(110, 33)
        Me.chkDashIsActive.Name = "chkDashIsActive"
        Me.chkDashIsActive.Size = New System.Drawing.Size(185, 22)
        Me.chkDashIsActive.TabIndex = 4
        Me.chkDashIsActive.Text = "فعال"
        '
        'btnDashNew
        '
        Me.btnDashNew.Location = New System.Drawing.Point(5, 65)
        Me.btnDashNew.Name = "btnDashNew"
        Me.btnDashNew.Size = New System.Drawing.Size(88, 28)
        Me.btnDashNew.TabIndex = 5
        Me.btnDashNew.Text = "داشبورد جديد"
        '
        'btnDashSave
        '
        Me.btnDashSave.Location = New System.Drawing.Point(97, 65)
        Me.btnDashSave.Name = "btnDashSave"
        Me.btnDashSave.Size = New System.Drawing.Size(88, 28)
        Me.btnDashSave.TabIndex = 6
        Me.btnDashSave.Text = "ثبت داشبورد"
        '
        'btnDashDel
        '
        Me.btnDashDel.Location = New System.Drawing.Point(189, 65)
        Me.btnDashDel.Name = "btnDashDel"
        Me.btnDashDel.Size = New System.Drawing.Size(88, 28)
        Me.btnDashDel.TabIndex = 7
        Me.btnDashDel.Text = "حذف داشبورد"
        '
        'dgvRpt
        '
        Me.dgvRpt.AllowUserToAddRows = False
        Me.dgvRpt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvRpt.Location = New System.Drawing.Point(0, 100)
        Me.dgvRpt.MultiSelect = False
        Me.dgvRpt.Name = "dgvRpt"
        Me.dgvRpt.ReadOnly = True
        Me.dgvRpt.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvRpt.Size = New System.Drawing.Size(506, 460)
        Me.dgvRpt.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.txtRptCaption)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.txtRptOrdNo)
        Me.Panel2.Controls.Add(Me.cmbReport)
        Me.Panel2.Controls.Add(Me.btnRptNew)
        Me.Panel2.Controls.Add(Me.btnRptSave)
        Me.Panel2.Controls.Add(Me.btnRptDel)
        Me.Panel2.Controls.Add(Me.btnClose)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(506, 100)
        Me.Panel2.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(370, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(95, 20)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "عنوان گزارش :"
        '
        'txtRptCaption
        '
        Me.txtRptCaption.Location = New System.Drawing.Point(110, 5)
        Me.txtRptCaption.Name = "txtRptCaption"
        Me.txtRptCaption.Size = New System.Drawing.Size(255, 22)
        Me.txtRptCaption.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(370, 36)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(95, 20)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "ترتيب :"
        '
        'txtRptOrdNo
        '
        Me.txtRptOrdNo.Location = New System.Drawing.Point(300, 33)
        Me.txtRptOrdNo.Name = "txtRptOrdNo"
        Me.txtRptOrdNo.Size = New System.Drawing.Size(65, 22)
        Me.txtRptOrdNo.TabIndex = 3
        '
        'cmbReport
        '
        Me.cmbReport.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbReport.Location = New System.Drawing.Point(110, 33)
        Me.cmbReport.Name = "cmbReport"
        Me.cmbReport.Size = New System.Drawing.Size(185, 22)
        Me.cmbReport.TabIndex = 4
        '
        'btnRptNew
        '
        Me.btnRptNew.Location = New System.Drawing.Point(5, 65)
        Me.btnRptNew.Name = "btnRptNew"
        Me.btnRptNew.Size = New System.Drawing.Size(88, 28)
        Me.btnRptNew.TabIndex = 5
        Me.btnRptNew.Text = "گزارش جديد"
        '
        'btnRptSave
        '
        Me.btnRptSave.Location = New System.Drawing.Point(97, 65)
        Me.btnRptSave.Name = "btnRptSave"
        Me.btnRptSave.Size = New System.Drawing.Size(88, 28)
        Me.btnRptSave.TabIndex = 6
        Me.btnRptSave.Text = "ثبت گزارش"
        '
        'btnRptDel
        '
        Me.btnRptDel.Location = New System.Drawing.Point(189, 65)
        Me.btnRptDel.Name = "btnRptDel"
        Me.btnRptDel.Size = New System.Drawing.Size(88, 28)
        Me.btnRptDel.TabIndex = 7
        Me.btnRptDel.Text = "حذف گزارش"
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(281, 65)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(88, 28)
        Me.btnClose.TabIndex = 8
        Me.btnClose.Text = "بستن"
        '
        'frmNORVEVIADashboardMNG
        '
        Me.ClientSize = New System.Drawing.Size(980, 560)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Name = "frmNORVEVIADashboardMNG"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Text = "مديريت داشبوردها"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.dgvDash, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dgvRpt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents dgvDash As System.Windows.Forms.DataGridView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtDashCaption As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtDashOrdNo As System.Windows.Forms.TextBox
    Friend WithEvents chkDashIsActive As System.Windows.Forms.CheckBox
    Friend WithEvents btnDashNew As System.Windows.Forms.Button
    Friend WithEvents btnDashSave As System.Windows.Forms.Button
    Friend WithEvents btnDashDel As System.Windows.Forms.Button
    Friend WithEvents dgvRpt As System.Windows.Forms.DataGridView
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtRptCaption As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtRptOrdNo As System.Windows.Forms.TextBox
    Friend WithEvents cmbReport As System.Windows.Forms.ComboBox
    Friend WithEvents btnRptNew As System.Windows.Forms.Button
    Friend WithEvents btnRptSave As System.Windows.Forms.Button
    Friend WithEvents btnRptDel As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
