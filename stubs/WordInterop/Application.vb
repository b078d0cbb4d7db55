' Stand-in for Microsoft Word: there is no Word (and no COM) under Mono. This class library takes the place of the
' Word interop assembly with only the members the program calls; documents are read from .docx through DocumentFormat.OpenXml.

''' <summary>A Word session: holds the documents it opened. Quit closes them.</summary>
Public Class Application
    Public Property Visible As Boolean
    Public Property ScreenUpdating As Boolean = True
    Public Property CheckLanguage As Boolean = True
    Public ReadOnly Property Options As New Options
    Public ReadOnly Property AutoCorrect As New AutoCorrect
    Public ReadOnly Property Documents As Documents

    Public Sub New()
        Documents = New Documents(Me)
    End Sub

    Public Sub Quit()
        For Each d As Document In Documents.ToList()
            d.Close()
        Next
    End Sub
End Class

Public Class Options
    Public Property Pagination As Boolean = True
End Class

Public Class AutoCorrect
    Public Property CorrectCapsLock As Boolean = True
    Public Property CorrectDays As Boolean = True
    Public Property CorrectHangulAndAlphabet As Boolean = True
    Public Property CorrectInitialCaps As Boolean = True
    Public Property CorrectKeyboardSetting As Boolean = True
    Public Property CorrectSentenceCaps As Boolean = True
End Class

''' <summary>Base of Word's collections: enumerable, Count, and a 1-based default Item.</summary>
Public Class WordCollection(Of T)
    Implements IEnumerable(Of T)
    Protected ReadOnly m_items As New List(Of T)

    Friend Sub New(Optional ByVal a_items As IEnumerable(Of T) = Nothing)
        If a_items IsNot Nothing Then m_items.AddRange(a_items)
    End Sub

    Public ReadOnly Property Count As Integer
        Get
            Return m_items.Count
        End Get
    End Property

    Default Public ReadOnly Property Item(ByVal Index As Integer) As T
        Get
            Return m_items(Index - 1)
        End Get
    End Property

    Public Function GetEnumerator() As IEnumerator(Of T) Implements IEnumerable(Of T).GetEnumerator
        Return m_items.GetEnumerator()
    End Function

    Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
        Return m_items.GetEnumerator()
    End Function
End Class

Public Class Documents
    Inherits WordCollection(Of Document)
    Private ReadOnly m_app As Application

    Friend Sub New(ByVal a_app As Application)
        m_app = a_app
    End Sub

    ''' <summary>Reads the .docx at FileName (an older binary .doc can't be read and throws).</summary>
    Public Function Open(ByVal FileName As Object) As Document
        Dim d As Document = DocxReader.Read(CStr(FileName), m_app)
        m_items.Add(d)
        Return d
    End Function

    Friend Sub Remove(ByVal a_doc As Document)
        m_items.Remove(a_doc)
    End Sub
End Class
