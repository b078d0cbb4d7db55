<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPlanReplication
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
  Friend WithEvents txtDBPathFilePlan As System.Windows.Forms.TextBox
  Friend WithEvents Label1Plan As System.Windows.Forms.Label
  Friend WithEvents btnOpenFilePlan As System.Windows.Forms.Button
  Friend WithEvents btnExitPlan As System.Windows.Forms.Button
  Friend WithEvents btnPlanReplication As System.Windows.Forms.Button
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents txtUserName As System.Windows.Forms.TextBox

  'Required by the Windows Form Designer
  Private components As System.ComponentModel.IContainer

  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.  
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.txtDBPathFilePlan = New System.Windows.Forms.TextBox()
    Me.Label1Plan = New System.Windows.Forms.Label()
    Me.btnOpenFilePlan = New System.Windows.Forms.Button()
    Me.btnExitPlan = New System.Windows.Forms.Button()
    Me.btnPlanReplication = New System.Windows.Forms.Button()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.txtUserName = New System.Windows.Forms.TextBox()
    Me.btnReplDelete = New System.Windows.Forms.Button()
    Me.btnSendNaskhData = New System.Windows.Forms.Button()
    Me.SuspendLayout()
    '
    'txtDBPathFilePlan
    '
    Me.txtDBPathFilePlan.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.txtDBPathFilePlan.Location = New System.Drawing.Point(52, 12)
    Me.txtDBPathFilePlan.Name = "txtDBPathFilePlan"
    Me.txtDBPathFilePlan.Size = New System.Drawing.Size(559, 23)
    Me.txtDBPathFilePlan.TabIndex = 6
    '
    'Label1Plan
    '
    Me.Label1Plan.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.Label1Plan.AutoSize = True
    Me.Label1Plan.Location = New System.Drawing.Point(612, 15)
    Me.Label1Plan.Name = "Label1Plan"
    Me.Label1Plan.Size = New System.Drawing.Size(116, 16)
    Me.Label1Plan.TabIndex = 5
    Me.Label1Plan.Text = "مسير ديتابيس کاربر"
    '
    'btnOpenFilePlan
    '
    Me.btnOpenFilePlan.BackColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
    Me.btnOpenFilePlan.Location = New System.Drawing.Point(20, 11)
    Me.btnOpenFilePlan.Name = "btnOpenFilePlan"
    Me.btnOpenFilePlan.Size = New System.Drawing.Size(31, 23)
    Me.btnOpenFilePlan.TabIndex = 7
    Me.btnOpenFilePlan.Text = "..."
    Me.btnOpenFilePlan.TextAlign = System.Drawing.ContentAlignment.TopCenter
    Me.btnOpenFilePlan.UseVisualStyleBackColor = False
    '
    'btnExitPlan
    '
    Me.btnExitPlan.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.btnExitPlan.BackColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(200, Byte), Integer))
    Me.btnExitPlan.Location = New System.Drawing.Point(70, 75)
    Me.btnExitPlan.Name = "btnExitPlan"
    Me.btnExitPlan.Size = New System.Drawing.Size(142, 28)
    Me.btnExitPlan.TabIndex = 9
    Me.btnExitPlan.Text = "خروج"
    Me.btnExitPlan.UseVisualStyleBackColor = False
    '
    'btnPlanReplication
    '
    Me.btnPlanReplication.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.btnPlanReplication.BackColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(200, Byte), Integer))
    Me.btnPlanReplication.Location = New System.Drawing.Point(593, 75)
    Me.btnPlanReplication.Name = "btnPlanReplication"
    Me.btnPlanReplication.Size = New System.Drawing.Size(142, 28)
    Me.btnPlanReplication.TabIndex = 8
    Me.btnPlanReplication.Text = "تجميع اطلاعات کاربر"
    Me.btnPlanReplication.UseVisualStyleBackColor = False
    '
    'Label2
    '
    Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.Label2.AutoSize = True
    Me.Label2.Location = New System.Drawing.Point(612, 40)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(52, 16)
    Me.Label2.TabIndex = 5
    Me.Label2.Text = "نام کاربر"
    '
    'txtUserName
    '
    Me.txtUserName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.txtUserName.Location = New System.Drawing.Point(52, 39)
    Me.txtUserName.Name = "txtUserName"
    Me.txtUserName.Size = New System.Drawing.Size(559, 23)
    Me.txtUserName.TabIndex = 6
    '
    'btnReplDelete
    '
    Me.btnReplDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.btnReplDelete.BackColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(200, Byte), Integer))
    Me.btnReplDelete.Location = New System.Drawing.Point(393, 75)
    Me.btnReplDelete.Name = "btnReplDelete"
    Me.btnReplDelete.Size = New System.Drawing.Size(197, 28)
    Me.btnReplDelete.TabIndex = 8
    Me.btnReplDelete.Text = "تجميع اطلاعات حذف شده کاربر"
    Me.btnReplDelete.UseVisualStyleBackColor = False
    '
    'btnSendNaskhData
    '
    Me.btnSendNaskhData.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.btnSendNaskhData.BackColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(200, Byte), Integer))
    Me.btnSendNaskhData.Location = New System.Drawing.Point(250, 75)
    Me.btnSendNaskhData.Name = "btnSendNaskhData"
    Me.btnSendNaskhData.Size = New System.Drawing.Size(137, 28)
    Me.btnSendNaskhData.TabIndex = 8
    Me.btnSendNaskhData.Text = "ارسال اطلاعات نسخ"
    Me.btnSendNaskhData.UseVisualStyleBackColor = False
    '
    'frmPlanReplication
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer))
    Me.ClientSize = New System.Drawing.Size(741, 107)
    Me.Controls.Add(Me.txtUserName)
    Me.Controls.Add(Me.txtDBPathFilePlan)
    Me.Controls.Add(Me.Label2)
    Me.Controls.Add(Me.Label1Plan)
    Me.Controls.Add(Me.btnOpenFilePlan)
    Me.Controls.Add(Me.btnExitPlan)
    Me.Controls.Add(Me.btnSendNaskhData)
    Me.Controls.Add(Me.btnReplDelete)
    Me.Controls.Add(Me.btnPlanReplication)
    Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
    Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
    Me.Name = "frmPlanReplication"
    Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "تجميع اطلاعات"
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub

  Friend WithEvents btnReplDelete As System.Windows.Forms.Button
  Friend WithEvents btnSendNaskhData As System.Windows.Forms.Button
End Class
