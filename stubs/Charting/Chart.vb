' Stand-in for the chart control (System.Windows.Forms.DataVisualization.Charting): Mono's is unimplemented.
' Whatever the series' chart type, it paints the points as plain columns, grouped by point index,
' with the X labels below, the values above when asked, and the series' legend texts at the right.

Public Class Chart
    Inherits System.Windows.Forms.Control
    Implements System.ComponentModel.ISupportInitialize

    Public Sub New()
        ChartAreas = New ChartNamedElementCollection(Of ChartArea)(Me)
        Legends = New ChartNamedElementCollection(Of Legend)(Me)
        Series = New ChartNamedElementCollection(Of Series)(Me)
        SetStyle(System.Windows.Forms.ControlStyles.AllPaintingInWmPaint Or System.Windows.Forms.ControlStyles.OptimizedDoubleBuffer Or System.Windows.Forms.ControlStyles.ResizeRedraw Or System.Windows.Forms.ControlStyles.UserPaint, True)
        BackColor = Color.White
    End Sub

    Public ReadOnly Property ChartAreas As ChartNamedElementCollection(Of ChartArea)
    Public ReadOnly Property Legends As ChartNamedElementCollection(Of Legend)
    Public ReadOnly Property Series As ChartNamedElementCollection(Of Series)
    Public ReadOnly Property BorderSkin As New BorderSkin
    ''' <summary>
    ''' Palette is kept but never read; OnPaint colours each series from the fixed v_colors list by
    ''' its index, unlike the library, which takes series colours from the chosen palette.
    ''' </summary>
    Public Property Palette As ChartColorPalette = ChartColorPalette.Bright

    Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        Invalidate()
    End Sub

    Private Shared ReadOnly v_colors As Color() = {Color.SteelBlue, Color.IndianRed, Color.SeaGreen, Color.Goldenrod, Color.MediumPurple, Color.Gray}

    ''' <summary>
    ''' Every series is painted as plain columns grouped by point index, whatever its ChartType, and
    ''' the chart areas' axis, grid, 3D and zoom settings go unused, unlike the library, which draws
    ''' each series by its chart type within its chart area.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        Dim g As Graphics = e.Graphics
        Dim ser = Series.ToList
        Dim n As Integer = If(ser.Count = 0, 0, ser.Max(Function(s) s.Points.Count))
        If n = 0 Then Exit Sub
        Dim yMax As Double = Math.Max(1, ser.SelectMany(Function(s) s.Points).Max(Function(p) p.YValues(0)))
        Dim top As Integer = Font.Height + 8
        Dim right As Integer = Width - 4
        If Legends.Any(Function(l) l.Enabled) Then
            Dim items = Enumerable.Range(0, ser.Count).Where(Function(i) ser(i).IsVisibleInLegend).ToList
            Dim texts = items.Select(Function(i) If(ser(i).LegendText = "", ser(i).Name, ser(i).LegendText)).ToList
            right -= CInt(texts.Select(Function(t) g.MeasureString(t, Font).Width).DefaultIfEmpty(0).Max) + Font.Height + 10
            Dim y As Integer = (Height - items.Count * (Font.Height + 2)) \ 2
            For k As Integer = 0 To items.Count - 1
                Using b As New SolidBrush(v_colors(items(k) Mod v_colors.Length))
                    g.FillRectangle(b, right + 6, y, Font.Height, Font.Height)
                End Using
                Using b As New SolidBrush(Color.Black)
                    g.DrawString(texts(k), Font, b, right + 8 + Font.Height, y)
                End Using
                y += Font.Height + 2
            Next
        End If
        Dim plot As New Rectangle(4, top, Math.Max(1, right - 4), Math.Max(1, Height - top - Font.Height - 8))
        g.DrawLine(Pens.Black, plot.Left, plot.Bottom, plot.Right, plot.Bottom)
        Dim groupW As Single = CSng(plot.Width / n)
        Dim barW As Single = Math.Max(1.0F, (groupW - 4) / ser.Count)
        For j As Integer = 0 To n - 1
            Dim gx As Single = plot.Left + j * groupW + 2
            For i As Integer = 0 To ser.Count - 1
                If j >= ser(i).Points.Count Then Continue For
                Dim p As DataPoint = ser(i).Points(j)
                ' A negative value gets zero height here, while the library draws such a column
                ' below the zero line.
                Dim h As Single = CSng(Math.Max(0, p.YValues(0)) / yMax * (plot.Height - Font.Height - 2))
                Dim r As New RectangleF(gx + i * barW, plot.Bottom - h, barW - 1, h)
                Using b As New SolidBrush(If(p.Color.IsEmpty, v_colors(i Mod v_colors.Length), p.Color))
                    g.FillRectangle(b, r)
                End Using
                If p.IsValueShownAsLabel OrElse ser(i).IsValueShownAsLabel Then
                    Using b As New SolidBrush(If(p.LabelBackColor.IsEmpty, Color.Black, p.LabelBackColor))
                        g.DrawString(p.YValues(0).ToString, Font, b, r.Left, r.Top - Font.Height - 1)
                    End Using
                End If
            Next
            Dim k As Integer = j
            Dim lbl As String = ser.Select(Function(s) If(k < s.Points.Count, s.Points(k).AxisLabel, "")).FirstOrDefault(Function(t) t <> "")
            If lbl IsNot Nothing Then
                Using b As New SolidBrush(Color.Black)
                    g.DrawString(lbl, Font, b, New RectangleF(gx, plot.Bottom + 2, groupW - 2, Font.Height + 2))
                End Using
            End If
        Next
    End Sub
End Class
