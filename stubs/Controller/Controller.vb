' Stands in for the heat-pump controller (a device): a Modbus RTU slave on a pseudo-terminal.
' Usage: mono Controller.exe PORTLINK REGFILE [ADDRESS]
' PORTLINK (for example /dev/ttyUSB0) becomes a symlink to the pty's slave side, so the program
' lists it as a serial port. REGFILE holds one register=value a line ('#' starts a comment);
' a register it does not hold reads 0. ADDRESS is the slave address, 5 when left out.
' Function 3 answers N words alternating value(start), tag 0, value(start+1), tag 0, ...;
' function 16 stores the values and echoes start and count. Another address, a bad CRC or
' another function gets no answer. Requests, replies and changed registers are printed.
Module Controller
    Declare Function posix_openpt Lib "libc" (flags As Integer) As Integer
    Declare Function grantpt Lib "libc" (fd As Integer) As Integer
    Declare Function unlockpt Lib "libc" (fd As Integer) As Integer
    Declare Function ptsname Lib "libc" (fd As Integer) As IntPtr
    Declare Function tcgetattr Lib "libc" (fd As Integer, termios As Byte()) As Integer
    Declare Sub cfmakeraw Lib "libc" (termios As Byte())
    Declare Function tcsetattr Lib "libc" (fd As Integer, action As Integer, termios As Byte()) As Integer
    Declare Function read Lib "libc" (fd As Integer, buf As Byte(), count As IntPtr) As IntPtr
    Declare Function write Lib "libc" (fd As Integer, buf As Byte(), count As IntPtr) As IntPtr
    Declare Function symlink Lib "libc" (target As String, linkpath As String) As Integer
    Declare Function unlink Lib "libc" (path As String) As Integer
    Declare Function readlink Lib "libc" (path As String, buf As Byte(), size As IntPtr) As IntPtr

    Dim regs(65535) As Integer

    Sub Main(args As String())
        Dim link = args(0)
        Dim address = If(args.Length > 2, CInt(args(2)), 5)
        For Each line In File.ReadAllLines(args(1))
            Dim kv = line.Split("#"c)(0).Split("="c)
            If kv.Length = 2 Then regs(CInt(kv(0))) = CInt(kv(1))
        Next

        ' O_RDWR Or O_NOCTTY; raw mode so no byte is translated or echoed.
        Dim fd = posix_openpt(&H102)
        grantpt(fd)
        unlockpt(fd)
        Dim termios(255) As Byte
        tcgetattr(fd, termios)
        cfmakeraw(termios)
        tcsetattr(fd, 0, termios)
        Dim slave = Marshal.PtrToStringAnsi(ptsname(fd))
        ' A symlink left by an earlier run is replaced.
        If readlink(link, termios, New IntPtr(termios.Length)).ToInt32() >= 0 Then unlink(link)
        If symlink(slave, link) <> 0 Then
            Console.WriteLine("cannot create {0}", link)
            Environment.Exit(1)
        End If
        ' Ctrl-C or a kill removes the symlink.
        Dim signals = {New UnixSignal(Signum.SIGINT), New UnixSignal(Signum.SIGTERM)}
        Dim watcher As New Threading.Thread(Sub()
                                                UnixSignal.WaitAny(signals)
                                                unlink(link)
                                                Environment.Exit(0)
                                            End Sub)
        watcher.IsBackground = True
        watcher.Start()
        Console.WriteLine("{0} -> {1}, address {2}", link, slave, address)

        Dim buffer As New List(Of Byte)
        Dim chunk(1023) As Byte
        Do
            Dim n = read(fd, chunk, New IntPtr(chunk.Length)).ToInt32()
            If n <= 0 Then
                ' EIO while no program holds the slave open: what was pending is dropped.
                buffer.Clear()
                Threading.Thread.Sleep(20)
                Continue Do
            End If
            buffer.AddRange(chunk.Take(n))
            ' Frames that arrive in pieces wait here until they are whole.
            Do While buffer.Count >= 8
                Dim length = If(buffer(1) = 3, 8, If(buffer(1) = 16, 9 + buffer(6), 0))
                If length = 0 Then
                    Console.WriteLine("in  {0} (unknown function, dropped)", ToHex(buffer.ToArray()))
                    buffer.Clear()
                    Exit Do
                End If
                If buffer.Count < length Then Exit Do
                Dim frame = buffer.GetRange(0, length).ToArray()
                buffer.RemoveRange(0, length)
                Console.WriteLine("in  {0}", ToHex(frame))
                If Crc(frame, length - 2) <> frame(length - 2) + frame(length - 1) * 256 Then
                    Console.WriteLine("    bad CRC, no answer")
                    buffer.Clear()
                ElseIf frame(0) <> address Then
                    Console.WriteLine("    address {0}, no answer", frame(0))
                Else
                    Dim reply = Answer(frame)
                    write(fd, reply, New IntPtr(reply.Length))
                    Console.WriteLine("out {0}", ToHex(reply))
                End If
            Loop
        Loop
    End Sub

    Function Answer(frame As Byte()) As Byte()
        Dim start = frame(2) * 256 + frame(3)
        Dim count = frame(4) * 256 + frame(5)
        Dim reply As Byte()
        If frame(1) = 3 Then
            reply = New Byte(4 + 2 * count) {}
            reply(2) = (2 * count) And 255
            For i = 0 To count - 1
                Dim v = If(i Mod 2 = 0, regs((start + i \ 2) And 65535), 0)
                reply(3 + 2 * i) = (v >> 8) And 255
                reply(4 + 2 * i) = v And 255
            Next
        Else
            For i = 0 To frame(6) \ 2 - 1
                Dim r = (start + i) And 65535
                Dim v = frame(7 + 2 * i) * 256 + frame(8 + 2 * i)
                If regs(r) <> v Then Console.WriteLine("    {0}: {1} -> {2}", r, regs(r), v)
                regs(r) = v
            Next
            reply = New Byte(7) {}
            Array.Copy(frame, 2, reply, 2, 4)
        End If
        reply(0) = frame(0)
        reply(1) = frame(1)
        Dim c = Crc(reply, reply.Length - 2)
        reply(reply.Length - 2) = c And 255
        reply(reply.Length - 1) = c >> 8
        Return reply
    End Function

    ' Modbus CRC-16 of the first length bytes; it goes on the wire low byte first.
    Function Crc(data As Byte(), length As Integer) As Integer
        Dim c = &HFFFF
        For i = 0 To length - 1
            c = c Xor data(i)
            For b = 1 To 8
                c = If((c And 1) <> 0, (c >> 1) Xor &HA001, c >> 1)
            Next
        Next
        Return c
    End Function

    Function ToHex(data As Byte()) As String
        Return String.Join(" ", data.Select(Function(b) b.ToString("X2")))
    End Function
End Module
