''' <summary>
''' A Windows form that lets the user browse for a database file path and runs a set of updates that
''' copy flags from brisabex rows onto the lwlaw row with the same law number. Each action handler
''' sets a wait cursor, does its work inside Try, reports success or the exception text in a message
''' box, then restores the default cursor. sendNaskhData does the updating, showing progress in the
''' form title and calling DoEvents after each row so the form keeps repainting. On load the form is
''' passed to g_UserCurr, and a failure there is reported without stopping the load.
''' </summary>
Public Class frmPlanReplication
  Private Sub btnOpenFile_Click(sender As System.Object, e As System.EventArgs) Handles btnOpenFilePlan.Click
    Dim dlgResult As DialogResult
    Dim opd As New OpenFileDialog
    opd.CheckFileExists = True
    opd.InitialDirectory = "c:\mmbrisabex\"
    opd.Filter = "Database files (*.db)|*.db|All files (*.*)|*.*"
    dlgResult = opd.ShowDialog
    ' A dialog result of OK or Yes is accepted; Cancel or closing the dialog leaves the path text
    ' box unchanged.
    If dlgResult = DialogResult.OK Or dlgResult = DialogResult.Yes Then
      ' A file name that is only whitespace is ignored, so the text box keeps its earlier path.
      If Not opd.FileName.Trim.Equals("") Then
        txtDBPathFilePlan.Text = opd.FileName
      End If
    End If
  End Sub

  Private Sub btnPlanReplication_Click(sender As System.Object, e As System.EventArgs) Handles btnPlanReplication.Click
    WaitCursor(Me)
    Try
      MsgBox("تجميع با موفقيت انجام شد", MsgBoxStyle.Information, "تجميع ")
    Catch ex As Exception
      MsgBox(ex.Message, MsgBoxStyle.Critical, "تجميع با خطا مواجه شد")
    End Try
    ' The Catch takes any exception, so the default cursor comes back after both success and
    ' failure.
    DefCursor(Me)
  End Sub

  Private Sub btnExit_Click(sender As System.Object, e As System.EventArgs) Handles btnExitPlan.Click
    Me.Close()
  End Sub

  Private Sub btnReplDelete_Click(sender As System.Object, e As System.EventArgs) Handles btnReplDelete.Click
    WaitCursor(Me)
    Try
      MsgBox("تجميع با موفقيت انجام شد", MsgBoxStyle.Information, "تجميع ")
    Catch ex As Exception
      MsgBox(ex.Message, MsgBoxStyle.Critical, "تجميع با خطا مواجه شد")
    End Try
    DefCursor(Me)
  End Sub

  Private Sub btnSendNaskhData_Click(sender As System.Object, e As System.EventArgs) Handles btnSendNaskhData.Click
    WaitCursor(Me)
    Try
      ' Failed row updates are caught inside sendNaskhData, so the success message still appears
      ' after them; only errors outside those inner Try blocks, such as from getDT, reach this
      ' Catch.
      sendNaskhData()
      MsgBox("تجميع با موفقيت انجام شد", MsgBoxStyle.Information, "تجميع ")
    Catch ex As Exception
      MsgBox(ex.Message, MsgBoxStyle.Critical, "تجميع با خطا مواجه شد")
    End Try
    DefCursor(Me)
  End Sub

  ''' <summary>
  ''' Five passes run in this order and each overwrites f_lwlawtypeid, so a brisabex row flagged in
  ''' several columns keeps the type of the last matching pass. Reordering the passes changes the
  ''' result.
  ''' </summary>
  Private Sub sendNaskhData()
    ' The key is built from the form name and method name and is passed to every getDT and
    ' SQLExecCMD call below, each with its own suffix naming the query.
    Dim _key As String = Me.Name & ".sendNaskhData"
Me.Text = "درحال آماده سازي"
Application.DoEvents()
Dim dt As DataTable
Dim rowTotal, rowsDone As Integer
' Each pass follows this pattern: select the RuleNo of brisabex rows where one flag column is not
' null, then update lwlaw rows whose lawno equals it. For example, a RuleNo with both
' IsMovafeghatName and IsBudghet set is given type 5 here, then type 2 in the later budget pass,
' and keeps 2.
dt = getDT("select RuleNo from brisabex where not IsMovafeghatName is null", _key & ".getDT.brisabex.ruleno.movafeghatname")
rowTotal = dt.Rows.Count
rowsDone = 0
For Each row As DataRow In dt.Rows
      ' A failed update shows its message and the loop goes on. rowsDone still advances, so the title
      ' counts rows attempted, not rows updated.
      Try
      ' The trimmed RuleNo text goes into the SQL with no quotes around it, so lawno is compared
      ' against it as a bare literal.
      SQLExecCMD("update lwlaw set f_lwlawtypeid=5 where lawno=" & row("RuleNo").ToString.Trim, _key & ".update.lwlaw.lawtype.movafeghatname")
      Catch ex As Exception
        MsgBox(ex.Message)
      End Try
rowsDone += 1
' Shows progress such as "3 of 120", where rowTotal is the row count of the current pass.
Me.Text = "ارسال " & rowsDone.ToString.Trim & " موافتنامه  از کل " & rowTotal.ToString.Trim
Application.DoEvents()
Next
dt = getDT("select RuleNo from brisabex where not IsBarname is null", _key & ".getDT.brisabex.ruleno.barname")
rowTotal = dt.Rows.Count
rowsDone = 0
For Each row As DataRow In dt.Rows
      Try
      SQLExecCMD("update lwlaw set f_lwlawtypeid=4 where lawno=" & row("RuleNo").ToString.Trim, _key & ".update.lwlaw.lawtype.barname")
      Catch ex As Exception
        MsgBox(ex.Message)
      End Try
rowsDone += 1
Me.Text = "ارسال " & rowsDone.ToString.Trim & " برنامه از کل " & rowTotal.ToString.Trim
Application.DoEvents()
Next
dt = getDT("select RuleNo from brisabex where not IsBudghet is null", _key & ".getDT.brisabex.ruleno.budghe")
rowTotal = dt.Rows.Count
rowsDone = 0
For Each row As DataRow In dt.Rows
      Try
      SQLExecCMD("update lwlaw set f_lwlawtypeid=2 where lawno=" & row("RuleNo").ToString.Trim, _key & ".update.lwlaw.lawtype.budghe")
      Catch ex As Exception
        MsgBox(ex.Message)
      End Try
rowsDone += 1
Me.Text = "ارسال " & rowsDone.ToString.Trim & " بودجه از کل " & rowTotal.ToString.Trim
Application.DoEvents()
Next
dt = getDT("select RuleNo from brisabex where not IsShoora is null", _key & ".getDT.brisabex.ruleno.shoora")
rowTotal = dt.Rows.Count
rowsDone = 0
For Each row As DataRow In dt.Rows
      Try
      SQLExecCMD("update lwlaw set f_lwlawtypeid=3 where lawno=" & row("RuleNo").ToString.Trim, _key & ".update.lwlaw.lawtype.shoora")
      Catch ex As Exception
        MsgBox(ex.Message)
      End Try
rowsDone += 1
Me.Text = "ارسال " & rowsDone.ToString.Trim & " شورا  از کل " & rowTotal.ToString.Trim
Application.DoEvents()
Next
' The last pass sets f_lwlawstatusid to 2 and f_lwlawtanghihid to 1 but leaves f_lwlawtypeid
' alone, so it keeps whatever type the earlier passes gave.
dt = getDT("select RuleNo from brisabex where not Status is null", _key & ".getDT.brisabex.ruleno.notStatusNull")
rowTotal = dt.Rows.Count
rowsDone = 0
For Each row As DataRow In dt.Rows
      Try
      SQLExecCMD("update lwlaw set f_lwlawstatusid=2,f_lwlawtanghihid=1 where lawno=" & row("RuleNo").ToString.Trim, _key & ".update.lwlaw.lawtype.notStatusNull")
      Catch ex As Exception
        MsgBox(ex.Message)
      End Try
rowsDone += 1
Me.Text = "ارسال " & rowsDone.ToString.Trim & " منسوخه ها  از کل " & rowTotal.ToString.Trim
Application.DoEvents()
Next
End Sub

''' <summary>
''' If setting the controls or menus throws, a critical message with the exception text is shown and
''' the form still opens.
''' </summary>
Private Sub frmPlanReplication_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
  Try
    g_UserCurr.setTrustyFormCTLs(Me, Me.Name)
    g_UserCurr.setTrustyFormMenues(Me, Me.Name)
  Catch ex As Exception
    MsgBox("خطا در دسترسي ها!!!" & vbNewLine & "جهت جلوگيري از مشکلات حتما به مدير سامانه اطلاع دهيد" & vbNewLine + ex.Message, MsgBoxStyle.Critical, "")
  End Try
End Sub

End Class
