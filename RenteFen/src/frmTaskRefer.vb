Imports System.Windows.Forms
''' <summary>
''' Form for writing, saving, viewing and forwarding one plan letter stored in the lwplanletter
''' table. A letter counts as unsaved while v_Id is "0", "" or "-1". In that state saveLetter
''' inserts a row and reloads it through editForm, which fills the controls, logs the view and
''' enables referral; otherwise saveLetter updates that row. The letter carries query text in
''' v_codeQ. sendLetter runs that query and links the returned plan ids to the letter in
''' lwlawplan_planletter in batches, and deleteSendedLetter removes those links so the letter can be
''' sent again. v_planId and v_callerName are public and used as given, and v_planId survives
''' newForm.
''' </summary>
Public Class frmTaskRefer
    ''' <summary>
    ''' Raised with the request "save" after a successful insert or update, passing this form as
    ''' sender.
    ''' </summary>
    Public Event Action(ByRef a_sender As Object, ByVal a_request As String)
    ''' <summary>
    ''' Id of the loaded letter row, kept as text. "0", "" and "-1" all mean no saved letter, which
    ''' makes saveLetter insert and makes refer2User refuse.
    ''' </summary>
    Public v_Id As String = "0"
    ''' <summary>
    ''' Plan id written to f_lwplanid on save. editForm overwrites it from the row, while newForm
    ''' leaves it unchanged, so a new letter keeps the previous plan.
    ''' </summary>
    Public v_planId As String = "0"
    ''' <summary>
    ''' Prefix for the source labels passed to getDT and SQLExecCMD, also handed on to the child
    ''' forms opened here.
    ''' </summary>
    Public v_callerName As String = ""

    ''' <summary>
    ''' Rows returned by running v_codeQ in sendLetter; newForm resets it to Nothing.
    ''' </summary>
    Public v_dtLawPlan As DataTable = Nothing
    ''' <summary>
    ''' SQL text stored in the querytext column. sendLetter executes it, and an empty value blocks
    ''' both sending and plan viewing.
    ''' </summary>
    Public v_codeQ As String = ""
    ''' <summary>
    ''' Base caption. Load reads it again, and sendLetter uses it as the prefix of its progress
    ''' caption.
    ''' </summary>
    Public v_capForm As String = Me.Text

    Private Sub btnTaskRefClose_Click(sender As Object, e As EventArgs) Handles btnTaskRefClose.Click

        Me.Close()
    End Sub

    Private Sub btnPlanReferSave_Click(sender As Object, e As EventArgs) Handles btnPlanReferSave.Click
        saveLetter()
    End Sub

    Private Sub saveLetter()
        ' Label identifying this call in the source argument of the data calls; each step below
        ' appends its own suffix.
        Dim v_source As String = v_callerName & Me.Name & ".saveLetter."
        Try


            ' Insert path. The row is written with f_lwplanletterid null and the current user as
            ' registrar, then looked up again to learn its new id.
            If v_Id.Trim.Equals("0") OrElse v_Id.Trim.Equals("") OrElse v_Id.Trim.Equals("-1") Then
                SQLExecCMD("insert into lwplanletter (f_lwCodificationStepid,querytext,desc1,f_aipuserid_sender,f_aipuserid_rec,no1,caption,date1,lettertext," &
                           "f_lwplanletterid,f_lwplanid,regdate,regtime,f_aipuserid_reg) VALUES (" & _
                            sd(cmbCodeStep.SelectedValue).ToString.Trim & ",'" & _
                           Replace(v_codeQ, "'", "''") & "','" & _
                           Replace(txtDescTaeed.Text, "'", "''") & "'," & _
                           sd(cmbUserSender.SelectedValue).ToString.Trim & "," & _
                           sd(cmbUser_rec.SelectedValue).ToString.Trim & ",'" & _
                           Replace(txtNo1.Text.Trim, "'", "''") & "','" & _
                            Replace(txtCaption.Text, "'", "''") & "','" & _
                           Replace(txtDate1.Text, "'", "''") & "','" & _
                           Replace(rtf1.Rtf, "'", "''") & "'," & _
                           "null," & _
                           v_planId & ",'" & _
                            getDate() & "',ltrim(CONVERT(time,SYSDATETIME()))," & _
                           g_UserCurr.UserId.ToString.Trim & ") ", v_source & ".insertLetter.plnId." & v_planId.Trim)
                ' The new id is taken as the highest id whose sender, receiver and registrar
                ' match, narrowed by no1 and date1 only when those boxes are filled. If nothing
                ' matches, Rows(0) throws and the Catch shows the error. Because editForm reloads
                ' the row, a fresh save also writes a view log entry.
                editForm(getDT("select top 1 id from lwplanletter where f_aipuserid_sender=" & sd(cmbUserSender.SelectedValue).ToString.Trim & _
                               " AND f_aipuserid_rec=" & sd(cmbUser_rec.SelectedValue).ToString.Trim & _
                               " AND f_aipuserid_reg=" & g_UserCurr.UserId.ToString.Trim & _
                               IIf(txtNo1.Text.Trim.Equals(""), "", " AND no1 like '" & Replace(txtNo1.Text.Trim, "'", "''") & "' ") & _
                               IIf(txtDate1.Text.Trim.Equals(""), "", " AND date1 like '" & Replace(txtDate1.Text.Trim, "'", "''") & "' ") & _
                               " order by id desc ", v_source & ".getLetterId").Rows(0)(0).ToString.Trim)
            Else
                ' Update path rewrites the editable columns of the existing row by id; the
                ' registration date, time and user stay as first inserted.
                SQLExecCMD("update lwplanletter set" & _
                      " querytext='" & Replace(v_codeQ, "'", "''") & "'" & _
                          ",f_lwCodificationStepid=" & sd(cmbCodeStep.SelectedValue).ToString.Trim & _
                          ",f_aipuserid_sender=" & sd(cmbUserSender.SelectedValue).ToString.Trim & _
                          ",f_aipuserid_rec=" & sd(cmbUser_rec.SelectedValue).ToString.Trim & _
                          ",no1='" & Replace(txtNo1.Text, "'", "''") & "'" & _
                          ",caption='" & Replace(txtCaption.Text, "'", "''") & "'" & _
                          ",date1='" & Replace(txtDate1.Text, "'", "''") & "'" & _
                          ",lettertext='" & Replace(rtf1.Rtf, "'", "''") & "'" & _
                          ",f_lwplanid=" & v_planId.Trim & _
                           "  where id=" & v_Id.Trim, v_source & ".updateLetter.plnId." & v_planId.Trim & ".Id." & v_Id)

            End If
            ' Reached only when the database call did not throw; an exception skips both the event
            ' and the success message.
            RaiseEvent Action(Me, "save")
            MsgBox("ثبت با موفقيت انجام شد", MsgBoxStyle.Information, "موفقيت در ثبت")
        Catch ex As Exception
            MsgBox("ثبت با خطا شد" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "بروز خطا در ثبت")
        End Try

    End Sub


    ''' <summary>
    ''' Returns the form to a new, unsaved letter without touching v_planId or v_callerName.
    ''' </summary>
    Public Sub newForm()
        v_Id = "0"
        v_codeQ = ""

        v_dtLawPlan = Nothing

        ' Clears direct children and one level inside GroupBoxes; controls nested deeper are not
        ' reached. A grid keeps its table but loses its rows.
        For Each ctl As Control In Me.Controls
            If TypeOf (ctl) Is TextBox Then
                ctl.Text = ""
            ElseIf TypeOf (ctl) Is ComboBox Then
                ctl.Text = ""
                CType(ctl, ComboBox).SelectedIndex = -1
            ElseIf TypeOf (ctl) Is DataGridView Then
                Dim dtGrid As DataTable = CType(DirectCast(ctl, DataGridView).DataSource, DataTable)
                If dtGrid IsNot Nothing Then
                    dtGrid.Rows.Clear()
                End If
            ElseIf TypeOf (ctl) Is CheckBox Then
                CType(ctl, CheckBox).Checked = False
            ElseIf TypeOf (ctl) Is GroupBox Then
                For Each ctlgb As Control In ctl.Controls
                    If TypeOf (ctlgb) Is TextBox Then
                        ctlgb.Text = ""

                    ElseIf TypeOf (ctlgb) Is ComboBox Then
                        ctlgb.Text = ""
                        CType(ctlgb, ComboBox).SelectedIndex = -1
                    ElseIf TypeOf (ctlgb) Is CheckBox Then
                        CType(ctlgb, CheckBox).Checked = False
                    ElseIf TypeOf (ctlgb) Is DataGridView Then
                        Dim dt As DataTable = CType(DirectCast(ctlgb, DataGridView).DataSource, DataTable)
                        If dt IsNot Nothing Then
                            dt.Rows.Clear()
                        End If
                    End If
                Next
            End If
        Next
        ' The code step combo becomes editable again for a new letter, and referral stays off
        ' until editForm loads a saved row.
        txtNo1.Focus()
        cmbCodeStep.SelectedIndex = -1
        cmbCodeStep.Enabled = True
        btnReferTo.Enabled = False
    End Sub

    ''' <summary>
    ''' Fills the controls from one letter row, then records that it was viewed. Throws when the id
    ''' does not match exactly one row.
    ''' </summary>
    Public Sub editForm(ByVal a_id As Integer)
        Dim v_source As String = v_callerName & Me.Name & ".editForm.Id." & a_id.ToString.Trim
        Dim vDT As DataTable = getDT("select * from lwplanletter where id=" & a_id.ToString, v_source)
        If vDT.Rows.Count = 1 Then
            v_Id = vDT.Rows(0)("id").ToString().Trim()
            txtNo1.Text = sd(vDT.Rows(0)("no1"))
            txtCaption.Text = sd(vDT.Rows(0)("caption"))
            txtDate1.Text = sd(vDT.Rows(0)("date1"))
            rtf1.Rtf = sd(vDT.Rows(0)("lettertext"))
            cmbUser_rec.SelectedValue = sd(vDT.Rows(0)("f_aipuserid_rec"))
            cmbUserSender.SelectedValue = sd(vDT.Rows(0)("f_aipuserid_sender"))
            cmbCodeStep.SelectedValue = sd(vDT.Rows(0)("f_lwCodificationStepid"))
            txtDescTaeed.Text = sd(vDT.Rows(0)("desc1"))
            v_planId = sd(vDT.Rows(0)("f_lwplanid"))
            v_codeQ = sd(vDT.Rows(0)("querytext"))

            txtId.Text = v_Id
            txtRegDateTime.Text = sd(vDT.Rows(0)("regdate")) & " " & sd(vDT.Rows(0)("regtime"))
            ' Step values above 4 leave the combo editable and values of 4 or below lock it. This
            ' mirrors the change handler, which enables send, view and delete only at 4 or below.
            cmbCodeStep.Enabled = cmbCodeStep.SelectedValue > 4
            btnReferTo.Enabled = True

            ' A log row is always written. The letter's view date and time are stamped only when
            ' the current user is its receiver, and both statements go out in one SQLExecCMD call.
            Dim qu = New System.Text.StringBuilder("")
            qu.Append(" insert into lwplanletterreferLog " & _
                          " (f_lwplanletterid,regdate,regtime,f_aipuserid,username,logcap,logdesc) values(" & _
                                "" & v_Id.ToString.Trim & "" & _
                                ",'" & getDate() & "'" & _
                                ",ltrim(CONVERT(time,SYSDATETIME()))" & _
                                "," & g_UserCurr.UserId.ToString.Trim & "" & _
                                ",'" & Replace(g_UserCurr.usrname, "'", "''") & "'" & _
                                ",'مشاهده نامه','') " & vbCrLf)

            If sd(vDT.Rows(0)("f_aipuserid_rec")).ToString.Trim.Equals(g_UserCurr.UserId.ToString.Trim) Then
                qu.Append(" update  lwplanletter  " & _
                                " set  viewdate='" & getDate() & "'" & _
                                ",viewtime=ltrim(CONVERT(time,SYSDATETIME()))" & _
                                "  where id=" & v_Id.Trim & " " & vbCrLf)

            End If


            SQLExecCMD(qu.ToString, v_source & ".insertLogViewLetterQ.AND.updateViewLetterDateTimeQ")

            qu.Clear()
            qu = Nothing
            ' Runs after the combo values are set, so the change handler fired during loading
            ' cannot re-enable these buttons. They are turned off when the current user is both
            ' sender and registrar.
            If sd(vDT.Rows(0)("f_aipuserid_sender")).ToString.Trim.Equals(g_UserCurr.UserId.ToString.Trim) AndAlso sd(vDT.Rows(0)("f_aipuserid_reg")).ToString.Trim.Equals(g_UserCurr.UserId.ToString.Trim) Then
                btnPlanReferSave.Enabled = False
                btnPlanReferSend.Enabled = False
                btnDellwlawplan_planletter.Enabled = False
            End If
        Else
            Throw New Exception("اطلاعات با شناسه درخواستي وجود ندارد")
        End If
    End Sub

    ''' <summary>
    ''' A permission setup error is shown, but loading still continues.
    ''' </summary>
    Private Sub frmTaskRefer_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            g_UserCurr.setTrustyFormCTLs(Me, Me.Name)
            g_UserCurr.setTrustyFormMenues(Me, Me.Name)
        Catch ex As Exception
            MsgBox("خطا در دسترسي ها!!!" & vbCrLf & "جهت جلوگيري از مشکلات حتما به مدير سامانه اطلاع دهيد" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "")
        End Try
        v_capForm = Me.Text
        ' Each user combo gets its own copy of the list table. The sender defaults to the current
        ' user and the receiver starts empty.
        setCombo(cmbUserSender, g_UserCurr.dtUserListAccessed4Letter.Copy, "usrCap", "id")
        setCombo(cmbUser_rec, g_UserCurr.dtUserListAccessed4Letter.Copy, "usrCap", "id")
        cmbUserSender.SelectedValue = g_UserCurr.UserId.ToString
        cmbUser_rec.SelectedIndex = -1

        Dim dtCdfStep = g_UserCurr.dtCodificationStep.Copy
        setCombo(cmbCodeStep, dtCdfStep, "c", "id")

    End Sub

    ''' <summary>
    ''' Shared by the receiver and code step combos, but only the step value decides the three
    ''' buttons.
    ''' </summary>
    Private Sub cmbUser_rec_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbUser_rec.SelectedIndexChanged, cmbCodeStep.SelectedIndexChanged
        btnPlanReferSend.Enabled = cmbCodeStep.SelectedValue <= 4
        btnPlanView.Enabled = cmbCodeStep.SelectedValue <= 4
        btnDellwlawplan_planletter.Enabled = cmbCodeStep.SelectedValue <= 4
    End Sub

    ''' <summary>
    ''' Needs the letter's query text. Opens the plan list form as an MDI child and asks it to show
    ''' the approved codification for this letter id.
    ''' </summary>
    Private Sub btnPlanView_Click(sender As Object, e As EventArgs) Handles btnPlanView.Click
        If v_codeQ.Trim.Equals("") Then
            MsgBox("اطلاعات تنقيحي پيوست اين نامه نميباشد", MsgBoxStyle.Critical, "عدم وجود اطلاعات پيوست")
        Else
            WaitCursorMDI()
            Try


                Dim f As frmSectionWithPlnList = New frmSectionWithPlnList()
                f.v_callerName = v_callerName & Me.Name & ".LetterPlansView."
                f.MdiParent = g_mdiForm
                f.Show()
                ' Set after Show, so the child's Load has already run before the plan, date and
                ' letter id are applied.
                f.cmbPlan.SelectedValue = v_planId
                f.txtDateTCode.Text = txtDate1.Text
                f.showApprovedCodification(v_Id.Trim)
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "")
            End Try
            DefCursorMDI()
        End If
    End Sub

    ''' <summary>
    ''' Runs v_codeQ and links each returned id to this letter in lwlawplan_planletter, refusing
    ''' when links already exist.
    ''' </summary>
    Private Sub sendLetter()
        WaitCursorMDI()
        If v_codeQ.Trim.Equals("") Then
            MsgBox("اطلاعات تنقيحي پيوست اين نامه نميباشد", MsgBoxStyle.Critical, "عدم وجود اطلاعات پيوست")
            DefCursorMDI()
            Exit Sub
        End If
        v_dtLawPlan = getDT(v_codeQ, v_callerName & Me.Name & ".ApprovedLetter.sendLetter.getCodificationDT")
        If v_dtLawPlan Is Nothing OrElse v_dtLawPlan.Rows.Count = 0 Then
            DefCursorMDI()
            MsgBox("اطلاعاتي جهت تائيد و ارسال وجود ندارد", MsgBoxStyle.Critical, "")
            Exit Sub
        End If
        If v_dtLawPlan Is Nothing OrElse v_dtLawPlan.Rows.Count = 0 Then
            DefCursorMDI()
            MsgBox("امکان ارسال وجود ندارد", MsgBoxStyle.Critical, "اطلاعات مورد نظر در دسترس نيست")
            Exit Sub
        End If
        Dim v_strInsertBulk As New System.Text.StringBuilder("")
        Dim cntTotal As Long = v_dtLawPlan.Rows.Count
        Dim i As Long = 0L
        Try
            ' Guard against double sending: any existing link row for this letter stops the send.
            ' deleteSendedLetter removes those rows and allows it again.
            If getDT("select count(*) c from lwlawplan_planletter where f_lwplanletterid=" & v_Id.Trim, v_callerName & Me.Name & ".ApprovedLetter.sendLetter.getExistSentRecords.LetterID." & v_Id).Rows(0)(0) > 0 Then
                DefCursorMDI()
                MsgBox("اطلاعات قبلا ارسال شده است و " & vbCrLf & "امکان ارسال  مجدد وجود ندارد", MsgBoxStyle.Critical, "تکرار در ارسال اطلاعات!!!")
                Exit Sub
            End If

            ' Ids are gathered into a comma list and flushed every 200 rows as one INSERT ...
            ' SELECT from lwlawplan. Rows 1, 201, 401 and so on start a fresh list after each
            ' flush and take no leading comma. For 450 rows, flushes happen at 200 and 400, and
            ' the last 50 go out after the loop.
            For Each dr As DataRow In v_dtLawPlan.Rows
                i += 1
                If i > 1 AndAlso (i - 1) Mod 200 <> 0 Then
                    v_strInsertBulk.Append("," & dr("id").ToString.Trim)
                Else
                    v_strInsertBulk.Append(dr("id").ToString.Trim)
                End If

                If i Mod 200 = 0 Then
                    SQLExecCMD(" INSERT INTO lwlawplan_planletter (f_lwlawplanid,f_lwplanletterid,f_aipuserid,regdate,regtime,desc1)" & _
                                  " select id," & _
                                   v_Id.Trim & "," & _
                                   g_UserCurr.UserId.ToString.Trim & ",'" & _
                                   getDate() & "'" & _
                                   ",ltrim(CONVERT(time,SYSDATETIME()))" & _
                                   ",'' from lwlawplan" & _
                                   " where id in (" & v_strInsertBulk.ToString.Trim & ") ", v_callerName & Me.Name & ".ApprovedLetter.sendLetter.insertInto.lwlawplan_planletter.LetterID." & v_Id & ".CNT." & i.ToString.Trim)
                    v_strInsertBulk.Clear()
                End If
                ' Progress shows in the caption as the current count and the total.
                Me.Text = v_capForm & " (" & i.ToString.Trim & " از " & cntTotal.ToString.Trim & " ) "
            Next

            ' A remainder is left unless the count is an exact multiple of 200. In that case every
            ' batch already went out in the loop, and only a beep follows.
            If i Mod 200 <> 0 Then
                SQLExecCMD(" INSERT INTO lwlawplan_planletter (f_lwlawplanid,f_lwplanletterid,f_aipuserid,regdate,regtime,desc1)" & _
                                  " select id," & _
                                   v_Id.Trim & "," & _
                                   g_UserCurr.UserId.ToString.Trim & ",'" & _
                                   getDate() & "'" & _
                                   ",ltrim(CONVERT(time,SYSDATETIME()))" & _
                                   ",'' from lwlawplan" & _
                                   " where id in (" & v_strInsertBulk.ToString.Trim & ") ", v_callerName & Me.Name & ".ApprovedLetter.sendLetter.insertInto.lwlawplan_planletter.LetterID." & v_Id & ".CNT." & i.ToString.Trim)
                v_strInsertBulk.Clear()
            Else
                Beep()
            End If
            MsgBox("ارسال با موفقيت انجام شد", MsgBoxStyle.Information, "ارسال گردآوري انجام شد")
        Catch ex As Exception
            MsgBox("بروز خطا در ارسال اطلاعات" & vbCrLf & ex.Message, MsgBoxStyle.Information, "بروز خطا در ارسال گردآوري")
        End Try
        DefCursorMDI()

    End Sub


    Private Sub btnPlanReferSend_Click(sender As Object, e As EventArgs) Handles btnPlanReferSend.Click
        sendLetter()
    End Sub

    ''' <summary>
    ''' After a Yes answer, deletes every link row for this letter, which lets sendLetter run for it
    ''' again.
    ''' </summary>
    Private Sub deleteSendedLetter()
        WaitCursorMDI() : WaitCursor(Me)
        Try
            If MsgBox("آيا از حذف اطلاعات بارگذاري شده مسمئن هستيد؟", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "حذف اطلاعات کدگذاري شده؟") = MsgBoxResult.Yes Then
                SQLExecCMD(" delete from lwlawplan_planletter" & _
                              " where f_lwplanletterid=" & v_Id, v_callerName & Me.Name & ".ApprovedLetter.sendLetter.deleteAll.lwlawplan_planletter.LetterID." & v_Id)
                MsgBox("حذف با موفقيت انجام شد", MsgBoxStyle.Information, "حذف اطلاعات ارسالي مرحله  گردآوري انجام شد")
            End If
        Catch ex As Exception
            MsgBox("بروز خطا در حذف اطلاعات ارسالي" & vbCrLf & ex.Message, MsgBoxStyle.Information, "بروز خطا در حذف اطلاعات ارسالي گردآوري")
        End Try
        DefCursor(Me)
        DefCursorMDI()
    End Sub

    Private Sub btnDellwlawplan_planletter_Click(sender As Object, e As EventArgs) Handles btnDellwlawplan_planletter.Click
        deleteSendedLetter()
    End Sub


    Private Sub btnReferTo_Click(sender As Object, e As EventArgs) Handles btnReferTo.Click
        refer2User()
    End Sub
    ''' <summary>
    ''' Only a saved letter can be referred. Opens the referral form as an MDI child with this
    ''' letter id and the current user as sender.
    ''' </summary>
    Private Sub refer2User()
        If v_Id.Trim.Equals("") OrElse v_Id.Trim.Equals("0") OrElse v_Id.Trim.Equals("-1") Then
            showMSG("قبل از ثبت نامه امکان ارجاع وجود ندارد", "اشکال در ارجاع")
        Else

            WaitCursor(Me)
            Try
                Dim f As frmNORVEVIATaskReferTo = New frmNORVEVIATaskReferTo()
                f.MdiParent = g_mdiForm
                f.v_callerName = v_callerName & Me.Name & ".refer2User."
                ' newForm runs before Show, while the letter id and sender are set after Show has
                ' run the child's Load.
                f.newForm()
                f.Show()
                f.v_letterId = v_Id
                f.cmbUserSender.SelectedValue = g_UserCurr.UserId.ToString
                Application.DoEvents()
            Catch ex As Exception
            End Try
            ' Any exception while opening the child is ignored, and the wait cursor is restored
            ' either way.
            DefCursor(Me)
        End If

    End Sub

End Class
