''' <summary>
''' Edits one section of a law's text and writes the changes back to the database. init loads the
''' existing text into the browser preview and the edit box, then guesses the section type and
''' number from the text's first characters. Setting FullPath splits a '&gt;'-separated path and
''' selects the matching type and parent entries in the combos. refreshPathCombos fills the parent
''' combos, and detectSecLevel sets the level from the deepest parent selected. saveSection and
''' getSaveSectionQuery build an edit-log insert plus an insert or update on lwsectionf, then copy
''' the current values into the Tag properties that hasChanged compares against. The combo data
''' sources and the vp_ tables must be set before init or FullPath runs, or those routines skip
''' selecting entries.
''' </summary>
Public Class UCTextSection
    ''' <summary>
    ''' Section-type rows. detectSectionInfoFromFullPath filters them by caption column c and reads
    ''' column id. It uses this table only when cmbSectionType also has a data source.
    ''' </summary>
    Public vp_dtSecType As DataTable = Nothing
    ''' <summary>
    ''' Parent-path rows filtered by path column p and read by id. The three vp_dtPath tables cover
    ''' the first, second and deeper parent levels.
    ''' </summary>
    Public vp_dtPathLevel1 As DataTable = Nothing
    Public vp_dtPathLevel2 As DataTable = Nothing
    Public vp_dtPathLevel3AndMore As DataTable = Nothing

    ''' <summary>
    ''' Original text after Persian normalisation and quote doubling. Both save routines write it as
    ''' sectiontextold.
    ''' </summary>
    Public v_elmOLDText As String = ""
    ''' <summary>
    ''' Zero marks a section not yet in lwsectionf. The save routines then replace it with a newly
    ''' generated id.
    ''' </summary>
    Public v_secId As Decimal = Nothing
    Public v_lawId As Decimal = Nothing
    Public v_lawPhaseId As Decimal = Nothing
    Public vp_lwStructureID As Decimal = Nothing
    Private v_ignoreTextChng As Boolean = False
    ''' <summary>
    ''' While True, detectSecLevel returns at once. This stops combo re-binding from overwriting the
    ''' level box.
    ''' </summary>
    Public v_ignoreCmbChanged As Boolean = False
    ''' <summary>
    ''' Prefix of the caller name passed to the database helpers.
    ''' </summary>
    Public v_callerName As String = ""

    Private vp_fullPath As String = ""
    ''' <summary>
    ''' Setting the path immediately re-runs detection, so the tables and combo data sources must
    ''' already be loaded.
    ''' </summary>
    Public Property FullPath() As String
        Get
            Return vp_fullPath
        End Get
        Set(ByVal value As String)
            vp_fullPath = value
            detectSectionInfoFromFullPath()
        End Set
    End Property
    ''' <summary>
    ''' Splits the path on '&gt;'. The last segment, after removeNumeric, selects the section type
    ''' by caption. The first segment selects the level-1 parent, and the first two joined select
    ''' the level-2 parent. With four or more segments, the path minus its last segment selects the
    ''' level-3-and-deeper parent. For 'A&gt;B&gt;C&gt;D 5' the lookups are 'A', 'A&gt;B' and
    ''' 'A&gt;B&gt;C'. Each lookup picks the first row of the filtered view.
    ''' </summary>
    Public Sub detectSectionInfoFromFullPath()
        Try
            Dim tmpFP As String = vp_fullPath
            If tmpFP.Trim.Equals("") Then Exit Sub
            Dim fps() As String = Split(tmpFP, ">")
            Dim secTypeNamA As String = ""

            secTypeNamA = removeNumeric(fps(UBound(fps)))
            If secTypeNamA.Trim.Equals("") = False AndAlso vp_dtSecType IsNot Nothing AndAlso cmbSectionType.DataSource IsNot Nothing Then
                ' The filter has no wildcards, so a row matches only its whole caption. Both the
                ' trimmed and the untrimmed segment are tried.
                vp_dtSecType.DefaultView.RowFilter = "c like  '" & secTypeNamA.Trim & "' or c like '" & secTypeNamA & "'"
                If vp_dtSecType.DefaultView.Count > 0 Then
                    cmbSectionType.SelectedValue = vp_dtSecType.DefaultView(0).Item("id")
                End If
            End If
            ' Each deeper lookup needs one more segment, so a one-segment path sets only the type.
            If fps.Length <= 1 Then Exit Sub
            secTypeNamA = fps(LBound(fps))
            If secTypeNamA.Trim.Equals("") = False AndAlso vp_dtPathLevel1 IsNot Nothing AndAlso cmbFullPathParentLevel1.DataSource IsNot Nothing Then
                vp_dtPathLevel1.DefaultView.RowFilter = "p like  '" & secTypeNamA & "'"
                If vp_dtPathLevel1.DefaultView.Count > 0 Then
                    cmbFullPathParentLevel1.SelectedValue = vp_dtPathLevel1.DefaultView(0).Item("id")
                End If
            End If
            If fps.Length <= 2 Then Exit Sub
            secTypeNamA = fps(LBound(fps)) & ">" & fps(LBound(fps) + 1)
            If secTypeNamA.Trim.Equals("") = False AndAlso vp_dtPathLevel2 IsNot Nothing AndAlso cmbFullPathParentLevel2.DataSource IsNot Nothing Then
                vp_dtPathLevel2.DefaultView.RowFilter = "p like  '" & secTypeNamA & "'"
                If vp_dtPathLevel2.DefaultView.Count > 0 Then
                    cmbFullPathParentLevel2.SelectedValue = vp_dtPathLevel2.DefaultView(0).Item("id")
                End If
            End If
            If fps.Length <= 3 Then Exit Sub
            ' Drops the final '>segment' to leave the parent path. For 'A>B>C>D' this gives
            ' 'A>B>C', which has 3 parts; 3 + 1 is not less than 4, so there is no beep.
            Dim tmpPath As String = mdlDB.MReplace(tmpFP, ">" & fps(UBound(fps)), "")
            ' The beep only signals that more than one segment was removed. Processing still
            ' continues.
            If Split(tmpPath, ">").Length + 1 < fps.Length Then
                Beep()
            End If
            vp_dtPathLevel3AndMore.DefaultView.RowFilter = "p like  '" & tmpPath & "'"
            If vp_dtPathLevel3AndMore.DefaultView.Count > 0 Then
                cmbFullPathParentLevel3AndMore.SelectedValue = vp_dtPathLevel3AndMore.DefaultView(0).Item("id")
            End If
        Catch ex As Exception
            ' Errors are shown and not rethrown. Any selections made before the error stay in
            ' place.
            MsgBox(ex.Message, MsgBoxStyle.Critical, " For Debugging نمايش موقت خطا")
        End Try
    End Sub
    ''' <summary>
    ''' Applies the current user's permissions to this control's controls and menus by control name.
    ''' A failure only produces a message.
    ''' </summary>
    Private Sub UCTextSection_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            g_UserCurr.setTrustyFormCTLs(Me, Me.Name)
            g_UserCurr.setTrustyFormMenues(Me, Me.Name)
        Catch ex As Exception
            MsgBox("خطا در دسترسي ها!!!" & vbCrLf & "جهت جلوگيري از مشکلات حتما به مدير سامانه اطلاع دهيد" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "")
        End Try
    End Sub

    ''' <summary>
    ''' The ids are parsed before the Try block, so empty or non-numeric ids throw to the caller.
    ''' v_ignoreTextChng stays True for the body.
    ''' </summary>
    Public Sub init(ByVal a_lwLawID As String, ByVal a_lwPhaseId As String, ByVal a_lwsectionId As String, ByVal a_text As String)
        a_lwLawID = a_lwLawID.Trim
        a_lwsectionId = a_lwsectionId.Trim
        v_lawId = Decimal.Parse(a_lwLawID)
        v_secId = Decimal.Parse(a_lwsectionId)
        v_lawPhaseId = CDec(a_lwPhaseId.Trim)
        v_ignoreTextChng = True
        Try
            v_elmOLDText = a_text
            If v_elmOLDText Is Nothing Then v_elmOLDText = ""
            ' The preview shows the raw text in a right-to-left paragraph. The edit box then
            ' receives the normalised form.
            wb2.DocumentText = "<p dir=""rtl"">" & v_elmOLDText & "</p>"
            v_elmOLDText = getPersianAlphabetic(v_elmOLDText)
            txtEdited.Text = v_elmOLDText
            ' Double quotes become single quotes first, and then every single quote is doubled, so
            ' the stored value fits inside an SQL literal. Traced: a"b'c → a'b'c → a''b''c.
            ' Swapping the two steps would leave the converted quotes undoubled.
            v_elmOLDText = Replace(v_elmOLDText, """", "'")
            v_elmOLDText = Replace(v_elmOLDText, "'", "''")
            If v_elmOLDText Is Nothing Then
                v_elmOLDText = ""
            Else
                v_elmOLDText = v_elmOLDText.Trim
            End If
            ' A leading digit forces type value 23 and reads the number from the start of the
            ' text. The loop checks from the second character and stops at the first '.', space,
            ' '(', ')', '-' or '_'. It stores the characters before that one, so '12. text' gives
            ' '12'. The last character is never checked, so text with no separator leaves the
            ' number unset.
            If IsNumeric(mmLeft(v_elmOLDText, 1)) Then
                If cmbSectionType.DataSource IsNot Nothing Then
                    cmbSectionType.SelectedValue = 23
                    Dim tmpChar As String = ""
                    For i As Integer = 2 To v_elmOLDText.Length - 1
                        tmpChar = mmRight(mmLeft(v_elmOLDText, i), 1)
                        If tmpChar.Equals(".") OrElse tmpChar.Equals(" ") OrElse tmpChar.Equals("(") OrElse tmpChar.Equals(")") OrElse tmpChar.Equals("-") OrElse tmpChar.Equals("_") Then
                            txtSecTypeNo.Text = mmLeft(v_elmOLDText, i - 1)
                            Exit For
                        End If
                    Next
                End If
            Else
                ' Otherwise the first caption, in table order, that prefixes the text picks the
                ' type. The loop runs over a copy of the bound table.
                If Not v_elmOLDText.Equals("") Then
                    Dim dtSecTypes As DataTable = CType(cmbSectionType.DataSource, DataTable)
                    Dim secTypeCaption As String = ""
                    If dtSecTypes IsNot Nothing Then
                        dtSecTypes = dtSecTypes.Copy
                        For Each dr As DataRow In dtSecTypes.Rows
                            secTypeCaption = dr("c").ToString.Trim
                            If mmLeft(v_elmOLDText, Len(secTypeCaption)).Equals(secTypeCaption) Then
                                cmbSectionType.SelectedValue = dr("id")
                                Exit For
                            End If
                        Next
                    End If
                End If
            End If
        Catch ex As Exception
            showErrorMSG(ex, "خطا در نمايش متن")
        End Try
        v_ignoreTextChng = False
        ' Tags hold the baseline that hasChanged compares against. The baseline is captured here
        ' only for an existing section.
        If v_secId <> 0 Then
            txtSecTypeNo.Tag = txtSecTypeNo.Text
            txtSecTypeNoText.Tag = txtSecTypeNoText.Text
            txtTextOrder.Tag = txtTextOrder.Text
            cmbFullPathParentLevel1.Tag = cmbFullPathParentLevel1.SelectedValue
            cmbSectionType.Tag = cmbSectionType.SelectedValue
        End If
    End Sub

    ''' <summary>
    ''' Compares the trimmed current values with their Tag baselines in a fixed order and returns
    ''' True at the first difference. The level box is not compared, although it is saved.
    ''' </summary>
    Public Function hasChanged() As Boolean
        Dim res As Boolean = False
        If Not txtSecTypeNo.Tag.ToString.Trim.Equals(txtSecTypeNo.Text.Trim) Then
            Return True
        ElseIf Not txtSecTypeNoText.Tag.ToString.Trim.Equals(txtSecTypeNoText.Text.Trim) Then
            Return True
        ElseIf Not txtTextOrder.Tag.ToString.Trim.Equals(txtTextOrder.Text.Trim) Then
            Return True
        ElseIf Not cmbFullPathParentLevel1.Tag.ToString.Trim.Equals(cmbFullPathParentLevel1.SelectedValue.ToString.Trim) Then
            Return True
        ElseIf Not cmbSectionType.Tag.ToString.Trim.Equals(cmbSectionType.SelectedValue.ToString.Trim) Then
            Return True
        Else
            Return res
        End If
    End Function

    ''' <summary>
    ''' Traced: ' 7 ' → '7', 'x' → 'NULL', and an empty value stays empty.
    ''' </summary>
    Private Function sqlNumber(ByVal a_value As String) As String
        a_value = a_value.Trim
        If a_value.Equals("") OrElse IsNumeric(a_value) Then Return a_value
        Return "NULL"
    End Function

    ''' <summary>
    ''' Builds the same statements as saveSection, but with no transaction wrapper and without
    ''' running them, so the caller can batch several sections. a_sectionOffset keeps new ids in one
    ''' batch distinct: with MAX(ID) at 1000000005, offsets 1 and 2 give 1000000006 and 1000000007.
    ''' A validation failure or an exception returns an empty builder.
    ''' </summary>
    Public Function getSaveSectionQuery(ByVal a_sectionOffset As Integer) As System.Text.StringBuilder
        Dim emptyQuery As New System.Text.StringBuilder("")
        Try
            Dim callerName As String = v_callerName & Me.Name & ".SaveSecText.SecID." & CStr(v_secId)
            ' Requires a type picked from the list, not free text.
            If Not (cmbSectionType.SelectedItem IsNot Nothing AndAlso cmbSectionType.SelectedIndex >= 0) OrElse sd(cmbSectionType.Text).ToString.Trim.Equals("") Then
                showMSG("لطفا ساخنار این بخش را درست انتخاب کنيد", "عنوان ساختار از ليست درست انتخاب نشده است")
                Return New System.Text.StringBuilder("")
            End If
            Dim secText As String = txtEdited.Text
            secText = Replace(secText, """", "'")
            secText = Replace(secText, "'", "''")
            secText = getPersianAlphabetic(secText)
            Dim query As New System.Text.StringBuilder("")
            ' The edit log row is added before any new id is generated, so for a new section
            ' f_lwsectionid is written as 0.
            query.Append(" insert into lwsectionedited  (islasttext,sectiontext,sectiontextold,f_lwsectionid,f_aipuserid,regdate,regtime,desc1,f_lwlawid) VALUES (0,'" & secText & "','" & v_elmOLDText & "'," & v_secId.ToString.Trim & "," & g_UserCurr.UserId.ToString.Trim & ",'" & getDate() & "',ltrim(CONVERT(time,SYSDATETIME())),''," & v_lawId.ToString.Trim & ") " & vbCrLf)
            If v_secId = 0 Then
                ' The new id is built from MAX(ID) and raised to at least 1000000000. For example,
                ' MAX 500 becomes 1000000500, and then the offset is added.
                v_secId = CDec(getDT("SELECT MAX(ID) FROM lwsectionf ", callerName & ".GetSecMaxID").Rows(0)(0))
                If v_secId < 1000000000 Then
                    v_secId += 1000000000
                End If
                v_secId += a_sectionOffset
                Dim phaseId As String = v_lawPhaseId.ToString.Trim
                Dim hierarchy As String = "." & v_secId.ToString.Trim & "."
                Dim secLevel As String = sqlNumber(txtSecLevel.Text)
                Dim secFullPath As String = getFullPath().Replace("'", "''")
                Dim lawStructureId As String = "511841"
                ' Both IIf tests read the same box, so the SectionTypeNo column and its value are
                ' added or left out together and stay aligned.
                query.Append(" insert into lwsectionf ([ID],[CAPTION],[F_CMBASETABLEID_SECTIONSTATUS],[F_LWLAWSTRUCTUREID],[SECTIONTEXT],[SECTIONLEVEL],[TEXTORDER],[STATENO]" & IIf(txtSecTypeNo.Text.Trim.Equals(""), "", ", SectionTypeNo").ToString & ",[F_LWLAWID],[F_LWPHASEID],[FULLPATH],[SECTIONTYPENOTEXT],[FIRSTSATENO],[HIERARCHY]) ")
                query.Append(" VALUES(" & CStr(v_secId) & ",'',1," & lawStructureId & ",'" & secText & "'," & secLevel & "," & sqlNumber(txtTextOrder.Text) & ",1" & IIf(txtSecTypeNo.Text.Trim.Equals(""), "", "," & sqlNumber(txtSecTypeNo.Text)).ToString & "," & v_lawId.ToString.Trim & "," & phaseId & ",'" & secFullPath & "','" & txtSecTypeNoText.Text.Trim.Replace("'", "''") & "',1,'" & hierarchy & "')" & vbCrLf)
            Else
                ' For an existing section, the row is updated in place by id.
                query.Append("update lwsectionf set FULLPATH='" & getFullPath().Replace("'", "''") & "',SECTIONTEXT='" & secText & "'" & IIf(txtSecTypeNo.Text.Trim.Equals(""), "", ", SectionTypeNo=" & sqlNumber(txtSecTypeNo.Text)).ToString & ",SectionTypeNoText='" & txtSecTypeNoText.Text.Trim.Replace("'", "''") & "' , TextOrder=" & sqlNumber(txtTextOrder.Text) & ",SECTIONLEVEL=" & sqlNumber(txtSecLevel.Text) & " where id=" & v_secId.ToString.Trim & vbCrLf)
            End If
            ' The baseline is refreshed once the query is built, even though nothing has run yet,
            ' so hasChanged reports False afterwards.
            txtSecTypeNo.Tag = txtSecTypeNo.Text
            txtSecTypeNoText.Tag = txtSecTypeNoText.Text
            txtTextOrder.Tag = txtTextOrder.Text
            txtSecLevel.Tag = txtSecLevel.Text
            cmbFullPathParentLevel1.Tag = cmbFullPathParentLevel1.SelectedValue
            cmbSectionType.Tag = cmbSectionType.SelectedValue
            ' Refreshes the preview with the escaped text.
            DisplayHtml(secText, wb2, True)
            Return query
        Catch ex As Exception
            MsgBox("اصلاح بند با خطا مواجه شد" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "خطا")
            Return emptyQuery
        End Try
    End Function

    ''' <summary>
    ''' Wraps the statements in BEGIN/COMMIT TRANSACTION and executes them at once. a_ignoreMSG
    ''' suppresses only the success message. Errors show a message and return False.
    ''' </summary>
    Public Function saveSection(Optional ByVal a_ignoreMSG As Boolean = False) As Boolean
        Try
            Dim callerName As String = v_callerName & Me.Name & ".SaveSecText.SecID." & CStr(v_secId)
            If Not (cmbSectionType.SelectedItem IsNot Nothing AndAlso cmbSectionType.SelectedIndex >= 0) OrElse sd(cmbSectionType.Text).ToString.Trim.Equals("") Then
                showMSG("لطفا ساخنار این بخش را درست انتخاب کنيد", "عنوان ساختار از ليست درست انتخاب نشده است")
                Return False
            End If
            Dim secText As String = txtEdited.Text
            secText = Replace(secText, """", "'")
            secText = Replace(secText, "'", "''")
            secText = getPersianAlphabetic(secText)
            Dim query As New System.Text.StringBuilder(" BEGIN TRANSACTION " & vbCrLf)
            query.Append(" insert into lwsectionedited  (islasttext,sectiontext,sectiontextold,f_lwsectionid,f_aipuserid,regdate,regtime,desc1,f_lwlawid) VALUES (0,'" & secText & "','" & v_elmOLDText & "'," & v_secId.ToString.Trim & "," & g_UserCurr.UserId.ToString.Trim & ",'" & getDate() & "',ltrim(CONVERT(time,SYSDATETIME())),''," & v_lawId.ToString.Trim & ") " & vbCrLf)
            If v_secId = 0 Then
                v_secId = CDec(getDT("SELECT MAX(ID) FROM lwsectionf ", callerName & ".GetSecMaxID").Rows(0)(0))
                If v_secId < 1000000000 Then
                    v_secId += 1000000000
                End If
                ' The offset is fixed at 1 here, since only one section is saved.
                v_secId += 1
                Dim phaseId As String = v_lawPhaseId.ToString.Trim
                Dim hierarchy As String = "." & v_secId.ToString.Trim & "."
                Dim secLevel As String = sqlNumber(txtSecLevel.Text)
                Dim secFullPath As String = getFullPath().Replace("'", "''")
                Dim lawStructureId As String = "511841"
                query.Append(" insert into lwsectionf ([ID],[CAPTION],[F_CMBASETABLEID_SECTIONSTATUS],[F_LWLAWSTRUCTUREID],[SECTIONTEXT],[SECTIONLEVEL],[TEXTORDER],[STATENO]" & IIf(txtSecTypeNo.Text.Trim.Equals(""), "", ", SectionTypeNo").ToString & ",[F_LWLAWID],[F_LWPHASEID],[FULLPATH],[SECTIONTYPENOTEXT],[FIRSTSATENO],[HIERARCHY]) ")
                query.Append(" VALUES(" & CStr(v_secId) & ",'',1," & lawStructureId & ",'" & secText & "'," & secLevel & "," & sqlNumber(txtTextOrder.Text) & ",1" & IIf(txtSecTypeNo.Text.Trim.Equals(""), "", "," & sqlNumber(txtSecTypeNo.Text)).ToString & "," & v_lawId.ToString.Trim & "," & phaseId & ",'" & secFullPath & "','" & txtSecTypeNoText.Text.Trim.Replace("'", "''") & "',1,'" & hierarchy & "')" & vbCrLf)
            Else
                query.Append("update lwsectionf set FULLPATH='" & getFullPath().Replace("'", "''") & "',SECTIONTEXT='" & secText & "'" & IIf(txtSecTypeNo.Text.Trim.Equals(""), "", ", SectionTypeNo=" & sqlNumber(txtSecTypeNo.Text)).ToString & ",SectionTypeNoText='" & txtSecTypeNoText.Text.Trim.Replace("'", "''") & "' , TextOrder=" & sqlNumber(txtTextOrder.Text) & ",SECTIONLEVEL=" & sqlNumber(txtSecLevel.Text) & " where id=" & v_secId.ToString.Trim & vbCrLf)
            End If
            query.Append(" COMMIT TRANSACTION " & vbCrLf)
            ' The baselines below are updated only if execution does not throw.
            SQLExecCMD(query.ToString, callerName)
            txtSecTypeNo.Tag = txtSecTypeNo.Text
            txtSecTypeNoText.Tag = txtSecTypeNoText.Text
            txtTextOrder.Tag = txtTextOrder.Text
            txtSecLevel.Tag = txtSecLevel.Text
            cmbFullPathParentLevel1.Tag = cmbFullPathParentLevel1.SelectedValue
            cmbSectionType.Tag = cmbSectionType.SelectedValue
            DisplayHtml(secText, wb2, True)
            If Not a_ignoreMSG Then MsgBox("اصلاح بند با موفقيت انجام شد" & vbCrLf & "لطفا جهت مشاهده تغييرات در فرم قبلي ، مجددا متن را بازيابي(بروزرساني يا رفرش) نمائيد", MsgBoxStyle.Information, "اصلاح انجام شد")
            Return True
        Catch ex As Exception
            MsgBox("اصلاح بند با خطا مواجه شد" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "خطا")
            Return False
        End Try
    End Function

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        saveSection(False)
    End Sub

    ''' <summary>
    ''' Builds the path from the type caption and the number text, which is skipped when it is '0'
    ''' or blank. The deepest selected parent is prefixed with '&gt;'. Traced: type 'X', number '3'
    ''' and level-2 parent 'A&gt;B' give 'A&gt;B&gt;X 3'. An empty type text yields the parent path
    ''' alone.
    ''' </summary>
    Private Function getFullPath() As String
        Dim fp As String = cmbSectionType.Text
        Dim secNoText As String = ""
        Dim parentPath As String = ""
        If Not txtSecTypeNoText.Text.Trim.Equals("0") AndAlso Not txtSecTypeNoText.Text.Trim.Equals("") Then secNoText = " " & txtSecTypeNoText.Text
        fp &= secNoText
        If cmbFullPathParentLevel3AndMore.SelectedItem IsNot Nothing AndAlso cmbFullPathParentLevel3AndMore.SelectedIndex > -1 Then
            parentPath = cmbFullPathParentLevel3AndMore.Text
        ElseIf cmbFullPathParentLevel2.SelectedItem IsNot Nothing AndAlso cmbFullPathParentLevel2.SelectedIndex > -1 Then
            parentPath = cmbFullPathParentLevel2.Text
        ElseIf cmbFullPathParentLevel1.SelectedItem IsNot Nothing AndAlso cmbFullPathParentLevel1.SelectedIndex > -1 Then
            parentPath = cmbFullPathParentLevel1.Text
        End If
        If Not fp.Equals("") AndAlso Not parentPath.Equals("") Then
            fp = parentPath & ">" & fp
        ElseIf Not parentPath.Equals("") Then
            fp = parentPath
        End If
        Return fp
    End Function

    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        refreshPathCombos()
    End Sub

    ''' <summary>
    ''' Reloads the three parent combos from lwsectionf for the current law, ordered by textorder
    ''' and split by sectionlevel: up to 1, exactly 2, and 3 or more. Change handling is muted
    ''' during binding, so the level box is not recalculated here.
    ''' </summary>
    Private Sub refreshPathCombos()
        v_ignoreCmbChanged = True
        Dim dtLevel1 As DataTable = getDT("select id,fullpath p from lwsectionf  where sectionlevel<=1 and f_lwlawid=" & v_lawId.ToString.Trim & " order by textorder", Me.Name & ".btnLoad4Edit.getFullPathOfLawID" & v_lawId.ToString.Trim)
        Dim dtLevel2 As DataTable = getDT("select id,fullpath p from lwsectionf  where  sectionlevel=2 and  f_lwlawid=" & v_lawId.ToString.Trim & " order by textorder", Me.Name & ".btnLoad4Edit.getFullPathOfLawID" & v_lawId.ToString.Trim)
        Dim dtLevel3AndMore As DataTable = getDT("select id,fullpath p from lwsectionf  where  sectionlevel>=3 and f_lwlawid=" & v_lawId.ToString.Trim & " order by textorder", Me.Name & ".btnLoad4Edit.getFullPathOfLawID" & v_lawId.ToString.Trim)
        setCombo(cmbFullPathParentLevel1, dtLevel1, "p", "id")
        setCombo(cmbFullPathParentLevel2, dtLevel2, "p", "id")
        setCombo(cmbFullPathParentLevel3AndMore, dtLevel3AndMore, "p", "id")
        v_ignoreCmbChanged = False
    End Sub

    Private Sub cmbFullPathParentLevel1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbFullPathParentLevel1.SelectedIndexChanged, cmbFullPathParentLevel3AndMore.SelectedIndexChanged, cmbFullPathParentLevel2.SelectedIndexChanged
        detectSecLevel()
    End Sub

    ''' <summary>
    ''' The level is one deeper than the deepest selected parent, and any level-3-or-deeper parent
    ''' gives 4. With no parent selected, the level is 1.
    ''' </summary>
    Public Sub detectSecLevel()
        If v_ignoreCmbChanged Then Exit Sub
        If cmbFullPathParentLevel3AndMore.SelectedItem IsNot Nothing AndAlso cmbFullPathParentLevel3AndMore.SelectedIndex > -1 Then
            txtSecLevel.Text = "4"
        ElseIf cmbFullPathParentLevel2.SelectedItem IsNot Nothing AndAlso cmbFullPathParentLevel2.SelectedIndex > -1 Then
            txtSecLevel.Text = "3"
        ElseIf cmbFullPathParentLevel1.SelectedItem IsNot Nothing AndAlso cmbFullPathParentLevel1.SelectedIndex > -1 Then
            txtSecLevel.Text = "2"
        Else
            txtSecLevel.Text = "1"
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the number into the number-text box, which the user can then edit separately. The
    ''' number set by init is copied the same way.
    ''' </summary>
    Private Sub txtSecTypeNo_TextChanged(sender As Object, e As EventArgs) Handles txtSecTypeNo.TextChanged
        txtSecTypeNoText.Text = txtSecTypeNo.Text
    End Sub

End Class
