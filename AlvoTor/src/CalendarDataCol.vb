''' <summary>
''' One day cell of CalendarGrid: the text drawn, the "yyyy/MM/dd" solar date it stands for and
''' its DayTypeEnum flags. CalendarGrid changes these in place.
''' </summary>
Public Class CalendarDataCol

    Dim m_DayText As String
    Dim m_DayDate As String
    Dim m_DayType As DayTypeEnum

    Public Sub New(ByVal aText As String, ByVal aDate As String, ByVal aDayType As DayTypeEnum)
        m_DayText = aText
        m_DayDate = aDate
        m_DayType = aDayType
    End Sub

    Public Property DayText() As String
        Get
            Return m_DayText
        End Get
        Set(ByVal Value As String)
            m_DayText = Value
        End Set
    End Property

    Public Property DayDate() As String
        Get
            Return m_DayDate
        End Get
        Set(ByVal Value As String)
            m_DayDate = Value
        End Set
    End Property

    Public Property DayType() As DayTypeEnum
        Get
            Return m_DayType
        End Get
        Set(ByVal Value As DayTypeEnum)
            m_DayType = Value
        End Set
    End Property

End Class
