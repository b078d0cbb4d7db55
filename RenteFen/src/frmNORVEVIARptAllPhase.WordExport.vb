' Builds an HTML report from the grid's table, shows it in wb1, and asks for a .doc file name
' through a save dialog that it passes to the shared HTML builders. export2XML copies dgv1's
' DataTable and takes one of two paths. In merged mode it walks the rows in table order, groups
' consecutive rows of one law id, merges consecutive rows with the same key into one sub-row, and
' writes each law as HTML rows with rowspan index and title cells. In flat mode it numbers the
' rows in view order and hands the table, a header map and a column list to DatatableToHTML. The
' merged walk keeps the previous row's values in locals, so cells built on one row describe the
' row before it; stripSecPathSep trims the outer separators of the joined section paths.
Imports RenteFen.mdlDB
Imports RenteFen.NORVEVIACommon
Imports System.Text

Imports RenteFen.NORVEVIATanghihCommon

Partial Public Class frmNORVEVIARptAllPhase
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the form's check boxes to decide which columns to include. a_isMergedOnLaw asks for
    ''' the grouped layout, which is used only when the table has a "p" column.
    ''' a_isEffecterSepratedCol adds the c1, p1 and st1 columns and drops the LawNote column in both
    ''' layouts.
    ''' </summary>
    Private Sub export2XML(a_isMergedOnLaw As Boolean, Optional ByVal a_isEffecterSepratedCol As Boolean = False)
        ' Without a bound data source there is nothing to export, and neither the cursor nor the
        ' log is touched.
        If dgv1.DataSource Is Nothing Then Exit Sub

        ' The wait cursor stays until the save dialog opens, and is set again while the HTML is
        ' built.
        RenteFen.mdlDB.WaitCursor(Me)

        ' The "Merged." and "Effecter." parts of the log entry record which flags were passed,
        ' followed by the form name and the selected plan value passed through sd.
        insertLog_otherOP("toWord.Bef." & IIf(a_isMergedOnLaw, "Merged.", "") & IIf(a_isEffecterSepratedCol, "Effecter.", "") & Me.Name & ".pln.Id." & sd(cmbPlan.SelectedValue).ToString.Trim & ".q." & Me.Tag)

        ' strSep is filled only in the flat layout. Each name added later ends with a comma, so
        ' with this leading comma every name sits between commas, as in ",id,n,".
        Dim strSep As String = ","

        ' Working on a copy keeps the added "r" column and the row numbers out of the grid's own
        ' table.
        Dim dtNew As DataTable = dgv1.DataSource.copy
        ' "r" holds row numbers only in flat mode; merged mode numbers laws with lawIndex instead.
        dtNew.Columns.Add("r", GetType(Integer))

        ' strb receives one finished law group per flush in the merged layout and stays empty in
        ' the flat one.
        Dim strb As New StringBuilder("")
        Dim strHeader_2Col As String = ""
        ' The merged layout needs the "p" column. Without it the flat layout is used even when
        ' a_isMergedOnLaw is True, and the output choice further down applies the same test.
        If a_isMergedOnLaw AndAlso dtNew.Columns.Contains("p") Then
            ' prevLawId starts at 0, so a first row whose id is 0 is treated as continuing a law
            ' rather than starting one.
            Dim prevLawId As Integer = 0

            ' rowsHtml collects the finished sub-rows of the current law until the law changes.
            ' Most of the text variables below are set at the end of each pass, so the cells built
            ' on a row show the data of the row read before it.
            Dim rowsHtml As String = ""
            Dim lawCaption As String = ""
            Dim secPaths As String = ""
            Dim secTexts As String = ""
            Dim planKind As String = ""
            Dim planCaps As String = ""
            Dim effCaption As String = ""
            Dim effSecPath As String = ""
            Dim effSecText As String = ""
            Dim statusText As String = ""
            Dim lawNote As String = ""
            ' lawIndex numbers laws in the order they appear in the table, not by their id.
            Dim lawIndex As Integer = 0
            Dim subRowCount As Integer = 0
            Dim rowKey As String = ""
            Dim prevRowKey As String = ""
            ' colWidth first counts the variable-width cells: 3 to start, plus 3 for the effecter
            ' columns and 1 each for status, LawNote, section text and plan caps. It then becomes
            ' the percentage each of those cells gets.
            Dim colWidth As Decimal = 3
            Dim cellStyle As String = ""
            If a_isEffecterSepratedCol Then
                ' Each header entry is column=caption, separated by commas. The effecter entries
                ' c1, p1 and st1 come after the optional ones. With effecter columns and no other
                ' options, colWidth reaches 6, so each variable cell gets 96 / 6 = 16%.
                strHeader_2Col = "r=رديف,c=عنوان,p=مواد مرتبط" & IIf(chkIsShoSectionText.Checked, ",st=متن ماده مرتبط", "") & IIf(chkIsShowPlanCaps.Checked, ",PlansCap=کد مرتبط,e=ارتباط", "") & IIf(chkIsStatus.Checked AndAlso dtNew.Columns.Contains("Status"), ",Status=عمليات تنقيحي", "") & "," & "c1=عنوان مصوبه اثرگذار" & "," & "p1=ماده مرتبط اثرگذار" & "," & "st1=متن ماده اثرگذار"
                colWidth += 3
            Else
                strHeader_2Col = "r=رديف,c=عنوان,p=مواد مرتبط" & IIf(chkIsShoSectionText.Checked, ",st=متن ماده مرتبط", "") & IIf(chkIsShowPlanCaps.Checked, ",PlansCap=کد مرتبط,e=ارتباط", "") & IIf(chkIsStatus.Checked AndAlso dtNew.Columns.Contains("Status"), ",Status=عمليات تنقيحي", "")
            End If
            If chkIsStatus.Checked AndAlso dtNew.Columns.Contains("Status") Then colWidth += 1
            ' LawNote is shown only without effecter columns, which take its place at the end of
            ' each row.
            If Not a_isEffecterSepratedCol AndAlso dtNew.Columns.Contains("LawNote") Then
                strHeader_2Col &= ",LawNote=" & "مستندات و دلايل"
                colWidth += 1
            End If
            If chkIsShoSectionText.Checked Then colWidth += 1
            If chkIsShowPlanCaps.Checked Then colWidth += 1
            If chkIsShowPlanCaps.Checked Then
                ' With no options, no effecter columns and a LawNote column, colWidth = 4 and each
                ' variable column gets 96 / 4 = 24%. With plan caps, section text, status and
                ' LawNote, colWidth = 7 and each gets 92 / 7, about 13.14%.
                colWidth = 92 / colWidth
            Else
                colWidth = 96 / colWidth
            End If
            ' pendingRow holds the latest merged version of the current sub-row while rows with
            ' the same key keep coming. It is added to rowsHtml only when the law changes, and it
            ' is cleared when the key changes.
            Dim pendingRow As String = ""
            ' Each row is compared only with the one before it, so the rows of one law, and of one
            ' key within it, must be adjacent in dtNew.Rows, which follows the table's row order
            ' rather than its DefaultView sort.
            For Each rw As DataRow In dtNew.Rows
                ' rowKey joins the id with the plan text, LawNote and Status, each followed by a
                ' space. Two rows of one law therefore fall into the same sub-row only when all of
                ' these match.
                rowKey = rw("id").ToString.Trim & " "
                If dtNew.Columns.Contains("PlansCap") Then
                    Dim rowPlanCaps As String = rw("PlansCap").ToString.Trim
                    ' The plan text is reduced the same way as planCaps further down, so that
                    ' rowKey and prevRowKey can be compared. A "(اصلي" entry for the selected plan
                    ' leaves just its caption, and a "(فرعي" entry leaves its caption followed by
                    ' the other plans marked "(اصلي".
                    If rowPlanCaps.Contains(cmbPlan.SelectedItem("caption").ToString.Trim & "(اصلي") Then
                        rowPlanCaps = cmbPlan.SelectedItem("caption").ToString.Trim
                    ElseIf rowPlanCaps.Contains(cmbPlan.SelectedItem("caption").ToString.Trim & "(فرعي") Then
                        ' The cell text holds one plan per line.
                        Dim rowPlanCapItems() As String = Split(rowPlanCaps, vbCrLf)
                        rowPlanCaps = cmbPlan.SelectedItem("caption").ToString.Trim
                        For Each rowPlanCapItem As String In rowPlanCapItems
                            If rowPlanCapItem.Contains("(اصلي") Then
                                ' With chkIsShowUsername checked, only the part before "(اصلي" is
                                ' added and repeats are skipped. Otherwise the whole line is added
                                ' with "(اصلي)" removed.
                                If chkIsShowUsername.Checked Then
                                    Dim rowPlanCapName As String = Split(rowPlanCapItem, "(اصلي")(0)
                                    If Not rowPlanCaps.Contains(rowPlanCapName) Then
                                        rowPlanCaps &= vbCrLf & rowPlanCapName
                                    Else
                                    End If
                                Else
                                    rowPlanCaps &= vbCrLf & MReplace(rowPlanCapItem, "(اصلي)", "")
                                End If
                            End If
                        Next
                    Else
                        ' When neither marker for the selected plan is present, the raw text stays
                        ' in the key and only a beep marks it.
                        Beep()
                    End If
                    rowKey &= rowPlanCaps.Trim & " "
                End If

                ' LawNote and Status join the key only if the table has them. c1, p1 and st1 never
                ' do, so rows that differ only in effecter values fall into one sub-row.
                If dtNew.Columns.Contains("LawNote") Then rowKey &= rw("LawNote").ToString.Trim & " "
                If dtNew.Columns.Contains("Status") Then rowKey &= rw("Status").ToString.Trim & " "

                ' Same law id as the row before: this row either extends the current sub-row or
                ' closes it and starts a new one.
                If Val(rw("id")) = prevLawId Then
                    If rowKey.Trim.Equals(prevRowKey.Trim) Then

                        ' Wraps secPaths in separators so the Contains check below matches whole entries
                        ' only. With separator "-", "3-5" becomes "-3-5-": "5" is skipped as a
                        ' duplicate, but "35" is still added.
                        If Not secPaths.Equals("") Then
                            If Not Microsoft.VisualBasic.Left(secPaths, txtSecPathSep.Text.Length).Equals(txtSecPathSep.Text) Then
                                secPaths = txtSecPathSep.Text & secPaths
                            End If
                            If Not Microsoft.VisualBasic.Right(secPaths, txtSecPathSep.Text.Length).Equals(txtSecPathSep.Text) Then
                                secPaths &= txtSecPathSep.Text
                            End If
                        End If

                        ' When secPaths is empty, the first entry goes in without a leading
                        ' separator, and the wrapping step above adds one on the next merge. With
                        ' an empty separator, this becomes a plain substring test.
                        If Not secPaths.Contains(txtSecPathSep.Text & rw("p").ToString.Trim & txtSecPathSep.Text) Then
                            secPaths &= rw("p").ToString.Trim & txtSecPathSep.Text
                        Else
                        End If

                        ' Section texts of merged rows are joined with a line break in the HTML.
                        If chkIsShoSectionText.Checked Then
                            secTexts &= " <br/> " & rw("st").ToString.Trim
                        End If

                        ' The pending sub-row is rebuilt on every same-key row and only its last
                        ' version survives. Example: paths "3", "5", "3" with separator "-" give
                        ' secPaths "-3-5-", and the cell shows "3-5".
                        Dim secPath As String = stripSecPathSep(secPaths)
                        ' Cell order follows strHeader_2Col: paths, section text, plan caps, plan
                        ' kind, status, then either the effecter cells or the note.
                        pendingRow = "<td style='font-size: 10pt;width:" & colWidth.ToString.Trim & "%;" & cellStyle & "border: 1px solid #ccc'>" & secPath & "</td>"
                        If chkIsShoSectionText.Checked Then pendingRow &= "<td style='font-size: 10pt;width:" & colWidth.ToString.Trim & "%;" & cellStyle & "border: 1px solid #ccc'>" & secTexts & "</td>"
                        If chkIsShowPlanCaps.Checked Then
                            If dtNew.Columns.Contains("PlansCap") Then pendingRow &= "<td style='font-size: 10pt;width:" & colWidth.ToString.Trim & "%;" & cellStyle & "border: 1px solid #ccc'>" & planCaps & "</td>"
                            ' The plan kind cell has a fixed width of 6% instead of colWidth.
                            pendingRow &= "<td style='font-size: 10pt;width:6%;" & cellStyle & "border: 1px solid #ccc'>" & planKind & "</td>"
                        End If
                        If chkIsStatus.Checked AndAlso dtNew.Columns.Contains("Status") Then pendingRow &= "<td style='font-size: 10pt;width:" & colWidth.ToString.Trim & "%;" & cellStyle & "border: 1px solid #ccc'>" & statusText & "</td>"
                        If a_isEffecterSepratedCol Then
                            pendingRow &= "<td style='font-size: 10pt;width:" & colWidth.ToString.Trim & "%;" & cellStyle & "border: 1px solid #ccc'>" & effCaption & "</td>"
                            pendingRow &= "<td style='font-size: 10pt;width:" & colWidth.ToString.Trim & "%;" & cellStyle & "border: 1px solid #ccc'>" & effSecPath & "</td>"
                            pendingRow &= "<td style='font-size: 10pt;width:" & colWidth.ToString.Trim & "%;" & cellStyle & "border: 1px solid #ccc'>" & effSecText & "</td>"
                        End If
                        If Not a_isEffecterSepratedCol AndAlso dtNew.Columns.Contains("LawNote") Then pendingRow &= "<td style='font-size: 10pt;width:" & colWidth.ToString.Trim & "%;" & cellStyle & "border: 1px solid #ccc'>" & lawNote & "</td>"
                        ' The first sub-row of a law carries "lawIndex))))) title</td>" in front of its
                        ' cells. The flush step splits on that marker to build the rowspan cells.
                        If subRowCount = 1 Then
                            pendingRow = lawIndex.ToString.Trim & "))))) " & lawCaption & "</td>" & pendingRow & "</tr>"
                        Else
                            pendingRow = "<tr>" & pendingRow & "</tr>"
                        End If
                    Else
                        ' The key changed within the same law. The previous sub-row is emitted
                        ' from the values gathered so far, before secPaths and secTexts are reset below.
                        pendingRow = ""
                        Dim rowHtml As String = ""
                        ' The paths cell is stripped of its outer separators here, as in the
                        ' pending version.
                        rowHtml &= "<td style='font-size: 10pt;width:" & colWidth.ToString.Trim & "%;" & cellStyle & "border: 1px solid #ccc'>" & stripSecPathSep(secPaths) & "</td>"
                        If chkIsShoSectionText.Checked Then rowHtml &= "<td style='font-size: 10pt;width:" & colWidth.ToString.Trim & "%;" & cellStyle & "border: 1px solid #ccc'>" & secTexts & "</td>"
                        If chkIsShowPlanCaps.Checked Then
                            If dtNew.Columns.Contains("PlansCap") Then rowHtml &= "<td style='font-size: 10pt;width:" & colWidth.ToString.Trim & "%;" & cellStyle & "border: 1px solid #ccc'>" & planCaps & "</td>"
                            rowHtml &= "<td style='font-size: 10pt;width:6%;" & cellStyle & "border: 1px solid #ccc'>" & planKind & "</td>"
                        End If
                        If chkIsStatus.Checked AndAlso dtNew.Columns.Contains("Status") Then rowHtml &= "<td style='font-size: 10pt;width:" & colWidth.ToString.Trim & "%;" & cellStyle & "border: 1px solid #ccc'>" & statusText & "</td>"

                        If a_isEffecterSepratedCol Then
                            rowHtml &= "<td style='font-size: 10pt;width:" & colWidth.ToString.Trim & "%;" & cellStyle & "border: 1px solid #ccc'>" & effCaption & "</td>"
                            rowHtml &= "<td style='font-size: 10pt;width:" & colWidth.ToString.Trim & "%;" & cellStyle & "border: 1px solid #ccc'>" & effSecPath & "</td>"
                            rowHtml &= "<td style='font-size: 10pt;width:" & colWidth.ToString.Trim & "%;" & cellStyle & "border: 1px solid #ccc'>" & effSecText & "</td>"
                        End If
                        If Not a_isEffecterSepratedCol AndAlso dtNew.Columns.Contains("LawNote") Then rowHtml &= "<td style='font-size: 10pt;width:" & colWidth.ToString.Trim & "%;" & cellStyle & "border: 1px solid #ccc'>" & lawNote & "</td>"

                        If subRowCount = 1 Then
                            rowHtml = lawIndex.ToString.Trim & "))))) " & lawCaption & "</td>" & rowHtml & "</tr>"
                        Else
                            rowHtml = "<tr>" & rowHtml & "</tr>"
                        End If
                        rowsHtml &= rowHtml
                        ' subRowCount counts the sub-rows of the current law and becomes the rowspan of
                        ' the index and title cells.
                        subRowCount += 1
                    End If
                Else
                    ' A law with a single sub-row needs no rowspan, so its index and title cells
                    ' are written directly in front of the data cells and the marker is not used.
                    If subRowCount = 1 Then
                        Dim rowHtml As String = ""
                        rowHtml = "<td style='font-size: 10pt;width:4%;" & cellStyle & "border: 1px solid #ccc'>" & lawIndex.ToString.Trim & "</td>"
                        rowHtml &= "<td style='font-size: 10pt;width:" & colWidth.ToString.Trim & "%;" & cellStyle & "border: 1px solid #ccc'>" & lawCaption & "</td>"

                        rowHtml &= "<td style='font-size: 10pt;width:" & colWidth.ToString.Trim & "%;" & cellStyle & "border: 1px solid #ccc'>" & stripSecPathSep(secPaths) & "</td>"
                        If chkIsShoSectionText.Checked Then rowHtml &= "<td style='font-size: 10pt;width:" & colWidth.ToString.Trim & "%;" & cellStyle & "border: 1px solid #ccc'>" & secTexts & "</td>"
                        If chkIsShowPlanCaps.Checked Then
                            If dtNew.Columns.Contains("PlansCap") Then rowHtml &= "<td style='font-size: 10pt;width:" & colWidth.ToString.Trim & "%;" & cellStyle & "border: 1px solid #ccc'>" & planCaps & "</td>"
                            rowHtml &= "<td style='font-size: 10pt;width:6%;" & cellStyle & "border: 1px solid #ccc'>" & planKind & "</td>"
                        End If
                        If chkIsStatus.Checked AndAlso dtNew.Columns.Contains("Status") Then rowHtml &= "<td style='font-size: 10pt;width:" & colWidth.ToString.Trim & "%;" & cellStyle & "border: 1px solid #ccc'>" & statusText & "</td>"

                        If a_isEffecterSepratedCol Then
                            rowHtml &= "<td style='font-size: 10pt;width:" & colWidth.ToString.Trim & "%;" & cellStyle & "border: 1px solid #ccc'>" & effCaption & "</td>"
                            rowHtml &= "<td style='font-size: 10pt;width:" & colWidth.ToString.Trim & "%;" & cellStyle & "border: 1px solid #ccc'>" & effSecPath & "</td>"
                            rowHtml &= "<td style='font-size: 10pt;width:" & colWidth.ToString.Trim & "%;" & cellStyle & "border: 1px solid #ccc'>" & effSecText & "</td>"
                        End If
                        If Not a_isEffecterSepratedCol AndAlso dtNew.Columns.Contains("LawNote") Then rowHtml &= "<td style='font-size: 10pt;width:" & colWidth.ToString.Trim & "%;" & cellStyle & "border: 1px solid #ccc'>" & lawNote & "</td>"

                        rowHtml = "<tr>" & rowHtml & "</tr>"
                        rowsHtml &= rowHtml
                        ' rowsHtml was empty before this row, because a law with one sub-row never
                        ' emits into it, so only this row is written for the law.
                        strb.AppendLine(rowsHtml)
                    ElseIf subRowCount > 1 Then
                        ' The last sub-row of the previous law is either pendingRow or is
                        ' built from the current values.
                        If Not pendingRow.Trim.Equals("") Then
                            rowsHtml &= pendingRow
                        Else
                            Dim rowHtml As String = ""

                            rowHtml &= "<td style='font-size: 10pt;width:" & colWidth.ToString.Trim & "%;" & cellStyle & "border: 1px solid #ccc'>" & secPaths & "</td>"
                            If chkIsShoSectionText.Checked Then rowHtml &= "<td style='font-size: 10pt;width:" & colWidth.ToString.Trim & "%;" & cellStyle & "border: 1px solid #ccc'>" & secTexts & "</td>"
                            If chkIsShowPlanCaps.Checked Then
                                If dtNew.Columns.Contains("PlansCap") Then rowHtml &= "<td style='font-size: 10pt;width:" & colWidth.ToString.Trim & "%;" & cellStyle & "border: 1px solid #ccc'>" & planCaps & "</td>"
                                rowHtml &= "<td style='font-size: 10pt;width:6%;" & cellStyle & "border: 1px solid #ccc'>" & planKind & "</td>"
                            End If
                            If chkIsStatus.Checked AndAlso dtNew.Columns.Contains("Status") Then rowHtml &= "<td style='font-size: 10pt;width:" & colWidth.ToString.Trim & "%;" & cellStyle & "border: 1px solid #ccc'>" & statusText & "</td>"

                            If a_isEffecterSepratedCol Then
                                rowHtml &= "<td style='font-size: 10pt;width:" & colWidth.ToString.Trim & "%;" & cellStyle & "border: 1px solid #ccc'>" & effCaption & "</td>"
                                rowHtml &= "<td style='font-size: 10pt;width:" & colWidth.ToString.Trim & "%;" & cellStyle & "border: 1px solid #ccc'>" & effSecPath & "</td>"
                                rowHtml &= "<td style='font-size: 10pt;width:" & colWidth.ToString.Trim & "%;" & cellStyle & "border: 1px solid #ccc'>" & effSecText & "</td>"
                            End If
                            If Not a_isEffecterSepratedCol AndAlso dtNew.Columns.Contains("LawNote") Then rowHtml &= "<td style='font-size: 10pt;width:" & colWidth.ToString.Trim & "%;" & cellStyle & "border: 1px solid #ccc'>" & lawNote & "</td>"

                            If subRowCount = 1 Then
                                rowHtml = lawIndex.ToString.Trim & "))))) " & lawCaption & "</td>" & rowHtml & "</tr>"
                            Else
                                rowHtml = "<tr>" & rowHtml & "</tr>"
                            End If
                            rowsHtml &= rowHtml
                        End If
                        ' rowsHtmlParts(0) is the law number and rowsHtmlParts(1) starts with the
                        ' title. Text after a second marker is dropped, so "))))) " must not occur in
                        ' cell text.
                        Dim rowsHtmlParts() As String = Split(rowsHtml, "))))) ")
                        ' Example: a law numbered 2 with three sub-rows turns "2)))))
                        ' Title</td><td>...</tr><tr>...</tr><tr>...</tr>" into a first row that
                        ' starts with two rowspan="3" cells holding 2 and Title. These two cells
                        ' take no cellStyle.
                        rowsHtml = "<tr><td style='font-size: 10pt;width:" & "4" & "%;border: 1px solid #ccc' rowspan=""" & subRowCount.ToString.Trim & """>" & rowsHtmlParts(0).Trim & "</td>" & "<td  style='font-size: 10pt;width:" & colWidth.ToString.Trim & "%;border: 1px solid #ccc' rowspan=""" & subRowCount.ToString.Trim & """>" & rowsHtmlParts(1)
                        strb.AppendLine(rowsHtml)
                    End If

                    ' Before the first row subRowCount is 0, so nothing is flushed and lawIndex goes
                    ' from 0 to 1. Laws are numbered from 1.
                    lawIndex += 1

                    pendingRow = ""
                    rowsHtml = ""
                    subRowCount = 1

                    ' Line breaks in the title become <br/> tags.
                    lawCaption = MReplace(rw("c").ToString.Trim, vbCrLf, " <br/> ")
                    ' secPaths starts from the first row's path without separators; the wrapping
                    ' step adds them once a second row joins.
                    secPaths = rw("p").ToString.Trim
                    ' These are placeholders of one space. Each is replaced at the end of this
                    ' pass when the table has the matching column.
                    planKind = " "
                    planCaps = ""
                    lawNote = " "

                    statusText = " "

                    effCaption = ""
                    effSecPath = ""
                    effSecText = ""
                End If

                ' For a continuing key, secPaths and secTexts keep what was gathered. Otherwise they
                ' restart from this row.
                If prevLawId = Val(rw("id")) AndAlso rowKey.Trim.Equals(prevRowKey.Trim) Then
                Else
                    secPaths = rw("p").ToString.Trim
                    If chkIsShoSectionText.Checked Then secTexts = MReplace(rw("st").ToString.Trim, vbCrLf, " <br/> ")
                End If

                prevLawId = CInt(rw("id"))
                ' prevRowKey is rebuilt in the same order as rowKey (id, plan text, LawNote, Status)
                ' for the comparison on the next row.
                prevRowKey = rw("id").ToString.Trim & " "
                If dtNew.Columns.Contains("PlansCap") Then
                    ' planKind defaults to "فرعي" and cellStyle to none. Only a "(اصلي" entry for
                    ' the selected plan makes the row bold and sets the kind to "اصلي".
                    planCaps = rw("PlansCap").ToString.Trim
                    planKind = "فرعي"
                    ' cellStyle is set from this row but is used by cells emitted on the next row. A
                    ' sub-row flushed there is styled by the row before it.
                    cellStyle = ""
                    If planCaps.Contains(cmbPlan.SelectedItem("caption").ToString.Trim & "(اصلي") Then
                        planCaps = cmbPlan.SelectedItem("caption").ToString.Trim
                        planKind = "اصلي"
                        cellStyle = "font-weight: bold;"
                    ElseIf planCaps.Contains(cmbPlan.SelectedItem("caption").ToString.Trim & "(فرعي") Then
                        Dim planCapItems() As String = Split(planCaps, vbCrLf)
                        planCaps = cmbPlan.SelectedItem("caption").ToString.Trim
                        For Each planCapItem As String In planCapItems
                            If planCapItem.Contains("(اصلي") Then
                                If chkIsShowUsername.Checked Then
                                    Dim planCapName As String = Split(planCapItem, "(اصلي")(0)
                                    If Not planCaps.Contains(planCapName) Then
                                        planCaps &= vbCrLf & planCapName
                                    Else
                                    End If
                                Else
                                    planCaps &= vbCrLf & MReplace(planCapItem, "(اصلي)", "")
                                End If
                            End If
                        Next
                    Else
                        ' Without either marker, planCaps keeps the raw cell text, which then goes
                        ' into prevRowKey and into the cell.
                        Beep()
                    End If
                    prevRowKey &= planCaps.Trim & " "
                    ' prevRowKey takes the text before the <br/> replacement, which matches
                    ' rowKey, since rowKey never replaces line breaks.
                    planCaps = MReplace(planCaps, vbCrLf, " <br/> ")
                End If
                If dtNew.Columns.Contains("LawNote") Then
                    lawNote = rw("LawNote").ToString.Trim
                    ' The note goes into prevRowKey untouched, as in rowKey, before the HTML
                    ' replacements below.
                    prevRowKey &= rw("LawNote").ToString.Trim & " "
                    lawNote = MReplace(lawNote, vbCrLf, " <br/> ")
                    ' The dashed divider string inside the note is shown as a horizontal rule.
                    lawNote = MReplace(lawNote, "-------------------------------------", " <hr/> ")
                End If
                If dtNew.Columns.Contains("c1") Then
                    ' c1, p1 and st1 are read together, so a table with c1 must also have p1 and
                    ' st1. A section without an effecter has them null and gets empty text.
                    effCaption = rw("c1").ToString
                    effSecPath = rw("p1").ToString
                    effSecText = rw("st1").ToString
                End If
                If dtNew.Columns.Contains("Status") Then
                    ' Status is handled like LawNote: the raw text goes into prevRowKey, and the
                    ' <br/> version is used for display.
                    statusText = rw("Status").ToString.Trim
                    prevRowKey &= rw("Status").ToString.Trim & " "
                    statusText = MReplace(statusText, vbCrLf, " <br/> ")
                End If
            Next
            ' Flushes the last law the same way as a law-id change inside the loop. With no rows
            ' subRowCount is 0 and nothing is written.
            If subRowCount = 1 Then
                Dim rowHtml As String = ""

                If subRowCount = 1 Then
                    rowHtml = "<td style='font-size: 10pt;width:4%;" & cellStyle & "border: 1px solid #ccc'>" & lawIndex.ToString.Trim & "</td>"
                    rowHtml &= "<td style='font-size: 10pt;width:" & colWidth.ToString.Trim & "%;" & cellStyle & "border: 1px solid #ccc'>" & lawCaption & "</td>"
                End If

                rowHtml &= "<td style='font-size: 10pt;width:" & colWidth.ToString.Trim & "%;" & cellStyle & "border: 1px solid #ccc'>" & stripSecPathSep(secPaths) & "</td>"
                If chkIsShoSectionText.Checked Then rowHtml &= "<td style='font-size: 10pt;width:" & colWidth.ToString.Trim & "%;" & cellStyle & "border: 1px solid #ccc'>" & secTexts & "</td>"
                If chkIsShowPlanCaps.Checked Then
                    If dtNew.Columns.Contains("PlansCap") Then rowHtml &= "<td style='font-size: 10pt;width:" & colWidth.ToString.Trim & "%;" & cellStyle & "border: 1px solid #ccc'>" & planCaps & "</td>"
                    rowHtml &= "<td style='font-size: 10pt;width:6%;" & cellStyle & "border: 1px solid #ccc'>" & planKind & "</td>"
                End If
                If chkIsStatus.Checked AndAlso dtNew.Columns.Contains("Status") Then rowHtml &= "<td style='font-size: 10pt;width:" & colWidth.ToString.Trim & "%;" & cellStyle & "border: 1px solid #ccc'>" & statusText & "</td>"

                If a_isEffecterSepratedCol Then
                    rowHtml &= "<td style='font-size: 10pt;width:" & colWidth.ToString.Trim & "%;" & cellStyle & "border: 1px solid #ccc'>" & effCaption & "</td>"
                    rowHtml &= "<td style='font-size: 10pt;width:" & colWidth.ToString.Trim & "%;" & cellStyle & "border: 1px solid #ccc'>" & effSecPath & "</td>"
                    rowHtml &= "<td style='font-size: 10pt;width:" & colWidth.ToString.Trim & "%;" & cellStyle & "border: 1px solid #ccc'>" & effSecText & "</td>"
                End If
                If Not a_isEffecterSepratedCol AndAlso dtNew.Columns.Contains("LawNote") Then rowHtml &= "<td style='font-size: 10pt;width:" & colWidth.ToString.Trim & "%;" & cellStyle & "border: 1px solid #ccc'>" & lawNote & "</td>"

                rowHtml = "<tr>" & rowHtml & "</tr>"
                rowsHtml &= rowHtml
                strb.AppendLine(rowsHtml)
            ElseIf subRowCount > 1 Then
                ' Same as the in-loop flush of a law with several sub-rows: the pending row if
                ' there is one, otherwise the last sub-row built from the last values.
                If Not pendingRow.Trim.Equals("") Then
                    rowsHtml &= pendingRow
                Else
                    Dim rowHtml As String = ""

                    rowHtml &= "<td style='font-size: 10pt;width:" & colWidth.ToString.Trim & "%;" & cellStyle & "border: 1px solid #ccc'>" & secPaths & "</td>"
                    If chkIsShoSectionText.Checked Then rowHtml &= "<td style='font-size: 10pt;width:" & colWidth.ToString.Trim & "%;" & cellStyle & "border: 1px solid #ccc'>" & secTexts & "</td>"
                    If chkIsShowPlanCaps.Checked Then
                        If dtNew.Columns.Contains("PlansCap") Then rowHtml &= "<td style='font-size: 10pt;width:" & colWidth.ToString.Trim & "%;" & cellStyle & "border: 1px solid #ccc'>" & planCaps & "</td>"
                        rowHtml &= "<td style='font-size: 10pt;width:6%;" & cellStyle & "border: 1px solid #ccc'>" & planKind & "</td>"
                    End If
                    If chkIsStatus.Checked AndAlso dtNew.Columns.Contains("Status") Then rowHtml &= "<td style='font-size: 10pt;width:" & colWidth.ToString.Trim & "%;" & cellStyle & "border: 1px solid #ccc'>" & statusText & "</td>"

                    If a_isEffecterSepratedCol Then
                        rowHtml &= "<td style='font-size: 10pt;width:" & colWidth.ToString.Trim & "%;" & cellStyle & "border: 1px solid #ccc'>" & effCaption & "</td>"
                        rowHtml &= "<td style='font-size: 10pt;width:" & colWidth.ToString.Trim & "%;" & cellStyle & "border: 1px solid #ccc'>" & effSecPath & "</td>"
                        rowHtml &= "<td style='font-size: 10pt;width:" & colWidth.ToString.Trim & "%;" & cellStyle & "border: 1px solid #ccc'>" & effSecText & "</td>"
                    End If
                    If Not a_isEffecterSepratedCol AndAlso dtNew.Columns.Contains("LawNote") Then rowHtml &= "<td style='font-size: 10pt;width:" & colWidth.ToString.Trim & "%;" & cellStyle & "border: 1px solid #ccc'>" & lawNote & "</td>"

                    rowHtml = "<tr>" & rowHtml & "</tr>"
                    rowsHtml &= rowHtml
                End If
                ' The marker split builds the rowspan index and title cells for the last law, as
                ' inside the loop.
                Dim rowsHtmlParts() As String = Split(rowsHtml, "))))) ")
                rowsHtml = "<tr><td style='font-size: 10pt;width:" & "4" & "%;border: 1px solid #ccc' rowspan=""" & subRowCount.ToString.Trim & """>" & rowsHtmlParts(0).Trim & "</td>" & "<td  style='font-size: 10pt;width:" & colWidth.ToString.Trim & "%;border: 1px solid #ccc' rowspan=""" & subRowCount.ToString.Trim & """>" & rowsHtmlParts(1)
                strb.AppendLine(rowsHtml)
            End If
        Else
            ' Flat layout: strSep lists column names for DatatableToHTML. id, n, lt, secId, o and
            ' sn are always listed, as are isProtocol, d and ap below, while the other names
            ' depend on the options.
            strSep &= "id,"
            strSep &= "n,"
            strSep &= "lt,"
            strSep &= "secId,"
            strSep &= "o,"
            strSep &= "sn,"
            ' Without effecter columns, c1, p1 and st1 are listed. With them, st1 is listed only
            ' when chkIsNasekh_SecText is unchecked, which matches the header built later.
            If Not a_isEffecterSepratedCol Then
                strSep &= "c1,p1,st1,"
            Else
                If Not chkIsNasekh_SecText.Checked Then strSep &= "st1,"
            End If
            If Not chkIsShowPlanCaps.Checked Then strSep &= "PlansCap,"
            If Not chkIsShoSectionText.Checked Then strSep &= "st,"
            ' With status and all three note options unchecked, both LawNote and Status are
            ' listed. With only status checked, LawNote is listed. With a note option checked and
            ' status unchecked, Status is listed. With status and a note option both checked,
            ' neither is listed.
            If Not chkIsStatus.Checked AndAlso Not chkIsNote.Checked AndAlso Not chkIsNasekh_law.Checked AndAlso Not chkIsNasekhNote.Checked Then
                strSep &= "LawNote,Status,"
            ElseIf Not chkIsNote.Checked AndAlso Not chkIsNasekh_law.Checked AndAlso Not chkIsNasekhNote.Checked Then
                strSep &= "LawNote,"
            ElseIf Not chkIsStatus.Checked Then
                strSep &= "Status,"
            End If
            strSep &= "isProtocol,"
            strSep &= "d,"
            strSep &= "ap,"
            ' Row numbers follow DefaultView order, so they match the view's sort and filter. Rows
            ' the view hides keep a null "r".
            Dim rowNo As Integer = 0
            For Each rw As DataRowView In dtNew.DefaultView
                rowNo += 1
                rw("r") = rowNo
                rw.Row.EndEdit()
            Next
        End If

        ' msg keeps this text when the dialog is cancelled; choosing a file replaces it.
        Dim msg As String = "خروجي گزارش مورد نظر با موفقيت ايجاد گرديد"
        Dim fileName As String = ""
        Try
            ' Only the .doc filter is offered, and the dialog checks that the chosen folder
            ' exists.
            Dim fd As New SaveFileDialog
            fd.CheckPathExists = True
            fd.Filter = "Word files (*.doc)|*.doc"
            ' The cursor is normal while the dialog is open.
            RenteFen.mdlDB.DefCursor(Me)
            Dim dr As DialogResult = fd.ShowDialog()
            ' Yes and OK both count as a chosen file. Any other result leaves fileName empty, and
            ' the HTML is still built and shown.
            If dr = Windows.Forms.DialogResult.Yes Or dr = Windows.Forms.DialogResult.OK Then
                fileName = fd.FileName
                msg = "فايل با موفقت ايجاد شد" & vbCrLf & "فايل ايجاد شده قابل نمايش در نرم افزار ورد ميباشد"
            Else
                fileName = ""
            End If
            ' Both g_mdiForm and this form show the wait cursor while the HTML is built.
            RenteFen.mdlDB.WaitCursor(g_mdiForm)
            mdlDB.WaitCursor(Me)
            ' This is the same test as the layout choice above, so the merged builder receives the
            ' rows in strb and the merged header.
            If a_isMergedOnLaw AndAlso dtNew.Columns.Contains("p") Then
                Dim html As String = NORVEVIATanghihCommon.getHTML(strb.ToString, fileName, strHeader_2Col, True)
                mdlDB.DisplayHtml(html, wb1, True)
            Else
                ' The flat header lists PlansCap before st, while the merged header puts st first.
                Dim strHeader As String = "r=رديف,c=عنوان,p=ماده مرتبط" & IIf(chkIsShowPlanCaps.Checked, ",PlansCap=کد مرتبط", "") & IIf(chkIsShoSectionText.Checked, ",st=متن ماده مرتبط", "") & IIf(chkIsStatus.Checked, ",Status=عمليات تنقيحي", "")
                If a_isEffecterSepratedCol Then
                    strHeader &= "," & "c1=عنوان ناسخ,p1=ماده ناسخ" & IIf(chkIsNasekh_SecText.Checked, ",st1=متن ماده ناسخ", "")
                Else
                    strHeader &= ",LawNote=" & "مستندات و دلايل"
                End If
                ' DatatableToHTML gets the numbered table, the header map and the strSep list.
                Dim html As String = NORVEVIATanghihCommon.DatatableToHTML(dtNew, fileName, strHeader, True, "", strSep)
                mdlDB.DisplayHtml(html, wb1, True)
            End If
            splContent.Panel2Collapsed = False
            mdlDB.DefCursor(Me)
            ' The closing log entry mirrors the opening one, except that its last part is
            ' chkIsNasekh_law.Tag rather than the form's Tag.
            insertLog_otherOP("toWord.Aft." & IIf(a_isMergedOnLaw, "Merged.", "") & IIf(a_isEffecterSepratedCol, "Effecter.", "") & Me.Name & ".pln.Id." & sd(cmbPlan.SelectedValue).ToString.Trim & ".q." & chkIsNasekh_law.Tag)
            RenteFen.mdlDB.DefCursor(g_mdiForm)
            RenteFen.mdlDB.DefCursor(Me)
            MsgBox(msg, MsgBoxStyle.Information, fileName & " created ")
        Catch ex As Exception
            RenteFen.mdlDB.DefCursor(g_mdiForm)
            RenteFen.mdlDB.DefCursor(Me)
            MsgBox(ex.Message, MsgBoxStyle.Critical, fileName & " created faild")
        End Try
        ' The cursors are reset again after the Try, so both paths end with the default cursor.
        RenteFen.mdlDB.DefCursor(g_mdiForm)
        RenteFen.mdlDB.DefCursor(Me)
    End Sub

    ''' <summary>
    ''' Removes at most one separator from the start and one from the end, using the current
    ''' txtSecPathSep text. Example with "-": "-3-5-" gives "3-5", and "--3--" gives "-3-". An input
    ''' equal to the separator gives an empty string, and an empty separator leaves the input
    ''' unchanged.
    ''' </summary>
    Private Function stripSecPathSep(a_p As String) As String
        Dim tmpP As String = a_p
        ' Left and Right clamp to the string length, so a path shorter than the separator simply
        ' fails the match.
        If (Microsoft.VisualBasic.Left(tmpP, txtSecPathSep.Text.Length).Equals(txtSecPathSep.Text)) Then
            tmpP = Microsoft.VisualBasic.Right(tmpP, tmpP.Length - txtSecPathSep.Text.Length)
        End If
        If (Microsoft.VisualBasic.Right(tmpP, txtSecPathSep.Text.Length).Equals(txtSecPathSep.Text)) Then
            tmpP = Microsoft.VisualBasic.Left(tmpP, tmpP.Length - txtSecPathSep.Text.Length)
        End If
        Return tmpP
    End Function


End Class
