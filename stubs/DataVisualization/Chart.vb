' Stands in for System.Windows.Forms.DataVisualization.Charting on Mono (whose own Chart throws
' NotImplementedException once a ChartArea is added): the Chart control, which lays out its areas
' and draws axes, grid and series on its own surface.
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Linq

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Private Const Tick As Single = 4
        Private Shared ReadOnly BrightColors As Color() = {Color.Blue, Color.Red, Color.Green, Color.Orange, Color.Purple, Color.Teal, Color.Brown, Color.Magenta}
        ''' <summary>
        ''' The stub starts on Bright, unlike the library Chart, whose default palette is
        ''' BrightPastel.
        ''' </summary>
        Private _palette As ChartColorPalette = ChartColorPalette.Bright
        Private _initializing, _laidOut As Boolean

        Public ReadOnly Property ChartAreas As ChartAreaCollection
        Public ReadOnly Property Series As SeriesCollection

        Public Sub New()
            ChartAreas = New ChartAreaCollection(Me)
            Series = New SeriesCollection(Me)
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
            BackColor = Color.White
        End Sub

        ''' <summary>Colours for series whose Color is empty: Bright cycles a set of strong colours, None uses ForeColor.</summary>
        Public Property Palette As ChartColorPalette
            Get
                Return _palette
            End Get
            Set(value As ChartColorPalette)
                _palette = value : Changed()
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _initializing = False
            Changed()
        End Sub

        ''' <summary>Called by every element on change: the layout is redone and the chart repainted.</summary>
        Friend Sub Changed()
            _laidOut = False
            If Not _initializing Then Invalidate()
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            _laidOut = False
            MyBase.OnResize(e)
        End Sub

        Protected Overrides Sub OnFontChanged(e As EventArgs)
            _laidOut = False
            MyBase.OnFontChanged(e)
        End Sub

        ''' <summary>Lays the chart out with a scratch surface when it has not been painted since the last change.</summary>
        Friend Sub EnsureLayout()
            If _laidOut Then Return
            Using bmp As New Bitmap(1, 1), g = Graphics.FromImage(bmp)
                DoLayout(g)
            End Using
        End Sub

        Private Function AreaOf(s As Series) As ChartArea
            For Each a In ChartAreas
                If a.Name = s.ChartArea Then Return a
            Next
            ' A series naming an area that does not exist is drawn in the first area here, unlike
            ' the library Chart, which raises an error for an unknown chart area.
            Return If(ChartAreas.Count > 0, ChartAreas(0), Nothing)
        End Function

        ''' <summary>Areas are stacked top to bottom, each taking an equal share of the height.</summary>
        Private Sub DoLayout(g As Graphics)
            Dim n = ChartAreas.Count
            For i = 0 To n - 1
                Dim h = CSng(ClientSize.Height / n)
                LayoutArea(g, ChartAreas(i), New RectangleF(0, i * h, ClientSize.Width, h))
            Next
            _laidOut = True
        End Sub

        ''' <summary>
        ''' Reserves room for labels and titles around the plot, then scales each axis to its data or
        ''' its set limits. Y labels need the Y scale, which needs only the height, so Y is done first.
        ''' </summary>
        Private Sub LayoutArea(g As Graphics, a As ChartArea, b As RectangleF)
            Dim list = Series.Where(Function(s) AreaOf(s) Is a).ToList
            Dim prim = list.Where(Function(s) s.YAxisType = AxisType.Primary), sec = list.Where(Function(s) s.YAxisType = AxisType.Secondary)
            Dim fh = Font.GetHeight(g)
            a.AxisX.Decide(True) : a.AxisY.Decide(True) : a.AxisY2.Decide(sec.Any)
            For Each ax In {a.AxisX, a.AxisY, a.AxisY2}
                ax.TitleSize = If(ax.Shown AndAlso ax.Title <> "", g.MeasureString(ax.Title, Font, CInt(If(ax.Kind = 0, b.Width, b.Height))).Height + 2, 0)
            Next
            Dim top = b.Top + fh, bottom = b.Bottom - fh / 2
            If a.AxisX.Shown Then bottom -= Tick + fh + a.AxisX.TitleSize
            bottom = Math.Max(bottom, top + 1)
            a.AxisY.Scale(prim.SelectMany(Function(s) s.Points.Ys), bottom - top, 40)
            a.AxisY2.Scale(sec.SelectMany(Function(s) s.Points.Ys), bottom - top, 40)
            Dim left = b.Left + fh / 2, right = b.Right - fh / 2
            If a.AxisY.Shown Then left += Tick + 2 + LabelWidth(g, a.AxisY) + a.AxisY.TitleSize
            If a.AxisY2.Shown Then right -= Tick + 2 + LabelWidth(g, a.AxisY2) + a.AxisY2.TitleSize Else right -= fh * 2
            right = Math.Max(right, left + 1)
            a.AxisX.Scale(list.SelectMany(Function(s) s.Points.Xs), right - left, 80)
            a.AxisX.P0 = left : a.AxisX.P1 = right
            For Each ax In {a.AxisY, a.AxisY2}
                ax.P0 = bottom : ax.P1 = top
            Next
            a.Bounds = b
            a.Plot = RectangleF.FromLTRB(left, top, right, bottom)
        End Sub

        Private Function LabelWidth(g As Graphics, ax As Axis) As Single
            Dim w As Single = 0
            For Each v In ax.Steps(1)
                w = Math.Max(w, g.MeasureString(ax.Label(v), Font).Width)
            Next
            Return w
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g = e.Graphics
            DoLayout(g)
            g.SmoothingMode = SmoothingMode.AntiAlias
            For Each a In ChartAreas
                DrawArea(g, a)
            Next
            For i = 0 To Series.Count - 1
                DrawSeries(g, Series(i), i)
            Next
        End Sub

        Private Sub DrawArea(g As Graphics, a As ChartArea)
            Using minor As New Pen(Color.FromArgb(232, 232, 232)), major As New Pen(Color.FromArgb(192, 192, 192)), line As New Pen(ForeColor), text As New SolidBrush(ForeColor)
                For Each ax In {a.AxisX, a.AxisY}
                    If Not ax.Shown Then Continue For
                    If ax.MinorGrid.Enabled Then
                        For Each v In ax.Steps(5)
                            GridLine(g, minor, ax, v, a.Plot)
                        Next
                    End If
                    For Each v In ax.Steps(1)
                        GridLine(g, major, ax, v, a.Plot)
                    Next
                Next
                For Each ax In {a.AxisX, a.AxisY, a.AxisY2}
                    If ax.Shown Then DrawAxis(g, ax, a, line, text)
                Next
            End Using
        End Sub

        Private Shared Sub GridLine(g As Graphics, pen As Pen, ax As Axis, v As Double, p As RectangleF)
            Dim q = CSng(ax.Px(v))
            If ax.Kind = 0 Then g.DrawLine(pen, q, p.Top, q, p.Bottom) Else g.DrawLine(pen, p.Left, q, p.Right, q)
        End Sub

        ''' <summary>Axis line, ticks, labels and title; X below the plot, Y on its left, Y2 on its right.</summary>
        Private Sub DrawAxis(g As Graphics, ax As Axis, a As ChartArea, pen As Pen, brush As Brush)
            Dim p = a.Plot, b = a.Bounds, fh = Font.GetHeight(g)
            Using sf As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Near}
                If ax.Kind = 0 Then
                    g.DrawLine(pen, p.Left, p.Bottom, p.Right, p.Bottom)
                    For Each v In ax.Steps(1)
                        Dim x = CSng(ax.Px(v))
                        g.DrawLine(pen, x, p.Bottom, x, p.Bottom + Tick)
                        g.DrawString(ax.Label(v), Font, brush, x, p.Bottom + Tick, sf)
                    Next
                    If ax.TitleSize > 0 Then g.DrawString(ax.Title, Font, brush, New RectangleF(b.Left, p.Bottom + Tick + fh, b.Width, ax.TitleSize), sf)
                    Return
                End If
                Dim side = If(ax.Kind = 1, p.Left, p.Right), dir = If(ax.Kind = 1, -1, 1)
                g.DrawLine(pen, side, p.Top, side, p.Bottom)
                sf.LineAlignment = StringAlignment.Center
                sf.Alignment = If(ax.Kind = 1, StringAlignment.Far, StringAlignment.Near)
                For Each v In ax.Steps(1)
                    Dim y = CSng(ax.Px(v))
                    g.DrawLine(pen, side, y, side + dir * Tick, y)
                    g.DrawString(ax.Label(v), Font, brush, side + dir * (Tick + 1), y, sf)
                Next
                If ax.TitleSize = 0 Then Return
                sf.Alignment = StringAlignment.Center
                Dim cx = If(ax.Kind = 1, b.Left + fh / 2 + ax.TitleSize / 2, b.Right - fh / 2 - ax.TitleSize / 2)
                Dim state = g.Save()
                g.TranslateTransform(cx, p.Top + p.Height / 2)
                g.RotateTransform(-90)
                g.DrawString(ax.Title, Font, brush, New RectangleF(-b.Height / 2, -ax.TitleSize / 2, b.Height, ax.TitleSize), sf)
                g.Restore(state)
            End Using
        End Sub

        ''' <summary>Line and FastLine join the points, Spline draws a smooth curve through them, Point draws markers only (a circle when none is set).</summary>
        Private Sub DrawSeries(g As Graphics, s As Series, index As Integer)
            Dim a = AreaOf(s)
            If a Is Nothing Then Return
            Dim ax = a.AxisX, ay = a.YAxisOf(s), pts As New List(Of PointF)
            For i = 0 To s.Points.Xs.Count - 1
                Dim x = s.Points.Xs(i), y = s.Points.Ys(i)
                If Not (Double.IsNaN(x) OrElse Double.IsNaN(y)) Then pts.Add(New PointF(Clamp(ax.Px(x)), Clamp(ay.Px(y))))
            Next
            Dim col = If(Not s.Color.IsEmpty, s.Color, If(_palette = ChartColorPalette.None, ForeColor, BrightColors(index Mod BrightColors.Length)))
            Dim state = g.Save()
            g.SetClip(RectangleF.Inflate(a.Plot, 1, 1))
            Using pen As New Pen(col, Math.Max(1, s.BorderWidth)) With {.LineJoin = LineJoin.Round}, fill As New SolidBrush(col)
                If pts.Count > 1 Then
                    ' Only Line, FastLine and Spline draw a line in this stub, and Point draws
                    ' markers only. Every other chart type, such as Column, Bar or Area, draws
                    ' nothing here, unlike the library Chart, which draws each of them.
                    Select Case s.ChartType
                        Case SeriesChartType.Line, SeriesChartType.FastLine : g.DrawLines(pen, pts.ToArray)
                        Case SeriesChartType.Spline : g.DrawCurve(pen, pts.ToArray, 0.5F)
                    End Select
                End If
                Dim marker = s.MarkerStyle
                If marker = MarkerStyle.None AndAlso s.ChartType = SeriesChartType.Point Then marker = MarkerStyle.Circle
                ' Circle is the only marker style drawn in this stub. Square, Diamond, Triangle,
                ' Cross and Star draw nothing, unlike the library Chart, which draws those shapes.
                If marker = MarkerStyle.Circle Then
                    Dim r = s.MarkerSize / 2.0F
                    For Each q In pts
                        g.FillEllipse(fill, q.X - r, q.Y - r, 2 * r, 2 * r)
                    Next
                End If
            End Using
            g.Restore(state)
        End Sub

        ''' <summary>Keeps far off-scale points within what GDI+ can draw; the clip hides them anyway.</summary>
        Private Shared Function Clamp(v As Double) As Single
            Return CSng(Math.Max(-100000.0, Math.Min(100000.0, v)))
        End Function

    End Class

End Namespace
