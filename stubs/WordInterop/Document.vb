' Stand-in for Microsoft Word: there is no Word (and no COM) under Mono. The document model below holds what
' DocxReader read from a .docx: sections with their paragraphs and headers, the top-level tables, and the whole text.

Public Enum WdListType
    wdListNoNumbering = 0
    wdListListNumOnly = 1
    wdListBullet = 2
    wdListSimpleNumbering = 3
    wdListOutlineNumbering = 4
    wdListMixedNumbering = 5
    wdListPictureBullet = 6
End Enum

Public Class Document
    Public ReadOnly Property Application As Application
    Public ReadOnly Property Content As Range
    Public ReadOnly Property Sections As Sections
    Public ReadOnly Property Tables As Tables
    Public Property SpellingChecked As Boolean
    Public Property GrammarChecked As Boolean

    Friend Sub New(ByVal a_app As Application, ByVal a_content As Range, ByVal a_sections As IEnumerable(Of Section), ByVal a_tables As IEnumerable(Of Table))
        Application = a_app
        Content = a_content
        Sections = New Sections(a_sections)
        Tables = New Tables(a_tables)
    End Sub

    ''' <summary>
    ''' Close takes no SaveChanges or other arguments, unlike Word's. It only drops the document
    ''' from its Application's Documents, since nothing in this model is ever written back to the
    ''' .docx.
    ''' </summary>
    Public Sub Close()
        If Application IsNot Nothing Then Application.Documents.Remove(Me)
    End Sub
End Class

''' <summary>A stretch of text. Text ends as Word's does: a paragraph with vbCr, a table cell with vbCr and Chr(7).</summary>
Public Class Range
    Public ReadOnly Property Text As String
    Public ReadOnly Property Paragraphs As Paragraphs
    Public ReadOnly Property ListFormat As ListFormat

    Friend Sub New(ByVal a_text As String, ByVal a_paras As IEnumerable(Of Paragraph))
        Text = a_text
        Paragraphs = New Paragraphs(a_paras)
        ListFormat = If(Paragraphs.Count > 0, Paragraphs(1).m_list, New ListFormat(WdListType.wdListNoNumbering, 0))
    End Sub
End Class

Public Class ListFormat
    Public ReadOnly Property ListType As WdListType
    Public ReadOnly Property ListValue As Integer

    Friend Sub New(ByVal a_type As WdListType, ByVal a_value As Integer)
        ListType = a_type
        ListValue = a_value
    End Sub
End Class

Public Class Paragraph
    Friend ReadOnly m_text As String
    Friend ReadOnly m_list As ListFormat

    Friend Sub New(ByVal a_text As String, ByVal a_list As ListFormat)
        m_text = a_text
        m_list = a_list
    End Sub

    Public ReadOnly Property Range As Range
        Get
            Return New Range(m_text & vbCr, {Me})
        End Get
    End Property
End Class

Public Class Paragraphs
    Inherits WordCollection(Of Paragraph)
    Friend Sub New(ByVal a_items As IEnumerable(Of Paragraph))
        MyBase.New(a_items)
    End Sub
End Class

Public Class Section
    Public ReadOnly Property Range As Range
    Public ReadOnly Property Headers As HeadersFooters

    Friend Sub New(ByVal a_range As Range, ByVal a_headers As IEnumerable(Of HeaderFooter))
        Range = a_range
        Headers = New HeadersFooters(a_headers)
    End Sub
End Class

Public Class Sections
    Inherits WordCollection(Of Section)
    Friend Sub New(ByVal a_items As IEnumerable(Of Section))
        MyBase.New(a_items)
    End Sub
End Class

Public Class HeaderFooter
    Public ReadOnly Property Range As Range
    Friend Sub New(ByVal a_range As Range)
        Range = a_range
    End Sub
End Class

Public Class HeadersFooters
    Inherits WordCollection(Of HeaderFooter)
    Friend Sub New(ByVal a_items As IEnumerable(Of HeaderFooter))
        MyBase.New(a_items)
    End Sub
End Class

Public Class Table
    Public ReadOnly Property Rows As Rows
    Friend Sub New(ByVal a_rows As IEnumerable(Of Row))
        Rows = New Rows(a_rows)
    End Sub
End Class

Public Class Tables
    Inherits WordCollection(Of Table)
    Friend Sub New(ByVal a_items As IEnumerable(Of Table))
        MyBase.New(a_items)
    End Sub
End Class

Public Class Row
    Public ReadOnly Property Cells As Cells
    Friend Sub New(ByVal a_cells As IEnumerable(Of Cell))
        Cells = New Cells(a_cells)
    End Sub
End Class

Public Class Rows
    Inherits WordCollection(Of Row)
    Friend Sub New(ByVal a_items As IEnumerable(Of Row))
        MyBase.New(a_items)
    End Sub
End Class

Public Class Cell
    Public ReadOnly Property Range As Range
    Friend Sub New(ByVal a_range As Range)
        Range = a_range
    End Sub
End Class

Public Class Cells
    Inherits WordCollection(Of Cell)
    Friend Sub New(ByVal a_items As IEnumerable(Of Cell))
        MyBase.New(a_items)
    End Sub
End Class
