''' <summary>
''' A form that saves one record in the lwlaw table, either inserting a new row or updating an
''' existing one. The public fields carry the record's state, and vp_lwId chooses the path: 0 means
''' insert, and any other value means edit. An edit first copies the current row into lwlawEdited,
''' then updates it. SQL text is built from the form's controls and run through SQLExecCMD. Any
''' exception goes to showErrorMSG along with the caption.
''' </summary>
Public Class frmNORVEVIAApprovedEditSpec
    Public vp_lwCap As String = ""
    ''' <summary>
    ''' Must parse as a decimal in btnSave_Click. The default "" makes Decimal.Parse throw, so the
    ''' Catch block shows the error message instead of saving.
    ''' </summary>
    Public vp_lwId As String = ""
    Public vp_lwDate As String = ""
    Public vp_lwapproverId As String = ""
    Public vp_lawType As String = "0"

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            Dim vl_lwtype As String = vp_lawType
            ' The combo's value is used only when the item and value are both set and an index is
            ' selected; otherwise the type id falls back to "0".
            If Not (cmbLawType.SelectedItem Is Nothing Or cmbLawType.SelectedValue Is Nothing) AndAlso cmbLawType.SelectedIndex >= 0 Then
                vl_lwtype = cmbLawType.SelectedValue.ToString().Trim()
            Else
                vl_lwtype = "0"
            End If

            If Decimal.Parse(vp_lwId) = 0 Then
                vp_lwCap = txtcaption.Text
                ' Picks the flag column that scopes the next sno. Precedence follows this chain:
                ' regulation, then congress, then opinion, then correction letter, else law. For
                ' example, with both regulation and opinion checked, numbering continues among
                ' regulations.
                Dim wherp As String = " islaw<>0 "
                If (chkIsReg.Checked) Then
                    wherp = " ISREGULATION<>0 "
                ElseIf chkIsISCONGRESS.Checked Then
                    wherp = " ISCONGRESS<>0 "
                ElseIf chkIsOpinion.Checked Then
                    wherp = " ISOPINION<>0 "
                ElseIf chkIsISCORRECTIONLETTER.Checked Then
                    wherp = " ISCORRECTIONLETTER<>0 "
                End If
                Dim strsql As String = "  insert into lwlaw "
                strsql += " ([ID],[CAPTION],[F_LWBASETABLEID_LAWTYPE],[F_LWBASETABLEID_CLASSIFICATION],[APPROVEDATE],[F_CMBASETABLEID_LASTSTATUS],[ISLAW],[ISREGULATION],[ISCORRECTIONLETTER],[ISOPINION],[ISCONGRESS],isLayehe,F_CMORGANIZATIONIDApprover,approverdesc,APPROVEDATELast,sno  ,f_lwlawtypeid ) "
                ' The new ID is one below the current smallest ID, so inserted rows take falling
                ' ids. sno is the category's max plus 1, giving 1 when the category has no rows.
                ' The date fills both APPROVEDATE and APPROVEDATELast.
                strsql += " values((select min(ID)-1 from lwlaw),'" + getPersianAlphabetic(txtcaption.Text.Trim()).Replace("'", "''") + "',4,8,'" + txtDate.Text.Trim().Replace("'", "''") + "',1," + IIf(chkIsLaw.Checked, "1", "0").ToString() + "," + IIf(chkIsReg.Checked, "1", "0").ToString() + "," + IIf(chkIsISCORRECTIONLETTER.Checked, "1", "0").ToString() + "," + IIf(chkIsOpinion.Checked, "1", "0").ToString() + "," + IIf(chkIsISCONGRESS.Checked, "1", "0").ToString() + "," + IIf(chkIsISCONGRESS.Checked, "1", "0").ToString() + "," + cmbApprover.SelectedValue.ToString().Trim() + ",'" + cmbApprover.SelectedItem("c").ToString().Trim().Replace("'", "''") + "','" + txtDate.Text.Trim().Replace("'", "''") + "',(select isnull(max(sno),0)+1 from lwlaw where " + wherp + ")  ," + vl_lwtype + "  ) "
                SQLExecCMD(strsql, Me.Name + ".InsertNewApproved.Caption" + vp_lwCap)
                MsgBox("درج مصوبه جديد با موفقيت انجام شد", MsgBoxStyle.Information, vp_lwCap)
            Else
                ' Snapshot taken before the update; "select *" requires lwlawEdited to match
                ' lwlaw's column layout.
                SQLExecCMD("insert into lwlawEdited  select * from lwlaw where id=" + vp_lwId, Me.Name + ".InsertBeforedeleteDuplicateLaw.lwLawID" + vp_lwId.Trim().Trim())
                ' Leaves ID and sno unchanged, so an edit never renumbers the record.
                Dim strsql As String = "update lwlaw set  f_lwlawtypeid=" + vl_lwtype + " , ISLAW=" + IIf(chkIsLaw.Checked, "1", "0").ToString() + ",ISREGULATION=" + IIf(chkIsReg.Checked, "1", "0").ToString() + ",ISOPINION=" + IIf(chkIsOpinion.Checked, "1", "0").ToString() + ",ISCONGRESS=" + IIf(chkIsISCONGRESS.Checked, "1", "0").ToString() + ",ISCORRECTIONLETTER=" + IIf(chkIsISCORRECTIONLETTER.Checked, "1", "0").ToString() + ", caption='" + getPersianAlphabetic(txtcaption.Text.Trim()).Replace("'", "''") + "',approvedate='" + txtDate.Text.Trim().Replace("'", "''") + "',approverdesc='" + cmbApprover.SelectedItem("c").ToString().Trim().Replace("'", "''") + "',F_CMORGANIZATIONIDApprover=" + cmbApprover.SelectedValue.ToString().Trim() + " where id=" + vp_lwId
                SQLExecCMD(strsql, Me.Name + ".deleteDuplicateLaw.lwLawID" + vp_lwId)
                MsgBox("ويرايش با موفقيت انجام شد", MsgBoxStyle.Information, vp_lwCap)

            End If


        Catch ex As Exception
            ' On insert, vp_lwCap was already refreshed from the caption box.
            showErrorMSG(ex, "بروز خطا در فرآيند ثبت مصوبه زير " + vbNewLine + vp_lwCap)
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmNORVEVIAApprovedEditSpec_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub
End Class
