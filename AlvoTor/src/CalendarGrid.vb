' Shows one month as a DataGrid backed by a 6 by 7 table of CalendarDataCol cells, with columns
' running Saturday to Friday. InitMonthTable must run first to build and bind the table. ShowMonth
' then refills every cell, greying the leading days of the previous month and the trailing days of
' the next, and marks today. Selection moves through CurrentCell changes: OnCurrentCellChanged
' clears Selected on the previous cell, sets it on the new one and raises DateChanged. Dates are
' zero-padded "yyyy/MM/dd" strings, converted to and from Date by PelnoNex.DateCnv, and matched by
' exact string comparison.
Imports System
Imports System.Windows.Forms

Public Class CalendarGrid

    Inherits DataGrid

    ''' <summary>
    ''' Carries the selected cell object itself, so handlers see its date, text and flags.
    ''' </summary>
    Public Event DateChanged(ByVal aDay As CalendarDataCol)

    Dim m_oMonthTable As New DataTable
    Dim m_DCnv As New PelnoNex.DateCnv
    ''' <summary>
    ''' Last selected cell; its Selected flag is cleared when the current cell moves elsewhere. It
    ''' starts at row 0, column 0.
    ''' </summary>
    Dim m_OldCell As DataGridCell
    Dim m_Today As String

    Public Property Today() As String
        Get
            Return m_Today
        End Get
        Set(ByVal Value As String)
            m_Today = Value
        End Set
    End Property

    Dim m_SelectionStart As String
    ''' <summary>
    ''' When the value is empty or Nothing, it falls back to today's date as converted by M2S and
    ''' keeps that value.
    ''' </summary>
    Public Property SelectionStart() As String
        Get
            If m_SelectionStart = "" Then
                m_SelectionStart = m_DCnv.M2S(Now())
            End If
            Return m_SelectionStart
        End Get
        Set(ByVal Value As String)
            m_SelectionStart = Value
        End Set
    End Property

    ''' <summary>
    ''' Expected to run once: the columns are added by name, and the 42 cell objects created here
    ''' are reused by every later ShowMonth.
    ''' </summary>
    Sub InitMonthTable()
        With m_oMonthTable
            ' Saturday is column 0; ShowMonth's first-day offset relies on this order.
            .Columns.Add("Sat", GetType(CalendarDataCol))
            .Columns.Add("Sun", GetType(CalendarDataCol))
            .Columns.Add("Mon", GetType(CalendarDataCol))
            .Columns.Add("Tue", GetType(CalendarDataCol))
            .Columns.Add("Wed", GetType(CalendarDataCol))
            .Columns.Add("Thu", GetType(CalendarDataCol))
            .Columns.Add("Fri", GetType(CalendarDataCol))
        End With

        For iRow As Integer = 0 To 5
            Dim drRow As DataRow
            drRow = m_oMonthTable.NewRow
            For iCol As Integer = 0 To 6
                drRow(iCol) = New CalendarDataCol("", 0, DayTypeEnum.Normal)
            Next
            m_oMonthTable.Rows.Add(drRow)
        Next
        DataSource = m_oMonthTable
        Today = m_DCnv.M2S(Now)
    End Sub

    ''' <summary>
    ''' Replaces the cell's whole DayType rather than adding to it, so a refill clears old Today and
    ''' Selected flags.
    ''' </summary>
    Sub SetDay(ByVal aText As String, ByVal aDate As String, _
                                ByVal aRow As Object, ByVal aCol As Object, _
                                ByVal aDayType As DayTypeEnum)


        Dim drRow As DataRow = m_oMonthTable.Rows(CInt(aRow))
        Dim mDayClass As CalendarDataCol = DirectCast(drRow.Item(aCol), CalendarDataCol)
        mDayClass.DayText = aText
        mDayClass.DayDate = aDate
        mDayClass.DayType = aDayType

    End Sub

    ''' <summary>
    ''' Month 0 means December of the previous year. Months 1 to 6 have 31 days and 7 to 11 have 30.
    ''' For month 12, day 29 is converted to a Date, moved forward one day and converted back. If
    ''' the result still ends in "/12/30", the month has 30 days; otherwise it rolled into the next
    ''' year and has 29.
    ''' </summary>
    Function GetMonthLength(ByVal aMonth As Integer, ByVal aYear As Integer) As Integer

        If aMonth = 0 Then
            aMonth = 12
            aYear -= 1
        End If

        Select Case aMonth
            Case 1 To 6
                GetMonthLength = 31
            Case 7 To 11
                GetMonthLength = 30
            Case 12
                Dim mDate As Date
                mDate = m_DCnv.S2M(aYear.ToString + "/12/29", "/")
                mDate = mDate.AddDays(1)
                ' Substring(4) drops the four-digit year, leaving "/MM/dd" to compare.
                If m_DCnv.M2S(mDate).Substring(4) = "/12/30" Then
                    GetMonthLength = 30
                Else
                    GetMonthLength = 29
                End If
        End Select

    End Function

    ''' <summary>
    ''' Normalizes months 0 and 13 into the neighboring year, e.g. (2000, 13, 5) gives "2001/01/05",
    ''' matching the strings FindDay compares.
    ''' </summary>
    Function GetSDate(ByVal aYear As Integer, ByVal aMonth As Integer, _
                                            ByVal aDay As Integer) As String

        If aMonth = 0 Then
            aMonth = 12
            aYear -= 1
        ElseIf aMonth = 13 Then
            aMonth = 1
            aYear += 1
        End If
        GetSDate = Format(aYear, "####") + "/" + _
                   Format(aMonth, "00") + "/" + _
                   Format(aDay, "00")


    End Function

    Sub ShowMonth(ByVal aYear As Integer, ByVal aMonth As Integer)
        Dim mCurrDay As Integer, i, iFDOW As Integer
        Dim mDate As Date

        Dim iDayNum As Integer, iNextDay As Integer
        If aMonth = 0 Then
            aMonth = 12
            aYear -= 1
        ElseIf aMonth = 13 Then
            aMonth = 1
            aYear += 1
        End If

        mDate = m_DCnv.S2M(aYear.ToString + "/" + Format(aMonth, "00") + "/01", "/")
        ' DayOfWeek counts Sunday as 0 and Saturday as 6; adding 1 mod 7 makes Saturday 0 and
        ' Friday 6, matching the columns. Example: a month starting on Tuesday (2) gives iFDOW 3,
        ' so three leading cells are greyed.
        iFDOW = (mDate.DayOfWeek + 1) Mod 7

        iDayNum = GetMonthLength(aMonth - 1, aYear)
        mCurrDay = 1
        For iCol As Integer = 0 To 6
            If iCol < iFDOW Then
                ' Example: the previous month has 30 days and iFDOW is 3, so columns 0, 1 and 2
                ' get days 28, 29 and 30.
                i = iDayNum - iFDOW + iCol + 1
                ' aMonth - 1 may be 0; GetSDate turns that into December of the previous year.
                SetDay(i, GetSDate(aYear, aMonth - 1, i), 0, iCol, DayTypeEnum.Grayed)
            Else
                SetDay(mCurrDay, GetSDate(aYear, aMonth, mCurrDay), 0, iCol, DayTypeEnum.Normal)
                mCurrDay += 1
            End If
        Next

        ' Rows 1 to 5 continue the count; once the month ends, next-month days numbered from 1
        ' fill the rest as Grayed. There are 42 cells, so even 31 days after six leading cells
        ' fit.
        iDayNum = GetMonthLength(aMonth, aYear)
        iNextDay = 1
        For iRow As Integer = 1 To 5
            For iCol As Integer = 0 To 6
                If mCurrDay <= iDayNum Then
                    SetDay(mCurrDay, GetSDate(aYear, aMonth, mCurrDay), iRow, iCol, DayTypeEnum.Normal)
                    mCurrDay += 1
                Else
                    SetDay(iNextDay, GetSDate(aYear, aMonth + 1, iNextDay), iRow, iCol, DayTypeEnum.Grayed)
                    iNextDay += 1
                End If
            Next
        Next

        ' Today is marked only if it falls in a non-greyed cell of this month, because FindDay
        ' skips greyed cells.
        SetDay(m_Today, False, DayTypeEnum.Today)

        ' The cell objects were changed in place, which the table does not report, so a repaint is
        ' requested explicitly.
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' Scans all 42 cells and skips greyed copies, so only the shown month's cell for the date
    ''' matches. It returns (-1, -1) when the date is not in that month.
    ''' </summary>
    Function FindDay(ByVal aDate As String) As DataGridCell
        Dim iRow, iCol As Integer
        Dim mDayClass As CalendarDataCol

        For iRow = 0 To 5
            For iCol = 0 To 6
                mDayClass = DirectCast(m_oMonthTable.DefaultView(iRow).Item(iCol), CalendarDataCol)
                If aDate = mDayClass.DayDate And mDayClass.DayType <> DayTypeEnum.Grayed Then
                    Return New DataGridCell(iRow, iCol)
                End If
            Next
        Next
        Return New DataGridCell(-1, -1)

    End Function

    ''' <summary>
    ''' Flags are added only when missing, so repeated calls do not double-count them. With
    ''' aIsSelect, the date also becomes SelectionStart. On a form, selection goes through
    ''' CurrentCell, which fires OnCurrentCellChanged; with no parent form, the old cell is recorded
    ''' and DateChanged is raised here.
    ''' </summary>
    Sub SetDay(ByVal aDate As String, Optional ByVal aIsSelect As Boolean = False, Optional ByVal aDayType As DayTypeEnum = DayTypeEnum.Normal)
        Dim mCell As DataGridCell
        mCell = FindDay(aDate)
        If (mCell.ColumnNumber >= 0) And (mCell.RowNumber >= 0) Then
            Dim mDayClass As CalendarDataCol
            mDayClass = DirectCast(m_oMonthTable.DefaultView(mCell.RowNumber).Item(mCell.ColumnNumber), CalendarDataCol)
            If aIsSelect Then
                If (mDayClass.DayType And DayTypeEnum.Selected) <> DayTypeEnum.Selected Then
                    mDayClass.DayType += DayTypeEnum.Selected
                    m_SelectionStart = mDayClass.DayDate
                End If
                If Me.FindForm Is Nothing Then
                    m_OldCell = mCell
                    RaiseEvent DateChanged(mDayClass)
                Else
                    Me.CurrentCell = mCell
                End If
            End If

            ' With the default Normal (0), the And test is always equal, so nothing is added.
            If (mDayClass.DayType And aDayType) <> aDayType Then
                mDayClass.DayType += aDayType
            End If
        End If

    End Sub

    ''' <summary>
    ''' Shifts SelectionStart by the interval through SDateAdd, shows the resulting month and
    ''' selects the new date.
    ''' </summary>
    Sub DateAdd(ByVal aInterval As String, ByVal aNumber As Integer)
        Dim mSDate As String
        mSDate = m_DCnv.SDateAdd(aInterval, aNumber, SelectionStart)
        mSDate = m_DCnv.SDateAdd("d", -1, mSDate)
        mSDate = m_DCnv.SDateAdd("d", +1, mSDate)
        ShowMonth(m_DCnv.SYear(mSDate), m_DCnv.SMonth(mSDate))
        SetDay(mSDate, True)
    End Sub

    ''' <summary>
    ''' Up on row 0 and Down on row 5 move to the adjacent month and shift by a week. PageUp and
    ''' PageDown move one month, and with Control one year. Every other key goes to the DataGrid.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        Dim sCurDay As String
        Dim bRun As Boolean

        sCurDay = CStr(Me(CurrentCell).DayDate)
        bRun = False
        Select Case keyData
            Case Keys.Up
                If CurrentRowIndex = 0 Then
                    ' A month of 0 or 13 here is normalized by ShowMonth.
                    ShowMonth(m_DCnv.SYear(sCurDay), m_DCnv.SMonth(sCurDay) - 1)
                    sCurDay = m_DCnv.SDateAdd("d", -7, sCurDay)
                    bRun = True
                End If
            Case Keys.Down
                If CurrentRowIndex = 5 Then
                    ShowMonth(m_DCnv.SYear(sCurDay), m_DCnv.SMonth(sCurDay) + 1)
                    sCurDay = m_DCnv.SDateAdd("d", +7, sCurDay)
                    bRun = True
                End If
            Case Keys.PageUp
                ShowMonth(m_DCnv.SYear(sCurDay), m_DCnv.SMonth(sCurDay) - 1)
                sCurDay = m_DCnv.SDateAdd("m", -1, sCurDay)
                bRun = True
            Case Keys.PageDown
                ShowMonth(m_DCnv.SYear(sCurDay), m_DCnv.SMonth(sCurDay) + 1)
                sCurDay = m_DCnv.SDateAdd("m", +1, sCurDay)
                bRun = True
            Case Keys.PageUp Or Keys.Control
                ShowMonth(m_DCnv.SYear(sCurDay) - 1, m_DCnv.SMonth(sCurDay))
                sCurDay = m_DCnv.SDateAdd("y", -1, sCurDay)
                bRun = True
            Case Keys.PageDown Or Keys.Control
                ShowMonth(m_DCnv.SYear(sCurDay) + 1, m_DCnv.SMonth(sCurDay))
                sCurDay = m_DCnv.SDateAdd("y", +1, sCurDay)
                bRun = True
        End Select

        If bRun Then
            Dim iYear, iMonth, iDay As Integer
            iYear = m_DCnv.SYear(sCurDay)
            iMonth = m_DCnv.SMonth(sCurDay)
            iDay = m_DCnv.SDay(sCurDay)
            ' Reformats the date as zero-padded "yyyy/MM/dd" so it equals the DayDate strings
            ' built by GetSDate and FindDay can match it.
            sCurDay = Format(iYear, "####") + "/" + Format(iMonth, "00") + "/" + _
                                            Format(iDay, "00")
            SetDay(sCurDay, True)
            ' Returning True consumes the key, so the DataGrid does not also move its own cell.
            Return True
        Else
            Return MyBase.ProcessCmdKey(msg, keyData)
        End If

    End Function 'ProcessCmdKey

    Protected Overrides Sub OnCurrentCellChanged(ByVal e As EventArgs)
        Dim mCell As DataGridCell, sCurDay As String
        Dim mDayClass As CalendarDataCol

        mCell = Me.CurrentCell

        ' The old cell loses Selected only when the selection actually moved to another cell.
        If Not mCell.Equals(m_OldCell) Then
            mDayClass = DirectCast(Me(m_OldCell), CalendarDataCol)
            If (mDayClass.DayType And DayTypeEnum.Selected) = (DayTypeEnum.Selected) Then
                mDayClass.DayType -= DayTypeEnum.Selected
                m_oMonthTable.DefaultView(m_OldCell.RowNumber).Item(m_OldCell.ColumnNumber) = mDayClass
            End If
        End If

        mDayClass = DirectCast(Me(mCell), CalendarDataCol)
        ' Clicking a greyed day shows that day's month and reselects the date there. That sets
        ' CurrentCell again, re-entering this method on a non-greyed cell.
        If (mDayClass.DayType And DayTypeEnum.Grayed) = DayTypeEnum.Grayed Then
            sCurDay = mDayClass.DayDate
            ShowMonth(m_DCnv.SYear(sCurDay), m_DCnv.SMonth(sCurDay))
            SetDay(sCurDay, True)
        Else
            If (mDayClass.DayType And DayTypeEnum.Selected) <> DayTypeEnum.Selected Then
                mDayClass.DayType += DayTypeEnum.Selected
                m_oMonthTable.DefaultView(mCell.RowNumber).Item(mCell.ColumnNumber) = mDayClass
            End If
            ' The new cell becomes SelectionStart and m_OldCell, so the next move clears its flag.
            m_SelectionStart = mDayClass.DayDate
            RaiseEvent DateChanged(mDayClass)
            m_OldCell = mCell
        End If

    End Sub

    ''' <summary>
    ''' Reselects SelectionStart, or today if none is set, whenever the grid gains focus.
    ''' </summary>
    Protected Overrides Sub OnEnter(ByVal e As System.EventArgs)
        SetDay(SelectionStart, True)
    End Sub


End Class
