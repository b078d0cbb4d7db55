''' <summary>
''' Grid of the laws that changed a law (effecter list) or that it changed. Double-clicking a
''' row raises Action with the other law's id and "approveddoubleclicked".
''' </summary>
Public Class UCApprovedRelationList
    Public Event Action(ByRef a_sender As Object, ByVal a_request As String)
    Public v_isEffecterList As Boolean

    Public Sub loadApprovedRelation(ByVal a_lwLawId As String, ByVal a_isEffecterList As Boolean, ByVal a_lwPlanId As String, ByVal a_callerName As String)
        v_isEffecterList = a_isEffecterList
        dgv1.DataSource = NORVEVIATanghihCommon.getDTApprovedChanges(a_lwLawId, a_isEffecterList, a_callerName & Name & ".loadApprovedRelation.")
    End Sub

    Private Sub dgv1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv1.CellDoubleClick
        Dim l_dt As DataTable = dgv1.DataSource
        If e.RowIndex < 0 OrElse l_dt Is Nothing Then Exit Sub
        Dim l_id As Object = l_dt.DefaultView(e.RowIndex)(IIf(v_isEffecterList, "leId", "l1"))
        RaiseEvent Action(sd(l_id).ToString.Trim, "approveddoubleclicked")
    End Sub
End Class
