''' <summary>
''' Holds a device's live readings and configuration as serial-backed variables, and draws the
''' configuration as a ruled two-column table on a Graphics surface. Print passes a running vertical
''' position by reference through two row helpers, so each row lands below the previous one.
''' ConfigData moves over serial in both directions and through a binary file, where reading and
''' writing visit the same ten fields in the same order. Each multi-field serial transfer stops at
''' the first variable that reports failure, leaving earlier fields already transferred.
''' </summary>
Public Class D5293Vars

    ''' <summary>
    ''' Measured values and status words refreshed by InputData.ReadFromSerial; Print does not draw
    ''' any of them.
    ''' </summary>
    Friend InputInfo As New InputData
    Friend OutputInfo As New OutputData
    ''' <summary>
    ''' The only nested group that Print renders and whose file methods actually read or write
    ''' fields.
    ''' </summary>
    Friend ConfigInfo As New ConfigData

    ''' <summary>
    ''' Draws one table row: a vertical tick at x = 100, a rule across x = 10 to 190 at the row's
    ''' bottom, the label at x = 20 and the value left-aligned from x = 130, then moves top down one
    ''' row height of 4.
    ''' </summary>
    Private Sub TextLinePrint(ByVal gr As Drawing.Graphics, ByVal font As Drawing.Font, ByVal label As String, ByVal text As String, ByRef top As Single)
        Dim sf As New Drawing.StringFormat
        Dim penTick As New Drawing.Pen(Drawing.Color.Black, 0.1)
        sf.Alignment = Drawing.StringAlignment.Near
        gr.DrawLine(penTick, 100, top, 100, top + 4)
        ' The rule is drawn at top + 4, exactly where the next row begins once top is advanced, so
        ' consecutive rows share one line.
        gr.DrawLine(penTick, 10, top + 4, 190, top + 4)
        gr.DrawString(label, font, Drawing.Brushes.Black, 20, top)
        gr.DrawString(text, font, Drawing.Brushes.Black, 130, top, sf)
        sf.Dispose()
        penTick.Dispose()
        ' Written back through ByRef, so the caller's position moves: a row started at 20 leaves
        ' top at 24.
        top += 4
    End Sub

    ''' <summary>
    ''' Same row geometry as TextLinePrint, but the value is a fixed word centred on x = 150 instead
    ''' of free text starting at x = 130.
    ''' </summary>
    Private Sub FlagLinePrint(ByVal gr As Drawing.Graphics, ByVal font As Drawing.Font, ByVal label As String, ByVal flag As Boolean, ByRef top As Single)
        Dim sf As New Drawing.StringFormat
        Dim penTick As New Drawing.Pen(Drawing.Color.Black, 0.1)
        Dim text As String
        sf.Alignment = Drawing.StringAlignment.Center
        gr.DrawLine(penTick, 100, top, 100, top + 4)
        gr.DrawLine(penTick, 10, top + 4, 190, top + 4)
        gr.DrawString(label, font, Drawing.Brushes.Black, 20, top)
        ' A False flag prints Inactive; there is no third state.
        If flag Then
            text = "Active"
        Else
            text = "Inactive"
        End If
        gr.DrawString(text, font, Drawing.Brushes.Black, 150, top, sf)
        sf.Dispose()
        penTick.Dispose()
        top += 4
    End Sub


    ''' <summary>
    ''' Because top is ByVal, only Print's own copy advances; its 16 rows move it by 64, e.g. from
    ''' 30 to 94, and that end position is not returned to the caller.
    ''' </summary>
    Friend Sub Print(ByVal gr As Drawing.Graphics, ByVal font As Drawing.Font, ByVal top As Single)
        ' Empty label and text draw only the tick and rule, giving a blank ruled row as a spacer;
        ' the same call separates the values from the monitor flags below.
        TextLinePrint(gr, font, "", "", top)
        TextLinePrint(gr, font, "Module Tag", ConfigInfo.tag.value, top)
        ' The ToStringFormat argument differs by quantity: 1 for voltages, 3 for currents, 0 for
        ' both resistance kinds.
        TextLinePrint(gr, font, "Line Voltage Nominal (V)", ConfigInfo.linevoltagenom.ToStringFormat(1), top)
        TextLinePrint(gr, font, "Line Voltage Limits (V)", ConfigInfo.linevoltagelim.ToStringFormat(1), top)
        TextLinePrint(gr, font, "Load Current Nominal (A)", ConfigInfo.loadcurrentnom.ToStringFormat(3), top)
        TextLinePrint(gr, font, "Load Current Limits (A)", ConfigInfo.loadcurrentlim.ToStringFormat(3), top)
        TextLinePrint(gr, font, "Load Resistance Nominal (Ohm)", ConfigInfo.loadresnom.ToStringFormat(0), top)
        TextLinePrint(gr, font, "Load Resistance Limits (Ohm)", ConfigInfo.loadreslim.ToStringFormat(0), top)
        TextLinePrint(gr, font, "Isolation Resistance Nominal (kOhm)", ConfigInfo.isoresnom.ToStringFormat(0), top)
        TextLinePrint(gr, font, "Isolation Resistance Limits (kOhm)", ConfigInfo.isoreslim.ToStringFormat(0), top)
        TextLinePrint(gr, font, "", "", top)

        ' The arguments 1, 2, 4, 8 and 16 are successive powers of two, one per monitor, all taken
        ' from the same faultmask value.
        FlagLinePrint(gr, font, "Line Voltage Monitor", ConfigInfo.faultmask.ToBooleanFlag(1), top)
        FlagLinePrint(gr, font, "Load Current Monitor", ConfigInfo.faultmask.ToBooleanFlag(2), top)
        FlagLinePrint(gr, font, "Load Resistance Monitor", ConfigInfo.faultmask.ToBooleanFlag(4), top)
        FlagLinePrint(gr, font, "Isolation Resistance Monitor", ConfigInfo.faultmask.ToBooleanFlag(8), top)
        FlagLinePrint(gr, font, "Coil Short Monitor", ConfigInfo.faultmask.ToBooleanFlag(16), top)
    End Sub

    Friend Class InputData
        Friend linevoltage As New VarInt16(64, 64, 0)
        Friend loadcurrent As New VarInt16(65, 65, 0)
        Friend lineresistance As New VarInt16(66, 66, 0)
        Friend isolationres As New VarInt16(67, 67, 0)
        Friend driverstatus As New VarInt16(68, 68, 0)
        Friend coilstatus As New VarInt16(69, 69, 0)
        Friend ResTimeConst As New VarInt16(70, 70, 0)
        Friend faultstatus As New VarInt16(226, 226, 0)
        Friend ModbusErrors As New VarInt16(501, 501, 0)
        Friend HeadErrors As New VarInt16(500, 500, 0)

        ''' <summary>
        ''' Reads in a fixed order that differs from declaration order, with ResTimeConst last; on
        ''' the first failure it returns False, so fields before it hold fresh values and the rest
        ''' keep older ones.
        ''' </summary>
        Friend Function ReadFromSerial() As Boolean
            If Not linevoltage.ReadFromSerial Then Return False
            If Not loadcurrent.ReadFromSerial Then Return False
            If Not lineresistance.ReadFromSerial Then Return False
            If Not isolationres.ReadFromSerial Then Return False
            If Not driverstatus.ReadFromSerial Then Return False
            If Not coilstatus.ReadFromSerial Then Return False
            If Not faultstatus.ReadFromSerial Then Return False
            If Not ModbusErrors.ReadFromSerial Then Return False
            If Not HeadErrors.ReadFromSerial Then Return False
            If Not ResTimeConst.ReadFromSerial Then Return False
            Return True
        End Function

        Friend Function WriteToSerial() As Boolean
            Return True
        End Function

        Friend Function ReadFromFile(ByVal br As System.IO.BinaryReader) As Boolean
            Return True
        End Function

        Friend Function WriteToFile(ByVal bw As System.IO.BinaryWriter) As Boolean
            Return True
        End Function
    End Class

    Friend Class OutputData
        Public Function ReadFromSerial() As Boolean
            Return True
        End Function

        Public Function WriteSerial() As Boolean
            Return True
        End Function

        Friend Function ReadFromFile(ByVal br As System.IO.BinaryReader) As Boolean
            Return True
        End Function

        Friend Function WriteToFile(ByVal bw As System.IO.BinaryWriter) As Boolean
            Return True
        End Function
    End Class

    ''' <summary>
    ''' Nominal values and limits come in matched pairs per quantity, alongside the fault mask, the
    ''' tag and ResTimeSet.
    ''' </summary>
    Friend Class ConfigData
        Friend linevoltagenom As New VarInt16(96, 96, 0)
        Friend loadcurrentnom As New VarInt16(97, 97, 0)
        Friend loadresnom As New VarInt16(98, 98, 0)
        Friend isoresnom As New VarInt16(99, 99, 0)
        Friend linevoltagelim As New VarInt16(100, 100, 0)
        Friend loadcurrentlim As New VarInt16(101, 101, 0)
        Friend loadreslim As New VarInt16(102, 102, 0)
        Friend isoreslim As New VarInt16(103, 103, 0)
        Friend faultmask As New VarInt16(224, 224, 0)
        Friend tag As New VarTag(548, 548, "")
        Friend ResTimeSet As New VarInt16(320, 320, 0)

        ''' <summary>
        ''' Short-circuits like InputData.ReadFromSerial, so a False result can leave the
        ''' configuration partly updated.
        ''' </summary>
        Public Function ReadFromSerial() As Boolean
            If Not linevoltagenom.ReadFromSerial Then Return False
            If Not loadcurrentnom.ReadFromSerial Then Return False
            If Not loadresnom.ReadFromSerial Then Return False
            If Not isoresnom.ReadFromSerial Then Return False
            If Not linevoltagelim.ReadFromSerial Then Return False
            If Not loadcurrentlim.ReadFromSerial Then Return False
            If Not loadreslim.ReadFromSerial Then Return False
            If Not isoreslim.ReadFromSerial Then Return False
            If Not faultmask.ReadFromSerial Then Return False
            If Not tag.ReadFromSerial Then Return False
            If Not ResTimeSet.ReadFromSerial Then Return False
            Return True
        End Function

        ''' <summary>
        ''' Writes field by field and stops at the first failure, so the device may end up holding a
        ''' mix of new and old settings.
        ''' </summary>
        Public Function WriteToSerial() As Boolean
            If Not linevoltagenom.WriteToSerial Then Return False
            If Not loadcurrentnom.WriteToSerial Then Return False
            If Not loadresnom.WriteToSerial Then Return False
            If Not isoresnom.WriteToSerial Then Return False
            If Not linevoltagelim.WriteToSerial Then Return False
            If Not loadcurrentlim.WriteToSerial Then Return False
            If Not loadreslim.WriteToSerial Then Return False
            If Not isoreslim.WriteToSerial Then Return False
            If Not faultmask.WriteToSerial Then Return False
            If Not tag.WriteToSerial Then Return False
            If Not ResTimeSet.WriteToSerial Then Return False
            Return True
        End Function

        ''' <summary>
        ''' Must consume fields in exactly the order WriteToFile emits them. ResTimeSet is not part
        ''' of the file record and is moved only over serial. The per-field calls' results are
        ''' ignored, so only an exception signals failure.
        ''' </summary>
        Friend Function ReadFromFile(ByVal br As System.IO.BinaryReader) As Boolean
            Try
                linevoltagenom.ReadFromFile(br)
                loadcurrentnom.ReadFromFile(br)
                loadresnom.ReadFromFile(br)
                isoresnom.ReadFromFile(br)
                linevoltagelim.ReadFromFile(br)
                loadcurrentlim.ReadFromFile(br)
                loadreslim.ReadFromFile(br)
                isoreslim.ReadFromFile(br)
                faultmask.ReadFromFile(br)
                tag.ReadFromFile(br)
            Catch ex As Exception
                Return False
            End Try
            Return True
        End Function

        ''' <summary>
        ''' Emits ten fields in the sequence ReadFromFile expects. An exception returns False after
        ''' a partial record may already have been written.
        ''' </summary>
        Friend Function WriteToFile(ByVal bw As System.IO.BinaryWriter) As Boolean
            Try
                linevoltagenom.WriteToFile(bw)
                loadcurrentnom.WriteToFile(bw)
                loadresnom.WriteToFile(bw)
                isoresnom.WriteToFile(bw)
                linevoltagelim.WriteToFile(bw)
                loadcurrentlim.WriteToFile(bw)
                loadreslim.WriteToFile(bw)
                isoreslim.WriteToFile(bw)
                faultmask.WriteToFile(bw)
                tag.WriteToFile(bw)
            Catch ex As Exception
                Return False
            End Try
            Return True
        End Function
    End Class

End Class
