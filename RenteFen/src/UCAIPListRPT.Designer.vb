<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCAIPListRPT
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
        Me.components = New System.ComponentModel.Container()
        Me.txtCaption = New System.Windows.Forms.TextBox()
        Me.dgv1 = New System.Windows.Forms.DataGridView()
        Me.cntMenu1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cntMenu1_sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cntMenu1_hasReportCap = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMenu1_sep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cntMenu1_zoomInc = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMenu1_zoomDec = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMenu1_sep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.cntMenu1_DashMNG = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMenu1_sep4 = New System.Windows.Forms.ToolStripSeparator()
        Me.cntMenu1_goUp = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMenu1_goDown = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMenu1_sep5 = New System.Windows.Forms.ToolStripSeparator()
        Me.cntMenu1_refreshReport = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cntMenu1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtCaption
        '
        Me.txtCaption.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCaption.ContextMenuStrip = Me.cntMenu1
        Me.txtCaption.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtCaption.Location = New System.Drawing.Point(0, 0)
        Me.txtCaption.Name = "txtCaption"
        Me.txtCaption.Size = New System.Drawing.Size(713, 20)
        Me.txtCaption.TabIndex = 2
        Me.txtCaption.TabStop = False
        Me.txtCaption.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtCaption.Visible = False
        '
        'dgv1
        '
        Me.dgv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv1.ContextMenuStrip = Me.cntMenu1
        Me.dgv1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgv1.Location = New System.Drawing.Point(0, 20)
        Me.dgv1.Name = "dgv1"
        Me.dgv1.Size = New System.Drawing.Size(713, 525)
        Me.dgv1.TabIndex = 3
        '
        'cntMenu1
        '
        Me.cntMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cntMenu1_sep1, Me.cntMenu1_hasReportCap, Me.cntMenu1_sep2, Me.cntMenu1_zoomInc, Me.cntMenu1_zoomDec, Me.cntMenu1_sep3, Me.cntMenu1_DashMNG, Me.cntMenu1_sep4, Me.cntMenu1_goUp, Me.cntMenu1_goDown, Me.cntMenu1_sep5, Me.cntMenu1_refreshReport})
        Me.cntMenu1.Name = "cntMenu1"
        Me.cntMenu1.Size = New System.Drawing.Size(172, 188)
        '
        'cntMenu1_sep1
        '
        Me.cntMenu1_sep1.Name = "cntMenu1_sep1"
        Me.cntMenu1_sep1.Size = New System.Drawing.Size(168, 6)
        '
        'cntMenu1_hasReportCap
        '
        Me.cntMenu1_hasReportCap.Checked = True
        Me.cntMenu1_hasReportCap.CheckOnClick = True
        Me.cntMenu1_hasReportCap.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cntMenu1_hasReportCap.Name = "cntMenu1_hasReportCap"
        Me.cntMenu1_hasReportCap.Size = New System.Drawing.Size(171, 22)
        Me.cntMenu1_hasReportCap.Text = "نمايش عنوان گزارش"
        '
        'cntMenu1_sep2
        '
        Me.cntMenu1_sep2.Name = "cntMenu1_sep2"
        Me.cntMenu1_sep2.Size = New System.Drawing.Size(168, 6)
        '
        'cntMenu1_zoomInc
        '
        Me.cntMenu1_zoomInc.Name = "cntMenu1_zoomInc"
        Me.cntMenu1_zoomInc.Size = New System.Drawing.Size(171, 22)
        Me.cntMenu1_zoomInc.Text = "بزرگ نمايي"
        '
        'cntMenu1_zoomDec
        '
        Me.cntMenu1_zoomDec.Name = "cntMenu1_zoomDec"
        Me.cntMenu1_zoomDec.Size = New System.Drawing.Size(171, 22)
        Me.cntMenu1_zoomDec.Text = "کوچک نمايي"
        '
        'cntMenu1_sep3
        '
        Me.cntMenu1_sep3.Name = "cntMenu1_sep3"
        Me.cntMenu1_sep3.Size = New System.Drawing.Size(168, 6)
        '
        'cntMenu1_DashMNG
        '
        Me.cntMenu1_DashMNG.Name = "cntMenu1_DashMNG"
        Me.cntMenu1_DashMNG.Size = New System.Drawing.Size(171, 22)
        Me.cntMenu1_DashMNG.Text = "مديريت داشبورد"
        '
        'cntMenu1_sep4
        '
        Me.cntMenu1_sep4.Name = "cntMenu1_sep4"
        Me.cntMenu1_sep4.Size = New System.Drawing.Size(168, 6)
        '
        'cntMenu1_goUp
        '
        Me.cntMenu1_goUp.Name = "cntMenu1_goUp"
        Me.cntMenu1_goUp.Size = New System.Drawing.Size(171, 22)
        Me.cntMenu1_goUp.Text = "بالاتر"
        '
        'cntMenu1_goDown
        '
        Me.cntMenu1_goDown.Name = "cntMenu1_goDown"
        Me.cntMenu1_goDown.Size = New System.Drawing.Size(171, 22)
        Me.cntMenu1_goDown.Text = "پايين تر"
        '
        'cntMenu1_sep5
        '
        Me.cntMenu1_sep5.Name = "cntMenu1_sep5"
        Me.cntMenu1_sep5.Size = New System.Drawing.Size(168, 6)
        '
        'cntMenu1_refreshReport
        '
        Me.cntMenu1_refreshReport.Name = "cntMenu1_refreshReport"
        Me.cntMenu1_refreshReport.Size = New System.Drawing.Size(171, 22)
        Me.cntMenu1_refreshReport.Text = "بروز رساني گزارش"
        '
        'UCAIPListRPT
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ContextMenuStrip = Me.cntMenu1
        Me.Controls.Add(Me.dgv1)
        Me.Controls.Add(Me.txtCaption)
        Me.Name = "UCAIPListRPT"
        Me.Size = New System.Drawing.Size(713, 545)
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cntMenu1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtCaption As System.Windows.Forms.TextBox
    Friend WithEvents dgv1 As System.Windows.Forms.DataGridView
    Friend WithEvents cntMenu1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cntMenu1_sep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cntMenu1_hasReportCap As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMenu1_sep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cntMenu1_zoomInc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMenu1_zoomDec As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMenu1_sep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cntMenu1_DashMNG As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMenu1_sep4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cntMenu1_goUp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMenu1_goDown As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMenu1_sep5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cntMenu1_refreshReport As System.Windows.Forms.ToolStripMenuItem

End Class
