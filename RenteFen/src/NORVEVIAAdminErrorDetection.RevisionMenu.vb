Partial Public Class NORVEVIAAdminErrorDetection

    ''' <summary>The tanghih (revision) view of the law in the current row.</summary>
    Private Sub cmnu1_Tanghih_Click(sender As Object, e As EventArgs) Handles cmnu1_Tanghih.Click
        ' Opens a frmTanghih window in the same MDI parent for the law in dgv1's current row and
        ' then calls showTng; it exits when there is no current row or no data source.
        If dgv1.CurrentCell Is Nothing OrElse dgv1.CurrentCell.RowIndex < 0 OrElse dgv1.DataSource Is Nothing Then Exit Sub
        ' DefaultView follows the grid's sorted or filtered order, so the row index picks the row
        ' the user sees.
        Dim l_row As DataRowView = CType(dgv1.DataSource, DataTable).DefaultView(dgv1.CurrentCell.RowIndex)
        Dim l_frm As New frmTanghih With {.v_lawId = l_row("id"), .v_lawCap = sd(l_row("caption")).ToString.Trim, .v_callerName = Me.Name & ".Tanghih.", .MdiParent = MdiParent}
        l_frm.Show()
        l_frm.showTng()
    End Sub
End Class
