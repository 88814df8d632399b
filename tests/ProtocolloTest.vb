Imports ClimaPDC.My

Public Class ProtocolloTest
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        Azzera()
    End Sub

    Private Shared Function Esadecimale(ByVal frame As Object) As String
        Return String.Join(" ", DirectCast(frame, Byte()).Select(Function(b) b.ToString("X2")))
    End Function

    ' Function 3: address, function, start and count high byte first (200 is 00 C8), CRC-16 low
    ' byte first. Cronologia asks for one register before the start it is given (9001 goes out as
    ' 9000).
    <Fact>
    Public Sub FrameDiLettura()
        SuUI(Sub()
                 Dim f = MyProject.Forms.Form1
                 Assert.Equal("05 03 00 00 00 1F 05 86", Esadecimale(f.ReadHoldingRegisters(5, 3, 0, 31)))
                 Assert.Equal("F7 03 0B B8 00 07 92 9F", Esadecimale(f.ReadHoldingRegisters(247, 3, 3000, 7)))
                 Assert.Equal("05 03 00 00 00 C8 45 D8", Esadecimale(f.ReadHoldingRegisters(5, 3, 0, 200)))
                 Dim cr = MyProject.Forms.Cronologia
                 Dim leggi = cr.GetType().GetMethod("ReadHoldingRegisters", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                 Assert.Equal("05 03 23 28 00 1F 8E 0A", Esadecimale(leggi.Invoke(cr, {CByte(5), CByte(3), CUShort(9001), CUShort(31)})))
             End Sub)
    End Sub

    ' Function 16 as each window that writes builds it: address, function, start, one register,
    ' byte count 2, the value high byte first (-10 as 65526), CRC-16 low byte first.
    <Fact>
    Public Sub FrameDiScrittura()
        SuUI(Sub()
                 For Each f As Form In {MyProject.Forms.download, MyProject.Forms.Form1, MyProject.Forms.Programmazione, MyProject.Forms.ComManuali}
                     Dim scrivi = f.GetType().GetMethod("WriteHoldingRegisters", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                     Dim frame = scrivi.Invoke(f, {CByte(247), CByte(16), CUShort(1009), New Byte() {&HFF, &HF6}})
                     Assert.Equal(f.Name & ": F7 10 03 F1 00 01 02 FF F6 6E 63", f.Name & ": " & Esadecimale(frame))
                 Next
             End Sub)
    End Sub
End Class
