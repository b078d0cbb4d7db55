''' <summary>
''' Word normalisation: each word typed in txtWords (one a line) is listed in dgv1 with its normal
''' form (getPersianAlphabetic) and every other spelling of it (getPersianWordsAllSyntax).
''' </summary>
Public Class frmNormalsazi
    Private Sub btnNormal_Click(sender As Object, e As EventArgs) Handles btnNormal.Click
        Dim l_dt As New DataTable
        l_dt.Columns.Add("واژه")
        l_dt.Columns.Add("واژه نرمال")
        l_dt.Columns.Add("صورت هاي ديگر")
        For Each l_word As String In txtWords.Lines
            If l_word.Trim.Equals("") Then Continue For
            l_dt.Rows.Add(l_word.Trim, getPersianAlphabetic(l_word.Trim), String.Join(" ، ", getPersianWordsAllSyntax(l_word.Trim)))
        Next
        dgv1.DataSource = l_dt
    End Sub

    Private Sub frmNormalsazi_Load(sender As Object, e As EventArgs) Handles Me.Load
        g_UserCurr.setTrustyFormCTLs(Me, Me.Name)
        g_UserCurr.setTrustyFormMenues(Me, Me.Name)
    End Sub
End Class
