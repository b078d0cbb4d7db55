''' <summary>Users (NORVEVIAUser) in a grid; new and edit open frmNORVEVIAUserENT, whose save refreshes the list.</summary>
Public Class frmNORVEVIAUserList
    ''' <summary>
    ''' One reusable editor instance. WithEvents lets its Action event refresh this list after a
    ''' save.
    ''' </summary>
    Private WithEvents v_frmENT As frmNORVEVIAUserENT

    Public Sub fetchList()
        ' The user named "norvevia" sees every user. Anyone else sees their own row plus users
        ' whose hierarchyUserCreator contains their id between commas. For example, id 7 matches
        ' ",3,7,12," but not ",17,".
        dgv1.DataSource = getDT("select id,usrname,fname,lname,expireDate,isActive from NORVEVIAUser" & _
                                IIf(g_UserCurr.usrname.Equals("norvevia"), "", " where id=" & g_UserCurr.UserId.ToString.Trim & " or hierarchyUserCreator like '%," & g_UserCurr.UserId.ToString.Trim & ",%'") & _
                                " order by usrname", Me.Name & ".fetchList.usr." & g_UserCurr.usrname)
    End Sub

    Private Sub frmNORVEVIAUserList_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            g_UserCurr.setTrustyFormCTLs(Me, Me.Name)
            fetchList()
        Catch ex As Exception
            showErrorMSG(ex, "خطا در دريافت ليست کاربران")
        End Try
    End Sub

    Private Function frmENT() As frmNORVEVIAUserENT
        ' A closed form is disposed, so a fresh editor is created when needed. It is parented to
        ' the same MDI container as this list.
        If v_frmENT Is Nothing OrElse v_frmENT.IsDisposed Then
            v_frmENT = New frmNORVEVIAUserENT
            v_frmENT.MdiParent = Me.MdiParent
        End If
        Return v_frmENT
    End Function

    Private Sub btnNew_Click(sender As Object, e As EventArgs) Handles btnNew.Click
        ' frmENT is evaluated twice here, but both calls return the same instance.
        frmENT.Show()
        frmENT.newForm()
    End Sub

    ''' <summary>
    ''' Double-clicking a cell shares this handler. With no current row, nothing opens.
    ''' </summary>
    Private Sub btnEdit_Click(sender As Object, e As EventArgs) Handles btnEdit.Click, dgv1.CellDoubleClick
        If dgv1.CurrentRow Is Nothing Then Exit Sub
        Try
            frmENT.Show()
            frmENT.editForm(CInt(dgv1.CurrentRow.Cells("id").Value))
        Catch ex As Exception
            showErrorMSG(ex, "خطا در نمايش کاربر")
        End Try
    End Sub

    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        fetchList()
    End Sub

    ''' <summary>
    ''' Every Action request from the editor refreshes the list; a_request is not inspected.
    ''' </summary>
    Private Sub v_frmENT_Action(ByRef a_sender As Object, a_request As String) Handles v_frmENT.Action
        fetchList()
    End Sub
End Class
