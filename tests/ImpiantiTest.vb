Imports ClimaPDC.My

''' <summary>
''' Each test writes the plant list, connects through ImpostazioniTest.Entra and then drives the
''' Impianti form. xUnit makes a new instance for every test and disposes it, so Dispose runs Azzera
''' once after each test.
''' </summary>
Public Class ImpiantiTest
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        Azzera()
    End Sub

    ' Writes the plant list, connects (node 5) and opens Form1's Impianti tab.
    Private Shared Function ApriImpianti(ByVal righe As String) As Impianti
        ' The list is written before Entra and the tab click, so the Impianti form opened below
        ' sees exactly these lines.
        IO.File.WriteAllText(FileImpianti, righe)
        Using c As New Controllore(Registri.Base())
            ' Entra is called with fermaPolling set, so Timer1 is already off when End Using
            ' disposes c and no poll runs against a controller that is gone. An empty result means
            ' connecting raised no message.
            Assert.Empty(ImpostazioniTest.Entra(c, True))
        End Using
        ' The form is read inside SuUI and carried out through this captured local.
        Dim finestra As Impianti = Nothing
        SuUI(Sub()
                 Evento(MyProject.Forms.Form1, "MetroTabItem9_Click")
                 ' Opening the tab hides Form1 and shows Impianti in its place.
                 Assert.False(MyProject.Forms.Form1.Visible)
                 finestra = MyProject.Forms.Impianti
                 Assert.True(finestra.Visible)
             End Sub)
        Return finestra
    End Function

    Private Shared Function Righe(ByVal finestra As Impianti) As IEnumerable(Of String)
        ' Each grid row becomes "node,name", the same shape as a list line without its CRLF, so
        ' the tests can compare rows with the lines they wrote.
        Return finestra.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value) & "," & CStr(r.Cells(1).Value))
    End Function

    ' The current plant (node 5) is the first line of the list.
    <Fact>
    Public Sub ElencaGliImpiantiConQuelloCorrente()
        Dim finestra = ApriImpianti("5,Villa Rossi" & vbCrLf & "3,Casa Bianchi" & vbCrLf)
        SuUI(Sub()
                 Assert.Equal({"5,Villa Rossi", "3,Casa Bianchi"}, Righe(finestra))
                 ' Node 5 matches the first line, so that plant fills both text boxes, the add
                 ' button is disabled and row 0 alone is selected.
                 Assert.Equal("5", finestra.TextBox1.Text)
                 Assert.Equal("Villa Rossi", finestra.TextBox2.Text)
                 Assert.False(finestra.ButtonX1.Enabled)
                 Assert.Equal({0}, finestra.DataGridView1.SelectedRows.Cast(Of DataGridViewRow).Select(Function(r) r.Index))
             End Sub)
    End Sub

    ' No line of the list has node 5, so the connection has no plant.
    <Fact>
    Public Sub AggiungeImpiantoSoloConNodoENome()
        Dim prima = "3,Casa Bianchi" & vbCrLf
        Dim finestra = ApriImpianti(prima)
        SuUI(Sub()
                 ' No line has node 5, so adding is allowed and both fields start empty.
                 Assert.True(finestra.ButtonX1.Enabled)
                 Assert.Equal("", finestra.TextBox1.Text & finestra.TextBox2.Text)
             End Sub)
        ' There are two refused inputs: an empty node, and a name made only of a space, which is
        ' refused like an empty one.
        For Each campi In {New String() {"", "Scuola Verdi"}, New String() {"7", " "}}
            Dim testi = ConDialoghi(Sub()
                                        finestra.TextBox1.Text = campi(0)
                                        finestra.TextBox2.Text = campi(1)
                                        finestra.ButtonX1.PerformClick()
                                    End Sub)
            Assert.Equal({"Inserire il nodo (numero) e il nome dell'impianto"}, testi)
            ' After each refusal the file is unchanged, byte for byte.
            Assert.Equal(prima, IO.File.ReadAllText(FileImpianti))
        Next
        Assert.Empty(ConDialoghi(Sub()
                                     finestra.TextBox1.Text = "7"
                                     finestra.TextBox2.Text = "Scuola Verdi"
                                     finestra.ButtonX1.PerformClick()
                                 End Sub))
        ' A valid pair raises no message and is appended after the existing content with its own
        ' CRLF. The grid then lists it as a second row, in file order.
        Assert.Equal(prima & "7,Scuola Verdi" & vbCrLf, IO.File.ReadAllText(FileImpianti))
        SuUI(Sub() Assert.Equal({"3,Casa Bianchi", "7,Scuola Verdi"}, Righe(finestra)))
    End Sub
End Class
