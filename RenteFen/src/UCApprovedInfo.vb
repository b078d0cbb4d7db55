' Loads one lwlaw record and its highest-numbered lwphase row into the panel's text boxes, check
' boxes and two combos, and writes them back on save. A caller runs init first. It fills the
' combos, then reads both tables and keeps the law id and phase id in private fields. Those fields
' decide whether the save button inserts or updates each table. A value of "-1" in either field
' means the row does not exist yet, and newForm sets both back to "-1". All SQL is built as text,
' with sqlText quoting string values and sqlNumber checking numeric ones.
Imports System.Data
Imports System.Data.SQLite
Imports System.Globalization

Public Class UCApprovedInfo
    ''' <summary>
    ''' Prefix joined to a step name and an id to form the context string passed to getDT and
    ''' SQLExecCMD.
    ''' </summary>
    Public v_callerName As String = ""
    ''' <summary>
    ''' Id text of the lwlaw row last read by init; newForm sets it to "-1", and the save handler
    ''' never changes it.
    ''' </summary>
    Public v_lastId As String = ""
    ''' <summary>
    ''' Id of the lwlaw row being edited. "-1" makes the save insert a new row and store the new id
    ''' here, so a second save updates that row instead of inserting again.
    ''' </summary>
    Private v_lwlawid As String = "-1"
    ''' <summary>
    ''' Id of the lwphase row shown. "-1" makes the save insert a phase for the law; any other value
    ''' updates that row.
    ''' </summary>
    Private v_phaseid As String = "-1"
    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a quoted SQL literal, e.g. O'Neil
    ''' becomes O''Neil; Nothing yields an empty string.
    ''' </summary>
    Private Function sqlText(ByVal a_value As String) As String
        If a_value Is Nothing Then Return ""
        Return a_value.Replace("'", "''")
    End Function
    ''' <summary>
    ''' Accepts only text that parses as a Decimal in the invariant culture and returns it in
    ''' invariant form, so a number is never written with a local decimal separator. For example, "
    ''' 7 " gives "7", while Nothing, "" or "1,000" throw a FormatException, which the save handler
    ''' reports to the user.
    ''' </summary>
    Private Function sqlNumber(ByVal a_value As String) As String
        Dim lnumber As Decimal
        If a_value Is Nothing OrElse Not Decimal.TryParse(a_value.Trim(), NumberStyles.Float, CultureInfo.InvariantCulture, lnumber) Then
            Throw New FormatException("Invalid number: " & a_value)
        End If
        Return lnumber.ToString(CultureInfo.InvariantCulture)
    End Function
    ''' <summary>
    ''' Fills the approver and status combos from the two lists; any failure is swallowed, leaving
    ''' the combos as they were.
    ''' </summary>
    Private Sub initCombo()
        Try
            Dim dtss As DataTable = NORVEVIATanghihCommon.getDTLawStatus(v_callerName & "initCombo.")
            Dim dtapprover As DataTable = NORVEVIATanghihCommon.getDTCMApprover(v_callerName & "initCombo.")
            setCombo(cmbApprover, dtapprover, "c", "id")
            setCombo(cmbStatus, dtss, "caption", "id")
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The combos are filled before the record is read so that setting SelectedValue below can
    ''' match an item. Any error while reading is swallowed, leaving whatever the controls already
    ''' held.
    ''' </summary>
    Public Sub init(ByVal a_lwlawid As String, ByVal a_lwCap As String, ByVal a_callerName As String)
        v_callerName = a_callerName
        v_lwlawid = a_lwlawid.Trim()
        initCombo()
        Try
            Dim lcallerName As String = v_callerName & "init."
            ' Reads the law by id; sqlNumber throws for a non-numeric id, which the Catch swallows
            ' so nothing is loaded.
            Dim dt As DataTable = getDT("SELECT isLayehe,ID,CAPTION c,RULENO rn,LAWNO ln,APPROVEDATE d,F_CMBASETABLEID_LASTSTATUS s,ISLAW,ISREGULATION,ISOPINION,OPINIONNO,CONGRESSNO,ISCONGRESS,F_LWBASETABLEID_REGULATIONTYPE rt,EXPIREDATE,CONTENTTEXT,LASTEXPIREDATE,f_lwlawtypeid,f_lwlawstatusid,f_lwlawtanghihid,sno,APPROVEDATELast,F_CMORGANIZATIONIDApprover ap,approverdesc,statuscap  FROM lwlaw where id=" & sqlNumber(a_lwlawid), lcallerName & ".getLaw.id." & a_lwlawid)
            ' Takes only the phase with the highest [NO] for this law, so earlier phases are
            ' neither shown nor saved here.
            Dim dt2 As DataTable = getDT("SELECT top 1 majlesfolderno,printno,printdate,ID,F_LWLAWID,[NO],COMMANDNO,COMMANDDATE,F_CMORGANIZATIONID,NEWSPAPERNO,NEWSPAPERDATE,LAWTEXT,DISTRIBUTETEXT,COMMANDTEXT,APPROVEDATE,HASNOTE,APPROVEDOCDATE,APPROVEDOCNO  FROM lwphase where F_LWLAWID=" & sqlNumber(a_lwlawid) & " order by [NO] desc", lcallerName & ".getPhase.lwid." & a_lwlawid)
            If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                v_lastId = sd(dt.Rows(0)("id"))
                ' A flag is checked unless its trimmed text is "0", "null", "false" or empty. For
                ' example, "1" checks the box and "0" clears it. The four flags below use the same
                ' test.
                chkIsLaw.Checked = IIf(Not (sd(dt.Rows(0)("ISLAW")).ToString().Trim().Equals("0") = False AndAlso sd(dt.Rows(0)("ISLAW")).ToString().Trim().Equals("null") = False AndAlso sd(dt.Rows(0)("ISLAW")).ToString().Trim().Equals("") = False) OrElse sd(dt.Rows(0)("ISLAW")).ToString().Trim().Equals("false") = True, False, True)
                chkIsRegulation.Checked = IIf(Not (sd(dt.Rows(0)("ISREGULATION")).ToString().Trim().Equals("0") = False AndAlso sd(dt.Rows(0)("ISREGULATION")).ToString().Trim().Equals("null") = False AndAlso sd(dt.Rows(0)("ISREGULATION")).ToString().Trim().Equals("") = False) OrElse sd(dt.Rows(0)("ISREGULATION")).ToString().Trim().Equals("false") = True, False, True)
                chkIsOpinion.Checked = IIf(Not (sd(dt.Rows(0)("ISOPINION")).ToString().Trim().Equals("0") = False AndAlso sd(dt.Rows(0)("ISOPINION")).ToString().Trim().Equals("null") = False AndAlso sd(dt.Rows(0)("ISOPINION")).ToString().Trim().Equals("") = False) OrElse sd(dt.Rows(0)("ISOPINION")).ToString().Trim().Equals("false") = True, False, True)
                chkIsTarh.Checked = IIf(Not (sd(dt.Rows(0)("ISCONGRESS")).ToString().Trim().Equals("0") = False AndAlso sd(dt.Rows(0)("ISCONGRESS")).ToString().Trim().Equals("null") = False AndAlso sd(dt.Rows(0)("ISCONGRESS")).ToString().Trim().Equals("") = False) OrElse sd(dt.Rows(0)("ISCONGRESS")).ToString().Trim().Equals("false") = True, False, True)
                chkIsLayehe.Checked = IIf(Not (sd(dt.Rows(0)("isLayehe")).ToString().Trim().Equals("0") = False AndAlso sd(dt.Rows(0)("isLayehe")).ToString().Trim().Equals("null") = False AndAlso sd(dt.Rows(0)("isLayehe")).ToString().Trim().Equals("") = False) OrElse sd(dt.Rows(0)("isLayehe")).ToString().Trim().Equals("false") = True, False, True)
                txtcaption.Text = sd(dt.Rows(0)("c"))
                txtsno.Text = sd(dt.Rows(0)("sno"))
                txtapprovedate.Text = sd(dt.Rows(0)("d"))
                ' A law that is not also a regulation shows its LAWNO; every other record shows
                ' RULENO. The save uses the same rule to choose which of the two columns receives
                ' the number, writing null to the other.
                txtdoticno.Text = IIf(chkIsLaw.Checked AndAlso Not chkIsRegulation.Checked, sd(dt.Rows(0)("ln")), sd(dt.Rows(0)("rn")))
                txtexpiredate.Text = sd(dt.Rows(0)("EXPIREDATE"))
                ' With no phase row the id stays "-1" and the phase fields keep their current
                ' text, so the next save inserts a phase.
                v_phaseid = If(dt2.Rows.Count = 0, "-1", sd(dt2.Rows(0)("ID")).ToString().Trim())
                If Not dt2.Rows.Count = 0 Then
                    txtPublishDate.Text = sd(dt2.Rows(0)("NEWSPAPERDATE"))
                    txtPublishNo.Text = sd(dt2.Rows(0)("NEWSPAPERNO"))
                    txtEblaghDate.Text = sd(dt2.Rows(0)("COMMANDDATE"))
                    txtEblaghNo.Text = sd(dt2.Rows(0)("COMMANDNO"))
                    txtmajlesfolderno.Text = sd(dt2.Rows(0)("majlesfolderno"))
                    txtprintdate.Text = sd(dt2.Rows(0)("printdate"))
                    txtprintno.Text = sd(dt2.Rows(0)("printno"))
                End If

                ' An empty or "null" approver clears the selection; any other value selects the
                ' item whose value matches. The status combo below follows the same rule.
                If sd(dt.Rows(0)("ap")).ToString().Trim().Equals("") OrElse sd(dt.Rows(0)("ap")).ToString().Trim().Equals("null") Then
                    cmbApprover.SelectedIndex = -1
                Else
                    cmbApprover.SelectedValue = sd(dt.Rows(0)("ap"))
                End If
                If sd(dt.Rows(0)("s")).ToString().Trim().Equals("") OrElse sd(dt.Rows(0)("s")).ToString().Trim().Equals("null") Then
                    cmbStatus.SelectedIndex = -1
                Else
                    cmbStatus.SelectedValue = sd(dt.Rows(0)("s"))
                End If
            Else
                ' When no law has that id, newForm resets v_lwlawid to "-1", so the next save
                ' inserts a new law rather than updating the requested id.
                newForm()
                cmbApprover.SelectedIndex = -1
                cmbStatus.SelectedIndex = -1
            End If
        Catch ex As Exception

        End Try
        ' Runs even when loading failed, since it sits outside the Try.
        Me.Focus()
        txtmajlesfolderno.Focus()
    End Sub
    ''' <summary>
    ''' Resets the ids to "-1" and clears inputs on the panel and one level into any GroupBox.
    ''' Controls nested deeper are left as they are.
    ''' </summary>
    Public Sub newForm()
        ' With these reset, the next save inserts both a new law and a new phase.
        v_lwlawid = "-1"
        v_lastId = "-1"
        v_phaseid = "-1"
        For Each ctrl As Control In Me.Controls
            If TypeOf (ctrl) Is TextBox Then
                ctrl.Text = ""
            ElseIf TypeOf (ctrl) Is ComboBox Then
                ctrl.Text = ""
                DirectCast(ctrl, ComboBox).SelectedIndex = -1
            ElseIf TypeOf (ctrl) Is DataGridView Then
                ' Expects the grid to be bound directly to a DataTable; DirectCast throws for any
                ' other kind of data source.
                Dim dt As DataTable = DirectCast(DirectCast(ctrl, DataGridView).DataSource, DataTable)
                If Not dt Is Nothing Then
                    dt.Rows.Clear()
                End If
            ElseIf TypeOf (ctrl) Is CheckBox Then
                DirectCast(ctrl, CheckBox).Checked = False
            ElseIf TypeOf (ctrl) Is GroupBox Then
                For Each ctrl1 As Control In ctrl.Controls
                    If TypeOf (ctrl1) Is TextBox Then
                        ctrl1.Text = ""
                    ElseIf TypeOf (ctrl1) Is ComboBox Then
                        ctrl1.Text = ""
                        DirectCast(ctrl1, ComboBox).SelectedIndex = -1
                    ElseIf TypeOf (ctrl) Is CheckBox Then
                        DirectCast(ctrl, CheckBox).Checked = False
                    ElseIf TypeOf (ctrl1) Is DataGridView Then
                        Dim dt As DataTable = DirectCast(DirectCast(ctrl1, DataGridView).DataSource, DataTable)
                        If Not dt Is Nothing Then
                            dt.Rows.Clear()
                        End If
                    End If
                Next
            End If
        Next
    End Sub
    ''' <summary>
    ''' Writes lwlaw first and lwphase second, because the phase insert needs the law id set by the
    ''' first step. Every failure lands in the Catch and is shown as an error message. This includes
    ''' an unselected status or approver combo, whose SelectedValue.ToString throws. A failure in
    ''' the phase step leaves the law already written.
    ''' </summary>
    Private Sub btnsave_Click(sender As Object, e As EventArgs) Handles btnsave.Click
        Try
            Dim apper As String = "-10"
            Dim status As String = "-10"
            If Not cmbStatus.SelectedValue Is Nothing AndAlso cmbStatus.SelectedIndex > -1 Then
                status = sd(cmbStatus.SelectedValue).ToString().Trim()
            End If
            If Not cmbApprover.SelectedValue Is Nothing AndAlso cmbApprover.SelectedIndex > -1 Then
                apper = sd(cmbApprover.SelectedValue).ToString().Trim()
            End If
            ' Empty number fields become "0" so sqlNumber accepts them. The print number gets no
            ' default, so an empty one makes sqlNumber throw and the save fails before any SQL
            ' runs.
            If txtdoticno.Text.Trim().Equals("") Then
                txtdoticno.Text = "0"
            End If
            If txtmajlesfolderno.Text.Trim().Equals("") Then
                txtmajlesfolderno.Text = "0"
            End If
            If txtsno.Text.Trim().Equals("") Then
                txtsno.Text = "0"
            End If
            ' The caption is rewritten by getPersianAlphabetic and put back into the box, so the
            ' stored and displayed captions match.
            txtcaption.Text = getPersianAlphabetic(txtcaption.Text)

            ' Val("-1") is -1, so a new or reset form takes the insert branch.
            If Val(v_lwlawid) = -1 Then
                ' The new id is computed in the statement itself. When chkIsTarh or chkIsLayehe is
                ' checked, it takes one below the smallest existing id; otherwise it takes one
                ' above the largest. For example, with ids 5 to 20 it gets 4 or 21. Type and
                ' classification are written as the fixed values 4 and 8, and the print number
                ' goes into CONGRESSNO.
                SQLExecCMD("insert into lwlaw (ID,CAPTION ,F_LWBASETABLEID_LAWTYPE ,F_LWBASETABLEID_CLASSIFICATION ,RULENO ,LAWNO ,APPROVEDATE ,F_CMBASETABLEID_LASTSTATUS ,ISLAW,ISREGULATION,ISOPINION,CONGRESSNO,ISCONGRESS,isLayehe,sno,APPROVEDATELast,F_CMORGANIZATIONIDApprover,approverdesc,statuscap) values(((select " & IIf(chkIsTarh.Checked OrElse chkIsLayehe.Checked, "min", "max") & "(id) from lwlaw)" & IIf(chkIsTarh.Checked OrElse chkIsLayehe.Checked, "-", "+") & "1),'" & sqlText(txtcaption.Text) & "',4 ,8 ," & If(chkIsLaw.Checked AndAlso Not chkIsRegulation.Checked, "null", sqlNumber(txtdoticno.Text)) & " ," & If(chkIsLaw.Checked AndAlso Not chkIsRegulation.Checked, sqlNumber(txtdoticno.Text), "null") & " ,'" & sqlText(txtapprovedate.Text.Trim()) & "' ," & sqlNumber(cmbStatus.SelectedValue.ToString()) & " ," & IIf(chkIsLaw.Checked, "1", "0") & "," & IIf(chkIsRegulation.Checked, "1", "0") & "," & IIf(chkIsOpinion.Checked, "1", "0") & "," & sqlNumber(txtprintno.Text) & "," & IIf(chkIsTarh.Checked, "1", "0") & "," & IIf(chkIsLayehe.Checked, "1", "0") & "," & sqlNumber(txtsno.Text) & ",'" & sqlText(txtapprovedate.Text.Trim()) & "'," & sqlNumber(cmbApprover.SelectedValue.ToString()) & ",'" & sqlText(cmbApprover.Text) & "','" & sqlText(cmbStatus.Text) & "')", v_callerName & ".insertLaw.cap." & txtcaption.Text)
                ' Reads the id back with the same min or max rule, which finds the row just
                ' inserted because that row holds the extreme id.
                v_lwlawid = getDT("select " & IIf(chkIsTarh.Checked OrElse chkIsLayehe.Checked, "min", "max") & "(id) from lwlaw", v_callerName & ".insertedLawGetId.cap." & txtcaption.Text).Rows(0)(0).ToString.Trim
            Else
                SQLExecCMD("update lwlaw set caption='" & sqlText(txtcaption.Text.Trim()) & "',APPROVEDATE='" & sqlText(txtapprovedate.Text.Trim()) & "',sno=" & sqlNumber(txtsno.Text) & ",RULENO=" & If(chkIsLaw.Checked AndAlso Not chkIsRegulation.Checked, "null", sqlNumber(txtdoticno.Text)) & " ,LAWNO=" & If(chkIsLaw.Checked AndAlso Not chkIsRegulation.Checked, sqlNumber(txtdoticno.Text), "null") & ",F_CMBASETABLEID_LASTSTATUS=" & sqlNumber(cmbStatus.SelectedValue.ToString()) & ",ISLAW=" & IIf(chkIsLaw.Checked, "1", "0") & ",ISREGULATION=" & IIf(chkIsRegulation.Checked, "1", "0") & ",ISOPINION=" & IIf(chkIsOpinion.Checked, "1", "0") & ",CONGRESSNO=" & sqlNumber(txtprintno.Text) & ",ISCONGRESS=" & IIf(chkIsTarh.Checked, "1", "0") & ",isLayehe=" & IIf(chkIsLayehe.Checked, "1", "0") & ",APPROVEDATELast='" & sqlText(txtapprovedate.Text.Trim()) & "',F_CMORGANIZATIONIDApprover=" & sqlNumber(cmbApprover.SelectedValue.ToString()) & ",approverdesc='" & sqlText(cmbApprover.Text) & "',statuscap='" & sqlText(cmbStatus.Text) & "' where id=" & sqlNumber(v_lwlawid), v_callerName & "updateLwLawHeader.lwId." & v_lwlawid)
            End If
            ' Makes the same insert-or-update choice for the phase. A new phase is written as [NO]
            ' 1 with HASNOTE 0, and its organisation is the selected approver.
            If Val(v_phaseid) = -1 Then
                SQLExecCMD("insert into lwphase (majlesfolderno,printno,printdate,ID,F_LWLAWID,[NO],COMMANDNO,COMMANDDATE,F_CMORGANIZATIONID,NEWSPAPERNO,NEWSPAPERDATE,APPROVEDATE,HASNOTE) VALUES ('" & sqlText(txtmajlesfolderno.Text.Trim()) & "','" & sqlText(txtprintno.Text.Trim()) & "','" & sqlText(txtprintdate.Text.Trim()) & "',((select " & IIf(chkIsTarh.Checked OrElse chkIsLayehe.Checked, "min", "max") & "(id) from lwphase)" & IIf(chkIsTarh.Checked OrElse chkIsLayehe.Checked, "-", "+") & "1)," & sqlNumber(v_lwlawid) & ",1,'" & sqlText(txtEblaghNo.Text.Trim()) & "','" & sqlText(txtEblaghDate.Text.Trim()) & "'," & sqlNumber(cmbApprover.SelectedValue.ToString()) & ",'" & sqlText(txtPublishNo.Text.Trim()) & "','" & sqlText(txtPublishDate.Text.Trim()) & "','" & sqlText(txtapprovedate.Text.Trim()) & "',0)", v_callerName & ".insertLawPhase.cap." & txtcaption.Text)
                ' The read-back is limited to this law's phases and then takes the min or max by
                ' the same rule as the insert.
                v_phaseid = getDT("select " & IIf(chkIsTarh.Checked OrElse chkIsLayehe.Checked, "min", "max") & "(id) from lwphase where f_lwlawid=" & sqlNumber(v_lwlawid), v_callerName & ".insertedPhaseGetId.cap." & txtcaption.Text).Rows(0)(0).ToString.Trim
            Else
                ' Updates only the phase loaded by init or inserted by an earlier save; its [NO]
                ' and law link stay unchanged.
                SQLExecCMD("update lwphase set majlesfolderno='" & sqlText(txtmajlesfolderno.Text.Trim()) & "',printno='" & sqlText(txtprintno.Text.Trim()) & "',printdate='" & sqlText(txtprintdate.Text.Trim()) & "',COMMANDNO='" & sqlText(txtEblaghNo.Text.Trim()) & "',COMMANDDATE='" & sqlText(txtEblaghDate.Text.Trim()) & "',F_CMORGANIZATIONID=" & sqlNumber(cmbApprover.SelectedValue.ToString()) & ",NEWSPAPERNO='" & sqlText(txtPublishNo.Text.Trim()) & "',NEWSPAPERDATE='" & sqlText(txtPublishDate.Text.Trim()) & "',APPROVEDATE='" & sqlText(txtapprovedate.Text.Trim()) & "' where id=" & sqlNumber(v_phaseid), v_callerName & ".updateLawPhase.id." & v_phaseid)
            End If
            ' Reached only after both tables have been written.
            MsgBox("اطلاعات با موفقيت ثبت شد", vbInformation, "موفقيت در ثبت")
        Catch ex As Exception
            MsgBox("خطا در ثبت اطلاعات" & vbCrLf & ex.Message, vbCritical, "خطا در ثبت")
        End Try
    End Sub
End Class
