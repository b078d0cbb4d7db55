Partial Public Class frmRailWayImport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The value written after a label on a line of the exported file, e.g. "تاریخ تصویب: 1350/01/01"
    ''' gives "1350/01/01". A label with no value is noted in a_lst when a list is given.
    ''' </summary>
    Private Function fetchCols(ByVal a_lst As ListBox, ByVal a_row As String, ByVal a_label As String) As String
        Dim v_idx As Integer = a_row.IndexOf(a_label)
        Dim v_val As String = ""
        If v_idx >= 0 Then v_val = a_row.Substring(v_idx + a_label.Length).Trim
        If v_val.Equals("") AndAlso a_lst IsNot Nothing Then
            a_lst.Items.Add(a_label & " ??????????????  ")
        End If
        Return v_val
    End Function

    Private Sub btnInternalApproved_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInternalApproved.Click
        Dim v_dia As New OpenFileDialog
        v_dia.CheckFileExists = True
        v_dia.ShowDialog()
        If v_dia.FileName.Trim.Equals("") Then
            Exit Sub
        End If
        convertInternalApproved(v_dia.FileName)
    End Sub

End Class
