<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPlanManager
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtcaption = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtdesc1 = New System.Windows.Forms.TextBox()
        Me.btnNewChild = New System.Windows.Forms.Button()
        Me.btnNewRoot = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnDel = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.tv1 = New System.Windows.Forms.TreeView()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txtcaption)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.txtdesc1)
        Me.Panel1.Controls.Add(Me.btnNewChild)
        Me.Panel1.Controls.Add(Me.btnNewRoot)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Controls.Add(Me.btnDel)
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel1.Location = New System.Drawing.Point(540, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(360, 560)
        Me.Panel1.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(270, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "عنوان :"
        '
        'txtcaption
        '
        Me.txtcaption.Location = New System.Drawing.Point(10, 8)
        Me.txtcaption.Name = "txtcaption"
        Me.txtcaption.Size = New System.Drawing.Size(255, 22)
        Me.txtcaption.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(270, 38)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 20)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "توضيحات :"
        '
        'txtdesc1
        '
        Me.txtdesc1.Location = New System.Drawing.Point(10, 36)
        Me.txtdesc1.Multiline = True
        Me.txtdesc1.Name = "txtdesc1"
        Me.txtdesc1.Size = New System.Drawing.Size(255, 80)
        Me.txtdesc1.TabIndex = 3
        '
        'btnNewChild
        '
        Me.btnNewChild.Location = New System.Drawing.Point(10, 125)
        Me.btnNewChild.Name = "btnNewChild"
        Me.btnNewChild.Size = New System.Drawing.Size(255, 28)
        Me.btnNewChild.TabIndex = 4
        Me.btnNewChild.Text = "زير شاخه جديد"
        '
        'btnNewRoot
        '
        Me.btnNewRoot.Location = New System.Drawing.Point(10, 157)
        Me.btnNewRoot.Name = "btnNewRoot"
        Me.btnNewRoot.Size = New System.Drawing.Size(255, 28)
        Me.btnNewRoot.TabIndex = 5
        Me.btnNewRoot.Text = "شاخه اصلي جديد"
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(10, 189)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(255, 28)
        Me.btnSave.TabIndex = 6
        Me.btnSave.Text = "ثبت"
        '
        'btnDel
        '
        Me.btnDel.Location = New System.Drawing.Point(10, 221)
        Me.btnDel.Name = "btnDel"
        Me.btnDel.Size = New System.Drawing.Size(255, 28)
        Me.btnDel.TabIndex = 7
        Me.btnDel.Text = "حذف"
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(10, 253)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(255, 28)
        Me.btnClose.TabIndex = 8
        Me.btnClose.Text = "بستن"
        '
        'tv1
        '
        Me.tv1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tv1.HideSelection = False
        Me.tv1.Location = New System.Drawing.Point(0, 0)
        Me.tv1.Name = "tv1"
        Me.tv1.Size = New System.Drawing.Size(540, 560)
        Me.tv1.TabIndex = 0
        '
        'frmPlanManager
        '
        Me.ClientSize = New System.Drawing.Size(900, 560)
        Me.Controls.Add(Me.tv1)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmPlanManager"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Text = "تعريف ساختار موضوعي"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtcaption As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtdesc1 As System.Windows.Forms.TextBox
    Friend WithEvents btnNewChild As System.Windows.Forms.Button
    Friend WithEvents btnNewRoot As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnDel As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents tv1 As System.Windows.Forms.TreeView
End Class
