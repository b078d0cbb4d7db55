<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNORVEVIAUserPlanFilter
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
        Me.ucFltrUserPln = New RenteFen.UCFilterPlanUser()
        Me.btnFilterClose = New System.Windows.Forms.Button()
        Me.btnFilter = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'ucFltrUserPln
        '
        Me.ucFltrUserPln.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ucFltrUserPln.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ucFltrUserPln.callerName = ""
        Me.ucFltrUserPln.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.ucFltrUserPln.Location = New System.Drawing.Point(109, 8)
        Me.ucFltrUserPln.Name = "ucFltrUserPln"
        Me.ucFltrUserPln.planID = "0"
        Me.ucFltrUserPln.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ucFltrUserPln.Size = New System.Drawing.Size(810, 64)
        Me.ucFltrUserPln.TabIndex = 7
        Me.ucFltrUserPln.userId = "0"
        '
        'btnFilterClose
        '
        Me.btnFilterClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnFilterClose.Location = New System.Drawing.Point(0, 42)
        Me.btnFilterClose.Name = "btnFilterClose"
        Me.btnFilterClose.Size = New System.Drawing.Size(102, 31)
        Me.btnFilterClose.TabIndex = 8
        Me.btnFilterClose.Text = "بستن فيلتر"
        Me.btnFilterClose.UseVisualStyleBackColor = True
        '
        'btnFilter
        '
        Me.btnFilter.Location = New System.Drawing.Point(0, 5)
        Me.btnFilter.Name = "btnFilter"
        Me.btnFilter.Size = New System.Drawing.Size(102, 32)
        Me.btnFilter.TabIndex = 8
        Me.btnFilter.Text = "فيلتر"
        Me.btnFilter.UseVisualStyleBackColor = True
        '
        'frmNORVEVIAUserPlanFilter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnFilterClose
        Me.ClientSize = New System.Drawing.Size(925, 76)
        Me.Controls.Add(Me.btnFilterClose)
        Me.Controls.Add(Me.ucFltrUserPln)
        Me.Controls.Add(Me.btnFilter)
        Me.Name = "frmNORVEVIAUserPlanFilter"
        Me.Text = "فرم فيلتر کاربران - پلان موضوعي"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ucFltrUserPln As RenteFen.UCFilterPlanUser
    Friend WithEvents btnFilterClose As System.Windows.Forms.Button
    Friend WithEvents btnFilter As System.Windows.Forms.Button
End Class
