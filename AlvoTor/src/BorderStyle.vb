' Declares the calendar contract of colors, today and selection date strings, border style, a date
' converter and SetDate, plus bit-flag day states.
Imports System.Windows.Forms

Friend Interface ICalendar

    Property TitleForeColor As System.Drawing.Color
    Property TodayDate As String
    Property TrailingForeColor As System.Drawing.Color
    Property Selection As String
    Property TitleBackColor As System.Drawing.Color
    Property BorderStyle As BorderStyle

    ReadOnly Property DateCnv As PelnoNex.DateCnv
    Sub SetDate(ByVal aSDate As String)

End Interface

''' <summary>
''' Each nonzero value is a distinct power of two, so one day can carry several states at once,
''' while Normal is zero and adds nothing.
''' </summary>
Public Enum DayTypeEnum

    Normal = 0
    Today = 1
    Selected = 2
    Bold = 4
    Holiday = 8
    Grayed = 16

End Enum
