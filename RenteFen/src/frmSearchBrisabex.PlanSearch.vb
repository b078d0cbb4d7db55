Partial Public Class frmSearchBrisabex
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Topic condition on LWTopic t for the topic ids in a_topicIds (",3,17,"): each topic and its
    ''' sub-topics (hierarchy holds ".id."). a_isNot gives the negated condition. No ids gives "".
    ''' </summary>
    Friend Shared Function getLWTopicHIERARCHY(ByVal a_isNot As Boolean, ByVal a_topicIds As String) As String
        ' Builds the condition one id at a time: for ",3,17," the empty pieces before and after
        ' the commas fail IsNumeric and are skipped. The plain form gives " (  (t.id=3 OR
        ' t.hierarchy like '%.3.%')  OR  (t.id=17 OR t.hierarchy like '%.17.%')  ) ", and the
        ' negated form joins "not (...)" terms with "and".
        Dim l_wc As String = ""
        For Each l_id As String In Split(sd(a_topicIds).ToString, ",")
            If Not IsNumeric(l_id.Trim) Then Continue For
            Dim l_one As String = "t.id=" & l_id.Trim & " OR t.hierarchy like '%." & l_id.Trim & ".%'"
            If a_isNot Then
                l_wc &= IIf(l_wc.Equals(""), "", " and ") & " not (" & l_one & ") "
            Else
                l_wc &= IIf(l_wc.Equals(""), "", " OR ") & " (" & l_one & ") "
            End If
        Next
        ' Callers test for this empty result to decide whether a topic condition exists at all.
        If l_wc.Equals("") Then Return ""
        Return " ( " & l_wc & " ) "
    End Function

    ''' <summary>
    ''' Reads the topic ids from txtSearch.Tag, so the same tag that feeds the query text also
    ''' appears in the log name in SearchLawOfPlan.
    ''' </summary>
    Private Function getLWTopicHIERARCHY(ByVal a_isNot As Boolean) As String
        Return getLWTopicHIERARCHY(a_isNot, sd(txtSearch.Tag))
    End Function

    Private Sub SearchLawOfPlan()
        ' Extended below with the search text and the chosen options, then passed, with a
        ' ".search1/2/3" suffix, as the second argument of getDT.
        Dim v_SubName As String = Me.Name & ".SearchLawOfPlan"
        WaitCursor(Me)
        Try
            ' Clears the text view and the word grid first, so results from a previous search
            ' never stay on screen next to the new list.
            wb1.DocumentText = ""
            If dgvWord.DataSource IsNot Nothing Then
                dgvWord.DataSource.clear()
            End If
            dgvWord.Tag = Nothing
            Dim v_dtfiltered As DataTable
            Dim v_strfilter As String = ""
            Dim v_stronewordfilter As String = ""
            Dim v_strWhere As String = ""
            Dim v_strTopicsFilter As String = ""
            ' The text is normalised before any check, so the rest of the method and the query use
            ' the converted form.
            txtSearch.Text = getPersianAlphabetic(txtSearch.Text)
            If Not txtSearch.Text.Trim.Equals("") AndAlso Not chkIsCaption.Checked AndAlso Not chkIsSection.Checked Then
                MsgBox("لطفا محدوده جستجو را در عنوان و يا متن مصوبات مشخص نماييد", MsgBoxStyle.Critical, "")
                ' Exit Sub inside Try skips the DefCursor call after End Try, so the cursor is
                ' restored here.
                DefCursor(Me)
                Exit Sub
            End If
            Dim v_strFilterWrap As String
            v_strFilterWrap = "%"
            ' With whole-word matching there is no wildcard, so LIKE must match the entire caption
            ' or section text.
            If chkIsWordComplete.Checked Then
                v_strFilterWrap = ""
            End If
            If Not txtSearch.Text.Trim.Equals("") AndAlso (chkIsCaption.Checked OrElse chkIsSection.Checked) Then
                Dim v_txtsearch As String()
                ' Whole-word mode keeps the full text as one term; otherwise each space-separated
                ' word is a term, and empty pieces from repeated spaces are skipped.
                If chkIsWordComplete.Checked Then
                    ReDim v_txtsearch(0)
                    v_txtsearch(0) = txtSearch.Text
                Else
                    v_txtsearch = Split(txtSearch.Text, " ")
                End If
                Dim cntItm As Integer
                For cntItm = LBound(v_txtsearch) To UBound(v_txtsearch)
                    If v_txtsearch(cntItm).Trim.Equals("") Then
                        Continue For
                    End If
                    v_stronewordfilter = ""
                    If chkIsCaption.Checked Then
                        ' Single quotes are doubled so the term stays inside the SQL string
                        ' literal.
                        v_stronewordfilter = " l.caption like '" & v_strFilterWrap & v_txtsearch(cntItm).Replace("'", "''") & v_strFilterWrap & "' "
                    End If
                    If chkIsSection.Checked Then
                        If v_stronewordfilter.Trim.Equals("") Then
                            v_stronewordfilter = " ls.SectionText like '" & v_strFilterWrap & v_txtsearch(cntItm).Replace("'", "''") & v_strFilterWrap & "' "
                        Else
                            v_stronewordfilter = v_stronewordfilter & " OR ls.SectionText like '" & v_strFilterWrap & v_txtsearch(cntItm).Replace("'", "''") & v_strFilterWrap & "' "
                        End If
                    End If
                    ' Each term matches in the caption OR the section text, and the terms are
                    ' joined by chkIsAND. For "a b" with AND and both scopes the result is "(
                    ' caption like '%a%' OR SectionText like '%a%' ) AND ( ... b ... )".
                    If v_strfilter.Trim.Equals("") Then
                        v_strfilter = "( " & v_stronewordfilter & " ) "
                    Else
                        If chkIsAND.Checked Then
                            v_strfilter = v_strfilter & " AND ( " & v_stronewordfilter & " ) "
                        Else
                            v_strfilter = v_strfilter & " OR ( " & v_stronewordfilter & " ) "
                        End If
                    End If
                Next cntItm
                v_SubName = v_SubName & "." & txtSearch.Text
            End If
            Dim v_strTopicFilter As String = ""
            ' With both topic boxes checked, the two choices cancel out and no topic condition is
            ' applied. Otherwise v_strTopicsFilter selects the rows, and v_strTopicFilter, always
            ' its opposite, goes to getProccessedDT.
            If chkIsTopic.Checked AndAlso chkIsTopicNot.Checked Then
                v_SubName = v_SubName & ".TopicNoFilter"
                v_strTopicsFilter = ""
            ElseIf chkIsTopic.Checked Then
                v_SubName = v_SubName & ".IsTopic" & sd(txtSearch.Tag).ToString.Trim
                v_strTopicsFilter = getLWTopicHIERARCHY(False)
                v_strTopicFilter = getLWTopicHIERARCHY(True)
            ElseIf chkIsTopicNot.Checked Then
                v_SubName = v_SubName & ".IsTopicNot" & sd(txtSearch.Tag).ToString.Trim
                v_strTopicsFilter = getLWTopicHIERARCHY(True)
                v_strTopicFilter = getLWTopicHIERARCHY(False)
                v_strWhere = " ls.id not in (select distinct  F_SECTIONID from LWSECTIONTOPIC lst inner join LWTopic t on t.id=lst.F_TopicID where " & getLWTopicHIERARCHY(False) & " )"
            End If
            v_stronewordfilter = ""
            ' The checked document kinds are joined by OR, so any one of them admits a law, and
            ' the group is then ANDed with the text condition.
            If chkIsLaw.Checked Then
                v_stronewordfilter = " l.ISLAW<>0 "
                v_SubName = v_SubName & ".ISLAW"
            End If
            If chkIsReg.Checked Then
                If v_stronewordfilter.Trim.Equals("") Then
                    v_stronewordfilter = " l.ISREGULATION<>0 "
                Else
                    v_stronewordfilter = v_stronewordfilter & " OR l.ISREGULATION<>0 "
                End If
                v_SubName = v_SubName & ".ISREGULATION"
            End If
            If chkIsOpinion.Checked Then
                If v_stronewordfilter.Trim.Equals("") Then
                    v_stronewordfilter = " l.ISOPINION<>0 "
                Else
                    v_stronewordfilter = v_stronewordfilter & " OR l.ISOPINION<>0 "
                End If
                v_SubName = v_SubName & ".ISOPINION"
            End If
            If Not v_stronewordfilter.Trim.Equals("") Then
                If v_strfilter.Trim.Equals("") Then
                    v_strfilter = v_stronewordfilter
                Else
                    v_strfilter = " (" & v_strfilter & ") AND  (" & v_stronewordfilter & " ) "
                End If
            End If
            ' Both branches end with the plan restriction, so from here on v_strfilter is never
            ' empty and every query below is limited to sections of the current plan.
            If v_strfilter.Trim.Equals("") Then
                v_strfilter = " ls.id in (select f_lwlawsecid from lwlawplan where f_lwplanid=" & getPlanCurrID() & ") "
            Else
                v_strfilter = " (" & v_strfilter & ") AND  ls.id in (select f_lwlawsecid from lwlawplan where f_lwplanid=" & getPlanCurrID() & ") "
            End If
            If v_strTopicsFilter.Trim.Equals("") Then
                ' True only when exactly one topic box is checked. With no numeric ids in the tag,
                ' that path loads every section of the plan and drops the text and kind
                ' conditions.
                If chkIsTopic.Checked = Not chkIsTopicNot.Checked Then
                    v_dtfiltered = getDT(" select l.F_CMBASETABLEID_LASTSTATUS lwstatusid, l.id,l.approverdesc apcaption, l.RULENO,l.LAWNO,l.APPROVEDATELast APPROVEDATE,l.caption ,ls.SectionText,ls.TextOrder,ls.StateNo,ls.F_CMBaseTableID_SectionStatus, '' topiccap,'' hierarchy, ls.id lwsecid from lwlaw l  left join lwsection ls on l.id=ls.F_lwlawid  where   ls.id in (select f_lwlawsecid from lwlawplan where f_lwplanid=" & getPlanCurrID() & ")", v_SubName & ".search1")
                Else
                    v_dtfiltered = getDT(" select  l.F_CMBASETABLEID_LASTSTATUS lwstatusid, l.id,l.approverdesc apcaption, l.RULENO,l.LAWNO,l.APPROVEDATELast APPROVEDATE,l.caption ,ls.SectionText,ls.TextOrder,ls.StateNo,ls.F_CMBaseTableID_SectionStatus, '' topiccap,'' hierarchy, ls.id lwsecid from lwlaw l  left join lwsection ls on l.id=ls.F_lwlawid   " & IIf(v_strfilter.Trim.Equals(""), "", " where " & v_strfilter & ""), v_SubName & ".search2")
                End If
            Else
                ' Matches sections tagged with a topic that meets the condition, or laws with no
                ' joined section whose law is tagged, and the plan, text and kind conditions are
                ' then ANDed on.
                v_dtfiltered = getDT(" select l.F_CMBASETABLEID_LASTSTATUS lwstatusid, l.id,l.approverdesc apcaption, l.RULENO,l.LAWNO,l.APPROVEDATELast APPROVEDATE,l.caption ,ls.SectionText,ls.TextOrder,ls.StateNo,ls.F_CMBaseTableID_SectionStatus , '' topiccap ,'' hierarchy, ls.id lwsecid from lwlaw l left join lwsection ls on l.id=ls.f_lwlawid  where (ls.id in (select F_SECTIONID from LWSECTIONTOPIC lst inner join LWTopic t on t.id=lst.F_TopicID where " & v_strTopicsFilter & ") or (ls.id is null and l.id in (select f_lwlawid from LWSECTIONTOPIC lst inner join LWTopic t on t.id=lst.F_TopicID where " & v_strTopicsFilter & ")))   " & IIf(v_strfilter.Trim.Equals(""), "", " AND " & v_strfilter & ""), v_SubName & ".search3")
            End If
            ' Sorting the default view by law id, text order and state number puts each law's
            ' sections in reading order for getProccessedDT.
            v_dtfiltered.DefaultView.Sort = "id,TextOrder,StateNo"
            ' The number of rows before processing, kept for the title next to the processed row
            ' count.
            Dim ncountall As String = v_dtfiltered.Rows.Count.ToString.Trim
            Dim v_CoundAllRules As Integer = 0
            v_currentRowIndex = -1
            ' Raised while dgv1 is rebound and reset afterwards, and in Catch too, so the flag is
            ' never left set after a failure.
            v_ignoreCellChange = True
            ' The count of laws comes back through v_CoundAllRules, which starts at zero.
            dgv1.DataSource = getProccessedDT(v_dtfiltered, v_strTopicFilter, v_CoundAllRules)
            Me.Text = "مشاهده محتوي قوانين و مقررات تعداد يافت شده : " & ncountall & " تعداد پردازش شده: " & dgv1.DataSource.Rows.Count.ToString.Trim & " تعداد مصوبه: " & v_CoundAllRules.ToString.Trim
            DefCursor(Me)
            v_ignoreCellChange = False
        Catch ex As Exception
            v_ignoreCellChange = False
            ' The message includes the plan name and the exception text, and the error is not
            ' rethrown.
            MsgBox("بروز خطا در نمايش ليست مصوبات پلان" & vbCrLf & sd(cmbPlan.Text) & vbCrLf & ex.Message, MsgBoxStyle.Critical, "خطا در نمايش ليست مصوبات")
        End Try
        ' Runs after both a normal finish and a caught error, so the wait cursor is always cleared
        ' except on the early exit at the top, which clears it itself.
        DefCursor(Me)
    End Sub
End Class
