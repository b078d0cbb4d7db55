' Compares two statements word by word, normalises slash-separated dates, builds SQLite index
' statements, picks files for setting text boxes and renders a law's sections and topics as
' right-to-left HTML. getLawBodyHTML1 does the main assembly: it reads a law's section rows and
' log rows, then for each section it renders it calls getLawSecPlanHRef, getLawTopicSectionHTML
' and getLawSectionPlanHTML, after starting with the law-level topics from getLawTopic. The date
' helpers depend on each other: isDatePersian runs getValidDate, which hands values whose third
' part exceeds 31 to getValidDateReversed.
Imports System.Windows.Forms
Imports System.Data.SQLite

Partial Module mdlDB

    ''' <summary>
    ''' Returns two strings. The first is a match percentage between a_statment1 and a_statment2.
    ''' The second is the count of a_statment1 words found as whole space-delimited words. A word
    ''' counts as matched if its raw text, its getMean result or its getContentPersian form occurs
    ''' in the padded statement or in its getContentPersian form.
    ''' </summary>
    Function getCompareRes(a_statment1 As String, a_statment2 As String) As List(Of String)
        Dim r As New List(Of String)

        Dim strw() As String = Split(a_statment1, " ")
        Dim wc As Integer = 0
        Dim whc As Integer = 0
        Dim whcSentence As Integer = 0

        ' The padding lets the whole-word checks below match the first and last words of the
        ' statement. The extra empty pieces it adds to the split are skipped by the count loop.
        a_statment2 = " " & a_statment2 & " "
        Dim arra() As String = Split(a_statment2, " ")

        For Each val As String In arra
            If val.Trim.Equals("") Then
            Else
                wc += 1
            End If
        Next

        Dim statContent = getContentPersian(a_statment2)

        For Each strck As String In strw
            If Not strck.Trim.Equals("") Then

                Dim meanCheck As String = ""
                meanCheck = getMean(strck)

                ' This is a substring test, so a word that appears only inside a longer word still
                ' counts toward whc.
                If (a_statment2.Contains(strck) OrElse _
                    a_statment2.Contains(meanCheck) _
                    OrElse a_statment2.Contains(getContentPersian(strck)) _
                    OrElse statContent.Contains(meanCheck) _
                    OrElse statContent.Contains(strck)) _
                    OrElse statContent.Contains(getContentPersian(strck)) Then
                    whc += 1
                End If

                ' This is the same test with spaces on both sides, so only whole words raise
                ' whcSentence.
                If (a_statment2.Contains(" " & strck & " ") _
                    OrElse a_statment2.Contains(" " & meanCheck & " ") _
                    OrElse a_statment2.Contains(" " & getContentPersian(strck) & " ") _
                    OrElse statContent.Contains(" " & meanCheck & " ") _
                    OrElse statContent.Contains(" " & strck & " ")) _
                    OrElse statContent.Contains(" " & getContentPersian(strck) & " ") Then
                    whcSentence += 1
                End If

            End If
        Next

        ' Dividing the smaller count by the larger keeps the value at or below 100. For example,
        ' with 2 matches against a 4-word statement the result is "50". "/" is floating division,
        ' so 1 against 3 gives "33.33…". If both counts are 0 the result is NaN.
        If whc > wc Then
            r.Add(((wc * 100) / whc).ToString.Trim)
        Else
            r.Add(((whc * 100) / wc).ToString.Trim)
        End If

        r.Add(whcSentence.ToString.Trim)

        Return r
    End Function


    ''' <summary>
    ''' Builds CREATE INDEX on one column, or on two when a_fldName2 is non-blank. Each column is
    ''' ascending, and every name is trimmed and wrapped in double quotes as an SQLite identifier.
    ''' The statement runs through SQLiteNahadExec with no transaction.
    ''' </summary>
    Sub createSQLiteDBIndx(ByVal a_tblName As String, ByVal a_fldName As String, ByVal a_indxName As String, Optional ByVal a_fldName2 As String = "")
        If a_fldName2.Trim.Equals("") Then
            'CREATE INDEX "Id" ON "fldFile" ("Id" ASC)
            Dim l_st As String = "CREATE INDEX """ & a_indxName.Trim & """ ON """ & a_tblName.Trim & """ (""" & a_fldName.Trim & """ ASC)"
            Dim con As SQLiteTransaction = Nothing
            SQLiteNahadExec(l_st, con, "")
        Else
            'CREATE INDEX "VerifyLawID" ON "lwsection" ("F_LWVerifyLawID" ASC, "TextOrder" ASC)
            Dim l_st As String = "CREATE INDEX """ & a_indxName.Trim & """ ON """ & a_tblName.Trim & """ (""" & a_fldName.Trim & """ ASC, """ & a_fldName2.Trim & """ ASC)"
            Dim con As SQLiteTransaction = Nothing
            SQLiteNahadExec(l_st, con, "")
        End If
    End Sub

    ''' <summary>
    ''' Returns "" when nothing is left after HTML tags are removed. The check runs on the
    ''' tag-stripped text, but the replacements below work on the original text.
    ''' </summary>
    Function removeInvalidChar(ByVal a_st As String) As String
        If returnString_HtmlTagEliminate(a_st).Trim.Equals("") Then
            Return ""
        End If
        ' The literal "& vbCr &" is removed before lone "&" and "vbCr", so no stray fragments of
        ' it remain.
        Dim r As String = Replace(a_st, "& vbCr &", "")
        r = Replace(r, "vbCr", "")
        r = Replace(r, vbCr, "")
        r = Replace(r, "&", "")
        r = Replace(r, """", "")
        ' Each pass deletes pairs of spaces. A run with an even number of spaces vanishes, and an
        ' odd run leaves one space, so "a   b" becomes "a b" and "a  b" becomes "ab".
        r = Replace(r, "  ", "")
        r = Replace(r, "  ", "")
        r = Replace(r, "  ", "")
        r = Replace(r, "  ", "")
        Return r
    End Function

    ''' <summary>
    ''' Opens the save dialog in the folder of the box's current path and saves the chosen path
    ''' under the "history" section with a key chosen per box. A cancelled dialog leaves an empty
    ''' FileName, so neither the box nor the setting changes.
    ''' </summary>
    Sub selectFile(ByRef a_txtBox As TextBox, ByVal a_extention As String)
        Dim st() As String = Split(a_txtBox.Text, "\")
        Dim l_st As String = ""
        ' Drops the last backslash segment, so "C:\data\law.db" gives "C:\data\". Text without a
        ' backslash gives "".
        For i As Integer = LBound(st) To UBound(st) - 1
            l_st &= st(i) & "\"
        Next
        Dim dbFilePath As New SaveFileDialog()
        dbFilePath.CheckPathExists = True
        dbFilePath.InitialDirectory = l_st
        dbFilePath.RestoreDirectory = True
        Dim l_histKey As String
        If a_txtBox.Name.Equals("txtSQLiteNahadDBFilePath") Then
            ' l_histKey is the SaveSetting key, so each box keeps its own history
            ' entry.
            l_histKey = "LawBrowser4.db"
            dbFilePath.DefaultExt = "db"
        Else
            l_histKey = "mmdotic.mmn"
            dbFilePath.DefaultExt = "mmn"
        End If

        dbFilePath.Filter = a_extention
        dbFilePath.ShowDialog()
        If dbFilePath.FileName.Trim <> "" Then
            a_txtBox.Text = dbFilePath.FileName
            SaveSetting("aipmdoticpnl", "history", l_histKey, a_txtBox.Text)
        End If
    End Sub

    ''' <summary>
    ''' The time is appended straight after the text with no separator. DoEvents lets the list
    ''' repaint while a long job keeps the UI thread busy.
    ''' </summary>
    <System.Runtime.CompilerServices.Extension()>
    Sub addLog(ByRef a_lst As ListBox, ByVal a_txt As String)
        a_lst.Items.Add(a_txt & Now.ToLongTimeString)
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' True only when the normalised value has exactly three slash-separated parts. For example,
    ''' "1399" becomes "1399/01/01" and passes, while "12/5" is returned unchanged by getValidDate
    ''' and fails.
    ''' </summary>
    Function isDatePersian(ByVal a_st As String) As Boolean
        Dim r As Boolean = True
        Dim s1 As String = MReplace(a_st, "//", "/")
        If s1.Trim.Equals("") OrElse s1.Trim.Equals("-") Then
            Return False
        End If
        If s1.Trim.Equals("0") Then
            Return False
        End If
        s1 = getValidDate(s1)
        Dim str() As String = Split(s1, "/")
        If UBound(str) <> 2 Then
            Return False
        End If
        Return r
    End Function


    ''' <summary>
    ''' Turns a loose date into year/month/day with a 4-digit year and 2-digit month and day. An
    ''' exception shows a message box and returns s1 as it stood at that point.
    ''' </summary>
    Function getValidDate(ByVal a_ApproveDate As String) As String
        Dim s1 As String = MReplace(a_ApproveDate, "//", "/")
        Dim str() As String
        Try
            If s1.Trim.Equals("") Then
                Return ""
            End If
            If s1.Trim.Equals("-") Then
                Return ""
            End If
            ' Val reads only the leading number, so "0/0/0" or text that starts with a non-digit
            ' returns "".
            If Val(s1.Trim) = 0 Then
                Return ""
            End If
            str = Split(s1, "/")
            ' When the value has other than three parts and is a plain number, it becomes a year:
            ' "1399" gives "1399/01/01" and "99" gives "0099/01/01". Anything else is returned
            ' unchanged. Both cases beep.
            If UBound(str) <> 2 Then
                If Val(s1).ToString.Trim.Equals(s1.Trim) Then
                    If s1.Trim.Length = 4 Then
                        s1 = s1.Trim & "/01/01"
                    Else
                        s1 = "00" & s1.Trim & "/01/01"
                    End If
                End If
                Beep()
                Return s1
            End If

            ' A third part above 31 cannot be a day, so the original argument is treated as
            ' day/month/year and reversed. For example, "5/3/1399" gives "1399/03/05".
            If Val(str(2)) > 31 Then
                Return getValidDateReversed(a_ApproveDate)
            End If

            If str(2).Trim.Length = 1 Then
                str(2) = "0" & str(2)
            End If

            If str(1).Trim.Length = 1 Then
                str(1) = "0" & str(1)
            End If

            ' A two-digit year is put in the 1300s: "99/1/2" gives "1399/01/02".
            If str(0).Trim.Length = 2 Then
                str(0) = "13" & str(0)
            End If
            s1 = str(0) & "/" & str(1) & "/" & str(2)
        Catch ex As Exception
            MsgBox("error in getValidDate" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "getValidDate:" & a_ApproveDate)
        End Try
        Return s1
    End Function


    ''' <summary>
    ''' Swaps the first and third parts without padding, so "1399/03/05" gives "05/03/1399". With
    ''' fewer than three parts, the index error is caught and the normalised input is returned.
    ''' </summary>
    Function getDateReversed(ByVal a_date As String) As String
        a_date = MReplace(a_date, "//", "/")
        If a_date.Trim.Equals("") Then Return ""
        If a_date.Trim.Equals("-") Then Return ""
        Dim str() As String = Split(a_date, "/")
        Dim l_st As String = ""
        Try
            l_st = str(2).Trim & "/" & str(1).Trim & "/" & str(0).Trim
        Catch ex As Exception
            l_st = a_date
        End Try
        Return l_st
    End Function

    ''' <summary>
    ''' A value whose first part has 4 characters is returned trimmed. Otherwise the parts are
    ''' reversed and the middle and last parts get a leading zero when they are not two characters
    ''' long.
    ''' </summary>
    Function getValidDateReversed(ByVal a_date As String) As String
        a_date = MReplace(a_date, "//", "/")
        If a_date.Trim.Equals("") Then Return ""
        If a_date.Trim.Equals("-") Then Return ""
        Dim str() As String = Split(a_date, "/")
        If str(0).Trim.Length = 4 Then
            Return a_date.Trim
        End If
        Dim l_st As String = ""
        Try
            l_st = str(2).Trim & If(str(1).Trim.Length = 2, "/", "/0") & str(1).Trim & If(str(0).Trim.Length = 2, "/", "/0") & str(0).Trim
        Catch ex As Exception
            l_st = a_date
        End Try
        Return l_st
    End Function

    ''' <summary>
    ''' Joins the captions of law-level topics (rows with no section id), each followed by "-", for
    ''' example "A-B-". A law with no such rows gives "".
    ''' </summary>
    Function getLawTopicText(ByVal a_lawId As Decimal) As String
        Dim l_caller As String = "mdlDB.getLawTopicText.lwID" & a_lawId.ToString.Trim
        Dim dt As DataTable = getDT("select t.caption topiccap ,lst.F_LWLAwID,lst.F_SectionID from lwsectiontopic lst inner join lwtopic t on lst.F_TOPICID=t.id where (lst.f_lwlawid=" & a_lawId.ToString.Trim & " and lst.F_SectionID IS NULL) ", l_caller)
        dt.DefaultView.Sort = "F_SectionID"
        Dim l_topics As String = ""
        For Each drv As DataRowView In dt.DefaultView
            l_topics = l_topics & drv("topiccap") & "-"
        Next
        Return l_topics
    End Function

    ''' <summary>
    ''' Uses the same law-level query as getLawTopicText and wraps the joined captions in a blue
    ''' right-to-left paragraph with a label.
    ''' </summary>
    Function getLawTopic(ByVal a_lawId As Decimal) As String
        Dim l_caller As String = "mdlDB.getLawTopic.lwID" & a_lawId.ToString.Trim
        Dim r As String = ""
        Dim dt As DataTable = getDT("select t.caption topiccap ,lst.F_LWLAwID,lst.F_SectionID from lwsectiontopic lst inner join lwtopic t on lst.F_TOPICID=t.id where (lst.f_lwlawid=" & a_lawId.ToString.Trim & " and lst.F_SectionID IS NULL) ", l_caller)
        dt.DefaultView.Sort = "F_SectionID"
        Dim l_topics As String = ""
        For Each drv As DataRowView In dt.DefaultView
            l_topics = l_topics & drv("topiccap") & "-"
        Next
        r = "<p dir=""rtl"" style=""color:BLUE"">  کدهاي ساير منابع مصوبه کل متن : " & l_topics & "</p>"
        Return r
    End Function

    ''' <summary>
    ''' Same as getLawTopic, but limited to topics linked to the given section.
    ''' </summary>
    Function getLawTopicSectionHTML(ByVal a_lawId As Decimal, ByVal a_lwsecId As Decimal) As String
        Dim l_caller As String = "mdlDB.getLawTopicSectionHTML.lwID" & a_lawId.ToString.Trim
        Dim r As String = ""
        Dim dt As DataTable = getDT("select t.caption topiccap ,lst.F_LWLAwID,lst.F_SectionID from lwsectiontopic lst inner join lwtopic t on lst.F_TOPICID=t.id where (lst.f_lwlawid=" & a_lawId.ToString.Trim & " and lst.F_SectionID=" & a_lwsecId.ToString.Trim & ")", l_caller)
        dt.DefaultView.Sort = "F_SectionID"
        Dim l_topics As String = ""
        For Each drv As DataRowView In dt.DefaultView
            l_topics = l_topics & drv("topiccap") & "-"
        Next
        r = "<p dir=""rtl"" style=""color:BLUE""> کدهاي ساير منابع : " & l_topics & "</p>"
        Return r
    End Function

    Function getLawBodyHTML1(ByVal a_lawId As Decimal) As String
        Dim l_sql As String = " SELECT ls.SectionText, ls.TextOrder, ls.StateNo,ls.F_CMBaseTableID_SectionStatus ,ls.F_LWLawID,coalesce(l.F_CMBASETABLEID_LASTSTATUS,0) lwstatus,ls.id FROM lwsection ls inner join lwlaw l on l.id=ls.F_LWLawID where l.id=" & a_lawId.ToString.Trim & " ORDER BY ls.F_LWLawID ASC , ls.TextOrder ASC,  ls.StateNo DESC"
        Dim dtSection, dtLog As DataTable
        Dim r As String
        Dim prevOrder, lawStatus As Integer
        Dim l_html As String
        Dim con As SQLiteConnection = Nothing
        dtSection = getSQLiteNahadDT(l_sql, con, "")
        ' Newest StateNo comes first within each TextOrder. Together with the prevOrder check,
        ' only the first row of each TextOrder group is considered.
        dtSection.DefaultView.Sort = " F_LWLawID ASC , TextOrder ASC ,  StateNo DESC "
        Dim l_sqlLog As String = "select F_LWSECTIONID,SectionText from lwsectionlog where F_LWLAWID=" & a_lawId.ToString.Trim
        con = Nothing
        dtLog = getSQLiteNahadDT(l_sqlLog, con, "")
        dtLog.DefaultView.Sort = "F_LWSECTIONID"
        r = getLawTopic(a_lawId)
        ' -2 makes the first row always start a new group, as long as no TextOrder equals -2.
        prevOrder = -2
        lawStatus = 0
        l_html = ""
        For Each drv As DataRowView In dtSection.DefaultView
            If IsDBNull(drv("lwstatus")) Then
                lawStatus = 1
            Else
                lawStatus = CInt(drv("lwstatus"))
            End If
            If prevOrder <> drv("TextOrder") Then
                ' Sections with these status codes produce no HTML. prevOrder still advances for
                ' them, so older states of the same TextOrder are skipped too.
                If drv("F_CMBaseTableID_SectionStatus") = 6 Or drv("F_CMBaseTableID_SectionStatus") = 11 Or drv("F_CMBaseTableID_SectionStatus") = 16 Then
                Else
                    ' Find works because the log view is sorted on F_LWSECTIONID. Non-blank log
                    ' text is used in place of the section text.
                    Dim logIndex As Integer = dtLog.DefaultView.Find(drv("id"))
                    Dim logText As String = ""
                    If logIndex > -1 Then logText = CStr(dtLog.DefaultView(logIndex)("SectionText"))
                    If Not logText.Trim.Equals("") Then
                        l_html = "<p dir=""rtl"" id=""secId" & drv("Id").ToString.Trim & """ style=""color:" & getLawStatusColor(CStr(drv("F_CMBaseTableID_SectionStatus"))) & """>" & Replace(Replace(logText, "'", ""), """", "") & "</p>"
                    Else
                        ' When the law's last status is 7, 5 or 9, every section is shown in red
                        ' regardless of its own status.
                        If lawStatus = 7 OrElse lawStatus = 5 OrElse lawStatus = 9 Then
                            l_html = "<p dir=""rtl"" id=""secId" & drv("Id").ToString.Trim & """ style=""color:Red"">" & Replace(Replace(drv("SectionText").ToString, "'", ""), """", "") & "</p>"
                        Else
                            If drv("F_CMBaseTableID_SectionStatus") = 11 Then
                                l_html = "<p dir=""rtl"" id=""secId" & drv("Id").ToString.Trim & """ style=""color:" & getLawStatusColor(CStr(drv("F_CMBaseTableID_SectionStatus"))) & """><b>تفسير :</b>" & Replace(Replace(drv("SectionText").ToString, "'", ""), """", "") & "</p>"
                            Else
                                l_html = "<p dir=""rtl"" id=""secId" & drv("Id").ToString.Trim & """ style=""color:" & getLawStatusColor(CStr(drv("F_CMBaseTableID_SectionStatus"))) & """>" & Replace(Replace(drv("SectionText").ToString, "'", ""), """", "") & "</p>"
                            End If
                        End If
                    End If
                    ' Each rendered paragraph goes through getLawSecPlanHRef before the section's
                    ' topics and plan HTML are appended after it.
                    l_html = getLawSecPlanHRef(CDec(drv("Id")), l_html)
                    Dim topicHtml As String = getLawTopicSectionHTML(a_lawId, CDec(drv("id")))
                    Dim hasPlan As Boolean = False
                    Dim planHtml As String = getLawSectionPlanHTML(CDec(drv("id")), hasPlan)
                    r &= l_html
                    r = r & topicHtml & planHtml
                End If
            End If
            prevOrder = CInt(drv("TextOrder"))
        Next
        Try
            ' The whole body goes through getContentPersian before it is wrapped. If that throws,
            ' the message is shown and the unwrapped HTML is returned.
            r = "<html><body id=""mmbody"" dir=""rtl"">" & getContentPersian(r) & "</body></html>"
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "body error")
        End Try
        Return r
    End Function

End Module
