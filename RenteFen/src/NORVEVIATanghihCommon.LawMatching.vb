' Matches free-text law references against the law database. It parses section-reference strings
' into section-type captions and numbers, finds laws whose caption resembles a given title, and
' records sections against a plan in lwlawplan. Every member is Shared and reaches the database
' through mdlDB, building SQL by concatenation, with sqlQuoteText doubling quotes inside text
' literals. processRelSec and processSecPlanViaSecText turn reference text into processSecPlan,
' setLawAllSecPlan or lwlawplan inserts. getLawDTSameCap runs looser and looser caption searches
' until one returns rows, and isEqual is the text comparison the matching code relies on.
Imports RenteFen.mdlDB

Partial Public Class NORVEVIATanghihCommon

    ''' <summary>
    ''' Doubles each single quote so the text can sit inside a quoted SQL or DataView filter
    ''' literal, e.g. O'Neil becomes O''Neil. Only quotes change, so % and _ in the text keep their
    ''' LIKE meaning.
    ''' </summary>
    Private Shared Function sqlQuoteText(ByVal a_text As String) As String
        Return Replace(a_text, "'", "''")
    End Function

    ''' <summary>
    ''' Reads a_relSecTxt from left to right. At each position it either recognises a section-type
    ''' caption of the law a_sno and passes the following word to processSecPlan, or it consumes one
    ''' of a fixed set of keywords. When nothing matches, the rest of the text is handed to
    ''' processSecPlan and the loop ends. Progress is written into a_row, whose "id" must name a
    ''' RailWay_GhanoonRel row.
    ''' </summary>
    Public Shared Sub processRelSec(ByRef a_row As DataRow, ByVal a_sno As Decimal, ByVal a_relSecTxt As String _
                                                       , ByVal a_planId As Decimal)
        ' Prefix for the tag passed as the second argument of every mdlDB call. Each call adds its
        ' own step name, SNO and plan id.
        Dim strErrPref As String = "NORVEVIATanghihCommon.processRelSec"

        Dim lv_planId As Decimal = a_planId
        ' All sections of the laws with this sno, with the id of each section's type, in
        ' TEXTORDER. It is loaded once and handed unchanged to every processSecPlan call.
        Dim lv_dtFullSec As DataTable = mdlDB.getDT("select" & _
                                                    " se.id,se.SECTIONLEVEL, b.id sectypeId,isnull(se.SECTIONTYPENOTEXT,'') SECTIONTYPENOTEXT,se.SECTIONTYPENO,se.FULLPATH,se.TEXTORDER " & _
                                                    "from   lwsection se inner join " & _
                                                                " lwlawstructure s " & _
                                                                "on se.F_LWLAWSTRUCTUREID=s.ID inner join " & _
                                                                "cmbasetable b on s.F_BASETABLEID_SECTIONTYPE=b.id  where se.F_LWLAWID in " & _
                                                        "(select id from lwlaw where sno=" & a_sno.ToString.Trim & ")" & _
                                                        " order by se.TEXTORDER", _
                                                        strErrPref & ".getLawSec.SNO" & a_sno.ToString.Trim & ".plnID" & a_planId.ToString.Trim)
        ' The distinct section-type captions used by this law's structure. These are the only
        ' captions the scan recognises at each position.
        Dim lv_dtLawStructure As DataTable = mdlDB.getDT("select distinct id,CAPTION from  cmbasetable " & _
                                                                                 " where id in (select F_BASETABLEID_SECTIONTYPE from lwlawstructure s where s.F_LWLAWID in " & _
                                                                                "(select id from lwlaw where sno=" & a_sno.ToString.Trim & ") )", _
                                                        strErrPref & ".getLawStructure.SNO" & a_sno.ToString.Trim & ".plnID" & a_planId.ToString.Trim)
        ' Scan position in a_relSecTxt. Every pass that doesn't Exit Do moves it forward, and the
        ' loop stops when it reaches the text length.
        Dim lv_i As Integer = 0
        Dim lv_fPath As String = ""
        Dim lv_sType As Decimal
        Dim lv_secTxt As String = ""
        Dim lv_sType1 As Decimal
        Dim lv_secTypeName As String
        Dim lv_tmp As String

        ' The body always runs at least once. For an empty a_relSecTxt no caption or keyword fits,
        ' so the row is marked incomplete, processSecPlan gets an empty tail with type 0 and an
        ' empty caption, and the loop exits.
        Do
            lv_sType1 = 0
            lv_secTypeName = ""


            ' lv_secTypeName is overwritten by each row tried. After a failed search it holds the
            ' last caption, which is why the else branch resets it before use.
            For Each lv_rowLawStrc As DataRow In lv_dtLawStructure.Rows
                lv_secTypeName = lv_rowLawStrc("caption").ToString.Trim()
                ' Length guard so Substring can't throw when fewer characters remain than the
                ' caption has.
                If a_relSecTxt.Length >= lv_i + lv_secTypeName.Length Then
                    If isEqual(lv_secTypeName, a_relSecTxt.Substring(lv_i, lv_secTypeName.Length)) = True Then
                        lv_sType = lv_sType1
                        lv_secTxt = lv_secTypeName
                        lv_sType1 = lv_rowLawStrc("id")
                        lv_i += lv_rowLawStrc("caption").ToString.Trim.Length
                        ' The first matching caption in table order wins. The structure query has
                        ' no ORDER BY, so when one caption is a prefix of another the choice
                        ' follows row order.
                        Exit For
                    End If
                End If
            Next

            ' A match is known only by a positive type id. lv_sType and lv_secTxt keep this type
            ' for later passes, where the fallback at the end of the keyword chain reuses them.
            If lv_sType1 > 0 Then
                lv_sType = lv_sType1
                lv_secTxt = lv_secTypeName
                ' Reads from the position just after the caption. The scan position itself has
                ' already moved past the caption only.
                lv_tmp = getWordFromText(a_relSecTxt, lv_i)

                processSecPlan(lv_dtFullSec, lv_sType1, lv_secTypeName, lv_tmp, lv_planId, a_row)


            Else
                ' Runs on every pass that finds no structure caption, including passes that only
                ' consume a keyword. The row then stays flagged iscompleted=0.
                mdlDB.SQLExecCMD("update RailWay_GhanoonRel set iscompleted=0 where id=" & a_row("id").ToString.Trim, strErrPref & ".updateRailWay_GhanoonRelNotComplete.SNO" & a_sno.ToString.Trim & ".plnID" & a_planId.ToString.Trim)

                ' Keywords are tried in this order; only the whole-text ones call
                ' setLawAllSecPlan, and the first one is just consumed. The two-word phrases
                ' beginning with "متن" must be tested before "متن" alone. Otherwise "متن کامل"
                ' would match "متن", then "کامل" on the next pass, and setLawAllSecPlan would run
                ' twice.
                lv_secTypeName = "مواد"
                If Not (a_relSecTxt.Length >= lv_i + lv_secTypeName.Length AndAlso isEqual(lv_secTypeName, a_relSecTxt.Substring(lv_i, lv_secTypeName.Length))) Then
                    lv_secTypeName = "کل متن"
                    If a_relSecTxt.Length >= lv_i + lv_secTypeName.Length AndAlso isEqual(lv_secTypeName, a_relSecTxt.Substring(lv_i, lv_secTypeName.Length)) Then
                        setLawAllSecPlan(a_row, a_sno, lv_planId)
                    Else
                        lv_secTypeName = "متن کامل"
                        If a_relSecTxt.Length >= lv_i + lv_secTypeName.Length AndAlso isEqual(lv_secTypeName, a_relSecTxt.Substring(lv_i, lv_secTypeName.Length)) Then
                            setLawAllSecPlan(a_row, a_sno, lv_planId)
                        Else
                            lv_secTypeName = "متن"
                            If a_relSecTxt.Length >= lv_i + lv_secTypeName.Length AndAlso isEqual(lv_secTypeName, a_relSecTxt.Substring(lv_i, lv_secTypeName.Length)) Then
                                setLawAllSecPlan(a_row, a_sno, lv_planId)
                            Else
                                lv_secTypeName = "کامل"
                                If a_relSecTxt.Length >= lv_i + lv_secTypeName.Length AndAlso isEqual(lv_secTypeName, a_relSecTxt.Substring(lv_i, lv_secTypeName.Length)) Then
                                    setLawAllSecPlan(a_row, a_sno, lv_planId)
                                Else
                                    lv_secTypeName = "ضمائم"
                                    ' Reached only when no caption and no keyword fits at this
                                    ' position.
                                    If Not (a_relSecTxt.Length >= lv_i + lv_secTypeName.Length AndAlso isEqual(lv_secTypeName, a_relSecTxt.Substring(lv_i, lv_secTypeName.Length))) Then
                                        ' Everything left becomes one section reference. It is
                                        ' paired with the type last recognised in an earlier pass,
                                        ' or 0 and "" if none was.
                                        lv_tmp = a_relSecTxt.Substring(lv_i)

                                        processSecPlan(lv_dtFullSec, lv_sType, lv_secTxt, lv_tmp, lv_planId, a_row)


                                        Exit Do
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
                ' Reached when a keyword matched. lv_secTypeName holds that keyword, so the scan
                ' skips exactly its length and logs it in desc2, one per line.
                lv_i += lv_secTypeName.Length
                a_row.Item("desc2") &= lv_secTypeName & vbCrLf
                ' Ends the current edit on a_row so the appended desc2 is committed before the
                ' next pass.
                a_row.EndEdit()
            End If
        Loop Until lv_i >= a_relSecTxt.Length
    End Sub


    ''' <summary>
    ''' Loads the table only when it is missing or has no rows; later calls return the same cached
    ''' instance. The else branch clears any RowFilter an earlier caller left on the shared
    ''' DefaultView, so each caller starts unfiltered.
    ''' </summary>
    Public Shared Function getMotardefDT(ByVal a_callerName As String) As DataTable
        If vp_dtMotaradef Is Nothing OrElse vp_dtMotaradef.Rows.Count = 0 Then
            vp_dtMotaradef = mdlDB.getDT("select * from FarhangMotaradefMotazad " & _
                                       "order by cap ", a_callerName & ".getDT.FarhangMotaradef")
        Else
            vp_dtMotaradef.DefaultView.RowFilter = ""
        End If
        Return vp_dtMotaradef
    End Function
    ''' <summary>
    ''' Same lazy caching as getMotardefDT, for the Terminologi table ordered by word.
    ''' </summary>
    Public Shared Function getTerminologiDT(ByVal a_callerName As String) As DataTable
        If vp_dtTerminologi Is Nothing OrElse vp_dtTerminologi.Rows.Count = 0 Then
            vp_dtTerminologi = mdlDB.getDT("select * from Terminologi " & _
                                       "order by word ", a_callerName & ".getDT.Terminologi")
        Else
            vp_dtTerminologi.DefaultView.RowFilter = ""
        End If
        Return vp_dtTerminologi
    End Function
    ''' <summary>
    ''' Looks up laws (islaw&lt;&gt;0) whose caption resembles a_cap, in stages that only run while
    ''' every earlier stage found nothing. It returns sno, caption, APPROVEDATELast, perc1, originid
    ''' and approverdesc. It may return Nothing if the first query throws. a_approvalDate only
    ''' appears in the tag.
    ''' </summary>
    Public Shared Function getLawDTSameCap(ByVal a_cap As String _
                                          , ByVal a_approvalDate As String) As DataTable
        Dim strErrPref As String = "NORVEVIATanghihCommon.getLawDTSameCap" & a_cap & ".date" & a_approvalDate
        Dim lv_dt As DataTable = Nothing
        Try
            ' Caption variants for the first stage. The stored caption has double spaces collapsed
            ' in SQL, so the variants collapse them too before comparison.
            Dim lv_mean As String = mdlDB.getMean(a_cap.Trim)
            Dim lv_cap As String = Replace(a_cap.Trim, "  ", " ").Trim
            Dim lv_mean2 As String = mdlDB.sd(Replace(mdlDB.sd(lv_mean).ToString.Trim, "  ", " ")).ToString.Trim
            Dim lv_cap2 As String = mdlDB.sd(Replace(mdlDB.getContentPersian(a_cap).Trim, "  ", " ")).ToString.Trim
            ' Stage 1: the LIKE patterns have no %, so the whole trimmed caption must equal one of
            ' the variants. The getMean variant is added only when getMean returns non-blank text.
            lv_dt = mdlDB.getDT("select sno,caption,coalesce(APPROVEDATE,'') APPROVEDATELast,100.00001 perc1,id originid," & _
                                                         "approverdesc  from lwlaw" & _
                                                         " where islaw<>0 and ( " & _
           "ltrim(rtrim(replace(caption,'  ',' '))) like '" & sqlQuoteText(lv_cap) & "' " & _
           " " & IIf(lv_mean.Trim.Equals(""), "", " or ltrim(rtrim(replace(caption,'  ',' '))) like '" & sqlQuoteText(lv_mean2) & "' ") & _
               "  or ltrim(rtrim(replace(caption,'  ',' '))) like '" & sqlQuoteText(lv_cap2) & _
                 "' or ltrim(rtrim(caption)) like '" & sqlQuoteText(a_cap.Trim) & "' " & _
                 " or ltrim(rtrim(caption)) like '" & sqlQuoteText(mdlDB.getPersianAlphabetic(a_cap).Trim) & "' " & _
                 " or ltrim(rtrim(caption)) like '" & _
                 sqlQuoteText(mdlDB.getPersianHalfSpace(mdlDB.getPersianAlphabetic(a_cap)).Trim) & _
                 "' " & _
                 "  or ltrim(rtrim(caption)) like '" & _
                 sqlQuoteText(mdlDB.getPersianSameAlphabetic(
                 mdlDB.getPersianHalfSpace(mdlDB.getPersianAlphabetic(a_cap))).Trim) & _
                 "'" & _
                 " ) ", strErrPref & ".stp1")
            ' Stage 2: every word of a_cap must appear somewhere in the caption, as itself, its
            ' getContentPersian form, or its getMean form when one exists. Words are ANDed,
            ' alternatives ORed.
            If lv_dt.Rows.Count = 0 Then
                Dim lv_words() As String = Split(a_cap, " ")
                Dim lv_strQ As String = ""
                Dim lv_meanX As String = ""
                For Each lv_word As String In lv_words
                    If lv_word.Trim.Equals("") Then
                        Continue For
                    End If
                    lv_meanX = mdlDB.getMean(lv_word)
                    If lv_meanX.Trim.Equals("") Then

                        lv_strQ &= IIf(lv_strQ.Trim.Equals(""), "", " AND ") & _
                        " (Caption LIKE '%" & _
                            sqlQuoteText(lv_word.Trim) & "%' " & _
                            " OR Caption LIKE '%" & _
                            sqlQuoteText(mdlDB.getContentPersian(lv_word.Trim)) & _
                            "%')"
                    Else
                        lv_strQ &= IIf(lv_strQ.Trim.Equals(""), "", " AND ") & _
                        " (Caption LIKE '%" & _
                           sqlQuoteText(lv_word.Trim) & "%' OR Caption LIKE '%" & _
                           sqlQuoteText(lv_meanX.Trim) & "%' " & _
                           " OR Caption LIKE '%" & _
                           sqlQuoteText(mdlDB.getContentPersian(lv_word.Trim)) & _
                           "%' ) "
                    End If
                Next
                ' A title of only spaces builds no condition, so the query is skipped and the
                ' stage-1 result (zero rows) stays.
                If lv_strQ.Trim <> "" Then
                    lv_dt = mdlDB.getDT("select sno,caption,coalesce(APPROVEDATE,'') APPROVEDATELast,100.00001 perc1,id originid," & _
                                                               "approverdesc  from lwlaw" & _
                                                               " where  islaw<>0 and ( " & _
                        " " & lv_strQ & _
                       ") ", _
                                                               strErrPref & ".stp2")
                End If
                ' Stage 2.1: also splits the getContentPersian form of the title, and widens each
                ' word's alternatives with getPersianWordsAllSyntax forms, affix-trimmed forms and
                ' a bracket-free form.
                If lv_dt.Rows.Count = 0 Then
                    lv_words = Split(a_cap & " " & mdlDB.getContentPersian(a_cap), " ")
                    Dim lv_strQ1 As String = ""
                    Dim lv_meanWord As String = ""
                    For Each lv_word As String In lv_words
                        If lv_word.Trim.Equals("") Then
                            Continue For
                        End If

                        ' lv_strFilter collects this word's alternatives joined by OR. The first
                        ' alternative starts the string without a leading OR.
                        Dim lv_pWrds As List(Of String) = mdlDB.getPersianWordsAllSyntax(lv_word)
                        Dim lv_strFilter As String = ""
                        For Each lv_pw As String In lv_pWrds

                            If lv_pw.Trim.Equals("") Then
                                Continue For
                            End If
                            If lv_strFilter.Equals("") Then
                                lv_strFilter = " Caption LIKE '%" & sqlQuoteText(lv_pw.Trim) & "%' "
                            Else
                                lv_strFilter &= " OR Caption LIKE '%" & sqlQuoteText(lv_pw.Trim) & "%' "
                            End If

                        Next


                        ' A word starting with ب also matches its form without that first
                        ' character.
                        If mdlDB.mmLeft(lv_word.Trim, 1).Equals("ب") Then
                            If lv_strFilter.Equals("") Then
                                lv_strFilter = " Caption LIKE '%" & sqlQuoteText(mdlDB.mmRight(lv_word.Trim, lv_word.Trim.Length - 1)) & "%' "
                            Else
                                lv_strFilter &= " OR Caption LIKE '%" & sqlQuoteText(mdlDB.mmRight(lv_word.Trim, lv_word.Trim.Length - 1)) & "%' "
                            End If
                        End If
                        ' The suffix test uses the getPersianAlphabetic form, but the last three
                        ' characters are cut from the trimmed original word.
                        If mdlDB.mmRight(mdlDB.getPersianAlphabetic(lv_word).Trim, 3).Equals("هاي") Then
                            If lv_strFilter.Equals("") Then
                                lv_strFilter = " Caption LIKE '%" & sqlQuoteText(mdlDB.mmLeft(lv_word.Trim, lv_word.Trim.Length - 3)) & "%' "
                            Else
                                lv_strFilter &= " OR Caption LIKE '%" & sqlQuoteText(mdlDB.mmLeft(lv_word.Trim, lv_word.Trim.Length - 3)) & "%' "
                            End If
                        End If
                        If mdlDB.mmRight(lv_word.Trim, 2).Equals("ها") Then
                            If lv_strFilter.Equals("") Then
                                lv_strFilter = " Caption LIKE '%" & sqlQuoteText(mdlDB.mmLeft(lv_word.Trim, lv_word.Trim.Length - 2)) & "%' "
                            Else
                                lv_strFilter &= " OR Caption LIKE '%" & sqlQuoteText(mdlDB.mmLeft(lv_word.Trim, lv_word.Trim.Length - 2)) & "%' "
                            End If
                        End If

                        ' The bracket-free form is always added, so lv_strFilter is never empty
                        ' when it is wrapped below.
                        Dim lv_wordNoBrackets As String = Replace(Replace(lv_word, "]", ""), "[", "")
                        If lv_strFilter.Equals("") Then
                            lv_strFilter = " Caption LIKE '%" & sqlQuoteText(lv_wordNoBrackets.Trim) & "%' "
                        Else
                            lv_strFilter &= " OR Caption LIKE '%" & sqlQuoteText(lv_wordNoBrackets.Trim) & "%' "
                        End If

                        lv_meanWord = mdlDB.getMean(lv_word)
                        If lv_meanWord.Trim.Equals("") Then
                            lv_strQ1 &= IIf(lv_strQ1.Trim.Equals(""), "", " AND ") & _
                            " (" & _
                                lv_strFilter.Trim & "  OR Caption LIKE '%" & _
                                sqlQuoteText(mdlDB.getContentPersian(lv_word.Trim)) & _
                                "%')"
                        Else
                            lv_strQ1 &= IIf(lv_strQ1.Trim.Equals(""), "", " AND ") & _
                            " (" & _
                               lv_strFilter.Trim & "  OR Caption LIKE '%" & _
                               sqlQuoteText(lv_meanWord.Trim) & "%'  OR Caption LIKE '%" & _
                               sqlQuoteText(mdlDB.getContentPersian(lv_word.Trim)) & _
                               "%' ) "
                        End If
                    Next
                    If lv_strQ1.Trim <> "" Then
                        lv_dt = mdlDB.getDT("select sno,caption,coalesce(APPROVEDATE,'') APPROVEDATELast,100.00001 perc1,id originid," & _
                                                               "approverdesc  from lwlaw" & _
                                                               " where  islaw<>0 and ( " & _
                            lv_strQ1 & _
                           " ) ", _
                                                               strErrPref & ".stp2.1")
                    End If
                End If
                ' Stage 3: like stage 2 on the original words, plus the form without a leading ب.
                If lv_dt.Rows.Count = 0 Then
                    lv_words = Split(a_cap, " ")
                    Dim lv_strQ2 As String = ""
                    Dim lv_meanWord2 As String = ""
                    For Each lv_word As String In lv_words
                        If lv_word.Trim.Equals("") Then
                            Continue For
                        End If
                        lv_meanWord2 = mdlDB.getMean(lv_word)
                        Dim lv_tmp As String = ""
                        If mdlDB.mmLeft(lv_word.Trim, 1).Equals("ب") Then
                            lv_tmp = " OR Caption LIKE '%" & _
                                        sqlQuoteText(mdlDB.mmRight(lv_word.Trim, lv_word.Trim.Length - 1)) & _
                                        "%' "
                        End If

                        If lv_meanWord2.Trim.Equals("") Then
                            lv_strQ2 &= IIf(lv_strQ2.Trim.Equals(""), "", " AND ") & _
                            " (Caption LIKE '%" & _
                                sqlQuoteText(lv_word.Trim) & "%'  OR Caption LIKE '%" & _
                                sqlQuoteText(mdlDB.getContentPersian(lv_word.Trim)) & _
                                "%' " & lv_tmp & " ) "
                        Else
                            lv_strQ2 &= IIf(lv_strQ2.Trim.Equals(""), "", " AND ") & _
                            " (Caption LIKE '%" & _
                               sqlQuoteText(lv_word.Trim) & "%'  OR Caption LIKE '%" & _
                               sqlQuoteText(lv_meanWord2.Trim) & "%'  OR Caption LIKE '%" & _
                               sqlQuoteText(mdlDB.getContentPersian(lv_word.Trim)) & _
                               "%'  " & lv_tmp & " ) "
                        End If
                    Next
                    If lv_strQ2.Trim <> "" Then
                        lv_dt = mdlDB.getDT("select sno,caption,coalesce(APPROVEDATE,'') APPROVEDATELast,100.00001 perc1,id originid," & _
                                                               "approverdesc  from lwlaw" & _
                                                               " where  islaw<>0 and ( " & _
                            " " & lv_strQ2 & _
                           " ) ", _
                                                               strErrPref & ".stp3")
                    End If
                End If

            End If
            ' Stage 4 runs whenever all earlier stages left zero rows. It accepts a caption that
            ' holds any run of about two thirds of the words, counted in a circle.
            If lv_dt.Rows.Count = 0 Then

                ' Brackets are removed before splitting. Empty entries stay in the array but are
                ' not counted.
                Dim lv_words3() As String = Split(Replace(Replace(a_cap, "]", ""), "[", ""), " ")
                Dim lv_howManyWord As Integer = 0
                For Each lv_word As String In lv_words3
                    If Not lv_word.Trim.Equals("") Then
                        lv_howManyWord += 1
                    End If
                Next


                ' The division gives a Double that is rounded when stored, e.g. 5 words: 10/3+1 =
                ' 4.33 -> 4; 4 words: 8/3+1 = 3.67 -> 4; 3 words: 3.
                lv_howManyWord = Int(lv_howManyWord * 2) / 3 + 1
                Dim lv_strQ3 As New System.Text.StringBuilder("")
                ' Each start position makes one window of lv_howManyWord array slots, ANDed
                ' together; windows are ORed. Empty slots inside a window are skipped but still
                ' use up a slot.
                For lv_i As Integer = LBound(lv_words3) To UBound(lv_words3)
                    Dim lv_word As String = lv_words3(lv_i)
                    If lv_word.Trim.Equals("") Then
                        Continue For
                    End If
                    Dim lv_strT As String = ""
                    Dim lv_meanKalame As String = mdlDB.getMean(lv_word)
                    Dim lv_tmp As String = ""
                    If lv_word.Trim.Length > 1 And mdlDB.mmLeft(lv_word.Trim, 1).Equals("ب") Then
                        lv_tmp = " OR Caption LIKE '%" & _
                                    sqlQuoteText(mdlDB.mmRight(lv_word.Trim, lv_word.Trim.Length - 1).Trim) & _
                                    "%' "
                    End If

                    lv_strT = " (Caption LIKE '%" & _
                        sqlQuoteText(lv_word.Trim) & "%' " & lv_tmp & " or Caption LIKE '%" & _
                        sqlQuoteText(mdlDB.getContentPersian(lv_word).Trim) & "%' " & _
                        IIf(lv_meanKalame.Trim.Equals(""), "", " or Caption LIKE '%" & sqlQuoteText(lv_meanKalame.Trim) & "%' ")

                    lv_strT &= ") "
                    For lv_i2 As Integer = 1 To lv_howManyWord - 1
                        Dim lv_word2 As String = ""
                        ' Wraps past the end to the start, e.g. UBound 4, lv_i 3, lv_i2 2: 5 > 4
                        ' gives index 0.
                        If lv_i2 + lv_i > UBound(lv_words3) Then
                            lv_word2 = lv_words3(lv_i2 + lv_i - UBound(lv_words3) - 1)
                        Else
                            lv_word2 = lv_words3(lv_i2 + lv_i)
                        End If
                        If lv_word2.Trim.Equals("") Then
                            Continue For
                        End If
                        Dim lv_meanKalame2 As String = mdlDB.getMean(lv_word2)
                        Dim lv_tmp2 As String = ""
                        If lv_word2.Trim.Length > 1 And mdlDB.mmLeft(lv_word2.Trim, 1).Equals("ب") Then
                            lv_tmp2 = " OR Caption LIKE '%" & _
                                        sqlQuoteText(mdlDB.mmRight(lv_word2.Trim, lv_word2.Trim.Length - 1).Trim) & _
                                        "%' "
                        End If

                        lv_strT &= " AND " & _
                        "(Caption LIKE '%" & _
                            sqlQuoteText(lv_word2.Trim) & "%' " & lv_tmp2 & _
                            " or Caption LIKE '%" & _
                            sqlQuoteText(mdlDB.getContentPersian(lv_word2).Trim) & "%' " & _
                            IIf(lv_meanKalame2.Trim.Equals(""), "", " or Caption LIKE '%" & sqlQuoteText(lv_meanKalame2.Trim) & "%' ")

                        lv_strT &= " ) "
                    Next
                    ' Each window goes in its own parentheses, ORed with the earlier ones.
                    If lv_strQ3.Length > 0 Then
                        lv_strQ3.Append(" OR ( ")
                    Else
                        lv_strQ3.Append(" ( ")
                    End If
                    lv_strQ3.Append(lv_strT)
                    lv_strQ3.Append(" ) ")
                Next
                If lv_strQ3.Length > 0 Then
                    lv_dt = mdlDB.getDT("select sno,caption,coalesce(APPROVEDATE,'') APPROVEDATELast,100.00001 perc1,id originid," & _
                           "approverdesc" & _
                       " from lwlaw" & _
                       " where  islaw<>0 and ( " & _
                       lv_strQ3.ToString & _
                     " ) ", _
                       strErrPref & ".stp4")
                End If

            End If

            ' With several hits, perc1 is replaced by the first value getCompareRes returns for
            ' the title and that caption. A single hit keeps the value set in the query.
            If lv_dt.Rows.Count > 0 Then
                If lv_dt.Rows.Count > 1 Then

                    For Each lv_row As DataRow In lv_dt.Rows
                        Dim lv_cmpRes As List(Of String) = _
                            mdlDB.getCompareRes(a_cap, lv_row.Item("caption").ToString)

                        If lv_cmpRes.Count > 0 Then
                            lv_row("perc1") = Val(lv_cmpRes(0))

                        End If
                    Next

                End If
            End If

        Catch ex As Exception
            ' Any failure in a stage or the scoring is shown to the user and not rethrown. lv_dt
            ' then holds whatever the last finished query returned, or Nothing.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "خطا در دریافت مصوبات مشابه")
            Beep()
        End Try
        ' Blocks adding rows through the returned table's default view.
        If Not lv_dt Is Nothing Then
            lv_dt.DefaultView.AllowNew = False
        End If

        Return lv_dt
    End Function


    ''' <summary>
    ''' Treats each CRLF-separated line of a_secText as one section reference of law a_sno. It
    ''' resolves each line to a section id and inserts an lwlawplan row for plan a_planId. Lines
    ''' that can't be tied to exactly one section get a beep and no insert.
    ''' </summary>
    Public Shared Sub processSecPlanViaSecText(ByVal a_sno As String, ByVal a_secText As String, ByVal a_planId As String)
        Dim strErrPref As String = "NORVEVIATanghihCommon.processSecPlanViaSecText.SNO" & a_sno.Trim & ".plnID" & a_planId.Trim
        a_sno = mdlDB.sd(a_sno).ToString.Trim
        a_secText = mdlDB.sd(a_secText).ToString.Trim
        a_planId = mdlDB.sd(a_planId).ToString.Trim
        ' Blank or "0" law and plan ids, or empty text, end the call before any query.
        If a_sno.Equals("") OrElse a_sno.Equals("0") _
                OrElse a_planId.Equals("") OrElse a_planId.Equals("0") _
                OrElse a_secText.Equals("") Then
            Exit Sub
        End If
        Dim lv_words() As String = Split(a_secText, vbCrLf)
        Dim lv_strQ As New System.Text.StringBuilder("")
        ' Every section of the law, used only by the text-search fallback below.
        Dim lv_dtSections As DataTable = getDT("select id,sectiontext,fullpath from lwsection where f_lwlawid=" & getLawIDFromSNO(a_sno).ToString.Trim, strErrPref & ".getSections")
        lv_dtSections.DefaultView.Sort = "sectiontext,fullpath"
        Dim lv_findedSec As String = ""
        For Each lv_word As String In lv_words
            If lv_word.Trim.Equals("...") OrElse lv_word.Trim.Equals("....") _
                OrElse lv_word.Trim.Equals("") Then
                Continue For
            End If
            Dim lv_fullPath As String = ""
            ' A line without a recognised section type is skipped without a beep.
            Dim lv_secTypeId As String = getSecTypeId(a_sno, lv_word)
            If lv_secTypeId.Trim.Equals("0") OrElse lv_secTypeId.Trim.Equals("") Then
                Continue For
            End If
            ' Only the previous line's id is compared, so a repeat right after a line is skipped,
            ' but the same id after a different one is inserted again.
            Dim lv_secId As String = getSecID(a_sno, lv_word, lv_fullPath).ToString.Trim
            If Not lv_secId.Trim.Equals("0") AndAlso isEqual(lv_secId, lv_findedSec) Then
                Continue For
            End If
            lv_findedSec = lv_secId
            ' When a line is not resolved, lv_findedSec becomes "0". An unresolved line is never
            ' skipped as a repeat, so each one gets the text search.
            If lv_secId.Trim.Equals("0") Then
                Beep()
                ' Fallback: the section whose text contains the whole trimmed line. Quotes are
                ' doubled as in SQL, and the sort order doesn't change the outcome because only a
                ' single match is used.
                lv_dtSections.DefaultView.RowFilter = "sectiontext like '%" & sqlQuoteText(lv_word.Trim) & "%'"


                If lv_dtSections.DefaultView.Count > 0 Then
                    ' Exactly one match is inserted; none or several only beep.
                    If lv_dtSections.DefaultView.Count = 1 Then
                        lv_secId = lv_dtSections.DefaultView(0).Item("id").ToString.Trim

                        mdlDB.SQLExecCMD("insert into lwlawplan (f_lwplanid,f_lwlawsecid,sectext,username,planstate,recstate) values (" & _
                         a_planId & "," & lv_secId.Trim & ",'','" & sqlQuoteText(g_UserCurr.usrname) & "-international-761',1,0) ", strErrPref & ".InsertLawPlan.FirstSec")
                    Else
                        Beep()
                    End If
                Else

                    Beep()
                End If
            Else

                ' Same insert as the fallback, for a section getSecID resolved directly.
                mdlDB.SQLExecCMD("insert into lwlawplan (f_lwplanid,f_lwlawsecid,sectext,username,planstate,recstate) values (" & a_planId & "," & lv_secId.Trim & ",'','" & sqlQuoteText(g_UserCurr.usrname) & "-international-761',1,0) ", strErrPref & ".InsertLawPlan.ExistSec")

            End If
        Next
    End Sub

    ''' <summary>
    ''' True when the two values, after sd and trimming, are equal as they are or after
    ''' getContentPersian on either side or both. All four pairings are tried. Comparison is ordinal
    ''' and case-sensitive.
    ''' </summary>
    Public Shared Function isEqual(a_text1 As String, a_text2 As String) As Boolean
        Dim lv_st1 As String = ""
        Dim lv_st2 As String = ""
        Dim retVal = False
        lv_st1 = sd(a_text1).ToString.Trim()
        lv_st2 = sd(a_text2).ToString.Trim()
        If (lv_st1.Equals(lv_st2)) _
            OrElse (lv_st1.Equals(getContentPersian(lv_st2).Trim())) _
            OrElse (getContentPersian(lv_st1).Trim().Equals(lv_st2)) _
            OrElse (getContentPersian(lv_st1).Trim().Equals(getContentPersian(lv_st2).Trim())) Then
            retVal = True
        End If
        Return retVal
    End Function
    ''' <summary>
    ''' Returns "" when isEqual holds. Otherwise it returns a one-line report of both normalised
    ''' words and, position by position, where they differ, ending in CRLF.
    ''' </summary>
    Public Shared Function getDiffWord(a_word1 As String, a_word2 As String) As String
        Dim retVal As String = ""
        If isEqual(a_word1, a_word2) Then
            Return ""
        End If
        Dim lv_w1 As String = ""
        Dim lv_w2 As String = ""
        a_word1 = getContentPersian(sd(a_word1).ToString.Trim()).Trim
        a_word2 = getContentPersian(sd(a_word2).ToString.Trim()).Trim
        lv_w1 = a_word1
        lv_w2 = a_word2
        ' The longer word drives the loop; on equal lengths a_word1 leads. The report still lists
        ' the words in their given order.
        If a_word2.Length > a_word1.Length Then
            lv_w1 = a_word2
            lv_w2 = a_word1
        End If
        Dim lv_diff As String = ""
        ' For normalised "cat" and "cart": lv_w1 is "cart". Position 2 gives "r<>t , ", position 3
        ' is past "cat" so "t" is appended. The result is "cat<>cart (r<>t , t) ".
        For lv_i As Integer = 0 To lv_w1.Length - 1
            If lv_i < lv_w2.Length Then
                If Not lv_w1.Substring(lv_i, 1).Equals(lv_w2.Substring(lv_i, 1)) Then
                    lv_diff &= lv_w1.Substring(lv_i, 1) & "<>" & lv_w2.Substring(lv_i, 1) & " , "
                End If
            Else
                ' Once the shorter word runs out, the rest of the longer word is appended as a
                ' single piece and the comparison stops.
                lv_diff &= lv_w1.Substring(lv_i)
                Exit For
            End If

        Next
        retVal = a_word1 & "<>" & a_word2 & " (" & lv_diff & ") " & vbCrLf
        Return retVal
    End Function
End Class
