<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCConnectionLine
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
        Me.rdoGreen_Advar6 = New System.Windows.Forms.RadioButton()
        Me.rdoRed_Srv1 = New System.Windows.Forms.RadioButton()
        Me.rdoYellow_Office8 = New System.Windows.Forms.RadioButton()
        Me.lbl6 = New System.Windows.Forms.Label()
        Me.lbl1 = New System.Windows.Forms.Label()
        Me.lbl8 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'rdoGreen_Advar6
        '
        Me.rdoGreen_Advar6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rdoGreen_Advar6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.rdoGreen_Advar6.Location = New System.Drawing.Point(86, 5)
        Me.rdoGreen_Advar6.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.rdoGreen_Advar6.Name = "rdoGreen_Advar6"
        Me.rdoGreen_Advar6.Padding = New System.Windows.Forms.Padding(4)
        Me.rdoGreen_Advar6.Size = New System.Drawing.Size(198, 33)
        Me.rdoGreen_Advar6.TabIndex = 0
        Me.rdoGreen_Advar6.TabStop = True
        Me.rdoGreen_Advar6.Text = "خط ارتباطي سبز (کد 6)"
        Me.rdoGreen_Advar6.UseVisualStyleBackColor = False
        '
        'rdoRed_Srv1
        '
        Me.rdoRed_Srv1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rdoRed_Srv1.BackColor = System.Drawing.Color.Red
        Me.rdoRed_Srv1.ForeColor = System.Drawing.Color.White
        Me.rdoRed_Srv1.Location = New System.Drawing.Point(86, 46)
        Me.rdoRed_Srv1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.rdoRed_Srv1.Name = "rdoRed_Srv1"
        Me.rdoRed_Srv1.Padding = New System.Windows.Forms.Padding(4)
        Me.rdoRed_Srv1.Size = New System.Drawing.Size(198, 33)
        Me.rdoRed_Srv1.TabIndex = 0
        Me.rdoRed_Srv1.TabStop = True
        Me.rdoRed_Srv1.Text = "خط ارتباطي قرمز (کد 1)"
        Me.rdoRed_Srv1.UseVisualStyleBackColor = False
        '
        'rdoYellow_Office8
        '
        Me.rdoYellow_Office8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rdoYellow_Office8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.rdoYellow_Office8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.rdoYellow_Office8.Location = New System.Drawing.Point(86, 87)
        Me.rdoYellow_Office8.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.rdoYellow_Office8.Name = "rdoYellow_Office8"
        Me.rdoYellow_Office8.Padding = New System.Windows.Forms.Padding(4)
        Me.rdoYellow_Office8.Size = New System.Drawing.Size(198, 33)
        Me.rdoYellow_Office8.TabIndex = 0
        Me.rdoYellow_Office8.TabStop = True
        Me.rdoYellow_Office8.Text = "خط ارتباطي زرد (کد 8)"
        Me.rdoYellow_Office8.UseVisualStyleBackColor = False
        '
        'lbl6
        '
        Me.lbl6.AutoSize = True
        Me.lbl6.Location = New System.Drawing.Point(7, 12)
        Me.lbl6.Name = "lbl6"
        Me.lbl6.Size = New System.Drawing.Size(18, 19)
        Me.lbl6.TabIndex = 1
        Me.lbl6.Text = "0"
        '
        'lbl1
        '
        Me.lbl1.AutoSize = True
        Me.lbl1.Location = New System.Drawing.Point(7, 49)
        Me.lbl1.Name = "lbl1"
        Me.lbl1.Size = New System.Drawing.Size(18, 19)
        Me.lbl1.TabIndex = 1
        Me.lbl1.Text = "0"
        '
        'lbl8
        '
        Me.lbl8.AutoSize = True
        Me.lbl8.Location = New System.Drawing.Point(7, 89)
        Me.lbl8.Name = "lbl8"
        Me.lbl8.Size = New System.Drawing.Size(18, 19)
        Me.lbl8.TabIndex = 1
        Me.lbl8.Text = "0"
        '
        'UCConnectionLine
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 19.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Controls.Add(Me.lbl8)
        Me.Controls.Add(Me.lbl1)
        Me.Controls.Add(Me.lbl6)
        Me.Controls.Add(Me.rdoYellow_Office8)
        Me.Controls.Add(Me.rdoRed_Srv1)
        Me.Controls.Add(Me.rdoGreen_Advar6)
        Me.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "UCConnectionLine"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Size = New System.Drawing.Size(291, 127)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rdoGreen_Advar6 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoRed_Srv1 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoYellow_Office8 As System.Windows.Forms.RadioButton
    Friend WithEvents lbl6 As System.Windows.Forms.Label
    Friend WithEvents lbl1 As System.Windows.Forms.Label
    Friend WithEvents lbl8 As System.Windows.Forms.Label

End Class
