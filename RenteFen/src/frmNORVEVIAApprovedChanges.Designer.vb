<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNORVEVIAApprovedChanges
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
        Me.components = New System.ComponentModel.Container()
        Me.uc1 = New RenteFen.UCApprovedRelationList()
        Me.cntMnuNaskh = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cntMnuNaskh_addNaskhCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMnuNaskh_SecNaskh = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMnuNaskh_lawNaskh = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMnuNaskh.SuspendLayout()
        Me.SuspendLayout()
        '
        'uc1
        '
        Me.uc1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.uc1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.uc1.Location = New System.Drawing.Point(0, 0)
        Me.uc1.Name = "uc1"
        Me.uc1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.uc1.Size = New System.Drawing.Size(870, 503)
        Me.uc1.TabIndex = 0
        '
        'cntMnuNaskh
        '
        Me.cntMnuNaskh.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cntMnuNaskh_addNaskhCopy, Me.cntMnuNaskh_SecNaskh, Me.cntMnuNaskh_lawNaskh})
        Me.cntMnuNaskh.Name = "cntMnuNaskh"
        Me.cntMnuNaskh.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cntMnuNaskh.Size = New System.Drawing.Size(329, 92)
        '
        'cntMnuNaskh_addNaskhCopy
        '
        Me.cntMnuNaskh_addNaskhCopy.Name = "cntMnuNaskh_addNaskhCopy"
        Me.cntMnuNaskh_addNaskhCopy.Size = New System.Drawing.Size(328, 22)
        Me.cntMnuNaskh_addNaskhCopy.Text = "مديريت نسخ - ثبت عمليات تنقيحي متناظر حکم متاثر"
        '
        'cntMnuNaskh_SecNaskh
        '
        Me.cntMnuNaskh_SecNaskh.Name = "cntMnuNaskh_SecNaskh"
        Me.cntMnuNaskh_SecNaskh.Size = New System.Drawing.Size(328, 22)
        Me.cntMnuNaskh_SecNaskh.Text = "مديريت نسخ - حکم مقدم(اثر پذير)"
        '
        'cntMnuNaskh_lawNaskh
        '
        Me.cntMnuNaskh_lawNaskh.Name = "cntMnuNaskh_lawNaskh"
        Me.cntMnuNaskh_lawNaskh.Size = New System.Drawing.Size(328, 22)
        Me.cntMnuNaskh_lawNaskh.Text = "مديريت نسخ - مصوبه مقدم(اثر پذير)"
        '
        'frmNORVEVIAApprovedChanges
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(870, 503)
        Me.Controls.Add(Me.uc1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Name = "frmNORVEVIAApprovedChanges"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "فرم تغييرات مصوبه"
        Me.cntMnuNaskh.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents uc1 As RenteFen.UCApprovedRelationList
    Friend WithEvents cntMnuNaskh As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cntMnuNaskh_addNaskhCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMnuNaskh_SecNaskh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMnuNaskh_lawNaskh As System.Windows.Forms.ToolStripMenuItem
End Class
