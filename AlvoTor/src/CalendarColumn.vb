Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Drawing

''' <summary>
''' Column style that draws CalendarDataCol cells. Edit does nothing and Commit always succeeds, so
''' the cells are display-only.
''' </summary>
Class CalendarColumn
    Inherits DataGridColumnStyle

    Dim m_DG As DataGrid
    Dim m_OldCell As DataGridCell
    Dim m_TodayImage As Image
    Public Property TodayImage() As Image
        Get
            Return m_TodayImage
        End Get
        Set(ByVal Value As Image)
            m_TodayImage = Value
        End Set
    End Property

    ''' <summary>
    ''' This 18-by-18 rectangle is reused across Paint calls; only X and Y are overwritten for each
    ''' selected cell, so the blue marker keeps its size whatever the cell size is.
    ''' </summary>
    Dim m_SelectedBound As New Rectangle(0, 0, 18, 18)

    ''' <summary>
    ''' Fills the cell background, then reads the row value; a CalendarDataCol is styled from its
    ''' DayType flags and drawn centred, while any other value is drawn as centred text with the
    ''' brush the grid passed in.
    ''' </summary>
    Overloads Protected Overrides Sub Paint(ByVal g As System.Drawing.Graphics, _
                                            ByVal bounds As System.Drawing.Rectangle, _
                                            ByVal source As System.Windows.Forms.CurrencyManager, _
                                            ByVal rowNum As Integer, _
                                            ByVal backBrush As System.Drawing.Brush, _
                                            ByVal foreBrush As System.Drawing.Brush, _
                                            ByVal alignToRight As Boolean)

        Dim fFont As Font
        ' The font comes from the grid that owns this column's table style, so the column must be
        ' added to a table style attached to a grid before it paints.
        fFont = CType(Me.DataGridTableStyle.DataGrid, Control).Font

        Dim oValue As Object, iOrgx As Single
        oValue = GetColumnValueAtRow(source, rowNum)


        g.FillRectangle(backBrush, bounds)

        ' Flags are applied in order, and later ones replace foreBrush. A holiday stays red even
        ' when selected. Today without an image paints a red ellipse over the whole cell and white
        ' text on top.
        If oValue.GetType Is GetType(CalendarDataCol) Then

            Dim mDayClass As CalendarDataCol
            mDayClass = CType(oValue, CalendarDataCol)
            If (mDayClass.DayType And DayTypeEnum.Bold) = DayTypeEnum.Bold Then
                ' The bold font is derived from the grid's font, so it keeps the same family and
                ' size.
                fFont = New Font(fFont, FontStyle.Bold)
            End If

            If (mDayClass.DayType And DayTypeEnum.Grayed) = DayTypeEnum.Grayed Then
                foreBrush = Brushes.Gray
            End If

            If (mDayClass.DayType And DayTypeEnum.Selected) = DayTypeEnum.Selected Then
                ' DayType is a flag set, so several marks can apply to one day; each test masks
                ' out one bit, and brush choices made later override earlier ones.
                m_SelectedBound.X = CInt(bounds.X + bounds.Width / 2 - 9)
                ' The marker sits at the top of the cell rather than being centred vertically.
                m_SelectedBound.Y = bounds.Y
                g.FillEllipse( _
                        Brushes.Blue, _
                        m_SelectedBound)
                foreBrush = Brushes.White
            End If

            If (mDayClass.DayType And DayTypeEnum.Holiday) = DayTypeEnum.Holiday Then
                foreBrush = Brushes.Red
            End If

            If (mDayClass.DayType And DayTypeEnum.Today) = DayTypeEnum.Today Then
                If m_TodayImage Is Nothing Then
                    ' The ellipse fills the whole cell, so a non-square cell gets an oval; it is
                    ' drawn after the blue marker and covers it.
                    g.FillEllipse(Brushes.Red, bounds)
                    foreBrush = Brushes.White
                Else
                    ' The image is stretched to the cell, and foreBrush is left as the earlier
                    ' flags set it, so the text colour still follows them.
                    g.DrawImage(m_TodayImage, bounds)
                End If
            End If

            ' Centres the text horizontally. A 28-pixel cell with 12-pixel text starts 8 pixels
            ' in.
            iOrgx = bounds.X + (bounds.Width - g.MeasureString(mDayClass.DayText, fFont).Width) / 2
            ' Text is drawn from the top edge of the cell, matching the top-aligned marker.
            g.DrawString(mDayClass.DayText, fFont, foreBrush, _
                         iOrgx, _
                         bounds.Y)
            If (mDayClass.DayType And DayTypeEnum.Bold) = DayTypeEnum.Bold Then
                ' Only the bold font created above is disposed; the grid's own font is shared and
                ' must stay alive.
                fFont.Dispose()
            End If
        Else
            ' A DBNull value is drawn as empty text, not as an error.
            If IsDBNull(oValue) Then
                oValue = ""
            End If
            ' Uses the same centring as calendar cells, with the value turned into text by CStr.
            iOrgx = bounds.X + (bounds.Width - g.MeasureString(CStr(oValue), fFont).Width) / 2
            g.DrawString(CStr(oValue), fFont, foreBrush, _
                         iOrgx, _
                         bounds.Y)
        End If
    End Sub

    Overloads Protected Overrides Sub Paint(ByVal g As System.Drawing.Graphics, _
                                            ByVal bounds As System.Drawing.Rectangle, _
                                            ByVal source As System.Windows.Forms.CurrencyManager, _
                                            ByVal rowNum As Integer, _
                                            ByVal alignToRight As Boolean)
        MsgBox("paint2")
    End Sub

    Overloads Protected Overrides Sub Paint(ByVal g As System.Drawing.Graphics, _
                                           ByVal bounds As System.Drawing.Rectangle, _
                                           ByVal source As System.Windows.Forms.CurrencyManager, _
                                           ByVal rowNum As Integer)
        MsgBox("paint1")
    End Sub


    ''' <summary>
    ''' Has an empty body, so no editor is shown and the cell cannot be changed through the grid.
    ''' </summary>
    Overloads Protected Overrides Sub Edit(ByVal source As System.Windows.Forms.CurrencyManager, _
                                           ByVal rowNum As Integer, _
                                           ByVal bounds As System.Drawing.Rectangle, _
                                           ByVal [readOnly] As Boolean, ByVal instantText As String, _
                                           ByVal cellIsVisible As Boolean)

    End Sub
    Overloads Protected Overrides Sub Abort(ByVal rowNum As Integer)
    End Sub

    ''' <summary>
    ''' Reports success without writing anything back to the data source, so leaving a cell never
    ''' fails.
    ''' </summary>
    Overloads Protected Overrides Function Commit(ByVal dataSource As System.Windows.Forms.CurrencyManager, _
                                                ByVal rowNum As Integer) As Boolean
        Return True
    End Function


    Overloads Protected Overrides Function GetMinimumHeight() As Integer
        Return 5
    End Function

    Overloads Protected Overrides Function GetPreferredHeight(ByVal g As System.Drawing.Graphics, _
                                                                ByVal value As Object) As Integer
        Return 10
    End Function

    ''' <summary>
    ''' Always suggests 10 pixels wide by 27 high, whatever the value.
    ''' </summary>
    Overloads Protected Overrides Function GetPreferredSize(ByVal g As System.Drawing.Graphics, _
                                                                ByVal value As Object) As System.Drawing.Size
        Dim mSize As Size
        mSize = New Size(10, 27)
        Return mSize
    End Function

    ''' <summary>
    ''' Stores the grid handed to this column; Paint itself reaches the grid through
    ''' DataGridTableStyle instead.
    ''' </summary>
    Overloads Protected Overrides Sub SetDataGridInColumn(ByVal value As DataGrid)
        m_DG = value
    End Sub

End Class
