''' <summary>
''' Borderless pop-up that Calendar shows with ShowDialog. Picking a day closes it with OK, Escape
''' closes it with Cancel.
''' </summary>
Public Class frmCalendar
    Inherits System.Windows.Forms.Form

    Friend WithEvents SolarCalendarCtl1 As SolarCalendarCtl

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.SolarCalendarCtl1 = New SolarCalendarCtl
        Me.SuspendLayout()
        '
        'SolarCalendarCtl1
        '
        Me.SolarCalendarCtl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SolarCalendarCtl1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SolarCalendarCtl1.Name = "SolarCalendarCtl1"
        '
        'frmCalendar
        '
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.ShowInTaskbar = False
        Me.ClientSize = New System.Drawing.Size(200, 159)
        Me.Controls.Add(Me.SolarCalendarCtl1)
        Me.Name = "frmCalendar"
        Me.ResumeLayout(False)
    End Sub

    Private Sub SolarCalendarCtl1_DateSelected(ByVal aSDate As String) Handles SolarCalendarCtl1.DateSelected
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        If keyData = System.Windows.Forms.Keys.Escape Then
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Return True
        End If
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

End Class
