''' <summary>
''' Shows a read-only grid of terminology rows with a search box that filters them, and keeps the
''' row count in the window caption. Calling init loads the table through loadTerminology, binds it
''' to dgv1, blocks adding and deleting rows in its default view, and sets the caption. Pressing
''' Enter in txtsearch sets a row filter on that view and updates the caption with the filtered
''' count. On load, the current user's permissions are applied to the form's controls and menus.
''' </summary>
Public Class frmNORVEVIATerminology
    Private v_capForm As String = Me.Text
    Private Sub loadTerminology()
        Dim DTSource As DataTable
        DTSource = NORVEVIATanghihCommon.getTerminologiDT(Me.Name & ".loadTerminology")
        DTSource.DefaultView.AllowDelete = False
        DTSource.DefaultView.AllowNew = False

        ' The base caption is kept once, so reloading gives "Terms(120)" rather than
        ' "Terms(120)(120)".
        If v_capForm = "" Then v_capForm = Me.Text
        dgv1.DataSource = DTSource
        Me.Text = v_capForm & "(" & DTSource.Rows.Count.ToString.Trim & ")"
    End Sub

    Private Sub txtsearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtsearch.KeyPress

        ' Searching before init has loaded data does nothing.
        If dgv1.DataSource Is Nothing Then Return
        If Asc(e.KeyChar) = Keys.Enter Then
            If txtsearch.Text.Trim.Equals("") Then
                dgv1.DataSource.DefaultView.RowFilter = ""
            Else
                ' Both the typed text and its getContentPersian form are matched in Word or
                ' Detail, after escaping for the LIKE pattern.
                dgv1.DataSource.DefaultView.RowFilter = "Word like '%" & escapeRowFilterLike(txtsearch.Text.Trim) & "%' " &
                    " or Detail like '%" & escapeRowFilterLike(txtsearch.Text) & "%' " & _
                    "or Word like '%" & escapeRowFilterLike(getContentPersian(txtsearch.Text).Trim) & "%' " & _
                    " or Detail like '%" & escapeRowFilterLike(getContentPersian(txtsearch.Text)) & "%' "

            End If
            Me.Text = v_capForm & "(" & dgv1.DataSource.DefaultView.Count.ToString.Trim & ")"
        End If
    End Sub

    Private Sub frmNORVEVIATerminology_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            g_UserCurr.setTrustyFormCTLs(Me, Me.Name)
            g_UserCurr.setTrustyFormMenues(Me, Me.Name)
        Catch ex As Exception
            MsgBox("خطا در دسترسي ها!!!" & vbCrLf & "جهت جلوگيري از مشکلات حتما به مدير سامانه اطلاع دهيد" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "")
        End Try
    End Sub

    Public Sub init()
        WaitCursor(Me)
        Try
            loadTerminology()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "")
        End Try
        DefCursor(Me)
    End Sub

    Private Sub txtsearch_TextChanged(sender As Object, e As EventArgs) Handles txtsearch.TextChanged

    End Sub
End Class
