' Stand-in for System.Windows.Forms.DataVisualization.Charting, whose Mono copy throws from
' Chart.BeginInit: only the members the Nation Manager uses. The chart keeps each series' points
' and draws them as a line in that series' chart area.
Namespace System.Windows.Forms.DataVisualization.Charting
    Public Enum SeriesChartType
        Area
    End Enum

    ''' <summary>A chart area's place, in percent of the chart's size.</summary>
    Public Class ElementPosition
        Public Property Auto As Boolean = True
        Public Property X As Single
        Public Property Y As Single
        Public Property Width As Single
        Public Property Height As Single
    End Class

    Public Class ChartArea
        Public Property Name As String
        Public ReadOnly Property Position As New ElementPosition
    End Class

    Public Class Legend
        Public Property Name As String
    End Class

    Public Class DataPoint
        Public Property XValue As Double
        Public Property YValue As Double
    End Class

    Public Class DataPointCollection
        Inherits Global.System.Collections.ObjectModel.Collection(Of DataPoint)

        Public Sub AddXY(ByVal xValue As Double, ByVal yValue As Double)
            Add(New DataPoint With {.XValue = xValue, .YValue = yValue})
        End Sub
    End Class

    Public Class Series
        Public Property Name As String
        Public Property ChartArea As String
        Public Property ChartType As SeriesChartType
        Public Property Color As Color
        Public Property Legend As String
        Public Property LegendText As String
        Public Property YValuesPerPoint As Integer = 1
        Public ReadOnly Property Points As New DataPointCollection
    End Class

    ''' <summary>Items found by their Name.</summary>
    Public Class NamedCollection(Of T)
        Inherits Global.System.Collections.ObjectModel.KeyedCollection(Of String, T)

        Protected Overrides Function GetKeyForItem(ByVal item As T) As String
            Return CObj(item).Name
        End Function
    End Class

    Public Class Chart
        Inherits Control
        Implements Global.System.ComponentModel.ISupportInitialize

        Public ReadOnly Property ChartAreas As New NamedCollection(Of ChartArea)
        Public ReadOnly Property Legends As New NamedCollection(Of Legend)
        Public ReadOnly Property Series As New NamedCollection(Of Series)

        Public Sub BeginInit() Implements Global.System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements Global.System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        ''' <summary>
        ''' Unlike the library, Position.Auto, ChartType and the Legends are never read here. An
        ''' area left with Auto True is still drawn at its X, Y, Width and Height (0 by default, so
        ''' nothing shows) instead of being laid out for itself. An Area series is not filled, and
        ''' no legend is drawn.
        ''' </summary>
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            For Each s As Series In Series
                If s.Points.Count < 2 Then Continue For
                Dim p As ElementPosition = ChartAreas(s.ChartArea).Position
                Dim box As New RectangleF(p.X * Width / 100, p.Y * Height / 100, p.Width * Width / 100, p.Height * Height / 100)
                Dim minX As Double = s.Points.Min(Function(d) d.XValue), maxX As Double = s.Points.Max(Function(d) d.XValue)
                Dim minY As Double = s.Points.Min(Function(d) d.YValue), maxY As Double = s.Points.Max(Function(d) d.YValue)
                Dim line As PointF() = s.Points.Select(Function(d) New PointF(
                    CSng(box.Left + box.Width * (d.XValue - minX) / Math.Max(maxX - minX, 1)),
                    CSng(box.Bottom - box.Height * (d.YValue - minY) / Math.Max(maxY - minY, 1)))).ToArray()
                Using pen As New Pen(s.Color, 2)
                    e.Graphics.DrawLines(pen, line)
                End Using
            Next
        End Sub
    End Class
End Namespace
