Imports System.Windows.Forms
Public Class frmNORVEVIAApprovedChanges
    Public v_lwPlanId As String = ""
    Public v_callerName As String = ""
    Private WithEvents v_uc As RenteFen.UCApprovedRelationList
    ''' <summary>
    ''' Field initialisers run before the designer text is applied, so LawCap or the Load handler,
    ''' whichever runs first, captures this caption again.
    ''' </summary>
    Private vp_frmCap As String = Me.Text          'متن سر برگ فرم
    Private vp_frmCapTaken As Boolean

    Private vp_isEffecterList As Boolean
    Private vp_lawCap As String
    Public Property LawCap() As String
        Get
            Return vp_lawCap
        End Get
        Set(value As String)
            vp_lawCap = value
            If Not vp_frmCapTaken Then
                vp_frmCap = Me.Text
                vp_frmCapTaken = True
            End If
            ' The direction wording follows uc1.v_isEffecterList, not vp_isEffecterList.
            Me.Text = vp_frmCap & " -  مصوبات " & IIf(uc1.v_isEffecterList, " اثرگذار بر ", " متاثر از ") & vp_lawCap
        End Set
    End Property

    Public Sub loadData(a_lwLawId As String, a_lwPlanId As String, ByVal a_isEffecterList As Boolean, ByVal a_callerName As String)
        v_callerName = a_callerName
        v_lwPlanId = a_lwPlanId
        vp_isEffecterList = a_isEffecterList
        uc1.loadApprovedRelation(a_lwLawId, a_isEffecterList, v_lwPlanId, a_callerName & Me.Name & ".loadData.")
        ' v_uc is hooked only after loading, so Action events raised during loadApprovedRelation
        ' do not reach v_uc_Action.
        v_uc = uc1
    End Sub
    Private Sub showCodification(a_lwLawId As String)
        Try
            ' Val gives 0 for non-numeric text, so ids like "abc", "0" or "-3" are rejected.
            If a_lwLawId.Trim.Equals("") OrElse Val(a_lwLawId) <= 0 Then
                MsgBox("مصوبه جهت نمایش در فرم کدیفیکاسیون درست انتخاب نشده است", MsgBoxStyle.Critical, "اشکال در انتخاب مصوبه")
                Exit Sub
            End If
            Dim frm As New frmNORVEVIAApprovedManagement
            '============= اعلام پارامترهای اولیه به فرم
            frm.v_callerName = Me.v_callerName & Me.Name & ".lwCodific."
            frm.MdiParent = g_mdiForm
            frm.Show()
            frm.loadData()
            frm.gotoLawWithID(CDec(a_lwLawId), True)
            If v_lwPlanId.Trim.Equals("") Then
                frm.cmbPlan.SelectedIndex = -1
            Else
                frm.cmbPlan.SelectedValue = CStr(Val(v_lwPlanId))
            End If
        Catch ex As Exception
            MsgBox("بروز خطا:" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "خطا در نمایش مصوبه")
        End Try
    End Sub
    Private Sub uc1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uc1.Load

    End Sub
    Private Sub v_uc_Action(ByRef a_sender As Object, ByVal a_request As String) Handles v_uc.Action
        ' The sender carries the selected law id as text.
        If a_request.Trim.Equals("approveddoubleclicked") Then showCodification(a_sender.ToString.Trim)
    End Sub

    Private Sub cntMnuNaskh_SecNaskh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMnuNaskh_SecNaskh.Click

    End Sub
    ''' <summary>
    ''' نمایش تغییرات وابسته به مصوبه
    ''' </summary>
    ''' <param name="a_isLawAll">در صورتیکه مقدار برابر صحیح باشد مصوبه در نظر گرفته می شود و در غیر اینصورت حکم</param>
    Public Sub showNaskh(ByVal a_isLawAll As Boolean)
    End Sub
    Private Sub frmNORVEVIAApprovedChanges_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' LawCap builds the title from this value and captures it itself when set before Load,
        ' so it is taken only once.
        If Not vp_frmCapTaken Then
            vp_frmCap = Me.Text
            vp_frmCapTaken = True
        End If
    End Sub
End Class
