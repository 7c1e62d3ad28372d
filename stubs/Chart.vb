' Stand-in for the chart renderer System.Windows.Forms.DataVisualization.Charting: Mono's assembly
' throws NotImplementedException on ChartAreas.Add. Only the members that the designer and
' Button_PLOT_Click use. It keeps the points and draws each series as a line in its area, with
' the Y limits fixed where Minimum and Maximum are numbers and automatic where they are NaN, a
' series of YAxisType Secondary on AxisY2, and the labels set on points.
Namespace Global.System.Windows.Forms.DataVisualization.Charting

    Public Enum SeriesChartType
        Line
    End Enum

    Public Enum AxisType
        Primary
        Secondary
    End Enum

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Public ReadOnly Property ChartAreas As New ChartAreaCollection
        Public ReadOnly Property Series As SeriesCollection

        Public Sub New()
            Series = New SeriesCollection(Me)
            BackColor = Color.White
            DoubleBuffered = True
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            For Each area As ChartArea In ChartAreas
                ' Position is used even while Auto is True; the library then lays the area out
                ' itself.
                Dim box As New RectangleF(Width * area.Position.X / 100, Height * area.Position.Y / 100, Width * area.Position.Width / 100, Height * area.Position.Height / 100)
                e.Graphics.DrawRectangle(Pens.Black, box.X, box.Y, box.Width, box.Height)
                For Each line As Series In Series
                    If line.ChartArea = area.Name AndAlso line.Points.Count > 0 Then
                        DrawSeries(e.Graphics, box, line, If(line.YAxisType = AxisType.Secondary, area.AxisY2, area.AxisY))
                    End If
                Next
            Next
        End Sub

        Private Sub DrawSeries(ByVal g As Graphics, ByVal box As RectangleF, ByVal line As Series, ByVal axis As Axis)
            ' Each series is scaled to its own X range and, where a limit is NaN, its own Y range,
            ' and AxisX is never read; the library scales all series on one axis together.
            Dim xmin As Double = line.Points.Min(Function(p) p.XValue)
            Dim xmax As Double = line.Points.Max(Function(p) p.XValue)
            ' IsStartedFromZero is not read, so an automatic minimum is the lowest Y, whereas the
            ' library with that flag True extends the range to zero.
            Dim ymin As Double = If(Double.IsNaN(axis.Minimum), line.Points.Min(Function(p) p.YValues(0)), axis.Minimum)
            Dim ymax As Double = If(Double.IsNaN(axis.Maximum), line.Points.Max(Function(p) p.YValues(0)), axis.Maximum)
            If xmax = xmin Then xmax = xmin + 1
            If ymax = ymin Then ymax = ymin + 1
            Dim places = line.Points.Select(Function(p) New PointF(CSng(box.X + box.Width * (p.XValue - xmin) / (xmax - xmin)), CSng(box.Bottom - box.Height * (p.YValues(0) - ymin) / (ymax - ymin)))).ToArray()
            ' Colour comes only from the axis type, and DataPoint.Color, BorderWidth and ToolTip
            ' are never read; the library uses all of these.
            Dim colour As Color = If(line.YAxisType = AxisType.Secondary, Color.OrangeRed, Color.RoyalBlue)
            g.SetClip(box)
            If places.Length > 1 Then
                Using pen As New Pen(colour, line.BorderWidth)
                    g.DrawLines(pen, places)
                End Using
            End If
            g.ResetClip()
            For n As Integer = 0 To places.Length - 1
                If line.Points(n).Label <> "" Then
                    Using brush As New SolidBrush(line.Points(n).LabelForeColor)
                        g.DrawString(line.Points(n).Label, Font, brush, places(n))
                    End Using
                End If
            Next
        End Sub
    End Class

    Public Class ChartAreaCollection
        Inherits Collection(Of ChartArea)

        Default Public Overloads ReadOnly Property Item(ByVal name As String) As ChartArea
            Get
                Return Me.First(Function(a) a.Name = name)
            End Get
        End Property
    End Class

    Public Class SeriesCollection
        Inherits Collection(Of Series)

        Private ReadOnly owner As Chart

        Public Sub New(ByVal chart As Chart)
            owner = chart
        End Sub

        Default Public Overloads ReadOnly Property Item(ByVal name As String) As Series
            Get
                Return Me.First(Function(s) s.Name = name)
            End Get
        End Property

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As Series)
            item.Points.Owner = owner
            MyBase.InsertItem(index, item)
        End Sub
    End Class

    Public Class ChartArea
        Public Property Name As String
        Public ReadOnly Property Position As New ElementPosition
        Public ReadOnly Property AxisX As New Axis
        Public ReadOnly Property AxisY As New Axis
        Public ReadOnly Property AxisY2 As New Axis

        ' Limits are worked out at each paint from Minimum, Maximum and the points.
        Public Sub RecalculateAxesScale()
        End Sub
    End Class

    Public Class ElementPosition
        Public Property Auto As Boolean = True
        Public Property X As Single
        Public Property Y As Single
        Public Property Width As Single = 100
        Public Property Height As Single = 100
    End Class

    Public Class Axis
        Public Property Minimum As Double = Double.NaN
        Public Property Maximum As Double = Double.NaN
        Public Property IsStartedFromZero As Boolean = True
        Public Property TitleFont As Font
        Public ReadOnly Property LabelStyle As New LabelStyle
        Public ReadOnly Property MajorGrid As New Grid
        Public ReadOnly Property MajorTickMark As New Grid
    End Class

    Public Class LabelStyle
        Public Property Font As Font
        Public Property Format As String
    End Class

    Public Class Grid
        Public Property Enabled As Boolean = True
    End Class

    Public Class SmartLabelStyle
        Public Property MinMovingDistance As Double
    End Class

    Public Class Series
        Public Property Name As String
        Public Property ChartArea As String
        Public Property ChartType As SeriesChartType
        Public Property BorderWidth As Integer = 1
        Public Property YAxisType As AxisType
        Public ReadOnly Property SmartLabelStyle As New SmartLabelStyle
        Public ReadOnly Property Points As New DataPointCollection
    End Class

    Public Class DataPointCollection
        Inherits Collection(Of DataPoint)

        Friend Owner As Chart

        Public Sub AddXY(ByVal xValue As Object, ByVal yValue As Object)
            Add(New DataPoint With {.XValue = CDbl(xValue), .YValues = {CDbl(yValue)}})
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As DataPoint)
            MyBase.InsertItem(index, item)
            Owner?.Invalidate()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            Owner?.Invalidate()
        End Sub
    End Class

    Public Class DataPoint
        Public Property XValue As Double
        Public Property YValues As Double()
        Public Property ToolTip As String
        Public Property Label As String
        Public Property LabelForeColor As Color
        Public Property Color As Color
        Public Property BorderWidth As Integer
    End Class

End Namespace
