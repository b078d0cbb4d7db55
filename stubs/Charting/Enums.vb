' Stand-in for the chart control (System.Windows.Forms.DataVisualization.Charting): Mono's is unimplemented.
' The enumerations the program's chart code and designer files name.

Public Enum SeriesChartType
    Point
    FastPoint
    ''' <summary>
    ''' Unlike the library's enumeration, Bubble is missing, so every member from Line on has a
    ''' value one lower.
    ''' </summary>
    Line
    Spline
    StepLine
    FastLine
    Bar
    StackedBar
    StackedBar100
    Column
    StackedColumn
    StackedColumn100
    Area
    SplineArea
    StackedArea
    StackedArea100
    Pie
    Doughnut
    Stock
    Candlestick
    Range
    SplineRange
    RangeBar
    RangeColumn
    Radar
    Polar
    ErrorBar
    BoxPlot
    Renko
    ThreeLineBreak
    Kagi
    PointAndFigure
    Funnel
    Pyramid
End Enum

Public Enum DateTimeIntervalType
    Auto
    Number
End Enum

Public Enum IntervalAutoMode
    FixedCount
    VariableCount
End Enum

Public Enum ChartDashStyle
    NotSet
    Dot
    Solid
End Enum

Public Enum GradientStyle
    None
    VerticalCenter
End Enum

Public Enum ChartHatchStyle
    None
    DarkVertical
End Enum

Public Enum ChartImageAlignmentStyle
    TopLeft
    Center
End Enum

Public Enum BorderSkinStyle
    None
    Emboss
End Enum

Public Enum ChartColorPalette
    None
    Bright
    Excel
End Enum

Public Enum LabelOutsidePlotAreaStyle
    Yes
    No
    [Partial]
End Enum

Public Enum LineAnchorCapStyle
    None
    Arrow
End Enum
