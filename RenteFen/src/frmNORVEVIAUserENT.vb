Imports System.Data.SQLite
Imports System.Text


Public Class frmNORVEVIAUserENT

    Public Event Action(ByRef a_sender As Object, ByVal a_request As String)

    Private v_id As Integer = -1
    Private v_saveOk As Boolean = False


    ''' <summary>
    ''' Closing discards any unsaved edits, including check changes that are held only in the ID
    ''' strings and were never written by a save.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        newForm()
    End Sub

    ''' <summary>
    ''' Resets the form for entering a new user: v_id -1 makes the next save an insert, and
    ''' refetching the lists with that id leaves every permission and report unchecked.
    ''' </summary>
    Public Sub newForm()
        v_id = -1
        ' Only top-level controls and those one level inside a GroupBox are cleared; controls
        ' nested deeper keep their values.
        For Each ctl As Control In Me.Controls
            If TypeOf (ctl) Is TextBox Then
                ctl.Text = ""
            ElseIf TypeOf (ctl) Is ComboBox Then
                ctl.Text = ""
                CType(ctl, ComboBox).SelectedIndex = -1
            ElseIf TypeOf (ctl) Is DataGridView Then
                ' Grids are emptied by clearing their bound DataTable, so a grid with no DataTable
                ' source is left untouched.
                Dim DT As DataTable = CType(CType(ctl, DataGridView).DataSource, DataTable)
                If DT IsNot Nothing Then DT.Rows.Clear()
            ElseIf TypeOf (ctl) Is CheckBox Then
                CType(ctl, CheckBox).Checked = False
            ElseIf TypeOf (ctl) Is GroupBox Then
                For Each ctls As Control In ctl.Controls
                    If TypeOf (ctls) Is TextBox Then
                        ctls.Text = ""
                    ElseIf TypeOf (ctls) Is ComboBox Then
                        ctls.Text = ""
                        CType(ctls, ComboBox).SelectedIndex = -1
                    ElseIf TypeOf (ctls) Is CheckBox Then
                        CType(ctls, CheckBox).Checked = False
                    ElseIf TypeOf (ctls) Is DataGridView Then
                        Dim DT As DataTable = CType(CType(ctls, DataGridView).DataSource, DataTable)
                        If DT IsNot Nothing Then DT.Rows.Clear()
                    End If
                Next
            End If
        Next

        ' The plan button needs a saved user id, so it stays disabled until a save or editForm
        ' calls setTrusty again.
        Me.btnNORVEVIAUserPlan.Enabled = False

        ' The ID strings always start and end with a comma, so a membership test such as
        ' Contains(",9,") cannot match 19 or 91; the fetch below rebuilds both from the database.
        v_permissionIds = ","
        v_permissionIdsOLD = ","
        fetchPermissionList()


        Me.txtusrname.Focus()

        v_reportIds = ","
        v_reportIdsOLD = ","
        fetchReportList()
    End Sub

    ''' <summary>
    ''' Loads one user row into the text boxes and sets v_id, so the next save becomes an update of
    ''' that row.
    ''' </summary>
    Public Sub editForm(ByVal a_id As Integer)
        Dim v_Query As String = "select * from NORVEVIAUser where id=" & a_id.ToString
        Dim v_DT As DataTable
        Dim v_SQLiteConnection As SQLiteConnection = Nothing
        v_DT = getSQLiteNahadDT(v_Query, v_SQLiteConnection, "")
        ' Exactly one row must match; zero rows (or more than one) throws, and the caller must
        ' handle it.
        If v_DT.Rows.Count = 1 Then

            v_id = CInt(v_DT.Rows(0)("id"))
            Me.txtusrname.Text = v_DT.Rows(0)("usrname")
            Me.txtusrpass.Text = v_DT.Rows(0)("usrpass")
            Me.txtfname.Text = v_DT.Rows(0)("fname")
            Me.txtlname.Text = v_DT.Rows(0)("lname")
            Me.txtregdatetime.Text = v_DT.Rows(0)("regdatetime")
            Me.txtlastupdatetim.Text = v_DT.Rows(0)("lastupdatetim")
            ' The flag is compared as text, so only a value whose string form is "true" (any case,
            ' trimmed) checks the box; any other value, such as 1, leaves it unchecked.
            Me.chkIsActive.Checked = IIf(v_DT.Rows(0)("isActive").ToString.ToLower.Trim.Equals("true"), True, False)
            Me.txtexpireDate.Text = v_DT.Rows(0)("expireDate")
            Me.txtmobileno.Text = v_DT.Rows(0)("mobileno")
            Me.txtfaxno.Text = v_DT.Rows(0)("faxno")
            Me.txttelno.Text = v_DT.Rows(0)("telno")
            Me.txtaddressinfo.Text = v_DT.Rows(0)("addressinfo")
            Me.txtdesc1.Text = v_DT.Rows(0)("desc1")

            g_UserCurr.setTrusty(Me.btnNORVEVIAUserPlan, Me)
            ' Shown fills the lists when the form opens; an open form is refilled for this user here.
            If Me.Visible Then
                fetchPermissionList()
                fetchReportList()
            End If

        Else
            Throw New Exception("اطلاعات با شناسه درخواستي وجود ندارد")
        End If
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        save()
    End Sub

    Private Sub btnSaveNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveNew.Click
        saveNew()
    End Sub

    ''' <summary>
    ''' Doubles single quotes so a value such as O'Neil becomes O''Neil and stays inside its quoted
    ''' SQL literal.
    ''' </summary>
    Private Function sqlText(ByVal a_value As String) As String
        Return Replace(a_value, "'", "''")
    End Function

    ''' <summary>
    ''' Validates, writes the user row as an insert or update, then syncs the permission and report
    ''' links; v_saveOk reports success to saveNew.
    ''' </summary>
    Private Sub save()

        Dim v_frmPath As String = Me.Name & ".save"
        ' Cleared first so a failed or rejected save never lets saveNew wipe the form.
        v_saveOk = False
        Try
            If saveValidation() Then
                ' The update time is stamped on every save; the registration time only on insert.
                txtlastupdatetim.Text = getDateTime.Trim
                If v_id = -1 Then
                    txtregdatetime.Text = getDateTime.Trim
                    Dim v_hierarchyUserCreator As String = ""
                    ' Builds the creator chain by appending the current user id to the creator's
                    ' own chain: ",3,7," with UserId 12 gives ",3,7,12,", while an empty or ","
                    ' chain gives ",12,".
                    If g_UserCurr.hierarchyUserCreator.Trim.Equals("") OrElse g_UserCurr.hierarchyUserCreator.Trim.Equals(",") Then
                        v_hierarchyUserCreator = "," & g_UserCurr.UserId.ToString.Trim & ","
                    Else
                        v_hierarchyUserCreator = g_UserCurr.hierarchyUserCreator.Trim & g_UserCurr.UserId.ToString.Trim & ","
                    End If

                    ' The expiry text is stored twice: quoted as typed, and, with its slashes
                    ' removed, unquoted as a number in expiredateno; saveValidation guarantees
                    ' that stripped value is numeric.
                    SQLExecCMD("insert into NORVEVIAUser (usrname,usrpass,fname,lname,regdatetime,lastupdatetim,isActive,[expireDate],mobileno,faxno,telno,desc1,addressinfo,hierarchyUserCreator,expiredateno) " & _
                                              "values ('" & sqlText(txtusrname.Text.Trim) & "','" & sqlText(txtusrpass.Text) & "','" & sqlText(txtfname.Text.Trim) & "','" & sqlText(txtlname.Text.Trim) & "','" & sqlText(txtregdatetime.Text.Trim) & "','" & sqlText(txtlastupdatetim.Text) & "'," & _
                                                        IIf(Me.chkIsActive.Checked, "1", "0") & ",'" & _
                                                                    sqlText(txtexpireDate.Text.Trim) & "','" & sqlText(txtmobileno.Text.Trim) & "','" & sqlText(txtfaxno.Text.Trim) & "','" & _
                                                                    sqlText(txttelno.Text.Trim) & "','" & sqlText(txtdesc1.Text.Trim) & "','" & _
                                                                    sqlText(txtaddressinfo.Text.Trim) & "','" & sqlText(v_hierarchyUserCreator) & "'," & _
                                                                    MReplace(txtexpireDate.Text.Trim, "/", "") & ")", v_frmPath & ".insertuser." & txtusrname.Text.Trim & ".byUser." & g_UserCurr.usrname)
                    ' The new row's id is read back here so SaveUserPermission and SaveUserReport
                    ' below receive a positive v_id.
                    v_id = getDT("Select max(id) from aipuser where usrname like '" & sqlText(txtusrname.Text.Trim) & "' ", v_frmPath & ".getIdNewUser." & txtusrname.Text.Trim & ".byUser." & g_UserCurr.usrname).Rows(0)(0)
                Else
                    SQLExecCMD("update NORVEVIAUser Set usrname ='" & _
                                            sqlText(txtusrname.Text.Trim) & "',usrpass='" & sqlText(txtusrpass.Text.Trim) & "',isActive=" & IIf(Me.chkIsActive.Checked, "1", "0") & _
                                            ",fname='" & sqlText(txtfname.Text.Trim) & _
                                                "',lname='" & sqlText(txtlname.Text.Trim) & "',lastupdatetim='" & sqlText(txtlastupdatetim.Text.Trim) & _
                                                "',[expireDate]='" & sqlText(txtexpireDate.Text.Trim) & "',mobileno='" & sqlText(txtmobileno.Text.Trim) & _
                                                "',faxno='" & sqlText(txtfaxno.Text.Trim) & "',telno='" & sqlText(txttelno.Text.Trim) & _
                                                "',desc1='" & sqlText(txtdesc1.Text.Trim) & "',addressinfo='" & sqlText(txtaddressinfo.Text.Trim) & _
                                                "',expiredateno=" & MReplace(txtexpireDate.Text.Trim, "/", "") & _
                                                " where id=" & v_id.ToString.Trim, v_frmPath & ".updateUser." & txtusrname.Text.Trim & ".byUser." & g_UserCurr.usrname)

                End If
                ' Link rows are written only after the user row exists, because both methods
                ' refuse to run when v_id is not positive.
                SaveUserPermission()
                SaveUserReport()

                g_UserCurr.setTrusty(Me.btnNORVEVIAUserPlan, Me)

                ' Listeners of Action receive "save" only after all writes succeeded; any
                ' exception above skips this and shows the error instead.
                RaiseEvent Action(Me, "save")
                v_saveOk = True
                MsgBox("اطلاعات با موفقيت ثبت شد", MsgBoxStyle.Information)

            End If
        Catch ex As Exception
            MsgBox("خطا در ثبت اطلاعات" & Chr(13) & Chr(10) & ex.Message, MsgBoxStyle.Critical)
        End Try
        ' Focus returns to the user name whether the save succeeded, failed validation or threw.
        Me.txtusrname.Focus()
    End Sub

    ''' <summary>
    ''' Turns the difference between the saved report set (v_reportIdsOLD) and the checked set
    ''' (v_reportIds) into one batch of inserts and deletes, e.g. OLD ",3,5," and new ",5,8," insert
    ''' 8 and delete 3.
    ''' </summary>
    Private Sub SaveUserReport()
        Dim v_frmPath As String = Me.Name & ".SaveUserReport.user." & txtusrname.Text.Trim & ".byUser." & g_UserCurr.usrname

        ' Without a valid user id no links are written and OLD is not advanced, so the pending
        ' changes stay pending.
        If v_id <= 0 Then
            MsgBox("خطا در عملیات، شناسه کاربر جاري معتبر نميباشد، حتما با مدير سامانه تماس بگيريد", MsgBoxStyle.Critical, "خطا در شناسه کاربر جاري")
            Exit Sub
        End If

        Dim v_sb As New StringBuilder

        ' The header " BEGIN TRANSACTION " plus CR LF is 21 characters; the length test below
        ' relies on that.
        v_sb.Append(" BEGIN TRANSACTION " & Chr(13) & Chr(10))

        Dim v_SPT() As String = Split(v_reportIds, ",")
        For Each v_reportID As String In v_SPT
            If v_reportID.Trim.Equals("") Then Continue For

            If Not v_reportIdsOLD.Contains("," & v_reportID.Trim & ",") Then
                v_sb.Append(" insert into NORVEVIAUser_Report (F_NORVEVIAUserID,F_NORVEVIAReportID,isActive,expireDate) values (" & v_id.ToString.Trim & "," & v_reportID.Trim & ",1,null) " & Chr(13) & Chr(10))
            End If

        Next

        Dim v_SPT1() As String = Split(v_reportIdsOLD, ",")
        For Each v_reportID As String In v_SPT1
            If v_reportID.Trim.Equals("") Then Continue For

            If Not v_reportIds.Contains("," & v_reportID.Trim & ",") Then
                v_sb.Append(" delete from NORVEVIAUser_Report where F_NORVEVIAUserID=" & v_id.ToString.Trim & " AND F_NORVEVIAReportID=" & v_reportID.Trim & Chr(13) & Chr(10))
            End If
        Next

        ' More than 21 characters means at least one insert or delete was appended; otherwise
        ' nothing is sent.
        If v_sb.Length > 21 Then
            v_sb.Append(" Commit TRANSACTION " & Chr(13) & Chr(10))
            SQLExecCMD(v_sb.ToString, v_frmPath)
        End If


        v_sb.Clear()
        v_sb = Nothing

        ' Marks the current set as saved so a second save without refetching produces no duplicate
        ' inserts.
        v_reportIdsOLD = v_reportIds

    End Sub

    ''' <summary>
    ''' Same diff-and-batch scheme as SaveUserReport, applied to permission links using
    ''' v_permissionIds and v_permissionIdsOLD.
    ''' </summary>
    Private Sub SaveUserPermission()
        Dim v_frmPath As String = Me.Name & ".SaveUserPermission.user." & txtusrname.Text.Trim & ".byUser." & g_UserCurr.usrname

        If v_id <= 0 Then
            MsgBox("خطا در عملیات، شناسه کاربر جاري معتبر نميباشد، حتما با مدير سامانه تماس بگيريد", MsgBoxStyle.Critical, "خطا در شناسه کاربر جاري")
            Exit Sub
        End If

        Dim v_sb As New StringBuilder

        v_sb.Append(" BEGIN TRANSACTION " & Chr(13) & Chr(10))

        Dim v_SPT() As String = Split(v_permissionIds, ",")
        For Each v_permissionID As String In v_SPT
            If v_permissionID.Trim.Equals("") Then Continue For

            If Not v_permissionIdsOLD.Contains("," & v_permissionID.Trim & ",") Then
                v_sb.Append(" insert into NORVEVIAUser_Permission (F_NORVEVIAUserID,F_NORVEVIAPermissionID,isActive,expireDate) values (" & v_id.ToString.Trim & "," & v_permissionID.Trim & ",1,null) " & Chr(13) & Chr(10))
            End If

        Next

        Dim v_SPT1() As String = Split(v_permissionIdsOLD, ",")
        For Each v_permissionID As String In v_SPT1
            If v_permissionID.Trim.Equals("") Then Continue For

            If Not v_permissionIds.Contains("," & v_permissionID.Trim & ",") Then
                v_sb.Append(" delete from NORVEVIAUser_Permission where F_NORVEVIAUserID=" & v_id.ToString.Trim & " AND F_NORVEVIAPermissionID=" & v_permissionID.Trim & Chr(13) & Chr(10))
            End If
        Next


        ' Skips the call when only the 21-character BEGIN header is present.
        If v_sb.Length > 21 Then
            v_sb.Append(" Commit TRANSACTION " & Chr(13) & Chr(10))
            SQLExecCMD(v_sb.ToString, v_frmPath)
        End If

        v_sb.Clear()
        v_sb = Nothing

        ' After this the two strings are equal until the user changes a check again.
        v_permissionIdsOLD = v_permissionIds

    End Sub

    ''' <summary>
    ''' Save and New: clears the form only when save set v_saveOk, so rejected input stays on screen
    ''' for correction.
    ''' </summary>
    Private Sub saveNew()
        save()
        If v_saveOk Then newForm()
    End Sub

    Private Sub frmUserENT_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The password box shows plain text only when the current user name is norvevia (any
        ' case); every other user sees asterisks.
        If g_UserCurr.usrname.ToLower.Equals("norvevia") Then
            txtusrpass.PasswordChar = ""
        Else
            txtusrpass.PasswordChar = "*"
        End If

    End Sub

    ''' <summary>
    ''' Checks run in order and stop at the first failure, so the user sees exactly one message per
    ''' attempt.
    ''' </summary>
    Private Function saveValidation() As Boolean
        Dim v_frmPath As String = Me.Name & ".saveValidation.user." & txtusrname.Text.Trim & ".byUser." & g_UserCurr.usrname

        Dim v_res As Boolean = True
        If txtusrname.Text.Trim.Equals("") Then
            v_res = False
            MsgBox("نام کاربري نميتواند خالي باشد", MsgBoxStyle.Critical, "اشکال در اطلاعات وارد شده")
            Return v_res
        End If

        If txtusrpass.Text.Trim.Equals("") Then
            v_res = False
            MsgBox("کلمه عبور نميتواند خالي باشد", MsgBoxStyle.Critical, "اشکال در اطلاعات وارد شده")
            Return v_res
        End If

        If txtexpireDate.Text.Trim.Equals("") Then
            v_res = False
            MsgBox("تاريخ اعتبار نميتواند خالي باشد", MsgBoxStyle.Critical, "اشکال در اطلاعات وارد شده")
            Return v_res
        End If

        ' The expiry must be exactly 10 characters and numeric once slashes are removed, which
        ' keeps the unquoted expiredateno value in save a valid number.
        If txtexpireDate.Text.Trim.Length <> 10 OrElse Not IsNumeric(MReplace(txtexpireDate.Text.Trim, "/", "")) Then
            v_res = False
            MsgBox("تاريخ اعتبار بايد حتما 10 کاراکتري باشد ", MsgBoxStyle.Critical, "اشکال در اطلاعات وارد شده")
            Return v_res
        End If

        ' Excludes the row being edited; for a new user v_id is -1, so every existing row is
        ' compared.
        Dim v_dt1 As DataTable = getDT("select isnull(count(*),0) from NORVEVIAUser where id<>" & v_id.ToString.Trim & " AND usrname = '" & sqlText(txtusrname.Text.Trim) & "'", v_frmPath & ".checkExistUser")
        If v_dt1.Rows(0)(0) <> 0 Then
            v_res = False
            MsgBox("نام کاربر نميتواند تکراري باشد", MsgBoxStyle.Critical, "اشکال در اطلاعات وارد شده")
            Return v_res
        End If

        Return v_res
    End Function

    ''' <summary>
    ''' Opens the plan form for this user as a child of the same MDI parent; an unsaved user (v_id
    ''' -1) is rejected first.
    ''' </summary>
    Private Sub btnNORVEVIAUserPlan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNORVEVIAUserPlan.Click
        If v_id < 0 Then
            MsgBox("لطفا قبلا اطلاعات کاربر را ثبت نماييد", MsgBoxStyle.Critical, "خطا در شناسه کاربر")
            Exit Sub
        End If

        Dim v_frm As New frmNORVEVIAUserPlan
        v_frm.MdiParent = Me.MdiParent
        v_frm.showForm(v_id)
    End Sub

    ''' <summary>
    ''' DoEvents lets the centred form paint before the access setup and list queries run.
    ''' </summary>
    Private Sub frmNORVEVIAUserENT_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.CenterToParent()
        Application.DoEvents()
        ' Errors from the access setup are reported but swallowed, so both lists still load.
        Try
            g_UserCurr.setTrustyFormCTLs(Me, Me.Name)
            g_UserCurr.setTrustyFormMenues(Me, Me.Name)
        Catch ex As Exception
            MsgBox("خطا در دسترسي ها!!!" & Chr(13) & Chr(10) & "جهت جلوگيري از مشکلات حتما به مدير سامانه اطلاع دهيد" & Chr(13) & Chr(10) & ex.Message, MsgBoxStyle.Critical)
        End Try
        fetchPermissionList()

        fetchReportList()
    End Sub

    ''' <summary>
    ''' Fills the report checklist and records which reports the edited user already has, both as
    ''' the checked state and in v_reportIds/v_reportIdsOLD.
    ''' </summary>
    Private Sub fetchReportList()
        Dim v_frmPath As String = Me.Name & ".fetchReportList.usr." & g_UserCurr.usrname

        Dim v_dt As DataTable
        ' UserId -100 lists every report; a positive id lists only reports linked to the current
        ' user or created within their chain; any other id runs a query whose where 1=2 returns no
        ' rows.
        If g_UserCurr.UserId = -100 Then
            ' The left join on the edited user's id leaves F_NORVEVIAUserID 0 where no link
            ' exists, which drives the initial check state below.
            v_dt = getDT("SELECT distinct p.*,isnull(up.F_NORVEVIAUserID,0) F_NORVEVIAUserID  FROM NORVEVIAReport p" & _
                         " left join NORVEVIAUser_Report up on up.F_NORVEVIAReportID=p.id AND  up.F_NORVEVIAUserID=" & v_id.ToString.Trim & _
                         " order by p.rptname", v_frmPath & ".UsrID.-100")
        ElseIf g_UserCurr.UserId > 0 Then
            v_dt = getDT("SELECT distinct p.*,isnull(up.F_NORVEVIAUserID,0) F_NORVEVIAUserID  FROM NORVEVIAReport p" & _
                          "   left join NORVEVIAUser_Report up1 on up1.F_NORVEVIAReportID=p.id" & _
                          "   left join NORVEVIAUser_Report up on up.F_NORVEVIAReportID=p.id  AND up.F_NORVEVIAUserID=" & v_id.ToString.Trim & _
                          " where  up1.F_NORVEVIAUserID=" & g_UserCurr.UserId.ToString.Trim & _
                          "  or p.hierarchyUserCreator like '%," & g_UserCurr.UserId.ToString & ",%' " & _
                          "order by p.rptname ",
                         v_frmPath & ".UsrID." & g_UserCurr.UserId.ToString.Trim)
        Else
            v_dt = getDT("SELECT distinct p.*,isnull(up.F_NORVEVIAUserID,0) F_NORVEVIAUserID  FROM NORVEVIAReport p" & _
                         "  left join NORVEVIAUser_Report up on up.F_NORVEVIAReportID=p.id" & _
                         " where 1=2  order by p.rptname",
                         v_frmPath & ".1Mosavi2." & g_UserCurr.UserId.ToString.Trim)
            v_dt.Clear()
        End If
        Application.DoEvents()

        ' v_dtUsrRpt maps each list index to its report id; its view is sorted on Indx so the
        ' ItemCheck handler can Find a row by index.
        If v_dtUsrRpt IsNot Nothing Then v_dtUsrRpt.Clear()
        v_dtUsrRpt = Nothing
        v_dtUsrRpt = New DataTable
        v_dtUsrRpt.Columns.Add("ReportId", GetType(Integer))
        v_dtUsrRpt.Columns.Add("Indx", GetType(Integer))
        v_dtUsrRpt.Columns.Add("dr", GetType(DataRow))
        v_dtUsrRpt.DefaultView.Sort = "Indx"

        ' Suppresses chkLstRpt_ItemCheck while items are added with their initial states, so the
        ' string is rebuilt only from database links.
        v_ignoreCheckedRpt = True
        v_reportIds = ","

        Me.chkLstRpt.Items.Clear()

        Dim v_index As Integer
        For Each dr As DataRow In v_dt.Rows
            ' Items.Add returns the new item's index, which is stored as Indx to tie the list
            ' entry to its report row.
            v_index = Me.chkLstRpt.Items.Add(dr("rptname").ToString.Trim, IIf(dr("F_NORVEVIAUserID") = 0, False, True))

            Dim v_dr As DataRow = v_dtUsrRpt.NewRow
            v_dr("ReportId") = dr("id")
            v_dr("Indx") = v_index
            v_dr("dr") = dr
            v_dr.EndEdit()
            v_dtUsrRpt.Rows.Add(v_dr)

            If dr("F_NORVEVIAUserID") > 0 Then
                v_reportIds &= dr("id").ToString.Trim & ","
            End If
        Next

        ' Both strings are equal after loading, so a save with no check changes writes nothing.
        v_reportIdsOLD = v_reportIds
        v_ignoreCheckedRpt = False


    End Sub

    ''' <summary>
    ''' Permission counterpart of fetchReportList, captioning each item as type caption:permission
    ''' name and listing them grouped by type.
    ''' </summary>
    Private Sub fetchPermissionList()
        Dim v_frmPath As String = Me.Name & ".fetchPermissionList.usr." & g_UserCurr.usrname

        Dim v_dt As DataTable
        If g_UserCurr.UserId = -100 Then
            v_dt = getDT("SELECT p.*,pt.Caption,isnull(up.F_NORVEVIAUserID,0) F_NORVEVIAUserID  FROM NORVEVIAPermission p" & _
                         " inner join NORVEVIAPermissionType pt on pt.id=p.F_NORVEVIAPermissionTypeID" & _
                         " left join NORVEVIAUser_Permission up on up.F_NORVEVIAPermissionID=p.id AND  up.F_NORVEVIAUserID=" & v_id.ToString.Trim & _
                         " order by p.F_NORVEVIAPermissionTypeID,p.permissionFA", v_frmPath & ".UsrID.-100")
        ElseIf g_UserCurr.UserId > 0 Then
            ' A positive id sees permissions granted to them directly or through any of their
            ' groups.
            v_dt = getDT("SELECT p.*,pt.Caption,isnull(up.F_NORVEVIAUserID,0) F_NORVEVIAUserID  FROM NORVEVIAPermission p" & _
                          " inner join NORVEVIAPermissionType pt on pt.id=p.F_NORVEVIAPermissionTypeID " & _
                          " left join NORVEVIAUser_Permission up on up.F_NORVEVIAPermissionID=p.id " & _
                          " AND up.F_NORVEVIAUserID=" & v_id.ToString.Trim & _
                          " where " & _
                          "  ( p.id in (select F_NORVEVIAPermissionID from NORVEVIAUser_Permission WHERE F_NORVEVIAUserID=" & g_UserCurr.UserId.ToString & ")" & _
                          " OR  p.id in (select F_NORVEVIAPermissionID from NORVEVIAGroup_Permission where F_NORVEVIAGroupID in (select F_NORVEVIAGroupID from NORVEVIAUser_Group where F_NORVEVIAUserID=" & g_UserCurr.UserId.ToString.Trim & ") )" & _
                          ") order by p.F_NORVEVIAPermissionTypeID,p.permissionFA ", _
                         v_frmPath & ".UsrID." & g_UserCurr.UserId.ToString.Trim)
        Else
            v_dt = getDT("SELECT p.*,pt.Caption,isnull(up.F_NORVEVIAUserID,0) F_NORVEVIAUserID  FROM NORVEVIAPermission p" & _
                         " inner join NORVEVIAPermissionType pt on pt.id=p.F_NORVEVIAPermissionTypeID" & _
                         " left join NORVEVIAUser_Permission up on up.F_NORVEVIAPermissionID=p.id" & _
                         " where 1=2  order by p.F_NORVEVIAPermissionTypeID,p.permissionFA", _
                         v_frmPath & ".1Mosavi2." & g_UserCurr.UserId.ToString.Trim)
            v_dt.Clear()
        End If
        Application.DoEvents()

        ' Rebuilt on every fetch so its Indx values match the freshly cleared and refilled chkLst.
        If v_dtUsrPermission IsNot Nothing Then v_dtUsrPermission.Clear()
        v_dtUsrPermission = Nothing
        v_dtUsrPermission = New DataTable
        v_dtUsrPermission.Columns.Add("PermissionId", GetType(Integer))
        v_dtUsrPermission.Columns.Add("Indx", GetType(Integer))
        v_dtUsrPermission.Columns.Add("dr", GetType(DataRow))
        v_dtUsrPermission.DefaultView.Sort = "Indx"

        ' Prevents chkLst_ItemCheck from editing v_permissionIds while initial check states are
        ' applied.
        v_ignoreChecked = True
        v_permissionIds = ","

        Me.chkLst.Items.Clear()

        Dim v_index As Integer
        For Each dr As DataRow In v_dt.Rows
            v_index = Me.chkLst.Items.Add(dr("Caption").ToString.Trim & ":" & dr("permissionFA").ToString.Trim, IIf(dr("F_NORVEVIAUserID") = 0, False, True))

            Dim v_dr As DataRow = v_dtUsrPermission.NewRow
            v_dr("PermissionId") = dr("id")
            v_dr("Indx") = v_index
            v_dr("dr") = dr
            v_dr.EndEdit()
            v_dtUsrPermission.Rows.Add(v_dr)

            If dr("F_NORVEVIAUserID") > 0 Then
                v_permissionIds &= dr("id").ToString.Trim & ","
            End If
        Next

        v_permissionIdsOLD = v_permissionIds
        v_ignoreChecked = False
    End Sub

    ''' <summary>
    ''' True only while fetchPermissionList fills chkLst.
    ''' </summary>
    Private v_ignoreChecked As Boolean = False
    ''' <summary>
    ''' Holds PermissionId, the list index (Indx) and the source row for every item in chkLst.
    ''' </summary>
    Private v_dtUsrPermission As DataTable

    ''' <summary>
    ''' Comma-delimited IDs currently checked, e.g. ",3,5,8,".
    ''' </summary>
    Private v_permissionIds As String = ","
    ''' <summary>
    ''' Comma-delimited IDs last loaded or saved; SaveUserPermission diffs the checked set against
    ''' it.
    ''' </summary>
    Private v_permissionIdsOLD As String = ","

    ''' <summary>
    ''' ItemCheck fires before the state changes, so e.NewValue is the state being applied.
    ''' </summary>
    Private Sub chkLst_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles chkLst.ItemCheck
        If v_ignoreChecked Then Exit Sub

        ' Editing your own account leaves permissions locked: restoring CurrentValue cancels the
        ' click.
        If g_UserCurr.UserId = v_id Then
            e.NewValue = e.CurrentValue
            Exit Sub
        End If

        ' Find searches the Indx sort key, so this relies on the view sort set in
        ' fetchPermissionList.
        Dim v_dr As DataRowView = v_dtUsrPermission.DefaultView.Item(v_dtUsrPermission.DefaultView.Find(e.Index))
        If e.NewValue = CheckState.Unchecked Then
            ' Unchecking removes the id by replacing ",5," with ",", e.g. ",3,5,8," becomes
            ' ",3,8,".
            v_permissionIds = Replace(v_permissionIds, "," & v_dr("PermissionId").ToString.Trim & ",", ",")
        Else
            ' Restores the leading comma if the string was ever emptied, so appended ids stay
            ' comma-bounded.
            If v_permissionIds.Trim.Equals("") Then v_permissionIds = ","
            v_permissionIds &= v_dr("PermissionId").ToString.Trim & ","
        End If

    End Sub

    ''' <summary>
    ''' Report counterpart of chkLst_ItemCheck, maintaining v_reportIds.
    ''' </summary>
    Private Sub chkLstRpt_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles chkLstRpt.ItemCheck
        If v_ignoreCheckedRpt Then Exit Sub

        ' A user's own reports cannot be changed here; the new state is reverted to the current
        ' one.
        If g_UserCurr.UserId = v_id Then
            e.NewValue = e.CurrentValue
            Exit Sub
        End If

        ' Relies on v_dtUsrRpt being sorted on Indx, as set in fetchReportList.
        Dim v_dr As DataRowView = v_dtUsrRpt.DefaultView.Item(v_dtUsrRpt.DefaultView.Find(e.Index))
        If e.NewValue = CheckState.Unchecked Then
            ' Removes the comma-bounded id; its neighbouring ids keep their delimiters.
            v_reportIds = Replace(v_reportIds, "," & v_dr("ReportId").ToString.Trim & ",", ",")
        Else
            ' Keeps the leading comma so the appended id stays comma-bounded.
            If v_reportIds.Trim.Equals("") Then v_reportIds = ","
            v_reportIds &= v_dr("ReportId").ToString.Trim & ","
        End If


    End Sub

    ''' <summary>
    ''' True only while fetchReportList fills chkLstRpt.
    ''' </summary>
    Private v_ignoreCheckedRpt As Boolean = False
    ''' <summary>
    ''' Maps chkLstRpt item indexes to report ids for the ItemCheck handler.
    ''' </summary>
    Private v_dtUsrRpt As DataTable

    ''' <summary>
    ''' Checked report ids, comma-bounded on both ends.
    ''' </summary>
    Private v_reportIds As String = ","
    ''' <summary>
    ''' Report ids as last loaded or saved; SaveUserReport writes only the difference.
    ''' </summary>
    Private v_reportIdsOLD As String = ","
End Class
