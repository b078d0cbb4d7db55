<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCTime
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
        Me.txtHoure = New System.Windows.Forms.TextBox()
        Me.txtMinute = New System.Windows.Forms.TextBox()
        Me.lbl = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'txtHoure
        '
        Me.txtHoure.Location = New System.Drawing.Point(3, 3)
        Me.txtHoure.Name = "txtHoure"
        Me.txtHoure.Size = New System.Drawing.Size(30, 20)
        Me.txtHoure.TabIndex = 0
        Me.txtHoure.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMinute
        '
        Me.txtMinute.Location = New System.Drawing.Point(46, 3)
        Me.txtMinute.Name = "txtMinute"
        Me.txtMinute.Size = New System.Drawing.Size(30, 20)
        Me.txtMinute.TabIndex = 1
        Me.txtMinute.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl
        '
        Me.lbl.AutoSize = True
        Me.lbl.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lbl.Location = New System.Drawing.Point(34, 2)
        Me.lbl.Name = "lbl"
        Me.lbl.Size = New System.Drawing.Size(13, 17)
        Me.lbl.TabIndex = 2
        Me.lbl.Text = ":"
        Me.lbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'UCTime
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.txtMinute)
        Me.Controls.Add(Me.txtHoure)
        Me.Controls.Add(Me.lbl)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Name = "UCTime"
        Me.Size = New System.Drawing.Size(80, 25)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtHoure As System.Windows.Forms.TextBox
    Friend WithEvents txtMinute As System.Windows.Forms.TextBox
    Friend WithEvents lbl As System.Windows.Forms.Label

End Class
