''' <summary>
''' Letters (lwplanletter) the current user sent, received or registered; everyone's for user ids
''' of 0 or less. New and edit open frmTaskRefer, whose "save" reloads the list.
''' </summary>
Public Class frmNORVEVIATaskList_Letter
    ''' <summary>
    ''' Rebuilds the grid from lwplanletter with sender, recipient and plan names joined in, newest
    ''' id first, then reapplies the search box through filter. A reload from Refresh, Shown or a
    ''' "save" raised by an open frmTaskRefer therefore keeps the current search. The cursor is
    ''' restored after the Try whether or not loading failed.
    ''' </summary>
    Public Sub loadData()
        Dim l_src As String = Me.Name & ".loadData"
        Try
            WaitCursor(Me)
            Dim l_wc As String = ""
            ' With a user id above 0 the list holds letters where that user is sender, recipient
            ' or registrar; for 0 or less the where clause stays empty and every letter is listed.
            If g_UserCurr.UserId > 0 Then
                l_wc = " where l.f_aipuserid_sender=" & g_UserCurr.UserId.ToString.Trim & " or l.f_aipuserid_rec=" & g_UserCurr.UserId.ToString.Trim &
                       " or l.f_aipuserid_reg=" & g_UserCurr.UserId.ToString.Trim
            End If
            ' The isnull wrappers turn missing names into text: a letter with no recipient gets
            ' urC of a single space (''+' '+''), which filter can still test with like.
            Dim l_dt As DataTable = getDT("select l.id,l.no1,l.caption,l.date1,isnull(p.caption,'') plnC," &
                                          "isnull(us.lname,'')+' '+isnull(us.fname,'') usC,isnull(ur.lname,'')+' '+isnull(ur.fname,'') urC," &
                                          "l.regdate,l.regtime,isnull(l.viewdate,'') viewdate from lwplanletter l " &
                                          "left join NORVEVIAUser us on us.id=l.f_aipuserid_sender left join NORVEVIAUser ur on ur.id=l.f_aipuserid_rec " &
                                          "left join lwplan p on p.id=l.f_lwplanid " & l_wc & " order by l.id desc", l_src & ".getLetters.usrId." & g_UserCurr.UserId.ToString.Trim)
            l_dt.DefaultView.AllowDelete = False : l_dt.DefaultView.AllowEdit = False : l_dt.DefaultView.AllowNew = False
            dgv1.DataSource = l_dt
            filter()
        Catch ex As Exception
            showErrorMSG(ex, "خطا در دريافت ليست مکاتبات")
        End Try
        DefCursor(Me)
    End Sub

    ''' <summary>
    ''' Escapes the search text for a RowFilter like and keeps rows whose caption, no1, urC or usC
    ''' contains it; one match among the four is enough, and blank text clears the filter. With no
    ''' table bound yet it does nothing.
    ''' </summary>
    Private Sub filter()
        Dim l_dt As DataTable = dgv1.DataSource
        If l_dt Is Nothing Then Exit Sub
        Dim l_s As String = escapeRowFilterLike(txtsearch.Text.Trim)
        l_dt.DefaultView.RowFilter = IIf(l_s.Equals(""), "", "caption like '%" & l_s & "%' or no1 like '%" & l_s & "%' or urC like '%" & l_s & "%' or usC like '%" & l_s & "%'")
    End Sub

    ''' <summary>
    ''' Each call builds a new editor in the same MDI parent and hooks its Action to fENT_Action, so
    ''' every open editor reloads this list when it saves.
    ''' </summary>
    Private Function getFrmENT() As frmTaskRefer
        Dim l_f As New frmTaskRefer
        l_f.MdiParent = Me.MdiParent
        l_f.v_callerName = Me.Name & "."
        AddHandler l_f.Action, AddressOf fENT_Action
        Return l_f
    End Function

    Private Sub fENT_Action(ByRef a_sender As Object, ByVal a_request As String)
        If a_request.Equals("save") Then loadData()
    End Sub

    Private Sub btnNew_Click(sender As Object, e As EventArgs) Handles btnNew.Click
        Dim l_f As frmTaskRefer = getFrmENT()
        l_f.newForm()
        l_f.Show()
    End Sub

    Private Sub btnEdit_Click(sender As Object, e As EventArgs) Handles btnEdit.Click
        Dim l_dt As DataTable = dgv1.DataSource
        If l_dt Is Nothing OrElse dgv1.CurrentCell Is Nothing OrElse dgv1.CurrentCell.RowIndex < 0 Then Exit Sub
        Try
            Dim l_f As frmTaskRefer = getFrmENT()
            l_f.Show()
            ' The grid shows the table's DefaultView, so the id is read through DefaultView at the
            ' current row index; reading Rows instead would give the wrong letter once a search
            ' hides rows.
            l_f.editForm(CInt(l_dt.DefaultView(dgv1.CurrentCell.RowIndex)("id")))
        Catch ex As Exception
            showErrorMSG(ex, "خطا در نمايش نامه")
        End Try
    End Sub

    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        loadData()
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub txtsearch_TextChanged(sender As Object, e As EventArgs) Handles txtsearch.TextChanged
        filter()
    End Sub

    Private Sub frmNORVEVIATaskList_Letter_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        loadData()
    End Sub

    Private Sub frmNORVEVIATaskList_Letter_Load(sender As Object, e As EventArgs) Handles Me.Load
        g_UserCurr.setTrustyFormCTLs(Me, Me.Name)
        g_UserCurr.setTrustyFormMenues(Me, Me.Name)
    End Sub
End Class
