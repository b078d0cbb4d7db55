' The designer-generated half of a Windows Forms dialog: it declares the form's controls, builds
' them in the constructor and frees the component container on disposal. The constructor must call
' InitializeComponent before any code uses the control fields. Dispose releases the container
' first and then hands off to the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmConvertBedasht
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each field is declared WithEvents, so any handler that names one of these fields in a
    ''' Handles clause is attached automatically whenever a control is assigned to that field.
    ''' </summary>
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rdoSQLite As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chkSQLServer As System.Windows.Forms.CheckBox
    Friend WithEvents chkSQLServerAndAndroid As System.Windows.Forms.CheckBox
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents txtSQLiteNahadDBFilePath As System.Windows.Forms.TextBox
    Friend WithEvents btnSelectSQLIteNahadDB As System.Windows.Forms.Button
    Friend WithEvents txtAndroidDBFilePath As System.Windows.Forms.TextBox
    Friend WithEvents btnSelectAndroidDB As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtSQLiteNadahPass As System.Windows.Forms.TextBox
    Friend WithEvents rdoSQL As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents chkTopic As System.Windows.Forms.CheckBox
    Friend WithEvents chkExecuter As System.Windows.Forms.CheckBox
    Friend WithEvents chkEffective As System.Windows.Forms.CheckBox
    Friend WithEvents chkBody As System.Windows.Forms.CheckBox
    Friend WithEvents chkLaws As System.Windows.Forms.CheckBox
    Friend WithEvents chkOpinion As System.Windows.Forms.CheckBox
    Friend WithEvents chkAndroid As System.Windows.Forms.CheckBox
    Friend WithEvents lstRes As System.Windows.Forms.ListBox
    Friend WithEvents chkNullDate As System.Windows.Forms.CheckBox
    Friend WithEvents chkUpdate As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsIndexCreate As System.Windows.Forms.CheckBox
    Friend WithEvents chkLawOpinionMerg As System.Windows.Forms.CheckBox
    Friend WithEvents btnSetLWPlanHirerarchy As System.Windows.Forms.Button
    Friend WithEvents btnConvert2MySQL As System.Windows.Forms.Button
    Friend WithEvents txtMySqlPass As System.Windows.Forms.TextBox
    Friend WithEvents txtMySqlPort As System.Windows.Forms.TextBox
    Friend WithEvents txtMySqlUser As System.Windows.Forms.TextBox
    Friend WithEvents txtMySqlDB As System.Windows.Forms.TextBox
    Friend WithEvents txtMySqlServer As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btnConvertOpinion As System.Windows.Forms.Button
    Friend WithEvents btnAddPlanText2Section As System.Windows.Forms.Button
    Friend WithEvents btnInternalApprovedConvert As System.Windows.Forms.Button

    ''' <summary>
    ''' This is evaluated during instance initialization, before the constructor body calls
    ''' InitializeComponent, so it holds the form's Text as it stood then and not any caption
    ''' assigned later.
    ''' </summary>
    Dim v_capForm As String = Me.Text

    ''' <summary>
    ''' Until InitializeComponent runs, every control field above is Nothing, so no other setup may
    ''' come before this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The disposing flag is False on finalizer calls, when managed objects must be left
            ' alone. The components field is Nothing if no container was ever created, so the
            ' check avoids a NullReferenceException.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' This sits in Finally so the base form always releases its handle and child controls,
            ' even if disposing the container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
