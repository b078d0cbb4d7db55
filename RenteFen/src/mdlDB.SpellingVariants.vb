' Builds alternative spellings of Persian and Arabic-script search text and turns them into SQL
' WHERE fragments. getWordMeans picks one hand-written substitution family for a word.
' getWordReplaceAllMaybe and getWordAllAlphabetic swap single letter pairs in both directions.
' getPersianAlphabetic, getPersianAlphabeticGenuse and getPersianHalfSpace fold characters toward
' one form. getWordAllWC and getWordMeansWhereClause gather these candidates into an OR chain of
' field LIKE '%…%' terms with single quotes doubled. Variant lists pass between methods as one
' string split by vbCrLf, and callers skip blank lines; getPersianMotaradefExact separately reads
' synonym rows from a table and returns them as a list.
Partial Module mdlDB
    ''' <summary>
    ''' Returns a vbCrLf-separated list of spellings for a_word, or "" when no branch matches.
    ''' Branches are tested in order and only the first match runs, so specific words and letter
    ''' groups must stay above the single-letter cases. For example, "مسئول" hits the "مسئو" branch
    ''' and never reaches the "ا" or "و" branches below. a_word must not be Nothing, since every
    ''' test calls a method on it. The list is not deduplicated and usually leaves out a_word
    ''' itself.
    ''' </summary>
    Public Function getWordMeans(ByVal a_word As String) As String

        ' Only this branch and the "کنندگان" branch compare the whole trimmed word. Every other
        ' branch tests Contains on the untrimmed text, so it also fires inside longer words.
        If a_word.Trim.Equals("موجر") Then
            Return "مالک و مستاجر" & vbCrLf &
                "مالك و مستاجر" & vbCrLf &
              "مالك و مستأجر" & vbCrLf &
              "مالک و مستأجر" & vbCrLf &
              "مؤجر"
        ElseIf a_word.Contains("مسئو") Then
            ' Each MReplace call starts again from a_word, so each line holds one alternative for
            ' the matched group rather than a chain of substitutions.
            Dim lst As String = MReplace(a_word, "مسئو", "مسو")
            lst &= vbCrLf & MReplace(a_word, "مسئو", "مسوو")
            lst &= vbCrLf & MReplace(a_word, "مسئو", "مسؤ")
            Return lst

        ElseIf a_word.Trim.Equals("کنندگان") OrElse a_word.Trim.Equals("كنندگان") Then
            ' The list is fixed here. It starts with both kaf spellings of the word, followed by
            ' forms that separate the two parts or end the first part with teh marbuta.
            Dim lst As String = "کنندگان"

            lst &= vbCrLf & "كنندگان"
            lst &= vbCrLf & "کننده گان"
            lst &= vbCrLf & "كننده گان"
            lst &= vbCrLf & "کننده‌گان"
            lst &= vbCrLf & "كننده‌گان"
            lst &= vbCrLf & "کنندة‌گان"
            lst &= vbCrLf & "كنندة‌گان"
            lst &= vbCrLf & "کنندة گان"
            lst &= vbCrLf & "كنندة گان"
            lst &= vbCrLf & "کنندةگان"
            lst &= vbCrLf & "كنندةگان"

            Return lst

        ElseIf a_word.Contains("مسول") Then
            ' "مسول" and "مسوول" need separate branches because neither string contains the other.
            ' Each maps to the two spellings it lacks plus the hamza form.
            Dim lst As String = MReplace(a_word, "مسول", "مسئول")
            lst &= vbCrLf & MReplace(a_word, "مسول", "مسوول")
            lst &= vbCrLf & MReplace(a_word, "مسول", "مسؤل")
            Return lst

        ElseIf a_word.Contains("مسوول") Then
            Dim lst As String = MReplace(a_word, "مسوول", "مسئول")
            lst &= vbCrLf & MReplace(a_word, "مسوول", "مسول")
            lst &= vbCrLf & MReplace(a_word, "مسوول", "مسؤل")
            Return lst

        ElseIf a_word.Contains("وارده") Then
            Dim lst As String = MReplace(a_word, "وارده", "وارد شده")

            lst &= vbCrLf & MReplace(a_word, "وارده", "وارد شدة")

            Return lst

        ElseIf a_word.Contains("واردة") Then
            Dim lst As String = MReplace(a_word, "واردة", "وارد شده")

            lst &= vbCrLf & MReplace(a_word, "واردة", "وارد شدة")

            Return lst

        ElseIf a_word.Contains("هيات") Then
            ' Arabic-yeh input gets only Arabic-yeh alternatives. The Persian-yeh branch below
            ' returns both yeh forms, so it yields four lines instead of two.
            Dim lst As String = MReplace(a_word, "هيات", "هيأت")
            lst &= vbCrLf & MReplace(a_word, "هيات", "هيئت")
            Return lst

        ElseIf a_word.Contains("هیات") Then
            Dim lst As String = MReplace(a_word, "هیات", "هیأت")
            lst &= vbCrLf & MReplace(a_word, "هیات", "هيأت")
            lst &= vbCrLf & MReplace(a_word, "هیات", "هیئت")
            lst &= vbCrLf & MReplace(a_word, "هیات", "هيئت")
            Return lst

        ElseIf a_word.Contains("هيأت") Then
            Dim lst As String = MReplace(a_word, "هيأت", "هيات")

            lst &= vbCrLf & MReplace(a_word, "هيأت", "هيئت")

            Return lst

        ElseIf a_word.Contains("هیأت") Then
            Dim lst As String = MReplace(a_word, "هیأت", "هیات")

            lst &= vbCrLf & MReplace(a_word, "هیأت", "هيات")
            lst &= vbCrLf & MReplace(a_word, "هیأت", "هیئت")
            lst &= vbCrLf & MReplace(a_word, "هیأت", "هيئت")
            Return lst

        ElseIf a_word.Contains("هيئت") Then
            Dim lst As String = MReplace(a_word, "هيئت", "هيأت")

            lst &= vbCrLf & MReplace(a_word, "هيئت", "هيات")

            Return lst

        ElseIf a_word.Contains("هیئت") Then
            Dim lst As String = MReplace(a_word, "هیئت", "هیأت")

            lst &= vbCrLf & MReplace(a_word, "هیئت", "هيأت")
            lst &= vbCrLf & MReplace(a_word, "هیئت", "هیات")
            lst &= vbCrLf & MReplace(a_word, "هیئت", "هيات")

            Return lst

        ElseIf a_word.Contains("پزشگ") Then
            ' The medical-term branches add fixed synonyms besides the spelling swaps. The
            ' synonyms stand alone, so any prefix or suffix on a_word survives only in the
            ' MReplace lines.
            Dim lst As String = MReplace(a_word, "پزشگ", "پزشک")
            lst &= vbCrLf & MReplace(a_word, "پزشگ", "پزشك")
            lst &= vbCrLf & "طبيب"
            lst &= vbCrLf & "طبیب"
            lst &= vbCrLf & "دکتر"
            Return lst

        ElseIf a_word.Contains("پزشک") Then
            Dim lst As String = MReplace(a_word, "پزشک", "پزشگ")
            lst &= vbCrLf & MReplace(a_word, "پزشک", "پزشك")
            lst &= vbCrLf & "طبيب"
            lst &= vbCrLf & "طبیب"
            lst &= vbCrLf & "دکتر"
            Return lst

        ElseIf a_word.Contains("پزشك") Then
            Dim lst As String = MReplace(a_word, "پزشك", "پزشک")
            lst &= vbCrLf & MReplace(a_word, "پزشك", "پزشگ")
            lst &= vbCrLf & "طبيب"
            lst &= vbCrLf & "طبیب"
            lst &= vbCrLf & "دکتر"
            Return lst

        ElseIf a_word.Contains("طبيب") Then
            Dim lst As String = MReplace(a_word, "طبيب", "طبیب")
            lst &= vbCrLf & "پزشك"
            lst &= vbCrLf & "پزشگ"
            lst &= vbCrLf & "پزشک"
            lst &= vbCrLf & "دکتر"

            Return lst

        ElseIf a_word.Contains("طبیب") Then
            Dim lst As String = MReplace(a_word, "طبیب", "طبيب")
            lst &= vbCrLf & "پزشك"
            lst &= vbCrLf & "پزشگ"
            lst &= vbCrLf & "پزشک"
            lst &= vbCrLf & "دکتر"

            Return lst

        ElseIf a_word.Contains("دکتر") Then
            ' This is the only branch that puts a_word unchanged first in its list.
            Dim lst As String = a_word

            lst &= vbCrLf & "طبيب"
            lst &= vbCrLf & "طبیب"
            lst &= vbCrLf & "پزشك"
            lst &= vbCrLf & "پزشگ"
            lst &= vbCrLf & "پزشک"
            Return lst

        ElseIf a_word.Contains("يي") Then
            Dim lst As String = MReplace(a_word, "يي", "ئي")
            lst &= vbCrLf & MReplace(a_word, "يي", "يئ")
            lst &= vbCrLf & MReplace(a_word, "يي", "یی")
            Return lst

        ElseIf a_word.Contains("ئي") Then
            Dim lst As String = MReplace(a_word, "ئي", "يي")
            lst &= vbCrLf & MReplace(a_word, "ئي", "يئ")
            lst &= vbCrLf & MReplace(a_word, "ئي", "یی")
            Return lst

        ElseIf a_word.Contains("یی") Then
            Dim lst As String = MReplace(a_word, "یی", "ئي")
            lst &= vbCrLf & MReplace(a_word, "یی", "يئ")
            lst &= vbCrLf & MReplace(a_word, "یی", "يي")
            Return lst

        ElseIf a_word.Contains("اع") Then
            Dim lst As String = MReplace(a_word, "اع", "اء")
            lst &= vbCrLf & MReplace(a_word, "اع", "ائ")
            Return lst

        ElseIf a_word.Contains("اء") Then
            Dim lst As String = MReplace(a_word, "اء", "ا")
            Return lst

        ElseIf a_word.Contains("أ") Then
            Dim lst As String = MReplace(a_word, "أ", "ا")
            Return lst

        ElseIf a_word.Contains("إ") Then
            Dim lst As String = MReplace(a_word, "إ", "ا")
            Return lst

        ElseIf a_word.Contains("ا") Then
            Dim lst As String = MReplace(a_word, "ا", "أ")
            lst &= vbCrLf & MReplace(a_word, "ا", "آ")
            lst &= vbCrLf & MReplace(a_word, "ا", "إ")
            Return lst

        ElseIf a_word.Contains("ه") Then
            ' Each line replaces heh with a different heh or teh marbuta shape. Callers drop
            ' repeated lines where they check for them.
            Dim lst As String = MReplace(a_word, "ه", "ۀ")
            lst &= vbCrLf & MReplace(a_word, "ه", "ة")
            lst &= vbCrLf & MReplace(a_word, "ه", "ة")
            lst &= vbCrLf & MReplace(a_word, "ه", "ہ")
            lst &= vbCrLf & MReplace(a_word, "ه", "ه")
            Return lst


        ElseIf a_word.Contains("ة") Then
            Dim lst As String = MReplace(a_word, "ة", "ۀ")
            lst &= vbCrLf & MReplace(a_word, "ة", "ه")
            lst &= vbCrLf & MReplace(a_word, "ة", "ہ")
            lst &= vbCrLf & MReplace(a_word, "ة", "ه")
            Return lst

        ElseIf a_word.Contains("ۀ") Then
            Dim lst As String = MReplace(a_word, "ۀ", "ة")
            lst &= vbCrLf & MReplace(a_word, "ۀ", "ه")
            lst &= vbCrLf & MReplace(a_word, "ۀ", "ہ")
            lst &= vbCrLf & MReplace(a_word, "ۀ", "ه")
            Return lst

        ElseIf a_word.Contains("ؤ") Then
            ' Waw with hamza and the two kaf forms are each mapped one to one.
            Dim lst As String = MReplace(a_word, "ؤ", "و")
            Return lst

        ElseIf a_word.Contains("و") Then
            Dim lst As String = MReplace(a_word, "و", "ؤ")
            Return lst

        ElseIf a_word.Contains("ک") Then
            Dim lst As String = MReplace(a_word, "ک", "ك")
            Return lst

        ElseIf a_word.Contains("ك") Then
            Dim lst As String = MReplace(a_word, "ك", "ک")
            Return lst

        ElseIf a_word.Contains("ک") Then
            Dim lst As String = MReplace(a_word, "ک", "ك")
            Return lst

        End If
        ' An empty result splits into a single empty item, which the callers' blank checks drop.
        Return ""
    End Function
    ''' <summary>
    ''' Joins every getWordMeans line into an OR chain of LIKE terms on a_fieldName. For example,
    ''' the lines "a" and "b" with field F give " F LIKE '%a%'   OR F LIKE '%b%' ". Returns "" when
    ''' a_word is blank or has no variants. The result has no surrounding parentheses, so a caller
    ''' must group it before combining it with AND.
    ''' </summary>
    Public Function getWordMeansWhereClause(ByVal a_word As String, ByVal a_fieldName As String) As String
        Dim lst As String = getWordMeans(a_word)
        If a_word.Trim.Equals("") Then
            Return ""
        End If
        Dim str() As String = Split(lst, vbCrLf)
        Dim where As String = ""
        For Each s As String In str
            If s.Trim.Equals("") Then Continue For
            where &= " " & IIf(where.Equals(""), "", " OR ") & a_fieldName & " LIKE '%" & s.Trim.Replace("'", "''") & "%' "
        Next
        Return where
    End Function
    ''' <summary>
    ''' Folds text toward one spelling for comparison. Persian digits and several hamza, madda and
    ''' heh forms go through getPersianSynWord with the targets shown, while keheh and Persian yeh
    ''' become kaf and Arabic yeh. Nothing or blank input returns "".
    ''' </summary>
    Public Function getPersianAlphabeticGenuse(ByVal a_content As String) As String
        If a_content Is Nothing OrElse IsDBNull(a_content) OrElse a_content.Trim = "" Then Return ""
        a_content = getPersianSynWord(a_content, "۰", "0")
        a_content = getPersianSynWord(a_content, "۱", "1")
        a_content = getPersianSynWord(a_content, "۲", "2")
        a_content = getPersianSynWord(a_content, "۳", "3")
        a_content = getPersianSynWord(a_content, "۴", "4")
        a_content = getPersianSynWord(a_content, "۵", "5")
        a_content = getPersianSynWord(a_content, "۶", "6")
        a_content = getPersianSynWord(a_content, "۷", "7")
        a_content = getPersianSynWord(a_content, "۸", "8")
        a_content = getPersianSynWord(a_content, "۹", "9")

        ' Kaf and yeh use Replace directly rather than getPersianSynWord.
        a_content = Replace(a_content, "ک", "ك")
        a_content = Replace(a_content, "ی", "ي")

        a_content = getPersianSynWord(a_content, "ۀ", "ه")
        a_content = getPersianSynWord(a_content, "ؤ", "و")

        a_content = getPersianSynWord(a_content, "ئ", "ي")
        a_content = getPersianSynWord(a_content, "آ", "ا")

        ' Each pass turns a run of n spaces into n/2 spaces, rounded up. Four passes therefore
        ' reduce any run of up to 16 spaces to one, while 17 spaces go 9, 5, 3 and end as 2.
        For i As Integer = 1 To 4
            a_content = Replace(a_content, "  ", " ")
        Next
        Return a_content
    End Function
    ''' <summary>
    ''' Returns spellings of a_st with a_oldST and a_newST exchanged, one per line, each ending in
    ''' vbCrLf. If neither token is present, it returns a_st itself. A token found once gets a
    ''' whole-string MReplace. A token found several times gets one line per occurrence with only
    ''' that occurrence changed, so "۱۲۱" with "۱"→"1" gives "1۲۱" and "۱۲1" but not "1۲1".
    ''' </summary>
    Public Function getWordReplaceAllMaybe(ByVal a_st As String, ByVal a_oldST As String, ByVal a_newST As String) As String
        If Not a_st.Contains(a_oldST) AndAlso Not a_st.Contains(a_newST) Then
            ' Returning a_st itself means getWordAllAlphabetic lists the original once, because
            ' its duplicate check skips the later identical blocks.
            Return a_st & vbCrLf
        End If
        Dim lstpositions As String = ""
        Dim res As String = ""
        If a_st.IndexOf(a_oldST) > -1 Then
            If a_st.IndexOf(a_oldST) = a_st.LastIndexOf(a_oldST) Then
                res = MReplace(a_st, a_oldST, a_newST)
                lstpositions = res & vbCrLf
            Else
                ' The loop stops at Length minus the token length, so Substring stays in range.
                ' mmLeft receives i and mmRight receives the count after the token; for "۱۲۱" at i
                ' = 2 these are 2 and 0.
                For i As Integer = 0 To a_st.Length - a_oldST.Length
                    ' Because the slice is trimmed, a token made only of spaces, such as the " "
                    ' passed by getWordAllAlphabetic, never matches in this loop. Such a token is
                    ' handled only through the single-occurrence MReplace path.
                    If a_st.Substring(i, a_oldST.Length).Trim.Equals(a_oldST) Then
                        res = mmLeft(a_st, i) & a_newST & mmRight(a_st, a_st.Length - i - a_oldST.Length) & vbCrLf
                        ' The duplicate test is a substring check on the accumulated text, so a
                        ' variant that appears inside an earlier line is dropped as well.
                        If Not lstpositions.Contains(res) Then lstpositions &= res
                    End If
                Next
            End If
        End If

        If a_st.IndexOf(a_newST) > -1 Then
            If a_st.IndexOf(a_newST) = a_st.LastIndexOf(a_newST) Then
                res = MReplace(a_st, a_newST, a_oldST)
                ' Unlike the a_oldST path, this single-occurrence result is appended without a
                ' duplicate check.
                lstpositions &= res & vbCrLf
            Else
                For i As Integer = 0 To a_st.Length - a_newST.Length
                    If a_st.Substring(i, a_newST.Length).Trim.Equals(a_newST) Then
                        res = mmLeft(a_st, i) & a_oldST & mmRight(a_st, a_st.Length - i - a_newST.Length) & vbCrLf
                        If Not lstpositions.Contains(res) Then lstpositions &= res
                    End If
                Next
            End If
        End If


        ' When each token occurs exactly once, a third form with both tokens exchanged is added.
        ' The placeholder parks a_newST first, so the old-to-new step cannot swallow it before it
        ' is turned into a_oldST.
        If a_st.IndexOf(a_oldST) > -1 AndAlso _
            a_st.IndexOf(a_oldST) = a_st.LastIndexOf(a_oldST) AndAlso _
            a_st.IndexOf(a_newST) > -1 AndAlso _
            a_st.IndexOf(a_newST) = a_st.LastIndexOf(a_newST) Then

            res = MReplace(a_st, a_newST, "SWAPTOKENXXX")
            res = MReplace(res, a_oldST, a_newST)
            res = MReplace(res, "SWAPTOKENXXX", a_oldST)

            If Not lstpositions.Contains(res) Then lstpositions &= res & vbCrLf

        End If
        Return lstpositions
    End Function
    ''' <summary>
    ''' Calls getWordReplaceAllMaybe on the unchanged a_content for each fixed pair and concatenates
    ''' the blocks, so every line carries substitutions of one pair only. A whole block is skipped
    ''' when its text already appears anywhere in lstRes. Otherwise all its lines are appended, even
    ''' lines already present; getWordAllWC removes those repeats.
    ''' </summary>
    Public Function getWordAllAlphabetic(ByVal a_content As String) As String
        Dim lstRes As String = ""
        Dim res As String = ""
        res = getWordReplaceAllMaybe(a_content, "۰", "0")
        ' The first pair with no hit adds a_content itself. Every later no-hit block has the same
        ' text and is skipped.
        If Not lstRes.Contains(res) Then lstRes &= res
        res = getWordReplaceAllMaybe(a_content, "۱", "1")
        If Not lstRes.Contains(res) Then lstRes &= res
        res = getWordReplaceAllMaybe(a_content, "۲", "2")
        If Not lstRes.Contains(res) Then lstRes &= res
        res = getWordReplaceAllMaybe(a_content, "۳", "3")
        If Not lstRes.Contains(res) Then lstRes &= res
        res = getWordReplaceAllMaybe(a_content, "۴", "4")
        If Not lstRes.Contains(res) Then lstRes &= res
        res = getWordReplaceAllMaybe(a_content, "۵", "5")
        If Not lstRes.Contains(res) Then lstRes &= res
        res = getWordReplaceAllMaybe(a_content, "۶", "6")
        If Not lstRes.Contains(res) Then lstRes &= res
        res = getWordReplaceAllMaybe(a_content, "۷", "7")
        If Not lstRes.Contains(res) Then lstRes &= res
        res = getWordReplaceAllMaybe(a_content, "۸", "8")
        If Not lstRes.Contains(res) Then lstRes &= res
        res = getWordReplaceAllMaybe(a_content, "۹", "9")
        If Not lstRes.Contains(res) Then lstRes &= res
        res = getWordReplaceAllMaybe(a_content, "ک", "ك")
        If Not lstRes.Contains(res) Then lstRes &= res
        res = getWordReplaceAllMaybe(a_content, "ی", "ي")
        If Not lstRes.Contains(res) Then lstRes &= res

        res = getWordReplaceAllMaybe(a_content, "ۀ", "ه")
        If Not lstRes.Contains(res) Then lstRes &= res

        ' getWordReplaceAllMaybe works in both directions, so each pair also yields the reverse
        ' spelling wherever the second letter occurs.
        res = getWordReplaceAllMaybe(a_content, "ط", "ت")
        If Not lstRes.Contains(res) Then lstRes &= res

        res = getWordReplaceAllMaybe(a_content, "ؤ", "وو")
        If Not lstRes.Contains(res) Then lstRes &= res

        res = getWordReplaceAllMaybe(a_content, "وو", "ئو")
        If Not lstRes.Contains(res) Then lstRes &= res

        res = getWordReplaceAllMaybe(a_content, "ؤ", "ئو")
        If Not lstRes.Contains(res) Then lstRes &= res

        res = getWordReplaceAllMaybe(a_content, "ؤ", "و")
        If Not lstRes.Contains(res) Then lstRes &= res

        res = getWordReplaceAllMaybe(a_content, "ٶ", "و")
        If Not lstRes.Contains(res) Then lstRes &= res

        res = getWordReplaceAllMaybe(a_content, "أ", "ا")
        If Not lstRes.Contains(res) Then lstRes &= res

        res = getWordReplaceAllMaybe(a_content, "ئ", "ا")
        If Not lstRes.Contains(res) Then lstRes &= res

        res = getWordReplaceAllMaybe(a_content, "ع", "ئ")
        If Not lstRes.Contains(res) Then lstRes &= res

        res = getWordReplaceAllMaybe(a_content, "ع", "ي")
        If Not lstRes.Contains(res) Then lstRes &= res

        res = getWordReplaceAllMaybe(a_content, "ع", "ی")
        If Not lstRes.Contains(res) Then lstRes &= res

        ' ChrW(8204) is the zero-width non-joiner. With a space target, space-to-non-joiner lines
        ' appear only when a_content has exactly one space, because of the trim rule in
        ' getWordReplaceAllMaybe.
        res = getWordReplaceAllMaybe(a_content, ChrW(8204), " ")
        If Not lstRes.Contains(res) Then lstRes &= res


        res = getWordReplaceAllMaybe(a_content, Chr(157), " ")
        If Not lstRes.Contains(res) Then lstRes &= res

        res = getWordReplaceAllMaybe(a_content, "ئ", "ي")
        If Not lstRes.Contains(res) Then lstRes &= res

        res = getWordReplaceAllMaybe(a_content, "ئ", "ی")
        If Not lstRes.Contains(res) Then lstRes &= res

        res = getWordReplaceAllMaybe(a_content, "آ", "ا")
        If Not lstRes.Contains(res) Then lstRes &= res

        res = getWordReplaceAllMaybe(a_content, "اً", "ا")
        If Not lstRes.Contains(res) Then lstRes &= res

        res = getWordReplaceAllMaybe(a_content, "أ", "ئ")
        If Not lstRes.Contains(res) Then lstRes &= res

        res = getWordReplaceAllMaybe(a_content, "أ", "ا")
        If Not lstRes.Contains(res) Then lstRes &= res

        res = getWordReplaceAllMaybe(a_content, "ۀ", "ه")
        If Not lstRes.Contains(res) Then lstRes &= res

        res = getWordReplaceAllMaybe(a_content, "ﮤ", "ه")
        If Not lstRes.Contains(res) Then lstRes &= res

        res = getWordReplaceAllMaybe(a_content, "ۃ", "ه")
        If Not lstRes.Contains(res) Then lstRes &= res

        res = getWordReplaceAllMaybe(a_content, "اء", "ا")
        If Not lstRes.Contains(res) Then lstRes &= res

        res = getWordReplaceAllMaybe(a_content, "اء", "اع")
        If Not lstRes.Contains(res) Then lstRes &= res

        res = getWordReplaceAllMaybe(a_content, "اع", "ا")
        If Not lstRes.Contains(res) Then lstRes &= res

        res = getWordReplaceAllMaybe(a_content, "یی", "ئی")
        If Not lstRes.Contains(res) Then lstRes &= res

        res = getWordReplaceAllMaybe(a_content, "یی", "ئي")
        If Not lstRes.Contains(res) Then lstRes &= res

        res = getWordReplaceAllMaybe(a_content, "یي", "ئي")
        If Not lstRes.Contains(res) Then lstRes &= res

        res = getWordReplaceAllMaybe(a_content, "يي", "ئي")
        If Not lstRes.Contains(res) Then lstRes &= res

        res = getWordReplaceAllMaybe(a_content, "يي", "ئی")
        If Not lstRes.Contains(res) Then lstRes &= res

        res = getWordReplaceAllMaybe(a_content, "يي", "ئی")
        If Not lstRes.Contains(res) Then lstRes &= res


        Return lstRes
    End Function
    ''' <summary>
    ''' Performs the same folding as getPersianAlphabeticGenuse, but entirely through Replace, and
    ''' it also folds hamza-on-alef and one more heh form. Persian yeh becomes Arabic yeh before "ئ"
    ''' does, so the output holds only Arabic yeh. getPersianMotaradefExact uses this form to match
    ''' the cap column.
    ''' </summary>
    Public Function getPersianAlphabetic(ByVal a_content As String) As String
        If a_content Is Nothing OrElse IsDBNull(a_content) OrElse a_content.Trim = "" Then Return ""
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

        a_content = Replace(a_content, "ک", "ك")
        a_content = Replace(a_content, "ی", "ي")

        a_content = Replace(a_content, "ۀ", "ه")

        a_content = Replace(a_content, "ؤ", "و")

        a_content = Replace(a_content, "أ", "ا")

        a_content = Replace(a_content, "ئ", "ي")

        a_content = Replace(a_content, "آ", "ا")

        a_content = Replace(a_content, "أ", "ا")

        a_content = Replace(a_content, "ۀ", "ه")
        a_content = Replace(a_content, "ﮤ", "ه")


        ' The same four-pass collapse applies, so runs of up to 16 spaces become one.
        For i As Integer = 1 To 4
            a_content = Replace(a_content, "  ", " ")
        Next
        Return a_content
    End Function
    ''' <summary>
    ''' Builds a parenthesised OR of LIKE terms over a_fieldName for every collected spelling of
    ''' a_word. Six helper forms, a_word and its trimmed form are always tried. When a_allAbleWords
    ''' is set, the getWordMeans and getWordAllAlphabetic lines are added too. A blank a_word gives
    ''' "", and any other input yields at least the trimmed-word term.
    ''' </summary>
    Public Function getWordAllWC(ByVal a_word As String, _
                                  ByVal a_fieldName As String, ByVal a_allAbleWords As Boolean) As String
        If a_word.Trim.Equals("") Then
            Return ""
        End If
        ' List.Contains compares whole strings exactly, unlike the substring checks in
        ' getWordAllAlphabetic. Empty helper results can be stored here and are skipped when the
        ' clause is built.
        Dim lstRes As New List(Of String)
        lstRes.Add(getPersianHalfSpace(a_word))

        Dim content As String = ""

        content = getContentPersian(a_word)
        If Not lstRes.Contains(content) Then
            lstRes.Add(content)
        End If

        content = getPersianAlphabeticGenuse(a_word)
        If Not lstRes.Contains(content) Then
            lstRes.Add(content)
        End If

        content = getPersianMean(a_word)
        If Not lstRes.Contains(content) Then
            lstRes.Add(content)
        End If

        content = getPersianAlphabetic(a_word)
        If Not lstRes.Contains(content) Then
            lstRes.Add(content)
        End If

        content = getContentPersianSynonyms(a_word)
        If Not lstRes.Contains(content) Then
            lstRes.Add(content)
        End If

        If Not lstRes.Contains(a_word) Then
            lstRes.Add(a_word)
        End If

        If Not lstRes.Contains(a_word.Trim) Then
            lstRes.Add(a_word.Trim)
        End If


        Dim lst As String = ""
        If a_allAbleWords Then
            lst = getWordMeans(a_word)
            Dim str() As String = Split(lst, vbCrLf)
            For Each s As String In str
                If s.Trim.Equals("") Then
                    Continue For
                End If
                ' A generator line is skipped if either its trimmed or its raw text is already in
                ' the list; otherwise it is stored trimmed.
                If lstRes.Contains(s.Trim) OrElse _
                    lstRes.Contains(s) Then
                    Continue For
                End If
                lstRes.Add(s.Trim)
            Next

            lst = getWordAllAlphabetic(a_word)
            str = Split(lst, vbCrLf)
            For Each s As String In str
                If s.Trim.Equals("") Then
                    Continue For
                End If
                If lstRes.Contains(s.Trim) OrElse _
                    lstRes.Contains(s) Then
                    Continue For
                End If
                lstRes.Add(s.Trim)
            Next

        End If

        ' If every helper returned the same text, a_word "ab'" and field F give " ( F LIKE
        ' '%ab''%' ) ".
        Dim res As String = ""
        For Each s As String In lstRes
            If s.Trim.Equals("") Then Continue For
            res &= " " & IIf(res.Equals(""), "", " OR ") & a_fieldName & " LIKE '%" & s.Trim.Replace("'", "''") & "%' "
        Next
        Return " (" & res & ") "
    End Function
    ''' <summary>
    ''' Turns the zero-width non-joiner (ChrW 8204), the left-to-right mark (ChrW 8206), "?" and two
    ''' Chr code-page characters into plain spaces. Runs of spaces are not collapsed. Nothing or
    ''' blank input returns "".
    ''' </summary>
    Public Function getPersianHalfSpace(ByVal a_content As String) As String
        If a_content Is Nothing OrElse IsDBNull(a_content) OrElse a_content.Trim = "" Then Return ""
        a_content = Replace(a_content, ChrW(8204), " ")
        a_content = Replace(a_content, Chr(157), " ")
        a_content = Replace(a_content, "?", " ")
        a_content = Replace(a_content, ChrW(8206), " ")
        a_content = Replace(a_content, Chr(253), " ")
        a_content = Replace(a_content, ChrW(8204), " ")
        Return a_content
    End Function

    ''' <summary>
    ''' Returns a_word followed by the synonyms in the capmean column of rows whose cap matches
    ''' a_word or its getPersianAlphabetic form. The list is built in the function-name variable,
    ''' and Nothing or blank input gives an empty list.
    ''' </summary>
    Public Function getPersianMotaradefExact(ByVal a_word As String) As List(Of String)
        getPersianMotaradefExact = New List(Of String)
        If a_word Is Nothing OrElse IsDBNull(a_word) OrElse a_word.Trim = "" Then Return getPersianMotaradefExact
        Dim dt As DataTable = Nothing
        Try
            getPersianMotaradefExact.Add(a_word)
            ' Copy means the RowFilter and the later Clear act only on this local table, not on
            ' the one getMotardefDT returned.
            dt = NORVEVIATanghihCommon.getMotardefDT("mdlDB.getPersianMotaradefExact." & a_word).Copy
            ' No wildcard is added, so LIKE must match the whole cap value. Quotes are doubled for
            ' the filter expression.
            dt.DefaultView.RowFilter = " cap like '" & a_word.Replace("'", "''") & "' or  cap like '" & getPersianAlphabetic(a_word).Replace("'", "''") & "' "
            Dim str As String = ""
            For Each row As DataRowView In dt.DefaultView
                If sd(row("capmean")).ToString.Trim.Equals("") Then
                    Continue For
                End If
                str = CStr(sd(row("capmean")))
                ' The numerals 0 to 50 are stripped from the meaning text before it is split on
                ' the Arabic comma "،". Blank pieces are not added.
                For i As Integer = 0 To 50
                    str = MReplace(str, i.ToString.Trim, "")
                Next
                Dim lst As String() = Split(str, "،")
                For Each item As String In lst
                    If Not sd(item).ToString.Trim.Equals("") Then
                        getPersianMotaradefExact.Add(sd(item).ToString.Trim)
                    End If
                Next
            Next

        Catch ex As Exception

        End Try
        ' Clearing and releasing the local copy frees its rows after the scan, whether or not it
        ' finished.
        If dt IsNot Nothing Then
            dt.Clear()
            dt = Nothing
        End If
        Return getPersianMotaradefExact
    End Function

End Module
