''' <summary>
''' One self-declared activity of a user (NORVEVIAUserActivity): day, start and end time, what was
''' done and the comments of team leader, manager and HR. vp_Id 0 means a new record.
''' </summary>
Public Class UCActivity
    Inherits System.Windows.Forms.UserControl

    Public vp_Id As String = "0"
    Friend WithEvents cmbUser_f_aipuserid As New ComboBox
    Friend txtFactdate As New TextBox
    Friend txtstime As New UCTime
    Friend txtetime As New UCTime
    Friend txtactdesc As New TextBox
    Friend txtteamleaderdesc As New TextBox
    Friend txtleaderdesc As New TextBox
    Friend txthrdesc As New TextBox
    Friend WithEvents btnNew As New Button
    Friend WithEvents btnSave As New Button

    Sub New()
        Dim l_y As Integer = 5
        For Each l_pair As Object() In New Object()() {
                New Object() {"کارشناس :", cmbUser_f_aipuserid}, New Object() {"تاريخ :", txtFactdate},
                New Object() {"از ساعت :", txtstime}, New Object() {"تا ساعت :", txtetime},
                New Object() {"شرح فعاليت :", txtactdesc}, New Object() {"نظر سرپرست :", txtteamleaderdesc},
                New Object() {"نظر مدير :", txtleaderdesc}, New Object() {"نظر منابع انساني :", txthrdesc}}
            Dim l_lbl As New Label
            l_lbl.Text = l_pair(0) : l_lbl.SetBounds(5, l_y + 3, 110, 20)
            Dim l_ctl As Control = l_pair(1)
            l_ctl.Location = New Point(120, l_y)
            If TypeOf l_ctl Is TextBox AndAlso Not l_ctl Is txtFactdate Then
                CType(l_ctl, TextBox).Multiline = True
                l_ctl.Size = New Size(450, 40)
            ElseIf Not TypeOf l_ctl Is UCTime Then
                l_ctl.Size = New Size(200, 22)
            End If
            Me.Controls.Add(l_lbl) : Me.Controls.Add(l_ctl)
            l_y += l_ctl.Height + 6
        Next
        cmbUser_f_aipuserid.DropDownStyle = ComboBoxStyle.DropDownList
        btnNew.Text = "جديد" : btnNew.SetBounds(120, l_y, 90, 28)
        btnSave.Text = "ثبت" : btnSave.SetBounds(215, l_y, 90, 28)
        Me.Controls.Add(btnNew) : Me.Controls.Add(btnSave)
        Me.AutoScroll = True
    End Sub

    ''' <summary>Fills the user combo with the users the current user manages and starts a new record.</summary>
    Public Sub init()
        setCombo(cmbUser_f_aipuserid, g_UserCurr.dtUserListOfAdmin(g_UserCurr.UserId).Copy, "usrcap", "id")
        newForm()
    End Sub

    Public Sub newForm()
        vp_Id = "0"
        For Each l_txt As TextBox In New TextBox() {txtFactdate, txtactdesc, txtteamleaderdesc, txtleaderdesc, txthrdesc}
            l_txt.Text = ""
        Next
        txtFactdate.Text = getDate()
        txtstime.time = "" : txtetime.time = ""
        cmbUser_f_aipuserid.Enabled = True
        If cmbUser_f_aipuserid.DataSource IsNot Nothing Then cmbUser_f_aipuserid.SelectedValue = g_UserCurr.UserId.ToString.Trim
    End Sub

    Private Function q(ByVal a_text As String) As String
        Return "'" & Replace(a_text, "'", "''") & "'"
    End Function

    Public Sub save()
        Dim l_src As String = Me.Name & ".save.Id." & vp_Id
        If cmbUser_f_aipuserid.SelectedValue Is Nothing OrElse txtFactdate.Text.Trim.Equals("") Then
            showMSG("کارشناس و تاريخ را مشخص فرماييد", "اطلاعات ناقص است")
            Exit Sub
        End If
        Try
            If Val(vp_Id) <= 0 Then
                SQLExecCMD("insert into NORVEVIAUserActivity (f_aipuserid,actdate,stime,etime,actdesc,teamleaderdesc,leaderdesc,hrdesc,regdate,regtime) values (" &
                           Val(cmbUser_f_aipuserid.SelectedValue).ToString & "," & q(txtFactdate.Text.Trim) & "," & q(txtstime.time) & "," & q(txtetime.time) & "," &
                           q(txtactdesc.Text) & "," & q(txtteamleaderdesc.Text) & "," & q(txtleaderdesc.Text) & "," & q(txthrdesc.Text) & ",'" & getDate() & "',ltrim(CONVERT(time,SYSDATETIME())))", l_src & ".insert")
                vp_Id = getDT("select max(id) from NORVEVIAUserActivity where f_aipuserid=" & Val(cmbUser_f_aipuserid.SelectedValue).ToString, l_src & ".getNewId").Rows(0)(0).ToString
            Else
                SQLExecCMD("update NORVEVIAUserActivity set actdate=" & q(txtFactdate.Text.Trim) & ",stime=" & q(txtstime.time) & ",etime=" & q(txtetime.time) &
                           ",actdesc=" & q(txtactdesc.Text) & ",teamleaderdesc=" & q(txtteamleaderdesc.Text) & ",leaderdesc=" & q(txtleaderdesc.Text) &
                           ",hrdesc=" & q(txthrdesc.Text) & ",changedate='" & getDate() & "',changetime=ltrim(CONVERT(time,SYSDATETIME())) where id=" & Val(vp_Id).ToString, l_src & ".update")
            End If
            cmbUser_f_aipuserid.Enabled = False
        Catch ex As Exception
            showErrorMSG(ex, "خطا در ثبت فعاليت")
        End Try
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        save()
    End Sub

    Private Sub btnNew_Click(sender As Object, e As EventArgs) Handles btnNew.Click
        newForm()
    End Sub
End Class
