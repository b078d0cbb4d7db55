' Builds an HTML table of the approved items shown in dgv1, shows it in the wb1 browser control,
' and passes a user-chosen .doc path to the shared HTML builders. In merged mode, one loop walks
' the table's rows in order. It groups rows with the same id into one numbered law, and rows that
' also share plan caption, note and status into one sub-row whose section numbers are merged. The
' counter and title cells span all sub-rows through rowspan. In the other mode, the code picks
' column names by checkbox, numbers the rows and hands the table to DatatableToHTML.
' stripSecPathSep trims the section separator for display.
Partial Public Class frmApprovedExport
    Inherits Form

    ''' <summary>
    ''' a_isMergedOnLaw picks the grouped layout, which is used only if the data has a "p" column.
    ''' a_isEffecterSepratedCol adds the c1/p1/st1 columns and drops LawNote in merged mode; in flat
    ''' mode it changes which columns are listed in Delimiter. The output always goes to wb1, even
    ''' when the save dialog is cancelled. In that case an empty path is passed on.
    ''' </summary>
    Private Sub export2XML(ByVal a_isMergedOnLaw As Boolean, Optional ByVal a_isEffecterSepratedCol As Boolean = False)
        ' With nothing bound, the method returns before the log entry and before the cursor
        ' changes.
        If dgv1.DataSource Is Nothing Then Exit Sub

        WaitCursor(Me)

        ' The log key joins the mode flags, the form name, the selected plan id (through sd) and
        ' the form's Tag, so the before and after entries can be paired.
        mdlDB.insertLog_otherOP("toWord.Bef." & IIf(a_isMergedOnLaw, "Merged.", "") & IIf(a_isEffecterSepratedCol, "Effecter.", "") & Me.Name & ".pln.Id." & sd(Me.cmbPlan.SelectedValue).ToString.Trim & ".q." & Me.Tag)


        ' The list starts with a comma and every name added below ends with one, so each column
        ' name sits between two commas, e.g. ",id,n,lt,".
        Dim Delimiter = ","
        ' The copy takes the extra "r" column and the numbering edits, so the grid's own table is
        ' left as it was.
        Dim dt As DataTable = dgv1.DataSource.copy

        ' "r" is filled only in the flat branch (1..n in view order). In merged mode it stays
        ' empty and the counter is written into the HTML instead.
        dt.Columns.Add("r", GetType(Integer))
        ' Receives one finished block of <tr> rows per law group, in the order the groups are
        ' closed.
        Dim elType As New Text.StringBuilder("")
        Dim secHeader = ""
        ' If "p" is missing, the flat export runs even when merging was asked for. The check at
        ' the save step repeats this exact condition, so elType and secHeader are only used when
        ' they were filled here.
        If a_isMergedOnLaw AndAlso dt.Columns.Contains("p") Then
            ' intLastLawId and strlastPlanCaption hold the previous row's id and grouping key. The
            ' other str* values hold the previous row's cell text until its sub-row or group is
            ' written. intRowNumInSection counts sub-rows of the open law (0 before the first
            ' row), and intCounter numbers the laws.
            Dim intLastLawId = 0
            Dim strLawName = ""
            Dim strSecName = ""
            Dim strPlansCaption = ""
            Dim strShowPlanCaps = ""
            Dim strShowEffectSec As String = ""
            Dim strEffCap As String = ""
            Dim strEffSec As String = ""
            Dim strLawNote As String = ""
            Dim strShoSectionText = ""
            Dim StatusText = ""
            Dim intRowNumInSection = 0
            Dim strRowData = ""
            Dim strtmpRowData = ""
            Dim strlastPlanCaption = ""
            Dim intCounter = 0
            ' Starts as a count of the columns that share the width and is then turned into a
            ' percentage. The base of 3 covers the always-present columns.
            Dim MaxStstusColWidth As Decimal = 3
            Dim sectext_style As String = ""
            If a_isEffecterSepratedCol Then
                ' secHeader is a comma list of "key=caption" pairs for getHTML. The effecter mode
                ' adds three columns (c1, p1, st1), hence +3.
                secHeader = "r=رديف,c=عنوان,p=مواد مرتبط" & IIf(chkIsShoSectionText.Checked, ",st=متن ماده مرتبط", "") & IIf(chkIsShowPlanCaps.Checked, ",PlansCap=کد مرتبط,e=ارتباط", "") & IIf(chkIsStatus.Checked AndAlso dt.Columns.Contains("Status"), ",Status=عمليات تنقيحي", "") & "," & _
                            "c1=عنوان مصوبه اثرگذار" & "," & _
                            "p1=ماده مرتبط اثرگذار" & "," & _
                            "st1=متن ماده اثرگذار"
                MaxStstusColWidth += 3
            Else
                secHeader = "r=رديف,c=عنوان,p=مواد مرتبط" & IIf(chkIsShoSectionText.Checked, ",st=متن ماده مرتبط", "") & IIf(chkIsShowPlanCaps.Checked, ",PlansCap=کد مرتبط,e=ارتباط", "") & IIf(chkIsStatus.Checked AndAlso dt.Columns.Contains("Status"), ",Status=عمليات تنقيحي", "")
            End If
            If chkIsStatus.Checked AndAlso dt.Columns.Contains("Status") Then
                MaxStstusColWidth += 1
            End If
            ' The LawNote column appears only outside the effecter mode, and it is written into
            ' rows under the same condition.
            If Not a_isEffecterSepratedCol AndAlso dt.Columns.Contains("LawNote") Then
                secHeader &= ",LawNote=مستندات و دلايل"
                MaxStstusColWidth += 1
            End If
            If chkIsShoSectionText.Checked Then
                MaxStstusColWidth += 1
            End If
            If chkIsShowPlanCaps.Checked Then
                MaxStstusColWidth += 1
            End If
            ' The fixed 4% counter cell and, with plan caps, the fixed 6% relation cell are
            ' outside this share. For example, with no options set, 96/3 gives 32% per column;
            ' with only plan caps set, 92/4 gives 23%.
            If chkIsShowPlanCaps.Checked Then
                MaxStstusColWidth = 92 / MaxStstusColWidth
            Else
                MaxStstusColWidth = 96 / MaxStstusColWidth
            End If

            Dim strPrvCurrentPlanCaption = ""
            ' Each row is compared only with the one before it, so rows of one id must be adjacent
            ' in dt.Rows to form one group. The view's sort order is not used here.
            For Each row As DataRow In dt.Rows


                strPrvCurrentPlanCaption = row("id").ToString.Trim & " "

                If dt.Columns.Contains("PlansCap") Then
                    Dim strCurrentPlanCaption = row("PlansCap").ToString.Trim
                    ' If the caption marks the selected plan as "(اصلي", the selected plan's
                    ' caption alone is used. If it marks it as "(فرعي", the caption is rebuilt
                    ' from the selected plan plus every line marked "(اصلي".
                    If strCurrentPlanCaption.Contains(Me.cmbPlan.SelectedItem("caption").ToString.Trim & "(اصلي") Then
                        strCurrentPlanCaption = Me.cmbPlan.SelectedItem("caption").ToString.Trim
                    ElseIf strCurrentPlanCaption.Contains(Me.cmbPlan.SelectedItem("caption").ToString.Trim & "(فرعي") Then
                        Dim splPlans = Split(strCurrentPlanCaption, vbCrLf)
                        strCurrentPlanCaption = Me.cmbPlan.SelectedItem("caption").ToString.Trim
                        For Each splPlan In splPlans
                            If splPlan.Contains("(اصلي") Then
                                If chkIsShowUsername.Checked Then
                                    ' With usernames shown, only the text before "(اصلي" is added,
                                    ' and only once. Otherwise the whole line is added with
                                    ' "(اصلي)" removed.
                                    Dim splUserName = Split(splPlan, "(اصلي")(0)
                                    If Not strCurrentPlanCaption.Contains(splUserName) Then
                                        strCurrentPlanCaption &= vbCrLf & splUserName
                                    End If
                                Else
                                    strCurrentPlanCaption &= vbCrLf & MReplace(splPlan, "(اصلي)", "")
                                End If
                            End If
                        Next
                    Else
                        ' A caption that names the selected plan in neither form is kept as read;
                        ' only a beep signals it.
                        Beep()
                    End If
                    strPrvCurrentPlanCaption &= strCurrentPlanCaption.Trim & " "
                End If
                If dt.Columns.Contains("LawNote") Then
                    strPrvCurrentPlanCaption &= row("LawNote").ToString.Trim & " "
                End If
                If dt.Columns.Contains("Status") Then
                    strPrvCurrentPlanCaption &= row("Status").ToString.Trim & " "
                End If
                If Val(row("id")) = intLastLawId Then
                    If strPrvCurrentPlanCaption.Trim.Equals(strlastPlanCaption.Trim) Then
                        ' Wraps the path in separators so whole-number matching works. With "-" as
                        ' separator, "3" becomes "-3-". A row with p "12" then gives "-3-12-", and
                        ' a second row with p "3" adds nothing because "-3-" is already present.
                        If Not strSecName.Equals("") Then
                            If Not Strings.Left(strSecName, txtSecPathSep.Text.Length).Equals(txtSecPathSep.Text) Then
                                strSecName = txtSecPathSep.Text & strSecName
                            End If
                            If Not Strings.Right(strSecName, txtSecPathSep.Text.Length).Equals(txtSecPathSep.Text) Then
                                strSecName &= txtSecPathSep.Text
                            End If
                        End If
                        If Not strSecName.Contains(txtSecPathSep.Text & row("p").ToString.Trim & txtSecPathSep.Text) Then
                            strSecName &= row("p").ToString.Trim & txtSecPathSep.Text
                        End If

                        ' Section texts of merged rows are stacked with <br/>. Unlike p, the same
                        ' text is not checked for repeats.
                        If chkIsShoSectionText.Checked Then
                            strShoSectionText &= " <br/> " & row("st").ToString.Trim
                        End If

                        Dim strSecPath = stripSecPathSep(strSecName)

                        ' strtmpRowData is rebuilt on every merge, so only the latest snapshot of
                        ' the open sub-row survives. It is written out only when the law group
                        ' closes.
                        strtmpRowData = "<td style='font-size: 10pt;width:" & MaxStstusColWidth.ToString.Trim & "%;" & sectext_style & "border: 1px solid #ccc'>" & strSecPath & "</td>"
                        If chkIsShoSectionText.Checked Then
                            strtmpRowData &= "<td style='font-size: 10pt;width:" & MaxStstusColWidth.ToString.Trim & "%;" & sectext_style & "border: 1px solid #ccc'>" & strShoSectionText & "</td>"
                        End If
                        If chkIsShowPlanCaps.Checked Then
                            If dt.Columns.Contains("PlansCap") Then
                                strtmpRowData &= "<td style='font-size: 10pt;width:" & MaxStstusColWidth.ToString.Trim & "%;" & sectext_style & "border: 1px solid #ccc'>" & strPlansCaption & "</td>"
                            End If
                            strtmpRowData &= "<td style='font-size: 10pt;width:6%;" & sectext_style & "border: 1px solid #ccc'>" & strShowPlanCaps & "</td>"
                        End If
                        If chkIsStatus.Checked AndAlso dt.Columns.Contains("Status") Then
                            strtmpRowData &= "<td style='font-size: 10pt;width:" & MaxStstusColWidth.ToString.Trim & "%;" & sectext_style & "border: 1px solid #ccc'>" & StatusText & "</td>"
                        End If
                        If a_isEffecterSepratedCol Then
                            strtmpRowData &= "<td style='font-size: 10pt;width:" & MaxStstusColWidth.ToString.Trim & "%;" & sectext_style & "border: 1px solid #ccc'>" & strEffCap & "</td>"
                            strtmpRowData &= "<td style='font-size: 10pt;width:" & MaxStstusColWidth.ToString.Trim & "%;" & sectext_style & "border: 1px solid #ccc'>" & strEffSec & "</td>"
                            strtmpRowData &= "<td style='font-size: 10pt;width:" & MaxStstusColWidth.ToString.Trim & "%;" & sectext_style & "border: 1px solid #ccc'>" & strShowEffectSec & "</td>"
                        End If
                        If Not a_isEffecterSepratedCol AndAlso dt.Columns.Contains("LawNote") Then
                            strtmpRowData &= "<td style='font-size: 10pt;width:" & MaxStstusColWidth.ToString.Trim & "%;" & sectext_style & "border: 1px solid #ccc'>" & strLawNote & "</td>"
                        End If
                        ' The first sub-row of a law gets "counter))))) title</td>" in front and
                        ' no opening <tr>. The close step splits on that marker to put the rowspan
                        ' cells in front.
                        If intRowNumInSection = 1 Then
                            strtmpRowData = intCounter.ToString.Trim & "))))) " & strLawName & "</td>" & strtmpRowData & "</tr>"
                        Else
                            strtmpRowData = "<tr>" & strtmpRowData & "</tr>"
                        End If


                    Else
                        ' Clearing strtmpRowData tells the close step that the newest sub-row has
                        ' not been built yet.
                        strtmpRowData = ""
                        Dim strtmpRowHtml As String = ""
                        ' This writes the sub-row that is ending, using the previous row's section
                        ' path, text and captions. The new row's values are loaded only after
                        ' this.
                        strtmpRowHtml &= "<td style='font-size: 10pt;width:" & MaxStstusColWidth.ToString.Trim & "%;" & sectext_style & "border: 1px solid #ccc'>" & stripSecPathSep(strSecName) & "</td>"
                        If chkIsShoSectionText.Checked Then
                            strtmpRowHtml &= "<td style='font-size: 10pt;width:" & MaxStstusColWidth.ToString.Trim & "%;" & sectext_style & "border: 1px solid #ccc'>" & strShoSectionText & "</td>"
                        End If
                        If chkIsShowPlanCaps.Checked Then
                            If dt.Columns.Contains("PlansCap") Then
                                strtmpRowHtml &= "<td style='font-size: 10pt;width:" & MaxStstusColWidth.ToString.Trim & "%;" & sectext_style & "border: 1px solid #ccc'>" & strPlansCaption & "</td>"
                            End If
                            strtmpRowHtml &= "<td style='font-size: 10pt;width:6%;" & sectext_style & "border: 1px solid #ccc'>" & strShowPlanCaps & "</td>"
                        End If
                        If chkIsStatus.Checked AndAlso dt.Columns.Contains("Status") Then
                            strtmpRowHtml &= "<td style='font-size: 10pt;width:" & MaxStstusColWidth.ToString.Trim & "%;" & sectext_style & "border: 1px solid #ccc'>" & StatusText & "</td>"
                        End If
                        If a_isEffecterSepratedCol Then
                            strtmpRowHtml &= "<td style='font-size: 10pt;width:" & MaxStstusColWidth.ToString.Trim & "%;" & sectext_style & "border: 1px solid #ccc'>" & strEffCap & "</td>"
                            strtmpRowHtml &= "<td style='font-size: 10pt;width:" & MaxStstusColWidth.ToString.Trim & "%;" & sectext_style & "border: 1px solid #ccc'>" & strEffSec & "</td>"
                            strtmpRowHtml &= "<td style='font-size: 10pt;width:" & MaxStstusColWidth.ToString.Trim & "%;" & sectext_style & "border: 1px solid #ccc'>" & strShowEffectSec & "</td>"
                        End If

                        If Not a_isEffecterSepratedCol AndAlso dt.Columns.Contains("LawNote") Then
                            strtmpRowHtml &= "<td style='font-size: 10pt;width:" & MaxStstusColWidth.ToString.Trim & "%;" & sectext_style & "border: 1px solid #ccc'>" & strLawNote & "</td>"
                        End If
                        If intRowNumInSection = 1 Then
                            strtmpRowHtml = intCounter.ToString.Trim & "))))) " & strLawName & "</td>" & strtmpRowHtml & "</tr>"
                        Else
                            strtmpRowHtml = "<tr>" & strtmpRowHtml & "</tr>"
                        End If

                        ' Finished sub-rows pile up in strRowData until the law changes.
                        ' intRowNumInSection then gives the rowspan.
                        strRowData &= strtmpRowHtml

                        intRowNumInSection = intRowNumInSection + 1
                    End If

                Else
                    ' A single sub-row law has nothing in strRowData, because only a flush adds to
                    ' it and a flush also raises the count. So one complete row with its own
                    ' counter and title cells is built here.
                    If intRowNumInSection = 1 Then


                        Dim strSecNameRow = ""

                        strSecNameRow = "<td style='font-size: 10pt;width:4%;" & sectext_style & "border: 1px solid #ccc'>" & intCounter.ToString.Trim & "</td>"
                        strSecNameRow &= "<td style='font-size: 10pt;width:" & MaxStstusColWidth.ToString.Trim & "%;" & sectext_style & "border: 1px solid #ccc'>" & strLawName & "</td>"

                        strSecNameRow &= "<td style='font-size: 10pt;width:" & MaxStstusColWidth.ToString.Trim & "%;" & sectext_style & "border: 1px solid #ccc'>" & stripSecPathSep(strSecName) & "</td>"

                        If chkIsShoSectionText.Checked Then
                            strSecNameRow &= "<td style='font-size: 10pt;width:" & MaxStstusColWidth.ToString.Trim & "%;" & sectext_style & "border: 1px solid #ccc'>" & strShoSectionText & "</td>"
                        End If

                        If chkIsShowPlanCaps.Checked Then
                            If dt.Columns.Contains("PlansCap") Then
                                strSecNameRow &= "<td style='font-size: 10pt;width:" & MaxStstusColWidth.ToString.Trim & "%;" & sectext_style & "border: 1px solid #ccc'>" & strPlansCaption & "</td>"
                            End If
                            strSecNameRow &= "<td style='font-size: 10pt;width:6%;" & sectext_style & "border: 1px solid #ccc'>" & strShowPlanCaps & "</td>"
                        End If
                        If chkIsStatus.Checked AndAlso dt.Columns.Contains("Status") Then
                            strSecNameRow &= "<td style='font-size: 10pt;width:" & MaxStstusColWidth.ToString.Trim & "%;" & sectext_style & "border: 1px solid #ccc'>" & StatusText & "</td>"
                        End If

                        If a_isEffecterSepratedCol Then
                            strSecNameRow &= "<td style='font-size: 10pt;width:" & MaxStstusColWidth.ToString.Trim & "%;" & sectext_style & "border: 1px solid #ccc'>" & strEffCap & "</td>"
                            strSecNameRow &= "<td style='font-size: 10pt;width:" & MaxStstusColWidth.ToString.Trim & "%;" & sectext_style & "border: 1px solid #ccc'>" & strEffSec & "</td>"
                            strSecNameRow &= "<td style='font-size: 10pt;width:" & MaxStstusColWidth.ToString.Trim & "%;" & sectext_style & "border: 1px solid #ccc'>" & strShowEffectSec & "</td>"
                        End If

                        If Not a_isEffecterSepratedCol AndAlso dt.Columns.Contains("LawNote") Then
                            strSecNameRow &= "<td style='font-size: 10pt;width:" & MaxStstusColWidth.ToString.Trim & "%;" & sectext_style & "border: 1px solid #ccc'>" & strLawNote & "</td>"
                        End If

                        strSecNameRow = "<tr>" & strSecNameRow & "</tr>"
                        strRowData &= strSecNameRow

                        elType.AppendLine(strRowData)
                    ElseIf intRowNumInSection > 1 Then
                        If Not strtmpRowData.Trim.Equals("") Then
                            strRowData &= strtmpRowData
                        Else
                            Dim strLastRowHtml As String = ""
                            strLastRowHtml &= "<td style='font-size: 10pt;width:" & MaxStstusColWidth.ToString.Trim & "%;" & sectext_style & "border: 1px solid #ccc'>" & strSecName & "</td>"
                            If chkIsShoSectionText.Checked Then
                                strLastRowHtml &= "<td style='font-size: 10pt;width:" & MaxStstusColWidth.ToString.Trim & "%;" & sectext_style & "border: 1px solid #ccc'>" & strShoSectionText & "</td>"
                            End If
                            If chkIsShowPlanCaps.Checked Then
                                If dt.Columns.Contains("PlansCap") Then
                                    strLastRowHtml &= "<td style='font-size: 10pt;width:" & MaxStstusColWidth.ToString.Trim & "%;" & sectext_style & "border: 1px solid #ccc'>" & strPlansCaption & "</td>"
                                End If
                                strLastRowHtml &= "<td style='font-size: 10pt;width:6%;" & sectext_style & "border: 1px solid #ccc'>" & strShowPlanCaps & "</td>"
                            End If
                            If chkIsStatus.Checked AndAlso dt.Columns.Contains("Status") Then
                                strLastRowHtml &= "<td style='font-size: 10pt;width:" & MaxStstusColWidth.ToString.Trim & "%;" & sectext_style & "border: 1px solid #ccc'>" & StatusText & "</td>"
                            End If
                            If a_isEffecterSepratedCol Then
                                strLastRowHtml &= "<td style='font-size: 10pt;width:" & MaxStstusColWidth.ToString.Trim & "%;" & sectext_style & "border: 1px solid #ccc'>" & strEffCap & "</td>"
                                strLastRowHtml &= "<td style='font-size: 10pt;width:" & MaxStstusColWidth.ToString.Trim & "%;" & sectext_style & "border: 1px solid #ccc'>" & strEffSec & "</td>"
                                strLastRowHtml &= "<td style='font-size: 10pt;width:" & MaxStstusColWidth.ToString.Trim & "%;" & sectext_style & "border: 1px solid #ccc'>" & strShowEffectSec & "</td>"
                            End If
                            If Not a_isEffecterSepratedCol AndAlso dt.Columns.Contains("LawNote") Then
                                strLastRowHtml &= "<td style='font-size: 10pt;width:" & MaxStstusColWidth.ToString.Trim & "%;" & sectext_style & "border: 1px solid #ccc'>" & strLawNote & "</td>"
                            End If
                            If intRowNumInSection = 1 Then
                                strLastRowHtml = intCounter.ToString.Trim & "))))) " & strLawName & "</td>" & strLastRowHtml & "</tr>"
                            Else
                                strLastRowHtml = "<tr>" & strLastRowHtml & "</tr>"
                            End If
                            strRowData &= strLastRowHtml
                        End If
                        ' Example: strRowData "3))))) Law
                        ' A</td><td>1-2</td></tr><tr><td>5</td></tr>" with intRowNumInSection 2
                        ' becomes "<tr><td rowspan="2">3</td><td rowspan="2">Law
                        ' A</td><td>1-2</td></tr><tr><td>5</td></tr>".
                        Dim splitRow = Split(strRowData, "))))) ")
                        strRowData = "<tr><td style='font-size: 10pt;width:4%;border: 1px solid #ccc' rowspan=""" & intRowNumInSection.ToString.Trim & """>" & splitRow(0).Trim & "</td><td  style='font-size: 10pt;width:" & MaxStstusColWidth.ToString.Trim & "%;border: 1px solid #ccc' rowspan=""" & intRowNumInSection.ToString.Trim & """>" & splitRow(1)
                        elType.AppendLine(strRowData)
                    End If

                    ' On the first row, intRowNumInSection is 0, so neither branch above writes
                    ' anything and the counter goes from 0 to 1. A first row whose id has Val 0
                    ' would match intLastLawId 0 and go to the same-id branch instead.
                    intCounter = intCounter + 1

                    strtmpRowData = ""
                    strRowData = ""
                    intRowNumInSection = 1
                    ' Opens the new law group. Line breaks in the title become <br/>.
                    strLawName = MReplace(row("c").ToString.Trim, vbCrLf, " <br/> ")
                    strSecName = row("p").ToString.Trim
                    strShowPlanCaps = " "
                    strPlansCaption = ""
                    strLawNote = " "
                    StatusText = " "
                    strEffCap = ""
                    strEffSec = ""
                    strShowEffectSec = ""
                End If
                ' When no merge happened, the current row's p and st start the new sub-row. On a
                ' merge they keep accumulating.
                If intLastLawId = Val(row("id")) AndAlso strPrvCurrentPlanCaption.Trim.Equals(strlastPlanCaption.Trim) Then

                Else
                    strSecName = row("p").ToString.Trim
                    If chkIsShoSectionText.Checked Then
                        strShoSectionText = MReplace(row("st").ToString.Trim, vbCrLf, " <br/> ")
                    End If
                End If

                intLastLawId = row("id")
                strlastPlanCaption = row("id").ToString.Trim & " "

                If dt.Columns.Contains("PlansCap") Then
                    strPlansCaption = row("PlansCap").ToString.Trim
                    ' The relation cell defaults to "فرعي". It becomes "اصلي" when the caption
                    ' names the selected plan as main.
                    strShowPlanCaps = "فرعي"

                    ' The bold style follows the last row read. It applies to every cell written
                    ' at the next flush or close, including cells of earlier merged rows.
                    sectext_style = ""
                    If strPlansCaption.Contains(Me.cmbPlan.SelectedItem("caption").ToString.Trim & "(اصلي") Then
                        strPlansCaption = Me.cmbPlan.SelectedItem("caption").ToString.Trim
                        strShowPlanCaps = "اصلي"
                        sectext_style = "font-weight: bold;"
                    ElseIf strPlansCaption.Contains(Me.cmbPlan.SelectedItem("caption").ToString.Trim & "(فرعي") Then
                        Dim splPlans = Split(strPlansCaption, vbCrLf)
                        strPlansCaption = Me.cmbPlan.SelectedItem("caption").ToString.Trim
                        For Each splPlan In splPlans
                            If splPlan.Contains("(اصلي") Then
                                If chkIsShowUsername.Checked Then
                                    Dim splUserName = Split(splPlan, "(اصلي")(0)
                                    If Not strPlansCaption.Contains(splUserName) Then
                                        strPlansCaption &= vbCrLf & splUserName
                                    End If
                                Else
                                    strPlansCaption &= vbCrLf & MReplace(splPlan, "(اصلي)", "")
                                End If
                            End If
                        Next
                    Else
                        Beep()
                    End If
                    strlastPlanCaption &= strPlansCaption.Trim & " "
                    strPlansCaption = MReplace(strPlansCaption, vbCrLf, " <br/> ")
                End If

                If dt.Columns.Contains("LawNote") Then
                    strLawNote = row("LawNote").ToString.Trim
                    strlastPlanCaption &= row("LawNote").ToString.Trim & " "

                    strLawNote = MReplace(strLawNote, vbCrLf, " <br/> ")
                    ' A line of dashes inside a note becomes a horizontal rule in the output.
                    strLawNote = MReplace(strLawNote, "-------------------------------------", " <hr/> ")
                End If

                If dt.Columns.Contains("c1") Then
                    ' The effecter values are taken untrimmed and without <br/> conversion, and
                    ' only when a c1 column exists. p1 and st1 are read without checking that
                    ' those columns exist.
                    strEffCap = row("c1").ToString
                    strEffSec = row("p1").ToString
                    strShowEffectSec = row("st1").ToString
                End If

                If dt.Columns.Contains("Status") Then
                    StatusText = row("Status").ToString.Trim
                    strlastPlanCaption &= row("Status").ToString.Trim & " "
                    StatusText = MReplace(StatusText, vbCrLf, " <br/> ")
                End If
            Next
            ' The last group has no following id to close it, so the in-loop close steps are
            ' repeated here. An empty table leaves intRowNumInSection at 0 and adds nothing.
            If intRowNumInSection = 1 Then

                Dim strSecNameRow = ""
                If intRowNumInSection = 1 Then

                    strSecNameRow = "<td style='font-size: 10pt;width:4%;" & sectext_style & "border: 1px solid #ccc'>" & intCounter.ToString.Trim & "</td>"
                    strSecNameRow &= "<td style='font-size: 10pt;width:" & MaxStstusColWidth.ToString.Trim & "%;" & sectext_style & "border: 1px solid #ccc'>" & strLawName & "</td>"
                End If

                strSecNameRow &= "<td style='font-size: 10pt;width:" & MaxStstusColWidth.ToString.Trim & "%;" & sectext_style & "border: 1px solid #ccc'>" & stripSecPathSep(strSecName) & "</td>"

                If chkIsShoSectionText.Checked Then
                    strSecNameRow &= "<td style='font-size: 10pt;width:" & MaxStstusColWidth.ToString.Trim & "%;" & sectext_style & "border: 1px solid #ccc'>" & strShoSectionText & "</td>"
                End If

                If chkIsShowPlanCaps.Checked Then
                    If dt.Columns.Contains("PlansCap") Then
                        strSecNameRow &= "<td style='font-size: 10pt;width:" & MaxStstusColWidth.ToString.Trim & "%;" & sectext_style & "border: 1px solid #ccc'>" & strPlansCaption & "</td>"
                    End If
                    strSecNameRow &= "<td style='font-size: 10pt;width:6%;" & sectext_style & "border: 1px solid #ccc'>" & strShowPlanCaps & "</td>"
                End If
                If chkIsStatus.Checked AndAlso dt.Columns.Contains("Status") Then
                    strSecNameRow &= "<td style='font-size: 10pt;width:" & MaxStstusColWidth.ToString.Trim & "%;" & sectext_style & "border: 1px solid #ccc'>" & StatusText & "</td>"
                End If

                If a_isEffecterSepratedCol Then
                    strSecNameRow &= "<td style='font-size: 10pt;width:" & MaxStstusColWidth.ToString.Trim & "%;" & sectext_style & "border: 1px solid #ccc'>" & strEffCap & "</td>"
                    strSecNameRow &= "<td style='font-size: 10pt;width:" & MaxStstusColWidth.ToString.Trim & "%;" & sectext_style & "border: 1px solid #ccc'>" & strEffSec & "</td>"
                    strSecNameRow &= "<td style='font-size: 10pt;width:" & MaxStstusColWidth.ToString.Trim & "%;" & sectext_style & "border: 1px solid #ccc'>" & strShowEffectSec & "</td>"
                End If

                If Not a_isEffecterSepratedCol AndAlso dt.Columns.Contains("LawNote") Then
                    strSecNameRow &= "<td style='font-size: 10pt;width:" & MaxStstusColWidth.ToString.Trim & "%;" & sectext_style & "border: 1px solid #ccc'>" & strLawNote & "</td>"
                End If

                strSecNameRow = "<tr>" & strSecNameRow & "</tr>"
                strRowData &= strSecNameRow

                elType.AppendLine(strRowData)

            ElseIf intRowNumInSection > 1 Then
                ' A non-empty snapshot means the final rows were merges, and that snapshot is the
                ' latest state of the last sub-row.
                If Not strtmpRowData.Trim.Equals("") Then
                    strRowData &= strtmpRowData
                Else
                    ' The last sub-row started on the final row, so it is built here.
                    Dim strLastRowHtml As String = ""
                    strLastRowHtml &= "<td style='font-size: 10pt;width:" & MaxStstusColWidth.ToString.Trim & "%;" & sectext_style & "border: 1px solid #ccc'>" & strSecName & "</td>"
                    If chkIsShoSectionText.Checked Then
                        strLastRowHtml &= "<td style='font-size: 10pt;width:" & MaxStstusColWidth.ToString.Trim & "%;" & sectext_style & "border: 1px solid #ccc'>" & strShoSectionText & "</td>"
                    End If
                    If chkIsShowPlanCaps.Checked Then
                        If dt.Columns.Contains("PlansCap") Then
                            strLastRowHtml &= "<td style='font-size: 10pt;width:" & MaxStstusColWidth.ToString.Trim & "%;" & sectext_style & "border: 1px solid #ccc'>" & strPlansCaption & "</td>"
                        End If
                        strLastRowHtml &= "<td style='font-size: 10pt;width:6%;" & sectext_style & "border: 1px solid #ccc'>" & strShowPlanCaps & "</td>"
                    End If
                    If chkIsStatus.Checked AndAlso dt.Columns.Contains("Status") Then
                        strLastRowHtml &= "<td style='font-size: 10pt;width:" & MaxStstusColWidth.ToString.Trim & "%;" & sectext_style & "border: 1px solid #ccc'>" & StatusText & "</td>"
                    End If
                    If a_isEffecterSepratedCol Then
                        strLastRowHtml &= "<td style='font-size: 10pt;width:" & MaxStstusColWidth.ToString.Trim & "%;" & sectext_style & "border: 1px solid #ccc'>" & strEffCap & "</td>"
                        strLastRowHtml &= "<td style='font-size: 10pt;width:" & MaxStstusColWidth.ToString.Trim & "%;" & sectext_style & "border: 1px solid #ccc'>" & strEffSec & "</td>"
                        strLastRowHtml &= "<td style='font-size: 10pt;width:" & MaxStstusColWidth.ToString.Trim & "%;" & sectext_style & "border: 1px solid #ccc'>" & strShowEffectSec & "</td>"
                    End If
                    If Not a_isEffecterSepratedCol AndAlso dt.Columns.Contains("LawNote") Then
                        strLastRowHtml &= "<td style='font-size: 10pt;width:" & MaxStstusColWidth.ToString.Trim & "%;" & sectext_style & "border: 1px solid #ccc'>" & strLawNote & "</td>"
                    End If
                    strRowData &= "<tr>" & strLastRowHtml & "</tr>"
                End If
                Dim lastSplitRow = Split(strRowData, "))))) ")
                strRowData = "<tr><td style='font-size: 10pt;width:4%;border: 1px solid #ccc' rowspan=""" & intRowNumInSection.ToString.Trim & """>" & lastSplitRow(0).Trim & "</td><td  style='font-size: 10pt;width:" & MaxStstusColWidth.ToString.Trim & "%;border: 1px solid #ccc' rowspan=""" & intRowNumInSection.ToString.Trim & """>" & lastSplitRow(1)
                elType.AppendLine(strRowData)

            End If


        Else
            ' Flat mode: the list names fixed columns, plus each optional column whose checkbox is
            ' off. It is passed unchanged to DatatableToHTML.
            Delimiter &= ("id" & ",")
            Delimiter &= "n,"
            Delimiter &= "lt,"
            Delimiter &= "secId,"
            Delimiter &= "o,"
            Delimiter &= "sn,"
            ' Outside the effecter mode, all of c1, p1 and st1 are listed. In it, only st1 is
            ' listed, and only when the effecting section text box is off.
            If Not a_isEffecterSepratedCol Then
                Delimiter &= "c1,p1,st1,"
            Else
                If Not chkIsNasekh_SecText.Checked Then
                    Delimiter &= "st1,"
                End If

            End If

            If Not chkIsShowPlanCaps.Checked Then
                Delimiter &= "PlansCap,"
            End If
            If Not chkIsShoSectionText.Checked Then
                Delimiter &= "st,"
            End If
            ' Both LawNote and Status are listed when status and all three note options are off.
            ' Only LawNote is listed when status is on but the note options are off. Only Status
            ' is listed when a note option is on but status is off. Neither is listed when status
            ' and a note option are both on.
            If Not chkIsStatus.Checked AndAlso Not chkIsNote.Checked AndAlso Not chkIsNasekh_law.Checked AndAlso Not chkIsNasekhNote.Checked Then
                Delimiter &= "LawNote,Status,"
            ElseIf Not chkIsNote.Checked AndAlso Not chkIsNasekh_law.Checked AndAlso Not chkIsNasekhNote.Checked Then
                Delimiter &= "LawNote,"
            ElseIf Not chkIsStatus.Checked Then
                Delimiter &= "Status,"
            End If

            Delimiter &= "isProtocol,"
            Delimiter &= "d,"
            Delimiter &= "ap,"
            Dim intRowIndexCounter = 0
            ' Numbers rows 1..n in DefaultView order, so any sort or filter on the copied view
            ' decides the numbering. EndEdit commits each change.
            For Each grd As DataRowView In dt.DefaultView
                intRowIndexCounter = intRowIndexCounter + 1
                grd("r") = intRowIndexCounter
                grd.Row.EndEdit()
            Next
        End If
        ' This default message is kept when the dialog is cancelled; a chosen path switches to the
        ' file-created message.
        Dim msgOK = "خروجي گزارش مورد نظر با موفقيت ايجاد گرديد"
        Dim newFilePath As String = ""
        Try
            Dim saveFile As New SaveFileDialog
            saveFile.CheckPathExists = True
            saveFile.Filter = "Word files (*.doc)|*.doc"

            ' The normal cursor is restored while the save dialog is open and set back to waiting
            ' afterwards.
            DefCursor(Me)
            Dim result As DialogResult = saveFile.ShowDialog
            ' Any result other than Yes or OK leaves the path empty, but the HTML is still built
            ' and displayed.
            If result = DialogResult.Yes OrElse result = DialogResult.OK Then
                newFilePath = saveFile.FileName
                msgOK = "فايل با موفقت ايجاد شد" & vbCrLf & "فايل ايجاد شده قابل نمايش در نرم افزار ورد ميباشد"
            Else

                newFilePath = ""
            End If

            WaitCursor(g_mdiForm)
            WaitCursor(Me)
            ' The merged path sends the finished rows and the key=caption header to getHTML. The
            ' flat path sends the whole table with its own header and column list.
            If a_isMergedOnLaw AndAlso dt.Columns.Contains("p") Then
                Dim html = NORVEVIATanghihCommon.getHTML(elType.ToString, newFilePath, secHeader, True)
                DisplayHtml(html, wb1, True)
            Else
                ' The flat header orders PlansCap before st, unlike the merged header. It lists
                ' Status based on the checkbox alone, while the merged header also requires that a
                ' Status column exists.
                Dim secHeader1 = "r=رديف,c=عنوان,p=ماده مرتبط" & IIf(chkIsShowPlanCaps.Checked, ",PlansCap=کد مرتبط", "") & IIf(chkIsShoSectionText.Checked, ",st=متن ماده مرتبط", "") & IIf(chkIsStatus.Checked, ",Status=عمليات تنقيحي", "")
                If a_isEffecterSepratedCol Then
                    ' With the effecter mode, the c1/p1 headers are added, and st1 only with its
                    ' own checkbox. Otherwise the LawNote header is added.
                    secHeader1 &= ",c1=عنوان ناسخ,p1=ماده ناسخ" & IIf(chkIsNasekh_SecText.Checked, ",st1=متن ماده ناسخ", "")
                Else
                    secHeader1 &= ",LawNote=مستندات و دلايل"
                End If


                Dim html = NORVEVIATanghihCommon.DatatableToHTML(dt, newFilePath, secHeader1, True, "", Delimiter)
                DisplayHtml(html, wb1, True)
            End If

            ' Opens the panel that holds wb1 so the result is visible.
            splContent.Panel2Collapsed = False


            DefCursor(Me)
            ' The after-entry mirrors the before-entry but ends with chkIsNasekh_law.Tag rather
            ' than the form's Tag.
            insertLog_otherOP("toWord.Aft." & IIf(a_isMergedOnLaw, "Merged.", "") & IIf(a_isEffecterSepratedCol, "Effecter.", "") & Me.Name & ".pln.Id." & sd(Me.cmbPlan.SelectedValue).ToString.Trim & ".q." & chkIsNasekh_law.Tag)
            DefCursor(g_mdiForm)

            DefCursor(Me)
            MsgBox(msgOK, MsgBoxStyle.Information, newFilePath & " created ")
        Catch ex As Exception
            DefCursor(g_mdiForm)
            DefCursor(Me)
            MsgBox(ex.Message, MsgBoxStyle.Critical, newFilePath & " created faild")

        End Try

        ' Reached after both success and failure, so the form and the MDI parent always end with
        ' the default cursor.
        DefCursor(g_mdiForm)
        DefCursor(Me)

    End Sub

    ''' <summary>
    ''' Strips one leading and one trailing separator for display, so "-3-12-" becomes "3-12".
    ''' </summary>
    Private Function stripSecPathSep(ByVal a_secPath As String) As String
        ' An empty separator leaves the path unchanged, because Left(x, 0) equals "" and then
        ' Right keeps the full length.
        If Strings.Left(a_secPath, txtSecPathSep.Text.Length).Equals(txtSecPathSep.Text) Then
            a_secPath = Strings.Right(a_secPath, a_secPath.Length - txtSecPathSep.Text.Length)
        End If
        ' Checked after the first strip, so a path that is only the separator, such as "-",
        ' becomes "" and is not trimmed twice.
        If Strings.Right(a_secPath, txtSecPathSep.Text.Length).Equals(txtSecPathSep.Text) Then
            a_secPath = Strings.Left(a_secPath, a_secPath.Length - txtSecPathSep.Text.Length)
        End If
        Return a_secPath
    End Function

End Class
