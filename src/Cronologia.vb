' Reads a 52-cycle history from a Modbus RTU device over a serial port, shows it in
' DataGridViewX1, and can pass it on to Excel or to the Instagrafici form. Tabella_Cronologia
' builds 208 empty rows, four per cycle, and labels them. Carica_Dati sends thirteen
' read-holding-register requests built by ReadHoldingRegisters and CRC, decodes each reply into
' column 2, then trims rows using row 204 and a count read from Form1. ButtonX1 enables ButtonX3
' and ButtonX4 from the result of Carica_Dati, and ButtonX2 disables them again when returning to
' Form1.
Imports System.IO.Ports
Imports System.Threading
Public Class Cronologia
    Dim serialPort As SerialPort = Nothing
    ''' <summary>
    ''' Register address of the first request; later requests continue from the end of the previous
    ''' one through varc.
    ''' </summary>
    Public partenza As Integer = 9001
    ''' <summary>
    ''' Overwritten with 32 by Carica_Dati before any request, so each request asks for lettura - 1
    ''' registers and each block fills lettura / 2 = 16 grid rows.
    ''' </summary>
    Public lettura As Integer = 64
    Private Sub Cronologia_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The table is rebuilt with its labels but with no values in column 2 until ButtonX1 loads
        ' data.
        Tabella_Cronologia()
        Me.BackColor = Color.FromArgb(12, 83, 85)
        Label9.BackColor = Color.FromArgb(65, 65, 65)
        Label9.ForeColor = Color.White
    End Sub
    'Funzione che genera la sequenza modbus
    Private Function ReadHoldingRegisters(ByVal slaveAddress As Byte, ByVal functionCode As Byte, ByVal startAddress As UInt16, ByVal numberOfPoints As UInt16) As Byte()

        ' Frame layout is slave, function, start high, start low, count high, count low, then two
        ' CRC bytes with the low byte first.
        Dim frame() As Byte = New Byte(7) {}
        frame(0) = slaveAddress
        frame(1) = functionCode
        frame(2) = startAddress \ 256
        ' The low byte sent is one below startAddress Mod 256, so 9001 (35 × 256 + 41) goes out as
        ' bytes 35 and 40, that is address 9000.
        frame(3) = startAddress Mod 256 - 1
        ' The division is floating point and is rounded on conversion to Byte; for 31 points this
        ' gives 0, and frame(5) gives 31.
        frame(4) = numberOfPoints / 256
        frame(5) = numberOfPoints Mod 256

        ' CRC skips the last two bytes of the array, so frame(6) and frame(7) can still be zero
        ' while it runs.
        Dim CRCFull() As Byte = CRC(frame)
        frame(6) = CRCFull(0)
        frame(7) = CRCFull(1)
        Return frame
    End Function
    'Funzione che calcola il crc della sequenza modbus
    Private Function CRC(ByVal data() As Byte) As Byte()
        ' Standard Modbus CRC-16: start at FFFF, XOR each byte in, then eight shifts right, XORing
        ' A001 whenever the bit shifted out was 1.
        Dim CRCFull As UInt16 = &HFFFF
        Dim CRCHigh As Byte = &HF
        Dim CRCLow As Byte = &HFF
        Dim CRCLSB As Char

        ' Stops two bytes short of the end because the caller passes the full frame with its CRC
        ' slots still empty.
        For i As Integer = 0 To data.Length - 3
            CRCFull = CType(CRCFull Xor data(i), UInt16)

            For j As Integer = 0 To 7
                CRCLSB = ChrW(CRCFull And &H1)
                CRCFull = CType((CRCFull >> 1) And &H7FFF, UInt16)

                If Convert.ToInt32(CRCLSB) = 1 Then
                    CRCFull = CType(CRCFull Xor &HA001, UInt16)
                End If
            Next
        Next
        CRCHigh = CType((CRCFull >> 8) And &HFF, Byte)
        CRCLow = CType(CRCFull And &HFF, Byte)

        ' Returned low byte first, the order Modbus puts the CRC on the wire.
        Return New Byte() {CRCLow, CRCHigh}
    End Function
    ''' <summary>
    ''' Each byte becomes two uppercase hex digits and a space, so {1, 3} gives "01 03 " with a
    ''' trailing space.
    ''' </summary>
    Private Function DisplayValue(ByVal values() As Byte) As String

        Dim value As String = String.Empty
        For Each hexByte As Byte In values
            value += String.Format("{0:X2} ", hexByte)
        Next
        Return value
    End Function
    Private Sub Tabella_Cronologia()
        DataGridViewX1.Rows.Clear() 'cancella tutte le righe della Datagridview
        Dim rowcount As Integer = 0
        ' Adds a row before testing, so rowcount goes 0 to 207 and the grid gets 208 rows: 52
        ' cycles × 4.
        Do
            Dim objrow As DataGridViewRow = New DataGridViewRow()
            DataGridViewX1.Rows.Add(objrow) 'aggiunge le righe 
            rowcount += 1
        Loop While rowcount <= 207
        ' riempie la colonna descrizione
        For I As Integer = 0 To 51
            ' Row I * 4 + k holds field k of cycle I + 1; Carica_Dati, CellPainting and both row
            ' walks rely on this four-row grouping.
            DataGridViewX1.Rows.Item(I * 4).Cells(1).Value = "Ciclo " & I + 1 & " Giorno/Mese"
            DataGridViewX1.Rows.Item(I * 4 + 1).Cells(1).Value = "Ciclo " & I + 1 & " Anno"
            DataGridViewX1.Rows.Item(I * 4 + 2).Cells(1).Value = "Ciclo " & I + 1 & " Ore:Minuti PDC"
            DataGridViewX1.Rows.Item(I * 4 + 3).Cells(1).Value = "Ciclo " & I + 1 & " Ore:Minuti Caldaia"
            ' Column 0 repeats the cycle name on all four rows; CellPainting draws it only once
            ' per group.
            DataGridViewX1.Rows.Item(I * 4).Cells(0).Value = "Ciclo " & I + 1
            DataGridViewX1.Rows.Item(I * 4 + 1).Cells(0).Value = "Ciclo " & I + 1
            DataGridViewX1.Rows.Item(I * 4 + 2).Cells(0).Value = "Ciclo " & I + 1
            DataGridViewX1.Rows.Item(I * 4 + 3).Cells(0).Value = "Ciclo " & I + 1
        Next
    End Sub

    Private Sub ButtonX2_Click(sender As System.Object, e As System.EventArgs) Handles ButtonX2.Click
        Me.Hide()
        ' Hides the Form1 grids and disables export and chart here, so data must be loaded again
        ' before ButtonX3 or ButtonX4 can be used.
        Form1.DataGridViewX2.Visible = False
        Form1.DataGridViewX3.Visible = False
        Form1.DataGridViewX4.Visible = False
        Form1.DataGridViewX1.Visible = False
        ButtonX3.Enabled = False
        ButtonX4.Enabled = False
        ' Form1 is shown again on MetroTabItem5 with Timer1 running.
        Form1.Timer1.Enabled = True
        Form1.MetroTabItem5.Select()
        Form1.MetroTabItem5.Focus()
        Form1.Show()
    End Sub

    Private Sub ButtonX3_Click(sender As System.Object, e As System.EventArgs) Handles ButtonX3.Click
        Dim xlapp As Object = CreateObject("Excel.Application")
        Dim xlwb As Object = xlapp.workbooks.add
        Dim nomeCiclo As String
        Dim descrizioneRiga As String
        Dim xlsheet As Object
        Dim j As Integer = 0
        ' Row 1 holds the Modbus node and plant, row 2 the column titles, and cycle j goes on
        ' sheet row j + 3, with columns 1 to 4 for date, year, PDC time and boiler time.
        xlsheet = xlwb.sheets(1)
        xlsheet.cells(1, 1) = Label9.Text
        xlsheet.cells(1, 2) = "Impianto: " & impostazioni.ComboBox1.Text
        xlsheet.cells(2, 1) = "Giorno / Mese"
        xlsheet.cells(2, 2) = "Anno"
        xlsheet.cells(2, 3) = "Ore:Minuti PDC"
        xlsheet.cells(2, 4) = "Ore:Minuti Caldaia"
        Dim contatore As Integer = 1
        For Each row As Object In DataGridViewX1.Rows
            nomeCiclo = "Ciclo " & j + 1
            descrizioneRiga = row.cells(1).value
            ' While the description still names cycle j + 1, contatore picks the sheet column; the
            ' first row of the next cycle fails the test, moves j on and writes its date in column
            ' 1.
            If descrizioneRiga.IndexOf(nomeCiclo) <> -1 Then
                Select Case contatore
                    Case 1
                        ' The leading apostrophe makes Excel keep a value such as "12/03" as text
                        ' rather than turning it into a date.
                        xlsheet.cells(j + 3, contatore) = "'" & row.Cells(2).Value
                    Case 2
                        xlsheet.cells(j + 3, contatore) = row.Cells(2).Value
                    Case 3
                        xlsheet.cells(j + 3, contatore) = row.Cells(2).Value
                    Case 4
                        xlsheet.cells(j + 3, contatore) = row.Cells(2).Value
                End Select
                contatore += 1
            Else
                j = j + 1
                xlsheet.cells(j + 3, 1) = "'" & row.Cells(2).Value
                ' Set to 2 because the date of the new cycle was just written in the Else branch.
                contatore = 2
            End If
        Next
        xlapp.Visible = True
    End Sub

    Private Sub Cronologia_Activated(sender As System.Object, e As System.EventArgs) Handles Me.Activated
        ' Refreshed on every activation, so a node changed in impostazioni shows here and in the
        ' Excel header.
        Label9.Text = "Nodo Modbus: " & impostazioni.TextBoxX2.Text
    End Sub

    Private Sub ButtonX1_Click(sender As System.Object, e As System.EventArgs) Handles ButtonX1.Click
        ' Carica_Dati runs on the UI thread and sleeps 100 ms per request; the button is disabled
        ' for that time so it cannot start a second load.
        ButtonX1.Enabled = False
        Dim letto As Boolean = Carica_Dati()
        ButtonX1.Enabled = True
        ButtonX3.Enabled = letto
        ButtonX4.Enabled = letto
    End Sub

    Private Function Carica_Dati() As Boolean
        ' The grid stays hidden while it is rebuilt and filled and is shown again on both the
        ' failure and the success path.
        DataGridViewX1.Visible = False
        Tabella_Cronologia()
        lettura = 32
        'Configura la porta seriale
        Try
            ' Port name from My.Settings.seriale at 19200 baud, 8 data bits, no parity, one stop
            ' bit; if opening fails, the method returns False and the export and chart buttons
            ' stay disabled.
            serialPort = New SerialPort(My.Settings.seriale, 19200, Parity.None, 8, StopBits.One)
            serialPort.Open()
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            DataGridViewX1.Visible = True
            Return False
        End Try
        ' predispone i dati time out e numero dati
        Dim bits As String
        Dim mese As String
        Dim byteAlto As String
        Dim minuti As String
        Dim j, varc, t As Integer
        Dim riga As Integer

        Dim byteV As Byte
        Dim byteF As Byte
        Dim ari As Integer

        Dim startV As UInt16
        For t = 0 To 12
            ' Slave address from My.Settings.indirizzo; function code 3 is Modbus Read Holding
            ' Registers.
            byteV = CByte(My.Settings.indirizzo)
            byteF = 3
            If t = 0 Then startV = partenza + lettura * t
            If t > 0 Then startV = varc + 1
            ari = lettura - 1
            ' Marks the last register of this block. With lettura = 32: ari = 31, Math.Round(15.5)
            ' rounds to even giving 16, so block 0 is 9001 to 9016 and block 1 starts at 9017.
            varc = (startV + (Math.Round(ari / 2, 0) - 1))
            Dim hReg() As Byte = ReadHoldingRegisters(byteV, byteF, startV, ari)
            ' The Form1 text boxes mirror the sent frame, the raw reply and the decoded words.
            Form1.txtSendMsg.Text = DisplayValue(hReg)
            serialPort.Write(hReg, 0, hReg.Length)
            ' Fixed wait for the device to answer; if fewer than six bytes have arrived, this
            ' block's 16 rows are left empty.
            Thread.Sleep(100)

            If serialPort.BytesToRead > 5 Then

                ' A VB array bound makes this one byte longer than BytesToRead.
                Dim data(serialPort.BytesToRead) As Byte
                serialPort.Read(data, 0, data.Length)

                Form1.txtReceiMsg.Text = DisplayValue(data)

                ' Drops the three header bytes and keeps data.Length - 4 bytes; for a 67-byte
                ' reply that is 64 bytes, the 62 data bytes plus the two CRC bytes.
                Dim aftercuttingData() As Byte = New Byte(data.Length - 5) {}

                Array.Copy(data, 3, aftercuttingData, 0, aftercuttingData.Length)


                Dim usVal() As UInt16 = ClimaPDC.DataType.Word.ToArray(aftercuttingData)

                Form1.txtResult.Text = String.Empty

                Dim indice As Integer = 0
                Dim indice1 As Integer = 0
                For Each ushortValue As UInt16 In usVal
                    Form1.txtResult.Text += String.Format("{0}/", ushortValue)
                    Dim valore As String
                    ' Only even-numbered words are used, and indice1 counts them 0 to 15, one per
                    ' grid row of the block.
                    If indice Mod 2 = 0 Then
                        'Creiamo una variabile per le calcolatrici
                        valore = String.Format("{0}" & vbNewLine, ushortValue)

                        Select Case indice1
                            ' These offsets are the Giorno/Mese rows (indice1 Mod 4 = 0): the last
                            ' 8 characters of bitizzo's result become the part after the slash,
                            ' the 8 before the last 9 become the part before it, and each is
                            ' padded to two digits.
                            Case 0, 4, 8, 12
                                bits = bitizzo(CInt(valore))
                                mese = BinToInt(Microsoft.VisualBasic.Right(bits, 8))
                                If Len(mese) = 1 Then
                                    mese = "0" & mese
                                End If

                                byteAlto = BinToInt(Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Right(bits, 17), 8))
                                If Len(byteAlto) = 1 Then
                                    byteAlto = "0" & byteAlto
                                End If
                                ' Row = indice1 + 16 × t, so the 13 blocks of 16 rows fill rows 0
                                ' to 207 in order.
                                DataGridViewX1.Rows(indice1 + ((lettura / 2) * t)).Cells(2).Value = byteAlto & "/" & mese
                            ' Offsets 2, 3 Mod 4 are the PDC and boiler time rows, decoded the
                            ' same way into "hh:mm".
                            Case 2, 3, 6, 7, 10, 11, 14, 15

                                bits = bitizzo(CInt(valore))
                                minuti = BinToInt(Microsoft.VisualBasic.Right(bits, 8))
                                If Len(minuti) = 1 Then minuti = "0" & minuti
                                byteAlto = BinToInt(Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Right(bits, 17), 8))
                                If Len(byteAlto) = 1 Then byteAlto = "0" & byteAlto

                                DataGridViewX1.Rows(indice1 + ((lettura / 2) * t)).Cells(2).Value = byteAlto & ":" & minuti
                            ' The remaining offsets are the Anno rows, written as the raw word
                            ' followed by a newline.
                            Case Else
                                DataGridViewX1.Rows(indice1 + ((lettura / 2) * t)).Cells(2).Value = valore
                        End Select
                        ' Exits after 16 values so a longer reply cannot write into the next
                        ' block's rows.
                        If indice1 = 15 Then Exit For
                        indice1 = indice1 + 1
                    End If
                    indice += 1
                Next

            End If
            ' Both buffers are cleared so bytes left from this exchange are not read as part of
            ' the next reply.
            serialPort.DiscardInBuffer()
            serialPort.DiscardOutBuffer()
        Next
        serialPort.Close()
        ' Row 204 is the date of cycle 52; "00/00" there is taken to mean not all 52 cycles hold
        ' data.
        If DataGridViewX1.Rows(204).Cells(2).Value = "00/00" Then
            SOVRASCRITTO = 0
        Else
            SOVRASCRITTO = 1
        End If
        j = DataGridViewX1.Rows.Count - 1
        numtrend = Form1.DataGridViewX2.Rows(15).Cells(2).Value
        If SOVRASCRITTO = 0 Then
            ' Keeps only numtrend cycles; with numtrend = 10, rows from the last one down to row
            ' 40 are removed, leaving 40 rows.
            For riga = j To numtrend * 4 Step -1
                DataGridViewX1.Rows.Remove(DataGridViewX1.Rows(riga))
            Next
        Else
            ' In this branch only rows with index 208 or higher are removed, so the full 52 cycles
            ' stay.
            For riga = j To 208 Step -1
                DataGridViewX1.Rows.Remove(DataGridViewX1.Rows(riga))
            Next
        End If
        DataGridViewX1.Visible = True
        Return True
    End Function

    Private Sub DataGridViewx1_CellPainting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridViewX1.CellPainting
        Using gridBrush As Brush = New SolidBrush(Me.DataGridViewX1.GridColor), _
    backColorBrush As Brush = New SolidBrush(e.CellStyle.BackColor)
            Using gridLinePen As Pen = New Pen(gridBrush)
                ' Pinta la colonna 0
                If e.ColumnIndex = 0 _
                AndAlso e.RowIndex <> -1 Then
                    'Fills the background
                    e.Graphics.FillRectangle(backColorBrush, e.CellBounds)
                    ' Draws a red line under a column-0 cell whose next row has a different cycle
                    ' name, which closes each four-row group; the last two rows are never tested.
                    If e.RowIndex < Me.DataGridViewX1.Rows.Count - 2 _
                    AndAlso Me.DataGridViewX1.Rows(e.RowIndex + 1). _
                Cells(e.ColumnIndex).Value.ToString() <> e.Value.ToString() Then
                        'Cella del fondo
                        e.Graphics.DrawLine(Pens.Red, e.CellBounds.Left, _
                    e.CellBounds.Bottom - 1, e.CellBounds.Right - 1, _
                    e.CellBounds.Bottom - 1)
                    End If
                    ' colonna destra della display grid 
                    e.Graphics.DrawLine(gridLinePen, e.CellBounds.Right - 1, _
                e.CellBounds.Top, e.CellBounds.Right - 1, _
                e.CellBounds.Bottom)
                    ' Stampa della cella per un nuovo valore
                    If e.Value IsNot Nothing Then
                        ' The name is drawn only when the row above has a different value, so each
                        ' cycle name appears once at the top of its group.
                        If e.RowIndex > 0 _
                    AndAlso Me.DataGridViewX1.Rows(e.RowIndex - 1). _
                    Cells(e.ColumnIndex).Value.ToString() = e.Value.ToString() Then
                        Else
                            'Stampa del valore
                            e.Graphics.DrawString(e.Value, e.CellStyle.Font, Brushes.Black, _
                            e.CellBounds.X + 2, e.CellBounds.Y + 5, StringFormat.GenericDefault)
                        End If
                    End If
                    ' Marks the cell as painted so the grid does not draw its default content over
                    ' the merged look.
                    e.Handled = True
                ElseIf e.RowIndex Mod 4 = 0 And e.ColumnIndex > -1 And e.RowIndex > 0 Then

                    Dim brush As SolidBrush = New SolidBrush(Me.DataGridViewX1.ColumnHeadersDefaultCellStyle.BackColor)
                    e.Graphics.FillRectangle(brush, e.CellBounds)
                    brush.Dispose()
                    ' First rows of cycles after the first get the header background and all
                    ' normal parts except the content background.
                    e.Paint(e.CellBounds, DataGridViewPaintParts.All And Not DataGridViewPaintParts.ContentBackground)
                    ' Border widths are left 0, top 1 in red, right and bottom 1 in the grid
                    ' color, which marks the start of each cycle.
                    ControlPaint.DrawBorder(e.Graphics, e.CellBounds, Color.LightGray, 0, ButtonBorderStyle.Solid, Color.Red, 1, ButtonBorderStyle.Solid, DataGridViewX1.GridColor, 1, ButtonBorderStyle.Solid, DataGridViewX1.GridColor, 1, ButtonBorderStyle.Solid)
                    e.Handled = True
                End If
            End Using
        End Using

    End Sub

    Private Sub ButtonX4_Click(sender As System.Object, e As System.EventArgs) Handles ButtonX4.Click
        ' Arrays are sized from numtrend, which Carica_Dati sets.
        ReDim tempoPDC(numtrend - 1)
        ReDim tempoCALDAIA(numtrend - 1)
        ReDim giornomese(numtrend - 1)
        ReDim oraMINUTIpdc(numtrend - 1)
        ReDim oraMINUTIcaldaia(numtrend - 1)
        ReDim datatrend(numtrend - 1)
        Dim j As Integer
        Dim nomeCiclo As String
        Dim descrizioneRiga As String
        Dim contatore As Integer = 1
        Dim tempo As Double
        For Each row As Object In DataGridViewX1.Rows
            nomeCiclo = "Ciclo " & j + 1
            descrizioneRiga = row.cells(1).value
            If descrizioneRiga.IndexOf(nomeCiclo) <> -1 Then
                Select Case contatore
                    Case 4
                        ' Converts "hh:mm" to decimal hours through implicit string-to-number
                        ' conversion, so "07:30" gives 7 + 30 / 60 = 7.5.
                        tempoCALDAIA(j) = Microsoft.VisualBasic.Left(row.Cells(2).Value, 2) + Microsoft.VisualBasic.Right(row.Cells(2).Value, 2) / 60
                        ' Hours above 24 or minutes above 60 replace the shown value with an error
                        ' label followed by the raw value on a new line.
                        If CInt(Microsoft.VisualBasic.Left(row.Cells(2).Value, 2)) > 24 Then
                            oraMINUTIcaldaia(j) = "errore ore" & vbCrLf & row.Cells(2).Value
                        ElseIf CInt(Microsoft.VisualBasic.Right(row.Cells(2).Value, 2)) > 60 Then
                            oraMINUTIcaldaia(j) = "errore minuti" & vbCrLf & row.Cells(2).Value
                        Else
                            oraMINUTIcaldaia(j) = row.Cells(2).Value
                        End If
                        ' tempo is reset on the PDC row and then adds the boiler time; PDC "15:00"
                        ' plus boiler "10:30" gives 25.5, which flags "errore giorno" on the
                        ' boiler entry.
                        tempo += Microsoft.VisualBasic.Left(row.Cells(2).Value, 2) + Microsoft.VisualBasic.Right(row.Cells(2).Value, 2) / 60
                        If tempo > 24 Then oraMINUTIcaldaia(j) = "errore giorno" & vbCrLf & row.Cells(2).Value
                    Case 3
                        tempoPDC(j) = Microsoft.VisualBasic.Left(row.Cells(2).Value, 2) + Microsoft.VisualBasic.Right(row.Cells(2).Value, 2) / 60
                        If CInt(Microsoft.VisualBasic.Left(row.Cells(2).Value, 2)) > 24 Then
                            oraMINUTIpdc(j) = "errore ore" & vbCrLf & row.Cells(2).Value
                        ElseIf CInt(Microsoft.VisualBasic.Right(row.Cells(2).Value, 2)) > 60 Then
                            oraMINUTIpdc(j) = "errore minuti" & vbCrLf & row.Cells(2).Value
                        Else
                            oraMINUTIpdc(j) = row.Cells(2).Value
                        End If
                        tempo = 0.0
                        tempo += Microsoft.VisualBasic.Left(row.Cells(2).Value, 2) + Microsoft.VisualBasic.Right(row.Cells(2).Value, 2) / 60
                        If tempo > 24 Then oraMINUTIcaldaia(j) = "errore giorno" & vbCrLf & row.Cells(2).Value
                    Case 1
                        giornomese(j) = row.Cells(2).Value
                        ' datatrend collects the date as "dd/mm" here, and the year is appended
                        ' after a slash on the next row of the cycle.
                        datatrend(j) = row.Cells(2).Value
                    Case 2
                        anno(j) = row.Cells(2).Value
                        datatrend(j) = datatrend(j) & "/" & row.Cells(2).Value
                End Select
                contatore += 1
            Else
                ' Same row walk as the Excel export: the first row of each new cycle moves j on
                ' and stores the date, then contatore continues from 2.
                j += 1
                giornomese(j) = row.Cells(2).Value
                datatrend(j) = row.Cells(2).Value
                contatore = 2
            End If
        Next
        Me.Hide()
        ' Instagrafici is shown with its Chart1 series cleared, after this form is hidden.
        Instagrafici.Chart1.Series.Clear()
        Instagrafici.Show()
    End Sub
End Class
