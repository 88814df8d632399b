Imports ClimaPDC.My

''' <summary>
''' Each instance gets a fresh temporary folder for its files; the tests that use FTP read and write
''' the folder named by FTPDIR directly, as the server's side.
''' </summary>
Public Class DownloadTest
    Implements IDisposable

    ''' <summary>
    ''' Path.GetRandomFileName gives a new name, so no two instances share a folder; it is created
    ''' when the instance is built and removed in Dispose.
    ''' </summary>
    Private ReadOnly cartella As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
    ''' <summary>
    ''' When FTPDIR is unset this is Nothing, and Path.Combine then throws ArgumentNullException in
    ''' the two FTP tests.
    ''' </summary>
    Private ReadOnly ftp As String = Environment.GetEnvironmentVariable("FTPDIR")

    Public Sub Dispose() Implements IDisposable.Dispose
        Azzera()
        ' The True argument deletes the folder together with every file a test wrote into it.
        Directory.Delete(cartella, True)
    End Sub

    ' Connects, opens the Parametri tab and clicks one of its buttons, which opens download; then
    ' runs azione on download (on the UI thread) and returns the texts of the boxes it opened.
    Private Shared Function Clic(ByVal c As Controllore, ByVal pulsante As String, ByVal azione As Action(Of download), Optional ByVal risposta As String = "") As List(Of String)
        ImpostazioniTest.Scheda(c, "MetroTabItem2_Click")
        SuUI(Sub()
                 ' Controls.Find with True searches nested containers for the button by name; (0)
                 ' takes the first match and throws IndexOutOfRangeException when nothing matches.
                 CType(MyProject.Forms.Parametri.Controls.Find(pulsante, True)(0), Button).PerformClick()
             End Sub)
        ' risposta is passed to ConDialoghi, which returns the texts of the boxes azione opened;
        ' EsportaLeTreGriglie passes "riferimento", the file name it then expects.
        Return ConDialoghi(Sub() azione(MyProject.Forms.download), risposta)
    End Function

    <Fact>
    Public Sub AlberoCartelle()
        Dim testi = ConDialoghi(Sub()
                                    Dim d = MyProject.Forms.download
                                    d.Show()
                                    ' The root node is the one tagged "/"; First throws
                                    ' InvalidOperationException if no node matches.
                                    Dim radice = d.Tv_Explorer.Nodes.Cast(Of TreeNode).First(Function(n) CStr(n.Tag) = "/")
                                    radice.Expand()
                                    ' Selecting the "tmp" child under the expanded root must set
                                    ' the path box to "/tmp" without opening any box.
                                    d.Tv_Explorer.SelectedNode = radice.Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "tmp")
                                    Assert.Equal("/tmp", d.TxtBx_Path.Text)
                                End Sub)
        Assert.Empty(testi)
    End Sub

    <Fact>
    Public Sub EsportaLeTreGriglie()
        Using c As New Controllore(Registri.Base())
            ' ButtonX1 on Parametri opens download; pressing download's ButtonX1 with a folder in
            ' the path box then writes the file.
            Dim testi = Clic(c, "ButtonX1", Sub(d)
                                                d.TxtBx_Path.Text = cartella
                                                d.ButtonX1.PerformClick()
                                            End Sub, "riferimento")
            Assert.Equal({"Riferimenti", "Creato il file txt nel percorso: " & cartella & "\riferimento.txt"}, testi)
            Dim righe = File.ReadAllLines(Path.Combine(cartella, "riferimento.txt"))
            Assert.Equal(31, righe.Length)
            Assert.Equal("0001 ; Release Firmware: ; 262", righe(0))
            Assert.Equal("0016 ; Indice Trend: ; 5", righe(15))
            Assert.Equal("1000 ; Ore:Minuti: ; 10:30", righe(16))
            Assert.Equal("1010 ; BoilACS SP: ; 50", righe(26))
            Assert.Equal("3003 ; Comando Remoto: ; 0", righe(30))
        End Using
    End Sub

    ' Every register above 17 is written but 1008; a time is packed hh*256+mm. A folder is no file
    ' to import, and a port that went away shows its error alone.
    <Fact>
    Public Sub ImportaScriveIRegistri()
        Dim origine = Path.Combine(cartella, "importa.txt")
        ' Only 18, 1000, 1001, 1004, 1010 and 3003 must be written: 0010 and 17 are not above 17,
        ' and 1008 is skipped.
        File.WriteAllLines(origine, {"0010 ; Allarmi: ; 3", "17 ; x: ; 6", "18 ; x: ; 7", "1000 ; Ore:Minuti: ; 12:45",
            "1001 ; Giorno Settimana: ; 4", "1004 ; Anno: ; 2026", "1008 ; Id: ; 9", "1010 ; BoilACS SP: ; 55", "3003 ; Comando Remoto: ; 1"})
        Using c As New Controllore(Registri.Base())
            Dim testi = Clic(c, "ButtonX2", Sub(d)
                                                d.TxtBx_Path.Text = cartella
                                                ' The first press has a folder as its path and only
                                                ' asks for a file; the second press, with the file's
                                                ' path, imports it.
                                                d.ButtonX1.PerformClick()
                                                d.TxtBx_Path.Text = origine
                                                d.ButtonX1.PerformClick()
                                                ' The progress bar stops at 9, the number of lines
                                                ' in the file.
                                                Assert.Equal(9, d.ProgressBar1.Value)
                                            End Sub)
            Assert.Equal({"Scegliere il file ", "File importato"}, testi)
            ' The time 12:45 is stored packed, 12 * 256 + 45 = 3117.
            Assert.Equal(New Dictionary(Of Integer, Integer) From {{18, 7}, {1000, 12 * 256 + 45}, {1001, 4}, {1004, 2026}, {1010, 55}, {3003, 1}}, c.Scritti())
        End Using
        ' After the Using block the port is gone, so the same press yields only its error.
        Assert.Equal({"No such file or directory"}, ConDialoghi(Sub() MyProject.Forms.download.ButtonX1.PerformClick()))
    End Sub

    ' Upload writes the three grids to provascritto.txt in the folder and sends it to the server.
    ' (The two FTP buttons are hidden in the window's design: their handlers are called by name.)
    <Fact>
    Public Sub CaricaSuFtp()
        Dim remoto = Path.Combine(ftp, "provascritto.txt")
        ' The old server copy is removed first, so reading it below proves this upload created it.
        If File.Exists(remoto) Then File.Delete(remoto)
        Using c As New Controllore(Registri.Base())
            Dim testi = Clic(c, "ButtonX1", Sub(d)
                                                d.TxtBx_Path.Text = cartella
                                                Evento(d, "ButtonX2_Click")
                                            End Sub)
            Assert.Equal({"Creato il file txt nel percorso: " & cartella & "\provascritto.txt", "finito upload"}, testi)
            Dim righe = File.ReadAllLines(remoto)
            ' The server copy must match the local file line by line.
            Assert.Equal(File.ReadAllLines(Path.Combine(cartella, "provascritto.txt")), righe)
            Assert.Equal(31, righe.Length)
            Assert.Equal("1000 ; Ore:Minuti: ; 10:30", righe(16))
        End Using
    End Sub

    ' Download replaces the local provascritto.txt with the server's and imports it; with no file
    ' on the server it shows the server's error and imports nothing.
    <Fact>
    Public Sub ScaricaDaFtpEImporta()
        ' The server file holds four lines; of these only 1000 (7 * 256 + 5 = 1797) and 1009 (8)
        ' must be written, by the same rules as import.
        File.WriteAllLines(Path.Combine(ftp, "provascritto.txt"),
                           {"0010 ; Allarmi: ; 3", "1000 ; Ore:Minuti: ; 07:05", "1008 ; Id: ; 9", "1009 ; Pdc-Heater SP: ; 8"})
        ' This older local file must be found and deleted before the download, which the first
        ' expected box reports.
        File.WriteAllText(Path.Combine(cartella, "provascritto.txt"), "1009 ; vecchio: ; 1")
        Using c As New Controllore(Registri.Base())
            Dim testi = Clic(c, "ButtonX2", Sub(d)
                                                d.TxtBx_Path.Text = cartella
                                                Evento(d, "ButtonX4_Click")
                                            End Sub)
            Assert.Equal({"file simile trovato e cancellato", "finito download", "File importato"}, testi)
            Assert.Equal(New Dictionary(Of Integer, Integer) From {{1000, 7 * 256 + 5}, {1009, 8}}, c.Scritti())
            File.Delete(Path.Combine(ftp, "provascritto.txt"))
            ' With no file on the server there are two boxes; only the first has fixed text,
            ' because the second is the server's own error.
            testi = ConDialoghi(Sub() Evento(MyProject.Forms.download, "ButtonX4_Click"))
            Assert.Equal(2, testi.Count)
            Assert.Equal("file simile trovato e cancellato", testi(0))
        End Using
    End Sub

    ' With no folder chosen, export, upload and download only ask for one.
    <Theory>
    <InlineData("ButtonX1_Click")>
    <InlineData("ButtonX2_Click")>
    <InlineData("ButtonX4_Click")>
    Public Sub SenzaPercorsoChiedeIlPercorso(ByVal gestore As String)
        Dim testi = ConDialoghi(Sub()
                                    Dim d = MyProject.Forms.download
                                    ' Each case sets the same caption on ButtonX1 and then calls
                                    ' the handler by name with no folder typed; the one expected
                                    ' box text ends with a space.
                                    d.ButtonX1.Text = "Scarica Parametri"
                                    Evento(d, gestore)
                                End Sub)
        Assert.Equal({"Scegliere il percorso "}, testi)
    End Sub

    <Fact>
    Public Sub IndietroTornaAImpostazioni()
        SuUI(Sub()
                 Dim d = MyProject.Forms.download
                 d.Show()
                 ' ButtonX3 (Indietro) must hide download and show impostazioni.
                 d.ButtonX3.PerformClick()
                 Assert.False(d.Visible)
                 Assert.True(MyProject.Forms.impostazioni.Visible)
             End Sub)
    End Sub
End Class
