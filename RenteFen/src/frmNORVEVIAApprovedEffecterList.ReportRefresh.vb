Partial Public Class frmNORVEVIAApprovedEffecterList

    ''' <summary>
    ''' Only the "selectedWhereClausePlan2" request is kept. Its text is joined straight into the
    ''' note query in btnReportRefresh_Click, so it has to be empty or begin with a connective such
    ''' as " and".
    ''' </summary>
    Private Sub vp_frmFilter_Action(ByRef a_sender As Object, ByVal a_req As String) Handles vp_frmFilter.Action
        If a_req.Equals("selectedWhereClausePlan2") Then vp_filterUsrPlan2 = a_sender.ToString.Trim
    End Sub

    ''' <summary>
    ''' The later (effecter) laws of the chosen kinds and approval dates: dgvInner those the other
    ''' sources record as changing a section (lwsectionchange, of the checked section statuses),
    ''' dgvOtherRes those the tanghih experts noted (lwlawnote, of the checked tanghih kinds and
    ''' dates, by the filtered users), dgvAll both.
    ''' </summary>
    Private Sub btnReportRefresh_Click(ByVal a_sender As System.Object, ByVal a_e As System.EventArgs) Handles btnReportRefresh.Click
        Dim l_cNm As String = Name & ".btnReportRefresh."
        Dim l_sel As String = " select distinct l.id,l.sno,l.lawno,l.caption c,l.APPROVEDATELast d,l.approverdesc ap "
        Dim l_wc As String = " 1=1 "
        ' If none of the three kinds is checked, " 1=1 " keeps every law. When Law is unchecked, "
        ' 1=0 " keeps the OR chain well formed: with only Regulation checked the clause is "( 1=0
        ' OR l.ISREGULATION<>0 )".
        If chkIsLaw.Checked OrElse chkIsRegulation.Checked OrElse chkIsCongress.Checked Then
            l_wc = " (" & IIf(chkIsLaw.Checked, " l.ISLAW<>0 ", " 1=0 ") & IIf(chkIsRegulation.Checked, " OR l.ISREGULATION<>0 ", "") & IIf(chkIsCongress.Checked, " OR l.ISCONGRESS<>0 ", "") & ") "
        End If
        ' The type filter applies only when exactly one of the two boxes is checked. A null type
        ' counts as 0, so it falls on the non-protocol side.
        If chkIsProtocol.Checked <> chkIsProtocolNOT.Checked Then l_wc &= IIf(chkIsProtocol.Checked, " AND isnull(l.f_lwlawtypeid,0)=5 ", " AND isnull(l.f_lwlawtypeid,0)<>5 ")
        ' Both bounds are compared as text, and single quotes are doubled before they go into the
        ' SQL.
        If Not txtDateF.Text.Trim.Equals("") Then l_wc &= " AND l.APPROVEDATELast>='" & txtDateF.Text.Trim.Replace("'", "''") & "' "
        If Not txtDateTo.Text.Trim.Equals("") Then l_wc &= " AND l.APPROVEDATELast<='" & txtDateTo.Text.Trim.Replace("'", "''") & "' "
        mdlDB.WaitCursor(Me)
        Try
            Dim l_dtAll As DataTable = Nothing
            If chkIsShowOtherResourceList.Checked Then
                Dim l_st As String = ucStatusList.getSelected("", False, ",")
                ' The status filter sits in the join condition, so an empty selection joins
                ' changes of every status.
                dgvInner.DataSource = getDT(l_sel & " from lwsectionchange lc inner join lwlaw l on l.id=lc.F_LWLAWID_EFFECTIVE" &
                                            IIf(l_st.Equals(""), "", " and lc.F_CMBASETABLEID_SECTIONSTATUS in (" & l_st & ")") & " where " & l_wc & " order by l.APPROVEDATELast", l_cNm & "otherRes")
                ' The copy keeps a later Merge from changing the table shown in dgvInner.
                l_dtAll = CType(dgvInner.DataSource, DataTable).Copy
            End If
            If chkIsShowTanghihActionList.Checked Then
                Dim l_tg As String = lstTanghih.getSelected("", False, ",")
                Dim l_wcNote As String = " isnull(lp.f_lwlawtanghihid,0)>0 " & IIf(l_tg.Equals(""), "", " and lp.f_lwlawtanghihid in (" & l_tg & ")")
                If Not txtDateFCode.Text.Trim.Equals("") Then l_wcNote &= " and lp.regtime>='" & txtDateFCode.Text.Trim.Replace("'", "''") & "' "
                ' The trailing "z" sorts after digits and spaces, so regtime values that begin
                ' with the entered upper date and go on with a time still count as within range.
                If Not txtDateTCode.Text.Trim.Equals("") Then l_wcNote &= " and lp.regtime<='" & txtDateTCode.Text.Trim.Replace("'", "''") & "z' "
                ' lp is the note, so the users' filter (made for lp.username) applies to who wrote it.
                dgvOtherRes.DataSource = getDT(l_sel & " from lwlawnote lp inner join lwlaw l on l.id=lp.f_lwlawid_eff where " & l_wcNote & vp_filterUsrPlan2 & " and " & l_wc &
                                               " order by l.APPROVEDATELast", l_cNm & "tanghih")
                If l_dtAll Is Nothing Then
                    l_dtAll = CType(dgvOtherRes.DataSource, DataTable).Copy
                Else
                    l_dtAll.Merge(CType(dgvOtherRes.DataSource, DataTable))
                End If
            End If
            ' Merge only appends rows, and ToTable(True) keeps distinct rows, so a law found by
            ' both sources appears once. If neither list is checked, dgvAll keeps its earlier
            ' data.
            If l_dtAll IsNot Nothing Then dgvAll.DataSource = l_dtAll.DefaultView.ToTable(True)
        Catch ex As Exception
            showErrorMSG(ex, "خطا در نمايش فهرست مصوبات موخر")
        End Try
        mdlDB.DefCursor(Me)
    End Sub
End Class
