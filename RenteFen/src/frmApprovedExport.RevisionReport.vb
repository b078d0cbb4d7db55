' Builds an HTML report from the grid's current data and lets the user save it as a Word-openable
' .doc file. The rows are grouped into sections by matching each section caption against the
' Status column. Those captions come either from one caption passed in or from the law-tanghih
' table, narrowed by the include and exclude list selections. The HTML is first previewed in the
' embedded browser, then written to the chosen file, with log entries before and after. Two
' context-menu handlers route to export2XML instead.
Imports System
Imports System.String
Imports System.DateTime
Imports System.Drawing.Color
Imports Microsoft.VisualBasic.FileIO
Imports System.Data.DataRow
Imports System.IO
Imports System.Text

Partial Public Class frmApprovedExport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' An empty caption means one section per tanghih row that passes the list filters; a non-empty
    ''' caption produces a single section for that caption.
    ''' </summary>
    Private Sub export2HTML_TNGNasekhMansookh(Optional ByVal a_tanghihCaption As String = "")
        If dgv1.DataSource Is Nothing = True Then Exit Sub

        WaitCursor(Me)
        insertLog_otherOP("toWord.Bef.export2HTML_TNGNasekhMansookh" & a_tanghihCaption & "." & Me.Name & ".pln.Id." & sd(cmbPlan.SelectedValue).ToString.Trim & ".q." & Me.Tag)
        ' Works on a copy so the RowFilter changes below do not alter the view bound to dgv1.
        Dim myDT As DataTable = dgv1.DataSource.copy
        Dim rez As StringBuilder = New StringBuilder("<HTML>")
        Dim myMSG, mySheetName, wordFileName As String


        ' All three columns are needed by the report, so the export stops early without them and
        ' restores the cursor.
        If myDT.Columns.Contains("p") = False OrElse myDT.Columns.Contains("Status") = False OrElse myDT.Columns.Contains("LawNote") = False Then
            showMSG("براي نمايش اين خروجي، حتما بايست ستونهاي مواد مرتبط، اطلاعات نسخ و همچنين عمليات تنقيحي انتخاب شده باشد", "اطلاعات ناقص است!!!")
            DefCursor(Me)
            Exit Sub
        End If

        mySheetName = ""
        ' Maps short column keys to header titles for getHTML.
        mySheetName = "r=رديف,c=عنوان,p=ماده مرتبط,st=متن ماده مرتبط,c1= عنوان موثر,p1=ماده مرتبط موثر,st1=متن ماده مرتبط موثر"

        If a_tanghihCaption.Trim.Equals("") = True Then
            Dim myTNGIDs, myNOTTNGIDs As String
            myTNGIDs = lstTanghih.getSelected("", False, ",")
            myNOTTNGIDs = lstTanghihNot.getSelected("", False, ",")

            ' Wrapping in commas makes the Contains test match whole IDs: "3,12" becomes ",3,12,",
            ' so ID 1 (",1,") is not falsely found inside 12.
            If myTNGIDs.Trim.Equals("") = False Then myTNGIDs = "," & myTNGIDs & ","
            If myNOTTNGIDs.Trim.Equals("") = False Then myNOTTNGIDs = "," & myNOTTNGIDs & ","

            For Each row As DataRow In NORVEVIATanghihCommon.getDTLawTanghih(Me.Name & ".export2HTML_TNGNasekhMansookh.").Rows
                ' AndAlso binds tighter than OrElse: a row is skipped when an include list exists
                ' and lacks its ID, or when the exclude list has its ID.
                If myTNGIDs.Trim.Equals("") = False AndAlso myTNGIDs.Contains("," & row("ID").ToString.Trim & ",") = False OrElse myNOTTNGIDs.Contains("," & row("ID").ToString.Trim & ",") = True Then
                    Continue For
                End If

                myDT.DefaultView.RowFilter = "Status like '%" & row("caption").ToString.Trim & "%' "
                ' Captions with no matching rows get no heading or table.
                If myDT.DefaultView.Count = 0 Then Continue For
                rez.Append("<br/><H2><b> - " & row("caption").ToString.Trim & "</H2>")
                rez.Append(NORVEVIATanghihCommon.getHTML(getHTMLTable_TNGNasekhMansookh(myDT), mySheetName, True, " td{font-size: 10pt;width:16%;border: 1px solid #ccc} "))
            Next

        Else
            ' Unlike the loop, this heading is written even if the filter matches no rows.
            rez.Append("<br/><H2><b> - " & a_tanghihCaption & "</H2>")
            myDT.DefaultView.RowFilter = "Status like '%" & a_tanghihCaption.Trim & "%' "
            rez.Append(NORVEVIATanghihCommon.getHTML(getHTMLTable_TNGNasekhMansookh(myDT), mySheetName, True, " td{font-size: 10pt;width:16%;border: 1px solid #ccc} "))
        End If

        rez.Append("</HTML>")
        myMSG = "خروجي گزارش مورد نظر با موفقيت ايجاد گرديد"
        wordFileName = ""

        Try
            Dim SaveFileDialog1 As New SaveFileDialog
            SaveFileDialog1.CheckPathExists = True
            SaveFileDialog1.Filter = "Word files (*.doc)|*.doc"

            WaitCursor(g_mdiForm)
            WaitCursor(Me)
            ' The preview is shown and its panel expanded before the save dialog, so the report is
            ' visible even if saving is cancelled.
            DisplayHtml(rez.ToString, wb1, True)
            splContent.Panel2Collapsed = False

            DefCursor(Me)
            DefCursor(g_mdiForm)

            Dim mdlr As DialogResult
            mdlr = SaveFileDialog1.ShowDialog()
            If mdlr = Windows.Forms.DialogResult.Yes OrElse mdlr = Windows.Forms.DialogResult.OK Then
                wordFileName = SaveFileDialog1.FileName
                Try
                    WaitCursor(g_mdiForm) : WaitCursor(Me)

                    ' UTF-8 bits without BOM
                    Dim utf8WithoutBom As New System.Text.UTF8Encoding(False)
                    ' False means an existing file is overwritten, not appended to.
                    Dim objWriter As New System.IO.StreamWriter(wordFileName, False, utf8WithoutBom)
                    objWriter.Write(rez)
                    objWriter.Close()

                    If MsgBox("فايل درخواستي ايجاد شد، آيا مايل هستيد آنرا باز کنيد؟", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        Process.Start(wordFileName)
                    End If

                    myMSG = "فايل با موفقت ايجاد شد" & vbNewLine & "فايل ايجاد شده قابل نمايش در نرم افزار ورد ميباشد"

                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "")
                    ' Clearing the message stops the success box at the end after a write error.
                    myMSG = ""
                End Try

            End If

            DefCursor(Me)
            insertLog_otherOP("toWord.Aft.toWord.Bef.export2HTML_TNGNasekhMansookh" & a_tanghihCaption & "." & Me.Name & ".pln.Id." & sd(cmbPlan.SelectedValue).ToString.Trim & ".q." & Me.chkIsNasekh_law.Tag)
            If Not myMSG.Equals("") Then MsgBox(myMSG, MsgBoxStyle.Information, wordFileName & " created ")

        Catch ex As Exception
            DefCursor(Me)
            MsgBox(ex.Message, MsgBoxStyle.Critical, wordFileName & " created faild")
        End Try
        ' Both cursors are reset here so every path, including cancel and errors, leaves them at
        ' default.
        DefCursor(Me)
        DefCursor(g_mdiForm)
    End Sub

    Private Sub CntMnuExport_NasekhMansookh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMnuExport_NasekhMansookh.Click
        ' The Merged handler below differs only in passing True as the first argument.
        export2XML(False, True)
    End Sub

    Private Sub CntMnuExport_NasekhMansookh_Merged_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMnuExport_NasekhMansookh_Merged.Click
        export2XML(True, True)
    End Sub

End Class
