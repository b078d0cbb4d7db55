' Imports lists of approved laws for a chosen plan and links them to laws already in the database.
' Load fills the plan combo. Shown and a committed combo change then load that plan's
' approvedmajles rows into the grid, narrowed by the check boxes. convertWord2SQL parses a text
' file into approvedimported rows and writes lwlawplan and lwlawnote records for each matched law.
' convertSQL2SQL and importSabtFromSQL fill approvedmajles.sno in one batched update, and other
' commands pass Word files to NORVEVIAWordDocMNG. v_gridDataType records which source last filled
' the grid, and progress goes into the caption built on v_cap.
Imports System.IO
Imports System.Text

''' <summary>
''' The handlers share the state below. v_cap is the caption base that every progress text starts
''' from. v_gridDataType is 1 after the text import, 3 after approvedmajles rows are loaded, 10
''' after a Word import and -1 before any of these, and it tells mnuAction_EditSysLaw_Click which
''' table and columns the grid holds.
''' </summary>
Public Class frmImportFromWord
    ''' <summary>
    ''' Set True while loadBaseInfo rebinds cmbPlan and set back to False afterwards.
    ''' </summary>
    Private v_ignorePlanChang As Boolean = False

    ''' <summary>
    ''' Load assigns v_cap again from the caption. Every progress text starts from it, so counts
    ''' from an earlier run do not pile up in the caption.
    ''' </summary>
    Private v_cap As String = Me.Text

    '1 word
    '3 sys grid db rec 
    Private v_gridDataType As Integer = -1

    ''' <summary>
    ''' Both g_UserCurr calls receive the form and its name. If either throws, the error is shown
    ''' and loading still goes on to loadBaseInfo, so the form opens even then.
    ''' </summary>
    Private Sub frmImportFromWord_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        v_cap = Me.Text
        Try
            g_UserCurr.setTrustyFormCTLs(Me, Me.Name)
            g_UserCurr.setTrustyFormMenues(Me, Me.Name)
        Catch ex As Exception
            MsgBox("خطا در دسترسي ها!!!" & vbCrLf _
                   & "جهت جلوگيري از مشکلات حتما به مدير سامانه اطلاع دهيد" & vbCrLf _
                   & ex.Message, MsgBoxStyle.Critical, "")
        End Try

        ' The combo has to be bound here, before Shown runs loadData, because loadData does
        ' nothing without a data source and a selection.
        Call loadBaseInfo()
    End Sub

    ''' <summary>
    ''' Reads the selected plan and calls the public overload. planCap has the form 'child -
    ''' parent', so the text before the first hyphen is the child caption: 'A - B' gives 'A'. With
    ''' no bound source, no selected item or a null value, the grid is left as it is.
    ''' </summary>
    Private Sub loadData()
        If cmbPlan.DataSource IsNot Nothing AndAlso cmbPlan.SelectedItem IsNot Nothing Then
            If cmbPlan.SelectedValue IsNot Nothing Then
                Dim planFullCap As String = sd(cmbPlan.SelectedItem("planCap")).ToString.Trim()
                Dim plnCap As String = Split(planFullCap, "-")(0)
                loadData(cmbPlan.SelectedValue, plnCap.Trim(), planFullCap.Trim())
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads the approvedmajles rows tied to a plan, matched either by f_lwlawid equal to the plan
    ''' id or by codedesc equal to the plan caption. The lwlaw row with the same sno and
    ''' islaw&lt;&gt;0 is joined in for the system caption and approval data. The check-box filter
    ''' is appended after the closing parenthesis, so it narrows both match conditions together.
    ''' </summary>
    Public Sub loadData(ByVal a_planId As Decimal, ByVal a_planCap As String, Optional a_planFullCap As String = "")
        Dim THIS_FORM_NAME As String = Me.Name & ".loadData.plnCap" & a_planCap
        Dim THIS_FORM_SELECT_BAS_SQL As String = "" & "select m.*,l.caption capsys ,l.APPROVEDATE,l.APPROVEDATELast,l.approverdesc from  [dbo].[approvedmajles] m left join lwlaw l on l.sno=m.sno and l.islaw<>0 where  (m.f_lwlawid=" & a_planId.ToString.Trim() & " or  m.codedesc ='" & sqlText(a_planCap.Trim()) & "' ) " 
        ' Same query, kept only where the trimmed system caption differs from the imported one.
        ' Rows with no joined law have a NULL l.caption, so under SQL Server's default NULL
        ' comparison the <> test is not true and those rows drop out.
        Dim THIS_FORM_SELECT_BAS_SQL2 As String = "" & "select m.*,l.caption capsys ,l.APPROVEDATE,l.APPROVEDATELast,l.approverdesc from  [dbo].[approvedmajles] m left join lwlaw l on l.sno=m.sno and l.islaw<>0 where   ltrim(rtrim(l.caption))<>ltrim(rtrim(m.caption)) and  (m.f_lwlawid=" & a_planId.ToString.Trim() & " or  m.codedesc ='" & sqlText(a_planCap.Trim()) & "' )  " 

        Dim where As String = ""

        If True Then
            ' When all three boxes are equal (all on or all off), or chkIsComplete is on, no
            ' filter is added, and with both sno boxes on there is none either. With only
            ' chkIsSnoNotNull on, rows with an sno are kept. With only chkIsSnoNull on, rows
            ' without an sno and with a non-blank caption are kept. Example: complete off,
            ' not-null on and null off give ' and not m.sno is null '.
            If chkIsComplete.Checked = chkIsSnoNotNull.Checked AndAlso chkIsSnoNotNull.Checked = chkIsSnoNull.Checked Then
            ElseIf chkIsComplete.Checked Then
            ElseIf chkIsSnoNotNull.Checked AndAlso chkIsSnoNull.Checked Then
            ElseIf chkIsSnoNotNull.Checked Then
                where = "" & " and not m.sno is null "
            ElseIf chkIsSnoNull.Checked Then
                where += " and ltrim(rtrim(isnull(m.caption,'')))<>'' and m.sno is null "
            End If
        End If

        Dim dt As DataTable

        ' The checked box picks the query that keeps only differing captions, and the same filter
        ' text follows either query.
        If chkIsSameCapNot.Checked Then
            dt = getDT(THIS_FORM_SELECT_BAS_SQL2 & where, THIS_FORM_NAME & ".gridload")
        Else
            dt = getDT(THIS_FORM_SELECT_BAS_SQL & where, THIS_FORM_NAME & ".gridload")
        End If

        ' The default view is locked so the grid cannot add, edit or delete rows of this result.
        dt.DefaultView.AllowNew = False
        dt.DefaultView.AllowEdit = False
        dt.DefaultView.AllowDelete = False
        dgv1.DataSource = dt

        Me.Text = v_cap & " تعداد: " & dt.Rows.Count.ToString.Trim
    End Sub

    ''' <summary>
    ''' Fills cmbPlan with level-2 plans joined to their parent, shown as 'child - parent' and
    ''' sorted by parent caption, then child caption. The text from getPlanWC is placed straight
    ''' after 'in', so when it is not empty it must be a parenthesised id list. An empty text means
    ''' no restriction.
    ''' </summary>
    Private Sub loadBaseInfo()
        Dim THIS_FORM_NAME As String = Me.Name & ".loadBaseInfo"
        v_ignorePlanChang = True
        Dim planWC As String = NORVEVIAUserCurr.getPlanWC()
        If Not planWC.Trim.Equals("") Then
            planWC = " AND p.id in " & planWC
        End If

        Dim dt_plan As DataTable

        dt_plan = getDT("select p.id,p.caption + ' - ' +  pp.caption planCap from lwplan p inner join lwplan pp on p.f_parentid=pp.id where p.planlevel=2 " & planWC & " order by pp.caption,p.caption", THIS_FORM_NAME & ".PlnCmb")
        dt_plan.DefaultView.AllowNew = False
        dt_plan.DefaultView.AllowEdit = False
        dt_plan.DefaultView.AllowDelete = False
        ' ValueMember and DisplayMember are set before DataSource so the binding uses them from
        ' the start. SelectedValue then gives the plan id that loadData and convertWord2SQL put
        ' into SQL.
        cmbPlan.ValueMember = "id"
        cmbPlan.DisplayMember = "planCap"
        cmbPlan.DataSource = dt_plan
        v_ignorePlanChang = False
    End Sub

    ''' <summary>
    ''' Asks for a file and runs the text import. The result of ShowDialog is not read: a cancelled
    ''' dialog leaves FileName empty, and the test below catches that.
    ''' </summary>
    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click
        Dim opd As New OpenFileDialog
        opd.CheckFileExists = True
        opd.ShowDialog()
        If opd.FileName.Trim.Equals("") Then
            Exit Sub
        End If
        ' Grid type 1 makes the edit command read titlen and appdaten from approvedimported, which
        ' is the table convertWord2SQL binds.
        v_gridDataType = 1
        convertWord2SQL(opd.FileName)
    End Sub

    ''' <summary>
    ''' Comma-joined captions of the table's header row, numbered by column. convertWord2SQL
    ''' compares each cell part with this string, with both passed through getContentPersian, so
    ''' that header text is skipped.
    ''' </summary>
    Private Function getRowCapTejarat() As String
        Dim Result As String = "ردیف"          ' 1
        Result &= ",عنوان"         '2
        Result &= ",تاريخ تصويب"           ' 3
        Result &= ",مرجع تصويب"    ' 4
        Result &= ",مواد مرتبط"         '5
        Result &= ",نوع ارتباط (اصلي/فرعي)"    '6
        Result &= ",كد اصلي مواد قوانين فرعي"     '7
        Return getContentPersian(Result)
    End Function

    ''' <summary>
    ''' The same kind of header list with eight captions, including a description column and the
    ''' sub-law code caption.
    ''' </summary>
    Private Function getRowCapMohitZist() As String
        Dim Result As String = "ردیف"          ' 1
        Result &= ",عنوان قانون"         '2
        Result &= ",تاریخ تصویب"         ' 3
        Result &= ",مرجع تصویب"         ' 4
        Result &= ",مواد مرتبط"         '5
        Result &= ",نوع ارتباط(اصلی/فرعی)"         '6
        Result &= ",توضیحات"         '7
        Result &= ",(كد اصلي موادقوانين فرعي)"         '8
        Return getContentPersian(Result)
    End Function

    ''' <summary>
    ''' Comma-joined names of approving bodies, normalised by getContentPersian. convertWord2SQL
    ''' uses Contains on the whole string, so a cell equal to any fragment of a name, not only a
    ''' full name, counts as an approver.
    ''' </summary>
    Private Function getApproverCaps() As String
        Dim Result As String = "مجلس شورای ملی"
        Result &= ",کمیسیون کشور مجلس شورای ملی"
        Result &= ",کمیسیون های مشترک مجلسین"
        Result &= ",كميسيونهاي مشترك مجلسين"
        Result &= ",مجلس سنا"
        ' Both bracket forms of this name are listed because the match is on plain text.
        Result &= ",هیأت وزیران)دوران فترت("
        Result &= ",هیأت وزیران)دوران فترت)"
        Result &= ",مجلس شورای اسلامی"
        Result &= ",مجمع تشخیص مصلحت نظام"
        Result &= ",مقام معظم رهبری"
        Result &= ",كميسيون اقتصادي"
        Result &= ",كميسيون مشترك رسيدگي به لايحه مديريت خدمات كشوري"
        Result &= ",كميسيون صنايع و معادن"
        Result &= ",كميسيون برنامه و بودجه و محاسبات"
        Result &= ",كميسيون مشترك‌ امور اقتصادي و دارايي و برنامه و بودجه"
        Result &= ",شورای انقلاب"
        Result &= ",همه پرسی"
        Result &= ",کمیسیونهای"
        Result &= ",کمیسیون‌های"
        Result &= ",کمیسیون‌"
        Return getContentPersian(Result)
    End Function

    ''' <summary>
    ''' True when the text splits on '/' into exactly three parts and each part is numeric once the
    ''' letter و is removed. Example: '1385/5/12' gives three numeric parts and True. '1385/5' has
    ''' UBound 1 and gives False, and '85/5/x' fails on its third part.
    ''' </summary>
    Public Function isDateST(ByVal a_st As String) As Boolean
        isDateST = False
        Dim d() As String = Split(a_st, "/")
        If UBound(d) = 2 Then
            If IsNumeric(Replace(d(0), "و", "")) AndAlso
                IsNumeric(Replace(d(1), "و", "")) AndAlso
                IsNumeric(Replace(d(2), "و", "")) Then
                isDateST = True
            End If
        End If
    End Function

    ''' <summary>
    ''' Counts the entries that are not blank after trimming. Example: {'a', ' ', 'b'} gives 2.
    ''' convertWord2SQL uses it to tell a line with several cell parts from a single-part line.
    ''' </summary>
    Private Function getRealLenght(ByVal a_stArray() As String) As Integer
        getRealLenght = 0
        For Each st As String In a_stArray
            If Not st.Trim.Equals("") Then
                getRealLenght += 1
            End If
        Next
    End Function

    ''' <summary>
    ''' Turns a value into text for a quoted SQL literal. Nothing or DBNull gives an empty string,
    ''' and anything else goes through CStr with each single quote doubled. Example: ab'c becomes
    ''' ab''c.
    ''' </summary>
    Private Function sqlText(ByVal a_val As Object) As String
        If a_val Is Nothing OrElse IsDBNull(a_val) Then
            Return ""
        End If
        Return CStr(a_val).Replace("'", "''")
    End Function

    ''' <summary>
    ''' Parses a text export of a law table. The text is split into lines on CRLF, and each line is
    ''' split again on a bare CR into cell parts. RowTejarat is the last row number read, and
    ''' FieldType is the column being filled: 0 means no row is open, 1 means a number just started
    ''' a row, and 2 to 7 stand for titlen, appdaten, approvercapn, bodyn, lwplanrel and desc. When
    ''' field 7 is stored, the row is staged in the grid table, with links written for a matched
    ''' law. All staged rows go into approvedimported at the end.
    ''' </summary>
    Private Sub convertWord2SQL(ByVal a_pathName As String)
        Dim THIS_FORM_NAME As String = Me.Name & ".convertWord2SQL.Old"
        ' A StreamReader created without an encoding reads UTF-8 unless a byte order mark says
        ' otherwise. The Persian header and keyword tests therefore only match text decoded that
        ' way.
        Dim I As New StreamReader(a_pathName)
        Dim st As String = I.ReadToEnd()
        I.Close()
        Dim Sc As String = Me.Text
        Dim dt As DataTable = dgv1.DataSource
        Dim s() As String = Split(st, vbCrLf)
        Dim maxS As Integer = s.Length
        Dim maxFound As Integer = 0
        Dim maxPsydaFound As Integer = 0
        ' The plan id goes into the SQL text unquoted, so a plan must be selected before the
        ' import.
        Dim f_lwPlanId As String = cmbPlan.SelectedValue
        Dim plancap As String = cmbPlan.Text
        ' Clears earlier results so that a re-import does not duplicate them. The first delete
        ' removes the current user's law-level notes (f_lwsecid=0) for the laws matched by this
        ' plan's earlier import. The other two deletes are limited to this plan.
        SQLExecCMD("delete from lwlawnote where f_lwsecid=0 and username='" & sqlText(g_UserCurr.usrname) & "' and f_lwlawid in (select originid from approvedimported where f_lwplanid=" & f_lwPlanId & " and originid is not null) ", THIS_FORM_NAME & ".delNoteOfUsr." & g_UserCurr.usrname)
        SQLExecCMD("delete from lwlawplan where username='" & sqlText(g_UserCurr.usrname) & "' and f_lwplanid=" & f_lwPlanId, THIS_FORM_NAME & ".dellwLawPlanID" & f_lwPlanId.Trim & ".Usr." & g_UserCurr.usrname)
        SQLExecCMD("delete from approvedimported where f_lwplanid=" & f_lwPlanId, THIS_FORM_NAME & ".delOldData.PlnId" & f_lwPlanId.Trim)
        ' Rebinding to the now empty approvedimported result gives dt that table's columns. Parsed
        ' rows are staged in it and written to the database only after the loop.
        dgv1.DataSource = getDT("select * from approvedimported where f_lwplanid=" & f_lwPlanId, THIS_FORM_NAME & ".getApprovedImported.PlnId" & f_lwPlanId.Trim)
        dt = dgv1.DataSource
        Dim rowo As DataRow = Nothing
        ' Each row id is rowOrigin plus the row number read from the file. Example: with a current
        ' max id of 40, rowOrigin is 41 and row 3 gets id 44.
        Dim rowOrigin As Decimal = getDT("select coalesce(max(id),0)+1 from approvedimported ", THIS_FORM_NAME & ".getApprovedImportedMaxID").Rows(0).Item(0)
        Dim rowTitleCaptionAsMohit As String = getRowCapTejarat()
        Dim FieldType As Integer = 0 'title,approvedate,approver name,.....
        Dim RowTejarat As Integer = 0 'شماره ردیف جدول اطلاعاتی ورد که از 1 شروع میشود
        Dim SectionName As String = ""

        For h As Integer = LBound(s) To UBound(s)
            Dim str As String = s(h)
            If h >= 12 Or RowTejarat = 99 Or RowTejarat = 50 Then
                Beep()
            End If
            ' Blank lines are skipped completely, including the progress update.
            If str.Trim().Equals("") Then
            Else
                Dim sList() As String = Split(str, vbCr)
                ' FieldType 8 means the previous line ran past the last column. That row is
                ' dropped unsaved, and parsing waits for the next row number.
                If FieldType = 8 Then
                    'Row record saved and empty
                    rowo = Nothing

                    FieldType = 0
                End If
                Dim cnt As Integer = 0
                For Each st_l As String In sList
                    ' A part ends the rest of its line when it is a header caption, that is, when
                    ' its normalised text is found in the header list right after or right before
                    ' a comma. It also ends the line when it holds the sub-law code header text.
                    ' Example: the part 'عنوان' matches ',عنوان' and ends the line.
                    If Not st_l.Trim().Equals("") _
                            AndAlso (Not ((Not rowTitleCaptionAsMohit.Contains("," & getContentPersian(st_l))) _
                                AndAlso (Not rowTitleCaptionAsMohit.Contains(getContentPersian(st_l) & ","))) _
                                OrElse st_l.Contains("قوانين فرعي)")) Then
                        Exit For
                    End If
                    If RowTejarat = 99 Or RowTejarat = 50 Then
                        Beep()
                    End If

                    Dim nOKorNotOk As Boolean

                    ' A part counts as a row number when IsNumeric accepts it, or when Val of it
                    ' prints back as the same trimmed text. The same two tests are repeated on
                    ' MReplace(sd(st_l), ")", ""). Example: '12abc' gives Val 12, which prints as
                    ' '12' and differs, so it stays cell text.
                    If IsNumeric(st_l) Then
                        nOKorNotOk = True
                    ElseIf Val(st_l.Trim()).ToString.Trim.Equals(st_l.Trim()) Then
                        nOKorNotOk = True
                    ElseIf IsNumeric(MReplace(sd(st_l), ")", "")) Then
                        nOKorNotOk = True
                    ElseIf Val(MReplace(sd(st_l), ")", "").Trim()).ToString.Trim.Equals(MReplace(sd(st_l), ")", "").Trim()) Then
                        nOKorNotOk = True
                    Else
                        nOKorNotOk = False
                    End If

                    If nOKorNotOk Then
                        st_l = MReplace(sd(st_l), ")", "")

                        ' A new row starts only when the number equals the current row number or
                        ' the next one, so numbers that appear inside cell text do not start rows.
                        ' FieldType is set to 1 only when a row starts.
                        If Not (RowTejarat + 1 = Val(st_l) OrElse RowTejarat = Val(st_l)) Then
                            Beep()
                        Else
                            If RowTejarat = 99 Or RowTejarat = 50 Then
                                Beep()
                            End If

                            ' Example: after row 4, a part '5' opens row 5 with id rowOrigin+5,
                            ' while '7' is ignored. Another '4' opens row 4 again with a fresh
                            ' DataRow, so the unsaved row is dropped.
                            RowTejarat = Val(st_l)
                            rowo = dt.NewRow
                            rowo.Item("id") = rowOrigin + RowTejarat
                            rowo.Item("f_lwplanid") = f_lwPlanId
                            rowo.Item("lwplancap") = plancap
                            ' '-5000' stays as the title when no law is matched for the row. A
                            ' match overwrites it with the law caption.
                            rowo.Item("title") = "-5000"
                            maxFound += 1
                            FieldType = 1
                        End If
                    Else
                        ' Text before the first row number, or after a row was finished and
                        ' FieldType was set back to 0, is ignored.
                        If FieldType = 0 Then
                            Beep()
                        Else
                            ' The field index can move on only when the line split into more than
                            ' one non-blank part or a row number was just read. Each test below
                            ' keeps the current field while the part still looks like it belongs
                            ' there. Otherwise FieldType advances by one.
                            If getRealLenght(sList) > 1 OrElse FieldType = 1 Then
                                ' The field is kept in these cases. At 5, the part names neither
                                ' relation word, so it is more body text. At 2, the part is not a
                                ' date. At 3, the part is another date. At 4, the part is in the
                                ' approver list or contains مجمع or کمیسیون. At 6, the part names
                                ' a section word, اصلی or فرعی.
                                If FieldType = 5 AndAlso (Not getContentPersian(st_l).Trim.Contains(getContentPersian("اصلی").Trim) AndAlso Not getContentPersian(st_l).Trim.Contains(getContentPersian("فرعی").Trim)) Then
                                ElseIf FieldType = 2 AndAlso Not isDateST(st_l) Then
                                    Beep()
                                ElseIf FieldType = 3 AndAlso isDateST(st_l) Then
                                ElseIf FieldType = 4 AndAlso (Not ((Not getApproverCaps.Contains(getContentPersian(st_l).Trim)) AndAlso Not getContentPersian(st_l).Contains(getContentPersian("مجمع").Trim)) OrElse getContentPersian(st_l).Contains(getContentPersian("کمیسیون").Trim)) Then
                                ElseIf FieldType = 6 AndAlso (Not (Not getContentPersian(st_l).Trim.Contains(getContentPersian("ماده").Trim) AndAlso Not getContentPersian(st_l).Trim.Contains(getContentPersian("مواد").Trim) AndAlso Not getContentPersian(st_l).Trim.Contains(getContentPersian("تبصره").Trim) AndAlso Not getContentPersian(st_l).Trim.Contains(getContentPersian("بندها").Trim) AndAlso Not getContentPersian(st_l).Trim.Contains(getContentPersian("تبصره").Trim) AndAlso Not st_l.Contains("تبصره".Trim) AndAlso Not getContentPersian(st_l).Trim.Contains(getContentPersian("اصلی").Trim)) OrElse getContentPersian(st_l).Trim.Contains(getContentPersian("فرعی").Trim)) Then
                                Else
                                    ' Any other case moves on by one field. Example: right after a
                                    ' row number (1) the first part goes to the title (2). In the
                                    ' title, a part for which isDateST is true moves the row on to
                                    ' 3, the date.
                                    FieldType += 1
                                End If
                            End If

                            ' Past field 7 nothing is stored. The row is dropped when the next
                            ' non-blank line starts, through the FieldType 8 check.
                            If FieldType >= 8 Then
                                Beep()
                            Else
                                ' Choose is 1-based, so FieldType 2 maps to titlen, 3 to appdaten,
                                ' 4 to approvercapn, 5 to bodyn, 6 to lwplanrel and 7 to desc.
                                ' FieldType is at least 2 here because a value of 1 always
                                ' advances above.
                                SectionName = Choose(FieldType - 1, "titlen", "appdaten", "approvercapn", "bodyn", "lwplanrel", "desc")
                                ' A date found in the title or approver field goes to appdaten
                                ' instead, through getValidDateReversed. Several dates are joined
                                ' with CRLF.
                                If SectionName.Trim.Equals("appdaten") OrElse
                                   ((SectionName.Trim.Equals("titlen") OrElse SectionName.Trim.Equals("approvercapn")) AndAlso isDateST(st_l)) Then
                                    rowo.Item("appdaten") = sd(rowo.Item("appdaten")).ToString.Trim & IIf(sd(rowo.Item("appdaten")).ToString.Trim.Equals(""), "", vbCrLf) & getValidDateReversed(st_l).Trim
                                Else

                                    ' Other fields append the trimmed part on a new line after any
                                    ' earlier text.
                                    rowo.Item(SectionName) = sd(rowo.Item(SectionName)).ToString.Trim & IIf(sd(rowo.Item(SectionName)).ToString.Trim.Equals(""), "", vbCrLf) & st_l.Trim
                                End If

                                ' A title part triggers a law lookup. Pass one compares
                                ' lwlaw.caption, with double spaces collapsed, with the raw text,
                                ' with its getMean form when that is not empty and with its
                                ' getContentPersian form, using LIKE with no added wildcards. Pass
                                ' two runs when nothing is found and needs every word, or its
                                ' getMean form, to appear in the caption. Pass three slides a
                                ' window of words over the title and scores the candidates. The
                                ' lookup runs for each title part and uses only that part's text.
                                If SectionName.Trim.Equals("titlen") AndAlso Not st_l.Trim.Equals("") Then
                                    If RowTejarat = 99 Or RowTejarat = 103 Then Beep()
                                    Try
                                        Dim stMean As String = getMean(st_l.Trim)
                                        Dim s2 As String = Replace(st_l.Trim, "  ", " ").Trim
                                        Dim y As String = sd(Replace(sd(stMean).ToString.Trim, "  ", " ")).ToString.Trim
                                        Dim x As String = sd(Replace(getContentPersian(st_l).Trim, "  ", " ")).ToString.Trim

                                        ' LIKE without an added % still treats any % or _ inside
                                        ' the text as wildcards.
                                        Dim tblTitle As DataTable = getDT("select id,caption,approvedatelast,approverdesc,statuscap from lwlaw where ltrim(rtrim(replace(caption,'  ',' '))) like '" & sqlText(s2) & "'  " _
                                                                          & IIf(stMean.Trim.Equals(""), "", " or ltrim(rtrim(replace(caption,'  ',' '))) like '" & sqlText(y) & "' ") _
                                                                          & "  or ltrim(rtrim(replace(caption,'  ',' '))) like '" & sqlText(x) & "' ", THIS_FORM_NAME & ".1")

                                        If tblTitle.Rows.Count = 0 Then
                                            ' Words come from a split on single spaces, so runs of
                                            ' spaces give empty entries, which the blank test
                                            ' skips.
                                            Dim ss() As String = Split(st_l, " ")
                                            Dim w As String = ""
                                            Dim m As String = ""
                                            For Each s_l As String In ss
                                                If Not s_l.Trim.Equals("") Then
                                                    m = getMean(s_l)
                                                    If m.Trim.Equals("") Then
                                                        w = w & IIf(w.Trim.Equals(""), "", " AND ") _
                                                                & " Caption LIKE '%" & sqlText(s_l.Trim) & "%' "
                                                    Else
                                                        w = w & IIf(w.Trim.Equals(""), "", " AND ") _
                                                                & " (Caption LIKE '%" & sqlText(s_l.Trim) & "%' OR Caption LIKE '%" & sqlText(m.Trim) & "%') "
                                                    End If
                                                End If
                                            Next
                                            If Not w.Trim.Equals("") Then
                                                tblTitle = getDT("select id,caption,approvedatelast,approverdesc,statuscap from lwlaw where " & w, THIS_FORM_NAME & ".2")
                                            End If
                                        End If

                                        If tblTitle.Rows.Count = 0 Then
                                            Dim ss() As String = Split(st_l, " ")
                                            Dim cn As Integer = 0
                                            For Each s_s In ss
                                                If Not s_s.Trim.Equals("") Then
                                                    cn += 1
                                                End If
                                            Next
                                            ' The window size is half the word count plus one.
                                            ' VB's '/' gives a Double, which is rounded on
                                            ' assignment with banker's rounding. Examples: 6 words
                                            ' give 4, 5 words give 3.5 rounded to 4, and 3 words
                                            ' give 2.5 rounded to 2.
                                            cn = (cn / 2) + 1
                                            Dim maxPer As Decimal = 0
                                            ' Each non-blank word starts a window. That word and
                                            ' the next cn-1 words must all appear in the caption,
                                            ' and each word may also match as its
                                            ' getContentPersian or getMean form.
                                            For cn_1 As Integer = LBound(ss) To UBound(ss)
                                                Dim s_s = ss(cn_1)
                                                Dim w As String = ""
                                                If Not s_s.Trim.Equals("") Then
                                                    Dim m As String = getMean(s_s)
                                                    w = " (Caption LIKE '%" & sqlText(s_s.Trim()) & "%' or Caption LIKE '%" & sqlText(getContentPersian(s_s).Trim()) & "%' " _
                                                                    & IIf(m.Trim.Equals(""), "", " or Caption LIKE '%" & sqlText(m.Trim) & "%' ") _
                                                                    & ") "

                                                    For cn_2 As Integer = 1 To cn - 1
                                                        Dim s_s_2 As String = ""
                                                        ' The window wraps past the last word back to the
                                                        ' start. Example: with 5 entries (UBound 4), cn_1 =
                                                        ' 3 and cn_2 = 2 give index 5, which maps to 5 - 4 -
                                                        ' 1 = 0.
                                                        If (cn_2 + cn_1) > UBound(ss) Then
                                                            s_s_2 = ss(cn_2 + cn_1 - UBound(ss) - 1)
                                                        Else
                                                            s_s_2 = ss(cn_2 + cn_1)
                                                        End If
                                                        If Not s_s_2.Trim.Equals("") Then
                                                            Dim m_2 As String = getMean(s_s_2)
                                                            w &= " AND (Caption LIKE '%" & sqlText(s_s_2.Trim()) & "%' or Caption LIKE '%" & sqlText(getContentPersian(s_s_2).Trim()) & "%' " _
                                                                        & IIf(m_2.Trim.Equals(""), "", " or Caption LIKE '%" & sqlText(m_2.Trim) & "%' ") _
                                                                        & " ) "
                                                        End If
                                                    Next
                                                    If Not w.Trim.Equals("") Then
                                                        tblTitle = getDT("select id,caption,approvedatelast,approverdesc,statuscap from lwlaw where " & w, THIS_FORM_NAME & ".3")
                                                        If tblTitle.Rows.Count > 0 Then
                                                            For Each r As DataRow In tblTitle.Rows
                                                                Dim wci As Integer = wordCount(st_l, " ")

                                                                ' A candidate is skipped when its caption has more
                                                                ' than five words beyond the title part. Example: a
                                                                ' 4-word part skips a 10-word caption, since 4 + 5 <
                                                                ' 10.
                                                                If wci + 5 < wordCount(r("caption").ToString.Trim, " ") Then
                                                                    Continue For
                                                                End If

                                                                ' The first entry of getCompareRes is read with Val
                                                                ' as the score. Only a strictly higher score
                                                                ' replaces the match fields on rowo, so among equal
                                                                ' scores the first candidate wins.
                                                                Dim compareRes As List(Of String) = getCompareRes(st_l, r("caption").ToString())

                                                                If compareRes.Count > 0 Then
                                                                    If Val(compareRes(0)) > maxPer Then
                                                                        maxPer = Val(compareRes(0))
                                                                        rowo.Item("originid") = r("id")
                                                                        rowo.Item("title") = r("caption")
                                                                        rowo.Item("rulegrouptitle") = r("approverdesc")
                                                                        rowo.Item("approvaldate") = r("approvedatelast")
                                                                        rowo.Item("statuscap") = sd(r("statuscap"))
                                                                        ' A score of 100 ends the candidate loop, and the
                                                                        ' check after that loop ends the window loop too.
                                                                        If maxPer = 100 Then
                                                                            Exit For
                                                                        End If
                                                                    Else
                                                                        Beep()
                                                                    End If
                                                                End If
                                                            Next
                                                            ' Without a full score, the next window is queried.
                                                            ' maxPer carries over, so a later window replaces
                                                            ' the match only with a better score.
                                                            If maxPer = 100 Then
                                                                Exit For
                                                            End If
                                                            Beep()
                                                        End If

                                                    End If
                                                End If
                                            Next
                                            ' Pass three has already written its best match to
                                            ' rowo. Clearing the table keeps the block below from
                                            ' running on its candidates.
                                            tblTitle.Rows.Clear()
                                        End If

                                        ' For passes one and two, a single result is copied as it
                                        ' is. Several results are scored like pass three, with the
                                        ' same word-count limit.
                                        If tblTitle.Rows.Count > 0 Then
                                            If tblTitle.Rows.Count = 1 Then
                                                rowo.Item("title") = tblTitle.Rows(0)("caption")
                                                rowo.Item("originid") = tblTitle.Rows(0)("id")
                                                rowo.Item("rulegrouptitle") = tblTitle.Rows(0)("approverdesc")
                                                rowo.Item("approvaldate") = tblTitle.Rows(0)("approvedatelast")
                                                rowo.Item("statuscap") = sd(tblTitle.Rows(0)("statuscap"))

                                            Else
                                                ' If every result is filtered out or scores 0, no
                                                ' field changes and the title stays '-5000'.
                                                Dim maxPer As Decimal = 0
                                                For Each r As DataRow In tblTitle.Rows
                                                    Dim wci As Integer = wordCount(st_l, " ")
                                                    If wci + 5 < wordCount(r("caption").ToString.Trim, " ") Then
                                                        Continue For
                                                    End If
                                                    Dim compareRes As List(Of String) = getCompareRes(st_l, r("caption").ToString())
                                                    If compareRes.Count > 0 Then
                                                        If Val(compareRes(0)) > maxPer Then
                                                            maxPer = Val(compareRes(0))
                                                            rowo.Item("originid") = r("id")
                                                            rowo.Item("title") = r("caption")
                                                            rowo.Item("rulegrouptitle") = r("approverdesc")
                                                            rowo.Item("approvaldate") = r("approvedatelast")
                                                            rowo.Item("statuscap") = sd(r("statuscap"))
                                                        End If
                                                    End If
                                                Next
                                            End If
                                        End If
                                    Catch ex As Exception
                                        ' A lookup failure is shown, and the row goes on being
                                        ' parsed without a match.
                                        MsgBox(ex.Message, MsgBoxStyle.Critical, "")
                                        Beep()
                                    End Try
                                End If
                                ' The row is still detached here. It joins dt only when field 7 is
                                ' reached.
                                rowo.EndEdit()

                                ' The first part stored in desc finishes the row. The row is added
                                ' to dt and FieldType goes back to 0, so later parts of the same
                                ' or following lines are ignored until a new row number.
                                If FieldType = 7 Then
                                    If rowo IsNot Nothing Then
                                        dt.DefaultView.AllowNew() = False
                                        If RowTejarat = 99 Or RowTejarat = 103 Or RowTejarat = 97 Then
                                            Beep()
                                        End If

                                        dt.Rows.Add(rowo)
                                        dt.DefaultView.AllowNew() = True

                                        ' Plan links and the note are written only for rows that
                                        ' got an originid from the title lookup, and maxPsydaFound
                                        ' counts these rows.
                                        If Not sd(rowo.Item("originid")).ToString.Trim.Equals("") Then
                                            maxPsydaFound += 1
                                            Try
                                                ' The plan link points to the law's lowest lwsection
                                                ' id, or to 0 when the law has no section.
                                                Dim firstSecIdOfPlan As Decimal = getDT("select coalesce(min(id),0) from lwsection where f_lwlawid=" & rowo.Item("originid").ToString.Trim(), THIS_FORM_NAME & ".4").Rows(0).Item(0)

                                                ' planstate is 1 when lwplanrel contains اصلي with
                                                ' either the Arabic or the Persian ya, and 2
                                                ' otherwise.
                                                SQLExecCMD("insert into lwlawplan (f_lwplanid,f_lwlawsecid,sectext,username,planstate,recstate) values (" & f_lwPlanId & "," & firstSecIdOfPlan.ToString.Trim & ",'','" & sqlText(g_UserCurr.usrname) & "'," & IIf(rowo.Item("lwplanrel").ToString.Contains("اصلي") OrElse rowo.Item("lwplanrel").ToString.Contains("اصلی"), "1", "2") & ",0) ", THIS_FORM_NAME & ".5")
                                                'finding code fareii code 
                                                If (rowo.Item("lwplanrel").ToString.Contains("فرعي") OrElse rowo.Item("lwplanrel").ToString.Contains("فرعی")) Then
                                                    ' For a sub relation, each non-blank line of desc is
                                                    ' matched against lwplan captions, both raw and
                                                    ' through getContentPersian. Every matching plan
                                                    ' gets its own lwlawplan row with planstate 1 and
                                                    ' the same section. Example: a desc of 'X' CRLF 'Y'
                                                    ' yields four caption tests joined by OR.
                                                    Dim x2() As String = Split(sd(rowo.Item("desc")).ToString, vbCrLf)
                                                    Dim wcc As String = ""
                                                    For Each x3 In x2
                                                        If x3.Trim().Equals("") Then
                                                            Continue For
                                                        End If
                                                        If wcc.Trim().Equals("") Then
                                                            wcc = " caption like '" & sqlText(x3) & "' or  caption like '" & sqlText(getContentPersian(x3)) & "' "
                                                        Else
                                                            wcc &= " or caption like '" & sqlText(x3) & "'  or  caption like '" & sqlText(getContentPersian(x3)) & "' "
                                                        End If
                                                    Next
                                                    If Not wcc.Trim().Equals("") Then
                                                        SQLExecCMD("insert into lwlawplan (f_lwplanid,f_lwlawsecid,sectext,username,planstate,recstate) select id," & firstSecIdOfPlan.ToString.Trim & ",'','" & sqlText(g_UserCurr.usrname) & "',1,0 from lwplan WHERE " & wcc, THIS_FORM_NAME & ".6")
                                                    End If
                                                End If
                                            Catch ex As Exception
                                                MsgBox("خطا در ثبت احکام پلان" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "خطا در ثبت احکام پلان")
                                            End Try
                                            Try
                                                Dim topilTextRail As String = ""

                                                ' The note lists the parsed fields, one per line. It
                                                ' is stored with f_lwsecid 0 and the user name, the
                                                ' pair the first delete of the import selects on, so
                                                ' a later import of the same plan removes it.
                                                topilTextRail = "عنوان مصوبه:" & rowo.Item("titlen").ToString.Trim() & vbCrLf _
                                                                & "تاريخ تصويب:" & rowo.Item("appdaten").ToString.Trim() & vbCrLf _
                                                                & "مرجع(مراجع) تصويب:" & rowo.Item("approvercapn").ToString.Trim() & vbCrLf _
                                                                & "احکام مرتبط با کد:" & rowo.Item("bodyn").ToString.Trim() & vbCrLf _
                                                                & "کد " & plancap.Trim() & " " & rowo.Item("lwplanrel").ToString.Trim() & vbCrLf _
                                                                & " کد اصلي: " & rowo.Item("desc").ToString.Trim()
                                                SQLExecCMD("insert into lwlawnote (notetext,f_lwlawid,f_lwsecid,username,f_aipuserid) values('" & sqlText(topilTextRail) & "'," & rowo.Item("originid").ToString.Trim() & ",0,'" & sqlText(g_UserCurr.usrname) & "' ," & g_UserCurr.UserId.ToString.Trim() & " ) ", THIS_FORM_NAME & ".7")
                                            Catch ex As Exception
                                                MsgBox(ex.Message, MsgBoxStyle.Critical, ("lwlawnote error"))
                                            End Try
                                        End If

                                        FieldType = 0
                                    End If
                                End If
                            End If
                        End If
                    End If
                Next
                ' Stages and links the row as above when a line ends with FieldType still at 7.
                ' Here planstate is always 1, the section id comes from a subquery, and the note
                ' id is computed as the current max plus one.
                If FieldType = 7 AndAlso rowo IsNot Nothing Then
                    dt.DefaultView.AllowNew() = False
                    dt.Rows.Add(rowo)
                    dt.DefaultView.AllowNew() = True

                    If Not sd(rowo.Item("originid")).ToString.Trim.Equals("") Then
                        maxPsydaFound += 1

                        Try
                            SQLExecCMD("insert into lwlawplan (f_lwplanid,f_lwlawsecid,sectext,username,planstate,recstate) values (" & f_lwPlanId & "," & "(select min(id) from lwsection where f_lwlawid=" & rowo.Item("originid").ToString.Trim & " ),'','" & sqlText(g_UserCurr.usrname) & "',1,0) ", THIS_FORM_NAME & ".8")
                        Catch ex As Exception
                            MsgBox("خطا در ثبت احکام پلان" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "خطا در ثبت احکام پلان")
                        End Try
                        Try
                            Dim topilTextRail As String = ""
                            topilTextRail = "عنوان مصوبه:" & rowo.Item("titlen").ToString.Trim() & vbCrLf _
                                            & "تاريخ تصويب:" & rowo.Item("appdaten").ToString.Trim() & vbCrLf _
                                            & "مرجع(مراجع) تصويب:" & rowo.Item("approvercapn").ToString.Trim() & vbCrLf _
                                            & "احکام مرتبط با کد:" & rowo.Item("bodyn").ToString.Trim() & vbCrLf _
                                            & "کد " & plancap.Trim() & " " & rowo.Item("lwplanrel").ToString.Trim() & vbCrLf _
                                            & " کد اصلي: " & rowo.Item("desc").ToString.Trim()
                            SQLExecCMD("insert into lwlawnote (id,notetext,f_lwlawid,f_lwsecid,username,f_aipuserid) values((select coalesce(max(id),0)+1 from lwlawnote),'" & sqlText(topilTextRail) & "'," & rowo.Item("originid").ToString.Trim() & ",0,'" & sqlText(g_UserCurr.usrname) & "' ," & g_UserCurr.UserId.ToString.Trim() & " ) ", THIS_FORM_NAME & ".9")

                        Catch ex As Exception
                            MsgBox(ex.Message, MsgBoxStyle.Critical, ("lwlawnote error"))
                        End Try
                    End If
                End If
                ' The progress text shows line h+1 of maxS, the last row number read, the number
                ' of rows started and how many of them matched a law.
                Me.Text = Sc & " تعداد " & (h + 1).ToString.Trim() & " از تعداد کل " & maxS.ToString.Trim() & " مصوبات: (" & RowTejarat.ToString.Trim() & ")" & maxFound.ToString() & " تعداد پيداه شده در سامانه: " & maxPsydaFound.ToString.Trim()

                ' DoEvents lets the caption repaint during the long loop.
                Application.DoEvents()
            End If
        Next

        ' Staged rows are inserted one by one. A row whose insert fails is reported and skipped,
        ' and the loop goes on. A blank row without an id, which the bound grid can leave, is
        ' skipped without a message.
        Try
            For Each r_x As DataRow In dt.Rows
                Try
                    ' Text columns go through sqlText, so blank or DBNull cells become ''. id and
                    ' f_lwplanid go in as numbers, and originid goes in as null when it is blank.
                    ' The parser never fills body or statuscapn, so both are stored as ''.
                    SQLExecCMD("insert into approvedimported (id,title,titlen,appdaten,approvaldate,rulegrouptitle,approvercapn,body,bodyn,lwplanrel,lwplancap,f_lwplanid,statuscapn,[desc],originid,statuscap ) " _
                             & "values(" & r_x("id").ToString.Trim & ",'" & sqlText(r_x("title")) _
                             & "','" & sqlText(r_x("titlen")) _
                             & "','" & sqlText(r_x("appdaten")) _
                             & "','" & sqlText(r_x("approvaldate")) _
                             & "','" & sqlText(r_x("rulegrouptitle")) _
                             & "','" & sqlText(r_x("approvercapn")) _
                             & "','" & sqlText(r_x("body")) _
                             & "','" & sqlText(r_x("bodyn")) _
                             & "','" & sqlText(r_x("lwplanrel")) _
                             & "','" & sqlText(r_x("lwplancap")) _
                             & "'," & r_x("f_lwplanid") _
                             & ",'" & sqlText(r_x("statuscapn")) _
                             & "','" & sqlText(r_x("desc")) _
                             & "'," & IIf(sd(r_x("originid")).ToString.Trim.Equals(""), "null", r_x("originid")) _
                             & ",'" & sqlText(r_x("statuscap")) & "')", THIS_FORM_NAME & ".10")
                Catch ex As Exception
                    If Not sd(r_x("id")).ToString.Trim.Equals("") Then MsgBox(r_x("id").ToString.Trim & vbCrLf & ex.Message, MsgBoxStyle.Critical, "save error")
                    Continue For
                End Try
            Next
        Catch ex As Exception
            ' Catches errors from walking dt.Rows itself, outside any single insert.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "save error")
        End Try
        Application.DoEvents()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Runs on Shown, so the grid loads once after the form is first shown.
    ''' </summary>
    Private Sub frmImportFromWord_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' By the time Shown runs, Load has bound cmbPlan, so loadData finds a selection unless the
        ' plan list is empty.
        loadData()
    End Sub

    Private Sub cmbPlan_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPlan.SelectedIndexChanged


    End Sub

    ''' <summary>
    ''' SelectionChangeCommitted is raised by a user's choice, not when loadBaseInfo sets
    ''' DataSource, so rebinding does not reload the grid. Grid type 3 matches the approvedmajles
    ''' rows that loadData shows.
    ''' </summary>
    Private Sub cmbPlan_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPlan.SelectionChangeCommitted
        v_gridDataType = 3
        loadData()
    End Sub

    Private Sub btnImportFromSQL2SQL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportFromSQL2SQL.Click
        ' Grid type 3 is used because convertSQL2SQL ends by binding approvedmajles rows.
        v_gridDataType = 3
        convertSQL2SQL()
    End Sub

    ''' <summary>
    ''' Looks up an sno through getLawSnoViaCaption, using caption and appdate, for every
    ''' approvedmajles row that has a caption but no sno. Each positive result adds one UPDATE to a
    ''' batch wrapped in BEGIN TRANSACTION and COMMIT. The batch is sent in a single SQLExecCMD
    ''' after the loop, so nothing is written while rows are looked up. The grid is then rebound to
    ''' the rows that still lack an sno.
    ''' </summary>
    Private Sub convertSQL2SQL()
        Dim THIS_FORM_NAME As String = Me.Name & ".convertSQL2SQL"

        Dim dt As DataTable = getDT("select * from  [dbo].[approvedmajles] where sno is null and ltrim(rtrim(isnull(caption,'')))<>''  order by id", THIS_FORM_NAME & ".getDT.approvedmajles")


        Dim maxS As Integer = dt.Rows.Count
        Dim maxFound As Integer = 0
        Dim maxPsydaFound As Integer = 0
        Dim lawSNO As Decimal = 0
        Dim sbUp As StringBuilder = New StringBuilder("BEGIN TRANSACTION " + vbNewLine)
        For Each r As DataRow In dt.Rows
            Try
                ' A failed lookup shows the caption and the error and skips this row's update, and
                ' the loop goes on.
                lawSNO = NORVEVIATanghihCommon.getLawSnoViaCaption(r("caption"), r("appdate"))
                If lawSNO > 0 Then
                    maxFound += 1
                    sbUp.Append(" update approvedmajles set sno=" + lawSNO.ToString.Trim() + "   where id=" + r("id").ToString.Trim() + vbNewLine)

                End If
            Catch ex As Exception
                MsgBox(r("caption") & vbNewLine & ex.Message, MsgBoxStyle.Critical, "خطا در دريافت معادل سيستمي مصوبه ")
            End Try
            ' Here maxPsydaFound counts processed rows and maxFound counts matches. Example: 10
            ' rows with 7 matches report 10 of 10 processed and 7 found.
            maxPsydaFound += 1
            Me.Text = v_cap & " تعداد " & maxPsydaFound.ToString.Trim() & " از " & maxS.ToString.Trim() & " پردازش شد و تعداد مصوبه پيدا شده " & maxFound.ToString.Trim() & " میباشد "
            Application.DoEvents()
        Next
        ' If no row matched, the batch holds only BEGIN and COMMIT.
        sbUp.Append(" commit transaction " + vbNewLine)
        Me.Text = v_cap & " در حال انجام روی بانک اطلاعاتي.... "
        Application.DoEvents()
        SQLExecCMD(sbUp.ToString(), THIS_FORM_NAME & ".UpdateSNO.tbl.approvedmajles")
        dgv1.DataSource = Nothing
        ' The refreshed grid is ordered by caption, while the lookup ran in id order.
        dgv1.DataSource = getDT("select * from  [dbo].[approvedmajles] where sno is null and ltrim(rtrim(isnull(caption,'')))<>'' order by caption", THIS_FORM_NAME & ".refresh.getDT.ApprovedMajles")
        Application.DoEvents()
        MsgBox(" تعداد " & maxPsydaFound.ToString.Trim() & " از " & maxS.ToString.Trim() & " پردازش شد و تعداد مصوبه پيدا شده " & maxFound.ToString.Trim() & " میباشد " & vbNewLine & "ok...", MsgBoxStyle.Information, "completed")
        Application.DoEvents()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Opens frmApprovedSameList for the current grid row, and v_gridDataType picks the source.
    ''' Type 3 reads caption and appdate for approvedmajles, and types 1 and 2 read titlen and
    ''' appdaten for approvedimported. Any other value, such as -1 before any load or 10 after a
    ''' Word import, leaves without opening anything.
    ''' </summary>
    Private Sub mnuAction_EditSysLaw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles mnuAction_EditSysLaw.Click
        Dim THIS_FORM_NAME As String = Me.Name & ".EditSysLaw"
        Dim db_dgv As DataTable = dgv1.DataSource
        If db_dgv Is Nothing OrElse dgv1.CurrentCell Is Nothing Then
            Exit Sub
        End If

        ' The row is read through DefaultView, which is the order the bound grid shows, so the
        ' index follows the grid's current sort.
        Dim rn As Integer = dgv1.CurrentCell.RowIndex

        If rn < 0 Then
            Exit Sub
        End If

        Dim sysCaption As String = ""
        Dim sysDate As String = ""

        Dim fn As New frmApprovedSameList


        If v_gridDataType = 3 Then
            sysCaption = sd(db_dgv.DefaultView(rn).Item("caption")).ToString.Trim
            sysDate = sd(db_dgv.DefaultView(rn).Item("appdate")).ToString.Trim
            fn.v_tblName = "approvedmajles"
        ElseIf v_gridDataType = 2 Then
            sysCaption = sd(db_dgv.DefaultView(rn).Item("titlen")).ToString.Trim
            sysDate = sd(db_dgv.DefaultView(rn).Item("appdaten")).ToString.Trim
            fn.v_tblName = "approvedimported"
        ElseIf v_gridDataType = 1 Then
            sysCaption = sd(db_dgv.DefaultView(rn).Item("titlen")).ToString.Trim
            sysDate = sd(db_dgv.DefaultView(rn).Item("appdaten")).ToString.Trim
            fn.v_tblName = "approvedimported"
        Else
            fn = Nothing
            Exit Sub
        End If
        ' id, sno and reltype are read for every grid type, so the bound table must have those
        ' columns or the lookup throws.
        fn.v_Id = sd(db_dgv.DefaultView(rn).Item("id")).ToString.Trim

        fn.v_callerName = THIS_FORM_NAME & "."

        fn.txtCaption.Text = sysCaption
        fn.txtDate.Text = sysDate
        fn.txtSno.Text = sd(db_dgv.DefaultView(rn).Item("sno")).ToString.Trim
        ' The dialog's list holds the laws that getLawDTSameCap finds for this caption and date.
        fn.dgv1.DataSource = NORVEVIATanghihCommon.getLawDTSameCap(sysCaption, sysDate)
        fn.Text = sysCaption
        fn.v_cap = sysCaption
        fn.v_planId = getPlanCurrID(cmbPlan)
        ' planState is 1 only for a trimmed reltype exactly equal to "اصلي", with either the Arabic
        ' or the Persian ya. Any other text gives 2.
        fn.v_planState = IIf(db_dgv.DefaultView(rn).Item("reltype").ToString.Trim.Equals("اصلي") OrElse db_dgv.DefaultView(rn).Item("reltype").ToString.Trim.Equals("اصلی"), "1", "2")
        fn.ShowDialog()
    End Sub

    Private Sub cntImportCode_Sabt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntImportCode_Sabt.Click
        importSabtFromSQL()
    End Sub

    ''' <summary>
    ''' Reads approvedmajlessabt in id order. For each row with a caption, it looks up an sno by
    ''' caption and by the date passed through getValidDate. Matches become UPDATEs of
    ''' approvedmajles at the same id, batched in one transaction and sent after the loop.
    ''' </summary>
    Private Sub importSabtFromSQL()
        Dim THIS_FORM_NAME As String = Me.Name & ".importSabtFromSQL"

        Dim dt As DataTable = getDT("select id, radif, caption, appdate, approvercap, relcap, reltype, desc1, codedesc, desc2, stepdesc, sno from approvedmajlessabt order by id", THIS_FORM_NAME)


        Dim maxS As Integer = dt.Rows.Count
        Dim maxFound As Integer = 0
        Dim maxPsydaFound As Integer = 0
        Dim lawSNO As Decimal = 0
        Dim sbUp As StringBuilder = New StringBuilder("BEGIN TRANSACTION " + vbNewLine)
        Dim rdf As String = ""
        Dim lc As String = ""
        For Each r As DataRow In dt.Rows
            Try
                rdf = sd(r("radif")).ToString.Trim
                ' lawSNO is not reset for each row. A row with a blank caption therefore takes the
                ' sno of the last row that had a caption, as long as that value was positive.
                If Not sd(r("caption")).ToString.Trim.Equals("") Then
                    lc = sd(r("caption")).ToString.Trim
                    lawSNO = NORVEVIATanghihCommon.getLawSnoViaCaption(lc, getValidDate(sd(r("appdate")).ToString.Trim))
                End If
                If lawSNO > 0 Then
                    maxFound += 1
                    ' The id comes from approvedmajlessabt but selects the approvedmajles row, so
                    ' the two tables have to share ids.
                    sbUp.Append(" update approvedmajles set sno=" + lawSNO.ToString.Trim() + "   where id=" + r("id").ToString.Trim() + vbNewLine)

                End If
            Catch ex As Exception
                MsgBox(r("caption") & vbNewLine & ex.Message, MsgBoxStyle.Critical, "خطا در دريافت معادل سيستمي مصوبه ")
            End Try
            maxPsydaFound += 1
            Me.Text = v_cap & " تعداد " & maxPsydaFound.ToString.Trim() & " از " & maxS.ToString.Trim() & " پردازش شد و تعداد مصوبه پيدا شده " & maxFound.ToString.Trim() & " میباشد "
            Application.DoEvents()
        Next
        sbUp.Append(" commit transaction " + vbNewLine)
        Me.Text = v_cap & " در حال انجام روی بانک اطلاعاتي.... "
        Application.DoEvents()
        SQLExecCMD(sbUp.ToString(), THIS_FORM_NAME & ".updateApprovedMajles.sameLawSNO")
        dgv1.DataSource = Nothing
        dgv1.DataSource = getDT("select * from  [dbo].[approvedmajles] where sno is null and ltrim(rtrim(isnull(caption,'')))<>'' order by caption", THIS_FORM_NAME & ".getDTAfterUpdateSame")
        Application.DoEvents()
        MsgBox(" تعداد " & maxPsydaFound.ToString.Trim() & " از " & maxS.ToString.Trim() & " پردازش شد و تعداد مصوبه پيدا شده " & maxFound.ToString.Trim() & " میباشد " & vbNewLine & "ok...", MsgBoxStyle.Information, "completed")
    End Sub

    ''' <summary>
    ''' Newer import through NORVEVIAWordDocMNG. The folder of the chosen file is stored so the next
    ''' dialog opens there.
    ''' </summary>
    Private Sub cntImportCodeNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntImportCodeNew.Click
        ' The last folder used is kept with GetSetting and SaveSetting, which store values in the
        ' registry under the current user's Visual Basic program settings.
        Dim THIS_FORM_NAME As String = Me.Name & ".ImportCodeNew"
        Dim xPath As String = GetSetting("MMLawTanghih", "MajlesImport", "ApprovedLawPath", "c:\")
        Dim opd As New OpenFileDialog
        opd.CheckFileExists = True
        opd.InitialDirectory = xPath
        opd.ShowDialog()
        If opd.FileName.Trim.Equals("") Then
            Exit Sub
        End If
        ' MReplace gets the chosen file name with an empty replacement to give the folder that is
        ' saved for next time.
        xPath = MReplace(opd.FileName, opd.SafeFileName, "")
        SaveSetting("MMLawTanghih", "MajlesImport", "ApprovedLawPath", xPath)
        ' Grid type 10 makes the edit command do nothing, since this import does not bind the
        ' grid.
        v_gridDataType = 10
        Dim WTM As New NORVEVIAWordDocMNG
        ' Two yes/no questions set the two flags. Yes then Yes passes True and True, Yes then No
        ' passes True and False, and No passes False and False. The closing message appears in
        ' every case.
        Dim mr As MsgBoxResult = MsgBox("آيا فايل اطلاعات کد اصلي """ & getPlanCurrCap(cmbPlan) & """ ميباشد؟", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "کد اصلي يا فرعي")
        If mr = MsgBoxResult.Yes Then
            mr = MsgBox("آيا فايل اطلاعات مربوط به موافقتنامه هاي بين المللي """ & getPlanCurrCap(cmbPlan) & """ ميباشد؟", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "موافقتنامه هاي بين المللي کد " & getPlanCurrCap(cmbPlan))
            If mr = MsgBoxResult.Yes Then
                WTM.processDocTable(opd.FileName, getPlanCurrID(cmbPlan), getPlanCurrCap(cmbPlan), True, THIS_FORM_NAME, True)
            Else
                WTM.processDocTable(opd.FileName, getPlanCurrID(cmbPlan), getPlanCurrCap(cmbPlan), True, THIS_FORM_NAME, False)
            End If
        ElseIf mr = MsgBoxResult.No Then
            WTM.processDocTable(opd.FileName, getPlanCurrID(cmbPlan), getPlanCurrCap(cmbPlan), False, THIS_FORM_NAME, False)
        End If
        showMSG("پايان عمليات", "کانورت قوانين اصلي کد " & getPlanCurrCap(cmbPlan))
    End Sub

    Private Sub chkIsSameCapNot_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIsSameCapNot.CheckedChanged
    End Sub

    ''' <summary>
    ''' Uses the same file choice and remembered folder as cntImportCodeNew_Click, then makes one
    ''' processDocTableCompelet call with no questions.
    ''' </summary>
    Private Sub cntImportCodeNewNazer_Click(sender As Object, e As EventArgs) Handles cntImportCodeNewNazer.Click
        Dim THIS_FORM_NAME As String = Me.Name & ".ImportCodeNewNazer"
        Dim xPath As String = GetSetting("MMLawTanghih", "MajlesImport", "ApprovedLawPath", "c:\")
        Dim opd As New OpenFileDialog
        opd.CheckFileExists = True
        opd.InitialDirectory = xPath
        opd.ShowDialog()
        If opd.FileName.Trim.Equals("") Then
            Exit Sub
        End If
        xPath = MReplace(opd.FileName, opd.SafeFileName, "")
        SaveSetting("MMLawTanghih", "MajlesImport", "ApprovedLawPath", xPath)
        v_gridDataType = 10
        Dim WTM As New NORVEVIAWordDocMNG
        WTM.processDocTableCompelet(opd.FileName, getPlanCurrID(cmbPlan), getPlanCurrCap(cmbPlan), THIS_FORM_NAME)


        showMSG("پايان عمليات", "کانورت قوانين اصلي کد " & getPlanCurrCap(cmbPlan))
    End Sub

    ''' <summary>
    ''' Asks for a root folder, remembers it and binds an empty five-column summary table that
    ''' processFiles fills. It then starts one hidden Word instance and asks which kind of file to
    ''' convert. The questions come in order and the first Yes decides, while No to all shows a
    ''' message and converts nothing. Word is told to quit at the end even after an error. If Word
    ''' was never created, the Quit call throws and the empty Catch absorbs it.
    ''' </summary>
    Private Sub cntImportCode_AllWordFiles_Click(sender As Object, e As EventArgs) Handles cntImportCode_AllWordFiles.Click
        Dim appWord As Microsoft.Office.Interop.Word.Application = Nothing
        Try
            Dim xPath As String = GetSetting("MMLawTanghih", "MajlesAllWordFilesImport", "MajlesCodificationRootFilesPath", "c:\")
            Dim db = New FolderBrowserDialog()
            db.SelectedPath = xPath
            db.ShowNewFolderButton = False
            db.Description = "لطفا پوشه مورد نظر فايلهاي وردي کدهاي قانون جامع را انتخاب فرماييد"
            Dim drr As DialogResult = db.ShowDialog()
            ' Only OK or Yes from the dialog lets the import continue.
            If Not (drr = DialogResult.OK OrElse drr = DialogResult.Yes) Then
                showMSG("امکان ادامه کار بخاطر عدم  انتخاب و تائيد پوشه اطلاعات وجود ندارد", "عدم انتخاب صحيح پوشه اطلاعات")
                Exit Sub
            End If
            xPath = db.SelectedPath()
            If xPath.Trim.Equals("") Then
                showMSG("امکان ادامه کار بخاطر عدم  انتخاب و تائيد پوشه اطلاعات وجود ندارد", "عدم انتخاب صحيح پوشه اطلاعات")
                Exit Sub
            End If
            SaveSetting("MMLawTanghih", "MajlesAllWordFilesImport", "MajlesCodificationRootFilesPath", xPath)

            Dim dt As New DataTable("files")
            dt.Columns.Add("fileheader", GetType(String))
            dt.Columns.Add("fileName", GetType(String))
            dt.Columns.Add("fileNamePath", GetType(String))
            dt.Columns.Add("PlanCap", GetType(String))
            dt.Columns.Add("tblrowcnt", GetType(String))
            dgv1.DataSource = Nothing
            dgv1.DataSource = dt

            ' appWord is passed ByRef below, so when processFiles replaces a failed instance, the
            ' Quit at the end reaches the new one.
            appWord = New Microsoft.Office.Interop.Word.Application()
            Try
                With appWord
                    .Visible = False
                    ' Pagination, screen updating, language checks and the autocorrect options are
                    ' turned off for the batch. A failure here is shown, and the run continues
                    ' with whatever was already set.
                    .Options.Pagination = False
                    .ScreenUpdating = False
                    .CheckLanguage = False
                    .AutoCorrect.CorrectCapsLock = False
                    .AutoCorrect.CorrectDays = False
                    .AutoCorrect.CorrectHangulAndAlphabet = False
                    .AutoCorrect.CorrectInitialCaps = False
                    .AutoCorrect.CorrectKeyboardSetting = False
                    .AutoCorrect.CorrectSentenceCaps = False
                End With
            Catch ex As Exception
                MsgBox("WordSetting Err1:" & ex.Message, MsgBoxStyle.Critical, "word setting error!!")
            End Try

            If MsgBox("آيا فقط فايل فهرست کدهاي اصلي و فايل فهرست کدهاي فرعي کانورت شود؟", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "کانورت") = MsgBoxResult.Yes Then
                processFiles(xPath, xPath, appWord, "plan12")
            ElseIf MsgBox("آيا فقط فايل فهرست کلي کانورت شود؟", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "کانورت") = MsgBoxResult.Yes Then
                processFiles(xPath, xPath, appWord, "planALL")
            ElseIf MsgBox("آيا فقط فايل متون کانورت شود؟", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "کانورت") = MsgBoxResult.Yes Then
                processFiles(xPath, xPath, appWord, "matn")
            ElseIf MsgBox("آيا فقط فايل فهرست موافقت نامه ها کانورت شود؟", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "کانورت") = MsgBoxResult.Yes Then
                processFiles(xPath, xPath, appWord, "protocol")
            ElseIf MsgBox("آيا فقط فايل نظرات ناظرين کانورت شود؟", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "کانورت") = MsgBoxResult.Yes Then
                processFiles(xPath, xPath, appWord, "nezarat")
            Else
                MsgBox("متاسفنه گزينه مناسب براي کانورت مشخص و انتخاب نگرديد. لطفا مجددا سعي فرمائيد", MsgBoxStyle.Critical, "عدم انتخاب گزينه مناسب کانورت فايلهاي ورد")
            End If

            ' dgv1.DataSource is typed Object, so Rows is resolved at run time on the table that
            ' processFiles rebound.
            Me.Text = v_cap & " count=" & dgv1.DataSource.Rows().Count().ToString.Trim
            Application.DoEvents()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "خطا در پردازش مقررات داخلي")
        End Try
        MsgBox("خاتمه پردازش", MsgBoxStyle.Information, "پردازش مقررات داخلي")
        Try
            appWord.Quit()
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Processes one folder and then its subfolders, recursing with the same root, Word instance
    ''' and list type. Each Word file gets an approvedmajlesfile record and, if it fits the list
    ''' type, is passed to processDocTableCompeletAnyWordFile. A summary row is then added unless
    ''' the list-type test skipped the file. lProcessStep and fieldWeHaveProblem name the step
    ''' reached, for use in the error messages.
    ''' </summary>
    Private Sub processFiles(ByVal a_path As String, ByVal a_root As String, ByRef a_app As Microsoft.Office.Interop.Word.Application, ByVal a_listType As String)
        Dim THIS_FORM_NAME As String = Me.Name & ".cntImportCode_AllWordFiles.processFiles"
        Dim lProcessStep As String = "1"
        Try
            ' Loop thru each sub-directory and show the files
            Dim dirs As String() = Directory.GetDirectories(a_path)

            lProcessStep = "2"

            ' This is the table the caller bound, and it collects a row for each file handled.
            Dim dtSum As DataTable = dgv1.DataSource
            lProcessStep = "3"
            Dim WTM As New NORVEVIAWordDocMNG
            For Each filePath As String In IO.Directory.GetFiles(a_path)
                lProcessStep = "4"
                ' The extension test is a substring check on the whole path, so '.docx' is already
                ' covered by '.doc', and a folder name containing '.doc' also passes. Paths
                ' containing '~$', as Word lock files do, and Thumbs.db are left out.
                If Not filePath.Contains("Thumbs.db") AndAlso Not filePath.Contains("~$") AndAlso (filePath.Contains(".doc") OrElse filePath.Contains(".docx")) Then

                    Dim rowAll As DataRow = dtSum.NewRow
                    rowAll.Item("fileNamePath") = filePath
                    Try
                        rowAll.Item("fileName") = IO.Path.GetFileName(filePath)
                    Catch ex As Exception
                        Beep()
                    End Try
                    Try
                        ' PlanCap first holds the folder path, and the code below cuts it to the
                        ' folder's own name.
                        rowAll.Item("PlanCap") = IO.Path.GetDirectoryName(filePath)
                    Catch ex As Exception
                        Beep()
                    End Try

                    Dim f_lwplanId As String = ""
                    Dim planCap As String = ""

                    Try

                        rowAll.Item("PlanCap") = IO.Path.GetFileName(rowAll.Item("PlanCap"))
                        ' fetchPlan receives the folder name and the file path along with
                        ' f_lwplanId and planCap, and those two are read after the call.
                        NORVEVIATanghihCommon.fetchPlan(rowAll.Item("PlanCap").ToString.Trim, f_lwplanId, planCap, THIS_FORM_NAME, filePath)

                        ' When the folder name differs from planCap in raw form, after
                        ' getPersianAlphabetic and after getPersianHalfSpace as well, ' == ' and
                        ' planCap are appended so the mismatch shows in the grid. Example: folder
                        ' 'X' with plan 'Y' shows 'X == Y'.
                        If Not rowAll.Item("PlanCap").ToString.Trim.Equals(planCap.Trim()) AndAlso
                                Not getPersianAlphabetic(rowAll.Item("PlanCap")).ToString.Trim.Equals(getPersianAlphabetic(planCap).Trim()) AndAlso
                                Not getPersianHalfSpace(getPersianAlphabetic(rowAll.Item("PlanCap"))).ToString.Trim.Equals(getPersianHalfSpace(getPersianAlphabetic(planCap)).Trim()) Then
                            rowAll.Item("PlanCap") &= " == " & planCap
                        End If
                    Catch ex As Exception
                        Beep()
                    End Try

                    Try
                        ' fileheader is the file name up to its first dot, so 'a.b.docx' gives
                        ' 'a'.
                        rowAll.Item("fileheader") = Split(rowAll.Item("fileName"), ".")(0)
                    Catch ex As Exception
                        Beep()
                    End Try


                    Dim fieldWeHaveProblem As String = "1"
                    Dim lwplanId_1 As String = "0"

                    Try


                        ' The record is inserted before the list-type test, so a file the test
                        ' skips still has one. f_lwplanId goes in unquoted, so when it is not a
                        ' number the insert throws and the catch reports step 1.
                        SQLExecCMD(" insert into approvedmajlesfile (plancap,fileName,FileNamePath,fileheader,f_lwplanid,tblrowcnt) values('" &
                               sqlText(rowAll.Item("PlanCap")) & "','" & sqlText(rowAll.Item("fileName")) & "','" & sqlText(rowAll.Item("fileNamePath")) & "','" & sqlText(rowAll.Item("fileheader")) & "'," & f_lwplanId & ",0) " & vbCrLf, THIS_FORM_NAME & ".InsertApprovedMajlesFile")


                        Dim hasSomeName As String = ""
                        ' The tests use getPersianAlphabetic of the whole path, so folder names
                        ' count as well as the file name.
                        Dim pAlphabetic As String = getPersianAlphabetic(filePath)

                        ' plan12 keeps paths that have اصلي or فرعي and do not have متن. AndAlso
                        ' binds tighter than OrElse, so the test reads as متن OrElse (no اصلي
                        ' AndAlso no فرعي).
                        If a_listType.Equals("plan12") Then
                            If pAlphabetic.Contains("متن") _
                                OrElse Not pAlphabetic.Contains("اصلي") AndAlso Not pAlphabetic.Contains("فرعي") Then
                                Continue For
                            End If
                            hasSomeName = " مجري کد "
                        ElseIf a_listType.Equals("planALL") Then
                            ' planALL keeps paths that have کلي and none of متن, اصلي, فرعي or
                            ' گزارش.
                            If pAlphabetic.Contains("متن") OrElse _
                                pAlphabetic.Contains("اصلي") OrElse _
                                pAlphabetic.Contains("فرعي") OrElse _
                                pAlphabetic.Contains("گزارش") OrElse _
                                Not pAlphabetic.Contains("کلي") Then
                                Continue For
                            End If
                            hasSomeName = " مجري کد فهرست کلي"
                        ElseIf a_listType.Equals("matn") Then
                            ' matn keeps only paths that have متن.
                            If Not pAlphabetic.Contains("متن") Then
                                Continue For
                            End If
                            hasSomeName = " مجري کد متون "
                        ElseIf a_listType.Equals("protocol") Then
                            ' protocol keeps paths without متن that have موافقت or نامه.
                            If pAlphabetic.Contains("متن") OrElse _
                                     Not pAlphabetic.Contains("موافقت") AndAlso Not pAlphabetic.Contains("نامه") Then
                                Continue For
                            End If
                            hasSomeName = " مجري کد موافقتنامه "
                        ElseIf a_listType.Equals("nezarat") Then
                            ' nezarat keeps paths without متن that have نظارت.
                            If pAlphabetic.Contains("متن") OrElse _
                                     Not pAlphabetic.Contains("نظارت") Then
                                Continue For
                            End If
                            hasSomeName = " مجري کد نظارت "
                        End If

                        fieldWeHaveProblem = "2"

                        ' The highest approvedmajlesfile id is taken as the record inserted above
                        ' and passed on as lwplanId_1.
                        lwplanId_1 = getDT("select max(id) from approvedmajlesfile", "").Rows(0).Item(0).ToString.Trim

                        rowAll.Item("tblrowcnt") = "0"

                        fieldWeHaveProblem = "2222"

                        ' The label passed on joins the list type's text with planCap.
                        WTM.processDocTableCompeletAnyWordFile(filePath, f_lwplanId, planCap, THIS_FORM_NAME, lwplanId_1, hasSomeName & planCap, rowAll.Item("tblrowcnt"), a_app)

                    Catch ex As Exception
                        showErrorMSG(ex, fieldWeHaveProblem & ":خطا در ثبت يا پردازش")
                        ' Only a failure in the Word step, marked 2222, is retried. Word is quit
                        ' and started again with the same settings, and the file is processed once
                        ' more. a_app is ByRef, so the caller and later files use the new
                        ' instance, and the retry's label has no list-type text.
                        If fieldWeHaveProblem.Equals("2222") Then
                            Try
                                a_app.Quit()
                                a_app = New Microsoft.Office.Interop.Word.Application()
                                Try
                                    With a_app
                                        .Visible = False
                                        .Options.Pagination = False
                                        .ScreenUpdating = False
                                        .CheckLanguage = False
                                        .AutoCorrect.CorrectCapsLock = False
                                        .AutoCorrect.CorrectDays = False
                                        .AutoCorrect.CorrectHangulAndAlphabet = False
                                        .AutoCorrect.CorrectInitialCaps = False
                                        .AutoCorrect.CorrectKeyboardSetting = False
                                        .AutoCorrect.CorrectSentenceCaps = False
                                    End With
                                Catch ex2 As Exception
                                    MsgBox("WordSetting Err2:" & ex2.Message, MsgBoxStyle.Critical, "word setting error!!")
                                End Try
                                WTM.processDocTableCompeletAnyWordFile(filePath, f_lwplanId, planCap, THIS_FORM_NAME, lwplanId_1, "مجري کد " & planCap, rowAll.Item("tblrowcnt"), a_app)
                            Catch ex1 As Exception
                                showErrorMSG(ex1, fieldWeHaveProblem & ":خطا در سعي مجدد براي ثبت يا پردازش")
                            End Try

                        End If
                        Beep()
                    End Try
                    ' Reached after success or after a caught failure, so failed files are listed
                    ' too, but files skipped by the list-type test are not.
                    rowAll.EndEdit()
                    dtSum.Rows.Add(rowAll)
                    Me.Text = v_cap & " count=" & dtSum.Rows.Count().ToString.Trim
                    Application.DoEvents()
                End If
            Next
            lProcessStep = "5"
            ' Rebinding after each folder refreshes the grid with the rows collected so far.
            dgv1.DataSource = dtSum
            lProcessStep = "5_1"
            Me.Text = v_cap & " count=" & dtSum.Rows.Count().ToString.Trim
            Application.DoEvents()
            lProcessStep = "5_2"
            lProcessStep = "5_3"
            lProcessStep = "6"
            ' dirs was read before the file loop, so each subfolder is processed after all files
            ' of this folder, in the order GetDirectories returned. An error inside a subfolder is
            ' caught in that call, so sibling folders still run.
            For Each subDir As String In dirs

                lProcessStep = "7"
                processFiles(subDir, a_root, a_app, a_listType)

            Next
        Catch ex As Exception
            ' Reports the last step label and the folder, and files already handled keep their
            ' records.
            showErrorMSG(ex, lProcessStep & " >> " & a_path)
        End Try

    End Sub


    ''' <summary>
    ''' proccessSectionPlan rethrows, so its errors are shown here. DefCursor runs in either case
    ''' because this catch does not rethrow.
    ''' </summary>
    Private Sub cntImportCode_Section_Click(sender As Object, e As EventArgs) Handles cntImportCode_Section.Click
        WaitCursor(Me)
        Try
            proccessSectionPlan()
        Catch ex As Exception
            showErrorMSG(ex, "خطا در کدينگ احکام")
        End Try
        DefCursor(Me)
    End Sub

    ''' <summary>
    ''' Walks approvedmajles rows in id order, resuming after the id stored under lastop. It also
    ''' loads the sections of every law with islaw&lt;&gt;0 whose sno one of those rows holds,
    ''' ordered by sno and then by section level and type number, both descending. For each row,
    ''' relcap and reltype are normalised with getPersianAlphabetic and the row's id is stored as
    ''' lastop, so a rerun starts after the last finished row. Any error is rethrown and ends the
    ''' run, and an empty setting makes the next run start from the first row.
    ''' </summary>
    Public Sub proccessSectionPlan()
        Dim THIS_FORM_NAME As String = Me.Name & ".proccessSectionPlan"
        Dim dtApprM As DataTable = Nothing

        Dim dtSec As DataTable = Nothing
        Dim m As Integer = 0
        Dim cnt As Integer = 0

        Try
            Dim operationLastCheked As String = GetSetting("MMLawTanghih", "MajlesProccessSecPlanConvert", "lastop", "")
            If Not operationLastCheked.Trim().Equals("") Then
                ' The stored value is parsed as an invariant-culture integer, so only digits reach
                ' the query text. An unparsable value throws, and the error is passed on to the
                ' caller.
                operationLastCheked = Decimal.Parse(operationLastCheked.Trim(), Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture).ToString(Globalization.CultureInfo.InvariantCulture)
            End If

            If operationLastCheked.Trim().Equals("") Then

                dtApprM = getDT("select id,sno,reltype,relcap,f_lwplanid,desc1,desc2 from approvedmajles order by id", THIS_FORM_NAME & ".getDT.approvedmajles.All")
            Else
                dtApprM = getDT("select id,sno,reltype,relcap,f_lwplanid,desc1,desc2 from approvedmajles where id>" + operationLastCheked + " order by id", THIS_FORM_NAME & ".getDT.approvedmajles.ContinueFrom." + operationLastCheked)
            End If

            ' The same id bound limits which laws' sections are read, and rows with a null or zero
            ' sno add none.
            dtSec = getDT("select l.sno,ls.FULLPATH,ls.ID,ls.SECTIONLEVEL,ls.SECTIONTYPENO,ls.SECTIONTYPENOTEXT from lwlaw l inner join lwsection ls on l.id=ls.F_LWLAWID and l.ISLAW<>0 and l.sno in (select sno from approvedmajles where " & IIf(operationLastCheked.Trim.Equals(""), "", "id>" & operationLastCheked & " and ") & " isnull(sno,0)<>0) order by l.sno asc , ls.SECTIONLEVEL desc , ls.SECTIONTYPENO desc", THIS_FORM_NAME & ".getDT.lwSec.approvedmajlesId" & operationLastCheked)
            m = dtApprM.Rows.Count()
            Dim p_relCap As String = ""
            Dim p_relType As String = ""

            For Each rm As DataRow In dtApprM.Rows
                cnt += 1
                Try
                    p_relCap = getPersianAlphabetic(sd(rm("relcap")).ToString()).Trim()
                    p_relType = getPersianAlphabetic(sd(rm("reltype")).ToString()).Trim()

                    If p_relCap.Contains(getPersianAlphabetic("کل")) AndAlso p_relCap.Contains(getPersianAlphabetic("قانون")) Then
                        If p_relCap.Contains("مواد") AndAlso p_relCap.Contains("ماده") AndAlso p_relCap.Contains("واحده") AndAlso p_relCap.Contains("مقدمه") AndAlso p_relCap.Contains(getPersianAlphabetic("کنوانسيون")) AndAlso p_relCap.Contains("الحاقيه") Then
                            'تمام لاپحه مربوط به قوانين و موافقتنامه ها و کنوانسيونها
                        ElseIf p_relCap.Contains("ماده") AndAlso p_relCap.Contains("مواد") AndAlso p_relCap.Contains("الي") Then 'ماده 1الي3 
                        ElseIf p_relCap.Contains("مواد") AndAlso p_relCap.Contains("الي") Then 'مواد 1الي3 
                        ElseIf p_relCap.Contains("مواد") AndAlso p_relCap.Contains("تا") Then 'مواد 1تا3 
                        ElseIf p_relCap.Contains("مواد") AndAlso p_relCap.Contains("،") Then
                        End If

                    ElseIf p_relCap.Contains(getPersianAlphabetic("")) AndAlso p_relCap.Contains(getPersianAlphabetic("")) Then
                    ElseIf p_relCap.Contains(getPersianAlphabetic("")) AndAlso p_relCap.Contains(getPersianAlphabetic("")) Then
                    ElseIf p_relCap.Contains(getPersianAlphabetic("")) AndAlso p_relCap.Contains(getPersianAlphabetic("")) Then
                    ElseIf p_relCap.Contains(getPersianAlphabetic("")) AndAlso p_relCap.Contains(getPersianAlphabetic("")) Then
                    ElseIf p_relCap.Contains(getPersianAlphabetic("")) AndAlso p_relCap.Contains(getPersianAlphabetic("")) Then
                    End If



                    ' Saved after every row, before the next row starts.
                    SaveSetting("MMLawTanghih", "MajlesProccessSecPlanConvert", "lastop", rm("id").ToString.Trim)

                Catch ex As Exception
                    Throw
                End Try
            Next
        Catch ex As Exception
            Throw
        End Try


    End Sub

End Class
