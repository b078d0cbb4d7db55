''' <summary>
''' Defines the subject-plan structure (lwplan): a tree of all plans; a plan's caption and
''' description are edited in place, a child is added under the selected plan (or a root plan when
''' none is selected), and a plan without children is deleted.
''' </summary>
Public Class frmPlanManager
    ''' <summary>The plan a save inserts under when v_isNew is True; 0 means a root plan.</summary>
    Private v_parent As PlanNode = Nothing
    ''' <summary>
    ''' Only startNew sets this to True. Both init and selecting a tree node clear it, so picking a
    ''' node after New turns the next save into an update of that node.
    ''' </summary>
    Private v_isNew As Boolean = False

    ''' <summary>Reloads the tree from lwplan.</summary>
    Public Sub init()
        WaitCursor(Me)
        Try
            ' The isnull defaults give root plans an f_parentid of 0, which is the id that
            ' addChilds is first called with. Ordering by caption puts siblings in caption order.
            Dim l_dt As DataTable = getDT("select id,caption,isnull(f_parentid,0) f_parentid,isnull(desc1,'') desc1,isnull(hierarchy,'') hierarchy,isnull(planlevel,1) planlevel,isnull(plantype,1) plantype from lwplan order by planlevel,caption", Me.Name & ".init.getPlans")
            tv1.Nodes.Clear()
            addChilds(l_dt, Nothing, 0)
        Catch ex As Exception
            showErrorMSG(ex, "خطا در دريافت ساختار موضوعي")
        End Try
        v_isNew = False
        DefCursor(Me)
    End Sub

    Private Sub addChilds(ByVal a_dt As DataTable, ByVal a_parent As PlanNode, ByVal a_parentId As Integer)
        ' Each call adds the rows whose parent is a_parentId and then recurses on each row's id.
        ' For example, plan 5 with parent 0 goes to the root and plan 9 with parent 5 goes under
        ' it. A plan whose parent id matches no row is never shown.
        For Each l_row As DataRow In a_dt.Select("f_parentid=" & a_parentId.ToString)
            Dim l_nd As New PlanNode(l_row("id"), l_row("caption").ToString, l_row("f_parentid"), l_row("desc1").ToString, l_row("hierarchy").ToString, l_row("planlevel"), "", l_row("plantype"), "", "")
            If a_parent Is Nothing Then tv1.Nodes.Add(l_nd) Else a_parent.Nodes.Add(l_nd)
            addChilds(a_dt, l_nd, CInt(l_row("id")))
        Next
    End Sub

    Private Sub tv1_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles tv1.AfterSelect
        ' This assignment works because addChilds only adds PlanNode objects to the tree.
        Dim l_nd As PlanNode = e.Node
        txtcaption.Text = l_nd.caption : txtdesc1.Text = l_nd.desc1
        v_isNew = False
    End Sub

    Public Sub startNew(ByVal a_parent As PlanNode)
        v_parent = a_parent : v_isNew = True
        txtcaption.Text = "" : txtdesc1.Text = ""
        txtcaption.Focus()
    End Sub

    Private Sub btnNewChild_Click(sender As Object, e As EventArgs) Handles btnNewChild.Click
        startNew(tv1.SelectedNode)
    End Sub

    Private Sub btnNewRoot_Click(sender As Object, e As EventArgs) Handles btnNewRoot.Click
        startNew(Nothing)
    End Sub

    Public Sub save()
        Dim l_src As String = Me.Name & ".save"
        ' Quotes are doubled because the values are concatenated into SQL text. The caption is
        ' trimmed but the description is not.
        Dim l_cap As String = txtcaption.Text.Trim.Replace("'", "''")
        Dim l_desc As String = txtdesc1.Text.Replace("'", "''")
        If l_cap.Equals("") Then
            showMSG("عنوان را وارد فرماييد", "اطلاعات ناقص است") : Exit Sub
        End If
        If v_isNew Then
            ' These are the values a root plan gets: level 1, type 1 and hierarchy ",".
            Dim l_parentId As Integer = 0, l_level As Integer = 1, l_type As Integer = 1, l_hie As String = ","
            If v_parent IsNot Nothing Then
                l_parentId = v_parent.id : l_level = v_parent.planlevel + 1 : l_type = v_parent.plantype : l_hie = v_parent.hierarchy
                ' A parent with an empty hierarchy gets one built from its id alone. For example,
                ' parent 7 at level 2 gives a child at level 3 with the prefix ",7,".
                If l_hie.Trim.Equals("") Then l_hie = "," & l_parentId.ToString & ","
            End If
            ' Hierarchy is inserted empty because it must end with the new row's id, which is only
            ' known after the insert.
            SQLExecCMD("insert into lwplan (caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values ('" & l_cap & "'," & l_level.ToString & "," & l_type.ToString & "," & l_parentId.ToString & ",'" & l_desc & "','','')", l_src & ".insert.parent." & l_parentId.ToString)
            ' The new id is the largest id with this parent and caption, so the newest row wins
            ' among duplicate captions.
            Dim l_id As String = getDT("select max(id) from lwplan where f_parentid=" & l_parentId.ToString & " and caption='" & l_cap & "'", l_src & ".getNewId").Rows(0)(0).ToString
            ' This appends the new id and a trailing comma. For example, ",3,7," with new id 12
            ' becomes ",3,7,12,".
            SQLExecCMD("update lwplan set hierarchy='" & l_hie & l_id & ",' where id=" & l_id, l_src & ".setHierarchy.id." & l_id)
        ElseIf tv1.SelectedNode IsNot Nothing Then
            ' Editing changes only the caption and description. Level, type, parent and hierarchy
            ' stay as they are.
            SQLExecCMD("update lwplan set caption='" & l_cap & "',desc1='" & l_desc & "' where id=" & CType(tv1.SelectedNode, PlanNode).id.ToString, l_src & ".update.id." & CType(tv1.SelectedNode, PlanNode).id.ToString)
        Else
            Exit Sub
        End If
        ' Reloading rebuilds every node and resets v_isNew, so the new or changed plan appears in
        ' its sorted place.
        init()
    End Sub

    Public Sub delete()
        Dim l_nd As PlanNode = tv1.SelectedNode
        If l_nd Is Nothing Then Exit Sub
        ' Children are counted from the loaded tree, not from the database.
        If l_nd.Nodes.Count > 0 Then
            showMSG("اين شاخه داراي زير شاخه است و قابل حذف نيست", "حذف ممکن نيست") : Exit Sub
        End If
        ' A plan that still has rows in lwlawplan cannot be deleted.
        If getDT("select count(*) from lwlawplan where f_lwplanid=" & l_nd.id.ToString, Me.Name & ".delete.countCoded").Rows(0)(0) > 0 Then
            showMSG("به اين شاخه کدگذاري انجام شده است و قابل حذف نيست", "حذف ممکن نيست") : Exit Sub
        End If
        If MsgBox("آيا از حذف " & l_nd.caption & " مطمئن هستيد؟", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "حذف") <> MsgBoxResult.Yes Then Exit Sub
        SQLExecCMD("delete from lwplan where id=" & l_nd.id.ToString, Me.Name & ".delete.id." & l_nd.id.ToString)
        init()
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Try
            save()
        Catch ex As Exception
            showErrorMSG(ex, "خطا در ثبت")
        End Try
    End Sub

    Private Sub btnDel_Click(sender As Object, e As EventArgs) Handles btnDel.Click
        Try
            delete()
        Catch ex As Exception
            showErrorMSG(ex, "خطا در حذف")
        End Try
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmPlanManager_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Control and menu permissions for the current user are keyed by the form's name.
        g_UserCurr.setTrustyFormCTLs(Me, Me.Name)
        g_UserCurr.setTrustyFormMenues(Me, Me.Name)
    End Sub
End Class
