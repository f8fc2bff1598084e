' Stands in for the charting library System.Windows.Forms.DataVisualization (Mono holds only an
' empty shell). Own code, written from NORVEDEX's callers (frmchart and its designer): the Chart
' control keeps its areas, series, legends and titles and draws the points simply, the same way on
' screen and for print; no renderer of the library is rebuilt.
Namespace System.Windows.Forms.DataVisualization.Charting

    Public Class Chart
        Inherits Control
        Implements Global.System.ComponentModel.ISupportInitialize

        Private ReadOnly colors As Color() = {Color.SteelBlue, Color.Orange, Color.SeaGreen, Color.IndianRed, Color.MediumPurple, Color.Goldenrod, Color.Teal, Color.HotPink}
        Private dataSrc As Object
        Friend DataVersion As Integer
        Public ReadOnly Property ChartAreas As New ChartAreaCollection
        Public ReadOnly Property Series As New SeriesCollection With {.Chart = Me}
        Public ReadOnly Property Legends As New LegendCollection
        Public ReadOnly Property Titles As New TitleCollection
        Public ReadOnly Property BorderSkin As New BorderSkin
        Public ReadOnly Property Printing As PrintingManager
        Public Property BorderlineColor As Color
        Public Property BorderlineWidth As Integer = 1
        Public Property BorderlineDashStyle As ChartDashStyle
        ''' <summary>
        ''' Palette is only stored here, and series colors always come from the fixed colors list.
        ''' The library instead derives default series colors from the chosen palette.
        ''' </summary>
        Public Property Palette As ChartColorPalette
        Public Property TextAntiAliasingQuality As TextAntiAliasingQuality
        Public Event PostPaint As EventHandler(Of ChartPaintEventArgs)

        Public Sub New()
            Printing = New PrintingManager(Me)
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        End Sub

        Public Property DataSource As Object
            Get
                Return dataSrc
            End Get
            Set(value As Object)
                dataSrc = value
                DataVersion += 1
                Invalidate()
            End Set
        End Property

        Public Sub BeginInit() Implements Global.System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements Global.System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Draw(e.Graphics, ClientRectangle)
        End Sub

        ' Titles on top, the legend (if any) on the right, then each series in the plot area:
        ' bars for Column, Bar, Funnel and Pyramid, slices for Pie, a polyline for Line and Area.
        Friend Sub Draw(g As Graphics, r As Rectangle)
            g.FillRectangle(New SolidBrush(BackColor), r)
            Dim top As Single = r.Top + 6
            For Each t In Titles.List
                If t.Text <> "" Then
                    Dim sz = g.MeasureString(t.Text, t.Font)
                    Dim tr As New RectangleF(r.Left + (r.Width - sz.Width) / 2, top, sz.Width, sz.Height)
                    g.FillRectangle(New SolidBrush(t.BackColor), tr)
                    If Not t.BorderColor.IsEmpty Then g.DrawRectangle(New Pen(t.BorderColor), tr.X, tr.Y, tr.Width, tr.Height)
                    g.DrawString(t.Text, t.Font, New SolidBrush(t.ForeColor), tr.Location)
                    top += sz.Height + 6
                End If
            Next
            Dim plot As New Rectangle(r.Left + 40, CInt(top) + 20, r.Width - 70, r.Bottom - CInt(top) - 50)
            ' Only the first legend and the first chart area are used. The legend lists one entry
            ' per series even for Pie, whereas the library's legend lists each data point of a
            ' pie.
            If Legends.Count > 0 Then
                Dim lg = Legends(0)
                plot.Width -= 170
                Dim lr As New Rectangle(plot.Right + 20, plot.Top, 160, 30 + 20 * Series.Count)
                g.FillRectangle(New SolidBrush(lg.BackColor), lr)
                g.DrawString(lg.Title, lg.Font, New SolidBrush(lg.ForeColor), lr.X + 4, lr.Y + 4)
                For i = 0 To Series.Count - 1
                    g.FillRectangle(New SolidBrush(colors(i Mod colors.Length)), lr.X + 6, lr.Y + 30 + 20 * i, 12, 12)
                    g.DrawString(Series(i).Name, lg.Font, New SolidBrush(lg.ForeColor), lr.X + 22, lr.Y + 26 + 20 * i)
                Next
            End If
            If ChartAreas.Count > 0 Then g.FillRectangle(New SolidBrush(ChartAreas(0).BackColor), plot)
            For i = 0 To Series.Count - 1
                Dim cg = DrawSeries(g, r, plot, Series(i), colors(i Mod colors.Length))
                RaiseEvent PostPaint(Me, New ChartPaintEventArgs(Me, Series(i), cg))
            Next
            If BorderlineWidth > 0 AndAlso Not BorderlineColor.IsEmpty Then g.DrawRectangle(New Pen(BorderlineColor, BorderlineWidth), r.X, r.Y, r.Width - 1, r.Height - 1)
        End Sub

        Private Function DrawSeries(g As Graphics, r As Rectangle, plot As Rectangle, s As Series, col As Color) As ChartGraphics
            Dim n = s.Points.Count
            ' Only the first Y value of each point is drawn, and points are placed by their index.
            ' The library places them by their X values when those are set.
            Dim vals = s.Points.List.Select(Function(p) p.YValues(0)).ToArray
            Dim cg As New ChartGraphics(g, r, plot, n, If(n = 0, 0, Math.Min(0, vals.Min)), If(n = 0, 1, Math.Max(0, vals.Max) * 1.1))
            If n = 0 Then Return cg
            Dim lblFont = If(ChartAreas.Count > 0, ChartAreas(0).AxisX.LabelStyle.Font, Font)
            Dim valBrush As New SolidBrush(s.LabelForeColor)
            Dim fill As New SolidBrush(col)
            Dim valText = Function(i As Integer) If(s.IsValueShownAsLabel, vals(i).ToString(s.LabelFormat), "")
            Select Case s.ChartType
                Case SeriesChartType.Pie
                    Dim total = vals.Sum(Function(v) Math.Abs(v))
                    Dim d = Math.Min(plot.Width, plot.Height) - 20
                    Dim sq As New Rectangle(plot.Left + (plot.Width - d) \ 2, plot.Top + (plot.Height - d) \ 2, d, d)
                    Dim angle As Single = -90
                    For i = 0 To n - 1
                        Dim sweep = CSng(If(total = 0, 360 / n, Math.Abs(vals(i)) / total * 360))
                        g.FillPie(New SolidBrush(colors(i Mod colors.Length)), sq, angle, sweep)
                        Dim mid = (angle + sweep / 2) * Math.PI / 180
                        g.DrawString(s.Points(i).AxisLabel & " " & valText(i), s.Font, valBrush, CSng(sq.Left + d / 2 + Math.Cos(mid) * d / 3 - 20), CSng(sq.Top + d / 2 + Math.Sin(mid) * d / 3 - 8))
                        angle += sweep
                    Next
                Case SeriesChartType.Bar
                    Dim slot = plot.Height / n
                    For i = 0 To n - 1
                        Dim x0 = cg.ValueToX(0), x1 = cg.ValueToX(vals(i))
                        Dim y = CSng(plot.Top + slot * i + slot * 0.2)
                        g.FillRectangle(fill, Math.Min(x0, x1), y, Math.Abs(x1 - x0), CSng(slot * 0.6))
                        g.DrawString(s.Points(i).AxisLabel, lblFont, Brushes.Black, r.Left + 2, y)
                        g.DrawString(valText(i), s.Font, valBrush, Math.Max(x0, x1) + 4, y)
                    Next
                Case SeriesChartType.Funnel, SeriesChartType.Pyramid
                    Dim slot = plot.Height / n
                    Dim maxAbs = vals.Max(Function(v) Math.Abs(v))
                    For i = 0 To n - 1
                        Dim w = CSng(If(maxAbs = 0, 0, Math.Abs(vals(i)) / maxAbs * plot.Width))
                        Dim row = If(s.ChartType = SeriesChartType.Funnel, i, n - 1 - i)
                        Dim y = CSng(plot.Top + slot * row + 1)
                        g.FillRectangle(New SolidBrush(colors(i Mod colors.Length)), plot.Left + (plot.Width - w) / 2, y, w, CSng(slot - 2))
                        g.DrawString(s.Points(i).AxisLabel & " " & valText(i), s.Font, valBrush, plot.Left + 4, y)
                    Next
                Case SeriesChartType.Line, SeriesChartType.Area
                    Dim pts = Enumerable.Range(0, n).Select(Function(i) New PointF(cg.ToX(i + 1), cg.ToY(vals(i)))).ToList
                    If s.ChartType = SeriesChartType.Area Then
                        g.FillPolygon(fill, pts.Concat({New PointF(pts(n - 1).X, cg.ToY(0)), New PointF(pts(0).X, cg.ToY(0))}).ToArray)
                    End If
                    If n > 1 Then g.DrawLines(New Pen(col, 3), pts.ToArray)
                    For i = 0 To n - 1
                        g.FillEllipse(fill, pts(i).X - 4, pts(i).Y - 4, 8, 8)
                        g.DrawString(valText(i), s.Font, valBrush, pts(i).X - 10, pts(i).Y - 22)
                    Next
                Case Else ' Column
                    Dim w = CSng(plot.Width / n * 0.6)
                    For i = 0 To n - 1
                        Dim y0 = cg.ToY(0), y1 = cg.ToY(vals(i))
                        g.FillRectangle(fill, cg.ToX(i + 1) - w / 2, Math.Min(y0, y1), w, Math.Abs(y1 - y0))
                        g.DrawString(valText(i), s.Font, valBrush, cg.ToX(i + 1) - 10, Math.Min(y0, y1) - 22)
                    Next
            End Select
            Select Case s.ChartType
                Case SeriesChartType.Column, SeriesChartType.Line, SeriesChartType.Area
                    g.DrawLine(Pens.Black, plot.Left, cg.ToY(0), plot.Right, cg.ToY(0))
                    g.DrawLine(Pens.Black, plot.Left, plot.Top, plot.Left, plot.Bottom)
                    For i = 0 To n - 1
                        g.DrawString(s.Points(i).AxisLabel, lblFont, Brushes.Black, cg.ToX(i + 1) - 20, plot.Bottom + 4)
                    Next
            End Select
            Return cg
        End Function
    End Class

    Public Class PrintingManager
        Private ReadOnly chart As Chart
        Friend Sub New(c As Chart)
            chart = c
        End Sub
        ' Draws the chart as it stands into the given rectangle of a print page.
        Public Sub PrintPaint(graphics As Graphics, position As Rectangle)
            chart.Draw(graphics, position)
        End Sub
    End Class

    Public Class ChartPaintEventArgs
        Inherits EventArgs
        Public ReadOnly Property Chart As Chart
        Public ReadOnly Property ChartElement As Object
        Public ReadOnly Property ChartGraphics As ChartGraphics
        Friend Sub New(c As Chart, element As Object, cg As ChartGraphics)
            Chart = c
            ChartElement = element
            ChartGraphics = cg
        End Sub
    End Class

    ' Maps axis values onto the plot: X positions 1..n are the points' slots, Y runs from the lowest
    ' to the highest value. Relative positions are percentages of the whole chart rectangle.
    Public Class ChartGraphics
        Public ReadOnly Property Graphics As Graphics
        Private ReadOnly whole, plot As Rectangle
        Private ReadOnly n As Integer
        Private ReadOnly yMin, yMax As Double
        Friend Sub New(g As Graphics, r As Rectangle, p As Rectangle, count As Integer, lo As Double, hi As Double)
            Graphics = g : whole = r : plot = p : n = Math.Max(count, 1) : yMin = lo : yMax = If(hi > lo, hi, lo + 1)
        End Sub
        Friend Function ToX(x As Double) As Single
            Return CSng(plot.Left + (x - 0.5) / n * plot.Width)
        End Function
        Friend Function ToY(v As Double) As Single
            Return CSng(plot.Bottom - (v - yMin) / (yMax - yMin) * plot.Height)
        End Function
        Friend Function ValueToX(v As Double) As Single
            Return CSng(plot.Left + (v - yMin) / (yMax - yMin) * plot.Width)
        End Function
        ''' <summary>
        ''' chartAreaName is ignored here, while the library converts through the axis of the named
        ''' chart area.
        ''' </summary>
        Public Function GetPositionFromAxis(chartAreaName As String, axis As AxisName, axisValue As Double) As Double
            If axis = AxisName.X Then Return (ToX(axisValue) - whole.Left) * 100.0 / whole.Width
            Return (ToY(axisValue) - whole.Top) * 100.0 / whole.Height
        End Function
        Public Function GetAbsolutePoint(point As PointF) As PointF
            Return New PointF(whole.Left + point.X * whole.Width / 100, whole.Top + point.Y * whole.Height / 100)
        End Function
    End Class

End Namespace
