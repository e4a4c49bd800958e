' Part of the chart stand-in (see Chart.vb). Each enum carries only the members the program
' uses, plus the member that is its default. The numbers are those of the framework's enums,
' because the program also stores them as plain numbers and gives them back (for example
' ChartType 3 is a line, MarkerStyle 3 a diamond).
Namespace System.Windows.Forms.DataVisualization.Charting

    Public Enum SeriesChartType
        Point = 0
        Bubble = 2
        Line = 3
        Column = 10
    End Enum

    Public Enum ChartDashStyle
        NotSet = 0
        Dash = 1
        Dot = 4
        Solid = 5
    End Enum

    Public Enum MarkerStyle
        None = 0
        Diamond = 3
    End Enum

    Public Enum Docking
        Top = 0
        Right = 1
        Left = 3
    End Enum

    Public Enum AxisType
        Primary = 0
        Secondary = 1
    End Enum

    Public Enum AxisEnabled
        Auto = 0
        [True] = 1
        [False] = 2
    End Enum

    Public Enum LegendStyle
        Column = 0
        Table = 2
    End Enum

    Public Enum LegendTableStyle
        Auto = 0
        Tall = 2
    End Enum

End Namespace
