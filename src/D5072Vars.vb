' Reads the device's variables from the serial link and writes them back, saves configuration and
' calibration to a binary file and loads them from it, and prints the configuration page from the
' form's controls. The variables sit in four nested groups: live inputs, debug and forcing values,
' configuration, and calibration. Each group runs its variables' ReadFromSerial, WriteToSerial,
' ReadFromFile and WriteToFile one after another in a fixed order and stops at the first failure.
' D5000ModelIndex decides which second-channel variables go over the serial link, while the file
' methods always handle both channels so the file layout stays the same. The printing methods draw
' one table row at a time through TextLinePrint, which moves a y position down by 4 after each
' row.
Imports System.IO
Imports SWC5090.General
Imports ZedGraph

''' <summary>
''' The four group objects are created along with the instance, so each D5072Vars has its own input,
''' debug, configuration and calibration variables; the printing methods read the form and D5072Info
''' rather than these fields.
''' </summary>
Public Class D5072Vars

    Friend InputInfo As New InputData
    Friend DebugInfo As New DebugData
    Friend ConfigInfo As New ConfigData
    Friend CalibInfo As New CalibData

    ''' <summary>
    ''' Draws one table row in the Graphics object's current page units. It puts a vertical tick at
    ''' x 100 from top to top+4 and a rule along the bottom of the row from x 10 to x 190, then
    ''' writes the label at x 20 and the value left-aligned from x 130. Because top is ByRef, every
    ''' call moves the caller's position down one row. This is how each section below steps down the
    ''' page.
    ''' </summary>
    Private Sub TextLinePrint(ByVal gr As Graphics, ByVal font As Font, ByVal label As String, ByVal text As String, ByRef top As Single)

        ' The StringFormat and the 0.1-wide pen are made for every row and disposed before the
        ' method returns, so a long page does not build up undisposed GDI objects.
        Dim sf As New StringFormat
        Dim penTick As New Pen(Color.Black, 0.1)
        sf.Alignment = StringAlignment.Near

        ' The tick and the rule are both 4 units long, the same as the row advance at the end, so
        ' the rules of successive rows stack with no gaps or overlaps.
        gr.DrawLine(penTick, 100, top, 100, top + 4)
        gr.DrawLine(penTick, 10, top + 4, 190, top + 4)

        gr.DrawString(label, font, Brushes.Black, 20, top)
        gr.DrawString(text, font, Brushes.Black, 130, top, sf)
        sf.Dispose()
        penTick.Dispose()
        ' Worked step: a row drawn at top 20 puts its rule at 24 and hands back 24, so the next
        ' row starts exactly on this row's bottom rule.
        top = top + 4

    End Sub

    ''' <summary>
    ''' Uses the same row layout as TextLinePrint, but the value is the word Active or Inactive from
    ''' a Boolean, and it is centred on x 150 instead of left-aligned from x 130.
    ''' </summary>
    Private Sub FlagLinePrint(ByVal gr As Graphics, ByVal font As Font, ByVal label As String, ByVal flag As Boolean, ByRef top As Single)

        Dim sf As New StringFormat
        Dim penTick As New Pen(Color.Black, 0.1)
        sf.Alignment = StringAlignment.Center

        gr.DrawLine(penTick, 100, top, 100, top + 4)
        gr.DrawLine(penTick, 10, top + 4, 190, top + 4)

        gr.DrawString(label, font, Brushes.Black, 20, top)

        Dim text As String
        If flag Then
            text = "Active"
        Else
            text = "Inactive"
        End If

        ' Center alignment places the middle of the text at x 150, so Active and Inactive both sit
        ' centred in the value column whatever their width.
        gr.DrawString(text, font, Brushes.Black, 150, top, sf)
        sf.Dispose()
        penTick.Dispose()
        top = top + 4

    End Sub

    ''' <summary>
    ''' Prints the input and output sections of the configuration page starting at top. Since top is
    ''' ByVal here, the position that TextLinePrint advances stays local, and the caller's variable
    ''' does not move. Values come straight from the controls of FormMain.Main_Pnl_5072, and the
    ''' tags from D5072Info, not from the device variables of this instance. The page therefore
    ''' shows what the form holds at the time of printing. Rows with an empty label and value serve
    ''' as spacers.
    ''' </summary>
    Friend Sub PrintInputsConfig(ByVal gr As Graphics, ByVal font As Font, ByVal top As Single)

        ' The font argument is replaced at once. Headings use a bold Arial 0.9652 mm high and data
        ' rows a regular one 0.889 mm high. Because the size is in millimetres, the text height
        ' does not depend on the printer's resolution.
        font = New Font("Arial", 0.9652, FontStyle.Bold, GraphicsUnit.Millimeter)

        ' Worked count: the Input 1 block, from this spacer to the spacer after Mains Frequency,
        ' is 13 rows. It moves top down by 52, so a page that starts at 20 puts the next heading
        ' at 72.
        TextLinePrint(gr, font, "", "", top)
        TextLinePrint(gr, font, "Input 1", "", top)
        TextLinePrint(gr, font, "", "", top)
        font = New Font("Arial", 0.889, FontStyle.Regular, GraphicsUnit.Millimeter)

        TextLinePrint(gr, font, "Tag ", D5072Info.ConfigInfo.TagI.value, top)

        ' When the second connection combo is hidden, its Text is cleared on the form itself, and
        ' the text stays cleared after printing. The row then shows the first combo followed only
        ' by the four separating spaces.
        If Not FormMain.Main_Pnl_5072.CB_Sensor_Connection_A_2.Visible Then
            FormMain.Main_Pnl_5072.CB_Sensor_Connection_A_2.Text = ""
        End If

        TextLinePrint(gr, font, "Sensor Connection", FormMain.Main_Pnl_5072.CB_Sensor_Connection_A_1.Text + "    " + FormMain.Main_Pnl_5072.CB_Sensor_Connection_A_2.Text, top)

        TextLinePrint(gr, font, "Sensor Type", FormMain.Main_Pnl_5072.CB_Sensor_Type_A.Text, top)

        ' The label column here comes from a form label, so the low and high input captions follow
        ' whatever text the panel currently shows for them.
        TextLinePrint(gr, font, FormMain.Main_Pnl_5072.lbl_Input_Low_Out1.Text, FormMain.Main_Pnl_5072.Txt_Input_Low_Out1.Text, top)
        TextLinePrint(gr, font, FormMain.Main_Pnl_5072.lbl_Input_High_Out1.Text, FormMain.Main_Pnl_5072.Txt_Input_High_Out1.Text, top)
        TextLinePrint(gr, font, "Cold Junction Source", FormMain.Main_Pnl_5072.CB_Cold_Junction_Source_A.Text, top)
        TextLinePrint(gr, font, FormMain.Main_Pnl_5072.lbl_Cold_Junction_Temperature_A.Text, FormMain.Main_Pnl_5072.txt_Cold_Junction_Temperature_A.Text, top)
        TextLinePrint(gr, font, "Integration Speed", FormMain.Main_Pnl_5072.CB_Integration_Speed_A.Text, top)
        TextLinePrint(gr, font, "Mains Frequency", FormMain.Main_Pnl_5072.CB_Mains_Frequency_A.Text, top)
        TextLinePrint(gr, font, "", "", top)

        font = New Font("Arial", 0.9652, FontStyle.Bold, GraphicsUnit.Millimeter)

        ' The second-input block prints only when ModuleInfo.instcode.value equals &H4. Otherwise
        ' the page goes from Input 1 straight to Output 1. Unlike Input 1, this block has no Mains
        ' Frequency row.
        If ModuleInfo.instcode.value = &H4 Then
            TextLinePrint(gr, font, "Input 2", "", top)
            font = New Font("Arial", 0.889, FontStyle.Regular, GraphicsUnit.Millimeter)
            TextLinePrint(gr, font, "", "", top)
            TextLinePrint(gr, font, "Tag", D5072Info.ConfigInfo.TagII.value, top)
            ' As for input 1, the hidden second connection combo is blanked on the form before its
            ' text is joined into the row.
            If Not FormMain.Main_Pnl_5072.CB_Sensor_Connection_B_2.Visible Then
                FormMain.Main_Pnl_5072.CB_Sensor_Connection_B_2.Text = ""
            End If
            TextLinePrint(gr, font, "Sensor Connection", FormMain.Main_Pnl_5072.CB_Sensor_Connection_B_1.Text + "    " + FormMain.Main_Pnl_5072.CB_Sensor_Connection_B_2.Text, top)
            TextLinePrint(gr, font, "Sensor Type", FormMain.Main_Pnl_5072.Cb_Sensor_Type_B.Text, top)
            TextLinePrint(gr, font, FormMain.Main_Pnl_5072.lbl_Input_Low_Out2.Text, FormMain.Main_Pnl_5072.Txt_Input_Low_Out2.Text, top)
            TextLinePrint(gr, font, FormMain.Main_Pnl_5072.lbl_Input_High_Out2.Text, FormMain.Main_Pnl_5072.Txt_Input_High_Out2.Text, top)
            TextLinePrint(gr, font, "Cold Junction Source", FormMain.Main_Pnl_5072.CB_Cold_Junction_Source_B.Text, top)
            TextLinePrint(gr, font, FormMain.Main_Pnl_5072.lbl_Cold_Junction_Temperature_B.Text, FormMain.Main_Pnl_5072.txt_Cold_Junction_Temperature_B.Text, top)
            TextLinePrint(gr, font, "Integration Speed", FormMain.Main_Pnl_5072.CB_Integration_Speed_B.Text, top)

        End If

        ' When the Input 2 block was skipped, this spacer is drawn with the bold font set above.
        ' It has no text, so the output is the same.
        TextLinePrint(gr, font, "", "", top)
        font = New Font("Arial", 0.9652, FontStyle.Bold, GraphicsUnit.Millimeter)

        TextLinePrint(gr, font, "Output 1", "", top)
        TextLinePrint(gr, font, "", "", top)
        font = New Font("Arial", 0.889, FontStyle.Regular, GraphicsUnit.Millimeter)

        ' Output 1 prints for every module, whatever the instcode test decided for the second
        ' input.
        TextLinePrint(gr, font, "Function", FormMain.Main_Pnl_5072.CB_Output1_Functions.Text, top)
        TextLinePrint(gr, font, "Type", FormMain.Main_Pnl_5072.CB_Output1_Type.Text, top)

        ' These captions also come from form labels, so they match the units the panel is
        ' currently showing for the output range.
        TextLinePrint(gr, font, FormMain.Main_Pnl_5072.lbl_Output1_Low.Text, FormMain.Main_Pnl_5072.txt_Output1_Low.Text, top)
        TextLinePrint(gr, font, FormMain.Main_Pnl_5072.lbl_Output1_High.Text, FormMain.Main_Pnl_5072.txt_Output1_High.Text, top)

        ' Only the captions say µA. The values are printed exactly as typed into the text boxes,
        ' with no conversion or check.
        TextLinePrint(gr, font, "Under Range (µA)", FormMain.Main_Pnl_5072.txt_UnderRange1.Text, top)
        TextLinePrint(gr, font, "Over Range (µA)", FormMain.Main_Pnl_5072.txt_OverRange1.Text, top)
        TextLinePrint(gr, font, "Fault  Output Value", FormMain.Main_Pnl_5072.txt_Fault_Output_Value_Out1.Text, top)
        ' After the Faults heading row, which has an empty value, come five rows, one for each
        ' checkbox of FaultConfigurationOut11. Each prints Active when its box is checked and
        ' Inactive when it is not. Output faults include Out Saturation, which the alarm fault
        ' lists below do not.
        TextLinePrint(gr, font, "Faults", "", top)

        If FormMain.Main_Pnl_5072.FaultConfigurationOut11.CBox_Burnout_Out1.Checked Then
            TextLinePrint(gr, font, "Burnout", "Active", top)
        Else
            TextLinePrint(gr, font, "Burnout", "Inactive", top)
        End If

        If FormMain.Main_Pnl_5072.FaultConfigurationOut11.CBox_Internal_Fault_Out1.Checked Then
            TextLinePrint(gr, font, "Internal Fault", "Active", top)
        Else
            TextLinePrint(gr, font, "Internal Fault", "Inactive", top)
        End If

        If FormMain.Main_Pnl_5072.FaultConfigurationOut11.CBox_Sens_Out_Of_Range_Out1.Checked Then
            TextLinePrint(gr, font, "Sensor Out Of Range", "Active", top)
        Else
            TextLinePrint(gr, font, "Sensor Out Of Range", "Inactive", top)
        End If

        If FormMain.Main_Pnl_5072.FaultConfigurationOut11.CBox_Out_Saturation_Out1.Checked Then
            TextLinePrint(gr, font, "Out Saturation", "Active", top)
        Else
            TextLinePrint(gr, font, "Out Saturation", "Inactive", top)
        End If

        If FormMain.Main_Pnl_5072.FaultConfigurationOut11.CBox_Module_Out_Of_Range_Out1.Checked Then
            TextLinePrint(gr, font, "Module Out Of Temperature Range", "Active", top)
        Else
            TextLinePrint(gr, font, "Module Out Of Temperature Range", "Inactive", top)
        End If

        TextLinePrint(gr, font, "", "", top)

        ' The second output uses the same instcode test as the second input, so both
        ' second-channel blocks appear together or are left out together.
        If ModuleInfo.instcode.value = &H4 Then
            font = New Font("Arial", 0.9652, FontStyle.Bold, GraphicsUnit.Millimeter)
            TextLinePrint(gr, font, "Output 2", "", top)
            TextLinePrint(gr, font, "", "", top)
            font = New Font("Arial", 0.889, FontStyle.Regular, GraphicsUnit.Millimeter)

            TextLinePrint(gr, font, "Function", FormMain.Main_Pnl_5072.CB_Output2_Functions.Text, top)
            TextLinePrint(gr, font, "Type", FormMain.Main_Pnl_5072.CB_Output2_Type.Text, top)

            TextLinePrint(gr, font, FormMain.Main_Pnl_5072.lbl_Output2_Low.Text, FormMain.Main_Pnl_5072.txt_Output2_Low.Text, top)
            TextLinePrint(gr, font, FormMain.Main_Pnl_5072.lbl_Output2_High.Text, FormMain.Main_Pnl_5072.txt_Output2_High.Text, top)

            TextLinePrint(gr, font, "Under Range (µA)", FormMain.Main_Pnl_5072.txt_UnderRange2.Text, top)
            TextLinePrint(gr, font, "Over Range (µA)", FormMain.Main_Pnl_5072.txt_OverRange2.Text, top)
            TextLinePrint(gr, font, "Fault Output Value", FormMain.Main_Pnl_5072.txt_Fault_Output_Value_Out2.Text, top)
            TextLinePrint(gr, font, "Faults", "", top)

            ' These rows read the checkboxes of FaultConfigurationOut21, the output 2 fault panel,
            ' in the same order as the output 1 rows.
            If FormMain.Main_Pnl_5072.FaultConfigurationOut21.CBox_Burnout_Out2.Checked Then
                TextLinePrint(gr, font, "Burnout", "Active", top)
            Else
                TextLinePrint(gr, font, "Burnout", "Inactive", top)
            End If

            If FormMain.Main_Pnl_5072.FaultConfigurationOut21.CBox_Internal_Fault_Out2.Checked Then
                TextLinePrint(gr, font, "Internal Fault", "Active", top)
            Else
                TextLinePrint(gr, font, "Internal Fault", "Inactive", top)
            End If

            If FormMain.Main_Pnl_5072.FaultConfigurationOut21.CBox_Sens_Out_Of_Range_Out2.Checked Then
                TextLinePrint(gr, font, "Sensor Out Of Range", "Active", top)
            Else
                TextLinePrint(gr, font, "Sensor Out Of Range", "Inactive", top)
            End If

            If FormMain.Main_Pnl_5072.FaultConfigurationOut21.CBox_Out_Saturation_Out2.Checked Then
                TextLinePrint(gr, font, "Out Saturation", "Active", top)
            Else
                TextLinePrint(gr, font, "Out Saturation", "Inactive", top)
            End If

            If FormMain.Main_Pnl_5072.FaultConfigurationOut21.CBox_Module_Out_Of_Range_Out2.Checked Then
                TextLinePrint(gr, font, "Module Out Of Temperature Range", "Active", top)
            Else
                TextLinePrint(gr, font, "Module Out Of Temperature Range", "Inactive", top)
            End If

        End If

        ' CfgReport is set only after the last row is drawn, so an exception during drawing leaves
        ' it as it was.
        CfgReport = 1

    End Sub

    ''' <summary>
    ''' Prints the alarm sections in the same row format. top is again ByVal, so the caller must
    ''' pass the y position where this section starts; it is not carried over from
    ''' PrintInputsConfig. Alarm A prints only when D5000ModelIndex is 5, while Alarm B always
    ''' prints. This gate is different from the instcode test that PrintInputsConfig uses.
    ''' </summary>
    Friend Sub PrintAlarmsConfig(ByVal gr As Graphics, ByVal font As Font, ByVal top As Single)

        If D5000ModelIndex = 5 Then
            font = New Font("Arial", 0.9652, FontStyle.Bold, GraphicsUnit.Millimeter)
            TextLinePrint(gr, font, "Alarm A", "", top)
            TextLinePrint(gr, font, "", "", top)
            font = New Font("Arial", 0.889, FontStyle.Regular, GraphicsUnit.Millimeter)


            ' The source comes from CB_Alr1_Output1_Functions. The threshold and hysteresis
            ' captions for both alarms come from the lbl_Low_Thr2, lbl_High_Thr2, lbl_High_Hyst2
            ' and lbl_Low_Hyst2 labels, so changing those labels changes the captions in both
            ' sections.
            TextLinePrint(gr, font, "Source", FormMain.Main_Pnl_5072.CB_Alr1_Output1_Functions.Text, top)
            TextLinePrint(gr, font, "Type", FormMain.Main_Pnl_5072.CB_Alr_Type_1.Text, top)
            TextLinePrint(gr, font, "In case of Fault", FormMain.Main_Pnl_5072.CB_Alr_Fault_1.Text, top)
            TextLinePrint(gr, font, "Condition", FormMain.Main_Pnl_5072.CB_Alr_Condition_1.Text, top)
            TextLinePrint(gr, font, FormMain.Main_Pnl_5072.lbl_Low_Thr2.Text, FormMain.Main_Pnl_5072.txt_LowThr_1.Text, top)
            TextLinePrint(gr, font, FormMain.Main_Pnl_5072.lbl_High_Thr2.Text, FormMain.Main_Pnl_5072.txt_HighThr_1.Text, top)
            TextLinePrint(gr, font, FormMain.Main_Pnl_5072.lbl_High_Hyst2.Text, FormMain.Main_Pnl_5072.txt_HighHyst_1.Text, top)
            TextLinePrint(gr, font, FormMain.Main_Pnl_5072.lbl_Low_Hyst2.Text, FormMain.Main_Pnl_5072.txt_LowHyst_1.Text, top)
            ' Off Delay is printed before On Delay, and only the captions give seconds as the
            ' unit. The text box values are printed as they are.
            TextLinePrint(gr, font, "Off Delay (s)", FormMain.Main_Pnl_5072.txt_OffDelay_1.Text, top)
            TextLinePrint(gr, font, "On Delay (s)", FormMain.Main_Pnl_5072.txt_OnDelay_1.Text, top)
            ' The alarm fault list has four rows, read from AlarmFaultConfigurationOut11, with no
            ' Out Saturation entry.
            TextLinePrint(gr, font, "Faults", "", top)

            font = New Font("Arial", 0.889, FontStyle.Regular, GraphicsUnit.Millimeter)


            If FormMain.Main_Pnl_5072.AlarmFaultConfigurationOut11.CBox_Burnout_Out1.Checked Then
                TextLinePrint(gr, font, "Burnout", "Active", top)
            Else
                TextLinePrint(gr, font, "Burnout", "Inactive", top)
            End If

            If FormMain.Main_Pnl_5072.AlarmFaultConfigurationOut11.CBox_Internal_Fault_Out1.Checked Then
                TextLinePrint(gr, font, "Internal Fault", "Active", top)
            Else
                TextLinePrint(gr, font, "Internal Fault", "Inactive", top)
            End If

            If FormMain.Main_Pnl_5072.AlarmFaultConfigurationOut11.CBox_Sens_Out_Of_Range_Out1.Checked Then
                TextLinePrint(gr, font, "Sensor Out Of Range", "Active", top)
            Else
                TextLinePrint(gr, font, "Sensor Out Of Range", "Inactive", top)
            End If

            If FormMain.Main_Pnl_5072.AlarmFaultConfigurationOut11.CBox_Module_Out_Of_Range_Out1.Checked Then
                TextLinePrint(gr, font, "Module Out Of Temperature Range", "Active", top)
            Else
                TextLinePrint(gr, font, "Module Out Of Temperature Range", "Inactive", top)
            End If

        End If

        ' This spacer is drawn whatever the model, so when Alarm A is skipped the section starts
        ' with a blank row before the Alarm B heading.
        TextLinePrint(gr, font, "", "", top)

        font = New Font("Arial", 0.9652, FontStyle.Bold, GraphicsUnit.Millimeter)
        TextLinePrint(gr, font, "Alarm B ", "", top)
        TextLinePrint(gr, font, "", "", top)
        font = New Font("Arial", 0.889, FontStyle.Regular, GraphicsUnit.Millimeter)


        ' Alarm B takes its source from CB_Alr2_Output2_Functions, and its values come from the _2
        ' controls.
        TextLinePrint(gr, font, "Source", FormMain.Main_Pnl_5072.CB_Alr2_Output2_Functions.Text, top)
        TextLinePrint(gr, font, "Type", FormMain.Main_Pnl_5072.CB_Alr_Type_2.Text, top)
        TextLinePrint(gr, font, "Fault", FormMain.Main_Pnl_5072.CB_Alr_Fault_2.Text, top)
        TextLinePrint(gr, font, "Condition", FormMain.Main_Pnl_5072.CB_Alr_Condition_2.Text, top)
        TextLinePrint(gr, font, FormMain.Main_Pnl_5072.lbl_Low_Thr2.Text, FormMain.Main_Pnl_5072.txt_LowThr_2.Text, top)
        TextLinePrint(gr, font, FormMain.Main_Pnl_5072.lbl_High_Thr2.Text, FormMain.Main_Pnl_5072.txt_HighThr_2.Text, top)
        TextLinePrint(gr, font, FormMain.Main_Pnl_5072.lbl_High_Hyst2.Text, FormMain.Main_Pnl_5072.txt_HighHyst_2.Text, top)
        TextLinePrint(gr, font, FormMain.Main_Pnl_5072.lbl_Low_Hyst2.Text, FormMain.Main_Pnl_5072.txt_LowHyst_2.Text, top)
        TextLinePrint(gr, font, "Off Delay (s)", FormMain.Main_Pnl_5072.txt_OffDelay_2.Text, top)
        TextLinePrint(gr, font, "On Delay (s)", FormMain.Main_Pnl_5072.txt_OnDelay_2.Text, top)
        TextLinePrint(gr, font, "Faults", "", top)

        font = New Font("Arial", 0.889, FontStyle.Regular, GraphicsUnit.Millimeter)

        ' The four Alarm B fault rows read AlarmFaultConfigurationOut21 in the same order as Alarm
        ' A: burnout, internal fault, sensor out of range, then module temperature.
        If FormMain.Main_Pnl_5072.AlarmFaultConfigurationOut21.CBox_Burnout_Out2.Checked Then
            TextLinePrint(gr, font, "Burnout", "Active", top)
        Else
            TextLinePrint(gr, font, "Burnout", "Inactive", top)
        End If
        If FormMain.Main_Pnl_5072.AlarmFaultConfigurationOut21.CBox_Internal_Fault_Out2.Checked Then
            TextLinePrint(gr, font, "Internal Fault", "Active", top)
        Else
            TextLinePrint(gr, font, "Internal Fault", "Inactive", top)
        End If
        If FormMain.Main_Pnl_5072.AlarmFaultConfigurationOut21.CBox_Sens_Out_Of_Range_Out2.Checked Then
            TextLinePrint(gr, font, "Sensor Out Of Range", "Active", top)
        Else
            TextLinePrint(gr, font, "Sensor Out Of Range", "Inactive", top)
        End If
        If FormMain.Main_Pnl_5072.AlarmFaultConfigurationOut21.CBox_Module_Out_Of_Range_Out2.Checked Then
            TextLinePrint(gr, font, "Module Out Of Temperature Range", "Active", top)
        Else
            TextLinePrint(gr, font, "Module Out Of Temperature Range", "Inactive", top)
        End If

    End Sub

    ''' <summary>
    ''' Live measurement variables for both inputs. The serial write and both file methods return
    ''' True without doing anything, so this group adds nothing to a saved file and never sends
    ''' anything to the device. Each variable gets the same number twice and a start value of zero.
    ''' The numbering advances by two after each VarInt32Test (&amp;H47, which is 71, then 73) and
    ''' by one after each 16-bit variable.
    ''' </summary>
    Friend Class InputData

        Friend Head_A As New VarInt32Test(&H47, &H47, &H0)
        Friend Head_B As New VarInt32Test(&H4C, &H4C, &H0)
        Friend coldJunctTempA As New VarInt16(73, 73, &H0)
        Friend sensTempA As New VarInt16(74, 74, &H0)
        Friend RPTA As New VarUInt16(75, 75, &H0)
        Friend coldJunctTempB As New VarInt16(78, 78, &H0)
        Friend sensTempB As New VarInt16(79, 79, &H0)
        Friend RPTB As New VarUInt16(80, 80, &H0)

        ''' <summary>
        ''' For each channel it reads sensor temperature, cold junction temperature, head value and
        ''' RPT, in that order. The first failed read returns False, and no later variable is read.
        ''' Channel B is skipped only when D5000ModelIndex is 3, so every other index, including 4
        ''' and 5, reads it.
        ''' </summary>
        Friend Function ReadFromSerial() As Boolean
            If Not sensTempA.ReadFromSerial() Then Return False
            If Not coldJunctTempA.ReadFromSerial() Then Return False
            If Not Head_A.ReadFromSerial() Then Return False
            If Not RPTA.ReadFromSerial() Then Return False

            If D5000ModelIndex <> 3 Then
                If Not sensTempB.ReadFromSerial() Then Return False
                If Not coldJunctTempB.ReadFromSerial() Then Return False
                If Not Head_B.ReadFromSerial() Then Return False
                If Not RPTB.ReadFromSerial() Then Return False
            End If

            Return True
        End Function

        ''' <summary>
        ''' Returns True without touching the serial link, so callers that write all groups in turn
        ''' always get past this one.
        ''' </summary>
        Friend Function WriteToSerial() As Boolean

            Return True


        End Function

        ''' <summary>
        ''' Both file methods return True without reading from br or writing to bw, so the stream
        ''' position is left where it was for the group that follows.
        ''' </summary>
        Friend Function ReadFromFile(ByVal br As BinaryReader) As Boolean
            Return True
        End Function
        Friend Function WriteToFile(ByVal bw As BinaryWriter) As Boolean
            Return True
        End Function

    End Class

    ''' <summary>
    ''' Debug variables for input and output switching, forced values, saturation, virtual currents,
    ''' error counters and alarm states, numbered 516 to 533. The forced input values are
    ''' VarInt32Test and take two numbers each, which is why 518 and 521 do not appear.
    ''' </summary>
    Friend Class DebugData

        Friend HeadACommError As New VarUInt16(516, 516, &H0)
        Friend ForcedValue_A As New VarInt32Test(517, 517, &H0)
        Friend HeadBCommError As New VarUInt16(519, 519, &H0)
        Friend ForcedValue_B As New VarInt32Test(520, 520, &H0)
        Friend Inputswitch As New VarUInt16(522, 522, &H0)
        Friend ForcedValueOut1 As New VarInt16(523, 523, &H0)
        Friend OutputSaturationA As New VarUInt16(524, 524, &H0)
        Friend Output1VirutalCurrent As New VarUInt16(525, 525, &H0)
        Friend ForcedValueOut2 As New VarInt16(526, 526, &H0)
        Friend OutputSaturationB As New VarUInt16(527, 527, &H0)
        Friend Output2VirutalCurrent As New VarUInt16(528, 528, &H0)
        Friend OutputSwitch As New VarUInt16(529, 529, &H0)
        Friend ledSwitch As New VarUInt16(530, 530, &H0)
        Friend ModBusErrors As New VarUInt16(531, 531, &H0)
        Friend Alarm1State As New VarUInt16(532, 532, &H0)
        Friend Alarm2State As New VarUInt16(533, 533, &H0)

        ''' <summary>
        ''' Reads the common set first. Alarm1State is read only when D5000ModelIndex is 5, while
        ''' Alarm2State is read for every model. The second-channel forced value, comm error,
        ''' saturation and output 2 virtual current are read whenever the index is not 3. Any
        ''' failure returns False at once.
        ''' </summary>
        Friend Function ReadFromSerial() As Boolean

            If Not Inputswitch.ReadFromSerial Then Return False
            If Not OutputSwitch.ReadFromSerial Then Return False
            If Not ForcedValue_A.ReadFromSerial Then Return False
            If Not HeadACommError.ReadFromSerial Then Return False
            If Not ForcedValueOut1.ReadFromSerial Then Return False
            If Not ForcedValueOut2.ReadFromSerial Then Return False
            If Not ModBusErrors.ReadFromSerial Then Return False
            If Not ledSwitch.ReadFromSerial Then Return False
            If Not Output1VirutalCurrent.ReadFromSerial Then Return False
            If Not OutputSaturationA.ReadFromSerial Then Return False
            If Not Alarm2State.ReadFromSerial Then Return False
            If D5000ModelIndex = 5 Then
                If Not Alarm1State.ReadFromSerial Then Return False
            End If

            If D5000ModelIndex <> 3 Then
                If Not Output2VirutalCurrent.ReadFromSerial Then Return False
                If Not ForcedValue_B.ReadFromSerial Then Return False
                If Not HeadBCommError.ReadFromSerial Then Return False
                If Not OutputSaturationB.ReadFromSerial Then Return False
            End If

            Return True
        End Function

        ''' <summary>
        ''' Writes back only the switches, the forced values and the two saturation variables. Error
        ''' counters, virtual currents and alarm states are only read. ForcedValue_B and
        ''' OutputSaturationB are written for every model, even though ReadFromSerial skips them for
        ''' index 3. The first failed write stops the rest.
        ''' </summary>
        Friend Function WriteToSerial() As Boolean
            If Not Inputswitch.WriteToSerial Then Return False
            If Not OutputSwitch.WriteToSerial Then Return False
            If Not ledSwitch.WriteToSerial Then Return False
            If Not ForcedValue_A.WriteToSerial Then Return False
            If Not ForcedValue_B.WriteToSerial Then Return False
            If Not ForcedValueOut1.WriteToSerial Then Return False
            If Not ForcedValueOut2.WriteToSerial Then Return False

            If Not OutputSaturationB.WriteToSerial Then Return False
            If Not OutputSaturationA.WriteToSerial Then Return False

            Return True
        End Function
        Friend Function ReadFromFile(ByVal br As BinaryReader) As Boolean
            Return True
        End Function
        Friend Function WriteToFile(ByVal bw As BinaryWriter) As Boolean
            Return True
        End Function

    End Class

    ''' <summary>
    ''' The configuration that goes to the device and into the file. It covers per-input sensor
    ''' settings (116 to 129), cold junction source and the custom address and data pair (130 to
    ''' 132), both outputs (160 to 181), both alarms (240 to 265), sEpWrite, the head comm error
    ''' variables, and the two tags at 556 and 564. In this file, Custom is used only as a scratch
    ''' 32-bit value for streaming the custom sensor curve through the file methods.
    ''' </summary>
    Friend Class ConfigData
        Friend SensConnection_A As New VarUInt16(116, 116, &H0)
        Friend SensTypeA As New VarUInt16(117, 117, &H0)
        Friend ColdJunctTempA As New VarInt16(118, 118, &H0)
        Friend Offset_A As New VarInt32Test(119, 119, &H0)
        Friend Mult_A As New VarUInt16(121, 121, &H0)
        Friend Div_A As New VarUInt16(122, 122, &H0)

        Friend SensConnection_B As New VarUInt16(123, 123, &H0)
        Friend SensTypeB As New VarUInt16(124, 124, &H0)
        Friend ColdJunctTempB As New VarInt16(125, 125, &H0)
        Friend Offset_B As New VarInt32Test(126, 126, &H0)
        Friend Mult_B As New VarUInt16(128, 128, &H0)
        Friend Div_B As New VarUInt16(129, 129, &H0)

        Friend ColdJunctSource As New VarUInt16(130, 130, &H0)
        Friend CustomAddr As New VarUInt16(131, 131, &H0)
        Friend CustomData As New VarUInt16(132, 132, &H0)

        Friend OutputType1 As New VarUInt16(160, 160, &H0)
        Friend OutputLow1 As New VarUInt16(161, 161, &H0)
        Friend OutputURange1 As New VarUInt16(162, 162, &H0)
        Friend OutputHigh1 As New VarUInt16(163, 163, &H0)
        Friend OutputORange1 As New VarUInt16(164, 164, &H0)
        Friend InputLow1 As New VarInt32Test(165, 165, &H0)
        Friend InputHigh1 As New VarInt32Test(167, 167, &H0)
        Friend FltCfgOut1 As New VarUInt16(169, 169, &H0)
        Friend OutputFltCurr1 As New VarUInt16(170, 170, &H0)
        Friend OutputType2 As New VarUInt16(171, 171, &H0)
        Friend OutputLow2 As New VarUInt16(172, 172, &H0)
        Friend OutputURange2 As New VarUInt16(173, 173, &H0)
        Friend OutputHigh2 As New VarUInt16(174, 174, &H0)
        Friend OutputORange2 As New VarUInt16(175, 175, &H0)
        Friend InputLow2 As New VarInt32Test(176, 176, &H0)
        Friend InputHigh2 As New VarInt32Test(178, 178, &H0)
        Friend FltCfgOut2 As New VarInt16(180, 180, &H0)
        Friend OutputFltCurr2 As New VarUInt16(181, 181, &H0)

        Friend AlrCfg1 As New VarUInt16(240, 240, &H0)
        Friend Alr1FltCfg As New VarUInt16(241, 241, &H0)
        Friend Alr1InputType As New VarUInt16(242, 242, &H0)
        Friend AlrThrL1 As New VarInt32Test(243, 243, &H0)
        Friend AlrHystL1 As New VarInt32Test(245, 245, &H0)
        Friend AlrThrH1 As New VarInt32Test(247, 247, &H0)
        Friend AlrHystH1 As New VarInt32Test(249, 249, &H0)
        Friend AlrDelayOn1 As New VarUInt16(251, 251, &H0)
        Friend AlrDelayOff1 As New VarUInt16(252, 252, &H0)

        Friend AlrCfg2 As New VarUInt16(253, 253, &H0)
        Friend Alr2FltCfg As New VarUInt16(254, 254, &H0)
        Friend Alr2InputType As New VarUInt16(255, 255, &H0)
        Friend AlrThrL2 As New VarInt32Test(256, 256, &H0)
        Friend AlrHystL2 As New VarInt32Test(258, 258, &H0)
        Friend AlrThrH2 As New VarInt32Test(260, 260, &H0)
        Friend AlrHystH2 As New VarInt32Test(262, 262, &H0)
        Friend AlrDelayOn2 As New VarUInt16(264, 264, &H0)
        Friend AlrDelayOff2 As New VarUInt16(265, 265, &H0)

        Friend sEpWrite As New VarUInt16(464, 464, &H0)
        Friend HeadACommErr As New VarUInt16(500, 500, &H0)
        Friend HeadBCommErr As New VarUInt16(501, 501, &H0)

        Friend TagI As New VarTag(556, 556, "")
        Friend TagII As New VarTag(564, 564, "")

        Friend Custom As New VarInt32(&H0)

        ''' <summary>
        ''' Reads sensor connection and type for input A first. The second-input variables and the
        ''' output 2 under-range and over-range values are read only when D5000ModelIndex is 4.
        ''' Output 2 type, low, high, fault current and fault config, and all of alarm 2, are read
        ''' for every model. CustomAddr, CustomData and Custom are not read here. The tags and
        ''' sEpWrite come last, so a failure before them leaves those unread.
        ''' </summary>
        Public Function ReadFromSerial() As Boolean

            If Not SensConnection_A.ReadFromSerial Then Return False
            If Not SensTypeA.ReadFromSerial Then Return False

            If D5000ModelIndex = 4 Then
                If Not SensConnection_B.ReadFromSerial Then Return False
                If Not SensTypeB.ReadFromSerial Then Return False
                If Not ColdJunctTempB.ReadFromSerial Then Return False
                If Not Offset_B.ReadFromSerial Then Return False
                If Not Mult_B.ReadFromSerial Then Return False
                If Not Div_B.ReadFromSerial Then Return False
                If Not InputLow2.ReadFromSerial Then Return False
                If Not InputHigh2.ReadFromSerial Then Return False
                If Not OutputURange2.ReadFromSerial Then Return False
                If Not OutputORange2.ReadFromSerial Then Return False
            End If

            If Not Alr2InputType.ReadFromSerial Then Return False
            If Not Alr1InputType.ReadFromSerial Then Return False
            If Not OutputURange1.ReadFromSerial Then Return False
            If Not OutputORange1.ReadFromSerial Then Return False
            If Not ColdJunctTempA.ReadFromSerial Then Return False
            If Not ColdJunctSource.ReadFromSerial Then Return False
            If Not Offset_A.ReadFromSerial Then Return False
            If Not Mult_A.ReadFromSerial Then Return False
            If Not Div_A.ReadFromSerial Then Return False
            If Not OutputType1.ReadFromSerial Then Return False
            If Not OutputType2.ReadFromSerial Then Return False
            If Not OutputLow1.ReadFromSerial Then Return False
            If Not OutputHigh1.ReadFromSerial Then Return False
            If Not OutputLow2.ReadFromSerial Then Return False
            If Not OutputHigh2.ReadFromSerial Then Return False
            If Not OutputFltCurr1.ReadFromSerial Then Return False
            If Not OutputFltCurr2.ReadFromSerial Then Return False


            If Not InputLow1.ReadFromSerial Then Return False
            If Not InputHigh1.ReadFromSerial Then Return False

            If Not FltCfgOut1.ReadFromSerial Then Return False
            If Not FltCfgOut2.ReadFromSerial Then Return False
            If Not AlrCfg1.ReadFromSerial Then Return False
            If Not AlrThrL1.ReadFromSerial Then Return False
            If Not AlrHystL1.ReadFromSerial Then Return False
            If Not AlrThrH1.ReadFromSerial Then Return False
            If Not AlrHystH1.ReadFromSerial Then Return False
            If Not AlrDelayOff1.ReadFromSerial Then Return False
            If Not AlrDelayOn1.ReadFromSerial Then Return False
            If Not Alr1FltCfg.ReadFromSerial Then Return False
            If Not Alr2FltCfg.ReadFromSerial Then Return False
            If Not AlrCfg2.ReadFromSerial Then Return False
            If Not AlrThrL2.ReadFromSerial Then Return False
            If Not AlrHystL2.ReadFromSerial Then Return False
            If Not AlrThrH2.ReadFromSerial Then Return False
            If Not AlrHystH2.ReadFromSerial Then Return False
            If Not AlrDelayOff2.ReadFromSerial Then Return False
            If Not AlrDelayOn2.ReadFromSerial Then Return False

            If Not TagI.ReadFromSerial Then Return False
            If Not TagII.ReadFromSerial Then Return False

            If Not sEpWrite.ReadFromSerial Then Return False

            Return True
        End Function

        ''' <summary>
        ''' Sends every configuration variable for both channels whatever the model, then the tags,
        ''' the custom address and data pair, the range values, and the two alarm input types last.
        ''' sEpWrite is not written. The first failure returns False, and none of the variables
        ''' after it is sent in this call.
        ''' </summary>
        Public Function WriteToSerial() As Boolean
            If Not SensTypeA.WriteToSerial Then Return False
            If Not SensTypeB.WriteToSerial Then Return False

            If Not SensConnection_A.WriteToSerial Then Return False
            If Not SensConnection_B.WriteToSerial Then Return False
            If Not ColdJunctTempA.WriteToSerial Then Return False
            If Not ColdJunctTempB.WriteToSerial Then Return False
            If Not ColdJunctSource.WriteToSerial Then Return False
            If Not Offset_A.WriteToSerial Then Return False
            If Not Mult_A.WriteToSerial Then Return False
            If Not Div_A.WriteToSerial Then Return False
            If Not Offset_B.WriteToSerial Then Return False
            If Not Mult_B.WriteToSerial Then Return False
            If Not Div_B.WriteToSerial Then Return False

            If Not OutputType1.WriteToSerial Then Return False
            If Not OutputType2.WriteToSerial Then Return False
            If Not OutputLow1.WriteToSerial Then Return False
            If Not OutputHigh1.WriteToSerial Then Return False

            If Not OutputFltCurr1.WriteToSerial Then Return False
            If Not OutputFltCurr2.WriteToSerial Then Return False

            If Not InputLow1.WriteToSerial Then Return False
            If Not InputHigh1.WriteToSerial Then Return False

            If Not OutputLow2.WriteToSerial Then Return False
            If Not OutputHigh2.WriteToSerial Then Return False

            If Not InputLow2.WriteToSerial Then Return False
            If Not InputHigh2.WriteToSerial Then Return False

            If Not FltCfgOut1.WriteToSerial Then Return False
            If Not FltCfgOut2.WriteToSerial Then Return False
            If Not AlrCfg1.WriteToSerial Then Return False
            If Not AlrThrL1.WriteToSerial Then Return False
            If Not AlrHystL1.WriteToSerial Then Return False
            If Not AlrThrH1.WriteToSerial Then Return False
            If Not AlrHystH1.WriteToSerial Then Return False
            If Not AlrDelayOff1.WriteToSerial Then Return False
            If Not AlrDelayOn1.WriteToSerial Then Return False
            If Not Alr1FltCfg.WriteToSerial Then Return False
            If Not Alr2FltCfg.WriteToSerial Then Return False
            If Not AlrCfg2.WriteToSerial Then Return False
            If Not AlrThrL2.WriteToSerial Then Return False
            If Not AlrHystL2.WriteToSerial Then Return False
            If Not AlrThrH2.WriteToSerial Then Return False
            If Not AlrHystH2.WriteToSerial Then Return False
            If Not AlrDelayOff2.WriteToSerial Then Return False
            If Not AlrDelayOn2.WriteToSerial Then Return False

            If Not TagI.WriteToSerial Then Return False
            If Not TagII.WriteToSerial Then Return False

            If Not CustomAddr.WriteToSerial Then Return False
            If Not CustomData.WriteToSerial Then Return False

            If Not OutputURange1.WriteToSerial Then Return False
            If Not OutputORange1.WriteToSerial Then Return False
            If Not OutputURange2.WriteToSerial Then Return False
            If Not OutputORange2.WriteToSerial Then Return False

            If Not Alr2InputType.WriteToSerial Then Return False
            If Not Alr1InputType.WriteToSerial Then Return False

            Return True
        End Function
        ''' <summary>
        ''' The file holds values back to back with no names or lengths, so these reads must follow
        ''' WriteToFile call for call. Inserting, removing or reordering a field on one side shifts
        ''' every later value. Any exception, such as a stream that is too short, a combo index out
        ''' of range or a grid row that does not exist, makes the method return False. Fields and
        ''' controls loaded before that point are not rolled back.
        ''' </summary>
        Friend Function ReadFromFile(ByVal br As BinaryReader) As Boolean
            Try

                Alr1InputType.ReadFromFile(br)
                Alr2InputType.ReadFromFile(br)
                OutputURange1.ReadFromFile(br)
                OutputORange1.ReadFromFile(br)
                OutputURange2.ReadFromFile(br)
                OutputORange2.ReadFromFile(br)
                SensConnection_A.ReadFromFile(br)
                SensConnection_B.ReadFromFile(br)
                SensTypeA.ReadFromFile(br)
                SensTypeB.ReadFromFile(br)
                ColdJunctTempA.ReadFromFile(br)
                ColdJunctTempB.ReadFromFile(br)
                ColdJunctSource.ReadFromFile(br)
                Offset_A.ReadFromFile(br)
                Mult_A.ReadFromFile(br)
                Div_A.ReadFromFile(br)
                Offset_B.ReadFromFile(br)
                Mult_B.ReadFromFile(br)
                Div_B.ReadFromFile(br)
                OutputType1.ReadFromFile(br)
                OutputType2.ReadFromFile(br)
                OutputLow1.ReadFromFile(br)
                OutputHigh1.ReadFromFile(br)
                OutputLow2.ReadFromFile(br)
                OutputHigh2.ReadFromFile(br)
                InputLow2.ReadFromFile(br)
                InputHigh2.ReadFromFile(br)
                OutputFltCurr1.ReadFromFile(br)
                OutputFltCurr2.ReadFromFile(br)
                InputLow1.ReadFromFile(br)
                InputHigh1.ReadFromFile(br)
                FltCfgOut1.ReadFromFile(br)
                FltCfgOut2.ReadFromFile(br)
                AlrCfg1.ReadFromFile(br)
                AlrThrL1.ReadFromFile(br)
                AlrHystL1.ReadFromFile(br)
                AlrThrH1.ReadFromFile(br)
                AlrHystH1.ReadFromFile(br)
                AlrDelayOff1.ReadFromFile(br)
                AlrDelayOn1.ReadFromFile(br)
                AlrCfg2.ReadFromFile(br)
                AlrThrL2.ReadFromFile(br)
                AlrHystL2.ReadFromFile(br)
                AlrThrH2.ReadFromFile(br)
                AlrHystH2.ReadFromFile(br)
                AlrDelayOff2.ReadFromFile(br)
                AlrDelayOn2.ReadFromFile(br)
                Alr1FltCfg.ReadFromFile(br)
                Alr2FltCfg.ReadFromFile(br)

                CustomAddr.ReadFromFile(br)
                CustomData.ReadFromFile(br)

                TagI.ReadFromFile(br)
                TagII.ReadFromFile(br)

                'Custom Sensor Panel:
                'Characteristics values:
                ReadFromSerialCustom = True
                ' LoadCustom runs before the end-of-stream test, so it runs both for files that
                ' carry a curve block and for files that end after TagII.
                FormMain.Main_Pnl_5072.CustomSensor_Panel1.LoadCustom()
                ' WriteToFile leaves the curve block out when no curve was set, so the file ends here.
                If br.BaseStream.Position = br.BaseStream.Length Then Return True

                ' Tmin and Tmax are stored as 32-bit values and copied into the text boxes through
                ' implicit conversion of Custom.value to text.
                Custom.ReadFromFile(br)
                FormMain.Main_Pnl_5072.CustomSensor_Panel1.txtTmin.Text = Custom.value
                Dim tempTmin As Integer = Custom.value

                Custom.ReadFromFile(br)
                FormMain.Main_Pnl_5072.CustomSensor_Panel1.txtTmax.Text = Custom.value
                Dim tmpTmax As Integer = Custom.value

                'Step
                Custom.ReadFromFile(br)
                ' Setting SelectedIndex outside the combo's item range throws. The catch then
                ' returns False before the grid is filled. The loaded step counts as confirmed.
                FormMain.Main_Pnl_5072.CustomSensor_Panel1.CurrentSelectedIndex = Custom.value
                FormMain.Main_Pnl_5072.CustomSensor_Panel1.CB_Step.SelectedIndex = Custom.value
                Dim Step1 As String = FormMain.Main_Pnl_5072.CustomSensor_Panel1.CB_Step.Text

                Custom.ReadFromFile(br)
                ' cbxCustom gets its stored index directly. A stored -1 clears the selection,
                ' while an index past the item list throws and ends the load with False.
                FormMain.Main_Pnl_5072.CustomSensor_Panel1.cbxCustom.SelectedIndex = Custom.value

                ' NumRows is the count of grid values written after the marker. The loop below
                ' reads exactly that many values, so it must match what WriteToFile actually
                ' wrote.
                Custom.ReadFromFile(br)
                Dim NumRows As Integer = 0
                NumRows = Custom.value

                'values on datagrid
                Custom.ReadFromFile(br)
                ' The grid values are read only when the next value is 150. With any other value
                ' the grid is left as it was, but DataGridSet still runs on it.
                If Custom.value = 150 Then
                    Dim r As Integer = 0
                    Dim c As Integer = 0

                    ' i/10 is floating-point division in VB, so Math.Truncate produces the row
                    ' index and Mod produces the column, which places ten values per row. Worked
                    ' example: with NumRows 23, i runs from 0 to 22. At i 22 the row is
                    ' Truncate(2.2) = 2 and the column is 2, so rows 0 and 1 fill completely and
                    ' row 2 gets its first three cells.
                    For i As Integer = 0 To NumRows - 1
                        r = Math.Truncate(i / 10)
                        c = i Mod 10
                        Custom.ReadFromFile(br)
                        ' Row r must already exist in dgvCustomC. A count that goes past the
                        ' grid's last row throws, and the method returns False.
                        FormMain.Main_Pnl_5072.CustomSensor_Panel1.dgvCustomC.Rows(r).Cells(c).Value = Custom.value
                    Next
                End If

                'Filling the datagridview checking the monotonicity
                FormMain.Main_Pnl_5072.CustomSensor_Panel1.DataGridSet()

            Catch ex As System.Exception
                Return False
            End Try

            Return True
        End Function
        ''' <summary>
        ''' Validates the form before writing anything. Each check that returns False leaves through
        ''' Exit Function, which returns False, the Boolean default, with nothing written and no
        ''' message from this method. Model index 4 adds the cold junction source check and the
        ''' output 2 scale, range and span checks. The input 1 and output 1 checks run for every
        ''' model.
        ''' </summary>
        Friend Function WriteToFile(ByVal bw As BinaryWriter) As Boolean
            Try

                If Not FormMain.Main_Pnl_5072.Final_Check Then Exit Function
                If Not FormMain.Main_Pnl_5072.LowHighThrCheck() Then Exit Function
                If Not FormMain.Main_Pnl_5072.DownScaleUpScale_Output1_Check() Then Exit Function
                If Not FormMain.Main_Pnl_5072.UnderRange_Output1_Check() Then Exit Function
                If Not FormMain.Main_Pnl_5072.MinSpan_Check_Input1() Then Exit Function
                If Not FormMain.Main_Pnl_5072.OverRange_Output1_Check() Then Exit Function


                If D5000ModelIndex = 4 Then
                    If Not FormMain.Main_Pnl_5072.Cold_Junction_Source Then Exit Function

                    If Not FormMain.Main_Pnl_5072.DownScaleUpScale_Output2_Check() Then Exit Function
                    If Not FormMain.Main_Pnl_5072.UnderRange_Output2_Check() Then Exit Function
                    If Not FormMain.Main_Pnl_5072.MinSpan_Check_Input2() Then Exit Function
                    If Not FormMain.Main_Pnl_5072.OverRange_Output2_Check() Then Exit Function


                End If

                ' This order is the file format that ConfigData.ReadFromFile follows.
                ' Second-channel and output 2 fields are written for every model, so a file has
                ' the same layout whatever the model.
                Alr1InputType.WriteToFile(bw)
                Alr2InputType.WriteToFile(bw)
                OutputURange1.WriteToFile(bw)
                OutputORange1.WriteToFile(bw)
                OutputURange2.WriteToFile(bw)
                OutputORange2.WriteToFile(bw)
                SensConnection_A.WriteToFile(bw)
                SensConnection_B.WriteToFile(bw)
                SensTypeA.WriteToFile(bw)
                SensTypeB.WriteToFile(bw)
                ColdJunctTempA.WriteToFile(bw)
                ColdJunctTempB.WriteToFile(bw)
                ColdJunctSource.WriteToFile(bw)
                Offset_A.WriteToFile(bw)
                Mult_A.WriteToFile(bw)
                Div_A.WriteToFile(bw)
                Offset_B.WriteToFile(bw)
                Mult_B.WriteToFile(bw)
                Div_B.WriteToFile(bw)
                OutputType1.WriteToFile(bw)
                OutputType2.WriteToFile(bw)
                OutputLow1.WriteToFile(bw)
                OutputHigh1.WriteToFile(bw)
                OutputLow2.WriteToFile(bw)
                OutputHigh2.WriteToFile(bw)
                InputLow2.WriteToFile(bw)
                InputHigh2.WriteToFile(bw)
                OutputFltCurr1.WriteToFile(bw)
                OutputFltCurr2.WriteToFile(bw)
                InputLow1.WriteToFile(bw)
                InputHigh1.WriteToFile(bw)
                FltCfgOut1.WriteToFile(bw)
                FltCfgOut2.WriteToFile(bw)
                AlrCfg1.WriteToFile(bw)
                AlrThrL1.WriteToFile(bw)
                AlrHystL1.WriteToFile(bw)
                AlrThrH1.WriteToFile(bw)
                AlrHystH1.WriteToFile(bw)
                AlrDelayOff1.WriteToFile(bw)
                AlrDelayOn1.WriteToFile(bw)
                AlrCfg2.WriteToFile(bw)
                AlrThrL2.WriteToFile(bw)
                AlrHystL2.WriteToFile(bw)
                AlrThrH2.WriteToFile(bw)
                AlrHystH2.WriteToFile(bw)
                AlrDelayOff2.WriteToFile(bw)
                AlrDelayOn2.WriteToFile(bw)
                Alr1FltCfg.WriteToFile(bw)
                Alr2FltCfg.WriteToFile(bw)

                ' CustomAddr and CustomData are saved and sent to the device, though
                ' ConfigData.ReadFromSerial never fetches them.
                CustomAddr.WriteToFile(bw)
                CustomData.WriteToFile(bw)

                ' The curve block below is written only when Tmin and Tmax are numbers and a step
                ' is selected. Otherwise nothing follows TagII from this method, and ReadFromFile
                ' stops there.
                TagI.WriteToFile(bw)
                TagII.WriteToFile(bw)


                '------------------------------------------------------------
                'Characteristic curve:
                '------------------------------------------------------------
                If IsNumber(FormMain.Main_Pnl_5072.CustomSensor_Panel1.txtTmin.Text) And IsNumber(FormMain.Main_Pnl_5072.CustomSensor_Panel1.txtTmax.Text) And (FormMain.Main_Pnl_5072.CustomSensor_Panel1.CB_Step.SelectedItem <> Nothing) Then
                    'Check and return a boolean value
                    If Not FormMain.Main_Pnl_5072.CustomSensor_Panel1.CustomCheck() Then Exit Function

                    'Check monotonicity, warn the user and return
                    If FormMain.Main_Pnl_5072.CustomSensor_Panel1.MonotonicityCheck() Then
                        ' The If above uses And, which does not short-circuit, so all three tests
                        ' are evaluated. CLng runs only on text that IsNumber accepted, and a
                        ' value too large for Long throws into the Catch below. The value is set
                        ' through D5072Info.ConfigInfo.Custom but written through this instance's
                        ' Custom, so the two match only when this object is D5072Info.ConfigInfo.
                        D5072Info.ConfigInfo.Custom.value = CLng(FormMain.Main_Pnl_5072.CustomSensor_Panel1.txtTmin.Text)
                        Custom.WriteToFile(bw)

                        D5072Info.ConfigInfo.Custom.value = CLng(FormMain.Main_Pnl_5072.CustomSensor_Panel1.txtTmax.Text)
                        Custom.WriteToFile(bw)

                        'Step
                        D5072Info.ConfigInfo.Custom.value = FormMain.Main_Pnl_5072.CustomSensor_Panel1.CB_Step.SelectedIndex
                        ' The step is stored as the combo's SelectedIndex, not its text.
                        ' ReadFromFile puts it back into both CurrentSelectedIndex and
                        ' CB_Step.SelectedIndex.
                        Custom.WriteToFile(bw)

                        D5072Info.ConfigInfo.Custom.value = FormMain.Main_Pnl_5072.CustomSensor_Panel1.cbxCustom.SelectedIndex
                        ' SelectedIndex is -1 when nothing is chosen, and that -1 is saved and
                        ' restored as it is.
                        Custom.WriteToFile(bw)

                        'Save the number of cells to write on EP and pLC RAM
                        D5072Info.ConfigInfo.Custom.value = CellsTowrite
                        ' CellsTowrite is kept outside this class. ReadFromFile takes it as the
                        ' number of grid values to read, so it has to equal the number of cells
                        ' the loop below writes.
                        Custom.WriteToFile(bw)


                        'Save datagridview values
                        D5072Info.ConfigInfo.Custom.value = 150 'fixed value
                        ' ReadFromFile reads the grid values only when it finds this marker value,
                        ' so it has to be written right before the first grid value.
                        Custom.WriteToFile(bw)

                        ' Walks 15 rows of 10 cells each, so the grid must have at least 15 rows,
                        ' or Rows(i) throws into the Catch. Exit For leaves only the inner loop,
                        ' so a non-numeric cell ends its own row and writing continues at the next
                        ' row's first cell. The reader places values ten per row, so the grid
                        ' reloads as saved only when every row before the last filled one is full.
                        For i As Integer = 0 To 14
                            For y As Integer = 0 To 9
                                If IsNumber(FormMain.Main_Pnl_5072.CustomSensor_Panel1.dgvCustomC.Rows(i).Cells(y).Value) Then

                                    D5072Info.ConfigInfo.Custom.value = CLng(FormMain.Main_Pnl_5072.CustomSensor_Panel1.dgvCustomC.Rows(i).Cells(y).Value)
                                    Custom.WriteToFile(bw)
                                Else
                                    Exit For
                                End If
                            Next
                        Next


                    Else
                        'Warn the user and return
                        bw.Close()
                        ' When MonotonicityCheck fails, the caller's writer is closed here, after
                        ' everything up to TagII has already gone into the stream. The custom
                        ' sensor panel is then shown with both input group boxes hidden, and Exit
                        ' Function returns False without either message box.
                        FormMain.Main_Pnl_5072.CustomSensor_Panel1.Visible = True
                        FormMain.Main_Pnl_5072.GB_Input_A.Visible = False
                        FormMain.Main_Pnl_5072.GB_Input_B.Visible = False
                        Exit Function
                    End If

                End If


            Catch ex As System.Exception
                ' Every exception in this method ends here, including a grid with too few rows and
                ' an overflow in CLng. The user sees the message and the method returns False.
                MsgBox("Error. Please check all inserted value and retry")
                Return False
            End Try
            ' Success is reported whenever the method gets past the Try, including when the curve
            ' block was left out because Tmin, Tmax or the step was not set.
            MsgBox("File created successful")
            Return True
        End Function

    End Class

    ''' <summary>
    ''' Calibration pairs of forced and measured values: low and high points for each output, and
    ''' thermocouple, RTD and extended-RTD points for each input. The 32-bit pairs advance by two
    ''' from 336 to 382. Within each pair the measured value has the lower number, for example
    ''' MeasuredLow_Rtd_A at 344 and ForcedLow_Rtd_A at 346. The output points are 16-bit and
    ''' numbered one apart from 384 to 391.
    ''' </summary>
    Friend Class CalibData

        Friend TcMeasLow_A As New VarInt32Test(336, 336, &H0)
        Friend TcForced_Low_A As New VarInt32Test(338, 338, &H0)
        Friend TcMeasHigh_A As New VarInt32Test(340, 340, &H0)
        Friend TcForcedHigh_A As New VarInt32Test(342, 342, &H0)

        Friend ForcedLow_Rtd_A As New VarInt32Test(346, 346, &H0)
        Friend MeasuredLow_Rtd_A As New VarInt32Test(344, 344, &H0)
        Friend ForcedHigh_Rtd_A As New VarInt32Test(350, 350, &H0)
        Friend MeasuredHigh_Rtd_A As New VarInt32Test(348, 348, &H0)

        Friend ForcedExtLow_Rtd_A As New VarInt32Test(354, 354, &H0)
        Friend MeasuredExtLow_Rtd_A As New VarInt32Test(352, 352, &H0)
        Friend ForcedExtHigh_Rtd_A As New VarInt32Test(358, 358, &H0)
        Friend MeasuredExtHigh_Rtd_A As New VarInt32Test(356, 356, &H0)

        Friend TcForced_Low_B As New VarInt32Test(362, 362, &H0)
        Friend TcMeasLow_B As New VarInt32Test(360, 360, &H0)
        Friend TcForcedHigh_B As New VarInt32Test(366, 366, &H0)
        Friend TcMeasHigh_B As New VarInt32Test(364, 364, &H0)

        Friend ForcedLow_Rtd_B As New VarInt32Test(370, 370, &H0)
        Friend MeasuredLow_Rtd_B As New VarInt32Test(368, 368, &H0)
        Friend ForcedHigh_Rtd_B As New VarInt32Test(374, 374, &H0)
        Friend MeasuredHigh_Rtd_B As New VarInt32Test(372, 372, &H0)

        Friend ForcedExtLow_Rtd_B As New VarInt32Test(378, 378, &H0)
        Friend MeasuredExtLow_Rtd_B As New VarInt32Test(376, 376, &H0)
        Friend ForcedExtHigh_Rtd_B As New VarInt32Test(382, 382, &H0)
        Friend MeasuredExtHigh_Rtd_B As New VarInt32Test(380, 380, &H0)

        Friend MeasuredLowOut1 As New VarUInt16(384, 384, &H0)
        Friend ForcedLowOut1 As New VarUInt16(385, 385, &H0)
        Friend MeasuredHighOut1 As New VarUInt16(386, 386, &H0)
        Friend ForcedHigh_Out_Out1 As New VarUInt16(387, 387, &H0)

        Friend MeasuredLowOut2 As New VarUInt16(388, 388, &H0)
        Friend ForcedLowOut2 As New VarUInt16(389, 389, &H0)
        Friend MeasuredHighOut2 As New VarUInt16(390, 390, &H0)
        Friend ForcedHigh_Out_Out2 As New VarUInt16(391, 391, &H0)

        ''' <summary>
        ''' Reads output 1, then input A's thermocouple, RTD and extended-RTD points, forced before
        ''' measured in each pair. The output 2 and input B groups follow in the same pattern only
        ''' when D5000ModelIndex is 4. The first failure returns False.
        ''' </summary>
        Friend Function ReadFromSerial() As Boolean

            If Not ForcedLowOut1.ReadFromSerial Then Return False
            If Not MeasuredLowOut1.ReadFromSerial Then Return False
            If Not ForcedHigh_Out_Out1.ReadFromSerial Then Return False
            If Not MeasuredHighOut1.ReadFromSerial Then Return False

            If Not TcForced_Low_A.ReadFromSerial Then Return False
            If Not TcMeasLow_A.ReadFromSerial Then Return False
            If Not TcForcedHigh_A.ReadFromSerial Then Return False
            If Not TcMeasHigh_A.ReadFromSerial Then Return False

            If Not ForcedLow_Rtd_A.ReadFromSerial Then Return False
            If Not MeasuredLow_Rtd_A.ReadFromSerial Then Return False
            If Not ForcedHigh_Rtd_A.ReadFromSerial Then Return False
            If Not MeasuredHigh_Rtd_A.ReadFromSerial Then Return False

            If Not ForcedExtLow_Rtd_A.ReadFromSerial Then Return False
            If Not MeasuredExtLow_Rtd_A.ReadFromSerial Then Return False
            If Not ForcedExtHigh_Rtd_A.ReadFromSerial Then Return False
            If Not MeasuredExtHigh_Rtd_A.ReadFromSerial Then Return False

            If D5000ModelIndex = 4 Then
                If Not ForcedLowOut2.ReadFromSerial Then Return False
                If Not MeasuredLowOut2.ReadFromSerial Then Return False
                If Not ForcedHigh_Out_Out2.ReadFromSerial Then Return False
                If Not MeasuredHighOut2.ReadFromSerial Then Return False

                If Not TcForced_Low_B.ReadFromSerial Then Return False
                If Not TcMeasLow_B.ReadFromSerial Then Return False
                If Not TcForcedHigh_B.ReadFromSerial Then Return False
                If Not TcMeasHigh_B.ReadFromSerial Then Return False

                If Not ForcedLow_Rtd_B.ReadFromSerial Then Return False
                If Not MeasuredLow_Rtd_B.ReadFromSerial Then Return False
                If Not ForcedHigh_Rtd_B.ReadFromSerial Then Return False
                If Not MeasuredHigh_Rtd_B.ReadFromSerial Then Return False

                If Not ForcedExtLow_Rtd_B.ReadFromSerial Then Return False
                If Not MeasuredExtLow_Rtd_B.ReadFromSerial Then Return False
                If Not ForcedExtHigh_Rtd_B.ReadFromSerial Then Return False
                If Not MeasuredExtHigh_Rtd_B.ReadFromSerial Then Return False
            End If

            Return True
        End Function
        ''' <summary>
        ''' Mirrors ReadFromSerial: the same order and the same model 4 gate for the second output
        ''' and input B. The first failed write stops the rest.
        ''' </summary>
        Friend Function WriteToSerial() As Boolean

            If Not ForcedLowOut1.WriteToSerial Then Return False
            If Not MeasuredLowOut1.WriteToSerial Then Return False
            If Not ForcedHigh_Out_Out1.WriteToSerial Then Return False
            If Not MeasuredHighOut1.WriteToSerial Then Return False

            If Not TcForced_Low_A.WriteToSerial Then Return False
            If Not TcMeasLow_A.WriteToSerial Then Return False
            If Not TcForcedHigh_A.WriteToSerial Then Return False
            If Not TcMeasHigh_A.WriteToSerial Then Return False

            If Not ForcedLow_Rtd_A.WriteToSerial Then Return False
            If Not MeasuredLow_Rtd_A.WriteToSerial Then Return False
            If Not ForcedHigh_Rtd_A.WriteToSerial Then Return False
            If Not MeasuredHigh_Rtd_A.WriteToSerial Then Return False

            If Not ForcedExtLow_Rtd_A.WriteToSerial Then Return False
            If Not MeasuredExtLow_Rtd_A.WriteToSerial Then Return False
            If Not ForcedExtHigh_Rtd_A.WriteToSerial Then Return False
            If Not MeasuredExtHigh_Rtd_A.WriteToSerial Then Return False

            If D5000ModelIndex = 4 Then
                If Not ForcedLowOut2.WriteToSerial Then Return False
                If Not MeasuredLowOut2.WriteToSerial Then Return False
                If Not ForcedHigh_Out_Out2.WriteToSerial Then Return False
                If Not MeasuredHighOut2.WriteToSerial Then Return False

                If Not TcForced_Low_B.WriteToSerial Then Return False
                If Not TcMeasLow_B.WriteToSerial Then Return False
                If Not TcForcedHigh_B.WriteToSerial Then Return False
                If Not TcMeasHigh_B.WriteToSerial Then Return False

                If Not ForcedLow_Rtd_B.WriteToSerial Then Return False
                If Not MeasuredLow_Rtd_B.WriteToSerial Then Return False
                If Not ForcedHigh_Rtd_B.WriteToSerial Then Return False
                If Not MeasuredHigh_Rtd_B.WriteToSerial Then Return False

                If Not ForcedExtLow_Rtd_B.WriteToSerial Then Return False
                If Not MeasuredExtLow_Rtd_B.WriteToSerial Then Return False
                If Not ForcedExtHigh_Rtd_B.WriteToSerial Then Return False
                If Not MeasuredExtHigh_Rtd_B.WriteToSerial Then Return False
            End If

            Return True
        End Function
        ''' <summary>
        ''' Reads all 32 calibration values for every model, in an order that differs from the
        ''' serial one, with output 2 directly after output 1 and before any input group. It must
        ''' match WriteToFile exactly. Any exception returns False, and values read before it stay
        ''' in place.
        ''' </summary>
        Friend Function ReadFromFile(ByVal br As BinaryReader) As Boolean

            Try


                ForcedLowOut1.ReadFromFile(br)
                MeasuredLowOut1.ReadFromFile(br)
                ForcedHigh_Out_Out1.ReadFromFile(br)
                MeasuredHighOut1.ReadFromFile(br)
                ForcedLowOut2.ReadFromFile(br)
                MeasuredLowOut2.ReadFromFile(br)
                ForcedHigh_Out_Out2.ReadFromFile(br)
                MeasuredHighOut2.ReadFromFile(br)

                TcForced_Low_A.ReadFromFile(br)
                TcMeasLow_A.ReadFromFile(br)
                TcForcedHigh_A.ReadFromFile(br)
                TcMeasHigh_A.ReadFromFile(br)

                ForcedLow_Rtd_A.ReadFromFile(br)
                MeasuredLow_Rtd_A.ReadFromFile(br)
                ForcedHigh_Rtd_A.ReadFromFile(br)
                MeasuredHigh_Rtd_A.ReadFromFile(br)

                ForcedExtLow_Rtd_A.ReadFromFile(br)
                MeasuredExtLow_Rtd_A.ReadFromFile(br)
                ForcedExtHigh_Rtd_A.ReadFromFile(br)
                MeasuredExtHigh_Rtd_A.ReadFromFile(br)

                TcForced_Low_B.ReadFromFile(br)
                TcMeasLow_B.ReadFromFile(br)
                TcForcedHigh_B.ReadFromFile(br)
                TcMeasHigh_B.ReadFromFile(br)

                ForcedLow_Rtd_B.ReadFromFile(br)
                MeasuredLow_Rtd_B.ReadFromFile(br)
                ForcedHigh_Rtd_B.ReadFromFile(br)
                MeasuredHigh_Rtd_B.ReadFromFile(br)

                ForcedExtLow_Rtd_B.ReadFromFile(br)
                MeasuredExtLow_Rtd_B.ReadFromFile(br)
                ForcedExtHigh_Rtd_B.ReadFromFile(br)
                MeasuredExtHigh_Rtd_B.ReadFromFile(br)
            Catch ex As System.Exception
                Return False
            End Try


            Return True
        End Function
        ''' <summary>
        ''' Writes the same 32 values in the order ReadFromFile expects, whatever the model. Unlike
        ''' ConfigData, it runs no validation and shows no message, and any exception returns False.
        ''' </summary>
        Friend Function WriteToFile(ByVal bw As BinaryWriter) As Boolean

            Try


                ForcedLowOut1.WriteToFile(bw)
                MeasuredLowOut1.WriteToFile(bw)
                ForcedHigh_Out_Out1.WriteToFile(bw)
                MeasuredHighOut1.WriteToFile(bw)
                ForcedLowOut2.WriteToFile(bw)
                MeasuredLowOut2.WriteToFile(bw)
                ForcedHigh_Out_Out2.WriteToFile(bw)
                MeasuredHighOut2.WriteToFile(bw)

                TcForced_Low_A.WriteToFile(bw)
                TcMeasLow_A.WriteToFile(bw)
                TcForcedHigh_A.WriteToFile(bw)
                TcMeasHigh_A.WriteToFile(bw)

                ForcedLow_Rtd_A.WriteToFile(bw)
                MeasuredLow_Rtd_A.WriteToFile(bw)
                ForcedHigh_Rtd_A.WriteToFile(bw)
                MeasuredHigh_Rtd_A.WriteToFile(bw)

                ForcedExtLow_Rtd_A.WriteToFile(bw)
                MeasuredExtLow_Rtd_A.WriteToFile(bw)
                ForcedExtHigh_Rtd_A.WriteToFile(bw)
                MeasuredExtHigh_Rtd_A.WriteToFile(bw)

                TcForced_Low_B.WriteToFile(bw)
                TcMeasLow_B.WriteToFile(bw)
                TcForcedHigh_B.WriteToFile(bw)
                TcMeasHigh_B.WriteToFile(bw)

                ForcedLow_Rtd_B.WriteToFile(bw)
                MeasuredLow_Rtd_B.WriteToFile(bw)
                ForcedHigh_Rtd_B.WriteToFile(bw)
                MeasuredHigh_Rtd_B.WriteToFile(bw)

                ForcedExtLow_Rtd_B.WriteToFile(bw)
                MeasuredExtLow_Rtd_B.WriteToFile(bw)
                ForcedExtHigh_Rtd_B.WriteToFile(bw)
                MeasuredExtHigh_Rtd_B.WriteToFile(bw)

            Catch ex As System.Exception
                Return False
            End Try

            Return True
        End Function


    End Class

End Class
