Imports ClimaPDC.My
Imports Microsoft.VisualBasic.FileIO

Public Class CronologiaTest
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        Azzera()
    End Sub

    ' Connects, opens the Cronologia tab and clicks Leggi; returns the values column of the grid.
    Private Shared Function Leggi(ByVal c As Controllore) As List(Of String)
        ImpostazioniTest.Scheda(c, "MetroTabItem8_Click")
        Dim valori As New List(Of String)
        Assert.Empty(ConDialoghi(Sub()
                                     Dim cr = MyProject.Forms.Cronologia
                                     Assert.True(cr.Visible)
                                     cr.ButtonX1.PerformClick()
                                     Assert.True(cr.ButtonX3.Enabled AndAlso cr.ButtonX4.Enabled)
                                     For Each r As DataGridViewRow In cr.DataGridViewX1.Rows
                                         valori.Add(CStr(r.Cells(2).Value).Trim())
                                     Next
                                 End Sub))
        Return valori
    End Function

    ' Waits (at most 5 s) for what a window does once it is activated.
    Private Shared Sub Attendi(ByVal fatto As Func(Of Boolean))
        Dim ok = False
        For i = 1 To 50
            SuUI(Sub() ok = fatto())
            If ok Then Return
            Thread.Sleep(100)
        Next
        Assert.True(ok)
    End Sub

    ' Clicks Grafici and returns the labels of each series of Instagrafici's chart, with "!"
    ' before those of red columns.
    Private Shared Function Grafici() As Dictionary(Of String, String())
        SuUI(Sub() MyProject.Forms.Cronologia.ButtonX4.PerformClick())
        Attendi(Function() MyProject.Forms.Instagrafici.Chart1.Series.Count = 2)
        Dim serie As New Dictionary(Of String, String())
        SuUI(Sub()
                 For Each s In MyProject.Forms.Instagrafici.Chart1.Series
                     Assert.Equal(DataVisualization.Charting.SeriesChartType.StackedColumn, s.ChartType)
                     serie(s.Name) = s.Points.Select(Function(p) If(p.Color = Color.Red, "!", "") & p.Label.Replace(vbCrLf, " ")).ToArray()
                 Next
                 Assert.False(MyProject.Forms.Cronologia.Visible)
             End Sub)
        Return serie
    End Function

    ' The stand-in's five cycles: the grid is cut to the trend index (5) since cycle 52 is empty.
    <Fact>
    Public Sub LeggiTagliaAllIndiceTrend()
        Using c As New Controllore(Registri.Base())
            Dim valori = Leggi(c)
            Assert.Equal(20, valori.Count)
            Assert.Equal({"08/12", "2025", "06:30", "02:15"}, valori.Take(4))
            Assert.Equal({"12/12", "2025", "08:00", "00:40"}, valori.Skip(16))
        End Using
    End Sub

    ' A filled cycle 52 keeps all 52 cycles, each from its own four registers (the blocks of 16
    ' registers that Leggi asks for from 9000 on), day/month and hh:mm split high byte first.
    <Fact>
    Public Sub LeggiTutti52QuandoLaStoriaHaGirato()
        Dim reg = Registri.Base()
        Dim attesi As New List(Of String)
        For k = 0 To 51
            Dim g = k Mod 28 + 1, m = k Mod 12 + 1, h = (k * 5) Mod 24, n = (k * 7) Mod 60
            reg(9000 + 4 * k) = g * 256 + m
            reg(9001 + 4 * k) = 1990 + k
            reg(9002 + 4 * k) = h * 256 + n
            reg(9003 + 4 * k) = n * 256 + h
            attesi.AddRange({g.ToString("00") & "/" & m.ToString("00"), (1990 + k).ToString(), h.ToString("00") & ":" & n.ToString("00"), n.ToString("00") & ":" & h.ToString("00")})
        Next
        Using c As New Controllore(reg)
            Assert.Equal(attesi, Leggi(c))
        End Using
    End Sub

    ' The port went away after connecting: Leggi shows its error, and export and chart stay off.
    <Fact>
    Public Sub LeggiSenzaPortaLasciaSpentiEsportaEGrafici()
        Using c As New Controllore(Registri.Base())
            ImpostazioniTest.Scheda(c, "MetroTabItem8_Click")
        End Using
        Dim cr As Cronologia = Nothing
        SuUI(Sub() cr = MyProject.Forms.Cronologia)
        Assert.Equal({"No such file or directory"}, ConDialoghi(Sub() cr.ButtonX1.PerformClick()))
        SuUI(Sub() Assert.False(cr.ButtonX3.Enabled OrElse cr.ButtonX4.Enabled))
    End Sub

    ' Esporta writes node and plant, the headers and a line for each cycle.
    <Fact>
    Public Sub EsportaRiempieIlFoglio()
        IO.File.WriteAllText(FileImpianti, "7,Scuola" & vbCrLf)
        Using c As New Controllore(Registri.Base(), 7)
            Leggi(c)
            Attendi(Function() MyProject.Forms.Cronologia.Label9.Text <> "Label9")
            Dim prima = Date.UtcNow.AddSeconds(-1)
            SuUI(Sub() MyProject.Forms.Cronologia.ButtonX3.PerformClick())
            Dim csv = New DirectoryInfo(Path.GetTempPath()).GetFiles("Excel_*.csv").Where(Function(f) f.LastWriteTimeUtc >= prima).OrderBy(Function(f) f.LastWriteTimeUtc).Last()
            Dim righe As New List(Of String())
            Using p As New TextFieldParser(csv.FullName) With {.Delimiters = {";"}, .HasFieldsEnclosedInQuotes = True}
                Do Until p.EndOfData
                    righe.Add(p.ReadFields().Select(Function(s) s.Trim()).ToArray())
                Loop
            End Using
            csv.Delete()
            Assert.Equal(7, righe.Count)
            Assert.Equal({"Nodo Modbus: 7", "Impianto: Scuola", "", ""}, righe(0))
            Assert.Equal({"Giorno / Mese", "Anno", "Ore:Minuti PDC", "Ore:Minuti Caldaia"}, righe(1))
            Assert.Equal({"'08/12", "2025", "06:30", "02:15"}, righe(2))
            Assert.Equal({"'12/12", "2025", "08:00", "00:40"}, righe(6))
        End Using
    End Sub

    ' Grafici stacks the two times per date; 15:00 + 12:00 is over a day: its boiler column is red.
    <Fact>
    Public Sub GraficiSegnaErroreGiorno()
        Using c As New Controllore(Registri.Base())
            Leggi(c)
            Dim serie = Grafici()
            Assert.Equal({"06:30", "07:10", "15:00", "05:20", "08:00"}, serie("Tempo PDC"))
            Assert.Equal({"02:15", "01:45", "!errore giorno 12:00", "03:05", "00:40"}, serie("Tempo Caldaia"))
        End Using
    End Sub

    ' The limits: 24 hours in a day (both times together), 24 in a time, 60 minutes in a time.
    <Fact>
    Public Sub GraficiLimitiDiOreEMinuti()
        Dim reg = Registri.Base()
        reg(15) = 4
        Dim tempi = {12 * 256, 12 * 256, 24 * 256, 0, 25 * 256, 0, 61, 60}
        For k = 0 To 7
            reg(9002 + 4 * (k \ 2) + k Mod 2) = tempi(k)
        Next
        Using c As New Controllore(reg)
            Leggi(c)
            Dim serie = Grafici()
            Assert.Equal({"12:00", "24:00", "!errore ore 25:00", "!errore minuti 00:61"}, serie("Tempo PDC"))
            Assert.Equal({"12:00", "00:00", "!errore giorno 00:00", "00:60"}, serie("Tempo Caldaia"))
        End Using
    End Sub

    ' Instagrafici's Indietro goes back to Cronologia; Home goes back to Form1's monitoring with
    ' polling on, and export and chart off until the next read.
    <Fact>
    Public Sub IndietroEHomeTornano()
        Using c As New Controllore(Registri.Base())
            Leggi(c)
            Grafici()
            SuUI(Sub()
                     Dim g = MyProject.Forms.Instagrafici
                     Dim cr = MyProject.Forms.Cronologia
                     g.ButtonX3.PerformClick()
                     Assert.False(g.Visible)
                     Assert.True(cr.Visible)
                     cr.ButtonX2.PerformClick()
                     Assert.False(cr.Visible)
                     Assert.True(MyProject.Forms.Form1.Visible)
                     Assert.True(MyProject.Forms.Form1.Timer1.Enabled)
                     Assert.False(cr.ButtonX3.Enabled OrElse cr.ButtonX4.Enabled)
                 End Sub)
        End Using
    End Sub
End Class
