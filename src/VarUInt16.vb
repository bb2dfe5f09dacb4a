' Holds an unsigned 16-bit setting in a UInt32 with a register code for the Serial helpers and a
' stored modbus code. Text is parsed into a scaled number limited to 0–65535 and formatted back
' without a sign. Bits can be used as flags, and the value is saved to a file as four bytes.
Option Strict On
Option Explicit On

Public Class VarUInt16
    Friend value As UInt32
    Friend serialcode As Integer
    Friend modbuscode As Integer
    Public Sub New(ByVal serialcode As Integer, ByVal modbuscode As Integer, ByVal initvalue As Int32)
        Me.value = CUInt(initvalue)
        Me.serialcode = serialcode
        Me.modbuscode = modbuscode
    End Sub
    Friend Sub FromStringFormat(ByVal s As String, ByVal ndec As Integer, ByVal far As Boolean)
        Dim valuedummy As Long
        Try
            s = Replace(s, ",", ".")
            Dim values As String() = Split(s, ".")
            '
            If values(0) = "" Then values(0) = "0"
            If values.Length > 1 Then
                '
                values(1) = values(1) & "000000000000"
                values(1) = Mid(values(1), 1, ndec)
                s = values(0) & values(1)
                '
            Else
                '
                s = values(0)
                For i As Integer = 0 To ndec - 1
                    s &= "0"
                Next i
                '
            End If
            valuedummy = Convert.ToInt64(s)
            '
        Catch ex As Exception
            valuedummy = 0
        End Try
        '
        If valuedummy > 65535 Then valuedummy = 65535
        If valuedummy < 0 Then valuedummy = 0
        '
        Me.value = CUInt(valuedummy)
        '
        If TemperatureScaleSelected = TTemperatureScale.Fahrenheit And far = True Then
            ' Math.Max stops a conversion result below zero from reaching CUInt, so such
            ' temperatures are stored as 0.
            Me.value = CUInt(Math.Max(0, FahrenheitToCelsius(Me.value)))
        End If
        '
    End Sub
    Friend Function ToStringFormat(ByVal ndec As Integer) As String
        ' The value is never negative here, so no sign handling is needed. 5 with ndec 2 is padded
        ' to "005" and shown as "0.05".
        Dim valuedummy As Integer = CInt(Me.value)
        Dim stringdummy As String = Convert.ToString(valuedummy)
        '
        If ndec > 0 Then
            While stringdummy.Length < ndec + 1
                stringdummy = "0" & stringdummy
            End While
            stringdummy = Left(stringdummy, stringdummy.Length - ndec) & "." & Mid(stringdummy, stringdummy.Length - ndec + 1, ndec)
        End If
        ToStringFormat = stringdummy
    End Function
    Friend Function ToBooleanFlag(ByVal mask As Int16) As Boolean
        If (Me.value And mask) > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    Friend Sub FromBooleanFlag(ByVal flag As Boolean, ByVal mask As Int16)
        If flag Then
            Me.value = CUInt(Me.value Or mask)
        Else
            ' Subtracting the mask from &HFFFF gives its 16-bit complement, so mask 4 yields 65531
            ' and clears bit 2. Any bits above bit 15 are cleared as well.
            Me.value = CUInt((Me.value) And (&HFFFF - mask))
        End If
    End Sub
    Friend Function ReadFromSerial() As Boolean
        ' CUShort needs value to be at most 65535. The local is copied back after the call, so the
        ' serial helper's result replaces value.
        Dim valueshort As UInt16 = CUShort(Me.value)
        ReadFromSerial = Serial.SerialReadUInt16(Me.serialcode, valueshort)
        Me.value = valueshort
    End Function
    Friend Function WriteToSerial() As Boolean
        Dim valueshort As UInt16 = CUShort(Me.value)
        WriteToSerial = Serial.SerialWriteUInt16(Me.serialcode, valueshort)
        Me.value = valueshort
    End Function
    Friend Sub ReadFromFile(ByVal br As System.IO.BinaryReader)
        ' Reads back the four bytes that WriteToFile writes for the UInt32 as an Int32, then
        ' converts them.
        Me.value = CUInt(br.ReadInt32())
    End Sub
    Friend Sub WriteToFile(ByVal bw As System.IO.BinaryWriter)
        bw.Write(Me.value)
    End Sub
End Class
