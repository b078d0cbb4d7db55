''' <summary>
''' A Windows form that corrects an existing lwlawConfirm record or adds a new law record to that
''' table. The caller fills the public vp_ fields, above all vp_lwId and vp_row, then calls prepair.
''' prepair switches the controls between edit mode and new-record mode and loads the record and its
''' lwlawConfirmLog copies into gv1. Double-clicking a grid row copies that row into the controls
''' and into vp_lwId. Saving either snapshots and updates the record or validates and inserts a new
''' one, then writes the form values back into vp_row and may raise Action with "reorder".
''' </summary>
Public Class frmNORVEVIAApprovedConfirmEdit
    ''' <summary>
    ''' Raised with the edited row as sender; the only request raised here is "reorder", and only
    ''' when the row's "rn" value is 0 after saving.
    ''' </summary>
    Public Event Action(ByRef a_sender As Object, ByVal a_request As String)
    ''' <summary>
    ''' Used as the caption of the success and error messages; the grid double-click replaces it
    ''' with the chosen row's caption.
    ''' </summary>
    Public vp_lwCap As String = ""
    ''' <summary>
    ''' Record id as text; "0", "" and "-1" all mean new-record mode, in both prepair and the save
    ''' handler.
    ''' </summary>
    Public vp_lwId As String = ""
    Public vp_lwDate As String = ""
    Public vp_lwapproverId As String = ""
    ''' <summary>
    ''' The caller's row that every save writes back into, using the same column keys as the aliases
    ''' in prepair's query; it must be set before any save.
    ''' </summary>
    Public vp_row As System.Data.DataRow = Nothing
    ''' <summary>
    ''' True once a grid row has been loaded; prepair and Save-and-close set it back to False.
    ''' </summary>
    Dim vp_isEditApprovedConfirmLogId As Boolean = False
    ''' <summary>
    ''' Shared by Save and Save-and-close; only the sender decides whether the form closes
    ''' afterwards. l_sql collects comma-joined SET fragments for the update path.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click, btnSaveAndClose.Click
        ' Label used in the success and error messages; the insert branch replaces it so both
        ' messages name the operation actually attempted.
        Dim l_mode As String = "ويرايش مصوبه"
        Try
            Dim l_sql As String = ""
            Dim l_tmpSQL As String = ""

            ' A checked box accepts the original caption and blanks caption1; otherwise the edited
            ' text is stored with single quotes doubled so it stays inside the SQL literal.
            If (chkIsCapValid.Checked) Then
                l_tmpSQL = " isConfirmedCap=1,caption1='' "
            Else
                l_tmpSQL = " isConfirmedCap=0,caption1='" + txtCaptionEdited.Text.Replace("'", "''") + "' "
            End If
            ' A comma is added only when l_sql already has content, so the first fragment stands
            ' alone and each later one is joined with a comma.
            l_sql += IIf(l_sql.Equals(""), "", ",").ToString + l_tmpSQL

            If (chkIsDateValid.Checked) Then
                l_tmpSQL = " isConfirmedDate=1,approvedate1='' "
            Else
                l_tmpSQL = " isConfirmedDate=0,approvedate1='" + txtDateValid.Text.Replace("'", "''") + "' "
            End If
            l_sql += IIf(l_sql.Equals(""), "", ",").ToString + l_tmpSQL

            ' When the approver is accepted, the corrected approver id is stored as -1 and its
            ' text is blanked.
            If (chkIsApproverIdValid.Checked) Then
                l_tmpSQL = " isConfirmedApproverId=1,approverdesc1='' ,F_CMORGANIZATIONIDApprover1=-1 "
            Else
                ' A correction needs a chosen approver; without one the method leaves before any
                ' database write.
                If (cmbApproverNew.SelectedItem Is Nothing) Then
                    MsgBox("لطفا اصلاح مرجع تصويب را بدرستي انجام دهيد و انتخاب فرماييد", MsgBoxStyle.Critical, "عدم انتخاب صحيح مرجع تصويب درست و اصلاحي ")
                    Exit Sub
                End If
                ' The display text comes from the item's "c" column, and the id comes from
                ' SelectedValue, which is added unquoted as a number.
                l_tmpSQL = " isConfirmedApproverId=0,approverdesc1='" + cmbApproverNew.SelectedItem("c").ToString.Trim.Replace("'", "''") + "' ,F_CMORGANIZATIONIDApprover1=" + cmbApproverNew.SelectedValue.ToString.Trim
            End If
            l_sql += IIf(l_sql.Equals(""), "", ",").ToString + l_tmpSQL


            ' Audit fields: the current user id, regDate from mdlDB.getDate, and regTime taken
            ' from the server clock in the SQL itself.
            l_sql += IIf(l_sql.Equals(""), "", ",").ToString + "f_aipuserid_update=" + mdlDB.g_UserCurr.UserId.ToString.Trim + ",regDate='" + mdlDB.getDate + "', regTime=ltrim(CONVERT(time,SYSDATETIME())) "
            ' This law-type fragment stays in l_tmpSQL and is not appended here; the update
            ' statement puts it first. With every box checked the update reads "update
            ' lwlawConfirm set  isConfirmedIsLaw=1 , isConfirmedCap=1,caption1='' , ... where id="
            ' followed by the id.
            If (chkIsLawValid.Checked) Then
                l_tmpSQL = " isConfirmedIsLaw=1 "
            Else
                l_tmpSQL = " isConfirmedIsLaw=0 " _
                + " ,  ISLAW=" + IIf(chkIsLaw.Checked, "1", "0").ToString _
                + ",ISREGULATION=" + IIf(chkIsReg.Checked, "1", "0").ToString _
                + ",ISOPINION=" + IIf(chkIsOpinion.Checked, "1", "0").ToString _
                + ",ISCONGRESS=" + IIf(chkIsISCONGRESS.Checked, "1", "0").ToString _
                + ",ISCORRECTIONLETTER=" + IIf(chkIsISCORRECTIONLETTER.Checked, "1", "0").ToString _
                + ",isLawTasmim=" + IIf(chkisTasmimGhanooni.Checked, "1", "0").ToString _
                + ",isLawOther=" + IIf(chkIsLawOtherType.Checked, "1", "0").ToString
            End If
            l_sql += IIf(l_sql.Equals(""), "", ",").ToString + " folderno='" + txtFolderNo.Text.Trim.Replace("'", "''") + "' "
            l_sql += IIf(l_sql.Equals(""), "", ",").ToString + " folderdesc='" + txtFolderDesc.Text.Trim.Replace("'", "''") + "' "

            ' Edit mode. The current row is copied into lwlawConfirmLog before the update, so the
            ' log keeps the state from before this save. "select *" maps columns by position, so
            ' both tables need matching column order.
            If ((vp_lwId.Trim.Equals("0") = False And vp_lwId.Trim.Equals("") = False) And vp_lwId.Trim.Equals("-1") = False) Then
                mdlDB.SQLExecCMD("insert into lwlawConfirmLog  select * from lwlawConfirm where id=" + vp_lwId, Me.Name + ".save.InsertBeforeConfirm.lwLawID" + vp_lwId.Trim.Trim)
                l_sql = "update lwlawConfirm set " + l_tmpSQL + "," + l_sql + " where id=" + vp_lwId
                mdlDB.SQLExecCMD(l_sql, Me.Name + ".save.updateConfirmedLaw.lwLawID" + vp_lwId)
            Else
                ' New-record mode: caption, date, approver and the law flag are checked in turn,
                ' and the first failure shows a message and exits before anything is written.
                l_mode = "درج مصوبه جديد"
                If txtcaption.Text.Trim.Equals("") Then
                    mdlDB.showMSG("عنوان مصوبه نميتواند خالي باشد", "اطلاعات را درست و کامل وارد کنيد")
                    Exit Sub
                End If
                ' The date must be exactly 10 characters and not later than mdlDB.getDate. This is
                ' a text comparison, so it follows calendar order only when both values share the
                ' same zero-padded layout.
                If (txtDate.Text.Trim.Equals("") = False And txtDate.Text.Trim.Length = 10) = False OrElse txtDate.Text.Trim > mdlDB.getDate Then
                    mdlDB.showMSG("تاريخ تصويب مصوبه را بصورت صحيح وارد نماييد", "اطلاعات را درست و کامل وارد کنيد")
                    Exit Sub
                End If
                If (cmbApprover.SelectedItem Is Nothing Or cmbApprover.SelectedValue Is Nothing) Then
                    mdlDB.showMSG("مرجع تصويب مصوبه را با دقت و بصورت صحيح وارد نماييد", "اطلاعات را درست و کامل وارد کنيد")
                    Exit Sub
                End If

                ' Only laws may be added here, so the isLaw value written below is always 1.
                If chkIsLaw.Checked = False Then
                    mdlDB.showMSG("شما فقط اجازه ثبت قانون را داريد و بايست تيک قانون را علامت بزنيد", "اطلاعات را درست و کامل وارد کنيد")
                    Exit Sub
                End If
                ' Values follow the column list of the insert in order: both type flags are 0,
                ' isAddedNew is 1, and all four confirmed flags are 1. The id is max(id)+1 read
                ' inside the statement, and approvedate and approvedateLast both take the entered
                ' date.
                l_sql = "0,0,1,'" + txtFolderNo.Text.Replace("'", "''") + "','" + txtFolderDesc.Text.Replace("'", "''") + "',0,0,0,0,1,1,1,1,(select max(id)+1 from lwlawConfirm),'" + _
                        txtcaption.Text.Replace("'", "''") + "','" + txtDate.Text.Trim.Replace("'", "''") + "','" + txtDate.Text.Trim.Replace("'", "''") + "'," + IIf(chkIsLaw.Checked, "1", "0").ToString + "," + cmbApprover.SelectedValue.ToString.Trim + ",'" + _
                            cmbApprover.SelectedItem("c").ToString.Trim.Replace("'", "''") + "' ," + mdlDB.g_UserCurr.UserId.ToString.Trim + ",'" + mdlDB.getDate + "', ltrim(CONVERT(time,SYSDATETIME())) "
                l_sql = "insert into lwlawConfirm  (isLawTasmim,isLawOther,isAddedNew,folderno,folderdesc,ISREGULATION,ISOPINION,ISCONGRESS,ISCORRECTIONLETTER  ,isConfirmedCap,isConfirmedDate,isConfirmedApproverId,isConfirmedIsLaw,id,caption,approvedate,approvedateLast,isLaw,F_CMORGANIZATIONIDApprover,approverdesc,f_aipuserid_update,regDate, regTime) VALUES(" + l_sql + ") "
                mdlDB.SQLExecCMD(l_sql, Me.Name + ".save.insertNewlaw.ConfirmedLaw.lwLawID" + vp_lwId)
                ' Marks the caller's row through its "jj" column.
                vp_row.Item("jj") = True
                ' Reads back the row just inserted, matching caption, date, law flag, user,
                ' approver and today's regDate among added rows. The newest id comes first, which
                ' gives the id and server-side regTime. If no row matches, Rows(0) throws and the
                ' Catch reports it.
                Dim l_dtInsert As System.Data.DataTable = mdlDB.getDT("select id, regTime from lwlawConfirm where isAddedNew<>0 AND caption = '" + txtcaption.Text.Replace("'", "''") + "' and approvedate like '" + txtDate.Text.Trim.Replace("'", "''") + "' and isLaw=" + IIf(chkIsLaw.Checked, "1", "0").ToString + " AND f_aipuserid_update=" + mdlDB.g_UserCurr.UserId.ToString.Trim + " AND F_CMORGANIZATIONIDApprover=" + cmbApprover.SelectedValue.ToString.Trim + " AND regDate like '" + mdlDB.getDate + "'  order by id desc", Me.Name + ".saveAddNew.getAddRecordOf.lwlawConfirm")
                vp_lwId = l_dtInsert.Rows(0).Item("id").ToString.Trim
                vp_row.Item("uu") = mdlDB.g_UserCurr.lname + " " + mdlDB.g_UserCurr.fname
                vp_row.Item("rd") = mdlDB.getDate
                vp_row.Item("rt") = l_dtInsert.Rows(0).Item("regTime").ToString.Trim
                vp_row.Item("id") = vp_lwId
                ' "rn" is set to 0 so the check after EndEdit raises "reorder" for every new
                ' record.
                vp_row.Item("rn") = 0
            End If

            ' Write-back shared by both modes; each key matches an alias in prepair's query, such
            ' as c, c1, ic, d1, d2, api and fd.
            vp_row.Item("c") = txtcaption.Text
            vp_row.Item("c1") = txtCaptionEdited.Text
            vp_row.Item("ic") = chkIsCapValid.Checked
            vp_row.Item("d1") = txtDate.Text
            vp_row.Item("d2") = txtDateValid.Text
            vp_row.Item("idt") = chkIsDateValid.Checked
            vp_row.Item("api") = cmbApprover.SelectedValue
            vp_row.Item("api1") = cmbApproverNew.SelectedValue
            ' "ap" and "ap1" are written only when a combo item is selected; otherwise the row
            ' keeps its previous text.
            If (cmbApprover.SelectedItem Is Nothing = False) Then
                vp_row.Item("ap") = cmbApprover.SelectedItem("c").ToString.Trim
            End If
            vp_row.Item("ia") = chkIsApproverIdValid.Checked
            If (cmbApproverNew.SelectedItem Is Nothing = False) Then
                vp_row.Item("ap1") = cmbApproverNew.SelectedItem("c").ToString.Trim
            End If

            vp_row.Item("fn") = txtFolderNo.Text
            vp_row.Item("fd") = txtFolderDesc.Text

            ' Commits the pending edits on vp_row before its "rn" value is read and the Action
            ' handler sees it.
            vp_row.EndEdit()
            ' In edit mode this depends on the "rn" value the caller's row already holds.
            If (vp_row.Item("rn") = 0) Then
                RaiseEvent Action(vp_row, "reorder")
            End If
            mdlDB.showMSG(" با موفقيت انجام شد " + l_mode, vp_lwCap)

            ' Plain Save keeps the form open. After an insert vp_lwId holds the new id, so a
            ' second Save in the same session takes the update path.
            If (sender Is btnSaveAndClose) Then
                vp_isEditApprovedConfirmLogId = False
                Me.Close()
            End If
        Catch ex As Exception
            ' Statements that already ran stay in effect; for example, a log copy made before a
            ' failed update is not undone.
            mdlDB.showErrorMSG(ex, "بروز خطا در فرآيند " + l_mode + " زير " + vbNewLine + vp_lwCap)
        End Try
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Must run after vp_lwId is set. In edit mode it locks the original caption, date and
    ''' approver. In new-record mode it checks and hides the correction controls, so the confirmed
    ''' fragments are built and then replaced by the insert.
    ''' </summary>
    Public Sub prepair()
        vp_isEditApprovedConfirmLogId = False

        If ((vp_lwId.Trim.Equals("0") = False And vp_lwId.Trim.Equals("") = False) And vp_lwId.Trim.Equals("-1") = False) Then
            Me.txtcaption.Enabled = False
            txtDate.Enabled = False
            cmbApprover.Enabled = False
        Else
            ' Changing Checked fires the matching CheckedChanged handler, which disables the
            ' correction control and clears it.
            chkIsApproverIdValid.Checked = True
            chkIsApproverIdValid.Visible = False
            cmbApproverNew.Visible = False
            lblApproverNew.Visible = False

            txtcaption.Enabled = True

            chkIsCapValid.Checked = True
            chkIsCapValid.Visible = False
            txtCaptionEdited.Visible = False
            lblcapnew.Visible = False

            chkIsDateValid.Checked = True
            chkIsDateValid.Visible = False
            txtDateValid.Visible = False
            lbldate.Visible = False

            chkIsLawValid.Checked = True
            chkIsLawValid.Visible = False
            chkIsReg.Visible = False
            chkIsOpinion.Visible = False
            chkIsISCORRECTIONLETTER.Visible = False
            chkIsISCONGRESS.Visible = False
            chkisTasmimGhanooni.Visible = False
            chkIsLawOtherType.Visible = False
            lblLawType.Visible = False

            txtcaption.Enabled = True
            txtDate.Enabled = True
            cmbApprover.Enabled = True
        End If
        Dim l_datatable As System.Data.DataTable
        ' Current record plus every logged snapshot with the same id, joined by UNION ALL. Both
        ' halves use identical aliases and isnull defaults, so the grid double-click can read
        ' either kind of row the same way.
        Dim l_sqlL As String = " Select isnull(l.folderdesc,'') fd,isnull(l.folderno,'') fn,isnull(u.lname,'')+' '+ isnull(u.fname,'') uu,l.id,l.CAPTION c,isnull(CAPTION1,'') c1,isnull(isConfirmedCap,0) ic,isnull(l.islaw,0) la,isnull(l.isConfirmedIsLaw,0) la1, ISNULL(l.APPROVEDATE,l.APPROVEDATELast) d1,isnull(isConfirmedDate,0) idt,ISNULL(l.APPROVEDATE1,'') d2,l.approverdesc ap,isnull(approverdesc1,'') ap1 ,isnull(isConfirmedApproverId,0) ia ,l.F_CMORGANIZATIONIDApprover api , isnull(F_CMORGANIZATIONIDApprover1,-1) api1 ,isnull(l.ISREGULATION,0) rg,isnull(l.ISCORRECTIONLETTER,0) lt,isnull(l.ISOPINION,0) oo,isnull(l.ISCONGRESS,0) cg,isnull(l.isLawTasmim,0) ts,isnull(l.isLawOther,0) ot from lwlawConfirm l    left join NORVEVIAUser u on u.id=l.f_aipuserid_update where l.id=" + vp_lwId.Trim() + " " + vbNewLine
        l_sqlL += " union all " + vbNewLine
        l_sqlL += " Select  isnull(l.folderdesc,'') fd,isnull(l.folderno,'') fn,isnull(u.lname,'')+' '+ isnull(u.fname,'') uu,l.id,l.CAPTION c,isnull(CAPTION1,'') c1,isnull(isConfirmedCap,0) ic,isnull(l.islaw,0) la,isnull(l.isConfirmedIsLaw,0) la1, ISNULL(l.APPROVEDATE,l.APPROVEDATELast) d1,isnull(isConfirmedDate,0) idt,ISNULL(l.APPROVEDATE1,'') d2,l.approverdesc ap,isnull(approverdesc1,'') ap1 ,isnull(isConfirmedApproverId,0) ia ,l.F_CMORGANIZATIONIDApprover api , isnull(F_CMORGANIZATIONIDApprover1,-1) api1,isnull(l.ISREGULATION,0) rg,isnull(l.ISCORRECTIONLETTER,0) lt,isnull(l.ISOPINION,0) oo,isnull(l.ISCONGRESS,0) cg,isnull(l.isLawTasmim,0) ts,isnull(l.isLawOther,0) ot from lwlawConfirmlog  l     left join NORVEVIAUser u on u.id=l.f_aipuserid_update where l.id= " + vp_lwId.Trim() + " " + vbNewLine
        l_datatable = mdlDB.getDT(l_sqlL, Me.Name + ".prepare.getLogDetail")
        ' Stops the grid from adding or deleting rows of the bound table.
        l_datatable.DefaultView.AllowNew = False
        l_datatable.DefaultView.AllowNew = False
        l_datatable.DefaultView.AllowDelete = False
        gv1.DataSource = l_datatable


    End Sub

    ''' <summary>
    ''' Unchecked means the approver needs correcting. The combo is enabled and, when empty, starts
    ''' from the original approver; checking the box clears it again so save writes -1.
    ''' </summary>
    Private Sub chkIsApproverIdValid_CheckedChanged(sender As Object, e As EventArgs) Handles chkIsApproverIdValid.CheckedChanged
        cmbApproverNew.Enabled = (chkIsApproverIdValid.Checked = False)
        If (cmbApproverNew.Enabled) Then
            If (cmbApproverNew.SelectedIndex = -1) Then
                cmbApproverNew.SelectedValue = cmbApprover.SelectedValue
            End If
            cmbApproverNew.Focus()
        Else
            cmbApproverNew.SelectedIndex = -1
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for the date: the corrected date is enabled and pre-filled from txtDate only
    ''' when blank, and checking the box empties it.
    ''' </summary>
    Private Sub chkIsDateValid_CheckedChanged(sender As Object, e As EventArgs) Handles chkIsDateValid.CheckedChanged
        txtDateValid.Enabled = (chkIsDateValid.Checked = False)
        If (txtDateValid.Enabled) Then
            If (txtDateValid.Text.Trim.Equals("")) Then
                txtDateValid.Text = txtDate.Text
            End If
            txtDateValid.Focus()
        Else
            txtDateValid.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' The six law-type boxes can be edited only while the law type is marked as not confirmed;
    ''' chkIsLaw itself is left as it is.
    ''' </summary>
    Private Sub chkIsLawValid_CheckedChanged(sender As Object, e As EventArgs) Handles chkIsLawValid.CheckedChanged
        chkIsISCONGRESS.Enabled = (chkIsLawValid.Checked = False)
        chkIsReg.Enabled = (chkIsLawValid.Checked = False)
        chkIsOpinion.Enabled = (chkIsLawValid.Checked = False)
        chkIsISCORRECTIONLETTER.Enabled = (chkIsLawValid.Checked = False)
        chkisTasmimGhanooni.Enabled = (chkIsLawValid.Checked = False)
        chkIsLawOtherType.Enabled = (chkIsLawValid.Checked = False)
    End Sub

    ''' <summary>
    ''' Same pattern for the caption: the corrected caption is pre-filled from txtcaption only when
    ''' blank and cleared when the box is checked.
    ''' </summary>
    Private Sub chkIsCapValid_CheckedChanged(sender As Object, e As EventArgs) Handles chkIsCapValid.CheckedChanged
        txtCaptionEdited.Enabled = (chkIsCapValid.Checked = False)
        If (txtCaptionEdited.Enabled) Then
            If (txtCaptionEdited.Text.Trim.Equals("")) Then
                txtCaptionEdited.Text = txtcaption.Text
            End If
            txtCaptionEdited.Focus()
        Else
            txtCaptionEdited.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Copies a grid row into the controls. The row index is resolved through DefaultView, so the
    ''' mapping still holds after the grid is sorted.
    ''' </summary>
    Private Sub gv1_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles gv1.CellMouseDoubleClick
        Dim l_datatable As System.Data.DataTable
        l_datatable = gv1.DataSource
        If (gv1.CurrentCell Is Nothing Or l_datatable Is Nothing) Then
            Exit Sub
        End If
        Dim i As Integer
        i = gv1.CurrentCell.RowIndex
        If (i < 0) Then
            Exit Sub
        End If
        Dim row As System.Data.DataRowView
        row = l_datatable.DefaultView.Item(i)
        ' Each flag counts as set for "1", "-1" or "true" in any case, so a bit value True, whose
        ' text is "True", checks the box, and 0 or "False" clears it.
        If (row("ic").ToString.Trim.Equals("1") = True Or row("ic").ToString.Trim.Equals("-1") = True Or row("ic").ToString.ToLower.Trim.Equals("true") = True) Then
            chkIsCapValid.Checked = True
        Else
            chkIsCapValid.Checked = False
        End If
        If (row("idt").ToString.Trim.Equals("1") = True Or row("idt").ToString.Trim.Equals("-1") = True Or row("idt").ToString.ToLower.Trim.Equals("true") = True) Then
            chkIsDateValid.Checked = True
        Else
            chkIsDateValid.Checked = False
        End If
        If (row("ia").ToString.Trim.Equals("1") = True Or row("ia").ToString.Trim.Equals("-1") = True Or row("ia").ToString.ToLower.Trim.Equals("true") = True) Then
            chkIsApproverIdValid.Checked = True
        Else
            chkIsApproverIdValid.Checked = False
        End If
        If (row("la").ToString.Trim.Equals("1") = True Or row("la").ToString.Trim.Equals("-1") = True Or row("la").ToString.ToLower.Trim.Equals("true") = True) Then
            chkIsLaw.Checked = True
        Else
            chkIsLaw.Checked = False
        End If
        If (row("la1").ToString.Trim.Equals("1") = True Or row("la1").ToString.Trim.Equals("-1") = True Or row("la1").ToString.ToLower.Trim.Equals("true") = True) Then
            chkIsLawValid.Checked = True
        Else
            chkIsLawValid.Checked = False
        End If
        If (row("rg").ToString.Trim.Equals("1") = True Or row("rg").ToString.Trim.Equals("-1") = True Or row("rg").ToString.ToLower.Trim.Equals("true") = True) Then
            chkIsReg.Checked = True
        Else
            chkIsReg.Checked = False
        End If
        If (row("lt").ToString.Trim.Equals("1") = True Or row("lt").ToString.Trim.Equals("-1") = True Or row("lt").ToString.ToLower.Trim.Equals("true") = True) Then
            chkIsISCORRECTIONLETTER.Checked = True
        Else
            chkIsISCORRECTIONLETTER.Checked = False
        End If
        If (row("oo").ToString.Trim.Equals("1") = True Or row("oo").ToString.Trim.Equals("-1") = True Or row("oo").ToString.ToLower.Trim.Equals("true") = True) Then
            chkIsOpinion.Checked = True
        Else
            chkIsOpinion.Checked = False
        End If
        If (row("cg").ToString.Trim.Equals("1") = True Or row("cg").ToString.Trim.Equals("-1") = True Or row("cg").ToString.ToLower.Trim.Equals("true") = True) Then
            chkIsISCONGRESS.Checked = True
        Else
            chkIsISCONGRESS.Checked = False
        End If
        If (row("ts").ToString.Trim.Equals("1") = True Or row("ts").ToString.Trim.Equals("-1") = True Or row("ts").ToString.ToLower.Trim.Equals("true") = True) Then
            chkisTasmimGhanooni.Checked = True
        Else
            chkisTasmimGhanooni.Checked = False
        End If
        If (row("ot").ToString.Trim.Equals("1") = True Or row("ot").ToString.Trim.Equals("-1") = True Or row("ot").ToString.ToLower.Trim.Equals("true") = True) Then
            chkIsLawOtherType.Checked = True
        Else
            chkIsLawOtherType.Checked = False
        End If
        ' Setting the boxes above may have fired handlers that pre-fill or clear correction
        ' fields; the text assignments below replace those values.
        vp_isEditApprovedConfirmLogId = True
        Dim l_lwId As String = row("id").ToString.Trim
        Dim l_lwCap As String = row("c").ToString.Trim
        Dim l_lwDate As String = row("d1").ToString.Trim
        Dim l_lwapproverDsc As String = row("ap").ToString.Trim
        Dim l_lwapproverId As String = row("api").ToString.Trim


        ' Log rows share the main record's id, so the next save updates lwlawConfirm for that id
        ' whichever row was chosen.
        vp_lwId = l_lwId
        vp_lwCap = l_lwCap
        txtcaption.Text = l_lwCap
        txtCaptionEdited.Text = row("c1").ToString.Trim
        txtFolderNo.Text = row("fn").ToString.Trim
        txtFolderDesc.Text = row("fd").ToString.Trim
        txtDateValid.Text = row("d2").ToString.Trim
        vp_lwDate = l_lwDate
        txtDate.Text = l_lwDate
        vp_lwapproverId = l_lwapproverId
        cmbApprover.SelectedValue = l_lwapproverId
        ' An "ap1" that is empty, "null" or "0" means no corrected approver, so the correction
        ' combo is cleared.
        If (row("ap1").ToString.Trim.Equals("") = False And row("ap1").ToString.ToLower.Trim.Equals("null") = False And row("ap1").ToString.Trim.Equals("0") = False) Then
            cmbApproverNew.SelectedValue = row("api1").ToString.Trim
        Else
            cmbApproverNew.SelectedIndex = -1
        End If

    End Sub


    Private Sub gv1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles gv1.CellContentClick

    End Sub
End Class
