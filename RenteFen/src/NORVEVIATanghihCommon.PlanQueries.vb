Imports System.Text
Partial Public Class NORVEVIATanghihCommon

    ''' <summary>
    ''' Returns the law's notes in two blocks joined by UNION ALL. The first block holds the current
    ''' user's own notes. The second holds other users' notes that are either not group notes or
    ''' were written by someone who shares at least one group with the current user. A missing
    ''' section id comes back as 0, which marks a note on the whole law.
    ''' </summary>
    Public Shared Function getLawNoteDT(ByVal a_lawId As String) As DataTable
        Dim l_callerName As String = "NORVEVIATanghihCommon.getLawNoteDT.lwID" & a_lawId.Trim
        ' Single quotes are doubled so the user name can sit inside the SQL string literals of
        ' both blocks.
        Dim l_usrName As String = Replace(g_UserCurr.usrname, "'", "''")
        Dim l_sql As String = "select id,notetext,isnull(f_lwsecid,0) f_lwsecid,username from lwlawnote where f_lwlawid=" & a_lawId.Trim & " and username like '" & l_usrName & "' " & vbCrLf
        l_sql &= " UNION ALL " & vbCrLf
        ' "not username like" keeps this block apart from the first, so a note is not listed
        ' twice.
        l_sql &= "select id,notetext,isnull(f_lwsecid,0) f_lwsecid,username from lwlawnote where f_lwlawid=" & a_lawId.Trim & " and not username like '" & l_usrName & "' and (isGroupNote=0 or username in (select usrname from NORVEVIAUser where id in (select F_NORVEVIAUserID from NORVEVIAUser_Group where F_NORVEVIAGroupID in (select F_NORVEVIAGroupID from NORVEVIAUser_Group where F_NORVEVIAUserID=" & g_UserCurr.UserId.ToString.Trim & "))) )" & vbCrLf
        Return getDT(l_sql, l_callerName)
    End Function

    ''' <summary>
    ''' Builds the plan tree list once and caches it. An empty cached table counts as not loaded, so
    ''' a tree that produced no rows is rebuilt on every call.
    ''' </summary>
    Public Shared Function getDTPlanTreeList(ByVal a_callerName As String) As DataTable
        If vp_dtPlanList Is Nothing OrElse vp_dtPlanList.Rows.Count = 0 Then
            ' This query serves to give the table its id, caption and topicnahadIds columns;
            ' getPlanTree then adds the rows.
            vp_dtPlanList = getDT("select id , caption,isnull(topicnahadIds,'') topicnahadIds from lwplan where id=-1", a_callerName & ".getDTPlanTreeList")
            getPlanTree(Nothing, vp_dtPlanList, "", a_callerName & ".getDTPlanTreeList")
        End If
        Return vp_dtPlanList
    End Function
    ''' <summary>
    ''' Walks the secondary plan table depth first and appends each plan to a_dtRet, with its
    ''' caption followed by its ancestors' captions. The top call passes a_dt as Nothing. Recursive
    ''' calls pass the parent's backup copy, whose view is already filtered to that parent's
    ''' children.
    ''' </summary>
    Private Shared Sub getPlanTree(ByVal a_dt As DataTable, ByRef a_dtRet As DataTable, ByVal a_parentCap As String, ByVal a_callerName As String)
        a_callerName = a_callerName & ".getPlanTree"
        ' Keeps the UI responsive while a long recursion runs.
        Application.DoEvents()

        Dim l_dt As DataTable = a_dt
        ' Works on a copy so the view filters set below never touch the cached table returned by
        ' getPlanDTSec.
        If a_dt Is Nothing Then l_dt = getPlanDTSec(a_callerName).Copy
        ' Child lookups filter this second copy, because changing l_dt's filter would reset the
        ' view the For Each is walking. Each recursion level makes its own copy, so a child's
        ' filter does not disturb its parent's loop.
        Dim l_dtBkp As DataTable = l_dt.Copy
        Dim l_row As DataRow

        ' The root level is the lowest planlevel from 1 to 20 that has rows. If none does, the
        ' filter is left at planlevel=20 with no rows and the tree stays empty.
        If a_dt Is Nothing Then
            'find rootLevel
            For l_levelRoot As Integer = 1 To 20
                l_dt.DefaultView.RowFilter = "planlevel=" & l_levelRoot.ToString.Trim
                If l_dt.DefaultView.Count > 0 Then Exit For
            Next
        End If

        For Each l_rowView As DataRowView In l_dt.DefaultView
            l_row = a_dtRet.NewRow
            l_row("id") = l_rowView("id")
            l_row("topicnahadIds") = l_rowView("topicnahadIds")
            If a_parentCap.Trim.Equals("") Then
                l_row("caption") = l_rowView("caption")
            Else
                ' Captions chain upward. Root A stays "A", its child B becomes "B-A", and B's
                ' child C becomes "C-B-A".
                l_row("caption") = l_rowView("caption") & "-" & a_parentCap
            End If
            l_dtBkp.DefaultView.RowFilter = "f_parentid=" & l_rowView("id").ToString.Trim
            If l_dtBkp.DefaultView.Count > 0 Then
                'recursive
                getPlanTree(l_dtBkp, a_dtRet, l_row("caption").ToString.Trim, a_callerName & ".Recurs")
            End If
            ' The row is added only after its subtree is done, so descendants appear in a_dtRet
            ' before their parent. For A with child B the order is "B-A", then "A".
            l_row.EndEdit()
            a_dtRet.Rows.Add(l_row)
        Next
    End Sub

    ''' <summary>
    ''' State 1 is the primary list and state 2 the secondary one. getPlanDT caches each of them
    ''' separately.
    ''' </summary>
    Public Shared Function getPlanDTPrim(ByVal a_callerName As String) As DataTable
        Return getPlanDT(1, a_callerName)
    End Function
    Public Shared Function getPlanDTSec(ByVal a_callerName As String) As DataTable
        Return getPlanDT(2, a_callerName)
    End Function

    ''' <summary>
    ''' Loads lwPlan rows for state 1 or 2 once per process. Later calls return the cached table
    ''' without rebuilding the filter. Any other state returns Nothing without a query, and an empty
    ''' where clause loads all plans.
    ''' </summary>
    Public Shared Function getPlanDT(ByVal a_planState As Integer, ByVal a_callerName As String) As DataTable
        Dim l_wc As String = ""
        If a_planState = 2 Then
            If Not vp_dtPlanSec Is Nothing Then Return vp_dtPlanSec
            ' The clause from getPlanWC is placed after "id in". If it is blank, no where clause
            ' is added.
            l_wc = NORVEVIAUserCurr.getPlanWC()
            If Not l_wc.Trim.Equals("") Then l_wc = " where id in " & l_wc
        ElseIf a_planState = 1 Then
            If Not vp_dtPlanPrim Is Nothing Then Return vp_dtPlanPrim
            ' With this right, the primary list is limited to the subtrees of the user's
            ' first-level plans. For the list "3,,7" the blank entry is skipped and the clause
            ' becomes hierarchy like ',3,%' OR hierarchy like ',7,%'. That matches rows whose
            ' hierarchy begins with ",3," or ",7,". An empty list leaves no clause, so every plan
            ' is loaded.
            If g_UserCurr.getTrusty("Access2FullPrimaryPlanList4Codification") Then
                Dim l_planCsv As String = NORVEVIAUserCurr.AccessPlanIDs_FirstLevel()
                If Not l_planCsv.Trim.Equals("") Then
                    Dim l_planIds() As String = Split(l_planCsv, ",")
                    For Each l_id As String In l_planIds
                        If l_id.Trim.Equals("") Then
                        ElseIf l_wc.Trim.Equals("") Then
                            l_wc = " hierarchy like '," & l_id.Trim & ",%' "
                        Else
                            l_wc &= " OR hierarchy like '," & l_id.Trim & ",%' "
                        End If
                    Next
                    If Not l_wc.Trim.Equals("") Then l_wc = " where " & l_wc
                End If
            Else
                l_wc = NORVEVIAUserCurr.getPlanWC()
                If Not l_wc.Trim.Equals("") Then l_wc = " where id in " & l_wc
            End If
        End If
        If a_planState = 2 Then
            ' Both states use the same columns and order: planlevel, then parent, then ordno.
            ' Within one parent the rows, and the tree getPlanTree builds from them, follow ordno.
            vp_dtPlanSec = getDT("select caption,planlevel,plantype,f_parentid,'' desc1,hierarchy,lawsecId,ordno,ID,topicnahadIds,keynahadIds from lwPlan " & l_wc & " order by planlevel,f_parentid,ordno", a_callerName & ".getPlanDT2")
            Return vp_dtPlanSec
        ElseIf a_planState = 1 Then
            vp_dtPlanPrim = getDT("select caption,planlevel,plantype,f_parentid,'' desc1,hierarchy,lawsecId,ordno,ID,topicnahadIds,keynahadIds from lwPlan " & l_wc & " order by planlevel,f_parentid,ordno", a_callerName & ".getPlanDT1")
            Return vp_dtPlanPrim
        Else
            Return Nothing
        End If
    End Function
    ''' <summary>
    ''' Looks for exactly one level-2 plan in the primary list that matches a_cap4Find and writes
    ''' its id and caption to the ByRef outputs. The outputs are left untouched when no unique match
    ''' is found. Each test matches either the typed text or its getPersianAlphabetic form, and the
    ''' search stops at the first filter that yields exactly one row.
    ''' </summary>
    Public Shared Sub fetchPlan(ByVal a_cap4Find As String, ByRef a_planId As String, ByRef a_planCap As String, ByVal a_callerName As String, Optional ByVal a_fileNamePath As String = "")
        ' A blank caption returns at once. This also ends a retry when the InputBox below is
        ' cancelled or left empty.
        If a_cap4Find.Trim.Equals("") Then Return
        a_callerName = a_callerName & ".fetchPlan." & a_cap4Find
        Dim l_dt As DataTable
        Dim l_response As MsgBoxResult
        Try

            ' Copy so the filters below leave the cached primary table's view unchanged.
            l_dt = NORVEVIATanghihCommon.getPlanDTPrim(a_callerName).Copy
            ' First test: the whole caption with no added wildcards, so a plan caption must equal
            ' it.
            l_dt.DefaultView.RowFilter = "  planlevel=2 AND (caption like '" & Replace(a_cap4Find.Trim, "'", "''") & "' OR  caption like '" & Replace(getPersianAlphabetic(a_cap4Find).Trim, "'", "''") & "' ) "
            If l_dt.DefaultView.Count = 1 Then
                a_planId = l_dt.DefaultView(0)("ID").ToString.Trim
                a_planCap = l_dt.DefaultView(0)("caption").ToString.Trim

                Return
            End If

            Dim l_wcSym As String = ""
            Dim l_capParts() As String = Split(a_cap4Find, " ")
            Dim l_capPart As String = ""
            ' Second test: narrows word by word, skipping blanks and the single word و, with each
            ' word adding an AND of contains-matches. For "X Y Z" it tries X alone, then X and Y,
            ' then all three, and returns as soon as one row remains. Adding words only removes
            ' rows, so once no row matches no later word can find one.
            For Each l_capPart In l_capParts
                If l_capPart.Trim.Equals("") Then
                ElseIf l_capPart.Trim.Equals("و") Then
                    'do noting
                Else
                    If l_wcSym.Equals("") Then
                        l_wcSym = " planlevel=2 AND (caption like '%" & Replace(l_capPart.Trim, "'", "''") & "%' OR  caption like '%" & Replace(getPersianAlphabetic(l_capPart).Trim, "'", "''") & "%' ) "
                    Else
                        l_wcSym &= " AND (caption like '%" & Replace(l_capPart.Trim, "'", "''") & "%' OR  caption like '%" & Replace(getPersianAlphabetic(l_capPart).Trim, "'", "''") & "%' ) "
                    End If
                    l_dt.DefaultView.RowFilter = l_wcSym
                    If l_dt.DefaultView.Count = 1 Then
                        a_planId = l_dt.DefaultView(0)("ID").ToString.Trim
                        a_planCap = l_dt.DefaultView(0)("caption").ToString.Trim
                        Return
                    End If
                End If
            Next
            ' Third test: walks the folders of a_fileNamePath from the innermost outward, skipping
            ' the last segment as the file name. For "D:\A\B\f.doc" it tries B, then A, then "D:",
            ' each with the same exact and then word-by-word tests.
            If Not a_fileNamePath.Trim.Equals("") Then
                Dim l_pathParts() As String = Split(a_fileNamePath, "\")

                For l_i As Integer = UBound(l_pathParts) - 1 To LBound(l_pathParts) Step -1
                    l_dt.DefaultView.RowFilter = "  planlevel=2 AND (caption like '" & Replace(l_pathParts(l_i).Trim, "'", "''") & "' OR  caption like '" & Replace(getPersianAlphabetic(l_pathParts(l_i)).Trim, "'", "''") & "' ) "
                    If l_dt.DefaultView.Count = 1 Then
                        a_planId = l_dt.DefaultView(0)("ID").ToString.Trim
                        a_planCap = l_dt.DefaultView(0)("caption").ToString.Trim
                        Return
                    End If

                    l_capParts = Split(l_pathParts(l_i), " ")
                    l_wcSym = ""
                    For Each l_capPart In l_capParts
                        If l_capPart.Trim.Equals("") Then
                        ElseIf l_capPart.Trim.Equals("و") Then
                            'do noting
                        Else
                            If l_wcSym.Equals("") Then
                                l_wcSym = " planlevel=2 AND (caption like '%" & Replace(l_capPart.Trim, "'", "''") & "%' OR  caption like '%" & Replace(getPersianAlphabetic(l_capPart).Trim, "'", "''") & "%' ) "
                            Else
                                l_wcSym &= " AND (caption like '%" & Replace(l_capPart.Trim, "'", "''") & "%' OR  caption like '%" & Replace(getPersianAlphabetic(l_capPart).Trim, "'", "''") & "%' ) "
                            End If
                            l_dt.DefaultView.RowFilter = l_wcSym
                            If l_dt.DefaultView.Count = 1 Then
                                a_planId = l_dt.DefaultView(0)("ID").ToString.Trim
                                a_planCap = l_dt.DefaultView(0)("caption").ToString.Trim

                                Return
                            End If
                        End If
                    Next
                Next
            End If

        Catch ex As Exception
            ' After an error the user is still offered the retry below.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "fetchPlan." & a_cap4Find)
        End Try
        ' Reached when no test found a single match. On Yes, the edited caption starts a new
        ' search by a recursive call with the same outputs and path, and each retry lengthens
        ' a_callerName.
        l_response = MsgBox("کد نظير عنوان" & vbCrLf & a_cap4Find & vbCrLf & "پيدا نشد. آيا ميخواهيد عنوان آنرا اصلاح کرده و مجددا سعي گردد؟" & vbCrLf & vbCrLf & a_fileNamePath, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "کد متناظر پيدا نشد")
        If l_response = MsgBoxResult.Yes Then
            a_cap4Find = InputBox("لطفا عنوان کد موضوعي يا پلان صحيح را وارد نمائيد", a_cap4Find, a_cap4Find)
            fetchPlan(a_cap4Find, a_planId, a_planCap, a_callerName, a_fileNamePath)
        End If
    End Sub
    ''' <summary>
    ''' LawPlanDT include First and Second Level of classification
    ''' </summary>
    ''' <param name="a_lwLawId"></param>
    ''' <param name="a_isDeletedShow"></param>
    ''' <param name="a_isFirstSecOnly">for show recode in NORVEVIATanghihCntr, if first and second level of plan exist, then dont repeat third level</param>
    ''' <param name="a_callerName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function getLawPlanDT(ByVal a_lwLawId As String, ByVal a_isDeletedShow As Boolean, ByVal a_isFirstSecOnly As Boolean _
                                        , ByVal a_callerName As String, ByVal a_isFirstMatn As Boolean, ByVal a_usrFilter As String) As DataTable
        ' The caller name records the law id, which section table is used and whether a user
        ' filter was given.
        a_callerName = a_callerName & ".getLawPlanDT.lwId." & a_lwLawId & IIf(a_isFirstMatn, ".firstMatn.", ".lastMatn.") & IIf(a_usrFilter.Equals(""), "noUsrFilter", "hasUsrFilter")
        Dim l_dt As DataTable = Nothing
        Try
            ' The user's plan clause and a_usrFilter are appended to the join's ON condition, not
            ' to the where clause. With an inner join this still drops every row that fails them.
            Dim l_wcPlan As String = NORVEVIAUserCurr.getPlanAllWC4User("p.")
            ' With a_isFirstSecOnly, only plans attached to the law's first section, the one with
            ' the lowest textorder, are returned; otherwise plans of all its sections are
            ' returned. a_isFirstMatn picks lwsectionf instead of lwsection as the section table.
            ' Rows with recstate -1 are left out unless a_isDeletedShow is set.
            If a_isFirstSecOnly Then
                l_dt = getDT("select lp.*,p.caption  from lwplan p inner join lwlawplan lp on lp.f_lwplanid=p.id " _
                                       & IIf(l_wcPlan.Trim.Equals(""), "", " and (" & l_wcPlan & ") ") _
                                       & IIf(a_usrFilter.Trim.Equals(""), "", " AND (" & a_usrFilter & " ) ") _
                                       & " where  " & IIf(a_isDeletedShow, "", " lp.recstate<>-1 AND ") _
                                       & "  lp.f_lwlawsecid in (select top 1 id from " & IIf(a_isFirstMatn, "lwsectionf", "lwsection") _
                                       & " where  f_lwlawid=" & a_lwLawId.Trim & " order by textorder asc) " _
                             , a_callerName)
            Else
                l_dt = getDT("select lp.*,p.caption  from lwplan p inner join lwlawplan lp on lp.f_lwplanid=p.id " _
                                                 & IIf(l_wcPlan.Trim.Equals(""), "", " and (" & l_wcPlan & ") ") _
                                                  & IIf(a_usrFilter.Trim.Equals(""), "", " AND (" & a_usrFilter & " ) ") _
                                       & " where  " & IIf(a_isDeletedShow, "", " lp.recstate<>-1 AND ") _
                                                 & "  lp.f_lwlawsecid in (select id from " & IIf(a_isFirstMatn, "lwsectionf", "lwsection") _
                                                 & " where  f_lwlawid=" & a_lwLawId.Trim & " ) " _
                             , a_callerName)
            End If

            ' The sort applies to DefaultView only. Code reading Rows directly sees the query's
            ' order.
            l_dt.DefaultView.Sort = "id"

        Catch ex As Exception
            ' On failure the message is shown, and the result is Nothing when the query itself
            ' failed.
            showErrorMSG(ex, "خطا در دريافت اطلاعات طبقه بندي شده مصوبه")
        End Try
        Return l_dt
    End Function


    ''' <summary>
    ''' Runs the same query as getLawPlanDT for one section id, without a user filter. It returns
    ''' Nothing after showing the message if the query fails.
    ''' </summary>
    Public Shared Function getLawSectionPlanDT(ByVal a_lwSecId As String, ByVal a_isDeletedShow As Boolean _
                                        , ByVal a_callerName As String) As DataTable
        a_callerName = a_callerName & ".getLawSectionPlanDT.secId." & a_lwSecId
        Dim l_dt As DataTable = Nothing
        Try
            Dim l_wcPlan As String = NORVEVIAUserCurr.getPlanAllWC4User("p.")
            l_dt = getDT("select lp.*,p.caption  from lwplan p inner join lwlawplan lp on lp.f_lwplanid=p.id " & IIf(l_wcPlan.Trim.Equals(""), "", " and (" & l_wcPlan & ") ") & " where " _
                                                 & IIf(a_isDeletedShow, "", " lp.recstate<>-1 AND ") _
                                                 & " lp.f_lwlawsecid=" & a_lwSecId _
                             , a_callerName)

            l_dt.DefaultView.Sort = "id"

        Catch ex As Exception
            showErrorMSG(ex, "خطا در دريافت اطلاعات طبقه بندي شده مصوبه")
        End Try
        Return l_dt
    End Function
    ''' <summary>
    ''' Groups the section's plans into two headed blocks: rows with planstate 1 go under the first
    ''' heading and all other rows under the second. Each row shows its caption followed by user,
    ''' date and time in parentheses. Deleted rows repeat the same user, date and time after a
    ''' deletion marker. Any error is swallowed, and both headings are still returned, possibly
    ''' empty.
    ''' </summary>
    Public Shared Function getLawSectionPlanText(ByVal a_lwSecId As String, ByVal a_isDeletedShow As Boolean _
                                        , ByVal a_callerName As String) As String
        Dim l_retText As String = ""
        Dim l_s1 As New StringBuilder("")
        Dim l_s2 As New StringBuilder("")
        Dim l_dt As DataTable = Nothing
        Try
            l_dt = getLawSectionPlanDT(a_lwSecId, a_isDeletedShow, a_callerName & ".getLawSectionPlanText.")
            For Each l_row As DataRowView In l_dt.DefaultView
                If l_row("planstate") = 1 Then
                    l_s1.Append(l_row("caption") & "(" & l_row("username") & " " & l_row("regdate") & " " & l_row("regtime") & ") " _
                              & IIf(l_row("recstate") = -1, " حذف شده توسط(" & l_row("username") & " " & l_row("regdate") & " " & l_row("regtime") & ") ", "") & vbCrLf)
                Else
                    l_s2.Append(l_row("caption") & "(" & l_row("username") & " " & l_row("regdate") & " " & l_row("regtime") & ") " _
                              & IIf(l_row("recstate") = -1, " حذف شده توسط(" & l_row("username") & " " & l_row("regdate") & " " & l_row("regtime") & ") ", "") & vbCrLf)
                End If
            Next
        Catch ex As Exception
        End Try
        l_retText = "کد  اصلي:" & l_s1.ToString & vbCrLf
        l_retText &= "کد  فرعي:" & l_s2.ToString
        Return l_retText
    End Function
    ''' <summary>
    ''' Splits the section's plans into four groups by istaghti and planstate and joins them with
    ''' a_seprator. Rows whose istaghti reads as 0 or false fill the first two groups (planstate 1,
    ''' then the rest), and any other value fills the last two. With no rows and the default
    ''' separator the result is ",MM,,MM,,MM,", so splitting always gives four parts.
    ''' </summary>
    Public Shared Function getLawSectionPlanTextSeprated(ByVal a_lwSecId As String, ByVal a_isDeletedShow As Boolean _
                                                         , ByVal a_callerName As String, Optional ByVal a_seprator As String = ",MM,") As String
        Dim l_retText As String = ""
        Dim l_s1 As New StringBuilder("")
        Dim l_s2 As New StringBuilder("")
        Dim l_s1_isTaghti As New StringBuilder("")
        Dim l_s2_isTaghti As New StringBuilder("")
        Dim l_dt As DataTable = Nothing
        Try
            l_dt = getLawSectionPlanDT(a_lwSecId, a_isDeletedShow, a_callerName & ".getLawSectionPlanText.")
            ' A Nothing table returns an empty string with no separators, unlike the four-part
            ' result built after the loop.
            If l_dt Is Nothing Then Return ""
            For Each l_row As DataRowView In l_dt.DefaultView
                If sd(l_row("istaghti")).ToString.Trim.Equals("0") _
                OrElse sd(l_row("istaghti")).ToString.ToLower.Trim.Equals("false") Then
                    If l_row("planstate") = 1 Then
                        l_s1.Append(getPlanDesc(l_row.Row))
                    Else
                        l_s2.Append(getPlanDesc(l_row.Row))
                    End If
                Else
                    If l_row("planstate") = 1 Then
                        l_s1_isTaghti.Append(getPlanDesc(l_row.Row))
                    Else
                        l_s2_isTaghti.Append(getPlanDesc(l_row.Row))
                    End If
                End If

            Next
        Catch ex As Exception
            showErrorMSG(ex, "خطا در دريافت اطلاعات طبقه بندي شده مصوبه")
        End Try
        l_s1.Append(a_seprator)
        l_s1.Append(l_s2)
        l_s1.Append(a_seprator)
        l_s1.Append(l_s1_isTaghti)
        l_s1.Append(a_seprator)
        l_s1.Append(l_s2_isTaghti)
        Return l_s1.ToString
    End Function
    ''' <summary>
    ''' Formats one plan row as its caption, registration details and a &lt;br/&gt; break. A user
    ''' flagged isUserMojriOnly sees only dates for rows registered by another user outside their
    ''' accessible list. Everyone else also sees user names, each written directly before the date
    ''' with no space. For a deleted row the deleter is shown, falling back to the registering user
    ''' when username_deleter is blank.
    ''' </summary>
    Public Shared Function getPlanDesc(ByVal a_rowPlan As DataRow) As String
        Dim l_regDateTime As String = sd(a_rowPlan("regdate")) & " " & sd(a_rowPlan("regtime"))
        Dim l_regDateTimeDel As String = sd(a_rowPlan("regdatedel")) & " " & sd(a_rowPlan("regtimedel"))
        Dim l_outString As String = ""
        If g_UserCurr.isUserMojriOnly AndAlso Not sd(a_rowPlan("username")).ToString.ToLower.Trim.Equals(g_UserCurr.usrname.ToLower.Trim) _
            AndAlso Not hasUserAccess(sd(a_rowPlan("username")).ToString.Trim) Then
            l_outString = a_rowPlan("caption") & "(" & IIf(a_rowPlan("recstate") = -1, l_regDateTime & "=" & "حذف شده:" & l_regDateTimeDel, l_regDateTime) & ") <br/>" & vbCrLf
        Else
            l_outString = a_rowPlan("caption") & "(" & IIf(a_rowPlan("recstate") = -1 _
                                                          , a_rowPlan("username") & l_regDateTime & "=" & "حذف شده توسط:" _
                                                            & IIf(a_rowPlan("username_deleter").ToString.Trim.Equals(""), a_rowPlan("username") & l_regDateTimeDel, a_rowPlan("username_deleter") & l_regDateTimeDel) _
                                                          , a_rowPlan("username") & l_regDateTime) _
                                                  & ") <br/>" & vbCrLf
        End If
        Return l_outString
    End Function

    ''' <summary>
    ''' Copies the accessed user list once and sorts its view by usrname, which DataView.Find needs;
    ''' the cache is never refreshed.
    ''' </summary>
    Public Shared Function dtUserAccess() As DataTable
        If vp_dtUsrAccess Is Nothing Then
            vp_dtUsrAccess = g_UserCurr.dtUserListAccessed.Copy
            vp_dtUsrAccess.DefaultView.Sort = "usrname"
        End If
        Return vp_dtUsrAccess
    End Function

    Public Shared Function hasUserAccess(ByVal a_username As String) As Boolean
        ' Find returns the index of the matching row or -1, so any match on the trimmed name
        ' counts as access.
        If dtUserAccess.DefaultView.Find(a_username.Trim) > -1 Then Return True
        Return False
    End Function
End Class
