' Stand-in for the chart control (System.Windows.Forms.DataVisualization.Charting): Mono's is unimplemented.
' Chart areas, axes, legends, series and data points keep what they are given; Chart paints them.

''' <summary>An element found in its collection by Name.</summary>
Public MustInherit Class ChartNamedElement
    Public Property Name As String = ""
    Friend Chart As Chart
End Class

''' <summary>Elements by index or by name; a name not there throws ArgumentException.</summary>
Public Class ChartNamedElementCollection(Of T As {ChartNamedElement, New})
    Inherits System.Collections.ObjectModel.Collection(Of T)

    Private ReadOnly v_owner As Chart

    Friend Sub New(ByVal a_owner As Chart)
        v_owner = a_owner
    End Sub

    Default Public Overloads Property Item(ByVal a_name As String) As T
        Get
            Return MyBase.Item(indexOfName(a_name))
        End Get
        Set(ByVal value As T)
            MyBase.Item(indexOfName(a_name)) = value
        End Set
    End Property

    Private Function indexOfName(ByVal a_name As String) As Integer
        For i As Integer = 0 To Count - 1
            If MyBase.Item(i).Name = a_name Then Return i
        Next
        Throw New ArgumentException("'" & a_name & "' not found in " & GetType(T).Name & " collection.")
    End Function

    ''' <summary>Adds a new element of that name and returns it.</summary>
    Public Overloads Function Add(ByVal a_name As String) As T
        Dim e As New T With {.Name = a_name}
        Add(e)
        Return e
    End Function

    ''' <summary>
    ''' InsertItem and SetItem make no name check, so duplicate names are accepted, unlike the
    ''' library, which throws ArgumentException when a name is already in the collection.
    ''' </summary>
    Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As T)
        item.Chart = v_owner
        MyBase.InsertItem(index, item)
        If v_owner IsNot Nothing Then v_owner.Invalidate()
    End Sub

    Protected Overrides Sub SetItem(ByVal index As Integer, ByVal item As T)
        item.Chart = v_owner
        MyBase.SetItem(index, item)
        If v_owner IsNot Nothing Then v_owner.Invalidate()
    End Sub

    Protected Overrides Sub ClearItems()
        MyBase.ClearItems()
        If v_owner IsNot Nothing Then v_owner.Invalidate()
    End Sub
End Class

Public Class ChartArea
    Inherits ChartNamedElement
    Public ReadOnly Property AxisX As New Axis
    Public ReadOnly Property AxisY As New Axis
    Public ReadOnly Property Area3DStyle As New ChartArea3DStyle
    Public ReadOnly Property CursorX As New Cursor
    Public Property BackImageTransparentColor As Color
    Public Property BackSecondaryColor As Color
    Public Property BorderColor As Color
End Class

Public Class ChartArea3DStyle
    Public Property Enable3D As Boolean
    Public Property Inclination As Integer = 30
    Public Property IsRightAngleAxes As Boolean = True
    Public Property Rotation As Integer = 30
    Public Property WallWidth As Integer = 7
End Class

Public Class Cursor
    Public Property IsUserSelectionEnabled As Boolean
End Class

Public Class Axis
    Public ReadOnly Property LabelStyle As New LabelStyle
    Public ReadOnly Property MajorGrid As New Grid
    Public ReadOnly Property ScaleView As New AxisScaleView
    Public Property Interval As Double
    Public Property IntervalAutoMode As IntervalAutoMode
    Public Property IntervalOffset As Double
    Public Property IntervalOffsetType As DateTimeIntervalType
    Public Property IntervalType As DateTimeIntervalType
    Public Property IsLabelAutoFit As Boolean = True
End Class

Public Class LabelStyle
    Public Property IsEndLabelVisible As Boolean = True
    Public Property Interval As Double
    Public Property IntervalType As DateTimeIntervalType
    Public Property IntervalOffset As Double
    Public Property IntervalOffsetType As DateTimeIntervalType
End Class

Public Class Grid
    Public Property Enabled As Boolean = True
    Public Property LineColor As Color = Color.Black
    Public Property LineDashStyle As ChartDashStyle = ChartDashStyle.Solid
End Class

Public Class AxisScaleView
    Public Property SizeType As DateTimeIntervalType
    Public Property Zoomable As Boolean = True
    Friend ViewMinimum As Double = Double.NaN
    Friend ViewMaximum As Double = Double.NaN

    ''' <summary>Keeps the bounds shown; this stand-in paints every point regardless.</summary>
    Public Sub Zoom(ByVal viewStart As Double, ByVal viewEnd As Double)
        ViewMinimum = viewStart
        ViewMaximum = viewEnd
    End Sub
End Class

Public Class Legend
    Inherits ChartNamedElement
    Private v_enabled As Boolean = True

    Public Property Enabled As Boolean
        Get
            Return v_enabled
        End Get
        Set(ByVal value As Boolean)
            v_enabled = value
            If Chart IsNot Nothing Then Chart.Invalidate()
        End Set
    End Property
End Class

Public Class BorderSkin
    Public Property BackColor As Color
    Public Property BackGradientStyle As GradientStyle
    Public Property BackHatchStyle As ChartHatchStyle
    Public Property BackImageAlignment As ChartImageAlignmentStyle
    Public Property BorderColor As Color
    Public Property BorderWidth As Integer = 1
    Public Property PageColor As Color = Color.White
    Public Property SkinStyle As BorderSkinStyle
End Class

Public Class SmartLabelStyle
    Public Property AllowOutsidePlotArea As LabelOutsidePlotAreaStyle = LabelOutsidePlotAreaStyle.[Partial]
    Public Property CalloutLineAnchorCapStyle As LineAnchorCapStyle = LineAnchorCapStyle.Arrow
End Class

Public Class Series
    Inherits ChartNamedElement

    Public Sub New()
        Points = New DataPointCollection(Me)
    End Sub

    Public ReadOnly Property Points As DataPointCollection
    Public ReadOnly Property SmartLabelStyle As New SmartLabelStyle
    Public Property ChartType As SeriesChartType = SeriesChartType.Column
    ''' <summary>
    ''' ChartArea and Legend are kept but never read, so Chart paints every series in one plot and
    ''' one legend list, unlike the library, which places each series in the area and legend it
    ''' names.
    ''' </summary>
    Public Property ChartArea As String = ""
    Public Property Legend As String = ""
    Public Property LegendText As String = ""
    Public Property IsValueShownAsLabel As Boolean
    Public Property IsVisibleInLegend As Boolean = True
    Public Property IsXValueIndexed As Boolean
    Public Property BorderDashStyle As ChartDashStyle = ChartDashStyle.Solid
    Public Property BorderWidth As Integer = 1
    Public Property MarkerSize As Integer = 5
End Class

Public Class DataPoint
    Friend XValue As Double
    Public Property YValues As Double() = {0.0}
    Public Property AxisLabel As String = ""
    Public Property IsValueShownAsLabel As Boolean
    Public Property IsVisibleInLegend As Boolean = True
    Public Property LabelForeColor As Color = Color.Black
    Public Property LabelBackColor As Color = Color.Empty
    Public Property Color As Color = Color.Empty
End Class

Public Class DataPointCollection
    Inherits System.Collections.ObjectModel.Collection(Of DataPoint)

    Private ReadOnly v_series As Series

    Friend Sub New(ByVal a_series As Series)
        v_series = a_series
    End Sub

    ''' <summary>
    ''' Adds a point and returns its index. A text X becomes the point's axis label; values are
    ''' taken as numbers (text is parsed; what does not parse counts as 0).
    ''' </summary>
    Public Function AddXY(ByVal xValue As Object, ByVal ParamArray yValue As Object()) As Integer
        Dim p As New DataPoint
        If TypeOf xValue Is String Then
            p.AxisLabel = CStr(xValue)
        Else
            p.XValue = toDouble(xValue)
        End If
        p.YValues = yValue.Select(Function(y) toDouble(y)).ToArray
        Add(p)
        Return Count - 1
    End Function

    Private Shared Function toDouble(ByVal a_value As Object) As Double
        Dim d As Double
        If a_value Is Nothing OrElse IsDBNull(a_value) Then Return 0
        If TypeOf a_value Is String Then
            Double.TryParse(CStr(a_value), Globalization.NumberStyles.Any, Globalization.CultureInfo.InvariantCulture, d)
            Return d
        End If
        Return Convert.ToDouble(a_value, Globalization.CultureInfo.InvariantCulture)
    End Function

    Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As DataPoint)
        MyBase.InsertItem(index, item)
        If v_series.Chart IsNot Nothing Then v_series.Chart.Invalidate()
    End Sub

    Protected Overrides Sub ClearItems()
        MyBase.ClearItems()
        If v_series.Chart IsNot Nothing Then v_series.Chart.Invalidate()
    End Sub
End Class
