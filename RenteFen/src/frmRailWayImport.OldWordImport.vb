Imports System.IO

Partial Public Class frmRailWayImport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Parses a plain-text export of acts line by line, matches each act to a law record by its
    ''' title, and collects one row per act in the grid's table. It also links matched sections to
    ''' the chosen plan and writes a note per matched law. Finally it saves all rows to
    ''' approvedrailway. The whole file is read into memory at once and split on CRLF, so a file
    ''' with bare LF line endings is treated as a single line.
    ''' </summary>
    Private Sub convertWord2SQLOLD(a_pathName As String)
        Dim myStreamReader As New StreamReader(a_pathName)
        Dim strContents As String = myStreamReader.ReadToEnd()
        myStreamReader.Close()

        Dim titTxt As String = Me.Text

        ' The grid's table was made read-only in the form's Load handler. It must be reopened for
        ' adding and editing before rows and metadata can be written into it.
        Dim dtApproved As DataTable = dgv1.DataSource

        dtApproved.DefaultView.AllowDelete = True
        dtApproved.DefaultView.AllowNew = True
        dtApproved.DefaultView.AllowEdit = True

        Dim actReadFile() As String = Split(strContents, vbCrLf)
        Dim actAllCount As Integer = actReadFile.Length
        Dim actCurrCount As Integer = 0


        ' A plan id that does not parse as a Long becomes "0". The lookup below then finds no
        ' plan, and the method exits before anything is deleted.
        Dim f_lwplanid As String = txtPlanId.Text.Trim
        Dim planIdNum As Long
        If Not Long.TryParse(f_lwplanid, planIdNum) Then f_lwplanid = "0"
        Dim dtPlan As DataTable = mdlDB.getSQLiteNahadDT("select caption from lwplan where id=" & f_lwplanid, Nothing, "")
        If dtPlan Is Nothing OrElse dtPlan.Rows.Count = 0 Then
            MsgBox("شناسه پلان نامعتبر است", MsgBoxStyle.Critical, "")
            Exit Sub
        End If
        Dim plancap As String = dtPlan.Rows(0)(0).ToString.Trim
        lblPlanCap.Text = plancap


        ' All existing section links for this plan are removed first. The inserts further down can
        ' then rebuild them without duplicating rows from an earlier run.
        Dim qDelLwLawPlan As String = "delete from lwlawplan where f_lwplanid=" & f_lwplanid
        mdlDB.SQLiteNahadExec(qDelLwLawPlan, Nothing, "")

        ' Any exception from creating the index is swallowed, so the import goes ahead whether or
        ' not the index could be made.
        Try
            mdlDB.createSQLiteDBIndx("lwsection", "f_lwlawid", "IX_lawid_secTxt", "SectionText")
        Catch ex As Exception

        End Try

        Dim dtSec As DataTable = Nothing

        ' This is the next free id in approvedrailway, read through getSQLDT (isnull is T-SQL).
        ' New rows are numbered from this base plus the table's current row count.
        Dim mlwlawnotesid As Decimal = mdlDB.getSQLDT("select isnull(max(id),0)+1 from approvedrailway ").Rows(0)(0)
        Dim mNote As String = ""

        ' This is the main pass. A header line opens a new act row. Labelled metadata lines fill
        ' columns of the latest row, and a body marker consumes the following lines up to the next
        ' header.
        For rowCurrentIdx As Integer = LBound(actReadFile) To UBound(actReadFile)
            Dim actTxt As String = actReadFile(rowCurrentIdx)
            If actTxt.Trim.Equals("") Then
                Continue For
            End If
            ' The header marker starts a new act. mNote is reset here so it only gathers the
            ' metadata values belonging to this act.
            If actTxt.Contains("شـناسـنامه قـانـون") Then
                mNote = ""
                actCurrCount += 1
                Dim actAllRegex As String = ""
                Dim actAllRegexroop As String = ""
                Dim selRegExp As String = ""
                Dim strsplt As String = ""
                ' This loop walks upward from the line above the header to rebuild the act's
                ' title. Each line is normalized by getContentPersian and written back into the
                ' array, then prepended to strsplt. Each non-blank line adds a whole-line LIKE
                ' clause to actAllRegex, plus a getMean variant when one exists. It also adds a
                ' per-line AND-of-words group to actAllRegexroop.
                For rowTitleIdx As Integer = rowCurrentIdx - 1 To 0 Step -1
                    actReadFile(rowTitleIdx) = mdlDB.getContentPersian(actReadFile(rowTitleIdx))
                    strsplt = actReadFile(rowTitleIdx).Trim & " " & strsplt.Trim
                    If Not actReadFile(rowTitleIdx).Trim.Equals("") Then
                        Dim oppTxt = mdlDB.getMean(actReadFile(rowTitleIdx))
                        actAllRegex = actAllRegex & IIf(actAllRegex.Trim.Equals(""), "", " or ") & " caption like '%" & Replace(actReadFile(rowTitleIdx), "'", "''") & "%' " & IIf(oppTxt.Trim.Equals(""), "", " OR  caption like '%" & Replace(oppTxt, "'", "''") & "%' ")
                        Dim tag() As String = Split(actReadFile(rowTitleIdx), " ")
                        Dim wordsRegexp = ""
                        oppTxt = ""
                        For Each strWord As String In tag
                            If strWord.Trim.Equals("") Then
                                Continue For
                            End If
                            oppTxt = mdlDB.getMean(strWord)
                            If oppTxt.Trim.Equals("") Then
                                wordsRegexp = wordsRegexp & IIf(wordsRegexp.Trim.Equals(""), "", " AND ") & " Caption LIKE '%" & Replace(strWord.Trim, "'", "''") & "%' "
                            Else
                                wordsRegexp = wordsRegexp & IIf(wordsRegexp.Trim.Equals(""), "", " AND ") & " (Caption LIKE '%" & Replace(strWord.Trim, "'", "''") & "%' OR Caption LIKE '%" & Replace(oppTxt.Trim, "'", "''") & "%') "
                            End If
                        Next
                        If Not wordsRegexp.Trim.Equals("") Then
                            actAllRegexroop = actAllRegexroop & IIf(actAllRegexroop.Trim.Equals(""), "", " OR ") & " (" & wordsRegexp.Trim & ") "
                        End If
                    End If
                    ' The upward walk stops at a line starting with one of the three title
                    ' prefixes, at the first line of the file, or when the line above is blank.
                    ' The title therefore spans only a contiguous block of lines.
                    If Strings.Left(actReadFile(rowTitleIdx).Trim, 5).Trim.Equals("قانون") OrElse Strings.Left(actReadFile(rowTitleIdx).Trim, 10).Trim.Equals("تصويب نامه") OrElse Strings.Left(actReadFile(rowTitleIdx).Trim, 13).Trim.Equals("تصويب عهدنامه") OrElse rowTitleIdx = 0 OrElse actReadFile(rowTitleIdx - 1).Trim.Equals("") Then
                        Exit For
                    End If
                Next

                ' Quotes are doubled before splitting, so the LIKE fragments built from wrds3
                ' below are already escaped.
                Dim wrds3() As String = Split(Replace(strsplt, "'", "''"), " ")
                Dim wrdCount As Integer = 0
                For Each wrd As String In wrds3
                    If Not wrd.Trim.Equals("") Then
                        wrdCount += 1
                    End If
                Next
                ' The window size is half the non-blank word count plus one. Assigning the Double
                ' to an Integer uses banker's rounding. For example, 4 words give 3 and 5 words
                ' give 3.5, which rounds to 4.
                wrdCount = (wrdCount / 2) + 1
                ' For each starting word, this builds an AND of that word and the next wrdCount-1
                ' array entries, wrapping past the end. With UBound 3, iWord 3 and i 1, the index
                ' is 4-3-1=0. The windows are then ORed together into selRegExp.
                For iWord As Integer = LBound(wrds3) To UBound(wrds3)
                    Dim frstWord As String = wrds3(iWord)
                    Dim fvWord As String = ""
                    If Not frstWord.Trim.Equals("") Then
                        fvWord = " Caption LIKE '%" & frstWord.Trim & "%' "
                        For i As Integer = 1 To wrdCount - 1
                            Dim nxtWord2 As String = ""
                            If i + iWord > UBound(wrds3) Then
                                nxtWord2 = wrds3(i + iWord - UBound(wrds3) - 1)
                            Else
                                nxtWord2 = wrds3(i + iWord)
                            End If
                            If Not nxtWord2.Trim.Equals("") Then
                                fvWord = fvWord & " AND Caption LIKE '%" & nxtWord2.Trim & "%' "
                            End If
                        Next
                        If Not fvWord.Trim.Equals("") Then
                            selRegExp = selRegExp & IIf(selRegExp.Trim.Equals(""), "", " OR ") & " (" & fvWord.Trim & ") "
                        End If
                    End If
                Next

                Dim fvForCurAct As DataTable = Nothing
                ' The row starts with title "-1000". That placeholder remains when no candidate
                ' scores above zero, and in that case originid is left unset.
                Dim rRoop As DataRow = dtApproved.NewRow
                rRoop("id") = mlwlawnotesid + dtApproved.Rows.Count + 1
                rRoop("title") = "-1000"
                rRoop("titlerail") = strsplt
                ' Plan id text "761" gives category 2, and every other plan gives 1.
                rRoop("appcategory") = IIf(txtPlanId.Text.Trim.Equals("761"), 2, 1)
                rRoop("appcategorycap") = plancap

                ' Candidates are searched in a fixed cascade. The search moves on to the next
                ' query only while the previous one returned nothing. The order is: lwlaw by whole
                ' lines, lwlaw by word groups, approved by whole lines, approved by word groups,
                ' lwlaw by word windows, and finally approved by word windows. TableName records
                ' which database produced the result.
                If Not actAllRegex.Trim.Equals("") Then
                    Dim cmpCol As String = "caption"
                    Dim oppMnsWithOutMin As String = Replace(mdlDB.getMean(strsplt), "'", "''")
                    Dim sql As String = "select id,caption,approverdesc,approvedatelast from lwlaw where " & actAllRegex.Trim & IIf(oppMnsWithOutMin.Trim.Equals(""), "", " or caption like '%" & oppMnsWithOutMin.Trim & "%' ")
                    fvForCurAct = mdlDB.getSQLiteNahadDT(sql, Nothing, "")
                    fvForCurAct.TableName = "SQLite"
                    If fvForCurAct Is Nothing OrElse fvForCurAct.Rows.Count = 0 Then
                        sql = "select id,caption,approverdesc,approvedatelast from lwlaw where " & actAllRegexroop.Trim
                        fvForCurAct = mdlDB.getSQLiteNahadDT(sql, Nothing, "")
                        fvForCurAct.TableName = "SQLite"
                    End If

                    If fvForCurAct Is Nothing OrElse fvForCurAct.Rows.Count = 0 Then
                        ' Replace is case-sensitive. The lowercase "caption like" matches the
                        ' casing actAllRegex was built with, while the word-group and window
                        ' clauses use "Caption LIKE".
                        fvForCurAct = mdlDB.getSQLDT("select originid,title,rowno,rulegrouptitle,approvaldate,executercap,topiccap,statuscap,effectivecap from approved where " & Replace(actAllRegex.Trim, "caption like", "title like") & IIf(oppMnsWithOutMin.Trim.Equals(""), "", " or title like '%" & oppMnsWithOutMin.Trim & "%' "))
                        fvForCurAct.TableName = "SQL Server"
                    End If

                    If fvForCurAct Is Nothing OrElse fvForCurAct.Rows.Count = 0 Then
                        fvForCurAct = mdlDB.getSQLDT("select originid,title,rowno,rulegrouptitle,approvaldate,executercap,topiccap,statuscap,effectivecap from approved where " & Replace(actAllRegexroop.Trim, "Caption LIKE", "title LIKE"))
                        fvForCurAct.TableName = "SQL Server"
                    End If

                    If fvForCurAct Is Nothing OrElse fvForCurAct.Rows.Count = 0 Then
                        sql = "select id,caption,approverdesc,approvedatelast from lwlaw where " & selRegExp.Trim
                        fvForCurAct = mdlDB.getSQLiteNahadDT(sql, Nothing, "")
                        fvForCurAct.TableName = "SQLite"
                    End If


                    If fvForCurAct Is Nothing OrElse fvForCurAct.Rows.Count = 0 Then
                        fvForCurAct = mdlDB.getSQLDT("select originid,title,rowno,rulegrouptitle,approvaldate,executercap,topiccap,statuscap,effectivecap from approved where " & Replace(selRegExp.Trim, "Caption LIKE", "title LIKE"))
                        fvForCurAct.TableName = "SQL Server"
                    End If

                    If Not fvForCurAct Is Nothing AndAlso fvForCurAct.Rows.Count > 0 Then
                        ' SQL Server results carry the title in column "title". SQLite results
                        ' carry it in "caption", so cmpCol selects the column that is compared.
                        If fvForCurAct.TableName.Trim.Equals("SQL Server") Then
                            cmpCol = "title"
                        End If


                        Dim maxVal As Decimal = 0
                        For Each rowCur As DataRow In fvForCurAct.Rows
                            ' Candidates much longer than the title are skipped. The limit is 1 +
                            ' 1.5 × the title length, so a 40-character title rejects captions
                            ' over 61 characters.
                            If 1 + strsplt.Trim.Length + strsplt.Trim.Length / 2 < rowCur(cmpCol).ToString.Trim.Length Then
                                Continue For
                            End If
                            Dim l1 As List(Of String) = mdlDB.getCompareRes(strsplt, rowCur(cmpCol).ToString)
                            If l1.Count > 0 Then
                                ' The first element from getCompareRes is read with Val as the
                                ' score. Only a strictly higher score replaces the current best,
                                ' so ties keep the earlier candidate and a score of 0 is never
                                ' chosen.
                                If Val(l1(0)) > maxVal Then
                                    maxVal = Val(l1(0))
                                    ' The key column depends on the source: originid for approved
                                    ' and id for lwlaw. The remaining fields are mapped from
                                    ' whichever columns that source provides.
                                    rRoop("originid") = rowCur.Item(IIf(cmpCol.Trim.Equals("title"), "originid", "id"))
                                    rRoop("title") = rowCur(cmpCol)
                                    rRoop("desc") = l1(0) & "," & l1(1)
                                    If cmpCol.Trim.Equals("title") Then
                                        rRoop("rowno") = rowCur("rowno")
                                        rRoop("rulegrouptitle") = rowCur("rulegrouptitle")
                                        rRoop("approvaldate") = rowCur("approvaldate")
                                        rRoop("executercap") = rowCur("executercap")
                                        rRoop("topiccap") = rowCur("topiccap")
                                        rRoop("statuscap") = rowCur("statuscap")
                                        rRoop("effectivecap") = rowCur("effectivecap")
                                    Else
                                        rRoop("rulegrouptitle") = rowCur("approverdesc")
                                        rRoop("approvaldate") = rowCur("approvedatelast")
                                    End If
                                End If
                            End If
                        Next
                    End If
                End If

                rRoop.EndEdit()
                dtApproved.Rows.Add(rRoop)
            End If
            ' Each labelled line writes its value into the most recently added row. Metadata lines
            ' therefore attach to the act whose header appeared last.
            Dim cl1 As ListBox = Nothing
            Dim approvercap As String = ""
            If actTxt.Contains("مرجع (مراجع) تصویب:") Then
                approvercap = fetchCols(cl1, actTxt, "مرجع (مراجع) تصویب:")
                dtApproved.Rows(dtApproved.Rows.Count - 1)("approvercaprail") = approvercap
            End If
            If actTxt.Contains("تاریخ تصویب:") Then
                ' Date labels pass their value through getValidDateReversed before storing it.
                ' Non-date labels store the fetched text as it is.
                approvercap = mdlDB.getValidDateReversed(fetchCols(cl1, actTxt, "تاریخ تصویب:"))
                dtApproved.Rows(dtApproved.Rows.Count - 1)("appdaterail") = approvercap
            End If
            If actTxt.Contains("دستگاه اجرایی:") Then
                approvercap = fetchCols(cl1, actTxt, "دستگاه اجرایی:")
                dtApproved.Rows(dtApproved.Rows.Count - 1)("executercaprail") = approvercap
            End If
            If actTxt.Contains("شماره ابلاغ:") Then
                approvercap = fetchCols(cl1, actTxt, "شماره ابلاغ:")
                dtApproved.Rows(dtApproved.Rows.Count - 1)("eblaghnorail") = approvercap
            End If
            If actTxt.Contains("تاریخ ابلاغ:") Then
                approvercap = mdlDB.getValidDateReversed(fetchCols(cl1, actTxt, "تاریخ ابلاغ:"))
                dtApproved.Rows(dtApproved.Rows.Count - 1)("eblaghdaterail") = approvercap
            End If
            If actTxt.Contains("شماره انتشار:") Then
                approvercap = fetchCols(cl1, actTxt, "شماره انتشار:")
                dtApproved.Rows(dtApproved.Rows.Count - 1)("publishnorail") = approvercap
            End If
            If actTxt.Contains("تاریخ انتشار:") Then
                approvercap = mdlDB.getValidDateReversed(fetchCols(cl1, actTxt, "تاریخ انتشار:"))
                dtApproved.Rows(dtApproved.Rows.Count - 1)("publishdaterail") = approvercap
            End If
            If actTxt.Contains("تاریخ تایید شورای نگهبان:") Then
                approvercap = mdlDB.getValidDateReversed(fetchCols(cl1, actTxt, "تاریخ تایید شورای نگهبان:"))
                dtApproved.Rows(dtApproved.Rows.Count - 1)("shooradaterail") = approvercap
            End If
            If actTxt.Contains("تاریخ اجرا:") Then
                approvercap = mdlDB.getValidDateReversed(fetchCols(cl1, actTxt, "تاریخ اجرا:"))
                dtApproved.Rows(dtApproved.Rows.Count - 1)("rundaterail") = approvercap
            End If
            If actTxt.Contains("مهلت اعتبار:") Then
                approvercap = fetchCols(cl1, actTxt, "مهلت اعتبار:")
                dtApproved.Rows(dtApproved.Rows.Count - 1)("deadlinerail") = approvercap
            End If
            ' This label is not stored in any column. Its value still reaches mNote below through
            ' approvercap.
            If actTxt.Contains("وضعیت تنقیحی قانون:") Then
                approvercap = fetchCols(cl1, actTxt, "وضعیت تنقیحی قانون:")
            End If
            If actTxt.Contains("وضعیت:") Then
                approvercap = fetchCols(cl1, actTxt, "وضعیت:")
                dtApproved.Rows(dtApproved.Rows.Count - 1)("statuscaprail") = approvercap
            End If
            If actTxt.Contains("اثرگذار:") Then
                approvercap = fetchCols(cl1, actTxt, "اثرگذار:")
                dtApproved.Rows(dtApproved.Rows.Count - 1)("effectivecaprail") = approvercap
            End If
            If actTxt.Contains("اثرپذیر:") Then
                approvercap = fetchCols(cl1, actTxt, "اثرپذیر:")
                dtApproved.Rows(dtApproved.Rows.Count - 1)("effectionrail") = approvercap
            End If
            ' approvercap is reset for every line, and later labels overwrite it. Only the value
            ' of the last matching label on a line is added to the note.
            If Not approvercap.Trim.Equals("") Then
                mNote = mNote & mdlDB.removeInvalidChar(approvercap) & vbCrLf
            End If
            ' The body marker starts reading the act's text. Matching against sections is
            ' attempted only when the current row has an originid other than empty or "0".
            If actTxt.Contains("متن قانون:") Then
                Dim addBody As String = ""
                Dim lastTit As String = ""
                Dim lastActBody As String = ""
                Dim lwlawid_body As String = mdlDB.sd(dtApproved.Rows(dtApproved.Rows.Count - 1)("originid").ToString.Trim).ToString.Trim
                If lwlawid_body.Trim.Equals("") OrElse lwlawid_body.Trim.Equals("0") Then
                    dtSec = Nothing
                Else
                    dtSec = mdlDB.getSQLiteNahadDT("select id,sectiontext,textorder  from lwsection where f_lwlawid=" & lwlawid_body, Nothing, "")
                    ' Sorting by textorder makes DefaultView(0) the earliest matching section in
                    ' document order.
                    dtSec.DefaultView.Sort = "textorder"
                End If

                ' Every following line is appended to addBody, matched or not. The loop ends at
                ' the next header, or at the end of the file.
                For rowNextIdx As Integer = rowCurrentIdx + 1 To UBound(actReadFile)
                    addBody = addBody & " " & actReadFile(rowNextIdx).Trim
                    If Not dtSec Is Nothing AndAlso dtSec.Rows.Count > 0 Then
                        ' A line already contained in the last matched section, in raw or
                        ' normalized form, is skipped. This keeps consecutive lines of one section
                        ' from being matched again.
                        If Not lastActBody.Contains(actReadFile(rowNextIdx)) AndAlso Not mdlDB.getContentPersian(lastActBody).Contains(mdlDB.getContentPersian(actReadFile(rowNextIdx))) Then
                            Try
                                Dim readFiletextWithoutNewLine As String = Replace(mdlDB.removeInvalidChar(actReadFile(rowNextIdx)).Trim, "'", "''")
                                ' First the whole line is tried as a substring, in both raw and
                                ' normalized form. If that finds nothing, the fallback below uses
                                ' word windows that accept a getMean alternative for each word.
                                ' The first window that matches any section wins.
                                dtSec.DefaultView.RowFilter = "SectionText like '%" & readFiletextWithoutNewLine & "%'  or SectionText like '%" & mdlDB.getContentPersian(readFiletextWithoutNewLine).Trim & "%'"
                                If dtSec.DefaultView.Count() = 0 Then
                                    Dim tag() As String = Split(readFiletextWithoutNewLine, " ")
                                    Dim wrdCount As Integer = 0
                                    For Each wrdLop1 As String In tag
                                        If Not wrdLop1.Trim.Equals("") Then
                                            wrdCount += 1
                                        End If
                                    Next
                                    wrdCount = CInt(wrdCount / 2 + 1)

                                    For iWord As Integer = LBound(tag) To UBound(tag)
                                        Dim frstWord As String = tag(iWord)
                                        Dim fvWord As String = ""
                                        If Not frstWord.Trim.Equals("") Then
                                            fvWord = " (SectionText LIKE '%" & frstWord.Trim & "%' OR SectionText LIKE '%" & Replace(mdlDB.getMean(frstWord).Trim, "'", "''") & "%') "
                                            For i As Integer = 1 To wrdCount - 1
                                                Dim nxtWord2 As String = ""
                                                If i + iWord > UBound(tag) Then
                                                    nxtWord2 = tag(i + iWord - UBound(tag) - 1)
                                                Else
                                                    nxtWord2 = tag(i + iWord)
                                                End If
                                                If Not nxtWord2.Trim.Equals("") Then
                                                    fvWord = fvWord & " AND (SectionText LIKE '%" & nxtWord2.Trim & "%' or SectionText LIKE '%" & Replace(mdlDB.getMean(nxtWord2).Trim, "'", "''") & "%' ) "
                                                End If
                                            Next
                                            If Not fvWord.Trim.Equals("") Then
                                                dtSec.DefaultView.RowFilter = fvWord
                                                If dtSec.DefaultView.Count > 0 Then
                                                    Exit For
                                                End If
                                            End If
                                        End If
                                    Next
                                End If
                                If dtSec.DefaultView.Count > 0 Then
                                    lastActBody = dtSec.DefaultView(0)("SectionText").ToString.Trim

                                    ' A section is recorded only when its id differs from the
                                    ' previous match. Its text is appended to body, its id is
                                    ' added to bodyrailsecids, and a link row is inserted into
                                    ' lwlawplan for the current plan.
                                    If Not lastTit.Trim.Equals(dtSec.DefaultView(0)("id").ToString.Trim) Then
                                        lastTit = dtSec.DefaultView(0)("id").ToString.Trim
                                        dtApproved.Rows(dtApproved.Rows.Count - 1)("body") = mdlDB.sd(dtApproved.Rows(dtApproved.Rows.Count - 1)("body")).ToString & lastActBody & vbCrLf
                                        Try
                                            dtApproved.Rows(dtApproved.Rows.Count - 1)("bodyrailsecids") = mdlDB.sd(dtApproved.Rows(dtApproved.Rows.Count - 1)("bodyrailsecids")) & " , " & dtSec.DefaultView(0)("id").ToString.Trim
                                            dtApproved.Rows(dtApproved.Rows.Count - 1)("bodyrail") = mdlDB.sd(dtApproved.Rows(dtApproved.Rows.Count - 1)("bodyrail")) & " " & actReadFile(rowNextIdx).Trim
                                        Catch ex As Exception
                                            MsgBox(ex.Message, MsgBoxStyle.Critical, "")
                                        End Try

                                        Try
                                            Dim qHokmPlanIns As String = "insert into lwlawplan (f_lwplanid,f_lwlawsecid,sectext,username,planstate,recstate) values (" & f_lwplanid & "," & lastTit.Trim & ",'','system',1,0) "
                                            mdlDB.SQLiteNahadExec(qHokmPlanIns, Nothing, "")
                                        Catch ex As Exception
                                            MsgBox("خطا در ثبت احکام پلان" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "خطا در ثبت احکام پلان")
                                        End Try
                                    End If
                                End If
                            Catch ex As Exception
                            End Try
                        End If
                    End If
                    If actReadFile(rowNextIdx).Contains("شـناسـنامه قـانـون") OrElse actReadFile(rowNextIdx).Contains("شـناسـنامه قـانـون") Then
                        Try
                            ' The collected text is cut at the header marker, so the next act's
                            ' header is not kept in this act's body.
                            addBody = Split(addBody, "شـناسـنامه قـانـون")(0)
                        Catch ex As Exception

                        End Try

                        Exit For
                    End If
                Next

                ' The full collected text replaces whatever the per-line appends built in
                ' bodyrail.
                dtApproved.Rows(dtApproved.Rows.Count - 1)("bodyrail") = addBody
                If Not lwlawid_body.Trim.Equals("") Then
                    Try
                        ' The note id is computed inside the insert as max(id)+1. The note holds
                        ' the act's gathered metadata followed by its body text.
                        Dim qldNoteIns As String = "insert into lwlawnote (id,notetext,f_lwlawid,f_lwsecid,username,f_aipuserid) values((select coalesce(max(id),0)+1 from lwlawnote),'" & Replace(mNote & vbCrLf & addBody, "'", "''") & "'," & lwlawid_body.Trim & ",0,'system' ," & g_UserCurr.UserId.ToString.Trim & " ) "
                        mdlDB.SQLiteNahadExec(qldNoteIns, Nothing, "")
                    Catch ex As Exception
                        MsgBox(ex.Message, MsgBoxStyle.Critical, "lwlawnote error")
                    End Try
                End If
            End If
            ' The caption shows progress as the current line number, the total line count, and the
            ' number of acts found so far. DoEvents keeps the form repainting during the long
            ' loop.
            Me.Text = titTxt & " تعداد " & (rowCurrentIdx + 1).ToString.Trim & " از تعداد کل " & actAllCount.ToString.Trim & " مصوبات: " & actCurrCount.ToString.Trim
            Application.DoEvents()
        Next
        Dim title As String = "insert approvedrailway"
        Try
            Dim dApp As DataTable = dtApproved.Copy()
            dApp.Columns.Remove("appcategorycap")
            ' The adapter is built from the saved-field list with the placeholder appcategorycap
            ' column removed, so its select covers only real approvedrailway columns. Update then
            ' writes the added rows.
            mdlDB.getSQLDAComplete("select " & Replace(getApprovedRailQFlds(), ",'' appcategorycap", "") & " from approvedrailway").Update(dtApproved)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, title & " error")
        End Try
        Application.DoEvents()

        Application.DoEvents()

    End Sub
    ''' <summary>
    ''' This builds an UPDATE that copies one field from approved into approvedrailway by matching
    ''' trimmed title to trimmed titlerail. TOP 1 picks a single row when titles repeat, and isnull
    ''' falls back to '' when there is no match. The leading newline lets several of these
    ''' statements be concatenated.
    ''' </summary>
    Private Function getUpRailQ(a_fldName As String) As String
        Return vbCrLf & " update approvedrailway set " & a_fldName.Trim & "=isnull((select top 1 approved." & a_fldName.Trim & " from approved where ltrim(rtrim(approved.title))=ltrim(rtrim(approvedrailway.titlerail))),'')  "
    End Function
    ''' <summary>
    ''' Both loading and saving use this column list. "'' appcategorycap" is an empty placeholder
    ''' column that must be stripped before building a save adapter.
    ''' </summary>
    Private Function getApprovedRailQFlds() As String
        Return "id,title,rowno,rulegrouptitle,approvaldate,executercap,topiccap,statuscap,originid,effectivecap,body,titlerail,bodyrail,appdaterail,statuscaprail,approvercaprail,effectivecaprail,executercaprail,eblaghnorail,eblaghdaterail,publishnorail,publishdaterail,shooradaterail,rundaterail,deadlinerail,effectionrail,appcategory ,'' appcategorycap,[desc],bodyrailsecids , sno"
    End Function

    ''' <summary>
    ''' A failure while applying permissions only shows a message, and the form still loads. The
    ''' grid is then bound read-only to the saved rows, ordered by title.
    ''' </summary>
    Private Sub frmRailWayImport_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            g_UserCurr.setTrustyFormCTLs(Me, Me.Name)
            g_UserCurr.setTrustyFormMenues(Me, Me.Name)
        Catch ex As Exception
            MsgBox("خطا در دسترسي ها!!!" & vbCrLf & "جهت جلوگيري از مشکلات حتما به مدير سامانه اطلاع دهيد" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "")
        End Try
        v_capForm = Me.Text
        Dim qq As String = "select " & getApprovedRailQFlds() & " from approvedrailway order by title"
        Dim dt As DataTable = mdlDB.getSQLiteNahadDT(qq, Nothing, "")
        dt.DefaultView.AllowDelete = False
        dt.DefaultView.AllowEdit = False
        dt.DefaultView.AllowNew = False
        dgv1.DataSource = dt

        Application.DoEvents()
    End Sub
End Class
