''' <summary>
''' Dialog that hosts a UCApprover and reports its outcome through the Action event. showME
''' initializes the control and opens the form modally. Select raises Action with the where clause,
''' the comma-joined selection, the "c" column joined by line breaks, "select" and the exclusion
''' flag. Close raises Action with empty values and "cancel". Both handlers then close the form.
''' </summary>
Public Class frmFilter_Approver
    Public Event Action(ByRef a_sender As Object, a_valueRet As String, a_valueOther As String, a_request As String, a_isNOT As Boolean)
    Public vp_ApproverFilter As String = ""
    Public vp_ApproverFiledName As String = ""


    Private Sub BtnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        RaiseEvent Action("", "", "", "cancel", False)
        Me.Close()
    End Sub


    Public Sub showME(a_isNotApprover As Boolean, ByVal a_approverSelected As String, a_approverFieldName As String)
        UcApprover1.init(a_isNotApprover, a_approverSelected, a_approverFieldName)
        MyBase.ShowDialog()
    End Sub

    Private Sub BtnSelect_Click(sender As Object, e As EventArgs) Handles btnSelect.Click
        RaiseEvent Action(Me.getWhereClause(""), UcApprover1.ucApproverList.getSelected("", False, ","), UcApprover1.ucApproverList.getSelected("c", False, vbCrLf), "select", UcApprover1.rdoIsNOT.Checked)
        Me.Close()
    End Sub


    ''' <summary>
    ''' A non-blank name overrides the field set by showME.
    ''' </summary>
    Public Function getWhereClause(Optional ByVal a_filedName As String = "") As String
        Return UcApprover1.getWhereClause(a_filedName)
    End Function

End Class
