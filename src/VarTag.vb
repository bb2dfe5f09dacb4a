' Holds a text tag that is sent over the serial link as a fixed 16-character field and saved to a
' file as a length-prefixed string.
Option Strict On
Option Explicit On

Public Class VarTag
    Friend value As String
    Friend serialcode As Integer
    Friend modbuscode As Integer
    Public Sub New(ByVal serialcode As Integer, ByVal modbuscode As Integer, ByVal initvalue As String)
        Me.value = initvalue
        Me.serialcode = serialcode
        Me.modbuscode = modbuscode
    End Sub
    Friend Function ReadFromSerial() As Boolean
        Dim s As String = ""
        ' On failure, value is left unchanged. On success, the spaces around the fixed-width field
        ' are trimmed.
        If Not Serial.SerialReadStr(Me.serialcode, s) Then
            Return False
        Else
            Me.value = Trim(s)
            Return True
        End If
    End Function
    Friend Function WriteToSerial() As Boolean
        ' Padding and then cutting gives exactly 16 characters. "ABC" is sent with 13 trailing
        ' spaces, and longer tags lose everything past the sixteenth character.
        Dim s As String = Me.value & Space(20)
        s = s.Substring(0, 16)
        If Not Serial.SerialWriteStr(Me.serialcode, s) Then
            Return False
        Else
            Return True
        End If
    End Function
    Friend Sub ReadFromFile(ByVal br As System.IO.BinaryReader)
        Me.value = br.ReadString()
    End Sub
    Friend Sub WriteToFile(ByVal bw As System.IO.BinaryWriter)
        bw.Write(Me.value)
    End Sub
End Class
