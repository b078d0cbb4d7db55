' Declares part of a designer-generated Windows Form: nine grid text columns, several DataTables
' and Boolean flags, and a row index that starts at -1. The constructor runs InitializeComponent,
' and Dispose releases the components container before the base form's cleanup.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmNORVEVIAKeywordCycleManager
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents collawid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents collawsecid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coltitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colapprovaldate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents apcaption As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coltopiccap As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colhierarchy As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colbody As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents collwstatusid As System.Windows.Forms.DataGridViewTextBoxColumn

    Public v_type As Integer
    ''' <summary>
    ''' Starts at -1, which lies outside the zero-based range of grid row indices.
    ''' </summary>
    Private v_currentRowIndex As Integer = -1
    Private v_dtWordBL As DataTable
    Private v_ignoreDGVWord As Boolean = False
    Private v_ignoreFav As Boolean = False
    Private v_dtKeyword As DataTable


    Private v_ignoreCellChange As Boolean = False
    Private v_ignorePlan As Boolean = False

    Private v_dtKey As DataTable = Nothing
    Private vp_dtNoWordOK As DataTable = Nothing
    Private vp_dtWordOK As DataTable = Nothing

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes MyBase.Dispose run even if disposing the container throws.
        Try
            ' The container is released only on an explicit dispose, and only when it was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
