''' <summary>
''' Times three remote endpoints and switches g_dbRmt.gv_URL to the fastest one. The endpoints are
''' built from getURLs() entries 0, 6 and 7, with the app name replaced by a per-endpoint name. The
''' matching radio button is checked, and each delay is shown.
''' </summary>
Public Class UCConnectionLine
    Public Sub init()
        ' gv_RemoteAppName must be set first, because it is the text MReplace swaps in each URL.
        g_dbRmt.gv_RemoteAppName = "MMTanghihRplSMajles"
        Dim delay6 As Double = g_dbRmt.getSpeedDelay(MReplace(g_dbRmt.getURLs()(0), g_dbRmt.gv_RemoteAppName, "MMTanghihRplSMajlesNez6101"))
        Dim delay1 As Double = g_dbRmt.getSpeedDelay(MReplace(g_dbRmt.getURLs()(6), g_dbRmt.gv_RemoteAppName, "MMTanghihRplSMajlesNez1101"))
        Dim delay8 As Double = g_dbRmt.getSpeedDelay(MReplace(g_dbRmt.getURLs()(7), g_dbRmt.gv_RemoteAppName, "MMTanghihRplSMajlesNez8101"))
        rdoGreen_Advar6.Checked = False
        rdoRed_Srv1.Checked = False
        rdoYellow_Office8.Checked = False
        ' On a tie, the earlier branch wins, in the order 6, 1, 8.
        If delay6 <= delay1 AndAlso delay6 <= delay8 Then
            rdoGreen_Advar6.Checked = True
            g_dbRmt.gv_URL = g_dbRmt.getURLs()(0)
        ElseIf delay1 <= delay6 AndAlso delay1 <= delay8 Then
            rdoRed_Srv1.Checked = True
            g_dbRmt.gv_URL = g_dbRmt.getURLs()(6)
        ElseIf delay8 <= delay6 AndAlso delay8 <= delay1 Then
            rdoYellow_Office8.Checked = True
            g_dbRmt.gv_URL = g_dbRmt.getURLs()(7)
        End If
        lbl6.Text = "Delay " & MMFormat(CSng(delay6), 4).Trim() & " s"
        lbl1.Text = "Delay " & MMFormat(CSng(delay1), 4).Trim() & " s"
        lbl8.Text = "Delay " & MMFormat(CSng(delay8), 4).Trim() & " s"
    End Sub
End Class
