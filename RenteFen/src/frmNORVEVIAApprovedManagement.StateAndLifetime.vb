Imports MySql.Data.MySqlClient

Partial Public Class frmNORVEVIAApprovedManagement
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Public v_lawSNO As Int64 = -1
    Public v_lawID As Int64 = -1
    ''' <summary>
    ''' Initializers run before InitializeComponent in the constructor, so this captures the form's
    ''' text before the designer sets the caption, not the designed title.
    ''' </summary>
    Public v_formCap As String = Me.Text
    Private v_ignorePlanChanged As Boolean = False ''#### use this to avoid original routine when set bya codes
    Private v_ignoreUserChanged As Boolean = False
    Private v_ignoreLetterChanged As Boolean = False
    ''' <summary>
    ''' An always-true condition, so further AND terms can be appended without special-casing the
    ''' first one.
    ''' </summary>
    Private v_lastWCTotal As String = " 1=1 "
    Private v_wcPlanForce As String = " 1=1 "
    Private v_extQ As String = ""
    Private v_lastOPT As Integer = -1
    Private v_traceMouse As New System.Text.StringBuilder("")
    Private v_nodeTrcMouse As New TreeNode("UserCapture")
    Private v_lastPlanId As String = "-1"
    Private v_lastSysCondid As Boolean = False
    Private v_lastIsActivePlan As Boolean = False
    Public v_callerName As String = ""
    Private v_ignoreChkIsLawPlanTvChecked As Boolean = False
    Private v_ignoreMatnChecked As Boolean = False
    Private v_zoomFactor As Single = 1.0
    Private v_lwId_relation As String = "-100"
    ''''''''''this approver filter variable values are taken outside the class so better to make public '''''
    Public vp_approverFilter As String = ""
    Public vp_approverFilterIsNOT As Boolean = True
    Public vp_approverFilterIds As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes the base Form dispose its handle even if disposing the designer
        ' components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
