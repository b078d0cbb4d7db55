''' <summary>
''' Shows a tree of plans and, for the selected plan, an HTML report of the law sections linked to
''' it, filtered by many check boxes and text boxes. init fills the tree through getPlanTree and
''' binds the user combo. Selecting a node runs afterSelectNode, which calls getPlanSectionText to
''' build the SQL, fetch rows through getDT and render them as HTML; that HTML is cached in the
''' node's Tag and shown in wb1. Clicks in the report are tracked in v_currElement and
''' v_currElmStyle. The button handlers parse the ids written into each paragraph ("secId…lawId…",
''' "lawId…t…", with an optional "tgtgtgId" suffix) and open other forms for plan assignment, notes,
''' type change, naskh, law text and approval. Filter edits do not rebuild the report; they enable
''' btnRefresh, and v_ignoreCheckedChange keeps the two check-box handlers from undoing each other's
''' changes.
''' </summary>
Public Class frmPlanApprovalsRpt
    ''' <summary>
    ''' Prefix for every name string this form builds for getDT and for child forms' v_callerName,
    ''' so each label carries the chain of callers, e.g.
    ''' "&lt;caller&gt;frmPlanApprovalsRpt.getPlanSectionText.plnId.7".
    ''' </summary>
    Public vp_callerName As String = ""
    ''' <summary>
    ''' Set while a check-box handler changes other boxes in code, so the handlers fired by those
    ''' changes return at once instead of reacting to them.
    ''' </summary>
    Private v_ignoreCheckedChange As Boolean = False
    ''' <summary>
    ''' Document shown in wb1; declared WithEvents so v_IEDoc_Click receives its clicks, and passed
    ''' to DisplayHtml each time wb1 is filled.
    ''' </summary>
    Private WithEvents v_IEDoc As HtmlDocument
    ''' <summary>
    ''' Element last clicked in the report; every action button reads its Id to find the law or
    ''' section it works on.
    ''' </summary>
    Private v_currElement As HtmlElement
    ''' <summary>
    ''' Style v_currElement had before it was highlighted, put back when another element is clicked.
    ''' </summary>
    Private v_currElmStyle As String = ""
    ''' <summary>
    ''' Holds the frmPlan opened by showPlan; each call replaces it with a new form.
    ''' </summary>
    Private WithEvents v_frmPlanSelect As frmPlan
    Private v_dtSecText As New DataTable
    ''' <summary>
    ''' Rebuilds the report for every selection and shows any error in a message box. Refresh is
    ''' then disabled because the report already reflects the current filters.
    ''' </summary>
    Private Sub tv1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tv1.AfterSelect
        Try
            afterSelectNode(e.Node)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "after select node error")
        End Try
        btnRefresh.Enabled = False
    End Sub
    ''' <summary>
    ''' Builds the report for the node, caches the HTML in Tag and puts the row count in the node
    ''' text. Text is rebuilt from caption, so reselecting a node replaces the count instead of
    ''' stacking it: caption "X" with 12 rows reads "X(12)" every time.
    ''' </summary>
    Private Sub afterSelectNode(ByRef a_nod As System.Windows.Forms.TreeNode)
        WaitCursor(Me)
        Dim plnCurr As PlanNode = CType(a_nod, PlanNode)
        ' CType returns Nothing here only when a_nod itself is Nothing; a node of any other type
        ' would make CType throw.
        If plnCurr Is Nothing Then Exit Sub
        Dim v_secCount As Integer = 0
        plnCurr.Tag = getPlanSectionText(plnCurr.id, v_secCount)
        plnCurr.Text = plnCurr.caption & "(" & v_secCount.ToString.Trim & ")"
        ' Lets pending window messages run, such as repainting the new caption, before the HTML
        ' load starts.
        Application.DoEvents()
        DisplayHtml(CStr(plnCurr.Tag), Me.wb1, True, Me.v_IEDoc)
        ' The old document is gone, so the old clicked element must be forgotten; otherwise the
        ' click handler would restore a style on it and the buttons would act on a paragraph no
        ' longer shown.
        v_currElement = Nothing
        v_currElmStyle = ""
        DefCursor(Me)
    End Sub
    ''' <summary>
    ''' Same steps as afterSelectNode, but the report comes from getPlanSectionTextDiff.
    ''' </summary>
    Private Sub afterSelectNodeDiff(ByRef a_nod As System.Windows.Forms.TreeNode)

        WaitCursor(Me)
        Dim plnCurr As PlanNode = CType(a_nod, PlanNode)
        If plnCurr Is Nothing Then Exit Sub

        Dim v_secCount As Integer = 0
        plnCurr.Tag = getPlanSectionTextDiff(plnCurr.id, v_secCount)
        plnCurr.Text = plnCurr.caption & "(" & v_secCount.ToString.Trim & ")"
        Application.DoEvents()

        DisplayHtml(CStr(plnCurr.Tag), Me.wb1, True, Me.v_IEDoc)
        v_currElement = Nothing
        v_currElmStyle = ""
        DefCursor(Me)
    End Sub
    ''' <summary>
    ''' Returns the HTML for sections linked to a_planId that are not also linked to another plan
    ''' whose hierarchy begins with ",a_planId,". a_secCount receives the number of rows. Compared
    ''' with getPlanSectionText it has no coding-date or user filter, always reads lwsection, and
    ''' uses the unaliased column names.
    ''' </summary>
    Private Function getPlanSectionTextDiff(ByVal a_planId As Decimal, ByRef a_secCount As Integer) As String
        ' Label passed to getDT along with the SQL.
        Dim v_Name As String = vp_callerName & Me.Name & ".getPlanSectionTextDiff.plnId." & a_planId.ToString.Trim
        WaitCursor(Me)
        getPlanSectionTextDiff = ""
        Dim sb As New System.Text.StringBuilder
        ' Single quotes are doubled because both dates are placed inside quoted SQL literals.
        Dim v_dateF As String = txtDateF.Text.Trim.Replace("'", "''")
        Dim v_dateT As String = txtDateTo.Text.Trim.Replace("'", "''")
        Dim v_where As String = ""
        ' Builds the approval-date range. With both dates it gives " l.APPROVEDATELast>='a' and
        ' l.APPROVEDATELast<='b'". With only the To date there is no leading "and". With neither
        ' it gives an empty string.
        v_where = IIf(v_dateF.Equals(""), "", " l.APPROVEDATELast>='" & v_dateF & "'") & _
                                IIf(v_dateT.Equals(""), "", IIf(v_dateF.Equals(""), " l.APPROVEDATELast<='" & v_dateT & "'", " and l.APPROVEDATELast<='" & v_dateT & "'"))

        ' The plan condition is appended in every case; " and " is put before it only when at
        ' least one date was entered.
        v_where = v_where & IIf(v_dateF.Equals("") AndAlso v_dateT.Equals(""), "", " and ") & " p.f_lwplanid=" & a_planId.ToString.Trim
        ' planstate is filtered only when exactly one of the two boxes is checked. Both checked or
        ' both unchecked adds no planstate condition.
        If chkApprovedSecText.Checked <> chkApprovedSecTextSec.Checked Then
            If chkApprovedSecText.Checked Then
                v_where &= IIf(v_where.Trim.Equals(""), "", " AND ") & " planstate=1 "
            ElseIf chkApprovedSecTextSec.Checked Then
                v_where &= IIf(v_where.Trim.Equals(""), "", " AND ") & " planstate=2 "
            End If
        End If
        ' chkIsFehrest turns off the Prim/Sec planstate filter. Otherwise the same exactly-one
        ' rule gives planstate 1 or 2.
        If chkIsFehrest.Checked Then
        ElseIf chkIsFehrestPrim.Checked <> chkIsFehrestSec.Checked Then
            If chkIsFehrestPrim.Checked Then
                v_where &= IIf(v_where.Trim.Equals(""), "", " AND ") & " planstate=1 "
            ElseIf chkIsFehrestSec.Checked Then
                v_where &= IIf(v_where.Trim.Equals(""), "", " AND ") & " planstate=2 "
            End If
        End If
        ' Deleted-record filter: only chkIsDeleted checked gives recstate=-1, only
        ' chkIsNoteDeleted checked gives recstate<>-1, and both boxes equal gives no condition.
        If v_where.Trim.Equals("") Then
            If chkIsDeleted.Checked = chkIsNoteDeleted.Checked Then
            Else
                If chkIsDeleted.Checked Then
                    v_where = " recstate=-1 "
                ElseIf chkIsNoteDeleted.Checked Then
                    v_where = " recstate<>-1 "
                End If
            End If
        Else
            If chkIsDeleted.Checked = chkIsNoteDeleted.Checked Then
            Else
                If chkIsDeleted.Checked Then
                    v_where &= " AND recstate=-1 "
                ElseIf chkIsNoteDeleted.Checked Then
                    v_where &= " AND recstate<>-1 "
                End If
            End If
        End If
        If Not txtLawNo.Text.Trim.Equals("") Then
            ' Val takes the leading number and the invariant culture writes it with '.', so only a
            ' number reaches the SQL. For example "12abc" becomes 12, and text with no leading
            ' digits becomes 0.
            Dim v_lawNo As String = Val(txtLawNo.Text.Trim).ToString(System.Globalization.CultureInfo.InvariantCulture)
            If v_where.Trim.Equals("") Then
                v_where = " l.lawno= " & v_lawNo
            Else
                v_where &= " AND l.lawno= " & v_lawNo
            End If
        End If
        Dim v_wcLawType As String
        ' The law-type filter is skipped when all five boxes are checked or all are unchecked.
        ' Otherwise each checked box adds its f_lwlawtypeid, joined with OR in the order 4, 2, 5,
        ' 1, 3. For example, chkIsBudghe and chkIsOther give " f_lwlawtypeid=2  OR f_lwlawtypeid=1
        ' ".
        If chkIsBarname.Checked = chkIsBudghe.Checked AndAlso _
        chkIsBudghe.Checked = chkIsMovafeghat.Checked AndAlso _
        chkIsMovafeghat.Checked = chkIsShoora.Checked AndAlso _
        chkIsShoora.Checked = chkIsOther.Checked Then
        Else
            v_wcLawType = ""
            If chkIsBarname.Checked Then
                v_wcLawType = " f_lwlawtypeid=4 "
            End If
            If chkIsBudghe.Checked Then
                If v_wcLawType.Trim.Equals("") Then
                    v_wcLawType = " f_lwlawtypeid=2 "
                Else
                    v_wcLawType &= " OR f_lwlawtypeid=2 "
                End If
            End If
            If chkIsMovafeghat.Checked Then
                If v_wcLawType.Trim.Equals("") Then
                    v_wcLawType = " f_lwlawtypeid=5 "
                Else
                    v_wcLawType &= " OR f_lwlawtypeid=5 "
                End If
            End If
            If chkIsOther.Checked Then
                If v_wcLawType.Trim.Equals("") Then
                    v_wcLawType = " f_lwlawtypeid=1 "
                Else
                    v_wcLawType &= " OR f_lwlawtypeid=1 "
                End If
            End If
            If chkIsShoora.Checked Then
                If v_wcLawType.Trim.Equals("") Then
                    v_wcLawType = " f_lwlawtypeid=3 "
                Else
                    v_wcLawType &= " OR f_lwlawtypeid=3 "
                End If
            End If
            If v_where.Trim.Equals("") Then
                v_where = " AND (" & v_wcLawType & ") "
            Else
                ' The OR list is wrapped in parentheses so it acts as one condition against the
                ' conditions already joined with AND.
                v_where &= " AND (" & v_wcLawType & ") "
            End If
        End If
        Dim v_wcTangih As String
        ' Same pattern for l.f_lwlawtanghihid values 1 to 4: there is no filter when all four
        ' boxes are equal, and otherwise the checked values are joined with OR.
        If chkIsSarih.Checked = chkIsZemni.Checked AndAlso _
chkIsZemni.Checked = chkIsEbham.Checked AndAlso _
chkIsEbham.Checked = chkIsErtebat.Checked Then
        Else
            v_wcTangih = ""
            If chkIsSarih.Checked Then
                v_wcTangih = " l.f_lwlawtanghihid=1 "
            End If
            If chkIsZemni.Checked Then
                If v_wcTangih.Trim.Equals("") Then
                    v_wcTangih = " l.f_lwlawtanghihid=2 "
                Else
                    v_wcTangih &= " or l.f_lwlawtanghihid=2 "
                End If
            End If
            If chkIsEbham.Checked Then
                If v_wcTangih.Trim.Equals("") Then
                    v_wcTangih = " l.f_lwlawtanghihid=3 "
                Else
                    v_wcTangih &= " or l.f_lwlawtanghihid=3 "
                End If
            End If
            If chkIsErtebat.Checked Then
                If v_wcTangih.Trim.Equals("") Then
                    v_wcTangih = " l.f_lwlawtanghihid=4 "
                Else
                    v_wcTangih &= " or l.f_lwlawtanghihid=4 "
                End If
            End If
            If v_where.Trim.Equals("") Then
                v_where = v_wcTangih
            Else
                v_where &= " and (" & v_wcTangih & ") "
            End If
        End If

        ' chkIsMansookhe requires f_lwlawstatusid=2 and chkIsMotabarOnly requires 1. Each is
        ' appended on its own.
        If chkIsMansookhe.Checked Then
            If v_where.Trim.Equals("") Then
                v_where = " l.f_lwlawstatusid=2 "
            Else
                v_where &= " AND l.f_lwlawstatusid=2 "
            End If
        End If
        If chkIsMotabarOnly.Checked Then
            If v_where.Trim.Equals("") Then
                v_where = " l.f_lwlawstatusid=1 "
            Else
                v_where &= " AND l.f_lwlawstatusid=1 "
            End If
        End If
        ' Law/regulation filter: when both boxes are equal, a row needs either flag nonzero;
        ' otherwise only the checked flag is required.
        If v_where.Trim.Equals("") Then
            If chkIsLaw.Checked = chkIsRegulation.Checked Then
                v_where = " (l.ISLAW<>0 or l.ISREGULATION<>0 ) "
            ElseIf chkIsLaw.Checked Then
                v_where = " l.ISLAW<>0 "
            ElseIf chkIsRegulation.Checked Then
                v_where = " l.ISREGULATION<>0 "
            End If
        Else
            If chkIsLaw.Checked = chkIsRegulation.Checked Then
                v_where &= " AND (l.ISLAW<>0 or l.ISREGULATION<>0 ) "
            ElseIf chkIsLaw.Checked Then
                v_where &= " AND l.ISLAW<>0 "
            ElseIf chkIsRegulation.Checked Then
                v_where &= " AND l.ISREGULATION<>0 "
            End If
        End If
        Dim v_sql = ""
        ' With none of the three text options checked, the query returns one row per distinct law
        ' and no section columns. Otherwise it returns one row per section. The subquery drops
        ' sections also linked to another plan whose hierarchy begins ",id,"; for a_planId 7, a
        ' plan with hierarchy ",7,12," excludes its sections.
        If chkApprovedSecText.Checked = False AndAlso chkApprovedSecTextSec.Checked = False AndAlso chkApprovedBaseInfo.Checked = False Then
            ' username is selected only when chkShowWithUser is unchecked, which is the only case
            ' in which the rendering below reads it.
            v_sql = " select distinct l.caption" & IIf(chkShowWithUser.Checked = True, "", ",p.username ") & ",l.APPROVEDATELast APPROVEDATE,s.f_lwlawid,l.lawno,l.f_lwlawtypeid from lwlawplan p " & _
                    " inner join lwsection s on s.id=p.f_lwlawsecid "
            v_sql &= " inner join lwlaw l on s.f_lwlawid=l.id "

            v_sql &= " where not p.f_lwlawsecid in (select f_lwlawsecid from lwlawplan lp inner join lwplan pl on pl.id=lp.f_lwplanid where pl.id<>" & a_planId.ToString.Trim & " AND  pl.hierarchy like '," & a_planId.ToString.Trim & ",%' )  " & _
                    IIf(v_where.Trim.Equals(""), "", " AND ") & v_where

            v_sql &= " order by l.APPROVEDATELast , l.caption "
        Else
            ' chkIsFehrest removes the section columns; the header-only rendering used in that
            ' mode does not read them.
            v_sql = " select distinct l.caption" & IIf(chkIsFehrest.Checked = True, "", ",s.FULLPATH,s.sectiontext,s.TEXTORDER ,s.STATENO") & IIf(chkShowWithUser.Checked = True, "", ",p.username ") & _
                                                                ",l.APPROVEDATELast APPROVEDATE,s.id,s.f_lwlawid,l.lawno,l.f_lwlawtypeid from lwlawplan p inner join lwsection s on s.id=p.f_lwlawsecid "
            v_sql &= " inner join lwlaw l on s.f_lwlawid=l.id "

            v_sql &= " where not p.f_lwlawsecid in (select f_lwlawsecid from lwlawplan lp inner join lwplan pl on pl.id=lp.f_lwplanid where pl.id<>" & a_planId.ToString.Trim & " AND  pl.hierarchy like '," & a_planId.ToString.Trim & ",%' )  " & _
                    IIf(v_where.Trim.Equals(""), "", " AND ") & v_where
            ' Rows are ordered by approval date and caption, then by section order within a law
            ' when section columns are present.
            v_sql &= " order by l.APPROVEDATELast , l.caption " & IIf(chkIsFehrest.Checked = True, "", ",s.TEXTORDER ,s.STATENO")
        End If

        Dim dt As DataTable
        dt = getDT(v_sql, v_Name)
        ' The count is of query rows: distinct laws in the law-level query, sections otherwise.
        a_secCount = dt.Rows.Count
        Dim v_sectext As String = ""
        ' Each row becomes a bordered outer paragraph holding a blue law header, a yellow section
        ' paragraph, or both.
        For Each drv As DataRowView In dt.DefaultView
            v_sectext = "<p style=""border-style: solid"">"
            Dim v_lawIdTmp As String = ""
            ' The law header id has the form "lawId<law id>t<type id>", e.g. id="lawId15t2".
            ' btnChangeType_Click, AddNote2LawSec and btnNaskh_Click split it on "lawId" and then
            ' on "t".
            Dim v_idLaw As String = " id=""lawId" & drv("f_lwlawid").ToString.Trim & "t" & drv("f_lwlawtypeid").ToString.Trim & """"
            If chkApprovedSecText.Checked = False AndAlso chkApprovedSecTextSec.Checked = False AndAlso chkApprovedBaseInfo.Checked = False Then
                v_lawIdTmp = " lawId" & drv("f_lwlawid").ToString.Trim & """"
            Else
                ' The section id has the form "secId<section id>lawId<law id>", e.g.
                ' "secId301lawId15". The handlers split it on "lawId" and then on "secId".
                v_lawIdTmp = " id=""secId" & drv("Id").ToString.Trim & "lawId" & drv("f_lwlawid").ToString.Trim & """"
            End If

            ' Any of the three fehrest boxes gives header-only output: caption, approval date and
            ' lawno.
            If chkIsFehrest.Checked = True OrElse chkIsFehrestPrim.Checked = True OrElse chkIsFehrestSec.Checked = True Then

                v_sectext = v_sectext & "<p dir=""rtl""style=""color:Blue""" & v_idLaw & " ><b>عنوان قانون: </b>" & drv("caption") & "<br/><b> تاريخ تصويب: </b>" & drv("APPROVEDATE") & "<b>" & " شماره شناسنامه:" & "</b>" & sd(drv("lawno")).ToString.Trim & "</p>"

            Else
                ' Outside fehrest mode the header appears only with chkApprovedBaseInfo. Section
                ' paragraphs follow: with section text when a text option is checked, and FULLPATH
                ' alone otherwise.
                If chkApprovedBaseInfo.Checked Then
                    v_sectext = v_sectext & "<p dir=""rtl""style=""color:blue""" & v_idLaw & " ><b>عنوان قانون: </b>" & drv("caption") & "<br/><b> تاريخ تصويب: </b>" & drv("APPROVEDATE") & "<b>" & " شماره شناسنامه:" & "</b>" & sd(drv("lawno")).ToString.Trim & "</p>"
                End If
                If chkApprovedSecText.Checked OrElse chkApprovedSecTextSec.Checked Then
                    ' The user name is shown in parentheses only when chkShowWithUser is
                    ' unchecked, matching the query, which selects username only in that case.
                    If chkShowWithUser.Checked Then
                        v_sectext = v_sectext & "<p dir=""rtl"" style=""background-color:yellow""" & v_lawIdTmp & "><b>" & drv("FULLPATH") & "</b>:<br/>" & drv("sectiontext") & "</p>"
                    Else
                        v_sectext = v_sectext & "<p dir=""rtl"" style=""background-color:yellow""" & v_lawIdTmp & "><b>" & drv("FULLPATH") & "(" & drv("username") & ")" & "</b>:<br/>" & drv("sectiontext") & "</p>"
                    End If
                Else
                    If chkShowWithUser.Checked Then
                        v_sectext = v_sectext & "<p dir=""rtl"" style=""background-color:yellow""" & v_lawIdTmp & "><b>" & drv("FULLPATH") & "</b>:<br/></p>"
                    Else
                        v_sectext = v_sectext & "<p dir=""rtl"" style=""background-color:yellow""" & v_lawIdTmp & "><b>" & drv("FULLPATH") & "(" & drv("username") & ")" & "</b>:<br/></p>"
                    End If
                End If
            End If
            ' Closes the bordered outer paragraph opened for this row.
            v_sectext = v_sectext & "</p>"
            sb.Append(v_sectext)
        Next
        getPlanSectionTextDiff = sb.ToString

    End Function
    ''' <summary>
    ''' Main report builder. Unlike getPlanSectionTextDiff it also filters on coding date
    ''' (p.regdate) and optionally on user, and reads sections from lwsection or lwsectionf
    ''' depending on chkIsLastSectionText. It returns p.sectext as tg, uses short aliases (c, p, st,
    ''' tg, o, n, dt), and keeps every section linked to the plan. a_secCount receives the row
    ''' count.
    ''' </summary>
    Private Function getPlanSectionText(ByVal a_planId As Decimal, ByRef a_secCount As Integer) As String
        Dim v_Name As String = vp_callerName & Me.Name & ".getPlanSectionText.plnId." & a_planId.ToString.Trim
        WaitCursor(Me)
        getPlanSectionText = ""
        Dim sb As New System.Text.StringBuilder
        Dim v_dateF As String = txtDateF.Text.Trim.Replace("'", "''")
        Dim v_dateT As String = txtDateTo.Text.Trim.Replace("'", "''")
        ' Coding-date bounds; quotes are doubled for the same reason as the approval dates.
        Dim v_dateCodeF As String = txtDateFCode.Text.Trim.Replace("'", "''")
        Dim v_dateCodeT As String = txtDateTCode.Text.Trim.Replace("'", "''")
        Dim v_where As String = ""
        v_where = IIf(v_dateF.Equals(""), "", " l.APPROVEDATELast>='" & v_dateF & "'") & _
                                IIf(v_dateT.Equals(""), "", IIf(v_dateF.Equals(""), " l.APPROVEDATELast<='" & v_dateT & "'", " and l.APPROVEDATELast<='" & v_dateT & "'"))
        ' The coding dates filter p.regdate the same way. The right-hand side still sees v_where
        ' before this append, so the AND decision uses only the approval-date part.
        v_where &= IIf(v_dateCodeF.Equals(""), "", IIf(v_where.Trim.Equals(""), "", " AND ") & " p.regdate>='" & v_dateCodeF & "'") & _
                                IIf(v_dateCodeT.Equals(""), "", IIf(v_where.Equals("") AndAlso v_dateCodeF.Equals(""), " p.regdate<='" & v_dateCodeT & "'", " and p.regdate<='" & v_dateCodeT & "'"))

        ' The plan condition is always appended, after " and " when any date condition exists.
        v_where = v_where & IIf(v_where.Equals(""), "", " and ") & " p.f_lwplanid=" & a_planId.ToString.Trim
        ' From here the planstate, recstate, lawno, law-type, tanghih, status and law/regulation
        ' conditions follow the same rules as in getPlanSectionTextDiff.
        If chkApprovedSecText.Checked <> chkApprovedSecTextSec.Checked Then
            If chkApprovedSecText.Checked Then
                v_where &= IIf(v_where.Trim.Equals(""), "", " AND ") & " planstate=1 "
            ElseIf chkApprovedSecTextSec.Checked Then
                v_where &= IIf(v_where.Trim.Equals(""), "", " AND ") & " planstate=2 "
            End If
        End If
        If chkIsFehrest.Checked Then
        ElseIf chkIsFehrestPrim.Checked <> chkIsFehrestSec.Checked Then
            If chkIsFehrestPrim.Checked Then
                v_where &= IIf(v_where.Trim.Equals(""), "", " AND ") & " planstate=1 "
            ElseIf chkIsFehrestSec.Checked Then
                v_where &= IIf(v_where.Trim.Equals(""), "", " AND ") & " planstate=2 "
            End If
        End If
        If v_where.Trim.Equals("") Then
            If chkIsDeleted.Checked = chkIsNoteDeleted.Checked Then
            Else
                If chkIsDeleted.Checked Then
                    v_where = " recstate=-1 "
                ElseIf chkIsNoteDeleted.Checked Then
                    v_where = " recstate<>-1 "
                End If
            End If
        Else
            If chkIsDeleted.Checked = chkIsNoteDeleted.Checked Then
            Else
                If chkIsDeleted.Checked Then
                    v_where &= " AND recstate=-1 "
                ElseIf chkIsNoteDeleted.Checked Then
                    v_where &= " AND recstate<>-1 "
                End If
            End If
        End If
        If Not txtLawNo.Text.Trim.Equals("") Then
            ' For example, "  305 " becomes " AND l.lawno= 305".
            Dim v_lawNo As String = Val(txtLawNo.Text.Trim).ToString(System.Globalization.CultureInfo.InvariantCulture)
            If v_where.Trim.Equals("") Then
                v_where = " l.lawno= " & v_lawNo
            Else
                v_where &= " AND l.lawno= " & v_lawNo
            End If
        End If
        Dim v_wcLawType As String
        ' Example: checking only chkIsBarname and chkIsShoora adds " AND ( f_lwlawtypeid=4  OR
        ' f_lwlawtypeid=3 ) ".
        If chkIsBarname.Checked = chkIsBudghe.Checked AndAlso _
        chkIsBudghe.Checked = chkIsMovafeghat.Checked AndAlso _
        chkIsMovafeghat.Checked = chkIsShoora.Checked AndAlso _
        chkIsShoora.Checked = chkIsOther.Checked Then
        Else
            v_wcLawType = ""
            If chkIsBarname.Checked Then
                v_wcLawType = " f_lwlawtypeid=4 "
            End If
            If chkIsBudghe.Checked Then
                If v_wcLawType.Trim.Equals("") Then
                    v_wcLawType = " f_lwlawtypeid=2 "
                Else
                    v_wcLawType &= " OR f_lwlawtypeid=2 "
                End If
            End If
            If chkIsMovafeghat.Checked Then
                If v_wcLawType.Trim.Equals("") Then
                    v_wcLawType = " f_lwlawtypeid=5 "
                Else
                    v_wcLawType &= " OR f_lwlawtypeid=5 "
                End If
            End If
            If chkIsOther.Checked Then
                If v_wcLawType.Trim.Equals("") Then
                    v_wcLawType = " f_lwlawtypeid=1 "
                Else
                    v_wcLawType &= " OR f_lwlawtypeid=1 "
                End If
            End If
            If chkIsShoora.Checked Then
                If v_wcLawType.Trim.Equals("") Then
                    v_wcLawType = " f_lwlawtypeid=3 "
                Else
                    v_wcLawType &= " OR f_lwlawtypeid=3 "
                End If
            End If
            If v_where.Trim.Equals("") Then
                v_where = " AND (" & v_wcLawType & ") "
            Else
                v_where &= " AND (" & v_wcLawType & ") "
            End If
        End If
        Dim v_wcTangih As String
        If chkIsSarih.Checked = chkIsZemni.Checked AndAlso _
chkIsZemni.Checked = chkIsEbham.Checked AndAlso _
chkIsEbham.Checked = chkIsErtebat.Checked Then
        Else
            v_wcTangih = ""
            If chkIsSarih.Checked Then
                v_wcTangih = " l.f_lwlawtanghihid=1 "
            End If
            If chkIsZemni.Checked Then
                If v_wcTangih.Trim.Equals("") Then
                    v_wcTangih = " l.f_lwlawtanghihid=2 "
                Else
                    v_wcTangih &= " or l.f_lwlawtanghihid=2 "
                End If
            End If
            If chkIsEbham.Checked Then
                If v_wcTangih.Trim.Equals("") Then
                    v_wcTangih = " l.f_lwlawtanghihid=3 "
                Else
                    v_wcTangih &= " or l.f_lwlawtanghihid=3 "
                End If
            End If
            If chkIsErtebat.Checked Then
                If v_wcTangih.Trim.Equals("") Then
                    v_wcTangih = " l.f_lwlawtanghihid=4 "
                Else
                    v_wcTangih &= " or l.f_lwlawtanghihid=4 "
                End If
            End If
            If v_where.Trim.Equals("") Then
                v_where = v_wcTangih
            Else
                v_where &= " and (" & v_wcTangih & ") "
            End If
        End If

        If chkIsMansookhe.Checked Then
            If v_where.Trim.Equals("") Then
                v_where = " l.f_lwlawstatusid=2 "
            Else
                v_where &= " AND l.f_lwlawstatusid=2 "
            End If
        End If
        If chkIsMotabarOnly.Checked Then
            If v_where.Trim.Equals("") Then
                v_where = " l.f_lwlawstatusid=1 "
            Else
                v_where &= " AND l.f_lwlawstatusid=1 "
            End If
        End If
        If v_where.Trim.Equals("") Then
            If chkIsLaw.Checked = chkIsRegulation.Checked Then
                v_where = " (l.ISLAW<>0 or l.ISREGULATION<>0 ) "
            ElseIf chkIsLaw.Checked Then
                v_where = " l.ISLAW<>0 "
            ElseIf chkIsRegulation.Checked Then
                v_where = " l.ISREGULATION<>0 "
            End If
        Else
            If chkIsLaw.Checked = chkIsRegulation.Checked Then
                v_where &= " AND (l.ISLAW<>0 or l.ISREGULATION<>0 ) "
            ElseIf chkIsLaw.Checked Then
                v_where &= " AND l.ISLAW<>0 "
            ElseIf chkIsRegulation.Checked Then
                v_where &= " AND l.ISREGULATION<>0 "
            End If
        End If
        ' The user filter applies only when chkShowWithUser is checked and the selected row has a
        ' non-empty usrname. A value of -1 matches every name in the list that
        ' g_UserCurr.dtUserListSameGroupWC returns; any other value matches that one name with
        ' LIKE, with quotes doubled.
        If chkShowWithUser.Checked Then
            If Not cmbUser.SelectedItem Is Nothing AndAlso Not cmbUser.SelectedValue Is Nothing AndAlso _
            cmbUser.SelectedIndex > -1 AndAlso Not sd(cmbUser.SelectedItem("usrname")).ToString.Trim.Equals("") Then
                Dim v_wcUser As String = ""
                If cmbUser.SelectedValue = -1 Then
                    v_wcUser = " p.username in (" & g_UserCurr.dtUserListSameGroupWC("usrname", True) & ") "
                Else
                    v_wcUser = " p.username like '" & sd(cmbUser.SelectedItem("usrname")).ToString.Trim.Replace("'", "''") & "' "
                End If

                If v_where.Trim.Equals("") Then
                    v_where = v_wcUser
                Else
                    v_where &= " AND " & v_wcUser
                End If
            End If
        End If
        Dim v_sql = ""
        If chkApprovedSecText.Checked = False AndAlso chkApprovedSecTextSec.Checked = False AndAlso chkApprovedBaseInfo.Checked = False Then
            ' Law-level query. It takes l.approvedate as dt (the Diff report uses
            ' APPROVEDATELast). chkIsLastSectionText chooses lwsection; otherwise lwsectionf is
            ' read.
            v_sql = " select distinct  l.caption c" & IIf(chkShowWithUser.Checked = True, "", ",p.username ") & ",l.approvedate dt,s.f_lwlawid,l.lawno,l.f_lwlawtypeid from lwlawplan p  inner join " & _
                    IIf(chkIsLastSectionText.Checked, " lwsection ", " lwsectionf ") & " s on s.id=p.f_lwlawsecid "
            v_sql &= " inner join lwlaw l on s.f_lwlawid=l.id "

            v_sql &= " where " & v_where

            v_sql &= " order by l.approvedate , l.caption "
        Else
            ' isnull turns a missing p.sectext into '' so tg reads as an empty string rather than
            ' DBNull.
            v_sql = " select distinct  l.caption c" & IIf(chkIsFehrest.Checked = True, "", ",s.FULLPATH p,s.sectiontext st,isnull(p.sectext,'') tg,s.TEXTORDER o,s.STATENO n") & IIf(chkShowWithUser.Checked = True, "", ",p.username ") & _
                                                                ",l.approvedate dt,s.id,s.f_lwlawid,l.lawno,l.f_lwlawtypeid from lwlawplan p inner join " & _
                    IIf(chkIsLastSectionText.Checked, " lwsection ", " lwsectionf ") & " s on s.id=p.f_lwlawsecid "
            v_sql &= " inner join lwlaw l on s.f_lwlawid=l.id "

            v_sql &= " where " & v_where

            v_sql &= " order by l.approvedate , l.caption " & IIf(chkIsFehrest.Checked = True, "", ",s.TEXTORDER ,s.STATENO")
        End If

        Dim dt As DataTable
        dt = getDT(v_sql, v_Name)
        ' Reported back through the ByRef argument and shown beside the node caption.
        a_secCount = dt.Rows.Count
        Dim v_sectext As String = ""
        Dim v_tg As String = ""
        For Each drv As DataRowView In dt.DefaultView
            v_sectext = "<p style=""border-style: solid"">"
            Dim v_lawIdTmp As String = ""
            Dim v_idLaw As String = " id=""lawId" & drv("f_lwlawid").ToString.Trim & "t" & drv("f_lwlawtypeid").ToString.Trim & """"
            If chkApprovedSecText.Checked = False AndAlso chkApprovedSecTextSec.Checked = False AndAlso chkApprovedBaseInfo.Checked = False Then
                v_lawIdTmp = " lawId" & drv("f_lwlawid").ToString.Trim & """"
            Else
                v_lawIdTmp = " id=""secId" & drv("Id").ToString.Trim & "lawId" & drv("f_lwlawid").ToString.Trim
            End If

            ' Header-only output for fehrest mode and for the law-level query, since that query
            ' returns none of the p, st or tg columns.
            If chkIsFehrest.Checked = True OrElse chkIsFehrestPrim.Checked = True OrElse chkIsFehrestSec.Checked = True OrElse Not (chkApprovedBaseInfo.Checked OrElse chkApprovedSecText.Checked OrElse chkApprovedSecTextSec.Checked) Then

                v_sectext = v_sectext & "<p dir=""rtl""style=""color:Blue""" & v_idLaw & " ><b>عنوان قانون: </b>" & drv("c") & "<br/><b> تاريخ تصويب: </b>" & drv("dt") & "<b>" & " شماره شناسنامه:" & "</b>" & sd(drv("lawno")).ToString.Trim & "</p>"

            Else
                If chkApprovedBaseInfo.Checked Then
                    v_sectext = v_sectext & "<p dir=""rtl""style=""color:blue""" & v_idLaw & " ><b>عنوان قانون: </b>" & drv("c") & "<br/><b> تاريخ تصويب: </b>" & drv("dt") & "<b>" & " شماره شناسنامه:" & "</b>" & sd(drv("lawno")).ToString.Trim & "</p>"
                End If
                If chkApprovedSecText.Checked OrElse chkApprovedSecTextSec.Checked Then
                    ' tg is the text stored with the plan link. When it is not empty it goes into
                    ' the id after "tgtgtgId" and is shown in a green paragraph. btnPlan_Click,
                    ' btnApproved_Click and btnNaskh_Click split the id on that marker to get it
                    ' back, e.g. "secId301lawId15tgtgtgIdabc".
                    v_tg = sd(drv("tg")).ToString.Trim
                    If v_tg.Equals("") Then
                        v_lawIdTmp = v_lawIdTmp & """"
                    Else
                        ' "&" is escaped first so the entities added after it are not escaped
                        ' twice. The escaping keeps quotes and angle brackets in the text from
                        ' ending the attribute; the browser decodes them again when Id is read.
                        v_lawIdTmp = v_lawIdTmp & "tgtgtgId" & v_tg.Replace("&", "&amp;").Replace("""", "&quot;").Replace("<", "&lt;").Replace(">", "&gt;") & """"
                        ' The green paragraph uses the unescaped text, so it renders as HTML.
                        v_tg = "<p  dir=""rtl""style=""color:yellow;background-color:green;border-style: solid""><b> تقطيع:</b><br/>" & v_tg & "</p>"
                    End If
                    If chkShowWithUser.Checked Then
                        v_sectext = v_sectext & "<p dir=""rtl"" style=""background-color:yellow""" & v_lawIdTmp & "><b>" & drv("p") & "</b>:<br/>" & drv("st") & v_tg & "</p>"
                    Else
                        ' The user name is left out when the current user isUserMojriOnly, the
                        ' row's user differs from the current user (trimmed, case-insensitive),
                        ' and hasUserAccess is false for that user. In every other case it is
                        ' shown in parentheses.
                        v_sectext = v_sectext & "<p dir=""rtl"" style=""background-color:yellow""" & v_lawIdTmp & "><b>" & drv("p") & IIf(g_UserCurr.isUserMojriOnly AndAlso Not sd(drv("username")).ToString.ToLower.Trim.Equals(g_UserCurr.usrname.ToLower.Trim) AndAlso Not NORVEVIATanghihCommon.hasUserAccess(sd(drv("username")).ToString), "", "(" & drv("username") & ")") & "</b>:<br/>" & drv("st") & v_tg & "</p>"
                    End If
                Else
                    If chkShowWithUser.Checked Then
                        v_sectext = v_sectext & "<p dir=""rtl"" style=""background-color:yellow""" & v_lawIdTmp & "><b>" & drv("p") & "</b>:<br/></p>"
                    Else
                        v_sectext = v_sectext & "<p dir=""rtl"" style=""background-color:yellow""" & v_lawIdTmp & "><b>" & drv("p") & IIf(g_UserCurr.isUserMojriOnly AndAlso Not sd(drv("username")).ToString.ToLower.Trim.Equals(g_UserCurr.usrname.ToLower.Trim) AndAlso Not NORVEVIATanghihCommon.hasUserAccess(sd(drv("username")).ToString), "", "(" & drv("username") & ")") & "</b>:<br/></p>"
                    End If
                End If
            End If
            ' Closes the bordered outer paragraph for this row.
            v_sectext = v_sectext & "</p>"
            sb.Append(v_sectext)
        Next
        getPlanSectionText = sb.ToString

    End Function
    ''' <summary>
    ''' Builds the plan tree recursively. At the top (a_dt Nothing) it loads every plan through
    ''' getPlanDTSec and uses the lowest planlevel from 1 to 20 that has rows as the roots. Deeper
    ''' calls receive the parent's table with its view filtered to that parent's children. When no
    ''' level from 1 to 20 has rows, the filter stays at planlevel=20 and no node is added.
    ''' </summary>
    Private Sub getPlanTree(ByVal a_dt As DataTable, ByRef a_nod As PlanNode)
        Dim v_Name As String = vp_callerName & Me.Name & ".getPlanTree"
        Dim a_dtTmp As DataTable = a_dt
        If a_dt Is Nothing Then
            a_dtTmp = NORVEVIATanghihCommon.getPlanDTSec(v_Name)
        End If
        ' Child lookups filter this separate copy, so the view being looped over below is not
        ' refiltered during the loop. Copy starts with an unfiltered view, so every row is
        ' available for the lookup.
        Dim a_dtSub As DataTable = a_dtTmp.Copy
        Dim nod As PlanNode

        Dim v_level As Integer = 1

        If a_dt Is Nothing Then
            For v_level = 1 To 20
                a_dtTmp.DefaultView.RowFilter = "planlevel=" & v_level.ToString.Trim
                If a_dtTmp.DefaultView.Count > 0 Then
                    Exit For
                End If
            Next
        End If
        For Each drv As DataRowView In a_dtTmp.DefaultView
            nod = New PlanNode()
            nod.id = CInt(drv("id"))
            nod.caption = CStr(drv("caption"))
            nod.plantype = CInt(drv("plantype"))
            nod.f_parentid = CInt(drv("f_parentid"))
            nod.desc1 = sd(drv("desc1"))
            nod.hierarchy = sd(drv("hierarchy"))
            nod.planlevel = CInt(drv("planlevel"))
            nod.lawsecId = sd(drv("lawsecId"))
            nod.Tag = ""
            ' Children are rows whose f_parentid equals this row's id; the recursion fills nod
            ' before nod is attached to its parent.
            a_dtSub.DefaultView.RowFilter = "f_parentid=" & drv("id").ToString.Trim
            If a_dtSub.DefaultView.Count > 0 Then
                getPlanTree(a_dtSub, nod)
            End If
            ' Nothing means top level, so the node goes straight into tv1.
            If a_nod Is Nothing Then
                Me.tv1.Nodes.Add(nod)
            Else
                a_nod.Nodes.Add(nod)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Applies the current user's rights to the form's controls and menus. On failure a message is
    ''' shown and the form keeps loading.
    ''' </summary>
    Private Sub frmPlanApprovalsRpt_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            g_UserCurr.setTrustyFormCTLs(Me, Me.Name)
            g_UserCurr.setTrustyFormMenues(Me, Me.Name)
        Catch ex As Exception
            MsgBox("خطا در دسترسي ها!!!" & vbCrLf & "جهت جلوگيري از مشکلات حتما به مدير سامانه اطلاع دهيد" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "")
        End Try
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Fills the tree and the user combo and clears the browser; Load does not call it.
    ''' </summary>
    Public Sub init()
        WaitCursor(Me)
        Me.tv1.Nodes.Clear()
        Dim pn As PlanNode = Nothing
        getPlanTree(Nothing, pn)
        Application.DoEvents()
        DisplayHtml("", Me.wb1, True, Me.v_IEDoc)
        loadData()
        DefCursor(Me)
    End Sub

    ''' <summary>
    ''' Binds cmbUser to the user list with usrcap shown and id as the value. The -1 index leaves no
    ''' user selected, so getPlanSectionText adds no user filter until one is chosen.
    ''' </summary>
    Private Sub loadData()
        Try
            cmbUser.DisplayMember = "usrcap"
            cmbUser.ValueMember = "id"
            cmbUser.DataSource = g_UserCurr.dtUserListAccessed
            cmbUser.SelectedIndex = -1
            cmbUser.Visible = chkShowWithUser.Checked


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "")
        End Try
    End Sub

    ''' <summary>
    ''' Clears the cached HTML and the browser, then rebuilds the report for the selected node with
    ''' the current filters.
    ''' </summary>
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        Dim plnCurr As PlanNode = CType(tv1.SelectedNode, PlanNode)
        If plnCurr Is Nothing Then Exit Sub
        plnCurr.Tag = ""
        DisplayHtml("", Me.wb1, False, Me.v_IEDoc)
        Application.DoEvents()
        afterSelectNode(plnCurr)

        btnRefresh.Enabled = False

    End Sub
    ''' <summary>
    ''' Any change among these filters enables Refresh. When a fehrest box is checked, the three
    ''' text options are cleared and chkShowWithUser is set, because fehrest mode renders headers
    ''' only. The flag stops the handler fired by those changes from clearing the fehrest boxes
    ''' again.
    ''' </summary>
    Private Sub chkIsFehrest_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIsFehrest.CheckedChanged, chkIsFehrestSec.CheckedChanged, chkIsFehrestPrim.CheckedChanged, _
                                     chkIsZemni.CheckedChanged, chkIsOther.CheckedChanged, chkIsSarih.CheckedChanged, chkIsShoora.CheckedChanged, chkIsMovafeghat.CheckedChanged, chkIsMansookhe.CheckedChanged, chkIsMotabarOnly.CheckedChanged, chkIsBarname.CheckedChanged, chkIsBudghe.CheckedChanged, chkIsErtebat.CheckedChanged, chkIsEbham.CheckedChanged

        If v_ignoreCheckedChange Then Exit Sub
        If chkIsFehrest.Checked OrElse chkIsFehrestPrim.Checked OrElse chkIsFehrestSec.Checked Then
            v_ignoreCheckedChange = True

            chkApprovedBaseInfo.Checked = False
            chkApprovedSecText.Checked = False
            chkApprovedSecTextSec.Checked = False
            chkShowWithUser.Checked = True

            v_ignoreCheckedChange = False
            ' Updated here because, with the flag set, the other handler returned before reaching
            ' its own cmbUser line.
            cmbUser.Visible = chkShowWithUser.Checked

        End If
        btnRefresh.Enabled = True
    End Sub
    ''' <summary>
    ''' The reverse rule: checking any text option, or unchecking chkShowWithUser, clears all three
    ''' fehrest boxes, with the flag blocking the handler above. Every box in this list also enables
    ''' Refresh and updates the visibility of cmbUser.
    ''' </summary>
    Private Sub chkApprovedBaseInfo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIsDeleted.CheckedChanged, chkIsNoteDeleted.CheckedChanged, chkApprovedBaseInfo.CheckedChanged, chkApprovedSecText.CheckedChanged, chkApprovedSecTextSec.CheckedChanged, chkIsColoring.CheckedChanged, _
         chkIsNasekh.CheckedChanged, chkIsNote.CheckedChanged, chkIsNumbering.CheckedChanged, chkIsAddress.CheckedChanged, chkShowWithUser.CheckedChanged
        If v_ignoreCheckedChange Then Exit Sub
        If chkApprovedBaseInfo.Checked OrElse chkApprovedSecText.Checked OrElse chkApprovedSecTextSec.Checked OrElse Not chkShowWithUser.Checked Then
            v_ignoreCheckedChange = True

            chkIsFehrest.Checked = False
            chkIsFehrestPrim.Checked = False
            chkIsFehrestSec.Checked = False

            v_ignoreCheckedChange = False

        End If
        btnRefresh.Enabled = True
        cmbUser.Visible = chkShowWithUser.Checked
    End Sub
    ''' <summary>
    ''' Date edits only enable Refresh; the dates are read when the report is rebuilt.
    ''' </summary>
    Private Sub txtDateF_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDateF.TextChanged, txtDateFCode.TextChanged
        btnRefresh.Enabled = True
    End Sub
    ''' <summary>
    ''' Same for the To dates and the law number.
    ''' </summary>
    Private Sub txtDateTo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDateTo.TextChanged, txtLawNo.TextChanged, txtDateTCode.TextChanged

        btnRefresh.Enabled = True
    End Sub

    ''' <summary>
    ''' Tracks the clicked element. It puts back the previous element's saved style, saves the new
    ''' element's style, and draws a dotted green border on it when its id starts with "secId" or
    ''' "lawId".
    ''' </summary>
    Private Sub v_IEDoc_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.HtmlElementEventArgs) Handles v_IEDoc.Click
        If (v_IEDoc Is Nothing) Then Exit Sub
        Dim v_currElementTmp As HtmlElement = v_IEDoc.GetElementFromPoint(e.ClientMousePosition)
        If v_currElement Is v_currElementTmp Then
        Else
            ' Clicking a different element clears the clipboard, so text left there from an
            ' earlier element is not read back by the Copy and GetText pair in the plan and
            ' approve buttons.
            Clipboard.Clear()
        End If
        If Not v_currElement Is Nothing AndAlso Not sd(v_currElement.Style).Trim.Equals(sd(v_currElmStyle).Trim) Then
            v_currElement.Style = v_currElmStyle
        End If
        v_currElement = v_currElementTmp
        ' Saved before any highlight is drawn, so the next click can restore the element's own
        ' style.
        v_currElmStyle = v_currElement.Style
        ' "mmbody" and empty ids are excluded; only the first five characters of the id pick the
        ' element kind.
        If Not sd(v_currElement.Id).ToString.Trim.Equals("mmbody") AndAlso _
        Not sd(v_currElement.Id).ToString.Trim.Equals("") AndAlso _
        ((Strings.Left(sd(v_currElement.Id).ToString.Trim, 5).Equals("secId")) Or _
        (Strings.Left(sd(v_currElement.Id).ToString.Trim, 5).Equals("lawId"))) AndAlso _
        Not sd(v_currElement.Style).Equals("border-style: dotted solid;border-color: green;") Then
            v_currElement.Style = "border-style: dotted solid;border-color: green;"
        End If

    End Sub
    ''' <summary>
    ''' Shared by btnPlanPrim (planState 1) and btnPlanSec (planState 2). It needs a section
    ''' element. It takes the selected text, or the stored tg text when nothing is selected, asks
    ''' for confirmation, and opens frmPlan for the section.
    ''' </summary>
    Private Sub btnPlan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPlanPrim.Click, btnPlanSec.Click

        If Not v_currElement Is Nothing AndAlso _
        Not sd(v_currElement.Id).ToString.Trim.Equals("mmbody") AndAlso _
        Not sd(v_currElement.Id).ToString.Trim.Equals("") AndAlso _
        (Strings.Left(sd(v_currElement.Id).ToString.Trim, 5).Equals("secId")) Then
        Else
            MsgBox("هيچ بندي براي اختصاص کد بدرستي مشخص نشده است", MsgBoxStyle.Critical, "انتخاب صحيح ماده،تبصره،بند و ...")
            Exit Sub
        End If
        Dim v_selectedText As String
        ' Copies the browser selection to the clipboard so GetText can read it; the result is
        ' empty when nothing is selected.
        wb1.Document.ExecCommand("Copy", True, 0)
        v_selectedText = Clipboard.GetText

        Dim v_tmp, v_dat(), v_dat2() As String
        Dim v_lawId As String = ""
        Try
            ' Clipboard.Clear throws when the clipboard cannot be opened, so failures are ignored
            ' here.
            Clipboard.Clear()
        Catch ex As Exception

        End Try
        v_tmp = sd(v_currElement.Id)
        If v_tmp.Trim.Equals("") Then
            Exit Sub
        End If
        ' Example: "secId301lawId15tgtgtgIdabc" splits into "secId301" and "15tgtgtgIdabc".
        ' "secId301" then gives section "301", and the suffix gives law "15" and text "abc".
        v_dat = Split(v_tmp, "lawId")
        v_lawId = ""
        v_dat2 = Split(v_dat(0), "secId")
        Dim v_sectext As String = ""
        If v_dat(1).Contains("tgtgtgId") Then
            Dim v_dat3() As String = Split(v_dat(1), "tgtgtgId")
            v_lawId = Val(v_dat3(0))
            v_sectext = sd(v_dat3(1))
            If sd(v_selectedText).ToString.Trim.Equals("") Then
                v_selectedText = v_sectext
            End If
        Else
            v_lawId = Val(v_dat(1))
        End If


        ' The prompt shows up to 3000 characters of the chosen text and 300 of the element text;
        ' any answer but Yes cancels. With no text at all, no prompt is shown.
        If Not sd(v_selectedText).Trim.Equals("") Then
            If MsgBox("آيا از انتخاب متن زير " & vbCrLf & mmLeft(v_selectedText, 3000) & vbCrLf & " از متن کامل" & vbCrLf & mmLeft(sd(v_currElement.InnerText), 300) & " ........ " & vbCrLf & " مطمئن هستيد ؟ ", MsgBoxStyle.YesNo, "انتخاب متن") <> MsgBoxResult.Yes Then
                Exit Sub
            End If

        End If
        Dim v_planState As Integer = 0
        If sender Is btnPlanPrim Then
            v_planState = 1
        ElseIf sender Is btnPlanSec Then
            v_planState = 2
        End If
        ' The section id comes from the part after "secId", and the whole inner HTML of the
        ' element goes to frmPlan.
        showPlan(CDec(v_dat2(1)), v_selectedText, sd(v_currElement.InnerHtml), v_planState)
    End Sub
    ''' <summary>
    ''' Opens frmPlan as an MDI child of this form's parent and fills it with the section id, the
    ''' chosen text, the live element and the plan state. The section's HTML is shown in its
    ''' wbSecText.
    ''' </summary>
    Private Sub showPlan(ByVal a_secId As Decimal, ByVal a_selectedText As String, ByVal a_secText As String, ByVal a_planState As Integer)
        Dim v_Name = vp_callerName & Me.Name & ".showPlan.secId." & a_secId.ToString.Trim
        v_frmPlanSelect = New frmPlan
        v_frmPlanSelect.MdiParent = Me.MdiParent
        v_frmPlanSelect.v_callerName = v_Name & "."
        v_frmPlanSelect.v_lawSecId = a_secId.ToString.Trim
        v_frmPlanSelect.txtSelectedText.Text = a_selectedText

        v_frmPlanSelect.v_lawSecText = a_selectedText
        v_frmPlanSelect.v_elm = v_currElement
        v_frmPlanSelect.v_planState = a_planState
        v_frmPlanSelect.v_ignoreElementEditing = True
        Dim v_sectext As String = ""
        v_sectext = "<p dir=""rtl"">" & a_secText & "</p>"

        DisplayHtml(v_sectext, v_frmPlanSelect.wbSecText, True)
        v_frmPlanSelect.Show()
    End Sub
    ''' <summary>
    ''' Works on a section or a law element. For a law element the section id stays 0. For
    ''' "lawId15t2" the law id comes from "15t2" split on "t", giving 15. For a section, Val stops
    ''' at the first non-digit, so "15tgtgtgIdabc" gives 15.
    ''' </summary>
    Private Sub AddNote2LawSec()
        If v_currElement Is Nothing OrElse _
                sd(v_currElement.Id).ToString.Trim.Equals("mmbody") OrElse _
                sd(v_currElement.Id).ToString.Trim.Equals("") OrElse _
                Not (Strings.Left(sd(v_currElement.Id).ToString.Trim, 5).Equals("secId") OrElse Strings.Left(sd(v_currElement.Id).ToString.Trim, 5).Equals("lawId")) Then

            MsgBox("انتخاب براي يادداشت ها بدرستي مشخص نشده است", MsgBoxStyle.Critical, "انتخاب صحيح مصوبه ، ماده،تبصره،بند و ...")
            Exit Sub
        End If
        Dim v_IsSection As Boolean = True
        If Strings.Left(sd(v_currElement.Id).ToString.Trim, 5).Equals("lawId") Then
            v_IsSection = False
        End If

        Dim v_tmp, v_dat(), v_dat2() As String, v_lawId As Decimal = 0
        v_tmp = sd(v_currElement.Id)
        If v_tmp.Trim.Equals("") Then
            Exit Sub
        End If
        Dim v_ElmId As Decimal = 0
        If v_IsSection Then
            v_dat = Split(v_tmp, "lawId")
            v_dat2 = Split(v_dat(0), "secId")
            v_lawId = Val(v_dat(1))
            v_ElmId = Val(v_dat2(1))
        Else
            v_dat = Split(v_tmp, "lawId")
            v_dat2 = Split(v_dat(1), "t")
            v_lawId = Val(v_dat2(0))
        End If
        ' The label carries both ids, e.g. "….AddNote2LawSec.secId.301.lawId.15".
        Dim v_Name = vp_callerName & Me.Name & ".AddNote2LawSec.secId." & v_ElmId.ToString.Trim & ".lawId." & v_lawId
        Dim frmNT As New frmLawNoteList
        frmNT.v_lawId = v_lawId
        frmNT.v_callerName = v_Name & "."
        frmNT.v_lawSecId = v_ElmId
        frmNT.MdiParent = Me.MdiParent
        frmNT.Show()

    End Sub
    Private Sub btnAddNote_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddNote.Click
        AddNote2LawSec()
    End Sub
    ''' <summary>
    ''' Only a law header element is accepted. The law's current f_lwlawtypeid is read and
    ''' frmApprovalType opens with it, the law id and the element.
    ''' </summary>
    Private Sub btnChangeType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangeType.Click
        If v_currElement Is Nothing OrElse _
        sd(v_currElement.Id).ToString.Trim.Equals("mmbody") OrElse _
        sd(v_currElement.Id).ToString.Trim.Equals("") OrElse _
        Not (Strings.Left(sd(v_currElement.Id).ToString.Trim, 5).Equals("lawId")) Then

            MsgBox("هيچ مصوبه اي براي ثبت نوع مصوبه بدرستي مشخص نشده است", MsgBoxStyle.Critical, "انتخاب صحيح ماده،تبصره،بند و ...")
            Exit Sub
        End If


        Dim v_tmp, v_dat(), v_dat2() As String, v_lawId As String = ""
        v_tmp = sd(v_currElement.Id)
        If v_tmp.Trim.Equals("") Then
            Exit Sub
        End If
        v_dat = Split(v_tmp, "lawId")
        ' "lawId15t2" splits to "15t2", then to "15" and "2"; an empty first part means the id
        ' carried no law number.
        v_dat2 = Split(v_dat(1), "t")
        v_lawId = v_dat2(0)
        If v_dat2(0).Trim.Equals("") Then
            MsgBox("اطلاعات شناسه مصوبه خالي ميباشد", MsgBoxStyle.Critical, "")
            Exit Sub
        End If
        Dim v_Name = vp_callerName & Me.Name & ".btnChangeType.lawId." & v_lawId

        Dim dtTmp As DataTable
        ' Val and the invariant culture turn the id text into a plain number before it goes into
        ' the SQL.
        dtTmp = getDT("select f_lwlawtypeid from lwlaw where id=" & Val(v_lawId.Trim).ToString(System.Globalization.CultureInfo.InvariantCulture), v_Name & ".getLawRecord")
        If dtTmp Is Nothing OrElse dtTmp.Rows.Count = 0 Then
            MsgBox("اطلاعات شناسه مصوبه صحيح نميباشد و يا دريافت اطلاعات کامل نميباشد لطفا مجددا عمليات را تکرار نماييد", MsgBoxStyle.Critical, "")
            Exit Sub
        End If
        Dim frmAT As New frmApprovalType
        frmAT.MdiParent = Me.MdiParent

        ' A null or blank type is passed as 0; otherwise the stored value is passed.
        frmAT.LawTypeCurr = IIf(sd(dtTmp.Rows(0)(0)).ToString.Trim.Equals(""), 0, dtTmp.Rows(0)(0))
        frmAT.v_callerName = v_Name & frmAT.LawTypeCurr & "."
        frmAT.lawElement = v_currElement
        frmAT.v_lawId = v_lawId
        frmAT.Show()
        DefCursor(Me)
    End Sub
    ''' <summary>
    ''' Opens frmApprovalTanghih for a section or law element. Errors in the Try block are shown in
    ''' a message box, after which both cursors are reset.
    ''' </summary>
    Private Sub btnNaskh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNaskh.Click
        If v_currElement Is Nothing OrElse _
        sd(v_currElement.Id).ToString.Trim.Equals("mmbody") OrElse _
        sd(v_currElement.Id).ToString.Trim.Equals("") OrElse _
        Not (Strings.Left(sd(v_currElement.Id).ToString.Trim, 5).Equals("secId") OrElse Strings.Left(sd(v_currElement.Id).ToString.Trim, 5).Equals("lawId")) Then

            MsgBox("انتخاب براي يادداشت ها بدرستي مشخص نشده است", MsgBoxStyle.Critical, "انتخاب صحيح مصوبه ، ماده،تبصره،بند و ...")
            Exit Sub
        End If

        WaitCursor(Me.MdiParent)
        WaitCursor(Me)
        Try

            Dim v_IsSection As Boolean = True
            If Strings.Left(sd(v_currElement.Id).ToString.Trim, 5).Equals("lawId") Then
                v_IsSection = False
            End If

            Dim v_tmp, v_dat(), v_dat2() As String
            Dim v_lawId As Decimal = 0, v_secIdNumeric As Decimal = 0
            v_tmp = sd(v_currElement.Id)
            If v_tmp.Trim.Equals("") Then
                Exit Sub
            End If
            Dim v_textTaghti As String = ""
            If v_IsSection Then
                v_dat = Split(v_tmp, "lawId")
                v_dat2 = Split(v_dat(0), "secId")
                v_secIdNumeric = Val(v_dat2(1))

                ' A tgtgtgId suffix means stored text exists. The form's chkIsTaghti is then
                ' checked, and the text is passed in and shown in wbTaghti.
                If v_dat(1).Contains("tgtgtgId") Then
                    Dim v_dat3() As String = Split(v_dat(1), "tgtgtgId")
                    v_lawId = Val(v_dat3(0))
                    v_textTaghti = sd(v_dat3(1))
                Else
                    v_lawId = Val(v_dat(1))
                End If

            Else
                v_dat = Split(v_tmp, "lawId")
                v_dat2 = Split(v_dat(1), "t")
                v_lawId = Val(v_dat2(0))
            End If

            Dim v_Name = vp_callerName & Me.Name & ".btnNaskh.lawId." & v_lawId & ".secId." & v_secIdNumeric
            Dim frmAT As New frmApprovalTanghih
            WaitCursor(frmAT)
            ' The inverse of chkIsLastSectionText, which in getPlanSectionText chooses lwsectionf
            ' over lwsection.
            frmAT.v_isFirstSectionText = Not chkIsLastSectionText.Checked
            frmAT.v_lawId = v_lawId
            frmAT.v_lawSecId = v_secIdNumeric
            ' Reads the selected tree node; with no node selected this throws and the Catch below
            ' reports it.
            frmAT.v_lwplanId = CType(Me.tv1.SelectedNode, PlanNode).id.ToString.Trim
            If v_textTaghti.Equals("") Then
                frmAT.chkIsTaghti.Checked = False
            Else
                frmAT.chkIsTaghti.Checked = True
                frmAT.v_lwTaghtiDesc = v_textTaghti
                DisplayHtml("<p dir=""rtl""> " & v_textTaghti & " </p>", frmAT.wbTaghti, True)
            End If

            frmAT.v_lawIdOld = v_lawId
            frmAT.v_lawSecIdOld = v_secIdNumeric
            frmAT.v_callerName = v_Name & "."
            frmAT.Show()
            Application.DoEvents()
            frmAT.MdiParent = g_mdiForm

            Dim dtlwLawStatus As DataTable = NORVEVIATanghihCommon.getDTLawStatus(v_Name & ".")
            Dim dtlwLawTanghih As DataTable = NORVEVIATanghihCommon.getDTLawTanghih(v_Name & ".")
            setCombo(frmAT.cmblwLawStatus, dtlwLawStatus, "caption", "id")
            setCombo(frmAT.cmblwLawTanghih, dtlwLawTanghih, "caption", "id")
            ' Both combos start with nothing selected.
            frmAT.cmblwLawTanghih.SelectedIndex = -1
            frmAT.cmblwLawStatus.SelectedValue = -1
            DisplayHtml("<p dir=""rtl"">" & v_currElement.InnerHtml & "</p>", frmAT.wb1, True)
            frmAT.v_secCapText = v_currElement.InnerHtml
            ' Called last, after the law, section and plan ids and the text fields have been set.
            frmAT.fetchNoteList()
            DefCursor(frmAT)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "")
        End Try
        DefCursor(Me.MdiParent)
        DefCursor(Me)
    End Sub
    ''' <summary>
    ''' Shows the full text of the element's law in wb2 through getLawBodyHTML, parsing the id the
    ''' same way as AddNote2LawSec.
    ''' </summary>
    Private Sub btnViewMatn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewMatn.Click
        If v_currElement Is Nothing OrElse _
                sd(v_currElement.Id).ToString.Trim.Equals("mmbody") OrElse _
                sd(v_currElement.Id).ToString.Trim.Equals("") OrElse _
                Not (Strings.Left(sd(v_currElement.Id).ToString.Trim, 5).Equals("secId") OrElse Strings.Left(sd(v_currElement.Id).ToString.Trim, 5).Equals("lawId")) Then

            MsgBox("انتخاب براي يادداشت ها بدرستي مشخص نشده است", MsgBoxStyle.Critical, "انتخاب صحيح مصوبه ، ماده،تبصره،بند و ...")
            Exit Sub
        End If
        WaitCursor(Me.MdiParent)
        WaitCursor(Me)
        Try

            Dim v_IsSection As Boolean = True
            If Strings.Left(sd(v_currElement.Id).ToString.Trim, 5).Equals("lawId") Then
                v_IsSection = False
            End If

            Dim v_tmp, v_dat(), v_dat2() As String
            Dim v_lawId As Decimal = 0, v_secIdNumeric As Decimal = 0
            v_tmp = sd(v_currElement.Id)
            If v_tmp.Trim.Equals("") Then
                Exit Sub
            End If
            If v_IsSection Then
                v_dat = Split(v_tmp, "lawId")
                v_dat2 = Split(v_dat(0), "secId")
                v_lawId = Val(v_dat(1))
                v_secIdNumeric = Val(v_dat2(1))
            Else
                v_dat = Split(v_tmp, "lawId")
                v_dat2 = Split(v_dat(1), "t")
                v_lawId = Val(v_dat2(0))
            End If

            DisplayHtml(getLawBodyHTML(v_lawId), Me.wb2, True)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "")
        End Try
        DefCursor(Me.MdiParent)
        DefCursor(Me)
    End Sub
    ''' <summary>
    ''' Like btnRefresh_Click, but rebuilds the selected node with the Diff report.
    ''' </summary>
    Private Sub btnDiffSecList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDiffSecList.Click
        Dim plnCurr As PlanNode = CType(tv1.SelectedNode, PlanNode)
        If plnCurr Is Nothing Then Exit Sub

        plnCurr.Tag = ""
        DisplayHtml("", Me.wb1, False, Me.v_IEDoc)
        Application.DoEvents()
        afterSelectNodeDiff(plnCurr)

        btnRefresh.Enabled = False

    End Sub
    ''' <summary>
    ''' Opens frmTaskRefer modally; nothing from this form is passed to it.
    ''' </summary>
    Private Sub cntMnuPlnRpt_sendPlanInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMnuPlnRpt_sendPlanInfo.Click
        Dim f As New frmTaskRefer
        f.ShowDialog()
    End Sub
    ''' <summary>
    ''' Depth-first search in tree order from a_node (or from the roots when a_node is Nothing). The
    ''' first node whose id equals Val(a_planId) becomes tv1's selection and is returned. An empty
    ''' or non-positive id returns Nothing at once; "12abc" matches id 12.
    ''' </summary>
    Public Function selectPlan(ByVal a_node As PlanNode, ByVal a_planId As String) As PlanNode
        Dim nc As TreeNodeCollection
        If a_planId.Trim.Equals("") OrElse _
        Val(a_planId) <= 0 Then
            Return Nothing
        End If
        If a_node Is Nothing Then
            nc = Me.tv1.Nodes
        Else
            nc = a_node.Nodes
        End If
        For Each nodTmp As PlanNode In nc
            If nodTmp.id = Val(a_planId) Then
                Me.tv1.SelectedNode = nodTmp
                Return nodTmp
            End If
            If nodTmp.GetNodeCount(False) > 0 Then
                Dim nodTmp2 As PlanNode = selectPlan(nodTmp, a_planId)
                If Not nodTmp2 Is Nothing Then
                    Return nodTmp2
                End If
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Like btnPlan_Click, but opens frmNORVEVIALawPlanApproving modally. It passes the selected
    ''' plan's id and caption, the section id text and the chosen text, and shows the element's HTML
    ''' in the dialog.
    ''' </summary>
    Private Sub btnApproved_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApproved.Click
        If v_currElement Is Nothing OrElse _
        sd(v_currElement.Id).ToString.Trim.Equals("mmbody") OrElse _
        sd(v_currElement.Id).ToString.Trim.Equals("") OrElse _
        Not (Strings.Left(sd(v_currElement.Id).ToString.Trim, 5).Equals("secId")) Then

            MsgBox("هيچ بندي براي تاييد بدرستي مشخص نشده است", MsgBoxStyle.Critical, "انتخاب صحيح ماده،تبصره،بند و ...")
            Exit Sub
        End If
        Dim v_selectedText As String
        wb1.Document.ExecCommand("Copy", True, 0)
        v_selectedText = Clipboard.GetText

        Dim v_tmp, v_dat(), v_dat2() As String
        Dim v_lawId As String = ""
        Try
            Clipboard.Clear()
        Catch ex As Exception

        End Try
        v_tmp = sd(v_currElement.Id)
        If v_tmp.Trim.Equals("") Then
            Exit Sub
        End If
        v_dat = Split(v_tmp, "lawId")
        v_lawId = ""
        v_dat2 = Split(v_dat(0), "secId")
        Dim v_sectext As String = ""
        ' The stored tg text takes the place of the selection when nothing was selected, as in
        ' btnPlan_Click.
        If v_dat(1).Contains("tgtgtgId") Then
            Dim v_dat3() As String = Split(v_dat(1), "tgtgtgId")

            v_lawId = Val(v_dat3(0))
            v_sectext = sd(v_dat3(1))
            If sd(v_selectedText).ToString.Trim.Equals("") Then
                v_selectedText = v_sectext
            End If
        Else
            v_lawId = Val(v_dat(1))
        End If

        If Not sd(v_selectedText).Trim.Equals("") Then
            If MsgBox("آيا از انتخاب متن زير " & vbCrLf & mmLeft(v_selectedText, 3000) & vbCrLf & " از متن کامل" & vbCrLf & mmLeft(sd(v_currElement.InnerText), 300) & " ........ " & vbCrLf & " مطمئن هستيد ؟ ", MsgBoxStyle.YesNo, "انتخاب متن") <> MsgBoxResult.Yes Then
                Exit Sub
            End If

        End If
        Dim f As New frmNORVEVIALawPlanApproving
        Dim pn As PlanNode = CType(Me.tv1.SelectedNode, PlanNode)
        f.Text = f.Text & " (" & pn.caption & ") "
        f.vp_planId = pn.id
        f.vp_lwlawsecid = v_dat2(1)
        f.vp_sectext = v_selectedText

        ' A copy of the permission table is bound, so changes made through the dialog's combo stay
        ' off the table g_UserCurr returns. The first permission is preselected.
        setCombo(f.cmbLawPlanApprovingPermission, g_UserCurr.dtApprovedPlanPermission().Copy, "fa", "en")
        f.cmbLawPlanApprovingPermission.SelectedIndex = 0

        DisplayHtml(v_currElement.InnerHtml, f.wb1, True)
        f.ShowDialog()
    End Sub
End Class
