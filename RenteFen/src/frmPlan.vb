''' <summary>
''' Shows a tree of plan codes so the user can tick which codes apply to a law section, or to a text
''' fragment within it, and saves the result in lwlawplan. On load, loadLawPlanDT reads the existing
''' assignments into v_dtLawPlan and the comma-bounded list v_planIds. getPlanTree then builds the
''' PlanNode tree and pre-checks codes already assigned. Ticking and unticking keep v_planIds in
''' step, and an untick is refused when hasAccess2RemovePlan denies it. Save inserts newly checked
''' codes, passes codes that left v_planIds to removePlan for soft deletion, reloads, updates the
''' host HTML and raises Action. In plan state 3 nothing is saved: the checked ids are gathered into
''' vp_SeletedNodes and the form closes. Callers set the public fields before showing the form,
''' because Load reads them.
''' </summary>
Public Class frmPlan
    ''' <summary>
    ''' Used inside "in (…)" when no fragment is given, so it can carry several ids. Saving requires
    ''' it to parse to a positive number.
    ''' </summary>
    Public v_lawSecId As String = ""
    Public v_lawId As String = ""
    ''' <summary>
    ''' When not blank, only assignment rows whose sectext contains this fragment are loaded. After
    ''' a save, the fragment is wrapped in a link inside v_elm.
    ''' </summary>
    Public v_lawSecText As String = ""
    ''' <summary>
    ''' Existing assignments. Its DefaultView is sorted on f_lwplanid so Find and FindRows can look
    ''' up a code id.
    ''' </summary>
    Private v_dtLawPlan As DataTable
    ''' <summary>
    ''' Lazily built copy used for access checks. Save resets it to Nothing so the next check copies
    ''' the reloaded rows.
    ''' </summary>
    Private v_dtLawPlanC As DataTable = Nothing
    ''' <summary>
    ''' Currently checked code ids bounded by commas, e.g. ",5,9,". The outer commas let
    ''' Contains(",5,") match whole ids only, so 5 does not match 15.
    ''' </summary>
    Private v_planIds As String = ""
    ''' <summary>
    ''' Host document element of the section. After a save, its second following sibling is replaced
    ''' with freshly built plan HTML.
    ''' </summary>
    Public v_elm As HtmlElement = Nothing
    Public v_ignoreElementEditing As Boolean = False
    Public v_planState As Int32 = 0 '1:primary 3:selection 'other:secondary
    ''' <summary>
    ''' Code to select among the root's direct children when the tree has exactly one root.
    ''' </summary>
    Public v_activePlanId As Decimal = 0
    Public v_callerName As String = ""
    ''' <summary>
    ''' Set while code re-checks a node, so the AfterCheck it triggers is ignored.
    ''' </summary>
    Private v_ignorePlnChecked As Boolean = False
    ''' <summary>
    ''' Raised at the end of every non-selection save with the request "refreshplan".
    ''' </summary>
    Public Event Action(ByRef a_sender As Object, ByVal a_request As String)
#Region "Load"
    ''' <summary>
    ''' Caption of the main button. When it equals the selection caption set at load for state 3,
    ''' save and closing behave as in selection mode even if v_planState differs.
    ''' </summary>
    Public Property vp_btnSaveText As String
        Get
            Return btnSavePrimPlan.Text
        End Get
        Set(ByVal value As String)
            btnSavePrimPlan.Text = value
        End Set
    End Property
    Private Sub loadLawPlanDT()
        Dim v_methName As String = v_callerName & Me.Name & ".loadLawPlanDT"
        ' Reset to a lone comma so the Contains(",id,") tests work even when no rows are loaded.
        v_planIds = ","
        If v_lawSecText.Trim.Equals("") Then


            ' With neither a law nor a section, only a message is shown and v_dtLawPlan keeps its
            ' previous value.
            If v_lawId.Trim.Equals("") AndAlso _
                v_lawSecId.Trim.Equals("") Then

                MsgBox("v_lawId and v_lawSecId is empty !!!!", _
                       MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, _
                       "v_lawId and v_lawSecId empty?!!")
            Else
                ' Selection mode loads no assignments, but the 1=0 query still gives a table with
                ' the right columns for later lookups.
                If v_planState = 3 Then
                    v_dtLawPlan = getDT("select * from lwlawplan where 1=0", v_methName & ".PlnState" & v_planState.ToString.Trim & ".Plans4Selection")
                ElseIf v_lawSecId.Trim.Equals("") Then
                    v_dtLawPlan = getDT("select * from lwlawplan where recstate<>-1 and planstate=" & v_planState.ToString.Trim & _
                                    " AND sectext ='' and f_lwlawsecid in (select top 1 id from lwsectionf where stateno<=1 and textorder>=1 and f_lwlawid=" & _
                                    v_lawId.Trim & " order by textorder)", v_methName & ".PlnState" & v_planState.ToString.Trim & ".lwID" & v_lawId.Trim)
                Else
                    v_dtLawPlan = getDT("select * from lwlawplan where recstate<>-1 and planstate=" & v_planState.ToString.Trim & " AND sectext ='' and f_lwlawsecid in (" & v_lawSecId & ")", v_methName & ".PlnState" & v_planState.ToString.Trim & ".lwSecs")
                End If
            End If
        Else
            ' Fragment-level rows of one section whose sectext contains the fragment, with quotes
            ' doubled for the literal.
            v_dtLawPlan = getDT("select * from lwlawplan where recstate<>-1 and planstate=" & v_planState.ToString.Trim & " AND f_lwlawsecid=" & v_lawSecId & _
                                " and sectext like '%" & v_lawSecText.Trim.Replace("'", "''") & "%'", v_methName & ".PlnState" & v_planState.ToString.Trim & ".SecId" & v_lawSecId.Trim & ".Taghti")
        End If
        If Not v_dtLawPlan Is Nothing Then
            ' Duplicate code rows append the same id twice. For example, two rows for code 5 give
            ' ",5,5,"; the uncheck loop in tv1_AfterCheck removes them all.
            For Each dr As DataRow In v_dtLawPlan.Rows
                v_planIds = v_planIds & dr("f_lwplanid").ToString.Trim & ","
            Next
            ' Needed before getPlanTree, saveSelectedNods and hasChanged call Find with a code id.
            v_dtLawPlan.DefaultView.Sort = "f_lwplanid"
        End If
    End Sub
    Private Sub frmPlan_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Permission errors are shown in their own message but do not stop the tree from
            ' loading.
            WaitCursorMDI()
            WaitCursor(Me)
            Try
                g_UserCurr.setTrustyFormCTLs(Me, Me.Name)
                g_UserCurr.setTrustyFormMenues(Me, Me.Name)
            Catch ex As Exception
                MsgBox("خطا در دسترسي ها!!!" & ControlChars.NewLine & _
                       "جهت جلوگيري از مشکلات حتما به مدير سامانه اطلاع دهيد" & ControlChars.NewLine _
                       & ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "")
            End Try
            ' Must run before getPlanTree, which checks each node against v_dtLawPlan.
            loadLawPlanDT()
            getPlanTree(Nothing, Nothing)
            ' State 1 uses a green scheme, state 3 blue with yellow button text, and any other
            ' state a violet scheme.
            If v_planState = 1 Then
                BackColor = Color.FromArgb(200, 255, 150)
                btnSavePrimPlan.BackColor = Color.FromArgb(160, 210, 170)
                btnExit.BackColor = btnSavePrimPlan.BackColor
                tv1.BackColor = Color.FromArgb(192, 255, 192)
                txtSelectedText.BackColor = tv1.BackColor
                Me.Text = Me.Text & " - کدهاي اصلي"
                btnSavePrimPlan.Text = "ثبت کدهاي اصلي"
            ElseIf v_planState = 3 Then
                BackColor = Color.FromArgb(150, 150, 250)
                btnSavePrimPlan.BackColor = Color.FromArgb(130, 135, 255)
                btnExit.BackColor = btnSavePrimPlan.BackColor
                tv1.BackColor = Color.LightBlue

                btnSavePrimPlan.ForeColor = Color.Yellow
                btnExit.ForeColor = Color.Yellow

                ' Selection mode hides the section text panes and stretches tv1 down to just above
                ' the buttons.
                txtSelectedText.Visible = False
                wbSecText.Visible = False
                Label1.Visible = False
                tv1.Top = 10
                tv1.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
                tv1.Height = btnExit.Top - 12

                Me.Text = Me.Text & " - انتخاب کدهاي مورد نظر"
                btnSavePrimPlan.Text = "انتخاب"
            Else
                BackColor = Color.FromArgb(150, 155, 220)
                btnSavePrimPlan.BackColor = Color.FromArgb(140, 165, 200)
                btnExit.BackColor = btnSavePrimPlan.BackColor
                tv1.BackColor = Color.FromArgb(180, 180, 240)
                txtSelectedText.BackColor = tv1.BackColor
                Me.Text = Me.Text & " - کدهاي فرعي"
                btnSavePrimPlan.Text = "ثبت کدهاي فرعي"
            End If
            Application.DoEvents()
            Application.DoEvents()
            ' With a single root, it is expanded and the child whose id equals v_activePlanId is
            ' selected and focused. Only direct children are searched.
            If tv1.Nodes.Count = 1 Then
                tv1.Nodes(0).Expand()
                If v_activePlanId > 0 Then
                    For Each nl As PlanNode In tv1.Nodes(0).Nodes

                        If nl.id = v_activePlanId Then
                            tv1.SelectedNode = nl
                            tv1.Focus()
                            Exit For
                        End If
                    Next
                End If
            End If
            ' The cursors are restored on both the normal and error paths.
            DefCursor(Me)
            DefCursorMDI()
        Catch ex As Exception
            DefCursor(Me)
            DefCursorMDI()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "")
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Recursive builder. At the top level a_dt is Nothing, and the plan table is fetched for the
    ''' form's state, with selection mode using the codes of state 2. Deeper calls receive the
    ''' parent's child table already filtered to that parent's f_parentid.
    ''' </summary>
    Private Sub getPlanTree(ByVal a_dt As DataTable, ByRef a_nod As PlanNode)
        Dim v_methName As String = v_callerName & Me.Name & ".getPlanTree"

        Dim dt_Plans As DataTable = a_dt
        If a_dt Is Nothing Then
            dt_Plans = NORVEVIATanghihCommon.getPlanDT(CInt(IIf(v_planState = 3, 2, v_planState)), v_methName)
        End If
        ' The copy carries all rows but has its own view. Filtering it for children therefore
        ' leaves the view being iterated untouched.
        Dim dt_Plans4Childs As DataTable = dt_Plans.Copy

        Dim nd As PlanNode
        If a_dt Is Nothing Then
            ' Roots are rows of the lowest planlevel from 1 to 20 that has any rows. For example,
            ' if levels start at 2, the level-1 filter is empty and level 2 is kept. If none
            ' match, the filter stays at level 20 and the tree stays empty.
            Dim v_fndLvlPlan As Int32 = 1
            Do
                dt_Plans.DefaultView.RowFilter = "planlevel=" & v_fndLvlPlan.ToString.Trim
                If dt_Plans.DefaultView.Count > 0 Then
                    Exit Do
                End If
                v_fndLvlPlan += 1
            Loop Until v_fndLvlPlan > 20
        End If

        For Each rw As DataRowView In dt_Plans.DefaultView
            nd = New PlanNode
            nd.id = rw("id")
            nd.caption = rw("caption")
            nd.plantype = rw("plantype")
            nd.f_parentid = rw("f_parentid")
            nd.desc1 = sd(rw("desc1"))
            nd.hierarchy = sd(rw("hierarchy"))
            nd.planlevel = rw("planlevel")
            nd.lawsecId = sd(rw("lawsecId"))
            nd.topicnahadIds = sd(rw("topicnahadIds"))
            nd.Tag = ""
            nd.Checked = False
            ' In selection mode, a comma is prefixed to the "5,9," list from getSelectedNods so
            ' the first id also matches ",id,". Otherwise, a node is checked when v_dtLawPlan
            ' already holds its code.
            If v_planState = 3 Then
                If ("," & vp_SeletedNodes).Contains("," & rw("id").ToString.Trim & ",") Then
                    nd.Checked = True
                End If
            ElseIf v_dtLawPlan.DefaultView.Find(rw("id")) > -1 Then
                nd.Checked = True
            End If

            ' Children are built before the node is attached, so each subtree is complete when it
            ' is added.
            dt_Plans4Childs.DefaultView.RowFilter = "f_parentid=" & rw("id").ToString.Trim
            If dt_Plans4Childs.DefaultView.Count > 0 Then
                getPlanTree(dt_Plans4Childs, nd)
            End If

            If a_nod Is Nothing Then
                tv1.Nodes.Add(nd)
            Else
                a_nod.Nodes.Add(nd)
            End If
        Next

    End Sub

    Private Sub saveSelectedNods(ByVal a_node As PlanNode)
        ' Saving needs one positive section id. Otherwise an exception with the bad value stops
        ' the save before any insert.
        If v_lawSecId.Trim.Equals("") OrElse Val(v_lawSecId) <= 0 Then
            Throw New Exception("حکم مورد نظر براي کدگذاري درست انتخاب نشده است و لطفا مجددا اقدام فرمائيد" & _
                                ControlChars.NewLine & "حتما اين موضوع را با تيم پشتيباني سامانه در ميان بگذاريد" & _
                                ControlChars.NewLine & "اطلاعات اشتباه :" & v_lawSecId.Trim)
        End If
        Dim v_methName As String = v_callerName & Me.Name & ".saveSelectedNods"
        Dim nods As TreeNodeCollection
        If a_node Is Nothing Then
            nods = tv1.Nodes
        Else
            nods = a_node.Nodes
        End If
        For Each nl As PlanNode In nods
            If nl.Checked Then
                ' Only codes not already assigned are inserted. The Boolean argument is true when
                ' this is the primary state 1. Children are visited even when the parent is
                ' unchecked.
                If v_dtLawPlan.DefaultView.Find(nl.id) = -1 Then
                    NORVEVIATanghihCommon.insertPlan(nl.id, CDec(v_lawSecId), v_planState = 1, v_lawSecText, v_methName, False)
                End If
            End If
            If nl.Nodes.Count > 0 Then
                saveSelectedNods(nl)
            End If
        Next

    End Sub
#Region "getSelectedNods"
    ''' <summary>
    ''' Filled by getSelectedNods as "id," pieces, e.g. "5,9,". The caller clears it first.
    ''' </summary>
    Public vp_SeletedNodes As String = ""
    Private Sub getSelectedNods(ByVal a_node As PlanNode)
        Dim nods As TreeNodeCollection
        If a_node Is Nothing Then
            nods = tv1.Nodes
        Else
            nods = a_node.Nodes
        End If

        For Each nl As PlanNode In nods
            If nl.Checked Then
                vp_SeletedNodes = vp_SeletedNodes & nl.id.ToString.Trim & ","

            End If
            If nl.Nodes.Count > 0 Then
                getSelectedNods(nl)
            End If
        Next
    End Sub
#End Region

    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSavePrimPlan.Click
        Dim v_methName As String = v_callerName & Me.Name & IIf(vp_btnSaveText.Trim.Equals("انتخاب"), ".btnSelect", ".btnSave")

        ' Selection mode gathers the checked ids and closes without touching the database. Closing
        ' skips the unsaved-changes prompt for this mode.
        If v_planState = 3 OrElse vp_btnSaveText.Trim.Equals("انتخاب") Then
            vp_SeletedNodes = ""
            getSelectedNods(Nothing)
            Me.Close()
            Exit Sub
        End If
        Try
            ' Inserts run first. The loop below still sees the rows loaded before the save and
            ' removes those whose code is no longer in v_planIds. Only then is the data reloaded.
            saveSelectedNods(Nothing)
            For Each dr As DataRowView In v_dtLawPlan.DefaultView
                If Not v_planIds.Contains("," & dr("f_lwplanid").ToString.Trim & ",") Then
                    removePlan(dr("f_lwplanid").ToString.Trim, _
                               dr("id").ToString.Trim, _
                               dr("username").ToString.Trim, _
                               v_methName)
                End If
            Next
            loadLawPlanDT()
            ' Clearing the cache makes hasAccess2RemovePlan copy the reloaded rows next time.
            v_dtLawPlanC = Nothing
            ' Unless v_ignoreElementEditing is set, the element two siblings after v_elm is
            ' rebuilt from the section's current codes. The step is skipped if either sibling is
            ' missing.
            If Not v_elm Is Nothing AndAlso Not v_ignoreElementEditing Then
                Dim nextSibElm As HtmlElement = v_elm.NextSibling
                If Not nextSibElm Is Nothing Then
                    nextSibElm = nextSibElm.NextSibling
                    If Not nextSibElm Is Nothing Then
                        Dim v_NewCode_Added As Boolean = False
                        nextSibElm.OuterHtml = getLawSectionPlanHTML(CDec(v_lawSecId), v_NewCode_Added)
                    End If
                End If
            End If
            ' For a fragment save, every occurrence of the fragment in v_elm's HTML is wrapped in
            ' an anchor.
            If Not v_elm Is Nothing AndAlso Not v_lawSecText.Trim.Equals("") Then
                v_elm.OuterHtml = Replace(v_elm.OuterHtml, v_lawSecText, "<a href=""#"">" & v_lawSecText & "</a>")
            End If

            MsgBox("ثبت اطلاعات با موفقيت انجام شد", MsgBoxStyle.Information, "")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "بروز خطا در ثبت اطلاعات")
        End Try

        ' Runs after both the success and error paths, so callers refresh either way.
        Me.tv1.Focus()
        RaiseEvent Action(sender, "refreshplan")
    End Sub
    ''' <summary>
    ''' A row the current user created is soft-deleted at once by setting recstate -1 and recording
    ''' the deleter and time. Another user's row is considered only if the code id is in
    ''' g_UserCurr.dtPlanId. Role rules then decide whether to ask, and deletion happens only on
    ''' Yes.
    ''' </summary>
    Public Sub removePlan(ByVal a_planId As String, ByVal a_lwlawPlanId As String, ByVal a_usernamePlan As String, ByVal a_prefAct As String)
        Dim dtCARs As DataTable = Nothing
        If a_usernamePlan.ToLower.Trim.Equals(g_UserCurr.usrname.ToLower.Trim) Then

            SQLExecCMD("update lwlawplan set recstate=-1,username_deleter='" & _
                  g_UserCurr.usrname.Replace("'", "''") & "',regdatedel='" & _
                  g_UserCurr.getDateCurr & "' , regtimedel=CONVERT(time,SYSDATETIME())  where id=" & a_lwlawPlanId, _
                  a_prefAct & ".delMyPlanOfLaw.lwID" & v_lawId.Trim & ".plnID" & a_planId)
        Else
            dtCARs = g_UserCurr.dtPlanId.Copy
            dtCARs.DefaultView.Sort = "id"
            If dtCARs.DefaultView.Find(Val(a_planId)) > -1 Then
                dtCARs.Clear()
                dtCARs = Nothing
                Dim removeRole As Boolean = False

                ' Nazer-only: allowed by default. A NazerAdmin keeps it. An AdminAlter cannot
                ' remove a NazerAdmin's row. Any other nazer cannot remove rows of their own admin
                ' or alter admin.
                If g_UserCurr.isUserNazerOnly Then
                    removeRole = True
                    If g_UserCurr.isNazerAdminUser(g_UserCurr.usrname) Then
                    ElseIf g_UserCurr.isNazerAdminAlterUser(g_UserCurr.usrname) Then
                        If g_UserCurr.isNazerAdminUser(a_usernamePlan) Then
                            removeRole = False
                        End If
                    Else
                        If g_UserCurr.getNazerAdminUser(g_UserCurr.usrname).ToLower.Trim.Equals(a_usernamePlan.ToLower.Trim) _
                            OrElse g_UserCurr.getNazerAdminAlterUser(g_UserCurr.usrname).ToLower.Trim.Equals(a_usernamePlan.ToLower.Trim) Then
                            removeRole = False
                        End If
                    End If
                ElseIf g_UserCurr.isUserMojriOnly Then
                    removeRole = False
                    '  go to mojri
                    If Not g_UserCurr.isNazerUser(a_usernamePlan) AndAlso g_UserCurr.isMojri(a_usernamePlan) Then
                        Dim dtMojri As DataTable = getDT("select usrname u,1 a from NORVEVIAUser where id in (select F_NORVEVIAUserID_admin from NORVEVIAGroup where F_NORVEVIAGroupTypeID=1 and id in (select F_NORVEVIAGroupID from NORVEVIAGroup_lwplan where F_lwplanID =" & a_planId.Trim & ")) union all select usrname u,2 a from NORVEVIAUser where id in ( select F_NORVEVIAUserID_adminAlter from NORVEVIAGroup where F_NORVEVIAGroupTypeID=1 and id in (select F_NORVEVIAGroupID from NORVEVIAGroup_lwplan where F_lwplanID =" & a_planId.Trim & "))", _
                                                 a_prefAct & ".GetMojriGrpAdminsOfPlan.plnID" & a_planId)
                        ' Rows are walked in the order returned. Meeting the creator as an admin
                        ' row ends the walk with removal denied. Meeting the current user first
                        ' allows it.
                        For Each drg As DataRow In dtMojri.Rows
                            If drg("u").ToString.ToLower.Trim.Equals(a_usernamePlan.ToLower.Trim) AndAlso drg("a").ToString.Equals("1") Then
                                Exit For
                            End If
                            If drg("u").ToString.ToLower.Trim.Equals(g_UserCurr.usrname.ToLower.Trim) Then
                                removeRole = True
                                Exit For
                            End If
                        Next
                    End If
                ElseIf g_UserCurr.isUserMoshaverOnly Then
                    removeRole = False
                    '  go to moshaver
                    If Not g_UserCurr.isNazerUser(a_usernamePlan) AndAlso g_UserCurr.isMoshaver(a_usernamePlan) Then
                        Dim dtMoshaver As DataTable = getDT("select usrname u,1 a from NORVEVIAUser where id in (select F_NORVEVIAUserID_admin from NORVEVIAGroup where F_NORVEVIAGroupTypeID=5 and id in (select F_NORVEVIAGroupID from NORVEVIAGroup_lwplan where F_lwplanID =" & a_planId.Trim & ")) union all select usrname u,2 a from NORVEVIAUser where id in ( select F_NORVEVIAUserID_adminAlter from NORVEVIAGroup where F_NORVEVIAGroupTypeID=5 and id in (select F_NORVEVIAGroupID from NORVEVIAGroup_lwplan where F_lwplanID =" & a_planId.Trim & "))", _
                                                 a_prefAct & ".GetMoshaverGrpAdminsOfPlan.plnID" & a_planId)
                        For Each drg As DataRow In dtMoshaver.Rows
                            If drg("u").ToString.ToLower.Trim.Equals(a_usernamePlan.ToLower.Trim) AndAlso drg("a").ToString.Equals("1") Then
                                Exit For
                            End If
                            If drg("u").ToString.ToLower.Trim.Equals(g_UserCurr.usrname.ToLower.Trim) Then
                                removeRole = True
                                Exit For
                            End If
                        Next
                    End If

                End If
                If removeRole Then
                    Dim v_RsltMsg As MsgBoxResult = MsgBox("آيا کد مرتبط با کاربر" & ControlChars.NewLine & a_usernamePlan & ControlChars.NewLine & "نيز حذف شود؟؟", _
                                                           MsgBoxStyle.YesNo Or MsgBoxStyle.Question, _
                                                           "آيا از حذف مطمئن هستيد؟")
                    If v_RsltMsg = MsgBoxResult.Yes Then
                        SQLExecCMD("update lwlawplan set recstate=-1,username_deleter='" & _
                              g_UserCurr.usrname.Replace("'", "''") & "',regdatedel='" & _
                              g_UserCurr.getDateCurr & "' , regtimedel=CONVERT(time,SYSDATETIME())  where id=" & a_lwlawPlanId, _
                              a_prefAct & ".delYourPlanOfLaw.lwID" & v_lawId.Trim & ".plnID" & a_planId)
                    End If
                End If
            End If
            If Not dtCARs Is Nothing Then
                dtCARs.Clear()
                dtCARs = Nothing
            End If
        End If

    End Sub
    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Grants access when any loaded row of this code was added by the current user, or when the
    ''' code id is in g_UserCurr.dtPlanId. Any exception yields False.
    ''' </summary>
    Public Function hasAccess2RemovePlan(ByVal a_planId As String) As Boolean
        Try
            Dim dtCARs As DataTable = Nothing
            If v_dtLawPlanC Is Nothing Then
                v_dtLawPlanC = v_dtLawPlan.Copy
                v_dtLawPlanC.DefaultView.Sort = "f_lwplanid"
            End If
            ' Because of the sort on f_lwplanid, FindRows returns every row of the code, one per
            ' creator.
            Dim rws() As DataRowView = v_dtLawPlanC.DefaultView.FindRows(a_planId)
            For Each dr As DataRowView In rws
                If dr("username").ToString.Trim.Equals(g_UserCurr.usrname.Trim) Then
                    Return True
                End If
            Next

            dtCARs = g_UserCurr.dtPlanId.Copy

            dtCARs.DefaultView.Sort = "id"
            If dtCARs.DefaultView.Find(Val(a_planId)) > -1 Then
                Try
                    dtCARs.Clear()
                    dtCARs = Nothing
                Catch ex As Exception

                End Try
                Return True
            Else
                dtCARs.Clear()
                dtCARs = Nothing
            End If
        Catch ex As Exception

        End Try
        Return False
    End Function
    ''' <summary>
    ''' Grants access when the creator equals the current user, when the creator's name begins with
    ''' the user's name plus a dot (e.g. user "abc" and creator "abc.x"), or when the code id is in
    ''' dtPlanId.
    ''' </summary>
    Public Function hasAccess2RemovePlan(ByVal a_planId As String, _
                                         ByVal a_usrCreatorPln As String) As Boolean
        Dim dtCARs As DataTable = Nothing
        If a_usrCreatorPln.ToLower.Trim.Equals(g_UserCurr.usrname.ToLower.Trim) Then
            Return True
        ElseIf mmLeft(a_usrCreatorPln.ToLower.Trim, (g_UserCurr.usrname.Trim & ".").Length).Equals(g_UserCurr.usrname.ToLower.Trim & ".") Then
            Return True
        Else
            dtCARs = g_UserCurr.dtPlanId.Copy

            dtCARs.DefaultView.Sort = "id"
            If dtCARs.DefaultView.Find(Val(a_planId)) = -1 Then
                Return False
            End If


            dtCARs.Clear()
            dtCARs = Nothing
            Return True

        End If

    End Function

    Private Sub tv1_AfterCheck(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tv1.AfterCheck
        ' Ignored while the node is being reverted, and in selection mode, where v_planIds is not
        ' used.
        If v_ignorePlnChecked OrElse v_planState = 3 Then
            Exit Sub
        End If
        If Not e.Node.Checked Then
            If v_dtLawPlanC Is Nothing Then
                v_dtLawPlanC = v_dtLawPlan.Copy
                v_dtLawPlanC.DefaultView.Sort = "f_lwplanid"
            End If
            ' Without access, the node is re-checked with the guard flag set, so the nested
            ' AfterCheck neither recurses nor changes v_planIds.
            If Not hasAccess2RemovePlan(CType(e.Node, PlanNode).id.ToString.Trim) Then
                MsgBox("شما به اين کد دسترسي نداريد لذا نميتوانيد کد " & ControlChars.NewLine & """" & e.Node.Text & """" & ControlChars.NewLine & "  را که کاربر ديگري " & ControlChars.NewLine & " اضافه کرده است را حذف کنيد", MsgBoxStyle.Critical, "عدم دسترسي حذف کد ")
                v_ignorePlnChecked = True

                e.Node.Checked = True
                v_ignorePlnChecked = False
            Else
                ' Replace removes non-overlapping matches, so the loop repeats until the length
                ' stops changing, up to 100 passes. For example, ",5,5," becomes ",5," and then
                ' ",".
                Dim vl As Integer = v_planIds.Length
                For x As Integer = 1 To 100
                    v_planIds = Replace(v_planIds, "," & CType(e.Node, PlanNode).id.ToString.Trim & ",", ",")
                    If vl = v_planIds.Length Then
                        Exit For
                    End If
                    vl = v_planIds.Length
                Next
            End If
        Else
            'Checked=True
            If v_planIds.Trim.Equals("") Then
                v_planIds = ","
            End If
            ' Re-checking can append an id that is already present. This is harmless because
            ' lookups use Contains.
            v_planIds = v_planIds & CType(e.Node, PlanNode).id.ToString.Trim & ","
        End If

    End Sub

    Private Sub frmPlan_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Outside selection mode, unsaved changes prompt before closing. Answering No sets
        ' e.Cancel and keeps the form open.
        If Not (v_planState = 3 OrElse vp_btnSaveText.Trim.Equals("انتخاب")) AndAlso hasChanged() Then
            If MsgBox("تغييرات انجام شده ثبت نشده است. آيا ميخواهيد فرم بسته شود؟", _
               MsgBoxStyle.Question Or MsgBoxStyle.YesNo, _
               "از بستن فرم مطمئن هستيد؟") = MsgBoxResult.Yes Then
            Else
                e.Cancel = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' A change means either a checked node whose code has no loaded row, or a loaded row whose
    ''' code is no longer in v_planIds. On error it shows the message and reports no change.
    ''' </summary>
    Private Function hasChanged() As Boolean
        Try
            If hasChangedSelectedNods(Nothing) Then Return True

            For Each dr As DataRowView In v_dtLawPlan.DefaultView
                If Not v_planIds.Contains("," & dr("f_lwplanid").ToString.Trim & ",") Then
                    Return True
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "بروز خطا در تشخيص تغييرات")
        End Try
        Return False
    End Function
    ''' <summary>
    ''' Depth-first search that returns at the first checked node whose code is missing from
    ''' v_dtLawPlan.
    ''' </summary>
    Private Function hasChangedSelectedNods(ByVal a_node As PlanNode) As Boolean
        Dim nods As TreeNodeCollection
        If a_node Is Nothing Then
            nods = tv1.Nodes
        Else
            nods = a_node.Nodes
        End If
        For Each nl As PlanNode In nods
            If nl.Checked Then
                If v_dtLawPlan.DefaultView.Find(nl.id) = -1 Then
                    Return True
                End If
            End If
            If nl.Nodes.Count > 0 Then
                If hasChangedSelectedNods(nl) Then Return True
            End If
        Next
        Return False
    End Function

    Private Sub tv1_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tv1.AfterSelect

    End Sub

End Class
