''' <summary>
''' Lets an operator assign plans to one user by ticking nodes in a plan tree and storing the choice
''' as rows of NORVEVIAUser_lwplan. showForm stores the user id, shows the form, loads that user's
''' rows and then builds the tree. This order matters because getPlanTree marks nodes as checked by
''' looking them up in the loaded rows. v_planIds is a comma-wrapped list of checked plan ids, such
''' as ",5,12,"; it is seeded while the tree is built and kept current by tv1_AfterCheck. save
''' compares the tree and that list with the loaded rows, writes the inserts and deletes as one
''' batch, and reloads the rows.
''' </summary>
Public Class frmNORVEVIAUserPlan

#Region "Declaration"
    Public Event Action(ByRef a_sender As Object, ByVal a_request As String)
    Private v_dtUsrPlan As DataTable
    Private v_planIds As String = ""
    Public v_planState As Integer = 0
    Public v_userId As Long = 0
#End Region
    Private Sub loadLawPlanDT()
        Dim currFn As String = Me.Name & ".loadLawPlanDT." & "UsrID" & v_userId.ToString.Trim
        v_dtUsrPlan = getDT("select * from NORVEVIAUser_lwplan where F_NORVEVIAUserID=" & v_userId.ToString.Trim, currFn)
        ' Find searches on the sort key, so this sort is what lets getPlanTree and
        ' saveSelectedNods look up a user row by plan id.
        v_dtUsrPlan.DefaultView.Sort = "f_lwplanid"
    End Sub
   
    Private Sub getPlanTree(ByVal a_dt As DataTable, ByRef a_nod As PlanNode)
        Dim currFn As String = Me.Name & ".getPlanTree"
        ' With no table given, the full plan list is fetched and filtered to the lowest planlevel
        ' from 1 to 20 that has rows. Those rows become the roots: with no level-1 rows but some
        ' level-2 rows, the level-2 plans are roots. If no level in that range has rows, the view
        ' stays empty and no nodes are built.
        Dim w_dt As DataTable = If(a_dt Is Nothing, NORVEVIATanghihCommon.getPlanDT(1, currFn), a_dt)
        ' Children are found by filtering this copy, so the view being iterated keeps its own
        ' filter.
        Dim w_dt_backup As DataTable = w_dt.Copy
        If a_dt Is Nothing Then
            For i As Integer = 1 To 20
                w_dt.DefaultView.RowFilter = "planlevel=" & i.ToString.Trim
                If w_dt.DefaultView.Count > 0 Then Exit For
            Next
        End If
        For Each dRv As DataRowView In w_dt.DefaultView
            Dim nod As New PlanNode
            nod.id = dRv("id")
            nod.caption = dRv("caption")
            nod.plantype = dRv("plantype")
            nod.f_parentid = dRv("f_parentid")
            nod.desc1 = sd(dRv("desc1"))
            nod.hierarchy = sd(dRv("hierarchy"))
            nod.planlevel = dRv("planlevel")
            nod.Tag = ""

            If v_dtUsrPlan.DefaultView.Find(dRv("id")) > -1 Then
                nod.Checked = True
                v_planIds = v_planIds + nod.id.ToString.Trim & ","
            Else
                nod.Checked = False
            End If
            ' The recursive call gets the copy filtered to this node's children, so it iterates
            ' only them and skips the level search.
            w_dt_backup.DefaultView.RowFilter = "f_parentid=" & dRv("id").ToString.Trim
            If w_dt_backup.DefaultView.Count > 0 Then
                getPlanTree(w_dt_backup, nod)
            End If
            If a_nod Is Nothing Then
                tv1.Nodes.Add(nod)
            Else
                a_nod.Nodes.Add(nod)
            End If
        Next

    End Sub
    Public Sub showForm(ByVal a_userID As Long)

        WaitCursor(Me)
        Try
            v_userId = a_userID
            Me.Show()
            System.Windows.Forms.Application.DoEvents()
            loadLawPlanDT()
            ' The reset must come before getPlanTree, which appends "id," for each stored plan,
            ' giving ",5,12,".
            v_planIds = ","
            System.Windows.Forms.Application.DoEvents()
            getPlanTree(Nothing, Nothing)
            System.Windows.Forms.Application.DoEvents()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "")
        End Try
        DefCursor(Me)
    End Sub


    Private Sub save(ByVal sender As Object)
        Dim currFn As String = Me.Name & ".saveUsrPln." & "UsrID" & v_userId.ToString.Trim
        Try
            Dim strSql As New System.Text.StringBuilder("")
            strSql.Append(" BEGIN TRANSACTION " & vbCrLf)
            strSql.Append(saveSelectedNods(Nothing))

            ' A stored row whose plan id is missing from the list is deleted. With ",5,12," a row
            ' for plan 7 fails the ",7," test.
            For Each dRv As DataRowView In v_dtUsrPlan.DefaultView
                If Not v_planIds.Contains("," & dRv("f_lwplanid").ToString.Trim & ",") Then
                    strSql.Append("delete from NORVEVIAUser_lwplan where id=" & dRv("id").ToString.Trim & " " & vbCrLf)
                End If
            Next
            strSql.Append(" COMMIT TRANSACTION " & vbCrLf)
            ' Inserts and deletes go to the database as a single batch between BEGIN and COMMIT.
            SQLExecCMD(strSql.ToString, currFn)
            ' Reloading makes the next save compare against what is now stored.
            loadLawPlanDT()
            MsgBox("ثبت اطلاعات با موفقيت انجام شد", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "بروز خطا در ثبت اطلاعات")
        End Try
        ' Raised after both success and failure.
        RaiseEvent Action(sender, "")
    End Sub

    Private Function saveSelectedNods(ByVal a_node As PlanNode) As String
        Dim strsql As New System.Text.StringBuilder("")
        Dim mNods As TreeNodeCollection
        mNods = If(a_node Is Nothing, Me.tv1.Nodes, a_node.Nodes)
        For Each mNode As PlanNode In mNods

            If mNode.Checked Then
                ' Only newly checked plans become inserts; plans already stored produce no
                ' statement.
                If v_dtUsrPlan.DefaultView.Find(mNode.id) = -1 Then
                    strsql.Append(" insert into NORVEVIAUser_lwplan (F_lwplanID,F_NORVEVIAUserID,isActive,expireDate) values(" & mNode.id & "," & v_userId.ToString.Trim & ",1,null) " & vbCrLf)
                End If
            End If
            ' Children are visited whether or not their parent is checked.
            If mNode.Nodes.Count > 0 Then strsql.Append(saveSelectedNods(mNode) + vbCrLf)
        Next
        Return strsql.ToString
    End Function

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
    Private Sub btnSavePrimPlan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSavePrimPlan.Click
        save(sender)
    End Sub


    Private Sub tv1_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tv1.AfterCheck
        If Not e.Node.Checked Then
            ' Unchecking 12 turns ",5,12," into ",5,".
            v_planIds = Replace(v_planIds, "," & CType(e.Node, PlanNode).id.ToString.Trim & ",", ",")
        Else
            ' Keeps the leading comma that the ",id," lookups in save depend on.
            If v_planIds.Trim.Equals("") Then v_planIds = ","
            v_planIds = v_planIds + CType(e.Node, PlanNode).id.ToString.Trim & ","
        End If
        If e.Node.Checked Then
            If e.Node.Parent IsNot Nothing Then
                ' Setting the parent's Checked raises AfterCheck for the parent, so checking a
                ' node checks every ancestor up to a root. Unchecking changes neither parents nor
                ' children.
                If Not e.Node.Parent.Checked Then e.Node.Parent.Checked = True
            End If
        End If
    End Sub

    Private Sub frmNORVEVIAUserPlan_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            g_UserCurr.setTrustyFormCTLs(Me, Me.Name)
            g_UserCurr.setTrustyFormMenues(Me, Me.Name)
        Catch ex As Exception
            MsgBox("خطا در دسترسي ها!!!" & vbCrLf & "جهت جلوگيري از مشکلات حتما به مدير سامانه اطلاع دهيد" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "")
        End Try
        ' showForm sets v_userId before Show raises Load, so this comparison sees the edited user
        ' and blocks saving one's own plans.
        If g_UserCurr.UserId = v_userId Then btnSavePrimPlan.Enabled = False
    End Sub
End Class
