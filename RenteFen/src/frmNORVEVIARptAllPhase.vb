' Declares the form's controls as WithEvents fields so handlers can bind to them with Handles
' clauses: filter check boxes and text boxes, a context menu of export items, a select button and
' the grid's columns. It also holds three string fields of form state, one public and two private.
Imports System.Data.SQLite
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports System.Math

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmNORVEVIARptAllPhase
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents chkIsStatus As CheckBox
    Friend WithEvents chkIsNasekhNote As CheckBox
    Friend WithEvents txtFullPathSep As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents chkIsReverseFullPath As CheckBox
    Friend WithEvents txtSecPathSep As TextBox
    Friend WithEvents Label9 As Label
    ''' <summary>
    ''' Export menu items come in groups split by the two separators declared below.
    ''' </summary>
    Friend WithEvents cntMnuExport_ExportRptAll As ToolStripMenuItem
    Friend WithEvents cntMnuExport_ExportRptTanghihDetailed As ToolStripMenuItem
    Friend WithEvents cntMnuExport_ExportRptOfTanghih As ToolStripMenuItem
    Friend WithEvents cntMnuExport_ExportRptGrid As ToolStripMenuItem
    Friend WithEvents cntMnuExport_sep1 As ToolStripSeparator
    Friend WithEvents btnSelectPlan As Button
    Friend WithEvents chkIsNasekh_SecText As CheckBox
    Friend WithEvents chkIsNasekh_approver As CheckBox
    Friend WithEvents chkIsLawApprover As CheckBox
    Friend WithEvents cntMnuExport_NasekhMansookh As ToolStripMenuItem
    Friend WithEvents cntMnuExport_sep2 As ToolStripSeparator
    ''' <summary>
    ''' Columns are kept as named fields so code can refer to each column directly rather than by
    ''' its index in the grid.
    ''' </summary>
    Friend WithEvents colCaption As DataGridViewTextBoxColumn
    Friend WithEvents colIsProtocol As DataGridViewCheckBoxColumn
    Friend WithEvents colfullpath As DataGridViewTextBoxColumn
    Friend WithEvents colsectiontext As DataGridViewTextBoxColumn
    Friend WithEvents colSecText As DataGridViewTextBoxColumn
    Friend WithEvents colPlansCap As DataGridViewTextBoxColumn
    Friend WithEvents colAPPROVEDATELast As DataGridViewTextBoxColumn
    Friend WithEvents colLawNo As DataGridViewTextBoxColumn
    Friend WithEvents colIsStatus As DataGridViewTextBoxColumn
    Friend WithEvents colLawNote As DataGridViewTextBoxColumn
    Friend WithEvents colId As DataGridViewTextBoxColumn
    Friend WithEvents colsecId As DataGridViewTextBoxColumn
    Friend WithEvents c1 As DataGridViewTextBoxColumn
    Friend WithEvents p1 As DataGridViewTextBoxColumn
    Friend WithEvents st1 As DataGridViewTextBoxColumn
    Friend WithEvents cntMnuExport_NasekhMansookh_Merged As ToolStripMenuItem
    Friend WithEvents chkIsPlanDeleted As CheckBox
    Friend WithEvents chkIsPlanNotDeleted As CheckBox
    Friend WithEvents txtDateFTNG As TextBox
    Friend WithEvents txtDateTTNG As TextBox
    Friend WithEvents Label10 As Label

    ''' <summary>
    ''' Dim at class level makes this field Private to the form.
    ''' </summary>
    Dim v_capForm As String
    ''' <summary>
    ''' Public, so code that creates this form can set it before the form is shown.
    ''' </summary>
    Public v_callerName As String
    ''' <summary>
    ''' Starts as an empty string rather than Nothing, so string operations work before anything is
    ''' assigned to it.
    ''' </summary>
    Dim vp_SeletedNodes As String = ""

End Class
