''' <summary>
''' Lists one user's recorded activities in a grid and loads the chosen row into the ucAct editor.
''' Either showUserActivities overload can start it. The log-id overload reads an MMLog row and
''' turns it into a one-day range for that row's user. The other overload shows the form, sets the
''' date range, fills the user combo through init, selects the user and runs getUserActivities,
''' which builds a WHERE clause, queries and binds a read-only view to dgv1. Grid click and key
''' events all lead to changeCellHandle, which uses v_ignoreCellChange and v_curRowIndx to skip
''' binding-time events and repeated rows before calling editNORVEVIAUserAcivity.
''' </summary>
Public Class frmNORVEVIAUserActivity
    Inherits RenteFen.frmNORVEVIACommon
    ''' <summary>
    ''' Holds the activity table most recently loaded by getUserActivities; init declares a local of
    ''' the same name that hides this field.
    ''' </summary>
    Dim v_dt As DataTable = Nothing
    ''' <summary>
    ''' Prefixed to every LastErrMethod context string so that errors show which caller opened the
    ''' form.
    ''' </summary>
    Public v_callerName As String = ""
    ''' <summary>
    ''' True while dgv1 is being rebound, so selection events raised by the binding do not load a
    ''' row into the editor.
    ''' </summary>
    Dim v_ignoreCellChange As Boolean = False
    ''' <summary>
    ''' -2 means no row has been loaded yet; it can never equal a real row index or the header's -1,
    ''' so the first valid click always loads.
    ''' </summary>
    Dim v_curRowIndx As Integer = -2

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Val turns the id into a number before it goes into the SQL, e.g. "12abc" becomes 12 and text
    ''' with no leading digits becomes 0.
    ''' </summary>
    Sub showUserActivities(ByVal a_logId As String, ByVal a_callerName As String)
        v_callerName = a_callerName
        WaitCursor(Me)
        Dim LastErrMethod As String = v_callerName & Me.Name & ".showUserActivities.logId." & a_logId
        ' The first ten characters of datetime1 are used as both the from and to date, so the
        ' search covers that one day only.
        Dim v_logDT = getDT("select left(datetime1,10) d, * from MMLog where id=" & Val(a_logId).ToString(), LastErrMethod)
        ' If the query failed or found no row, a message is shown and the cursor is restored
        ' before leaving.
        If v_logDT Is Nothing OrElse v_logDT.Rows.Count <= 0 Then
            showMSG("شناسه سابقه صحیح نیست", "خطا در شناسه")
            DefCursor(Me)
            Exit Sub
        End If
        showUserActivities(v_logDT.Rows(0)("f_aipuserid"), v_logDT.Rows(0)("d"), v_logDT.Rows(0)("d"), a_callerName)
        DefCursor(Me)
    End Sub

    ''' <summary>
    ''' The form is shown first and btnShow is disabled so the DoEvents calls cannot start a second
    ''' query while this one loads.
    ''' </summary>
    Sub showUserActivities(ByVal a_userId As String, ByVal a_fromDate As String, ByVal a_toDate As String, ByVal a_callerName As String)
        v_callerName = a_callerName
        WaitCursor(Me)
        Me.Show()

        btnShow.Enabled = False
        Application.DoEvents()

        ' The dates must be set before getUserActivities runs, because it reads its range from
        ' ucDate1.
        ucDate1.DateFrom = a_fromDate
        ucDate1.DateTo = a_toDate
        init()

        ' This must follow init, since the combo has no items to select until it is filled.
        cmbUser.SelectedValue = Val(a_userId).ToString

        getUserActivities()

        Application.DoEvents()
        btnShow.Enabled = True
        DefCursor(Me)
    End Sub

    Sub init()
        Application.DoEvents()

        ' Copy gives the combo its own table, so the combo binding does not share the list held by
        ' g_UserCurr.
        Dim v_dt As DataTable = g_UserCurr.dtUserListOfAdmin(g_UserCurr.UserId).Copy
        setCombo(cmbUser, v_dt, "usrcap", "id")

        Application.DoEvents()
    End Sub

    Private Sub getUserActivities()
        WaitCursor(Me)
        Try
            Dim LastErrMethod As String = v_callerName & Me.Name & ".getUserActivities.UsrId." & sd(cmbUser.SelectedValue).ToString().Trim & ".fDate." & MReplace(ucDate1.DateFrom, "'", "''") & ".toDate." & MReplace(ucDate1.DateTo, "'", "''")

            Dim vpCondFilter As String = ""

            Dim vpCond_Date As String = ""
            ' Both dates give an inclusive range; one date gives an open bound. For example, a
            ' from date A with no to date yields " ua.actdate>='A' ". Dates are compared as
            ' strings.
            If (Not ucDate1.DateFrom.Trim.Equals("") AndAlso Not ucDate1.DateTo.Trim.Equals("")) Then
                vpCond_Date = " ua.actdate>='" & MReplace(ucDate1.DateFrom, "'", "''") & "'  AND ua.actdate<='" & MReplace(ucDate1.DateTo, "'", "''") & "' "
            ElseIf (Not ucDate1.DateFrom.Trim.Equals("")) Then
                vpCond_Date = " ua.actdate>='" & MReplace(ucDate1.DateFrom, "'", "''") & "' "
            ElseIf (Not ucDate1.DateTo.Trim.Equals("")) Then
                vpCond_Date = " ua.actdate<='" & MReplace(ucDate1.DateTo, "'", "''") & "' "
            End If
            If Not vpCond_Date.Trim.Equals("") Then
                vpCondFilter = vpCond_Date
            End If

            'کاربر را بازیابی میکنیم
            If cmbUser.SelectedItem IsNot Nothing _
                AndAlso (Not cmbUser.SelectedValue Is Nothing) _
                AndAlso cmbUser.SelectedIndex > -1 _
                Then
                Dim v_condUser As String = ""
                ' A value of -1 means every user listed in the combo, e.g. rows with ids 3 and 7
                ' give " ua.f_aipuserid in (3,7) ".
                If cmbUser.SelectedValue = -1 Then
                    Dim v_dtCmb As DataTable = cmbUser.DataSource
                    Dim v_inCond As String = ""
                    For Each vpRow As DataRow In v_dtCmb.Rows
                        v_inCond &= IIf(v_inCond.Equals(""), "", ",") & vpRow("id").ToString.Trim
                    Next
                    If Not v_inCond.Equals("") Then
                        v_condUser = " ua.f_aipuserid in (" & v_inCond & ") "
                    End If
                Else
                    v_condUser = " ua.f_aipuserid =" & cmbUser.SelectedValue.ToString.Trim
                End If
                If vpCondFilter.Trim.Equals("") Then
                    vpCondFilter = v_condUser
                Else
                    vpCondFilter = vpCondFilter & " AND " & v_condUser
                End If
            Else
                ' Without a valid selection, only users with id -100 or 4 continue, and they get
                ' no user filter. Everyone else sees a message and the method exits.
                If g_UserCurr.UserId <> -100 AndAlso g_UserCurr.UserId <> 4 Then
                    showMSG("لطفا کاربر مورد نظر را بدرستي انتخاب فرماييد", "انتخاب درست نام کارشناس؟")
                    Exit Sub
                End If

            End If

            vpCondFilter = IIf(vpCondFilter.Trim.Equals(""), "", " where " & vpCondFilter)

            Dim vpSql As String = ""
            ' The short aliases are the column names that editNORVEVIAUserAcivity reads. Column c
            ' is "lname-fname", with nulls shown as empty text.
            vpSql = " select ua.id,ua.actdate d,ua.stime ts,ua.etime te,ua.actdesc a,ua.teamleaderdesc ta,ua.hrdesc hd,ua.leaderdesc ld,ua.comment1 c1, ua.regdate d1,ua.regtime t1,ua.changedate cd,ua.changetime ct, isnull(u.lname,'')+'-'+isnull(u.fname,'') c ,ua.f_aipuserid u  from NORVEVIAUserActivity  ua inner join NORVEVIAUser u on u.id=ua.f_aipuserid "
            vpSql &= "  " & vpCondFilter
            Dim v_actDT = getDT(vpSql, LastErrMethod)
            v_dt = v_actDT
            v_actDT.DefaultView.AllowDelete = False
            v_actDT.DefaultView.AllowNew = False
            v_actDT.DefaultView.AllowEdit = False

            v_ignoreCellChange = True
            v_curRowIndx = -2
            dgv1.DataSource = v_actDT

        Catch ex As Exception
            showErrorMSG(ex, "خطا در دريافت اطلاعات فعاليتها")
        End Try
        v_ignoreCellChange = False
    End Sub

    Private Sub btnShow_Click(sender As Object, e As EventArgs) Handles btnShow.Click
        WaitCursor(Me)
        Try
            btnShow.Enabled = False
            Application.DoEvents()

            getUserActivities()

        Catch ex As Exception
            showErrorMSG(ex, "خطا در نمايش اطلاعات")
        End Try
        ' Re-enabled and the cursor restored even when getUserActivities throws.
        btnShow.Enabled = True
        Application.DoEvents()
        DefCursor(Me)
    End Sub

    Private Sub frmNORVEVIAUserActivity_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub UcAct_Load(sender As Object, e As EventArgs) Handles ucAct.Load

    End Sub

    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click

    End Sub

    Private Sub dgv1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv1.CellContentClick
        changeCellHandle()
    End Sub
    Private Sub changeCellHandle()
        If Not v_ignoreCellChange Then
            If Not (dgv1.DataSource Is Nothing) AndAlso Not (dgv1.CurrentCell Is Nothing) AndAlso Not dgv1.CurrentCell.RowIndex = -1 Then
                WaitCursor(Me)
                Try
                    ' One click fires CellContentClick, CellMouseClick and Click together; this
                    ' check makes the editor load only once per row.
                    If v_curRowIndx = dgv1.CurrentCell.RowIndex Then
                        DefCursor(Me)
                        Exit Sub
                    End If
                    v_curRowIndx = dgv1.CurrentCell.RowIndex

                    ' The grid shows the table's DefaultView, so the grid row index selects the
                    ' same row in that view.
                    Dim dtView As DataView = CType(dgv1.DataSource, DataTable).DefaultView
                    Dim dtRow As DataRowView = dtView(v_curRowIndx)

                    editNORVEVIAUserAcivity(dtRow)
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
                DefCursor(Me)
            End If
        End If
    End Sub

    Private Sub dgv1_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgv1.CellMouseClick
        changeCellHandle()
    End Sub

    Private Sub dgv1_Click(sender As Object, e As EventArgs) Handles dgv1.Click
        changeCellHandle()
    End Sub

    Private Sub dgv1_KeyUp(sender As Object, e As KeyEventArgs) Handles dgv1.KeyUp
        changeCellHandle()
    End Sub

    ''' <summary>
    ''' newForm runs first so that no field from the previous record is left behind. The user combo
    ''' is locked so the record's user cannot be changed, and focus goes back to dgv1 so keyboard
    ''' moves keep firing KeyUp.
    ''' </summary>
    Sub editNORVEVIAUserAcivity(ByVal a_actRow As DataRowView)

        ucAct.newForm()
        ucAct.txtactdesc.Text = sd(a_actRow("a"))
        ucAct.txtFactdate.Text = sd(a_actRow("d"))
        ucAct.txthrdesc.Text = sd(a_actRow("hd"))
        ucAct.txtleaderdesc.Text = sd(a_actRow("ld"))
        ucAct.txtstime.time = sd(a_actRow("ts"))
        ucAct.txtetime.time = sd(a_actRow("te"))
        ucAct.txtteamleaderdesc.Text = sd(a_actRow("ta"))
        ucAct.vp_Id = sd(a_actRow("id"))
        ucAct.cmbUser_f_aipuserid.SelectedValue = sd(a_actRow("u"))
        ucAct.cmbUser_f_aipuserid.Enabled = False

        Application.DoEvents()
        dgv1.Focus()
        Application.DoEvents()
    End Sub
End Class
