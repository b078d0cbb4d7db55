<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCTreeChecked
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
        Me.chkIsAllSelection = New System.Windows.Forms.CheckBox()
        Me.lbl1 = New System.Windows.Forms.Label()
        Me.chkTv = New System.Windows.Forms.TreeView()
        Me.SuspendLayout()
        '
        'chkIsAllSelection
        '
        Me.chkIsAllSelection.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsAllSelection.AutoSize = True
        Me.chkIsAllSelection.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsAllSelection.ForeColor = System.Drawing.Color.Blue
        Me.chkIsAllSelection.Location = New System.Drawing.Point(616, 2)
        Me.chkIsAllSelection.Name = "chkIsAllSelection"
        Me.chkIsAllSelection.Size = New System.Drawing.Size(55, 20)
        Me.chkIsAllSelection.TabIndex = 5
        Me.chkIsAllSelection.Text = "همه"
        Me.chkIsAllSelection.UseVisualStyleBackColor = True
        '
        'lbl1
        '
        Me.lbl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl1.BackColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lbl1.Location = New System.Drawing.Point(7, 5)
        Me.lbl1.Name = "lbl1"
        Me.lbl1.Size = New System.Drawing.Size(613, 18)
        Me.lbl1.TabIndex = 3
        Me.lbl1.Text = "کدهای موضوعی"
        Me.lbl1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkTv
        '
        Me.chkTv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkTv.CheckBoxes = True
        Me.chkTv.Location = New System.Drawing.Point(1, 26)
        Me.chkTv.Name = "chkTv"
        Me.chkTv.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkTv.RightToLeftLayout = True
        Me.chkTv.Size = New System.Drawing.Size(674, 136)
        Me.chkTv.TabIndex = 6
        '
        'UCTreeChecked
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.chkTv)
        Me.Controls.Add(Me.chkIsAllSelection)
        Me.Controls.Add(Me.lbl1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Name = "UCTreeChecked"
        Me.Size = New System.Drawing.Size(678, 166)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkIsAllSelection As System.Windows.Forms.CheckBox
    Friend WithEvents lbl1 As System.Windows.Forms.Label
    Friend WithEvents chkTv As System.Windows.Forms.TreeView

End Class
