' Builds and runs a report search for this form. It reads the filter choices from list controls,
' date boxes, a plan combo and many check boxes, turns them into SQL fragments, and joins those
' into a main query over planned law sections. It also builds optional lookup queries for notes
' and plan captions. Check boxes decide which extra columns the main result table gets, and one
' pass over its rows fills them from the lookup tables through DataView row filters. Progress is
' shown in the form caption, with Application.DoEvents between steps, and the finished table goes
' to setGridDT.
Imports System.Data
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Windows.Forms
Imports System.Data.OleDb
Imports RenteFen.mdlDB

Partial Public Class frmNORVEVIARptAllPhase
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Performs the whole search in one call. The one hard precondition is a valid cmbPlan
    ''' selection: without it a message is shown and the method returns before any query runs. The
    ''' query texts it builds are also stored in Me.Tag, chkIsNasekh_law.Tag and
    ''' btnApprovedLetter.Tag.
    ''' </summary>
    Private Sub search()
        Dim methodName As String = Me.Name + ".search."
        ' Caption prefix for every progress message written to Me.Text during the search.
        Dim capForm As String = v_capForm
        Dim rowsFound As Integer = 0
        Dim rowsProcessed As Integer = 0
        ' Empties the wb1 browser with a right-to-left div before new results are produced.
        mdlDB.DisplayHtml("<div dir='rtl'>  </div>", wb1, True)
        mdlDB.WaitCursor(Me)
        mdlDB.WaitCursor(mdlDB.g_mdiForm)
        ' These counters are declared outside the Try so the caption update after it can still
        ' read them when an exception stops the loop.
        Dim lawCount As Integer = 0
        Dim sectionCount As Integer = 0
        Dim qPhase1 As String
        Dim qPhase2 As String
        Dim qPhase3 As String
        Dim UserList As String
        Dim UserNotList As String
        Dim UserRelationList As String
        Dim UserRelationNotList As String
        Dim statusList As String
        Dim StructureList As String
        Dim tanghihlist As String
        Dim tanghihlistNOT As String
        Dim nodeListWTangihNaskhOnly As String
        Try
            Dim qNotSelected As String
            Dim qDateNote As String ''تاریخ اعمال يادداشت هاي ناظر به تاريخ اعمال اريخ مصوبه تنقيح شونده
            Dim qDateLaw As String ''تاریخ اعمال يادداشت هاي ناظر به تاريخ اعمال اريخ مصوبه مبدا
            Dim DateFP1 As String ''تاریخ اعمال
            Dim DateTP1 As String
            Dim DateFP2 As String ''تاریخ ثبت طرح
            Dim DateTP2 As String
            Dim regTangihF As String
            Dim regTangihT As String
            Dim whereRegTangih As String
            ' Empties the rows of the grid's current table before the new search. A source that is
            ' not a DataTable throws on the CType, and the empty Catch lets the search go on.
            If Not dgv1.DataSource Is Nothing Then
                Try
                    CType(dgv1.DataSource, DataTable).Rows.Clear()
                Catch ex As Exception

                End Try
            End If
            qPhase1 = ""
            qPhase2 = ""
            qPhase3 = ""
            ' Each getSelected result is a comma-separated list placed inside SQL IN (...). The
            ' user lists are read with "usrname" and True, and the relation lists with "" and
            ' False.
            UserList = lstUser.getSelected("usrname", True, ",")
            UserNotList = lstUserNot.getSelected("usrname", True, ",")
            UserRelationList = lstUserRelation.getSelected("", False, ",")
            UserRelationNotList = lstUserRelationNot.getSelected("", False, ",")
            ' A selection containing "-1" replaces the chosen items with g_UserCurr's same-group
            ' list. It uses "usrname" for the user lists here and "id" for the relation lists
            ' below.
            If lstUser.getSelected("", False, ",").Contains("-1") Then UserList = g_UserCurr.dtUserListSameGroupWC("usrname", True)
            If lstUserNot.getSelected("", False, ",").Contains("-1") Then UserNotList = g_UserCurr.dtUserListSameGroupWC("usrname", True)
            If lstUserRelation.getSelected("", False, ",").Contains("-1") Then UserRelationList = g_UserCurr.dtUserListSameGroupWC("id", False)
            If lstUserRelationNot.getSelected("", False, ",").Contains("-1") Then UserRelationNotList = g_UserCurr.dtUserListSameGroupWC("id", False)
            ' A non-empty exclusion list becomes a NOT IN fragment. It drops sections that have a
            ' non-deleted plan row (recstate<>-1) assigned to any of those users.
            If Not UserNotList.Trim.Equals("") Then UserNotList = " AND ls.id not in (select f_lwlawsecid from lwlawplan where recstate<>-1 and username in (" + UserNotList + ")) "
            ' Drops sections that have a note whose f_aipuserid is one of the excluded related
            ' users.
            If Not UserRelationNotList.Trim.Equals("") Then UserRelationNotList = " AND ls.id not in (select f_lwsecid from lwlawnote where f_aipuserid in (" + UserRelationNotList + ")) "

            ' Selected status ids are excluded both from the law's last status and from the
            ' section's own status. A row must avoid the list on both to stay.
            statusList = ucStatusList.getSelected("", False, ",")
            If Not statusList.Trim.Equals("") Then
                If statusList.Contains("7") Then
                    statusList = "  AND  (l.F_CMBASETABLEID_LASTSTATUS not in (" + statusList + ")  AND ls.F_CMBASETABLEID_SECTIONSTATUS not in (" + statusList + ")  )  "
                Else
                    statusList = "  AND  (l.F_CMBASETABLEID_LASTSTATUS not in (" + statusList + ")  AND ls.F_CMBASETABLEID_SECTIONSTATUS not in (" + statusList + ")  )  "
                End If
            End If
            ' Selected structure ids become an INNER JOIN condition that removes sections of those
            ' types. Because of isnull(...,0), a section with no type counts as 0 and stays unless
            ' 0 is selected.
            StructureList = ucStructure.getSelected("", False, ",")
            If Not StructureList.Trim.Equals("") Then
                StructureList = "  INNER JOIN lwlawstructure sr on ls.F_LWLAWSTRUCTUREID=sr.ID AND   isnull(sr.F_BASETABLEID_SECTIONTYPE,0) not in ( " + StructureList + ")   "
            End If
            tanghihlist = lstTanghih.getSelected("", False, ",")
            tanghihlistNOT = lstTanghihNot.getSelected("", False, ",")
            ' Keeps the raw id list before tanghihlist is rewritten into a SQL fragment, because
            ' qPhase3 needs the plain ids later.
            nodeListWTangihNaskhOnly = tanghihlist
            If Not tanghihlistNOT.Trim.Equals("") Then
                ' Excludes two groups: sections that have a section-level note of the listed
                ' types, and every section of a law that has a whole-law note (f_lwsecid null or
                ' <=0) of those types.
                tanghihlistNOT = " AND ls.id not in (select isnull(f_lwsecid,0) from lwlawnote where f_lwlawtanghihid in (" + tanghihlistNOT + ")  and isnull(f_lwsecid,0)>0  )    AND  ls.id not in (select id from lwsectionf where f_lwlawid in (select f_lwlawid from lwlawnote where f_lwlawtanghihid in (" + tanghihlistNOT + ") and isnull(f_lwsecid,0)<=0 ))  "
            End If

            ''''''''''''''''''''''''فاز 2'''''''''''''''''''''''
            '' در فاز 2 تخصيص دهندگان طرح اهميتي ندارند.
            '' فقط در يک بازه زماني که همان بازه زماني ثبت يادداشت ناظر به تصميمات اتخاذ شده در کارگروه يا کميسيون (تنقيحات)
            '' بر مصوبه اي است. 
            '' روش بدست آوردن بند دوم: مصوبه هايي که به هر دليلي ناظر به مصوبه اي بايد تنقيح شوند بي آنکه يادداشت تنقيحي ان به ثبت رسيده باشد
            regTangihF = txtDateFTNG.Text.Trim.Replace("'", "''")
            regTangihT = txtDateTTNG.Text.Trim.Replace("'", "''")
            whereRegTangih = ""
            ' Builds the regtime range for note registration. With from "A" and to "B" the result
            ' is " regtime>='A' and regtime<='B 24'". With only "B" it is " regtime<='B 24'", and
            ' with both empty it is "".
            whereRegTangih = (IIf(regTangihF.Equals(""), "", " regtime>='" + regTangihF + "'")).ToString + (IIf(regTangihT.Equals(""), "", IIf(regTangihF.Equals(""), " regtime<='" + regTangihT + " 24'", " and regtime<='" + regTangihT + " 24'")).ToString).ToString
            ' Adds a trailing " AND " so the range can come directly before the next condition
            ' inside the subqueries. An empty range stays empty.
            whereRegTangih = IIf(whereRegTangih.Trim.Equals(""), "", whereRegTangih + " AND ").ToString
            ' The fragment is appended to the ON clause of the section join. A section matches if
            ' it has a note of the selected types, or if its law has a whole-law note of those
            ' types. With related users selected, only their notes count.
            If Not tanghihlist.Trim.Equals("") Then ''''FAZEH DOM
                If UserRelationList.Trim.Equals("") Then
                    tanghihlist = " And ( pl.f_lwlawsecid In (Select f_lwsecid from lwlawnote where " + whereRegTangih + " f_lwlawtanghihid In (" + tanghihlist + ") ) Or pl.f_lwlawsecid In (Select id from lwsectionf where f_lwlawid In (Select f_lwlawid from lwlawnote where " + whereRegTangih + "  isnull(f_lwsecid,0)<=0  And  f_lwlawtanghihid In (" + tanghihlist + ") )  )         )"
                Else
                    tanghihlist = " And (pl.f_lwlawsecid In (Select f_lwsecid from lwlawnote where " + whereRegTangih + "  f_aipuserid In (" + UserRelationList + ") And  f_lwlawtanghihid In (" + tanghihlist + ") )  Or pl.f_lwlawsecid In (Select id from lwsectionf where f_lwlawid In (Select f_lwlawid from lwlawnote where " + whereRegTangih + "   isnull(f_lwsecid,0)<=0  And   f_aipuserid In (" + UserRelationList + ") And  f_lwlawtanghihid In (" + tanghihlist + ") )  )           ) "
                End If
            End If

            ''''''''''''' فاز 1
            DateFP1 = txtDateF.Text.Trim.Replace("'", "''")
            DateTP1 = txtDateTo.Text.Trim.Replace("'", "''")
            DateFP2 = txtDateFCode.Text.Trim.Replace("'", "''")
            DateTP2 = txtDateTCode.Text.Trim.Replace("'", "''")
            qDateLaw = ""
            qDateNote = ""
            ' Approval-date range on the law, built the same way as the regtime range but without
            ' the suffix. For example, from "A" alone gives " l.APPROVEDATELast>='A'".
            qDateLaw = (IIf(DateFP1.Equals(""), "", " l.APPROVEDATELast>='" + DateFP1 + "'")) & IIf(DateTP1.Equals(""), "", IIf(DateFP1.Equals(""), " l.APPROVEDATELast<='" + DateTP1 + "'", " and l.APPROVEDATELast<='" + DateTP1 + "'"))
            ' Same pattern on the plan row's regdate, using the second pair of date boxes.
            qDateNote = (IIf(DateFP2.Equals(""), "", " pl.regdate>='" + DateFP2 + "'")) & IIf(DateTP2.Equals(""), "", IIf(DateFP2.Equals(""), " pl.regdate<='" + DateTP2 + "'", " and pl.regdate<='" + DateTP2 + "'"))

            ' The plan must have a selected item, a non-Nothing SelectedValue and a non-DBNull
            ' item. The value is copied to cmbPlan.Tag.
            If cmbPlan.SelectedItem IsNot Nothing AndAlso Not cmbPlan.SelectedValue Is Nothing AndAlso Not IsDBNull(cmbPlan.SelectedItem) Then
                cmbPlan.Tag = cmbPlan.SelectedValue
                ' With no explicit node list, the selected plan's subtree is matched through
                ' hierarchy LIKE '%,id,%'; plan 12 matches any hierarchy containing ",12,".
                ' Otherwise the list is wrapped as "0" & list & "0", so ",5,9," becomes
                ' "(0,5,9,0)".
                If vp_SeletedNodes.Trim.Equals("") Then
                    qPhase1 = IIf(UserList.Trim.Equals(""), "", " AND pl.username in (" + UserList + ")") & " AND pl.F_lwplanID in (select id from lwplan where hierarchy like '%," & cmbPlan.SelectedValue.ToString.Trim & ",%') " & IIf(qDateLaw.Trim.Equals(""), "", " AND " + qDateLaw) & IIf(qDateNote.Trim.Equals(""), "", " AND " + qDateNote)
                Else
                    qPhase1 = IIf(UserList.Trim.Equals(""), "", " AND pl.username in (" + UserList + ")") & " AND pl.F_lwplanID in (0" & vp_SeletedNodes & "0) " & IIf(qDateLaw.Trim.Equals(""), "", " AND " + qDateLaw) & IIf(qDateNote.Trim.Equals(""), "", " AND " + qDateNote)
                End If
                ' F_ParentID counts as no parent when it is DBNull, or when its text is "null",
                ' empty or "0".
                If Not IsDBNull(cmbPlan.SelectedItem("F_ParentID")) AndAlso Not mdlDB.sd(cmbPlan.SelectedItem("F_ParentID")).ToString.Trim.Equals("null") AndAlso Not mdlDB.sd(cmbPlan.SelectedItem("F_ParentID")).ToString.Trim.Equals("") AndAlso Not (mdlDB.sd(cmbPlan.SelectedItem("F_ParentID")).ToString.Trim.Equals("0")) Then
                    ' Plan-caption filter: sections planned directly under the selected plan, with
                    ' captions taken from plans in the parent's subtree. The else branch uses the
                    ' selected plan's own subtree. Selected users limit the plan rows here too.
                    qPhase2 = " where  lp.f_lwlawsecid in (select f_lwlawsecid from lwlawplan where f_lwplanid =" + cmbPlan.SelectedValue.ToString.Trim + ") and  ( p.hierarchy like '%," + cmbPlan.SelectedItem("F_ParentID").ToString.Trim + ",%') " & IIf(UserList.Trim.Equals(""), "", " AND lp.username in (" + UserList + ")  ")
                Else
                    qPhase2 = " where  lp.f_lwlawsecid in (select f_lwlawsecid from lwlawplan where f_lwplanid =" + cmbPlan.SelectedValue.ToString.Trim + ") and  ( p.hierarchy like '%," + cmbPlan.SelectedValue.ToString.Trim + ",%') " & IIf(UserList.Trim.Equals(""), "", " AND lp.username in (" + UserList + ")  ")
                End If
                ' Note query filter. Notes come from the selected related users, or from any
                ' NORVEVIAUser when none are selected. The revision-type filter is dropped when
                ' chkHasOtherNaskh is checked. A note matches if its section is planned under the
                ' chosen plan, or if it is a whole-law note on a law that has such a section.
                qPhase3 = " where  ( " & IIf(UserRelationList.Trim.Equals(""), "   n.f_aipuserid in (select id from NORVEVIAUser)  ", " n.f_aipuserid in (" + UserRelationList + ")  ") & "  AND " & IIf(chkHasOtherNaskh.Checked, "", IIf(nodeListWTangihNaskhOnly.Trim.Equals(""), "", " n.f_lwlawtanghihid in (" + nodeListWTangihNaskhOnly + ") AND ")) & " ( n.f_lwsecid in (select distinct f_lwlawsecid from lwlawplan where f_lwplanid in  (select id from lwplan where hierarchy like '%," & cmbPlan.SelectedValue.ToString.Trim & ",%') )  OR  (isnull(n.f_lwsecid,0)<=0  AND  n.f_lwlawid in (select distinct f_lwlawid from lwsectionf where id in (  select distinct f_lwlawsecid from lwlawplan where f_lwplanid in  (select id from lwplan where hierarchy like '%," & cmbPlan.SelectedValue.ToString.Trim & ",%')  )) )  ))  "
            Else
                ' Returns without running any query. The caption update after the Try is not
                ' reached on this path.
                MsgBox("لطفا کد/پلان را بصورت درست و صحيح انتخاب فرمائيد", MsgBoxStyle.Critical, "انتخاب نادرست پلان")
                Exit Sub
            End If

            qNotSelected = ""
            ' The planstate filter is applied only when exactly one of the two boxes is checked.
            ' Both checked or both clear leaves planstate unfiltered.
            If chkIsPrinplan.Checked = Not chkIsSecplan.Checked Then
                If chkIsPrinplan.Checked Then
                    qNotSelected = " AND pl.planstate=1 "
                Else
                    qNotSelected = " AND pl.planstate=2 "
                End If
            End If

            ''''''''''''بدست آوردن اطلاعات مصوبات داراي پلن که شرط انها قبلا کنترل شده است 
            Me.Text = capForm + " - در حال بارگذاري اطلاعات مصوبات داراي پلن لطفا منتظر بمانيد .... "
            ' Lets the form repaint the new caption before the long query blocks the UI thread.
            Application.DoEvents()
            Application.DoEvents()
            Dim qPlanSect As String
            ' The short aliases (n, c, d, ap, lt, n1, td, secId, o, sn) are the column names the
            ' row loop reads. Columns p and st exist only when their check boxes are set, and the
            ' loop reads them only under the same checks.
            qPlanSect = " select distinct l.id,l.lawno n,l.caption c,l.APPROVEDATELast d,  l.approverdesc ap , isnull(l.f_lwlawtypeid,0) lt ,l.sno n1 "
            qPlanSect = qPlanSect & "  ,isnull(pl.sectext,'') td "
            qPlanSect &= "  ,ls.id secId,ls.textorder o ,ls.stateno sn " & IIf(chkIsSecFullPath.Checked, ",ls.fullpath p ", "") & IIf(chkIsShoSectionText.Checked, ",ls.sectiontext st ", "")
            qPlanSect = qPlanSect & " from lwlawplan pl  "
            ' The user, revision-type and exclusion fragments go into the ON clause of this inner
            ' join, so they filter the plan rows directly.
            qPlanSect = qPlanSect & " inner join lwsectionf ls on  pl.f_lwlawsecid=ls.id " & tanghihlist & UserNotList & tanghihlistNOT & UserRelationNotList
            qPlanSect = qPlanSect & StructureList
            ' Both or neither protocol box gives no law-type filter. Only chkIsProtocol keeps law
            ' type 5, and only chkIsProtocolNOT keeps the others; the loop also uses type 5 to set
            ' isProtocol.
            If chkIsProtocolNOT.Checked = chkIsProtocol.Checked Then
                qPlanSect = qPlanSect & " inner join lwlaw l on ls.f_lwlawid=l.id " + statusList
            ElseIf chkIsProtocol.Checked Then
                qPlanSect = qPlanSect & " inner join lwlaw l on ls.f_lwlawid=l.id  and isnull(l.f_lwlawtypeid,0) = 5 " + statusList
            Else
                qPlanSect = qPlanSect & " inner join lwlaw l on ls.f_lwlawid=l.id  and isnull(l.f_lwlawtypeid,0) <>5 " + statusList
            End If
            ' The deleted/not-deleted boxes work the same way: both or neither gives "1=1",
            ' otherwise recstate<>-1 or recstate=-1 is chosen.
            qPlanSect &= " where  " & IIf(chkIsPlanNotDeleted.Checked = chkIsPlanDeleted.Checked, " 1=1 ", IIf(chkIsPlanNotDeleted.Checked, "  pl.recstate<>-1 ", "  pl.recstate=-1 ")) & qNotSelected & qPhase1
            qPlanSect = qPlanSect & " order by  l.APPROVEDATELast asc,l.id,ls.textorder,ls.stateno "
            ' Me.Tag keeps the exact text of the query that produced the grid rows.
            Dim dtPlanSect As DataTable = getDT(qPlanSect, methodName + "getPlanSectTextAll")
            Me.Tag = qPlanSect

            dgv1.Tag = ""

            ' A second query is built here but not run. Unlike the main query, it always skips
            ' deleted plan rows and leaves out the user-not, revision-not, relation-not and
            ' structure filters. It is kept in btnApprovedLetter.Tag.
            Dim qplanNoteUser As String
            qplanNoteUser = " select pl.id,pl.username u "
            qplanNoteUser = qplanNoteUser & " from lwlawplan pl  "
            qplanNoteUser = qplanNoteUser & " inner join lwsectionf ls on  pl.f_lwlawsecid=ls.id " & tanghihlist
            qplanNoteUser &= " inner join lwlaw l on ls.f_lwlawid=l.id " & IIf(chkIsProtocolNOT.Checked = chkIsProtocol.Checked, "", IIf(chkIsProtocol.Checked, "  and isnull(l.f_lwlawtypeid,0) = 5 ", "  and isnull(l.f_lwlawtypeid,0) <>5 ")) & statusList
            qplanNoteUser = qplanNoteUser & " where pl.recstate<>-1 " & qNotSelected & qPhase1
            btnApprovedLetter.Tag = qplanNoteUser

            ' PlansCap is added only when plan captions are requested. dtPlans is filled under the
            ' same check, so the loop writes the column only when it exists.
            If chkIsShowPlanCaps.Checked Then
                dtPlanSect.Columns.Add("PlansCap", GetType(String))
                colPlansCap.Visible = True
            Else
                colPlansCap.Visible = False
            End If
            ' This condition matches the one that loads dtLawEffectives. The loop writes LawNote,
            ' c1, p1 and st1 only when that table exists, so these columns are always present when
            ' written.
            If chkIsNasekh_law.Checked OrElse chkIsNote.Checked OrElse chkIsNasekhNote.Checked OrElse chkIsNasekh_approver.Checked OrElse chkIsNasekh_SecText.Checked OrElse chkIsStatus.Checked Then
                dtPlanSect.Columns.Add("LawNote", GetType(String))
                dtPlanSect.Columns.Add("c1", GetType(String))
                dtPlanSect.Columns.Add("p1", GetType(String))
                dtPlanSect.Columns.Add("st1", GetType(String))
                colLawNote.Visible = True
                c1.Visible = False
                p1.Visible = False
                st1.Visible = False
            Else
                colLawNote.Visible = False
                c1.Visible = False
                p1.Visible = False
                st1.Visible = False

            End If

            ' isProtocol and Status are added only under the same boxes that guard the loop's
            ' writes to them.
            If chkIsProtocol.Checked Then
                dtPlanSect.Columns.Add("isProtocol", GetType(Boolean))
                colIsProtocol.Visible = True
            Else
                colIsProtocol.Visible = False
            End If
            If chkIsStatus.Checked Then
                dtPlanSect.Columns.Add("Status", GetType(String))
                colIsStatus.Visible = True
            Else
                colIsStatus.Visible = False
            End If
            colfullpath.Visible = chkIsSecFullPath.Checked
            colsectiontext.Visible = chkIsShoSectionText.Checked

            ''''''''''''''''''''''بدست آوردن اطلاعات اعتبار نسخ نسبت به مواد تفکیکي''

            Dim dtLawEffectives As DataTable = Nothing
            ' Loads notes matching qPhase3. They are later matched to each section by law id and
            ' section id.
            If chkIsNasekh_law.Checked OrElse chkIsNasekhNote.Checked OrElse chkIsNote.Checked OrElse chkIsStatus.Checked OrElse chkIsNasekh_approver.Checked OrElse chkIsNasekh_SecText.Checked Then
                Me.Text = capForm + " - در حال بارگذاري اطلاعات نسخ لطفا منتظر بمانيد .... "
                Application.DoEvents()
                Application.DoEvents()
                ' Every box except a lone chkIsNote takes the full query, which adds the effective
                ' law (c, a, ad) and effective section (spe, ste). When chkIsNote is clear, the
                ' inner joins drop notes with no revision type or status.
                If chkIsNasekh_law.Checked OrElse chkIsNasekhNote.Checked OrElse chkIsStatus.Checked OrElse chkIsNasekh_approver.Checked OrElse chkIsNasekh_SecText.Checked Then
                    ' The stored text ends with ORDER BY. The executed copy has none and is sorted
                    ' through DefaultView.Sort instead.
                    chkIsNasekh_law.Tag = "select n.f_lwlawid,isnull(n.f_lwsecid,0) f_lwsecid, n.notetext n,isnull(tng.caption,'') tc,isnull(st.id,0) stId,isnull(st.caption,'') stCap ,isnull(le.caption,'') c, isnull(le.approverdesc,'') a,isnull(le.approvedate,isnull(le.APPROVEDATELast,'')) ad , n.username u ,isnull(lse.FULLPATH,'') spe, isnull(lse.SECTIONTEXT,'') ste " + _
" from lwlawnote n   " & IIf(chkIsNote.Checked, " left ", " inner ") & "  join lwlawtanghih tng on tng.id=n.f_lwlawtanghihid  " & IIf(chkIsNote.Checked, " left ", " inner ") & "  join lwlawstatus st on st.id=n.f_lwlawstatusid left join lwlaw le on le.id=n.f_lwlawid_eff   left join lwsectionf lse on lse.id=n.f_lwsecid_eff " & qPhase3 & " order by n.f_lwlawid,le.APPROVEDATELast"
                    dtLawEffectives = getDT("select n.f_lwlawid,isnull(n.f_lwsecid,0) f_lwsecid, n.notetext n,isnull(tng.caption,'') tc,isnull(st.id,0) stId,isnull(st.caption,'') stCap ,isnull(le.caption,'') c, isnull(le.approverdesc,'') a,isnull(le.approvedate,isnull(le.APPROVEDATELast,'')) ad , n.username u ,isnull(lse.FULLPATH,'') spe, isnull(lse.SECTIONTEXT,'') ste " + _
" from lwlawnote n   " & IIf(chkIsNote.Checked, " left ", " inner ") & "  join lwlawtanghih tng on tng.id=n.f_lwlawtanghihid  " & IIf(chkIsNote.Checked, " left ", " inner ") & "  join lwlawstatus st on st.id=n.f_lwlawstatusid left join lwlaw le on le.id=n.f_lwlawid_eff   left join lwsectionf lse on lse.id=n.f_lwsecid_eff " & qPhase3, methodName & "getLawEffectives")

                    ' The loop walks DefaultView, so each section's notes come in law id and then
                    ' effective date order.
                    dtLawEffectives.DefaultView.Sort = "f_lwlawid,ad"
                Else
                    ' With only chkIsNote set, the lookup is limited to notes that have no
                    ' revision type.
                    If qPhase3.Trim.Equals("") Then
                        qPhase3 = " WHERE f_lwlawtanghihid is null "
                    Else
                        qPhase3 = qPhase3 + " AND f_lwlawtanghihid is null "
                    End If
                    chkIsNasekh_law.Tag = "select n.f_lwlawid,isnull(n.f_lwsecid,0) f_lwsecid, n.notetext n,isnull(tng.caption,'') tc,isnull(st.id,0) stId,isnull(st.caption,'') stCap  , n.username u  from lwlawnote n  left join lwlawtanghih tng on tng.id=n.f_lwlawtanghihid left join lwlawstatus st on st.id=n.f_lwlawstatusid " + qPhase3 + " order by n.f_lwlawid"
                    ' This narrower table has no c, a, ad, spe or ste columns. The loop reads
                    ' those only when chkIsNasekh_law, chkIsNasekh_approver or chkIsNasekh_SecText
                    ' is checked, and any of these sends execution to the other branch.
                    dtLawEffectives = getDT("select n.f_lwlawid,isnull(n.f_lwsecid,0) f_lwsecid, n.notetext n,isnull(tng.caption,'') tc,isnull(st.id,0) stId,isnull(st.caption,'') stCap  , n.username u  from lwlawnote n  left join lwlawtanghih tng on tng.id=n.f_lwlawtanghihid left join lwlawstatus st on st.id=n.f_lwlawstatusid " + qPhase3 + " order by n.f_lwlawid", methodName + "getLawEffectives")
                End If
            End If
            Me.Text = capForm + " - در حال بارگذاري اطلاعات مواد و تبصره داراي پلن لطفا منتظر بمانيد .... "
            Application.DoEvents()
            Application.DoEvents()
            Dim dtPlans As DataTable = Nothing
            If chkIsShowPlanCaps.Checked Then
                ' The recstate condition joins the ON clause and qPhase2 supplies the WHERE.
                ' Ordering by planlevel and ordno sets the order of caption lines in each section.
                dtPlans = getDT("select distinct lp.f_lwlawsecid id,lp.planstate ps, " & IIf(chkIsShowUsername.Checked, " lp.username u, ", "") & " p.caption,p.planlevel,p.ordno from lwlawplan lp inner join lwplan p on p.id=lp.f_lwplanid " & IIf(chkIsPlanDeleted.Checked, "", " AND lp.recstate<>-1 ") & qPhase2 & " order by p.planlevel,p.ordno", methodName & "getDTPlanCap")
            End If

            Me.Text = capForm + " - در حال پردازش اطلاعات لطفا منتظر بمانيد .... "
            Application.DoEvents()
            Application.DoEvents()
            Dim sPlan As New System.Text.StringBuilder
            rowsProcessed = 0
            ' The total row count, later compared with rowsProcessed in the final caption.
            rowsFound = dtPlanSect.Rows.Count
            Dim prevId As Integer = 0
            Dim prevSecId As Integer = 0
            Dim usrp As String
            For Each dr As DataRow In dtPlanSect.Rows
                ' The laws and sections counters compare each row with the previous one. This only
                ' gives distinct counts because the query orders rows by law id, then textorder
                ' and stateno, so rows of one law and one section are adjacent.
                If prevId <> Val(dr("id")) Then
                    lawCount = lawCount + 1 ''تعداد مصوبات
                End If
                prevId = Val(dr("id"))
                If prevSecId <> Val(dr("secId")) Then
                    sectionCount = sectionCount + 1 ''تعداد مواد و تبصره
                End If
                prevSecId = Val(dr("secId"))
                rowsProcessed = rowsProcessed + 1
                ' lt comes from isnull(...,0), so it is never DBNull. Type 5 gets a marker
                ' appended to the caption, and isProtocol is written only when that column was
                ' added.
                If dr("lt") = 5 Then
                    dr("c") = dr("c") & " (موافقتنامه) " & vbCrLf
                    If chkIsProtocol.Checked Then
                        dr("isProtocol") = True
                    End If
                Else
                    If chkIsProtocol.Checked Then
                        dr("isProtocol") = False
                    End If
                End If
                ' The caption gains the approval date and, optionally, the approver, each on its
                ' own line.
                dr("c") = dr("c") & vbCrLf & " تاريخ تصويب: " & dr("d") & vbCrLf & _
                         IIf(chkIsLawApprover.Checked, " مرجع تصويب: " & dr("ap") & vbCrLf, "")
                If chkIsSNO.Checked Then
                    dr("c") &= " ش ش : " + mdlDB.sd(dr("n1")).ToString.Trim + vbCrLf + " ش نهاد: " & dr("n")
                End If
                ' Reverse order splits on ">" and joins the parts backwards, with no separator
                ' after the last one. "A>B>C" with separator " / " gives "C / B / A". Without
                ' reversing, ">" is replaced only when the separator differs from it.
                If chkIsSecFullPath.Checked Then
                    Dim txtseperator As String = txtFullPathSep.Text
                    Dim secfullpath As String = mdlDB.sd(dr("p")).ToString.Trim
                    If Not secfullpath.Equals("") Then
                        If chkIsReverseFullPath.Checked Then
                            Dim strArray() As String = Split(secfullpath, ">")
                            secfullpath = ""
                            Dim UBI As Integer = UBound(strArray)
                            Dim lBI As Integer = LBound(strArray)
                            For ArrayI = UBI To lBI Step -1
                                secfullpath = secfullpath & strArray(ArrayI) & IIf(ArrayI > LBound(strArray), txtseperator, "")
                            Next
                        Else
                            If Not txtseperator.Equals(">") Then
                                secfullpath = MReplace(secfullpath, ">", txtseperator)
                            End If
                        End If
                        dr("p") = secfullpath
                    End If
                End If

                If dtPlans IsNot Nothing Then
                    ' Limits the plan table to the current section. Each matching plan adds one
                    ' line: the caption, one label for planstate 1 and another otherwise, and the
                    ' username when requested.
                    dtPlans.DefaultView.RowFilter = "id=" + dr("secId").ToString.Trim
                    sPlan.Clear()
                    usrp = ""
                    For Each drr As DataRowView In dtPlans.DefaultView
                        usrp = ""
                        If chkIsShowUsername.Checked Then usrp = "-" + drr("u").ToString.Trim
                        sPlan.Append(drr("caption").ToString.Trim + "(" & IIf(drr("ps").ToString.Trim.Equals("1"), "اصلي", "فرعي") & usrp & ")" & vbCrLf)
                    Next
                    dr("PlansCap") = sPlan.ToString
                End If
                If dtLawEffectives IsNot Nothing Then
                    ' Matches notes on this section and whole-law notes. The latter have f_lwsecid
                    ' 0 because the lookup query applies isnull.
                    dtLawEffectives.DefaultView.RowFilter = "f_lwlawid =" + dr("id").ToString.Trim + " AND (f_lwsecid =" + dr("secId").ToString.Trim + " OR f_lwsecid =0) "
                    sPlan.Clear()
                    Dim sStatus As New System.Text.StringBuilder("")
                    For Each drr As DataRowView In dtLawEffectives.DefaultView
                        ' Beep sounds when a view row's ids differ from the current row. This
                        ' includes every whole-law note, since its f_lwsecid is 0.
                        If (Not drr("f_lwlawid").ToString.Trim.Equals(dr("id").ToString.Trim)) OrElse (Not drr("f_lwsecid").ToString.Trim.Equals(dr("secId").ToString.Trim)) Then
                            Beep()
                        End If
                        Dim sPlanEffectiveCurrent As New System.Text.StringBuilder("")
                        ' Each note entry starts with the revision type caption, plus the note's
                        ' username when requested.
                        sPlanEffectiveCurrent.Append(mdlDB.sd(drr("tc")).ToString.Trim & IIf(chkIsShowUsername.Checked, "(" + mdlDB.sd(drr("u")).ToString.Trim + ")", ""))
                        If chkIsStatus.Checked Then
                            ' Status keeps each revision type caption once, checked by a substring
                            ' test on the text built so far.
                            If Not sStatus.ToString.Contains(mdlDB.sd(drr("tc")).ToString.Trim + vbCrLf) Then
                                sStatus.Append(mdlDB.sd(drr("tc")).ToString.Trim + vbCrLf)
                            End If
                        End If
                        If chkIsNasekhNote.Checked AndAlso Not mdlDB.sd(drr("n")).ToString.Trim.Equals("") Then
                            sPlanEffectiveCurrent.Append(" يادداشت تنقيحي: " & IIf(chkIsShowUsername.Checked, "(" + mdlDB.sd(drr("u")).ToString.Trim + ")", "") & mdlDB.sd(drr("n")).ToString.Trim & vbCrLf)
                        End If

                        ' Effect details are added when the effective law caption is requested and
                        ' present, or when approver or section text is requested. The effective
                        ' section path is reversed or re-separated by the same rules as the
                        ' section path.
                        If (chkIsNasekh_law.Checked AndAlso Not mdlDB.sd(drr("c")).ToString.Trim.Equals("")) OrElse chkIsNasekh_approver.Checked OrElse chkIsNasekh_SecText.Checked Then
                            Dim fullpathEffect As String = mdlDB.sd(drr("spe")).ToString.Trim
                            If chkIsReverseFullPath.Checked Then
                                Dim strArray() As String = Split(fullpathEffect, ">")
                                fullpathEffect = ""
                                Dim UBI As Integer = UBound(strArray)
                                Dim lBI As Integer = LBound(strArray)
                                For ArrayI = UBI To lBI Step -1
                                    fullpathEffect = fullpathEffect & strArray(ArrayI) & IIf(ArrayI > LBound(strArray), txtFullPathSep.Text, "")
                                Next
                            Else
                                If Not txtFullPathSep.Text.Equals(">") Then
                                    fullpathEffect = MReplace(fullpathEffect, ">", txtFullPathSep.Text)
                                End If
                            End If
                            sPlanEffectiveCurrent.Append(IIf(fullpathEffect.Trim.Equals(""), "", " بـمـوجــب " + fullpathEffect + " ") & IIf(chkIsNasekh_law.Checked, mdlDB.sd(drr("c")).ToString.Trim, "") & IIf(mdlDB.sd(drr("ad")).ToString.Trim.Equals(""), "", "  مورخ " + mdlDB.sd(drr("ad")).ToString.Trim) _
                                                & IIf(chkIsNasekh_approver.Checked, IIf(mdlDB.sd(drr("a")).ToString.Trim.Equals(""), "", "  مصوب: " + mdlDB.sd(drr("a")).ToString.Trim), "") & vbCrLf _
                                                    & IIf(chkIsNasekh_SecText.Checked, mdlDB.sd(drr("ste")).ToString.Trim + vbCrLf, ""))
                            ' c1, p1 and st1 are overwritten by every qualifying note, so after
                            ' the loop they hold the values of the last such note in sort order.
                            dr("c1") = mdlDB.sd(drr("c")).ToString.Trim & IIf(mdlDB.sd(drr("ad")).ToString.Trim.Equals(""), "", "  مورخ " + mdlDB.sd(drr("ad")).ToString.Trim) _
                                             & IIf(chkIsNasekh_approver.Checked, IIf(mdlDB.sd(drr("a")).ToString.Trim.Equals(""), "", "  مصوب: " + mdlDB.sd(drr("a")).ToString.Trim), "") & vbCrLf
                            dr("p1") = fullpathEffect
                            dr("st1") = mdlDB.sd(drr("ste")).ToString.Trim
                        End If
                        ' An entry already contained in sPlan is skipped with a Beep. A dashed
                        ' line separates entries once sPlan has any content.
                        If sPlanEffectiveCurrent.Length > 0 Then
                            If Not sPlan.ToString.Contains(sPlanEffectiveCurrent.ToString.Trim) Then
                                If sPlan.Length > 1 Then sPlan.Append("-------------------------------------" + vbCrLf)
                                sPlan.Append(sPlanEffectiveCurrent.ToString.Trim + vbCrLf)
                            Else
                                Beep()
                            End If
                        End If
                    Next
                    If chkIsStatus.Checked Then
                        dr("Status") = sStatus.ToString
                    End If
                    dr("LawNote") = sPlan.ToString
                    ' The joined note text passes through getPersianAlphabetic, then both "<br/>"
                    ' and "<br>" become line breaks.
                    dr("LawNote") = MReplace(MReplace(getPersianAlphabetic(mdlDB.sd(dr("LawNote"))), "<br/>", vbCrLf), "<br>", vbCrLf)
                End If
                If chkIsShoSectionText.Checked Then
                    dr("st") = MReplace(MReplace(getPersianAlphabetic(mdlDB.sd(dr("st"))), "<br/>", vbCrLf), "<br>", vbCrLf)
                End If
                ' Ends the edit of the row before the next one is processed.
                dr.EndEdit()
                ' Shows per-row progress together with the running law and section counts,
                ' yielding to the UI after each row.
                Me.Text = capForm + " - در حال پردازش اطلاعات لطفا منتظر بمانيد .... " + rowsProcessed.ToString.Trim + " از تعداد کل " + rowsFound.ToString.Trim + " - " + cmbPlan.SelectedItem("caption").ToString.Trim + " ( تعداد مصوبه : " + lawCount.ToString.Trim + " تعداد مواد و تبصره و ...: " + sectionCount.ToString.Trim + " )"
                Application.DoEvents()
            Next
            ' Only the view is filtered, to rows whose LawNote is empty after trimming. The table
            ' keeps every row, and the filter needs the LawNote column to exist.
            If chkShowOnlyEmptyPhase2And3.Checked AndAlso dtPlanSect.Columns.Contains("LawNote") Then
                dtPlanSect.DefaultView.RowFilter = " Trim(IsNull(LawNote,''))='' "
            End If
            setGridDT(dtPlanSect)
            ' The lower panel is collapsed unless section text was requested.
            splContent.Panel2Collapsed = Not chkIsShoSectionText.Checked
        Catch er As Exception
            ' Reports any failure in the steps above. Rows already processed stay as they are, and
            ' the final caption below still runs.
            MsgBox(er.Message, MsgBoxStyle.Critical, "")
        End Try

        ' Runs after the Try, so it also runs when an exception ended the loop early. rowsFound is
        ' the row total and rowsProcessed the rows processed; the processed count is shown only
        ' when they differ. It is not reached after the Exit Sub for an invalid plan.
        Me.Text = v_capForm + " - " + cmbPlan.SelectedItem("caption").ToString.Trim + " ( تعداد مصوبه : " + lawCount.ToString.Trim + " تعداد مواد و تبصره و ...: " + sectionCount.ToString.Trim + " ) == (  " + "تعداد نمایش داده شده : " + rowsFound.ToString.Trim & IIf(Not rowsFound = rowsProcessed, " و " & "تعداد پردازش شده: " + rowsProcessed.ToString.Trim, "") & " ) "
        ' Lets the final caption paint right away.
        Application.DoEvents()
    End Sub
   
End Class
