' Wraps a modal frmCalendar dialog and forwards every property, and SetDate, to that form's
' SolarCalendarCtl1 control. Each member reaches the form only through frm(), which rebuilds it
' when it is missing or disposed. Show places and sizes the dialog, then blocks until it closes
' and returns its DialogResult. Settings are kept only on the current form instance, so they are
' lost if frm() has to rebuild it.
Imports System.Windows.Forms
Imports System.Drawing


Public Class Calendar
    Implements ICalendar

    ''' <summary>
    ''' Created eagerly here, but frm() replaces it whenever it is Nothing or already disposed.
    ''' </summary>
    Dim fCalendar As New frmCalendar

    ''' <summary>
    ''' A rebuilt form starts with default settings; colors or dates set on the disposed form do not
    ''' carry over.
    ''' </summary>
    Private Function frm() As frmCalendar
        If fCalendar Is Nothing Then
            fCalendar = New frmCalendar
        End If
        If fCalendar.IsDisposed Then
            fCalendar = New frmCalendar
        End If
        Return fCalendar
    End Function

    ''' <summary>
    ''' Delegates to the Single overload, so both overloads share the same sizing and modal
    ''' behavior.
    ''' </summary>
    Overloads Function Show(ByVal p As Point) As DialogResult
        Return Show(p.X, p.Y)
    End Function

    ''' <summary>
    ''' CInt rounds the coordinates to whole pixels using banker's rounding, e.g. 10.5 becomes 10
    ''' and 11.5 becomes 12. The size is forced to 200 by 159 on every call, replacing any size set
    ''' earlier.
    ''' </summary>
    Overloads Function Show(ByVal x As Single, ByVal y As Single) As DialogResult
        frm.SetDesktopLocation(CInt(x), CInt(y))
        frm.Size = New Size(200, 159)
        Return frm.ShowDialog()
    End Function

    Public Property BackColor() As Color
        Get
            Return frm.SolarCalendarCtl1.BackColor
        End Get
        Set(ByVal Value As Color)
            frm.SolarCalendarCtl1.BackColor = Value
        End Set
    End Property

    Public Property ForeColor() As Color
        Get
            Return frm.SolarCalendarCtl1.ForeColor
        End Get
        Set(ByVal Value As Color)
            frm.SolarCalendarCtl1.ForeColor = Value
        End Set
    End Property

    Public Property Selection() As String Implements ICalendar.Selection
        Get
            Return frm.SolarCalendarCtl1.Selection
        End Get
        Set(ByVal Value As String)
            frm.SolarCalendarCtl1.Selection = Value
        End Set
    End Property

    Public Property TitleBackColor() As Color Implements ICalendar.TitleBackColor
        Get
            Return frm.SolarCalendarCtl1.TitleBackColor
        End Get
        Set(ByVal Value As Color)
            frm.SolarCalendarCtl1.TitleBackColor = Value
        End Set
    End Property

    Public Property TitleForeColor() As Color Implements ICalendar.TitleForeColor
        Get
            Return frm.SolarCalendarCtl1.TitleForeColor
        End Get
        Set(ByVal Value As Color)
            frm.SolarCalendarCtl1.TitleForeColor = Value
        End Set
    End Property


    Public Property TodayDate() As String Implements ICalendar.TodayDate
        Get
            Return frm.SolarCalendarCtl1.TodayDate
        End Get
        Set(ByVal Value As String)
            frm.SolarCalendarCtl1.TodayDate = Value
        End Set
    End Property

    Public Property TrailingForeColor() As Color Implements ICalendar.TrailingForeColor
        Get
            Return frm.SolarCalendarCtl1.TrailingForeColor
        End Get
        Set(ByVal Value As Color)
            frm.SolarCalendarCtl1.TrailingForeColor = Value
        End Set
    End Property

    Public Property BorderStyle() As BorderStyle Implements ICalendar.BorderStyle
        Get
            Return frm.SolarCalendarCtl1.BorderStyle
        End Get
        Set(ByVal Value As BorderStyle)
            frm.SolarCalendarCtl1.BorderStyle = Value
        End Set
    End Property

    ''' <summary>
    ''' Passes the date string unchanged to the control; the expected format is whatever that
    ''' control accepts.
    ''' </summary>
    Public Sub SetDate(ByVal aSDate As String) Implements ICalendar.SetDate
        frm.SolarCalendarCtl1.SetDate(aSDate)
    End Sub

    ''' <summary>
    ''' Exposes the control's own converter instance, so callers can convert dates the same way the
    ''' control does.
    ''' </summary>
    Public ReadOnly Property DateCnv() As PelnoNex.DateCnv Implements ICalendar.DateCnv
        Get

            Return frm.SolarCalendarCtl1.DateCnv

        End Get
    End Property

End Class
