' Handles the context-menu and control events of the keyword cycle manager form: grid commands
' forward to helper routines, while the basket (lwfav) and plan pickers open as child forms whose
' Action events return a comma-wrapped id list with a request of "selected" or "changed". A basket
' stores its law ids and section ids as two parallel comma-delimited lists, so position i of one
' pairs with position i of the other; changeFav, favHoldsPair, showFavLaws and tmpValidationFav
' all rely on that layout. Before opening a picker, the right-click handlers store the current
' "lawId,sectionId,rowIndex" in a menu item's Tag, and changeFav reads it back when the picker
' answers. txtSearch.Tag carries the selected topic ids between the plan combo and the topic
' dialog, and v_dtKey caches the current plan's keywords.
Imports System.Data.SQLite
Partial Public Class frmNORVEVIAKeywordCycleManager
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Held WithEvents so its Action event reaches v_frmTopic_Action; a new instance replaces it
    ''' each time the topic check box is checked.
    ''' </summary>
    Private WithEvents v_frmTopic As frmLWTopicNahad
    ''' <summary>
    ''' Basket picker; v_frmFavSelect_Action dispatches its Action event to showFavLaws or
    ''' changeFav.
    ''' </summary>
    Private WithEvents v_frmFavSelect As frmFavSelect
    ''' <summary>
    ''' Plan picker; its Action event is dispatched the same way as the basket picker's.
    ''' </summary>
    Private WithEvents v_frmPlanSelect As frmPlan

    Private Sub cntMenu1_Note_Click(sender As System.Object, e As System.EventArgs) Handles cntMenu1_Note.Click
        AddNote2LawSec()
    End Sub

    Private Sub cntMenu1_viewBodyComplete_Click(sender As System.Object, e As System.EventArgs) Handles cntMenu1_viewBodyComplete.Click
        showBodyMatn(True)
    End Sub

    Private Sub cntMenu1_Export2XML_Click(sender As System.Object, e As System.EventArgs) Handles cntMenu1_Export2XML.Click
        export2XML()
    End Sub

    Private Sub cntMenu1_wordProc_Selected_Click(sender As System.Object, e As System.EventArgs) Handles cntMenu1_wordProc_Selected.Click
        wordProcessSelected()
    End Sub

    Private Sub cntMenu1_WordProc_SelectedBody_Click(sender As System.Object, e As System.EventArgs) Handles cntMenu1_WordProc_SelectedBody.Click
        wordProcessSelectedBody()
    End Sub

    Private Sub cntMenu1_WordProcAll_Click(sender As System.Object, e As System.EventArgs) Handles cntMenu1_WordProcAll.Click
        wordProcessAll()
    End Sub
    Private Sub cntMenu1_LawNoteList_Click(sender As System.Object, e As System.EventArgs) Handles cntMenu1_LawNoteList.Click
        Dim p_dt As DataTable = CType(dgv1.DataSource, DataTable)
        If dgv1.CurrentCell Is Nothing OrElse p_dt Is Nothing Then Exit Sub
        ' The grid row index is mapped through DefaultView because the grid shows the sorted view,
        ' not the raw row order.
        ShowNotesLawSec(CDec(p_dt.DefaultView.Item(dgv1.CurrentCell.RowIndex).Item("ID")), 0D)
    End Sub

    Private Sub cntMenu1_KeyWordProcAllLoad_Click(sender As System.Object, e As System.EventArgs) Handles cntMenu1_KeyWordProcAllLoad.Click
        KeyWordProcAllLoad()
    End Sub
    Private Sub KeyWordProcAllLoad()
        ' v_ignoreDGVWord is true only while the two tables below are loaded and bound.
        v_ignoreDGVWord = True
        WaitCursor(Me)
        ' dgvWord.Tag keeps the approved keyword table beside the grid's own data; showFavLaws and
        ' cntMenu1_RuleList_Click clear it again.
        dgvWord.Tag = getDT("select * from MMKeywordProccessdApproved", "")
        ' Only processed keywords of the current v_type are listed, ordered by caption.
        dgvWord.DataSource = getDT("select * from MMKeywordProccessd where keytype=" & v_type.ToString.Trim & " order by caption", "")
        DefCursor(Me)
        v_ignoreDGVWord = False
    End Sub
    Private Sub v_frmTopic_Action(ByRef a_sender As Object, a_request As String) Handles v_frmTopic.Action
        ' The dialog hands back its topic ids through a_sender; they go into txtSearch.Tag, the
        ' same slot cmbPlan_SelectedIndexChanged fills from the chosen plan.
        Dim p_stTopicNahadIds As String = a_sender.ToString.Trim
        txtSearch.Tag = p_stTopicNahadIds
    End Sub


    Private Sub chkIsTopic_Click(sender As System.Object, e As System.EventArgs) Handles chkIsTopic.Click
        If chkIsTopic.Checked Then
            ' A new dialog is created on each check and seeded with the current plan id and the
            ' topic ids already in txtSearch.Tag; unchecking opens nothing.
            v_frmTopic = New frmLWTopicNahad
            v_frmTopic.showForm(CInt(getPlanCurrID()), CStr(sd(txtSearch.Tag)))
            v_frmTopic.ShowDialog()
        End If
    End Sub

    Private Sub v_frmFavSelect_Action(ByRef a_sender As Object, a_request As String) Handles v_frmFavSelect.Action
        Dim p_favIdsSelected As String = a_sender.ToString.Trim
        ' The id list is expected to be comma-wrapped, e.g. ",3,7,"; "selected" shows those
        ' baskets' laws, "changed" makes them the full set of baskets holding the current row's
        ' pair, and any other request is ignored.
        If a_request.Trim.Equals("selected") Then
            showFavLaws(p_favIdsSelected)
        ElseIf a_request.Trim.Equals("changed") Then
            changeFav(p_favIdsSelected)
        End If
    End Sub

    Private Sub changeFav(ByVal a_stFavIds As String)

        ' The Tag text is "lawId,sectionId,rowIndex" as written by cntMenu1_ChangeFav_Click; only
        ' parts 0 and 1 are used here.
        Dim p_spLawAndRowIndex() As String = Split(CStr(cntMenu1_ChangeFav.Tag), ",")
        ' LIKE matches the law and the section anywhere in their lists independently, so each hit
        ' is rechecked with favHoldsPair before it counts.
        Dim p_sql As String = "select * from lwfav where lwlawids like '%," & p_spLawAndRowIndex(0).Trim & ",%' AND lwlawsectionids like '%," & p_spLawAndRowIndex(1).Trim & ",%'"
        Dim p_dt As DataTable = getSQLiteNahadDT(p_sql, Nothing, "")
        ' Collects, comma-wrapped, the ids of baskets that really held the pair before any change,
        ' e.g. ",4,9,".
        Dim p_currentIds As String = ","
        For Each p_dr As DataRow In p_dt.Rows
            If Not favHoldsPair(p_dr, p_spLawAndRowIndex(0).Trim, p_spLawAndRowIndex(1).Trim) Then Continue For
            p_currentIds &= p_dr("id").ToString.Trim & ","
            ' Baskets still in the new selection are left unchanged; the others lose the pair.
            If a_stFavIds.Contains("," & p_dr("id").ToString.Trim & ",") Then
            Else
                'not selected
                'remove from fav
                Dim p_spLawids() As String = Split(p_dr("lwlawids").ToString.Trim, ",")
                Dim p_spLawSecids() As String = Split(p_dr("lwlawsectionids").ToString.Trim, ",")
                Dim p_newLawids = ","
                Dim p_newLawsecids = ","
                For i As Integer = LBound(p_spLawids) To UBound(p_spLawids)
                    ' Splitting a comma-wrapped list yields empty first and last entries
                    ' (",12,34," gives "", "12", "34", ""), which are skipped rather than copied.
                    If p_spLawids(i).Trim.Equals("") Then
                        Continue For
                    End If
                    ' Every position holding this exact pair is dropped; indexing p_spLawSecids(i)
                    ' relies on both lists having the same number of entries, which
                    ' tmpValidationFav reports on.
                    If p_spLawids(i).Trim.Equals(p_spLawAndRowIndex(0).Trim) AndAlso p_spLawSecids(i).Trim.Equals(p_spLawAndRowIndex(1).Trim) Then
                    Else
                        p_newLawids &= p_spLawids(i).Trim & ","
                        p_newLawsecids &= p_spLawSecids(i).Trim & ","

                    End If
                Next
                ' The rebuilt lists keep their leading and trailing comma, so an emptied basket is
                ' stored as ",".
                Dim p_update As String = "update lwfav set lwlawids='" & p_newLawids.Trim & "' ,lwlawsectionids='" & p_newLawsecids.Trim & "'  where id=" & p_dr("id").ToString.Trim
                SQLiteNahadExec(p_update, Nothing, "")
            End If

        Next
        ' Second pass: selected ids not already in p_currentIds are the baskets that must gain the
        ' pair, and p_ignoreIds collects them.
        Dim p_spNewFav() As String = Split(a_stFavIds, ",")
        Dim p_ignoreIds = ","
        For i As Integer = LBound(p_spNewFav) To UBound(p_spNewFav)
            If p_spNewFav(i).Trim.Equals("") Then Continue For
            If p_currentIds.Contains("," & p_spNewFav(i).Trim & ",") Then
            Else
                p_ignoreIds &= p_spNewFav(i) & ","
            End If
        Next
        ' p_ignoreIds starts and ends with a comma, so ",7,9," gives "in (0,7,9,0)"; with nothing
        ' to add the text is still valid as "in (0,0)".
        Dim p_new As String = "select * from lwfav where id in (0" & p_ignoreIds & "0)"
        Dim p_dtNew As DataTable = getSQLiteNahadDT(p_new, Nothing, "")
        For Each p_dr As DataRow In p_dtNew.Rows
            Dim p_newLawIds As String = sd(p_dr("lwlawids")).ToString.Trim
            Dim p_newLawsecids As String = sd(p_dr("lwlawsectionids")).ToString.Trim
            ' An empty basket gets fresh lists; otherwise the pair is appended after the existing
            ' trailing comma, e.g. ",12," becomes ",12,34,", keeping both lists the same length.
            If p_newLawIds.Trim.Equals(",") OrElse p_newLawIds.Trim.Equals("") Then
                p_newLawIds = "," & p_spLawAndRowIndex(0).Trim & ","
                p_newLawsecids = "," & p_spLawAndRowIndex(1).Trim & ","
            Else

                p_newLawIds &= p_spLawAndRowIndex(0).Trim & ","
                p_newLawsecids &= p_spLawAndRowIndex(1).Trim & ","

            End If
            Dim p_update As String = "update lwfav set lwlawids='" & p_newLawIds.Trim & "',lwlawsectionids='" & p_newLawsecids.Trim & "' where id=" & p_dr("id").ToString.Trim
            SQLiteNahadExec(p_update, Nothing, "")

        Next


        ' Baskets are read again after the updates to rebuild the caption shown for this law and
        ' section.
        Dim p_last As String = "select caption,lwlawids,lwlawsectionids from lwfav where lwlawids like '%," & p_spLawAndRowIndex(0).Trim & ",%'  and lwlawsectionids like '%," & p_spLawAndRowIndex(1).Trim & ",%'  order by caption"

        Dim p_dt2 As DataTable = getSQLiteNahadDT(p_last, Nothing, "")
        Dim p_allCap As String = ""
        For Each p_dr As DataRow In p_dt2.Rows
            If Not favHoldsPair(p_dr, p_spLawAndRowIndex(0).Trim, p_spLawAndRowIndex(1).Trim) Then Continue For
            ' Captions are joined with "-" in caption order, e.g. "A-B"; if no basket holds the
            ' pair, the caption is empty.
            If p_allCap.Trim.Equals("") Then
                p_allCap = p_dr("caption").ToString.Trim
            Else
                p_allCap &= "-" & p_dr("caption").ToString.Trim
            End If
        Next


        ' Grid rows are matched by law and section id, not by the row index stored in the Tag.
        setFavCap(CType(dgv1.DataSource, DataTable), p_spLawAndRowIndex(0).Trim, p_spLawAndRowIndex(1).Trim, p_allCap)
    End Sub

    ''' <summary>
    ''' Writes a_cap as the basket caption of the grid rows of this law and section. The rows are
    ''' found by their ids, not by a stored view position, because the grid may have been reloaded
    ''' or re-sorted while the basket form was open. Editing is allowed only for this one write.
    ''' </summary>
    Friend Shared Sub setFavCap(ByVal a_dt As DataTable, ByVal a_lawId As String, ByVal a_secId As String, ByVal a_cap As String)
        If Not a_dt.Columns.Contains("favCap") Then Exit Sub
        a_dt.DefaultView.AllowEdit = True
        For Each p_drv As DataRowView In a_dt.DefaultView
            ' The id goes through CDec before ToString so its text matches the law id string that
            ' the click handlers build from a Decimal.
            If CDec(p_drv("id")).ToString.Trim.Equals(a_lawId) AndAlso p_drv("lwsecid").ToString.Trim.Equals(a_secId) Then
                p_drv("favCap") = a_cap
                p_drv.EndEdit()
                p_drv.Row.EndEdit()
            End If
        Next
        a_dt.DefaultView.AllowEdit = False
    End Sub

    Friend Shared Function favHoldsPair(ByVal a_dr As DataRow, ByVal a_lawId As String, ByVal a_secId As String) As Boolean
        ' Position i of the law list pairs with position i of the section list: for lwlawids
        ' ",12,40," and lwlawsectionids ",7,3," both LIKE tests for law 12 and section 3 pass, but
        ' no single position holds (12,3), so the result is False.
        Dim p_spLawids() As String = Split(CStr(sd(a_dr("lwlawids"))), ",")
        Dim p_spSecids() As String = Split(CStr(sd(a_dr("lwlawsectionids"))), ",")
        ' Walking only to the shorter list's bound keeps a basket with unequal lists from indexing
        ' past its end.
        For i As Integer = 0 To Math.Min(UBound(p_spLawids), UBound(p_spSecids))
            If p_spLawids(i).Trim.Equals(a_lawId) AndAlso p_spSecids(i).Trim.Equals(a_secId) Then Return True
        Next
        Return False
    End Function

    Private Sub showFavLaws(ByVal a_stFavIds As String)
        ' When v_ignoreFav is set the whole refresh is skipped, and the grids are not cleared
        ' either.
        If v_ignoreFav Then Exit Sub
        Dim p_dt As DataTable = CType(dgv1.DataSource, DataTable)
        If p_dt IsNot Nothing Then
            ' Both grids are cleared first, so an empty or comma-only selection leaves them empty.
            p_dt.Clear()
        End If
        If dgvWord.DataSource IsNot Nothing Then
            dgvWord.DataSource.clear()
        End If
        dgvWord.Tag = Nothing
        If a_stFavIds Is Nothing OrElse a_stFavIds.Trim.Equals("") OrElse a_stFavIds.Trim.Equals(",") Then
            Exit Sub
        End If
        If a_stFavIds.Trim.Equals(",,") Then
            Exit Sub
        End If
        WaitCursor(Me)
        Dim p_favNames As String = ""

        Try
            ' a_stFavIds is expected to be comma-wrapped, as in changeFav, giving e.g. "in
            ' (0,3,7,0)".
            Dim p_sql As String = "select * from lwfav where id in (0" & a_stFavIds & "0)"
            Dim p_dtFav As DataTable = getSQLiteNahadDT(p_sql, Nothing, "")
            Dim p_lawIds As String = ""
            Dim p_lawSecids As String = ""
            For Each p_dr As DataRow In p_dtFav.Rows
                ' Lists are concatenated as stored, so ",1,2," and ",5," become ",1,2,,5,"; the
                ' empty entries at the joins are skipped below.
                p_lawIds &= p_dr("lwlawids")
                p_lawSecids &= p_dr("lwlawsectionids")
                p_favNames &= IIf(p_favNames.Trim.Equals(""), "", "-") & p_dr("caption").ToString.Trim
            Next
            ' A length of at most 1 means the selected baskets hold no law, e.g. a single ",".
            If p_lawIds.Trim.Length <= 1 Then
                DefCursor(Me)
                Exit Sub
            End If
            Dim p_spLawIds() As String = Split(p_lawIds, ",")
            Dim p_spLawSecIds() As String = Split(p_lawSecids, ",")
            ' Conditions are grouped into chunks of 500 split positions, and each chunk becomes
            ' one SELECT joined by UNION ALL: positions 0 to 499 fill chunk 0 and position 500
            ' starts chunk 1. The array has slots 0 to 100, and the assembly loop reads at most
            ' slots 0 to 99.
            Dim p_proccesdIds(100) As String
            Dim p_secwhere As String = ""
            Dim p_i As Integer = 0
            p_proccesdIds(0) = ""
            For i As Integer = LBound(p_spLawIds) To UBound(p_spLawIds)
                If i > 0 AndAlso i Mod 500 = 0 Then
                    p_i += 1
                    p_secwhere = ""
                    p_proccesdIds(p_i) = ""
                End If
                If p_spLawSecIds(i).Trim.Equals("") OrElse p_spLawIds(i).Trim.Equals("") Then Continue For
                ' Section id -1 marks a law-level entry with no section; it is matched by ls.ID IS
                ' NULL, which the left join to lwsection produces.
                If Val(p_spLawSecIds(i)) = -1 Then
                    p_secwhere = " ls.ID IS NULL "
                Else
                    p_secwhere = "ls.ID=" & p_spLawSecIds(i)
                End If
                If p_proccesdIds(p_i).Trim.Equals("") Then
                    p_proccesdIds(p_i) = " (l.id=" & p_spLawIds(i) & " AND " & p_secwhere & ") "
                Else
                    p_proccesdIds(p_i) &= " OR (l.id=" & p_spLawIds(i) & " AND " & p_secwhere & ") "

                End If

            Next
            Dim p_selectAll As String = ""
            For i As Integer = 0 To 99
                ' Assembly stops at the first empty chunk.
                If p_proccesdIds(i) Is Nothing OrElse IsDBNull(p_proccesdIds(i)) OrElse p_proccesdIds(i).Trim.Equals("") Then Exit For
                If p_selectAll.Trim.Equals("") Then
                    p_selectAll = " select l.F_CMBASETABLEID_LASTSTATUS lwstatusid, l.id,org.caption apcaption, l.RULENO,l.LAWNO,ap.APPROVEDATE,l.caption ,ls.SectionText,ls.TextOrder,ls.StateNo,ls.F_CMBaseTableID_SectionStatus , t.caption topiccap  , ls.id lwsecid,t.hierarchy from LWSECTIONTOPIC lst inner join LWTopic t on t.id=lst.F_TopicID inner join lwlaw l on lst.F_LWLAWID=l.id inner join LWPHASE p on l.id=p.F_LWLAWID LEFT  JOIN lwapprover ap on p.id=ap.F_LWPHASEID  left  JOIN cmorganization org on org.id=ap.F_CMORGANIZATIONID  left join lwsection ls on ls.id=lst.F_sectionid  where " & _
                            " " & p_proccesdIds(i)
                Else
                    p_selectAll &= "UNION ALL " & _
                             "select l.F_CMBASETABLEID_LASTSTATUS lwstatusid, l.id,org.caption apcaption, l.RULENO,l.LAWNO,ap.APPROVEDATE,l.caption ,ls.SectionText,ls.TextOrder,ls.StateNo,ls.F_CMBaseTableID_SectionStatus , t.caption topiccap  , ls.id lwsecid,t.hierarchy from LWSECTIONTOPIC lst inner join LWTopic t on t.id=lst.F_TopicID inner join lwlaw l on lst.F_LWLAWID=l.id inner join LWPHASE p on l.id=p.F_LWLAWID LEFT  JOIN lwapprover ap on p.id=ap.F_LWPHASEID  left  JOIN cmorganization org on org.id=ap.F_CMORGANIZATIONID  left join lwsection ls on ls.id=lst.F_sectionid  where " & _
                          " " & p_proccesdIds(i)
                End If

            Next
            WaitCursor(Me)
            Dim p_cnt As Integer = 0
            ' getProccessedDT reports a count through p_cnt, which the title shows as its second
            ' number after the row count.
            Dim p_dt2 As DataTable = getProccessedDT(getSQLiteNahadDT(p_selectAll, Nothing, ""), "", p_cnt)

            ' Rows are sorted by law, then by section order, with the higher StateNo first within
            ' a section.
            p_dt2.DefaultView.Sort = "id ASC , TextOrder ASC,  StateNo DESC"
            dgv1.DataSource = p_dt2
            Me.Text = "تعداد نمايش داده شده براي سبد " & p_favNames & " برابر " & p_dt2.Rows.Count.ToString.Trim & " تعداد مصوبه: " & p_cnt.ToString.Trim
        Catch ex As Exception
            ' Any failure while building or running the query is shown as a message; the cursor is
            ' restored after the Try in either case.
            MsgBox(ex.Message)
        End Try
        DefCursor(Me)
    End Sub
    Private Sub tmpValidationFav()
        ' Checks every basket for the equal-length rule the paired lists need; each mismatch shows
        ' a message, but nothing is corrected and the caller continues.
        Dim p_sql As String = "select * from lwfav order by id"
        Dim p_dt As DataTable = getSQLiteNahadDT(p_sql, Nothing, "")
        For Each p_dr As DataRow In p_dt.Rows
            Dim p_spLawids() As String = Split(CStr(sd(p_dr("lwlawids"))), ",")
            Dim p_spLawSecids() As String = Split(CStr(sd(p_dr("lwlawsectionids"))), ",")
            If UBound(p_spLawids) <> UBound(p_spLawSecids) Then
                MsgBox("خطا در اطلاعات سبد " & p_dr("caption").ToString.Trim & " UBound(p_lawIdArr)=" & UBound(p_spLawids).ToString.Trim & " UBound(p_lawSecIdArr)=" & UBound(p_spLawSecids).ToString.Trim, MsgBoxStyle.Critical, "کنترل اطلاعات همخواني سبدها")
            End If
        Next

    End Sub
    Private Sub cntMenu1_ChangeFav_Click(sender As System.Object, e As System.EventArgs) Handles cntMenu1_ChangeFav.Click
        ' The basket check runs before the picker opens, so inconsistent baskets are reported
        ' first.
        tmpValidationFav()
        Dim p_dt As DataTable = CType(dgv1.DataSource, DataTable)
        If p_dt Is Nothing OrElse dgv1.CurrentCell Is Nothing Then
            Exit Sub
        End If
        Dim p_rowIndex As Integer = dgv1.CurrentCell.RowIndex
        If p_rowIndex < 0 Then
            Exit Sub
        End If
        Dim p_lawid As Decimal = p_dt.DefaultView.Item(p_rowIndex).Item("id")
        ' Stores "lawId,sectionId,rowIndex" for changeFav, which reads it when the picker raises
        ' "changed".
        cntMenu1_ChangeFav.Tag = p_lawid.ToString.Trim & "," & p_dt.DefaultView.Item(p_rowIndex).Item("lwsecid").ToString.Trim & "," & p_rowIndex.ToString.Trim

        Dim p_sql As String = "select * from lwfav where lwlawids like '%," & p_lawid.ToString.Trim & ",%' AND lwlawsectionids like '%," & p_dt.DefaultView.Item(p_rowIndex).Item("lwsecid").ToString.Trim & ",%'"
        Dim p_dt2 As DataTable = getSQLiteNahadDT(p_sql, Nothing, "")

        Dim p_selectedFavs = ","

        For Each p_dr As DataRow In p_dt2.Rows
            ' For a law-level row (section -1), each basket is checked position by position; for
            ' other rows, every basket the LIKE query returns is taken.
            If p_dt.DefaultView.Item(p_rowIndex).Item("lwsecid").ToString.Trim.Equals("-1") Then
                'must check lawid and sec
                Dim p_spLawids() As String = Split(CStr(sd(p_dr("lwlawids"))), ",")
                Dim p_spSecids() As String = Split(CStr(sd(p_dr("lwlawsectionids"))), ",")
                For i As Integer = LBound(p_spLawids) To UBound(p_spLawids)
                    If p_spLawids(i).Trim.Equals(p_lawid.ToString.Trim) AndAlso _
                        p_spSecids(i).Trim.Equals(p_dt.DefaultView.Item(p_rowIndex).Item("lwsecid").ToString.Trim) Then
                        p_selectedFavs &= p_dr("id").ToString.Trim & ","
                    End If
                Next
            Else

                p_selectedFavs &= p_dr("id").ToString.Trim & ","

            End If
        Next
        ' The picker opens non-modally under the same MDI parent with the current baskets
        ' pre-selected; its answer arrives later through v_frmFavSelect_Action.
        v_frmFavSelect = New frmFavSelect
        v_frmFavSelect.MdiParent = MdiParent
        v_frmFavSelect.v_selected = p_selectedFavs
        v_frmFavSelect.v_lwplanid = CLng(getPlanCurrID())
        v_frmFavSelect.v_action = "changed"
        v_frmFavSelect.Show()

    End Sub

    Private Sub cntMenu1_ChangePlan_Click(sender As System.Object, e As System.EventArgs) Handles cntMenu1_ChangePlan.Click
        Dim p_dt As DataTable = CType(dgv1.DataSource, DataTable)
        If p_dt Is Nothing OrElse dgv1.CurrentCell Is Nothing Then
            Exit Sub
        End If
        Dim p_rowIndex As Integer = dgv1.CurrentCell.RowIndex
        If p_rowIndex < 0 Then
            Exit Sub
        End If
        Dim p_lawid As Decimal = p_dt.DefaultView.Item(p_rowIndex).Item("id")

        ' Saved in the same "lawId,sectionId,rowIndex" form as the basket command uses.
        cntMenu1_ChangePlan.Tag = p_lawid.ToString.Trim & "," & p_dt.DefaultView.Item(p_rowIndex).Item("lwsecid").ToString.Trim & "," & p_rowIndex.ToString.Trim


        ' frmPlan receives the law and section ids, state 1 and the active plan id, and opens
        ' non-modally; v_frmPlanSelect_Action handles its answer.
        v_frmPlanSelect = New frmPlan
        v_frmPlanSelect.MdiParent = MdiParent
        v_frmPlanSelect.v_lawSecId = p_dt.DefaultView.Item(p_rowIndex).Item("lwsecid").ToString.Trim
        v_frmPlanSelect.v_lawId = p_lawid.ToString.Trim
        v_frmPlanSelect.v_planState = 1
        v_frmPlanSelect.v_activePlanId = CDec(getPlanCurrID())
        v_frmPlanSelect.Show()

    End Sub

    Private Sub v_frmPlanSelect_Action(ByRef a_sender As Object, a_request As String) Handles v_frmPlanSelect.Action
        Dim p_favIdsSelected As String = a_sender.ToString.Trim
        ' Same dispatch as v_frmFavSelect_Action; changeFav reads the pair from
        ' cntMenu1_ChangeFav.Tag.
        If a_request.Trim.Equals("selected") Then
            showFavLaws(p_favIdsSelected)
        ElseIf a_request.Trim.Equals("changed") Then
            changeFav(p_favIdsSelected)
        End If
    End Sub

    Private Sub cntMenu1_RuleList_Click(sender As System.Object, e As System.EventArgs) Handles cntMenu1_RuleList.Click
        ' v_ignoreCellChange is set before dgv1 is rebound to the law list.
        v_ignoreCellChange = True
        WaitCursor(Me)
        wb1.DocumentText = ""
        If dgvWord.DataSource IsNot Nothing Then
            dgvWord.DataSource.clear()
        End If
        dgvWord.Tag = Nothing
        ' Lists laws whose islaw is not 0, one row per approver of each phase, ordered by approval
        ' date.
        Dim p_sql As String = "select l.CAPTION,l.LAWNO,ap.APPROVEDATE,org.CAPTION apcaption from lwlaw l inner join LWPHASE lp on l.id=lp.F_LWLAWID inner join lwapprover ap on lp.id=ap.F_LWPHASEID inner join cmorganization org on ap.F_CMORGANIZATIONID=org.id where l.islaw<>0 order by ap.APPROVEDATE"

        Dim p_dt As DataTable = getSQLiteNahadDT(p_sql, Nothing, "")

        ' The view is made read-only so the grid cannot add, edit or delete rows.
        p_dt.DefaultView.AllowNew = False
        p_dt.DefaultView.AllowEdit = False
        p_dt.DefaultView.AllowDelete = False
        dgv1.DataSource = p_dt
        DefCursor(Me)
    End Sub

    Private Sub cmbPlan_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbPlan.SelectedIndexChanged
        ' When v_ignorePlan is set, both updates below are skipped.
        If v_ignorePlan Then Exit Sub
        ' The chosen plan's topic ids replace txtSearch.Tag, and that plan's keyword table
        ' replaces the v_dtKey cache.
        txtSearch.Tag = sd(cmbPlan.SelectedItem("topicnahadIds")).ToString.Trim
        v_dtKey = NORVEVIATanghihCommon.getKeywordDT(getPlanCurrID)
    End Sub

    Private Sub cntMNUKey_AddKey2Plan_Click(sender As System.Object, e As System.EventArgs) Handles cntMNUKey_AddKey2Plan.Click
        WaitCursor(Me)
        ' Any error from AddKey2Plan is shown in a critical message; the cursor is restored in
        ' either case.
        Try
            AddKey2Plan()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "خطا در اضافه کردن کليدواژه")
        End Try
        DefCursor(Me)
    End Sub
    Private Sub AddKey2Plan()
        Dim p_methodName As String = Me.Name & ".AddKey2Plan."
        If dgvWord.CurrentCell Is Nothing Then Exit Sub
        Dim p_rowIndex As Integer = dgvWord.CurrentCell.RowIndex
        If p_rowIndex = -1 Then Exit Sub
        ' The caption is read through DefaultView so the index matches the sorted grid; an empty
        ' caption adds nothing.
        Dim p_caption As String = CStr(CType(dgvWord.DataSource, DataTable).DefaultView.Item(p_rowIndex).Item("caption"))
        If p_caption.Trim.Equals("") Then Exit Sub
        Dim p_captionA As String = getPersianAlphabetic(p_caption).Trim
        ' Duplicate test within the current plan against both the caption as shown and its
        ' getPersianAlphabetic form; single quotes are doubled for the SQL text.
        If getDT("select isnull(count(isnull(id,0)),0) from  MMKeyword where f_lwplanid=" & getPlanCurrID.Trim & " AND (caption like '" & p_caption.Replace("'", "''") & "' or caption like '" & p_captionA.Replace("'", "''") & "') ", p_methodName & "getExistCap." & p_caption).Rows(0).Item(0) > 0 Then
            MsgBox("کليد واژه " & vbCrLf & p_caption & vbCrLf & "تکراريست", MsgBoxStyle.Critical, "اطلاعت تکراريست")
            Exit Sub
        End If
        ' Starts at -1; whatever saveKeyword leaves in p_keyId becomes the id of the cached row
        ' below.
        Dim p_keyId As Decimal = -1
        NORVEVIATanghihCommon.saveKeyword(p_caption, p_keyId, CDec(getPlanCurrID.Trim), p_methodName)
        ' v_dtKey is named "p" plus the plan id, e.g. "p5"; if the cache is missing or belongs to
        ' another plan it is reloaded, otherwise the new keyword is appended locally without a
        ' query.
        If v_dtKey Is Nothing OrElse Not v_dtKey.TableName.Trim.Equals("p" & getPlanCurrID.Trim) Then
            v_dtKey = NORVEVIATanghihCommon.getKeywordDT(getPlanCurrID)
        Else
            Dim p_dr As DataRow = v_dtKey.NewRow
            p_dr.Item("caption") = p_caption
            p_dr.Item("id") = p_keyId
            p_dr.EndEdit()
            v_dtKey.Rows.Add(p_dr)
        End If
    End Sub
    Private Sub cntMenu1_viewFirstBodyComplete_Click(sender As System.Object, e As System.EventArgs) Handles cntMenu1_viewFirstBodyComplete.Click
        ' Passes False, where the complete-body command passes True.
        showBodyMatn(False)
    End Sub
    Private Sub btnSearchLawOfPlan_Click(sender As System.Object, e As System.EventArgs) Handles btnSearchLawOfPlan.Click
        SearchLawOfPlan()
    End Sub
End Class
