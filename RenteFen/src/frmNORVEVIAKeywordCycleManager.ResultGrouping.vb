' Merges a flat search-result table into one row per law and section, and filters those rows by
' topic settings taken from the form's check boxes. It also builds right-to-left HTML paragraphs
' that list the topic captions attached to a law and to a section, and wraps search words and
' keywords in highlight spans. Merging works because the input is sorted so that rows of one group
' sit next to each other. A merged row is written out only when the next group starts, and once
' more after the loop for the last group. Keyword captions are cached in v_dtKey under the current
' plan id.
Imports RenteFen.mdlDB
Partial Public Class frmNORVEVIAKeywordCycleManager
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rows that follow each other in the sorted view and share id and lwsecid become one row,
    ''' whose topiccap joins each distinct caption with " - ". Kept rows go into a new table with
    ''' the same schema. a_lawOnlyCount is never reset here, so each distinct law kept adds one to
    ''' whatever value the caller passed in.
    ''' </summary>
    Private Function getProccessedDT(ByVal a_dt As DataTable, ByVal a_wcTopic As String, ByRef a_lawOnlyCount As Integer) As DataTable
        Dim m_rutineName As String = Me.Name + ".getProccessedDT"
        Dim l_step As String = "0"
        ' The columns are added to the caller's table before Clone, so the clone and every copied
        ' row carry them.
        If Not a_dt.Columns.Contains("favCap") Then a_dt.Columns.Add("favCap", GetType(String))
        If Not a_dt.Columns.Contains("HIERARCHY") Then a_dt.Columns.Add("HIERARCHY", GetType(String))
        Dim dtNew As DataTable = a_dt.Clone


        Dim m_oldTopicCOde, m_oldTopicCap As String
        m_oldTopicCOde = ""
        m_oldTopicCap = ""
        Dim m_oldlwid As Decimal = 0
        Dim m_oldlwsecId As Decimal = 0
        Dim m_oldapcaption As String = ""
        Dim dt1 As DataTable = Nothing
        Dim dt2 As DataTable = Nothing
        ' Tracks the law ids already counted, so a law with several sections raises a_lawOnlyCount
        ' only once. DataView.Find needs the Sort set here.
        Dim dtLaw As New DataTable
        dtLaw.Columns.Add("lawid", GetType(Double))
        dtLaw.DefaultView.Sort = "lawid"

        ' Exclusion mode: a topic condition is given, "not topic" is checked and "topic" is not.
        ' dt1 holds section ids tagged with the excluded topics. dt2 holds law ids tagged at law
        ' level, where the section is null.
        If Not a_wcTopic.Trim.Equals("") AndAlso chkIsTopicNot.Checked AndAlso Not chkIsTopic.Checked Then
            ' With no topic picked the condition finds no row, so nothing is excluded.
            Dim l_wcNot As String = IIf(getLWTopicHIERARCHY(False).Equals(""), "1=2", getLWTopicHIERARCHY(False))
            dt1 = getDT("select lst.F_SECTIONID from LWSECTIONTOPIC lst inner join LWTopic t on t.id=lst.F_TopicID where " & l_wcNot, m_rutineName & ".getDTSecID")
            dt1.DefaultView.Sort = "F_SECTIONID"

            dt2 = getDT("select lst.F_LWLAWID from LWSECTIONTOPIC lst inner join LWTopic t on t.id=lst.F_TopicID where (" & l_wcNot & ") AND lst.F_SECTIONID IS NULL", m_rutineName & ".getDTLawID")


            dt2.DefaultView.Sort = "F_LWLAWID"

        End If

        Dim dtLawSection As DataTable = Nothing
        ' Laws tagged at law level with a topic matching a_wcTopic are collected here. The loop
        ' skips all of their rows when chkIsTopcCap4Content is also checked.
        If Not a_wcTopic.Trim.Equals("") AndAlso Not chkIsTopic.Checked AndAlso chkIsTopicNot.Checked AndAlso chkIsTopcCap4Content.Checked Then
            dtLawSection = getDT("select DISTINCT F_LWLAWID from lwsectiontopic lst inner join lwtopic t on t.id=lst.F_TopicID  where  " & a_wcTopic & " AND lst.F_SECTIONID is null", m_rutineName & ".getDTLawSecID")
            dtLawSection.DefaultView.Sort = "F_LWLAWID"

        End If

        Dim rowNew As DataRow = Nothing

        ' Grouping only compares each row with the one before it, so rows of a group must be
        ' adjacent in this order.
        a_dt.DefaultView.Sort = "id,apcaption,lwsecid"
        Try
            For Each r As DataRowView In a_dt.DefaultView
                l_step = "0"
                ' dtLawSection is only built under this same condition, so it is never Nothing
                ' when Find runs here.
                If Not a_wcTopic.Trim.Equals("") AndAlso Not chkIsTopic.Checked AndAlso chkIsTopicNot.Checked AndAlso chkIsTopcCap4Content.Checked AndAlso dtLawSection.DefaultView.Find(r("id")) > -1 Then

                    Continue For
                End If
                ' A missing section becomes -1 in the source row, so law-level rows group
                ' together. Later the -1 sends those rows to the dt2 law test instead of the dt1
                ' section test.
                If sd(r("lwsecid")).ToString.Trim.Equals("") OrElse IsDBNull(r("lwsecid")) OrElse r.Row.IsNull("lwsecid") Then
                    r("lwsecid") = -1
                    r.EndEdit()
                End If
                l_step = "1"
                If sd(r("apcaption")).ToString.Trim.Equals("") OrElse IsDBNull(r("apcaption")) OrElse r.Row.IsNull("apcaption") Then
                    r("apcaption") = ""
                    r.EndEdit()
                End If

                l_step = "2"
                ' Same law and section as the previous row, so the caption and hierarchy code are
                ' appended. For example, a first row with caption A and code 1.2, followed by one
                ' with B and 1.3, gives "A - B" and "1.2 - 1.3". The test is a substring check, so
                ' a caption already contained in the joined text is not added again.
                If m_oldlwid = r("id") AndAlso m_oldlwsecId = r("lwsecid") Then
                    If Not sd(r("topiccap")).ToString.Trim.Equals("") AndAlso Not IsDBNull(r("topiccap")) AndAlso Not r.Row.IsNull("topiccap") Then
                        If Not m_oldTopicCap.Contains(r("topiccap").ToString.Trim) Then
                            m_oldTopicCOde = m_oldTopicCOde & " - " & r("HIERARCHY").ToString.Trim
                            m_oldTopicCap = m_oldTopicCap & " - " & r("topiccap").ToString.Trim
                        End If
                    End If
                Else
                    ' A new group starts here, so the pending merged row for the previous group is
                    ' finished and then kept or dropped.
                    If rowNew IsNot Nothing Then
                        l_step = "3"
                        rowNew("topiccap") = m_oldTopicCap
                        rowNew("favCap") = ""
                        l_step = "4"
                        l_step = "5"
                        rowNew.EndEdit()
                        ' With no topic condition, the only filter is chkIsNotShowTopicInFav.
                        If a_wcTopic.Trim.Equals("") Then
                            l_step = "6"
                            If chkIsNotShowTopicInFav.Checked Then
                                Dim arrTop() As String
                                ' Splitting happens at every hyphen. The row is dropped if any
                                ' trimmed code appears comma-wrapped in txtSearch.Tag. For
                                ' example, a Tag of ",1.2,5," and codes "1.2 - 1.3" give "1.2",
                                ' which is found, so the row is not added.
                                arrTop = Split(m_oldTopicCOde, "-")
                                Dim isFindTop As Boolean = True
                                For j As Integer = LBound(arrTop) To UBound(arrTop)
                                    If sd(txtSearch.Tag).Contains("," & arrTop(j).Trim & ",") Then
                                        isFindTop = False
                                        Exit For
                                    End If
                                Next
                                l_step = "7"

                                If isFindTop Then
                                    dtNew.Rows.Add(rowNew)
                                    If dtLaw.DefaultView.Find(rowNew("id")) = -1 Then

                                        Dim r1 As DataRow = dtLaw.NewRow
                                        r1("lawid") = rowNew("id")
                                        dtLaw.Rows.Add(r1)
                                        a_lawOnlyCount += 1

                                    End If
                                End If
                            Else
                                l_step = "8"
                                dtNew.Rows.Add(rowNew)
                                If dtLaw.DefaultView.Find(rowNew("id")) = -1 Then
                                    Dim r1 As DataRow = dtLaw.NewRow
                                    r1("lawid") = rowNew("id")
                                    dtLaw.Rows.Add(r1)
                                    a_lawOnlyCount += 1

                                End If

                            End If
                        Else
                            l_step = "9"
                            ' In exclusion mode a law-level row (-1) is kept only if its law is
                            ' not in dt2, and a section row only if its section is not in dt1.
                            If Not chkIsTopic.Checked AndAlso chkIsTopicNot.Checked Then
                                l_step = "10"
                                If rowNew("lwsecid") = -1 Then
                                    If dt2.DefaultView.Find(rowNew("id")) = -1 Then
                                        dtNew.Rows.Add(rowNew)
                                        If dtLaw.DefaultView.Find(rowNew("id")) = -1 Then
                                            Dim r1 As DataRow = dtLaw.NewRow
                                            r1("lawid") = rowNew("id")
                                            dtLaw.Rows.Add(r1)
                                            a_lawOnlyCount += 1

                                        End If
                                    End If
                                ElseIf dt1.DefaultView.Find(rowNew("lwsecid")) = -1 Then
                                    l_step = "11"
                                    dtNew.Rows.Add(rowNew)
                                    If dtLaw.DefaultView.Find(rowNew("id")) = -1 Then
                                        Dim r1 As DataRow = dtLaw.NewRow
                                        r1("lawid") = rowNew("id")
                                        dtLaw.Rows.Add(r1)
                                        a_lawOnlyCount += 1

                                    End If
                                End If
                            Else
                                ' Any other mode with a topic condition keeps every merged row.
                                l_step = "12"
                                dtNew.Rows.Add(rowNew)
                                If dtLaw.DefaultView.Find(rowNew("id")) = -1 Then
                                    Dim r1 As DataRow = dtLaw.NewRow
                                    r1("lawid") = rowNew("id")
                                    dtLaw.Rows.Add(r1)
                                    a_lawOnlyCount += 1

                                End If
                            End If
                        End If

                    End If
                    ' The new pending row copies every column of the current row except favCap,
                    ' which is set to "" when the row is finished.
                    rowNew = dtNew.NewRow
                    l_step = "13"
                    For Each col As DataColumn In dtNew.Columns
                        If col.ColumnName.Trim.Equals("favCap") Then
                            'DO NOTHING
                        Else

                            rowNew(col.ColumnName) = r(col.ColumnName)
                        End If
                    Next
                    l_step = "14"
                    ' Accumulation for the new group starts from this row's caption and code, or
                    ' from empty when the row has no caption.
                    If Not sd(r("topiccap")).ToString.Trim.Equals("") AndAlso Not IsDBNull(r("topiccap")) AndAlso Not r.Row.IsNull("topiccap") Then
                        m_oldTopicCap = r("topiccap").ToString.Trim
                        m_oldTopicCOde = r("HIERARCHY").ToString.Trim
                    Else
                        m_oldTopicCap = ""
                        m_oldTopicCOde = ""
                    End If

                End If
                l_step = "15"
                ' The keys of this row are stored so the next row can be compared with them. An
                ' empty value is stored as 0.
                m_oldlwsecId = IIf(sd(r("lwsecid")).ToString.Trim.Equals(""), 0, r("lwsecid"))
                m_oldlwid = IIf(sd(r("id")).ToString.Trim.Equals(""), 0, r("id"))
                m_oldapcaption = r("apcaption")
            Next

        Catch ex As Exception
            ' On an error, the message box title shows the last step reached and the loop stops.
            ' The flush below still finishes and filters the last pending row.
            MsgBox(ex.Message, MsgBoxStyle.Critical, l_step)
        End Try

        ' Flushes the final group with the same rules as inside the loop. Without this, the last
        ' law or section in the view would be lost.
        If rowNew IsNot Nothing Then
            rowNew("topiccap") = m_oldTopicCap
            rowNew("favCap") = ""
            rowNew.EndEdit()
            If a_wcTopic.Trim.Equals("") Then
                If chkIsNotShowTopicInFav.Checked Then
                    Dim arrTop() As String
                    arrTop = Split(m_oldTopicCOde, "-")
                    Dim isFindTop As Boolean = True
                    For j As Integer = LBound(arrTop) To UBound(arrTop)
                        If sd(txtSearch.Tag).Contains("," & arrTop(j).Trim & ",") Then
                            isFindTop = False
                            Exit For
                        End If
                    Next
                    If isFindTop Then
                        dtNew.Rows.Add(rowNew)
                        If dtLaw.DefaultView.Find(rowNew("id")) = -1 Then
                            Dim r1 As DataRow = dtLaw.NewRow
                            r1("lawid") = rowNew("id")
                            dtLaw.Rows.Add(r1)
                            a_lawOnlyCount += 1
                        End If
                    End If
                Else
                    dtNew.Rows.Add(rowNew)
                    If dtLaw.DefaultView.Find(rowNew("id")) = -1 Then
                        Dim r1 As DataRow = dtLaw.NewRow
                        r1("lawid") = rowNew("id")
                        dtLaw.Rows.Add(r1)
                        a_lawOnlyCount += 1
                    End If
                End If
            Else
                If Not chkIsTopic.Checked AndAlso chkIsTopicNot.Checked Then
                    If rowNew("lwsecid") = -1 Then
                        If dt2.DefaultView.Find(rowNew("id")) = -1 Then
                            dtNew.Rows.Add(rowNew)
                            If dtLaw.DefaultView.Find(rowNew("id")) = -1 Then
                                Dim r1 As DataRow = dtLaw.NewRow
                                r1("lawid") = rowNew("id")
                                dtLaw.Rows.Add(r1)
                                a_lawOnlyCount += 1
                            End If
                        End If
                    ElseIf dt1.DefaultView.Find(rowNew("lwsecid")) = -1 Then
                        dtNew.Rows.Add(rowNew)
                        If dtLaw.DefaultView.Find(rowNew("id")) = -1 Then
                            Dim r1 As DataRow = dtLaw.NewRow
                            r1("lawid") = rowNew("id")
                            dtLaw.Rows.Add(r1)
                            a_lawOnlyCount += 1
                        End If
                    End If
                Else
                    dtNew.Rows.Add(rowNew)
                    If dtLaw.DefaultView.Find(rowNew("id")) = -1 Then
                        Dim r1 As DataRow = dtLaw.NewRow
                        r1("lawid") = rowNew("id")
                        dtLaw.Rows.Add(r1)
                        a_lawOnlyCount += 1
                    End If
                End If

            End If

        End If

        ' The result view is made read-only so a bound grid cannot add, edit or delete rows.
        dtNew.DefaultView.AllowDelete = False
        dtNew.DefaultView.AllowEdit = False
        dtNew.DefaultView.AllowNew = False
        ' The two counts only match when the caller passed 0 in a_lawOnlyCount. A mismatch just
        ' beeps.
        If dtLaw.Rows.Count <> a_lawOnlyCount Then Beep()
        Return dtNew
    End Function
    ''' <summary>
    ''' Opens the clicked row's content unless v_ignoreCellChange is set during programmatic grid
    ''' changes.
    ''' </summary>
    Private Sub dgv1_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv1.CellContentClick
        If v_ignoreCellChange Then Exit Sub
        showContentText(e.RowIndex, False, True)
    End Sub

    ''' <summary>
    ''' One query fetches the law's law-level topics together with those of the given section. Rows
    ''' with a null or empty section go to the first list and the rest to the second. Each caption
    ''' ends with "-", so law topics A and B plus section topic C give "A-B-" and "C-".
    ''' </summary>
    Private Function getLawTopicAll(ByVal a_lawId As Decimal, ByVal a_lwsecId As Decimal) As String
        Dim l_result As String = ""
        Dim l_sql As String = "select t.caption topiccap ,lst.F_LWLAwID,lst.F_SectionID from lwsectiontopic lst inner join lwtopic t on lst.F_TOPICID=t.id where (lst.f_lwlawid=" & a_lawId.ToString.Trim & " and lst.F_SectionID IS NULL) OR (lst.f_lwlawid=" & a_lawId.ToString.Trim & " and lst.F_SectionID=" & a_lwsecId.ToString.Trim & ")"
        Dim dt As DataTable
        Dim cnA As SQLite.SQLiteConnection = Nothing
        dt = getSQLiteNahadDT(l_sql, cnA, "")
        dt.DefaultView.Sort = "F_SectionID"
        Dim l_topicAllowed As String = ""
        Dim l_topicAllowedSec As String = ""

        For Each r As DataRowView In dt.DefaultView
            If IsDBNull(r("F_SectionID")) OrElse sd(r("F_SectionID")).ToString.Trim.Equals("") Then
                l_topicAllowed &= r("topiccap") & "-"
            Else
                l_topicAllowedSec &= r("topiccap") & "-"
            End If
        Next
        l_result = "<p dir=""rtl"" style=""color:BLUE"">  کدهاي ساير منابع قانون(مصوبه) : " & l_topicAllowed & "</p>"
        l_result &= "<p dir=""rtl"" style=""color:BLUE""> کدهاي ساير منابع : " & l_topicAllowedSec & "</p>"
        Return l_result
    End Function

    ''' <summary>
    ''' Same query and split as getLawTopicAll, but the two paragraphs are returned separately so
    ''' the caller can place them apart.
    ''' </summary>
    Private Function getLawTopicAllArr(ByVal a_lawId As Decimal, ByVal a_lwsecId As Decimal) As String()

        ' The bound 2 gives three elements. Only indexes 0 and 1 are filled, and index 2 stays
        ' Nothing.
        Dim l_result(2) As String

        Dim l_sql As String = "select t.caption topiccap ,lst.F_LWLAwID,lst.F_SectionID from lwsectiontopic lst inner join lwtopic t on lst.F_TOPICID=t.id where (lst.f_lwlawid=" & a_lawId.ToString.Trim & " and lst.F_SectionID IS NULL) OR (lst.f_lwlawid=" & a_lawId.ToString.Trim & " and lst.F_SectionID=" & a_lwsecId.ToString.Trim & ")"
        Dim dt As DataTable
        Dim cnA As SQLite.SQLiteConnection = Nothing
        dt = getSQLiteNahadDT(l_sql, cnA, "")
        dt.DefaultView.Sort = "F_SectionID"
        Dim l_topicAllowed As String = ""
        Dim l_topicAllowedSec As String = ""

        For Each r As DataRowView In dt.DefaultView
            If IsDBNull(r("F_SectionID")) OrElse sd(r("F_SectionID")).ToString.Trim.Equals("") Then
                l_topicAllowed &= r("topiccap") & "-"
            Else
                l_topicAllowedSec &= r("topiccap") & "-"
            End If
        Next
        l_result(0) = "<p dir=""rtl"" style=""color:BLUE"">  کدهاي ساير منابع قانون(مصوبه) : " & l_topicAllowed & "</p>"
        l_result(1) = "<p dir=""rtl"" style=""color:BLUE""> کدهاي ساير منابع : " & l_topicAllowedSec & "</p>"
        Return l_result
    End Function


    ''' <summary>
    ''' Lists only the topics tied to this exact law and section pair, each followed by "-".
    ''' </summary>
    Private Function getLawTopicSection(ByVal a_lawId As Decimal, ByVal a_lwsecId As Decimal) As String
        Dim l_result As String = ""
        Dim l_sql As String = "select t.caption topiccap ,lst.F_LWLAwID,lst.F_SectionID from lwsectiontopic lst inner join lwtopic t on lst.F_TOPICID=t.id where (lst.f_lwlawid=" & a_lawId.ToString.Trim & " and lst.F_SectionID=" & a_lwsecId.ToString.Trim & ")"
        Dim dt As DataTable
        Dim cnA As SQLite.SQLiteConnection = Nothing
        dt = getSQLiteNahadDT(l_sql, cnA, "")
        dt.DefaultView.Sort = "F_SectionID"
        Dim l_topicAllowedSec As String = ""

        For Each r As DataRowView In dt.DefaultView
            l_topicAllowedSec &= r("topiccap") & "-"
        Next
        l_result = "<p dir=""rtl"" style=""color:BLUE""> کدهاي ساير منابع : " & l_topicAllowedSec & "</p>"
        Return l_result
    End Function

    ''' <summary>
    ''' Lists only the law-level topics, where the section is null, each followed by "-".
    ''' </summary>
    Private Function getLawTopic(ByVal a_lawId As Decimal) As String
        Dim l_result As String = ""
        Dim l_sql As String = "select t.caption topiccap ,lst.F_LWLAwID,lst.F_SectionID from lwsectiontopic lst inner join lwtopic t on lst.F_TOPICID=t.id where (lst.f_lwlawid=" & a_lawId.ToString.Trim & " and lst.F_SectionID IS NULL) "
        Dim dt As DataTable
        Dim cnA As SQLite.SQLiteConnection = Nothing
        dt = getSQLiteNahadDT(l_sql, cnA, "")
        dt.DefaultView.Sort = "F_SectionID"
        Dim l_topicAllowed As String = ""
        For Each r As DataRowView In dt.DefaultView
            l_topicAllowed &= r("topiccap") & "-"
        Next
        l_result = "<p dir=""rtl"" style=""color:BLUE"">  کدهاي ساير منابع مصوبه : " & l_topicAllowed & "</p>"

        Return l_result
    End Function

    ''' <summary>
    ''' Returns a_st with search words and keywords wrapped in coloured spans. When search
    ''' highlighting is on, it also rewrites txtSearch.Text on the form.
    ''' </summary>
    Private Function applyHighlightAll(ByVal a_st As String) As String
        Dim l_result As String = a_st
        Dim l_searchtxt As String = txtSearch.Text
        If chkIsHighlightSearch.Checked Then
            ' Three passes of replacing double spaces with one collapse a run of up to eight
            ' spaces to a single space: 8, then 4, then 2, then 1.
            txtSearch.Text = Replace(txtSearch.Text, "  ", " ")
            txtSearch.Text = Replace(txtSearch.Text, "  ", " ")
            txtSearch.Text = Replace(txtSearch.Text, "  ", " ")
            txtSearch.Text = getContentPersian(txtSearch.Text)
            ' Tokens come from the normalized text, the text as typed and its Persian alphabetic
            ' form, so each spelling variant gets highlighted.
            Dim ar() As String = Split(txtSearch.Text.Trim & " " & l_searchtxt.Trim & " " & getPersianAlphabetic(l_searchtxt).Trim, " ")
            For i As Integer = LBound(ar) To UBound(ar)
                l_result = Replace(l_result, ar(i).Trim, "<span style=""background-color:blue;color:yellow"">" & ar(i).Trim & "</span>")
            Next
        End If

        If chkIsHighlightKeys.Checked Then
            ' The keyword table is reloaded only when the plan changes, using the table name "p"
            ' plus the plan id as the cache key.
            If v_dtKey Is Nothing OrElse Not v_dtKey.TableName.Trim.Equals("p" & getPlanCurrID.Trim) Then
                v_dtKey = NORVEVIATanghihCommon.getKeywordDT(getPlanCurrID)
                v_dtKey.TableName = "p" & getPlanCurrID
            End If
            For Each r As DataRow In v_dtKey.Rows
                l_result = Replace(l_result, r("caption").ToString.Trim, "<span style=""background-color:yellow;;color:black"">" & r("caption").ToString.Trim & "</span>")
            Next

            ' The caption selected in dgvWord is read through the table's DefaultView at the
            ' grid's current row index. It is highlighted both as written and in its Persian
            ' alphabetic form.
            Dim dt As DataTable = dgvWord.DataSource
            If dt IsNot Nothing AndAlso dgvWord.CurrentCell IsNot Nothing AndAlso dgvWord.CurrentCell.RowIndex > -1 Then
                Dim l_caption As String = dt.DefaultView.Item(dgvWord.CurrentCell.RowIndex)("caption")


                l_result = Replace(l_result, l_caption.ToString.Trim, "<span style=""background-color:yellow;;color:black"">" & l_caption.ToString.Trim & "</span>")
                '========== 1393/10/30 remove wildcard character for alphabetic persian
                l_result = Replace(l_result, getPersianAlphabetic(l_caption.ToString).Trim, "<span style=""background-color:yellow;;color:black"">" & getPersianAlphabetic(l_caption.ToString).Trim & "</span>")


            End If

        End If
        ' If neither check box is checked, the text is returned unchanged.
        Return l_result
    End Function
End Class
