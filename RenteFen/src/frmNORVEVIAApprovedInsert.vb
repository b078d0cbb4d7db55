Imports RenteFen.mdlDB
''' <summary>
''' Hosts the approval property control; adds no logic of its own.
''' </summary>
Public Class frmNORVEVIAApprovedInsert

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
End Class
