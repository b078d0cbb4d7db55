''' <summary>
''' Shows the first (raw, unified) text of a law.
''' </summary>
Public Class frmApprovedTextMNG

    Private Sub frmApprovedTextMNG_Load(sender As Object, e As EventArgs) Handles Me.Load
        g_UserCurr.setTrustyFormCTLs(Me, Me.Name)
        g_UserCurr.setTrustyFormMenues(Me, Me.Name)
    End Sub

    Public Sub showLawText(ByVal a_lwLawId As Decimal, ByVal a_lawCap As String, ByVal a_callerName As String)
        Text = a_lawCap
        NORVEVIATanghihCommon.showLawTextRaw(a_lwLawId, 0, a_lawCap, wb1, a_callerName & Name & ".showLawText.")
    End Sub
End Class
