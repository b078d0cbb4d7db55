''' <summary>
''' Shown once after sign-in: the letters (lwplanletter) sent to the user today. With none it closes
''' by itself.
''' </summary>
Public Class frmMessagingShow

    Public Function fetchMessages() As DataTable
        Return getDT("select l.id,l.caption,l.date1,isnull(u.lname,'')+' '+isnull(u.fname,'') sender from lwplanletter l left join NORVEVIAUser u on u.id=l.f_aipuserid_sender" & _
                     " where l.f_aipuserid_rec=" & g_UserCurr.UserId.ToString.Trim & " and l.regdate='" & getDate() & "' order by l.id", _
                     Me.Name & ".fetchMessages.usr." & g_UserCurr.usrname)
    End Function

    ''' <summary>
    ''' Permissions for this form's controls and menus are applied on Load, so they are in place
    ''' before the Shown handler fills the grid.
    ''' </summary>
    Private Sub frmMessagingShow_Load(sender As Object, e As EventArgs) Handles Me.Load
        g_UserCurr.setTrustyFormCTLs(Me, Me.Name)
        g_UserCurr.setTrustyFormMenues(Me, Me.Name)
    End Sub

    ''' <summary>
    ''' This runs once the form is visible. When the query finds no letters for today it closes at
    ''' once, and an error also closes it after the message is shown.
    ''' </summary>
    Private Sub frmMessagingShow_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Try
            Dim l_dt As DataTable = fetchMessages()
            If l_dt.Rows.Count = 0 Then
                Me.Close()
                Exit Sub
            End If
            dgv1.DataSource = l_dt
        Catch ex As Exception
            showErrorMSG(ex, "خطا در دريافت پيام ها")
            Me.Close()
        End Try
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
