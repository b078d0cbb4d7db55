' Form that leaves filtering to whatever handles Action, handing over its date-limit control;
' closing only dismisses the form.
Imports System.Windows.Forms

Public Class frmFilter
  Public Delegate Sub ActionEventHandler(ByRef a_sender As UCDateLimit, ByVal a_request As String)
  Public Event Action As ActionEventHandler

  Private Sub btnFilterClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFilterClose.Click
    Me.Close()
  End Sub

  Private Sub btnFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFilter.Click
    ' No filtering happens here; handlers receive the request string "filter".
    RaiseEvent Action(ucDate1, "filter")
  End Sub

End Class
