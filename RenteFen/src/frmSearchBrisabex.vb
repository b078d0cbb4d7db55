' Declares the controls of a search form (grid columns, navigation and search buttons, two check
' boxes and a context-menu item) and its runtime state: a type selector, a row position, DataTable
' caches, Boolean guard flags and four child forms whose events it can handle. The constructor
' builds the controls, and Dispose releases the component container before the base form.
Imports System.Data.SQLite
Imports SyveLia
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSearchBrisabex
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cntMenu1_viewFirstBodyComplete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents F_CMBaseTableID_SectionStatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFavCap As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RULENO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TextOrder As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StateNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents collawid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents collawsecid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coltitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colapprovaldate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents apcaption As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coltopiccap As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colhierarchy As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colbody As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents collwstatusid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnSearchLawOfPlan As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnPrev As System.Windows.Forms.Button
    Friend WithEvents chkIsWithOutBlackList As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsWhitelistOnly As System.Windows.Forms.CheckBox

    Public v_type As Integer '< 1 indicate shouray verma state
    '1 : vara
    '2 : sherasat
    '3 : nahad
    Dim v_currentRowIndex As Integer = -1
    ''' <summary>
    ''' Like v_dtKeyword, this table has no initializer, so it is Nothing until code assigns it.
    ''' </summary>
    Dim v_dtWordBL As DataTable

    Dim v_ignoreDGVWord As Boolean = False

    Dim v_ignoreFav As Boolean = False

    ''' <summary>
    ''' WithEvents means Handles clauses on these fields are detached from the old child form and
    ''' attached to the new one each time a different instance is assigned.
    ''' </summary>
    Dim WithEvents v_frmKey As frmKeyword
    Dim WithEvents v_frmTopic As frmLWTopicNahad
    Dim WithEvents v_frmFavSelect As frmFavSelect
    Dim WithEvents v_frmPlanSelect As frmPlan

    Dim v_dtKeyword As DataTable
    Dim v_ignoreCellChange As Boolean = False

    Dim v_ignorePlan As Boolean = False

    Dim v_dtKey As DataTable = Nothing

    Dim vp_dtNoWordOK As DataTable = Nothing
    Dim vp_dtWordOK As DataTable = Nothing

    ''' <summary>
    ''' The WithEvents control fields stay Nothing until InitializeComponent assigns them, so it
    ''' must run before any control is touched.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' When disposing is False the call comes from finalization, so the managed component
            ' container is left untouched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base form is still disposed if disposing the container
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
