<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmApprovalTanghih
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Check box column, declared WithEvents so handlers elsewhere in the partial class can attach
    ''' to its events through Handles clauses, and Friend so code in the same assembly can reach it.
    ''' </summary>
    Friend WithEvents colisTaghti As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colf_aipuserid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colnotetype As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colisGroupNote As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colf_lwlawstatusid As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Differs from collwlawtanghihid only by the "f_" prefix; the two are separate fields, so
    ''' match the exact name when changing either.
    ''' </summary>
    Friend WithEvents colf_lwlawtanghihid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colF_lwlawid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colf_lwsecid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colF_CMBaseTableID_SectionStatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRULENO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLAWNO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents collwlawtanghihid As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' The second of the two check box columns here; its cells hold check values rather than text.
    ''' </summary>
    Friend WithEvents colisTasariKol2Joz As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents coleln As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colusername As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colregtime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colf_lwlawid_eff As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colf_lwsecid_eff As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colf_lwplanid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTaghtiDesc As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Declared like the other text box columns; rename it only together with every reference to
    ''' it, since the form's code refers to these fields by name.
    ''' </summary>
    Friend WithEvents col As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
