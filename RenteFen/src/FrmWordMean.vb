Public Class frmWordMean
    ''' <summary>
    ''' Holds the form's original caption, captured once, so later counts replace the old count
    ''' instead of piling onto it: caption "X" with 120 rows shows "X(120)", and a reload with 95
    ''' rows shows "X(95)", not "X(120)(95)".
    ''' </summary>
    Dim v_capForm As String

    ''' <summary>
    ''' Applies the current user's permissions to this form's controls and then its menus, keyed by
    ''' the form's Name; a failure is only reported, and the form still opens.
    ''' </summary>
    Private Sub frmWordMean_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            g_UserCurr.setTrustyFormCTLs(CType(Me, Control), Me.Name)
            g_UserCurr.setTrustyFormMenues(CType(Me, Control), Me.Name)
        Catch ex As Exception
            MsgBox("خطا در دسترسي ها!!!" & vbCrLf & "جهت جلوگيري از مشکلات حتما به مدير سامانه اطلاع دهيد" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "")
        End Try
    End Sub

    ''' <summary>
    ''' Fills the grid by calling loadWordDic, with the wait cursor shown while it runs.
    ''' </summary>
    Public Sub init()
        WaitCursor(CType(Me, Form))
        ' Load errors are reported, so the grid may stay empty, but the cursor is always
        ' restored.
        Try
            loadWordDic()
        Catch ex As Exception
            showErrorMSG(ex, Me.Text)
        End Try
        DefCursor(CType(Me, Form))
    End Sub

    Private Sub loadWordDic()
        ' The caller tag passed in is the form name plus the method name.
        Dim dtWordDic As DataTable = NORVEVIATanghihCommon.getMotardefDT(Me.Name & ".loadWordDic")
        ' The grid binds through the default view, so these two flags stop users from adding or
        ' deleting dictionary rows in it.
        dtWordDic.DefaultView.AllowDelete = False
        dtWordDic.DefaultView.AllowNew = False
        dgv1.DataSource = dtWordDic
        If v_capForm Is Nothing Then v_capForm = Me.Text
        Me.Text = v_capForm & "(" & dtWordDic.Rows.Count.ToString.Trim & ")"
    End Sub

    Private Sub btnstart_Click(sender As Object, e As System.EventArgs) Handles btnstart.Click
        WaitCursor(CType(Me, Form))
        DefCursor(CType(Me, Form))
    End Sub

    ''' <summary>
    ''' Handles only entries whose capmean is null. It strips fixed marker strings and apostrophes
    ''' from cap, then splits on ":". Only entries with exactly one colon are written back, with the
    ''' left part going to cap and the right part to capmean. For example, "a : b" becomes cap "a"
    ''' and capmean "b", while "a:b:c" splits into three parts and is skipped.
    ''' </summary>
    Private Sub seprateWordAndMeans()
        Try
            Dim dtWord As DataTable = getDT("select id,cap from FarhangMotaradefMotazad  where capmean is null ", "")
            dgv1.DataSource = dtWord
            ' Lets the grid repaint before the long loop starts; the DoEvents call inside the loop
            ' keeps the caption progress visible.
            Application.DoEvents()

            Dim sbUpdate As New System.Text.StringBuilder(" BEGIN TRANSACTION " & vbCrLf)
            Dim sbCount As Integer = 0, rCount As Integer = dtWord.Rows.Count
            For Each drWord As DataRow In dtWord.Rows
                drWord.Item("cap") = Replace(drWord.Item("cap"), "ib[ eqmla'", "")
                drWord.Item("cap") = Replace(drWord.Item("cap"), "nim'at[", "")
                drWord.Item("cap") = Replace(drWord.Item("cap"), "'ofmdat[", "")
                drWord.Item("cap") = Replace(drWord.Item("cap"), "ma'ot[", "")
                drWord.Item("cap") = Replace(drWord.Item("cap"), "'", "")

                Dim arr() As String = Split(drWord.Item("cap"), ":")
                If Not arr.Length = 2 Then
                    Continue For
                End If
                sbUpdate.Append(" update FarhangMotaradefMotazad  set cap='" & arr(0).Trim & "' , capmean='" & arr(1).Trim & "'  where id=" & drWord.Item("id").ToString.Trim & " " & vbCrLf)
                sbCount += 1
                If v_capForm Is Nothing Then v_capForm = Me.Text
                Text = v_capForm & " " & sbCount.ToString.Trim & " از " & rCount.ToString.Trim
                Application.DoEvents()

                ' Each row's update goes out as its own BEGIN/COMMIT batch right away. A failing
                ' row is reported, and the loop moves on to the next one.
                sbUpdate.Append(" COMMIT TRANSACTION " & vbCrLf)
                Try
                    SQLExec(sbUpdate.ToString)
                Catch ex As Exception
                    showErrorMSG(ex, "جداسازي کلمات از معاني1")
                End Try
                ' Resets the buffer to a fresh BEGIN for the next row.
                sbUpdate.Clear()
                sbUpdate.Append(" BEGIN TRANSACTION " & vbCrLf)
            Next

            ' After the loop the buffer holds only the last BEGIN, so this final call sends an
            ' empty begin/commit pair.
            sbUpdate.Append(" COMMIT TRANSACTION " & vbCrLf)

            SQLExec(sbUpdate.ToString)
            sbUpdate.Clear()
            sbUpdate = Nothing
            showMSG("جداسازي کلمات و معاني آنها با موفقيت انجام يافت", "جداسازي کلمات از معاني")
            ' Rebinds the grid to the full dictionary, replacing the work table, and refreshes the
            ' caption count.
            loadWordDic()
        Catch ex As Exception
            showErrorMSG(ex, "جداسازي کلمات از معاني")
        End Try

    End Sub

    Private Sub txtsearch_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtsearch.KeyPress
        ' The filter is applied only when Enter is pressed.
        If Asc(e.KeyChar) = Keys.Enter Then
            If dgv1.DataSource Is Nothing Then Exit Sub
            If txtsearch.Text.Trim.Equals("") Then
                ' An empty search box clears the filter and shows every row.
                dgv1.DataSource.DefaultView.RowFilter = ""
            Else
                ' Quotes are doubled and wildcard characters bracketed to keep the text literal
                ' inside the RowFilter. Each field is
                ' matched against both the typed text and its getContentPersian form.
                dgv1.DataSource.DefaultView.RowFilter = "cap like '%" & escapeRowFilterLike(txtsearch.Text.Trim) & "%'  " & _
                                                         "or capmean like '%" & escapeRowFilterLike(txtsearch.Text) & "%' " & _
                                                         "or cap like '%" & escapeRowFilterLike(getContentPersian(txtsearch.Text).Trim) & "%'  " & _
                                                         "or capmean like '%" & escapeRowFilterLike(getContentPersian(txtsearch.Text)) & "%' "
            End If
            ' The caption count follows the rows left visible by the filter.
            Me.Text = v_capForm & "(" & dgv1.DataSource.DefaultView.Count.ToString.Trim & ")"
        End If
    End Sub

End Class
