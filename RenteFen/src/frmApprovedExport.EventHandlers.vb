Partial Public Class frmApprovedExport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Applies the current user's access rules to controls and menus first. If that step fails, a
    ''' critical message shows the exception text and the rest of the form still loads.
    ''' </summary>
    Private Sub frmApprovedExport_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            g_UserCurr.setTrustyFormCTLs(Me, Me.Name)
            g_UserCurr.setTrustyFormMenues(Me, Me.Name)
        Catch ex As Exception
            MsgBox("خطا در دسترسي ها!!!" & vbCrLf & "جهت جلوگيري از مشکلات حتما به مدير سامانه اطلاع دهيد" & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        End Try
        ' dgv1.Tag later holds the text filter built by changeFilter. The empty-LawNote condition
        ' is never stored in it.
        Me.Tag = "" : dgv1.Tag = "" : chkIsNasekh_law.Tag = ""
        ' Only level 2 plans are offered in the combo.
        Dim dtPlan As DataTable = NORVEVIATanghihCommon.getPlanDTSec(Me.Name & ".loadFrm.getPlanDT4Cmb").Copy
        dtPlan.DefaultView.RowFilter = "planlevel=2"
        ' The combo binds to the table's DefaultView, so only the planlevel=2 rows filtered above
        ' appear. Its value is the id column.
        cmbPlan.DisplayMember = "caption" : cmbPlan.ValueMember = "id"
        cmbPlan.DataSource = dtPlan
        ' One copy of the accessible-user table feeds both user lists.
        Dim dtUser As DataTable = g_UserCurr.dtUserListAccessed.Copy
        lstUser.init(dtUser, "usrcap", "id", "", True)
        lstUserRelation.init(dtUser, "usrcap", "id", "", True)
        ' lstTanghih and lstTanghihNot each get their table from a separate getDTLawTanghih call.
        lstTanghih.init(NORVEVIATanghihCommon.getDTLawTanghih(Me.Name & ".init."), "caption", "id", "", True)
        lstTanghihNot.init(NORVEVIATanghihCommon.getDTLawTanghih(Me.Name & ".init."), "caption", "id", "", True)
        ucStatusList.init(NORVEVIATanghihCommon.getDTCMStatus(Me.Name & ".init."), "c", "id", "", True)
        ucStructure.init(NORVEVIATanghihCommon.getDTLawStructure(Me.Name & ".init."), "c", "id", "", True)
        v_capForm = Text
    End Sub

    ''' <summary>
    ''' Lets the user tick plans; the search then covers those plans instead of the combo's subtree.
    ''' </summary>
    Private Sub btnSelectPlan_Click(sender As Object, e As EventArgs) Handles btnSelectPlan.Click
        ' frmPlan opens modally in state 3 with lawId "0" and the combo's current plan as its
        ' active plan. The ticked ids come back in frm2.vp_SeletedNodes.
        Dim frm2 As New frmPlan
        frm2.v_callerName = v_callerName & Me.Name & ".selectPlan."
        frm2.v_lawId = "0"
        frm2.v_planState = 3
        frm2.v_activePlanId = Val(sd(cmbPlan.SelectedValue))
        frm2.ShowDialog()
        ' frmPlan gives "12,34,"; the search needs the ids wrapped in commas.
        vp_SeletedNodes = IIf(frm2.vp_SeletedNodes.Trim.Equals(""), "", "," & frm2.vp_SeletedNodes)
    End Sub

    Private Sub btnApprovedLetter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApprovedLetter.Click
        ' A non-blank btnApprovedLetter.Tag and a selected plan are both required. Otherwise an
        ' error message is shown and nothing opens.
        If sd(btnApprovedLetter.Tag).Trim.Equals("") OrElse cmbPlan.SelectedValue Is Nothing Then
            MsgBox("اشکال در اطلاعات تنظيمي جهت تائيد و ارسال!!!!", vbCritical)
            Exit Sub
        End If
        ' Builds the description line by line: the plan caption, then one line for each non-blank
        ' date bound, then the checked plan-kind labels. If only txtDateF is filled and neither
        ' kind is checked, that gives three lines, the last holding only a space.
        Dim sDesc As String = "تائيد و ارسال کد :" & sd(cmbPlan.SelectedItem("caption")) & vbCrLf
        If Not txtDateF.Text.Trim.Equals("") Then sDesc &= "تاريخ تصويب از:" & txtDateF.Text & vbCrLf
        If Not txtDateTo.Text.Trim.Equals("") Then sDesc &= "تاريخ تصويب تا:" & txtDateTo.Text & vbCrLf
        If Not txtDateFCode.Text.Trim.Equals("") Then sDesc &= "تاريخ کدگذاري از:" & txtDateFCode.Text & vbCrLf
        If Not txtDateTCode.Text.Trim.Equals("") Then sDesc &= "تاريخ کدگذاري تا:" & txtDateTCode.Text & vbCrLf
        sDesc &= IIf(chkIsPrinplan.Checked, "کدهاي اصلي", "") & " " & IIf(chkIsSecplan.Checked, "کدهاي فرعي", "") & vbCrLf
        ' The referral form opens as an MDI child. The "1" step is set and locked after Show, so
        ' the value applies after that form's Load event has run.
        Dim ltr As New frmTaskRefer
        ltr.txtDescTaeed.Text = sDesc
        ltr.v_planId = cmbPlan.SelectedValue.ToString.Trim
        ltr.v_callerName = v_callerName & Me.Name & "."
        ltr.v_codeQ = sd(btnApprovedLetter.Tag)
        ltr.MdiParent = g_mdiForm
        ltr.Show()
        ltr.cmbCodeStep.SelectedValue = "1"
        ltr.cmbCodeStep.Enabled = False
    End Sub

#Region "Export menu"
    ''' <summary>
    ''' The toolbar button and the grid menu item share export2XML(False). Only the "all" item
    ''' passes True.
    ''' </summary>
    Private Sub btnExport2XML_Click(sender As Object, e As EventArgs) Handles btnExport2XML.Click, cntMnuExport_ExportRptGrid.Click
        export2XML(False)
    End Sub
    Private Sub cntMnuExport_ExportRptAll_Click(sender As Object, e As EventArgs) Handles cntMnuExport_ExportRptAll.Click
        export2XML(True)
    End Sub
    Private Sub cntMnuExport_ExportRptTanghihDetailed_Click(sender As Object, e As EventArgs) Handles cntMnuExport_ExportRptTanghihDetailed.Click
        export2HTML_TNGNasekhMansookh()
    End Sub
    ''' <summary>
    ''' The report of one tanghih type is offered for each type in lwlawtanghih.
    ''' </summary>
    Private Sub cntMnuExport_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cntMnuExport.Opening
        ' The submenu is filled on the first opening only. Later openings reuse those items, so
        ' tanghih types added afterwards appear only after the form is reopened.
        If cntMnuExport_ExportRptOfTanghih.DropDownItems.Count > 0 Then Exit Sub
        For Each row As DataRow In NORVEVIATanghihCommon.getDTLawTanghih(Me.Name & ".cntMnuExport.").Rows
            cntMnuExport_ExportRptOfTanghih.DropDownItems.Add(row("caption").ToString.Trim, Nothing, AddressOf cntMnuExport_ExportRptOfTanghihItem_Click)
        Next
    End Sub
    ''' <summary>
    ''' sender.Text is late-bound. The clicked item's caption is passed on as the tanghih type.
    ''' </summary>
    Private Sub cntMnuExport_ExportRptOfTanghihItem_Click(sender As Object, e As EventArgs)
        export2HTML_TNGNasekhMansookh(sender.Text)
    End Sub
    Private Sub cntMnuExport_settings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMnuExport_settings.Click
        ' Each "name=caption" pair becomes one row with cn and cnf columns. With both checkboxes
        ' unchecked there are four rows: r, c, p and LawNote. Each checked box adds PlansCap or
        ' st.
        Dim dtc As New DataTable
        dtc.Columns.Add("cn", GetType(String))
        dtc.Columns.Add("cnf", GetType(String))
        For Each l_col As String In Split("r=رديف,c=عنوان,p=ماده مرتبط" & IIf(chkIsShowPlanCaps.Checked, ",PlansCap=کد مرتبط", "") & IIf(chkIsShoSectionText.Checked, ",st=متن ماده مرتبط", "") & ",LawNote=مستندات و دلايل", ",")
            dtc.Rows.Add(Split(l_col, "="))
        Next
        Dim frmExp As New frmNORVEVIAExportSetting
        frmExp.init(dtc)
        frmExp.ShowDialog()
    End Sub
#End Region

#Region "Filter"
    ''' <summary>
    ''' Keeps the rows whose checked columns contain txtFilter (any of them) and contain txtFilterNot
    ''' in none of them; each text is also tried in its getPersianAlphabetic form.
    ''' </summary>
    Private Sub changeFilter()
        ' Without a bound table there is nothing to filter.
        Dim curDT As DataTable = dgv1.DataSource
        If curDT Is Nothing Then Exit Sub
        Dim l_in As String = "", l_not As String = ""
        ' Both texts are escaped before they are placed inside the LIKE patterns below.
        Dim l_txt As String = escapeRowFilterLike(txtFilter.Text.Trim), l_txtNot As String = escapeRowFilterLike(txtFilterNot.Text.Trim)
        ' Each entry holds a column name, its include checkbox and its exclude checkbox. Columns
        ' the current table lacks are skipped, and Checked is read late-bound.
        For Each l_col As Object() In New Object() {New Object() {"c", chkIsFilterCap, chkIsFilterCapNot}, New Object() {"p", chkIsFilterFullPath, chkIsFilterFullPathNot},
                                                    New Object() {"st", chkIsFilterMatn, chkIsFilterMatnNot}, New Object() {"LawNote", chkIsFilterNote, chkIsFilterNoteNot}}
            If Not curDT.Columns.Contains(l_col(0)) Then Continue For
            ' Include terms are joined with OR. For example, "ab" with c and p checked gives (c
            ' like '%ab%' or c like alphabetic form) or (p like ...), so a match in any checked
            ' column keeps the row.
            If l_col(1).Checked AndAlso Not l_txt.Equals("") Then l_in &= IIf(l_in.Equals(""), "", " or ") & " (" & l_col(0) & " like '%" & l_txt & "%' or " & l_col(0) & " like '%" & getPersianAlphabetic(l_txt) & "%') "
            ' Exclude terms are joined with AND. A row is dropped if the text appears, in either
            ' form, in any checked column.
            If l_col(2).Checked AndAlso Not l_txtNot.Equals("") Then l_not &= IIf(l_not.Equals(""), "", " AND ") & " (not " & l_col(0) & " like '%" & l_txtNot & "%' and not " & l_col(0) & " like '%" & getPersianAlphabetic(l_txtNot) & "%') "
        Next
        ' The final filter is (includes) AND (excludes). Either part can be missing, and when both
        ' are missing the filter is empty and every row shows.
        Dim l_filter As String = IIf(l_in.Equals(""), "", "(" & l_in & ")")
        If Not l_not.Equals("") Then l_filter = IIf(l_filter.Equals(""), "", l_filter & " AND ") & "(" & l_not & ")"
        dgv1.Tag = l_filter
        ' This condition is added after dgv1.Tag is saved, and only when the table has a LawNote
        ' column.
        If chkShowOnlyEmptyPhase2And3.Checked AndAlso curDT.Columns.Contains("LawNote") Then l_filter = IIf(l_filter.Equals(""), "", l_filter & " AND ") & " trim(isnull(LawNote,''))='' "
        curDT.DefaultView.RowFilter = l_filter
        ' setGridDT receives the same table with its view filter now in place.
        setGridDT(curDT)
    End Sub
    Private Sub txtFilter_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFilter.KeyPress, txtFilterNot.KeyPress
        ' Keys.Enter is 13, the carriage return that KeyPress reports for the Enter key.
        If Asc(e.KeyChar) = Keys.Enter Then changeFilter()
    End Sub
    ''' <summary>
    ''' A filter is applied on Enter; emptying both boxes shows every row again.
    ''' </summary>
    Private Sub txtFilter_TextChanged(sender As Object, e As EventArgs) Handles txtFilter.TextChanged, txtFilterNot.TextChanged
        ' Ordinary typing does not refilter. Clearing both boxes refilters immediately.
        If txtFilter.Text.Trim.Equals("") AndAlso txtFilterNot.Text.Trim.Equals("") Then changeFilter()
    End Sub
    Private Sub chkShowOnlyEmptyPhase2And3_CheckedChanged(sender As Object, e As EventArgs) Handles chkShowOnlyEmptyPhase2And3.CheckedChanged
        changeFilter()
    End Sub
#End Region

#Region "Row menu"
    Private Function getCurrRow() As DataRowView
        ' Returns Nothing when there is no current cell, no data source, or a negative row index.
        ' Callers then do nothing.
        If dgv1.CurrentCell Is Nothing OrElse dgv1.DataSource Is Nothing OrElse dgv1.CurrentCell.RowIndex < 0 Then Return Nothing
        ' The grid shows the table's DefaultView, so the current row index picks the same row in
        ' that filtered and sorted view.
        Return CType(dgv1.DataSource, DataTable).DefaultView(dgv1.CurrentCell.RowIndex)
    End Function

    Private Sub cntMnu_noteEffecter_Click(sender As Object, e As EventArgs) Handles cntMnu_noteEffecter.Click, cntMnu_noteEffecterAllLaw.Click
        Dim l_row As DataRowView = getCurrRow()
        If l_row Is Nothing Then Exit Sub
        ' The all-law item passes secId 0 and empty section text. The st text is also left empty
        ' when the table lacks that column. The plan argument is taken from cmbPlan.Tag, not from
        ' its selected value.
        Dim l_isLawAll As Boolean = sender Is cntMnu_noteEffecterAllLaw
        NORVEVIATanghihCommon.showNaskh(l_row("id"), IIf(l_isLawAll, 0, l_row("secId")), sd(l_row("c")), IIf(l_isLawAll OrElse Not l_row.Row.Table.Columns.Contains("st"), "", sd(l_row("st"))),
                                        Val(sd(cmbPlan.Tag)), v_callerName & Me.Name & ".")
    End Sub

    Private Sub cntMnu_approvedCodification_Click(sender As Object, e As EventArgs) Handles cntMnu_approvedCodification.Click
        Dim l_row As DataRowView = getCurrRow()
        If l_row Is Nothing Then Exit Sub
        NORVEVIATanghihCommon.showCodification(sd(l_row("id")).ToString, sd(cmbPlan.SelectedValue).ToString, v_callerName & Me.Name & ".")
    End Sub

    Private Sub cntMnu_ApprovedRelationList_Click(sender As Object, e As EventArgs) Handles cntMnu_ApprovedRelationList.Click, cntMnu_ApprovedRelationListEffective.Click
        Dim l_row As DataRowView = getCurrRow()
        If l_row Is Nothing Then Exit Sub
        ' The first argument is True for the relation-list item and False for the effective item.
        NORVEVIATanghihCommon.showEffecter_EffectedList(sender Is cntMnu_ApprovedRelationList, l_row("id"), sd(l_row("c")).ToString.Trim, Val(sd(cmbPlan.SelectedValue)), v_callerName & Me.Name & ".")
    End Sub

    Private Sub cntMnu_approvedRelated_Click(sender As Object, e As EventArgs) Handles cntMnu_approvedRelated.Click
        Dim l_row As DataRowView = getCurrRow()
        If l_row Is Nothing Then Exit Sub
        Dim frm2 As New frmNORVEVIAApprovedRelatedCandidate
        frm2.v_callerName = v_callerName & Me.Name & ".lwRelated."
        ' The plan id goes through Val and back to text, so with no selection it becomes "0".
        frm2.loadData(l_row("id").ToString.Trim, Val(sd(cmbPlan.SelectedValue)).ToString, v_callerName & Me.Name)
        frm2.MdiParent = g_mdiForm
        frm2.Show()
    End Sub

    ''' <summary>
    ''' Opens the primary or secondary code form for the row's section, offering the row's cut
    ''' text (td) as the selected text.
    ''' </summary>
    Private Sub cntMnu_PrimPlan_Click(sender As Object, e As EventArgs) Handles cntMnu_PrimPlan.Click, cntMnu_SecPlan.Click
        Dim l_row As DataRowView = getCurrRow()
        If l_row Is Nothing Then Exit Sub
        Dim frm2 As New frmPlan
        frm2.v_callerName = v_callerName & Me.Name & ".showPlan."
        frm2.v_lawId = l_row("id").ToString.Trim
        frm2.v_lawSecId = l_row("secId").ToString.Trim
        frm2.txtSelectedText.Text = sd(l_row("td"))
        frm2.v_lawSecText = sd(l_row("td"))
        ' State 1 is used for the primary-code item and state 2 for the secondary one.
        frm2.v_planState = IIf(sender Is cntMnu_PrimPlan, 1, 2)
        frm2.v_activePlanId = Val(sd(cmbPlan.SelectedValue))
        ' wbSecText shows the section text st when the table has that column, and otherwise the
        ' caption c, in a right-to-left paragraph.
        DisplayHtml("<p dir=""rtl"">" & IIf(l_row.Row.Table.Columns.Contains("st"), sd(l_row("st")), sd(l_row("c"))) & "</p>", frm2.wbSecText, True)
        frm2.ShowDialog()
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        frm2.Dispose()
    End Sub
#End Region

End Class
