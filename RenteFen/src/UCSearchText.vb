''' <summary>
''' Word search boxes for a caption field and a section-text field. whereClause joins the words of
''' each box (op 1: every word, 2: any word); the "not" boxes count only while CTLNotVisible; isLaw
''' and isNotLaw keep laws or other acts when only one of them is set.
''' </summary>
Public Class UCSearchText

    Public Property capField As String
    Public Property secField As String
    ''' <summary>
    ''' For each op, 2 joins a box's words with OR and any other value with AND.
    ''' </summary>
    Public Property TextContainsOP As Byte = 1
    Public Property TextContainsOPMatn As Byte = 1
    Public Property TextNotContainsOP As Byte = 1
    Public Property TextNotContainsOPMatn As Byte = 1

    Public Sub New()
        InitializeComponent()
        ' The not boxes start hidden, so whereClause ignores them until CTLNotVisible is set True.
        CTLNotVisible = False
    End Sub

    Public Property TextContainsCap As String
        Get
            Return txtContainsCap.Text
        End Get
        Set(value As String)
            txtContainsCap.Text = value
        End Set
    End Property
    Public Property TextContainsMatn As String
        Get
            Return txtContainsMatn.Text
        End Get
        Set(value As String)
            txtContainsMatn.Text = value
        End Set
    End Property
    Public Property TextNotContainsCap As String
        Get
            Return txtContainsNotCap.Text
        End Get
        Set(value As String)
            txtContainsNotCap.Text = value
        End Set
    End Property
    Public Property TextNotContainsMatn As String
        Get
            Return txtContainsNotMatn.Text
        End Get
        Set(value As String)
            txtContainsNotMatn.Text = value
        End Set
    End Property
    Public Property isLaw As Boolean
        Get
            Return chkIsLaw.Checked
        End Get
        Set(value As Boolean)
            chkIsLaw.Checked = value
        End Set
    End Property
    Public Property isNotLaw As Boolean
        Get
            Return chkIsNotLaw.Checked
        End Get
        Set(value As Boolean)
            chkIsNotLaw.Checked = value
        End Set
    End Property
    Private v_CTLNotVisible As Boolean
    ''' <summary>
    ''' The setter also shows or hides both not boxes and their label.
    ''' </summary>
    Public Property CTLNotVisible As Boolean
        Get
            Return v_CTLNotVisible
        End Get
        Set(value As Boolean)
            v_CTLNotVisible = value
            txtContainsNotCap.Visible = value
            txtContainsNotMatn.Visible = value
            lblNot.Visible = value
        End Set
    End Property

    ''' <summary>
    ''' Returns "" for an empty field name or a text with no words. Extra spaces only produce empty
    ''' pieces, which are skipped. With W(x) the getWordAllWC result, "a  b" with op 2 gives " (W(a)
    ''' OR W(b)) "; with a_isNot and op 1 it gives "not W(a) AND not W(b)" in parentheses.
    ''' </summary>
    Private Function wordsWC(ByVal a_text As String, ByVal a_field As String, ByVal a_op As Byte, ByVal a_isNot As Boolean) As String
        If sd(a_field).ToString.Trim.Equals("") Then Return ""
        Dim l_wc As String = ""
        For Each l_word As String In Split(sd(a_text).ToString.Trim, " ")
            If l_word.Trim.Equals("") Then Continue For
            l_wc &= IIf(l_wc.Equals(""), "", IIf(a_op = 2, " OR ", " AND ")) & IIf(a_isNot, " not ", "") & getWordAllWC(l_word.Trim, a_field, False)
        Next
        If l_wc.Equals("") Then Return ""
        Return " (" & l_wc & ") "
    End Function

    Public ReadOnly Property whereClause As String
        Get
            ' Parts are joined with AND and empty parts are dropped, so no AND dangles and
            ' all-empty input yields "".
            Dim l_parts As New List(Of String)
            l_parts.Add(wordsWC(TextContainsCap, capField, TextContainsOP, False))
            l_parts.Add(wordsWC(TextContainsMatn, secField, TextContainsOPMatn, False))
            If CTLNotVisible Then
                l_parts.Add(wordsWC(TextNotContainsCap, capField, TextNotContainsOP, True))
                l_parts.Add(wordsWC(TextNotContainsMatn, secField, TextNotContainsOPMatn, True))
            End If
            ' Applies only when exactly one box is checked; both or neither adds nothing. The
            ' table prefix is the text before the first dot, e.g. capField "l.caption" with isLaw
            ' gives "isnull(l.islaw,0)<>0".
            If isLaw <> isNotLaw AndAlso sd(capField).ToString.Contains(".") Then
                l_parts.Add(" isnull(" & Split(capField, ".")(0) & ".islaw,0)" & IIf(isLaw, "<>0 ", "=0 "))
            End If
            l_parts.RemoveAll(Function(s) s.Trim.Equals(""))
            ' The result has no leading WHERE or AND; the caller supplies the joining keyword.
            Return String.Join(" AND ", l_parts)
        End Get
    End Property
End Class
