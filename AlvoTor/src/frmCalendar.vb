''' <summary>
''' Borderless pop-up that Calendar shows with ShowDialog. Picking a day closes it with OK, Escape
''' closes it with Cancel.
''' </summary>
Public Class frmCalendar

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
