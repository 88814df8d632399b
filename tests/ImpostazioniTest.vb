Imports System.Diagnostics
Imports ClimaPDC.My

''' <summary>
''' These tests cover the impostazioni form: the port list, node and plant combo, connecting with
''' entra and its failures, the device search, exiting, and dragging by the bar. Entra and Scheda
''' are shared with the other test classes as the way to reach Form1.
''' </summary>
Public Class ImpostazioniTest
    Implements IDisposable

    ' The plant list that the program keeps beside its exe (the runner's folder in the tests).

    Public Sub Dispose() Implements IDisposable.Dispose
        ' xUnit disposes each test's instance, so Azzera runs after every test.
        Azzera()
    End Sub

    ' Picks the stand-in's port in the list and clicks entra, as a user connects. With fermaPolling,
    ' Form1's polling is stopped right after, so that no tick of Timer1 comes between a test's
    ' steps or after its stand-in is gone: the test calls Timer1_Tick itself.
    Friend Shared Function Entra(ByVal c As Controllore, Optional ByVal fermaPolling As Boolean = False) As List(Of String)
        ' The caller gets the list ConDialoghi returns for the whole action. Every caller asserts
        ' that it is empty for a good connection, or that it holds the one error text.
        Return ConDialoghi(Sub()
                               Dim imp = MyProject.Forms.impostazioni
                               imp.Show()
                               ' IndexOf gives -1 when c.Porta is not listed, which leaves no port
                               ' selected.
                               imp.ListBoxAdv1.SelectedIndex = imp.ListBoxAdv1.Items.IndexOf(c.Porta)
                               imp.entra.PerformClick()
                               ' The timer is stopped inside the same action, straight after the
                               ' click, so no tick can come before it.
                               If fermaPolling Then MyProject.Forms.Form1.Timer1.Enabled = False
                           End Sub)
    End Function

    ' Connects and clicks the Form1 tab whose handler is named.
    Friend Shared Sub Scheda(ByVal c As Controllore, ByVal gestore As String)
        ' Unlike ApriImpianti, this leaves Form1's Timer1 running after connecting.
        Assert.Empty(Entra(c))
        ' The handler name, such as "MetroTabItem6_Click", picks the tab.
        SuUI(Sub() Evento(MyProject.Forms.Form1, gestore))
    End Sub

    <Fact>
    Public Sub CaricaPorteNodoEImpianti()
        ' The list is deleted first so the test can check, after the first Show, that opening the
        ' form creates it.
        IO.File.Delete(FileImpianti)
        Using c As New Controllore(Registri.Base(), 3)
            SuUI(Sub()
                     Dim imp = MyProject.Forms.impostazioni
                     imp.Show()
                     Assert.Contains(c.Porta, imp.ListBoxAdv1.Items.Cast(Of String))
                     ' When ports are found, the first entry is selected.
                     Assert.Equal(0, imp.ListBoxAdv1.SelectedIndex)
                     Assert.Equal("3", imp.TextBoxX2.Text)
                     ' With an empty list there are no plant names in ComboBox1.
                     Assert.Empty(imp.ComboBox1.Items)
                 End Sub)
            ' A missing list is made, empty.
            Assert.Equal("", IO.File.ReadAllText(FileImpianti))
            ' Azzera, the same reset Dispose runs, comes before each step, so the next Show works
            ' from the list written after it.
            Azzera()
            IO.File.WriteAllText(FileImpianti, "3,Casa Bianchi" & vbCrLf & "5,Villa Rossi" & vbCrLf)
            SuUI(Sub()
                     Dim imp = MyProject.Forms.impostazioni
                     imp.Show()
                     ' The combo holds the names only, in file order, and shows the first one.
                     ' Choosing index 1 puts that line's node, "5", in TextBoxX2.
                     Assert.Equal({"Casa Bianchi", "Villa Rossi"}, imp.ComboBox1.Items.Cast(Of String))
                     Assert.Equal("Casa Bianchi", imp.ComboBox1.Text)
                     imp.ComboBox1.SelectedIndex = 1
                     Assert.Equal("5", imp.TextBoxX2.Text)
                 End Sub)
            ' An empty node was saved: no plant is chosen.
            Azzera()
            IO.File.WriteAllText(FileImpianti, "3,Casa Bianchi" & vbCrLf)
            ' An empty saved node matches no line, so the combo text stays "" while the names are
            ' still loaded.
            MySettings.Default.indirizzo = ""
            SuUI(Sub()
                     Dim imp = MyProject.Forms.impostazioni
                     imp.Show()
                     Assert.Equal({"", "Casa Bianchi"}, {imp.ComboBox1.Text, CStr(imp.ComboBox1.Items(0))})
                 End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub CercaPorteAggiornaLaLista()
        ' The port is kept outside the Using block so it can still be checked after c is disposed.
        Dim porta As String
        ' The form is shown before c exists, so c's port is listed only after ButtonX1 searches
        ' again. After End Using, a second search drops it.
        SuUI(Sub() MyProject.Forms.impostazioni.Show())
        Using c As New Controllore(Registri.Base())
            porta = c.Porta
            SuUI(Sub()
                     Dim imp = MyProject.Forms.impostazioni
                     Assert.DoesNotContain(porta, imp.ListBoxAdv1.Items.Cast(Of String))
                     imp.ButtonX1.PerformClick()
                     Assert.Contains(porta, imp.ListBoxAdv1.Items.Cast(Of String))
                 End Sub)
        End Using
        SuUI(Sub()
                 Dim imp = MyProject.Forms.impostazioni
                 imp.ButtonX1.PerformClick()
                 Assert.DoesNotContain(porta, imp.ListBoxAdv1.Items.Cast(Of String))
             End Sub)
    End Sub

    ' Tries all 255 nodes, 150 ms each: about 38 seconds.
    <Fact>
    Public Sub CercaDispositiviTrovaIlNodo()
        Using c As New Controllore(Registri.Base(), 17)
            Dim testi = ConDialoghi(Sub()
                                        Dim imp = MyProject.Forms.impostazioni
                                        imp.Show()
                                        imp.ListBoxAdv1.SelectedIndex = imp.ListBoxAdv1.Items.IndexOf(c.Porta)
                                        ' ButtonX3 searches the selected port for nodes. The one
                                        ' message lists the node found, and the progress bar is
                                        ' hidden once the search ends.
                                        imp.ButtonX3.PerformClick()
                                    End Sub)
            Assert.Equal({"Nodi trovati:  17 ; "}, testi)
            SuUI(Sub() Assert.False(MyProject.Forms.impostazioni.ProgressBarX1.Visible))
        End Using
    End Sub

    <Fact>
    Public Sub EntraRiempieForm1()
        IO.File.WriteAllText(FileImpianti, "5,Villa Rossi" & vbCrLf)
        Using c As New Controllore(Registri.Base())
            ' With the default Entra, polling stays on: the test checks that Timer1 is enabled and
            ' then turns it off itself before c is disposed.
            Assert.Empty(Entra(c))
            SuUI(Sub()
                     Dim f = MyProject.Forms.Form1
                     Assert.True(f.Timer1.Enabled)
                     f.Timer1.Enabled = False
                     Assert.True(f.Visible)
                     Assert.False(MyProject.Forms.impostazioni.Visible)
                     ' The text comes from the base registers, and the plant name comes from the
                     ' node 5 line written above.
                     Assert.Equal("Versione Firmware: 1.06", f.LabelX15.Text)
                     Assert.Equal("Impianto: Villa Rossi", f.LabelX25.Text)
                     Assert.True(f.LabelX25.Visible)
                 End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub EntraSenzaImpiantoEFirmwareNonAggiornato()
        ' An empty list means no plant for any node, so the label shows "-".
        IO.File.WriteAllText(FileImpianti, "")
        Dim valori = Registri.Base()
        ' A changed register 0 makes the firmware label read as not updated and turn red.
        valori(0) = 261
        Using c As New Controllore(valori)
            Assert.Empty(Entra(c, True))
            SuUI(Sub()
                     Dim f = MyProject.Forms.Form1
                     Assert.Equal("Vers. firmware: NON AGGIORNATA", f.LabelX15.Text)
                     Assert.Equal(Color.Red, f.LabelX15.BackColor)
                     Assert.Equal("Impianto: -", f.LabelX25.Text)
                 End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub EntraSenzaPortaDiceSelezionarePorta()
        Dim testi = ConDialoghi(Sub()
                                    Dim imp = MyProject.Forms.impostazioni
                                    imp.Show()
                                    ' No port is selected, which is the same state IndexOf gives
                                    ' for a port that is not listed.
                                    imp.ListBoxAdv1.SelectedIndex = -1
                                    imp.entra.PerformClick()
                                End Sub)
        ' The program stays on impostazioni and Form1 is never shown.
        Assert.Equal({"Selezionare Porta"}, testi)
        SuUI(Sub()
                 Assert.True(MyProject.Forms.impostazioni.Visible)
                 Assert.False(MyProject.Forms.Form1.Visible)
             End Sub)
    End Sub

    ' The port was listed, then the device went away before entra.
    <Fact>
    Public Sub EntraPortaCheNonSiApreDiceLErrore()
        Using c As New Controllore(Registri.Base())
            SuUI(Sub()
                     Dim imp = MyProject.Forms.impostazioni
                     imp.Show()
                     imp.ListBoxAdv1.SelectedIndex = imp.ListBoxAdv1.Items.IndexOf(c.Porta)
                 End Sub)
        End Using
        ' The click comes after c is disposed, so opening the port fails and its error text is the
        ' only message.
        Dim testi = ConDialoghi(Sub() MyProject.Forms.impostazioni.entra.PerformClick())
        Assert.Equal({"No such file or directory"}, testi)
        SuUI(Sub()
                 Assert.True(MyProject.Forms.impostazioni.Visible)
                 Assert.False(MyProject.Forms.Form1.Visible)
             End Sub)
    End Sub

    ' The user's node is 5, the controller answers only at 7.
    <Fact>
    Public Sub EntraSenzaRispostaTornaAImpostazioni()
        Using c As New Controllore(Registri.Base(), 7)
            MySettings.Default.indirizzo = "5"
            ' Node 5 gets no answer, so the single message is "Device not found" and impostazioni
            ' stays in front.
            Assert.Equal({"Device not found"}, Entra(c))
            SuUI(Sub()
                     Assert.True(MyProject.Forms.impostazioni.Visible)
                     Assert.False(MyProject.Forms.Form1.Visible)
                 End Sub)
        End Using
    End Sub

    ' ESCI calls End, which would end this process: the program runs as a child on the same display.
    <Fact>
    Public Sub EsciTerminaIlProgramma()
        IO.File.Delete(FileImpianti)
        Dim inizio = Now
        ' ClimaPDC.exe is started with mono from the test's base directory. UseShellExecute is
        ' False so it is started directly as a child that can be waited on and killed.
        Using programma = Process.Start(New ProcessStartInfo("mono", "ClimaPDC.exe") With {
                .WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory, .UseShellExecute = False})
            Try
                Dim finestra = ""
                ' The loop polls every 200 ms for up to 20 s from inizio. The anchored pattern
                ' matches only the whole window title, xdotool prints one window id per line, and
                ' the first id is taken, or "" if there is none.
                Do While finestra = "" AndAlso Now < inizio.AddSeconds(20)
                    Thread.Sleep(200)
                    finestra = Xdotool("search --onlyvisible --name ""^Garnetro - LegioPoint$""").Split(ChrW(10))(0)
                Loop
                Assert.NotEqual("", finestra)
                ' The middle of ESCI (ButtonX2: 317, 246, 138 x 63) in the window.
                Xdotool("mousemove --window " & finestra & " 386 277 click 1")
                ' WaitForExit(10000) is true only if the child ended within 10 s.
                Assert.True(programma.WaitForExit(10000))
            Finally
                ' In Finally, a child that did not exit is killed so it does not outlive the test.
                If Not programma.HasExited Then programma.Kill()
            End Try
        End Using
    End Sub

    Private Shared Function Xdotool(ByVal argomenti As String) As String
        Using p = Process.Start(New ProcessStartInfo("xdotool", argomenti) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            ' Output is read to the end before WaitForExit so that a full pipe cannot hold the
            ' child. Trim drops the trailing newline, so an empty search gives "".
            Dim testo = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return testo.Trim()
        End Using
    End Function

    <Fact>
    Public Sub BarraTrascinaLaFinestra()
        SuUI(Sub()
                 Dim imp = MyProject.Forms.impostazioni
                 imp.Show()
                 Dim prima = imp.Location
                 Evento(imp, "Bar1_MouseDown", New MouseEventArgs(MouseButtons.Left, 1, 10, 5, 0))
                 Evento(imp, "Bar1_MouseMove", New MouseEventArgs(MouseButtons.Left, 0, 40, 25, 0))
                 ' A press at (10,5) and a move to (40,25) move the form by the same offset,
                 ' (30,20).
                 Assert.Equal(prima + New Size(30, 20), imp.Location)
                 Evento(imp, "Bar1_MouseUp", New MouseEventArgs(MouseButtons.Left, 1, 40, 25, 0))
                 Evento(imp, "Bar1_MouseMove", New MouseEventArgs(MouseButtons.None, 0, 90, 90, 0))
                 ' After MouseUp, a move with no button pressed no longer moves the form.
                 Assert.Equal(prima + New Size(30, 20), imp.Location)
             End Sub)
    End Sub
End Class
