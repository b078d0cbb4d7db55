''' <summary>
''' Dialog around a user and plan filter control. `init` stores the listener and loads the control,
''' then preselects the given defaults. The Filter button passes the control's current user name and
''' plan ID to that listener and leaves the form open; Close only closes it.
''' </summary>
Public Class frmNORVEVIAUserPlanFilter

    Private v_filter As IAIPFilerListiner
    Public v_filterUserPref As String = ""
    Public v_filterPlanPref As String = ""

    Public Sub init(ByVal a_hasUser As Boolean, ByVal a_hasPlan As Boolean, ByRef a_filterListiner As IAIPFilerListiner _
                    , Optional ByVal a_filterPlanPref As String = "" _
                    , Optional ByVal a_filterUserPref As String = "" _
                    , Optional ByVal a_userNameDef As String = "", Optional ByVal a_planDef As String = "")
        v_filter = a_filterListiner
        v_filterUserPref = a_filterUserPref
        v_filterPlanPref = a_filterPlanPref
        ucFltrUserPln.loadData(a_hasUser, a_hasPlan)
        ' A blank or "0" default plan clears the selection; any other value is matched against the
        ' combo's value member, not its caption.
        If a_planDef.Trim.Equals("") OrElse a_planDef.Trim.Equals("0") Then
            ucFltrUserPln.cmbPlan.SelectedIndex = -1
        Else
            ucFltrUserPln.cmbPlan.SelectedValue = a_planDef
        End If
        If a_userNameDef.Trim.Equals("") OrElse a_userNameDef.Trim.Equals("0") Then
            ucFltrUserPln.cmbUser.SelectedIndex = -1
        Else
            ' The user default is matched by displayed text, so it must equal a caption in
            ' `cmbUser`.
            ucFltrUserPln.cmbUser.Text = a_userNameDef
        End If
    End Sub

    Private Sub btnFilterClose_Click(sender As Object, e As EventArgs) Handles btnFilterClose.Click
        Me.Close()
    End Sub

    Private Sub btnFilter_Click(sender As Object, e As EventArgs) Handles btnFilter.Click
        ' Before `init` has supplied a listener, pressing Filter does nothing.
        If v_filter Is Nothing Then
            Exit Sub
        End If
        v_filter.filter(ucFltrUserPln, ucFltrUserPln.userName, ucFltrUserPln.planID)
    End Sub
End Class
