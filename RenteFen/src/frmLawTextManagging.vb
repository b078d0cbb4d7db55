''' <summary>
''' Lists law records in a grid and turns each one into an HTML text, built by merging its section
''' rows with their log rows. That text is either inserted into lwlawtext or previewed in the
''' browser control. convertLawTextFirst fills dgv, and it can also convert every row.
''' btnConvertFromGrid converts the rows already in the grid and logs each failure on its own. The
''' context-menu handlers open related forms using the selected row's id and caption. Progress
''' captions are built on v_frmCap, which Load sets. getLawTextFirst returns text with its quotes
''' doubled, so callers can embed it in SQL and the preview has to undo that.
''' </summary>
Public Class frmLawTextManagging
    Private Sub btnConvertLawText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConvertLawText.Click
        ' DefCursor sits outside the Try, so the cursor is restored even after an error has been
        ' shown.
        WaitCursor(Me)
        Try
            convertLawTextFirst(False)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "بروز خطا")
        End Try
        DefCursor(Me)
    End Sub
    ''' <summary>
    ''' Makes one paragraph per section, in textorder then stateno order. A section that has log
    ''' rows uses the log row with the lowest stateno; otherwise it uses its own text. Statuses 6,
    ''' 16 and 11 give an empty paragraph. For example, if section 5 has log rows with n=2 and n=1,
    ''' the text from the n=1 row is used.
    ''' </summary>
    Public Function getLawTextFirst(ByVal a_lwlawId As Decimal, ByVal a_lwPhaseId As Decimal, ByVal a_lawCap As String, ByVal a_prefAct As String, Optional ByVal a_showHeader As Boolean = False) As String
        ' Each query gets this prefix plus its own label as getDT's second argument.
        Dim l_prefAct As String = a_prefAct & "getLawTextFirst."
		' DoEvents lets the new caption repaint before the blocking query runs.
		If a_showHeader Then
			Me.Text = v_frmCap & " : بارگذاري متن مصوبه شناسه " & a_lwlawId.ToString.Trim & " ، لطفا منتظر بمانيد....    " & a_lawCap
			Application.DoEvents()
		End If
        Dim l_dtSec As DataTable = getDT("select id , sectiontext s,textorder o ,stateno n,F_CMBASETABLEID_SECTIONSTATUS st from NORVEVIALawDCIT.dbo.lwsection where f_lwlawid=" & a_lwlawId.ToString.Trim & " order by textorder,stateno", l_prefAct & "getDTSecOfLawID" & a_lwlawId.ToString.Trim)
		If a_showHeader Then
			Me.Text = v_frmCap & " : بارگذاري پرده هاي زماني مصوبه شناسه " & a_lwlawId.ToString.Trim & " ، لطفا منتظر بمانيد....    " & a_lawCap
			Application.DoEvents()
		End If
        ' A phase id of 0 drops the phase filter, so every log row of the law is read. Callers
        ' pass pii, which the list query sets to 0 when the law has no phase.
        Dim l_dtSecLog As DataTable = getDT("select f_lwsectionid i,sectiontext s,F_CMBASETABLEID_SECTIONSTATUS st,stateno n from NORVEVIALawDCIT.dbo.lwsectionlog where f_lwlawid=" & a_lwlawId.ToString.Trim & IIf(a_lwPhaseId = 0, "", " AND F_LWPHASEID=" & a_lwPhaseId.ToString.Trim).ToString & " order by f_lwsectionid,stateno", l_prefAct & "getDTSecLogOfLawID" & a_lwlawId.ToString.Trim & ".lwPhaseID" & a_lwPhaseId.ToString.Trim)
        ' The sort is set once here. The row filter changes for each section inside the loop, and
        ' the view applies both together.
        l_dtSecLog.DefaultView.Sort = "n"
        Dim l_html As Text.StringBuilder = New Text.StringBuilder("<html><body dir=""rtl"">")
		For Each l_rwS As DataRow In l_dtSec.Rows
			l_dtSecLog.DefaultView.RowFilter = "i=" & l_rwS.Item("id").ToString.Trim
			l_html.Append("<p>")
			If l_dtSecLog.DefaultView.Count > 0 Then
				' If the first log row has one of these statuses, the paragraph stays empty and
				' the section's own text is not used instead. Comparing Item values with integers
				' relies on late binding.
				If l_dtSecLog.DefaultView.Item(0).Item("st") = 6 OrElse l_dtSecLog.DefaultView.Item(0).Item("st") = 16 OrElse l_dtSecLog.DefaultView.Item(0).Item("st") = 11 Then
				Else
					l_html.Append(l_dtSecLog.DefaultView.Item(0).Item("s").ToString)
				End If
			Else
				If l_rwS.Item("st") = 6 OrElse l_rwS.Item("st") = 16 OrElse l_rwS.Item("st") = 11 Then
				Else
					l_html.Append(l_rwS.Item("s").ToString)
				End If
			End If
			l_html.Append("</p>" & vbCrLf)
		Next
        l_html.Append("</body></html>")
        ' Doubling single quotes lets the result be placed inside an N'...' SQL literal; the
        ' preview reverses this with Replace.
        Return MReplace(l_html.ToString, "'", "''")
    End Function
    ''' <summary>
    ''' With True, this only binds the law list to the grid. With False, it also inserts a converted
    ''' text for every listed row.
    ''' </summary>
    Public Sub convertLawTextFirst(ByVal a_isLoadLawListOnly As Boolean)
        Dim l_prefAct As String = Me.Name & ".convertLawTextFirst."
        Me.Text = v_frmCap & " : بارگذاري فهرست مصوبات ، لطفا منتظر بمانيد...."
        ' lc counts log rows, ll counts sections with status 6/16/11, and lll counts sections with
        ' status 12/13. The left join on lwphase yields one row per law and phase, so a law with
        ' two phases gets two rows and two inserts, while a law with no phase gets one row with
        ' pii 0.
        Dim l_dt As DataTable = getDT("select (select count(*) from NORVEVIALawDCIT.dbo.lwsectionlog g where g.F_LWLAWID=l.ID) lc,(select count(*) from NORVEVIALawDCIT.dbo.lwsection g where g.F_LWLAWID=l.ID and g.F_CMBASETABLEID_SECTIONSTATUS in (6,16,11)) ll,(select count(*) from NORVEVIALawDCIT.dbo.lwsection g where g.F_LWLAWID=l.ID and g.F_CMBASETABLEID_SECTIONSTATUS in (12,13)) lll,l.id , l.caption c , l.approvedatelast d , l.approverdesc a,isnull(p.id,0) pii from NORVEVIALawDCIT.dbo.lwlaw l left join NORVEVIALawDCIT.dbo.lwphase  p  on l.id=p.f_lwlawid where l.islaw<>0 ", l_prefAct & "getDTLawOnly")
        ' The view is read-only, so the grid cannot change the loaded list.
        l_dt.DefaultView.AllowDelete = False
        l_dt.DefaultView.AllowEdit = False
        l_dt.DefaultView.AllowNew = False
        dgv.DataSource = l_dt
        If a_isLoadLawListOnly Then
            Exit Sub
        End If
        Dim rcount As Integer = l_dt.Rows.Count
        Dim irow As Integer = 0
        ' There is no Try inside this loop, so the first failing insert ends it and the exception
        ' reaches the button handler. Rows inserted before that stay in the table.
        For Each l_rw As DataRow In l_dt.Rows
            SQLExecCMD("insert into NORVEVIALawDCIT.dbo.lwlawtext (f_lwlawid,f_lwphaseid,txt) values(" & l_rw.Item("id").ToString.Trim & "," & l_rw.Item("pii").ToString.Trim & ",N'" & getLawTextFirst(l_rw.Item("id"), l_rw.Item("pii"), l_rw.Item("c").ToString, l_prefAct) & "') ", l_prefAct & "InsertLawTextInlwlawtextTbl.lwID" & l_rw.Item("id").ToString.Trim)
            irow += 1
            ' The count goes into the caption after each row, and DoEvents keeps the window
            ' responsive during the long loop.
            Me.Text = v_frmCap & " تعداد  " & irow.ToString.Trim & " کانورت شده از  " & rcount.ToString.Trim
            Application.DoEvents()
        Next
        Me.Text = v_frmCap & " تعداد  " & irow.ToString.Trim & " کانورت شده از  " & rcount.ToString.Trim & " خاتمه عمليات "
        Application.DoEvents()
    End Sub
    Private v_frmCap As String = Me.Text
    Private Sub frmLawTextManagging_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The caption as it stands at load becomes the base that every progress and header message
        ' is appended to.
        v_frmCap = Me.Text
        Try
            ' If the permission setup fails, a message is shown but the form still opens.
            g_UserCurr.setTrustyFormCTLs(Me, Me.Name)
            g_UserCurr.setTrustyFormMenues(Me, Me.Name)
            Me.dgv.MultiSelect = False
        Catch ex As Exception
            MsgBox("خطا در دسترسي ها!!!" & vbCrLf & "جهت جلوگيري از مشکلات حتما به مدير سامانه اطلاع دهيد" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "")
        End Try
    End Sub

    Private Sub btnLoadLawList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadLawList.Click
        WaitCursor(Me)
        Try
            convertLawTextFirst(True)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "بروز خطا")
        End Try
        DefCursor(Me)
    End Sub

    Private Sub dgv_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgv.CellMouseDoubleClick
        WaitCursor(Me)
        Try
            ' The grid shows the table's DefaultView, so a grid row index addresses the same row
            ' in dt.DefaultView even after the user sorts.
            Dim dt As DataTable = dgv.DataSource
            If dt Is Nothing Then
                Exit Sub
            End If
            If dgv.CurrentCell Is Nothing OrElse dgv.CurrentCell.RowIndex < 0 Then
                Exit Sub
            End If
            Dim r As Integer = dgv.CurrentCell.RowIndex
            ' Replace undoes the quote doubling from getLawTextFirst before the HTML is displayed.
            ' The True argument shows the loading caption while the queries run.
            DisplayHtml(getLawTextFirst(dt.DefaultView.Item(r).Item("id"), dt.DefaultView.Item(r).Item("pii"), dt.DefaultView.Item(r).Item("c"), Me.Name & ".viewLawTextInWB.", True).Replace("''", "'"), wb1, True)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "خطا در بارگذاري متن اوليه مصوبه")
        End Try
        DefCursor(Me)

    End Sub

    Private Sub cmnu1_LawCodofication_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnu1_LawCodofication.Click
        If dgv.CurrentCell Is Nothing Then
            Exit Sub
        End If
        Dim r As Integer = dgv.CurrentCell.RowIndex
        Dim dt As DataTable = dgv.DataSource
        If r < 0 OrElse dt Is Nothing Then
            Exit Sub
        End If
        ' The steps run in this order: the form is shown, its data is loaded, the highlight text
        ' is cleared, it moves to the selected law, and the plan selection is cleared.
        Dim l_frm As New frmNORVEVIAApprovedManagement
        l_frm.v_callerName = Me.Name & ".lwCodific."
        l_frm.MdiParent = g_mdiForm
        l_frm.Show()
        l_frm.loadData()
        l_frm.txtMatnHighlight.Text = ""
        l_frm.gotoLawWithID(dt.DefaultView.Item(r).Item("id"), True)
        l_frm.cmbPlan.SelectedIndex = -1
    End Sub
    ''' <summary>
    ''' Both menu items share this handler; the sender decides which of the two lists is shown.
    ''' </summary>
    Private Sub Cmnu1_ApprovedRelationList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnu1_ApprovedRelationList.Click, cmnu1_ApprovedRelationListEffective.Click
        WaitCursor(Me)
        Try
            showApprovedEffected_EffectiveList(sender Is cmnu1_ApprovedRelationList)
        Catch ex As Exception
            showErrorMSG(ex, "خطا در بارگذاري فرم مصوبات مقدم/موخر")
        End Try
        DefCursor(Me)

    End Sub
    Public Sub showApprovedEffected_EffectiveList(ByVal a_isEffecterList As Boolean)
        If dgv.CurrentCell Is Nothing Then
            Exit Sub
        End If
        Dim r As Integer = dgv.CurrentCell.RowIndex
        Dim dt As DataTable = dgv.DataSource
        If r < 0 OrElse dt Is Nothing Then
            Exit Sub
        End If
        ' Assigning 0 to a String stores "0", which is passed on as the idea flag.
        Dim l_isIdea As String = 0
        NORVEVIATanghihCommon.showEffecter_EffectedList(a_isEffecterList, dt.DefaultView.Item(r).Item("id"), dt.DefaultView.Item(r).Item("c"), l_isIdea, Me.Name & ".showApprovedEffected_EffectiveList.")
    End Sub
    Private Sub Cmnu1_LawAllNaskh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnu1_LawAllNaskh.Click
        If dgv.CurrentCell Is Nothing Then
            Exit Sub
        End If
        Dim r As Integer = dgv.CurrentCell.RowIndex
        Dim dt As DataTable = dgv.DataSource
        If r < 0 OrElse dt Is Nothing Then
            Exit Sub
        End If
        Dim l_isIdea As String = 0
        NORVEVIATanghihCommon.showNaskh(dt.DefaultView.Item(r).Item("id"), 0, dt.DefaultView.Item(r).Item("c").ToString.Trim, "", l_isIdea, Me.Name & ".LawAllNaskh.")
    End Sub

    Private Sub cmnu1_ApprovedRelatedCondid_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnu1_ApprovedRelatedCondid.Click
        If dgv.CurrentCell Is Nothing Then
            Exit Sub
        End If
        Dim r As Integer = dgv.CurrentCell.RowIndex
        Dim dt As DataTable = dgv.DataSource
        If r < 0 OrElse dt Is Nothing Then
            Exit Sub
        End If
        Dim l_frm As New frmNORVEVIAApprovedRelatedCandidate
        l_frm.v_callerName = Me.Name & ".lwRelated."
        Dim l_isIdea As String = 0
        l_frm.loadData(dt.DefaultView.Item(r).Item("id").ToString.Trim, l_isIdea, Me.Name)
        l_frm.MdiParent = g_mdiForm
        l_frm.Show()
    End Sub

    ''' <summary>
    ''' Converts whatever rows the grid currently holds, normally after btnLoadLawList. Unlike
    ''' convertLawTextFirst, it catches each row's failure and carries on with the next row.
    ''' </summary>
    Private Sub btnConvertFromGrid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConvertFromGrid.Click
        Dim l_prefAct As String = Me.Name & ".btnConvertFromGrid."
        If dgv.DataSource Is Nothing Then
            Exit Sub
        End If
        ' The loop walks a copy, so the bound table is not touched while conversion runs.
        Dim dt As DataTable = CType(dgv.DataSource, DataTable).Copy
        Dim rcount As Integer = dt.Rows.Count
        Dim irow As Integer = 0
        For Each l_rw As DataRow In dt.Rows
            Try
                SQLExecCMD("insert into NORVEVIALawDCIT.dbo.lwlawtext (f_lwlawid,f_lwphaseid,txt) values(" & l_rw.Item("id").ToString.Trim & "," & l_rw.Item("pii").ToString.Trim & ",N'" & getLawTextFirst(l_rw.Item("id"), l_rw.Item("pii"), l_rw.Item("c").ToString, l_prefAct) & "') ", l_prefAct & "InsertLawTextInlwlawtextTbl.lwID" & l_rw.Item("id").ToString.Trim)
            Catch ex As Exception
                ' The failure is recorded in lwlawtextErr by two separate inserts, one with the
                ' ids only and one with the message. Each insert has its own empty Catch, so a
                ' failed log write does not stop the other insert or the loop.
                Try
                    SQLExecCMD("insert into NORVEVIALawDCIT.dbo.lwlawtextErr (f_lwlawid,f_lwphaseid) values(" & l_rw.Item("id").ToString.Trim & "," & l_rw.Item("pii").ToString.Trim & ") ", l_prefAct & "LogErrorOfInsertlwlawtext.lwID" & l_rw.Item("id").ToString.Trim)
                Catch exx As Exception

                End Try
                Try
                    ' Quotes in the exception text are doubled so the message fits in the N'...'
                    ' literal.
                    SQLExecCMD("insert into NORVEVIALawDCIT.dbo.lwlawtextErr (f_lwlawid,f_lwphaseid,desc1) values(" & l_rw.Item("id").ToString.Trim & "," & l_rw.Item("pii").ToString.Trim & ",N'" & MReplace(ex.Message, "'", "''") & "') ", l_prefAct & "LogErrorDescOfInsertlwlawtext.lwID" & l_rw.Item("id").ToString.Trim)
                Catch exx As Exception

                End Try
            End Try
            irow += 1
            Me.Text = v_frmCap & " تعداد  " & irow.ToString.Trim & " کانورت شده از  " & rcount.ToString.Trim
			Application.DoEvents()
		Next
		Me.Text = v_frmCap & " تعداد  " & irow.ToString.Trim & " کانورت شده از  " & rcount.ToString.Trim & " خاتمه عمليات "
		Application.DoEvents()
	End Sub

    Private Sub dgv_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellContentClick

    End Sub
End Class
