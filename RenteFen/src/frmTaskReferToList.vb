''' <summary>
''' Shows letter referrals in a grid, with a visible-row count, a text search and buttons that open
''' an entry form to view a referral or to add a child referral. loadData queries referrals joined
''' to their letter, their sender, receiver and registrar users and the letter's plan, then binds
''' the resulting DataTable to dgv1. That DataTable's DefaultView is the shared state: the count,
''' the search filter and both buttons read it, and the buttons map the grid's current row index
''' onto it. Entry forms built by getFrmENT raise Action, and a "save" request reloads the list
''' through loadData.
''' </summary>
Public Class frmTaskReferToList
    Private Sub btnExit_Click(sender As System.Object, e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub showDGVCNT()
        ' The box is set to "0" first, so if the grid has no table the swallowed exception leaves
        ' 0 showing. Counting DefaultView rows means the number follows any RowFilter. DoEvents
        ' lets the box repaint before work continues.
        Try
            Dim dt As DataTable = dgv1.DataSource
            txtCNT.Text = "0"
            txtCNT.Text = dt.DefaultView.Count.ToString.Trim
            Application.DoEvents()
        Catch ex As Exception
        End Try
    End Sub

    Public Sub loadData()
        ' Passed to getDT as a label, with a suffix that names the query branch.
        Dim cMthName As String = Me.Name & ".loadLetterList"
        Dim dt As DataTable
        Try
            WaitCursorMDI()
            WaitCursor(Me)


            ' A positive UserId with a user name other than the one literal sees only referrals
            ' where they are the sender, receiver or registrar. Any other case, such as UserId 0,
            ' sees every referral. The column aliases (id, li, usC, urC, no1, plnC, lc, ac, ld,
            ' rd) are read by the handlers and the search filter below.
            If g_UserCurr.UserId > 0 AndAlso Not g_UserCurr.usrname.Equals("archiveadmin") Then
                ' Sender and receiver are inner joins, so a referral without a matching user row
                ' for either is left out. Registrar and plan are left joins, so a missing plan
                ' yields an empty plnC. Rows are newest referral id first.
                dt = getDT("select r.id,l.id li," _
                        & "r.regdate rd , r.regtime rt " _
                        & ",isnull(r.estimatedate1,'')+' '+isnull(r.estimatetime1,'') et1  " _
                        & ",isnull(r.estimatedate2,'')+' '+isnull(r.estimatetime2,'') et2  " _
                        & ",isnull(r.estimatedate3,'')+' '+isnull(r.estimatetime3,'') et3  " _
                         & ",isnull(r.viewdatelast,'')+' '+isnull(r.viewtimelast,'') vt  " _
                         & ",isnull(actioncaption,'') ac,isnull(r.acttime,'') at1 " _
                         & ",    l.no1,l.caption lc,l.date1 ld, " _
                        & "isnull(us.lname,'') + ' ' + isnull(us.fname,'') + ' ( '+us.usrname+' ) ' usC, " _
                        & "isnull(ur.lname,'') + ' ' + isnull(ur.fname,'') + ' ( '+ur.usrname+' ) ' urC , " _
                        & "isnull(uu.lname,'') + ' ' + isnull(uu.fname,'') + ' ( '+uu.usrname+' ) ' uuC," _
                        & "isnull(p.caption,'') plnC  " _
                        & "from lwplanletterrefer r inner join lwplanletter l on r.f_lwplanletterid=l.id " _
                        & "inner join  NORVEVIAUser us on us.id=r.f_aipuserid_sender " _
                        & "inner join NORVEVIAUser ur on ur.id=r.f_aipuserid_rec " _
                        & "left join NORVEVIAUser uu on uu.id=r.f_aipuserid_reg  " _
                        & "left join lwplan p on p.id=l.f_lwplanid  " _
                        & "where r.f_aipuserid_sender=" & g_UserCurr.UserId.ToString.Trim _
                        & " or r.f_aipuserid_rec=" & g_UserCurr.UserId.ToString.Trim _
                        & " or r.f_aipuserid_reg=" & g_UserCurr.UserId.ToString.Trim _
                        & "  order by   r.id desc , l.date1 desc,us.lname,ur.lname,us.fname,ur.fname,us.usrname,ur.usrname" _
                        , cMthName & ".getLetterReferOfUsrID" & g_UserCurr.UserId.ToString.Trim)
            Else
                dt = getDT("select r.id,l.id li," _
                         & "r.regdate rd , r.regtime rt " _
                         & ",isnull(r.estimatedate1,'')+' '+isnull(r.estimatetime1,'') et1  " _
                         & ",isnull(r.estimatedate2,'')+' '+isnull(r.estimatetime2,'') et2  " _
                         & ",isnull(r.estimatedate3,'')+' '+isnull(r.estimatetime3,'') et3  " _
                         & ",isnull(r.viewdatelast,'')+' '+isnull(r.viewtimelast,'') vt  " _
                         & ",isnull(actioncaption,'') ac,isnull(r.acttime,'') at1  " _
                         & ",    l.no1,l.caption lc,l.date1 ld, " _
                        & "isnull(us.lname,'') + ' ' + isnull(us.fname,'') + ' ( '+us.usrname+' ) ' usC, " _
                        & "isnull(ur.lname,'') + ' ' + isnull(ur.fname,'') + ' ( '+ur.usrname+' ) ' urC , " _
                        & "isnull(uu.lname,'') + ' ' + isnull(uu.fname,'') + ' ( '+uu.usrname+' ) ' uuC," _
                        & "isnull(p.caption,'') plnC  " _
                         & "from lwplanletterrefer r inner join lwplanletter l on r.f_lwplanletterid=l.id " _
                        & "inner join  NORVEVIAUser us on us.id=r.f_aipuserid_sender " _
                        & "inner join NORVEVIAUser ur on ur.id=r.f_aipuserid_rec " _
                        & "left join NORVEVIAUser uu on uu.id=r.f_aipuserid_reg  " _
                        & "left join lwplan p on p.id=l.f_lwplanid  " _
                        & " order by   r.id desc , l.date1 desc,us.lname,ur.lname,us.fname,ur.fname,us.usrname,ur.usrname" _
                       , cMthName & ".getLetterReferListAll")

            End If

            ' The view refuses edits, deletes and new rows, so the bound grid stays read-only.
            dt.DefaultView.AllowDelete = False
            dt.DefaultView.AllowEdit = False
            dt.DefaultView.AllowNew = False

            ' Binding a new table drops any RowFilter set earlier, even though the search box
            ' keeps its text.
            dgv1.DataSource = dt

            showDGVCNT()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
        ' Cursors are restored after the Try, so they reset on success and on error alike.
        DefCursor(Me)
        DefCursorMDI()
    End Sub

    Private Sub btnEdit_Click(sender As System.Object, e As System.EventArgs) Handles btnEditViewRefer.Click
        Try
            Dim dt As DataTable = dgv1.DataSource


            If dt Is Nothing OrElse dgv1.CurrentCell Is Nothing Then
                Return
            End If

            ' The grid is bound to the view, so its row index selects the same row in DefaultView,
            ' with any filter applied.
            Dim index As Integer = dgv1.CurrentCell.RowIndex
            If index < 0 Then
                Return
            End If


            Dim id As Integer = dt.DefaultView.Item(index)!id

            Dim fENT As frmNORVEVIATaskReferTo = getFrmENT()
            fENT.Show()
            ' The form is shown before editForm loads the selected referral id into it.
            fENT.editForm(id, True)


        Catch ex As Exception
            MsgBox("ويرايش اطلاعات با مشکل مواجه شد" & vbCrLf _
                   & ex.Message, MsgBoxStyle.Critical)
        End Try

    End Sub

    Private Sub btnNewReferTo_Click(sender As System.Object, e As System.EventArgs) Handles btnNewReferTo.Click
        Dim dt As DataTable = dgv1.DataSource
        If dt Is Nothing OrElse dgv1.CurrentCell Is Nothing Then
            Return
        End If
        Dim index As Integer = dgv1.CurrentCell.RowIndex
        If index < 0 Then
            Return
        End If


        ' The selected referral becomes the parent of the new one, and its letter id (li) is
        ' carried over.
        Dim parentID As Integer = dt.DefaultView.Item(index)!id
        WaitCursorMDI()
        WaitCursor(Me)
        Try

            Dim fENT As frmNORVEVIATaskReferTo = getFrmENT()
            WaitCursor(fENT)
            ' newForm runs before Show. The parent, letter and sender fields are set afterwards,
            ' which leaves the sender combo preset to the current user.
            fENT.newForm()
            fENT.Show()
            fENT.v_parentid = parentID.ToString.Trim
            fENT.v_letterId = dt.DefaultView.Item(index)!li.ToString.Trim
            fENT.cmbUserSender.SelectedValue = g_UserCurr.UserId.ToString
            ' Only the refer part of the form is usable for a new referral. The response group
            ' stays disabled.
            fENT.grpRefer.Enabled = True
            fENT.grpResponse.Enabled = False
            fENT.btnPlanReferSave.Enabled = True

            DefCursor(fENT)
        Catch ex As Exception
        End Try
        DefCursor(Me)
        DefCursorMDI()
    End Sub

    ''' <summary>
    ''' Each call makes a separate MDI child form, so several entry forms can be open at once. Each
    ''' one is wired to refresh this list.
    ''' </summary>
    Private Function getFrmENT() As frmNORVEVIATaskReferTo
        Dim fENT As New frmNORVEVIATaskReferTo

        fENT.MdiParent = g_mdiForm

        AddHandler fENT.Action, AddressOf fENT_Action
        Return fENT
    End Function

    Private Sub fENT_Action(ByRef a_sender As Object, ByVal a_request As String)

        ' Only "save" is acted on. Any other request string is ignored.
        Select Case a_request
            Case "save"
                loadData()

        End Select
    End Sub

    Private Sub frmTaskReferToList_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Try
            ' Per-user settings are applied to controls and menus, keyed by this form's name. If
            ' that fails, a message is shown and the form still opens.
            g_UserCurr.setTrustyFormCTLs(Me, Me.Name)
            g_UserCurr.setTrustyFormMenues(Me, Me.Name)

        Catch ex As Exception
            MsgBox("خطا در دسترسي ها!!!" & vbCrLf _
             & "جهت جلوگيري از مشکلات حتما به مدير سامانه اطلاع دهيد" & vbCrLf _
            & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub txtsearch_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtsearch.KeyPress
        ' Only Enter (character code 13) triggers a search. Other keys just type into the box.
        If Asc(e.KeyChar) <> Keys.Enter Then
            Return
        End If
        filterUser()
    End Sub

    Public Sub filterUser()
        Dim search As String = txtsearch.Text.Trim
        Dim dt As DataTable = dgv1.DataSource


        If dt Is Nothing Then
            Return
        End If

        ' An empty search clears the filter, so every loaded row shows again.
        If search.Equals("") Then
            dt.DefaultView.RowFilter = ""
            showDGVCNT()
            Return
        End If


        ' Each column is matched against both the typed text and its getPersianAlphabetic form,
        ' each escaped for LIKE. For example, "12" gives conditions such as usC like '%12%' or usC
        ' like '%<converted>%'.
        Dim searchAlphabetic As String = escapeRowFilterLike(getPersianAlphabetic(search))
        search = escapeRowFilterLike(search)
        ' The eight column groups are joined with OR, so a row stays visible if any of these
        ' columns contains either form of the text.
        Dim filter As String = " (usC like '%" & search & "%' or usC like '%" & searchAlphabetic & "%') "

        filter &= " or (urC like '%" & search & "%' or urC like '%" & searchAlphabetic & "%') "
        filter &= " or (no1 like '%" & search & "%' or no1 like '%" & searchAlphabetic & "%') "

        filter &= " or (plnC like '%" & search & "%' or plnC like '%" & searchAlphabetic & "%') "
        filter &= " or (lc like '%" & search & "%' or lc like '%" & searchAlphabetic & "%') "
        filter &= " or (ac like '%" & search & "%' or ac like '%" & searchAlphabetic & "%') "
        filter &= " or (ld like '%" & search & "%' or ld like '%" & searchAlphabetic & "%') "
        filter &= " or (rd like '%" & search & "%' or rd like '%" & searchAlphabetic & "%') "

        ' The filter applies to the view, so the grid and the count update at once.
        dt.DefaultView.RowFilter = filter
        showDGVCNT()
    End Sub
End Class
