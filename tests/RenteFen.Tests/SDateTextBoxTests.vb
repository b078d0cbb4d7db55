''' <summary>
''' Drives the date text box through raw window messages instead of a real keyboard, checking its
''' masked editing. The nested subclass exposes the protected WndProc, OnEnter and OnValidating, so
''' each test can simulate focus arriving, keystrokes and then focus leaving, in that order.
''' Entering an empty box sets the "13__/__/__" mask, typing fills digits or refuses them, and
''' leaving completes the value or blanks it. The calendar test also hosts the box on a form and
''' uses a timer to answer the window that a space key opens.
''' </summary>
<Xunit.Collection("Core")>
Public Class SDateTextBoxTests

    Private Class Box
        Inherits SyveLia.SDateTextBox

        ''' <summary>
        ''' Sends key-down (&amp;H100), an optional character (&amp;H102) and key-up (&amp;H101) in
        ''' the order Windows delivers a keystroke; reading Handle creates the window handle if the
        ''' control has none yet.
        ''' </summary>
        Sub Press(ByVal k As Keys, Optional ByVal ch As Char = Nothing)
            WndProc(Message.Create(Handle, &H100, New IntPtr(CInt(k)), IntPtr.Zero))
            ' A Char left as Nothing is Chr(0), so keys such as Delete are sent without a
            ' character message.
            If ch <> Nothing Then WndProc(Message.Create(Handle, &H102, New IntPtr(AscW(ch)), IntPtr.Zero))
            WndProc(Message.Create(Handle, &H101, New IntPtr(CInt(k)), IntPtr.Zero))
        End Sub

        Sub Type(ByVal s As String)
            For Each ch As Char In s
                ' Digits map to Keys.D0 plus their value (AscW("7") - 48 = 7, giving D7), and "/"
                ' maps to the OemQuestion key.
                Press(If(ch = "/"c, Keys.OemQuestion, Keys.D0 + AscW(ch) - 48), ch)
            Next
        End Sub

        Sub DoEnter()
            OnEnter(EventArgs.Empty)
        End Sub

        ''' <summary>
        ''' Leaving is simulated through Validating, where the box completes or blanks its text.
        ''' </summary>
        Sub DoLeave()
            OnValidating(New System.ComponentModel.CancelEventArgs)
        End Sub
    End Class

    <Fact>
    Public Sub TypingFillsMask()
        Dim t As New Box
        t.DoEnter()
        Assert.Equal("13__/__/__", t.Text)
        t.Type("99" & "1230")
        Assert.Equal("1399/12/30", t.Text)
        t.DoLeave()
        Assert.Equal("1399/12/30", t.Text)
    End Sub

    <Fact>
    Public Sub HighTensDigitsGetLeadingZeroAndBadDigitsAreRefused()
        Dim t As New Box
        t.DoEnter()
        ' The 5 cannot be a month's tens digit, so it is written as 05 and the caret moves on to
        ' the day.
        t.Type("025")
        Assert.Equal("1302/05/__", t.Text)
        ' A 4 cannot be a day's tens digit either, so it becomes 04.
        t.Type("4")
        Assert.Equal("1302/05/04", t.Text)
        t.Text = "1399/__/__" : t.SelectionStart = 5
        ' The 1 is accepted, but the 3 would make month 13, so it is refused.
        t.Type("13")
        Assert.Equal("1399/1_/__", t.Text)
        t.SelectionStart = 0 : t.SelectionLength = 0
        t.Type("2")
        Assert.Equal("1399/1_/__", t.Text)
    End Sub

    <Fact>
    Public Sub DeleteAndBackspaceLeaveMaskCharacters()
        Dim t As New Box
        t.DoEnter()
        t.Text = "1399/12/30" : t.SelectionStart = 5
        ' Delete blanks the digit with an underscore instead of removing it, so the slashes keep
        ' their places.
        t.Press(Keys.Delete)
        Assert.Equal("1399/_2/30", t.Text)
        t.SelectionStart = 10
        t.Press(Keys.Back, ChrW(8))
        Assert.Equal("1399/_2/3_", t.Text)
        t.SelectionStart = 8
        ' The caret at 8 sits just after the slash, so Backspace steps over it and blanks the
        ' month's last digit.
        t.Press(Keys.Back, ChrW(8))
        Assert.Equal("1399/__/3_", t.Text)
    End Sub

    <Fact>
    Public Sub LeavingFillsBlanksOrGivesNullText()
        Dim t As New Box With {.NullText = "-"}
        t.DoEnter()
        t.Text = "1402/3_/__" : t.SelectionStart = 6
        t.Type("/")
        Assert.Equal("1402/03/__", t.Text)
        t.DoLeave()
        Assert.Equal("1402/03/01", t.Text)
        ' With only the year typed, leaving gives NullText instead of filling the blanks.
        t.Text = "" : t.DoEnter() : t.Type("05")
        t.DoLeave()
        Assert.Equal("-", t.Text)
    End Sub

    <Fact>
    Public Sub SpaceOpensCalendarAndPickedDayIsTyped()
        Dim t As New Box
        Dim f As New Form
        f.Controls.Add(t)
        t.Text = "1403/12/10"
        Dim sPicked As String = ""
        ' The space press does not return until the calendar closes, so this timer is what answers
        ' the calendar.
        Dim tm As New Timer With {.Interval = 200}
        AddHandler tm.Tick, Sub()
                                tm.Stop()
                                ' The last entry in OpenForms is taken to be the calendar window.
                                Dim d As Form = Application.OpenForms(Application.OpenForms.Count - 1)
                                Dim g As Control = d.Controls(0).Controls(0)
                                CalendarTests.Press(g, Keys.Right)
                                CalendarTests.Press(g, Keys.Enter)
                            End Sub
        tm.Start()
        t.Press(Keys.Space, " "c)
        ' Right moves one day past the 10th, and Enter types the 11th into the box.
        Assert.Equal("1403/12/11", t.Text)
        t.ReadOnly = True
        Assert.False(t.Controls(0).Enabled)
    End Sub

    <Fact>
    Public Sub SlashPadsDayAndLeavingKeepsWhatWasTyped()
        Dim t As New Box With {.NullText = "-"}
        t.DoEnter()
        t.Text = "1402/03/5_" : t.SelectionStart = 9
        t.Type("/")
        Assert.Equal("1402/03/05", t.Text)
        ' Blank year digits become 0 and a blank month becomes 01, while the typed day is kept.
        t.Text = "13__/__/07" : t.DoLeave()
        Assert.Equal("1300/01/07", t.Text)
        t.Text = "14__/05/07" : t.DoLeave()
        Assert.Equal("1400/05/07", t.Text)
        ' A month of 00 is not valid, so 0_ is completed as 01.
        t.Text = "1402/0_/07" : t.DoLeave()
        Assert.Equal("1402/01/07", t.Text)
    End Sub

End Class
