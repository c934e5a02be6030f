' Stand-in for the .NET Framework chart control (System.Windows.Forms.DataVisualization.Charting),
' which Mono lacks: Mono's build of that library throws NotImplementedException in Chart.BeginInit.
' It holds only the members that the forms call, and paints plainly: each series' points joined
' by a line, y scaled between AxisY.Minimum and AxisY.Maximum, and a point with several y values
' (candles, a band) drawn as a vertical line from its lowest to its highest value. A point from an
' empty grid cell is kept with a NaN value and not painted. No labels, markers, legend or axes.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace Global.System.Windows.Forms.DataVisualization.Charting

    Public Enum SeriesChartType
        Line
        Stock
        Range
    End Enum

    Public Enum MarkerStyle
        None
        Square
    End Enum

    Public Enum Docking
        Top
    End Enum

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Private Shared ReadOnly Palette As Color() = {Color.SteelBlue, Color.DarkOrange, Color.SeaGreen,
                                                      Color.Crimson, Color.MediumPurple, Color.Sienna}

        Public ReadOnly Property Series As SeriesCollection
        Public ReadOnly Property ChartAreas As New Collection(Of ChartArea)
        Public ReadOnly Property Legends As New Collection(Of Legend)

        Public Sub New()
            Series = New SeriesCollection(Me)
            BackColor = Color.White
            DoubleBuffered = True
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim points = Series.SelectMany(Function(s) s.Points).Where(Function(p) Not p.IsEmpty).ToList()
            If points.Count = 0 Then Return

            Dim minX = points.Min(Function(p) p.XValue)
            Dim maxX = points.Max(Function(p) p.XValue)
            Dim axisY = If(ChartAreas.Count > 0, ChartAreas(0).AxisY, New Axis())
            Dim minY = If(Double.IsNaN(axisY.Minimum), points.Min(Function(p) p.YValues.Min()), axisY.Minimum)
            Dim maxY = If(Double.IsNaN(axisY.Maximum), points.Max(Function(p) p.YValues.Max()), axisY.Maximum)
            Dim scaleX = (Width - 20) / If(maxX > minX, maxX - minX, 1)
            Dim scaleY = (Height - 20) / If(maxY > minY, maxY - minY, 1)
            Dim place = Function(x As Double, y As Double) New PointF(CSng(10 + (x - minX) * scaleX),
                                                                     CSng(Height - 10 - (y - minY) * scaleY))

            e.Graphics.DrawRectangle(Pens.LightGray, 0, 0, Width - 1, Height - 1)
            For i = 0 To Series.Count - 1
                Dim s = Series(i)
                Using pen As New Pen(If(s.Color.IsEmpty, Palette(i Mod Palette.Length), s.Color), Math.Max(1, s.BorderWidth))
                    Dim line As New List(Of PointF)
                    For Each p In s.Points.Where(Function(d) Not d.IsEmpty)
                        If p.YValues.Length > 1 Then
                            e.Graphics.DrawLine(pen, place(p.XValue, p.YValues.Min()), place(p.XValue, p.YValues.Max()))
                        Else
                            line.Add(place(p.XValue, p.YValues(0)))
                        End If
                    Next
                    If line.Count > 1 Then e.Graphics.DrawLines(pen, line.ToArray())
                End Using
            Next
        End Sub
    End Class

    Public Class SeriesCollection
        Inherits Collection(Of Series)

        Private ReadOnly owner As Chart

        Friend Sub New(owner As Chart)
            Me.owner = owner
        End Sub

        ''' <summary>Adds a new series under the given name and returns it.</summary>
        Public Overloads Function Add(name As String) As Series
            Dim s As New Series With {.Name = name}
            Add(s)
            Return s
        End Function

        ''' <summary>
        ''' Series names are not checked here, so a second series with a name already in the
        ''' collection is simply added; the library's named-element collection throws an
        ''' ArgumentException for a duplicate name.
        ''' </summary>
        Protected Overrides Sub InsertItem(index As Integer, item As Series)
            item.Chart = owner
            MyBase.InsertItem(index, item)
            owner.Invalidate()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            owner.Invalidate()
        End Sub
    End Class

    Public Class Series
        Friend Chart As Chart

        Public Property Name As String
        Public Property ChartArea As String
        Public Property Legend As String
        ''' <summary>
        ''' A new series here defaults to Line, the first member of this enum; in the library a new
        ''' Series defaults to the Column chart type.
        ''' </summary>
        Public Property ChartType As SeriesChartType
        Public Property Color As Color
        Public Property BorderWidth As Integer = 1
        Public Property YValuesPerPoint As Integer = 1
        Public Property IsValueShownAsLabel As Boolean
        Public Property LabelFormat As String
        Public Property MarkerStyle As MarkerStyle
        Public Property MarkerSize As Integer
        Public Property IsVisibleInLegend As Boolean = True
        Public ReadOnly Property Points As DataPointCollection

        Public Sub New()
            Points = New DataPointCollection(Me)
        End Sub
    End Class

    Public Class DataPointCollection
        Inherits Collection(Of DataPoint)

        Private ReadOnly owner As Series

        Friend Sub New(owner As Series)
            Me.owner = owner
        End Sub

        ''' <summary>
        ''' Adds a point at x with one or more y values: numbers, or grid cell values, where an empty
        ''' cell (Nothing or blank text) gives an empty point.
        ''' </summary>
        Public Function AddXY(xValue As Object, ParamArray yValue As Object()) As Integer
            If yValue Is Nothing Then yValue = {Nothing}
            Dim empty = yValue.Any(Function(y) y Is Nothing OrElse IsDBNull(y) OrElse Trim(CStr(y)) = "")
            Add(New DataPoint With {
                .XValue = CDbl(xValue),
                .IsEmpty = empty,
                .YValues = If(empty, {Double.NaN}, yValue.Select(Function(y) CDbl(y)).ToArray())})
            Return Count - 1
        End Function

        Protected Overrides Sub InsertItem(index As Integer, item As DataPoint)
            MyBase.InsertItem(index, item)
            owner.Chart?.Invalidate()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            owner.Chart?.Invalidate()
        End Sub
    End Class

    Public Class DataPoint
        Public Property XValue As Double
        Public Property YValues As Double()
        Public Property IsEmpty As Boolean
    End Class

    Public Class ChartArea
        Public Property Name As String
        Public ReadOnly Property AxisX As New Axis()
        Public ReadOnly Property AxisY As New Axis()
        Public ReadOnly Property AxisX2 As New Axis()
        Public ReadOnly Property AxisY2 As New Axis()
    End Class

    Public Class Axis
        Public Property LineColor As Color
        Public ReadOnly Property MajorGrid As New Grid()
        ''' <summary>NaN until set: the painted range then follows the points.</summary>
        Public Property Minimum As Double = Double.NaN
        Public Property Maximum As Double = Double.NaN
        Public ReadOnly Property LabelStyle As New LabelStyle()
    End Class

    Public Class Grid
        Public Property LineColor As Color
    End Class

    Public Class LabelStyle
        Public Property Format As String
    End Class

    Public Class Legend
        Public Property Name As String
        Public Property DockedToChartArea As String
        Public Property Docking As Docking
    End Class

End Namespace
