' Declares the control's shared state fields, runs the designer setup in the constructor, and on
' Dispose releases the designer component container before the base control. The fields are kept
' across calls on the control.
Imports System.Data.SqlClient
Imports System.Text
Imports System.IO.Compression
Imports RenteFen.ReportGeneratorUtil
Imports System.Data.OleDb

Partial Public Class UCAIPApprovedManagement
    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer

    Public v_lawSNO As Long = -1
    Public v_lawID As Long = -1
    ''' <summary>
    ''' Field initializers run before the constructor body, so this captures Text before
    ''' InitializeComponent can change it.
    ''' </summary>
    Public v_formCap As String = Text
    Dim v_ignorePlanChanged As Boolean = False
    Dim v_ignoreUserChanged As Boolean = False
    Dim v_ignoreLetterChanged As Boolean = False
    ''' <summary>
    ''' Starts as an SQL condition that is true for every row.
    ''' </summary>
    Dim v_lastWCTotal As String = " 1=1 "
    Dim v_wcPlanForce As String = " 1=1 "
    Dim v_extQ As String = ""
    Dim v_lastOPT As Integer = -1
    Dim v_traceMouse As New StringBuilder("")
    Dim v_nodeTrcMouse As New TreeNode("UserCapture")
    Dim v_lastPlanId As String = "-1"
    Dim v_lastSysCondid As Boolean = False
    Dim v_lastIsActivePlan As Boolean = False
    Public v_callerName As String = ""
    Dim v_ignoreChkIsLawPlanTvChecked As Boolean = False
    Dim v_ignoreMatnChecked As Boolean = False
    Dim v_zoomFactor As Single = 1.0
    Dim v_lwId_relation As String = "-100"

    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block runs the base Dispose even if disposing the components throws.
        Try
            ' Disposal from a finalizer passes False, so the component container is then left
            ' alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
