' Runs calibration for the two input channels and the two outputs from this panel, and keeps the
' mains-frequency box in step with the two integration speeds. An input calibration sets up the
' sensor and sends ConfigInfo. It then puts the default points into both the forced and measured
' boxes, sends CalibInfo, and prompts the operator for each point, taking the live reading as the
' measured value. It ends by copying every group of that channel back into CalibInfo, sending it
' and asking the module to store to EEPROM. Output calibration only prepares the switch and the
' defaults, then opens OutCalibration. The Write_*_On_RAM routines and CalibScreen all go through
' CalibBoxes, which copies boxes and CalibInfo values in pairs, in either direction.
Imports System.IO.Ports
Imports System.Threading
Imports SWC5090.General

Partial Public Class Pnl_5072
    Inherits System.Windows.Forms.UserControl

#Region "INTEGRATION SPEED"

    ''' <summary>
    ''' Runs on every change of speed A, including when AutoCalInput1 sets its index to 0 and that
    ''' changes it. The mains box is locked only when both speeds are "slow"; any pair with "fast"
    ''' enables it. If either box holds anything other than "slow" or "fast", no branch matches and
    ''' the mains box keeps its state.
    ''' </summary>
    Private Sub CB_Integration_Speed_A_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_Integration_Speed_A.SelectedIndexChanged

        If CB_Integration_Speed_A.SelectedItem = "slow" And CB_Integration_Speed_B.SelectedItem = "slow" Then

            CB_Mains_Frequency_A.Enabled = False
            ' Index 0 is set while the box is locked, so a locked box shows its first entry rather
            ' than the last choice.
            CB_Mains_Frequency_A.SelectedIndex = 0

        ElseIf CB_Integration_Speed_A.SelectedItem = "fast" And CB_Integration_Speed_B.SelectedItem = "slow" Then

            CB_Mains_Frequency_A.Enabled = True

        ElseIf CB_Integration_Speed_A.SelectedItem = "slow" And CB_Integration_Speed_B.SelectedItem = "fast" Then

            CB_Mains_Frequency_A.Enabled = True

        ElseIf CB_Integration_Speed_A.SelectedItem = "fast" And CB_Integration_Speed_B.SelectedItem = "fast" Then

            CB_Mains_Frequency_A.Enabled = True

        End If
        ' Conversion_Speed runs after the mains box is settled, whichever branch was taken or
        ' none.
        Conversion_Speed()
    End Sub

    ''' <summary>
    ''' Uses the same table as the speed A handler and also drives only CB_Mains_Frequency_A, so the
    ''' result depends on the pair of speeds and not on which box changed; for example, A "fast"
    ''' with B "slow" enables it from either handler.
    ''' </summary>
    Private Sub CB_Integration_Speed_B_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_Integration_Speed_B.SelectedIndexChanged

        If CB_Integration_Speed_B.SelectedItem = "slow" And CB_Integration_Speed_A.SelectedItem = "slow" Then

            CB_Mains_Frequency_A.Enabled = False
            CB_Mains_Frequency_A.SelectedIndex = 0

        ElseIf CB_Integration_Speed_A.SelectedItem = "fast" And CB_Integration_Speed_B.SelectedItem = "slow" Then

            CB_Mains_Frequency_A.Enabled = True

        ElseIf CB_Integration_Speed_A.SelectedItem = "slow" And CB_Integration_Speed_B.SelectedItem = "fast" Then

            CB_Mains_Frequency_A.Enabled = True

        ElseIf CB_Integration_Speed_A.SelectedItem = "fast" And CB_Integration_Speed_B.SelectedItem = "fast" Then

            CB_Mains_Frequency_A.Enabled = True

        End If

        ' Called here too, so any speed change on either channel reaches Conversion_Speed.
        Conversion_Speed()
    End Sub

#End Region

#Region "AUTOCAL"

    Private Sub Btn_Start_AutoCal_A_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Start_AutoCal_A.Click
        AutoCalInput1()
    End Sub

    ''' <summary>
    ''' Guided calibration of input A in three phases: configure the sensor and send ConfigInfo,
    ''' then seed the boxes, send CalibInfo and collect readings through modal prompts, then resend
    ''' all channel-A groups and store to EEPROM. Both Select blocks read CB_AutoCalSensor_A.Text,
    ''' so the two phases follow the same branch only while that text stays unchanged.
    ''' </summary>
    Friend Sub AutoCalInput1()

        ' Setting index 0 raises the speed A handler above if the index changes, so the mains box
        ' and Conversion_Speed are updated before the sensor is set up.
        CB_Integration_Speed_A.SelectedIndex = 0

        ' Any text other than "TC" or "RTD", including an empty box, falls into the potentiometer
        ' branch.
        Select Case CB_AutoCalSensor_A.Text
            ' TC sets only the connection box; unlike the other two branches it neither writes
            ' SensTypeA nor changes CB_Sensor_Type_A, so the type stays as last selected.
            Case "TC"
                '############### TC ###################

                CB_Sensor_Connection_A_1.Text = "TC"
            ' RTD writes SensTypeA directly and sets the screen boxes; D5000ModelIndex 4 gets "3
            ' Wires", any other index "4 Wires", and the type box goes to index 1.
            Case "RTD"
                '############### RTD ##################
                D5072Info.ConfigInfo.SensTypeA.value = &HF
                CB_Sensor_Connection_A_1.Text = "RTD"

                If D5000ModelIndex = 4 Then

                    CB_Sensor_Connection_A_2.Text = "3 Wires"

                Else

                    CB_Sensor_Connection_A_2.Text = "4 Wires"

                End If

                CB_Sensor_Type_A.SelectedIndex = 1

            ' Same connection and wire rule as RTD, differing only in the SensTypeA code and type
            ' index 6.
            Case Else
                '############ Potentiometer ###########

                D5072Info.ConfigInfo.SensTypeA.value = &H14

                CB_Sensor_Connection_A_1.Text = "RTD"

                If D5000ModelIndex = 4 Then

                    CB_Sensor_Connection_A_2.Text = "3 Wires"

                Else

                    CB_Sensor_Connection_A_2.Text = "4 Wires"

                End If

                CB_Sensor_Type_A.SelectedIndex = 6
        End Select

        ' The boxes are set before VarsFromScreen so that the ConfigInfo sent next carries the new
        ' setup, and it goes out before any calibration point is sent.
        VarsFromScreen()
        D5072Info.ConfigInfo.WriteToSerial()

        ' The timer is started before the prompts that read txt_Measured_Value_A.
        FormMain.TimerStart()

        Select Case CB_AutoCalSensor_A.Text
            ' The forced and measured boxes both start at CalibInLow and CalibInHigh, so the
            ' CalibInfo sent next holds equal forced and measured values for this group.
            Case "TC"
                '############### TC ###################
                txt_Tc_Forced_Low_A.Text = CalibInLow
                txt_Tc_Forced_High_A.Text = CalibInHigh

                txt_Tc_Meas_Low_A.Text = CalibInLow
                txt_Tc_Meas_High_A.Text = CalibInHigh

                ' Copies only the four TC boxes into CalibInfo; the record is then sent with those
                ' values.
                Write_Tc_On_RAM_ChA()
                D5072Info.CalibInfo.WriteToSerial()

                ' SelectedPwd = 1 only adds a "press OK" line; both paths run the same two prompts
                ' and reads in the same order.
                If SelectedPwd = 1 Then

                    ' Each modal prompt waits for OK; the measured box then takes whatever
                    ' txt_Measured_Value_A shows at that moment, as text, without a numeric check.
                    MsgBox("Impostare la tensione in ingresso al valore " & txt_Tc_Forced_Low_A.Text & " μV" & vbCrLf & "Premere Ok per proseguire", , "Tc Input Calibration")
                    txt_Tc_Meas_Low_A.Text = txt_Measured_Value_A.Text

                    MsgBox("Impostare la tensione in ingresso al valore " & txt_Tc_Forced_High_A.Text & " μV" & vbCrLf & "Premere Ok per proseguire", , "Tc Input Calibration")
                    txt_Tc_Meas_High_A.Text = txt_Measured_Value_A.Text

                Else

                    MsgBox("Impostare la tensione in ingresso al valore " & txt_Tc_Forced_Low_A.Text & " μV", , "Tc Input Calibration")
                    txt_Tc_Meas_Low_A.Text = txt_Measured_Value_A.Text

                    MsgBox("Impostare la tensione in ingresso al valore " & txt_Tc_Forced_High_A.Text & " μV", , "Tc Input Calibration")
                    txt_Tc_Meas_High_A.Text = txt_Measured_Value_A.Text

                End If

            ' RTD follows the TC flow with the RTD boxes; the prompt divides the forced value by
            ' 1000 for display in Ω, so a box holding 100000 shows as 100.
            Case "RTD"
                '############### RTD ##################

                txt_Forced_Low_rtd_A.Text = CalibInLowRtd
                txt_Forced_High_Rtd_A.Text = CalibInHighRtd

                txt_Measured_Low_rtd_A.Text = CalibInLowRtd
                txt_Measured_High_Rtd_A.Text = CalibInHighRtd

                Write_RTD_On_RAM_ChA()
                D5072Info.CalibInfo.WriteToSerial()

                If SelectedPwd = 1 Then

                    MsgBox("Impostare la resistenza in ingresso al valore " & CDbl(txt_Forced_Low_rtd_A.Text) / 1000 & " Ω" & vbCrLf & "Premere Ok per proseguire", , "Rtd Input Calibration")
                    txt_Measured_Low_rtd_A.Text = txt_Measured_Value_A.Text

                    MsgBox("Impostare la resistenza in ingresso al valore " & CDbl(txt_Forced_High_Rtd_A.Text) / 1000 & " Ω" & vbCrLf & "Premere Ok per proseguire", , "Rtd Input Calibration")
                    txt_Measured_High_Rtd_A.Text = txt_Measured_Value_A.Text

                Else

                    MsgBox("Impostare la resistenza in ingresso al valore " & CDbl(txt_Forced_Low_rtd_A.Text) / 1000 & " Ω", , "Rtd Input Calibration")
                    txt_Measured_Low_rtd_A.Text = txt_Measured_Value_A.Text

                    MsgBox("Impostare la resistenza in ingresso al valore " & CDbl(txt_Forced_High_Rtd_A.Text) / 1000 & " Ω", , "Rtd Input Calibration")
                    txt_Measured_High_Rtd_A.Text = txt_Measured_Value_A.Text

                End If

            ' Potentiometer uses the ext boxes and divides by 1,000,000 for KΩ, so 2500000 shows
            ' as 2.5; CDbl throws InvalidCastException if the box is not a number.
            Case Else
                '############ Potentiometer ###########

                txt_Forced_Ext_Low_rtd_A.Text = CalibInLowRtdExt
                txt_Measured_Ext_Low_rtd_A.Text = CalibInLowRtdExt

                txt_Forced_Ext_High_Rtd_A.Text = CalibInHighRtdExt
                txt_Measured_Ext_High_Rtd_A.Text = CalibInHighRtdExt

                Write_RTD_EXT_On_RAM_ChA()
                D5072Info.CalibInfo.WriteToSerial()

                If SelectedPwd = 1 Then

                    MsgBox("Impostare la resistenza in ingresso al valore " & CDbl(txt_Forced_Ext_Low_rtd_A.Text) / 1000000 & " KΩ" & vbCrLf & "Premere Ok per proseguire", , "Rtd Input Calibration")
                    txt_Measured_Ext_Low_rtd_A.Text = txt_Measured_Value_A.Text

                    MsgBox("Impostare la resistenza in ingresso al valore " & CDbl(txt_Forced_Ext_High_Rtd_A.Text) / 1000000 & "KΩ" & vbCrLf & "Premere Ok per proseguire", , "Rtd Input Calibration")
                    txt_Measured_Ext_High_Rtd_A.Text = txt_Measured_Value_A.Text

                Else

                    MsgBox("Impostare la resistenza in ingresso al valore " & CDbl(txt_Forced_Ext_Low_rtd_A.Text) / 1000000 & " KΩ", , "Rtd Input Calibration")
                    txt_Measured_Ext_Low_rtd_A.Text = txt_Measured_Value_A.Text

                    MsgBox("Impostare la resistenza in ingresso al valore " & CDbl(txt_Forced_Ext_High_Rtd_A.Text) / 1000000 & "KΩ", , "Rtd Input Calibration")
                    txt_Measured_Ext_High_Rtd_A.Text = txt_Measured_Value_A.Text

                End If

        End Select

        ' After a 100 ms pause all three channel-A groups are copied, not only the one calibrated:
        ' the new readings replace the defaults, and the other groups go out with whatever their
        ' boxes hold, an empty box becoming 0 through Val.
        Thread.Sleep(100)
        Write_Tc_On_RAM_ChA()
        Write_RTD_On_RAM_ChA()
        Write_RTD_EXT_On_RAM_ChA()
        D5072Info.CalibInfo.WriteToSerial()

        ' Only this step reports failure; a False result shows "Communication Error", while the
        ' WriteToSerial results before it are not checked.
        If Serial.ModuleEepromStore() = False Then

            MsgError("Communication Error")

        End If

    End Sub

    ''' <summary>
    ''' Same three-phase sequence as AutoCalInput1 for input B, using the B boxes, SensTypeB,
    ''' txt_Measured_Value_B and the channel-B Write routines, with the same wire rule for model
    ''' index 4.
    ''' </summary>
    Friend Sub AutoCalInput2()

        ' Raises the speed B handler if the index changes, and that handler also acts on
        ' CB_Mains_Frequency_A.
        CB_Integration_Speed_B.SelectedIndex = 0

        ' The same branch rule applies: anything but "TC" or "RTD" is treated as a potentiometer.
        Select Case CB_AutoCalSensor_B.Text
            Case "TC"
                '############### TC ###################

                CB_Sensor_Connection_B_1.Text = "TC"
            Case "RTD"
                '############### RTD ##################

                D5072Info.ConfigInfo.SensTypeB.value = &HF
                CB_Sensor_Connection_B_1.Text = "RTD"

                If D5000ModelIndex = 4 Then

                    CB_Sensor_Connection_B_2.Text = "3 Wires"

                Else

                    CB_Sensor_Connection_B_2.Text = "4 Wires"

                End If

                Cb_Sensor_Type_B.SelectedIndex = 1

            Case Else
                '############ Potentiometer ###########

                D5072Info.ConfigInfo.SensTypeB.value = &H14

                CB_Sensor_Connection_B_1.Text = "RTD"

                If D5000ModelIndex = 4 Then

                    CB_Sensor_Connection_B_2.Text = "3 Wires"

                Else

                    CB_Sensor_Connection_B_2.Text = "4 Wires"

                End If

                Cb_Sensor_Type_B.SelectedIndex = 6
        End Select

        VarsFromScreen()
        D5072Info.ConfigInfo.WriteToSerial()

        FormMain.TimerStart()

        ' Seeds and sends the chosen group of channel B, then prompts for the low point before the
        ' high point.
        Select Case CB_AutoCalSensor_B.Text
            Case "TC"
                '############### TC ###################
                txt_Tc_Forced_Low_B.Text = CalibInLow
                txt_Tc_Forced_High_B.Text = CalibInHigh

                txt_Tc_Meas_Low_B.Text = CalibInLow
                txt_Tc_Meas_High_B.Text = CalibInHigh

                Write_Tc_On_RAM_ChB()
                D5072Info.CalibInfo.WriteToSerial()

                If SelectedPwd = 1 Then

                    MsgBox("Impostare la tensione in ingresso al valore " & txt_Tc_Forced_Low_B.Text & " μV" & vbCrLf & "Premere Ok per proseguire", , "Tc Input Calibration")
                    txt_Tc_Meas_Low_B.Text = txt_Measured_Value_B.Text

                    MsgBox("Impostare la tensione in ingresso al valore " & txt_Tc_Forced_High_B.Text & " μV" & vbCrLf & "Premere Ok per proseguire", , "Tc Input Calibration")
                    txt_Tc_Meas_High_B.Text = txt_Measured_Value_B.Text

                Else

                    MsgBox("Impostare la tensione in ingresso al valore " & txt_Tc_Forced_Low_B.Text & " μV", , "Tc Input Calibration")
                    txt_Tc_Meas_Low_B.Text = txt_Measured_Value_B.Text

                    MsgBox("Impostare la tensione in ingresso al valore " & txt_Tc_Forced_High_B.Text & " μV", , "Tc Input Calibration")
                    txt_Tc_Meas_High_B.Text = txt_Measured_Value_B.Text

                End If

            Case "RTD"
                '############### RTD ##################

                txt_Forced_Low_rtd_B.Text = CalibInLowRtd
                txt_Forced_High_Rtd_B.Text = CalibInHighRtd

                txt_Measured_Low_rtd_B.Text = CalibInLowRtd
                txt_Measured_High_Rtd_B.Text = CalibInHighRtd

                Write_RTD_On_RAM_ChB()
                D5072Info.CalibInfo.WriteToSerial()

                If SelectedPwd = 1 Then

                    MsgBox("Impostare la resistenza in ingresso al valore " & CDbl(txt_Forced_Low_rtd_B.Text) / 1000 & " Ω" & vbCrLf & "Premere Ok per proseguire", , "Rtd Input Calibration")
                    txt_Measured_Low_rtd_B.Text = txt_Measured_Value_B.Text

                    MsgBox("Impostare la resistenza in ingresso al valore " & CDbl(txt_Forced_High_Rtd_B.Text) / 1000 & " Ω" & vbCrLf & "Premere Ok per proseguire", , "Rtd Input Calibration")
                    txt_Measured_High_Rtd_B.Text = txt_Measured_Value_B.Text

                Else

                    MsgBox("Impostare la resistenza in ingresso al valore " & CDbl(txt_Forced_Low_rtd_B.Text) / 1000 & " Ω", , "Rtd Input Calibration")
                    txt_Measured_Low_rtd_B.Text = txt_Measured_Value_B.Text

                    MsgBox("Impostare la resistenza in ingresso al valore " & CDbl(txt_Forced_High_Rtd_B.Text) / 1000 & " Ω", , "Rtd Input Calibration")
                    txt_Measured_High_Rtd_B.Text = txt_Measured_Value_B.Text

                End If

            Case Else
                '############ Potentiometer ###########
                txt_Forced_Ext_Low_rtd_B.Text = CalibInLowRtdExt
                txt_Measured_Ext_Low_rtd_B.Text = CalibInLowRtdExt

                txt_Forced_Ext_High_Rtd_B.Text = CalibInHighRtdExt
                txt_Measured_Ext_High_Rtd_B.Text = CalibInHighRtdExt

                Write_RTD_EXT_On_RAM_ChB()
                D5072Info.CalibInfo.WriteToSerial()

                If SelectedPwd = 1 Then

                    MsgBox("Impostare la resistenza in ingresso al valore " & CDbl(txt_Forced_Ext_Low_rtd_B.Text) / 1000000 & " KΩ" & vbCrLf & "Premere Ok per proseguire", , "Rtd Input Calibration")
                    txt_Measured_Ext_Low_rtd_B.Text = txt_Measured_Value_B.Text

                    MsgBox("Impostare la resistenza in ingresso al valore " & CDbl(txt_Forced_Ext_High_Rtd_B.Text) / 1000000 & "KΩ" & vbCrLf & "Premere Ok per proseguire", , "Rtd Input Calibration")
                    txt_Measured_Ext_High_Rtd_B.Text = txt_Measured_Value_B.Text

                Else

                    MsgBox("Impostare la resistenza in ingresso al valore " & CDbl(txt_Forced_Ext_Low_rtd_B.Text) / 1000000 & " KΩ", , "Rtd Input Calibration")
                    txt_Measured_Ext_Low_rtd_B.Text = txt_Measured_Value_B.Text

                    MsgBox("Impostare la resistenza in ingresso al valore " & CDbl(txt_Forced_Ext_High_Rtd_B.Text) / 1000000 & "KΩ", , "Rtd Input Calibration")
                    txt_Measured_Ext_High_Rtd_B.Text = txt_Measured_Value_B.Text

                End If

        End Select

        ' Resends every channel-B group with the boxes as they now stand, then stores to EEPROM,
        ' as for channel A.
        Thread.Sleep(100)
        Write_Tc_On_RAM_ChB()
        Write_RTD_On_RAM_ChB()
        Write_RTD_EXT_On_RAM_ChB()
        D5072Info.CalibInfo.WriteToSerial()

        If Serial.ModuleEepromStore() = False Then

            MsgError("Communication Error")

        End If

    End Sub

    Private Sub Btn_Start_AutoCal_B_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Start_AutoCal_B.Click
        AutoCalInput2()
    End Sub

    Private Sub Btn_Start_AutoCal_Out1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Start_AutoCal_Out1.Click
        AutoCal1()
    End Sub

    Private Sub Btn_Start_AutoCal_Out2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Start_AutoCal_Out2.Click
        AutoCal2()
    End Sub

    ''' <summary>
    ''' Prepares output 1 and hands over. It starts the timer, switches output 1 on in both the
    ''' checkbox and DebugInfo, seeds both box pairs from CalibOutHigh and CalibOutLow, and sends
    ''' CalibInfo. Show is modeless, so AutoCal1 returns at once while OutCalibration stays open.
    ''' </summary>
    Friend Sub AutoCal1()

        FormMain.TimerStart()

        CBox_Output_Switch_Out1.Checked = True

        ' Assigning 1 replaces the whole switch value rather than one bit, so the value sent has
        ' only output 1's bit set; CBox_Output_Switch_Out2 is not touched.
        D5072Info.DebugInfo.OutputSwitch.value = 1
        D5072Info.DebugInfo.OutputSwitch.WriteToSerial()

        txt_Forced_High_Out_Out1.Text = CalibOutHigh
        txt_Forced_Low_Out_Out1.Text = CalibOutLow

        ' The measured boxes start equal to the forced ones, the same seeding the input
        ' calibrations use.
        txt_Out_Meas_High_Out1.Text = txt_Forced_High_Out_Out1.Text
        txt_Out_Meas_Low_Out1.Text = txt_Forced_Low_Out_Out1.Text

        ' These four assignments do for output 1 what Write_Out_On_RAM does, but they convert the
        ' text implicitly rather than through Val.
        D5072Info.CalibInfo.ForcedLowOut1.value = txt_Forced_Low_Out_Out1.Text
        D5072Info.CalibInfo.MeasuredLowOut1.value = txt_Out_Meas_Low_Out1.Text
        D5072Info.CalibInfo.ForcedHigh_Out_Out1.value = txt_Forced_High_Out_Out1.Text
        D5072Info.CalibInfo.MeasuredHighOut1.value = txt_Out_Meas_High_Out1.Text

        D5072Info.CalibInfo.WriteToSerial()

        ' Set before OutCalibration is shown.
        SelectOutputCal = 1
        OutCalibration.Show()
    End Sub

    ''' <summary>
    ''' Same as AutoCal1 for output 2; OutputSwitch becomes 2 as a whole value, clearing bit 1, and
    ''' SelectOutputCal is 2.
    ''' </summary>
    Friend Sub AutoCal2()

        FormMain.TimerStart()

        CBox_Output_Switch_Out2.Checked = True

        D5072Info.DebugInfo.OutputSwitch.value = 2
        D5072Info.DebugInfo.OutputSwitch.WriteToSerial()

        txt_Forced_High_Out_Out2.Text = CalibOutHigh
        txt_Forced_Low_Out_Out2.Text = CalibOutLow

        txt_Out_Meas_High_Out2.Text = txt_Forced_High_Out_Out2.Text
        txt_Out_Meas_Low_Out2.Text = txt_Forced_Low_Out_Out2.Text

        D5072Info.CalibInfo.ForcedLowOut2.value = txt_Forced_Low_Out_Out2.Text
        D5072Info.CalibInfo.MeasuredLowOut2.value = txt_Out_Meas_Low_Out2.Text
        D5072Info.CalibInfo.ForcedHigh_Out_Out2.value = txt_Forced_High_Out_Out2.Text
        D5072Info.CalibInfo.MeasuredHighOut2.value = txt_Out_Meas_High_Out2.Text

        D5072Info.CalibInfo.WriteToSerial()

        SelectOutputCal = 2
        OutCalibration.Show()
    End Sub

#End Region

#Region "SERIAL AND CALIBRATION COPIES"

    ''' <summary>
    ''' Each read and write wrapper returns the Boolean of one record's transfer, so callers can
    ''' check Config, Calib and Debug separately.
    ''' </summary>
    Friend Function ConfigReadFromSerial() As Boolean
        Return D5072Info.ConfigInfo.ReadFromSerial()
    End Function

    Friend Function CalibReadFromSerial() As Boolean
        Return D5072Info.CalibInfo.ReadFromSerial()
    End Function

    Friend Function DebugReadFromSerial() As Boolean
        Return D5072Info.DebugInfo.ReadFromSerial()
    End Function

    ''' <summary>
    ''' Sends ConfigInfo as it stands; the caller has already run VarsFromScreen.
    ''' </summary>
    Friend Function ConfigWriteToSerial() As Boolean
        Return D5072Info.ConfigInfo.WriteToSerial()
    End Function

    ''' <summary>
    ''' Sends DebugInfo as it stands; the caller has already run VarsFromScreen.
    ''' </summary>
    Friend Function DebugWriteToSerial() As Boolean
        Return D5072Info.DebugInfo.WriteToSerial()
    End Function

    Friend Function CalibWriteToSerial() As Boolean
        Return D5072Info.CalibInfo.WriteToSerial()
    End Function

    ''' <summary>
    ''' Sends ModbusInfo, which is separate from D5072Info, through its own WriteSerial.
    ''' </summary>
    Friend Function ModBusWriteToSerial() As Boolean
        Return ModbusInfo.WriteSerial()
    End Function

    ''' <summary>
    ''' Debug controls into DebugInfo. Switch bits: Inputswitch 1 = input A, 2 = input B;
    ''' OutputSwitch 1 = output 1, 2 = output 2 (as AutoCal1/AutoCal2 and OutCalibration use them);
    ''' ledSwitch 1 = LED, 2 = relay 1, 4 = relay 2, 8 = fault bus.
    ''' </summary>
    Private Sub DebugFromScreen()
        ' The channel routines run first; the switch, forced-value and LED fields are set after
        ' them.
        Channel_A.Input_Debug()
        Channel_B.Input_Debug_ChB()
        With D5072Info.DebugInfo
            ' Each flag call passes a distinct power-of-two mask, so no two boxes share a bit; for
            ' example, with only the LED and relay 2 checked, the ledSwitch bits are 1 and 4.
            .Inputswitch.FromBooleanFlag(CBox_Input_A_Switch.Checked, 1)
            .Inputswitch.FromBooleanFlag(CBox_Input_B_Switch.Checked, 2)
            .OutputSwitch.FromBooleanFlag(CBox_Output_Switch_Out1.Checked, 1)
            .OutputSwitch.FromBooleanFlag(CBox_Output_Switch_Out2.Checked, 2)
            ' Val reads the leading number and stops at the first other character, then CInt
            ' rounds half to even: "12.7 mA" gives 13, "2.5" gives 2, and an empty box gives 0.
            .ForcedValueOut1.value = CInt(Val(txt_Forced_Value_Out1.Text))
            .ForcedValueOut2.value = CInt(Val(txt_Forced_Value_Out2.Text))
            .ledSwitch.FromBooleanFlag(CBox_LedSwitch.Checked, 1)
            .ledSwitch.FromBooleanFlag(CBox_relaySwitch1.Checked, 2)
            .ledSwitch.FromBooleanFlag(CBox_relaySwitch2.Checked, 4)
            .ledSwitch.FromBooleanFlag(CBox_faultBus.Checked, 8)
        End With
    End Sub

    ''' <summary>
    ''' All calibration boxes, both channels and both outputs, into CalibInfo (CalibInfo only sends
    ''' channel B and output 2 for model index 4), or with toScreen from CalibInfo into the boxes.
    ''' </summary>
    Private Sub CalibScreen(ByVal toScreen As Boolean)
        ' Each routine works on its own boxes and CalibInfo values, so the order of these calls
        ' does not change the result; all seven get the same toScreen.
        Write_Tc_On_RAM_ChA(toScreen)
        Write_RTD_On_RAM_ChA(toScreen)
        Write_RTD_EXT_On_RAM_ChA(toScreen)
        Write_Tc_On_RAM_ChB(toScreen)
        Write_RTD_On_RAM_ChB(toScreen)
        Write_RTD_EXT_On_RAM_ChB(toScreen)
        Write_Out_On_RAM(toScreen)
    End Sub

    ''' <summary>
    ''' Copies each box into its CalibInfo value (Val, so an empty box gives 0), or with toScreen
    ''' the value into its box.
    ''' </summary>
    Private Sub CalibBoxes(ByVal toScreen As Boolean, ByVal t() As TextBox, ByVal v() As VarInt32Test)
        ' Boxes and values pair by index over t's length, so v must be at least as long as t or
        ' the loop throws IndexOutOfRangeException. CLng rounds half to even: "1.5e3" gives 1500
        ' and "2.5" gives 2.
        For i As Integer = 0 To t.Length - 1
            If toScreen Then t(i).Text = CStr(v(i).value) Else v(i).value = CLng(Val(t(i).Text))
        Next
    End Sub

    Private Sub CalibBoxes(ByVal toScreen As Boolean, ByVal t() As TextBox, ByVal v() As VarUInt16)
        For i As Integer = 0 To t.Length - 1
            ' CUInt rejects negative numbers: "-5" throws OverflowException, while "3.5" rounds to
            ' 4.
            If toScreen Then t(i).Text = CStr(v(i).value) Else v(i).value = CUInt(Val(t(i).Text))
        Next
    End Sub

    ''' <summary>
    ''' The Write_*_On_RAM routines copy one group of calibration boxes into CalibInfo, ready for
    ''' CalibInfo.WriteToSerial; with toScreen they fill the same boxes from CalibInfo instead.
    ''' </summary>
    Private Sub Write_Tc_On_RAM_ChA(Optional ByVal toScreen As Boolean = False)
        With D5072Info.CalibInfo
            ' The two arrays pair forced low, measured low, forced high and measured high by
            ' position; reordering one array without the other crosses the values.
            CalibBoxes(toScreen, {txt_Tc_Forced_Low_A, txt_Tc_Meas_Low_A, txt_Tc_Forced_High_A, txt_Tc_Meas_High_A}, {.TcForced_Low_A, .TcMeasLow_A, .TcForcedHigh_A, .TcMeasHigh_A})
        End With
    End Sub

    Private Sub Write_RTD_On_RAM_ChA(Optional ByVal toScreen As Boolean = False)
        With D5072Info.CalibInfo
            ' Called after the RTD prompts of AutoCalInput1 and again in its final resend, with
            ' the same box order as the TC group.
            CalibBoxes(toScreen, {txt_Forced_Low_rtd_A, txt_Measured_Low_rtd_A, txt_Forced_High_Rtd_A, txt_Measured_High_Rtd_A}, {.ForcedLow_Rtd_A, .MeasuredLow_Rtd_A, .ForcedHigh_Rtd_A, .MeasuredHigh_Rtd_A})
        End With
    End Sub

    Private Sub Write_RTD_EXT_On_RAM_ChA(Optional ByVal toScreen As Boolean = False)
        With D5072Info.CalibInfo
            ' The ext group keeps the same low-then-high pairing, with values in the units shown
            ' divided by 1,000,000 in the prompts.
            CalibBoxes(toScreen, {txt_Forced_Ext_Low_rtd_A, txt_Measured_Ext_Low_rtd_A, txt_Forced_Ext_High_Rtd_A, txt_Measured_Ext_High_Rtd_A}, {.ForcedExtLow_Rtd_A, .MeasuredExtLow_Rtd_A, .ForcedExtHigh_Rtd_A, .MeasuredExtHigh_Rtd_A})
        End With
    End Sub

    Private Sub Write_Tc_On_RAM_ChB(Optional ByVal toScreen As Boolean = False)
        With D5072Info.CalibInfo
            ' Channel-B twin of the TC routine for channel A; it fills only the _B fields.
            CalibBoxes(toScreen, {txt_Tc_Forced_Low_B, txt_Tc_Meas_Low_B, txt_Tc_Forced_High_B, txt_Tc_Meas_High_B}, {.TcForced_Low_B, .TcMeasLow_B, .TcForcedHigh_B, .TcMeasHigh_B})
        End With
    End Sub

    Private Sub Write_RTD_On_RAM_ChB(Optional ByVal toScreen As Boolean = False)
        With D5072Info.CalibInfo
            ' Channel-B RTD group, called by AutoCalInput2 and CalibScreen.
            CalibBoxes(toScreen, {txt_Forced_Low_rtd_B, txt_Measured_Low_rtd_B, txt_Forced_High_Rtd_B, txt_Measured_High_Rtd_B}, {.ForcedLow_Rtd_B, .MeasuredLow_Rtd_B, .ForcedHigh_Rtd_B, .MeasuredHigh_Rtd_B})
        End With
    End Sub

    Private Sub Write_RTD_EXT_On_RAM_ChB(Optional ByVal toScreen As Boolean = False)
        With D5072Info.CalibInfo
            ' Channel-B ext group, resent at the end of every AutoCalInput2 whatever sensor was
            ' calibrated.
            CalibBoxes(toScreen, {txt_Forced_Ext_Low_rtd_B, txt_Measured_Ext_Low_rtd_B, txt_Forced_Ext_High_Rtd_B, txt_Measured_Ext_High_Rtd_B}, {.ForcedExtLow_Rtd_B, .MeasuredExtLow_Rtd_B, .ForcedExtHigh_Rtd_B, .MeasuredExtHigh_Rtd_B})
        End With
    End Sub

    ''' <summary>
    ''' Output calibration boxes, as AutoCal1 and AutoCal2 copy them.
    ''' </summary>
    Private Sub Write_Out_On_RAM(Optional ByVal toScreen As Boolean = False)
        With D5072Info.CalibInfo
            ' Eight pairs in one call, output 1's four then output 2's, each in forced low,
            ' measured low, forced high, measured high order.
            CalibBoxes(toScreen, {txt_Forced_Low_Out_Out1, txt_Out_Meas_Low_Out1, txt_Forced_High_Out_Out1, txt_Out_Meas_High_Out1, _
                                  txt_Forced_Low_Out_Out2, txt_Out_Meas_Low_Out2, txt_Forced_High_Out_Out2, txt_Out_Meas_High_Out2}, _
                       {.ForcedLowOut1, .MeasuredLowOut1, .ForcedHigh_Out_Out1, .MeasuredHighOut1, .ForcedLowOut2, .MeasuredLowOut2, .ForcedHigh_Out_Out2, .MeasuredHighOut2})
        End With
    End Sub

#End Region

End Class
