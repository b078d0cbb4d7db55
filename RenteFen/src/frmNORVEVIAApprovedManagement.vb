' Partial Windows Forms class that declares several menu items, two separators and three check
' boxes as WithEvents fields, plus private fields holding tree nodes, a color and a data table.
Option Explicit On
Imports System.Runtime.InteropServices.Marshal
Imports System.Runtime.InteropServices
Imports RenteFen.MG2Tree
Imports System.Text
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmNORVEVIAApprovedManagement
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods bind to these controls' events through Handles clauses; if a field
    ''' is reassigned, those handlers move to the new object.
    ''' </summary>
    Friend WithEvents mnuPlanDetailFilter_time As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPlanDetailFilter_username As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkIsOpinions As System.Windows.Forms.CheckBox
    Friend WithEvents mnuSec_sep5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSec_editSectionText As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSec_DelLwSection As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSec_InsertLWSection As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSec_sep6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSec_MajlesMozakerat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSec_NegahbanMozakerat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkIsTrusted_Identity As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsConfirmed_Identity As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' In Visual Basic one As clause after a comma-separated list gives both names the type
    ''' LawNode.
    ''' </summary>
    Private v_nodeRClickedLates, v_nodeSelectedLates As LawNode
    Private v_nodeSelectedDeAct As TreeNode
    Private v_nodeSelectedDeActBackColor As Color
    ''' <summary>
    ''' As a reference-type field, this stays Nothing until it is assigned.
    ''' </summary>
    Private v_dtRel As DataTable
End Class
