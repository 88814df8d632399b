''' <summary>
''' Value picker for Programmazione's TextBox1, TextBox7, TextBox8 and TextBox11. The caller sets
''' the scale, the pointers and Text2; the user moves the marker, and CONFERMA writes the value
''' back into the box that tempprogrammaz names.
''' </summary>
Public Class SceltaTemperatura

    ''' <summary>
    ''' The bar and the value text follow the marker.
    ''' </summary>
    Private Sub GaugeControl1_PointerChanged(ByVal sender As Object, ByVal e As DevComponents.Instrumentation.PointerChangedEventArgs) Handles GaugeControl1.PointerChanged
        If e.Pointer.Name = "Marker" Then
            GaugeControl1.LinearScales("Scale1").Pointers("Bar").Value = e.Pointer.Value
            Dim testo As DevComponents.Instrumentation.GaugeText = TryCast(GaugeControl1.GaugeItems("Text2"), DevComponents.Instrumentation.GaugeText)
            testo.Text = e.Pointer.Value & If(tempprogrammaz = 11, " Sec", " °C")
        End If
    End Sub

    Private Sub entra_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles entra.Click
        Dim valore As String = GaugeControl1.LinearScales("Scale1").Pointers("Marker").Value
        Select Case tempprogrammaz
            Case 1
                Programmazione.TextBox1.Text = valore
            Case 7
                Programmazione.TextBox7.Text = valore
            Case 8
                Programmazione.TextBox8.Text = valore
            Case 11
                Programmazione.TextBox11.Text = valore
        End Select
        Me.Hide()
    End Sub
End Class
