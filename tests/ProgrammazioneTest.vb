Imports ClimaPDC.My
Imports DevComponents.Instrumentation

''' <summary>
''' Programmazione and its pickers SceltaOra and SceltaTemperatura, opened from Form1's tab on a
''' connected controller.
''' </summary>
Public Class ProgrammazioneTest
    Implements IDisposable

    ''' <summary>
    ''' These left-button args at (5,5) are shared by every MouseDown and MouseUp sent to the picker
    ''' buttons.
    ''' </summary>
    Private Shared ReadOnly topo As New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)

    Public Sub Dispose() Implements IDisposable.Dispose
        ' xUnit disposes each test's instance, so Azzera runs after every test.
        Azzera()
    End Sub

    ' The registers the program wrote, as "register=value" in register order.
    Friend Shared Function Scritti(ByVal c As Controllore) As String
        ' Ordering by register makes the string independent of the order of writes. For example,
        ' 23:59 gives "1000=5947" (23*256+59).
        Return String.Join(" ", c.Scritti().OrderBy(Function(r) r.Key).Select(Function(r) r.Key & "=" & r.Value))
    End Function

    ' Connects and clicks Form1's Programmazione tab.
    Private Shared Function Apri(ByVal c As Controllore) As Programmazione
        ' Scheda connects with polling left on, then opens the Programmazione tab.
        ImpostazioniTest.Scheda(c, "MetroTabItem6_Click")
        Dim p As Programmazione = Nothing
        SuUI(Sub() p = MyProject.Forms.Programmazione)
        Return p
    End Function

    ' The time SceltaOra's four digit pictures show ("0959"), matched by pixels with the digit images.
    Private Shared Function Cifre(ByVal s As SceltaOra) As String
        ' cifra is built once, on first use. It holds the print of each resource "_0" to "_9" at
        ' the index of its digit, so IndexOf of a picture's print is the digit it shows, or -1
        ' when nothing matches. The pictures are read in display order, and pic33 is the third.
        If cifra Is Nothing Then cifra = Enumerable.Range(0, 10).Select(Function(d) Impronta(CType(Global.ClimaPDC.My.Resources.ResourceManager.GetObject("_" & d), Image))).ToList()
        Return String.Concat({s.Pic1, s.Pic2, s.pic33, s.Pic4}.Select(Function(pic) cifra.IndexOf(Impronta(pic.Image)).ToString()))
    End Function

    Private Shared cifra As List(Of String)

    <Fact>
    Public Sub ApreConICampiDeiRegistri()
        ' 07:05; 59999 the last value shown as it is, 60000 the first read as negative (-5536), -5
        ' stored as 65531; the tank control off.
        Using c As New Controllore(Con(1000, 7 * 256 + 5, 1001, 3, 1003, 4, 1004, 2024, 1005, 59999, 1006, 0, 1007, 60000, 1008, 9, 1009, 65531, 1010, 45))
            Dim p = Apri(c)
            SuUI(Sub()
                     Assert.True(p.Visible)
                     Assert.False(MyProject.Forms.Form1.Visible)
                     Assert.Equal("07:05", p.TextBox22.Text)
                     Assert.Equal(3, CInt(p.ComboBox1.SelectedValue))
                     ' Register 1003 = 4 shows as month "4" at index 3, so the month combo starts
                     ' at 1.
                     Assert.Equal({"15", "4", "2024", "59999", "-5536", "9", "-5", "45"},
                                  {p.TextBox2, p.ComboBox2, p.TextBox3, p.TextBox11, p.TextBox7, p.TextBox6, p.TextBox1, p.TextBox8}.Select(Function(t) t.Text))
                     Assert.Equal(3, p.ComboBox2.SelectedIndex)
                     Assert.False(p.SwitchButton4.Value)
                     ' Or is false only if both tank fields are disabled, which follows from
                     ' register 1006 being 0.
                     Assert.False(p.TextBox7.Enabled Or p.TextBox8.Enabled)
                 End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub ScriviTranneOraScriveINoveRegistri()
        Using c As New Controllore(Registri.Base())
            Dim p = Apri(c)
            ' The 1 ms timer takes snapshots while PerformClick is held by the closing message
            ' box. The first snapshot must show the bar at 10 and both buttons disabled.
            Dim durante As New List(Of String)
            Dim testi = ConDialoghi(Sub()
                                        p.ComboBox1.SelectedValue = 4
                                        p.TextBox2.Text = "21"
                                        p.ComboBox2.SelectedIndex = 5
                                        p.TextBox3.Text = "2026"
                                        p.TextBox11.Text = "4"
                                        p.SwitchButton4.Value = False
                                        p.TextBox7.Text = "6"
                                        p.TextBox1.Text = "-5"
                                        p.TextBox8.Text = "55"
                                        ' Looks at the bar and the buttons while the closing box is up.
                                        Dim spia As New Windows.Forms.Timer With {.Interval = 1}
                                        AddHandler spia.Tick, Sub() durante.Add(p.ProgressBar1.Value & " " & p.ButtonX9.Enabled & " " & p.ButtonX10.Enabled)
                                        spia.Start()
                                        p.ButtonX9.PerformClick()
                                        spia.Dispose()
                                    End Sub)
            Assert.Equal({"Scrittura avvenuta"}, testi)
            Assert.Equal("10 False False", durante.First())
            ' Nine registers are written and 1000 and 1008 are not. Month index 5 is written as 6,
            ' and -5 is written as 65531 (65536 - 5).
            Assert.Equal("1001=4 1002=21 1003=6 1004=2026 1005=4 1006=0 1007=6 1009=65531 1010=55", Scritti(c))
            ' Once the box is closed, the bar is back to 0 and both buttons are enabled again.
            SuUI(Sub() Assert.Equal("0 True True", p.ProgressBar1.Value & " " & p.ButtonX9.Enabled & " " & p.ButtonX10.Enabled))
        End Using
    End Sub

    ' A day left empty shows the error and frees the port and the buttons; a port that went away
    ' shows its error alone, for both writes.
    <Fact>
    Public Sub ScrittureConErroreLiberanoPortaEPulsanti()
        Dim p As Programmazione = Nothing
        ' This reads the same three values as the snapshot above, for the checks after each
        ' failure.
        Dim pulsanti = Function() p.ProgressBar1.Value & " " & p.ButtonX9.Enabled & " " & p.ButtonX10.Enabled
        Using c As New Controllore(Registri.Base())
            p = Apri(c)
            SuUI(Sub() p.TextBox2.Text = "")
            ' An empty day gives exactly one message. The successful write that follows shows that
            ' the port was released.
            Assert.Single(ConDialoghi(Sub() p.ButtonX9.PerformClick()))
            SuUI(Sub() Assert.Equal("0 True True", pulsanti()))
            SuUI(Sub() p.TextBox2.Text = "21")
            Assert.Equal({"Scrittura avvenuta"}, ConDialoghi(Sub() p.ButtonX9.PerformClick()))
        End Using
        ' With c disposed, each write button shows only the port's open error and leaves the
        ' buttons free again.
        Assert.Equal({"No such file or directory"}, ConDialoghi(Sub() p.ButtonX9.PerformClick()))
        SuUI(Sub() Assert.Equal("0 True True", pulsanti()))
        Assert.Equal({"No such file or directory"}, ConDialoghi(Sub() p.ButtonX2.PerformClick()))
    End Sub

    <Fact>
    Public Sub ImpostaOraPCRiempieDataEOra()
        Using c As New Controllore(Registri.Base())
            Dim p = Apri(c)
            ' prima and dopo bracket the click. The minute may change between them, so the
            ' expected time is whichever one the field matches.
            Dim prima = Now
            SuUI(Sub() p.ButtonX1.PerformClick())
            Dim dopo = Now
            SuUI(Sub()
                     Dim t = If(p.TextBox22.Text = prima.ToString("HH\:mm"), prima, dopo)
                     Assert.Equal(t.ToString("HH\:mm"), p.TextBox22.Text)
                     ' The combo lists Monday 1 to Sunday 7.
                     Assert.Equal(If(t.DayOfWeek = DayOfWeek.Sunday, 7, CInt(t.DayOfWeek)), CInt(p.ComboBox1.SelectedValue))
                     Assert.Equal({t.Day.ToString(), t.Month.ToString(), t.Year.ToString()}, {p.TextBox2.Text, p.ComboBox2.Text, p.TextBox3.Text})
                 End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub ScriviMetteOreEMinutiNelRegistro1000()
        ' On the 1st of a month; the reload fills Form1's grid as Form1 reads it.
        Using c As New Controllore(Con(1001, 3, 1002, 1, 1004, 2026))
            Dim p = Apri(c)
            Dim testi = ConDialoghi(Sub()
                                        p.TextBox22.Text = "23:59"
                                        p.ButtonX2.PerformClick()
                                    End Sub)
            Assert.Equal({"Memorizzata la data impostata"}, testi)
            ' Only register 1000 is written, as 23*256+59 = 5947.
            Assert.Equal("1000=" & (23 * 256 + 59), Scritti(c))
            ' The rows used are 0 (time), 1 (day of week), 2 (day) and 4 (year), as Form1 reloads
            ' them.
            SuUI(Sub() Assert.Equal({"23:59", "3", "1", "2026"}, Parametri(MyProject.Forms.Form1, 0, 1, 2, 4)))
        End Using
    End Sub

    ' What Form1's parameter grid shows in the given rows.
    Private Shared Function Parametri(ByVal f As Form1, ParamArray righe() As Integer) As String()
        ' Column 2 is read and trimmed, and CStr turns an empty cell into "".
        Return righe.Select(Function(r) CStr(f.DataGridViewX1.Rows(r).Cells(2).Value).Trim()).ToArray()
    End Function

    <Fact>
    Public Sub SceltaOraCambiaOreEMinutiEConferma()
        ' 9*256+59 gives the start time 09:59.
        Using c As New Controllore(Con(1000, 9 * 256 + 59))
            Dim p = Apri(c)
            SuUI(Sub()
                     Evento(p, "TextBox22_Click")
                     Dim s = MyProject.Forms.SceltaOra
                     Assert.True(s.Visible)
                     ' Programmazione stays disabled while the picker is open; entra enables it
                     ' again and writes hh:mm into TextBox22.
                     Assert.False(p.Enabled)
                     Assert.Equal("0959", Cifre(s))
                     ' A quick click is one step: hours + (X2) and - (X3), minutes + (X4) and - (X5),
                     ' each to one and two digits, hours across 23/0 and minutes across 59/0 both ways.
                     For Each passo In ("2 1059,2 1159,3 1059,3 0959,3 0859,3 0759,3 0659,3 0559,3 0459,3 0359,3 0259,3 0159," &
                                        "3 0059,3 2359,2 0059,4 0000,4 0001,5 0000,5 0059,5 0058,4 0059,4 0000").Split(","c)
                         Evento(s, "ButtonX" & passo(0) & "_MouseDown", topo)
                         Evento(s, "ButtonX" & passo(0) & "_MouseUp", topo)
                         ' Substring(2) skips the button digit and the space.
                         Assert.Equal(passo.Substring(2), Cifre(s))
                     Next
                     s.entra.PerformClick()
                     Assert.Equal("00:00", p.TextBox22.Text)
                     Assert.True(p.Enabled)
                     Assert.False(s.Visible)
                 End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub SceltaOraTenutoRipeteFinoAlRilascio()
        Using c As New Controllore(Con(1000, 8 * 256 + 8))
            Dim p = Apri(c)
            Dim s As SceltaOra = Nothing
            SuUI(Sub()
                     Evento(p, "TextBox22_Click")
                     s = MyProject.Forms.SceltaOra
                 End Sub)
            ' Minutes +, minutes -, hours +, hours -, each held 700 ms from 08:08: one step on the
            ' press and one on each tick of its timer until the release, across 9/10 both ways.
            For Each tasto In {Tuple.Create("ButtonX4", s.Timer1, 1), Tuple.Create("ButtonX5", s.Timer3, -1),
                               Tuple.Create("ButtonX2", s.Timer2, 100), Tuple.Create("ButtonX3", s.Timer4, -100)}
                Dim prima = 0
                Dim visti As New List(Of String)
                Dim guarda As EventHandler = Sub() visti.Add(Cifre(s))
                SuUI(Sub()
                         ' prima carries over from the previous key, for example 808 for 08:08, so
                         ' each key's steps start where the last one stopped.
                         prima = CInt(Cifre(s))
                         ' The handler is added before MouseDown so that every tick is recorded.
                         ' Being a Forms timer handler, it runs on the UI thread.
                         AddHandler tasto.Item2.Tick, guarda
                         Evento(s, tasto.Item1 & "_MouseDown", topo)
                         visti.Add(Cifre(s))
                     End Sub)
                ' Sleeping outside SuUI leaves the form free to run its timer ticks.
                Thread.Sleep(700)
                SuUI(Sub()
                         Evento(s, tasto.Item1 & "_MouseUp", topo)
                         RemoveHandler tasto.Item2.Tick, guarda
                     End Sub)
                Assert.InRange(visti.Count, 2, 6)
                ' Step k, counted from 1, must show prima + k*step. The press gives k = 1 and each
                ' tick one more, so from 0808 hours + gives 0908, then 1008.
                Assert.Equal(Enumerable.Range(1, visti.Count).Select(Function(k) (prima + k * tasto.Item3).ToString("0000")), visti)
            Next
            Dim fine As String = Nothing
            SuUI(Sub() fine = Cifre(s))
            ' The wait after the last release checks that no timer is still stepping.
            Thread.Sleep(600)
            SuUI(Sub() Assert.Equal(fine, Cifre(s)))
        End Using
    End Sub

    <Fact>
    Public Sub SceltaTemperaturaScriveNelCampoCliccato()
        Using c As New Controllore(Registri.Base())
            Dim p = Apri(c)
            SuUI(Sub()
                     Dim g = MyProject.Forms.SceltaTemperatura
                     Dim scala = g.GaugeControl1.LinearScales("Scale1")
                     Dim testo = DirectCast(g.GaugeControl1.GaugeItems("Text2"), GaugeText)
                     Dim campi = {p.TextBox1, p.TextBox7, p.TextBox8, p.TextBox11}
                     ' The picker must open on the field's current text.
                     Dim attesi = campi.Select(Function(t) t.Text.Trim()).ToArray()
                     ' Each field's scale, as its label shows it, and unit; the marker goes to the
                     ' scale's last value but one.
                     Dim scale = {"0 25 °C", "1 10 °C", "25 65 °C", "1 10 Sec"}
                     For i = 0 To 3
                         Dim x = scale(i).Split(" "c), unita = " " & x(2)
                         Evento(p, campi(i).Name & "_Click")
                         Assert.True(g.Visible)
                         Assert.Equal({CDbl(x(0)), CDbl(x(1)), CDbl(attesi(i))}, {scala.MinValue, scala.MaxValue, scala.Pointers("Marker").Value})
                         Assert.Equal(attesi(i) & unita, testo.Text)
                         ' The marker is moved to the maximum minus one, for example 24 on the 0
                         ' to 25 scale. Bar and text follow it, and entra writes the value only
                         ' into the clicked field, which is why all four fields are compared.
                         attesi(i) = (CInt(x(1)) - 1).ToString()
                         scala.Pointers("Marker").Value = CDbl(attesi(i))
                         Assert.Equal(CDbl(attesi(i)), scala.Pointers("Bar").Value)
                         Assert.Equal(attesi(i) & unita, testo.Text)
                         g.entra.PerformClick()
                         Assert.False(g.Visible)
                         Assert.Equal(attesi, campi.Select(Function(t) t.Text.Trim()))
                     Next
                 End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub InterruttoreAbilitaICampiDelBollitore()
        Using c As New Controllore(Registri.Base())
            Dim p = Apri(c)
            SuUI(Sub()
                     For Each acceso In {False, True}
                         p.SwitchButton4.Value = acceso
                         ' Both tank fields follow the switch, off and on.
                         Assert.Equal({acceso, acceso}, {p.TextBox7.Enabled, p.TextBox8.Enabled})
                     Next
                 End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub HomeRicaricaETornaAForm1()
        ' On the 2nd of a month; Form1's grid is reloaded as Form1 reads it.
        Using c As New Controllore(Con(1001, 3, 1002, 2, 1004, 2026, 1009, 65531))
            Dim p = Apri(c)
            SuUI(Sub()
                     Dim f = MyProject.Forms.Form1
                     For Each r As DataGridViewRow In f.DataGridViewX1.Rows
                         ' The cells are cleared first, so the values asserted afterwards can only
                         ' come from Home's reload.
                         r.Cells(2).Value = Nothing
                     Next
                     p.ButtonX10.PerformClick()
                     Assert.False(p.Visible)
                     ' Home hides Programmazione and brings Form1 back, visible, enabled and
                     ' polling again.
                     Assert.Equal({True, True, True}, {f.Visible, f.Enabled, f.Timer1.Enabled})
                     ' Row 9 shows the raw 65531, where Programmazione shows -5.
                     Assert.Equal({"3", "2", "2026", "65531", "50"}, Parametri(f, 1, 2, 4, 9, 10))
                 End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub HomeSenzaRispostaTornaAImpostazioni()
        Using c As New Controllore(Registri.Base())
            Dim p = Apri(c)
            ' The controller no longer answers: the program asks another node. The boxes are read
            ' for 2.5 s, past Form1's next poll.
            MySettings.Default.indirizzo = "7"
            Dim testi = ConDialoghi(Sub()
                                        p.ButtonX10.PerformClick()
                                        Dim fine = Now.AddSeconds(2.5)
                                        While Now < fine
                                            Application.DoEvents()
                                            Thread.Sleep(20)
                                        End While
                                    End Sub)
            Assert.NotEmpty(testi)
            Assert.All(testi, Sub(t) Assert.Equal("Device not found", t))
            SuUI(Sub()
                     Assert.False(p.Visible)
                     Assert.True(MyProject.Forms.impostazioni.Visible)
                     ' After the failure, polling is stopped and impostazioni is shown.
                     Assert.False(MyProject.Forms.Form1.Timer1.Enabled)
                 End Sub)
        End Using
    End Sub
End Class
