' Records a revision note for the current law or section and lets the user pick the laws that
' affect it. btnGetLaw looks an affecting law up by number and appends it as a row to the table
' bound to dgvEff. save then inserts one lwlawnote row per grid row, and can copy each one to
' every descendant section. It may also update the law's own status. All of this relies on
' form-level state (v_lawId, v_lawSecId, v_copyFlag, v_lwplanId, v_noteParentId), and the number
' type chosen in cmbNoType, filled on Load, decides which lwlaw column the lookup filters on.
Partial Public Class frmApprovalTanghih
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the selection form opened by btnSelectLaw; each click replaces it with a new instance.
    ''' </summary>
    Public WithEvents v_frmApprSel As frmApprovalsPlaning

    ''' <summary>
    ''' Order: confirm, check the operation combo, then set the wait cursor. The two early exits
    ''' come before WaitCursor, so they need no cursor reset.
    ''' </summary>
    Private Sub save()
        If MsgBox("آيا از ثبت اطلاعات مطمئن هستید؟", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "اطمینان از ثبت نسخ؟؟") <> MsgBoxResult.Yes Then
            Exit Sub
        End If

        If (cmblwLawTanghih.SelectedItem Is Nothing OrElse cmblwLawTanghih.SelectedIndex < 0) Then
            MsgBox("لطفا نوع عملیات را بدرستی انتخاب فرمایید", vbCritical, "خطا: عدم انتخاب نوع عملیات")
            Exit Sub
        End If

        ' Base tag passed with every SQL call below; each call appends ids and an action name to
        ' it.
        Dim callerName As String = v_callerName + Me.Name + ".Save"
        mdlDB.WaitCursor(Me)
        ' When no affecting law has been looked up, a placeholder row with leID = 0 and lseID = 0
        ' is built. The loop then runs once and the insert leaves out both _eff columns. The row
        ' is bound back to dgvEff, so a later save reuses it.
        Dim dt As DataTable = dgvEff.DataSource
        If (dt Is Nothing) Then
            dt = New DataTable("eff")
            dt.Columns.Add("leID", GetType(Decimal))
            dt.Columns.Add("lseID", GetType(Decimal))
            dt.Columns.Add("c", GetType(String))
            dt.Columns.Add("a", GetType(String))
            dt.Columns.Add("ad", GetType(String))
            dt.Columns.Add("n", GetType(String))
            dt.Columns.Add("p", GetType(String))
            dt.Columns.Add("s", GetType(String))
            dt.Columns.Add("ds", GetType(String))

            Dim nr As DataRow = dt.NewRow
            nr("leID") = 0
            nr("lseID") = 0
            nr("c") = ""
            nr("a") = ""
            nr("ad") = ""
            nr("n") = ""
            nr("p") = ""
            nr("s") = ""
            nr("ds") = txtNote.Text
            nr.EndEdit()
            dt.Rows.Add(nr)
            dgvEff.DataSource = dt
        End If
        Try
            Dim subsectionswitch As Boolean = False
            ' The fan-out prompt appears only when the checkbox is ticked. Answering No still
            ' stores isTasariKol2Joz = 1, but no descendant sections are written.
            If (chkIsTasariKol2Joz.Checked) Then
                If MsgBox("آيا عمليات مورد نظر در تک تک احکام زير مجموعه اين حکم نيز درج گردد؟" & vbCrLf & "راهنمائي: در موارديکه کل قانون به استناد يک حکمي منسوخ ميباشد لازم نيست عمليات نسخ در تک تک موارد آن درج شود", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "تسري عمليات تنقيحي به اجزاء ذيل حکم") = MsgBoxResult.Yes Then
                    subsectionswitch = True
                End If
            End If
            ' Stays 0 for the first inserted note. With several grid rows it is read back once
            ' after the first insert, and every later row stores it as relatedParentId.
            Dim relatedParentId As Decimal = 0
            Dim lwplanIdSql As String = "0"
            ' The plan id is parsed with the invariant culture, so the SQL gets a plain numeric
            ' literal. An empty id becomes 0, and a non-numeric id throws into the Catch before
            ' any insert.
            If Not v_lwplanId.Trim.Equals("") Then
                lwplanIdSql = Decimal.Parse(v_lwplanId.Trim, System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture)
            End If
            For Each r As DataRow In dt.Rows
                ' "leId" resolves to the leID column because DataTable column lookup ignores case
                ' when only one column matches.
                Dim lwlawEffId As Decimal = Decimal.Parse(r("leId").ToString.Trim)
                Dim lwsecEffId As Decimal = Decimal.Parse(r("lseID").ToString.Trim)

                ' Optional columns appear only when they have a value: f_parentid when v_copyFlag
                ' = 1, f_lwsecid when v_lawSecId <> 0, and each _eff column when its id is
                ' non-zero. The values list below applies the same tests in the same order. For
                ' example, leID = 12, lseID = 0 and v_lawSecId = 0 give columns ...f_lwlawid,
                ' notetext, f_lwlawid_eff, f_lwlawtanghihid... with 12 as the value after the note
                ' text.
                Dim sqlIns As String = " insert into lwlawnote " & _
                "(hasParentPath,relatedParentId," & IIf(v_copyFlag = 1, "f_parentid,", "").ToString & _
                      "isTasariKol2Joz,isTaghti,f_lwplanid,TaghtiDesc,copyFlag,username,regtime,f_lwlawid" & IIf(v_lawSecId = 0, "", ",f_lwsecid").ToString & _
                      ",notetext" & IIf(lwlawEffId = 0, "", ",f_lwlawid_eff").ToString & IIf(lwsecEffId = 0, "", ",f_lwsecid_eff").ToString & _
                      ",f_lwlawtanghihid,f_lwlawstatusid,isGroupNote,f_aipuserid) "

                ' regtime joins the date string from mdlDB.getDate with the server's current time,
                ' evaluated in SQL, giving a 'date time' value.
                sqlIns &= " values (" & _
                IIf(chkHasParentPath.Checked, "1,", "0,").ToString & _
                relatedParentId.ToString.Trim & "," & _
                 IIf(v_copyFlag = 1, v_noteParentId & ",", "").ToString.Trim & _
                    IIf(chkIsTasariKol2Joz.Checked, "1", "0").ToString & "," & _
                    IIf(chkIsTaghti.Checked, "1", "0").ToString & "," & _
                    lwplanIdSql & "," & _
                    "'" & Replace(v_lwTaghtiDesc, "'", "''") & "'," & _
                    v_copyFlag.ToString.Trim & ",'" & Replace(mdlDB.g_UserCurr.usrname, "'", "''") & "','" & mdlDB.getDate & " '+ltrim(CONVERT(time,SYSDATETIME()))," & _
                     v_lawId.ToString.Trim & _
                       IIf(v_lawSecId = 0, "", "," & v_lawSecId.ToString.Trim).ToString _
                       & ",'" & Replace(txtNote.Text, "'", "''") & "'"

                sqlIns &= IIf(lwlawEffId = 0, _
                          "", _
                          "," & lwlawEffId.ToString.Trim _
                          ).ToString

                sqlIns &= IIf(lwsecEffId = 0, _
                          "", _
                          "," & lwsecEffId.ToString.Trim _
                          ).ToString

                ' isGroupNote is always 0 for notes written by this method.
                sqlIns &= _
                       "," & cmblwLawTanghih.SelectedValue.ToString.Trim & _
                       "," & cmblwLawStatus.SelectedValue.ToString.Trim & _
                       ",0," & mdlDB.g_UserCurr.UserId.ToString.Trim & ") "

                ' The tag carries both effect ids and the target ids, so a logged failure names
                ' the exact grid row.
                mdlDB.SQLExecCMD(sqlIns, callerName & ".lwEffID" & lwlawEffId.ToString.Trim & ".lwSecIdEff" & lwsecEffId.ToString.Trim() & ".OfLwID" & v_lawId.ToString.Trim & ".OfLwSecID" & v_lawSecId.ToString.Trim() & ".insert.note")
                ' Runs at most once: only for multi-row saves, only while relatedParentId is still
                ' 0, and only for a real law. It takes the newest note by this user on the same
                ' law, section and first effect law. If nothing is found, the method exits, the
                ' notes already inserted stay, and no success message is shown.
                If (dt.Rows.Count > 1 AndAlso relatedParentId = 0 AndAlso v_lawId > 0) Then
                    Dim dtRelated As DataTable = mdlDB.getDT("select top 1 id from lwlawnote where " & IIf(lwlawEffId = 0, "", "f_lwlawid_eff= " & lwlawEffId.ToString.Trim & " AND ").ToString & _
                                                                          " f_aipuserid=" & mdlDB.g_UserCurr.UserId.ToString.Trim & " AND " & _
                                                                                " username='" & Replace(mdlDB.g_UserCurr.usrname, "'", "''") & "' AND " & _
                                                                                "f_lwlawid=" & v_lawId.ToString.Trim & _
                                                                                          IIf(v_lawSecId = 0, "", " AND f_lwsecid= " & v_lawSecId.ToString.Trim).ToString & _
                                                                                            " order by id desc ", callerName & ".getRelatedParentID")
                    If (dtRelated.Rows.Count = 0) Then
                        mdlDB.showMSG("خطا در بازخواني اطلاعات شناسه تنقيحي ", "خطا در بازخواني اطلاعات شناسه تنقيحي ")
                        mdlDB.DefCursor(Me)
                        Exit Sub
                    Else
                        relatedParentId = Decimal.Parse(dtRelated.Rows(0).Item(0).ToString.Trim)
                    End If
                End If

                ' Runs inside the row loop, so each effect row gets its own copy for every
                ' descendant section.
                If (subsectionswitch AndAlso v_lawSecId <> 0) Then

                    Dim lawsectionH As String = ""
                    Dim sectionLevel As Integer = 0
                    ' Reads the section's HIERARCHY string; its prefix is what identifies
                    ' descendant sections in the insert-select below.
                    Dim dtsect As DataTable = mdlDB.getDT("select HIERARCHY h,SECTIONLEVEL l , id  from lwsectionf where id=" & v_lawSecId.ToString.Trim, _
                                                          callerName & ".getDTSecId." & v_lawSecId.ToString.Trim & ".HierarchySecLevel.note")
                    If (dtsect.Rows.Count > 0) Then

                        lawsectionH = mdlDB.sd(dtsect.Rows(0)("h")).ToString.Trim
                        sectionLevel = Integer.Parse(dtsect.Rows(0)("l").ToString)
                        ' An empty hierarchy would turn the LIKE prefix into '%' and match every
                        ' section. It is refused with a message, and the loop goes on to the next
                        ' row without a fan-out.
                        If (lawsectionH.Trim.Equals("")) Then
                            MsgBox("اشکال در اطلاعات حکم" & vbCrLf & "امکان ثبت و تسري به احکام زير مجموعه نيست" & vbCrLf & "لطفا با مدير سامانه تماس بگيريد", vbCritical, "اطلاعات تسري خاليست!!!")
                        Else
                            ' Inserts one note for every other section whose HIERARCHY starts with
                            ' this section's hierarchy. Each matched section's id becomes f_lwsecid.
                            ' The other values match the direct insert above, so both column lists
                            ' must change together.
                            Dim sqlInsertAutoLawSub = "insert into lwlawnote " & _
                             "(hasParentPath,relatedParentId," & IIf(v_copyFlag = 1, "f_parentid, ", "").ToString & _
                                   " isTasariKol2Joz, isTaghti, f_lwplanid, TaghtiDesc, copyFlag, username, regtime, f_lwlawid, f_lwsecid, notetext" & IIf(lwlawEffId = 0, "", ", f_lwlawid_eff") & IIf(lwsecEffId = 0, "", ", f_lwsecid_eff").ToString & _
                                   ", f_lwlawtanghihid, f_lwlawstatusid, isGroupNote, f_aipuserid) (select   " & _
                             IIf(chkHasParentPath.Checked, "1,", "0,") & _
                             relatedParentId.ToString.Trim & "," & _
                             IIf(v_copyFlag = 1, v_noteParentId & ", ", "") & _
                              IIf(chkIsTasariKol2Joz.Checked, "1", "0") & ", " & _
                             IIf(chkIsTaghti.Checked, "1", "0") & ", " & _
                             lwplanIdSql & ",'" & Replace(v_lwTaghtiDesc, "'", "''") & "'," & _
                              v_copyFlag.ToString.Trim & _
                              ",'" & Replace(mdlDB.g_UserCurr.usrname, "'", "''") & "','" & mdlDB.getDate & " '+ltrim(CONVERT(time,SYSDATETIME())),"
                            ' Here id is lwsectionf.id from the SELECT, so each matched section
                            ' becomes the f_lwsecid of its copy.
                            sqlInsertAutoLawSub &= _
                            v_lawId.ToString.Trim & _
                                 ",id" & _
                                   ",'" & Replace(txtNote.Text, "'", "''") & "'"

                            sqlInsertAutoLawSub &= IIf(lwlawEffId = 0, _
                                              "", _
                                              "," & lwlawEffId.ToString.Trim _
                                              )

                            sqlInsertAutoLawSub &= _
                                              IIf(lwsecEffId = 0, _
                                              "", _
                                              "," & lwsecEffId.ToString.Trim _
                                              )

                            ' The prefix is escaped so the hierarchy's own characters match
                            ' literally. The section itself is excluded because it already got the
                            ' direct insert above.
                            sqlInsertAutoLawSub &= _
                                   "," & cmblwLawTanghih.SelectedValue.ToString.Trim & _
                                   "," & cmblwLawStatus.SelectedValue.ToString.Trim & _
                                   ",0," & mdlDB.g_UserCurr.UserId.ToString.Trim & _
                            "  from lwsectionf where HIERARCHY like '" & escapeLikePrefix(lawsectionH.Trim) & "%' and id<>" & v_lawSecId.ToString.Trim & ") "

                            mdlDB.SQLExecCMD(sqlInsertAutoLawSub, callerName & ".insertAutoSubSection.noteNew")
                        End If
                    End If

                End If
            Next
            ' Cleared after the loop so a later save from this form does not write f_parentid
            ' again.
            v_copyFlag = 0

            ' The law's own status changes only when both combos hold a real value (not -1), the
            ' note is not a taghti note, the user has the hasChangeStatus permission, and the note
            ' targets the whole law rather than a section.
            If cmblwLawStatus.SelectedValue <> -1 AndAlso _
            cmblwLawTanghih.SelectedValue <> -1 AndAlso _
            chkIsTaghti.Checked = False AndAlso _
                mdlDB.g_UserCurr.getTrusty("frmApprovalTanghih.hasChangeStatus") Then
                If (v_lawSecId = 0) Then
                    mdlDB.SQLExecCMD("update lwlaw set hasParentPath=" & IIf(chkHasParentPath.Checked, "1", "0").ToString & " , f_lwlawtanghihid=" & cmblwLawTanghih.SelectedValue.ToString.Trim & _
                       ",f_lwlawstatusid=" & cmblwLawStatus.SelectedValue.ToString.Trim & " where id=" & v_lawId.ToString.Trim, _
                       callerName & ".update.lwlaw.id." & v_lawId.ToString.Trim & ".lwlawtanghihid." & cmblwLawTanghih.SelectedValue.ToString.Trim & _
                       ".lwlawstatusid." & cmblwLawStatus.SelectedValue.ToString.Trim)
                End If
            End If
            ' After success the form is reset with newForm, and the note list is reloaded with
            ' fetchNoteList.
            MsgBox("ثبت نسخ با موفقيت انجام گرديد", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
            newForm()
            fetchNoteList()
        Catch ex As Exception
            ' Catches any failure, including a bad plan id or SQL error, and shows its message.
            ' The cursor is reset after the Try in both cases.
            MsgBox("ثبت نسخ مورد نظر با خطا مواجه گرديد" & vbCrLf & ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly)
        End Try
        mdlDB.DefCursor(Me)
    End Sub

    ''' <summary>
    ''' Brackets escape LIKE wildcards in SQL Server, and doubled quotes keep the string literal
    ''' intact. '[' must be replaced first; otherwise the brackets added for % and _ would be
    ''' escaped again. Example: "1_2%" becomes "1[_]2[%]".
    ''' </summary>
    Private Shared Function escapeLikePrefix(value As String) As String
        Return value.Replace("[", "[[]").Replace("%", "[%]").Replace("_", "[_]").Replace("'", "''")
    End Function

    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
        save()
    End Sub

    ''' <summary>
    ''' vp_ignoreEffChange stays True while permissions are applied and the number-type combo is
    ''' filled, and is reset at the end. A permission failure only shows a message; the combo is
    ''' still built.
    ''' </summary>
    Private Sub frmApprovalTanghih_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        vp_ignoreEffChange = True
        Try
            mdlDB.g_UserCurr.setTrustyFormCTLs(Me, Name)
            mdlDB.g_UserCurr.setTrustyFormMenues(Me, Name)
            ' The status combo is enabled under the same permission that save checks before
            ' updating lwlaw.
            cmblwLawStatus.Enabled = mdlDB.g_UserCurr.getTrusty("frmApprovalTanghih.hasChangeStatus")
        Catch ex As Exception
            MsgBox("خطا در دسترسي ها!!!" & vbCrLf & _
                   "جهت جلوگيري از مشکلات حتما به مدير سامانه اطلاع دهيد" & vbCrLf & _
                   ex.Message, MsgBoxStyle.Critical)
        End Try

        ' The ids 1, 2 and 3 select the lawno, sno and ruleno columns in btnGetLaw; the default is
        ' 1.
        Dim dtTitle As New DataTable
        dtTitle.Columns.Add("id", GetType(Integer))
        dtTitle.Columns.Add("c", GetType(String))

        Dim drnewTitle As DataRow = dtTitle.NewRow
        drnewTitle("id") = 1
        drnewTitle("c") = "ش قانون-منابع"
        drnewTitle.EndEdit()
        dtTitle.Rows.Add(drnewTitle)

        drnewTitle = dtTitle.NewRow
        drnewTitle("id") = 2
        drnewTitle("c") = "شماره مجلس"
        drnewTitle.EndEdit()
        dtTitle.Rows.Add(drnewTitle)

        drnewTitle = dtTitle.NewRow
        drnewTitle("id") = 3
        drnewTitle("c") = "ش مقرره-منابع"
        drnewTitle.EndEdit()
        dtTitle.Rows.Add(drnewTitle)

        mdlDB.setCombo(cmbNoType, dtTitle, "c", "id")
        cmbNoType.SelectedValue = 1

        vp_ignoreEffChange = False
    End Sub

    ''' <summary>
    ''' An empty number does nothing. A non-numeric one shows the same "not found" message as a
    ''' failed lookup.
    ''' </summary>
    Private Sub btnGetLaw_Click(sender As System.Object, e As System.EventArgs) Handles btnGetLaw.Click
        If txtLawNoEff.Text.Trim.Equals("") Then
            Exit Sub
        End If
        Dim lawNoValue As Decimal
        If Not Decimal.TryParse(txtLawNoEff.Text.Trim, lawNoValue) Then
            MsgBox("مصوبه مورد نظر وجود ندارد", MsgBoxStyle.Critical)
            Exit Sub
        End If
        Dim callerName As String = v_callerName + Me.Name + ".btnGetLaw"
        ' Invariant formatting keeps the decimal separator a dot in the SQL text whatever the
        ' user's culture.
        Dim lawNoSql As String = lawNoValue.ToString(System.Globalization.CultureInfo.InvariantCulture)
        Dim filterLawNo As String = ""
        If cmbNoType.SelectedValue = 1 Then
            filterLawNo = " lawno=" & lawNoSql & ""
        ElseIf cmbNoType.SelectedValue = 2 Then
            filterLawNo = " sno=" & lawNoSql & ""
        ElseIf cmbNoType.SelectedValue = 3 Then
            filterLawNo = " ruleno=" & lawNoSql & ""
        End If
        ' Both HTML panes and the stored effect ids are cleared before the query, so a failed
        ' lookup leaves nothing from the previous one.
        mdlDB.DisplayHtml("<p dir=""rtl"">  </p>", wbLawCap, True)
        mdlDB.DisplayHtml("<p dir=""rtl"">  </p>", wbLawSec, True)
        v_lawId_Eff = 0
        v_lawsecId_Eff = 0
        ' When lawno is null the returned number falls back to sno.
        Dim dt As DataTable = mdlDB.getDT("select id,caption,isnull(lawno,sno) lawno,approverdesc a , APPROVEDATELast ad from lwlaw where " & filterLawNo.Trim, _
                                          callerName & ".getEffLaw.NO." & txtLawNoEff.Text.Trim)

        ' When several laws share the number, only the first returned row is used.
        If (dt Is Nothing OrElse dt.Rows.Count = 0) Then
            MsgBox("مصوبه مورد نظر وجود ندارد", MsgBoxStyle.Critical)
            Exit Sub
        Else
            Dim dtEFF As DataTable = dgvEff.DataSource
            If (dtEFF Is Nothing) Then
                dtEFF = New DataTable("eff")
                dtEFF.Columns.Add("leID", GetType(Decimal))
                dtEFF.Columns.Add("lseID", GetType(Decimal))
                dtEFF.Columns.Add("c", GetType(String))
                dtEFF.Columns.Add("a", GetType(String))
                dtEFF.Columns.Add("ad", GetType(String))
                dtEFF.Columns.Add("n", GetType(String))
                dtEFF.Columns.Add("p", GetType(String))
                dtEFF.Columns.Add("s", GetType(String))
                dtEFF.Columns.Add("ds", GetType(String))
            End If
            ' The new row is appended, so repeated lookups build up rows, and save writes a
            ' separate note for each. lseID takes v_lawsecId_Eff, which was set to 0 above.
            Dim nr As DataRow = dtEFF.NewRow
            nr("leID") = dt.Rows(0).Item("id")
            nr("lseID") = v_lawsecId_Eff
            nr("c") = mdlDB.sd(dt.Rows(0).Item("caption"))
            nr("a") = mdlDB.sd(dt.Rows(0).Item("a"))
            nr("ad") = mdlDB.sd(dt.Rows(0).Item("ad"))
            nr("n") = mdlDB.sd(dt.Rows(0).Item("lawno"))
            nr("p") = ""
            nr("s") = ""
            nr("ds") = txtNote.Text
            nr.EndEdit()
            dtEFF.Rows.Add(nr)
            dgvEff.DataSource = dtEFF

            mdlDB.DisplayHtml("<p dir=""rtl"">" & dt.Rows(0).Item("caption") & "</p>", wbLawCap, True)
            v_lawId_Eff = dt.Rows(0).Item("id")
        End If

    End Sub

    ''' <summary>
    ''' Opens the planning form as a sibling in the same MDI parent. init runs before Show, and the
    ''' related-search button is enabled with this law's id passed in. DoEvents lets pending
    ''' messages be handled around the plan selection. With no law number typed, the search box is
    ''' prefilled with the first line of v_secCapText before "&lt;br/&gt;", and any error from this
    ''' is ignored.
    ''' </summary>
    Private Sub btnSelectLaw_Click(sender As System.Object, e As System.EventArgs) Handles btnSelectLaw.Click
        v_frmApprSel = New frmApprovalsPlaning
        v_frmApprSel.MdiParent = MdiParent
        v_frmApprSel.init()
        v_frmApprSel.Show()
        v_frmApprSel.btnSearchApprovedRelated.Visible = True
        v_frmApprSel.btnSearchApprovedRelated.Enabled = True
        v_frmApprSel.v_lwlawId4Related = v_lawId
        If Not (v_lwplanId.Trim.Equals("")) Then
            Application.DoEvents()
            v_frmApprSel.cmbPlan.SelectedValue = v_lwplanId
            Application.DoEvents()
        End If
        v_frmApprSel.txtLawNo.Text = txtLawNoEff.Text
        If txtLawNoEff.Text.Trim.Equals("") Then
            Try
                v_frmApprSel.txtSearch.Text = Split(v_secCapText, "<br/>")(0)

            Catch ex As Exception

            End Try
        End If
        v_frmApprSel.txtSearch.Focus()
        Application.DoEvents()
    End Sub
End Class
