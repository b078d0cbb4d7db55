' Builds a search over lwlaw records joined to their lwsection rows, binds the results to dgv1,
' and shows the selected record's HTML body in wb1 with search words and plan keywords
' highlighted. search assembles one SQL WHERE clause step by step from the form's text, scope,
' type, date, number, plan, user and related-record controls, then picks one of several query
' shapes from the two plan checkboxes. The grid event handlers all send a row index to
' showContentText. showContentText uses the shared fields v_rowIndx and v_ignoreCellChange to skip
' repeat loads and loads caused by rebinding. Small helpers supply the current plan id, a quoted
' value list for IN clauses, and section topic text.
Partial Public Class frmApprovalsPlaning
    Inherits System.Windows.Forms.Form

    Private Sub search(ByVal a_isPlanList As Boolean, ByVal a_isApprovedRelated As Boolean)
        ' v_caller becomes a tag built from the options in effect, such as the plan caption,
        ' search text and law numbers, and is passed with every query as its caller argument.
        Dim v_caller As String = v_callerName & Me.Name & ".search"
        If a_isPlanList = True Then
            v_caller = v_caller & ".plnList" & getPlanCurrCap(Me.cmbPlan)
        End If
        If Me.cmnuSearchOptions_AllAbleWords.Checked = True Then
            v_caller = v_caller & ".AllAbleWords."

        End If
        If Me.cmnuSearchOptions_WordMeans.Checked = True Then
            v_caller = v_caller & ".WordMeans."
        End If
        ' -2 never equals a real row index or -1, so the first row chosen after a new search
        ' always passes the repeat check in showContentText.
        v_rowIndx = -2
        Call WaitCursor(Me)
        Dim v_dtList As DataTable
        Dim v_qrWhere As String = ""
        Dim v_qrContW As String = ""
        Try

            ' Search text without a chosen scope is rejected before any query runs. The cursor is
            ' restored here because the Exit Sub skips the restore at the end.
            If Me.txtSearch.Text.Trim.Equals("") = False AndAlso _
                Me.chkIsCaption.Checked = False AndAlso _
                Me.chkIsSection.Checked = False Then
                MsgBox("لطفا محدوده جستجو را در عنوان و يا متن مصوبات مشخص نماييد", vbCritical, "")
                Call DefCursor(Me)
                Exit Sub
            End If

            If Me.txtSearch.Text.Trim.Equals("") = False AndAlso _
                (Me.chkIsCaption.Checked = True OrElse _
                    Me.chkIsSection.Checked = True) Then
                v_caller = v_caller & ".S." & Me.txtSearch.Text
                Dim v_arrValues() As String
                Dim txtSearchText As String = Me.txtSearch.Text
                ' Brackets are padded with spaces so that splitting on spaces turns them into
                ' tokens of their own. For example, "(a b)" becomes " ( a b ) ", which gives the
                ' tokens "(", "a", "b" and ")".
                If Me.txtSearch.Text.Contains(")") = True Then
                    txtSearchText = MReplace(txtSearchText, ")", " ) ")
                End If
                If Me.txtSearch.Text.Contains("(") = True Then
                    txtSearchText = MReplace(txtSearchText, "(", " ( ")
                End If
                If Me.txtSearch.Text.Contains("]") = True Then
                    txtSearchText = MReplace(txtSearchText, "]", " ] ")
                End If
                If Me.txtSearch.Text.Contains("[") = True Then
                    txtSearchText = MReplace(txtSearchText, "[", " [ ")
                End If
                ' In whole-phrase mode the padded text is the only term. Otherwise each
                ' space-separated word becomes a term.
                If Me.chkIsWordComplete.Checked = True Then
                    ReDim v_arrValues(1)
                    v_arrValues(0) = txtSearchText
                Else
                    v_arrValues = Split(txtSearchText, " ")
                End If
                For v_i As Integer = LBound(v_arrValues) To UBound(v_arrValues)

                    v_qrContW = ""
                    ' Empty tokens, such as those left by consecutive spaces or padding, are
                    ' skipped. They never add an empty pair of parentheses.
                    If sd(v_arrValues(v_i)).Trim.Equals("") = True Then
                        Continue For
                    End If

                    If Me.chkIsCaption.Checked = True Then
                        v_qrContW = getWordAllWC(v_arrValues(v_i), " l.caption ", Me.cmnuSearchOptions_AllAbleWords.Checked)
                    End If
                    ' When both scopes are on, the section condition is ORed onto the caption
                    ' condition, so a word matches if it is in either place.
                    If Me.chkIsSection.Checked = True Then
                        If v_qrContW.Trim.Equals("") = True Then
                            If Me.rdoFirstContent.Checked = True Then
                                v_qrContW = getWordAllWC(v_arrValues(v_i), " ls.SectionText ", Me.cmnuSearchOptions_AllAbleWords.Checked)

                            Else
                                v_qrContW = getWordAllWC(v_arrValues(v_i), " ls.SectionText ", Me.cmnuSearchOptions_AllAbleWords.Checked)
                            End If
                        Else
                            If Me.rdoFirstContent.Checked = True Then
                                v_qrContW = v_qrContW & " OR " & getWordAllWC(v_arrValues(v_i), " ls.SectionText ", Me.cmnuSearchOptions_AllAbleWords.Checked)
                            Else
                                v_qrContW = v_qrContW & " OR " & getWordAllWC(v_arrValues(v_i), " ls.SectionText ", Me.cmnuSearchOptions_AllAbleWords.Checked)
                            End If
                        End If
                    End If
                    ' Terms are joined with AND or OR according to chkIsAND. Example with both
                    ' scopes on, AND mode and the words "a b": "( capA OR secA ) AND ( capB OR
                    ' secB )".
                    If v_qrWhere.Trim.Equals("") = True Then
                        v_qrWhere = "( " & v_qrContW & " ) "
                    Else
                        If Me.chkIsAND.Checked = True Then
                            v_qrWhere = v_qrWhere & " AND ( " & v_qrContW & " ) "
                        Else
                            v_qrWhere = v_qrWhere & " OR ( " & v_qrContW & " ) "
                        End If
                    End If
                Next
            End If
            ' If all four type checkboxes share one state, whether all on or all off, no type
            ' filter is added. Otherwise the checked flags are ORed. Example: Law and Opinions
            ' checked gives " ( l.ISLAW<>0 OR l.ISOPINION<>0 ) ".
            If Me.chkIsLaw.Checked = Me.chkIsRegulation.Checked AndAlso _
            Me.chkIsCongress.Checked = Me.chkIsRegulation.Checked AndAlso _
            Me.chkIsCongress.Checked = Me.chkIsOpinions.Checked Then
                v_qrContW = ""
            Else
                v_qrContW = ""
                If Me.chkIsLaw.Checked = True Then
                    v_qrContW = " l.ISLAW<>0 "
                End If
                If Me.chkIsRegulation.Checked = True Then
                    v_qrContW = v_qrContW & IIf(v_qrContW.Trim.Equals("") = True, "", " OR ") & " l.ISREGULATION<>0 "
                End If
                If Me.chkIsCongress.Checked = True Then
                    v_qrContW = v_qrContW & IIf(v_qrContW.Trim.Equals("") = True, "", " OR ") & " l.ISCONGRESS<>0 "
                End If
                If Me.chkIsOpinions.Checked = True Then
                    v_qrContW = v_qrContW & IIf(v_qrContW.Trim.Equals("") = True, "", " OR ") & " l.ISOPINION<>0 "
                End If
                v_qrContW = " ( " & v_qrContW & " ) "
            End If

            ' Both date bounds are ANDed onto the type filter as quoted string comparisons on
            ' APPROVEDATELast, with single quotes doubled. Either bound may be left empty.
            If Me.txtDateF.Text.Trim.Equals("") = False Then
                v_qrContW = v_qrContW & IIf(v_qrContW.Trim.Equals("") = True, "", " AND ") & " l.APPROVEDATELast>='" & Replace(Me.txtDateF.Text.Trim, "'", "''") & "' "
            End If
            If Me.txtDateTo.Text.Trim.Equals("") = False Then
                v_qrContW = v_qrContW & IIf(v_qrContW.Trim.Equals("") = True, "", " AND ") & " l.APPROVEDATELast<='" & Replace(Me.txtDateTo.Text.Trim, "'", "''") & "' "
            End If
            ' The text part and the type/date part are ANDed only when both are non-empty.
            ' Otherwise whichever part exists is used.
            If v_qrWhere.Trim.Equals("") = True Then
                v_qrWhere = v_qrContW
            Else
                If v_qrContW.Trim.Equals("") = False Then
                    v_qrWhere = " (" & v_qrWhere & ") AND  (" & v_qrContW & " ) "
                End If
            End If
            ' Law numbers are matched against LAWNO, falling back to RULENO when LAWNO is null, or
            ' against sno. The same list is used for both comparisons.
            If Me.txtLawNo.Text.Trim.Equals("") = False Then
                v_caller = v_caller & ".N." & Me.txtLawNo.Text
                Dim v_lawNoList As String = getLawNoListWC(Me.txtLawNo.Text)
                If v_qrWhere.Trim.Equals("") = True Then
                    v_qrWhere = "  (isnull(l.LAWNO,l.ruleno) IN (" & v_lawNoList & ") or sno in (" & v_lawNoList & ") ) "
                Else
                    v_qrWhere = v_qrWhere & " AND ( isnull(l.LAWNO,l.ruleno) IN (" & v_lawNoList & ") or sno in (" & v_lawNoList & ") ) "
                End If
            End If
            Dim v_qrInPlans As String = ""
            Dim v_qrUserFilter As String = ""
            ' In plan mode, v_qrInPlans limits results to sections linked in lwlawplan to the
            ' current plan id. It is applied below only when both plan checkboxes share one state.
            If a_isPlanList = True Then
                v_caller = v_caller & ".isPlan.cap." & getPlanCurrCap(Me.cmbPlan) & ".plnId." & getPlanCurrID()
                If Me.cmbUser.DataSource IsNot Nothing Then
                    If Me.cmbUser.SelectedItem IsNot Nothing Then
                        If Me.cmbUser.SelectedIndex > -1 Then
                            ' A selected value of -1 means every user in the current user's group.
                            ' Any other selection filters on that user's name, with single quotes
                            ' doubled.
                            If Me.cmbUser.SelectedValue = -1 Then
                                v_qrUserFilter = " username in (" & g_UserCurr.dtUserListSameGroupWC("usrname", True) & ") "
                                v_caller = v_caller & ".userfilter." & sd(Me.cmbUser.SelectedItem("usrname")).ToString.Trim
                            Else
                                If sd(Me.cmbUser.SelectedItem("usrname")).ToString.Trim.Equals("") = False Then
                                    v_qrUserFilter = " username like '" & Replace(sd(Me.cmbUser.SelectedItem("usrname")).ToString.Trim, "'", "''") & "' "
                                    v_caller = v_caller & ".userfilter." & sd(Me.cmbUser.SelectedItem("usrname")).ToString.Trim
                                End If
                            End If
                        End If
                    End If
                End If
                v_qrInPlans = " ls.id in (select f_lwlawsecid from lwlawplan where f_lwplanid=" & getPlanCurrID() & IIf(v_qrUserFilter.Trim.Equals("") = True, "", " AND " & v_qrUserFilter) & "  ) "
            End If
            ' Restricts results to records linked to v_lwlawId4Related in lwlaw_rel in either
            ' direction. The two directions are combined with UNION ALL. Empty, "0" and "-1" ids
            ' turn this filter off.
            If a_isApprovedRelated = True Then
                If v_lwlawId4Related.Trim.Equals("") = False AndAlso v_lwlawId4Related.Trim.Equals("0") = False AndAlso v_lwlawId4Related.Trim.Equals("-1") = False Then
                    If v_qrWhere.Trim.Equals("") = True Then
                        v_qrWhere = " l.id in (select f_lwlawid_rel " & _
                                        " from lwlaw_rel " & _
                                        " where f_lwlawid=" & v_lwlawId4Related & "  union all select f_lwlawid from lwlaw_rel " & _
                                        " where f_lwlawid_rel=" & v_lwlawId4Related & " ) "
                    Else
                        v_qrWhere = "  l.id in (select f_lwlawid_rel " & _
                                        " from lwlaw_rel " & _
                                        " where f_lwlawid=" & v_lwlawId4Related & "  union all select f_lwlawid from lwlaw_rel " & _
                                        " where f_lwlawid_rel=" & v_lwlawId4Related & " )  " & _
                                                    "AND (" & v_qrWhere & ") "
                    End If
                End If
            End If
            ' Uses " 1=1 " when nothing has filtered so far, so "where " or "AND " in the chosen
            ' query stays valid. The clause is left empty only when the plan restriction is about
            ' to become the whole clause at the branch below.
            If v_qrWhere.Trim.Equals("") = True AndAlso (v_qrInPlans.Trim.Equals("") = True OrElse chkSearchInNotPlans.Checked <> chkSearchInPlans.Checked) Then v_qrWhere = " 1=1 "
            ' Both plan checkboxes in the same state means no in-plan or not-in-plan split. In
            ' that case the section-level plan restriction, if any, is ANDed onto the clause.
            If chkSearchInNotPlans.Checked = chkSearchInPlans.Checked Then
                If v_qrInPlans.Trim.Equals("") = False Then
                    If v_qrWhere.Trim.Equals("") = True Then
                        v_qrWhere = v_qrInPlans
                    Else
                        v_qrWhere = " (" & v_qrWhere & ") AND  " & v_qrInPlans
                    End If

                End If
                ' DISTINCT is needed because the left join to lwsection yields one row per
                ' section. Without it, a record would appear once for each of its sections.
                v_dtList = getDT(" select distinct l.F_CMORGANIZATIONIDApprover a," & _
                        " l.id,l.approverdesc apcaption,l.sno, l.RULENO,l.LAWNO,isnull(l.APPROVEDATE,l.APPROVEDATELast) APPROVEDATE,l.caption" & _
                        " from lwlaw l left join lwsection ls on l.id=ls.F_lwlawid " & _
                        " where  " & v_qrWhere, v_caller & ".SearchAll")
                ' The same query, minus the approver column, is passed with the raw search text to
                ' NORVEVIASearchKnowledge.addOrUpdateSearchText after each search.
                NORVEVIASearchKnowledge.addOrUpdateSearchText(Me.txtSearch.Text, " select distinct l.id,l.approverdesc apcaption,l.sno, l.RULENO,l.LAWNO,isnull(l.APPROVEDATE,l.APPROVEDATELast) APPROVEDATE,l.caption" & _
                        " from lwlaw l left join lwsection ls on l.id=ls.F_lwlawid " & _
                        " where  " & v_qrWhere, v_caller & ".")
            ElseIf chkSearchInNotPlans.Checked = True Then
                If a_isPlanList = True Then
                    v_dtList = getDT(" select distinct l.F_CMORGANIZATIONIDApprover a," & _
                        " l.id,l.approverdesc apcaption,l.sno, l.RULENO,l.LAWNO,isnull(l.APPROVEDATE,l.APPROVEDATELast) APPROVEDATE,l.caption" & _
                        " from lwlaw l left join lwsection ls on l.id=ls.F_lwlawid " & _
                    " where not l.id in (" & _
                    "select distinct F_LWLAWID from lwsection where id in (" & _
                        "select f_lwlawsecid from lwlawplan " & _
                                " where f_lwplanid=" & getPlanCurrID() & IIf(v_qrUserFilter.Trim.Equals("") = True, "", " AND " & v_qrUserFilter) & _
                                    ")) AND " & v_qrWhere, v_caller & ".SearchInNotPlans")
                    NORVEVIASearchKnowledge.addOrUpdateSearchText(Me.txtSearch.Text, " select distinct l.id,l.approverdesc apcaption,l.sno, l.RULENO,l.LAWNO,isnull(l.APPROVEDATE,l.APPROVEDATELast) APPROVEDATE,l.caption" & _
                        " from lwlaw l left join lwsection ls on l.id=ls.F_lwlawid " & _
                    " where not l.id in (" & _
                    "select distinct F_LWLAWID from lwsection where id in (" & _
                        "select f_lwlawsecid from lwlawplan " & _
                                " where f_lwplanid=" & getPlanCurrID() & IIf(v_qrUserFilter.Trim.Equals("") = True, "", " AND " & v_qrUserFilter) & _
                                    ")) AND " & v_qrWhere, v_caller & ".")

                Else
                    v_dtList = getDT(" select distinct l.F_CMORGANIZATIONIDApprover a," & _
                            " l.id,l.approverdesc apcaption,l.sno, l.RULENO,l.LAWNO,isnull(l.APPROVEDATE,l.APPROVEDATELast) APPROVEDATE,l.caption" & _
                            " from lwlaw l left join lwsection ls on l.id=ls.F_lwlawid " & _
                        " where not l.id in (" & _
                        "select distinct F_LWLAWID from lwsection where id in (" & _
                            "select f_lwlawsecid from lwlawplan" & _
                                    ")) AND " & v_qrWhere, v_caller & ".SearchInNotPlans")
                    NORVEVIASearchKnowledge.addOrUpdateSearchText(Me.txtSearch.Text, " select distinct l.id,l.approverdesc apcaption,l.sno, l.RULENO,l.LAWNO,isnull(l.APPROVEDATE,l.APPROVEDATELast) APPROVEDATE,l.caption" & _
                            " from lwlaw l left join lwsection ls on l.id=ls.F_lwlawid " & _
                        " where not l.id in (" & _
                        "select distinct F_LWLAWID from lwsection where id in (" & _
                            "select f_lwlawsecid from lwlawplan" & _
                                    ")) AND " & v_qrWhere, v_caller & ".")

                End If

            ElseIf chkSearchInPlans.Checked = True Then
                ' In-plans mode is the inverse: it keeps only records with at least one linked
                ' section, using the same plan and user conditions as the branch above.
                If a_isPlanList = True Then
                    v_dtList = getDT(" select distinct l.F_CMORGANIZATIONIDApprover a," & _
                            " l.id,l.approverdesc apcaption,l.sno, l.RULENO,l.LAWNO,isnull(l.APPROVEDATE,l.APPROVEDATELast) APPROVEDATE,l.caption" & _
                            " from lwlaw l left join lwsection ls on l.id=ls.F_lwlawid " & _
                        " where l.id in (" & _
                        "select distinct F_LWLAWID from lwsection where id in (" & _
                            "select f_lwlawsecid from lwlawplan" & _
                                    " where f_lwplanid=" & getPlanCurrID() & IIf(v_qrUserFilter.Trim.Equals("") = True, "", " AND " & v_qrUserFilter) & _
                                        ")) AND " & v_qrWhere, v_caller & ".SearchInPlans")
                    NORVEVIASearchKnowledge.addOrUpdateSearchText(Me.txtSearch.Text, " select distinct l.id,l.approverdesc apcaption,l.sno, l.RULENO,l.LAWNO,isnull(l.APPROVEDATE,l.APPROVEDATELast) APPROVEDATE,l.caption" & _
                            " from lwlaw l left join lwsection ls on l.id=ls.F_lwlawid " & _
                        " where l.id in (" & _
                        "select distinct F_LWLAWID from lwsection where id in (" & _
                            "select f_lwlawsecid from lwlawplan" & _
                                    " where f_lwplanid=" & getPlanCurrID() & IIf(v_qrUserFilter.Trim.Equals("") = True, "", " AND " & v_qrUserFilter) & _
                                        ")) AND " & v_qrWhere, v_caller & ".")
                Else
                    v_dtList = getDT(" select distinct l.F_CMORGANIZATIONIDApprover a," & _
                            " l.id,l.approverdesc apcaption,l.sno, l.RULENO,l.LAWNO,isnull(l.APPROVEDATE,l.APPROVEDATELast) APPROVEDATE,l.caption" & _
                            " from lwlaw l left join lwsection ls on l.id=ls.F_lwlawid " & _
                        " where l.id in (" & _
                        "select distinct F_LWLAWID from lwsection where id in (" & _
                            "select f_lwlawsecid from lwlawplan" & _
                                    ")) AND " & v_qrWhere, v_caller & ".SearchInPlans")
                    NORVEVIASearchKnowledge.addOrUpdateSearchText(Me.txtSearch.Text, " select distinct l.id,l.approverdesc apcaption,l.sno, l.RULENO,l.LAWNO,isnull(l.APPROVEDATE,l.APPROVEDATELast) APPROVEDATE,l.caption" & _
                    " from lwlaw l left join lwsection ls on l.id=ls.F_lwlawid " & _
                " where l.id in (" & _
                "select distinct F_LWLAWID from lwsection where id in (" & _
                    "select f_lwlawsecid from lwlawplan" & _
                            ")) AND " & v_qrWhere, v_caller & ".")

                End If
            Else
                MsgBox("warning  prg bugss!!!!", MsgBoxStyle.Critical, "prg bugs!!!")
            End If

            ' Rows are shown newest first. APPROVEDATE here is the query alias that falls back to
            ' APPROVEDATELast.
            v_dtList.DefaultView.Sort = "APPROVEDATE DESC"
            Call reorderSet(v_dtList)
            v_dtList.DefaultView.AllowDelete = False
            v_dtList.DefaultView.AllowEdit = False
            v_dtList.DefaultView.AllowNew = False
            ' v_ignoreCellChange is raised while the grid is rebound, so events fired by the new
            ' DataSource do not load content.
            v_ignoreCellChange = True
            Me.dgv1.DataSource = v_dtList
            v_ignoreCellChange = False
            ' The title shows the row count of the new result.
            Me.Text = "مشاهده محتوي قوانين و مقررات تعداد يافت شده : " & v_dtList.Rows.Count

        Catch ex As Exception
            Call showErrorMSG(ex, "خطا در نمايش نتايج جستجو")
        End Try
        Call DefCursor(Me)
        Call DefCursorMDI()
        ' Cleared again after the Catch so that an exception thrown while the flag was raised
        ' cannot leave grid events blocked.
        v_ignoreCellChange = False
    End Sub

    ''' <summary>
    ''' Returns a labelled string of the topic captions linked to one section of one record. Each
    ''' caption is followed by "-", so topics A and B give the suffix "A-B-". With no topics, only
    ''' the label remains.
    ''' </summary>
    Private Function getLawTopicSection(ByVal a_lawId As Decimal, ByVal a_lwsecId As Decimal) As String

        Dim v_caller As String = v_callerName & Me.Name & ".getLawTopicSection.lwID" & a_lawId.ToString.Trim & ".secId" & a_lwsecId.ToString.Trim

        Dim v_dtLwTpSett As DataTable = getDT("select t.caption topiccap " & _
                                                    ",lst.F_LWLAwID,lst.F_SectionID" & _
                               " from lwsectiontopic lst" & _
                               " inner join lwtopic t on lst.F_TOPICID=t.id" & _
                               " where (lst.f_lwlawid=" & a_lawId.ToString.Trim & " and lst.F_SectionID=" & a_lwsecId.ToString.Trim & ")", v_caller)
        v_dtLwTpSett.DefaultView.Sort = "F_SectionID"

        Dim v_rowCapTpcS As String = ""
        For Each v_rw As DataRowView In v_dtLwTpSett.DefaultView
            v_rowCapTpcS = v_rowCapTpcS & v_rw.Item("topiccap") & "-"
        Next
        Return "> کدهاي ساير منابع : " & v_rowCapTpcS
    End Function

    ''' <summary>
    ''' Returns a_st with each search word and each keyword of the current plan wrapped in a
    ''' coloured span. It also rewrites txtSearch.Text, which raises txtSearch_TextChanged.
    ''' </summary>
    Private Function applyHighlightAll(ByVal a_st As String) As String

        Dim v_st As String = a_st
        ' Each pass turns a run of n spaces into about n/2 spaces, rounded up. Three passes reduce
        ' runs of up to 8 spaces to one, for example 8 to 4 to 2 to 1.
        Me.txtSearch.Text = Replace(Me.txtSearch.Text, "  ", " ")
        Me.txtSearch.Text = Replace(Me.txtSearch.Text, "  ", " ")
        Me.txtSearch.Text = Replace(Me.txtSearch.Text, "  ", " ")
        Me.txtSearch.Text = getContentPersian(Me.txtSearch.Text)
        Dim v_search() As String
        ' Search words are wrapped first, in blue with yellow text. Plan keywords follow in yellow
        ' with black text.
        v_search = Split(Me.txtSearch.Text, " ")
        For i As Integer = LBound(v_search) To UBound(v_search)
            v_st = Replace(v_st, v_search(i).Trim, "<span style=" & Chr(34) & "background-color:blue;color:yellow" & Chr(34) & ">" & v_search(i).Trim & "</span>")
        Next
        Dim v_dtKeyWordAll As DataTable = NORVEVIATanghihCommon.getKeywordDT(getPlanCurrID)
        For Each v_rw As DataRow In v_dtKeyWordAll.Rows
            ' Each keyword is replaced both as stored and in its getContentPersian form, so text
            ' in either form is highlighted.
            v_st = Replace(v_st, v_rw.Item("caption").ToString.Trim, "<span style=" & Chr(34) & "background-color:yellow;;color:black" & Chr(34) & ">" & v_rw.Item("caption").ToString.Trim & "</span>")
            v_st = Replace(v_st, getContentPersian(v_rw.Item("caption")).ToString.Trim, "<span style=" & Chr(34) & "background-color:yellow;;color:black" & Chr(34) & ">" & getContentPersian(v_rw.Item("caption")).ToString.Trim & "</span>")
        Next
        applyHighlightAll = v_st
    End Function

    ''' <summary>
    ''' Returns "0" when no plan is selected, so the SQL built from it still has a numeric plan id.
    ''' </summary>
    Private Function getPlanCurrID() As String
        If (Me.cmbPlan.SelectedValue Is Nothing OrElse sd(Me.cmbPlan.SelectedValue).ToString.Trim.Equals("") = True) Then
            Return "0"
        End If
        Return sd(Me.cmbPlan.SelectedValue).ToString.Trim
    End Function

    ''' <summary>
    ''' Turns comma-separated input into an IN-list body. Numbers are written in invariant form. Any
    ''' other item is quoted, with inner quotes doubled; if it is already wrapped in single quotes,
    ''' it is unwrapped first so it is not quoted twice. Example: "12, abc, 'X'" gives
    ''' "12,'abc','X'".
    ''' </summary>
    Private Function getLawNoListWC(ByVal a_lawNos As String) As String
        Dim v_items As New System.Collections.Generic.List(Of String)
        For Each v_part As String In a_lawNos.Split(","c)
            Dim v_item As String = v_part.Trim
            If v_item.Equals("") Then
                Continue For
            End If
            Dim v_num As Decimal
            If Decimal.TryParse(v_item, System.Globalization.NumberStyles.Number, System.Globalization.CultureInfo.InvariantCulture, v_num) Then
                v_items.Add(v_num.ToString(System.Globalization.CultureInfo.InvariantCulture))
            Else
                If v_item.Length >= 2 AndAlso v_item.StartsWith("'") AndAlso v_item.EndsWith("'") Then
                    v_item = v_item.Substring(1, v_item.Length - 2).Replace("''", "'")
                End If
                v_items.Add("'" & v_item.Replace("'", "''") & "'")
            End If
        Next
        ' Returns "NULL" when no item is left, so "IN (NULL)" remains valid SQL and matches no
        ' row.
        If v_items.Count = 0 Then
            Return "NULL"
        End If
        Return String.Join(",", v_items.ToArray())
    End Function

    ''' <summary>
    ''' The scope and whole-word checkboxes are shown only while the search box holds non-blank
    ''' text, since they affect only text search.
    ''' </summary>
    Private Sub txtSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged
        If Me.txtSearch.Text.Trim.Equals("") Then
            Me.chkIsCaption.Visible = False
            Me.chkIsSection.Visible = False
            Me.chkIsWordComplete.Visible = False
        Else
            Me.chkIsCaption.Visible = True
            Me.chkIsSection.Visible = True
            Me.chkIsWordComplete.Visible = True
        End If
    End Sub

    Private Sub dgv1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv1.CellContentClick
        ' This handler also requires the show-after-click option. showContentText checks it again
        ' itself.
        If v_ignoreCellChange = True OrElse Me.chkIsShowMatnAfterClick.Checked = False Then
            Exit Sub
        End If
        Call WaitCursor(Me)
        Try
            showContentText(e.RowIndex)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Call DefCursor(Me)
    End Sub
    Private Sub dgv1_CellContentDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv1.CellContentDoubleClick
        If v_ignoreCellChange = True Then
            Exit Sub
        End If
        showContentText(e.RowIndex)
    End Sub

    Private Sub dgv1_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgv1.CellMouseClick
        If v_ignoreCellChange = True Then
            Exit Sub
        End If
        showContentText(e.RowIndex)
    End Sub

    Private Sub dgv1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgv1.Click
        If v_ignoreCellChange = True Then
            Exit Sub
        End If
        If Me.dgv1.CurrentCell Is Nothing OrElse Me.dgv1.CurrentCell.RowIndex < 0 Then
            Exit Sub
        End If

        showContentText(Me.dgv1.CurrentCell.RowIndex)

    End Sub

    ''' <summary>
    ''' KeyUp lets arrow-key moves show the new current row. Repeat and rebinding checks are left to
    ''' showContentText.
    ''' </summary>
    Private Sub dgv1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgv1.KeyUp
        If Me.dgv1.CurrentCell Is Nothing OrElse Me.dgv1.CurrentCell.RowIndex < 0 Then
            Exit Sub
        End If
        showContentText(Me.dgv1.CurrentCell.RowIndex)
    End Sub
    ''' <summary>
    ''' Several grid events can fire for one click. Loading happens only when rebinding is not in
    ''' progress, the row differs from the last row shown, and the show option is on.
    ''' </summary>
    Private Sub showContentText(ByVal a_rowIndex As Integer)
        If Not (v_ignoreCellChange = False AndAlso v_rowIndx <> a_rowIndex) OrElse Me.chkIsShowMatnAfterClick.Checked = False Then
            Exit Sub
        End If
        WaitCursorMDI()
        Call WaitCursor(Me)
        Try
            ' The index is recorded before the negative-index exit, so a header click also counts
            ' as the last row seen.
            v_rowIndx = a_rowIndex
            If a_rowIndex < 0 Then
                Call DefCursor(Me)
                DefCursorMDI()
                Exit Sub
            End If
            ' The viewer is cleared and the stored element state reset before loading, so a
            ' failure or an empty table leaves a blank view.
            Dim v_dtLaw As DataTable = CType(dgv1.DataSource, DataTable)
            DisplayHtml("", wb1, True, v_IEDoc)
            v_currElmStyle = ""
            v_currElement = Nothing
            If v_dtLaw Is Nothing Then
                Call DefCursor(Me)
                DefCursorMDI()
                Exit Sub
            End If

            If a_rowIndex > -1 Then
                ' The ID is read through DefaultView, the sorted view the grid displays, so the
                ' row index matches the row the user sees.
                Dim cnvrtArabic As String = applyHighlightAll(getBodyContentHTML(v_dtLaw.DefaultView.Item(a_rowIndex).Item("ID")))
                DisplayHtml(cnvrtArabic, wb1, False, v_IEDoc)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Call DefCursor(Me)
        DefCursorMDI()
    End Sub

    ''' <summary>
    ''' Returns the SECTIONTEXT of the lowest-STATENO log row for the section, or an empty string
    ''' when the section has no log rows.
    ''' </summary>
    Private Function getFirstSecText(ByVal a_lwSecID As Decimal) As String
        Dim v_dtxx As DataTable = getDT("select top 1 SECTIONTEXT from lwsectionlog where F_LWSECTIONID=" & a_lwSecID.ToString.Trim & "  order by STATENO", "")
        If v_dtxx.Rows.Count > 0 Then
            Return v_dtxx.Rows(0).Item("SECTIONTEXT")
        End If
        Return ""
    End Function

End Class
