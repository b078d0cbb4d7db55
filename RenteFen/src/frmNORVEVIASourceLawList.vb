''' <summary>
''' Comparative list of the laws from the different sources: the laws of the system (lwlaw) and
''' those taken from the railway source (approvedrailway), side by side, each with its sno.
''' </summary>
Public Class frmNORVEVIASourceLawList
    Public Sub showLists()
        WaitCursor(Me)
        Try
            dgvLaw.DataSource = getDT("select l.sno,l.caption,l.APPROVEDATELast APPROVEDATE,l.approverdesc apcaption from lwlaw l order by l.sno", Name & ".showLists.lwlaw")
            dgvRail.DataSource = getSQLiteNahadDT("select sno,title,approvaldate,approvercaprail from approvedrailway order by sno", Nothing, Name & ".showLists.approvedrailway")
        Catch ex As Exception
            showErrorMSG(ex, "خطا در دريافت فهرست مصوبات")
        End Try
        DefCursor(Me)
    End Sub

    Private Sub dgvLaw_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvLaw.CellDoubleClick
        Dim l_dt As DataTable = dgvLaw.DataSource
        Dim l_dtRail As DataTable = dgvRail.DataSource
        If e.RowIndex < 0 OrElse l_dt Is Nothing OrElse l_dtRail Is Nothing Then Exit Sub
        l_dtRail.DefaultView.RowFilter = "sno=" & Val(sd(l_dt.DefaultView(e.RowIndex)("sno")).ToString)
    End Sub

    Private Sub frmNORVEVIASourceLawList_Load(sender As Object, e As EventArgs) Handles Me.Load
        g_UserCurr.setTrustyFormCTLs(Me, Me.Name)
        g_UserCurr.setTrustyFormMenues(Me, Me.Name)
    End Sub
End Class
