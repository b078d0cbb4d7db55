' Shows the law sections linked to a planning letter in grid dgv1, with section text shown in the
' wb1 browser control. showApprovedCodification trims the letter id, hides the side panel and
' calls searchLetterPlan. searchLetterPlan builds and runs one SQL query, then rewrites each row's
' caption and section text before binding the table. Progress goes to the form caption, and
' Application.DoEvents keeps it repainting during the loop. Wait cursors are set on this form and
' g_mdiForm and restored after each load.
Partial Public Class frmApprovedExport
    Inherits System.Windows.Forms.Form


    Sub showApprovedCodification(ByVal a_letterId As String)
        Try
            a_letterId = a_letterId.Trim()

            Me.splMain.Panel1Collapsed = True
            searchLetterPlan(a_letterId)
        Catch ex As Exception
        End Try
        ' Runs after the Try block, so the cursors are restored even when the load throws.
        DefCursor(Me) : DefCursorMDI()
    End Sub


    Private Sub searchLetterPlan(ByVal a_lwplanletterid As String)

        Dim l_forDbg As String = v_callerName & Me.Name & ".searchLetterPlan.letterId." & a_lwplanletterid

        Dim l_capForm As String = v_capForm
        Dim l_cntRow As Integer = 0, l_rowIndexShow As Integer = 0
        ' Clears the browser to an empty right-to-left block before the new results arrive.
        DisplayHtml("<div dir='rtl'>  </div>", wb1, True)


        WaitCursor(Me) : WaitCursor(g_mdiForm)
        Try
            If dgv1.DataSource IsNot Nothing Then
                Try
                    CType(dgv1.DataSource, DataTable).Rows.Clear()
                Catch ex As Exception
                End Try
            End If

            Me.Text = l_capForm & " - در حال بارگذاري اطلاعات مصوبات داراي پلن لطفا منتظر بمانيد .... " : Application.DoEvents() : Application.DoEvents()
            Dim l_letterIdNum As Long = 0
            ' If parsing fails, l_letterIdNum stays 0, so text that is not a number queries letter
            ' id 0.
            Long.TryParse(a_lwplanletterid, l_letterIdNum)
            Dim l_query As String
            ' The short aliases (c, d, ap, lt, st) are the column names the row loop reads and
            ' writes.
            l_query = " select distinct l.id,l.lawno n,l.caption c,l.APPROVEDATELast d, " & _
                                                " l.approverdesc ap , isnull(l.f_lwlawtypeid,0) lt "
            l_query &= "  ,isnull(pl.sectext,'') td "
            l_query &= "  ,ls.id secId,ls.textorder o ,ls.stateno sn ,ls.fullpath p ,ls.sectiontext st "
            l_query &= " from lwlawplan pl  "



            ' Keeps only plans linked to this letter through lwlawplan_planletter.
            l_query &= " inner join lwsectionf ls on  pl.f_lwlawsecid=ls.id " & _
                    "AND pl.id in (select f_lwlawplanid from  lwlawplan_planletter where f_lwplanletterid=" & l_letterIdNum.ToString & ") "
            l_query &= " inner join lwlaw l on ls.f_lwlawid=l.id "

            l_query &= " order by  l.APPROVEDATELast asc,ls.textorder,ls.stateno "

            Dim dtLaw As DataTable = getDT(l_query, l_forDbg & ".getPlanSectTextAll")

            Me.Tag = l_query
            dgv1.Tag = ""

            chkIsProtocol.Checked = True
            If chkIsProtocol.Checked Then
                ' The checkbox was just set, so the isProtocol column is always added before the
                ' loop writes to it.
                dtLaw.Columns.Add("isProtocol", GetType(System.Boolean))
            End If
            Me.Text = l_capForm & " - در حال پردازش اطلاعات لطفا منتظر بمانيد .... " : Application.DoEvents() : Application.DoEvents()

            l_cntRow = 0 : l_rowIndexShow = dtLaw.Rows.Count


            For Each dr As DataRow In dtLaw.Rows
                l_cntRow += 1
                ' Type 5 rows get a fixed label in the caption and are marked as protocol. A null
                ' type became 0 through isnull, so it takes the Else branch.
                If dr("lt") = 5 Then
                    dr("c") = dr("c") & " (موافقتنامه) " & vbCrLf
                    If chkIsProtocol.Checked Then
                        dr("isProtocol") = True
                    End If
                Else
                    If chkIsProtocol.Checked Then
                        dr("isProtocol") = False
                    End If
                End If
                dr("c") = dr("c") & vbCrLf & " تاريخ تصويب: " & dr("d") & vbCrLf & " مرجع تصويب: " & dr("ap")

                ' Turns both <br/> and <br> into line breaks so the text reads as plain multi-line
                ' text.
                dr("st") = MReplace(MReplace(getPersianAlphabetic(sd(dr("st"))), "<br/>", vbCrLf), "<br>", vbCrLf)

                dr.EndEdit()

                Me.Text = l_capForm & " - در حال پردازش اطلاعات لطفا منتظر بمانيد .... " & l_cntRow.ToString.Trim & " از تعداد کل " & l_rowIndexShow.ToString.Trim : Application.DoEvents()
            Next


            setGridDT(dtLaw)

            Me.splContent.Panel2Collapsed = Not chkIsShoSectionText.Checked
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "")
        End Try
        ' The processed count shows only when it differs from the total. For example, with 10 rows
        ' and an error on row 4, the caption shows 10 and 4.
        Me.Text = v_capForm & " (  تعداد نمایش داده شده : " & l_rowIndexShow.ToString.Trim & IIf(l_rowIndexShow = l_cntRow, "", " و تعداد پردازش شده: " & l_cntRow.ToString.Trim) & " ) "


        DefCursor(Me) : DefCursorMDI()
    End Sub


    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        WaitCursor(Me) : WaitCursor(g_mdiForm)
        Try
            search()
        Catch ex As Exception
            showErrorMSG(ex, "بروز مشکل در بارگذاری اطلاعات")
        End Try
        DefCursor(Me) : DefCursor(g_mdiForm)
    End Sub


End Class
