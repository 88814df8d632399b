' Stand-in for the DevComponents Metro controls, which no registry serves. Written from the
' calls that ClimaPDC's windows make: a Form, and a tab strip that raises its items' Click.

Namespace DevComponents.DotNetBar.Metro

    ''' <summary>
    ''' A plain Form in this stub, without the Metro caption, border and colour styling that
    ''' DotNetBar's MetroForm paints.
    ''' </summary>
    Public Class MetroForm
        Inherits Form
    End Class

    ''' <summary>Texts of the shell's own menus: held only.</summary>
    Public Class SystemText
        Public Property MaximizeRibbonText As String
        Public Property MinimizeRibbonText As String
        Public Property QatAddItemText As String
        Public Property QatCustomizeMenuLabel As String
        Public Property QatCustomizeText As String
        Public Property QatDialogAddButton As String
        Public Property QatDialogCancelButton As String
        Public Property QatDialogCaption As String
        Public Property QatDialogCategoriesLabel As String
        Public Property QatDialogOkButton As String
        Public Property QatDialogPlacementCheckbox As String
        Public Property QatDialogRemoveButton As String
        Public Property QatPlaceAboveRibbonText As String
        Public Property QatPlaceBelowRibbonText As String
        Public Property QatRemoveItemText As String
    End Class

    ''' <summary>A menu of tabs: its own strip (a Bar, Controls(0)) shows Items; panels added beside it.</summary>
    Public Class MetroShell
        Inherits Control

        Private ReadOnly _strip As New Bar With {.Dock = DockStyle.Fill}

        Public Sub New()
            Controls.Add(_strip)
            QuickToolbarItems = New ItemCollection(Nothing)
        End Sub

        Public Property BackgroundStyle As New ElementStyle
        Public Property HelpButtonText As String
        Public Property KeyTipsFont As Font
        Public Property SystemText As New SystemText
        Public ReadOnly Property QuickToolbarItems As ItemCollection

        Public ReadOnly Property Items As ItemCollection
            Get
                Return _strip.Items
            End Get
        End Property

        Public Property TabStripFont As Font
            Get
                Return _strip.Font
            End Get
            Set(value As Font)
                _strip.Font = value
            End Set
        End Property

        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            _strip.BackColor = If(BackgroundStyle.BackColor.IsEmpty, BackColor, BackgroundStyle.BackColor)
            MyBase.OnLayout(e)
        End Sub
    End Class

    Public Class MetroTabPanel
        Inherits Panel

        Public Property ColorSchemeStyle As eDotNetBarStyle
        Public Property Style As New ElementStyle
        Public Property StyleMouseDown As New ElementStyle
        Public Property StyleMouseOver As New ElementStyle
    End Class

    Public Class MetroTabItem
        Inherits BaseItem

        Private _checked As Boolean

        Public Property ItemAlignment As eItemAlignment
        Public Property NotificationMarkColor As Color
        ''' <summary>
        ''' In this stub, checking or selecting the tab never shows or hides this panel, unlike
        ''' DotNetBar, where the selected tab's panel is the one displayed.
        ''' </summary>
        Public Property Panel As MetroTabPanel
        Public ReadOnly Property SubItems As New ItemCollection(Nothing)

        Public Property Checked As Boolean
            Get
                Return _checked
            End Get
            Set(value As Boolean)
                _checked = value
                Host?.Invalidate()
            End Set
        End Property

        ''' <summary>Marks this tab as the current one (no Click).</summary>
        Public Sub [Select]()
            Dim bar = TryCast(Host, Bar)
            If bar IsNot Nothing Then
                For Each item In bar.Items
                    If TypeOf item Is MetroTabItem Then DirectCast(item, MetroTabItem).Checked = False
                Next
            End If
            Checked = True
        End Sub

        Public Function Focus() As Boolean
            Return Host IsNot Nothing AndAlso Host.Focus()
        End Function

        Friend Overrides Sub PerformClick()
            [Select]()
            MyBase.PerformClick()
        End Sub
    End Class

End Namespace
