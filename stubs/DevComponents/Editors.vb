' Stand-in for the DevComponents Validator, AdvTree and Editors types, which no registry serves.
' Written from the calls that ClimaPDC's windows make: values held only.

Namespace DevComponents.DotNetBar.Validator

    Public Enum eHighlightColor
        Green
    End Enum

    Public Class Highlighter
        Inherits Component

        Private ReadOnly _onFocus As New Dictionary(Of Control, Boolean)

        Public Property ContainerControl As Control
        Public Property FocusHighlightColor As eHighlightColor

        Public Sub SetHighlightOnFocus(control As Control, value As Boolean)
            _onFocus(control) = value
        End Sub
    End Class

End Namespace

Namespace DevComponents.AdvTree

    Public Class ColumnWidth
        Public Property Absolute As Integer
    End Class

    Public Class ColumnHeader
        Public Property Name As String
        Public Property Text As String
        Public ReadOnly Property Width As New ColumnWidth
    End Class

End Namespace

Namespace DevComponents.Editors

    Public Class ComboItem
        Public Property Text As String
    End Class

End Namespace
