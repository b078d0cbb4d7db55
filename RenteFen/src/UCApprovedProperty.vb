''' <summary>
''' Edits the newest property record stored for one law. init binds the status and approver combos,
''' then reads that law's rows newest first. It fills the text boxes and combos from the top row and
''' keeps its id in v_lastId, or clears the fields when the law has no rows. On save, the button
''' either inserts a new row and reloads the newest id, or copies the current row into
''' lwlawpropertyLog and then updates it together with lwlaw.majlesno. init must run first so that
''' v_lwlawid and v_lastId describe the shown law.
''' </summary>
Public Class UCApprovedProperty
    ''' <summary>
    ''' Prefixed onto each label passed to the data calls, giving labels such as "initCombo." or
    ''' "saveProperty.lwid.12".
    ''' </summary>
    Public v_callerName As String = ""
    ''' <summary>
    ''' Id of the row being edited; a value of "-1", "0" or empty makes a save insert a new row
    ''' instead of updating.
    ''' </summary>
    Public v_lastId As String = ""
    ''' <summary>
    ''' Law id trimmed by init and concatenated unquoted into SQL, so it is checked as numeric
    ''' before each use.
    ''' </summary>
    Dim v_lwlawid As String = "-1"
    ''' <summary>
    ''' Binds both combos with the id column as the value; any exception is caught and leaves the
    ''' combos as they were.
    ''' </summary>
    Private Sub initCombo()
        Try
            Dim dtl As DataTable = NORVEVIATanghihCommon.getDTLawStatus(v_callerName + "initCombo.")
            Dim dta As DataTable = NORVEVIATanghihCommon.getDTCMApprover(v_callerName + "initCombo.")
            setCombo(cmbApprover, dta, "c", "id")
            setCombo(cmbStatus, dtl, "caption", "id")
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' initCombo runs before the row is read so that the SelectedValue assignments below have bound
    ''' items to match.
    ''' </summary>
    Public Sub init(ByVal a_lwlawid As String, ByVal a_lwCap As String, ByVal a_callerName As String)
        v_callerName = a_callerName
        v_lwlawid = a_lwlawid.Trim
        initCombo()
        Try
            Dim cl As String = v_callerName + "init."
            ' A non-numeric id jumps to the catch, so the fields keep their previous contents even
            ' though v_lwlawid already holds the new id.
            If Not isSqlNumber(a_lwlawid) Then
                Throw New FormatException("عدد نامعتبر")
            End If
            ' Sorting by id descending makes row 0 the newest record; the short aliases are the
            ' column names read below.
            Dim dt As DataTable = mdlDB.getDT("select id,caption c,sno,approvedate d ,doticno dn, majlesno mn , F_CMORGANIZATIONID_approver ap , f_lwlawstatusid s,desc1 dd   from lwlawproperty where f_lwlawid=" + a_lwlawid + " order by id desc", cl + ".getPropertyOfLaw.lwlawid." + a_lwlawid)
            If (dt IsNot Nothing AndAlso dt.Rows.Count > 0) Then
                v_lastId = mdlDB.sd(dt.Rows(0)("id"))
                txtcaption.Text = mdlDB.sd(dt.Rows(0)("c"))
                txtsno.Text = mdlDB.sd(dt.Rows(0)("sno"))
                txtapprovedate.Text = mdlDB.sd(dt.Rows(0)("d"))
                txtdoticno.Text = mdlDB.sd(dt.Rows(0)("dn"))
                txtmajlesno.Text = mdlDB.sd(dt.Rows(0)("mn"))
                txtdesc1.Text = mdlDB.sd(dt.Rows(0)("dd"))
                ' Empty text or the literal text "null" means no approver, so the selection is
                ' cleared rather than left from a previous law.
                If (mdlDB.sd(dt.Rows(0)("ap")).ToString.Trim.Equals("") OrElse mdlDB.sd(dt.Rows(0)("ap")).ToString.Trim.Equals("null")) Then
                    cmbApprover.SelectedIndex = -1
                Else
                    cmbApprover.SelectedValue = mdlDB.sd(dt.Rows(0)("ap"))
                End If
                If (mdlDB.sd(dt.Rows(0)("s")).ToString.Trim.Equals("") OrElse mdlDB.sd(dt.Rows(0)("s")).ToString.Trim.Equals("null")) Then
                    cmbStatus.SelectedIndex = -1
                Else
                    cmbStatus.SelectedValue = mdlDB.sd(dt.Rows(0)("s"))
                End If
            Else
                ' With no rows, the caption passed in pre-fills the form and "-1" makes the next
                ' save insert.
                v_lastId = "-1"
                txtapprovedate.Text = ""
                txtcaption.Text = a_lwCap
                txtdesc1.Text = ""
                txtdoticno.Text = ""
                txtmajlesno.Text = ""
                txtsno.Text = ""
                cmbApprover.SelectedIndex = -1
                cmbStatus.SelectedIndex = -1
            End If
        Catch ex As Exception
        End Try
        Me.Focus()
        Me.txtmajlesno.Focus()
    End Sub
    ''' <summary>
    ''' Doubles single quotes so text stays inside a quoted literal, e.g. O'Neil becomes O''Neil.
    ''' </summary>
    Private Function sqlText(ByVal a_text As String) As String
        Return a_text.Replace("'", "''")
    End Function
    ''' <summary>
    ''' Trims, then accepts an optional leading sign and a decimal point under the invariant
    ''' culture: " 12 " and "-3.5" pass, while "1,000", "1e3" and "" fail.
    ''' </summary>
    Private Function isSqlNumber(ByVal a_text As String) As Boolean
        Dim d As Decimal
        Return Decimal.TryParse(a_text.Trim, Globalization.NumberStyles.AllowLeadingSign Or Globalization.NumberStyles.AllowDecimalPoint, Globalization.CultureInfo.InvariantCulture, d)
    End Function
    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        Try
            ' "-10" is written when the combo has no selection.
            Dim appId As String = "-10"
            Dim statId As String = "-10"

            If Not cmbStatus.SelectedValue Is Nothing AndAlso cmbStatus.SelectedIndex > -1 Then
                statId = mdlDB.sd(cmbStatus.SelectedValue).ToString.Trim
            End If
            If Not cmbApprover.SelectedValue Is Nothing AndAlso cmbApprover.SelectedIndex > -1 Then
                appId = mdlDB.sd(cmbApprover.SelectedValue).ToString.Trim
            End If
            ' Blank boxes are set to "0" in the form itself, so the user sees the value that was
            ' saved.
            If (txtdoticno.Text.Trim.Equals("")) Then
                txtdoticno.Text = "0"
            End If
            If (txtmajlesno.Text.Trim.Equals("")) Then
                txtmajlesno.Text = "0"
            End If
            If (txtsno.Text.Trim.Equals("")) Then
                txtsno.Text = "0"
            End If
            ' majlesno is not checked because it is written as quoted text.
            If Not isSqlNumber(txtsno.Text) OrElse Not isSqlNumber(txtdoticno.Text) OrElse Not isSqlNumber(v_lwlawid) Then
                Throw New FormatException("عدد نامعتبر")
            End If

            If v_lastId.Trim.Equals("-1") OrElse (v_lastId.Trim.Equals("0")) OrElse v_lastId.Trim.Equals("") Then
                SQLExecCMD("insert into lwlawproperty (f_lwlawid,caption,approvedate,sno,doticno,majlesno,F_CMORGANIZATIONID_approver,f_lwlawstatusid,desc1,f_aipuserid,regdate,regtime) values(" + v_lwlawid + ",'" + sqlText(txtcaption.Text) + "','" + sqlText(txtapprovedate.Text.Trim) + "'," + txtsno.Text.Trim + "," + txtdoticno.Text.Trim + ",'" + sqlText(txtmajlesno.Text.Trim) + "'," + appId + "," + statId + ",'" + sqlText(txtdesc1.Text) + "'," + g_UserCurr.UserId.ToString.Trim + ",'" + getDate() + "',ltrim(CONVERT(time,SYSDATETIME())) )", v_callerName + "saveProperty.lwid." + v_lwlawid)
                ' The new row becomes the current record, so a later save updates it.
                Dim dtNew As DataTable = mdlDB.getDT("select id from lwlawproperty where f_lwlawid=" + v_lwlawid + " order by id desc", v_callerName + "saveProperty.lastId.lwid." + v_lwlawid)
                ' If nothing comes back, v_lastId keeps "-1" and the next save inserts again.
                If (dtNew IsNot Nothing AndAlso dtNew.Rows.Count > 0) Then
                    v_lastId = mdlDB.sd(dtNew.Rows(0)("id"))
                End If
            Else
                ' v_lastId goes into the SQL unquoted, so the update path checks it as well.
                If Not isSqlNumber(v_lastId) Then
                    Throw New FormatException("عدد نامعتبر")
                End If
                ' Both updates are sent as one batch inside a transaction, so the property row and
                ' lwlaw.majlesno change together.
                Dim cmd As String = " BEGIN TRANSACTION " + vbNewLine
                cmd += "update lwlawproperty set f_lwlawid=" + v_lwlawid + ",caption='" + sqlText(txtcaption.Text) + "' ,approvedate='" + sqlText(txtapprovedate.Text.Trim) + "',sno=" + txtsno.Text.Trim + ",doticno=" + txtdoticno.Text.Trim + ",majlesno='" + sqlText(txtmajlesno.Text.Trim) + "',F_CMORGANIZATIONID_approver=" + appId + ",f_lwlawstatusid=" + statId + ",desc1='" + sqlText(txtdesc1.Text) + "',f_aipuserid=" + g_UserCurr.UserId.ToString.Trim + ",regdate='" + getDate() + "',regtime=ltrim(CONVERT(time,SYSDATETIME())) where id=" + v_lastId + vbNewLine
                cmd += "update  lwlaw set majlesno='" + sqlText(txtmajlesno.Text.Trim) + "' where id=" + v_lwlawid.Trim + vbNewLine
                cmd += " COMMIT TRANSACTION " + vbNewLine
                ' The log copy runs before the update batch, so the log holds the row's values
                ' from before this save.
                SQLExecCMD("insert into lwlawpropertyLog (F_lwlawpropertyID,f_lwlawid,caption,sno,approvedate,doticno,majlesno,F_CMORGANIZATIONID_approver,f_lwlawstatusid,desc1,f_aipuserid,regdate,regtime) select id,f_lwlawid,caption,sno,approvedate,doticno,majlesno,F_CMORGANIZATIONID_approver,f_lwlawstatusid,desc1,f_aipuserid,regdate,regtime from lwlawproperty where id=" + v_lastId.Trim, v_callerName + "savePropertyLog.id." + v_lastId + ".lwid." + v_lwlawid.Trim)
                SQLExecCMD(cmd, v_callerName + "saveProperty.update.id." + v_lastId + ".lwid." + v_lwlawid.Trim)
            End If
            ' Shown after either path; any exception, including the FormatException above, shows
            ' ex.Message instead.
            MsgBox("اطلاعات با موفقيت ثبت شد", MsgBoxStyle.Information, "موفقيت در ثبت")
        Catch ex As Exception
            MsgBox("خطا در ثبت اطلاعات" + vbNewLine + ex.Message, MsgBoxStyle.Critical, "خطا در ثبت")
        End Try
    End Sub
End Class
