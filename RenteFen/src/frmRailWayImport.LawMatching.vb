' Matches free-text law captions from an import table to rows of the lwlaw table and records the
' matched law serial number (sno). Each matcher tries looser and looser SQL searches on caption:
' first a whole-caption comparison of whitespace-normalised variants, then an AND of per-word
' substring patterns, then windows of neighbouring words. A matcher moves to the next stage only
' when the earlier stages returned no rows. When several candidates come back, captions much
' longer than the input are skipped, and the rest are ranked by the first value that getCompareRes
' returns. The button handler walks the import rows that lack a serial, asks
' NORVEVIATanghihCommon.getLawSnoViaCaption for each one, and writes every serial it finds in one
' batched transaction at the end. All SQL is built by string concatenation, with values passed
' through sqlText.
Partial Public Class frmRailWayImport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the lwlaw sno whose caption best matches a_cap, using a_approvalDate only to break
    ''' score ties; 0 means no match was found.
    ''' </summary>
    Private Function getLawSnoViaCaptionOLD(ByVal a_cap As String, ByVal a_approvalDate As String) As Decimal
        Dim sno As Decimal = 0
        Dim capres As String = ""

        Try
            ' Three normalised variants feed the first query: the trimmed caption with doubled
            ' spaces collapsed, the getMean form passed through sd, and the getContentPersian form
            ' passed through sd.
            Dim cap As String = getMean(a_cap.Trim)
            ' Replace collapses each pair of spaces once, so a run of three or four spaces becomes
            ' two; the SQL applies the same single replace to caption, which keeps both sides
            ' comparable.
            Dim cap1 As String = Replace(a_cap.Trim, "  ", " ").Trim
            Dim capwithoutDot As String = sd(Replace(sd(cap).ToString.Trim, "  ", " ")).ToString.Trim
            Dim capper As String = sd(Replace(getContentPersian(a_cap).Trim, "  ", " ")).ToString.Trim
            ' The patterns carry no % wildcards, so this stage compares whole captions; the
            ' getMean variant is added only when getMean returned non-empty text.
            Dim SQL As String = "select sno,caption,isnull(APPROVEDATELast,'') APPROVEDATELast  from lwlaw where ltrim(rtrim(replace(caption,'  ',' '))) like '" & sqlText(cap1) & "'  " & _
                            IIf(cap.Trim.Equals(""), "", " or ltrim(rtrim(replace(caption,'  ',' '))) like '" & sqlText(capwithoutDot) & "' ") & _
                            "  or ltrim(rtrim(replace(caption,'  ',' '))) like '" & sqlText(capper) & "' "
            Dim dt As DataTable
            dt = getSQLiteNahadDT(SQL, Nothing, "")
            If dt.Rows.Count = 0 Then
                ' Stage two: every non-empty word must appear somewhere in the caption, either as
                ' typed, in its getContentPersian form, or in its getMean form when that is
                ' non-empty; for example, "A B" becomes (Caption LIKE '%A%' OR ...) AND (Caption
                ' LIKE '%B%' OR ...).
                Dim allWds() As String = Split(a_cap, " ")
                Dim qry As String = ""
                Dim tmp As String = ""
                For Each wd As String In allWds
                    If Not wd.Trim.Equals("") Then
                        tmp = getMean(wd)
                        If tmp.Trim.Equals("") Then
                            qry = qry & IIf(qry.Trim.Equals(""), "", " AND ") & " (Caption LIKE '%" & sqlText(wd.Trim) & "%'  OR Caption LIKE '%" & sqlText(getContentPersian(wd.Trim)) & "%')"
                        Else
                            qry = qry & IIf(qry.Trim.Equals(""), "", " AND ") & " (Caption LIKE '%" & sqlText(wd.Trim) & "%' OR Caption LIKE '%" & sqlText(tmp.Trim) & "%'  OR Caption LIKE '%" & sqlText(getContentPersian(wd.Trim)) & "%' ) "
                        End If
                    End If
                Next
                ' An input made only of spaces yields no clauses, so the query is skipped and dt
                ' keeps the empty result of stage one.
                If Not qry.Trim.Equals("") Then
                    Dim SQ As String = "select sno,caption,isnull(APPROVEDATELast,'') APPROVEDATELast  from lwlaw where " & qry
                    dt = getSQLiteNahadDT(SQ, Nothing, "")
                End If
                ' Stage three repeats stage two, but a word that starts with ب may also match with
                ' that first letter removed.
                If dt.Rows.Count = 0 Then
                    qry = ""
                    For Each wd As String In allWds
                        If Not wd.Trim.Equals("") Then
                            tmp = getMean(wd)
                            Dim forB As String = ""
                            If mmLeft(wd.Trim, 1).Equals("ب") Then
                                forB = " OR Caption LIKE '%" & sqlText(mmRight(wd.Trim, wd.Trim.Length - 1)) & "%' "
                            End If
                            If tmp.Trim.Equals("") Then
                                qry = qry & IIf(qry.Trim.Equals(""), "", " AND ") & " (Caption LIKE '%" & sqlText(wd.Trim) & "%'  OR Caption LIKE '%" & sqlText(getContentPersian(wd.Trim)) & "%' " & forB & " ) "
                            Else
                                qry = qry & IIf(qry.Trim.Equals(""), "", " AND ") & " (Caption LIKE '%" & sqlText(wd.Trim) & "%'  OR Caption LIKE '%" & sqlText(tmp.Trim) & "%'  OR Caption LIKE '%" & sqlText(getContentPersian(wd.Trim)) & "%'  " & forB & " ) "
                            End If
                        End If
                    Next
                    If Not qry.Trim.Equals("") Then
                        Dim SQ As String = "select sno,caption,isnull(APPROVEDATELast,'') APPROVEDATELast  from lwlaw where " & qry
                        dt = getSQLiteNahadDT(SQ, Nothing, "")
                    End If
                End If

            End If
            ' Stage four loosens the AND: it ORs together windows of consecutive words, and each
            ' window needs only about two thirds of the words; square brackets are removed before
            ' splitting.
            If dt.Rows.Count = 0 Then
                Dim allWdsB() As String = Split(Replace(Replace(a_cap, "]", ""), "[", ""), " ")
                Dim num_wd As Integer = 0

                For Each wd As String In allWdsB
                    If Not wd.Trim.Equals("") Then
                        num_wd = num_wd + 1
                    End If
                    wd = Replace(wd, "]", "")
                    wd = Replace(wd, "[", "")
                Next
                ' The Integer assignment rounds the quotient: 6 words give 12/3+1 = 5; 4 words
                ' give about 3.67, stored as 4; 1 word gives about 1.67, stored as 2.
                num_wd = Int(num_wd * 2) / 3 + 1
                Dim mainQry As New System.Text.StringBuilder("")
                ' Empty entries from repeated spaces are never window starts, but they still take
                ' up window slots, so such a window tests fewer words.
                For i As Integer = LBound(allWdsB) To UBound(allWdsB)
                    Dim wd As String = allWdsB(i)
                    If wd.Trim.Equals("") Then
                        Continue For
                    End If
                    Dim andQ As String = ""
                    Dim tmp As String = getMean(wd)

                    andQ = " (Caption LIKE '%" & sqlText(wd.Trim) & "%' or Caption LIKE '%" & sqlText(getContentPersian(wd).Trim) & "%' " _
                                & IIf(tmp.Trim.Equals(""), "", " or Caption LIKE '%" & sqlText(tmp.Trim) & "%' ") & ") "

                    For k As Integer = 1 To num_wd - 1
                        Dim nextWd As String = ""
                        ' Past the end of the array the index wraps to the start; with words A B C
                        ' D and a window of 3 starting at D, the window is D, A, B.
                        If k + i > UBound(allWdsB) Then
                            nextWd = allWdsB(k + i - UBound(allWdsB) - 1)
                        Else
                            nextWd = allWdsB(k + i)
                        End If
                        If Not nextWd.Trim.Equals("") Then
                            Dim tmp1 As String = getMean(nextWd)
                            andQ &= " AND (Caption LIKE '%" & sqlText(nextWd.Trim) & "%' or Caption LIKE '%" & sqlText(getContentPersian(nextWd).Trim) & "%' " _
                                & IIf(tmp1.Trim.Equals(""), "", " or Caption LIKE '%" & sqlText(tmp1.Trim) & "%' ") & " ) "
                        End If
                    Next

                    ' The first window opens the WHERE clause and later windows join with OR, so a
                    ' caption that matches any one window is returned.
                    If Not mainQry.Length > 0 Then
                        mainQry.Append(" ( ")
                    Else
                        mainQry.Append(" OR ( ")
                    End If
                    mainQry.Append(andQ)
                    mainQry.Append(" ) ")
                Next
                If mainQry.Length > 0 Then
                    Dim SQ As String = "select sno,caption,isnull(APPROVEDATELast,'') APPROVEDATELast from lwlaw where " & mainQry.ToString
                    dt = getSQLiteNahadDT(SQ, Nothing, "")
                End If
                ' When even this stage finds nothing, the final query goes to the clipboard and a
                ' beep sounds; sno stays 0.
                If dt.Rows.Count = 0 Then
                    Clipboard.SetText("select sno,caption,isnull(APPROVEDATELast,'') APPROVEDATELast from lwlaw where " & mainQry.ToString)
                    Beep()
                End If
            End If
            If dt.Rows.Count > 0 Then
                ' A single row is taken without scoring.
                If dt.Rows.Count = 1 Then
                    sno = dt.Rows(0).Item("sno")
                    capres = dt.Rows(0).Item("caption")
                Else
                    Dim mxComp As Decimal = 0

                    ' Rows whose caption has more than three words beyond the input are skipped;
                    ' the rest are scored by the first item of getCompareRes, read with Val.
                    For Each dr As DataRow In dt.Rows
                        Dim a_capWCnt As Integer = wordCount(a_cap, " ")
                        Dim cnt1 As Integer = wordCount(dr.Item("caption").ToString.Trim, " ")

                        If (a_capWCnt + 3) < cnt1 Then
                            Continue For
                        End If

                        Dim res As List(Of String) = getCompareRes(a_cap, dr.Item("caption").ToString)
                        If res.Count > 0 Then
                            ' On a tie, a later row replaces the current choice only when its
                            ' APPROVEDATELast equals the given approval date after trimming;
                            ' because mxComp starts at 0, a row that scores 0 can still be picked
                            ' by this date rule.
                            If Val(res.Item(0)) > mxComp Then
                                mxComp = Val(res.Item(0))
                                sno = dr.Item("sno")
                                capres = dr.Item("caption")
                            ElseIf Val(res.Item(0)) = mxComp Then
                                If a_approvalDate.Trim.Equals(dr.Item("APPROVEDATELast").ToString.Trim) Then
                                    sno = dr.Item("sno")
                                    capres = dr.Item("caption")
                                End If
                            End If
                        End If
                    Next

                End If
            End If
        Catch ex As Exception
            ' Errors are shown in a message box, and the function then returns whatever sno had
            ' been set before the failure.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "")
            Beep()
        End Try
        Return sno
    End Function

    ''' <summary>
    ''' Same matcher without the approval date: stage one is identical, stage two tests each word
    ''' and its getMean form only, and stage three queries each word window on its own instead of
    ''' ORing the windows.
    ''' </summary>
    Private Function getLawSnoViaCaption1(ByVal a_cap As String) As Decimal
        Dim sno As Decimal = 0
        Try
            Dim cap As String = getMean(a_cap.Trim)
            Dim cap1 As String = Replace(a_cap.Trim, "  ", " ").Trim
            Dim capwithoutDot As String = sd(Replace(sd(cap).ToString.Trim, "  ", " ")).ToString.Trim
            Dim capper As String = sd(Replace(getContentPersian(a_cap).Trim, "  ", " ")).ToString.Trim
            Dim SQL As String = "select sno,caption from lwlaw where ltrim(rtrim(replace(caption,'  ',' '))) like '" & sqlText(cap1) & "'  " & _
                                IIf(cap.Trim.Equals(""), "", " or ltrim(rtrim(replace(caption,'  ',' '))) like '" & sqlText(capwithoutDot) & "' ") & _
                                "  or ltrim(rtrim(replace(caption,'  ',' '))) like '" & sqlText(capper) & "' "
            Dim dt As DataTable
            dt = getSQLiteNahadDT(SQL, Nothing, "")

            If dt.Rows.Count = 0 Then
                Dim allWds() As String = Split(a_cap, " ")
                Dim qry As String = ""
                Dim tmp As String = ""
                For Each wd As String In allWds
                    If Not wd.Trim.Equals("") Then
                        tmp = getMean(wd)
                        If tmp.Trim.Equals("") Then
                            qry = qry & IIf(qry.Trim.Equals(""), "", " AND ") & " Caption LIKE '%" & sqlText(wd.Trim) & "%' "
                        Else
                            qry = qry & IIf(qry.Trim.Equals(""), "", " AND ") & " (Caption LIKE '%" & sqlText(wd.Trim) & "%' OR Caption LIKE '%" & sqlText(tmp.Trim) & "%') "
                        End If
                    End If
                Next
                If Not qry.Trim.Equals("") Then
                    Dim SQ As String = "select sno,caption from lwlaw where " & qry
                    dt = getSQLiteNahadDT(SQ, Nothing, "")
                End If
            End If
            ' Windows here hold about half the words plus one, stored with banker's rounding: 4
            ' words give 3; 3 words give 2.5, stored as 2; 5 words give 3.5, stored as 4.
            If dt.Rows.Count = 0 Then
                Dim allWds() As String = Split(a_cap, " ")
                Dim cnt_allWds As Integer = 0
                For Each wd As String In allWds
                    If Not wd.Trim.Equals("") Then
                        cnt_allWds = cnt_allWds + 1
                    End If
                Next
                cnt_allWds = cnt_allWds / 2 + 1


                Dim b_match As Decimal = 0
                ' Each window runs its own query; b_match and sno keep the best-scoring row across
                ' all windows, and a later row replaces the choice only with a strictly higher
                ' score, so rows that score 0 are never chosen.
                For i As Integer = LBound(allWds) To UBound(allWds)
                    Dim wd As String = allWds(i)
                    Dim qry As String = ""
                    If Not wd.Trim.Equals("") Then
                        Dim tmp As String = getMean(wd)
                        qry = " (Caption LIKE '%" & sqlText(wd.Trim) & "%' or Caption LIKE '%" & sqlText(getContentPersian(wd).Trim) & "%' " _
                                        & IIf(tmp.Trim.Equals(""), "", " or Caption LIKE '%" & sqlText(tmp.Trim) & "%' ") & ") "

                        For k As Integer = 1 To cnt_allWds - 1
                            Dim nextWd As String = ""
                            If k + i > UBound(allWds) Then
                                nextWd = allWds(k + i - UBound(allWds) - 1)
                            Else
                                nextWd = allWds(k + i)
                            End If

                            If Not nextWd.Trim.Equals("") Then
                                Dim tmp1 As String = getMean(nextWd)
                                qry &= " AND (Caption LIKE '%" & sqlText(nextWd.Trim) & "%' or Caption LIKE '%" & sqlText(getContentPersian(nextWd).Trim) & "%' " _
                            & IIf(tmp1.Trim.Equals(""), "", " or Caption LIKE '%" & sqlText(tmp1.Trim) & "%' ") & " ) "
                            End If

                        Next


                        If Not qry.Trim.Equals("") Then
                            Dim SQ As String = "select sno,caption from lwlaw where " & qry
                            dt = getSQLiteNahadDT(SQ, Nothing, "")
                            If dt.Rows.Count > 0 Then
                                For Each dr As DataRow In dt.Rows
                                    Dim a_capWCnt As Integer = wordCount(a_cap, " ")
                                    Dim cnt1 As Integer = wordCount(dr.Item("caption").ToString.Trim, " ")

                                    ' Candidates more than five words longer than the input are
                                    ' ignored in this stage.
                                    If (a_capWCnt + 5) < cnt1 Then
                                        Continue For
                                    End If
                                    Dim res As List(Of String) = getCompareRes(a_cap, dr.Item("caption").ToString)
                                    If res.Count > 0 Then
                                        If Val(res.Item(0)) > b_match Then
                                            b_match = Val(res.Item(0))
                                            sno = dr.Item("sno")
                                            ' A score of 100 ends this row loop and then the
                                            ' window loop below, so no further queries run.
                                            If b_match = 100 Then
                                                Exit For
                                            End If
                                        Else
                                            Beep()
                                        End If
                                    Else
                                        Beep()
                                    End If
                                Next
                                If b_match = 100 Then
                                    Exit For
                                Else
                                    Beep()
                                End If
                            End If
                        End If

                    End If

                Next
                ' Clearing the rows makes the final scoring block skip, so the choice made in the
                ' window stage is what gets returned.
                dt.Rows.Clear()
            End If
            ' Only rows from stage one or two reach this block; with several rows, captions more
            ' than four words longer than the input are skipped, and the first row with the
            ' highest score wins.
            If dt.Rows.Count > 0 Then
                If dt.Rows.Count = 1 Then
                    sno = dt.Rows(0).Item("sno")
                Else
                    Dim mxComp As Decimal = 0
                    For Each dr As DataRow In dt.Rows
                        Dim a_capWCnt As Integer = wordCount(a_cap, " ")
                        Dim cnt1 As Integer = wordCount(dr.Item("caption").ToString.Trim, " ")

                        If (a_capWCnt + 4) < cnt1 Then
                            Continue For
                        End If
                        Dim res As List(Of String) = getCompareRes(a_cap, dr.Item("caption").ToString)
                        If res.Count > 0 Then
                            If Val(res.Item(0)) > mxComp Then
                                mxComp = Val(res.Item(0))
                                sno = dr.Item("sno")
                            End If
                        End If
                    Next

                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "")
            Beep()
        End Try
        Return sno
    End Function

    ''' <summary>
    ''' Fills in sno for each RailWay_GhanoonRel row where it is null, passing the row's caption and
    ''' approveddate to NORVEVIATanghihCommon.getLawSnoViaCaption.
    ''' </summary>
    Private Sub btnGhavanin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGhavanin.Click
        Dim pageTit As String = Me.Text
        Dim SQ As String = "select * from RailWay_GhanoonRel where sno is null"
        Dim dt As DataTable = getSQLiteNahadDT(SQ, Nothing, "")
        Dim lawSno As Decimal = 0
        ' All updates are collected into one script wrapped in a transaction and run once after
        ' the loop, so nothing is written until every row has been matched.
        Dim SQQ As New System.Text.StringBuilder("BEGIN TRANSACTION " & vbNewLine)
        Dim cnt As Integer = 0
        Dim all As Integer = dt.Rows.Count
        For Each dr As DataRow In dt.Rows
            lawSno = NORVEVIATanghihCommon.getLawSnoViaCaption(dr.Item("caption"), dr.Item("approveddate"))
            ' A row with no match gets no update and stays null, so a later click retries it.
            If lawSno > 0 Then
                SQQ.Append(" update RailWay_GhanoonRel set sno=" & lawSno.ToString.Trim & "   where id=" & dr.Item("id").ToString.Trim & vbNewLine)
            End If
            cnt = cnt + 1
            ' The title shows progress as rows done out of the total, and DoEvents lets the form
            ' repaint during the long loop.
            Me.Text = pageTit & " تعداد: " & cnt.ToString.Trim & " از کل " & all.ToString.Trim
            Application.DoEvents()
        Next
        SQQ.Append(" commit transaction " & vbNewLine)
        Me.Text = pageTit & " در حال انجام روی بانک اطلاعاتي.... "
        Application.DoEvents()
        ' With no null rows, the script holds only the begin and commit statements.
        SQLiteNahadExec(SQQ.ToString, Nothing, "")
        Me.Text = pageTit
        Application.DoEvents()

        MsgBox("ok...", MsgBoxStyle.Information, "completed")

    End Sub

    ''' <summary>
    ''' Splits a section reference on the Persian comma ، or, when there is none, on " و ";
    ''' otherwise the whole text is one piece.
    ''' </summary>
    Private Function getSecRel(a_lawId As String, a_secRel As String) As String
        Dim res As New System.Text.StringBuilder("")
        Dim secs() As String
        If a_secRel.Contains("،") Then
            secs = Split(a_secRel, "،")
        ElseIf a_secRel.Contains(" و ") Then
            secs = Split(a_secRel, " و ")
        Else
            ' ReDim Preserve on the unassigned array creates a one-element array.
            ReDim Preserve secs(0)
            secs(0) = a_secRel
        End If
        For Each sec As String In secs
            If sec.Trim.Equals("") Then Continue For
            ' The keyword tests look at the whole a_secRel, not the current piece, so every piece
            ' takes the same branch, chosen by the first keyword found in the listed order.
            If a_secRel.Contains("کامل") Then
            ElseIf a_secRel.Contains("مواد") Then
            ElseIf a_secRel.Contains("ماده") Then
            ElseIf a_secRel.Contains("اصل") Then
            ElseIf a_secRel.Contains("فصل") Then
            ElseIf a_secRel.Contains("باب") Then
            ElseIf a_secRel.Contains("بند") Then
            ElseIf a_secRel.Contains("تبصره") Then
            ElseIf a_secRel.Contains("") Then
            ElseIf a_secRel.Contains("") Then
            ElseIf a_secRel.Contains("") Then
            ElseIf a_secRel.Contains("") Then
            ElseIf a_secRel.Contains("") Then
            ElseIf a_secRel.Contains("") Then
            Else

            End If
        Next

        Return res.ToString
    End Function

    ''' <summary>
    ''' Escapes text for a single-quoted SQL literal by doubling each quote, so it's becomes it''s;
    ''' % and _ are left as they are, so they still act as wildcards inside the LIKE patterns above.
    ''' </summary>
    Private Function sqlText(ByVal a_val As String) As String
        If a_val Is Nothing Then Return ""
        Return a_val.Replace("'", "''")
    End Function


End Class
