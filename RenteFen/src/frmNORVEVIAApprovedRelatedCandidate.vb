' Dialog that lists candidate approved laws which may relate to a given law and plan, shown in the
' embedded uc1 control. loadData must run first. It stores the caller name and plan id, fills uc1,
' and binds uc1 to v_uc so that its Action events arrive here. A double-click reported through
' Action opens the codification management form on the chosen law and reuses the plan id to
' preselect the plan.
Imports RenteFen.mdlDB
Public Class frmNORVEVIAApprovedRelatedCandidate

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Public v_lwPlanId As String = ""
    Public v_callerName As String = ""
    Private WithEvents v_uc As UCApprovedRelationCandidate
    Public Sub loadData(ByVal a_lwLawId As String, ByVal a_lwPlanId As String, ByVal a_callerName As String)
        v_callerName = a_callerName
        v_lwPlanId = a_lwPlanId
        uc1.loadApprovedRelation(a_lwLawId, v_lwPlanId, a_callerName & Me.Name & ".loadData.")
        v_uc = uc1
        Me.Text = "  ليست مصوبات مرتبط احتمالي پيشنهادي - تعداد : " & uc1.dtGridCount.ToString.Trim
    End Sub
    Private Sub showCodification(ByVal a_lwLawId As String, ByVal a_lawCap As String)

        Try


            ' Val of a non-numeric id gives 0, so "abc" is rejected here like "0".
            If a_lwLawId.Trim.Equals("") OrElse Val(a_lwLawId) <= 0 Then
                MsgBox("مصوبه جهت نمایش در فرم کدیفیکاسیون درست انتخاب نشده است", vbCritical, "اشکال در انتخاب مصوبه")
                Exit Sub
            End If
            Dim frm1 As New frmNORVEVIAApprovedManagement
            frm1.v_callerName = v_callerName & Me.Name & ".lwCodific."
            frm1.MdiParent = g_mdiForm
            frm1.Show()
            frm1.txtMatnHighlight.Text = a_lawCap
            frm1.loadData()
            frm1.gotoLawWithID(a_lwLawId, True)
            If v_lwPlanId.Trim.Equals("") Then
                frm1.cmbPlan.SelectedIndex = -1
            Else
                ' CStr(Val(...)) normalizes the id, e.g. " 007" becomes "7".
                frm1.cmbPlan.SelectedValue = CStr(Val(v_lwPlanId))
            End If
        Catch ex As Exception
            MsgBox("بروز خطا:" & vbCrLf & ex.Message, vbCritical, "خطا در نمایش مصوبه")
        End Try
    End Sub

    Private Sub uc1_Load(sender As System.Object, e As System.EventArgs) Handles uc1.Load

    End Sub

    Private Sub v_uc_Action(ByRef a_sender As Object, ByVal a_request As String, ByVal a_data As String) Handles v_uc.Action
        If a_request.Trim.Equals("approveddoubleclicked") Then
            ' The sender carries the law id, and the data carries the caption used as highlight
            ' text.
            showCodification(a_sender.ToString.Trim, a_data)
        End If
    End Sub

    Private Sub cntMnuNaskh_SecNaskh_Click(sender As System.Object, e As System.EventArgs)
    End Sub
    Public Sub showNaskh(ByVal a_isLawAll As Boolean)

    End Sub

    
End Class
