' Builds a right-to-left HTML document for one law's sections, for display in this form.
' getBodyContentHTML loads the sections from lwsectionf or lwsection, as chosen by
' rdoFirstContent, and loads the plan, topic and note tables only when their checkboxes are set.
' It then walks the sections in TextOrder and emits one coloured paragraph for each distinct
' TextOrder, preceded by topic and plan-code blocks and followed by notes and a horizontal rule.
' getBodyContentHTMLOLD walks the sections the same way but always loads every auxiliary table and
' prefers logged text from lwsectionlog. It renders no notes and puts each paragraph before its
' code blocks. Both methods pass the accumulated markup through mdlDB.getContentPersian and wrap
' it in an html/body element.
Partial Public Class frmApprovalsPlaning
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The checkbox states are read both when the tables are loaded and inside the loop. Each
    ''' auxiliary DataTable is assigned only when its checkbox is checked, and each later use is
    ''' guarded by the same checkbox.
    ''' </summary>
    Private Function getBodyContentHTML(ByVal a_lawId As Decimal) As String

        ' The law id is stored in vp_lwLawID before any query runs, as a side effect of building
        ' the body.
        vp_lwLawID = a_lawId

        ' funcName is passed as the second argument of every getDT call, with a different suffix
        ' per query such as ".first" or ".getPlan".
        Dim funcName As String = v_callerName + Me.Name + ".getBodyContentHTML.lwID" + a_lawId.ToString().Trim()

        Dim lawCont As DataTable

        ' Both branches select the same six columns in the same order, so the loop below works
        ' identically on either table.
        If (rdoFirstContent.Checked) Then
            lawCont = mdlDB.getDT(" select SectionText, TextOrder, StateNo,F_CMBaseTableID_SectionStatus ,F_LWLawID,id from lwsectionf " + _
                                  " where F_LWLAWID=" + a_lawId.ToString().Trim() + " order by F_LWLawID ASC, textorder ASC ", funcName + ".first")

        Else
            lawCont = mdlDB.getDT(" select SectionText, TextOrder, StateNo,F_CMBaseTableID_SectionStatus ,F_LWLawID,id from lwsection " + _
                                  " where F_LWLAWID=" + a_lawId.ToString().Trim() + " order by F_LWLawID ASC, textorder ASC ", funcName + ".last")

        End If
        Dim lawsecConstplan As DataTable
        If chkIsPlanShow.Checked Then
            ' This query has no law filter and returns every non-blank plan sectext. It is
            ' narrowed to one section at a time by the RowFilter on f_lwlawsecid inside the loop.
            lawsecConstplan = mdlDB.getDT("select lp.sectext,lp.f_lwlawsecid  from lwlawplan lp inner join lwplan p on p.id=lp.f_lwplanid where  not lp.sectext is null and rtrim(ltrim(lp.sectext))<>''", funcName + ".getLwTaghtiPlan")
            lawsecConstplan.DefaultView.Sort = "sectext"
        End If

        Dim topicNahad As DataTable
        If chkIsTopicNahad.Checked Then
            ' isnull maps a missing F_SectionID to 0, so the per-section RowFilter on F_SectionID
            ' never matches such rows unless a section id is 0.
            topicNahad = mdlDB.getDT("select t.caption topiccap ,lst.F_LWLAwID,isnull(lst.F_SectionID,0) F_SectionID from lwsectiontopic lst inner join" + _
                                     " lwtopic t on lst.F_TOPICID=t.id where lst.F_LWLAwID=" + a_lawId.ToString().Trim(), funcName + ".getTopic")
            topicNahad.DefaultView.Sort = "F_SectionID"
        End If

        Dim planAsli As DataTable
        If chkIsPlanShow.Checked Then
            ' The subquery always reads section ids from lwsection, even when rdoFirstContent made
            ' the loop read lwsectionf.
            planAsli = mdlDB.getDT("select p.caption,lp.sectext,p.planlevel,lp.planstate,lp.f_lwlawsecid " + _
                                   " from lwlawplan lp inner join lwplan p on p.id=lp.f_lwplanid where" + _
                                   " lp.f_lwlawsecid in (select id from lwsection where f_lwlawid=" + a_lawId.ToString().Trim() + ") ", funcName + ".getPlan")

            ' Sorting by sectext and then caption keeps rows with equal sectext adjacent, which
            ' the t_kta grouping in the loop relies on.
            planAsli.DefaultView.Sort = "sectext,caption"
        End If
        Dim lawNote As DataTable

        Dim noteHead As String = IIf(chkIsNote.Checked, "يادداشت :", "")
        If chkIsNote.Checked Then
            lawNote = mdlDB.getDT("select id,notetext,isnull(f_lwsecid,0) f_lwsecid,username from lwlawnote where f_lwlawid=" + a_lawId.ToString().Trim(), funcName + ".getNote")
            lawNote.DefaultView.Sort = "notetext"

            ' Notes with f_lwsecid 0 (null mapped to 0 by isnull) belong to the law as a whole.
            ' They are collected into noteHead and prepended to the body after the loop.
            lawNote.DefaultView.RowFilter = "f_lwsecid=0"
            For Each vi As DataRowView In lawNote.DefaultView
                noteHead = noteHead + "<br/>" + Replace(mdlDB.sd(vi("notetext")).ToString().Trim(), vbCrLf, "<br/>")
            Next
        End If

        Dim rhelper As String

        ' VB's IIf evaluates both arguments, so mdlDB.getLawTopic runs even when chkIsTopicNahad
        ' is unchecked. Its result is then discarded and rhelper starts empty.
        rhelper = IIf(chkIsTopicNahad.Checked, mdlDB.getLawTopic(a_lawId), "")

        ' -2 acts as a sentinel: the first row starts a new group unless its TextOrder is itself
        ' -2.
        Dim prevTextOrder As Integer = -2

        ' Rows(0) requires the lwlaw row to exist; with no row, the indexing throws. A null last
        ' status becomes 0, which falls to the Case Else branch below.
        Dim t_lawStatus As Integer = mdlDB.getDT("select isnull(F_CMBASETABLEID_LASTSTATUS,0) lwstatus from lwlaw where id=" + _
                                                 a_lawId.ToString().Trim(), funcName + ".getLwStatus").Rows(0).Item(0)

        Dim firstNzSectext As String = ""

        ' Only the first row of each run of equal TextOrder is rendered, because prevTextOrder is
        ' updated after every row. For example, TextOrders 1,1,2 render the first and third rows.
        ' The query orders only by law and TextOrder, so which row of a shared TextOrder is first
        ' depends on the database.
        For Each rv As DataRowView In lawCont.DefaultView

            If prevTextOrder <> rv("TextOrder") Then
                ' A status below 1 beeps and renders no section paragraph for this row.
                If rv("F_CMBaseTableID_SectionStatus") < 1 Then
                    ' The variable is cleared so the previous section's paragraph is not emitted
                    ' again for this row.
                    Beep()
                    firstNzSectext = ""
                ElseIf rv("F_CMBaseTableID_SectionStatus") <> 1 And rv("F_CMBaseTableID_SectionStatus") <> 11 Then
                    ' For statuses other than 1 and 11, the colour comes from getLawStatusColor
                    ' whatever the law status. Single and double quotes are stripped from the
                    ' section text before it is placed in the paragraph.
                    firstNzSectext = "<p dir=""rtl"" id=""secId" +
                        rv("Id").ToString().Trim() + """ style=""color:" +
                        mdlDB.getLawStatusColor(rv("F_CMBaseTableID_SectionStatus")) +
                         """>" +
                         Replace(Replace(rv("SectionText").ToString(), "'", ""), """", "") + "</p>"

                Else

                    ' For a section of status 1 or 11, a law status of 7, 5 or 9 colours it red instead
                    ' of the status colour.
                    Select Case t_lawStatus
                        Case 7, 5, 9
                            firstNzSectext = "<p dir=""rtl"" id=""secId" +
                                rv("Id").ToString().Trim() + """ style=""color:Red"">" +
                                 Replace(Replace(rv("SectionText").ToString(), "'", ""), """", "") + "</p>"
                        Case Else

                            ' Status 11 gets a bold label before its text, in its status colour.
                            If rv("F_CMBaseTableID_SectionStatus") = 11 Then
                                firstNzSectext = "<p dir=""rtl"" id=""secId" +
                                 rv("Id").ToString().Trim() + """ style=""color:" +
                                 mdlDB.getLawStatusColor(rv("F_CMBaseTableID_SectionStatus")) +
                                  """><b>تفسير :</b>" +
                                  Replace(Replace(rv("SectionText").ToString(), "'", ""), """", "") + "</p>"
                            Else


                                firstNzSectext = "<p dir=""rtl"" id=""secId" +
                                 rv("Id").ToString().Trim() + """ style=""color:" +
                                 mdlDB.getLawStatusColor(rv("F_CMBaseTableID_SectionStatus")) +
                                  """>" +
                                  Replace(Replace(rv("SectionText").ToString(), "'", ""), """", "") + "</p>"
                            End If
                    End Select
                End If

                If chkIsPlanShow.Checked Then
                    ' For each non-blank plan sectext on this section, every occurrence of that
                    ' untrimmed string in the paragraph is wrapped in an anchor whose text is the
                    ' trimmed sectext.
                    lawsecConstplan.DefaultView.RowFilter = "f_lwlawsecid=" + rv("Id").ToString().Trim()

                    For Each vi As DataRowView In lawsecConstplan.DefaultView
                        If Not mdlDB.sd(vi("sectext")).ToString().Trim().Equals("") Then
                            firstNzSectext = Replace(firstNzSectext,
                                                     mdlDB.sd(vi("sectext")).ToString(),
                                                     "<a href=""#"">" + mdlDB.sd(vi("sectext")).ToString().Trim() + "</a>")

                        End If
                    Next

                End If

                Dim topicStr As String = ""
                Dim t_PeyvandatNahad As String = ""

                If chkIsTopicNahad.Checked Then
                    ' Topic captions for this section are joined with a trailing dash, so captions
                    ' A and B give "A-B-". The blue block is still emitted with an empty list when
                    ' the section has no topics.
                    topicNahad.DefaultView.RowFilter = "F_SectionID=" + rv("id").ToString().Trim()

                    Dim tinternal As String = ""


                    For Each vi As DataRowView In topicNahad.DefaultView
                        tinternal = tinternal & vi("topiccap") & "-"
                    Next
                    t_PeyvandatNahad = "<p dir=""rtl"" style=""color:BLUE""> کدهاي ساير منابع : " + tinternal + "</p>"
                    topicStr = t_PeyvandatNahad
                End If

                ' Set to True by any plan row for this section, with or without sectext. It stays
                ' False when chkIsPlanShow is unchecked, so chkPlanShowOnly then hides every
                ' section and chkNotPlanShowOnly shows every section.
                Dim isPlanFinded As Boolean = False

                Dim t_kossarPeyvandat As String = ""
                Dim t_Peyvandat As String = ""

                If chkIsPlanShow.Checked Then
                    planAsli.DefaultView.RowFilter = "f_lwlawsecid=" + rv("id").ToString().Trim()
                    Dim t_ktitle As String = ""
                    Dim t_kfar As String = ""
                    Dim t_capsTitle, t_capsFar As New List(Of String)

                    Dim t_kta As String = ""

                    Dim firststr As String = ""

                    For Each vi As DataRowView In planAsli.DefaultView

                        isPlanFinded = True

                        ' Plans with no section text are split by planstate: 1 goes to the main
                        ' list and anything else to the secondary list. The Contains check
                        ' skips a caption already listed.
                        If mdlDB.sd(vi("sectext")).ToString().Trim().Equals("") Then
                            If vi("planstate") = 1 Then
                                If Not t_capsTitle.Contains(vi("caption").ToString()) Then
                                    t_capsTitle.Add(vi("caption").ToString())
                                    t_ktitle = t_ktitle & vi("caption") & "-"
                                End If
                            Else
                                If Not t_capsFar.Contains(vi("caption").ToString()) Then
                                    t_capsFar.Add(vi("caption").ToString())
                                    t_kfar = t_kfar & vi("caption") & "-"
                                End If
                            End If
                        Else

                            If firststr.Trim().Equals(mdlDB.sd(vi("sectext")).ToString().Trim()) Then
                                t_kta = t_kta + vi("caption").ToString().Trim() & "-"
                            Else

                                ' Plan rows are sorted by sectext then caption, so rows sharing a
                                ' sectext arrive together. A repeated sectext appends only its
                                ' caption. For example, rows (A,x),(A,y),(B,z) give `<a
                                ' href="#">A</a>:x-y- | <a href="#">B</a>:z-`.
                                t_kta = t_kta & IIf(t_kta.Trim().Equals(""), "", " | ") &
                                    "<a href=" & Chr(34) &
                                    "#" & Chr(34) & ">" & mdlDB.sd(vi("sectext")).ToString().Trim() &
                                    "</a>:" &
                                    vi("caption").ToString().Trim() & "-"

                            End If
                        End If
                        ' firststr is updated after every plan row, including blank-sectext rows,
                        ' so each row is compared against the one just before it.
                        firststr = mdlDB.sd(vi("sectext")).ToString().Trim()
                    Next

                    ' All three labelled parts are always present, even when a list is empty. The
                    ' middle list sits inside a red anchor.
                    t_Peyvandat = "<p dir=""rtl"" style=""color:BLUE"">    کدهاي اصلي : " + t_ktitle + "<br/><a style=""color:RED"">  کدهاي فرعي : " + t_kfar + "</a><br/> کدهاي تقطيع: " + t_kta + "</p>"
                    t_kossarPeyvandat = t_Peyvandat

                End If
                ' chkNotPlanShowOnly is tested first, so it wins if both options are checked. In
                ' every mode, the topic and plan blocks come before the section paragraph.
                If chkNotPlanShowOnly.Checked Then
                    If Not isPlanFinded Then
                        rhelper = rhelper + topicStr + t_kossarPeyvandat

                        rhelper = rhelper + firstNzSectext
                    End If
                ElseIf chkPlanShowOnly.Checked Then
                    If isPlanFinded Then
                        rhelper = rhelper + topicStr + t_kossarPeyvandat
                        rhelper = rhelper + firstNzSectext
                    End If
                Else
                    rhelper = rhelper + topicStr + t_kossarPeyvandat
                    rhelper = rhelper + firstNzSectext
                End If

                ' The note paragraph and the horizontal rule that follows are added outside the
                ' display-mode filter, so they appear even for a section whose paragraph was left
                ' out.
                Dim noteEtebar As String = IIf(chkIsNote.Checked, "يادداشت :", "")

                If chkIsNote.Checked Then
                    lawNote.DefaultView.RowFilter = "f_lwsecid=" + rv("id").ToString().Trim()
                    For Each vi As DataRowView In lawNote.DefaultView
                        noteEtebar = noteEtebar + "<br/>" + Replace(mdlDB.sd(vi("notetext")).ToString().Trim(), vbCrLf, "<br/>")
                    Next
                    rhelper = rhelper + "<p  style=""color:GREEN"">" + noteEtebar + "</p>"
                End If
                rhelper = rhelper + "<p  style=""color:BLACK""><hr></p>"
            End If


            ' Updated for every row, rendered or skipped, so only the first row of a TextOrder run
            ' is rendered.
            prevTextOrder = rv("TextOrder")

        Next

        Try

            ' Law-level notes are prepended after the loop so they appear above all sections.
            If chkIsNote.Checked Then
                rhelper = "<p  style=""color:GREEN"">" + noteHead + "</p>" + rhelper
            End If

            ' Any CRLF left in the body, such as one inside section text, becomes a line break.
            rhelper = mdlDB.MReplace(rhelper, vbCrLf, "<br/>")
            rhelper = "<html><body id=""mmbody"" dir=""rtl"">" + mdlDB.getContentPersian(rhelper) + "</body></html>"

        Catch ex As Exception
            ' On an exception, a message box is shown and the markup built so far is returned
            ' without the html wrapper.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "body error")
        End Try
        Return rhelper

    End Function
    ''' <summary>
    ''' This variant ignores the content radio button and the plan, topic and note checkboxes, and
    ''' it always loads all tables. It still applies the two display-mode checkboxes, and it passes
    ''' an empty label to getDT.
    ''' </summary>
    Private Function getBodyContentHTMLOLD(ByVal a_lawId As Decimal) As String

        ' Joining lwlaw puts the law status on every section row. Ordering by StateNo as well
        ' means the lowest StateNo is the row rendered for each TextOrder.
        Dim lawContNew As DataTable = mdlDB.getDT(" SELECT ls.SectionText, ls.TextOrder, ls.StateNo,ls.F_CMBaseTableID_SectionStatus ,ls.F_LWLawID,isnull(l.F_CMBASETABLEID_LASTSTATUS,0) lwstatus,ls.id" + _
                                                  " FROM lwsection ls inner join lwlaw l on l.id=ls.F_LWLawID where l.id=" + a_lawId.ToString().Trim() + " ORDER BY ls.F_LWLawID ASC , ls.TextOrder ASC,  ls.StateNo ASC ", "")


        ' Sorting by F_LWSECTIONID lets DefaultView.Find look up logged text by section id below.
        ' Find returns -1 when a section has no log row.
        Dim lawTextNew As DataTable = mdlDB.getDT("select F_LWSECTIONID,SectionText from lwsectionlog where F_LWLAWID=" + a_lawId.ToString().Trim(), "")

        lawTextNew.DefaultView.Sort = "F_LWSECTIONID"

        Dim lawsecConstplan As DataTable = mdlDB.getDT("select lp.sectext,lp.f_lwlawsecid  from lwlawplan lp inner join lwplan p on p.id=lp.f_lwplanid where  not lp.sectext is null and rtrim(ltrim(lp.sectext))<>''", "")
        lawsecConstplan.DefaultView.Sort = "sectext"

        Dim topicNahad As DataTable = mdlDB.getDT("select t.caption topiccap ,lst.F_LWLAwID,isnull(lst.F_SectionID,0) F_SectionID from lwsectiontopic lst inner join" + _
                                 " lwtopic t on lst.F_TOPICID=t.id where lst.F_LWLAwID=" + a_lawId.ToString().Trim(), "")

        topicNahad.DefaultView.Sort = "F_SectionID"

        Dim planAsli As DataTable = mdlDB.getDT("select p.caption,lp.sectext,p.planlevel,lp.planstate,lp.f_lwlawsecid  from lwlawplan lp inner join lwplan p on p.id=lp.f_lwplanid where" + _
                                            " lp.f_lwlawsecid in (select id from lwsection where f_lwlawid=" + a_lawId.ToString().Trim() + ") ", "")

        planAsli.DefaultView.Sort = "sectext,caption"

        Dim rhelper As String


        rhelper = mdlDB.getLawTopic(a_lawId)

        Dim prevTextOrder As Integer = -2

        Dim t_lawStatus As Integer = 0

        Dim firstNzSectext As String = ""

        For Each rv As DataRowView In lawContNew.DefaultView
            ' The law status is read from each row and falls back to 1 when null.
            If Not IsDBNull(rv("lwstatus")) Then
                t_lawStatus = rv("lwstatus")
            Else
                t_lawStatus = 1
            End If


            If prevTextOrder <> rv("TextOrder") Then
                ' Sections of status 6, 11 or 16 fall into the empty branch and produce no output
                ' at all, including no topic or plan blocks.
                If (rv("F_CMBaseTableID_SectionStatus") = 6 Or rv("F_CMBaseTableID_SectionStatus") = 11 Or rv("F_CMBaseTableID_SectionStatus") = 16) Then
                Else
                    Dim secTextObject As Integer = lawTextNew.DefaultView.Find(rv("id"))
                    Dim t_SectextLawContent As String = ""

                    If (secTextObject > -1) Then
                        t_SectextLawContent = mdlDB.sd(lawTextNew.DefaultView(secTextObject)("SectionText"))
                    End If

                    ' Non-blank logged text wins and is coloured by section status regardless of
                    ' law status. Otherwise the colouring follows the same rules as in
                    ' getBodyContentHTML.
                    If Not t_SectextLawContent.Trim().Equals("") Then

                        firstNzSectext = "<p dir=""rtl"" id=""secId" +
                         rv("Id").ToString().Trim() + """ style=""color:" +
                         mdlDB.getLawStatusColor(rv("F_CMBaseTableID_SectionStatus")) +
                          """>" +
                          Replace(Replace(t_SectextLawContent, "'", ""), """", "") + "</p>"

                    Else

                        Select Case t_lawStatus
                            Case 7, 5, 9
                                firstNzSectext = "<p dir=""rtl"" id=""secId" +
                                    rv("Id").ToString().Trim() + """ style=""color:Red"">" +
                                     Replace(Replace(rv("SectionText").ToString(), "'", ""), """", "") + "</p>"
                            Case Else

                                If rv("F_CMBaseTableID_SectionStatus") = 11 Then
                                    firstNzSectext = "<p dir=""rtl"" id=""secId" +
                                     rv("Id").ToString().Trim() + """ style=""color:" +
                                     mdlDB.getLawStatusColor(rv("F_CMBaseTableID_SectionStatus")) +
                                      """><b>تفسير :</b>" +
                                      Replace(Replace(rv("SectionText").ToString(), "'", ""), """", "") + "</p>"
                                Else


                                    firstNzSectext = "<p dir=""rtl"" id=""secId" +
                                     rv("Id").ToString().Trim() + """ style=""color:" +
                                     mdlDB.getLawStatusColor(rv("F_CMBaseTableID_SectionStatus")) +
                                      """>" +
                                      Replace(Replace(rv("SectionText").ToString(), "'", ""), """", "") + "</p>"
                                End If
                        End Select
                    End If
                    ' Plan sectext strings are linked inside the paragraph just as in
                    ' getBodyContentHTML, but without any checkbox guard.
                    lawsecConstplan.DefaultView.RowFilter = "f_lwlawsecid=" + rv("Id").ToString().Trim()

                    For Each vi As DataRowView In lawsecConstplan.DefaultView
                        If Not mdlDB.sd(vi("sectext")).ToString().Trim().Equals("") Then
                            firstNzSectext = Replace(firstNzSectext,
                                                     mdlDB.sd(vi("sectext")).ToString(),
                                                     "<a href=""#"">" + mdlDB.sd(vi("sectext")).ToString().Trim() + "</a>")

                        End If
                    Next

                    Dim topicStr As String = ""
                    Dim t_PeyvandatNahad As String = ""

                    topicNahad.DefaultView.RowFilter = "F_SectionID=" + rv("id").ToString().Trim()

                    Dim tinternal As String = ""


                    For Each vi As DataRowView In topicNahad.DefaultView
                        tinternal = tinternal & vi("topiccap") & "-"
                    Next
                    t_PeyvandatNahad = "<p dir=""rtl"" style=""color:BLUE""> کدهاي ساير منابع : " + tinternal + "</p>"
                    topicStr = t_PeyvandatNahad

                    Dim isPlanFinded As Boolean = False

                    Dim t_kossarPeyvandat As String = ""
                    Dim t_Peyvandat As String = ""

                    planAsli.DefaultView.RowFilter = "f_lwlawsecid=" + rv("id").ToString().Trim()
                    Dim t_ktitle As String = ""
                    Dim t_kfar As String = ""
                    Dim t_capsTitle, t_capsFar As New List(Of String)

                    Dim t_kta As String = ""
                    Dim firststr As String = ""
                    For Each vi As DataRowView In planAsli.DefaultView

                        isPlanFinded = True
                        If (mdlDB.sd(vi("sectext")).ToString().Trim().Equals("")) Then
                            If vi("planstate") = 1 Then
                                If Not t_capsTitle.Contains(vi("caption").ToString()) Then
                                    t_capsTitle.Add(vi("caption").ToString())
                                    t_ktitle = t_ktitle & vi("caption") & "-"
                                End If
                            Else
                                If Not t_capsFar.Contains(vi("caption").ToString()) Then
                                    t_capsFar.Add(vi("caption").ToString())
                                    t_kfar = t_kfar & vi("caption") & "-"
                                End If
                            End If
                        Else

                            If firststr.Trim().Equals(mdlDB.sd(vi("sectext")).ToString().Trim()) Then
                                t_kta = t_kta + vi("caption").ToString().Trim() & "-"
                            Else
                                t_kta = t_kta & IIf(t_kta.Trim().Equals(""), "", " | ") &
                                    "<a href=" & Chr(34) &
                                    "#" & Chr(34) & ">" & mdlDB.sd(vi("sectext")).ToString().Trim() &
                                    "</a>:" &
                                    vi("caption").ToString().Trim() & "-"

                            End If

                        End If
                        firststr = mdlDB.sd(vi("sectext")).ToString().Trim()

                    Next
                    t_Peyvandat = "<p dir=""rtl"" style=""color:BLUE"">    کدهاي اصلي : " + t_ktitle + "<br/><a style=""color:RED"">  کدهاي فرعي : " + t_kfar + "</a><br/> کدهاي تقطيع: " + t_kta + "</p>"
                    t_kossarPeyvandat = t_Peyvandat
                    ' Unlike getBodyContentHTML, the paragraph comes before its topic and plan
                    ' blocks, and no notes or horizontal rule are added between sections.
                    If chkNotPlanShowOnly.Checked Then
                        If Not isPlanFinded Then
                            rhelper = rhelper + firstNzSectext

                            rhelper = rhelper + topicStr + t_kossarPeyvandat

                        End If
                    ElseIf chkPlanShowOnly.Checked Then
                        If isPlanFinded Then
                            rhelper = rhelper + firstNzSectext
                            rhelper = rhelper + topicStr + t_kossarPeyvandat
                        End If
                    Else
                        rhelper = rhelper + firstNzSectext
                        rhelper = rhelper + topicStr + t_kossarPeyvandat
                    End If
                End If
            End If
            prevTextOrder = rv("TextOrder")

        Next

        Try
            ' No CRLF-to-break conversion is done here, unlike getBodyContentHTML. On failure, the
            ' unwrapped markup is returned after the message box.
            rhelper = "<html><body id=""mmbody"" dir=""rtl"">" + mdlDB.getContentPersian(rhelper) + "</body></html>"
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "body error")
        End Try
        Return rhelper

    End Function

End Class
