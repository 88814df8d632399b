Imports ClimaPDC.My
Imports DevComponents.Instrumentation

''' <summary>
''' ComManuali, the manual commands (registers 3000-3003), opened from Form1's tab on a connected
''' controller.
''' </summary>
Public Class ComManualiTest
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance of the class for each test and disposes it afterwards, so Azzera
    ''' runs after every test here, whether it passed or failed.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Azzera()
    End Sub

    ' Connects and clicks Form1's Comandi Manuali tab.
    Private Shared Function Apri(ByVal c As Controllore) As ComManuali
        ' Scheda is given the controller and the name of the tab's click handler; the window it
        ' opens is then read from the My.Forms default instance.
        ImpostazioniTest.Scheda(c, "MetroTabItem7_Click")
        Dim m As ComManuali = Nothing
        ' The lambda assigns the captured local m, so the window is fetched on the UI thread like
        ' every other control access in this class.
        SuUI(Sub() m = MyProject.Forms.ComManuali)
        Return m
    End Function

    ''' <summary>
    ''' The pointer is found by scale name "Scale1" and pointer name "Marker"; its Double Value (0,
    ''' 1 or 2) is the valve position that the tests below read and set.
    ''' </summary>
    Private Shared Function Lancetta(ByVal m As ComManuali) As GaugePointer
        Return m.GaugeControl1.LinearScales("Scale1").Pointers("Marker")
    End Function

    ' 3000 = 1 puts the valve on 2 (Text1 red), 3001 = 1 on 0 (Text3), neither on 1 (Text2).
    <Theory>
    <InlineData(1, 0, 1, 0, 2, "Text1")>
    <InlineData(0, 0, 0, 1, 1, "Text2")>
    <InlineData(0, 1, 1, 1, 0, "Text3")>
    Public Sub ApreConValvolaEInterruttoriDeiRegistri(ByVal r3000 As Integer, ByVal r3001 As Integer, ByVal ta As Integer, ByVal remoto As Integer, ByVal posizione As Integer, ByVal rosso As String)
        ' The registers are given as number/value pairs: the first row sets 3000=1, 3001=0, 3002=1
        ' and 3003=0, so it expects the pointer on 2, Text1 red and SwitchButton5 on.
        Using c As New Controllore(Con(3000, r3000, 3001, r3001, 3002, ta, 3003, remoto))
            Dim m = Apri(c)
            SuUI(Sub()
                     Assert.True(m.Visible)
                     Assert.False(MyProject.Forms.Form1.Enabled)
                     ' CDbl makes both arguments Double, so the generic Assert.Equal compares two
                     ' numbers of one type.
                     Assert.Equal(CDbl(posizione), Lancetta(m).Value)
                     For Each t In {"Text1", "Text2", "Text3"}
                         ' The text named by rosso must be red and the other two black, so a red
                         ' mark left over from another position also fails.
                         Assert.Equal(If(t = rosso, Color.Red, Color.Black), DirectCast(m.GaugeControl1.GaugeItems(t), GaugeText).ForeColor)
                     Next
                     ' SwitchButton5 follows 3002 and SwitchButton4 follows 3003; both are checked
                     ' in one array.
                     Assert.Equal({ta = 1, remoto = 1}, {m.SwitchButton5.Value, m.SwitchButton4.Value})
                 End Sub)
            ' Showing the registers writes nothing back.
            Assert.Equal("", ProgrammazioneTest.Scritti(c))
        End Using
    End Sub

    ' Positions 2, 1, 0 write (3000, 3001) = (1, 0), (0, 0), (0, 1); the stand-in reports a register
    ' only when its value changes, so each position follows one that wrote another pair.
    <Fact>
    Public Sub LancettaScriveComandiPompaECaldaia()
        Using c As New Controllore(Con(3000, 0, 3001, 1))
            Dim m = Apri(c)
            ' Each step string holds the pointer value in its first character and, from index 2
            ' on, the writes expected after it; the start 3000=0, 3001=1 makes the first step to 2
            ' change both registers.
            For Each passo In {"2 3000=1 3001=0", "1 3000=0 3001=0", "0 3000=0 3001=1"}
                SuUI(Sub() Lancetta(m).Value = CDbl(passo.Substring(0, 1)))
                Assert.Equal(passo.Substring(2), ProgrammazioneTest.Scritti(c))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub ImmaginiSpostanoLaLancettaEScrivono()
        Using c As New Controllore(Con(3000, 0, 3001, 1))
            Dim m = Apri(c)
            ' For "3 2 3000=1 3001=0", passo(0) picks PictureBox3_Click, the character at index 2
            ' is the expected pointer value and the text from index 4 is the expected writes:
            ' PictureBox3 gives 2, PictureBox2 gives 1 and PictureBox1 gives 0.
            For Each passo In {"3 2 3000=1 3001=0", "2 1 3000=0 3001=0", "1 0 3000=0 3001=1"}
                SuUI(Sub()
                         Evento(m, "PictureBox" & passo(0) & "_Click")
                         Assert.Equal(CDbl(passo.Substring(2, 1)), Lancetta(m).Value)
                     End Sub)
                Assert.Equal(passo.Substring(4), ProgrammazioneTest.Scritti(c))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub InterruttoriScrivonoTAERemoto()
        Using c As New Controllore(Con(3002, 1, 3003, 0))
            Dim m = Apri(c)
            ' For "4 1 3002=0 3003=1", '4' picks SwitchButton4, '1' turns it on, and the text from
            ' index 4 is what Scritti must return afterwards.
            For Each passo In {"5 0 3002=0", "4 1 3002=0 3003=1", "5 1 3002=1 3003=1", "4 0 3002=1 3003=0"}
                SuUI(Sub()
                         Dim interruttore = If(passo(0) = "5"c, m.SwitchButton5, m.SwitchButton4)
                         interruttore.Value = (passo(2) = "1"c)
                     End Sub)
                Assert.Equal(passo.Substring(4), ProgrammazioneTest.Scritti(c))
            Next
        End Using
    End Sub

    ' The port went away while the window is open: a picture (which moves the gauge too), the
    ' gauge and a switch show its error alone.
    <Fact>
    Public Sub SenzaPortaMostraLErrore()
        ' m is declared outside the Using block, so the window stays open after the controller is
        ' disposed.
        Dim m As ComManuali
        Using c As New Controllore(Registri.Base())
            m = Apri(c)
        End Using
        Dim errore = "No such file or directory"
        ' The picture click yields the message twice and the pointer and switch yield it once
        ' each; any other box makes an assertion fail.
        Assert.Equal({errore, errore}, ConDialoghi(Sub() Evento(m, "PictureBox1_Click")))
        Assert.Equal({errore}, ConDialoghi(Sub() Lancetta(m).Value = 1))
        Assert.Equal({errore}, ConDialoghi(Sub() m.SwitchButton5.Value = Not m.SwitchButton5.Value))
    End Sub

    <Fact>
    Public Sub HomeRicaricaETornaAForm1()
        ' Registers 3000 to 3003 are 1, 0, 1, 0, which Home must bring back into column 2 of
        ' DataGridViewX4 in that order.
        Using c As New Controllore(Con(3000, 1, 3001, 0, 3002, 1, 3003, 0))
            Dim m = Apri(c)
            SuUI(Sub()
                     Dim f = MyProject.Forms.Form1
                     ' The cells are cleared first, so the assertions below pass only if Home
                     ' reads the values in again.
                     For Each r As DataGridViewRow In f.DataGridViewX4.Rows
                         r.Cells(2).Value = Nothing
                     Next
                     f.DataGridViewX2.Rows(10).Cells(2).Value = Nothing
                     m.ButtonX2.PerformClick()
                     Assert.False(m.Visible)
                     Assert.Equal({True, True, True}, {f.Visible, f.Enabled, f.Timer1.Enabled})
                     ' Values are trimmed before they are compared, so only the digits must match.
                     Assert.Equal({"1", "0", "1", "0"}, f.DataGridViewX4.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(2).Value).Trim()))
                     Assert.Equal("ON", f.DataGridViewX2.Rows(10).Cells(2).Value)
                 End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub HomeSenzaRispostaTornaAImpostazioni()
        Using c As New Controllore(Registri.Base())
            Dim m = Apri(c)
            ' The controller no longer answers: the program asks another node.
            MySettings.Default.indirizzo = "7"
            ' Home must open exactly one box, "Device not found"; afterwards the window is hidden,
            ' impostazioni is shown and Timer1 is off.
            Assert.Equal({"Device not found"}, ConDialoghi(Sub() m.ButtonX2.PerformClick()))
            SuUI(Sub()
                     Assert.False(m.Visible)
                     Assert.True(MyProject.Forms.impostazioni.Visible)
                     Assert.False(MyProject.Forms.Form1.Timer1.Enabled)
                 End Sub)
        End Using
    End Sub
End Class
