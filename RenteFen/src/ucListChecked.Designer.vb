<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCListChecked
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
        Me.lbl1 = New System.Windows.Forms.Label()
        Me.chkLst = New System.Windows.Forms.CheckedListBox()
        Me.chkIsAllSelection = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'lbl1
        '
        Me.lbl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl1.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lbl1.Location = New System.Drawing.Point(5, 4)
        Me.lbl1.Name = "lbl1"
        Me.lbl1.Size = New System.Drawing.Size(613, 18)
        Me.lbl1.TabIndex = 0
        Me.lbl1.Text = "وضعیت ها"
        Me.lbl1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkLst
        '
        Me.chkLst.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkLst.FormattingEnabled = True
        Me.chkLst.Location = New System.Drawing.Point(3, 23)
        Me.chkLst.Name = "chkLst"
        Me.chkLst.Size = New System.Drawing.Size(668, 140)
        Me.chkLst.TabIndex = 1
        '
        'chkIsAllSelection
        '
        Me.chkIsAllSelection.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsAllSelection.AutoSize = True
        Me.chkIsAllSelection.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsAllSelection.ForeColor = System.Drawing.Color.Blue
        Me.chkIsAllSelection.Location = New System.Drawing.Point(614, 1)
        Me.chkIsAllSelection.Name = "chkIsAllSelection"
        Me.chkIsAllSelection.Size = New System.Drawing.Size(55, 20)
        Me.chkIsAllSelection.TabIndex = 2
        Me.chkIsAllSelection.Text = "همه"
        Me.chkIsAllSelection.UseVisualStyleBackColor = True
        '
        'UCListChecked
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Controls.Add(Me.chkIsAllSelection)
        Me.Controls.Add(Me.chkLst)
        Me.Controls.Add(Me.lbl1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "UCListChecked"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Size = New System.Drawing.Size(678, 166)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl1 As System.Windows.Forms.Label
    Friend WithEvents chkLst As System.Windows.Forms.CheckedListBox
    Friend WithEvents chkIsAllSelection As System.Windows.Forms.CheckBox

End Class
