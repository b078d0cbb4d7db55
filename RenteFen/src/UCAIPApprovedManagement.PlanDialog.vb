' Gives this user control a frmPlan field whose events it can handle.
Partial Public Class UCAIPApprovedManagement
    Inherits System.Windows.Forms.UserControl

#Region " UCAIPApprovedManagement Variables (use v_ for variable's name) "

    Private WithEvents v_frmPlanSelect As frmPlan


#End Region

End Class
