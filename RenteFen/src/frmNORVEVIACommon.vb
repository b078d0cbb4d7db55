''' <summary>
''' Declares the ActionParent event, which carries a by-reference sender and a request string.
''' </summary>
Public Class frmNORVEVIACommon
    Public Event ActionParent(ByRef a_sender As Object, ByVal a_request As String)
End Class
