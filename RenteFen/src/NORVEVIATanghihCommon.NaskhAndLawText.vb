' Loads cached lookup tables from the database, opens MDI child forms for reviewing a whole law or
' one of its sections, and builds a law's text as right-to-left HTML. The two cached tables live
' in shared fields that are filled on first use. The form openers all follow the same order: set
' the law, section and plan identifiers, attach the form to g_mdiForm, show it, let pending
' messages run, fill the form, and finally call fetchNoteList. showLawTextRaw gets its HTML from
' getLawTextFirst and passes it to DisplayHtml. Each caller name gets a dotted suffix and is
' passed to the queries as a trace label.
Option Explicit On

Partial Public Class NORVEVIATanghihCommon
    ''' <summary>
    ''' The shared cache is rebuilt only when a_getRefresh is True or nothing is cached yet, so a
    ''' later call with a different a_isWord or filter returns the earlier rows unless it asks for a
    ''' refresh.
    ''' </summary>
    Public Shared Function getThesaurusExWordsDT(ByVal a_callerName As String, ByVal a_getRefresh As Boolean, ByVal a_isWord As Boolean, ByVal a_forceFilterValue As String) As DataTable
        Dim l_thisSubName As String = a_callerName & "NORVEVIATanghihCommon.getThesaurusExWordsDT"
        If a_getRefresh OrElse v_dtThesaurusExWords Is Nothing Then
            ' The optional caption filter ends in " and " so it can join the isword test. A blank
            ' filter leaves only that test. A NULL isword counts as 0, and a_isWord True gives
            ' "isnull(isword,0)<>0". Single quotes are doubled in both the typed value and its
            ' getPersianAlphabetic form.
            v_dtThesaurusExWords = getDT(
     "select id , caption c , sourceid srcId from [NORVEVIALawCMSNew].[dbo].[NORVEVIADastourThesaurus] " &
     " where " & IIf(a_forceFilterValue.Trim.Equals(""), "", " (caption like '%" & a_forceFilterValue.Trim.Replace("'", "''") & "%' or caption like '%" & getPersianAlphabetic(a_forceFilterValue).Trim.Replace("'", "''") & "%' ) and ") & " isnull(isword,0)" & IIf(a_isWord, "<>0 ", "=0 ") &
     " order by caption ", l_thisSubName)
        End If
        Return v_dtThesaurusExWords
    End Function

    ''' <summary>
    ''' Filled once from cmbasetable rows with type id 5 and has no refresh path, so it keeps the
    ''' first loaded rows for the life of the process.
    ''' </summary>
    Public Shared Function dtSecType(ByVal a_callerName As String) As DataTable
        If vp_dtSecType Is Nothing Then
            vp_dtSecType = getDT("select id,CAPTION c from cmbasetable " &
    " where F_CMBASETABLETYPEID =5" &
    " order by caption", a_callerName & "NORVEVIATanghihCommon.dtSecType")
        End If
        Return vp_dtSecType
    End Function

    ''' <summary>
    ''' A node with no Parent is treated as the whole law with section id 0. Any other node supplies
    ''' its own lwSectionID.
    ''' </summary>
    Public Overloads Shared Sub showNaskh(ByVal a_nod As LawNode, ByVal a_planId As Integer, ByVal a_callerName As String)
        WaitCursorMDI()
        Try
            Dim l_lwLawID As Decimal = 0
            Dim l_lwSectionID As Decimal = 0
            l_lwLawID = a_nod.lawId
            If a_nod.Parent Is Nothing Then
                l_lwSectionID = 0
            Else
                l_lwSectionID = a_nod.lwSectionID
            End If
            ' For law 12 with section 0, the label ends in "btnNaskh.lawId.12.secId.All". A
            ' nonzero section id is written as its trimmed number.
            Dim l_callerName As String = a_callerName & "NORVEVIATanghihCommon.btnNaskh.lawId." & l_lwLawID &
                ".secId." & IIf(l_lwSectionID = 0, "All", l_lwSectionID.ToString().Trim)
            Dim frm As New RenteFen.frmApprovalTanghih
            WaitCursor(frm)
            frm.v_lawId = l_lwLawID
            frm.v_lawSecId = l_lwSectionID
            frm.v_lwplanId = a_planId
            ' The Old fields start equal to the current ids, so the form begins with its current
            ' ids matching its initial ids.
            frm.v_lawIdOld = l_lwLawID
            frm.v_lawSecIdOld = l_lwSectionID
            frm.v_callerName = l_callerName & "."
            frm.MdiParent = g_mdiForm
            frm.Show()
            Application.DoEvents()
            ' MdiParent is assigned again after DoEvents has let the newly shown form process its
            ' pending messages.
            frm.MdiParent = g_mdiForm
            Dim l_dtLwStatus As DataTable = getDTLawStatus(l_callerName & ".")
            Dim l_dtLawTanghih As DataTable = getDTLawTanghih(l_callerName & ".")
            setCombo(frm.cmblwLawStatus, l_dtLwStatus, "caption", "id")
            setCombo(frm.cmblwLawTanghih, l_dtLawTanghih, "caption", "id")
            ' The combos are bound and then cleared, so no status or review type is preselected.
            frm.cmblwLawTanghih.SelectedIndex = -1
            frm.cmblwLawStatus.SelectedValue = -1


            ' Section 0 shows only the law caption. Otherwise the parent caption and the section
            ' text are joined by <br/>, and v_secCapText keeps the same markup without the
            ' paragraph wrapper.
            If l_lwSectionID = 0 Then
                DisplayHtml("<p dir=" & Chr(34) & "rtl" & Chr(34) & ">" & a_nod.caption & "</p>", frm.wb1, True)
                frm.v_secCapText = a_nod.caption
            Else
                DisplayHtml("<p dir=" & Chr(34) & "rtl" & Chr(34) & ">" & CType(a_nod.Parent, LawNode).caption & "<br/>" & a_nod.sectionText & "</p>", frm.wb1, True)
                frm.v_secCapText = CType(a_nod.Parent, LawNode).caption & "<br/>" & a_nod.sectionText
            End If
            ' Notes are fetched last, after every identifier on the form has been set.
            frm.fetchNoteList()
            DefCursor(frm)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "")
        End Try
        DefCursorMDI()
    End Sub

    ''' <summary>
    ''' Does the same as the node overload but takes the caption and section text directly. It also
    ''' limits status changes to users with the matching right.
    ''' </summary>
    Public Overloads Shared Sub showNaskh(ByVal a_lwLawID As Decimal, ByVal a_lwSectionID As Decimal,
                                          ByVal a_lawCap As String, ByVal a_secText As String, ByVal a_planId As Integer, ByVal a_callerName As String)
        WaitCursorMDI()
        Try

            Dim l_callerName As String = a_callerName & "NORVEVIATanghihCommon.btnNaskh.lawId." & a_lwLawID & _
                ".secId." & IIf(a_lwSectionID = 0, "All", a_lwSectionID.ToString().Trim)
            Dim frm As New RenteFen.frmApprovalTanghih
            WaitCursor(frm)
            frm.v_lawId = a_lwLawID
            frm.v_lawSecId = a_lwSectionID
            frm.v_lwplanId = a_planId
            frm.v_lawIdOld = a_lwLawID
            frm.v_lawSecIdOld = a_lwSectionID
            frm.v_callerName = l_callerName & "."
            frm.MdiParent = g_mdiForm
            frm.Show()
            Application.DoEvents()
            frm.MdiParent = g_mdiForm
            Dim l_dtLwStatus As DataTable = getDTLawStatus(l_callerName & ".")
            Dim l_dtLawTanghih As DataTable = getDTLawTanghih(l_callerName & ".")
            setCombo(frm.cmblwLawStatus, l_dtLwStatus, "caption", "id")
            setCombo(frm.cmblwLawTanghih, l_dtLawTanghih, "caption", "id")
            frm.cmblwLawTanghih.SelectedIndex = -1
            frm.cmblwLawStatus.SelectedValue = -1
            ' When getTrusty denies the right, the status combo is disabled and its selection
            ' stays cleared.
            frm.cmblwLawStatus.Enabled = g_UserCurr.getTrusty("frmApprovalTanghih.hasChangeStatus")
            If Not frm.cmblwLawStatus.Enabled Then
                frm.cmblwLawStatus.SelectedValue = -1
            End If
            If a_lwSectionID = 0 Then
                DisplayHtml("<p dir=" & Chr(34) & "rtl" & Chr(34) & ">" & a_lawCap & "</p>", frm.wb1, True)
                frm.v_secCapText = a_lawCap
            Else
                DisplayHtml("<p dir=" & Chr(34) & "rtl" & Chr(34) & ">" & a_lawCap & "<br/>" & a_secText & "</p>", frm.wb1, True)
                frm.v_secCapText = a_lawCap & "<br/>" & a_secText
            End If
            frm.fetchNoteList()
            DefCursor(frm)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "")
        End Try
        DefCursorMDI()
    End Sub

    ''' <summary>
    ''' Opens the approved-review list with the same identifiers and call order, but without combos
    ''' or HTML.
    ''' </summary>
    Public Shared Sub showApprovedTanghihList(ByVal a_lwLawID As Decimal, ByVal a_lwSectionID As Decimal, _
                                              ByVal a_lawCap As String, ByVal a_secText As String, ByVal a_planId As Integer, ByVal a_callerName As String)
        WaitCursorMDI()
        Try
            Dim l_callerName As String = a_callerName & "NORVEVIATanghihCommon.lawId." & a_lwLawID & _
                ".secId." & IIf(a_lwSectionID = 0, "All", a_lwSectionID.ToString().Trim)
            Dim frm As New frmApprovedTanghihList
            WaitCursor(frm)
            frm.v_lawId = a_lwLawID
            frm.v_lawSecId = a_lwSectionID
            frm.v_lwplanId = a_planId
            frm.v_lawIdOld = a_lwLawID
            frm.v_lawSecIdOld = a_lwSectionID
            frm.v_callerName = l_callerName & "."
            frm.MdiParent = g_mdiForm
            frm.Show()
            Application.DoEvents()
            frm.MdiParent = g_mdiForm
            frm.fetchNoteList()
            DefCursor(frm)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "")
        End Try
        DefCursorMDI()
    End Sub


    ''' <summary>
    ''' The flag chooses the list type and the label suffix. For example, law 7, plan 3 and the
    ''' effecter list give "EffecterList.lwID7.PlnID3". Data is loaded before the form is attached
    ''' and shown, and any exception goes to the caller.
    ''' </summary>
    Public Shared Sub showEffecter_EffectedList(ByVal a_isEffecterList As Boolean, ByVal a_lwLawID As Decimal, _
                                                     ByVal a_lwLawCap As String, ByVal a_planID As Integer, ByVal a_callerName As String)
        Dim l_locForm As New RenteFen.frmNORVEVIAApprovedChanges
        l_locForm.v_lwPlanId = a_planID
        l_locForm.loadData(a_lwLawID.ToString().Trim, a_planID, a_isEffecterList, a_callerName & _
           "NORVEVIATanghihCommon.showApprovedEffected_EffectiveList." & IIf(a_isEffecterList, "EffecterList.", "EffectedList.") & _
           "lwID" & a_lwLawID.ToString().Trim & ".PlnID" & a_planID.ToString().Trim)
        l_locForm.MdiParent = g_mdiForm
        l_locForm.LawCap = a_lwLawCap
        l_locForm.Show()
    End Sub

    Public Shared Function showLawTextRaw(ByVal a_lwlawid As Decimal,
                                          Optional ByVal a_lwphaseid As Decimal = 0,
                                          Optional ByVal a_lwCaption As String = "",
                                          Optional ByRef a_wb As System.Windows.Forms.WebBrowser = Nothing,
                                          Optional ByVal a_actText As String = "") As String
        ' Starts as "", so a failure inside getLawTextFirst returns an empty string after the
        ' message box.
        Dim l_html As String = ""
        Try
            l_html = getLawTextFirst(a_lwlawid, a_lwphaseid, a_lwCaption, a_actText & "NORVEVIATanghihCommon.viewLawTextInWB.")
            If l_html IsNot Nothing Then
                DisplayHtml(l_html, a_wb, True)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "خطا در بارگذاري متن اوليه مصوبه")
        End Try
        Return l_html
    End Function

    ''' <summary>
    ''' Builds one paragraph per row of lwsection, in textorder then stateno order. A phase id of 0
    ''' reads section log rows from every phase.
    ''' </summary>
    Public Shared Function getLawTextFirst(ByVal a_lwlawId As Decimal, ByVal a_lwPhaseId As Decimal, ByVal a_lawCap As String, ByVal a_prefAct As String) As String
        Dim l_thisSubName As String = a_prefAct & "getLawTextFirst."
        Dim l_dtS As DataTable = getDT("select id , sectiontext s,textorder o ,stateno n," &
                                "F_CMBASETABLEID_SECTIONSTATUS st" &
                                " from NORVEVIALawDCIT.dbo.lwsection" &
                                " where f_lwlawid=" & a_lwlawId.ToString().Trim & _
                                " order by textorder,stateno", l_thisSubName & "getDTSecOfLawID" & a_lwlawId.ToString().Trim)
        Dim l_dtSL As DataTable = getDT("select f_lwsectionid i,sectiontext s,F_CMBASETABLEID_SECTIONSTATUS st,stateno n" &
                                        " from NORVEVIALawDCIT.dbo.lwsectionlog" &
                                        " where f_lwlawid=" & a_lwlawId.ToString().Trim &
                                        IIf(a_lwPhaseId = 0, "", " AND F_LWPHASEID=" & a_lwPhaseId.ToString().Trim).ToString() &
                                        " order by f_lwsectionid,stateno", l_thisSubName & "getDTSecLogOfLawID" & a_lwlawId.ToString().Trim & _
                                        ".lwPhaseID" & a_lwPhaseId.ToString().Trim)
        ' The sort is set once and stays in effect while RowFilter changes on each pass, so
        ' DefaultView(0) is the log row with the lowest stateno.
        l_dtSL.DefaultView.Sort = "n"
        Dim l_sb As New Text.StringBuilder("<html><body dir=" & Chr(34) & "rtl" & Chr(34) & ">")
        For Each row As DataRow In l_dtS.Rows
            ' If section 40 has log rows with stateno 2 and 1, the filter "i=40" leaves both, and
            ' the row with n=1 supplies the text instead of lwsection's own text.
            l_dtSL.DefaultView.RowFilter = "i=" & row("id").ToString().Trim
            l_sb.Append("<p>")
            If l_dtSL.DefaultView.Count > 0 Then
                ' Statuses 6, 16 and 11 leave the paragraph empty. The same test applies to the
                ' section row when it has no log rows.
                If Not (l_dtSL.DefaultView(0)("st") = 6 OrElse l_dtSL.DefaultView(0)("st") = 16) AndAlso
                        Not (l_dtSL.DefaultView(0)("st") = 11) Then
                    l_sb.Append(l_dtSL.DefaultView(0)("s").ToString)
                End If
            Else
                If Not (row("st") = 6 OrElse row("st") = 16) AndAlso
                        Not (row("st") = 11) Then
                    l_sb.Append(row("s").ToString())
                End If
            End If
            ' The paragraph is closed even when its text was skipped, so the paragraph count
            ' always equals the number of section rows.
            l_sb.Append("</p>" & vbCrLf)
        Next
        l_sb.Append("</body></html>")
        ' The HTML is returned as stored, quotes included, for showLawTextRaw to display.
        Return l_sb.ToString()
    End Function


End Class
