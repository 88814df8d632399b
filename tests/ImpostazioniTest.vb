Imports ClimaPDC.My

Public Class ImpostazioniTest
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        Azzera()
    End Sub

    ' Picks the stand-in's port in the list and clicks entra, as a user connects.
    Friend Shared Function Entra(ByVal c As Controllore) As List(Of String)
        Return ConDialoghi(Sub()
                               Dim imp = MyProject.Forms.impostazioni
                               imp.Show()
                               imp.ListBoxAdv1.SelectedIndex = imp.ListBoxAdv1.Items.IndexOf(c.Porta)
                               imp.entra.PerformClick()
                           End Sub)
    End Function

    <Fact>
    Public Sub EntraRiempieForm1()
        Using c As New Controllore(Registri.Base())
            Assert.Empty(Entra(c))
            SuUI(Sub()
                     Dim f = MyProject.Forms.Form1
                     Assert.True(f.Visible)
                     Assert.Equal("Versione Firmware: 1.06", f.LabelX15.Text)
                     Assert.Equal(262, CInt(f.DataGridViewX2.Rows(0).Cells(2).Value))
                     Assert.Equal(5, CInt(f.DataGridViewX2.Rows(15).Cells(2).Value))
                     Assert.Equal("10:30", f.DataGridViewX1.Rows(0).Cells(2).Value)
                     Assert.Equal(50, CInt(f.DataGridViewX1.Rows(10).Cells(2).Value))
                     Assert.Equal(0, CInt(f.DataGridViewX4.Rows(3).Cells(2).Value))
                     Assert.False(MyProject.Forms.impostazioni.Visible)
                 End Sub)
        End Using
    End Sub
End Class
