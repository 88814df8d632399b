' Polls a Modbus RTU device over the serial port and fills three grids from its holding registers,
' mirroring them into the Parametri form when it is open. Each Carica_Tab_* routine does the same
' steps: it opens a new serialPort at 19200 8N1 on My.Settings.seriale, sends a function-3 request
' from ReadHoldingRegisters and sleeps 100 ms. It then keeps every second word of the reply, one
' per grid row, and always closes the port through the Chiusura label. Tabella_Parametri and
' Tabella_ctrl must build the rows first, because the loaders write cell 2 by row index. On most
' failures Timer1 is stopped and the settings form impostazioni is shown; ricerca checks that the
' configured port exists, and WriteHoldingRegisters builds function-16 frames.
Imports System
Imports System.Threading
Imports System.IO.Ports
Imports System.Windows.Forms.DataVisualization.Charting
Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Rebuilds the 11-row parameter grid with a register label in column 0 and a caption in column
    ''' 1, leaving column 2 for Carica_Tab_Parametri, which writes rows 0 to 10 by index.
    ''' </summary>
    Private Sub Tabella_Parametri()

        ' Clearing first lets the routine run again without duplicating rows, so the grid always
        ' has exactly 11 rows afterwards.
        DataGridViewX1.Rows.Clear()





        For i = 0 To 10

            Dim row As New DataGridViewRow()
            DataGridViewX1.Rows.Add(row)


            ' Column 0 shows 1000 to 1010, which is only a row label; the values themselves are
            ' read at even offsets from register 1000.
            DataGridViewX1.Rows(i).Cells(0).Value = 1000 + i


        Next


        DataGridViewX1.Rows(0).Cells(1).Value = "Ore:Minuti"
        DataGridViewX1.Rows(1).Cells(1).Value = "Giorno Settimana"
        DataGridViewX1.Rows(2).Cells(1).Value = "Giorno del mese"
        DataGridViewX1.Rows(3).Cells(1).Value = "Mese"
        DataGridViewX1.Rows(4).Cells(1).Value = "Anno"
        DataGridViewX1.Rows(5).Cells(1).Value = "P1"
        DataGridViewX1.Rows(6).Cells(1).Value = "P2"
        DataGridViewX1.Rows(7).Cells(1).Value = "P3"
        DataGridViewX1.Rows(8).Cells(1).Value = "Id"
        DataGridViewX1.Rows(9).Cells(1).Value = "Pdc-Heater SP"
        DataGridViewX1.Rows(10).Cells(1).Value = "BoilACS SP"


    End Sub

    ''' <summary>
    ''' Builds the 4-row remote-control grid labelled 3000 to 3003; Carica_Tab_CTRL fills column 2
    ''' of these rows by index.
    ''' </summary>
    Private Sub Tabella_ctrl()


        DataGridViewX4.Rows.Clear()

        For i = 0 To 3

            Dim row As New DataGridViewRow()
            DataGridViewX4.Rows.Add(row)
            DataGridViewX4.Rows(i).Cells(0).Value = 3000 + i


        Next

        DataGridViewX4.Rows(0).Cells(1).Value = "Comando PDC"
        DataGridViewX4.Rows(1).Cells(1).Value = "Comando Heater"
        DataGridViewX4.Rows(2).Cells(1).Value = "Comando TA"
        DataGridViewX4.Rows(3).Cells(1).Value = "Comando Remoto"


    End Sub

    ''' <summary>
    ''' Reads the status block and writes one value into each of rows 0 to 15 of DataGridViewX2,
    ''' turning some values into label text for the dashboard.
    ''' </summary>
    Private Sub Carica_Tab_Stato()

        Dim slaveAddress As Byte
        Dim functionCode As Byte
        Dim startAddress As UInt16
        Dim amount As UInt16
        Dim byteFrame As Byte()

        Try
            serialPort = New IO.Ports.SerialPort(My.Settings.seriale, 19200, Parity.None, 8, StopBits.One)
            serialPort.Open()
        Catch ex As Exception
            ' Stopping the timer before the modal message box means no further poll can start
            ' while the error is shown.
            Timer1.Enabled = False
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Call impostazioni.Show()
            Me.Hide()


            ' Jumping to Chiusura still calls Close on the port object that failed to open.
            GoTo Chiusura
        End Try

        ' Function code 3 reads holding registers; 31 words from address 0 (values at the even
        ' words) fill the 16 rows of the status table.
        slaveAddress = CByte(My.Settings.indirizzo)
        functionCode = 3
        startAddress = 0

        amount = 31

        byteFrame = ReadHoldingRegisters(slaveAddress, functionCode, startAddress, amount)

        txtSendMsg.Text = DisplayValue(byteFrame)
        serialPort.Write(byteFrame, 0, byteFrame.Length)

        ' Fixed wait for the reply. At 19200 baud 8N1 a byte takes about 0.52 ms, so a 67-byte
        ' reply needs about 35 ms; anything that arrives after 100 ms counts as missing.
        Thread.Sleep(100)

        ' A reply of 6 bytes or fewer is treated as no device and takes the Else branch.
        If serialPort.BytesToRead > 6 Then


            ' VB array bounds are inclusive, so this array is one byte longer than BytesToRead.
            ' For the 67-byte reply of 31 registers the array holds 68 bytes.
            Dim responseData = New Byte(serialPort.BytesToRead) {}

            serialPort.Read(responseData, 0, responseData.Length)
            txtReceiMsg.Text = DisplayValue(responseData)

            ' Skips the 3 header bytes (address, function, byte count) and leaves out the trailing
            ' bytes. With 68 bytes the data array has 64 bytes, which gives 32 words and 16
            ' even-indexed values.
            Dim data = New Byte(responseData.Length - 5) {}

            Array.Copy(responseData, 3, data, 0, data.Length)
            Dim words As UInt16() = DataType.Word.ToArray(data)

            txtResult.Text = String.Empty
            Dim cont = 0
            Dim cont1 = 0


            For Each word In words
                txtResult.Text += String.Format("{0}/", word)


                ' Only even-indexed words are kept; cont counts every word and cont1 counts the
                ' kept ones, so cont1 is the target row.
                If cont Mod 2 = 0 Then

                    Dim valore As String

                    valore = String.Format("{0}" & vbNewLine, word)

                    If cont1 = 0 Then

                        ' This reads row 0 as stored by the previous poll, because the new word is
                        ' written only at the next step. On the first poll the cell is still empty
                        ' and neither branch runs.
                        If DataGridViewX2.Rows(0).Cells(2).Value = "262" Then
                            LabelX15.Text = "Versione Firmware: 1.06"
                        ElseIf DataGridViewX2.Rows(0).Cells(2).Value = "258" Then
                            ' Closes the port and hides this form; the GoTo then reaches Chiusura,
                            ' which calls Close again on the same port.
                            serialPort.Close()
                            Timer1.Enabled = False
                            MsgBox("Attenzione! Stai utilizzando il software LegioTool per connetterti ad una tipologia di valvola miscelatrice errata. Per maggiori informazioni chiama il numero 000/000000 o consulta il sito www.assistenza-valvole.example", MsgBoxStyle.Critical)
                            Me.Hide()
                            Call impostazioni.Show()

                            GoTo Chiusura
                        End If

                        ' LabelX5 gets the previous row-0 value here, but the row-10 branch later
                        ' in the same pass overwrites it with the state text.
                        LabelX5.Text = DataGridViewX2.Rows(cont1).Cells(2).Value
                        DataGridViewX2.Rows(cont1).Cells(2).Value = (word)


                    ElseIf cont1 = 11 Then
                        ' Row 9 was already written earlier in this same pass, since cont1 reaches
                        ' 9 before 11, so this test uses the fresh value. Value 1 shows an alarm
                        ' here, 2 shows the temperature and 3 shows an alarm.
                        If DataGridViewX2.Rows(9).Cells(2).Value = 1 Then
                            DataGridViewX2.Rows(cont1).Cells(2).Value = valore
                            LabelX13.Text = "Allarm"
                        ElseIf DataGridViewX2.Rows(9).Cells(2).Value = 2 Then
                            DataGridViewX2.Rows(cont1).Cells(2).Value = valore
                            LabelX13.Text = valore & " " & "°"
                        ElseIf DataGridViewX2.Rows(9).Cells(2).Value = 3 Then
                            DataGridViewX2.Rows(cont1).Cells(2).Value = valore
                            LabelX13.Text = "Allarm"
                        Else
                            DataGridViewX2.Rows(cont1).Cells(2).Value = valore
                            LabelX13.Text = word & " " & "°"
                        End If

                    ElseIf cont1 = 12 Then

                        ' This uses the mirror-image rule of row 11: value 1 shows the
                        ' temperature, while 2 and 3 show an alarm.
                        If DataGridViewX2.Rows(9).Cells(2).Value = 1 Then
                            DataGridViewX2.Rows(cont1).Cells(2).Value = valore
                            LabelX12.Text = valore & " " & "°"
                        ElseIf DataGridViewX2.Rows(9).Cells(2).Value = 2 Then
                            DataGridViewX2.Rows(cont1).Cells(2).Value = valore
                            LabelX12.Text = "Allarm"
                        ElseIf DataGridViewX2.Rows(9).Cells(2).Value = 3 Then
                            DataGridViewX2.Rows(cont1).Cells(2).Value = valore
                            LabelX12.Text = "Allarm"
                        Else
                            DataGridViewX2.Rows(cont1).Cells(2).Value = valore
                            LabelX12.Text = word & " " & "°"
                        End If

                        ' Any reading above 200 replaces the temperature text with the alarm,
                        ' whatever row 9 says.
                        If word > 200 Then
                            LabelX12.Text = "Allarm"

                        End If

                    ElseIf cont1 = 13 Then
                        ' valore is a string with a trailing newline, so each test converts it for
                        ' a numeric comparison. The codes 1 to 7 choose the output caption, and
                        ' any other value is shown as it is.
                        If valore = 1 Then
                            DataGridViewX2.Rows(cont1).Cells(2).Value = valore
                            LabelX23.Text = ("PDC" & vbNewLine & "riscaldamento")
                        ElseIf valore = 2 Then
                            DataGridViewX2.Rows(cont1).Cells(2).Value = valore
                            LabelX23.Text = ("CALD" & vbNewLine & "riscaldamento")
                        ElseIf valore = 4 Then
                            DataGridViewX2.Rows(cont1).Cells(2).Value = valore
                            LabelX23.Text = "CN4-3"
                        ElseIf valore = 3 Then
                            DataGridViewX2.Rows(cont1).Cells(2).Value = valore
                            LabelX23.Text = ("CN4-1 + CN4-2")
                        ElseIf valore = 5 Then
                            DataGridViewX2.Rows(cont1).Cells(2).Value = valore
                            LabelX23.Text = ("PDC" & vbNewLine & "sanitario")
                        ElseIf valore = 6 Then
                            DataGridViewX2.Rows(cont1).Cells(2).Value = valore
                            LabelX23.Text = ("CALD" & vbNewLine & "sanitario")
                        ElseIf valore = 7 Then
                            DataGridViewX2.Rows(cont1).Cells(2).Value = valore
                            LabelX23.Text = ("CN4-1 + CN4-2 + CN4-3")
                        Else
                            DataGridViewX2.Rows(cont1).Cells(2).Value = valore
                            LabelX23.Text = valore
                        End If

                    ElseIf cont1 = 14 Then
                        ' For codes 1, 2 and 0 LabelX9 shows OFF, and for 4, 5 and 6 it ends as
                        ' ON. For 3 the label keeps its previous text, and for 7 it shows the
                        ' combination text.
                        If valore = 1 Then
                            DataGridViewX2.Rows(cont1).Cells(2).Value = valore
                            LabelX9.Text = "OFF"
                        ElseIf valore = 2 Then
                            DataGridViewX2.Rows(cont1).Cells(2).Value = valore
                            LabelX9.Text = "OFF"
                        ElseIf valore = 4 Then
                            DataGridViewX2.Rows(cont1).Cells(2).Value = valore
                            LabelX9.Text = "ON"
                        ElseIf valore = 3 Then
                            DataGridViewX2.Rows(cont1).Cells(2).Value = valore

                        ElseIf valore = 5 Then
                            DataGridViewX2.Rows(cont1).Cells(2).Value = valore
                            LabelX9.Text = ("CN1-1 + CN1-3")
                            LabelX9.Text = "ON"
                        ElseIf valore = 6 Then
                            DataGridViewX2.Rows(cont1).Cells(2).Value = valore
                            LabelX9.Text = ("CN1-2 + CN1-3")
                            LabelX9.Text = "ON"
                        ElseIf valore = 7 Then
                            DataGridViewX2.Rows(cont1).Cells(2).Value = valore
                            LabelX9.Text = ("CN1-1 + CN1-2 + CN1-3")
                        ElseIf valore = 0 Then
                            DataGridViewX2.Rows(cont1).Cells(2).Value = valore
                            LabelX9.Text = "OFF"

                        Else
                            DataGridViewX2.Rows(cont1).Cells(2).Value = valore
                            LabelX9.Text = valore

                        End If
                    ElseIf cont1 = 9 Then
                        If valore = 1 Then
                            DataGridViewX2.Rows(cont1).Cells(2).Value = valore
                        ElseIf valore = 2 Then
                            DataGridViewX2.Rows(cont1).Cells(2).Value = valore
                        ElseIf valore = 3 Then
                            DataGridViewX2.Rows(cont1).Cells(2).Value = valore
                        Else
                            DataGridViewX2.Rows(cont1).Cells(2).Value = valore
                        End If
                    ElseIf cont1 = 10 Then

                        ' The device state code is turned into text in both the grid and LabelX5:
                        ' 0 INIT, 1 ON, 2 OFF, 3 PRESET. Any other value passes through unchanged.
                        If valore = 0 Then

                            DataGridViewX2.Rows(cont1).Cells(2).Value = "INIT"
                            LabelX5.Text = "INIT"
                        ElseIf valore = 1 Then

                            DataGridViewX2.Rows(cont1).Cells(2).Value = "ON"
                            LabelX5.Text = "ON"
                        ElseIf valore = 2 Then

                            DataGridViewX2.Rows(cont1).Cells(2).Value = "OFF"
                            LabelX5.Text = "OFF"
                        ElseIf valore = 3 Then

                            DataGridViewX2.Rows(cont1).Cells(2).Value = "PRESET"
                            LabelX5.Text = "PRESET"
                        Else
                            DataGridViewX2.Rows(cont1).Cells(2).Value = valore
                            LabelX5.Text = valore
                        End If


                    Else
                        DataGridViewX2.Rows(cont1).Cells(2).Value = valore
                    End If

                    cont1 += 1

                End If
                cont += 1

            Next

        Else
            ' This is the no-reply path: the status bar shows the error, polling stops, and the
            ' settings form replaces this one.
            LabelItem1.Text = ""

            LabelItem1.Text = "Errore di COMUNICAZIONE"
            Timer1.Enabled = False

            MsgBox("Device not found", MsgBoxStyle.Critical, "Comication Error")

            Call impostazioni.Show()
            Me.Hide()


            GoTo Chiusura

        End If

        ' The settings form is hidden only after a good reply; every failure path jumps past this
        ' line.
        impostazioni.Hide()


        If (Parametri.Visible = True) Then


            For Each row As DataGridViewRow In DataGridViewX2.Rows

                ' Rows are copied by index, so StatoDgv needs at least as many rows as
                ' DataGridViewX2.
                Parametri.StatoDgv.Rows(row.Index).Cells(2).Value = row.Cells(2).Value()
            Next
        End If

Chiusura:
        serialPort.Close()
    End Sub

    ''' <summary>
    ''' Reads 21 registers from 1000; the even-indexed words, 11 of them, fill rows 0 to 10 of
    ''' DataGridViewX1. Row 0 is formatted as a time and row 6 also drives LabelX19.
    ''' </summary>
    Public Sub Carica_Tab_Parametri()


        Dim slaveAddress As Byte
        Dim functionCode As Byte
        Dim startAddress As UInt16
        Dim lungh As Int32
        Dim byteFrame As Byte()

        Try
            serialPort = New IO.Ports.SerialPort(My.Settings.seriale, 19200, Parity.None, 8, StopBits.One)
            serialPort.Open()

        Catch ex As Exception
            Timer1.Enabled = False
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Unlike the status read, a failed open here only reports the error; it does not show
            ' the settings form or hide this one.
            GoTo Chiusura
        End Try

        slaveAddress = CByte(My.Settings.indirizzo)
        functionCode = 3
        startAddress = 1000


        lungh = 21
        byteFrame = ReadHoldingRegisters(slaveAddress, functionCode, startAddress, lungh)

        txtSendMsg.Text = DisplayValue(byteFrame)
        serialPort.Write(byteFrame, 0, byteFrame.Length)

        Thread.Sleep(100)

        ' This threshold is lower by one than in the other two loaders, so a 6-byte reply is
        ' accepted here.
        If serialPort.BytesToRead > 5 Then


            Dim responseData = New Byte(serialPort.BytesToRead) {}

            serialPort.Read(responseData, 0, responseData.Length)
            txtReceiMsg.Text = DisplayValue(responseData)

            ' A 47-byte reply for 21 registers becomes a 48-byte buffer and 44 data bytes, so 22
            ' words and 11 kept values fill the 11 rows.
            Dim data = New Byte(responseData.Length - 5) {}

            Array.Copy(responseData, 3, data, 0, data.Length)
            Dim words As UInt16() = DataType.Word.ToArray(data)

            txtResult.Text = String.Empty
            Dim cont = 0
            Dim cont1 = 0


            For Each word In words
                txtResult.Text += String.Format("{0}/", word)


                If cont Mod 2 = 0 Then


                    Dim valore As String
                    valore = String.Format("{0}" & vbNewLine, word)


                    If cont1 = 0 Then

                        Dim bits As String

                        ' bitizzo returns a string of binary digits. Its last 8 characters become
                        ' the minutes, and the 8 characters that sit before the 9 rightmost ones
                        ' become the hours.
                        bits = bitizzo(valore)
                        Dim a1 As String = (BinToInt(Strings.Right(bits, 8)))

                        ' Pads a single digit to two, so 7 becomes "07" and the cell reads, for
                        ' example, "09:07".
                        If Len(a1) = 1 Then
                            a1 = "0" & a1
                        End If

                        Dim a2 As String = (BinToInt(Strings.Left(Strings.Right(bits, 17), 8)))

                        If Len(a2) = 1 Then
                            a2 = "0" & a2
                        End If
                        DataGridViewX1.Rows(cont1).Cells(2).Value = (a2 & ":" & a1)

                    ElseIf cont1 = 6 Then
                        ' Row 6 holds an on/off flag: 0 shows OFF, 1 shows ON, and any other value
                        ' appears as it is.
                        If valore = 0 Then
                            DataGridViewX1.Rows(cont1).Cells(2).Value = valore
                            LabelX19.Text = "OFF"
                        ElseIf valore = 1 Then
                            DataGridViewX1.Rows(cont1).Cells(2).Value = valore
                            LabelX19.Text = "ON"
                        Else
                            DataGridViewX1.Rows(cont1).Cells(2).Value = valore
                            LabelX19.Text = valore
                        End If
                    Else
                        DataGridViewX1.Rows(cont1).Cells(2).Value = valore

                    End If
                    cont1 += 1

                End If
                cont += 1

            Next



        Else

            ' No reply here stops polling and returns to the settings form.
            Timer1.Enabled = False

            MsgBox("Device not found", MsgBoxStyle.Critical, "Comication Error")
            Call impostazioni.Show()
            ' Set only on this path: entra then closes this Form1, and the next one loads anew.
            errore = 1
            Me.Hide()

            GoTo Chiusura

        End If


        If (Parametri.Visible = True) Then


            For Each row As DataGridViewRow In DataGridViewX1.Rows

                ' Copies column 2 by row index into ParametriDgv, which therefore needs at least
                ' 11 rows.
                Parametri.ParametriDgv.Rows(row.Index).Cells(2).Value = row.Cells(2).Value()
            Next
        End If

Chiusura:
        serialPort.Close()

    End Sub

    ''' <summary>
    ''' Reads 7 registers from 3000 and writes the even-indexed words into the 4 rows of
    ''' DataGridViewX4. A 19-byte reply gives 16 data bytes, 8 words and 4 kept values.
    ''' </summary>
    Private Sub Carica_Tab_CTRL()

        Dim slaveAddress As Byte
        Dim functionCode As Byte
        Dim startAddress As UInt16
        Dim amount As Int32
        Dim byteFrame As Byte()

        Try
            serialPort = New IO.Ports.SerialPort(My.Settings.seriale, 19200, Parity.None, 8, StopBits.One)
            serialPort.Open()

        Catch ex As Exception
            Timer1.Enabled = False
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            GoTo Chiusura
        End Try

        slaveAddress = CByte(My.Settings.indirizzo)
        functionCode = 3
        startAddress = 3000

        amount = 7

        byteFrame = ReadHoldingRegisters(slaveAddress, functionCode, startAddress, amount)

        txtSendMsg.Text = DisplayValue(byteFrame)
        serialPort.Write(byteFrame, 0, byteFrame.Length)

        Thread.Sleep(100)

        ' Unlike the other loaders this one has no Else branch, so a missing reply leaves the grid
        ' unchanged without any message.
        If serialPort.BytesToRead > 6 Then


            Dim responseData = New Byte(serialPort.BytesToRead) {}

            serialPort.Read(responseData, 0, responseData.Length)
            txtReceiMsg.Text = DisplayValue(responseData)

            Dim data = New Byte(responseData.Length - 5) {}

            Array.Copy(responseData, 3, data, 0, data.Length)
            Dim words As UInt16() = DataType.Word.ToArray(data)

            txtResult.Text = String.Empty
            Dim cont = 0
            Dim cont1 = 0


            For Each word In words
                txtResult.Text += String.Format("{0}/", word)


                If cont Mod 2 = 0 Then


                    Dim valore As String
                    valore = String.Format("{0}" & vbNewLine, word)


                    DataGridViewX4.Rows(cont1).Cells(2).Value = valore

                    cont1 += 1

                End If
                cont += 1

            Next


        End If

        ' This copy runs even when no reply arrived, so Parametri then receives the grid's old
        ' values.
        If (Parametri.Visible = True) Then


            For Each row As DataGridViewRow In DataGridViewX4.Rows

                Parametri.CtrRemotoDgw.Rows(row.Index).Cells(2).Value = row.Cells(2).Value()
            Next
        End If

Chiusura:
        serialPort.Close()

    End Sub

    ''' <summary>
    ''' Builds a Modbus function-16 request. The frame is values.Length + 9 bytes long: 7 header
    ''' bytes, the data, then 2 CRC bytes.
    ''' </summary>
    Private Function WriteHoldingRegisters(slaveAddress As Byte, functionCode As Byte, startAddress As UInt16, values As Byte()) As Byte()
        '        /*

        '*to write values[] from address startAddress at slaveAddress 
        '*The triggered Method is 0x10

        '*Modbus Application Protocol Specification V1.1b.doc –page 29

        '*<slave address><function code><start address high byte>

        '*<start address low byte><no# of registers high byte><no# of registers low byte>

        '*<byte count><first register high byte><first register low byte>

        '*<second register high byte><second register low byte><.....>

        '*<check sum CRC low byte><check sum CRC high byte>

        '*/
        Dim numberOfRegisters As UInt16 = CUShort(values.Length / 2)

        ' values must hold two bytes per register and fewer than 256 bytes in all; CByte throws
        ' above 255. With an odd length the register count is rounded by CUShort, so 3 bytes count
        ' as 2 registers.
        Dim byteCount As Byte = CByte(values.Length)

        ' With 4 value bytes and start 3000 the frame is 13 bytes long. Bytes 2 and 3 are 11 and
        ' 184 (11 × 256 + 184 = 3000), bytes 4 to 6 are 0, 2 and 4, and the CRC fills bytes 11 and
        ' 12.
        Dim byteFrame As Byte() = New Byte(7 + values.Length + 1) {}


        ' <slaveAddress + functionCode + startAddress + numberOfRegisters + byteCount > 7 byte 
        'store slave address
        byteFrame(0) = slaveAddress

        'store function code
        byteFrame(1) = functionCode

        'store start address hight byte
        byteFrame(2) = CByte(startAddress \ 256)

        'store start address low byte
        byteFrame(3) = CByte(startAddress Mod 256)

        'store number of registers hight byte
        byteFrame(4) = CByte(numberOfRegisters / 256)

        'store number of registers low byte
        byteFrame(5) = CByte(numberOfRegisters Mod 256)

        'store byte count
        byteFrame(6) = byteCount

        'store values into the byteFrame 

        Array.Copy(values, 0, byteFrame, 7, values.Length)

        ' CRC is applied to the whole frame while its last two bytes are still zero; its two
        ' result bytes are then stored low byte first.
        Dim crc As Byte() = Me.CRC(byteFrame)

        'store CRC low byte
        byteFrame(byteFrame.Length - 2) = crc(0)

        'store CRC high byte
        byteFrame(byteFrame.Length - 1) = crc(1)

        ' The caller sends this frame; no reply is read here.
        Return byteFrame
    End Function


    ''' <summary>
    ''' Scans the system's serial port names for the one in the seriale field. MetroTabItem4 is
    ''' enabled only when that port is found.
    ''' </summary>
    Private Sub ricerca()

        ' c works as a found flag: it is 0 until a name equals seriale.
        Dim c As Int32 = 0

        For Each port As String In My.Computer.Ports.SerialPortNames



            Select Case port

                Case seriale
                    LabelItem1.Text = "Collegamento OK su " & seriale
                    c = 1

                Case Else


            End Select

        Next
        ' The first tab is selected whether or not the port was found.
        MetroTabItem1.Select()

        ' When the port is missing, polling stops and MetroTabItem4 is disabled so that no
        ' connection can be attempted.
        If c = 0 Then

            Timer1.Enabled = False
            MessageBox.Show("Porta Non Trovata", "Allarme", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LabelItem1.Text = "COM non trovata"
            MetroTabItem4.Enabled = False
        Else
            MetroTabItem4.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' End terminates the whole application at once, without running the usual form-closing
    ''' sequence.
    ''' </summary>
    Private Sub MetroTabItem1_Click(sender As Object, e As EventArgs) Handles MetroTabItem1.Click
        End
    End Sub


    ''' <summary>
    ''' Stops polling before the form closes and shows the settings form so that a connection can be
    ''' set up again.
    ''' </summary>
    Private Sub MetroTabItem4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MetroTabItem4.Click


        Timer1.Enabled = False
        Call impostazioni.Show()
        Me.Close()

    End Sub

End Class
