''' <summary>
''' Time users spent in the system, from the action log (MMLog): per user and day the first and last
''' action, the minutes between them and the number of actions. Double-clicking a row opens that
''' user's actions of that day.
''' </summary>
Public Class frmNORVEVIAEvalution
    ''' <summary>
    ''' Prefix for the source tag that loadData passes to getDT and that the double-click handler
    ''' passes on to the detail form.
    ''' </summary>
    Public v_callerName As String = ""

    ''' <summary>Fills the user list and shows today's usage of all listed users (user -1 also means all).</summary>
    Public Sub init()
        ' The combo is bound to a copy of the accessible-user table, and loadData reads that table
        ' back through cmbUser.DataSource when no single user is chosen.
        setCombo(cmbUser, g_UserCurr.dtUserListAccessed.Copy, "usrcap", "id")
        ' From and To are both set to today, so the first load shows only today's rows.
        ucDate1.DateFrom = getDate()
        ucDate1.DateTo = getDate()
        loadData()
    End Sub

    Public Sub loadData()
        Dim l_src As String = v_callerName & Me.Name & ".loadData"
        WaitCursor(Me)
        Try
            Dim l_wc As String = ""
            ' datetime1 is compared as text. The To bound appends " 99:99:99:999", so any time of
            ' that day written in digits sorts at or below it and the whole day is included.
            If Not ucDate1.DateFrom.Equals("") Then l_wc &= " and l.datetime1>='" & MReplace(ucDate1.DateFrom, "'", "''") & "' "
            If Not ucDate1.DateTo.Equals("") Then l_wc &= " and l.datetime1<='" & MReplace(ucDate1.DateTo, "'", "''") & " 99:99:99:999' "
            ' A real user id filters to that user. For -1 or no selection, the filter is every id
            ' in the combo, so "all" means only the users listed there. An empty list adds no user
            ' filter.
            If cmbUser.SelectedIndex > -1 AndAlso cmbUser.SelectedValue IsNot Nothing AndAlso Val(cmbUser.SelectedValue) <> -1 Then
                l_wc &= " and l.f_aipuserid=" & Val(cmbUser.SelectedValue).ToString
            Else
                Dim l_ids As String = ""
                For Each l_row As DataRow In CType(cmbUser.DataSource, DataTable).Rows
                    l_ids &= IIf(l_ids.Equals(""), "", ",") & Val(l_row("id")).ToString
                Next
                If Not l_ids.Equals("") Then l_wc &= " and l.f_aipuserid in (" & l_ids & ") "
            End If
            ' The first 10 characters of datetime1 are taken as the day and the rest as the time.
            ' First and last times are text min and max, and DATEDIFF turns them into minutes.
            Dim l_dt As DataTable = getDT("select l.f_aipuserid u,isnull(us.lname,'')+'-'+isnull(us.fname,'') c,left(l.datetime1,10) d," &
                                          "min(ltrim(substring(l.datetime1,11,20))) ft,max(ltrim(substring(l.datetime1,11,20))) lt," &
                                          "DATEDIFF(MINUTE,min(ltrim(substring(l.datetime1,11,20))),max(ltrim(substring(l.datetime1,11,20)))) mn,count(*) n " &
                                          "from MMLog l inner join NORVEVIAUser us on us.id=l.f_aipuserid where 1=1 " & l_wc &
                                          " group by l.f_aipuserid,us.lname,us.fname,left(l.datetime1,10) order by left(l.datetime1,10),us.lname,us.fname", l_src)
            l_dt.DefaultView.AllowDelete = False : l_dt.DefaultView.AllowEdit = False : l_dt.DefaultView.AllowNew = False
            dgv1.DataSource = l_dt
            ' Hidden but kept, because the double-click handler reads the user id from column u.
            If dgv1.Columns.Contains("u") Then dgv1.Columns("u").Visible = False
        Catch ex As Exception
            showErrorMSG(ex, "خطا در دريافت ساعت کارکرد")
        End Try
        ' This sits after the Try, so the cursor is restored even when the query fails.
        DefCursor(Me)
    End Sub

    Private Sub btnShow_Click(sender As Object, e As EventArgs) Handles btnShow.Click
        loadData()
    End Sub

    Private Sub dgv1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv1.CellDoubleClick
        ' A header click gives RowIndex -1.
        If dgv1.DataSource Is Nothing OrElse e.RowIndex < 0 Then Exit Sub
        ' Reading through DefaultView follows the grid's current sort order.
        Dim l_row As DataRowView = CType(dgv1.DataSource, DataTable).DefaultView(e.RowIndex)
        Dim l_frm As New frmNORVEVIAUserActionDetail
        l_frm.MdiParent = Me.MdiParent
        ' The row's day is passed as both start and end, so the detail form covers that single
        ' day.
        l_frm.showUserActivities(l_row("u").ToString, l_row("d").ToString, l_row("d").ToString, v_callerName & Me.Name & ".")
    End Sub

    Private Sub frmNORVEVIAEvalution_Load(sender As Object, e As EventArgs) Handles Me.Load
        g_UserCurr.setTrustyFormCTLs(Me, Me.Name)
        g_UserCurr.setTrustyFormMenues(Me, Me.Name)
    End Sub
End Class
