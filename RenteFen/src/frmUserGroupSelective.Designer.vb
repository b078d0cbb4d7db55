<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUserGroupSelective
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
        Me.spltMain = New System.Windows.Forms.SplitContainer()
        Me.spltGrpUser = New System.Windows.Forms.SplitContainer()
        Me.lstGroupType = New RenteFen.UCListChecked()
        Me.lstGroup = New RenteFen.UCListChecked()
        Me.lstUser = New RenteFen.UCListChecked()
        Me.btnSelectAndClose = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        CType(Me.spltMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spltMain.Panel1.SuspendLayout()
        Me.spltMain.Panel2.SuspendLayout()
        Me.spltMain.SuspendLayout()
        CType(Me.spltGrpUser, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spltGrpUser.Panel1.SuspendLayout()
        Me.spltGrpUser.Panel2.SuspendLayout()
        Me.spltGrpUser.SuspendLayout()
        Me.SuspendLayout()
        '
        'spltMain
        '
        Me.spltMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spltMain.Location = New System.Drawing.Point(0, 0)
        Me.spltMain.Name = "spltMain"
        '
        'spltMain.Panel1
        '
        Me.spltMain.Panel1.Controls.Add(Me.btnClose)
        Me.spltMain.Panel1.Controls.Add(Me.btnSelectAndClose)
        Me.spltMain.Panel1.Controls.Add(Me.lstGroupType)
        Me.spltMain.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'spltMain.Panel2
        '
        Me.spltMain.Panel2.Controls.Add(Me.spltGrpUser)
        Me.spltMain.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.spltMain.Size = New System.Drawing.Size(904, 441)
        Me.spltMain.SplitterDistance = 223
        Me.spltMain.TabIndex = 0
        '
        'spltGrpUser
        '
        Me.spltGrpUser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spltGrpUser.Location = New System.Drawing.Point(0, 0)
        Me.spltGrpUser.Name = "spltGrpUser"
        '
        'spltGrpUser.Panel1
        '
        Me.spltGrpUser.Panel1.Controls.Add(Me.lstGroup)
        Me.spltGrpUser.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'spltGrpUser.Panel2
        '
        Me.spltGrpUser.Panel2.Controls.Add(Me.lstUser)
        Me.spltGrpUser.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.spltGrpUser.Size = New System.Drawing.Size(677, 441)
        Me.spltGrpUser.SplitterDistance = 225
        Me.spltGrpUser.TabIndex = 0
        '
        'lstGroupType
        '
        Me.lstGroupType.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstGroupType.BackColor = System.Drawing.Color.FromArgb(CType(CType(182, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lstGroupType.CaptionLabal = "انواع گروهها"
        Me.lstGroupType.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstGroupType.Location = New System.Drawing.Point(3, 7)
        Me.lstGroupType.Name = "lstGroupType"
        Me.lstGroupType.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lstGroupType.Size = New System.Drawing.Size(220, 388)
        Me.lstGroupType.TabIndex = 83
        '
        'lstGroup
        '
        Me.lstGroup.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstGroup.BackColor = System.Drawing.Color.FromArgb(CType(CType(182, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lstGroup.CaptionLabal = "گروهها"
        Me.lstGroup.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstGroup.Location = New System.Drawing.Point(3, 7)
        Me.lstGroup.Name = "lstGroup"
        Me.lstGroup.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lstGroup.Size = New System.Drawing.Size(220, 427)
        Me.lstGroup.TabIndex = 83
        '
        'lstUser
        '
        Me.lstUser.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstUser.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.lstUser.CaptionLabal = " کاربران "
        Me.lstUser.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstUser.Location = New System.Drawing.Point(5, 5)
        Me.lstUser.Name = "lstUser"
        Me.lstUser.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lstUser.Size = New System.Drawing.Size(436, 430)
        Me.lstUser.TabIndex = 4
        '
        'btnSelectAndClose
        '
        Me.btnSelectAndClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSelectAndClose.Location = New System.Drawing.Point(116, 406)
        Me.btnSelectAndClose.Name = "btnSelectAndClose"
        Me.btnSelectAndClose.Size = New System.Drawing.Size(104, 30)
        Me.btnSelectAndClose.TabIndex = 84
        Me.btnSelectAndClose.Text = "انتخاب و بستن فرم"
        Me.btnSelectAndClose.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Location = New System.Drawing.Point(5, 406)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(104, 30)
        Me.btnClose.TabIndex = 84
        Me.btnClose.Text = "بستن فرم"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'frmUserGroupSelective
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(904, 441)
        Me.Controls.Add(Me.spltMain)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "frmUserGroupSelective"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "فرم ليست انتخابي کاربران ، گروهها و انواع گروه"
        Me.spltMain.Panel1.ResumeLayout(False)
        Me.spltMain.Panel2.ResumeLayout(False)
        CType(Me.spltMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spltMain.ResumeLayout(False)
        Me.spltGrpUser.Panel1.ResumeLayout(False)
        Me.spltGrpUser.Panel2.ResumeLayout(False)
        CType(Me.spltGrpUser, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spltGrpUser.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents spltMain As System.Windows.Forms.SplitContainer
    Friend WithEvents spltGrpUser As System.Windows.Forms.SplitContainer
    Friend WithEvents lstGroupType As RenteFen.UCListChecked
    Friend WithEvents lstGroup As RenteFen.UCListChecked
    Friend WithEvents lstUser As RenteFen.UCListChecked
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnSelectAndClose As System.Windows.Forms.Button
End Class
