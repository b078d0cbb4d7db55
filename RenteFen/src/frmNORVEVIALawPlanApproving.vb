''' <summary>
''' Records the approval of a selected text of a law section under a subject plan
''' (lwlawplanapproving), of one of the approval kinds the user holds a permission for.
''' </summary>
Public Class frmNORVEVIALawPlanApproving
    ''' <summary>
    ''' The caller sets these before the dialog opens. Val turns the id strings into numbers, so
    ''' text that is not numeric is stored as 0.
    ''' </summary>
    Public vp_planId As String = "0"
    Public vp_lwlawsecid As String = "0"
    Public vp_sectext As String = ""

    Public Sub save()
        Dim l_src As String = Me.Name & ".save.plnId." & vp_planId & ".secId." & vp_lwlawsecid
        ' The selected value of the permission combo is what is stored as approvingtype, so the
        ' save stops without one.
        If cmbLawPlanApprovingPermission.SelectedValue Is Nothing Then
            showMSG("نوع تاييد را انتخاب فرماييد", "اطلاعات ناقص است") : Exit Sub
        End If
        ' Text fields have their quotes doubled. regdate comes from getDate, while regtime is
        ' computed on the database server from SYSDATETIME.
        SQLExecCMD("insert into lwlawplanapproving (f_lwplanid,f_lwlawsecid,sectext,approvingtype,desc1,username,f_aipuserid,regdate,regtime) values (" &
                   Val(vp_planId).ToString & "," & Val(vp_lwlawsecid).ToString & ",'" & Replace(vp_sectext, "'", "''") & "','" &
                   Replace(cmbLawPlanApprovingPermission.SelectedValue.ToString, "'", "''") & "','" & Replace(txtdesc1.Text, "'", "''") & "','" &
                   Replace(g_UserCurr.usrname, "'", "''") & "'," & g_UserCurr.UserId.ToString.Trim & ",'" & getDate() & "',ltrim(CONVERT(time,SYSDATETIME())))", l_src)
        ' Setting DialogResult closes a form shown with ShowDialog and reports the save to the
        ' caller.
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

    Private Sub frmNORVEVIALawPlanApproving_Load(sender As Object, e As EventArgs) Handles Me.Load
        g_UserCurr.setTrustyFormCTLs(Me, Me.Name)
        g_UserCurr.setTrustyFormMenues(Me, Me.Name)
    End Sub
End Class
