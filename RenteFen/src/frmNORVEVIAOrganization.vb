''' <summary>
''' On load, applies the current user's settings to this form's controls and menus, passing the
''' form's name, and shows any failure in a critical message box instead of letting the load fail.
''' </summary>
Public Class frmNORVEVIAOrganization
    Inherits frmNORVEVIACommon

    Private Sub frmNORVEVIAOrganization_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Both calls receive Me.Name, so renaming the form changes the name they are given.
            g_UserCurr.setTrustyFormCTLs(Me, Me.Name)
            g_UserCurr.setTrustyFormMenues(Me, Me.Name)
        Catch Ex As Exception
            ' The exception text is appended to the message; since the error is caught here, the
            ' form still finishes loading.
            MsgBox("خطا در دسترسي ها!!!" & vbCrLf & "جهت جلوگيري از مشکلات حتما به مدير سامانه اطلاع دهيد" & vbCrLf & Ex.Message, MsgBoxStyle.Critical, "")
        End Try

    End Sub

    Private Sub btnTopicNahad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTopicNahad.Click
    End Sub

    Private Sub btnKeyword_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKeyword.Click
    End Sub

End Class
