' Opens the forms for a law's tanghih entry, user activity, total reports and report drill-down,
' each attached to the shared MDI parent `g_mdiForm`, and builds the right-to-left HTML body of a
' law's sections. `showTanghihForm` fills `frmApprovalTanghih` in a fixed order: ids on the form,
' then the lookup combos, then the caption HTML, then the note list, then view-only mode.
' `getBodyContentHTML` reads the section rows once. For each distinct TextOrder it adds the topic
' paragraph, the plan-code paragraph, the coloured section paragraph, the section's notes and a
' rule. Law-level notes go in front of the whole body.
Imports System.Text
Imports MMLawConst.MMCodeCommon
Imports RenteFen.MMAuth

Partial Public Class NORVEVIATanghihCommon

    Public Shared Sub showTanghihForm(ByVal a_lwlawId As String, ByVal a_secId As String, ByVal a_isViewOnly As Boolean, ByVal a_callerName As String)
        Try
            ' A blank or whitespace-only id, or one that `Val` reads as negative, ends the call
            ' silently. Text that `Val` cannot parse gives 0 and continues, so the law query runs
            ' with id=0.
            If (a_lwlawId.Trim.Equals("") OrElse Val(a_lwlawId) < 0) Then
                Return
            End If
            Dim l_lawId As Decimal = Val(a_lwlawId)

            ' The section id stays 0 when `a_secId` is blank, so the caption below holds only the
            ' law header.
            Dim l_secId As Decimal
            l_secId = 0

            Dim l_taghtiDesc As String = ""
            If (Not a_secId.Trim.Equals("")) Then
                l_secId = Val(a_secId)
            End If
            ' The trace name carries both ids. For example, caller "frmMain", law 12 and section 3
            ' give "frmMain.showTanghihForm.lawId.12.secId.3". Each query below appends its own
            ' suffix to this name.
            Dim l_procName As String = a_callerName & ".showTanghihForm" & ".lawId." & l_lawId & ".secId." & l_secId
            Dim l_frmNew As New frmApprovalTanghih()
            Call WaitCursor(l_frmNew)
            l_frmNew.v_isFirstSectionText = True
            l_frmNew.v_lawId = l_lawId
            l_frmNew.v_lawSecId = l_secId

            If (l_taghtiDesc.Equals("")) Then

                l_frmNew.chkIsTaghti.Checked = False

            Else
                l_frmNew.chkIsTaghti.Checked = True
                l_frmNew.v_lwTaghtiDesc = l_taghtiDesc
                Call DisplayHtml("<p dir=""rtl"">  " & l_taghtiDesc & " </p>", l_frmNew.wbTaghti, True)
            End If
            ' The "Old" copies hold the ids as they were when the form opened, separately from
            ' `v_lawId` and `v_lawSecId`.
            l_frmNew.v_lawIdOld = l_lawId
            l_frmNew.v_lawSecIdOld = l_secId
            l_frmNew.v_callerName = l_procName & "."
            ' The form is shown and pending messages are processed before it is attached to the
            ' MDI parent and before the lookup and law queries run. The window therefore appears
            ' while the data loads.
            l_frmNew.Show()
            Application.DoEvents()
            l_frmNew.MdiParent = g_mdiForm


            Dim dtStatus As DataTable = getDTLawStatus(l_procName & ".")
            Dim dttanghi As DataTable = getDTLawTanghih(l_procName & ".")
            Call setCombo(l_frmNew.cmblwLawStatus, dtStatus, "caption", "id")
            Call setCombo(l_frmNew.cmblwLawTanghih, dttanghi, "caption", "id")
            ' These lines reset any selection that binding the tables to the combos may have made:
            ' the tanghih combo by index -1, the status combo by value -1.
            l_frmNew.cmblwLawTanghih.SelectedIndex = -1
            l_frmNew.cmblwLawStatus.SelectedValue = -1

            ' If no lwlaw row has this id, `Rows(0)` throws. The Catch below then shows the
            ' message box and the form stays open, partly filled.
            Dim dtLaw As DataTable = getDT("select * from lwlaw where id=" & l_lawId.ToString.Trim, l_procName & ".getLawHeader")
            ' The caption is HTML: law caption, line break, approver description and approval
            ' date.
            Dim l_caption As String = sd(dtLaw.Rows(0).Item("caption")).ToString.Trim & "<br/>" _
                   & "مصوب :" & sd(dtLaw.Rows(0).Item("approverdesc")).ToString.Trim & " مورخ: " _
                   & sd(dtLaw.Rows(0).Item("approvedate")).ToString.Trim

            ' Section text is added only for a positive section id, with its fullpath and text on
            ' separate lines after the law header.
            If (l_secId > 0) Then
                Dim dtSec As DataTable = getDT("select * from lwsectionf where id=" & l_secId.ToString.Trim, l_procName & ".getLawSec")
                l_caption = l_caption & "<br/>" & sd(dtSec.Rows(0).Item("fullpath")).ToString.Trim & "<br/>" & sd(dtSec.Rows(0).Item("sectiontext")).ToString.Trim
            End If


            Call DisplayHtml("<p dir=""rtl"">" & l_caption & "</p>", l_frmNew.wb1, True)
            ' The caption is kept on the form as well as displayed. The note list is fetched only
            ' after the ids and caption are already set on the form.
            l_frmNew.v_secCapText = l_caption
            Call l_frmNew.fetchNoteList()
            ' View-only mode is applied last, after every control has been filled.
            If (a_isViewOnly) Then
                Call l_frmNew.setViewOnly()
            End If
            Call DefCursor(l_frmNew)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub


    Public Shared Sub showUserActivites_system(ByVal a_userId As String, ByVal a_fromDate As String, ByVal a_toDate As String, ByVal a_callerName As String)
        ' `MdiParent` is set before `showUserActivities` runs; the form itself does the loading.
        Dim l_frmNew As New frmNORVEVIAUserActionDetail()

        l_frmNew.MdiParent = g_mdiForm
        l_frmNew.showUserActivities(a_userId, a_fromDate, a_toDate, a_callerName)
    End Sub

    Public Shared Sub showUserActivites_Selfdeclaration(ByVal a_userId As String, ByVal a_fromDate As String, ByVal a_toDate As String, ByVal a_callerName As String)
        ' The MDI and form wait cursors are restored after the Try block, so they are reset both
        ' when the form loads and when an error message has been shown.
        Call WaitCursorMDI()
        Dim l_frmNew As frmNORVEVIAUserActivity = Nothing
        Try
            l_frmNew = New frmNORVEVIAUserActivity()
            Call WaitCursor(l_frmNew)

            l_frmNew.MdiParent = g_mdiForm
            l_frmNew.showUserActivities(a_userId, a_fromDate, a_toDate, a_callerName)
            ' `ucAct.init` runs only after `showUserActivities` has received the user, the date
            ' range and the caller.
            l_frmNew.ucAct.init()

        Catch ex As Exception
            Call showErrorMSG(ex, "بروز خطا در نمايش فرم خوداظهاري")
        End Try

        Call DefCursor(l_frmNew)
        Call DefCursorMDI()
    End Sub

    Public Shared Sub showTotalReport(ByVal a_callerName As String)
        Dim l_frmNew As New frmNORVEVIATotalReport()

        l_frmNew.MdiParent = g_mdiForm
        l_frmNew.showTotalReport(a_callerName)
    End Sub

    Public Shared Sub showTotalReportDrillDown(ByVal a_callerName As String)
        Dim l_frmNew As New frmNORVEVIARptChain()

        l_frmNew.MdiParent = g_mdiForm
        ' `init` runs only after the form is visible and pending messages are processed, so the
        ' form is on screen while it loads.
        l_frmNew.Show()
        Application.DoEvents()
        l_frmNew.init(a_callerName)
    End Sub

    ''' <summary>
    ''' Builds a full `&lt;html&gt;` document for the law's sections. The table is lwsectionf when
    ''' `a_isFirstContent` is set, otherwise lwsection. The flags add notes, topic codes, and
    ''' primary or secondary plan codes. `a_wb` is cleared first and the HTML is returned rather
    ''' than displayed. With no section rows, the result is a notes-only page or an empty
    ''' placeholder page.
    ''' </summary>
    Public Shared Function getBodyContentHTML(ByVal a_lawId As Decimal, ByVal a_isNote As Boolean, ByVal a_isNasekh As Boolean, ByVal a_isPlanPrimary As Boolean, ByVal a_isTopicNahad As Boolean, ByVal a_isFirstContent As Boolean, ByVal a_isPlanSec As Boolean, ByRef a_wb As WebBrowser, ByVal a_callerName As String) As String
        Dim l_proName As String = a_callerName & ".getLawMatn"
        Call DisplayHtml("", a_wb, True)
        Dim dt1 As DataTable
        If (a_isFirstContent) Then

            ' Rows come back sorted by textorder. The loop below depends on this, because it
            ' renders a row only when its TextOrder differs from the row before it. A null section
            ' status becomes 0, which falls into the black branch.
            dt1 = getDT(" select SectionText, TextOrder, StateNo,isnull(F_CMBaseTableID_SectionStatus,0) F_CMBaseTableID_SectionStatus ,FULLPATH,id from lwsectionf  where F_LWLAWID=" & a_lawId.ToString.Trim & " order by textorder ASC ", l_proName & ".F." & a_lawId.ToString.Trim)
        Else
            dt1 = getDT(" select SectionText, TextOrder, StateNo,isnull(F_CMBaseTableID_SectionStatus,0) F_CMBaseTableID_SectionStatus ,FULLPATH,id from lwsection  where F_LWLAWID=" & a_lawId.ToString.Trim & " order by textorder ASC", l_proName & ".L." & a_lawId.ToString.Trim)

        End If


        Dim dtNote As DataTable = Nothing
        If (a_isNote) Then
            dtNote = getLawNoteDT(a_lawId)
        End If
        Dim sbNote As New Text.StringBuilder("")

        Dim hasNote As Boolean = False
        If (a_isNote) Then
            ' Notes with f_lwsecid=0 belong to the law as a whole rather than to a section. They
            ' are gathered here under one heading and placed in front of the body at the end.
            dtNote.DefaultView.RowFilter = "f_lwsecid=0"
            If (dtNote.DefaultView.Count > 0) Then
                hasNote = True
                sbNote.Append("يادداشت :")
            Else
                sbNote.Clear()
            End If

            For Each drv As DataRowView In dtNote.DefaultView

                sbNote.Append("<br/>")
                ' The author name is printed unless the current user `isUserMojriOnly` and the
                ' author differs from them (compared trimmed and case-insensitively). A true
                ' `hasUserAccess` for that author shows the name anyway. For example, a mojri-only
                ' "userA" sees "userB : " only when `hasUserAccess("userB")` is true.
                If ((g_UserCurr.isUserMojriOnly AndAlso Not sd(drv("username")).ToString.ToLower.Trim.Equals(g_UserCurr.usrname.ToLower.Trim)) = False OrElse hasUserAccess(sd(drv("username")).ToString)) Then
                    sbNote.Append(sd(drv("username")).ToString.Trim)
                    sbNote.Append(" : ")
                End If

                ' The note text is HTML-encoded before newlines become `<br/>`. Markup typed into
                ' a note therefore shows as text, while the inserted line breaks still work.
                sbNote.Append(Replace(System.Net.WebUtility.HtmlEncode(sd(drv("notetext")).ToString.Trim), vbNewLine, "<br/>"))
                sbNote.Append("<br/>=================     =================    =================   =================")
            Next
        End If

        If (dt1.Rows.Count = 0) Then
            If (hasNote) Then
                ' With no sections, the law-level notes make up the whole page, passed through the
                ' same Persian text helpers as the normal body.
                Return "<html><body id=""mmbody"" dir=""rtl""><p>" & getPersianHalfSpace(getPersianAlphabetic(sbNote.ToString)) & "</p></body></html>"
            Else
                Return "<html><body id=""mmbody"" dir=""rtl""><p>(خالـــــــــي)</p></body></html>"
            End If
        End If

        Dim dtTopic As DataTable = Nothing

        If (a_isTopicNahad) Then
            ' A topic with a null section id becomes section 0. The table is sorted by section id
            ' and then filtered per section inside the loop.
            dtTopic = getDT("select t.caption topiccap ,lst.F_LWLAwID,isnull(lst.F_SectionID,0) F_SectionID from lwsectiontopic lst inner join lwtopic t on lst.F_TOPICID=t.id where lst.F_LWLAwID=" & a_lawId.ToString.Trim, l_proName & ".SecTopic." & a_lawId.ToString.Trim)
            dtTopic.DefaultView.Sort = "F_SectionID"
        End If


        Dim l_copyPlanDT As DataTable = Nothing
        Dim l_planDT As DataTable = Nothing
        If (a_isPlanPrimary OrElse a_isPlanSec) Then

            l_planDT = getLawPlanDT(a_lawId.ToString.Trim, False, False, l_proName & ".", a_isFirstContent, "")
            ' The copy has its own DefaultView. Filtering it for the link markup later does not
            ' disturb `l_planDT`'s view, which is filtered separately for the plan-code paragraph.
            l_copyPlanDT = l_planDT.Copy
            l_copyPlanDT.DefaultView.RowFilter = " not istaghti like '0' "
            l_copyPlanDT.DefaultView.Sort = "sectext"

            Dim dblTaghtiNoorighDt As DataTable = getLawPlanDT(a_lawId.ToString.Trim, False, True, l_proName & ".", a_isFirstContent, "")

            Dim l_originalMainDejavuStr As String = ""
            Dim l_originalSubDejavuStr As String = ""
            Dim l_taghtiDejavuStr As String = ""

            For Each drr As DataRow In dblTaghtiNoorighDt.Rows
                If sd(drr("sectext")).ToString.Trim.Equals("") Then
                    If (drr("planstate") = 1) Then
                        Dim l_s As String = getPlanDesc(drr, False, False)
                        If (Not l_originalMainDejavuStr.Contains(l_s)) Then
                            l_originalMainDejavuStr &= l_s
                        End If
                    Else
                        Dim l_s As String = getPlanDesc(drr, False, False)
                        If (Not l_originalSubDejavuStr.Contains(l_s)) Then
                            l_originalSubDejavuStr &= l_s
                        End If
                    End If
                Else
                    Dim l_s As String = getPlanDesc(drr, False, False)
                    If (Not l_taghtiDejavuStr.Contains(l_s)) Then
                        l_taghtiDejavuStr &= l_s
                    End If
                End If
            Next

        End If


        Dim l_matnStr As StringBuilder = New StringBuilder("")

        If (a_isTopicNahad) Then
            ' Topics for the law as a whole open the body, before any section.
            l_matnStr.Append(getLawTopic(a_lawId))
        End If

        If (a_isNasekh) Then

        End If

        ' -2 makes the first row differ from `l_lastOrder` unless its TextOrder is itself -2, so
        ' rendering starts with the first row.
        Dim l_lastOrder As Integer = -2
        Dim l_countRow As Integer = dt1.DefaultView.Count


        ' The law's last status is read once, with null as 0. It decides the colour of every
        ' section whose own status is 1.
        Dim l_lawstatus As Integer = getDT("select isnull(F_CMBASETABLEID_LASTSTATUS,0) lwstatus from lwlaw where id=" & a_lawId.ToString.Trim, l_proName & ".getLawStatus." & a_lawId.ToString.Trim).Rows(0).Item(0)
        Dim l_ir As Integer = 0
        Dim l_rowContent As String = ""
        For Each drv As DataRowView In dt1.DefaultView
            If ((l_lastOrder <> drv("TextOrder"))) Then

                Dim l_noteStr As String = ""
                Dim l_sectopSel As String = ""
                Dim l_secopSub As String = ""
                Dim l_aftertaghtiSecondSelection As String = ""
                Dim l_sectopAr As String = ""

                ' Single and double quotes are removed from the section text before it is put into
                ' the paragraph.
                Dim l_sectext As String = Replace(Replace(drv("SectionText").ToString, "'", ""), """", "")

                Dim l_color As Color = Color.Black
                ' Colour rules: a section status below 1 is black. Any status other than 1 takes
                ' the colour `getLawStatusColor` gives that status. Status 1 turns red when the
                ' law status is 5, 7 or 9, and otherwise also takes the status colour. Each
                ' paragraph gets the anchor id "secId" plus the section id, for example "secId45".
                If (drv("F_CMBaseTableID_SectionStatus") < 1) Then
                    l_rowContent = "<p dir=""rtl"" id=""" & "secId" & drv("Id").ToString.Trim & """ style=""color:Black"">" & sd(drv("fullpath")) & "<br/>" & l_sectext & "</p>"
                Else

                    If (Not (drv("F_CMBaseTableID_SectionStatus") = 1)) Then
                        l_color = getLawStatusColor_Color(drv("F_CMBaseTableID_SectionStatus"))

                        l_rowContent = "<p dir=""rtl"" id=""" & "secId" & drv("Id").ToString.Trim & """ style=""color:" & getLawStatusColor(drv("F_CMBaseTableID_SectionStatus")) & """>" & sd(drv("fullpath")) & "<br/>" & l_sectext & "</p>"

                    Else
                        Select Case l_lawstatus
                            Case 7, 5, 9
                                l_color = Color.Red
                                l_rowContent = "<p dir=""rtl"" id=""" & "secId" & drv("Id").ToString.Trim & """ style=""color:Red"">" & sd(drv("fullpath")) & "<br/>" & l_sectext & "</p>"
                            Case Else
                                l_color = getLawStatusColor_Color(drv("F_CMBaseTableID_SectionStatus"))
                                If (drv("F_CMBaseTableID_SectionStatus") = 11) Then
                                    l_rowContent = "<p dir=""rtl"" id=""" & "secId" & drv("Id").ToString.Trim & """ style=""color:" & getLawStatusColor(drv("F_CMBaseTableID_SectionStatus")) & """><b>تفسير :</b>" & sd(drv("fullpath")) & "<br/>" & l_sectext & "</p>"
                                Else
                                    l_rowContent = "<p dir=""rtl"" id=""" & "secId" & drv("Id").ToString.Trim & """ style=""color:" & getLawStatusColor(drv("F_CMBaseTableID_SectionStatus")) & """>" & sd(drv("fullpath")) & "<br/>" & l_sectext & "</p>"
                                End If


                        End Select

                    End If
                End If

                If (a_isPlanPrimary OrElse a_isPlanSec) Then
                    ' For each plan row of this section whose istaghti is not '0' and whose
                    ' sectext is not blank, every occurrence of that sectext in the row HTML is
                    ' wrapped in an `<a href="#">` link. This includes any match inside fullpath.
                    l_copyPlanDT.DefaultView.RowFilter = "  istaghti<>'0' and f_lwlawsecid=" & drv("Id").ToString.Trim
                    For Each drv2 As DataRowView In l_copyPlanDT.DefaultView
                        If (Not sd(drv2("sectext")).ToString.Trim.Equals("")) Then
                            l_rowContent = Replace(l_rowContent, sd(drv2("sectext")).ToString, "<a href=""#"">" & sd(drv2("sectext")).ToString.Trim & "</a>")
                        End If
                    Next
                End If


                Dim l_topicStr As String = ""

                If (a_isTopicNahad) Then
                    Dim tn As String = ""
                    ' The section's topic captions are joined with a dash after each one. For
                    ' example, captions A and B give "A-B-".
                    dtTopic.DefaultView.RowFilter = "F_SectionID=" & drv("id").ToString.Trim
                    Dim stxt As String = ""
                    For Each drvTpNahad As DataRowView In dtTopic.DefaultView

                        stxt = stxt & drvTpNahad("topiccap") & "-"

                    Next

                    tn = "<p dir=""rtl"" style=""color:BLUE""> کدهاي ساير منابع : " & stxt & "</p>"
                    l_topicStr = tn
                    l_sectopAr = "کدهاي ساير منابع:" & stxt

                End If


                Dim tagtiFound As Boolean = False
                Dim tagtiNew As Boolean = False
                Dim l_planLineSecDesc As String = ""

                If (a_isPlanPrimary OrElse a_isPlanSec) Then

                    Dim l_planStr As String = ""

                    ' Plan rows with a blank sectext collect as original main codes (planstate 1)
                    ' or sub codes. Rows with a sectext form groups of linked
                    ' "sectext:description" entries, separated by " | ". A row whose sectext
                    ' equals the previous row's adds its description to the open group without a
                    ' new link. Grouping therefore relies on equal sectext rows being adjacent in
                    ' the view's order. `Contains` skips a description already in the string.
                    l_planDT.DefaultView.RowFilter = "f_lwlawsecid=" & drv("id").ToString.Trim()
                    Dim l_planOriginalMain As String = ""
                    Dim l_planOriginalSub As String = ""

                    Dim l_planTaghtiMain As String = ""
                    Dim l_planTaghtiSub As String = ""
                    Dim l_paretSectext As String = ""

                    For Each drv2 As DataRowView In l_planDT.DefaultView
                        If (drv2("recstate") = 0) Then
                            tagtiNew = True
                        End If
                        tagtiFound = True
                        If (sd(drv2("sectext")).ToString.Trim.Equals("")) Then

                            If (drv2("planstate") = 1) Then
                                Dim l_s As String = getPlanDesc(drv2.Row, False, False)
                                If (Not l_planOriginalMain.Contains(l_s)) Then
                                    l_planOriginalMain &= l_s
                                End If
                            Else
                                Dim l_s As String = getPlanDesc(drv2.Row, False, False)
                                If (Not l_planOriginalSub.Contains(l_s)) Then
                                    l_planOriginalSub &= l_s
                                End If
                            End If

                        Else
                            If (l_paretSectext.Trim.Equals(sd(drv2("sectext")).ToString.Trim)) Then
                                Dim l_s As String = getPlanDesc(drv2.Row, False, False)
                                If (drv2("planstate") = 1) Then
                                    If (Not l_planTaghtiMain.Contains(l_s)) Then
                                        l_planTaghtiMain &= l_s
                                    End If
                                Else
                                    If (Not l_planTaghtiSub.Contains(l_s)) Then
                                        l_planTaghtiSub &= l_s
                                    End If
                                End If
                            Else

                                If (drv2("planstate") = 1) Then
                                    ' Example for planstate 1: row X/D1 gives "<a
                                    ' href="#">X</a>:D1". A following X/D2 appends "D2". Then Y/D3
                                    ' appends " | <a href="#">Y</a>:D3".
                                    Dim l_s As String = IIf(l_planTaghtiMain.Trim.Equals(""), "", " | ") & "<a href=" & Chr(34) & "#" & Chr(34) & ">" & sd(drv2("sectext")).ToString.Trim & "</a>:" & getPlanDesc(drv2.Row, False, False)
                                    If (Not l_planTaghtiMain.Contains(l_s)) Then
                                        l_planTaghtiMain &= l_s
                                    End If
                                Else
                                    Dim l_s As String = IIf(l_planTaghtiSub.Trim.Equals(""), "", " | ") & "<a href=" & Chr(34) & "#" & Chr(34) & ">" & sd(drv2("sectext")).ToString.Trim & "</a>:" & getPlanDesc(drv2.Row, False, False)
                                    If (Not l_planTaghtiSub.Contains(l_s)) Then
                                        l_planTaghtiSub &= l_s
                                    End If
                                End If
                            End If
                        End If
                        l_paretSectext = sd(drv2("sectext")).ToString.Trim
                    Next
                    ' Original main codes appear only with `a_isPlanPrimary`, and sub codes only
                    ' with `a_isPlanSec`, in a red anchor. Tanghih main and sub codes appear
                    ' whenever they are non-empty, whichever plan flag was set.
                    l_planStr = "<p dir=""rtl"" style=""color:BLUE""> " & IIf(a_isPlanPrimary AndAlso Not l_planOriginalMain.Equals(""), " کدهاي اصلي : " & l_planOriginalMain & "<br/>", "") & IIf(a_isPlanSec AndAlso Not l_planOriginalSub.Equals(""), "<a style=""color:RED"">  کدهاي فرعي : " & l_planOriginalSub & "</a>", "") & IIf(l_planTaghtiMain.Equals(""), "", "<br/>  کدهاي تقطيع اصلي: " & l_planTaghtiMain) & IIf(l_planTaghtiSub.Equals(""), "", "<br/> کدهاي تقطيع فرعي: " & l_planTaghtiSub) & "</p> "

                    l_planLineSecDesc = l_planStr

                    If (Not l_planOriginalMain.Equals("")) Then
                        l_sectopSel = "کدهاي اصلي:" & l_planOriginalMain
                    End If
                    If (Not l_planOriginalSub.Equals("")) Then
                        l_secopSub = "کدهاي فرعي:" & l_planOriginalSub
                    End If
                    If (Not l_planTaghtiMain.Trim.Equals("")) Then
                        l_aftertaghtiSecondSelection = " کدهاي تقطيع اصلي :" & l_planTaghtiMain
                    End If
                    If (Not l_planTaghtiSub.Trim.Equals("")) Then
                        l_aftertaghtiSecondSelection = l_aftertaghtiSecondSelection & " کدهاي تقطيع فرعي :" & l_planTaghtiSub
                    End If

                End If


                ' Output order per section: topic paragraph, plan paragraph, section paragraph,
                ' that section's notes, then a horizontal rule.
                l_matnStr.Append(l_topicStr & l_planLineSecDesc)
                l_matnStr.Append(l_rowContent)

                Dim l_noteFound As Boolean = False
                If (a_isNote) Then
                    ' Section notes use the same name rule as law-level notes. A green paragraph
                    ' is added only when at least one note matches the section.
                    dtNote.DefaultView.RowFilter = "f_lwsecid=" & drv("id").ToString.Trim
                    Dim sbRowNote As New Text.StringBuilder("يادداشت :")
                    If (dtNote.DefaultView.Count = 0) Then
                        sbRowNote.Clear()
                    Else
                        l_noteFound = True
                    End If
                    For Each drvNote As DataRowView In dtNote.DefaultView
                        sbRowNote.Append("<br/>")
                        If ((g_UserCurr.isUserMojriOnly AndAlso Not sd(drvNote("username")).ToString.ToLower.Trim.Equals(g_UserCurr.usrname.ToLower.Trim)) = False OrElse hasUserAccess(sd(drvNote("username")).ToString)) Then
                            sbRowNote.Append(sd(drvNote("username")).ToString.Trim)
                            sbRowNote.Append(" : ")
                        End If

                        sbRowNote.Append("<br/>" & Replace(System.Net.WebUtility.HtmlEncode(sd(drvNote("notetext")).ToString.Trim), vbNewLine, "<br/>"))
                    Next

                    If (l_noteFound) Then
                        l_matnStr.Append("<p  style=""color:GREEN"">" & sbRowNote.ToString & "</p>")
                    End If
                    l_noteStr = sbRowNote.ToString


                End If

                l_matnStr.Append("<p  style=""color:BLACK""><hr></p>")

                ' Messages are processed after each rendered section so the UI keeps responding
                ' while a long law is built.
                System.Windows.Forms.Application.DoEvents()
            End If

            ' `l_lastOrder` is updated for every row, including skipped duplicates, so only the
            ' first row of each TextOrder run is rendered.
            l_lastOrder = drv("TextOrder")
            If (a_isNasekh) Then

            End If
        Next

        Try
            ' Law-level notes are placed in a green paragraph ahead of the section body, and the
            ' open paragraph is closed first. Without such notes, only the body is wrapped.
            If (a_isNote AndAlso hasNote) Then
                Dim sbTotalNote As New Text.StringBuilder("")
                Call sbNote.Append("</p>")

                sbTotalNote.Append("<p  style=""color:GREEN"">" & sbNote.ToString)
                sbTotalNote.Append(l_matnStr)
                Return "<html><body id=""mmbody"" dir=""rtl"">" & getPersianHalfSpace(getPersianAlphabetic(sbTotalNote.ToString)) & "</body></html>"
            Else
                Return "<html><body id=""mmbody"" dir=""rtl"">" & getPersianHalfSpace(getPersianAlphabetic(l_matnStr.ToString())) & "</body></html>"
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "body error")
            ' If building the final document fails, the raw section HTML is returned, without the
            ' `<html>` wrapper, the law-level notes or the Persian text processing.
            Return l_matnStr.ToString()
        End Try
    End Function

End Class
