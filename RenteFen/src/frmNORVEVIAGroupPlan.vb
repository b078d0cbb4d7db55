''' <summary>
''' Shows the plans as a tree of checkboxes for one group, ticks those already linked to it in
''' NORVEVIAGroup_lwplan, and writes changes back as inserts and deletes. showForm sets the group
''' id, loads the group's current links, then builds the tree recursively from the lowest plan level
''' that has rows. v_planIds is a comma-delimited list of ticked plan ids, filled while the tree is
''' built and kept current by AfterCheck. save compares the ticked nodes and v_planIds with the
''' loaded links and runs the result as one transaction. showForm must run before save, because the
''' links table is loaded only there.
''' </summary>
Public Class frmNORVEVIAGroupPlan
    Public Event Action(ByRef a_sender As Object, ByVal a_request As String)
    Private v_dtGroupPlan As DataTable
    Private v_planIds As String = ""
    Public v_planState As Integer = 0
    Public v_groupId As Long = 0

    Private Sub loadLawPlanDT()
        Dim l_formName As String = Me.Name & ".loadLawPlanDT.GroupID" & v_groupId.ToString.Trim
        v_dtGroupPlan = getDT("select * from NORVEVIAGroup_lwplan where F_NORVEVIAGroupID=" & v_groupId.ToString.Trim, l_formName)
        ' Sorting on f_lwplanid makes DefaultView.Find search by plan id, which the tree build and
        ' saveSelectedNods rely on.
        v_dtGroupPlan.DefaultView.Sort = "f_lwplanid"
    End Sub
    Private Sub getPlanTree(ByVal a_dt As DataTable, ByRef a_nod As PlanNode)
        Dim l_formName As String = Me.Name & ".getPlanTree"
        Dim l_dt As DataTable = a_dt
        Dim l_dt2 As DataTable
        ' A Nothing table marks the root call, so the full plan table is fetched; the copy lets
        ' children be filtered without disturbing the view being looped over.
        If a_dt Is Nothing Then l_dt = NORVEVIATanghihCommon.getPlanDT(1, l_formName)
        l_dt2 = l_dt.Copy
        Dim i As Integer
        If a_dt Is Nothing Then
            ' Roots are the first level from 1 to 20 that has rows; for example, if plans start at
            ' level 2, level 1 finds nothing and level 2 is used.
            For i = 1 To 20
                l_dt.DefaultView.RowFilter = "planlevel=" & i.ToString.Trim
                If l_dt.DefaultView.Count > 0 Then Exit For
            Next
        End If
        Dim l_plan As PlanNode
        For Each drv As DataRowView In l_dt.DefaultView
            l_plan = New PlanNode
            l_plan.id = drv.Item("id")
            l_plan.caption = drv.Item("caption")
            l_plan.plantype = drv.Item("plantype")
            l_plan.f_parentid = drv.Item("f_parentid")
            l_plan.desc1 = sd(drv.Item("desc1"))
            l_plan.hierarchy = sd(drv.Item("hierarchy"))
            l_plan.planlevel = drv.Item("planlevel")

            l_plan.Tag = ""
            ' An id already linked is ticked and appended, so with showForm's leading comma the
            ' list reads like ",5,9,".
            If v_dtGroupPlan.DefaultView.Find(drv.Item("id")) > -1 Then
                l_plan.Checked = True
                v_planIds = v_planIds & l_plan.id.ToString.Trim & ","
            Else
                l_plan.Checked = False
            End If

            ' The recursive call gets this filtered copy as a_dt, so it loops only over this
            ' node's children and skips the level search.
            l_dt2.DefaultView.RowFilter = "f_parentid=" & drv.Item("id").ToString.Trim
            If l_dt2.DefaultView.Count > 0 Then getPlanTree(l_dt2, l_plan)

            If a_nod Is Nothing Then
                tv1.Nodes.Add(l_plan)
            Else
                a_nod.Nodes.Add(l_plan)
            End If
        Next

    End Sub
    Public Sub showForm(ByVal a_groupID As Long)
        WaitCursor(Me)
        Try
            v_groupId = a_groupID
            Me.Show()

            Application.DoEvents()
            loadLawPlanDT()
            ' The list must start with a comma so every id, including the first, can be matched as
            ' ",id,".
            v_planIds = ","
            Application.DoEvents()
            Dim pnod As PlanNode = Nothing
            getPlanTree(Nothing, pnod)

            Application.DoEvents()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
        End Try
        DefCursor(Me)
    End Sub
    Private Sub save(ByVal sender As Object)
        Dim l_formName As String = Me.Name & ".saveGroupPln.GroupID" & v_groupId.ToString.Trim
        Try
            Dim strSql As New System.Text.StringBuilder("")
            strSql.Append(" BEGIN TRANSACTION " & vbCrLf)
            ' Inserts for newly ticked plans come first; then each loaded link whose plan id is no
            ' longer listed is deleted, and the surrounding commas stop 1 from matching inside 12.
            strSql.Append(saveSelectedNods(Nothing))
            For Each drv As DataRowView In v_dtGroupPlan.DefaultView
                If Not v_planIds.Contains("," & drv.Item("f_lwplanid").ToString.Trim & ",") Then
                    strSql.Append("delete from NORVEVIAGroup_lwplan where id=" & drv.Item("id").ToString.Trim & " " & vbCrLf)
                End If
            Next

            strSql.Append(" COMMIT TRANSACTION " & vbCrLf)
            SQLExecCMD(strSql.ToString, l_formName)
            ' Reloading makes the next save compare against what is now stored.
            loadLawPlanDT()
            MsgBox("ثبت اطلاعات با موفقيت انجام شد", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
        Catch ex As Exception
            MsgBox(ex.Message.ToString, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "بروز خطا در ثبت اطلاعات")
        End Try

        ' Action is raised even when the save failed.
        RaiseEvent Action(sender, "")
    End Sub
    Private Function saveSelectedNods(ByVal a_node As PlanNode) As String
        Dim str As New System.Text.StringBuilder("")
        Dim l_AllNodes As TreeNodeCollection
        If a_node Is Nothing Then
            l_AllNodes = tv1.Nodes
        Else
            l_AllNodes = a_node.Nodes
        End If

        For Each nod As PlanNode In l_AllNodes
            If nod.Checked Then
                ' Find returning -1 means the plan is not yet linked, so only new links are
                ' inserted.
                If v_dtGroupPlan.DefaultView.Find(nod.id) = -1 Then
                    str.Append(" insert into NORVEVIAGroup_lwplan (F_lwplanID,F_NORVEVIAGroupID) values(" & nod.id & "," & v_groupId.ToString.Trim & ") " & vbCrLf)
                End If
            End If
            If nod.Nodes.Count > 0 Then
                str.Append(saveSelectedNods(nod) & vbCrLf)
            End If
        Next
        Return str.ToString
    End Function
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub btnSavePrimPlan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSavePrimPlan.Click
        save(sender)
    End Sub

    Private Sub tv1_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tv1.AfterCheck
        Dim l_plan As PlanNode = e.Node
        If Not e.Node.Checked Then
            ' Replacing ",id," with a single comma keeps the list delimited, so ",3,7,9," becomes
            ' ",3,9," after unticking 7.
            v_planIds = Replace(v_planIds, "," & l_plan.id.ToString.Trim & ",", ",")
        Else
            If v_planIds.Trim.Equals("") Then v_planIds = ","
            v_planIds &= l_plan.id.ToString.Trim & ","
        End If
        ' Ticking a child ticks its parent, which raises this handler again and so carries the
        ' tick up to the root; unticking does not cascade.
        If e.Node.Checked AndAlso e.Node.Parent IsNot Nothing AndAlso Not e.Node.Parent.Checked Then e.Node.Parent.Checked = True
    End Sub

    Private Sub frmNORVEVIAGroupPlan_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Try
            ' If permission setup fails, the error is shown and the form still opens.
            g_UserCurr.setTrustyFormCTLs(Me, Me.Name)
            g_UserCurr.setTrustyFormMenues(Me, Me.Name)
        Catch ex As Exception
            MsgBox("خطا در دسترسي ها!!!" & vbCrLf & "جهت جلوگيري از مشکلات حتما به مدير سامانه اطلاع دهيد" & vbCrLf & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
        End Try
    End Sub
End Class
