' Imports a plain-text export of laws into the grid's approvedrailway table and into the SQLite
' database. convertWord2SQL reads the whole file, splits it into lines and walks them once. Each
' header marker line starts a new DataRow, whose caption is gathered from the lines above it and
' matched against existing lwlaw records. Labelled lines that follow fill in that row, and a body
' marker triggers a scan that links sections to the plan through lwlawplan and saves a note. The
' grid's DataTable is the shared state and is always written at its last row, so a header must
' come before any labelled line. toSqlNumber normalizes numeric text before it is joined into SQL.
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.IO
Imports System.Data.SQLite
Imports System.Globalization
Partial Public Class frmRailWayImport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Expects dgv1 to be bound to a DataTable with the approvedrailway columns, and txtPlanId to
    ''' hold a number naming an existing lwplan row. A non-numeric plan id throws in toSqlNumber,
    ''' and a missing plan throws at Rows(0), before anything is written.
    ''' </summary>
    Private Sub convertWord2SQL(ByVal a_pathName As String)
        ' The file is read in full with the reader's default encoding, then closed before any
        ' parsing starts.
        Dim objReader As New System.IO.StreamReader(a_pathName)
        Dim mainDoc As String = ""
        mainDoc = objReader.ReadToEnd
        objReader.Close()
        Dim frmCaption = Me.Text
        Dim dt As DataTable
        dt = DirectCast(dgv1.DataSource, DataTable)
        dt.DefaultView.AllowDelete = True
        dt.DefaultView.AllowNew = True
        dt.DefaultView.AllowEdit = True

        Dim mainDocArr() As String
        ' Splitting only on CRLF means a file with bare LF endings arrives as one line, so no
        ' header is found.
        mainDocArr = Split(mainDoc, vbCrLf)
        Dim rowCount As Integer = mainDocArr.Length
        Dim LawCount As Integer = 0
        Dim txt As String
        Dim dr As DataRow
        Dim strPlanId As String = toSqlNumber(txtPlanId.Text)
        Dim strSQL = "select caption from lwplan where id=" & strPlanId
        Dim strLawPlanCap As String
        Dim railIdBase As Decimal
        Dim noteBuilder As StringBuilder
        Dim tblNm As String

        strLawPlanCap = getSQLiteNahadDT(strSQL, Nothing, "").Rows(0).Item(0).ToString.Trim
        lblPlanCap.Text = strLawPlanCap
        ' Existing lwlawplan links for this plan are deleted first; the section scan below
        ' re-inserts them, so running the import again rebuilds the links rather than doubling
        ' them.
        strSQL = "delete from lwlawplan where f_lwplanid=" & strPlanId
        SQLiteNahadExec(strSQL, Nothing, "")
        ' Any failure while creating the index is swallowed, so the import goes on without it.
        Try
            createSQLiteDBIndx("lwsection", "f_lwlawid", "IX_lawid_secTxt", "SectionText")
        Catch ex As Exception

        End Try
        ' The base id is read once, before any rows are added, and new ids are offset from it by
        ' the table's row count.
        strSQL = "select coalesce(max(id),0)+1 from approvedrailway "
        railIdBase = getSQLiteNahadDT(strSQL, Nothing, "").Rows(0).Item(0)
        ' One note buffer is shared by all laws and cleared at each header, so a saved note holds
        ' only the current law's fields.
        noteBuilder = New StringBuilder("")
        For ii As Integer = LBound(mainDocArr) To UBound(mainDocArr)
            txt = mainDocArr(ii)
            If Not txt.Trim.Equals("") Then
                ' A header line opens a new record. Every later labelled line writes into this
                ' row, because they all target the table's last row.
                If txt.Contains("شـناسـنامه قـانـون") Then

                    noteBuilder.Clear()
                    LawCount = LawCount + 1
                    Dim lawCap As String = ""
                    Dim oldRailLaw As DataTable
                    ' Walks upward from the line above the header and prepends each line to
                    ' lawCap. It stops at a line starting with one of the title prefixes, at the
                    ' file's first line, or when the line above is blank. For example, a blank
                    ' line followed by "A" and "B" just above the header gives lawCap "A B". The
                    ' lines visited are rewritten in place by getContentPersian.
                    For jj As Integer = ii - 1 To 0 Step -1
                        mainDocArr(jj) = getContentPersian(mainDocArr(jj))
                        lawCap = mainDocArr(jj).Trim & " " & lawCap.Trim
                        If (Strings.Left(mainDocArr(jj).Trim, 5).Trim.Equals("قانون") _
                           OrElse Strings.Left(mainDocArr(jj).Trim, 10).Trim.Equals("تصويب نامه") _
                           OrElse Strings.Left(mainDocArr(jj).Trim, 13).Trim.Equals("تصويب عهدنامه") _
                           OrElse Strings.Left(mainDocArr(jj).Trim, 19).Trim.Equals("تصميم متخذه كميسيون") _
                           OrElse Strings.Left(mainDocArr(jj).Trim, 13).Trim.Equals("پروتكل الحاقي")) _
                         OrElse jj = 0 OrElse mainDocArr(jj - 1).Trim.Equals("") Then
                            Exit For
                        End If


                    Next

                    ' No candidates leave title at "-1000" and nolaw at 0. One candidate is copied
                    ' as is. Several candidates are ranked by perc1 below.
                    oldRailLaw = NORVEVIATanghihCommon.getLawDTSameCap(lawCap, "1300/01/01")
                    dr = dt.NewRow
                    ' New ids continue after the current maximum. For example, with max(id) 40,
                    ' railIdBase is 41, and with 3 rows already in dt the new id is 45.
                    dr("id") = New Decimal(railIdBase + dt.Rows.Count + 1)
                    dr("title") = "-1000"
                    dr("titlerail") = lawCap
                    dr("appcategory") = IIf(txtPlanId.Text.Trim.Equals("761"), 2, 1)
                    dr("appcategorycap") = strLawPlanCap
                    Dim nolaw As Integer = 0
                    ' The IsNot Nothing test lets a lookup that returns no table be handled the
                    ' same way as an empty one.
                    If Not oldRailLaw Is Nothing AndAlso oldRailLaw.Rows.Count > 0 Then

                        If oldRailLaw.Rows.Count = 1 Then
                            dr("originid") = oldRailLaw.Rows(0)("originid")
                            dr("title") = oldRailLaw.Rows(0)("caption")
                            dr("sno") = oldRailLaw.Rows(0)("sno")
                            dr("rulegrouptitle") = oldRailLaw.Rows(0)("approverdesc")
                            dr("approvaldate") = oldRailLaw.Rows(0)("APPROVEDATELast")
                            nolaw = oldRailLaw.Rows(0)("sno")
                        Else
                            Dim pr1 As Decimal = 0
                            For Each rw As DataRow In oldRailLaw.Rows

                                ' First pass: candidates whose caption has more than four words
                                ' beyond lawCap are skipped. With a 6-word lawCap, an 11-word
                                ' caption is skipped (6+4 < 11) but a 10-word one is kept.
                                Dim capWordCount As Integer = wordCount(lawCap, " ")
                                If capWordCount + 4 < wordCount(rw("caption").ToString.Trim, " ") Then
                                    Continue For
                                End If

                                ' The highest perc1 wins. On a tie, a later row replaces the
                                ' current pick only if its caption is at most two characters
                                ' longer than lawCap.
                                If rw("perc1") > pr1 Then
                                    pr1 = rw("perc1")
                                    dr("originid") = rw("originid")
                                    dr("title") = rw("caption")
                                    dr("rulegrouptitle") = rw("approverdesc")
                                    dr("approvaldate") = rw("APPROVEDATELast")
                                    dr("sno") = rw("sno")
                                    nolaw = rw("sno")
                                ElseIf rw("perc1") = pr1 Then
                                    If rw("caption").ToString.Trim.Length <= lawCap.Trim.Length + 2 Then
                                        nolaw = rw("sno")
                                        dr("originid") = rw("originid")
                                        dr("title") = rw("caption")
                                        dr("rulegrouptitle") = rw("approverdesc")
                                        dr("approvaldate") = rw("APPROVEDATELast")
                                        dr("sno") = rw("sno")
                                    End If

                                End If
                            Next
                            ' If the filtered pass picked nothing, the same ranking is run again
                            ' over every candidate, with no word-count limit.
                            If nolaw = 0 Then
                                pr1 = 0
                                For Each rw As DataRow In oldRailLaw.Rows
                                    If rw("perc1") > pr1 Then
                                        pr1 = rw("perc1")
                                        dr("originid") = rw("originid")
                                        dr("title") = rw("caption")
                                        dr("rulegrouptitle") = rw("approverdesc")
                                        dr("approvaldate") = rw("APPROVEDATELast")
                                        dr("sno") = rw("sno")
                                        nolaw = rw("sno")
                                    ElseIf rw("perc1") = pr1 Then
                                        If rw("caption").ToString.Trim.Length <= lawCap.Trim.Length + 2 Then
                                            nolaw = rw("sno")
                                            dr("originid") = rw("originid")
                                            dr("title") = rw("caption")
                                            dr("rulegrouptitle") = rw("approverdesc")
                                            dr("approvaldate") = rw("APPROVEDATELast")
                                            dr("sno") = rw("sno")
                                        End If

                                    End If
                                Next
                            End If
                        End If
                    End If
                    ' A matched law is updated in lwlaw to type 5. With no match, nolaw stays 0
                    ' and lwlaw is not touched.
                    If nolaw > 0 Then
                        strSQL = "update lwlaw set f_lwlawtypeid=5 where sno=" & nolaw.ToString.Trim
                        SQLiteNahadExec(strSQL, Nothing, "")
                    End If

                    dr.EndEdit()
                    dt.Rows.Add(dr)

                    ' DoEvents lets the grid repaint and the form respond while the long loop runs
                    ' on the UI thread.
                    System.Windows.Forms.Application.DoEvents()
                End If
                Dim spArr As ListBox = Nothing
                Dim colTxt As String = ""
                ' Each labelled line sets one column of the latest row and adds the label and
                ' value to the note buffer. A labelled line found before any header indexes row -1
                ' and throws.
                If txt.Contains("مرجع (مراجع) تصویب:") Then
                    colTxt = fetchCols(spArr, mainDocArr(ii), "مرجع (مراجع) تصویب:")
                    dt.Rows(dt.Rows.Count - 1)("approvercaprail") = colTxt
                    noteBuilder.Append(removeInvalidChar("مرجع (مراجع) تصویب:" & colTxt) & vbCrLf)
                End If
                If txt.Contains("تاریخ تصویب:") Then
                    ' Date fields go through getValidDateReversed before being stored and noted;
                    ' the other labels store fetchCols output unchanged.
                    colTxt = getValidDateReversed(fetchCols(spArr, mainDocArr(ii), "تاریخ تصویب:"))
                    dt.Rows(dt.Rows.Count - 1)("appdaterail") = colTxt
                    noteBuilder.Append(removeInvalidChar("تاریخ تصویب:" & colTxt) & vbCrLf)
                End If
                If txt.Contains("دستگاه اجرایی:") Then
                    colTxt = fetchCols(spArr, mainDocArr(ii), "دستگاه اجرایی:")
                    dt.Rows(dt.Rows.Count - 1)("executercaprail") = colTxt
                    noteBuilder.Append(removeInvalidChar("دستگاه اجرایی:" & colTxt) & vbCrLf)
                End If
                If txt.Contains("شماره ابلاغ:") Then
                    colTxt = fetchCols(spArr, mainDocArr(ii), "شماره ابلاغ:")
                    dt.Rows(dt.Rows.Count - 1)("eblaghnorail") = colTxt
                    noteBuilder.Append(removeInvalidChar("شماره ابلاغ:" & colTxt) & vbCrLf)

                End If
                If txt.Contains("تاریخ ابلاغ:") Then
                    colTxt = getValidDateReversed(fetchCols(spArr, mainDocArr(ii), "تاریخ ابلاغ:"))
                    dt.Rows(dt.Rows.Count - 1)("eblaghdaterail") = colTxt
                    noteBuilder.Append(removeInvalidChar("تاریخ ابلاغ:" & colTxt) & vbCrLf)
                End If
                If txt.Contains("شماره انتشار:") Then
                    colTxt = fetchCols(spArr, mainDocArr(ii), "شماره انتشار:")
                    dt.Rows(dt.Rows.Count - 1)("publishnorail") = colTxt
                    noteBuilder.Append(removeInvalidChar("شماره انتشار:" & colTxt) & vbCrLf)

                End If
                If txt.Contains("تاریخ انتشار:") Then
                    colTxt = getValidDateReversed(fetchCols(spArr, mainDocArr(ii), "تاریخ انتشار:"))
                    dt.Rows(dt.Rows.Count - 1)("publishdaterail") = colTxt
                    noteBuilder.Append(removeInvalidChar("تاریخ انتشار:" & colTxt) & vbCrLf)

                End If
                If txt.Contains("تاریخ تایید شورای نگهبان:") Then
                    colTxt = getValidDateReversed(fetchCols(spArr, mainDocArr(ii), "تاریخ تایید شورای نگهبان:"))
                    dt.Rows(dt.Rows.Count - 1)("shooradaterail") = colTxt
                    noteBuilder.Append(removeInvalidChar("تاریخ تایید شورای نگهبان:" & colTxt) & vbCrLf)

                End If
                If txt.Contains("تاریخ اجرا:") Then
                    colTxt = getValidDateReversed(fetchCols(spArr, mainDocArr(ii), "تاریخ اجرا:"))
                    dt.Rows(dt.Rows.Count - 1)("rundaterail") = colTxt
                    noteBuilder.Append(removeInvalidChar("تاریخ اجرا:" & colTxt) & vbCrLf)

                End If
                If txt.Contains("مهلت اعتبار:") Then
                    colTxt = fetchCols(spArr, mainDocArr(ii), "مهلت اعتبار:")
                    dt.Rows(dt.Rows.Count - 1)("deadlinerail") = colTxt
                    noteBuilder.Append(removeInvalidChar("مهلت اعتبار:" & colTxt) & vbCrLf)

                End If
                ' The revision status is kept only in the note text, not in a column.
                If txt.Contains("وضعیت تنقیحی قانون:") Then
                    colTxt = fetchCols(spArr, mainDocArr(ii), "وضعیت تنقیحی قانون:")
                    noteBuilder.Append(removeInvalidChar("وضعیت تنقیحی قانون:" & colTxt) & vbCrLf)

                End If
                If txt.Contains("وضعیت:") Then
                    colTxt = fetchCols(spArr, mainDocArr(ii), "وضعیت:")
                    dt.Rows(dt.Rows.Count - 1)("statuscaprail") = colTxt
                    noteBuilder.Append(removeInvalidChar("وضعیت:" & colTxt) & vbCrLf)

                End If
                If txt.Contains("اثرگذار:") Then
                    colTxt = fetchCols(spArr, mainDocArr(ii), "اثرگذار:")
                    dt.Rows(dt.Rows.Count - 1)("effectivecaprail") = colTxt
                    noteBuilder.Append(removeInvalidChar("اثرگذار:" & colTxt) & vbCrLf)

                End If
                If txt.Contains("اثرپذیر:") Then
                    colTxt = fetchCols(spArr, mainDocArr(ii), "اثرپذیر:")
                    dt.Rows(dt.Rows.Count - 1)("effectionrail") = colTxt
                    noteBuilder.Append(removeInvalidChar("اثرپذیر:" & colTxt) & vbCrLf)

                End If
                ' At the body marker, the following lines are scanned until the next header. The
                ' outer loop is not moved past them, so it still visits those lines afterwards and
                ' opens the next record when it reaches that header.
                If txt.Contains("متن قانون:") Then
                    Dim bodyrail As New StringBuilder("")
                    Dim secid As String = ""
                    Dim lastSecId As String = ""
                    Dim lastSecText As String = ""
                    ' When this value comes out empty, as can happen when no existing law was
                    ' matched, the note insert after the scan is skipped.
                    Dim lawId As String = sd(dt.Rows(dt.Rows.Count - 1)("originid").ToString.Trim).ToString.Trim


                    For jj As Integer = ii + 1 To UBound(mainDocArr)
                        ' Blank lines and lines holding only three or four dots are left out of
                        ' both the body text and the section lookup.
                        If (mainDocArr(jj).Trim.Equals("...") OrElse mainDocArr(jj).Trim.Equals("....")) OrElse mainDocArr(jj).Trim.Equals("") Then
                            Continue For
                        End If

                        bodyrail.Append(" " & mainDocArr(jj).Trim)
                        Dim secrowindex As String = ""
                        secid = NORVEVIATanghihCommon.getSecID(sd(dt.Rows(dt.Rows.Count - 1)("sno")), removeInvalidChar(mainDocArr(jj)).Trim, secrowindex).ToString.Trim
                        ' A section id of "0" gives an audible beep, but the line is still kept in
                        ' bodyrail.
                        If secid.Trim.Equals("0") Then
                            Beep()
                        End If
                        ' Only a change of section counts, compared with the previous non-zero id.
                        ' Consecutive lines in one section add its text, its id and one lwlawplan
                        ' row a single time, but a section that shows up again later is added
                        ' again.
                        If Not secid.Trim.Equals("0") AndAlso Not NORVEVIATanghihCommon.isEqual(secid, lastSecId) Then

                            lastSecId = secid
                            Dim secIdText As String = ""
                            lastSecText = NORVEVIATanghihCommon.getSecText(secid, secIdText)

                            dt.Rows(dt.Rows.Count - 1)("body") = sd(dt.Rows(dt.Rows.Count - 1)("body")).ToString & lastSecText & vbCrLf
                            Try
                                dt.Rows(dt.Rows.Count - 1)("bodyrailsecids") = sd(dt.Rows(dt.Rows.Count - 1)("bodyrailsecids")) & " , " & secid.Trim
                            Catch ex As Exception
                                MsgBox(ex.Message, MsgBoxStyle.Critical, "")
                            End Try

                            Try

                                strSQL = "insert into lwlawplan (f_lwplanid,f_lwlawsecid,sectext,username,planstate,recstate) values (" & strPlanId & "," & toSqlNumber(secid) & ",'','" & Replace(g_UserCurr.usrname, "'", "''") & "-international-761',1,0) "
                                SQLiteNahadExec(strSQL, Nothing, "")
                            Catch ex As Exception
                                MsgBox("خطا در ثبت احکام پلان" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "خطا در ثبت احکام پلان")
                            End Try
                        End If

                        ' The header line has already been appended to bodyrail at this point, so
                        ' the split keeps only the text before the marker.
                        If mainDocArr(jj).Contains("شـناسـنامه قـانـون") OrElse mainDocArr(jj).Contains("شـناسـنامه قـانـون") Then
                            Try
                                bodyrail = New StringBuilder(Split(bodyrail.ToString, "شـناسـنامه قـانـون")(0))
                            Catch ex As Exception

                            End Try
                            Exit For
                        End If
                    Next

                    dt.Rows(dt.Rows.Count - 1)("bodyrail") = bodyrail
                    If Not lawId.Trim.Equals("") Then

                        Try

                            ' The note holds the collected field lines, a blank line, and then the
                            ' body text. Single quotes are doubled so the text stays inside its
                            ' SQL literal.
                            strSQL = "insert into lwlawnote (notetext,f_lwlawid,f_lwsecid,username,regtime,f_aipuserid) values('" & Replace(noteBuilder.ToString & vbCrLf & bodyrail.ToString, "'", "''") & "'," & toSqlNumber(lawId) & ",0,'" & Replace(g_UserCurr.usrname, "'", "''") & "-international-761','" & getDateTime() & "' ," & g_UserCurr.UserId.ToString.Trim & " ) "
                            SQLiteNahadExec(strSQL, Nothing, "")
                        Catch ex As Exception
                            MsgBox(ex.Message, MsgBoxStyle.Critical, "lwlawnote error")
                        End Try
                    End If

                End If
                ' The caption shows the current line number, the total line count, and how many
                ' laws have been found so far.
                Me.Text = frmCaption & " تعداد " & (ii + 1).ToString.Trim & " از تعداد کل " & rowCount.ToString.Trim & " مصوبات: " & LawCount.ToString.Trim
                System.Windows.Forms.Application.DoEvents()
            End If
            txtResualtCount.Text = dt.Rows.Count.ToString.Trim
            System.Windows.Forms.Application.DoEvents()

        Next
        txtResualtCount.Text = dt.Rows.Count.ToString.Trim
        System.Windows.Forms.Application.DoEvents()
        ' Turning off AllowNew after the import stops the grid from offering a new-row entry line.
        dt.DefaultView.AllowNew = False

        tblNm = "insert approvedrailway"
        Try

            ' The select list leaves out the computed appcategorycap field so that the adapter's
            ' columns match the approvedrailway table. Rows added by Rows.Add are in the Added
            ' state, which a data adapter's Update sends as inserts.
            Dim dt2 = dt.Copy
            dt2.Columns.Remove("appcategorycap")
            getSQLDAComplete("select " & Replace(getApprovedRailQFlds(), ",'' appcategorycap", "") & " from approvedrailway").Update(dt)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, tblNm & " error")
        End Try


        System.Windows.Forms.Application.DoEvents()
        System.Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Parses with invariant culture and Float style, so " 761 " becomes "761" and "1e3" becomes
    ''' "1000". Thousands separators, empty text and non-numeric text throw instead of reaching the
    ''' SQL.
    ''' </summary>
    Private Shared Function toSqlNumber(ByVal value As String) As String
        Return Decimal.Parse(value.Trim, NumberStyles.Float, CultureInfo.InvariantCulture).ToString(CultureInfo.InvariantCulture)
    End Function


End Class
