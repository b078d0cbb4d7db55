' Builds a Word-openable HTML report from the rows shown in dgv1, grouped into one section per
' revision status caption. The rows are filtered by the Status column, and each section is
' rendered through NORVEVIATanghihCommon. The result is previewed in wb1 and then optionally saved
' as a .doc file. Two context-menu handlers route their clicks to export2XML with different flags.
Imports RenteFen.mdlDB
Imports System.Data.SqlClient
Imports System.Text
Imports System.IO


Partial Public Class frmNORVEVIARptAllPhase
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' An empty caption reports every status from getDTLawTanghih that passes the include and
    ''' exclude lists; a non-empty caption reports only that status.
    ''' </summary>
    Private Sub export2HTML_TNGNasekhMansookh(Optional ByVal a_tanghihCaption As String = "")
        If dgv1.DataSource Is Nothing Then Exit Sub
        WaitCursor(Me)
        insertLog_otherOP("toWord.Bef.export2HTML_TNGNasekhMansookh" & a_tanghihCaption & "." & Me.Name & ".pln.Id." & sd(cmbPlan.SelectedValue).ToString.Trim & ".q." & Me.Tag)

        ' Filtering is done on a copy, so the RowFilter assignments below change the copy's view,
        ' not the table bound to dgv1.
        Dim dt As DataTable = dgv1.DataSource.copy()
        Dim html As New System.Text.StringBuilder("<HTML>")
        ' All three columns must be present before any output is built; otherwise a message is
        ' shown, the cursor is restored and nothing is exported.
        If Not dt.Columns.Contains("p") OrElse _
           Not dt.Columns.Contains("Status") OrElse _
           Not dt.Columns.Contains("LawNote") Then
            showMSG("براي نمايش اين خروجي، حتما بايست ستونهاي مواد مرتبط، اطلاعات نسخ و همچنين عمليات تنقيحي انتخاب شده باشد", "اطلاعات ناقص است!!!")
            DefCursor(Me)
            Exit Sub
        End If

        Dim header As String = ""

        ' Comma-separated key=caption pairs passed to getHTML as the table header definition.
        header = "r=رديف,c=عنوان,p=ماده مرتبط,st=متن ماده مرتبط,c1= عنوان موثر,p1=ماده مرتبط موثر,st1=متن ماده مرتبط موثر"

        If a_tanghihCaption.Trim.Equals("") Then
            'add report of TNG for each LawStatus by order in LawStatus Table
            Dim s_selected As String = lstTanghih.getSelected("", False, ",")
            Dim s_selectedNot As String = lstTanghihNot.getSelected("", False, ",")
            ' Wrapping the list in commas makes the Contains test match whole IDs, e.g. "3,12"
            ' becomes ",3,12,", so ",1," does not match inside ",12,".
            If Not s_selected.Trim.Equals("") Then s_selected = "," & s_selected & ","
            If Not s_selectedNot.Trim.Equals("") Then s_selectedNot = "," & s_selectedNot & ","
            Dim dt_Status As DataTable = NORVEVIATanghihCommon.getDTLawTanghih(Me.Name & ".export2HTML_TNGNasekhMansookh.")
            For Each dr As DataRow In dt_Status.Rows
                ' A status is skipped when a non-empty include list lacks its ID, or when the
                ' exclude list holds it; an empty include list admits every status.
                If Not (s_selected.Trim.Equals("") OrElse s_selected.Contains("," & dr("ID").ToString.Trim & ",")) OrElse _
                   s_selectedNot.Contains("," & dr("ID").ToString.Trim & ",") Then Continue For
                ' A substring match, so a row whose Status holds several captions appears under
                ' each matching section.
                dt.DefaultView.RowFilter = "Status like '%" & dr("caption").ToString.Trim & "%' "
                ' Statuses with no matching rows add no heading.
                If dt.DefaultView.Count > 0 Then
                    html.Append("<br/><H2><b> - " & dr("caption").ToString.Trim & "</H2>")
                    html.Append(NORVEVIATanghihCommon.getHTML(getHTMLTable_TNGNasekhMansookh(dt), header, True, " td{font-size: 10pt;width:16%;border: 1px solid #ccc} "))
                End If
            Next
        Else
            ' The heading is written even if the filter below matches no rows.
            html.Append("<br/><H2><b> - " & a_tanghihCaption & "</H2>")
            dt.DefaultView.RowFilter = "Status like '%" & a_tanghihCaption.Trim & "%' "
            html.Append(NORVEVIATanghihCommon.getHTML(getHTMLTable_TNGNasekhMansookh(dt), header, True, " td{font-size: 10pt;width:16%;border: 1px solid #ccc} "))
        End If

        html.Append("</HTML>")

        Dim msg As String = "خروجي گزارش مورد نظر با موفقيت ايجاد گرديد"
        Dim filename As String = ""
        Try

            Dim s As New SaveFileDialog
            s.CheckPathExists = True
            s.Filter = "Word files (*.doc)|*.doc"
            WaitCursor(g_mdiForm)
            WaitCursor(Me)
            ' The preview is shown before the save dialog, so it stays visible even if saving is
            ' cancelled.
            DisplayHtml(html.ToString, Me.wb1, True)
            splContent.Panel2Collapsed = False
            DefCursor(Me)
            DefCursor(g_mdiForm)
            Dim dlgResult As DialogResult = s.ShowDialog()
            If dlgResult = Windows.Forms.DialogResult.Yes OrElse _
               dlgResult = Windows.Forms.DialogResult.OK Then
                filename = s.FileName
                Try
                    WaitCursor(g_mdiForm)
                    WaitCursor(Me)

                    ' False omits the UTF-8 byte order mark.
                    Dim UTF8 As New UTF8Encoding(False)
                    ' False overwrites an existing file instead of appending to it.
                    Dim writer As New StreamWriter(filename, False, UTF8)
                    writer.Write(html)
                    writer.Close()

                    If MsgBox("فايل درخواستي ايجاد شد، آيا مايل هستيد آنرا باز کنيد؟", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        Process.Start(filename)
                    End If
                    msg = "فايل با موفقت ايجاد شد" & vbCrLf & "فايل ايجاد شده قابل نمايش در نرم افزار ورد ميباشد"
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "")
                    ' Clearing msg stops the success message after a write error has been
                    ' reported.
                    msg = ""
                End Try

            End If
            DefCursor(Me)
            insertLog_otherOP("toWord.Aft.toWord.Bef.export2HTML_TNGNasekhMansookh" & a_tanghihCaption & "." & Me.Name & ".pln.Id." & sd(cmbPlan.SelectedValue).ToString.Trim & ".q." & chkIsNasekh_law.Tag)

            If Not msg.Equals("") Then MsgBox(msg, MsgBoxStyle.Information, filename & " created ")

        Catch ex As Exception
            DefCursor(Me)
            MsgBox(ex.Message, MsgBoxStyle.Critical, filename & " created faild")
        End Try

        ' Cursors on both this form and g_mdiForm are reset after either path through the Try
        ' block.
        DefCursor(Me)
        DefCursor(g_mdiForm)
    End Sub

    Private Sub CntMnuExport_NasekhMansookh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMnuExport_NasekhMansookh.Click
        export2XML(False, True)
    End Sub

    Private Sub CntMnuExport_NasekhMansookh_Merged_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMnuExport_NasekhMansookh_Merged.Click
        ' Same call as the plain menu item, except the first argument is True.
        export2XML(True, True)
    End Sub

End Class
