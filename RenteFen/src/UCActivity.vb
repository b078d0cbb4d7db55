''' <summary>
''' One self-declared activity of a user (NORVEVIAUserActivity): day, start and end time, what was
''' done and the comments of team leader, manager and HR. vp_Id 0 means a new record.
''' </summary>
Public Class UCActivity

    ''' <summary>
    ''' "0" marks a record not yet saved; save inserts while Val(vp_Id) &lt;= 0, so any non-numeric
    ''' text also takes the insert path.
    ''' </summary>
    Public vp_Id As String = "0"

    ''' <summary>Fills the user combo with the users the current user manages and starts a new record.</summary>
    Public Sub init()
        ' The combo shows usrcap and holds id; a copy is bound so the combo never binds
        ' g_UserCurr's own table.
        setCombo(cmbUser_f_aipuserid, g_UserCurr.dtUserListOfAdmin(g_UserCurr.UserId).Copy, "usrcap", "id")
        ' Runs after setCombo so the combo is already bound and newForm can select the current
        ' user.
        newForm()
    End Sub

    Public Sub newForm()
        vp_Id = "0"
        For Each l_txt As TextBox In New TextBox() {txtFactdate, txtactdesc, txtteamleaderdesc, txtleaderdesc, txthrdesc}
            l_txt.Text = ""
        Next
        txtFactdate.Text = getDate()
        ' The time pickers are cleared through their time property, not Text.
        txtstime.time = "" : txtetime.time = ""
        ' save disables the user combo once a record is stored; a new record reopens it.
        cmbUser_f_aipuserid.Enabled = True
        ' Skipped while the combo is unbound, e.g. if newForm runs before init.
        If cmbUser_f_aipuserid.DataSource IsNot Nothing Then cmbUser_f_aipuserid.SelectedValue = g_UserCurr.UserId.ToString.Trim
    End Sub

    Private Function q(ByVal a_text As String) As String
        ' Wraps text as a SQL literal and doubles each quote, e.g. O'Neil becomes 'O''Neil'.
        Return "'" & Replace(a_text, "'", "''") & "'"
    End Function

    Public Sub save()
        Dim l_src As String = Me.Name & ".save.Id." & vp_Id
        ' Only the user and the date are required; times and comment boxes may be empty.
        If cmbUser_f_aipuserid.SelectedValue Is Nothing OrElse txtFactdate.Text.Trim.Equals("") Then
            showMSG("کارشناس و تاريخ را مشخص فرماييد", "اطلاعات ناقص است")
            Exit Sub
        End If
        Try
            If Val(vp_Id) <= 0 Then
                SQLExecCMD("insert into NORVEVIAUserActivity (f_aipuserid,actdate,stime,etime,actdesc,teamleaderdesc,leaderdesc,hrdesc,regdate,regtime) values (" &
                           Val(cmbUser_f_aipuserid.SelectedValue).ToString & "," & q(txtFactdate.Text.Trim) & "," & q(txtstime.time) & "," & q(txtetime.time) & "," &
                           q(txtactdesc.Text) & "," & q(txtteamleaderdesc.Text) & "," & q(txtleaderdesc.Text) & "," & q(txthrdesc.Text) & ",'" & getDate() & "',ltrim(CONVERT(time,SYSDATETIME())))", l_src & ".insert")
                ' The new id is read back as the highest id for this user, so later saves take the
                ' update path.
                vp_Id = getDT("select max(id) from NORVEVIAUserActivity where f_aipuserid=" & Val(cmbUser_f_aipuserid.SelectedValue).ToString, l_src & ".getNewId").Rows(0)(0).ToString
            Else
                ' The update never changes f_aipuserid; it stamps changedate and the server time
                ' as changetime.
                SQLExecCMD("update NORVEVIAUserActivity set actdate=" & q(txtFactdate.Text.Trim) & ",stime=" & q(txtstime.time) & ",etime=" & q(txtetime.time) &
                           ",actdesc=" & q(txtactdesc.Text) & ",teamleaderdesc=" & q(txtteamleaderdesc.Text) & ",leaderdesc=" & q(txtleaderdesc.Text) &
                           ",hrdesc=" & q(txthrdesc.Text) & ",changedate='" & getDate() & "',changetime=ltrim(CONVERT(time,SYSDATETIME())) where id=" & Val(vp_Id).ToString, l_src & ".update")
            End If
            ' Reached only when the SQL succeeds; on an error vp_Id and the combo stay as they
            ' were, so a retry takes the same path.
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
