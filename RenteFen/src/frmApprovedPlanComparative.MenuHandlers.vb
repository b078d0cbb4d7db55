Partial Public Class frmApprovedPlanComparative

    ''' <summary>The row under the grid menu (li law id, lw caption, lsi section id, st section text).</summary>
    Private Function getCurrLawRow() As DataRowView
        ' Returns Nothing when no grid is active, no cell is current, the grid has no data source,
        ' or the current row index is negative (such as the new-row placeholder).
        If vp_dgv Is Nothing OrElse vp_dgv.CurrentCell Is Nothing OrElse vp_dgv.DataSource Is Nothing OrElse vp_dgv.CurrentCell.RowIndex < 0 Then Return Nothing
        ' The grid row index is looked up in DefaultView rather than Rows, so the result matches
        ' the sorted or filtered order shown on screen. The cast throws if the DataSource is not a
        ' DataTable.
        Return CType(vp_dgv.DataSource, DataTable).DefaultView(vp_dgv.CurrentCell.RowIndex)
    End Function

    Private Sub cntMnu_noteEffecter_Click(sender As Object, e As EventArgs) Handles cntMnu_noteEffecter.Click, cntMnu_noteEffecterAllLaw.Click
        Dim l_row As DataRowView = getCurrLawRow()
        If l_row Is Nothing Then Exit Sub
        ' Both menu items share this handler. The whole-law item passes section id 0 and empty
        ' section text, so only the law itself is used.
        Dim l_isLawAll As Boolean = sender Is cntMnu_noteEffecterAllLaw
        NORVEVIATanghihCommon.showNaskh(l_row("li"), IIf(l_isLawAll, 0, l_row("lsi")), sd(l_row("lw")).ToString, IIf(l_isLawAll, "", sd(l_row("st")).ToString), 0, Me.Name & ".")
    End Sub

    Private Sub cntMnu_ApprovedRelationList_Click(sender As Object, e As EventArgs) Handles cntMnu_ApprovedRelationList.Click, cntMnu_ApprovedRelationListEffective.Click
        Dim l_row As DataRowView = getCurrLawRow()
        If l_row Is Nothing Then Exit Sub
        ' True is passed only for cntMnu_ApprovedRelationList and False for the Effective item;
        ' the law caption is trimmed first.
        NORVEVIATanghihCommon.showEffecter_EffectedList(sender Is cntMnu_ApprovedRelationList, l_row("li"), sd(l_row("lw")).ToString.Trim, 0, Me.Name & ".")
    End Sub

    Private Sub cntMnu_approvedRelated_Click(sender As Object, e As EventArgs) Handles cntMnu_approvedRelated.Click
        Dim l_row As DataRowView = getCurrLawRow()
        If l_row Is Nothing Then Exit Sub
        Dim l_frm As New frmNORVEVIAApprovedRelatedCandidate
        l_frm.v_callerName = Me.Name & ".lwRelated."
        ' The law id goes in as a trimmed string, with "0" as the second argument.
        l_frm.loadData(l_row("li").ToString.Trim, "0", Me.Name)
        ' The form is made a child of g_mdiForm and shown non-modally, so this form stays usable.
        l_frm.MdiParent = g_mdiForm
        l_frm.Show()
    End Sub

    ''' <summary>Export settings over the columns of the grid in use.</summary>
    Private Sub cntMnuExport_settings_Click(sender As Object, e As EventArgs) Handles cntMnuExport_settings.Click
        ' Falls back to dgv1 when no grid has been chosen yet.
        Dim l_dgv As DataGridView = IIf(vp_dgv Is Nothing, dgv1, vp_dgv)
        Dim l_dtc As New DataTable
        l_dtc.Columns.Add("cn", GetType(String))
        l_dtc.Columns.Add("cnf", GetType(String))
        For Each l_col As DataGridViewColumn In l_dgv.Columns
            ' Each column becomes a (cn, cnf) pair of key and header. An unbound column, whose
            ' DataPropertyName is empty, uses its Name; for example, an unbound column colX headed
            ' "Sum" gives ("colX", "Sum").
            l_dtc.Rows.Add(IIf(l_col.DataPropertyName.Equals(""), l_col.Name, l_col.DataPropertyName), l_col.HeaderText)
        Next
        Dim l_frm As New frmNORVEVIAExportSetting
        l_frm.init(l_dtc)
        ' Opened modally, so this handler returns only after the settings form closes.
        l_frm.ShowDialog()
    End Sub
End Class
