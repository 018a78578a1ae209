' Stands in for C1.Win.C1Chart.C1Chart (ComponentOne Chart): draws the series of its first chart
' group over the X values (texts are taken as categories), as lines with points or as bars, with
' a Y axis from AxisY.Min/Max (or the data) and an optional legend.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D

Namespace C1.Win.C1Chart

    Public Class C1Chart
        Inherits Control
        Implements ISupportInitialize

        Private Shared ReadOnly Palette As Color() = {Color.SteelBlue, Color.OrangeRed, Color.ForestGreen, Color.Goldenrod, Color.MediumPurple, Color.Teal, Color.Crimson, Color.SaddleBrown, Color.DeepPink, Color.Gray}

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
            BackColor = Color.White
            Dim changed As Action = AddressOf Invalidate
            ChartGroups = {New ChartGroup(changed), New ChartGroup(changed)}
            ChartArea = New Area(changed)
            Legend = New Legend(changed)
        End Sub

        Public ReadOnly Property ChartGroups As ChartGroup()
        Public ReadOnly Property ChartArea As Area
        Public ReadOnly Property Legend As Legend
        ''' <summary>Chart settings the designer keeps in the form's resources; the chart here is set in code.</summary>
        Public Property PropBag As String

        Private Shared Function ToNumber(ByVal v As Object) As Double
            Dim d As Double
            If v IsNot Nothing AndAlso Double.TryParse(Convert.ToString(v), d) Then Return d
            Return Double.NaN
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            g.SmoothingMode = SmoothingMode.AntiAlias
            ' Only ChartGroups(0) is drawn and ChartGroups(1) is ignored, unlike C1Chart, which
            ' also plots the second group against its Y2 axis.
            Dim group As ChartGroup = ChartGroups(0)
            Dim series As List(Of ChartDataSeries) = group.ChartData.SeriesList
            ' Categories: the X values of the longest series, in order.
            Dim categories As New List(Of String)
            Dim xNumeric As Boolean = True
            For Each s As ChartDataSeries In series
                For i As Integer = 0 To s.X.Length - 1
                    If Double.IsNaN(ToNumber(s.X(i))) Then xNumeric = False
                    Dim key As String = Convert.ToString(s.X(i))
                    If Not categories.Contains(key) Then categories.Add(key)
                Next
                For i As Integer = s.X.Length To s.Y.Length - 1
                    If Not categories.Contains((i + 1).ToString()) Then categories.Add((i + 1).ToString())
                Next
            Next
            Dim ys As IEnumerable(Of Double) = series.SelectMany(Function(s) Enumerable.Range(0, s.Y.Length).Select(Function(i) ToNumber(s.Y(i)))).Where(Function(d) Not Double.IsNaN(d))
            ' Only AxisY's Min and Max are read; AxisX's are ignored and the X categories always
            ' come from the data, unlike C1Chart, where AxisX.Min and Max bound the X axis.
            Dim yMin As Double = If(Double.IsNaN(ChartArea.AxisY.Min), If(ys.Any(), Math.Min(0, ys.Min()), 0), ChartArea.AxisY.Min)
            Dim yMax As Double = If(Double.IsNaN(ChartArea.AxisY.Max), If(ys.Any(), ys.Max(), 1), ChartArea.AxisY.Max)
            If yMax <= yMin Then yMax = yMin + 1

            Dim legendWidth As Integer = If(Legend.Visible AndAlso series.Count > 0, 150, 0)
            Dim plot As New Rectangle(50, 15, Math.Max(10, Width - 70 - legendWidth), Math.Max(10, Height - 55))
            Using axisPen As New Pen(Color.Black), gridPen As New Pen(Color.Gainsboro)
                For k As Integer = 0 To 5
                    Dim v As Double = yMin + (yMax - yMin) * k / 5
                    Dim y As Single = CSng(plot.Bottom - plot.Height * k / 5)
                    g.DrawLine(gridPen, plot.Left, y, plot.Right, y)
                    TextRenderer.DrawText(g, Math.Round(v, 2).ToString(), Font, New Rectangle(0, CInt(y) - 8, plot.Left - 4, 16), ForeColor, TextFormatFlags.Right)
                Next
                g.DrawLine(axisPen, plot.Left, plot.Top, plot.Left, plot.Bottom)
                g.DrawLine(axisPen, plot.Left, plot.Bottom, plot.Right, plot.Bottom)
            End Using
            If categories.Count = 0 Then Return
            Dim slot As Single = CSng(plot.Width / categories.Count)
            For c As Integer = 0 To categories.Count - 1
                TextRenderer.DrawText(g, categories(c), Font, New Rectangle(CInt(plot.Left + slot * c), plot.Bottom + 4, CInt(slot), 30), ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.WordBreak)
            Next
            Dim yPos As Func(Of Double, Single) = Function(v) CSng(plot.Bottom - (Math.Max(yMin, Math.Min(yMax, v)) - yMin) / (yMax - yMin) * plot.Height)
            For si As Integer = 0 To series.Count - 1
                Dim s As ChartDataSeries = series(si)
                Dim color As Color = Palette(si Mod Palette.Length)
                Dim points As New List(Of PointF)
                For i As Integer = 0 To s.Y.Length - 1
                    Dim v As Double = ToNumber(s.Y(i))
                    If Double.IsNaN(v) Then Continue For
                    Dim c As Integer = categories.IndexOf(If(i < s.X.Length, Convert.ToString(s.X(i)), (i + 1).ToString()))
                    ' Every chart type other than Bar is drawn as lines with points, unlike
                    ' C1Chart, which draws each Chart2DTypeEnum type, area and pie among them, in
                    ' its own way.
                    If group.ChartType = Chart2DTypeEnum.Bar Then
                        Dim barW As Single = slot * 0.8F / Math.Max(1, series.Count)
                        Dim x As Single = plot.Left + slot * c + slot * 0.1F + barW * si
                        Dim top As Single = yPos(v)
                        Using b As New SolidBrush(color)
                            g.FillRectangle(b, x, Math.Min(top, yPos(yMin)), barW, Math.Abs(yPos(yMin) - top))
                        End Using
                    Else
                        points.Add(New PointF(plot.Left + slot * c + slot / 2, yPos(v)))
                    End If
                Next
                If points.Count > 0 Then
                    Using p As New Pen(color, 2), b As New SolidBrush(color)
                        If points.Count > 1 Then g.DrawLines(p, points.ToArray())
                        For Each pt As PointF In points
                            g.FillEllipse(b, pt.X - 3, pt.Y - 3, 6, 6)
                        Next
                    End Using
                End If
                If legendWidth > 0 Then
                    Dim ly As Integer = plot.Top + si * 20
                    Using b As New SolidBrush(color)
                        g.FillRectangle(b, plot.Right + 15, ly + 4, 12, 12)
                    End Using
                    TextRenderer.DrawText(g, s.Label, Font, New Rectangle(plot.Right + 32, ly, legendWidth - 20, 20), ForeColor, TextFormatFlags.Left)
                End If
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
