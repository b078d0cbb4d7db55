''' <summary>
''' One parliament inquiry (NORVEVIAMajlesEstelam): subject, member of parliament, organisation,
''' incoming letter number and date, post number, expert in charge. A change made while
''' vp_ignoreChanged is False marks the form changed and enables save.
''' </summary>
Public Class frmNORVEVIAMainEstelam
    ''' <summary>
    ''' While this is True, TextChanged does not enable save. It starts True, so filling the
    ''' controls in New, newForm or editForm never marks the form changed.
    ''' </summary>
    Public vp_ignoreChanged As Boolean = True
    ''' <summary>
    ''' "0" means a new record, and save inserts whenever Val(vp_Id) is zero or less.
    ''' </summary>
    Public vp_Id As String = "0"

    Sub New()
        InitializeComponent()
        setCombo(cmbnemayandeh, "NORVEVIAMajlesMember")
        ' The expert list is a copy of the current user's accessible users, showing usrcap and
        ' using id as the value.
        setCombo(cmbKarshenas, g_UserCurr.dtUserListAccessed.Copy, "usrcap", "id")
    End Sub

    Private Sub ctl_TextChanged(sender As Object, e As EventArgs) Handles txtsubjectdesc.TextChanged, cmbnemayandeh.TextChanged, txtorgname.TextChanged,
        txtletterno.TextChanged, txtletterdate.TextChanged, txtbaridno.TextChanged, cmbKarshenas.TextChanged, txtdesc1.TextChanged
        If Not vp_ignoreChanged Then btnSave.Enabled = True
    End Sub

    ''' <summary>
    ''' This wraps text as an SQL string literal and doubles embedded quotes, so O'Neil becomes
    ''' 'O''Neil'.
    ''' </summary>
    Private Function q(ByVal a_text As String) As String
        Return "'" & Replace(a_text, "'", "''") & "'"
    End Function

    Public Sub newForm()
        vp_ignoreChanged = True
        vp_Id = "0"
        For Each l_txt As TextBox In New TextBox() {txtsubjectdesc, txtorgname, txtletterno, txtletterdate, txtbaridno, txtdesc1}
            l_txt.Text = ""
        Next
        ' save writes nemayandeh from the combo's Text, so the text is cleared as well as the
        ' selection.
        cmbnemayandeh.SelectedIndex = -1 : cmbnemayandeh.Text = "" : cmbKarshenas.SelectedIndex = -1
        btnSave.Enabled = False
        vp_ignoreChanged = False
    End Sub

    Public Sub editForm(ByVal a_id As Integer)
        vp_ignoreChanged = True
        Dim l_dt As DataTable = getDT("select * from NORVEVIAMajlesEstelam where id=" & a_id.ToString, Me.Name & ".editForm.id." & a_id.ToString)
        ' Only an id that returns exactly one row is loaded. Otherwise the method throws before
        ' touching any control, and vp_ignoreChanged stays True.
        If l_dt.Rows.Count <> 1 Then Throw New Exception("اطلاعات با شناسه درخواستي وجود ندارد")
        Dim l_row As DataRow = l_dt.Rows(0)
        vp_Id = l_row("id").ToString
        ' The member is restored as text rather than as a selected item, matching how save writes
        ' it.
        txtsubjectdesc.Text = sd(l_row("subjectdesc")) : cmbnemayandeh.Text = sd(l_row("nemayandeh"))
        txtorgname.Text = sd(l_row("orgname")) : txtletterno.Text = sd(l_row("letterno"))
        txtletterdate.Text = sd(l_row("letterdate")) : txtbaridno.Text = sd(l_row("baridno"))
        txtdesc1.Text = sd(l_row("desc1"))
        ' The expert is restored by id through SelectedValue.
        cmbKarshenas.SelectedValue = l_row("f_aipuserid_salahiatkarshenas")
        btnSave.Enabled = False
        vp_ignoreChanged = False
    End Sub

    Public Sub save()
        Dim l_src As String = Me.Name & ".save.id." & vp_Id
        If txtsubjectdesc.Text.Trim.Equals("") Then
            showMSG("موضوع استعلام را وارد فرماييد", "اطلاعات ناقص است") : Exit Sub
        End If
        ' sd and Val turn a missing expert selection into 0, which is written unquoted.
        Dim l_karshenas As String = Val(sd(cmbKarshenas.SelectedValue)).ToString
        Try
            ' A zero id inserts a new row, and any other id updates that row. lastchangetime is
            ' rewritten in both cases from getDate and getTime.
            If Val(vp_Id) <= 0 Then
                SQLExecCMD("insert into NORVEVIAMajlesEstelam (subjectdesc,nemayandeh,orgname,letterno,letterdate,baridno,f_aipuserid_salahiatkarshenas,aipuserid_create,lastchangetime,desc1) values (" &
                           q(txtsubjectdesc.Text.Trim) & "," & q(cmbnemayandeh.Text.Trim) & "," & q(txtorgname.Text.Trim) & "," & q(txtletterno.Text.Trim) & "," & q(txtletterdate.Text.Trim) & "," &
                           q(txtbaridno.Text.Trim) & "," & l_karshenas & "," & g_UserCurr.UserId.ToString.Trim & ",'" & getDate() & " " & getTime() & "'," & q(txtdesc1.Text) & ")", l_src & ".insert")
                ' The new id is read back as the highest id created by this user. Later saves then
                ' update this row instead of inserting again.
                vp_Id = getDT("select max(id) from NORVEVIAMajlesEstelam where aipuserid_create=" & g_UserCurr.UserId.ToString.Trim, l_src & ".getNewId").Rows(0)(0).ToString
            Else
                SQLExecCMD("update NORVEVIAMajlesEstelam set subjectdesc=" & q(txtsubjectdesc.Text.Trim) & ",nemayandeh=" & q(cmbnemayandeh.Text.Trim) & ",orgname=" & q(txtorgname.Text.Trim) &
                           ",letterno=" & q(txtletterno.Text.Trim) & ",letterdate=" & q(txtletterdate.Text.Trim) & ",baridno=" & q(txtbaridno.Text.Trim) &
                           ",f_aipuserid_salahiatkarshenas=" & l_karshenas & ",lastchangetime='" & getDate() & " " & getTime() & "',desc1=" & q(txtdesc1.Text) & " where id=" & Val(vp_Id).ToString, l_src & ".update")
            End If
            ' Save is disabled only after a successful write. On an error the message is shown and
            ' the button stays enabled.
            btnSave.Enabled = False
        Catch ex As Exception
            showErrorMSG(ex, "خطا در ثبت استعلام")
        End Try
    End Sub

    Private Sub btnNew_Click(sender As Object, e As EventArgs) Handles btnNew.Click
        newForm()
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        save()
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmNORVEVIAMainEstelam_Load(sender As Object, e As EventArgs) Handles Me.Load
        g_UserCurr.setTrustyFormCTLs(Me, Me.Name)
        g_UserCurr.setTrustyFormMenues(Me, Me.Name)
    End Sub
End Class
