' Loads the form: prepares and fills the parameter, control and state grids, then opens the serial
' port and polls a Modbus slave for up to 52 weekly date records, keeping the earliest date found.
' Afterwards it arranges labels and chooses the plant diagram from fixed grid cells. Control only
' moves forward through GoTo: a parameter load error, a port that will not open or a short reply
' jumps to Chiusura, and the first all-zero date jumps to DataPiuVecchia. Each of these exits ends
' at Chiusura, which closes serialPort.
Imports System.IO.Ports
Imports System.Data.OleDb
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once when the form loads. The grid steps must run before the display section, because
    ''' that section indexes DataGridViewX1 up to row 9, DataGridViewX2 up to row 13 and
    ''' DataGridViewX4 rows 0 and 1.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        LabelX16.Text = "Nodo Modbus: " + impostazioni.TextBoxX2.Text
        Tabella_Parametri()   'Creano tabella con nome parametro
        Tabella_ctrl()
        Tabella_Stato()
        Carica_Tab_Parametri() 'Caricano valori parametri nelle sue tabelle
        ' errore is checked only after Carica_Tab_Parametri. The later loads and the Modbus scan
        ' are skipped, and so is the whole display layout.
        If errore = 1 Then     'SE C'E' STATO ERRORE NEL CARICAMENTO PARAMETRI ESCE DALLA MAIN
            Timer1.Enabled = False
            GoTo Chiusura
        End If
        Carica_Tab_CTRL()
        Carica_Tab_Stato()

        Dim dataini, dataoper, datarif As String
        ' Each poll asks for nregistri - 1 = 15 registers, starting at indirizzo_inizio.
        Dim nregistri As Integer = 16
        Dim indirizzo_inizio As Integer = 9000
        Dim indirizzo_mancante As UShort
        Dim nreg As Integer
        ' Holds one date string per weekly record (52 slots, indices 0 to 51). After an early stop
        ' it is shrunk so that its last slot is the empty record.
        Dim vetdata(51) As String

        Try
            ' The port name comes from settings, with fixed framing of 19200 baud, 8 data bits, no
            ' parity and one stop bit. Any failure here shows the message and goes straight to
            ' Chiusura, so no record is read and the layout is not changed.
            serialPort = New SerialPort(My.Settings.seriale, 19200, Parity.None, 8, StopBits.One)
            serialPort.Open()
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            GoTo Chiusura
        End Try

        ' Each pass reads one weekly record and stores its date in vetdata. The scan stops early
        ' at the first empty record, at DataPiuVecchia.
        For i = 0 To 51 'cerca data piu vecchia TUTTE LE SETTIMANE
            Dim indirizzo_slave As Byte = My.Settings.indirizzo
            Dim codfunz As Byte = 3
            If i = 0 Then
                ' With i = 0 this is simply 9000.
                indirizzo_mancante = indirizzo_inizio + nregistri * i

            End If
            If i > 0 Then
                ' Each later start address is the previous start plus 8, taken from the nreg
                ' computed on the pass before.
                indirizzo_mancante = nreg + 1
            End If

            nreg = nregistri - 1
            ' Math.Round(15 / 2, 0) is Math.Round(7.5), which rounds to even and gives 8, so nreg
            ' = start + 7. Example: start 9000 gives nreg 9007, and the next pass starts at 9008.
            ' The step is 8 registers even though 15 are requested.
            nreg = indirizzo_mancante + (Math.Round(nreg / 2, 0) - 1)
            ' Function code 3 is the standard Modbus read of holding registers. The frame built by
            ' ReadHoldingRegisters is also shown in txtSendMsg.
            Dim byteFrame As Byte() = ReadHoldingRegisters(indirizzo_slave, codfunz, indirizzo_mancante, nregistri - 1)  'LEGGI I DATI
            txtSendMsg.Text = DisplayValue(byteFrame)
            serialPort.Write(byteFrame, 0, byteFrame.Length)
            ' A fixed 100 ms wait is the only allowance for the slave to answer. No timeout or
            ' retry follows, so a slow reply is treated as no reply.
            Threading.Thread.Sleep(100)
            ' Six or more bytes count as an answer. Anything shorter ends the scan and jumps past
            ' the layout code to Chiusura.
            If serialPort.BytesToRead > 5 Then
                ' If data came
                Dim result As Byte()
                ' ReDim takes an upper bound, so the buffer holds BytesToRead + 1 elements.
                ReDim result(serialPort.BytesToRead) ' Define a buffer for the data
                serialPort.Read(result, 0, result.Length) ' Read the data from response
                txtReceiMsg.Text = DisplayValue(result) ' Display on the screen

                ' The buffer holds result.Length - 4 bytes. For example, 12 received bytes give a
                ' 13-element result and a 9-byte data buffer.
                Dim data(result.Length - 5) As Byte ' Define a buffer 
                ' Skips the first three bytes of the reply, which in a Modbus response are the
                ' slave address, function code and byte count.
                Array.Copy(result, 3, data, 0, data.Length) ' Copy result
                Dim valingresso = DataType.Word.ToArray(data) ' Convert to UInt16[]
                txtResult.Text = String.Empty 'Clear previous Value

                Dim biz, bizsx, daysx As String
                Dim b, c As Integer
                b = 0
                c = 0
                dataini = ""
                dataoper = ""
                datarif = ""
                ' Only the even-indexed words (0, 2, 4, …) are decoded: word 0 gives day and
                ' month, and word 2 gives the year. b counts every word so that this pairing
                ' holds.
                For Each word In valingresso
                    txtResult.Text += String.Format("{0}/", word)
                    If b Mod 2 = 0 Then
                        Dim temp2 As String = String.Format("{0}" + vbNewLine, word)
                        Select Case b
                            Case 0
                                ' bitizzo turns the word's text into a bit string. Day and month
                                ' are then cut from that string by position.
                                biz = bitizzo(temp2)
                                ' Takes the rightmost eight characters and pads a single-digit
                                ' result with "0". This becomes the month field of the date parsed
                                ' below.
                                daysx = BinToInt(Strings.Right(biz, 8))
                                If Len(daysx) = 1 Then
                                    daysx = "0" + daysx
                                End If

                                ' Right(biz, 17) followed by Left(…, 8) takes the eight characters
                                ' that sit after the rightmost nine. This becomes the day field.
                                bizsx = BinToInt(Strings.Left(Strings.Right(biz, 17), 8))
                                If Len(bizsx) = 1 Then
                                    bizsx = "0" + bizsx
                                End If
                                dataini = bizsx + "/" + daysx

                                ' A record whose day and month both decode to 0 marks the end of
                                ' the stored weeks.
                                If dataini = "00/00" Then

                                    ' Shrinks the array so that its upper bound is i. Slot i was
                                    ' never filled on this pass, and the minimum search below
                                    ' stops one slot short of the upper bound, so the empty slot
                                    ' is skipped.
                                    ReDim Preserve vetdata(i)
                                    GoTo DataPiuVecchia

                                End If

                            Case 2
                                dataoper = word

                        End Select
                        ' This is rebuilt after every even word, but only words 0 and 2 change its
                        ' parts. It ends up as day/month/year, for example "07/03/2023".
                        datarif = dataini + "/" + dataoper
                        c = c + 1
                    End If
                    b = b + 1
                Next
                ' ParseExact throws a FormatException if datarif does not match dd/MM/yyyy, for
                ' example when the year word is not four digits. The resulting Date is stored as a
                ' string using the current culture.
                vetdata(i) = DateTime.ParseExact(datarif, "dd/MM/yyyy", Globalization.DateTimeFormatInfo.InvariantInfo)

            Else
                GoTo Chiusura
            End If
            ' Clears leftover bytes so that a late or partial answer is not read as part of the
            ' next week's reply.
            serialPort.DiscardInBuffer()
            serialPort.DiscardOutBuffer()
        Next
DataPiuVecchia:
        ' datap starts at today and only moves to earlier dates. If no stored date is before
        ' today, it stays at today.
        Dim datap As Date
        datap = Today
        ' CDate turns each stored string back into a date using the current culture, which matches
        ' how it was stored. The loop covers indices 0 to UBound - 1.
        For k = 0 To UBound(vetdata) - 1
            If CDate(vetdata(k)) < datap Then
                datap = vetdata(k)
            End If
        Next
        p = 0
        ' The cell in DataGridViewX1 row 6, trimmed and compared as a number, picks one of two
        ' label layouts: 0 hides four labels and shifts the rest, and 1 shows them. Any other
        ' value changes neither labels nor image.
        If Trim(DataGridViewX1.Rows(6).Cells(2).Value) = 0 Then
            LabelX6.Visible = False
            LabelX12.Visible = False
            LabelX17.Visible = False
            LabelX1.Visible = False
            ' The positions are written as offsets from the layout-1 coordinates. For example, 122
            ' - 77 places LabelX14 at y = 45.
            LabelX14.Location = New Point(279, 122 - 77)
            LabelX13.Location = New Point(279, 162 - 77)
            LabelX8.Location = New Point(766 - 366, 102 - 34)
            LabelX9.Location = New Point(766 - 366, 139 - 34)
            LabelX18.Location = New Point(814, 102 - 34)
            LabelX22.Location = New Point(786 - 376, 407 - 46)
            LabelX21.Location = New Point(786 - 376, 433 - 46)
            LabelX11.Location = New Point(505 - 234, 361)
            LabelX3.Location = New Point(1128 - 509, 399)
            LabelX24.Location = New Point(893 - 422, 303 - 31)
            ' DataGridViewX2 row 13 chooses the diagram family. Layout 0 handles only values 0, 1
            ' and 2, and any other value leaves PictureBox1 and LabelX21 as they were.
            If DataGridViewX2.Rows(13).Cells(2).Value = 0 Then
                ' These checks form a band around the threshold in DataGridViewX1 row 9, with its
                ' width in row 5. Example with threshold 45 and width 5: a value of 46 takes this
                ' branch, 38 is below 40 and takes the schema_03 branch, and 42 falls between and
                ' takes the last branch.
                If CDbl(DataGridViewX2.Rows(11).Cells(2).Value) >= CDbl(DataGridViewX1.Rows(9).Cells(2).Value) Then
                    PictureBox1.Image = My.Resources.p2_zero_schema_01
                    ' Only the text "ON" lets the DataGridViewX4 flags choose the label. Any other
                    ' text in row 10 is shown as it stands.
                    If DataGridViewX2.Rows(10).Cells(2).Value = "ON" Then
                        If DataGridViewX4.Rows(0).Cells(2).Value = 0 And DataGridViewX4.Rows(1).Cells(2).Value = 0 Then
                            LabelX21.Text = "PDC"
                        ElseIf DataGridViewX4.Rows(1).Cells(2).Value = 1 Then
                            LabelX21.Text = "MAN-CAL"
                            PictureBox1.Image = My.Resources.p2_zero_schema_03
                        ElseIf DataGridViewX4.Rows(0).Cells(2).Value = 1 Then
                            LabelX21.Text = "MAN-PDC"
                        End If
                    Else
                        LabelX21.Text = DataGridViewX2.Rows(10).Cells(2).Value
                    End If
                Else
                    ' In this band the same flag checks apply, but with both flags at 0 the label
                    ' reads "CAL" instead of "PDC". With row 0 at 1 the image reverts to
                    ' schema_01.
                    If CDbl(DataGridViewX2.Rows(11).Cells(2).Value) < (CDbl(DataGridViewX1.Rows(9).Cells(2).Value) - CDbl(DataGridViewX1.Rows(5).Cells(2).Value)) Then
                        PictureBox1.Image = My.Resources.p2_zero_schema_03
                        LabelX21.Text = DataGridViewX2.Rows(10).Cells(2).Value
                        If DataGridViewX2.Rows(10).Cells(2).Value = "ON" Then

                            If DataGridViewX4.Rows(0).Cells(2).Value = 0 And DataGridViewX4.Rows(1).Cells(2).Value = 0 Then
                                LabelX21.Text = "CAL"
                            ElseIf DataGridViewX4.Rows(1).Cells(2).Value = 1 Then
                                LabelX21.Text = "MAN-CAL"
                                PictureBox1.Image = My.Resources.p2_zero_schema_03
                            ElseIf DataGridViewX4.Rows(0).Cells(2).Value = 1 Then
                                LabelX21.Text = "MAN-PDC"
                                PictureBox1.Image = My.Resources.p2_zero_schema_01
                            End If
                        Else
                            LabelX21.Text = DataGridViewX2.Rows(10).Cells(2).Value
                        End If
                    Else
                        ' A value inside the band keeps schema_01 and labels like the first
                        ' branch.
                        PictureBox1.Image = My.Resources.p2_zero_schema_01
                        If DataGridViewX2.Rows(10).Cells(2).Value = "ON" Then
                            If DataGridViewX4.Rows(0).Cells(2).Value = 0 And DataGridViewX4.Rows(1).Cells(2).Value = 0 Then
                                LabelX21.Text = "PDC"
                            ElseIf DataGridViewX4.Rows(1).Cells(2).Value = 1 Then
                                LabelX21.Text = "MAN-CAL"
                                PictureBox1.Image = My.Resources.p2_zero_schema_03
                            ElseIf DataGridViewX4.Rows(0).Cells(2).Value = 1 Then
                                LabelX21.Text = "MAN-PDC"
                            End If
                        Else
                            LabelX21.Text = DataGridViewX2.Rows(10).Cells(2).Value
                        End If

                    End If
                End If
            ElseIf DataGridViewX2.Rows(13).Cells(2).Value = 1 Then

                PictureBox1.Image = My.Resources.p2_zero_schema_02
                ' The text from row 10 is set first and survives only if neither flag matches 0/0,
                ' row 1 = 1 or row 0 = 1.
                LabelX21.Text = DataGridViewX2.Rows(10).Cells(2).Value
                If DataGridViewX4.Rows(0).Cells(2).Value = 0 And DataGridViewX4.Rows(1).Cells(2).Value = 0 Then
                    LabelX21.Text = "PDC"
                ElseIf DataGridViewX4.Rows(1).Cells(2).Value = 1 Then
                    LabelX21.Text = "MAN-CAL"
                    PictureBox1.Image = My.Resources.p2_zero_schema_03
                ElseIf DataGridViewX4.Rows(0).Cells(2).Value = 1 Then
                    LabelX21.Text = "MAN-PDC"
                End If
            ElseIf DataGridViewX2.Rows(13).Cells(2).Value = 2 Then
                ' Value 2 has no "ON" check. Here the flags decide the label directly, and the
                ' image stays schema_04 even for "MAN-CAL".
                PictureBox1.Image = My.Resources.p2_zero_schema_04
                LabelX21.Text = DataGridViewX2.Rows(10).Cells(2).Value
                If DataGridViewX4.Rows(0).Cells(2).Value = 0 And DataGridViewX4.Rows(1).Cells(2).Value = 0 Then
                    LabelX21.Text = "CAL"
                ElseIf DataGridViewX4.Rows(1).Cells(2).Value = 1 Then
                    LabelX21.Text = "MAN-CAL"
                ElseIf DataGridViewX4.Rows(0).Cells(2).Value = 1 Then
                    LabelX21.Text = "MAN-PDC"
                End If

            End If
        ElseIf Trim(DataGridViewX1.Rows(6).Cells(2).Value) = 1 Then
            ' Layout 1 shows the four labels that layout 0 hides and uses the base coordinates.
            LabelX6.Visible = True
            LabelX12.Visible = True
            LabelX17.Visible = True
            LabelX1.Visible = True
            LabelX14.Location = New Point(453 - 212, 154 - 77)
            LabelX13.Location = New Point(453 - 212, 194 - 77)
            LabelX8.Location = New Point(366, 34)
            LabelX9.Location = New Point(366, 71)
            LabelX18.Location = New Point(1269 - 416, 153 - 102)
            LabelX22.Location = New Point(376, 407 - 34)
            LabelX21.Location = New Point(376, 433 - 34)
            LabelX11.Location = New Point(234, 406 - 48)
            LabelX3.Location = New Point(509, 444 - 49)
            LabelX24.Location = New Point(422, 269)
            ' The same band test as in layout 0, with the p2_1 images. Here "MAN-CAL" switches to
            ' P2_1_schema_04.
            If DataGridViewX2.Rows(13).Cells(2).Value = 0 Then
                If CDbl(DataGridViewX2.Rows(11).Cells(2).Value) >= CDbl(DataGridViewX1.Rows(9).Cells(2).Value) Then
                    PictureBox1.Image = My.Resources.p2_1_schema_01
                    If DataGridViewX2.Rows(10).Cells(2).Value = "ON" Then
                        If DataGridViewX4.Rows(0).Cells(2).Value = 0 And DataGridViewX4.Rows(1).Cells(2).Value = 0 Then
                            LabelX21.Text = "PDC"

                        ElseIf DataGridViewX4.Rows(1).Cells(2).Value = 1 Then
                            LabelX21.Text = "MAN-CAL"
                            PictureBox1.Image = My.Resources.P2_1_schema_04
                        ElseIf DataGridViewX4.Rows(0).Cells(2).Value = 1 Then
                            LabelX21.Text = "MAN-PDC"
                        End If
                    Else
                        LabelX21.Text = DataGridViewX2.Rows(10).Cells(2).Value
                    End If
                Else
                    If CDbl(DataGridViewX2.Rows(11).Cells(2).Value) < (CDbl(DataGridViewX1.Rows(9).Cells(2).Value) - CDbl(DataGridViewX1.Rows(5).Cells(2).Value)) Then
                        PictureBox1.Image = My.Resources.P2_1_schema_04
                        If DataGridViewX2.Rows(10).Cells(2).Value = "ON" Then

                            If DataGridViewX4.Rows(0).Cells(2).Value = 0 And DataGridViewX4.Rows(1).Cells(2).Value = 0 Then
                                LabelX21.Text = "CAL"
                            ElseIf DataGridViewX4.Rows(1).Cells(2).Value = 1 Then
                                LabelX21.Text = "MAN-CAL"
                                PictureBox1.Image = My.Resources.P2_1_schema_04
                            ElseIf DataGridViewX4.Rows(0).Cells(2).Value = 1 Then
                                LabelX21.Text = "MAN-PDC"
                                PictureBox1.Image = My.Resources.p2_1_schema_01
                            End If
                        Else
                            LabelX21.Text = DataGridViewX2.Rows(10).Cells(2).Value
                        End If
                    Else
                        PictureBox1.Image = My.Resources.p2_1_schema_01
                        If DataGridViewX2.Rows(10).Cells(2).Value = "ON" Then
                            If DataGridViewX4.Rows(0).Cells(2).Value = 0 And DataGridViewX4.Rows(1).Cells(2).Value = 0 Then
                                LabelX21.Text = "PDC"
                            ElseIf DataGridViewX4.Rows(1).Cells(2).Value = 1 Then
                                LabelX21.Text = "MAN-CAL"
                                PictureBox1.Image = My.Resources.P2_1_schema_04
                            ElseIf DataGridViewX4.Rows(0).Cells(2).Value = 1 Then
                                LabelX21.Text = "MAN-PDC"

                            End If
                        Else
                            LabelX21.Text = DataGridViewX2.Rows(10).Cells(2).Value
                        End If

                    End If
                End If
            ElseIf DataGridViewX2.Rows(13).Cells(2).Value = 1 Then

                ' Layout 1 adds the values 5 and 6 to 0, 1 and 2. Each has its own image and its
                ' own label for the 0/0 flag case.
                PictureBox1.Image = My.Resources.P2_1_schema_02
                LabelX21.Text = DataGridViewX2.Rows(10).Cells(2).Value
                If DataGridViewX4.Rows(0).Cells(2).Value = 0 And DataGridViewX4.Rows(1).Cells(2).Value = 0 Then
                    LabelX21.Text = "PDC-RISC"
                ElseIf DataGridViewX4.Rows(1).Cells(2).Value = 1 Then
                    LabelX21.Text = "MAN-CAL"

                ElseIf DataGridViewX4.Rows(0).Cells(2).Value = 1 Then
                    LabelX21.Text = "MAN-PDC"
                End If
            ElseIf DataGridViewX2.Rows(13).Cells(2).Value = 2 Then
                PictureBox1.Image = My.Resources.P2_1_schema_05
                LabelX21.Text = DataGridViewX2.Rows(10).Cells(2).Value
                If DataGridViewX4.Rows(0).Cells(2).Value = 0 And DataGridViewX4.Rows(1).Cells(2).Value = 0 Then
                    LabelX21.Text = "CAL-RISC"
                ElseIf DataGridViewX4.Rows(1).Cells(2).Value = 1 Then
                    LabelX21.Text = "MAN-CAL"
                ElseIf DataGridViewX4.Rows(0).Cells(2).Value = 1 Then
                    LabelX21.Text = "MAN-PDC"
                End If
            ElseIf DataGridViewX2.Rows(13).Cells(2).Value = 5 Then
                ' Value 5 pairs schema_03 with "PDC-SAN", and value 6 pairs schema_06 with
                ' "CAL-SAN".
                PictureBox1.Image = My.Resources.P2_1_schema_03
                LabelX21.Text = DataGridViewX2.Rows(10).Cells(2).Value
                If DataGridViewX4.Rows(0).Cells(2).Value = 0 And DataGridViewX4.Rows(1).Cells(2).Value = 0 Then
                    LabelX21.Text = "PDC-SAN"
                ElseIf DataGridViewX4.Rows(1).Cells(2).Value = 1 Then
                    LabelX21.Text = "MAN-CAL"
                ElseIf DataGridViewX4.Rows(0).Cells(2).Value = 1 Then
                    LabelX21.Text = "MAN-PDC"
                End If
            ElseIf DataGridViewX2.Rows(13).Cells(2).Value = 6 Then
                PictureBox1.Image = My.Resources.P2_1_schema_06
                LabelX21.Text = DataGridViewX2.Rows(10).Cells(2).Value
                If DataGridViewX4.Rows(0).Cells(2).Value = 0 And DataGridViewX4.Rows(1).Cells(2).Value = 0 Then
                    LabelX21.Text = "CAL-SAN"
                ElseIf DataGridViewX4.Rows(1).Cells(2).Value = 1 Then
                    LabelX21.Text = "MAN-CAL"
                ElseIf DataGridViewX4.Rows(0).Cells(2).Value = 1 Then
                    LabelX21.Text = "MAN-PDC"
                End If
            End If
        End If
' Shared exit for both the normal finish and every GoTo above.
Chiusura:
        ' Called on every exit that reaches Chiusura, including the ones taken before the port was
        ' opened or when opening it failed.
        serialPort.Close()
    End Sub

End Class
