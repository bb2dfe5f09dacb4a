' Module stand-in for SWC5090 (a test device, not part of the program): plays a signal-conditioning
' module on a pseudo-terminal linked under a name SerialPort.GetPortNames lists. It answers Modbus
' RTU functions 03, 06 and 16 as slave 1 from 1024 holding registers kept in memory, which keep
' what is written. Addresses outside the map get exception 02.
'
' Usage: mono ModuleStandIn.exe <model> [port=/dev/ttyUSB90] [reg=value ...] [reg:32=value ...]
'   model       1-5 or its name (D5293S, D5294S, D5072S, D5072D, D5273S); seeds registers 0-4
'               (gmcode 18253, instcode, optcode 0, hardcode 1, softcode 100) and 16-18 (Modbus 1/3/0)
'   reg=value   presets a register (decimal, negative or 0x hex), e.g. 73=215 for a cold junction
'   reg:32=value presets a 32-bit value, low word at reg, high word at reg+1, e.g. 71:32=-1250
' It prints "ready <port>" when the port can be opened, logs each write, and removes the link on
' SIGTERM, SIGINT (Ctrl+C) or any other end. The program under test needs LD_PRELOAD=libptyfix.so.
Module Program

    Const SlaveAddress As Byte = 1
    Const MapSize As Integer = 1024
    ' sEpWrite command register; EepromStoreCommand has the value of Serial.EepromStoreCommand.
    Const CommandRegister As Integer = 464
    Const EepromStoreCommand As Integer = 7
    ' Commands the program writes to register 464; any other value gets exception 03.
    ReadOnly KnownCommands() As Integer = {0, 3, 5, 6, EepromStoreCommand, 9, 10}
    ReadOnly ModelNames() As String = {"", "D5293S", "D5294S", "D5072S", "D5072D", "D5273S"}
    ReadOnly Regs(MapSize - 1) As Integer

    Const O_RDWR As Integer = 2
    Const O_NOCTTY As Integer = &H100
    Const POLLIN As Short = 1

    <StructLayout(LayoutKind.Sequential)> Structure PollFd
        Dim fd As Integer
        Dim events As Short
        Dim revents As Short
    End Structure

    Declare Function posix_openpt Lib "libc" (ByVal flags As Integer) As Integer
    Declare Function grantpt Lib "libc" (ByVal fd As Integer) As Integer
    Declare Function unlockpt Lib "libc" (ByVal fd As Integer) As Integer
    Declare Function ptsname Lib "libc" (ByVal fd As Integer) As IntPtr
    Declare Function c_open Lib "libc" Alias "open" (ByVal path As String, ByVal flags As Integer) As Integer
    Declare Function c_close Lib "libc" Alias "close" (ByVal fd As Integer) As Integer
    Declare Function c_read Lib "libc" Alias "read" (ByVal fd As Integer, ByVal buf() As Byte, ByVal count As IntPtr) As IntPtr
    Declare Function c_write Lib "libc" Alias "write" (ByVal fd As Integer, ByVal buf() As Byte, ByVal count As IntPtr) As IntPtr
    Declare Function c_poll Lib "libc" Alias "poll" (ByRef pfd As PollFd, ByVal nfds As IntPtr, ByVal timeout As Integer) As Integer
    Declare Function tcgetattr Lib "libc" (ByVal fd As Integer, ByVal termios() As Byte) As Integer
    Declare Sub cfmakeraw Lib "libc" (ByVal termios() As Byte)
    Declare Function tcsetattr Lib "libc" (ByVal fd As Integer, ByVal actions As Integer, ByVal termios() As Byte) As Integer

    Function Main(ByVal args() As String) As Integer
        Dim port As String = "/dev/ttyUSB90"
        Dim model As Integer = If(args.Length > 0, Array.IndexOf(ModelNames, args(0).ToUpperInvariant()), -1)
        If args.Length > 0 AndAlso model < 1 Then Integer.TryParse(args(0), model)
        If model < 1 Or model > 5 Then
            Console.Error.WriteLine("usage: ModuleStandIn.exe <model 1-5|name> [port=/dev/ttyUSB90] [reg=value ...] [reg:32=value ...]")
            Return 2
        End If
        Regs(0) = 18253 : Regs(1) = model : Regs(2) = 0 : Regs(3) = 1 : Regs(4) = 100
        Regs(16) = 1 : Regs(17) = 3 : Regs(18) = 0
        For Each arg As String In args.Skip(1)
            Dim kv() As String = arg.Split("="c)
            If kv(0) = "port" Then
                port = kv(1)
            Else
                Dim reg As Integer = CInt(kv(0).Replace(":32", ""))
                Dim value As Integer = If(kv(1).StartsWith("0x"), Convert.ToInt32(kv(1).Substring(2), 16), CInt(kv(1)))
                Regs(reg) = value And &HFFFF
                If kv(0).EndsWith(":32") Then Regs(reg + 1) = (value >> 16) And &HFFFF
            End If
        Next

        ' The pty: the master is ours; the slave is opened once and kept open so that the master
        ' does not see a hang-up whenever the program closes the port.
        Dim master As Integer = posix_openpt(O_RDWR Or O_NOCTTY)
        If master < 0 OrElse grantpt(master) <> 0 OrElse unlockpt(master) <> 0 Then
            Console.Error.WriteLine("cannot create a pseudo-terminal")
            Return 1
        End If
        Dim slaveName As String = Marshal.PtrToStringAnsi(ptsname(master))
        Dim slave As Integer = c_open(slaveName, O_RDWR Or O_NOCTTY)
        Dim termios(255) As Byte
        tcgetattr(slave, termios)
        cfmakeraw(termios)
        tcsetattr(slave, 0, termios)

        Dim link As New UnixSymbolicLinkInfo(port)
        ' A link left by a killed stand-in points to a freed pty, or to this very pty once reused.
        If link.Exists AndAlso link.IsSymbolicLink AndAlso (Not link.GetContents().Exists OrElse link.GetContents().FullName = slaveName) Then link.Delete()
        If link.Exists Then
            Console.Error.WriteLine(port & " already exists; choose another with port=")
            Return 1
        End If
        link.CreateSymbolicLinkTo(slaveName)
        Dim signals() As UnixSignal = {New UnixSignal(Mono.Unix.Native.Signum.SIGTERM), New UnixSignal(Mono.Unix.Native.Signum.SIGINT)}
        Try
            Console.WriteLine("ready " & port)
            Console.Out.Flush()
            Serve(master, signals)
        Finally
            link.Delete()
            c_close(slave)
            c_close(master)
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Collects request bytes until a frame is complete (its length follows from the function
    ''' code) or the line stays silent for 100 ms, then answers it. Ends on a signal.
    ''' </summary>
    Sub Serve(ByVal master As Integer, ByVal signals() As UnixSignal)
        Dim pending As New List(Of Byte)
        Dim chunk(511) As Byte
        While Not signals.Any(Function(s) s.IsSet)
            Dim pfd As New PollFd With {.fd = master, .events = POLLIN}
            If c_poll(pfd, New IntPtr(1), 100) > 0 Then
                Dim n As Integer = c_read(master, chunk, New IntPtr(chunk.Length)).ToInt32()
                If n <= 0 Then Continue While
                pending.AddRange(chunk.Take(n))
                Dim length As Integer = FrameLength(pending)
                If length = 0 OrElse pending.Count < length Then Continue While
                Handle(master, pending.Take(length).ToArray())
                pending.RemoveRange(0, length)
            ElseIf pending.Count > 0 Then
                Handle(master, pending.ToArray())
                pending.Clear()
            End If
        End While
    End Sub

    ''' <summary>
    ''' Request length for functions 03, 06 and 16; 0 while it is not yet known.
    ''' </summary>
    Function FrameLength(ByVal buf As List(Of Byte)) As Integer
        If buf.Count < 2 Then Return 0
        Select Case buf(1)
            Case 3, 6 : Return 8
            Case 16 : Return If(buf.Count < 7, 0, 9 + buf(6))
            Case Else : Return 0
        End Select
    End Function

    ''' <summary>
    ''' Answers a request for slave 1 with a good CRC; other frames get no reply, as on a bus.
    ''' </summary>
    Sub Handle(ByVal master As Integer, ByVal req() As Byte)
        If req.Length < 4 OrElse req(0) <> SlaveAddress Then Exit Sub
        If Crc16(req, req.Length - 2) <> (req(req.Length - 2) Or (CInt(req(req.Length - 1)) << 8)) Then Exit Sub
        Dim pdu() As Byte = Answer(req)
        Dim reply(pdu.Length + 2) As Byte
        reply(0) = SlaveAddress
        pdu.CopyTo(reply, 1)
        Dim crc As Integer = Crc16(reply, pdu.Length + 1)
        reply(pdu.Length + 1) = CByte(crc And &HFF)
        reply(pdu.Length + 2) = CByte(crc >> 8)
        c_write(master, reply, New IntPtr(reply.Length))
    End Sub

    ''' <summary>
    ''' The reply PDU: the data read, the echo of a write, or an exception (01 function, 02 address,
    ''' 03 value).
    ''' </summary>
    Function Answer(ByVal req() As Byte) As Byte()
        Dim fc As Byte = req(1)
        If fc <> 3 AndAlso fc <> 6 AndAlso fc <> 16 Then Return {CByte(fc Or &H80), 1}
        If req.Length < 8 Then Return {CByte(fc Or &H80), 3}
        Dim addr As Integer = req(2) * 256 + req(3)
        Dim words() As Integer
        If fc = 6 Then
            words = {req(4) * 256 + req(5)}
        Else
            Dim count As Integer = req(4) * 256 + req(5)
            If count < 1 OrElse count > 123 Then Return {CByte(fc Or &H80), 3}
            If addr + count > MapSize Then Return {CByte(fc Or &H80), 2}
            If fc = 3 Then
                Dim data As New List(Of Byte) From {3, CByte(2 * count)}
                For i As Integer = addr To addr + count - 1
                    data.Add(CByte(Regs(i) >> 8))
                    data.Add(CByte(Regs(i) And &HFF))
                Next
                Return data.ToArray()
            End If
            If req.Length <> 9 + 2 * count OrElse req(6) <> 2 * count Then Return {CByte(fc Or &H80), 3}
            words = Enumerable.Range(0, count).Select(Function(i) req(7 + 2 * i) * 256 + req(8 + 2 * i)).ToArray()
        End If
        If addr + words.Length > MapSize Then Return {CByte(fc Or &H80), 2}
        Dim cmd As Integer = CommandRegister - addr
        If cmd >= 0 AndAlso cmd < words.Length AndAlso Not KnownCommands.Contains(words(cmd)) Then Return {CByte(fc Or &H80), 3}
        For i As Integer = 0 To words.Length - 1
            Regs(addr + i) = words(i)
            Console.WriteLine("write " & (addr + i) & " = " & words(i) & If(addr + i = CommandRegister AndAlso words(i) = EepromStoreCommand, " (EEPROM store)", ""))
        Next
        Return req.Skip(1).Take(5).ToArray()
    End Function

    Function Crc16(ByVal data() As Byte, ByVal length As Integer) As Integer
        Dim crc As Integer = &HFFFF
        For i As Integer = 0 To length - 1
            crc = crc Xor data(i)
            For b As Integer = 1 To 8
                crc = If((crc And 1) <> 0, (crc >> 1) Xor &HA001, crc >> 1)
            Next
        Next
        Return crc
    End Function

End Module
