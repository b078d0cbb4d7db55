' Searches the laws and sections linked to the currently selected plan and shows the matches in
' dgv1. SearchLawOfPlan builds a SQL condition from the search text, the caption/section scope
' boxes, the AND/OR and whole-phrase options, the topic boxes and the law/regulation/opinion type
' boxes, and always restricts it to sections listed in lwlawplan for getPlanCurrID(). One of three
' queries is then run through getDT. The rows are sorted and passed to getProccessedDT, and the
' form title reports the resulting counts.
Imports System.Windows.Forms

Partial Public Class frmNORVEVIAKeywordCycleManager
    Inherits System.Windows.Forms.Form

    Private Sub SearchLawOfPlan()
        ' Each chosen option appends a suffix to this label, and it is passed to every getDT call
        ' with a ".searchN" ending, so the label differs for each combination of options.
        Dim v_SubName As String = Me.Name & ".SearchLawOfPlan"
        WaitCursor(Me)
        Try
            ' Clears the previous result view (wb1 and dgvWord) before anything is validated, so
            ' an aborted search still leaves them empty.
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

            txtSearch.Text = getPersianAlphabetic(txtSearch.Text)
            ' Text without any scope cannot be searched. DefCursor is called here because Exit Sub
            ' skips the DefCursor call after the Try block.
            If Not txtSearch.Text.Trim.Equals("") AndAlso Not chkIsCaption.Checked AndAlso Not chkIsSection.Checked Then
                MsgBox("لطفا محدوده جستجو را در عنوان و يا متن مصوبات مشخص نماييد", MsgBoxStyle.Critical, "")
                DefCursor(Me)
                Exit Sub
            End If
            ' With partial matching each term is wrapped in % wildcards. With whole-phrase
            ' matching the wrap is empty, so LIKE compares against the full value.
            Dim v_strFilterWrap As String
            v_strFilterWrap = "%"
            If chkIsWordComplete.Checked Then
                v_strFilterWrap = ""
            End If
            If Not txtSearch.Text.Trim.Equals("") AndAlso (chkIsCaption.Checked OrElse chkIsSection.Checked) Then
                Dim v_txtsearch As String()
                ' Whole-phrase mode treats the entire text as one term. Otherwise, for example,
                ' "tax rate" with caption and section both checked and AND mode becomes (
                ' l.caption like '%tax%' OR ls.SectionText like '%tax%' ) AND ( l.caption like
                ' '%rate%' OR ls.SectionText like '%rate%' ).
                If chkIsWordComplete.Checked Then
                    ReDim v_txtsearch(0)
                    v_txtsearch(0) = txtSearch.Text
                Else
                    v_txtsearch = Split(txtSearch.Text, " ")
                End If
                Dim cntItm As Integer
                For cntItm = LBound(v_txtsearch) To UBound(v_txtsearch)
                    ' Consecutive spaces produce empty split items, and these are skipped so they
                    ' don't add a '%%' condition that matches everything.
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
            ' With both topic boxes checked, no topic condition is applied. With only the negated
            ' box checked, the True/False arguments to getLWTopicHIERARCHY are swapped compared
            ' with the plain topic case.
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
            ' The checked type boxes are ORed together, so a row matches if it is of any selected
            ' kind. That group is then ANDed with the text condition.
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

            ' The plan restriction is added in every case, either alone or ANDed with the other
            ' conditions.
            If v_strfilter.Trim.Equals("") Then
                v_strfilter = " ls.id in (select f_lwlawsecid from lwlawplan where f_lwplanid=" & getPlanCurrID() & ") "
            Else
                v_strfilter = " (" & v_strfilter & ") AND  ls.id in (select f_lwlawsecid from lwlawplan where f_lwplanid=" & getPlanCurrID() & ") "

            End If

            ' When no topic hierarchy condition was produced and exactly one topic box is checked,
            ' the query lists every section of the current plan. If neither or both boxes are
            ' checked, the combined filter is applied.
            If v_strTopicsFilter.Trim.Equals("") Then
                '-------------- برای جایی که مبحثی انتخاب نشده پس از سیستم همه را نمایش می دهیم
                If chkIsTopic.Checked = Not chkIsTopicNot.Checked Then
                    v_dtfiltered = getDT(" select l.F_CMBASETABLEID_LASTSTATUS lwstatusid, l.id,l.approverdesc apcaption, l.RULENO,l.LAWNO,l.APPROVEDATELast APPROVEDATE,l.caption ,ls.SectionText,ls.TextOrder,ls.StateNo,ls.F_CMBaseTableID_SectionStatus, '' topiccap,'' hierarchy, ls.id lwsecid from lwlaw l  left join lwsection ls on l.id=ls.F_lwlawid  where   ls.id in (select f_lwlawsecid from lwlawplan where f_lwplanid=" & getPlanCurrID() & ")", v_SubName & ".search1")
                Else
                    '------------------ اين قسمت برای مصوباتي که فيلتر ميخورده
                    v_dtfiltered = getDT(" select  l.F_CMBASETABLEID_LASTSTATUS lwstatusid, l.id,l.approverdesc apcaption, l.RULENO,l.LAWNO,l.APPROVEDATELast APPROVEDATE,l.caption ,ls.SectionText,ls.TextOrder,ls.StateNo,ls.F_CMBaseTableID_SectionStatus, '' topiccap,'' hierarchy, ls.id lwsecid from lwlaw l  left join lwsection ls on l.id=ls.F_lwlawid   " & IIf(v_strfilter.Trim.Equals(""), "", " where " & v_strfilter & ""), v_SubName & ".search2")
                End If
            Else
                '------------- اين قسمت برای جايی که مبحثی انتخاب شده پس باید مصوبه اگر با آن قسمت از نظر لفظی يکی باشد فيلتر شود
                '------------ اين قستمت برای مصوباتي که فيلتر زيرمجموعه می خورند
                '-------------- يا برای مصوباتي که هيچ مبحثي ندارند و سعی در فيکس آنها نداريم
                v_dtfiltered = getDT(" select l.F_CMBASETABLEID_LASTSTATUS lwstatusid, l.id,l.approverdesc apcaption, l.RULENO,l.LAWNO,l.APPROVEDATELast APPROVEDATE,l.caption ,ls.SectionText,ls.TextOrder,ls.StateNo,ls.F_CMBaseTableID_SectionStatus , '' topiccap ,'' hierarchy, ls.id lwsecid from lwlaw l left join lwsection ls on l.id=ls.f_lwlawid  where (ls.id in (select F_SECTIONID from LWSECTIONTOPIC lst inner join LWTopic t on t.id=lst.F_TopicID where " & v_strTopicsFilter & ") or (ls.id is null and l.id in (select f_lwlawid from LWSECTIONTOPIC lst inner join LWTopic t on t.id=lst.F_TopicID where " & v_strTopicsFilter & ")))   " & IIf(v_strfilter.Trim.Equals(""), "", " AND " & v_strfilter & ""), v_SubName & ".search3")
            End If
            ' Sorting by id, TextOrder and StateNo keeps each law's sections together in text
            ' order before processing.
            v_dtfiltered.DefaultView.Sort = "id,TextOrder,StateNo"

            ' This raw row count is captured before getProccessedDT runs, so the title can show
            ' found rows next to processed rows.
            Dim ncountall As String = v_dtfiltered.Rows.Count.ToString.Trim

            Dim v_CoundAllRules As Integer = 0
            ' The current row index is reset, and v_ignoreCellChange stays True only while dgv1 is
            ' rebound. It is cleared again on success and in the Catch block.
            v_currentRowIndex = -1
            v_ignoreCellChange = True
            ' v_CoundAllRules starts at 0 and is shown afterwards as the law count.
            dgv1.DataSource = getProccessedDT(v_dtfiltered, v_strTopicFilter, v_CoundAllRules)
            Me.Text = "مشاهده محتوي قوانين و مقررات تعداد يافت شده : " & ncountall & " تعداد پردازش شده: " & dgv1.DataSource.Rows.Count.ToString.Trim & " تعداد مصوبه: " & v_CoundAllRules.ToString.Trim
            DefCursor(Me)
            v_ignoreCellChange = False

        Catch ex As Exception
            v_ignoreCellChange = False
            ' The error message includes the selected plan's text and the exception message.
            MsgBox("بروز خطا در نمايش ليست مصوبات پلان" & vbCrLf & sd(cmbPlan.Text) & vbCrLf & ex.Message, MsgBoxStyle.Critical, "خطا در نمايش ليست مصوبات")
        End Try
        DefCursor(Me)

    End Sub


    Private Sub chkIsFirstMatn_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkIsFirstMatn.CheckedChanged
    End Sub
End Class
