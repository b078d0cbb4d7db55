Partial Public Class frmNORVEVIAKeywordCycleManager
    Inherits System.Windows.Forms.Form

    Private Function getLWTopicHIERARCHY(ByVal a_isNot As Boolean) As String
        Return frmSearchBrisabex.getLWTopicHIERARCHY(a_isNot, sd(txtSearch.Tag))
    End Function

    ''' <summary>
    ''' The same searches as frmSearchBrisabex's (v_type 1 and 2), run on this form's controls.
    ''' They differ only in the topic prefixes and in the query that reads the rows.
    ''' </summary>
    Private Sub searchShoora(ByVal a_isCompleteColumn As Boolean)
        ' The a_isCompleteColumn parameter is not read in this body. The result depends only on
        ' the form's check boxes, txtSearch and the two topic conditions passed below.
        Dim nameOfFUN As String = Me.Name + ".searchShoora"
        Dim whereTopic As String = ""
        ' The first condition keeps topics under any of the four hierarchy prefixes, and the
        ' second excludes all four. getSearchWhere picks one of them, or none, from chkIsTopic and
        ' chkIsTopicNot. It returns that choice in whereTopic and also folds it into the returned
        ' WHERE text.
        Dim SQL As String = getSearchWhere(" ( t.hierarchy like '.5.%' OR t.hierarchy like '.4.62.%' OR t.hierarchy like '.7.88.%' OR t.hierarchy like '.7.98.%' ) ", " ( not t.hierarchy like '.5.%' and not t.hierarchy like '.4.62.%' and not t.hierarchy like '.7.88.%' and not  t.hierarchy like '.7.98.%' ) ", whereTopic)
        ' Nothing means text was typed with neither caption nor section scope checked.
        ' getSearchWhere has already shown the message, so nothing is queried.
        If SQL Is Nothing Then Exit Sub
        Dim dt As DataTable
        ' The topic condition refers to alias t, which exists only in the second query. That query
        ' starts from LWSECTIONTOPIC and joins LWTopic, so each row carries the matching topic
        ' caption. With no topic condition, rows come from lwlaw and its sections, and topiccap is
        ' a fixed prompt text.
        If (whereTopic.Trim.Equals("")) Then
            ' Rows are ordered by law id, then section TextOrder, with higher StateNo first inside
            ' each section position.
            SQL = " select l.F_CMBASETABLEID_LASTSTATUS lwstatusid, l.id,org.caption apcaption, l.RULENO,l.LAWNO,ap.APPROVEDATE,l.caption " & _
                        ",ls.SectionText,ls.TextOrder,ls.StateNo,ls.F_CMBaseTableID_SectionStatus ,'جهت مشاهده کليک کنيد' topiccap  , ls.id lwsecid from lwlaw l  " & _
                          "inner join LWPHASE p on l.id=p.F_LWLAWID LEFT  JOIN lwapprover ap on p.id=ap.F_LWPHASEID  left  JOIN cmorganization org on org.id=ap.F_CMORGANIZATIONID  left join lwsection ls on l.id=ls.F_lwlawid  where  " & SQL & _
                          "  ORDER BY ls.F_LWLawID ASC , ls.TextOrder ASC,  ls.StateNo DESC "
            dt = getDT(SQL, nameOfFUN & ".search1")
        Else
            SQL = " select l.F_CMBASETABLEID_LASTSTATUS lwstatusid, l.id,org.caption apcaption, l.RULENO,l.LAWNO,ap.APPROVEDATE,l.caption " & _
                        ",ls.SectionText,ls.TextOrder,ls.StateNo,ls.F_CMBaseTableID_SectionStatus , t.caption topiccap  , ls.id lwsecid from LWSECTIONTOPIC lst inner join LWTopic t on t.id=lst.F_TopicID inner join lwlaw l on lst.F_LWLAWID=l.id inner join LWPHASE p on l.id=p.F_LWLAWID LEFT  JOIN lwapprover ap on p.id=ap.F_LWPHASEID  left  JOIN cmorganization org on org.id=ap.F_CMORGANIZATIONID  left join lwsection ls on ls.id=lst.F_sectionid  where  " & SQL & _
                          "  ORDER BY ls.F_LWLawID ASC , ls.TextOrder ASC,  ls.StateNo DESC "
            dt = getDT(SQL, nameOfFUN & ".search2")
        End If
        Dim cntrecord As Integer = 0
        ' getProccessedDT receives whereTopic and fills cntrecord by reference. The title then
        ' shows the processed row count and cntrecord.
        dgv1.DataSource = Me.getProccessedDT(dt, whereTopic, cntrecord)
        Me.Text = "مشاهده محتوي قوانين و مقررات تعداد يافت شده : " + dgv1.DataSource.Rows.Count.ToString.Trim + " تعداد مصوبه: " + cntrecord.ToString.Trim
        ' This restores the cursor that getSearchWhere set with WaitCursor at its start.
        DefCursor(Me)
    End Sub

    ''' <summary>
    ''' This is the same filter building as searchShoora, with three other topic prefixes. Rows are
    ''' read through getSQLiteNahadDT, and no ORDER BY is added. The topic query also returns
    ''' t.HIERARCHY.
    ''' </summary>
    Private Sub searchBrisabex(ByVal a_isCompleteColumn As Boolean)
        Dim whereTopic As String = ""
        Dim SQL As String = getSearchWhere(" ( t.hierarchy like '.2.30.%' OR t.hierarchy like '.1.17.%' OR t.hierarchy like '.1.11.115.%' ) ", " ( not t.hierarchy like '.2.30.%' and not t.hierarchy like '.1.17.%' and not t.hierarchy like '.1.11.115.%' ) ", whereTopic)
        If SQL Is Nothing Then Exit Sub
        Dim dt As DataTable
        If (whereTopic.Trim.Equals("")) Then
            SQL = " select l.F_CMBASETABLEID_LASTSTATUS lwstatusid, l.id,org.caption apcaption, l.RULENO,l.LAWNO,ap.APPROVEDATE,l.caption " & _
                   ",ls.SectionText,ls.TextOrder,ls.StateNo,ls.F_CMBaseTableID_SectionStatus ,'جهت مشاهده کليک کنيد' topiccap  , ls.id lwsecid from lwlaw l  " & _
                         "inner join LWPHASE p on l.id=p.F_LWLAWID LEFT  JOIN lwapprover ap on p.id=ap.F_LWPHASEID  left  JOIN cmorganization org on org.id=ap.F_CMORGANIZATIONID  left join lwsection ls on l.id=ls.F_lwlawid  where  " & SQL
            dt = getSQLiteNahadDT(SQL, Nothing, "")
        Else
            SQL = " select l.F_CMBASETABLEID_LASTSTATUS lwstatusid, l.id,org.caption apcaption, l.RULENO,l.LAWNO,ap.APPROVEDATE,l.caption " & _
                       ",ls.SectionText,ls.TextOrder,ls.StateNo,ls.F_CMBaseTableID_SectionStatus , t.caption topiccap  , ls.id lwsecid,t.HIERARCHY from LWSECTIONTOPIC lst inner join LWTopic t on t.id=lst.F_TopicID inner join lwlaw l on lst.F_LWLAWID=l.id inner join LWPHASE p on l.id=p.F_LWLAWID LEFT  JOIN lwapprover ap on p.id=ap.F_LWPHASEID  left  JOIN cmorganization org on org.id=ap.F_CMORGANIZATIONID  left join lwsection ls on ls.id=lst.F_sectionid  where  " & SQL
            dt = getSQLiteNahadDT(SQL, Nothing, "")
        End If
        Dim cntrecord As Integer = 0
        dgv1.DataSource = Me.getProccessedDT(dt, whereTopic, cntrecord)
        Me.Text = "مشاهده محتوي قوانين و مقررات تعداد يافت شده : " + dgv1.DataSource.Rows.Count.ToString.Trim + " تعداد مصوبه: " + cntrecord.ToString.Trim
        DefCursor(Me)
    End Sub

    ''' <summary>
    ''' Clears the preview and builds the filter from words, the topic condition (a_topicIn or
    ''' a_topicNot, given back in a_whereTopic) and document types. Nothing when text is given with
    ''' no scope checked.
    ''' </summary>
    Private Function getSearchWhere(ByVal a_topicIn As String, ByVal a_topicNot As String, ByRef a_whereTopic As String) As String
        WaitCursor(Me)
        ' Before each search, the preview and the word grid are emptied. dgvWord.Tag is reset, so
        ' nothing from the previous result stays shown.
        wb1.DocumentText = ""
        If (Not dgvWord.DataSource Is Nothing) Then
            dgvWord.DataSource.clear()
        End If
        dgvWord.Tag = Nothing
        Dim SQL As String = ""
        Dim whereSec As String = ""
        ' The search text is normalised with getContentPersian and written back into the box. All
        ' later checks and LIKE patterns use the normalised text.
        txtSearch.Text = getContentPersian(txtSearch.Text)
        If (Not txtSearch.Text.Trim.Equals("") AndAlso chkIsCaption.Checked = False AndAlso chkIsSection.Checked = False) Then
            MsgBox("لطفا محدوده جستجو را در عنوان و يا متن مصوبات مشخص نماييد", MsgBoxStyle.Critical, "")
            Return Nothing
        Else
            If (Not txtSearch.Text.Trim.Equals("") AndAlso (chkIsCaption.Checked OrElse chkIsSection.Checked)) Then
                Dim words() As String
                ' With chkIsWordComplete checked, the whole text is one phrase. Otherwise it is
                ' split on single spaces, and the empty pieces left by repeated spaces are skipped
                ' at the Continue For.
                If (chkIsWordComplete.Checked) Then
                    ReDim words(0)
                    words(0) = txtSearch.Text
                Else
                    words = Split(txtSearch.Text, " ")
                End If
                For i As Integer = LBound(words) To UBound(words)
                    If (words(i).Trim.Equals("")) Then Continue For
                    ' Single quotes are doubled so the word stays inside its SQL string literal,
                    ' for example O'Neil becomes O''Neil.
                    Dim word As String = Replace(words(i), "'", "''")
                    whereSec = ""
                    ' For one word, the caption match and the section-text match are joined with
                    ' OR when both scopes are checked.
                    If (chkIsCaption.Checked) Then whereSec = " l.caption like '%" & word & "%' "
                    If (chkIsSection.Checked) Then
                        If (whereSec.Trim.Equals("")) Then
                            whereSec = " ls.SectionText like '%" & word & "%' "
                        Else
                            whereSec = whereSec & " OR ls.SectionText like '%" & word & "%' "
                        End If
                    End If
                    ' Word groups are joined with AND or OR according to chkIsAND. For "a b" with
                    ' caption only and AND, the result is "(  l.caption like '%a%'  )  AND (
                    ' l.caption like '%b%'  ) ".
                    If (SQL.Trim.Equals("")) Then
                        SQL = "( " & whereSec & " ) "
                    Else
                        If (chkIsAND.Checked) Then
                            SQL = SQL & " AND ( " & whereSec & " ) "
                        Else
                            SQL = SQL & " OR ( " & whereSec & " ) "
                        End If
                    End If
                Next
            End If
            ' Checking both topic boxes cancels the topic filter. With neither checked,
            ' a_whereTopic keeps the value the caller passed in, which both callers set to "".
            If (chkIsTopic.Checked AndAlso chkIsTopicNot.Checked) Then
                a_whereTopic = ""
            ElseIf (chkIsTopic.Checked) Then
                a_whereTopic = a_topicIn
            ElseIf (chkIsTopicNot.Checked) Then
                a_whereTopic = a_topicNot
            End If
            If (Not a_whereTopic.Trim.Equals("")) Then
                If (SQL.Trim.Equals("")) Then
                    SQL = a_whereTopic
                Else
                    ' The word filter is bracketed before AND is added, so its inner ORs cannot
                    ' bind to the topic condition.
                    SQL = " (" & SQL & ") AND " & a_whereTopic.Trim
                End If
            End If
            whereSec = ""
            ' Law, regulation and opinion flags are joined with OR among themselves, then the
            ' whole group is ANDed with the rest.
            If (chkIsLaw.Checked) Then whereSec = " l.ISLAW<>0 "
            If (chkIsReg.Checked) Then
                If (whereSec.Trim.Equals("")) Then
                    whereSec = " l.ISREGULATION<>0 "
                Else
                    whereSec = whereSec & " OR l.ISREGULATION<>0 "
                End If
            End If
            If (chkIsOpinion.Checked) Then
                If (whereSec.Trim.Equals("")) Then
                    whereSec = " l.ISOPINION<>0 "
                Else
                    whereSec = whereSec & " OR l.ISOPINION<>0 "
                End If
            End If
            If (Not whereSec.Trim.Equals("")) Then
                If (SQL.Trim.Equals("")) Then
                    SQL = whereSec
                Else
                    SQL = " (" & SQL & ") AND  (" & whereSec & " ) "
                End If
            End If
            ' With no words, topic or type chosen, " 1=1 " keeps the WHERE clause valid and
            ' matches every row.
            If (SQL.Trim.Equals("")) Then SQL = " 1=1 "
        End If
        Return SQL
    End Function
End Class
