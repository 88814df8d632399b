' Handlers of the main form that talk to a device over the serial line and load its answers into
' the Programmazione and ComManuali forms. Each read handler stops Timer1, recreates the shared
' form-level serialPort from the port name in settings, and sends a request built by
' ReadHoldingRegisters with the slave address from settings and function code 3. It then waits 100
' ms, drops the first three reply bytes and turns the rest into 16-bit words through
' DataType.Word.ToArray. Only even word positions are mapped to controls, and the port is closed
' before the handler ends.
Imports System.IO.Ports
Imports System.Threading
Imports DevComponents.Instrumentation

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Hides the grids and this form, shows Programmazione, then reads 21 registers starting at
    ''' 0x3E8 (1000) and fills its fields. If the port cannot be opened, the handler returns with
    ''' this form still disabled and hidden.
    ''' </summary>
    Private Sub MetroTabItem6_Click(sender As Object, e As EventArgs) Handles MetroTabItem6.Click
        DataGridViewX2.Visible = False
        DataGridViewX3.Visible = False
        DataGridViewX4.Visible = False
        DataGridViewX1.Visible = False
        Timer1.Enabled = False

        Me.Enabled = False
        Me.Hide()

        Programmazione.Show()

        Try
            ' Each click builds a new port at 19200 baud, 8 data bits, no parity and one stop bit.
            serialPort = New SerialPort(My.Settings.seriale, 19200, Parity.None, 8, StopBits.One)
            serialPort.Open()
        Catch ex As Exception
            Timer1.Enabled = False
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        Dim slave As Byte
        Dim comando As Byte
        Dim dato As UInt16
        Dim length As Integer
        Dim msg() As Byte

        slave = My.Settings.indirizzo
        comando = &H3
        dato = &H3E8
        length = 21
        msg = ReadHoldingRegisters(slave, comando, dato, length)
        serialPort.Write(msg, 0, msg.Length)

        ' The 100 ms pause is the only wait for the answer. A reply that arrives later is only
        ' partly read, and five bytes or fewer are ignored.
        Thread.Sleep(100)

        If serialPort.BytesToRead > 5 Then
            Dim responseData As Byte()
            ' A VB array bound is the upper index, so the buffer is one byte longer than
            ' BytesToRead.
            responseData = New Byte(serialPort.BytesToRead) {}
            serialPort.Read(responseData, 0, responseData.Length)
            Dim data(responseData.Length - 5) As Byte
            ' The first three bytes of the reply are skipped. data has responseData.Length - 4
            ' elements: for example, 10 waiting bytes give an 11-byte buffer and 7 copied bytes,
            ' taken from indexes 3 to 9.
            Array.Copy(responseData, 3, data, 0, data.Length)

            Dim words() As UInt16 = DataType.Word.ToArray(data)
            Dim txt As String
            Dim i As Integer
            Dim ore As String
            Dim minuti As String
            Dim ricevuto As String
            Dim s As Integer

            ' i counts every word, but only positions 0 to 20 that are even are mapped to
            ' controls. Odd positions are skipped.
            For Each p As UInt16 In words

                ricevuto = String.Format("{0}", p)

                If i = 0 Then
                    txt = bitizzo(ricevuto)
                    ' Minutes come from the last 8 characters of the text bitizzo returns. Hours
                    ' come from the 17th to 10th characters from the right. Each is padded to two
                    ' digits, so 9 and 5 show as 09:05.
                    minuti = BinToInt(Microsoft.VisualBasic.Right(txt, 8))
                    If Len(minuti) = 1 Then
                        minuti = "0" & minuti

                    End If

                    ore = BinToInt(Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Right(txt, 17), 8))

                    If Len(ore) = 1 Then
                        ore = "0" & ore

                    End If
                    Programmazione.TextBox22.Text = ore & ":" & minuti

                ElseIf i = 2 Then
                    Programmazione.ComboBox1.SelectedValue = CInt(p)

                ElseIf i = 4 Then
                    Programmazione.TextBox2.Text = ricevuto

                ElseIf i = 6 Then
                    Programmazione.ComboBox2.Text = ricevuto

                ElseIf i = 8 Then
                    Programmazione.TextBox3.Text = ricevuto


                ElseIf i = 10 Then
                    If p < 60000 Then
                        ricevuto = CStr(p)
                    Else
                        ' Words of 60000 or more are shown as negative by subtracting 65536, so
                        ' 65535 becomes -1, while 32768 to 59999 stay positive. Positions 14 and
                        ' 18 use the same rule.
                        s = 65536 - p
                        ricevuto = CStr(-s)
                    End If

                    Programmazione.TextBox11.Text = ricevuto

                ElseIf i = 12 Then

                    ' The text is compared as a number. 0 turns the switch off and disables
                    ' TextBox7 and TextBox8, 1 turns the switch on and enables them, and any other
                    ' value leaves them unchanged.
                    If ricevuto = 0 Then
                        Programmazione.SwitchButton4.Value = False
                        Programmazione.TextBox7.Enabled = False
                        Programmazione.TextBox8.Enabled = False

                    ElseIf ricevuto = 1 Then
                        Programmazione.SwitchButton4.Value = True
                        Programmazione.TextBox7.Enabled = True
                        Programmazione.TextBox8.Enabled = True


                    End If
                ElseIf i = 14 Then
                    If p < 60000 Then
                        ricevuto = CStr(p)
                    Else
                        s = 65536 - p
                        ricevuto = CStr(-s)
                    End If

                    Programmazione.TextBox7.Text = ricevuto

                ElseIf i = 16 Then
                    Programmazione.TextBox6.Text = ricevuto


                ElseIf i = 18 Then

                    If p < 60000 Then
                        ricevuto = CStr(p)
                    Else
                        s = 65536 - p
                        ricevuto = CStr(-s)
                    End If

                    Programmazione.TextBox1.Text = ricevuto
                ElseIf i = 20 Then
                    Programmazione.TextBox8.Text = ricevuto

                End If
                i = i + 1
            Next

        End If

        ' Also reached when no reply came, so the port is closed on every path after a successful
        ' open.
        serialPort.Close()
    End Sub

    ''' <summary>
    ''' Reads 8 registers from 0xBB8 (3000) and shows the request bytes in txtSendMsg. It then sets
    ''' the ComManuali gauge marker and switches, and shows that form while this one is disabled.
    ''' The TryCast calls leave a variable Nothing when the item is not a GaugeText.
    ''' </summary>
    Private Sub MetroTabItem7_Click(sender As Object, e As EventArgs) Handles MetroTabItem7.Click
        Dim textp As GaugeText = TryCast(ComManuali.GaugeControl1.GaugeItems("Text1"), GaugeText)
        Dim textp2 As GaugeText = TryCast(ComManuali.GaugeControl1.GaugeItems("Text2"), GaugeText)
        Dim textp3 As GaugeText = TryCast(ComManuali.GaugeControl1.GaugeItems("Text3"), GaugeText)
        Timer1.Enabled = False

        Dim slave As Byte
        Dim comando As Byte
        Dim dato As UInt16
        Dim length As Integer
        Dim msg() As Byte
        Dim str As String


        slave = My.Settings.indirizzo
        length = 8
        comando = &H3
        dato = &HBB8
        OPENSTARGATE()
        ' OPENSTARGATE reports errors but returns no status, so the open state is checked here.
        If Not serialPort.IsOpen Then Exit Sub
        msg = ReadHoldingRegisters(slave, comando, dato, length)

        txtSendMsg.Text = DisplayValue(msg)

        serialPort.Write(msg, 0, msg.Length)


        Thread.Sleep(100)

        If serialPort.BytesToRead > 5 Then
            Dim responseData As Byte()
            responseData = New Byte(serialPort.BytesToRead) {}
            serialPort.Read(responseData, 0, responseData.Length)
            Dim data(responseData.Length - 5) As Byte
            Array.Copy(responseData, 3, data, 0, data.Length)

            Dim words() As UInt16 = DataType.Word.ToArray(data)
            Dim i As Integer

            For Each p As UInt16 In words

                str = String.Format("{0}" + ControlChars.NewLine, p)
                If i = 0 Then
                    ' If word 0 equals 1, the marker goes to 2 and Text1 turns red. Any other
                    ' value puts the marker at 1 and turns Text2 red.
                    If str = 1 Then


                        ComManuali.GaugeControl1.LinearScales("Scale1").Pointers("Marker").Value = 2
                        textp.ForeColor = Color.Red
                        textp2.ForeColor = Color.Black
                        textp3.ForeColor = Color.Black

                    Else

                        ComManuali.GaugeControl1.LinearScales("Scale1").Pointers("Marker").Value = 1
                        textp2.ForeColor = Color.Red
                        textp.ForeColor = Color.Black
                        textp3.ForeColor = Color.Black


                    End If

                ElseIf i = 2 Then


                    ' Word 2 is handled after word 0, so a 1 here overrides that choice: the
                    ' marker goes to 0 and Text3 turns red.
                    If str = 1 Then

                        ComManuali.GaugeControl1.LinearScales("Scale1").Pointers("Marker").Value = 0
                        textp3.ForeColor = Color.Red
                        textp.ForeColor = Color.Black
                        textp2.ForeColor = Color.Black


                    End If
                ElseIf i = 4 Then
                    ' The formatted text, including its trailing newline, is assigned through VB's
                    ' implicit conversion.
                    ComManuali.SwitchButton5.Value = str
                ElseIf i = 6 Then
                    ComManuali.SwitchButton4.Value = str

                End If
                i = i + 1
            Next

        End If
        serialPort.Close()
        ' ComManuali is shown even when no reply was read, with whatever its controls already
        ' held.
        ComManuali.Show()
        Me.Enabled = False

    End Sub
    ''' <summary>
    ''' Replaces serialPort with a new port built from settings and opens it. On failure it stops
    ''' Timer1 and shows the message, so callers must check IsOpen.
    ''' </summary>
    Private Sub OPENSTARGATE()

        Try
            serialPort = New SerialPort(My.Settings.seriale, 19200, Parity.None, 8, StopBits.One)
            serialPort.Open()
        Catch ex As Exception
            Timer1.Enabled = False
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub
    ''' <summary>
    ''' Waits 100 ms, then decodes any reply longer than five bytes as Single values with
    ''' DataType.Real.ToArrayInverse, and closes the port. serialPort must already exist, as
    ''' OPENSTARGATE leaves it.
    ''' </summary>
    Private Sub CLOSESTARGATE()

        Thread.Sleep(100)
        If serialPort.BytesToRead > 5 Then
            Dim responseData As Byte()
            responseData = New Byte(serialPort.BytesToRead) {}
            serialPort.Read(responseData, 0, responseData.Length)
            Dim data(responseData.Length - 5) As Byte
            Array.Copy(responseData, 3, data, 0, data.Length)

            Dim f() As Single = DataType.Real.ToArrayInverse(data)
        End If
        serialPort.Close()
    End Sub
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim param As CreateParams = MyBase.CreateParams

            ' Adds the &H200 bit to the window class style. The property is read whenever the
            ' form's handle is created.
            param.ClassStyle = param.ClassStyle Or &H200
            Return param
        End Get
    End Property

    ''' <summary>
    ''' Shows impostazioni and hides this form without disabling it. MetroTabItem3_Click_1 does the
    ''' same.
    ''' </summary>
    Private Sub MetroTabItem3_Click(sender As Object, e As EventArgs)
        impostazioni.Show()
        Me.Hide()
    End Sub

    Private Sub MetroTabItem3_Click_1(sender As Object, e As EventArgs)
        impostazioni.Show()
        Me.Hide()
    End Sub
End Class
