''' <summary>
''' Modbus RTU master for the module's configuration link on MainComPort: slave 1, 38400 baud 8N1.
''' Reads use function 03, single 16-bit writes function 06, 32-bit values and tags function 16.
''' The serialcode of each variable is the holding register address. Every call returns False,
''' without a message or an exception, when the port is missing or closed, on a time-out, a CRC
''' error, a wrong slave/function echo or an exception reply; the callers report the error.
''' </summary>
Public Module Serial

    Private Const SlaveAddress As Byte = 1
    Private Const LinkBaudRate As Integer = 38400
    ' Time-out for each read of the reply; calls run on the UI thread, also from the 500 ms timer.
    Private Const ReplyTimeout As Integer = 250
    ' sEpWrite command register and the command that stores the module's settings in its EEPROM.
    Private Const CommandRegister As Integer = 464
    Private Const EepromStoreCommand As Integer = 7

    Public Function SerialReadInt16(ByVal code As Integer, ByRef value As Short) As Boolean
        Dim regs() As Integer = Nothing
        If Not ReadRegisters(code, 1, regs) Then Return False
        value = CShort(If(regs(0) > 32767, regs(0) - 65536, regs(0)))
        Return True
    End Function

    Public Function SerialWriteInt16(ByVal code As Integer, ByRef value As Short) As Boolean
        Return WriteRegisters(code, value And &HFFFF)
    End Function

    Public Function SerialReadUInt16(ByVal code As Integer, ByRef value As UShort) As Boolean
        Dim regs() As Integer = Nothing
        If Not ReadRegisters(code, 1, regs) Then Return False
        value = CUShort(regs(0))
        Return True
    End Function

    Public Function SerialWriteUInt16(ByVal code As Integer, ByRef value As UShort) As Boolean
        Return WriteRegisters(code, value)
    End Function

    ''' <summary>
    ''' 32-bit values take two registers: the low word at code, the high word at code + 1.
    ''' </summary>
    Public Function SerialReadInt32(ByVal code As Integer, ByRef value As Integer) As Boolean
        Dim regs() As Integer = Nothing
        If Not ReadRegisters(code, 2, regs) Then Return False
        value = (regs(1) << 16) Or regs(0)
        Return True
    End Function

    Public Function SerialWriteInt32(ByVal code As Integer, ByRef value As Integer) As Boolean
        Return WriteRegisters(code, value And &HFFFF, (value >> 16) And &HFFFF)
    End Function

    ''' <summary>
    ''' A tag takes 8 registers, two characters each, the first one in the high byte. NULs are
    ''' dropped.
    ''' </summary>
    Public Function SerialReadStr(ByVal code As Integer, ByRef s As String) As Boolean
        Dim regs() As Integer = Nothing
        If Not ReadRegisters(code, 8, regs) Then Return False
        Dim sb As New System.Text.StringBuilder
        For Each r As Integer In regs
            sb.Append(ChrW(r >> 8)).Append(ChrW(r And &HFF))
        Next
        s = sb.ToString().Replace(ChrW(0), "")
        Return True
    End Function

    Public Function SerialWriteStr(ByVal code As Integer, ByVal s As String) As Boolean
        Dim chars As String = (s & New String(ChrW(0), 16)).Substring(0, 16)
        Dim words(7) As Integer
        For i As Integer = 0 To 7
            words(i) = ((AscW(chars(2 * i)) And &HFF) << 8) Or (AscW(chars(2 * i + 1)) And &HFF)
        Next
        Return WriteRegisters(code, words)
    End Function

    ''' <summary>
    ''' Asks the module to store the values written so far in its EEPROM.
    ''' </summary>
    Public Function ModuleEepromStore() As Boolean
        Return WriteRegisters(CommandRegister, EepromStoreCommand)
    End Function

    ''' <summary>
    ''' Closes any port held in port, then creates and opens a new one on name with the link
    ''' settings. On failure port is Nothing; nothing is shown.
    ''' </summary>
    Public Sub OpenComPort(ByRef port As SerialPort, ByVal name As String)
        CloseComPort(port)
        Try
            port = New SerialPort(name, LinkBaudRate, Parity.None, 8, StopBits.One)
            port.ReadTimeout = ReplyTimeout
            port.WriteTimeout = ReplyTimeout
            port.Open()
        Catch ex As Exception
            CloseComPort(port)
        End Try
    End Sub

    Public Sub CloseComPort(ByRef port As SerialPort)
        If port Is Nothing Then Exit Sub
        Try
            If port.IsOpen Then port.Close()
            port.Dispose()
        Catch ex As Exception
        End Try
        port = Nothing
    End Sub

    Private Function ReadRegisters(ByVal code As Integer, ByVal count As Integer, ByRef regs() As Integer) As Boolean
        Dim reply() As Byte = Nothing
        If Not Transact(New Byte() {3, HiByte(code), LoByte(code), 0, CByte(count)}, 5 + 2 * count, reply) Then Return False
        ReDim regs(count - 1)
        For i As Integer = 0 To count - 1
            regs(i) = (CInt(reply(3 + 2 * i)) << 8) Or reply(4 + 2 * i)
        Next
        Return True
    End Function

    ''' <summary>
    ''' One word goes with function 06, more words with function 16. Both replies take 8 bytes.
    ''' </summary>
    Private Function WriteRegisters(ByVal code As Integer, ByVal ParamArray words() As Integer) As Boolean
        Dim pdu As New List(Of Byte)
        If words.Length = 1 Then
            pdu.AddRange(New Byte() {6, HiByte(code), LoByte(code)})
        Else
            pdu.AddRange(New Byte() {16, HiByte(code), LoByte(code), 0, CByte(words.Length), CByte(2 * words.Length)})
        End If
        For Each w As Integer In words
            pdu.Add(HiByte(w))
            pdu.Add(LoByte(w))
        Next
        Return Transact(pdu.ToArray(), 8, Nothing)
    End Function

    ''' <summary>
    ''' Sends pdu to the slave and waits for a reply of replyLength bytes (5 for an exception
    ''' reply). Checks CRC, slave address and function, then the byte count of a read or the
    ''' address and value/quantity echoed by a write.
    ''' </summary>
    Private Function Transact(ByVal pdu() As Byte, ByVal replyLength As Integer, ByRef reply() As Byte) As Boolean
        Try
            If MainComPort Is Nothing OrElse Not MainComPort.IsOpen Then Return False
            Dim frame(pdu.Length + 2) As Byte
            frame(0) = SlaveAddress
            pdu.CopyTo(frame, 1)
            Dim crc As Integer = Crc16(frame, pdu.Length + 1)
            frame(pdu.Length + 1) = LoByte(crc)
            frame(pdu.Length + 2) = HiByte(crc)
            MainComPort.DiscardInBuffer()
            MainComPort.Write(frame, 0, frame.Length)

            Dim buf(replyLength - 1) As Byte
            Dim n As Integer = 0
            While n < replyLength
                ' Read throws TimeoutException when nothing comes within ReadTimeout.
                n += MainComPort.Read(buf, n, replyLength - n)
                If n >= 2 AndAlso buf(1) = (pdu(0) Or &H80) Then replyLength = 5
            End While

            If Crc16(buf, n - 2) <> (buf(n - 2) Or (CInt(buf(n - 1)) << 8)) Then Return False
            If buf(0) <> SlaveAddress OrElse buf(1) <> pdu(0) Then Return False
            If pdu(0) = 3 Then
                If buf(2) <> 2 * pdu(4) Then Return False
            Else
                For i As Integer = 1 To 4
                    If buf(i + 1) <> pdu(i) Then Return False
                Next
            End If
            reply = buf
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' CRC-16/MODBUS (initial value &amp;HFFFF, reflected polynomial &amp;HA001) of the first
    ''' length bytes; it is sent low byte first.
    ''' </summary>
    Private Function Crc16(ByVal data() As Byte, ByVal length As Integer) As Integer
        Dim crc As Integer = &HFFFF
        For i As Integer = 0 To length - 1
            crc = crc Xor data(i)
            For b As Integer = 1 To 8
                crc = If((crc And 1) <> 0, (crc >> 1) Xor &HA001, crc >> 1)
            Next
        Next
        Return crc
    End Function

    Private Function HiByte(ByVal w As Integer) As Byte
        Return CByte((w >> 8) And &HFF)
    End Function

    Private Function LoByte(ByVal w As Integer) As Byte
        Return CByte(w And &HFF)
    End Function

End Module
