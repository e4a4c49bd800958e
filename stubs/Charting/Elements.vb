' Part of the chart stand-in (see Chart.vb): the elements a chart keeps (chart areas with their
' axes, series with their points, legends) and the collections that hold them. Every element
' keeps what it is given, so that code that reads it back gets its own data; a change asks the
' chart to draw itself again.
Imports System.Collections.ObjectModel

Namespace System.Windows.Forms.DataVisualization.Charting

    ''' <summary>Base of every chart element: knows what holds it, to pass changes up to the chart.</summary>
    Public MustInherit Class ChartElement
        Friend Owner As Object

        Friend Sub Changed()
            Dim o As Object = Owner
            Do While TypeOf o Is ChartElement
                o = DirectCast(o, ChartElement).Owner
            Loop
            If TypeOf o Is IChartNamedCollection Then o = DirectCast(o, IChartNamedCollection).Chart
            If TypeOf o Is Chart Then DirectCast(o, Chart).DataChanged()
        End Sub

        Friend Sub SetValue(Of T)(ByRef field As T, ByVal value As T)
            field = value
            Changed()
        End Sub
    End Class

    ''' <summary>An element with a name, by which its collection finds it.</summary>
    Public MustInherit Class ChartNamedElement
        Inherits ChartElement
        Private mName As String = ""

        Public Property Name As String
            Get
                Return mName
            End Get
            Set(ByVal value As String)
                If value Is Nothing Then value = ""
                Dim list As IChartNamedCollection = TryCast(Owner, IChartNamedCollection)
                If list IsNot Nothing AndAlso value <> mName AndAlso list.IndexOfName(value) >= 0 Then
                    Throw New ArgumentException("A chart element with the name '" & value & "' already exists.")
                End If
                SetValue(mName, value)
            End Set
        End Property
    End Class

    Friend Interface IChartNamedCollection
        Function IndexOfName(ByVal name As String) As Integer
        ReadOnly Property Chart As Chart
    End Interface

    ''' <summary>
    ''' Series, chart areas and legends of a chart: found by index or by name. An element added
    ''' without a name gets one (Series1, Series2, ...); a name may be used only once.
    ''' </summary>
    Public Class ChartNamedElementCollection(Of T As {ChartNamedElement, New})
        Inherits Collection(Of T)
        Implements IChartNamedCollection

        Friend Owner As Chart
        Private ReadOnly mPrefix As String

        Friend ReadOnly Property Chart As Chart Implements IChartNamedCollection.Chart
            Get
                Return Owner
            End Get
        End Property

        Friend Sub New(ByVal owner As Chart, ByVal prefix As String)
            Me.Owner = owner
            mPrefix = prefix
        End Sub

        Default Public Overloads ReadOnly Property Item(ByVal name As String) As T
            Get
                Dim i As Integer = IndexOfName(name)
                If i < 0 Then Throw New ArgumentException("A chart element with the name '" & name & "' could not be found in the " & mPrefix & " collection.")
                Return Items(i)
            End Get
        End Property

        ''' <summary>Adds a new element with this name and returns it.</summary>
        Public Overloads Function Add(ByVal name As String) As T
            Dim element As New T()
            element.Name = name
            Add(element)
            Return element
        End Function

        Friend Function IndexOfName(ByVal name As String) As Integer Implements IChartNamedCollection.IndexOfName
            For i As Integer = 0 To Items.Count - 1
                If String.Equals(Items(i).Name, name, StringComparison.Ordinal) Then Return i
            Next
            Return -1
        End Function

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As T)
            If item Is Nothing Then Throw New ArgumentNullException("item")
            If item.Name = "" Then
                Dim n As Integer = Items.Count + 1
                Do While IndexOfName(mPrefix & n) >= 0
                    n += 1
                Loop
                item.Name = mPrefix & n
            ElseIf IndexOfName(item.Name) >= 0 Then
                Throw New ArgumentException("A chart element with the name '" & item.Name & "' already exists in the " & mPrefix & " collection.")
            End If
            MyBase.InsertItem(index, item)
            item.Owner = Me
            Changed()
        End Sub

        Protected Overrides Sub SetItem(ByVal index As Integer, ByVal item As T)
            Dim i As Integer = IndexOfName(item.Name)
            If i >= 0 AndAlso i <> index Then Throw New ArgumentException("A chart element with the name '" & item.Name & "' already exists in the " & mPrefix & " collection.")
            Items(index).Owner = Nothing
            MyBase.SetItem(index, item)
            item.Owner = Me
            Changed()
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            Items(index).Owner = Nothing
            MyBase.RemoveItem(index)
            Changed()
        End Sub

        Protected Overrides Sub ClearItems()
            For Each element As T In Items
                element.Owner = Nothing
            Next
            MyBase.ClearItems()
            Changed()
        End Sub

        ' An element's owner is its collection; the collection passes changes on to the chart.
        Private Sub Changed()
            If Owner IsNot Nothing Then Owner.DataChanged()
        End Sub
    End Class

    Public Class SeriesCollection
        Inherits ChartNamedElementCollection(Of Series)
        Friend Sub New(ByVal owner As Chart)
            MyBase.New(owner, "Series")
        End Sub
    End Class

    Public Class ChartAreaCollection
        Inherits ChartNamedElementCollection(Of ChartArea)
        Friend Sub New(ByVal owner As Chart)
            MyBase.New(owner, "ChartArea")
        End Sub
    End Class

    Public Class LegendCollection
        Inherits ChartNamedElementCollection(Of Legend)
        Friend Sub New(ByVal owner As Chart)
            MyBase.New(owner, "Legend")
        End Sub
    End Class

    '==============================================================================================
    ' Chart area and its axes
    '==============================================================================================

    ''' <summary>A plotting area with its primary axes and the secondary Y axis.</summary>
    Public Class ChartArea
        Inherits ChartNamedElement

        Private ReadOnly mAxisX As Axis
        Private ReadOnly mAxisY As Axis
        Private ReadOnly mAxisY2 As Axis
        Private ReadOnly mPosition As ElementPosition
        Private mBorderWidth As Integer = 1
        Private mBorderDashStyle As ChartDashStyle = ChartDashStyle.NotSet

        Public Sub New()
            mAxisX = New Axis(Me)
            mAxisY = New Axis(Me)
            mAxisY2 = New Axis(Me)
            mPosition = New ElementPosition(Me)
        End Sub

        Public ReadOnly Property AxisX As Axis
            Get
                Return mAxisX
            End Get
        End Property

        Public ReadOnly Property AxisY As Axis
            Get
                Return mAxisY
            End Get
        End Property

        Public ReadOnly Property AxisY2 As Axis
            Get
                Return mAxisY2
            End Get
        End Property

        ''' <summary>Where the area lies, in percent of the chart (Auto: the chart lays it out).</summary>
        Public ReadOnly Property Position As ElementPosition
            Get
                Return mPosition
            End Get
        End Property

        Public Property BorderWidth As Integer
            Get
                Return mBorderWidth
            End Get
            Set(ByVal value As Integer)
                If value < 0 Then Throw New ArgumentOutOfRangeException("value")
                SetValue(mBorderWidth, value)
            End Set
        End Property

        Public Property BorderDashStyle As ChartDashStyle
            Get
                Return mBorderDashStyle
            End Get
            Set(ByVal value As ChartDashStyle)
                SetValue(mBorderDashStyle, value)
            End Set
        End Property
    End Class

    ''' <summary>Position and size in percent of the chart; setting any of them ends Auto.</summary>
    Public Class ElementPosition
        Inherits ChartElement

        Private mAuto As Boolean = True
        Private mX, mY As Single
        Private mWidth, mHeight As Single

        Friend Sub New(ByVal owner As ChartElement)
            Me.Owner = owner
        End Sub

        Public Property Auto As Boolean
            Get
                Return mAuto
            End Get
            Set(ByVal value As Boolean)
                SetValue(mAuto, value)
            End Set
        End Property

        Public Property X As Single
            Get
                Return mX
            End Get
            Set(ByVal value As Single)
                mAuto = False
                SetValue(mX, value)
            End Set
        End Property

        Public Property Y As Single
            Get
                Return mY
            End Get
            Set(ByVal value As Single)
                mAuto = False
                SetValue(mY, value)
            End Set
        End Property

        Public Property Width As Single
            Get
                Return mWidth
            End Get
            Set(ByVal value As Single)
                mAuto = False
                SetValue(mWidth, value)
            End Set
        End Property

        Public Property Height As Single
            Get
                Return mHeight
            End Get
            Set(ByVal value As Single)
                mAuto = False
                SetValue(mHeight, value)
            End Set
        End Property
    End Class

    ''' <summary>
    ''' An axis. Minimum and Maximum are NaN and Interval is 0 while the axis scales itself (from
    ''' the data, when drawn); what the program sets is kept and read back as set.
    ''' </summary>
    Public Class Axis
        Inherits ChartElement

        Private mTitle As String = ""
        Private mTitleFont As Font = New Font("Microsoft Sans Serif", 8.0F)
        Private mMinimum As Double = Double.NaN
        Private mMaximum As Double = Double.NaN
        Private mInterval As Double = 0
        Private mIsLogarithmic As Boolean
        Private mIsReversed As Boolean
        Private mEnabled As AxisEnabled = AxisEnabled.Auto
        Private mIsLabelAutoFit As Boolean = True
        Private mLabelAutoFitMaxFontSize As Integer = 10
        Private mLabelAutoFitMinFontSize As Integer = 6
        Private mMaximumAutoSize As Single = 75.0F
        Private ReadOnly mLabelStyle As LabelStyle
        Private ReadOnly mMajorGrid As Grid
        Private ReadOnly mMinorGrid As Grid

        Friend Sub New(ByVal owner As ChartArea)
            Me.Owner = owner
            mLabelStyle = New LabelStyle(Me)
            mMajorGrid = New Grid(Me, True)
            mMinorGrid = New Grid(Me, False)
        End Sub

        Public Property Title As String
            Get
                Return mTitle
            End Get
            Set(ByVal value As String)
                If value Is Nothing Then value = ""
                SetValue(mTitle, value)
            End Set
        End Property

        Public Property TitleFont As Font
            Get
                Return mTitleFont
            End Get
            Set(ByVal value As Font)
                SetValue(mTitleFont, value)
            End Set
        End Property

        Public Property Minimum As Double
            Get
                Return mMinimum
            End Get
            Set(ByVal value As Double)
                SetValue(mMinimum, value)
            End Set
        End Property

        Public Property Maximum As Double
            Get
                Return mMaximum
            End Get
            Set(ByVal value As Double)
                SetValue(mMaximum, value)
            End Set
        End Property

        ''' <summary>Step between labels and grid lines; 0 means chosen when drawn. On a logarithmic axis it counts decades.</summary>
        Public Property Interval As Double
            Get
                Return mInterval
            End Get
            Set(ByVal value As Double)
                If Double.IsNaN(value) Then value = 0
                If value < 0 Then Throw New ArgumentOutOfRangeException("value", "The interval can not be negative.")
                SetValue(mInterval, value)
            End Set
        End Property

        Public Property IsLogarithmic As Boolean
            Get
                Return mIsLogarithmic
            End Get
            Set(ByVal value As Boolean)
                SetValue(mIsLogarithmic, value)
            End Set
        End Property

        Public Property IsReversed As Boolean
            Get
                Return mIsReversed
            End Get
            Set(ByVal value As Boolean)
                SetValue(mIsReversed, value)
            End Set
        End Property

        Public Property Enabled As AxisEnabled
            Get
                Return mEnabled
            End Get
            Set(ByVal value As AxisEnabled)
                SetValue(mEnabled, value)
            End Set
        End Property

        Public Property IsLabelAutoFit As Boolean
            Get
                Return mIsLabelAutoFit
            End Get
            Set(ByVal value As Boolean)
                SetValue(mIsLabelAutoFit, value)
            End Set
        End Property

        Public Property LabelAutoFitMaxFontSize As Integer
            Get
                Return mLabelAutoFitMaxFontSize
            End Get
            Set(ByVal value As Integer)
                SetValue(mLabelAutoFitMaxFontSize, value)
            End Set
        End Property

        Public Property LabelAutoFitMinFontSize As Integer
            Get
                Return mLabelAutoFitMinFontSize
            End Get
            Set(ByVal value As Integer)
                SetValue(mLabelAutoFitMinFontSize, value)
            End Set
        End Property

        Public Property MaximumAutoSize As Single
            Get
                Return mMaximumAutoSize
            End Get
            Set(ByVal value As Single)
                ' The stub keeps any value, unlike the library's Axis.MaximumAutoSize, which
                ' throws ArgumentOutOfRangeException for values outside 0 to 100.
                SetValue(mMaximumAutoSize, value)
            End Set
        End Property

        Public ReadOnly Property LabelStyle As LabelStyle
            Get
                Return mLabelStyle
            End Get
        End Property

        Public ReadOnly Property MajorGrid As Grid
            Get
                Return mMajorGrid
            End Get
        End Property

        Public ReadOnly Property MinorGrid As Grid
            Get
                Return mMinorGrid
            End Get
        End Property
    End Class

    ''' <summary>How an axis writes its labels.</summary>
    Public Class LabelStyle
        Inherits ChartElement

        Private mFont As Font = New Font("Microsoft Sans Serif", 8.0F)
        Private mFormat As String = ""

        Friend Sub New(ByVal owner As Axis)
            Me.Owner = owner
        End Sub

        Public Property Font As Font
            Get
                Return mFont
            End Get
            Set(ByVal value As Font)
                SetValue(mFont, value)
            End Set
        End Property

        ''' <summary>A .NET number format for the labels ("" for the general format).</summary>
        Public Property Format As String
            Get
                Return mFormat
            End Get
            Set(ByVal value As String)
                If value Is Nothing Then value = ""
                SetValue(mFormat, value)
            End Set
        End Property
    End Class

    ''' <summary>Grid lines of an axis; Interval 0 means the axis' own (a fifth of it for the minor grid).</summary>
    Public Class Grid
        Inherits ChartElement

        Private mEnabled As Boolean
        Private mInterval As Double = 0
        Private mLineColor As Color = Color.Black
        Private mLineWidth As Integer = 1

        Friend Sub New(ByVal owner As Axis, ByVal enabled As Boolean)
            Me.Owner = owner
            mEnabled = enabled
        End Sub

        Public Property Enabled As Boolean
            Get
                Return mEnabled
            End Get
            Set(ByVal value As Boolean)
                SetValue(mEnabled, value)
            End Set
        End Property

        Public Property Interval As Double
            Get
                Return mInterval
            End Get
            Set(ByVal value As Double)
                If Double.IsNaN(value) Then value = 0
                If value < 0 Then Throw New ArgumentOutOfRangeException("value", "The interval can not be negative.")
                SetValue(mInterval, value)
            End Set
        End Property

        Public Property LineColor As Color
            Get
                Return mLineColor
            End Get
            Set(ByVal value As Color)
                SetValue(mLineColor, value)
            End Set
        End Property

        Public Property LineWidth As Integer
            Get
                Return mLineWidth
            End Get
            Set(ByVal value As Integer)
                If value < 0 Then Throw New ArgumentOutOfRangeException("value")
                SetValue(mLineWidth, value)
            End Set
        End Property
    End Class

    '==============================================================================================
    ' Legend
    '==============================================================================================

    ''' <summary>A legend: lists the series that name it (or, when they name none, the first legend).</summary>
    Public Class Legend
        Inherits ChartNamedElement

        Private mEnabled As Boolean = True
        Private mDocking As Docking = Docking.Right
        Private mDockedToChartArea As String = "NotSet"
        Private mIsDockedInsideChartArea As Boolean = True
        Private mIsTextAutoFit As Boolean = True
        Private mFont As Font = New Font("Microsoft Sans Serif", 8.0F)
        Private mTitleFont As Font = New Font("Microsoft Sans Serif", 8.0F, FontStyle.Bold)
        Private mLegendStyle As LegendStyle = LegendStyle.Table
        Private mTableStyle As LegendTableStyle = LegendTableStyle.Auto

        Public Property Enabled As Boolean
            Get
                Return mEnabled
            End Get
            Set(ByVal value As Boolean)
                SetValue(mEnabled, value)
            End Set
        End Property

        Public Property Docking As Docking
            Get
                Return mDocking
            End Get
            Set(ByVal value As Docking)
                SetValue(mDocking, value)
            End Set
        End Property

        Public Property DockedToChartArea As String
            Get
                Return mDockedToChartArea
            End Get
            Set(ByVal value As String)
                If String.IsNullOrEmpty(value) Then value = "NotSet"
                SetValue(mDockedToChartArea, value)
            End Set
        End Property

        Public Property IsDockedInsideChartArea As Boolean
            Get
                Return mIsDockedInsideChartArea
            End Get
            Set(ByVal value As Boolean)
                SetValue(mIsDockedInsideChartArea, value)
            End Set
        End Property

        Public Property IsTextAutoFit As Boolean
            Get
                Return mIsTextAutoFit
            End Get
            Set(ByVal value As Boolean)
                SetValue(mIsTextAutoFit, value)
            End Set
        End Property

        Public Property Font As Font
            Get
                Return mFont
            End Get
            Set(ByVal value As Font)
                SetValue(mFont, value)
            End Set
        End Property

        Public Property TitleFont As Font
            Get
                Return mTitleFont
            End Get
            Set(ByVal value As Font)
                SetValue(mTitleFont, value)
            End Set
        End Property

        Public Property LegendStyle As LegendStyle
            Get
                Return mLegendStyle
            End Get
            Set(ByVal value As LegendStyle)
                SetValue(mLegendStyle, value)
            End Set
        End Property

        Public Property TableStyle As LegendTableStyle
            Get
                Return mTableStyle
            End Get
            Set(ByVal value As LegendTableStyle)
                SetValue(mTableStyle, value)
            End Set
        End Property
    End Class

    '==============================================================================================
    ' Series and data points
    '==============================================================================================

    ''' <summary>
    ''' A data series. ChartArea and Legend name where it is drawn and listed ("" means the first
    ''' one). Color stays Color.Empty unless set; the drawing then picks a color by position.
    ''' </summary>
    Public Class Series
        Inherits ChartNamedElement

        Private ReadOnly mPoints As DataPointCollection
        Private ReadOnly mEmptyPointStyle As DataPointCustomProperties
        Private mChartArea As String = ""
        Private mLegend As String = ""
        Private mChartType As SeriesChartType = SeriesChartType.Column
        Private mColor As Color = Color.Empty
        Private mBorderColor As Color = Color.Empty
        Private mBorderWidth As Integer = 1
        Private mBorderDashStyle As ChartDashStyle = ChartDashStyle.Solid
        Private mMarkerStyle As MarkerStyle = MarkerStyle.None
        Private mMarkerSize As Integer = 5
        Private mMarkerBorderWidth As Integer = 1
        Private mXAxisType As AxisType = AxisType.Primary
        Private mYAxisType As AxisType = AxisType.Primary
        Private mEnabled As Boolean = True
        Private mIsVisibleInLegend As Boolean = True
        Private mFont As Font = New Font("Microsoft Sans Serif", 8.0F)
        Private mYValuesPerPoint As Integer = 1
        Private mCustomProperties As String = ""

        Public Sub New()
            mPoints = New DataPointCollection(Me)
            mEmptyPointStyle = New DataPointCustomProperties(Me)
        End Sub

        Public ReadOnly Property Points As DataPointCollection
            Get
                Return mPoints
            End Get
        End Property

        Public ReadOnly Property EmptyPointStyle As DataPointCustomProperties
            Get
                Return mEmptyPointStyle
            End Get
        End Property

        Public Property ChartArea As String
            Get
                Return mChartArea
            End Get
            Set(ByVal value As String)
                If value Is Nothing Then value = ""
                SetValue(mChartArea, value)
            End Set
        End Property

        Public Property Legend As String
            Get
                Return mLegend
            End Get
            Set(ByVal value As String)
                If value Is Nothing Then value = ""
                SetValue(mLegend, value)
            End Set
        End Property

        Public Property ChartType As SeriesChartType
            Get
                Return mChartType
            End Get
            Set(ByVal value As SeriesChartType)
                SetValue(mChartType, value)
            End Set
        End Property

        Public Property Color As Color
            Get
                Return mColor
            End Get
            Set(ByVal value As Color)
                SetValue(mColor, value)
            End Set
        End Property

        Public Property BorderColor As Color
            Get
                Return mBorderColor
            End Get
            Set(ByVal value As Color)
                SetValue(mBorderColor, value)
            End Set
        End Property

        ''' <summary>Line width of line series.</summary>
        Public Property BorderWidth As Integer
            Get
                Return mBorderWidth
            End Get
            Set(ByVal value As Integer)
                If value < 0 Then Throw New ArgumentOutOfRangeException("value", "The border width can not be negative.")
                SetValue(mBorderWidth, value)
            End Set
        End Property

        Public Property BorderDashStyle As ChartDashStyle
            Get
                Return mBorderDashStyle
            End Get
            Set(ByVal value As ChartDashStyle)
                SetValue(mBorderDashStyle, value)
            End Set
        End Property

        Public Property MarkerStyle As MarkerStyle
            Get
                Return mMarkerStyle
            End Get
            Set(ByVal value As MarkerStyle)
                SetValue(mMarkerStyle, value)
            End Set
        End Property

        Public Property MarkerSize As Integer
            Get
                Return mMarkerSize
            End Get
            Set(ByVal value As Integer)
                If value < 0 Then Throw New ArgumentOutOfRangeException("value", "The marker size can not be negative.")
                SetValue(mMarkerSize, value)
            End Set
        End Property

        Public Property MarkerBorderWidth As Integer
            Get
                Return mMarkerBorderWidth
            End Get
            Set(ByVal value As Integer)
                If value < 0 Then Throw New ArgumentOutOfRangeException("value")
                SetValue(mMarkerBorderWidth, value)
            End Set
        End Property

        Public Property XAxisType As AxisType
            Get
                Return mXAxisType
            End Get
            Set(ByVal value As AxisType)
                SetValue(mXAxisType, value)
            End Set
        End Property

        Public Property YAxisType As AxisType
            Get
                Return mYAxisType
            End Get
            Set(ByVal value As AxisType)
                SetValue(mYAxisType, value)
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return mEnabled
            End Get
            Set(ByVal value As Boolean)
                SetValue(mEnabled, value)
            End Set
        End Property

        Public Property IsVisibleInLegend As Boolean
            Get
                Return mIsVisibleInLegend
            End Get
            Set(ByVal value As Boolean)
                SetValue(mIsVisibleInLegend, value)
            End Set
        End Property

        Public Property Font As Font
            Get
                Return mFont
            End Get
            Set(ByVal value As Font)
                SetValue(mFont, value)
            End Set
        End Property

        Public Property YValuesPerPoint As Integer
            Get
                Return mYValuesPerPoint
            End Get
            Set(ByVal value As Integer)
                ' The stub only rejects values below 1, unlike the library's
                ' Series.YValuesPerPoint, which also throws ArgumentOutOfRangeException for values
                ' above 32.
                If value < 1 Then Throw New ArgumentOutOfRangeException("value")
                SetValue(mYValuesPerPoint, value)
            End Set
        End Property

        ''' <summary>Kept as given ("Name=Value, ..."); the drawing does not use it.</summary>
        Public Property CustomProperties As String
            Get
                Return mCustomProperties
            End Get
            Set(ByVal value As String)
                If value Is Nothing Then value = ""
                SetValue(mCustomProperties, value)
            End Set
        End Property
    End Class

    ''' <summary>How empty points of a series look (kept only).</summary>
    Public Class DataPointCustomProperties
        Inherits ChartElement

        Private mBorderWidth As Integer = 1

        Friend Sub New(ByVal owner As Series)
            Me.Owner = owner
        End Sub

        Public Property BorderWidth As Integer
            Get
                Return mBorderWidth
            End Get
            Set(ByVal value As Integer)
                If value < 0 Then Throw New ArgumentOutOfRangeException("value")
                SetValue(mBorderWidth, value)
            End Set
        End Property
    End Class

    ''' <summary>One point: its X value and its Y values (YValues(0) is the one plotted).</summary>
    Public Class DataPoint
        Inherits ChartElement

        Private mXValue As Double
        Private mYValues As Double()
        ' A point given Nothing or DBNull as Y value is kept with Y = 0 but not drawn.
        Friend IsEmpty As Boolean
        ' A point given a text as X value is kept with X = 0 and placed by its index.
        Friend AxisLabel As String = ""

        Friend Sub New()
            mYValues = New Double() {0.0}
        End Sub

        Public Property XValue As Double
            Get
                Return mXValue
            End Get
            Set(ByVal value As Double)
                SetValue(mXValue, value)
            End Set
        End Property

        Public Property YValues As Double()
            Get
                Return mYValues
            End Get
            Set(ByVal value As Double())
                If value Is Nothing Then value = New Double() {0.0}
                SetValue(mYValues, value)
            End Set
        End Property
    End Class

    ''' <summary>The points of a series, in the order they were added.</summary>
    Public Class DataPointCollection
        Inherits Collection(Of DataPoint)

        Private ReadOnly mSeries As Series

        Friend Sub New(ByVal owner As Series)
            mSeries = owner
        End Sub

        ''' <summary>
        ''' Appends a point and returns its index. Numbers (and dates) are taken as they are; a text
        ''' X value becomes the point's label with X = 0, a text Y value is read as a number.
        ''' </summary>
        Public Function AddXY(ByVal xValue As Object, ByVal ParamArray yValue As Object()) As Integer
            If yValue Is Nothing OrElse yValue.Length = 0 Then Throw New ArgumentOutOfRangeException("yValue", "At least one Y value is needed.")
            Dim p As New DataPoint()
            Dim x As Double = 0
            If TypeOf xValue Is String Then
                p.AxisLabel = DirectCast(xValue, String)
            ElseIf TypeOf xValue Is DateTime Then
                x = DirectCast(xValue, DateTime).ToOADate()
            ElseIf xValue IsNot Nothing AndAlso Not TypeOf xValue Is DBNull Then
                x = Convert.ToDouble(xValue, Globalization.CultureInfo.CurrentCulture)
            End If
            Dim n As Integer = Math.Max(yValue.Length, mSeries.YValuesPerPoint)
            Dim y(n - 1) As Double
            For i As Integer = 0 To yValue.Length - 1
                Dim v As Object = yValue(i)
                If v Is Nothing OrElse TypeOf v Is DBNull Then
                    p.IsEmpty = True
                ElseIf TypeOf v Is DateTime Then
                    y(i) = DirectCast(v, DateTime).ToOADate()
                Else
                    y(i) = Convert.ToDouble(v, Globalization.CultureInfo.CurrentCulture)
                End If
            Next
            p.XValue = x
            p.YValues = y
            Add(p)
            Return Count - 1
        End Function

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As DataPoint)
            If item Is Nothing Then Throw New ArgumentNullException("item")
            MyBase.InsertItem(index, item)
            item.Owner = mSeries
            mSeries.Changed()
        End Sub

        Protected Overrides Sub SetItem(ByVal index As Integer, ByVal item As DataPoint)
            If item Is Nothing Then Throw New ArgumentNullException("item")
            Items(index).Owner = Nothing
            MyBase.SetItem(index, item)
            item.Owner = mSeries
            mSeries.Changed()
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            Items(index).Owner = Nothing
            MyBase.RemoveItem(index)
            mSeries.Changed()
        End Sub

        Protected Overrides Sub ClearItems()
            For Each p As DataPoint In Items
                p.Owner = Nothing
            Next
            MyBase.ClearItems()
            mSeries.Changed()
        End Sub
    End Class

End Namespace
