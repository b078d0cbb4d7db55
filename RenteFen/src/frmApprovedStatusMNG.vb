''' <summary>
''' Searches approved laws (lwlaw rows) by plan, users, statuses, note types and date ranges, then
''' shows the results in dgv1 and lets the user filter them, export them to a Word-readable file or
''' open related forms for the current row. The Load handler fills cmbPlan with the real plans plus
''' two added rows, 0 and -1. search() builds SQL WHERE fragments as strings and picks one of three
''' query shapes from that plan value, then runs the main query. When their checkboxes are ticked,
''' search() also loads full paths, notes and plan captions into separate tables and merges them
''' into each main row by filtering those tables on the law id. setGridDT binds a table and fixes
''' the column order, and txtFilter re-filters the bound table through it. v_capForm holds the base
''' caption, and every progress message in the caption is built on it.
''' </summary>
Public Class frmApprovedStatusMNG
#Region "definitions"
    ''' <summary>
    ''' Field initialisers run before the designer sets the caption, so this value may not be the
    ''' final title. The Load handler assigns it again at its end. Each progress caption is built as
    ''' v_capForm plus a suffix, so suffixes never pile up.
    ''' </summary>
    Private v_capForm As String = Me.Text
#End Region


#Region "Fill form's controls"

    ''' <summary>
    ''' search() sets the wait cursor itself but restores only g_mdiForm's cursor in its Finally
    ''' block, so the DefCursor(Me) call here is what restores this form's cursor.
    ''' </summary>
    Private Sub btnSearch_Click(sender As System.Object, e As System.EventArgs) Handles btnSearch.Click
        WaitCursor(Me)
        search()
        DefCursor(Me)
    End Sub

    ''' <summary>
    ''' Builds the WHERE fragments first, runs the main law query, then runs up to three side
    ''' queries and merges them row by row before binding. Most fragments start with " AND " so they
    ''' can be appended to a join condition or after "where pl.recstate&lt;&gt;-1". The exception is
    ''' l_strWC in the plan-0 branch, which is bare because " where " is put in front of it.
    ''' </summary>
    Private Sub search()
        ' Prefix for the tag passed with each getDT call, so every query carries the method name
        ' plus its own suffix.
        Dim l_callerName As String = Me.Name & ".search."
        Dim l_capform As String = v_capForm
        Dim l_readCount As Integer = 0
        Dim l_rowcount As Integer = 0
        WaitCursor(Me)
        WaitCursor(g_mdiForm)
        Try

            ' An invalid plan choice stops the search before any query runs. Exit Sub inside the
            ' Try still runs the Finally block, but it skips the final caption update at the end
            ' of the method.
            If cmbPlan.SelectedItem Is Nothing OrElse cmbPlan.SelectedValue Is Nothing OrElse IsDBNull(cmbPlan.SelectedItem) Then
                MsgBox("لطفا کد/پلان را بصورت درست و صحيح انتخاب فرمائيد", MsgBoxStyle.Critical, "انتخاب نادرست پلان")
                Exit Sub
            End If


            ' Empties the rows of the previously bound table so old results do not remain on
            ' screen. Any failure of the cast or the clear is ignored so the search can go on.
            If dgv1.DataSource IsNot Nothing Then
                Try
                    CType(dgv1.DataSource, DataTable).Rows.Clear()
                Catch ex As Exception
                End Try
            End If

            Dim l_strWC As String = ""
            Dim l_strWC1 As String = ""
            Dim l_strWC_Note As String = ""

            ' getSelected returns the chosen entries joined by commas. The user list is read
            ' through the usrname column; the operator (relation) list returns ids.
            Dim l_strUser As String = lstUser.getSelected("usrname", True, ",")
            Dim l_strUserOP As String = lstUserRelation.getSelected("", False, ",")
            ' When the selection contains -1, the explicit list is replaced with the list
            ' g_UserCurr gives for users in the same group. That is names for the user filter and
            ' ids for the operator filter, matching the columns each is compared with.
            If lstUser.getSelected("", False, ",").Contains("-1") Then l_strUser = g_UserCurr.dtUserListSameGroupWC("usrname", True)
            If lstUserRelation.getSelected("", False, ",").Contains("-1") Then l_strUserOP = g_UserCurr.dtUserListSameGroupWC("id", False)

            ' The ids chosen here are statuses to exclude, not to include.
            Dim l_strWC_ln As String = ucStatusList.getSelected("", False, ",")
            If Not l_strWC_ln.Trim.Equals("") Then
                ' Both branches build the same fragment, which excludes the chosen ids from both
                ' the law's last status and the section status. For example, choosing 3 and 7
                ' gives "AND (l.F_CMBASETABLEID_LASTSTATUS not in (3,7) AND
                ' ls.F_CMBASETABLEID_SECTIONSTATUS not in (3,7))", which is appended to the lwlaw
                ' join condition.
                If l_strWC_ln.Contains("7") Then
                    l_strWC_ln = "  AND  (l.F_CMBASETABLEID_LASTSTATUS not in (" & l_strWC_ln & ")  AND ls.F_CMBASETABLEID_SECTIONSTATUS not in (" & l_strWC_ln & ")  )  "
                Else
                    l_strWC_ln = "  AND  (l.F_CMBASETABLEID_LASTSTATUS not in (" & l_strWC_ln & ")  AND ls.F_CMBASETABLEID_SECTIONSTATUS not in (" & l_strWC_ln & ")  )  "
                End If
            End If

            ' l_strWC_ln2 keeps the raw id list because l_strWC_ln1 is overwritten below with a
            ' SQL fragment, while the note WHERE clauses need the plain ids.
            Dim l_strWC_ln1 As String = lstTanghih.getSelected("", False, ",")
            Dim l_strWC_ln2 As String = l_strWC_ln1
            ' With plan value 0 the query starts from lwsectionf and has no pl alias, so the
            ' section id is taken from ls.id. Every other plan value joins lwlawplan and uses
            ' pl.f_lwlawsecid.
            Dim l_planfild As String = IIf(cmbPlan.SelectedValue = 0, "ls.id", "pl.f_lwlawsecid")
            ' A section matches when it has its own note of a chosen type, or when its law has a
            ' law-level note of that type. A law-level note is one whose f_lwsecid is null or not
            ' positive.
            If Not l_strWC_ln1.Trim.Equals("") Then
                If l_strUserOP.Trim.Equals("") Then
                    l_strWC_ln1 = " AND ( " & l_planfild & " in (select f_lwsecid from lwlawnote where  f_lwlawtanghihid in (" & l_strWC_ln1 & ") ) OR " & l_planfild & " in (select id from lwsectionf where f_lwlawid in (select f_lwlawid from lwlawnote where  isnull(f_lwsecid,0)<=0  AND  f_lwlawtanghihid in (" & l_strWC_ln1 & ") )  )         ) "
                Else
                    ' When operator users are chosen, both note subqueries also require the note
                    ' to belong to one of them.
                    l_strWC_ln1 = " AND (" & l_planfild & " in (select f_lwsecid from lwlawnote where  f_aipuserid in (" & l_strUserOP & ") and  f_lwlawtanghihid in (" & l_strWC_ln1 & ") )  or " & l_planfild & " in (select id from lwsectionf where f_lwlawid in (select f_lwlawid from lwlawnote where   isnull(f_lwsecid,0)<=0  AND   f_aipuserid in (" & l_strUserOP & ") and  f_lwlawtanghihid in (" & l_strWC_ln1 & ") )  )           )  "
                End If
            End If

            Dim l_PlanstateWC As String = ""
            ' Single quotes are doubled before the text is embedded in a SQL string literal.
            Dim l_DateF As String = txtDateF.Text.Trim.Replace("'", "''")
            Dim l_DateTo As String = txtDateTo.Text.Trim.Replace("'", "''")
            Dim l_DateFCode As String = txtDateFCode.Text.Trim.Replace("'", "''")
            Dim l_DateTCode As String = txtDateTCode.Text.Trim.Replace("'", "''")
            Dim l_DACWC As String = ""
            Dim l_DACWCPlan As String = ""

            ' Produces a fragment without a leading AND. With both dates A and B it gives "
            ' l.APPROVEDATELast>='A' and l.APPROVEDATELast<='B'". With only B it gives "
            ' l.APPROVEDATELast<='B'". With neither it is empty. Callers add their own " AND " or
            ' " where " prefix.
            l_DACWC = IIf(l_DateF.Equals(""), "", " l.APPROVEDATELast>='" & l_DateF & "'") & IIf(l_DateTo.Equals(""), "", IIf(l_DateF.Equals(""), " l.APPROVEDATELast<='" & l_DateTo & "'", " and l.APPROVEDATELast<='" & l_DateTo & "'"))
            ' Plan value 0 is the "none" row added in the Load handler. The search then ignores
            ' plans: it does not filter by plan user or plan date, and it only applies the
            ' approval-date range.
            If cmbPlan.SelectedValue = 0 Then
                l_strWC = IIf(l_DACWC.Trim.Equals(""), "", l_DACWC)
                ' When chkHasOtherNaskh is checked, notes are not limited to the chosen note
                ' types.
                Dim l_strWC_LnNotFullUser As String = IIf(chkHasOtherNaskh.Checked, "", IIf(l_strWC_ln2.Trim.Equals(""), "", " n.f_lwlawtanghihid in (" & l_strWC_ln2 & ")  "))
                ' " AND " is added only when there is a type condition, so the WHERE clause below
                ' stays valid when there is none.
                l_strWC_LnNotFullUser = IIf(l_strWC_LnNotFullUser.Trim.Equals(""), "", " AND ") & l_strWC_LnNotFullUser
                l_strWC_Note = " where  ( " & IIf(l_strUserOP.Trim.Equals(""), "   n.f_aipuserid in (select id from NORVEVIAUser)  ", " n.f_aipuserid in (" & l_strUserOP & ")  ") & l_strWC_LnNotFullUser & "  )  "

            ElseIf cmbPlan.SelectedValue = -1 Then
                ' Plan registration-date fragment, built the same way as the approval-date one but
                ' on pl.regdate.
                l_DACWCPlan = IIf(l_DateFCode.Equals(""), "", " pl.regdate>='" & l_DateFCode & "'") & IIf(l_DateTCode.Equals(""), "", IIf(l_DateFCode.Equals(""), " pl.regdate<='" & l_DateTCode & "'", " and pl.regdate<='" & l_DateTCode & "'"))
                ' Plan value -1 is the "all" row. It means every plan id that g_UserCurr.dtPlanId
                ' lists, joined into a comma list for the IN clauses.
                Dim dtPlan As DataTable = g_UserCurr.dtPlanId
                Dim l_PlanWC As String = ""
                For Each drrow As DataRow In dtPlan.Rows
                    l_PlanWC &= IIf(l_PlanWC.Equals(""), "", ",") & drrow("id").ToString.Trim
                Next
                ' Starts with " AND " because it is appended after "where pl.recstate<>-1" when
                ' the SQL is assembled.
                l_strWC = _
                    IIf(l_strUser.Trim.Equals(""), "", " AND pl.username in (" & l_strUser & ")") & _
                    " AND pl.F_lwplanID in (" & l_PlanWC.Trim & ") " & _
                    IIf(l_DACWC.Trim.Equals(""), "", " AND " & l_DACWC) & _
                    IIf(l_DACWCPlan.Trim.Equals(""), "", " AND " & l_DACWCPlan)

                ' A note qualifies when its section is linked to one of the plans, or when it is a
                ' law-level note whose law has a section linked to one. The regdate fragment has
                ' its "pl." prefix removed because the lwlawplan subqueries have no alias.
                l_strWC_Note = " where  ( " & IIf(l_strUserOP.Trim.Equals(""), "   n.f_aipuserid in (select id from NORVEVIAUser)  ", " n.f_aipuserid in (" & l_strUserOP & ")  ") & "  AND " & _
                    IIf(chkHasOtherNaskh.Checked, "", IIf(l_strWC_ln2.Trim.Equals(""), "", " n.f_lwlawtanghihid in (" & l_strWC_ln2 & ") AND ")) & _
                    " ( n.f_lwsecid in (select distinct f_lwlawsecid from lwlawplan where f_lwplanid in  (" & l_PlanWC & ") " & _
                    IIf(l_DACWCPlan.Trim.Equals(""), "", "  AND " & Replace(l_DACWCPlan, "pl.", "")) & _
                    " )  OR  (isnull(n.f_lwsecid,0)<=0  AND  n.f_lwlawid in (select distinct f_lwlawid from lwsectionf where id in (  select distinct f_lwlawsecid from lwlawplan where f_lwplanid in  (" & l_PlanWC & ")  " & _
                    IIf(l_DACWCPlan.Trim.Equals(""), "", "  AND " & Replace(l_DACWCPlan, "pl.", "")) & _
                    "   )) )  ) )  "

            Else
                ' A specific plan: rows are matched through the comma-delimited hierarchy column.
                ' For id 12, "%,12,%" matches ",3,12,40," but not ",112,", so the plan and the
                ' plans under it are included.
                l_DACWCPlan = IIf(l_DateFCode.Equals(""), "", " pl.regdate>='" & l_DateFCode & "'") & IIf(l_DateTCode.Equals(""), "", IIf(l_DateFCode.Equals(""), " pl.regdate<='" & l_DateTCode & "'", " and pl.regdate<='" & l_DateTCode & "'"))
                l_strWC = _
                    IIf(l_strUser.Trim.Equals(""), "", " AND pl.username in (" & l_strUser & ")") & _
                    " AND pl.F_lwplanID in (select id from lwplan where hierarchy like '%," & cmbPlan.SelectedValue.ToString.Trim & ",%') " & _
                    IIf(l_DACWC.Trim.Equals(""), "", " AND " & l_DACWC) & _
                    IIf(l_DACWCPlan.Trim.Equals(""), "", " AND " & l_DACWCPlan)
                ' The note WHERE clause has the same shape as in the "all" branch, but the plan
                ' set is the hierarchy match of the chosen plan.
                l_strWC_Note = " where  ( " & IIf(l_strUserOP.Trim.Equals(""), "   n.f_aipuserid in (select id from NORVEVIAUser)  ", " n.f_aipuserid in (" & l_strUserOP & ")  ") & "  AND " & _
                    IIf(chkHasOtherNaskh.Checked, "", IIf(l_strWC_ln2.Trim.Equals(""), "", " n.f_lwlawtanghihid in (" & l_strWC_ln2 & ") AND ")) & _
                    " ( n.f_lwsecid in (select distinct f_lwlawsecid from lwlawplan where f_lwplanid in  (select id from lwplan where hierarchy like '%," & cmbPlan.SelectedValue.ToString.Trim & ",%')  " & _
                    IIf(l_DACWCPlan.Trim.Equals(""), "", "  AND " & Replace(l_DACWCPlan, "pl.", "")) & _
                    "  )  OR  (isnull(n.f_lwsecid,0)<=0  AND  n.f_lwlawid in (select distinct f_lwlawid from lwsectionf where id in (  select distinct f_lwlawsecid from lwlawplan where f_lwplanid in  (select id from lwplan where hierarchy like '%," & cmbPlan.SelectedValue.ToString.Trim & ",%')   " & _
                    IIf(l_DACWCPlan.Trim.Equals(""), "", "  AND " & Replace(l_DACWCPlan, "pl.", "")) & _
                    "  )) )  ) )  "
            End If

            ' l_strWC1 scopes the plan-caption query. It always requires sections linked to the
            ' chosen plan id. The captions then come from the hierarchy of the plan's parent when
            ' a real parent is set, otherwise from the chosen plan's own hierarchy. The 0 and -1
            ' rows added in the Load handler have no F_ParentID, so they take the else branch.
            If Not IsDBNull(cmbPlan.SelectedItem("F_ParentID")) AndAlso _
                Not sd(cmbPlan.SelectedItem("F_ParentID")).ToString.Trim.Equals("null") AndAlso _
                Not sd(cmbPlan.SelectedItem("F_ParentID")).ToString.Trim.Equals("") AndAlso _
                Not sd(cmbPlan.SelectedItem("F_ParentID")).ToString.Trim.Equals("0") Then
                l_strWC1 = " where  lp.f_lwlawsecid in (select f_lwlawsecid from lwlawplan where f_lwplanid =" & cmbPlan.SelectedValue.ToString.Trim & ") and  " & _
                 "( p.hierarchy like '%," & cmbPlan.SelectedItem("F_ParentID").ToString.Trim & ",%') " & _
                 IIf(l_strUser.Trim.Equals(""), "", " AND lp.username in (" & l_strUser & ")  ")
            Else
                l_strWC1 = " where  lp.f_lwlawsecid in (select f_lwlawsecid from lwlawplan where f_lwplanid =" & cmbPlan.SelectedValue.ToString.Trim & ") and  " & _
                 "( p.hierarchy like '%," & cmbPlan.SelectedValue.ToString.Trim & ",%') " & _
                 IIf(l_strUser.Trim.Equals(""), "", " AND lp.username in (" & l_strUser & ")  ")
            End If

            ' The plan-state filter applies only when exactly one of the two boxes is checked.
            ' Both checked or both unchecked means no filter. It is used only in the plan-based
            ' query shape.
            If chkIsPrinplan.Checked <> chkIsSecplan.Checked Then
                If chkIsPrinplan.Checked Then
                    l_PlanstateWC = " AND pl.planstate=1 "
                Else
                    l_PlanstateWC = " AND pl.planstate=2 "
                End If
            End If
            Dim sql As String

            ' The short aliases (n, c, d, ap, lt) are the column names that the grid, the export
            ' routine and txtFilter read. distinct folds the many section or plan rows of one law
            ' into one result row.
            sql = " select distinct l.id,l.lawno n,l.caption c,l.APPROVEDATE d,  l.approverdesc ap , isnull(l.f_lwlawtypeid,0) lt "
            If cmbPlan.SelectedValue = 0 Then
                ' Application.DoEvents lets the new caption paint before the query blocks the UI.
                Me.Text = l_capform & " - در حال بارگذاري اطلاعات مصوبات  لطفا منتظر بمانيد .... " : Application.DoEvents() : Application.DoEvents()
                sql &= " from  lwsectionf ls "
                ' l_strWC_ln1 and l_strWC_ln are appended to the join condition, not to a WHERE
                ' clause. Laws of type 5 are left out unless chkIsProtocol is checked.
                sql &= " inner join lwlaw l on ls.f_lwlawid=l.id " & _
                    l_strWC_ln1 & _
                    IIf(chkIsProtocol.Checked, "", "  and isnull(l.f_lwlawtypeid,0) <>5 ") & _
                    l_strWC_ln
                ' l_strWC holds no AND here, so it can follow " where " directly. When no dates
                ' are given, no WHERE clause is added at all.
                If Not l_strWC.Trim.Equals("") Then
                    sql &= " where " & l_strWC
                End If
                sql &= " order by  l.APPROVEDATE asc ,l.id "
            Else
                Me.Text = l_capform & " - در حال بارگذاري اطلاعات مصوبات داراي پلن لطفا منتظر بمانيد .... " : Application.DoEvents() : Application.DoEvents()
                sql &= " from lwlawplan pl  "
                sql &= " inner join lwsectionf ls on  pl.f_lwlawsecid=ls.id " & l_strWC_ln1
                sql &= " inner join lwlaw l on ls.f_lwlawid=l.id " & IIf(chkIsProtocol.Checked, "", "  and isnull(l.f_lwlawtypeid,0) <>5 ") & l_strWC_ln
                sql &= " where pl.recstate<>-1 " & l_PlanstateWC & l_strWC
                sql &= " order by  l.APPROVEDATE asc ,l.id "
            End If
            ' Runs the main query through getDT. Every later step adds columns to this table or
            ' reads from it.
            Dim l_dt As DataTable = getDT(sql, l_callerName & "getPlanApprovedAll")

            ' Me.Tag keeps the main query for the export log. dgv1.Tag is cleared here and later
            ' set to the notes query text when notes are loaded.
            Me.Tag = sql
            dgv1.Tag = ""
            ' Optional result columns are added before the merge loop because the loop writes into
            ' them. The matching grid columns are shown or hidden to match.
            If chkIsShowPlanCaps.Checked Then
                l_dt.Columns.Add("PlansCap", GetType(String))
                colPlansCap.Visible = True
            Else
                colPlansCap.Visible = False
            End If
            If chkIsNasekh.Checked OrElse chkIsNote.Checked Then
                l_dt.Columns.Add("LawNote", GetType(String))
                colLawNote.Visible = True
            Else
                colLawNote.Visible = False
            End If

            If chkIsProtocol.Checked Then
                l_dt.Columns.Add("isProtocol", GetType(Boolean))
                colisProtocol.Visible = True
            Else
                colisProtocol.Visible = False
            End If
            colfullpath.Visible = chkIsSecFullPath.Checked
            colsectiontext.Visible = chkIsShoSectionText.Checked

            Dim l_dt4Path As DataTable = Nothing
            ' Loads one row per section with its full path. Ordering by textorder and then stateno
            ' makes the paths joined later appear in document order within each law.
            If chkIsSecFullPath.Checked Then
                l_dt.Columns.Add("p", GetType(String))
                Application.DoEvents() : Application.DoEvents()
                sql = " select distinct l.id  ,l.APPROVEDATE d,ls.textorder o ,ls.stateno s  ,isnull(ls.fullpath,'')  p "
                If cmbPlan.SelectedValue = 0 Then
                    sql &= " from lwsectionf ls   "
                    sql &= " inner join lwlaw l on ls.f_lwlawid=l.id " & _
                        l_strWC_ln1 & _
                        IIf(chkIsProtocol.Checked, "", "  and isnull(l.f_lwlawtypeid,0) <>5 ") & _
                        l_strWC_ln
                    If Not l_strWC.Trim.Equals("") Then
                        sql &= " where  " & l_strWC
                    End If
                Else
                    sql &= " from lwlawplan pl  "
                    sql &= " inner join lwsectionf ls on  pl.f_lwlawsecid=ls.id " & l_strWC_ln1
                    sql &= " inner join lwlaw l on ls.f_lwlawid=l.id " & IIf(chkIsProtocol.Checked, "", "  and isnull(l.f_lwlawtypeid,0) <>5 ") & l_strWC_ln
                    sql &= " where pl.recstate<>-1 " & l_PlanstateWC & l_strWC
                End If
                sql &= " order by  l.APPROVEDATE asc,l.id,ls.textorder,ls.stateno "
                l_dt4Path = getDT(sql, l_callerName & "getPlanSectTextAll4Path")
            End If

            Dim l_dtn As DataTable = Nothing
            ' Notes are loaded once for all laws and split per law in the merge loop.
            If chkIsNasekh.Checked OrElse chkIsNote.Checked Then
                Me.Text = l_capform & " - در حال بارگذاري اطلاعات نسخ لطفا منتظر بمانيد .... " : Application.DoEvents() : Application.DoEvents()
                ' With chkIsNote also checked, the type and status joins are left joins, so notes
                ' without a type or status are kept. Otherwise inner joins keep only notes that
                ' have both.
                If chkIsNasekh.Checked Then
                    ' dgv1.Tag receives the notes query for the export log. Unlike the query that
                    ' runs next, this text has no join on the approval-date range.
                    dgv1.Tag = "select n.f_lwlawid,isnull(n.f_lwsecid,0) f_lwsecid, n.notetext n,isnull(tng.caption,'') tc,isnull(st.id,0) stId,isnull(st.caption,'') stCap " & _
                        ",isnull(le.caption,'') c, isnull(le.approverdesc,'') a,isnull(le.approvedate,isnull(le.APPROVEDATELast,'')) ad , n.username u " & _
                        ",isnull(lse.FULLPATH,'') spe, isnull(lse.SECTIONTEXT,'') ste " & _
                        " from lwlawnote n    " & _
                        IIf(chkIsNote.Checked, " left ", " inner ") & "  join lwlawtanghih tng on tng.id=n.f_lwlawtanghihid   " & _
                        IIf(chkIsNote.Checked, " left ", " inner ") & "  join lwlawstatus st on st.id=n.f_lwlawstatusid left join lwlaw le on le.id=n.f_lwlawid_eff   left join lwsectionf lse on lse.id=n.f_lwsecid_eff " & l_strWC_Note & " order by n.f_lwlawid,le.APPROVEDATELast"

                    ' When a date range is set, the notes are restricted through an inner join to
                    ' lwlaw aliased l, which matches the "l." prefix inside l_DACWC.
                    l_dtn = getDT("select n.f_lwlawid,isnull(n.f_lwsecid,0) f_lwsecid, n.notetext n,isnull(tng.caption,'') tc,isnull(st.id,0) stId,isnull(st.caption,'') stCap " & _
                        ",isnull(le.caption,'') c, isnull(le.approverdesc,'') a,isnull(le.approvedate,isnull(le.APPROVEDATELast,'')) ad , n.username u " & _
                        ",isnull(lse.FULLPATH,'') spe, isnull(lse.SECTIONTEXT,'') ste " & _
                        " from lwlawnote n  " & _
                        IIf(l_DACWC.Trim.Equals(""), "", "  inner join lwlaw l on l.id=n.f_lwlawid  and " & l_DACWC) & _
                        IIf(chkIsNote.Checked, " left ", " inner ") & " join lwlawtanghih tng on tng.id=n.f_lwlawtanghihid   " & _
                        IIf(chkIsNote.Checked, " left ", " inner ") & "  join lwlawstatus st on st.id=n.f_lwlawstatusid left join lwlaw le on le.id=n.f_lwlawid_eff   left join lwsectionf lse on lse.id=n.f_lwsecid_eff " & _
                        l_strWC_Note & " order by n.f_lwlawid,le.APPROVEDATELast", l_callerName & "getLawEffectives")


                Else
                    ' Note-only mode keeps only notes without a note type. The condition joins the
                    ' existing WHERE clause with AND, or starts a new WHERE clause when there is
                    ' none.
                    If l_strWC_Note.Trim.Equals("") Then
                        l_strWC_Note = " WHERE n.f_lwlawtanghihid is null "
                    Else
                        l_strWC_Note &= " AND n.f_lwlawtanghihid is null "
                    End If

                    dgv1.Tag = "select n.f_lwlawid,isnull(n.f_lwsecid,0) f_lwsecid, n.notetext n,'' tc,0 stId,'' stCap  , n.username u " & _
                        " from lwlawnote n   " & l_strWC_Note & " order by n.f_lwlawid"
                    l_dtn = getDT("select n.f_lwlawid,isnull(n.f_lwsecid,0) f_lwsecid, n.notetext n,'' tc,0 stId,'' stCap  , n.username u " & _
                        " from lwlawnote n   " & _
                        IIf(l_DACWC.Trim.Equals(""), "", "  inner join lwlaw l on l.id=n.f_lwlawid  and " & l_DACWC) & l_strWC_Note & " order by n.f_lwlawid", l_callerName & "getLawEffectives")
                End If
            End If
            Me.Text = l_capform & " - در حال بارگذاري اطلاعات مواد و تبصره داراي پلن لطفا منتظر بمانيد .... " : Application.DoEvents() : Application.DoEvents()
            Dim l_dtPlancaps As DataTable = Nothing
            ' Plan captions are keyed by law id (ls2.f_lwlawid aliased as id). Ordering by
            ' planlevel and then ordno sets the order in which a law's captions are listed.
            If chkIsShowPlanCaps.Checked Then l_dtPlancaps = getDT("select distinct ls2.f_lwlawid id,p.caption,p.planlevel,p.ordno from lwlawplan lp inner join lwplan p on p.id=lp.f_lwplanid inner join lwsectionf ls2 on ls2.id=lp.f_lwlawsecid " & l_strWC1 & " order by p.planlevel,p.ordno", l_callerName & "getDTPlanCap")

            Me.Text = l_capform & " - در حال پردازش اطلاعات لطفا منتظر بمانيد .... " : Application.DoEvents()
            Application.DoEvents()

            ' str is reused for each row's plan captions and then its notes, so it is cleared
            ' before each use.
            Dim str As New Text.StringBuilder
            Dim str1 As New Text.StringBuilder
            l_readCount = 0
            l_rowcount = l_dt.Rows.Count

            ' Merge loop: each side table is filtered to the current law id through its
            ' DefaultView, and the matches are concatenated into this row.
            For Each drRow As DataRow In l_dt.Rows
                l_readCount += 1

                ' Law type 5 sets the protocol flag. The isProtocol column exists only when
                ' chkIsProtocol is checked, which is why each assignment is guarded.
                If drRow("lt") = 5 Then
                    If chkIsProtocol.Checked Then drRow("isProtocol") = True
                Else
                    If chkIsProtocol.Checked Then drRow("isProtocol") = False
                End If

                ' Stores d as trimmed text, so later code treats the date as a string.
                drRow("d") = drRow("d").ToString.Trim
                If chkIsSecFullPath.Checked Then
                    ' Filters the path table on "id=" plus the law id. Two section paths A and B
                    ' become "A ، B".
                    l_dt4Path.DefaultView.RowFilter = "id=" & drRow("id").ToString.Trim
                    Dim l_strPath As String = ""
                    For Each rowv As DataRowView In l_dt4Path.DefaultView
                        l_strPath = l_strPath & IIf(l_strPath.Trim.Equals(""), "", " ، ") & sd(rowv("p"))
                    Next
                    drRow("p") = l_strPath
                End If

                If l_dtPlancaps IsNot Nothing Then
                    l_dtPlancaps.DefaultView.RowFilter = "id=" & drRow("id").ToString.Trim
                    str.Clear()
                    For Each rowv As DataRowView In l_dtPlancaps.DefaultView
                        str.Append(rowv("caption").ToString.Trim & ControlChars.NewLine)
                    Next
                    drRow("PlansCap") = str.ToString
                End If


                ' One law can have many notes. Each note's text is built separately in l_str
                ' before it is added to the row's text.
                If l_dtn IsNot Nothing Then
                    l_dtn.DefaultView.RowFilter = "f_lwlawid =" & drRow("id").ToString.Trim
                    str.Clear()
                    For Each rowv As DataRowView In l_dtn.DefaultView
                        ' The DefaultView filter should only return rows of this law. A mismatch
                        ' only makes a beep sound and is otherwise ignored.
                        If Not rowv("f_lwlawid").ToString.Trim.Equals(drRow("id").ToString.Trim) Then Beep()
                        Dim l_str As New Text.StringBuilder("")
                        ' Note text is the type caption, with the author's username in parentheses
                        ' when chkIsShowUsername is checked. Then come the note body and, in naskh
                        ' mode, the effective law's caption, approver, date, section path and
                        ' section text.
                        l_str.Append(sd(rowv("tc")).ToString.Trim & IIf(chkIsShowUsername.Checked, "(" & sd(rowv("u")).ToString.Trim & ")", ""))
                        If Not sd(rowv("n")).ToString.Trim.Equals("") Then l_str.Append(" يادداشت تنقيحي: " & IIf(chkIsShowUsername.Checked, "(" & sd(rowv("u")).ToString.Trim & ")", "") & sd(rowv("n")).ToString.Trim & ControlChars.NewLine)
                        If chkIsNasekh.Checked AndAlso Not sd(rowv("c")).ToString.Trim.Equals("") Then l_str.Append(" مصوبه موخر: " & sd(rowv("c")).ToString.Trim & "  مصوب: " & sd(rowv("a")).ToString.Trim & " تاريخ: " & sd(rowv("ad")).ToString.Trim & ControlChars.NewLine & sd(rowv("spe")).ToString.Trim & " " & sd(rowv("ste")).ToString.Trim & ControlChars.NewLine)
                        If l_str.Length > 0 Then
                            ' The check is a substring match on the text gathered so far. For
                            ' example, two notes by the same user with the same type and no body
                            ' give the same text, so only the first is kept and the second beeps.
                            ' A note whose text is contained in an earlier one is also dropped.
                            If Not str.ToString.Contains(l_str.ToString.Trim) Then
                                str.Append(l_str.ToString.Trim)
                                str.Append(ControlChars.NewLine & "-------------------------------------" & ControlChars.NewLine)
                            Else
                                Beep()
                            End If
                        End If

                    Next
                    drRow("LawNote") = str.ToString
                    ' After joining, the note text goes through getPersianAlphabetic, and <br/>
                    ' and <br> tags become CRLF line breaks so they show as breaks in the grid
                    ' cell.
                    drRow("LawNote") = MReplace(MReplace(getPersianAlphabetic(sd(drRow("LawNote"))), "<br/>", ControlChars.CrLf), "<br>", ControlChars.CrLf)
                End If
                ' Runs only when the main result has an st column.
                If chkIsShoSectionText.Checked AndAlso l_dt.Columns.Contains("st") Then
                    drRow("st") = MReplace(MReplace(getPersianAlphabetic(sd(drRow("st"))), "<br/>", ControlChars.CrLf), "<br>", ControlChars.CrLf)
                End If
                drRow.EndEdit()
                ' A caption update and DoEvents on every row show progress but also let other UI
                ' events run during the loop.
                Me.Text = l_capform & " - در حال پردازش اطلاعات لطفا منتظر بمانيد .... " & l_readCount.ToString.Trim & " از تعداد کل " & l_rowcount.ToString.Trim
                Application.DoEvents()
            Next

            ' Binding happens only after every row is merged. An exception in the loop skips it,
            ' so the grid then keeps the emptied previous table.
            setGridDT(l_dt)

            ' The lower panel is shown only when section text was requested.
            splContent.Panel2Collapsed = Not chkIsShoSectionText.Checked

        Catch ex As Exception
            ' Any failure is shown in a message box. The Finally block restores only the MDI
            ' parent's cursor.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "")
        Finally
            DefCursor(g_mdiForm)
        End Try


        ' Overwrites the caption that setGridDT set. The processed count is shown only when it
        ' differs from the row count. For example, 120 rows with a failure on the 45th row gives a
        ' caption with 120 and 45.
        Me.Text = v_capForm & " (  تعداد نمایش داده شده : " & l_rowcount.ToString.Trim & IIf(l_rowcount <> l_readCount, " و تعداد پردازش شده: " & l_readCount.ToString.Trim, "") & " ) "
    End Sub

    ''' <summary>
    ''' Binds a table to dgv1 with a fixed column order. It is called by search() and by txtFilter,
    ''' which passes the same table again after changing its RowFilter.
    ''' </summary>
    Private Sub setGridDT(ByRef a_dt As DataTable)
        Dim dtS As DataTable = a_dt
        With dtS.DefaultView
            ' The view allows editing of existing rows but no adding or deleting through the grid.
            .AllowNew = False : .AllowEdit = True : .AllowDelete = False
        End With

        ' With AutoGenerateColumns off, only the designer's columns appear, and each reads the
        ' field named in its DataPropertyName.
        dgv1.AutoGenerateColumns = False
        colCaption.DisplayIndex = 0
        colisProtocol.DisplayIndex = 1
        colfullpath.DisplayIndex = 2
        colsectiontext.DisplayIndex = 3
        colPlansCap.DisplayIndex = 4
        colAPPROVEDATELast.DisplayIndex = 5
        colId.DisplayIndex = 6
        colLawNo.DisplayIndex = 7
        colsecId.DisplayIndex = 8

        dgv1.DataSource = dtS

        ' The display order is set again after the DataSource assignment, so any reordering done
        ' during binding is overridden.
        dgv1.AutoGenerateColumns = False
        colCaption.DisplayIndex = 0
        colisProtocol.DisplayIndex = 1
        colfullpath.DisplayIndex = 2
        colsectiontext.DisplayIndex = 3
        colPlansCap.DisplayIndex = 4
        colAPPROVEDATELast.DisplayIndex = 5
        colId.DisplayIndex = 6
        colLawNo.DisplayIndex = 7
        colsecId.DisplayIndex = 8

        ' DefaultView.Count counts only the rows that pass the current RowFilter, so after
        ' filtering the caption shows the visible count.
        Me.Text = v_capForm & " (  تعداد نمایش داده شده : " & dtS.DefaultView.Count.ToString.Trim & " ) "


        ' Lets the grid and caption repaint before control returns.
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' A plan-only search. It requires a valid plan selection and always matches plans by
    ''' hierarchy, without treating the values 0 or -1 specially. It marks type-5 laws by appending
    ''' text to the caption instead of a flag column. It keys plan captions by section id and
    ''' appends notes without duplicate checks.
    ''' </summary>
    Private Sub searchOLD()
        Dim l_callerName As String = Me.Name & ".search."
        Dim l_capform As String = v_capForm
        Dim l_readCount As Integer = 0
        Dim l_rowcount As Integer = 0
        Try
            If dgv1.DataSource IsNot Nothing Then
                Try
                    CType(dgv1.DataSource, DataTable).Rows.Clear()
                Catch ex As Exception
                End Try
            End If

            Dim l_strWC As String = ""
            Dim l_strWC1 As String = ""
            Dim l_strWC_Note As String = ""

            Dim l_strUser As String = lstUser.getSelected("usrcap", True, ",")
            Dim l_strUserOP As String = lstUserRelation.getSelected("", False, ",")

            Dim l_strWC_ln1 As String = lstTanghih.getSelected("", False, ",")
            If Not l_strWC_ln1.Trim.Equals("") Then
                ' Here the note-type filter looks only at section-level notes. It has no
                ' alternative for law-level notes.
                l_strWC_ln1 = " AND pl.f_lwlawsecid in (select f_lwsecid from lwlawnote where f_lwlawtanghihid in (" & l_strWC_ln1 & ") ) "
            End If

            Dim l_DateF As String = txtDateF.Text.Trim.Replace("'", "''")
            Dim l_DateTo As String = txtDateTo.Text.Trim.Replace("'", "''")
            Dim l_DateFCode As String = txtDateFCode.Text.Trim.Replace("'", "''")
            Dim l_DateTCode As String = txtDateTCode.Text.Trim.Replace("'", "''")
            Dim l_DACWC As String = ""
            Dim l_DACWCPlan As String = ""

            l_DACWC = IIf(l_DateF.Equals(""), "", " l.APPROVEDATELast>='" & l_DateF & "'") & IIf(l_DateTo.Equals(""), "", IIf(l_DateF.Equals(""), " l.APPROVEDATELast<='" & l_DateTo & "'", " and l.APPROVEDATELast<='" & l_DateTo & "'"))
            ' Both date fragments are built every time, not only for the plan branches.
            l_DACWCPlan = IIf(l_DateFCode.Equals(""), "", " pl.regdate>='" & l_DateFCode & "'") & IIf(l_DateTCode.Equals(""), "", IIf(l_DateFCode.Equals(""), " pl.regdate<='" & l_DateTCode & "'", " and pl.regdate<='" & l_DateTCode & "'"))

            ' Validation and building of the WHERE fragments share one condition. An invalid
            ' selection goes to the else branch, shows a message and exits.
            If cmbPlan.SelectedItem IsNot Nothing AndAlso cmbPlan.SelectedValue IsNot Nothing AndAlso Not IsDBNull(cmbPlan.SelectedItem) Then
                l_strWC = _
                    IIf(l_strUser.Trim.Equals(""), "", " AND pl.username in (" & l_strUser & ")") & _
                    " AND pl.F_lwplanID in (select id from lwplan where hierarchy like '%," & cmbPlan.SelectedValue.ToString.Trim & ",%') " & _
                    IIf(l_DACWC.Trim.Equals(""), "", " AND " & l_DACWC) & _
                    IIf(l_DACWCPlan.Trim.Equals(""), "", " AND " & l_DACWCPlan)

                If Not IsDBNull(cmbPlan.SelectedItem("F_ParentID")) AndAlso _
                    Not sd(cmbPlan.SelectedItem("F_ParentID")).ToString.Trim.Equals("null") AndAlso _
                    Not sd(cmbPlan.SelectedItem("F_ParentID")).ToString.Trim.Equals("") AndAlso _
                     Not sd(cmbPlan.SelectedItem("F_ParentID")).ToString.Trim.Equals("0") Then
                    l_strWC1 = " where  lp.f_lwlawsecid in (select f_lwlawsecid from lwlawplan where f_lwplanid =" & cmbPlan.SelectedValue.ToString.Trim & ") and  " & _
                        "( p.hierarchy like '%," & cmbPlan.SelectedItem("F_ParentID").ToString.Trim & ",%') " & _
                    IIf(l_strUser.Trim.Equals(""), "", " AND lp.username in (" & l_strUser & ")  ")
                Else
                    l_strWC1 = " where  lp.f_lwlawsecid in (select f_lwlawsecid from lwlawplan where f_lwplanid =" & cmbPlan.SelectedValue.ToString.Trim & ") and  " & _
                        "( p.hierarchy like '%," & cmbPlan.SelectedValue.ToString.Trim & ",%') " & _
                     IIf(l_strUser.Trim.Equals(""), "", " AND lp.username in (" & l_strUser & ")  ")
                End If
                l_strWC_Note = " where   " & IIf(l_strUserOP.Trim.Equals(""), "   n.f_aipuserid in (select id from NORVEVIAUser)  ", " n.f_aipuserid in (" & l_strUserOP & ")  ") & "  AND   " & _
                    "n.f_lwsecid in (select distinct f_lwlawsecid from lwlawplan where f_lwplanid in  (select id from lwplan where hierarchy like '%," & cmbPlan.SelectedValue.ToString.Trim & ",%') ) " 'عضویت در کاربران گیرنده نظر و باید نظر برای سطح دسترسی کاربر باشد

            Else
                MsgBox("لطفا کد/پلان را بصورت درست و صحيح انتخاب فرمائيد", MsgBoxStyle.Critical, "انتخاب نادرست پلان")
                Exit Sub
            End If
            Dim l_PlanstateWC As String = ""
            ' Same rule as in search(): the plan-state filter applies only when exactly one box is
            ' checked.
            If chkIsPrinplan.Checked <> chkIsSecplan.Checked Then
                If chkIsPrinplan.Checked Then
                    l_PlanstateWC = " AND pl.planstate=1 "
                Else
                    l_PlanstateWC = " AND pl.planstate=2 "
                End If
            End If
            Me.Text = l_capform & " - در حال بارگذاري اطلاعات مصوبات داراي پلن لطفا منتظر بمانيد .... " : Application.DoEvents() : Application.DoEvents()
            ' In this version d is the last approval date, not APPROVEDATE.
            Dim sql As String = " select distinct l.id,l.lawno n,l.caption c,l.APPROVEDATELast d,  l.approverdesc ap , isnull(l.f_lwlawtypeid,0) lt "
            sql &= " from lwlawplan pl  "
            sql &= " inner join lwsectionf ls on  pl.f_lwlawsecid=ls.id " & l_strWC_ln1
            sql &= " inner join lwlaw l on ls.f_lwlawid=l.id "
            sql &= " where pl.recstate<>-1 " & l_PlanstateWC & l_strWC
            sql &= " order by  l.APPROVEDATELast asc "
            Dim l_dt As DataTable = getDT(sql, l_callerName & "getPlanApprovedAll")
            If chkIsShowPlanCaps.Checked Then
                l_dt.Columns.Add("PlansCap", GetType(String))
                colPlansCap.Visible = True
            Else
                colPlansCap.Visible = False
            End If
            If chkIsNasekh.Checked OrElse chkIsNote.Checked Then
                l_dt.Columns.Add("LawNote", GetType(String))
                colLawNote.Visible = True
            Else
                colLawNote.Visible = False
            End If
            colfullpath.Visible = chkIsSecFullPath.Checked
            colsectiontext.Visible = chkIsShoSectionText.Checked

            Dim l_dtn As DataTable = Nothing
            If chkIsNasekh.Checked OrElse chkIsNote.Checked Then
                Me.Text = l_capform & " - در حال بارگذاري اطلاعات نسخ لطفا منتظر بمانيد .... " : Application.DoEvents() : Application.DoEvents()

                If chkIsNasekh.Checked Then
                    ' Both joins are always left joins here, whatever chkIsNote says.
                    l_dtn = getDT("select n.f_lwlawid,n.f_lwsecid, n.notetext n,isnull(tng.caption,'') tc,isnull(st.id,0) stId,isnull(st.caption,'') stCap " & _
                        ",isnull(le.caption,'') c, isnull(le.approverdesc,'') a,isnull(le.approvedate,isnull(le.APPROVEDATELast,'')) ad , n.username u " & _
                        ",isnull(lse.FULLPATH,'') spe, isnull(lse.SECTIONTEXT,'') ste " & _
                        " from lwlawnote n  " & _
                        "left join lwlawtanghih tng on tng.id=n.f_lwlawtanghihid " & _
                        "left join lwlawstatus st on st.id=n.f_lwlawstatusid left join lwlaw le on le.id=n.f_lwlawid_eff   left join lwsectionf lse on lse.id=n.f_lwsecid_eff " & l_strWC_Note & " order by n.f_lwlawid,le.APPROVEDATELast", l_callerName & "getLawEffectives")


                Else
                    l_dtn = getDT("select n.f_lwlawid,n.f_lwsecid, n.notetext n,isnull(tng.caption,'') tc,isnull(st.id,0) stId,isnull(st.caption,'') stCap  , n.username u " & _
                        " from lwlawnote n  " & _
                        "left join lwlawtanghih tng on tng.id=n.f_lwlawtanghihid left join lwlawstatus st on st.id=n.f_lwlawstatusid " & l_strWC_Note & " order by n.f_lwlawid", l_callerName & "getLawEffectives")
                End If
            End If
            Me.Text = l_capform & " - در حال بارگذاري اطلاعات مواد و تبصره داراي پلن لطفا منتظر بمانيد .... " : Application.DoEvents() : Application.DoEvents()
            Dim l_dtPlancaps As DataTable = Nothing
            ' Captions are keyed by lp.f_lwlawsecid, that is by section, unlike search(), which
            ' keys them by law.
            If chkIsShowPlanCaps.Checked Then l_dtPlancaps = getDT("select distinct lp.f_lwlawsecid id,p.caption,p.planlevel,p.ordno from lwlawplan lp inner join lwplan p on p.id=lp.f_lwplanid " & l_strWC1 & " order by p.planlevel,p.ordno", l_callerName & "getDTPlanCap")

            Me.Text = l_capform & " - در حال پردازش اطلاعات لطفا منتظر بمانيد .... " : Application.DoEvents()
            Application.DoEvents()

            Dim str As New Text.StringBuilder
            Dim str1 As New Text.StringBuilder
            l_readCount = 0
            l_rowcount = l_dt.Rows.Count

            For Each drRow As DataRow In l_dt.Rows
                l_readCount += 1

                ' Type 5 is shown by adding a fixed suffix and a line break to the caption itself.
                If drRow("lt") = 5 Then
                    drRow("c") = drRow("c") & " (موافقتنامه) " & ControlChars.CrLf
                End If


                drRow("c") = drRow("c")

                If l_dtPlancaps IsNot Nothing Then
                    l_dtPlancaps.DefaultView.RowFilter = "id=" & drRow("secId").ToString.Trim
                    str.Clear()
                    For Each rowv As DataRowView In l_dtPlancaps.DefaultView
                        str.Append(rowv("caption").ToString.Trim & ControlChars.NewLine)
                    Next
                    drRow("PlansCap") = str.ToString
                End If


                If l_dtn IsNot Nothing Then
                    l_dtn.DefaultView.RowFilter = "f_lwlawid =" & drRow("id").ToString.Trim
                    str.Clear()
                    ' Every note is appended followed by a separator line, with no duplicate
                    ' check.
                    For Each rowv As DataRowView In l_dtn.DefaultView
                        If Not rowv("f_lwlawid").ToString.Trim.Equals(drRow("id").ToString.Trim) Then Beep()
                        str.Append(sd(rowv("tc")).ToString.Trim & "(" & sd(rowv("u")).ToString.Trim & ")")
                        If Not sd(rowv("n")).ToString.Trim.Equals("") Then str.Append(" يادداشت تنقيحي: (" & sd(rowv("u")).ToString.Trim & ")" & sd(rowv("n")).ToString.Trim & ControlChars.NewLine)
                        If chkIsNasekh.Checked AndAlso Not sd(rowv("c")).ToString.Trim.Equals("") Then str.Append(" مصوبه موخر: " & sd(rowv("c")).ToString.Trim & " " & sd(rowv("spe")).ToString.Trim & " " & sd(rowv("ste")).ToString.Trim & " مصوب: " & sd(rowv("a")).ToString.Trim & " تاريخ: " & sd(rowv("ad")).ToString.Trim & ControlChars.NewLine)
                        str.Append("-------------------------------" & ControlChars.NewLine)
                    Next
                    drRow("LawNote") = str.ToString
                    drRow("LawNote") = MReplace(MReplace(getPersianAlphabetic(sd(drRow("LawNote"))), "<br/>", ControlChars.CrLf), "<br>", ControlChars.CrLf)
                End If
                If chkIsShoSectionText.Checked Then
                    drRow("st") = MReplace(MReplace(getPersianAlphabetic(sd(drRow("st"))), "<br/>", ControlChars.CrLf), "<br>", ControlChars.CrLf)
                End If
                drRow.EndEdit()
                Me.Text = l_capform & " - در حال پردازش اطلاعات لطفا منتظر بمانيد .... " & l_readCount.ToString.Trim & " از تعداد کل " & l_rowcount.ToString.Trim
                Application.DoEvents()
            Next

            With l_dt.DefaultView
                .AllowNew = False : .AllowEdit = True : .AllowDelete = False
            End With

            ' This order includes colApprover and leaves out colisProtocol, unlike setGridDT.
            dgv1.AutoGenerateColumns = False
            colCaption.DisplayIndex = 0
            colfullpath.DisplayIndex = 1
            colsectiontext.DisplayIndex = 2
            colPlansCap.DisplayIndex = 3
            colAPPROVEDATELast.DisplayIndex = 4
            colApprover.DisplayIndex = 5
            colId.DisplayIndex = 6
            colLawNo.DisplayIndex = 7
            colsecId.DisplayIndex = 8

            dgv1.DataSource = l_dt

            dgv1.AutoGenerateColumns = False
            colCaption.DisplayIndex = 0
            colfullpath.DisplayIndex = 1
            colsectiontext.DisplayIndex = 2
            colPlansCap.DisplayIndex = 3
            colAPPROVEDATELast.DisplayIndex = 4
            colApprover.DisplayIndex = 5
            colId.DisplayIndex = 6
            colLawNo.DisplayIndex = 7
            colsecId.DisplayIndex = 8

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "")
        End Try


        Me.Text = v_capForm & " (  تعداد نمایش داده شده : " & l_rowcount.ToString.Trim & IIf(l_rowcount <> l_readCount, " و تعداد پردازش شده: " & l_readCount.ToString.Trim, "") & " ) "
    End Sub

    ''' <summary>
    ''' Exports the rows currently visible in the grid as a table that Word can open, with a log
    ''' entry before and after.
    ''' </summary>
    Private Sub btnExport2XML_Click(sender As System.Object, e As System.EventArgs) Handles btnExport2XML.Click
        If dgv1.DataSource Is Nothing Then Exit Sub
        WaitCursor(Me)
        ' Logs the plan id and the main query kept in Me.Tag before the file dialog opens.
        insertLog_otherOP("toWord.Bef." & Me.Name & ".pln.Id." & sd(cmbPlan.SelectedValue).ToString.Trim & ".q." & Me.Tag)

        ' ToTable copies the DefaultView, so the export holds only rows that pass the current
        ' filter. Removing columns from the copy leaves the bound table untouched.
        Dim l_dtToXL As DataTable = dgv1.DataSource.DefaultView.ToTable
        ' id, n, lt and ap come from every main query, so they are removed without a check.
        ' PlansCap and isProtocol exist only when their options were on.
        l_dtToXL.Columns.Remove("id")
        l_dtToXL.Columns.Remove("n")
        l_dtToXL.Columns.Remove("lt")
        If l_dtToXL.Columns.Contains("PlansCap") Then l_dtToXL.Columns.Remove("PlansCap")
        If l_dtToXL.Columns.Contains("isProtocol") Then l_dtToXL.Columns.Remove("isProtocol")
        l_dtToXL.Columns.Remove("ap")
        l_dtToXL.Columns.Add("r", GetType(String))
        Dim l_counter As Integer = 0
        For Each rowv As DataRowView In l_dtToXL.DefaultView
            l_counter += 1
            ' Row numbers follow view order, so the third row gets ". 3".
            rowv("r") = ". " & l_counter.ToString.Trim
            If l_dtToXL.Columns.Contains("p") Then
                ' The title cell becomes the section paths (when present), the caption, a fixed
                ' label and the approval date passed through getDateReversed. d and p are removed
                ' only after this merge.
                rowv("c") = sd(rowv("p")).ToString.Trim & "  " & rowv("c") & " مصوب " & getDateReversed(rowv("d")) & ControlChars.CrLf
            Else
                rowv("c") = rowv("c") & " مصوب " & getDateReversed(rowv("d")) & ControlChars.CrLf
            End If
            rowv.Row.EndEdit()
        Next

        l_dtToXL.Columns.Remove("d")
        If l_dtToXL.Columns.Contains("p") Then l_dtToXL.Columns.Remove("p")

        Dim filename As String = ""
        Try
            Dim saveFile As New SaveFileDialog
            saveFile.CheckPathExists = True
            saveFile.Filter = "Word files (*.doc)|*.doc"
            DefCursor(Me)
            Dim l_res As DialogResult = saveFile.ShowDialog
            ' Both Yes and OK count as confirmation. Any other result skips the export.
            If l_res = Windows.Forms.DialogResult.Yes OrElse l_res = Windows.Forms.DialogResult.OK Then

                filename = saveFile.FileName
                WaitCursor(g_mdiForm)
                WaitCursor(Me)
                ' The third argument maps column names to header texts. Headers for plan captions
                ' and section text are added only when those options are checked.
                NORVEVIATanghihCommon.DatatableToHTML(l_dtToXL, filename, "r=رديف,c=عنوان,p=ماده مرتبط" & IIf(chkIsShowPlanCaps.Checked, ",PlansCap=کد مرتبط", "") & IIf(chkIsShoSectionText.Checked, ",st=متن ماده مرتبط", "") & "," & "LawNote=مستندات و دلايل", True, "", "")
                DefCursor(Me)

                ' The second log entry uses dgv1.Tag, which holds the notes query or an empty
                ' string, not the main query.
                insertLog_otherOP("toWord.Aft." & Me.Name & ".pln.Id." & sd(cmbPlan.SelectedValue).ToString.Trim & ".q." & dgv1.Tag)
                MsgBox("فايل با موفقت ايجاد شد" & ControlChars.NewLine & "فايل ايجاد شده قابل نمايش در نرم افزار ورد ميباشد", MsgBoxStyle.Information, filename & " created ")
            End If
            saveFile.Dispose()
            DefCursor(Me)
        Catch ex As Exception
            DefCursor(Me)
            ' The caption of the error box contains the chosen file name, which is empty when the
            ' failure happens before one was picked.
            MsgBox(ex.Message, MsgBoxStyle.Critical, filename & " created faild")
        End Try
        DefCursor(Me)
    End Sub
    ''' <summary>
    ''' Prepares the form: applies access rights, fills the plan combo with two added rows and fills
    ''' the user, note-type and status lists.
    ''' </summary>
    Private Sub frmApprovedStatusMNG_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Dim l_callerName As String = Me.Name & ".loadFrm"


        Try
            ' A failure while applying access rights is reported, but loading continues.
            g_UserCurr.setTrustyFormCTLs(Me, Me.Name)
            g_UserCurr.setTrustyFormMenues(Me, Me.Name)
        Catch ex As Exception
            MsgBox("خطا در دسترسي ها!!!" & ControlChars.NewLine & "جهت جلوگيري از مشکلات حتما به مدير سامانه اطلاع دهيد" & ControlChars.NewLine & ex.Message, MsgBoxStyle.Critical, "")
        End Try


        Dim l_strWC1 As String = NORVEVIAUserCurr.getPlanWC()
        If Not l_strWC1.Trim.Equals("") Then l_strWC1 = " AND id in " & l_strWC1

        ' Both plan registration-date boxes start at getDate(), so by default only plan links
        ' registered on that date match.
        txtDateFCode.Text = getDate() : txtDateTCode.Text = getDate()

        ' A copy is used so the added rows do not change the table that getPlanDTSec returned.
        Dim l_dtPlan As DataTable = NORVEVIATanghihCommon.getPlanDTSec(l_callerName & ".getPlanDT4Cmb").Copy
        Dim l_row As DataRow = l_dtPlan.NewRow
        ' Value 0 ("none") makes search() ignore plans, and value -1 ("all") uses every plan in
        ' g_UserCurr.dtPlanId. Both rows get planlevel 2 so they pass the combo's filter.
        l_row("id") = 0 : l_row("caption") = " هيچکدام " : l_row("planlevel") = 2
        l_row.EndEdit()
        l_dtPlan.Rows.Add(l_row)

        l_row = l_dtPlan.NewRow
        l_row("id") = -1 : l_row("caption") = " همه " : l_row("planlevel") = 2
        l_row.EndEdit()
        l_dtPlan.Rows.Add(l_row)

        ' The combo lists only level-2 plans, sorted by caption, so the added rows sort in among
        ' the real ones.
        l_dtPlan.DefaultView.RowFilter = "planlevel=2"
        l_dtPlan.DefaultView.Sort = "caption"
        cmbPlan.DataSource = l_dtPlan
        cmbPlan.DisplayMember = "caption" : cmbPlan.ValueMember = "id"

        Try
            ' Selects the third entry of the sorted view. The exception that occurs when there are
            ' fewer entries is ignored.
            cmbPlan.SelectedIndex = 2
        Catch ex As Exception

        End Try

        ' Removes the first row whose id is -1 from a copy of the accessed-user list.
        ' AcceptChanges removes the deleted row for good, and Exit For stops before the shifted
        ' indexes matter.
        Dim l_dt As DataTable = g_UserCurr.dtUserListAccessed.Copy
        Dim l_rowcount As Integer = l_dt.Rows.Count - 1
        For l_cnt As Integer = 0 To l_rowcount
            If l_dt.Rows(l_cnt)("id") = -1 Then
                l_dt.Rows(l_cnt).Delete()
                l_dt.AcceptChanges()
                Exit For
            End If
        Next
        ' Both user lists are built from the same table, so they show the same names. search()
        ' reads names from lstUser and ids from lstUserRelation.
        lstUser.init(l_dt, "usrcap", "id", "", True)
        lstUserRelation.init(l_dt, "usrcap", "id", "", True)

        lstTanghih.init(NORVEVIATanghihCommon.getDTLawTanghih(Me.Name & ".init."), "caption", "id", "", True)
        ucStatusList.init(NORVEVIATanghihCommon.getDTCMStatus(Me.Name & ".init."), "c", "id", "", True)

        ' Saves the designer's caption, which every later caption message is built on.
        v_capForm = Me.Text

    End Sub

    ''' <summary>
    ''' The grid shows the table's DefaultView, so the current row index maps onto DefaultView and
    ''' stays correct under filtering.
    ''' </summary>
    Private Sub cntMnu_approvedCodification_Click(sender As System.Object, e As System.EventArgs) Handles cntMnuAppStatus_approvedCodification.Click
        If dgv1.CurrentCell Is Nothing Then Exit Sub
        Dim crRow As Integer = dgv1.CurrentCell.RowIndex
        Dim dtView As DataTable = dgv1.DataSource
        If crRow < 0 OrElse dtView Is Nothing Then Exit Sub
        showCodification(dtView.DefaultView.Item(crRow)("id"))

    End Sub
    ''' <summary>
    ''' Opens the codification form on one law. The form is shown before loadData and gotoLawWithID
    ''' run, and its plan combo is then set to this form's plan.
    ''' </summary>
    Private Sub showCodification(ByVal a_lwLawId As String)
        Try

            ' Val of a non-numeric id is 0, so an empty, non-numeric, zero or negative id shows
            ' the message instead of opening the form.
            If a_lwLawId.Trim.Equals("") OrElse Val(a_lwLawId) <= 0 Then
                MsgBox("مصوبه جهت نمایش در فرم کدیفیکاسیون درست انتخاب نشده است", MsgBoxStyle.Critical, "اشکال در انتخاب مصوبه")
            Else
                Dim frm As New frmNORVEVIAApprovedManagement
                frm.v_callerName = Me.Name & ".lwCodific."
                frm.MdiParent = g_mdiForm
                frm.Show()
                frm.loadData()
                frm.gotoLawWithID(a_lwLawId, True)
                frm.cmbPlan.SelectedValue = cmbPlan.SelectedValue
            End If
        Catch ex As Exception
            MsgBox("بروز خطا:" & ControlChars.NewLine & ex.Message, MsgBoxStyle.Critical, "خطا در نمایش مصوبه")
        End Try

    End Sub

    ''' <summary>
    ''' Opens the note editor for the current row's law as a new note, pre-filled with the row's
    ''' caption and, when present, its section text.
    ''' </summary>
    Private Sub cntMnu_noteEffecter_Click(sender As System.Object, e As System.EventArgs) Handles cntMnuAppStatus_noteEffecter.Click
        If dgv1.CurrentCell Is Nothing Then Exit Sub
        Dim l_rowIndex As Integer = dgv1.CurrentCell.RowIndex
        Dim l_dtView As DataTable = dgv1.DataSource
        If l_rowIndex < 0 OrElse l_dtView Is Nothing Then Exit Sub

        WaitCursor(MdiParent) : WaitCursor(Me)
        Try
            Dim l_lawId As String = sd(l_dtView.DefaultView(l_rowIndex)("id"))
            Dim l_callerName As String = Me.Name & ".btnNaskh.lawId." & l_lawId
            ' The law ids, plan id and caller name are set before Show, so the editor has them
            ' while it opens.
            Dim l_frmapptan As New frmApprovalTanghih : WaitCursor(l_frmapptan)
            l_frmapptan.v_isFirstSectionText = True
            l_frmapptan.v_lawId = l_lawId : l_frmapptan.v_lwplanId = sd(cmbPlan.SelectedValue).ToString.Trim
            l_frmapptan.v_lawIdOld = l_lawId : l_frmapptan.v_callerName = l_callerName & "."
            l_frmapptan.Show() : Application.DoEvents()
            l_frmapptan.MdiParent = g_mdiForm

            Dim l_dtLawStatus As DataTable = NORVEVIATanghihCommon.getDTLawStatus(l_callerName & ".")
            Dim l_dtLawtanghih As DataTable = NORVEVIATanghihCommon.getDTLawTanghih(l_callerName & ".")
            With l_frmapptan
                setCombo(.cmblwLawStatus, l_dtLawStatus, "caption", "id")
                setCombo(.cmblwLawTanghih, l_dtLawtanghih, "caption", "id")
                ' The combos are cleared after filling, and v_noteId -1 with the delete button
                ' hidden puts the editor in new-note mode.
                .cmblwLawTanghih.SelectedIndex = -1
                .cmblwLawStatus.SelectedValue = -1
                .txtLawNoEff.Text = ""
                .txtNote.Text = ""
                .cmblwLawTanghih.SelectedIndex = -1
                .cmblwLawStatus.SelectedIndex = -1
                .v_noteId = -1
                .v_userName = g_UserCurr.usrname
                .btnDel.Visible = False
                .btnDel.Enabled = False


                ' When the row has no section text, the preview shows only the caption and
                ' v_secCapText stays unset. Otherwise both are shown, separated by <br/>.
                If Not l_dtView.Columns.Contains("st") OrElse sd(l_dtView.DefaultView(l_rowIndex)("st")).ToString.Trim.Equals("") Then
                    DisplayHtml("<p dir=""rtl"">" & sd(l_dtView.DefaultView(l_rowIndex)("c")) & "</p>", .wb1, True)
                Else
                    DisplayHtml("<p dir=""rtl"">" & sd(l_dtView.DefaultView(l_rowIndex)("c")) & "<br/>" & sd(l_dtView.DefaultView(l_rowIndex)("st")) & "</p>", .wb1, True)
                    l_frmapptan.v_secCapText = sd(l_dtView.DefaultView(l_rowIndex)("c")) & "<br/>" & sd(l_dtView.DefaultView(l_rowIndex)("st"))
                End If

                DisplayHtml("<p dir=""rtl""></p>", .wbLawCap, True)


                DisplayHtml("<p dir=""rtl""></p>", .wbLawSec, True)


                ' The effective law and section ids are reset to 0 before fetchNoteList loads the
                ' law's existing notes.
                .v_lawId_Eff = 0 : .v_lawsecId_Eff = 0 : .v_copyFlag = 0
                .fetchNoteList()

            End With
            DefCursor(l_frmapptan)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "")
        End Try
        DefCursor(MdiParent) : DefCursor(Me)
    End Sub

#End Region

    ''' <summary>
    ''' Filters the bound table on every text change. A Clone (structure only, no rows) is bound
    ''' first, then the RowFilter is changed and the table is bound again through setGridDT.
    ''' </summary>
    Private Sub txtFilter_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtFilter.TextChanged
        Dim l_dt As DataTable = dgv1.DataSource
        If l_dt Is Nothing Then Exit Sub
        dgv1.DataSource = l_dt.Clone
        If txtFilter.Text.Trim.Equals("") Then
            l_dt.DefaultView.RowFilter = ""
            setGridDT(l_dt)
        Else
            ' Each search term is escaped for LIKE twice, once as typed and once after
            ' getPersianAlphabetic, so a row matches either form. For example, typing x with no
            ' extra columns gives " (c like '%x%' or c like '%x%')".
            Dim l_text As String = escapeRowFilterLike(txtFilter.Text)
            Dim l_textPersian As String = escapeRowFilterLike(getPersianAlphabetic(txtFilter.Text))
            Dim l_strFilter As String = " (c like '%" & l_text & "%'  or c like '%" & l_textPersian & "%')  "
            ' Section text, path and notes are searched only when those columns exist, since a
            ' RowFilter naming a missing column fails.
            If l_dt.Columns.Contains("st") Then l_strFilter &= " or (st like '%" & l_text & "%' OR st like '%" & l_textPersian & "%') "
            If l_dt.Columns.Contains("p") Then l_strFilter &= " or (p like '%" & l_text & "%' OR p like '%" & l_textPersian & "%') "
            If l_dt.Columns.Contains("LawNote") Then l_strFilter &= " or (LawNote like '%" & l_text & "%' or LawNote like '%" & l_textPersian & "%') "
            l_dt.DefaultView.RowFilter = l_strFilter
            setGridDT(l_dt)
        End If
    End Sub

    ''' <summary>
    ''' Opens the related-laws candidate form for the current row's law with the selected plan id.
    ''' </summary>
    Private Sub cntMnuAppStatus_approvedRelated_Click(sender As System.Object, e As System.EventArgs) Handles cntMnuAppStatus_approvedRelated.Click
        If dgv1.CurrentCell Is Nothing Then Exit Sub
        Dim crRow As Integer = dgv1.CurrentCell.RowIndex
        Dim dtView As DataTable = dgv1.DataSource
        If crRow < 0 OrElse dtView Is Nothing Then Exit Sub

        Dim frm As New frmNORVEVIAApprovedRelatedCandidate
        frm.v_callerName = Me.Name & ".lwRelated."
        ' The plan id stays "0" when nothing is selected or reading SelectedValue throws an
        ' exception.
        Dim l_PlanId As String = "0"
        Try
            If cmbPlan.SelectedIndex > -1 Then l_PlanId = cmbPlan.SelectedValue.ToString.Trim
        Catch ex As Exception

        End Try
        ' loadData is called before the form is shown, so the form opens already filled.
        frm.loadData(dtView.DefaultView.Item(crRow)("id").ToString.Trim, l_PlanId, Me.Name & ".lwRelated.")
        frm.MdiParent = g_mdiForm
        frm.Show()
    End Sub
End Class
