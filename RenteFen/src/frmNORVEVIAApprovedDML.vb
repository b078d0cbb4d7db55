Public Class frmNORVEVIAApprovedDML
    Public v_callerName As String = ""
    Public Sub init(a_lwLawId As String, a_lwlawCap As String)
        ' The caller chain grows, for example "frmX.init." becomes "frmXfrmNORVEVIAApprovedDML.init.".
        Me.ucAppHeader.init(a_lwLawId, a_lwlawCap, v_callerName + Me.Name + ".init.")
    End Sub
End Class
