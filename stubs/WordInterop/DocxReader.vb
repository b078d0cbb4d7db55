' Stand-in for Microsoft Word: there is no Word (and no COM) under Mono. Reads a .docx through DocumentFormat.OpenXml
' into the document model: paragraph text (tabs and line breaks as Word gives them), list numbering, sections
' with their headers, top-level tables.

Friend Class DocxReader
    Private m_main As P.MainDocumentPart
    Private ReadOnly m_paras As New Dictionary(Of W.Paragraph, Paragraph)
    Private ReadOnly m_counters As New Dictionary(Of Integer, Integer())

    Friend Shared Function Read(ByVal a_path As String, ByVal a_app As Application) As Document
        Using fs As New System.IO.FileStream(a_path, System.IO.FileMode.Open, System.IO.FileAccess.Read, System.IO.FileShare.ReadWrite)
            Using wd As P.WordprocessingDocument = P.WordprocessingDocument.Open(fs, False)
                Return New DocxReader().load(wd, a_app)
            End Using
        End Using
    End Function

    Private Function load(ByVal a_wd As P.WordprocessingDocument, ByVal a_app As Application) As Document
        m_main = a_wd.MainDocumentPart
        Dim body As W.Body = m_main.Document.Body
        ' Numbering runs over all paragraphs in document order, table cells included.
        For Each wp As W.Paragraph In body.Descendants(Of W.Paragraph)()
            m_paras(wp) = New Paragraph(paraText(wp), listOf(wp))
        Next

        Dim content As New System.Text.StringBuilder
        Dim sections As New List(Of Section)
        Dim secParas As New List(Of Paragraph), secText As New System.Text.StringBuilder
        Dim lastHeaders As New List(Of HeaderFooter)
        For Each el As DocumentFormat.OpenXml.OpenXmlElement In body.ChildElements
            If TypeOf el Is W.Paragraph Then
                Dim pa As Paragraph = m_paras(el)
                secParas.Add(pa) : secText.Append(pa.m_text & vbCr) : content.Append(pa.m_text & vbCr)
                Dim sp As W.SectionProperties = el.Descendants(Of W.SectionProperties)().FirstOrDefault()
                If sp IsNot Nothing Then
                    lastHeaders = headersOf(sp, lastHeaders)
                    sections.Add(New Section(New Range(secText.ToString, secParas), lastHeaders))
                    secParas = New List(Of Paragraph) : secText = New System.Text.StringBuilder
                End If
            ElseIf TypeOf el Is W.Table Then
                For Each wp As W.Paragraph In el.Descendants(Of W.Paragraph)()
                    ' Each table paragraph goes into the section's text with a bare vbCr, so a
                    ' section range here has none of the end-of-cell and end-of-row marks (vbCr
                    ' then Chr(7)) that Word puts in a section's range text and that Content gets
                    ' below.
                    secParas.Add(m_paras(wp)) : secText.Append(m_paras(wp).m_text & vbCr)
                Next
                For Each tr As W.TableRow In el.Elements(Of W.TableRow)()
                    For Each tc As W.TableCell In tr.Elements(Of W.TableCell)()
                        content.Append(cellRange(tc).Text)
                    Next
                    content.Append(vbCr & Chr(7))
                Next
            End If
        Next
        Dim lastSp As W.SectionProperties = body.Elements(Of W.SectionProperties)().FirstOrDefault()
        If secParas.Count > 0 OrElse sections.Count = 0 OrElse lastSp IsNot Nothing Then
            sections.Add(New Section(New Range(secText.ToString, secParas), If(lastSp Is Nothing, lastHeaders, headersOf(lastSp, lastHeaders))))
        End If

        Dim tables As New List(Of Table)
        For Each wt As W.Table In body.Elements(Of W.Table)()
            tables.Add(New Table(wt.Elements(Of W.TableRow)().Select(Function(tr) New Row(tr.Elements(Of W.TableCell)().Select(Function(tc) New Cell(cellRange(tc))).ToList())).ToList()))
        Next
        Return New Document(a_app, New Range(content.ToString, m_paras.Values), sections, tables)
    End Function

    ''' <summary>A cell's paragraphs joined by vbCr, closed by the end-of-cell mark vbCr and Chr(7).</summary>
    Private Function cellRange(ByVal a_tc As W.TableCell) As Range
        Dim ps As List(Of Paragraph) = a_tc.Descendants(Of W.Paragraph)().Select(Function(wp) m_paras(wp)).ToList()
        Return New Range(String.Join(vbCr, ps.Select(Function(pa) pa.m_text)) & vbCr & Chr(7), ps)
    End Function

    ''' <summary>A section's headers; a section with no header of its own keeps the one before it, as Word does.</summary>
    Private Function headersOf(ByVal a_sp As W.SectionProperties, ByVal a_prev As List(Of HeaderFooter)) As List(Of HeaderFooter)
        Dim refs As List(Of W.HeaderReference) = a_sp.Elements(Of W.HeaderReference)().ToList()
        ' If the section names any header, the whole list is replaced by just the named ones in
        ' XML order. Word always gives a section three headers (primary, first page, even pages)
        ' and keeps each type the section does not name from the section before.
        If refs.Count = 0 Then Return a_prev
        Dim r As New List(Of HeaderFooter)
        For Each hr As W.HeaderReference In refs
            Dim hp As P.HeaderPart = TryCast(m_main.GetPartById(hr.Id.Value), P.HeaderPart)
            If hp Is Nothing OrElse hp.Header Is Nothing Then Continue For
            ' Header paragraphs always get no list format here, whereas Word reports the numbering
            ' a header paragraph really has.
            Dim ps As List(Of Paragraph) = hp.Header.Descendants(Of W.Paragraph)().Select(Function(wp) New Paragraph(paraText(wp), New ListFormat(WdListType.wdListNoNumbering, 0))).ToList()
            r.Add(New HeaderFooter(New Range(String.Concat(ps.Select(Function(pa) pa.m_text & vbCr)), ps)))
        Next
        Return r
    End Function

    ''' <summary>The visible text of a paragraph: a tab as vbTab, a line break as Chr(11), a page break as Chr(12).</summary>
    Private Shared Function paraText(ByVal a_p As W.Paragraph) As String
        Dim sb As New System.Text.StringBuilder
        For Each el As DocumentFormat.OpenXml.OpenXmlElement In a_p.Descendants()
            If TypeOf el Is W.Text Then
                sb.Append(DirectCast(el, W.Text).Text)
            ElseIf TypeOf el Is W.TabChar Then
                sb.Append(vbTab)
            ElseIf TypeOf el Is W.Break Then
                Dim bt = DirectCast(el, W.Break).Type
                sb.Append(If(bt IsNot Nothing AndAlso bt.Value = W.BreakValues.Page, Chr(12), Chr(11)))
            ElseIf TypeOf el Is W.CarriageReturn Then
                sb.Append(Chr(11))
            End If
        Next
        Return sb.ToString
    End Function

    ''' <summary>List type and number of a paragraph, from its own numbering or its style's.</summary>
    Private Function listOf(ByVal a_p As W.Paragraph) As ListFormat
        Dim none As New ListFormat(WdListType.wdListNoNumbering, 0)
        Dim ppr As W.ParagraphProperties = a_p.ParagraphProperties
        Dim np As W.NumberingProperties = If(ppr Is Nothing, Nothing, ppr.NumberingProperties)
        If np Is Nothing AndAlso ppr IsNot Nothing AndAlso ppr.ParagraphStyleId IsNot Nothing AndAlso m_main.StyleDefinitionsPart IsNot Nothing Then
            Dim st As W.Style = m_main.StyleDefinitionsPart.Styles.Elements(Of W.Style)().FirstOrDefault(Function(s) s.StyleId IsNot Nothing AndAlso s.StyleId.Value = ppr.ParagraphStyleId.Val.Value)
            If st IsNot Nothing AndAlso st.StyleParagraphProperties IsNot Nothing Then np = st.StyleParagraphProperties.NumberingProperties
        End If
        If np Is Nothing OrElse np.NumberingId Is Nothing OrElse m_main.NumberingDefinitionsPart Is Nothing Then Return none
        Dim numId As Integer = np.NumberingId.Val.Value
        Dim ilvl As Integer = If(np.NumberingLevelReference Is Nothing, 0, np.NumberingLevelReference.Val.Value)
        Dim nb As W.Numbering = m_main.NumberingDefinitionsPart.Numbering
        Dim inst As W.NumberingInstance = nb.Elements(Of W.NumberingInstance)().FirstOrDefault(Function(n) n.NumberID.Value = numId)
        If numId = 0 OrElse inst Is Nothing Then Return none
        Dim absId As Integer = inst.AbstractNumId.Val.Value
        Dim abs As W.AbstractNum = nb.Elements(Of W.AbstractNum)().FirstOrDefault(Function(a) a.AbstractNumberId.Value = absId)
        Dim lvl As W.Level = If(abs Is Nothing, Nothing, abs.Elements(Of W.Level)().FirstOrDefault(Function(l) l.LevelIndex.Value = ilvl))
        If lvl Is Nothing Then Return none

        Dim counters As Integer() = Nothing
        If Not m_counters.TryGetValue(numId, counters) Then
            counters = New Integer(8) {}
            m_counters(numId) = counters
        End If
        counters(ilvl) += 1
        For i As Integer = ilvl + 1 To 8
            counters(i) = 0
        Next
        Dim start As Integer = If(lvl.StartNumberingValue Is Nothing, 1, lvl.StartNumberingValue.Val.Value)
        Dim fmt As W.NumberFormatValues = If(lvl.NumberingFormat Is Nothing, W.NumberFormatValues.Decimal, lvl.NumberingFormat.Val.Value)
        Dim lvlText As String = If(lvl.LevelText Is Nothing OrElse lvl.LevelText.Val Is Nothing, "", lvl.LevelText.Val.Value)
        Dim typ As WdListType
        If fmt = W.NumberFormatValues.Bullet Then
            typ = WdListType.wdListBullet
        ElseIf fmt = W.NumberFormatValues.None Then
            typ = WdListType.wdListListNumOnly
        ElseIf lvlText.Split("%"c).Length > 2 Then
            typ = WdListType.wdListOutlineNumbering
        Else
            typ = WdListType.wdListSimpleNumbering
        End If
        Return New ListFormat(typ, start + counters(ilvl) - 1)
    End Function
End Class
