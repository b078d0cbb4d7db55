' Event handlers for a form that loads railway-import records into the grid dgv1, compares them
' with the law table, and then writes notes, section-plan links, status updates and law types back
' to the databases. Each loading button sets the shared field v_gridDataType, and the double-click
' handler reads it to decide which column names to use and which detail form to open. The filter
' checkbox and the context-menu handlers only act once a grid has been loaded; each exits when
' dgv1.DataSource is Nothing. The batch loops show progress in the form title and call
' Application.DoEvents, so the UI stays responsive during long runs. txtPlanId supplies the plan
' id for processing and for the forms that are opened.
Imports System.Text
Partial Public Class frmRailWayImport
    Inherits System.Windows.Forms.Form

#Region "Var"
#End Region


    Private Sub btnInternal_ErrorList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInternal_ErrorList.Click
        v_gridDataType = 1
        Dim v_sqlWhStrSno As String = ""
        Dim v_sqlWhStrCap As String = ""
        Dim v_sqlWhStrDate As String = ""
        If Me.chkIsSnoNull.Checked Then
            v_sqlWhStrSno = " r.sno is null "
        End If
        If Me.chkIsCapNotSame.Checked Then
            v_sqlWhStrCap = " ltrim(rtrim(l.caption))<>ltrim(rtrim(r.caption)) "
        End If
        If Me.chkIsDateNotSame.Checked Then
            v_sqlWhStrDate = " r.approveddate<>l.APPROVEDATELast "
        End If
        ' If the caption condition is empty, v_sqlWhStrDate keeps only the date condition, or
        ' stays empty.
        If Not v_sqlWhStrCap.Trim.Equals("") Then
            v_sqlWhStrDate = v_sqlWhStrCap & IIf(v_sqlWhStrDate.Trim.Equals(""), "", " AND " & v_sqlWhStrDate)
        End If
        If Not v_sqlWhStrDate.Trim.Equals("") Then
            v_sqlWhStrSno = IIf(v_sqlWhStrSno.Trim.Equals(""), v_sqlWhStrDate, v_sqlWhStrSno & " OR (" & v_sqlWhStrDate & ") ")
        End If
        ' Default when nothing is checked: captions that differ while the approval dates are
        ' equal.
        If v_sqlWhStrSno.Trim.Equals("") Then
            v_sqlWhStrSno = "  ltrim(rtrim(l.caption))<>ltrim(rtrim(r.caption)) and r.approveddate=l.APPROVEDATELast  "
        End If
        ' The left join keeps railway rows that have no matching law, which leaves lawcap null.
        ' diffDesc starts as an empty placeholder column and is filled by the loop below.
        Dim v_sql As String = "select r.id,r.caption railcap,l.caption lawcap,r.approveddate,l.APPROVEDATELast,'' diffDesc,r.sno from RailWay_GhanoonRel r left join lwlaw l on l.sno=r.sno  WHERE " & v_sqlWhStrSno

        Dim v_dt As DataTable = getSQLiteNahadDT(v_sql, Nothing, "")



        ' The table is bound before the diffs are computed, so the count shows at once and
        ' diffDesc fills in place afterwards.
        v_dt.DefaultView.AllowDelete = False
        v_dt.DefaultView.AllowNew = False
        dgv1.DataSource = v_dt
        txtResualtCount.Text = v_dt.Rows.Count
        Application.DoEvents()

        For Each row As DataRow In v_dt.Rows
            ' Only the law caption is trimmed before the word comparison; the railway caption is
            ' passed untrimmed.
            row("diffDesc") = NORVEVIATanghihCommon.getDiffWords(sd(row("railcap")).ToString, sd(row("lawcap")).ToString.Trim)
            row.EndEdit()
        Next

    End Sub

    ''' <summary>
    ''' Rows are read through DefaultView because the grid shows the view, which chkIsNotShowSame
    ''' may filter, so e.RowIndex follows view order rather than v_dt.Rows order. Grid type 5 has no
    ''' branch, so double-clicking does nothing there.
    ''' </summary>
    Private Sub dgv1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv1.CellDoubleClick

        Dim v_dt As DataTable = dgv1.DataSource
        Dim v_rowIndex As Integer = e.RowIndex
        If v_dt Is Nothing OrElse v_rowIndex < 0 Then
            Exit Sub
        End If
        ' Type 1 grids come from RailWay_GhanoonRel. The caption/date pair is used to list laws
        ' with the same caption in a modal dialog.
        If v_gridDataType = 1 Then
            Dim v_cap As String = sd(v_dt.DefaultView(v_rowIndex)("railcap")).ToString.Trim
            Dim v_date As String = sd(v_dt.DefaultView(v_rowIndex)("approveddate")).ToString.Trim
            Dim v_frm As New frmApprovedSameList
            v_frm.v_Id = sd(v_dt.DefaultView(v_rowIndex)("id")).ToString.Trim
            v_frm.txtCaption.Text = v_cap
            v_frm.txtDate.Text = v_date
            v_frm.txtSno.Text = sd(v_dt.DefaultView(v_rowIndex)("sno")).ToString.Trim
            v_frm.dgv1.DataSource = NORVEVIATanghihCommon.getLawDTSameCap(v_cap, v_date)
            v_frm.Text = v_cap
            v_frm.v_cap = v_cap
            v_frm.ShowDialog()
        ElseIf v_gridDataType = 2 Then
            Dim v_sno As String = sd(v_dt.DefaultView(v_rowIndex)("sno")).ToString.Trim
            Dim v_frm As New frmApprovalsPlaning
            v_frm.MdiParent = Me.MdiParent
            v_frm.txtLawNo.Text = v_sno
            v_frm.search()
            v_frm.Show()
            v_frm.cmbPlan.SelectedValue = txtPlanId.Text

        ElseIf v_gridDataType = 3 Or v_gridDataType = 4 Then
            Dim v_cap As String = sd(v_dt.DefaultView(v_rowIndex)("titlerail")).ToString.Trim
            Dim v_date As String = sd(v_dt.DefaultView(v_rowIndex)("appdaterail")).ToString.Trim
            Dim v_frm As New frmApprovedSameList
            v_frm.v_Id = sd(v_dt.DefaultView(v_rowIndex)("id")).ToString.Trim
            v_frm.txtCaption.Text = v_cap
            v_frm.txtDate.Text = v_date
            v_frm.txtSno.Text = sd(v_dt.DefaultView(v_rowIndex)("sno")).ToString.Trim
            v_frm.dgv1.DataSource = NORVEVIATanghihCommon.getLawDTSameCap(v_cap, v_date)
            v_frm.Text = v_cap
            v_frm.v_cap = v_cap
            v_frm.v_tblName = "approvedrailway"
            v_frm.ShowDialog()


        End If
    End Sub

    ''' <summary>
    ''' Hides rows whose diffDesc is empty, meaning rows where no word differences were found. Only
    ''' the type 1 grid fills diffDesc. The count shown is the view count, so it reflects the
    ''' filter.
    ''' </summary>
    Private Sub chkIsShowSame_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkIsNotShowSame.CheckedChanged
        Dim v_dt As DataTable = dgv1.DataSource
        If v_dt Is Nothing Then
            Exit Sub
        End If
        If chkIsNotShowSame.Checked Then
            v_dt.DefaultView.RowFilter = " not diffDesc ='' "
        Else
            v_dt.DefaultView.RowFilter = ""
        End If
        txtResualtCount.Text = v_dt.DefaultView.Count
    End Sub

    ''' <summary>
    ''' Reads the MySQL connection settings with fallback defaults. The port falls back to whatever
    ''' v_mysqlPort already holds.
    ''' </summary>
    Private Sub btnSQL2MySQL_2WebSite_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSQL2MySQL_2WebSite.Click

        v_mysqlDB = getAppSetting("MySqlDatabase", "railway")
        v_mysqlPass = getAppSetting("MySqlPassword", "<mysql-password>")
        v_mysqlServer = getAppSetting("MySqlServer", "127.0.0.1")
        v_mysqlPort = getAppSetting("MySqlPort", v_mysqlPort)
        v_mysqlUser = getAppSetting("MySqlUser", "root")


        Dim v_total As Integer = 0
        Dim v_sendTotal As Integer = 0
        Dim v_sendOk As Integer = 0
        Dim v_txt As String = Me.Text
        Try
            Me.Text = "در حال خواندن اطلاعات از اس کيو ال جدول :  RailWay_GhanoonRel ...."
            Application.DoEvents()
            Application.DoEvents()
            ' Only rows that have an sno are sent. The status lookup table is read once, before
            ' the loop, and reused for every row.
            Dim v_dt_sql As DataTable = getDT("select * from RailWay_GhanoonRel where not sno is null", "")
            Dim v_dt_mysql_Status As DataTable = getmysqlDT("select id,caption from btauthenticitystatus")

            v_total = v_dt_sql.Rows.Count
            Me.Text = "تعداد " & v_total.ToString.Trim & " رکورد بارگذاري شد از اس کيو ال "
            Application.DoEvents()
            Application.DoEvents()
            For Each row_sql As DataRow In v_dt_sql.Rows

                v_sendTotal = v_sendTotal + 1

                ' Blank sno or the literal text "null" counts as missing; the row is skipped with
                ' a beep but is still counted as processed.
                If sd(row_sql("sno")).ToString.Trim.Equals("") OrElse sd(row_sql("sno")).ToString.Trim.Equals("null") Then
                    Beep()
                Else
                    Dim v_dt_mysql_One As DataTable = getmysqlDT("select id from lawapproved where sno = " & row_sql("sno").ToString.Trim)
                    ' Only an exact single match by sno is updated. Zero or several matches only
                    ' beep.
                    If v_dt_mysql_One.Rows.Count = 1 Then
                        Dim v_statId As String = ""
                        For Each row As DataRow In v_dt_mysql_Status.Rows
                            ' The status is matched by substring: the first status caption
                            ' contained in laststatus wins. If one caption contains another, the
                            ' row order of btauthenticitystatus decides which id is used.
                            If row_sql("laststatus").ToString.Contains(row("caption").ToString.Trim) Then
                                v_statId = row("id").ToString.Trim
                                Exit For
                            End If
                        Next
                        If Not v_statId.Trim.Equals("") Then
                            mysqlExec("update lawapproved set f_authenticitystatusid=" & v_statId & " where id=" & v_dt_mysql_One.Rows(0)("id").ToString.Trim)
                        End If

                        ' Counted as sent whenever exactly one match exists, even when no status
                        ' matched and no update ran.
                        v_sendOk = v_sendOk + 1
                    Else
                        Beep()
                    End If
                End If

                Me.Text = " از تعداد رکورد " & v_total.ToString.Trim & "، تعداد " & v_sendTotal.ToString.Trim _
                    & " پردازش شده  و تعداد " & v_sendOk.ToString.Trim & " ارسال شده است ..... "
                Application.DoEvents()
                Application.DoEvents()

            Next


            MsgBox("convert sql 2 mysql ok", MsgBoxStyle.Information, "انتقال اطلاعات به وب سايت با موفقيت انجام شد")

        Catch ex As Exception
            MsgBox("convert sql 2 mysql error :" & vbNewLine & ex.Message, MsgBoxStyle.Critical, "انتقال اطلاعات به وب سايت انجام نشد")
        End Try
        ' Runs after both success and failure, so it restores the original title and appends the
        ' final counts.
        Me.Text = v_txt & "   از تعداد رکورد " & v_total.ToString.Trim & "، تعداد " & v_sendTotal.ToString.Trim _
                    & " پردازش شده  و تعداد " & v_sendOk.ToString.Trim & " ارسال گرديد "
    End Sub

    ''' <summary>
    ''' The button is enabled only when the current user holds the permission keyed
    ''' "FormName.ButtonName". The grid becomes type 5.
    ''' </summary>
    Private Sub btnReg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReg.Click
        v_gridDataType = 5
        btnInternalApproved.Enabled = g_UserCurr.getTrusty(Me.Name & "." & btnInternalApproved.Name)
        mogharrartProcessSecPlan()

    End Sub

    ''' <summary>
    ''' Loads incomplete rows that have an sno, shows them, and processes them only after a Yes
    ''' confirmation. There is no Try here, so an exception stops the loop after the earlier rows
    ''' have already been written.
    ''' </summary>
    Private Sub btnProcessRepSec_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnProcessRepSec.Click
        v_gridDataType = 2
        Dim v_txt As String = Me.Text
        Dim v_sqlWhStrSno As String = ""
        v_sqlWhStrSno = " not sno is null and iscompleted=0 "
        Dim v_sql_Sel As String = "select * from RailWay_GhanoonRel WHERE " & v_sqlWhStrSno
        Dim v_dt_Sel As DataTable = getSQLiteNahadDT(v_sql_Sel, Nothing, "")
        v_dt_Sel.DefaultView.AllowDelete = False
        v_dt_Sel.DefaultView.AllowNew = False
        dgv1.DataSource = v_dt_Sel
        txtResualtCount.Text = v_dt_Sel.Rows.Count
        Application.DoEvents()
        Dim v_reslt As MsgBoxResult = MsgBox("آيا پردازش موارد زير انجام شود؟", MsgBoxStyle.YesNo, "?")
        If v_reslt <> MsgBoxResult.Yes Then
            Exit Sub
        End If

        Dim v_proced As Integer = 0
        For Each row As DataRow In v_dt_Sel.Rows
            v_proced = v_proced + 1
            If row("sno") = 101322 Or row("sno") = 10475 Or row("sno") = 10570 Then
                Beep()

            End If

            ' The note gathers the caption, approval date, related sections, status and revision
            ' text on separate lines. The tanghih id and status id are both derived from the
            ' laststatus text.
            Dim v_txtNote As String = "يادداشت:"
            v_txtNote = v_txtNote & "عنوان:" & sd(row("caption")).ToString.Trim & vbNewLine
            v_txtNote = v_txtNote & "تاريخ تصويب:" & sd(row("approveddate")).ToString.Trim & vbNewLine
            v_txtNote = v_txtNote & "احکام مرتبط:" & sd(row("sectionrel")).ToString.Trim & vbNewLine
            v_txtNote = v_txtNote & "وضعيت:" & sd(row("laststatus")).ToString.Trim & vbNewLine
            v_txtNote = v_txtNote & "توضيحات تنقيحي:" & sd(row("desc1")).ToString.Trim & vbNewLine
            NORVEVIATanghihCommon.insertLawNote(v_txtNote, NORVEVIATanghihCommon.getLawIDFromSNO(row("sno")), NORVEVIATanghihCommon.getLawTanghihIdRailWa(row("laststatus")), NORVEVIATanghihCommon.getLawStatusIdRailWa(row("laststatus")))
            ' Val returns 0 when txtPlanId is not numeric, so the plan id passed here is 0 in that
            ' case.
            NORVEVIATanghihCommon.processRelSec(row, row("sno"), sd(row("sectionrel")).ToString.Trim, Val(txtPlanId.Text))

            Me.Text = v_txt & "   از تعداد رکورد " & txtResualtCount.Text.Trim & "، تعداد " & v_proced.ToString.Trim & " پردازش شده "

            Application.DoEvents()
        Next


    End Sub
    Private Sub dgv1_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv1.CellContentClick

    End Sub

    ''' <summary>
    ''' Works on the current cell's row in the view and refuses rows without an sno, whether DBNull,
    ''' blank or the text "null". The management form is shown and its data loaded before it
    ''' navigates to the law.
    ''' </summary>
    Private Sub mnu_Codofication_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_Codofication.Click
        If Me.dgv1.CurrentCell Is Nothing Then
            Exit Sub
        End If
        Dim v_rowIndex As Integer = dgv1.CurrentCell.RowIndex
        Dim v_dt As DataTable = dgv1.DataSource
        If v_rowIndex < 0 OrElse v_dt Is Nothing Then
            Exit Sub
        End If
        If IsDBNull(v_dt.DefaultView(v_rowIndex)("sno")) OrElse sd(v_dt.DefaultView(v_rowIndex)("sno")).ToString.Trim.Equals("") OrElse sd(v_dt.DefaultView(v_rowIndex)("sno")).ToString.ToLower.Trim.Equals("null") Then
            MsgBox("مصوبه معادل در بانک پيدا نشده است!!!", MsgBoxStyle.Critical, "sno = null")
            Exit Sub
        End If
        Dim v_frm As New RenteFen.frmNORVEVIAApprovedManagement
        v_frm.MdiParent = Me.MdiParent
        v_frm.Show()
        v_frm.loadData()
        v_frm.gotoLawWithSNO(v_dt.DefaultView(v_rowIndex)("sno"), True)

        v_frm.cmbPlan.SelectedValue = txtPlanId.Text

    End Sub

    ''' <summary>
    ''' Unlike the double-click path, this works for every grid type and does not check for a
    ''' missing sno, so a blank sno is passed to the search.
    ''' </summary>
    Private Sub mnu_ApprovalsPlanning_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_ApprovalsPlanning.Click

        Dim v_dt As DataTable = dgv1.DataSource
        If Me.dgv1.CurrentCell Is Nothing Then
            Exit Sub
        End If
        Dim v_rowIndex As Integer = dgv1.CurrentCell.RowIndex

        If v_dt Is Nothing OrElse v_rowIndex < 0 Then
            Exit Sub
        End If

        Dim v_sno As String = sd(v_dt.DefaultView(v_rowIndex)("sno")).ToString.Trim
        Dim v_frm As New frmApprovalsPlaning
        v_frm.MdiParent = Me.MdiParent
        v_frm.txtLawNo.Text = v_sno
        v_frm.search()
        v_frm.Show()
        v_frm.cmbPlan.SelectedValue = txtPlanId.Text

    End Sub

    ''' <summary>
    ''' An empty file name means the dialog was cancelled.
    ''' </summary>
    Private Sub btnProtocols_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnProtocols.Click
        v_gridDataType = 3
        btnInternalApproved.Enabled = g_UserCurr.getTrusty(Me.Name & "." & btnInternalApproved.Name)
        Dim v_dia As New OpenFileDialog
        v_dia.CheckFileExists = True
        v_dia.ShowDialog()
        If v_dia.FileName.Trim.Equals("") Then
            Exit Sub
        End If
        convertWord2SQL(v_dia.FileName)
    End Sub

    Private Sub btnProtocols_SecPlan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnProtocols_SecPlan.Click
        v_gridDataType = 4
        btnInternalApproved.Enabled = g_UserCurr.getTrusty(Me.Name & "." & btnInternalApproved.Name)

        protocolsProcessSecPlan()
    End Sub
    ''' <summary>
    ''' Loads approvedrailway rows whose law has no section linked in lwlawplan to plan id 761 and
    ''' whose bodyrailsecids is null. Choosing No exits inside the Try, so the closing message at
    ''' the end is not shown.
    ''' </summary>
    Private Sub protocolsProcessSecPlan()
        Try
            Dim v_dt As DataTable = getDT("select * from approvedrailway where sno in (select sno from lwlaw where id not in (select f_lwlawid from lwsection where id in (select f_lwlawsecid from lwlawplan where f_lwplanid=761 ))) and  bodyrailsecids is null", "")
            txtResualtCount.Text = v_dt.Rows.Count.ToString.Trim
            v_dt.DefaultView.AllowNew = False
            dgv1.DataSource = v_dt
            Application.DoEvents()

            Dim v_reslt As MsgBoxResult = MsgBox("آيا پردازش موارد زير انجام شود؟", MsgBoxStyle.YesNo, "?")
            If v_reslt <> MsgBoxResult.Yes Then
                Exit Sub
            End If

            For Each row As DataRow In v_dt.Rows
                Dim v_txtNote As String = "يادداشت:"
                v_txtNote = v_txtNote & "عنوان:" & sd(row("titlerail")).ToString.Trim & vbNewLine
                v_txtNote = v_txtNote & "تاريخ تصويب:" & sd(row("appdaterail")).ToString.Trim & vbNewLine
                ' Line breaks in the body are turned into "<br/>" for the note text.
                v_txtNote = v_txtNote & "احکام مرتبط:" & Replace(sd(row("bodyrail")).ToString.Trim, vbNewLine, "<br/>") & vbNewLine
                v_txtNote = v_txtNote & "وضعيت:" & sd(row("statuscaprail")).ToString.Trim & vbNewLine
                ' insertLawNote sits outside the inner Try, so a failure here reaches the outer
                ' Catch and ends the loop.
                NORVEVIATanghihCommon.insertLawNote(v_txtNote, NORVEVIATanghihCommon.getLawIDFromSNO(row("sno")), NORVEVIATanghihCommon.getLawTanghihIdRailWa(row("statuscaprail")), NORVEVIATanghihCommon.getLawStatusIdRailWa(row("statuscaprail")))

                ' Failures while linking sections are reported per row and the loop continues. The
                ' message shows the title, the start of the body cut by mmLeft with g_taghtiCNT,
                ' and the error.
                Try

                    NORVEVIATanghihCommon.processSecPlanViaSecText(sd(row("sno")), sd(row("bodyrail")), txtPlanId.Text)

                Catch ex As Exception
                    MsgBox(row("titlerail") & vbNewLine & mmLeft(row("bodyrail"), g_taghtiCNT) & vbNewLine & ex.Message, MsgBoxStyle.Critical, "خطا در پردازش قانون " & sd(row("sno")).ToString.Trim)

                End Try


            Next
        Catch ex As Exception
            ' After an outer error, the closing message below is still shown.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "خطا در پردازش قوانين بين الملل")

        End Try
        MsgBox("خاتمه پردازش", MsgBoxStyle.Information, "پردازش قوانین بین الملل")

    End Sub
    ''' <summary>
    ''' The processing matches protocolsProcessSecPlan, but the rows come from RailWayMoghar2. That
    ''' table must therefore provide titlerail, appdaterail, bodyrail, statuscaprail and sno.
    ''' </summary>
    Private Sub mogharrartProcessSecPlan()
        Try
            Dim v_dt As DataTable = getDT("select * from approvedrailway where sno in (select sno from lwlaw where id not in (select f_lwlawid from lwsection where id in (select f_lwlawsecid from lwlawplan where f_lwplanid=761 ))) and  bodyrailsecids is null", "")
            v_dt = getDT("select * from RailWayMoghar2 where radif is not null and not sno1 is null", "")
            txtResualtCount.Text = v_dt.Rows.Count.ToString.Trim
            v_dt.DefaultView.AllowNew = False
            dgv1.DataSource = v_dt
            Application.DoEvents()

            Dim v_reslt As MsgBoxResult = MsgBox("آيا پردازش موارد زير انجام شود؟", MsgBoxStyle.YesNo, "?")
            If v_reslt <> MsgBoxResult.Yes Then
                Exit Sub
            End If

            For Each row As DataRow In v_dt.Rows
                Dim v_txtNote As String = "يادداشت:"
                v_txtNote = v_txtNote & "عنوان:" & sd(row("titlerail")).ToString.Trim & vbNewLine
                v_txtNote = v_txtNote & "تاريخ تصويب:" & sd(row("appdaterail")).ToString.Trim & vbNewLine
                v_txtNote = v_txtNote & "احکام مرتبط:" & Replace(sd(row("bodyrail")).ToString.Trim, vbNewLine, "<br/>") & vbNewLine
                v_txtNote = v_txtNote & "وضعيت:" & sd(row("statuscaprail")).ToString.Trim & vbNewLine
                NORVEVIATanghihCommon.insertLawNote(v_txtNote, NORVEVIATanghihCommon.getLawIDFromSNO(row("sno")), NORVEVIATanghihCommon.getLawTanghihIdRailWa(row("statuscaprail")), NORVEVIATanghihCommon.getLawStatusIdRailWa(row("statuscaprail")))

                Try

                    NORVEVIATanghihCommon.processSecPlanViaSecText(sd(row("sno")), sd(row("bodyrail")), txtPlanId.Text)

                Catch ex As Exception
                    MsgBox(row("titlerail") & vbNewLine & mmLeft(row("bodyrail"), g_taghtiCNT) & vbNewLine & ex.Message, MsgBoxStyle.Critical, "خطا در پردازش قانون " & sd(row("sno")).ToString.Trim)

                End Try


            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "خطا در پردازش قوانين بين الملل")

        End Try
        MsgBox("خاتمه پردازش", MsgBoxStyle.Information, "پردازش قوانین بین الملل")

    End Sub

    ''' <summary>
    ''' The success message appears only when updateProtocolLawType returns, because it rethrows any
    ''' error. Afterwards the cursor and the title are reset, since the update wrote progress into
    ''' the title.
    ''' </summary>
    Private Sub btnUpdateProtocolLawType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdateProtocolLawType.Click
        WaitCursor(Me)
        Try
            updateProtocolLawType()
            showMSG("بروزرساني انواع مصوبات موافقتنامه هاي بين المللي با موفقيت انجام شد", "بروزرساني انواع مصوبات موافقتنامه هاي بين المللي")

        Catch ex As Exception
            showErrorMSG(ex, "بروزرساني انواع مصوبات موافقتنامه هاي بين المللي")

        End Try
        DefCursor(Me)
        Me.Text = v_capForm
        Application.DoEvents()


    End Sub

    ''' <summary>
    ''' Builds a single batch: BEGIN TRANSACTION, one update per row, then COMMIT, sent in one
    ''' SQLExecCMD call. For example, 3 rows produce 5 statements. With no rows nothing is sent. The
    ''' title progress counts statements appended, not executed; execution happens only after the
    ''' loop.
    ''' </summary>
    Private Sub updateProtocolLawType()
        Dim total As Integer = 0
        Dim v_totalProcessed As Integer = 0
        Try

            Dim dt As DataTable = getDT("select originid,statuscaprail from approvedrailway where sno is not null ", "")
            total = dt.Rows.Count
            Dim v_sqlStr As New StringBuilder(" BEGIN TRANSACTION " & vbNewLine)


            For Each row As DataRow In dt.Rows

                v_sqlStr.Append(" update lwlaw set f_lwlawtypeid=5 where id=" & row("originid").ToString.Trim & " " & vbNewLine)

                v_totalProcessed = v_totalProcessed + 1
                Me.Text = v_capForm & " " & v_totalProcessed.ToString.Trim & " of " & total.ToString.Trim & " proccessing .... "
                Application.DoEvents()

            Next
            v_sqlStr.Append(" COMMIT TRANSACTION " & vbNewLine)
            If total > 0 Then SQLExecCMD(v_sqlStr.ToString, "")


        Catch ex As Exception
            ' Rethrows so that btnUpdateProtocolLawType_Click can show the error.
            Throw
        End Try

    End Sub

End Class
