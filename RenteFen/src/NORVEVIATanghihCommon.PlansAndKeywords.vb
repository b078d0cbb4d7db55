' Turns law captions and free-text status phrases into numeric ids, writes lwlawplan rows that tie
' a plan to law sections, colours and relabels tree nodes that carry plan codes, and serves
' keyword tables. Status text is first passed through mdlDB.getContentPersian and then tested
' against phrases in a fixed order, where the first match decides the id. Insert routines build
' SQL text and run it through mdlDB.SQLExecCMD, labelled with the caller's name joined to the ids.
' Numbers go through toSqlNumber and text through toSqlText or quote doubling. The keyword readers
' keep their tables in shared fields, filled on first use or when the refresh flag is set, and
' getWordId appends each new keyword to the getWordsDT table so it matches the database without a
' reload.
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient
Partial Public Class NORVEVIATanghihCommon

#Region "base DIff Word"
    ''' <summary>
    ''' Compares two texts word by word at the same positions and returns "" when isEqual holds.
    ''' Both texts are normalised with sd and getContentPersian before splitting. Positions both
    ''' texts share add getDiffWord's result, and positions past the end of the shorter text add the
    ''' extra word plus a line break. Example: "a b c" against "a x" gives getDiffWord("a","a")
    ''' &amp; getDiffWord("b","x") &amp; "c" &amp; vbCrLf.
    ''' </summary>
    Public Shared Function getDiffWords(ByVal a_text1 As String, ByVal a_text2 As String) As String
        Dim l_ret As String = ""
        If isEqual(a_text1, a_text2) Then Return ""
        a_text1 = mdlDB.sd(a_text1).ToString.Trim
        a_text2 = mdlDB.sd(a_text2).ToString.Trim
        ' Split on a single space keeps empty entries for runs of spaces, and those empty entries
        ' take part in the positional comparison.
        Dim l_arWrd1 As String() = Split(mdlDB.getContentPersian(a_text1).Trim, " ")
        Dim l_arWrd2 As String() = Split(mdlDB.getContentPersian(a_text2).Trim, " ")

        ' The loop bound is the larger of the two upper bounds, so the words past the end of the
        ' longer text are still visited.
        Dim l_Bnd1 As Integer = UBound(l_arWrd1) : If l_Bnd1 < UBound(l_arWrd2) Then l_Bnd1 = UBound(l_arWrd2)

        For i As Integer = 0 To l_Bnd1
            If i > UBound(l_arWrd2) Then
                l_ret = l_ret & l_arWrd1(i) & vbCrLf
            ElseIf i > UBound(l_arWrd1) Then
                l_ret = l_ret & l_arWrd2(i) & vbCrLf
            Else
                l_ret = l_ret & getDiffWord(l_arWrd1(i), l_arWrd2(i))
            End If
        Next
        Return l_ret
    End Function
#End Region


    ''' <summary>
    ''' Picks one law sno among the candidate rows from getLawDTSameCap, which must carry sno,
    ''' caption, perc1 and APPROVEDATELast. A single row wins outright. With several rows, the
    ''' highest perc1 wins. On a tie, a row whose APPROVEDATELast equals a_approvalDate takes over,
    ''' and a later matching row overrides an earlier one. Returns 0 when there are no rows.
    ''' </summary>
    Public Shared Function getLawSnoViaCaption(a_cap As String, a_approvalDate As String) As Decimal
        Dim l_ret As Decimal = 0
        Dim l_capFnl As String = ""
        Try
            Dim l_dtCapBest As DataTable = getLawDTSameCap(a_cap, a_approvalDate)
            If l_dtCapBest.Rows.Count > 0 Then
                If l_dtCapBest.Rows.Count = 1 Then
                    l_ret = l_dtCapBest.Rows(0)("sno") : l_capFnl = l_dtCapBest.Rows(0)("caption")
                Else
                    Dim l_acc As Decimal = 0
                    For Each l_rwCap As DataRow In l_dtCapBest.Rows
                        ' a_cap's word count is the same for every row. Rows whose caption has
                        ' more than four extra words are skipped: a 3-word a_cap drops an 8-word
                        ' caption (3+4 < 8) but keeps a 7-word one.
                        Dim l_wrdCnt As Integer = wordCount(a_cap, " ")
                        If l_wrdCnt + 4 < wordCount(l_rwCap("caption").ToString.Trim, " ") Then Continue For
                        ' l_acc starts at 0, so in this pass a row with perc1 = 0 is chosen only
                        ' through the date tie-break.
                        If l_rwCap("perc1") > l_acc Then
                            l_acc = l_rwCap("perc1") : l_ret = l_rwCap("sno") : l_capFnl = l_rwCap("caption")
                        ElseIf l_rwCap("perc1") = l_acc Then
                            If a_approvalDate.Trim.Equals(l_rwCap("APPROVEDATELast").ToString.Trim) Then
                                l_ret = l_rwCap("sno") : l_capFnl = l_rwCap("caption")
                            End If
                        End If
                    Next
                    ' If the length-filtered pass chose nothing, the same selection runs again
                    ' over all rows with no word-count limit.
                    If l_ret = 0 Then
                        l_acc = 0
                        For Each l_rwCap As DataRow In l_dtCapBest.Rows
                            If l_rwCap("perc1") > l_acc Then
                                l_acc = l_rwCap("perc1") : l_ret = l_rwCap("sno") : l_capFnl = l_rwCap("caption")
                            ElseIf l_rwCap("perc1") = l_acc Then
                                If a_approvalDate.Trim.Equals(l_rwCap("APPROVEDATELast").ToString.Trim) Then
                                    l_ret = l_rwCap("sno") : l_capFnl = l_rwCap("caption")
                                End If
                            End If
                        Next
                    End If
                End If


            End If

        Catch ex As Exception
            ' Any error is shown in a message box instead of being raised, and the sno reached so
            ' far, 0 if none, is returned.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "")
            Beep()
        End Try

        Return l_ret
    End Function

    ''' <summary>
    ''' Maps a status phrase to a status id (1, 2, 7, 8 or 9). The branches are tested in order and
    ''' the first one that matches wins, so reordering them changes results. Several branches test
    ''' both a raw literal and its getContentPersian form, because the input has already been
    ''' normalised and either spelling may then match.
    ''' </summary>
    Public Shared Function getLawStatusIdRailWa(a_statusCap As String) As Integer
        Dim l_ret As Integer
        a_statusCap = mdlDB.getContentPersian(a_statusCap)
        ' A blank value, or the text null after mdlDB.sd, counts as status 1.
        If mdlDB.sd(a_statusCap).ToString.Trim.Equals("") OrElse mdlDB.sd(a_statusCap).ToString.Trim.Equals("null") Then Return 1
        If a_statusCap.Trim.Equals(mdlDB.getContentPersian("معتبر").Trim) OrElse a_statusCap.Contains("معتبر".Trim) Then
            Return 1
        ElseIf a_statusCap.Contains(" موقت ".Trim) Then
            Return 7
        ElseIf a_statusCap.Contains(mdlDB.getContentPersian(" نسخ صریح").Trim) Then
            Return 2
        ElseIf a_statusCap.Contains(mdlDB.getContentPersian("با اجرا منتفی").Trim) _
               OrElse isEqual(a_statusCap, "با اجرا منتفي") _
                OrElse a_statusCap.Trim.Contains("با اجرامنتفي".Trim) _
                OrElse a_statusCap.Trim.Contains("منتفي با اجرا".Trim) _
                OrElse a_statusCap.Trim.Contains(mdlDB.getContentPersian("منتفي با اجرا").Trim) _
                OrElse a_statusCap.Trim.Contains("منتقي با اجرا") _
                OrElse a_statusCap.Trim.Contains(mdlDB.getContentPersian("منتقي با اجرا")) Then
            Return 8
        ElseIf a_statusCap.Contains(mdlDB.getContentPersian("بند ب نسخ ضمنی و بند د نسخ صریح").Trim) Then
            Return 2
        ElseIf a_statusCap.Contains(mdlDB.getContentPersian("در حکم نسخ صریح").Trim) Then
            Return 2
        ElseIf a_statusCap.Contains("معتبر".Trim) Then
            Return 1
        ElseIf a_statusCap.Contains("موقت".Trim) _
      OrElse a_statusCap.Contains(mdlDB.getContentPersian("انقضاي زمان")) _
        OrElse a_statusCap.Contains(mdlDB.getContentPersian("انقضاء زمان")) _
        OrElse a_statusCap.Contains(mdlDB.getContentPersian("انقضاء زمان اجرا")) Then
            Return 7
        ElseIf a_statusCap.Contains(mdlDB.getContentPersian("نسخ صریح").Trim) OrElse a_statusCap.Contains(mdlDB.getContentPersian("نسخ شده").Trim) Then
            Return 2
        ElseIf a_statusCap.Contains(mdlDB.getContentPersian("نسخ ضمنی").Trim) Then
            Return 2
        ElseIf isEqual(mdlDB.mmLeft(a_statusCap.Trim, "منسوخ".Length), "منسوخ") Then  '  منسوخ باو عبارت دیگر ادامه پیدا میکند
            Return 2
        ElseIf a_statusCap.Contains(mdlDB.getContentPersian("موضوع منتفي").Trim) Then
            Return 9
        Else
            ' No phrase matched: the method beeps and returns 0, because l_ret is never assigned.
            Beep()
            Return l_ret
        End If
    End Function


    ''' <summary>
    ''' Runs the same ordered phrase tests as getLawStatusIdRailWa but yields a second code. Where
    ''' that method returns 1, 7 or 8, this one returns -1, and the ninth branch returns 9 in both.
    ''' Phrases that give status 2 split here into 1 or 2. The two methods do not call each other,
    ''' so a caller needing both codes calls both, and a phrase change must be made in both.
    ''' </summary>
    Public Shared Function getLawTanghihIdRailWa(a_statusCap As String) As Integer
        Dim l_ret As Integer
        a_statusCap = mdlDB.getContentPersian(a_statusCap)
        ' Blank or null gives -1 here, while the status mapping gives 1 for the same input.
        If mdlDB.sd(a_statusCap).ToString.Trim.Equals("") OrElse mdlDB.sd(a_statusCap).ToString.Trim.Equals("null") Then Return -1
        If a_statusCap.Trim.Equals(" معتبر".Trim) OrElse a_statusCap.Contains("معتبر".Trim) Then
            Return -1
        ElseIf a_statusCap.Contains(" موقت ".Trim) Then
            Return -1
        ElseIf a_statusCap.Contains(mdlDB.getContentPersian("نسخ صریح").Trim) Then
            Return 1
        ElseIf a_statusCap.Contains(mdlDB.getContentPersian("با اجرا منتفی").Trim) _
               OrElse isEqual(a_statusCap, "با اجرا منتفي") _
                OrElse a_statusCap.Trim.Contains("با اجرامنتفي".Trim) _
                OrElse a_statusCap.Trim.Contains("منتفي با اجرا".Trim) _
                OrElse a_statusCap.Trim.Contains(mdlDB.getContentPersian("منتفي با اجرا").Trim) _
                OrElse a_statusCap.Trim.Contains("منتقي با اجرا") _
                OrElse a_statusCap.Trim.Contains(mdlDB.getContentPersian("منتقي با اجرا")) Then
            Return -1
        ElseIf a_statusCap.Contains(mdlDB.getContentPersian("بند ب نسخ ضمنی و بند د نسخ صریح").Trim) Then
            Return 2
        ElseIf a_statusCap.Contains(mdlDB.getContentPersian("در حکم نسخ صریح").Trim) Then
            Return 1
        ElseIf a_statusCap.Contains("معتبر".Trim) Then
            Return -1
        ElseIf a_statusCap.Contains("موقت".Trim) _
      OrElse a_statusCap.Contains(mdlDB.getContentPersian("انقضاي زمان")) _
        OrElse a_statusCap.Contains(mdlDB.getContentPersian("انقضاء زمان")) _
        OrElse a_statusCap.Contains(mdlDB.getContentPersian("انقضاء زمان اجرا")) Then
            Return -1
        ElseIf a_statusCap.Contains(mdlDB.getContentPersian("نسخ صریح").Trim) OrElse a_statusCap.Contains(mdlDB.getContentPersian("نسخ شده").Trim) Then
            Return 1
        ElseIf a_statusCap.Contains(mdlDB.getContentPersian("نسخ ضمنی").Trim) Then
            Return 2
        ElseIf isEqual(mdlDB.mmLeft(a_statusCap.Trim, "منسوخ".Length), "منسوخ") Then  '  منسوخ باو عبارت دیگر ادامه پیدا میکند
            Return 2
        ElseIf a_statusCap.Contains(mdlDB.getContentPersian("موضوع منتفي").Trim) Then
            Return 9
        Else
            ' No match gives 0, which is distinct from the -1 used for the matched neutral cases.
            Beep()
            Return l_ret
        End If
    End Function

#Region "planning"

    ''' <summary>
    ''' Adds one lwlawplan row for every lwsection row of a law, in a single INSERT ... SELECT.
    ''' planstate is 1 for primary codes and 2 otherwise, recstate is 0, and every row gets the same
    ''' section text, user name, client date and server time.
    ''' </summary>
    Public Shared Sub insertPlanAllSec(ByVal a_planId As Decimal, ByVal a_lwlawId As String, ByVal a_isPrimaryCode As Boolean, ByVal a_secText As String, ByVal a_callerName As String)
        ' Val reads only the leading number, so "abc" gives 0 and is rejected with the message
        ' plus the bad value, while "12abc" passes here and is then refused by toSqlNumber with an
        ' ArgumentException.
        If a_lwlawId.Trim.Equals("") OrElse Val(a_lwlawId) <= 0 Then
            Throw New Exception("مصوبه مورد نظر براي کدگذاري درست انتخاب نشده است و لطفا مجددا اقدام فرمائيد" & vbCrLf & _
"حتما اين موضوع را با تيم پشتيباني سامانه در ميان بگذاريد" & vbCrLf & "اطلاعات اشتباه :" & a_lwlawId.Trim)
        End If
        ' The label is the caller name, a fixed tag and the ids joined together, e.g. caller
        ' "frm." with plan 5 and law 12 gives
        ' "frm.NORVEVIATanghihCommon.insertPlanAllSec.PlanID5.lawID12".
        Dim l_cNm As String = a_callerName & "NORVEVIATanghihCommon.insertPlanAllSec.PlanID" & a_planId.ToString.Trim & ".lawID" & a_lwlawId.Trim
        mdlDB.SQLExecCMD("insert into lwlawplan (f_lwplanid,f_lwlawsecid,username,planstate,recstate,sectext,regdate,regtime) " & _
        "   select " & a_planId.ToString.Trim & ",id,'" & toSqlText(g_UserCurr.usrname) & "'," & IIf(a_isPrimaryCode, "1", "2") & ",0,'" & _
         a_secText.Trim.Replace("'", "''") & "','" & g_UserCurr.getDateCurr & "',CONVERT(time,SYSDATETIME()) " & _
         " from lwsection where f_lwlawid=" & toSqlNumber(a_lwlawId) & " order by textorder ", l_cNm)
    End Sub

    ''' <summary>
    ''' Records one section, or a whole subtree, against a plan. Ids of 0 or below -16 are refused,
    ''' so any positive id and -1 through -16 are accepted: -5 passes and -17 throws.
    ''' </summary>
    Public Shared Sub insertPlan(ByVal a_planId As Decimal, ByVal a_lwsectionId As Decimal, ByVal a_isPrimaryCode As Boolean, ByVal a_secText As String, ByVal a_callerName As String, Optional ByVal a_hasTasariKol2Joz As Boolean = False)
        If a_lwsectionId < -16 OrElse a_lwsectionId = 0 Then
            Throw New Exception("حکم مورد نظر براي کدگذاري درست انتخاب نشده است و لطفا مجددا اقدام فرمائيد" & vbCrLf & _
            "حتما اين موضوع را با تيم پشتيباني سامانه در ميان بگذاريد" & vbCrLf & a_lwsectionId.ToString.Trim)
        End If

        Dim l_cNm As String = a_callerName & "NORVEVIATanghihCommon.insertPlanID" & a_planId.ToString.Trim & ".secID" & a_lwsectionId.ToString.Trim

        ' In subtree mode the section's HIERARCHY is read from lwsectionf, and Rows(0) throws if
        ' the id has no row there. Every lwsectionf row whose HIERARCHY starts with that value, or
        ' whose f_parentid is the section, gets a plan row. This includes the section itself,
        ' since its own HIERARCHY matches the prefix.
        If a_hasTasariKol2Joz Then 'جهت تعیین شاخه های زیر شاخه های تقسیم بندی ثبت می شود .
            Dim l_hie As String = mdlDB.getDT("select HIERARCHY from lwsectionf where id=" & a_lwsectionId.ToString.Trim, a_callerName & ".lwsec.getHIERARCHY").Rows(0).Item(0).ToString.Trim
            mdlDB.SQLExecCMD("insert into lwlawplan (f_lwplanid,f_lwlawsecid,username,planstate,recstate,sectext,regdate,regtime) " & _
                             "select " & a_planId.ToString.Trim & ",id,'" & toSqlText(g_UserCurr.usrname) & "'," & IIf(a_isPrimaryCode, "1", "2") & ",0,'" & _
                             a_secText.Trim.Replace("'", "''") & "','" & g_UserCurr.getDateCurr & "',CONVERT(time,SYSDATETIME())  " & _
                             "from lwsectionf where HIERARCHY like '" & toSqlText(l_hie) & "%'  OR f_parentid=" & a_lwsectionId.ToString.Trim, l_cNm & ".Tasari2AllSubSection")
        Else
            ' Plain mode inserts exactly one row for the given id, with no lookup of the section.
            mdlDB.SQLExecCMD("insert into lwlawplan (f_lwplanid,f_lwlawsecid,username,planstate,recstate,sectext,regdate,regtime) values (" & a_planId.ToString.Trim & "," & a_lwsectionId.ToString.Trim & ",'" & toSqlText(g_UserCurr.usrname) & "'," & IIf(a_isPrimaryCode, "1", "2") & ",0,'" & _
             a_secText.Trim.Replace("'", "''") & "','" & g_UserCurr.getDateCurr & "',CONVERT(time,SYSDATETIME()) )", l_cNm)
        End If
    End Sub

    ''' <summary>
    ''' Inserts one row per comma-separated id, with empty section text, sent as one batch in one
    ''' SQLExecCMD call. The whole batch is built first, so an empty element (e.g. "5,,7" or a
    ''' trailing comma) makes toSqlNumber throw before anything is written.
    ''' </summary>
    Public Shared Sub insertPlan(ByVal a_planId As Decimal, ByVal a_lwsectionIds As String, ByVal a_isPrimaryCode As Boolean, ByVal a_callerName As String)
        If a_lwsectionIds.Trim.Equals("") Then
            Throw New Exception("احکام مورد نظر براي کدگذاري درست انتخاب نشده است و لطفا مجددا اقدام فرمائيد" & vbCrLf & _
            "حتما اين موضوع را با تيم پشتيباني سامانه در ميان بگذاريد" & vbCrLf & a_lwsectionIds.Trim)
        End If

        Dim l_cNm As String = a_callerName & "NORVEVIATanghihCommon.insertPlanID" & a_planId.ToString.Trim & ".secIDs" & a_lwsectionIds.Trim
        Dim l_sections As String() = Split(a_lwsectionIds, ",")
        Dim l_txt As New Text.StringBuilder("")
        For Each lwsectionId As String In l_sections
            l_txt.Append(" insert into lwlawplan (f_lwplanid,f_lwlawsecid,username,planstate,recstate,sectext,regdate,regtime) values (" & _
                            a_planId.ToString.Trim & "," & toSqlNumber(lwsectionId) & ",'" & toSqlText(g_UserCurr.usrname) & "'," & _
                            IIf(a_isPrimaryCode, "1", "2").ToString & ",0,'','" & g_UserCurr.getDateCurr & "',CONVERT(time,SYSDATETIME()) ) " & vbCrLf)
        Next
        mdlDB.SQLExecCMD(l_txt.ToString, l_cNm)
    End Sub


    ''' <summary>
    ''' Same row shape as the list overload, but empty elements are skipped and the date comes from
    ''' mdlDB.getDate. The inserts are sent in transactions of 1000. Example: 2500 ids go as batches
    ''' of 1000, 1000 and 500. Batches already sent stay committed if a later one fails or an id is
    ''' non-numeric.
    ''' </summary>
    Public Shared Sub insertPlan2SecLists(ByVal a_planId As Decimal, ByVal a_lwsectionIds As String, ByVal a_isPrimaryCode As Boolean, ByVal a_callerName As String)
        If a_lwsectionIds.Trim.Equals("") Then
            Throw New Exception("احکام مورد نظر براي کدگذاري درست انتخاب نشده است و لطفا مجددا اقدام فرمائيد" & vbCrLf & _
            "حتما اين موضوع را با تيم پشتيباني سامانه در ميان بگذاريد" & vbCrLf & a_lwsectionIds.Trim)
        End If

        Dim l_cNm As String = a_callerName & "NORVEVIATanghihCommon.insertPlanID" & a_planId.ToString.Trim & ".secIDs" & a_lwsectionIds.Trim
        Dim l_sections As String() = Split(a_lwsectionIds, ",")
        Dim l_txt As New Text.StringBuilder(" BEGIN TRANSACTION " & vbCrLf)
        Dim l_secCnt As Integer = 0
        For Each lwsectionId As String In l_sections
            If lwsectionId.Trim.Equals("") Then Continue For
            l_secCnt += 1
            l_txt.Append(" insert into lwlawplan (f_lwplanid,f_lwlawsecid,username,planstate,recstate,sectext,regdate,regtime) values (" & _
                            a_planId.ToString.Trim & "," & toSqlNumber(lwsectionId) & ",'" & toSqlText(g_UserCurr.usrname) & "'," & _
                              IIf(a_isPrimaryCode, "1", "2").ToString & ",0,'','" & mdlDB.getDate & "',CONVERT(time,SYSDATETIME()) ) " & vbCrLf)
            ' After each full thousand the batch is committed, sent, and a fresh BEGIN TRANSACTION
            ' buffer starts. When the count is an exact multiple of 1000, the final send holds
            ' only BEGIN and COMMIT.
            If l_secCnt = 1000 Then
                l_txt.Append(" COMMIT TRANSACTION " & vbCrLf)
                mdlDB.SQLExecCMD(l_txt.ToString, l_cNm)
                l_txt.Clear()
                l_txt = New Text.StringBuilder(" BEGIN TRANSACTION " & vbCrLf)
                l_secCnt = 0
            End If
        Next
        l_txt.Append(" COMMIT TRANSACTION " & vbCrLf)
        mdlDB.SQLExecCMD(l_txt.ToString, l_cNm)
    End Sub

#End Region

    ''' <summary>
    ''' Marks a node as having plan rows by painting it yellow. The overload that counts plan rows
    ''' calls this.
    ''' </summary>
    Public Shared Sub changeNode2HasPlanNode(ByVal a_node As TreeNode, ByVal a_isDeletedShow As Boolean)
        a_node.BackColor = Color.Yellow
    End Sub

    ''' <summary>
    ''' Rewrites the captions of a LawNode's child nodes from the section's plan text, which is
    ''' joined with ",MM,". Parts 0 and 1 go to plan1/lawplan1 and plan2/lawplan2, and parts 2 and 3
    ''' go to plan3/lawplan3. Every child must be a LawNode for the For Each cast. The plan3 types
    ''' need at least four parts. An empty plan text leaves all captions as they are.
    ''' </summary>
    Public Shared Sub refreshLawNodePlan(ByVal a_node As TreeNode, ByVal a_isDeletedShow As Boolean)
        Dim l_planTxt As String = getLawSectionPlanTextSeprated(CStr(CType(a_node, LawNode).lwSectionID), a_isDeletedShow, "changeNode2HasPlanNode.refreshNodePlan.secId." & CType(a_node, LawNode).lwSectionID.ToString.Trim, ",MM,")
        Dim l_arPlan As String()
        If Not l_planTxt.Trim.Equals("") Then
            l_arPlan = Split(l_planTxt, ",MM,")
            For Each l_nd As LawNode In CType(a_node, LawNode).Nodes
                If l_nd.nodeType.Equals("plan1") Then
                    l_nd.caption = "کدهاي اصلي: " & l_arPlan(0) & "<br/>"
                ElseIf l_nd.nodeType.Equals("plan2") Then
                    l_nd.caption = "کدهاي فرعي: " & l_arPlan(1) & "<br/>"
                ElseIf l_nd.nodeType.Equals("plan3") Then
                    l_nd.caption = "کدهاي تقطيع اصلي: " & l_arPlan(2) & "<br/>"
                    l_nd.caption &= "کدهاي تقطيع فرعي: " & l_arPlan(3) & "<br/>"
                ElseIf l_nd.nodeType.Equals("lawplan1") Then
                    l_nd.caption = "کدهاي اصلي: " & l_arPlan(0) & "<br/>"
                ElseIf l_nd.nodeType.Equals("lawplan2") Then
                    l_nd.caption = "کدهاي فرعي: " & l_arPlan(1) & "<br/>"
                ElseIf l_nd.nodeType.Equals("lawplan3") Then
                    l_nd.caption = "کدهاي تقطيع اصلي: " & l_arPlan(2) & "<br/>"
                    l_nd.caption &= "کدهاي تقطيع فرعي: " & l_arPlan(3) & "<br/>"
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Counts active (recstate = 0) lwlawplan rows for the node's section and the plan. Any count
    ''' above zero paints the node yellow. Zero resets it to its TreeView's colour, so the node must
    ''' already belong to a tree.
    ''' </summary>
    Public Shared Sub changeNode2HasPlanNode(ByVal a_node As TreeNode, ByVal a_planId As String, ByVal a_isDeletedShow As Boolean)
        Dim l_cNm As String = "NORVEVIATanghihCommon.changeNode2HasPlanNode.PlnID" & a_planId.ToString.Trim & ".getSecHasPlanCNT"
        Dim l_cnt As Integer = CInt(mdlDB.getDT("select count(*) from lwlawplan where recstate=0 and f_lwlawsecid=" & toSqlNumber(CType(a_node, LawNode).lwSectionID.ToString) & "  and  f_lwplanid=" & toSqlNumber(a_planId), l_cNm).Rows(0)(0))
        If l_cnt > 0 Then
            changeNode2HasPlanNode(a_node, a_isDeletedShow)
        Else
            a_node.BackColor = a_node.TreeView.BackColor
        End If
    End Sub

    ''' <summary>
    ''' Shared cache of one plan's keyword captions. It is refilled only when v_PlanId4dtKey already
    ''' holds a value and a non-blank a_planId differs from it, or v_dtKey is Nothing. In every
    ''' other case the current v_dtKey is returned as is.
    ''' </summary>
    Public Shared Function getKeywordDT(ByVal a_planId As String) As DataTable
        If v_PlanId4dtKey Is Nothing OrElse mdlDB.sd(a_planId).ToString.Trim.Equals("") Then Return v_dtKey
        If Not mdlDB.sd(a_planId).ToString.Trim.Equals(v_PlanId4dtKey.Trim) OrElse v_dtKey Is Nothing Then
            v_dtKey = getKeywordDTUpdated(a_planId)
            v_PlanId4dtKey = a_planId
        End If
        Return v_dtKey
    End Function

    ''' <summary>
    ''' Always queries the database and returns one column, caption, with each keyword linked to the
    ''' plan through MMKeyword once and sorted by caption.
    ''' </summary>
    Public Shared Function getKeywordDTUpdated(ByVal a_planId As String) As DataTable
        a_planId = a_planId.ToString.Trim
        Dim l_cNm As String = "NORVEVIATanghihCommon.getKeywordDTUpdated.PlnID" & a_planId.ToString.Trim
        Return mdlDB.getDT("select distinct lk.caption from MMKeyword mk inner join lwkeyword lk on lk.id=mk.f_lwkeywordid where mk.f_lwplanid=" & toSqlNumber(a_planId) & " order by lk.caption", l_cNm)
    End Function

    ''' <summary>
    ''' True when at least one lwlawindex row for this law and section uses any keyword that
    ''' MMKeyword links to the plan.
    ''' </summary>
    Public Shared Function systemCondidate4Code(ByVal a_lwlawid As String, ByVal a_secId As String, ByVal a_planId As String) As Boolean
        Dim l_cNm As String = "NORVEVIATanghihCommon.systemCondidate4Code.getLwPlanCNT.PlnID" & a_planId.Trim & ".lwID" & a_lwlawid.Trim & ".secID" & a_secId.Trim
        Dim l_cnt As Integer = CInt(mdlDB.getDT("select count(*) from lwlawindex where f_lwlawid=" & toSqlNumber(a_lwlawid) & " and f_lwsectionid=" & toSqlNumber(a_secId) & " and f_lwkeywordid in (select f_lwkeywordid from MMKeyword where f_lwplanid=" & toSqlNumber(a_planId) & ") ", l_cNm).Rows(0)(0))
        If l_cnt = 0 Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' In-memory form of the check above. DataView.Find searches on the view's Sort key, so the
    ''' caller must have sorted a_dtLawIndex.DefaultView on the section-id column, or Find throws.
    ''' </summary>
    Public Shared Function systemCondidate4Code(ByVal a_secId As String, ByVal a_dtLawIndex As DataTable) As Boolean
        Dim l_ret As Boolean = False
        If a_dtLawIndex.DefaultView.Find(a_secId) > -1 Then l_ret = True
        Return l_ret
    End Function

    ''' <summary>
    ''' -1 gives "" without a query. Any other id reads FULLPATH and wraps it in a right-to-left
    ''' paragraph, and an id with no row makes Rows(0) throw.
    ''' </summary>
    Public Shared Function getFullPath(ByVal a_lwSectionID As Decimal) As String
        Dim l_cNm As String = "NORVEVIATanghihCommon.getFullPath.getSecFullPath" & a_lwSectionID.ToString.Trim
        Dim l_ret As String = ""
        If a_lwSectionID = -1 Then Return ""
        Dim l_dt As DataTable = mdlDB.getDT("select FULLPATH from lwsection where id=" & a_lwSectionID.ToString.Trim, l_cNm)
        l_ret = "<p dir=""rtl"">" & mdlDB.sd(l_dt.Rows(0)("FULLPATH")) & "</p>"
        Return l_ret
    End Function

    ''' <summary>
    ''' Whole lwkeyword table, loaded once and kept in v_dtWords until a refresh is asked for.
    ''' getWordId and getWordIdOld add new rows to this same table.
    ''' </summary>
    Public Shared Function getWordsDT(ByVal a_callerName As String, ByVal a_getRefresh As Boolean) As DataTable
        Dim l_cNm As String = a_callerName & "NORVEVIATanghihCommon.getWordsDT"
        If a_getRefresh OrElse v_dtWords Is Nothing Then v_dtWords = mdlDB.getDT("select * from lwkeyword", l_cNm)
        Return v_dtWords
    End Function

    ''' <summary>
    ''' Captions of keywords with wordtype 2 or 3, in a column aliased c, cached in v_dtWordsBG.
    ''' </summary>
    Public Shared Function getWordsDTBG(ByVal a_callerName As String, ByVal a_getRefresh As Boolean) As DataTable
        Dim l_cNm As String = a_callerName & "NORVEVIATanghihCommon.getWordsDT"
        If a_getRefresh OrElse v_dtWordsBG Is Nothing Then v_dtWordsBG = mdlDB.getDT("select caption c from lwkeyword where wordtype in (2,3) ", l_cNm)
        Return v_dtWordsBG
    End Function

    ''' <summary>
    ''' Captions of keywords with wordtype 1, aliased c, cached in v_dtWordsWhite.
    ''' </summary>
    Public Shared Function getWordsDTWhiteList(ByVal a_callerName As String, ByVal a_getRefresh As Boolean) As DataTable
        Dim l_cNm As String = a_callerName & "NORVEVIATanghihCommon.getWordsDT"
        If a_getRefresh OrElse v_dtWordsWhite Is Nothing Then v_dtWordsWhite = mdlDB.getDT("select caption c from lwkeyword where wordtype=1 ", l_cNm)
        Return v_dtWordsWhite
    End Function

    ''' <summary>
    ''' Columns are id, c (caption), c1 (caption plus its index count, e.g. "caption   (3)" for
    ''' three lwlawindex rows) and wt (wordtype, 0 when null). Cached in v_dtWordCounted.
    ''' </summary>
    Public Shared Function getWordsDTCounted(ByVal a_callerName As String, ByVal a_getRefresh As Boolean) As DataTable
        Dim l_cNm As String = a_callerName & "NORVEVIATanghihCommon.getWordsDTCounted"
        ' Because of the left join, a keyword with no index rows still forms one group: its id is
        ' taken from the keyword row and only matched index rows are counted, so c1 reads "caption   (0)".
        If a_getRefresh OrElse v_dtWordCounted Is Nothing Then v_dtWordCounted = mdlDB.getDT("select lk.ID id,lk.caption c,lk.caption+'   ('+ ltrim(rtrim(str(count(li.f_lwkeywordid)))) +')' c1, isnull(lk.wordtype,0) wt from LWKeyword lk left join lwlawindex li on li.f_lwkeywordid=lk.ID group by lk.ID,lk.caption,lk.wordtype order by lk.caption", l_cNm)
        Return v_dtWordCounted
    End Function

    ''' <summary>
    ''' WordBlackList rows, loaded once and reused until refreshed.
    ''' </summary>
    Public Shared Function getWordDTBlackList(ByVal a_callerName As String, ByVal a_getRefresh As Boolean) As DataTable
        Dim l_cNm As String = a_callerName & "NORVEVIATanghihCommon.getWordDTBlackList"
        If a_getRefresh OrElse v_dtWordBlackLst Is Nothing Then v_dtWordBlackLst = mdlDB.getDT("select * from WordBlackList", l_cNm)
        Return v_dtWordBlackLst
    End Function

    ''' <summary>
    ''' Finds a keyword id by caption, matching either the given form or its getPersianAlphabetic
    ''' form, and creates the keyword when neither exists. Both tests use LIKE without added
    ''' wildcards, so any % or _ in the word still acts as a pattern. The new row's cntrepeat is the
    ''' number of captions containing either form: a new word found inside 4 captions is stored with
    ''' 4.
    ''' </summary>
    Public Shared Function getWordId(ByVal a_wordCap As String) As String
        Dim l_cNm As String = "NORVEVIATanghihCommon.getWordId." & a_wordCap
        Dim l_ret As String = "-1"
        Dim l_dt As DataTable
        Dim l_wordAlpha As String = mdlDB.getPersianAlphabetic(a_wordCap)
        l_dt = mdlDB.getDT("select * from lwkeyword where  caption like '" & a_wordCap.Trim.Replace("'", "''") & "' or caption like '" & l_wordAlpha.Trim.Replace("'", "''") & "' ", "")
        If l_dt.Rows.Count > 0 Then
            l_ret = l_dt.Rows(0)("id").ToString.Trim
        Else
            l_dt = mdlDB.getDT("select * from lwkeyword where  caption like '%" & a_wordCap.Trim.Replace("'", "''") & "%' or caption like '%" & l_wordAlpha.Trim.Replace("'", "''") & "%' ", "")
            mdlDB.SQLExecCMD("insert into lwkeyword (caption,cntrepeat) values('" & a_wordCap.Trim.Replace("'", "''") & "'," & l_dt.DefaultView.Count.ToString.Trim & ") ", l_cNm & ".InsertNewWord")
            ' The read-back matches only the raw form. Anything other than exactly one row makes
            ' the method beep and return "-1".
            Dim l_dtNew As DataTable = mdlDB.getDT("select * from lwkeyword where caption like '" & a_wordCap.Trim.Replace("'", "''") & "' ", l_cNm & ".getNewWordInsertedDT")
            If l_dtNew.Rows.Count = 1 Then
                l_ret = l_dtNew.Rows(0)("id").ToString.Trim
                ' Copies the new row into the cached getWordsDT table so later in-memory lookups
                ' see it without reloading the whole table.
                getWordsDT("", False).LoadDataRow(l_dtNew.Rows(0).ItemArray, True)
            Else
                Beep()
            End If
        End If
        Return l_ret
    End Function

    ''' <summary>
    ''' Same flow as getWordId, but both lookups filter the cached getWordsDT table through its
    ''' DefaultView instead of querying the database.
    ''' </summary>
    Public Shared Function getWordIdOld(ByVal a_wordCap As String) As String
        Dim l_cNm As String = "NORVEVIATanghihCommon.getWordId." & a_wordCap
        Dim l_ret As String = "-1"
        Dim l_dt As DataTable = getWordsDT("", False)
        Dim l_wordAlpha As String = mdlDB.getPersianAlphabetic(a_wordCap)
        l_dt.DefaultView.RowFilter = "caption like '" & a_wordCap.Trim.Replace("'", "''") & "' or caption like '" & l_wordAlpha.Trim.Replace("'", "''") & "' "
        If l_dt.DefaultView.Count > 0 Then
            l_ret = l_dt.DefaultView(0)("id").ToString.Trim
        Else
            l_dt.DefaultView.RowFilter = "caption like '%" & a_wordCap.Trim.Replace("'", "''") & "%' or caption like '%" & l_wordAlpha.Trim.Replace("'", "''") & "%' "
            mdlDB.SQLExecCMD("insert into lwkeyword (caption,cntrepeat) values('" & a_wordCap.Trim.Replace("'", "''") & "'," & l_dt.DefaultView.Count.ToString.Trim & ") ", l_cNm & ".InsertNewWord")
            Dim l_dtNew As DataTable = mdlDB.getDT("select * from lwkeyword where caption like '" & a_wordCap.Trim.Replace("'", "''") & "' ", l_cNm & ".getNewWordInsertedDT")
            If l_dtNew.Rows.Count = 1 Then
                l_ret = l_dtNew.Rows(0)("id").ToString.Trim
                getWordsDT("", False).LoadDataRow(l_dtNew.Rows(0).ItemArray, True)
            Else
                Beep()
            End If
        End If
        ' The filter lives on the shared cached table's view, so it is cleared here, or every
        ' other reader of that table would see only the filtered rows.
        l_dt.DefaultView.RowFilter = ""
        Return l_ret
    End Function

    ''' <summary>
    ''' Parses an id with the invariant culture and NumberStyles.Float, which allows surrounding
    ''' spaces, a sign, a decimal point and an exponent but no thousands separator. Nothing or
    ''' unparseable text throws ArgumentException. Examples: " 1e3 " gives "1000", "12.50" keeps its
    ''' scale as "12.50", and "1,000" throws.
    ''' </summary>
    Private Shared Function toSqlNumber(ByVal a_id As String) As String
        Dim l_val As Decimal
        If a_id Is Nothing OrElse Not Decimal.TryParse(a_id.Trim, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, l_val) Then
            Throw New ArgumentException("Invalid id: " & a_id)
        End If
        Return l_val.ToString(Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Nothing gives "". Anything else is turned to text with single quotes doubled for use inside
    ''' a quoted SQL literal, e.g. it's becomes it''s.
    ''' </summary>
    Private Shared Function toSqlText(ByVal a_text As Object) As String
        If a_text Is Nothing Then Return ""
        Return a_text.ToString.Replace("'", "''")
    End Function

End Class
