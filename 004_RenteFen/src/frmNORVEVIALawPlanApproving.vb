''' <summary>
''' Records the approval of a selected text of a law section under a subject plan
''' (lwlawplanapproving), of one of the approval kinds the user holds a permission for.
''' </summary>
Public Class frmNORVEVIALawPlanApproving
    Inherits System.Windows.Forms.Form

    Public vp_planId As String = "0"
    Public vp_lwlawsecid As String = "0"
    Public vp_sectext As String = ""
    Friend cmbLawPlanApprovingPermission As New ComboBox
    Friend wb1 As New WebBrowser
    Friend txtdesc1 As New TextBox
    Friend WithEvents btnSave As New Button
    Friend WithEvents btnClose As New Button

    Sub New()
        Me.Text = "تاييد کدگذاري" : Me.RightToLeft = RightToLeft.Yes : Me.ClientSize = New Size(640, 460)
        Dim l_pnl As New Panel : l_pnl.Dock = DockStyle.Bottom : l_pnl.Height = 120
        Dim l_lbl As New Label : l_lbl.Text = "نوع تاييد :" : l_lbl.SetBounds(530, 8, 100, 20)
        cmbLawPlanApprovingPermission.SetBounds(200, 5, 320, 22) : cmbLawPlanApprovingPermission.DropDownStyle = ComboBoxStyle.DropDownList
        Dim l_lbl2 As New Label : l_lbl2.Text = "توضيحات :" : l_lbl2.SetBounds(530, 36, 100, 20)
        txtdesc1.SetBounds(200, 33, 320, 45) : txtdesc1.Multiline = True
        btnSave.Text = "ثبت تاييد" : btnSave.SetBounds(200, 85, 100, 28)
        btnClose.Text = "انصراف" : btnClose.SetBounds(305, 85, 100, 28) : btnClose.DialogResult = DialogResult.Cancel
        l_pnl.Controls.AddRange(New Control() {l_lbl, cmbLawPlanApprovingPermission, l_lbl2, txtdesc1, btnSave, btnClose})
        wb1.Dock = DockStyle.Fill
        Me.Controls.Add(wb1) : Me.Controls.Add(l_pnl)
        Me.CancelButton = btnClose
    End Sub

    Public Sub save()
        Dim l_src As String = Me.Name & ".save.plnId." & vp_planId & ".secId." & vp_lwlawsecid
        If cmbLawPlanApprovingPermission.SelectedValue Is Nothing Then
            showMSG("نوع تاييد را انتخاب فرماييد", "اطلاعات ناقص است") : Exit Sub
        End If
        SQLExecCMD("insert into lwlawplanapproving (f_lwplanid,f_lwlawsecid,sectext,approvingtype,desc1,username,f_aipuserid,regdate,regtime) values (" &
                   Val(vp_planId).ToString & "," & Val(vp_lwlawsecid).ToString & ",'" & Replace(vp_sectext, "'", "''") & "','" &
                   Replace(cmbLawPlanApprovingPermission.SelectedValue.ToString, "'", "''") & "','" & Replace(txtdesc1.Text, "'", "''") & "','" &
                   Replace(g_UserCurr.usrname, "'", "''") & "'," & g_UserCurr.UserId.ToString.Trim & ",'" & getDate() & "',ltrim(CONVERT(time,SYSDATETIME())))", l_src)
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Try
            save()
        Catch ex As Exception
            showErrorMSG(ex, "خطا در ثبت تاييد")
        End Try
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
