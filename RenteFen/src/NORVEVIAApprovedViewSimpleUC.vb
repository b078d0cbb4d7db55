''' <summary>
''' A user control that shows the text of one approved law in the browser control wb1, with optional
''' keyword highlighting. fetchLawText is the entry point. It records the law in v_lawId, then has
''' getBodyContentHTML build an HTML page from the law's section rows. If a plan is given,
''' applyHighlightAll wraps that plan's keyword captions in the page before display. The radio
''' buttons choose which section table is read, and txtMatnHighlight.Tag keeps the last
''' unhighlighted page so F3 can re-highlight it. Because Application.DoEvents runs during loading,
''' v_lawId also serves as a token, so results for a superseded request are dropped.
''' </summary>
Public Class NORVEVIAApprovedViewSimpleUC
    ''' <summary>
    ''' Serial number shown in the same-list dialog; it stays -1 unless the host sets it.
    ''' </summary>
    Public v_lawSNO As Long = -1
    ''' <summary>
    ''' Caption captured from Me.Text when the control is constructed; later changes to Text do not
    ''' update it.
    ''' </summary>
    Public v_formCap As String = Me.Text
    Private Sub mnuSec_ShowFilter_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSec_ShowFilter.CheckedChanged
        ' Showing the filter means expanding Panel1, so the panel's collapsed state is always the
        ' inverse of the menu check.
        splContMain.Panel1Collapsed = Not mnuSec_ShowFilter.Checked
    End Sub

    Private Sub splContMain_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles splContMain.DoubleClick
        ' Double-clicking the splitter flips the same menu check, which in turn collapses or
        ' expands Panel1 through the CheckedChanged handler.
        mnuSec_ShowFilter.Checked = Not mnuSec_ShowFilter.Checked
    End Sub
    ''' <summary>
    ''' Cumulative zoom multiplier applied to the saved font size. Each increase multiplies it by
    ''' 1.5 and each decrease divides it by 1.5, so it always stays relative to the stored setting
    ''' rather than the current size.
    ''' </summary>
    Private v_zoomFactor As Single = 1.0
    ''' <summary>
    ''' Id of the law most recently requested. fetchLawText and getBodyContentHTML compare it
    ''' against their own argument after DoEvents to detect that a newer request has replaced them.
    ''' </summary>
    Private v_lawId As Decimal
    Public Property lawId() As Decimal
        Get
            Return v_lawId
        End Get
        Set(ByVal value As Decimal)
            v_lawId = value
        End Set
    End Property
    Private v_lawCap As String = ""
    Public Property lawCap() As String
        Get
            Return v_lawCap
        End Get
        Set(ByVal value As String)
            v_lawCap = value
        End Set
    End Property
    Private v_callerName As String = ""
    Public Property callerName() As String
        Get
            Return v_callerName
        End Get
        Set(ByVal value As String)
            v_callerName = value
        End Set
    End Property
    Private v_isShowFirstMatn As Boolean
    Public Property isShowFirstMatn() As Boolean
        Get
            ' The getter reads the radio button, not v_isShowFirstMatn, so the UI state is what
            ' getBodyContentHTML actually follows.
            Return rdoFirstContent.Checked
        End Get
        Set(ByVal value As Boolean)
            ' True selects the first-content radio; false selects the last-content radio. The
            ' at-date radio is cleared in both cases.
            If value Then
                rdoLastContent.Checked = False
                rdoContentAtDate.Checked = False
                rdoFirstContent.Checked = True
            Else
                rdoLastContent.Checked = True
                rdoContentAtDate.Checked = False
                rdoFirstContent.Checked = False
            End If
            v_isShowFirstMatn = value
        End Set
    End Property

    ''' <summary>
    ''' Same radio logic as isShowFirstMatn but without storing the backing field; btnViewMatn reads
    ''' it to pass the current choice to fetchLawText.
    ''' </summary>
    Public Property isFirstContent() As Boolean
        Get
            Return rdoFirstContent.Checked
        End Get
        Set(ByVal value As Boolean)
            If value Then
                rdoLastContent.Checked = False
                rdoContentAtDate.Checked = False
                rdoFirstContent.Checked = True
            Else
                rdoLastContent.Checked = True
                rdoContentAtDate.Checked = False
                rdoFirstContent.Checked = False
            End If
        End Set
    End Property

    Public Property isLastContent() As Boolean
        Get
            Return rdoLastContent.Checked
        End Get
        Set(ByVal value As Boolean)
            ' Sets only this radio; clearing the others relies on them being grouped as radio
            ' buttons.
            rdoLastContent.Checked = value
        End Set
    End Property

    ''' <summary>
    ''' Loads and displays a law's text. The browser is cleared first, so a law id of zero or less
    ''' leaves it empty. A positive a_planID adds keyword highlighting from that plan. Which section
    ''' table is read depends on the first-content radio button, not on a_isShowFirstMatn.
    ''' </summary>
    Public Sub fetchLawText(ByVal a_lawId As Decimal, _
                            ByVal a_lawCap As String, _
                            Optional ByVal a_planID As Decimal = -1, _
                            Optional ByVal a_planCap As String = "", _
                            Optional ByVal a_isShowFirstMatn As Boolean = True, _
                            Optional ByVal a_callerName As String = "")
        ' A blank caller name keeps the previous v_callerName, which prefixes the command names
        ' used for the queries.
        If Not a_callerName.Trim.Equals("") Then
            v_callerName = a_callerName
        End If
        v_isShowFirstMatn = a_isShowFirstMatn
        ' Setting v_lawId before loading makes this call the current request; a nested call
        ' started during DoEvents overwrites it.
        v_lawId = a_lawId
        v_lawCap = a_lawCap
        mdlDB.DisplayHtml("", wb1, True, Nothing)
        If a_lawId > 0 Then
            txtApproved.Text = a_lawCap
            txtApproved.Tag = a_lawId
            Dim dtKeyword As DataTable
            If a_planID > 0 Then
                ' The keyword table must have a caption column; each caption is wrapped in a green
                ' span by applyHighlightAll.
                dtKeyword = NORVEVIATanghihCommon.getKeywordDT(a_planID)
                Dim st As String = applyHighlightAll(getBodyContentHTML(a_lawId), dtKeyword)
                ' If another fetchLawText ran while the text was being built, v_lawId now holds
                ' the newer id, so this stale result is not displayed.
                If v_lawId <> a_lawId Then Exit Sub
                mdlDB.DisplayHtml(st, wb1, False, Nothing)
            Else
                Dim st As String = getBodyContentHTML(a_lawId)
                ' Same stale-request check as the plan branch, so only the latest requested law
                ' reaches wb1.
                If v_lawId <> a_lawId Then Exit Sub
                mdlDB.DisplayHtml(st, wb1, False, Nothing)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Captions are replaced only in text outside tags, and rows run in table order; a caption
    ''' contained in an earlier caption is wrapped again inside it. The typed highlight is applied last.
    ''' </summary>
    Private Function applyHighlightAll(ByVal a_st As String, ByVal a_dtKeyword As DataTable) As String
        applyHighlightAll = a_st
        For Each drRow As DataRow In a_dtKeyword.Rows
            applyHighlightAll = wrapOutsideTags(applyHighlightAll, drRow("caption").ToString.Trim, _
                                        "<span style=""background-color:green;;color:white"">" + drRow("caption").ToString.Trim + "</span>")
        Next
        applyHighlightAll = applayHighlightAllCustom(applyHighlightAll, Me.txtMatnHighlight.Text)
        Return applyHighlightAll
    End Function
    Private Function getBodyContentHTML(ByVal a_lawId As Decimal) As String
        ' Label passed to getDT with each query; it is extended with F or L and the law id, so
        ' first-content and last-content reads get distinct names.
        Dim cmdName = v_callerName + Me.Name + ".getLawMatn"
        mdlDB.DisplayHtml("", wb1, True)
        Dim dtSection As DataTable
        ' Checked first-content radio reads lwsectionf; otherwise lwsection is read. For example,
        ' in at-date mode neither radio is first, so lwsection is used.
        If isShowFirstMatn Then
            dtSection = mdlDB.getDT(" select SectionText, TextOrder, StateNo,F_CMBaseTableID_SectionStatus ,FULLPATH,id " _
                                    + " from lwsectionf " _
                                    + " where F_LWLAWID=" + a_lawId.ToString.Trim() _
                                    + " order by textorder ASC ", cmdName + ".F." + a_lawId.ToString.Trim())
        Else
            dtSection = mdlDB.getDT(" select SectionText, TextOrder, StateNo,F_CMBaseTableID_SectionStatus ,FULLPATH,id " _
                           + " from lwsection " _
                           + " where F_LWLAWID=" + a_lawId.ToString.Trim() _
                           + " order by textorder ASC", cmdName + ".L." + a_lawId.ToString.Trim())
        End If
        ' With no sections, a right-to-left page with a single placeholder paragraph is cached in
        ' the Tag and returned, so F3 still has something to highlight.
        If dtSection.Rows.Count = 0 Then
            Me.txtMatnHighlight.Tag = "<html><body id=""mmbody"" dir=""rtl""><p>(خالـــــــــي)</p></body></html>"
            Return Me.txtMatnHighlight.Tag
        End If
        Dim sb As New System.Text.StringBuilder("")
        ' Rows come sorted by TextOrder, so repeats are adjacent. The -2 start value lets the
        ' first row render, and later rows whose TextOrder equals the previous one are skipped.
        ' For example, orders 1, 1, 2 render only the first row with order 1 and the row with
        ' order 2.
        Dim previousTextOrder As Integer = -2
        Dim resLn As Integer = dtSection.DefaultView.Count
        ' The law's last status defaults to 0 when null; Rows(0) requires a lwlaw row for this id.
        Dim lawStatus As Integer = getDT("select isnull(F_CMBASETABLEID_LASTSTATUS,0) lwstatus from lwlaw where id=" + a_lawId.ToString.Trim() _
                                         , cmdName + ".getLawStatus." + a_lawId.ToString.Trim()).Rows(0)(0)
        Dim i As Integer = 0
        Dim sectionResult As String = ""
        For Each resDV As DataRowView In dtSection.DefaultView
            If previousTextOrder <> resDV("TextOrder") Then
                Dim newColorStr As String = ""
                Dim newColorStr2 As String = ""
                Dim bc As String = ""
                Dim lnStyle As String = ""
                Dim txtOfsect As String = ""
                ' Single and double quotes are removed from the section text before it is placed
                ' inside the HTML.
                Dim newTxt As String = Replace(Replace(resDV("SectionText").ToString, "'", ""), """", "")
                Dim sectColor As Color = Color.Black
                ' A section status below 1 beeps and contributes an empty string. Status 1 is
                ' drawn red when the law status is 5, 7 or 9. Any other status is colored through
                ' getLawStatusColor. Each paragraph gets id secId plus the row id, with the full
                ' path on a line above the text.
                If resDV("F_CMBaseTableID_SectionStatus") < 1 Then
                    Beep()
                    sectionResult = ""
                ElseIf resDV("F_CMBaseTableID_SectionStatus") <> 1 Then
                    sectColor = getLawStatusColor_Color(resDV("F_CMBaseTableID_SectionStatus"))
                    sectionResult = "<p dir=""rtl"" id=""secId" + resDV("Id").ToString.Trim() + """ style=""color:" + getLawStatusColor(resDV("F_CMBaseTableID_SectionStatus")) + """>" _
                                                           & sd(resDV("fullpath")) _
                                                           & "<br/>" _
                                                           & newTxt & "</p>"
                ElseIf lawStatus = 7 _
                        OrElse lawStatus = 5 _
                        OrElse lawStatus = 9 Then
                    sectColor = Color.Red
                    sectionResult = "<p dir=""rtl"" id=""secId" + resDV("Id").ToString.Trim() + """ style=""color:Red"">" _
                                                       & sd(resDV("fullpath")) _
                                                       & "<br/>" _
                                                       & newTxt & "</p>"
                Else
                    sectColor = getLawStatusColor_Color(resDV("F_CMBaseTableID_SectionStatus"))
                    If resDV("F_CMBaseTableID_SectionStatus") = 11 Then
                        ' Paragraphs on this branch carry a bold label before the path; otherwise
                        ' the markup matches the other status branches.
                        sectionResult = "<p dir=""rtl"" id=""secId" + resDV("Id").ToString.Trim() + """ style=""color:" + getLawStatusColor(resDV("F_CMBaseTableID_SectionStatus")) + """><b>تفسير :</b>" _
                                                                 & sd(resDV("fullpath")) _
                                                                 & "<br/>" _
                                                                 & newTxt & "</p>"
                    Else
                        sectionResult = "<p dir=""rtl"" id=""secId" + resDV("Id").ToString.Trim() + """ style=""color:" + getLawStatusColor(resDV("F_CMBaseTableID_SectionStatus")) + """>" _
                                                                 & sd(resDV("fullpath")) _
                                                                 & "<br/>" _
                                                                 & newTxt & "</p>"
                    End If
                End If
                sb.Append(sectionResult)
                ' Keeps the UI responsive during long laws, but it lets a new fetchLawText start
                ' in the middle of this loop.
                Application.DoEvents()
            End If
            previousTextOrder = resDV("TextOrder")
        Next
        ' If a newer law was requested during DoEvents, an empty string is returned, and
        ' fetchLawText's own id check then discards it.
        If a_lawId <> v_lawId Then
            Return ""
        End If
        Try

            ' The page is wrapped with body id mmbody and right-to-left direction after the text
            ' passes through getPersianAlphabetic and getPersianHalfSpace. The result is cached in
            ' the Tag as the unhighlighted base for F3.
            Me.txtMatnHighlight.Tag = "<html><body id=""mmbody"" dir=""rtl"">" _
                                    + getPersianHalfSpace(getPersianAlphabetic(sb.ToString())) _
                                    + "</body></html>"
            Return Me.txtMatnHighlight.Tag
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, _
                    "body error")
        End Try
        ' Reached only when building the wrapped page throws. The raw paragraphs are cached and
        ' returned without the html and body wrapper.
        Me.txtMatnHighlight.Tag = sb.ToString
        Return Me.txtMatnHighlight.Tag
    End Function
    Private Sub txtMatnHighlight_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMatnHighlight.KeyUp
        If e.KeyCode = Keys.F3 Then
            ' Highlights only the typed text on the cached base page, so plan keyword highlighting
            ' from fetchLawText is not reapplied here.
            Dim st As String = applayHighlightAllCustom(Me.txtMatnHighlight.Tag, Me.txtMatnHighlight.Text)
            mdlDB.DisplayHtml(st, Me.wb1, False, Nothing)
            ' The typed highlight text is saved per user, keyed by control and textbox name, for
            ' reuse later.
            SaveSetting(AppName:="Tanghih", Section:=g_UserCurr.usrname, Key:=Me.Name + Me.txtMatnHighlight.Name, _
                Setting:=Me.txtMatnHighlight.Text)
        End If
    End Sub
    ''' <summary>
    ''' Builds an OR list of hierarchy prefix tests from the user's first-level plan ids. For
    ''' example, "3, ,x,7" gives hierarchy like ',3,%' OR hierarchy like ',7,%', skipping blank and
    ''' non-numeric entries. a_prefHirerachy is placed before each column name. Unless
    ''' a_ishierarchyWC is set, the list is wrapped as a select of lwPlan ids. No valid ids yields
    ''' an empty string.
    ''' </summary>
    Private Function getPlanDomainWCForce(Optional ByVal a_ishierarchyWC As Boolean = False, Optional ByVal a_prefHirerachy As String = "") As String
        getPlanDomainWCForce = ""
        Dim planIDsFirstLvl As String = NORVEVIAUserCurr.AccessPlanIDs_FirstLevel
        If Not planIDsFirstLvl.Trim.Equals("") Then
            Dim planIDAry() As String = Split(planIDsFirstLvl, ",")
            For Each planId As String In planIDAry
                If planId.Trim.Equals("") OrElse Not IsNumeric(planId.Trim) Then
                ElseIf getPlanDomainWCForce.Trim.Equals("") Then
                    getPlanDomainWCForce = " " + a_prefHirerachy + "hierarchy like '," + planId.Trim() + ",%' "
                Else
                    getPlanDomainWCForce = getPlanDomainWCForce + " OR " + a_prefHirerachy + "hierarchy like '," + planId.Trim() + ",%' "
                End If
            Next
        End If
        If Not getPlanDomainWCForce.Trim.Equals("") Then
            If a_ishierarchyWC Then
                Return getPlanDomainWCForce
            Else
                getPlanDomainWCForce = "select id from lwPlan  where " + getPlanDomainWCForce
                Return getPlanDomainWCForce
            End If
        Else
            Return getPlanDomainWCForce
        End If
    End Function
    ''' <summary>
    ''' Recursively adds PlanNode items to tvPlan, or to a_parentNodePlan when that is given.
    ''' Nothing for a_dt means top level: plans are loaded within the user's domain, and the view is
    ''' narrowed to the lowest planlevel from 1 to 20 that has rows. Recursive calls receive a copy
    ''' filtered to the current plan's children.
    ''' </summary>
    Private Sub getPlanTree(ByVal a_dt As DataTable, ByRef a_parentNodePlan As PlanNode, ByVal a_dtPlanSec As DataTable, ByVal a_isShowAllPlan As Boolean)
        Dim cmdName = v_callerName + Me.Name + ".getPlanTree2"
        Application.DoEvents()
        Dim dt As DataTable = a_dt
        If a_dt Is Nothing Then

            Dim strWC As String = ""
            Dim usrFather As String = ""

            ' usrFather is always empty here, so the where clause always comes from
            ' getPlanDomainWCForce and is dropped entirely when that returns empty.
            If usrFather.Trim.Equals("") Then
                strWC = getPlanDomainWCForce(True, "")
                If Not strWC.Trim.Equals("") Then
                    strWC = " where (" + strWC + ") "
                End If
            Else
                strWC = usrFather
            End If
            dt = getDT("select id,caption,planlevel,f_parentid,hierarchy,ordno,keynahadIds from lwPlan " + strWC + " order by planlevel,ordno", cmdName)
        End If
        ' Copy is taken before the level filter is set and holds every loaded row, so children at
        ' any level can later be found through its own view filter.
        Dim onlyParentDT As DataTable = dt.Copy
        If a_dt Is Nothing Then
            For i As Integer = 1 To 20
                dt.DefaultView.RowFilter = "planlevel=" + i.ToString.Trim
                If dt.DefaultView.Count > 0 Then
                    Exit For
                End If
            Next
        End If
        For Each drv As DataRowView In dt.DefaultView
            ' Filters the plan-section table to this plan. The same view is enumerated below to
            ' collect section ids, so it must be set before that loop.
            a_dtPlanSec.DefaultView.RowFilter = "id=" + drv("id").ToString().Trim()
            ' When not showing all plans, a plan with no sections is skipped unless some plan
            ' whose hierarchy begins with this plan's id has sections.
            If Not a_isShowAllPlan _
                        AndAlso a_dtPlanSec.DefaultView.Count = 0 Then
                Dim isParentPlan As Boolean = True
                Dim tmpDT As DataTable = dt.Copy
                tmpDT.DefaultView.RowFilter = "hierarchy like '," + drv("id").ToString().Trim() + ",%'"
                If tmpDT.DefaultView.Count > 0 Then
                    Dim tmpDTs As DataTable = a_dtPlanSec.Copy
                    For Each drvtmpDT As DataRowView In tmpDT.DefaultView
                        tmpDTs.DefaultView.RowFilter = "id=" + drvtmpDT("id").ToString.Trim
                        If tmpDTs.DefaultView.Count > 0 Then
                            isParentPlan = False
                        End If
                    Next
                End If
                If isParentPlan Then
                    Continue For
                End If
            End If
            ' Section ids are joined between commas. For example, sections 12 and 40 give
            ' ",12,40,", and no sections give ",".
            Dim sectionIDs As New System.Text.StringBuilder(",")
            Dim hasSectionIDs As Boolean = False
            For Each drvPlanSec As DataRowView In a_dtPlanSec.DefaultView
                sectionIDs.Append(drvPlanSec("f_lwlawsecid").ToString.Trim + ",")
                hasSectionIDs = True
            Next
            Dim nodePlan As PlanNode = New PlanNode(drv("id"), drv("caption"), _
                                                    drv("f_parentid"), "", "", _
                                                    drv("planlevel"), sectionIDs.ToString, -1, "", sd(drv("keynahadIds")))
            ' Plans with linked sections get plantype 1; plans without any are drawn in red.
            If hasSectionIDs Then
                nodePlan.plantype = 1
            Else
                nodePlan.ForeColor = Drawing.Color.Red
            End If
            ' Children are found by f_parentid in the full copy, and recursion happens before the
            ' node is attached to its parent.
            onlyParentDT.DefaultView.RowFilter = "f_parentid=" + drv("id").ToString.Trim
            If (onlyParentDT.DefaultView.Count > 0) Then
                getPlanTree(onlyParentDT, nodePlan, a_dtPlanSec, a_isShowAllPlan)
            End If
            If a_parentNodePlan Is Nothing Then
                tvPlan.Nodes.Add(nodePlan)
            Else
                a_parentNodePlan.Nodes.Add(nodePlan)
            End If
        Next
    End Sub
    Private Sub mnuApproved_LawSameList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuApproved_LawSameList.Click
        ' Opens a modal list of laws sharing the current caption. The date is left blank and the
        ' serial box shows v_lawSNO.
        Dim lawCap As String = txtApproved.Text
        Dim lawDate As String = ""
        Dim frm As New frmApprovedSameList
        frm.v_Id = -1
        frm.txtCaption.Text = lawCap
        frm.txtDate.Text = lawDate
        frm.txtSno.Text = v_lawSNO
        frm.dgv1.DataSource = NORVEVIATanghihCommon.getLawDTSameCap(lawCap, lawDate)
        frm.Text = lawCap
        frm.v_cap = lawCap
        frm.v_tblName = ""
        frm.ShowDialog()
    End Sub

    Private Sub btnIncrease_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' For example, from the default size 30 one increase gives 45 and a second gives 67.5. The
        ' base size is reread from settings each time, so only v_zoomFactor accumulates.
        v_zoomFactor *= 1.5
        Dim lawFontName As String = GetSetting("MMLawTanghih", g_UserCurr.usrname + "UsrPrf", "FNTN", _
                "Tahoma")
        Dim lawFontSize As String = GetSetting("MMLawTanghih", g_UserCurr.usrname + "UsrPrf", "FNTS", _
                                               "30")
        lawFontSize = (Val(lawFontSize) * v_zoomFactor).ToString.Trim
        mdlDB.setUserFontStr(lawFontName, lawFontSize)
        ' Re-renders whatever HTML wb1.Tag holds, so the new font string takes effect without
        ' reloading the law.
        mdlDB.DisplayHtml(wb1.Tag, wb1, False, Nothing)

    End Sub
    Private Sub btnDecrease_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Inverse of the increase step: 30 divided once by 1.5 gives 20, and an increase followed
        ' by a decrease returns to the saved size.
        v_zoomFactor /= 1.5
        Dim lawFontName As String = GetSetting("MMLawTanghih", g_UserCurr.usrname + "UsrPrf", "FNTN", _
              "Tahoma")
        Dim lawFontSize As String = GetSetting("MMLawTanghih", g_UserCurr.usrname + "UsrPrf", "FNTS", _
                                               "30")
        lawFontSize = (Val(lawFontSize) * v_zoomFactor).ToString.Trim
        mdlDB.setUserFontStr(lawFontName, lawFontSize)
        mdlDB.DisplayHtml(wb1.Tag, wb1, False, Nothing)
    End Sub

    Private Sub splContMain_Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles splContMain.Panel1.Paint

    End Sub

    Private Sub mnuSec_ShowFilter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSec_ShowFilter.Click
        ' Clicking the menu flips its check, and the CheckedChanged handler then collapses or
        ' shows the filter panel.
        mnuSec_ShowFilter.Checked = Not mnuSec_ShowFilter.Checked
    End Sub

    Private Sub rdoFirstContent_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoFirstContent.CheckedChanged

    End Sub

    Private Sub rdoContentAtDate_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoContentAtDate.CheckedChanged

    End Sub

    Private Sub rdoLastContent_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoLastContent.CheckedChanged

    End Sub

    Private Sub btnViewMatn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewMatn.Click
        ' In at-date mode a notice is shown first, then the text is still fetched. In this mode
        ' isFirstContent is false, so the lwsection table is read.
        If rdoContentAtDate.Checked Then
            mdlDB.showMSG("با توجه به سوابق تغييرات ، پردا هاي زماني نمايش داده ميشود. براي اين متن بيش از دو فقره اوليه و نهايي ثبت نشده است", "نمايش متن در تاريخ " + txtDateView.Text)
        End If
        ' Reloads using the stored law id, caption and caller name, with the first or last choice
        ' taken from the radio buttons.
        fetchLawText(lawId, lawCap, -1, "", isFirstContent, callerName)
    End Sub

End Class
