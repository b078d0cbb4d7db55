''' <summary>
''' Solar month calendar: a title with the month name, the year and buttons for the previous and
''' next month (the previous month on the right, as the title reads right to left), over a
''' CalendarGrid whose seven columns are drawn by CalendarColumn. Dates are "yyyy/MM/dd" solar strings.
''' </summary>
Public Class SolarCalendarCtl
    Implements ICalendar

    ''' <summary>
    ''' Raised when a day is clicked, or Enter is pressed, so the hosting dialog can close.
    ''' </summary>
    Public Event DateSelected(ByVal aSDate As String)

    Dim m_DCnv As New PelnoNex.DateCnv
    Dim m_TrailingForeColor As System.Drawing.Color = System.Drawing.Color.Gray
    Dim m_TableStyle As New System.Windows.Forms.DataGridTableStyle

    Dim m_MonthNames() As String = {"فروردین", "اردیبهشت", "خرداد", "تیر", "مرداد", "شهریور", _
                                    "مهر", "آبان", "آذر", "دی", "بهمن", "اسفند"}

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        grdMonth.InitMonthTable()

        ' The columns follow the Saturday-first order of CalendarGrid's month table.
        Dim sCols() As String = {"Sat", "Sun", "Mon", "Tue", "Wed", "Thu", "Fri"}
        Dim sHeads() As String = {"ش", "ی", "د", "س", "چ", "پ", "ج"}
        m_TableStyle.MappingName = CType(grdMonth.DataSource, System.Data.DataTable).TableName
        m_TableStyle.RowHeadersVisible = False
        m_TableStyle.AllowSorting = False
        m_TableStyle.PreferredRowHeight = 18
        m_TableStyle.ReadOnly = True
        For iCol As Integer = 0 To 6
            Dim oCol As New CalendarColumn
            oCol.MappingName = sCols(iCol)
            oCol.HeaderText = sHeads(iCol)
            oCol.Width = 28
            m_TableStyle.GridColumnStyles.Add(oCol)
        Next
        grdMonth.TableStyles.Add(m_TableStyle)

        SetDate(grdMonth.Today)
    End Sub

    ''' <summary>
    ''' Shows the month of aSDate and selects that day. A date DateCnv cannot read (such as the
    ''' empty mask "13__/__/__") selects today instead.
    ''' </summary>
    Public Sub SetDate(ByVal aSDate As String) Implements ICalendar.SetDate
        Dim sDate As String
        Try
            ' The round trip pads month and day to two digits, as FindDay compares strings.
            sDate = m_DCnv.M2S(CDate(m_DCnv.S2M(aSDate, "/")))
        Catch ex As Exception
            sDate = grdMonth.Today
        End Try
        If sDate.StartsWith("-") Then sDate = grdMonth.Today

        grdMonth.SelectionStart = sDate
        grdMonth.ShowMonth(m_DCnv.SYear(sDate), m_DCnv.SMonth(sDate))
        ' The grid takes a current cell only once its handle exists; before that the day is only
        ' marked, and the grid's OnEnter moves to it when the dialog shows.
        If grdMonth.IsHandleCreated Then
            grdMonth.SetDay(sDate, True)
        Else
            grdMonth.SetDay(sDate, False, DayTypeEnum.Selected)
        End If
        ShowTitle(sDate)
    End Sub

    Private Sub ShowTitle(ByVal aSDate As String)
        lblTitle.Text = m_MonthNames(m_DCnv.SMonth(aSDate) - 1) & " " & m_DCnv.SYear(aSDate).ToString
    End Sub

    Private Sub grdMonth_DateChanged(ByVal aDay As CalendarDataCol) Handles grdMonth.DateChanged
        ShowTitle(aDay.DayDate)
        ' The day flags change in place, so the grid is told to redraw the moved selection.
        grdMonth.Invalidate()
    End Sub

    Private Sub grdMonth_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdMonth.MouseUp
        If grdMonth.HitTest(e.X, e.Y).Type = System.Windows.Forms.DataGrid.HitTestType.Cell Then
            RaiseEvent DateSelected(Selection)
        End If
    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        If keyData = System.Windows.Forms.Keys.Enter Then
            RaiseEvent DateSelected(Selection)
            Return True
        End If
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    Private Sub btnPrev_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrev.Click
        grdMonth.DateAdd("m", -1)
        ShowTitle(grdMonth.SelectionStart)
    End Sub

    Private Sub btnNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNext.Click
        grdMonth.DateAdd("m", 1)
        ShowTitle(grdMonth.SelectionStart)
    End Sub

    Protected Overrides Sub OnBackColorChanged(ByVal e As System.EventArgs)
        MyBase.OnBackColorChanged(e)
        grdMonth.BackgroundColor = BackColor
        grdMonth.BackColor = BackColor
        grdMonth.AlternatingBackColor = BackColor
        m_TableStyle.BackColor = BackColor
        m_TableStyle.AlternatingBackColor = BackColor
    End Sub

    Protected Overrides Sub OnForeColorChanged(ByVal e As System.EventArgs)
        MyBase.OnForeColorChanged(e)
        m_TableStyle.ForeColor = ForeColor
    End Sub

    Public Property Selection() As String Implements ICalendar.Selection
        Get
            Return grdMonth.SelectionStart
        End Get
        Set(ByVal Value As String)
            SetDate(Value)
        End Set
    End Property

    Public Property TitleBackColor() As System.Drawing.Color Implements ICalendar.TitleBackColor
        Get
            Return pnlTitle.BackColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            pnlTitle.BackColor = Value
        End Set
    End Property

    Public Property TitleForeColor() As System.Drawing.Color Implements ICalendar.TitleForeColor
        Get
            Return pnlTitle.ForeColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            pnlTitle.ForeColor = Value
        End Set
    End Property

    ''' <summary>
    ''' The day marked as today; setting it redraws the shown month with the new mark.
    ''' </summary>
    Public Property TodayDate() As String Implements ICalendar.TodayDate
        Get
            Return grdMonth.Today
        End Get
        Set(ByVal Value As String)
            grdMonth.Today = Value
            SetDate(grdMonth.SelectionStart)
        End Set
    End Property

    Public Property TrailingForeColor() As System.Drawing.Color Implements ICalendar.TrailingForeColor
        Get
            Return m_TrailingForeColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            m_TrailingForeColor = Value
        End Set
    End Property

    Public Shadows Property BorderStyle() As System.Windows.Forms.BorderStyle Implements ICalendar.BorderStyle
        Get
            Return MyBase.BorderStyle
        End Get
        Set(ByVal Value As System.Windows.Forms.BorderStyle)
            MyBase.BorderStyle = Value
        End Set
    End Property

    Public ReadOnly Property DateCnv() As PelnoNex.DateCnv Implements ICalendar.DateCnv
        Get
            Return m_DCnv
        End Get
    End Property

End Class
