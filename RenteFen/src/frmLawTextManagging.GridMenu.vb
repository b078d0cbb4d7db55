Partial Public Class frmLawTextManagging

    ''' <summary>The tanghih (revision) view of the law in the current row.</summary>
    Private Sub cmnu1_Tanghih_Click(sender As Object, e As EventArgs) Handles cmnu1_Tanghih.Click
        ' Exits when there is no current cell, the current cell is not on a data row, or nothing
        ' is bound. The next line casts DataSource to a DataTable.
        If dgv.CurrentCell Is Nothing OrElse dgv.CurrentCell.RowIndex < 0 OrElse dgv.DataSource Is Nothing Then Exit Sub
        ' The grid row index is read through the table's DefaultView, not its Rows, so it points
        ' at the right record after the view is sorted or filtered, as long as the grid shows that
        ' view.
        Dim l_row As DataRowView = CType(dgv.DataSource, DataTable).DefaultView(dgv.CurrentCell.RowIndex)
        Dim l_frm As New frmTanghih With {.v_lawId = l_row("id"), .v_lawCap = sd(l_row("c")).ToString.Trim, .v_callerName = Me.Name & ".Tanghih.", .MdiParent = MdiParent}
        l_frm.Show()
        ' showTng runs only after Show, so the window is already on screen when it fills.
        l_frm.showTng()
    End Sub

    ''' <summary>Puts the laws of the selected rows in a basket.</summary>
    Private Sub cmnu1_fav_Click(sender As Object, e As EventArgs) Handles cmnu1_fav.Click
        Dim l_dt As DataTable = dgv.DataSource
        If l_dt Is Nothing Then Exit Sub
        ' Ids are joined with a comma on both sides. For example, ids 7 and 12 give ",7,12,", so
        ' any single id can be found by searching for ",7,".
        Dim l_ids As String = ","
        For Each l_r As DataGridViewRow In dgv.SelectedRows
            l_ids &= l_dt.DefaultView(l_r.Index)("id").ToString.Trim & ","
        Next
        ' When no whole row is selected, the current cell's row is used instead.
        If l_ids.Equals(",") AndAlso dgv.CurrentCell IsNot Nothing AndAlso dgv.CurrentCell.RowIndex > -1 Then l_ids &= l_dt.DefaultView(dgv.CurrentCell.RowIndex)("id").ToString.Trim & ","
        If l_ids.Equals(",") Then
            MsgBox("هيچ آيتمي براي اضافه به سبد انتخاب نشده است!", MsgBoxStyle.Critical, "عدم انتخاب صحيح!")
            Exit Sub
        End If
        Dim l_frm As New frmFav With {.MdiParent = MdiParent}
        ' The id list travels in txtCaption.Tag. txtDesc1.Tag gets a lone ",", which is an empty
        ' list in the same format.
        l_frm.txtCaption.Tag = l_ids
        l_frm.txtDesc1.Tag = ","
        l_frm.Show()
    End Sub
End Class
