' STAND-IN for the chart control of System.Windows.Forms.DataVisualization. Mono's assembly of that
' name is an unimplemented shell (BeginInit, adding a ChartArea or a DataPoint throw) and no package
' served here gives a working one. It holds only the types and members that RepeText uses; the
' properties just hold their values, and the Chart paints each series' points in order as plain
' vertical bars, their heights scaled to the largest Y.
Namespace System.Windows.Forms.DataVisualization.Charting

    Public Enum AxisEnabled
        [False] = 2
    End Enum

    Public Enum ChartDashStyle
        NotSet = 0
        Solid = 5
    End Enum

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Public Property BorderlineColor As Color
        Public ReadOnly Property BorderSkin As New BorderSkin
        Public ReadOnly Property ChartAreas As New Collection(Of ChartArea)
        Public ReadOnly Property Series As New ObservableCollection(Of Charting.Series)

        Public Sub New()
            ' The chart is painted again whenever its series change.
            AddHandler Series.CollectionChanged, Sub() Invalidate()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>
        ''' Each series is drawn over the whole client area, ignoring its ChartArea name and the
        ''' areas' axes, grids and borders, which the library's Chart uses when it draws. Later
        ''' series paint over earlier ones. A Y value below zero gives a negative height and no
        ''' visible bar, where the library would draw the column below the axis.
        ''' </summary>
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            For Each serie As Charting.Series In Series
                If serie.Points.Count = 0 Then Continue For
                Dim maximo As Double = serie.Points.Max(Function(p) p.YValues(0))
                Dim ancho As Single = CSng(ClientSize.Width / serie.Points.Count)
                For i As Integer = 0 To serie.Points.Count - 1
                    Dim alto As Single = If(maximo > 0, CSng(serie.Points(i).YValues(0) / maximo * ClientSize.Height), 0)
                    e.Graphics.FillRectangle(Brushes.SteelBlue, i * ancho, ClientSize.Height - alto, Math.Max(1, ancho - 1), alto)
                Next
            Next
        End Sub
    End Class

    Public Class BorderSkin
        Public Property BorderColor As Color
        Public Property BorderWidth As Integer
    End Class

    Public Class ChartArea
        Public Property Name As String
        Public Property BorderDashStyle As ChartDashStyle
        Public Property BorderWidth As Integer
        Public ReadOnly Property AxisX As New Axis
        Public ReadOnly Property AxisX2 As New Axis
        Public ReadOnly Property AxisY As New Axis
        Public ReadOnly Property AxisY2 As New Axis
    End Class

    Public Class Axis
        Public Property Enabled As AxisEnabled
        Public Property MaximumAutoSize As Single
        Public Property IsLabelAutoFit As Boolean
        Public Property LineDashStyle As ChartDashStyle
        Public Property LineWidth As Integer
        Public ReadOnly Property LabelStyle As New LabelStyle
        Public ReadOnly Property MajorGrid As New Grid
        Public ReadOnly Property MajorTickMark As New TickMark
        Public ReadOnly Property ScaleBreakStyle As New AxisScaleBreakStyle
    End Class

    Public Class LabelStyle
        Public Property Interval As Double
        Public Property IntervalOffset As Double
        Public Property Font As Font
    End Class

    Public Class Grid
        Public Property Enabled As Boolean
        Public Property Interval As Double
        Public Property LineColor As Color
        Public Property LineWidth As Integer
    End Class

    Public Class TickMark
        Inherits Grid
    End Class

    Public Class AxisScaleBreakStyle
        Public Property CollapsibleSpaceThreshold As Integer
    End Class

    Public Class Series
        Public Property ChartArea As String
        Public Property Font As Font
        Public Property Name As String
        Public ReadOnly Property Points As New Collection(Of DataPoint)
    End Class

    Public Class DataPoint
        Public Property XValue As Double
        Public Property YValues As Double() = {0}

        Public Sub SetValueXY(xValue As Object, ParamArray yValue As Object())
            Me.XValue = Convert.ToDouble(xValue)
            YValues = yValue.Select(Function(y) Convert.ToDouble(y)).ToArray()
        End Sub
    End Class

End Namespace
