' Stand-in for the DevComponents Instrumentation gauge, which no registry serves. Written from the
' calls that ClimaPDC's windows make. Locations and sizes are fractions of the control: a scale or a
' text is centred on its Location, its Size is the box it fills. A scale wider than tall runs left to
' right, else bottom to top. Look properties are held.
Imports System.Collections.ObjectModel

Namespace DevComponents.Instrumentation

    Public Enum TextAlignment
        BottomCenter
        BottomLeft
        BottomRight
    End Enum

    Public Enum NeedlePointerStyle
        Thick3D
    End Enum

    Public Enum NeedlePointerCapStyle
        ThreeDRing
    End Enum

    Public Enum GradientFillType
        LeftRight
    End Enum

    Public Enum GaugeMarkerStyle
        Rectangle
        None
    End Enum

    Public Enum BarPointerStyle
        Marker
    End Enum

    Public Class GradientFillColor
        Public Property BorderColor As Color
        Public Property BorderWidth As Integer
        Public Property Color1 As Color
        Public Property Color2 As Color
        Public Property GradientFillType As GradientFillType
    End Class

    Public Class GaugeFrame
        Public Property BackColor As New GradientFillColor
        Public Property FrameColor As New GradientFillColor
        Public Property InnerBevel As Single
        Public Property OuterBevel As Single
        Public Property RoundRectangleArc As Single
    End Class

    ''' <summary>Anything in a gauge that has a name; Parent is what it was added to.</summary>
    Public Class GaugeItem
        Friend Parent As Object
        Public Property Name As String

        Friend Function Gauge() As GaugeControl
            Dim p = Parent
            While p IsNot Nothing AndAlso Not TypeOf p Is GaugeControl
                p = DirectCast(p, GaugeItem).Parent
            End While
            Return p
        End Function
    End Class

    ''' <summary>Items looked up by index or by Name.</summary>
    Public Class GaugeCollection(Of T As GaugeItem)
        Inherits Collection(Of T)

        Private ReadOnly _parent As Object

        Friend Sub New(parent As Object)
            _parent = parent
        End Sub

        Default Public Overloads ReadOnly Property Item(name As String) As T
            Get
                For Each i In Me
                    If i.Name = name Then Return i
                Next
                Return Nothing
            End Get
        End Property

        Public Sub AddRange(items As T())
            For Each i In items
                Add(i)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As T)
            item.Parent = _parent
            MyBase.InsertItem(index, item)
        End Sub
    End Class

    Public Class GaugePin
        Inherits GaugeItem
        Public Property Visible As Boolean
    End Class

    Public Class GaugeTickMarkLayout
        Public Property Style As GaugeMarkerStyle
        Public Property Width As Single
        Public Property Length As Single
    End Class

    Public Class GaugeTickMark
        Public Property Interval As Double
        Public Property Layout As New GaugeTickMarkLayout
    End Class

    Public Class GaugeLabels
        Public Property Interval As Double
    End Class

    Public Class GaugeSection
        Inherits GaugeItem
        Public Property FillColor As New GradientFillColor
    End Class

    Public Class GaugePointer
        Inherits GaugeItem

        Private _value As Double

        Public Property AllowUserChange As Boolean
        Public Property BarStyle As BarPointerStyle
        Public Property BulbSize As Single
        Public Property CapFillColor As New GradientFillColor
        Public Property CapOuterBevel As Single
        Public Property CapStyle As NeedlePointerCapStyle
        Public Property CapWidth As Single
        Public Property FillColor As New GradientFillColor
        Public Property Image As Image
        Public Property Length As Single = 0.2F
        Public Property MarkerStyle As GaugeMarkerStyle
        Public Property NeedleStyle As NeedlePointerStyle
        Public Property SnapInterval As Double
        Public Property ThermoBackColor As New GradientFillColor
        Public Property Width As Single = 0.2F

        ''' <summary>A new value redraws the gauge and raises its PointerChanged.</summary>
        Public Property Value As Double
            Get
                Return _value
            End Get
            Set(value As Double)
                If value = _value Then Return
                _value = value
                Gauge()?.OnPointerChanged(Me)
            End Set
        End Property
    End Class

    Public Class GaugeLinearScale
        Inherits GaugeItem

        Public Sub New()
            Pointers = New GaugeCollection(Of GaugePointer)(Me)
            Sections = New GaugeCollection(Of GaugeSection)(Me)
        End Sub

        Public Property BorderColor As Color
        Public Property Labels As New GaugeLabels
        Public Property Location As New PointF(0.5F, 0.5F)
        Public Property MajorTickMarks As New GaugeTickMark
        Public Property MinorTickMarks As New GaugeTickMark
        Public Property MaxPin As New GaugePin
        Public Property MinPin As New GaugePin
        Public Property MinValue As Double
        Public Property MaxValue As Double = 100
        Public ReadOnly Property Pointers As GaugeCollection(Of GaugePointer)
        Public ReadOnly Property Sections As GaugeCollection(Of GaugeSection)
        Public Property Size As New SizeF(0.8F, 0.8F)
        Public Property Width As Single = 0.1F

        Friend Function Bounds(control As Size) As RectangleF
            Dim w = Size.Width * control.Width, h = Size.Height * control.Height
            Return New RectangleF(Location.X * control.Width - w / 2, Location.Y * control.Height - h / 2, w, h)
        End Function

        Friend Function Horizontal(control As Size) As Boolean
            Dim r = Bounds(control)
            Return r.Width >= r.Height
        End Function

        ''' <summary>Where a value lies along the scale, in pixels (x when horizontal, y otherwise).</summary>
        Friend Function Position(value As Double, control As Size) As Single
            Dim r = Bounds(control)
            Dim t = If(MaxValue = MinValue, 0, Math.Max(0, Math.Min(1, (value - MinValue) / (MaxValue - MinValue))))
            Return If(Horizontal(control), r.Left + CSng(t) * r.Width, r.Bottom - CSng(t) * r.Height)
        End Function

        Friend Function ValueAt(p As Point, control As Size) As Double
            Dim r = Bounds(control)
            Dim t = If(Horizontal(control), (p.X - r.Left) / r.Width, (r.Bottom - p.Y) / r.Height)
            Return MinValue + Math.Max(0, Math.Min(1, t)) * (MaxValue - MinValue)
        End Function
    End Class

    Public Class GaugeText
        Inherits GaugeItem

        Private _text As String = ""
        Private _foreColor As Color = Color.Black

        Public Property AutoSize As Boolean
        Public Property BackColor As New GradientFillColor
        Public Property Font As Font
        Public Property Location As New PointF(0.5F, 0.5F)
        Public Property Size As New SizeF(1.0F, 0.2F)
        Public Property TextAlignment As TextAlignment

        Public Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                _text = value
                Gauge()?.Invalidate()
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Return _foreColor
            End Get
            Set(value As Color)
                _foreColor = value
                Gauge()?.Invalidate()
            End Set
        End Property
    End Class

    Public Class PointerChangedEventArgs
        Inherits EventArgs

        Public Sub New(pointer As GaugePointer)
            Me.Pointer = pointer
        End Sub

        Public ReadOnly Property Pointer As GaugePointer
    End Class

    ''' <summary>Draws its linear scales, their pointers at their values and its texts; a click on a
    ''' scale moves the pointers that allow it to the clicked value, snapped.</summary>
    Public Class GaugeControl
        Inherits Control
        Implements ISupportInitialize

        Public Event PointerChanged As EventHandler(Of PointerChangedEventArgs)

        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.AllPaintingInWmPaint Or ControlStyles.ResizeRedraw, True)
            GaugeItems = New GaugeCollection(Of GaugeItem)(Me)
            LinearScales = New GaugeCollection(Of GaugeLinearScale)(Me)
        End Sub

        ''' <summary>
        ''' The frame is held but never painted in this stub, unlike DotNetBar's gauge, which draws
        ''' its frame and back colour around the scales.
        ''' </summary>
        Public Property Frame As New GaugeFrame
        Public ReadOnly Property GaugeItems As GaugeCollection(Of GaugeItem)
        Public ReadOnly Property LinearScales As GaugeCollection(Of GaugeLinearScale)

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Friend Sub OnPointerChanged(pointer As GaugePointer)
            Invalidate()
            RaiseEvent PointerChanged(Me, New PointerChangedEventArgs(pointer))
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            For Each sc In LinearScales
                If Not Rectangle.Round(sc.Bounds(ClientSize)).Contains(e.Location) Then Continue For
                For Each pointer In sc.Pointers
                    If Not pointer.AllowUserChange Then Continue For
                    Dim v = sc.ValueAt(e.Location, ClientSize)
                    If pointer.SnapInterval > 0 Then
                        v = sc.MinValue + Math.Round((v - sc.MinValue) / pointer.SnapInterval) * pointer.SnapInterval
                        v = Math.Min(v, sc.MaxValue)
                    End If
                    pointer.Value = v
                Next
            Next
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g = e.Graphics
            g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            Dim side = Math.Min(Width, Height)
            ' Only linear scales exist and are drawn in this stub, unlike DotNetBar's
            ' GaugeControl, which also has circular scales.
            For Each sc In LinearScales
                Dim horizontal = sc.Horizontal(ClientSize)
                Dim r = sc.Bounds(ClientSize)
                Dim thick = sc.Width * side
                Dim bar = If(horizontal, New RectangleF(r.Left, r.Top + (r.Height - thick) / 2, r.Width, thick),
                                         New RectangleF(r.Left + (r.Width - thick) / 2, r.Top, thick, r.Height))
                ' In this stub, the first section's two colours fill the whole bar and further
                ' sections are ignored, unlike DotNetBar, where each section colours only its own
                ' range of values.
                Dim fill = If(sc.Sections.Count > 0, sc.Sections(0).FillColor, Nothing)
                Using b As Brush = If(fill Is Nothing, New SolidBrush(Color.LightGray),
                        New Drawing2D.LinearGradientBrush(Rectangle.Ceiling(bar), fill.Color1, fill.Color2,
                                                          If(horizontal, 0.0F, 90.0F)))
                    g.FillRectangle(b, bar)
                End Using
                If sc.BorderColor.A > 0 Then
                    Using p As New Pen(sc.BorderColor)
                        g.DrawRectangle(p, bar.X, bar.Y, bar.Width, bar.Height)
                    End Using
                End If
                DrawTicks(g, sc, sc.MinorTickMarks.Interval, bar, horizontal, 0.5F)
                DrawTicks(g, sc, sc.MajorTickMarks.Interval, bar, horizontal, 1.0F)
                If sc.Labels.Interval > 0 Then
                    For v = sc.MinValue To sc.MaxValue + sc.Labels.Interval / 1000 Step sc.Labels.Interval
                        Dim pos = sc.Position(v, ClientSize)
                        Dim box = If(horizontal, New Rectangle(CInt(pos) - 30, CInt(bar.Bottom) + 2, 60, Font.Height),
                                                 New Rectangle(CInt(bar.Left) - 64, CInt(pos) - Font.Height \ 2, 60, Font.Height))
                        TextRenderer.DrawText(g, v.ToString(), Font, box, ForeColor,
                                              If(horizontal, TextFormatFlags.HorizontalCenter, TextFormatFlags.Right))
                    Next
                End If
                ' NeedleStyle, BarStyle, MarkerStyle and the cap and bulb settings are ignored in
                ' this stub. Each pointer is its Image, or else a triangle in FillColor.Color1
                ' (red when that is empty), unlike DotNetBar, which draws each pointer in its
                ' chosen style.
                For Each pointer In sc.Pointers
                    Dim pos = sc.Position(pointer.Value, ClientSize)
                    Dim sz = Math.Max(pointer.Width, pointer.Length) * side
                    Dim c = If(horizontal, New PointF(pos, bar.Top + bar.Height / 2), New PointF(bar.Left + bar.Width / 2, pos))
                    If pointer.Image IsNot Nothing Then
                        g.DrawImage(pointer.Image, c.X - sz / 2, c.Y - sz / 2, sz, sz)
                    Else
                        Dim tip = If(horizontal, New PointF(c.X, bar.Top), New PointF(bar.Left, c.Y))
                        Dim pts = If(horizontal,
                            {tip, New PointF(tip.X - sz / 3, tip.Y - sz / 2), New PointF(tip.X + sz / 3, tip.Y - sz / 2)},
                            {tip, New PointF(tip.X - sz / 2, tip.Y - sz / 3), New PointF(tip.X - sz / 2, tip.Y + sz / 3)})
                        Using b As New SolidBrush(If(pointer.FillColor.Color1.IsEmpty, Color.Red, pointer.FillColor.Color1))
                            g.FillPolygon(b, pts)
                        End Using
                    End If
                Next
            Next
            For Each item In GaugeItems
                Dim text = TryCast(item, GaugeText)
                If text Is Nothing Then Continue For
                Dim w = text.Size.Width * Width, h = text.Size.Height * Height
                Dim box = Rectangle.Round(New RectangleF(text.Location.X * Width - w / 2, text.Location.Y * Height - h / 2, w, h))
                Dim flags = TextFormatFlags.Bottom Or
                    If(text.TextAlignment = TextAlignment.BottomLeft, TextFormatFlags.Left,
                       If(text.TextAlignment = TextAlignment.BottomRight, TextFormatFlags.Right, TextFormatFlags.HorizontalCenter))
                TextRenderer.DrawText(g, text.Text, If(text.Font, Font), box, text.ForeColor, flags)
            Next
        End Sub

        Private Sub DrawTicks(g As Graphics, sc As GaugeLinearScale, interval As Double, bar As RectangleF,
                              horizontal As Boolean, share As Single)
            If interval <= 0 Then Return
            Using p As New Pen(ForeColor)
                For v = sc.MinValue To sc.MaxValue + interval / 1000 Step interval
                    Dim pos = sc.Position(v, ClientSize)
                    If horizontal Then
                        g.DrawLine(p, pos, bar.Bottom, pos, bar.Bottom - bar.Height * share)
                    Else
                        g.DrawLine(p, bar.Right, pos, bar.Right - bar.Width * share, pos)
                    End If
                Next
            End Using
        End Sub
    End Class

End Namespace
