<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNORVEVIADashboardGridRpt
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
        Me.components = New System.ComponentModel.Container()
        Me.cntUI = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cntUI_zonnInc = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntUI_zonnDec = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntUI_ReportCaptionShow = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntUI_sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cntUI_DashMNG = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntUI_RefreshDashboard = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntUI.SuspendLayout()
        Me.SuspendLayout()
        '
        'cntUI
        '
        Me.cntUI.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cntUI_zonnInc, Me.cntUI_zonnDec, Me.cntUI_ReportCaptionShow, Me.cntUI_sep1, Me.cntUI_DashMNG, Me.cntUI_RefreshDashboard})
        Me.cntUI.Name = "cntUI"
        Me.cntUI.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cntUI.Size = New System.Drawing.Size(172, 120)
        '
        'cntUI_zonnInc
        '
        Me.cntUI_zonnInc.Name = "cntUI_zonnInc"
        Me.cntUI_zonnInc.Size = New System.Drawing.Size(171, 22)
        Me.cntUI_zonnInc.Text = "بزرگ نمايي"
        '
        'cntUI_zonnDec
        '
        Me.cntUI_zonnDec.Name = "cntUI_zonnDec"
        Me.cntUI_zonnDec.Size = New System.Drawing.Size(171, 22)
        Me.cntUI_zonnDec.Text = "کوچک نمايي"
        '
        'cntUI_ReportCaptionShow
        '
        Me.cntUI_ReportCaptionShow.Checked = True
        Me.cntUI_ReportCaptionShow.CheckOnClick = True
        Me.cntUI_ReportCaptionShow.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cntUI_ReportCaptionShow.Name = "cntUI_ReportCaptionShow"
        Me.cntUI_ReportCaptionShow.Size = New System.Drawing.Size(171, 22)
        Me.cntUI_ReportCaptionShow.Text = "نمايش عنوان گزارش"
        '
        'cntUI_sep1
        '
        Me.cntUI_sep1.Name = "cntUI_sep1"
        Me.cntUI_sep1.Size = New System.Drawing.Size(168, 6)
        '
        'cntUI_DashMNG
        '
        Me.cntUI_DashMNG.Name = "cntUI_DashMNG"
        Me.cntUI_DashMNG.Size = New System.Drawing.Size(171, 22)
        Me.cntUI_DashMNG.Text = "مديريت داشبورد"
        '
        'cntUI_RefreshDashboard
        '
        Me.cntUI_RefreshDashboard.Name = "cntUI_RefreshDashboard"
        Me.cntUI_RefreshDashboard.Size = New System.Drawing.Size(171, 22)
        Me.cntUI_RefreshDashboard.Text = "بروز رساني گزارش"
        '
        'frmNORVEVIADashboardGridRpt
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(566, 424)
        Me.ContextMenuStrip = Me.cntUI
        Me.Name = "frmNORVEVIADashboardGridRpt"
        Me.Text = "مدیریت گزاراشات تفصيلي"
        Me.cntUI.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cntUI As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cntUI_zonnInc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntUI_zonnDec As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntUI_ReportCaptionShow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntUI_sep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cntUI_DashMNG As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntUI_RefreshDashboard As System.Windows.Forms.ToolStripMenuItem
End Class
