Partial Public Class frmApprovalsPlaning
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the plan and user combos and restores the user's search options.
    ''' </summary>
    Public Sub init()
        Dim v_caller As String = v_callerName & Me.Name & ".init"
        ' Each combo is bound to a Copy of its table, so sorting or filtering a combo's view
        ' leaves the source table alone.
        setCombo(cmbPlan, NORVEVIATanghihCommon.getDTPlanTreeList(v_caller).Copy, "caption", "id")
        setCombo(cmbUser, g_UserCurr.dtUserListAccessed.Copy, "usrcap", "id")
        ' GetSetting reads the saved option from the "Tanghih" registry area, in a section keyed
        ' by caller name plus user name, with the menu item's name as the key; a missing value
        ' defaults to "0", and only "1" ticks the item.
        cmnuSearchOptions_WordMeans.Checked = GetSetting("Tanghih", v_callerName & g_UserCurr.usrname, cmnuSearchOptions_WordMeans.Name, "0").Equals("1")
        cmnuSearchOptions_AllAbleWords.Checked = GetSetting("Tanghih", v_callerName & g_UserCurr.usrname, cmnuSearchOptions_AllAbleWords.Name, "0").Equals("1")
    End Sub

    Private Sub frmApprovalsPlaning_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' An exception from either access call is shown as a message and the form still opens; if
        ' the first call throws, the second is not run.
        Try
            g_UserCurr.setTrustyFormCTLs(Me, Name)
            g_UserCurr.setTrustyFormMenues(Me, Name)
        Catch ex As Exception
            MsgBox("خطا در دسترسي ها!!!" & vbCrLf & "جهت جلوگيري از مشکلات حتما به مدير سامانه اطلاع دهيد" & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub btnSearchLawOfPlan_Click(sender As Object, e As EventArgs) Handles btnSearchLawOfPlan.Click
        search(True, False)
    End Sub

    ''' <summary>
    ''' Draws the text of the current row again with the options now set.
    ''' </summary>
    Private Sub chkOptions_CheckedChanged(sender As Object, e As EventArgs) Handles chkIsNote.CheckedChanged, chkIsPlanShow.CheckedChanged, chkIsShowMatnAfterClick.CheckedChanged,
            chkIsTopicNahad.CheckedChanged, chkNotPlanShowOnly.CheckedChanged, chkPlanShowOnly.CheckedChanged, rdoFirstContent.CheckedChanged, rdoLastContent.CheckedChanged
        ' Both radio buttons raise CheckedChanged on a switch, one for being cleared and one for
        ' being set, so the cleared one is ignored and the text is redrawn only once; with no
        ' current cell there is nothing to redraw.
        If dgv1.CurrentCell Is Nothing OrElse (TypeOf sender Is RadioButton AndAlso Not sender.Checked) Then Exit Sub
        v_rowIndx = -2
        showContentText(dgv1.CurrentCell.RowIndex)
    End Sub

    Private Sub wb1_DocumentCompleted(sender As Object, e As WebBrowserDocumentCompletedEventArgs) Handles wb1.DocumentCompleted
        ' v_IEDoc is a WithEvents field, so assigning each newly loaded document here is what
        ' attaches v_IEDoc_Click to it.
        v_IEDoc = wb1.Document
    End Sub
    ''' <summary>
    ''' The clicked paragraph becomes the current element; a section (id "secId...") is framed.
    ''' </summary>
    Private Sub v_IEDoc_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.HtmlElementEventArgs) Handles v_IEDoc.Click
        ' The previously clicked element gets its saved style back first, so at most one paragraph
        ' stays framed.
        If Not v_currElement Is Nothing Then v_currElement.Style = v_currElmStyle
        v_currElement = v_IEDoc.GetElementFromPoint(e.ClientMousePosition)
        If v_currElement Is Nothing Then Exit Sub
        ' The style is saved for any clicked element, not only sections, so the next click can
        ' restore it.
        v_currElmStyle = v_currElement.Style
        If Strings.Left(sd(v_currElement.Id).ToString.Trim, 5).Equals("secId") Then v_currElement.Style = "border-style: dotted solid;border-color: green;"
    End Sub

    ''' <summary>
    ''' The section id of the clicked paragraph, or "" (with a message) when no section is chosen.
    ''' </summary>
    Private Function getCurrSecId() As String
        ' Section paragraphs carry ids of the form "secId" plus the section id, as written by
        ' getBodyContentHTML.
        If v_currElement Is Nothing OrElse Not Strings.Left(sd(v_currElement.Id).ToString.Trim, 5).Equals("secId") Then
            MsgBox("هيچ بندي بدرستي مشخص نشده است", MsgBoxStyle.Critical, "انتخاب صحيح ماده،تبصره،بند و ...")
            Return ""
        End If
        ' Splitting on "secId" leaves the number as the second part, e.g. "secId42" gives "" and
        ' "42", so "42" is returned.
        Return Split(sd(v_currElement.Id), "secId")(1).Trim
    End Function

    Private Sub btnPlanPrimary_Click(sender As Object, e As EventArgs) Handles btnPlanPrimary.Click, btnPlanSecondary.Click
        Dim v_secId As String = getCurrSecId()
        If v_secId.Equals("") Then Exit Sub
        Dim v_selectedText As String = ""
        ' The browser selection is read through the clipboard.
        Try
            ' Copying the browser selection puts it on the clipboard, where it is read and then
            ' cleared. Any failure is swallowed and leaves the text empty, so the plan dialog
            ' still opens.
            wb1.Document.ExecCommand("Copy", True, 0)
            v_selectedText = Clipboard.GetText
            Clipboard.Clear()
        Catch ex As Exception
        End Try
        ' Both buttons share this handler: the primary button passes kind 1 and the secondary
        ' button passes 2.
        showPlan(CDec(v_secId), v_selectedText, v_currElement.InnerHtml, IIf(sender Is btnPlanPrimary, 1, 2))
    End Sub

    Private Sub btnAddNote_Click(sender As Object, e As EventArgs) Handles btnAddNote.Click
        Dim v_secId As String = getCurrSecId()
        If v_secId.Equals("") Then Exit Sub
        Dim v_frm As New frmNote
        v_frm.Text = "يادداشت"
        DisplayHtml("<p dir=""rtl"">" & v_currElement.InnerHtml & "</p>", v_frm.wb1, True)
        ' vp_lwLawID is set by getBodyContentHTML, so the note goes to the law whose text was last
        ' rendered.
        v_frm.v_lawId = vp_lwLawID.ToString.Trim
        v_frm.v_secId = CDec(v_secId)
        v_frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Hands the chosen section to the caller (frmApprovalTanghih reads "lawId..secId..").
    ''' </summary>
    Private Sub btnSelectSec_Click(sender As Object, e As EventArgs) Handles btnSelectSec.Click
        Dim v_secId As String = getCurrSecId()
        If v_secId.Equals("") Then Exit Sub
        ' For law 12 and section 42 the payload is "lawId12secId42", raised with the action name
        ' "selectsec".
        RaiseEvent Action("lawId" & vp_lwLawID.ToString.Trim & "secId" & v_secId, "selectsec")
    End Sub

    Private Sub btnUpdateInternet_Click(sender As Object, e As EventArgs) Handles btnUpdateInternet.Click
        Call New clsManager(g_mdiForm).updateLawBrowser4FromBehServDataAll()
    End Sub

    Private Sub cmnu1_LawCodofication_Click(sender As Object, e As EventArgs) Handles cmnu1_LawCodofication.Click
        ' This exits when there is no current cell, a header row is current, or the grid is
        ' unbound. The row is read through DefaultView.Item, so the index follows the view's sort
        ' and filter as the grid shows them.
        If dgv1.CurrentCell Is Nothing OrElse dgv1.CurrentCell.RowIndex < 0 OrElse dgv1.DataSource Is Nothing Then Exit Sub
        NORVEVIATanghihCommon.showCodification(CStr(CType(dgv1.DataSource, DataTable).DefaultView.Item(dgv1.CurrentCell.RowIndex)("id")), getPlanCurrID(), v_callerName & Me.Name & ".")
    End Sub

    Private Sub cmnu1_Tanghih_Click(sender As Object, e As EventArgs) Handles cmnu1_Tanghih.Click
        If dgv1.CurrentCell Is Nothing OrElse dgv1.CurrentCell.RowIndex < 0 OrElse dgv1.DataSource Is Nothing Then Exit Sub
        Dim v_row As DataRowView = CType(dgv1.DataSource, DataTable).DefaultView.Item(dgv1.CurrentCell.RowIndex)
        ' A new window is created on each click. The field points to the latest one, and earlier
        ' windows stay open.
        v_frmTang = New frmTanghih
        v_frmTang.v_lawId = v_row("id")
        v_frmTang.v_lawCap = sd(v_row("caption")).ToString.Trim
        v_frmTang.v_callerName = v_callerName & Me.Name & ".Tanghih."
        v_frmTang.MdiParent = Me.MdiParent
        v_frmTang.Show()
        ' showTng runs only after the law id, caption and caller name are set and the form is
        ' shown.
        v_frmTang.showTng()
    End Sub

End Class
