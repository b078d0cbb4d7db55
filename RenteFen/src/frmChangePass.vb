''' <summary>
''' Lets the signed-in user change their own password. Load applies the current user's access
''' settings to the form's controls and menus, fills the user name and focuses the current-password
''' box. Saving checks the typed current password against NORVEVIAUser, requires both new-password
''' boxes to match, then updates the row by the user's id.
''' </summary>
Public Class frmChangePass

    Private Sub btnClose_Click(sender As Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    Private Sub frmChangePass_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' If applying access rights fails, only a warning is shown and the form still opens.
            g_UserCurr.setTrustyFormCTLs(Me, Me.Name)
            g_UserCurr.setTrustyFormMenues(Me, Me.Name)
        Catch ex As Exception
            MsgBox("خطا در دسترسي ها!!!" & vbCrLf & _
                   "جهت جلوگيري از مشکلات حتما به مدير سامانه اطلاع دهيد" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "")
        End Try
        Me.CenterToParent()
        txtusrpass.Focus()
        txtusrname.Text = g_UserCurr.usrname
    End Sub

    Private Sub btnSaveChangedPass_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveChangedPass.Click
        Dim lcFN As String = Me.Name & ".btnSaveChangedPass"
        Try
            ' Single quotes are doubled so values stay inside SQL literals; the count must be
            ' exactly one, so no match and duplicate matches both reject.
            If getDT("select count(*) from NORVEVIAUser where usrname = '" & g_UserCurr.usrname.Replace("'", "''") & "' and usrpass = '" & txtusrpass.Text.Trim.Replace("'", "''") & "'", lcFN & ".checkOldUsrPassValid").Rows(0)(0) <> 1 Then
                MsgBox("رمز فعلي درست وارد نشده است", MsgBoxStyle.Critical, "اشکال در اطلاعات وارد شده")
                Exit Sub
            End If
            ' The boxes are compared untrimmed and case-sensitively, but the stored value is
            ' trimmed: "abc " matching "abc " saves "abc".
            If Not txtNewPass.Text.Equals(txtNewPassRep.Text) Then
                MsgBox("رمز عبور جديد با تکرار آن يکسان نيست", MsgBoxStyle.Critical, "اشکال در اطلاعات وارد شده")
                Exit Sub
            End If
            getDT("update NORVEVIAUser Set usrpass='" & txtNewPass.Text.Trim.Replace("'", "''") & "' where id=" & g_UserCurr.UserId, lcFN & ".updatePass")
            MsgBox("تغيير رمز با موفيت انجام شد", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "موفقيت در تغيير رمز عبور")
        Catch ex As Exception
            MsgBox("تغيير رمز با خطا مواجه شد" & vbCrLf + ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "خطا در عمليات تغيير رمز")
        End Try
    End Sub

    Private Sub frmChangePass_Shown(sender As System.Object, e As System.EventArgs) Handles Me.Shown
        Me.CenterToParent()
    End Sub


End Class
