' Stand-in for the DevComponents DotNetBar.Controls, which no registry serves. Written from the
' calls that ClimaPDC's windows make: plain Windows Forms controls underneath, look properties held.

Namespace DevComponents.DotNetBar.Controls

    Public Class DataGridViewX
        Inherits DataGridView
    End Class

    Public Class TextBoxX
        Inherits TextBox

        Public Property Border As New ElementStyle
        Public Property DisabledBackColor As Color
        Public Property FocusHighlightColor As Color
        Public Property PreventEnterBeep As Boolean
        Public Property WatermarkColor As Color
    End Class

    Public Class ProgressBarX
        Inherits ProgressBar

        Public Property BackgroundStyle As New ElementStyle
        Public Property TextVisible As Boolean

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If TextVisible Then
                TextRenderer.DrawText(e.Graphics, Text, Font, ClientRectangle, ForeColor,
                                      TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
            End If
        End Sub
    End Class

    ''' <summary>An on/off switch: a CheckBox drawn as a track with a knob; a click toggles Value.</summary>
    Public Class SwitchButton
        Inherits CheckBox

        Public Event ValueChanged As EventHandler

        Public Property BackgroundStyle As New ElementStyle
        Public Property BorderColor As Color
        Public Property OffBackColor As Color
        Public Property OffTextColor As Color
        Public Property OnBackColor As Color
        Public Property OnTextColor As Color
        Public Property Style As eDotNetBarStyle
        Public Property SwitchBackColor As Color
        Public Property SwitchBorderColor As Color
        Public Property ValueFalse As String
        Public Property ValueTrue As String

        Public Property Value As Boolean
            Get
                Return Checked
            End Get
            Set(value As Boolean)
                Checked = value
            End Set
        End Property

        Protected Overrides Sub OnCheckedChanged(e As EventArgs)
            MyBase.OnCheckedChanged(e)
            Invalidate()
            RaiseEvent ValueChanged(Me, e)
        End Sub

        Private Shared Function Pick(c As Color, fallback As Color) As Color
            Return If(c.IsEmpty, fallback, c)
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim g = e.Graphics
            Dim r = New Rectangle(0, 0, Width - 1, Height - 1)
            Dim knob = New Rectangle(If(Value, r.Width - r.Width \ 3, 0), 0, r.Width \ 3, r.Height)
            Dim half = New Rectangle(If(Value, 0, r.Width \ 3), 0, r.Width - r.Width \ 3, r.Height)
            g.Clear(If(Parent IsNot Nothing, Parent.BackColor, SystemColors.Control))
            Using track As New SolidBrush(If(Value, Pick(OnBackColor, Color.LimeGreen), Pick(OffBackColor, Color.LightGray))),
                  sw As New SolidBrush(Pick(SwitchBackColor, Color.DimGray)),
                  border As New Pen(Pick(BorderColor, Color.Gray)),
                  swBorder As New Pen(Pick(SwitchBorderColor, Color.Black))
                g.FillRectangle(track, r)
                g.DrawRectangle(border, r)
                ' The captions are always ON and OFF, whatever the form sets; DotNetBar's
                ' SwitchButton takes them from its OnText and OffText properties, which this stub
                ' does not have.
                TextRenderer.DrawText(g, If(Value, "ON", "OFF"), Font, half,
                                      If(Value, Pick(OnTextColor, Color.Black), Pick(OffTextColor, Color.Black)),
                                      TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
                g.FillRectangle(sw, knob)
                g.DrawRectangle(swBorder, knob)
            End Using
        End Sub
    End Class

End Namespace
