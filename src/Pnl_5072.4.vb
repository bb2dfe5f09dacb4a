Imports System.Windows.Forms.VisualStyles.VisualStyleElement.TreeView
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Menu

Partial Public Class Pnl_5072
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Output 1's input high always reads channel A's connection and sensor type, whatever the
    ''' alarm function is.
    ''' </summary>
    Private Sub Txt_Input_High_Out1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_Input_High_Out1.MouseEnter
        ' ToolTipTitle belongs to the whole ToolTip1 component, not to one control. Each handler
        ' therefore sets it again before setting its text.
        ToolTip1.ToolTipTitle = "Allowed Values"
        If CB_Sensor_Connection_A_1.Text = "Voltage" Then
            ToolTip1.SetToolTip(Txt_Input_High_Out1, " -50mV to 80mV")
        ElseIf CB_Sensor_Connection_A_1.Text = "Resistance" Then
            ToolTip1.SetToolTip(Txt_Input_High_Out1, " 0Ω to 4000Ω")
        ElseIf CB_Sensor_Connection_A_1.Text = "RTD" Then
            ' There is no Exit For, so if two Sensors entries share a name, the last match sets
            ' the text. If none matches, the control keeps whatever tooltip it had before.
            For Each Sen In General.Sensors
                If Sen.name = CB_Sensor_Type_A.Text Then
                    ' The Tmin and Tmax values are joined with no units and no leading space,
                    ' unlike the literal ranges.
                    ToolTip1.SetToolTip(Txt_Input_High_Out1, Sen.Tmin() & " to " & Sen.Tmax())
                End If
            Next
        ElseIf CB_Sensor_Connection_A_1.Text = "Potentiometer" Then
            ToolTip1.SetToolTip(Txt_Input_High_Out1, " 0% to 100%")
        ElseIf CB_Sensor_Connection_A_1.Text = "TC" Then
            For Each Sen In General.Sensors
                If Sen.name = CB_Sensor_Type_A.Text Then
                    ToolTip1.SetToolTip(Txt_Input_High_Out1, Sen.Tmin() & " to " & Sen.Tmax())
                End If
            Next
        End If
    End Sub
    Private Sub txt_Output2_Low_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Output2_Low.MouseEnter
        ToolTip1.ToolTipTitle = "Allowed Values"
        ' All output 2 fields shown here share the same fixed range, whatever the sensor
        ' connection.
        ToolTip1.SetToolTip(txt_Output2_Low, " 0 to 24000 ")
    End Sub
    Private Sub txt_Output2_High_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Output2_High.MouseEnter
        ToolTip1.ToolTipTitle = "Allowed Values"
        ToolTip1.SetToolTip(txt_Output2_High, " 0 to 24000 ")
    End Sub
    Private Sub txt_UnderRange2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_UnderRange2.MouseEnter
        ToolTip1.ToolTipTitle = "Allowed Values"
        ToolTip1.SetToolTip(txt_UnderRange2, " 0 to 24000 ")

    End Sub
    Private Sub txt_OverRange2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_OverRange2.MouseEnter
        ToolTip1.ToolTipTitle = "Allowed Values"
        ToolTip1.SetToolTip(txt_OverRange2, " 0 to 24000 ")
    End Sub
    Private Sub txt_Fault_Output_Value_Out2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Fault_Output_Value_Out2.MouseEnter
        ToolTip1.ToolTipTitle = "Allowed Values"
        ToolTip1.SetToolTip(txt_Fault_Output_Value_Out2, " 0 to 24000 ")
    End Sub
    Private Sub txt_LowThr_2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_LowThr_2.MouseEnter
        ' Channel B supplies the range only when the alarm function is "Input 2" and
        ' D5000ModelIndex is 4. Every other combination uses channel A's connection and sensor
        ' type.
        If CB_Alr2_Output2_Functions.Text = "Input 2" And General.D5000ModelIndex = 4 Then
            ToolTip1.ToolTipTitle = "Allowed Values"
            If CB_Sensor_Connection_B_1.Text = "Voltage" Then
                ToolTip1.SetToolTip(txt_LowThr_2, " -50 mV to 80 mV")
            ElseIf CB_Sensor_Connection_B_1.Text = "RTD" Or CB_Sensor_Connection_B_1.Text = "TC" Then
                For Each Sen In General.Sensors
                    If Sen.name = Cb_Sensor_Type_B.Text Then
                        ToolTip1.SetToolTip(txt_LowThr_2, Sen.Tmin() & " to " & Sen.Tmax())
                    End If
                Next
            ElseIf CB_Sensor_Connection_B_1.Text = "Resistance" Then
                ToolTip1.SetToolTip(txt_LowThr_2, " 0Ω to 4000Ω")
            ElseIf CB_Sensor_Connection_B_1.Text = "Potentiometer" Then
                ToolTip1.SetToolTip(txt_LowThr_2, " 0% to 100%")
            End If
        Else
            ToolTip1.ToolTipTitle = "Allowed Values"
            If CB_Sensor_Connection_A_1.Text = "Voltage" Then
                ToolTip1.SetToolTip(txt_LowThr_2, " -50 mV to 80 mV")
            ElseIf CB_Sensor_Connection_A_1.Text = "RTD" Or CB_Sensor_Connection_A_1.Text = "TC" Then
                For Each Sen In General.Sensors
                    If Sen.name = CB_Sensor_Type_A.Text Then
                        ToolTip1.SetToolTip(txt_LowThr_2, Sen.Tmin() & " to " & Sen.Tmax())
                    End If
                Next
            ElseIf CB_Sensor_Connection_A_1.Text = "Resistance" Then
                ToolTip1.SetToolTip(txt_LowThr_2, " 0Ω to 4000Ω")
            ElseIf CB_Sensor_Connection_A_1.Text = "Potentiometer" Then
                ToolTip1.SetToolTip(txt_LowThr_2, " 0% to 100%")
            End If
        End If
    End Sub
    Private Sub txt_HighThr_2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_HighThr_2.MouseEnter
        If CB_Alr2_Output2_Functions.Text = "Input 2" And General.D5000ModelIndex = 4 Then
            ToolTip1.ToolTipTitle = "Allowed Values"
            If CB_Sensor_Connection_B_1.Text = "Voltage" Then
                ToolTip1.SetToolTip(txt_HighThr_2, " -50 mV to 80 mV")
            ElseIf CB_Sensor_Connection_B_1.Text = "RTD" Or CB_Sensor_Connection_B_1.Text = "TC" Then
                For Each Sen In General.Sensors
                    If Sen.name = Cb_Sensor_Type_B.Text Then
                        ToolTip1.SetToolTip(txt_HighThr_2, Sen.Tmin() & " to " & Sen.Tmax())
                    End If
                Next
            ElseIf CB_Sensor_Connection_B_1.Text = "Resistance" Then
                ToolTip1.SetToolTip(txt_HighThr_2, " 0Ω to 4000Ω")
            ElseIf CB_Sensor_Connection_B_1.Text = "Potentiometer" Then
                ToolTip1.SetToolTip(txt_HighThr_2, " 0% to 100%")
            End If
        Else
            ToolTip1.ToolTipTitle = "Allowed Values"
            If CB_Sensor_Connection_A_1.Text = "Voltage" Then
                ToolTip1.SetToolTip(txt_HighThr_2, " -50 mV to 80 mV")
            ElseIf CB_Sensor_Connection_A_1.Text = "RTD" Or CB_Sensor_Connection_A_1.Text = "TC" Then
                For Each Sen In General.Sensors
                    If Sen.name = CB_Sensor_Type_A.Text Then
                        ToolTip1.SetToolTip(txt_HighThr_2, Sen.Tmin() & " to " & Sen.Tmax())
                    End If
                Next
            ElseIf CB_Sensor_Connection_A_1.Text = "Resistance" Then
                ToolTip1.SetToolTip(txt_HighThr_2, " 0Ω to 4000Ω")
            ElseIf CB_Sensor_Connection_A_1.Text = "Potentiometer" Then
                ToolTip1.SetToolTip(txt_HighThr_2, " 0% to 100%")
            End If
        End If
    End Sub
    Private Sub txt_LowHyst_2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_LowHyst_2.MouseEnter
        If CB_Alr2_Output2_Functions.Text = "Input 2" And General.D5000ModelIndex = 4 Then
            ToolTip1.ToolTipTitle = "Allowed Values"
            If CB_Sensor_Connection_B_1.Text = "Voltage" Then
                ' Hysteresis limits are separate literals from the threshold limits: 0 to 50 mV
                ' instead of -50 to 80 mV, 0 to 2000 Ω instead of 0 to 4000 Ω, and 0 to 50 %
                ' instead of 0 to 100 %. Changing one set does not change the other.
                ToolTip1.SetToolTip(txt_LowHyst_2, " 0 mV to 50 mV")
            ElseIf CB_Sensor_Connection_B_1.Text = "RTD" Or CB_Sensor_Connection_B_1.Text = "TC" Then
                For Each Sen In General.Sensors
                    ' For RTD and TC the hysteresis range comes from the fixed Sensors entry named
                    ' "LowHystC2", not from the selected sensor type. The range is therefore the
                    ' same for every RTD or thermocouple.
                    If Sen.name = "LowHystC2" Then
                        ToolTip1.SetToolTip(txt_LowHyst_2, Sen.Tmin() & " to " & Sen.Tmax())
                    End If
                Next
            ElseIf CB_Sensor_Connection_B_1.Text = "Resistance" Then
                ToolTip1.SetToolTip(txt_LowHyst_2, " 0Ω to 2000Ω")
            ElseIf CB_Sensor_Connection_B_1.Text = "Potentiometer" Then
                ToolTip1.SetToolTip(txt_LowHyst_2, " 0% to 50%")
            End If
        Else
            ToolTip1.ToolTipTitle = "Allowed Values"
            If CB_Sensor_Connection_A_1.Text = "Voltage" Then
                ToolTip1.SetToolTip(txt_LowHyst_2, " 0 mV to 50 mV")
            ElseIf CB_Sensor_Connection_A_1.Text = "RTD" Or CB_Sensor_Connection_A_1.Text = "TC" Then
                For Each Sen In General.Sensors
                    If Sen.name = "LowHystC2" Then
                        ToolTip1.SetToolTip(txt_LowHyst_2, Sen.Tmin() & " to " & Sen.Tmax())
                    End If
                Next
            ElseIf CB_Sensor_Connection_A_1.Text = "Resistance" Then
                ToolTip1.SetToolTip(txt_LowHyst_2, " 0Ω to 2000Ω")
            ElseIf CB_Sensor_Connection_A_1.Text = "Potentiometer" Then
                ToolTip1.SetToolTip(txt_LowHyst_2, " 0% to 50%")
            End If
        End If
    End Sub
    Private Sub txt_HighHyst_2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_HighHyst_2.MouseEnter
        If CB_Alr2_Output2_Functions.Text = "Input 2" And General.D5000ModelIndex = 4 Then
            ToolTip1.ToolTipTitle = "Allowed Values"
            If CB_Sensor_Connection_B_1.Text = "Voltage" Then
                ToolTip1.SetToolTip(txt_HighHyst_2, " 0 mV to 50 mV")
            ElseIf CB_Sensor_Connection_B_1.Text = "RTD" Or CB_Sensor_Connection_B_1.Text = "TC" Then
                For Each Sen In General.Sensors
                    ' This looks up the fixed entry "HighhystC2" by exact string match. If no
                    ' entry has that name, SetToolTip is not called and the previous tooltip text
                    ' stays.
                    If Sen.name = "HighhystC2" Then
                        ToolTip1.SetToolTip(txt_HighHyst_2, Sen.Tmin() & " to " & Sen.Tmax())
                    End If
                Next
            ElseIf CB_Sensor_Connection_B_1.Text = "Resistance" Then
                ToolTip1.SetToolTip(txt_HighHyst_2, " 0Ω to 2000Ω")
            ElseIf CB_Sensor_Connection_B_1.Text = "Potentiometer" Then
                ToolTip1.SetToolTip(txt_HighHyst_2, " 0% to 50%")
            End If
        Else
            ToolTip1.ToolTipTitle = "Allowed Values"
            If CB_Sensor_Connection_A_1.Text = "Voltage" Then
                ToolTip1.SetToolTip(txt_HighHyst_2, " 0 mV to 50 mV")
            ElseIf CB_Sensor_Connection_A_1.Text = "RTD" Or CB_Sensor_Connection_A_1.Text = "TC" Then
                For Each Sen In General.Sensors
                    If Sen.name = "HighhystC2" Then
                        ToolTip1.SetToolTip(txt_HighHyst_2, Sen.Tmin() & " to " & Sen.Tmax())
                    End If
                Next
            ElseIf CB_Sensor_Connection_A_1.Text = "Resistance" Then
                ToolTip1.SetToolTip(txt_HighHyst_2, " 0Ω to 2000Ω")
            ElseIf CB_Sensor_Connection_A_1.Text = "Potentiometer" Then
                ToolTip1.SetToolTip(txt_HighHyst_2, " 0% to 50%")
            End If
        End If
    End Sub
    ''' <summary>
    ''' The delay range is fixed, whatever the sensor connection.
    ''' </summary>
    Private Sub txt_OffDelay_2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_OffDelay_2.MouseEnter
        ToolTip1.ToolTipTitle = "Allowed Values"
        ToolTip1.SetToolTip(txt_OffDelay_2, " 0s to 1000s")
    End Sub
    Private Sub txt_OnDelay_2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_OnDelay_2.MouseEnter
        ToolTip1.ToolTipTitle = "Allowed Values"
        ToolTip1.SetToolTip(txt_OnDelay_2, " 0s to 1000s")
    End Sub
    ''' <summary>
    ''' This method has no Handles clause, so it runs only if it is attached with AddHandler.
    ''' </summary>
    Private Sub Txt_Input_Low_Out2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        ToolTip1.ToolTipTitle = "Allowed Values"
        If CB_Sensor_Connection_B_1.Text = "Voltage" Then
            ToolTip1.SetToolTip(Txt_Input_Low_Out2, " -50mV to 80mV")
        ElseIf CB_Sensor_Connection_B_1.Text = "RTD" Then
            For Each Sen In General.Sensors
                If Sen.name = Cb_Sensor_Type_B.Text Then
                    ToolTip1.SetToolTip(Txt_Input_Low_Out2, Sen.Tmin() & " to " & Sen.Tmax())
                End If
            Next
        ElseIf CB_Sensor_Connection_B_1.Text = "Resistance" Then
            ToolTip1.SetToolTip(Txt_Input_Low_Out2, " 0Ω to 4000Ω")
        ElseIf CB_Sensor_Connection_B_1.Text = "Potentiometer" Then
            ToolTip1.SetToolTip(Txt_Input_Low_Out2, " 0% to 100%")
        ElseIf CB_Sensor_Connection_B_1.Text = "TC" Then
            For Each Sen In General.Sensors
                If Sen.name = Cb_Sensor_Type_B.Text Then
                    ToolTip1.SetToolTip(Txt_Input_Low_Out2, Sen.Tmin() & " to " & Sen.Tmax())
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' This method has no Handles clause, so it runs only if it is attached with AddHandler. It
    ''' always reads channel B.
    ''' </summary>
    Private Sub Txt_Input_High_Out2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        ToolTip1.ToolTipTitle = "Allowed Values"
        If CB_Sensor_Connection_B_1.Text = "Voltage" Then
            ToolTip1.SetToolTip(Txt_Input_High_Out2, " -50mV to 80mV")
        ElseIf CB_Sensor_Connection_B_1.Text = "Resistance" Then
            ToolTip1.SetToolTip(Txt_Input_High_Out2, " 0Ω to 4000Ω")
        ElseIf CB_Sensor_Connection_B_1.Text = "RTD" Then
            For Each Sen In General.Sensors
                If Sen.name = Cb_Sensor_Type_B.Text Then
                    ToolTip1.SetToolTip(Txt_Input_High_Out2, Sen.Tmin() & " to " & Sen.Tmax())
                End If
            Next
        ElseIf CB_Sensor_Connection_B_1.Text = "Potentiometer" Then
            ToolTip1.SetToolTip(Txt_Input_High_Out2, " 0% to 100%")
        ElseIf CB_Sensor_Connection_B_1.Text = "TC" Then
            For Each Sen In General.Sensors
                If Sen.name = Cb_Sensor_Type_B.Text Then
                    ToolTip1.SetToolTip(Txt_Input_High_Out2, Sen.Tmin() & " to " & Sen.Tmax())
                End If
            Next
        End If
    End Sub
    Private Sub Gb_Alarm2_SettingLabels()
        ' Here only the function text chooses the channel. The tooltip handlers also require
        ' D5000ModelIndex = 4, so with another model index the labels follow channel B while the
        ' tooltips follow channel A.
        If CB_Alr2_Output2_Functions.Text = "Input 2"
            If CB_Sensor_Connection_B_1.Text = "TC" or CB_Sensor_Connection_B_1.Text = "RTD" then
                ' A value of 0 selects °F, and any other value selects °C.
                If General.TemperatureScaleSelected = 0
                    lbl_Low_Hyst2.Text = "Low Hysteresis (°F)"
                    lbl_High_Hyst2.Text = "High Hysteresis (°F)"
                    lbl_Low_Thr2.Text = "Low Set (°F)"
                    lbl_High_Thr2.Text = "High Set (°F)"
                    ' Downscale and Upscale are relabelled only for TC or RTD on channel B. For
                    ' other connections, and in the channel A branch, these two labels keep their
                    ' previous text.
                    lbl_Input_Low_Out2.Text = "Downscale (°F)"
                    lbl_Input_High_Out2.Text = "Upscale (°F)"

                Else
                    lbl_Low_Hyst2.Text = "Low Hysteresis (°C)"
                    lbl_High_Hyst2.Text = "High Hysteresis (°C)"
                    lbl_Low_Thr2.Text = "Low Set (°C)"
                    lbl_High_Thr2.Text = "High Set (°C)"
                    lbl_Input_Low_Out2.Text = "Downscale (°C)"
                    lbl_Input_High_Out2.Text = "Upscale (°C)"
                End if
            ElseIf CB_Sensor_Connection_B_1.Text = "Resistance"
                lbl_Low_Hyst2.Text = "Low Hysteresis (Ω)"
                lbl_High_Hyst2.Text = "High Hysteresis (Ω)"
                lbl_Low_Thr2.Text = "Low Set (Ω)"
                lbl_High_Thr2.Text = "High Set (Ω)"
            ElseIf CB_Sensor_Connection_B_1.Text = "Potentiometer"
                lbl_Low_Hyst2.Text = "Low Hysteresis (%)"
                lbl_High_Hyst2.Text = "High Hysteresis (%)"
                lbl_Low_Thr2.Text = "Low Set (%)"
                lbl_High_Thr2.Text = "High Set (%)"
            ElseIf CB_Sensor_Connection_B_1.Text = "Voltage"
                lbl_Low_Hyst2.Text = "Low Hysteresis (mV)"
                lbl_High_Hyst2.Text = "High Hysteresis (mV)"
                lbl_Low_Thr2.Text = "Low Set (mV)"
                lbl_High_Thr2.Text = "High Set (mV)"
            End if
        Else
            If CB_Sensor_Connection_A_1.Text = "TC" or CB_Sensor_Connection_A_1.Text = "RTD" then
                If General.TemperatureScaleSelected = 0
                    lbl_Low_Hyst2.Text = "Low Hysteresis (°F)"
                    lbl_High_Hyst2.Text = "High Hysteresis (°F)"
                    lbl_Low_Thr2.Text = "Low Set (°F)"
                    lbl_High_Thr2.Text = "High Set (°F)"

                Else
                    lbl_Low_Hyst2.Text = "Low Hysteresis (°C)"
                    lbl_High_Hyst2.Text = "High Hysteresis (°C)"
                    lbl_Low_Thr2.Text = "Low Set (°C)"
                    lbl_High_Thr2.Text = "High Set (°C)"

                End if
            ElseIf CB_Sensor_Connection_A_1.Text = "Resistance"
                lbl_Low_Hyst2.Text = "Low Hysteresis (Ω)"
                lbl_High_Hyst2.Text = "High Hysteresis (Ω)"
                lbl_Low_Thr2.Text = "Low Set (Ω)"
                lbl_High_Thr2.Text = "High Set (Ω)"
            ElseIf CB_Sensor_Connection_A_1.Text = "Potentiometer"
                lbl_Low_Hyst2.Text = "Low Hysteresis (%)"
                lbl_High_Hyst2.Text = "High Hysteresis (%)"
                lbl_Low_Thr2.Text = "Low Set (%)"
                lbl_High_Thr2.Text = "High Set (%)"
            ElseIf CB_Sensor_Connection_A_1.Text = "Voltage"
                lbl_Low_Hyst2.Text = "Low Hysteresis (mV)"
                lbl_High_Hyst2.Text = "High Hysteresis (mV)"
                lbl_Low_Thr2.Text = "Low Set (mV)"
                lbl_High_Thr2.Text = "High Set (mV)"
            End if

        End if


    End Sub
    ''' <summary>
    ''' This method has no Handles clause. Labels and range checks refresh only while
    ''' General.ReadModule is True; otherwise a new selection leaves them as they were.
    ''' </summary>
    Private Sub CB_Alr2_Output2_Functions_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If General.ReadModule = True Then
            Gb_Alarm2_SettingLabels()
            LowHyst2_Check()
            HighHyst2_Check()
            txt_HighThr_2_Check()
            txt_LowThr_2_Check()

        End If
    End Sub
    ''' <summary>
    ''' This method has no Handles clause. Like the alarm 2 handler, it does nothing unless
    ''' General.ReadModule is True.
    ''' </summary>
    Private Sub CB_Alr1_Output1_Functions_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If General.ReadModule = True Then
            Gb_Alarm1_SettingLabels()
            LowHyst1_Check()
            HighHyst1_Check()
            txt_HighThr_1_Check()
            txt_LowThr_1_Check()
        End If
    End Sub

End Class
