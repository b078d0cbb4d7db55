<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNORVEVIASourceLawList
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
        Me.dgvLaw = New System.Windows.Forms.DataGridView()
        Me.dgvRail = New System.Windows.Forms.DataGridView()
        Me.splMain = New System.Windows.Forms.SplitContainer()
        CType(Me.dgvLaw, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvRail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.splMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splMain.Panel1.SuspendLayout()
        Me.splMain.Panel2.SuspendLayout()
        Me.splMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgvLaw
        '
        Me.dgvLaw.AllowUserToAddRows = False
        Me.dgvLaw.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvLaw.Location = New System.Drawing.Point(0, 0)
        Me.dgvLaw.Name = "dgvLaw"
        Me.dgvLaw.ReadOnly = True
        Me.dgvLaw.Size = New System.Drawing.Size(97, 273)
        Me.dgvLaw.TabIndex = 0
        '
        'dgvRail
        '
        Me.dgvRail.AllowUserToAddRows = False
        Me.dgvRail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvRail.Location = New System.Drawing.Point(0, 0)
        Me.dgvRail.Name = "dgvRail"
        Me.dgvRail.ReadOnly = True
        Me.dgvRail.Size = New System.Drawing.Size(191, 273)
        Me.dgvRail.TabIndex = 0
        '
        'splMain
        '
        Me.splMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splMain.Location = New System.Drawing.Point(0, 0)
        Me.splMain.Name = "splMain"
        '
        'splMain.Panel1
        '
        Me.splMain.Panel1.Controls.Add(Me.dgvLaw)
        '
        'splMain.Panel2
        '
        Me.splMain.Panel2.Controls.Add(Me.dgvRail)
        Me.splMain.TabIndex = 0
        '
        'frmNORVEVIASourceLawList
        '
        Me.ClientSize = New System.Drawing.Size(292, 273)
        Me.Controls.Add(Me.splMain)
        Me.Name = "frmNORVEVIASourceLawList"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Text = "فهرست مقايسه اي مصوبات منابع مختلف"
        CType(Me.dgvLaw, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvRail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splMain.Panel1.ResumeLayout(False)
        Me.splMain.Panel2.ResumeLayout(False)
        CType(Me.splMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splMain.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvLaw As System.Windows.Forms.DataGridView
    Friend WithEvents dgvRail As System.Windows.Forms.DataGridView
    Friend WithEvents splMain As System.Windows.Forms.SplitContainer
End Class
