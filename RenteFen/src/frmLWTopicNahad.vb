''' <summary>
''' A dialog where the user ticks topic entries taken from the shared table dtTopicNahad, keeping
''' the ticked ids in one comma-wrapped string. showForm stores the plan id and that string and
''' fills the checked list; each tick then edits the string. Save writes the string to the lwplan
''' row and copies it onto the PlanNode, if one was given. The select buttons instead pass the
''' string to listeners through the Action event. showForm must run before ticking or saving, since
''' loadData builds the index-to-id map and showForm sets the plan id.
''' </summary>
Public Class frmLWTopicNahad
    Public Event Action(ByRef a_sender As Object, ByVal a_request As String)
    Public v_lwplanid As Integer = -1
    ''' <summary>
    ''' Every id sits between commas, e.g. ",3,7,", so searching for ",7," never matches inside 17;
    ''' a lone "," means nothing is selected.
    ''' </summary>
    Public v_topicnahadIds As String = ","
    Public v_callerName As String = ""
    Private v_dtTopic As DataTable
    Private v_planNode As PlanNode = Nothing
    Private v_frmCap As String = Me.Text
    ''' <summary>
    ''' True while loadData adds pre-ticked items, so chLst1_ItemCheck leaves the id string alone
    ''' during loading.
    ''' </summary>
    Private v_ignoreListChacked As Boolean = False
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmLWTopicNahad_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            g_UserCurr.setTrustyFormCTLs(Me, Me.Name)
            g_UserCurr.setTrustyFormMenues(Me, Me.Name)
        Catch ex As Exception
            MsgBox("خطا در دسترسي ها!!!" + vbCrLf + "جهت جلوگيري از مشکلات حتما به مدير سامانه اطلاع دهيد" + vbCrLf + ex.Message, MsgBoxStyle.Critical, "")
        End Try

        Me.CenterToParent()
        Me.chLst1.Focus()
        ' The caption is re-read here so the plan node text is appended to the designer caption,
        ' provided showForm(PlanNode) ran before the form was shown.
        v_frmCap = Me.Text
        If Not (v_planNode Is Nothing) Then
            Me.Text = v_frmCap + " : " + v_planNode.Text
        End If
        Application.DoEvents()
    End Sub

    Public Sub showForm(ByVal a_planId As Integer, a_topicnahadIds As String)
        v_lwplanid = a_planId
        v_topicnahadIds = a_topicnahadIds
        ' Blank input becomes "," so the comma-wrapping rule holds; ticking id 5 then yields
        ' ",5,".
        If (v_topicnahadIds.Trim.Equals("")) Then
            v_topicnahadIds = ","
        End If
        loadData(a_planId)
    End Sub
    Public Sub showForm(ByRef a_planNode As PlanNode)
        ' The node is kept so saveTopicPlan can copy the saved ids back onto it.
        v_planNode = a_planNode
        showForm(a_planNode.id, a_planNode.topicnahadIds)
    End Sub
    Private Sub loadData(ByVal a_planId As Integer)
        WaitCursor(Me)

        Dim dr As System.Data.DataRow
        Dim dt As DataTable
        Dim indx As Integer
        Dim drNew As DataRow
        Try
            dt = dtTopicNahad
            If Not (v_dtTopic Is Nothing) Then
                v_dtTopic.Clear()
            End If
            v_dtTopic = Nothing
            v_dtTopic = New DataTable
            v_dtTopic.Columns.Add("topicId", GetType(Integer))
            v_dtTopic.Columns.Add("Indx", GetType(Integer))
            v_dtTopic.Columns.Add("dr", GetType(DataRow))
            ' Sorting the view by Indx lets chLst1_ItemCheck find a row by its list position with
            ' DefaultView.Find.
            v_dtTopic.DefaultView.Sort = "Indx"
            v_ignoreListChacked = True
            chLst1.Items.Clear()
            For Each dr In dt.Rows
                indx = 0
                If (v_topicnahadIds.Contains("," + dr("id").ToString.Trim + ",")) Then
                    indx = chLst1.Items.Add(getContentPersian(dr("caption").ToString.Trim), True)
                Else
                    indx = chLst1.Items.Add(getContentPersian(dr("caption").ToString.Trim), False)
                End If
                drNew = v_dtTopic.NewRow
                drNew("topicId") = dr("id")
                ' Items.Add returns the new item's position, which becomes the key that maps a
                ' list item back to its topic id.
                drNew("Indx") = indx
                drNew("dr") = dr
                drNew.EndEdit()
                v_dtTopic.Rows.Add(drNew)
            Next
            chLst1.Tag = dt

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "خطا در بارگذاري کدهاي موضوعي رياست جمهوري")
        End Try
        ' Reset outside the Try so a load error does not leave tick handling switched off.
        v_ignoreListChacked = False

        DefCursor(Me)
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        saveTopicPlan()
    End Sub
    Private Sub saveTopicPlan()
        ' v_lwplanid stays at -1 until showForm sets it, so saving before showForm stops here.
        If (v_lwplanid <= 0) Then
            MsgBox("خطا در عملیات، شناسه پلان جاري معتبر نميباشد، حتما با مدير سامانه تماس بگيريد", MsgBoxStyle.Critical, "خطا در شناسه پلان جاري")
            Exit Sub
        End If
        Dim fn As String = v_callerName + Me.Name + ".saveTopicPlan"
        ' Single quotes are doubled so the id string stays inside the SQL literal.
        SQLExecCMD("update lwplan set topicnahadIds='" + v_topicnahadIds.Replace("'", "''") + "' where id=" + v_lwplanid.ToString.Trim, fn + ".update.lwplan.topic.planId." + v_lwplanid.ToString.Trim)
        If Not (v_planNode Is Nothing) Then
            v_planNode.topicnahadIds = v_topicnahadIds
        End If

    End Sub
    Private Sub btnSaveAndClose_Click(sender As Object, e As EventArgs) Handles btnSaveAndClose.Click
        saveTopicPlan()
        Me.Close()
    End Sub

    Private Sub chLst1_ItemCheck(sender As Object, e As ItemCheckEventArgs) Handles chLst1.ItemCheck
        If (v_ignoreListChacked) Then
            Exit Sub
        End If
        Dim indx As Integer
        Dim topicId As Integer
        ' Find searches the sort key Indx and returns the position of the matching row within the
        ' view.
        indx = v_dtTopic.DefaultView.Find(e.Index)
        topicId = v_dtTopic.DefaultView.Item(indx).Item("topicId")
        Select Case e.NewValue
            Case CheckState.Unchecked
                If (v_topicnahadIds.Contains(("," + topicId.ToString.Trim + ","))) Then
                    ' Replacing ",7," with "," turns ",3,7,9," into ",3,9,", which keeps the
                    ' wrapping intact.
                    v_topicnahadIds = Replace(v_topicnahadIds, ("," + topicId.ToString.Trim + ","), ",")
                End If
            ' Checked and Indeterminate both add the id; appending "9," to ",3," gives ",3,9,".
            Case Else
                If Not (v_topicnahadIds.Contains(("," + topicId.ToString.Trim + ","))) Then
                    v_topicnahadIds = v_topicnahadIds + topicId.ToString.Trim + ","
                End If
        End Select

    End Sub

    Private Sub frmLWTopicNahad_Closed(sender As Object, e As EventArgs) Handles Me.Closed

    End Sub

    Private Sub btnSelect_Click(sender As Object, e As EventArgs) Handles btnSelect.Click
        ' The id string is passed as the sender; nothing is written to the database on this path.
        RaiseEvent Action(v_topicnahadIds, "selected")
    End Sub

    Private Sub btnSelectAndClose_Click(sender As Object, e As EventArgs) Handles btnSelectAndClose.Click
        RaiseEvent Action(v_topicnahadIds, "selected")
        Me.Close()
    End Sub
End Class
