' Edits one row of NORVEVIAGroup together with three sets linked to it: permissions, member users
' and reports. Each set is kept as a comma-wrapped id string, with an OLD copy taken whenever its
' checklist is fetched. The ItemCheck handlers change only the current string. Save writes the
' group row first, because the link saves need a positive v_id, and then turns each
' current-versus-OLD difference into insert and delete statements. Load fills the combos, Shown
' fills the three checklists, and editForm loads a row and refills the lists only when the form is
' already visible.
Imports System.Text
Imports System.Globalization

''' <summary>
''' Form for one work group: its fields, plus the permissions, member users and reports the current
''' user may grant. v_id is -1 until the group row exists in NORVEVIAGroup.
''' </summary>
Public Class frmNORVEVIAGroupENT
    ''' <summary>
    ''' Raised only by save, with the request "save", once the row and all three link sets have been
    ''' written and before the message box is shown.
    ''' </summary>
    Public Event Action(ByRef a_sender As Object, ByVal a_request As String)
    ''' <summary>
    ''' Prefixed to the caller labels in editForm, save, SaveGroupPermission and SaveGroupUser; the
    ''' fetch methods, saveValidation and SaveGroupReport start their labels at Me.Name instead.
    ''' </summary>
    Public v_callerName As String = ""
    ''' <summary>
    ''' True while fetchPermissionList rebuilds chkLst, so chkLst_ItemCheck leaves v_permissionIds
    ''' untouched during the rebuild.
    ''' </summary>
    Private v_ignoreChecked As Boolean = False
    Private v_ignoreUsrCmb As Boolean = False

    ''' <summary>
    ''' Maps each chkLst index back to its permission through the columns PermissionId, Indx (the
    ''' index returned by Items.Add) and dr (the source row); its DefaultView is sorted on Indx so
    ''' Find(e.Index) can search by that index.
    ''' </summary>
    Private v_dtGroupPermission As DataTable
    ''' <summary>
    ''' Ids are wrapped in commas at both ends, for example ",3,7,", so a Contains(",7,") test
    ''' matches whole ids only: ",17," does not contain ",7,".
    ''' </summary>
    Private v_permissionIds As String = ","
    ''' <summary>
    ''' The permission set as stored in the database at the last fetch or save; SaveGroupPermission
    ''' compares it with v_permissionIds.
    ''' </summary>
    Private v_permissionIdsOLD As String = ","

    ''' <summary>
    ''' Same role as v_ignoreChecked, but for chkLstRpt while fetchReportList runs.
    ''' </summary>
    Private v_ignoreCheckedRpt As Boolean = False
    ''' <summary>
    ''' Report counterpart of v_dtGroupPermission, with the columns ReportId, Indx and dr.
    ''' </summary>
    Private v_dtUsrRpt As DataTable
    Private v_reportIds As String = ","
    Private v_reportIdsOLD As String = ","

    ''' <summary>
    ''' Same role as v_ignoreChecked, but for chkLstUser while fetchUserList runs.
    ''' </summary>
    Private v_ignoreUserChecked As Boolean = False
    ''' <summary>
    ''' User counterpart of v_dtGroupPermission, with the columns UserId, Indx and dr.
    ''' </summary>
    Private v_dtGroupUser As DataTable
    Private v_userIds As String = ","
    Private v_userIdsOLD As String = ","
    ''' <summary>
    ''' -1 means the group has no row yet: save inserts instead of updating, and the fetch queries
    ''' join on group -1, so every item starts unchecked.
    ''' </summary>
    Private v_id As Integer = -1
    ''' <summary>
    ''' Cleared at the start of save and set only after every step has succeeded; saveNew reads it.
    ''' </summary>
    Private v_saveOk As Boolean = False
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    Private Sub btnNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNew.Click
        newForm()
    End Sub
    ''' <summary>
    ''' Clears top-level controls and the controls directly inside a GroupBox; controls nested
    ''' deeper, or inside other container types, keep their values. A grid is emptied by clearing
    ''' the rows of the DataTable bound to it.
    ''' </summary>
    Public Sub newForm()
        v_id = -1
        Dim ctl As Control
        For Each ctl In Me.Controls
            If TypeOf ctl Is TextBox Then
                ctl.Text = ""
            ElseIf TypeOf ctl Is ComboBox Then
                ctl.Text = ""
                CType(ctl, ComboBox).SelectedIndex = -1
            ElseIf TypeOf ctl Is DataGridView Then
                Dim l_dtLst As DataTable = CType(ctl, DataGridView).DataSource
                If l_dtLst Is Nothing = False Then
                    l_dtLst.Rows.Clear()
                End If
            ElseIf TypeOf ctl Is CheckBox Then
                CType(ctl, CheckBox).Checked = False
            ElseIf TypeOf ctl Is GroupBox Then
                Dim ctl2 As Control
                For Each ctl2 In ctl.Controls
                    If TypeOf ctl2 Is TextBox Then
                        ctl2.Text = ""
                    ElseIf TypeOf ctl2 Is ComboBox Then
                        ctl2.Text = ""
                        CType(ctl2, ComboBox).SelectedIndex = -1
                    ElseIf TypeOf ctl2 Is CheckBox Then
                        CType(ctl2, CheckBox).Checked = False
                    ElseIf TypeOf ctl2 Is DataGridView Then
                        Dim l_dtLst As DataTable = CType(ctl2, DataGridView).DataSource
                        If l_dtLst Is Nothing = False Then
                            l_dtLst.Rows.Clear()
                        End If
                    End If
                Next
            End If
        Next

        ' The plan button stays disabled until editForm or save passes it to g_UserCurr.setTrusty.
        btnNORVEVIAGroupPlan.Enabled = False
        v_permissionIds = ","
        v_permissionIdsOLD = ","
        cmbNORVEVIAGroupType.Enabled = True
        ' With v_id now -1, each fetch checks nothing and rebuilds both its current and OLD
        ' strings from that result.
        fetchPermissionList()
        v_reportIds = ","
        v_reportIdsOLD = ","
        fetchReportList()
        v_userIds = ","
        v_userIdsOLD = ","
        ' False lists every visible user, not only members.
        fetchUserList(False)
        txtcaption.Focus()
    End Sub
    Public Sub editForm(ByVal a_id As Integer)
        Dim caller As String = v_callerName + Me.Name + ".editForm.grpID." + Trim(a_id.ToString)
        ' Exactly one row must come back; otherwise the Else branch throws, and the caller has to
        ' handle that.
        Dim dt As DataTable = mdlDB.getDT("select * from NORVEVIAGroup where id=" + a_id.ToString, caller + ".getGroupDT")
        If dt.Rows.Count = 1 Then
            v_id = dt.Rows(0)("id")
            txtcaption.Text = dt.Rows(0)("caption")
            txtregdatetime.Text = dt.Rows(0)("regdatetime")
            txtlastupdatetim.Text = dt.Rows(0)("lastupdatetim")
            ' A bit column converts to the text "True" or "False", so lowercasing it and comparing
            ' with "true" gives the checkbox state.
            chkIsActive.Checked = IIf(dt.Rows(0)("isActive").ToString.ToLower.Trim.Equals("true"), True, False)
            txtexpireDate.Text = dt.Rows(0)("expireDate")
            txtdesc1.Text = dt.Rows(0)("desc1")
            ' DBNull, blank text and the literal text "null" all count as no admin and leave the
            ' combo unselected.
            If Not IsDBNull(dt.Rows(0)("F_NORVEVIAUserID_admin")) AndAlso Not mdlDB.sd(dt.Rows(0)("F_NORVEVIAUserID_admin")).ToString.Trim.Equals("") AndAlso Not mdlDB.sd(dt.Rows(0)("F_NORVEVIAUserID_admin")).ToString.ToLower.Trim.Equals("null") Then
                cmbNORVEVIAUser_Admin.SelectedValue = dt.Rows(0)("F_NORVEVIAUserID_admin")
            Else
                cmbNORVEVIAUser_Admin.SelectedIndex = -1
            End If
            If Not IsDBNull(dt.Rows(0)("F_NORVEVIAUserID_adminAlter")) AndAlso Not mdlDB.sd(dt.Rows(0)("F_NORVEVIAUserID_adminAlter")).ToString.Trim.Equals("") AndAlso Not mdlDB.sd(dt.Rows(0)("F_NORVEVIAUserID_adminAlter")).ToString.ToLower.Trim.Equals("null") Then
                cmbNORVEVIAUser_AdminAlter.SelectedValue = dt.Rows(0)("F_NORVEVIAUserID_adminAlter")
            Else
                cmbNORVEVIAUser_AdminAlter.SelectedIndex = -1
            End If
            cmbNORVEVIAGroupType.Enabled = True
            If Not IsDBNull(dt.Rows(0)("F_NORVEVIAGroupTypeID")) AndAlso Not mdlDB.sd(dt.Rows(0)("F_NORVEVIAGroupTypeID")).ToString.Trim.Equals("") AndAlso Not mdlDB.sd(dt.Rows(0)("F_NORVEVIAGroupTypeID")).ToString.ToLower.Trim.Equals("null") Then
                cmbNORVEVIAGroupType.SelectedValue = dt.Rows(0)("F_NORVEVIAGroupTypeID")
                ' Locking the type matches the update in save, which never writes
                ' F_NORVEVIAGroupTypeID.
                cmbNORVEVIAGroupType.Enabled = False
            Else
                cmbNORVEVIAGroupType.SelectedIndex = -1
            End If


            ' Lets g_UserCurr decide the plan button's state now that v_id refers to a stored
            ' group.
            mdlDB.g_UserCurr.setTrusty(btnNORVEVIAGroupPlan, Me)
            ' Shown fills the lists when the form opens; an open form is refilled for this group here.
            If Me.Visible Then
                fetchPermissionList()
                fetchReportList()
                fetchUserList(False)
            End If
        Else
            Throw (New Exception("اطلاعات با شناسه درخواستي وجود ندارد"))
        End If
    End Sub
    ''' <summary>
    ''' Returns the selected id as text, or the bare word null. Save splices the result unquoted
    ''' into SQL, so no selection writes SQL NULL.
    ''' </summary>
    Private Function getGroupType() As String
        If cmbNORVEVIAGroupType.DataSource Is Nothing = False AndAlso cmbNORVEVIAGroupType.SelectedItem Is Nothing = False AndAlso cmbNORVEVIAGroupType.SelectedValue Is Nothing = False Then
            Return cmbNORVEVIAGroupType.SelectedValue.ToString.Trim
        Else
            Return "null"
        End If
    End Function
    ''' <summary>
    ''' Removes every "/" and parses the rest as a Long, so "1111/22/33" becomes 11112233. Any
    ''' character left that is not a digit throws FormatException; that happens while save is still
    ''' building its SQL string, so nothing is written and save's Catch shows the message.
    ''' </summary>
    Private Function getExpireDateNo() As String
        Return Long.Parse(mdlDB.MReplace(txtexpireDate.Text.Trim, "/", ""), NumberStyles.Integer, CultureInfo.InvariantCulture).ToString(CultureInfo.InvariantCulture)
    End Function
    ''' <summary>
    ''' Same rule as getGroupType: the selected user id, or null.
    ''' </summary>
    Private Function getGroupAdmin() As String
        If cmbNORVEVIAUser_Admin.DataSource Is Nothing = False AndAlso cmbNORVEVIAUser_Admin.SelectedItem Is Nothing = False AndAlso cmbNORVEVIAUser_Admin.SelectedValue Is Nothing = False Then
            Return cmbNORVEVIAUser_Admin.SelectedValue.ToString.Trim
        Else
            Return "null"
        End If
    End Function
    ''' <summary>
    ''' Same rule as getGroupType, for the alternate admin combo.
    ''' </summary>
    Private Function getGroupAdminAlter() As String
        If cmbNORVEVIAUser_AdminAlter.DataSource Is Nothing = False AndAlso cmbNORVEVIAUser_AdminAlter.SelectedItem Is Nothing = False AndAlso cmbNORVEVIAUser_AdminAlter.SelectedValue Is Nothing = False Then
            Return cmbNORVEVIAUser_AdminAlter.SelectedValue.ToString.Trim
        Else
            Return "null"
        End If
    End Function
    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        save()

    End Sub

    Private Sub btnSaveNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveNew.Click
        saveNew()
    End Sub
    ''' <summary>
    ''' Order matters: validate, stamp the time, insert or update the row, then save permissions,
    ''' users and reports, and only then raise Action and set v_saveOk. If any step throws, the
    ''' Catch shows the message and leaves v_saveOk False.
    ''' </summary>
    Private Sub save()
        Dim caller As String = v_callerName + Me.Name + ".save"
        v_saveOk = False
        Try
            If saveValidation() = False Then
                ' A validation failure skips everything inside the Try but still reaches the focus
                ' call at the end.
                Exit Try
            End If
            ' The box holds only the date from getDate; the SQL below appends the server's current
            ' time with SYSDATETIME, so the stored value is this date, a space and that time.
            txtlastupdatetim.Text = mdlDB.getDate()

            If v_id = -1 Then
                txtregdatetime.Text = mdlDB.getDate()
                Dim st As String = ""
                ' Builds the creator chain stored on the new group. An empty or "," chain starts
                ' as ",id,"; otherwise the current id is appended, so ",5," for user 9 becomes
                ' ",5,9,". fetchUserList and fetchReportList match such chains with like '%,id,%'.
                If mdlDB.g_UserCurr.hierarchyUserCreator.Trim.Equals("") OrElse mdlDB.g_UserCurr.hierarchyUserCreator.Trim.Equals(",") Then
                    st = "," + mdlDB.g_UserCurr.UserId.ToString.Trim + ","
                Else
                    st = mdlDB.g_UserCurr.hierarchyUserCreator.Trim + mdlDB.g_UserCurr.UserId.ToString.Trim + ","
                End If

                mdlDB.SQLExecCMD("insert into NORVEVIAGroup (caption,regdatetime,lastupdatetim,isActive,[expireDate],desc1,hierarchyUserCreator,expiredateno,F_NORVEVIAUserID_admin,F_NORVEVIAUserID_adminAlter,F_NORVEVIAGroupTypeID) values ('" + Replace(txtcaption.Text.Trim, "'", "''") + "','" + txtregdatetime.Text.Trim + " '+convert(varchar,CONVERT(time,SYSDATETIME())),'" + txtlastupdatetim.Text + " '+convert(varchar,CONVERT(time,SYSDATETIME()))," + IIf(chkIsActive.Checked = True, "1", "0") + ",'" + Replace(txtexpireDate.Text.Trim, "'", "''") + "','" + Replace(txtdesc1.Text.Trim, "'", "''") + "','" + st + "'," + getExpireDateNo() + "," + getGroupAdmin() + "," + getGroupAdminAlter() + "," + getGroupType() + ")", caller + ".insertgroup." + txtcaption.Text.Trim + ".byUser." + mdlDB.g_UserCurr.usrname)
                ' Reads the new id back by caption. This finds a single row only because
                ' saveValidation has already rejected captions that are in use.
                v_id = mdlDB.getDT("Select id from NORVEVIAGroup where caption = '" + Replace(txtcaption.Text.Trim, "'", "''") + "' ", caller + ".getIdNewGroup." + txtcaption.Text.Trim + ".byUser." + mdlDB.g_UserCurr.usrname).Rows(0)(0)
            Else
                ' The update leaves regdatetime, hierarchyUserCreator and F_NORVEVIAGroupTypeID
                ' unchanged.
                mdlDB.SQLExecCMD("update NORVEVIAGroup Set caption ='" + Replace(txtcaption.Text.Trim, "'", "''") + "',isActive=" + IIf(chkIsActive.Checked, "1", "0") + ",lastupdatetim='" + txtlastupdatetim.Text.Trim + " '+convert(varchar,CONVERT(time,SYSDATETIME())),[expireDate]='" + Replace(txtexpireDate.Text.Trim, "'", "''") + "',desc1='" + Replace(txtdesc1.Text.Trim, "'", "''") + "',expiredateno=" + getExpireDateNo() + ",F_NORVEVIAUserID_admin=" + getGroupAdmin() + " , F_NORVEVIAUserID_adminAlter=" + getGroupAdminAlter() + "  where id=" + v_id.ToString.Trim, caller + ".updateGroup." + txtcaption.Text.Trim + ".byUser." + mdlDB.g_UserCurr.usrname)
            End If
            ' These run after the row is written so v_id is positive; each one stops with a
            ' message box if it is not.
            SaveGroupPermission()
            SaveGroupUser()
            SaveGroupReport()
            mdlDB.g_UserCurr.setTrusty(btnNORVEVIAGroupPlan, Me)
            RaiseEvent Action(Me, "save")
            v_saveOk = True
            MsgBox("اطلاعات با موفقيت ثبت شد", MsgBoxStyle.Information, "")

        Catch ex As Exception
            MsgBox("خطا در ثبت اطلاعات" + vbCrLf + ex.Message, MsgBoxStyle.Critical, "")
        End Try
        txtcaption.Focus()
    End Sub
    ''' <summary>
    ''' Ids in the current set but not in OLD become inserts, and ids in OLD but not in the current
    ''' set become deletes. For example, OLD ",3,7," and current ",7,9," give insert 9 and delete 3.
    ''' All statements go to the server as one batch between BEGIN and COMMIT TRANSACTION.
    ''' </summary>
    Private Sub SaveGroupPermission()
        Dim caller As String = v_callerName + Me.Name + ".SaveGroupPermission.group." + txtcaption.Text.Trim + ".byUser." + mdlDB.g_UserCurr.usrname
        If v_id <= 0 Then
            MsgBox("خطا در عملیات، شناسه گروه جاري معتبر نميباشد، حتما با مدير سامانه تماس بگيريد", MsgBoxStyle.Critical, "خطا در شناسه گروه جاري")
            Exit Sub
        End If
        Dim sb As New StringBuilder(" BEGIN TRANSACTION " + vbCrLf)
        Dim spt() = Split(v_permissionIds, ",")
        For Each sp In spt
            If sp.Trim.Equals("") Then
                Continue For
            End If
            If v_permissionIdsOLD.Contains("," + sp.Trim + ",") = False Then
                sb.Append(" insert into NORVEVIAGroup_Permission (F_NORVEVIAGroupID,F_NORVEVIAPermissionID,isActive,expireDate) values (" + v_id.ToString.Trim + "," + sp.Trim + ",1,null) " + vbCrLf)
            End If
        Next
        spt = Split(v_permissionIdsOLD, ",")
        For Each sp In spt
            If sp.Trim.Equals("") Then
                Continue For
            End If
            If v_permissionIds.Contains("," + sp.Trim + ",") = False Then
                sb.Append(" delete from NORVEVIAGroup_Permission where F_NORVEVIAGroupID=" + v_id.ToString.Trim + " AND F_NORVEVIAPermissionID=" + sp.Trim + vbCrLf)
            End If
        Next
        ' " BEGIN TRANSACTION " is 19 characters and vbCrLf adds 2, so a length above 21 means at
        ' least one statement was appended; with no changes, nothing is sent.
        If sb.Length > 21 Then
            sb.Append(" Commit TRANSACTION " + vbCrLf)
            mdlDB.SQLExecCMD(sb.ToString, caller)
        End If
        sb.Clear()
        sb = Nothing
        ' After a successful write, OLD matches the current set, so saving again issues nothing.
        ' If SQLExecCMD throws, this line is skipped and the next save retries the same
        ' difference.
        v_permissionIdsOLD = v_permissionIds
    End Sub
    ''' <summary>
    ''' Same difference scheme as SaveGroupPermission, applied to NORVEVIAUser_Group membership.
    ''' </summary>
    Private Sub SaveGroupUser()
        ' Unlike the permission and report links, each inserted membership row carries only the
        ' group and user ids.
        Dim caller As String = v_callerName + Me.Name + ".SaveGroupUser.group." + txtcaption.Text.Trim + ".byUser." + mdlDB.g_UserCurr.usrname
        If v_id <= 0 Then
            MsgBox("خطا در عملیات، شناسه گروه جاري معتبر نميباشد، حتما با مدير سامانه تماس بگيريد", MsgBoxStyle.Critical, "خطا در شناسه گروه جاري")
            Exit Sub
        End If
        Dim sb As New StringBuilder(" BEGIN TRANSACTION " + vbCrLf)
        Dim spt() = Split(v_userIds, ",")
        For Each sp In spt
            If sp.Trim.Equals("") Then
                Continue For
            End If
            If v_userIdsOLD.Contains("," + sp.Trim + ",") = False Then
                sb.Append(" insert into NORVEVIAUser_Group (F_NORVEVIAGroupID,F_NORVEVIAUserID) values (" + v_id.ToString.Trim + "," + sp.Trim + ") " + vbCrLf)
            End If
        Next
        spt = Split(v_userIdsOLD, ",")
        For Each sp In spt
            If sp.Trim.Equals("") Then
                Continue For
            End If
            If v_userIds.Contains("," + sp.Trim + ",") = False Then
                sb.Append(" delete from NORVEVIAUser_Group where F_NORVEVIAGroupID=" + v_id.ToString.Trim + " AND F_NORVEVIAUserID=" + sp.Trim + vbCrLf)
            End If
        Next
        If sb.Length > 21 Then
            sb.Append(" Commit TRANSACTION " + vbCrLf)
            mdlDB.SQLExecCMD(sb.ToString, caller)
        End If
        sb.Clear()
        sb = Nothing
        v_userIdsOLD = v_userIds
    End Sub
    ''' <summary>
    ''' The form is cleared only when save succeeded completely; after a validation failure or an
    ''' exception the user's input stays in place.
    ''' </summary>
    Private Sub saveNew()
        save()
        If v_saveOk Then
            newForm()
        End If
    End Sub
    ''' <summary>
    ''' The permission setup has its own Try, so the combos are still filled if it fails.
    ''' </summary>
    Private Sub frmNORVEVIAGroupENT_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            mdlDB.g_UserCurr.setTrustyFormCTLs(Me, Me.Name)
            mdlDB.g_UserCurr.setTrustyFormMenues(Me, Me.Name)
        Catch ex As Exception
            MsgBox("خطا در دسترسي ها!!!" + vbCrLf + "جهت جلوگيري از مشکلات حتما به مدير سامانه اطلاع دهيد" + vbCrLf + ex.Message, MsgBoxStyle.Critical, "")
        End Try
        v_ignoreUsrCmb = True
        ' Each combo is given its own copy of the table, so the two admin combos do not share one
        ' data source.
        mdlDB.setCombo(cmbNORVEVIAUser_Admin, mdlDB.g_UserCurr.dtUserListAccessed.Copy, "usrcap", "id")
        mdlDB.setCombo(cmbNORVEVIAUser_AdminAlter, mdlDB.g_UserCurr.dtUserListAccessed.Copy, "usrcap", "id")
        mdlDB.setCombo(cmbNORVEVIAGroupType, mdlDB.g_UserCurr.dtGroupType.Copy, "caption", "id")
        v_ignoreUsrCmb = False
    End Sub
    Private Function saveValidation() As Boolean
        Dim caller As String = Me.Name + ".saveValidation.group." + txtcaption.Text.Trim + ".byUser." + mdlDB.g_UserCurr.usrname
        ' Checks run in order, and the first failure shows its message and returns False.
        saveValidation = True
        If txtcaption.Text.Trim.Equals("") Then
            saveValidation = False
            MsgBox("نام گروه نميتواند خالي باشد", MsgBoxStyle.Critical, "اشکال در اطلاعات وارد شده")
            Exit Function
        End If
        If txtexpireDate.Text.Trim.Equals("") Then
            saveValidation = False
            MsgBox("تاريخ اعتبار نميتواند خالي باشد", MsgBoxStyle.Critical, "اشکال در اطلاعات وارد شده")
            Exit Function
        End If
        ' The trimmed text must be exactly 10 characters, as in "1111/22/33"; its content is
        ' checked only later, by getExpireDateNo.
        If txtexpireDate.Text.Trim.Length <> 10 Then
            saveValidation = False
            MsgBox("تاريخ اعتبار بايد حتما 10 کاراکتري باشد ", MsgBoxStyle.Critical, "اشکال در اطلاعات وارد شده")
            Exit Function
        End If
        ' Counts other groups with the same caption, leaving out this row. For a new group v_id is
        ' -1, so every row is compared.
        If mdlDB.getDT("select isnull(count(*),0) from NORVEVIAGroup where id<>" + v_id.ToString.Trim + " AND caption = '" + Replace(txtcaption.Text.Trim, "'", "''") + "'", caller + ".checkExistGroup").Rows(0)(0) <> 0 Then
            saveValidation = False
            MsgBox("نام گروه نميتواند تکراري باشد", MsgBoxStyle.Critical, "اشکال در اطلاعات وارد شده")
            Exit Function
        End If
    End Function

    Private Sub btnNORVEVIAGroupPlan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNORVEVIAGroupPlan.Click
        ' A negative v_id means the group has not been saved yet, so there is no id to plan
        ' against.
        If v_id < 0 Then
            MsgBox("لطفا قبلا اطلاعات گروه را ثبت نماييد", MsgBoxStyle.Critical, "خطا در شناسه گروه")
            Exit Sub
        End If
        Dim frm As New frmNORVEVIAGroupPlan()
        ' Opens the plan form in the same MDI parent as this form.
        frm.MdiParent = Me.MdiParent
        frm.showForm(v_id)

    End Sub

    Private Sub frmNORVEVIAGroupENT_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.CenterToParent()
        ' Lets the form finish painting before the three list queries run.
        Application.DoEvents()
        fetchPermissionList()
        fetchReportList()
        fetchUserList(False)
    End Sub
    ''' <summary>
    ''' The rows depend on UserId. When it is -100, every permission is listed (unordered). When it
    ''' is positive, only permissions the user holds directly or through a group it belongs to are
    ''' listed. Otherwise the "where 1=2" query returns the columns with no rows. The left join on
    ''' this group turns unlinked permissions into F_NORVEVIAGroupID 0, so a nonzero value means the
    ''' item starts checked.
    ''' </summary>
    Private Sub fetchPermissionList()
        Dim caller As String = Me.Name + ".fetchPermissionList.usr." + mdlDB.g_UserCurr.usrname
        Dim dt As DataTable
        If mdlDB.g_UserCurr.UserId = -100 Then
            dt = mdlDB.getDT("SELECT p.*,pt.Caption,isnull(up.F_NORVEVIAGroupID,0) F_NORVEVIAGroupID " +
                                " FROM NORVEVIAPermission p inner join NORVEVIAPermissionType pt on pt.id=p.F_NORVEVIAPermissionTypeID" +
                                " left join NORVEVIAGroup_Permission up on up.F_NORVEVIAPermissionID=p.id AND  up.F_NORVEVIAGroupID=" + v_id.ToString.Trim, caller + ".UsrID.-100")
        ElseIf mdlDB.g_UserCurr.UserId > 0 Then
            dt = mdlDB.getDT("SELECT p.*,pt.Caption,isnull(up.F_NORVEVIAGroupID,0) F_NORVEVIAGroupID " +
                                " FROM NORVEVIAPermission p inner join NORVEVIAPermissionType pt on pt.id=p.F_NORVEVIAPermissionTypeID " +
                                " left join NORVEVIAGroup_Permission up on up.F_NORVEVIAPermissionID=p.id  AND up.F_NORVEVIAGroupID=" + v_id.ToString.Trim +
                                " where   ( p.id in (select F_NORVEVIAPermissionID from NORVEVIAUser_Permission WHERE F_NORVEVIAUserID=" + mdlDB.g_UserCurr.UserId.ToString() + ")" +
                                " OR  p.id in (select F_NORVEVIAPermissionID from NORVEVIAGroup_Permission where F_NORVEVIAGroupID in (select F_NORVEVIAGroupID from NORVEVIAUser_Group where F_NORVEVIAUserID=" + mdlDB.g_UserCurr.UserId.ToString.Trim + ") ) )" +
                                " order by p.F_NORVEVIAPermissionTypeID,p.permissionFA ", caller + ".UsrID." + mdlDB.g_UserCurr.UserId.ToString.Trim)
        Else
            'ایجاد جدولی از پرمیژنها با مقادیر نال
            dt = mdlDB.getDT("SELECT p.*,pt.Caption,isnull(up.F_NORVEVIAGroupID,0) F_NORVEVIAGroupID " +
                                " FROM NORVEVIAPermission p inner join NORVEVIAPermissionType pt on pt.id=p.F_NORVEVIAPermissionTypeID" +
                                " left join NORVEVIAGroup_Permission up on up.F_NORVEVIAPermissionID=p.id where 1=2", caller + ".1Mosavi2." + mdlDB.g_UserCurr.UserId.ToString.Trim)
            dt.Clear()
        End If
        Application.DoEvents()
        If v_dtGroupPermission Is Nothing = False Then
            v_dtGroupPermission.Clear()
        End If
        v_dtGroupPermission = Nothing
        ' Rebuilt on every fetch, because item indexes restart when chkLst.Items is cleared.
        v_dtGroupPermission = New DataTable
        v_dtGroupPermission.Columns.Add("PermissionId", GetType(Integer))
        v_dtGroupPermission.Columns.Add("Indx", GetType(Integer))
        v_dtGroupPermission.Columns.Add("dr", GetType(DataRow))
        v_dtGroupPermission.DefaultView.Sort = "Indx"
        v_ignoreChecked = True
        v_permissionIds = ","
        chkLst.Items.Clear()
        For Each dr As DataRow In dt.Rows
            ' Items.Add returns the new item's index, which Indx stores for the ItemCheck lookup;
            ' the item text is the type caption and permissionFA joined by a colon.
            Dim l_indx As Integer = chkLst.Items.Add(dr("Caption").ToString.Trim + ":" + dr("permissionFA").ToString.Trim, IIf(Integer.Parse(dr("F_NORVEVIAGroupID")) = 0, False, True))
            If dr("F_NORVEVIAGroupID").ToString.Trim.Equals("0") = False OrElse Val(dr("F_NORVEVIAGroupID")) <> 0 Then
                ' Beeps once for each permission already linked to this group.
                Beep()
            End If
            Dim l_dr As DataRow = v_dtGroupPermission.NewRow()
            l_dr("PermissionId") = dr("id")
            l_dr("Indx") = l_indx
            l_dr("dr") = dr
            l_dr.EndEdit()
            v_dtGroupPermission.Rows.Add(l_dr)
            ' Only linked rows are added to the current set; the OLD copy below then starts out
            ' identical. For example, linked ids 3 and 7 give ",3,7,".
            If dr("F_NORVEVIAGroupID") > 0 Then
                v_permissionIds = v_permissionIds + dr("id").ToString.Trim + ","
            End If
        Next
        v_permissionIdsOLD = v_permissionIds
        v_ignoreChecked = False
    End Sub
    ''' <summary>
    ''' True turns the left join into an inner join, so only members of this group come back. A
    ''' positive UserId sees itself and any user whose creator chain contains ",id,".
    ''' </summary>
    Private Sub fetchUserList(ByVal a_isShowMemberOnly As Boolean)
        Dim caller As String = Me.Name + ".fetchUserList.usr." + mdlDB.g_UserCurr.usrname
        Dim dt As DataTable
        If mdlDB.g_UserCurr.UserId = -100 Then
            dt = mdlDB.getDT("SELECT u.*,isnull(ug.F_NORVEVIAGroupID,0) F_NORVEVIAGroupID " +
                                " FROM NORVEVIAUser u " + IIf(a_isShowMemberOnly, " inner ", " left ") +
                                " join NORVEVIAUser_Group ug on ug.F_NORVEVIAUserID=u.id AND  ug.F_NORVEVIAGroupID=" + v_id.ToString.Trim + " order by u.lname,u.fname,u.usrname ", caller + ".UsrID.-100")


        ElseIf mdlDB.g_UserCurr.UserId > 0 Then
            dt = mdlDB.getDT("SELECT u.*,isnull(ug.F_NORVEVIAGroupID,0) F_NORVEVIAGroupID " +
                                " FROM NORVEVIAUser u " + IIf(a_isShowMemberOnly, " inner ", " left ") +
                                " join NORVEVIAUser_Group ug on ug.F_NORVEVIAUserID=u.id AND  ug.F_NORVEVIAGroupID=" + v_id.ToString.Trim +
                                " where   u.id=" + mdlDB.g_UserCurr.UserId.ToString.Trim +
                                " or u.hierarchyUserCreator like '%," + mdlDB.g_UserCurr.UserId.ToString + ",%' order by u.lname,u.fname,u.usrname  ", caller + ".UsrID." + mdlDB.g_UserCurr.UserId.ToString.Trim)
        Else
            'ایجاد جدولی از پرمیژنها با مقادیر نال
            dt = mdlDB.getDT("SELECT u.*,isnull(ug.F_NORVEVIAGroupID,0) F_NORVEVIAGroupID " +
                               " FROM NORVEVIAUser u " + IIf(a_isShowMemberOnly, " inner ", " left ") +
                               " join NORVEVIAUser_Group ug on ug.F_NORVEVIAUserID=u.id AND  ug.F_NORVEVIAGroupID=" + v_id.ToString.Trim +
                               " where   1=2  order by u.lname,u.fname,u.usrname  ", caller + ".1Mosavi2." + mdlDB.g_UserCurr.UserId.ToString.Trim)
            dt.Clear()
        End If
        Application.DoEvents()
        If v_dtGroupUser Is Nothing = False Then
            v_dtGroupUser.Clear()
        End If
        v_dtGroupUser = Nothing
        v_dtGroupUser = New DataTable
        v_dtGroupUser.Columns.Add("UserId", GetType(Integer))
        v_dtGroupUser.Columns.Add("Indx", GetType(Integer))
        v_dtGroupUser.Columns.Add("dr", GetType(DataRow))
        v_dtGroupUser.DefaultView.Sort = "Indx"
        v_ignoreUserChecked = True
        ' Refetching rebuilds both this string and its OLD copy from the database, so any unsaved
        ' checks in this list are lost, for example when the member-only filter is toggled.
        v_userIds = ","
        chkLstUser.Items.Clear()
        For Each dr As DataRow In dt.Rows
            ' The text is lname, fname and usrname; it is checked when the user is linked to this
            ' group.
            Dim l_indx As Integer = chkLstUser.Items.Add(mdlDB.sd(dr("lname")).ToString.Trim + " - " + mdlDB.sd(dr("fname")).ToString.Trim + " ( " + dr("usrname").ToString.Trim + " ) ", IIf(dr("F_NORVEVIAGroupID") = 0, False, True))
            Dim l_dr As DataRow = v_dtGroupUser.NewRow()
            l_dr("UserId") = dr("id")
            l_dr("Indx") = l_indx
            l_dr("dr") = dr
            l_dr.EndEdit()
            v_dtGroupUser.Rows.Add(l_dr)
            If dr("F_NORVEVIAGroupID") > 0 Then
                v_userIds = v_userIds + dr("id").ToString.Trim + ","
            End If
        Next
        v_userIdsOLD = v_userIds
        v_ignoreUserChecked = False
    End Sub
    ''' <summary>
    ''' ItemCheck fires before the box changes state, so e.NewValue holds the state being applied.
    ''' </summary>
    Private Sub chkLst_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles chkLst.ItemCheck
        If v_ignoreChecked Then
            Exit Sub
        End If

        ' Find searches the view's sort key, Indx, so it returns the row whose stored index equals
        ' e.Index.
        Dim l_dr As DataRowView = v_dtGroupPermission.DefaultView.Item(v_dtGroupPermission.DefaultView.Find(e.Index))
        If e.NewValue = CheckState.Unchecked Then
            ' Unchecking removes the id along with one comma: ",3,7,9," without 7 becomes ",3,9,".
            v_permissionIds = Replace(v_permissionIds, "," + l_dr("PermissionId").ToString.Trim + ",", ",")
        Else
            ' If the string is blank, its leading comma is restored so that the appended id stays
            ' comma-wrapped.
            If v_permissionIds.Trim.Equals("") Then
                v_permissionIds = ","
            End If
            v_permissionIds = v_permissionIds + l_dr("PermissionId").ToString.Trim + ","
        End If
    End Sub

    ''' <summary>
    ''' Same lookup and string edits as chkLst_ItemCheck, applied to v_userIds through
    ''' v_dtGroupUser.
    ''' </summary>
    Private Sub chkLstUser_ItemCheck(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles chkLstUser.ItemCheck
        If v_ignoreUserChecked Then
            Exit Sub
        End If

        Dim l_dr As DataRowView = v_dtGroupUser.DefaultView.Item(v_dtGroupUser.DefaultView.Find(e.Index))
        If e.NewValue = CheckState.Unchecked Then
            v_userIds = Replace(v_userIds, "," + l_dr("UserId").ToString.Trim + ",", ",")
        Else
            If v_userIds.Trim.Equals("") Then
                v_userIds = ","
            End If
            v_userIds = v_userIds + l_dr("UserId").ToString.Trim + ","
        End If
    End Sub
    ''' <summary>
    ''' Reloads the user list, showing members only when the box is checked.
    ''' </summary>
    Private Sub chkIsShowUserMember_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIsShowUserMember.CheckedChanged
        fetchUserList(chkIsShowUserMember.Checked)
    End Sub
    ''' <summary>
    ''' Same difference scheme as SaveGroupPermission, applied to NORVEVIAGroup_Report.
    ''' </summary>
    Private Sub SaveGroupReport()
        ' Its caller label leaves out v_callerName, unlike the permission and user saves.
        Dim caller As String = Me.Name + ".SaveGroupReport.user." + txtcaption.Text.Trim + ".byUser." + mdlDB.g_UserCurr.usrname
        If v_id <= 0 Then
            MsgBox("خطا در عملیات، شناسه کاربر جاري معتبر نميباشد، حتما با مدير سامانه تماس بگيريد", MsgBoxStyle.Critical, "خطا در شناسه کاربر جاري")
            Exit Sub
        End If
        Dim sb As New StringBuilder(" BEGIN TRANSACTION " + vbCrLf)
        Dim spt() = Split(v_reportIds, ",")
        For Each sp In spt
            If sp.Trim.Equals("") Then
                Continue For
            End If
            If v_reportIdsOLD.Contains("," + sp.Trim + ",") = False Then
                sb.Append(" insert into NORVEVIAGroup_Report (F_NORVEVIAGroupID,F_NORVEVIAReportID,isActive,expireDate) values (" + v_id.ToString.Trim + "," + sp.Trim + ",1,null) " + vbCrLf)
            End If
        Next
        spt = Split(v_reportIdsOLD, ",")
        For Each sp In spt
            If sp.Trim.Equals("") Then
                Continue For
            End If
            If v_reportIds.Contains("," + sp.Trim + ",") = False Then
                sb.Append(" delete from NORVEVIAGroup_Report where F_NORVEVIAGroupID=" + v_id.ToString.Trim + " AND F_NORVEVIAReportID=" + sp.Trim + vbCrLf)
            End If
        Next
        If sb.Length > 21 Then
            sb.Append(" Commit TRANSACTION " + vbCrLf)
            mdlDB.SQLExecCMD(sb.ToString, caller)
        End If
        sb.Clear()
        sb = Nothing
        v_reportIdsOLD = v_reportIds
    End Sub
    ''' <summary>
    ''' A positive UserId sees reports linked to itself through f_aipreportid, reports linked to its
    ''' groups, and reports whose creator chain contains ",id,". -100 sees every report, and any
    ''' other id gets an empty table from "where 1=2".
    ''' </summary>
    Private Sub fetchReportList()
        Dim caller As String = Me.Name + ".fetchReportList.usr." + mdlDB.g_UserCurr.usrname
        Dim dt As DataTable
        If mdlDB.g_UserCurr.UserId = -100 Then
            dt = mdlDB.getDT("SELECT p.*,isnull(up.F_NORVEVIAGroupID,0) F_NORVEVIAGroupID " +
                                " FROM NORVEVIAReport p " +
                                " left join NORVEVIAGroup_Report up on up.F_NORVEVIAReportID=p.id AND up.F_NORVEVIAGroupID=" + v_id.ToString.Trim +
                                " order by p.rptname", caller + ".UsrID.-100")
        ElseIf mdlDB.g_UserCurr.UserId > 0 Then
            dt = mdlDB.getDT("SELECT p.*,isnull(up.F_NORVEVIAGroupID,0) F_NORVEVIAGroupID " +
                                " FROM NORVEVIAReport p " +
                                " left join NORVEVIAGroup_Report up on up.F_NORVEVIAReportID=p.id AND up.F_NORVEVIAGroupID=" + v_id.ToString.Trim +
                                " where p.id in (select f_aipreportid from NORVEVIAUser_Report where F_NORVEVIAUserID=" + mdlDB.g_UserCurr.UserId.ToString.Trim + ") " +
                                "or p.id in (select F_NORVEVIAReportID from NORVEVIAGroup_Report where F_NORVEVIAGroupID in (select F_NORVEVIAGroupID from NORVEVIAUser_Group where F_NORVEVIAUserID=" + mdlDB.g_UserCurr.UserId.ToString.Trim + "))  " +
                                "or p.hierarchyUserCreator like '%," + mdlDB.g_UserCurr.UserId.ToString + ",%' order by p.rptname ", caller + ".UsrID." + mdlDB.g_UserCurr.UserId.ToString.Trim)
        Else
            'ایجاد جدولی از پرمیژنها با مقادیر نال
            dt = mdlDB.getDT("SELECT p.*,isnull(up.F_NORVEVIAGroupID,0) F_NORVEVIAGroupID " +
                                " FROM NORVEVIAReport p " +
                                " left join NORVEVIAGroup_Report up on up.F_NORVEVIAReportID=p.id where 1=2  order by p.rptname", caller + ".1Mosavi2." + mdlDB.g_UserCurr.UserId.ToString.Trim)
            dt.Clear()
        End If
        Application.DoEvents()
        If v_dtUsrRpt Is Nothing = False Then
            v_dtUsrRpt.Clear()
        End If
        v_dtUsrRpt = Nothing
        v_dtUsrRpt = New DataTable
        v_dtUsrRpt.Columns.Add("ReportId", GetType(Integer))
        v_dtUsrRpt.Columns.Add("Indx", GetType(Integer))
        v_dtUsrRpt.Columns.Add("dr", GetType(DataRow))
        v_dtUsrRpt.DefaultView.Sort = "Indx"
        v_ignoreCheckedRpt = True
        v_reportIds = ","
        chkLstRpt.Items.Clear()
        For Each dr As DataRow In dt.Rows
            ' Checked when the report is already linked to this group; the text is rptname.
            Dim l_indx As Integer = chkLstRpt.Items.Add(dr("rptname").ToString.Trim, IIf(dr("F_NORVEVIAGroupID") = 0, False, True))
            Dim l_dr As DataRow = v_dtUsrRpt.NewRow()
            l_dr("ReportId") = dr("id")
            l_dr("Indx") = l_indx
            l_dr("dr") = dr
            l_dr.EndEdit()
            v_dtUsrRpt.Rows.Add(l_dr)
            If dr("F_NORVEVIAGroupID") > 0 Then
                v_reportIds = v_reportIds + dr("id").ToString.Trim + ","
            End If
        Next
        v_reportIdsOLD = v_reportIds
        v_ignoreCheckedRpt = False
    End Sub
    Private Sub chkLstRpt_ItemCheck(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles chkLstRpt.ItemCheck
        If v_ignoreCheckedRpt Then
            Exit Sub
        End If
        ' If the current user is in this group, in either the current or the stored member set,
        ' restoring e.NewValue to e.CurrentValue cancels the click, so members cannot change the
        ' group's reports.
        If v_userIds.Contains("," + mdlDB.g_UserCurr.UserId.ToString.Trim + ",") OrElse v_userIdsOLD.Contains("," + mdlDB.g_UserCurr.UserId.ToString.Trim + ",") Then
            e.NewValue = e.CurrentValue
            Exit Sub
        End If
        ' Same index lookup as chkLst_ItemCheck, through v_dtUsrRpt.
        Dim l_dr As DataRowView = v_dtUsrRpt.DefaultView.Item(v_dtUsrRpt.DefaultView.Find(e.Index))
        If e.NewValue = CheckState.Unchecked Then
            v_reportIds = Replace(v_reportIds, "," + l_dr("ReportId").ToString.Trim + ",", ",")
        Else
            If v_reportIds.Trim.Equals("") Then
                v_reportIds = ","
            End If
            v_reportIds = v_reportIds + l_dr("ReportId").ToString.Trim + ","
        End If
    End Sub
End Class
