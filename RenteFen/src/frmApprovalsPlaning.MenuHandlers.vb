' Handles the context-menu items, buttons and keys of the approvals planning form, each acting on
' the approval in the current or selected row of dgv1. Most handlers read that row through the
' bound DataTable's DefaultView, so a sorted grid index still finds the right record. They take
' the plan id from cmbPlan, falling back to "0", and pass the row's id and caption to another form
' or to NORVEVIATanghihCommon. A caller tag built from v_callerName and the form name goes along
' with them. Deletion runs four dependency queries, then copies the row into lwlawEdited before
' deleting it, and sorting renumbers an "rn" column so row numbers follow the visible order.
Partial Public Class frmApprovalsPlaning
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The sender is passed ByRef, so a handler of this type can replace the object the caller
    ''' holds.
    ''' </summary>
    Public Delegate Sub ActionEventHandler(ByRef a_sender As Object, ByVal a_request As String)

    Private Sub frmApprovalsPlaning_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
    End Sub

    Private Sub frmApprovalsPlaning_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
    End Sub

    Private Sub cmnu1_plan_Click(sender As Object, e As EventArgs) Handles cmnu1_plan.Click
    End Sub

    Private Sub cmnu1_fav_Click(sender As Object, e As EventArgs) Handles cmnu1_fav.Click
        add2Fav()
    End Sub

    ''' <summary>
    ''' Collects the ids of the chosen rows into a comma-wrapped list so every id is delimited on
    ''' both sides, e.g. selected ids 12 and 37 give ",12,37,". It then opens frmFav with that list
    ''' in txtCaption.Tag, the related list in txtDesc1.Tag and the current plan id.
    ''' </summary>
    Private Sub add2Fav()
        If Me.dgv1.SelectedCells Is Nothing Then Exit Sub
        Dim dtcurDgv1 As DataTable = Me.dgv1.DataSource
        Dim SamadidsId As String = ","
        Dim RelatedIds As String = ","
        If dtcurDgv1 IsNot Nothing Then
            ' Only fully selected rows are walked here; each grid index is resolved through
            ' DefaultView so a sorted grid maps to the matching record.
            For Each drw1 As DataGridViewRow In Me.dgv1.SelectedRows
                SamadidsId &= dtcurDgv1.DefaultView.Item(drw1.Index).Item("id").ToString.Trim & ","
            Next
        End If
        ' When no whole row is selected, the current cell's row is used instead, so a single
        ' clicked cell is enough to add one item.
        If SamadidsId.Trim.Equals(",") AndAlso RelatedIds.Trim.Equals(",") AndAlso Me.dgv1.CurrentCell IsNot Nothing AndAlso
            Me.dgv1.CurrentCell.RowIndex > -1 Then
            Dim ri As Integer = Me.dgv1.CurrentCell.RowIndex
            SamadidsId &= dtcurDgv1.DefaultView.Item(ri).Item("id").ToString.Trim & ","
        End If

        ' A list that is still just "," means no id was collected from either source.
        If (SamadidsId.Trim.Equals(",") AndAlso RelatedIds.Trim.Equals(",")) Then
            MsgBox("هيچ آيتمي براي اضافه به سبد انتخاب نشده است!", MsgBoxStyle.Critical, "عدم انتخاب صحيح!")
            Exit Sub
        End If

        ' The favourites form becomes an MDI child of this form's parent and is shown modelessly,
        ' so this method returns at once.
        Dim f2Open As frmFav = New frmFav
        f2Open.MdiParent = Me.MdiParent
        ' Law and section id lists are set empty; the ids travel through the two Tag values
        ' instead.
        f2Open.v_lwlawids = ""
        f2Open.v_lwlawsectionids = ""
        f2Open.txtCaption.Tag = SamadidsId
        f2Open.txtDesc1.Tag = RelatedIds
        f2Open.v_lwPlanId = Me.getPlanCurrID()
        f2Open.Show()
    End Sub

    Private Sub btnSearchApprovedRelated_Click(sender As Object, e As EventArgs) Handles btnSearchApprovedRelated.Click
        ' Runs search with the flags False and True, whereas the Enter key below calls search with
        ' no arguments.
        search(False, True)
    End Sub

    Private Sub cmnu1_ApprovedRelatedCondid_Click(sender As Object, e As EventArgs) Handles cmnu1_ApprovedRelatedCondid.Click
        If dgv1.CurrentCell Is Nothing Then Exit Sub
        Dim ri As Integer = dgv1.CurrentCell.RowIndex
        Dim v_dt As DataTable = dgv1.DataSource
        If ri < 0 OrElse v_dt Is Nothing Then Exit Sub

        Dim fOpen As frmNORVEVIAApprovedRelatedCandidate = New frmNORVEVIAApprovedRelatedCandidate
        fOpen.v_callerName = v_callerName & Me.Name & ".lwRelated."
        Dim tmpPlanID As String = "0"
        ' Reading SelectedValue sits in a Try so any failure there leaves the plan id at "0"
        ' instead of aborting the action.
        Try
            If Me.cmbPlan.SelectedIndex > -1 Then tmpPlanID = Me.cmbPlan.SelectedValue.ToString.Trim
        Catch ex As Exception
        End Try
        ' Data is loaded into the form before it is shown, using the row id, the plan id and the
        ' caller tag.
        fOpen.loadData(v_dt.DefaultView.Item(ri)("id").ToString.Trim, tmpPlanID, v_callerName & Me.Name)
        ' This form is parented to g_mdiForm, not to this form's MdiParent as the other opened
        ' forms are.
        fOpen.MdiParent = g_mdiForm
        fOpen.Show()
    End Sub

    ''' <summary>
    ''' Wired to CheckedChanged, so it runs on every toggle. It stores the checked state of both
    ''' search options as "1" or "0" under "Tanghih", in a section keyed by caller name plus user
    ''' name, using each item's Name as the key, so toggling one also rewrites the other.
    ''' </summary>
    Private Sub CmnuSearchOptions_AllAbleWords_Click(sender As Object, e As EventArgs) Handles cmnuSearchOptions_AllAbleWords.CheckedChanged
        SaveSetting("Tanghih", v_callerName & g_UserCurr.usrname, Me.cmnuSearchOptions_AllAbleWords.Name, IIf(Me.cmnuSearchOptions_AllAbleWords.Checked, "1", "0"))
        SaveSetting("Tanghih", v_callerName & g_UserCurr.usrname, Me.cmnuSearchOptions_WordMeans.Name, IIf(Me.cmnuSearchOptions_WordMeans.Checked, "1", "0"))
    End Sub

    Private Sub Cmnu1_LawAllNaskh_Click(sender As Object, e As EventArgs) Handles cmnu1_LawAllNaskh.Click
        If dgv1.CurrentCell Is Nothing Then Exit Sub
        Dim ri As Integer = dgv1.CurrentCell.RowIndex
        Dim v_dt As DataTable = dgv1.DataSource
        If ri < 0 OrElse v_dt Is Nothing Then Exit Sub

        Dim lwplanID As String = "0"
        If Me.cmbPlan.SelectedIndex > -1 Then lwplanID = Me.cmbPlan.SelectedValue.ToString.Trim
        ' Opens the full list for the current row, passing 0 and an empty string in the second and
        ' fourth positions.
        NORVEVIATanghihCommon.showApprovedTanghihList(v_dt.DefaultView.Item(ri)("id"), 0, v_dt.DefaultView.Item(ri)("caption").ToString.Trim, "", lwplanID, v_callerName & Me.Name & ".LawTanghihListAll.")
    End Sub

    Private Sub BtnNaskh_Click(sender As Object, e As EventArgs) Handles btnNaskh.Click
        ' Proceeds only when an element is current and the text sd returns for its Id is not
        ' empty, not "mmbody", and begins with "secId"; otherwise a critical message is shown and
        ' nothing opens.
        If v_currElement Is Nothing OrElse sd(v_currElement.Id).ToString.Trim.Equals("mmbody") OrElse sd(v_currElement.Id).ToString.Trim.Equals("") OrElse Not Strings.Left(sd(v_currElement.Id).ToString.Trim, 5).Equals("secId") Then
            MsgBox("هيچ بندي براي ثبت يادداشت بدرستي مشخص نشده است", MsgBoxStyle.Critical, "انتخاب صحيح ماده،تبصره،بند و ...")
            Exit Sub
        End If

        If dgv1.CurrentCell Is Nothing Then Exit Sub
        Dim ri As Integer = dgv1.CurrentCell.RowIndex
        Dim v_dt As DataTable = dgv1.DataSource
        If ri < 0 OrElse v_dt Is Nothing Then Exit Sub

        Dim sID As String = sd(v_currElement.Id)
        If sID.Trim.Equals("") Then Exit Sub
        ' Splitting on "secId" leaves the empty text before the prefix at index 0 and the id after
        ' it at index 1, e.g. "secId245" gives {"", "245"}, so secIds(1) is "245".
        Dim secIds() As String = Split(sID, "secId")
        Dim lwplanID As String = "0"
        If Me.cmbPlan.SelectedIndex > -1 Then lwplanID = Me.cmbPlan.SelectedValue.ToString.Trim
        ' The element's InnerHtml is passed along with the row id, section id, caption and plan
        ' id.
        NORVEVIATanghihCommon.showNaskh(v_dt.DefaultView.Item(ri)("id"), secIds(1), v_dt.DefaultView.Item(ri)("caption").ToString.Trim, v_currElement.InnerHtml, lwplanID, v_callerName & Me.Name & ".SecNaskh.")
    End Sub

    Private Sub txtSearch_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyUp, txtLawNo.KeyUp
        ' Either search text box triggers a default search when Enter is released.
        If e.KeyCode = Keys.Enter Then search()
    End Sub

    ''' <summary>
    ''' One handler serves both menu items; the sender's identity picks the list, True only for
    ''' cmnu1_ApprovedRelationList.
    ''' </summary>
    Private Sub Cmnu1_ApprovedRelationList_Click(sender As Object, e As EventArgs) Handles cmnu1_ApprovedRelationList.Click, cmnu1_ApprovedRelationListEffective.Click
        WaitCursor(Me)
        Try
            Call showApprovedEffected_EffectiveList(sender Is Me.cmnu1_ApprovedRelationList)
        Catch ex As Exception
            showErrorMSG(ex, "خطا در بارگذاري فرم مصوبات مقدم/موخر")
        End Try
        ' Restoring the cursor after the Try resets it even when an error message was shown.
        DefCursor(Me)
    End Sub

    ''' <summary>
    ''' Opens the effecter list when a_isEffecterList is True and the effected list otherwise, for
    ''' the current row; it returns quietly without a current cell, data source or valid row index.
    ''' </summary>
    Sub showApprovedEffected_EffectiveList(ByVal a_isEffecterList As Boolean)
        If dgv1.CurrentCell Is Nothing Then Exit Sub
        Dim ri As Integer = dgv1.CurrentCell.RowIndex
        Dim v_dt As DataTable = dgv1.DataSource
        If ri < 0 OrElse v_dt Is Nothing Then Exit Sub

        Dim lwplanID As String = "0"
        Try
            If Me.cmbPlan.SelectedIndex > -1 Then lwplanID = Me.cmbPlan.SelectedValue.ToString.Trim
        Catch ex As Exception
        End Try

        ' The caption is passed as the raw cell value, not trimmed text as in the other handlers.
        NORVEVIATanghihCommon.showEffecter_EffectedList(a_isEffecterList, v_dt.DefaultView.Item(ri)("id"), v_dt.DefaultView.Item(ri)("caption"), lwplanID, v_callerName & Me.Name & ".showApprovedEffected_EffectiveList.")
    End Sub

    Private Sub cmnu1_delLaw_Click(sender As Object, e As EventArgs) Handles cmnu1_delLaw.Click
        Dim lawCap As String = ""
        Try
            With dgv1
                Dim capColName As String = "caption"
                '----------------
                Dim dtcurDgv As DataTable = .DataSource
                ' Exits when there is no data source, no current cell, or the current row index is
                ' negative.
                If Not (dtcurDgv IsNot Nothing AndAlso .CurrentCell IsNot Nothing) OrElse .CurrentCell.RowIndex < 0 Then Exit Sub
                Dim ri As Integer = .CurrentCell.RowIndex
                Dim lwid As String = dtcurDgv.DefaultView.Item(ri).Item("id").ToString.Trim
                lawCap = dtcurDgv.DefaultView.Item(ri).Item(capColName).ToString.Trim

                '-2------
                If getDT("select top 1 id from lwlawnote where f_lwlawid=" & lwid, "").Rows.Count = 1 Then
                    ' Each dependency query fetches at most one row, so a count of 1 means a
                    ' dependent record exists; here a note row blocks deletion.
                    MsgBox("برای اين مصوبه يادداشت يا عمليات تنقيحي ثبت شده است و امکان حذف آن نيست", MsgBoxStyle.Critical, lawCap)
                    Exit Sub
                End If
                '-3------
                If getDT("select top 1 id from lwsectionf where f_lwlawid=" & lwid, "").Rows.Count = 1 Then
                    ' An initial-text section row for this law also blocks deletion.
                    MsgBox("اين مصوبه داراي متن اوليه است و امکان حذف آن نيست", MsgBoxStyle.Critical, lawCap)
                    Exit Sub
                End If
                '-4------
                If getDT("select top 1 id from lwsection where f_lwlawid=" & lwid, "").Rows.Count = 1 Then
                    ' A final-text section row for this law blocks deletion as well.
                    MsgBox("اين مصوبه داراي متن نهايي است و امکان حذف آن نيست", MsgBoxStyle.Critical, lawCap)
                    Exit Sub
                End If
                '-5------
                If getDT("select top 1 id from lwlawPlan where f_lwlawsecid in (select id from lwsection where f_lwlawid=" & lwid & ") ", "").Rows.Count = 1 Then
                    MsgBox("اين مصوبه داراي کدگذاري بوده و امکان حذف آن نيست", MsgBoxStyle.Critical, lawCap)
                    Exit Sub
                End If


                ' Deletion happens only after all four checks pass and the user answers Yes.
                If MsgBox("آيا از حذف مصوبه زير مطمئن هستيد؟!" & vbCrLf & lawCap, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "آيا از حذف اطلاعات مطمئن هستيد؟") = MsgBoxResult.Yes Then
                    ' The row is copied into lwlawEdited first; deleting first would leave nothing
                    ' to copy.
                    SQLExecCMD("insert into lwlawEdited  select * from lwlaw where id=" & lwid, Me.Name & ".InsertBeforedeleteDuplicateLaw.lwLawID" & lwid)
                    SQLExecCMD("delete from lwlaw where id=" & lwid, Me.Name & ".deleteDuplicateLaw.lwLawID" & lwid)
                    MsgBox("حذف با موفقيت انجام شد", MsgBoxStyle.Information, lawCap)
                End If

            End With
        Catch ex As Exception
            showErrorMSG(ex, "بروز خطا در فرآيند حذف مصوبه زير " & vbCrLf & lawCap)
        End Try
    End Sub

    ''' <summary>
    ''' After the user sorts a column, row numbers are recomputed to match the new visible order.
    ''' </summary>
    Private Sub gv1_Sorted(sender As Object, e As EventArgs) Handles dgv1.Sorted
        reorderSet(Me.dgv1)
    End Sub

    ''' <summary>
    ''' The grid overload casts DataSource to DataTable; a source of another type throws, and the
    ''' error is reported here.
    ''' </summary>
    Private Sub reorderSet(a_dv As DataGridView)
        Try
            reorderSet(DirectCast(a_dv.DataSource, DataTable))
        Catch ex As Exception
            showErrorMSG(ex, "خطا در اصلاح شمارگان جديد رديفها")
        End Try
    End Sub

    ''' <summary>
    ''' Adds an Int32 "rn" column when it is missing, then numbers rows 1 to n in DefaultView order;
    ''' e.g. three rows sorted by caption get 1, 2, 3 top to bottom.
    ''' </summary>
    Private Sub reorderSet(a_dt As DataTable)
        Try
            Dim dt As DataTable = a_dt
            If dt Is Nothing Then Exit Sub
            If Not dt.Columns.Contains("rn") Then dt.Columns.Add("rn", GetType(System.Int32))

            Dim rnINdex As Integer = 0
            ' Editing is enabled only for the loop and switched off afterwards, leaving the view
            ' read-only again.
            dt.DefaultView.AllowEdit = True
            For Each drv As DataRowView In dt.DefaultView
                rnINdex += 1
                drv("rn") = rnINdex
                ' EndEdit commits each value as it is written.
                drv.EndEdit()
            Next
            dt.DefaultView.AllowEdit = False
        Catch ex As Exception
            showErrorMSG(ex, "خطا در اصلاح شمارگان جديد رديفها")
        End Try
    End Sub

    Private Sub اصلاحمتنToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles cmnu1_editLawFirstContent.Click
    End Sub

    ''' <summary>
    ''' Opens the spec editor filled with the current row's caption, id, date and approver, then
    ''' sets its flags and law type from a fresh lwlaw query.
    ''' </summary>
    Private Sub cmnu1_editLaeSpec_Click(sender As Object, e As EventArgs) Handles cmnu1_editLaeSpec.Click
        Dim lawCap As String = ""
        Try
            With dgv1
                Dim captioncolName As String = "caption"
                '----------------
                Dim dtcurDgv As DataTable = .DataSource
                If Not (dtcurDgv IsNot Nothing AndAlso .CurrentCell IsNot Nothing) OrElse .CurrentCell.RowIndex < 0 Then Exit Sub
                Dim ri As Integer = .CurrentCell.RowIndex
                Dim lwid As String = dtcurDgv.DefaultView.Item(ri).Item("id").ToString.Trim
                lawCap = dtcurDgv.DefaultView.Item(ri).Item(captioncolName).ToString.Trim


                Dim f As frmNORVEVIAApprovedEditSpec = New frmNORVEVIAApprovedEditSpec
                Dim dtUsers As DataTable = g_UserCurr.dtApproverList()
                With f
                    ' Both combos display column "c" and use "id" as their value.
                    setCombo(.cmbApprover, dtUsers, "c", "id")
                    setCombo(.cmbLawType, g_UserCurr.dtLwLawType, "c", "id")
                    .vp_lwCap = lawCap
                    .txtcaption.Text = lawCap
                    .vp_lwId = lwid
                    .vp_lwDate = dtcurDgv.DefaultView.Item(ri)("approvedate").ToString.Trim
                    .txtDate.Text = .vp_lwDate
                    ' The approver id comes from the grid column "a" and selects the matching
                    ' combo entry.
                    .vp_lwapproverId = dtcurDgv.DefaultView.Item(ri)("a").ToString.Trim
                    .cmbApprover.SelectedValue = .vp_lwapproverId
                End With

                ' Flags are read from the database row for this id, not from the grid.
                Dim dtCurLaw As DataTable = getDT("select * from lwlaw where id=" & lwid.Trim, "")
                'chkIsLaw 
                If dtCurLaw.Rows(0).Item("IsLaw").ToString.Trim.Equals("1") OrElse
                    dtCurLaw.Rows(0).Item("IsLaw").ToString.Trim.Equals("-1") OrElse
                    dtCurLaw.Rows(0).Item("IsLaw").ToString.ToLower.Trim.Equals("true") Then
                    ' A flag counts as set when its text is "1", "-1" or "true" in any case, which
                    ' covers both integer and boolean storage; anything else, including DBNull
                    ' (empty text), leaves the box clear.
                    f.chkIsLaw.Checked = True
                Else
                    f.chkIsLaw.Checked = False
                End If

                'chkIsOpinion 
                If dtCurLaw.Rows(0).Item("ISOPINION").ToString.Trim.Equals("1") OrElse
                    dtCurLaw.Rows(0).Item("ISOPINION").ToString.Trim.Equals("-1") OrElse
                    dtCurLaw.Rows(0).Item("ISOPINION").ToString.ToLower.Trim.Equals("true") Then
                    f.chkIsOpinion.Checked = True
                Else
                    f.chkIsOpinion.Checked = False
                End If

                'chkIsReg 
                If dtCurLaw.Rows(0).Item("ISREGULATION").ToString.Trim.Equals("1") OrElse
                    dtCurLaw.Rows(0).Item("ISREGULATION").ToString.Trim.Equals("-1") OrElse
                    dtCurLaw.Rows(0).Item("ISREGULATION").ToString.ToLower.Trim.Equals("true") Then
                    f.chkIsReg.Checked = True
                Else
                    f.chkIsReg.Checked = False
                End If

                'chkIsISCONGRESS 
                If dtCurLaw.Rows(0).Item("ISCONGRESS").ToString.Trim.Equals("1") OrElse
                    dtCurLaw.Rows(0).Item("ISCONGRESS").ToString.Trim.Equals("-1") OrElse
                    dtCurLaw.Rows(0).Item("ISCONGRESS").ToString.ToLower.Trim.Equals("true") Then
                    f.chkIsISCONGRESS.Checked = True
                Else
                    f.chkIsISCONGRESS.Checked = False
                End If

                'chkIsISCORRECTIONLETTER
                If dtCurLaw.Rows(0).Item("ISCORRECTIONLETTER").ToString.Trim.Equals("1") OrElse
                    dtCurLaw.Rows(0).Item("ISCORRECTIONLETTER").ToString.Trim.Equals("-1") OrElse
                    dtCurLaw.Rows(0).Item("ISCORRECTIONLETTER").ToString.ToLower.Trim.Equals("true") Then
                    f.chkIsISCORRECTIONLETTER.Checked = True
                Else
                    f.chkIsISCORRECTIONLETTER.Checked = False
                End If

                'LawType
                f.vp_lawType = dtCurLaw.Rows(0)("f_lwlawtypeid").ToString.Trim
                ' An empty, "null" or "0" law type clears the combo selection instead of picking a
                ' value.
                If f.vp_lawType.Trim.Equals("") OrElse f.vp_lawType.ToLower.Trim.Equals("null") OrElse f.vp_lawType.Trim.Equals("0") Then
                    f.cmbLawType.SelectedIndex = -1
                Else
                    f.cmbLawType.SelectedValue = f.vp_lawType
                End If

                ' Shown modally, so this handler waits until the editor closes.
                f.ShowDialog()
            End With
        Catch ex As Exception
            showErrorMSG(ex, "بروز خطا در فرآيند حذف مصوبه زير " & vbCrLf & lawCap)
        End Try
    End Sub

    ''' <summary>
    ''' Shared by the menu item and btnEditSec; it opens the raw text manager for the current row.
    ''' </summary>
    Private Sub cmnu1_showLawTextRaw_Click(sender As Object, e As EventArgs) Handles cmnu1_showLawTextRaw.Click, btnEditSec.Click
        Try
            If dgv1.CurrentCell Is Nothing Then Exit Sub
            Dim ri As Integer = dgv1.CurrentCell.RowIndex
            Dim v_dt As DataTable = dgv1.DataSource
            If ri < 0 OrElse v_dt Is Nothing Then Exit Sub

            Dim fOpen As frmApprovedTextMNG = New frmApprovedTextMNG
            fOpen.MdiParent = Me.MdiParent
            ' The form is shown before showLawText runs, so the text loads into the visible form.
            fOpen.Show()
            ' The id is converted to text and parsed as Decimal; a value that does not parse
            ' raises, and the error is reported by the Catch.
            fOpen.showLawText(Decimal.Parse(CStr(v_dt.DefaultView.Item(ri)("id"))), v_dt.DefaultView.Item(ri)("caption").ToString, v_callerName & Me.Name & ".showLawTextRaw.")
        Catch ex As Exception
            showErrorMSG(ex, "بروز خطا در نمايش متن اوليه يکپارچه")
        End Try
    End Sub

    ''' <summary>
    ''' Reuses the spec editor for a new record: id "0", today's date from getDate, approver 15,
    ''' only ISCONGRESS checked and an empty caption. Its approver list comes from
    ''' dtApproverList4AddNewApproved.
    ''' </summary>
    Private Sub cmnu1_editLawContentHistory_Click(sender As Object, e As EventArgs) Handles cmnu1_editLawContentHistory.Click
        Dim lawCap As String = ""
        Try
            Dim f As frmNORVEVIAApprovedEditSpec = New frmNORVEVIAApprovedEditSpec
            Dim dtUsers As DataTable = g_UserCurr.dtApproverList4AddNewApproved()
            With f
                setCombo(.cmbApprover, dtUsers, "c", "id")
                setCombo(.cmbLawType, g_UserCurr.dtLwLawType, "c", "id")
                .vp_lwCap = lawCap
                .txtcaption.Text = lawCap
                .vp_lwId = "0"
                .vp_lwDate = getDate()
                .txtDate.Text = .vp_lwDate
                .vp_lwapproverId = 15
                .cmbApprover.SelectedValue = .vp_lwapproverId

                .chkIsLaw.Checked = False
                .chkIsOpinion.Checked = False
                .chkIsReg.Checked = False
                .chkIsISCONGRESS.Checked = True
                .chkIsISCORRECTIONLETTER.Checked = False

                .ShowDialog()
            End With
        Catch ex As Exception
            showErrorMSG(ex, "بروز خطا در درج مصوبه " & vbCrLf)
        End Try
    End Sub
End Class
