' Binds a DataTable to dgv1 with edits allowed but new and deleted rows blocked, then shows the
' visible row count in the caption.
Partial Public Class frmApprovedExport
    Inherits System.Windows.Forms.Form

#Region "دکلره "
#End Region

#Region "گرید ها "

    Private Sub setGridDT(ByRef a_dt As DataTable)

        a_dt.DefaultView.AllowNew = False
        a_dt.DefaultView.AllowEdit = True
        a_dt.DefaultView.AllowDelete = False

        dgv1.AutoGenerateColumns = False
        dgv1.DataSource = a_dt
        dgv1.AutoGenerateColumns = False
        ' The count comes from DefaultView, so rows hidden by its filter are excluded.
        Me.Text = v_capForm + " (  تعداد نمایش داده شده : " + a_dt.DefaultView.Count.ToString.Trim + " ) "
        Application.DoEvents()

    End Sub

#End Region
End Class
