Imports System.IO

''' <summary>
''' The plants of ImpModBusMix.txt, one "node,name" a line beside the program. Form1's Impianti
''' tab fills the list and selects the current plant.
''' </summary>
Public Class Impianti

    ''' <summary>
    ''' Adds the typed node and name to the file and to the list. The readers of the file take a
    ''' number before the comma and a name after it, so nothing is written without both.
    ''' </summary>
    Private Sub ButtonX1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonX1.Click
        If Not IsNumeric(TextBox1.Text) Or Trim(TextBox2.Text) = "" Then
            MsgBox("Inserire il nodo (numero) e il nome dell'impianto", MsgBoxStyle.Exclamation, "Impianti")
            Exit Sub
        End If
        Dim filename As String = Path.GetDirectoryName(Application.ExecutablePath) & "\" & "ImpModBusMix.txt"
        File.AppendAllText(filename, TextBox1.Text & "," & TextBox2.Text & vbCrLf)
        DataGridView1.Rows.Add(TextBox1.Text, TextBox2.Text)
    End Sub

    Private Sub ButtonX10_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonX10.Click
        Me.Hide()
        Form1.Show()
    End Sub
End Class
