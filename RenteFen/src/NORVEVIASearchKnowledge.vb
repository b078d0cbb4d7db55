Imports System.Data
Public Class NORVEVIASearchKnowledge
    ''' <summary>
    ''' Per-user cache of search texts, filled on the first call to dtSearchTxtMe and then returned
    ''' to every caller; addOrUpdateSearchText appends rows to it so it follows the database without
    ''' being reloaded.
    ''' </summary>
    Private Shared v_dtSearchTxtMe As DataTable = Nothing

    ''' <summary>
    ''' NORVEVIASearch searchText on this user
    ''' </summary>
    Public Shared Function dtSearchTxtMe(ByVal a_callerName As String) As DataTable
        ' The caller name is only used to build the label passed to getDT.
        Dim v_nameSpace = a_callerName & "NORVEVIASearchKnowledge.dtSearchTxtMe."
        ' Only the first call queries the database, filtering on the user id that g_UserCurr holds
        ' at that moment; later calls return the same table.
        If v_dtSearchTxtMe Is Nothing Then
            ' Columns are st (the search text), id (the detail row id) and f_NORVEVIASearchid (the
            ' parent search id); addOrUpdateSearchText reads id and the parent id from the view by
            ' index.
            v_dtSearchTxtMe = getDT("select s.searchtext st,sd.id,sd.f_NORVEVIASearchid from NORVEVIASearch s inner join NORVEVIASearchDetail sd on s.id=sd.f_NORVEVIASearchid  and sd.f_aipuserid=" & g_UserCurr.UserId.ToString.Trim, v_nameSpace & ".getSearchText.usr." & g_UserCurr.usrname)
        End If
        ' DefaultView.Find needs a sort key and matches against it, so sorting on st is what lets
        ' addOrUpdateSearchText look rows up by text.
        v_dtSearchTxtMe.DefaultView.Sort = "st"
        Return v_dtSearchTxtMe
    End Function
    ''' <summary>
    ''' Cache of every search text across users, with columns id and st, filled once in the same way
    ''' as the per-user cache.
    ''' </summary>
    Private Shared v_dtSearchTxtAll As DataTable = Nothing

    ''' <summary>
    ''' NORVEVIASearch searchText of all
    ''' </summary>
    Public Shared Function dtSearchTxtAll(ByVal a_callerName As String) As DataTable
        Dim v_nameSpace = a_callerName & "NORVEVIASearchKnowledge.dtSearchTxtAll."
        If v_dtSearchTxtAll Is Nothing Then
            v_dtSearchTxtAll = getDT("select id,searchtext st from NORVEVIASearch ", v_nameSpace & ".getSearchText.all." & g_UserCurr.usrname)
        End If
        ' Same sort on st, so Find on this view also looks up by text.
        v_dtSearchTxtAll.DefaultView.Sort = "st"
        Return v_dtSearchTxtAll
    End Function

    ''' <summary>
    ''' Built once from the per-user cache in st order; the same instance goes to every text box
    ''' given it, so a later Add through autoCompleteColl reaches all of them.
    ''' </summary>
    Private Shared v_autoComColl As AutoCompleteStringCollection = Nothing
    Public Shared Function autoCompleteColl(ByVal a_callerName As String) As AutoCompleteStringCollection
        If v_autoComColl Is Nothing Then
            v_autoComColl = New AutoCompleteStringCollection
            For Each v_drv As DataRowView In dtSearchTxtMe(a_callerName & ".autoCompleteColl").DefaultView
                v_autoComColl.Add(CStr(v_drv.Item("st")))
            Next
        End If
        Return v_autoComColl
    End Function


    ''' <summary>
    ''' Makes the text box suggest and append from the current user's past search texts.
    ''' </summary>
    Public Shared Sub setAutoComplete(ByRef a_textBox As TextBox, ByRef a_frm As Form, ByVal a_callerName As String)
        Try
            a_textBox.AutoCompleteMode = AutoCompleteMode.SuggestAppend
            a_textBox.AutoCompleteSource = AutoCompleteSource.CustomSource
            a_textBox.AutoCompleteCustomSource = autoCompleteColl(a_callerName & "setAutoComplete")
        Catch ex As Exception
            MsgBox("خطا در تنظيمات کمکي براي جستجو" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "خطا در تنظيمات کمکي عبارات جستجو")
        End Try
    End Sub

    ''' <summary>
    ''' Records one search. If the text, or either of its getPersianAlphabetic or getContentPersian
    ''' forms, is already a suggestion, nothing is written. Otherwise the user's existing detail row
    ''' is updated, or a new detail row is added, with a shared search row inserted first when none
    ''' matches.
    ''' </summary>
    Public Shared Sub addOrUpdateSearchText(ByVal a_txtSearch As String, ByVal a_wc As String, ByVal a_callerName As String)
        If Not a_txtSearch Is Nothing AndAlso Not sd(a_txtSearch).ToString.Trim.Equals("") Then
            Try
                Dim v_perAlfa = getPersianAlphabetic(a_txtSearch)
                Dim v_contPersian = getContentPersian(a_txtSearch)
                ' An exact repeat of a text already in the suggestions skips all database work, so
                ' no cnt is raised for it.
                If (Not autoCompleteColl(a_callerName).Contains(a_txtSearch) AndAlso Not autoCompleteColl(a_callerName).Contains(v_perAlfa)) AndAlso Not autoCompleteColl(a_callerName).Contains(v_contPersian) Then

                    ' Find returns the view index of the matching row, or -1 when nothing matches;
                    ' the raw text and its trimmed form are both tried.
                    Dim v_rowidxMe = dtSearchTxtMe(a_callerName).DefaultView.Find(a_txtSearch)
                    Dim v_rowidxMe2 = dtSearchTxtMe(a_callerName).DefaultView.Find(a_txtSearch.Trim)
                    If v_rowidxMe = -1 AndAlso v_rowidxMe = -1 Then
                        v_rowidxMe = dtSearchTxtMe(a_callerName).DefaultView.Find(v_perAlfa)
                        If v_rowidxMe = -1 Then v_rowidxMe = dtSearchTxtMe(a_callerName).DefaultView.Find(v_contPersian)
                    End If
                    ' Single quotes are removed from a_wc because it is placed inside quoted SQL
                    ' literals below.
                    a_wc = MReplace(a_wc, "'", "")
                    ' No match for this user, so the shared rows are searched: trimmed text and
                    ' both forms first, then the untrimmed text and both forms.
                    If v_rowidxMe = -1 AndAlso v_rowidxMe2 = -1 Then
                        Dim v_rowidxAll = dtSearchTxtAll(a_callerName).DefaultView.Find(a_txtSearch.Trim)
                        If v_rowidxAll = -1 Then v_rowidxAll = dtSearchTxtAll(a_callerName).DefaultView.Find(v_perAlfa)
                        If v_rowidxAll = -1 Then v_rowidxAll = dtSearchTxtAll(a_callerName).DefaultView.Find(v_contPersian)

                        If v_rowidxAll = -1 Then
                            Dim v_rowidxAll2 = dtSearchTxtAll(a_callerName).DefaultView.Find(a_txtSearch)
                            If v_rowidxAll2 = -1 Then v_rowidxAll2 = dtSearchTxtAll(a_callerName).DefaultView.Find(v_perAlfa)
                            If v_rowidxAll2 = -1 Then v_rowidxAll2 = dtSearchTxtAll(a_callerName).DefaultView.Find(v_contPersian)
                            v_rowidxAll = v_rowidxAll2
                        End If


                        Dim v_nameSpace = a_callerName & "addOrUpdateSearchText."


                        Dim v_NORVEVIASearchServerID As String = ""
                        ' Single quotes are doubled so the text can sit inside the SQL string
                        ' literals.
                        Dim v_sqlTxt As String = a_txtSearch.Trim.Replace("'", "''")

                        ' No shared row exists, so the text is inserted with cnt 1 and read back
                        ' by text and creator to learn its new id.
                        If v_rowidxAll = -1 Then
                            'just insert this txt for search

                            SQLExecCMD("insert into NORVEVIASearch (searchtext,fdate,ldate,ftime,ltime,f_aipuserid_created,f_aipuserid_last,cnt) values('" & v_sqlTxt & "','" & g_UserCurr.getDateCurr & "','" & g_UserCurr.getDateCurr & "','" & getTime() & "','" & getTime() & "'," & g_UserCurr.UserId.ToString.Trim & "," & g_UserCurr.UserId.ToString.Trim & ",1)", v_nameSpace & ".insertNORVEVIASerach.txt." & a_txtSearch.Trim)
                            Dim dt As DataTable = getDT("select id,searchtext st from NORVEVIASearch where searchtext like '" + v_sqlTxt + "' and f_aipuserid_created=" & g_UserCurr.UserId.ToString.Trim, v_nameSpace & "getAddedNORVEVIASerach.text." & a_txtSearch.Trim)
                            v_NORVEVIASearchServerID = dt.Rows(0).Item("id").ToString.Trim
                            ' The new row is added to the all-users cache so later lookups find it
                            ' without a new query; True accepts the change on the row.
                            dtSearchTxtAll("").LoadDataRow(dt.Rows(0).ItemArray, True)
                            v_rowidxAll = dtSearchTxtAll("").DefaultView.Find(a_txtSearch.Trim)
                        Else
                            ' A shared row exists, so its id is taken and its cnt and last-use
                            ' fields are raised.
                            v_NORVEVIASearchServerID = dtSearchTxtAll("").DefaultView(v_rowidxAll).Item("id").ToString.Trim
                            SQLExecCMD("update NORVEVIASearch  set ldate='" & g_UserCurr.getDateCurr & "',ltime='" & getTime() & "',cnt=cnt+1,f_aipuserid_last=" & g_UserCurr.UserId.ToString.Trim & "  where id=" + v_NORVEVIASearchServerID, v_nameSpace & ".updateNORVEVIASerach.id." & v_NORVEVIASearchServerID & ".usrId." & g_UserCurr.UserId.ToString.Trim)
                        End If
                        ' In both cases the user gets a new detail row that points to the shared
                        ' id and stores a_wc with cnt 1.
                        SQLExecCMD("insert into NORVEVIASearchDetail (f_NORVEVIASearchid,f_aipuserid,fdate,ldate,ftime,ltime,wc,cnt) values(" & v_NORVEVIASearchServerID & "," & g_UserCurr.UserId.ToString.Trim & ",'" & g_UserCurr.getDateCurr & "','" & g_UserCurr.getDateCurr & "','" & getTime() & "','" & getTime() & "','" & a_wc & "',1)", v_nameSpace & ".insertNORVEVIASerachDetail.txt." & a_txtSearch.Trim & ".NORVEVIAServerID." & v_NORVEVIASearchServerID)

                        ' The trimmed text joins the shared suggestion collection, so the same
                        ' text later stops at the Contains check.
                        autoCompleteColl(a_callerName).Add(a_txtSearch.Trim)

                        ' The text is selected as a literal st so the row has the same columns as
                        ' the per-user cache (st, id, f_NORVEVIASearchid) for LoadDataRow.
                        Dim dt2 As DataTable = getDT("select '" + v_sqlTxt + "' st,id,f_NORVEVIASearchid from NORVEVIASearchDetail where f_NORVEVIASearchid=" & v_NORVEVIASearchServerID & " and f_aipuserid=" & g_UserCurr.UserId.ToString.Trim, v_nameSpace & ".getAddedNORVEVIASearchDetail.txt." & a_txtSearch.Trim)
                        dtSearchTxtMe("").LoadDataRow(dt2.Rows(0).ItemArray, True)
                    Else
                        Dim v_NORVEVIASearchDetailServerID As String = ""
                        ' Falls back to the trimmed-text match when the raw-text lookups found
                        ' nothing.
                        If v_rowidxMe = -1 Then v_rowidxMe = v_rowidxMe2
                        v_NORVEVIASearchDetailServerID = dtSearchTxtMe("").DefaultView(v_rowidxMe).Item("id").ToString.Trim
                        ' The user's detail row gets the new a_wc and cnt+1, and the next
                        ' statement raises the parent search row in the same way.
                        SQLExecCMD("update NORVEVIASearchDetail   set  wc='" & a_wc & "' ,ldate='" & g_UserCurr.getDateCurr & "',ltime='" & getTime() & "',cnt=cnt+1 where id=" + v_NORVEVIASearchDetailServerID, a_callerName & "addOrUpdateSearchText..updateNORVEVIASerachDetail.id." & v_NORVEVIASearchDetailServerID & ".usrId." & g_UserCurr.UserId.ToString.Trim)
                        SQLExecCMD("update NORVEVIASearch  set ldate='" & g_UserCurr.getDateCurr & "',ltime='" & getTime() & "',cnt=cnt+1,f_aipuserid_last=" & g_UserCurr.UserId.ToString.Trim & "  where id=" + dtSearchTxtMe("").DefaultView(v_rowidxMe).Item("f_NORVEVIASearchid").ToString.Trim, a_callerName & "addOrUpdateSearchText..updateNORVEVIASerach.id." & dtSearchTxtMe("").DefaultView(v_rowidxMe).Item("f_NORVEVIASearchid").ToString.Trim & ".usrId." & g_UserCurr.UserId.ToString.Trim)
                    End If

                End If
            Catch ex As Exception

            End Try

        End If
    End Sub

End Class
