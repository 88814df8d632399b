' Stand-in for the DevComponents DotNetBar controls, which no registry serves. Written from the
' calls that ClimaPDC's windows make: plain Windows Forms controls underneath, look properties held.
Imports System.Collections.ObjectModel
Imports System.Text.RegularExpressions

Namespace DevComponents.DotNetBar

    Public Enum eCornerType
        Square
        Rounded
    End Enum

    Public Enum eButtonColor
        OrangeWithBackground
        Office2007WithBackground
        Flat
        Magenta
        Material
        BlueOrb
    End Enum

    Public Enum eDotNetBarStyle
        StyleManagerControlled
        Office2010
        OfficeMobile2014
        Windows7
        VS2005
        Office2003
    End Enum

    Public Enum eStyleBorderType
        Solid
    End Enum

    Public Enum eImagePosition
        Top
        Bottom
        Right
    End Enum

    Public Enum eColorSchemePart
        PanelText
        PanelBorder
        PanelBackground
    End Enum

    Public Enum eBorderType
        SingleLine
    End Enum

    Public Enum eItemAlignment
        Far
    End Enum

    ''' <summary>Look of a control (BackgroundStyle, Border, Style): held only.</summary>
    Public Class ElementStyle
        Public Property BackColor As Color
        Public Property BackColor2 As Color
        Public Property BorderBottom As eStyleBorderType
        Public Property BorderLeft As eStyleBorderType
        Public Property BorderRight As eStyleBorderType
        Public Property BorderTop As eStyleBorderType
        Public Property BorderColor As Color
        Public Property BorderBottomWidth As Integer
        Public Property BorderLeftWidth As Integer
        Public Property BorderRightWidth As Integer
        Public Property BorderTopWidth As Integer
        Public Property [Class] As String
        Public Property CornerDiameter As Integer
        Public Property CornerType As eCornerType
        Public Property TextColor As Color
    End Class

    ''' <summary>A colour given directly or by scheme part: held only.</summary>
    Public Class ItemStyleColor
        Public Property Color As Color
        Public Property ColorSchemePart As eColorSchemePart
    End Class

    ''' <summary>PanelEx's Style: held only.</summary>
    Public Class ItemStyle
        Public Property Alignment As StringAlignment
        Public Property BackColor1 As New ItemStyleColor
        Public Property Border As eBorderType
        Public Property BorderColor As New ItemStyleColor
        Public Property ForeColor As New ItemStyleColor
        Public Property GradientAngle As Integer
    End Class

    ''' <summary>ButtonX's shape: corner radii held only.</summary>
    Public Class RoundRectangleShapeDescriptor
        Private ReadOnly _radii As Integer()

        Public Sub New(ParamArray radii As Integer())
            _radii = radii
        End Sub
    End Class

    Public Class LabelX
        Inherits Label

        Private _alignment As StringAlignment

        Public Sub New()
            TextAlign = ContentAlignment.MiddleLeft
        End Sub

        Public Property BackgroundStyle As New ElementStyle
        Public Property ImagePosition As eImagePosition
        Public Property SingleLineColor As Color
        Public Property Style As eDotNetBarStyle
        Public Property WordWrap As Boolean

        Public Property TextAlignment As StringAlignment
            Get
                Return _alignment
            End Get
            Set(value As StringAlignment)
                _alignment = value
                TextAlign = If(value = StringAlignment.Center, ContentAlignment.MiddleCenter,
                               If(value = StringAlignment.Far, ContentAlignment.MiddleRight, ContentAlignment.MiddleLeft))
            End Set
        End Property
    End Class

    Public Class ButtonX
        Inherits Button

        Public Property ColorTable As eButtonColor
        ''' <summary>
        ''' Held only. In DotNetBar, turning markup on makes the button render tags in its Text,
        ''' such as bold; this plain Button shows any tags literally.
        ''' </summary>
        Public Property EnableMarkup As Boolean
        Public Property ImageFixedSize As Size
        Public Property ImagePosition As eImagePosition
        Public Property ImageTextSpacing As Integer
        Public Property Shape As RoundRectangleShapeDescriptor
        Public Property StopPulseOnMouseOver As Boolean
        Public Property Style As eDotNetBarStyle
        ''' <summary>
        ''' Held only. DotNetBar draws the named symbol on the button face in place of an image;
        ''' this stub draws no symbol.
        ''' </summary>
        Public Property Symbol As String

        Public Property TextColor As Color
            Get
                Return ForeColor
            End Get
            Set(value As Color)
                ForeColor = value
            End Set
        End Property
    End Class

    Public Class PanelEx
        Inherits Panel

        Public Property CanvasColor As Color
        Public Property ColorSchemeStyle As eDotNetBarStyle
        Public Property DisabledBackColor As Color
        Public Property Style As New ItemStyle

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            ' The text is always centred here. Style.Alignment, which DotNetBar uses to place a
            ' PanelEx's text, is ignored.
            TextRenderer.DrawText(e.Graphics, Text, Font, ClientRectangle, ForeColor,
                                  TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
        End Sub
    End Class

    ''' <summary>A list of ports: a ListBox inside a scrollable panel.</summary>
    Public Class ListBoxAdv
        Inherits Panel

        Private ReadOnly _list As New ListBox With {.Dock = DockStyle.Fill, .BorderStyle = BorderStyle.None, .IntegralHeight = False}

        Public Event ItemClick As EventHandler

        Public Sub New()
            Controls.Add(_list)
            AddHandler _list.Click, Sub(s, e) RaiseEvent ItemClick(Me, e)
        End Sub

        Public Property BackgroundStyle As New ElementStyle
        Public Property ContainerControlProcessDialogKey As Boolean
        Public Property DragDropSupport As Boolean

        Public ReadOnly Property Items As ListBox.ObjectCollection
            Get
                Return _list.Items
            End Get
        End Property

        Public Property SelectedIndex As Integer
            Get
                Return _list.SelectedIndex
            End Get
            Set(value As Integer)
                _list.SelectedIndex = value
            End Set
        End Property

        Public ReadOnly Property SelectedItem As Object
            Get
                Return _list.SelectedItem
            End Get
        End Property

        Protected Overrides Sub OnBackColorChanged(e As EventArgs)
            MyBase.OnBackColorChanged(e)
            _list.BackColor = BackColor
        End Sub

        Protected Overrides Sub OnForeColorChanged(e As EventArgs)
            MyBase.OnForeColorChanged(e)
            _list.ForeColor = ForeColor
        End Sub
    End Class

    ''' <summary>An entry of a Bar or of a MetroShell; its Host draws it and reports clicks.</summary>
    Public Class BaseItem
        Private _text As String = ""
        Private _enabled As Boolean = True
        Friend Host As Control

        Public Event Click As EventHandler

        Public Property Name As String

        Public Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                _text = value
                Host?.Invalidate()
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                _enabled = value
                Host?.Invalidate()
            End Set
        End Property

        Friend Overridable Sub PerformClick()
            RaiseEvent Click(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class ButtonItem
        Inherits BaseItem
    End Class

    Public Class QatCustomizeItem
        Inherits BaseItem
        Public Property BeginGroup As Boolean
    End Class

    Public Class MicroChartItem
        Inherits BaseItem
    End Class

    Public Class LabelItem
        Inherits BaseItem

        Private _foreColor As Color

        Public Property ImagePosition As eImagePosition

        Public Property ForeColor As Color
            Get
                Return _foreColor
            End Get
            Set(value As Color)
                _foreColor = value
                Host?.Invalidate()
            End Set
        End Property
    End Class

    Public Class ItemCollection
        Inherits Collection(Of BaseItem)

        Private ReadOnly _host As Control

        Friend Sub New(host As Control)
            _host = host
        End Sub

        Public Sub AddRange(items As BaseItem())
            For Each it In items
                Add(it)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As BaseItem)
            If _host IsNot Nothing Then item.Host = _host
            MyBase.InsertItem(index, item)
            _host?.Invalidate()
        End Sub
    End Class

    ''' <summary>A strip that shows its items' text side by side; a click on one raises its Click.</summary>
    Public Class Bar
        Inherits Control
        Implements ISupportInitialize

        Public Sub New()
            Items = New ItemCollection(Me)
            DoubleBuffered = True
        End Sub

        Public ReadOnly Property Items As ItemCollection
        Public Property AntiAlias As Boolean
        Public Property Stretch As Boolean

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Private Shared Function Plain(text As String) As String
            ' Tags are removed, not rendered, so bold, italic or line-break markup changes nothing
            ' in this stub. DotNetBar's markup renderer would apply them.
            Return Regex.Replace(If(text, ""), "<[^>]*>", "")
        End Function

        Private Function ItemBounds() As List(Of Rectangle)
            Dim result As New List(Of Rectangle)
            Dim x = 0
            For Each item In Items
                Dim w = If(item.Text = "", 0, TextRenderer.MeasureText(Plain(item.Text), Font).Width + 16)
                result.Add(New Rectangle(x, 0, w, Height))
                x += w
            Next
            Return result
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim bounds = ItemBounds()
            For i = 0 To Items.Count - 1
                Dim item = Items(i)
                Dim fore = ForeColor
                ' Of an item's markup, only the first color= value made of word characters (a
                ' colour name) is honoured, and it colours the whole text. A LabelItem's own
                ' ForeColor or a disabled state then overrides it.
                Dim named = Regex.Match(item.Text, "color=""?(\w+)")
                If named.Success Then fore = Color.FromName(named.Groups(1).Value)
                Dim label = TryCast(item, LabelItem)
                If label IsNot Nothing AndAlso Not label.ForeColor.IsEmpty Then fore = label.ForeColor
                If Not item.Enabled Then fore = SystemColors.GrayText
                Dim tab = TryCast(item, Metro.MetroTabItem)
                If tab IsNot Nothing AndAlso tab.Checked Then
                    Using b As New SolidBrush(ControlPaint.Light(BackColor))
                        e.Graphics.FillRectangle(b, bounds(i))
                    End Using
                End If
                TextRenderer.DrawText(e.Graphics, Plain(item.Text), Font, bounds(i), fore,
                                      TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
            Next
        End Sub

        Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            Dim bounds = ItemBounds()
            For i = 0 To Items.Count - 1
                If bounds(i).Contains(e.Location) AndAlso Items(i).Enabled Then
                    Items(i).PerformClick()
                    Exit For
                End If
            Next
        End Sub
    End Class

End Namespace

' Form1.Monitoraggio.vb imports these two namespaces; each holds one type so that the imports resolve.
Namespace DevComponents.DotNetBar.SuperGrid
    Public NotInheritable Class SuperGridNamespace
        Private Sub New()
        End Sub
    End Class
End Namespace

Namespace DevComponents.DotNetBar.Charts.ColorScheme
    Public NotInheritable Class ColorSchemeNamespace
        Private Sub New()
        End Sub
    End Class
End Namespace
