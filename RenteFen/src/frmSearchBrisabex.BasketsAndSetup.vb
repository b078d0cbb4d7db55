' Builds law-body HTML, manages favourite baskets and drives a word-frequency filter over the
' result grid dgv1. init has to run first: it fills the plan combo and then loads the baskets and
' keywords for the selected plan, because getPlanCurrID scopes every plan-based query. Choosing a
' basket in cmbFav rebuilds dgv1 from that basket's paired law and section id lists.
' wordProcessSelectedBody counts the words of the current row's rendered body into dgvWord, and
' picking a word filters dgv1 through the words-log DataTable kept in dgvWord.Tag. v_ignoreFav and
' v_ignoreDGVWord are held True while their controls are repopulated, so the change handlers skip
' those events.
Imports System.Data.SQLite
Partial Public Class frmSearchBrisabex
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the law's topic header followed by one coloured RTL paragraph per distinct
    ''' TextOrder, wrapped in html/body after getContentPersian. If a_isLastStateMatn is False, the
    ''' text comes from lwsectionf instead of lwsection.
    ''' </summary>
    Private Function getBodyContent(ByVal a_lawId As Decimal, Optional ByVal a_isLastStateMatn As Boolean = True) As String
        Dim l_dt As DataTable
        If a_isLastStateMatn Then
            ' The right join keeps a law that has no sections as a single row: its caption becomes
            ' the text, with TextOrder 1, StateNo 0 and id 0. Sorting StateNo DESC within each
            ' TextOrder puts the highest state first, and that is the row the loop below keeps.
            l_dt = mdlDB.getSQLiteNahadDT(" SELECT isnull(ls.SectionText,l.caption) SectionText, isnull(ls.TextOrder,1) TextOrder, isnull(ls.StateNo,0) StateNo,isnull(ls.F_CMBaseTableID_SectionStatus,l.F_CMBASETABLEID_LASTSTATUS) F_CMBaseTableID_SectionStatus ,ls.F_LWLawID,l.F_CMBASETABLEID_LASTSTATUS lwstatus,isnull(ls.id,0) id FROM lwsection ls right join lwlaw l on l.id=ls.F_LWLawID where l.id=" & a_lawId.ToString.Trim & " ORDER BY ls.F_LWLawID ASC , ls.TextOrder ASC,  ls.StateNo DESC", Nothing, "")
        Else
            l_dt = mdlDB.getSQLiteNahadDT(" select SectionText, TextOrder, StateNo,F_CMBaseTableID_SectionStatus ,F_LWLawID,id from lwsectionf where F_LWLAWID=" & a_lawId.ToString.Trim & "  order by F_LWLawID ASC, textorder ASC ", Nothing, "")
        End If

        Dim l_strContent As String = getLawTopic(a_lawId)
        ' -2 matches no real TextOrder, so the first row always produces a paragraph.
        Dim l_textOrder As Integer = -2
        Dim l_count As Integer = l_dt.DefaultView.Count
        ' The law's overall status decides the colouring for the whole body, so it is read once
        ' before the loop.
        Dim l_lastStatus As Integer = mdlDB.getSQLiteNahadDT("select isnull(F_CMBASETABLEID_LASTSTATUS,0) lwstatus from lwlaw where id=" & a_lawId.ToString.Trim, Nothing, "").Rows(0)(0)
        For Each l_dr As DataRowView In l_dt.DefaultView
            ' Only the first row of each TextOrder run is emitted. For example, rows (TextOrder 1,
            ' StateNo 2), (1, 1) and (2, 0) give paragraphs for (1, 2) and (2, 0).
            If l_textOrder <> l_dr("TextOrder") Then
                Select Case l_lastStatus
                    ' For law status 7, 5 or 9, every paragraph is red, whatever the section's own
                    ' status.
                    Case 7, 5, 9
                        ' Single and double quotes are removed from the section text before it is
                        ' embedded in the HTML.
                        l_strContent &= "<p dir=""rtl"" style=""color:Red"">" & Replace(Replace(l_dr("SectionText").ToString, "'", ""), """", "") & "</p>"
                    Case Else
                        ' Sections with status 11 get a bold label prefixed before their text.
                        If l_dr("F_CMBaseTableID_SectionStatus") = 11 Then
                            l_strContent &= "<p dir=""rtl"" style=""color:" & mdlDB.getLawStatusColor(l_dr("F_CMBaseTableID_SectionStatus")) & """><b>تفسير :</b>" & Replace(Replace(l_dr("SectionText").ToString, "'", ""), """", "") & "</p>"
                        Else
                            l_strContent &= "<p dir=""rtl"" style=""color:" & mdlDB.getLawStatusColor(l_dr("F_CMBaseTableID_SectionStatus")) & """>" & Replace(Replace(l_dr("SectionText").ToString, "'", ""), """", "") & "</p>"
                        End If
                End Select
                ' Topic HTML for this section id is appended right after its paragraph; id is 0
                ' for the caption-only row.
                l_strContent &= getLawTopicSection(a_lawId, l_dr("id"))
            End If
            l_textOrder = l_dr("TextOrder")
        Next
        ' If getContentPersian throws, the error is shown and the unwrapped content is returned.
        Try
            l_strContent = "<html><body>" & mdlDB.getContentPersian(l_strContent) & "</body></html>"
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "body error")
        End Try
        Return l_strContent
    End Function

    ''' <summary>
    ''' Opens a modal note form for the current dgv1 row, showing its section text coloured by
    ''' section status and passing the law id and section id.
    ''' </summary>
    Private Sub AddNote2LawSec()
        If dgv1.CurrentCell Is Nothing Then Exit Sub
        Dim l_rowIndex As Integer = dgv1.CurrentCell.RowIndex
        Dim l_dt As DataTable = dgv1.DataSource
        If l_rowIndex < 0 OrElse l_dt Is Nothing Then Exit Sub
        Dim l_frmNote As New frmNote
        ' DefaultView indexing follows the grid's row order, because dgv1 is bound to this table's
        ' default view.
        l_frmNote.Text = "يادداشت " & l_dt.DefaultView.Item(l_rowIndex).Item("Caption")
        mdlDB.DisplayHtml("<p dir=""rtl"" style=""color:" & mdlDB.getLawStatusColor(Val(mdlDB.sd(l_dt.DefaultView.Item(l_rowIndex).Item("F_CMBaseTableID_SectionStatus")))) & """> " & mdlDB.sd(l_dt.DefaultView.Item(l_rowIndex).Item("SectionText")) & "</p>", l_frmNote.wb1, False, Nothing)

        ' An empty section text shows a placeholder paragraph instead.
        If mdlDB.sd(l_dt.DefaultView.Item(l_rowIndex).Item("SectionText")).ToString.Trim.Equals("") Then
            mdlDB.DisplayHtml("<p dir=""rtl"">خـــــــالـــــــي</p>", l_frmNote.wb1, False, Nothing)
        End If
        l_frmNote.v_lawId = l_dt.DefaultView.Item(l_rowIndex).Item("id").ToString.Trim
        l_frmNote.v_secId = l_dt.DefaultView.Item(l_rowIndex).Item("lwsecid").ToString.Trim
        l_frmNote.ShowDialog()
    End Sub

    ''' <summary>
    ''' Filters dgv1 to the laws and sections where the word at a_rowIndx of dgvWord occurs, using
    ''' the words-log DataTable stored in dgvWord.Tag. Without that Tag, or while v_ignoreDGVWord is
    ''' set, it does nothing.
    ''' </summary>
    Private Sub filterWordRecords(ByVal a_rowIndx As Integer)
        If dgvWord.Tag Is Nothing Then Exit Sub
        If v_ignoreDGVWord Then Exit Sub
        Dim l_dt As DataTable = dgv1.DataSource
        If l_dt Is Nothing Then Exit Sub
        Dim l_dtWord As DataTable = dgvWord.DataSource
        ' A negative row or a missing word table clears the dgv1 filter instead of applying one.
        If a_rowIndx < 0 OrElse l_dtWord Is Nothing Then
            If l_dt IsNot Nothing Then l_dt.DefaultView.RowFilter = ""
            Exit Sub
        End If
        If IsDBNull(l_dtWord.DefaultView(a_rowIndx).Item("wordid")) OrElse sd(l_dtWord.DefaultView(a_rowIndx).Item("wordid")).ToString.Trim.Equals("") Then Exit Sub
        ' The current-row tracker is reset because the filter below changes which rows dgv1 shows.
        v_currentRowIndex = -1
        Dim l_dtWordsLog As DataTable = dgvWord.Tag
        l_dtWordsLog.DefaultView.RowFilter = "wordid=" & l_dtWord.DefaultView(a_rowIndx).Item("wordid")

        ' The lists start or end with a comma and are padded with 0 on both sides in the filter.
        ' For example, log rows for laws 5 and 7 with no SecID give " id in (0,5,7,0) ".
        Dim wheresLawID As String = ","
        Dim wheresSectionID As String = ""
        For Each l_r As DataRowView In l_dtWordsLog.DefaultView
            wheresLawID &= l_r.Item("F_LWLawID").ToString.Trim & ","
            If Not l_r.Item("SecID").ToString.Trim.Equals("") Then
                wheresSectionID &= l_r.Item("SecID").ToString.Trim & ","
            End If
        Next

        ' If no SecID values were collected, the filter uses law ids only; otherwise both the law
        ' and section lists must match.
        If wheresSectionID.Trim.Equals(",,") OrElse wheresSectionID.Trim.Equals("") Then
            l_dt.DefaultView.RowFilter = " id in (0" & wheresLawID & "0) "
        Else
            l_dt.DefaultView.RowFilter = " id in (0" & wheresLawID & "0) AND lwsecid in(0" & wheresSectionID & "0) "
        End If
        ' The clear button is enabled only while a word filter is active.
        btnClearDGV1Filter.Enabled = True
        Text = "تعداد نمايش داده شده براي واژه " & sd(l_dtWord.DefaultView(a_rowIndx).Item("caption")) & " برابر " & l_dt.DefaultView.Count.ToString.Trim
    End Sub

    Private Sub dgvWord_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvWord.CellContentClick
        filterWordRecords(e.RowIndex)
    End Sub

    Private Sub btnClearDGV1Filter_Click(sender As System.Object, e As System.EventArgs) Handles btnClearDGV1Filter.Click
        Dim l_dt As DataTable = dgv1.DataSource
        If l_dt Is Nothing Then Exit Sub
        l_dt.DefaultView.RowFilter = ""
        btnClearDGV1Filter.Enabled = False
    End Sub

    ''' <summary>
    ''' The handler is skipped while wordProcessSelectedBody is rebinding the grid, so binding does
    ''' not trigger a filter.
    ''' </summary>
    Private Sub dgvWord_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvWord.CurrentCellChanged
        If dgvWord.CurrentCell Is Nothing OrElse v_ignoreDGVWord Then Exit Sub
        filterWordRecords(dgvWord.CurrentCell.RowIndex)
    End Sub

    Private Sub chkIsTopic_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkIsTopic.CheckedChanged
        ' chkIsTopcCap4Content is usable only when chkIsTopicNot is checked and chkIsTopic is not.
        ' Both handlers run the same expression, so the state stays consistent whichever box
        ' changes.
        chkIsTopcCap4Content.Enabled = chkIsTopicNot.Checked And Not chkIsTopic.Checked
    End Sub

    Private Sub chkIsTopicNot_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkIsTopicNot.CheckedChanged
        chkIsTopcCap4Content.Enabled = chkIsTopicNot.Checked And Not chkIsTopic.Checked
    End Sub

    ''' <summary>
    ''' Collects the law and section ids of the selected dgv1 rows into comma lists and opens frmFav
    ''' to store them in a basket. When no whole rows are selected, it falls back to the current
    ''' cell's row.
    ''' </summary>
    Private Sub add2Fav()
        If dgv1.SelectedCells Is Nothing Then Exit Sub
        Dim l_dtAllLawBody As DataTable = dgv1.DataSource
        Dim wheresLawID As String = ","
        Dim wheresSectionID As String = ","
        If Not l_dtAllLawBody Is Nothing Then
            For Each l_r As DataGridViewRow In dgv1.SelectedRows
                wheresLawID &= l_dtAllLawBody.DefaultView(l_r.Index).Item("id").ToString.Trim & ","
                ' A row without a section adds its law id only, so the two lists can differ in
                ' length.
                If Not sd(l_dtAllLawBody.DefaultView(l_r.Index).Item("lwsecid")).ToString.Trim.Equals("") AndAlso Not IsDBNull(l_dtAllLawBody.DefaultView(l_r.Index).Item("lwsecid")) Then
                    wheresSectionID &= l_dtAllLawBody.DefaultView(l_r.Index).Item("lwsecid").ToString.Trim & ","
                End If
            Next
        End If

        ' Both lists still being just "," means no full row was selected.
        If wheresLawID.Trim.Equals(",") AndAlso wheresSectionID.Trim.Equals(",") AndAlso Not dgv1.CurrentCell Is Nothing Then
            If dgv1.CurrentCell.RowIndex > -1 Then
                Dim l_rowIndex As Integer = dgv1.CurrentCell.RowIndex
                wheresLawID &= l_dtAllLawBody.DefaultView(l_rowIndex).Item("id").ToString.Trim & ","
                If Not sd(l_dtAllLawBody.DefaultView(l_rowIndex).Item("lwsecid")).ToString.Trim.Equals("") AndAlso Not IsDBNull(l_dtAllLawBody.DefaultView(l_rowIndex).Item("lwsecid")) Then
                    wheresSectionID &= l_dtAllLawBody.DefaultView(l_rowIndex).Item("lwsecid").ToString.Trim & ","
                End If
            End If
        End If

        If wheresLawID.Trim.Equals(",") AndAlso wheresSectionID.Trim.Equals(",") Then
            MsgBox("هيچ آيتمي براي اضافه به سبد انتخاب نشده است!", MsgBoxStyle.Critical, "عدم انتخاب صحيح!")
        Else
            Dim l_frm As New frmFav
            l_frm.MdiParent = MdiParent
            l_frm.v_lwlawids = ""
            l_frm.v_lwlawsectionids = ""
            ' The id lists reach frmFav through the Tag properties of its caption and description
            ' boxes; its id fields are cleared first.
            l_frm.txtCaption.Tag = wheresLawID
            l_frm.txtDesc1.Tag = wheresSectionID
            l_frm.v_lwPlanId = getPlanCurrID()
            ' When frmFav raises Action, the basket combo is reloaded so a new or changed basket
            ' shows up.
            AddHandler l_frm.Action, AddressOf frmFavAction
            l_frm.Show()
        End If

    End Sub

    Private Sub frmFavAction(ByRef a_sender As Object, ByVal a_request As String)
        loadFav()
    End Sub

    Private Function getPlanCurrID() As String
        ' Returns "0" when no plan is selected, so callers that build SQL or call Val still get a
        ' number.
        If cmbPlan.SelectedValue Is Nothing OrElse sd(cmbPlan.SelectedValue).ToString.Trim.Equals("") Then Return "0"
        Return sd(cmbPlan.SelectedValue).ToString.Trim
    End Function

    ''' <summary>
    ''' Opens the basket form with delete, new, save and select disabled, so it can only be browsed.
    ''' </summary>
    Private Sub btnFavView_Click(sender As System.Object, e As System.EventArgs)
        Dim l_frm As New frmFav
        l_frm.MdiParent = MdiParent
        l_frm.btnDel.Enabled = False
        l_frm.btnNew.Enabled = False
        l_frm.btnSave.Enabled = False
        l_frm.btnSaveNew.Enabled = False
        l_frm.btnSelect.Enabled = False
        l_frm.Show()
    End Sub

    Private Sub frmSearchBrisabex_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            ' Applies the current user's access rules to this form's controls and menus by form
            ' name. A failure is reported, but loading still continues.
            mdlDB.g_UserCurr.setTrustyFormCTLs(Me, Me.Name)
            mdlDB.g_UserCurr.setTrustyFormMenues(Me, Me.Name)
        Catch ex As Exception
            MsgBox("خطا در دسترسي ها!!!" & vbCrLf & "جهت جلوگيري از مشکلات حتما به مدير سامانه اطلاع دهيد" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "")
        End Try
    End Sub

    ''' <summary>
    ''' Order matters: the plan combo must be filled before loadFav and the keyword load, because
    ''' both read the selected plan through getPlanCurrID.
    ''' </summary>
    Public Sub init()
        mdlDB.WaitCursor(Me)
        Try
            ' v_ignorePlan is raised while the combo is filled, so the selection changes raised by
            ' binding count as programmatic.
            v_ignorePlan = True
            setComboPlan()
            v_ignorePlan = False
            loadFav()
            v_dtKey = NORVEVIATanghihCommon.getKeywordDT(getPlanCurrID)
            ' The keyword table is named after the plan, e.g. plan 12 gives "p12".
            v_dtKey.TableName = "p" & getPlanCurrID()

            NORVEVIASearchKnowledge.setAutoComplete(txtSearch, Me, Me.Name & ".init.")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "خطا در مقدار دهي اوليه")
        End Try
        ' The Catch swallows errors, so the cursor is always restored here.
        mdlDB.DefCursor(Me)
    End Sub

    Private Sub setComboPlan()
        Try
            Dim l_dt As DataTable = NORVEVIATanghihCommon.getDTPlanTreeList(Me.Name & ".setComboPlan")
            mdlDB.setCombo(cmbPlan, l_dt, "caption", "id")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "خطا در پر کردن کومبو کدهاي موضوعي(پلان)")
        End Try
    End Sub

    Private Sub loadFav()
        ' Assigning DataSource raises SelectedIndexChanged. The flag makes
        ' cmbFav_SelectedIndexChanged ignore those events, so loading the list does not run a
        ' basket query.
        v_ignoreFav = True
        cmbFav.DataSource = mdlDB.getSQLiteNahadDT("select * from lwfav where f_lwplanid=" & Val(getPlanCurrID()) & " order by caption", Nothing, "")
        cmbFav.DisplayMember = "caption"
        cmbFav.ValueMember = "id"
        v_ignoreFav = False
    End Sub

    ''' <summary>
    ''' Rebuilds dgv1 from the chosen basket, whose lwlawids and lwlawsectionids are comma lists
    ''' paired by position. Section -1 stands for the law row with no section.
    ''' </summary>
    Private Sub cmbFav_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbFav.SelectedIndexChanged
        If v_ignoreFav Then Exit Sub
        Dim l_dtAllLawBody As DataTable
        l_dtAllLawBody = dgv1.DataSource
        ' The old results and word counts are cleared, and the words log is dropped so
        ' filterWordRecords does nothing until it is set again.
        If Not l_dtAllLawBody Is Nothing Then l_dtAllLawBody.Clear()
        If Not dgvWord.DataSource Is Nothing Then dgvWord.DataSource.clear()
        dgvWord.Tag = Nothing
        mdlDB.WaitCursor(Me)
        Try
            If cmbFav.SelectedItem IsNot Nothing Then
                Dim l_lawids As String = mdlDB.sd(cmbFav.SelectedItem("lwlawids"))
                Dim l_lawsectionids As String = mdlDB.sd(cmbFav.SelectedItem("lwlawsectionids"))
                ' A list such as "," or an empty one holds no ids. The cursor is reset here
                ' because Exit Sub skips the final DefCursor.
                If l_lawids.Trim.Length <= 1 Then
                    mdlDB.DefCursor(Me)
                    Exit Sub
                End If
                Dim l_arrLaw() As String = Split(l_lawids, ",")
                ' The section list must have at least as many entries as the law list; a shorter
                ' one throws inside the Try and is reported by the message box.
                Dim l_arrSection() As String = Split(l_lawsectionids, ",")
                Dim l_arrWhere(100) As String
                Dim l_sectionid As String = ""
                Dim l_step As Integer = 0
                l_arrWhere(0) = ""
                Dim l_index As Integer
                For l_index = LBound(l_arrLaw) To UBound(l_arrLaw)
                    ' Every 500 pairs start a new WHERE chunk, so pairs 0–499 go to chunk 0 and
                    ' pairs 500–999 to chunk 1. The array holds slots 0 to 100, but only chunks 0
                    ' to 99 are read below.
                    If l_index > 0 AndAlso l_index Mod 500 = 0 Then
                        l_step += 1
                        l_sectionid = ""
                        l_arrWhere(l_step) = ""
                    End If
                    ' Empty entries are skipped, such as those made by leading or trailing commas.
                    If Not l_arrSection(l_index).Trim.Equals("") AndAlso Not l_arrLaw(l_index).Trim.Equals("") Then
                        If Val(l_arrSection(l_index)) = -1 Then
                            l_sectionid = " ls.ID IS NULL "
                        Else
                            l_sectionid = "ls.ID=" & Val(l_arrSection(l_index))
                        End If
                        If l_arrWhere(l_step).Trim.Equals("") Then
                            ' For example, lawids ",5,7," with sections ",12,-1," give " (l.id=5
                            ' AND ls.ID=12)  OR (l.id=7 AND  ls.ID IS NULL ) ".
                            l_arrWhere(l_step) = " (l.id=" & Val(l_arrLaw(l_index)) & " AND " & l_sectionid & ") "
                        Else
                            l_arrWhere(l_step) = l_arrWhere(l_step) & " OR (l.id=" & Val(l_arrLaw(l_index)) & " AND " & l_sectionid & ") "
                        End If
                    End If
                Next
                Dim l_cmd As String = ""
                ' Each chunk becomes its own SELECT joined by UNION ALL, and assembly stops at the
                ' first empty chunk. Every chunk ends in ") ", so the appended "UNION ALL" keeps a
                ' separating space.
                For i As Integer = 0 To 99
                    If l_arrWhere(i) Is Nothing OrElse IsDBNull(l_arrWhere(i)) OrElse sd(l_arrWhere(i)).Trim.Equals("") Then
                        Exit For
                    End If
                    If l_cmd.Trim.Equals("") Then
                        ' The inner joins through LWSECTIONTOPIC and LWPHASE return only laws and
                        ' sections that have a topic link and a phase. Each topic and approver
                        ' match adds its own row.
                        l_cmd = " select l.F_CMBASETABLEID_LASTSTATUS lwstatusid, l.id,org.caption apcaption, l.RULENO,l.LAWNO,ap.APPROVEDATE,l.caption ,ls.SectionText,ls.TextOrder,ls.StateNo,ls.F_CMBaseTableID_SectionStatus , t.caption topiccap  , ls.id lwsecid from LWSECTIONTOPIC lst inner join LWTopic t on t.id=lst.F_TopicID inner join lwlaw l on lst.F_LWLAWID=l.id inner join LWPHASE p on l.id=p.F_LWLAWID LEFT  JOIN lwapprover ap on p.id=ap.F_LWPHASEID  left  JOIN cmorganization org on org.id=ap.F_CMORGANIZATIONID  left join lwsection ls on ls.id=lst.F_sectionid  where  " & l_arrWhere(i)
                    Else
                        l_cmd &= "UNION ALL select l.F_CMBASETABLEID_LASTSTATUS lwstatusid, l.id,org.caption apcaption, l.RULENO,l.LAWNO,ap.APPROVEDATE,l.caption ,ls.SectionText,ls.TextOrder,ls.StateNo,ls.F_CMBaseTableID_SectionStatus , t.caption topiccap  , ls.id lwsecid from LWSECTIONTOPIC lst inner join LWTopic t on t.id=lst.F_TopicID inner join lwlaw l on lst.F_LWLAWID=l.id inner join LWPHASE p on l.id=p.F_LWLAWID LEFT  JOIN lwapprover ap on p.id=ap.F_LWPHASEID  left  JOIN cmorganization org on org.id=ap.F_CMORGANIZATIONID  left join lwsection ls on ls.id=lst.F_sectionid  where  " & l_arrWhere(i)
                    End If
                Next

                mdlDB.WaitCursor(Me)
                Dim l_count As Integer = 0
                ' getProccessedDT returns the table shown in the grid and writes the count shown
                ' as the law count through l_count.
                l_dtAllLawBody = getProccessedDT(mdlDB.getSQLiteNahadDT(l_cmd, Nothing, ""), "", l_count)
                ' This is the same order getBodyContent uses: law, then TextOrder, then newest
                ' state first.
                l_dtAllLawBody.DefaultView.Sort = "id ASC , TextOrder ASC,  StateNo DESC"
                dgv1.DataSource = l_dtAllLawBody
                Text = "تعداد نمايش داده شده براي سبد " & sd(cmbFav.Text) & " برابر " & l_dtAllLawBody.Rows.Count.ToString.Trim & " تعداد مصوبه: " & l_count.ToString.Trim
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        mdlDB.DefCursor(Me)
    End Sub

    ''' <summary>
    ''' Counts the words in the current dgv1 row's caption and rendered body into a caption/cnt
    ''' table bound to dgvWord. Blacklisted words, numbers and one-character tokens are left out.
    ''' </summary>
    Private Sub wordProcessSelectedBody()
        If dgv1.DataSource Is Nothing Then Exit Sub
        If dgv1.CurrentCell Is Nothing OrElse dgv1.CurrentCell.RowIndex < 0 Then Exit Sub
        ' This blocks dgvWord change handlers while the grid is rebound. It is cleared again at
        ' the end.
        v_ignoreDGVWord = True
        loadWordBlackList()
        Dim l_dr As DataRowView
        l_dr = CType(dgv1.DataSource, DataTable).DefaultView.Item(dgv1.CurrentCell.RowIndex)

        ' id = -1 returns no rows, so this yields an empty table with the caption and cnt columns.
        Dim l_dtWord As DataTable = mdlDB.getSQLiteNahadDT("select caption ,0 cnt from lwlaw where id=-1", Nothing, "")
        Dim l_wordCount As Integer = 0
        Dim l_wordFoundedCount As Integer = 0
        ' DataView.Find needs a sort key, so sorting on caption lets Find look words up.
        ' v_dtWordBL's view must likewise be sorted for its Find call.
        l_dtWord.DefaultView.Sort = "caption"
        Dim l_index As Integer = 0

        Dim l_body As String = ""
        If Not IsDBNull(l_dr.Item("caption")) AndAlso Not l_dr.Row.IsNull("caption") AndAlso Not l_dr.Item("caption").ToString.Trim.Equals("") Then
            l_body &= l_dr.Item("caption")
        End If
        l_body &= " " & getBodyContent(l_dr.Item("ID"), True)
        ' The body is rendered into wb1 and read back as InnerText, which strips the HTML tags
        ' before counting.
        mdlDB.DisplayHtml(l_body, wb1, False, Nothing)
        l_body = wbBody(wb1).InnerText
        If Not l_body.ToString.Trim.Equals("") Then
            ' Words are split on single spaces only, so punctuation stays attached to the word
            ' next to it.
            Dim l_arr() As String = Split(l_body, " ")
            Dim l_indx As Integer = 0
            For l_indx = LBound(l_arr) To UBound(l_arr)
                If Not l_arr(l_indx).Trim.Equals("") Then
                    Dim l_wordIndex As Integer = l_dtWord.DefaultView.Find(l_arr(l_indx))
                    Dim l_findBlack As Integer = v_dtWordBL.DefaultView.Find(l_arr(l_indx))
                    ' l_wordCount counts every token not yet in the table, including rejected
                    ' ones; l_wordFoundedCount counts only added ones. For "law law ab 12 x", both
                    ' counters come out at 4 and 2.
                    If l_wordIndex < 0 Then
                        If l_findBlack < 0 AndAlso Not IsNumeric(l_arr(l_indx).Trim) AndAlso l_arr(l_indx).Trim.Length > 1 Then
                            Dim l_r As DataRow = l_dtWord.NewRow
                            l_r.Item("caption") = l_arr(l_indx)
                            l_r.Item("cnt") = 1
                            l_dtWord.Rows.Add(l_r)
                            l_wordFoundedCount += 1
                        End If
                        l_wordCount += 1
                    Else
                        l_dtWord.DefaultView.Item(l_wordIndex)("cnt") += 1
                    End If
                End If
            Next
        End If

        l_index += 1
        Application.DoEvents()
        Application.DoEvents()
        Text = " Words Count:" & l_wordCount.ToString.Trim & " wordFoundedCount=" & l_wordFoundedCount.ToString.Trim
        Application.DoEvents()
        Application.DoEvents()
        ' Clearing Tag before binding makes filterWordRecords ignore the new grid until a words
        ' log is attached.
        dgvWord.Tag = Nothing
        dgvWord.DataSource = l_dtWord
        Application.DoEvents()
        Application.DoEvents()

        v_ignoreDGVWord = False
    End Sub

    ''' <summary>
    ''' v_frmKey is wired through Handles, so each new instance raises v_frmKey_Action when a
    ''' keyword selection is made.
    ''' </summary>
    Private Sub btnKeyword_Click(sender As System.Object, e As System.EventArgs) Handles btnKeyword.Click
        v_frmKey = New frmKeyword()

        v_frmKey.v_selected = txtSearch.Text
        v_frmKey.v_lwplanid = getPlanCurrID()
        v_frmKey.v_isShowSelectButton = True
        v_frmKey.ShowDialog()
    End Sub

    ''' <summary>
    ''' a_sender carries the chosen keywords as a comma list, which replaces the search text as
    ''' space-separated words. For example, "a,b," becomes " a b".
    ''' </summary>
    Private Sub v_frmKey_Action(ByRef a_sender As Object, ByVal a_request As String) Handles v_frmKey.Action
        txtSearch.Text = ""
        Dim l_arr() As String = Split(a_sender.ToString.Trim, ",")
        For i As Integer = 0 To l_arr.Length - 1
            If Not l_arr(i).Trim.Equals("") Then
                txtSearch.Text &= " " & l_arr(i)
            End If
        Next
    End Sub
End Class
