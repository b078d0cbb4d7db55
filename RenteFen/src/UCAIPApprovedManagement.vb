Imports System.Text
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class UCAIPApprovedManagement
    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets methods in the class attach with Handles clauses; assigning a new
    ''' object to the field moves those handlers to it, and assigning Nothing detaches them.
    ''' </summary>
    Friend WithEvents mnuApproved_ApprovedRelationListEffective As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuApproved_ApprovedCodification As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Separators only draw a dividing line between the menu items around them, so they need no
    ''' handlers.
    ''' </summary>
    Friend WithEvents mnuApproved_sep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuApproved_LawRelationCandidateList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuApproved_LawSameList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuApproved_EditLawBaseInfo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowUserCaptureToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuApproved_sep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuApproved_ApprovedHeaderEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuApproved_ApprovedInsert As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuApproved_ApprovedSectionText As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The TextBox fields stay Nothing until objects are assigned, and any code reading their Text
    ''' before that throws a NullReferenceException.
    ''' </summary>
    Friend WithEvents txtApprovedBaseInfo As System.Windows.Forms.TextBox
    Friend WithEvents txtApproved As System.Windows.Forms.TextBox
    Friend WithEvents txtRecCount As System.Windows.Forms.TextBox
    Friend WithEvents txtRecNo As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    ''' <summary>
    ''' Each SplitContainer holds two panels divided by a movable splitter, so splitters can be
    ''' nested by placing one container inside a panel of another.
    ''' </summary>
    Friend WithEvents splContBody As System.Windows.Forms.SplitContainer
    Friend WithEvents splStructure As System.Windows.Forms.SplitContainer
    ''' <summary>
    ''' Each TreeNode in a TreeView belongs to only one tree at a time, so adding a node to a second
    ''' tree requires removing it or cloning it first.
    ''' </summary>
    Friend WithEvents tv1 As System.Windows.Forms.TreeView
    Friend WithEvents tvPlan As System.Windows.Forms.TreeView
    ''' <summary>
    ''' A ContextMenuStrip only appears when shown, either by calling Show or by being set as a
    ''' control's ContextMenuStrip property, which opens it on right-click.
    ''' </summary>
    Friend WithEvents mnuPlan As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuPlan_ShowPlanHasSec As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPlan_ShowAllPlan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents spltContentView As System.Windows.Forms.SplitContainer
    Friend WithEvents txtMatnHighlight As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The WebBrowser loads its page asynchronously after Navigate or after setting DocumentText,
    ''' so reading Document right after that may find the previous or incomplete content.
    ''' </summary>
    Friend WithEvents wb1 As System.Windows.Forms.WebBrowser
    ''' <summary>
    ''' The separators in this menu divide the items into groups of two, matching the pairs declared
    ''' between them.
    ''' </summary>
    Friend WithEvents mnuSec As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuSec_PrimPlan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSec_SecPlan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSec_sep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSec_PrimPlanAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSec_SecondPlanAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSec_sep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSec_AddPrimPlanOther As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSec_AddSecPlanOther As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSec_sep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSec_AddPrimPlanAllOther As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSec_AddSecPlanAllOther As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSec_sep4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuApproved_LawValidationSarih As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuApproved_LawAllNaskh As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Starts as Nothing until a node is stored here, so uses must check for Nothing first.
    ''' </summary>
    Private v_nodeRClickedLates As LawNode 'Tafkik
    ''' <summary>
    ''' Like the field above, this holds Nothing until set, and checks before use keep it from
    ''' throwing.
    ''' </summary>
    Private v_nodeSelectedLates As LawNode
    ''' <summary>
    ''' A TreeNode kept here stays referenced even after it is removed from its tree. A removed
    ''' node's TreeView property is Nothing, so check it before acting through the tree.
    ''' </summary>
    Private v_nodeSelectedDeAct As TreeNode
    ''' <summary>
    ''' A Color field starts as Color.Empty, not as any real back color, until a value is stored in
    ''' it.
    ''' </summary>
    Private v_nodeSelectedDeActBackColor As Color
    ''' <summary>
    ''' Nothing until a table is assigned, so reading Rows before that throws.
    ''' </summary>
    Private v_dtRel As DataTable
End Class
