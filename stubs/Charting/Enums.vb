' Stand-in for the chart control (System.Windows.Forms.DataVisualization.Charting): Mono's is unimplemented.
' The enumerations the program's chart code and designer files name.

Public Enum SeriesChartType
    Point
    FastPoint
    Bubble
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
    Years
    Months
    Weeks
    Days
    Hours
    Minutes
    Seconds
    Milliseconds
    NotSet
End Enum

Public Enum IntervalAutoMode
    FixedCount
    VariableCount
End Enum

Public Enum ChartDashStyle
    NotSet
    Dash
    DashDot
    DashDotDot
    Dot
    Solid
End Enum

Public Enum GradientStyle
    None
    LeftRight
    TopBottom
    Center
    DiagonalLeft
    DiagonalRight
    HorizontalCenter
    VerticalCenter
End Enum

Public Enum ChartHatchStyle
    None
    DarkVertical = 20
End Enum

Public Enum ChartImageAlignmentStyle
    TopLeft
    Top
    TopRight
    Right
    BottomRight
    Bottom
    BottomLeft
    Left
    Center
End Enum

Public Enum BorderSkinStyle
    None
    Emboss
End Enum

Public Enum ChartColorPalette
    None
    Bright
    Grayscale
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
    Diamond
    Square
    Round
End Enum
