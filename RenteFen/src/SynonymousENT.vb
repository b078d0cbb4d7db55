''' <summary>
''' Two spellings of the same word or phrase (the railway import's list of equivalent forms).
''' </summary>
Public Class SynonymousENT
    Public word1 As String
    Public word2 As String

    Public Sub New(ByVal a_word1 As String, ByVal a_word2 As String)
        word1 = a_word1
        word2 = a_word2
    End Sub
End Class
