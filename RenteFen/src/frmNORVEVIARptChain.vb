''' <summary>
''' Statistics from the whole to the parts: the plans of a level with the number of sections coded
''' under each (its whole subtree, deleted codes left out); double-clicking a plan goes to its
''' children, or, for a plan without children, to the laws coded to it; double-clicking a law opens
''' it in the codification form. Back returns one level.
''' </summary>
Public Class frmNORVEVIARptChain
    Public v_callerName As String = ""
    ''' <summary>The plans opened so far, the last one being the plan shown; empty at the root.</summary>
    Private v_path As New List(Of String())
    Private v_isLawLevel As Boolean = False

    Public Sub init(ByVal a_callerName As String)
        v_callerName = a_callerName
        v_path.Clear()
        showLevel()
    End Sub

    Private Function currPlanId() As String
        If v_path.Count = 0 Then Return "0"
        Return v_path(v_path.Count - 1)(0)
    End Function

    Private Sub showLevel()
        Dim l_src As String = v_callerName & Me.Name & ".showLevel.plnId." & currPlanId()
        WaitCursor(Me)
        Try
            Dim l_caps As String = ""
            For Each l_p As String() In v_path
                l_caps &= IIf(l_caps.Equals(""), "", " / ") & l_p(1)
            Next
            lblPath.Text = l_caps
            Dim l_dt As DataTable = getDT("select id,caption c from lwplan where isnull(f_parentid,0)=" & currPlanId() & " order by caption", l_src & ".getChilds")
            v_isLawLevel = (l_dt.Rows.Count = 0 AndAlso v_path.Count > 0)
            If v_isLawLevel Then
                l_dt = getDT("select l.id,l.caption c,l.APPROVEDATELast d,count(*) n from lwlawplan lp inner join lwsectionf s on s.id=lp.f_lwlawsecid " &
                             "inner join lwlaw l on l.id=s.f_lwlawid where lp.recstate<>-1 and lp.f_lwplanid=" & currPlanId() &
                             " group by l.id,l.caption,l.APPROVEDATELast order by l.caption", l_src & ".getLaws")
            Else
                l_dt.Columns.Add("n", GetType(Long))
                For Each l_row As DataRow In l_dt.Rows
                    l_row("n") = CLng(getDT("select count(*) from lwlawplan where recstate<>-1 and f_lwplanid in (select id from lwplan where hierarchy like '%," & Val(l_row("id")).ToString & ",%' or id=" & Val(l_row("id")).ToString & ")", l_src & ".count.plnId." & l_row("id").ToString).Rows(0)(0))
                Next
            End If
            l_dt.DefaultView.AllowDelete = False : l_dt.DefaultView.AllowEdit = False : l_dt.DefaultView.AllowNew = False
            dgv1.DataSource = l_dt
            If dgv1.Columns.Contains("id") Then
                dgv1.Columns("id").Visible = False
                dgv1.Columns("c").HeaderText = IIf(v_isLawLevel, "عنوان مصوبه", "ساختار موضوعي")
                dgv1.Columns("n").HeaderText = "تعداد کدگذاري"
            End If
        Catch ex As Exception
            showErrorMSG(ex, "خطا در دريافت آمار")
        End Try
        DefCursor(Me)
    End Sub

    Private Sub dgv1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv1.CellDoubleClick
        openRow(e.RowIndex)
    End Sub

    ''' <summary>Goes one level down from row a_rowIndex, or opens its law.</summary>
    Public Sub openRow(ByVal a_rowIndex As Integer)
        If dgv1.DataSource Is Nothing OrElse a_rowIndex < 0 Then Exit Sub
        Dim l_row As DataRowView = CType(dgv1.DataSource, DataTable).DefaultView(a_rowIndex)
        If v_isLawLevel Then
            NORVEVIATanghihCommon.showCodification(l_row("id").ToString, currPlanId(), v_callerName & Me.Name & ".")
        Else
            v_path.Add(New String() {l_row("id").ToString, l_row("c").ToString})
            showLevel()
        End If
    End Sub

    Private Sub btnBack_Click(sender As Object, e As EventArgs) Handles btnBack.Click
        If v_path.Count = 0 Then Exit Sub
        v_path.RemoveAt(v_path.Count - 1)
        showLevel()
    End Sub

    Private Sub frmNORVEVIARptChain_Load(sender As Object, e As EventArgs) Handles Me.Load
        g_UserCurr.setTrustyFormCTLs(Me, Me.Name)
        g_UserCurr.setTrustyFormMenues(Me, Me.Name)
    End Sub
End Class
