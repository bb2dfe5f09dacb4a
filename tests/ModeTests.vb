' Job 17 (debug mode, pwd=Debug) and job 18 (test mode, pwd=Coll), driven as the operator does,
' with the module stand-in as the module.
<Collection("App")>
Public Class ModeTests
    ''' <summary>
    ''' Both are read once when the class loads; the fixture keeps one form for the whole run.
    ''' </summary>
    Private Shared ReadOnly Main As FormMain = AppFixture.Main
    Private Shared ReadOnly P As Pnl_5072 = AppFixture.Main.Main_Pnl_5072
    Private Const FirstInstructions As String = "Procedura di collaudo"

    ''' <summary>Read; a model already shown asks before it is reloaded.</summary>
    Private Shared Sub ReadBack()
        ' The reload question comes only when a model is shown, and it precedes the result box.
        If D5000ModelIndex > 0 Then Dialogs.Expect("Yes")
        Dialogs.Expect("OK")
        Main.BT_Read.PerformClick()
        ' Zero pending proves both dialogs came and were answered.
        Assert.Equal(0, Dialogs.Pending)
    End Sub

    Private Shared Sub StartModule(ByVal model As Integer, ParamArray presets() As String)
        StandIn.Start(model, presets)
        MainComName = StandIn.Port
    End Sub

    ''' <summary>The Start/Stop button of the monitor page, pressed when a scan runs.</summary>
    Private Shared Sub StopScan(ByVal tabs As TabControl, ByVal page As TabPage, ByVal button As Button)
        ' A stopped scan is left alone, since pressing the same button would start one.
        If Not Main.TickTimer.Enabled Then Exit Sub
        ' The button sits on that page, so the page is selected first.
        tabs.SelectedTab = page
        button.PerformClick()
        Assert.False(Main.TickTimer.Enabled)
    End Sub

    Private Shared Function Register(ByVal reg As Integer) As Integer
        Dim v As New VarUInt16(reg, reg, 0)
        ' Returning -1 on a failed serial read keeps WaitFor conditions False until the module
        ' answers.
        Return If(v.ReadFromSerial(), v.value, -1)
    End Function

    ' ---- Job 17: debug mode ----

    <Fact, Trait("Run", "debug")>
    Public Sub DebugPagesShowOnBothPanelsWithLiveErrorCounters()
        ' These pages appear in the tab control only in debug mode.
        Assert.Contains(P.Tab_Inputs_Debug, P.TabControl1.TabPages.Cast(Of TabPage))
        Assert.Contains(P.Tab_Outputs_Debug, P.TabControl1.TabPages.Cast(Of TabPage))
        Dim q = Main.Main_Pnl_5293
        Assert.Contains(q.Tab_Debug, q.TabControl1.TabPages.Cast(Of TabPage))
        ' The presets must show up as the head and Modbus error counters, 3 and 5.
        StartModule(1, "500=3", "501=5")
        ReadBack()
        q.TabControl1.SelectedTab = q.Tab_Monitor
        q.BT_TimerStart.PerformClick()
        ' WaitFor pumps messages for up to 5 s while the scan refreshes the counters. The result
        ' is kept and the scan stopped before asserting, so a failure never leaves the timer
        ' running.
        Dim shown = Dialogs.WaitFor(Function() q.CC_ModbusErrors._Text = "5" And q.CC_HeadErrors._Text = "3")
        StopScan(q.TabControl1, q.Tab_Monitor, q.BT_TimerStart)
        Assert.True(shown)
    End Sub

    ''' <summary>
    ''' The operator sets the source (here: the module's raw head reading) while each prompt is open
    ''' and presses OK once the measured value shows it.
    ''' </summary>
    Private Shared Sub AtPromptSetReadingThenOk(ByVal prompt As String, ByVal reading As Integer)
        ' The handler runs on every watcher tick while the prompt is open, so this flag sends the
        ' reading only once.
        Dim sent = False
        Dialogs.ExpectWith(Function(f)
                               If Not Dialogs.Describe(f).Contains(prompt) Then Return False
                               If Not sent Then sent = New VarInt32Test(&H47, &H47, reading).WriteToSerial()
                               ' AndAlso presses OK only once the measured value shows the
                               ' reading. Until then, False keeps the prompt open for the next
                               ' tick.
                               Return P.txt_Measured_Value_A.Text = CStr(reading) AndAlso Dialogs.Press(f, "OK")
                           End Function)
    End Sub

    <Fact, Trait("Run", "debug")>
    Public Sub InputAutoCalibrationStoresTheValuesMeasuredAtEachPrompt()
        StartModule(4, "71:32=0")
        ReadBack()
        P.TabControl1.SelectedTab = P.Tab_Inputs_Debug
        P.CB_AutoCalSensor_A.Text = "TC"
        ' Queued in prompt order, low point then high, before Start opens the first prompt.
        AtPromptSetReadingThenOk("valore 100 μV", 98)
        AtPromptSetReadingThenOk("valore 50000 μV", 50012)
        P.Btn_Start_AutoCal_A.PerformClick()
        Assert.Equal(0, Dialogs.Pending)
        ' The calibration started the scan, which must stop before the read.
        StopScan(P.TabControl1, P.Tab_Monitor, P.BT_TimerStart_5072)
        ReadBack()
        ' The forced points come from the prompt texts; the measured points are the readings sent
        ' at each prompt.
        Assert.Equal({"100", "98", "50000", "50012", "TC"}, {P.txt_Tc_Forced_Low_A.Text, P.txt_Tc_Meas_Low_A.Text, P.txt_Tc_Forced_High_A.Text, P.txt_Tc_Meas_High_A.Text, P.CB_Sensor_Connection_A_1.Text})
    End Sub

    <Fact, Trait("Run", "debug")>
    Public Sub OutputCalibrationDrivesTheOutputAndStoresTheMultimeterReadings()
        StartModule(4)
        ReadBack()
        P.TabControl1.SelectedTab = P.Tab_Outputs_Debug
        P.Btn_Start_AutoCal_Out1.PerformClick()
        ' PerformClick returned with the calibration form open, so the form is not modal and is
        ' found and driven directly.
        Dim cal = Application.OpenForms.OfType(Of OutCalibration)().Single()
        ' The module's registers are polled over the serial line until they show output 1 forced
        ' to its low point.
        Assert.True(Dialogs.WaitFor(Function() Register(523) = 4000 And Register(529) = 1))   ' output 1 forced to the low point
        cal.txt_Out_Calibration.Text = "3990"
        ' Confirming the low reading moves the output to the high point, 20000.
        cal.Btn_Ok_OutCalibration.PerformClick()
        Assert.True(Dialogs.WaitFor(Function() Register(523) = 20000))
        Assert.False(cal.Button1.Enabled)                    ' no reading typed yet
        ' The final press shows one message box, answered "OK".
        Dialogs.Expect("OK")
        cal.txt_Out_Calibration.Text = "20.5"
        ' A reading with a decimal point keeps the button disabled.
        Assert.False(cal.Button1.Enabled)
        cal.txt_Out_Calibration.Text = "20015"
        cal.Button1.PerformClick()
        Assert.True(cal.IsDisposed OrElse Not cal.Visible)
        StopScan(P.TabControl1, P.Tab_Monitor, P.BT_TimerStart_5072)
        ReadBack()
        Assert.Equal({"4000", "3990", "20000", "20015"}, {P.txt_Forced_Low_Out_Out1.Text, P.txt_Out_Meas_Low_Out1.Text, P.txt_Forced_High_Out_Out1.Text, P.txt_Out_Meas_High_Out1.Text})
        ' After calibration the output 1 switch reads back unchecked.
        Assert.False(P.CBox_Output_Switch_Out1.Checked)
    End Sub

    <Fact, Trait("Run", "debug")>
    Public Sub WriteStoresForcedValuesSwitchesLedAndCalibrationAndReadShowsCounters()
        ' These presets must read back as the head and Modbus error counters, 7 and 5.
        StartModule(4, "516=7", "531=5")
        If D5000ModelIndex > 0 Then Dialogs.Expect("Yes")
        Main.MN_ModuleModelD5072D.PerformClick()
        Dim checks() As CheckBox = {P.CBox_Input_A_Switch, P.CBox_Output_Switch_Out2, P.CBox_LedSwitch, P.CBox_faultBus}
        Dim boxes() As TextBox = {P.txt_Forced_Value_A, P.txt_Forced_Value_Out2, P.txt_Tc_Meas_Low_A, P.txt_Measured_High_Rtd_B}
        Dim typed() As String = {"12345", "8000", "111", "499876"}
        For i = 0 To 3
            checks(i).Checked = True
            boxes(i).Text = typed(i)
        Next
        Dialogs.Expect("Yes", "Yes", "Yes", "OK")           ' rewrite?, the 0..0 default spans of both inputs
        Main.BT_Write.PerformClick()
        Assert.Equal(0, Dialogs.Pending)
        Assert.Equal(1 + 8, Register(530))                    ' LED and fault bus; no relay
        ' Clearing every switch and box means the read below must restore them from the module.
        For i = 0 To 3
            checks(i).Checked = False
            boxes(i).Text = "0"
        Next
        ReadBack()
        Assert.True(checks.All(Function(c) c.Checked))
        Assert.False(P.CBox_relaySwitch1.Checked)
        Assert.Equal(typed, boxes.Select(Function(b) b.Text).ToArray())
        Assert.Equal({"7", "5"}, {P.txt_HeadCommErr_A.Text, P.Txt_ModBusErrors.Text})
    End Sub

    ' ---- Job 18: test mode ----

    Private Shared Sub Identify(ByVal model As String, ByVal ambient As String, Optional ByVal sensorFault As Boolean = False)
        Dim idp = Main.IdentifyPanel1
        Assert.True(idp.Visible)
        Assert.StartsWith(FirstInstructions, Main.Collaudo1.T_instructions.Text)
        Assert.False(Main.Collaudo1.Btn_StopColl.Visible Or Main.Collaudo1.B_instructions.Visible Or Main.Collaudo1.B_instructions_back.Visible)
        idp.CB_InstrumentCode.Text = model
        idp.Txt_HardwareRevision.Text = "7"
        idp.txt_Temp.Text = ambient
        Dialogs.Expect("Yes", "Yes")      ' the defaults' 0..0 input spans: continue writing
        ' A sensor temperature warning follows the two questions and is answered "OK".
        If sensorFault Then Dialogs.Expect("OK")
        idp.BT_Ok.PerformClick()
    End Sub

    Private Shared Sub AssertBackAtIdentification()
        Assert.True(Main.IdentifyPanel1.Visible)
        Assert.StartsWith(FirstInstructions, Main.Collaudo1.T_instructions.Text)
        Assert.False(Main.Collaudo1.Btn_StopColl.Visible Or Main.Collaudo1.B_instructions.Visible)
        ' Stopping leaves no model shown.
        Assert.Equal(0, D5000ModelIndex)
    End Sub

    <Fact, Trait("Run", "coll")>
    Public Sub IdentificationWritesIdentityDefaultsAndModbusThenShowsNextStep()
        ' A module that still says D5072S, with its output-1 ranges and Modbus settings off default.
        StartModule(3, "73=250", "78=245", "162=1", "164=2", "16=9", "17=1", "18=13")
        ' Only the dialogs raised after this count are checked below.
        Dim seen = Dialogs.Seen.Count
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("it-IT")   ' decimal comma
        ' Finally restores the thread's culture even when Identify fails, so later tests parse
        ' numbers as before.
        Try
            ' Under it-IT, "25,5" reads as 25.5.
            Identify("D5072D", "25,5")
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
        Assert.All(Dialogs.Seen.Skip(seen), Sub(d) Assert.Contains("span between Input Downscale and Upscale", d))
        Assert.False(Main.IdentifyPanel1.Visible)
        Assert.StartsWith("Calibrazione Ingresso 1", Main.Collaudo1.T_instructions.Text)
        Assert.True(Main.Collaudo1.B_instructions.Visible And Main.Collaudo1.B_instructions_back.Visible And Main.Collaudo1.Btn_StopColl.Visible)
        Dim id As New ModuleVars, bus As New ModbusVars, cfg As New D5072Vars.ConfigData
        ' And evaluates all three reads, so each one is attempted.
        Assert.True(id.ReadSerial() And bus.ReadSerial() And cfg.ReadFromSerial())
        Assert.Equal("18253 4 7", String.Join(" ", id.gmcode.value, id.instcode.value, id.hardcode.value))
        ' The Modbus settings read back as 1 5 0, whatever the off-default presets were.
        Assert.Equal("1 5 0", String.Join(" ", bus.address.value, bus.baudrate.value, bus.format.value))
        Assert.Equal("3600 20800", String.Join(" ", cfg.OutputURange1.value, cfg.OutputORange1.value))   ' from defaults\D5072D.cfg
        Main.Collaudo1.Btn_StopColl.PerformClick()
        AssertBackAtIdentification()
    End Sub

    <Fact, Trait("Run", "coll")>
    Public Sub StepsPageForwardAndBackTheLastReadsTheModuleBackAndStopReturns()
        ' With ambient 25,0 these presets raise no sensor warning.
        StartModule(4, "73=250", "78=250")
        Identify("D5072D", "25,0")
        Dim c = Main.Collaudo1
        P.TabControl1.SelectedTab = P.Tab_Outputs_Debug     ' under Mono the first page shows once another was chosen
        P.TabControl1.SelectedTab = P.Tab_Inputs_Debug
        P.CB_AutoCalSensor_A.Text = "TC"
        AtPromptSetReadingThenOk("valore 100 μV", 98)
        AtPromptSetReadingThenOk("valore 50000 μV", 50012)
        P.Btn_Start_AutoCal_A.PerformClick()
        Assert.True(Main.TickTimer.Enabled)                 ' the input 1 calibration started the scan
        ' Four forward steps go from input 1 calibration to the LED check.
        For i = 1 To 4
            c.B_instructions.PerformClick()
        Next
        Assert.StartsWith("Verifica LED", c.T_instructions.Text)
        Assert.True(Main.BT_Write.Enabled)                  ' the scan ended with the step
        P.CBox_LedSwitch.Checked = True
        P.CBox_relaySwitch1.Checked = True
        Dialogs.Expect("Yes", "Yes")                        ' the 0..0 default spans of both inputs
        Main.BT_Write.PerformClick()
        Assert.Equal(0, Dialogs.Pending)
        ' With the LED's 1, the relay tick adds 2 in this register.
        Assert.Equal(1 + 2, Register(530))
        c.B_instructions_back.PerformClick()
        Assert.StartsWith("Calibrazione Uscita 2", c.T_instructions.Text)
        ' Forward again reaches the LED check; the next forward press is the last step, which
        ' reads the module.
        c.B_instructions.PerformClick()
        ' Counting from here isolates the dialogs of the last step.
        Dim seen = Dialogs.Seen.Count
        Dialogs.Expect("OK")
        c.B_instructions.PerformClick()
        Dim shown = Dialogs.Seen.Skip(seen).ToList()
        Assert.Single(shown)                                  ' no reload question
        Assert.Contains("Configuration read successfully", shown(0))
        Assert.Contains("Collaudo superato", c.T_instructions.Text)
        Assert.False(Main.IdentifyPanel1.Visible)
        c.Btn_StopColl.PerformClick()
        AssertBackAtIdentification()
    End Sub

    <Fact, Trait("Run", "coll")>
    Public Sub TemperatureOutsideThreeDegreesStopsAtIdentification()
        StartModule(4, "73=250", "78=290")
        ' Two passes against the same presets: ambient 28.1 trips the Ch1 warning, and ambient 25
        ' trips the Ch2 one.
        For Each t In {New With {.Ambient = "28.1", .Ch = "Ch1"}, New With {.Ambient = "25", .Ch = "Ch2"}}
            Dim seen = Dialogs.Seen.Count
            Identify("D5072D", t.Ambient, True)
            Assert.Contains(Dialogs.Seen.Skip(seen), Function(s) s.StartsWith("Sensore di Temperatura " & t.Ch & "|Attenzione"))
            ' Each warning returns the sequence to identification with no model shown.
            AssertBackAtIdentification()
        Next
    End Sub
End Class
