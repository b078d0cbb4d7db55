' Declares a class whose handler for its own Load event does nothing.
Option Strict Off

Public Class UCFilter_TotalRpt

#Region " Methods "

    Private Sub UCFilter_TotalRpt_Load(ByVal sender As Object, _
      ByVal e As System.EventArgs) Handles Me.Load
    End Sub

#End Region

End Class
