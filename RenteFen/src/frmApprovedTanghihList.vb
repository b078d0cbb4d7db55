''' <summary>
''' Read-only list of the naskh/mansookh notes of a law or section.
''' </summary>
Public Class frmApprovedTanghihList
    Inherits frmApprovalTanghih

    Private Sub frmApprovedTanghihList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        setViewOnly()
    End Sub
End Class
