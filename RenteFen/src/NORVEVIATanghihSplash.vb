' Splash form whose load handler puts the fixed title held in v_applicationTitle into
' ApplicationTitle and writes "Version " plus getVersion() into Version; the paint and timer
' handlers take no action.
Public NotInheritable Partial Class NORVEVIATanghihSplash
    Dim v_applicationTitle As String = "سامانه تدوين و تنقيح قوانين و مقررات کشور "

    Private Sub NORVEVIATanghihSplash_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ApplicationTitle.Text = v_applicationTitle
        Version.Text = "Version " & getVersion()
    End Sub

    Private Sub MainLayoutPanel_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles MainLayoutPanel.Paint

    End Sub

    Private Sub v_timer_Tick(sender As System.Object, e As System.EventArgs) Handles v_timer.Tick

    End Sub
End Class
