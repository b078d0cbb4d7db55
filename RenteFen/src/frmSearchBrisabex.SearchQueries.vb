' Both searches turn the search box and checkboxes into a SQL WHERE clause, run it, and bind the
' processed result to dgv1, then retitle the form with the row and record counts. Each first
' clears the browser pane and the word grid and normalizes the search text. It then stacks filters
' in a fixed order: per-word text matches, a topic-hierarchy filter, and a law/regulation/opinion
' type filter, with each later group ANDed around what came before. Whether a topic filter exists
' decides the query shape, because only the topic-driven query joins LWTopic as t. searchShoora
' runs ordered queries through getDT; searchBrisabex runs unordered queries through
' getSQLiteNahadDT and uses a_isCompleteColumn to choose between full and reduced column sets.
Imports System.Data.SQLite

Partial Public Class frmSearchBrisabex
    Inherits System.Windows.Forms.Form

#Region "تصاميم اضافه شده به کلاس"
    ''' <summary>
    ''' Its topic prefixes differ from those in searchBrisabex, and both of its queries sort by law
    ''' id, then text order, then descending state number.
    ''' </summary>
    Private Sub searchShoora(ByVal a_isCompleteColumn As Boolean)
        Dim nameOfFUN As String = Me.Name + ".searchShoora"
        Dim dt As DataTable

        WaitCursor(Me)
        ' Clearing the browser text and the word grid's data and Tag first keeps content from the
        ' previous search from staying on screen beside the new results.
        wb1.DocumentText = ""

        If (Not dgvWord.DataSource Is Nothing) Then
            dgvWord.DataSource.clear()
        End If
        dgvWord.Tag = Nothing

        Dim SQL As String = ""
        Dim whereSec As String = ""
        Dim whereTopic As String = ""

        ' The box is overwritten with the getContentPersian result, so the query and what the user
        ' sees afterwards use the same text.
        txtSearch.Text = getContentPersian(txtSearch.Text)

        ' Text without any search scope is refused with a message. An empty box passes this check,
        ' so a search can run on the topic and type filters alone.
        If (Not txtSearch.Text.Trim.Equals("") AndAlso chkIsCaption.Checked = False AndAlso chkIsSection.Checked = False) Then
            MsgBox("لطفا محدوده جستجو را در عنوان و يا متن مصوبات مشخص نماييد", MsgBoxStyle.Critical, "")
        Else
            If (Not txtSearch.Text.Trim.Equals("") AndAlso (chkIsCaption.Checked OrElse chkIsSection.Checked)) Then

                Dim words() As String
                ' With whole-phrase matching, the full text is one pattern. Otherwise it is split
                ' on single spaces, skipping the empty pieces of repeated or trailing spaces.
                If (chkIsWordComplete.Checked) Then
                    ReDim words(0)
                    words(0) = txtSearch.Text
                Else
                    words = Split(txtSearch.Text, " ")
                End If

                For i As Integer = LBound(words) To UBound(words)
                    If (words(i).Trim.Equals("")) Then Continue For
                    ' Doubling single quotes keeps a quote in the term inside the SQL string
                    ' literal, e.g. o'k becomes o''k.
                    Dim word As String = Replace(words(i), "'", "''")

                    ' Within one word the scopes are ORed: with caption and section both checked,
                    ' word a gives "l.caption like '%a%' OR ls.SectionText like '%a%'".
                    whereSec = ""
                    If (chkIsCaption.Checked) Then whereSec = " l.caption like '%" & word & "%' "
                    If (chkIsSection.Checked) Then
                        If (whereSec.Trim.Equals("")) Then
                            whereSec = " ls.SectionText like '%" & word & "%' "
                        Else
                            whereSec = whereSec & " OR ls.SectionText like '%" & word & "%' "
                        End If
                    End If

                    If (SQL.Trim.Equals("")) Then
                        SQL = "( " & whereSec & " ) "
                    Else
                        ' chkIsAND sets how words combine. For "a b" with AND the clause is "(
                        ' ...a... ) AND ( ...b... )", so both words must match; unchecked, any
                        ' single word is enough.
                        If (chkIsAND.Checked) Then
                            SQL = SQL & " AND ( " & whereSec & " ) "
                        Else
                            SQL = SQL & " OR ( " & whereSec & " ) "
                        End If
                    End If
                Next

            End If

            ' Checking both topic boxes drops the topic filter instead of ANDing a filter with its
            ' own negation, which would match nothing.
            If (chkIsTopic.Checked AndAlso chkIsTopicNot.Checked) Then
                whereTopic = ""
            ElseIf (chkIsTopic.Checked) Then
                ' Keeps rows whose topic hierarchy path starts with any of the listed prefixes;
                ' the negated form below requires it to start with none of them.
                whereTopic = " ( t.hierarchy like '.5.%' OR t.hierarchy like '.4.62.%' OR t.hierarchy like '.7.88.%' OR t.hierarchy like '.7.98.%' ) "
            ElseIf (chkIsTopicNot.Checked) Then
                whereTopic = " ( not t.hierarchy like '.5.%' and not t.hierarchy like '.4.62.%' and not t.hierarchy like '.7.88.%' and not  t.hierarchy like '.7.98.%' ) "
            End If

            ' Wrapping the text clause in parentheses before ANDing stops its ORs from binding to
            ' the topic condition.
            If (Not whereTopic.Trim.Equals("")) Then
                If (SQL.Trim.Equals("")) Then
                    SQL = whereTopic
                Else
                    SQL = " (" & SQL & ") AND " & whereTopic.Trim
                End If
            End If

            ' Checked document types are ORed with one another, so a row passes if any checked
            ' flag column is nonzero. With none checked, no type filter is added.
            whereSec = ""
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
            ' With no filters at all, 1=1 gives the WHERE keyword a valid condition and returns
            ' every joined row.
            If (SQL.Trim.Equals("")) Then SQL = " 1=1 "

            ' The no-topic query starts from lwlaw and left-joins sections, so laws with no
            ' section still appear. It has no t alias, which is why it is used only when
            ' whereTopic is empty, and its topiccap column holds a fixed text literal.
            If (whereTopic.Trim.Equals("")) Then
                SQL = " select l.F_CMBASETABLEID_LASTSTATUS lwstatusid, l.id,org.caption apcaption, l.RULENO,l.LAWNO,ap.APPROVEDATE,l.caption " & _
                            ",ls.SectionText,ls.TextOrder,ls.StateNo,ls.F_CMBaseTableID_SectionStatus ,'جهت مشاهده کليک کنيد' topiccap  , ls.id lwsecid from lwlaw l  " & _
                              "inner join LWPHASE p on l.id=p.F_LWLAWID LEFT  JOIN lwapprover ap on p.id=ap.F_LWPHASEID  left  JOIN cmorganization org on org.id=ap.F_CMORGANIZATIONID  left join lwsection ls on l.id=ls.F_lwlawid  where  " & SQL & _
                              "  ORDER BY ls.F_LWLawID ASC , ls.TextOrder ASC,  ls.StateNo DESC "
                dt = getDT(SQL, nameOfFUN & ".search1")
            Else
                ' Starting from LWSECTIONTOPIC yields one row per section-topic link, so a section
                ' tagged with several topics appears once per topic, each with its own topiccap.
                SQL = " select l.F_CMBASETABLEID_LASTSTATUS lwstatusid, l.id,org.caption apcaption, l.RULENO,l.LAWNO,ap.APPROVEDATE,l.caption " & _
                            ",ls.SectionText,ls.TextOrder,ls.StateNo,ls.F_CMBaseTableID_SectionStatus , t.caption topiccap  , ls.id lwsecid from LWSECTIONTOPIC lst inner join LWTopic t on t.id=lst.F_TopicID inner join lwlaw l on lst.F_LWLAWID=l.id inner join LWPHASE p on l.id=p.F_LWLAWID LEFT  JOIN lwapprover ap on p.id=ap.F_LWPHASEID  left  JOIN cmorganization org on org.id=ap.F_CMORGANIZATIONID  left join lwsection ls on ls.id=lst.F_sectionid  where  " & SQL & _
                              "  ORDER BY ls.F_LWLawID ASC , ls.TextOrder ASC,  ls.StateNo DESC "
                dt = getDT(SQL, nameOfFUN & ".search2")
            End If

            Dim cntrecord As Integer = 0

            ' cntrecord starts at zero, and the title below reports its value after
            ' getProccessedDT next to the row count of the bound table.
            dgv1.DataSource = Me.getProccessedDT(dt, whereTopic, cntrecord)

            Me.Text = "مشاهده محتوي قوانين و مقررات تعداد يافت شده : " + dgv1.DataSource.Rows.Count.ToString.Trim + " تعداد مصوبه: " + cntrecord.ToString.Trim

            DefCursor(Me)
        End If
    End Sub

    'متد جستجو در تمامی بهدشت ها
    Private Sub searchBrisabex(ByVal a_isCompleteColumn As Boolean)
        ' Unlike searchShoora, it uses its own topic prefixes, reads through getSQLiteNahadDT and
        ' adds no ORDER BY, so row order is whatever the query returns.
        Dim dt As DataTable

        WaitCursor(Me)
        wb1.DocumentText = ""

        If (Not dgvWord.DataSource Is Nothing) Then
            dgvWord.DataSource.clear()
        End If
        dgvWord.Tag = Nothing

        Dim SQL As String = ""
        Dim whereSec As String = ""
        Dim whereTopic As String = ""

        txtSearch.Text = getContentPersian(txtSearch.Text)

        If (Not txtSearch.Text.Trim.Equals("") AndAlso chkIsCaption.Checked = False AndAlso chkIsSection.Checked = False) Then
            MsgBox("لطفا محدوده جستجو را در عنوان و يا متن مصوبات مشخص نماييد", MsgBoxStyle.Critical, "")
        Else
            If (Not txtSearch.Text.Trim.Equals("") AndAlso (chkIsCaption.Checked OrElse chkIsSection.Checked)) Then

                Dim words() As String
                If (chkIsWordComplete.Checked) Then
                    ReDim words(0)
                    words(0) = txtSearch.Text
                Else
                    words = Split(txtSearch.Text, " ")
                End If

                For i As Integer = LBound(words) To UBound(words)
                    If (words(i).Trim.Equals("")) Then Continue For
                    Dim word As String = Replace(words(i), "'", "''")

                    whereSec = ""
                    If (chkIsCaption.Checked) Then whereSec = " l.caption like '%" & word & "%' "
                    If (chkIsSection.Checked) Then
                        If (whereSec.Trim.Equals("")) Then
                            whereSec = " ls.SectionText like '%" & word & "%' "
                        Else
                            whereSec = whereSec & " OR ls.SectionText like '%" & word & "%' "
                        End If
                    End If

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

            If (chkIsTopic.Checked AndAlso chkIsTopicNot.Checked) Then
                whereTopic = ""
            ElseIf (chkIsTopic.Checked) Then
                ' Same pattern as searchShoora but with three prefixes; checking both topic boxes
                ' again drops the filter.
                whereTopic = " ( t.hierarchy like '.2.30.%' OR t.hierarchy like '.1.17.%' OR t.hierarchy like '.1.11.115.%' ) "
            ElseIf (chkIsTopicNot.Checked) Then
                whereTopic = " ( not t.hierarchy like '.2.30.%' and not t.hierarchy like '.1.17.%' and not t.hierarchy like '.1.11.115.%' ) "
            End If

            If (Not whereTopic.Trim.Equals("")) Then
                If (SQL.Trim.Equals("")) Then
                    SQL = whereTopic
                Else
                    SQL = " (" & SQL & ") AND " & whereTopic.Trim
                End If
            End If

            whereSec = ""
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
            If (SQL.Trim.Equals("")) Then SQL = " 1=1 "

            ' When a_isCompleteColumn is true, the query returns section text, approver and date
            ' columns and picks its join shape by whereTopic. When false, it returns a narrower
            ' column set with a single fixed shape.
            If (a_isCompleteColumn) Then
                If (whereTopic.Trim.Equals("")) Then
                    SQL = " select l.F_CMBASETABLEID_LASTSTATUS lwstatusid, l.id,org.caption apcaption, l.RULENO,l.LAWNO,ap.APPROVEDATE,l.caption " & _
                           ",ls.SectionText,ls.TextOrder,ls.StateNo,ls.F_CMBaseTableID_SectionStatus ,'جهت مشاهده کليک کنيد' topiccap  , ls.id lwsecid from lwlaw l  " & _
                                 "inner join LWPHASE p on l.id=p.F_LWLAWID LEFT  JOIN lwapprover ap on p.id=ap.F_LWPHASEID  left  JOIN cmorganization org on org.id=ap.F_CMORGANIZATIONID  left join lwsection ls on l.id=ls.F_lwlawid  where  " & SQL

                    dt = getSQLiteNahadDT(SQL, Nothing, "")
                Else
                    ' This variant also returns t.HIERARCHY, which the topic query in searchShoora
                    ' does not.
                    SQL = " select l.F_CMBASETABLEID_LASTSTATUS lwstatusid, l.id,org.caption apcaption, l.RULENO,l.LAWNO,ap.APPROVEDATE,l.caption " & _
                               ",ls.SectionText,ls.TextOrder,ls.StateNo,ls.F_CMBaseTableID_SectionStatus , t.caption topiccap  , ls.id lwsecid,t.HIERARCHY from LWSECTIONTOPIC lst inner join LWTopic t on t.id=lst.F_TopicID inner join lwlaw l on lst.F_LWLAWID=l.id inner join LWPHASE p on l.id=p.F_LWLAWID LEFT  JOIN lwapprover ap on p.id=ap.F_LWPHASEID  left  JOIN cmorganization org on org.id=ap.F_CMORGANIZATIONID  left join lwsection ls on ls.id=lst.F_sectionid  where  " & SQL

                    dt = getSQLiteNahadDT(SQL, Nothing, "")
                End If
            Else
                ' The reduced query always left-joins LWSECTIONTOPIC and LWTopic from lwlaw, so a
                ' topic filter on t works here without switching shape. Topic links are joined by
                ' law id rather than section id, so each law yields one row per section and topic
                ' pair, and laws with no topics still appear when no topic filter is set.
                SQL = " select l.F_CMBASETABLEID_LASTSTATUS lwstatusid,l.id, l.RULENO,l.LAWNO,l.caption " & _
                              ",ls.F_CMBaseTableID_SectionStatus , t.caption topiccap  , ls.id lwsecid from lwlaw l  " & _
                                "inner join LWPHASE p on l.id=p.F_LWLAWID  left   join lwsection ls on l.id=ls.F_lwlawid  left  join LWSECTIONTOPIC lst on lst.F_LWLAWID=l.id left outer  join LWTopic t on t.id=lst.F_TopicID  where  " & SQL

                dt = getSQLiteNahadDT(SQL, Nothing, "")
            End If

            Dim cntrecord As Integer = 0
            dgv1.DataSource = Me.getProccessedDT(dt, whereTopic, cntrecord)

            Me.Text = "مشاهده محتوي قوانين و مقررات تعداد يافت شده : " + dgv1.DataSource.Rows.Count.ToString.Trim + " تعداد مصوبه: " + cntrecord.ToString.Trim

            DefCursor(Me)
        End If
    End Sub
#End Region

End Class
