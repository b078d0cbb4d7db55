' Turns Persian words and text into alternate spellings so that searches can match text written in
' different ways, and maps a status code to a color name. Query-side functions return lists that
' start with the word itself, followed by spellings built by getPersianAlphabetic,
' getPersianHalfSpace and getPersianSameAlphabetic, and by synonyms read from a table.
' Content-side functions rewrite a whole string with fixed replacements applied in order, so each
' replacement sees the output of the ones before it. The functions share no state; the only data
' source is the table returned by NORVEVIATanghihCommon.getMotardefDT.
Option Explicit On
Imports System.Data.OleDb

Imports System
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.Common
Imports System.Windows.Forms

Imports System.Data.SQLite
Partial Module mdlDB
#Region "FTS"

    ''' <summary>
    ''' Returns the word followed by every synonym found in the capmean column of rows whose cap
    ''' column contains the word or its getPersianAlphabetic form. The list is never deduplicated.
    ''' An exception keeps whatever was collected before it.
    ''' </summary>
    Public Function getPersianMotaradefLike(ByVal a_word As String) As List(Of String)


        Dim ret As New List(Of String)
        ' A blank or missing word gives an empty list, not a list holding the word.
        If a_word Is Nothing OrElse IsDBNull(a_word) OrElse a_word.Trim = "" Then Return ret

        Dim dt As DataTable = Nothing


        Try
            ret.Add(a_word)

            ' Copy gives a private table, so the RowFilter below and the Clear at the end act on
            ' this copy and not on the table the call returned.
            dt = NORVEVIATanghihCommon.getMotardefDT("mdlDB.getPersianMotaradefLike." & a_word).Copy

            ' Single quotes are doubled so the word can sit inside the LIKE literal; the
            ' surrounding % signs make this a substring match on cap.
            dt.DefaultView.RowFilter = " cap like '%" & Replace(a_word, "'", "''") & "%' or  cap like '%" & Replace(getPersianAlphabetic(a_word), "'", "''") & "%' "




            Dim s As String = ""


            For Each row As DataRowView In dt.DefaultView
                If sd(row("capmean")).ToString.Trim.Equals("") Then
                    Continue For
                End If

                s = sd(row("capmean"))

                ' Each number from 0 to 50, as text, is passed to MReplace with an empty
                ' replacement, so numbering inside capmean is stripped before the text is split.
                For i As Integer = 0 To 50

                    s = MReplace(s, i.ToString.Trim, "")

                Next


                ' Synonyms in capmean are separated by the Arabic comma, not the ASCII comma, so a
                ' value written with "," stays one entry.
                Dim a = Split(s, "،")

                For Each w As String In a
                    If sd(w).ToString.Trim.Equals("") Then
                        Continue For
                    End If

                    ' Each piece is trimmed and added. A synonym repeated across rows is added
                    ' again.
                    ret.Add(sd(w).ToString.Trim)
                Next


            Next

        Catch ex As Exception

        End Try

        If Not dt Is Nothing Then

            ' The copy is emptied whether or not the loop failed.
            dt.Clear()
            dt = Nothing


        End If


        Return ret
    End Function

    ''' <summary>
    ''' Lists the word, then each single normalized form that differs from it after trimming, then
    ''' combined forms. A combined form is added only when every transform it uses changed the word
    ''' on its own.
    ''' </summary>
    Public Function getPersianWordsAllSyntax(ByVal a_word As String) As List(Of String)
        Dim ret As New List(Of String)




        If a_word Is Nothing OrElse IsDBNull(a_word) OrElse a_word.Trim = "" Then Return ret

        ret.Add(a_word)

        Dim a = getPersianAlphabetic(a_word)
        ' Comparing trimmed values keeps a form that differs from the word only by surrounding
        ' spaces out of the list.
        If Not a.Trim.Equals(a_word.Trim) Then ret.Add(a)

        Dim b = getPersianHalfSpace(a_word)

        If Not b.Trim.Equals(a_word.Trim) Then ret.Add(b)


        Dim c = getPersianSameAlphabetic(a_word)
        If Not c.Trim.Equals(a_word.Trim) Then ret.Add(c)


        ' The combined forms apply getPersianAlphabetic first and the other transforms to its
        ' output. The order matters, because each transform only sees the letters left by the one
        ' before it.
        If Not a.Trim.Equals(a_word.Trim) AndAlso Not b.Trim.Equals(a_word.Trim) Then ret.Add(getPersianHalfSpace(getPersianAlphabetic(a_word)))
        If Not a.Trim.Equals(a_word.Trim) AndAlso Not c.Trim.Equals(a_word.Trim) Then ret.Add(getPersianSameAlphabetic(getPersianAlphabetic(a_word)))


        ' The three-step form needs all three single transforms to have changed the word, so a
        ' word that none of them change yields a one-item list.
        If Not a.Trim.Equals(a_word.Trim) AndAlso Not c.Trim.Equals(a_word.Trim) AndAlso Not b.Trim.Equals(a_word.Trim) Then ret.Add(getPersianHalfSpace(getPersianSameAlphabetic(getPersianAlphabetic(a_word))))

        Return ret
    End Function

    ''' <summary>
    ''' Maps the listed letter variants onto one base letter each, so spellings that differ only in
    ''' those letters compare equal. Blank input returns "", not the input.
    ''' </summary>
    Public Function getPersianSameAlphabetic(ByVal a_content As String) As String

        If a_content Is Nothing OrElse IsDBNull(a_content) OrElse a_content.Trim = "" Then Return ""


        a_content = Replace(a_content, "ئ", "ي")
        a_content = Replace(a_content, "آ", "ا")
        a_content = Replace(a_content, "أ", "ا")


        a_content = Replace(a_content, "ۀ", "ه")
        a_content = Replace(a_content, "ﮤ", "ه")

        Return a_content


    End Function


    ''' <summary>
    ''' Applies the reverse mappings in sequence. Each Replace works on the output of the one before
    ''' it, so a later mapping with the same source letter finds nothing left to change.
    ''' </summary>
    Public Function getPersianSameAlphabeticRev(ByVal a_content As String) As String

        If a_content Is Nothing OrElse IsDBNull(a_content) OrElse a_content.Trim = "" Then Return ""


        a_content = Replace(a_content, "ي", "ئ")

        a_content = Replace(a_content, "ا", "أ")

        a_content = Replace(a_content, "ه", "ۀ")

        a_content = Replace(a_content, "ه", "ﮤ")

        Return a_content


    End Function

    ''' <summary>
    ''' Applies fixed, one-way spelling rewrites in order. Replace matches exact characters, so one
    ''' word appears twice when it is written with two different final letters.
    ''' </summary>
    Public Function getPersianMean(ByVal a_content As String) As String


        If a_content Is Nothing OrElse IsDBNull(a_content) OrElse a_content.Trim = "" Then Return ""

        a_content = Replace(a_content, "المان", "آلمان")
        a_content = Replace(a_content, " اهن ", " آهن ")
        a_content = Replace(a_content, "شهرسازی", "شهر سازي")
        a_content = Replace(a_content, "شهرسازي", "شهر سازي")
        a_content = Replace(a_content, "غيرسواري", "غير سواري")


        a_content = Replace(a_content, "ازاتومبيلهاي", "از اتومبيلهاي")
        a_content = Replace(a_content, "ازموادقانون", "از مواد قانون")
        a_content = Replace(a_content, "واصلاحيه", "و اصلاحيه")
        a_content = Replace(a_content, "تامين", "تأمين")
        a_content = Replace(a_content, "جهت", "جهة")
        a_content = Replace(a_content, "تغييرنام", "تغيير نام")
        a_content = Replace(a_content, "وتجديد", "و تجديد")

        a_content = Replace(a_content, "1378/3/13", "13/3/1378")
        a_content = Replace(a_content, "كنوانسيو ن", "كنوانسيون")
        a_content = Replace(a_content, "بین المللی", "بين‌المللي")

        ' This literal is replaced by a longer form that still contains a date, so the replacement
        ' is not repeated on the new text.
        a_content = Replace(a_content, "مورخ 1359/02/19", "مورخ 19/2/1359 (9 مه 1980)")

        a_content = Replace(a_content, "اقتصادي، اجتماعي", "اقتصادي ، اجتماعي")
        a_content = Replace(a_content, "قراردابازرگاني", "قراداد بازرگاني")
        a_content = Replace(a_content, "راه آهن", "راه‌آهن")
        a_content = Replace(a_content, "نگاهدار", "نگهدار")
        a_content = Replace(a_content, "پرگرام", "پروگرام")
        a_content = Replace(a_content, "آیین", "آئين")

        Return a_content


    End Function


    ''' <summary>
    ''' Toggles a pair of spellings. If word1 occurs, every word1 becomes word2; otherwise every
    ''' word2 becomes word1. When both occur, only word1 is rewritten, so existing word2 text stays
    ''' as it is. Blank arguments return the content unchanged.
    ''' </summary>
    Public Function getPersianSynWord(ByVal a_content As String, ByVal a_word1 As String, ByVal a_word2 As String) As String

        If a_content.Trim.Equals("") OrElse a_word1.Trim.Equals("") OrElse a_word2.Trim.Equals("") Then Return a_content

        If a_content.Contains(a_word1) Then
            a_content = MReplace(a_content, a_word1, a_word2)
        ElseIf a_content.Contains(a_word2) Then
            a_content = MReplace(a_content, a_word2, a_word1)
        End If

        Return a_content


    End Function
    ''' <summary>
    ''' Runs the toggle over each pair in order, so text holding only the second spelling of a pair
    ''' switches to the first. For example, text containing only "تأمين" comes back with "تامين".
    ''' Later pairs see the output of earlier pairs, and an exception returns the text as it stood
    ''' at that point.
    ''' </summary>
    Public Function getContentPersianSynonyms(ByVal a_content As String) As String

        If a_content Is Nothing OrElse IsDBNull(a_content) OrElse a_content.Trim = "" Then Return ""

        Try

            a_content = getPersianSynWord(a_content, "المان", "آلمان")
            a_content = getPersianSynWord(a_content, " اهن ", " آهن ")

            a_content = getPersianSynWord(a_content, "شهرسازي", "شهر سازي")

            a_content = getPersianSynWord(a_content, "غيرسواري", "غير سواري")
            a_content = getPersianSynWord(a_content, "ازاتومبيلهاي", "از اتومبيلهاي")
            a_content = getPersianSynWord(a_content, "ازموادقانون", "از مواد قانون")
            a_content = getPersianSynWord(a_content, "واصلاحيه", "و اصلاحيه")
            a_content = getPersianSynWord(a_content, "تامين", "تأمين")
            a_content = getPersianSynWord(a_content, "جهت", "جهة")
            a_content = getPersianSynWord(a_content, "تغييرنام", "تغيير نام")
            a_content = getPersianSynWord(a_content, "وتجديد", "و تجديد")
            a_content = getPersianSynWord(a_content, "1378/3/13", "13/3/1378")
            a_content = getPersianSynWord(a_content, "كنوانسيو ن", "كنوانسيون")
            a_content = getPersianSynWord(a_content, "بین المللی", "بين‌المللي")
            a_content = getPersianSynWord(a_content, "مورخ 1359/02/19", "مورخ 19/2/1359 (9 مه 1980)")
            a_content = getPersianSynWord(a_content, "اقتصادي، اجتماعي", "اقتصادي ، اجتماعي")
            a_content = getPersianSynWord(a_content, "قراردابازرگاني", "قراداد بازرگاني")
            a_content = getPersianSynWord(a_content, "راه آهن", "راه‌آهن")
            a_content = getPersianSynWord(a_content, "نگاهدار", "نگهدار")
            a_content = getPersianSynWord(a_content, "پرگرام", "پروگرام")
            a_content = getPersianSynWord(a_content, "آیین", "آئين")


            a_content = getPersianSynWord(a_content, "مستاجر", "مستأجر")
            a_content = getPersianSynWord(a_content, "موجر", "مؤجر")
            a_content = getPersianSynWord(a_content, "اجرايي", "اجرائي")
            a_content = getPersianSynWord(a_content, "بزارعين", "زارعين")
            a_content = getPersianSynWord(a_content, "باوراق", "اوراق")
            a_content = getPersianSynWord(a_content, "بزارعان", "زارعان")
            a_content = getPersianSynWord(a_content, "ومستاجر", "مستاجر")
            a_content = getPersianSynWord(a_content, "بمنظور", "منظور")
            a_content = getPersianSynWord(a_content, "بتصرف", "تصرف")
            a_content = getPersianSynWord(a_content, "لازم‌الاجراء", "لازم الاجرا")


        Catch ex As Exception

        End Try

        If a_content Is Nothing Then a_content = ""

        Return a_content



    End Function

    ''' <summary>
    ''' Builds the canonical text form. Steps, in order: Persian digits become ASCII digits, fixed
    ''' rewrites run, two words are toggled, letters are folded, the kaf and yeh forms are unified,
    ''' and spacing is reduced. An exception returns the text at the step where it stopped.
    ''' </summary>
    Public Function getContentPersian(ByVal a_content As String) As String


        If a_content Is Nothing OrElse IsDBNull(a_content) OrElse a_content.Trim = "" Then Return ""

        Try


            ' Digits are converted first so the numeric literals in later rewrites, such as the
            ' dates, can match text that was typed with Persian digits.
            a_content = Replace(a_content, "۰", "0")
            a_content = Replace(a_content, "۱", "1")
            a_content = Replace(a_content, "۲", "2")
            a_content = Replace(a_content, "۳", "3")
            a_content = Replace(a_content, "۴", "4")
            a_content = Replace(a_content, "۵", "5")
            a_content = Replace(a_content, "۶", "6")
            a_content = Replace(a_content, "۷", "7")
            a_content = Replace(a_content, "۸", "8")
            a_content = Replace(a_content, "۹", "9")


            a_content = Replace(a_content, "المان", "آلمان")
            a_content = Replace(a_content, " اهن ", " آهن ")
            a_content = Replace(a_content, "شهرسازی", "شهر سازي")
            a_content = Replace(a_content, "شهرسازي", "شهر سازي")
            a_content = Replace(a_content, "غيرسواري", "غير سواري")


            a_content = Replace(a_content, "ازاتومبيلهاي", "از اتومبيلهاي")
            a_content = Replace(a_content, "ازموادقانون", "از مواد قانون")
            a_content = Replace(a_content, "واصلاحيه", "و اصلاحيه")
            a_content = Replace(a_content, "تامين", "تأمين")
            a_content = Replace(a_content, "جهت", "جهة")
            a_content = Replace(a_content, "تغييرنام", "تغيير نام")
            a_content = Replace(a_content, "وتجديد", "و تجديد")

            ' Works like getPersianSynWord but inline: the spelling present is swapped for the
            ' other one. If both occur, only the first is rewritten.
            If a_content.Contains("مستاجر") Then
                a_content = Replace(a_content, "مستاجر", "مستأجر")
            ElseIf a_content.Contains("مستأجر") Then
                a_content = Replace(a_content, "مستأجر", "مستاجر")
            End If

            If a_content.Contains("موجر") Then
                a_content = Replace(a_content, "موجر", "مؤجر")
            ElseIf a_content.Contains("مؤجر") Then
                a_content = Replace(a_content, "مؤجر", "موجر")
            End If



            a_content = Replace(a_content, "1378/3/13", "13/3/1378")
            a_content = Replace(a_content, "كنوانسيو ن", "كنوانسيون")
            a_content = Replace(a_content, "بین المللی", "بين‌المللي")

            a_content = Replace(a_content, "مورخ 1359/02/19", "مورخ 19/2/1359 (9 مه 1980)")

            a_content = Replace(a_content, "اقتصادي، اجتماعي", "اقتصادي ، اجتماعي")
            a_content = Replace(a_content, "قراردابازرگاني", "قراداد بازرگاني")
            a_content = Replace(a_content, "راه آهن", "راه‌آهن")
            a_content = Replace(a_content, "نگاهدار", "نگهدار")
            a_content = Replace(a_content, "پرگرام", "پروگرام")

            a_content = Replace(a_content, "ﮤ", "ه")

            a_content = Replace(a_content, "ئ", "ي")
            a_content = Replace(a_content, "ۀ", "ه")
            ' This toggle runs before the yeh forms are unified below, so it sees the yeh exactly
            ' as it was written.
            If a_content.Contains("آیین") Then
                a_content = Replace(a_content, "آیین", "آئين")
            ElseIf a_content.Contains("آئين") Then
                a_content = Replace(a_content, "آئين", "آیین")
            End If


            ' The kaf and yeh forms become their Arabic code points, which the rewrites above also
            ' use.
            a_content = Replace(a_content, "ک", "ك")
            a_content = Replace(a_content, "ی", "ي")

            ' The character inside this literal and Chr(157) are turned into plain spaces before
            ' the runs of spaces are collapsed.
            a_content = Replace(a_content, "‌", " ")
            a_content = Replace(a_content, Chr(157), " ")
            ' Each pass turns pairs of spaces into one, roughly halving a run. Four passes take a
            ' run of 16 spaces down to 1 (16, 8, 4, 2, 1), while a run of 17 ends as 2.
            For i As Integer = 1 To 4

                a_content = Replace(a_content, "  ", " ")
            Next

        Catch ex As Exception

        End Try




        If a_content Is Nothing Then a_content = ""

        Return a_content
    End Function


    ''' <summary>
    ''' Returns a color name for a numeric status code. An empty string counts as status 1. Text
    ''' that Val reads as 0 or as an unlisted number falls to Case Else, which returns "Black". For
    ''' example, "7" gives "Red" and "abc" gives "Black".
    ''' </summary>
    Public Function getLawStatusColor(ByVal a_statusId As String) As String

        Dim stNo As Integer = IIf(a_statusId.Trim.Equals(""), 1, Val(a_statusId))


        Dim ret As String = "Black"

        Select Case stNo


            Case 1

                Return "Black"

            ' Each listed code returns immediately, so ret is used only by Case Else.
            Case 2, 6, 8, 10, 12, 13, 16
                Return "Green"

            Case 15, 4, 3

                Return "DarkMagenta"


            Case 5, 14, 9
                Return "Black"

            Case 7
                Return "Red"

            Case 11
                Return "GoldenRod"

            Case Else

                Return ret


        End Select

    End Function


#End Region
End Module
