<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
  Partial Class frmNORVEVIAApprovedRelatedCandidate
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
        Me.uc1 = New RenteFen.UCApprovedRelationCandidate()
        Me.SuspendLayout()
        '
        'uc1
        '
        Me.uc1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.uc1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uc1.Location = New System.Drawing.Point(0, 0)
        Me.uc1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.uc1.Name = "uc1"
        Me.uc1.Size = New System.Drawing.Size(1116, 465)
        Me.uc1.TabIndex = 0
        '
        'frmNORVEVIAApprovedRelatedCandidate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1116, 465)
        Me.Controls.Add(Me.uc1)
        Me.Name = "frmNORVEVIAApprovedRelatedCandidate"
        Me.Text = "ليست مصوبات مرتبط احتمالي پيشنهادي"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents uc1 As RenteFen.UCApprovedRelationCandidate
End Class
