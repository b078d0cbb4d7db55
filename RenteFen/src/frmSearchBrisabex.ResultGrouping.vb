' Groups search result rows by law and section and builds the topic captions shown for a law or
' section. getProccessedDT reads the rows sorted by law id, apcaption and section id, and merges
' consecutive rows with the same law and section into one pending row whose topic captions are
' joined. When the key changes, it attaches favourite captions from lwfav and uses the topic
' checkboxes to decide whether the pending row goes into the result. The last pending row is
' finished after the loop by a copy of the same steps, so the loop body and the tail must change
' together. The getLawTopic functions each run one join of lwsectiontopic and lwtopic and list
' captions as right-to-left HTML paragraphs.
Imports System.Data.SQLite
Partial Public Class frmSearchBrisabex
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns a new table with the input's schema plus favCap and HIERARCHY, holding one row per
    ''' merged law and section group. For each distinct law id placed in the result, it adds one to
    ''' a_lawOnlyCount. The counter is added to, not reset. a_wcTopic is a SQL condition on the
    ''' lwtopic alias t; when it is blank, no exclusion lookups are made.
    ''' </summary>
    Private Function getProccessedDT(ByVal a_dt As DataTable, ByVal a_wcTopic As String, ByRef a_lawOnlyCount As Integer) As DataTable
        Dim fn As String = Me.Name & ".getProccessedDT"
        ' The columns are added to the caller's table before cloning so that the clone, and the
        ' per-column copy into new groups, include them.
        If Not a_dt.Columns.Contains("favCap") Then a_dt.Columns.Add("favCap", GetType(String))
        If Not a_dt.Columns.Contains("HIERARCHY") Then a_dt.Columns.Add("HIERARCHY", GetType(String))
        ' Clone copies the schema only; rows are added one per finished group below.
        Dim a_resDT As DataTable = a_dt.Clone
        Dim v_topicCap As String = ""
        Dim v_topicHIERARCHY As String = ""
        ' v_lwid and v_lwsecid hold the key of the pending group; starting at zero means the first
        ' row normally differs and opens the first group.
        Dim v_lwsecid As Decimal = Decimal.Zero
        Dim v_lwid As Decimal = Decimal.Zero
        Dim v_apcaption As String = ""
        ' s records the last step reached and becomes the message box title if the loop throws.
        Dim s As String = "0"
        Dim dtCombinedSecIDs As DataTable = Nothing
        Dim dtCombinedLawIDs As DataTable = Nothing


        ' Sorted set of law ids already counted, so a_lawOnlyCount grows once per law even when
        ' several sections of that law are added.
        Dim dtLawOnly As New DataTable("")
        dtLawOnly.Columns.Add("lawid", GetType(Double))
        dtLawOnly.DefaultView.Sort = "lawid"

        ' In exclude mode (Not checkbox on, topic checkbox off), two sorted lookups are built:
        ' sections tagged with the excluded topics, and laws tagged with them at law level, where
        ' the section is null.
        If Not a_wcTopic.Trim.Equals("") AndAlso chkIsTopicNot.Checked AndAlso Not chkIsTopic.Checked Then
            ' With no topic picked the condition finds no row, so nothing is excluded.
            Dim l_wcNot As String = IIf(getLWTopicHIERARCHY(False).Equals(""), "1=2", getLWTopicHIERARCHY(False))

            dtCombinedSecIDs = mdlDB.getDT("select lst.F_SECTIONID from LWSECTIONTOPIC lst inner join LWTopic t on t.id=lst.F_TopicID where " & l_wcNot, fn & ".getDTSecID")
            dtCombinedSecIDs.DefaultView.Sort = "F_SECTIONID"
            dtCombinedLawIDs = mdlDB.getDT("select lst.F_LWLAWID from LWSECTIONTOPIC lst inner join LWTopic t on t.id=lst.F_TopicID where (" & l_wcNot & ") AND lst.F_SECTIONID IS NULL", fn & ".getDTLawID")
            dtCombinedLawIDs.DefaultView.Sort = "F_LWLAWID"

        End If

        Dim v_otherTopicDT As DataTable = Nothing
        ' With chkIsTopcCap4Content also checked in exclude mode, laws that carry the searched
        ' topic at law level are loaded so their rows are skipped before grouping.
        If Not a_wcTopic.Trim.Equals("") AndAlso Not chkIsTopic.Checked AndAlso chkIsTopicNot.Checked AndAlso chkIsTopcCap4Content.Checked Then

            v_otherTopicDT = mdlDB.getDT("select DISTINCT F_LWLAWID from lwsectiontopic lst inner join lwtopic t on t.id=lst.F_TopicID  where  " & a_wcTopic & " AND lst.F_SECTIONID is null", fn & ".getDTLawSecID")

            v_otherTopicDT.DefaultView.Sort = "F_LWLAWID"
        End If

        Dim v_favDR As DataRow = Nothing
        ' Grouping only merges adjacent rows, and apcaption sorts between id and lwsecid, so rows
        ' of one law and section with different apcaption values can be separated by other
        ' sections and form more than one group.
        a_dt.DefaultView.Sort = "id,apcaption,lwsecid"

        ' All favourites are read once; only the view's RowFilter changes per group.
        Dim dtFav As DataTable = mdlDB.getDT("select * from lwfav ", fn & ".getDTlwfav")
        dtFav.DefaultView.Sort = "caption"
        Try


            For Each dr As DataRowView In a_dt.DefaultView
                s = "0"


                If Not a_wcTopic.Trim.Equals("") AndAlso Not chkIsTopic.Checked AndAlso chkIsTopicNot.Checked AndAlso chkIsTopcCap4Content.Checked Then
                    ' Skipped rows leave the stored key untouched, so they neither open nor close
                    ' a group.
                    If v_otherTopicDT.DefaultView.Find(dr("id")) > -1 Then Continue For
                End If

                ' A null section id becomes -1, which marks a law-level row; the favourite and
                ' exclusion checks below test for that -1.
                If mdlDB.sd(dr("lwsecid")).ToString.Trim.Equals("") OrElse IsDBNull(dr("lwsecid")) OrElse dr.Row.IsNull("lwsecid") Then dr("lwsecid") = -1 : dr.EndEdit()

                s = "1"
                If mdlDB.sd(dr("apcaption")).ToString.Trim.Equals("") OrElse IsDBNull(dr("apcaption")) OrElse dr.Row.IsNull("apcaption") Then dr("apcaption") = "" : dr.EndEdit()

                s = "2"
                ' Same law and section as the key stored at the end of the previous iteration:
                ' only the topic caption is merged into the pending group.
                If v_lwid = dr("id") AndAlso dr("lwsecid") = v_lwsecid Then

                    If Not mdlDB.sd(dr("topiccap")).ToString.Trim.Equals("") AndAlso Not IsDBNull(dr("topiccap")) AndAlso Not dr.Row.IsNull("topiccap") Then
                        ' Containment is tested on the substring, so a caption already present
                        ' inside a longer caption is skipped. HIERARCHY is appended only together
                        ' with a new caption, which keeps both lists in step, each joined by ' -
                        ' '.
                        If Not v_topicCap.Contains(dr("topiccap").ToString.Trim) Then
                            v_topicHIERARCHY = v_topicHIERARCHY & " - " & dr("HIERARCHY").ToString.Trim
                            v_topicCap = v_topicCap & " - " & dr("topiccap").ToString.Trim
                        End If
                    End If
                Else
                    ' The key changed, so the pending group is finished before a new one starts;
                    ' on the first row v_favDR is Nothing and nothing is finished.
                    If Not v_favDR Is Nothing Then

                        s = "3"
                        v_favDR("topiccap") = v_topicCap

                        ' Favourites hold law and section ids as comma-wrapped lists: for law 12
                        ' and section 34 the filter is lwlawids like '%,12,%' and lwlawsectionids
                        ' like '%,34,%'. This matches only when every id has a comma on both
                        ' sides.
                        dtFav.DefaultView.RowFilter = "lwlawids like '%," & v_lwid.ToString.Trim & ",%' and lwlawsectionids like '%," & v_lwsecid.ToString.Trim & ",%'"
                        v_favDR("favCap") = ""
                        s = "4"
                        For Each findFavr As DataRowView In dtFav.DefaultView
                            ' For a law-level group the filter only shows that -1 occurs
                            ' somewhere, so both lists are split and compared by position. For
                            ' example, lwlawids ',12,15,' and lwlawsectionids ',-1,7,' match at
                            ' index 1. The two lists are read as parallel, with one section entry
                            ' per law entry.
                            If v_lwsecid = -1 Then
                                Dim a_lwLawIDS() As String = Split(findFavr("lwlawids"), ",")
                                Dim a_lwLawSecIDS() As String = Split(findFavr("lwlawsectionids"), ",")

                                For l As Integer = LBound(a_lwLawIDS) To UBound(a_lwLawIDS)
                                    If Not a_lwLawIDS(l).Trim.Equals("") Then

                                        If Not v_favDR("favCap").ToString.Contains(findFavr("caption").ToString.Trim) AndAlso a_lwLawIDS(l).Trim.Equals(v_lwid.ToString.Trim) AndAlso a_lwLawSecIDS(l).Trim.Equals(v_lwsecid.ToString.Trim) Then
                                            If v_favDR("favCap").ToString.Trim.Equals("") Then
                                                v_favDR("favCap") = findFavr("caption")
                                            Else
                                                v_favDR("favCap") &= "-" & findFavr("caption")
                                            End If
                                        End If

                                    End If
                                Next
                            Else
                                ' For a section group, both ids passed the filter independently,
                                ' and each favourite's caption is appended once, joined by '-'.
                                If Not v_favDR("favCap").ToString.Contains(findFavr("caption").ToString.Trim) Then
                                    If v_favDR("favCap").ToString.Trim.Equals("") Then
                                        v_favDR("favCap") = findFavr("caption")
                                    Else
                                        v_favDR("favCap") &= "-" & findFavr("caption")
                                    End If
                                End If
                            End If

                        Next

                        s = "5"
                        v_favDR.EndEdit()
                        ' With a blank topic condition, the group is kept unless
                        ' chkIsNotShowTopicInFav asks to hide groups whose topics appear in
                        ' txtSearch.Tag.
                        If a_wcTopic.Trim.Equals("") Then
                            s = "6"
                            If chkIsNotShowTopicInFav.Checked Then

                                ' Splitting on '-' also breaks the ' - ' separators added while
                                ' merging. Each trimmed part is looked up as ',part,' in the tag,
                                ' so tag ',4,9,' with hierarchy '7 - 9' drops the group. An empty
                                ' hierarchy gives one empty part, which is looked up as ',,'.
                                Dim str_topics() As String = Split(v_topicHIERARCHY, "-")
                                Dim flg_fnd As Boolean = True
                                For l As Integer = LBound(str_topics) To UBound(str_topics)
                                    If mdlDB.sd(txtSearch.Tag).Contains("," & str_topics(l).Trim & ",") Then
                                        flg_fnd = False
                                        Exit For
                                    End If
                                Next
                                s = "7"
                                If flg_fnd Then
                                    a_resDT.Rows.Add(v_favDR)

                                    ' Each added group records its law id once in dtLawOnly and in
                                    ' the counter.
                                    If dtLawOnly.DefaultView.Find(v_favDR("id")) = -1 Then
                                        Dim LawOnlyDR As DataRow = dtLawOnly.NewRow
                                        LawOnlyDR("lawid") = v_favDR("id")
                                        dtLawOnly.Rows.Add(LawOnlyDR)
                                        a_lawOnlyCount += 1
                                    End If
                                End If
                            Else
                                s = "8"
                                a_resDT.Rows.Add(v_favDR)
                                If dtLawOnly.DefaultView.Find(v_favDR("id")) = -1 Then
                                    Dim LawOnlyDR As DataRow = dtLawOnly.NewRow
                                    LawOnlyDR("lawid") = v_favDR("id")
                                    dtLawOnly.Rows.Add(LawOnlyDR)
                                    a_lawOnlyCount += 1
                                End If
                            End If
                        Else
                            s = "9"
                            ' In exclude mode, a law-level group is dropped when its law carries
                            ' an excluded topic at law level, and a section group is dropped when
                            ' its section carries one.
                            If Not chkIsTopic.Checked AndAlso chkIsTopicNot.Checked Then
                                s = "10"
                                If v_favDR("lwsecid") = -1 Then
                                    'check law-topic
                                    If dtCombinedLawIDs.DefaultView.Find(v_favDR("id")) = -1 Then
                                        a_resDT.Rows.Add(v_favDR)
                                        If dtLawOnly.DefaultView.Find(v_favDR("id")) = -1 Then
                                            Dim LawOnlyDR As DataRow = dtLawOnly.NewRow
                                            LawOnlyDR("lawid") = v_favDR("id")
                                            dtLawOnly.Rows.Add(LawOnlyDR)
                                            a_lawOnlyCount += 1
                                        End If
                                    End If
                                Else
                                    If dtCombinedSecIDs.DefaultView.Find(v_favDR("lwsecid")) = -1 Then
                                        s = "11"
                                        a_resDT.Rows.Add(v_favDR)
                                        If dtLawOnly.DefaultView.Find(v_favDR("id")) = -1 Then
                                            Dim LawOnlyDR As DataRow = dtLawOnly.NewRow
                                            LawOnlyDR("lawid") = v_favDR("id")
                                            dtLawOnly.Rows.Add(LawOnlyDR)
                                            a_lawOnlyCount += 1
                                        End If
                                    End If
                                End If

                            Else
                                ' Any other checkbox combination keeps the group at this point.
                                s = "12"
                                a_resDT.Rows.Add(v_favDR)
                                If dtLawOnly.DefaultView.Find(v_favDR("id")) = -1 Then
                                    Dim LawOnlyDR As DataRow = dtLawOnly.NewRow
                                    LawOnlyDR("lawid") = v_favDR("id")
                                    dtLawOnly.Rows.Add(LawOnlyDR)
                                    a_lawOnlyCount += 1
                                End If
                            End If
                        End If
                    End If

                    ' The new pending group starts from the current row, copying every column
                    ' except favCap, which is rebuilt when the group is finished.
                    v_favDR = a_resDT.NewRow
                    s = "13"
                    For Each col As DataColumn In a_resDT.Columns
                        If Not col.ColumnName.Trim.Equals("favCap") Then
                            v_favDR(col.ColumnName) = dr(col.ColumnName)
                        End If
                    Next
                    s = "14"
                    ' The new group's topic lists restart from this row's caption and hierarchy,
                    ' or are empty when it has none.
                    If Not mdlDB.sd(dr("topiccap")).ToString.Trim.Equals("") AndAlso Not IsDBNull(dr("topiccap")) AndAlso Not dr.Row.IsNull("topiccap") Then
                        v_topicCap = dr("topiccap").ToString.Trim
                        v_topicHIERARCHY = dr("HIERARCHY").ToString.Trim
                    Else
                        v_topicCap = ""
                        v_topicHIERARCHY = ""
                    End If
                End If

                s = "15"
                ' Stores the key that the next row is compared with; lwsecid was already set to -1
                ' when null, so law-level rows keep -1.
                v_lwsecid = IIf(mdlDB.sd(dr("lwsecid")).ToString.Trim.Equals(""), 0, dr("lwsecid"))
                v_lwid = IIf(mdlDB.sd(dr("id")).ToString.Trim.Equals(""), 0, dr("id"))
                v_apcaption = dr("apcaption")
            Next
        Catch ex As Exception
            ' An error ends the loop and its message is titled with the step marker s; the last
            ' pending group is still finished below.
            MsgBox(ex.Message, MsgBoxStyle.Critical, s)
        End Try
        ' Finishes the last pending group with the same favourite, filter and counting steps as
        ' the loop, because no later key change reaches it.
        If Not v_favDR Is Nothing Then
            v_favDR("topiccap") = v_topicCap

            dtFav.DefaultView.RowFilter = "lwlawids like '%," & v_lwid.ToString.Trim & ",%' and lwlawsectionids like '%," & v_lwsecid.ToString.Trim & ",%'"
            v_favDR("favCap") = ""
            For Each findFavr As DataRowView In dtFav.DefaultView
                If v_lwsecid = -1 Then
                    Dim a_lwLawIDS() As String = Split(findFavr("lwlawids"), ",")
                    Dim a_lwLawSecIDS() As String = Split(findFavr("lwlawsectionids"), ",")


                    For l As Integer = LBound(a_lwLawIDS) To UBound(a_lwLawIDS)
                        If Not a_lwLawIDS(l).Trim.Equals("") Then
                            If Not v_favDR("favCap").ToString.Contains(findFavr("caption").ToString.Trim) AndAlso a_lwLawIDS(l).Trim.Equals(v_lwid.ToString.Trim) AndAlso a_lwLawSecIDS(l).Trim.Equals(v_lwsecid.ToString.Trim) Then
                                If v_favDR("favCap").ToString.Trim.Equals("") Then
                                    v_favDR("favCap") = findFavr("caption")
                                Else
                                    v_favDR("favCap") &= "-" & findFavr("caption")
                                End If
                            End If
                        End If
                    Next
                Else
                    If Not v_favDR("favCap").ToString.Contains(findFavr("caption").ToString.Trim) Then
                        If v_favDR("favCap").ToString.Trim.Equals("") Then
                            v_favDR("favCap") = findFavr("caption")
                        Else
                            v_favDR("favCap") &= "-" & findFavr("caption")
                        End If
                    End If
                End If
            Next

            v_favDR.EndEdit()
            If a_wcTopic.Trim.Equals("") Then
                If chkIsNotShowTopicInFav.Checked Then
                    Dim str_topics() As String = Split(v_topicHIERARCHY, "-")
                    Dim flg_fnd As Boolean = True
                    For l As Integer = LBound(str_topics) To UBound(str_topics)
                        If mdlDB.sd(txtSearch.Tag).Contains("," & str_topics(l).Trim & ",") Then
                            flg_fnd = False
                            Exit For
                        End If
                    Next

                    If flg_fnd Then
                        a_resDT.Rows.Add(v_favDR)
                        If dtLawOnly.DefaultView.Find(v_favDR("id")) = -1 Then
                            Dim LawOnlyDR As DataRow = dtLawOnly.NewRow
                            LawOnlyDR("lawid") = v_favDR("id")
                            dtLawOnly.Rows.Add(LawOnlyDR)
                            a_lawOnlyCount += 1
                        End If
                    End If
                Else
                    a_resDT.Rows.Add(v_favDR)
                    If dtLawOnly.DefaultView.Find(v_favDR("id")) = -1 Then
                        Dim LawOnlyDR As DataRow = dtLawOnly.NewRow
                        LawOnlyDR("lawid") = v_favDR("id")
                        dtLawOnly.Rows.Add(LawOnlyDR)
                        a_lawOnlyCount += 1
                    End If
                End If
            Else
                If Not chkIsTopic.Checked AndAlso chkIsTopicNot.Checked Then
                    If v_favDR("lwsecid") = -1 Then
                        'check law-topic
                        If dtCombinedLawIDs.DefaultView.Find(v_favDR("id")) = -1 Then
                            a_resDT.Rows.Add(v_favDR)
                            If dtLawOnly.DefaultView.Find(v_favDR("id")) = -1 Then
                                Dim LawOnlyDR As DataRow = dtLawOnly.NewRow
                                LawOnlyDR("lawid") = v_favDR("id")
                                dtLawOnly.Rows.Add(LawOnlyDR)
                                a_lawOnlyCount += 1
                            End If
                        End If
                    Else
                        If dtCombinedSecIDs.DefaultView.Find(v_favDR("lwsecid")) = -1 Then

                            a_resDT.Rows.Add(v_favDR)
                            If dtLawOnly.DefaultView.Find(v_favDR("id")) = -1 Then
                                Dim LawOnlyDR As DataRow = dtLawOnly.NewRow
                                LawOnlyDR("lawid") = v_favDR("id")
                                dtLawOnly.Rows.Add(LawOnlyDR)
                                a_lawOnlyCount += 1
                            End If
                        End If
                    End If

                Else
                    a_resDT.Rows.Add(v_favDR)
                    If dtLawOnly.DefaultView.Find(v_favDR("id")) = -1 Then
                        Dim LawOnlyDR As DataRow = dtLawOnly.NewRow
                        LawOnlyDR("lawid") = v_favDR("id")
                        dtLawOnly.Rows.Add(LawOnlyDR)
                        a_lawOnlyCount += 1
                    End If
                End If
            End If


        End If
        ' The result view is returned read-only.
        a_resDT.DefaultView.AllowDelete = False
        a_resDT.DefaultView.AllowEdit = False
        a_resDT.DefaultView.AllowNew = False
        ' Compares the counter with the number of distinct laws recorded; the two agree when the
        ' caller passes zero.
        If Not dtLawOnly.Rows.Count = a_lawOnlyCount Then Beep()

        Return a_resDT

    End Function


    ''' <summary>
    ''' Passes the clicked row index to showContentText unless v_ignoreCellChange is set.
    ''' </summary>
    Private Sub dgv1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv1.CellContentClick
        If v_ignoreCellChange Then Exit Sub
        showContentText(e.RowIndex, False, True)
    End Sub

    ''' <summary>
    ''' Returns two right-to-left HTML paragraphs. The first holds captions of topics tagged to the
    ''' law itself (null section), and the second holds captions tagged to the given section. Each
    ''' caption is followed by '-'. The ids go into the SQL as their ToString text.
    ''' </summary>
    Private Function getLawTopicAll(ByVal a_lawId As Decimal, ByVal a_lwsecId As Decimal) As String

        Dim strRes As String = ""
        Dim strQ As String = "select t.caption topiccap ,lst.F_LWLAwID,lst.F_SectionID from lwsectiontopic lst inner join lwtopic t on lst.F_TOPICID=t.id where (lst.f_lwlawid=" & a_lawId.ToString.Trim & " and lst.F_SectionID IS NULL) OR (lst.f_lwlawid=" & a_lawId.ToString.Trim & " and lst.F_SectionID=" & a_lwsecId.ToString.Trim & ")"
        Dim sqlCon As SQLiteConnection = Nothing
        Dim dt As DataTable = mdlDB.getSQLiteNahadDT(strQ, sqlCon, "")
        dt.DefaultView.Sort = "F_SectionID"

        Dim str_Law As String = ""
        Dim str_Sec As String = ""
        For Each dr As DataRowView In dt.DefaultView
            ' A row whose section id is null or blank is a law-level tag; every other row belongs
            ' to the requested section.
            If IsDBNull(dr("F_SectionID")) OrElse mdlDB.sd(dr("F_SectionID")).ToString.Trim.Equals("") Then
                str_Law &= dr("topiccap") & "-"
            Else
                str_Sec &= dr("topiccap") & "-"
            End If
        Next

        strRes = "<p dir=""rtl"" style=""color:BLUE"">  کدهاي ساير منابع قانون(مصوبه) : " & str_Law & "</p>"
        strRes &= "<p dir=""rtl"" style=""color:BLUE""> کدهاي ساير منابع : " & str_Sec & "</p>"

        Return strRes
    End Function
    ''' <summary>
    ''' Runs the same query and builds the same two lists as getLawTopicAll, but returns them
    ''' separately: element 0 is the law-level paragraph and element 1 the section paragraph. Dim
    ''' strRes(2) creates three slots, and the third stays Nothing.
    ''' </summary>
    Private Function getLawTopicAllArr(ByVal a_lawId As Decimal, ByVal a_lwsecId As Decimal) As String()

        Dim strRes(2) As String
        Dim strQ As String = "select t.caption topiccap ,lst.F_LWLAwID,lst.F_SectionID from lwsectiontopic lst inner join lwtopic t on lst.F_TOPICID=t.id where (lst.f_lwlawid=" & a_lawId.ToString.Trim & " and lst.F_SectionID IS NULL) OR (lst.f_lwlawid=" & a_lawId.ToString.Trim & " and lst.F_SectionID=" & a_lwsecId.ToString.Trim & ")"
        Dim sqlCon As SQLiteConnection = Nothing
        Dim dt As DataTable = mdlDB.getSQLiteNahadDT(strQ, sqlCon, "")
        dt.DefaultView.Sort = "F_SectionID"

        Dim str_Law As String = ""
        Dim str_Sec As String = ""
        For Each dr As DataRowView In dt.DefaultView
            If IsDBNull(dr("F_SectionID")) OrElse mdlDB.sd(dr("F_SectionID")).ToString.Trim.Equals("") Then
                str_Law &= dr("topiccap") & "-"
            Else
                str_Sec &= dr("topiccap") & "-"
            End If
        Next

        strRes(0) = "<p dir=""rtl"" style=""color:BLUE"">  کدهاي ساير منابع قانون(مصوبه) : " & str_Law & "</p>"
        strRes(1) = "<p dir=""rtl"" style=""color:BLUE""> کدهاي ساير منابع : " & str_Sec & "</p>"

        Return strRes
    End Function
    ''' <summary>
    ''' Only topics tagged to the given section of the law, returned as one paragraph; law-level
    ''' tags are left out of the query.
    ''' </summary>
    Private Function getLawTopicSection(ByVal a_lawId As Decimal, ByVal a_lwsecId As Decimal) As String

        Dim strRes As String = ""

        Dim strQ As String = "select t.caption topiccap ,lst.F_LWLAwID,lst.F_SectionID from lwsectiontopic lst inner join lwtopic t on lst.F_TOPICID=t.id where (lst.f_lwlawid=" & a_lawId.ToString.Trim & " and lst.F_SectionID=" & a_lwsecId.ToString.Trim & ")"
        Dim sqlCon As SQLiteConnection = Nothing
        Dim dt As DataTable = mdlDB.getSQLiteNahadDT(strQ, sqlCon, "")
        dt.DefaultView.Sort = "F_SectionID"

        Dim str_Law As String = ""
        For Each dr As DataRowView In dt.DefaultView
            str_Law &= dr("topiccap") & "-"
        Next
        strRes = "<p dir=""rtl"" style=""color:BLUE""> کدهاي ساير منابع : " & str_Law & "</p>"

        Return strRes
    End Function

    ''' <summary>
    ''' Only law-level topics (null section) of the law, returned as one paragraph; with no tags,
    ''' the paragraph holds just its label.
    ''' </summary>
    Private Function getLawTopic(ByVal a_lawId As Decimal) As String
        Dim strRes As String = ""

        Dim strQ As String = "select t.caption topiccap ,lst.F_LWLAwID,lst.F_SectionID from lwsectiontopic lst inner join lwtopic t on lst.F_TOPICID=t.id where (lst.f_lwlawid=" & a_lawId.ToString.Trim & " and lst.F_SectionID IS NULL) "
        Dim sqlCon As SQLiteConnection = Nothing
        Dim dt As DataTable = mdlDB.getSQLiteNahadDT(strQ, sqlCon, "")
        dt.DefaultView.Sort = "F_SectionID"

        Dim str_Law As String = ""
        For Each dr As DataRowView In dt.DefaultView
            str_Law &= dr("topiccap") & "-"
        Next

        strRes = "<p dir=""rtl"" style=""color:BLUE"">  کدهاي ساير منابع مصوبه : " & str_Law & "</p>"
        Return strRes
    End Function

End Class
