' Helpers that link plans and notes to law sections in the database, for laws identified by their
' sno. A tokenizer splits a section reference into its numbering words. Lookups turn an sno into a
' law id, its first section id or a matching section id. getSecID(sno, text) matches the start of
' the text against the law's section-type captions, hands the rest to getWordFromText, then
' filters the law's sections by type and number. Writer routines insert lwlawplan and lwlawnote
' rows, update RailWay_GhanoonRel.iscompleted and append each result as a new line to the caller's
' DataRow.
Imports System.Text

Partial Public Class NORVEVIATanghihCommon

    ''' <summary>
    ''' Shared fields, so one copy is seen by every caller of the class for the life of the
    ''' application domain.
    ''' </summary>
    Private Shared v_dtKey As DataTable

    Private Shared v_dtWords As DataTable
    Private Shared v_dtWordsBG As DataTable
    Private Shared v_dtWordsWhite As DataTable
    Private Shared v_dtThesaurusExWords As DataTable
    Private Shared v_dtWordBlackLst As DataTable

    Private Shared v_dtWordCounted As DataTable
    Private Shared vp_dtMotaradef As DataTable
    Private Shared vp_dtTerminologi As DataTable
    Private Shared vp_dtPlanList As DataTable
    Private Shared vp_dtPlanPrim As DataTable
    Private Shared vp_dtPlanSec As DataTable
    Private Shared vp_dtSecType As DataTable
    Private Shared v_PlanId4dtKey As String = "-1"
    Private Shared vp_dtUsrAccess As DataTable = Nothing

    Private Shared v_dtLawStatus As DataTable = Nothing
    Private Shared v_dtLawTanghih As DataTable = Nothing
    Private Shared v_dtCMApprover As DataTable = Nothing

    Private Shared v_dtCMStatus As DataTable = Nothing
    Private Shared v_dtLawStructure As DataTable = Nothing
    Private Shared v_dtLawStructureALL As DataTable = Nothing

    ''' <summary>
    ''' getWordFromText tries these in this order at each position and takes the first that matches,
    ''' so the space-padded forms must come before their bare forms, letting a separator swallow its
    ''' surrounding spaces.
    ''' </summary>
    Public Shared Function getWordSepList() As String()
        Return {" و ", " , ", " ، ", " تا ", " - ", "و ", ", ", "، ", "تا ", "- ", " و", " ,", " ،", " تا", " -", " ", ",", "،", "تا", "-", "و"}
    End Function


    ''' <summary>
    ''' بازیابي اولین کلمه از یک متن براساس فهرست جداکننده های مشخص
    ''' </summary>
    ''' <param name="a_Txt">متن مورد جستجو</param>
    ''' <param name="a_startIndx">محل شروع جستجوی اولین کلمه در متن</param>
    ''' <param name="a_sepList">فهرست جداکننده های مشخص</param>
    ''' <returns>اولین کلمه</returns>
    Public Shared Function getWordFromText(ByVal a_Txt As String, ByRef a_startIndx As Integer, ByVal a_sepList As String()) As String

        Dim l_wrd As String = ""

        ' Empty or whitespace-only text returns "" and leaves a_startIndx unchanged.
        If a_Txt.Equals("") OrElse a_Txt.Trim.Equals("") Then
            Return ""
        End If

        ' Each pass turns a run of n spaces into ceil(n/2), so eight passes collapse runs of up to
        ' 256 spaces. a_startIndx is an index into this collapsed text, so a caller's offset
        ' shifts if the earlier part of the original text held double spaces.
        For i As Integer = 1 To 8
            a_Txt = Replace(a_Txt, "  ", " ") 'حذف فاصله های اضافی
        Next

        Dim l_stPos As Integer

        Dim l_wrdLen As Integer = 0

        ' Scans forward from a_startIndx, testing every separator at each position before moving
        ' one character on.
        l_stPos = a_startIndx

        Do
            For Each a_sep As String In a_sepList
                Try
                    ' Substring throws ArgumentOutOfRangeException when a separator would run past
                    ' the end of the text; the empty Catch just moves on to the next separator.
                    If a_Txt.Substring(l_stPos, a_sep.Length).Equals(a_sep) Then

                        ' A bare "و" splits only between digits, as in "12و13". At the first or
                        ' last character, or when neither neighbour is numeric, it is ignored, so
                        ' the letter inside ordinary words does not break them.
                        If a_sep.Equals("و") Then
                            Dim l_before As String = ""
                            Dim l_next As String = ""
                            If l_stPos > 0 Then
                                l_before = a_Txt.Substring(l_stPos - 1, 1)
                            Else
                                Continue For
                            End If
                            If l_stPos + 1 < a_Txt.Length Then
                                l_next = a_Txt.Substring(l_stPos + 1, 1)
                            Else
                                Continue For
                            End If

                            If IsNumeric(l_before.Trim) OrElse IsNumeric(l_next.Trim) Then
                            Else
                                Continue For
                            End If
                        End If

                        'this loads the correct sep, exits the For and moves forwards
                        If (a_startIndx = l_stPos) Then  ' this is for multipl Sep like this 1050,1060,1070 or 1060 و
                            l_stPos += (a_sep.Length - 1)
                            a_startIndx = l_stPos + 1
                            Exit For
                        End If

                        ' The word is the text between the start and the separator, with
                        ' parentheses removed, so "(12)" gives "12". a_startIndx moves past the
                        ' separator, so the next call returns the next word. Example: "12 و 13"
                        ' from 0 matches " و " at 2, returns "12" and sets a_startIndx to 5.
                        l_wrd = a_Txt.Substring(a_startIndx, l_stPos - a_startIndx)
                        l_wrdLen = (a_sep.Length)
                        a_startIndx = l_stPos + l_wrdLen
                        l_wrd = Replace(l_wrd, ")", "")
                        l_wrd = Replace(l_wrd, "(", "")
                        Return l_wrd
                    End If
                Catch ex As ArgumentOutOfRangeException
                End Try
            Next

            l_stPos += 1

        Loop While l_stPos < a_Txt.Length

        ' No separator was found, so the rest of the text is the word and a_startIndx ends at the
        ' text length (l_wrdLen is 0 here). If a_startIndx is already at or beyond the end,
        ' Substring throws and "" is returned; callers can use that as end of input.
        Try
            l_wrd = a_Txt.Substring(a_startIndx, l_stPos - a_startIndx)

            l_wrd = Replace(l_wrd, ")", "")
            l_wrd = Replace(l_wrd, "(", "")
            a_startIndx = l_stPos + l_wrdLen
        Catch ex As ArgumentOutOfRangeException
            l_wrd = ""
        End Try

        Return l_wrd

    End Function

    ''' <summary>
    ''' Same tokenizer with the default separator list from getWordSepList.
    ''' </summary>
    Public Shared Function getWordFromText(ByVal a_Txt As String, ByRef a_startIndx As Integer) As String


        Return getWordFromText(a_Txt, a_startIndx, getWordSepList)


    End Function

    ''' <summary>
    ''' Returns the id of the law's first section by textorder, then id. If no row exists, Rows(0)
    ''' throws, the Catch beeps and "0" is returned.
    ''' </summary>
    Public Shared Function getLawFirstSec(ByVal a_sno As Decimal) As String
        Dim l_pls As String = "NORVEVIATanghihCommon.getLawFirstSec"

        Dim l_SecId As String = "0"
        Try
            l_SecId = mdlDB.getDT("select top 1 id from lwsection where f_lwlawid in (select id from lwlaw where sno=" + a_sno.ToString.Trim + ") order by textorder,id", l_pls + ".SNO" + a_sno.ToString.Trim).Rows(0)(0).ToString

        Catch ex As Exception
            Beep()
        End Try

        Return l_SecId
    End Function

    ''' <summary>
    ''' Returns the law id as text, or "0" with a beep when no law has this sno.
    ''' </summary>
    Public Shared Function getLawID(ByVal a_sno As Decimal) As String
        Dim l_pls As String = "NORVEVIATanghihCommon.getLawID"

        Dim l_lawID As String = "0"
        Try
            l_lawID = mdlDB.getDT("select id from lwlaw where sno=" + a_sno.ToString.Trim, l_pls + ".SNO" + a_sno.ToString.Trim).Rows(0)(0).ToString
        Catch ex As Exception
            Beep()
        End Try

        Return l_lawID
    End Function

    ''' <summary>
    ''' اضافه کردن برنامه به کل مواد قانون
    ''' </summary>
    ''' <param name="a_row"></param>
    ''' <param name="a_sno"></param>
    ''' <param name="a_planId"></param>
    Public Shared Sub setLawAllSecPlan(ByRef a_row As DataRow, ByVal a_sno As Decimal, ByVal a_planId As Decimal)
        ' Only the first section is reported into a_row, but the insert attaches the plan to every
        ' section of the law. a_row must have fullpath, secId, desc1 and id columns. Each value is
        ' appended on its own line, so repeated calls build a list.
        Dim l_pls As String = "NORVEVIATanghihCommon.setLawAllSecPlan"

        Try
            Dim l_dtLwSec As DataTable = getDT("select top 1 id,isnull(SECTIONTYPENOTEXT,'') SECTIONTYPENOTEXT,SECTIONTYPENO,FULLPATH from lwsection where f_lwlawid in (select id from lwlaw where sno=" + a_sno.ToString.Trim + ") order by textorder,id", l_pls + ".SNO" + a_sno.ToString.Trim + ".PlnID" + a_planId.ToString.Trim)
            If l_dtLwSec.DefaultView.Count > 0 Then
                a_row("fullpath") = a_row("fullpath") & l_dtLwSec.DefaultView(0)("fullpath") & vbCrLf
                a_row("secId") = a_row("secId") & l_dtLwSec.DefaultView(0)("Id") & vbCrLf
                a_row("desc1") = a_row("desc1") & l_dtLwSec.DefaultView(0)("SECTIONTYPENOTEXT") & vbCrLf

                ' DoEvents lets the Windows Forms message loop run, so the screen stays responsive
                ' during long batches.
                Application.DoEvents()
                ' The plan insert and the completion update are separate commands with no
                ' transaction, and exceptions only beep. If the update fails, the plan rows stay
                ' inserted.
                SQLExecCMD("insert into lwlawplan (f_lwplanid,f_lwlawsecid,username,planstate,recstate) select " + a_planId.ToString.Trim + ",id,'" + Replace(g_UserCurr.usrname, "'", "''") + "',1,0 from lwsection where f_lwlawid in (select id from lwlaw where sno=" + a_sno.ToString.Trim + ")", l_pls + ".InsertLawPlanInAllSec.SNO" + a_sno.ToString.Trim + ".PlnID" + a_planId.ToString.Trim)
                SQLExecCMD("update RailWay_GhanoonRel set iscompleted=1 where id=" + a_row("id").ToString.Trim, l_pls + ".updateRailWay_GhanoonReltoIsComplete.SNO" + a_sno.ToString.Trim + ".PlnID" + a_planId.ToString.Trim)
            Else
                ' A law with no sections gets an error line in desc1 and its RailWay_GhanoonRel
                ' row is marked not completed.
                Beep()
                a_row("desc1") = a_row("desc1") & "خطا:sno=" + a_sno.ToString.Trim + "؟؟" + vbCrLf
                SQLExecCMD("update RailWay_GhanoonRel set iscompleted=0 where id=" + a_row("id").ToString.Trim, l_pls + ".updateRailWay_GhanoonReltoIsNotComplete.SNO" + a_sno.ToString.Trim + ".PlnID" + a_planId.ToString.Trim)
            End If
            a_row.EndEdit()
            Application.DoEvents()
        Catch ex As Exception
            Beep()
        End Try
    End Sub


    ''' <summary>
    ''' Returns 0 when no law has this sno, which callers pass on as the law id.
    ''' </summary>
    Public Shared Function getLawIDFromSNO(ByVal a_sno As Decimal) As Decimal
        Dim l_pls As String = "NORVEVIATanghihCommon.getLawIDFromSNO"
        Dim l_dt As DataTable = getDT("select id from lwlaw where sno=" + a_sno.ToString.Trim, l_pls + ".SNO" + a_sno.ToString.Trim)
        If l_dt.Rows.Count > 0 Then
            Return l_dt.Rows(0)("id")
        Else
            Return 0
        End If
    End Function

    Public Shared Function getLawSNOFromID(ByVal a_id As Decimal) As Decimal
        Dim l_pls As String = "NORVEVIATanghihCommon.getLawSNOFromID"
        Dim l_dt As DataTable = getDT("select sno from lwlaw where id=" + a_id.ToString.Trim, l_pls + ".lwID" + a_id.ToString.Trim)
        If l_dt.Rows.Count > 0 Then
            ' sno goes through sd and then Val, so a non-numeric value gives 0, the same as a
            ' missing row.
            Return Val(sd(l_dt.Rows(0)("sno")).ToString.Trim)
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Law-level notes are stored with section id 0.
    ''' </summary>
    Public Shared Sub insertLawNote(ByVal a_note As String, ByVal a_lawId As Decimal, ByVal a_lawtanghihid As Integer, ByVal a_lwlawstatusid As Integer)
        insertLawSecNote(a_note, a_lawId, 0, a_lawtanghihid, a_lwlawstatusid)
    End Sub

    Public Shared Sub insertLawNote(ByVal a_note As String, ByVal a_lawId As Decimal, ByVal a_lawtanghihid As Integer, ByVal a_lwlawstatusid As Integer, ByVal a_userName As String)
        insertLawSecNote(a_note, a_lawId, 0, a_lawtanghihid, a_lwlawstatusid, a_userName)
    End Sub

    ''' <summary>
    ''' Without a user name, the current user's name is recorded.
    ''' </summary>
    Public Shared Sub insertLawSecNote(ByVal a_note As String, ByVal a_lawId As Decimal, ByVal a_secId As Decimal, ByVal a_lawtanghihid As Integer, ByVal a_lwlawstatusid As Integer)
        insertLawSecNote(a_note, a_lawId, a_secId, a_lawtanghihid, a_lwlawstatusid, g_UserCurr.usrname)
    End Sub

    Public Shared Sub insertLawSecNote(ByVal a_note As String, ByVal a_lawId As Decimal, ByVal a_secId As Decimal, ByVal a_lawtanghihid As Integer, ByVal a_lwlawstatusid As Integer, ByVal a_userName As String)
        Dim l_pls As String = "NORVEVIATanghihCommon.insertLawSecNote"

        ' Both statements are sent as one batch wrapped in a single transaction; XACT_ABORT rolls
        ' it all back when either fails.
        Dim l_sqlTxtBuilder As New StringBuilder(" SET XACT_ABORT ON " + vbCrLf + " BEGIN TRANSACTION " + vbCrLf)
        ' The law's tanghih and status change only when both ids are positive. The note below
        ' still stores both ids, even when they are 0.
        If (a_lawtanghihid > 0 AndAlso a_lwlawstatusid > 0) Then
            l_sqlTxtBuilder.Append(" update lwlaw set f_lwlawtanghihid=" & a_lawtanghihid.ToString.Trim & ",f_lwlawstatusid=" & a_lwlawstatusid.ToString.Trim & "  where id=" + a_lawId.ToString.Trim + " " + vbCrLf)
        End If
        ' regtime is built from getDate() text followed by the server's current time. f_aipuserid
        ' is always the current user's id, even when another a_userName is given. isGroupNote is
        ' always 0.
        l_sqlTxtBuilder.Append(" insert into lwlawnote (notetext,f_lwlawid,f_lwsecid,username,f_lwlawtanghihid,f_lwlawstatusid,regtime,isGroupNote,f_aipuserid) values ('" & Replace(a_note.Trim, "'", "''") & "'," & a_lawId.ToString.Trim & "," & a_secId.ToString.Trim & ",'" + Replace(a_userName, "'", "''") + "'," & a_lawtanghihid.ToString.Trim & "," & a_lwlawstatusid.ToString.Trim & ",'" + getDate() + " '+ltrim(CONVERT(time,SYSDATETIME())),0," & g_UserCurr.UserId.ToString.Trim & ")" + vbCrLf)
        l_sqlTxtBuilder.Append(" COMMIT TRANSACTION " + vbCrLf)
        SQLExecCMD(l_sqlTxtBuilder.ToString, l_pls + ".lwID" + a_lawId.ToString.Trim + ".secID" + a_secId.ToString.Trim)
    End Sub

    ''' <summary>
    ''' Returns the section text and sets a_secFullPath. Val turns a non-numeric id into 0, and both
    ''' results are "" when no row is found.
    ''' </summary>
    Public Shared Function getSecText(ByVal a_secId As String, ByRef a_secFullPath As String) As String
        Dim l_pls As String = "NORVEVIATanghihCommon.getSecText"
        Dim l_dtCurr As DataTable
        l_dtCurr = getDT("select SectionText,fullpath from lwsection where id=" & Val(a_secId).ToString, l_pls + ".secID" + a_secId.Trim)
        a_secFullPath = ""
        If Not l_dtCurr Is Nothing AndAlso l_dtCurr.Rows.Count > 0 Then
            a_secFullPath = sd(l_dtCurr.Rows(0)("fullpath")).ToString.Trim
            Return sd(l_dtCurr.Rows(0)("SectionText")).ToString.Trim
        End If
        Return ""
    End Function

    ''' <summary>
    ''' The first filter uses like without wildcards, so it is an exact match on SECTIONTYPENOTEXT
    ''' or SECTIONTYPENO, tried against both the given text and its getContentPersian form. The
    ''' Persian-form terms are left out when that form is empty. The RowFilter stays set on the
    ''' table's DefaultView after return.
    ''' </summary>
    Public Shared Function getSecID(ByRef a_dtLwSec As DataTable, ByVal a_secTypeId As String, ByVal a_secCap As String, ByVal a_secTypeNoText As String, ByRef a_secFullPathFounded As String)
        Dim l_secID As Decimal
        l_secID = 0

        Dim l_secTypeNoTextNewFont As String = getContentPersian(a_secTypeNoText).Trim

        a_dtLwSec.DefaultView.RowFilter = " sectypeId=" + a_secTypeId.Trim + " and (SECTIONTYPENOTEXT like '" + a_secTypeNoText + "' " _
                & IIf(l_secTypeNoTextNewFont.Trim.Equals(""), "", " or  SECTIONTYPENOTEXT like '" + l_secTypeNoTextNewFont + "'") _
                & " or   SECTIONTYPENO ='" & a_secTypeNoText.Trim & "' " _
                & IIf(l_secTypeNoTextNewFont.Trim.Equals(""), "", "  or  SECTIONTYPENO ='" + l_secTypeNoTextNewFont + "' ") & ") "


        ' Fallback when nothing matched exactly: a contains match with %. "12" can then also match
        ' "112", which gives several rows and therefore 0.
        If a_dtLwSec.DefaultView.Count = 0 Then
            a_dtLwSec.DefaultView.RowFilter = " sectypeId=" + a_secTypeId.Trim + " and (SECTIONTYPENOTEXT like '%" + a_secTypeNoText + "%' or  SECTIONTYPENOTEXT like '%" + getContentPersian(a_secTypeNoText) + "%' or   SECTIONTYPENO ='" & a_secTypeNoText.Trim & "'  or  SECTIONTYPENO ='" & getContentPersian(a_secTypeNoText).Trim & "') "
        End If
        a_secFullPathFounded = ""
        If a_dtLwSec.DefaultView.Count > 0 Then
            ' An id is returned only for a single match. Several matches beep once per row and
            ' return 0, as does no match; in both cases a_secFullPathFounded stays "".
            If a_dtLwSec.DefaultView.Count = 1 Then
                l_secID = a_dtLwSec.DefaultView(0)("Id")
                a_secFullPathFounded = a_dtLwSec.DefaultView(0)("fullpath")
            Else
                For Each l_row1 As DataRowView In a_dtLwSec.DefaultView
                    Beep()
                Next
            End If

        End If
        Application.DoEvents()
        Return l_secID
    End Function

    ''' <summary>
    ''' Returns 0 for an empty sno. Otherwise it loads all sections of the law with their
    ''' section-type id, plus the distinct section-type captions the law's structure uses.
    ''' </summary>
    Public Shared Function getSecID(ByVal a_sno As String, ByVal a_secText As String, ByRef a_secFullPathFounded As String) As Decimal
        Dim l_pls As String = "NORVEVIATanghihCommon.getSecId"
        Dim l_secID As Decimal
        l_secID = 0
        If a_sno.Trim.Equals("") Then
            Return 0
        End If
        Dim l_dtLwSec As DataTable = getDT("select se.id,se.SECTIONLEVEL, b.id sectypeId,coalesce(se.SECTIONTYPENOTEXT,'') SECTIONTYPENOTEXT,se.SECTIONTYPENO,se.FULLPATH,se.TEXTORDER from   lwsection se inner join  lwlawstructure s on se.F_LWLAWSTRUCTUREID=s.ID inner join cmbasetable b on s.F_BASETABLEID_SECTIONTYPE=b.id  where se.F_LWLAWID in (select id from lwlaw where sno=" + Val(a_sno).ToString + ") order by se.TEXTORDER", l_pls + "..getSecDT.SNO" + a_sno.Trim)
        Dim l_dtSecTypes As DataTable = getDT("select distinct id,CAPTION from  cmbasetable  where id in (select F_BASETABLEID_SECTIONTYPE from lwlawstructure s where s.F_LWLAWID in (select id from lwlaw where sno=" + Val(a_sno).ToString + ") )", l_pls + "..getLwStructure.SNO" + a_sno.Trim)
        Dim l_sectypeId As Decimal = 0
        Dim l_sectypeCap As String = ""
        Dim l_secCapLen As Integer = 0

        ' The first caption in row order equal to the same-length start of the trimmed text wins.
        ' The length check uses the untrimmed text, and the resulting index points into the
        ' untrimmed text as well.
        For Each l_row As DataRow In l_dtSecTypes.Rows
            l_sectypeCap = l_row("caption").ToString.Trim
            If a_secText.Length >= l_sectypeCap.Length AndAlso isEqual(l_sectypeCap, mmLeft(a_secText.Trim, l_sectypeCap.Length).Trim) Then
                l_sectypeId = l_row("id")
                l_secCapLen += l_row("caption").ToString.Trim.Length
                Exit For
            End If
        Next
        If l_sectypeId > 0 Then
            ' The caption length is where the numbering word starts. For "ماده 12" with a caption
            ' "ماده", the search starts at 4, skips the space separator found there, and returns
            ' "12".
            Dim l_secTypeNoText As String = getWordFromText(a_secText, l_secCapLen)
            l_secID = getSecID(l_dtLwSec, l_sectypeId, l_sectypeCap, l_secTypeNoText, a_secFullPathFounded)
        End If
        Return l_secID

    End Function

    ''' <summary>
    ''' Uses the same caption-prefix test as getSecID and returns the type id as text. The result is
    ''' "0" when nothing matches, including the early return for an empty sno.
    ''' </summary>
    Public Shared Function getSecTypeId(ByVal a_sno As String, ByVal a_secText As String) As String
        Dim l_pls As String = "NORVEVIATanghihCommon.getSecTypeId"
        Dim l_secID As Decimal
        l_secID = 0
        If a_sno.Trim.Equals("") Then
            Return 0
        End If
        Dim l_dtSecTypes As DataTable = getDT("select distinct id,CAPTION from  cmbasetable  where id in (select F_BASETABLEID_SECTIONTYPE from lwlawstructure s where s.F_LWLAWID in (select id from lwlaw where sno=" + Val(a_sno).ToString + ") )", l_pls + ".SNO" + a_sno.Trim)
        Dim l_sectypeId As Decimal = 0
        Dim l_sectypeCap As String = ""
        For Each l_row As DataRow In l_dtSecTypes.Rows
            l_sectypeCap = l_row("caption").ToString.Trim
            If a_secText.Length >= l_sectypeCap.Length AndAlso isEqual(l_sectypeCap, mmLeft(a_secText.Trim, l_sectypeCap.Length).Trim) Then
                l_sectypeId = l_row("id")
                Exit For
            End If
        Next

        Return l_sectypeId.ToString.Trim

    End Function

    ''' <summary>
    ''' Uses only the exact filter, without the Persian-form or wildcard fallbacks of getSecID. The
    ''' table must hold sectypeId, SECTIONTYPENOTEXT, SECTIONTYPENO, fullpath and Id columns.
    ''' </summary>
    Public Shared Sub processSecPlan(ByRef a_dtLwSec As DataTable, ByVal a_secTypeId As String, ByVal a_secCap As String, ByVal a_secTypeNoText As String, ByVal a_planId As String, ByRef a_row As DataRow)
        Dim l_pls As String = "NORVEVIATanghihCommon.processSecPlan"

        a_dtLwSec.DefaultView.RowFilter = " sectypeId=" + a_secTypeId.Trim + " and (SECTIONTYPENOTEXT like '" + a_secTypeNoText + "' or  SECTIONTYPENO ='" & a_secTypeNoText.Trim & "') "
        If a_dtLwSec.DefaultView.Count > 0 Then
            If a_dtLwSec.DefaultView.Count = 1 Then
                ' The note is built from sectionrel and desc1 before anything is appended, so it
                ' does not include this call's desc2 line.
                Dim l_note As String = "يادداشت:"
                l_note += sd(a_row("sectionrel")).ToString.Trim + vbCrLf
                l_note += sd(a_row("desc1")).ToString.Trim + vbCrLf
                a_row("fullpath") = a_row("fullpath") & a_dtLwSec.DefaultView(0)("fullpath") & vbCrLf
                a_row("secId") = a_row("secId") & a_dtLwSec.DefaultView(0)("Id") & vbCrLf
                a_row("desc2") = a_row("desc2") & (a_secCap + " " & a_dtLwSec.DefaultView(0)("SECTIONTYPENOTEXT")) & vbCrLf
                ' The plan insert, the note (whose tanghih and status come from the row's
                ' laststatus) and the completion update are separate commands. A failure partway
                ' leaves the earlier ones applied.
                SQLExecCMD("insert into lwlawplan (f_lwplanid,f_lwlawsecid,username,planstate,recstate) values (" & Val(a_planId).ToString & "," & a_dtLwSec.DefaultView(0)("Id").ToString.Trim & ",'" + Replace(g_UserCurr.usrname, "'", "''") + "',1,0)", l_pls + ".InsertLawPlan.PlnID" + a_planId.Trim)
                insertLawSecNote(l_note, getLawIDFromSNO(a_row("sno")), a_dtLwSec.DefaultView(0)("Id"), getLawTanghihIdRailWa(a_row("laststatus")), getLawStatusIdRailWa(a_row("laststatus")))
                SQLExecCMD("update RailWay_GhanoonRel set iscompleted=1 where id=" + a_row("id").ToString.Trim, l_pls + ".updateRailWay_GhanoonRelComplete.plnId" + a_planId.Trim)
            Else
                SQLExecCMD("update RailWay_GhanoonRel set iscompleted=0 where id=" + a_row("id").ToString.Trim, l_pls + ".updateRailWay_GhanoonRelNotComplete1.plnId" + a_planId.Trim)
                a_row("desc2") = a_row("desc2") & "خطا:"
                For Each l_row1 As DataRowView In a_dtLwSec.DefaultView
                    a_row("fullpath") = a_row("fullpath") & l_row1("fullpath") & vbCrLf
                    a_row("secId") = a_row("secId") & l_row1("Id") & vbCrLf
                    a_row("desc2") = a_row("desc2") & (a_secCap + " " & l_row1("SECTIONTYPENOTEXT")) & vbCrLf
                Next
            End If
        Else
            ' With no candidate, the row gets the searched number and caption between "؟؟" marks
            ' and is marked not completed.
            a_row("desc2") = a_row("desc2") & "خطا:" + a_secTypeNoText + "؟؟" + a_secCap + "؟؟" & vbCrLf
            SQLExecCMD("update RailWay_GhanoonRel set iscompleted=0 where id=" + a_row("id").ToString.Trim, l_pls + ".updateRailWay_GhanoonRelNotComplete2.plnId" + a_planId.Trim)
        End If
        a_row.EndEdit()
        Application.DoEvents()
    End Sub


End Class
