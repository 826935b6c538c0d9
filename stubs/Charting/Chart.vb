' STAND-IN for System.Windows.Forms.DataVisualization.Charting.Chart, not the real library: a control that
' keeps what is set and draws each enabled series as lines within its area's axis ranges.
Namespace Global.System.Windows.Forms.DataVisualization.Charting

    Public Class Chart
        Inherits Control
        Implements Global.System.ComponentModel.ISupportInitialize

        Public ReadOnly Property ChartAreas As NamedCollection(Of ChartArea)
        Public ReadOnly Property Series As NamedCollection(Of Series)
        Public ReadOnly Property Legends As NamedCollection(Of Legend)
        Public Property Palette As ChartColorPalette
        Public Property PaletteCustomColors As Color()

        Public Event GetToolTipText As EventHandler(Of ToolTipEventArgs)
        Public Event CursorPositionChanged As EventHandler(Of CursorEventArgs)
        Public Event AxisViewChanged As EventHandler(Of ViewEventArgs)

        ' Where each drawn point is, for tooltips.
        Private ReadOnly drawn As New List(Of Tuple(Of PointF, Series, Integer))
        Private ReadOnly tip As New ToolTip
        Private tipText As String = ""
        Private downX As Integer

        Public Sub New()
            ChartAreas = New NamedCollection(Of ChartArea) With {.Owner = Me}
            Series = New NamedCollection(Of Series) With {.Owner = Me}
            Legends = New NamedCollection(Of Legend) With {.Owner = Me}
            DoubleBuffered = True
            ResizeRedraw = True
        End Sub

        Public Sub BeginInit() Implements Global.System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements Global.System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Public Sub SaveImage(imageFileName As String, format As ChartImageFormat)
            Using bmp As New Bitmap(Math.Max(1, Width), Math.Max(1, Height))
                Using g As Graphics = Graphics.FromImage(bmp)
                    g.Clear(BackColor)
                    Render(g)
                End Using
                Dim f As Imaging.ImageFormat = Imaging.ImageFormat.Png
                Select Case format
                    Case ChartImageFormat.Jpeg : f = Imaging.ImageFormat.Jpeg
                    Case ChartImageFormat.Bmp : f = Imaging.ImageFormat.Bmp
                    Case ChartImageFormat.Gif : f = Imaging.ImageFormat.Gif
                End Select
                bmp.Save(imageFileName, f)
            End Using
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Render(e.Graphics)
        End Sub

        Private Sub Render(g As Graphics)
            drawn.Clear()
            For Each a As ChartArea In ChartAreas
                If a.Visible Then DrawArea(g, a)
            Next
            DrawLegend(g)
        End Sub

        Private Function AreaSeries(a As ChartArea) As List(Of Series)
            Return Series.Where(Function(s) s.ChartArea = a.Name).ToList()
        End Function

        ' Axis range in axis units (log10 on a log axis): what is set, else the data's extent.
        Private Shared Function Range(ax As Axis, values As IEnumerable(Of Double), viewStart As Double, viewEnd As Double) As Double()
            Dim v As List(Of Double) = values.Where(Function(d) Not Double.IsNaN(d) AndAlso (Not ax.IsLogarithmic OrElse d > 0)).ToList()
            Dim lo As Double = If(Double.IsNaN(viewStart), ax.Minimum, viewStart)
            Dim hi As Double = If(Double.IsNaN(viewEnd), ax.Maximum, viewEnd)
            If Double.IsNaN(lo) OrElse (ax.IsLogarithmic AndAlso lo <= 0) Then lo = If(v.Count > 0, v.Min(), 1)
            If Double.IsNaN(hi) OrElse (ax.IsLogarithmic AndAlso hi <= 0) Then hi = If(v.Count > 0, v.Max(), 10)
            If ax.IsLogarithmic Then
                lo = Math.Log10(lo)
                hi = Math.Log10(hi)
            End If
            If hi <= lo Then hi = lo + If(lo = 0, 1, Math.Abs(lo) / 10)
            Return {lo, hi}
        End Function

        Private Shared Function ToAxis(ax As Axis, value As Double) As Double
            If ax.IsLogarithmic Then Return If(value > 0, Math.Log10(value), Double.NaN)
            Return value
        End Function

        Private Shared Function Ticks(ax As Axis, lo As Double, hi As Double) As List(Of Double)
            Dim stp As Double = ax.Interval
            If Not stp > 0 Then
                If ax.IsLogarithmic Then
                    stp = Math.Max(1, Math.Ceiling((hi - lo) / 8))
                Else
                    Dim raw As Double = (hi - lo) / 5
                    Dim p As Double = 10 ^ Math.Floor(Math.Log10(raw))
                    stp = p * If(raw / p < 1.5, 1, If(raw / p < 3.5, 2, If(raw / p < 7.5, 5, 10)))
                End If
            End If
            While (hi - lo) / stp > 50
                stp *= 2
            End While
            Dim list As New List(Of Double)
            Dim t As Double = Math.Ceiling(lo / stp - 0.000001) * stp
            While t <= hi + stp * 0.000001
                list.Add(t)
                t += stp
            End While
            Return list
        End Function

        Private Shared Function DashOf(d As ChartDashStyle) As Drawing2D.DashStyle
            Select Case d
                Case ChartDashStyle.Dash : Return Drawing2D.DashStyle.Dash
                Case ChartDashStyle.DashDot : Return Drawing2D.DashStyle.DashDot
                Case ChartDashStyle.DashDotDot : Return Drawing2D.DashStyle.DashDotDot
                Case ChartDashStyle.Dot : Return Drawing2D.DashStyle.Dot
            End Select
            Return Drawing2D.DashStyle.Solid
        End Function

        Private Shared Function Shown(ax As Axis, used As Boolean) As Boolean
            Return ax.Enabled = AxisEnabled.True OrElse (ax.Enabled = AxisEnabled.Auto AndAlso used)
        End Function

        Private Sub DrawArea(g As Graphics, a As ChartArea)
            Dim r As RectangleF = a.InnerPlotPosition.Within(a.Position.Within(New RectangleF(0, 0, Width, Height)))
            If r.Width < 2 OrElse r.Height < 2 Then Return
            If a.BackColor.A > 0 Then
                Using b As New SolidBrush(a.BackColor)
                    g.FillRectangle(b, r)
                End Using
            End If
            Dim all As List(Of Series) = AreaSeries(a)
            Dim shownSeries As List(Of Series) = all.Where(Function(s) s.Enabled).ToList()
            Dim xr As Double() = Range(a.AxisX, shownSeries.SelectMany(Function(s) s.Points.Select(Function(p) p.XValue)), a.AxisX.ScaleView.ViewStart, a.AxisX.ScaleView.ViewEnd)
            a.Plot = r
            a.XLow = xr(0)
            a.XHigh = xr(1)
            Dim yr(1)() As Double
            For k As Integer = 0 To 1
                Dim ax As Axis = If(k = 0, a.AxisY, a.AxisY2)
                Dim kind As AxisType = CType(k, AxisType)
                yr(k) = Range(ax, shownSeries.Where(Function(s) s.YAxisType = kind).SelectMany(Function(s) s.Points.Select(Function(p) p.YValues(0))), Double.NaN, Double.NaN)
                If Shown(ax, all.Any(Function(s) s.YAxisType = kind)) Then DrawAxis(g, ax, r, yr(k), If(k = 0, 1, 2))
            Next
            If Shown(a.AxisX, all.Count > 0) Then DrawAxis(g, a.AxisX, r, xr, 0)
            If Shown(a.AxisX2, False) Then DrawAxis(g, a.AxisX2, r, xr, 3)

            Dim oldClip As Region = g.Clip
            g.SetClip(r)
            For Each s As Series In shownSeries
                Dim ax As Axis = If(s.YAxisType = AxisType.Secondary, a.AxisY2, a.AxisY)
                Dim ylh As Double() = yr(If(s.YAxisType = AxisType.Secondary, 1, 0))
                Dim line As New List(Of PointF)
                Using pen As New Pen(s.Color)
                    For i As Integer = 0 To s.Points.Count
                        Dim px As Double = Double.NaN, py As Double = Double.NaN
                        If i < s.Points.Count Then
                            px = r.Left + (ToAxis(a.AxisX, s.Points(i).XValue) - xr(0)) / (xr(1) - xr(0)) * r.Width
                            py = r.Bottom - (ToAxis(ax, s.Points(i).YValues(0)) - ylh(0)) / (ylh(1) - ylh(0)) * r.Height
                        End If
                        If Double.IsNaN(px) OrElse Double.IsNaN(py) OrElse Math.Abs(px) > 100000.0 OrElse Math.Abs(py) > 100000.0 Then
                            If line.Count > 1 Then g.DrawLines(pen, line.ToArray())
                            line.Clear()
                        Else
                            line.Add(New PointF(CSng(px), CSng(py)))
                            drawn.Add(Tuple.Create(line.Last(), s, i))
                        End If
                    Next
                End Using
            Next
            If Not Double.IsNaN(a.CursorX.Position) Then
                Dim cx As Single = CSng(r.Left + (ToAxis(a.AxisX, a.CursorX.Position) - xr(0)) / (xr(1) - xr(0)) * r.Width)
                If Not Single.IsNaN(cx) Then g.DrawLine(Pens.Red, cx, r.Top, cx, r.Bottom)
            End If
            g.Clip = oldClip
        End Sub

        ' side: 0 bottom (X), 1 left (Y), 2 right (Y2), 3 top (X2).
        Private Sub DrawAxis(g As Graphics, ax As Axis, r As RectangleF, lh As Double(), side As Integer)
            Dim font As Font = If(ax.LabelStyle.Font, Me.Font)
            Dim horizontal As Boolean = side = 0 OrElse side = 3
            Using gridPen As New Pen(ax.MajorGrid.LineColor), tickPen As New Pen(ax.MajorTickMark.LineColor), labelBrush As New SolidBrush(ax.LabelStyle.ForeColor)
                gridPen.DashStyle = DashOf(ax.MajorGrid.LineDashStyle)
                For Each t As Double In Ticks(ax, lh(0), lh(1))
                    Dim f As Single = CSng((t - lh(0)) / (lh(1) - lh(0)))
                    Dim p As Single = If(horizontal, r.Left + f * r.Width, r.Bottom - f * r.Height)
                    If ax.MajorGrid.Enabled Then
                        If horizontal Then g.DrawLine(gridPen, p, r.Top, p, r.Bottom) Else g.DrawLine(gridPen, r.Left, p, r.Right, p)
                    End If
                    Dim edge As Single = {r.Bottom, r.Left, r.Right, r.Top}(side)
                    Dim outward As Single = If(side = 0 OrElse side = 2, 1, -1)
                    If ax.MajorTickMark.Enabled Then
                        If horizontal Then g.DrawLine(tickPen, p, edge, p, edge + 4 * outward) Else g.DrawLine(tickPen, edge, p, edge + 4 * outward, p)
                    End If
                    If ax.LabelStyle.Enabled Then
                        Dim text As String = If(ax.IsLogarithmic, 10 ^ t, t).ToString(If(ax.LabelStyle.Format = "", "G", ax.LabelStyle.Format))
                        Dim size As SizeF = g.MeasureString(text, font)
                        Dim state As Drawing2D.GraphicsState = g.Save()
                        If horizontal Then
                            g.TranslateTransform(p, edge + outward * (6 + size.Height / 2))
                        Else
                            g.TranslateTransform(edge + outward * (6 + If(ax.LabelStyle.Angle = 0, size.Width, size.Height) / 2), p)
                        End If
                        g.RotateTransform(ax.LabelStyle.Angle)
                        g.DrawString(text, font, labelBrush, -size.Width / 2, -size.Height / 2)
                        g.Restore(state)
                    End If
                Next
            End Using
            If ax.LineWidth > 0 Then
                Using pen As New Pen(ax.LineColor, ax.LineWidth)
                    Select Case side
                        Case 0 : g.DrawLine(pen, r.Left, r.Bottom, r.Right, r.Bottom)
                        Case 1 : g.DrawLine(pen, r.Left, r.Top, r.Left, r.Bottom)
                        Case 2 : g.DrawLine(pen, r.Right, r.Top, r.Right, r.Bottom)
                        Case 3 : g.DrawLine(pen, r.Left, r.Top, r.Right, r.Top)
                    End Select
                End Using
            End If
        End Sub

        Private Sub DrawLegend(g As Graphics)
            If Legends.Count = 0 Then Return
            Dim lg As Legend = Legends(0)
            Dim font As Font = If(lg.Font, Me.Font)
            Dim items As List(Of Series) = Series.Where(Function(s) s.Enabled AndAlso s.IsVisibleInLegend).ToList()
            Dim widths As List(Of Single) = items.Select(Function(s) 24 + g.MeasureString(If(s.LegendText = "", s.Name, s.LegendText), font).Width + 12).ToList()
            Dim x As Single = (Width - widths.Sum()) / 2
            Dim y As Single = If(lg.Docking = Docking.Top, 2, Height - font.Height - 2)
            Using textBrush As New SolidBrush(lg.ForeColor)
                For i As Integer = 0 To items.Count - 1
                    Using pen As New Pen(items(i).Color, 3)
                        g.DrawLine(pen, x, y + font.Height / 2.0F, x + 20, y + font.Height / 2.0F)
                    End Using
                    g.DrawString(If(items(i).LegendText = "", items(i).Name, items(i).LegendText), font, textBrush, x + 24, y)
                    x += widths(i)
                Next
            End Using
        End Sub

        ' The area that takes the user's cursor: visible, cursor enabled, containing the point.
        Private Function UserArea(x As Integer, y As Integer) As ChartArea
            Return ChartAreas.FirstOrDefault(Function(a) a.Visible AndAlso a.CursorX.IsUserEnabled AndAlso a.Plot.Contains(x, y))
        End Function

        Private Shared Function XAt(a As ChartArea, x As Integer) As Double
            Dim v As Double = a.XLow + (x - a.Plot.Left) / a.Plot.Width * (a.XHigh - a.XLow)
            Return If(a.AxisX.IsLogarithmic, 10 ^ v, v)
        End Function

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            downX = e.X
        End Sub

        ' A drag selects a zoom range, a right click resets the zoom, a click places the cursor.
        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            Dim a As ChartArea = UserArea(e.X, e.Y)
            If a Is Nothing Then Return
            If e.Button = MouseButtons.Right Then
                a.AxisX.ScaleView.ZoomReset(0)
                RaiseEvent AxisViewChanged(Me, New ViewEventArgs With {.ChartArea = a, .Axis = a.AxisX, .NewPosition = Double.NaN, .NewSize = Double.NaN})
            ElseIf Math.Abs(e.X - downX) > 4 AndAlso a.CursorX.IsUserSelectionEnabled Then
                Dim v1 As Double = XAt(a, Math.Min(e.X, downX)), v2 As Double = XAt(a, Math.Max(e.X, downX))
                a.AxisX.ScaleView.Zoom(v1, v2)
                RaiseEvent AxisViewChanged(Me, New ViewEventArgs With {.ChartArea = a, .Axis = a.AxisX, .NewPosition = v1, .NewSize = v2 - v1})
            Else
                a.CursorX.Position = XAt(a, e.X)
                RaiseEvent CursorPositionChanged(Me, New CursorEventArgs With {.ChartArea = a, .Axis = a.AxisX, .NewPosition = a.CursorX.Position})
            End If
            Invalidate()
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            Dim hit As Tuple(Of PointF, Series, Integer) = drawn.FirstOrDefault(Function(d) Math.Abs(d.Item1.X - e.X) <= 5 AndAlso Math.Abs(d.Item1.Y - e.Y) <= 5)
            Dim text As String = ""
            If hit IsNot Nothing Then
                Dim args As New ToolTipEventArgs With {.X = e.X, .Y = e.Y, .HitTestResult = New HitTestResult With {.ChartElementType = ChartElementType.DataPoint, .Series = hit.Item2, .PointIndex = hit.Item3}}
                RaiseEvent GetToolTipText(Me, args)
                text = args.Text
            End If
            If text <> tipText Then
                tipText = text
                If text = "" Then tip.Hide(Me) Else tip.Show(text, Me, e.X + 12, e.Y + 12)
            End If
        End Sub

    End Class

End Namespace
