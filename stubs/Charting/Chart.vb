' Stand-in for the chart control of System.Windows.Forms.DataVisualization, compiled into
' GeminiTCI: Mono's copy of that assembly throws NotImplementedException from Chart.BeginInit, so
' the temperature window could not be made. Only what temp.vb and its designer use is here: a
' control that keeps chart areas, series of data points, titles and axis ranges and draws the
' points as a line in their colours over the X/Y range of the first chart area.
Imports System.Collections.ObjectModel
Imports System.ComponentModel

Namespace Global.System.Windows.Forms.DataVisualization.Charting

    Public Enum ChartColorPalette
        None
        Fire
    End Enum

    Public Enum SeriesChartType
        Line
        Spline
    End Enum

    Public Enum ChartValueType
        Auto
        DateTime
    End Enum

    Public Enum DateTimeIntervalType
        Auto
        Seconds
    End Enum

    Public Class LabelStyle
        Public Property Format As String = ""
        Public Property ForeColor As Color = Color.Black
    End Class

    Public Class Grid
        Public Property LineColor As Color = Color.Black
    End Class

    Public Class Axis
        Public Property Minimum As Double = Double.NaN
        Public Property Maximum As Double = Double.NaN
        Public Property Interval As Double
        Public Property IntervalType As DateTimeIntervalType
        Public ReadOnly Property LabelStyle As New LabelStyle
        Public ReadOnly Property MajorGrid As New Grid
    End Class

    Public Class ChartArea
        Public Property Name As String = ""
        Public Property BackColor As Color = Color.Transparent
        Public ReadOnly Property AxisX As New Axis
        Public ReadOnly Property AxisY As New Axis

        ''' <summary>
        ''' The body is empty here, while the library recomputes the axis scale from the data.
        ''' </summary>
        Public Sub RecalculateAxesScale()
        End Sub
    End Class

    Public Class Legend
        Public Property Name As String = ""
    End Class

    Public Class Title
        Public Property Text As String
        Public Property ForeColor As Color = Color.Black
        Public Property Font As Font = Control.DefaultFont

        Public Sub New(text As String)
            Me.Text = text
        End Sub
    End Class

    Public Class DataPoint
        Public Property XValue As Double
        Public Property YValues As Double() = {0}
        Public Property Color As Color = Color.Empty

        ''' <summary>
        ''' CDbl throws on a DateTime x here, while the library stores a DateTime as an OLE
        ''' Automation date.
        ''' </summary>
        Public Sub SetValueXY(x As Object, ParamArray y As Object())
            XValue = CDbl(x)
            YValues = y.Select(Function(v) CDbl(v)).ToArray()
        End Sub
    End Class

    Public Class Series
        Public Property Name As String = ""
        Public Property ChartArea As String = ""
        Public Property Legend As String = ""
        Public Property ChartType As SeriesChartType
        Public Property BorderWidth As Integer = 1
        Public Property XValueType As ChartValueType
        Public Property IsVisibleInLegend As Boolean = True
        Public ReadOnly Property Points As New Collection(Of DataPoint)

        Public Sub New()
        End Sub

        Public Sub New(name As String)
            Me.Name = name
        End Sub
    End Class

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Public ReadOnly Property ChartAreas As New Collection(Of ChartArea)
        Public ReadOnly Property Legends As New Collection(Of Legend)
        Public ReadOnly Property Series As New Collection(Of Series)
        Public ReadOnly Property Titles As New Collection(Of Title)
        Public Property Palette As ChartColorPalette
        Public Property BorderlineColor As Color

        Public Sub New()
            DoubleBuffered = True
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>
        ''' The body is empty, while the library resets auto-computed values such as axis ranges.
        ''' </summary>
        Public Sub ResetAutoValues()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim top As Integer = 0
            For Each t In Titles
                Using b As New SolidBrush(t.ForeColor)
                    e.Graphics.DrawString(t.Text, t.Font, b, 4, top)
                End Using
                top += t.Font.Height
            Next
            If ChartAreas.Count = 0 Then Return
            Dim area As ChartArea = ChartAreas(0)
            ' Only the first chart area is drawn, and it holds every series whatever its ChartArea
            ' names; ChartType, Palette, legends, grids and axis labels are ignored, unlike in the
            ' library.
            Dim plot As New Rectangle(30, top + 4, Math.Max(1, Width - 40), Math.Max(1, Height - top - 30))
            Using b As New SolidBrush(area.BackColor)
                e.Graphics.FillRectangle(b, plot)
            End Using
            For Each s In Series
                Dim pts = s.Points.ToList()
                If pts.Count = 0 Then Continue For
                ' An unset axis limit comes from this series' own points, so each series is scaled
                ' alone, unlike the library's axis range shared across the series of an area.
                Dim xMin As Double = If(Double.IsNaN(area.AxisX.Minimum), pts.Min(Function(p) p.XValue), area.AxisX.Minimum)
                Dim xMax As Double = If(Double.IsNaN(area.AxisX.Maximum), pts.Max(Function(p) p.XValue), area.AxisX.Maximum)
                Dim yMin As Double = If(Double.IsNaN(area.AxisY.Minimum), pts.Min(Function(p) p.YValues(0)), area.AxisY.Minimum)
                Dim yMax As Double = If(Double.IsNaN(area.AxisY.Maximum), pts.Max(Function(p) p.YValues(0)), area.AxisY.Maximum)
                Dim toScreen = Function(p As DataPoint) New PointF(
                    plot.Left + CSng(If(xMax > xMin, (p.XValue - xMin) / (xMax - xMin), 0) * plot.Width),
                    plot.Bottom - CSng(If(yMax > yMin, (p.YValues(0) - yMin) / (yMax - yMin), 0) * plot.Height))
                For i = 0 To pts.Count - 1
                    Using pen As New Pen(If(pts(i).Color.IsEmpty, ForeColor, pts(i).Color), s.BorderWidth)
                        Dim here As PointF = toScreen(pts(i))
                        If i = 0 Then
                            e.Graphics.DrawEllipse(pen, here.X - 1, here.Y - 1, 2, 2)
                        Else
                            e.Graphics.DrawLine(pen, toScreen(pts(i - 1)), here)
                        End If
                    End Using
                Next
            Next
        End Sub
    End Class

End Namespace
