' Builds an HTML fragment listing the related rows for one section id from the shared table
' v_dtRel, shown only when chkIsNasekh is checked.
Imports System.Data.SqlClient

Partial Public Class UCAIPApprovedManagement
    Inherits System.Windows.Forms.UserControl

    Private Function getApprovedSecRelation(ByVal a_lwSecId As String) As String

        Dim v_sb As New System.Text.StringBuilder("")

        If chkIsNasekh.Checked AndAlso Not v_dtRel Is Nothing Then
            ' RowFilter is set on the table's shared DefaultView, so it stays applied after this
            ' returns. The id is concatenated unquoted into the expression.
            v_dtRel.DefaultView.RowFilter = "id=" + a_lwSecId.ToString.Trim
            For Each rwView As DataRowView In v_dtRel.DefaultView
                v_sb.Append(" وضعيت: " + (sd(rwView.Item("ss"))).ToString.Trim + "<br/>")
                v_sb.Append(" شماره: " + rwView.Item("ln").ToString.Trim + "<br/>")
                v_sb.Append(" تاريخ: " & rwView.Item("dt1") & "<br/>")
                v_sb.Append(" عنوان: " & rwView.Item("c") & "<br/>")
                ' The related-item and description lines are added only when their values are
                ' non-empty after sd and trimming.
                If Not (sd(rwView.Item("s"))).ToString.Trim.Equals("") Then
                    v_sb.Append(" ماده مرتبط: " & rwView.Item("s") & "<br/>")
                End If
                If Not (sd(rwView.Item("ds"))).ToString.Trim.Equals("") Then
                    v_sb.Append(" توضيح/سوال: " & rwView.Item("ds"))
                End If

                v_sb.Append("<br/><br/>")

            Next

            ' Each matching row adds at least its separators, so a length above one means rows
            ' were found and get a blue heading.
            If v_sb.Length > 1 Then
                Return "<p  style=""color:BLUE"">مصوبات موخر(مرتبط):<br/>" + v_sb.ToString.Trim + "</p>"
            End If


        End If

        ' Returns an empty string when unchecked, when the table is Nothing, or when no row
        ' matches.
        Return v_sb.ToString

    End Function

End Class
