' Attaches primary and secondary plan codes to sections of an approved text. loadData fills the
' plan, user and letter combos through setComboPlan, which also builds the plan context submenus
' through setPlanMenu. Each menu item's Name prefix (ps, pa, ss, sa) selects what
' mnu_AddPlanOtherItem_Click inserts, and its Tag holds the plan id. Selecting a node in tv1
' renders the section as HTML in wb1. tv1.Tag caches what is on screen, so handlers set it to ""
' to force a redraw. getPlanTree builds tvPlan recursively from plan rows and their linked
' sections.
Imports System.Text
Partial Public Class frmNORVEVIAApprovedManagement
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns "0", not an empty string, when nothing is selected or the selected value is blank,
    ''' so callers always get an id-like value.
    ''' </summary>
    Private Function getPlanCurrID() As String
        If cmbPlan.SelectedValue Is Nothing OrElse sd(cmbPlan.SelectedValue).ToString.Trim.Equals("") Then
            Return "0"
        Else
            Return sd(cmbPlan.SelectedValue).ToString.Trim
        End If
    End Function
    ''' <summary>
    ''' Keeps only the text before the first hyphen of the caption, so a caption "12 - Roads -
    ''' North" yields "12". Returns "" when nothing is selected or the caption is blank.
    ''' </summary>
    Private Function getPlanCurrCap() As String
        If cmbPlan.SelectedItem Is Nothing OrElse sd(cmbPlan.SelectedItem("caption")).ToString.Trim.Equals("") Then
            Return ""
        Else
            Dim v_s() As String = Split(cmbPlan.SelectedItem("caption"), "-")
            Return v_s(0).Trim
        End If
    End Function


#Region ""

    ''' <summary>
    ''' Shows the wait cursor around the combo refill and pumps messages first so the cursor change
    ''' is painted before the database work starts.
    ''' </summary>
    Public Sub loadData()
        WaitCursor(Me)
        Application.DoEvents()
        setComboPlan()
        ' Captured after the combos are filled. tv1_AfterSelect paints the previously highlighted
        ' node back to this colour.
        v_nodeSelectedDeActBackColor = tv1.BackColor
        DefCursor(Me)
    End Sub
    ''' <summary>
    ''' Access rights are applied first. If that throws, the user is warned and loading continues
    ''' with the remaining initialisation.
    ''' </summary>
    Private Sub frmNORVEVIAApprovedManagement_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            g_UserCurr.setTrustyFormCTLs(Me, Name)
            g_UserCurr.setTrustyFormMenues(Me, Name)
        Catch v_ex As Exception
            MsgBox("خطا در دسترسي ها!!!" & vbCrLf &
                   "جهت جلوگيري از مشکلات حتما به مدير سامانه اطلاع دهيد" & vbCrLf &
                   v_ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
        End Try
        Application.DoEvents()

        v_formCap = Me.Text
        ' afterSelectLawNode calls tv1.Tag.ToString, so the tag must be non-Nothing before any
        ' selection. The integer 0 never equals an "S"-prefixed key.
        tv1.Tag = 0
        txtApprovedBaseInfo.Tag = ""
        txtMatnHighlight.Tag = ""
    End Sub
#End Region


#Region "ComboPlan"
    ''' <summary>
    ''' Builds four submenus from level-2 plans. Rows from getPlanDT(1) become green primary items
    ''' with Names "ps_&lt;id&gt;" (current section) and "pa_&lt;id&gt;" (whole text). Rows from
    ''' getPlanDT(2) become blue secondary items with Names "ss_&lt;id&gt;" and "sa_&lt;id&gt;".
    ''' Every item shares one click handler, which dispatches on that prefix.
    ''' </summary>
    Private Sub setPlanMenu()
        Dim v_caller As String = v_callerName & Me.Name & ".setPlanMenu"
        Dim v_dtp As DataTable = NORVEVIATanghihCommon.getPlanDT(1, v_caller & ".getPlanPrimDT")
        Dim w As Integer
        If True Then
            ' The loop runs once, with w = 2, so only level-2 rows pass the filter.
            For w = 2 To 2
                v_dtp.DefaultView.RowFilter = "planlevel=" & w.ToString.Trim
                For Each v_drv As DataRowView In v_dtp.DefaultView

                    Dim v_mnuAddPlanOtherItem As New ToolStripMenuItem(v_drv("caption").ToString.Trim)
                    v_mnuAddPlanOtherItem.BackColor = Color.FromArgb(200, 255, 150)
                    v_mnuAddPlanOtherItem.Name = "ps_" & v_drv("ID").ToString.Trim
                    v_mnuAddPlanOtherItem.Tag = v_drv("ID").ToString.Trim
                    AddHandler v_mnuAddPlanOtherItem.Click, AddressOf mnu_AddPlanOtherItem_Click
                    mnuSec_AddPrimPlanOther.DropDownItems.Add(v_mnuAddPlanOtherItem)

                    v_mnuAddPlanOtherItem = New ToolStripMenuItem(v_drv("caption").ToString.Trim)
                    v_mnuAddPlanOtherItem.BackColor = Color.FromArgb(200, 255, 150)
                    v_mnuAddPlanOtherItem.Name = "pa_" & v_drv("ID").ToString.Trim
                    v_mnuAddPlanOtherItem.Tag = v_drv("ID").ToString.Trim
                    AddHandler v_mnuAddPlanOtherItem.Click, AddressOf mnu_AddPlanOtherItem_Click
                    mnuSec_AddPrimPlanAllOther.DropDownItems.Add(v_mnuAddPlanOtherItem)

                Next
            Next
        End If

        v_dtp = NORVEVIATanghihCommon.getPlanDT(2, v_caller & ".getPlanSecDT")
        v_dtp.DefaultView.RowFilter = "planlevel=2"
        For Each v_drv As DataRowView In v_dtp.DefaultView
            Dim v_mnuAddPlanOtherItem As New ToolStripMenuItem(v_drv("caption").ToString.Trim)
            v_mnuAddPlanOtherItem.BackColor = Color.FromArgb(150, 155, 220)
            v_mnuAddPlanOtherItem.Name = "ss_" & v_drv("ID").ToString.Trim
            v_mnuAddPlanOtherItem.Tag = v_drv("ID").ToString.Trim
            AddHandler v_mnuAddPlanOtherItem.Click, AddressOf mnu_AddPlanOtherItem_Click
            mnuSec_AddSecPlanOther.DropDownItems.Add(v_mnuAddPlanOtherItem)

            v_mnuAddPlanOtherItem = New ToolStripMenuItem(v_drv("caption").ToString.Trim)
            v_mnuAddPlanOtherItem.BackColor = Color.FromArgb(150, 155, 220)
            v_mnuAddPlanOtherItem.Name = "sa_" & v_drv("ID").ToString.Trim
            v_mnuAddPlanOtherItem.Tag = v_drv("ID").ToString.Trim
            AddHandler v_mnuAddPlanOtherItem.Click, AddressOf mnu_AddPlanOtherItem_Click
            mnuSec_AddSecPlanAllOther.DropDownItems.Add(v_mnuAddPlanOtherItem)

        Next
    End Sub


    ''' <summary>
    ''' Dispatches on the prefix compared through mmLeft. The ps/ss items add a plan to the
    ''' right-clicked section and redraw it. The pa/sa items apply to the whole approved text
    ''' through insertPlanAllSection, without refreshing the tree. Items with any other prefix only
    ''' toggle the cursor.
    ''' </summary>
    Private Sub mnu_AddPlanOtherItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        If mmLeft(sender.name.ToString.Trim, 2).Equals("ps") OrElse
            mmLeft(sender.name.ToString.Trim, 2).Equals("ss") Then


            Dim v_iscopyAll As Boolean = False
            ' The prompt shows the clicked plan caption and the code part of the current combo
            ' plan. Yes sets v_iscopyAll, which is passed on to insertPlan.
            If MsgBox(sender.text & vbCrLf &
                       "را بعنوان کد اصلي تعيين کرده ايد،" & vbCrLf &
                       "آيا " & vbCrLf &
                            """" & getPlanCurrCap() & """" & vbCrLf &
                       "نيز بعنوان کد فرعي حکم انتخاب شده ثبت شود؟؟",
                       MsgBoxStyle.Question + MsgBoxStyle.YesNo,
                       "انتخاب توامان کد اصلي و فرعي") = MsgBoxResult.Yes Then
                v_iscopyAll = True
            End If

            ' The first character picks primary or secondary. For example, an item named "ss_15"
            ' calls insertPlan(False, "15", its caption, v_iscopyAll).
            insertPlan(IIf(mmLeft(sender.name.ToString.Trim, 1).Equals("p"), True, False), sender.tag, sender.text, v_iscopyAll)
            NORVEVIATanghihCommon.refreshLawNodePlan(v_nodeRClickedLates, chkIsDeletedShow.Checked)
            ' Clearing the cache defeats the same-section check in afterSelectLawNode, so the
            ' refreshed node's plans are drawn again even though the section id is unchanged.
            tv1.Tag = ""
            afterSelectLawNode(v_nodeRClickedLates)

        ElseIf mmLeft(sender.name.ToString.Trim, 2).Equals("pa") OrElse
            mmLeft(sender.name.ToString.Trim, 2).Equals("sa") Then

            Dim v_iscopyAll As Boolean = False
            If MsgBox("آيا " & vbCrLf &
                      """" & getPlanCurrCap() & """" & vbCrLf &
                      "بعنوان کد فرعي کل متن مصوبه ثبت شود و يا در مورد کد فرعي قبلا ثبت انجام شده است؟؟",
                       MsgBoxStyle.Question + MsgBoxStyle.YesNo,
                       "انتخاب کد فرعي") = MsgBoxResult.Yes Then
                v_iscopyAll = True
            End If

            insertPlanAllSection(IIf(mmLeft(sender.name.ToString.Trim, 1).Equals("p"), True, False), sender.tag, sender.text, v_iscopyAll)

        End If


        Me.Cursor = Cursors.Default
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Same ps/ss path as mnu_AddPlanOtherItem_Click, but without the prompt: v_iscopyAll is always
    ''' False. The right-button test does nothing, and pa/sa names are ignored.
    ''' </summary>
    Private Sub mnu_AddPlanTasariKol2JozOtherItem_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = System.Windows.Forms.MouseButtons.Right Then

        End If
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        If mmLeft(sender.name.ToString.Trim, 2).Equals("ps") OrElse
            mmLeft(sender.name.ToString.Trim, 2).Equals("ss") Then

            insertPlan(IIf(mmLeft(sender.name.ToString.Trim, 1).Equals("p"), True, False), sender.tag, sender.text, False)
            NORVEVIATanghihCommon.refreshLawNodePlan(v_nodeRClickedLates, chkIsDeletedShow.Checked)
            tv1.Tag = ""
            afterSelectLawNode(v_nodeRClickedLates)

        End If

        Me.Cursor = Cursors.Default
        Application.DoEvents()

    End Sub


#End Region


#Region "ComboUser"
    ''' <summary>
    ''' Returns "0" unless the combo is bound, has a selected item and a non-negative index, and
    ''' that item's id is not blank.
    ''' </summary>
    Private Function getUserId() As String
        If Not cmbUser.DataSource Is Nothing AndAlso Not cmbUser.SelectedItem Is Nothing AndAlso cmbUser.SelectedIndex > -1 Then
            If Not sd(cmbUser.SelectedItem("id")).ToString.Trim.Equals("") Then Return sd(cmbUser.SelectedItem("id")).ToString.Trim
        End If
        Return "0"
    End Function
    ''' <summary>
    ''' Same guards as getUserId, but falls back to an empty string instead of "0".
    ''' </summary>
    Private Function getUserName() As String
        If Not cmbUser.DataSource Is Nothing AndAlso Not cmbUser.SelectedItem Is Nothing AndAlso cmbUser.SelectedIndex > -1 Then
            If Not sd(cmbUser.SelectedItem("usrname")).ToString.Trim.Equals("") Then Return sd(cmbUser.SelectedItem("usrname")).ToString.Trim
        End If
        Return ""
    End Function
#End Region

#Region "ComboLawPlan ,tree lawtopic"
    ''' <summary>
    ''' Fills cmbPlan, the plan menus, cmbUser and cmbLetter in that order, each bound to its own
    ''' data source. Each matching ignore flag is True only while its combo is being filled. A
    ''' failure anywhere stops the remaining fills and shows the message. The cursor and the plan
    ''' flag are then reset regardless.
    ''' </summary>
    Private Sub setComboPlan()
        Dim v_caller As String = v_callerName & Me.Name & ".setComboPlan"
        v_ignorePlanChanged = True
        WaitCursor(Me)
        Try

            ' The bound tables are copies, so filtering or editing the combos' data cannot affect
            ' the tables returned by the shared helpers.
            Dim v_dt As DataTable = NORVEVIATanghihCommon.getDTPlanTreeList(v_caller).Copy
            setCombo(cmbPlan, v_dt, "caption", "id")

            setPlanMenu()

            v_ignoreUserChanged = True
            setCombo(cmbUser, g_UserCurr.dtUserListAccessed.Copy, "usrcap", "id")
            v_ignoreUserChanged = False

            ' A user with no plans gets no WHERE clause, so every letter is listed. Letters are limited
            ' to the user's plans through the alias "l.".
            Dim v_whereCauseLetter As String = IIf(NORVEVIAUserCurr.getPlanWC().Equals(""), "", "l.f_lwplanid in " & NORVEVIAUserCurr.getPlanWC())
            ' The WHERE keyword is prefixed only when a clause exists, so an empty clause leaves
            ' the query unfiltered.
            If Not v_whereCauseLetter.Trim.Equals("") Then
                v_whereCauseLetter = " WHERE " & v_whereCauseLetter
            End If

            ' The display column concatenates id, number, caption, the plan caption and date.
            ' isnull turns missing parts into "" so one NULL column does not make the whole text
            ' NULL. Rows are ordered by id descending.
            Dim v_dtLetter As DataTable = getDT("select ltrim(rtrim(l.id))+' - ' + isnull(l.no1,'')+'-'+isnull(l.caption,'')+' کد ' + p.caption +' ' +isnull(l.date1,'') c , l.id" &
                                                " from lwplanletter l  inner join lwplan p on p.id=l.f_lwplanid  " &
                                                v_whereCauseLetter &
                                                " order by l.id desc", v_caller & ".letter")
            v_ignoreLetterChanged = True
            setCombo(cmbLetter, v_dtLetter, "c", "id")
            v_ignoreLetterChanged = False
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "خطا در پر کردن کومبو کدهاي موضوعي(پلان)")
        End Try
        DefCursor(Me)
        v_ignorePlanChanged = False
        ' Resetting to -1 first guarantees an index change when item 0 is selected, even if it was
        ' already selected. That selection happens after v_ignorePlanChanged is cleared.
        cmbPlan.SelectedIndex = -1
        If cmbPlan.Items.Count > 0 Then cmbPlan.SelectedIndex = 0


    End Sub

    ''' <summary>
    ''' Recursively adds PlanNodes to tvPlan (a_parentNodePlan is Nothing) or under a parent.
    ''' a_dtPlanSec lists the sections linked to each plan id. Plans with no linked section are red;
    ''' otherwise plantype is 1. Unless a_isShowAllPlan is set, a plan is skipped when neither it
    ''' nor any descendant has a linked section.
    ''' </summary>
    Private Sub getPlanTree(ByVal a_dt As DataTable, ByRef a_parentNodePlan As PlanNode, ByVal a_dtPlanSec As DataTable, ByVal a_isShowAllPlan As Boolean)
        Dim v_caller As String = v_callerName & Me.Name & ".getPlanTree2"
        Application.DoEvents()

        Dim v_dt As DataTable = a_dt
        ' Only the top-level call passes Nothing: it loads every plan in the user's domain,
        ' ordered by level and ordno.
        If a_dt Is Nothing Then
            Dim v_toCause As String = ""
            Dim v_whereCauseFilter = ""
            If v_whereCauseFilter.Trim.Equals("") Then
                v_toCause = getPlanDomainWCForce(True, "")
                If Not v_toCause.Trim.Equals("") Then
                    v_toCause = " where (" & v_toCause & ") "
                End If
            Else
                v_toCause = v_whereCauseFilter
            End If
            v_dt = getDT("select id,caption,planlevel,f_parentid,hierarchy,ordno,keynahadIds from lwPlan " & v_toCause & " order by planlevel,ordno", v_caller)
        End If
        ' An unfiltered copy is kept so children can be looked up by f_parentid, independently of
        ' the view being iterated.
        Dim v_dtRaw As DataTable = v_dt.Copy
        If a_dt Is Nothing Then
            ' Roots are the rows of the lowest planlevel present from 1 to 20. For example, if no
            ' level-1 rows exist, the level-2 rows become the roots.
            For v_planLevel As Integer = 1 To 20
                v_dt.DefaultView.RowFilter = "planlevel=" & v_planLevel.ToString.Trim
                If v_dt.DefaultView.Count > 0 Then Exit For
            Next
        End If
        For Each v_rcd As DataRowView In v_dt.DefaultView
            ' This filtered view is reused by the loop that builds the section list. The recursive
            ' call below re-filters the same shared table, so that list must be built before
            ' recursing.
            a_dtPlanSec.DefaultView.RowFilter = "id=" & v_rcd("id").ToString.Trim
            If Not a_isShowAllPlan AndAlso a_dtPlanSec.DefaultView.Count = 0 Then
                Dim v_isAllRecordNotInSec As Boolean = True
                Dim v_dtParent As DataTable = v_dt.Copy
                ' Descendants are rows whose hierarchy begins with ",<id>,". One descendant with a
                ' linked section is enough to keep this plan.
                v_dtParent.DefaultView.RowFilter = "hierarchy like '," & v_rcd("id").ToString.Trim & ",%'"
                If v_dtParent.DefaultView.Count > 0 Then
                    Dim v_dTemp As DataTable = a_dtPlanSec.Copy
                    For Each v_rcdParent As DataRowView In v_dtParent.DefaultView
                        v_dTemp.DefaultView.RowFilter = "id=" & v_rcdParent("id").ToString.Trim
                        If v_dTemp.DefaultView.Count > 0 Then v_isAllRecordNotInSec = False
                    Next
                End If
                If v_isAllRecordNotInSec Then
                    Continue For
                End If
            End If


            ' The section ids are collected as a comma-wrapped list, for example ",3,7,". That
            ' form allows exact ",id," matching.
            Dim v_strHierarchy As New StringBuilder(",")
            Dim v_hasLawSec As Boolean = False
            For Each v_rcdSec As DataRowView In a_dtPlanSec.DefaultView
                v_strHierarchy.Append(v_rcdSec("f_lwlawsecid").ToString.Trim & ",")
                v_hasLawSec = True
            Next

            Dim v_nod As New PlanNode(v_rcd("id"), v_rcd("caption"), v_rcd("f_parentid"), "", "", v_rcd("planlevel"), v_strHierarchy.ToString, -1, "", sd(v_rcd("keynahadIds")))
            If v_hasLawSec Then
                v_nod.plantype = 1
            Else
                v_nod.ForeColor = Color.Red
            End If

            ' The recursive call receives v_dtRaw with its view already filtered to this plan's
            ' children. Because a_dt is then not Nothing, the level filter is skipped and the call
            ' iterates exactly those children.
            v_dtRaw.DefaultView.RowFilter = "f_parentid=" & v_rcd("id").ToString.Trim
            If v_dtRaw.DefaultView.Count > 0 Then
                getPlanTree(v_dtRaw, v_nod, a_dtPlanSec, a_isShowAllPlan)
            End If
            If a_parentNodePlan Is Nothing Then
                tvPlan.Nodes.Add(v_nod)
            Else
                a_parentNodePlan.Nodes.Add(v_nod)
            End If
        Next
    End Sub


#End Region



#Region "btnPlanPrimarySecondary"
    ''' <summary>
    ''' Records the new selection and restores the colour of any previously highlighted node.
    ''' Section-level node types are rendered through afterSelectLawNode. A "law" node reloads the
    ''' full text unless tv1.Tag already holds this record's plain id. The other listed types do
    ''' nothing.
    ''' </summary>
    Private Sub tv1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tv1.AfterSelect
        If e.Node Is Nothing Then Exit Sub
        v_nodeSelectedLates = e.Node
        If Not v_nodeSelectedDeAct Is Nothing AndAlso (v_nodeSelectedDeAct Is e.Node) = False Then
            v_nodeSelectedDeAct.BackColor = v_nodeSelectedDeActBackColor
        End If

        If CType(e.Node, LawNode).nodeType.Equals("law") Then
            If txtApproved.Tag Is Nothing Then
                MsgBox("!!!!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "txtApproved.Tag nothing!!")
                Exit Sub
            End If
            ' Law displays are keyed by the bare id, while section displays use an "S" prefix, so
            ' the two caches never match each other.
            If sd(txtApproved.Tag("id")).ToString.Trim.Equals(sd(tv1.Tag).ToString.Trim) Then
                Exit Sub
            End If
            fetchLawText(txtApproved.Tag("id"))
        ElseIf CType(e.Node, LawNode).nodeType.Equals("lawplan1") Then
            Exit Sub
        ElseIf CType(e.Node, LawNode).nodeType.Equals("lawplan2") Then
            Exit Sub
        ElseIf CType(e.Node, LawNode).nodeType.Equals("lawplan3") Then
            Exit Sub
        ElseIf CType(e.Node, LawNode).nodeType.Equals("lawtopic") Then
            Exit Sub
        ElseIf CType(e.Node, LawNode).nodeType.Equals("lawnote") Then
            Exit Sub
        ElseIf (CType(e.Node, LawNode).nodeType.Equals("fullpath") OrElse
           CType(e.Node, LawNode).nodeType.Equals("sectiontext")) OrElse
           CType(e.Node, LawNode).nodeType.Equals("topicnahad") OrElse
           CType(e.Node, LawNode).nodeType.Equals("note") OrElse
           CType(e.Node, LawNode).nodeType.Equals("plan1") OrElse
           CType(e.Node, LawNode).nodeType.Equals("plan2") OrElse
           CType(e.Node, LawNode).nodeType.Equals("plan3") Then
            afterSelectLawNode(e.Node)
        ElseIf CType(e.Node, LawNode).nodeType.Equals("topicnahad") Then
            Exit Sub
        ElseIf CType(e.Node, LawNode).nodeType.Equals("note") Then
            Exit Sub
        ElseIf CType(e.Node, LawNode).nodeType.Equals("plan1") Then
            Exit Sub
        ElseIf CType(e.Node, LawNode).nodeType.Equals("plan2") Then
            Exit Sub
        ElseIf CType(e.Node, LawNode).nodeType.Equals("plan3") Then
            Exit Sub
        End If

    End Sub


    ''' <summary>
    ''' Skips work when the same section is already shown. Otherwise it gathers the topic, plan
    ''' captions and note from the section's child nodes and renders them above the normalised
    ''' section text. Highlighting is applied, and the result is displayed in wb1.
    ''' </summary>
    Public Sub afterSelectLawNode(ByVal a_nod As TreeNode)
        If tv1.Tag.ToString.Trim.Equals("S" & CType(a_nod, LawNode).lwSectionID.ToString.Trim) Then Exit Sub
        tv1.Tag = "S" & CType(a_nod, LawNode).lwSectionID.ToString.Trim
        Dim v_strText As StringBuilder
        v_strText = New StringBuilder("")
        Dim v_tit As String = ""
        Dim v_topic As String = ""
        Dim v_note As String = ""
        Dim v_par As LawNode
        ' A "fullpath" node is the section itself. Any other node is a child, so its parent
        ' supplies the section text and the sibling plan, topic and note nodes.
        If CType(a_nod, LawNode).nodeType.Equals("fullpath") Then
            v_par = a_nod
        Else
            v_par = a_nod.Parent
        End If


        For Each v_rcdChild As LawNode In v_par.Nodes
            If v_rcdChild.nodeType.Equals("sectiontext") Then
            ElseIf v_rcdChild.nodeType.Equals("plan1") OrElse
                v_rcdChild.nodeType.Equals("plan2") OrElse
                v_rcdChild.nodeType.Equals("plan3") Then
                ' Plan captions accumulate one per line, for example plan1 "A" and plan2 "B" give
                ' "A<br/>B<br/>". For topic and note, the last matching child overwrites any
                ' earlier one.
                v_tit = v_tit & v_rcdChild.caption & "<br/>"
            ElseIf v_rcdChild.nodeType.Equals("topicnahad") Then
                v_topic = v_rcdChild.caption
            ElseIf v_rcdChild.nodeType.Equals("note") Then
                v_note = v_rcdChild.caption
            End If
        Next
        v_tit = "<p dir=""rtl"" style=""color:BLUE""> " & v_tit & "</p>"
        v_topic = "<p dir=""rtl"" style=""color:BLUE""> " & v_topic & "</p>"
        v_note = "<p dir=""rtl"" style=""color:GREEN""> " & v_note & "</p>"

        v_strText.Append(v_topic)
        v_strText.Append(v_tit)
        v_strText.Append(v_note)
        v_strText.Append(getPersianHalfSpace(getPersianAlphabetic(v_par.sectionText)))


        DisplayHtml(applyHighlightAll(v_strText.ToString), wb1, True)
    End Sub

#End Region
#Region "AddNoteOnLawSection"
    ''' <summary>
    ''' Requires a selected node that has a parent, so top-level law nodes are rejected. Opens
    ''' frmNote modally with the section text, or a placeholder when the text is blank. The law id,
    ''' section id and note type are passed to the note form.
    ''' </summary>
    Private Sub AddNote2LawSec(Optional ByVal a_noteTypeId As Integer = 0)
        Dim v_node As LawNode = tv1.SelectedNode
        If v_node Is Nothing Then

            MsgBox("هيچ بندي براي ثبت يادداشت بدرستي مشخص نشده است", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "انتخاب صحيح ماده،تبصره،بند و ...")
            Exit Sub
        End If


        If v_node.Parent Is Nothing Then
            MsgBox("لطفا بند يا حکمي از متن را از درختواره بدرستی انتخاب نمائيد")
            Exit Sub
        End If

        If v_node.Parent Is Nothing Then
            MsgBox("لطفا بند يا حکمي از متن را از درختواره بدرستی انتخاب نمائيد")
            Exit Sub
        End If
        Dim v_frm As New frmNote
        v_frm.Text = "يادداشت " & txtApproved.Text
        v_frm.wb1.DocumentText = "<p dir=""rtl"">" & v_node.sectionText & "</p>"
        If String.IsNullOrWhiteSpace(v_node.sectionText) Then
            v_frm.wb1.DocumentText = "<p dir=""rtl"">" & "خـــــــالـــــــي" & "</p>"
        End If
        v_frm.v_lawId = v_node.lawId.ToString.Trim
        v_frm.v_secId = v_node.lwSectionID
        v_frm.v_noteTypeId = a_noteTypeId
        v_frm.ShowDialog()
        tv1.Focus()

    End Sub
    ''' <summary>
    ''' Both buttons share this handler. The browser's current selection is copied to the clipboard,
    ''' read as preText, and the clipboard is then cleared. Clipboard errors are swallowed, leaving
    ''' preText empty. v_stat is 1 for the primary button and 2 for the secondary one. After the
    ''' plan dialog closes, the node is updated for the plan currently chosen in the combo.
    ''' </summary>
    Private Sub btnPlanPrimarySecondary_Click(sender As System.Object, e As System.EventArgs) Handles btnPlanPrimary.Click, btnPlanSecondary.Click


        Dim v_node As LawNode = tv1.SelectedNode
        If v_node Is Nothing Then
            MsgBox("هيچ بندي براي اختصاص ساختار موضوعي بدرستي مشخص نشده است", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "انتخاب صحيح ماده،تبصره،بند و ...")
            Exit Sub
        End If

        Dim preText As String = ""

        wb1.Document.ExecCommand("Copy", True, 0)
        Try
            preText = Clipboard.GetText()
        Catch ex As Exception
        End Try
        Try
            Clipboard.Clear()
        Catch ex As Exception
        End Try

        Dim v_stat As Integer = 0
        If sender Is btnPlanPrimary Then
            v_stat = 1
        ElseIf sender Is btnPlanSecondary Then
            v_stat = 2
        End If

        Dim v_secCap As String = v_node.sectionText
        If v_node.nodeType.Equals("") Then

        End If


        showPlan(v_node.lwSectionID, preText, v_secCap, v_stat, v_node.lawId)
        NORVEVIATanghihCommon.changeNode2HasPlanNode(v_node, getPlanCurrID(), chkIsDeletedShow.Checked)
    End Sub
#End Region

    ''' <summary>
    ''' Creates a new frmPlan in the shared v_frmPlanSelect field and passes it the section and law
    ''' ids, plan state and current combo plan id. The selected text goes into both the text box and
    ''' v_lawSecText, while the full section text is shown as right-to-left HTML. The dialog is
    ''' shown modally, and the tree takes focus back afterwards.
    ''' </summary>
    Private Sub showPlan(ByVal a_secId As Decimal, ByVal a_selectedText As String, ByVal a_secText As String,
                         ByVal a_planState As Integer, ByVal a_lawId As Decimal)
        v_frmPlanSelect = New frmPlan
        v_frmPlanSelect.v_lawId = a_lawId
        v_frmPlanSelect.v_lawSecId = a_secId.ToString.Trim
        v_frmPlanSelect.txtSelectedText.Text = a_selectedText
        v_frmPlanSelect.v_lawSecText = a_selectedText
        v_frmPlanSelect.v_elm = Nothing
        v_frmPlanSelect.v_planState = a_planState
        v_frmPlanSelect.v_activePlanId = getPlanCurrID()
        Dim v_html As String = "<p dir=""rtl"">" & a_secText & "</p>"
        DisplayHtml(v_html, v_frmPlanSelect.wbSecText, True)
        v_frmPlanSelect.ShowDialog()
        tv1.Focus()
    End Sub
End Class
