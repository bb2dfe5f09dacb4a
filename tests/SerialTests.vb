' The Modbus link through the real Serial module, and the rules the module jobs rest on: number
' checks, °C/°F conversion and the .cfg layout.
<Collection("App")>
Public Class SerialTests

    ''' <summary>CRC-16/MODBUS, to build replies the way a module does.</summary>
    Private Shared Function Crc(ByVal b() As Byte, ByVal n As Integer) As Integer
        ' Starts from all ones; each byte is XORed in and shifted out bit by bit, XORing in &HA001
        ' whenever a 1 bit drops off the bottom.
        Dim c As Integer = &HFFFF
        For i As Integer = 0 To n - 1
            c = c Xor b(i)
            For k As Integer = 1 To 8
                c = If((c And 1) <> 0, (c >> 1) Xor &HA001, c >> 1)
            Next
        Next
        Return c
    End Function

    ''' <summary>
    ''' These libc calls let the test own a pseudo-terminal: the program opens the slave path that
    ''' ptsname returns, and the test reads and writes the master side.
    ''' </summary>
    Private Declare Function posix_openpt Lib "libc" (ByVal flags As Integer) As Integer
    Private Declare Function grantpt Lib "libc" (ByVal fd As Integer) As Integer
    Private Declare Function unlockpt Lib "libc" (ByVal fd As Integer) As Integer
    Private Declare Function ptsname Lib "libc" (ByVal fd As Integer) As IntPtr
    Private Declare Function c_read Lib "libc" Alias "read" (ByVal fd As Integer, ByVal buf() As Byte, ByVal count As IntPtr) As IntPtr
    Private Declare Function c_write Lib "libc" Alias "write" (ByVal fd As Integer, ByVal buf() As Byte, ByVal count As IntPtr) As IntPtr
    Private Declare Function c_close Lib "libc" Alias "close" (ByVal fd As Integer) As Integer

    ''' <summary>Takes one 8-byte request off the master side of the test's pty.</summary>
    Private Shared Sub ReadRequest(ByVal master As Integer)
        ' One byte per read, eight reads take exactly one read request: address, function, two
        ' address bytes, two count bytes and the CRC.
        Dim b(0) As Byte
        For i = 1 To 8
            c_read(master, b, New IntPtr(1))
        Next
    End Sub

    ''' <summary>
    ''' The program's port on a pseudo-terminal of the test's own: the test plays the module on
    ''' the master side, silent first, then with a good reply and the same reply one CRC bit off.
    ''' The exception reply comes from the stand-in.
    ''' </summary>
    <Fact, Trait("Run", "first")>
    Public Sub TimeOutBadCrcAndExceptionReplyEachGiveFalse()
        Dim master = posix_openpt(&H102)                   ' O_RDWR | O_NOCTTY
        ' Granting and unlocking must both succeed before the slave side can be opened by its
        ' path.
        Assert.True(master >= 0 AndAlso grantpt(master) = 0 AndAlso unlockpt(master) = 0)
        Try
            Serial.OpenComPort(MainComPort, Runtime.InteropServices.Marshal.PtrToStringAnsi(ptsname(master)))
            Assert.True(MainComPort.IsOpen)
            Dim v As Short = 0
            Assert.False(Serial.SerialReadInt16(73, v))     ' nobody answers
            ' The timed-out request is still waiting on the master side; draining it makes the
            ' next responder read the next request.
            ReadRequest(master)
            For Each flip In {0, 1}
                ' The reply comes from another task because SerialReadInt16 blocks the test thread
                ' until an answer or its timeout.
                Dim t = Threading.Tasks.Task.Run(Sub()
                                                     ReadRequest(master)
                                                     ' Bytes 3 and 4 carry the register high byte first,
                                                     ' so 0 and 215 give the 215 checked below; the CRC
                                                     ' of the first five bytes goes in low byte first.
                                                     Dim rep() As Byte = {1, 3, 2, 0, 215, 0, 0}
                                                     Dim c = Crc(rep, 5) Xor flip
                                                     rep(5) = CByte(c And &HFF) : rep(6) = CByte(c >> 8)
                                                     c_write(master, rep, New IntPtr(7))
                                                 End Sub)
                v = 0
                Dim ok = Serial.SerialReadInt16(73, v)
                ' The responder must finish within 2 s, so each pass consumes exactly one request.
                Assert.True(t.Wait(2000))
                Assert.Equal(flip = 0, ok)                  ' a good reply passes, one CRC bit off fails
                If flip = 0 Then Assert.Equal(215S, v)
            Next
        Finally
            Serial.CloseComPort(MainComPort)
            c_close(master)
        End Try

        StandIn.Start(4)
        Serial.OpenComPort(MainComPort, StandIn.Port)
        Dim u As Short
        ' Register 1 reads back 4, the model passed to StandIn.Start.
        Assert.True(Serial.SerialReadInt16(1, u))
        Assert.Equal(4S, u)
        Assert.False(Serial.SerialReadInt16(2000, u))        ' exception 02: address outside the map
        Serial.CloseComPort(MainComPort)
        StandIn.Stop()
    End Sub

    <Fact, Trait("Run", "first")>
    Public Sub EachValueTypeMakesTheRoundTripThroughTheModule()
        StandIn.Start(4, "71:32=-1250")
        Serial.OpenComPort(MainComPort, StandIn.Port)
        Try
            Assert.True(New VarInt16(600, 600, -1234).WriteToSerial())
            Assert.True(New VarUInt16(601, 601, 65000).WriteToSerial())
            Assert.True(New VarInt32Test(602, 602, -123456789).WriteToSerial())
            Assert.True(New VarTag(610, 610, "TT-101 A").WriteToSerial())
            Dim i16 As New VarInt16(600, 600, 0), u16 As New VarUInt16(601, 601, 0), i32 As New VarInt32Test(602, 602, 0)
            Dim tag As New VarTag(610, 610, ""), head As New VarInt32Test(71, 71, 0), low As New VarUInt16(602, 602, 0)
            ' And, not AndAlso, runs every read even when an earlier one fails, so all values are
            ' fetched before the checks.
            Assert.True(i16.ReadFromSerial() And u16.ReadFromSerial() And i32.ReadFromSerial() And tag.ReadFromSerial() And head.ReadFromSerial() And low.ReadFromSerial())
            Assert.Equal(-1234, i16.value)
            Assert.Equal(65000, u16.value)
            Assert.Equal(-123456789L, i32.value)
            Assert.Equal(-123456789 And &HFFFF, low.value)   ' low word first
            Assert.Equal("TT-101 A", tag.value)
            Assert.Equal(-1250L, head.value)                 ' as the module presets a 32-bit reading
        Finally
            Serial.CloseComPort(MainComPort)
            StandIn.Stop()
        End Try
    End Sub

    <Fact, Trait("Run", "first")>
    Public Sub NumberChecksResetClampOrAccept()
        Dim s = "12a"
        ' Text that is no number is reset to the default 25 and reported as False.
        Assert.False(Txt_Box_Parser(s, 0, 500, 25, True))
        Assert.Equal("25", s)
        ' Out-of-range numbers are clamped to the nearest limit, 600 to 500 and -3 to 0, and still
        ' report False.
        s = "600" : Assert.False(Txt_Box_Parser(s, 0, 500, 25, True)) : Assert.Equal("500", s)
        s = "-3" : Assert.False(Txt_Box_Parser(s, 0, 500, 25, True)) : Assert.Equal("0", s)
        s = "3,5" : Assert.True(Txt_Box_Parser(s, 0, 500, 25, True)) : Assert.Equal("3.5", s)
        Dim seen = Dialogs.Seen.Count
        Dialogs.Expect("OK")
        ' With the last argument False the check shows a message, answered by the queued OK; only
        ' dialogs after the saved count are searched.
        s = "x" : Txt_Box_Parser(s, 0, 500, 25, False)
        Assert.Contains(Dialogs.Seen.Skip(seen), Function(d) d.Contains("Only numeric values are permitted"))
        For Each ok In {"-1.5", "+7", "0,25", "42"}
            Assert.True(IsNumber(ok), ok)
        Next
        ' A sign or separator needs digits around it, and exponents, spaces and a second separator
        ' are refused.
        For Each bad In {"", "-", ".5", "5.", "1.2.3", "1,2.3", "1e3", " 1", "1 000"}
            Assert.False(IsNumber(bad), bad)
        Next
    End Sub

    <Fact, Trait("Run", "first")>
    Public Sub TemperaturesConvertOnlyForTemperatureFieldsOfModels3To5()
        ' Model and scale are globals, saved here and restored in Finally so later tests see them
        ' unchanged.
        Dim model = D5000ModelIndex, scale = TemperatureScaleSelected
        Try
            D5000ModelIndex = 4 : TemperatureScaleSelected = TTemperatureScale.Fahrenheit
            Dim cj As New VarInt16(0, 0, 1000)
            ' 1000 with one decimal is 100.0 °C, and 100 × 9/5 + 32 = 212.0 °F; reading "212.0"
            ' back stores 1000 again.
            Assert.Equal("212.0", cj.ToStringFormat(1))
            cj.FromStringFormat("212.0", 1)
            Assert.Equal(1000, cj.value)
            Dim thr As New VarInt32Test(0, 0, 1000)
            Assert.Equal("212.0", thr.ToStringFormat(0, 1, True))
            Assert.Equal("100.0", thr.ToStringFormat(0, 1, False))   ' a mV/Ω value is not converted
            ' 32 °F converts back to 0 °C, stored as 0.
            thr.FromStringFormat("32", 0, 1, True)
            Assert.Equal(0L, thr.value)
            TemperatureScaleSelected = TTemperatureScale.Celsius
            Assert.Equal("100.0", New VarInt16(0, 0, 1000).ToStringFormat(1))
            D5000ModelIndex = 1 : TemperatureScaleSelected = TTemperatureScale.Fahrenheit
            Assert.Equal("100.0", New VarInt16(0, 0, 1000).ToStringFormat(1))    ' D5293 volts
        Finally
            D5000ModelIndex = model : TemperatureScaleSelected = scale
        End Try
    End Sub
End Class
