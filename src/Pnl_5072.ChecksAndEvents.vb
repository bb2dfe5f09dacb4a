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
        ' Each branch compares the combo box's displayed text. If the text matches none of the
        ' five connection names, no branch runs and the box keeps whatever tooltip it had before.
        If CB_Sensor_Connection_A_1.Text = "Voltage" Then
            ' These input ranges write the unit straight after the number (" -50mV"), while the
            ' alarm threshold handlers put a space before it (" -50 mV"). The two sets are
            ' separate literals.
            ToolTip1.SetToolTip(Txt_Input_High_Out1, " -50mV to 80mV")
        ElseIf CB_Sensor_Connection_A_1.Text = "Resistance" Then
            ' The input range for Resistance is 0 to 4000 Ω. The hysteresis handlers use their own
            ' literal of 0 to 2000 Ω.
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
            ' The TC branch does the same Sensors lookup by type name as the RTD branch. The
            ' threshold handlers handle both connections in one combined branch.
            For Each Sen In General.Sensors
                If Sen.name = CB_Sensor_Type_A.Text Then
                    ToolTip1.SetToolTip(Txt_Input_High_Out1, Sen.Tmin() & " to " & Sen.Tmax())
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' This literal states the same 0 to 24000 span as OutputRange, which FieldInRange uses to
    ''' validate these boxes. Editing one does not change the other.
    ''' </summary>
    Private Sub txt_Output2_Low_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Output2_Low.MouseEnter
        ToolTip1.ToolTipTitle = "Allowed Values"
        ' All output 2 fields shown here share the same fixed range, whatever the sensor
        ' connection.
        ToolTip1.SetToolTip(txt_Output2_Low, " 0 to 24000 ")
    End Sub
    ''' <summary>
    ''' Same fixed output range as the other output 2 tooltips. It is independent of the scale
    ''' defaults that CB_Output_Type_SelectedIndexChanged writes into these boxes.
    ''' </summary>
    Private Sub txt_Output2_High_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Output2_High.MouseEnter
        ToolTip1.ToolTipTitle = "Allowed Values"
        ToolTip1.SetToolTip(txt_Output2_High, " 0 to 24000 ")
    End Sub
    ''' <summary>
    ''' The validation default for this box is 3600, applied by Range_LostFocus when the entry is
    ''' rejected. The tooltip states only the span.
    ''' </summary>
    Private Sub txt_UnderRange2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_UnderRange2.MouseEnter
        ToolTip1.ToolTipTitle = "Allowed Values"
        ToolTip1.SetToolTip(txt_UnderRange2, " 0 to 24000 ")

    End Sub
    ''' <summary>
    ''' The validation default for this box is 20800, applied by Range_LostFocus when the entry is
    ''' rejected.
    ''' </summary>
    Private Sub txt_OverRange2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_OverRange2.MouseEnter
        ToolTip1.ToolTipTitle = "Allowed Values"
        ToolTip1.SetToolTip(txt_OverRange2, " 0 to 24000 ")
    End Sub
    ''' <summary>
    ''' Output 2's fault value is validated in txt_Fault_Output_Value_LostFocus with default 22000.
    ''' That handler is shared with output 1.
    ''' </summary>
    Private Sub txt_Fault_Output_Value_Out2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Fault_Output_Value_Out2.MouseEnter
        ToolTip1.ToolTipTitle = "Allowed Values"
        ToolTip1.SetToolTip(txt_Fault_Output_Value_Out2, " 0 to 24000 ")
    End Sub
    ''' <summary>
    ''' The tooltip text here follows the same channel choice as Alarm2Range(""). That function is
    ''' what txt_LowThr_2_Check validates against, so the tooltip and the clamp agree on the
    ''' channel.
    ''' </summary>
    Private Sub txt_LowThr_2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_LowThr_2.MouseEnter
        ' Channel B supplies the range only when the alarm function is "Input 2" and
        ' D5000ModelIndex is 4. Every other combination uses channel A's connection and sensor
        ' type.
        If CB_Alr2_Output2_Functions.Text = "Input 2" And General.D5000ModelIndex = 4 Then
            ' The title is set inside each branch rather than once before the If. Both branches
            ' set it, so it is set on every call.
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
    ''' <summary>
    ''' The high threshold uses exactly the same channel choice and ranges as the low threshold.
    ''' Both thresholds live within the sensor's input range.
    ''' </summary>
    Private Sub txt_HighThr_2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_HighThr_2.MouseEnter
        ' Same condition as Alarm2Range, so this tooltip matches the range that
        ' txt_HighThr_2_Check enforces.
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
    ''' <summary>
    ''' The hysteresis tooltip uses the condition and channel choice of the threshold tooltips, but
    ''' its own smaller fixed ranges. This matches Alarm2Range("LowHystC2").
    ''' </summary>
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
            ' On channel A the RTD/TC branch still reads the shared "LowHystC2" entry. Channel A
            ' and channel B show the same hysteresis range for temperature sensors.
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
    ''' <summary>
    ''' This mirrors txt_LowHyst_2_MouseEnter, but looks up "HighhystC2", the same spelling
    ''' HighHyst2_Check passes to Alarm2Range.
    ''' </summary>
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
            ' With the Else branch, a non-"Input 2" function uses channel A's connection to pick
            ' between the fixed mV, Ω and % ranges and the "HighhystC2" entry.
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
        ' The literal matches DelayRange {0, 1000}, which Delay_LostFocus and Final_Check use. The
        ' tooltip does not read that array.
        ToolTip1.SetToolTip(txt_OffDelay_2, " 0s to 1000s")
    End Sub
    ''' <summary>
    ''' Same fixed delay range as the off delay. Alarm 1's delays share it through
    ''' Delay1_MouseEnter.
    ''' </summary>
    Private Sub txt_OnDelay_2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_OnDelay_2.MouseEnter
        ToolTip1.ToolTipTitle = "Allowed Values"
        ToolTip1.SetToolTip(txt_OnDelay_2, " 0s to 1000s")
    End Sub
    ''' <summary>
    ''' Input 2's downscale always reads channel B, whatever the alarm function or model index. This
    ''' matches the range Final_Check applies to Txt_Input_Low_Out2 on index 4.
    ''' </summary>
    Private Sub Txt_Input_Low_Out2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_Input_Low_Out2.MouseEnter
        ToolTip1.ToolTipTitle = "Allowed Values"
        If CB_Sensor_Connection_B_1.Text = "Voltage" Then
            ToolTip1.SetToolTip(Txt_Input_Low_Out2, " -50mV to 80mV")
        ElseIf CB_Sensor_Connection_B_1.Text = "RTD" Then
            For Each Sen In General.Sensors
                ' The type name is matched against every Sensors entry. A later entry with the
                ' same name overrides an earlier one's text, because the loop does not stop at a
                ' match.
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
    ''' It always reads channel B.
    ''' </summary>
    Private Sub Txt_Input_High_Out2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_Input_High_Out2.MouseEnter
        ToolTip1.ToolTipTitle = "Allowed Values"
        ' If channel B's connection text is not one of the five handled names, the box keeps its
        ' previous tooltip.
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
    ''' <summary>
    ''' Sets the unit suffix of alarm 2's threshold and hysteresis labels.
    ''' CB_Alr2_Output2_Functions_SelectedIndexChanged calls it before the range checks. The units
    ''' follow the connection chosen here: °F or °C for TC and RTD, Ω, % or mV otherwise.
    ''' </summary>
    Private Sub Gb_Alarm2_SettingLabels()
        ' Here only the function text chooses the channel. The tooltip handlers also require
        ' D5000ModelIndex = 4, so with another model index the labels follow channel B while the
        ' tooltips follow channel A.
        If CB_Alr2_Output2_Functions.Text = "Input 2"
            ' A connection text outside the five names matches no branch, so every label keeps its
            ' previous unit.
            If CB_Sensor_Connection_B_1.Text = "TC" or CB_Sensor_Connection_B_1.Text = "RTD" then
                ' A value of 0 selects °F, and any other value selects °C.
                If General.TemperatureScaleSelected = TTemperatureScale.Fahrenheit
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
            ' The channel A branch sets the same four alarm labels. It never writes
            ' lbl_Input_Low_Out2 or lbl_Input_High_Out2, because those belong to input 2.
            If CB_Sensor_Connection_A_1.Text = "TC" or CB_Sensor_Connection_A_1.Text = "RTD" then
                If General.TemperatureScaleSelected = TTemperatureScale.Fahrenheit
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
    ''' Labels and range checks refresh only while General.ReadModule is True; otherwise a new
    ''' selection leaves them as they were.
    ''' </summary>
    Private Sub CB_Alr2_Output2_Functions_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_Alr2_Output2_Functions.SelectedIndexChanged
        If General.ReadModule = True Then
            ' The labels are refreshed first, then all four alarm 2 boxes are passed through
            ' FieldInRange against the newly selected channel's range. The checks run with loud
            ' False, so values are adjusted without a message box.
            Gb_Alarm2_SettingLabels()
            LowHyst2_Check()
            HighHyst2_Check()
            txt_HighThr_2_Check()
            ' The return values are ignored here. The checks are run for their effect on the
            ' boxes' text, not to block the selection.
            txt_LowThr_2_Check()

        End If
    End Sub
    ''' <summary>
    ''' Like the alarm 2 handler, it does nothing unless General.ReadModule is True.
    ''' </summary>
    Private Sub CB_Alr1_Output1_Functions_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_Alr1_Output1_Functions.SelectedIndexChanged
        If General.ReadModule = True Then
            ' Alarm 1's checks always use channel A through SensorRange. Changing its function
            ' text therefore changes the labels, but not the range the values are checked against.
            Gb_Alarm1_SettingLabels()
            LowHyst1_Check()
            HighHyst1_Check()
            txt_HighThr_1_Check()
            txt_LowThr_1_Check()
        End If
    End Sub


#Region "CHECKS"

    ''' <summary>
    ''' The allowed range of an input value (hyst = "") or of an alarm hysteresis (hyst = the
    ''' Sensors entry used for TC and RTD), as the MouseEnter tooltips state it. Nothing when
    ''' unknown (for example a Custom sensor).
    ''' </summary>
    Private Function SensorRange(ByVal conn As String, ByVal sensor As String, Optional ByVal hyst As String = "") As Double()
        ' With hyst "" the input range applies. With any other hyst, the fixed connections return
        ' their hysteresis literals, and the sensor argument is ignored. For example,
        ' ("Resistance", x, "LowHystC2") gives {0, 2000}, and ("Voltage", x) gives {-50, 80}.
        Select Case conn
            Case "Voltage" : Return If(hyst = "", New Double() {-50, 80}, New Double() {0, 50})
            Case "Resistance" : Return If(hyst = "", New Double() {0, 4000}, New Double() {0, 2000})
            Case "Potentiometer" : Return If(hyst = "", New Double() {0, 100}, New Double() {0, 50})
            ' For TC and RTD the Sensors entry is found by name: the sensor type for inputs and
            ' thresholds, and the hyst name for hysteresis. The Return exits at the first matching
            ' entry.
            Case "TC", "RTD"
                For Each Sen In General.Sensors
                    If Sen.name = If(hyst = "", sensor, hyst) Then Return New Double() {Sen.Tmin(), Sen.Tmax()}
                Next
        End Select
        ' This is reached for any other connection text, or when no Sensors entry has the
        ' looked-up name. FieldInRange treats Nothing as "any number".
        Return Nothing
    End Function

    ''' <summary>
    ''' Alarm 2 follows channel B only for "Input 2" on index 4, like its tooltips.
    ''' </summary>
    Private Function Alarm2Range(ByVal hyst As String) As Double()
        ' Same condition as the alarm 2 tooltips. `And` evaluates both sides, and both are plain
        ' reads with no side effects.
        If CB_Alr2_Output2_Functions.Text = "Input 2" And General.D5000ModelIndex = 4 Then
            Return SensorRange(CB_Sensor_Connection_B_1.Text, Cb_Sensor_Type_B.Text, hyst)
        End If
        Return SensorRange(CB_Sensor_Connection_A_1.Text, CB_Sensor_Type_A.Text, hyst)
    End Function

    ''' <summary>
    ''' Cold junction ranges come from Sensors entries named "CJRefA" and "CJRefB", looked up
    ''' through the TC path. A name with no entry gives Nothing.
    ''' </summary>
    Private Function CJRange(ByVal name As String) As Double()
        Return SensorRange("TC", name)
    End Function

    ''' <summary>
    ''' Shared by the output boxes' validation in FieldInRange. Readonly fixes the array reference
    ''' only; the two elements themselves could still be assigned.
    ''' </summary>
    Private ReadOnly OutputRange() As Double = {0, 24000}
    Private ReadOnly DelayRange() As Double = {0, 1000}
    ''' <summary>
    ''' The offset and multiplier tooltips are built from these same arrays, so editing a bound here
    ''' changes both the check and the displayed range.
    ''' </summary>
    Private ReadOnly OffsetRange() As Double = {-1000, 1000}
    Private ReadOnly MultRange() As Double = {0, 65}

    ''' <summary>
    ''' Clamps or resets the box through Txt_Box_Parser (",", out of range, not a number). A bad
    ''' value gives False, with a message when loud. A Nothing range only requires a number; a
    ''' missing default is the range value nearest 0.
    ''' </summary>
    Private Function FieldInRange(ByVal tb As TextBox, ByVal r() As Double, ByVal name As String, ByVal loud As Boolean, Optional ByVal def As Double = Double.NaN) As Boolean
        ' With no known range, the bounds become the full Double span, so any value the parser
        ' accepts as a number passes.
        If r Is Nothing Then r = New Double() {Double.MinValue, Double.MaxValue}
        ' NaN marks "no default given", since a Double optional cannot be Nothing. The default is
        ' 0 clamped into the range. For example, {-50, 80} gives 0, {200, 850} gives 200, and
        ' {-200, -10} gives -10.
        If Double.IsNaN(def) Then def = Math.Min(Math.Max(0, r(0)), r(1))
        ' The parser works on a copy of the text. The box is written only when that copy changed.
        Dim s As String = tb.Text
        Dim ok As Boolean = General.Txt_Box_Parser(s, r(0), r(1), def, True)
        ' A write raises the box's TextChanged. For boxes wired to OnAnyChange, this marks the
        ' configuration changed when Star is set.
        If tb.Text <> s Then tb.Text = s
        ' A silent call (loud False) may still have rewritten the box, even though no message is
        ' shown.
        If Not ok And loud Then
            MsgBox(name & " must be a number from " & r(0) & " to " & r(1) & ". " & vbCrLf & _
                   "Please verify and retry. ", MsgBoxStyle.Critical, "Incorrect " & name)
        End If
        Return ok
    End Function

    ''' <summary>
    ''' First gate before Write and Save: every numeric box of the model in its range.
    ''' </summary>
    Friend Function Final_Check() As Boolean
        ' AndAlso stops at the first failure. That box's message is shown, and no later box is
        ' checked or rewritten. Channel A, output 1 and alarm 2 are checked on every model index.
        If Not (FieldInRange(Txt_Input_Low_Out1, SensorRange(CB_Sensor_Connection_A_1.Text, CB_Sensor_Type_A.Text), "Input 1 Downscale", True) _
            AndAlso FieldInRange(Txt_Input_High_Out1, SensorRange(CB_Sensor_Connection_A_1.Text, CB_Sensor_Type_A.Text), "Input 1 Upscale", True) _
            AndAlso FieldInRange(txt_Cold_Junction_Temperature_A, CJRange("CJRefA"), "Cold Junction Reference A", True) _
            AndAlso FieldInRange(txt_Offset_A, OffsetRange, "Offset A", True) _
            AndAlso FieldInRange(txt_Mult_A, MultRange, "Multiplier A", True, 1) _
            AndAlso FieldInRange(txt_Fault_Output_Value_Out1, OutputRange, "Fault Value Output1", True, 22000) _
            AndAlso FieldInRange(txt_UnderRange1, OutputRange, "Under Range Output1", True, 3600) _
            AndAlso FieldInRange(txt_OverRange1, OutputRange, "Over Range Output1", True, 20800) _
            AndAlso txt_LowThr_2_Check(True) AndAlso txt_HighThr_2_Check(True) _
            AndAlso LowHyst2_Check(True) AndAlso HighHyst2_Check(True) _
            AndAlso FieldInRange(txt_OnDelay_2, DelayRange, "Alarm 2 On Delay", True) _
            AndAlso FieldInRange(txt_OffDelay_2, DelayRange, "Alarm 2 Off Delay", True)) Then Return False
        ' Channel B's input, cold junction, offset, multiplier and output 2 values are checked
        ' only on model index 4. On other indexes these boxes are not validated here.
        If General.D5000ModelIndex = 4 AndAlso Not (FieldInRange(Txt_Input_Low_Out2, SensorRange(CB_Sensor_Connection_B_1.Text, Cb_Sensor_Type_B.Text), "Input 2 Downscale", True) _
            AndAlso FieldInRange(Txt_Input_High_Out2, SensorRange(CB_Sensor_Connection_B_1.Text, Cb_Sensor_Type_B.Text), "Input 2 Upscale", True) _
            AndAlso FieldInRange(txt_Cold_Junction_Temperature_B, CJRange("CJRefB"), "Cold Junction Reference B", True) _
            AndAlso FieldInRange(txt_Offset_B, OffsetRange, "Offset B", True) _
            AndAlso FieldInRange(txt_Mult_B, MultRange, "Multiplier B", True, 1) _
            AndAlso FieldInRange(txt_Fault_Output_Value_Out2, OutputRange, "Fault Value Output2", True, 22000) _
            AndAlso FieldInRange(txt_UnderRange2, OutputRange, "Under Range Output2", True, 3600) _
            AndAlso FieldInRange(txt_OverRange2, OutputRange, "Over Range Output2", True, 20800)) Then Return False
        ' Alarm 1 is checked only on model index 5, which is also the only index where
        ' LowHighThrCheck compares its thresholds.
        If General.D5000ModelIndex = 5 AndAlso Not (txt_LowThr_1_Check(True) AndAlso txt_HighThr_1_Check(True) _
            AndAlso LowHyst1_Check(True) AndAlso HighHyst1_Check(True) _
            AndAlso FieldInRange(txt_OnDelay_1, DelayRange, "Alarm 1 On Delay", True) _
            AndAlso FieldInRange(txt_OffDelay_1, DelayRange, "Alarm 1 Off Delay", True)) Then Return False
        ' Reached only when every checked box passed, with each box already rewritten by its
        ' parser call where needed.
        Return True
    End Function

    ''' <summary>
    ''' Low Set not above High Set, for alarm 2 and, on index 5, alarm 1. Runs after Final_Check,
    ''' so the boxes hold numbers.
    ''' </summary>
    Friend Function LowHighThrCheck() As Boolean
        ' Alarm 2 is always compared. Alarm 1 is compared only when D5000ModelIndex is 5, because
        ' OrElse skips the second test on any other index. If alarm 2 fails, alarm 1 is not
        ' compared.
        Return ThresholdOrder(txt_LowThr_2, txt_HighThr_2, "Alarm 2") AndAlso _
            (General.D5000ModelIndex <> 5 OrElse ThresholdOrder(txt_LowThr_1, txt_HighThr_1, "Alarm 1"))
    End Function

    Private Function ThresholdOrder(ByVal low As TextBox, ByVal high As TextBox, ByVal alarm As String) As Boolean
        ' Val reads the leading numeric part of the text. Equal values pass. For example, low "10"
        ' with high "5" fails and shows the message, while "5" and "5" pass.
        If Val(low.Text) <= Val(high.Text) Then Return True
        MsgBox("Low Set must not be greater than High Set. " & vbCrLf & _
              "Please verify and retry. ", MsgBoxStyle.Critical, "Incorrect Threshold Values " & alarm)
        Return False
    End Function

    ''' <summary>
    ''' DownScale and UpScale of an output: each 0 to 24000 and not equal (a reversed scale is
    ''' allowed).
    ''' </summary>
    Private Function DownScaleUpScale_Check(ByVal low As TextBox, ByVal high As TextBox, ByVal output As String) As Boolean
        ' Both boxes must first pass their own range check, with defaults 4000 and 20000. The
        ' equality test runs only after both hold numbers.
        If Not (FieldInRange(low, OutputRange, "DownScale " & output, True, 4000) AndAlso FieldInRange(high, OutputRange, "UpScale " & output, True, 20000)) Then Return False
        ' Example: 20000 down and 4000 up pass as a reversed scale, while 4000 and 4000 fail.
        If Val(low.Text) <> Val(high.Text) Then Return True
        MsgBox("DownScale and UpScale must be different. " & vbCrLf & _
              "Please verify and retry. ", MsgBoxStyle.Critical, "Incorrect DownScale UpScale Values " & output)
        Return False
    End Function

    ''' <summary>
    ''' Output 1's wrapper, called from Output_Scale_LostFocus for output 1's scale boxes. It is
    ''' Friend, so other code in the assembly can run the same check.
    ''' </summary>
    Friend Function DownScaleUpScale_Output1_Check() As Boolean
        Return DownScaleUpScale_Check(txt_Output1_Low, txt_Output1_High, "Output1")
    End Function

    ''' <summary>
    ''' Output 2's wrapper, called from Output_Scale_LostFocus for output 2's boxes. It is Friend,
    ''' so other code in the assembly can run the same check.
    ''' </summary>
    Friend Function DownScaleUpScale_Output2_Check() As Boolean
        Return DownScaleUpScale_Check(txt_Output2_Low, txt_Output2_High, "Output2")
    End Function

    ''' <summary>
    ''' Index 4: "Other Input" takes channel A's cold junction from channel B, so it needs a TC on
    ''' input 1 and an RTD on input 2.
    ''' </summary>
    Friend Function Cold_Junction_Source() As Boolean
        ' Any source text other than "Other Input" passes. "Other Input" passes only with A on
        ' "TC" and B on "RTD". The function itself does not test the model index.
        If CB_Cold_Junction_Source_A.Text <> "Other Input" OrElse (CB_Sensor_Connection_A_1.Text = "TC" And CB_Sensor_Connection_B_1.Text = "RTD") Then Return True
        MsgBox("Cold Junction Source ""Other Input"" needs a TC on Input 1 and an RTD on Input 2. " & vbCrLf & _
              "Please verify and retry. ", MsgBoxStyle.Critical, "Incorrect Cold Junction Source")
        Return False
    End Function

    ' Alarm thresholds and hysteresis, clamped to their tooltip ranges; the message only when
    ' loud (LostFocus, Final_Check), so a function change while reading stays silent.
    Friend Function txt_LowThr_2_Check(Optional ByVal loud As Boolean = False) As Boolean
        ' The alarm 2 thresholds are checked against the sensor's own input range, taken from
        ' whichever channel Alarm2Range selects.
        Return FieldInRange(txt_LowThr_2, Alarm2Range(""), "Alarm 2 Low Set", loud)
    End Function
    Friend Function txt_HighThr_2_Check(Optional ByVal loud As Boolean = False) As Boolean
        Return FieldInRange(txt_HighThr_2, Alarm2Range(""), "Alarm 2 High Set", loud)
    End Function
    Friend Function LowHyst2_Check(Optional ByVal loud As Boolean = False) As Boolean
        ' "LowHystC2" selects the hysteresis literals or Sensors entry, the same name the tooltip
        ' looks up.
        Return FieldInRange(txt_LowHyst_2, Alarm2Range("LowHystC2"), "Alarm 2 Low Hysteresis", loud)
    End Function
    Friend Function HighHyst2_Check(Optional ByVal loud As Boolean = False) As Boolean
        ' The name "HighhystC2", with a lowercase h, must match the Sensors entry exactly. The
        ' tooltip handler uses the same spelling.
        Return FieldInRange(txt_HighHyst_2, Alarm2Range("HighhystC2"), "Alarm 2 High Hysteresis", loud)
    End Function
    Friend Function txt_LowThr_1_Check(Optional ByVal loud As Boolean = False) As Boolean
        ' Alarm 1 is always checked against channel A, with no dependence on its function text or
        ' the model index.
        Return FieldInRange(txt_LowThr_1, SensorRange(CB_Sensor_Connection_A_1.Text, CB_Sensor_Type_A.Text), "Alarm 1 Low Set", loud)
    End Function
    Friend Function txt_HighThr_1_Check(Optional ByVal loud As Boolean = False) As Boolean
        Return FieldInRange(txt_HighThr_1, SensorRange(CB_Sensor_Connection_A_1.Text, CB_Sensor_Type_A.Text), "Alarm 1 High Set", loud)
    End Function
    Friend Function LowHyst1_Check(Optional ByVal loud As Boolean = False) As Boolean
        ' Alarm 1 hysteresis uses its own entry names, "LowHystC1" and "HighhystC1", for TC and
        ' RTD.
        Return FieldInRange(txt_LowHyst_1, SensorRange(CB_Sensor_Connection_A_1.Text, CB_Sensor_Type_A.Text, "LowHystC1"), "Alarm 1 Low Hysteresis", loud)
    End Function
    Friend Function HighHyst1_Check(Optional ByVal loud As Boolean = False) As Boolean
        Return FieldInRange(txt_HighHyst_1, SensorRange(CB_Sensor_Connection_A_1.Text, CB_Sensor_Type_A.Text, "HighhystC1"), "Alarm 1 High Hysteresis", loud)
    End Function

#End Region

#Region "EVENTS"

    ''' <summary>
    ''' Marks the configuration changed (title " *"), as CustomSensor_Panel.OnAnyChange does, but
    ''' not while the program itself fills the panel (Star False).
    ''' </summary>
    Private Sub OnAnyChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
            CB_Alr_Condition_2.SelectedIndexChanged, CB_Alr_Fault_2.SelectedIndexChanged, _
            CB_Output1_Functions.SelectedIndexChanged, CB_Output2_Functions.SelectedIndexChanged, _
            CB_Sensor_Connection_A_2.SelectedIndexChanged, txt_Tag_ChannelI_1.TextChanged, _
            Txt_Input_Low_Out1.TextChanged, Txt_Input_High_Out1.TextChanged, _
            txt_Fault_Output_Value_Out1.TextChanged, txt_Fault_Output_Value_Out2.TextChanged, _
            txt_LowThr_2.TextChanged, txt_HighThr_2.TextChanged, txt_LowHyst_2.TextChanged, txt_HighHyst_2.TextChanged, _
            txt_OnDelay_1.TextChanged, txt_OffDelay_1.TextChanged, txt_OnDelay_2.TextChanged, txt_OffDelay_2.TextChanged, _
            txt_Output1_Low.TextChanged, txt_Output1_High.TextChanged, txt_Output2_Low.TextChanged, txt_Output2_High.TextChanged
        If Star Then
            ' Sets the main form's change flag before refreshing the title, so UpdateTitle can
            ' show the " *" mark.
            FormMain.AnyChange = True
            FormMain.UpdateTitle()
        End If
    End Sub

    ''' <summary>
    ''' Helper that sets the shared title and then the control's text, as the longer per-control
    ''' handlers do inline.
    ''' </summary>
    Private Sub ShowAllowed(ByVal c As Control, ByVal text As String)
        ToolTip1.ToolTipTitle = "Allowed Values"
        ToolTip1.SetToolTip(c, text)
    End Sub

    ''' <summary>
    ''' The range comes from SensorRange, the same function that validates this box, so the tooltip
    ''' and the clamp cannot disagree.
    ''' </summary>
    Private Sub Txt_Input_Low_Out1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_Input_Low_Out1.MouseEnter
        Dim r() As Double = SensorRange(CB_Sensor_Connection_A_1.Text, CB_Sensor_Type_A.Text)
        Dim unit As String = ""
        ' Only the fixed connections get a unit. TC and RTD ranges are shown as bare numbers, as
        ' in the other temperature tooltips.
        Select Case CB_Sensor_Connection_A_1.Text
            Case "Voltage" : unit = "mV"
            Case "Resistance" : unit = "Ω"
            Case "Potentiometer" : unit = "%"
        End Select
        ' Example: Voltage gives " -50mV to 80mV". When SensorRange returns Nothing, the previous
        ' tooltip stays.
        If r IsNot Nothing Then ShowAllowed(Txt_Input_Low_Out1, " " & r(0) & unit & " to " & r(1) & unit)
    End Sub

    ''' <summary>
    ''' One handler serves all five output 1 boxes. Output 2's boxes show the same text through
    ''' separate handlers.
    ''' </summary>
    Private Sub Output1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
            txt_Fault_Output_Value_Out1.MouseEnter, txt_Output1_Low.MouseEnter, txt_Output1_High.MouseEnter, _
            txt_UnderRange1.MouseEnter, txt_OverRange1.MouseEnter
        ShowAllowed(DirectCast(sender, Control), " 0 to 24000 ")
    End Sub

    Private Sub Delay1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_OffDelay_1.MouseEnter, txt_OnDelay_1.MouseEnter
        ShowAllowed(DirectCast(sender, Control), " 0s to 1000s")
    End Sub

    Private Sub txt_Cold_Junction_Temperature_A_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Cold_Junction_Temperature_A.MouseEnter
        Dim r() As Double = CJRange("CJRefA")
        ' The text is built from the "CJRefA" entry's Tmin and Tmax, the same range that
        ' txt_Cold_Junction_Temperature_A_LostFocus enforces.
        ShowAllowed(txt_Cold_Junction_Temperature_A, r(0) & " to " & r(1))
    End Sub

    Private Sub txt_Offset_A_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Offset_A.MouseEnter
        ShowAllowed(txt_Offset_A, " " & OffsetRange(0) & " to " & OffsetRange(1))
    End Sub

    Private Sub txt_Mult_A_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Mult_A.MouseEnter
        ShowAllowed(txt_Mult_A, " " & MultRange(0) & " to " & MultRange(1))
    End Sub

    ''' <summary>
    ''' This tooltip only states the limit. Nothing in this class enforces the 16-character length.
    ''' </summary>
    Private Sub txt_Tag_ChannelI_1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Tag_ChannelI_1.MouseEnter
        ShowAllowed(txt_Tag_ChannelI_1, " max 16 characters")
    End Sub

    Private Sub Txt_Input_Out1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_Input_Low_Out1.LostFocus, Txt_Input_High_Out1.LostFocus
        ' The result is ignored. A rejected value is rewritten by the parser and reported, but
        ' focus still moves on.
        FieldInRange(DirectCast(sender, TextBox), SensorRange(CB_Sensor_Connection_A_1.Text, CB_Sensor_Type_A.Text), If(sender Is Txt_Input_Low_Out1, "Input 1 Downscale", "Input 1 Upscale"), True)
    End Sub

    Private Sub txt_Cold_Junction_Temperature_A_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Cold_Junction_Temperature_A.LostFocus
        FieldInRange(txt_Cold_Junction_Temperature_A, CJRange("CJRefA"), "Cold Junction Reference A", True)
    End Sub

    Private Sub txt_Offset_A_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Offset_A.LostFocus
        FieldInRange(txt_Offset_A, OffsetRange, "Offset A", True)
    End Sub

    Private Sub txt_Mult_A_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Mult_A.LostFocus
        ' The default 1 is used when the multiplier is rejected, instead of the computed
        ' nearest-to-0 default of 0 for {0, 65}.
        FieldInRange(txt_Mult_A, MultRange, "Multiplier A", True, 1)
    End Sub

    Private Sub txt_Fault_Output_Value_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Fault_Output_Value_Out1.LostFocus, txt_Fault_Output_Value_Out2.LostFocus
        ' The sender decides the message name. Both outputs use default 22000 and the same 0 to
        ' 24000 range.
        FieldInRange(DirectCast(sender, TextBox), OutputRange, "Fault Value " & If(sender Is txt_Fault_Output_Value_Out1, "Output1", "Output2"), True, 22000)
    End Sub

    Private Sub Delay_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
            txt_OnDelay_1.LostFocus, txt_OffDelay_1.LostFocus, txt_OnDelay_2.LostFocus, txt_OffDelay_2.LostFocus
        ' All four delay boxes report under the generic name "Delay", so the message does not say
        ' which alarm's delay was wrong.
        FieldInRange(DirectCast(sender, TextBox), DelayRange, "Delay", True)
    End Sub

    Private Sub Alarm2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
            txt_LowThr_2.LostFocus, txt_HighThr_2.LostFocus, txt_LowHyst_2.LostFocus, txt_HighHyst_2.LostFocus
        ' Each box runs its own check with loud True, so a rejected value shows its named message.
        If sender Is txt_LowThr_2 Then txt_LowThr_2_Check(True)
        If sender Is txt_HighThr_2 Then txt_HighThr_2_Check(True)
        If sender Is txt_LowHyst_2 Then LowHyst2_Check(True)
        If sender Is txt_HighHyst_2 Then HighHyst2_Check(True)
    End Sub

    Private Sub Output_Scale_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
            txt_Output1_Low.LostFocus, txt_Output1_High.LostFocus, txt_Output2_Low.LostFocus, txt_Output2_High.LostFocus
        ' Any sender other than output 1's two boxes is treated as output 2. Only the four listed
        ' boxes are wired to this handler.
        If sender Is txt_Output1_Low Or sender Is txt_Output1_High Then DownScaleUpScale_Output1_Check() Else DownScaleUpScale_Output2_Check()
    End Sub

    ''' <summary>
    ''' Under and over range: a number from 0 to 24000 first, since the range checks parse the
    ''' boxes, then below / above the output's scale.
    ''' </summary>
    Private Sub Range_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
            txt_UnderRange1.LostFocus, txt_OverRange1.LostFocus, txt_UnderRange2.LostFocus, txt_OverRange2.LostFocus
        ' Two flags pick the message name and default. For example, txt_OverRange2 gives under
        ' False and out1 False, so the name is "Over Range Output2" and the default is 20800.
        Dim under As Boolean = sender Is txt_UnderRange1 Or sender Is txt_UnderRange2
        Dim out1 As Boolean = sender Is txt_UnderRange1 Or sender Is txt_OverRange1
        ' If the box itself is rejected, the comparison with the scale is skipped.
        If Not FieldInRange(DirectCast(sender, TextBox), OutputRange, If(under, "Under Range ", "Over Range ") & If(out1, "Output1", "Output2"), True, If(under, 3600, 20800)) Then Exit Sub
        ' The order check against the output's scale runs only when both scale boxes of that
        ' output pass IsNumber.
        If out1 And IsNumber(txt_Output1_Low.Text) And IsNumber(txt_Output1_High.Text) Then
            If under Then UnderRange_Output1_Check() Else OverRange_Output1_Check()
        ElseIf Not out1 And IsNumber(txt_Output2_Low.Text) And IsNumber(txt_Output2_High.Text) Then
            If under Then UnderRange_Output2_Check() Else OverRange_Output2_Check()
        End If
    End Sub

    ''' <summary>
    ''' Output type: index mod 3 gives 4-20 mA, 0-20 mA or custom values (as Channel_A reads
    ''' them back); custom leaves the boxes as they are.
    ''' </summary>
    Private Sub CB_Output_Type_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
            CB_Output1_Type.SelectedIndexChanged, CB_Output2_Type.SelectedIndexChanged
        Dim one As Boolean = sender Is CB_Output1_Type
        ' SelectedIndex is -1 when nothing is selected. That value is still stored, but the guard
        ' below writes no boxes for it.
        Dim idx As Integer = DirectCast(sender, ComboBox).SelectedIndex
        If one Then SelectedOutputType1 = idx Else SelectedOutputType2 = idx
        ' Example: index 4 gives 4 Mod 3 = 1, which selects the 0-20 mA values. Index 5 gives 2,
        ' the custom type, which leaves the boxes unchanged.
        If idx >= 0 AndAlso idx Mod 3 < 2 Then
            Dim values() As String = If(idx Mod 3 = 0, New String() {"4000", "20000", "3600", "20800"}, New String() {"0", "20000", "0", "20800"})
            Dim boxes() As TextBox = If(one, New TextBox() {txt_Output1_Low, txt_Output1_High, txt_UnderRange1, txt_OverRange1}, _
                                             New TextBox() {txt_Output2_Low, txt_Output2_High, txt_UnderRange2, txt_OverRange2})
            ' Values are written in the order low, high, under range, over range. The scale boxes'
            ' TextChanged runs OnAnyChange.
            For i As Integer = 0 To 3
                boxes(i).Text = values(i)
            Next
        End If
        ' The output type combos are not in OnAnyChange's Handles list, so this handler calls it
        ' itself.
        OnAnyChange(sender, e)
    End Sub

    ''' <summary>
    ''' "None" switches the alarm 2 settings off; on index 4 output 2 is free only then.
    ''' </summary>
    Private Sub CB_Alr_Type_2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CB_Alr_Type_2.SelectedIndexChanged
        ' Any alarm type other than "None" enables the ten alarm 2 controls listed below.
        Dim used As Boolean = CB_Alr_Type_2.Text <> "None"
        For Each c As Control In New Control() {CB_Alr_Condition_2, CB_Alr_Fault_2, CB_Alr2_Output2_Functions, txt_LowThr_2, txt_HighThr_2, _
                                                txt_LowHyst_2, txt_HighHyst_2, txt_OnDelay_2, txt_OffDelay_2, AlarmFaultConfigurationOut21}
            c.Enabled = used
        Next
        ' On other model indexes, GB_Output_2's Enabled state is not changed by this handler.
        If General.D5000ModelIndex = 4 Then GB_Output_2.Enabled = Not used
        OnAnyChange(sender, e)
    End Sub

    Private Sub CB_Cold_Junction_Source_A_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CB_Cold_Junction_Source_A.SelectedIndexChanged
        ' The fixed temperature box can be edited only when the source text is "Fixed".
        txt_Cold_Junction_Temperature_A.Enabled = CB_Cold_Junction_Source_A.Text = "Fixed"
        OnAnyChange(sender, e)
    End Sub

    Private Sub CB_Mains_Frequency_A_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CB_Mains_Frequency_A.SelectedIndexChanged
        ' The conversion speed is recalculated before the configuration is marked changed.
        Conversion_Speed()
        OnAnyChange(sender, e)
    End Sub

    ''' <summary>
    ''' A new connection re-fills the channel's types and units; the format routines relabel the
    ''' alarms that may follow it.
    ''' </summary>
    Private Sub CB_Sensor_Connection_A_1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CB_Sensor_Connection_A_1.SelectedIndexChanged
        ' This combo is not in OnAnyChange's list, so the change mark is set here after ChAFormat.
        ChAFormat()
        OnAnyChange(sender, e)
    End Sub

    Private Sub CB_Sensor_Connection_B_1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CB_Sensor_Connection_B_1.SelectedIndexChanged
        ChBFormat()
        OnAnyChange(sender, e)
    End Sub

    Private Sub CB_Sensor_Type_A_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CB_Sensor_Type_A.SelectedIndexChanged
        ' The Custom button for channel A is enabled only while the type text is "Custom".
        Btn_Custom_A.Enabled = CB_Sensor_Type_A.Text = "Custom"
        OnAnyChange(sender, e)
    End Sub

    ''' <summary>
    ''' Opens the custom sensor panel over the configuration groups (its Close shows them again),
    ''' preset to the channel's connection.
    ''' </summary>
    Private Sub Btn_Custom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Custom_A.Click, Btn_Custom_B.Click
        Dim conn As String = If(sender Is Btn_Custom_A, CB_Sensor_Connection_A_1.Text, CB_Sensor_Connection_B_1.Text)
        ' The connection is preset only if the custom panel's list contains that exact item.
        ' Otherwise the panel keeps its current selection.
        If CustomSensor_Panel1.cbxCustom.Items.Contains(conn) Then CustomSensor_Panel1.cbxCustom.SelectedItem = conn
        GB_Configuration_A.Visible = False
        GB_Configuration_B.Visible = False
        CustomSensor_Panel1.Visible = True
        ' BringToFront places the panel above its sibling controls, so it is drawn over the hidden
        ' groups' area.
        CustomSensor_Panel1.BringToFront()
    End Sub

#End Region

End Class
