Imports Microsoft.Office.Interop.Word

''' <summary>
''' Reads Word files through Office automation and turns their paragraphs or table rows into SQL
''' batches, which go to the mdlDB helpers (SQLExec, SQLExecCMD). Every value is put into the SQL
''' text through sqlText, which doubles single quotes. Numeric ids such as a_planId, lawID and
''' snoStr go in without quotes. The Beep calls only sound a tone and never change the data or the
''' control flow.
''' </summary>
Public Class NORVEVIAWordDocMNG
    ''' <summary>
    ''' Walks every section's paragraphs, fills one variable per Persian label found in a paragraph,
    ''' and inserts a railwayapprovedinternal row at the end of each section. The insert happens
    ''' only if that section ended inside the text block that starts with the "متن مقرره" label.
    ''' a_RailWayMogharInternalID goes into the VALUES list without quotes, so it must be text the
    ''' column accepts as a literal, e.g. "42".
    ''' </summary>
    Public Sub processDocRailway(ByVal a_fileNamePath As String, ByVal a_RailWayMogharInternalID As String)

        ' A new Word instance is created for each call. Quit at the end of the method runs on the
        ' normal path and also after the outer Catch, because it sits outside the Try. The opened
        ' document is never closed before that.
        Dim myApp As New Microsoft.Office.Interop.Word.Application
        Dim myDoc As Microsoft.Office.Interop.Word.Document
        Try
            myDoc = myApp.Documents.Open(a_fileNamePath)
            ' seccnt counts only paragraphs that pass the filter below, and it runs across the
            ' whole document rather than per section. The label variables and approvedtext are
            ' never cleared between sections, so a later section's insert still carries earlier
            ' values unless a label overwrites them.
            Dim seccnt As Int32 = 0, cnt As Int32 = 0, stSqlIns As New System.Text.StringBuilder
            Dim ParaText As String = "", lastHeader As String = "", isApprovdTextHeader As Boolean = False
            Dim caption As String = "", approverdesc As String = "", approveddate As String = "", eblaghno As String = "", eblaghdate As String = "", executerdesc As String = "", executiondate As String = "", plandesc1 As String = "", plandesc2 As String = "", statusdesc As String = "", expiredate As String = ""
            Dim effectivedesc As String = "", effectiondesc As String = "", approvedtext As New System.Text.StringBuilder(""), lablCnt As String = ""
            ' cnt counts sections. The second and later sections only trigger a tone; they are
            ' parsed exactly like the first.
            For Each mySection As Microsoft.Office.Interop.Word.Section In myDoc.Sections
                cnt += 1
                If cnt > 1 Then
                    Beep()
                End If
                For Each pn As Microsoft.Office.Interop.Word.Paragraph In mySection.Range.Paragraphs
                    ' The MReplace chain is given Word's paragraph mark (vbCr) and end-of-cell
                    ' mark (Chr(7)), plus some literal text fragments, each with an empty
                    ' replacement. The same chain is repeated for every paragraph, header and cell
                    ' read in this class.
                    ParaText = mdlDB.sd(pn.Range.Text).ToString.Trim
                    ParaText = mdlDB.MReplace(ParaText, "& vbCr & ChrW(7)", "")
                    ParaText = mdlDB.MReplace(ParaText, "& vbCr", "")
                    ParaText = mdlDB.MReplace(ParaText, "& ChrW(7)", "")
                    ParaText = mdlDB.MReplace(ParaText, "ChrW(7)", "")
                    ParaText = mdlDB.MReplace(ParaText, vbCr & Chr(7), "")
                    ParaText = mdlDB.MReplace(ParaText, vbCr, "")
                    ParaText = mdlDB.MReplace(ParaText, Chr(7), "")

                    ' Filter cascade: skip empty text and the two exact title spellings. Skip any
                    ' paragraph containing the joined title form. When seccnt is 1, skip text
                    ' containing either spelling of the first title word. When seccnt is 2, skip
                    ' text containing "مقررات". While seccnt is below 4, skip anything containing
                    ' "مقررات". seccnt is tested before it is increased below. So the first kept
                    ' paragraph is checked with seccnt = 0, and the seccnt = 1 rule applies to the
                    ' paragraph after it.
                    If Not ParaText.Equals("") Then
                        If Not ParaText.Equals("شـناسـنامه مقررات داخلي") Then
                            If Not ParaText.Equals("شناسنامه مقررات داخلي") Then
                                If Not ParaText.Contains("شـناسـنامهمقررات داخلي") Then
                                    If (Not ((seccnt = 1) And (ParaText.Contains("شناسنامه") OrElse ParaText.Contains("شـناسـنامه")))) Then
                                        If (Not ((seccnt = 2) And (ParaText.Contains("مقررات")))) Then
                                        Else
                                            Continue For
                                        End If
                                    Else
                                        Continue For
                                    End If
                                    If (seccnt < 4 AndAlso ((ParaText.Contains("مقررات داخلي") OrElse ParaText.Contains("مقررات")))) Then
                                        Continue For
                                    End If
                                Else
                                    Continue For
                                End If
                            Else
                                Continue For
                            End If
                        Else
                            Continue For
                        End If
                    Else
                        Continue For
                    End If

                    ' Reached only by paragraphs that survived every Continue For above.
                    seccnt += 1
                    ' The first kept paragraph of the document must carry the caption label.
                    ' Otherwise Exit For leaves this section's paragraph loop. isApprovdTextHeader
                    ' is then still False, so no insert is made for that section.
                    If seccnt = 1 Then
                        If ParaText.Equals("") Then
                            Beep()
                        End If
                        If Not ParaText.Contains("عنوان مقرره") Then
                            Beep()
                            Exit For
                        End If
                    End If
                    ' Each label branch follows the same pattern. If the previous labelled
                    ' paragraph had the same label (lablCnt), the new value is appended after a
                    ' space; otherwise it replaces the old one. lablCnt then records this label,
                    ' and text mode ends. Both the "label:" and "label :" spacings are matched.
                    If (ParaText.Contains("عنوان مقرره:")) OrElse (ParaText.Contains("عنوان مقرره :")) Then
                        If (lablCnt.Equals("caption")) Then
                            ' Repeated caption paragraphs join up. For example, two paragraphs
                            ' each carrying the caption label give "first second".
                            caption = caption + " " + getSepratedValue(ParaText, "عنوان مقرره")
                        Else
                            caption = getSepratedValue(ParaText, "عنوان مقرره")
                        End If
                        lablCnt = "caption"
                        isApprovdTextHeader = False
                    ElseIf (ParaText.Contains("مرجع تصویب:")) OrElse (ParaText.Contains("مرجع تصویب :")) Then
                        If (lablCnt.Equals("approverdesc")) Then
                            approverdesc = approverdesc + " " + getSepratedValue(ParaText, "مرجع تصویب")
                        Else
                            approverdesc = getSepratedValue(ParaText, "مرجع تصویب")
                        End If
                        lablCnt = "approverdesc"
                        isApprovdTextHeader = False
                    ElseIf (ParaText.Contains("تاریخ تصویب :")) OrElse (ParaText.Contains("تاریخ تصویب:")) Then
                        If (lablCnt.Equals("approveddate")) Then
                            ' Date labels pass the separated value through mdlDB.getValidDate
                            ' before storing. A repeated date label appends a second processed
                            ' date after a space.
                            approveddate = approveddate + " " + mdlDB.getValidDate(getSepratedValue(ParaText, "تاریخ تصویب"))
                        Else
                            approveddate = mdlDB.getValidDate(getSepratedValue(ParaText, "تاریخ تصویب"))
                        End If
                        lablCnt = "approveddate"
                        isApprovdTextHeader = False
                    ElseIf (ParaText.Contains("شماره ابلاغ:")) OrElse (ParaText.Contains("شماره ابلاغ :")) Then
                        If (lablCnt.Equals("eblaghno")) Then
                            eblaghno = eblaghno + " " + getSepratedValue(ParaText, "شماره ابلاغ")
                        Else
                            eblaghno = getSepratedValue(ParaText, "شماره ابلاغ")
                        End If
                        lablCnt = "eblaghno"
                        isApprovdTextHeader = False
                    ElseIf (ParaText.Contains("تاریخ ابلاغ :")) OrElse (ParaText.Contains("تاریخ ابلاغ:")) Then
                        If (lablCnt.Equals("eblaghdate")) Then
                            eblaghdate = eblaghdate + " " + mdlDB.getValidDate(getSepratedValue(ParaText, "تاریخ ابلاغ"))
                        Else
                            eblaghdate = mdlDB.getValidDate(getSepratedValue(ParaText, "تاریخ ابلاغ"))
                        End If
                        lablCnt = "eblaghdate"
                        isApprovdTextHeader = False
                    ElseIf (ParaText.Contains("واحد اجرایی :")) OrElse (ParaText.Contains("واحد اجرایی:")) Then
                        If (lablCnt.Equals("executerdesc")) Then
                            executerdesc = executerdesc + " " + getSepratedValue(ParaText, "واحد اجرایی")
                        Else
                            executerdesc = getSepratedValue(ParaText, "واحد اجرایی")
                        End If
                        lablCnt = "executerdesc"
                        isApprovdTextHeader = False
                    ElseIf (ParaText.Contains("تاریخ اجرا :")) OrElse (ParaText.Contains("تاریخ اجرا:")) Then
                        If (lablCnt.Equals("executiondate")) Then
                            executiondate = executiondate + " " + mdlDB.getValidDate(getSepratedValue(ParaText, "تاریخ اجرا"))
                        Else
                            executiondate = mdlDB.getValidDate(getSepratedValue(ParaText, "تاریخ اجرا"))
                        End If
                        lablCnt = "executiondate"
                        isApprovdTextHeader = False
                    ElseIf (ParaText.Contains("موضوع اصلي :")) OrElse (ParaText.Contains("موضوع اصلي:")) Then
                        If (lablCnt.Equals("plandesc1")) Then
                            plandesc1 = plandesc1 + " " + getSepratedValue(ParaText, "موضوع اصلي")
                        Else
                            plandesc1 = getSepratedValue(ParaText, "موضوع اصلي")
                        End If
                        lablCnt = "plandesc1"
                        isApprovdTextHeader = False
                    ElseIf (ParaText.Contains("موضوع فرعي :")) OrElse (ParaText.Contains("موضوع فرعي:")) OrElse (ParaText.Contains("موضوع فرعی :")) Then
                        If (lablCnt.Equals("plandesc2")) Then
                            plandesc2 = plandesc2 + " " + getSepratedValue(ParaText, "موضوع فرعي")
                        Else
                            plandesc2 = getSepratedValue(ParaText, "موضوع فرعي")
                        End If
                        lablCnt = "plandesc2"
                        isApprovdTextHeader = False
                    ElseIf (ParaText.Contains("موضع فرعي :")) OrElse (ParaText.Contains("موضع فرعي:")) Then
                        If (lablCnt.Equals("plandesc2")) Then
                            plandesc2 = plandesc2 + " " + getSepratedValue(ParaText, "موضع فرعي")
                        Else
                            plandesc2 = getSepratedValue(ParaText, "موضع فرعي")
                        End If
                        lablCnt = "plandesc2"
                        isApprovdTextHeader = False
                    ElseIf (ParaText.Contains("وضعیت :")) OrElse (ParaText.Contains("وضعیت:")) Then
                        If (lablCnt.Equals("statusdesc")) Then
                            statusdesc = statusdesc + " " + getSepratedValue(ParaText, "وضعیت")
                        Else
                            statusdesc = getSepratedValue(ParaText, "وضعیت")
                        End If
                        lablCnt = "statusdesc"
                        isApprovdTextHeader = False
                    ElseIf (ParaText.Contains("مهلت اعتبار :")) OrElse (ParaText.Contains("مهلت اعتبار:")) Then
                        If (lablCnt.Equals("expiredate")) Then
                            expiredate = expiredate + " " + mdlDB.getValidDate(getSepratedValue(ParaText, "مهلت اعتبار"))
                        Else
                            expiredate = mdlDB.getValidDate(getSepratedValue(ParaText, "مهلت اعتبار"))
                        End If
                        lablCnt = "expiredate"
                        isApprovdTextHeader = False
                    ElseIf (ParaText.Contains("اثرگذار :")) OrElse (ParaText.Contains("اثرگذار:")) Then
                        If (lablCnt.Equals("effectivedesc")) Then
                            effectivedesc = effectivedesc + " " + getSepratedValue(ParaText, "اثرگذار")
                        Else
                            effectivedesc = getSepratedValue(ParaText, "اثرگذار")
                        End If
                        lablCnt = "effectivedesc"
                        isApprovdTextHeader = False
                    ElseIf (ParaText.Contains("اثرپذیر :")) OrElse (ParaText.Contains("اثرپذیر:")) Then
                        If (lablCnt.Equals("effectiondesc")) Then
                            effectiondesc = effectiondesc + " " + getSepratedValue(ParaText, "اثرپذیر")
                        Else
                            effectiondesc = getSepratedValue(ParaText, "اثرپذیر")
                        End If
                        lablCnt = "effectiondesc"
                        isApprovdTextHeader = False
                    ElseIf (ParaText.Contains("متن مقرره :")) OrElse (ParaText.Contains("متن مقرره:")) Then
                        If (isApprovdTextHeader) Then
                            Beep()
                        End If
                        If (lablCnt.Equals("approvedtext")) Then
                            approvedtext.Append(" " & vbCrLf & ParaText)
                        Else
                            approvedtext.Append(ParaText)
                        End If
                        lablCnt = "approvedtext"
                        isApprovdTextHeader = True
                        If seccnt < 14 Then Beep()
                    Else
                        ' An unlabelled paragraph belongs to the text block only while text mode
                        ' is on. Otherwise it is dropped after a tone, so free text before the
                        ' text label is lost.
                        If isApprovdTextHeader = True Then
                            approvedtext.Append(" " & vbCrLf & ParaText)
                        Else
                            Beep()
                        End If
                    End If
                Next
                ' A section produces a row only when its last labelled paragraph was the text
                ' label. Any later label switches text mode off and suppresses the insert.
                If isApprovdTextHeader Then
                    Try
                        stSqlIns.Clear()
                        ' Column order follows the VALUES order exactly. The desc1 column receives
                        ' myDoc.Content.Text, which is the whole document's text, not just this
                        ' section's. approvedtext fills the last column.
                        stSqlIns.Append(" insert into railwayapprovedinternal (f_RailWayMogharInternalid,caption,approverdesc,approveddate,eblaghno,eblaghdate,executerdesc,executiondate,plandesc1,plandesc2,statusdesc,expiredate,effectivedesc,effectiondesc,desc1,approvedtext) values (" & a_RailWayMogharInternalID & ",'" & sqlText(caption) & "','" & sqlText(approverdesc) & "','" & sqlText(approveddate) & "','" & sqlText(eblaghno) & "','" & sqlText(eblaghdate) & "','" & sqlText(executerdesc) & "','" & sqlText(executiondate) & "','" & sqlText(plandesc1) & "','" & sqlText(plandesc2) & "','" & sqlText(statusdesc) & "','" & sqlText(expiredate) & "','" & sqlText(effectivedesc) & "','" & sqlText(effectiondesc) & "','")
                        stSqlIns.Append(sqlText(myDoc.Content.Text))
                        stSqlIns.Append("','")
                        stSqlIns.Append(sqlText(approvedtext.ToString))
                        stSqlIns.Append("') ")
                        mdlDB.SQLExec(stSqlIns.ToString)
                    Catch ex As Exception
                        Try
                            Clipboard.SetText(stSqlIns.ToString)
                        Catch ex1 As Exception

                        End Try
                        MsgBox(ex.Message, MsgBoxStyle.Critical, "خطا در ثبت شناسنامه مقرره داخلي")
                    End Try
                Else
                    Beep()
                End If
            Next
        Catch ex As Exception
            ' Any failure outside the per-section insert ends the parse early. Word is still quit
            ' below.
            showErrorMSG(ex, "خطا در سطح اول پردازش فايل ورد")
        End Try
        myApp.Quit()
    End Sub

    ''' <summary>
    ''' Returns the text after the first occurrence of a_seprator with colons removed, or "" when
    ''' the separator is absent. Example: Split("X: Y", "X") gives "" and ": Y", and element 1 is
    ''' used. Trim runs before the colon is removed, so a space that followed the colon stays at the
    ''' front of the result.
    ''' </summary>
    Public Function getSepratedValue(ByVal a_st As String, ByVal a_seprator As String) As String
        getSepratedValue = ""
        Dim st() As String
        st = Split(a_st, a_seprator)
        If st.Length > 1 Then
            getSepratedValue = MReplace(sd(st(1)).ToString.Trim, ":", "")
        End If
    End Function
    ''' <summary>
    ''' Parses a flowing list whose entries each start with a purely numeric paragraph, followed by
    ''' caption lines, date lines, approver lines and related text. When the next number appears,
    ''' the previous entry is written to approvedmajles, plus lwlawnote and lwlawplan when a law is
    ''' found. The last pending entry is written at the end of each section. a_isPrimaryPln picks
    ''' "اصلي" or "فرعي" for reltype, and the "1" or "2" suffix for usernames and planstate.
    ''' </summary>
    Public Sub processDocMajles(ByVal a_fileNamePath As String, ByVal a_planId As String, ByVal a_planCap As String, ByVal a_isPrimaryPln As Boolean, ByVal a_callerName As String)
        ' The extended caller name only tags the logged SQL calls, so failures can be traced to
        ' this method.
        a_callerName = a_callerName + ".processDocMajles"
        Dim myApp As New Microsoft.Office.Interop.Word.Application
        Try
            ' Plan captions under parent id 766 are compared below against the paragraph that
            ' follows a related-text line.
            Dim dtPlnLst As DataTable = getDT("select ltrim(rtrim(caption)) c1 from lwplan where f_parentid=766", a_callerName + ".getPlanDT")
            dtPlnLst.DefaultView.Sort = "c1"
            Dim myDoc As Microsoft.Office.Interop.Word.Document = myApp.Documents.Open(a_fileNamePath)
            Dim seccnt As Int32 = 0, cnt As Int32 = 0, stSqlIns As New System.Text.StringBuilder(""), colHeaders As New System.Text.StringBuilder("")
            Dim ParaText As String = "", lastHeader As String = "", isApprovdTextHeader As Boolean = False
            Dim caption As String = "", approverdesc As String = "", approveddate As String = "", lastDesc2 As String = "", lastStepDesc As String = "", myRelCap As String = "", radif As String = "0", desc1 As String = ""
            Try
                ' These deletes clear earlier results for this user and plan, so a rerun replaces
                ' rows rather than adding duplicates. The keys match the inserts further down.
                ' Notes use the username plus "1" or "2" with f_lwsecid 0. lwlawplan uses the bare
                ' username plus planstate. approvedmajles uses the plan id plus reltype. A failure
                ' is only reported; parsing still goes on.
                SQLExecCMD("delete from lwlawnote where f_lwsecid=0 and username='" & g_UserCurr.usrname & IIf(a_isPrimaryPln, "1", "2") & "' ", a_callerName & ".delNoteOfUsr." & g_UserCurr.usrname & IIf(a_isPrimaryPln, "1", "2"))
                SQLExecCMD("delete from lwlawplan where username='" & g_UserCurr.usrname & "' and f_lwplanid=" & a_planId & " and planstate=" & IIf(a_isPrimaryPln, "1", "2"), a_callerName & ".dellwlawPlanOfUsr." & g_UserCurr.usrname & IIf(a_isPrimaryPln, ".1.", ".2.") & "plnID" & a_planId.Trim)
                SQLExecCMD("delete from approvedmajles where f_lwplanid=" & a_planId & " and reltype like '" & IIf(a_isPrimaryPln, "اصلي", "فرعي") & "' ", a_callerName & ".dellApprovedMajlesOfPln." & a_planId.Trim & "." & a_planCap & "." & IIf(a_isPrimaryPln, "اصلي", "فرعي"))
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "خطا در پاک کردن اطلاعات قبلي کد " & a_planCap)
            End Try
            Try
                ' SELECT INTO creates the lookup table of distinct approver captions from
                ' approvedmajlessabt. When that table already exists, SQL Server rejects the
                ' statement and the empty Catch keeps whatever table is already there.
                SQLExecCMD("SELECT distinct len(ltrim(rtrim(approvercap))) id,ltrim(rtrim(approvercap)) approvercap into approvedmajlesapproversabt FROM approvedmajlessabt", a_callerName & ".selctIntoSabtApproverDesc")

            Catch ex As Exception

            End Try
            ' Sorting the view on approvercap is required because DataView.Find searches the sort
            ' column. Find returns -1 when no row has that exact value, which is how the branches
            ' below test whether a paragraph is an approver.
            Dim dvDT4mgr As DataView = getDT("select * from approvedmajlesapproversabt", a_callerName & ".getDTApproverdDesc." & a_planCap).DefaultView
            dvDT4mgr.Sort = "approvercap"
            Dim lablCnt As String = "", lastText As New System.Text.StringBuilder(myDoc.Content.Text), isPrvCodeAbtNotExist As Boolean = False

            ' cnt counts sections only to beep from the second one on. Every section is parsed the
            ' same way, and entry state carries over from one section to the next.
            For Each mySection As Microsoft.Office.Interop.Word.Section In myDoc.Sections
                cnt += 1
                If cnt > 1 Then
                    Beep()
                End If
                For Each pn As Microsoft.Office.Interop.Word.Paragraph In mySection.Range.Paragraphs
                    ParaText = mdlDB.sd(pn.Range.Text).ToString.Trim
                    ParaText = mdlDB.MReplace(ParaText, "& vbCr & ChrW(7)", "")
                    ParaText = mdlDB.MReplace(ParaText, "& vbCr", "")
                    ParaText = mdlDB.MReplace(ParaText, "& ChrW(7)", "")
                    ParaText = mdlDB.MReplace(ParaText, "ChrW(7)", "")
                    ParaText = mdlDB.MReplace(ParaText, vbCr & Chr(7), "")
                    ParaText = mdlDB.MReplace(ParaText, vbCr, "")
                    ParaText = mdlDB.MReplace(ParaText, Chr(7), "")
                    ' Blank paragraphs are ignored entirely and do not change lablCnt, so an entry
                    ' may span blank lines.
                    If (ParaText.Equals("")) Then
                        Continue For
                    End If
                    ' seccnt is increased for every non-empty paragraph. It is decreased again
                    ' whenever a paragraph merely extends a field already started, so continuation
                    ' lines are not counted.
                    seccnt += 1
                    isPrvCodeAbtNotExist = False
                    ' Right after related text, the current paragraph is compared with every plan
                    ' caption in three ways: raw trimmed, after getPersianHalfSpace plus
                    ' getPersianAlphabetic, and after getContentPersian. A match sets
                    ' isPrvCodeAbtNotExist. For a secondary plan, that flag sends the paragraph to
                    ' lastDesc2 instead of extending desc1.
                    If (lablCnt.Trim.Equals("relcap")) Then
                        For Each drow As DataRow In dtPlnLst.Rows
                            If (drow("c1").ToString.Trim.Equals(ParaText.Trim)) OrElse (getPersianAlphabetic(getPersianHalfSpace(drow("c1"))).Trim.Equals(getPersianAlphabetic(getPersianHalfSpace(ParaText)).Trim)) OrElse (getContentPersian(drow("c1")).Trim.Equals(getContentPersian(ParaText).Trim)) Then
                                isPrvCodeAbtNotExist = True
                                Exit For
                            End If
                        Next
                        Beep()
                    End If
                    ' Only sounds a tone for these row numbers. The data flow is the same as for
                    ' any other row.
                    If (Val(radif) = 77 OrElse Val(radif) = 78 OrElse Val(radif) = 81 OrElse Val(radif) = 82 OrElse Val(radif) = 108) Then
                        Beep()
                    End If
                    ' A purely numeric paragraph marks the start of a new entry. If a previous
                    ' number is pending (radif is not "0"), that entry is written first. The first
                    ' number in the file only beeps, because nothing has been collected yet.
                    If IsNumeric(ParaText) Then
                        If Not (radif.Equals("0")) Then
                            Try
                                myRelCap = a_planCap
                                Dim sRowText As String = ""
                                ' Note text: caption, date, approver, then the plan word and
                                ' caption with desc1, then lastDesc2, each on its own line.
                                sRowText = caption + vbCrLf + approveddate + vbCrLf + approverdesc + vbCrLf & IIf(a_isPrimaryPln, "اصلي ", "فرعي ") & a_planCap & " : " & desc1 & vbCrLf & lastDesc2 & vbCrLf
                                ' The law lookup uses only the first line of the caption and the
                                ' first line of the date. Split on an empty string returns one
                                ' empty element, so the (0) index is still valid when a field was
                                ' never filled.
                                Dim snoStr As Decimal = NORVEVIATanghihCommon.getLawSnoViaCaption(Split(caption, vbCrLf)(0), Split(approveddate, vbCrLf)(0))
                                Dim lawID As String = ""
                                ' snoStr 0 means no law matched. Only the approvedmajles row is
                                ' then written, with sno 0. A lawID of "0" only beeps; the note
                                ' and plan inserts are still built with that id.
                                If (snoStr = 0) Then
                                    Beep()
                                Else
                                    lawID = NORVEVIATanghihCommon.getLawID(snoStr)
                                    If (lawID.Trim.Equals("0")) Then
                                        Beep()
                                    End If
                                End If
                                ' Column mapping is not by name here. desc1 goes into relcap,
                                ' lastDesc2 into desc1, and the plan caption into codedesc. desc2
                                ' and stepdesc stay empty.
                                colHeaders.AppendLine(" insert into approvedmajles (radif,caption,appdate,approvercap,relcap,reltype,desc1,codedesc,desc2,stepdesc,sno,f_lwplanid) values ('" & sqlText(radif.Trim) & "','" & sqlText(caption.Trim) & "','" & sqlText(approveddate.Trim) & "','" & sqlText(approverdesc.Trim) & "','" & sqlText(desc1.Trim) & "','" & IIf(a_isPrimaryPln, "اصلي", "فرعي") & "','" & sqlText(lastDesc2.Trim) & "','" & sqlText(myRelCap.Trim) & "','',''," & snoStr.ToString.Trim & "," & a_planId.Trim & ") ")
                                If (snoStr > 0) Then
                                    ' regtime combines the date from getDate() with the server's
                                    ' current time of day from SYSDATETIME. The end-of-section
                                    ' flush below uses getDateTime() instead.
                                    colHeaders.AppendLine(" insert into lwlawnote (notetext,f_lwlawid,f_lwsecid,username,regtime,isGroupNote,f_aipuserid) values('" & sqlText(sRowText) & "'," & lawID.Trim & ",0,'" & g_UserCurr.usrname & IIf(a_isPrimaryPln, "1", "2") & "','" & getDate() & " '+ltrim(CONVERT(time,SYSDATETIME())),0," & g_UserCurr.UserId.ToString.Trim & ")")
                                    ' INSERT…SELECT TOP 1 links the plan to the law's first
                                    ' section by textorder and then stateno. If the law has no
                                    ' lwsection rows, nothing is inserted.
                                    colHeaders.AppendLine(" insert into lwlawplan (f_lwplanid,f_lwlawsecid,sectext,username,planstate,recstate)  select top 1 " & a_planId & ",id,'' ,'" & g_UserCurr.usrname & "'," & IIf(a_isPrimaryPln, "1", "2") & ",0  from lwsection where f_lwlawid=" & lawID.Trim & " order by textorder,stateno ")
                                End If
                                Try
                                    ' The approvedmajles, note and plan statements run as one
                                    ' batch. On failure the batch is copied to the clipboard, the
                                    ' error is shown, and the fields are still cleared below.
                                    SQLExecCMD(colHeaders.ToString, a_callerName & ".insert.approvedmajles.Plan.Note.radif" & radif.Trim & "." & a_planCap)
                                Catch ex As Exception
                                    Try
                                        Clipboard.SetText(colHeaders.ToString)
                                    Catch ex1 As Exception

                                    End Try

                                    showErrorMSG(ex, "خطا در ثبت اطلاعات رديف " & radif)
                                End Try
                                ' Clearing the buffer and the fields keeps the next entry from
                                ' inheriting this one's values. radif is overwritten with the new
                                ' number just after.
                                colHeaders.Clear()
                                caption = ""
                                approveddate = ""
                                approverdesc = ""
                                desc1 = ""
                                lastStepDesc = ""
                                lastDesc2 = ""
                                myRelCap = ""
                            Catch ex As Exception
                                Try
                                    Clipboard.SetText(colHeaders.ToString)
                                Catch ex1 As Exception

                                End Try
                                MsgBox(ex.Message, MsgBoxStyle.Critical, "خطا در ثبت قوانين")
                            End Try
                        Else
                            Beep()
                        End If

                        lablCnt = "radif"
                        radif = ParaText
                    Else
                        ' A paragraph is taken as caption text when it follows the row number, or
                        ' when it follows caption text and is neither a date (isDatePersian) nor
                        ' an approver caption, checked both raw and trimmed. For example, number,
                        ' title line, second title line gives a two-line caption joined by CRLF.
                        If (lablCnt.Trim.Equals("radif")) OrElse (lablCnt.Trim.Equals("caption") AndAlso Not isDatePersian(ParaText) AndAlso dvDT4mgr.Find(ParaText) = -1 AndAlso dvDT4mgr.Find(ParaText.Trim) = -1) Then
                            If (caption.Trim.Equals("")) Then
                                caption = ParaText
                            Else
                                caption = caption + vbCrLf + ParaText
                                seccnt -= 1
                            End If
                            lablCnt = "caption"
                            Continue For
                        ElseIf (lablCnt.Trim.Equals("caption") AndAlso isDatePersian(ParaText)) OrElse (lablCnt.Trim.Equals("appdate") AndAlso isDatePersian(ParaText)) Then
                            If (approveddate.Trim.Equals("")) Then
                                approveddate = getValidDate(ParaText)
                            Else
                                approveddate = approveddate + vbCrLf + getValidDate(ParaText)
                                seccnt -= 1
                            End If
                            lablCnt = "appdate"
                            Continue For
                        ElseIf (lablCnt.Trim.Equals("appdate") AndAlso (dvDT4mgr.Find(ParaText.Trim) > -1 OrElse dvDT4mgr.Find(ParaText) > -1)) OrElse (lablCnt.Trim.Equals("approvercap") AndAlso (dvDT4mgr.Find(ParaText.Trim) > -1 OrElse dvDT4mgr.Find(ParaText) > -1)) Then
                            If (approverdesc.Trim.Equals("")) Then
                                approverdesc = ParaText
                            Else
                                approverdesc = approverdesc + vbCrLf + ParaText
                                seccnt -= 1
                            End If
                            lablCnt = "approvercap"
                            Continue For
                        ElseIf (lablCnt.Trim.Equals("approvercap") OrElse (Not (a_isPrimaryPln) AndAlso lablCnt.Trim.Equals("relcap") AndAlso Not (isPrvCodeAbtNotExist))) Then
                            If (desc1.Trim.Equals("")) Then
                                desc1 = ParaText
                            Else
                                desc1 = desc1 + vbCrLf + ParaText
                                seccnt -= 1
                            End If
                            lablCnt = "relcap"
                            myRelCap = a_planCap
                            Continue For
                        ElseIf (Not (a_isPrimaryPln) AndAlso ((lablCnt.Trim.Equals("relcap")) OrElse (lablCnt.Trim.Equals("desc1")))) Then
                            If (lastDesc2.Trim.Equals("")) Then
                                lastDesc2 = ParaText
                            Else
                                lastDesc2 = lastDesc2 + vbCrLf + ParaText
                                seccnt -= 1
                            End If
                            lablCnt = "desc1"
                            Continue For
                        End If
                    End If

                Next
                ' End-of-section flush for the entry still pending. It repeats the
                ' numeric-paragraph flush above, except that regtime uses getDateTime(). radif is
                ' not reset, so the next section's first number flushes again.
                If Not (radif.Equals("0")) Then
                    Try
                        myRelCap = a_planCap
                        Dim sRowText As String = ""
                        sRowText = caption + vbCrLf + approveddate + vbCrLf + approverdesc + vbCrLf & IIf(a_isPrimaryPln, "اصلي ", "فرعي ") & a_planCap & " : " & desc1 & vbCrLf & lastDesc2 & vbCrLf
                        Dim snoStr As Decimal = NORVEVIATanghihCommon.getLawSnoViaCaption(Split(caption, vbCrLf)(0), Split(approveddate, vbCrLf)(0))
                        Dim lawID As String = ""
                        If (snoStr = 0) Then
                            Beep()
                        Else
                            lawID = NORVEVIATanghihCommon.getLawID(snoStr)
                            If (lawID.Trim.Equals("0")) Then
                                Beep()
                            End If
                        End If
                        colHeaders.AppendLine(" insert into approvedmajles (radif,caption,appdate,approvercap,relcap,reltype,desc1,codedesc,desc2,stepdesc,sno,f_lwplanid) values ('" & sqlText(radif.Trim) & "','" & sqlText(caption.Trim) & "','" & sqlText(approveddate.Trim) & "','" & sqlText(approverdesc.Trim) & "','" & sqlText(desc1.Trim) & "','" & IIf(a_isPrimaryPln, "اصلي", "فرعي") & "','" & sqlText(lastDesc2.Trim) & "','" & sqlText(myRelCap.Trim) & "','',''," & snoStr.ToString.Trim & "," & a_planId.Trim & ") ")
                        If (snoStr > 0) Then
                            colHeaders.AppendLine(" insert into lwlawnote (notetext,f_lwlawid,f_lwsecid,username,regtime,isGroupNote,f_aipuserid) values('" & sqlText(sRowText) & "'," & lawID.Trim & ",0,'" & g_UserCurr.usrname & IIf(a_isPrimaryPln, "1", "2") & "','" & getDateTime() & "',0," & g_UserCurr.UserId.ToString.Trim & ")")
                            colHeaders.AppendLine(" insert into lwlawplan (f_lwplanid,f_lwlawsecid,sectext,username,planstate,recstate)  select top 1 " & a_planId & ",id,'' ,'" & g_UserCurr.usrname & "'," & IIf(a_isPrimaryPln, "1", "2") & ",0  from lwsection where f_lwlawid=" & lawID.Trim & " order by textorder,stateno ")
                        End If
                        Try
                            SQLExecCMD(colHeaders.ToString, a_callerName & ".insert.approvedmajles.Plan.Note.radif" & radif.Trim & "." & a_planCap)
                        Catch ex As Exception
                            Try
                                Clipboard.SetText(colHeaders.ToString)
                            Catch ex1 As Exception

                            End Try

                            showErrorMSG(ex, "خطا در ثبت اطلاعات رديف " & radif)
                        End Try
                        colHeaders.Clear()
                        caption = ""
                        approveddate = ""
                        approverdesc = ""
                        desc1 = ""
                        lastStepDesc = ""
                        lastDesc2 = ""
                        myRelCap = ""
                    Catch ex As Exception
                        Try
                            Clipboard.SetText(colHeaders.ToString)
                        Catch ex1 As Exception

                        End Try
                        MsgBox(ex.Message, MsgBoxStyle.Critical, "خطا در ثبت قوانين")
                    End Try
                Else
                    Beep()
                End If

            Next
        Catch ex As Exception
            ' Any exception outside the per-entry Try blocks ends parsing for the whole file. Word
            ' is quit below in both cases.
            showErrorMSG(ex, "خطا در سطح اول پردازش فايل ورد")
        End Try
        myApp.Quit()

    End Sub
    ''' <summary>
    ''' Reads every table row of the document as one record, with fixed column positions. Cell 1
    ''' only advances the row counter. Cells 2 to 5 are caption, date, approver and related text,
    ''' and cell 6 is extra text for secondary plans. No row is skipped, so a heading row is
    ''' processed like the others. a_isProtocol adds ".Protocol" to the usernames and to reltype,
    ''' which keeps protocol imports apart from the others.
    ''' </summary>
    Public Sub processDocTable(ByVal a_fileNamePath As String, ByVal a_planId As String, ByVal a_planCap As String, ByVal a_isPrimaryPln As Boolean, ByVal a_callerName As String, ByVal a_isProtocol As Boolean)
        a_callerName = a_callerName + ".processDocTable"
        Dim myApp As New Microsoft.Office.Interop.Word.Application
        Try
            Try
                ' The note delete selects laws through approvedmajles rows of this plan and user.
                ' It must therefore run before the approvedmajles delete below, or the subquery
                ' would find nothing. Each username and reltype here is built the same way as in
                ' the inserts further down.
                SQLExecCMD("delete from lwlawnote where f_lwsecid=0 and username='" & g_UserCurr.usrname & IIf(a_isPrimaryPln, ".1", ".2") & IIf(a_isProtocol, ".Protocol", "") & "' and f_lwlawid in (select id from lwlaw where sno in (select sno from approvedmajles where f_lwplanid=" & a_planId & " and usrname='" & g_UserCurr.usrname & IIf(a_isPrimaryPln, ".1", ".2") & IIf(a_isProtocol, ".Protocol", "") & "')) ", a_callerName & ".delNoteOfUsr." & g_UserCurr.usrname & IIf(a_isPrimaryPln, "1", "2") & IIf(a_isProtocol, ".Protocol", ""))
                SQLExecCMD("delete from lwlawplan where username='" & g_UserCurr.usrname & IIf(a_isPrimaryPln, ".1", ".2") & IIf(a_isProtocol, ".Protocol", "") & "' and f_lwplanid=" & a_planId & " and planstate=" & IIf(a_isPrimaryPln, "1", "2"), a_callerName & ".dellwlawPlanOfUsr." & g_UserCurr.usrname & IIf(a_isPrimaryPln, ".1.", ".2.") & IIf(a_isProtocol, "Protocol.", "") & "plnID" & a_planId.Trim)
                SQLExecCMD("delete from approvedmajles where usrname='" & g_UserCurr.usrname & IIf(a_isPrimaryPln, ".1", ".2") & IIf(a_isProtocol, ".Protocol", "") & "' AND f_lwplanid=" & a_planId & " and reltype like '" & IIf(a_isPrimaryPln, "اصلي", "فرعي") & IIf(a_isProtocol, ".Protocol", "") & "' ", a_callerName & ".dellApprovedMajlesOfPln." & a_planId.Trim & "." & a_planCap & "." & IIf(a_isPrimaryPln, "اصلي", "فرعي") & IIf(a_isProtocol, ".Protocol", ""))
            Catch ex As Exception
                ' If the cleanup fails, the user chooses whether to go on. Any answer other than
                ' Yes quits Word and leaves before the document is opened.
                Dim rslt As Microsoft.VisualBasic.MsgBoxResult = MsgBox("خطا در پاک کردن اطلاعات قبلي کد " & a_planCap & vbCrLf + ex.Message + vbCrLf + "آيا پردازش و کار ادامه پيدا کند؟", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "خطا در پاک کردن اطلاعات قبلي کد " & a_planCap)
                If rslt <> MsgBoxResult.Yes Then
                    myApp.Quit()
                    Exit Sub
                End If
            End Try
            ' radif is a plain counter raised once per row, so stored row numbers are positions
            ' across all tables. They are not the numbers typed in the first column.
            Dim radif As Int32 = 0, caption As String = "", appdate As String = "", approverdesc As String = "", relcap As String = "", desc2 As String = "", myRelCap As String = a_planCap
            Dim myDoc As Microsoft.Office.Interop.Word.Document = myApp.Documents.Open(a_fileNamePath)
            Dim cCnt As Int32 = 0, mTxt As String = "", colHeaders As New System.Text.StringBuilder("")
            ' mySection holds a Table here. Rows of all tables are read in document order, and
            ' radif keeps counting across them.
            For Each mySection As Microsoft.Office.Interop.Word.Table In myDoc.Tables
                For Each pn As Microsoft.Office.Interop.Word.Row In mySection.Rows
                    ' cCnt is the 1-based cell position within the row. colHeaders is used here as
                    ' the SQL batch buffer for one row.
                    cCnt = 0
                    colHeaders.Clear()
                    For Each cn As Microsoft.Office.Interop.Word.Cell In pn.Cells
                        mTxt = cn.Range.Text
                        mTxt = MReplace(mTxt, vbCr, "")
                        mTxt = mdlDB.MReplace(mTxt, "& vbCr & ChrW(7)", "")
                        mTxt = mdlDB.MReplace(mTxt, "& vbCr", "")
                        mTxt = mdlDB.MReplace(mTxt, "& ChrW(7)", "")
                        mTxt = mdlDB.MReplace(mTxt, "ChrW(7)", "")
                        mTxt = mdlDB.MReplace(mTxt, vbCr & Chr(7), "")
                        mTxt = mdlDB.MReplace(mTxt, vbCr, "")
                        mTxt = mdlDB.MReplace(mTxt, Chr(7), "")
                        cCnt += 1
                        If cCnt = 1 Then
                            radif += 1
                        ElseIf cCnt = 2 Then
                            caption = mTxt
                        ElseIf cCnt = 3 Then
                            ' Date cell: ten characters or fewer are kept as they are. Longer text
                            ' split into several CRLF lines gets getValidDate per line. A single
                            ' line under 22 characters is treated as two dates, taking its two
                            ' 10-character ends through mmLeft and mmRight; for example, a
                            ' 21-character cell yields two parts. Longer single lines are kept raw
                            ' and beep.
                            If mTxt.Trim.Length > 10 Then
                                Dim dateLines() As String = Split(mTxt, vbCrLf)
                                If dateLines.Length > 1 Then
                                    For iLine As Int32 = LBound(dateLines) To UBound(dateLines)
                                        If appdate.Trim.Equals("") Then
                                            appdate = getValidDate(dateLines(iLine))
                                        Else
                                            appdate = appdate + vbCrLf + getValidDate(dateLines(iLine))
                                        End If
                                    Next
                                Else
                                    If (mTxt.Trim.Length < 22) Then
                                        appdate = getValidDate(mmLeft(mTxt.Trim, 10))
                                        appdate = appdate + vbCrLf + getValidDate(mmRight(mTxt.Trim, 10))
                                    Else
                                        appdate = mTxt.Trim
                                        Beep()
                                    End If
                                End If
                            Else
                                appdate = mTxt.Trim
                            End If
                        ElseIf (cCnt = 4) Then
                            approverdesc = mTxt
                        ElseIf (cCnt = 5) Then
                            relcap = mTxt
                        ElseIf Not (a_isPrimaryPln) AndAlso cCnt = 6 Then
                            desc2 = mTxt
                        Else
                            Beep()
                        End If
                        ' The row is written once the last expected cell is reached: cell 5 for
                        ' primary plans, cell 6 for secondary ones. A row with fewer cells is
                        ' never written, and its values carry into the next row because they are
                        ' cleared only after a write.
                        If (a_isPrimaryPln AndAlso cCnt = 5) OrElse (Not (a_isPrimaryPln) AndAlso cCnt = 6) Then
                            Try
                                myRelCap = a_planCap
                                Dim sRowText As String = ""
                                sRowText = caption + vbCrLf + appdate + vbCrLf + approverdesc + vbCrLf & IIf(a_isPrimaryPln, "اصلي ", "فرعي ") & a_planCap & " : " & relcap & vbCrLf & desc2 & vbCrLf
                                Dim snoStr As Decimal = NORVEVIATanghihCommon.getLawSnoViaCaption(Split(caption, vbCrLf)(0), Split(appdate, vbCrLf)(0))
                                Dim lawID As String = ""
                                If (snoStr = 0) Then
                                    Beep()
                                Else
                                    lawID = NORVEVIATanghihCommon.getLawID(snoStr)
                                    If (lawID.Trim.Equals("0")) Then
                                        Beep()
                                    End If
                                End If
                                ' Unlike processDocMajles, the usrname column is filled here. That
                                ' lets the cleanup deletes above target exactly this user, plan
                                ' kind and protocol flag.
                                colHeaders.AppendLine(" insert into approvedmajles (radif,caption,appdate,approvercap,relcap,reltype,desc1,codedesc,desc2,stepdesc,sno,f_lwplanid,usrname) values ('" & radif.ToString.Trim & "','" & sqlText(caption.Trim) & "','" & sqlText(appdate.Trim) & "','" & sqlText(approverdesc.Trim) & "','" & sqlText(relcap.Trim) & "','" & IIf(a_isPrimaryPln, "اصلي", "فرعي") & IIf(a_isProtocol, ".Protocol", "") & "','" & sqlText(desc2.Trim) & "','" & sqlText(myRelCap.Trim) & "','',''," & snoStr.ToString.Trim & "," & a_planId.Trim & ",'" & g_UserCurr.usrname & IIf(a_isPrimaryPln, ".1", ".2") & IIf(a_isProtocol, ".Protocol", "") & "') ")
                                If (snoStr > 0) Then
                                    colHeaders.AppendLine(" insert into lwlawnote (notetext,f_lwlawid,f_lwsecid,username,regtime,isGroupNote,f_aipuserid) values('" & sqlText(sRowText) & "'," & lawID.Trim & ",0,'" & g_UserCurr.usrname & IIf(a_isPrimaryPln, ".1", ".2") & IIf(a_isProtocol, ".Protocol", "") & "','" & getDateTime() & "',0," & g_UserCurr.UserId.ToString.Trim & ")")
                                    colHeaders.AppendLine(" insert into lwlawplan (f_lwplanid,f_lwlawsecid,sectext,username,planstate,recstate)  select top 1 " & a_planId & ",id,'' ,'" & g_UserCurr.usrname & IIf(a_isPrimaryPln, ".1", ".2") & IIf(a_isProtocol, ".Protocol", "") & "'," & IIf(a_isPrimaryPln, "1", "2") & ",0  from lwsection where f_lwlawid=" & lawID.Trim & " order by textorder,stateno ")
                                End If
                                Try
                                    SQLExecCMD(colHeaders.ToString, a_callerName & ".insert.approvedmajles.Plan.Note.radif" & radif.ToString.Trim & "." & a_planCap & IIf(a_isProtocol, ".Protocol", ""))
                                Catch ex As Exception
                                    Try
                                        Clipboard.SetText(colHeaders.ToString)
                                    Catch ex1 As Exception

                                    End Try

                                    showErrorMSG(ex, "خطا در ثبت اطلاعات رديف " & radif)
                                End Try
                                ' Clearing the buffer and fields after each write gives each table
                                ' row a fresh set of values.
                                colHeaders.Clear()
                                caption = ""
                                appdate = ""
                                approverdesc = ""
                                relcap = ""
                                desc2 = ""
                                myRelCap = ""
                            Catch ex As Exception
                                Try
                                    Clipboard.SetText(colHeaders.ToString)
                                Catch ex1 As Exception

                                End Try
                                MsgBox(ex.Message, MsgBoxStyle.Critical, "خطا در ثبت قوانين")
                            End Try
                        End If
                        ' For cells formatted as Word simple numbering, the list number Word shows
                        ' is compared with the counter. A mismatch only beeps and does not change
                        ' what was stored.
                        If (cn.Range.ListFormat.ListType = WdListType.wdListSimpleNumbering) Then
                            If (cn.Range.ListFormat.ListValue <> radif) Then
                                Beep()
                            End If
                        End If

                    Next
                Next
            Next
            ' Quit followed by Exit Sub keeps the success path from reaching the second Quit
            ' below.
            myApp.Quit()
            Exit Sub
        Catch ex As Exception
            showErrorMSG(ex, "خطا در سطح اول پردازش فايل ورد")
        End Try
        myApp.Quit()
    End Sub

    ''' <summary>
    ''' Joins the non-empty texts of all header kinds of the document's first section, in collection
    ''' order, each followed by CRLF. Sections are 1-based in Word. Late binding through Object is
    ''' used for the header loop. An error shows a message and returns what was gathered so far.
    ''' </summary>
    Function getWordDocHeader(ByRef a_doc As Microsoft.Office.Interop.Word.Document) As String
        getWordDocHeader = ""
        Dim firstSection As Object = Nothing
        Try
            firstSection = a_doc.Sections(1)
            Dim header As String = ""

            For Each oHd As Object In firstSection.Headers
                header = sd(oHd.Range.Text).trim
                header = mdlDB.MReplace(header, "& vbCr & ChrW(7)", "")
                header = mdlDB.MReplace(header, "& vbCr", "")
                header = mdlDB.MReplace(header, "& ChrW(7)", "")
                header = mdlDB.MReplace(header, "ChrW(7)", "")
                header = mdlDB.MReplace(header, vbCr & Chr(7), "")
                header = mdlDB.MReplace(header, vbCr, "")
                header = mdlDB.MReplace(header, Chr(7), "")
                If (header.Trim.Equals("")) Then
                    Continue For
                End If
                getWordDocHeader = getWordDocHeader + header + vbCrLf
            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "getWordDocHeader error")
        End Try

    End Function
    ''' <summary>
    ''' Variant of processDocTable for tables with a heading row and any number of columns. The very
    ''' first row of the first table is kept as column names, and later rows are records. Columns 1
    ''' to 7 have fixed meanings. Every further column is appended to desc3 as "heading : value"
    ''' lines. All rows are tagged with a ".Nazer" suffix on the username and reltype.
    ''' </summary>
    Public Sub processDocTableCompelet(ByVal a_fileNamePath As String, ByVal a_planId As String, ByVal a_planCap As String, ByVal a_callerName As String)
        Dim myApp As New Microsoft.Office.Interop.Word.Application
        a_callerName = a_callerName & ".processDocTableCompelet"
        Try
            Try
                ' As in processDocTable, the note delete finds its laws through approvedmajles
                ' rows. It therefore has to run before the approvedmajles delete. The reltype
                ' pattern '%.Nazer' matches any reltype that ends with that suffix.
                SQLExecCMD("delete from lwlawnote where f_lwsecid=0 and username='" & g_UserCurr.usrname & ".Nazer' and f_lwlawid in (select id from lwlaw where sno in (select sno from approvedmajles where f_lwplanid=" & a_planId & " and usrname='" & g_UserCurr.usrname & ".Nazer')) ", a_callerName & ".delNoteOfUsr." & g_UserCurr.usrname & ".Nazer")
                SQLExecCMD("delete from lwlawplan where username='" & g_UserCurr.usrname & ".Nazer' and f_lwplanid=" & a_planId, a_callerName & ".dellwlawPlanOfUsr." & g_UserCurr.usrname & ".Nazer.plnID" + a_planId.Trim)
                SQLExecCMD("delete from approvedmajles where usrname='" & g_UserCurr.usrname & ".Nazer' AND f_lwplanid=" & a_planId & " and reltype like '%.Nazer' ", a_callerName & ".dellApprovedMajlesOfPln." & a_planId.Trim & "." & a_planCap & ".Nazer")

            Catch ex As Exception
                Dim rslt As Microsoft.VisualBasic.MsgBoxResult = MsgBox("خطا در پاک کردن اطلاعات قبلي کد " & a_planCap & vbCrLf + ex.Message + vbCrLf + "آيا پردازش و کار ادامه پيدا کند؟", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "خطا در پاک کردن اطلاعات قبلي کد " & a_planCap)
                If rslt <> MsgBoxResult.Yes Then
                    myApp.Quit()
                    Exit Sub
                End If
            End Try
            ' radif -1 means the heading row has not been read yet. It becomes 0 after the first
            ' row of the first table, so later tables have no heading row of their own.
            Dim radif As Int32 = -1, caption As String = "", appdate As String = "", approverdesc As String = "", relcap As String = "", desc2 As String = "", stepdesc As String = "", desc3 As String = "", myRelCap As String = a_planCap
            Dim myDoc As Microsoft.Office.Interop.Word.Document = myApp.Documents.Open(a_fileNamePath)
            Dim cCnt As Int32 = 0, mTxt As String = "", tmpFldName As New List(Of String), colHeaders As New System.Text.StringBuilder("")
            For Each mySection As Microsoft.Office.Interop.Word.Table In myDoc.Tables
                For Each pn As Microsoft.Office.Interop.Word.Row In mySection.Rows
                    cCnt = 0
                    colHeaders.Clear()
                    If (radif = -1) Then
                        For Each cn As Microsoft.Office.Interop.Word.Cell In pn.Cells
                            mTxt = cn.Range.Text
                            mTxt = MReplace(mTxt, vbCr, "")
                            mTxt = mdlDB.MReplace(mTxt, "& vbCr & ChrW(7)", "")
                            mTxt = mdlDB.MReplace(mTxt, "& vbCr", "")
                            mTxt = mdlDB.MReplace(mTxt, "& ChrW(7)", "")
                            mTxt = mdlDB.MReplace(mTxt, "ChrW(7)", "")
                            mTxt = mdlDB.MReplace(mTxt, vbCr & Chr(7), "")
                            mTxt = mdlDB.MReplace(mTxt, vbCr, "")
                            mTxt = mdlDB.MReplace(mTxt, Chr(7), "")
                            ' Heading names are stored in cell order, so tmpFldName(cCnt - 1)
                            ' below returns the heading of the same column.
                            tmpFldName.Add(mTxt.Trim)
                        Next
                        radif = 0
                    Else
                        For Each cn As Microsoft.Office.Interop.Word.Cell In pn.Cells
                            mTxt = cn.Range.Text
                            mTxt = MReplace(mTxt, vbCr, "")
                            mTxt = mdlDB.MReplace(mTxt, "& vbCr & ChrW(7)", "")
                            mTxt = mdlDB.MReplace(mTxt, "& vbCr", "")
                            mTxt = mdlDB.MReplace(mTxt, "& ChrW(7)", "")
                            mTxt = mdlDB.MReplace(mTxt, "ChrW(7)", "")
                            mTxt = mdlDB.MReplace(mTxt, vbCr & Chr(7), "")
                            mTxt = mdlDB.MReplace(mTxt, vbCr, "")
                            mTxt = mdlDB.MReplace(mTxt, Chr(7), "")
                            cCnt += 1
                            If cCnt = 1 Then
                                radif += 1
                            ElseIf cCnt = 2 Then
                                caption = mTxt
                            ElseIf cCnt = 3 Then
                                If mTxt.Trim.Length > 10 Then
                                    Dim dateLines() As String = Split(mTxt, vbCrLf)
                                    If dateLines.Length > 1 Then
                                        For iLine As Int32 = LBound(dateLines) To UBound(dateLines)
                                            If appdate.Trim.Equals("") Then
                                                appdate = getValidDate(dateLines(iLine))
                                            Else
                                                appdate = appdate + vbCrLf + getValidDate(dateLines(iLine))
                                            End If
                                        Next
                                    Else
                                        If (mTxt.Trim.Length < 22) Then
                                            appdate = getValidDate(mmLeft(mTxt.Trim, 10))
                                            appdate = appdate + vbCrLf + getValidDate(mmRight(mTxt.Trim, 10))
                                        Else
                                            appdate = mTxt.Trim
                                            Beep()
                                        End If
                                    End If
                                Else
                                    appdate = mTxt.Trim
                                End If
                            ElseIf (cCnt = 4) Then
                                approverdesc = mTxt
                            ElseIf (cCnt = 5) Then
                                relcap = mTxt
                            ElseIf (cCnt = 6) Then
                                desc2 = mTxt
                            ElseIf (cCnt = 7) Then
                                stepdesc = mTxt
                            Else
                                ' A data row with more cells than the heading row pushes this
                                ' index past the end of tmpFldName and throws. The outermost Catch
                                ' then ends the whole file without closing the document.
                                desc3 = desc3 + tmpFldName(cCnt - 1) + " : " + mTxt + vbCrLf
                                Beep()
                            End If
                            ' The row is written when its last cell is reached, whatever the row's
                            ' length. Any number of columns is therefore handled, unlike the fixed
                            ' cell positions in processDocTable.
                            If (cCnt = pn.Cells.Count) Then
                                Try
                                    myRelCap = a_planCap
                                    Dim sRowText As String = ""
                                    sRowText = caption + vbCrLf + appdate + vbCrLf + approverdesc + vbCrLf + a_planCap + " : " + relcap + vbCrLf + stepdesc + vbCrLf + desc3 + vbCrLf
                                    Dim snoStr As Decimal = NORVEVIATanghihCommon.getLawSnoViaCaption(Split(caption, vbCrLf)(0), Split(appdate, vbCrLf)(0))
                                    Dim lawID As String = ""
                                    If (snoStr = 0) Then
                                        Beep()
                                    Else
                                        lawID = NORVEVIATanghihCommon.getLawID(snoStr)
                                        If (lawID.Trim.Equals("0")) Then
                                            Beep()
                                        End If
                                    End If
                                    ' Column mapping: column 6 plus ".Nazer" becomes reltype,
                                    ' stepdesc goes to desc1, the plan caption to codedesc, and
                                    ' the extra-column lines (desc3) to desc2.
                                    colHeaders.AppendLine(" insert into approvedmajles (radif,caption,appdate,approvercap,relcap,reltype,desc1,codedesc,desc2,stepdesc,sno,f_lwplanid,usrname) values ('" & radif.ToString.Trim & "','" & sqlText(caption.Trim) & "','" & sqlText(appdate.Trim) & "','" & sqlText(approverdesc.Trim) & "','" & sqlText(relcap.Trim) & "','" & sqlText(desc2) & ".Nazer" & "','" & sqlText(stepdesc.Trim) & "','" & sqlText(myRelCap.Trim) & "','" & sqlText(desc3) & "',''," & snoStr.ToString.Trim & "," & a_planId.Trim & ",'" & g_UserCurr.usrname & ".Nazer" & "') ")
                                    If (snoStr > 0) Then
                                        colHeaders.AppendLine(" insert into lwlawnote (notetext,f_lwlawid,f_lwsecid,username,regtime,isGroupNote,f_aipuserid) values('" & sqlText(sRowText) & "'," & lawID.Trim & ",0,'" & g_UserCurr.usrname & ".Nazer','" & getDateTime() & "',0," & g_UserCurr.UserId.ToString.Trim & ")")
                                        ' planstate is 1 only when column 6, normalised by
                                        ' getPersianAlphabetic, equals "اصلي". Any other text,
                                        ' including empty, gives 2.
                                        colHeaders.AppendLine(" insert into lwlawplan (f_lwplanid,f_lwlawsecid,sectext,username,planstate,recstate)  select top 1 " & a_planId & ",id,'' ,'" & g_UserCurr.usrname & ".Nazer'," & IIf(getPersianAlphabetic(desc2).Trim.Equals("اصلي"), "1", "2") & ",0  from lwsection where f_lwlawid=" & lawID.Trim & " order by textorder,stateno ")
                                    End If
                                    Try
                                        SQLExecCMD(colHeaders.ToString, a_callerName & ".insert.approvedmajles.Plan.Note.radif" & radif.ToString.Trim & "." & a_planCap)
                                    Catch ex As Exception
                                        Try
                                            Clipboard.SetText(colHeaders.ToString)
                                        Catch ex1 As Exception

                                        End Try

                                        showErrorMSG(ex, "خطا در ثبت اطلاعات رديف " & radif)
                                    End Try
                                    colHeaders.Clear()
                                    caption = ""
                                    appdate = ""
                                    approverdesc = ""
                                    relcap = ""
                                    stepdesc = ""
                                    desc2 = ""
                                    desc3 = ""
                                    myRelCap = ""
                                Catch ex As Exception
                                    Try
                                        Clipboard.SetText(colHeaders.ToString)
                                    Catch ex1 As Exception

                                    End Try
                                    MsgBox(ex.Message, MsgBoxStyle.Critical, "خطا در ثبت قوانين")
                                End Try
                            End If
                            If (cn.Range.ListFormat.ListType = WdListType.wdListSimpleNumbering) Then
                                If (cn.Range.ListFormat.ListValue <> radif) Then
                                    Beep()
                                End If
                            End If
                        Next
                    End If
                Next
            Next
            ' The document is closed only when every table was read without an uncaught error.
            ' Word is quit afterwards in either case.
            myDoc.Close()
        Catch ex As Exception
            showErrorMSG(ex, "خطا در سطح اول پردازش فايل ورد")
        End Try
        myApp.Quit()
    End Sub

    ''' <summary>
    ''' Maps a heading text to a target column name by testing keywords in a fixed order, where the
    ''' first match wins. The raw heading and its getPersianAlphabetic form are tested together, so
    ''' either spelling of a letter matches. An unknown heading shows a message and returns "".
    ''' Example: a heading of "تاريخ تصويب" has no earlier match and reaches the date-and-approval
    ''' test, giving "appdate".
    ''' </summary>
    Private Function getFieldCap(ByVal a_colHeader As String) As String
        Dim colHeaderAll As String = a_colHeader & " " & getPersianAlphabetic(a_colHeader)
        getFieldCap = ""
        Try
            ' Any heading that contains "متن" maps to "matn" before every other rule is tried.
            If (colHeaderAll.Contains("متن")) Then
                getFieldCap = "matn"
            ElseIf (colHeaderAll.Contains("توضيحات(مواد قوانين فرعي)")) Then
                getFieldCap = "desc1"
            ElseIf (colHeaderAll.Contains("توضيحات(كد اصلي مواد قوانين فرعي)")) Then
                getFieldCap = "desc1"
            ElseIf (colHeaderAll.Contains("توضيحات(كد اصلي مواد قوانين فرعي ذكر شود)")) Then
                getFieldCap = "desc1"
            ElseIf (colHeaderAll.Contains("مرتبط") AndAlso colHeaderAll.Contains("مواد") AndAlso colHeaderAll.Contains("توضيحات") AndAlso colHeaderAll.Contains("کد") AndAlso colHeaderAll.Contains("اصلي")) Then
                getFieldCap = "desc1"
            ElseIf (colHeaderAll.Contains("قوانين") AndAlso colHeaderAll.Contains("مواد") AndAlso colHeaderAll.Contains("فرعي") AndAlso colHeaderAll.Contains("اصلي")) Then
                getFieldCap = "desc1"
            ElseIf (colHeaderAll.Contains("كد") AndAlso colHeaderAll.Contains("مرتبط") AndAlso colHeaderAll.Contains("مواد")) Then
                getFieldCap = "desc1"
            ElseIf (colHeaderAll.Contains("كد") AndAlso colHeaderAll.Contains("اصلي") AndAlso colHeaderAll.Contains("قوانين") AndAlso colHeaderAll.Contains("فرعي")) Then
                getFieldCap = "desc1"
            ElseIf (colHeaderAll.Contains("اصلي") AndAlso colHeaderAll.Contains("کد") AndAlso colHeaderAll.Contains("توضيحات")) Then
                getFieldCap = "desc1"
            ElseIf ((colHeaderAll.Contains("مرتبط") AndAlso colHeaderAll.Contains("مواد")) OrElse (colHeaderAll.Contains("بند") AndAlso colHeaderAll.Contains("تبصره") AndAlso colHeaderAll.Contains("و") AndAlso colHeaderAll.Contains("ها"))) AndAlso Not (colHeaderAll.Contains("توضيحات")) Then
                getFieldCap = "relcap"
            ElseIf (colHeaderAll.Contains("سرفصل") AndAlso colHeaderAll.Contains("مرتبط")) Then
                getFieldCap = "sarfasldesc"
            ElseIf (colHeaderAll.Contains("ارتباط") AndAlso colHeaderAll.Contains("نوع")) Then
                getFieldCap = "reltype"
            ElseIf (colHeaderAll.Contains("وضعيت") AndAlso colHeaderAll.Contains("اعتبار")) Then
                getFieldCap = "statuscap"
            ElseIf (colHeaderAll.Contains("مرجع") AndAlso colHeaderAll.Contains("تصويب")) Then
                getFieldCap = "approvercap"
            ElseIf (colHeaderAll.Contains("کننده") AndAlso colHeaderAll.Contains("تصويب")) Then
                getFieldCap = "approvercap"
            ElseIf (colHeaderAll.Contains("رديف") OrElse colHeaderAll.Contains(" رديف") OrElse getPersianAlphabetic(a_colHeader).Trim.Equals("ديف")) OrElse (a_colHeader.Contains("ردبف")) Then
                getFieldCap = "radif"
            ElseIf (colHeaderAll.Contains("تاريخ") AndAlso colHeaderAll.Contains("عنوان")) Then
                ' A heading that names both caption and date returns two names joined by a comma.
                ' processDocTableCompeletAnyWordFile reports such a column as an error and skips
                ' it.
                getFieldCap = "caption,appdate"
            ElseIf (colHeaderAll.Contains("تاريخ") AndAlso colHeaderAll.Contains("تصويب") AndAlso Not colHeaderAll.Contains("عنوان")) Then
                getFieldCap = "appdate"
            ElseIf (colHeaderAll.Contains("عنوان") AndAlso Not colHeaderAll.Contains("تاريخ")) Then
                getFieldCap = "caption"
            ElseIf (colHeaderAll.Contains("ايرادات")) Then
                getFieldCap = "nazerdescbug"
            ElseIf (colHeaderAll.Contains("يادآوري")) Then
                getFieldCap = "nazerdesc"
            ElseIf (colHeaderAll.Contains("ملاحظات")) OrElse (getPersianAlphabetic(a_colHeader).Trim.Equals(getPersianAlphabetic("کد").Trim)) Then
                getFieldCap = "desc1"
            ElseIf (colHeaderAll.Contains("توضيحات") OrElse colHeaderAll.Contains("ملاحظات")) Then
                getFieldCap = "desc2"
            ElseIf (a_colHeader.Trim.Equals("مواد")) Then
                getFieldCap = "relcap"
            Else
                MsgBox(a_colHeader + vbCrLf + " در ستونها تعريف نشده است ", MsgBoxStyle.Critical, "عنوان ستون نامشخص")
            End If
        Catch ex As Exception
            MsgBox(ex.Message + vbCrLf + a_colHeader + vbCrLf + " بروز خطا در تشخيص عنوان ستون", MsgBoxStyle.Critical, "عنوان ستون نامشخص")
        End Try
    End Function
    ''' <summary>
    ''' Shared form of the date-cell logic used inline by the table readers. Ten characters or fewer
    ''' are returned trimmed. Several CRLF lines are passed through getValidDate one by one. A
    ''' single line shorter than 22 characters is read as two dates from its 10-character ends.
    ''' Anything longer is returned raw with a tone. The result is always trimmed.
    ''' </summary>
    Private Function getDateStrAll(ByVal a_dataStr As String) As String
        getDateStrAll = ""
        If (a_dataStr.Trim.Length > 10) Then
            Dim dateLines() As String = Split(a_dataStr, vbCrLf)
            If dateLines.Length > 1 Then
                For iLine As Int32 = LBound(dateLines) To UBound(dateLines)
                    If getDateStrAll.Trim.Equals("") Then
                        getDateStrAll = getValidDate(dateLines(iLine))
                    Else
                        getDateStrAll = getDateStrAll + vbCrLf + getValidDate(dateLines(iLine))
                    End If
                Next
            Else
                If (a_dataStr.Trim.Length < 22) Then
                    getDateStrAll = getValidDate(mmLeft(a_dataStr.Trim, 10))
                    getDateStrAll = getDateStrAll + vbCrLf + getValidDate(mmRight(a_dataStr.Trim, 10))
                Else
                    getDateStrAll = a_dataStr.Trim
                    Beep()
                End If
            End If
        Else
            getDateStrAll = a_dataStr.Trim
        End If
        getDateStrAll = getDateStrAll.Trim
    End Function
    ''' <summary>
    ''' Doubles every single quote so the value can sit inside a quoted SQL literal, for example
    ''' "a'b" becomes "a''b". Nothing becomes an empty string.
    ''' </summary>
    Private Function sqlText(ByVal a_value As String) As String
        If a_value Is Nothing Then Return ""
        Return a_value.Replace("'", "''")
    End Function
    ''' <summary>
    ''' Derives the relation type from the file name alone: "اصلي" when the normalised name contains
    ''' it, otherwise "فرعي". With no backslash, LastIndexOf returns -1, so the whole path is used
    ''' as the name. A blank path returns "".
    ''' </summary>
    Public Function getRelTypeViaFileName(ByVal a_fileNamePath As String) As String
        If (a_fileNamePath.Trim.Equals("")) Then
            Return ""
        End If
        Dim fileName As String = a_fileNamePath.Substring(a_fileNamePath.LastIndexOf("\") + 1)
        If (getPersianAlphabetic(fileName).Contains("اصلي")) Then
            Return "اصلي"
        Else
            Return "فرعي"
        End If
    End Function
    ''' <summary>
    ''' Reads the single table of any Word file whose heading row decides the columns. Each heading
    ''' is mapped through getFieldCap and stored as "text|field". Every later row becomes one
    ''' approvedmajles insert with just those columns, plus a note and a plan link when a law is
    ''' found. Statements are sent in batches of 20 rows. The remainder is sent at the end together
    ''' with an update of the approvedmajlesfile row a_fileId. The Word Application belongs to the
    ''' caller and is never quit here; only the document is closed.
    ''' </summary>
    Public Sub processDocTableCompeletAnyWordFile(ByVal a_fileNamePath As String, ByVal a_planId As String, ByVal a_planCap As String, ByVal a_callerName As String, ByVal a_fileId As String, ByVal a_userName As String, ByRef a_tblrowcnt As String, ByRef a_app As Microsoft.Office.Interop.Word.Application)
        a_callerName = a_callerName & ".processDocTableCompeletAnyWordFile"
        Dim myApp As Microsoft.Office.Interop.Word.Application = a_app
        Dim myDoc As Microsoft.Office.Interop.Word.Document = myApp.Documents.Open(a_fileNamePath)
        Try
            ' These are application-wide settings on the caller's shared Word instance. They stay
            ' in effect for every later document opened through a_app. Turning them off also keeps
            ' Word from repaginating or proofing while the tables are read.
            With myDoc.Application
                .Visible = False
                myDoc.SpellingChecked = False
                .Options.Pagination = False
                .ScreenUpdating = False
                .CheckLanguage = False
                myDoc.GrammarChecked = False
                .AutoCorrect.CorrectCapsLock = False
                .AutoCorrect.CorrectDays = False
                .AutoCorrect.CorrectHangulAndAlphabet = False
                .AutoCorrect.CorrectInitialCaps = False
                .AutoCorrect.CorrectKeyboardSetting = False
                .AutoCorrect.CorrectSentenceCaps = False
            End With
        Catch ex As Exception
            MsgBox("WordSetting Err:" + ex.Message, MsgBoxStyle.Critical, "word setting error!!")
        End Try
        ' radif starts at -1 so the first row read is taken as the heading row. stSPln collects
        ' statements across rows until a batch is sent. stSQL and stSValues hold the column list
        ' and value list of the current row.
        Dim tblCnt As String = "0", fileHeader As String = "", colHeaders As New List(Of String), radif As Int32 = -1, stSQL As New System.Text.StringBuilder(""), stSNote As New System.Text.StringBuilder(""), stSPln As New System.Text.StringBuilder(""), stSValues As New System.Text.StringBuilder(""), cCnt As Int32 = 0, mTxtValue As String = "", caption As String = "", appdate As String = ""

        Try
            ' DoEvents lets the Windows Forms message loop run while Word finishes opening the
            ' file.
            System.Windows.Forms.Application.DoEvents()
            System.Windows.Forms.Application.DoEvents()

            ' The joined page-header text is saved into approvedmajlesfile.fileheader by the final
            ' update.
            fileHeader = getWordDocHeader(myDoc)

            Dim mTxt As String = ""
            System.Windows.Forms.Application.DoEvents()
            System.Windows.Forms.Application.DoEvents()
            Dim tblI As Int32 = 0
            For Each tbl As Microsoft.Office.Interop.Word.Table In myDoc.Tables
                tblI += 1
                ' A second or later table only triggers the warning, after copying the plan, user
                ' and path to the clipboard. Its rows are still read with the first table's
                ' headings, because radif is already past -1.
                If tblI > 1 Then
                    Try
                        Clipboard.SetText(a_planCap & vbCrLf & a_userName & vbCrLf & a_fileNamePath)

                    Catch ex As Exception

                    End Try

                    MsgBox("table more than 1 ??!!" & vbCrLf & a_planCap & vbCrLf & a_userName & vbCrLf & a_fileNamePath, MsgBoxStyle.Critical, "تعدد جدول در فايل")
                Else
                    Try
                        ' Earlier rows for this file id are removed only once, before the first
                        ' table. Notes use a_userName plus the file id, and approvedmajles rows
                        ' use the current user's name plus the file id, matching the inserts
                        ' below.
                        SQLExecCMD("delete from lwlawnote where f_lwsecid=0 and username='" & a_userName & a_fileId & "' ", a_callerName & ".delNoteOfUsr." & g_UserCurr.usrname & ".fileId" & a_fileId)
                        SQLExecCMD("delete from approvedmajles where usrname='" & g_UserCurr.usrname & a_fileId & "' AND f_lwplanid=" & a_planId & " and f_approvedmajlesfileid=" & a_fileId, a_callerName & ".dellApprovedMajlesOfPln." & a_planId.Trim & "." & a_planCap & ".fileId" & a_fileId)
                    Catch ex As Exception
                        Dim rslt As Microsoft.VisualBasic.MsgBoxResult = MsgBox("خطا در پاک کردن اطلاعات قبلي کد " & a_planCap & vbCrLf + ex.Message + vbCrLf + "آيا پردازش و کار ادامه پيدا کند؟", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "خطا در پاک کردن اطلاعات قبلي کد " & a_planCap)
                        If rslt <> MsgBoxResult.Yes Then
                            myDoc.Close()
                            Exit Sub
                        End If
                    End Try

                End If
                ' After the loop, tblCnt holds the row count of the last table read, heading row
                ' included. That value is returned through a_tblrowcnt and stored as tblrowcnt.
                tblCnt = tbl.Rows.Count.ToString
                Dim radifFld As String = ""
                For Each pn As Microsoft.Office.Interop.Word.Row In tbl.Rows
                    cCnt = 0
                    stSValues.Clear()
                    stSQL.Clear()
                    If (radif = -1) Then
                        For Each cn As Microsoft.Office.Interop.Word.Cell In pn.Cells
                            mTxt = cn.Range.Text
                            mTxt = MReplace(mTxt, vbCr, "")
                            mTxt = mdlDB.MReplace(mTxt, "& vbCr & ChrW(7)", "")
                            mTxt = mdlDB.MReplace(mTxt, "& vbCr", "")
                            mTxt = mdlDB.MReplace(mTxt, "& ChrW(7)", "")
                            mTxt = mdlDB.MReplace(mTxt, "ChrW(7)", "")
                            mTxt = mdlDB.MReplace(mTxt, vbCr & Chr(7), "")
                            mTxt = mdlDB.MReplace(mTxt, vbCr, "")
                            mTxt = mdlDB.MReplace(mTxt, Chr(7), "")
                            ' A blank heading cell still adds an entry ("|") so that list
                            ' positions stay aligned with cell positions. Its empty field name
                            ' makes that column be skipped in every data row.
                            If (mTxt.Trim.Equals("")) Then
                                colHeaders.Add("|")
                                Continue For
                            End If
                            radifFld = getFieldCap(mTxt)
                            colHeaders.Add(mTxt.Trim + "|" + radifFld)
                        Next
                        radif = 0
                    Else
                        ' For files whose path contains "متن", only the heading row is read. The
                        ' first data row leaves the row loop, and the check after the row loop
                        ' leaves the table loop.
                        If a_fileNamePath.Contains("متن") Then Exit For
                        stSNote.Clear()
                        Dim relType As String = ""
                        ' The row number is counted before the cells are read, so the first data
                        ' row is 1. Row numbers continue across tables.
                        radif += 1
                        For Each cn As Microsoft.Office.Interop.Word.Cell In pn.Cells
                            mTxtValue = cn.Range.Text
                            mTxtValue = MReplace(mTxtValue, vbCr, "")
                            mTxtValue = mdlDB.MReplace(mTxtValue, "& vbCr & ChrW(7)", "")
                            mTxtValue = mdlDB.MReplace(mTxtValue, "& vbCr", "")
                            mTxtValue = mdlDB.MReplace(mTxtValue, "& ChrW(7)", "")
                            mTxtValue = mdlDB.MReplace(mTxtValue, "ChrW(7)", "")
                            mTxtValue = mdlDB.MReplace(mTxtValue, vbCr & Chr(7), "")
                            mTxtValue = mdlDB.MReplace(mTxtValue, vbCr, "")
                            mTxtValue = mdlDB.MReplace(mTxtValue, Chr(7), "")
                            cCnt += 1
                            ' The heading entry for this cell's position supplies both the display
                            ' name (part 0) and the target column (part 1). A data row with more
                            ' cells than the heading row throws here. The outer Catch then closes
                            ' the document without sending the pending batch.
                            radifFld = colHeaders(cCnt - 1)
                            Dim fldNames() As String = Split(radifFld, "|")
                            radifFld = sd(fldNames(1)).ToString.Trim
                            If Not (radifFld.Trim.Equals("")) Then
                                ' A combined name such as "caption,appdate" cannot be one SQL
                                ' column. The cell is reported and left out of the insert.
                                If (radifFld.IndexOf(",") > 0) Then
                                    MsgBox("error fileName of Matn ??!! fldName: " & radifFld & vbCrLf & a_planCap & vbCrLf & a_userName & vbCrLf & a_fileNamePath, MsgBoxStyle.Critical, "تعدد جدول در فايل")
                                    Beep()
                                ElseIf Not (radifFld.Trim.Equals("radif")) Then
                                    stSQL.Append("," + radifFld)
                                    ' The date and the caption are also kept in variables because
                                    ' the law lookup after the last cell needs them. The note line
                                    ' uses the normalised date rather than the raw cell.
                                    If (radifFld.Trim.Equals("appdate")) Then
                                        appdate = getDateStrAll(mTxtValue.Trim)
                                        stSValues.Append(",'" + sqlText(appdate) + "'")
                                        stSNote.Append(fldNames(0) & " : " & appdate & " " & vbCrLf)
                                    ElseIf (radifFld.Trim.Equals("caption")) Then
                                        caption = mTxtValue.Trim
                                        stSValues.Append(",'" + sqlText(caption) + "'")
                                        stSNote.Append(fldNames(0) & " : " & caption & " " & vbCrLf)
                                    ElseIf (radifFld.Trim.Equals("reltype")) Then
                                        ' An explicit relation-type column decides planstate below
                                        ' and stops the fallback to the file name.
                                        relType = mTxtValue.Trim
                                        stSValues.Append(",'" & sqlText(mTxtValue.Trim) & "'")
                                        stSNote.Append(fldNames(0) & " کد " & a_planCap & " : " & mTxtValue & " " & vbCrLf)
                                    Else
                                        stSValues.Append(",'" & sqlText(mTxtValue.Trim) & "'")
                                        stSNote.Append(fldNames(0) & " : " & mTxtValue & " " & vbCrLf)
                                    End If
                                End If
                            End If
                            ' The last cell completes the row. The insert is assembled only now,
                            ' because the column list depends on which headings had names.
                            If cCnt = pn.Cells.Count Then
                                Try
                                    Dim snoStr As Decimal = NORVEVIATanghihCommon.getLawSnoViaCaption(Split(caption, vbCrLf)(0), Split(appdate, vbCrLf)(0))
                                    Dim lawID As String = ""
                                    If (snoStr = 0) Then
                                        Beep()
                                    Else
                                        lawID = NORVEVIATanghihCommon.getLawID(snoStr)
                                        If (lawID.Trim.Equals("0")) Then
                                            Beep()
                                        End If
                                    End If
                                    ' Fixed columns are appended after the ones taken from
                                    ' headings. The ids are added unquoted; the plan caption goes
                                    ' into codedesc.
                                    stSQL.Append(",codedesc,sno,f_lwplanid,f_approvedmajlesfileid")
                                    stSValues.Append(",'" & a_planCap & "'," + snoStr.ToString.Trim & "," & a_planId & "," & a_fileId)
                                    ' With no relation-type column in the table, the type is taken
                                    ' from the file name, and a line recording it is added to the
                                    ' note.
                                    If relType.Trim.Equals("") Then
                                        relType = getRelTypeViaFileName(a_fileNamePath)
                                        stSNote.Append(" نوع ارتباط با کد " & a_planCap & " : " & relType & " " & vbCrLf)
                                    End If
                                    ' Every piece in stSQL and stSValues starts with a comma, so
                                    ' they follow "radif,usrname" directly. For example, headings
                                    ' caption and appdate give
                                    ' "(radif,usrname,caption,appdate,codedesc,sno,f_lwplanid,f_approvedmajlesfileid)".
                                    stSPln.Append(" insert into approvedmajles (radif,usrname")
                                    stSPln.Append(stSQL.ToString)
                                    stSPln.Append(") values(")
                                    stSPln.Append(radif.ToString.Trim + ",'" & g_UserCurr.usrname & a_fileId & "' ")
                                    stSPln.Append(stSValues.ToString)
                                    stSPln.AppendLine(") ")

                                    If (snoStr > 0) Then
                                        stSPln.AppendLine(" insert into lwlawnote (notetext,f_lwlawid,f_lwsecid,username,regtime,isGroupNote,f_aipuserid) values('" & sqlText(stSNote.ToString) & "'," & lawID.Trim & ",0,'" & a_userName & a_fileId & "','" & getDateTime() & "',0," & g_UserCurr.UserId.ToString.Trim & ")")
                                        ' planstate is 1 only when the relation type normalises to
                                        ' "اصلي". Unlike the note insert, this row is tagged with
                                        ' a_userName without the file id.
                                        stSPln.AppendLine(" insert into lwlawplan (f_lwplanid,f_lwlawsecid,sectext,username,planstate,recstate)  select top 1 " & a_planId & ",id,'' ,'" & a_userName & "'," & IIf(getPersianAlphabetic(relType).Trim.Equals("اصلي"), "1", "2") & ",0  from lwsection where f_lwlawid=" & lawID.Trim & " order by textorder,stateno ")
                                    End If

                                    ' The batch is sent after every 20th data row, so with 45 rows
                                    ' it goes out after rows 20 and 40. The last 5 are sent with
                                    ' the final update. On failure the batch is copied to the
                                    ' clipboard and shown, then discarded.
                                    If radif Mod 20 = 0 Then
                                        Try
                                            SQLExecCMD(stSPln.ToString, a_callerName & ".insert.approvedmajles.Plan.Note.radif" & radif.ToString.Trim & "." & a_planCap)
                                        Catch ex As Exception
                                            Try
                                                Clipboard.SetText(stSPln.ToString)
                                            Catch ex1 As Exception

                                            End Try

                                            showErrorMSG(ex, "خطا در ثبت اطلاعات رديف " & radif)
                                        End Try
                                        stSPln.Clear()
                                    End If
                                    ' Per-row buffers and lookup fields are cleared after each
                                    ' completed row. stSPln is cleared only after a batch is sent.
                                    stSQL.Clear()
                                    stSValues.Clear()
                                    caption = ""
                                    appdate = ""
                                    relType = ""
                                Catch ex As Exception
                                    Try
                                        Clipboard.SetText(stSPln.ToString)
                                    Catch ex1 As Exception

                                    End Try
                                    MsgBox(ex.Message, MsgBoxStyle.Critical, "خطا در ثبت قوانين")
                                End Try

                            End If
                            ' For cells formatted as Word simple numbering, the number Word
                            ' displays is compared with the counter. A mismatch only beeps.
                            If (cn.Range.ListFormat.ListType = WdListType.wdListSimpleNumbering) Then
                                If (cn.Range.ListFormat.ListValue <> radif) Then
                                    Beep()
                                End If
                            End If

                        Next
                    End If
                Next
                If a_fileNamePath.Contains("متن") Then Exit For
            Next
        Catch ex As Exception
            ' A failure while reading tables closes the document and leaves without sending the
            ' remaining batch or updating approvedmajlesfile.
            showErrorMSG(ex, "خطا در سطح اول پردازش فايل ورد")
            myDoc.Close()
            Exit Sub
        End Try
        Try
            Try
                ' The row count is handed back to the caller before the SQL runs, so the caller
                ' gets it even if the final batch fails.
                a_tblrowcnt = tblCnt
                ' The update is added to the same buffer as the rows still waiting, so the
                ' leftover inserts and the file-header update go out in one call.
                stSPln.AppendLine(" update approvedmajlesfile set fileheader='" & sqlText(fileHeader) & "',tblrowcnt=" & tblCnt & " where id=" & a_fileId)
                SQLExecCMD(stSPln.ToString, a_callerName & ".insert.approvedmajles.Plan.Note.radif" & radif.ToString.Trim & "." & a_planCap)
            Catch ex As Exception
                Try
                    Clipboard.SetText(stSPln.ToString)
                Catch ex1 As Exception

                End Try

                showErrorMSG(ex, "خطا در ثبت اطلاعات رديف ")
            End Try
            stSPln.Clear()
        Catch ex As Exception
            showErrorMSG(ex, "خطا در سطح اول پردازش فايل ورد")
        End Try
        ' Only the document is closed. The Word instance stays open for the caller, who supplied
        ' it through a_app.
        myDoc.Close()
    End Sub
End Class
