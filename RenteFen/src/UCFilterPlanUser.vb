''' <summary>
''' User and subject-plan filter: a user combo (user names of g_UserCurr.dtUserListAccessed, plus the
''' whole-group entry) and a plan combo (level 2 plans of getPlanDTSec).
''' </summary>
Public Class UCFilterPlanUser

    ''' <summary>
    ''' Caption of the extra first row, with id -1, that loadData puts at the top of the user list;
    ''' userId then returns "-1".
    ''' </summary>
    Public Const cAllGroupUsers As String = "----همه اعضاء گروه----"
    Private v_callerName As String = ""

    Public Property callerName As String
        Get
            Return v_callerName
        End Get
        Set(value As String)
            v_callerName = value
        End Set
    End Property

    ''' <summary>The chosen plan id, "0" when none.</summary>
    Public Property planID As String
        Get
            ' "0" also covers an unbound combo, so callers can read planID before loadData.
            If cmbPlan.DataSource Is Nothing OrElse cmbPlan.SelectedIndex < 0 OrElse cmbPlan.SelectedValue Is Nothing Then Return "0"
            Return cmbPlan.SelectedValue.ToString.Trim
        End Get
        Set(value As String)
            ' Has no effect until loadData has bound the plans.
            If cmbPlan.DataSource IsNot Nothing Then cmbPlan.SelectedValue = value
        End Set
    End Property

    ''' <summary>The chosen user id, "0" when none.</summary>
    Public Property userId As String
        Get
            If cmbUser.DataSource Is Nothing OrElse cmbUser.SelectedIndex < 0 OrElse cmbUser.SelectedValue Is Nothing Then Return "0"
            Return cmbUser.SelectedValue.ToString.Trim
        End Get
        Set(value As String)
            If cmbUser.DataSource IsNot Nothing Then cmbUser.SelectedValue = value
        End Set
    End Property

    ''' <summary>The user name typed or chosen, "" when none.</summary>
    Public ReadOnly Property userName As String
        Get
            Return cmbUser.Text.Trim
        End Get
    End Property

    ''' <summary>
    ''' A combo whose flag is False is only disabled, not reloaded, so it keeps any earlier list.
    ''' Set callerName first, since it prefixes the plan query's tag.
    ''' </summary>
    Public Sub loadData(ByVal a_hasUser As Boolean, ByVal a_hasPlan As Boolean)
        cmbUser.Enabled = a_hasUser : lblUser.Enabled = a_hasUser
        cmbPlan.Enabled = a_hasPlan : lblPlan.Enabled = a_hasPlan
        If a_hasUser Then
            ' Works on a copy so the inserted group row never reaches g_UserCurr's list.
            Dim l_dtUser As DataTable = g_UserCurr.dtUserListAccessed.Copy
            Dim l_row As DataRow = l_dtUser.NewRow
            l_row("id") = -1 : l_row("usrname") = cAllGroupUsers
            l_dtUser.Rows.InsertAt(l_row, 0)
            setCombo(cmbUser, l_dtUser, "usrname", "id")
        End If
        If a_hasPlan Then
            Dim l_dtPlan As DataTable = NORVEVIATanghihCommon.getPlanDTSec(v_callerName & Me.Name & ".loadData").Copy
            l_dtPlan.DefaultView.RowFilter = "planlevel=2"
            setCombo(cmbPlan, l_dtPlan, "caption", "id")
        End If
    End Sub
End Class
