' Sets a controller's clock, calendar and mode parameters and sends them over a serial line as
' Modbus RTU messages. Each value goes out in its own cycle: OPENSTARGATE builds a new port from
' My.Settings.seriale, WriteHoldingRegisters frames a function-16 request and appends the checksum
' from CRC, the bytes are written, and CLOSESTARGATE waits, drains the reply and closes the port.
' The serialPort field is the only link between these steps, so every write has to sit between one
' open and one close. Carica_Tab_Parametri reads the same register block back in one function-3
' request and spreads it over Form1's grids and labels. Clicks on the numeric boxes and the time
' box hand editing to the SceltaTemperatura and SceltaOra forms, and ButtonX10 returns control to
' Form1.
Imports System.IO.Ports
Imports ClimaPDC.DataType
Imports System.ComponentModel

Public Class Programmazione
    Public seriale As String
    Public prog As String
    ''' <summary>
    ''' Series drawn in Grafico.Chart1; impostagrafico replaces it with the series it adds to the
    ''' chart.
    ''' </summary>
    Public seriet As New DataVisualization.Charting.Series
    ''' <summary>
    ''' Port shared by OPENSTARGATE, CLOSESTARGATE, Carica_Tab_Parametri and the write handlers.
    ''' Each open replaces it with a new SerialPort, so it stays Nothing until the first open
    ''' attempt.
    ''' </summary>
    Dim serialPort As SerialPort = Nothing

    ''' <summary>
    ''' Returns to Form1. It hides Form1's four grids, has Form1 reload its parameter tables, closes
    ''' the chart form and restarts Form1.Timer1, and only then hides this form and shows Form1.
    ''' </summary>
    Private Sub ButtonX10_Click(sender As Object, e As EventArgs) Handles ButtonX10.Click
        Form1.Enabled = True

        Form1.DataGridViewX1.Visible = False
        Form1.DataGridViewX2.Visible = False
        Form1.DataGridViewX3.Visible = False
        Form1.DataGridViewX4.Visible = False

        Form1.Carica_Tab_Parametri()
        Grafico.Close()
        Form1.Timer1.Enabled = True

        Me.Hide()

        Form1.Show()
    End Sub
    ''' <summary>
    ''' ButtonX2 tests serialPort.IsOpen after this call. ButtonX9 instead lets the following Write
    ''' raise an exception and ends in its Catch.
    ''' </summary>
    Private Sub OPENSTARGATE()
        Try
            ' Each call creates a new port at 19200 baud, 8 data bits, no parity, one stop bit, on
            ' the port named in My.Settings.seriale. A failure shows a message and leaves the port
            ' closed, which the callers check.
            serialPort = New SerialPort(My.Settings.seriale, 19200, Parity.None, 8, StopBits.One)
            serialPort.Open()
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Ends one request cycle. The 100 ms pause gives the device time to answer, and a reply longer
    ''' than five bytes is read out of the input buffer. The port is closed in both cases, which the
    ''' next OPENSTARGATE needs, since it opens the same port name on a new object.
    ''' </summary>
    Private Sub CLOSESTARGATE()
        Threading.Thread.Sleep(100)

        If serialPort.BytesToRead > 5 Then
            Dim receivedBuffer(serialPort.BytesToRead) As Byte
            serialPort.Read(receivedBuffer, 0, receivedBuffer.Length)

            ' Skips the first three reply bytes (slave address, function code and byte count in a
            ' Modbus reply) and keeps the rest for conversion.
            Dim receivedValue As Byte() = New Byte(receivedBuffer.Length - 5) {}
            Array.Copy(receivedBuffer, 3, receivedValue, 0, receivedValue.Length)

            Dim lst As Single() = Real.ToArrayInverse(receivedValue)

        End If

        serialPort.Close()

    End Sub
    ''' <summary>
    ''' Sends nine settings one register per request, in the order 1001 to 1007, then 1009 and 1010.
    ''' Each register gets its own open, write and close cycle, and the progress bar advances after
    ''' each one. Both buttons stay disabled until the sequence ends or fails.
    ''' </summary>
    Private Sub ButtonX9_Click(sender As Object, e As EventArgs) Handles ButtonX9.Click
        Dim txt As String
        Dim indirizzo As Byte = My.Settings.indirizzo
        ' Function code 16 writes holding registers.
        Dim funkz As Byte = 16


        ButtonX9.Enabled = False
        ButtonX10.Enabled = False
        ProgressBar1.Value = 0
        ProgressBar1.Value = 1

        Try
            OPENSTARGATE()


            Dim par1 As UShort = 1001 'Comando valvola deviatrice acqua calda

            ' SelectedValue is the Value column set up in Programmazione_Load, so Monday goes out
            ' as 1 and Sunday as 7.
            txt = ComboBox1.SelectedValue

            ' The text is converted to UShort when the array is built. Empty or non-numeric text
            ' raises an exception, which ends the sequence in the Catch and leaves the later
            ' registers unwritten.
            Dim registerValue As UShort() = {txt}
            Dim values1 As Byte() = Word.ToByteArray(registerValue)


            Dim data As Byte() = WriteHoldingRegisters(indirizzo, funkz, par1, values1)
            serialPort.Write(data, 0, data.Length)

            CLOSESTARGATE()

            ProgressBar1.Value = ProgressBar1.Value + 1


            ' Each register gets a fresh port; the previous one was closed by CLOSESTARGATE.
            OPENSTARGATE()


            Dim par2 As UShort = 1002 'Data

            txt = TextBox2.Text

            Dim registerValue2 As UShort() = {txt}
            Dim values2 As Byte() = Word.ToByteArray(registerValue2)

            data = WriteHoldingRegisters(indirizzo, funkz, par2, values2)
            serialPort.Write(data, 0, data.Length)

            CLOSESTARGATE()

            ProgressBar1.Value = ProgressBar1.Value + 1

            OPENSTARGATE()

            Dim par3 As UShort = 1003 'Mese

            txt = ComboBox2.Text

            Dim registerValue3 As UShort() = {txt}
            Dim values3 As Byte() = Word.ToByteArray(registerValue3)

            data = WriteHoldingRegisters(indirizzo, funkz, par3, values3)
            serialPort.Write(data, 0, data.Length)

            CLOSESTARGATE()

            ProgressBar1.Value = ProgressBar1.Value + 1

            OPENSTARGATE()

            Dim par4 As UShort = 1004 'Anno

            txt = TextBox3.Text

            Dim registerValue4 As UShort() = {txt}
            Dim values4 As Byte() = Word.ToByteArray(registerValue4)

            data = WriteHoldingRegisters(indirizzo, funkz, par4, values4)
            serialPort.Write(data, 0, data.Length)

            CLOSESTARGATE()

            ProgressBar1.Value = ProgressBar1.Value + 1


            OPENSTARGATE()


            Dim par5 As UShort = 1005 'Isteresi temperatura commutazione

            txt = TextBox11.Text

            Dim registerValue5 As UShort() = {txt}
            Dim values5 As Byte() = Word.ToByteArray(registerValue5)

            data = WriteHoldingRegisters(indirizzo, funkz, par5, values5)
            serialPort.Write(data, 0, data.Length)

            CLOSESTARGATE()

            ProgressBar1.Value = ProgressBar1.Value + 1


            OPENSTARGATE()

            Dim par6 As UShort = 1006 'Attivazione controllo bollitore ACS

            ' The switch value arrives as the string "True" or "False" and is turned into 1 or 0
            ' for register 1006.
            txt = SwitchButton4.Value
            If txt = False Then
                txt = 0
            ElseIf txt = True Then
                txt = 1
            End If


            Dim registerValue6 As UShort() = {txt}
            Dim values6 As Byte() = Word.ToByteArray(registerValue6)

            data = WriteHoldingRegisters(indirizzo, funkz, par6, values6)
            serialPort.Write(data, 0, data.Length)

            CLOSESTARGATE()

            ProgressBar1.Value = ProgressBar1.Value + 1


            OPENSTARGATE()

            Dim par7 As UShort = 1007 'Isteresi temp. termostato bollitore ACS

            txt = TextBox7.Text

            Dim registerValue7 As UShort() = {txt}
            Dim values7 As Byte() = Word.ToByteArray(registerValue7)

            data = WriteHoldingRegisters(indirizzo, funkz, par7, values7)
            serialPort.Write(data, 0, data.Length)

            CLOSESTARGATE()

            ProgressBar1.Value = ProgressBar1.Value + 1


            OPENSTARGATE()


            Dim par8 As UShort = 1009 'Setpoint commutazione

            txt = TextBox1.Text
            ' Negative setpoints are stored as 16-bit two's complement: -5 becomes 65536 - 5 =
            ' 65531. Carica_Tab_Parametri turns values of 60000 and above back into negatives.
            If txt < 0 Then
                txt = 65536 + txt
            End If

            Dim registerValue8 As UShort() = {txt}
            Dim values8 As Byte() = Word.ToByteArray(registerValue8)

            data = WriteHoldingRegisters(indirizzo, funkz, par8, values8)
            serialPort.Write(data, 0, data.Length)

            CLOSESTARGATE()

            ProgressBar1.Value = ProgressBar1.Value + 1


            OPENSTARGATE()

            Dim par9 As UShort = 1010 'Setpoint bollitore acs

            txt = TextBox8.Text
            ' Same two's-complement mapping as for register 1009.
            If txt < 0 Then
                txt = 65536 + txt
            End If

            Dim registerValue9 As UShort() = {txt}
            Dim values9 As Byte() = Word.ToByteArray(registerValue9)

            data = WriteHoldingRegisters(indirizzo, funkz, par9, values9)
            serialPort.Write(data, 0, data.Length)

            CLOSESTARGATE()

            ProgressBar1.Value = ProgressBar1.Value + 1


            ' Reached only when all nine writes returned without an exception.
            MsgBox("Scrittura avvenuta")
        Catch ex As Exception
            ' A port that did not open has shown its error already. The port is closed, so the
            ' next click can open it again.
            If serialPort.IsOpen Then MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            serialPort.Close()
        End Try

        ' Runs after both success and failure, so the bar is reset and the buttons are enabled
        ' again.
        ProgressBar1.Value = 0

        ButtonX9.Enabled = True
        ButtonX10.Enabled = True

    End Sub
    ''' <summary>
    ''' Builds a Modbus RTU write request in this order: slave address, function code, start
    ''' register and register count as high-byte-first words, byte count, the value bytes, then two
    ''' CRC bytes. The array has 9 + values.Length bytes. With one register (2 value bytes) that is
    ''' 11 bytes, with the values at 7 and 8 and the CRC at 9 and 10.
    ''' </summary>
    Private Function WriteHoldingRegisters(ByVal slaveAddress As Byte, ByVal functionCode As Byte, ByVal startAddress As UInt16, ByVal values As Byte()) As Byte()
        'NOTA SU INDIRIZZAMENTO MODBUS.pdf
        Dim dimension As UInt16 = values.Length / 2

        Dim data() As Byte = New Byte(8 + values.Length) {}
        data(0) = slaveAddress '07 - INDIRIZZO SLAVE
        data(1) = functionCode '07 - CODICE FUNZIONE
        ' Splits the start register high byte first: 1009 gives 1009 \ 256 = 3 and 1009 Mod 256 =
        ' 241.
        data(2) = startAddress \ 256
        data(3) = startAddress Mod 256
        ' Uses / rather than \, so the quotient is rounded when it is stored in the byte; for
        ' counts up to 127 this gives 0.
        data(4) = (dimension / 256)
        data(5) = (dimension Mod 256)
        data(6) = values.Length
        Array.Copy(values, 0, data, 7, values.Length)

        ' The CRC covers every byte except the last two. Those two are still zero at this point
        ' and then receive the checksum, low byte first.
        Dim crc As Byte() = Me.CRC(data)

        data(data.Length - 2) = crc(0)
        data(data.Length - 1) = crc(1)

        Return data

    End Function
    ''' <summary>
    ''' Modbus CRC-16. It starts at &amp;HFFFF and folds in each byte with XOR, then shifts right
    ''' eight times, XORing in &amp;HA001 whenever the bit shifted out was 1. It skips the last two
    ''' bytes of data, so callers pass the whole frame with room left for the checksum.
    ''' </summary>
    Private Function CRC(ByVal data As Byte()) As Byte()

        Dim CRCFull As UInt16 = &HFFFF
        Dim CRCHigh As Byte = &HF
        Dim CRCLow As Byte = &HFF
        Dim CRCLSB As Char

        Dim UnCRC(1) As Byte
        For i As Integer = 0 To data.Length - 3
            CRCFull = CRCFull Xor data(i)
            For j As Integer = 0 To 7
                CRCLSB = ChrW(CRCFull And &H1)
                ' The mask keeps the top bit clear after the shift.
                CRCFull = CRCFull >> 1 And &H7FFF
                If Convert.ToInt32(CRCLSB) = 1 Then
                    CRCFull = CRCFull Xor &HA001
                End If
            Next
        Next
        CRCHigh = (CRCFull >> 8 And &HFF)
        CRCLow = (CRCFull And &HFF)
        ' Low byte first, the order in which Modbus RTU sends the CRC.
        Return {CRCLow, CRCHigh}
    End Function
    ''' <summary>
    ''' Adds the class style bit &amp;H200 to the window class the form is created with, keeping the
    ''' styles the base class already sets.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim param As CreateParams = MyBase.CreateParams
            param.ClassStyle = param.ClassStyle Or &H200
            Return param
        End Get
    End Property

    ''' <summary>
    ''' Opens the shared gauge form to edit TextBox11. tempprogrammaz gets 11, matching the box
    ''' number (1, 7 and 8 for the other boxes). The scale runs from 1 to 10 in steps of 1, and both
    ''' pointers start at the current text, which must be numeric or the assignment raises an
    ''' exception.
    ''' </summary>
    Private Sub TextBox11_Click(sender As Object, e As EventArgs) Handles TextBox11.Click

        Dim txt1 As DevComponents.Instrumentation.GaugeText = TryCast(SceltaTemperatura.GaugeControl1.GaugeItems.Item("Text2"), DevComponents.Instrumentation.GaugeText)

        tempprogrammaz = 11

        SceltaTemperatura.GaugeControl1.LinearScales("Scale1").MaxValue = 10
        SceltaTemperatura.GaugeControl1.LinearScales("Scale1").MinValue = 1

        SceltaTemperatura.GaugeControl1.LinearScales("Scale1").MajorTickMarks.Interval = 5
        SceltaTemperatura.GaugeControl1.LinearScales("Scale1").MinorTickMarks.Interval = 1
        SceltaTemperatura.GaugeControl1.LinearScales("Scale1").Labels.Interval = 1

        SceltaTemperatura.GaugeControl1.LinearScales("Scale1").Pointers("Bar").Value = TextBox11.Text
        SceltaTemperatura.GaugeControl1.LinearScales("Scale1").Pointers("Marker").Value = TextBox11.Text
        SceltaTemperatura.GaugeControl1.LinearScales("Scale1").Pointers("Marker").SnapInterval = 1
        txt1.Text = TextBox11.Text + " Sec"


        SceltaTemperatura.Show()
    End Sub

    ''' <summary>
    ''' Reads the whole parameter block back from the device in one request and writes it into
    ''' Form1.DataGridViewX1, one row per register. It also sets which Form1 labels and
    ''' DataGridViewX2 rows are visible. A port that fails to open, or a short reply, jumps to
    ''' Chiusura.
    ''' </summary>
    Private Sub Carica_Tab_Parametri()
        Try
            serialPort = New SerialPort(My.Settings.seriale, 19200, Parity.None, 8, StopBits.One)
            serialPort.Open()
        Catch ex As Exception
            ' Stops Form1.Timer1 before reporting the error; it is left stopped.
            Form1.Timer1.Enabled = False
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            GoTo Chiusura
        End Try

        Dim ind As Byte = My.Settings.indirizzo
        Dim funk As Byte = 3
        Dim add As UInt16 = 1000


        ' Reads 21 words starting at 1000 with function 3 (registers 1000 to 1010 at the even
        ' words), in one request and one reply.
        Dim dim1 As Integer = 21

        ' Form1 builds the request frame, and its bytes are also shown in txtSendMsg before they
        ' are sent.
        Dim data As Byte() = Form1.ReadHoldingRegisters(ind, funk, add, dim1)
        Form1.txtSendMsg.Text = Form1.DisplayValue(data)

        serialPort.Write(data, 0, data.Length)

        Threading.Thread.Sleep(100)

        ' A reply of five bytes or fewer is treated as no device: the settings form is shown and
        ' this form is hidden.
        If serialPort.BytesToRead > 5 Then

            Dim receivedBuffer(serialPort.BytesToRead) As Byte
            serialPort.Read(receivedBuffer, 0, receivedBuffer.Length)

            Form1.txtReceiMsg.Text = Form1.DisplayValue(receivedBuffer)

            ' Drops the first three bytes (address, function code, byte count) before converting
            ' to words.
            Dim receivedValue As Byte() = New Byte(receivedBuffer.Length - 5) {}

            Array.Copy(receivedBuffer, 3, receivedValue, 0, receivedValue.Length)

            Dim values As UShort() = Word.ToArray(receivedValue)

            Form1.txtResult.Text = String.Empty
            ' z counts every word and k only the even ones, so k is the grid row. Words 0, 2, 4
            ' and so on fill rows 0, 1, 2 and so on, and the odd words appear only in txtResult.
            Dim z As Integer = 0

            Dim k As Integer = 0

            Dim itr As String
            For Each v As UInt16 In values

                ' Every word, odd or even, is appended to txtResult with a slash after it.
                Form1.txtResult.Text += String.Format("{0}/", v)

                If z Mod 2 = 0 Then

                    itr = String.Format("{0}" + vbNewLine, v)

                    If k = 1 Then

                        ' Row 1 holds tenths: 215 is shown as 21.5.
                        Form1.DataGridViewX1.Rows(k).Cells(2).Value = (itr / 10)

                    ElseIf k = 2 Then

                        ' Row 2 selects the operating mode. Each case sets the row text and which
                        ' DataGridViewX2 rows and Form1 labels are visible. Rows and labels a case
                        ' does not touch keep their earlier state, for example row 16 in case 1.
                        ' The label texts read DataGridViewX2, so that grid must already hold its
                        ' values.
                        Select Case v
                            Case 0

                                Form1.DataGridViewX1.Rows(k).Cells(2).Value = "MISC. PUNTO FISSO"

                                Form1.DataGridViewX2.Rows(12).Visible = False
                                Form1.DataGridViewX2.Rows(13).Visible = False
                                Form1.DataGridViewX2.Rows(14).Visible = False
                                Form1.DataGridViewX2.Rows(15).Visible = False
                                Form1.DataGridViewX2.Rows(16).Visible = False

                                Form1.LabelX1.Text = "INGRESSO ACQUA" + vbNewLine + "CALDA"
                                Form1.LabelX2.Text = "INGRESSO ACQUA" + vbNewLine + "FREDDA"
                                Form1.LabelX3.Text = "USCITA ACQUA" + vbNewLine + "MISCELATA"
                                Form1.LabelX7.Text = Form1.DataGridViewX2.Rows(11).Cells(2).Value + " °C"

                                Form1.LabelX8.Visible = True
                                Form1.LabelX9.Visible = True

                                Form1.LabelX10.Visible = False
                                Form1.LabelX11.Visible = False
                                Form1.LabelX12.Visible = False
                                Form1.LabelX13.Visible = False
                                Form1.LabelX14.Visible = False
                                Form1.LabelX19.Visible = False
                                Form1.LabelX20.Visible = False
                                Form1.LabelX23.Visible = False

                            Case 1

                                Form1.DataGridViewX1.Rows(k).Cells(2).Value = "FUNZIONE CLIMATICA"

                                Form1.DataGridViewX2.Rows(12).Visible = True
                                Form1.DataGridViewX2.Rows(13).Visible = True
                                Form1.DataGridViewX2.Rows(14).Visible = True
                                Form1.DataGridViewX2.Rows(15).Visible = True

                                Form1.LabelX8.Visible = True
                                Form1.LabelX9.Visible = True
                                Form1.LabelX10.Visible = True
                                Form1.LabelX11.Visible = True
                                Form1.LabelX12.Visible = True
                                Form1.LabelX13.Visible = True
                                Form1.LabelX14.Visible = True
                                Form1.LabelX19.Visible = False
                                Form1.LabelX20.Visible = False
                                Form1.LabelX23.Visible = False

                                Form1.LabelX7.Image = My.Resources.iconfinder_9_2169613

                                Form1.LabelX9.Text = Form1.DataGridViewX2.Rows(13).Cells(2).Value + " °C"

                            Case 2


                                Form1.DataGridViewX1.Rows(k).Cells(2).Value = "IMP. ANALOGICA SETPOINT"

                                Form1.DataGridViewX2.Rows(12).Visible = False
                                Form1.DataGridViewX2.Rows(13).Visible = False
                                Form1.DataGridViewX2.Rows(14).Visible = False
                                Form1.DataGridViewX2.Rows(15).Visible = False
                                Form1.DataGridViewX2.Rows(16).Visible = True

                                Form1.LabelX1.Text = "INGRESSO ACQUA" + vbNewLine + "CALDA"
                                Form1.LabelX2.Text = "INGRESSO ACQUA" + vbNewLine + "FREDDA"
                                Form1.LabelX3.Text = "USCITA ACQUA" + vbNewLine + "MISCELATA"

                                Form1.LabelX8.Visible = True
                                Form1.LabelX9.Visible = True

                                Form1.LabelX10.Visible = False
                                Form1.LabelX11.Visible = False
                                Form1.LabelX12.Visible = False
                                Form1.LabelX13.Visible = False
                                Form1.LabelX14.Visible = False

                                Form1.LabelX19.Visible = True
                                Form1.LabelX20.Visible = True
                                Form1.LabelX23.Visible = True

                                Form1.LabelX7.Text = Form1.DataGridViewX2.Rows(11).Cells(2).Value + " °C"
                                Form1.LabelX9.Text = Form1.DataGridViewX2.Rows(16).Cells(2).Value + " °C"

                            Case Else

                                ' An unknown mode shows the raw number.
                                Form1.DataGridViewX1.Rows(k).Cells(2).Value = itr

                        End Select

                    ElseIf k = 4 Then

                        ' Row 4 is also in tenths.
                        Form1.DataGridViewX1.Rows(k).Cells(2).Value = (itr / 10)

                    Else

                        ' Values of 60000 and above are read as negative 16-bit numbers, undoing
                        ' the write side's mapping: 65531 shows as -5.
                        If v < 60000 Then
                            Form1.DataGridViewX1.Rows(k).Cells(2).Value = v
                        Else
                            Form1.DataGridViewX1.Rows(k).Cells(2).Value = -(65536 - v)
                        End If

                    End If

                    k = k + 1
                End If
                z = z + 1
            Next

        Else
            MsgBox("Device not found", MsgBoxStyle.Critical, "Comication Error")
            impostazioni.Show()
            Me.Hide()
            GoTo Chiusura
        End If

        ' When the Parametri form is open, its grid receives column 2 of each Form1 row at the
        ' same index, so both grids must keep the same row order.
        If Parametri.Visible = True Then
            For Each dr As DataGridViewRow In Form1.DataGridViewX1.Rows
                Parametri.ParametriDgv.Rows(dr.Index).Cells(2).Value = dr.Cells(2).Value
            Next
        End If
' The failure jumps and the normal path all end here, closing the port.
Chiusura:
        serialPort.Close()
    End Sub

    ''' <summary>
    ''' Works like TextBox11_Click but for TextBox1, with a 0 to 25 °C scale, labels every 5 degrees
    ''' and the marker snapping to whole degrees.
    ''' </summary>
    Private Sub TextBox1_Click(sender As Object, e As EventArgs) Handles TextBox1.Click

        Dim txt1 As DevComponents.Instrumentation.GaugeText = TryCast(SceltaTemperatura.GaugeControl1.GaugeItems.Item("Text2"), DevComponents.Instrumentation.GaugeText)

        tempprogrammaz = 1

        SceltaTemperatura.GaugeControl1.LinearScales("Scale1").MaxValue = 25
        SceltaTemperatura.GaugeControl1.LinearScales("Scale1").MinValue = 0

        SceltaTemperatura.GaugeControl1.LinearScales("Scale1").MajorTickMarks.Interval = 10
        SceltaTemperatura.GaugeControl1.LinearScales("Scale1").MinorTickMarks.Interval = 5
        SceltaTemperatura.GaugeControl1.LinearScales("Scale1").Labels.Interval = 5

        SceltaTemperatura.GaugeControl1.LinearScales("Scale1").Pointers("Bar").Value = TextBox1.Text
        SceltaTemperatura.GaugeControl1.LinearScales("Scale1").Pointers("Marker").Value = TextBox1.Text
        SceltaTemperatura.GaugeControl1.LinearScales("Scale1").Pointers("Marker").SnapInterval = 1
        txt1.Text = TextBox1.Text + " °C"

        SceltaTemperatura.Show()

    End Sub

    ''' <summary>
    ''' Fills the date and time fields from the PC clock without sending anything; ButtonX9 and
    ''' ButtonX2 send them.
    ''' </summary>
    Private Sub ButtonX1_Click(sender As Object, e As EventArgs) Handles ButtonX1.Click
        Dim Ora, Minuti, Anno As String
        Dim Giorno, Mese As Integer

        Ora = Hour(Now)
        Minuti = Minute(Now)

        ' Weekday with Monday as first day gives 1 for Monday through 7 for Sunday, matching the
        ' Value column built in Programmazione_Load.
        Giorno = Weekday(Now, FirstDayOfWeek.Monday)
        ComboBox1.SelectedValue = Giorno

        Mese = Month(Now)
        ' Month 1 to 12 selects index 0 to 11 of ComboBox2.
        ComboBox2.SelectedIndex = Mese - 1

        TextBox2.Text = Now.Day()

        Anno = Year(Now)
        TextBox3.Text = Anno

        ' Pads single-digit parts, so 9 hours and 5 minutes show as "09:05".
        If Len(Ora) = 1 Then
            Ora = "0" + Ora
        End If

        If Len(Minuti) = 1 Then
            Minuti = "0" + Minuti
        End If

        TextBox22.Text = Ora + ":" + Minuti
    End Sub

    ''' <summary>
    ''' Writes the time in TextBox22 to register 1000 in one open, write and close cycle, then has
    ''' Form1 reload its parameters. It returns without a message of its own when the port did not
    ''' open, since OPENSTARGATE has already shown the error.
    ''' </summary>
    Private Sub ButtonX2_Click(sender As Object, e As EventArgs) Handles ButtonX2.Click
        Dim indirizzo As Byte = My.Settings.indirizzo
        Dim funkz As Byte = 16
        Dim ore As Integer
        Dim minuti As Integer
        Dim indx As Integer
        Dim bitOre As String
        Dim bitMinuti As String
        Dim valore As Integer

        OPENSTARGATE()
        If Not serialPort.IsOpen Then Exit Sub

        Dim par1 As UShort = 1000

        ' TextBox22 must hold hours, a colon and minutes. The minutes are everything after the
        ' colon and the hours everything before it.
        indx = TextBox22.Text.IndexOf(":")
        minuti = Microsoft.VisualBasic.Right(TextBox22.Text, Len(TextBox22.Text) - (indx + 1))
        bitMinuti = bitizzo(minuti)
        ' Only the last eight characters of each bitizzo result are kept.
        bitMinuti = Microsoft.VisualBasic.Right(bitMinuti, 8)


        ore = Microsoft.VisualBasic.Left(TextBox22.Text, indx)

        bitOre = bitizzo(ore)
        bitOre = Microsoft.VisualBasic.Right(bitOre, 8)

        ' The hours' eight characters come first and the minutes' eight after them in the
        ' 16-character string passed to BinToInt.
        valore = BinToInt(bitOre + bitMinuti)


        Dim registerValue As UShort() = {valore}
        Dim values As Byte() = Word.ToByteArray(registerValue)

        Dim data As Byte() = WriteHoldingRegisters(indirizzo, funkz, par1, values)
        serialPort.Write(data, 0, data.Length)

        ' CLOSESTARGATE closes this form's port before Form1 reloads its parameters.
        CLOSESTARGATE()

        Form1.Carica_Tab_Parametri()

        MsgBox("Memorizzata la data impostata")

    End Sub
    ''' <summary>
    ''' Binds ComboBox1 to a table of display text and numeric value. DisplayMember and ValueMember
    ''' are set before DataSource, and SelectedValue then returns the Value column (1 for Monday to
    ''' 7 for Sunday).
    ''' </summary>
    Private Sub Programmazione_Load(sender As Object, e As EventArgs) Handles Me.Load
        ComboBox1.DisplayMember = "Text"
        ComboBox1.ValueMember = "Value"
        Dim dt As New DataTable()
        dt.Columns.Add("Text", GetType(String))
        dt.Columns.Add("Value", GetType(Integer))
        dt.Rows.Add("1 - Lunedì", 1)
        dt.Rows.Add("2 - Martedì", 2)
        dt.Rows.Add("3 - Mercoledì", 3)
        dt.Rows.Add("4 - Giovedì", 4)
        dt.Rows.Add("5 - Venerdì", 5)
        dt.Rows.Add("6 - Sabato", 6)
        dt.Rows.Add("7 - Domenica", 7)
        ComboBox1.DataSource = dt
    End Sub

    ''' <summary>
    ''' Draws the heating curve in Grafico.Chart1. For outside temperatures from 20 down to -20 in
    ''' steps of 1 (41 points), the supply temperature is -y × c1 + c2, clamped to the range c3 to
    ''' c4. With c1 = 1.5, c2 = 35, c3 = 25 and c4 = 60, y = -10 gives 50, y = 20 gives 5 and is
    ''' raised to 25, and y = -20 gives 65 and is cut to 60.
    ''' </summary>
    Private Sub impostagrafico(ByVal c1 As Double, ByVal c2 As Double, ByVal c3 As Double, ByVal c4 As Double)
        Dim B As Double
        Dim cnt As Integer

        ' Clearing first means each call leaves one series, which is then Series(0).
        Grafico.Chart1.Series.Clear()

        seriet = Grafico.Chart1.Series.Add("temperatura")

        Grafico.Chart1.Titles("Title1").Text = "Curva climatica riscaldamento"
        seriet.Color = Color.Black

        Grafico.Chart1.Titles("Title1").Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)

        ' With indexed X values, the points are placed in the order they were added, 20 first,
        ' rather than by their X value.
        Grafico.Chart1.Series(0).IsXValueIndexed = True

        seriet.BorderWidth = 2

        seriet.MarkerSize = 8
        seriet.MarkerStyle = Windows.Forms.DataVisualization.Charting.MarkerStyle.Diamond

        seriet.LabelForeColor = Color.White ' Color of the label text

        seriet.BackGradientStyle = DataVisualization.Charting.GradientStyle.TopBottom
        seriet.BorderColor = Color.Azure
        seriet.BackSecondaryColor = Color.CornflowerBlue

        seriet.ChartType = DataVisualization.Charting.SeriesChartType.Line

        seriet.SmartLabelStyle.Enabled = True
        seriet.SmartLabelStyle.AllowOutsidePlotArea = Windows.Forms.DataVisualization.Charting.LabelOutsidePlotAreaStyle.Yes
        seriet.SmartLabelStyle.IsMarkerOverlappingAllowed = False
        seriet.SmartLabelStyle.MovingDirection = Windows.Forms.DataVisualization.Charting.LabelAlignmentStyles.Right

        For y As Integer = 20 To -20 Step -1
            B = ((-y * c1) + c2)
            If B < c3 Then
                B = c3
            ElseIf B > c4 Then
                B = c4
            End If

            cnt = seriet.Points.AddXY(y, B)
            ' The tooltip keywords #VALX and #VALY show the point's X and Y values with two
            ' decimals.
            seriet.Points(cnt).ToolTip = "T. esterna: [ #VALX{F2} ] °C\nT. mandata: [ #VALY{F2} ] °C"
        Next
    End Sub

    ''' <summary>
    ''' Loads the current time into SceltaOra's digit images, sets TESTORA to 1, and disables this
    ''' form while SceltaOra is shown.
    ''' </summary>
    Private Sub TextBox22_Click(sender As Object, e As EventArgs) Handles TextBox22.Click
        OREMINUTI(TextBox22.Text)
        TESTORA = 1

        Me.Enabled = False
        SceltaOra.Show()

    End Sub

    ''' <summary>
    ''' Splits TESTO at the colon and shows each digit as an image on SceltaOra: Pic1 and Pic2 for
    ''' hours, pic33 and Pic4 for minutes. A one-digit part gets a leading 0 image, so "9:5" shows
    ''' as 09:05. TESTO must contain a colon; without one, Left gets a length of -1 and raises an
    ''' exception.
    ''' </summary>
    Public Sub OREMINUTI(ByVal TESTO As String)
        Dim ora As String = TESTO
        Dim min As String

        min = Microsoft.VisualBasic.Right(ora, Len(ora) - (ora.IndexOf(":") + 1))
        ora = Microsoft.VisualBasic.Left(ora, ora.IndexOf(":"))

        If Len(ora) = 1 Then
            SceltaOra.Pic1.Image = My.Resources._0
            ' The string is compared numerically with each Case. A character other than 0 to 9
            ' matches none and leaves the image as it was.
            Select Case ora
                Case 0
                    SceltaOra.Pic2.Image = My.Resources._0
                Case 1
                    SceltaOra.Pic2.Image = My.Resources._1
                Case 2
                    SceltaOra.Pic2.Image = My.Resources._2
                Case 3
                    SceltaOra.Pic2.Image = My.Resources._3
                Case 4
                    SceltaOra.Pic2.Image = My.Resources._4
                Case 5
                    SceltaOra.Pic2.Image = My.Resources._5
                Case 6
                    SceltaOra.Pic2.Image = My.Resources._6
                Case 7
                    SceltaOra.Pic2.Image = My.Resources._7
                Case 8
                    SceltaOra.Pic2.Image = My.Resources._8
                Case 9
                    SceltaOra.Pic2.Image = My.Resources._9
            End Select
        Else
            Select Case Microsoft.VisualBasic.Left(ora, 1)
                Case 0
                    SceltaOra.Pic1.Image = My.Resources._0
                Case 1
                    SceltaOra.Pic1.Image = My.Resources._1
                Case 2
                    SceltaOra.Pic1.Image = My.Resources._2
                Case 3
                    SceltaOra.Pic1.Image = My.Resources._3
                Case 4
                    SceltaOra.Pic1.Image = My.Resources._4
                Case 5
                    SceltaOra.Pic1.Image = My.Resources._5
                Case 6
                    SceltaOra.Pic1.Image = My.Resources._6
                Case 7
                    SceltaOra.Pic1.Image = My.Resources._7
                Case 8
                    SceltaOra.Pic1.Image = My.Resources._8
                Case 9
                    SceltaOra.Pic1.Image = My.Resources._9
            End Select
            Select Case Microsoft.VisualBasic.Right(ora, 1)
                Case 0
                    SceltaOra.Pic2.Image = My.Resources._0
                Case 1
                    SceltaOra.Pic2.Image = My.Resources._1
                Case 2
                    SceltaOra.Pic2.Image = My.Resources._2
                Case 3
                    SceltaOra.Pic2.Image = My.Resources._3
                Case 4
                    SceltaOra.Pic2.Image = My.Resources._4
                Case 5
                    SceltaOra.Pic2.Image = My.Resources._5
                Case 6
                    SceltaOra.Pic2.Image = My.Resources._6
                Case 7
                    SceltaOra.Pic2.Image = My.Resources._7
                Case 8
                    SceltaOra.Pic2.Image = My.Resources._8
                Case 9
                    SceltaOra.Pic2.Image = My.Resources._9
            End Select
        End If

        If Len(min) = 1 Then
            SceltaOra.pic33.Image = My.Resources._0
            Select Case min
                Case 0
                    SceltaOra.Pic4.Image = My.Resources._0
                Case 1
                    SceltaOra.Pic4.Image = My.Resources._1
                Case 2
                    SceltaOra.Pic4.Image = My.Resources._2
                Case 3
                    SceltaOra.Pic4.Image = My.Resources._3
                Case 4
                    SceltaOra.Pic4.Image = My.Resources._4
                Case 5
                    SceltaOra.Pic4.Image = My.Resources._5
                Case 6
                    SceltaOra.Pic4.Image = My.Resources._6
                Case 7
                    SceltaOra.Pic4.Image = My.Resources._7
                Case 8
                    SceltaOra.Pic4.Image = My.Resources._8
                Case 9
                    SceltaOra.Pic4.Image = My.Resources._9
            End Select
        Else
            Select Case Microsoft.VisualBasic.Left(min, 1)
                Case 0
                    SceltaOra.pic33.Image = My.Resources._0
                Case 1
                    SceltaOra.pic33.Image = My.Resources._1
                Case 2
                    SceltaOra.pic33.Image = My.Resources._2
                Case 3
                    SceltaOra.pic33.Image = My.Resources._3
                Case 4
                    SceltaOra.pic33.Image = My.Resources._4
                Case 5
                    SceltaOra.pic33.Image = My.Resources._5
                Case 6
                    SceltaOra.pic33.Image = My.Resources._6
                Case 7
                    SceltaOra.pic33.Image = My.Resources._7
                Case 8
                    SceltaOra.pic33.Image = My.Resources._8
                Case 9
                    SceltaOra.pic33.Image = My.Resources._9
            End Select
            Select Case Microsoft.VisualBasic.Right(min, 1)
                Case 0
                    SceltaOra.Pic4.Image = My.Resources._0
                Case 1
                    SceltaOra.Pic4.Image = My.Resources._1
                Case 2
                    SceltaOra.Pic4.Image = My.Resources._2
                Case 3
                    SceltaOra.Pic4.Image = My.Resources._3
                Case 4
                    SceltaOra.Pic4.Image = My.Resources._4
                Case 5
                    SceltaOra.Pic4.Image = My.Resources._5
                Case 6
                    SceltaOra.Pic4.Image = My.Resources._6
                Case 7
                    SceltaOra.Pic4.Image = My.Resources._7
                Case 8
                    SceltaOra.Pic4.Image = My.Resources._8
                Case 9
                    SceltaOra.Pic4.Image = My.Resources._9
            End Select
        End If
        ' Passes the original text on unchanged.
        SceltaOra.TextBox22.Text = TESTO

    End Sub

    ''' <summary>
    ''' Same gauge setup for TextBox8, on a 25 to 65 °C scale.
    ''' </summary>
    Private Sub TextBox8_Click(sender As Object, e As EventArgs) Handles TextBox8.Click

        Dim txt1 As DevComponents.Instrumentation.GaugeText = TryCast(SceltaTemperatura.GaugeControl1.GaugeItems.Item("Text2"), DevComponents.Instrumentation.GaugeText)
        tempprogrammaz = 8

        SceltaTemperatura.GaugeControl1.LinearScales("Scale1").MaxValue = 65
        SceltaTemperatura.GaugeControl1.LinearScales("Scale1").MinValue = 25

        SceltaTemperatura.GaugeControl1.LinearScales("Scale1").MajorTickMarks.Interval = 10
        SceltaTemperatura.GaugeControl1.LinearScales("Scale1").MinorTickMarks.Interval = 5
        SceltaTemperatura.GaugeControl1.LinearScales("Scale1").Labels.Interval = 5

        SceltaTemperatura.GaugeControl1.LinearScales("Scale1").Pointers("Bar").Value = TextBox8.Text
        SceltaTemperatura.GaugeControl1.LinearScales("Scale1").Pointers("Marker").Value = TextBox8.Text
        SceltaTemperatura.GaugeControl1.LinearScales("Scale1").Pointers("Marker").SnapInterval = 1
        txt1.Text = TextBox8.Text + " °C"

        SceltaTemperatura.Show()

    End Sub

    ''' <summary>
    ''' Value 0 (off) disables TextBox7 and TextBox8, but ButtonX9 still sends their values to
    ''' registers 1007 and 1010. The same switch sets register 1006 to 0 or 1.
    ''' </summary>
    Private Sub SwitchButton4_ValueChanged(sender As Object, e As EventArgs) Handles SwitchButton4.ValueChanged
        Select Case SwitchButton4.Value
            Case 0
                TextBox7.Enabled = False
                TextBox8.Enabled = False

            Case Else
                TextBox7.Enabled = True
                TextBox8.Enabled = True
        End Select

    End Sub

    ''' <summary>
    ''' Same gauge setup for TextBox7: 1 to 10 °C, with major ticks every 4.
    ''' </summary>
    Private Sub TextBox7_Click(sender As Object, e As EventArgs) Handles TextBox7.Click

        Dim txt1 As DevComponents.Instrumentation.GaugeText = TryCast(SceltaTemperatura.GaugeControl1.GaugeItems.Item("Text2"), DevComponents.Instrumentation.GaugeText)
        tempprogrammaz = 7

        SceltaTemperatura.GaugeControl1.LinearScales("Scale1").MaxValue = 10
        SceltaTemperatura.GaugeControl1.LinearScales("Scale1").MinValue = 1

        SceltaTemperatura.GaugeControl1.LinearScales("Scale1").MajorTickMarks.Interval = 4
        SceltaTemperatura.GaugeControl1.LinearScales("Scale1").MinorTickMarks.Interval = 1
        SceltaTemperatura.GaugeControl1.LinearScales("Scale1").Labels.Interval = 1

        SceltaTemperatura.GaugeControl1.LinearScales("Scale1").Pointers("Bar").Value = TextBox7.Text
        SceltaTemperatura.GaugeControl1.LinearScales("Scale1").Pointers("Marker").Value = TextBox7.Text
        SceltaTemperatura.GaugeControl1.LinearScales("Scale1").Pointers("Marker").SnapInterval = 1
        txt1.Text = TextBox7.Text + " °C"

        SceltaTemperatura.Show()

    End Sub
End Class
