Option Explicit On

Partial Module mdlDB

    ''' <summary>
    ''' Builds the full page for one law. Its sections are read in order, and each is rendered as a
    ''' coloured paragraph. After each paragraph come a paragraph of topic captions and a paragraph
    ''' of plan codes. The whole body is then put through getContentPersian. The section, log, topic
    ''' and plan tables are each loaded once, up front. They are then narrowed per section with
    ''' RowFilter inside the loop, rather than queried per section.
    ''' </summary>
    Public Function getLawBodyHTML(ByVal a_lawId As Decimal) As String
        ' Each of the five queries below gets its own key, made from this law id plus a distinct
        ' suffix, when it is passed to getDT.
        Dim v_cKey As String = "mdlDB.getLawBodyHTML.lwID." & a_lawId.ToString.Trim
        '--------------------
        'get matn
        Dim v_dt As DataTable = getDT(" SELECT ls.SectionText, ls.TextOrder, ls.StateNo,ls.F_CMBaseTableID_SectionStatus ,ls.F_LWLawID,coalesce(l.F_CMBASETABLEID_LASTSTATUS,0) lwstatus,ls.id " & _
                                      "FROM lwsection ls inner join lwlaw l on l.id=ls.F_LWLawID where l.id=" & a_lawId.ToString.Trim & _
                                      " ORDER BY ls.F_LWLawID ASC , ls.TextOrder ASC,  ls.StateNo DESC", _
                                      v_cKey & ".getLwMatnPrim")
        'log
        Dim v_dtlog As DataTable = getDT("select F_LWSECTIONID,SectionText from lwsectionlog where F_LWLAWID=" & a_lawId.ToString.Trim, v_cKey & ".getSecLog")
        ' DefaultView.Find searches on the view's sort key, so this sort must be set before the
        ' Find in the loop or that call fails.
        v_dtlog.DefaultView.Sort = "F_LWSECTIONID"
        'taghti
        Dim v_dtTaghti As DataTable = getDT("select lp.sectext,lp.f_lwlawsecid  from lwlawplan lp inner join lwplan p on p.id=lp.f_lwplanid where  not lp.sectext is null and rtrim(ltrim(lp.sectext))<>''", v_cKey & ".getSecPlansTaghti")
        ' This query is not limited to the current law. It loads every plan row with a non-blank
        ' sectext, and the RowFilter in the loop then narrows it to one section.
        v_dtTaghti.DefaultView.Sort = "sectext"
        'topic
        Dim v_dtTopic As DataTable = getDT("select t.caption topiccap ,lst.F_LWLAwID,coalesce(lst.F_SectionID,0) F_SectionID from lwsectiontopic lst inner join lwtopic t on lst.F_TOPICID=t.id where lst.F_LWLAwID=" & a_lawId.ToString.Trim, v_cKey & ".getSecTopic")
        ' The query turns a null F_SectionID into 0, so such topic rows match only a section whose
        ' id is 0.
        v_dtTopic.DefaultView.Sort = "F_SectionID"
        'plan
        Dim v_dtall As DataTable = getDT("select p.caption,lp.sectext,p.planlevel,lp.planstate,lp.f_lwlawsecid  from lwlawplan lp inner join lwplan p on p.id=lp.f_lwplanid where lp.f_lwlawsecid in (select id from lwsection where f_lwlawid=" & a_lawId.ToString.Trim & ") ", v_cKey & ".getSecPlansAll")
        ' Sorting by sectext puts rows with the same sectext next to each other. The grouping by
        ' LastSectx in the loop depends on that order.
        v_dtall.DefaultView.Sort = "sectext,caption"
        '------------
        Dim v_Result As String = getLawTopic(a_lawId)
        ' Starting at -2 makes the first row start a new group unless its TextOrder is itself -2.
        Dim lastTextOrder As Integer = -2
        Dim v_cnt As Integer = v_dt.DefaultView.Count
        Dim v_lwstatus As Integer = 0
        Dim v_i As Integer = 0
        Dim v_ptext As String = ""
        ' Rows arrive ordered by TextOrder and then StateNo descending. So the first row of each
        ' TextOrder is the one with the highest StateNo. Only that row is rendered, and later rows
        ' with the same TextOrder are passed over.
        For Each DRV As DataRowView In v_dt.DefaultView
            ' The query already turns a null law status into 0, so the DBNull branch giving 1 is
            ' reached only if the column itself comes back null.
            If IsDBNull(DRV("lwstatus")) Then v_lwstatus = 1 Else v_lwstatus = CType(DRV("lwstatus"), Integer)
            ' If the first row of a TextOrder has status 6, 11 or 16, nothing is output for that
            ' TextOrder at all. lastTextOrder still moves on at the bottom, so the remaining rows
            ' of the group are skipped too.
            If lastTextOrder <> DRV("TextOrder") Then
                'last status
                If DRV("F_CMBaseTableID_SectionStatus") = 6 Or
                   DRV("F_CMBaseTableID_SectionStatus") = 11 Or
                    DRV("F_CMBaseTableID_SectionStatus") = 16 Then
                    ' Skit state mandand 
                Else
                    ' Find returns the index of the matching row in the sorted view, or -1 when
                    ' this section has no log entry.
                    Dim ccid As Integer = v_dtlog.DefaultView.Find(DRV("id"))
                    Dim secTextlogid As String = ""
                    If ccid > -1 Then
                        secTextlogid = v_dtlog.DefaultView(ccid).Item("SectionText")
                    End If
                    ' Non-blank log text takes the place of the section's own text. It is coloured
                    ' by the section status, and the law-status check below does not apply to it.
                    If Not secTextlogid.Trim.Equals("") Then
                        v_ptext = "<p dir=""rtl"" id=""secId" & DRV("Id").ToString.Trim & """ style=""color:" & getLawStatusColor(DRV("F_CMBaseTableID_SectionStatus")) & """>" & _
                                  Replace(Replace(secTextlogid, "'", ""), """", "") & "</p>"
                    Else
                        ' When the law-level status is 9, 5 or 7, every section without log text
                        ' is shown in red, whatever its own status colour would be.
                        If v_lwstatus = 9 Or v_lwstatus = 5 Or v_lwstatus = 7 Then
                            v_ptext = "<p dir=""rtl"" id=""secId" & DRV("Id").ToString.Trim & """ style=""color:Red"">" & Replace(Replace(DRV("SectionText").ToString, "'", ""), """", "") & "</p>"
                        ElseIf DRV("F_CMBaseTableID_SectionStatus") = 11 Then
                            v_ptext = "<p dir=""rtl"" id=""secId" & DRV("Id").ToString.Trim & """ style=""color:" & getLawStatusColor(DRV("F_CMBaseTableID_SectionStatus")) & """><b>تفسير :</b>" & Replace(Replace(DRV("SectionText").ToString, "'", ""), """", "") & "</p>"
                        Else
                            v_ptext = "<p dir=""rtl"" id=""secId" & DRV("Id").ToString.Trim & """ style=""color:" & getLawStatusColor(DRV("F_CMBaseTableID_SectionStatus")) & """>" & Replace(Replace(DRV("SectionText").ToString, "'", ""), """", "") & "</p>"
                        End If

                    End If
                    'taghti
                    v_dtTaghti.DefaultView.RowFilter = "f_lwlawsecid=" & DRV("Id").ToString.Trim
                    ' Each plan sectext is replaced with a plain text Replace over the whole
                    ' paragraph, tag attributes included. The search uses the untrimmed sectext,
                    ' but the link shows the trimmed one.
                    For Each TGR As DataRowView In v_dtTaghti.DefaultView
                        If Not sd(TGR("sectext")).ToString.Trim.Equals("") Then _
                            v_ptext = Replace(v_ptext, sd(TGR("sectext")).ToString, "<a href=""#"">" & sd(TGR("sectext")).ToString.Trim & "</a>")
                    Next
                    'topic
                    Dim v_strTopic As String = ""
                    Dim v_strTopicitem As String = ""
                    v_dtTopic.DefaultView.RowFilter = "F_SectionID=" & DRV("id").ToString.Trim()
                    For Each TDR As DataRowView In v_dtTopic.DefaultView
                        v_strTopicitem = v_strTopicitem & TDR("topiccap") & "-"
                    Next
                    ' The topic paragraph is appended even when the section has no topics, so the
                    ' label always appears.
                    v_strTopic = "<p dir=""rtl"" style=""color:BLUE""> کدهاي ساير منابع : " & v_strTopicitem & "</p>"
                    'plan
                    Dim v_hasplan As Boolean = False
                    Dim v_strplan As String = ""
                    Dim v_strplainItem As String = ""
                    v_dtall.DefaultView.RowFilter = "f_lwlawsecid=" & DRV("id").ToString.Trim()
                    Dim v_strplainM As String = ""
                    Dim v_strplainA As String = ""
                    Dim v_capsM, v_capsA As New List(Of String)
                    Dim v_strplainTq As String = ""
                    Dim LastSectx As String = ""
                    ' Rows with a blank sectext go into the main list (planstate 1) or the sub
                    ' list. Each list keeps a caption only once. Rows with a sectext go into the
                    ' segmented list.
                    For Each TDR As DataRowView In v_dtall.DefaultView
                        v_hasplan = True
                        If sd(TDR("sectext")).ToString.Trim.Equals("") Then
                            'main plan
                            If TDR("planstate") = 1 Then
                                If Not v_capsM.Contains(TDR("caption").ToString) Then
                                    v_capsM.Add(TDR("caption").ToString)
                                    v_strplainM = v_strplainM & TDR("caption") & "-"
                                End If
                            Else
                                If Not v_capsA.Contains(TDR("caption").ToString) Then
                                    v_capsA.Add(TDR("caption").ToString)
                                    v_strplainA = v_strplainA & TDR("caption") & "-"
                                End If
                            End If
                        Else
                            ' Example: rows (x,A), (x,B), (y,C) build "<a>x</a>:A-B- |
                            ' <a>y</a>:C-". A repeated sectext adds only its caption, and a new
                            ' sectext adds a separator and a link.
                            If LastSectx.Trim.Equals(sd(TDR("sectext")).ToString.Trim) Then
                                v_strplainTq &= TDR("caption").ToString.Trim & "-"
                            Else
                                v_strplainTq = v_strplainTq & IIf(v_strplainTq.Trim.Equals(""), "", " | ") &
                                    "<a href=" & Chr(34) & "#" & Chr(34) & ">" & sd(TDR("sectext")).ToString.Trim & "</a>" &
                                    ":" & TDR("caption").ToString.Trim & "-"
                            End If
                        End If
                        LastSectx = sd(TDR("sectext")).ToString.Trim
                    Next
                    ' All three labels are written even when their lists are empty.
                    v_strplainItem = "<p dir=""rtl"" style=""color:BLUE"">    ساختار موضوعي کدهاي اصلي : " & v_strplainM & "<br/><a style=""color:RED"">  کدهاي فرعي : " & v_strplainA & "</a><br/> کدهاي تقطيع: " & v_strplainTq & "</p>"
                    v_strplan = v_strplainItem
                    v_Result &= v_ptext
                    v_Result = v_Result & v_strTopic & v_strplan
                End If
            End If
            ' This is updated for skipped rows as well, which keeps later rows of the same
            ' TextOrder from being rendered.
            lastTextOrder = DRV("TextOrder")
        Next
        Try
            ' getContentPersian runs over the markup as well as the text. If it throws, a message
            ' box is shown and the result comes back without the html and body wrapper.
            v_Result = "<html><body id=""mmbody"" dir=""rtl"">" & getContentPersian(v_Result) & "</body></html>"
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "body error")
        End Try

        Return v_Result
    End Function
    ''' <summary>
    ''' Returns a_secText with every plan sectext stored for this section turned into a "#" link.
    ''' This is the same substitution getLawBodyHTML applies to each paragraph.
    ''' </summary>
    Public Function getLawSecPlanHRef(ByVal a_lwsecId As Decimal, ByVal a_secText As String) As String
        Dim v_cKey As String = "mdlDB.getLawSecPlanHRef.secID." & a_lwsecId.ToString.Trim
        Dim s As String = a_secText

        Dim v_dt As DataTable = getDT("select lp.sectext  from lwlawplan lp inner join lwplan p on p.id=lp.f_lwplanid where  not lp.sectext is null and rtrim(ltrim(lp.sectext))<>'' and  f_lwlawsecid=" & a_lwsecId.ToString.Trim, v_cKey)
        v_dt.DefaultView.Sort = "sectext"
        ' The loop walks Rows, not DefaultView, so replacements happen in table order, not in the
        ' order set by the sort above.
        For Each DR As DataRow In v_dt.Rows
            If Not sd(DR("sectext")).ToString.Trim.Equals("") Then _
                s = Replace(s, sd(DR("sectext")).ToString, "<a href=""#"">" & sd(DR("sectext")).ToString.Trim & "</a>")

        Next
        Return s
    End Function
    ''' <summary>
    ''' Builds the plan paragraph for a single section, in the same way as the plan block inside
    ''' getLawBodyHTML. a_hasPlan tells the caller whether any plan row was found.
    ''' </summary>
    Public Function getLawSectionPlanHTML(ByVal a_lwsecId As Decimal, ByRef a_hasPlan As Boolean) As String
        Dim v_cKey As String = "mdlDB.getLawSectionPlanHTML.secID." & a_lwsecId.ToString.Trim
        Dim s As String = ""
        Dim v_dtall As DataTable = getDT("select p.caption,lp.sectext,p.planlevel,lp.planstate  from lwlawplan lp inner join lwplan p on p.id=lp.f_lwplanid where f_lwlawsecid=" & a_lwsecId.ToString.Trim, v_cKey)
        v_dtall.DefaultView.Sort = "sectext,caption"
        Dim v_strplainM As String = ""
        Dim v_strplainA As String = ""
        Dim v_capsM, v_capsA As New List(Of String)
        Dim v_strplainTq As String = ""
        Dim LastSectx As String = ""
        ' Reset first, so a section with no plan rows leaves a_hasPlan False.
        a_hasPlan = False
        For Each TDR As DataRowView In v_dtall.DefaultView
            a_hasPlan = True
            If sd(TDR("sectext")).ToString.Trim.Equals("") Then
                'main plan
                If TDR("planstate") = 1 Then
                    If Not v_capsM.Contains(TDR("caption").ToString) Then
                        v_capsM.Add(TDR("caption").ToString)
                        v_strplainM = v_strplainM & TDR("caption") & "-"
                    End If
                Else
                    If Not v_capsA.Contains(TDR("caption").ToString) Then
                        v_capsA.Add(TDR("caption").ToString)
                        v_strplainA = v_strplainA & TDR("caption") & "-"
                    End If
                End If
            Else
                If LastSectx.Trim.Equals(sd(TDR("sectext")).ToString.Trim) Then
                    v_strplainTq &= TDR("caption").ToString.Trim & "-"
                Else
                    v_strplainTq = v_strplainTq & IIf(v_strplainTq.Trim.Equals(""), "", " | ") &
                        "<a href=" & Chr(34) & "#" & Chr(34) & ">" & sd(TDR("sectext")).ToString.Trim & "</a>" &
                        ":" & TDR("caption").ToString.Trim & "-"
                End If
            End If
            LastSectx = sd(TDR("sectext")).ToString.Trim
        Next
        ' A paragraph with all three labels is returned even when no plan rows exist. Callers
        ' check a_hasPlan to tell the two cases apart.
        s = "<p dir=""rtl"" style=""color:BLUE"">    ساختار موضوعي کدهاي اصلي : " & v_strplainM _
               & "<br/><a style=""color:RED"">  کدهاي فرعي : " & v_strplainA & "</a><br/>" _
               & " کدهاي تقطيع: " & v_strplainTq & "</p>"
        Return s
    End Function
    ''' <summary>
    ''' Shows html in the browser control, wrapped in a body styled with g_matnStyle.
    ''' </summary>
    Public Sub DisplayHtml(ByVal html As String, ByRef a_wb As WebBrowser, Optional ByVal a_isWriteDoc As Boolean = True)
        ' Navigating to about:blank gives the control a Document, so the Write below has something
        ' to clear.
        If a_wb.Document Is Nothing OrElse a_wb.Document.Body Is Nothing Then a_wb.Navigate("about:blank")
        If Not (a_wb.Document Is Nothing) Then
            If a_isWriteDoc Then
                ' Writing an empty string clears the current page. DoEvents lets the control
                ' handle that before the new content is set.
                a_wb.Document.Write(String.Empty)
                Application.DoEvents()
            End If
        End If
        Dim strBuiler As New System.Text.StringBuilder
        ' g_matnStyle is inserted as the attribute value as it is, with no quotes added around it.
        strBuiler.Append("<html><body style=" & g_matnStyle & ">")
        If Not a_wb Is Nothing Then
            ' Tag keeps the caller's html without the added wrapper, so it can be read back later.
            a_wb.Tag = html
        End If
        strBuiler.Append(html)
        strBuiler.Append("</body></html>")
        ' Setting DocumentText starts a navigation, so the new document is loaded asynchronously
        ' and is not ready when this line returns.
        a_wb.DocumentText = strBuiler.ToString()
        If Not (a_wb.Document Is Nothing) Then
            Try
            Catch ex As Exception

            End Try

        End If
        Clipboard.Clear()
    End Sub
    ''' <summary>
    ''' Highlights each space-separated word of a_words in a_st, together with its
    ''' getPersianAlphabetic and getContentPersian forms. Unlike wrapOutsideTags, it replaces text
    ''' anywhere in the string, tags included.
    ''' </summary>
    Public Function applayHighlightAllCustom(ByVal a_st As String, ByVal a_words As String)
        If sd(a_words).Trim.Equals("") OrElse sd(a_st).Trim.Equals("") Then Return a_st
        ' Splitting on single spaces yields empty entries where spaces repeat. The check below
        ' skips them.
        Dim v_arrWord() As String = a_words.Split(" "c)
        Dim s As String = a_st
        Dim v_strPh As String = ""
        Dim v_persianContnet As String = ""
        For Each wr As String In v_arrWord
            'skip space word
            If wr.Trim.Equals("") Then Continue For
            v_strPh = getPersianAlphabetic(wr)
            v_persianContnet = getContentPersian(wr)
            s = Replace(s, wr.Trim, "<span style=""background-color:red;color:yellow"">" & wr.Trim & "</span>")
            ' A variant form is wrapped only if it differs from forms already wrapped, so the same
            ' text is not given two spans.
            If Not v_strPh.Trim.Equals(wr.Trim) Then _
               s = Replace(s, v_strPh.Trim, "<span style=""background-color:red;color:yellow"">" & v_strPh.Trim & "</span>")
            If Not v_persianContnet.Trim.Equals(wr.Trim) AndAlso
               Not v_persianContnet.Trim.Equals(v_strPh.Trim) Then _
                s = Replace(s, v_persianContnet.Trim, "<span style=""background-color:red;color:yellow"">" & v_persianContnet.Trim & "</span>")

        Next
        Return s

    End Function
    ''' <summary>Text for a DataView RowFilter LIKE literal: quotes doubled, and * % [ ] bracketed so they match literally.</summary>
    Public Function escapeRowFilterLike(ByVal a_value As String) As String
        ' Nothing is returned as Nothing. Examples: "O'Neil" becomes "O''Neil", and "50%" becomes
        ' "50[%]".
        If a_value Is Nothing Then Return a_value
        Dim sb As New System.Text.StringBuilder()
        For Each ch As Char In a_value
            Select Case ch
                Case "'"c
                    sb.Append("''")
                Case "["c, "]"c, "*"c, "%"c
                    sb.Append("[").Append(ch).Append("]")
                Case Else
                    sb.Append(ch)
            End Select
        Next
        Return sb.ToString()
    End Function
    ''' <summary>Wraps each a_word of a_html's text in a_wrapped, leaving tags and their attributes as they are.</summary>
    Public Function wrapOutsideTags(ByVal a_html As String, ByVal a_word As String, ByVal a_wrapped As String) As String
        ' a_word must not be Nothing. An empty word returns the html unchanged.
        If a_word.Equals("") Then Return a_html
        ' At each position, a whole tag is matched before the word, so words inside tags are
        ' consumed with the tag and kept. Example: with word "x", "<b id=x>x</b>" only changes the
        ' text x. The evaluator returns a_wrapped literally, so $ in it is not treated as a
        ' substitution.
        Return System.Text.RegularExpressions.Regex.Replace(a_html, "(<[^>]*>)|" + System.Text.RegularExpressions.Regex.Escape(a_word), _
            Function(m As System.Text.RegularExpressions.Match) If(m.Groups(1).Success, m.Value, a_wrapped))
    End Function

    ''' <summary>
    ''' Works like the other overload, but also hands the browser's document back through a_IEDoc.
    ''' </summary>
    Public Sub DisplayHtml(ByVal html As String, ByRef a_wb As WebBrowser, ByVal a_isWriteDoc As Boolean, ByRef a_IEDoc As HtmlDocument)
        If a_wb.Document Is Nothing OrElse a_wb.Document.Body Is Nothing Then a_wb.Navigate("about:blank")
        If Not (a_wb.Document Is Nothing) Then
            If a_isWriteDoc Then
                a_wb.Document.Write(String.Empty)
                Application.DoEvents()
            End If
        End If
        Dim strBuiler As New System.Text.StringBuilder
        strBuiler.Append("<html><body style=" & g_matnStyle & ">")
        If Not a_wb Is Nothing Then
            a_wb.Tag = html
        End If
        strBuiler.Append(html)
        strBuiler.Append("</body></html>")
        a_wb.DocumentText = strBuiler.ToString()
        If Not (a_wb.Document Is Nothing) Then
            Try
            Catch ex As Exception

            End Try

        End If
        ' a_IEDoc is filled only when the caller passed Nothing. An existing reference is left as
        ' it is.
        If Nothing Is a_IEDoc Then
            a_IEDoc = a_wb.Document
        End If
        ' Unlike the other overload, a failure to clear the clipboard is ignored here.
        Try
            Clipboard.Clear()
        Catch ex As Exception

        End Try

    End Sub
    Public Sub setCursor(ByRef a_frm As Form, a_cursor As System.Windows.Forms.Cursor)
        ' A Nothing form is ignored, and any error while setting the cursor is swallowed.
        Try : If a_frm Is Nothing Then Return
            a_frm.Cursor = a_cursor
            ' Pumping messages twice lets the new cursor show before the caller starts its
            ' long-running work.
            Application.DoEvents()
            Application.DoEvents()
        Catch ex As Exception
        End Try

    End Sub
    Public Sub WaitCursor(ByRef a_frm As Form)
        setCursor(a_frm, Cursors.WaitCursor)
    End Sub
    Public Sub DefCursor(ByRef a_frm As Form)
        setCursor(a_frm, Cursors.Default)
    End Sub
    ''' <summary>
    ''' These two helpers act on g_mdiForm instead of a passed form.
    ''' </summary>
    Public Sub WaitCursorMDI()
        setCursor(g_mdiForm, Cursors.WaitCursor)
    End Sub
    Public Sub DefCursorMDI()
        setCursor(g_mdiForm, Cursors.Default)
    End Sub
    ''' <summary>
    ''' Turns DBNull and Nothing into "". Any other value is returned as the original object, not as
    ''' a string, so callers still call ToString on it.
    ''' </summary>
    Public Function sd(ByVal s As Object)
        If IsDBNull(s) Then
            sd = ""
        Else
            Try
                If s Is Nothing Then
                    sd = ""
                Else
                    sd = s
                End If
                sd.ToString()

            Catch exp As NullReferenceException
                sd = ""
            End Try

        End If

    End Function
    ''' <summary>
    ''' decrypt text
    ''' </summary>
    ''' <param name="a_st">text to decrypt</param>
    ''' <returns>return decrypt string</returns>
    ''' <remarks>move char to 9 char</remarks>
    Public Function decrypt(ByVal a_st As String) As String
        'if nothing or empty value then return empty string
        If a_st Is Nothing OrElse a_st.Trim = "" Then Return ""
        ' Index of the last character. The loop below visits each character once.
        Dim sell As Integer = CType(a_st.Length(), Integer) - 1
        Dim i As Integer = 0
        Dim sr As New System.Text.StringBuilder("")
        'loop for move char to 9 char
        Try

            For i = 0 To sell
                ' Each character code is lowered by 9, which reverses encrypt. Example: "J" (74)
                ' becomes "A" (65). A character with a code below 9 makes ChrW throw. A message
                ' box is then shown and the text built so far is returned.
                sr = sr.Append(ChrW(AscW(a_st.Substring(i, 1)) - 9))
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        Return sr.ToString
    End Function
    ''' <summary>
    ''' encrypt text
    ''' </summary>
    ''' <param name="a_st">text to encrypt</param>
    ''' <returns>return encrypt string</returns>
    ''' <remarks>move char to 9 char</remarks>
    Public Function encrypt(ByVal a_st As String) As String
        'if nothing or empty value then return empty string
        If a_st Is Nothing OrElse a_st.Trim = "" Then Return ""
        Dim sell As Integer = CType(a_st.Length(), Integer) - 1
        'loop for move char to 9 char
        Dim i As Integer = 0
        Dim sr As New System.Text.StringBuilder("")

        Try
            For i = 0 To sell
                ' Each character code is raised by 9. Example: "A" (65) becomes "J" (74). A code
                ' that would pass ChrW's upper limit throws, and the partial text is returned
                ' after a message box.
                sr = sr.Append(ChrW(AscW(a_st.Substring(i, 1)) + 9))
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        Return sr.ToString
    End Function
    ''' <summary>
    ''' Turns serialized rows into a table of string columns. Each element of a_list is a row, split
    ''' by v_sepTextRowRet into items, and each item is split by v_sepTextRet into a name and a
    ''' value.
    ''' </summary>
    Public Function generateDT(a_list As String()) As DataTable
        Dim v_dt As New DataTable
        Dim v_Item() As String
        Dim v_kv() As String
        Dim v_newrow As DataRow = Nothing
        Dim v_isAllEqual1 As Boolean = True
        ' Exactly two elements means one data row plus the trailing element, and only then is the
        ' sentinel check below made.
        Dim v_IsCheckCount As Boolean = IIf(a_list.Length = 2, True, False)
        ' The loop stops before the last element, and the item loop stops before the last item, so
        ' trailing pieces are never read.
        For i As Integer = LBound(a_list) To UBound(a_list) - 1
            v_Item = Split(a_list(i), v_sepTextRowRet)
            Try
                ' Only the first row defines the columns. A name missing from it makes the
                ' assignment for that field throw in later rows.
                If (i = LBound(a_list)) Then
                    For v_i As Integer = LBound(v_Item) To UBound(v_Item) - 1
                        If v_Item(v_i).Trim = "" Then Continue For
                        v_kv = Split(v_Item(v_i), v_sepTextRet)
                        v_dt.Columns.Add(v_kv(0), GetType(String))
                    Next
                End If
                v_newrow = v_dt.NewRow
                For v_i As Integer = LBound(v_Item) To UBound(v_Item) - 1
                    ' line item store in filed:0- filed name and field:1-field value
                    If v_Item(v_i).Trim = "" Then Continue For
                    v_kv = Split(v_Item(v_i), v_sepTextRet)
                    ' Items that do not split into exactly one name and one value are skipped.
                    If v_kv.Length <> 2 Then
                        Continue For
                    End If
                    v_newrow(v_kv(0)) = v_kv(1)
                    If v_IsCheckCount Then
                        ' One value other than "-99999" is enough to keep the single row.
                        If v_kv(1).ToString.Trim <> "-99999" Then v_isAllEqual1 = False
                    End If

                Next
            Catch ex As Exception
                ' The error shows the raw row and its index. The row is still added below with
                ' whatever fields were set before the failure.
                MsgBox(a_list(i) & vbCrLf & ex.Message, MsgBoxStyle.Critical, (i).ToString.Trim)
            End Try

            v_dt.Rows.Add(v_newrow)
        Next
        ' A single row whose values are all "-99999" is removed, leaving just the columns.
        If v_IsCheckCount AndAlso v_isAllEqual1 Then v_dt.Rows.Clear()
        ' The view allows adding and deleting rows, so a bound grid can edit the returned table.
        v_dt.DefaultView.AllowNew = True
        v_dt.DefaultView.AllowDelete = True
        Return v_dt
    End Function
End Module
