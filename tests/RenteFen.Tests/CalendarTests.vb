''' <summary>
''' Tests the solar calendar popup and its month grid: typed dates are padded or replaced by today,
''' the modal popup is driven by simulated keys, and the grid's layout, month folding and month
''' steps are checked. A grid needs InitMonthTable before ShowMonth, FindDay or DateAdd.
''' </summary>
<Xunit.Collection("Core")>
Public Class CalendarTests

    <Fact>
    Public Sub SetDateSelectsPaddedDateAndBadTextFallsToToday()
        Dim c As New AlvoTor.Calendar
        c.SetDate("1402/3/5")
        Assert.Equal("1402/03/05", c.Selection)
        ' Text that is not a valid date is not kept; the selection becomes today's solar date.
        c.Selection = "13__/__/__"
        Assert.Equal(New PelnoNex.DateCnv().M2S(Now), c.Selection)
        Assert.Equal(c.TodayDate, c.Selection)
    End Sub

    <Fact>
    Public Sub ShowAtPointReturnsPickedDay()
        Dim c As New AlvoTor.Calendar
        c.SetDate("1403/12/10")
        Dim sWhere As String = ""
        ' The timer ticks on the UI thread while Show's modal loop runs, so its handler can drive
        ' the open popup.
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               t.Stop()
                               Dim f As Form = Application.OpenForms(Application.OpenForms.Count - 1)
                               sWhere = f.Location.ToString
                               Dim g As Control = f.Controls(0).Controls(0)
                               ' Right moves one day, from 1403/12/10 to 1403/12/11, and Enter
                               ' closes the popup with OK.
                               Press(g, Keys.Right)
                               Press(g, Keys.Enter)
                           End Sub
        t.Start()
        Assert.Equal(DialogResult.OK, c.Show(New Point(120, 90)))
        Assert.Equal(New Point(120, 90).ToString, sWhere)
        Assert.Equal("1403/12/11", c.Selection)
    End Sub

    Friend Shared Sub Press(ByVal g As Control, ByVal k As Keys)
        ' &H100 is WM_KEYDOWN. PreProcessMessage gets the first chance, as for arrow and Enter
        ' keys; otherwise the protected WndProc is invoked by reflection, which runs the control's
        ' override.
        Dim m As Message = Message.Create(g.Handle, &H100, New IntPtr(CInt(k)), IntPtr.Zero)
        If Not g.PreProcessMessage(m) Then
            GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(g, New Object() {m})
        End If
    End Sub

    ''' <summary>The month grid lays out Esfand by leap year and steps months by DateAdd.</summary>
    <Fact>
    Public Sub CalendarGridShowsMonthsAndMovesSelection()
        Dim g As New AlvoTor.CalendarGrid
        g.InitMonthTable()
        g.ShowMonth(1403, 12)
        ' Rows have seven columns, so day 30 sits at 4+29=33, which is row 4, column 5.
        Assert.Equal(New DataGridCell(0, 4), g.FindDay("1403/12/01"))
        Assert.Equal(New DataGridCell(4, 5), g.FindDay("1403/12/30"))
        Assert.Equal(-1, g.FindDay("1403/11/30").RowNumber)
        g.ShowMonth(1404, 12)
        Assert.Equal(-1, g.FindDay("1404/12/30").RowNumber)
        Dim sChanged As String = ""
        AddHandler g.DateChanged, Sub(d As AlvoTor.CalendarDataCol) sChanged = d.DayDate
        g.ShowMonth(1403, 6)
        g.SetDay("1403/06/31", True)
        ' Stepping a month from the 31st clamps to the 30th, because month 7 has 30 days.
        g.DateAdd("m", 1)
        Assert.Equal("1403/07/30", sChanged)
        Assert.Equal("1403/07/30", g.SelectionStart)
    End Sub

    ''' <summary>Month 13 (page down from Esfand) lays out Farvardin of the next year; DateAdd with nothing selected steps from today.</summary>
    <Fact>
    Public Sub CalendarGridFoldsMonth13AndStepsFromToday()
        Dim g As New AlvoTor.CalendarGrid
        g.InitMonthTable()
        g.ShowMonth(1403, 13)
        ' Esfand 1403 starts in column 4 and has 30 days, so the next day is at 34 mod 7, column
        ' 6.
        Assert.Equal(New DataGridCell(0, 6), g.FindDay("1404/01/01"))
        Dim h As New AlvoTor.CalendarGrid
        h.InitMonthTable()
        h.DateAdd("d", 1)
        Assert.Equal(New PelnoNex.DateCnv().M2S(Now.AddDays(1)), h.SelectionStart)
    End Sub

End Class
