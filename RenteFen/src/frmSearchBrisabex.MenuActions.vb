' Context-menu, button and child-form event handlers for a search form that lists law sections in
' dgv1 and keywords in dgvWord, and lets the user file sections into favourite baskets (lwfav
' rows). Each basket keeps two comma-wrapped lists, lwlawids and lwlawsectionids, paired by
' position, so ",5,8," with ",20,-1," holds the pairs (5,20) and (8,-1). Selector forms are opened
' here and report back through their Action events: "selected" loads a basket's sections via
' showFavLaws, and "changed" rewrites basket membership via changeFav. Control Tags carry state
' between the calls. cntMenu1_ChangeFav.Tag must hold "lawId,sectionId,row" before changeFav runs,
' and cmbFav.Tag and txtSearch.Tag hold the current selections.
Partial Public Class frmSearchBrisabex
    Inherits System.Windows.Forms.Form

#Region "Form Vars"

#End Region

#Region "Context menu"

    Private Sub cntMenu1_AddFav_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMenu1_AddFav.Click
        add2Fav()
    End Sub

    Private Sub cntMenu1_Note_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMenu1_Note.Click
        AddNote2LawSec()
    End Sub

    Private Sub cntMenu1_viewBodyComplete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMenu1_viewBodyComplete.Click
        showBodyMatn(True)
    End Sub

    Private Sub cntMenu1_showBlackList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMenu1_showBlackList.Click
        showBlackList()
    End Sub

    Private Sub cntMenu1_Export2XML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMenu1_Export2XML.Click
        export2XML()
    End Sub

    Private Sub cntMenu1_wordProc_Selected_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMenu1_wordProc_Selected.Click
        wordProcessSelected()
    End Sub
    Private Sub cntMenu1_WordProc_SelectedBody_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMenu1_WordProc_SelectedBody.Click
        wordProcessSelectedBody()
    End Sub

    Private Sub cntMenu1_WordProcAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMenu1_WordProcAll.Click
        wordProcessAll()
    End Sub

    Private Sub cntMenu1_LawNoteList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMenu1_LawNoteList.Click
        ' The grid is bound to the table's DefaultView, so the grid row index is a position in the
        ' sorted view and not in Rows; the "ID" column is read through DefaultView for that
        ' reason.
        Dim p_dtCrnt As DataTable = dgv1.DataSource
        If dgv1.CurrentCell Is Nothing OrElse p_dtCrnt Is Nothing Then Exit Sub
        ShowNotesLawSec(p_dtCrnt.DefaultView.Item(dgv1.CurrentCell.RowIndex).Item("ID"), 0)
    End Sub
    Private Sub cntMenu1_KeyWordProcAllLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMenu1_KeyWordProcAllLoad.Click
        KeyWordProcAllLoad()
    End Sub
#End Region

    ''' <summary>
    ''' Both dgvWord sources are replaced while v_ignoreDGVWord is True. Tag gets the
    ''' approved-keyword table and DataSource gets the keywords of the current v_type, ordered by
    ''' caption.
    ''' </summary>
    Private Sub KeyWordProcAllLoad()
        v_ignoreDGVWord = True
        WaitCursor(Me)
        dgvWord.Tag = getDT("select * from MMKeywordProccessdApproved", "")
        dgvWord.DataSource = getDT("select * from MMKeywordProccessd where keytype=" & v_type.ToString.Trim & " order by caption", "")
        DefCursor(Me)
        v_ignoreDGVWord = False
    End Sub
#Region "frmTopic"

    ''' <summary>
    ''' Only the sender's trimmed text is used, and a_request is ignored. The stored value becomes
    ''' the preselection the next time the topic dialog opens.
    ''' </summary>
    Private Sub v_frmTopic_Action(ByRef a_sender As Object, ByVal a_request As String) Handles v_frmTopic.Action
        Dim p_selected As String
        p_selected = a_sender.ToString.Trim
        txtSearch.Tag = p_selected
    End Sub


#End Region

#Region "chkIsTopic"
    ''' <summary>
    ''' The dialog opens only when the box becomes checked. It is modal and starts from the current
    ''' txtSearch.Tag, and the user's choice returns through v_frmTopic_Action.
    ''' </summary>
    Private Sub chkIsTopic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIsTopic.Click
        If chkIsTopic.Checked = False Then
            Exit Sub
        End If
        v_frmTopic = New frmLWTopicNahad
        v_frmTopic.showForm(getPlanCurrID, sd(txtSearch.Tag))
        v_frmTopic.ShowDialog()
    End Sub
#End Region

#Region "btnSelectFav"
    ''' <summary>
    ''' The selector opens modally with the current cmbFav.Tag preselected and action "selected".
    ''' Its Action event then leads to showFavLaws.
    ''' </summary>
    Private Sub btnSelectFav_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectFav.Click
        v_frmFavSelect = New frmFavSelect
        v_frmFavSelect.v_selected = sd(cmbFav.Tag)
        v_frmFavSelect.v_lwplanid = getPlanCurrID()
        v_frmFavSelect.v_action = "selected"
        v_frmFavSelect.ShowDialog()
    End Sub

    ''' <summary>
    ''' Any request other than "selected" or "changed" is ignored.
    ''' </summary>
    Private Sub v_frmFavSelect_Action(ByRef a_sender As Object, ByVal a_request As String) Handles v_frmFavSelect.Action
        Dim p_selected As String = a_sender.ToString.Trim
        If a_request.Trim.Equals("selected") Then
            cmbFav.Tag = p_selected
            showFavLaws(p_selected)
        ElseIf a_request.Trim.Equals("changed") Then
            changeFav(p_selected)
        End If
    End Sub
#End Region

    ''' <summary>
    ''' a_stFavIds is the comma-wrapped set of basket ids that should hold the pair after the call,
    ''' e.g. ",3,7,". The pair is read from cntMenu1_ChangeFav.Tag. First, baskets that hold the
    ''' pair but are not chosen lose it. Then chosen baskets that did not hold it gain it. Finally
    ''' the captions of all holders are pushed to setFavCap.
    ''' </summary>
    Private Sub changeFav(ByVal a_stFavIds As String)
        Dim p_lawidSec() As String = Split(cntMenu1_ChangeFav.Tag, ",")
        Dim p_strCurFavs As String = ","
        Dim p_strNewIds As String = ","
        Dim p_stFavIds() As String
        Dim p_dt As DataTable
        Dim p_stCapFav As String
        'p_lawidSec(0)=ID Lw
        'p_lawidSec(1)=ID LwSection
        'p_lawidSec(2)=RowIndex in Grid
        Dim p_dtTmp As DataTable = getSQLiteNahadDT("select * from lwfav where lwlawids like '%," & p_lawidSec(0).Trim & ",%' AND lwlawsectionids like '%," & p_lawidSec(1).Trim & ",%'", Nothing, "")
        Dim p_llTmp() As String
        Dim p_lsTmp() As String
        Dim p_stSavellTmp As String
        Dim p_stSavelsTmp As String
        For Each p_drTmp As DataRow In p_dtTmp.Rows
            If Not frmNORVEVIAKeywordCycleManager.favHoldsPair(p_drTmp, p_lawidSec(0).Trim, p_lawidSec(1).Trim) Then Continue For
            ' p_strNewIds gathers every basket that currently holds the pair, whether or not it
            ' stays chosen. Later it keeps those baskets from getting the pair appended a second
            ' time.
            p_strNewIds = p_strNewIds & p_drTmp.Item("id").ToString.Trim & ","
            If a_stFavIds.Contains("," & p_drTmp.Item("id").ToString.Trim & ",") Then
                Continue For
            End If
            p_llTmp = Split(p_drTmp.Item("lwlawids").ToString.Trim, ",")
            p_lsTmp = Split(p_drTmp.Item("lwlawsectionids").ToString.Trim, ",")
            p_stSavellTmp = ","
            p_stSavelsTmp = ","
            ' Both lists are indexed by the law list's positions, which requires equal entry
            ' counts; tmpValidationFav reports baskets that break this. Empty entries from the
            ' wrapping commas are skipped. Example: removing (8,-1) from ",5,8," and ",20,-1,"
            ' leaves ",5," and ",20,".
            For p_i As Integer = LBound(p_llTmp) To UBound(p_llTmp)
                If p_llTmp(p_i).Trim.Equals("") Then Continue For
                ' The empty Then branch drops the matching pair, and every other pair is copied
                ' back in order.
                If p_llTmp(p_i).Trim.Equals(p_lawidSec(0).Trim) AndAlso p_lsTmp(p_i).Trim.Equals(p_lawidSec(1).Trim) Then
                Else
                    p_stSavellTmp = p_stSavellTmp & p_llTmp(p_i).Trim & ","
                    p_stSavelsTmp = p_stSavelsTmp & p_lsTmp(p_i).Trim & ","
                End If
            Next

            SQLiteNahadExec("update lwfav set lwlawids='" & p_stSavellTmp.Trim & "'" & _
                           " ,lwlawsectionids='" & p_stSavelsTmp.Trim & "' " & _
                          " where id=" & p_drTmp.Item("id").ToString.Trim, Nothing, "")
        Next
        p_stFavIds = Split(a_stFavIds, ",")

        p_strCurFavs = ","
        For p_i As Integer = LBound(p_stFavIds) To UBound(p_stFavIds)
            If p_stFavIds(p_i).Trim.Equals("") Then Continue For
            ' Chosen baskets that already hold the pair are left out, so only new holders are
            ' collected.
            If p_strNewIds.Contains("," & p_stFavIds(p_i).Trim & ",") Then
                Continue For
            End If
            p_strCurFavs = p_strCurFavs & p_stFavIds(p_i) & ","
        Next


        ' The padding turns ",3,7," into "in (0,3,7,0)" and an empty selection "," into "in
        ' (0,0)". The variables are reused below for each basket's stored lists.
        p_dt = getSQLiteNahadDT("select * from lwfav where id in (0" & p_strCurFavs & "0)", Nothing, "")
        For Each p_drFav As DataRow In p_dt.Rows
            p_strCurFavs = sd(p_drFav.Item("lwlawids")).ToString.Trim
            p_strNewIds = sd(p_drFav.Item("lwlawsectionids")).ToString.Trim
            ' A blank or "," list starts fresh as ",law,". Otherwise the new ids are appended,
            ' because stored lists already end in a comma: ",5," becomes ",5,8,".
            If p_strCurFavs.Trim.Equals(",") OrElse p_strCurFavs.Trim.Equals("") Then
                p_strCurFavs = "," & p_lawidSec(0).Trim & ","
                p_strNewIds = "," & p_lawidSec(1).Trim & ","
            Else
                p_strCurFavs = p_strCurFavs & p_lawidSec(0).Trim & ","
                p_strNewIds = p_strNewIds & p_lawidSec(1).Trim & ","
            End If
            SQLiteNahadExec("update lwfav set lwlawids='" & p_strCurFavs.Trim & "',lwlawsectionids='" & p_strNewIds.Trim & "'" & _
                " where id=" & p_drFav.Item("id").ToString.Trim, Nothing, "")
        Next
        ' The query runs again after the updates, so the captions reflect the new membership. They
        ' are joined with "-" in caption order, e.g. "A-B", and passed with the grid's table and
        ' the pair to setFavCap.
        p_dt = getSQLiteNahadDT("select caption,lwlawids,lwlawsectionids from lwfav where lwlawids like '%," & p_lawidSec(0).Trim & ",%' " & _
                        " and lwlawsectionids like '%," & p_lawidSec(1).Trim & ",%' " & _
                        " order by caption", Nothing, "")
        p_stCapFav = ""
        For Each p_dr As DataRow In p_dt.Rows
            If Not frmNORVEVIAKeywordCycleManager.favHoldsPair(p_dr, p_lawidSec(0).Trim, p_lawidSec(1).Trim) Then Continue For
            If p_stCapFav.Trim.Equals("") Then
                p_stCapFav = p_dr.Item("caption").ToString.Trim
            Else
                p_stCapFav = p_stCapFav & "-" & p_dr.Item("caption").ToString.Trim
            End If

        Next
        frmNORVEVIAKeywordCycleManager.setFavCap(CType(dgv1.DataSource, DataTable), p_lawidSec(0).Trim, p_lawidSec(1).Trim, p_stCapFav)

    End Sub

    ''' <summary>
    ''' Both grids are cleared before the empty-selection check. An empty, "," or ",," selection
    ''' therefore leaves the grids blank, while v_ignoreFav leaves them untouched.
    ''' </summary>
    Private Sub showFavLaws(ByVal a_stFavIds As String)
        If v_ignoreFav Then
            Exit Sub
        End If

        Dim p_dt As DataTable = dgv1.DataSource()
        If Not (p_dt Is Nothing) Then
            p_dt.Clear()
        End If
        If Not (dgvWord.DataSource Is Nothing) Then
            dgvWord.DataSource.clear()
        End If
        dgvWord.Tag = Nothing

        If a_stFavIds Is Nothing OrElse a_stFavIds.Trim.Equals("") OrElse a_stFavIds.Trim.Equals(",") _
        OrElse a_stFavIds.Trim.Equals(",,") Then
            Exit Sub
        End If


        Dim p_dtCrntFav As DataTable
        Dim p_stLawIds As String
        Dim p_stSecIds As String
        Dim p_stFavCap As String

        WaitCursor(Me)
        p_stFavCap = ""

        Try
            p_dtCrntFav = getSQLiteNahadDT("select * from lwfav where id in (0" & a_stFavIds & "0)", Nothing, "")

            p_stLawIds = ""
            p_stSecIds = ""
            ' The lists of all selected baskets are concatenated in the same order, which keeps
            ' law and section positions aligned. The joins produce empty entries such as ",5,,9,",
            ' and these are skipped below. Captions are joined with "-".
            For Each p_dr As DataRow In p_dtCrntFav.Rows
                p_stLawIds = p_stLawIds & p_dr.Item("lwlawids")
                p_stSecIds = p_stSecIds & p_dr.Item("lwlawsectionids")
                p_stFavCap = p_stFavCap & IIf(p_stFavCap.Trim.Equals(""), "", "-") & p_dr.Item("caption").ToString.Trim
            Next
            ' A length of 0 or 1 means the lists are "" or ",", so there are no ids to query.
            If p_stLawIds.Trim.Length <= 1 Then
                DefCursor(Me)
                Exit Sub
            End If
            Dim p_IdsArr() As String = Split(p_stLawIds, ",")
            Dim p_SecIdsArr() As String = Split(p_stSecIds, ",")

            Dim p_predicate() As String
            ' Positions are grouped in blocks of 500, and each block is ORed into its own
            ' predicate slot, so no single WHERE clause grows without bound. Positions 0–499 go to
            ' slot 0 and 500 opens slot 1. Empty entries count toward the 500.
            ReDim p_predicate(100)
            Dim p_stCrnt As String = ""
            Dim p_intCntr As Integer = 0
            p_predicate(0) = ""

            For p_i As Integer = LBound(p_IdsArr) To UBound(p_IdsArr)
                If p_i > 0 AndAlso p_i Mod 500 = 0 Then
                    p_intCntr = p_intCntr + 1
                    p_stCrnt = ""
                    p_predicate(p_intCntr) = ""
                End If

                If Not p_SecIdsArr(p_i).Trim.Equals("") AndAlso _
                   Not p_IdsArr(p_i).Trim.Equals("") Then
                    ' A section id of -1 marks a law-level entry. It is matched by ls.ID IS NULL,
                    ' meaning the left join to lwsection found no row.
                    If Val(p_SecIdsArr(p_i)) = -1 Then
                        p_stCrnt = " ls.ID IS NULL "
                    Else
                        p_stCrnt = "ls.ID=" & p_SecIdsArr(p_i)
                    End If

                    If p_predicate(p_intCntr).Trim.Equals("") Then
                        ' Two pairs give " (l.id=5 AND ls.ID=20)  OR (l.id=8 AND  ls.ID IS NULL )
                        ' ".
                        p_predicate(p_intCntr) = " (l.id=" & p_IdsArr(p_i) & " AND " & p_stCrnt & ") "
                    Else
                        p_predicate(p_intCntr) = p_predicate(p_intCntr) & _
                            " OR (l.id=" & p_IdsArr(p_i) & " AND " & p_stCrnt & ") "
                    End If

                End If
            Next

            Dim p_stFrom As String = ""

            For p_i As Integer = 0 To 99
                ' Slots are read in order up to the first empty one.
                If p_predicate(p_i) Is Nothing OrElse IsDBNull(p_predicate(p_i)) OrElse p_predicate(p_i).Trim.Equals("") Then
                    Exit For
                End If
                If p_stFrom.Trim.Equals("") Then
                    ' Each slot becomes one SELECT over topic-section links, joined to law, phase,
                    ' approver, organization and section. UNION ALL keeps every row, and the joins
                    ' can give one law section several rows, one per topic or approver.
                    p_stFrom = " select l.F_CMBASETABLEID_LASTSTATUS lwstatusid, l.id,org.caption apcaption, l.RULENO,l.LAWNO,ap.APPROVEDATE,l.caption ,ls.SectionText,ls.TextOrder,ls.StateNo,ls.F_CMBaseTableID_SectionStatus , t.caption topiccap  , ls.id lwsecid,t.hierarchy from LWSECTIONTOPIC lst inner join LWTopic t on t.id=lst.F_TopicID inner join lwlaw l on lst.F_LWLAWID=l.id inner join LWPHASE p on l.id=p.F_LWLAWID LEFT  JOIN lwapprover ap on p.id=ap.F_LWPHASEID  left  JOIN cmorganization org on org.id=ap.F_CMORGANIZATIONID  left join lwsection ls on ls.id=lst.F_sectionid  where  " & p_predicate(p_i)
                Else
                    p_stFrom = p_stFrom & "UNION ALL select l.F_CMBASETABLEID_LASTSTATUS lwstatusid, l.id,org.caption apcaption, l.RULENO,l.LAWNO,ap.APPROVEDATE,l.caption ,ls.SectionText,ls.TextOrder,ls.StateNo,ls.F_CMBaseTableID_SectionStatus , t.caption topiccap  , ls.id lwsecid,t.hierarchy from LWSECTIONTOPIC lst inner join LWTopic t on t.id=lst.F_TopicID inner join lwlaw l on lst.F_LWLAWID=l.id inner join LWPHASE p on l.id=p.F_LWLAWID LEFT  JOIN lwapprover ap on p.id=ap.F_LWPHASEID  left  JOIN cmorganization org on org.id=ap.F_CMORGANIZATIONID  left join lwsection ls on ls.id=lst.F_sectionid  where  " & p_predicate(p_i)
                End If
            Next

            WaitCursor(Me)
            Dim p_intSourceRslt As Integer = 0

            ' The raw result goes through getProccessedDT. p_intSourceRslt starts at 0 and is
            ' shown as the second count in the title. The sort by law id, then TextOrder, then
            ' StateNo descending sets the grid order that the other handlers index through
            ' DefaultView.
            Dim p_dtCrntSec As DataTable = getProccessedDT(getSQLiteNahadDT(p_stFrom, Nothing, ""), "", p_intSourceRslt)
            p_dtCrntSec.DefaultView.Sort = "id ASC , TextOrder ASC,  StateNo DESC"


            dgv1.DataSource = p_dtCrntSec
            Me.Text = "تعداد نمايش داده شده براي سبد " & p_stFavCap & " برابر " & _
                p_dtCrntSec.Rows.Count.ToString.Trim & _
                " تعداد مصوبه: " & p_intSourceRslt.ToString.Trim
        Catch ex As Exception
            ' Any failure here is shown as a message. The cursor is restored after the Try in
            ' either case.
            MsgBox(ex.Message)
        End Try


        DefCursor(Me)

    End Sub

    ''' <summary>
    ''' Checks that each basket's law and section lists split into the same number of entries, e.g.
    ''' ",5,8," gives UBound 3. A mismatch is only reported in a critical message, and processing
    ''' continues.
    ''' </summary>
    Private Sub tmpValidationFav()
        Dim p_dt As DataTable = getSQLiteNahadDT("select * from lwfav order by id", Nothing, "")
        For Each p_dr As DataRow In p_dt.Rows
            Dim p_lawIdArr() As String = Split(sd(p_dr.Item("lwlawids")), ",")
            Dim p_lawSecIdArr() As String = Split(sd(p_dr.Item("lwlawsectionids")), ",")
            If Not UBound(p_lawIdArr) = UBound(p_lawSecIdArr) Then

                MsgBox("خطا در اطلاعات سبد " & p_dr.Item("caption").ToString.Trim & _
                       " UBound(p_lawIdArr)=" & UBound(p_lawIdArr).ToString.Trim & _
                       " UBound(p_lawSecIdArr)=" & UBound(p_lawSecIdArr).ToString.Trim, _
                       MsgBoxStyle.Critical, "کنترل اطلاعات همخواني سبدها")
            End If
        Next

    End Sub

    ''' <summary>
    ''' Stores "lawId,sectionId,row", e.g. "12,-1,4", in the menu item's Tag for changeFav to split.
    ''' The selector is shown modelessly, so the Tag must still describe this row when its "changed"
    ''' event fires.
    ''' </summary>
    Private Sub cntMenu1_ChangeFav_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMenu1_ChangeFav.Click
        tmpValidationFav()

        Dim p_dtCrnt As DataTable = dgv1.DataSource
        If p_dtCrnt Is Nothing OrElse dgv1.CurrentCell Is Nothing Then Exit Sub

        Dim p_curRow As Integer = dgv1.CurrentCell.RowIndex
        ' A RowIndex of -1 means no data row, so there is nothing to file.
        If p_curRow < 0 Then Exit Sub
        Dim p_dec As Decimal = p_dtCrnt.DefaultView.Item(p_curRow).Item("id")
        cntMenu1_ChangeFav.Tag = p_dec.ToString.Trim & "," & _
            p_dtCrnt.DefaultView.Item(p_curRow).Item("lwsecid").ToString.Trim & "," & _
            p_curRow.ToString.Trim

        'p_lawidSec(0)=ID Lw
        'p_lawidSec(1)=ID LwSection
        'p_lawidSec(2)=RowIndex in Grid

        Dim p_dt As DataTable = getSQLiteNahadDT("select * from lwfav where lwlawids like '%," & p_dec.ToString.Trim & ",%' AND lwlawsectionids like '%," & p_dtCrnt.DefaultView.Item(p_curRow).Item("lwsecid").ToString.Trim & ",%'", Nothing, "")
        Dim p_stSelectedFavIds As String = ","
        For Each p_dr As DataRow In p_dt.Rows
            ' For a law-level row (section -1), a basket counts as selected only when some
            ' position holds both ids. For other sections the LIKE match is accepted as it is.
            If p_dtCrnt.DefaultView.Item(p_curRow).Item("lwsecid").ToString.Trim.Equals("-1") Then
                Dim p_idsvCrnt() As String = Split(sd(p_dr.Item("lwlawids")), ",")
                Dim p_idsSecvCrnt() As String = Split(sd(p_dr.Item("lwlawsectionids")), ",")
                For p_i As Integer = LBound(p_idsvCrnt) To UBound(p_idsvCrnt)
                    If p_idsvCrnt(p_i).Trim.Equals(p_dec.ToString.Trim) AndAlso _
                        p_idsSecvCrnt(p_i).Trim.Equals(p_dtCrnt.DefaultView.Item(p_curRow).Item("lwsecid").ToString.Trim) Then
                        p_stSelectedFavIds = p_stSelectedFavIds & p_dr.Item("id").ToString.Trim & ","
                    End If
                Next
            Else

                p_stSelectedFavIds = p_stSelectedFavIds & p_dr.Item("id").ToString.Trim & ","

            End If

        Next
        ' The selector opens preselected with the baskets found above. Its "changed" result is
        ' handled by v_frmFavSelect_Action.
        v_frmFavSelect = New frmFavSelect
        v_frmFavSelect.MdiParent = Me.MdiParent
        v_frmFavSelect.v_selected = p_stSelectedFavIds
        v_frmFavSelect.v_lwplanid = getPlanCurrID()
        v_frmFavSelect.v_action = "changed"
        v_frmFavSelect.Show()
    End Sub

    Private Sub cntMenu1_ChangePlan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMenu1_ChangePlan.Click
        Dim p_dtCrnt As DataTable = dgv1.DataSource
        If p_dtCrnt Is Nothing OrElse dgv1.CurrentCell Is Nothing Then Exit Sub

        Dim p_curRow As Integer = dgv1.CurrentCell.RowIndex
        If p_curRow < 0 Then Exit Sub
        Dim p_dec As Decimal = p_dtCrnt.DefaultView.Item(p_curRow).Item("id")
        ' Same "lawId,sectionId,row" format as the change-basket Tag, stored on this menu item.
        cntMenu1_ChangePlan.Tag = p_dec.ToString.Trim & "," & _
            p_dtCrnt.DefaultView.Item(p_curRow).Item("lwsecid").ToString.Trim & "," & _
            p_curRow.ToString.Trim

        ' The plan form opens modelessly with the row's law and section, state 1 and the active
        ' plan. Its results arrive in v_frmPlanSelect_Action.
        v_frmPlanSelect = New frmPlan
        v_frmPlanSelect.MdiParent = Me.MdiParent
        v_frmPlanSelect.v_lawSecId = p_dtCrnt.DefaultView.Item(p_curRow).Item("lwsecid").ToString.Trim
        v_frmPlanSelect.v_lawId = p_dec.ToString.Trim
        v_frmPlanSelect.v_planState = 1
        v_frmPlanSelect.v_activePlanId = getPlanCurrID()
        v_frmPlanSelect.Show()
    End Sub

    ''' <summary>
    ''' Dispatches exactly like v_frmFavSelect_Action: "selected" loads baskets into the grid, and
    ''' "changed" calls changeFav with its pair from cntMenu1_ChangeFav.Tag.
    ''' </summary>
    Private Sub v_frmPlanSelect_Action(ByRef a_sender As Object, ByVal a_request As String) Handles v_frmPlanSelect.Action
        Dim p_selected As String = a_sender.ToString.Trim
        If a_request.Trim.Equals("selected") Then
            cmbFav.Tag = p_selected
            showFavLaws(p_selected)
        ElseIf a_request.Trim.Equals("changed") Then
            changeFav(p_selected)
        End If
    End Sub

    ''' <summary>
    ''' Replaces the grid with a read-only list of laws where islaw&lt;&gt;0, ordered by approval
    ''' date. The inner joins keep only laws that have a phase, an approver and an organization,
    ''' with one row per approver. The browser text and keyword grid are cleared first.
    ''' </summary>
    Private Sub cntMenu1_RuleList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMenu1_RuleList.Click
        v_ignoreCellChange = True
        WaitCursor(Me)
        wb1.DocumentText = ""
        If Not (dgvWord.DataSource Is Nothing) Then
            dgvWord.DataSource.clear()
        End If
        dgvWord.Tag = Nothing
        Dim dt As DataTable = getSQLiteNahadDT("select l.CAPTION,l.LAWNO,ap.APPROVEDATE,org.CAPTION apcaption" & _
                     " from lwlaw l inner join LWPHASE lp on l.id=lp.F_LWLAWID" & _
                     " inner join lwapprover ap on lp.id=ap.F_LWPHASEID" & _
                     " inner join cmorganization org on ap.F_CMORGANIZATIONID=org.id" & _
                     " where l.islaw<>0 order by ap.APPROVEDATE", Nothing, "")
        dt.DefaultView.AllowNew = False
        dt.DefaultView.AllowEdit = False
        dt.DefaultView.AllowDelete = False
        dgv1.DataSource = dt

        DefCursor(Me)
    End Sub

    ''' <summary>
    ''' Skipped while v_ignorePlan is set. Otherwise the baskets reload, and the topic preselection
    ''' and keyword cache switch to the newly selected plan.
    ''' </summary>
    Private Sub cmbPlan_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPlan.SelectedIndexChanged
        If v_ignorePlan Then Exit Sub
        loadFav()
        txtSearch.Tag = sd(cmbPlan.SelectedItem("topicnahadIds")).ToString.Trim
        v_dtKey = NORVEVIATanghihCommon.getKeywordDT(getPlanCurrID)
    End Sub
    ''' <summary>
    ''' Any exception from AddKey2Plan is shown as a critical message, and the cursor is restored
    ''' either way.
    ''' </summary>
    Private Sub cntMNUKey_AddKey2Plan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMNUKey_AddKey2Plan.Click
        WaitCursor(Me)
        Try
            AddKey2Plan()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "خطا در اضافه کردن کليدواژه")
        End Try

        DefCursor(Me)

    End Sub
    ''' <summary>
    ''' Adds the caption of the current dgvWord row as a keyword of the current plan, rejecting
    ''' duplicates, then keeps the v_dtKey cache in step.
    ''' </summary>
    Private Sub AddKey2Plan()
        Dim p_stLogSrc As String = Me.Name & ".AddKey2Plan."
        If dgvWord.CurrentCell Is Nothing Then Exit Sub
        Dim p_intRow As Integer = dgvWord.CurrentCell.RowIndex
        If p_intRow = -1 Then Exit Sub
        Dim p_stWordsTopic As String = CType(dgvWord.DataSource, DataTable).DefaultView.Item(p_intRow).Item("caption")

        If p_stWordsTopic.Trim.Equals("") Then Exit Sub
        Dim p_stAlpha As String = getPersianAlphabetic(p_stWordsTopic).Trim

        ' The new keyword counts as a duplicate if the plan already has a keyword whose caption
        ' matches either the caption or its getPersianAlphabetic form. Single quotes are doubled
        ' so they stay inside the SQL literals.
        If getDT("select isnull(count(isnull(id,0)),0) from  MMKeyword where f_lwplanid=" & getPlanCurrID.Trim & " AND" & _
                " (caption like '" & p_stWordsTopic.Replace("'", "''") & "' or caption like '" & p_stAlpha.Replace("'", "''") & "') ", p_stLogSrc & "getExistCap." & p_stWordsTopic).Rows(0).Item(0) > 0 Then
            MsgBox("کليد واژه " & vbNewLine & p_stWordsTopic & vbNewLine & "تکراريست", MsgBoxStyle.Critical, "اطلاعت تکراريست")
            Exit Sub
        End If
        ' Starts at -1 and is passed to saveKeyword. The value it holds afterwards becomes the id
        ' of the cached row.
        Dim p_decKeyId As Decimal = -1

        NORVEVIATanghihCommon.saveKeyword(p_stWordsTopic, p_decKeyId, getPlanCurrID.Trim, p_stLogSrc)
        ' The cache's TableName records its plan, e.g. "p7" for plan 7. A missing cache, or one
        ' for another plan, is reloaded whole; otherwise only the new row is appended.
        If v_dtKey Is Nothing OrElse Not v_dtKey.TableName.Trim.Equals("p" & getPlanCurrID.Trim) Then
            v_dtKey = NORVEVIATanghihCommon.getKeywordDT(getPlanCurrID)
        Else
            Dim p_drNew As DataRow = v_dtKey.NewRow
            p_drNew.Item("caption") = p_stWordsTopic
            p_drNew.Item("id") = p_decKeyId
            p_drNew.EndEdit()
            v_dtKey.Rows.Add(p_drNew)
        End If

    End Sub

    Private Sub cntMenu1_viewFirstBodyComplete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMenu1_viewFirstBodyComplete.Click
        showBodyMatn(False)
    End Sub
    Private Sub btnSearchLawOfPlan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearchLawOfPlan.Click
        SearchLawOfPlan()
    End Sub
End Class
