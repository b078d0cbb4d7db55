''' <summary>
''' On load, this form passes itself and its name to g_UserCurr's control and menu setup calls; any
''' exception is shown in a critical message box with its text.
''' </summary>
Public Class frmPlanKeywordMNG
    Private Sub frmPlanKeywordMNG_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Try
            g_UserCurr.setTrustyFormCTLs(Me, Me.Name)
            g_UserCurr.setTrustyFormMenues(Me, Me.Name)

        Catch ex As Exception

            MsgBox("خطا در دسترسي ها!!!" & vbCrLf & _
                   "جهت جلوگيري از مشکلات حتما به مدير سامانه اطلاع دهيد" & vbCrLf & _
                   ex.Message, MsgBoxStyle.Critical, "")
        End Try

    End Sub


End Class
