' Shows approved laws in tabs, one tab per law, and opens a modal edit dialog when the
' confirmation list raises its Action event for a row. addViewApproved finds tabs by a Name that
' equals the law id, so a law already open is only reselected and its text is not loaded again.
' The Action handler copies the row into the dialog through row2Ctl and reads the law-type flags
' from lwlawConfirm before showing the dialog. While the dialog is open, vp_frm_Action listens to
' it, and a "reorder" request from it reorders the list.
Option Infer On
Imports System.Globalization

Public Class frmNORVEVIAApprovedConformation
#Region "LawsTab"

    ''' <summary>
    ''' Passes every argument unchanged to addViewApproved; a_callerName is not used by that method.
    ''' </summary>
    Public Sub showLaw(ByVal a_lwLawId As Decimal,
                   ByVal a_lawCap As String,
                   ByVal a_callerName As String,
                   Optional ByVal a_isStayAtList As Boolean = False)
        addViewApproved(a_lwLawId, a_lawCap, a_callerName, a_isStayAtList)

    End Sub
    Public Sub addViewApproved(ByVal a_lwlawid As Decimal, ByVal a_lwlawCap As String, ByVal a_callerName As String, ByVal a_isStayAtList As Boolean)
        ' The tab Name holds the trimmed law id, so opening id 1234 a second time finds this tab
        ' instead of adding a duplicate.
        For Each tp As TabPage In tbc.TabPages
            If tp.Name.Equals(a_lwlawid.ToString.Trim) Then
                ' With a_isStayAtList set, the current tab stays selected, whether the tab is
                ' found or newly added.
                If a_isStayAtList = False Then
                    tbc.SelectedTab = tp
                End If
                Exit Sub
            End If
        Next
        ' The tab header gets the caption cut through mmLeft with 50, and the tooltip keeps the
        ' full caption.
        Dim t As New TabPage(mmLeft(a_lwlawCap, 50))
        t.ToolTipText = a_lwlawCap
        t.Name = a_lwlawid.ToString.Trim
        Dim c As New NORVEVIAApprovedViewSimpleUC
        c.Dock = DockStyle.Fill
        t.Controls.Add(c)
        tbc.TabPages.Add(t)
        If a_isStayAtList = False Then
            tbc.SelectedTab = t
        End If

        ' Pending window messages are processed so the new tab is added and shown before the text
        ' is fetched into it.
        Application.DoEvents()
        Application.DoEvents()
        ' The list's search text is passed to the viewer as its highlight text.
        Dim strSearch = NorveviaAppConfirmationList1.txtSearch.Text
        c.txtMatnHighlight.Text = strSearch
        c.fetchLawText(a_lwlawid, a_lwlawCap, -1, "", True, Me.Name)

    End Sub
    Private Sub NorveviaAppConfirmationList1_Action(ByVal a_lwlawId As String, ByVal a_lwCaption As String, ByVal a_lwAppDate As String, ByVal a_lwApprover As String, ByVal a_lwApproverId As String, ByRef a_row As System.Data.DataRow) Handles NorveviaAppConfirmationList1.Action
        Dim tmp As String = ""
        Try
            Dim lwId = a_lwlawId
            tmp = a_lwCaption
            Dim frm_ = New frmNORVEVIAApprovedConfirmEdit
            ' Both approver combos are filled from the same list, and the second one gets its own
            ' copy of the table.
            Dim dt = g_UserCurr.dtApproverListConfirm()
            setCombo(frm_.cmbApprover, dt, "c", "id")
            setCombo(frm_.cmbApproverNew, dt.Copy(), "c", "id")
            ' row2Ctl sets vp_lwId from the row's id column; the next line then replaces it with
            ' the id the event passed in.
            row2Ctl(frm_, a_row)
            frm_.vp_lwId = lwId
            frm_.vp_row = a_row
            frm_.prepair()
            Dim strusr = a_row("usi").ToString.Trim
            ' An empty usi becomes "0" so Int32.Parse does not throw on it; any other text that is
            ' not numeric still throws and is caught below.
            If strusr.Trim.Equals("") Then
                strusr = "0"
            End If
            ' Both save buttons are hidden and disabled only when usi is 20224, that user is not
            ' the current one, and the current UserId is neither 4 nor -100.
            If Int32.Parse(strusr) = 20224 AndAlso
                Int32.Parse(strusr) <> g_UserCurr.UserId AndAlso g_UserCurr.UserId <> 4 AndAlso Not g_UserCurr.UserId = -100 Then

                frm_.btnSave.Visible = False
                frm_.btnSaveAndClose.Visible = False
                frm_.btnSave.Enabled = False
                frm_.btnSaveAndClose.Enabled = False

            End If

            Dim lawIdValue As Decimal = 0
            ' The id is parsed with the invariant culture, so the number written into the SQL
            ' never takes a local decimal separator; if parsing fails, lawIdValue stays 0 and the
            ' query uses id=0.
            Decimal.TryParse(a_row("id").ToString.Trim, NumberStyles.Number, CultureInfo.InvariantCulture, lawIdValue)
            Dim dtLaw = getDT("select isnull(ISREGULATION,0) r , isnull(ISOPINION,0) o , isnull(ISCONGRESS,0) c, isnull(ISCORRECTIONLETTER,0) l, isnull(isLawTasmim,0) t, isnull(isLawOther,0) ot   from lwlawConfirm where id=" + lawIdValue.ToString(CultureInfo.InvariantCulture), Me.Name + ".initEditRec.getLawTypes.lwLaID" + a_row("id").ToString)
            ' With no matching row, none of the six type checkboxes is set here.
            If dtLaw.Rows.Count > 0 Then
                Dim rLawType = dtLaw.Rows(0)
                ' A flag counts as set when its text is "1", "-1" or "true" in any case, so an
                ' int, a bit or a boolean column all work; isnull in the query turns a null into
                ' 0, which leaves the box unchecked.
                If rLawType.Item("r").ToString.Trim.Equals("1") OrElse
                    rLawType.Item("r").ToString.Trim.Equals("-1") OrElse
                    rLawType.Item("r").ToString.ToLower.Trim.Equals("true") Then
                    frm_.chkIsReg.Checked = True
                Else
                    frm_.chkIsReg.Checked = False
                End If

                If rLawType.Item("o").ToString.Trim.Equals("1") OrElse
                    rLawType.Item("o").ToString.Trim.Equals("-1") OrElse
                    rLawType.Item("o").ToString.ToLower.Trim.Equals("true") Then
                    frm_.chkIsOpinion.Checked = True
                Else
                    frm_.chkIsOpinion.Checked = False
                End If

                If rLawType.Item("c").ToString.Trim.Equals("1") OrElse
                    rLawType.Item("c").ToString.Trim.Equals("-1") OrElse
                    rLawType.Item("c").ToString.ToLower.Trim.Equals("true") Then
                    frm_.chkIsISCONGRESS.Checked = True
                Else
                    frm_.chkIsISCONGRESS.Checked = False
                End If
                If rLawType.Item("l").ToString.Trim.Equals("1") OrElse
                   rLawType.Item("l").ToString.Trim.Equals("-1") OrElse
                   rLawType.Item("l").ToString.ToLower.Trim.Equals("true") Then
                    frm_.chkIsISCORRECTIONLETTER.Checked = True
                Else
                    frm_.chkIsISCORRECTIONLETTER.Checked = False
                End If
                If rLawType.Item("t").ToString.Trim.Equals("1") OrElse
                    rLawType.Item("t").ToString.Trim.Equals("-1") OrElse
                    rLawType.Item("t").ToString.ToLower.Trim.Equals("true") Then
                    frm_.chkisTasmimGhanooni.Checked = True
                Else
                    frm_.chkisTasmimGhanooni.Checked = False
                End If
                If rLawType.Item("ot").ToString.Trim.Equals("1") OrElse
                    rLawType.Item("ot").ToString.Trim.Equals("-1") OrElse
                    rLawType.Item("ot").ToString.ToLower.Trim.Equals("true") Then
                    frm_.chkIsLawOtherType.Checked = True
                Else
                    frm_.chkIsLawOtherType.Checked = False
                End If
            End If
            ' ShowDialog blocks, so the handler stays attached exactly while the dialog can raise
            ' Action, and it is detached before Dispose.
            AddHandler frm_.Action, AddressOf vp_frm_Action
            frm_.ShowDialog()
            RemoveHandler frm_.Action, AddressOf vp_frm_Action
            frm_.Dispose()
            frm_ = Nothing
        Catch ex As Exception
            ' Any failure in this handler, such as a non-numeric usi, ends up here and the caption
            ' kept in tmp is added to the message.
            showErrorMSG(ex, "بروز خطا در فرآيند حذف مصوبه زير " + vbCrLf + tmp)
        End Try

    End Sub
    ''' <summary>
    ''' Each validity checkbox follows the same rule as the type flags: "1", "-1" or "true" checks
    ''' it, and anything else, including an empty value, clears it.
    ''' </summary>
    Private Sub row2Ctl(ByRef a_frm As frmNORVEVIAApprovedConfirmEdit, ByRef a_row As System.Data.DataRow)
        If a_row("ic").ToString.Trim.Equals("1") OrElse
            a_row("ic").ToString.Trim.Equals("-1") OrElse
            a_row("ic").ToString.ToLower.Trim.Equals("true") Then
            a_frm.chkIsCapValid.Checked = True
        Else
            a_frm.chkIsCapValid.Checked = False
        End If

        If a_row("idt").ToString.Trim.Equals("1") OrElse
            a_row("idt").ToString.Trim.Equals("-1") OrElse
            a_row("idt").ToString.ToLower.Trim.Equals("true") Then
            a_frm.chkIsDateValid.Checked = True
        Else
            a_frm.chkIsDateValid.Checked = False
        End If

        If a_row("ia").ToString.Trim.Equals("1") OrElse
            a_row("ia").ToString.Trim.Equals("-1") OrElse
            a_row("ia").ToString.ToLower.Trim.Equals("true") Then
            a_frm.chkIsApproverIdValid.Checked = True
        Else
            a_frm.chkIsApproverIdValid.Checked = False
        End If

        If a_row("la").ToString.Trim.Equals("1") OrElse
            a_row("la").ToString.Trim.Equals("-1") OrElse
            a_row("la").ToString.ToLower.Trim.Equals("true") Then
            a_frm.chkIsLaw.Checked = True
        Else
            a_frm.chkIsLaw.Checked = False
        End If

        If a_row("la1").ToString.Trim.Equals("1") OrElse
            a_row("la1").ToString.Trim.Equals("-1") OrElse
            a_row("la1").ToString.ToLower.Trim.Equals("true") Then
            a_frm.chkIsLawValid.Checked = True
        Else
            a_frm.chkIsLawValid.Checked = False
        End If

        Dim lwId = a_row("id").ToString.Trim
        Dim lwCap = a_row("c").ToString.Trim
        Dim lwDt = a_row("d1").ToString.Trim
        Dim lwAprover = a_row("ap").ToString.Trim
        Dim lwApproverId = a_row("api").ToString.Trim
        a_frm.vp_lwId = lwId
        a_frm.vp_lwCap = lwCap
        a_frm.txtcaption.Text = lwCap
        a_frm.txtCaptionEdited.Text = a_row("c1").ToString.Trim
        a_frm.txtFolderNo.Text = a_row("fn").ToString.Trim
        a_frm.txtFolderDesc.Text = a_row("fd").ToString.Trim
        a_frm.txtDateValid.Text = a_row("d2").ToString.Trim
        a_frm.vp_lwDate = lwDt
        a_frm.txtDate.Text = lwDt
        a_frm.vp_lwapproverId = lwApproverId
        ' The approver combo is selected by value using the row's api column.
        a_frm.cmbApprover.SelectedValue = lwApproverId
        ' When ap1 is empty, "null" or "0", the new-approver combo has no selection; otherwise it
        ' is selected by the value in api1.
        If a_row("ap1").ToString.Trim.Equals("") OrElse
            a_row("ap1").ToString.ToLower.Trim.Equals("null") OrElse
            a_row("ap1").ToString.Trim.Equals("0") Then
            a_frm.cmbApproverNew.SelectedIndex = -1
        Else

            a_frm.cmbApproverNew.SelectedValue = a_row("api1").ToString.Trim

        End If
    End Sub

    Public Sub init()
        NorveviaAppConfirmationList1.init()

    End Sub
    Private Sub vp_frm_Action(ByRef a_sender As Object, ByVal a_request As String)

        ' Only a trimmed, case-sensitive "reorder" request does anything here; any other request
        ' is ignored.
        If a_request.Trim.Equals("reorder") Then
            NorveviaAppConfirmationList1.reorderSet()

        End If
    End Sub

#End Region

    Private Sub NorveviaAppConfirmationList1_Load(sender As Object, e As EventArgs) Handles NorveviaAppConfirmationList1.Load

    End Sub
End Class
