' Binds a DataTable to the dgv1 grid as an edit-only view with a fixed column order, then shows in
' the form caption how many rows the view currently holds.
Partial Public Class frmNORVEVIARptAllPhase
    Inherits System.Windows.Forms.Form

    Private Sub setGridDT(ByRef a_dt As DataTable)

        ' These flags are set on the table's DefaultView, which the grid binds to, so users can
        ' edit cells but cannot add or remove rows.
        a_dt.DefaultView.AllowNew = False
        a_dt.DefaultView.AllowEdit = True
        a_dt.DefaultView.AllowDelete = False

        With dgv1
            .AutoGenerateColumns = False
            colCaption.DisplayIndex = 0
            colIsProtocol.DisplayIndex = 1
            colfullpath.DisplayIndex = 2
            colsectiontext.DisplayIndex = 3

            colSecText.DisplayIndex = 4
            colPlansCap.DisplayIndex = 5
            colAPPROVEDATELast.DisplayIndex = 6
            colIsStatus.DisplayIndex = 7
            colId.DisplayIndex = 9

            colLawNo.DisplayIndex = 9

            colsecId.DisplayIndex = 10

            .DataSource = a_dt

            ' Column order is applied again after DataSource is assigned, so these indexes are the
            ' ones that end up in effect.
            .AutoGenerateColumns = False
        colCaption.DisplayIndex = 0
        colIsProtocol.DisplayIndex = 1
        colfullpath.DisplayIndex = 2
        colsectiontext.DisplayIndex = 3

        colSecText.DisplayIndex = 4
        colPlansCap.DisplayIndex = 5
        colAPPROVEDATELast.DisplayIndex = 6
        colIsStatus.DisplayIndex = 7
        colId.DisplayIndex = 8

        colLawNo.DisplayIndex = 9

        colsecId.DisplayIndex = 10

        End With

        ' DefaultView.Count counts only rows passing the view's filter, e.g. 12 visible rows give
        ' "caption (  … : 12 ) ".
        Me.Text = v_capForm + " (  تعداد نمایش داده شده : " + a_dt.DefaultView.Count.ToString().Trim + " ) "
        ' Processes pending window messages so the new caption and grid repaint immediately.
        Application.DoEvents()

    End Sub
End Class
