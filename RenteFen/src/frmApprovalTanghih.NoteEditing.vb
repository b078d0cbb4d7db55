' Edits the notes attached to approvals. The note grid loads a row into the editing controls,
' either by double-click or through editOrCopyNote. The selection form's Action event adds
' effective law and section rows to dgvEff. newForm resets the controls for a new note, and btnDel
' copies the loaded note to a log table and then deletes it. The routines share form-level state:
' v_noteId, v_lawId_Eff and v_lawsecId_Eff, and the v_lwplanId and v_userName values taken from
' the last loaded row. Deleting therefore depends on a note having been loaded first.
Imports System.Text

Partial Public Class frmApprovalTanghih
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The sender text must contain "lawId" followed by the law id and then "secId" followed by the
    ''' section id. For "lawId12secId345", v_tmp is {"lawId12","345"} and v_tmp2 is {"","12"},
    ''' giving law 12 and section 345. If a marker is missing or an id isn't numeric, indexing or
    ''' Decimal.Parse throws.
    ''' </summary>
    Private Sub v_frmApprSel_Action(ByRef a_sender As Object, ByVal a_request As String) Handles v_frmApprSel.Action
        Dim v_senderText As String = a_sender
        Dim v_tmp As String() = Split(v_senderText, "secId")
        Dim v_tmp2 As String() = Split(v_tmp(0), "lawId")

        ' The user is asked only when an effective law or section is already set and the new pick
        ' differs from it. If nothing is set yet, the row is appended straight away.
        If (v_lawId_Eff <> 0 OrElse v_lawsecId_Eff <> 0) AndAlso (v_lawId_Eff <> Decimal.Parse(v_tmp2(1)) OrElse v_lawsecId_Eff <> Decimal.Parse(v_tmp(1))) Then
            ' AbortRetryIgnore (2) Or OkCancel (1) gives 3, the YesNoCancel button set, so the
            ' answer is Yes, No or Cancel.
            Dim v_effLaw As MsgBoxResult = MsgBox("آيا مستند انتخاب شده به مستند قبلي اضافه شود؟", MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.OkCancel Or MsgBoxStyle.Question, "آيا ميخواهيد همزمان چند مستند انتخاب کنيد؟")

            If v_effLaw = MsgBoxResult.Cancel Then
                Exit Sub
            ElseIf v_effLaw = MsgBoxResult.No Then
                ' Answering No empties the existing table, so the row added below replaces the
                ' earlier selections instead of joining them.
                If dgvEff.DataSource IsNot Nothing Then dgvEff.DataSource.clear()
            ElseIf v_effLaw = MsgBoxResult.Yes Then
                dgvEff.Visible = True
                ' This reduces to dgvEff.Top - wbLawSec.Top - 2, so the section browser ends 2
                ' pixels above the grid it now reveals.
                wbLawSec.Height = dgvEff.Bottom - wbLawSec.Top - dgvEff.Height - 2
            End If
        End If

        mdlDB.DisplayHtml("<p dir=""rtl"">  </p>", wbLawCap, True)
        mdlDB.DisplayHtml("<p dir=""rtl"">  </p>", wbLawSec, True)

        v_lawId_Eff = 0 : v_lawsecId_Eff = 0

        v_lawId_Eff = Decimal.Parse(v_tmp2(1))
        v_lawsecId_Eff = Decimal.Parse(v_tmp(1))

        Dim v_caller As String

        v_caller = v_callerName & Me.Name & ".frmApprSel_Action." & "lawIdEff." & v_tmp2(1).Trim & ".secIdEff." & v_tmp(1).Trim

        ' isnull falls back to sno when lawno is null. The aliases a and ad match the grid columns
        ' filled below.
        Dim v_tmpLawDT As DataTable = mdlDB.getDT("select id,caption,isnull(lawno,sno) lawno,approverdesc a , APPROVEDATELast ad  from lwlaw where id=" & v_lawId_Eff.ToString.Trim, v_caller & ".getLaw")
        Dim v_tmpSecDT As DataTable = mdlDB.getDT("select * from lwsectionf where id=" & v_lawsecId_Eff.ToString.Trim, v_caller & ".getSec")

        ' Without this permission, the chosen section must belong to the chosen law, checked by
        ' comparing the section's f_lwlawid with the law id as trimmed strings. On a mismatch the
        ' effective ids are reset so that no half-valid selection is kept.
        If Not mdlDB.g_UserCurr.getTrusty("frmApprovalsPlaning.GridListEnableMulitSelect") Then
            ' Rows(0) assumes the section query returned a row. An unknown id throws here, and
            ' likewise at the law lookups below.
            If Not v_tmpSecDT.Rows(0).Item("f_lwlawid").ToString.Trim.Equals(v_lawId_Eff.ToString().Trim()) Then
                MsgBox("انتخاب مصوبه و بند بدرستي انجام نشده است، لطفا مجددا انجام دهيد", MsgBoxStyle.Critical, "اشکال در انتخاب مصوبه و بند مربوطه")
                mdlDB.DisplayHtml("<p dir=""rtl"">  </p>", wbLawCap, True)
                mdlDB.DisplayHtml("<p dir=""rtl"">  </p>", wbLawSec, True)

                v_lawId_Eff = 0 : v_lawsecId_Eff = 0

                Exit Sub
            End If
        End If

        Dim v_dgTbl As DataTable
        ' The table bound to the grid is reused, so selections accumulate across calls. A new
        ' nine-column table is built only when the grid has no source yet, for example after
        ' newForm unbinds it.
        v_dgTbl = dgvEff.DataSource
        If v_dgTbl Is Nothing Then
            v_dgTbl = New DataTable("eff")
            v_dgTbl.Columns.Add("leID", GetType(Decimal))
            v_dgTbl.Columns.Add("lseID", GetType(Decimal))
            v_dgTbl.Columns.Add("c", GetType(String))
            v_dgTbl.Columns.Add("a", GetType(String))
            v_dgTbl.Columns.Add("ad", GetType(String))
            v_dgTbl.Columns.Add("n", GetType(String))
            v_dgTbl.Columns.Add("p", GetType(String))
            v_dgTbl.Columns.Add("s", GetType(String))
            v_dgTbl.Columns.Add("ds", GetType(String))
        End If
        Dim v_tmpDR As DataRow = v_dgTbl.NewRow
        v_tmpDR.Item("leID") = v_lawId_Eff
        v_tmpDR.Item("lseID") = v_lawsecId_Eff

        v_tmpDR.Item("c") = mdlDB.sd(v_tmpLawDT.Rows(0).Item("caption"))
        v_tmpDR.Item("a") = mdlDB.sd(v_tmpLawDT.Rows(0).Item("a"))
        v_tmpDR.Item("ad") = mdlDB.sd(v_tmpLawDT.Rows(0).Item("ad"))
        v_tmpDR.Item("n") = mdlDB.sd(v_tmpLawDT.Rows(0).Item("lawno"))

        v_tmpDR.Item("p") = mdlDB.sd(v_tmpSecDT.Rows(0).Item("fullpath"))
        v_tmpDR.Item("s") = mdlDB.sd(v_tmpSecDT.Rows(0).Item("SectionText"))

        ' Each effective row captures the note text as it stands at the moment of selection. Later
        ' edits to txtNote do not update it.
        v_tmpDR.Item("ds") = txtNote.Text
        v_tmpDR.EndEdit()

        v_dgTbl.Rows.Add(v_tmpDR)

        ' Reassigning the source makes the grid show a newly created table. For a reused table it
        ' is the same object again.
        dgvEff.DataSource = v_dgTbl

        txtLawNoEff.Text = mdlDB.sd(v_tmpLawDT.Rows(0).Item("lawno")).ToString.Trim
        mdlDB.DisplayHtml("<p dir=""rtl"">" & mdlDB.sd(v_tmpLawDT.Rows(0).Item("caption")) & "</p>", wbLawCap, True)
        mdlDB.DisplayHtml("<p dir=""rtl"">" & mdlDB.sd(v_tmpSecDT.Rows(0).Item("SectionText")) & "</p>", wbLawSec, True)

    End Sub
    Private Sub dgNoteList_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgNoteList.CellDoubleClick
        Dim v_DT As DataTable = dgNoteList.DataSource
        ' RowIndex is used as an index into DefaultView, so the row read is the one the grid shows
        ' under its current sort or filter.
        If v_DT Is Nothing OrElse v_DT.Rows.Count = 0 OrElse dgNoteList.CurrentCell Is Nothing OrElse dgNoteList.CurrentCell.RowIndex < 0 Then Exit Sub

        txtLawNoEff.Text = "" : txtNote.Text = ""
        cmblwLawTanghih.SelectedIndex = -1 : cmblwLawStatus.SelectedValue = -1
        If Not cmblwLawStatus.Enabled Then cmblwLawStatus.SelectedValue = -1

        mdlDB.DisplayHtml("<p dir=""rtl"">  </p>", wbLawCap, True)
        mdlDB.DisplayHtml("<p dir=""rtl"">  </p>", wbTaghti, True)
        mdlDB.DisplayHtml("<p dir=""rtl"">  </p>", wbLawSec, True)

        v_lawId_Eff = 0 : v_lawsecId_Eff = 0

        Dim v_rowIndx As Integer = dgNoteList.CurrentCell.RowIndex
        Dim v_DV_row As DataRowView = v_DT.DefaultView.Item(v_rowIndx)

        Try
            chkIsTaghti.Checked = False
            ' The checkbox is cleared first, so a missing column or text that doesn't convert to
            ' Boolean leaves it unchecked; the Catch swallows the error.
            chkIsTaghti.Checked = mdlDB.sd(v_DV_row.Item("isTaghti")).ToString.Trim
        Catch ex As Exception

        End Try

        Try
            chkIsTasariKol2Joz.Checked = False
            chkIsTasariKol2Joz.Checked = mdlDB.sd(v_DV_row.Item("isTasariKol2Joz")).ToString.Trim
        Catch ex As Exception

        End Try

        Try
            mdlDB.DisplayHtml("<p dir=""rtl""> " & mdlDB.sd(v_DV_row.Item("TaghtiDesc")).ToString.Trim & " </p>", wbTaghti, True)
        Catch ex As Exception

        End Try

        Try
            ' An empty plan id clears v_lwplanId, so showCodification clears the plan choice.
            If Not mdlDB.sd(v_DV_row.Item("f_lwplanid")).ToString.Trim.Equals("") Then v_lwplanId = v_DV_row.Item("f_lwplanid") Else v_lwplanId = ""
        Catch ex As Exception

        End Try

        txtLawNoEff.Text = mdlDB.sd(v_DV_row.Item("eln")).ToString.Trim
        txtNote.Text = mdlDB.sd(v_DV_row.Item("notetext")).ToString.Trim
        cmblwLawTanghih.SelectedValue = Val(mdlDB.sd(v_DV_row.Item("f_lwlawtanghihid")))
        cmblwLawStatus.SelectedValue = Val(mdlDB.sd(v_DV_row.Item("f_lwlawstatusid")))

        ' The note id and the parent id both take the loaded row's id.
        v_noteId = v_DV_row.Item("id")
        v_noteParentId = v_DV_row.Item("id")

        v_userName = v_DV_row.Item("username").ToString().ToLower().Trim()
        btnDel.Visible = True : btnDel.Enabled = True

        ' Val turns an empty or non-numeric value into 0 instead of throwing. The same applies to
        ' the effective ids below.
        v_lawId = Val(v_DV_row.Item("f_lwlawid"))
        v_lawSecId = Val(v_DV_row.Item("f_lwsecid"))

        ' wb1 shows the row's st text, and falls back to the law caption when st is empty.
        If mdlDB.sd(v_DV_row.Item("st")).ToString.Trim.Equals("") Then
            mdlDB.DisplayHtml("<p dir=""rtl"">" & mdlDB.sd(v_DV_row.Item("lawcaption")) & "</p>", wb1, True)
        Else
            mdlDB.DisplayHtml("<p dir=""rtl"">" & mdlDB.sd(v_DV_row.Item("st")) & "</p>", wb1, True)
        End If

        mdlDB.DisplayHtml("<p dir=""rtl"">" & mdlDB.sd(v_DV_row.Item("effcap")) & "</p>", wbLawCap, True)
        mdlDB.DisplayHtml("<p dir=""rtl"">" & mdlDB.sd(v_DV_row.Item("sectexteff")) & "</p>", wbLawSec, True)

        v_lawId_Eff = Val(mdlDB.sd(v_DV_row.Item("f_lwlawid_eff")))
        v_lawsecId_Eff = Val(mdlDB.sd(v_DV_row.Item("f_lwsecid_eff")))

        v_copyFlag = 1
    End Sub
    ''' <summary>
    ''' Repeats the double-click load step for step, so any change to how a note row is read must be
    ''' made in both places.
    ''' </summary>
    Public Sub editOrCopyNote()
        Dim v_DT As DataTable = dgNoteList.DataSource
        If v_DT Is Nothing OrElse v_DT.Rows.Count = 0 OrElse dgNoteList.CurrentCell Is Nothing OrElse dgNoteList.CurrentCell.RowIndex < 0 Then Exit Sub

        txtLawNoEff.Text = "" : txtNote.Text = ""
        cmblwLawTanghih.SelectedIndex = -1 : cmblwLawStatus.SelectedValue = -1
        If Not cmblwLawStatus.Enabled Then cmblwLawStatus.SelectedValue = -1

        mdlDB.DisplayHtml("<p dir=""rtl"">  </p>", wbLawCap, True)
        mdlDB.DisplayHtml("<p dir=""rtl"">  </p>", wbTaghti, True)
        mdlDB.DisplayHtml("<p dir=""rtl"">  </p>", wbLawSec, True)

        v_lawId_Eff = 0 : v_lawsecId_Eff = 0

        Dim v_rowIndx As Integer = dgNoteList.CurrentCell.RowIndex
        Dim v_DV_row As DataRowView = v_DT.DefaultView.Item(v_rowIndx)

        Try
            If v_DV_row.Item("") Then

            End If
        Catch ex As Exception

        End Try
        Try
            chkIsTaghti.Checked = False
            chkIsTaghti.Checked = mdlDB.sd(v_DV_row.Item("isTaghti")).ToString.Trim
        Catch ex As Exception
        End Try

        Try
            chkIsTasariKol2Joz.Checked = False
            chkIsTasariKol2Joz.Checked = mdlDB.sd(v_DV_row.Item("isTasariKol2Joz")).ToString.Trim
        Catch ex As Exception

        End Try

        Try
            mdlDB.DisplayHtml("<p dir=""rtl""> " & mdlDB.sd(v_DV_row.Item("TaghtiDesc")).ToString.Trim & " </p>", wbTaghti, True)
        Catch ex As Exception

        End Try

        Try
            ' An empty plan id stores "", which showCodification treats as no plan.
            If Not mdlDB.sd(v_DV_row.Item("f_lwplanid")).ToString.Trim.Equals("") Then v_lwplanId = v_DV_row.Item("f_lwplanid") Else v_lwplanId = ""
        Catch ex As Exception

        End Try

        txtLawNoEff.Text = mdlDB.sd(v_DV_row.Item("eln")).ToString.Trim
        txtNote.Text = mdlDB.sd(v_DV_row.Item("notetext")).ToString.Trim
        cmblwLawTanghih.SelectedValue = Val(mdlDB.sd(v_DV_row.Item("f_lwlawtanghihid")))
        cmblwLawStatus.SelectedValue = Val(mdlDB.sd(v_DV_row.Item("f_lwlawstatusid")))

        v_noteId = v_DV_row.Item("id")
        v_noteParentId = v_DV_row.Item("id")

        ' The owner name is lowered and trimmed so that btnDel_Click can compare it
        ' case-insensitively with the current user.
        v_userName = v_DV_row.Item("username").ToString().ToLower().Trim()
        btnDel.Visible = True : btnDel.Enabled = True

        v_lawId = Val(v_DV_row.Item("f_lwlawid"))
        v_lawSecId = Val(v_DV_row.Item("f_lwsecid"))

        If mdlDB.sd(v_DV_row.Item("st")).ToString.Trim.Equals("") Then
            mdlDB.DisplayHtml("<p dir=""rtl"">" & mdlDB.sd(v_DV_row.Item("lawcaption")) & "</p>", wb1, True)
        Else
            mdlDB.DisplayHtml("<p dir=""rtl"">" & mdlDB.sd(v_DV_row.Item("st")) & "</p>", wb1, True)
        End If

        mdlDB.DisplayHtml("<p dir=""rtl"">" & mdlDB.sd(v_DV_row.Item("effcap")) & "</p>", wbLawCap, True)
        mdlDB.DisplayHtml("<p dir=""rtl"">" & mdlDB.sd(v_DV_row.Item("sectexteff")) & "</p>", wbLawSec, True)

        v_lawId_Eff = Val(mdlDB.sd(v_DV_row.Item("f_lwlawid_eff")))
        v_lawsecId_Eff = Val(mdlDB.sd(v_DV_row.Item("f_lwsecid_eff")))

        v_copyFlag = 1
    End Sub
    Private Sub dgNoteList_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgNoteList.CellContentClick

    End Sub

    Private Sub btnNew_Click(sender As Object, e As EventArgs) Handles btnNew.Click
        newForm()
    End Sub
    ''' <summary>
    ''' v_noteId -1 marks an unsaved note, which btnDel_Click refuses to delete. The main law and
    ''' section return to their Old copies, and the effective selection is dropped.
    ''' </summary>
    Private Sub newForm()
        txtLawNoEff.Text = "" : txtNote.Text = "" : chkIsTaghti.Checked = False : chkIsTasariKol2Joz.Checked = False
        cmblwLawTanghih.SelectedIndex = -1 : cmblwLawStatus.SelectedValue = -1
        If Not cmblwLawStatus.Enabled Then cmblwLawStatus.SelectedValue = -1

        mdlDB.DisplayHtml("<p dir=""rtl"">  </p>", wbLawCap, True)
        mdlDB.DisplayHtml("<p dir=""rtl"">  </p>", wbLawSec, True)

        v_lawId_Eff = 0 : v_lawsecId_Eff = 0

        v_noteId = -1
        btnDel.Visible = False : btnDel.Enabled = False

        v_lawId = v_lawIdOld
        v_lawSecId = v_lawSecIdOld

        mdlDB.DisplayHtml("<p dir=""rtl"">" & v_secCapText & "</p>", wb1, True)

        ' The grid's rows are cleared before it is unbound and hidden. The section browser then
        ' grows down to the grid's bottom edge to take over its space.
        If dgvEff.DataSource IsNot Nothing Then
            dgvEff.DataSource.clear()
            dgvEff.Visible = False
            wbLawSec.Height = dgvEff.Bottom - wbLawSec.Top
            dgvEff.DataSource = Nothing
        End If


    End Sub
    Private Sub btnDel_Click(sender As Object, e As EventArgs) Handles btnDel.Click
        ' Only the user who owns the loaded note may delete it. The owner comes from v_userName,
        ' set when the row was loaded.
        If Not v_userName.Equals(mdlDB.g_UserCurr.usrname.ToLower().Trim()) Then
            MsgBox("شما اجازه حذف يادداشت /نسخ ديگران را نداريد", MsgBoxStyle.Critical, "عدم دسترسي به حذف يادداشت/نسخ ديگران")
            Exit Sub
        End If

        If v_noteId <= 0 Then
            MsgBox("يادداشت/نسخ براي حذف درست انتخاب نشده است", MsgBoxStyle.Critical, "اشکال در انتخاب يادداشت/نسخ")
            Exit Sub
        End If

        If MsgBox("آيا از حذف يادداشت/نسخ " & vbNewLine & txtNote.Text & vbNewLine & "مطمئن هستيد؟؟!!", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "اطمينان از حذف يادداشت/نسخ؟؟!!") <> MsgBoxResult.Yes Then
            Exit Sub
        End If
        Dim v_SQL As New StringBuilder("")
        ' The row is first copied to lwlawnotelog along with the deleting user's id and a deletion
        ' time. That time is mdlDB.getDate() plus a space, joined with the server's current time
        ' of day. The delete runs afterwards in the same batch, so the log copy is written before
        ' the note row disappears.
        v_SQL.AppendLine(" insert into lwlawnotelog (isTaghti,f_lwplanid,TaghtiDesc,notetext,f_lwlawid,f_lwsecid,username,f_lwlawtanghihid,f_lwlawstatusid,f_lwlawid_eff,f_lwsecid_eff,regtime,ID,isGroupNote,copyFlag,notetype,f_aipuserid,f_aipuserid_del,regtime_del) select isTaghti,f_lwplanid,TaghtiDesc,notetext,f_lwlawid,f_lwsecid,username,f_lwlawtanghihid,f_lwlawstatusid,f_lwlawid_eff,f_lwsecid_eff,regtime,ID,isGroupNote,copyFlag,notetype,f_aipuserid," & mdlDB.g_UserCurr.UserId.ToString.Trim() & ",'" & mdlDB.getDate() & " '+ltrim(CONVERT(time,SYSDATETIME())) t from lwlawnote where id=" & v_noteId.ToString().Trim() & " " & vbNewLine)
        v_SQL.AppendLine(" delete from lwlawnote  where id=" & v_noteId.ToString().Trim() & vbNewLine)
        Try
            ' The call is labelled with the note id. After success the form is reset and the list
            ' reloaded, so the deleted note can't stay loaded. On failure the current state is
            ' left as it was.
            mdlDB.SQLExecCMD(v_SQL.ToString.Trim(), v_callerName & Me.Name & ".delNote.Id." & v_noteId.ToString().Trim())
            mdlDB.showMSG("حذف يادداشت/نسخ با موفقيت انجام شد", "حذف يادداشت/نسخ")
            newForm()
            fetchNoteList()
        Catch ex As Exception
            mdlDB.showErrorMSG(ex, "حذف يادداشت/نسخ")
        End Try
        v_SQL.Clear() : v_SQL = Nothing
    End Sub
    Private Sub cntMnuNote_effecterLawCodification_Click(sender As Object, e As EventArgs) Handles cntMnuNote_effecterLawCodification.Click
        If dgNoteList.CurrentCell Is Nothing Then Exit Sub
        Dim v_RowIndx As Integer = dgNoteList.CurrentCell.RowIndex
        Dim v_DT As DataTable = dgNoteList.DataSource

        If v_RowIndx < 0 OrElse v_DT Is Nothing Then Exit Sub

        ' Passes the row's effective law id as text. An empty or non-positive value is rejected by
        ' showCodification.
        showCodification(mdlDB.sd(v_DT.DefaultView.Item(v_RowIndx).Item("f_lwlawid_eff")).ToString)
    End Sub
    Private Sub showCodification(ByVal a_lwLawId As String)
        Try
            ' Val gives 0 for non-numeric text, so "" and "abc" are both rejected here, as are 0
            ' and negative ids.
            If a_lwLawId.Trim.Equals("") OrElse Val(a_lwLawId) <= 0 Then
                MsgBox("مصوبه جهت نمایش در فرم کدیفیکاسیون درست انتخاب نشده است", MsgBoxStyle.Critical, "اشکال در انتخاب مصوبه")
                Exit Sub
            End If

            Dim v_frm As New frmNORVEVIAApprovedManagement

            v_frm.v_callerName = v_callerName & Me.Name & ".lwCodific."
            v_frm.MdiParent = mdlDB.g_mdiForm

            v_frm.Show()
            ' The form is shown and loaded before gotoLawWithID moves to the law.
            v_frm.loadData()
            v_frm.gotoLawWithID(CDec(a_lwLawId), True)
            ' The plan comes from v_lwplanId, which was set by the last note load. That note may
            ' not be the row whose effective law is being shown.
            If v_lwplanId.Trim.Equals("") Then
                v_frm.cmbPlan.SelectedIndex = -1
            Else
                v_frm.cmbPlan.SelectedValue = Val(v_lwplanId)
            End If

        Catch ex As Exception
            MsgBox("بروز خطا:" & vbNewLine & ex.Message, MsgBoxStyle.Critical, "خطا در نمایش مصوبه")
        End Try

    End Sub

End Class
