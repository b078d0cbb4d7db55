<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCalendar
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
        Me.SolarCalendarCtl1 = New AlvoTor.SolarCalendarCtl()
        Me.SuspendLayout()
        '
        'SolarCalendarCtl1
        '
        Me.SolarCalendarCtl1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SolarCalendarCtl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SolarCalendarCtl1.Name = "SolarCalendarCtl1"
        '
        'frmCalendar
        '
        Me.ClientSize = New System.Drawing.Size(200, 159)
        Me.Controls.Add(Me.SolarCalendarCtl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmCalendar"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SolarCalendarCtl1 As AlvoTor.SolarCalendarCtl
End Class
