' Stand-in for the chart of System.Windows.Forms.DataVisualization, which Mono cannot make (its
' BeginInit, EndInit and HitTest throw NotImplementedException). It holds only the members that Form1
' uses: a line chart in its first chart area, drawn with gridlines, axis values, titles and point
' markers, and a hit test on the plotted points.
Imports System.Collections.ObjectModel
Imports System.ComponentModel

Namespace Global.System.Windows.Forms.DataVisualization.Charting

    Public Enum AxisEnabled
        Auto
        [True]
        [False]
    End Enum

    Public Enum SeriesChartType
        Line
    End Enum

    Public Enum MarkerStyle
        None
        Circle
        Cross
    End Enum

    Public MustInherit Class ChartElement
        Friend Parent As Object

        ' Repaints the chart that holds owner, once owner is on one.
        Friend Shared Sub Redraw(owner As Object)
            Do While TypeOf owner Is ChartElement
                owner = DirectCast(owner, ChartElement).Parent
            Loop
            If owner IsNot Nothing Then DirectCast(owner, Chart).Invalidate()
        End Sub
    End Class

    Public Class ChartElementCollection(Of T As ChartElement)
        Inherits Collection(Of T)
        Private ReadOnly owner As Object

        Friend Sub New(owner As Object)
            Me.owner = owner
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As T)
            item.Parent = owner
            MyBase.InsertItem(index, item)
            ChartElement.Redraw(owner)
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            ChartElement.Redraw(owner)
        End Sub
    End Class

    Public Class DataPointCollection
        Inherits ChartElementCollection(Of DataPoint)

        Friend Sub New(series As Series)
            MyBase.New(series)
        End Sub

        Public Sub AddXY(xValue As Double, yValue As Double)
            Add(New DataPoint(xValue, yValue))
        End Sub
    End Class

    Public Class DataPoint
        Inherits ChartElement
        Private markerStyleValue As MarkerStyle

        Public Sub New(xValue As Double, yValue As Double)
            Me.XValue = xValue
            YValues = New Double() {yValue}
        End Sub

        Public Property XValue As Double
        Public Property YValues As Double()

        Public Property MarkerStyle As MarkerStyle
            Get
                Return markerStyleValue
            End Get
            Set(value As MarkerStyle)
                markerStyleValue = value
                Redraw(Me)
            End Set
        End Property
    End Class

    Public Class Series
        Inherits ChartElement

        Public Sub New()
            Points = New DataPointCollection(Me)
        End Sub

        Public Property BorderWidth As Integer = 1
        Public Property ChartArea As String = ""
        ''' <summary>
        ''' ChartType and ChartArea are stored but never read when drawing. Every series is drawn as
        ''' a line in the first chart area, whereas the library draws each series by its own chart
        ''' type and in its own area.
        ''' </summary>
        Public Property ChartType As SeriesChartType
        Public Property MarkerColor As Color = Color.Red
        Public Property MarkerSize As Integer = 5
        Public Property Name As String = ""
        Public ReadOnly Property Points As DataPointCollection
    End Class

    Public Class Axis
        Inherits ChartElement
        Private enabledValue As AxisEnabled
        ''' <summary>
        ''' An Interval of 0 gives no gridlines or axis values here (see Gridlines), whereas in the
        ''' library 0 means the interval is chosen automatically.
        ''' </summary>
        Private intervalValue As Double
        ''' <summary>
        ''' Minimum and Maximum start at 0 here, while the library starts them at NaN and takes the
        ''' range from the data. With both at 0, Fraction puts every value at the axis's start.
        ''' </summary>
        Private minimumValue As Double
        Private maximumValue As Double
        Private titleValue As String = ""

        Public Property Enabled As AxisEnabled
            Get
                Return enabledValue
            End Get
            Set(value As AxisEnabled)
                enabledValue = value
                Redraw(Me)
            End Set
        End Property

        Public Property Interval As Double
            Get
                Return intervalValue
            End Get
            Set(value As Double)
                intervalValue = value
                Redraw(Me)
            End Set
        End Property

        Public Property Minimum As Double
            Get
                Return minimumValue
            End Get
            Set(value As Double)
                minimumValue = value
                Redraw(Me)
            End Set
        End Property

        Public Property Maximum As Double
            Get
                Return maximumValue
            End Get
            Set(value As Double)
                maximumValue = value
                Redraw(Me)
            End Set
        End Property

        Public Property Title As String
            Get
                Return titleValue
            End Get
            Set(value As String)
                titleValue = value
                Redraw(Me)
            End Set
        End Property

        ' The share of the axis, from Minimum (0) to Maximum (1), at which value lies.
        Friend Function Fraction(value As Double) As Double
            If Maximum <= Minimum Then Return 0
            Return (value - Minimum) / (Maximum - Minimum)
        End Function

        ' The values at which gridlines stand: every Interval from Minimum to Maximum.
        Friend Iterator Function Gridlines() As IEnumerable(Of Double)
            If Enabled = AxisEnabled.False Or Interval <= 0 Then Return
            Dim i As Integer = 0
            Do While Minimum + i * Interval <= Maximum + Interval / 1000
                Yield Minimum + i * Interval
                i += 1
            Loop
        End Function
    End Class

    Public Class ChartArea
        Inherits ChartElement

        Public Sub New()
            AxisX = New Axis With {.Parent = Me}
            AxisY = New Axis With {.Parent = Me}
        End Sub

        Public Property Name As String = ""
        Public ReadOnly Property AxisX As Axis
        Public ReadOnly Property AxisY As Axis
    End Class

    Public Class HitTestResult
        Friend Sub New(pointIndex As Integer)
            Me.PointIndex = pointIndex
        End Sub

        ' The index of the point hit in the first series, or -1 when no point was hit.
        Public ReadOnly Property PointIndex As Integer
    End Class

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        ' How far from a drawn point, in pixels, a click still hits it.
        Private Const HitRadius As Double = 5

        Public Sub New()
            ChartAreas = New ChartElementCollection(Of ChartArea)(Me)
            Series = New ChartElementCollection(Of Series)(Me)
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
            BackColor = Color.White
        End Sub

        Public ReadOnly Property ChartAreas As ChartElementCollection(Of ChartArea)
        Public ReadOnly Property Series As ChartElementCollection(Of Series)

        ' The designer's settings need no deferral: every change repaints.
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ' The plot area, with room on the left for the Y values and title, and below for the X ones.
        Friend Function PlotArea() As Rectangle
            Return Rectangle.FromLTRB(70, 10, Math.Max(71, Width - 20), Math.Max(11, Height - 45))
        End Function

        ' The pixel at which the value (x, y) of the first chart area is drawn.
        Friend Function PixelOf(x As Double, y As Double) As PointF
            Dim plot As Rectangle = PlotArea()
            Return New PointF(CSng(plot.Left + plot.Width * ChartAreas(0).AxisX.Fraction(x)),
                              CSng(plot.Bottom - plot.Height * ChartAreas(0).AxisY.Fraction(y)))
        End Function

        ''' <summary>
        ''' Only the first series is searched here, for the nearest point centre within HitRadius
        ''' pixels. The library's HitTest looks at every series and also reports which kind of
        ''' element was hit.
        ''' </summary>
        Public Function HitTest(x As Integer, y As Integer) As HitTestResult
            Dim nearest As Integer = -1
            Dim best As Double = HitRadius
            If ChartAreas.Count > 0 And Series.Count > 0 Then
                For i As Integer = 0 To Series(0).Points.Count - 1
                    Dim point As PointF = PixelOf(Series(0).Points(i).XValue, Series(0).Points(i).YValues(0))
                    Dim distance As Double = Math.Sqrt((point.X - x) ^ 2 + (point.Y - y) ^ 2)
                    If distance <= best Then
                        best = distance
                        nearest = i
                    End If
                Next
            End If
            Return New HitTestResult(nearest)
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If ChartAreas.Count = 0 Then Return
            Dim g As Graphics = e.Graphics
            Dim plot As Rectangle = PlotArea()
            Dim area As ChartArea = ChartAreas(0)
            Dim centred As New StringFormat With {.Alignment = StringAlignment.Center}
            Dim rightAligned As New StringFormat With {.Alignment = StringAlignment.Far, .LineAlignment = StringAlignment.Center}

            For Each value As Double In area.AxisX.Gridlines()
                Dim x As Single = PixelOf(value, 0).X
                g.DrawLine(Pens.LightGray, x, plot.Top, x, plot.Bottom)
                g.DrawString(value.ToString("0.###"), Font, Brushes.Black, x, plot.Bottom + 3, centred)
            Next
            For Each value As Double In area.AxisY.Gridlines()
                Dim y As Single = PixelOf(0, value).Y
                g.DrawLine(Pens.LightGray, plot.Left, y, plot.Right, y)
                g.DrawString(value.ToString("0.###"), Font, Brushes.Black, plot.Left - 3, y, rightAligned)
            Next
            g.DrawRectangle(Pens.Black, plot)
            g.DrawString(area.AxisX.Title, Font, Brushes.Black, plot.Left + plot.Width \ 2, plot.Bottom + 22, centred)
            g.TranslateTransform(8, plot.Top + plot.Height \ 2)
            g.RotateTransform(-90)
            g.DrawString(area.AxisY.Title, Font, Brushes.Black, 0, 0, centred)
            g.ResetTransform()

            g.SetClip(plot)
            For Each line As Series In Series
                Dim points As PointF() = line.Points.Select(Function(p) PixelOf(p.XValue, p.YValues(0))).ToArray()
                If points.Length > 1 Then
                    Using pen As New Pen(Color.Blue, line.BorderWidth)
                        g.DrawLines(pen, points)
                    End Using
                End If
                Using pen As New Pen(line.MarkerColor, 2), brush As New SolidBrush(line.MarkerColor)
                    Dim half As Single = line.MarkerSize / 2.0F
                    For i As Integer = 0 To points.Length - 1
                        Dim p As PointF = points(i)
                        Select Case line.Points(i).MarkerStyle
                            Case MarkerStyle.Circle
                                g.FillEllipse(brush, p.X - half, p.Y - half, line.MarkerSize, line.MarkerSize)
                            Case MarkerStyle.Cross
                                g.DrawLine(pen, p.X - half, p.Y - half, p.X + half, p.Y + half)
                                g.DrawLine(pen, p.X - half, p.Y + half, p.X + half, p.Y - half)
                        End Select
                    Next
                End Using
            Next
        End Sub
    End Class

End Namespace
