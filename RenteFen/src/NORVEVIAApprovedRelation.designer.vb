<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NORVEVIAApprovedRelation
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
        Me.btnStartProcessing = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'btnStartProcessing
        '
        Me.btnStartProcessing.Location = New System.Drawing.Point(770, 22)
        Me.btnStartProcessing.Name = "btnStartProcessing"
        Me.btnStartProcessing.Size = New System.Drawing.Size(99, 30)
        Me.btnStartProcessing.TabIndex = 0
        Me.btnStartProcessing.Text = "پردازش ارتباطات"
        Me.btnStartProcessing.UseVisualStyleBackColor = True
        '
        'NORVEVIAApprovedRelation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(901, 631)
        Me.Controls.Add(Me.btnStartProcessing)
        Me.Name = "NORVEVIAApprovedRelation"
        Me.Text = "فرم مديريت ارتباطات مصوبات"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnStartProcessing As System.Windows.Forms.Button
End Class
