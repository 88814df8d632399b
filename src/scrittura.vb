' Sends a Modbus RTU write-multiple-registers request over a serial port and shows the request and
' the reply in hex. Button1_Click opens the port and builds the frame with WriteHoldingRegisters,
' which fills its last two bytes from CRC. It then writes the frame, waits, reads any reply and
' closes the port. Button2_Click switches to Form1.
Imports ClimaPDC.DataType
Imports System.Threading
Imports System.IO.Ports


Public Class scrittura
    Dim comPort As SerialPort = Nothing
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim slaveAddress, functionCode As Byte
        Dim startAddress As UInt16
        Dim values As UInt16()
        Dim buffer As Byte()
        Dim output As Byte()

        Try
            ' If the port fails to open, the error is shown and the click ends.
            comPort = New SerialPort("COM4", 19200, Parity.None, 8, StopBits.One)
            comPort.Open()

        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try

        slaveAddress = 5

        functionCode = 16

        startAddress = 3000

        values = New UInt16(0) {}

        buffer = Word.ToByteArray(values)

        output = WriteHoldingRegisters(slaveAddress, functionCode, startAddress, buffer)

        TextBox1.Text = DisplayValue(output)

        comPort.Write(output, 0, output.Length)

        ' Gives the device time to reply before the receive buffer is checked.
        Thread.Sleep(100)

        'Check if the data is received correctly
        If (comPort.BytesToRead > 5) Then
            Dim value As Byte() = New Byte(comPort.BytesToRead - 1) {}
            comPort.Read(value, 0, value.Length)
            TextBox2.Text = DisplayValue(value)
            ' Skips the first three reply bytes; for an 8-byte reply, the 4 bytes at indexes 3 to
            ' 6 are copied.
            Dim buffer1 As Byte() = New Byte(value.Length - 5) {}
            Array.Copy(value, 3, buffer1, 0, buffer1.Length)
            Dim result As Single() = Real.ToArrayInverse(buffer1)
        End If
        comPort.Close()

    End Sub

    Private Function WriteHoldingRegisters(ByVal slaveAddress As Byte, ByVal functionCode As Byte, ByVal startAddress As UInt16, ByVal values As Byte()) As Byte()
        Dim numOfRegisters As UInt16 = values.Length / 2
        ' The length is 9 plus the data: 7 header bytes, the data and 2 checksum bytes, so 2 data
        ' bytes give 11.
        Dim buffer As Byte() = New Byte(8 + values.Length) {}

        buffer(0) = slaveAddress
        buffer(1) = functionCode
        ' Big-endian split: 3000 gives 0x0B, then 0xB8.
        buffer(2) = startAddress \ &H100
        buffer(3) = startAddress Mod &H100
        buffer(4) = numOfRegisters / &H100
        buffer(5) = numOfRegisters Mod &H100
        buffer(6) = values.Length
        Array.Copy(values, 0, buffer, 7, values.Length)

        ' The checksum goes into the last two slots, low byte first.
        Dim rtu As Byte() = CRC(buffer)
        buffer(buffer.Length - 2) = rtu(0)
        buffer(buffer.Length - 1) = rtu(1)

        Return buffer
    End Function

    Private Function CRC(ByVal data As Byte()) As Byte()
        Dim tmp As Char
        Dim wcrc As UInt16 = &HFFFF
        Dim High As Byte = &HF
        Dim Low As Byte = &HFF
        Dim value As Byte() = New Byte(1) {}
        ' Modbus CRC-16: start at 0xFFFF, then for each bit shift right and XOR with 0xA001 when
        ' the bit shifted out was 1; the last two slots are left out.
        For i As Integer = 0 To data.Length - 3
            wcrc = wcrc Xor data(i)
            For j As Integer = 0 To 7
                tmp = ChrW(wcrc And &H1)
                wcrc = (wcrc >> &H1) And &H7FFF
                If Convert.ToInt32(tmp) = 1 Then
                    wcrc = wcrc Xor &HA001
                End If
            Next
        Next

        High = (wcrc >> &H8) And &HFF
        Low = wcrc And &HFF
        Return New Byte() {Low, High}
    End Function

    ''' <summary>
    ''' Each byte becomes two uppercase hex digits and a space, so {5, 16} gives "05 10 ".
    ''' </summary>
    Private Function DisplayValue(ByVal values As Byte()) As String
        Dim outputValue As String = String.Empty

        For Each number As Byte In values
            outputValue += String.Format("{0:X2} ", number)
        Next

        Return outputValue
    End Function


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Form1.Show()
        Me.Hide()
        'Apri Form1
    End Sub


End Class
