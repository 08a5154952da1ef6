' Stand-in for the chart control of System.Windows.Forms.DataVisualization, whose Mono build is not
' implemented and which no package registry serves. It keeps every value the program sets or adds, so
' that it can be read back, and paints each enabled series as a plain line through its points in its
' colour, scaled between the Y axis minimum and maximum. No labels, legends, markers or zoom.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace Global.System.Windows.Forms.DataVisualization.Charting

    ''' <summary>
    ''' Only four of the library's many chart types are defined here, and the library numbers its
    ''' types differently (its Line is 3, here 1), so only the names carry over; OnPaint does not
    ''' read the chosen type.
    ''' </summary>
    Public Enum SeriesChartType
        Point
        Line
        Stock
        ErrorBar
    End Enum

    Public Enum MarkerStyle
        None
        Square
    End Enum

    Public Enum ChartDashStyle
        NotSet
        Dash
        Dot
    End Enum

    Public Enum Docking
        Top
        Right
        Bottom
        Left
    End Enum

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Public ReadOnly Property ChartAreas As New Collection(Of ChartArea)
        Public ReadOnly Property Legends As New Collection(Of Legend)
        Public ReadOnly Property Series As New SeriesCollection(Me)

        Public Sub New()
            DoubleBuffered = True
            BackColor = Color.White
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>
        ''' Every enabled series is drawn as a polyline through its first Y values, whatever its
        ''' ChartType, BorderDashStyle or markers. The library instead draws Point, Stock and
        ''' ErrorBar series as markers, bars and whiskers. X always spans the drawn points, because
        ''' AxisX Minimum and Maximum are never read here.
        ''' </summary>
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim punkty = Series.Where(Function(s) s.Enabled).SelectMany(Function(s) s.Points).
                Where(Function(p) Not Double.IsNaN(p.YValues(0)) AndAlso Not Double.IsInfinity(p.YValues(0))).ToList()
            Dim rysowane As New HashSet(Of DataPoint)(punkty)
            If punkty.Count = 0 OrElse ChartAreas.Count = 0 Then Return
            Dim minX = punkty.Min(Function(p) p.XValue)
            Dim maxX = punkty.Max(Function(p) p.XValue)
            Dim os = ChartAreas(0).AxisY
            Dim minY = If(Double.IsNaN(os.Minimum), punkty.Min(Function(p) p.YValues(0)), os.Minimum)
            Dim maxY = If(Double.IsNaN(os.Maximum), punkty.Max(Function(p) p.YValues(0)), os.Maximum)
            If Not (maxX > minX AndAlso maxY > minY) Then Return
            Dim obszar = Rectangle.Inflate(ClientRectangle, -10, -10)
            For Each s In Series.Where(Function(seria) seria.Enabled)
                Dim linia = s.Points.Where(AddressOf rysowane.Contains).Select(Function(p) New PointF(
                    CSng(obszar.Left + (p.XValue - minX) / (maxX - minX) * obszar.Width),
                    CSng(obszar.Bottom - (p.YValues(0) - minY) / (maxY - minY) * obszar.Height))).ToArray()
                If linia.Length < 2 Then Continue For
                Using pioro As New Pen(If(s.Color.IsEmpty, Color.SteelBlue, s.Color), Math.Max(1, s.BorderWidth))
                    e.Graphics.DrawLines(pioro, linia)
                End Using
            Next
        End Sub
    End Class

    Public Class SeriesCollection
        Inherits Collection(Of Series)
        Private ReadOnly wykres As Chart

        Friend Sub New(ByVal wykres As Chart)
            Me.wykres = wykres
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As Series)
            item.Points.Wykres = wykres
            MyBase.InsertItem(index, item)
        End Sub
    End Class

    Public Class ChartArea
        Public Property Name As String
        Public ReadOnly Property AxisX As New Axis
        Public ReadOnly Property AxisY As New Axis
    End Class

    Public Class Axis
        Public Property Minimum As Double = Double.NaN
        Public Property Maximum As Double = Double.NaN
        Public ReadOnly Property MajorGrid As New Grid
        Public ReadOnly Property LabelStyle As New LabelStyle
    End Class

    Public Class Grid
        Public Property LineColor As Color
    End Class

    Public Class LabelStyle
        Public Property Format As String
    End Class

    Public Class Legend
        Public Property Name As String
        Public Property Docking As Docking
    End Class

    Public Class Series
        Public Property Name As String
        Public Property ChartArea As String
        Public Property Legend As String
        Public Property ChartType As SeriesChartType
        Public Property Color As Color
        Public Property BorderWidth As Integer = 1
        Public Property BorderDashStyle As ChartDashStyle
        Public Property LabelBorderDashStyle As ChartDashStyle
        Public Property YValuesPerPoint As Integer = 1
        Public Property IsValueShownAsLabel As Boolean
        Public Property LabelFormat As String
        Public Property MarkerStyle As MarkerStyle
        Public Property MarkerSize As Integer
        Public Property IsVisibleInLegend As Boolean = True
        Public Property Enabled As Boolean = True
        Public ReadOnly Property Points As New DataPointCollection
    End Class

    ''' <summary>
    ''' A Y value given as Nothing is kept as NaN and the point is not drawn.
    ''' </summary>
    Public Class DataPoint
        Public Property XValue As Double
        Public Property YValues As Double()
    End Class

    Public Class DataPointCollection
        Inherits Collection(Of DataPoint)
        Friend Wykres As Chart

        Public Function AddXY(ByVal xValue As Object, ByVal ParamArray yValue As Object()) As Integer
            Add(New DataPoint With {.XValue = Convert.ToDouble(xValue), .YValues = yValue.Select(Function(y) If(y Is Nothing OrElse TypeOf y Is DBNull, Double.NaN, Convert.ToDouble(y))).ToArray()})
            Return Count - 1
        End Function

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As DataPoint)
            MyBase.InsertItem(index, item)
            Wykres?.Invalidate()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            Wykres?.Invalidate()
        End Sub
    End Class

End Namespace
