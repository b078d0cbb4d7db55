''' <summary>
''' A referral of a letter (lwplanletterrefer) from one user to another: the refer part (sender,
''' recipient, due date, description) and the recipient's response (action taken, description).
''' Raises Action "save" after each save.
''' </summary>
Public Class frmNORVEVIATaskReferTo
    Inherits System.Windows.Forms.Form

    Public Event Action(ByRef a_sender As Object, ByVal a_request As String)
    Public v_callerName As String = ""
    Public v_Id As String = "0"
    Public v_letterId As String = "0"
    Public v_parentid As String = "0"

    Friend grpRefer As New GroupBox
    Friend grpResponse As New GroupBox
    Friend cmbUserSender As New ComboBox
    Friend cmbUser_rec As New ComboBox
    Friend txtEstimateDate As New TextBox
    Friend txtEstimateTime As New TextBox
    Friend txtReferDesc As New TextBox
    Friend txtActionCaption As New TextBox
    Friend txtResponseDesc As New TextBox
    Friend WithEvents btnPlanReferSave As New Button
    Friend WithEvents btnClose As New Button

    Sub New()
        Me.Text = "ارجاع نامه" : Me.RightToLeft = RightToLeft.Yes : Me.ClientSize = New Size(600, 430)
        grpRefer.Text = "ارجاع" : grpRefer.SetBounds(5, 5, 590, 220)
        grpResponse.Text = "پاسخ / اقدام" : grpResponse.SetBounds(5, 230, 590, 150)
        addRow(grpRefer, 20, "ارجاع دهنده :", cmbUserSender, 250, 22)
        addRow(grpRefer, 48, "گيرنده :", cmbUser_rec, 250, 22)
        addRow(grpRefer, 76, "مهلت (تاريخ) :", txtEstimateDate, 120, 22)
        addRow(grpRefer, 104, "مهلت (ساعت) :", txtEstimateTime, 120, 22)
        addRow(grpRefer, 132, "شرح ارجاع :", txtReferDesc, 440, 80)
        addRow(grpResponse, 20, "اقدام :", txtActionCaption, 440, 22)
        addRow(grpResponse, 48, "شرح پاسخ :", txtResponseDesc, 440, 90)
        txtReferDesc.Multiline = True : txtResponseDesc.Multiline = True
        cmbUserSender.DropDownStyle = ComboBoxStyle.DropDownList : cmbUser_rec.DropDownStyle = ComboBoxStyle.DropDownList
        btnPlanReferSave.Text = "ثبت" : btnPlanReferSave.SetBounds(5, 390, 100, 30)
        btnClose.Text = "بستن" : btnClose.SetBounds(110, 390, 100, 30)
        Me.Controls.AddRange(New Control() {grpRefer, grpResponse, btnPlanReferSave, btnClose})
        setCombo(cmbUserSender, g_UserCurr.dtUserListAccessed4Letter.Copy, "usrCap", "id")
        setCombo(cmbUser_rec, g_UserCurr.dtUserListAccessed4Letter.Copy, "usrCap", "id")
    End Sub

    Private Sub addRow(ByVal a_grp As GroupBox, ByVal a_y As Integer, ByVal a_cap As String, ByVal a_ctl As Control, ByVal a_w As Integer, ByVal a_h As Integer)
        Dim l_lbl As New Label
        l_lbl.Text = a_cap : l_lbl.SetBounds(470, a_y + 3, 110, 20)
        a_ctl.SetBounds(20, a_y, a_w, a_h)
        a_grp.Controls.Add(l_lbl) : a_grp.Controls.Add(a_ctl)
    End Sub

    Private Function q(ByVal a_text As String) As String
        Return "'" & Replace(a_text, "'", "''") & "'"
    End Function

    Public Sub newForm()
        v_Id = "0" : v_parentid = "0"
        For Each l_txt As TextBox In New TextBox() {txtEstimateDate, txtEstimateTime, txtReferDesc, txtActionCaption, txtResponseDesc}
            l_txt.Text = ""
        Next
        cmbUser_rec.SelectedIndex = -1
        grpRefer.Enabled = True
        grpResponse.Enabled = False
        btnPlanReferSave.Enabled = True
    End Sub

    ''' <summary>Loads referral a_id; when a_isView and the current user is its recipient, its view time is stamped.</summary>
    Public Sub editForm(ByVal a_id As Integer, ByVal a_isView As Boolean)
        Dim l_src As String = v_callerName & Me.Name & ".editForm.Id." & a_id.ToString
        Dim l_dt As DataTable = getDT("select * from lwplanletterrefer where id=" & a_id.ToString, l_src)
        If l_dt.Rows.Count <> 1 Then Throw New Exception("اطلاعات با شناسه درخواستي وجود ندارد")
        Dim l_row As DataRow = l_dt.Rows(0)
        v_Id = l_row("id").ToString.Trim
        v_letterId = sd(l_row("f_lwplanletterid")).ToString
        v_parentid = sd(l_row("parentid")).ToString
        cmbUserSender.SelectedValue = l_row("f_aipuserid_sender")
        cmbUser_rec.SelectedValue = l_row("f_aipuserid_rec")
        txtEstimateDate.Text = sd(l_row("estimatedate1"))
        txtEstimateTime.Text = sd(l_row("estimatetime1"))
        txtReferDesc.Text = sd(l_row("referdesc"))
        txtActionCaption.Text = sd(l_row("actioncaption"))
        txtResponseDesc.Text = sd(l_row("responsedesc"))
        Dim l_isRec As Boolean = sd(l_row("f_aipuserid_rec")).ToString.Trim.Equals(g_UserCurr.UserId.ToString.Trim)
        Dim l_isReg As Boolean = sd(l_row("f_aipuserid_reg")).ToString.Trim.Equals(g_UserCurr.UserId.ToString.Trim)
        grpRefer.Enabled = l_isReg
        grpResponse.Enabled = l_isRec
        btnPlanReferSave.Enabled = l_isReg OrElse l_isRec
        If a_isView AndAlso l_isRec Then
            SQLExecCMD("update lwplanletterrefer set viewdatelast='" & getDate() & "',viewtimelast=ltrim(CONVERT(time,SYSDATETIME())) where id=" & v_Id, l_src & ".updateViewDateTime")
        End If
    End Sub

    Public Sub save()
        Dim l_src As String = v_callerName & Me.Name & ".save.Id." & v_Id
        If cmbUserSender.SelectedValue Is Nothing OrElse cmbUser_rec.SelectedValue Is Nothing Then
            showMSG("ارجاع دهنده و گيرنده را انتخاب فرماييد", "اطلاعات ناقص است")
            Exit Sub
        End If
        Try
            If Val(v_Id) <= 0 Then
                SQLExecCMD("insert into lwplanletterrefer (f_lwplanletterid,parentid,f_aipuserid_sender,f_aipuserid_rec,f_aipuserid_reg,estimatedate1,estimatetime1,referdesc,regdate,regtime) values (" &
                           Val(v_letterId).ToString & "," & Val(v_parentid).ToString & "," & cmbUserSender.SelectedValue.ToString & "," & cmbUser_rec.SelectedValue.ToString & "," &
                           g_UserCurr.UserId.ToString.Trim & "," & q(txtEstimateDate.Text.Trim) & "," & q(txtEstimateTime.Text.Trim) & "," & q(txtReferDesc.Text) & ",'" & getDate() & "',ltrim(CONVERT(time,SYSDATETIME())))", l_src & ".insert")
                v_Id = getDT("select max(id) from lwplanletterrefer where f_lwplanletterid=" & Val(v_letterId).ToString & " and f_aipuserid_reg=" & g_UserCurr.UserId.ToString.Trim, l_src & ".getNewId").Rows(0)(0).ToString
            ElseIf grpRefer.Enabled Then
                SQLExecCMD("update lwplanletterrefer set f_aipuserid_sender=" & cmbUserSender.SelectedValue.ToString & ",f_aipuserid_rec=" & cmbUser_rec.SelectedValue.ToString &
                           ",estimatedate1=" & q(txtEstimateDate.Text.Trim) & ",estimatetime1=" & q(txtEstimateTime.Text.Trim) & ",referdesc=" & q(txtReferDesc.Text) & " where id=" & v_Id, l_src & ".updateRefer")
            End If
            If grpResponse.Enabled Then
                SQLExecCMD("update lwplanletterrefer set actioncaption=" & q(txtActionCaption.Text.Trim) & ",responsedesc=" & q(txtResponseDesc.Text) &
                           ",acttime='" & getDate() & "' where id=" & v_Id, l_src & ".updateResponse")
            End If
            RaiseEvent Action(Me, "save")
        Catch ex As Exception
            MsgBox("ثبت با خطا شد" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "بروز خطا در ثبت")
        End Try
    End Sub

    Private Sub btnPlanReferSave_Click(sender As Object, e As EventArgs) Handles btnPlanReferSave.Click
        save()
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
