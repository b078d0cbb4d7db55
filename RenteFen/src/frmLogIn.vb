''' <summary>
''' Sign-in: the user name and password are checked against NORVEVIAUser through the service, then
''' the account must be active and its expiredateno not before the server's date. Only then is
''' g_UserCurr set.
''' </summary>
Public Class frmLogIn

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnLogIn_Click(sender As Object, e As EventArgs) Handles btnLogIn.Click
        Dim l_fn As String = Me.Name & ".btnLogIn.getUsrDT." & txtusrname.Text.Trim
        lblMsg.Text = ""
        Try
            WaitCursor(Me)
            Dim l_msg As String = logIn(txtusrname.Text.Trim, txtusrpass.Text, l_fn)
            DefCursor(Me)
            If l_msg.Equals("") Then
                Me.DialogResult = DialogResult.OK
                Me.Close()
            Else
                lblMsg.Text = l_msg
            End If
        Catch ex As Exception
            DefCursor(Me)
            MsgBox(ex.Message, MsgBoxStyle.Critical, "اشکال در ورود به سامانه")
        End Try
    End Sub

    ''' <summary>Checks the account and sets g_UserCurr; returns "" on success, else why not.</summary>
    Public Shared Function logIn(ByVal a_usrname As String, ByVal a_usrpass As String, ByVal a_callerName As String) As String
        Dim l_dt As DataTable = getDT("select * from NORVEVIAUser where usrname='" & Replace(a_usrname, "'", "''") & "' and usrpass='" & Replace(a_usrpass, "'", "''") & "'", a_callerName)
        If l_dt.Rows.Count <> 1 OrElse Not sd(l_dt.Rows(0)("usrname")).ToString.Trim.ToLower.Equals(a_usrname.Trim.ToLower) Then
            Return "نام کاربري يا کلمه عبور اشتباه است"
        End If
        Dim l_isActive As String = sd(l_dt.Rows(0)("isActive")).ToString.Trim.ToLower
        If Not (l_isActive.Equals("1") OrElse l_isActive.Equals("true")) Then
            Return "حساب کاربري غيرفعال است"
        End If
        Dim l_today As String = IIf(v_useInternetDb, g_dbRmt.getServerDate("NORVEVIAUserCurr.getDateCurrSrv.logIn." & a_usrname), getDateClient())
        If sd(l_today).ToString.Trim.Equals("") Then Return "تاريخ سرور خوانده نشد؛ ورود ممکن نيست"
        If Val(sd(l_dt.Rows(0)("expiredateno")).ToString) < Val(MReplace(l_today, "/", "")) Then
            Return "اعتبار حساب کاربري به پايان رسيده است"
        End If
        setCurrUser(New NORVEVIAUserCurr(l_dt.Rows(0)))
        Return ""
    End Function
End Class
