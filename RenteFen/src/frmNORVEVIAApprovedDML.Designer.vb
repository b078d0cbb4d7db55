<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNORVEVIAApprovedDML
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
        Me.ucAppHeader = New RenteFen.UCApprovedInfo()
        Me.UcaipApprovedManagement1 = New RenteFen.UCAIPApprovedManagement()
        Me.SuspendLayout()
        '
        'ucAppHeader
        '
        Me.ucAppHeader.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ucAppHeader.BackColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ucAppHeader.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.ucAppHeader.Location = New System.Drawing.Point(3, 4)
        Me.ucAppHeader.Name = "ucAppHeader"
        Me.ucAppHeader.Size = New System.Drawing.Size(1365, 214)
        Me.ucAppHeader.TabIndex = 0
        '
        'UcaipApprovedManagement1
        '
        Me.UcaipApprovedManagement1.Location = New System.Drawing.Point(4, 222)
        Me.UcaipApprovedManagement1.Name = "UcaipApprovedManagement1"
        Me.UcaipApprovedManagement1.Size = New System.Drawing.Size(1397, 428)
        Me.UcaipApprovedManagement1.TabIndex = 1
        '
        'frmNORVEVIAApprovedDML
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(155, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1372, 657)
        Me.Controls.Add(Me.UcaipApprovedManagement1)
        Me.Controls.Add(Me.ucAppHeader)
        Me.Name = "frmNORVEVIAApprovedDML"
        Me.Text = "فرم مديريت ورود اطلاعات مصوبه"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ucAppHeader As RenteFen.UCApprovedInfo
    Friend WithEvents UcaipApprovedManagement1 As RenteFen.UCAIPApprovedManagement
End Class
