''' <summary>
''' Writes a note on a law section (v_secId, 0 for the whole law): the section text is shown in
''' wb1, the note is typed in txtNote and kept in lwlawnote by btnSave.
''' </summary>
Public Class frmNote
    Public v_lawId As String = "0"
    Public v_secId As String = "0"
    Public v_noteTypeId As Integer = 0

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        If txtNote.Text.Trim.Equals("") Then
            MsgBox("متن يادداشت خالي است", MsgBoxStyle.Critical)
            Exit Sub
        End If
        Try
            Dim l_secId As Decimal = Val(sd(v_secId).ToString)
            NORVEVIATanghihCommon.insertLawSecNote(txtNote.Text, CDec(v_lawId), l_secId, 0, 0, g_UserCurr.usrname)
            If v_noteTypeId <> 0 Then
                SQLExecCMD("update lwlawnote set notetype=" & v_noteTypeId.ToString & " where id=(select max(id) from lwlawnote where f_lwlawid=" & CDec(v_lawId).ToString &
                           " and f_lwsecid=" & l_secId.ToString & " and f_aipuserid=" & g_UserCurr.UserId.ToString.Trim & ")", Name & ".save.noteType")
            End If
            Close()
        Catch ex As Exception
            showErrorMSG(ex, "خطا در ثبت يادداشت")
        End Try
    End Sub

    Private Sub frmNote_Load(sender As Object, e As EventArgs) Handles Me.Load
        g_UserCurr.setTrustyFormCTLs(Me, Me.Name)
        g_UserCurr.setTrustyFormMenues(Me, Me.Name)
    End Sub
End Class
