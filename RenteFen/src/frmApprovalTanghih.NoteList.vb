Partial Public Class frmApprovalTanghih
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lists the notes of the section (or of the whole law when no section is set): with
    ''' chkIsEffecter the notes written on it, with chkIsEffected the notes it is the effecter of.
    ''' </summary>
    Public Sub fetchNoteList()
        Dim l_callerName As String = v_callerName & Me.Name & ".fetchNoteList.lawId." & v_lawId.ToString.Trim & ".secId." & v_lawSecId.ToString.Trim
        Dim l_wc As String = ""
        If chkIsEffecter.Checked Then l_wc = IIf(v_lawSecId = 0, " n.f_lwlawid=" & v_lawId.ToString.Trim, " n.f_lwsecid=" & v_lawSecId.ToString.Trim)
        If chkIsEffected.Checked Then l_wc = IIf(l_wc.Equals(""), "", l_wc & " OR ") & IIf(v_lawSecId = 0, " n.f_lwlawid_eff=" & v_lawId.ToString.Trim, " n.f_lwsecid_eff=" & v_lawSecId.ToString.Trim)
        If l_wc.Equals("") Then l_wc = " 1=0 "
        Dim l_secTbl As String = IIf(v_isFirstSectionText, "lwsectionf", "lwsection")
        Dim l_dt As DataTable = mdlDB.getDT("select n.*,l.caption lawcaption,ls.SectionText st,ls.F_CMBaseTableID_SectionStatus,l.RULENO,l.LAWNO" & _
                            ",tg.caption tanghihcap,ts.caption statuscap,le.caption effcap,isnull(le.LAWNO,le.sno) eln,le.ruleno ern" & _
                            ",isnull(le.approvedate,le.approvedateLast) ledt,le.approverdesc leapp,lse.sectiontext sectexteff" & _
                            " from lwlawnote n inner join lwlaw l on l.id=n.f_lwlawid" & _
                            " left join " & l_secTbl & " ls on ls.id=n.f_lwsecid" & _
                            " left join lwlawtanghih tg on tg.id=n.f_lwlawtanghihid" & _
                            " left join lwlawstatus ts on ts.id=n.f_lwlawstatusid" & _
                            " left join lwlaw le on le.id=n.f_lwlawid_eff" & _
                            " left join " & l_secTbl & " lse on lse.id=n.f_lwsecid_eff " & _
                            " where (" & l_wc & ") order by n.id desc", l_callerName)
        l_dt.DefaultView.AllowDelete = False : l_dt.DefaultView.AllowEdit = False : l_dt.DefaultView.AllowNew = False
        dgNoteList.DataSource = l_dt
    End Sub

    ''' <summary>
    ''' Leaves the notes to be read only: nothing can be saved, copied, picked or deleted.
    ''' </summary>
    Public Sub setViewOnly()
        btnSave.Enabled = False : btnNew.Enabled = False : btnDel.Enabled = False
        btnSelectLaw.Enabled = False : btnGetLaw.Enabled = False : btnCopyTaghti.Enabled = False
        txtNote.ReadOnly = True
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Close()
    End Sub

End Class
