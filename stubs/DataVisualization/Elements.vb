' Stands in for System.Windows.Forms.DataVisualization.Charting on Mono (whose own Chart throws
' NotImplementedException once a ChartArea is added): chart areas, axes, series, their
' collections and enumerations, limited to the members SOLVEVIK calls.
Imports System.Collections.Generic
Imports System.Collections.ObjectModel
Imports System.Drawing

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Enum SeriesChartType
        Point
        Line
        Spline
        FastLine
    End Enum

    Public Enum ChartValueType
        Auto
        [Double]
        Int32
    End Enum

    Public Enum MarkerStyle
        None
        Circle
    End Enum

    Public Enum AxisType
        Primary
        Secondary
    End Enum

    Public Enum AxisEnabled
        Auto
        [True]
        [False]
    End Enum

    Public Enum ChartColorPalette
        None
        Bright
    End Enum

    ''' <summary>A named part of a chart; any change to it asks the owning chart to redraw.</summary>
    Public MustInherit Class ChartElement
        Friend Owner As Chart
        Public Property Name As String = ""

        Friend Sub Touch()
            If Owner IsNot Nothing Then Owner.Changed()
        End Sub
    End Class

    ''' <summary>Elements by position (from Collection) and by name; names are unique.</summary>
    Public Class ChartElementCollection(Of T As ChartElement)
        Inherits Collection(Of T)
        Private ReadOnly _chart As Chart

        Friend Sub New(chart As Chart)
            _chart = chart
        End Sub

        Default Public Overloads ReadOnly Property Item(name As String) As T
            Get
                For Each e In Me
                    If e.Name = name Then Return e
                Next
                Throw New ArgumentException("No chart element named '" & name & "'.")
            End Get
        End Property

        Protected Overrides Sub InsertItem(index As Integer, item As T)
            For Each e In Me
                If e.Name = item.Name Then Throw New ArgumentException("A chart element named '" & item.Name & "' already exists.")
            Next
            item.Owner = _chart
            MyBase.InsertItem(index, item)
            _chart.Changed()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Me(index).Owner = Nothing
            MyBase.RemoveItem(index)
            _chart.Changed()
        End Sub

        Protected Overrides Sub ClearItems()
            For Each e In Me
                e.Owner = Nothing
            Next
            MyBase.ClearItems()
            _chart.Changed()
        End Sub
    End Class

    Public Class ChartAreaCollection
        Inherits ChartElementCollection(Of ChartArea)
        Friend Sub New(chart As Chart)
            MyBase.New(chart)
        End Sub
    End Class

    Public Class SeriesCollection
        Inherits ChartElementCollection(Of Series)
        Friend Sub New(chart As Chart)
            MyBase.New(chart)
        End Sub

        Public Overloads Function Add(name As String) As Series
            Dim s As New Series With {.Name = name}
            Add(s)
            Return s
        End Function
    End Class

    Public Class ChartArea
        Inherits ChartElement
        Public ReadOnly Property AxisX As Axis
        Public ReadOnly Property AxisY As Axis
        Public ReadOnly Property AxisY2 As Axis
        ''' <summary>The area's share of the chart and its plotting rectangle, from the last layout, in chart pixels.</summary>
        Friend Bounds, Plot As RectangleF

        Public Sub New()
            AxisX = New Axis(Me, 0)
            AxisY = New Axis(Me, 1)
            AxisY2 = New Axis(Me, 2)
        End Sub

        Friend Function YAxisOf(s As Series) As Axis
            Return If(s.YAxisType = AxisType.Secondary, AxisY2, AxisY)
        End Function
    End Class

    Public Class Grid
        Private ReadOnly _axis As Axis
        Private _enabled As Boolean

        Friend Sub New(axis As Axis)
            _axis = axis
        End Sub

        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                _enabled = value : _axis.Area.Touch()
            End Set
        End Property
    End Class

    ''' <summary>
    ''' One axis of an area. Kind 0 is X (left to right), 1 is Y (left side) and 2 is Y2 (right side),
    ''' both bottom to top. An unset Minimum or Maximum (NaN) is taken from the data at layout.
    ''' </summary>
    Public Class Axis
        Friend ReadOnly Area As ChartArea
        Friend ReadOnly Kind As Integer
        Private _min As Double = Double.NaN, _max As Double = Double.NaN
        Private _title As String = ""
        Private _enabled As AxisEnabled = AxisEnabled.Auto
        ' Result of the layout: shown range, label step, pixels of Lo and Hi, visibility.
        Friend Lo As Double = 0, Hi As Double = 100, Interval As Double = 10
        Friend P0 As Double, P1 As Double = 1
        Friend Shown As Boolean, TitleSize As Single
        Public ReadOnly Property MinorGrid As Grid

        Friend Sub New(area As ChartArea, kind As Integer)
            Me.Area = area : Me.Kind = kind
            MinorGrid = New Grid(Me)
        End Sub

        Public Property Minimum As Double
            Get
                If Double.IsNaN(_min) AndAlso Not Laid() Then Return Double.NaN
                Return If(Double.IsNaN(_min), Lo, _min)
            End Get
            Set(value As Double)
                _min = value : Area.Touch()
            End Set
        End Property

        Public Property Maximum As Double
            Get
                If Double.IsNaN(_max) AndAlso Not Laid() Then Return Double.NaN
                Return If(Double.IsNaN(_max), Hi, _max)
            End Get
            Set(value As Double)
                _max = value : Area.Touch()
            End Set
        End Property

        Public Property Title As String
            Get
                Return _title
            End Get
            Set(value As String)
                _title = If(value, "") : Area.Touch()
            End Set
        End Property

        Public Property Enabled As AxisEnabled
            Get
                Return _enabled
            End Get
            Set(value As AxisEnabled)
                _enabled = value : Area.Touch()
            End Set
        End Property

        ''' <summary>Makes sure the owning chart has a current layout; False when the area is on no chart.</summary>
        Private Function Laid() As Boolean
            If Area.Owner Is Nothing Then Return False
            Area.Owner.EnsureLayout()
            Return True
        End Function

        Public Function ValueToPixelPosition(value As Double) As Double
            If Not Laid() Then Throw New InvalidOperationException("The chart area belongs to no chart.")
            Return Px(value)
        End Function

        ''' <summary>The linear mapping used for drawing; PixelPositionToValue is its inverse.</summary>
        Friend Function Px(value As Double) As Double
            Return P0 + (value - Lo) / (Hi - Lo) * (P1 - P0)
        End Function

        Public Function PixelPositionToValue(position As Double) As Double
            If Not Laid() Then Throw New InvalidOperationException("The chart area belongs to no chart.")
            Return Lo + (position - P0) / (P1 - P0) * (Hi - Lo)
        End Function

        ''' <summary>Whether the axis is drawn: Auto shows the primary axes always, Y2 only when a series uses it.</summary>
        Friend Sub Decide(used As Boolean)
            Shown = _enabled = AxisEnabled.True OrElse (_enabled = AxisEnabled.Auto AndAlso (Kind < 2 OrElse used))
        End Sub

        ''' <summary>
        ''' Sets Lo, Hi and Interval from the set limits or the range of the data values, aiming at
        ''' one label per spacing pixels over lengthPx.
        ''' </summary>
        Friend Sub Scale(values As IEnumerable(Of Double), lengthPx As Double, spacing As Double)
            Dim dataLo = Double.MaxValue, dataHi = Double.MinValue
            For Each v In values
                If Not Double.IsNaN(v) Then dataLo = Math.Min(dataLo, v) : dataHi = Math.Max(dataHi, v)
            Next
            If dataLo > dataHi Then dataLo = 0 : dataHi = 100
            If Kind > 0 Then dataLo = Math.Min(dataLo, 0) : dataHi = Math.Max(dataHi, 0) ' auto Y scales include zero
            Dim a = If(Double.IsNaN(_min), dataLo, _min), z = If(Double.IsNaN(_max), dataHi, _max)
            If z <= a Then
                If Double.IsNaN(_max) OrElse Not Double.IsNaN(_min) Then z = a + If(a = 0, 1, Math.Abs(a) / 10) Else a = z - If(z = 0, 1, Math.Abs(z) / 10)
            End If
            Dim raw = (z - a) / Math.Max(1, Math.Floor(lengthPx / spacing))
            Dim p = Math.Pow(10, Math.Floor(Math.Log10(raw)))
            Interval = If(raw <= p, p, If(raw <= 2 * p, 2 * p, If(raw <= 5 * p, 5 * p, 10 * p)))
            If Double.IsNaN(_min) Then a = Math.Floor(a / Interval) * Interval
            If Double.IsNaN(_max) Then z = Math.Ceiling(z / Interval) * Interval
            Lo = a : Hi = z
        End Sub

        ''' <summary>Values of the labels (divisions = 1) or of the minor grid lines (divisions = 5) within Lo..Hi.</summary>
        Friend Iterator Function Steps(divisions As Integer) As IEnumerable(Of Double)
            Dim st = Interval / divisions
            For k = Math.Ceiling(Lo / st - 0.000001) To Math.Floor(Hi / st + 0.000001)
                Yield k * st
            Next
        End Function

        Friend Function Label(value As Double) As String
            Dim decimals = CInt(Math.Max(0, Math.Min(15, -Math.Floor(Math.Log10(Interval)))))
            Return Math.Round(value, decimals).ToString()
        End Function
    End Class

    Public Class Series
        Inherits ChartElement
        Private _area As String = ""
        Private _type As SeriesChartType = SeriesChartType.Line
        Private _width As Integer = 1
        Private _color As Color = Color.Empty
        Private _markerSize As Integer = 5
        Private _marker As MarkerStyle = MarkerStyle.None
        Private _yAxis As AxisType = AxisType.Primary
        Public Property IsVisibleInLegend As Boolean = True
        Public Property XValueType As ChartValueType
        Public Property YValueType As ChartValueType
        Public ReadOnly Property Points As DataPointCollection

        Public Sub New()
            Points = New DataPointCollection(Me)
        End Sub

        ''' <summary>Name of the area the series is drawn in; an unknown name means the first area.</summary>
        Public Property ChartArea As String
            Get
                Return _area
            End Get
            Set(value As String)
                _area = value : Touch()
            End Set
        End Property

        Public Property ChartType As SeriesChartType
            Get
                Return _type
            End Get
            Set(value As SeriesChartType)
                _type = value : Touch()
            End Set
        End Property

        Public Property BorderWidth As Integer
            Get
                Return _width
            End Get
            Set(value As Integer)
                _width = value : Touch()
            End Set
        End Property

        ''' <summary>Empty means the chart's palette colour for the series' position.</summary>
        Public Property Color As Color
            Get
                Return _color
            End Get
            Set(value As Color)
                _color = value : Touch()
            End Set
        End Property

        Public Property MarkerSize As Integer
            Get
                Return _markerSize
            End Get
            Set(value As Integer)
                _markerSize = value : Touch()
            End Set
        End Property

        Public Property MarkerStyle As MarkerStyle
            Get
                Return _marker
            End Get
            Set(value As MarkerStyle)
                _marker = value : Touch()
            End Set
        End Property

        Public Property YAxisType As AxisType
            Get
                Return _yAxis
            End Get
            Set(value As AxisType)
                _yAxis = value : Touch()
            End Set
        End Property
    End Class

    ''' <summary>The points of a series, kept as X and Y values; a Nothing or DBNull value is stored as NaN and not drawn.</summary>
    Public Class DataPointCollection
        Private ReadOnly _series As Series
        Friend ReadOnly Xs As New List(Of Double), Ys As New List(Of Double)

        Friend Sub New(series As Series)
            _series = series
        End Sub

        Public Function AddXY(xValue As Object, yValue As Object) As Integer
            Xs.Add(ToDouble(xValue)) : Ys.Add(ToDouble(yValue))
            _series.Touch()
            Return Xs.Count - 1
        End Function

        Private Shared Function ToDouble(v As Object) As Double
            If v Is Nothing OrElse IsDBNull(v) Then Return Double.NaN
            Return CDbl(v)
        End Function
    End Class

End Namespace
