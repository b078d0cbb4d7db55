''' <summary>
''' Comprehensive statistics per user the current user has access to: sections coded to plans
''' (lwlawplan, deleted codes left out), laws those sections belong to, and notes (lwlawnote), within
''' an optional date range.
''' </summary>
Public Class frmNORVEVIATotalReport
    ''' <summary>
    ''' Prefix for the source tag that loadData passes to getDT. showTotalReport sets it from its
    ''' argument before the first load.
    ''' </summary>
    Public v_callerName As String = ""

    ''' <summary>
    ''' Shows the form and pumps messages with DoEvents so the window is drawn before loadData runs
    ''' its query. Later loads come from btnShow.
    ''' </summary>
    Public Sub showTotalReport(ByVal a_callerName As String)
        v_callerName = a_callerName
        Me.Show()
        Application.DoEvents()
        loadData()
    End Sub

    Public Sub loadData()
        Dim l_src As String = v_callerName & Me.Name & ".loadData"
        WaitCursor(Me)
        Try
            ' Both bounds are spliced into the SQL text as quoted literals, so single quotes are
            ' doubled. An empty bound adds no condition on that side.
            Dim l_from As String = MReplace(ucDate1.DateFrom, "'", "''"), l_to As String = MReplace(ucDate1.DateTo, "'", "''")
            ' Plan rows are filtered on regdate. For example, with only DateFrom filled the clause
            ' is just " and p.regdate>='…'", and with both dates empty the counts cover all time.
            Dim l_wcPlan As String = IIf(l_from.Equals(""), "", " and p.regdate>='" & l_from & "'") & IIf(l_to.Equals(""), "", " and p.regdate<='" & l_to & "'")
            ' Notes are filtered on regtime instead, and the upper bound carries a time suffix
            ' appended to the date.
            Dim l_wcNote As String = IIf(l_from.Equals(""), "", " and n.regtime>='" & l_from & "'") & IIf(l_to.Equals(""), "", " and n.regtime<='" & l_to & " 99:99:99'")
            Dim l_ids As String = ""
            ' Builds a comma list of the accessible user ids. Val turns a non-numeric id into 0
            ' rather than failing.
            For Each l_row As DataRow In g_UserCurr.dtUserListAccessed.Rows
                l_ids &= IIf(l_ids.Equals(""), "", ",") & Val(l_row("id")).ToString
            Next
            ' With no accessible users the list would be empty and "in ()" would be invalid SQL.
            ' The report therefore falls back to the current user alone.
            If l_ids.Equals("") Then l_ids = g_UserCurr.UserId.ToString.Trim
            ' One row per user with three correlated counts. pc counts plan rows not marked
            ' deleted (recstate -1) matched by username. lc counts distinct laws reached through
            ' those rows' sections. nc counts notes matched by user id.
            Dim l_dt As DataTable = getDT("select u.id,isnull(u.lname,'')+'-'+isnull(u.fname,'') c,u.usrname," &
                                          "(select count(*) from lwlawplan p where p.username=u.usrname and p.recstate<>-1 " & l_wcPlan & ") pc," &
                                          "(select count(distinct s.f_lwlawid) from lwlawplan p inner join lwsectionf s on s.id=p.f_lwlawsecid where p.username=u.usrname and p.recstate<>-1 " & l_wcPlan & ") lc," &
                                          "(select count(*) from lwlawnote n where n.f_aipuserid=u.id " & l_wcNote & ") nc " &
                                          "from NORVEVIAUser u where u.id in (" & l_ids & ") order by u.lname,u.fname", l_src)
            l_dt.DefaultView.AllowDelete = False : l_dt.DefaultView.AllowEdit = False : l_dt.DefaultView.AllowNew = False
            dgv1.DataSource = l_dt
            ' Each caption is applied only if the column exists, so the loop does not fail when a
            ' column is missing.
            If dgv1.Columns.Contains("id") Then dgv1.Columns("id").Visible = False
            For Each l_cap As String() In {New String() {"c", "کاربر"}, New String() {"usrname", "نام کاربري"}, New String() {"pc", "تعداد کدگذاري"}, New String() {"lc", "تعداد مصوبات کدگذاري شده"}, New String() {"nc", "تعداد يادداشتها"}}
                If dgv1.Columns.Contains(l_cap(0)) Then dgv1.Columns(l_cap(0)).HeaderText = l_cap(1)
            Next
        Catch ex As Exception
            showErrorMSG(ex, "خطا در دريافت آمار جامع")
        End Try
        ' The Catch handles every error, so this line restores the cursor on both the success and
        ' error paths.
        DefCursor(Me)
    End Sub

    Private Sub btnShow_Click(sender As Object, e As EventArgs) Handles btnShow.Click
        loadData()
    End Sub

    Private Sub frmNORVEVIATotalReport_Load(sender As Object, e As EventArgs) Handles Me.Load
        g_UserCurr.setTrustyFormCTLs(Me, Me.Name)
        g_UserCurr.setTrustyFormMenues(Me, Me.Name)
    End Sub
End Class
