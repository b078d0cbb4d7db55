''' <summary>
''' Members of parliament (NORVEVIAMajlesMember): name, electoral region, parliament term; list,
''' new, save, delete, in the manner of the parliament terms form.
''' </summary>
Public Class frmNORVEVIAParlimentMember
    Inherits System.Windows.Forms.Form

    Friend WithEvents dgv1 As New DataGridView
    Friend txtcaption As New TextBox
    Friend cmbRegion As New ComboBox
    Friend cmbDuration As New ComboBox
    Friend txtdesc1 As New TextBox
    Friend WithEvents btnNew As New Button
    Friend WithEvents btnSave As New Button
    Friend WithEvents btnDel As New Button
    Friend WithEvents btnClose As New Button
    ''' <summary>-1 means no stored record is loaded: save inserts.</summary>
    Dim v_id As Integer = -1

    Sub New()
        Me.Text = "نمايندگان مجلس" : Me.RightToLeft = RightToLeft.Yes : Me.ClientSize = New Size(700, 480)
        Dim l_pnl As New Panel : l_pnl.Dock = DockStyle.Top : l_pnl.Height = 160
        Dim l_y As Integer = 5
        For Each l_pair As Object() In New Object()() {New Object() {"نام نماينده :", txtcaption}, New Object() {"حوزه انتخابيه :", cmbRegion}, New Object() {"دوره مجلس :", cmbDuration}, New Object() {"توضيحات :", txtdesc1}}
            Dim l_lbl As New Label : l_lbl.Text = l_pair(0) : l_lbl.SetBounds(580, l_y + 3, 100, 20)
            CType(l_pair(1), Control).SetBounds(150, l_y, 420, 22)
            If TypeOf l_pair(1) Is ComboBox Then CType(l_pair(1), ComboBox).DropDownStyle = ComboBoxStyle.DropDownList
            l_pnl.Controls.Add(l_lbl) : l_pnl.Controls.Add(l_pair(1))
            l_y += 28
        Next
        Dim l_x As Integer = 150
        For Each l_btn As Button In New Button() {btnNew, btnSave, btnDel, btnClose}
            l_btn.SetBounds(l_x, 123, 90, 28) : l_x += 95 : l_pnl.Controls.Add(l_btn)
        Next
        btnNew.Text = "جديد" : btnSave.Text = "ثبت" : btnDel.Text = "حذف" : btnClose.Text = "بستن"
        dgv1.Dock = DockStyle.Fill : dgv1.ReadOnly = True : dgv1.AllowUserToAddRows = False
        dgv1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        Me.Controls.Add(dgv1) : Me.Controls.Add(l_pnl)
    End Sub

    Private Function sqlText(ByVal s As String) As String
        Return s.Replace("'", "''")
    End Function

    Sub loadData()
        Try
            If cmbRegion.DataSource Is Nothing Then
                setCombo(cmbRegion, "NORVEVIAMajlesRegion")
                setCombo(cmbDuration, "NORVEVIAMajleDuration")
            End If
            Dim dt As DataTable = getDT("select m.*,isnull(r.caption,'') regionCap,isnull(d.caption,'') durationCap from NORVEVIAMajlesMember m left join NORVEVIAMajlesRegion r on r.id=m.F_NORVEVIAMajlesRegionID left join NORVEVIAMajleDuration d on d.id=m.F_NORVEVIAMajleDurationID order by m.caption", Me.Name & ".loadData.getListAll")
            dt.DefaultView.AllowDelete = False : dt.DefaultView.AllowEdit = False : dt.DefaultView.AllowNew = False
            dgv1.DataSource = dt
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "")
        End Try
    End Sub

    Public Sub newForm()
        txtcaption.Text = "" : cmbRegion.SelectedIndex = -1 : cmbDuration.SelectedIndex = -1 : txtdesc1.Text = ""
        v_id = -1
    End Sub

    Public Sub editForm(ByVal a_row As DataRowView)
        txtcaption.Text = sd(a_row("caption")) : cmbRegion.SelectedValue = a_row("F_NORVEVIAMajlesRegionID") : cmbDuration.SelectedValue = a_row("F_NORVEVIAMajleDurationID") : txtdesc1.Text = sd(a_row("desc1"))
        v_id = a_row("id")
    End Sub

    Public Sub save()
        Dim funcName As String = Me.Name & ".save"
        If txtcaption.Text.Trim.Equals("") Then
            showMSG("نام نماينده را وارد فرماييد", "اطلاعات ناقص است") : Exit Sub
        End If
        Try
            If v_id = -1 Then
                SQLExecCMD("insert into NORVEVIAMajlesMember (caption,F_NORVEVIAMajlesRegionID,F_NORVEVIAMajleDurationID,desc1) values ('" & sqlText(txtcaption.Text.Trim) & "'," & Val(sd(cmbRegion.SelectedValue)).ToString & "," & Val(sd(cmbDuration.SelectedValue)).ToString & ",'" & sqlText(txtdesc1.Text) & "')", funcName & ".insertMember.byUser." & g_UserCurr.usrname)
                v_id = getDT("select max(id) from NORVEVIAMajlesMember where caption like N'" & sqlText(txtcaption.Text.Trim) & "'", funcName & ".getIdNewMember").Rows(0).Item(0)
            Else
                SQLExecCMD("update NORVEVIAMajlesMember set caption='" & sqlText(txtcaption.Text.Trim) & "',F_NORVEVIAMajlesRegionID=" & Val(sd(cmbRegion.SelectedValue)).ToString & ",F_NORVEVIAMajleDurationID=" & Val(sd(cmbDuration.SelectedValue)).ToString & ",desc1='" & sqlText(txtdesc1.Text) & "' where id=" & v_id.ToString, funcName & ".updateMember.byUser." & g_UserCurr.usrname)
            End If
            loadData()
        Catch ex As Exception
            MsgBox("خطا در ثبت اطلاعات" & vbCrLf & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "")
        End Try
    End Sub

    Private Sub del()
        If v_id > -1 Then
            If MsgBox("آيا از حذف " & vbCrLf & txtcaption.Text & vbCrLf & "مطمئن هستيد؟", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "حذف") <> MsgBoxResult.Yes Then Exit Sub
            SQLExecCMD("delete from NORVEVIAMajlesMember where id=" & v_id.ToString, Me.Name & ".del.id." & v_id.ToString)
            loadData()
        End If
        newForm()
    End Sub

    Private Sub dgv1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv1.CellDoubleClick
        If e.RowIndex < 0 Then Exit Sub
        editForm(CType(dgv1.DataSource, DataTable).DefaultView(e.RowIndex))
    End Sub

    Private Sub btnNew_Click(sender As Object, e As EventArgs) Handles btnNew.Click
        newForm()
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        save()
    End Sub

    Private Sub btnDel_Click(sender As Object, e As EventArgs) Handles btnDel.Click
        del()
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
