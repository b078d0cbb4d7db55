' Partial form class holding the window's controls: two UCListChecked lists, four filter check
' boxes, an export context menu with six items and two separators, a split container and a web
' browser. It also holds caption, caller and selection strings and a grid created in code.
' Construction runs InitializeComponent, and Dispose releases the component container before the
' base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmApprovedExport
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is disposed even if releasing the components
        ' throws.
        Try
            ' Components are released only on an explicit Dispose, not during finalization, and
            ' only when the container exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets event handlers elsewhere in the class bind to these controls with Handles
    ''' clauses.
    ''' </summary>
    Friend WithEvents lstTanghihNot As RenteFen.UCListChecked
    Friend WithEvents lstTanghih As RenteFen.UCListChecked
    Friend WithEvents chkIsFilterNote As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsFilterMatn As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsFilterCap As System.Windows.Forms.CheckBox
    Friend WithEvents cntMnuExport_sep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents chkIsFilterFullPath As System.Windows.Forms.CheckBox
    Friend WithEvents cntMnuExport_NasekhMansookh_Merged As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMnuExport_NasekhMansookh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMnuExport_sep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cntMnuExport_ExportRptOfTanghih As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMnuExport_ExportRptTanghihDetailed As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMnuExport_ExportRptAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMnuExport_ExportRptGrid As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMnuExport As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents splMain As System.Windows.Forms.SplitContainer
    Friend WithEvents wb1 As System.Windows.Forms.WebBrowser

    ''' <summary>
    ''' Field initializers run before the constructor calls InitializeComponent, so this reads Text
    ''' before any designer-set caption is applied.
    ''' </summary>
    Dim v_capForm As String = Me.Text
    Public v_callerName As String = ""
    Dim vp_SeletedNodes As String = ""
    ''' <summary>
    ''' This grid is not declared WithEvents, so no Handles clause can attach to its events.
    ''' </summary>
    Dim dgv1 As New DataGridView

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
