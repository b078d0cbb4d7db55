' Removes, in bulk, the plan codings that one user attached to the sections of one law, for one
' chosen plan code. The law is first looked up by its serial number through getApproved, which
' stores its id and number in v_lawID and v_lawSNO. removePlan refuses to run unless the typed
' number still matches the stored one. Both delete buttons share removePlan, which checks the
' selections, counts the matching lwlawplan rows, asks for confirmation with that count, and then
' either marks the rows with recstate -1 or deletes them. The plan and user lists are filled on
' load, and the user list is locked to the current user unless the
' hasAcceseToDelPlanAllSecOtherUser permission is granted.
Partial Public Class frmPlanRemoveAllSecALaw
    Inherits frmNORVEVIACommon
    ''' <summary>
    ''' -1 means no law has been looked up, or the last lookup found nothing; only getApproved sets
    ''' it to a real value.
    ''' </summary>
    Public v_lawSNO As Long = -1
    Public v_lawID As Long = -1
    ''' <summary>
    ''' Prefix for the trace tag passed to every query, so the logged function name shows which form
    ''' opened this one.
    ''' </summary>
    Public v_callerName As String = ""

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Only the text boxes are cleared; v_lawID and v_lawSNO keep their values, but removePlan
    ''' still refuses to run while txtSNO is empty.
    ''' </summary>
    Public Sub newForm()
        txtCaption.Text = ""
        txtSNO.Text = ""
    End Sub

    Private Sub frmPlanRemoveAllSecALaw_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            '-----------Activating User trusty----------
            g_UserCurr.setTrustyFormCTLs(Me, Me.Name)
            g_UserCurr.setTrustyFormMenues(Me, Me.Name)
            '----------End of Activating User trusty----------
        Catch ex As Exception
            MsgBox("خطا در دسترسي ها!!!" & vbCrLf & "جهت جلوگيري از مشکلات حتما به مدير سامانه اطلاع دهيد" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "")
        End Try
        ' Lets the form paint before the combo queries run.
        System.Windows.Forms.Application.DoEvents()

        setComboPlan()
    End Sub

    Private Sub setComboPlan()
        Dim l_cFuncName As String = v_callerName & Me.Name & ".setComboPlan"
        WaitCursor(Me)
        Try
            Dim dtPlanAll As DataTable = NORVEVIATanghihCommon.getDTPlanTreeList(l_cFuncName)
            setCombo(cmbPlan, dtPlanAll.Copy, "caption", "id")

            setCombo(cmbUser, g_UserCurr.dtUserListAccessed.Copy, "usrcap", "id")
            ' Defaults the user combo to the current user; the combo value is the id column, so
            ' the id is compared as a string.
            cmbUser.SelectedValue = g_UserCurr.UserId.ToString
            If g_UserCurr.getTrusty("hasAcceseToDelPlanAllSecOtherUser") Then
                cmbUser.Enabled = True
            Else
                cmbUser.Enabled = False
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "خطا در پر کردن کومبو کدهاي موضوعي(پلان)")
        End Try
        DefCursor(Me)
        ' Runs even after a failed fill; the first plan is selected when one exists, otherwise
        ' nothing is selected.
        cmbPlan.SelectedIndex = -1
        If cmbPlan.Items.Count > 0 Then cmbPlan.SelectedIndex = 0
    End Sub

    Private Sub btnDelLogical_Click(sender As System.Object, e As System.EventArgs) Handles btnDelLogical.Click
        If MsgBox("آيا از حذف مطمئن هستيد؟", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "اطمينان از حذف؟؟") <> MsgBoxResult.Yes Then Exit Sub

        WaitCursorMDI()
        WaitCursor(Me)
        removePlan(True)
        DefCursor(Me)
        DefCursorMDI()
    End Sub
    ''' <summary>
    ''' The checks run in a fixed order and each stops at its first failure, so nothing is counted
    ''' or changed until every selection is valid and the looked-up law still matches the typed
    ''' number.
    ''' </summary>
    Private Sub removePlan(ByVal a_isLogicalRemove As Boolean)
        Try
            If Not chkIsPrinary.Checked AndAlso Not chkIsSecondaryPlan.Checked Then
                MsgBox("لطفا اصلي و فرعي بودن کد مورد نظر را مشخص کنيد", MsgBoxStyle.Critical, "عدم انتخاب صحيح اصلي -فرعي")
                Exit Sub
            End If
            If cmbPlan.SelectedIndex < 0 Then
                MsgBox("لطفا کد مورد نظر را مشخص کنيد", MsgBoxStyle.Critical, "عدم انتخاب صحيح کد موضوعي")
                Exit Sub
            End If
            If cmbUser.SelectedIndex < 0 Then
                MsgBox("لطفا کاربر مورد نظر را مشخص کنيد", MsgBoxStyle.Critical, "عدم انتخاب صحيح کاربر")
                Exit Sub
            End If
            If txtSNO.Text.Trim.Equals("") Then
                MsgBox("لطفا شماره مصوبه مورد نظر را وارد کنيد", MsgBoxStyle.Critical, "عدم درج شماره مصوبه")
                Exit Sub
            End If
            If v_lawID.ToString.Trim.Equals("") OrElse v_lawID = -1 Then
                MsgBox("لطفا مصوبه مورد نظر را پيدا کرده سپس ادامه دهيد", MsgBoxStyle.Critical, "عدم مشاهده مصوبه")
                Exit Sub
            End If

            ' This parses as (v_lawSNO = Val(txtSNO.Text)) = False, so it triggers when the two
            ' differ. For example, law 120 was looked up and then 121 was typed without pressing
            ' Enter.
            If v_lawSNO = Val(txtSNO.Text) = False Then
                MsgBox("لطفا مصوبه مورد نظر را پيدا کرده سپس ادامه دهيد" & vbCrLf & "توجه: شماره مصوبه مشاهده شده " & v_lawSNO.ToString.Trim & " با شماره فعلي " & txtSNO.Text.Trim & " همخواني ندارد", MsgBoxStyle.Critical, "ش مصوبه مشاهده شده: " & v_lawSNO.ToString.Trim & " ش مصوبه فعلي: " & txtSNO.Text.Trim)
                Exit Sub

            End If

            Dim l_addedPlanState As String = ""
            ' A logical remove skips rows that are already marked -1, so they are neither counted
            ' nor marked again; a NULL recstate counts as a live row.
            Dim l_addedRecState As String = If(a_isLogicalRemove, " AND (recstate IS NULL OR recstate<>-1) ", "")
            ' If both boxes are checked, there is no planstate filter. If only the primary box is
            ' checked, planstate=1 is used. Otherwise only the secondary box can be checked,
            ' because the first check rejected none, so planstate=2 is used.
            If chkIsPrinary.Checked AndAlso chkIsSecondaryPlan.Checked Then
                'Do nothing
            ElseIf chkIsPrinary.Checked Then

                l_addedPlanState = " AND planstate=1 "
            Else
                l_addedPlanState = " AND planstate=2 "
            End If

            ' Matches on the usrname column of the selected user row, not on the displayed usrcap,
            ' and only on sections whose law is v_lawID. The count uses exactly the filters of the
            ' later update or delete, so the confirmed number is the number affected.
            Dim l_dtCount As DataTable = getDT("select count(*) c from lwlawplan where username = '" & toSqlText(cmbUser.SelectedItem("usrname")) & "' " & l_addedPlanState & l_addedRecState & " and f_lwlawsecid in (select id from lwsectionf where F_LWLAWID=" & v_lawID.ToString.Trim & "  ) and f_lwplanid=" & cmbPlan.SelectedValue.ToString.Trim, v_callerName & Me.Name & ".removePlan.getCount.plnId." & cmbPlan.SelectedValue.ToString.Trim & ".usr." & cmbUser.SelectedText & ".userDeleterId." & g_UserCurr.UserId.ToString.Trim)
            ' count(*) always returns one row, so row 0 exists even when nothing matches.
            If l_dtCount.Rows(0)(0) = 0 Then
                showMSG("اطلاعاتي براي حذف وجود ندارد", "تعداد کدگذاري قابل حذف")
                Exit Sub
            End If
            If MsgBox("تعداد " & l_dtCount.Rows(0)(0).ToString.Trim & " کدگذاري حذف خواهد شد " & vbCrLf & "آيا مطمئن هستيد؟", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "تعداد کدگذاري قابل حذف " & l_dtCount.Rows(0)(0).ToString.Trim) <> MsgBoxResult.Yes Then Exit Sub
            If a_isLogicalRemove Then
                Dim l_cFuncName As String = v_callerName & Me.Name & ".removePlanLogical.plnId." & cmbPlan.SelectedValue.ToString.Trim & ".usr." & cmbUser.SelectedText & ".userDeleterId." & g_UserCurr.UserId.ToString.Trim
                ' Records who deleted the rows and when: the date comes from getDate() and the
                ' time from the database's SYSDATETIME().
                SQLExecCMD(" update lwlawplan set recstate=-1,username_deleter='" & toSqlText(g_UserCurr.usrname) & "',regdatedel='" & toSqlText(getDate()) & "',regtimedel=CONVERT(time,SYSDATETIME())  where username = '" & toSqlText(cmbUser.SelectedItem("usrname")) & "' " & l_addedPlanState & l_addedRecState & " and f_lwlawsecid in (select id from lwsectionf where F_LWLAWID=" & v_lawID.ToString.Trim & "  ) and f_lwplanid=" & cmbPlan.SelectedValue.ToString.Trim, l_cFuncName)
            Else
                Dim l_cFuncName As String = v_callerName & Me.Name & ".removePlanPhysical.plnId." & cmbPlan.SelectedValue.ToString.Trim & ".usr." & cmbUser.SelectedText & ".userDeleterId." & g_UserCurr.UserId.ToString.Trim
                ' A physical delete asks a third time because the rows cannot be restored.
                If MsgBox("اين حذف قابل برگشت نيست، آيا از حذف مطمئن هستيد؟", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "اطمينان از حذف غيرقابل برگشت؟؟") <> MsgBoxResult.Yes Then Exit Sub
                ' l_addedRecState is empty here, so rows already marked -1 are removed too.
                SQLExecCMD(" delete from lwlawplan where username = '" & toSqlText(cmbUser.SelectedItem("usrname")) & "' " & l_addedPlanState & " and f_lwlawsecid in (select id from lwsectionf where F_LWLAWID =" & v_lawID.ToString.Trim & " ) and f_lwplanid=" & cmbPlan.SelectedValue.ToString.Trim, l_cFuncName)

            End If

            MsgBox("حذف با موفقيت انجام شد", MsgBoxStyle.Information, "موفقيت در انجام عمليات")

        Catch ex As Exception
            MsgBox("حذف با خطا مواجه شد" & vbCrLf & ex.Message, MsgBoxStyle.Information, "خطا در انجام عمليات")
        End Try
    End Sub

    ''' <summary>
    ''' Doubles each single quote so the value stays inside its SQL string literal, e.g. O'Neil
    ''' becomes O''Neil.
    ''' </summary>
    Private Function toSqlText(ByVal a_value As Object) As String
        Return Convert.ToString(a_value).Replace("'", "''")
    End Function

    Private Sub btnDelPhysical_Click(sender As System.Object, e As System.EventArgs) Handles btnDelPhysical.Click
        If MsgBox("آيا از حذف مطمئن هستيد؟", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "اطمينان از حذف؟؟") <> MsgBoxResult.Yes Then Exit Sub

        WaitCursorMDI()
        WaitCursor(Me)
        removePlan(False)
        DefCursor(Me)
        DefCursorMDI()
    End Sub

    ''' <summary>
    ''' An empty box does nothing, leaving v_lawID and v_lawSNO unchanged.
    ''' </summary>
    Private Sub getApproved()

        If txtSNO.Text.Trim.Equals("") Then Exit Sub

        WaitCursorMDI()
        WaitCursor(Me)
        Try

            ' Only the numeric value of the box reaches the SQL: Val("12abc") is 12, which is
            ' formatted with the invariant culture as "12".
            Dim dtAppveds As DataTable = getDT("select id,caption c,approvedate d , approverdesc s,lawno l , sno n  from lwlaw where sno=" & Val(txtSNO.Text).ToString(System.Globalization.CultureInfo.InvariantCulture), v_callerName & Me.Name & ".getApproved.Sno." & txtSNO.Text.Trim)
            If dtAppveds.Rows.Count = 0 Then
                MsgBox("مصوبه با شماره " & vbCrLf & txtSNO.Text & vbCrLf & "پيدا نشد!!", MsgBoxStyle.Information, "عدم وجود مصوبه مورد نظر")
                ' Resetting both fields to -1 blocks removePlan until a law is found.
                v_lawID = -1
                v_lawSNO = -1
                txtCaption.Text = ""
            Else

                txtCaption.Text = sd(dtAppveds.Rows(0)("c")).ToString.Trim & vbCrLf & "---------------------------------" & _
                                  vbCrLf & "تاريخ تصويب:" & sd(dtAppveds.Rows(0)("d")).ToString.Trim & _
                                  vbCrLf & "مرجع تصويب:" & sd(dtAppveds.Rows(0)("s")).ToString.Trim & _
                                  vbCrLf & "ش نهاد:" & sd(dtAppveds.Rows(0)("l")).ToString.Trim & _
                                  vbCrLf & "شماره مصوبه تنقيح:" & sd(dtAppveds.Rows(0)("n")).ToString.Trim

                v_lawID = sd(dtAppveds.Rows(0)("id")).ToString.Trim
                ' Stores the number as it was typed, so removePlan can detect a later edit of the
                ' box.
                v_lawSNO = Val(txtSNO.Text)
            End If
        Catch ex As Exception
            showErrorMSG(ex, "دريافت اطلاعات مصوبه شماره " & txtSNO.Text)
        End Try
        DefCursor(Me)
        DefCursorMDI()
    End Sub

    Private Sub btnShowApproved_Click(sender As System.Object, e As System.EventArgs) Handles btnShowApproved.Click
        getApproved()
    End Sub

    Private Sub txtSNO_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtSNO.KeyPress
        ' Enter (character code 13) runs the same lookup as the Show button.
        If Asc(e.KeyChar) = Keys.Enter Then getApproved()
    End Sub

    Private Sub btnShowCodificationForm_Click(sender As System.Object, e As System.EventArgs) Handles btnShowCodificationForm.Click
        showCodification(txtSNO.Text)
    End Sub

    ''' <summary>
    ''' Uses the raw text, not v_lawSNO, so it can open a law that was never looked up here; Val of
    ''' non-numeric text is 0 and is rejected.
    ''' </summary>
    Private Sub showCodification(ByVal a_lwLawSNO As String)
        Try

            If (a_lwLawSNO.Trim.Equals("") OrElse Val(a_lwLawSNO) <= 0) Then
                MsgBox("مصوبه جهت نمایش در فرم کدیفیکاسیون درست انتخاب نشده است", MsgBoxStyle.Critical, "اشکال در انتخاب مصوبه")
                Exit Sub
            End If
            ' Opens the management form as an MDI child, loads its data, copies this form's plan
            ' and user selections into it, then moves it to the law with that serial number.
            Dim frmShowLaws As frmNORVEVIAApprovedManagement = New frmNORVEVIAApprovedManagement
            frmShowLaws.v_callerName = v_callerName & Me.Name & ".lwCodific."
            frmShowLaws.MdiParent = g_mdiForm
            frmShowLaws.Show()
            frmShowLaws.loadData()
            frmShowLaws.cmbPlan.SelectedValue = cmbPlan.SelectedValue
            frmShowLaws.cmbUser.SelectedValue = cmbUser.SelectedValue
            frmShowLaws.gotoLawWithSNO(a_lwLawSNO, True)
            Application.DoEvents()
        Catch ex As Exception
            MsgBox("بروز خطا:" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "خطا در نمایش مصوبه")
        End Try
    End Sub
End Class
