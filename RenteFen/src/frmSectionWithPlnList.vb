' Lists law sections that carry plan codes, loading rows from lwlawplan joined to lwsectionf and
' lwlaw, rewriting each row in memory, and binding the result to dgv1. There are two loaders.
' showApprovedCodification calls searchLetterPlan for the plans linked to one plan letter.
' btnSearch calls search, which builds SQL fragments from every filter control and can also attach
' plan captions and notes. Both loaders hand the finished table to setGridDT. changeFilter and the
' empty-note checkbox then filter that same table in memory, each keeping its own condition in a
' Tag (dgv1.Tag and chkShowOnlyEmptyPhase2And3.Tag) so the other can rebuild the combined
' RowFilter. The Load handler must run before any search, because it fills cmbPlan and the
' selection lists and captures the base caption in v_capForm.
Imports System.Text

Public Class frmSectionWithPlnList
    ''' <summary>
    ''' Base window caption. Load reassigns it from Text once the controls are filled. Every
    ''' progress message is appended to this value, and the final caption restores it, so progress
    ''' text never builds up across searches.
    ''' </summary>
    Dim v_capForm As String = Me.Text

    ''' <summary>
    ''' Prefix added to the trace tag that searchLetterPlan passes to getDT and to the caller names
    ''' handed to the related-candidate form. It is empty unless the opener sets it.
    ''' </summary>
    Public v_callerName As String = ""

    ''' <summary>
    ''' Trims the letter id, collapses splMain.Panel1 (the filter area) because this mode ignores
    ''' the filter controls, then loads the rows. Any exception is swallowed, and the cursors are
    ''' restored afterward either way.
    ''' </summary>
    Public Sub showApprovedCodification(ByVal a_letterId As String)
        Try
            a_letterId = a_letterId.Trim
            splMain.Panel1Collapsed = True
            searchLetterPlan(a_letterId)
        Catch ex As Exception

        End Try
        DefCursor(Me)
        DefCursorMDI()
    End Sub

    ''' <summary>
    ''' Loads every coded section whose plan row is linked to the given plan letter, with no user,
    ''' status, date or plan-hierarchy filters. It always adds the isProtocol column and always
    ''' selects the full path and section text. Val turns the id into a number before it enters the
    ''' SQL, so "12abc" becomes 12 and non-numeric text becomes 0.
    ''' </summary>
    Private Sub searchLetterPlan(ByVal a_lwplanletterid As String)
        Dim t_preCaller As String = v_callerName + Me.Name + ".searchLetterPlan.letterId." + a_lwplanletterid
        Dim tmpCapForm As String = v_capForm
        Dim rowCountAll As Integer = 0
        Dim rowCountSelected As Integer = 0
        Dim strSQL As String

        ' Clears the section-text browser so it cannot show text from a row of the previous
        ' result.
        DisplayHtml("<div dir='rtl'>  </div>", wb1, True)
        WaitCursor(Me)
        WaitCursor(g_mdiForm)
        Try

            ' Empties the old table first so the grid shows no stale rows while loading. A failure
            ' here, for example a DataSource that is not a DataTable, is ignored.
            If (Not dgv1.DataSource Is Nothing) Then
                Try
                    CType(dgv1.DataSource, DataTable).Rows.Clear()
                Catch ex As Exception

                End Try
            End If


            ' The caption serves as the progress display. DoEvents lets the window repaint,
            ' because the whole load runs on the UI thread.
            Me.Text = tmpCapForm + " - در حال بارگذاري اطلاعات مصوبات داراي پلن لطفا منتظر بمانيد .... "
            Application.DoEvents()
            Application.DoEvents()

            ' The short aliases (n, c, d, ap, lt, td, secId, o, sn, p, st) are the column names
            ' that the row loop, the grid columns, the RowFilter strings, the context menus and
            ' the export all use. isnull maps a missing law type to 0 and missing plan text to an
            ' empty string.
            strSQL = " select distinct l.id,l.lawno n,l.caption c,l.APPROVEDATELast d, " _
                    & " l.approverdesc ap , isnull(l.f_lwlawtypeid,0) lt "
            strSQL = strSQL + "  ,isnull(pl.sectext,'') td "
            strSQL = strSQL + "  ,ls.id secId,ls.textorder o ,ls.stateno sn ,ls.fullpath p ,ls.sectiontext st "
            strSQL = strSQL + " from lwlawplan pl  "
            ' A plan row qualifies only if its id appears in lwlawplan_planletter for this letter.
            ' The link table is read inside the join condition, so sections without such a plan
            ' row never appear.
            strSQL = strSQL + " inner join lwsectionf ls on  pl.f_lwlawsecid=ls.id AND pl.id in (select f_lwlawplanid from  lwlawplan_planletter where f_lwplanletterid=" & Val(a_lwplanletterid).ToString & ") "
            strSQL = strSQL + " inner join lwlaw l on ls.f_lwlawid=l.id "
            ' Rows come out by approval date, then by section text order and state number within
            ' the same date.
            strSQL = strSQL & " order by  l.APPROVEDATELast asc,ls.textorder,ls.stateno "

            Dim dtSearch As DataTable = getDT(strSQL, t_preCaller + ".getPlanSectTextAll")


            ' Me.Tag keeps the executed SQL so the export handler can write it to the log.
            Me.Tag = strSQL
            ' An empty dgv1.Tag means no text filter is active. changeFilter and the empty-note
            ' checkbox read this value.
            dgv1.Tag = ""


            ' This mode always shows the protocol column, so isProtocol is added to the table
            ' before the loop writes to it.
            chkIsProtocol.Checked = True
            If chkIsProtocol.Checked = True Then
                dtSearch.Columns.Add("isProtocol", GetType(Boolean))
                colIsProtocol.Visible = True
            Else
                colIsProtocol.Visible = False
            End If


            Me.Text = tmpCapForm + " - در حال پردازش اطلاعات لطفا منتظر بمانيد .... "
            Application.DoEvents()
            Application.DoEvents()


            ' rowCountSelected is the number of fetched rows and rowCountAll counts the rows
            ' processed. The two differ only if an exception stops the loop early, and the final
            ' caption then shows both.
            rowCountAll = 0
            rowCountSelected = dtSearch.Rows.Count
            For Each t_row As DataRow In dtSearch.Rows
                rowCountAll = rowCountAll + 1
                ' Law type 5 gets a marker appended to its caption and isProtocol True. Every
                ' other type, including a null type mapped to 0, gets False.
                If t_row("lt") = 5 Then
                    t_row("c") = t_row("c") & " (موافقتنامه) " & vbCrLf
                    If chkIsProtocol.Checked = True Then
                        t_row("isProtocol") = True
                    End If
                Else
                    If chkIsProtocol.Checked = True Then
                        t_row("isProtocol") = False
                    End If
                End If


                ' The approval date and approver are folded into the caption cell, so the single
                ' caption column shows all three on separate lines.
                t_row("c") = t_row("c") & vbCrLf & " تاريخ تصويب: " & t_row("d") & vbCrLf & " مرجع تصويب: " & t_row("ap")

                ' Normalises the section text with getPersianAlphabetic and turns both <br/> and
                ' <br> into CRLF, so the grid cell shows line breaks instead of tags.
                t_row("st") = MReplace(MReplace(getPersianAlphabetic(CStr(sd(t_row("st")))), "<br/>", vbCrLf), "<br>", vbCrLf)

                ' Commits the edits to each row before the next iteration.
                t_row.EndEdit()
                Me.Text = tmpCapForm + " - در حال پردازش اطلاعات لطفا منتظر بمانيد .... " & rowCountAll.ToString.Trim & " از تعداد کل " & rowCountSelected.ToString.Trim
                Application.DoEvents()
            Next

            ' Binding happens only after all rows are rewritten, so the grid never displays a
            ' half-processed table.
            setGridDT(dtSearch)

            ' The section-text pane (Panel2) is visible only while the section-text checkbox is
            ' ticked.
            splContent.Panel2Collapsed = Not chkIsShoSectionText.Checked
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical)
        End Try
        ' Example: 40 rows fetched and an exception at row 12 gives a caption with 40 shown and 12
        ' processed. When the loop completes, only the shown count appears.
        Me.Text = v_capForm + " (  تعداد نمایش داده شده : " & rowCountSelected.ToString.Trim & Iif(Not rowCountSelected = rowCountAll, " و تعداد پردازش شده: " & rowCountAll.ToString.Trim, "") & " ) "
        DefCursor(Me)
        DefCursorMDI()
    End Sub

    ''' <summary>
    ''' The search itself does not restore cursors on its own exit paths, so this handler sets and
    ''' clears them around the call.
    ''' </summary>
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        WaitCursor(Me)
        WaitCursor(g_mdiForm)
        search()
        DefCursor(Me)
        DefCursor(g_mdiForm)
    End Sub

    ''' <summary>
    ''' Builds the main section query from the filter controls, optionally loads plan captions
    ''' (dtPlan) and notes (dtNasekh), then writes per-row caption, plan and note text into the
    ''' table in memory. It also stores two SQL strings for other handlers: its main query in Me.Tag
    ''' and an approval query in btnApprovedLetter.Tag.
    ''' </summary>
    Private Sub search()
        Dim t_preCaller As String = Me.Name + ".search."
        Dim tmpCapForm As String = v_capForm
        Dim rowCountAll As Integer = 0
        Dim rowCountSelected As Integer = 0
        Dim strWhere As String, strWhereted As String, strWherelc As String
        Dim strSQLDesc As String
        Dim strUserSelected As String, strUserNotSelected As String, strUserRelatedSelected As String, strUserRelatedNotSelected As String
        Dim strStatusNotSelected As String = ""
        Dim strTanghihSelected As String = "", strTanghihNot As String = ""
        Dim strTanghihRelated As String
        Dim strStructureNotSelected As String = ""

        DisplayHtml("<div dir='rtl'>  </div>", wb1, True)
        WaitCursor(Me)
        WaitCursor(g_mdiForm)

        Try

            If (Not dgv1.DataSource Is Nothing) Then
                Try
                    CType(dgv1.DataSource, DataTable).Rows.Clear()
                Catch ex As Exception

                End Try
            End If

            strWhere = ""
            strWhereted = ""
            strWherelc = ""
            ' The two user lists are read by usrname and filter lwlawplan.username. The two
            ' relation lists are read without a field name and are matched against
            ' lwlawnote.f_aipuserid.
            strUserSelected = lstUser.getSelected("usrname", True, ",")
            strUserNotSelected = lstUserNot.getSelected("usrname", True, ",")
            strUserRelatedSelected = lstUserRelation.getSelected("", False, ",")
            strUserRelatedNotSelected = lstUserRelationNot.getSelected("", False, ",")

            ' If a list's selection string contains "-1", the list is replaced by
            ' g_UserCurr.dtUserListSameGroupWC output: usernames for the plan-user lists and ids
            ' for the relation lists.
            If lstUser.getSelected("", False, ",").Contains("-1") Then
                strUserSelected = g_UserCurr.dtUserListSameGroupWC("usrname", True)
            End If

            If lstUserNot.getSelected("", False, ",").Contains("-1") Then
                strUserNotSelected = g_UserCurr.dtUserListSameGroupWC("usrname", True)
            End If

            If lstUserRelation.getSelected("", False, ",").Contains("-1") Then
                strUserRelatedSelected = g_UserCurr.dtUserListSameGroupWC("id", False)
            End If

            If lstUserRelationNot.getSelected("", False, ",").Contains("-1") Then
                strUserRelatedNotSelected = g_UserCurr.dtUserListSameGroupWC("id", False)
            End If
            ' Exclusion fragments start with AND and are later appended to the ON clause of the
            ' lwsectionf join. On that inner join they drop rows just as a WHERE condition would.
            ' Excluded users remove a section if any live plan row (recstate not -1) by them
            ' exists.
            If Not strUserNotSelected.Trim.Equals("") Then
                strUserNotSelected = " AND ls.id not in (select f_lwlawsecid from lwlawplan where recstate<>-1 and username in (" + strUserNotSelected + ")) "
            End If
            If Not strUserRelatedNotSelected.Trim.Equals("") Then
                strUserRelatedNotSelected = " AND ls.id not in (select f_lwsecid from lwlawnote where f_aipuserid in (" + strUserRelatedNotSelected + ")) "
            End If

            ' The chosen statuses are excluded from both the law's last status and the section's
            ' own status. A row must avoid the list on both sides to stay.
            strStatusNotSelected = ucStatusList.getSelected("", False, ",")
            If Not strStatusNotSelected.Trim.Equals("") Then
                If strStatusNotSelected.Contains("7") Then
                    strStatusNotSelected = "  AND  (l.F_CMBASETABLEID_LASTSTATUS not in (" + strStatusNotSelected + ")  AND ls.F_CMBASETABLEID_SECTIONSTATUS not in (" + strStatusNotSelected + ")  )  "

                Else
                    strStatusNotSelected = "  AND  (l.F_CMBASETABLEID_LASTSTATUS not in (" + strStatusNotSelected + ")  AND ls.F_CMBASETABLEID_SECTIONSTATUS not in (" + strStatusNotSelected + ")  )  "
                End If
            End If

            ' Adds an extra inner join to lwlawstructure, so sections without a structure row also
            ' drop out. isnull turns a missing section type into 0, so selecting 0 removes untyped
            ' structures.
            strStructureNotSelected = ucStructure.getSelected("", False, ",")
            If Not strStructureNotSelected.Trim.Equals("") Then
                strStructureNotSelected = "  INNER JOIN lwlawstructure sr on ls.F_LWLAWSTRUCTUREID=sr.ID AND   isnull(sr.F_BASETABLEID_SECTIONTYPE,0) not in ( " + strStructureNotSelected + ")   "

            End If


            ' strTanghihRelated keeps the raw id list before strTanghihSelected is overwritten
            ' with SQL. The note query built later needs the plain ids.
            strTanghihSelected = lstTanghih.getSelected("", False, ",")
            strTanghihNot = lstTanghihNot.getSelected("", False, ",")
            strTanghihRelated = strTanghihSelected
            ' A section is excluded if it has its own note of an excluded type. It is also
            ' excluded if its law has a law-level note (f_lwsecid null or ≤ 0) of such a type,
            ' which removes every section of that law.
            If Not strTanghihNot.Trim.Equals("") Then
                strTanghihNot = " AND ls.id not in (select isnull(f_lwsecid,0) from lwlawnote where f_lwlawtanghihid in (" + strTanghihNot + ")  and isnull(f_lwsecid,0)>0  )  " & _
                             "  AND  ls.id not in (select id from lwsectionf where f_lwlawid in (select f_lwlawid from lwlawnote where f_lwlawtanghihid in (" + strTanghihNot + ") and isnull(f_lwsecid,0)<=0 ))  "

            End If


            ' A section qualifies through a note of a chosen type on itself, or through a
            ' law-level note of a chosen type on its law.
            If Not strTanghihSelected.Trim.Equals("") Then
                If strUserRelatedSelected.Trim.Equals("") Then
                    ' With no relation users chosen, notes of the chosen types count regardless of
                    ' who wrote them.
                    strTanghihSelected = " And ( pl.f_lwlawsecid " & _
                                            "In (Select f_lwsecid from lwlawnote where  f_lwlawtanghihid In (" + strTanghihSelected + ") " & _
                                          ") Or pl.f_lwlawsecid In (Select id from lwsectionf where f_lwlawid In (Select f_lwlawid from lwlawnote where  isnull(f_lwsecid,0)<=0  And  f_lwlawtanghihid In (" + strTanghihSelected + ") " & _
                                        ")  )         )"
                Else
                    ' With relation users chosen, only their notes count, in both the
                    ' section-level and the law-level branch.
                    strTanghihSelected = " And (pl.f_lwlawsecid " & _
                                            "In (Select f_lwsecid from lwlawnote where  f_aipuserid In (" + strUserRelatedSelected + ") And  f_lwlawtanghihid In (" + strTanghihSelected + ") " & _
                                          ")  Or pl.f_lwlawsecid In (Select id from lwsectionf where f_lwlawid In (Select f_lwlawid from lwlawnote where   isnull(f_lwsecid,0)<=0  And   f_aipuserid In (" + strUserRelatedSelected + ") And  f_lwlawtanghihid In (" + strTanghihSelected + ") " & _
                                        ")  )           ) "
                End If

            End If


            ' Single quotes are doubled because the dates are pasted into SQL string literals.
            Dim strDateF As String = txtDateF.Text.Trim().Replace("'", "''")
            Dim strDateT As String = txtDateTo.Text.Trim().Replace("'", "''")
            Dim strDateFc As String = txtDateFCode.Text.Trim().Replace("'", "''")
            Dim strDateTc As String = txtDateTCode.Text.Trim().Replace("'", "''")
            Dim strDate As String = "", strDatec As String = ""

            ' With only From F, the fragment is " l.APPROVEDATELast>='F'". With only To T, it is
            ' "<='T'" without a leading and. With both, the two parts are joined by and. With
            ' neither, it is empty.
            strDate = Iif(strDateF.Equals(""), "", " l.APPROVEDATELast>='" & strDateF & "'") _
                & Iif(strDateT.Equals(""), "", IIf(strDateF.Equals(""), " l.APPROVEDATELast<='" & strDateT & "'", " and l.APPROVEDATELast<='" & strDateT & "'"))

            ' Same pattern for the plan row's registration date. Load puts today's value in both
            ' boxes, so an untouched search covers only codes registered on that value.
            strDatec = Iif(strDateFc.Equals(""), "", " pl.regdate>='" & strDateFc & "'") _
                & Iif(strDateTc.Equals(""), "", IIf(strDateFc.Equals(""), " pl.regdate<='" & strDateTc & "'", " and pl.regdate<='" & strDateTc & "'"))

            ' A valid plan selection is required. Without one, the else branch shows a message and
            ' leaves before any query runs.
            If Not cmbPlan.SelectedItem Is Nothing AndAlso Not cmbPlan.SelectedValue Is Nothing AndAlso Not IsDBNull(cmbPlan.SelectedItem) Then
                ' cmbPlan.Tag keeps the plan id used by this search. showNaskh later passes it on
                ' as v_lwplanId.
                cmbPlan.Tag = cmbPlan.SelectedValue
                ' The hierarchy LIKE matches the chosen plan and every plan whose comma-wrapped
                ' hierarchy contains its id. Example: for id 7, ",1,7,15," matches and ",1,17,"
                ' does not.
                strWhere = ( _
                    Iif(strUserSelected.Trim.Equals(""), "", " AND pl.username in (" + strUserSelected + ")") _
                    & " AND pl.F_lwplanID in (select id from lwplan where hierarchy like '%," & cmbPlan.SelectedValue.ToString.Trim & ",%') " _
                    & Iif(strDate.Trim.Equals(""), "", " AND " + strDate) _
                    & Iif(strDatec.Trim.Equals(""), "", " AND " + strDatec))
                ' The plan-caption query covers sections coded under exactly the chosen plan. For
                ' those sections it lists codes from plans under the chosen plan's parent when the
                ' plan has one, so sibling plans show up. A parent value of null, "", "0" or the
                ' text "null" counts as no parent.
                If Not IsDBNull(cmbPlan.SelectedItem("F_ParentID")) AndAlso Not sd(cmbPlan.SelectedItem("F_ParentID")).ToString.Trim.Equals("null") AndAlso Not sd(cmbPlan.SelectedItem("F_ParentID")).ToString.Trim.Equals("") AndAlso Not sd(cmbPlan.SelectedItem("F_ParentID")).ToString.Trim.Equals("0") Then
                    ' Parent case: the hierarchy test uses F_ParentID, and the optional user
                    ' filter is applied to the caption rows too.
                    strWhereted = " where  lp.f_lwlawsecid in (select f_lwlawsecid from lwlawplan where f_lwplanid =" + cmbPlan.SelectedValue.ToString.Trim + ") and  ( p.hierarchy like '%," & _
                                cmbPlan.SelectedItem("F_ParentID").ToString.Trim & ",%') " & Iif(strUserSelected.Trim.Equals(""), "", " AND lp.username in (" + strUserSelected + ")  ")
                Else
                    ' No-parent case: the hierarchy test uses the chosen plan id itself.
                    strWhereted = " where  lp.f_lwlawsecid in (select f_lwlawsecid from lwlawplan where f_lwplanid =" + cmbPlan.SelectedValue.ToString.Trim + ") and  ( p.hierarchy like '%," & _
                                cmbPlan.SelectedValue.ToString.Trim + ",%') " & Iif(strUserSelected.Trim.Equals(""), "", " AND lp.username in (" + strUserSelected + ")  ")
                End If

                ' This filter builds the note query. Notes are limited to the chosen relation
                ' users, or to any user id found in NORVEVIAUser. The revision filter is added only
                ' when chkHasOtherNaskh is unchecked. A note qualifies if its section carries a
                ' code under this plan, or if it is law-level on a law with such a section.
                strWherelc = " where  ( " _
                    & Iif(strUserRelatedSelected.Trim.Equals(""), "   n.f_aipuserid in (select id from NORVEVIAUser)  ", " n.f_aipuserid in (" + strUserRelatedSelected + ")  ") _
                    & "  AND " _
                    & Iif(chkHasOtherNaskh.Checked, "", Iif(strTanghihRelated.Trim.Equals(""), "", " n.f_lwlawtanghihid in (" + strTanghihRelated + ") AND ")) _
                    & " ( n.f_lwsecid in (select distinct f_lwlawsecid from lwlawplan where f_lwplanid in  (select id from lwplan where hierarchy like '%," _
                    & cmbPlan.SelectedValue.ToString.Trim _
                    & ",%') )  OR  (isnull(n.f_lwsecid,0)<=0  AND  n.f_lwlawid in (select distinct f_lwlawid from lwsectionf where id in (  select distinct f_lwlawsecid from lwlawplan where f_lwplanid in  (select id from lwplan where hierarchy like '%," _
                    & cmbPlan.SelectedValue.ToString.Trim _
                    & ",%')  )) )  ))  "
            Else
                ' No SQL is built or run when the plan choice is invalid.
                MsgBox("لطفا کد/پلان را بصورت درست و صحيح انتخاب فرمائيد", vbCritical, "انتخاب نادرست پلان")
                Exit Sub
            End If


            ' planstate 1 is a primary code and 2 a secondary one, the same values changePlan
            ' sends. The filter applies only when exactly one of the two boxes is ticked. Both
            ' ticked or both unticked adds nothing.
            Dim strWhereIsPConditions As String
            strWhereIsPConditions = ""
            If chkIsPrinplan.Checked = Not chkIsSecplan.Checked Then
                If chkIsPrinplan.Checked Then
                    strWhereIsPConditions = " AND pl.planstate=1 "
                Else
                    strWhereIsPConditions = " AND pl.planstate=2 "
                End If
            End If
            Me.Text = tmpCapForm + " - در حال بارگذاري اطلاعات مصوبات داراي پلن لطفا منتظر بمانيد .... "
            Application.DoEvents()
            Application.DoEvents()

            ' p and st are selected only when their checkboxes are ticked. This is why
            ' changedCell, changePlan, showNaskh and changeFilter test Columns.Contains before
            ' touching them.
            strSQLDesc = " select distinct l.id,l.lawno n,l.caption c,l.APPROVEDATELast d, " _
                    & " l.approverdesc ap , isnull(l.f_lwlawtypeid,0) lt "
            strSQLDesc = strSQLDesc + "  ,isnull(pl.sectext,'') td "


            strSQLDesc = strSQLDesc & "  ,ls.id secId,ls.textorder o ,ls.stateno sn " & Iif(chkIsSecFullPath.Checked, ",ls.fullpath p ", "") & Iif(chkIsShoSectionText.Checked, ",ls.sectiontext st ", "")


            strSQLDesc = strSQLDesc + " from lwlawplan pl  "
            ' Every fragment appended here starts with AND, so together they extend the ON
            ' condition of the section join. Empty fragments add nothing.
            strSQLDesc = strSQLDesc + " inner join lwsectionf ls on  pl.f_lwlawsecid=ls.id " + strTanghihSelected + strUserNotSelected + strTanghihNot + strUserRelatedNotSelected
            strSQLDesc = strSQLDesc + strStructureNotSelected

            ' When both protocol boxes have the same state, law type is not filtered. Only
            ' protocol ticked keeps type 5, and only not-protocol ticked keeps the other types.
            If chkIsProtocolNOT.Checked = chkIsProtocol.Checked Then
                strSQLDesc = strSQLDesc + " inner join lwlaw l on ls.f_lwlawid=l.id " + strStatusNotSelected
            ElseIf chkIsProtocol.Checked Then
                strSQLDesc = strSQLDesc + " inner join lwlaw l on ls.f_lwlawid=l.id  and isnull(l.f_lwlawtypeid,0) = 5 " + strStatusNotSelected
            Else
                strSQLDesc = strSQLDesc + " inner join lwlaw l on ls.f_lwlawid=l.id  and isnull(l.f_lwlawtypeid,0) <>5 " + strStatusNotSelected
            End If


            ' Plan rows with recstate -1 are always excluded here and in the other plan queries.
            strSQLDesc = strSQLDesc & " where pl.recstate<>-1 " & strWhereIsPConditions & strWhere

            ' l.id sits between the date and the text order, so sections of different laws
            ' approved on the same date do not interleave.
            strSQLDesc = strSQLDesc & " order by  l.APPROVEDATELast asc,l.id,ls.textorder,ls.stateno "


            Dim dtSearch As DataTable = getDT(strSQLDesc, t_preCaller + "getPlanSectTextAll")


            ' Me.Tag keeps this query for the export log.
            Me.Tag = strSQLDesc
            dgv1.Tag = ""
            ' Query for the approve-and-send form: the plan row ids and usernames under the same
            ' plan, date, plan-state, chosen-type and status filters. It omits the user,
            ' note-type, relation and structure exclusions. Its protocol test only drops type 5
            ' when the protocol box is unticked.
            Dim strSQLPlanUserForBtnApproved As String = " select pl.id,pl.username u "
            strSQLPlanUserForBtnApproved = strSQLPlanUserForBtnApproved + " from lwlawplan pl  "
            strSQLPlanUserForBtnApproved = strSQLPlanUserForBtnApproved + " inner join lwsectionf ls on  pl.f_lwlawsecid=ls.id " + strTanghihSelected
            strSQLPlanUserForBtnApproved = strSQLPlanUserForBtnApproved _
            & " inner join lwlaw l on ls.f_lwlawid=l.id " & Iif(chkIsProtocol.Checked, "", "  and isnull(l.f_lwlawtypeid,0) <>5 ") & strStatusNotSelected
            strSQLPlanUserForBtnApproved = strSQLPlanUserForBtnApproved & " where pl.recstate<>-1 " & strWhereIsPConditions & strWhere
            ' btnApprovedLetter_Click reads this Tag and refuses to continue while it is empty, so
            ' it depends on a search having run first.
            btnApprovedLetter.Tag = strSQLPlanUserForBtnApproved

            ' Optional columns exist in the table only when requested. The row loop writes to them
            ' only when their source table was loaded or their checkbox is ticked.
            If chkIsShowPlanCaps.Checked = True Then
                dtSearch.Columns.Add("PlansCap", GetType(String))
                colPlansCap.Visible = True
            Else
                colPlansCap.Visible = False
            End If

            If chkIsNasekh.Checked = True OrElse chkIsNote.Checked = True Then
                dtSearch.Columns.Add("LawNote", GetType(String))
                colLawNote.Visible = True
            Else
                colLawNote.Visible = False
            End If

            If chkIsProtocol.Checked = True Then
                dtSearch.Columns.Add("isProtocol", GetType(Boolean))
                colIsProtocol.Visible = True
            Else
                colIsProtocol.Visible = False
            End If

            colfullpath.Visible = chkIsSecFullPath.Checked
            colsectiontext.Visible = chkIsShoSectionText.Checked

            ' dtNasekh stays Nothing unless notes or note types are requested. The row loop uses
            ' that to skip note text.
            Dim dtNasekh As DataTable = Nothing

            If chkIsNasekh.Checked = True OrElse chkIsNote.Checked Then
                Me.Text = tmpCapForm + " - در حال بارگذاري اطلاعات نسخ لطفا منتظر بمانيد .... "
                Application.DoEvents()
                Application.DoEvents()
                If chkIsNasekh.Checked = True Then
                    ' The note query text is also kept in chkIsNasekh.Tag, which the export writes
                    ' to its log afterwards.
                    chkIsNasekh.Tag = "select n.f_lwlawid,isnull(n.f_lwsecid,0) f_lwsecid, n.notetext n,isnull(tng.caption,'') tc,isnull(st.id,0) stId,isnull(st.caption,'') stCap ,isnull(le.caption,'') c, isnull(le.approverdesc,'') a,isnull(le.approvedate,isnull(le.APPROVEDATELast,'')) ad , n.username u ,isnull(lse.FULLPATH,'') spe, isnull(lse.SECTIONTEXT,'') ste  from lwlawnote n   " & Iif(chkIsNote.Checked, " left ", " inner ") & "  join lwlawtanghih tng on tng.id=n.f_lwlawtanghihid  " & Iif(chkIsNote.Checked, " left ", " inner ") & "  join lwlawstatus st on st.id=n.f_lwlawstatusid left join lwlaw le on le.id=n.f_lwlawid_eff   left join lwsectionf lse on lse.id=n.f_lwsecid_eff " & strWherelc & " order by n.f_lwlawid,le.APPROVEDATELast"
                    ' With the note-type box ticked, notes are joined to their type, status,
                    ' effecting law and effecting section. The type and status joins are inner, so
                    ' only notes that have both remain, unless the note box is also ticked, which
                    ' makes them left joins.
                    dtNasekh = getDT("select n.f_lwlawid,isnull(n.f_lwsecid,0) f_lwsecid, n.notetext n,isnull(tng.caption,'') tc,isnull(st.id,0) stId,isnull(st.caption,'') stCap ,isnull(le.caption,'') c, isnull(le.approverdesc,'') a,isnull(le.approvedate,isnull(le.APPROVEDATELast,'')) ad , n.username u ,isnull(lse.FULLPATH,'') spe, isnull(lse.SECTIONTEXT,'') ste  from lwlawnote n   " & Iif(chkIsNote.Checked, " left ", " inner ") & "  join lwlawtanghih tng on tng.id=n.f_lwlawtanghihid  " & Iif(chkIsNote.Checked, " left ", " inner ") & "  join lwlawstatus st on st.id=n.f_lwlawstatusid left join lwlaw le on le.id=n.f_lwlawid_eff   left join lwsectionf lse on lse.id=n.f_lwsecid_eff " & strWherelc & " order by n.f_lwlawid,le.APPROVEDATELast", t_preCaller + "getLawEffectives")
                Else
                    ' strWherelc is always set at this point, because the no-plan branch exits
                    ' earlier. This branch keeps only notes without any type.
                    If strWherelc.Trim.Equals("") Then strWherelc = " WHERE f_lwlawtanghihid is null " Else strWherelc = strWherelc + " AND f_lwlawtanghihid is null "
                    chkIsNasekh.Tag = "select n.f_lwlawid,isnull(n.f_lwsecid,0) f_lwsecid, n.notetext n,isnull(tng.caption,'') tc,isnull(st.id,0) stId,isnull(st.caption,'') stCap  , n.username u  from lwlawnote n  left join lwlawtanghih tng on tng.id=n.f_lwlawtanghihid left join lwlawstatus st on st.id=n.f_lwlawstatusid " + strWherelc + " order by n.f_lwlawid"
                    ' This lighter query has no effecting-law columns (c, a, ad, spe, ste). The
                    ' loop reads those only when chkIsNasekh is ticked, which cannot be the case
                    ' here.
                    dtNasekh = getDT("select n.f_lwlawid,isnull(n.f_lwsecid,0) f_lwsecid, n.notetext n,isnull(tng.caption,'') tc,isnull(st.id,0) stId,isnull(st.caption,'') stCap  , n.username u  from lwlawnote n  left join lwlawtanghih tng on tng.id=n.f_lwlawtanghihid left join lwlawstatus st on st.id=n.f_lwlawstatusid " + strWherelc + " order by n.f_lwlawid", t_preCaller + "getLawEffectives")

                End If


            End If

            Me.Text = tmpCapForm + " - در حال بارگذاري اطلاعات مواد و تبصره داراي پلن لطفا منتظر بمانيد .... "
            Application.DoEvents()
            Application.DoEvents()

            Dim dtPlan As DataTable = Nothing
            ' Caption rows per section id, ordered by plan level and order number, so each
            ' section's codes are listed in that order. The username column is selected only when
            ' it will be shown.
            If chkIsShowPlanCaps.Checked Then
                dtPlan = getDT("select distinct lp.f_lwlawsecid id,lp.planstate ps, " &
                        Iif(chkIsShowUsername.Checked, " lp.username u, ", "") &
                        " p.caption,p.planlevel,p.ordno from lwlawplan lp" &
                        " inner join lwplan p on p.id=lp.f_lwplanid AND lp.recstate<>-1  " & strWhereted & " order by p.planlevel,p.ordno", t_preCaller + "getDTPlanCap")
            End If


            Me.Text = tmpCapForm + " - در حال پردازش اطلاعات لطفا منتظر بمانيد .... "
            Application.DoEvents()
            Application.DoEvents()
            ' One builder is reused for both plan captions and notes and is cleared before each
            ' use.
            Dim tmpstr As New StringBuilder

            rowCountAll = 0
            rowCountSelected = dtSearch.Rows.Count
            For Each t_row As DataRow In dtSearch.Rows
                rowCountAll = rowCountAll + 1
                If t_row("lt") = 5 Then
                    t_row("c") = t_row("c") & " (موافقتنامه) " & vbCrLf
                    If chkIsProtocol.Checked = True Then
                        t_row("isProtocol") = True
                    End If
                Else
                    If chkIsProtocol.Checked = True Then
                        t_row("isProtocol") = False
                    End If
                End If


                t_row("c") = t_row("c") & vbCrLf & " تاريخ تصويب: " & t_row("d") & vbCrLf & " مرجع تصويب: " & t_row("ap")

                If Not dtPlan Is Nothing Then
                    ' The RowFilter narrows dtPlan's view to this section's id. Each code becomes
                    ' a line of caption plus a label, where ps "1" picks the first label and any
                    ' other value the second, with "-user" added when usernames are shown.
                    dtPlan.DefaultView.RowFilter = "id=" + t_row("secId").ToString.Trim
                    tmpstr.Clear()
                    Dim tmpPs As String = ""
                    Dim drPlanRow As DataRowView
                    For Each drPlanRow In dtPlan.DefaultView
                        tmpPs = ""

                        If chkIsShowUsername.Checked = True Then
                            tmpPs = "-" + drPlanRow("u").ToString.Trim
                        End If
                        tmpstr.Append(drPlanRow("caption").ToString.Trim & "(" & Iif(drPlanRow("ps").ToString.Trim.Equals("1"), "اصلي", "فرعي") & tmpPs & ")" & vbCrLf)
                    Next
                    t_row("PlansCap") = tmpstr.ToString
                End If


                If Not dtNasekh Is Nothing Then

                    ' Example: law 12, section 40 gives "f_lwlawid =12 AND (f_lwsecid =40 OR
                    ' f_lwsecid =0)". This picks the section's own notes plus law-level notes,
                    ' whose section id the query mapped to 0.
                    dtNasekh.DefaultView.RowFilter = "f_lwlawid =" + t_row("id").ToString.Trim + " AND (f_lwsecid =" + t_row("secId").ToString.Trim + " OR f_lwsecid =0) "
                    tmpstr.Clear()
                    Dim drNasekhRow As DataRowView
                    For Each drNasekhRow In dtNasekh.DefaultView
                        ' Law-level notes match the filter but not the section id, so each of them
                        ' triggers this beep.
                        If Not drNasekhRow("f_lwlawid").ToString.Trim.Equals(t_row("id").ToString.Trim) OrElse Not drNasekhRow("f_lwsecid").ToString.Trim.Equals(t_row("secId").ToString.Trim) Then
                            Beep()
                        End If
                        ' An entry is built from the note type caption, the optional user, the
                        ' note text, and, when note types are on, the effecting law with its
                        ' approver, date, full path and text.
                        Dim effcStr As New StringBuilder("")
                        effcStr.Append(sd(drNasekhRow("tc")).ToString.Trim() & Iif(chkIsShowUsername.Checked, "(" + sd(drNasekhRow("u")).ToString.Trim + ")", ""))
                        If Not sd(drNasekhRow("n")).ToString.Trim.Equals("") Then
                            effcStr.Append(" يادداشت تنقيحي: " & Iif(chkIsShowUsername.Checked, "(" + sd((drNasekhRow("u"))).ToString.Trim + ")", "") & sd(drNasekhRow("n")).ToString.Trim & vbCrLf)
                        End If
                        If chkIsNasekh.Checked AndAlso Not sd(drNasekhRow("c")).ToString.Trim.Equals("") Then
                            effcStr.Append(" مصوبه موخر: " + sd(drNasekhRow("c")).ToString.Trim + "  مصوب: " + sd(drNasekhRow("a")).ToString.Trim + " تاريخ: " + sd(drNasekhRow("ad")).ToString.Trim + vbCrLf + sd(drNasekhRow("spe")).ToString.Trim & " " & sd(drNasekhRow("ste")).ToString.Trim + vbCrLf)
                        End If

                        ' An empty entry is skipped. An entry whose trimmed text already appears
                        ' in this row's note text is dropped with a beep, which removes duplicates
                        ' produced by the distinct query rows.
                        If effcStr.Length > 0 Then
                            If Not tmpstr.ToString.Contains(effcStr.ToString.Trim) Then
                                tmpstr.Append(effcStr.ToString.Trim)
                                tmpstr.Append(vbCrLf + "-------------------------------------" + vbCrLf)
                            Else
                                Beep()
                            End If
                        End If


                    Next
                    ' The joined text is stored, then normalised like the section text:
                    ' getPersianAlphabetic, then <br/> and <br> turned into CRLF.
                    t_row("LawNote") = tmpstr.ToString
                    t_row("LawNote") = MReplace(MReplace(getPersianAlphabetic(CStr(sd(t_row("LawNote")))), "<br/>", vbCrLf), "<br>", vbCrLf)
                End If

                ' st exists only when the section-text box is ticked, and this guard matches that
                ' condition.
                If chkIsShoSectionText.Checked = True Then
                    t_row("st") = MReplace(MReplace(getPersianAlphabetic(CStr(sd(t_row("st")))), "<br/>", vbCrLf), "<br>", vbCrLf)
                End If

                t_row.EndEdit()
                Me.Text = tmpCapForm + " - در حال پردازش اطلاعات لطفا منتظر بمانيد .... " & rowCountAll.ToString.Trim & " از تعداد کل " & rowCountSelected.ToString.Trim
                Application.DoEvents()
            Next


            ' Applies the empty-note view during the search itself. chkShowOnlyEmptyPhase2And3.Tag
            ' is not set here, so changeFilter only picks the condition up after the checkbox
            ' handler has run.
            If chkShowOnlyEmptyPhase2And3.Checked AndAlso dtSearch.Columns.Contains("LawNote") Then

                dtSearch.DefaultView.RowFilter = " Trim(IsNull(LawNote,''))='' "

            End If

            setGridDT(dtSearch)

            ' The section-text pane is shown only when section text was selected.
            splContent.Panel2Collapsed = Not chkIsShoSectionText.Checked
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical)
        End Try
        ' This replaces the caption that setGridDT just set, so the final caption shows fetched
        ' and processed counts.
        Me.Text = v_capForm + " (  تعداد نمایش داده شده : " & rowCountSelected.ToString.Trim & Iif(Not rowCountSelected = rowCountAll, " و تعداد پردازش شده: " & rowCountAll.ToString.Trim, "") & " ) "
    End Sub


    ''' <summary>
    ''' Binds a table to dgv1 with fixed column order and lets edits through the view but no adds or
    ''' deletes. Every loader and filter path ends here, so it is also where the shown-row count is
    ''' written to the caption.
    ''' </summary>
    Private Sub setGridDT(ByRef a_dt As DataTable)
        a_dt.DefaultView.AllowNew = False
        a_dt.DefaultView.AllowEdit = True
        a_dt.DefaultView.AllowDelete = False
        ' Automatic column generation is off, so extra table columns such as lt, o or r never
        ' appear in the grid.
        dgv1.AutoGenerateColumns = False
        ' The display order is set both before and after DataSource is assigned: caption,
        ' protocol, path, section text, colSecText, plan captions, date, then the three id
        ' columns.
        colCaption.DisplayIndex = 0
        colIsProtocol.DisplayIndex = 1
        colfullpath.DisplayIndex = 2
        colsectiontext.DisplayIndex = 3
        colSecText.DisplayIndex = 4
        colPlansCap.DisplayIndex = 5
        colAPPROVEDATELast.DisplayIndex = 6

        colId.DisplayIndex = 7
        colLawNo.DisplayIndex = 8
        colsecId.DisplayIndex = 9

        dgv1.DataSource = a_dt

        dgv1.AutoGenerateColumns = False

        colCaption.DisplayIndex = 0
        colIsProtocol.DisplayIndex = 1
        colfullpath.DisplayIndex = 2
        colsectiontext.DisplayIndex = 3
        colSecText.DisplayIndex = 4

        colPlansCap.DisplayIndex = 5
        colAPPROVEDATELast.DisplayIndex = 6

        colId.DisplayIndex = 7
        colLawNo.DisplayIndex = 8
        colsecId.DisplayIndex = 9


        ' The count comes from DefaultView, so it reflects any RowFilter in force.
        Me.Text = v_capForm + " (  تعداد نمایش داده شده : " + a_dt.DefaultView.Count.ToString.Trim + " ) "
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Exports the grid table to a Word-readable HTML file through DatatableToHTML and shows the
    ''' same HTML in wb1. The export is logged before and after.
    ''' </summary>
    Private Sub btnExport2XML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport2XML.Click
        If dgv1.DataSource Is Nothing Then Exit Sub

        WaitCursor(Me)
        ' Logs the plan id and the main query stored in Me.Tag before exporting.
        insertLog_otherOP("toWord.Bef." & Me.Name & ".pln.Id." & sd(cmbPlan.SelectedValue).ToString.Trim & ".q." & Me.Tag)

        ' Every column name is followed by a comma and the list starts with one, so each name is
        ' comma-delimited on both sides, as in ",id,n,lt,". PlansCap and st join the list only
        ' when their checkbox is unticked.
        Dim strCols As String = ","

        ' The export works on a copy, so the added r column and its numbers never reach the bound
        ' table.
        Dim curDT As DataTable = dgv1.DataSource.Copy

        strCols += "id,"
        strCols += "n,"
        strCols += "lt,"
        strCols += "secId,"
        strCols += "o,"
        strCols += "sn,"
        If chkIsShowPlanCaps.Checked = False Then
            strCols += "PlansCap,"
        End If
        If chkIsShoSectionText.Checked = False Then
            strCols += "st,"
        End If
        strCols += "isProtocol,"
        strCols += "d,"
        strCols += "ap,"

        curDT.Columns.Add("r", GetType(Integer))
        Dim rc As Integer = 0
        ' r numbers the rows of the copy 1, 2, 3 in the order of its DefaultView.
        For Each pr As DataRowView In curDT.DefaultView
            rc = rc + 1
            pr("r") = rc
            pr.Row.EndEdit()
        Next
        Dim tmpFile As String = ""
        Try

            Dim f As New SaveFileDialog
            f.CheckPathExists = True
            f.Filter = "Word files (*.doc)|*.doc"

            DefCursor(Me)
            Dim ans As DialogResult = f.ShowDialog
            ' Only Yes or OK continues. Cancel exits without writing, and the cursor was already
            ' restored before the dialog.
            If (ans = Windows.Forms.DialogResult.Yes) OrElse (ans = Windows.Forms.DialogResult.OK) Then
                tmpFile = f.FileName
                WaitCursor(g_mdiForm)
                WaitCursor(Me)
                ' The header argument pairs column name and label. Plan captions and section text
                ' get headers only when their checkboxes are ticked, matching the settings table
                ' built by cntMnuExport_settings.
                Dim html As String = NORVEVIATanghihCommon.DatatableToHTML(curDT, tmpFile, "r=رديف,c=عنوان,p=ماده مرتبط" & Iif(chkIsShowPlanCaps.Checked, ",PlansCap=کد مرتبط", "") & Iif(chkIsShoSectionText.Checked, ",st=متن ماده مرتبط", "") & "," & "LawNote=مستندات و دلايل", True, "", strCols)
                DisplayHtml(html, wb1, True)
                ' Opens the preview pane so the generated HTML is visible straight away.
                splContent.Panel2Collapsed = False
            Else
                Exit Sub
            End If

            DefCursor(Me)
            ' The after-export log entry carries the note query from chkIsNasekh.Tag, which is
            ' empty if no note query has run since Load.
            insertLog_otherOP("toWord.Aft." & Me.Name & ".pln.Id." & sd(cmbPlan.SelectedValue).ToString.Trim & ".q." & chkIsNasekh.Tag)
            MsgBox("فايل با موفقت ايجاد شد" & vbCrLf & "فايل ايجاد شده قابل نمايش در نرم افزار ورد ميباشد", vbInformation, tmpFile + " created ")
        Catch ex As Exception
            DefCursor(Me)
            MsgBox(ex.Message, MsgBoxStyle.Critical, tmpFile + " created faild")
        End Try
        DefCursor(Me)
    End Sub

    ''' <summary>
    ''' Sets up control permissions, the plan combo, the two code-date boxes and all selection
    ''' lists, then captures the base caption.
    ''' </summary>
    Private Sub frmSectionWithPlnList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim preFuncName As String = Me.Name + ".loadFrm"
        Try
            ' A permission failure is reported, but loading continues.
            g_UserCurr.setTrustyFormCTLs(Me, Me.Name)
            g_UserCurr.setTrustyFormMenues(Me, Me.Name)
            Me.Tag = ""
            dgv1.Tag = ""
            chkIsNasekh.Tag = ""
        Catch ex As Exception
            MsgBox("خطا در دسترسي ها!!!" + vbCrLf + "جهت جلوگيري از مشکلات حتما به مدير سامانه اطلاع دهيد" + vbCrLf + ex.Message,
                   vbCritical)
        End Try

        Dim strPlanWC As String = NORVEVIAUserCurr.getPlanWC
        If Not strPlanWC.Trim.Equals("") Then
            strPlanWC = " AND id in " & strPlanWC
        End If

        ' Both code-date boxes start with today's value from getDate.
        txtDateFCode.Text = getDate()
        txtDateTCode.Text = getDate()
        Dim dtPlan As DataTable = NORVEVIATanghihCommon.getPlanDTSec(preFuncName + ".getPlanDT4Cmb").Copy

        ' Only level-2 plans are offered. search matches their descendants through the hierarchy
        ' text.
        dtPlan.DefaultView.RowFilter = "planlevel=2"
        cmbPlan.DataSource = dtPlan
        cmbPlan.DisplayMember = "caption"
        cmbPlan.ValueMember = "id"

        ' The user list is copied so removing the id -1 row does not touch g_UserCurr's table.
        Dim dtUserListAddNull As DataTable = g_UserCurr.dtUserListAccessed.Copy

        Dim tmpcount As Integer = dtUserListAddNull.Rows.Count - 1
        For i As Integer = 0 To tmpcount
            ' Only the first row with id -1 is removed. Exit For matters because AcceptChanges
            ' removes the row, so later indexes up to tmpcount would run past the end.
            If dtUserListAddNull.Rows(i)("id") = -1 Then
                dtUserListAddNull.Rows(i).Delete()
                dtUserListAddNull.AcceptChanges()
                Exit For
            End If
        Next

        ' All four user lists are built from the same copied table.
        lstUser.init(dtUserListAddNull, "usrcap", "id", "", True)
        lstUserNot.init(dtUserListAddNull, "usrcap", "id", "", True)
        lstUserRelation.init(dtUserListAddNull, "usrcap", "id", "", True)
        lstUserRelationNot.init(dtUserListAddNull, "usrcap", "id", "", True)

        ' Each note-type list gets its own table from a separate call.
        lstTanghih.init(NORVEVIATanghihCommon.getDTLawTanghih(Me.Name & ".init."), "caption", "id", "", True)
        lstTanghihNot.init(NORVEVIATanghihCommon.getDTLawTanghih(Me.Name & ".init."), "caption", "id", "", True)

        ucStatusList.init(NORVEVIATanghihCommon.getDTCMStatus(Me.Name & ".init."), "c", "id", "", True)
        ucStructure.init(NORVEVIATanghihCommon.getDTLawStructure(Me.Name & ".init."), "c", "id", "", True)
        ' Text is captured only here, after initialisation, so v_capForm holds the caption as it
        ' stands once Load is done.
        v_capForm = Text
    End Sub

    ''' <summary>
    ''' Opens the law of the selected row in the codification form. DefaultView(idxRow) is used
    ''' because the grid row index follows the filtered view, not the raw table.
    ''' </summary>
    Private Sub cntMnu_approvedCodification_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMnu_approvedCodification.Click

        If Me.dgv1.CurrentCell Is Nothing Then Exit Sub

        Dim idxRow As Integer = Me.dgv1.CurrentCell.RowIndex
        Dim dt_CurRows As DataTable

        dt_CurRows = Me.dgv1.DataSource

        If (idxRow < 0) OrElse (dt_CurRows Is Nothing) Then Exit Sub

        showCodification(dt_CurRows.DefaultView(idxRow)("id"))

    End Sub


    ''' <summary>
    ''' A blank id, or one whose Val is ≤ 0, is rejected with a message. Otherwise the target form
    ''' is shown, loaded, moved to the law, and given this form's plan after DoEvents lets it finish
    ''' drawing.
    ''' </summary>
    Private Sub showCodification(ByVal a_lwLawId As String)

        Try
            If a_lwLawId.Trim.Equals("") OrElse Val(a_lwLawId) <= 0 Then
                MsgBox("مصوبه جهت نمایش در فرم کدیفیکاسیون درست انتخاب نشده است", vbCritical, "اشکال در انتخاب مصوبه")
                Exit Sub
            End If
            Dim frm2 As New frmNORVEVIAApprovedManagement

            frm2.v_callerName = Me.Name + ".lwCodific."
            frm2.MdiParent = g_mdiForm
            frm2.Show()
            frm2.loadData()

            frm2.gotoLawWithID(a_lwLawId, True)

            Application.DoEvents()
            frm2.cmbPlan.SelectedValue = cmbPlan.SelectedValue
        Catch ex As Exception
            MsgBox("بروز خطا:" & vbCrLf & ex.Message, vbCritical, "خطا در نمایش مصوبه")
        End Try

    End Sub


    Private Sub cntMnu_noteEffecter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMnu_noteEffecter.Click
        showNaskh(False)
    End Sub

    ''' <summary>
    ''' Opens frmApprovalTanghih for the selected row. When a_isLawAll is True, the section id stays
    ''' "0" so the whole law is addressed. When False, the row's secId is used.
    ''' </summary>
    Public Sub showNaskh(ByVal a_isLawAll As Boolean)
        If Me.dgv1.CurrentCell Is Nothing Then Exit Sub

        Dim idxRow As Integer = Me.dgv1.CurrentCell.RowIndex
        Dim dt_CurRows As DataTable

        dt_CurRows = Me.dgv1.DataSource

        If (idxRow < 0) OrElse (dt_CurRows Is Nothing) Then Exit Sub

        WaitCursor(MdiParent)
        WaitCursor(Me)
        Try
            Dim txt_lawId As String = CStr(sd(dt_CurRows.DefaultView(idxRow)("id")))
            ' td is the plan row's text. When present, it is treated as the row's taghti text.
            Dim lwTaghti As String = CStr(sd(dt_CurRows.DefaultView(idxRow)("td")))

            Dim txt_lawSecId As String = "0"

            Dim preFuncName As String = Me.Name + ".btnNaskh.lawId." + txt_lawId
            If a_isLawAll = False Then
                txt_lawSecId = CStr(sd(dt_CurRows.DefaultView(idxRow)("secId")))
                preFuncName = preFuncName + ".secId." + txt_lawSecId
            Else
                preFuncName = preFuncName + ".secId.All"
            End If


            Dim frm2 As New frmApprovalTanghih
            WaitCursor(frm2)
            frm2.v_isFirstSectionText = True
            frm2.v_lawId = txt_lawId
            frm2.v_lawSecId = txt_lawSecId
            frm2.v_lwplanId = sd(Me.cmbPlan.Tag).ToString.Trim
            frm2.v_lawIdOld = txt_lawId
            frm2.v_lawSecIdOld = txt_lawSecId
            frm2.v_callerName = preFuncName + "."
            frm2.Show()
            ' Without td, the taghti box is unticked. With td and whole-law mode, it is unticked
            ' and its browser is cleared. With td and section mode, it is ticked and td is shown
            ' and passed on as v_lwTaghtiDesc.
            If lwTaghti.Trim.Equals("") Then
                frm2.chkIsTaghti.Checked = False
            Else

                If a_isLawAll = True Then
                    frm2.chkIsTaghti.Checked = False
                    DisplayHtml("<p dir=""rtl""> </p>", frm2.wbTaghti, True)

                Else
                    frm2.chkIsTaghti.Checked = True
                    frm2.v_lwTaghtiDesc = lwTaghti
                    Dim strTaghti As String = "<p dir=""rtl"">" + lwTaghti + "</p>"
                    DisplayHtml(strTaghti, frm2.wbTaghti, True)
                End If
            End If

            Application.DoEvents()
            frm2.MdiParent = g_mdiForm

            Dim dtlwLawStatus As DataTable = NORVEVIATanghihCommon.getDTLawStatus(preFuncName + ".")
            Dim dtlwLawTanghih As DataTable = NORVEVIATanghihCommon.getDTLawTanghih(preFuncName + ".")

            setCombo(frm2.cmblwLawStatus, dtlwLawStatus, "caption", "id")
            setCombo(frm2.cmblwLawTanghih, dtlwLawTanghih, "caption", "id")

            ' The combos are cleared both by index and by value, and the note fields are emptied.
            frm2.cmblwLawTanghih.SelectedIndex = -1
            frm2.cmblwLawStatus.SelectedValue = -1
            frm2.txtLawNoEff.Text = ""
            frm2.txtNote.Text = ""
            frm2.cmblwLawTanghih.SelectedIndex = -1
            frm2.cmblwLawStatus.SelectedIndex = -1
            ' The form is set up with v_noteId -1, the current username, and its delete button
            ' hidden and disabled.
            frm2.v_noteId = -1
            frm2.v_userName = g_UserCurr.usrname
            frm2.btnDel.Visible = False
            frm2.btnDel.Enabled = False
            ' Only the caption is shown when st is absent or empty, or in whole-law mode.
            ' Otherwise the caption and section text are shown together and also passed as
            ' v_secCapText.
            If (Not (dt_CurRows.Columns.Contains("st") AndAlso Not sd(dt_CurRows.DefaultView(idxRow)("st")).ToString.Trim.Equals("")) OrElse a_isLawAll = True) Then

                Dim t_Div As String = "<p dir=""rtl"">" & sd(dt_CurRows.DefaultView(idxRow)("c")) & "</p>"
                DisplayHtml(t_Div, frm2.wb1, True)

            Else
                Dim t_Div As String = "<p dir=""rtl"">" & sd(dt_CurRows.DefaultView(idxRow)("c")) & "<br/>" & sd(dt_CurRows.DefaultView(idxRow)("st")) & "</p>"
                DisplayHtml(t_Div, frm2.wb1, True)
                frm2.v_secCapText = sd(dt_CurRows.DefaultView(idxRow)("c")) & "<br/>" & sd(dt_CurRows.DefaultView(idxRow)("st"))
            End If
            Dim t_emptyDiv As String = ("<p dir=""rtl""></p>")
            DisplayHtml(t_emptyDiv, frm2.wbLawCap, True)
            DisplayHtml(t_emptyDiv, frm2.wbLawSec, True)

            ' Effecting law and section ids start at 0 and the copy flag at 0. The form's note
            ' list is loaded only after all of its fields have been set.
            frm2.v_lawId_Eff = 0
            frm2.v_lawsecId_Eff = 0

            frm2.v_copyFlag = 0
            frm2.fetchNoteList()
            DefCursor(frm2)
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical)
        End Try
        DefCursor(MdiParent)
        DefCursor(Me)
    End Sub

    ''' <summary>
    ''' Opens the approve-and-send task form with a text summary of the current filters and the
    ''' approval query saved by the last search.
    ''' </summary>
    Private Sub btnApprovedLetter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApprovedLetter.Click

        ' The summary reads the controls as they are now, which may differ from the values the
        ' stored query was built with.
        Dim sDesc As String
        ''تائید و ارسال
        sDesc = "تائيد و ارسال کد :" & sd(cmbPlan.SelectedItem("caption")) & vbCrLf

        If Not txtDateF.Text.Trim.Equals("") Then
            sDesc += "تاريخ تصويب از:" & txtDateF.Text & vbCrLf
        End If

        If Not txtDateTo.Text.Trim.Equals("") Then
            sDesc += "تاريخ تصويب تا:" & txtDateTo.Text & vbCrLf
        End If

        If Not txtDateFCode.Text.Trim.Equals("") Then
            sDesc += "تاريخ کدگذاري از:" & txtDateFCode.Text & vbCrLf
        End If

        If Not txtDateTCode.Text.Trim.Equals("") Then
            sDesc += "تاريخ کدگذاري تا:" & txtDateTCode.Text & vbCrLf
        End If


        ' Each plan-state label appears only when its checkbox is ticked.
        sDesc = sDesc & Iif(Not chkIsPrinplan.Checked, "", "کدهاي اصلي") & " " & Iif(Not chkIsSecplan.Checked, "", "کدهاي فرعي") & vbCrLf
        Dim strCollector As String = lstUser.getSelected("usrCap", False, ",")
        If Not strCollector.Trim.Equals("") Then
            sDesc += "گردآوري کنندگان: " & strCollector & vbCrLf
        End If

        Dim ltr As New frmTaskRefer


        ltr.txtDescTaeed.Text = sDesc

        ltr.v_planId = cmbPlan.SelectedValue.ToString.Trim
        ltr.v_callerName = Me.Name + "."
        ltr.v_codeQ = sd((btnApprovedLetter.Tag))
        ' A missing query, meaning no search has run since Load, stops here before the form is
        ' shown.
        If ltr.v_codeQ.Trim.Equals("") Then
            MsgBox("اشکال در اطلاعات تنظيمي جهت تائيد و ارسال!!!!", vbCritical)
            Exit Sub
        End If
        ltr.MdiParent = g_mdiForm
        ltr.Show()
        ' The code step is fixed to "1" and locked, after Show so that the combo already exists on
        ' a shown form.
        ltr.cmbCodeStep.SelectedValue = "1"
        ltr.cmbCodeStep.Enabled = False

    End Sub

    Private Sub dgv1_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv1.CellClick
        changedCell()
    End Sub

    ''' <summary>
    ''' Shows the current row's section text in wb1. It does nothing when no table is bound, no cell
    ''' is current, or st was not selected.
    ''' </summary>
    Private Sub changedCell()
        Dim dv_CurRows As DataTable

        dv_CurRows = Me.dgv1.DataSource
        If dv_CurRows Is Nothing Then Exit Sub
        If dgv1.CurrentCell Is Nothing Then Exit Sub
        If Not dv_CurRows.Columns.Contains("st") Then

            Exit Sub
        End If
        Dim idxRow As Integer = dgv1.CurrentCell.RowIndex
        If idxRow < 0 Then Exit Sub

        Dim secTextSelected As String = "<div dir='rtl'>" & sd(dv_CurRows.DefaultView(idxRow)("st")) & "</div>"
        DisplayHtml(secTextSelected, wb1, True)
    End Sub

    Private Sub dgv1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv1.CurrentCellChanged
        changedCell()
    End Sub

    ''' <summary>
    ''' Opens the plan form for the selected section to add a primary (planstate 1) or secondary
    ''' (planstate 2) code. It requires the st column even though the proposed text comes from td.
    ''' </summary>
    Private Sub changePlan(ByVal a_isPrimaryPlan As Boolean)
        Dim dv_CurRows As DataTable

        dv_CurRows = Me.dgv1.DataSource
        If dv_CurRows Is Nothing Then Exit Sub
        If dgv1.CurrentCell Is Nothing Then Exit Sub
        If Not dv_CurRows.Columns.Contains("st") Then Exit Sub
        Dim idxRow As Integer = Me.dgv1.CurrentCell.RowIndex
        If idxRow < 0 Then Exit Sub
        Dim sectionText As String = sd(dv_CurRows.DefaultView(idxRow)("td"))
        ' A clipboard failure is ignored.
        Try
            Clipboard.Clear()
        Catch ex As Exception
        End Try

        ' If the row has plan text, the user must confirm it, shown cut to 4000 characters.
        ' Anything but Yes cancels. With no plan text, no confirmation is asked.
        If Not sd(sectionText).Trim.Equals("") Then
            If MsgBox("آيا از انتخاب متن زير  براي تقطيع " & vbCrLf & mmLeft(sectionText, 4000) & vbCrLf & " مطمئن هستيد ؟ ", vbYesNo, "انتخاب متن براي تقطيع") <> MsgBoxResult.Yes Then Exit Sub
        End If
        Dim planstate As Integer = 0
        If a_isPrimaryPlan Then
            planstate = 1
        Else
            planstate = 2
        End If
        showPlan(dv_CurRows.DefaultView(idxRow)("secId"), sectionText, sd(dv_CurRows.DefaultView(idxRow)("st")), planstate, dv_CurRows.DefaultView(idxRow)("id"))
    End Sub

    ''' <summary>
    ''' Runs frmPlan modally with the section id, the chosen text, the plan state and the active
    ''' plan, then disposes of it once it closes.
    ''' </summary>
    Private Sub showPlan(ByVal a_secId As Decimal, ByVal a_selectedText As String, ByVal a_secText As String, ByVal a_planState As Integer, ByVal a_lawId As Decimal)
        Dim frm2 As New frmPlan
        frm2.v_lawId = a_lawId
        frm2.v_lawSecId = a_secId.ToString.Trim
        frm2.txtSelectedText.Text = a_selectedText
        frm2.v_lawSecText = a_selectedText
        frm2.v_elm = Nothing
        frm2.v_planState = a_planState
        frm2.v_activePlanId = cmbPlan.SelectedValue
        Dim t_Div As String = "<p dir=""rtl"">" + a_secText + "</p>"
        DisplayHtml(t_Div, frm2.wbSecText, True)

        frm2.ShowDialog()
        frm2.Dispose()
    End Sub

    Private Sub cntMnu_PrimPlan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMnu_PrimPlan.Click
        changePlan(True)
    End Sub

    Private Sub cntMnu_SecPlan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMnu_SecPlan.Click
        changePlan(False)
    End Sub

    Private Sub txtFilter_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFilter.TextChanged, txtFilterNot.TextChanged
    End Sub

    ''' <summary>
    ''' Rebuilds the grid's RowFilter from the include and exclude boxes. Each text is matched both
    ''' raw and after getPersianAlphabetic, after being escaped for LIKE by escapeRowFilterLike.
    ''' </summary>
    Private Sub changeFilter()
        Dim curDT As DataTable
        Dim blackDT As DataTable

        curDT = CType(dgv1.DataSource, DataTable)
        If curDT Is Nothing Then Exit Sub

        ' An empty clone is bound while the filter changes, then the real table is bound again
        ' through setGridDT.
        blackDT = curDT.Clone
        dgv1.DataSource = blackDT
        Dim sqlFilterSpacial As String = sd(chkShowOnlyEmptyPhase2And3.Tag).ToString.Trim

        ' With both boxes empty, only the empty-note condition (if any) remains, and dgv1.Tag is
        ' cleared.
        If txtFilter.Text.Trim.Equals("") AndAlso txtFilterNot.Text.Trim.Equals("") Then
            dgv1.Tag = ""
            curDT.DefaultView.RowFilter = sqlFilterSpacial
            setGridDT(curDT)
            Exit Sub
        End If

        Dim strFilter As String = ""
        Dim t_txt As String = escapeRowFilterLike(txtFilter.Text), t_txtP As String = escapeRowFilterLike(getPersianAlphabetic(txtFilter.Text))
        If Not txtFilter.Text.Trim.Equals("") Then

            ' Include terms are ORed across the ticked columns. Example: text x with caption and
            ' text ticked gives "(c like '%x%' or …) or (st like '%x%' or …)". Columns absent from
            ' the table are skipped.
            If chkIsFilterCap.Checked Then
                strFilter = " (c like '%" + t_txt + "%'  or c like '%" + t_txtP + "%')  "
            End If
            If curDT.Columns.Contains("p") AndAlso chkIsFilterFullPath.Checked Then
                strFilter = Iif(strFilter.Equals(""), "", strFilter + " or ") & " (p like '%" & t_txt & "%' OR p like '%" & t_txtP & "%') "
            End If
            If curDT.Columns.Contains("st") AndAlso chkIsFilterMatn.Checked Then
                strFilter = Iif(strFilter.Equals(""), "", strFilter + " or ") & "  (st like '%" & t_txt & "%' OR st like '%" & t_txtP & "%') "
            End If

            If curDT.Columns.Contains("LawNote") AndAlso chkIsFilterNote.Checked Then
                strFilter = Iif(strFilter.Equals(""), "", strFilter + " or ") & " (LawNote like '%" & t_txt & "%' or LawNote like '%" & t_txtP & "%') "
            End If
        End If


        Dim strFilterNot As String = ""
        Dim t_txtNot As String = escapeRowFilterLike(txtFilterNot.Text), t_txtNotP As String = escapeRowFilterLike(getPersianAlphabetic(txtFilterNot.Text))
        If Not txtFilterNot.Text.Trim.Equals("") Then

            ' Exclude terms are ANDed: a row stays only if none of the ticked columns contains
            ' either form of the text.
            If chkIsFilterCapNot.Checked Then
                strFilterNot = " (not c like '%" + t_txtNot + "%'  and not c like '%" + t_txtNotP + "%')  "
            End If
            If curDT.Columns.Contains("p") AndAlso chkIsFilterFullPathNot.Checked Then
                strFilterNot = Iif(strFilterNot.Equals(""), "", strFilterNot + " AND ") & " (not p like '%" & t_txtNot & "%' AND not p like '%" & t_txtNotP & "%') "
            End If
            If curDT.Columns.Contains("st") AndAlso chkIsFilterMatnNot.Checked Then
                strFilterNot = Iif(strFilterNot.Equals(""), "", strFilterNot + " AND ") & "  (not st like '%" & t_txtNot & "%'  AND not  st like '%" & t_txtNotP & "%') "
            End If

            If curDT.Columns.Contains("LawNote") AndAlso chkIsFilterNoteNot.Checked Then
                strFilterNot = Iif(strFilterNot.Equals(""), "", strFilterNot + " AND ") & " (not LawNote like '%" & t_txtNot & "%'  AND not  LawNote like '%" & t_txtNotP & "%') "
            End If
        End If



        Dim strFilterAdd As String = ""
        If Not strFilter.Equals("") Then
            strFilterAdd = strFilter
        End If
        If Not strFilterNot.Equals("") Then
            If strFilterAdd.Equals("") Then
                strFilterAdd = strFilterNot
            Else
                ' When both are present, the row must match the include part AND the exclude part.
                strFilterAdd = " ( " + strFilterAdd + " ) AND (" + strFilterNot + " ) "
            End If
        End If

        ' dgv1.Tag keeps only the text filter. The empty-note condition is added separately so
        ' that either control can rebuild the full filter.
        dgv1.Tag = strFilterAdd
        If sqlFilterSpacial.Trim.Equals("") Then
            curDT.DefaultView.RowFilter = strFilterAdd
        Else
            If strFilterAdd.Trim.Equals("") Then
                curDT.DefaultView.RowFilter = sqlFilterSpacial
            Else
                curDT.DefaultView.RowFilter = " (" + strFilterAdd + ")  AND " + sqlFilterSpacial
            End If
        End If

        setGridDT(curDT)
    End Sub

    ''' <summary>
    ''' Toggles the empty-note view on top of the current text filter in dgv1.Tag. It stores the
    ''' condition in its own Tag for changeFilter. Without a LawNote column it just re-applies the
    ''' text filter.
    ''' </summary>
    Private Sub chkShowOnlyEmptyPhase2And3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowOnlyEmptyPhase2And3.CheckedChanged

        Dim curDT As DataTable

        curDT = CType(dgv1.DataSource, DataTable)
        If curDT Is Nothing Then Exit Sub
        dgv1.DataSource = curDT.Clone

        Dim sqlFilter As String = sd(dgv1.Tag).ToString.Trim

        If chkShowOnlyEmptyPhase2And3.Checked AndAlso curDT.Columns.Contains("LawNote") Then
            chkShowOnlyEmptyPhase2And3.Tag = " (LawNote='' or LawNote is null) "
            curDT.DefaultView.RowFilter = Iif(sqlFilter.Trim.Equals(""), "", "(" + sqlFilter + ") AND ") & " (LawNote='' or LawNote is null) "

        Else
            chkShowOnlyEmptyPhase2And3.Tag = ""
            curDT.DefaultView.RowFilter = sqlFilter
        End If

        setGridDT(curDT)

    End Sub

    Private Sub cntMnu_noteEffecterAllLaw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMnu_noteEffecterAllLaw.Click
        showNaskh(True)
    End Sub


    Private Sub cntMnu_ApprovedRelationList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMnu_ApprovedRelationList.Click
        showEffectionApproved(True)
    End Sub
    ''' <summary>
    ''' Opens the approved-changes form for the selected row's law. a_isEffecterList is True from
    ''' the relation-list menu and False from the effective-list menu. The plan id stays "0" when
    ''' nothing is selected or reading it fails.
    ''' </summary>
    Private Sub showEffectionApproved(ByVal a_isEffecterList As Boolean)
        If Me.dgv1.CurrentCell Is Nothing Then Exit Sub

        Dim idxRow As Integer = Me.dgv1.CurrentCell.RowIndex
        Dim dt_CurRows As DataTable

        dt_CurRows = Me.dgv1.DataSource

        If (idxRow < 0) OrElse (dt_CurRows Is Nothing) Then Exit Sub
        WaitCursor(MdiParent)
        WaitCursor(Me)
        Try
            Dim frm2 As New frmNORVEVIAApprovedChanges
            Dim lawId As String = sd(dt_CurRows.DefaultView(idxRow)("id")).ToString.Trim
            Dim LawCap As String = sd(dt_CurRows.DefaultView(idxRow)("c")).ToString.Trim
            Dim lwplanId As String = "0"
            Try
                If Me.cmbPlan.SelectedIndex > -1 Then
                    lwplanId = cmbPlan.SelectedValue
                End If
            Catch ex As Exception
            End Try

            frm2.loadData(lawId, lwplanId, a_isEffecterList, Me.Name)
            frm2.MdiParent = g_mdiForm
            frm2.LawCap = LawCap
            frm2.Show()
            DefCursor(frm2)
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical)
        End Try
        DefCursor(MdiParent)
        DefCursor(Me)
    End Sub



    Private Sub cntMnu_ApprovedRelationListEffective_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMnu_ApprovedRelationListEffective.Click
        showEffectionApproved(False)
    End Sub

    ''' <summary>
    ''' The filter is applied only when Enter is pressed.
    ''' </summary>
    Private Sub txtFilter_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFilter.KeyPress, txtFilterNot.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            changeFilter()
        End If
    End Sub

    ''' <summary>
    ''' Opens the related-candidate form for the selected row's law, passing the chosen plan id or
    ''' "0".
    ''' </summary>
    Private Sub cntMnu_approvedRelated_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMnu_approvedRelated.Click
        If Me.dgv1.CurrentCell Is Nothing Then Exit Sub

        Dim idxRow As Integer = Me.dgv1.CurrentCell.RowIndex
        Dim dt_CurRows As DataTable

        dt_CurRows = Me.dgv1.DataSource

        If (idxRow < 0) OrElse (dt_CurRows Is Nothing) Then Exit Sub

        Dim frm2 As New frmNORVEVIAApprovedRelatedCandidate
        frm2.v_callerName = v_callerName + Me.Name + ".lwRelated."
        Dim t_planId As String = "0"
        Try
            If Me.cmbPlan.SelectedIndex > -1 Then
                t_planId = cmbPlan.SelectedValue.ToString.Trim
            End If
        Catch ex As Exception
        End Try
        frm2.loadData(dt_CurRows.DefaultView(idxRow)("id").ToString.Trim, t_planId, Me.v_callerName + Me.Name)
        frm2.MdiParent = g_mdiForm
        frm2.Show()


    End Sub

    ''' <summary>
    ''' Builds the column-name and label table for the export settings form. The rows match the
    ''' headers btnExport2XML passes: r, c, p, PlansCap and st only when shown, then LawNote.
    ''' </summary>
    Private Sub cntMnuExport_settings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMnuExport_settings.Click
        Dim dtc As New DataTable
        dtc.Columns.Add("cn", GetType(String))
        dtc.Columns.Add("cnf", GetType(String))

        Dim drc As DataRow = dtc.NewRow
        drc("cn") = "r"
        drc("cnf") = "رديف"
        dtc.Rows.Add(drc)

        drc = dtc.NewRow
        drc("cn") = "c"
        drc("cnf") = "عنوان"
        dtc.Rows.Add(drc)

        drc = dtc.NewRow
        drc("cn") = "p"
        drc("cnf") = "ماده مرتبط"
        dtc.Rows.Add(drc)

        If chkIsShowPlanCaps.Checked Then
            drc = dtc.NewRow
            drc("cn") = "PlansCap"
            drc("cnf") = "کد مرتبط"
            dtc.Rows.Add(drc)
        End If
        If chkIsShoSectionText.Checked Then
            drc = dtc.NewRow
            drc("cn") = "st"
            drc("cnf") = "متن ماده مرتبط"
            dtc.Rows.Add(drc)
        End If

        drc = dtc.NewRow
        drc("cn") = "LawNote"
        drc("cnf") = "مستندات و دلايل"
        dtc.Rows.Add(drc)

        Dim frmExp As New frmNORVEVIAExportSetting
        frmExp.init(dtc)
        frmExp.ShowDialog()
    End Sub
End Class
