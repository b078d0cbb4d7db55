Partial Module mdlDB

    ''' <summary>
    ''' Rows of the repealing/repealed report: one &lt;tr&gt; per row of a_dt.DefaultView, in the column
    ''' order of its header (r,c,p,st,c1,p1,st1); r is the row number, a missing column gives an empty cell.
    ''' </summary>
    Public Function getHTMLTable_TNGNasekhMansookh(ByVal a_dt As DataTable) As Text.StringBuilder
        Dim l_html As New Text.StringBuilder("")
        Dim l_cols() As String = {"c", "p", "st", "c1", "p1", "st1"}
        Dim l_r As Integer = 0
        For Each l_row As DataRowView In a_dt.DefaultView
            l_r += 1
            l_html.Append("<tr><td>" & l_r.ToString & "</td>")
            For Each l_col As String In l_cols
                Dim l_td As String = ""
                If a_dt.Columns.Contains(l_col) Then l_td = MReplace(sd(l_row(l_col)).ToString.Trim, vbCrLf, "<br/>")
                l_html.Append("<td>" & l_td & "</td>")
            Next
            l_html.Append("</tr>")
        Next
        Return l_html
    End Function

End Module
