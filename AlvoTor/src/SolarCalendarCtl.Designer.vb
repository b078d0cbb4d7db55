<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SolarCalendarCtl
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
        Me.pnlTitle = New System.Windows.Forms.Panel()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.btnPrev = New System.Windows.Forms.Button()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.grdMonth = New AlvoTor.CalendarGrid()
        Me.pnlTitle.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnPrev
        '
        Me.btnPrev.BackColor = System.Drawing.SystemColors.Control
        Me.btnPrev.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnPrev.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnPrev.Name = "btnPrev"
        Me.btnPrev.Size = New System.Drawing.Size(22, 24)
        Me.btnPrev.TabStop = False
        Me.btnPrev.Text = ">"
        '
        'btnNext
        '
        Me.btnNext.BackColor = System.Drawing.SystemColors.Control
        Me.btnNext.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnNext.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(22, 24)
        Me.btnNext.TabStop = False
        Me.btnNext.Text = "<"
        '
        'lblTitle
        '
        Me.lblTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlTitle
        '
        Me.pnlTitle.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.pnlTitle.Controls.Add(Me.lblTitle)
        Me.pnlTitle.Controls.Add(Me.btnPrev)
        Me.pnlTitle.Controls.Add(Me.btnNext)
        Me.pnlTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTitle.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.pnlTitle.Name = "pnlTitle"
        Me.pnlTitle.Size = New System.Drawing.Size(200, 24)
        '
        'grdMonth
        '
        Me.grdMonth.AllowSorting = False
        Me.grdMonth.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdMonth.CaptionVisible = False
        Me.grdMonth.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdMonth.Name = "grdMonth"
        Me.grdMonth.ParentRowsVisible = False
        Me.grdMonth.ReadOnly = True
        Me.grdMonth.RowHeadersVisible = False
        '
        'SolarCalendarCtl
        '
        Me.Controls.Add(Me.grdMonth)
        Me.Controls.Add(Me.pnlTitle)
        Me.Name = "SolarCalendarCtl"
        Me.Size = New System.Drawing.Size(200, 159)
        Me.pnlTitle.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlTitle As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents btnPrev As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents grdMonth As AlvoTor.CalendarGrid
End Class
