''' <summary>
''' Fills ucStatusList and lstTanghih from the NORVEVIATanghihCommon lookup tables when init is
''' called, and opens a user-group filter dialog on demand. The filter dialog is created on the
''' first click and then reused. Two check boxes each enable or disable a group of controls, and
''' both of them set dgvAll.
''' </summary>
Public Class frmNORVEVIAApprovedEffecterList

    ''' <summary>
    ''' گزارش
    ''' </summary>
    Public Sub init(ByVal a_callerName As String)
        ' Joins the caller name, the form name and ".init." for the lookup calls; a caller of
        ' "main." gives "main.<form name>.init.".
        Dim vl_subName As String = a_callerName + Name + ".init."

        mdlDB.WaitCursor(Me)
        Try
            ucStatusList.init(NORVEVIATanghihCommon.getDTLawStatus(vl_subName), "caption", "id", "", True)
            ' The DataTable Copy gives lstTanghih its own table rather than the returned instance.
            lstTanghih.init(NORVEVIATanghihCommon.getDTLawTanghih(vl_subName).Copy(), "caption", "id", "", True)
            Application.DoEvents()
        Catch ex As Exception
            showErrorMSG(ex, "خطا در آماده سازي اطلاعات فرم")
        End Try
        ' This runs after the Try, so the cursor is restored even when showErrorMSG has reported
        ' an error.
        mdlDB.DefCursor(Me)
    End Sub

    Private Sub ucStatusList_Load(ByVal a_sender As System.Object, ByVal a_e As System.EventArgs) Handles ucStatusList.Load

    End Sub

    Private vp_dtUser As DataTable = Nothing
    Private vp_dgv As DataGridView = Nothing

    Private vp_filterUsrPlan1 As String = ""
    Private vp_filterUsrPlan2 As String = ""

    Private WithEvents vp_frmFilter As frmUserGroupSelective
    Private Sub btnFilter_Click(ByVal a_sender As System.Object, ByVal a_e As System.EventArgs) Handles btnFilter.Click
        If (vp_frmFilter Is Nothing) Then
            vp_frmFilter = New frmUserGroupSelective

            ' Only a newly created dialog runs init; a reused one just has vp_reqName reset.
            vp_frmFilter.init("selectedWhereClausePlan2", "lp.username")
        Else
            vp_frmFilter.vp_reqName = "selectedWhereClausePlan2"
        End If
        vp_frmFilter.ShowDialog()
    End Sub

    Private Sub chkIsShowOtherResourceList_CheckedChanged(a_sender As Object, a_e As EventArgs) Handles chkIsShowOtherResourceList.CheckedChanged
        ucStatusList.Enabled = chkIsShowOtherResourceList.Checked
        dgvInner.Enabled = chkIsShowOtherResourceList.Checked
        dgvAll.Enabled = chkIsShowOtherResourceList.Checked
    End Sub

    Private Sub chkIsShowTanghihActionList_CheckedChanged(a_sender As Object, a_e As EventArgs) Handles chkIsShowTanghihActionList.CheckedChanged
        lstTanghih.Enabled = chkIsShowTanghihActionList.Checked
        dgvOtherRes.Enabled = chkIsShowTanghihActionList.Checked
        ' dgvAll takes the state of whichever check box changed last.
        dgvAll.Enabled = chkIsShowTanghihActionList.Checked
    End Sub
End Class
