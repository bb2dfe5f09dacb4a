''' <summary>
''' A two-step calibration dialog for one of two outputs, chosen by SelectOutputCal (1 for the
''' first, any other value for the second). On load the output is forced to its low value and the
''' user types the current read on a multimeter. The OK button stores that as the low reading,
''' forces the high value and swaps in Button1. Button1 stores the high reading, copies both
''' readings into the calibration data, clears the output's switch checkbox and bit, sends both over
''' serial, calls ModuleEepromStore and closes the form. The steps must run in this order, because
''' Button1 reads back the low reading saved by the first step.
''' </summary>
Public Class OutCalibration

    Private Sub OutCalibration_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        If SelectOutputCal = 1 Then

            ' The forced value is set to the low setpoint, so the first multimeter reading belongs
            ' to the low point.
            FormMain.Main_Pnl_5072.txt_Forced_Value_Out1.Text = FormMain.Main_Pnl_5072.txt_Forced_Low_Out_Out1.Text
            lbl_Out_Calibration.Text = "Inserire il valore di corrente letto sul multimetro collegato all'uscita."
            ' OK stays disabled until the TextChanged check accepts a reading, and Button1 stays
            ' hidden during the first step.
            Btn_Ok_OutCalibration.Enabled = False
            Btn_Ok_OutCalibration.Visible = True
            Button1.Enabled = False
            Button1.Visible = False

        Else

            FormMain.Main_Pnl_5072.txt_Forced_Value_Out2.Text = FormMain.Main_Pnl_5072.txt_Forced_Low_Out_Out2.Text
            lbl_Out_Calibration.Text = "Inserire il valore di corrente letto sul multimetro collegato all'uscita."
            Btn_Ok_OutCalibration.Enabled = False
            Btn_Ok_OutCalibration.Visible = True
            Button1.Enabled = False
            Button1.Visible = False

        End If

    End Sub

    Private Sub Btn_Ok_OutCalibration_Click(sender As Object, e As EventArgs) Handles Btn_Ok_OutCalibration.Click

        If SelectOutputCal = 1 Then

            ' The forced value moves to the high setpoint before the second reading is taken.
            FormMain.Main_Pnl_5072.txt_Forced_Value_Out1.Text = FormMain.Main_Pnl_5072.txt_Forced_High_Out_Out1.Text
            ' The low reading is kept in the main panel's box, and Button1 reads it back from
            ' there.
            FormMain.Main_Pnl_5072.txt_Out_Meas_Low_Out1.Text = txt_Out_Calibration.Text
            lbl_Out_Calibration.Text = "Inserire il valore di corrente letto sul multimetro collegato all'uscita."
            ' Clearing the box runs the TextChanged check; the buttons are set after it, and the
            ' second-step button waits for a valid reading.
            txt_Out_Calibration.Text = ""
            Btn_Ok_OutCalibration.Enabled = False
            Btn_Ok_OutCalibration.Visible = False
            Button1.Enabled = False
            Button1.Visible = True

        Else

            FormMain.Main_Pnl_5072.txt_Forced_Value_Out2.Text = FormMain.Main_Pnl_5072.txt_Forced_High_Out_Out2.Text
            FormMain.Main_Pnl_5072.txt_Out_Meas_Low_Out2.Text = txt_Out_Calibration.Text
            lbl_Out_Calibration.Text = "Inserire il valore di corrente letto sul multimetro collegato all'uscita."
            txt_Out_Calibration.Text = ""
            Btn_Ok_OutCalibration.Enabled = False
            Btn_Ok_OutCalibration.Visible = False
            Button1.Enabled = False
            Button1.Visible = True

        End If

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        If SelectOutputCal = 1 Then

            ' The high setpoint was already forced by the previous step; the high reading is
            ' stored before both readings are copied into the calibration data.
            FormMain.Main_Pnl_5072.txt_Forced_Value_Out1.Text = FormMain.Main_Pnl_5072.txt_Forced_High_Out_Out1.Text
            FormMain.Main_Pnl_5072.txt_Out_Meas_High_Out1.Text = txt_Out_Calibration.Text
            D5072Info.CalibInfo.MeasuredLowOut1.value = FormMain.Main_Pnl_5072.txt_Out_Meas_Low_Out1.Text
            D5072Info.CalibInfo.MeasuredHighOut1.value = FormMain.Main_Pnl_5072.txt_Out_Meas_High_Out1.Text
            FormMain.Main_Pnl_5072.CBox_Output_Switch_Out1.Checked = False
            ' This clears bit 0 of the switch mask for output 1, e.g. 3 And &HFFFE gives 2; output
            ' 2 clears bit 1 with &HFFFD.
            D5072Info.DebugInfo.OutputSwitch.value = D5072Info.DebugInfo.OutputSwitch.value And &HFFFE

        Else

            FormMain.Main_Pnl_5072.txt_Forced_Value_Out2.Text = FormMain.Main_Pnl_5072.txt_Forced_High_Out_Out2.Text
            FormMain.Main_Pnl_5072.txt_Out_Meas_High_Out2.Text = txt_Out_Calibration.Text
            D5072Info.CalibInfo.MeasuredLowOut2.value = FormMain.Main_Pnl_5072.txt_Out_Meas_Low_Out2.Text
            D5072Info.CalibInfo.MeasuredHighOut2.value = FormMain.Main_Pnl_5072.txt_Out_Meas_High_Out2.Text
            FormMain.Main_Pnl_5072.CBox_Output_Switch_Out2.Checked = False
            D5072Info.DebugInfo.OutputSwitch.value = D5072Info.DebugInfo.OutputSwitch.value And &HFFFD

        End If

        ' The switch is sent before the calibration data, and the store is requested afterwards; a
        ' False result only shows an error, and the form still closes.
        D5072Info.DebugInfo.OutputSwitch.WriteToSerial()
        D5072Info.CalibInfo.WriteToSerial()

        If ModuleEepromStore() = False Then
            MsgError("Communication Error")
        End If

        Me.Close()

    End Sub


    Private Sub txt_Out_Calibration_TextChanged(sender As Object, e As EventArgs) Handles txt_Out_Calibration.TextChanged

        ' Only a non-negative whole number passes; an empty box shows no message but passes
        ' neither.
        If (Not IsNumeric(txt_Out_Calibration.Text) Or txt_Out_Calibration.Text.Contains("-") Or txt_Out_Calibration.Text.Contains(".") Or txt_Out_Calibration.Text.Contains(",")) _
        And txt_Out_Calibration.Text <> "" Then
            Btn_Ok_OutCalibration.Enabled = False
            Button1.Enabled = False
            MsgBox("Please verify the inserted value and retry")
        Else
            ' Both buttons follow the same rule, but only the one visible in the current step can
            ' be clicked.
            Btn_Ok_OutCalibration.Enabled = txt_Out_Calibration.Text <> ""
            Button1.Enabled = txt_Out_Calibration.Text <> ""
        End If
    End Sub

End Class
