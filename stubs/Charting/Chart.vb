' Stand-in for System.Windows.Forms.DataVisualization.Charting.
'
' Mono's own DataVisualization assembly throws NotImplementedException as soon as a form's
' InitializeComponent adds a ChartArea, Series or Legend, and its Chart.DataManipulator is
' Nothing, so every window with a chart failed to open. The parts reference this library
' instead. It carries only the types and members the program uses: a chart keeps what it is
' given (series and their points, chart areas and their axes, legends), so that code reading it
' back gets its own data, and draws each chart area's series plainly (lines, points, bubbles,
' columns, scaled to the data or to the axes' Minimum and Maximum where set, with axis labels,
' grid lines, titles and the legends). DrawToBitmap gives that drawing. DataManipulator.Statistics
' hands its distributions on to MathNet.Numerics.
Imports System.ComponentModel

Namespace System.Windows.Forms.DataVisualization.Charting

    ''' <summary>The chart control (drawing: ChartDrawing.vb).</summary>
    Partial Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Private ReadOnly mSeries As SeriesCollection
        Private ReadOnly mChartAreas As ChartAreaCollection
        Private ReadOnly mLegends As LegendCollection
        Private ReadOnly mDataManipulator As New DataManipulator()
        Private mBorderlineDashStyle As ChartDashStyle = ChartDashStyle.NotSet
        Private mBorderlineWidth As Integer = 1
        Private mInitializing As Boolean

        Public Sub New()
            mSeries = New SeriesCollection(Me)
            mChartAreas = New ChartAreaCollection(Me)
            mLegends = New LegendCollection(Me)
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
            BackColor = Color.White
        End Sub

        Public ReadOnly Property Series As SeriesCollection
            Get
                Return mSeries
            End Get
        End Property

        Public ReadOnly Property ChartAreas As ChartAreaCollection
            Get
                Return mChartAreas
            End Get
        End Property

        Public ReadOnly Property Legends As LegendCollection
            Get
                Return mLegends
            End Get
        End Property

        Public ReadOnly Property DataManipulator As DataManipulator
            Get
                Return mDataManipulator
            End Get
        End Property

        ''' <summary>Line around the whole chart (NotSet: none).</summary>
        Public Property BorderlineDashStyle As ChartDashStyle
            Get
                Return mBorderlineDashStyle
            End Get
            Set(ByVal value As ChartDashStyle)
                mBorderlineDashStyle = value
                DataChanged()
            End Set
        End Property

        Public Property BorderlineWidth As Integer
            Get
                Return mBorderlineWidth
            End Get
            Set(ByVal value As Integer)
                If value < 0 Then Throw New ArgumentOutOfRangeException("value", "The border width can not be negative.")
                mBorderlineWidth = value
                DataChanged()
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            mInitializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            mInitializing = False
            DataChanged()
        End Sub

        ''' <summary>Something the chart shows has changed: draw again.</summary>
        Friend Sub DataChanged()
            If mInitializing OrElse Not IsHandleCreated OrElse IsDisposed Then Return
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            DrawChart(e.Graphics, ClientRectangle)
            MyBase.OnPaint(e)
        End Sub
    End Class

    ''' <summary>Reached through Chart.DataManipulator; only its Statistics are used.</summary>
    Public Class DataManipulator
        Private ReadOnly mStatistics As New StatisticFormula()

        Public ReadOnly Property Statistics As StatisticFormula
            Get
                Return mStatistics
            End Get
        End Property
    End Class

End Namespace
