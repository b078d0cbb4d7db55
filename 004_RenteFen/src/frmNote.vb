''' <summary>
''' Writes a note on a law section (v_secId, 0 for the whole law): the section text is shown in
''' wb1, the note is typed in txtNote and kept in lwlawnote by btnSave.
''' </summary>
Public Class frmNote
    Inherits Form
    Public v_lawId As String = "0"
    Public v_secId As String = "0"
    Public v_noteTypeId As Integer = 0
    Friend WithEvents wb1 As New WebBrowser With {.Dock = DockStyle.Top, .Height = 200}
    Friend WithEvents txtNote As New TextBox With {.Dock = DockStyle.Fill, .Multiline = True, .ScrollBars = ScrollBars.Vertical}
    Friend WithEvents btnSave As New Button With {.Dock = DockStyle.Bottom, .Text = "ثبت يادداشت"}

    Public Sub New()
        Controls.Add(txtNote)
        Controls.Add(wb1)
        Controls.Add(btnSave)
        RightToLeft = RightToLeft.Yes
        Size = New Size(700, 450)
    End Sub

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
End Class
