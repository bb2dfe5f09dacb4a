''' <summary>
''' Panel of models 1 and 2 (D5293S, D5294S): limit settings, live readings with graph, data
''' logger and a debug page.
''' </summary>
Public Class Pnl_5293

    ''' <summary>
    ''' Fault slots written by FormMain.GetControlColor: 0 supply voltage, 1 load current, 2 load
    ''' off resistance, 3 isolation resistance (the last four CSV columns).
    ''' </summary>
    Friend ArrFaults(3) As Integer

    ' True while the panel itself fills its controls, so no change is marked.
    Private Loading As Boolean
    ' Graph: one point list per reading and the time of the first point.
    Private GraphLists(3) As ZedGraph.RollingPointPairList
    Private GraphT0 As Date
    ' Data logger: CSV path ("" when none), start time, next row time, rows written.
    Private LogFile As String = ""
    Private LogT0 As Date
    Private NextRow As Double
    Private RowCount As Integer
    Private ScanRate As Double
    Private RecordingTime As Double

    ' Readings: reply captions used by GetControlColor, decimals and fault bit follow the index.
    Private ReadOnly FaultNames() As String = {"Supply Voltage", "Load Current", "Load Off Resistance", "Isolation Resistance"}
    Private ReadOnly ReadingDecimals() As Integer = {1, 3, 0, 0}

    Private Function ConfigBoxes() As CC_TextBox()
        Return {CC_LineVoltNom, CC_LineVoltLim, CC_LoadCurrNom, CC_LoadCurrLim, CC_LoadResNom, CC_LoadResLim, CC_IsoResNom, CC_IsoResLim, CC_ResTimeSet}
    End Function

    Private Function ConfigFields() As VarInt16()
        With D5293Info.ConfigInfo
            Return {.linevoltagenom, .linevoltagelim, .loadcurrentnom, .loadcurrentlim, .loadresnom, .loadreslim, .isoresnom, .isoreslim, .ResTimeSet}
        End With
    End Function

    ' Monitor checks in faultmask bit order (1, 2, 4, 8, 16).
    Private Function MonitorChecks() As CC_Check()
        Return {CC_MonLineVolt, CC_MonLoadCurr, CC_MonLoadRes, CC_MonIsoRes, CC_MonCoilShort}
    End Function

    Private Function Readings() As CC_TextBoxRO()
        Return {CC_LineVoltage, CC_LoadCurrent, CC_LoadOffRes, CC_IsolationRes}
    End Function

    Private Function ReadingFields() As VarInt16()
        With D5293Info.InputInfo
            Return {.linevoltage, .loadcurrent, .lineresistance, .isolationres}
        End With
    End Function

    ''' <summary>
    ''' One-time setup, called first in FormMain_Load: combo items, coil-short texts, debug page
    ''' hidden (TabArr item 2, shown again by pwd=Debug) and idle readings.
    ''' </summary>
    Friend Sub Load_5293()
        For i As Integer = 0 To 59
            If i <= 7 Then CBox_Days.Items.Add(CStr(i))
            If i <= 23 Then CBox_Hours.Items.Add(CStr(i))
            CBox_Min.Items.Add(CStr(i))
        Next
        CC_CoilShort._TextColors = {Color.White, Color.Red}
        CC_CoilShort._TextTexts = {"OK", "Short"}
        HideTabPageD5200(Tab_Debug)
        MeasuresShowIdle()
    End Sub

#Region "Configuration"

    ''' <summary>
    ''' Model defaults: no default values exist, so every setting and reading is zeroed.
    ''' </summary>
    Friend Sub VarsClear()
        For Each v As VarInt16 In ConfigFields()
            v.value = 0
        Next
        D5293Info.ConfigInfo.faultmask.value = 0
        D5293Info.ConfigInfo.tag.value = ""
        With D5293Info.InputInfo
            For Each v As VarInt16 In {.linevoltage, .loadcurrent, .lineresistance, .isolationres, .driverstatus, .coilstatus, .ResTimeConst, .faultstatus, .ModbusErrors, .HeadErrors}
                v.value = 0
            Next
        End With
        VarsToScreen()
        MeasuresShowIdle()
    End Sub

    Friend Sub VarsToScreen()
        Dim boxes As CC_TextBox() = ConfigBoxes(), fields As VarInt16() = ConfigFields(), checks As CC_Check() = MonitorChecks()
        Loading = True
        CC_Tag._Text = D5293Info.ConfigInfo.tag.value
        For i As Integer = 0 To boxes.Length - 1
            boxes(i)._Text = fields(i).ToStringFormat(boxes(i)._Decimals)
        Next
        For i As Integer = 0 To checks.Length - 1
            checks(i)._Checked = D5293Info.ConfigInfo.faultmask.ToBooleanFlag(CShort(1 << i))
        Next
        Loading = False
    End Sub

    ''' <summary>
    ''' Same decimals as the printed report; the tag is trimmed of the padding CC_TagTexBox adds.
    ''' </summary>
    Friend Sub VarsFromScreen()
        Dim boxes As CC_TextBox() = ConfigBoxes(), fields As VarInt16() = ConfigFields(), checks As CC_Check() = MonitorChecks()
        D5293Info.ConfigInfo.tag.value = Trim(CC_Tag._Text)
        For i As Integer = 0 To boxes.Length - 1
            fields(i).FromStringFormat(boxes(i)._Text, boxes(i)._Decimals)
        Next
        For i As Integer = 0 To checks.Length - 1
            D5293Info.ConfigInfo.faultmask.FromBooleanFlag(checks(i)._Checked, CShort(1 << i))
        Next
    End Sub

    Friend Function ConfigReadFromSerial() As Boolean
        Return D5293Info.ConfigInfo.ReadFromSerial()
    End Function

    Friend Function ConfigWriteToSerial() As Boolean
        Return D5293Info.ConfigInfo.WriteToSerial()
    End Function

    Private Sub OnAnyChange(ByVal sender As Object) Handles CC_Tag.AnyChange, CC_LineVoltNom.AnyChange, CC_LineVoltLim.AnyChange, _
            CC_LoadCurrNom.AnyChange, CC_LoadCurrLim.AnyChange, CC_LoadResNom.AnyChange, CC_LoadResLim.AnyChange, CC_IsoResNom.AnyChange, _
            CC_IsoResLim.AnyChange, CC_ResTimeSet.AnyChange, CC_MonLineVolt.AnyChange, CC_MonLoadCurr.AnyChange, CC_MonLoadRes.AnyChange, _
            CC_MonIsoRes.AnyChange, CC_MonCoilShort.AnyChange
        If Star And Not Loading Then
            FormMain.AnyChange = True
            FormMain.UpdateTitle()
        End If
    End Sub

#End Region

#Region "Measures"

    ''' <summary>
    ''' Empties the graph and restarts its time axis at the next point. Safe to repeat.
    ''' </summary>
    Friend Sub GraphD5200Inizialization()
        Dim gp As ZedGraph.GraphPane = Zg1.GraphPane
        Dim names() As String = {"Supply Voltage (V)", "Load Current (A)", "Load Off Res. (Ohm)", "Isolation Res. (kOhm)"}
        Dim colors() As Color = {Color.Blue, Color.Red, Color.Green, Color.DarkOrange}
        gp.CurveList.Clear()
        gp.YAxisList.Clear()
        gp.Y2AxisList.Clear()
        gp.Title.Text = "Measures"
        gp.XAxis.Title.Text = "Time [s]"
        For i As Integer = 0 To 3
            GraphLists(i) = New ZedGraph.RollingPointPairList(2400)
            Dim curve As ZedGraph.LineItem = gp.AddCurve(names(i), GraphLists(i), colors(i), ZedGraph.SymbolType.None)
            Dim ax As ZedGraph.Axis
            ' Magnitudes differ, so each reading gets its own axis: V and A left, Ohm and kOhm right.
            If i < 2 Then
                curve.YAxisIndex = gp.AddYAxis(names(i))
                ax = gp.YAxisList(curve.YAxisIndex)
            Else
                curve.IsY2Axis = True
                curve.YAxisIndex = gp.AddY2Axis(names(i))
                ax = gp.Y2AxisList(curve.YAxisIndex)
            End If
            ax.IsVisible = True
            ax.Color = colors(i)
            ax.Title.FontSpec.FontColor = colors(i)
            ax.Scale.FontSpec.FontColor = colors(i)
        Next
        GraphT0 = Date.MinValue
        gp.AxisChange()
        Zg1.Invalidate()
    End Sub

    ''' <summary>
    ''' Adds the readings just received as points at the seconds elapsed since the first point.
    ''' </summary>
    Friend Sub GraphCreation()
        Dim fields As VarInt16() = ReadingFields()
        If GraphT0 = Date.MinValue Then GraphT0 = Now
        Dim t As Double = (Now - GraphT0).TotalSeconds
        For i As Integer = 0 To 3
            GraphLists(i).Add(t, fields(i).value / 10 ^ ReadingDecimals(i))
        Next
        Zg1.GraphPane.AxisChange()
        Zg1.Invalidate()
    End Sub

    ''' <summary>
    ''' Shows the readings just received, a set fault bit (masks 1, 2, 4, 8 as in faultmask) in
    ''' red, the coil-short bit (16) and the debug registers; while logging, writes the due row.
    ''' </summary>
    Friend Sub Pnl_5293_Set_Elements()
        Dim boxes As CC_TextBoxRO() = Readings(), fields As VarInt16() = ReadingFields()
        With D5293Info.InputInfo
            For i As Integer = 0 To 3
                boxes(i)._Text = fields(i).ToStringFormat(ReadingDecimals(i))
                boxes(i)._TextBackColor = DirectCast(FormMain.GetControlColor(.faultstatus, 1 << i, FaultNames(i)), Color)
            Next
            CC_CoilShort._LabelIndex = If(.faultstatus.ToBooleanFlag(16), 1, 0)
            CC_ResTimeConst._Text = .ResTimeConst.ToStringFormat(0)
            CC_DriverStatus._Text = "0x" & Hex(.driverstatus.value And &HFFFF)
            CC_CoilStatus._Text = "0x" & Hex(.coilstatus.value And &HFFFF)
            CC_FaultStatus._Text = "0x" & Hex(.faultstatus.value And &HFFFF)
            CC_ModbusErrors._Text = .ModbusErrors.ToStringFormat(0)
            CC_HeadErrors._Text = .HeadErrors.ToStringFormat(0)
        End With
        If StartLoggerD5200 Then
            Dim t As Double = (Now - LogT0).TotalSeconds
            If t >= NextRow Then
                WriteRow(t)
                NextRow += ScanRate
            End If
            If t >= RecordingTime Then SaveData()
        End If
    End Sub

    ''' <summary>
    ''' "---" on white for every reading, faults cleared.
    ''' </summary>
    Friend Sub MeasuresShowIdle()
        For Each box As CC_TextBoxRO In Readings()
            box.ShowIdle()
        Next
        For Each box As CC_TextBoxRO In {CC_ResTimeConst, CC_DriverStatus, CC_CoilStatus, CC_FaultStatus, CC_ModbusErrors, CC_HeadErrors}
            box.ShowIdle()
        Next
        CC_CoilShort.ShowIdle()
        Array.Clear(ArrFaults, 0, ArrFaults.Length)
    End Sub

#End Region

#Region "Data Logger"

    ''' <summary>
    ''' Asks for the CSV (LoggerFileSaveAs) and starts the row clock.
    ''' </summary>
    Private Function OpenLog() As Boolean
        Dim csv As String = LoggerFileSaveAs()
        If csv = "" Then Return False
        LogFile = csv
        LogT0 = Now
        NextRow = 0
        RowCount = 0
        LB_LogStatus.Text = "Logging to " & LogFile
        Return True
    End Function

    ''' <summary>
    ''' Appends "t;V;A;Ohm;kOhm;faults 0-3" under the header's columns.
    ''' </summary>
    Private Sub WriteRow(ByVal t As Double)
        Dim row As String = t.ToString("0.0", System.Globalization.CultureInfo.InvariantCulture)
        Dim fields As VarInt16() = ReadingFields()
        For i As Integer = 0 To 3
            row &= ";" & fields(i).ToStringFormat(ReadingDecimals(i))
        Next
        For i As Integer = 0 To 3
            row &= ";" & ArrFaults(i)
        Next
        File.AppendAllText(LogFile, row & vbCrLf)
        RowCount += 1
        LB_LogStatus.Text = RowCount & " rows written to " & LogFile
    End Sub

    ''' <summary>
    ''' Ends the recording; the rows are already on disk.
    ''' </summary>
    Friend Sub SaveData()
        StartLoggerD5200 = False
        Btn_StartLogger.Text = "Start"
        LB_LogStatus.Text = "Recording ended: " & RowCount & " rows saved to " & LogFile
        LogFile = ""
    End Sub

    ''' <summary>
    ''' Start: choose the file, recording time and rate, and start the scan if it is off. Stop:
    ''' end the recording.
    ''' </summary>
    Private Sub Btn_StartLogger_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_StartLogger.Click
        If StartLoggerD5200 Then
            SaveData()
            Exit Sub
        End If
        If Not OpenLog() Then Exit Sub
        ScanRate = CDbl(CBox_ScanRate.Text)
        RecordingTime = CBox_Days.SelectedIndex * 86400 + CBox_Hours.SelectedIndex * 3600 + CBox_Min.SelectedIndex * 60
        StartLoggerD5200 = True
        Btn_StartLogger.Text = "Stop"
        If Not FormMain.TickTimer.Enabled Then
            If Not ReadModule Then FormComSetup.InitializeComPort()
            FormMain.TmStartStop()
        End If
    End Sub

    ''' <summary>
    ''' FormMain.TimerStop sets the text back to "Start" but leaves StartLoggerD5200 set; ending
    ''' the recording here keeps a later scan from appending to the old file.
    ''' </summary>
    Private Sub Btn_StartLogger_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_StartLogger.TextChanged
        If StartLoggerD5200 And Btn_StartLogger.Text = "Start" Then SaveData()
    End Sub

    ''' <summary>
    ''' Logs the current sample now, to the running log or else to a file asked for once.
    ''' </summary>
    Private Sub BT_Acquire_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BT_Acquire.Click
        If LogFile = "" AndAlso Not OpenLog() Then Exit Sub
        WriteRow((Now - LogT0).TotalSeconds)
    End Sub

#End Region

End Class
