''' <summary>
''' On load, g_UserCurr applies control permissions and then menu permissions to this form, keyed by
''' its name; any exception stops that step and appears in a critical message box with its message.
''' </summary>
Public Class frmTopicSelect

    Private Sub frmTopicSelect_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            g_UserCurr.setTrustyFormCTLs(Me, Me.Name)
            g_UserCurr.setTrustyFormMenues(Me, Me.Name)
        Catch ex As Exception
            MsgBox("خطا در دسترسي ها!!!" & vbCrLf & "جهت جلوگيري از مشکلات حتما به مدير سامانه اطلاع دهيد" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "")
        End Try
    End Sub
End Class
