' Stand-in for the framework's chart control (System.Windows.Forms.DataVisualization.Charting):
' the chart parts that SAIEUS sets, kept as plain values for Chart to draw.

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Enum SeriesChartType
        Point
        Line
        Area
    End Enum

    Public Enum MarkerStyle
        None
        Square
        Circle
        Diamond
    End Enum

    Public Enum AxisType
        Primary
        Secondary
    End Enum

    Public Enum ChartValueType
        Auto
        [Double]
    End Enum

    Public Enum IntervalAutoMode
        FixedCount
        VariableCount
    End Enum

    <Flags()>
    Public Enum LabelAutoFitStyles
        None = 0
        IncreaseFont = 1
        DecreaseFont = 2
        ''' <summary>
        ''' WordWrap is 4 here, while in the framework 4 is StaggeredLabels and WordWrap is 64; the
        ''' stub also lacks the framework's angle-step flags.
        ''' </summary>
        WordWrap = 4
    End Enum

    Public Enum ChartDashStyle
        NotSet
    End Enum

    Public Enum ChartElementType
        [Nothing]
        DataPoint
    End Enum

    ''' <summary>
    ''' A list of chart parts; reading one through the index marks the chart for repainting, since
    ''' the caller may change it.
    ''' </summary>
    Public Class ChartElementCollection(Of T)
        Friend ReadOnly List As New List(Of T)
        Private ReadOnly Owner As Chart

        Friend Sub New(ByVal aOwner As Chart)
            Owner = aOwner
        End Sub

        Public Sub Add(ByVal item As T)
            List.Add(item)
            Owner.Invalidate()
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Integer) As T
            Get
                Owner.Invalidate()
                Return List(index)
            End Get
        End Property
    End Class

    Public Class ChartArea
        Public Property Name As String
        Public Property BackColor As Color = Color.White
        Public ReadOnly Property AxisX As New Axis
        Public ReadOnly Property AxisY As New Axis
        Public ReadOnly Property AxisX2 As New Axis
        Public ReadOnly Property AxisY2 As New Axis
        Public ReadOnly Property CursorX As New Cursor
    End Class

    Public Class Cursor
        Public Property LineDashStyle As ChartDashStyle
    End Class

    ''' <summary>
    ''' Minimum and Maximum are NaN, that is automatic, until they are set.
    ''' </summary>
    Public Class Axis
        Public Property Title As String = ""
        Public Property TitleFont As New Font("Microsoft Sans Serif", 8)
        Public Property TitleForeColor As Color = Color.Black
        Public Property Minimum As Double = Double.NaN
        Public Property Maximum As Double = Double.NaN
        Public Property IsLogarithmic As Boolean
        Public Property IsStartedFromZero As Boolean = True
        Public Property Crossing As Double = Double.NaN
        Public Property IntervalAutoMode As IntervalAutoMode
        Public Property LabelAutoFitMaxFontSize As Integer = 10
        Public Property LabelAutoFitMinFontSize As Integer = 6
        Public Property LabelAutoFitStyle As LabelAutoFitStyles
        Public ReadOnly Property LabelStyle As New LabelStyle
        Public ReadOnly Property MajorGrid As New Grid
        Public ReadOnly Property MajorTickMark As New TickMark
    End Class

    Public Class LabelStyle
        Public Property Enabled As Boolean = True
        Public Property Font As New Font("Microsoft Sans Serif", 8)
        Public Property Format As String = ""
        Public Property ForeColor As Color = Color.Black
    End Class

    Public Class Grid
        Public Property Enabled As Boolean = True
        Public Property LineColor As Color = Color.Black
        Public Property Interval As Double
        Public Property IntervalOffset As Double
    End Class

    Public Class TickMark
        Public Property Interval As Double
    End Class

    Public Class Legend
        Public Property Name As String
    End Class

    Public Class Series
        Public Property Name As String
        Public Property ChartArea As String
        ''' <summary>
        ''' The stub's Series starts as Line, while the framework's starts as Column, a type this
        ''' stub's enum lacks; the enum values differ too, since in the framework Point is 0 but
        ''' Line is 3.
        ''' </summary>
        Public Property ChartType As SeriesChartType = SeriesChartType.Line
        Public Property Color As Color = Color.Empty
        Public Property BorderColor As Color = Color.Empty
        Public Property BorderWidth As Integer = 1
        Public Property MarkerStyle As MarkerStyle
        Public Property MarkerSize As Integer = 5
        Public Property MarkerColor As Color = Color.Empty
        Public Property MarkerBorderColor As Color = Color.Empty
        Public Property IsVisibleInLegend As Boolean = True
        Public Property Legend As String
        Public Property LegendText As String = ""
        Public Property XValueType As ChartValueType
        Public Property YValueType As ChartValueType
        Public Property XAxisType As AxisType
        Public Property YAxisType As AxisType
        Public Property BackImageTransparentColor As Color
        Public ReadOnly Property SmartLabelStyle As New SmartLabelStyle
        Public ReadOnly Property Points As New DataPointCollection
    End Class

    Public Class SmartLabelStyle
        Public Property Enabled As Boolean = True
    End Class

    Public Class DataPoint
        Public Property XValue As Double
        Public Property YValues As Double()
    End Class

    Public Class DataPointCollection
        Friend ReadOnly List As New List(Of DataPoint)

        ''' <summary>
        ''' One point for each DataRow of dataSource: X from the column xField, Y from the column
        ''' yFields (a single column name).
        ''' </summary>
        Public Sub DataBind(ByVal dataSource As Global.System.Collections.IEnumerable, ByVal xField As String, ByVal yFields As String, ByVal otherFields As String)
            ' Only DataRow items and one Y column are read here, and otherFields is ignored, while
            ' the framework's DataBind also takes other sources, several comma-separated Y fields
            ' and otherFields for point properties.
            List.Clear()
            For Each row As Global.System.Data.DataRow In dataSource
                List.Add(New DataPoint With {.XValue = Convert.ToDouble(row(xField)), .YValues = {Convert.ToDouble(row(yFields))}})
            Next
        End Sub

        Public Sub Clear()
            List.Clear()
        End Sub
    End Class

End Namespace
