' Holds a signed 32-bit setting in a Long with a register code for the Serial helpers and a stored
' modbus code. Text is handled as fixed-point with separate display and scaling decimal counts.
' Parsing also checks ChangeTemperatureScale to decide how the entered number is converted. The
' value goes over the serial link as an Integer and is saved to a file as eight bytes.
Option Strict On
Option Explicit On

Public Class VarInt32Test
    Friend value As Long
    Friend serialcode As Integer
    Friend modbuscode As Integer
    Public Sub New(ByVal serialcode As Integer, ByVal modbuscode As Integer, ByVal initvalue As Long)
        Me.value = initvalue
        Me.serialcode = serialcode
        Me.modbuscode = modbuscode
    End Sub
    ''' <summary>
    ''' Parses with ndec_display decimals, then scales by 10^ndec_insert. For example, "2,5" with
    ''' display 1 and insert 0 gives 25. Unparsable text becomes 0 through the catch, and the result
    ''' is clamped to the Int32 range.
    ''' </summary>
    Friend Sub FromStringFormat(ByVal s As String, ByVal ndec_insert As Integer, ByVal ndec_display As Integer, ByVal far As Boolean)
        Dim valuedummy As Long
        Try
            s = Replace(s, ",", ".")
            Dim values As String() = Split(s, ".")
            '
            If values(0) = "" Then values(0) = "0"
            If values.Length > 1 Then
                '
                values(1) = values(1) & "000000000000"
                values(1) = Mid(values(1), 1, ndec_display)
                s = values(0) & values(1)
            Else
                '
                s = values(0)
                For i As Integer = 0 To ndec_display - 1
                    s &= "0"
                Next i
                '
            End If
            valuedummy = Convert.ToInt64(s)
            valuedummy = CLng(valuedummy * Math.Pow(10, ndec_insert))
            '
        Catch ex As Exception
            valuedummy = 0
        End Try
        '
        If valuedummy > 2147483647 Then valuedummy = 2147483647
        If valuedummy < -2147483648 Then valuedummy = -2147483648
        '
        Me.value = valuedummy
        ' Branch order matters here. While ChangeTemperatureScale is set, a Fahrenheit selection
        ' keeps the parsed number as it is, and a Celsius selection converts it through
        ' FahrenheitToCelsius whatever far says. far is only checked when ChangeTemperatureScale
        ' is off.
        If ChangeTemperatureScale And TemperatureScaleSelected = TTemperatureScale.Fahrenheit Then
            Me.value = Me.value
        ElseIf ChangeTemperatureScale And TemperatureScaleSelected = TTemperatureScale.Celsius Then
            Me.value = CLng(FahrenheitToCelsius(Me.value))
        ElseIf TemperatureScaleSelected = TTemperatureScale.Fahrenheit And far = True Then
            Me.value = CLng(FahrenheitToCelsius(Me.value))
        End If
        '
    End Sub
    Friend Function ToStringFormat(ByVal ndec_remove As Integer, ByVal ndec_display As Integer, ByVal far As Boolean) As String
        Dim valueneg As Long
        Dim valuedummy As Long
        If TemperatureScaleSelected = TTemperatureScale.Fahrenheit And far = True Then
            valuedummy = CLng(CelsiusToFahrenheit(Me.value))
        Else
            valuedummy = Me.value
        End If
        ' Removes ndec_remove scaling digits with half-to-even rounding. It then puts a point
        ' before the last ndec_display digits, padding with leading zeros; 7 with display 2
        ' becomes "0.07".
        valuedummy = CLng(Math.Round(valuedummy / Math.Pow(10, ndec_remove)))
        valueneg = Math.Sign(valuedummy)
        valuedummy = Math.Abs(valuedummy)
        Dim stringdummy As String
        stringdummy = Convert.ToString(valuedummy)
        If ndec_display > 0 Then
            While stringdummy.Length < ndec_display + 1
                stringdummy = "0" & stringdummy
            End While
            stringdummy = Left(stringdummy, stringdummy.Length - ndec_display) & "." & Mid(stringdummy, stringdummy.Length - ndec_display + 1, ndec_display)
        End If
        If valueneg < 0 Then
            stringdummy = "-" & stringdummy
        End If
        Return stringdummy
    End Function
    Friend Function ReadFromSerial() As Boolean
        ' CInt needs value within the Int32 range, which the clamp in FromStringFormat provides.
        ' The local is copied back afterwards, so the serial helper's result replaces value.
        Dim valueInteger As Integer = CInt(Me.value)
        ReadFromSerial = Serial.SerialReadInt32(Me.serialcode, valueInteger)
        Me.value = valueInteger
    End Function
    Friend Function WriteToSerial() As Boolean
        Dim valueInteger As Integer = CInt(Me.value)
        WriteToSerial = Serial.SerialWriteInt32(Me.serialcode, valueInteger)
        Me.value = valueInteger
    End Function
    Friend Sub ReadFromFile(ByVal br As System.IO.BinaryReader)
        Me.value = br.ReadInt64()
    End Sub
    Friend Sub WriteToFile(ByVal bw As System.IO.BinaryWriter)
        bw.Write(Me.value)
    End Sub
End Class
