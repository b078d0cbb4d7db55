''' <summary>
''' A user control that holds a caption, a from date and a to date typed as year/month/day text, and
''' a field name, and turns them into a bracketed range condition through whereClause. The
''' previous-day and next-day buttons move only the from date. They fill an empty box from getDate,
''' pass the value through getValidDate and the format check, and then step it with addDay.
''' </summary>
Public Class UCDateLimit
    Private v_dateField As String = ""
    Public Property DateCaption() As String
        Get
            Return lblCaption.Text
        End Get
        Set(ByVal value As String)
            lblCaption.Text = value
        End Set
    End Property
    Public Property DateFrom() As String
        Get
            Return txtDateF.Text.Trim
        End Get
        Set(ByVal value As String)
            txtDateF.Text = sd(value).ToString.Trim
        End Set
    End Property
    Public Property DateTo() As String
        Get
            Return txtDateTo.Text.Trim
        End Get
        Set(ByVal value As String)
            txtDateTo.Text = sd(value).ToString.Trim
        End Set
    End Property
    Public Property dateField() As String
        Get
            Return v_dateField.Trim
        End Get
        Set(ByVal value As String)
            v_dateField = sd(value).ToString.Trim
        End Set
    End Property
    ''' <summary>
    ''' Builds the condition from the field name and the two trimmed dates, after doubling any
    ''' single quote in the dates. For example, field F with from 1402/01/05 and no to date gives "
    ''' ( F&gt;='1402/01/05'   ) ". Both bounds are joined with "and".
    ''' </summary>
    Public ReadOnly Property whereClause() As String
        Get

            Dim res As String = ""
            Dim dtFrom As String = DateFrom.Replace("'", "''")
            Dim dtTo As String = DateTo.Replace("'", "''")
            ' With no field name, or with both dates empty, the result is an empty string rather
            ' than a condition.
            If dateField.Equals("") OrElse (dtFrom.Equals("") AndAlso dtTo.Equals("")) Then
                Return ""
            End If
            If Not dtFrom.Equals("") Then
                res = dateField & ">='" & dtFrom & "'  "
            End If
            If Not dtTo.Trim.Equals("") Then
                If res.Equals("") Then
                    res = dateField & "<='" & dtTo & "'  "
                Else
                    res &= " and " & dateField & "<='" & dtTo & "'  "
                End If
            End If
            ' The parentheses keep the range grouped when the caller joins it with other
            ' conditions.
            If Not res.Equals("") Then
                res = " ( " & res & " ) "
            End If
            Return res
        End Get
    End Property
    Private Sub btnPrevDay_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrevDay.Click
        Dim ldate As String = txtDateF.Text.Trim
        If ldate.Trim.Equals("") Then
            ldate = getDate()
        End If
        ldate = getValidDate(ldate)
        ' The user sees the message and the box keeps its old text.
        If Not checkDateValidation(ldate) Then
            MsgBox("تاريخ در قالب صحيح نيست، لطفا اصلاح فرمائيد", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "اشکال در قالب تاريخ")
            Exit Sub
        End If
        ldate = addDay(ldate, -1)
        txtDateF.Text = ldate
    End Sub
    Private Function getPrevDay(ByVal a_date As String) As String
        Return addDay(a_date, -1)
    End Function
    ''' <summary>
    ''' Moves a yyyy/mm/dd string by a_step days under Persian month lengths: 31 days for months 1
    ''' to 6, 30 for months 7 to 11, and 29 or 30 for month 12.
    ''' </summary>
    Private Function addDay(ByVal a_date As String, ByVal a_step As Integer) As String
        ' A step larger than 30 days in either direction, or text that does not split into three
        ' parts, comes back unchanged.
        If Math.Abs(a_step) > 30 Then Return a_date
        Dim sd() As String = Split(a_date, "/")
        If Not sd.Length = 3 Then Return a_date
        Dim d As Integer = Val(sd(2)) + a_step
        Dim m As Integer = Val(sd(1))
        Dim y As Integer = Val(sd(0))
        Dim pc As New System.Globalization.PersianCalendar()
        Dim lastDay As Integer = 30
        ' The leap-year check runs only for years inside PersianCalendar's supported range,
        ' because IsLeapYear throws outside it.
        If m = 12 AndAlso y >= pc.GetYear(pc.MinSupportedDateTime) AndAlso y <= pc.GetYear(pc.MaxSupportedDateTime) AndAlso Not pc.IsLeapYear(y) Then lastDay = 29
        If d > 0 Then
            If d > 30 OrElse (m = 12 AndAlso d > lastDay) Then
                ' Month 12 counts 30 days in a leap year and 29 otherwise before rolling into month 1 of the next year.
                If m = 12 Then
                    m = 1
                    y += 1
                    d = d - lastDay
                Else
                    ' For example, 1402/03/30 plus one day gives 1402/03/31, while 1402/06/31 plus
                    ' one day gives 1402/07/01.
                    If d = 31 AndAlso m < 7 Then
                        'ok
                    Else
                        d -= IIf(m > 6, 30, 31)
                        m += 1
                    End If
                End If
                Return y.ToString.Trim & "/" & IIf(m > 9, "", "0") & m.ToString.Trim & "/" & IIf(d > 9, "", "0") & d.ToString.Trim
            Else
                ' When the day stays inside the month, the original year and month parts are
                ' reused as typed.
                Return sd(0) & "/" & sd(1) & "/" & IIf(d > 9, "", "0") & d.ToString.Trim
            End If
        Else
            ' For example, 1402/05/01 minus one day gives 1402/04/31.
            If m > 1 Then
                m = m - 1
                d = 31 + d
                If m > 6 Then
                    d = 30
                End If
            Else
                ' Stepping back from month 1 lands in month 12 of the previous year, so 1402/01/01
                ' gives 1401/12/29.
                m = 12
                y = y - 1
                d = 29 + d
            End If
            Return y.ToString.Trim & "/" & IIf(m > 9, "", "0") & m.ToString.Trim & "/" & IIf(d > 9, "", "0") & d.ToString.Trim
        End If
    End Function
    ''' <summary>
    ''' Checks only the shape: three slash-separated parts and ten characters in total, as in
    ''' 1402/01/05.
    ''' </summary>
    Private Function checkDateValidation(ByVal a_date As String) As Boolean
        Dim sd() As String = Split(a_date, "/")
        If Not sd.Length = 3 Then Return False
        If Not a_date.Trim.Length = 10 Then Return False
        Return True
    End Function
    Private Sub btnNextDay_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNextDay.Click
        Dim ldate As String = txtDateF.Text.Trim
        If ldate.Trim.Equals("") Then
            ldate = getDate()
        End If
        ldate = getValidDate(ldate)
        If Not checkDateValidation(ldate) Then
            MsgBox("تاريخ در قالب صحيح نيست، لطفا اصلاح فرمائيد", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "اشکال در قالب تاريخ")
            Exit Sub
        End If

        ' The button steps forward by one day, using the same path as the previous-day button.
        ldate = addDay(ldate, 1)
        txtDateF.Text = ldate
    End Sub
End Class
