''' <summary>
''' Checks the solar and Gregorian converter: conversions both ways, leap years in both calendars,
''' stepping across month and year ends, the codes for bad input, and a day-by-day round trip. M2S
''' gives zero-padded solar text, and S2M gives text that CDate turns back into a Date.
''' </summary>
Public Class DateCnvTests

    Private dc As New PelnoNex.DateCnv()

    <Fact>
    Public Sub SolarAndGregorianRoundTrip()
        Assert.Equal("1403/01/01", dc.M2S(New Date(2024, 3, 20)))
        Assert.Equal(New Date(2026, 12, 14), CDate(dc.S2M("1405/09/23", "/")))
        Assert.Equal(New Date(2021, 9, 23), CDate(dc.S2M("1400/7/1", "/")))
        Assert.Equal(1402, dc.SYear("1402/03/05"))
        Assert.Equal(3, dc.SMonth("1402/03/05"))
        Assert.Equal(5, dc.SDay("1402/03/05"))
    End Sub

    <Fact>
    Public Sub LeapYearsOnBothSides()
        Assert.Equal("1403/12/30", dc.M2S(New Date(2025, 3, 20)))
        Assert.Equal("1404/01/01", dc.M2S(New Date(2025, 3, 21)))
        Assert.Equal("1398/12/10", dc.M2S(New Date(2020, 2, 29)))
        ' SK gives 1 for a solar leap year and 0 otherwise; MK does the same for Gregorian years,
        ' and 1900 is a century year not divisible by 400.
        Assert.Equal(1, dc.SK("1408/1/1", "/"))
        Assert.Equal(0, dc.SK("1407/1/1", "/"))
        Assert.Equal(0, dc.MK(New Date(1900, 1, 1)))
        Assert.Equal(1, dc.MK(New Date(2000, 1, 1)))
    End Sub

    <Fact>
    Public Sub DateAddCrossesMonthAndYearEnds()
        Assert.Equal("1403/01/01", dc.SDateAdd("d", 1, "1402/12/29"))
        Assert.Equal("1404/01/01", dc.SDateAdd("d", 1, "1403/12/30"))
        ' A month step from the 31st clamps to the 30th and keeps the input's unpadded form.
        Assert.Equal("1400/7/30", dc.SDateAdd("m", 1, "1400/6/31"))
        Assert.Equal("1399/11/10", dc.SDateAdd("m", -3, "1400/2/10"))
        Assert.Equal("1404/12/29", dc.SDateAdd("y", 1, "1403/12/30"))
    End Sub

    <Fact>
    Public Sub InvalidInputGivesErrorCodes()
        ' Failures come back as -100, as text from S2M and M2S and as a number from SK, while
        ' SMonth and SDay return -1.
        Assert.Equal("-100", dc.S2M("", "/"))
        Assert.Equal("-100", dc.S2M("1403-01-01", "/"))
        Assert.Equal("-100", dc.M2S(New Date(500, 1, 1)))
        Assert.Equal(-100, dc.SK("1403", "/"))
        Assert.Equal(-1, dc.SMonth("1402/13/01"))
        Assert.Equal(-1, dc.SDay("abc"))
    End Sub

    ''' <summary>Every day 1962..2028 converts both ways and steps by one day.</summary>
    <Fact>
    Public Sub EveryDayRoundTrips()
        ' sPrev starts one day before the first date, so stepping it by one day must give each
        ' day's text.
        Dim d As New Date(1962, 1, 1), sPrev As String = dc.M2S(d.AddDays(-1))
        While d < New Date(2029, 1, 1)
            Dim s As String = dc.M2S(d)
            Assert.Equal(d, CDate(dc.S2M(s, "/")))
            Assert.Equal(s, dc.SDateAdd("d", 1, sPrev))
            sPrev = s
            d = d.AddDays(1)
        End While
    End Sub

End Class
