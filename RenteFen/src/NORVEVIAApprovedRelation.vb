''' <summary>
''' Loads a law row from lwlaw by numeric id, then queries lwsection for sections of other laws
''' whose text contains that law's caption. Both lookups pass the id through toLawIdLiteral first,
''' so only normalized integer text reaches the SQL. v_callerName prefixes the labels handed to
''' getDT.
''' </summary>
Public Class NORVEVIAApprovedRelation
    ''' <summary>
    ''' Prefix prepended to the labels built in processLaw and getLawSectionsDTViaSecText; it stays
    ''' empty unless a caller sets it.
    ''' </summary>
    Public v_callerName As String = ""
    Private Sub btnStartProcessing_Click(sender As System.Object, e As System.EventArgs) Handles btnStartProcessing.Click

    End Sub
    Public Sub processLaw(a_lwlawId As String)
        Dim v_fnName = v_callerName & Me.Name & _
            ".processRelation.lwLawID." & a_lwlawId
        Dim v_row = getLawRowViaID(a_lwlawId, v_fnName & ".")
        If v_row Is Nothing Then
            Return
        End If
        Dim v_lawIdLiteral = toLawIdLiteral(a_lwlawId)
        If v_lawIdLiteral Is Nothing Then
            Return
        End If
        Dim v_caption = sd(v_row("caption")).ToString().Trim()
        ' An empty caption would turn each LIKE pattern into '%%' and match every section, so
        ' processing stops here.
        If (v_caption.Equals("")) Then
            Return
        End If
        ' Excludes the law's own sections and matches four spellings of the caption; doubling
        ' single quotes keeps each value inside its SQL string literal.
        Dim v_dt = getDT("select id from lwsection where " & _
                         "f_lwlawid<>" & v_lawIdLiteral & _
                         " and ( sectiontext like '%" & v_caption.Replace("'", "''") & "%' or " & _
                         " sectiontext like '%" & _
                           getPersianAlphabetic(v_caption).Replace("'", "''") & "%' or " & _
                                " sectiontext like '%" & _
                             getContentPersian(v_caption).Replace("'", "''") & "%' or " & _
                                " sectiontext like '%" & _
                             getPersianHalfSpace(v_caption).Replace("'", "''") & "%') ", "")

    End Sub
    Public Function getLawRowViaID(a_lwlawId As String, a_callerName As String) As DataRow
        Dim v_row As DataRow = Nothing
        Dim v_lawIdLiteral = toLawIdLiteral(a_lwlawId)
        Dim v_dt As DataTable = Nothing
        If v_lawIdLiteral IsNot Nothing Then
            v_dt = getDT("select * from lwlaw " & _
                              "where id=" & v_lawIdLiteral, a_callerName & _
                              "getLawRowViaID.lwLawID." & a_lwlawId)
        End If
        ' An unparsable id and a missing record both end here, with a critical message box titled
        ' with the raw id, then Nothing.
        If v_dt Is Nothing OrElse v_dt.Rows.Count = 0 Then
            MsgBox("شناساسه مصوبه مورد نظر در پايگاه اطلاعات وجود ندارد", _
                   MsgBoxStyle.Critical, "عدم وجود شناسنه مورد نظر:" & a_lwlawId)
            Return v_row
        End If

        v_row = v_dt.Rows(0)

        Return v_row
    End Function
    Private Shared Function toLawIdLiteral(a_lwlawId As String) As String
        Dim v_id As Long
        ' Integer style allows surrounding whitespace and a leading sign, so " 042 " gives "42",
        ' while "12a" or an out-of-range value gives Nothing.
        If a_lwlawId Is Nothing OrElse Not Long.TryParse(a_lwlawId.Trim(), _
                System.Globalization.NumberStyles.Integer, _
                System.Globalization.CultureInfo.InvariantCulture, v_id) Then
            Return Nothing
        End If
        Return v_id.ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function
    Public Function getLawSectionsDTViaSecText( _
                     a_searchingText As String, a_forcedWC As String, _
                     a_callerName As String) As DataTable
        Dim v_fnName = v_callerName &
                Me.Name & _
                ".getLawSectionsDTViaSecText." & _
                "searchingText." & a_searchingText

        Return Nothing
    End Function
End Class
