' Declares the designer-managed half of a Windows Forms window: grid columns, buttons, check
' boxes, a label, a text box and a context menu with two items. All of these are held as
' WithEvents fields, so any handler bound with Handles follows whichever instance the field
' currently holds. The constructor runs InitializeComponent, and the Dispose override releases the
' components container before passing control to the base Form. Two plain fields hold form-level
' state: an integer that starts at 3 and a copy of the form's caption taken at construction.
Imports System.Data.SqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmRailWayImport
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because each column field is WithEvents, assigning a different column object to one of these
    ''' fields detaches Handles-based handlers from the old object and attaches them to the new one.
    ''' </summary>
    Friend WithEvents coltitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colIDentity As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coltitlerail As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colrowno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colrulegrouptitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colapprovercaprail As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colapprovaldate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colappdaterail As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colexecutercap As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colexecutercaprail As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colstatuscap As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colstatuscaprail As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coltopiccap As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coloriginid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coleffectivecap As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coleffectivecaprail As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colbody As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colbodyrail As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coleblaghnorail As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coleblaghdaterail As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colpublishnorail As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colpublishdaterail As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colshooradaterail As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colrundaterail As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coldeadlinerail As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coleffectionrail As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colappcategory As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colappcategory1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblPlanCap As System.Windows.Forms.Label
    Friend WithEvents btnGhavanin As System.Windows.Forms.Button
    Friend WithEvents btnProtocols As System.Windows.Forms.Button
    Friend WithEvents btnReg As System.Windows.Forms.Button
    Friend WithEvents btnInternal_ErrorList As System.Windows.Forms.Button
    Friend WithEvents chkIsSnoNull As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsCapNotSame As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsDateNotSame As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtResualtCount As System.Windows.Forms.TextBox
    Friend WithEvents chkIsNotShowSame As System.Windows.Forms.CheckBox
    Friend WithEvents btnSQL2MySQL_2WebSite As System.Windows.Forms.Button
    Friend WithEvents btnProcessRepSec As System.Windows.Forms.Button
    Friend WithEvents mnu1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnu_Codofication As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_ApprovalsPlanning As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnProtocols_SecPlan As System.Windows.Forms.Button
    Friend WithEvents btnUpdateProtocolLawType As System.Windows.Forms.Button
    Friend WithEvents btnInsertStatusNote As System.Windows.Forms.Button
    Friend WithEvents btnInternalRegu As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button

    ''' <summary>
    ''' Every new instance starts with 3 here; as a private Dim field it is reachable only from code
    ''' inside frmRailWayImport.
    ''' </summary>
    Dim v_gridDataType As Integer = 3
    ''' <summary>
    ''' Field initializers run before the body of New, so Text is read before InitializeComponent
    ''' executes, and later changes to the caption do not update this copy.
    ''' </summary>
    Dim v_capForm As String = Me.Text

    ''' <summary>
    ''' Constructor code that uses the form's controls should come after InitializeComponent, the
    ''' designer's setup call, not before it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base Form is disposed even if disposing the container
        ' throws.
        Try
            ' Managed components are released only when disposing is True, meaning an explicit
            ' Dispose call rather than finalization; the Nothing check covers a form whose
            ' container was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The same flag is passed on so the base Form can release its window handle and child
            ' controls.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
