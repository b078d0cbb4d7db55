''' <summary>
''' Picks baskets (lwfav) of a plan: those in v_selected (",id,id,") start checked; btnOK raises
''' Action with the checked ids in the same form and v_action as request.
''' </summary>
Public Class frmFavSelect
    Public Event Action(ByRef a_sender As Object, ByVal a_request As String)
    Public v_selected As String = ","
    Public v_lwplanid As Long = 0
    Public v_action As String = "selected"
    Private v_dt As DataTable

    Private Sub frmFavSelect_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        g_UserCurr.setTrustyFormCTLs(Me, Me.Name)
        g_UserCurr.setTrustyFormMenues(Me, Me.Name)
        v_dt = frmFav.getFavDT(v_lwplanid)
        For Each l_row As DataRow In v_dt.Rows
            lstFav.Items.Add(l_row("caption").ToString, sd(v_selected).Contains("," & l_row("id").ToString.Trim & ","))
        Next
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Dim l_ids As String = ","
        For Each l_i As Integer In lstFav.CheckedIndices
            l_ids &= v_dt.Rows(l_i)("id").ToString.Trim & ","
        Next
        RaiseEvent Action(l_ids, v_action)
        Close()
    End Sub
End Class
