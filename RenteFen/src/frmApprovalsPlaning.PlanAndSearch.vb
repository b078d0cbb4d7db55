' Opens a plan window for the law row selected in the grid and runs searches behind a wait cursor.
' showPlan passes the current row's id, the section and both texts to a new frmPlan under the same
' MDI parent.
Imports RenteFen.mdlDB
Imports MyStandardLib.StdDate
Imports MyStandardLib.StdString
Imports System.Windows.Forms
Imports System.Data.Sql
Imports MyStandardLib

Partial Public Class frmApprovalsPlaning
    Inherits System.Windows.Forms.Form

    Private Sub showPlan(ByVal a_secId As Decimal, ByVal a_selectedText As String, ByVal a_secText As String, ByVal a_planState As Integer)

        Dim dataSource As DataTable = CType(dgv1.DataSource, DataTable)

        ' Nothing opens without a bound table and a current cell on a non-negative row.
        If (dataSource Is Nothing) Then
            Return
        End If
        Dim currentRowIndex As Integer

        If (dgv1.CurrentCell IsNot Nothing) Then
            currentRowIndex = dgv1.CurrentCell.RowIndex
        Else
            Return
        End If

        If currentRowIndex < 0 Then
            Return
        End If

        ' Indexing through DefaultView follows the grid's current sort and filter, not raw table
        ' order.
        Dim currLawId As Decimal = CDec(dataSource.DefaultView.Item(currentRowIndex)("id"))
        ' Comma-joined, e.g. law 5, section 12, row 3 gives "5,12,3".
        cmnu1_plan.Tag = currLawId.ToString.Trim & "," & a_secId.ToString.Trim & "," & currentRowIndex.ToString.Trim
        v_frmPlanSelect = New frmPlan
        v_frmPlanSelect.v_callerName = Me.v_callerName & Me.Name & ".showPlan.lwid" & currLawId.ToString.Trim & ".secId" & a_secId.ToString.Trim
        v_frmPlanSelect.v_lawId = CStr(currLawId)
        v_frmPlanSelect.MdiParent = Me.MdiParent
        v_frmPlanSelect.v_lawSecId = a_secId.ToString.Trim

        v_frmPlanSelect.txtSelectedText.Text = a_selectedText
        v_frmPlanSelect.v_lawSecText = a_selectedText
        v_frmPlanSelect.v_elm = v_currElement
        v_frmPlanSelect.v_planState = a_planState

        ' Section text is shown right-to-left in the new form's browser.
        DisplayHtml("<p dir=""rtl"">" & a_secText & "</p>", v_frmPlanSelect.wbSecText, True, v_IEDoc)

        v_frmPlanSelect.v_activePlanId = CDec(getPlanCurrID())
        v_frmPlanSelect.Show()
    End Sub

    Private Sub showNotification(ByRef a_wb As WebBrowser)

    End Sub

    Private Sub btnSearch_Click(sender As Object, e As System.EventArgs) Handles btnSearch.Click
        search()
    End Sub
    Public Sub search()
        WaitCursor(Me)
        ' Caught errors are reported, so the cursors are restored even when the search fails.
        Try
            search(False, False)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        DefCursor(Me)
        DefCursorMDI()
    End Sub

End Class
