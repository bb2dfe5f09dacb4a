''' <summary>
''' Two groups of VarUInt16 values, ModuleVars and ModbusVars, each transferred as a group over a
''' serial link and to or from a binary file. The serial methods call each value in turn and stop at
''' the first failure, so values after it are not transferred. The file methods read and write a
''' fixed sequence of values with no header or count, so each group's ReadFromFile must visit the
''' same members in the same order as its WriteToFile.
''' </summary>
Public Class ModuleVars
    Friend gmcode As New VarUInt16(0, 0, 1234)
    Friend instcode As New VarUInt16(1, 1, 0)
    Friend optcode As New VarUInt16(2, 2, 0)
    Friend hardcode As New VarUInt16(3, 3, 0)
    Friend softcode As New VarUInt16(4, 4, 0)

    Friend Function ReadSerial() As Boolean
        If gmcode.ReadFromSerial = False Then Return False
        If instcode.ReadFromSerial = False Then Return False
        If optcode.ReadFromSerial = False Then Return False
        If hardcode.ReadFromSerial = False Then Return False
        If softcode.ReadFromSerial = False Then Return False
        Return True
    End Function

    Friend Function WriteSerial() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Only instcode, optcode and hardcode are stored in the file, so gmcode and softcode are
    ''' untouched. Any exception yields False, and values already read before the failure are not
    ''' restored.
    ''' </summary>
    Public Function ReadFromFile(ByVal br As System.IO.BinaryReader) As Boolean
        Try
            instcode.ReadFromFile(br)
            optcode.ReadFromFile(br)
            hardcode.ReadFromFile(br)
        Catch ex As Exception
            Return False
        End Try

        Return True
    End Function

    Public Function WriteToFile(ByVal bw As System.IO.BinaryWriter) As Boolean
        Try
            instcode.WriteToFile(bw)
            optcode.WriteToFile(bw)
            hardcode.WriteToFile(bw)
        Catch ex As Exception
            Return False
        End Try

        Return True
    End Function
End Class

Public Class ModbusVars
    Friend address As VarUInt16 = New VarUInt16(16, 16, 1)
    Friend baudrate As VarUInt16 = New VarUInt16(17, 17, 3)
    Friend format As VarUInt16 = New VarUInt16(18, 18, 0)

    ''' <summary>
    ''' For example, if baudrate fails to read, False is returned and format is never read.
    ''' </summary>
    Public Function ReadSerial() As Boolean
        If address.ReadFromSerial = False Then Return False
        If baudrate.ReadFromSerial = False Then Return False
        If format.ReadFromSerial = False Then Return False
        Return True
    End Function

    ''' <summary>
    ''' Stops at the first failed write: a failed baudrate write returns False and leaves format
    ''' unsent.
    ''' </summary>
    Public Function WriteSerial() As Boolean
        If address.WriteToSerial = False Then Return False
        If baudrate.WriteToSerial = False Then Return False
        If format.WriteToSerial = False Then Return False
        Return True
    End Function

    ''' <summary>
    ''' Must mirror WriteToFile: address, then baudrate, then format.
    ''' </summary>
    Public Function ReadFromFile(ByVal br As System.IO.BinaryReader) As Boolean
        Try
            address.ReadFromFile(br)
            baudrate.ReadFromFile(br)
            format.ReadFromFile(br)
        Catch ex As Exception
            Return False
        End Try

        Return True
    End Function

    Public Function WriteToFile(ByVal bw As System.IO.BinaryWriter) As Boolean
        Try
            address.WriteToFile(bw)
            baudrate.WriteToFile(bw)
            format.WriteToFile(bw)
        Catch ex As Exception
            Return False
        End Try

        Return True
    End Function
End Class
