' A Windows Forms form class, this part holding its designer plumbing: the constructor, the
' Dispose override, the WithEvents control fields (context-menu items, a button and grid columns)
' and the form's working state. The constructor runs InitializeComponent, and Dispose later
' releases the components container that those controls may be registered in. The remaining fields
' hold per-instance state such as a row index, a DataTable, references to an HTML document and
' element, and two other forms whose events this class can handle.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmApprovalsPlaning
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs InitializeComponent before anything else so the control fields are set up before other
    ''' code on the form uses them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form's Dispose still runs even if disposing the
        ' container throws.
        Try
            ' The container is released only on an explicit Dispose(True) call, not during
            ' finalization, and is skipped when it was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ''' <summary>
    ''' This container is owned by the form and is disposed in Dispose above.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cmnu1_LawAllNaskh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnNaskh As System.Windows.Forms.Button
    Friend WithEvents cmnu1_sep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmnu1_ApprovedRelationList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnu1_ApprovedRelationListEffective As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnu1_sep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmnu1_delLaw As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnu1_editLaeSpec As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnu1_editLawFirstContent As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnu1_editLawContentHistory As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnu1_editLawStructure As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents F_CMBaseTableID_SectionStatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colradif As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFavCap As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RULENO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TextOrder As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StateNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents collawid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents collawsecid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coltitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colsno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colapprovaldate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents apcaption As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coltopiccap As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colbody As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents collwstatusid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cola As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmnu1_sep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmnu1_showLawTextRaw As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Handlers must match the ActionEventHandler delegate's signature.
    ''' </summary>
    Public Event Action As ActionEventHandler

    Private v_ignoreCellChange As Boolean = False

    Public v_type As Integer
    ''' <summary>
    ''' It starts at -2, which is neither a valid grid row index nor the -1 that DataGridView uses
    ''' for header cells.
    ''' </summary>
    Private v_rowIndx As Integer = -2
    ''' <summary>
    ''' WithEvents lets methods of this class handle the other form's events through Handles
    ''' clauses; the field stays Nothing until assigned.
    ''' </summary>
    Private WithEvents v_frmPlanSelect As frmPlan
    ''' <summary>
    ''' It is created with the form, so it is never Nothing when first read.
    ''' </summary>
    Private v_dtSecText As New DataTable
    ''' <summary>
    ''' WithEvents lets this class handle the HTML document's events; the document and element start
    ''' as Nothing.
    ''' </summary>
    Private WithEvents v_IEDoc As HtmlDocument
    Private v_currElement As HtmlElement
    Private v_currElmStyle As String = ""

    ''' <summary>
    ''' Like the other form reference above, its events can be handled here once it is assigned.
    ''' </summary>
    Private WithEvents v_frmTang As frmTanghih

    Public v_callerName As String = ""
    Public v_lwlawId4Related As String = ""

    Public vp_isDoc As Boolean = False
    ''' <summary>
    ''' It starts at 0 until a value is set.
    ''' </summary>
    Private vp_lwLawID As Decimal = 0

End Class
