''' <summary>
''' Lists the records of NORVEVIAMajlesEstelam in a read-only grid and opens frmNORVEVIAMainEstelam
''' as a sibling MDI child, either to add a record or to edit the selected one. init loads the grid
''' and must run before Edit or Delete can act, because both exit while the grid has no data source.
''' Delete asks for confirmation, removes the selected row by id and then calls init again.
''' </summary>
Public Class frmNORVEVIAEstelamList

    Private Sub BtnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        Dim newfrm As New frmNORVEVIAMainEstelam
        newfrm.MdiParent = Me.MdiParent
        newfrm.Show()

        ' The flag is set only after Show returns, so code that runs during Show still sees its
        ' earlier value.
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
        ' DoEvents handles pending window messages so the grid can repaint before init returns.
        Application.DoEvents()
    End Sub

    Private Sub BtnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        If dgv1.DataSource Is Nothing OrElse dgv1.CurrentCell Is Nothing OrElse dgv1.CurrentCell.RowIndex < 0 Then Exit Sub
        Dim frm As New frmNORVEVIAMainEstelam
        frm.MdiParent = Me.MdiParent
        frm.Show()
        ' The row index goes through DefaultView, which matches the grid's displayed order, and
        ' CInt throws if id is not numeric.
        frm.editForm(CInt(CType(dgv1.DataSource, DataTable).DefaultView(dgv1.CurrentCell.RowIndex)("id")))
    End Sub

    Private Sub BtnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDel.Click
        If dgv1.DataSource Is Nothing OrElse dgv1.CurrentCell Is Nothing OrElse dgv1.CurrentCell.RowIndex < 0 Then Exit Sub
        Dim id As String = CType(dgv1.DataSource, DataTable).DefaultView(dgv1.CurrentCell.RowIndex)("id").ToString
        If MsgBox("آيا از حذف استعلام مطمئن هستيد؟", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "حذف") <> MsgBoxResult.Yes Then Exit Sub
        SQLExecCMD("delete from NORVEVIAMajlesEstelam where id=" & id, Me.Name & ".del.id." & id)
        init()
    End Sub

End Class
