''' <summary>
''' Shows one user's logged activity from MMLog as a read-only grid, with a Persian label for each
''' entry. Either showUserActivities overload shows the form, sets the date range, binds the user
''' combo and then calls getUserActivities, which builds the SQL from those controls.
''' getUserActivities also derives how long each entry lasted and fills column af through Act2Farsi.
''' btnShow reloads with the current filters. Double-clicking certain entries opens the related
''' record through NORVEVIATanghihCommon.
''' </summary>
Public Class frmNORVEVIAUserActionDetail
    ''' <summary>
    ''' Holds the table from the most recent load; it is replaced on each call to getUserActivities.
    ''' </summary>
    Dim v_dt As DataTable = Nothing
    ''' <summary>
    ''' Prefix for the trace tags passed to getDT and the NORVEVIATanghihCommon calls; each
    ''' showUserActivities overload resets it.
    ''' </summary>
    Public v_callerName As String = ""
    ''' <summary>
    ''' Must be set before loading. It adds the user-name column c, the join to NORVEVIAUser and the colu
    ''' column.
    ''' </summary>
    Public vp_hasUserNameCol As Boolean = False

    Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Resolves one log entry to its user and calendar day, then shows all of that user's activity
    ''' on that day by passing the same day as both the start and the end of the range.
    ''' </summary>
    Public Sub showUserActivities(ByVal a_logId As String, ByVal a_callerName As String)
        Me.v_callerName = a_callerName
        WaitCursor(Me)
        ' The tag carries the raw log id, while the query uses Val(a_logId), so non-numeric text
        ' becomes 0 and the SQL stays numeric.
        Dim v_callerNameLoc As String = Me.v_callerName & Me.Name & ".showUserActivities.logId." & a_logId
        ' Column d is the first 10 characters of datetime1, the date part that the range filter in
        ' getUserActivities compares against.
        Dim dt As DataTable = getDT("select left(datetime1,10) d, * from MMLog where id=" & Val(a_logId), v_callerNameLoc)
        ' On a missing or unmatched id the cursor is reset before the early exit, because the
        ' normal reset at the end is skipped.
        If dt Is Nothing OrElse dt.Rows.Count <= 0 Then
            showMSG("شناسه سابقه صحیح نیست", "خطا در شناسه")
            DefCursor(Me)
            Exit Sub
        End If

        showUserActivities(dt.Rows(0)("f_aipuserid"), dt.Rows(0)("d"), dt.Rows(0)("d"), a_callerName)

        DefCursor(Me)
    End Sub
    ''' <summary>
    ''' The form is shown and btnShow disabled before loading, so the window appears at once and
    ''' DoEvents cannot start a second load through the button.
    ''' </summary>
    Public Sub showUserActivities(ByVal a_userId As String, ByVal a_fromDate As String, ByVal a_toDate As String, ByVal a_callerName As String)
        Me.v_callerName = a_callerName
        WaitCursor(Me)
        Me.Show()
        btnShow.Enabled = False
        Application.DoEvents()

        ucDate1.DateFrom = a_fromDate
        ucDate1.DateTo = a_toDate

        ' init must run before SelectedValue is set, because the combo only gets its items and
        ' value member there.
        init()

        ' Val strips the text down to a number, so an id with padding or stray characters still
        ' selects the matching user.
        cmbUser.SelectedValue = Val(a_userId).ToString

        getUserActivities()

        Application.DoEvents()
        btnShow.Enabled = True

        DefCursor(Me)
    End Sub
    ''' <summary>
    ''' Binds cmbUser to the current user's accessible user list, showing usrcap and using id as the
    ''' value.
    ''' </summary>
    Sub init()
        Application.DoEvents()
        setCombo(cmbUser, g_UserCurr.dtUserListAccessed, "usrcap", "id")
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Builds the WHERE clause from the date range and the user combo, runs the query, adds the
    ''' label column and binds the result to dgv1.
    ''' </summary>
    Private Sub getUserActivities()
        WaitCursor(Me)

        Try
            ' Single quotes are doubled here and in every date literal below, so date text cannot
            ' end the SQL string early.
            Dim v_callerNameLoc As String = v_callerName & Me.Name & ".getUserActivities.UsrId." & sd(cmbUser.SelectedValue).ToString.Trim & ".fDate." & MReplace(ucDate1.DateFrom, "'", "''") & ".toDate." & MReplace(ucDate1.DateTo, "'", "''")
            Dim v_wherePart As String = ""

            Dim v_where2 As String = ""
            ' datetime1 is compared as text. The end bound adds " 99:99:99:999" so that every time
            ' on the end date still falls below it. For an end date D, an entry "D 23:59:59" sorts
            ' before "D 99:99:99:999" because each time digit is at most 9.
            If ucDate1.DateFrom.Trim.Equals("") = False AndAlso ucDate1.DateTo.Trim.Equals("") = False Then
                v_where2 = " l1.datetime1>='" & MReplace(ucDate1.DateFrom, "'", "''") & "' " & " AND l1.datetime1<='" & MReplace(ucDate1.DateTo, "'", "''") & " 99:99:99:999' "
            ElseIf ucDate1.DateFrom.Trim.Equals("") = False Then
                v_where2 = " l1.datetime1>='" & MReplace(ucDate1.DateFrom, "'", "''") & "' "
            ElseIf ucDate1.DateTo.Trim.Equals("") = False Then
                v_where2 = " l1.datetime1<='" & MReplace(ucDate1.DateTo, "'", "''") & " 99:99:99:999' "
            End If
            If v_where2.Trim.Equals("") = False Then
                v_wherePart = v_where2
            End If

            ' Without a selected user the list is limited to the users in g_UserCurr.dtUserListAccessed.
            If cmbUser.SelectedItem IsNot Nothing AndAlso cmbUser.SelectedValue IsNot Nothing AndAlso cmbUser.SelectedIndex > -1 Then
                ' The user filter is joined with AND only when a date condition already exists.
                If v_wherePart.Trim.Equals("") Then
                    v_wherePart = " l1.f_aipuserid =" & cmbUser.SelectedValue.ToString.Trim
                Else
                    v_wherePart = v_wherePart & " AND l1.f_aipuserid =" & cmbUser.SelectedValue.ToString.Trim
                End If
            Else
                Dim v_ids As String = ""
                ' Example: accessible ids 3 and 7 give " l1.f_aipuserid in (3,7) ". An empty list
                ' gives " 1=0 ", so the query returns no rows and is not left unfiltered.
                For Each v_uRow As DataRow In g_UserCurr.dtUserListAccessed.Rows
                    v_ids = v_ids & IIf(v_ids.Equals(""), "", ",") & Val(sd(v_uRow("id")).ToString.Trim)
                Next
                v_ids = IIf(v_ids.Equals(""), " 1=0 ", " l1.f_aipuserid in (" & v_ids & ") ")
                v_wherePart = IIf(v_wherePart.Trim.Equals(""), v_ids, v_wherePart & " AND " & v_ids)
            End If

            ' The WHERE keyword is added only when at least one condition exists.
            v_wherePart = IIf(v_wherePart.Trim.Equals(""), "", " where " & v_wherePart)

            Dim v_qry As String = ""
            ' Column dl is the gap in seconds from this entry to the next one, by id, for the same
            ' user on the same day. The time is read from character 11 on. The last entry of a day
            ' has no successor, so the subquery is null and isnull turns it into 0. When
            ' vp_hasUserNameCol is set, the inner join also drops log rows whose user is missing
            ' from NORVEVIAUser.
            v_qry = " select  l1.id " & IIf(vp_hasUserNameCol _
                                            , " ,isnull(u.lname,'')+'-'+isnull(u.fname,'') c  " _
                                            , "") _
                               & ", l1.datetime1 d  " _
                               & ",isnull(DATEDIFF(SECOND,CAST(substring(datetime1,11,20) AS TIME),CAST ((select top 1 substring(datetime1,11,20)  from MMLog l2 " _
                                       & "where  l2.id>l1.id " _
                                       & " and left(l2.datetime1,10)=left(l1.datetime1,10) " _
                                       & " and l2.f_aipuserid =l1.f_aipuserid  order by l2.id) AS TIME)),0) dl " _
                               & ",l1.actDesc a1 " _
                               & " FROM MMLog l1  " _
                               & IIf(vp_hasUserNameCol _
                                            , " inner join NORVEVIAUser u on u.id=l1.f_aipuserid  " _
                                            , "")

            v_qry = v_qry & "  " & v_wherePart

            ' Ordering by id keeps the rows in the same sequence that the dl subquery uses to find
            ' the next entry.
            v_qry = v_qry & "   order by l1.id asc "

            Dim dt As DataTable = getDT(v_qry, v_callerNameLoc)
            v_dt = dt
            ' The view is made read-only, so the bound grid cannot add, edit or delete rows.
            dt.DefaultView.AllowDelete = False
            dt.DefaultView.AllowNew = False
            dt.DefaultView.AllowEdit = False

            colu.Visible = vp_hasUserNameCol
            ' Column af is added on the client after the query and filled from a1 row by row, so
            ' labels come from Act2Farsi and not from SQL.
            dt.Columns.Add("af", GetType(String))
            For Each v_row As DataRow In dt.Rows
                v_row("af") = Act2Farsi(v_row("a1"))
                v_row.EndEdit()
            Next

            dgv1.DataSource = dt
            colu.Visible = vp_hasUserNameCol

        Catch ex As Exception
            ' Errors are reported here and not rethrown, so both callers carry on and re-enable
            ' btnShow.
            showErrorMSG(ex, "خطا در دريافت اطلاعات فعاليتها")
        End Try


    End Sub

    ''' <summary>
    ''' Disabling the button and calling DoEvents lets the disabled state paint before the blocking
    ''' query starts.
    ''' </summary>
    Private Sub btnShow_Click(sender As System.Object, e As System.EventArgs) Handles btnShow.Click
        WaitCursor(Me)
        Try
            btnShow.Enabled = False
            Application.DoEvents()
            getUserActivities()
        Catch ex As Exception
            showErrorMSG(ex, "خطا در نمايش اطلاعات")
        End Try
        btnShow.Enabled = True
        Application.DoEvents()

        DefCursor(Me)
    End Sub


    ''' <summary>
    ''' Opens the record named in the double-clicked entry's text. Only three entry shapes lead
    ''' anywhere.
    ''' </summary>
    Private Sub dgv1_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv1.CellDoubleClick

        If dgv1.DataSource Is Nothing OrElse e.RowIndex = -1 Then
            Exit Sub
        End If
        ' The row is read through DefaultView, so the index follows the grid's displayed order
        ' after a sort.
        Dim dt As DataTable = dgv1.DataSource
        Dim v_actDesc As String = sd(dt.DefaultView.Item(e.RowIndex)("a1")).ToString.Trim
        ' Example from the sample text: removing the prefix leaves "67174.first...", and the part
        ' before the first dot, 67174, is passed with "-1".
        If v_actDesc.Contains("frmApprovalsPlaning.getBodyContentHTML.lwID") Then
            Dim v_newAct As String = MReplace(v_actDesc, "frmApprovalsPlaning.getBodyContentHTML.lwID", "")
            'frmApprovalsPlaning.getBodyContentHTML.lwID67174.first.w.W.getLwPlan.actID.798627.frmApprovalTanghih.fetchNoteList.true.ver1
            v_newAct = Split(v_newAct, ".")(0)
            If v_newAct.Trim.Equals("") = False Then
                NORVEVIATanghihCommon.showCodification(v_newAct, "-1", Me.v_callerName & Me.Name & ".showCodification.")
            End If
        ElseIf v_actDesc.Contains("frmPlanApprovalsRpt.getPlanSectionText.plnId.") Then 'frmPlanApprovalsRpt.getPlanSectionText.plnId.793027
            ' Everything after the prefix is passed unchanged, for example 793027.
            Dim v_newAct As String = MReplace(v_actDesc, "frmPlanApprovalsRpt.getPlanSectionText.plnId.", "")
            If v_newAct.Trim.Equals("") = False Then
                NORVEVIATanghihCommon.showTNGRpt(v_newAct, Me.v_callerName & Me.Name & ".showPlnRpt.")
            End If
        ElseIf v_actDesc.Contains("frmPlanApprovalsRpt.btnNaskh.lawId.") AndAlso v_actDesc.Contains(".secId.") Then  'frmPlanApprovalsRpt.btnNaskh.lawId.88323.secId.834281.frmApprovalTanghih.fetchNoteList.lawId.0.secId.834281
            ' Example: "88323.secId.834281..." splits so that element 0 is 88323 and element 2 is
            ' 834281. Element 1 is the literal "secId", which the Contains check above makes sure
            ' is present.
            Dim v_newAct As String = MReplace(v_actDesc, "frmPlanApprovalsRpt.btnNaskh.lawId.", "")
            Dim v_arr = Split(v_newAct, ".")
            v_newAct = v_arr(0)
            Dim v_newAct2 As String = v_arr(2)

            If v_newAct.Trim.Equals("") = False Then
                NORVEVIATanghihCommon.showTanghihForm(v_newAct, v_newAct2, True, Me.v_callerName & Me.Name & ".showTanghih.")
            End If
        Else
            ' Every check in this branch only exits, so no entry other than the three above opens
            ' anything.
            If v_actDesc.Contains("NORVEVIAUserCurr.getUserListSameGroup.getDT.usrId.20087") Then
                Exit Sub
            End If
            If v_actDesc.Contains("frmPlanApprovalsRpt.btnNaskh.lawId.87322.secId.822887.frmApprovalTanghih.fetchNoteList.lawId.0.secId.822887") Then
                Exit Sub
            End If
            If v_actDesc.Contains("frmPlanApprovalsRpt.btnNaskh.lawId.87322.secId.822884.frmApprovalTanghih.fetchNoteList.lawId.0.secId.822884") Then
                Exit Sub
            End If
            If v_actDesc.Contains("frmPlanApprovalsRpt.btnNaskh.lawId.87322.secId.822883.frmApprovalTanghih.fetchNoteList.lawId.0.secId.822883") Then
                Exit Sub
            End If
            If v_actDesc.Contains("") Then
                Exit Sub
            End If
        End If

    End Sub

    ''' <summary>
    ''' Maps raw log text to a fixed Persian label by testing known prefixes in order, and the first
    ''' match wins. More specific tests must stay above broader ones. For example, the btnNaskh
    ''' sub-cases come before the plain btnNaskh prefix, and the general NORVEVIAUserCurr. test
    ''' comes after the specific user checks. Any text that matches nothing gets the final catch-all
    ''' label.
    ''' </summary>
    Public Function Act2Farsi(ByVal a_actDesc As String) As String

        ' Each check compares the left part of the text, as long as the literal, with the literal
        ' itself.
        If mmLeft(a_actDesc, "frmLogIn.btnLogIn.getUsrDT".Length) = "frmLogIn.btnLogIn.getUsrDT" Then
            Return "ورود به سامانه-مرحله کنترل"

        ElseIf mmLeft(a_actDesc, "NORVEVIAUserCurr.getDateCurrSrv".Length) = "NORVEVIAUserCurr.getDateCurrSrv" Then
            Return "کنترل تاريخ روز"

        ElseIf mmLeft(a_actDesc, "NORVEVIAUpgradeMNG.isUpdateNewFinalVer.Ver.".Length) = "NORVEVIAUpgradeMNG.isUpdateNewFinalVer.Ver." Then
            Return "ورود به سامانه-کنترل نسخه"

        ElseIf mmLeft(a_actDesc, "NORVEVIAUserCurr.dtPermission.usrID".Length) = "NORVEVIAUserCurr.dtPermission.usrID" Then
            Return "ورود به سامانه-کنترل دسترسي ها"
        ElseIf mmLeft(a_actDesc, "NORVEVIAUserCurr.dtPermissionALL".Length) = "NORVEVIAUserCurr.dtPermissionALL" Then
            Return "ورود به سامانه-کنترل دسترسي ها"

        ElseIf mmLeft(a_actDesc, "frmMain.initDashboard.getUsrDash".Length) = "frmMain.initDashboard.getUsrDash" Then
            Return "ورود به سامانه-کنترل داشبوردها"
        ElseIf mmLeft(a_actDesc, "frmMain.initDashboard.getOtherUsrDash.UsrID".Length) = "frmMain.initDashboard.getOtherUsrDash.UsrID" Then
            Return "ورود به سامانه-کنترل ساير داشبوردها"

        ElseIf mmLeft(a_actDesc, "frmPlanApprovalsRpt.getPlanTree.getPlanDT2".Length) = "frmPlanApprovalsRpt.getPlanTree.getPlanDT2" Then
            Return "فرم نمايش مصوبات به تفکيک ساختار موضوعي-ورود به فرم"
        ElseIf mmLeft(a_actDesc, "NORVEVIAUserCurr.dtUserListAccessed.usrID".Length) = "NORVEVIAUserCurr.dtUserListAccessed.usrID" Then
            Return "فرم نمايش مصوبات به تفکيک ساختار موضوعي-دريافت ليست کاربراني که دسترسي به مشاهده اطلاعات آنها داريم"
        ElseIf mmLeft(a_actDesc, "frmPlanApprovalsRpt.getPlanSectionText.plnId".Length) = "frmPlanApprovalsRpt.getPlanSectionText.plnId" Then
            Return "فرم نمايش مصوبات به تفکيک ساختار موضوعي-نمايش احکام کد...."

        ElseIf mmLeft(a_actDesc, "frmPlanApprovalsRpt.btnNaskh.lawId.".Length) = "frmPlanApprovalsRpt.btnNaskh.lawId." AndAlso a_actDesc.Contains(".frmApprovalTanghih.fetchNoteList.lawId") Then
            Return "فرم عمليات تنقيح(نسخ) مصوبه-دريافت ليست عمليات تنقيحي"
        ElseIf mmLeft(a_actDesc, "frmPlanApprovalsRpt.btnNaskh.lawId.".Length) = "frmPlanApprovalsRpt.btnNaskh.lawId." AndAlso a_actDesc.Contains(".frmApprovalTanghih.frmApprSel_Action.lawIdEff.") Then
            Dim v_addStr As String = ""
            ' A ".getLaw" or ".getSec" ending adds one of two extra phrases; any other ending adds
            ' nothing.
            If mmRight(a_actDesc, ".getLaw".Length) = ".getLaw" Then
                v_addStr = " بارگذاري عنوان مستند نسخ "
            ElseIf mmRight(a_actDesc, ".getSec".Length) = ".getSec" Then
                v_addStr = " بارگذاري حکم مستند نسخ "
            End If
            Return "فرم عمليات تنقيح(نسخ) مصوبه-جستجوي ساده-انتخاب مستند نسخ-" & v_addStr
        ElseIf mmLeft(a_actDesc, "frmPlanApprovalsRpt.btnNaskh.lawId.".Length) = "frmPlanApprovalsRpt.btnNaskh.lawId." AndAlso a_actDesc.Contains(".frmApprovalTanghih.Save.") Then
            Return "فرم عمليات تنقيح(نسخ) مصوبه-ثبت عمليات تنقيحي"
        ElseIf mmLeft(a_actDesc, "frmPlanApprovalsRpt.btnNaskh.lawId.".Length) = "frmPlanApprovalsRpt.btnNaskh.lawId." Then
            Return "فرم عمليات تنقيح(نسخ) مصوبه-ورود به فرم"


        ElseIf mmLeft(a_actDesc, "NORVEVIAUserCurr.getUserListSameGroup.getDT.usrId.".Length) = "NORVEVIAUserCurr.getUserListSameGroup.getDT.usrId." Then
            Return "دريافت ليست کاربران هم گروهي"

        ElseIf mmLeft(a_actDesc, "frmApprovalsPlaning.setComboPlan.getDTPlanTreeList".Length) = "frmApprovalsPlaning.setComboPlan.getDTPlanTreeList" Then
            Return "جستجوي ساده- ورود به فرم"
        ElseIf mmLeft(a_actDesc, "frmApprovalsPlaning.loadData.setAutoComplete.autoCompleteCollNORVEVIASearchKnowledge.dtSearchTxtMe..getSearchText.usr".Length) = "frmApprovalsPlaning.loadData.setAutoComplete.autoCompleteCollNORVEVIASearchKnowledge.dtSearchTxtMe..getSearchText.usr" Then
            Return "جستجوي ساده- بارگذاري سوابق عبارات جستجو"
        ElseIf mmLeft(a_actDesc, "frmApprovalsPlaning.search.N.".Length) = "frmApprovalsPlaning.search.N." Then
            ' The label ends with the text before the first dot after the prefix; for
            ' "...search.N.123.x" that is 123.
            Dim v_newAct As String = MReplace(a_actDesc, "frmApprovalsPlaning.search.N.", "")
            Dim v_planId As String = ""
            Try
                v_planId = Split(v_newAct, ".")(0)
            Catch ex As Exception
            End Try
            Return "جستجوي ساده- جستجوي مصوبه شماره " & v_planId
        ElseIf mmIsAct(a_actDesc, "frmApprovalsPlaning.search.S.", True) Then
            Dim v_newAct As String = MReplace(a_actDesc, "frmApprovalsPlaning.search.S.", "")
            ' Entries that contain ".SearchAll" show the searched text with that marker removed;
            ' all others get a fixed label.
            If mmIsAct(v_newAct, ".SearchAll", False) Then
                Return "جستجوي ساده- جستجوي :  " & MReplace(v_newAct, ".SearchAll", "")
            Else
                Return "جستجوي ساده- عمليات سيستمي - ثبت اطلاعات جستجو شده و ساير اطلاعات جانبي کاربر"
            End If
        ElseIf mmIsAct(a_actDesc, "frmApprovalsPlaning.lwCodific.frmNORVEVIAApprovedManagement.", True) Then
            ' F, L and the bare getLawMatn case are tested in that order, so the F and L entries
            ' never fall into the general getLawMatn label.
            If mmIsAct(a_actDesc, "frmApprovalsPlaning.lwCodific.frmNORVEVIAApprovedManagement.getLawMatn.F.", True) Then
                Return "نمايش متن اوليه در فرم کديفيکاسيون(جستجوي ساده-انتخاب گزينه مشاهده فرم کديفيکاسيون)"
            ElseIf mmIsAct(a_actDesc, "frmApprovalsPlaning.lwCodific.frmNORVEVIAApprovedManagement.getLawMatn.L.", True) Then
                Return "نمايش متن نهايي در فرم کديفيکاسيون(جستجوي ساده-انتخاب گزينه مشاهده فرم کديفيکاسيون)"
            ElseIf mmIsAct(a_actDesc, "frmApprovalsPlaning.lwCodific.frmNORVEVIAApprovedManagement.getLawMatn.", True) Then
                Return "نمايش اطلاعات تنقيحي متن در فرم کديفيکاسيون(جستجوي ساده-انتخاب گزينه مشاهده فرم کديفيکاسيون)"
            ElseIf mmIsAct(a_actDesc, "frmApprovalsPlaning.lwCodific.frmNORVEVIAApprovedManagement.gotoLawWithID", True) Then
                Return "نمايش مصوبه انتخاب شده در فرم کديفيکاسيون(جستجوي ساده-انتخاب گزينه مشاهده فرم کديفيکاسيون)"
            Else
                Return "دريافت اطلاعات پايه در فرم کديفيکاسيون(جستجوي ساده-انتخاب گزينه مشاهده فرم کديفيکاسيون)"
            End If
        ElseIf mmIsAct(a_actDesc, "frmNORVEVIAApprovedManagement.", True) Then
            If mmIsAct(a_actDesc, "frmNORVEVIAApprovedManagement.getLawMatn.F.", True) Then
                Return "فرم بررسي مصوبات به ترتيب تصويب - نمايش متن اوليه"
            ElseIf mmIsAct(a_actDesc, "frmNORVEVIAApprovedManagement.getLawMatn.L.", True) Then
                Return "فرم بررسي مصوبات به ترتيب تصويب - نمايش متن نهائي"
            ElseIf mmIsAct(a_actDesc, "frmNORVEVIAApprovedManagement.getLawMatn..getLawPlanDT.lwId.", True) Then
                Return "فرم بررسي مصوبات به ترتيب تصويب - دريافت اطلاعات کدگذاري-عمليات سيستمي"
            ElseIf mmIsAct(a_actDesc, "frmNORVEVIAApprovedManagement.getLawMatn.", True) Then
                Return "فرم بررسي مصوبات به ترتيب تصويب - دريافت ساير اطلاعات مرتبط مصوبه-عمليات سيستمي"
            ElseIf mmIsAct(a_actDesc, "frmNORVEVIAApprovedManagement.search.prev2", True) Then
                Return "فرم بررسي مصوبات به ترتيب تصويب - کليک روي دکمه قبلي - مصوبه قبلي"
            ElseIf mmIsAct(a_actDesc, "frmNORVEVIAApprovedManagement.search.next2", True) Then
                Return "فرم بررسي مصوبات به ترتيب تصويب - مصوبه بعدي"
            Else
                Return "فرم بررسي مصوبات به ترتيب تصويب -  (فرم کديفيکاسيون) "
            End If
        ElseIf mmLeft(a_actDesc, "frmApprovalsPlaning.getBodyContentHTML.lwID".Length) = "frmApprovalsPlaning.getBodyContentHTML.lwID" Then
            Dim v_newAct As String = MReplace(a_actDesc, "frmApprovalsPlaning.getBodyContentHTML.lwID", "")
            Dim v_lwFirst As String = ""
            Dim v_lwLast As String = ""
            Try
                ' Example: "67174.first.w..." gives id 67174, and since element 1 is not "last"
                ' the label uses the other text variant. A ".getLwStatus" anywhere replaces that
                ' part. Text with no dot makes v_arr(1) fail, the Catch swallows it, and the label
                ' keeps the values set so far.
                Dim v_arr = Split(v_newAct, ".")
                v_lwFirst = v_arr(0)
                v_lwLast = IIf(v_arr(1).Trim.Equals("last"), " نهائي ", " اوليه ")

                If a_actDesc.Contains(".getLwStatus") Then
                    v_lwLast = "- دريافت وضعيت "
                End If

            Catch ex As Exception
            End Try
            Return "جستجوي ساده-نمايش متن " & v_lwLast & "-شناسه " & v_lwFirst
        ElseIf mmLeft(a_actDesc, "NORVEVIATanghihCommon.getKeywordDTUpdated.PlnID".Length) = "NORVEVIATanghihCommon.getKeywordDTUpdated.PlnID" Then
            ' The label ends with whatever text follows the prefix.
            Return "بارگذاري اطلاعات کليدواژه هاي کد با شناسه " & MReplace(a_actDesc, "NORVEVIATanghihCommon.getKeywordDTUpdated.PlnID", "")
        ElseIf mmIsAct(a_actDesc, "NORVEVIAUserCurr.", True) Then
            Return "دريافت اطلاعات مرتبط با کارشناس(ها) - عمليات سيستمي"

        ElseIf mmIsAct(a_actDesc, "NORVEVIATanghihCommon.getLawNoteDT.", True) Then
            Return "دريافت اطلاعات يادداشت هاي مصوبه-عمليات سيستمي"

        ElseIf mmIsAct(a_actDesc, "frmNORVEVIAUserActionDetail.", True) Then
            Return "فرم جزئيات فعاليتهاي کاربر"
        Else
            ' The fallback for any text that no earlier prefix matches.
            Return "عمليات متفرقه اتوماتيک...."
        End If
    End Function

    Private Sub dgv1_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv1.CellContentClick

    End Sub
   
End Class
