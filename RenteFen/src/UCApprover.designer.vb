<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCApprover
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
        Me.ucApproverList = New RenteFen.UCListChecked()
        Me.rdoIs = New System.Windows.Forms.RadioButton()
        Me.rdoIsNOT = New System.Windows.Forms.RadioButton()
        Me.SuspendLayout()
        '
        'ucApproverList
        '
        Me.ucApproverList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ucApproverList.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.ucApproverList.CaptionLabal = "مراجع تصويب"
        Me.ucApproverList.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucApproverList.Location = New System.Drawing.Point(3, 33)
        Me.ucApproverList.Name = "ucApproverList"
        Me.ucApproverList.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ucApproverList.Size = New System.Drawing.Size(454, 436)
        Me.ucApproverList.TabIndex = 75
        '
        'rdoIs
        '
        Me.rdoIs.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rdoIs.AutoSize = True
        Me.rdoIs.BackColor = System.Drawing.Color.White
        Me.rdoIs.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.rdoIs.Location = New System.Drawing.Point(249, 7)
        Me.rdoIs.Name = "rdoIs"
        Me.rdoIs.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.rdoIs.Size = New System.Drawing.Size(205, 18)
        Me.rdoIs.TabIndex = 76
        Me.rdoIs.TabStop = True
        Me.rdoIs.Text = "شامل مراجع تصويب انتخاب شده زير"
        Me.rdoIs.UseVisualStyleBackColor = False
        '
        'rdoIsNOT
        '
        Me.rdoIsNOT.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rdoIsNOT.AutoSize = True
        Me.rdoIsNOT.BackColor = System.Drawing.Color.White
        Me.rdoIsNOT.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.rdoIsNOT.ForeColor = System.Drawing.Color.Red
        Me.rdoIsNOT.Location = New System.Drawing.Point(18, 7)
        Me.rdoIsNOT.Name = "rdoIsNOT"
        Me.rdoIsNOT.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.rdoIsNOT.Size = New System.Drawing.Size(224, 18)
        Me.rdoIsNOT.TabIndex = 76
        Me.rdoIsNOT.TabStop = True
        Me.rdoIsNOT.Text = "به استثناء مراجع تصويب انتخاب شده زير"
        Me.rdoIsNOT.UseVisualStyleBackColor = False
        '
        'UCApprover
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(195, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.Controls.Add(Me.rdoIsNOT)
        Me.Controls.Add(Me.rdoIs)
        Me.Controls.Add(Me.ucApproverList)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Name = "UCApprover"
        Me.Size = New System.Drawing.Size(460, 472)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ucApproverList As RenteFen.UCListChecked
    Friend WithEvents rdoIs As System.Windows.Forms.RadioButton
    Friend WithEvents rdoIsNOT As System.Windows.Forms.RadioButton

End Class
