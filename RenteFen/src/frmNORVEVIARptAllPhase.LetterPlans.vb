' Loads the law sections linked to a plan letter into the grid, with their captions and section
' text prepared for display. showApprovedCodification trims the letter id, collapses the first
' split panel and calls searchLetterPlan. searchLetterPlan runs one joined query, adds text to
' each row and binds the result with setGridDT. The caption shows progress throughout, and wait
' cursors stay on the form and MDI parent until loading ends. btnSearch_Click runs search() under
' the same cursor handling.
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports System.Text

Partial Public Class frmNORVEVIARptAllPhase
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Errors raised while loading are swallowed here, but the cursors are still restored
    ''' afterwards.
    ''' </summary>
    Public Sub showApprovedCodification(a_letterId As String)
        Try
            a_letterId = a_letterId.Trim

            Me.splMain.Panel1Collapsed = True

            Me.searchLetterPlan(a_letterId)

        Catch ex As Exception

        End Try

        DefCursor(Me)
        DefCursorMDI()
    End Sub


    Private Sub searchLetterPlan(a_lwplanletterid As String)
        ' This label is passed to getDT with a suffix; it carries the letter id so it can be
        ' traced.
        Dim _methodName As String = Me.v_callerName & Me.Name & ".searchLetterPlan.letterId." & a_lwplanletterid
        Dim l_capForm As String = Me.v_capForm

        Dim l_CntRecFind As Integer = 0
        Dim l_CntRecProccessed As Integer = 0

        DisplayHtml("<div dir='rtl'>  </div>", Me.wb1, True)
        WaitCursor(Me)
        WaitCursor(g_mdiForm)
        Try

            ' Clears the rows of a previous result so stale data is not shown during the reload.
            ' Any failure here is ignored.
            If Me.dgv1.DataSource IsNot Nothing Then
                Try
                    CType(Me.dgv1.DataSource, DataTable).Rows.Clear()
                Catch ex As Exception
                End Try

            End If

            Me.Text = l_capForm & " - در حال بارگذاري اطلاعات مصوبات داراي پلن لطفا منتظر بمانيد .... "

            ' Lets the window repaint so the new caption appears before the query blocks.
            Application.DoEvents()
            Application.DoEvents()

            Dim l_sql As String = ""
            l_sql &= " select distinct l.id,l.lawno n,l.caption c,l.APPROVEDATELast d,  l.approverdesc ap , isnull(l.f_lwlawtypeid,0) lt "
            l_sql &= "  ,isnull(pl.sectext,'') td "
            l_sql &= "  ,ls.id secId,ls.textorder o ,ls.stateno sn ,ls.fullpath p ,ls.sectiontext st "
            l_sql &= " from lwlawplan pl  "
            ' The id passes through Val and CLng, so only a number reaches the SQL: "12a" becomes
            ' 12 and "abc" becomes 0.
            l_sql &= " inner join lwsectionf ls on  pl.f_lwlawsecid=ls.id AND pl.id in (select f_lwlawplanid from  lwlawplan_planletter where f_lwplanletterid=" & CLng(Val(a_lwplanletterid)).ToString & ") "
            l_sql &= " inner join lwlaw l on ls.f_lwlawid=l.id "
            l_sql &= " order by  l.APPROVEDATELast asc,ls.textorder,ls.stateno "
            Dim dt As DataTable = getDT(l_sql, _methodName & ".getPlanSectTextAll")
            Me.Tag = l_sql
            Me.dgv1.Tag = ""


            ' The checkbox is forced on, so in this path the isProtocol column is always added and
            ' the Else branch does not run.
            Me.chkIsProtocol.Checked = True
            If Me.chkIsProtocol.Checked Then
                dt.Columns.Add("isProtocol", GetType(System.Boolean))
                Me.colIsProtocol.Visible = True
            Else
                Me.colIsProtocol.Visible = False
            End If

            Me.Text = l_capForm & " - در حال پردازش اطلاعات لطفا منتظر بمانيد .... "
            Application.DoEvents()
            Application.DoEvents()

            l_CntRecProccessed = 0

            l_CntRecFind = dt.Rows.Count
            For Each r As DataRow In dt.Rows
                l_CntRecProccessed += 1
                ' Law type 5 marks a protocol row. A null type becomes 0 in the query, so such
                ' rows count as non-protocol.
                If r("lt") = 5 Then
                    r("c") = r("c") & " (موافقتنامه) " & vbCrLf
                    If Me.chkIsProtocol.Checked Then
                        r("isProtocol") = True
                    End If
                Else
                    If Me.chkIsProtocol.Checked Then
                        r("isProtocol") = False
                    End If
                End If

                r("c") = r("c") & vbCrLf & " تاريخ تصويب: " & r("d") & vbCrLf & " مرجع تصويب: " & r("ap")

                ' Section text goes through sd and getPersianAlphabetic, then both <br/> and <br>
                ' become line breaks for the grid.
                r("st") = MReplace(MReplace(getPersianAlphabetic(sd(r("st"))), "<br/>", vbCrLf), "<br>", vbCrLf)

                r.EndEdit()
                Me.Text = l_capForm & " - در حال پردازش اطلاعات لطفا منتظر بمانيد .... " & l_CntRecProccessed.ToString.Trim & " از تعداد کل " & l_CntRecFind.ToString.Trim
                Application.DoEvents()
            Next


            setGridDT(dt)

            ' The section-text panel stays collapsed unless chkIsShoSectionText is checked.
            Me.splContent.Panel2Collapsed = Not Me.chkIsShoSectionText.Checked

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "")

        End Try
        ' The processed count is added only when it differs from the found count, for example when
        ' an exception stops the loop after 4 of 10 rows.
        Me.Text = Me.v_capForm & " (  تعداد نمایش داده شده : " & l_CntRecFind.ToString.Trim _
            & IIf(l_CntRecFind <> l_CntRecProccessed, " و تعداد پردازش شده: " & l_CntRecProccessed.ToString.Trim, "") _
            & " ) "

        DefCursor(Me)
        DefCursorMDI()

    End Sub


    Private Sub btnSearch_Click(sender As System.Object, e As System.EventArgs) Handles btnSearch.Click
        WaitCursor(Me)
        WaitCursor(g_mdiForm)

        Try
            ' Failures from search() are reported through showErrorMSG rather than propagated.
            search()
        Catch ex As Exception
            showErrorMSG(ex, "بروز مشکل در بارگذاری اطلاعات")
        End Try

        DefCursor(Me)
        DefCursor(g_mdiForm)
    End Sub


End Class
