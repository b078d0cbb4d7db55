' Builds HTML fragments for the approval-management form. Both applyHighlightAll overloads pass
' each keyword caption to wrapOutsideTags with a green span, then apply the custom terms from
' txtMatnHighlight. getApprovedRelation loads approved changes for a law into the shared v_dtRel
' table. getApprovedSecRelation then filters that table by section id to list the changes. Both
' relation methods act only while chkIsNasekh is checked.
Imports System.Text

Partial Public Class frmNORVEVIAApprovedManagement
    Inherits System.Windows.Forms.Form


#Region "Private Variables"


#End Region

    ''' <summary>
    ''' Keyword captions are highlighted first, then the custom terms typed in txtMatnHighlight. A
    ''' blank caption leaves the text unchanged, because wrapOutsideTags returns the input when the word
    ''' is empty.
    ''' </summary>
    Private Function applyHighlightAll(ByVal a_st As String) As String
        Dim dt As DataTable
        dt = NORVEVIATanghihCommon.getKeywordDT(getPlanCurrID().ToString.Trim)
        Dim st As String = a_st
        For Each dr As DataRow In dt.Rows
            st = wrapOutsideTags(st, dr("caption").ToString.Trim, "<span style=""background-color:green;;color:white"">" & dr("caption").ToString.Trim & "</span>")
        Next
        st = mdlDB.applayHighlightAllCustom(st, Me.txtMatnHighlight.Text)
        Return st
    End Function

    ''' <summary>
    ''' Works like the overload above, but takes a caller-supplied keyword table instead of querying
    ''' by the current plan id.
    ''' </summary>
    Private Function applyHighlightAll(ByVal a_st As String, ByVal a_dtKeyword As DataTable) As String
        Dim st As String = a_st

        For Each dr As DataRow In a_dtKeyword.Rows
            st = wrapOutsideTags(st, dr("caption").ToString.Trim, "<span style=""background-color:green;;color:white"">" & dr("caption").ToString.Trim & "</span>")
        Next
        st = mdlDB.applayHighlightAllCustom(st, Me.txtMatnHighlight.Text)
        Return st
    End Function

    Private Sub getApprovedRelation(ByVal a_lwLawId As String, ByVal a_isEffecterList As Boolean)
        If Me.chkIsNasekh.Checked = True Then
            ' When the law id matches v_lwId_relation, the existing v_dtRel is kept and no request
            ' is made.
            If v_lwId_relation.Trim.Equals(a_lwLawId.Trim) Then
                'do nothing
            Else
                'request get dt Approved Rel
                v_dtRel = NORVEVIATanghihCommon.getDTApprovedChanges(a_lwLawId, a_isEffecterList, v_callerName & Me.Name & ".getApprovedRelation.")
                v_dtRel.DefaultView.Sort = "id"

            End If

        End If


    End Sub

    Private Function getApprovedSecRelation(ByVal a_lwSecId As String) As String
        Dim approvedDelayCh As New StringBuilder("")
        If Me.chkIsNasekh.Checked = True Then
            If v_dtRel IsNot Nothing Then
                ' The filter stays on the shared DefaultView after returning, and the section id
                ' is concatenated unquoted into the filter expression.
                v_dtRel.DefaultView.RowFilter = "id=" & a_lwSecId.ToString.Trim
                Dim aDelayRowVW As DataRowView
                For Each aDelayRowVW In v_dtRel.DefaultView
                    approvedDelayCh.Append(" وضعيت: " & mdlDB.sd(aDelayRowVW("ss")).ToString.Trim & "<br/>")
                    approvedDelayCh.Append(" شماره: " & aDelayRowVW("ln").ToString.Trim & "<br/>")
                    approvedDelayCh.Append(" تاريخ: " & aDelayRowVW("dt1") & "<br/>")
                    approvedDelayCh.Append(" عنوان: " & aDelayRowVW("c") & "<br/>")
                    ' The related-article and description lines are appended only when their value
                    ' is nonblank after mdlDB.sd.
                    If mdlDB.sd(aDelayRowVW("s")).ToString.Trim.Equals("") = False Then
                        approvedDelayCh.Append(" ماده مرتبط: " & aDelayRowVW("s") & "<br/>")
                    End If
                    If mdlDB.sd(aDelayRowVW("ds")).ToString.Trim.Equals("") = False Then
                        approvedDelayCh.Append(" توضيح/سوال: " & aDelayRowVW("ds"))
                    End If
                    approvedDelayCh.Append("<br/><br/>")
                Next
                ' Each matching row appends at least "<br/><br/>", so any match passes this test
                ' and gets the blue heading. With no rows, the empty string is returned.
                If approvedDelayCh.Length > 1 Then
                    Return "<p  style=""color:BLUE"">مصوبات موخر(مرتبط):<br/>" & approvedDelayCh.ToString.Trim & "</p>"
                End If
            End If
        End If
        Return approvedDelayCh.ToString

    End Function

End Class
