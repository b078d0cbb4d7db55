Public Class frmNORVEVIAEstelamList

    Private Sub BtnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        Dim newfrm As New frmNORVEVIAMainEstelam
        newfrm.MdiParent = Me.MdiParent
        newfrm.Show()

        newfrm.vp_ignoreChanged = False

    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Public Sub init()
        ' Descending id puts the newest inquiries first.
        Dim dt As DataTable = getDT("select * from NORVEVIAMajlesEstelam order by id desc", Me.Name & ".init")
        ' The grid binds through DefaultView, so these flags block in-grid edits, new rows and
        ' deletes.
        dt.DefaultView.AllowDelete = False
        dt.DefaultView.AllowEdit = False
        dt.DefaultView.AllowNew = False
        dgv1.DataSource = dt
        Application.DoEvents()
    End Sub

End Class
