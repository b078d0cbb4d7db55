''' <summary>
''' Baskets (lwfav) of laws and sections. The ids to add come in txtCaption.Tag (laws) and
''' txtDesc1.Tag (sections) as ",id,id,"; btnSave adds them to the basket chosen in the grid (or
''' makes a new one), btnSaveNew always makes a new one. btnSelect raises Action with
''' "id,,caption" and vp_reqName, a double-click the same with vp_reqName & "load".
''' </summary>
Public Class frmFav
    ''' <summary>
    ''' Raised with a basket id (or the "id,,caption" text) as sender and a request name; after a
    ''' delete the id has already been cleared, so the sender is "".
    ''' </summary>
    Public Event Action(ByRef a_sender As Object, ByVal a_request As String)
    ''' <summary>
    ''' Hold the selected basket's stored ",id,id," lists; saveFav appends the ids from the Tags to
    ''' them unless a new basket is being made.
    ''' </summary>
    Public v_lwlawids As String = ""
    Public v_lwlawsectionids As String = ""
    ''' <summary>
    ''' Filters the grid and is stored in new baskets; 0 lists every basket.
    ''' </summary>
    Public v_lwPlanId As Long = 0
    Public vp_reqName As String = "selected"
    ''' <summary>
    ''' Empty means no basket is chosen: delete, select and double-click then do nothing, and save
    ''' inserts instead of updating.
    ''' </summary>
    Private v_favId As String = ""

    ''' <summary>Baskets of the plan (all baskets when a_planId is not positive).</summary>
    Public Shared Function getFavDT(ByVal a_planId As Long) As DataTable
        ' With a_planId 5 the query gets "where f_lwplanid=@p0"; with 0 the filter is dropped and
        ' the passed value is simply not referenced.
        Return favDT("select * from lwfav" & IIf(a_planId > 0, " where f_lwplanid=@p0", "") & " order by caption", a_planId)
    End Function

    Private Shared Function favDT(ByVal a_sql As String, ParamArray a_vals() As Object) As DataTable
        ' On the internet path the values are written into the SQL text; otherwise they are bound
        ' by position as @p0, @p1…, so the SQL must name them in argument order.
        If v_useInternetDb Then Return getSQLiteNahadDT(quoteParams(a_sql, a_vals), Nothing, "frmFav")
        Dim l_da As System.Data.SQLite.SQLiteDataAdapter = getSQLiteNahadDA(a_sql)
        For l_i As Integer = 0 To a_vals.Length - 1
            l_da.SelectCommand.Parameters.AddWithValue("@p" & l_i, a_vals(l_i))
        Next
        Dim l_dt As New DataTable
        l_da.Fill(l_dt)
        Return l_dt
    End Function

    Private Shared Sub favExec(ByVal a_sql As String, ParamArray a_vals() As Object)
        ' Same split as favDT: inlined text for the internet path, bound parameters otherwise.
        If v_useInternetDb Then
            SQLiteNahadExec(quoteParams(a_sql, a_vals), Nothing, "frmFav")
            Exit Sub
        End If
        Dim l_cmd As System.Data.SQLite.SQLiteCommand = getSQLiteNahadCmd(a_sql)
        For l_i As Integer = 0 To a_vals.Length - 1
            l_cmd.Parameters.AddWithValue("@p" & l_i, a_vals(l_i))
        Next
        l_cmd.ExecuteNonQuery()
    End Sub

    ''' <summary>The remote service takes SQL text only: the values go in quoted.</summary>
    Private Shared Function quoteParams(ByVal a_sql As String, ByVal a_vals() As Object) As String
        ' Working from the highest index down keeps @p1 from matching inside @p10 before @p10 is
        ' replaced. Every value becomes a quoted string, so 5 is written as '5'.
        For l_i As Integer = a_vals.Length - 1 To 0 Step -1
            a_sql = a_sql.Replace("@p" & l_i, "'" & Replace(sd(a_vals(l_i)).ToString, "'", "''") & "'")
        Next
        Return a_sql
    End Function

    Private Sub loadFav()
        dgv1.DataSource = getFavDT(v_lwPlanId)
    End Sub

    Private Sub frmFav_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        g_UserCurr.setTrustyFormCTLs(Me, Me.Name)
        g_UserCurr.setTrustyFormMenues(Me, Me.Name)
        loadFav()
    End Sub

    Private Sub dgv1_SelectionChanged(sender As Object, e As EventArgs) Handles dgv1.SelectionChanged
        ' The grid shows the table's DefaultView, so the current row index is looked up there and
        ' still matches after the user sorts the grid.
        Dim l_dt As DataTable = dgv1.DataSource
        If l_dt Is Nothing OrElse dgv1.CurrentRow Is Nothing OrElse dgv1.CurrentRow.Index < 0 Then Exit Sub
        Dim l_row As DataRowView = l_dt.DefaultView(dgv1.CurrentRow.Index)
        v_favId = l_row("id").ToString.Trim
        txtCaption.Text = sd(l_row("caption")).ToString
        txtDesc1.Text = sd(l_row("desc1")).ToString
        v_lwlawids = sd(l_row("lwlawids")).ToString
        v_lwlawsectionids = sd(l_row("lwlawsectionids")).ToString
    End Sub

    Private Sub btnNew_Click(sender As Object, e As EventArgs) Handles btnNew.Click
        v_favId = "" : v_lwlawids = "" : v_lwlawsectionids = ""
        txtCaption.Text = "" : txtDesc1.Text = ""
        txtCaption.Focus()
    End Sub

    ''' <summary>Joins two ",id,id," lists into one.</summary>
    Private Function joinIds(ByVal a_ids As String, ByVal a_add As String) As String
        a_ids = sd(a_ids).ToString.Trim : a_add = sd(a_add).ToString.Trim
        ' A list of length 0 or 1 counts as empty. joinIds(",3,", ",7,") gives ",3,7,"; two empty
        ' lists give ","; duplicates are kept, so ",3," joined with ",3," gives ",3,3,".
        If a_ids.Length <= 1 Then Return IIf(a_add.Length <= 1, ",", a_add)
        If a_add.Length <= 1 Then Return a_ids
        Return a_ids.TrimEnd(","c) & "," & a_add.TrimStart(","c)
    End Function

    Private Sub saveFav(ByVal a_isNew As Boolean)
        If txtCaption.Text.Trim.Equals("") Then
            MsgBox("عنوان سبد را وارد نماييد", MsgBoxStyle.Critical)
            Exit Sub
        End If
        ' A new basket ignores the stored list and starts from the Tag ids only.
        Dim l_laws As String = joinIds(IIf(a_isNew, "", v_lwlawids), sd(txtCaption.Tag))
        ' one section entry per law: with no sections given, -1 (the whole law) for each law
        Dim l_secs As String = joinIds(IIf(a_isNew, "", v_lwlawsectionids), IIf(sd(txtDesc1.Tag).ToString.Trim.Length <= 1, System.Text.RegularExpressions.Regex.Replace(sd(txtCaption.Tag).ToString, "[^,]+", "-1"), sd(txtDesc1.Tag)))
        Try
            ' An update needs a selected basket; otherwise a new row is inserted.
            If a_isNew OrElse v_favId.Equals("") Then
                favExec("insert into lwfav (caption,desc1,lwlawids,lwlawsectionids,f_lwplanid) values (@p0,@p1,@p2,@p3,@p4)",
                        txtCaption.Text.Trim, txtDesc1.Text.Trim, l_laws, l_secs, v_lwPlanId)
            Else
                favExec("update lwfav set caption=@p0,desc1=@p1,lwlawids=@p2,lwlawsectionids=@p3 where id=@p4",
                        txtCaption.Text.Trim, txtDesc1.Text.Trim, l_laws, l_secs, CLng(v_favId))
            End If
            ' Clearing the Tags stops a second save from appending the same ids again.
            txtCaption.Tag = "" : txtDesc1.Tag = ""
            loadFav()
            RaiseEvent Action(v_favId, "saved")
        Catch ex As Exception
            showErrorMSG(ex, "خطا در ثبت سبد")
        End Try
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        saveFav(False)
    End Sub

    Private Sub btnSaveNew_Click(sender As Object, e As EventArgs) Handles btnSaveNew.Click
        saveFav(True)
    End Sub

    Private Sub btnDel_Click(sender As Object, e As EventArgs) Handles btnDel.Click
        If v_favId.Equals("") Then Exit Sub
        ' Any answer other than Yes cancels the delete.
        If MsgBox("سبد """ & txtCaption.Text & """ حذف شود؟", MsgBoxStyle.YesNo + MsgBoxStyle.Question) <> MsgBoxResult.Yes Then Exit Sub
        favExec("delete from lwfav where id=@p0", CLng(v_favId))
        v_favId = ""
        loadFav()
        RaiseEvent Action(v_favId, "deleted")
    End Sub

    Private Sub btnSelect_Click(sender As Object, e As EventArgs) Handles btnSelect.Click
        If v_favId.Equals("") Then Exit Sub
        ' For basket 12 captioned "Tax" the sender is "12,,Tax".
        RaiseEvent Action(v_favId & ",," & txtCaption.Text, vp_reqName)
    End Sub

    Private Sub dgv1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv1.CellDoubleClick
        If e.RowIndex < 0 OrElse v_favId.Equals("") Then Exit Sub
        ' A negative row index is the header row, which does not pick a basket.
        RaiseEvent Action(v_favId & ",," & txtCaption.Text, vp_reqName & "load")
    End Sub
End Class
