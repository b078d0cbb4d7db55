''' <summary>
''' A referral of a letter (lwplanletterrefer) from one user to another: the refer part (sender,
''' recipient, due date, description) and the recipient's response (action taken, description).
''' Raises Action "save" after each save.
''' </summary>
Public Class frmNORVEVIATaskReferTo
    Public Event Action(ByRef a_sender As Object, ByVal a_request As String)
    Public v_callerName As String = ""
    ''' <summary>
    ''' "0" means the referral is not stored yet: save inserts while Val(v_Id) is 0 or less and
    ''' updates from then on.
    ''' </summary>
    Public v_Id As String = "0"
    ''' <summary>
    ''' newForm leaves v_letterId as it is, so the caller sets it before a new referral is saved; it
    ''' goes into the insert and into the lookup of the new id.
    ''' </summary>
    Public v_letterId As String = "0"
    Public v_parentid As String = "0"

    Sub New()
        InitializeComponent()
        ' Each combo gets its own Copy of the user list; two combos bound to one table would share
        ' one position and change together.
        setCombo(cmbUserSender, g_UserCurr.dtUserListAccessed4Letter.Copy, "usrCap", "id")
        setCombo(cmbUser_rec, g_UserCurr.dtUserListAccessed4Letter.Copy, "usrCap", "id")
    End Sub

    ''' <summary>
    ''' Quotes text as an SQL string literal, doubling each single quote: O'Neil becomes 'O''Neil'.
    ''' </summary>
    Private Function q(ByVal a_text As String) As String
        Return "'" & Replace(a_text, "'", "''") & "'"
    End Function

    ''' <summary>
    ''' Starts a fresh referral for the current v_letterId: only the refer part is editable, and the
    ''' response part stays off until a saved referral is opened by its recipient.
    ''' </summary>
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
        ' Anything other than exactly one row is an error, so a missing id reaches the caller as
        ' an exception.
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
        ' Rights come from comparing trimmed id strings with the current user: the registrar may
        ' edit the refer part, the recipient the response, and saving needs either of the two.
        Dim l_isRec As Boolean = sd(l_row("f_aipuserid_rec")).ToString.Trim.Equals(g_UserCurr.UserId.ToString.Trim)
        Dim l_isReg As Boolean = sd(l_row("f_aipuserid_reg")).ToString.Trim.Equals(g_UserCurr.UserId.ToString.Trim)
        grpRefer.Enabled = l_isReg
        grpResponse.Enabled = l_isRec
        btnPlanReferSave.Enabled = l_isReg OrElse l_isRec
        ' The date comes from getDate and the time from the server clock, trimmed with ltrim.
        If a_isView AndAlso l_isRec Then
            SQLExecCMD("update lwplanletterrefer set viewdatelast='" & getDate() & "',viewtimelast=ltrim(CONVERT(time,SYSDATETIME())) where id=" & v_Id, l_src & ".updateViewDateTime")
        End If
    End Sub

    Public Sub save()
        Dim l_src As String = v_callerName & Me.Name & ".save.Id." & v_Id
        ' Both users must be chosen; otherwise a message is shown and nothing is written or
        ' raised.
        If cmbUserSender.SelectedValue Is Nothing OrElse cmbUser_rec.SelectedValue Is Nothing Then
            showMSG("ارجاع دهنده و گيرنده را انتخاب فرماييد", "اطلاعات ناقص است")
            Exit Sub
        End If
        Try
            If Val(v_Id) <= 0 Then
                SQLExecCMD("insert into lwplanletterrefer (f_lwplanletterid,parentid,f_aipuserid_sender,f_aipuserid_rec,f_aipuserid_reg,estimatedate1,estimatetime1,referdesc,regdate,regtime) values (" &
                           Val(v_letterId).ToString & "," & Val(v_parentid).ToString & "," & cmbUserSender.SelectedValue.ToString & "," & cmbUser_rec.SelectedValue.ToString & "," &
                           g_UserCurr.UserId.ToString.Trim & "," & q(txtEstimateDate.Text.Trim) & "," & q(txtEstimateTime.Text.Trim) & "," & q(txtReferDesc.Text) & ",'" & getDate() & "',ltrim(CONVERT(time,SYSDATETIME())))", l_src & ".insert")
                ' The new id is taken as the highest one for this letter registered by this user,
                ' and stored so the next save updates this row instead of inserting again.
                v_Id = getDT("select max(id) from lwplanletterrefer where f_lwplanletterid=" & Val(v_letterId).ToString & " and f_aipuserid_reg=" & g_UserCurr.UserId.ToString.Trim, l_src & ".getNewId").Rows(0)(0).ToString
            ElseIf grpRefer.Enabled Then
                SQLExecCMD("update lwplanletterrefer set f_aipuserid_sender=" & cmbUserSender.SelectedValue.ToString & ",f_aipuserid_rec=" & cmbUser_rec.SelectedValue.ToString &
                           ",estimatedate1=" & q(txtEstimateDate.Text.Trim) & ",estimatetime1=" & q(txtEstimateTime.Text.Trim) & ",referdesc=" & q(txtReferDesc.Text) & " where id=" & v_Id, l_src & ".updateRefer")
            End If
            ' Runs after the insert or refer update, so a recipient's response lands on the same
            ' row; after newForm this group is disabled and the step is skipped.
            If grpResponse.Enabled Then
                SQLExecCMD("update lwplanletterrefer set actioncaption=" & q(txtActionCaption.Text.Trim) & ",responsedesc=" & q(txtResponseDesc.Text) &
                           ",acttime='" & getDate() & "' where id=" & v_Id, l_src & ".updateResponse")
            End If
            ' Reached only when no statement failed; a failure shows a message box and no Action
            ' is raised.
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

    Private Sub frmNORVEVIATaskReferTo_Load(sender As Object, e As EventArgs) Handles Me.Load
        g_UserCurr.setTrustyFormCTLs(Me, Me.Name)
        g_UserCurr.setTrustyFormMenues(Me, Me.Name)
    End Sub
End Class
