<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNORVEVIAApprovedInsert
    Inherits RenteFen.frmNORVEVIACommon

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
        Me.ucApprovedProperty1 = New RenteFen.UCApprovedProperty()
        Me.SuspendLayout()
        '
        'ucApprovedProperty1
        '
        Me.ucApprovedProperty1.BackColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.ucApprovedProperty1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.ucApprovedProperty1.Location = New System.Drawing.Point(573, 12)
        Me.ucApprovedProperty1.Name = "ucApprovedProperty1"
        Me.ucApprovedProperty1.Size = New System.Drawing.Size(711, 184)
        Me.ucApprovedProperty1.TabIndex = 0
        '
        'frmNORVEVIAApprovedInsert
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(142, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1296, 593)
        Me.Controls.Add(Me.ucApprovedProperty1)
        Me.Name = "frmNORVEVIAApprovedInsert"
        Me.Text = "فرم مديريت ثبت مصوبه"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ucApprovedProperty1 As RenteFen.UCApprovedProperty
End Class
