' Plain stand-in for the framework's Chart control (System.Windows.Forms.DataVisualization), whose Mono
' build throws NotImplementedException. It has only the members that the program calls: chart areas,
' series and legends looked up by name, and a paint that draws each series of the first chart area as a
' line scaled to its own Y axis (primary or secondary), with the legend's texts in the series' colours.

Public Enum AxisEnabled
    Auto
    [True]
End Enum

Public Enum AxisType
    Primary
    Secondary
End Enum

Public Enum SeriesChartType
    Line
End Enum

Public Class ChartNamedElement
    Public Property Name As String = ""
    Friend Owner As Chart
End Class

Public Class ChartNamedElementCollection(Of T As ChartNamedElement)
    Inherits Collection(Of T)

    Private ReadOnly chart As Chart

    Friend Sub New(chart As Chart)
        Me.chart = chart
    End Sub

    Default Public Overloads ReadOnly Property Item(name As String) As T
        Get
            For Each element As T In Me
                If element.Name = name Then Return element
            Next
            Throw New ArgumentException("No chart element named '" & name & "'.")
        End Get
    End Property

    Protected Overrides Sub InsertItem(index As Integer, item As T)
        item.Owner = chart
        MyBase.InsertItem(index, item)
        chart.Invalidate()
    End Sub

    Protected Overrides Sub ClearItems()
        MyBase.ClearItems()
        chart.Invalidate()
    End Sub
End Class

Public Class Grid
    Public Property LineColor As Color = Color.Black
    Public Property Enabled As Boolean = True
End Class

Public Class Axis
    Public Property Title As String = ""
    Public Property Enabled As AxisEnabled
    ' NaN: the limit follows the data.
    Public Property Minimum As Double = Double.NaN
    Public Property Maximum As Double = Double.NaN
    Public ReadOnly Property MajorGrid As New Grid()
End Class

Public Class ChartArea
    Inherits ChartNamedElement

    Public ReadOnly Property AxisX As New Axis()
    Public ReadOnly Property AxisY As New Axis()
    Public ReadOnly Property AxisY2 As New Axis()

    Public Sub New(Optional name As String = "")
        Me.Name = name
    End Sub
End Class

Public Class Legend
    Inherits ChartNamedElement

    Public Sub New(Optional name As String = "")
        Me.Name = name
    End Sub
End Class

Public Class DataPointCollection
    Inherits Collection(Of Double)

    Private ReadOnly series As Series

    Friend Sub New(series As Series)
        Me.series = series
    End Sub

    Public Function AddY(yValue As Double) As Integer
        Add(yValue)
        If series.Owner IsNot Nothing Then series.Owner.Invalidate()
        Return Count - 1
    End Function
End Class

Public Class Series
    Inherits ChartNamedElement

    ''' <summary>
    ''' ChartType starts as Line in this stub, whose enum has no other member, unlike the
    ''' framework's Series, which starts as Column.
    ''' </summary>
    Public Property ChartType As SeriesChartType
    Public Property ChartArea As String = ""
    Public Property Legend As String = ""
    Public Property YAxisType As AxisType
    Public Property Color As Color = Drawing.Color.Black
    Public Property BorderWidth As Integer = 1
    Public Property LegendText As String = ""
    ''' <summary>
    ''' Points hold plain Doubles in this stub, so Points(i) is a number, unlike the framework,
    ''' where each item is a DataPoint object with an X value and a YValues array.
    ''' </summary>
    Public ReadOnly Property Points As DataPointCollection

    Public Sub New(Optional name As String = "")
        Me.Name = name
        Points = New DataPointCollection(Me)
    End Sub
End Class

Public Class Chart
    Inherits Control
    Implements ISupportInitialize

    Public ReadOnly Property ChartAreas As ChartNamedElementCollection(Of ChartArea)
    Public ReadOnly Property Series As ChartNamedElementCollection(Of Series)
    Public ReadOnly Property Legends As ChartNamedElementCollection(Of Legend)

    Public Sub New()
        ChartAreas = New ChartNamedElementCollection(Of ChartArea)(Me)
        Series = New ChartNamedElementCollection(Of Series)(Me)
        Legends = New ChartNamedElementCollection(Of Legend)(Me)
        BackColor = Color.White
        DoubleBuffered = True
        ResizeRedraw = True
    End Sub

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements ISupportInitialize.EndInit
        Invalidate()
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)
        ' Only the first chart area is drawn in this stub, unlike the framework's Chart, which
        ' lays out and draws every chart area it holds.
        If ChartAreas.Count = 0 Then Return
        Dim area As ChartArea = ChartAreas(0)
        Dim legendWidth As Integer = If(Legends.Count > 0, 110, 0)
        Dim plot As New Rectangle(60, 25, Width - 120 - legendWidth, Height - 55)
        If plot.Width <= 0 OrElse plot.Height <= 0 Then Return

        Dim shown As New List(Of Series)
        For Each s As Series In Series
            If s.ChartArea = area.Name Then shown.Add(s)
        Next

        Dim g As Graphics = e.Graphics
        g.DrawRectangle(Pens.Black, plot)
        TextRenderer.DrawText(g, area.AxisX.Title, Font, New Rectangle(plot.Left, plot.Bottom + 8, plot.Width, 20), ForeColor, TextFormatFlags.HorizontalCenter)

        Dim min1, max1, min2, max2 As Double
        Limits(area.AxisY, shown, AxisType.Primary, min1, max1)
        Limits(area.AxisY2, shown, AxisType.Secondary, min2, max2)
        DrawScale(g, area.AxisY, min1, max1, plot, True)
        If area.AxisY2.Enabled = AxisEnabled.True OrElse shown.Exists(Function(s) s.YAxisType = AxisType.Secondary) Then
            DrawScale(g, area.AxisY2, min2, max2, plot, False)
        End If

        Dim clip As Region = g.Clip
        g.SetClip(plot)
        For Each s As Series In shown
            Dim min As Double = If(s.YAxisType = AxisType.Primary, min1, min2)
            Dim max As Double = If(s.YAxisType = AxisType.Primary, max1, max2)
            Dim corners As New List(Of PointF)
            For i As Integer = 0 To s.Points.Count - 1
                Dim x As Single = plot.Left + CSng(plot.Width * i / Math.Max(1, s.Points.Count - 1))
                Dim y As Single = plot.Bottom - CSng(plot.Height * (s.Points(i) - min) / (max - min))
                corners.Add(New PointF(x, y))
            Next
            Using pen As New Pen(s.Color, s.BorderWidth)
                If corners.Count > 1 Then g.DrawLines(pen, corners.ToArray())
            End Using
        Next
        g.Clip = clip

        If legendWidth = 0 Then Return
        Dim top As Integer = plot.Top
        ' Every series is listed here, whatever its Legend property names, and one legend is drawn
        ' for any number of legends, unlike the framework, which lists a series only in the legend
        ' whose name it carries.
        For Each s As Series In Series
            TextRenderer.DrawText(g, If(s.LegendText = "", s.Name, s.LegendText), Font, New Point(plot.Right + 50, top), s.Color)
            top += Font.Height + 4
        Next
    End Sub

    ' The axis' own limits, or those of the data on it (0 … 1 with no data) where a limit is not set.
    Private Shared Sub Limits(axis As Axis, shown As List(Of Series), type As AxisType, ByRef min As Double, ByRef max As Double)
        Dim low As Double = Double.MaxValue, high As Double = Double.MinValue
        For Each s As Series In shown
            If s.YAxisType <> type Then Continue For
            For Each y As Double In s.Points
                low = Math.Min(low, y)
                high = Math.Max(high, y)
            Next
        Next
        If low > high Then low = 0 : high = 1
        min = If(Double.IsNaN(axis.Minimum), low, axis.Minimum)
        max = If(Double.IsNaN(axis.Maximum), high, axis.Maximum)
        If max <= min Then max = min + 1
    End Sub

    Private Sub DrawScale(g As Graphics, axis As Axis, min As Double, max As Double, plot As Rectangle, left As Boolean)
        Const Steps As Integer = 5
        Dim flags As TextFormatFlags = If(left, TextFormatFlags.Right, TextFormatFlags.Left) Or TextFormatFlags.VerticalCenter Or TextFormatFlags.SingleLine
        For i As Integer = 0 To Steps
            Dim y As Integer = plot.Bottom - plot.Height * i \ Steps
            If axis.MajorGrid.Enabled AndAlso i > 0 AndAlso i < Steps Then
                Using pen As New Pen(axis.MajorGrid.LineColor)
                    g.DrawLine(pen, plot.Left, y, plot.Right, y)
                End Using
            End If
            Dim label As New Rectangle(If(left, plot.Left - 58, plot.Right + 4), y - 10, 54, 20)
            TextRenderer.DrawText(g, (min + (max - min) * i / Steps).ToString("G4"), Font, label, ForeColor, flags)
        Next
        Dim title As New Rectangle(If(left, 4, plot.Right - 100), 4, 156, 18)
        TextRenderer.DrawText(g, axis.Title, Font, title, ForeColor, If(left, TextFormatFlags.Left, TextFormatFlags.Right))
    End Sub
End Class
