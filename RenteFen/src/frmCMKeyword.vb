''' <summary>
''' Lets the user tick keywords from the shared dtCMKeywordNahad table for one plan and writes the
''' chosen IDs back to that plan's lwplan row. The selection is held in v_keynahadIds as a
''' comma-wrapped list such as ",3,7,", so each ID is matched as ",id,". The public
''' showForm(PlanNode) has to run first: it stores the node and plan id, binds the list and ticks
''' the stored IDs. Ticking edits the string, typing in the caption box filters the list, and saving
''' writes the string to lwplan and to the node.
''' </summary>
Public Class frmCMKeyword
    Public v_lwplanid As Integer = -1
    Public v_keynahadIds As String = ","
    Public v_callerName As String = ""
    Private v_planNode As PlanNode = Nothing
    Private v_frmCap As String = Me.Text
    ''' <summary>
    ''' While True, ItemCheck is ignored, so ticks made by code during binding or filtering do not
    ''' change the selection string.
    ''' </summary>
    Private v_ignoreListChacked As Boolean = False

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmCMKeyword_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            With g_UserCurr
                .setTrustyFormCTLs(Me, Me.Name)
                .setTrustyFormMenues(Me, Me.Name)
            End With
        Catch ex As Exception
            MsgBox("خطا در دسترسي ها!!!" & vbCrLf & "جهت جلوگيري از مشکلات حتما به مدير سامانه اطلاع دهيد" & vbCrLf & ex.Message,
                   MsgBoxStyle.Critical, "")
        End Try
        CenterToParent()

        chLst1.Focus()

        ' The caption is read again here so the title uses the caption the form has once it is
        ' built.
        v_frmCap = Me.Text
        If v_planNode IsNot Nothing Then
            Me.Text = v_frmCap & " : " & v_planNode.Text
        End If

        Application.DoEvents()
    End Sub

    Private Sub showForm(a_planId As Integer, a_keynahadIds As String)
        v_lwplanid = a_planId
        v_keynahadIds = a_keynahadIds
        ' Blank input becomes "," so the later lookups and appends still work; for example,
        ' ticking 5 then gives ",5,".
        If (v_keynahadIds.Trim().Equals("")) Then v_keynahadIds = ","
        loadData(a_planId)
    End Sub
    Public Sub showForm(ByRef a_planNode As PlanNode)
        v_planNode = a_planNode
        showForm(a_planNode.id, a_planNode.keynahadIds)
    End Sub

    Private Sub loadData(a_planId As Integer)
        Try
            Dim v_dtCMKey As DataTable = dtCMKeywordNahad
            ' Binding and ticking both raise ItemCheck, so handling is turned off first and turned
            ' back on after the Try, even when loading fails.
            v_ignoreListChacked = True
            chLst1.DataSource = v_dtCMKey
            chLst1.DisplayMember = "caption"
            chLst1.ValueMember = "ID"
            setItemChecked()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "خطا در بارگذاري کليدواژه هاي رياست جمهوري")
        End Try
        v_ignoreListChacked = False
    End Sub
    Private Sub setItemChecked()
        Dim v_index As Integer = 0
        Dim v_dtCMKey As DataTable = dtCMKeywordNahad
        ' The list shows the table's DefaultView, so this running index lines up with the list's
        ' item positions, including when a filter is applied.
        For Each drv As DataRowView In v_dtCMKey.DefaultView
            ' Commas on both sides keep id 3 from matching inside ",13,".
            If (v_keynahadIds.Contains("," & drv("id").ToString().Trim() & ",")) Then
                chLst1.SetItemChecked(v_index, True)
            End If
            v_index = v_index + 1
        Next
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        saveCMKeywordPlan()
    End Sub
    Private Sub saveCMKeywordPlan()
        ' A plan id of zero or less means showForm was not given a real plan, so nothing is
        ' written.
        If (v_lwplanid > 0) Then
            Dim v_callername As String = v_callerName & Me.Name & ".saveCMKeywordPlan"
            ' Only digits and commas are kept in the text placed into the SQL; the node gets the
            ' unfiltered string.
            Dim v_safeIds As String = System.Text.RegularExpressions.Regex.Replace(v_keynahadIds, "[^0-9,]", "")
            SQLExecCMD("update lwplan" & " set " & "keynahadIds" & "='" & v_safeIds & "' where id=" & v_lwplanid.ToString().Trim(), v_callername & ".updatelwplan.id." & v_lwplanid.ToString().Trim())
            v_planNode.keynahadIds = v_keynahadIds
        Else
            MsgBox("خطا در عملیات، شناسه پلان جاري معتبر نميباشد، حتما با مدير سامانه تماس بگيريد", MsgBoxStyle.Critical, "خطا در شناسه پلان جاري")
        End If
    End Sub

    Private Sub btnSaveAndClose_Click(sender As Object, e As EventArgs) Handles btnSaveAndClose.Click
        saveCMKeywordPlan()
        Me.Close()
    End Sub

    Private Sub chLst1_ItemCheck(sender As Object, e As ItemCheckEventArgs) Handles chLst1.ItemCheck
        If (v_ignoreListChacked) Then Exit Sub
        Dim v_keywordId As Integer = CInt(CType(chLst1.DataSource, DataTable).DefaultView(e.Index)("id"))
        ' The item's text must equal the caption of the row at e.Index; on a mismatch the user is
        ' shown both and the selection is left unchanged.
        If (Not sender.text.trim().Equals(CType(chLst1.DataSource, DataTable).DefaultView(e.Index)("caption"))) Then
            MsgBox("sender.text=" & sender.text & vbCrLf & "v_dtCMKey.DefaultView(e.Index)=" & CType(chLst1.DataSource, DataTable).DefaultView(e.Index)("caption"), MsgBoxStyle.Critical, "عدم تطابق در اطلاعات انتخابي")
        Else
            ' ItemCheck fires before the state changes, so NewValue is the state being set;
            ' unchecking 3 turns ",3,7," into ",7,".
            If (e.NewValue <> CheckState.Unchecked) Then
                If (Not v_keynahadIds.Contains("," & v_keywordId.ToString().Trim() & ",")) Then
                    v_keynahadIds = v_keynahadIds & v_keywordId.ToString().Trim() & ","
                End If
            Else
                If (v_keynahadIds.Contains("," & v_keywordId.ToString().Trim() & ",")) Then
                    v_keynahadIds = Replace(v_keynahadIds, "," & v_keywordId.ToString().Trim() & ",", ",")
                End If
            End If
        End If

    End Sub

    Private Sub txtCaption_TextChanged(sender As Object, e As EventArgs) Handles txtCaption.TextChanged

        WaitCursor(Me)
        v_ignoreListChacked = True
        Try
            Dim v_dtCMKey As DataTable = chLst1.DataSource
            Dim v_search As String = escapeRowFilterLike(txtCaption.Text.Trim())
            Dim v_searchPersian As String = escapeRowFilterLike(getContentPersian(txtCaption.Text.Trim()))
            If (v_keynahadIds.Trim().Equals("")) Then
                v_dtCMKey.DefaultView.RowFilter = " caption like '%" & v_searchPersian & "%'" & " or caption like '%" & v_search & "%'"
            Else
                ' Wrapping the list in zeros makes ",3,7," into "in (0,3,7,0)", so ticked keywords
                ' stay visible whatever is typed.
                v_dtCMKey.DefaultView.RowFilter = "id in (0" & v_keynahadIds & "0)" & " or caption like '%" & v_searchPersian & "%'" & " or caption like '%" & v_search & "%'"
            End If
            ' The filter rebuilds the visible items, so their ticks are set again from the string.
            setItemChecked()
        Catch ex As Exception

        End Try

        v_ignoreListChacked = False
        DefCursor(Me)
    End Sub

    Private Sub txtCaption_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCaption.KeyDown
        If (e.KeyCode = Keys.Down) Then
            chLst1.Focus()
        End If
    End Sub
End Class
