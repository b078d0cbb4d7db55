Module mdlKeywords

    ''' <summary>
    ''' a_wb.Document.Body, read after DisplayHtml. Where the WebBrowser has no document (Mono),
    ''' it is the html DisplayHtml kept in a_wb.Tag, as text without its tags.
    ''' </summary>
    Public Function wbBody(ByVal a_wb As WebBrowser) As Object
        If a_wb.Document IsNot Nothing Then Return a_wb.Document.Body
        Return New wbText With {.InnerText = htmlPlainText(a_wb.Tag)}
    End Function

    ''' <summary>The html as text: each tag becomes a space and entities are decoded.</summary>
    Public Function htmlPlainText(ByVal a_html As Object) As String
        Return System.Net.WebUtility.HtmlDecode(System.Text.RegularExpressions.Regex.Replace(sd(a_html).ToString, "<[^>]*>", " "))
    End Function

    Public Class wbText
        Public Property InnerText As String
    End Class

End Module
