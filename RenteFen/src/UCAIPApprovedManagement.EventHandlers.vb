Partial Public Class UCAIPApprovedManagement
    Inherits System.Windows.Forms.UserControl

#Region "Combo plan, user, letter"
    ''' <summary>
    ''' Both hand cmbPlan to mdlDB. Callers treat "0" from getPlanCurrID as no plan chosen, as
    ''' mnuSec_Plan_Click does.
    ''' </summary>
    Private Function getPlanCurrID() As String
        Return mdlDB.getPlanCurrID(cmbPlan)
    End Function
    Private Function getPlanCurrCap() As String
        Return mdlDB.getPlanCurrCap(cmbPlan)
    End Function
    Private Function getUserId() As String
        ' The selected item is read as a row with id and usrname columns, as dtUserListAccessed
        ' gives. "0" means no user, so the leading all-users row comes back as "-1".
        If Not cmbUser.DataSource Is Nothing AndAlso Not cmbUser.SelectedItem Is Nothing AndAlso cmbUser.SelectedIndex > -1 Then
            If Not sd(cmbUser.SelectedItem("id")).ToString.Trim.Equals("") Then Return sd(cmbUser.SelectedItem("id")).ToString.Trim
        End If
        Return "0"
    End Function
    Private Function getUserName() As String
        If Not cmbUser.DataSource Is Nothing AndAlso Not cmbUser.SelectedItem Is Nothing AndAlso cmbUser.SelectedIndex > -1 Then
            If Not sd(cmbUser.SelectedItem("usrname")).ToString.Trim.Equals("") Then Return sd(cmbUser.SelectedItem("usrname")).ToString.Trim
        End If
        Return ""
    End Function
    ''' <summary>
    ''' The lwlawplan (lp) rows the plan lists keep: the chosen user's (-1: the user's group), or
    ''' all but theirs with chkIsNotUser; likewise the rows tied to the chosen letter, or all but
    ''' those with chkIsNotLetter. Empty when neither is chosen.
    ''' </summary>
    Private Function getPlanUserFilter() As String
        Dim l_wc As String = ""
        ' "0" adds no user condition. For -1, the rows of every user sharing a group with the
        ' current user, himself included, are kept; otherwise only the chosen user's rows, with
        ' the name quote-doubled. chkIsNotUser puts not in front to invert the test.
        If Not getUserId().Equals("0") Then
            l_wc = IIf(chkIsNotUser.Checked, " not ", "") & IIf(getUserId() = -1, " lp.username in (" & g_UserCurr.getUserListSameGroup("usrname", True, True) & ") ", " lp.username = '" & Replace(getUserName(), "'", "''") & "' ")
        End If
        ' A chosen letter adds a test on lwlawplan_planletter, joined to the user part with AND.
        ' User ab, letter 12 and chkIsNotLetter give: lp.username = 'ab' AND not lp.id in (select
        ' f_lwlawplanid ... where f_lwplanletterid=12).
        If cmbLetter.SelectedIndex > -1 AndAlso Not cmbLetter.SelectedValue Is Nothing Then
            l_wc = IIf(l_wc.Equals(""), "", l_wc & " AND ") & IIf(chkIsNotLetter.Checked, " not ", "") & " lp.id in (select f_lwlawplanid from lwlawplan_planletter where f_lwplanletterid=" & cmbLetter.SelectedValue.ToString.Trim & ") "
        End If
        Return l_wc
    End Function

    Private Sub UCAIPApprovedManagement_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim v_caller As String = v_callerName & Me.Name & ".Load"
        ' The Tags are reset before the combos fill, so the change handlers compare against these
        ' starting values.
        tv1.Tag = 0 : txtApprovedBaseInfo.Tag = "" : txtMatnHighlight.Tag = ""
        v_nodeSelectedDeActBackColor = tv1.BackColor
        ' The flags stop change events from redrawing while the combos fill. They are cleared
        ' afterwards even when filling fails, because the Catch shows a message and does not
        ' rethrow.
        v_ignorePlanChanged = True : v_ignoreUserChanged = True : v_ignoreLetterChanged = True
        Try
            ' Permissions are applied first: controls with registered keys are enabled only when
            ' the user holds the key.
            g_UserCurr.setTrustyFormCTLs(Me, Name)
            setCombo(cmbPlan, NORVEVIATanghihCommon.getDTPlanTreeList(v_caller).Copy, "caption", "id")
            ' Copy gives the combo its own table, so binding, sorting or position changes here do
            ' not touch the table cached in g_UserCurr.
            setCombo(cmbUser, g_UserCurr.dtUserListAccessed.Copy, "usrcap", "id")
            ' Letters come newest first. The caption joins the id, number, caption, plan caption
            ' and date, with nulls written as empty.
            setCombo(cmbLetter, getDT("select ltrim(rtrim(l.id))+' - ' + isnull(l.no1,'')+'-'+isnull(l.caption,'')+' کد ' + p.caption +' ' +isnull(l.date1,'') c , l.id" &
                                      " from lwplanletter l  inner join lwplan p on p.id=l.f_lwplanid order by l.id desc", v_caller & ".letter"), "c", "id")
        Catch ex As Exception
            ' One message covers any failure. Combos filled before the error keep their data.
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "خطا در پر کردن کومبو کدهاي موضوعي(پلان)")
        End Try
        v_ignorePlanChanged = False : v_ignoreUserChanged = False : v_ignoreLetterChanged = False
    End Sub

    Private Sub cmbPlan_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbPlan.SelectedIndexChanged
        ' v_lastPlanId holds the last plan handled, so repeated events for the same plan do not
        ' redraw.
        If v_ignorePlanChanged OrElse v_lastPlanId.Equals(getPlanCurrID()) Then Exit Sub
        v_lastPlanId = getPlanCurrID()
        refreshLawText()
    End Sub
    ''' <summary>
    ''' The combo raises several events for one pick; the Tag keeps the last value handled so the
    ''' text is drawn once.
    ''' </summary>
    Private Sub cmbUser_Changed(sender As Object, e As EventArgs) Handles cmbUser.SelectedIndexChanged, cmbUser.SelectedValueChanged, cmbUser.SelectionChangeCommitted, cmbUser.TextChanged
        ' Comparing with the Tag lets several events for one pick cause one redraw.
        If v_ignoreUserChanged OrElse sd(cmbUser.Tag).ToString.Equals(getUserId()) Then Exit Sub
        cmbUser.Tag = getUserId()
        refreshLawText()
    End Sub
    Private Sub cmbLetter_Changed(sender As Object, e As EventArgs) Handles cmbLetter.SelectedIndexChanged, cmbLetter.SelectedValueChanged, cmbLetter.TextChanged
        ' Same scheme, keyed on SelectedValue as text.
        If v_ignoreLetterChanged OrElse sd(cmbLetter.Tag).ToString.Equals(sd(cmbLetter.SelectedValue).ToString) Then Exit Sub
        cmbLetter.Tag = sd(cmbLetter.SelectedValue).ToString
        refreshLawText()
    End Sub
#End Region

#Region "Navigation and view"
    ''' <summary>
    ''' One handler serves all four buttons; search1 moves to the record.
    ''' </summary>
    Private Sub btnGotoFirst_Click(sender As System.Object, e As System.EventArgs) Handles btnGotoFirst.Click, btnGotoLast.Click, btnGotoPrev.Click, btnGotoNext.Click
        If sender Is btnGotoFirst Then
            search1("first")
        ElseIf sender Is btnGotoLast Then
            search1("last")
        ElseIf sender Is btnGotoNext Then
            ' txtRecNo is raised only up to txtRecCount and lowered only while above 0, but
            ' search1 runs even when the counter did not change. Val of non-numeric text is 0.
            If Val(txtRecNo.Text) + 1 <= Val(txtRecCount.Text) Then txtRecNo.Text = (Val(txtRecNo.Text) + 1).ToString
            search1("next")
        ElseIf sender Is btnGotoPrev Then
            If Val(txtRecNo.Text) > 0 Then txtRecNo.Text = (Val(txtRecNo.Text) - 1).ToString
            search1("prev")
        End If
    End Sub
    ''' <summary>
    ''' Goes to the approval whose number is in txtLawNoF (the first one from it on, within the
    ''' filters); with the box empty this is the first approval.
    ''' </summary>
    Private Sub btnGoToLawWithSNO_Click(sender As Object, e As EventArgs) Handles btnGoToLawWithSNO.Click
        ' Number 25 sets v_lawSNO to 24, and search1("next") moves on from there. An empty box
        ' gives Val 0, so v_lawSNO is -1.
        v_lawSNO = Val(txtLawNoF.Text) - 1
        search1("next")
    End Sub

    ''' <summary>
    ''' Draws the current approval again with the options now set.
    ''' </summary>
    Private Sub refreshLawText()
        ' Nothing is redrawn until an approval is loaded, meaning v_lawID is positive and
        ' txtApproved.Tag is set.
        If v_lawID <= 0 OrElse txtApproved.Tag Is Nothing Then Exit Sub
        fetchLawText(v_lawID)
    End Sub
    Private Sub chkOptions_CheckedChanged(sender As Object, e As EventArgs) Handles chkIsMatnShow.CheckedChanged, chkIsPlanTv.CheckedChanged, chkIsShowActivrPlanApproved.CheckedChanged,
            chkPlanLetterShowOnly.CheckedChanged, chkPlanNotLetterShowOnly.CheckedChanged, chkPlanShowOnly.CheckedChanged, chkPlanShowOnlyUser.CheckedChanged,
            chkPlanShowOnlyUserNot.CheckedChanged, chkSearchInNotPlans.CheckedChanged, chkSearchInPlans.CheckedChanged
        ' Either ignore flag stops the redraw while code itself sets the check boxes.
        If v_ignoreMatnChecked OrElse v_ignoreChkIsLawPlanTvChecked Then Exit Sub
        refreshLawText()
    End Sub
    Private Sub mnuPlan_ShowPlan_Click(sender As Object, e As EventArgs) Handles mnuPlan_ShowAllPlan.Click, mnuPlan_ShowPlanHasSec.Click
        ' The two items act as a radio pair: the clicked one is checked and the other gets the
        ' opposite.
        mnuPlan_ShowAllPlan.Checked = sender Is mnuPlan_ShowAllPlan
        mnuPlan_ShowPlanHasSec.Checked = Not mnuPlan_ShowAllPlan.Checked
    End Sub
    Private Sub mnuPlan_ShowPlan_CheckedChanged(sender As Object, e As EventArgs) Handles mnuPlan_ShowAllPlan.CheckedChanged, mnuPlan_ShowPlanHasSec.CheckedChanged
        ' Redraws only when the pair disagree, which skips the in-between state while the click
        ' handler sets the first item before the second.
        If mnuPlan_ShowAllPlan.Checked <> mnuPlan_ShowPlanHasSec.Checked Then refreshLawText()
    End Sub

    Private Sub btnIncrease_Click(sender As Object, e As EventArgs) Handles btnIncrease.Click, btnDecrease.Click
        ' The factor lasts across clicks: two increases on a size of 30 give 30 × 2.25 = 67.5.
        v_zoomFactor = IIf(sender Is btnIncrease, v_zoomFactor * 1.5, v_zoomFactor / 1.5)
        ' The base font comes from the user's stored settings, with the defaults given here. The
        ' zoom scales the stored size, not the size now on screen.
        Dim lawFontName As String = GetSetting("MMLawTanghih", g_UserCurr.usrname + "UsrPrf", "FNTN", "Tahoma")
        Dim lawFontSize As String = GetSetting("MMLawTanghih", g_UserCurr.usrname + "UsrPrf", "FNTS", "30")
        mdlDB.setUserFontStr(lawFontName, (Val(lawFontSize) * v_zoomFactor).ToString.Trim)
        ' Shows again the HTML kept in wb1.Tag, now with the new font.
        mdlDB.DisplayHtml(sd(wb1.Tag), wb1, False, Nothing)
    End Sub
    Private Sub splContMain_Paint(sender As Object, e As PaintEventArgs) Handles splContMain.Paint
    End Sub

    Private Sub txtMatnHighlight_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMatnHighlight.KeyUp
        If e.KeyCode = Keys.F3 Then
            ' F3 highlights the typed words in the plain HTML kept in the Tag, and saves the words
            ' for this user.
            mdlDB.DisplayHtml(applayHighlightAllCustom(sd(txtMatnHighlight.Tag), txtMatnHighlight.Text), wb1, False, Nothing)
            SaveSetting("Tanghih", v_callerName & g_UserCurr.usrname, txtMatnHighlight.Name, txtMatnHighlight.Text)
        End If
    End Sub
    ''' <summary>
    ''' Emptying the box takes the highlights off the text shown.
    ''' </summary>
    Private Sub txtMatnHighlight_TextChanged(sender As Object, e As EventArgs) Handles txtMatnHighlight.TextChanged
        ' The plain HTML is restored only when the box is blank and the Tag holds something.
        If txtMatnHighlight.Text.Trim.Equals("") AndAlso Not sd(txtMatnHighlight.Tag).Equals("") Then mdlDB.DisplayHtml(sd(txtMatnHighlight.Tag), wb1, False, Nothing)
    End Sub
#End Region

#Region "Law tree and plan tree"
    ''' <summary>
    ''' Fills tvPlan from lwPlan (within the user's plan domain), lowest level first. Unless all
    ''' plans are shown, a plan is kept only if it or a plan under it has a section in a_dtPlanSec.
    ''' </summary>
    Private Sub getPlanTree(ByVal a_dt As DataTable, ByRef a_parentNodePlan As PlanNode, ByVal a_dtPlanSec As DataTable, ByVal a_isShowAllPlan As Boolean)
        ' A Nothing a_dt marks the top call, which loads the plans of the user's domain. Nested
        ' calls get the rows already loaded, with the view filtered on one parent's children.
        Dim v_dt As DataTable = a_dt
        If a_dt Is Nothing Then
            Dim v_toCause As String = getPlanDomainWCForce(True, "")
            v_dt = getDT("select id,caption,planlevel,f_parentid,hierarchy,ordno,keynahadIds from lwPlan " & IIf(v_toCause.Trim.Equals(""), "", " where (" & v_toCause & ") ") & " order by planlevel,ordno", v_callerName & Me.Name & ".getPlanTree2")
        End If
        ' v_dtRaw keeps every loaded row for finding descendants and children, while v_dt's view
        ' is narrowed to the rows to draw.
        Dim v_dtRaw As DataTable = v_dt.Copy
        If a_dt Is Nothing Then
            ' The top level is the lowest planlevel from 1 to 20 that has rows. If none has, the
            ' view stays filtered on level 20 and no node is added.
            For v_planLevel As Integer = 1 To 20
                v_dt.DefaultView.RowFilter = "planlevel=" & v_planLevel.ToString.Trim
                If v_dt.DefaultView.Count > 0 Then Exit For
            Next
        End If
        ' In a nested call the view still carries the caller's f_parentid filter, so this loop
        ' runs over that parent's direct children.
        For Each v_rcd As DataRowView In v_dt.DefaultView
            ' Sections coded with this plan or a plan under it.
            Dim v_dtSub As DataTable = v_dtRaw.Copy
            ' Descendants are the rows whose hierarchy holds ",id,". With plan 5 over 9 and 12,
            ' v_ids becomes "5,9,12".
            v_dtSub.DefaultView.RowFilter = "hierarchy like '%," & v_rcd("id").ToString.Trim & ",%'"
            Dim v_ids As String = v_rcd("id").ToString.Trim
            For Each v_rcdSub As DataRowView In v_dtSub.DefaultView
                v_ids &= "," & v_rcdSub("id").ToString.Trim
            Next
            ' The same view filter is used twice: first over the plan and its descendants to
            ' decide whether the plan is kept, then over the plan alone to list its own sections.
            a_dtPlanSec.DefaultView.RowFilter = "f_lwplanid in (" & v_ids & ")"
            If Not a_isShowAllPlan AndAlso a_dtPlanSec.DefaultView.Count = 0 Then Continue For
            ' Builds ",s1,s2," from the sections coded with this plan itself; tvPlan_AfterSelect
            ' searches it for ",id,".
            Dim v_strHierarchy As New System.Text.StringBuilder(",")
            a_dtPlanSec.DefaultView.RowFilter = "f_lwplanid=" & v_rcd("id").ToString.Trim
            For Each v_rcdSec As DataRowView In a_dtPlanSec.DefaultView
                v_strHierarchy.Append(v_rcdSec("f_lwlawsecid").ToString.Trim & ",")
            Next
            Dim v_nod As New PlanNode(v_rcd("id"), v_rcd("caption"), Val(sd(v_rcd("f_parentid"))), "", "", v_rcd("planlevel"), v_strHierarchy.ToString, -1, "", sd(v_rcd("keynahadIds")))
            ' This count is of the plan's own sections, so a plan kept only because of plans under
            ' it is drawn in red.
            If a_dtPlanSec.DefaultView.Count > 0 Then v_nod.plantype = 1 Else v_nod.ForeColor = Color.Red
            v_dtRaw.DefaultView.RowFilter = "f_parentid=" & v_rcd("id").ToString.Trim
            ' Recurses with v_dtRaw filtered on the children. Each node is added to its parent
            ' only after its own children are built.
            If v_dtRaw.DefaultView.Count > 0 Then getPlanTree(v_dtRaw, v_nod, a_dtPlanSec, a_isShowAllPlan)
            If a_parentNodePlan Is Nothing Then tvPlan.Nodes.Add(v_nod) Else a_parentNodePlan.Nodes.Add(v_nod)
        Next
    End Sub

    Private Sub tv1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tv1.AfterSelect
        If e.Node Is Nothing Then Exit Sub
        v_nodeSelectedLates = e.Node
        ' The yellow mark set by tvPlan_AfterSelect is taken off once a different node is picked.
        If Not v_nodeSelectedDeAct Is Nothing AndAlso (v_nodeSelectedDeAct Is e.Node) = False Then v_nodeSelectedDeAct.BackColor = v_nodeSelectedDeActBackColor
        Dim l_node As LawNode = e.Node
        If l_node.nodeType.Equals("law") Then
            ' The full text is not fetched again when tv1.Tag already holds this approval's id.
            If sd(txtApproved.Tag("id")).ToString.Trim.Equals(sd(tv1.Tag).ToString.Trim) Then Exit Sub
            fetchLawText(txtApproved.Tag("id"))
        ElseIf "|fullpath|sectiontext|topicnahad|note|plan1|plan2|plan3|".Contains("|" & l_node.nodeType & "|") Then
            ' The section is shown with its codes, topics and note above it.
            If sd(tv1.Tag).ToString.Trim.Equals("S" & l_node.lwSectionID.ToString.Trim) Then Exit Sub
            tv1.Tag = "S" & l_node.lwSectionID.ToString.Trim
            ' A fullpath node is the section itself; the other types are its children, so their
            ' parent is used.
            Dim v_par As LawNode = IIf(l_node.nodeType.Equals("fullpath"), l_node, l_node.Parent)
            Dim v_tit As String = "", v_topic As String = "", v_note As String = ""
            For Each v_rcdChild As LawNode In v_par.Nodes
                If v_rcdChild.nodeType.StartsWith("plan") Then
                    ' Each plan child adds one line; for topicnahad and note, only the last child
                    ' of each type is kept.
                    v_tit &= v_rcdChild.caption & "<br/>"
                ElseIf v_rcdChild.nodeType.Equals("topicnahad") Then
                    v_topic = v_rcdChild.caption
                ElseIf v_rcdChild.nodeType.Equals("note") Then
                    v_note = v_rcdChild.caption
                End If
            Next
            ' The topic and the plans are shown in blue, the note in green, then the section text.
            DisplayHtml(applyHighlightAll("<p dir=""rtl"" style=""color:BLUE""> " & v_topic & "</p><p dir=""rtl"" style=""color:BLUE""> " & v_tit & "</p><p dir=""rtl"" style=""color:GREEN""> " & v_note & "</p>" &
                                          getPersianHalfSpace(getPersianAlphabetic(v_par.sectionText))), wb1, True)
        End If
    End Sub
    ''' <summary>
    ''' Picking a plan marks and selects the first section of the law tree that carries it.
    ''' </summary>
    Private Sub tvPlan_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles tvPlan.AfterSelect
        ' Only the direct children of tv1's first root are searched, and the first fullpath node
        ' whose section id is in the plan's list wins.
        If tv1.Nodes.Count = 0 OrElse e.Node Is Nothing Then Exit Sub
        For Each l_node As LawNode In tv1.Nodes(0).Nodes
            If l_node.nodeType.Equals("fullpath") AndAlso CType(e.Node, PlanNode).lawsecId.Contains("," & l_node.lwSectionID.ToString.Trim & ",") Then
                tv1.SelectedNode = l_node
                l_node.BackColor = Color.Yellow
                ' Remembered so that tv1_AfterSelect can take the yellow off later.
                v_nodeSelectedDeAct = l_node
                l_node.EnsureVisible()
                Exit For
            End If
        Next
    End Sub
#End Region

#Region "Section actions"
    Private Function getSelectedSecNode() As LawNode
        Dim v_node As LawNode = tv1.SelectedNode
        ' A root node is refused too; only a node with a parent counts as a section.
        If v_node Is Nothing OrElse v_node.Parent Is Nothing Then
            MsgBox("لطفا بند يا حکمي از متن را از درختواره بدرستی انتخاب نمائيد", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "انتخاب صحيح ماده،تبصره،بند و ...")
            Return Nothing
        End If
        Return v_node
    End Function

    Private Sub btnAddNote_Click(sender As Object, e As EventArgs) Handles btnAddNote.Click
        Dim v_node As LawNode = getSelectedSecNode()
        If v_node Is Nothing Then Exit Sub
        Dim v_frm As New frmNote
        v_frm.Text = "يادداشت " & txtApproved.Text
        ' An empty section text is shown as a placeholder word.
        DisplayHtml("<p dir=""rtl"">" & IIf(v_node.sectionText.Trim.Equals(""), "خـــــــالـــــــي", v_node.sectionText) & "</p>", v_frm.wb1, True)
        v_frm.v_lawId = v_node.lawId.ToString.Trim
        v_frm.v_secId = v_node.lwSectionID
        v_frm.ShowDialog()
        ' Clearing tv1.Tag makes the redraw show even the same section again, so a new note
        ' appears.
        tv1.Tag = ""
        refreshLawText()
    End Sub

    Private Sub btnEditSec_Click(sender As Object, e As EventArgs) Handles btnEditSec.Click
        If v_lawID <= 0 Then Exit Sub
        Dim fOpen As New frmApprovedTextMNG
        fOpen.MdiParent = g_mdiForm
        fOpen.Show()
        ' Opens without a dialog inside the MDI parent, and nothing is redrawn here.
        fOpen.showLawText(CDec(v_lawID), txtApproved.Text.Trim, v_callerName & Me.Name & ".editSec.")
    End Sub

    Private Sub btnPlanPrimarySecondary_Click(sender As System.Object, e As System.EventArgs) Handles btnPlanPrimary.Click, btnPlanSecondary.Click, mnuSec_AddPrimPlanOther.Click
        Dim v_node As LawNode = getSelectedSecNode()
        If v_node Is Nothing Then Exit Sub
        Dim preText As String = ""
        ' The browser selection is read through the clipboard.
        Try
            ' The browser selection is copied, read back and the clipboard emptied. Any failure
            ' leaves preText empty, and the dialog opens with no selected text.
            wb1.Document.ExecCommand("Copy", True, 0)
            preText = Clipboard.GetText()
            Clipboard.Clear()
        Catch ex As Exception
        End Try
        v_frmPlanSelect = New frmPlan
        v_frmPlanSelect.v_callerName = v_callerName & Me.Name & ".showPlan."
        v_frmPlanSelect.v_lawId = v_node.lawId
        v_frmPlanSelect.v_lawSecId = v_node.lwSectionID.ToString.Trim
        v_frmPlanSelect.txtSelectedText.Text = preText
        v_frmPlanSelect.v_lawSecText = preText
        ' The secondary button gives state 2; the primary button and mnuSec_AddPrimPlanOther give
        ' 1.
        v_frmPlanSelect.v_planState = IIf(sender Is btnPlanSecondary, 2, 1)
        v_frmPlanSelect.v_activePlanId = getPlanCurrID()
        DisplayHtml("<p dir=""rtl"">" & v_node.sectionText & "</p>", v_frmPlanSelect.wbSecText, True)
        v_frmPlanSelect.ShowDialog()
        tv1.Focus()
    End Sub
    Private Sub v_frmPlanSelect_Action(ByRef a_sender As Object, ByVal a_request As String) Handles v_frmPlanSelect.Action
        ' Only the "refreshplan" request is handled; any other request is ignored.
        If a_request.Equals("refreshplan") Then refreshLawText()
    End Sub

    ''' <summary>
    ''' Records the plan of the combo as primary or secondary code of the chosen section, or of
    ''' every section of the approval for the "All" items.
    ''' </summary>
    Private Sub mnuSec_Plan_Click(sender As Object, e As EventArgs) Handles mnuSec_PrimPlan.Click, mnuSec_SecPlan.Click, mnuSec_PrimPlanAll.Click, mnuSec_SecondPlanAll.Click
        ' "0" is what getPlanCurrID gives when no plan is chosen.
        If getPlanCurrID().Equals("0") Then
            MsgBox("لطفا کد/پلان را بصورت درست و صحيح انتخاب فرمائيد", MsgBoxStyle.Critical, "انتخاب نادرست پلان")
            Exit Sub
        End If
        ' Both primary items record a primary code; the other two record a secondary one.
        Dim v_isPrim As Boolean = sender Is mnuSec_PrimPlan OrElse sender Is mnuSec_PrimPlanAll
        If sender Is mnuSec_PrimPlanAll OrElse sender Is mnuSec_SecondPlanAll Then
            ' The All items need a loaded approval; the single items need a selected section node.
            If v_lawID <= 0 Then Exit Sub
            NORVEVIATanghihCommon.insertPlanAllSec(CDec(getPlanCurrID()), v_lawID.ToString.Trim, v_isPrim, "", v_callerName & Me.Name & ".insertPlanAllSec")
        Else
            Dim v_node As LawNode = getSelectedSecNode()
            If v_node Is Nothing Then Exit Sub
            NORVEVIATanghihCommon.insertPlan(CDec(getPlanCurrID()), v_node.lwSectionID, v_isPrim, "", v_callerName & Me.Name & ".insertPlan")
        End If
        ' Clearing the Tag stops tv1_AfterSelect's same-section check from skipping the redraw.
        tv1.Tag = ""
        refreshLawText()
    End Sub
#End Region

#Region "Approved menu"
    ''' <summary>
    ''' Opens the approval's header for editing, or an empty one for a new approval.
    ''' </summary>
    Private Sub mnuApproved_ApprovedHeaderEdit_Click(sender As Object, e As EventArgs) Handles mnuApproved_ApprovedHeaderEdit.Click, mnuApproved_ApprovedInsert.Click
        ' The insert item works without an approval; editing needs one loaded with its row in
        ' txtApproved.Tag.
        Dim v_isNew As Boolean = sender Is mnuApproved_ApprovedInsert
        If Not v_isNew AndAlso (v_lawID <= 0 OrElse txtApproved.Tag Is Nothing) Then Exit Sub
        Dim f As New frmNORVEVIAApprovedEditSpec
        setCombo(f.cmbApprover, IIf(v_isNew, g_UserCurr.dtApproverList4AddNewApproved(), g_UserCurr.dtApproverList()), "c", "id")
        setCombo(f.cmbLawType, g_UserCurr.dtLwLawType, "c", "id")
        ' Id "0" marks a new approval for the edit form, and a new one starts with getDate() as
        ' its date.
        f.vp_lwId = IIf(v_isNew, "0", v_lawID.ToString.Trim)
        f.vp_lwCap = IIf(v_isNew, "", txtApproved.Text.Trim)
        f.txtcaption.Text = f.vp_lwCap
        ' The approval date is read from the row kept in txtApproved.Tag.
        f.vp_lwDate = IIf(v_isNew, getDate(), sd(txtApproved.Tag("APPROVEDATE")).ToString.Trim)
        f.txtDate.Text = f.vp_lwDate
        f.ShowDialog()
    End Sub

    Private Sub mnuApproved_ApprovedRelationList_Click(sender As Object, e As EventArgs) Handles mnuApproved_ApprovedRelationList.Click, mnuApproved_ApprovedRelationListEffective.Click
        If v_lawID <= 0 Then Exit Sub
        ' The first item passes True and the effective list passes False. The plan goes as a
        ' number, 0 when none is chosen.
        NORVEVIATanghihCommon.showEffecter_EffectedList(sender Is mnuApproved_ApprovedRelationList, v_lawID, txtApproved.Text.Trim, Val(getPlanCurrID()), v_callerName & Me.Name & ".")
    End Sub

    Private Sub mnuApproved_LawAllNaskh_Click(sender As Object, e As EventArgs) Handles mnuApproved_LawAllNaskh.Click
        If v_lawID <= 0 Then Exit Sub
        ' Lists every change recorded for the whole approval; the 0 and "" arguments pass no
        ' section.
        NORVEVIATanghihCommon.showApprovedTanghihList(v_lawID, 0, txtApproved.Text.Trim, "", Val(getPlanCurrID()), v_callerName & Me.Name & ".LawTanghihListAll.")
    End Sub

    Private Sub mnuApproved_LawValidationSarih_Click(sender As Object, e As EventArgs) Handles mnuApproved_LawValidationSarih.Click
        Dim v_node As LawNode = getSelectedSecNode()
        If v_node Is Nothing Then Exit Sub
        ' Works on the section picked in tv1, with its text, rather than on the whole approval.
        NORVEVIATanghihCommon.showNaskh(v_node.lawId, v_node.lwSectionID, txtApproved.Text.Trim, v_node.sectionText, getPlanCurrID(), v_callerName & Me.Name & ".SecNaskh.")
    End Sub

    Private Sub mnuApproved_LawRelationCandidateList_Click(sender As Object, e As EventArgs) Handles mnuApproved_LawRelationCandidateList.Click
        If v_lawID <= 0 Then Exit Sub
        Dim fOpen As New frmNORVEVIAApprovedRelatedCandidate
        fOpen.v_callerName = v_callerName & Me.Name & ".lwRelated."
        ' The candidate form loads its data before it is shown inside the MDI parent.
        fOpen.loadData(v_lawID.ToString.Trim, getPlanCurrID(), v_callerName & Me.Name)
        fOpen.MdiParent = g_mdiForm
        fOpen.Show()
    End Sub

    Private Sub mnuApproved_LawSameList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuApproved_LawSameList.Click
        Dim frm As New frmApprovedSameList
        ' Id -1 and an empty table name are passed, and the grid lists the approvals that share
        ' this caption.
        frm.v_Id = -1
        frm.txtCaption.Text = txtApproved.Text.Trim
        frm.txtDate.Text = ""
        frm.txtSno.Text = v_lawSNO
        frm.dgv1.DataSource = NORVEVIATanghihCommon.getLawDTSameCap(txtApproved.Text.Trim, "")
        frm.Text = txtApproved.Text.Trim
        frm.v_cap = txtApproved.Text.Trim
        frm.v_tblName = ""
        frm.ShowDialog()
    End Sub
#End Region

End Class
