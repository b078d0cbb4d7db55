''' <summary>
''' Builds an IN condition over a chosen field from approvers ticked in ucApproverList, with two
''' radio buttons choosing inclusion or exclusion. init must run first: it stores the field name,
''' sets the radios and fills the list, and getWhereClause later reads the list and radio state.
''' </summary>
Public Class UCApprover

    ''' <summary>
    ''' Field name used in the clause; init sets it and getWhereClause may replace it.
    ''' </summary>
    Private vp_fieldName As String = ""


    Public Sub init(a_isNOTWhereClause As Boolean, ByVal a_approverSelected As String, Optional ByVal a_filedName As String = "F_CMBASETABLEID_LASTSTATUS")
        vp_fieldName = a_filedName

        rdoIs.Checked = Not a_isNOTWhereClause
        rdoIsNOT.Checked = a_isNOTWhereClause
        changeUCListColor()
        ucApproverList.init(NORVEVIATanghihCommon.getDTCMApprover(Me.Name & ".init."), "c", "id", a_approverSelected, True)
    End Sub


    Public Function getWhereClause(Optional ByVal a_filedName As String = "") As String
        ' Fails only when both names are blank; a non-blank argument also replaces the stored name
        ' for later calls.
        If vp_fieldName.Trim.Equals("") And a_filedName.Trim.Equals("") Then
            showMSG("اشکال در نام فيلد مرجع تصويب", "لطفا نام فيلد مرجع تصويب را در برنامه نويسي اصلاح کنيد")
            Return ""
        End If

        If Not a_filedName.Trim.Equals("") Then
            vp_fieldName = a_filedName
        End If


        Dim l_approver As String = ucApproverList.getSelected("", False, ",")
        Dim WhereClause As String = ""

        ' An empty selection returns an empty string, meaning no filter. For example, if the list
        ' returns 3,7 and rdoIsNOT is checked, the result is " NOT F_CMBASETABLEID_LASTSTATUS in
        ' (3,7) ".
        If Not l_approver.Trim.Equals("") Then
            WhereClause = IIf(rdoIsNOT.Checked, " NOT ", " ") & vp_fieldName & " in (" & l_approver & ") "
        End If

        Return WhereClause
    End Function

    ''' <summary>
    ''' Both radios are handled here, so the list color follows whichever one toggles.
    ''' </summary>
    Private Sub RdoIsNOT_CheckedChanged(sender As Object, e As EventArgs) Handles rdoIsNOT.CheckedChanged, rdoIs.CheckedChanged
        changeUCListColor()
    End Sub
    Private Sub changeUCListColor()
        If rdoIsNOT.Checked Then
            ucApproverList.chkLst.ForeColor = Color.Red
        Else
            ucApproverList.chkLst.ForeColor = Color.Black
        End If

    End Sub

End Class
