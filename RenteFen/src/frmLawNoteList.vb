''' <summary>
''' Lists law notes from lwlawnote joined with their law, section, tanghih, status and effecting-law
''' data, and lets the user read the related law text, add or edit notes, delete notes and open
''' related forms. filter, which is the IAIPFilerListiner callback and is also called by init, keeps
''' the chosen user and plan values and passes a WHERE clause to loadNoteList, which fills dgv1 and
''' puts the row count in the caption. Row selection events call showContentText, which fills
''' txtNote and the browser wb1 and stores the row's law id in wb1.Tag and its section id in
''' txtNote.Tag. btnSave_Click reads those two tags when it inserts a note, so a row must have been
''' shown before a new note is saved. getBodyContent builds the full law HTML from its sections and
''' topic codes.
''' </summary>
Public Class frmLawNoteList
    Implements IAIPFilerListiner
    ''' <summary>
    ''' When either id is nonzero, loadNoteList ignores its WHERE argument, restricts the list to
    ''' that section (or, if the section id is zero, that law), and hides the filter menu item.
    ''' </summary>
    Public v_lawId As Decimal = 0
    Public v_lawSecId As Decimal = 0
    ''' <summary>
    ''' Prefix placed in front of every strThisProc tag that this form passes to getDT and
    ''' SQLExecCMD.
    ''' </summary>
    Public v_callerName As String = ""
    ''' <summary>
    ''' Base caption. Load sets it from Text, so each reload writes the base caption plus the new
    ''' count and the count suffixes do not pile up.
    ''' </summary>
    Public v_capForm As String = Me.Text
    ''' <summary>
    ''' One filter dialog is kept and reused. The filter menu handler creates a new one only when
    ''' this one is missing or disposed.
    ''' </summary>
    Private v_frmFilter As New frmNORVEVIAUserPlanFilter
    ''' <summary>
    ''' The user and plan values from the last filter call. They are given back to the filter dialog
    ''' so it opens with the current choice.
    ''' </summary>
    Private v_userFilter As String = ""
    Private v_planFilter As String = ""

    ''' <summary>
    ''' Applies the current user's permissions to controls and menus. If that throws, a message is
    ''' shown and loading still continues.
    ''' </summary>
    Private Sub frmLawNoteList_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            '---------------------------------------------------------------------
            Call g_UserCurr.setTrustyFormCTLs(Me, Me.Name)
            '---------------------------------------------------------------------
            Call g_UserCurr.setTrustyFormMenues(Me, Me.Name)
        Catch ex As Exception
            Call MsgBox("خطا در دسترسي ها!!!" & vbCrLf & "جهت جلوگيري از مشکلات حتما به مدير سامانه اطلاع دهيد" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "")
        End Try
        ' A tag of "0" means no law or section has been picked yet. showContentText sets real ids
        ' here for btnSave_Click to read.
        wb1.Tag = "0"
        txtNote.Tag = "0"
        ' Captures the designer caption so that loadNoteList can append the count to it.
        v_capForm = Text
        '
        ' check if user is norvevia then enable first note management
        '-------------------------------------------------------------
        If g_UserCurr.usrname.Trim.Equals("norvevia") Then
            btnDelNote.Visible = True
            btnSave.Visible = True
        End If
        '-------------------------------------------------
    End Sub
    ''' <summary>
    ''' Loads the current user's own notes through filter with an empty plan. The user name is not
    ''' empty or "0", so filter takes its last branch. Errors are swallowed and the cursor is always
    ''' restored.
    ''' </summary>
    Public Sub init()
        Call WaitCursor(Me)
        Try
            filter(Nothing, g_UserCurr.usrname, "")
        Catch ex As Exception

        End Try
        '
        Call DefCursor(Me)
    End Sub
    ''' <summary>
    ''' All three queries select the same columns. The effecting law and section come from left
    ''' joins, so their columns may be DBNull. a_wc4All is used only when both v_lawId and
    ''' v_lawSecId are zero. For example, v_lawId=12 with v_lawSecId=0 gives "where l.id=12", and
    ''' v_lawSecId=5 gives "where ls.id=5" whatever v_lawId is.
    ''' </summary>
    Private Sub loadNoteList(Optional ByVal a_wc4All As String = "")
        Dim strThisProc As String = v_callerName & Me.Name & ".loadNoteList"
        Try
            Dim dt1 As DataTable
            If v_lawId = 0 And v_lawSecId = 0 Then
                dt1 = getDT("select n.* " & _
                            ",l.caption lawcaption " & _
                            ",ls.SectionText" & _
                            ",ls.F_CMBaseTableID_SectionStatus" & _
                            ", l.RULENO,l.LAWNO" & _
                            ",tg.caption tanghihcap" & _
                            ",ts.caption statuscap" & _
                            ",le.caption effcap" & _
                            ",le.LAWNO leno" & _
                            ",isnull(le.approvedate,le.approvedateLast) ledt" & _
                            ",le.approverdesc leapp" & _
                            ",lse.sectiontext sectexteff" & _
                            " from lwlawnote n" & _
                            " inner join lwlaw l on l.id=n.f_lwlawid" & _
                            " left join lwsection ls on ls.id=n.f_lwsecid" & _
                            " left join lwlawtanghih tg on tg.id=n.f_lwlawtanghihid" & _
                            " left join lwlawstatus ts on ts.id=n.f_lwlawstatusid" & _
                            " left join lwlaw le on le.id=n.f_lwlawid_eff" & _
                            " left join lwsection lse on lse.id=n.f_lwsecid_eff " & _
                            a_wc4All, _
                            strThisProc & ".lawId.0.secId.0")
            Else
                ' Once the list is tied to a given law or section, the user filter menu item is
                ' hidden because its WHERE clause would not be applied.
                cntNoteList_filter.Visible = False
                If v_lawSecId <> 0 Then
                    dt1 = getDT("select n.* " & _
                                ",l.caption lawcaption " & _
                                ",ls.SectionText" & _
                                ",ls.F_CMBaseTableID_SectionStatus" & _
                                ", l.RULENO,l.LAWNO" & _
                                ",tg.caption tanghihcap" & _
                                ",ts.caption statuscap" & _
                                ",le.caption effcap" & _
                                ",le.LAWNO leno" & _
                                ",isnull(le.approvedate,le.approvedateLast) ledt" & _
                                ",le.approverdesc leapp" & _
                                ",lse.sectiontext sectexteff" & _
                                " from lwlawnote n" & _
                                " inner join lwlaw l on l.id=n.f_lwlawid" & _
                                " left join lwsection ls on ls.id=n.f_lwsecid" & _
                                " left join lwlawtanghih tg on tg.id=n.f_lwlawtanghihid" & _
                                " left join lwlawstatus ts on ts.id=n.f_lwlawstatusid" & _
                                " left join lwlaw le on le.id=n.f_lwlawid_eff" & _
                                " left join lwsection lse on lse.id=n.f_lwsecid_eff " & _
                                " where ls.id=" & v_lawSecId.ToString.Trim, _
                                strThisProc & ".lawId.0.secId." & v_lawSecId.ToString.Trim)
                Else
                    dt1 = getDT("select n.* " & _
                                ",l.caption lawcaption " & _
                                ",ls.SectionText" & _
                                ",ls.F_CMBaseTableID_SectionStatus" & _
                                ", l.RULENO,l.LAWNO" & _
                                ",tg.caption tanghihcap" & _
                                ",ts.caption statuscap" & _
                                ",le.caption effcap" & _
                                ",le.LAWNO leno" & _
                                ",isnull(le.approvedate,le.approvedateLast) ledt" & _
                                ",le.approverdesc leapp" & _
                                ",lse.sectiontext sectexteff" & _
                                " from lwlawnote n" & _
                                " inner join lwlaw l on l.id=n.f_lwlawid" & _
                                " left join lwsection ls on ls.id=n.f_lwsecid" & _
                                " left join lwlawtanghih tg on tg.id=n.f_lwlawtanghihid" & _
                                " left join lwlawstatus ts on ts.id=n.f_lwlawstatusid" & _
                                " left join lwlaw le on le.id=n.f_lwlawid_eff" & _
                                " left join lwsection lse on lse.id=n.f_lwsecid_eff " & _
                                " where l.id=" & v_lawId.ToString.Trim, _
                                strThisProc & ".lawId." & v_lawId.ToString.Trim & ".secId.0")
                End If
            End If
            ' The view is locked so the grid cannot edit, add or delete rows. btnSave_Click
            ' briefly unlocks editing to copy saved text back into a row.
            dt1.DefaultView.AllowDelete = False
            dt1.DefaultView.AllowEdit = False
            dt1.DefaultView.AllowNew = False
            dgv1.DataSource = dt1
            ' The caption becomes the base caption plus the row count. On any error the message is
            ' shown and the grid keeps its previous data source.
            Text = v_capForm & " تعداد: " & dt1.Rows.Count.ToString.Trim
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Chooses between editing and inserting. If the selected row belongs to the current user
    ''' (names compared after trimming, ignoring case), that note is updated. Otherwise a new note
    ''' is inserted for the law and section last shown.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Dim strThisProc As String = v_callerName & Me.Name & ".btnSave"
        Dim dt1 As DataTable = dgv1.DataSource
        If dt1 Is Nothing OrElse dgv1.CurrentCell Is Nothing Then Return
        If dgv1.CurrentCell.RowIndex < 0 Then Return
        Dim intRow As Integer = dgv1.CurrentCell.RowIndex
        ' For example, a row with username " Abc" matches a current user "abc", so that row's note
        ' is updated in place.
        If dt1.DefaultView(intRow)("username").ToString.Trim.ToLower.Equals(g_UserCurr.usrname.Trim.ToLower) Then
            ' edit first note
            '
            Call SQLExecCMD("update lwlawnote set notetext='" & Replace(txtNote.Text, "'", "''") & "'" & _
                            ",regtime='" & getDateTime() & "'" & _
                            ",isGroupNote=" & IIf(rdoIsGroupNote.Checked, "1", "0") & _
                            " WHERE id=" & dt1.DefaultView(intRow)("id").ToString.Trim, _
                            strThisProc & ".updateNote.id." & dt1.DefaultView(intRow)("id").ToString.Trim)
            '
            dt1.DefaultView.AllowEdit = True
            ' Only notetext is copied back into the grid row. The regtime and isGroupNote written
            ' to the database are not refreshed locally.
            dt1.DefaultView(intRow)("notetext") = txtNote.Text
            dt1.DefaultView.AllowEdit = False
            dt1.DefaultView(intRow).EndEdit()
            dt1.DefaultView(intRow).Row.EndEdit()
        Else
            ' The new note is attached to the law id in wb1.Tag and the section id in txtNote.Tag,
            ' both set by showContentText. The section id stays "0" when the shown row had no
            ' section.
            Dim dr1 As DataRow = dt1.NewRow
            dr1("notetext") = txtNote.Text
            dr1("f_lwlawid") = wb1.Tag
            dr1("f_lwsecid") = txtNote.Tag
            dr1("username") = g_UserCurr.usrname
            dr1("isGroupNote") = IIf(rdoIsGroupNote.Checked, "1", "0")
            ' The same time string is put in the local row and in the INSERT, so the grid and the
            ' database show the same regtime.
            dr1("regtime") = g_UserCurr.getDateCurr & " " & getTime()
            dr1.EndEdit()
            ' Apart from the values in the local row, the insert also stores the current user's
            ' UserId in f_aipuserid.
            SQLExecCMD("insert into lwlawnote (notetext,f_lwlawid,f_lwsecid,username,isGroupNote,regtime,f_aipuserid) VALUES " & _
                    "('" & Replace(txtNote.Text, "'", "''") & "'," & wb1.Tag.ToString.Trim & "," & txtNote.Tag.ToString.Trim & ",'" & Replace(g_UserCurr.usrname, "'", "''") & "'," & _
                    IIf(rdoIsGroupNote.Checked, "1", "0") & ",'" & dr1("regtime").ToString.Trim & "'," & _
                    g_UserCurr.UserId.ToString.Trim & ")", strThisProc & ".insertNote.usrname." & g_UserCurr.usrname & ".notetext." & mmLeft(txtNote.Text, 20))
            ' The lookup matches on law, section, user and group flag, and takes the newest matching
            ' row. If nothing is found, the local row keeps no id.
            Dim dtNewId As DataTable = getDT("select id from lwlawnote where f_lwlawid=" & wb1.Tag & " and f_lwsecid=" & txtNote.Tag & _
                                             " and username='" & Replace(g_UserCurr.usrname, "'", "''") & "' and isGroupNote=" & IIf(rdoIsGroupNote.Checked, "1", "0") & " order by id desc", _
                                             strThisProc & ".getNewInsertedNoteID.lwID." & wb1.Tag & ".SecId" & txtNote.Tag)
            If dtNewId.Rows.Count > 0 Then
                dr1("id") = dtNewId.Rows(0)(0)
            End If
            ' The new row is placed in the table at the current grid row index, not appended at
            ' the end.
            dt1.Rows.InsertAt(dr1, intRow)
        End If
        ' This confirmation is shown after both the update and the insert paths.
        MsgBox("يادداشت با موفقيت ثبت شد", MsgBoxStyle.Information, "يادداشت ثبت شد")
    End Sub
    ''' <summary>
    ''' Shows the selected note and its law context. In short mode, the browser shows the section's
    ''' full path and its text colored by section status. In full mode, it shows the whole law from
    ''' getBodyContent. Tags and the browser are reset before anything is read, so a table with no
    ''' data leaves the tags at "0".
    ''' </summary>
    Private Sub showContentText(ByVal a_rowIndex As Integer, Optional ByVal a_isfullContent As Boolean = False)
        If a_rowIndex < 0 Then Return
        Me.Cursor = Cursors.WaitCursor
        System.Windows.Forms.Application.DoEvents()
        Dim dt1 As DataTable = dgv1.DataSource
        wb1.DocumentText = "خـــــــالـــــــي"
        wb1.Tag = "0"
        txtNote.Tag = "0"
        If dt1 Is Nothing Then
            Me.Cursor = Cursors.Default
            System.Windows.Forms.Application.DoEvents()
            Return
        End If
        If a_rowIndex > -1 Then
            txtNote.Text = dt1.DefaultView(a_rowIndex)("notetext")
            ' Only the text "false" (any case) unchecks the group option. Anything else checks it.
            ' For example, a DBNull value gives an empty string and is shown as a group note.
            rdoIsGroupNote.Checked = IIf(dt1.DefaultView(a_rowIndex)("isGroupNote").ToString.Trim.ToLower.Equals("false"), False, True)
            ' Full mode takes the section tag from the row whether or not a section is set. Short
            ' mode sets it only when the section id is present and nonzero.
            If a_isfullContent Then
                wb1.Tag = dt1.DefaultView(a_rowIndex)("f_lwlawid")
                txtNote.Tag = sd(dt1.DefaultView(a_rowIndex)("f_lwsecid")).ToString.Trim
                wb1.DocumentText = getBodyContent(dt1.DefaultView(a_rowIndex)("f_lwlawid"))
            Else
                wb1.Tag = dt1.DefaultView(a_rowIndex)("f_lwlawid")
                txtNote.Tag = "0"
                Dim strFullPath As String = ""
                ' The path paragraph is added only when f_lwsecid is not DBNull, not empty and not
                ' 0. Only then is the section tag set, so a note with no section is saved again
                ' with section "0".
                If Not IsDBNull(dt1.DefaultView(a_rowIndex)("f_lwsecid")) AndAlso Not sd(dt1.DefaultView(a_rowIndex)("f_lwsecid")).ToString.Trim.Equals("") AndAlso dt1.DefaultView(a_rowIndex)("f_lwsecid") <> 0 Then
                    strFullPath = "<p dir=""rtl"">" & getFullPath(dt1.DefaultView(a_rowIndex)("f_lwsecid")) & "</p>"
                    txtNote.Tag = sd(dt1.DefaultView(a_rowIndex)("f_lwsecid")).ToString.Trim
                End If
                ' SectionText comes from a left join and is DBNull for law-level notes. In that
                ' case only the path, if any, is shown.
                If Not IsDBNull(dt1.DefaultView(a_rowIndex)("SectionText")) Then
                    strFullPath &= "<p dir=""rtl"" style=""color:" & getLawStatusColor(dt1.DefaultView(a_rowIndex)("F_CMBaseTableID_SectionStatus").ToString) & """> " & _
                                        dt1.DefaultView(a_rowIndex)("SectionText") & _
                                        "</p>"
                End If
                wb1.DocumentText = strFullPath
            End If
            ' An empty result is replaced by the placeholder text set at the start of this method.
            If wb1.DocumentText.Trim.Equals("") Then wb1.DocumentText = "خـــــــالـــــــي"
        End If
        Me.Cursor = Cursors.Default
        System.Windows.Forms.Application.DoEvents()
    End Sub
    ''' <summary>
    ''' -1 returns an empty string without a query. For any other id, FULLPATH is read from the
    ''' first row returned for that section id.
    ''' </summary>
    Private Function getFullPath(ByVal a_lwSectionID As Decimal) As String
        Dim strThisProc As String = v_callerName & Me.Name & ".getFullPath.secId." & a_lwSectionID.ToString.Trim
        If a_lwSectionID = -1 Then Return ""
        Dim dtFullPath As DataTable = getDT("select FULLPATH from lwsection where id=" & a_lwSectionID.ToString.Trim, strThisProc)
        Return sd(dtFullPath.Rows(0)("FULLPATH"))
    End Function
    ''' <summary>
    ''' Output order: the law-level topic codes come first. Then, for each TextOrder, one colored
    ''' paragraph follows, each with its section topic codes. The whole body goes through
    ''' getContentPersian and is wrapped in html and body tags.
    ''' </summary>
    Private Function getBodyContent(ByVal a_lawId As Decimal) As String
        Dim strThisProc As String = v_callerName & Me.Name & ".getBodyContent.lawId." & a_lawId.ToString.Trim
        Dim dtSections As DataTable = getDT(" SELECT ls.SectionText, ls.TextOrder, ls.StateNo," & _
                        "ls.F_CMBaseTableID_SectionStatus ,ls.F_LWLawID,l.F_CMBASETABLEID_LASTSTATUS lwstatus,ls.id " & _
                        "FROM lwsection ls inner join lwlaw l on l.id=ls.F_LWLawID" & _
                        " where l.id=" & a_lawId.ToString.Trim & _
                        " ORDER BY ls.F_LWLawID ASC , ls.TextOrder ASC,  ls.StateNo DESC ", _
                        strThisProc)
        Dim retV As String = getLawTopic(a_lawId)
        ' The -2 start value cannot equal a real TextOrder, so the first row is always emitted.
        ' Later rows are emitted only when TextOrder changes. Because rows are sorted by TextOrder
        ' then StateNo descending, only the highest StateNo of each TextOrder is shown. For example,
        ' (1,1),(1,2),(2,1) gives two paragraphs.
        Dim lastTextOrderIndex As Integer = -2
        ' Holds the law's last status, which is the same on every row of this law. When that
        ' status is DBNull, 1 is used, which falls into the normal coloring case.
        Dim currStatus As Integer = 0
        For Each drv As DataRowView In dtSections.DefaultView
            If IsDBNull(drv("lwstatus")) Then
                currStatus = 1
            Else
                currStatus = drv("lwstatus")
            End If

            ' if the record has a different TextOrderIndex than the previous one
            ' add it to return value
            If lastTextOrderIndex <> drv("TextOrder") Then
                Select Case currStatus
                    ' When the law's last status is 7, 5 or 9, every section is drawn in red,
                    ' whatever the section's own status. Single and double quotes are stripped
                    ' from section text in all three branches.
                    Case 7, 5, 9
                        ' control if law is removed from law or note
                        ' then mark law in red color
                        retV &= "<p dir=""rtl"" style=""color:Red"">" & Replace(Replace(drv("SectionText").ToString, "'", ""), """", "") & _
                                            "</p>"
                    Case Else
                        ' check if law is an interpret note
                        ' then mark law using special color
                        If drv("F_CMBaseTableID_SectionStatus") = 11 Then
                            retV &= "<p dir=""rtl"" style=""color:" & getLawStatusColor(drv("F_CMBaseTableID_SectionStatus")) & """><b>تفسير :</b>" & Replace(Replace(drv("SectionText").ToString, "'", ""), """", "") & _
                                                        "</p>"
                        Else
                            retV &= "<p dir=""rtl"" style=""color:" & getLawStatusColor(drv("F_CMBaseTableID_SectionStatus")) & """>" & Replace(Replace(drv("SectionText").ToString, "'", ""), """", "") & _
                                                        "</p>"
                        End If

                End Select
                ' Topic codes use the id of the row that was emitted, which is the highest StateNo
                ' for that TextOrder.
                retV &= getLawTopicSection(a_lawId, drv("id"))
            End If
            ' Updated for skipped rows as well, so every later row with the same TextOrder stays
            ' suppressed.
            lastTextOrderIndex = drv("TextOrder")
        Next
        ' If getContentPersian throws, a message is shown and the unwrapped HTML, with no html or
        ' body tags, is returned.
        Try
            retV = "<html><body>" & getContentPersian(retV) & "</body></html>"
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "body error")
        End Try
        Return retV
    End Function
    ''' <summary>
    ''' Joins the topic captions of one section, each followed by "-". For example, captions A and B
    ''' give "A-B-". With no topics the blue label is still returned, with an empty list.
    ''' </summary>
    Private Function getLawTopicSection(ByVal a_lawId As Decimal, ByVal a_lwsecId As Decimal) As String
        Dim strThisProc As String = v_callerName & Me.Name & ".getLawTopicSection.lawId." & a_lawId.ToString.Trim & ".secId." & a_lwsecId.ToString.Trim
        ' get section topic codes and fill the list
        Dim dtLawTopicSection As DataTable = getDT("select t.caption topiccap " & _
                                                   ",lst.F_LWLAwID" & _
                                                   ",lst.F_SectionID" & _
                                                   " from lwsectiontopic lst" & _
                                                   " inner join lwtopic t on lst.F_TOPICID=t.id" & _
                                                   " where (lst.f_lwlawid=" & a_lawId.ToString.Trim & _
                                                   " and lst.F_SectionID=" & a_lwsecId.ToString.Trim & ")", strThisProc)
        dtLawTopicSection.DefaultView.Sort = "F_SectionID"
        Dim strCodesOther As String = ""
        For Each drv As DataRowView In dtLawTopicSection.DefaultView
            strCodesOther &= drv("topiccap") & "-"
        Next
        '
        Return "<p dir=""rtl"" style=""color:BLUE""> کدهاي ساير منابع : " & strCodesOther & "</p>"
    End Function
    ''' <summary>
    ''' The same as getLawTopicSection, but it lists only topics tied to the whole law, that is,
    ''' rows whose F_SectionID is NULL.
    ''' </summary>
    Private Function getLawTopic(ByVal a_lawId As Decimal) As String
        Dim strThisProc As String = v_callerName & Me.Name & ".getLawTopic.lawId." & a_lawId.ToString.Trim
        ' get section topic codes and fill the list
        Dim dtLawTopicSection As DataTable = getDT("select t.caption topiccap " & _
                                                   ",lst.F_LWLAwID" & _
                                                   ",lst.F_SectionID" & _
                                                   " from lwsectiontopic lst" & _
                                                   " inner join lwtopic t on lst.F_TOPICID=t.id" & _
                                                   " where (lst.f_lwlawid=" & a_lawId.ToString.Trim & _
                                                   " and lst.F_SectionID IS NULL) ", strThisProc)
        dtLawTopicSection.DefaultView.Sort = "F_SectionID"
        Dim strCodesOther As String = ""
        For Each drv As DataRowView In dtLawTopicSection.DefaultView
            strCodesOther &= drv("topiccap") & "-"
        Next
        '
        Return "<p dir=""rtl"" style=""color:BLUE"">  کدهاي ساير منابع مصوبه : " & strCodesOther & "</p>"
    End Function
    ''' <summary>
    ''' Gets law-level and section-level topics in one query. It splits them by whether F_SectionID
    ''' is DBNull and returns the section codes paragraph first, then the law codes paragraph.
    ''' </summary>
    Private Function getLawTopicAll(ByVal a_lawId As Decimal, ByVal a_lwsecId As Decimal) As String
        Dim strThisProc As String = v_callerName & Me.Name & ".getLawTopicAll.lawId." & a_lawId.ToString.Trim & ".secId." & a_lwsecId.ToString.Trim
        Dim strHTMLBodt As String = ""
        ' get section topic codes and fill the list
        Dim dtLawTopicSection As DataTable = getDT("select t.caption topiccap " & _
                                                   ",lst.F_LWLAwID" & _
                                                   ",lst.F_SectionID" & _
                                                   " from lwsectiontopic lst" & _
                                                   " inner join lwtopic t on lst.F_TOPICID=t.id" & _
                                                   " where (lst.f_lwlawid=" & a_lawId.ToString.Trim & _
                                                   " and lst.F_SectionID IS NULL)" & _
                                                   " OR (lst.f_lwlawid=" & a_lawId.ToString.Trim & _
                                                   " and lst.F_SectionID=" & a_lwsecId.ToString.Trim & ")", strThisProc)
        dtLawTopicSection.DefaultView.Sort = "F_SectionID"
        Dim strCodesOther As String = ""
        Dim strCodesSec As String = ""
        For Each drv As DataRowView In dtLawTopicSection.DefaultView
            If IsDBNull(drv("F_SectionID")) Then
                strCodesOther &= drv("topiccap") & "-"
            Else
                strCodesSec &= drv("topiccap") & "-"
            End If
        Next
        '
        strHTMLBodt = "<p dir=""rtl"" style=""color:BLUE""> کدهاي ساير منابع : " & strCodesSec & "</p>"
        strHTMLBodt &= "<p dir=""rtl"" style=""color:BLUE"">  کدهاي ساير منابع مصوبه : " & strCodesOther & "</p>"
        Return strHTMLBodt
    End Function
    ''' <summary>
    ''' Shows the full law text for the current grid row through the full mode of showContentText.
    ''' </summary>
    Private Sub showBodyMatn()
        If dgv1.CurrentCell Is Nothing Then Return
        Me.Cursor = Cursors.WaitCursor
        System.Windows.Forms.Application.DoEvents()
        Try
            ' Errors while building the full text are shown, and the cursor is still restored.
            showContentText(dgv1.CurrentCell.RowIndex, True)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "body error")
        End Try
        Me.Cursor = Cursors.Default
        System.Windows.Forms.Application.DoEvents()
    End Sub
    Private Sub btnViewBody_Click(sender As Object, e As EventArgs) Handles btnViewBody.Click
        showBodyMatn()
    End Sub

    ''' <summary>
    ''' Uses the clicked row index from the event. A header click gives -1, and showContentText
    ''' returns at once.
    ''' </summary>
    Private Sub dgv1_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgv1.CellMouseClick
        Me.Cursor = Cursors.WaitCursor
        System.Windows.Forms.Application.DoEvents()
        showContentText(e.RowIndex, False)

        Me.Cursor = Cursors.Default
        System.Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Covers clicks that leave a current cell in place, using the current cell instead of the
    ''' event's row.
    ''' </summary>
    Private Sub dgv1_Click(sender As Object, e As EventArgs) Handles dgv1.Click
        If dgv1.CurrentCell Is Nothing Then Return
        If dgv1.CurrentCell.RowIndex < 0 Then Return
        showContentText(dgv1.CurrentCell.RowIndex, False)
    End Sub

    ''' <summary>
    ''' After keyboard navigation, the new current row is shown once the key is released.
    ''' </summary>
    Private Sub dgv1_KeyUp(sender As Object, e As KeyEventArgs) Handles dgv1.KeyUp
        If dgv1.CurrentCell Is Nothing Then Return
        If dgv1.CurrentCell.RowIndex < 0 Then Return
        showContentText(dgv1.CurrentCell.RowIndex, False)
    End Sub

    ''' <summary>
    ''' After confirmation, deletes the note by its id in the database and then removes its DataRow
    ''' from the table, which also drops it from the grid.
    ''' </summary>
    Private Sub btnDelNote_Click(sender As Object, e As EventArgs) Handles btnDelNote.Click
        If dgv1.CurrentCell Is Nothing Then Return
        Call WaitCursor(Me)
        Try
            Dim irow As Integer = dgv1.CurrentCell.RowIndex
            If irow < 0 Then Return
            Dim dt1 As DataTable = dgv1.DataSource
            Dim retVal As MsgBoxResult = MsgBox("آيا از حذف يادداشت مطمئن هستيد؟", MsgBoxStyle.YesNo, "حذف يادداشت")
            If retVal = MsgBoxResult.Yes Then
                Dim strThisProc As String = v_callerName & Me.Name & ".DelNote.Id." & dt1.DefaultView(irow)("id").ToString.Trim
                SQLExecCMD("delete from lwlawnote where id=" & dt1.DefaultView(irow)("id").ToString.Trim, strThisProc)
                ' The row is reached through the view, so the grid's visible index maps to the
                ' correct underlying DataRow.
                dt1.Rows.Remove(dt1.DefaultView(irow).Row)
                MsgBox("حذف يادداشت با موفقيت انجام شد", MsgBoxStyle.Information, "موفقيت در حذف اطلاعات")
            End If
        Catch ex As Exception
            MsgBox("حذف يادداشت با خطا شد" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "خطا در حذف اطلاعات")
        End Try
        Call DefCursor(Me)
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Passes this form, which implements IAIPFilerListiner, together with the last user and plan
    ''' values, then shows the filter as a modal dialog.
    ''' </summary>
    Private Sub cntNoteList_filter_Click(sender As Object, e As EventArgs) Handles cntNoteList_filter.Click
        If v_frmFilter Is Nothing OrElse v_frmFilter.IsDisposed Then
            v_frmFilter = New frmNORVEVIAUserPlanFilter
        End If
        v_frmFilter.init(True, False, Me, "", "", v_userFilter, v_planFilter)
        v_frmFilter.ShowDialog()
    End Sub

    ''' <summary>
    ''' Maps the chosen user to a WHERE clause. An empty value or "0" gives the current user's
    ''' notes, the fixed all-group entry gives notes of every user in the same group, and any other
    ''' value gives that user's notes. The plan value is only stored.
    ''' </summary>
    Public Sub filter(ByRef a_sender As UCFilterPlanUser, a_userName As String, a_planId As String) Implements IAIPFilerListiner.filter
        v_userFilter = a_userName
        v_planFilter = a_planId
        ' For "norvevia", an unfiltered load runs first, and the filtered load below then replaces it.
        If g_UserCurr.usrname.Equals("norvevia") Then
            loadNoteList("")
        End If
        '
        If a_planId.Trim.Equals("") OrElse a_planId.Trim.Equals("0") Then
        End If
        '
        If a_userName.Trim.Equals("") OrElse a_userName.Trim.Equals("0") Then
            ' LIKE with no wildcard matches the user name exactly (subject to the database's
            ' collation). Single quotes are doubled so the name stays one SQL literal.
            loadNoteList(" where (n.username like '" & Replace(g_UserCurr.usrname.Trim, "'", "''") & "' ) ")
        ElseIf a_userName.Trim.Equals("----همه اعضاء گروه----") Then
            ' This choice is compared with the exact list text of the all-group entry. The IN list
            ' comes from dtUserListSameGroupWC for the usrname column.
            loadNoteList(" where n.username in ( " & g_UserCurr.dtUserListSameGroupWC("usrname", True) & " )")
        Else
            loadNoteList(" where (n.username like '" & Replace(a_userName.Trim, "'", "''") & "' ) ")
        End If
    End Sub

    Private Sub dgv1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv1.CellContentClick

    End Sub

    ''' <summary>
    ''' Opens the codification form for the note's own law. f_lwlawid comes from the inner join, so
    ''' it is always present.
    ''' </summary>
    Private Sub cntNoteList_approvedCodification_Click(sender As Object, e As EventArgs) Handles cntNoteList_approvedCodification.Click
        If dgv1.CurrentCell Is Nothing Then Return
        Dim irow As Integer = dgv1.CurrentCell.RowIndex
        Dim dtNote As DataTable = dgv1.DataSource
        If irow < 0 Or dtNote Is Nothing Then Return
        showCodification(dtNote.DefaultView(irow)("f_lwlawid"))
    End Sub
    ''' <summary>
    ''' Rejects an empty id or one whose Val is zero or less, for example "" or "0". Otherwise it
    ''' opens the form, loads its data, moves to the law and clears the plan selection, in that
    ''' order.
    ''' </summary>
    Private Sub showCodification(ByVal a_lwLawId As String)
        Try
            If a_lwLawId.Trim.Equals("") OrElse Val(a_lwLawId) <= 0 Then
                MsgBox("مصوبه جهت نمایش در فرم کدیفیکاسیون درست انتخاب نشده است", MsgBoxStyle.Critical, "اشکال در انتخاب مصوبه")
                Return
            End If
            Dim appCodific As New frmNORVEVIAApprovedManagement
            appCodific.v_callerName = v_callerName & Me.Name & ".lwCodific."
            appCodific.MdiParent = g_mdiForm
            appCodific.Show()
            appCodific.loadData()
            appCodific.gotoLawWithID(a_lwLawId, True)
            appCodific.cmbPlan.SelectedIndex = -1

        Catch ex As Exception
            MsgBox("بروز خطا:" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "خطا در نمایش مصوبه")
        End Try
    End Sub


    Private Sub cntNoteList_approvedEffecterCodification_Click(sender As Object, e As EventArgs) Handles cntNoteList_approvedEffecterCodification.Click
        If dgv1.CurrentCell Is Nothing Then Return
        Dim irow As Integer = dgv1.CurrentCell.RowIndex
        Dim dtNote As DataTable = dgv1.DataSource
        If irow < 0 Or dtNote Is Nothing Then Return
        ' The effecting law comes from a left join and may be DBNull. Its ToString is an empty
        ' string, which showCodification rejects with a message.
        showCodification(dtNote.DefaultView(irow)("f_lwlawid_eff").ToString)
    End Sub

    ''' <summary>
    ''' Opens frmApprovalTanghih filled with the selected note's law, section, text, tanghih, status
    ''' and effecting law, so the note can be edited or deleted there.
    ''' </summary>
    Private Sub cntNoteList_noteEff_Click(sender As Object, e As EventArgs) Handles cntNoteList_noteEff.Click
        If dgv1.CurrentCell Is Nothing Then Return
        Dim irow As Integer = dgv1.CurrentCell.RowIndex
        Dim dtNote As DataTable = dgv1.DataSource
        If irow < 0 Or dtNote Is Nothing Then Return
        Call WaitCursor(MdiParent)
        Call WaitCursor(Me)
        Try
            Dim lwid As String = sd(dtNote.DefaultView(irow)("f_lwlawid"))
            Dim lwsecid As String = sd(dtNote.DefaultView(irow)("f_lwsecid"))
            Dim strThisProc As String = v_callerName & Me.Name & ".btnNaskh.lawId." & lwid & ".secId." & lwsecid
            Dim appChangeStatus As New frmApprovalTanghih
            Call WaitCursor(appChangeStatus)
            With appChangeStatus
                .v_isFirstSectionText = True
                .v_lawId = lwid
                .v_lawSecId = lwsecid
                .v_lwplanId = ""
                .v_lawIdOld = lwid
                .v_lawSecIdOld = lwsecid
                .v_callerName = strThisProc & "."
                ' The form is shown under g_mdiForm first and only then moved to this form's
                ' MdiParent, after DoEvents has run.
                .MdiParent = g_mdiForm
                .Show()
                System.Windows.Forms.Application.DoEvents()
                .MdiParent = MdiParent
            End With
            ' The combos are filled after the form has been shown. The selections are cleared
            ' first and then set from the note's own ids.
            Dim dtLawStatus As DataTable = NORVEVIATanghihCommon.getDTLawStatus(strThisProc & ".")
            Dim dtlawTanghih As DataTable = NORVEVIATanghihCommon.getDTLawTanghih(strThisProc & ".")
            With appChangeStatus
                setCombo(.cmblwLawStatus, dtLawStatus, "caption", "id")
                setCombo(.cmblwLawTanghih, dtlawTanghih, "caption", "id")
                .cmblwLawTanghih.SelectedIndex = -1
                .cmblwLawStatus.SelectedValue = -1

                .txtLawNoEff.Text = sd(dtNote.DefaultView(irow)("leno")).ToString.Trim
                .txtNote.Text = sd(dtNote.DefaultView(irow)("notetext")).ToString.Trim
                ' Val turns a missing or non-numeric id into 0, so the combo is given "0" rather
                ' than failing on conversion.
                .cmblwLawTanghih.SelectedValue = CStr(Val(sd(dtNote.DefaultView(irow)("f_lwlawtanghihid"))))
                .cmblwLawStatus.SelectedValue = CStr(Val(sd(dtNote.DefaultView(irow)("f_lwlawstatusid"))))
                .v_noteId = dtNote.DefaultView(irow)("id")
                .v_userName = dtNote.DefaultView(irow)("username").ToString.ToLower.Trim
                .btnDel.Visible = True
                .btnDel.Enabled = True
                ' When the note has no section text, only the law caption is shown and
                ' v_secCapText is not set.
                If sd(dtNote.DefaultView(irow)("SectionText")).ToString.Trim.Equals("") Then
                    Dim strText1 As String = "<p dir=""rtl"">" & sd(dtNote.DefaultView(irow)("lawcaption")) & _
                                             "</p>"
                    Call DisplayHtml(strText1, .wb1, True)
                Else
                    Dim strText1 As String = "<p dir=""rtl"">" & _
                                                 sd(dtNote.DefaultView(irow)("lawcaption")) & "<br/>" & _
                                                 sd(dtNote.DefaultView(irow)("SectionText")) & _
                                             "</p>"
                    Call DisplayHtml(strText1, .wb1, True)
                    .v_secCapText = sd(dtNote.DefaultView(irow)("lawcaption")) & "<br/>" & _
                                    sd(dtNote.DefaultView(irow)("SectionText"))
                End If

                Dim strMohavVaziat1 As String = "<p dir=""rtl"">" & sd(dtNote.DefaultView(irow)("effcap")) & "<br/>" & _
                    sd(dtNote.DefaultView(irow)("ledt")) & "<br/>" & _
                    sd(dtNote.DefaultView(irow)("leapp")) & "</p>"
                Call DisplayHtml(strMohavVaziat1, .wbLawCap, True)

                Dim strBandMohavVaziat1 As String = "<p dir=""rtl"">" & _
                    sd(dtNote.DefaultView(irow)("sectexteff")) & _
                    "</p>"
                Call DisplayHtml(strBandMohavVaziat1, .wbLawSec, True)
                ' Val turns the effecting law and section ids into numbers, so an empty value
                ' becomes 0.
                .v_lawId_Eff = Val(sd(dtNote.DefaultView(irow)("f_lwlawid_eff")))
                .v_lawsecId_Eff = Val(sd(dtNote.DefaultView(irow)("f_lwsecid_eff")))
                ' The copy flag and the effecting ids are set before fetchNoteList is called.
                .v_copyFlag = 1
                .fetchNoteList()
                Call DefCursor(appChangeStatus)
            End With
        Catch ex As Exception
            Call MsgBox(ex.Message, vbCritical, "")
        End Try
        ' Both cursors are restored even when filling the form failed.
        Call DefCursor(MdiParent)
        Call DefCursor(Me)
    End Sub
End Class
