''' <summary>
''' Treats an hour box and a minute box as one time input. Each value is exposed as a clamped,
''' two-digit string, and the pair is exposed as "HH:MM". The time setter splits its input and
''' routes each piece through the Hour and Minute setters, and a key filter limits both boxes to
''' digits and backspace.
''' </summary>
Public Class UCTime
    Public ReadOnly Property HoureBox As TextBox
        Get
            Return txtHoure
        End Get
    End Property
    Public ReadOnly Property MinuteBox As TextBox
        Get
            Return txtMinute
        End Get
    End Property
    Public Property Hour As String
        Get
            Return HoureBox.Text.Trim
        End Get
        Set(ByVal value As String)
            If Not value.Trim.Equals("") Then
                ' Val reads the leading number, so "-5" becomes "00", "30" becomes "23" and "7"
                ' becomes "07".
                If Val(value) < 0 Then value = "00"
                If Val(value) > 23 Then value = "23"
                If value.Trim.Length = 1 Then value = "0" & value.Trim
            Else
                value = "00"
            End If
            HoureBox.Text = value
        End Set
    End Property
    Public Property Minute As String
        Get
            Return MinuteBox.Text.Trim
        End Get
        Set(ByVal value As String)
            If Not value.Trim.Equals("") Then
                If Val(value) < 0 Then value = "00"
                If Val(value) > 59 Then value = "59"
                If value.Trim.Length = 1 Then value = "0" & value.Trim
            Else
                value = "00"
            End If
            MinuteBox.Text = value
        End Set
    End Property
    Public Property time As String
        Get
            Dim l_time As String = ""
            ' A blank hour or minute yields an empty string rather than a half-filled time.
            If Not Hour.Equals("") And Not Minute.Equals("") Then
                l_time = Hour & ":" & Minute
            End If
            Return l_time
        End Get
        Set(ByVal l_time As String)
            If sd(l_time).ToString.Trim.Equals("") Then
                Hour = "00"
                Minute = "00"
            Else
                ' For "9:5" the hour becomes "09" and the minute "05". The minute comes from the
                ' last piece, and with no colon the minute keeps its current text.
                Dim l_result() As String = Split(l_time, ":")
                Hour = l_result.GetValue(LBound(l_result))
                If UBound(l_result) > LBound(l_result) Then Minute = l_result.GetValue(UBound(l_result))
            End If
        End Set
    End Property

    Private Sub txtHoure_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtMinute.KeyPress, txtHoure.KeyPress
        ' Marking a key handled stops it from reaching the box.
        If Not IsNumeric(e.KeyChar) And e.KeyChar <> vbBack Then
            e.Handled = True
        End If
    End Sub

End Class
