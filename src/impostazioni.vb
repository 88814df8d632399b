' Connection settings window for a serial Modbus RTU link: it lists the machine's COM ports, keeps
' a device address and an optional named installation read from a text file beside the executable,
' and opens Form1 once the chosen port can be opened. Each line of that file pairs an address with
' a name; Load fills the combo box from it, and picking a name writes its address back into the
' address box. The chosen port and address are stored in My.MySettings before Form1 is shown. A
' scan button probes addresses 1 to 255 with a read-holding-registers frame and lists the ones
' that reply.
Imports System.IO
Imports System.IO.Ports
Imports System.ComponentModel
Imports System.Threading
Imports System.Net.NetworkInformation
Imports DevComponents.DotNetBar
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Windows.Forms.DataVisualization.Charting
Public Class impostazioni

    Public CommandLine As String
    Public seriale As String
    Public prog As String
    ''' <summary>
    ''' Set while the left mouse button is held on Bar1, so that only then does MouseMove drag the
    ''' borderless window.
    ''' </summary>
    Public drag As Boolean
    ''' <summary>
    ''' Grab point in Bar1 coordinates; since Bar1 moves with the form, the same offset stays valid
    ''' for the whole drag.
    ''' </summary>
    Public start As Point

    Private Sub impostazioni_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Dim dir As String = Path.GetDirectoryName(Application.ExecutablePath)
        Dim strFilePath As String = "ImpModBusMix.txt"

        dir = dir & "\" & strFilePath
        LabelItem1.Text = "Garnetro S.r.l. - ClimaPDCTool vers.: " & Application.ProductVersion
        TextBoxX2.Text = My.MySettings.Default.indirizzo
        TextBoxX2.BackColor = Color.FromArgb(64, 64, 64)
        TextBoxX2.ForeColor = Color.White
        Me.BackColor = Color.FromArgb(169, 179, 148)

        If (My.Computer.FileSystem.FileExists(dir) = True) Then

            Using sr As New StreamReader(dir)
                Do While sr.Peek() <> -1
                    Dim token As String = sr.ReadLine()
                    ' Each line must hold an integer address, a comma and a name, as in "3,Boiler
                    ' room", or the CInt conversion or the index 1 fails.
                    Dim arrToken() As String = token.Split(",")

                    Dim n As Integer = arrToken(0)
                    Dim imp As String = arrToken(1)

                    ComboBox1.Items.Add(imp)

                    ' When several lines carry the saved address, each match overwrites the text,
                    ' so the last one is shown.
                    If CStr(n) = TextBoxX2.Text Then
                        ComboBox1.Text = imp
                    End If
                Loop
            End Using
            ' Owner drawing is switched on only when the file already existed.
            UpdateComboBoxDrawMode()
        Else
            ' A missing list file is created empty so that later lookups find it; the combo box
            ' then stays empty.
            File.Create(dir).Dispose()

        End If
        LabelX3.ForeColor = Color.White
        LabelX1.ForeColor = Color.White
        LabelX2.ForeColor = Color.White
        TextBoxX2.BackColor = Color.FromArgb(64, 64, 64)
        ComboBox1.BackColor = Color.FromArgb(64, 64, 64)
        TextBoxX2.ForeColor = Color.White
        Me.BackColor = Color.FromArgb(12, 83, 85)
        For Each s As String In My.Computer.Ports.SerialPortNames
            ListBoxAdv1.Items.Add(s)
        Next

        If ListBoxAdv1.Items.Count > 0 Then
            ListBoxAdv1.SelectedIndex = 0
        End If
        ' Integer assignment rounds the Double quotient, centring the window on the primary
        ' screen.
        Me.Left = (Screen.PrimaryScreen.Bounds.Width - Me.Width) / 2
        Me.Top = (Screen.PrimaryScreen.Bounds.Height - Me.Height) / 2

    End Sub
  
    ''' <summary>
    ''' Shared by the connect and scan handlers; each creates a new SerialPort instance before use.
    ''' </summary>
    Private serialPort As SerialPort = Nothing

    Private Sub entra_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles entra.Click

        ' With no port selected SelectedItem is Nothing, which VB's = treats as equal to the empty
        ' string, so both cases stop here.
        If ListBoxAdv1.SelectedItem = "" Then
            Form1.Timer1.Enabled = False
            MsgBox("Selezionare Porta", MsgBoxStyle.Exclamation, "Porta Errata")

        Else


            My.MySettings.Default.seriale = Me.ListBoxAdv1.SelectedItem
            My.MySettings.Default.indirizzo = TextBoxX2.Text
            Try
                ' Opening at 19200 baud, 8N1, tests only that the port exists and is free; it is
                ' closed again before Form1 runs.
                serialPort = New SerialPort(My.MySettings.Default.seriale, 19200, Parity.None, 8, StopBits.One)
                serialPort.Open()

            Catch ex As Exception
                Form1.Timer1.Enabled = False
                MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try

            serialPort.Close()

            ' A Form1 hidden by a lost connection is closed, so that a new one loads from the device.
            If Form1.errore = 1 Then Form1.Close()
            Form1.Show()
            ' Form1 sets errore to 1 while showing when it could not talk to the device; it is
            ' then closed and this window comes back.
            If Form1.errore = 1 Then
                Form1.Close()
                Me.Show()

            Else
                Form1.Timer1.Enabled = True
                Form1.MetroTabItem5.Select()
                Form1.MetroTabItem5.Focus()
                ButtonX1.Enabled = True

                If Me.ComboBox1.Text <> "" Then
                    Form1.LabelX25.Text = "Impianto: " & Me.ComboBox1.Text
                    Form1.LabelX25.Visible = True
                Else
                    Form1.LabelX25.Text = "Impianto: " & "-"
                End If
                Me.Hide()


                ' Cell 2 of the first grid row, filled by Form1, selects the firmware label: "262"
                ' shows 1.06, "258" shows a warning and ends the whole program, any other value
                ' marks the firmware red.
                If (Form1.DataGridViewX2.Rows(0).Cells(2).Value = "262") Then
                    Form1.LabelX15.Text = "Versione Firmware: " & "1.06"
                ElseIf (Form1.DataGridViewX2.Rows(0).Cells(2).Value = "258") Then

                    MsgBox("Attenzione! Stai utilizzando il software MixTool per connetterti ad una tipologia di valvola miscelatrice errata. Per maggiori informazioni chiama il numero 012/345678 o consulta il sito www.garnetro.example", MsgBoxStyle.Critical)
                    End
                Else

                    Form1.LabelX15.Text = "Vers. firmware: NON AGGIORNATA"
                    Form1.LabelX15.BackColor = Color.Red
                End If
                serialPort.Close()


            End If


        End If

    End Sub

    Private Sub ListBoxAdv1_ItemClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBoxAdv1.ItemClick
        ' Keeps the stored port in step with the clicked item even before connecting.
        My.MySettings.Default.seriale = Me.ListBoxAdv1.SelectedItem
    End Sub

    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click

        Me.ListBoxAdv1.Items.Clear()
        For Each s As String In My.Computer.Ports.SerialPortNames
            Me.ListBoxAdv1.Items.Add(s)
            My.MySettings.Default.seriale = Me.ListBoxAdv1.SelectedItem
        Next

    End Sub
    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        End
    End Sub
    ''' <summary>
    ''' Adds the Win32 CS_DROPSHADOW class style so the borderless window draws a shadow.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Const CS_DROPSHADOW As Integer = &H20000
            Dim Par As CreateParams = MyBase.CreateParams
            Par.ClassStyle = Par.ClassStyle Or CS_DROPSHADOW
            Return Par
        End Get
    End Property
    ''' <summary>
    ''' Builds an 8-byte Modbus RTU request with addresses big-endian and the CRC low byte first;
    ''' for example start 1000 and 52 points give bytes 03 E8 00 34 after the slave and function
    ''' bytes.
    ''' </summary>
    Function ReadHoldingRegisters(ByVal slaveAddress As Byte, ByVal functionCode As Byte, ByVal startAddress As UInt16, ByVal numberOfPoints As UInt16) As Byte()
        '#Contains slaveAddress, functionCode, startAddress, numberOfPoints, numberOfBytes, Values, Checksum
        Dim ModBusCommand(7) As Byte
        Dim CRC16(1) As Byte

        '#Slave Address byte 0
        ModBusCommand(0) = slaveAddress
        '#Function Code byte 1
        ModBusCommand(1) = functionCode
        '#Start Address byte 2,3
        ModBusCommand(2) = CType(startAddress \ 256, Byte)
        ModBusCommand(3) = CType(startAddress Mod 256, Byte)
        '#Number of Points byte 4,5  00000000-11111111
        ModBusCommand(4) = CType(numberOfPoints \ 256, Byte)
        ModBusCommand(5) = CType(numberOfPoints Mod 256, Byte)
        '#CRC byte 6,7
        CRC16 = CRC(ModBusCommand)
        ModBusCommand(6) = CRC16(0)
        ModBusCommand(7) = CRC16(1)

        ReadHoldingRegisters = ModBusCommand
    End Function

    ''' <summary>
    ''' Standard Modbus CRC-16 (initial FFFF, reflected polynomial A001); the loop stops at Length -
    ''' 3 because the last two bytes are the CRC slots still being filled.
    ''' </summary>
    Private Function CRC(ByVal data() As Byte) As Byte()
        '#Function to calculate a CRC16
        Dim CRCFull As UInt16 = &HFFFF
        Dim CRCHigh As Byte = &HF
        Dim CRCLow As Byte = &HFF
        Dim CRCLSB As Char
        Dim crcBytes(1) As Byte

        For i = 0 To data.Length - 3
            CRCFull = CType(CRCFull Xor data(i), UInt16)

            For j = 0 To 7
                CRCLSB = ChrW(CRCFull And &H1)
                ' Each of the eight shifts drops bit 0, saved first, and XORs the polynomial in
                ' when that bit was 1.
                CRCFull = CType((CRCFull >> &H1) And &H7FFF, UInt16)

                If (Convert.ToInt32(CRCLSB) = 1) Then
                    CRCFull = CType(CRCFull Xor &HA001, UInt16)
                End If
            Next
        Next

        CRCHigh = CType((CRCFull >> 8 And 255), Byte)
        CRCLow = CType(CRCFull And 255, Byte)

        ' Modbus sends the CRC low byte first, so index 0 holds the low byte.
        crcBytes(0) = CRCLow
        crcBytes(1) = CRCHigh
        Return crcBytes


    End Function

    Private Sub Bar1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Bar1.MouseDown
        drag = True
        Me.Cursor = System.Windows.Forms.Cursors.NoMove2D
        start = e.Location
    End Sub
    ''' <summary>
    ''' Moves the form by the pointer's offset from the grab point, which keeps that point under the
    ''' cursor.
    ''' </summary>
    Private Sub Bar1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Bar1.MouseMove
        If drag Then
            Me.Left = Me.Left + (e.X - start.X)
            Me.Top = Me.Top + (e.Y - start.Y)
        End If
    End Sub


    Private Sub UpdateComboBoxDrawMode()

        ' Fixed-height owner drawing routes every item through ComboBox1_DrawItem; DropDownList
        ' keeps the text to list entries only.
        ComboBox1.DrawMode = DrawMode.OwnerDrawFixed
        ComboBox1.DropDownStyle = ComboBoxStyle.DropDownList

    End Sub


    Private Sub ComboBox1_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles ComboBox1.DrawItem


        ' An index of -1 arrives when there is no item to draw, such as an empty list.
        If e.Index < 0 Then Exit Sub

        Dim b As Brush = New SolidBrush(Color.FromArgb(64, 64, 64))
        Dim r As Rectangle = e.Bounds
        Dim nomeImpianto As String = ComboBox1.Items(e.Index)

        ' The highlighted item is painted orange, all others on the same dark grey as the text
        ' boxes.
        If (e.State And DrawItemState.Selected) Then

            e.Graphics.FillRectangle(Brushes.Orange, r)

        Else
            e.Graphics.FillRectangle(b, r)
        End If


        e.Graphics.DrawString(nomeImpianto, ComboBox1.Font, Brushes.White, r.X, r.Y)

    End Sub

    ''' <summary>
    ''' Reverse lookup of the list file: the first line whose name equals the chosen text puts its
    ''' address into TextBoxX2.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged

        Dim dir As String = Path.GetDirectoryName(Application.ExecutablePath)
        Dim strFilePath As String = "ImpModBusMix.txt"

        dir = dir & "\" & strFilePath

        If (My.Computer.FileSystem.FileExists(dir) = True) Then

            Using sr As New StreamReader(dir)
                Do While sr.Peek() <> -1
                    Dim token As String = sr.ReadLine()
                    Dim arrToken() As String = token.Split(",")

                    Dim n As Integer = arrToken(0)
                    Dim imp As String = arrToken(1)

                    If imp = ComboBox1.Text Then
                        TextBoxX2.Text = n
                        Exit Do
                    End If
                Loop
            End Using

        End If

    End Sub

    ''' <summary>
    ''' Probes each address from 1 to 255 with function 3 for 52 registers from 1000 and reports
    ''' every address that answered.
    ''' </summary>
    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        Dim ds As String = "Nodi trovati: "
        My.MySettings.Default.seriale = Me.ListBoxAdv1.SelectedItem
        ProgressBarX1.Visible = True
        ProgressBarX1.Value = 0
        Try
            serialPort = New SerialPort(My.MySettings.Default.seriale, 19200, Parity.None, 8, StopBits.One)
            serialPort.Open()

        Catch ex As Exception
            ' If the port cannot be opened, the scan is skipped after its error and the progress
            ' bar is hidden.
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' If the port cannot be opened, the scan is skipped after its error and the progress
            ' bar is hidden.
            GoTo fine

        End Try

        For i As Integer = 1 To 255

            Form1.txtSendMsg.Text = ""
            ' After the loop the stored address is left at the last probed value, 255.
            My.MySettings.Default.indirizzo = i
            Dim id As Byte
            id = i

            Dim tipo As Byte
            tipo = 3

            Dim iAddress As UInt16
            iAddress = 1000

            Dim iLength As Integer
            iLength = 52
            ' Clearing both buffers keeps a late reply from the previous address from counting for
            ' this one.
            serialPort.DiscardOutBuffer()
            serialPort.DiscardInBuffer()
            Dim modbusRead As Byte() = Form1.ReadHoldingRegisters(id, tipo, iAddress, iLength)


            Form1.txtSendMsg.Text = DisplayValue(modbusRead)
            serialPort.Write(modbusRead, 0, modbusRead.Length)
            ' A fixed 150 ms wait is the whole reply window; more than 5 bytes waiting then counts
            ' as a device at this address.
            Thread.Sleep(150)

            If (serialPort.BytesToRead > 5) Then

                ds = ds & " " & i & " ; "

                

            End If

            ProgressBarX1.Value = ProgressBarX1.Value + 1

        Next
        MsgBox(ds)
        serialPort.Close()
fine:
        ProgressBarX1.Visible = False
    End Sub

   
  
    Private Sub Bar1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Bar1.MouseUp
        drag = False
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub
    ''' <summary>
    ''' Formats bytes as two-digit uppercase hex, each followed by a space; for example {1, 255}
    ''' gives "01 FF ".
    ''' </summary>
    Public Function DisplayValue(ByVal values As Byte()) As String
        Dim strValues As String = String.Empty
        Dim value As Byte
        For Each value In values
            strValues += String.Format("{0:X2} ", value)
        Next value
        Return strValues
    End Function
End Class
