''' <summary>
''' Converts dates between the Gregorian calendar and a solar calendar written as year/month/day
''' text, in which months 1 to 6 have 31 days and months 7 to 11 have 30. M2S maps a Gregorian date
''' through lookup tables chosen by the leap status of both calendars. S2M goes the other way: it
''' finds the March 20 or 21 that M2S calls month 1 day 1, then counts days forward. SK and MK give
''' the leap status for each side, and the other public functions parse or shift slash-separated
''' solar dates. SK, M2S and S2M all write the shared fields SY, SM and SD, so calls on one instance
''' must not overlap.
''' </summary>
Public Class DateCnv

    ''' <summary>
    ''' Solar year, month and day last parsed or computed. SK, M2S and S2M overwrite them, so S2M
    ''' saves its parsed values before calling M2S.
    ''' </summary>
    Private SY As Integer
    Private SM As Integer
    Private SD As Integer

    ''' <summary>
    ''' Tables are read with 1-based indexes, so row and column 0 stay zero. M2S picks a TBL4/TBL5
    ''' row from 1 to 4 by leap status and a column by Gregorian month.
    ''' </summary>
    Private TBL4(6, 13) As Integer
    Private TBL5(6, 13) As Integer
    Private TBL6(13, 3) As Integer
    Private TBL7(6, 13) As Integer

    Private Sub initTBLs()
        ' TBL4(row, month) is the solar day that falls on the 1st of that Gregorian month, since
        ' M2S computes J + Day - 1.
        TBL4(1, 1) = 11 : TBL4(1, 2) = 12 : TBL4(1, 3) = 11 : TBL4(1, 4) = 13 : TBL4(1, 5) = 12 : TBL4(1, 6) = 12 : TBL4(1, 7) = 11 : TBL4(1, 8) = 11 : TBL4(1, 9) = 11 : TBL4(1, 10) = 10 : TBL4(1, 11) = 11 : TBL4(1, 12) = 11
        TBL4(2, 1) = 12 : TBL4(2, 2) = 13 : TBL4(2, 3) = 11 : TBL4(2, 4) = 12 : TBL4(2, 5) = 11 : TBL4(2, 6) = 11 : TBL4(2, 7) = 10 : TBL4(2, 8) = 10 : TBL4(2, 9) = 10 : TBL4(2, 10) = 9 : TBL4(2, 11) = 10 : TBL4(2, 12) = 10
        TBL4(3, 1) = 11 : TBL4(3, 2) = 12 : TBL4(3, 3) = 10 : TBL4(3, 4) = 12 : TBL4(3, 5) = 11 : TBL4(3, 6) = 11 : TBL4(3, 7) = 10 : TBL4(3, 8) = 10 : TBL4(3, 9) = 10 : TBL4(3, 10) = 9 : TBL4(3, 11) = 10 : TBL4(3, 12) = 10
        TBL4(4, 1) = 11 : TBL4(4, 2) = 12 : TBL4(4, 3) = 11 : TBL4(4, 4) = 12 : TBL4(4, 5) = 11 : TBL4(4, 6) = 11 : TBL4(4, 7) = 10 : TBL4(4, 8) = 10 : TBL4(4, 9) = 10 : TBL4(4, 10) = 9 : TBL4(4, 11) = 10 : TBL4(4, 12) = 10
        TBL4(5, 1) = 10 : TBL4(5, 2) = 11 : TBL4(5, 3) = 12 : TBL4(5, 4) = 1 : TBL4(5, 5) = 2 : TBL4(5, 6) = 3 : TBL4(5, 7) = 4 : TBL4(5, 8) = 5 : TBL4(5, 9) = 6 : TBL4(5, 10) = 7 : TBL4(5, 11) = 8 : TBL4(5, 12) = 9

        ' TBL5(row, month) is the last Gregorian day still in the solar month holding the 1st;
        ' later days start the next solar month at day 1.
        TBL5(1, 1) = 20 : TBL5(1, 2) = 19 : TBL5(1, 3) = 19 : TBL5(1, 4) = 19 : TBL5(1, 5) = 20 : TBL5(1, 6) = 20 : TBL5(1, 7) = 21 : TBL5(1, 8) = 21 : TBL5(1, 9) = 21 : TBL5(1, 10) = 21 : TBL5(1, 11) = 20 : TBL5(1, 12) = 20
        TBL5(2, 1) = 19 : TBL5(2, 2) = 18 : TBL5(2, 3) = 20 : TBL5(2, 4) = 20 : TBL5(2, 5) = 21 : TBL5(2, 6) = 21 : TBL5(2, 7) = 22 : TBL5(2, 8) = 22 : TBL5(2, 9) = 22 : TBL5(2, 10) = 22 : TBL5(2, 11) = 21 : TBL5(2, 12) = 21
        TBL5(3, 1) = 20 : TBL5(3, 2) = 19 : TBL5(3, 3) = 20 : TBL5(3, 4) = 20 : TBL5(3, 5) = 21 : TBL5(3, 6) = 21 : TBL5(3, 7) = 22 : TBL5(3, 8) = 22 : TBL5(3, 9) = 22 : TBL5(3, 10) = 22 : TBL5(3, 11) = 21 : TBL5(3, 12) = 21
        TBL5(4, 1) = 20 : TBL5(4, 2) = 19 : TBL5(4, 3) = 20 : TBL5(4, 4) = 20 : TBL5(4, 5) = 21 : TBL5(4, 6) = 21 : TBL5(4, 7) = 22 : TBL5(4, 8) = 22 : TBL5(4, 9) = 22 : TBL5(4, 10) = 22 : TBL5(4, 11) = 21 : TBL5(4, 12) = 21
        TBL5(5, 1) = 10 : TBL5(5, 2) = 11 : TBL5(5, 3) = 12 : TBL5(5, 4) = 1 : TBL5(5, 5) = 2 : TBL5(5, 6) = 3 : TBL5(5, 7) = 4 : TBL5(5, 8) = 5 : TBL5(5, 9) = 6 : TBL5(5, 10) = 7 : TBL5(5, 11) = 8 : TBL5(5, 12) = 9

        ' TBL6(month, 1) is the solar month holding the Gregorian 1st, and TBL6(month, 2) is the
        ' one after it, wrapping from 12 to 1 in March.
        TBL6(1, 1) = 10 : TBL6(2, 1) = 11 : TBL6(3, 1) = 12 : TBL6(4, 1) = 1 : TBL6(5, 1) = 2 : TBL6(6, 1) = 3 : TBL6(7, 1) = 4 : TBL6(8, 1) = 5 : TBL6(9, 1) = 6 : TBL6(10, 1) = 7 : TBL6(11, 1) = 8 : TBL6(12, 1) = 9
        TBL6(1, 2) = 11 : TBL6(2, 2) = 12 : TBL6(3, 2) = 1 : TBL6(4, 2) = 2 : TBL6(5, 2) = 3 : TBL6(6, 2) = 4 : TBL6(7, 2) = 5 : TBL6(8, 2) = 6 : TBL6(9, 2) = 7 : TBL6(10, 2) = 8 : TBL6(11, 2) = 9 : TBL6(12, 2) = 10

        TBL7(1, 1) = 19 : TBL7(1, 2) = 20 : TBL7(1, 3) = 20 : TBL7(1, 4) = 21 : TBL7(1, 5) = 21 : TBL7(1, 6) = 21 : TBL7(1, 7) = 21 : TBL7(1, 8) = 20 : TBL7(1, 9) = 20 : TBL7(1, 10) = 20 : TBL7(1, 11) = 19 : TBL7(1, 12) = 19
        TBL7(2, 1) = 20 : TBL7(2, 2) = 21 : TBL7(2, 3) = 21 : TBL7(2, 4) = 22 : TBL7(2, 5) = 22 : TBL7(2, 6) = 22 : TBL7(2, 7) = 22 : TBL7(2, 8) = 21 : TBL7(2, 9) = 21 : TBL7(2, 10) = 19 : TBL7(2, 11) = 18 : TBL7(2, 12) = 20
        TBL7(3, 1) = 20 : TBL7(3, 2) = 21 : TBL7(3, 3) = 21 : TBL7(3, 4) = 22 : TBL7(3, 5) = 22 : TBL7(3, 6) = 22 : TBL7(3, 7) = 22 : TBL7(3, 8) = 21 : TBL7(3, 9) = 21 : TBL7(3, 10) = 20 : TBL7(3, 11) = 19 : TBL7(3, 12) = 20
        TBL7(4, 1) = 20 : TBL7(4, 2) = 21 : TBL7(4, 3) = 21 : TBL7(4, 4) = 22 : TBL7(4, 5) = 22 : TBL7(4, 6) = 22 : TBL7(4, 7) = 22 : TBL7(4, 8) = 21 : TBL7(4, 9) = 21 : TBL7(4, 10) = 20 : TBL7(4, 11) = 19 : TBL7(4, 12) = 20
        TBL7(5, 1) = 4 : TBL7(5, 2) = 5 : TBL7(5, 3) = 6 : TBL7(5, 4) = 7 : TBL7(5, 5) = 8 : TBL7(5, 6) = 9 : TBL7(5, 7) = 10 : TBL7(5, 8) = 11 : TBL7(5, 9) = 12 : TBL7(5, 10) = 1 : TBL7(5, 11) = 2 : TBL7(5, 12) = 3

    End Sub
    ''' <summary>
    ''' Parses a solar date with the given separator into SY, SM and SD. Returns 1 for a leap year,
    ''' 0 for a common year, and -100 for a malformed string or a non-numeric part.
    ''' </summary>
    Public Function SK(ByVal SDate As String, ByVal Sep As String) As Integer
        Dim Sep1Pos As Integer, Sep2Pos As Integer, Sep3Pos As Integer, i As Integer, cycleStart As Double
        Try
            Sep1Pos = InStr(1, SDate, Sep, CompareMethod.Text)
            Sep2Pos = InStr(Sep1Pos + 1, SDate, Sep, CompareMethod.Text)
            Sep3Pos = InStr(Sep2Pos + 1, SDate, Sep, CompareMethod.Text)
            ' Requires exactly two separators, a 1 to 4 character year, and a 1 or 2 character
            ' month and day; month and day values are not range checked. For "1403/1/1" Sep1Pos is
            ' 5, Sep2Pos is 7 and the length is 8, so it passes.
            If Sep1Pos = 0 Or Sep1Pos > 5 Or Sep2Pos = 0 Or Sep3Pos <> 0 Or _
               Sep1Pos = 1 Or Sep2Pos = Sep1Pos + 1 Or Sep2Pos > Sep1Pos + 3 Or Sep2Pos < Len(SDate) - 2 Or Sep2Pos = Len(SDate) Then
                SK = -100
                Exit Function
            End If
            ' A non-numeric part makes these implicit Integer conversions throw, and the Catch
            ' turns that into -100.
            SY = Left(SDate, Sep1Pos - 1)
            SDate = Right(SDate, Len(SDate) - Sep1Pos)
            Sep2Pos = Sep2Pos - Sep1Pos
            SM = Left(SDate, Sep2Pos - 1)
            SD = Right(SDate, Len(SDate) - Sep2Pos)

            If (SY - 22) Mod 33 = 0 Then
                SK = 1
                Exit Function
            End If
            ' cycleStart opens SY's 33-year block counted from 22. Inside the block every fourth
            ' year is leap except the one just before the next block. For 1403 the block starts at
            ' 1375 and 28 divides by 4, so the result is 1. For 54 the offset is 32, but 55 opens
            ' a block, so the result is 0.
            cycleStart = Fix((SY - 22) / 33) * 33 + 22
            If (SY - cycleStart) Mod 4 = 0 And (SY + 1 - 22) Mod 33 <> 0 Then
                SK = 1
            Else
                SK = 0
            End If
        Catch ex As Exception
            SK = -100
        End Try
    End Function

    ''' <summary>
    ''' Gregorian leap test returning 1 or 0, or -100 before 622. Century years are spotted by their
    ''' last two digits and need divisibility by 400, so 2000 gives 1 and 1900 gives 0.
    ''' </summary>
    Public Function MK(ByVal MDate As Date) As Integer
        If Year(MDate) < 622 Then
            MK = -100
        Else
            If Right(Str(Year(MDate)), 2) = "00" Then
                If Year(MDate) Mod 400 = 0 Then
                    MK = 1
                Else
                    MK = 0
                End If
            Else
                If Year(MDate) Mod 4 = 0 Then
                    MK = 1
                Else
                    MK = 0
                End If
            End If
        End If
    End Function
    ''' <summary>
    ''' Returns zero-padded "Y/MM/DD", or "-100"/"-101". For 20 March 2024, MK gives 1 and SK(1402)
    ''' gives 0, so K is 1. Day 20 exceeds TBL5(1,3) = 19, so SD = 1 and SM = TBL6(3,2) = 1. The
    ''' year is 2024 - 621, giving "1403/01/01".
    ''' </summary>
    Public Function M2S(ByVal MDate As Date) As String
        Dim MLeap As Integer, J As Integer, K As Integer, I As Integer, SY1 As Integer
        If Year(MDate) < 622 Then
            M2S = CStr(-100)
            Exit Function
        End If
        MLeap = MK(MDate)
        SY = Year(MDate) - 622
        ' SY1 is the leap status of the solar year that began the previous March. SK overwrites
        ' SY, SM and SD here, but all three are set again below.
        SY1 = SK(CStr(SY) + "/1/1", "/")
        ' Row K combines both flags: Gregorian common gives 3 with a solar common year and 2 with
        ' a solar leap year; Gregorian leap gives 1 and 4.
        Select Case MLeap
            Case 0
                Select Case SY1
                    Case 0
                        K = 3
                    Case 1
                        K = 2
                    Case Else
                        M2S = CStr(-101)
                        Exit Function
                End Select
            Case 1
                Select Case SY1
                    Case 0
                        K = 1
                    Case 1
                        K = 4
                    Case Else
                        M2S = CStr(-101)
                        Exit Function
                End Select
            Case Else
                M2S = CStr(-100)
                Exit Function
        End Select

        Call initTBLs()
        J = TBL4(K, Month(MDate))
        I = TBL5(K, Month(MDate))
        If Day(MDate) <= I Then
            SD = J + Day(MDate) - 1
            K = 1
        Else
            SD = Day(MDate) - I
            K = 2
        End If
        SM = TBL6(Month(MDate), K)
        ' The solar year advances only for days past the March threshold and for April onward.
        If Month(MDate) > 3 Or Month(MDate) = 3 And K = 2 Then
            SY = Year(MDate) - 621
        Else
            SY = Year(MDate) - 622
        End If
        M2S = CStr(SY) & "/" & Format(SM, "00") & "/" & Format(SD, "00")
    End Function

    ''' <summary>
    ''' Returns the Gregorian date via CStr, "-100" for a malformed or non-positive year, or "-101"
    ''' when no new year's day is found. Without a Catch, conversion exceptions reach the caller.
    ''' </summary>
    Public Function S2M(ByVal mSDate As String, ByVal Sep As String) As String
        Dim Sep1Pos As Integer, Sep2Pos As Integer, Sep3Pos As Integer, i As Integer
        Dim mDy As Integer, mDate As Date, US_DCnt As Integer, US_D1 As Integer
        Dim US_sY As Integer, US_sM As Integer, US_sD As Integer
        Dim mSDateTmp As String
        Try

            mSDateTmp = Trim(mSDate)
            If mSDateTmp = "" Then
                S2M = "-100"
                Exit Function
            End If
            Sep1Pos = InStr(1, mSDateTmp, Sep, CompareMethod.Text)
            Sep2Pos = InStr(Sep1Pos + 1, mSDateTmp, Sep, CompareMethod.Text)
            Sep3Pos = InStr(Sep2Pos + 1, mSDateTmp, Sep, CompareMethod.Text)
            ' Or and OrElse share precedence, so CInt runs only after every separator check
            ' passes, which keeps Left from getting a negative length.
            If Sep1Pos = 0 Or Sep1Pos > 5 Or Sep2Pos = 0 Or Sep3Pos <> 0 Or _
               Sep1Pos = 1 Or Sep2Pos = Sep1Pos + 1 Or Sep2Pos > Sep1Pos + 3 Or Sep2Pos < Len(mSDateTmp) - 2 Or Sep2Pos = Len(mSDateTmp) _
               OrElse CInt(Left(mSDateTmp, Sep1Pos - 1)) <= 0 Then
                S2M = "-100"
                Exit Function
            End If

            SY = Left(mSDateTmp, Sep1Pos - 1)
            mSDateTmp = Right(mSDateTmp, Len(mSDateTmp) - Sep1Pos)
            Sep2Pos = Sep2Pos - Sep1Pos
            SM = Left(mSDateTmp, Sep2Pos - 1)
            SD = Right(mSDateTmp, Len(mSDateTmp) - Sep2Pos)

            ' Gregorian year in which this solar year begins, e.g. 1403 + 621 = 2024.
            US_D1 = SY + 621
            US_sY = SY
            US_sM = SM
            US_sD = SD
            ' find mDate  3/20 or 3/21
            For US_DCnt = 20 To 21
                ' Keeps the first of March 20 and 21 whose conversion equals this year's
                ' "SY/01/01".
                If M2S(CDate(CStr(US_D1) & "/3/" & CStr(US_DCnt))) = CStr(SY) & "/01/01" Then
                    mDate = CDate(CStr(US_D1) & "/3/" & CStr(US_DCnt))
                    Exit For
                End If
            Next
            ' After Exit For, US_DCnt still names the matched day. If neither day matched, it ends
            ' at 22 and mDate keeps its default, so -101 is returned.
            If mDate <> CDate(CStr(US_D1) & "/3/" & CStr(US_DCnt)) Then
                S2M = "-101"
                Exit Function
            End If
            SY = US_sY
            SM = US_sM
            SD = US_sD

            ' mDy is the 1-based day of the solar year. For 7/1 it is 186 + 1, giving 186 days
            ' after new year's day. A month outside 1 to 12 leaves mDy at 0.
            Select Case SM
                Case 1
                    mDy = 0 + SD
                Case 2
                    mDy = 31 + SD
                Case 3
                    mDy = 31 + 31 + SD
                Case 4
                    mDy = 31 + 31 + 31 + SD
                Case 5
                    mDy = 31 + 31 + 31 + 31 + SD
                Case 6
                    mDy = 31 + 31 + 31 + 31 + 31 + SD
                Case 7
                    mDy = 31 + 31 + 31 + 31 + 31 + 31 + SD
                Case 8
                    mDy = 31 + 31 + 31 + 31 + 31 + 31 + 30 + SD
                Case 9
                    mDy = 31 + 31 + 31 + 31 + 31 + 31 + 30 + 30 + SD
                Case 10
                    mDy = 31 + 31 + 31 + 31 + 31 + 31 + 30 + 30 + 30 + SD
                Case 11
                    mDy = 31 + 31 + 31 + 31 + 31 + 31 + 30 + 30 + 30 + 30 + SD
                Case 12
                    mDy = 31 + 31 + 31 + 31 + 31 + 31 + 30 + 30 + 30 + 30 + 30 + SD
            End Select
            S2M = CStr(mDate.AddDays(mDy - 1))
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Val yields 0 for non-numeric text. With no slash, Mid gets length -1 and throws, so -1 is
    ''' returned.
    ''' </summary>
    Public Function SYear(ByVal mSDate As String) As Integer
        Dim Sep1Pos As Integer
        On Error GoTo L0
        Sep1Pos = InStr(1, mSDate, "/", CompareMethod.Text)
        SYear = Val(Mid(mSDate, 1, Sep1Pos - 1))
        Exit Function
L0:
        SYear = -1
    End Function

    Public Function SMonth(ByVal mSDate As String) As Integer
        Dim Sep1Pos As Integer, Sep2Pos As Integer, i As Integer
        On Error GoTo L0
        Sep1Pos = InStr(1, mSDate, "/", CompareMethod.Text)
        Sep2Pos = InStr(Sep1Pos + 1, mSDate, "/", CompareMethod.Text)
        ' The length overshoots the month, but Val stops at the next slash: for "1403/7/15", Mid
        ' gives "7/15" and Val gives 7. Without a second slash, Mid throws and -1 is returned.
        SMonth = Val(Mid(mSDate, Sep1Pos + 1, Sep2Pos - 1))
        If SMonth < 1 Or SMonth > 12 Then
            SMonth = -1
        End If
        Exit Function
L0:
        SMonth = -1
    End Function
    Public Function SDay(ByVal mSDate As String) As Integer
        Dim lastSepPos As Integer
        On Error GoTo L0
        ' With no slash lastSepPos is 0, so the whole string is read as the day.
        lastSepPos = InStrRev(mSDate, "/", , CompareMethod.Text)
        SDay = Val(Mid(mSDate, lastSepPos + 1))
        ' The range ignores the month, so a 31 passes for any month.
        If SDay < 1 Or SDay > 31 Then
            SDay = -1
        End If
        Exit Function
L0:
        SDay = -1
    End Function

    ''' <summary>
    ''' Returns unpadded "Y/M/D" for year and month shifts, M2S output for days, and Nothing for any
    ''' other interval.
    ''' </summary>
    Public Function SDateAdd(ByVal mInterval As String, ByVal mNumber As Double, ByVal mSDate As String) As String
        '   y  : Year
        '   m  : Month
        '   d  : Day
        Dim J As Integer, I As Integer, K As Integer, mDate As Date

        J = SYear(mSDate)
        K = SMonth(mSDate)
        I = SDay(mSDate)
        Select Case mInterval
            Case "y", "Y", "Year"
                ' Only 12/30 is moved to 12/29; the target year's leap status is not checked.
                If K = 12 And I = 30 Then
                    I = 29
                End If
                SDateAdd = CStr(J + mNumber) & "/" & CStr(K) & "/" & CStr(I)
            Case "m", "M", "Month"
                ' A zero-based month lets Mod and integer division carry whole years.
                K = K + mNumber - 1
                If K < 0 Then
                    Dim yearsBack As Integer
                    ' Borrows enough years to make K non-negative. For 1403/2/10 minus 3 months, K
                    ' is -2, one year is borrowed, K becomes 10, and the result is 1402/11/10.
                    yearsBack = (-K \ 12) + 1
                    J = J - yearsBack
                    K = K + yearsBack * 12
                End If
                J = J + (K \ 12)
                K = (K Mod 12) + 1
                ' Clamps the day to the lengths S2M uses: 30 for months 7 to 11 and 29 for month
                ' 12.
                If K > 6 And K < 12 And I = 31 Then
                    I = 30
                End If
                If K = 12 And I > 29 Then
                    I = 29
                End If
                SDateAdd = CStr(J) & "/" & CStr(K) & "/" & CStr(I)
            Case "d", "D", "Day"
                ' Day arithmetic runs through the Gregorian calendar: S2M, then DateAdd, then M2S.
                mDate = DateAdd("d", mNumber, S2M(mSDate, "/"))
                SDateAdd = M2S(mDate)
        End Select

    End Function

    Public Sub New()
        initTBLs()
    End Sub
End Class
