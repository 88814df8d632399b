' Stand-in for the charting controls (System.Windows.Forms.DataVisualization.Charting), which Mono
' has only as a skeleton. It holds what Form1, Programmazione, Grafico and Instagrafici set and
' draws plainly: titles, one chart area with its axes, Line and StackedColumn series with their
' labels, and the legend.
Namespace System.Windows.Forms.DataVisualization.Charting

    Public Enum SeriesChartType
        Line
        StackedColumn
    End Enum

    Public Enum ChartDashStyle
        Solid
        DashDot
    End Enum

    Public Enum GradientStyle
        TopBottom
    End Enum

    Public Enum MarkerStyle
        Diamond
    End Enum

    Public Enum LabelOutsidePlotAreaStyle
        Yes
    End Enum

    Public Enum LabelAlignmentStyles
        Right
    End Enum

    ''' <summary>Elements looked up by index or by name; a second element of the same name throws.</summary>
    Public Class ChartElementCollection(Of T)
        Inherits Collection(Of T)
        Private ReadOnly owner As Control
        Private ReadOnly getName As Func(Of T, String)

        Friend Sub New(owner As Control, getName As Func(Of T, String))
            Me.owner = owner
            Me.getName = getName
        End Sub

        Default Public Overloads ReadOnly Property Item(name As String) As T
            Get
                For Each element In Me
                    If getName(element) = name Then Return element
                Next
                Throw New ArgumentException("No chart element is named '" & name & "'.")
            End Get
        End Property

        Protected Overrides Sub InsertItem(index As Integer, item As T)
            For Each element In Me
                If getName(element) = getName(item) Then Throw New ArgumentException("A chart element named '" & getName(item) & "' already exists.")
            Next
            MyBase.InsertItem(index, item)
            owner.Invalidate()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            owner.Invalidate()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            owner.Invalidate()
        End Sub
    End Class

    Public Class SeriesCollection
        Inherits ChartElementCollection(Of Series)

        Friend Sub New(owner As Control)
            MyBase.New(owner, Function(s) s.Name)
        End Sub

        Public Overloads Function Add(name As String) As Series
            Dim s As New Series(name)
            Add(s)
            Return s
        End Function
    End Class

    Public Class DataPointCollection
        Inherits Collection(Of DataPoint)

        Public Function AddXY(xValue As Object, yValue As Object) As Integer
            Add(New DataPoint With {.X = xValue, .Y = CDbl(yValue)})
            Return Count - 1
        End Function

        ''' <summary>Replaces the points with one point per (x, y) pair.</summary>
        Public Sub DataBindXY(xValues As IEnumerable, yValues As IEnumerable)
            Clear()
            Dim ys = yValues.GetEnumerator()
            For Each x In xValues
                If Not ys.MoveNext() Then Exit For
                AddXY(x, ys.Current)
            Next
        End Sub
    End Class

    Public Class DataPoint
        Friend X As Object
        Friend Y As Double
        Public Property Label As String = ""
        ''' <summary>
        ''' ToolTip is stored but never shown in this stub, while the library shows a point's
        ''' tooltip when the mouse rests over that point.
        ''' </summary>
        Public Property ToolTip As String = ""
        Public Property Color As Color
        Public Property LabelForeColor As Color
        Public Property LabelBackColor As Color
        Public Property LabelBorderColor As Color
        Public Property IsValueShownAsLabel As Boolean
    End Class

    Public Class SmartLabelStyle
        Public Property Enabled As Boolean
        Public Property AllowOutsidePlotArea As LabelOutsidePlotAreaStyle
        Public Property IsMarkerOverlappingAllowed As Boolean
        Public Property MovingDirection As LabelAlignmentStyles
    End Class

    Public Class Series
        Public Sub New()
        End Sub

        Public Sub New(name As String)
            Me.Name = name
        End Sub

        Public Property Name As String = ""
        Public ReadOnly Property Points As New DataPointCollection
        ''' <summary>
        ''' ChartType defaults to Line here, because Line is the first member of this stub's enum,
        ''' while the library's Series defaults to Column.
        ''' </summary>
        Public Property ChartType As SeriesChartType
        Public Property IsValueShownAsLabel As Boolean
        Public Property IsXValueIndexed As Boolean
        Public Property Color As Color
        Public Property BorderColor As Color
        Public Property BorderWidth As Integer = 1
        ''' <summary>
        ''' BackSecondaryColor and BackGradientStyle are kept but never drawn in this stub, while
        ''' the library fills columns with a gradient from Color to BackSecondaryColor.
        ''' </summary>
        Public Property BackSecondaryColor As Color
        Public Property BackGradientStyle As GradientStyle
        Public Property MarkerSize As Integer = 5
        ''' <summary>
        ''' Markers are never drawn in this stub, while the library draws a shape of MarkerStyle and
        ''' MarkerSize at each point of a line series.
        ''' </summary>
        Public Property MarkerStyle As MarkerStyle
        Public Property LabelForeColor As Color = Color.Black
        ''' <summary>
        ''' SmartLabelStyle is ignored in this stub, so a label always sits centred on its column or
        ''' just above its line point; the library moves labels that would overlap.
        ''' </summary>
        Public ReadOnly Property SmartLabelStyle As New SmartLabelStyle
    End Class

    Public Class Grid
        Public Property LineColor As Color = Color.Black
        Public Property LineDashStyle As ChartDashStyle
    End Class

    Public Class TickMark
        Public Property LineColor As Color = Color.Black
    End Class

    Public Class LabelStyle
        Public Property Angle As Integer
        Public Property ForeColor As Color = Color.Black
        Public Property Font As Font
    End Class

    Public Class Axis
        Public Property Title As String = ""
        Public Property TitleFont As Font
        Public Property TitleForeColor As Color = Color.Black
        Public Property TitleAlignment As StringAlignment
        Public Property Interval As Double = Double.NaN
        Public Property Minimum As Double = Double.NaN
        Public Property Maximum As Double = Double.NaN
        Public ReadOnly Property MajorGrid As New Grid
        Public ReadOnly Property MajorTickMark As New TickMark
        Public ReadOnly Property LabelStyle As New LabelStyle
    End Class

    Public Class ChartArea
        Public Property Name As String = ""
        Public ReadOnly Property AxisX As New Axis
        Public ReadOnly Property AxisX2 As New Axis
        Public ReadOnly Property AxisY As New Axis
        Public Property BorderColor As Color
        Public Property BorderWidth As Integer = 1
        Public Property BackColor As Color
        Public Property BackSecondaryColor As Color
        Public Property BackGradientStyle As GradientStyle
    End Class

    ''' <summary>Position in percent of the chart's size; Auto puts the element at the top right.</summary>
    Public Class ElementPosition
        Public Property Auto As Boolean = True
        Public Property X As Single
        Public Property Y As Single
        Public Property Width As Single
        Public Property Height As Single
    End Class

    Public Class Legend
        Public Property Name As String = ""
        Public ReadOnly Property Position As New ElementPosition
        Public Property AutoFitMinFontSize As Integer = 7
        Public Property IsTextAutoFit As Boolean = True
        Public Property Enabled As Boolean = True
    End Class

    Public Class Title
        Public Property Name As String = ""
        Public Property Text As String = ""
        Public Property Font As Font
        Public Property ForeColor As Color = Color.Black
    End Class

    ''' <summary>
    ''' StripLine has no members here, while the library's StripLine has interval, offset, width and
    ''' colour settings and draws bands across the chart area.
    ''' </summary>
    Public Class StripLine
    End Class

    Public Class Chart
        Inherits Control
        Implements Global.System.ComponentModel.ISupportInitialize

        Private Shared ReadOnly Palette As Color() = {Color.SteelBlue, Color.DarkOrange, Color.SeaGreen, Color.MediumPurple}

        Public Sub New()
            ChartAreas = New ChartElementCollection(Of ChartArea)(Me, Function(a) a.Name)
            Legends = New ChartElementCollection(Of Legend)(Me, Function(l) l.Name)
            Titles = New ChartElementCollection(Of Title)(Me, Function(t) t.Name)
            Series = New SeriesCollection(Me)
            BackColor = Color.White
            DoubleBuffered = True
            ResizeRedraw = True
        End Sub

        Public ReadOnly Property ChartAreas As ChartElementCollection(Of ChartArea)
        Public ReadOnly Property Legends As ChartElementCollection(Of Legend)
        Public ReadOnly Property Titles As ChartElementCollection(Of Title)
        Public ReadOnly Property Series As SeriesCollection
        Public Property BorderlineColor As Color
        Public Property BorderlineDashStyle As ChartDashStyle

        Public Sub BeginInit() Implements Global.System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements Global.System.ComponentModel.ISupportInitialize.EndInit
            Invalidate()
        End Sub

        Private Shared Function NewPen(c As Color, width As Single, style As ChartDashStyle) As Pen
            Return New Pen(c, width) With {.DashStyle = If(style = ChartDashStyle.DashDot, DashStyle.DashDot, DashStyle.Solid)}
        End Function

        Private Shared Sub DrawText(g As Graphics, text As String, f As Font, c As Color, at As PointF, align As ContentAlignment)
            Dim size = g.MeasureString(text, f)
            Dim x = at.X - If(align = ContentAlignment.MiddleRight, size.Width, If(align = ContentAlignment.MiddleLeft, 0, size.Width / 2))
            Using b As New SolidBrush(c)
                g.DrawString(text, f, b, x, at.Y - size.Height / 2)
            End Using
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g = e.Graphics
            If Not BorderlineColor.IsEmpty Then
                Using p = NewPen(BorderlineColor, 1, BorderlineDashStyle)
                    g.DrawRectangle(p, 0, 0, Width - 1, Height - 1)
                End Using
            End If
            Dim top As Single = 4
            For Each t In Titles
                Dim f = If(t.Font, Font)
                Dim h = g.MeasureString(t.Text, f).Height
                DrawText(g, t.Text, f, t.ForeColor, New PointF(Width / 2.0F, top + h / 2), ContentAlignment.MiddleCenter)
                top += h + 2
            Next
            ' Only the first chart area is drawn, and every series is drawn into it, while the
            ' library puts each series in the area that its ChartArea property names and draws
            ' every area.
            If ChartAreas.Count > 0 Then DrawArea(g, ChartAreas(0), RectangleF.FromLTRB(0, top, Width, Height))
            For Each l In Legends
                If l.Enabled Then DrawLegend(g, l)
            Next
        End Sub

        Private Sub DrawArea(g As Graphics, area As ChartArea, bounds As RectangleF)
            Dim ax = area.AxisX, ay = area.AxisY
            ' X slots: the distinct X values in order of first appearance; stacked columns of the
            ' same X value share one slot.
            Dim slots As New List(Of String)
            Dim stack As New Dictionary(Of String, Double)
            Dim lo = 0.0, hi = 0.0
            For Each s In Series
                For Each p In s.Points
                    ' Points are placed by the text of their X value, in order of first
                    ' appearance, as if IsXValueIndexed were always set; when it is not set, the
                    ' library positions points by their numeric X value.
                    Dim key = Convert.ToString(p.X)
                    If Not slots.Contains(key) Then slots.Add(key)
                    Dim v = p.Y
                    If s.ChartType = SeriesChartType.StackedColumn Then
                        stack(key) = If(stack.ContainsKey(key), stack(key), 0) + p.Y
                        v = stack(key)
                    End If
                    lo = Math.Min(lo, v)
                    hi = Math.Max(hi, v)
                Next
            Next

            ' Y scale: Minimum, Maximum and Interval where set, else from the values.
            Dim ymin = If(Double.IsNaN(ay.Minimum), lo, ay.Minimum)
            Dim ymax = If(Double.IsNaN(ay.Maximum), hi, ay.Maximum)
            If ymax <= ymin Then ymax = ymin + 1
            Dim yStep = ay.Interval
            If Double.IsNaN(yStep) OrElse yStep <= 0 Then
                Dim raw = (ymax - ymin) / 5, mag = 10 ^ Math.Floor(Math.Log10(raw))
                yStep = If(raw <= mag, mag, If(raw <= 2 * mag, 2 * mag, If(raw <= 5 * mag, 5 * mag, 10 * mag)))
            End If
            If Double.IsNaN(ay.Maximum) Then ymax = Math.Ceiling(ymax / yStep) * yStep
            Dim xStep = If(Double.IsNaN(ax.Interval) OrElse ax.Interval < 1, 1, CInt(ax.Interval))

            ' Room for axis labels and titles.
            Dim xf = If(ax.LabelStyle.Font, Font), yf = If(ay.LabelStyle.Font, Font)
            Dim xtf = If(ax.TitleFont, Font), ytf = If(ay.TitleFont, Font)
            Dim yLabelW = 0F, xLabelW = 0F
            For v = ymin To ymax + yStep / 1000 Step yStep
                yLabelW = Math.Max(yLabelW, g.MeasureString(v.ToString(), yf).Width)
            Next
            For Each key In slots
                xLabelW = Math.Max(xLabelW, g.MeasureString(key, xf).Width)
            Next
            Dim angle = ax.LabelStyle.Angle * Math.PI / 180
            Dim xLabelH = CSng(If(angle = 0, xf.GetHeight(g), xLabelW * Math.Abs(Math.Sin(angle)) + xf.GetHeight(g) * Math.Abs(Math.Cos(angle))))
            Dim xTitleH = If(ax.Title = "", 0, g.MeasureString(ax.Title, xtf).Height)
            Dim yTitleH = If(ay.Title = "", 0, g.MeasureString(ay.Title, ytf).Height)
            Dim plotTop = bounds.Top + 8
            For Each l In Legends
                If l.Enabled Then plotTop = Math.Max(plotTop, LegendBounds(g, l).Bottom + 4)
            Next
            Dim plot = RectangleF.FromLTRB(bounds.Left + 8 + yTitleH + yLabelW + 8, plotTop, bounds.Right - 16, bounds.Bottom - 8 - xTitleH - xLabelH - 8)
            If plot.Width <= 0 OrElse plot.Height <= 0 Then Return
            Dim slotW = plot.Width / Math.Max(slots.Count, 1)
            Dim toX = Function(key As String) plot.Left + (slots.IndexOf(key) + 0.5F) * slotW
            Dim toY = Function(v As Double) CSng(plot.Bottom - (v - ymin) / (ymax - ymin) * plot.Height)

            If Not area.BackColor.IsEmpty Then
                Using b As New SolidBrush(area.BackColor)
                    g.FillRectangle(b, plot)
                End Using
            End If

            ' Grid, ticks and labels.
            Using yGrid = NewPen(ay.MajorGrid.LineColor, 1, ay.MajorGrid.LineDashStyle), yTick As New Pen(ay.MajorTickMark.LineColor)
                For v = ymin To ymax + yStep / 1000 Step yStep
                    Dim y = toY(v)
                    g.DrawLine(yGrid, plot.Left, y, plot.Right, y)
                    g.DrawLine(yTick, plot.Left - 4, y, plot.Left, y)
                    DrawText(g, v.ToString(), yf, ay.LabelStyle.ForeColor, New PointF(plot.Left - 6, y), ContentAlignment.MiddleRight)
                Next
            End Using
            Using xGrid = NewPen(ax.MajorGrid.LineColor, 1, ax.MajorGrid.LineDashStyle), xTick As New Pen(ax.MajorTickMark.LineColor), xb As New SolidBrush(ax.LabelStyle.ForeColor)
                For i = 0 To slots.Count - 1 Step xStep
                    Dim x = toX(slots(i))
                    g.DrawLine(xGrid, x, plot.Top, x, plot.Bottom)
                    g.DrawLine(xTick, x, plot.Bottom, x, plot.Bottom + 4)
                    If angle = 0 Then
                        DrawText(g, slots(i), xf, ax.LabelStyle.ForeColor, New PointF(x, plot.Bottom + 6 + xf.GetHeight(g) / 2), ContentAlignment.MiddleCenter)
                    Else
                        Dim state = g.Save()
                        g.TranslateTransform(x, plot.Bottom + 6)
                        g.RotateTransform(ax.LabelStyle.Angle)
                        g.DrawString(slots(i), xf, xb, 0, 0, New StringFormat With {.Alignment = StringAlignment.Far, .LineAlignment = StringAlignment.Center})
                        g.Restore(state)
                    End If
                Next
            End Using
            If ax.Title <> "" Then DrawText(g, ax.Title, xtf, ax.TitleForeColor, New PointF(plot.Left + plot.Width / 2, bounds.Bottom - 6 - xTitleH / 2), ContentAlignment.MiddleCenter)
            If ay.Title <> "" Then
                Dim state = g.Save()
                g.TranslateTransform(bounds.Left + 6 + yTitleH / 2, plot.Top + plot.Height / 2)
                g.RotateTransform(-90)
                DrawText(g, ay.Title, ytf, ay.TitleForeColor, PointF.Empty, ContentAlignment.MiddleCenter)
                g.Restore(state)
            End If

            ' Series: shapes first, labels over them.
            g.SetClip(plot)
            g.SmoothingMode = SmoothingMode.AntiAlias
            For pass = 0 To 1
                stack.Clear()
                For index = 0 To Series.Count - 1
                    Dim s = Series(index)
                    Dim seriesColor = If(s.Color.IsEmpty, Palette(index Mod Palette.Length), s.Color)
                    Dim previous As PointF? = Nothing
                    For Each p In s.Points
                        Dim key = Convert.ToString(p.X)
                        Dim c = If(p.Color.IsEmpty, seriesColor, p.Color)
                        Dim at As PointF
                        If s.ChartType = SeriesChartType.StackedColumn Then
                            Dim bottom = If(stack.ContainsKey(key), stack(key), 0)
                            stack(key) = bottom + p.Y
                            Dim r = RectangleF.FromLTRB(toX(key) - slotW * 0.4F, toY(bottom + p.Y), toX(key) + slotW * 0.4F, toY(bottom))
                            If pass = 0 Then
                                Using b As New SolidBrush(c)
                                    g.FillRectangle(b, r)
                                End Using
                            End If
                            at = New PointF(r.X + r.Width / 2, r.Y + r.Height / 2)
                        Else
                            Dim pt As New PointF(toX(key), toY(p.Y))
                            If pass = 0 AndAlso previous.HasValue Then
                                Using pen As New Pen(c, s.BorderWidth)
                                    g.DrawLine(pen, previous.Value, pt)
                                End Using
                            End If
                            previous = pt
                            at = New PointF(pt.X, pt.Y - yf.GetHeight(g))
                        End If
                        Dim text = If(p.Label <> "", p.Label, If(p.IsValueShownAsLabel OrElse s.IsValueShownAsLabel, p.Y.ToString(), ""))
                        If pass = 1 AndAlso text <> "" Then DrawLabel(g, text, at, If(p.LabelForeColor.IsEmpty, s.LabelForeColor, p.LabelForeColor), p)
                    Next
                Next
            Next
            g.ResetClip()
            g.SmoothingMode = SmoothingMode.Default

            Using axisPen As New Pen(Color.Black)
                g.DrawLine(axisPen, plot.Left, plot.Top, plot.Left, plot.Bottom)
                g.DrawLine(axisPen, plot.Left, plot.Bottom, plot.Right, plot.Bottom)
            End Using
            If Not area.BorderColor.IsEmpty Then
                Using p As New Pen(area.BorderColor, area.BorderWidth)
                    g.DrawRectangle(p, plot.X, plot.Y, plot.Width, plot.Height)
                End Using
            End If
        End Sub

        Private Sub DrawLabel(g As Graphics, text As String, at As PointF, foreColor As Color, p As DataPoint)
            Dim size = g.MeasureString(text, Font)
            Dim r As New RectangleF(at.X - size.Width / 2, at.Y - size.Height / 2, size.Width, size.Height)
            If Not p.LabelBackColor.IsEmpty Then
                Using b As New SolidBrush(p.LabelBackColor)
                    g.FillRectangle(b, r)
                End Using
            End If
            If Not p.LabelBorderColor.IsEmpty Then
                Using pen As New Pen(p.LabelBorderColor)
                    g.DrawRectangle(pen, r.X, r.Y, r.Width, r.Height)
                End Using
            End If
            Using b As New SolidBrush(foreColor)
                g.DrawString(text, Font, b, r, New StringFormat With {.Alignment = StringAlignment.Center})
            End Using
        End Sub

        Private Function LegendBounds(g As Graphics, l As Legend) As RectangleF
            Dim lineH = Font.GetHeight(g) + 2
            If Not l.Position.Auto Then Return New RectangleF(l.Position.X * Width / 100, l.Position.Y * Height / 100, l.Position.Width * Width / 100, l.Position.Height * Height / 100)
            Dim w = 0F
            For Each s In Series
                w = Math.Max(w, g.MeasureString(s.Name, Font).Width)
            Next
            Return New RectangleF(Width - w - lineH - 16, 4, w + lineH + 8, Series.Count * lineH + 8)
        End Function

        Private Sub DrawLegend(g As Graphics, l As Legend)
            Dim lineH = Font.GetHeight(g) + 2
            Dim r = LegendBounds(g, l)
            For index = 0 To Series.Count - 1
                Dim s = Series(index)
                Dim y = r.Y + 4 + index * lineH
                Using b As New SolidBrush(If(s.Color.IsEmpty, Palette(index Mod Palette.Length), s.Color))
                    g.FillRectangle(b, r.X + 4, y + 2, lineH - 4, lineH - 4)
                End Using
                DrawText(g, s.Name, Font, ForeColor, New PointF(r.X + lineH + 4, y + lineH / 2), ContentAlignment.MiddleLeft)
            Next
        End Sub
    End Class

End Namespace
