' Runs the form's search by turning the selected users, statuses, structures, note types, dates,
' plan and check boxes into SQL fragments, loading the plan-linked sections of laws, and filling
' extra text columns row by row before passing the table to setGridDT. The fragments are built
' first because several queries share them: wherePlan feeds the main query and the user query,
' whereUser feeds the plan-caption query, and whereNote feeds the note query. Notes (dtNasekh) and
' plan captions (dtPlanCaps) are each loaded once and then narrowed for every main row through
' DefaultView.RowFilter, so the row loop makes no further database calls. The form title reports
' each phase and the running counts.
Imports System.Text
Partial Public Class frmApprovedExport
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' A missing plan selection stops the search before any query runs. An exception anywhere in
    ''' the Try block is shown in a message box, and the title is still rebuilt afterwards from the
    ''' counts reached so far.
    ''' </summary>
    Private Sub search()
        Dim methodName As String = Me.Name & ".search."
        Dim capForm As String = v_capForm
        ' rowsFound is the number of rows returned by the main query and rowsProcessed is how many
        ' of them the loop finished. They differ only when the loop stops early, and the final
        ' title then shows both.
        Dim rowsFound As Integer = 0, rowsProcessed As Integer = 0
        ' Clears the browser pane with an empty right-to-left block so text from the previous
        ' search is not left showing.
        DisplayHtml("<div dir='rtl'>  </div>", wb1, True)
        WaitCursor(Me)
        WaitCursor(g_mdiForm)
        Dim CountLaws As Integer = 0, CountSection As Integer = 0
        Try
            ' Empties the rows of the table already bound to the grid. The inner Catch ignores any
            ' error, for example when DataSource is not a DataTable.
            If dgv1.DataSource IsNot Nothing Then
                Try
                    CType(dgv1.DataSource, DataTable).Rows.Clear()
                Catch ex As Exception

                End Try
            End If


            Dim wherePlan As String = "", whereUser As String = "", whereNote As String = ""
            ' The selected user names come back quoted and comma-joined, ready for an SQL IN list.
            ' The relation list comes back as raw ids.
            Dim csWhereUserList As String = lstUser.getSelected("usrname", True, ",")
            Dim csWhereUserListRelation As String = lstUserRelation.getSelected("", False, ",")
            ' If the raw selection contains -1, the list is replaced by the value from
            ' g_UserCurr.dtUserListSameGroupWC instead of the picked items.
            If lstUser.getSelected("", False, ",").Contains("-1") Then csWhereUserList = g_UserCurr.dtUserListSameGroupWC("usrname", True)
            If lstUserRelation.getSelected("", False, ",").Contains("-1") Then csWhereUserListRelation = g_UserCurr.dtUserListSameGroupWC("id", False)
            Dim csStatus As String = ucStatusList.getSelected("", False, ",")
            ' Both branches build the same fragment. It drops laws whose last status, or sections
            ' whose section status, is in the selected list. An empty selection adds no filter.
            If Not csStatus.Trim.Equals("") Then
                If csStatus.Contains("7") Then
                    csStatus = "  AND  (l.F_CMBASETABLEID_LASTSTATUS not in (" & csStatus & ")  AND ls.F_CMBASETABLEID_SECTIONSTATUS not in (" & csStatus & ")  )  "
                Else
                    csStatus = "  AND  (l.F_CMBASETABLEID_LASTSTATUS not in (" & csStatus & ")  AND ls.F_CMBASETABLEID_SECTIONSTATUS not in (" & csStatus & ")  )  "
                End If
            End If
            Dim csStructure As String = ucStructure.getSelected("", False, ",")
            If Not csStructure.Trim.Equals("") Then
                ' Becomes an extra INNER JOIN that drops sections whose structure type is in the
                ' selection. A null type is compared as 0.
                csStructure = "  INNER JOIN lwlawstructure sr on ls.F_LWLAWSTRUCTUREID=sr.ID AND   isnull(sr.F_BASETABLEID_SECTIONTYPE,0) not in ( " & csStructure & ")   "
            End If
            Dim csTanghih As String = lstTanghih.getSelected("", False, ",")
            Dim csTanghihNot As String = lstTanghihNot.getSelected("", False, ",")

            ' Keeps the raw tanghih id list, because csTanghih itself is overwritten with SQL
            ' below and whereNote still needs the plain ids.
            Dim csTanghihForWhere As String = csTanghih
            If Not csTanghihNot.Trim.Equals("") Then
                ' Drops sections that carry a note of an excluded tanghih type, and also every
                ' section of a law that has a law-level note (f_lwsecid null or <=0) of that type.
                csTanghihNot = " AND ls.id not in (select isnull(f_lwsecid,0) from lwlawnote where f_lwlawtanghihid in (" & csTanghihNot & ")  and isnull(f_lwsecid,0)>0  )   " & _
                " AND  ls.id not in (select id from lwsectionf where f_lwlawid in (select f_lwlawid from lwlawnote where f_lwlawtanghihid in (" & csTanghihNot & ") and isnull(f_lwsecid,0)<=0 ))  "
            End If
            If Not csTanghih.Trim.Equals("") Then
                If csWhereUserListRelation.Trim.Equals("") Then
                    ' Keeps plan rows whose section has a note of a selected tanghih type, or
                    ' whose law has a law-level note of that type. This fragment is appended
                    ' straight after the join condition, so it begins with And.
                    csTanghih = " And ( pl.f_lwlawsecid In (Select f_lwsecid from lwlawnote where  f_lwlawtanghihid In (" & csTanghih & ") ) Or pl.f_lwlawsecid In " & _
                    "(Select id from lwsectionf where f_lwlawid In (Select f_lwlawid from lwlawnote where  isnull(f_lwsecid,0)<=0  And  f_lwlawtanghihid In (" & csTanghih & ") )  )" & _
                    "         )"
                Else
                    ' Same as the branch above, but only notes whose f_aipuserid is in the
                    ' selected relation user ids count.
                    csTanghih = " And (pl.f_lwlawsecid In (Select f_lwsecid from lwlawnote where  f_aipuserid In (" & csWhereUserListRelation & ") And  " & _
                    "f_lwlawtanghihid In (" & csTanghih & ") )  Or pl.f_lwlawsecid In " & _
                    "(Select id from lwsectionf where f_lwlawid In (Select f_lwlawid from lwlawnote where   isnull(f_lwsecid,0)<=0  And   f_aipuserid In (" & csWhereUserListRelation & ") And  " & _
                    "f_lwlawtanghihid In (" & csTanghih & ") )  )  " & _
                    "         ) "
                End If

            End If
            ' Single quotes are doubled because the dates go inside SQL string literals.
            Dim csApproveDateF As String = txtDateF.Text.Trim.Replace("'", "''"), csApproveDateT As String = txtDateTo.Text.Trim.Replace("'", "''")
            Dim csRegDateF As String = txtDateFCode.Text.Trim.Replace("'", "''"), csRegDateT As String = txtDateTCode.Text.Trim.Replace("'", "''")
            Dim whereApproveDate As String = "", whereRegCodeDate As String = ""
            ' Builds a one-sided or two-sided range. With only a start value F the result is "
            ' l.APPROVEDATELast>='F'"; with both values it is the same text plus " and
            ' l.APPROVEDATELast<='T'". With neither it is empty, and no AND is added to wherePlan.
            whereApproveDate = IIf(csApproveDateF.Equals(""), "", " l.APPROVEDATELast>='" & csApproveDateF & "'") _
                & IIf(csApproveDateT.Equals(""), "", IIf(csApproveDateF.Equals(""), " l.APPROVEDATELast<='" & csApproveDateT & "'", " and l.APPROVEDATELast<='" & csApproveDateT & "'"))
            whereRegCodeDate = IIf(csRegDateF.Equals(""), "", " pl.regdate>='" & csRegDateF & "'") _
                & IIf(csRegDateT.Equals(""), "", IIf(csRegDateF.Equals(""), " pl.regdate<='" & csRegDateT & "'", " and pl.regdate<='" & csRegDateT & "'"))

            ' All later queries depend on the selected plan, so a missing or DBNull selection
            ' shows a message and leaves the sub.
            If Not cmbPlan.SelectedItem Is Nothing AndAlso cmbPlan.SelectedValue IsNot Nothing AndAlso Not IsDBNull(cmbPlan.SelectedItem) Then

                cmbPlan.Tag = cmbPlan.SelectedValue

                If vp_SeletedNodes.Trim.Equals("") Then
                    ' Without tree nodes, the plan is matched by its comma-delimited hierarchy.
                    ' For a selected value of 42 the pattern is like '%,42,%', which matches plan
                    ' 42 and every plan whose hierarchy passes through it.
                    wherePlan = IIf(csWhereUserList.Trim.Equals(""), "", " AND pl.username in (" & csWhereUserList & ")") & " AND pl.F_lwplanID in (select id from lwplan where hierarchy like '%," & cmbPlan.SelectedValue.ToString.Trim & ",%') " _
                        & IIf(whereApproveDate.Trim.Equals(""), "", " AND " & whereApproveDate) _
                        & IIf(whereRegCodeDate.Trim.Equals(""), "", " AND " & whereRegCodeDate)
                Else
                    ' vp_SeletedNodes has to start and end with a comma: ",5,7," becomes in
                    ' (0,5,7,0). The padding zeros keep the list valid SQL.
                    wherePlan = IIf(csWhereUserList.Trim.Equals(""), "", " AND pl.username in (" & csWhereUserList & ")") & " AND pl.F_lwplanID in (0" & vp_SeletedNodes & "0) " _
                        & IIf(whereApproveDate.Trim.Equals(""), "", " AND " & whereApproveDate) _
                        & IIf(whereRegCodeDate.Trim.Equals(""), "", " AND " & whereRegCodeDate)
                End If


                ' A usable parent id must be non-DBNull and must not read "null", empty or "0".
                ' Only then is the caption query matched on the parent's hierarchy; otherwise the
                ' selected plan's own hierarchy is used.
                If Not IsDBNull(cmbPlan.SelectedItem("F_ParentID")) AndAlso sd(cmbPlan.SelectedItem("F_ParentID")).ToString.Trim.Equals("null") = False AndAlso sd(cmbPlan.SelectedItem("F_ParentID")).ToString.Trim.Equals("") = False AndAlso sd(cmbPlan.SelectedItem("F_ParentID")).ToString.Trim.Equals("0") = False Then
                    whereUser = " where  lp.f_lwlawsecid in (select f_lwlawsecid from lwlawplan where f_lwplanid =" & cmbPlan.SelectedValue.ToString.Trim & ") and  ( p.hierarchy like '%," & cmbPlan.SelectedItem("F_ParentID").ToString.Trim & ",%') " & (IIf(csWhereUserList.Trim.Equals(""), "", " AND lp.username in (" & csWhereUserList & ")  "))
                Else
                    whereUser = " where  lp.f_lwlawsecid in (select f_lwlawsecid from lwlawplan where f_lwplanid =" & cmbPlan.SelectedValue.ToString.Trim & ") and  ( p.hierarchy like '%," & cmbPlan.SelectedValue.ToString.Trim & ",%') " & (IIf(csWhereUserList.Trim.Equals(""), "", " AND lp.username in (" & csWhereUserList & ")  "))
                End If
                ' Notes are limited to the chosen relation users, or else to every id in
                ' NORVEVIAUser. When chkHasOtherNaskh is checked, the tanghih restriction is
                ' dropped. A note qualifies if its section is planned under the selected plan, or
                ' if it is a law-level note on a law that has such a section.
                whereNote = " where  ( " & (IIf(csWhereUserListRelation.Trim.Equals(""), "   n.f_aipuserid in (select id from NORVEVIAUser)  ", " n.f_aipuserid in (" & csWhereUserListRelation & ")  ")) & _
                "  AND " & IIf((chkHasOtherNaskh.Checked), "", IIf((csTanghihForWhere.Trim.Equals("")), "", " n.f_lwlawtanghihid in (" & csTanghihForWhere & ") AND ")) & _
                " ( n.f_lwsecid in (select distinct f_lwlawsecid from lwlawplan where f_lwplanid in  (select id from lwplan where hierarchy like '%," & cmbPlan.SelectedValue.ToString.Trim & ",%') )  OR  " & _
                "(isnull(n.f_lwsecid,0)<=0 " & _
                " AND  n.f_lwlawid in (select distinct f_lwlawid from lwsectionf where id in (  select distinct f_lwlawsecid from lwlawplan where f_lwplanid in " & _
                " (select id from lwplan where hierarchy like '%," & cmbPlan.SelectedValue.ToString.Trim & ",%')  )) )  ))  "
            Else
                MsgBox("لطفا کد/پلان را بصورت درست و صحيح انتخاب فرمائيد", MsgBoxStyle.Critical, "انتخاب نادرست پلان")
                Exit Sub
            End If

            Dim wherePlanState = ""
            ' The plan-state filter applies only when exactly one of the two boxes is checked.
            ' With both or neither checked, no filter is added.
            If chkIsPrinplan.Checked <> chkIsSecplan.Checked Then
                If chkIsPrinplan.Checked Then
                    wherePlanState = " AND pl.planstate=1 "
                Else
                    wherePlanState = " AND pl.planstate=2 "
                End If
            End If


            Me.Text = capForm & " - در حال بارگذاري اطلاعات مصوبات داراي پلن لطفا منتظر بمانيد .... "
            ' Lets the form repaint the new title before the blocking query starts.
            Application.DoEvents()
            Application.DoEvents()

            ' The short aliases (n, c, d, ap, lt, n1, td, secId, p, st) are the column names the
            ' row loop reads and rewrites. Columns p and st exist only when their check boxes are
            ' on, and the loop reads them under the same checks.
            Dim csCap As String = " select distinct l.id,l.lawno n,l.caption c,l.APPROVEDATELast d, " & _
                " l.approverdesc ap , isnull(l.f_lwlawtypeid,0) lt ,l.sno n1 "
            csCap += " " & " ,isnull(pl.sectext,'') td "
            csCap += "  ,ls.id secId,ls.textorder o ,ls.stateno sn " & IIf(chkIsSecFullPath.Checked, ",ls.fullpath p ", "") & IIf(chkIsShoSectionText.Checked, ",ls.sectiontext st ", "")
            csCap += " from lwlawplan pl  "
            csCap += " inner join lwsectionf ls on  pl.f_lwlawsecid=ls.id " & csTanghih & csTanghihNot
            csCap += csStructure
            ' Law type 5 is the protocol type. With both protocol boxes equal, no type filter is
            ' added; otherwise only type 5 or only other types are kept.
            If chkIsProtocolNOT.Checked = chkIsProtocol.Checked Then
                csCap += " inner join lwlaw l on ls.f_lwlawid=l.id " & csStatus
            ElseIf chkIsProtocol.Checked Then
                csCap += " inner join lwlaw l on ls.f_lwlawid=l.id  and isnull(l.f_lwlawtypeid,0) = 5 " & csStatus
            Else
                csCap += " inner join lwlaw l on ls.f_lwlawid=l.id  and isnull(l.f_lwlawtypeid,0) <>5 " & csStatus
            End If


            ' With both deletion boxes equal, 1=1 keeps every record state. Otherwise only rows
            ' with recstate -1, or only rows without it, are kept.
            csCap += " where  " & IIf(chkIsPlanNotDeleted.Checked = chkIsPlanDeleted.Checked, " 1=1 ", IIf(chkIsPlanNotDeleted.Checked, "  pl.recstate<>-1 ", "  pl.recstate=-1 ")) & wherePlanState & wherePlan
            ' Rows of one law and one section come out next to each other in this order. The loop
            ' counts laws and sections by noticing when id or secId changes, so the counts rely on
            ' this ordering.
            csCap += " order by  l.APPROVEDATELast asc,l.id,ls.textorder,ls.stateno "
            Dim dt As System.Data.DataTable = getDT(csCap, methodName & "getPlanSectTextAll")
            ' The final SQL text is kept in the form's Tag, and dgv1.Tag is reset.
            Me.Tag = csCap
            dgv1.Tag = ""

            ' This query leaves out csTanghihNot and csStructure and always excludes recstate -1.
            ' Its SQL is kept in btnApprovedLetter.Tag rather than run here.
            Dim csUsers As String = " select pl.id,pl.username u "
            csUsers += " from lwlawplan pl  "
            csUsers += " inner join lwsectionf ls on  pl.f_lwlawsecid=ls.id " & csTanghih
            csUsers += " inner join lwlaw l on ls.f_lwlawid=l.id " & IIf(chkIsProtocolNOT.Checked = chkIsProtocol.Checked, "", IIf(chkIsProtocol.Checked, "  and isnull(l.f_lwlawtypeid,0) = 5 ", "  and isnull(l.f_lwlawtypeid,0) <>5 ")) & csStatus
            csUsers += " where pl.recstate<>-1 " & wherePlanState & wherePlan
            btnApprovedLetter.Tag = csUsers


            If chkIsShowPlanCaps.Checked Then dt.Columns.Add("PlansCap", GetType(String))

            If (chkIsNasekh_law.Checked = False AndAlso chkIsNote.Checked = False AndAlso chkIsNasekhNote.Checked = False AndAlso chkIsNasekh_approver.Checked = False) = False OrElse chkIsNasekh_SecText.Checked OrElse chkIsStatus.Checked Then
                dt.Columns.Add("LawNote", GetType(String))
                dt.Columns.Add("c1", GetType(String))
                dt.Columns.Add("p1", GetType(String))
                dt.Columns.Add("st1", GetType(String))
            End If
            If chkIsProtocol.Checked Then dt.Columns.Add("isProtocol", GetType(Boolean))
            If chkIsStatus.Checked Then dt.Columns.Add("Status", GetType(String))

            Dim dtNasekh As System.Data.DataTable = Nothing
            If (chkIsNasekh_law.Checked = False AndAlso chkIsNasekhNote.Checked = False AndAlso chkIsNote.Checked = False) = False OrElse chkIsStatus.Checked OrElse chkIsNasekh_approver.Checked OrElse chkIsNasekh_SecText.Checked Then
                Me.Text = capForm & " - در حال بارگذاري اطلاعات نسخ لطفا منتظر بمانيد .... "
                Application.DoEvents()
                Application.DoEvents()
                If (chkIsNasekh_law.Checked = False AndAlso chkIsNasekhNote.Checked = False AndAlso chkIsStatus.Checked = False AndAlso chkIsNasekh_approver.Checked = False) = False OrElse chkIsNasekh_SecText.Checked Then
                    ' When chkIsNote is checked the tanghih and status joins are LEFT joins, so
                    ' notes without them are kept; otherwise INNER joins drop those notes. The
                    ' text stored in the Tag has an ORDER BY, but the query that runs has none, so
                    ' ordering comes from the view sort below.
                    chkIsNasekh_law.Tag = "select n.f_lwlawid,isnull(n.f_lwsecid,0) f_lwsecid, n.notetext n,isnull(tng.caption,'') tc,isnull(st.id,0) stId,isnull(st.caption,'') stCap " & _
                        ",isnull(le.caption,'') c, isnull(le.approverdesc,'') a,isnull(le.approvedate,isnull(le.APPROVEDATELast,'')) ad " & _
                        ", n.username u ,isnull(lse.FULLPATH,'') spe, isnull(lse.SECTIONTEXT,'') ste  from lwlawnote n   " & _
                        IIf(chkIsNote.Checked, " left ", " inner ") & "  join lwlawtanghih tng on tng.id=n.f_lwlawtanghihid  " & _
                        IIf(chkIsNote.Checked, " left ", " inner ") & "  join lwlawstatus st on st.id=n.f_lwlawstatusid " & _
                        "left join lwlaw le on le.id=n.f_lwlawid_eff   left join lwsectionf lse on lse.id=n.f_lwsecid_eff " & _
                        whereNote & " order by n.f_lwlawid,le.APPROVEDATELast"
                    dtNasekh = getDT("select n.f_lwlawid,isnull(n.f_lwsecid,0) f_lwsecid, n.notetext n,isnull(tng.caption,'') tc,isnull(st.id,0) stId,isnull(st.caption,'') stCap " & _
                        ",isnull(le.caption,'') c, isnull(le.approverdesc,'') a,isnull(le.approvedate,isnull(le.APPROVEDATELast,'')) ad " & _
                        ", n.username u ,isnull(lse.FULLPATH,'') spe, isnull(lse.SECTIONTEXT,'') ste  from lwlawnote n   " & _
                        IIf(chkIsNote.Checked, " left ", " inner ") & "  join lwlawtanghih tng on tng.id=n.f_lwlawtanghihid  " & _
                        IIf(chkIsNote.Checked, " left ", " inner ") & "  join lwlawstatus st on st.id=n.f_lwlawstatusid " & _
                        "left join lwlaw le on le.id=n.f_lwlawid_eff   left join lwsectionf lse on lse.id=n.f_lwsecid_eff " & _
                        whereNote, methodName & "getLawEffectives")
                    ' The view sort orders each law's notes by date text ad. The last matching
                    ' note therefore sets c1, p1 and st1 in the loop.
                    dtNasekh.DefaultView.Sort = "f_lwlawid,ad"
                Else
                    ' In this branch only notes with no tanghih id are loaded.
                    If whereNote.Trim.Equals("") Then whereNote = " WHERE f_lwlawtanghihid is null " Else whereNote += " AND f_lwlawtanghihid is null "
                    chkIsNasekh_law.Tag = "select n.f_lwlawid,isnull(n.f_lwsecid,0) f_lwsecid, n.notetext n,isnull(tng.caption,'') tc,isnull(st.id,0) stId,isnull(st.caption,'') stCap  , n.username u  " & _
                        " from lwlawnote n  left join lwlawtanghih tng on tng.id=n.f_lwlawtanghihid left join lwlawstatus st on st.id=n.f_lwlawstatusid " & whereNote & " order by n.f_lwlawid"
                    dtNasekh = getDT("select n.f_lwlawid,isnull(n.f_lwsecid,0) f_lwsecid, n.notetext n,isnull(tng.caption,'') tc,isnull(st.id,0) stId,isnull(st.caption,'') stCap  , n.username u  " & _
                        " from lwlawnote n  left join lwlawtanghih tng on tng.id=n.f_lwlawtanghihid left join lwlawstatus st on st.id=n.f_lwlawstatusid " & whereNote & " order by n.f_lwlawid", methodName & "getLawEffectives")
                End If
            End If
            Me.Text = capForm & " - در حال بارگذاري اطلاعات مواد و تبصره داراي پلن لطفا منتظر بمانيد .... "
            Application.DoEvents()
            Application.DoEvents()

            Dim dtPlanCaps As System.Data.DataTable = Nothing
            If chkIsShowPlanCaps.Checked Then
                ' The rows are keyed by section id and ordered by plan level and order number, so
                ' each section's captions come out in that order. The username column is selected
                ' only when chkIsShowUsername is checked, matching the loop's read of u.
                dtPlanCaps = getDT("select distinct lp.f_lwlawsecid id,lp.planstate ps, " & IIf(chkIsShowUsername.Checked, " lp.username u, ", "") & _
                                   " p.caption,p.planlevel,p.ordno from lwlawplan lp inner join lwplan p on p.id=lp.f_lwplanid " & (IIf(chkIsPlanDeleted.Checked, "", " AND lp.recstate<>-1 ")) & whereUser & " order by p.planlevel,p.ordno", methodName & "getDTPlanCap")
            End If


            Me.Text = capForm & " - در حال پردازش اطلاعات لطفا منتظر بمانيد .... "
            Application.DoEvents()
            Application.DoEvents()

            ' One builder is shared by the plan-caption and note steps and is cleared before each
            ' use.
            Dim cellText As New StringBuilder
            rowsProcessed = 0
            rowsFound = dt.Rows.Count
            ' Both trackers start at 0, so the first row counts as a new law and a new section
            ' whenever its ids are nonzero.
            Dim IdCurr As Integer = 0, IdSecCurr As Integer = 0
            For Each row As System.Data.DataRow In dt.Rows
                If Not IdCurr = Val(row("id")) Then
                    CountLaws += 1
                End If
                IdCurr = Val(row("id"))
                If Not IdSecCurr = Val(row("secId")) Then
                    CountSection += 1
                End If
                IdSecCurr = Val(row("secId"))
                rowsProcessed += 1
                ' lt comes from isnull(...,0), so the comparison never meets DBNull.
                If row("lt") = 5 Then
                    row("c") &= " (موافقتنامه) " & vbNewLine
                    If chkIsProtocol.Checked Then row("isProtocol") = True
                Else
                    If chkIsProtocol.Checked Then row("isProtocol") = False
                End If
                ' Appends the approval date, and the approver when that box is checked, to the
                ' caption text inside the row itself.
                row("c") &= vbNewLine & " تاريخ تصويب: " & row("d") & vbNewLine & IIf(chkIsLawApprover.Checked, " مرجع تصويب: " & row("ap") & vbNewLine, "")
                If chkIsSNO.Checked Then
                    row("c") &= " ش ش : " & sd(row("n1")).ToString.Trim & vbNewLine & " ش نهاد: " & row("n")
                End If
                If chkIsSecFullPath.Checked Then
                    Dim csSep As String = txtFullPathSep.Text, csFullPath As String = sd(row("p")).ToString.Trim
                    If Not csFullPath.Equals("") Then
                        ' Reversal splits on ">" and joins the parts in reverse with the chosen
                        ' separator: "A>B>C" with " / " becomes "C / B / A". Without reversal, ">"
                        ' is only replaced when the separator differs from it.
                        If chkIsReverseFullPath.Checked Then
                            Dim arrIn() As String = Split(csFullPath, ">", , CompareMethod.Binary), csFullPathOut As String = ""
                            For ctt As Integer = UBound(arrIn) To LBound(arrIn) Step -1
                                csFullPathOut &= arrIn(ctt) & IIf(ctt > LBound(arrIn), csSep, "")
                            Next
                            csFullPath = csFullPathOut
                        Else
                            If Not csSep.Equals(">") Then
                                csFullPath = MReplace(csFullPath, ">", csSep)
                            End If
                        End If

                        row("p") = csFullPath
                    End If

                End If
                If Not dtPlanCaps Is Nothing Then
                    ' Narrows the preloaded captions to the current section. Each caption gets one
                    ' of two labels, depending on whether ps is 1, plus the user name when
                    ' requested.
                    dtPlanCaps.DefaultView.RowFilter = "id=" & row("secId").ToString.Trim
                    cellText.Clear()

                    Dim csUsernamePlan As String = ""
                    For Each rowP As System.Data.DataRowView In dtPlanCaps.DefaultView
                        csUsernamePlan = ""
                        If chkIsShowUsername.Checked Then csUsernamePlan = "-" & rowP("u").ToString.Trim
                        cellText.Append(rowP("caption").ToString.Trim & "(" & IIf(rowP("ps").ToString.Trim.Equals("1"), "اصلي", "فرعي") & csUsernamePlan & ")" & vbNewLine)
                    Next
                    row("PlansCap") = cellText.ToString
                End If
                If Not dtNasekh Is Nothing Then
                    ' Matches notes on the current section and the law-level notes of the same
                    ' law; f_lwsecid was mapped from null to 0 by the query.
                    dtNasekh.DefaultView.RowFilter = "f_lwlawid =" & row("id").ToString.Trim & " AND (f_lwsecid =" & row("secId").ToString.Trim & " OR f_lwsecid =0) "
                    cellText.Clear()
                    Dim csStates As New StringBuilder("")
                    For Each rowP As System.Data.DataRowView In dtNasekh.DefaultView
                        If Not rowP("f_lwlawid").ToString.Trim.Equals(row("id").ToString.Trim) OrElse Not rowP("f_lwsecid").ToString.Trim.Equals(row("secId").ToString.Trim) Then Beep()
                        Dim csNoteText As New StringBuilder("")
                        csNoteText.Append(sd(rowP("tc")).ToString.Trim & IIf(chkIsShowUsername.Checked, "(" & sd(rowP("u")).ToString.Trim & ")", ""))
                        If chkIsStatus.Checked Then
                            ' Collects each distinct tanghih caption once for the Status column.
                            If csStates.ToString.Contains(sd(rowP("tc")).ToString.Trim & vbNewLine) = False Then
                                csStates.Append(sd(rowP("tc")).ToString.Trim & vbNewLine)
                            End If
                        End If
                        If chkIsNasekhNote.Checked AndAlso sd(rowP("n")).ToString.Trim.Equals("") = False Then
                            csNoteText.Append(" يادداشت تنقيحي: " & IIf(chkIsShowUsername.Checked, "(" & sd(rowP("u")).ToString.Trim & ")", "") & sd(rowP("n")).ToString.Trim & vbNewLine)
                        End If
                        ' The effect block runs when the law caption box is checked and the note
                        ' has a caption, when the approver box is checked, or when the
                        ' section-text box is checked.
                        If ((chkIsNasekh_law.Checked = False OrElse sd(rowP("c")).ToString.Trim.Equals("")) AndAlso chkIsNasekh_approver.Checked = False) = False OrElse chkIsNasekh_SecText.Checked Then
                            Dim fullpathEffect As String = sd(rowP("spe")).ToString.Trim
                            If chkIsReverseFullPath.Checked Then
                                Dim arrIn() As String = Split(fullpathEffect, ">", , CompareMethod.Binary), fullpathEffectOut As String = ""
                                For ctt As Integer = UBound(arrIn) To LBound(arrIn) Step -1
                                    fullpathEffectOut &= arrIn(ctt) & IIf(ctt > LBound(arrIn), txtFullPathSep.Text, "")
                                Next
                                fullpathEffect = fullpathEffectOut
                            Else
                                If txtFullPathSep.Text.Equals(">") = False Then
                                    fullpathEffect = MReplace(fullpathEffect, ">", txtFullPathSep.Text)
                                End If
                            End If
                            ' The effective section path is reshaped with the same reversal and
                            ' separator rules as the row's own path.
                            csNoteText.Append((IIf(fullpathEffect.Trim.Equals(""), "", " بـمـوجــب " & fullpathEffect & " ")) & IIf(chkIsNasekh_law.Checked, sd(rowP("c")).ToString.Trim, "") & IIf(sd(rowP("ad")).ToString.Trim.Equals(""), "", "  مورخ " & sd(rowP("ad")).ToString.Trim) & IIf(chkIsNasekh_approver.Checked, IIf(sd(rowP("a")).ToString.Trim.Equals(""), "", "  مصوب: " & sd(rowP("a")).ToString.Trim), "") & vbNewLine & IIf(chkIsNasekh_SecText.Checked, sd(rowP("ste")).ToString.Trim & vbNewLine, ""))
                            ' c1, p1 and st1 hold a single value, so each matching note overwrites
                            ' the previous one and the last note in view order remains.
                            row("c1") = sd(rowP("c")).ToString.Trim & IIf(sd(rowP("ad")).ToString.Trim.Equals(""), "", "  مورخ " & sd(rowP("ad")).ToString.Trim) & IIf(chkIsNasekh_approver.Checked, IIf(sd(rowP("a")).ToString.Trim.Equals(""), "", "  مصوب: " & sd(rowP("a")).ToString.Trim), "") & vbNewLine
                            row("p1") = fullpathEffect
                            row("st1") = sd(rowP("ste")).ToString.Trim
                        End If
                        If csNoteText.Length > 0 Then
                            ' A note whose trimmed text is already in the cell is not appended
                            ' again. A dashed separator line is placed between notes once the cell
                            ' holds text.
                            If cellText.ToString.Contains(csNoteText.ToString.Trim) = False Then
                                If cellText.Length > 1 Then
                                    cellText.Append("-------------------------------------" & vbNewLine)
                                End If
                                cellText.Append(csNoteText.ToString.Trim & vbNewLine)
                            Else
                                Beep()
                            End If
                        End If
                    Next
                    If chkIsStatus.Checked Then row("Status") = csStates.ToString
                    row("LawNote") = cellText.ToString

                    ' The combined note text is passed through getPersianAlphabetic, and both
                    ' <br/> and <br> tags become line breaks.
                    row("LawNote") = MReplace(MReplace(getPersianAlphabetic(sd(row("LawNote"))), "<br/>", vbNewLine), "<br>", vbNewLine)
                End If


                If chkIsShoSectionText.Checked Then
                    row("st") = MReplace(MReplace(getPersianAlphabetic(sd(row("st"))), "<br/>", vbNewLine), "<br>", vbNewLine)
                End If
                row.EndEdit()
                ' The title shows progress plus the running law and section counts for the
                ' selected plan's caption.
                Me.Text = capForm & " - در حال پردازش اطلاعات لطفا منتظر بمانيد .... " & rowsProcessed.ToString.Trim & " از تعداد کل " & rowsFound.ToString.Trim & _
                    " - " & cmbPlan.SelectedItem("caption").ToString.Trim & _
                    " ( تعداد مصوبه : " & CountLaws.ToString.Trim & " تعداد مواد و تبصره و ...: " & CountSection.ToString.Trim & " )"
                Application.DoEvents()
            Next
            ' Without the LawNote column no row has a note, so all rows stay.
            If chkShowOnlyEmptyPhase2And3.Checked AndAlso dt.Columns.Contains("LawNote") Then dt.DefaultView.RowFilter = " trim(isnull(LawNote,''))='' "
            Call setGridDT(dt)

            ' The second panel stays open only when section text was loaded.
            splContent.Panel2Collapsed = Not chkIsShoSectionText.Checked
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "")
        End Try
        ' Also runs after a caught exception, so the title always reflects how far the loop got.
        Me.Text = v_capForm & " - " & cmbPlan.SelectedItem("caption").ToString.Trim & _
                    " ( تعداد مصوبه : " & CountLaws.ToString.Trim & " تعداد مواد و تبصره و ...: " & CountSection.ToString.Trim & " ) " & _
                    " == (  تعداد نمایش داده شده : " & rowsFound.ToString.Trim & IIf(Not rowsFound = rowsProcessed, " و تعداد پردازش شده: " & rowsProcessed.ToString.Trim, "") & " ) "
        Application.DoEvents()
    End Sub

    
End Class
