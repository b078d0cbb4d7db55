' Turns a text box into a fixed ten-character date field with underscore placeholders. The first
' field is four characters and starts with a fixed "13" prefix; slashes sit at indexes 4 and 7,
' and the two-character fields sit at 5–6 and 8–9. OnKeyDown edits the text before the box's own
' key handling runs, so deletions and typed digits overwrite placeholders instead of shifting
' them. OnEnter saves the text and sets up the mask, TextChanged records edits, and Validating
' either restores the saved text or fills in the blanks. A docked button and the Space key open a
' calendar popup that exchanges the text with it.
Imports System.Globalization

Partial Public Class SDateTextBox

    Public Sub New()
        MyBase.New()

        InitializeComponent()
    End Sub

#Region "Variables"

    Private _isChanged As Boolean

    Private m_sText As String = ""
    Private m_sNullText As String = ""
    Private m_sBakText As String = "13__/__/__"
    Private m_oCal As New AlvoTor.Calendar

    Private x As System.Windows.Forms.RightToLeft
    Private iii As Integer

#End Region

#Region "Event Overrides"

    ''' <summary>
    ''' Keeps the length pinned at 10, the size of the mask; the setter ignores the value it is
    ''' given.
    ''' </summary>
    Private Shadows Property MaxLength() As Integer
        Get
            Return 10
        End Get
        Set(ByVal Value As Integer)
            MyBase.MaxLength = 10
        End Set
    End Property

    Private m_RightToLeft As System.Windows.Forms.RightToLeft = System.Windows.Forms.RightToLeft.Inherit

    ''' <summary>
    ''' The base handler still runs after this one. Delete and Backspace therefore insert a "_" and
    ''' place the caret so that the box's own deletion removes the original character. A digit key
    ''' only sets the selection, so the typed character overwrites it.
    ''' </summary>
    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        MyBase.OnKeyDown(e)
        Dim iPos As Integer = SelectionStart
        Dim iSelLength As Integer = 1

        ' Space Key /
        If e.KeyCode = Keys.Space Then
            If Not Me.ReadOnly Then m_oBtn_Click(Me, System.EventArgs.Empty)
            Exit Sub
        End If

        ' Delete Key
        If e.KeyCode = Keys.Delete Then
            ' Steps past a slash so it is never removed. Placing the caret after the new "_" makes
            ' the native delete remove the character that followed it.
            If iPos = 4 Or iPos = 7 Then iPos += 1 : SelectionStart = iPos
            If iPos < 10 Then
                Text = Text.Insert(iPos, "_")
                SelectionStart = IIf(iPos < 10, iPos + 1, iPos)
                OnModifiedChanged(System.EventArgs.Empty)
            End If
            Exit Sub
        End If

        ' Arrow Key
        If e.KeyCode = Keys.Left Then
            If iPos = 5 Or iPos = 8 Then
                iPos -= 1
                SelectionStart = iPos
            End If
            Exit Sub
        End If

        ' Backspace
        If e.KeyCode = Keys.Back Then
            SelectionLength = 0
            ' With the caret left at iPos, native backspace removes the character at iPos-1. The
            ' "_" slides into its place and the caret moves back one.
            If iPos = 5 Or iPos = 8 Then iPos -= 1 : SelectionStart = iPos
            If iPos > 0 Then
                Text = Text.Insert(iPos, "_")
                SelectionStart = IIf(iPos > 1, iPos, iPos)
                OnModifiedChanged(System.EventArgs.Empty)
            End If
            Exit Sub
        End If

        ' Number Key <0-9>
        If (e.KeyCode >= Keys.D0 And e.KeyCode <= Keys.D9) Or (e.KeyCode >= Keys.NumPad0 And e.KeyCode <= Keys.NumPad9) Then

            '  ให้ e.KeyCode = ค่าตัวเลข
            Dim oKey As Keys
            ' NumPad0..NumPad9 sit 48 codes above D0..D9, so subtracting 48 lets both key rows
            ' share the checks below.
            If e.KeyCode >= Keys.NumPad0 And e.KeyCode <= Keys.NumPad9 Then
                '  ถ้าเป็น Keypad
                oKey = e.KeyCode - 48
            Else
                ' ถ้าเป็น ปกติ
                oKey = e.KeyCode
            End If

            '  ตรวจสอบข้อมูลที่จะใส่ว่าถูกต้องหรือไม่
            If iPos = 4 Or iPos = 7 Then iPos += 1 : SelectionStart = iPos

            ' A first digit that cannot start the field gets a "0" inserted ahead of it, and the
            ' caret moves past it. Example: "1399/__/__" with the caret at 5 and key 7 becomes
            ' "1399/0__/__" with the caret at 6. The 2-character selection then makes the typed 7
            ' give "1399/07/__".
            If (iPos = 5 And oKey <> Keys.D0 And oKey <> Keys.D1) Or (iPos = 8 And oKey <> Keys.D0 And oKey <> Keys.D1 And oKey <> Keys.D2 And oKey <> Keys.D3) Then
                SelectionLength = 2
                Text = Text.Insert(iPos, "0")
                iPos += 1 : SelectionStart = iPos
                iSelLength = 2
                OnModifiedChanged(System.EventArgs.Empty)
            End If

            ' Rejects the first digit at 0 unless it is 1, and at 1 unless it is 3 or 4. At 6, a 0
            ' is rejected after "0" and only 0–2 are allowed after "1". At 9, a 0 is rejected
            ' after "0" and only 0–1 are allowed after "3".
            If (iPos = 0 And oKey <> Keys.D1) Or _
               (iPos = 1 And oKey <> Keys.D3 And oKey <> Keys.D4) Or _
               (iPos = 6 And Text.Chars(5) = "0" And oKey = Keys.D0) Or _
               (iPos = 6 And Text.Chars(5) = "1" And oKey <> Keys.D0 And oKey <> Keys.D1 And oKey <> Keys.D2) Or _
               (iPos = 9 And Text.Chars(8) = "0" And oKey = Keys.D0) Or _
               (iPos = 9 And Text.Chars(8) = "3" And oKey <> Keys.D0 And oKey <> Keys.D1) Then

                Beep()

            Else
                SelectionLength = iSelLength
            End If

            Exit Sub
        End If

        ' A slash typed after a single digit pads it. "1399/7_/__" becomes "1399/07/__", and the
        ' caret moves to the next field.
        If iPos = 6 And (e.KeyCode = Keys.Divide Or e.KeyCode = Keys.OemQuestion) Then
            Text = Text.Remove(6, 1)
            Text = Text.Insert(5, "0")
            SelectionStart = 8
            SelectionLength = 0
            OnModifiedChanged(System.EventArgs.Empty)
            Exit Sub
        End If

        If iPos = 9 And (e.KeyCode = Keys.Divide Or e.KeyCode = Keys.OemQuestion) Then
            Text = Text.Remove(9, 1)
            Text = Text.Insert(8, "0")
            SelectionStart = 8
            SelectionLength = 0
            OnModifiedChanged(System.EventArgs.Empty)
            Exit Sub
        End If

        ' Any key not handled above gets a beep.
        Beep()
    End Sub

    Protected Overrides Sub OnKeyUp(ByVal e As System.Windows.Forms.KeyEventArgs)
        MyBase.OnKeyUp(e)
        Dim iPos As Integer = SelectionStart

        ' Moves the caret off a slash after any key, so the next input lands in a field.
        If iPos = 4 Or iPos = 7 Then SelectionStart = iPos + 1
    End Sub

    Protected Overrides Sub OnEnter(ByVal e As System.EventArgs)

        ' Keeps the text from before the mask is applied so Validating can restore it if nothing
        ' is edited.
        m_sText = Text

        If Text.Trim = "" Or Len(Text) <> 10 Or Text.Split("/").Length <> 3 Then Text = "13__/__/__"
        ' Cleared after the Text assignment, because that assignment fires TextChanged, which sets
        ' the flag.
        _isChanged = False
        ' Index 2 is the first position after the fixed "13" prefix.
        SelectionStart = 2
        MyBase.OnEnter(e)

    End Sub

    Private Sub SDateTextBox_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Validating
        If Not _isChanged Then Text = m_sText : Exit Sub
        ' If the second and third fields are both blank, whatever the first holds, the value
        ' becomes NullText.
        If Text.IndexOf("/__/__") > -1 Then
            Text = m_sNullText
            Exit Sub
        End If
        If Text.IndexOf("_") > -1 Then
            Dim sDMY() As String = Text.Split("/")

            ' A blank first field becomes "1300", and a partial one has its underscores replaced
            ' with zeros. In the second and third fields, blanks become "01"; otherwise the
            ' underscores are dropped and the number is raised to at least 1 and padded. Example:
            ' "1399/7_/__" becomes "1399/07/01".
            If sDMY(0).IndexOf("____") > -1 Then
                sDMY(0) = "1300"
            ElseIf sDMY(0).IndexOf("_") > -1 Then
                sDMY(0) = sDMY(0).Replace("_", "0")
            End If

            If sDMY(1).IndexOf("__") > -1 Then
                sDMY(1) = "01"
            ElseIf sDMY(1).IndexOf("_") > -1 Then
                sDMY(1) = sDMY(1).Replace("_", "")
                sDMY(1) = Format(Math.Max(1, Integer.Parse(sDMY(1))), "00")
            End If

            If sDMY(2).IndexOf("__") > -1 Then
                sDMY(2) = "01"
            ElseIf sDMY(2).IndexOf("_") > -1 Then
                sDMY(2) = sDMY(2).Replace("_", "")
                sDMY(2) = Format(Math.Max(1, Integer.Parse(sDMY(2))), "00")
            End If

            Text = sDMY(0) & "/" & sDMY(1) & "/" & sDMY(2)
        End If
    End Sub

    Private Sub SDateTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.TextChanged
        _isChanged = True
    End Sub

    Private Sub m_oBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_oBtn.Click
        ' Places the popup just below the control in screen coordinates. If 160 pixels would pass
        ' the bottom of the primary screen, it opens above the control instead.
        Dim pos As New Point(0, Me.Height)
        pos = PointToScreen(pos)

        m_oCal.Selection = Text

        If pos.Y + 160 > Screen.PrimaryScreen.Bounds.Height Then pos.Y -= 160 + Me.Height

        If m_oCal.Show(pos.X, pos.Y) = DialogResult.OK Then
            Text = m_oCal.Selection
            SelectionStart = 2
            OnModifiedChanged(System.EventArgs.Empty)
        End If
    End Sub

    ''' <summary>
    ''' Docks the button on the side opposite the text alignment so it does not cover the digits.
    ''' </summary>
    Private Sub ExpandLocation()
        If Me.TextAlign = HorizontalAlignment.Right Then
            m_oBtn.Dock = System.Windows.Forms.DockStyle.Left
        Else
            m_oBtn.Dock = System.Windows.Forms.DockStyle.Right
        End If
    End Sub

    ''' <summary>
    ''' Always reports No, and the setter discards the value, so the mask keeps its left-to-right
    ''' layout.
    ''' </summary>
    Public Overrides Property RightToLeft() As System.Windows.Forms.RightToLeft
        Get
            Return System.Windows.Forms.RightToLeft.No
        End Get
        Set(ByVal Value As System.Windows.Forms.RightToLeft)
        End Set
    End Property

#End Region

#Region "Public Properties"

    Public ReadOnly Property Calendar() As AlvoTor.Calendar
        Get
            Return Me.m_oCal
        End Get
    End Property

    Public Property NullText() As String
        Get
            Return Me.m_sNullText
        End Get
        Set(ByVal Value As String)
            Me.m_sNullText = Value
        End Set
    End Property

    Private Sub SDateTextBox_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ExpandLocation()
    End Sub

    Private Sub SDateTextBox_TextAlignChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.TextAlignChanged
        ExpandLocation()
    End Sub

    Private Sub SDateTextBox_FontChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.FontChanged
        ExpandLocation()
    End Sub

    Protected Overrides Sub OnReadOnlyChanged(ByVal e As EventArgs)
        MyBase.OnReadOnlyChanged(e)
        ' The button follows ReadOnly, just as the Space key does in OnKeyDown.
        m_oBtn.Enabled = Not Me.ReadOnly
    End Sub

#End Region

End Class
