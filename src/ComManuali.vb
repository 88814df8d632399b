' Manual-control window that speaks Modbus RTU to the slave at My.Settings.indirizzo, over the
' serial port named in My.Settings.seriale at 19200 baud, 8 data bits, no parity, one stop bit.
' Switches, the gauge pointer and the three pictures send function &H10 writes to the single
' holding registers 3000 to 3003. WriteHoldingRegisters frames each write, CRC appends the
' checksum, and each write goes out inside its own OPENSTARGATE / CLOSESTARGATE pair. Leaving
' through ButtonX2 re-enables Form1 and runs Carica_Tab_CTRL, then Carica_Tab_Stato; these read
' blocks with function &H3 and copy the even-indexed words into Form1's grids and labels. All
' methods share the one serialPort field, so every opener must close it before the next one opens
' the same port.
Imports System.Threading
Imports System.IO.Ports


Public Class ComManuali

    ''' <summary>
    ''' Form1.Enabled is set to True first, so from here on the switch and gauge handlers, which
    ''' test for False, stop sending. The two loads then run one after the other. Each opens and
    ''' closes serialPort itself, so the CTRL read has released the port before the Stato read opens
    ''' it.
    ''' </summary>
    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        Form1.Enabled = True
        Form1.Timer1.Enabled = True
        Carica_Tab_CTRL()
        Carica_Tab_Stato()
        Me.Hide()


    End Sub
    Public seriale As String
    Public prog As String

    ' @circa funzione per scrivere gli holding register sul modbus
    Private Function WriteHoldingRegisters(ByVal slaveAddress As Byte, ByVal functionCode As Byte, ByVal startAddress As UShort, values As Byte()) As Byte()
        ' values already holds the register data as bytes, two per register. The / division gives
        ' a Double that is rounded into the UShort, so 2 bytes give 1 register.
        Dim numOfPoints As UShort = values.Length / 2

        ' @circa creo il buffer dei dati da inviare e lo riempio
        Dim data((8 + values.Length)) As Byte

        ' The upper bound 8 + n gives 9 + n bytes: seven header bytes (address, function, start
        ' high and low, count high and low, byte count), n data bytes from offset 7, and the two
        ' CRC slots at the end, which stay zero until CRC fills them. One register makes an
        ' 11-byte frame.
        data(0) = slaveAddress
        data(1) = functionCode

        ' The start address goes high byte first: 3002 gives 11 and 186, since 11 × 256 + 186 =
        ' 3002.
        data(2) = startAddress \ 256
        data(3) = startAddress Mod 256

        ' / again yields a Double that is rounded into the Byte. For one register 1 / 256 rounds
        ' to 0, so the count goes out as 0, 1.
        data(4) = (numOfPoints / 256)
        data(5) = numOfPoints Mod 256
        ' Byte count of the data that follows. It must fit in a Byte, so a values array longer
        ' than 255 bytes fails this conversion.
        data(6) = values.Length

        Array.Copy(values, 0, data, 7, values.Length)

        ' circa calcolo il checksum
        Dim crc As Byte() = Me.CRC(data)
        ' CRC leaves out the last two slots of data, so the checksum covers only the header and
        ' the values. The low byte goes first, as Modbus RTU sends it.
        data(data.Length - 2) = crc(0)
        data(data.Length - 1) = crc(1)

        Return data
    End Function

    ' @circa calcolo del checksum
    '  Generate a CRC
    ' Data
    '   CRC generated with polynomial &HA001.
    Private Function CRC(ByVal data() As Byte) As Byte()
        ' Modbus CRC-16: start at &HFFFF and XOR each byte into the low half. Then, eight times,
        ' shift right and XOR &HA001 whenever the bit shifted out was 1. The loop stops at
        ' data.Length - 3, so callers pass the whole frame with its two empty CRC slots. An array
        ' of two bytes or fewer skips the loop and yields FF FF.
        Dim CRCFull As UInt16 = &HFFFF
        Dim CRCHigh As Byte = &HF
        Dim CRCLow As Byte = &HFF
        Dim CRCLSB As Char
        Dim CRCReturn(1) As Byte

        For i As Integer = 0 To (data.Length - 3)

            CRCFull = CRCFull Xor data(i)

            For j As Integer = 0 To 7
                ' CRCLSB holds the bit about to be shifted out, as character code 0 or 1, which
                ' Convert.ToInt32 turns back into a number below.
                CRCLSB = ChrW((CRCFull And &H1))
                ' The mask clears bit 15 after the shift, keeping the value within 16 bits before
                ' the polynomial is applied.
                CRCFull = (CRCFull >> 1) And &H7FFF

                If Convert.ToInt32(CRCLSB) = 1 Then
                    CRCFull = CRCFull Xor &HA001
                End If

            Next
        Next
        ' Splits the 16-bit result; for example &H1234 gives high &H12 and low &H34.
        CRCHigh = (CRCFull >> 8) And &HFF
        CRCLow = CRCFull And &HFF
        ' Low byte at index 0. WriteHoldingRegisters copies index 0 into the second-to-last frame
        ' byte.
        CRCReturn(0) = CRCLow
        CRCReturn(1) = CRCHigh
        Return CRCReturn
    End Function

    ' @circa apertura della seriale relativa alla stargate
    Dim serialPort As SerialPort = Nothing
    ''' <summary>
    ''' Each call replaces serialPort with a new instance and does not close the previous one, so
    ''' every call must be paired with CLOSESTARGATE before the next. On failure a message is shown
    ''' and the port stays closed, so the caller stops.
    ''' </summary>
    Private Sub OPENSTARGATE()
        Try
            serialPort = New SerialPort(My.Settings.seriale, 19200, Parity.None, 8, StopBits.One)
            ' Open throws when the name is wrong or the port is already held, for instance by a
            ' serialPort still open. Callers test IsOpen right after this call.
            serialPort.Open()
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ' @circa chiusura della seriale relativa alla stargate
    Private Sub CLOSESTARGATE()
        ' The 100 ms pause gives the device time to answer the frame just written. Close runs in
        ' every case, which lets the next OPENSTARGATE open the same port again.
        Thread.Sleep(100)
        If serialPort.BytesToRead > 5 Then

            ' @circa leggo la risposta del dispositivo relativa all'invio della dataframe di richiesta daticorrente 
            Dim response As Byte() = New Byte(serialPort.BytesToRead) {}
            serialPort.Read(response, 0, response.Length)

            ' @circa riformatto la risposta in modo da  estrarre il dato reale 
            Dim data As Byte() = New Byte(response.Length - 5) {}
            Array.Copy(response, 3, data, 0, data.Length)

            ' @circa converto il dato da byte array a array di real 
            Dim datareal() As Single = DataType.Real.ToArrayInverse(data)
        End If
        serialPort.Close()
    End Sub

    ''' <summary>
    ''' Reads seven holding registers from 3000 and puts the even-indexed words into column 2 of
    ''' Form1.DataGridViewX4, rows 0 to 3. When parametri is visible, that column is then mirrored
    ''' into parametri.CtrRemotoDgw. The port is opened here directly, not through OPENSTARGATE, so
    ''' a failed open can also stop Form1.Timer1. A reply of six bytes or fewer, such as a five-byte
    ''' Modbus exception, leaves the grid unchanged and shows no message.
    ''' </summary>
    Private Sub Carica_Tab_CTRL()
        Try
            serialPort = New SerialPort(My.Settings.seriale, 19200, Parity.None, 8, StopBits.One)
            serialPort.Open()
        Catch ex As Exception
            ' ButtonX2 has just switched Timer1 on; this turns it off again when the port cannot
            ' be opened.
            Form1.Timer1.Enabled = False
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            serialPort.Close()
            Exit Sub

        End Try


        ' @circa Leggo gli Holding Register
        Dim slaveAddress As Byte = My.Settings.indirizzo
        Dim functionCode As Byte = &H3
        ' &HBB8 is 3000; the seven words read carry registers 3000 to 3003 at the even words,
        ' the ones this screen writes.
        Dim startAddress As UInt16 = &HBB8
        Dim amount As Integer = 7
        Dim inputframe As Byte() = Nothing

        ' @circa lettura dei dati, visualizzazione dell'invio e invio trama
        inputframe = Form1.ReadHoldingRegisters(slaveAddress, functionCode, startAddress, amount)
        Form1.txtSendMsg.Text = Form1.DisplayValue(inputframe)
        serialPort.Write(inputframe, 0, inputframe.Length)

        ' There is one fixed 100 ms wait. Only what has arrived by then is checked and read as the
        ' reply.
        Thread.Sleep(100)

        ' @circa lettura della risposta , visualizzazione e elaborazione 
        If serialPort.BytesToRead > 6 Then
            ' @circa leggo la risposta del dispositivo relativa all'invio della dataframe di richiesta daticorrente 
            Dim response As Byte() = New Byte(serialPort.BytesToRead) {}
            serialPort.Read(response, 0, response.Length)

            ' @circa visualizzo il tutto nella textbox relativa
            Form1.txtReceiMsg.Text = Form1.DisplayValue(response)

            ' @circa riformatto la risposta in modo da  estrarre il dato reale 
            Dim data As Byte() = New Byte(response.Length - 5) {}
            ' response has one element more than BytesToRead, because New Byte(n) has n + 1
            ' elements. For 7 words the device sends 3 + 14 + 2 = 19 bytes. data then gets 16
            ' bytes copied from offset 3: the 14 register bytes followed by the 2 CRC bytes, which
            ' make word 7, an odd word that is not stored.
            Array.Copy(response, 3, data, 0, data.Length)

            ' @circa converto il dato da byte array a array di word 
            Dim datawords() As UShort = DataType.Word.ToArray(data)
            ' txtResult gets every word, odd ones included, each followed by a slash; words 5, 0,
            ' 1, 0 give "5/0/1/0/".
            Form1.txtResult.Text = String.Empty
            Dim word As Integer = 0
            Dim i As Integer = 0
            For Each x As UShort In datawords
                Form1.txtResult.Text &= String.Format("{0}/", x)

                ' @circa se word è dispari è un tag e quindi se è multiplo di 2 è il dato che ho già visualizzto prima
                If word Mod 2 = 0 Then
                    ' The cell stores the number as text with a trailing CR LF, not the bare
                    ' UShort.
                    Form1.DataGridViewX4.Rows(i).Cells.Item(2).Value = String.Format("{0}" + vbCrLf, x)
                    i = i + 1
                End If
                word = word + 1
            Next
        End If

        ' @circa determino lo stato della pagina di gestione IO 
        If parametri.Visible Then

            ' Copies by row index, so CtrRemotoDgw needs at least as many rows as DataGridViewX4.
            ' Only column 2 is touched.
            For Each row As DataGridViewRow In Form1.DataGridViewX4.Rows
                parametri.CtrRemotoDgw.Rows(row.Index).Cells(2).Value = row.Cells(2).Value

            Next
        End If

        ' @circa chiusura seriale termostati
        serialPort.Close()

    End Sub

    ''' <summary>
    ''' Adds &amp;H200 to the window class style. In the Windows API this is CS_NOCLOSE, which
    ''' disables the title-bar close button. The shown way out is ButtonX2, which also restores
    ''' Form1.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Dim cp As System.Windows.Forms.CreateParams = MyBase.CreateParams
            cp.ClassStyle = cp.ClassStyle Or &H200
            Return cp
        End Get
    End Property


    ''' <summary>
    ''' Writes the switch state, 0 or 1, to register 3002 in one function &amp;H10 frame, but only
    ''' while Form1 is disabled.
    ''' </summary>
    Private Sub SwitchButton5_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SwitchButton5.ValueChanged
        Dim slaveAddress As Byte = My.Settings.indirizzo
        Dim functionCode As Byte = &H10
        If Form1.Enabled = False Then

            OPENSTARGATE()
            If Not serialPort.IsOpen Then Exit Sub
            ' Register 3002, in the same numbering as &HBB8 (3000) in the control load.
            Dim startAddress As UInt16 = 3002
            Dim values As UInt16()
            ' Value passes through a String: the Boolean becomes "True" or "False" and CBool turns
            ' it back. valore is then reused to hold "0" or "1", which the array initialiser
            ' converts to a UInt16.
            Dim valore As String = SwitchButton5.Value
            If Not CBool(valore) Then
                valore = 0
            ElseIf CBool(valore) Then
                valore = 1
            End If
            values = New UInt16() {valore}
            Dim data As Byte() = DataType.Word.ToByteArray(values)
            ' For one register the frame is 11 bytes: address, &H10, 11, 186, 0, 1, 2, the two
            ' value bytes from DataType.Word.ToByteArray, then the CRC low and high bytes.
            Dim frame As Byte() = WriteHoldingRegisters(slaveAddress, functionCode, startAddress, data)
            serialPort.Write(frame, 0, frame.Length)
            CLOSESTARGATE()
        End If

    End Sub

    ''' <summary>
    ''' Pointer positions 0, 1 and 2 set registers (3000, 3001) to (0, 1), (0, 0) and (1, 0), the
    ''' same pairs the three picture clicks send, and light the matching picture. It acts only while
    ''' Form1 is disabled, and any other position sends nothing.
    ''' </summary>
    Private Sub GaugeControl1_PointerChanged(ByVal sender As Object, ByVal e As DevComponents.Instrumentation.PointerChangedEventArgs) Handles GaugeControl1.PointerChanged
        Dim slaveAddress As Byte = My.Settings.indirizzo
        Dim functionCode As Byte = &H10
        If Form1.Enabled = False Then
            If e.Pointer.Value = 0 Then
                PictureBox1.Image = My.Resources.HOTSEL
                PictureBox2.Image = My.Resources.MIXNOSEL
                PictureBox3.Image = My.Resources.COLDNOSEL
                OPENSTARGATE()
                If Not serialPort.IsOpen Then Exit Sub
                Dim startAddress As UInt16 = 3000
                Dim values As UInt16() = New UInt16() {0}
                Dim data As Byte() = DataType.Word.ToByteArray(values)
                Dim frame As Byte() = WriteHoldingRegisters(slaveAddress, functionCode, startAddress, data)
                serialPort.Write(frame, 0, frame.Length)
                CLOSESTARGATE()
                ' A second open is needed for the 3001 write, because CLOSESTARGATE closed the
                ' port after the 3000 write.
                OPENSTARGATE()
                startAddress = 3001
                values = New UInt16() {1}
                data = DataType.Word.ToByteArray(values)
                frame = WriteHoldingRegisters(slaveAddress, functionCode, startAddress, data)
                serialPort.Write(frame, 0, frame.Length)
                CLOSESTARGATE()
            ElseIf e.Pointer.Value = 1 Then
                PictureBox1.Image = My.Resources.HOTNOSEL
                PictureBox2.Image = My.Resources.MIXSEL2
                PictureBox3.Image = My.Resources.COLDNOSEL
                OPENSTARGATE()
                If Not serialPort.IsOpen Then Exit Sub
                Dim startAddress As UInt16 = 3000
                Dim values As UInt16() = New UInt16() {0}
                Dim data As Byte() = DataType.Word.ToByteArray(values)
                Dim frame As Byte() = WriteHoldingRegisters(slaveAddress, functionCode, startAddress, data)
                serialPort.Write(frame, 0, frame.Length)
                CLOSESTARGATE()
                OPENSTARGATE()
                startAddress = 3001
                values = New UInt16() {0}
                data = DataType.Word.ToByteArray(values)
                frame = WriteHoldingRegisters(slaveAddress, functionCode, startAddress, data)
                serialPort.Write(frame, 0, frame.Length)
                CLOSESTARGATE()
            ElseIf e.Pointer.Value = 2 Then
                PictureBox2.Image = My.Resources.MIXNOSEL
                PictureBox3.Image = My.Resources.COLDSEL
                PictureBox1.Image = My.Resources.HOTNOSEL
                OPENSTARGATE()
                If Not serialPort.IsOpen Then Exit Sub
                Dim startAddress As UInt16 = 3000
                Dim values As UInt16() = New UInt16() {1}
                Dim data As Byte() = DataType.Word.ToByteArray(values)
                Dim frame As Byte() = WriteHoldingRegisters(slaveAddress, functionCode, startAddress, data)
                serialPort.Write(frame, 0, frame.Length)
                CLOSESTARGATE()
                OPENSTARGATE()
                startAddress = 3001
                values = New UInt16() {0}
                data = DataType.Word.ToByteArray(values)
                frame = WriteHoldingRegisters(slaveAddress, functionCode, startAddress, data)
                serialPort.Write(frame, 0, frame.Length)
                CLOSESTARGATE()

            End If
        End If

    End Sub

    ''' <summary>
    ''' Same as SwitchButton5 but for register 3003, whose start bytes are 11 and 187.
    ''' </summary>
    Private Sub SwitchButton4_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SwitchButton4.ValueChanged
        Dim valore As String
        Dim slaveAddress As Byte = My.Settings.indirizzo
        Dim functionCode As Byte = &H10
        If Form1.Enabled = False Then
            OPENSTARGATE()
            If Not serialPort.IsOpen Then Exit Sub
            Dim startAddress As UInt16 = 3003
            valore = SwitchButton4.Value
            If Not CBool(valore) Then
                valore = 0
            ElseIf CBool(valore) Then
                valore = 1
            End If
            Dim values As UInt16() = New UInt16() {valore}
            Dim data As Byte() = DataType.Word.ToByteArray(values)
            Dim frame As Byte() = WriteHoldingRegisters(slaveAddress, functionCode, startAddress, data)
            serialPort.Write(frame, 0, frame.Length)
            CLOSESTARGATE()
        End If

    End Sub

    ''' <summary>
    ''' Reads the block from address 0 and walks its even-indexed words into column 2 of
    ''' Form1.DataGridViewX2, turning some rows into text and setting Form1 labels along the way.
    ''' Unlike Carica_Tab_CTRL, a failed open and a missing reply both stop Timer1, show
    ''' impostazioni and hide this form. A decoded reply hides impostazioni instead.
    ''' </summary>
    Private Sub Carica_Tab_Stato()
        Try
            serialPort = New SerialPort(My.Settings.seriale, 19200, Parity.None, 8, StopBits.One)
            serialPort.Open()
        Catch ex As Exception
            Form1.Timer1.Enabled = False
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            impostazioni.Show()
            Me.Hide()
            serialPort.Close()
            Exit Sub

        End Try


        ' @circa Leggo gli Holding Register
        Dim slaveAddress As Byte = My.Settings.indirizzo
        Dim functionCode As Byte = &H3
        Dim startAddress As UInt16 = &H0
        ' 31 words give 16 even-indexed values, filling rows 0 to 15, so the grid needs at least
        ' 16 rows.
        Dim amount As Integer = 31
        Dim inputframe As Byte() = Nothing

        ' @circa lettura dei dati, visualizzazione dell'invio e invio trama
        inputframe = Form1.ReadHoldingRegisters(slaveAddress, functionCode, startAddress, amount)
        Form1.txtSendMsg.Text = Form1.DisplayValue(inputframe)
        serialPort.Write(inputframe, 0, inputframe.Length)

        Thread.Sleep(100)

        ' @circa lettura della risposta , visualizzazione e elaborazione 
        If serialPort.BytesToRead > 6 Then
            ' @circa leggo la risposta del dispositivo relativa all'invio della dataframe di richiesta daticorrente 
            Dim response As Byte() = New Byte(serialPort.BytesToRead) {}
            serialPort.Read(response, 0, response.Length)

            ' @circa visualizzo il tutto nella textbox relativa

            Form1.txtReceiMsg.Text = Form1.DisplayValue(response)

            ' @circa riformatto la risposta in modo da  estrarre il dato reale 
            Dim data As Byte() = New Byte(response.Length - 5) {}
            ' For 31 words the reply is 3 + 62 + 2 = 67 bytes, and data holds the 64 bytes from
            ' offset 3 on; the last two, the CRC, make word 31, an odd word that is not stored.
            Array.Copy(response, 3, data, 0, data.Length)

            ' @circa converto il dato da byte array a array di word 
            Dim datawords() As UShort = DataType.Word.ToArray(data)
            Form1.txtResult.Text = String.Empty
            Dim word As Integer = 0
            Dim i As Integer = 0
            Dim stato As String

            ' As in the control load, row i takes word 2i: row 9 is word 18, row 10 is word 20,
            ' and rows 13 and 14 are words 26 and 28.
            For Each x As UShort In datawords

                Form1.txtResult.Text &= String.Format("{0}/", x)

                ' @circa se word è dispari è un tag e quindi se è multiplo di 2 è il dato che ho già visualizzto prima
                If word Mod 2 = 0 Then
                    ' stato keeps the trailing CR LF and is what most rows store. The tests below,
                    ' such as stato = 1, convert this text to a number before comparing.
                    stato = String.Format("{0}" + vbCrLf, x)
                    If i = 0 Then
                        ' Row 0 is tested before it is overwritten. The "262" and "258" checks
                        ' therefore see the value left by the previous load, or the grid's
                        ' starting content, not word 0 of this reply. x is stored afterwards as a
                        ' UShort, without a line break.
                        If Form1.DataGridViewX2.Rows.Item(0).Cells(2).Value = "262" Then
                            Form1.LabelX15.Text = "Versione Firmware: 1.06"
                        ElseIf Form1.DataGridViewX2.Rows.Item(0).Cells(2).Value = "258" Then
                            ' The port is closed here because Exit Sub skips the closing at the
                            ' end. Leaving at i = 0 means no other row of the grid is updated.
                            serialPort.Close()
                            Form1.Timer1.Enabled = False
                            MsgBox("Attenzione! Stai utilizzando il software LegioTool per connetterti ad una tipologia di valvola miscelatrice errata. Per maggiori informazioni chiama il numero 010/123456 o consulta il sito www.produttore.example", MsgBoxStyle.Critical)
                            Me.Hide()
                            impostazioni.Show()
                            Exit Sub
                        End If
                        ' LabelX5 gets row 0's old value here. Row 10 overwrites it later in the
                        ' same pass with its state text.
                        Form1.LabelX5.Text = Form1.DataGridViewX2.Rows.Item(i).Cells(2).Value
                        Form1.DataGridViewX2.Rows.Item(i).Cells(2).Value = x
                     
                        ' @circa sono state effettuate delle modifiche relative al tag 6
                    ElseIf i = 11 Then

                        ' Rows 11 and 12 always store stato; only the labels depend on row 9. Row
                        ' 9 is decoded at i = 9, earlier in this same loop, so these tests see
                        ' this reply's value. Code 3 ("AlSe+Alsb") gives LabelX13 "Alse" and
                        ' LabelX12 "Alsb". Code 1 puts "Alse" in LabelX13 and the number in
                        ' LabelX12.
                        If Form1.DataGridViewX2.Rows.Item(9).Cells(2).Value = "Alse" Then
                            Form1.DataGridViewX2.Rows.Item(i).Cells(2).Value = stato
                            Form1.LabelX13.Text = "Alse"
                        ElseIf Form1.DataGridViewX2.Rows.Item(9).Cells(2).Value = "Alsb" Then
                            Form1.DataGridViewX2.Rows.Item(i).Cells(2).Value = stato
                            Form1.LabelX13.Text = stato
                        ElseIf Form1.DataGridViewX2.Rows.Item(9).Cells(2).Value = "AlSe+Alsb" Then
                            Form1.DataGridViewX2.Rows.Item(i).Cells(2).Value = stato
                            Form1.LabelX13.Text = "Alse"
                        Else
                            Form1.DataGridViewX2.Rows.Item(i).Cells(2).Value = stato
                            Form1.LabelX13.Text = stato
                        End If

                        ' @circa sono state effettuate delle modifiche relative al tag 7
                    ElseIf i = 12 Then

                        ' This mirrors the row 11 branch: "Alsb" and "AlSe+Alsb" give the fixed
                        ' text "Alsb", while "Alse" shows the number.
                        If Form1.DataGridViewX2.Rows.Item(9).Cells(2).Value = "Alse" Then
                            Form1.DataGridViewX2.Rows.Item(i).Cells(2).Value = stato
                            Form1.LabelX12.Text = stato
                        ElseIf Form1.DataGridViewX2.Rows.Item(9).Cells(2).Value = "Alsb" Then
                            Form1.DataGridViewX2.Rows.Item(i).Cells(2).Value = stato
                            Form1.LabelX12.Text = "Alsb"
                        ElseIf Form1.DataGridViewX2.Rows.Item(9).Cells(2).Value = "AlSe+Alsb" Then
                            Form1.DataGridViewX2.Rows.Item(i).Cells(2).Value = stato
                            Form1.LabelX12.Text = "Alsb"
                        Else
                            Form1.DataGridViewX2.Rows.Item(i).Cells(2).Value = stato
                            Form1.LabelX12.Text = stato
                        End If

                    ElseIf i = 13 Then
                        ' Codes 1 to 7 each pick a LabelX23 text; the branches test them in the
                        ' order 1, 2, 4, 3, 5, 6, 7. Code 0 and anything above 7 fall to the last
                        ' branch and show the number, line break included.
                        If stato = 1 Then
                            Form1.DataGridViewX2.Rows.Item(i).Cells(2).Value = stato
                            Form1.LabelX23.Text = "PDC" + vbCrLf + "riscaldamento"
                        ElseIf stato = 2 Then
                            Form1.DataGridViewX2.Rows.Item(i).Cells(2).Value = stato
                            Form1.LabelX23.Text = "CALD" + vbCrLf + "riscaldamento"
                        ElseIf stato = 4 Then
                            Form1.DataGridViewX2.Rows.Item(i).Cells(2).Value = stato
                            Form1.LabelX23.Text = "CN4-3"
                        ElseIf stato = 3 Then
                            Form1.DataGridViewX2.Rows.Item(i).Cells(2).Value = stato
                            Form1.LabelX23.Text = "CN4-1 + CN4-2"
                        ElseIf stato = 5 Then
                            Form1.DataGridViewX2.Rows.Item(i).Cells(2).Value = stato
                            Form1.LabelX23.Text = "PDC" + vbCrLf + "sanitario"
                        ElseIf stato = 6 Then
                            Form1.DataGridViewX2.Rows.Item(i).Cells(2).Value = stato
                            Form1.LabelX23.Text = "CALD" + vbCrLf + "sanitario"
                        ElseIf stato = 7 Then
                            Form1.DataGridViewX2.Rows.Item(i).Cells(2).Value = stato
                            Form1.LabelX23.Text = "CN4-1 + CN4-2 + CN4-3"
                        Else
                            Form1.DataGridViewX2.Rows.Item(i).Cells(2).Value = stato
                            Form1.LabelX23.Text = stato
                        End If

                    ElseIf i = 14 Then
                        ' Same pattern for LabelX9, except that 0 has its own text, OFF, and 4
                        ' shows ON.
                        If stato = 1 Then
                            Form1.DataGridViewX2.Rows.Item(i).Cells(2).Value = stato
                            Form1.LabelX9.Text = "CN1-1"
                        ElseIf stato = 2 Then
                            Form1.DataGridViewX2.Rows.Item(i).Cells(2).Value = stato
                            Form1.LabelX9.Text = "CN1-2"
                        ElseIf stato = 4 Then
                            Form1.DataGridViewX2.Rows.Item(i).Cells(2).Value = stato
                            Form1.LabelX9.Text = "ON"
                        ElseIf stato = 3 Then
                            Form1.DataGridViewX2.Rows.Item(i).Cells(2).Value = stato
                            Form1.LabelX9.Text = "CN1-1 + CN1-2"
                        ElseIf stato = 5 Then
                            Form1.DataGridViewX2.Rows.Item(i).Cells(2).Value = stato
                            Form1.LabelX9.Text = "CN1-1 + CN1-3"
                        ElseIf stato = 6 Then
                            Form1.DataGridViewX2.Rows.Item(i).Cells(2).Value = stato
                            Form1.LabelX9.Text = "CN1-2 + CN1-3"
                        ElseIf stato = 7 Then
                            Form1.DataGridViewX2.Rows.Item(i).Cells(2).Value = stato
                            Form1.LabelX9.Text = "CN1-1 + CN1-2 + CN1-3"
                        ElseIf stato = 0 Then
                            Form1.DataGridViewX2.Rows.Item(i).Cells(2).Value = stato
                            Form1.LabelX9.Text = "OFF"
                        Else
                            Form1.DataGridViewX2.Rows.Item(i).Cells(2).Value = stato
                            Form1.LabelX9.Text = stato
                        End If

                    ElseIf i = 9 Then
                        ' @circa visualizzazione della gestione remota valvola
                        If stato = 1 Then
                            ' For codes 1 to 3 row 9 stores text, not the number. Rows 11 and 12
                            ' compare against exactly these strings, mixed case included, so a
                            ' spelling changed here must change there too.
                            Form1.DataGridViewX2.Rows.Item(i).Cells(2).Value = "Alse"
                        ElseIf stato = 2 Then
                            Form1.DataGridViewX2.Rows.Item(i).Cells(2).Value = "Alsb"
                        ElseIf stato = 3 Then
                            Form1.DataGridViewX2.Rows.Item(i).Cells(2).Value = "AlSe+Alsb"
                        Else
                            Form1.DataGridViewX2.Rows.Item(i).Cells(2).Value = stato
                        End If
                    ElseIf i = 10 Then
                        ' Row 10 also stores text for codes 0 to 3, and sets LabelX5 to the same
                        ' text.
                        If stato = 0 Then
                            Form1.DataGridViewX2.Rows.Item(i).Cells(2).Value = "INIT"
                            Form1.LabelX5.Text = "INIT"
                        ElseIf stato = 1 Then
                            Form1.DataGridViewX2.Rows.Item(i).Cells(2).Value = "ON"
                            Form1.LabelX5.Text = "ON"
                        ElseIf stato = 2 Then
                            Form1.DataGridViewX2.Rows.Item(i).Cells(2).Value = "OFF"
                            Form1.LabelX5.Text = "OFF"
                        ElseIf stato = 3 Then
                            Form1.DataGridViewX2.Rows.Item(i).Cells(2).Value = "PRESET"
                            Form1.LabelX5.Text = "PRESET"
                        Else
                            Form1.DataGridViewX2.Rows.Item(i).Cells(2).Value = stato
                            Form1.LabelX5.Text = stato
                        End If
                    Else

                        Form1.DataGridViewX2.Rows.Item(i).Cells(2).Value = stato
                    End If
                    i = i + 1
                End If
                word = word + 1
            Next
        Else
            ' Reached when six bytes or fewer arrived within the wait. The port is closed here
            ' because Exit Sub skips the closing at the end.
            Form1.Timer1.Enabled = False
            MsgBox("Device not found", MsgBoxStyle.Critical, "Comication Error")
            impostazioni.Show()
            Me.Hide()
            serialPort.Close()
            Exit Sub

        End If
        ' Only a fully decoded reply gets here. The mirror below copies column 2 into
        ' parametri.StatoDgv by row index, so that grid needs at least as many rows.
        impostazioni.Hide()
        ' @circa determino lo stato della pagina di gestione IO 
        If parametri.Visible Then

            For Each row As DataGridViewRow In Form1.DataGridViewX2.Rows
                parametri.StatoDgv.Rows(row.Index).Cells(2).Value = row.Cells(2).Value

            Next
        End If

        serialPort.Close()

    End Sub

    ''' <summary>
    ''' Hovering lights one picture and dims the other two. Leaving dims only that picture, so after
    ''' a hover none of the three stays lit, not even the one the gauge selected.
    ''' </summary>
    Private Sub PictureBox3_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.MouseHover
        PictureBox3.Image = My.Resources.COLDSEL
        PictureBox2.Image = My.Resources.MIXNOSEL
        PictureBox1.Image = My.Resources.HOTNOSEL
    End Sub

    Private Sub PictureBox3_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.MouseLeave
        PictureBox3.Image = My.Resources.COLDNOSEL
    End Sub

    Private Sub PictureBox2_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseHover
        PictureBox2.Image = My.Resources.MIXSEL2
        PictureBox1.Image = My.Resources.HOTNOSEL
        PictureBox3.Image = My.Resources.COLDNOSEL
    End Sub

    Private Sub PictureBox2_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseLeave
        PictureBox2.Image = My.Resources.MIXNOSEL
    End Sub

    Private Sub PictureBox1_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseHover
        PictureBox1.Image = My.Resources.HOTSEL
        PictureBox3.Image = My.Resources.COLDNOSEL
        PictureBox2.Image = My.Resources.MIXNOSEL
    End Sub

    Private Sub PictureBox1_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseLeave
        PictureBox1.Image = My.Resources.HOTNOSEL
    End Sub

    ''' <summary>
    ''' Moves the gauge marker to 0 and sends 3000 = 0, then 3001 = 1, whatever Form1's state. If
    ''' setting the marker raises PointerChanged while Form1 is disabled, that handler also sends
    ''' its pair for position 0.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Dim slaveAddress As Byte = My.Settings.indirizzo
        Dim functionCode As Byte = &H10
        GaugeControl1.LinearScales("Scale1").Pointers("Marker").Value = 0
        OPENSTARGATE()
        If Not serialPort.IsOpen Then Exit Sub
        Dim startAddress As UInt16 = 3000
        Dim values As UInt16() = New UInt16() {0}
        Dim data As Byte() = DataType.Word.ToByteArray(values)
        Dim frame As Byte() = WriteHoldingRegisters(slaveAddress, functionCode, startAddress, data)
        serialPort.Write(frame, 0, frame.Length)
        CLOSESTARGATE()
        OPENSTARGATE()
        startAddress = 3001
        values = New UInt16() {1}
        data = DataType.Word.ToByteArray(values)
        frame = WriteHoldingRegisters(slaveAddress, functionCode, startAddress, data)
        serialPort.Write(frame, 0, frame.Length)
        CLOSESTARGATE()

    End Sub

    ''' <summary>
    ''' Marker 1, with 3000 = 0 and 3001 = 0, the pair for gauge position 1.
    ''' </summary>
    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        Dim slaveAddress As Byte = My.Settings.indirizzo
        Dim functionCode As Byte = &H10
        GaugeControl1.LinearScales("Scale1").Pointers("Marker").Value = 1
        OPENSTARGATE()
        If Not serialPort.IsOpen Then Exit Sub
        Dim startAddress As UInt16 = 3000
        Dim values As UInt16() = New UInt16() {0}
        Dim data As Byte() = DataType.Word.ToByteArray(values)
        Dim frame As Byte() = WriteHoldingRegisters(slaveAddress, functionCode, startAddress, data)
        serialPort.Write(frame, 0, frame.Length)
        CLOSESTARGATE()
        OPENSTARGATE()
        startAddress = 3001
        values = New UInt16() {0}
        data = DataType.Word.ToByteArray(values)
        frame = WriteHoldingRegisters(slaveAddress, functionCode, startAddress, data)
        serialPort.Write(frame, 0, frame.Length)
        CLOSESTARGATE()

    End Sub

    ''' <summary>
    ''' Marker 2, with 3000 = 1 and 3001 = 0, the pair for gauge position 2.
    ''' </summary>
    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        Dim slaveAddress As Byte = My.Settings.indirizzo
        Dim functionCode As Byte = &H10
        GaugeControl1.LinearScales("Scale1").Pointers("Marker").Value = 2
        OPENSTARGATE()
        If Not serialPort.IsOpen Then Exit Sub
        Dim startAddress As UInt16 = 3000
        Dim values As UInt16() = New UInt16() {1}
        Dim data As Byte() = DataType.Word.ToByteArray(values)
        Dim frame As Byte() = WriteHoldingRegisters(slaveAddress, functionCode, startAddress, data)
        serialPort.Write(frame, 0, frame.Length)
        CLOSESTARGATE()
        OPENSTARGATE()
        startAddress = 3001
        values = New UInt16() {0}
        data = DataType.Word.ToByteArray(values)
        frame = WriteHoldingRegisters(slaveAddress, functionCode, startAddress, data)
        serialPort.Write(frame, 0, frame.Length)
        CLOSESTARGATE()
    End Sub

    ''' <summary>
    ''' Refreshed on every activation. The label shows impostazioni's text box, while the frames
    ''' built here take the slave address from My.Settings.indirizzo.
    ''' </summary>
    Private Sub ComManuali_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        Me.LabelX16.Text = "Nodo Modbus: " + impostazioni.TextBoxX2.Text
    End Sub
End Class
