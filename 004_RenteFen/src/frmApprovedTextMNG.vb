''' <summary>
''' Shows the first (raw, unified) text of a law.
''' </summary>
Public Class frmApprovedTextMNG
    Inherits Form
    Friend WithEvents wb1 As New WebBrowser With {.Dock = DockStyle.Fill}

    Public Sub New()
        Controls.Add(wb1)
        RightToLeft = RightToLeft.Yes
        Size = New Size(800, 600)
    End Sub

    Public Sub showLawText(ByVal a_lwLawId As Decimal, ByVal a_lawCap As String, ByVal a_callerName As String)
        Text = a_lawCap
        NORVEVIATanghihCommon.showLawTextRaw(a_lwLawId, 0, a_lawCap, wb1, a_callerName & Name & ".showLawText.")
    End Sub
End Class
