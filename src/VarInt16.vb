' Holds one signed 16-bit setting with a register code for the Serial helpers and a modbus code
' that is only stored. FromStringFormat turns user text into a scaled integer and ToStringFormat
' turns it back into fixed-point text. Both convert temperatures when the model index is above
' d5050 and Fahrenheit is selected. Bits can be used as flags, and the value is saved to a binary
' file as four bytes.
Option Strict On
Option Explicit On

Public Class VarInt16
    Friend value As Integer
    Friend serialcode As Integer
    Friend modbuscode As Integer
    Public Sub New(ByVal serialcode As Integer, ByVal modbuscode As Integer, ByVal initvalue As Int32)
        Me.value = initvalue
        Me.serialcode = serialcode
        Me.modbuscode = modbuscode
    End Sub
    ''' <summary>
    ''' Parses text as fixed-point with ndec implied decimals. The fraction is padded with zeros,
    ''' cut to ndec digits and joined to the integer part. For example, "12.3" with ndec 2 gives
    ''' "12" and "30", so 1230. "7" gives 700, and ".5" with ndec 1 gives 5. Unparsable text becomes
    ''' 0, and the result is clamped to ±32767.
    ''' </summary>
    Friend Sub FromStringFormat(ByVal s As String, ByVal ndec As Integer)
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
        If valuedummy > 32767 Then valuedummy = 32767
        If valuedummy < -32767 Then valuedummy = -32767
        '
        Me.value = CInt(valuedummy)
        '
        If D5000ModelIndex > D5000Model.d5050 AndAlso TemperatureScaleSelected = TTemperatureScale.Fahrenheit Then
            Me.value = (CInt(FahrenheitToCelsius(Me.value)))
        End If
        '
    End Sub
    Friend Function ToStringFormat(ByVal ndec As Integer) As String
        Dim valueneg As Integer
        Dim valuedummy As Integer
        If D5000ModelIndex > D5000Model.d5050 And TemperatureScaleSelected = TTemperatureScale.Fahrenheit Then
            valuedummy = (CInt(CelsiusToFahrenheit(Me.value)))
        Else
            valuedummy = Me.value
        End If
        ' The sign is kept apart so that padding works on the magnitude. Value -5 with ndec 2 pads
        ' "5" to "005", splits it as "0.05" and yields "-0.05".
        valueneg = Math.Sign(valuedummy)
        valuedummy = Math.Abs(valuedummy)
        Dim stringdummy As String
        stringdummy = Convert.ToString(valuedummy)
        If ndec > 0 Then
            While stringdummy.Length < ndec + 1
                stringdummy = "0" & stringdummy
            End While
            stringdummy = Left(stringdummy, stringdummy.Length - ndec) & "." & Mid(stringdummy, stringdummy.Length - ndec + 1, ndec)
        End If
        If valueneg < 0 Then
            stringdummy = "-" & stringdummy
        End If
        Return stringdummy
    End Function
    Friend Function ToBooleanFlag(ByVal mask As Int16) As Boolean
        ' Returns True when value AND mask is positive; for example, value 6 and mask 4 give 4.
        If (Me.value And mask) > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    Friend Sub FromBooleanFlag(ByVal flag As Boolean, ByVal mask As Int16)
        If flag Then
            Me.value = Me.value Or mask
        Else
            ' Clears only the mask bits, so a negative value keeps its sign.
            Me.value = Me.value And Not mask
        End If
    End Sub
    Friend Function ReadFromSerial() As Boolean
        ' CShort needs value within the Int16 range. The local is copied back after the call, so
        ' whatever the serial helper leaves in it becomes the new value.
        Dim valueshort As Short = CShort(Me.value)
        ReadFromSerial = Serial.SerialReadInt16(Me.serialcode, valueshort)
        Me.value = valueshort
    End Function
    Friend Function WriteToSerial() As Boolean
        Dim valueshort As Short = CShort(Me.value)
        WriteToSerial = Serial.SerialWriteInt16(Me.serialcode, valueshort)
        Me.value = valueshort
    End Function
    Friend Sub ReadFromFile(ByVal br As System.IO.BinaryReader)
        Me.value = br.ReadInt32()
    End Sub
    Friend Sub WriteToFile(ByVal bw As System.IO.BinaryWriter)
        bw.Write(Me.value)
    End Sub
End Class
