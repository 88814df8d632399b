Imports System.Diagnostics
Imports System.Runtime.ExceptionServices
Imports ClimaPDC.My

''' <summary>
''' The test bench: one UI thread for every window, the controller stand-in on a pseudo-terminal,
''' and the message boxes that the program opens, read and closed by the tests themselves.
''' </summary>
Public Module Banco
    Private ui As Control
    Private fallito As ExceptionDispatchInfo

    ''' <summary>
    ''' Runs azione on the UI thread, where the program's default instances live.
    ''' </summary>
    Public Sub SuUI(ByVal azione As Action)
        If ui Is Nothing Then
            ' The FTP server of the tests is the stand-in on this machine, never the shipped address.
            MySettings.Default("serverftp") = "ftp://127.0.0.1:2121/"
            Dim pronto As New ManualResetEventSlim()
            Dim t As New Thread(Sub()
                                    ' An error in a timer or an event is kept for the next call, not shown in a box.
                                    AddHandler Windows.Forms.Application.ThreadException, Sub(s, e) fallito = ExceptionDispatchInfo.Capture(e.Exception)
                                    ui = New Control()
                                    ui.CreateControl()
                                    pronto.Set()
                                    Windows.Forms.Application.Run()
                                End Sub)
            t.SetApartmentState(ApartmentState.STA)
            t.IsBackground = True
            t.Start()
            pronto.Wait()
        End If
        Dim errore As ExceptionDispatchInfo = Nothing
        ui.Invoke(Sub()
                      Try
                          azione()
                      Catch ex As Exception
                          errore = ExceptionDispatchInfo.Capture(ex)
                      End Try
                  End Sub)
        If errore Is Nothing Then errore = fallito
        fallito = Nothing
        If errore IsNot Nothing Then errore.Throw()
    End Sub

    ''' <summary>
    ''' Runs azione on the UI thread while a timer reads and closes each message box it opens; an
    ''' input box gets risposta. Returns the texts of the boxes in the order they came.
    ''' </summary>
    Public Function ConDialoghi(ByVal azione As Action, Optional ByVal risposta As String = "") As List(Of String)
        Dim testi As New List(Of String)
        SuUI(Sub()
                 Dim timer As New Windows.Forms.Timer With {.Interval = 50}
                 AddHandler timer.Tick, Sub()
                                            For Each f As Form In Windows.Forms.Application.OpenForms.Cast(Of Form).ToList()
                                                Dim campo = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                                If campo IsNot Nothing Then
                                                    testi.Add(CStr(campo.GetValue(f)))
                                                    f.DialogResult = DialogResult.OK
                                                ElseIf f.Modal Then
                                                    Dim casella = f.Controls.OfType(Of TextBox).FirstOrDefault()
                                                    If casella IsNot Nothing Then casella.Text = risposta
                                                    testi.Add(f.Text)
                                                    f.DialogResult = DialogResult.OK
                                                End If
                                            Next
                                        End Sub
                 timer.Start()
                 Try
                     azione()
                 Finally
                     timer.Dispose()
                 End Try
             End Sub)
        Return testi
    End Function

    ' The plant list beside the program (the runner, in the tests' folder).
    Public ReadOnly FileImpianti As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ImpModBusMix.txt")

    ''' <summary>
    ''' Closes every window, drops the default instances and the plant list, so each test starts
    ''' from new ones.
    ''' </summary>
    Public Sub Azzera()
        IO.File.Delete(FileImpianti)
        SuUI(Sub()
                 For Each campo In GetType(MyProject.MyForms).GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance)
                     Dim f = TryCast(campo.GetValue(MyProject.Forms), Form)
                     If f IsNot Nothing Then
                         f.Dispose()
                         campo.SetValue(MyProject.Forms, Nothing)
                     End If
                 Next
             End Sub)
    End Sub

    ''' <summary>
    ''' The pixels of an image, to tell the program's pictures apart.
    ''' </summary>
    Public Function Impronta(ByVal img As Image) As String
        Using b As New Bitmap(img)
            Dim d = b.LockBits(New Rectangle(Point.Empty, b.Size), Imaging.ImageLockMode.ReadOnly, Imaging.PixelFormat.Format32bppArgb)
            Dim px(d.Stride * d.Height - 1) As Byte
            Runtime.InteropServices.Marshal.Copy(d.Scan0, px, 0, px.Length)
            b.UnlockBits(d)
            Return Convert.ToBase64String(px)
        End Using
    End Function

    ''' <summary>
    ''' Calls a handler of the program's own by its name, as the event it handles would.
    ''' </summary>
    Public Sub Evento(ByVal oggetto As Object, ByVal nome As String, Optional ByVal e As EventArgs = Nothing)
        Dim metodo = oggetto.GetType().GetMethod(nome, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance)
        Try
            metodo.Invoke(oggetto, {oggetto, If(e, EventArgs.Empty)})
        Catch ex As Reflection.TargetInvocationException
            ExceptionDispatchInfo.Capture(ex.InnerException).Throw()
        End Try
    End Sub
End Module

''' <summary>
''' The controller stand-in on a port of this test process, loaded from the registers given; the
''' registers that the program writes are read back from its output.
''' </summary>
Public Class Controllore
    Implements IDisposable

    Public ReadOnly Porta As String = "/dev/ttyUSB" & (Process.GetCurrentProcess().Id Mod 1000 + 100)
    Private ReadOnly processo As Process
    Private ReadOnly righe As New List(Of String)

    Public Sub New(ByVal registri As Dictionary(Of Integer, Integer), Optional ByVal indirizzo As Integer = 5)
        Dim file = Path.GetTempFileName()
        IO.File.WriteAllLines(file, registri.Select(Function(r) r.Key & "=" & r.Value))
        Dim exe = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "stubs", "Controller", "bin", "Debug", "net48", "Controller.exe")
        processo = New Process()
        processo.StartInfo = New ProcessStartInfo("mono", """" & exe & """ " & Porta & " " & file & " " & indirizzo) With {
            .UseShellExecute = False, .RedirectStandardOutput = True}
        AddHandler processo.OutputDataReceived, Sub(s, e)
                                                    If e.Data IsNot Nothing Then SyncLock righe : righe.Add(e.Data) : End SyncLock
                                                End Sub
        processo.Start()
        processo.BeginOutputReadLine()
        For i = 1 To 100
            If IO.File.Exists(Porta) Then Exit For
            Thread.Sleep(50)
        Next
        ClimaPDC.My.MySettings.Default.seriale = Porta
        ClimaPDC.My.MySettings.Default.indirizzo = indirizzo.ToString()
    End Sub

    ''' <summary>
    ''' The last value the program wrote to each register, from the stand-in's output.
    ''' </summary>
    Public Function Scritti() As Dictionary(Of Integer, Integer)
        Dim valori As New Dictionary(Of Integer, Integer)
        SyncLock righe
            For Each riga In righe
                Dim m = Text.RegularExpressions.Regex.Match(riga, "^\s+(\d+): -?\d+ -> (\d+)$")
                If m.Success Then valori(CInt(m.Groups(1).Value)) = CInt(m.Groups(2).Value)
            Next
        End SyncLock
        Return valori
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        processo.Kill()
        processo.WaitForExit()
        If IO.File.Exists(Porta) Then IO.File.Delete(Porta)
    End Sub
End Class
