Imports RenteFen.mdlDB
Imports RenteFen.NORVEVIACommon
Imports System.Text

Imports RenteFen.NORVEVIATanghihCommon

Partial Public Class frmNORVEVIARptAllPhase
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the report rows as an HTML table for Word and previews it in wb1. If a merge is
    ''' requested and column "p" exists, rows are grouped per law id using rowspan. Otherwise the
    ''' table is handed to DatatableToHTML with a list of columns.
    ''' </summary>
    Private Sub export2XML(a_isMergedOnLaw As Boolean, Optional ByVal a_isEffecterSepratedCol As Boolean = False)
        ' With no data source nothing is exported and no log entry is written.
        If dgv1.DataSource Is Nothing Then Exit Sub

        RenteFen.mdlDB.WaitCursor(Me)

        insertLog_otherOP("toWord.Bef." & IIf(a_isMergedOnLaw, "Merged.", "") & IIf(a_isEffecterSepratedCol, "Effecter.", "") & Me.Name & ".pln.Id." & sd(cmbPlan.SelectedValue).ToString.Trim & ".q." & Me.Tag)

        Dim strSep As String = ","

        ' Works on a copy, so the "r" column added next stays out of the grid's own table.
        Dim dtNew As DataTable = dgv1.DataSource.copy
        ' "r" holds row numbers only in flat mode; merged mode numbers laws with idx instead.
        dtNew.Columns.Add("r", GetType(Integer))

        Dim strb As New StringBuilder("")
        Dim strHeader_2Col As String = ""
        If a_isMergedOnLaw AndAlso dtNew.Columns.Contains("p") Then
            Dim idOLD As Integer = 0

            Dim ao As String = ""
            Dim c As String = ""
            Dim p As String = ""
            Dim st As String = ""
            Dim i As String = ""
            Dim pc As String = ""
            Dim c1 As String = ""
            Dim p1 As String = ""
            Dim st1 As String = ""
            Dim s As String = ""
            Dim ln As String = ""
            Dim idx As Integer = 0
            Dim litem As Integer = 0
            Dim r As String = ""
            Dim depGen_Old As String = ""
            Dim wd As Decimal = 3
            Dim f As String = ""
            If a_isEffecterSepratedCol Then
                ' Header keys must list the columns in the same order the cells are emitted below:
                ' r, c, p, st, PlansCap, e, Status, then c1, p1, st1 or LawNote.
                strHeader_2Col = "r=رديف,c=عنوان,p=مواد مرتبط" & IIf(chkIsShoSectionText.Checked, ",st=متن ماده مرتبط", "") & IIf(chkIsShowPlanCaps.Checked, ",PlansCap=کد مرتبط,e=ارتباط", "") & IIf(chkIsStatus.Checked AndAlso dtNew.Columns.Contains("Status"), ",Status=عمليات تنقيحي", "") & "," & "c1=عنوان مصوبه اثرگذار" & "," & "p1=ماده مرتبط اثرگذار" & "," & "st1=متن ماده اثرگذار"
                wd += 3
            Else
                strHeader_2Col = "r=رديف,c=عنوان,p=مواد مرتبط" & IIf(chkIsShoSectionText.Checked, ",st=متن ماده مرتبط", "") & IIf(chkIsShowPlanCaps.Checked, ",PlansCap=کد مرتبط,e=ارتباط", "") & IIf(chkIsStatus.Checked AndAlso dtNew.Columns.Contains("Status"), ",Status=عمليات تنقيحي", "")
            End If
            If chkIsStatus.Checked AndAlso dtNew.Columns.Contains("Status") Then wd += 1
            If Not a_isEffecterSepratedCol AndAlso dtNew.Columns.Contains("LawNote") Then
                strHeader_2Col &= ",LawNote=" & "مستندات و دلايل"
                wd += 1
            End If
            If chkIsShoSectionText.Checked Then wd += 1
            If chkIsShowPlanCaps.Checked Then wd += 1
            If chkIsShowPlanCaps.Checked Then
                ' With no options, no effecter columns and a LawNote column, wd = 4 and each
                ' variable column gets 96 / 4 = 24%. With plan caps, section text, status and
                ' LawNote, wd = 7 and each gets 92 / 7, about 13.14%.
                wd = 92 / wd
            Else
                wd = 96 / wd
            End If
            Dim strTD As String = ""
            For Each rw As DataRow In dtNew.Rows
                r = rw("id").ToString.Trim & " "
                If dtNew.Columns.Contains("PlansCap") Then
                    Dim depGen_New As String = rw("PlansCap").ToString.Trim
                    If depGen_New.Contains(cmbPlan.SelectedItem("caption").ToString.Trim & "(اصلي") Then
                        depGen_New = cmbPlan.SelectedItem("caption").ToString.Trim
                    ElseIf depGen_New.Contains(cmbPlan.SelectedItem("caption").ToString.Trim & "(فرعي") Then
                        Dim dep_Gen_Items() As String = Split(depGen_New, vbCrLf)
                        depGen_New = cmbPlan.SelectedItem("caption").ToString.Trim
                        For Each dep_Gen_Item As String In dep_Gen_Items
                            If dep_Gen_Item.Contains("(اصلي") Then
                                If chkIsShowUsername.Checked Then
                                    Dim newDepGen_Item As String = Split(dep_Gen_Item, "(اصلي")(0)
                                    If Not depGen_New.Contains(newDepGen_Item) Then
                                        depGen_New &= vbCrLf & newDepGen_Item
                                    Else
                                    End If
                                Else
                                    depGen_New &= vbCrLf & MReplace(dep_Gen_Item, "(اصلي)", "")
                                End If
                            End If
                        Next
                    Else
                        ' If the selected plan caption appears with neither marker, the raw
                        ' PlansCap text is kept in the key.
                        Beep()
                    End If
                    r &= depGen_New.Trim & " "
                End If

                If dtNew.Columns.Contains("LawNote") Then r &= rw("LawNote").ToString.Trim & " "
                If dtNew.Columns.Contains("Status") Then r &= rw("Status").ToString.Trim & " "

                ' Same law id. If the key (id, plan text, note, status) also matches, this article
                ' joins the current sub-row. Otherwise the law gets a new sub-row.
                If Val(rw("id")) = idOLD Then
                    If r.Trim.Equals(depGen_Old.Trim) Then

                        ' Wraps p in separators so the Contains check below matches whole entries
                        ' only. With separator "-", "3-5" becomes "-3-5-": "5" is skipped as a
                        ' duplicate, but "35" is still added.
                        If Not p.Equals("") Then
                            If Not Microsoft.VisualBasic.Left(p, txtSecPathSep.Text.Length).Equals(txtSecPathSep.Text) Then
                                p = txtSecPathSep.Text & p
                            End If
                            If Not Microsoft.VisualBasic.Right(p, txtSecPathSep.Text.Length).Equals(txtSecPathSep.Text) Then
                                p &= txtSecPathSep.Text
                            End If
                        End If

                        If Not p.Contains(txtSecPathSep.Text & rw("p").ToString.Trim & txtSecPathSep.Text) Then
                            p &= rw("p").ToString.Trim & txtSecPathSep.Text
                        Else
                        End If

                        If chkIsShoSectionText.Checked Then
                            st &= " <br/> " & rw("st").ToString.Trim
                        End If

                        ' The outer separators are stripped for display only, so "-3-5-" shows as
                        ' "3-5".
                        Dim tmpP As String = stripSecPathSep(p)
                        strTD = "<td style='font-size: 10pt;width:" & wd.ToString.Trim & "%;" & f & "border: 1px solid #ccc'>" & tmpP & "</td>"
                        If chkIsShoSectionText.Checked Then strTD &= "<td style='font-size: 10pt;width:" & wd.ToString.Trim & "%;" & f & "border: 1px solid #ccc'>" & st & "</td>"
                        If chkIsShowPlanCaps.Checked Then
                            If dtNew.Columns.Contains("PlansCap") Then strTD &= "<td style='font-size: 10pt;width:" & wd.ToString.Trim & "%;" & f & "border: 1px solid #ccc'>" & pc & "</td>"
                            strTD &= "<td style='font-size: 10pt;width:6%;" & f & "border: 1px solid #ccc'>" & i & "</td>"
                        End If
                        If chkIsStatus.Checked AndAlso dtNew.Columns.Contains("Status") Then strTD &= "<td style='font-size: 10pt;width:" & wd.ToString.Trim & "%;" & f & "border: 1px solid #ccc'>" & s & "</td>"
                        If a_isEffecterSepratedCol Then
                            strTD &= "<td style='font-size: 10pt;width:" & wd.ToString.Trim & "%;" & f & "border: 1px solid #ccc'>" & c1 & "</td>"
                            strTD &= "<td style='font-size: 10pt;width:" & wd.ToString.Trim & "%;" & f & "border: 1px solid #ccc'>" & p1 & "</td>"
                            strTD &= "<td style='font-size: 10pt;width:" & wd.ToString.Trim & "%;" & f & "border: 1px solid #ccc'>" & st1 & "</td>"
                        End If
                        If Not a_isEffecterSepratedCol AndAlso dtNew.Columns.Contains("LawNote") Then strTD &= "<td style='font-size: 10pt;width:" & wd.ToString.Trim & "%;" & f & "border: 1px solid #ccc'>" & ln & "</td>"
                        ' The first sub-row of a law carries "idx))))) title</td>" in front of its
                        ' cells. The flush step splits on that marker to build the rowspan cells.
                        If litem = 1 Then
                            strTD = idx.ToString.Trim & "))))) " & c & "</td>" & strTD & "</tr>"
                        Else
                            strTD = "<tr>" & strTD & "</tr>"
                        End If
                    Else
                        ' The key changed within the same law. The previous sub-row is emitted
                        ' from the values gathered so far, before p and st are reset below.
                        strTD = ""
                        Dim tr1 As String = ""
                        tr1 &= "<td style='font-size: 10pt;width:" & wd.ToString.Trim & "%;" & f & "border: 1px solid #ccc'>" & stripSecPathSep(p) & "</td>"
                        If chkIsShoSectionText.Checked Then tr1 &= "<td style='font-size: 10pt;width:" & wd.ToString.Trim & "%;" & f & "border: 1px solid #ccc'>" & st & "</td>"
                        If chkIsShowPlanCaps.Checked Then
                            If dtNew.Columns.Contains("PlansCap") Then tr1 &= "<td style='font-size: 10pt;width:" & wd.ToString.Trim & "%;" & f & "border: 1px solid #ccc'>" & pc & "</td>"
                            tr1 &= "<td style='font-size: 10pt;width:6%;" & f & "border: 1px solid #ccc'>" & i & "</td>"
                        End If
                        If chkIsStatus.Checked AndAlso dtNew.Columns.Contains("Status") Then tr1 &= "<td style='font-size: 10pt;width:" & wd.ToString.Trim & "%;" & f & "border: 1px solid #ccc'>" & s & "</td>"

                        If a_isEffecterSepratedCol Then
                            tr1 &= "<td style='font-size: 10pt;width:" & wd.ToString.Trim & "%;" & f & "border: 1px solid #ccc'>" & c1 & "</td>"
                            tr1 &= "<td style='font-size: 10pt;width:" & wd.ToString.Trim & "%;" & f & "border: 1px solid #ccc'>" & p1 & "</td>"
                            tr1 &= "<td style='font-size: 10pt;width:" & wd.ToString.Trim & "%;" & f & "border: 1px solid #ccc'>" & st1 & "</td>"
                        End If
                        If Not a_isEffecterSepratedCol AndAlso dtNew.Columns.Contains("LawNote") Then tr1 &= "<td style='font-size: 10pt;width:" & wd.ToString.Trim & "%;" & f & "border: 1px solid #ccc'>" & ln & "</td>"

                        If litem = 1 Then
                            tr1 = idx.ToString.Trim & "))))) " & c & "</td>" & tr1 & "</tr>"
                        Else
                            tr1 = "<tr>" & tr1 & "</tr>"
                        End If
                        ao &= tr1
                        ' litem counts the sub-rows of the current law and becomes the rowspan of
                        ' the index and title cells.
                        litem += 1
                    End If
                Else
                    ' Previous law had one sub-row: it is written as a plain row with no rowspan.
                    If litem = 1 Then
                        Dim tr1 As String = ""
                        tr1 = "<td style='font-size: 10pt;width:4%;" & f & "border: 1px solid #ccc'>" & idx.ToString.Trim & "</td>"
                        tr1 &= "<td style='font-size: 10pt;width:" & wd.ToString.Trim & "%;" & f & "border: 1px solid #ccc'>" & c & "</td>"

                        tr1 &= "<td style='font-size: 10pt;width:" & wd.ToString.Trim & "%;" & f & "border: 1px solid #ccc'>" & stripSecPathSep(p) & "</td>"
                        If chkIsShoSectionText.Checked Then tr1 &= "<td style='font-size: 10pt;width:" & wd.ToString.Trim & "%;" & f & "border: 1px solid #ccc'>" & st & "</td>"
                        If chkIsShowPlanCaps.Checked Then
                            If dtNew.Columns.Contains("PlansCap") Then tr1 &= "<td style='font-size: 10pt;width:" & wd.ToString.Trim & "%;" & f & "border: 1px solid #ccc'>" & pc & "</td>"
                            tr1 &= "<td style='font-size: 10pt;width:6%;" & f & "border: 1px solid #ccc'>" & i & "</td>"
                        End If
                        If chkIsStatus.Checked AndAlso dtNew.Columns.Contains("Status") Then tr1 &= "<td style='font-size: 10pt;width:" & wd.ToString.Trim & "%;" & f & "border: 1px solid #ccc'>" & s & "</td>"

                        If a_isEffecterSepratedCol Then
                            tr1 &= "<td style='font-size: 10pt;width:" & wd.ToString.Trim & "%;" & f & "border: 1px solid #ccc'>" & c1 & "</td>"
                            tr1 &= "<td style='font-size: 10pt;width:" & wd.ToString.Trim & "%;" & f & "border: 1px solid #ccc'>" & p1 & "</td>"
                            tr1 &= "<td style='font-size: 10pt;width:" & wd.ToString.Trim & "%;" & f & "border: 1px solid #ccc'>" & st1 & "</td>"
                        End If
                        If Not a_isEffecterSepratedCol AndAlso dtNew.Columns.Contains("LawNote") Then tr1 &= "<td style='font-size: 10pt;width:" & wd.ToString.Trim & "%;" & f & "border: 1px solid #ccc'>" & ln & "</td>"

                        tr1 = "<tr>" & tr1 & "</tr>"
                        ao &= tr1
                        strb.AppendLine(ao)
                    ElseIf litem > 1 Then
                        ' The last sub-row of the previous law is either the pending strTD or is
                        ' built from the current values.
                        If Not strTD.Trim.Equals("") Then
                            ao &= strTD
                        Else
                            Dim tr1 As String = ""

                            tr1 &= "<td style='font-size: 10pt;width:" & wd.ToString.Trim & "%;" & f & "border: 1px solid #ccc'>" & p & "</td>"
                            If chkIsShoSectionText.Checked Then tr1 &= "<td style='font-size: 10pt;width:" & wd.ToString.Trim & "%;" & f & "border: 1px solid #ccc'>" & st & "</td>"
                            If chkIsShowPlanCaps.Checked Then
                                If dtNew.Columns.Contains("PlansCap") Then tr1 &= "<td style='font-size: 10pt;width:" & wd.ToString.Trim & "%;" & f & "border: 1px solid #ccc'>" & pc & "</td>"
                                tr1 &= "<td style='font-size: 10pt;width:6%;" & f & "border: 1px solid #ccc'>" & i & "</td>"
                            End If
                            If chkIsStatus.Checked AndAlso dtNew.Columns.Contains("Status") Then tr1 &= "<td style='font-size: 10pt;width:" & wd.ToString.Trim & "%;" & f & "border: 1px solid #ccc'>" & s & "</td>"

                            If a_isEffecterSepratedCol Then
                                tr1 &= "<td style='font-size: 10pt;width:" & wd.ToString.Trim & "%;" & f & "border: 1px solid #ccc'>" & c1 & "</td>"
                                tr1 &= "<td style='font-size: 10pt;width:" & wd.ToString.Trim & "%;" & f & "border: 1px solid #ccc'>" & p1 & "</td>"
                                tr1 &= "<td style='font-size: 10pt;width:" & wd.ToString.Trim & "%;" & f & "border: 1px solid #ccc'>" & st1 & "</td>"
                            End If
                            If Not a_isEffecterSepratedCol AndAlso dtNew.Columns.Contains("LawNote") Then tr1 &= "<td style='font-size: 10pt;width:" & wd.ToString.Trim & "%;" & f & "border: 1px solid #ccc'>" & ln & "</td>"

                            If litem = 1 Then
                                tr1 = idx.ToString.Trim & "))))) " & c & "</td>" & tr1 & "</tr>"
                            Else
                                tr1 = "<tr>" & tr1 & "</tr>"
                            End If
                            ao &= tr1
                        End If
                        ' newao(0) is the law number and newao(1) starts with the title. Text
                        ' after a second marker is dropped, so "))))) " must not occur in cell
                        ' text.
                        Dim newao() As String = Split(ao, "))))) ")
                        ao = "<tr><td style='font-size: 10pt;width:" & "4" & "%;border: 1px solid #ccc' rowspan=""" & litem.ToString.Trim & """>" & newao(0).Trim & "</td>" & "<td  style='font-size: 10pt;width:" & wd.ToString.Trim & "%;border: 1px solid #ccc' rowspan=""" & litem.ToString.Trim & """>" & newao(1)
                        strb.AppendLine(ao)
                    End If

                    ' Before the first row litem is 0, so nothing is flushed and idx goes from 0
                    ' to 1. Laws are numbered from 1.
                    idx += 1

                    strTD = ""
                    ao = ""
                    litem = 1

                    c = MReplace(rw("c").ToString.Trim, vbCrLf, " <br/> ")
                    p = rw("p").ToString.Trim
                    i = " "
                    pc = ""
                    ln = " "

                    s = " "

                    c1 = ""
                    p1 = ""
                    st1 = ""
                End If

                ' For a continuing key, p and st keep what was gathered. Otherwise they restart
                ' from this row.
                If idOLD = Val(rw("id")) AndAlso r.Trim.Equals(depGen_Old.Trim) Then
                Else
                    p = rw("p").ToString.Trim
                    If chkIsShoSectionText.Checked Then st = MReplace(rw("st").ToString.Trim, vbCrLf, " <br/> ")
                End If

                ' id must be a non-null integer. CInt throws on anything else, and this point is
                ' outside the Try below.
                idOLD = CInt(rw("id"))
                ' depGen_Old is rebuilt in the same order as r (id, plan text, LawNote, Status)
                ' for the comparison on the next row.
                depGen_Old = rw("id").ToString.Trim & " "
                If dtNew.Columns.Contains("PlansCap") Then
                    pc = rw("PlansCap").ToString.Trim
                    i = "فرعي"
                    ' f is set from this row but is used by cells emitted on the next row. A
                    ' sub-row flushed there is styled by the row before it.
                    f = ""
                    If pc.Contains(cmbPlan.SelectedItem("caption").ToString.Trim & "(اصلي") Then
                        pc = cmbPlan.SelectedItem("caption").ToString.Trim
                        i = "اصلي"
                        f = "font-weight: bold;"
                    ElseIf pc.Contains(cmbPlan.SelectedItem("caption").ToString.Trim & "(فرعي") Then
                        ' For a secondary entry, the selected plan caption comes first, followed
                        ' by every other line carrying the "(اصلي" marker.
                        Dim pc_Items() As String = Split(pc, vbCrLf)
                        pc = cmbPlan.SelectedItem("caption").ToString.Trim
                        For Each pc_Item As String In pc_Items
                            If pc_Item.Contains("(اصلي") Then
                                ' With this option, everything from the marker on is dropped and
                                ' repeats are skipped. Without it, only the literal "(اصلي)" is
                                ' removed.
                                If chkIsShowUsername.Checked Then
                                    Dim newPc_Item As String = Split(pc_Item, "(اصلي")(0)
                                    If Not pc.Contains(newPc_Item) Then
                                        pc &= vbCrLf & newPc_Item
                                    Else
                                    End If
                                Else
                                    pc &= vbCrLf & MReplace(pc_Item, "(اصلي)", "")
                                End If
                            End If
                        Next
                    Else
                        Beep()
                    End If
                    depGen_Old &= pc.Trim & " "
                    ' Line breaks become <br/> only after the key is built, so the comparison uses
                    ' the raw text.
                    pc = MReplace(pc, vbCrLf, " <br/> ")
                End If
                If dtNew.Columns.Contains("LawNote") Then
                    ln = rw("LawNote").ToString.Trim
                    depGen_Old &= rw("LawNote").ToString.Trim & " "
                    ln = MReplace(ln, vbCrLf, " <br/> ")
                    ln = MReplace(ln, "-------------------------------------", " <hr/> ")
                End If
                If dtNew.Columns.Contains("c1") Then
                    ' c1, p1 and st1 are read together, so a table with c1 must also have p1 and
                    ' st1. CStr throws on a DB null, unlike ToString used elsewhere.
                    c1 = CStr(rw("c1"))
                    p1 = CStr(rw("p1"))
                    st1 = CStr(rw("st1"))
                End If
                If dtNew.Columns.Contains("Status") Then
                    s = rw("Status").ToString.Trim
                    depGen_Old &= rw("Status").ToString.Trim & " "
                    s = MReplace(s, vbCrLf, " <br/> ")
                End If
            Next
            ' Flushes the last law the same way as a law-id change inside the loop. With no rows
            ' litem is 0 and nothing is written.
            If litem = 1 Then
                Dim tr1 As String = ""

                If litem = 1 Then
                    tr1 = "<td style='font-size: 10pt;width:4%;" & f & "border: 1px solid #ccc'>" & idx.ToString.Trim & "</td>"
                    tr1 &= "<td style='font-size: 10pt;width:" & wd.ToString.Trim & "%;" & f & "border: 1px solid #ccc'>" & c & "</td>"
                End If

                tr1 &= "<td style='font-size: 10pt;width:" & wd.ToString.Trim & "%;" & f & "border: 1px solid #ccc'>" & stripSecPathSep(p) & "</td>"
                If chkIsShoSectionText.Checked Then tr1 &= "<td style='font-size: 10pt;width:" & wd.ToString.Trim & "%;" & f & "border: 1px solid #ccc'>" & st & "</td>"
                If chkIsShowPlanCaps.Checked Then
                    If dtNew.Columns.Contains("PlansCap") Then tr1 &= "<td style='font-size: 10pt;width:" & wd.ToString.Trim & "%;" & f & "border: 1px solid #ccc'>" & pc & "</td>"
                    tr1 &= "<td style='font-size: 10pt;width:6%;" & f & "border: 1px solid #ccc'>" & i & "</td>"
                End If
                If chkIsStatus.Checked AndAlso dtNew.Columns.Contains("Status") Then tr1 &= "<td style='font-size: 10pt;width:" & wd.ToString.Trim & "%;" & f & "border: 1px solid #ccc'>" & s & "</td>"

                If a_isEffecterSepratedCol Then
                    tr1 &= "<td style='font-size: 10pt;width:" & wd.ToString.Trim & "%;" & f & "border: 1px solid #ccc'>" & c1 & "</td>"
                    tr1 &= "<td style='font-size: 10pt;width:" & wd.ToString.Trim & "%;" & f & "border: 1px solid #ccc'>" & p1 & "</td>"
                    tr1 &= "<td style='font-size: 10pt;width:" & wd.ToString.Trim & "%;" & f & "border: 1px solid #ccc'>" & st1 & "</td>"
                End If
                If Not a_isEffecterSepratedCol AndAlso dtNew.Columns.Contains("LawNote") Then tr1 &= "<td style='font-size: 10pt;width:" & wd.ToString.Trim & "%;" & f & "border: 1px solid #ccc'>" & ln & "</td>"

                tr1 = "<tr>" & tr1 & "</tr>"
                ao &= tr1
                strb.AppendLine(ao)
            ElseIf litem > 1 Then
                If Not strTD.Trim.Equals("") Then
                    ao &= strTD
                Else
                    Dim tr1 As String = ""

                    tr1 &= "<td style='font-size: 10pt;width:" & wd.ToString.Trim & "%;" & f & "border: 1px solid #ccc'>" & p & "</td>"
                    If chkIsShoSectionText.Checked Then tr1 &= "<td style='font-size: 10pt;width:" & wd.ToString.Trim & "%;" & f & "border: 1px solid #ccc'>" & st & "</td>"
                    If chkIsShowPlanCaps.Checked Then
                        If dtNew.Columns.Contains("PlansCap") Then tr1 &= "<td style='font-size: 10pt;width:" & wd.ToString.Trim & "%;" & f & "border: 1px solid #ccc'>" & pc & "</td>"
                        tr1 &= "<td style='font-size: 10pt;width:6%;" & f & "border: 1px solid #ccc'>" & i & "</td>"
                    End If
                    If chkIsStatus.Checked AndAlso dtNew.Columns.Contains("Status") Then tr1 &= "<td style='font-size: 10pt;width:" & wd.ToString.Trim & "%;" & f & "border: 1px solid #ccc'>" & s & "</td>"

                    If a_isEffecterSepratedCol Then
                        tr1 &= "<td style='font-size: 10pt;width:" & wd.ToString.Trim & "%;" & f & "border: 1px solid #ccc'>" & c1 & "</td>"
                        tr1 &= "<td style='font-size: 10pt;width:" & wd.ToString.Trim & "%;" & f & "border: 1px solid #ccc'>" & p1 & "</td>"
                        tr1 &= "<td style='font-size: 10pt;width:" & wd.ToString.Trim & "%;" & f & "border: 1px solid #ccc'>" & st1 & "</td>"
                    End If
                    If Not a_isEffecterSepratedCol AndAlso dtNew.Columns.Contains("LawNote") Then tr1 &= "<td style='font-size: 10pt;width:" & wd.ToString.Trim & "%;" & f & "border: 1px solid #ccc'>" & ln & "</td>"

                    tr1 = "<tr>" & tr1 & "</tr>"
                    ao &= tr1
                End If
                Dim newao() As String = Split(ao, "))))) ")
                ao = "<tr><td style='font-size: 10pt;width:" & "4" & "%;border: 1px solid #ccc' rowspan=""" & litem.ToString.Trim & """>" & newao(0).Trim & "</td>" & "<td  style='font-size: 10pt;width:" & wd.ToString.Trim & "%;border: 1px solid #ccc' rowspan=""" & litem.ToString.Trim & """>" & newao(1)
                strb.AppendLine(ao)
            End If
        Else
            ' Comma-delimited list of column names, starting and ending with a comma, passed to
            ' DatatableToHTML next to the header list. Apart from the fixed names, each name is
            ' added when its option is off.
            strSep &= "id,"
            strSep &= "n,"
            strSep &= "lt,"
            strSep &= "secId,"
            strSep &= "o,"
            strSep &= "sn,"
            If Not a_isEffecterSepratedCol Then
                strSep &= "c1,p1,st1,"
            Else
                If Not chkIsNasekh_SecText.Checked Then strSep &= "st1,"
            End If
            If Not chkIsShowPlanCaps.Checked Then strSep &= "PlansCap,"
            If Not chkIsShoSectionText.Checked Then strSep &= "st,"
            ' LawNote and Status are both dropped only when none of the four options is checked.
            ' Status alone being checked drops only LawNote. If any note option is checked, Status
            ' is dropped only when unchecked.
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
            Dim r As Integer = 0
            ' Numbers rows 1..n in the order of dtNew.DefaultView.
            For Each rw As DataRowView In dtNew.DefaultView
                r += 1
                rw("r") = r
                ' Commits the value set through the row view so it is in the row's current
                ' version.
                rw.Row.EndEdit()
            Next
        End If

        Dim msg As String = "خروجي گزارش مورد نظر با موفقيت ايجاد گرديد"
        Dim fileName As String = ""
        Try
            Dim fd As New SaveFileDialog
            fd.CheckPathExists = True
            fd.Filter = "Word files (*.doc)|*.doc"
            RenteFen.mdlDB.DefCursor(Me)
            Dim dr As DialogResult = fd.ShowDialog()
            ' On cancel fileName stays empty and the default message is kept, but the HTML is
            ' still built and previewed.
            If dr = Windows.Forms.DialogResult.Yes Or dr = Windows.Forms.DialogResult.OK Then
                fileName = fd.FileName
                msg = "فايل با موفقت ايجاد شد" & vbCrLf & "فايل ايجاد شده قابل نمايش در نرم افزار ورد ميباشد"
            Else
                fileName = ""
            End If
            ' The cursor was reset for the dialog, so the wait cursor is set again for the build.
            RenteFen.mdlDB.WaitCursor(g_mdiForm)
            mdlDB.WaitCursor(Me)
            If a_isMergedOnLaw AndAlso dtNew.Columns.Contains("p") Then
                Dim html As String = NORVEVIATanghihCommon.getHTML(strb.ToString, fileName, strHeader_2Col, True)
                mdlDB.DisplayHtml(html, wb1, True)
            Else
                ' In flat mode PlansCap comes before st, the reverse of the merged header.
                Dim strHeader As String = "r=رديف,c=عنوان,p=ماده مرتبط" & IIf(chkIsShowPlanCaps.Checked, ",PlansCap=کد مرتبط", "") & IIf(chkIsShoSectionText.Checked, ",st=متن ماده مرتبط", "") & IIf(chkIsStatus.Checked, ",Status=عمليات تنقيحي", "")
                If a_isEffecterSepratedCol Then
                    strHeader &= "," & "c1=عنوان ناسخ,p1=ماده ناسخ" & IIf(chkIsNasekh_SecText.Checked, ",st1=متن ماده ناسخ", "")
                Else
                    strHeader &= ",LawNote=" & "مستندات و دلايل"
                End If
                Dim html As String = NORVEVIATanghihCommon.DatatableToHTML(dtNew, fileName, strHeader, True, "", strSep)
                mdlDB.DisplayHtml(html, wb1, True)
            End If
            splContent.Panel2Collapsed = False
            mdlDB.DefCursor(Me)
            insertLog_otherOP("toWord.Aft." & IIf(a_isMergedOnLaw, "Merged.", "") & IIf(a_isEffecterSepratedCol, "Effecter.", "") & Me.Name & ".pln.Id." & sd(cmbPlan.SelectedValue).ToString.Trim & ".q." & chkIsNasekh_law.Tag)
            RenteFen.mdlDB.DefCursor(g_mdiForm)
            RenteFen.mdlDB.DefCursor(Me)
            MsgBox(msg, MsgBoxStyle.Information, fileName & " created ")
        Catch ex As Exception
            RenteFen.mdlDB.DefCursor(g_mdiForm)
            RenteFen.mdlDB.DefCursor(Me)
            MsgBox(ex.Message, MsgBoxStyle.Critical, fileName & " created faild")
        End Try
        RenteFen.mdlDB.DefCursor(g_mdiForm)
        RenteFen.mdlDB.DefCursor(Me)
    End Sub

    Private Function stripSecPathSep(a_p As String) As String
        Dim tmpP As String = a_p
        If (Microsoft.VisualBasic.Left(tmpP, txtSecPathSep.Text.Length).Equals(txtSecPathSep.Text)) Then
            tmpP = Microsoft.VisualBasic.Right(tmpP, tmpP.Length - txtSecPathSep.Text.Length)
        End If
        If (Microsoft.VisualBasic.Right(tmpP, txtSecPathSep.Text.Length).Equals(txtSecPathSep.Text)) Then
            tmpP = Microsoft.VisualBasic.Left(tmpP, tmpP.Length - txtSecPathSep.Text.Length)
        End If
        Return tmpP
    End Function


End Class
