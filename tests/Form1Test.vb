Imports ClimaPDC.My

''' <summary>
''' Most tests connect once and then drive single polls, each against a new controller in its own
''' Using block.
''' </summary>
Public Class Form1Test
    Implements IDisposable

    ''' <summary>
    ''' The colours are compared through ToArgb, because Color equality also compares names, so
    ''' Color.Red would not equal a colour built from the same ARGB values.
    ''' </summary>
    Private Shared ReadOnly Teal As Color = Color.FromArgb(15, 133, 121)

    Public Sub Dispose() Implements IDisposable.Dispose
        Azzera()
    End Sub

    ' Connects through impostazioni to a stand-in with its own registers; later ticks are served
    ' by new stand-ins on the same port.
    Private Shared Function Connetti() As Form1
        Using c As New Controllore(Registri.Base())
            ' Entra must open no box; the controller is disposed right after connecting.
            Assert.Empty(ImpostazioniTest.Entra(c, True))
        End Using
        Dim f As Form1 = Nothing
        SuUI(Sub() f = MyProject.Forms.Form1)
        Return f
    End Function

    ' One poll of Timer1, as its 2 s tick does it; returns the texts of the boxes it opened.
    Private Shared Function Tick(ByVal f As Form1) As List(Of String)
        ' The handler is called by name, so each test gets exactly one poll instead of waiting for
        ' the timer.
        Return ConDialoghi(Sub() Evento(f, "Timer1_Tick"))
    End Function

    ' The text a user reads, whatever line breaks the program put in it.
    Private Shared Function Letto(ByVal testo As Object) As String
        ' Runs of whitespace, line breaks included, become one space and the ends are trimmed, so
        ' "45" & vbCrLf & "°" reads "45 °".
        Return Text.RegularExpressions.Regex.Replace(CStr(testo), "\s+", " ").Trim()
    End Function

    ' Which of the program's diagrams the picture is, by its pixels.
    Private Shared Function Schema(ByVal immagine As Image) As String
        Dim nomi = {"p2_zero_schema_01", "p2_zero_schema_02", "p2_zero_schema_03", "p2_zero_schema_04", "p2_1_schema_01",
                    "P2_1_schema_02", "P2_1_schema_03", "P2_1_schema_04", "P2_1_schema_05", "P2_1_schema_06"}
        Dim cercato = Impronta(immagine)
        ' The picture's fingerprint is compared with each named resource's; with no match
        ' FirstOrDefault gives Nothing, and the joined text then begins with a space.
        Return nomi.FirstOrDefault(Function(n) Impronta(CType(Global.ClimaPDC.My.Resources.Resources.ResourceManager.GetObject(n), Image)) = cercato)
    End Function

    <Fact>
    Public Sub CaricaLeggeGriglieEStorico()
        Using c As New Controllore(Con("13=2"))
            Assert.Empty(ImpostazioniTest.Entra(c, True))
            SuUI(Sub()
                     Dim f = MyProject.Forms.Form1
                     ' Row r of DataGridViewX2 shows register r, so row 13 shows the 2 set here;
                     ' row 10 shows the state as text ("ON").
                     Assert.Equal({"262", "0", "ON", "45", "38", "2", "4", "5"},
                                  {0, 9, 10, 11, 12, 13, 14, 15}.Select(Function(r) Letto(f.DataGridViewX2.Rows(r).Cells(2).Value)))
                     ' DataGridViewX1 lists the 1000 block in order, starting with the packed time
                     ' shown as "10:30".
                     Assert.Equal({"10:30", "1", "15", "12", "2025", "3", "1", "5", "5", "7", "50"},
                                  f.DataGridViewX1.Rows.Cast(Of DataGridViewRow).Select(Function(r) Letto(r.Cells(2).Value)))
                     Assert.Equal({"1", "0", "1", "0"}, f.DataGridViewX4.Rows.Cast(Of DataGridViewRow).Select(Function(r) Letto(r.Cells(2).Value)))
                     Assert.Equal("Nodo Modbus: 5", f.LabelX16.Text)
                     ' The history scan reads the cycles two by two and stops at the first empty
                     ' one: its last request is for register 9024 (hex 2340), 15 words.
                     Assert.StartsWith("05 03 23 40 00 0F ", f.txtSendMsg.Text)
                     ' Outputs 13=2 with the manual command from the base registers give diagram
                     ' P2_1_schema_05 and the mode text MAN-PDC.
                     Assert.Equal("P2_1_schema_05 MAN-PDC", Schema(f.PictureBox1.Image) & " " & f.LabelX21.Text)
                 End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub Timer1AggiornaLeGriglie()
        Dim f = Connetti()
        ' 1000=2861 is 11 * 256 + 45, so row 0 must read "11:45"; with 3000=0 and 3002=0 all four
        ' cells of DataGridViewX4 become "0".
        Using c As New Controllore(Con("10=2 1000=2861 1006=0 1010=55 3000=0 3002=0"))
            Assert.Empty(Tick(f))
            SuUI(Sub()
                     Assert.Equal("OFF", f.DataGridViewX2.Rows(10).Cells(2).Value)
                     Assert.Equal("11:45", f.DataGridViewX1.Rows(0).Cells(2).Value)
                     Assert.Equal("0", Letto(f.DataGridViewX1.Rows(6).Cells(2).Value))
                     Assert.Equal("OFF", f.LabelX19.Text)
                     Assert.Equal("55", Letto(f.DataGridViewX1.Rows(10).Cells(2).Value))
                     Assert.Equal({"0", "0", "0", "0"}, f.DataGridViewX4.Rows.Cast(Of DataGridViewRow).Select(Function(r) Letto(r.Cells(2).Value)))
                 End Sub)
        End Using
    End Sub

    ' Registers 9 alarms, 10 state, 12 probe CN2, 13 outputs, 14 inputs (probe CN5 is 45) → grid
    ' row 10 | LabelX5 | LabelX13 | LabelX12 | LabelX23 | LabelX9.
    <Fact>
    Public Sub StatoDecodificaStatiAllarmiUsciteEIngressi()
        ' The first field lists the register changes; the second gives the six readings in the
        ' order of the comment above: alarm 1 marks probe CN5, alarm 2 probe CN2 and alarm 3 both,
        ' and 12=201 marks CN2 with no alarm. Unknown state, output or input codes such as 9 are
        ' shown as the number.
        Dim casi(,) As String = {
            {"9=0 10=0 12=38 13=1 14=0", "INIT|INIT|45 °|38 °|PDC riscaldamento|OFF"},
            {"9=1 10=1 12=38 13=2 14=1", "ON|ON|Allarm|38 °|CALD riscaldamento|OFF"},
            {"9=2 10=2 12=38 13=3 14=2", "OFF|OFF|45 °|Allarm|CN4-1 + CN4-2|OFF"},
            {"9=3 10=3 12=38 13=4 14=4", "PRESET|PRESET|Allarm|Allarm|CN4-3|ON"},
            {"9=0 10=9 12=201 13=5 14=5", "9|9|45 °|Allarm|PDC sanitario|ON"},
            {"9=0 10=1 12=38 13=6 14=6", "ON|ON|45 °|38 °|CALD sanitario|ON"},
            {"9=0 10=1 12=38 13=7 14=7", "ON|ON|45 °|38 °|CN4-1 + CN4-2 + CN4-3|CN1-1 + CN1-2 + CN1-3"},
            {"9=0 10=1 12=38 13=9 14=9", "ON|ON|45 °|38 °|9|9"}}
        Dim f = Connetti()
        For i = 0 To casi.GetUpperBound(0)
            Dim caso = casi(i, 0)
            Using c As New Controllore(Con(caso))
                Assert.Empty(Tick(f))
                SuUI(Sub()
                         Dim letti = {f.DataGridViewX2.Rows(10).Cells(2).Value, f.LabelX5.Text, f.LabelX13.Text, f.LabelX12.Text, f.LabelX23.Text, f.LabelX9.Text}
                         ' The case text is put on both sides, so a failing row names itself in
                         ' the message.
                         Assert.Equal(caso & ": " & casi(i, 1), caso & ": " & String.Join("|", letti.Select(AddressOf Letto)))
                     End Sub)
            End Using
        Next
    End Sub

    <Fact>
    Public Sub AllarmeLampeggiaAdOgniTick()
        Dim f = Connetti()
        Using c As New Controllore(Con("9=3"))
            ' With alarm 3 standing, each tick switches both labels between red and teal, starting
            ' with red.
            For Each colore In {Color.Red, Teal, Color.Red}
                Assert.Empty(Tick(f))
                SuUI(Sub() Assert.Equal({colore.ToArgb(), colore.ToArgb()}, {f.LabelX12.BackColor.ToArgb(), f.LabelX13.BackColor.ToArgb()}))
            Next
        End Using
        ' A cleared alarm never stays red.
        Using c As New Controllore(Con("9=0"))
            ' The previous tick left the labels red; a tick with 9=0 must bring both back to teal.
            Assert.Empty(Tick(f))
            SuUI(Sub() Assert.Equal({Teal.ToArgb(), Teal.ToArgb()}, {f.LabelX12.BackColor.ToArgb(), f.LabelX13.BackColor.ToArgb()}))
        End Using
    End Sub

    ' P2 (1006) picks the layout; outputs (13), probe CN5 (11) against setpoint 7 (1009) and band
    ' 3 (1005), state (10) and the manual commands 3000/3001 pick the picture and the mode text.
    ' Each row: changes → diagram, LabelX21, whether the layout-1 labels show.
    <Fact>
    Public Sub SchemaEModoDeiLayout0e1()
        ' Without 1006 the base registers pick the layout-1 diagrams. 3000=1 in the base registers
        ' gives MAN-PDC and 3001=1 gives MAN-CAL; with both 0, probe value 2 gives CAL while 5 and
        ' 45 give PDC. A state of 0, 2 or 3 replaces the mode text with INIT, OFF or PRESET.
        Dim casi(,) As String = {
            {"1006=0 13=0 11=45 3000=0", "p2_zero_schema_01 PDC False"},
            {"1006=0 13=0 11=45 3000=0 3001=1", "p2_zero_schema_03 MAN-CAL False"},
            {"1006=0 13=0 11=45", "p2_zero_schema_01 MAN-PDC False"},
            {"1006=0 13=0 11=45 10=2", "p2_zero_schema_01 OFF False"},
            {"1006=0 13=0 11=2 3000=0", "p2_zero_schema_03 CAL False"},
            {"1006=0 13=0 11=2 3000=0 3001=1", "p2_zero_schema_03 MAN-CAL False"},
            {"1006=0 13=0 11=2", "p2_zero_schema_01 MAN-PDC False"},
            {"1006=0 13=0 11=2 10=2", "p2_zero_schema_03 OFF False"},
            {"1006=0 13=0 11=5 3000=0", "p2_zero_schema_01 PDC False"},
            {"1006=0 13=0 11=5 3000=0 3001=1", "p2_zero_schema_03 MAN-CAL False"},
            {"1006=0 13=0 11=5", "p2_zero_schema_01 MAN-PDC False"},
            {"1006=0 13=0 11=5 10=3", "p2_zero_schema_01 PRESET False"},
            {"1006=0 13=1 3000=0", "p2_zero_schema_02 PDC False"},
            {"1006=0 13=1 3000=0 3001=1", "p2_zero_schema_03 MAN-CAL False"},
            {"1006=0 13=1", "p2_zero_schema_02 MAN-PDC False"},
            {"1006=0 13=2 3000=0", "p2_zero_schema_04 CAL False"},
            {"1006=0 13=2 3000=0 3001=1", "p2_zero_schema_04 MAN-CAL False"},
            {"1006=0 13=2", "p2_zero_schema_04 MAN-PDC False"},
            {"13=0 11=45 3000=0", "p2_1_schema_01 PDC True"},
            {"13=0 11=45 3000=0 3001=1", "P2_1_schema_04 MAN-CAL True"},
            {"13=0 11=45", "p2_1_schema_01 MAN-PDC True"},
            {"13=0 11=45 10=2", "p2_1_schema_01 OFF True"},
            {"13=0 11=2 3000=0", "P2_1_schema_04 CAL True"},
            {"13=0 11=2 3000=0 3001=1", "P2_1_schema_04 MAN-CAL True"},
            {"13=0 11=2", "p2_1_schema_01 MAN-PDC True"},
            {"13=0 11=2 10=2", "P2_1_schema_04 OFF True"},
            {"13=0 11=5 3000=0", "p2_1_schema_01 PDC True"},
            {"13=0 11=5 3000=0 3001=1", "P2_1_schema_04 MAN-CAL True"},
            {"13=0 11=5", "p2_1_schema_01 MAN-PDC True"},
            {"13=0 11=5 10=0", "p2_1_schema_01 INIT True"},
            {"13=1 3000=0", "P2_1_schema_02 PDC-RISC True"},
            {"13=1 3000=0 3001=1", "P2_1_schema_02 MAN-CAL True"},
            {"13=1", "P2_1_schema_02 MAN-PDC True"},
            {"13=2 3000=0", "P2_1_schema_05 CAL-RISC True"},
            {"13=2 3000=0 3001=1", "P2_1_schema_05 MAN-CAL True"},
            {"13=2", "P2_1_schema_05 MAN-PDC True"},
            {"13=5 3000=0", "P2_1_schema_03 PDC-SAN True"},
            {"13=5 3000=0 3001=1", "P2_1_schema_03 MAN-CAL True"},
            {"13=5", "P2_1_schema_03 MAN-PDC True"},
            {"13=6 3000=0", "P2_1_schema_06 CAL-SAN True"},
            {"13=6 3000=0 3001=1", "P2_1_schema_06 MAN-CAL True"},
            {"13=6", "P2_1_schema_06 MAN-PDC True"}}
        Dim f = Connetti()
        For i = 0 To casi.GetUpperBound(0)
            Dim caso = casi(i, 0)
            Using c As New Controllore(Con(caso))
                Assert.Empty(Tick(f))
                ' Diagram name, mode text and LabelX1's visibility are joined into one string
                ' behind the case, so a failing row is named.
                SuUI(Sub() Assert.Equal(caso & ": " & casi(i, 1),
                                        caso & ": " & Schema(f.PictureBox1.Image) & " " & f.LabelX21.Text & " " & f.LabelX1.Visible))
            End Using
        Next
    End Sub

    ' The stand-in answers at 7 while the node is 5; then it answers again at 5 and the user
    ' connects once more.
    <Fact>
    Public Sub SilenzioTornaAImpostazioni()
        Dim f = Connetti()
        Using c As New Controllore(Registri.Base(), 7)
            MySettings.Default.indirizzo = "5"
            ' A silent device may yield several boxes; there must be at least one, and each must
            ' read "Device not found".
            Dim testi = Tick(f)
            Assert.NotEmpty(testi)
            Assert.All(testi, Sub(t) Assert.Equal("Device not found", t))
            SuUI(Sub()
                     Dim imp = MyProject.Forms.impostazioni
                     Assert.True(imp.Visible)
                     Assert.False(f.Visible)
                     Assert.False(f.Timer1.Enabled)
                     ' Polling stops, Form1 is hidden and impostazioni shows the communication
                     ' error.
                     Assert.Equal("Errore di COMUNICAZIONE", imp.LabelItem1.Text)
                 End Sub)
        End Using
        ' The first entra reads the device anew.
        Using c As New Controllore(Con("11=60"))
            Assert.Empty(ImpostazioniTest.Entra(c, True))
            SuUI(Sub()
                     Dim nuovo = MyProject.Forms.Form1
                     Assert.True(nuovo.Visible)
                     ' Row 11 must show the new 60, so the second connection reads the device
                     ' again.
                     Assert.Equal("60", Letto(nuovo.DataGridViewX2.Rows(11).Cells(2).Value))
                 End Sub)
        End Using
    End Sub

    ' The port went away after connecting: Comandi Manuali and Programmazione show its error alone;
    ' Form1 stays usable, and Programmazione opens with its Home.
    <Fact>
    Public Sub SchedeSenzaPortaMostranoLErrore()
        Dim f = Connetti()
        ' Connetti has disposed its controller, so opening the Comandi Manuali tab must yield only
        ' the port error, leave Form1 enabled and keep ComManuali hidden.
        Assert.Equal({"No such file or directory"}, ConDialoghi(Sub() Evento(f, "MetroTabItem7_Click")))
        SuUI(Sub() Assert.Equal({True, False}, {f.Enabled, MyProject.Forms.ComManuali.Visible}))
        ' The Programmazione tab also shows the error once and is still shown.
        Assert.Equal({"No such file or directory"}, ConDialoghi(Sub() Evento(f, "MetroTabItem6_Click")))
        SuUI(Sub() Assert.True(MyProject.Forms.Programmazione.Visible))
    End Sub

    <Fact>
    Public Sub FirmwareErratoFermaIlPolling()
        ' Firmware 258 differs from the 262 of the base registers.
        Dim f = Connetti()
        Using c As New Controllore(Con("0=258"))
            ' A poll stores the firmware in row 0; the next one reads it and warns.
            Assert.Empty(Tick(f))
            Dim testi = Tick(f)
            ' The second tick opens exactly one box, starting "Attenzione!", then polling stops
            ' and impostazioni takes Form1's place.
            Assert.Single(testi)
            Assert.StartsWith("Attenzione!", testi(0))
            SuUI(Sub()
                     Assert.False(f.Timer1.Enabled)
                     Assert.False(f.Visible)
                     Assert.True(MyProject.Forms.impostazioni.Visible)
                 End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub MonitoraggioRiprendeIlPolling()
        Dim f = Connetti()
        SuUI(Sub()
                 ' The Monitoraggio tab must turn Timer1 back on; it is switched off again, so no
                 ' real 2 s tick runs while the test ends.
                 Evento(f, "MetroTabItem5_Click")
                 Assert.True(f.Timer1.Enabled)
                 f.Timer1.Enabled = False
             End Sub)
    End Sub

    <Fact>
    Public Sub CambiaDeviceTornaAImpostazioni()
        Dim f = Connetti()
        ' The Cambia device tab opens no box, disposes Form1 and shows impostazioni.
        Assert.Empty(ConDialoghi(Sub() Evento(f, "MetroTabItem4_Click")))
        SuUI(Sub()
                 Assert.True(f.IsDisposed)
                 Assert.True(MyProject.Forms.impostazioni.Visible)
             End Sub)
    End Sub
End Class
