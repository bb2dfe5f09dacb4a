' Holds a signed 32-bit quantity in a Long and converts it to and from two 16-bit words,
' fixed-point text and a binary file. Parsing and formatting take separate counts for displayed
' decimals and for extra scaling. They convert through the Fahrenheit helpers when far is set and
' Fahrenheit is selected.
Option Strict On
Option Explicit On

Public Class VarInt32
	Friend value As Long
	Public Sub New(ByVal initvalue As Int32)
		Me.value = initvalue
	End Sub
	Friend Sub Int32ToUInt16(ByRef UInt16Low As UInt16, ByRef UInt16High As UInt16)
		Dim valuedummy As Long
		' Negative values are shifted by 2^32 to their unsigned two's-complement form before
		' splitting. For example, -1 becomes 4294967295, giving low and high words of 65535 each.
		If Me.value < 0 Then
			valuedummy = CLng(4294967296.0# + Me.value)
		Else
			valuedummy = Me.value
		End If
		UInt16Low = CUShort(valuedummy And &HFFFFL)
		UInt16High = CUShort((valuedummy And CLng(&HFFFF0000)) >> 16)
	End Sub
	Friend Sub UInt16ToInt32(ByVal UInt16Low As UInt16, ByVal UInt16High As UInt16)
		Dim valuedummy As Long
		valuedummy = CLng(UInt16High * 65536.0# + UInt16Low)
		' Sums of 2^31 and above stand for negative numbers. High 65535 and low 65534 give
		' 4294967294, which becomes -2.
		If valuedummy >= 2147483648.0# Then
			valuedummy = CLng(valuedummy - 4294967296.0#)
		End If
		Me.value = valuedummy
	End Sub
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
				'
			Else
				'
				s = values(0)
				For i As Integer = 0 To ndec_display - 1
					s &= "0"
				Next i
				'
			End If
			valuedummy = Convert.ToInt64(s)
			' The parsed digits carry ndec_display decimals and are then scaled by 10^ndec_insert.
			' For example, "1.5" with display 1 and insert 2 gives 15, then 1500.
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
		'
		If TemperatureScaleSelected = TTemperatureScale.Fahrenheit And far = True Then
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
		' Math.Round rounds halves to even by default. With ndec_remove 2, the value 250 gives 2
		' and 1500 gives 15, which shows as "1.5" with ndec_display 1.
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
	Friend Sub ReadFromFile(ByVal br As System.IO.BinaryReader)
		' Reads the eight bytes that WriteToFile writes for the Long value.
		Me.value = br.ReadInt64()
	End Sub
	Friend Sub WriteToFile(ByVal bw As System.IO.BinaryWriter)
		bw.Write(Me.value)
	End Sub
End Class
