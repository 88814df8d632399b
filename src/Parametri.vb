' Hides this form and shows either Form1 or the shared download form, relabelling that form's
' ButtonX1 first so one form serves both downloading and importing.
Imports System.IO.Ports


Public Class Parametri

    Private Sub ButtonX10_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonX10.Click
        Me.Hide()
        Form1.Show()
    End Sub
    Protected Overrides ReadOnly Property CreateParams As System.Windows.Forms.CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            Const CS_NOCLOSE As Integer = 512
            ' The CS_NOCLOSE class style disables the window's close button, so the form is left
            ' only through its buttons, which hide it.
            cp.ClassStyle = cp.ClassStyle Or CS_NOCLOSE
            Return cp
        End Get
    End Property
    Private Sub ButtonX1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonX1.Click
        Me.Hide()
        download.ButtonX1.Text = "Scarica Parametri"
        download.Show()
    End Sub

    Private Sub ButtonX2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonX2.Click
        Me.Hide()
        download.ButtonX1.Text = "Importa Parametri"
        download.Show()
    End Sub

    
    Private Sub Parametri_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Hides the fourth grid row (index 3); this throws if the grid has fewer than four rows at
        ' load.
        ParametriDgv.Rows(3).Visible = False
    End Sub

    Private Sub Parametri_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Activated
        ' Refreshed on each activation, so edits to impostazioni's TextBoxX2 show on return.
        LabelX16.Text = "Nodo Modbus: " & impostazioni.TextBoxX2.Text
    End Sub
End Class
