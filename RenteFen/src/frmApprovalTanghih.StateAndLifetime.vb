' Keeps the form's public state in fields with default values, builds the form through
' InitializeComponent, and releases its component container when the form is disposed.
Partial Public Class frmApprovalTanghih
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Public v_noteId As Decimal = -1
    ''' <summary>
    ''' The note identifier fields default to -1, while the law and section identifier fields below
    ''' default to 0.
    ''' </summary>
    Public v_noteParentId As Decimal = -1
    Public v_userName As String = ""
    Public v_lwplanId As String = ""
    Public v_lwTaghtiDesc As String = ""
    Public v_isFirstSectionText As Boolean = True
    Public v_lawIdOld As Decimal = 0
    Public v_lawSecIdOld As Decimal = 0
    Public v_lawId As Decimal = 0
    Public v_lawSecId As Decimal = 0
    Public v_secCapText As String = ""
    Public v_callerName As String = ""
    Public v_copyFlag As Integer = 0
    Public v_lawId_Eff As Decimal = 0
    Public v_lawsecId_Eff As Decimal = 0
    Public vp_ignoreEffChange As Boolean = True

    ''' <summary>
    ''' The form's controls are created by InitializeComponent when the form is constructed.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block lets the base Form release its own resources even if disposing the
        ' component container throws.
        Try
            ' The container is disposed only when disposing is True and the container is not
            ' Nothing.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
