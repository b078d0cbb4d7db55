''' <summary>
''' Word normalisation: each word typed in txtWords (one a line) is listed in dgv1 with its normal
''' form (getPersianAlphabetic) and every other spelling of it (getPersianWordsAllSyntax).
''' </summary>
Public Class frmNormalsazi
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtWords As New TextBox With {.Multiline = True, .Dock = DockStyle.Top, .Height = 120, .ScrollBars = ScrollBars.Vertical}
    Friend WithEvents btnNormal As New Button With {.Text = "نرمال سازي", .Dock = DockStyle.Top}
    Friend WithEvents dgv1 As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}

    Public Sub New()
        Me.Text = "نرمال سازي واژگان"
        Me.RightToLeft = RightToLeft.Yes
        Me.Size = New Size(700, 500)
        Me.StartPosition = FormStartPosition.CenterParent
        Me.Controls.Add(dgv1)
        Me.Controls.Add(btnNormal)
        Me.Controls.Add(txtWords)
    End Sub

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
End Class
