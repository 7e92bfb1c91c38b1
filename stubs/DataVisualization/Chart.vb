' Stand-in for the framework's chart control (System.Windows.Forms.DataVisualization.Charting.Chart):
' it keeps the chart areas, series and legends that the code sets and draws the first chart area
' through ZedGraph on every paint, so that DrawToBitmap gets the same picture as the screen.

Imports System.ComponentModel

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Class HitTestResult
        Public Property ChartElementType As ChartElementType
        Public Property [Object] As Object
    End Class

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Public ReadOnly Property ChartAreas As ChartElementCollection(Of ChartArea)
        Public ReadOnly Property Series As ChartElementCollection(Of Series)
        Public ReadOnly Property Legends As ChartElementCollection(Of Legend)
        Public Property BorderlineColor As Color

        ' The pane of the last paint, with the layout that HitTest looks into.
        Private LastPane As ZedGraph.GraphPane

        Public Sub New()
            ChartAreas = New ChartElementCollection(Of ChartArea)(Me)
            Series = New ChartElementCollection(Of Series)(Me)
            Legends = New ChartElementCollection(Of Legend)(Me)
            BackColor = Color.White
            DoubleBuffered = True
            ResizeRedraw = True
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Invalidate()
        End Sub

        ''' <summary>
        ''' Automatic axis ranges are worked out anew on every paint, so this only repaints.
        ''' </summary>
        Public Sub ResetAutoValues()
            Invalidate()
        End Sub

        ''' <summary>
        ''' The data point drawn within a few pixels of (x, y), or ChartElementType Nothing.
        ''' </summary>
        Public Function HitTest(ByVal x As Integer, ByVal y As Integer) As HitTestResult
            Dim Result As New HitTestResult With {.ChartElementType = ChartElementType.Nothing}
            Dim Curve As ZedGraph.CurveItem = Nothing
            Dim Index As Integer
            If LastPane IsNot Nothing AndAlso LastPane.FindNearestPoint(New PointF(x, y), Curve, Index) AndAlso Curve IsNot Nothing Then
                Result.ChartElementType = ChartElementType.DataPoint
                Result.Object = CType(Curve.Tag, Series).Points.List(Index)
            End If
            Return Result
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If ChartAreas.List.Count = 0 OrElse ClientSize.Width < 10 OrElse ClientSize.Height < 10 Then Return
            Dim Area As ChartArea = ChartAreas.List(0)
            ' Font sizes are in points; ZedGraph draws them in pixels of this surface.
            Dim PxPerPt As Single = e.Graphics.DpiY / 72.0F
            Dim Pane As New ZedGraph.GraphPane(New RectangleF(0, 0, ClientSize.Width, ClientSize.Height), "", "", "")
            Pane.IsFontsScaled = False
            Pane.Title.IsVisible = False
            Pane.Border.IsVisible = False
            Pane.Fill = New ZedGraph.Fill(BackColor)
            Pane.Chart.Fill = New ZedGraph.Fill(Area.BackColor)

            Dim UsesX2, UsesY2, InLegend As Boolean
            ' ZedGraph draws its first curve on top; later series go on top, as in the chart control.
            For Each S As Series In Enumerable.Reverse(Series.List)
                If S.ChartArea IsNot Nothing AndAlso S.ChartArea <> Area.Name Then Continue For
                Dim Points As New ZedGraph.PointPairList
                For Each P As DataPoint In S.Points.List
                    ' Values a log or a bad fit left infinite or NaN are not drawn.
                    If Double.IsNaN(P.XValue) OrElse Double.IsInfinity(P.XValue) OrElse Double.IsNaN(P.YValues(0)) OrElse Double.IsInfinity(P.YValues(0)) Then
                        Points.Add(P.XValue, ZedGraph.PointPairBase.Missing)
                    Else
                        Points.Add(P.XValue, P.YValues(0))
                    End If
                Next
                Dim SeriesColor As Color = If(S.Color.IsEmpty, Color.Blue, S.Color)
                Dim Label As String = If(S.IsVisibleInLegend, If(S.LegendText = "", S.Name, S.LegendText), "")
                Dim Curve As ZedGraph.LineItem = Pane.AddCurve(Label, Points, SeriesColor, SymbolOf(S.MarkerStyle))
                Curve.Tag = S
                Curve.Line.Width = S.BorderWidth
                Curve.Line.IsVisible = S.ChartType <> SeriesChartType.Point
                If S.ChartType = SeriesChartType.Area Then Curve.Line.Fill = New ZedGraph.Fill(SeriesColor)
                Curve.Symbol.Size = S.MarkerSize
                Curve.Symbol.Fill = New ZedGraph.Fill(If(S.MarkerColor.IsEmpty, SeriesColor, S.MarkerColor))
                Curve.Symbol.Border.Color = If(S.MarkerBorderColor.IsEmpty, SeriesColor, S.MarkerBorderColor)
                Curve.IsX2Axis = S.XAxisType = AxisType.Secondary
                Curve.IsY2Axis = S.YAxisType = AxisType.Secondary
                UsesX2 = UsesX2 Or Curve.IsX2Axis
                UsesY2 = UsesY2 Or Curve.IsY2Axis
                InLegend = InLegend Or S.IsVisibleInLegend
            Next
            Pane.Legend.IsVisible = InLegend

            SetAxis(Pane.XAxis, Area.AxisX, True, PxPerPt)
            SetAxis(Pane.YAxis, Area.AxisY, True, PxPerPt)
            SetAxis(Pane.X2Axis, Area.AxisX2, UsesX2, PxPerPt)
            SetAxis(Pane.Y2Axis, Area.AxisY2, UsesY2, PxPerPt)

            Pane.AxisChange(e.Graphics)
            Pane.Draw(e.Graphics)
            LastPane = Pane
        End Sub

        Private Shared Function SymbolOf(ByVal aStyle As MarkerStyle) As ZedGraph.SymbolType
            Select Case aStyle
                Case MarkerStyle.Circle
                    Return ZedGraph.SymbolType.Circle
                Case MarkerStyle.Square
                    Return ZedGraph.SymbolType.Square
                Case MarkerStyle.Diamond
                    Return ZedGraph.SymbolType.Diamond
                Case Else
                    Return ZedGraph.SymbolType.None
            End Select
        End Function

        Private Shared Sub SetAxis(ByVal Target As ZedGraph.Axis, ByVal Source As Axis, ByVal Visible As Boolean, ByVal PxPerPt As Single)
            Target.IsVisible = Visible
            If Not Visible Then Return
            Target.Title.Text = Source.Title
            ' ZedGraph turns each axis title by the angle of its own font spec.
            Dim Angle As Single = Target.Title.FontSpec.Angle
            Target.Title.FontSpec = FontOf(Source.TitleFont, Source.TitleForeColor, PxPerPt)
            Target.Title.FontSpec.Angle = Angle
            Target.Scale.IsVisible = Source.LabelStyle.Enabled
            Target.Scale.FontSpec = FontOf(Source.LabelStyle.Font, Source.LabelStyle.ForeColor, PxPerPt)
            Target.MajorGrid.IsVisible = Source.MajorGrid.Enabled
            Target.MajorGrid.Color = Source.MajorGrid.LineColor
            Target.Type = If(Source.IsLogarithmic, ZedGraph.AxisType.Log, ZedGraph.AxisType.Linear)
            ' Plain numbers: libgdiplus places the exponent of "10^n" labels over the "0".
            Target.Scale.IsUseTenPower = False
            ' A logarithmic axis can't start at or below zero; such a limit is left automatic.
            If Not Double.IsNaN(Source.Minimum) AndAlso Not (Source.IsLogarithmic And Source.Minimum <= 0) Then
                Target.Scale.Min = Source.Minimum
                Target.Scale.MinAuto = False
            End If
            If Not Double.IsNaN(Source.Maximum) AndAlso Not (Source.IsLogarithmic And Source.Maximum <= 0) Then
                Target.Scale.Max = Source.Maximum
                Target.Scale.MaxAuto = False
            End If
        End Sub

        Private Shared Function FontOf(ByVal aFont As Font, ByVal aColor As Color, ByVal PxPerPt As Single) As ZedGraph.FontSpec
            Dim Spec As New ZedGraph.FontSpec(aFont.FontFamily.Name, aFont.SizeInPoints * PxPerPt, aColor, aFont.Bold, aFont.Italic, False)
            Spec.Border.IsVisible = False
            Spec.Fill.IsVisible = False
            Return Spec
        End Function
    End Class

End Namespace
