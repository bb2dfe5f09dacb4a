''' <summary>
''' Shows the channel A configuration and status held in D5072Info on the controls of
''' FormMain.Main_Pnl_5072, and writes one value back the other way. Each routine reads one field
''' through ToBooleanFlag and turns the result into combo box text, a selected index or an indicator
''' color. The module keeps no state of its own: the form panel and D5072Info are shared with the
''' rest of the program. The routines can run in any order. Output_Function also reads the output
''' range text boxes, so its result follows whatever they hold when it is called.
''' </summary>
Module Channel_A
    ''' <summary>
    ''' Does nothing unless the input A switch box is checked, so ForcedValue_A keeps its last
    ''' value.
    ''' </summary>
    Friend Sub Input_Debug()
        If FormMain.Main_Pnl_5072.CBox_Input_A_Switch.Checked Then
            ' Text that IsNumber rejects is replaced with 0, so the next line gets either accepted
            ' text or "0".
            If Not IsNumber(FormMain.Main_Pnl_5072.txt_Forced_Value_A.Text) Then FormMain.Main_Pnl_5072.txt_Forced_Value_A.Text = 0
            D5072Info.DebugInfo.ForcedValue_A.value = FormMain.Main_Pnl_5072.txt_Forced_Value_A.Text
        End If
    End Sub

    Friend Sub Mains_Frequency()

        ' A nonzero result for the &H20 argument shows 60Hz, and anything else shows 50Hz, so this
        ' call always sets the text.
        If D5072Info.ConfigInfo.SensConnection_A.ToBooleanFlag(&H20) Then
            FormMain.Main_Pnl_5072.CB_Mains_Frequency_A.Text = "60Hz"
        Else
            FormMain.Main_Pnl_5072.CB_Mains_Frequency_A.Text = "50Hz"
        End If
    End Sub

    ''' <summary>
    ''' A raised fault sets its indicator's color index to 1 and writes "1" into a fixed ArrFaults1
    ''' slot: 0 burnout, 1 internal, 2 sensor range, 3 module range, 4 output saturation. The Else
    ''' branches reset only the color, so a slot stays "1" even after its condition clears.
    ''' </summary>
    Friend Sub Evaluation_Faults()

        'Input_A
        'Burn out
        If D5072Info.InputInfo.RPTA.ToBooleanFlag(4) Then
            FormMain.Main_Pnl_5072.CC_BurnoutA._BoxColorIndex = 1
            FormMain.Main_Pnl_5072.ArrFaults1(0) = "1"
        Else
            FormMain.Main_Pnl_5072.CC_BurnoutA._BoxColorIndex = 0
        End If
        'Internal fault
        If D5072Info.InputInfo.RPTA.ToBooleanFlag(35) Then
            FormMain.Main_Pnl_5072.CC_InternalFaultA._BoxColorIndex = 1
            FormMain.Main_Pnl_5072.ArrFaults1(1) = "1"
        Else
            FormMain.Main_Pnl_5072.CC_InternalFaultA._BoxColorIndex = 0
        End If
        'Sensor Out of Range 
        If D5072Info.InputInfo.RPTA.ToBooleanFlag(16) Then
            FormMain.Main_Pnl_5072.CC_SensOutOfRangeA._BoxColorIndex = 1
            FormMain.Main_Pnl_5072.ArrFaults1(2) = "1"
        Else
            FormMain.Main_Pnl_5072.CC_SensOutOfRangeA._BoxColorIndex = 0
        End If
        'Input Module Out of Range
        If D5072Info.InputInfo.RPTA.ToBooleanFlag(64) Then
            FormMain.Main_Pnl_5072.CC_ModuleOutOfRange_A._BoxColorIndex = 1
            FormMain.Main_Pnl_5072.ArrFaults1(3) = "1"
        Else
            FormMain.Main_Pnl_5072.CC_ModuleOutOfRange_A._BoxColorIndex = 0
        End If

        'Output saturation
        If D5072Info.DebugInfo.OutputSaturationA.value Then
            FormMain.Main_Pnl_5072.CC_OutSat_A._BoxColorIndex = 1
            FormMain.Main_Pnl_5072.ArrFaults1(4) = "1"
        Else
            FormMain.Main_Pnl_5072.CC_OutSat_A._BoxColorIndex = 0
        End If
    End Sub

    Friend Sub Source_Selection()
        ' The result for &H1C is shifted right by two, so a result of 8 gives case 2, RTD 3 Wires.
        ' Codes above 4 match no case and leave the text unchanged.
        Select Case (D5072Info.ConfigInfo.SensConnection_A.ToBooleanFlag(&H1C)) >> 2

            Case 0   'Source selection
                FormMain.Main_Pnl_5072.CB_Sensor_Connection_A_1.Text = "TC"
            Case 1
                FormMain.Main_Pnl_5072.CB_Sensor_Connection_A_1.Text = "RTD 2 Wires"
            Case 2
                FormMain.Main_Pnl_5072.CB_Sensor_Connection_A_1.Text = "RTD 3 Wires"
            Case 3
                FormMain.Main_Pnl_5072.CB_Sensor_Connection_A_1.Text = "RTD 4 Wires"
            Case 4
                FormMain.Main_Pnl_5072.CB_Sensor_Connection_A_1.Text = "Potentiometer"
        End Select
    End Sub

    Friend Sub Output_Function()

        ' Shifting the &H3E result right by one gives the function code. For example, 6 becomes 3,
        ' Input 1 - Input 2. Codes above 5 leave the text unchanged.
        Select Case (D5072Info.ConfigInfo.OutputType1.ToBooleanFlag(&H3E)) >> 1  'Output Function
            Case 0
                FormMain.Main_Pnl_5072.CB_Output1_Functions.Text = "Input 1"
            Case 1
                FormMain.Main_Pnl_5072.CB_Output1_Functions.Text = "Input 2"
            Case 2
                FormMain.Main_Pnl_5072.CB_Output1_Functions.Text = "Input 1 + Input 2"
            Case 3
                FormMain.Main_Pnl_5072.CB_Output1_Functions.Text = "Input 1 - Input 2"
            Case 4
                FormMain.Main_Pnl_5072.CB_Output1_Functions.Text = "Min(Input 1 , Input 2)"
            Case 5
                FormMain.Main_Pnl_5072.CB_Output1_Functions.Text = "Max(Input 1 , Input 2)"
        End Select

        ' This flag chooses the group of indexes, 0 to 2 or 3 to 5. The four range boxes then
        ' choose the entry within that group.
        Select Case D5072Info.ConfigInfo.OutputType1.ToBooleanFlag(1)   'Output type
            Case 0
                ' Each text is converted to a number for the comparison. And does not
                ' short-circuit, so all four boxes must hold numeric text. Example: 4000, 20000,
                ' 3600 and 20800 with flag 0 select index 0.
                If FormMain.Main_Pnl_5072.txt_Output1_Low.Text = 4000.0 And FormMain.Main_Pnl_5072.txt_Output1_High.Text = 20000.0 _
                And FormMain.Main_Pnl_5072.txt_UnderRange1.Text = 3600.0 And FormMain.Main_Pnl_5072.txt_OverRange1.Text = 20800.0 Then
                    FormMain.Main_Pnl_5072.CB_Output1_Type.SelectedIndex = 0
                ElseIf FormMain.Main_Pnl_5072.txt_Output1_Low.Text = 0.0 And FormMain.Main_Pnl_5072.txt_Output1_High.Text = 20000.0 _
                And FormMain.Main_Pnl_5072.txt_UnderRange1.Text = 0.0 And FormMain.Main_Pnl_5072.txt_OverRange1.Text = 20800.0 Then
                    FormMain.Main_Pnl_5072.CB_Output1_Type.SelectedIndex = 1
                Else : FormMain.Main_Pnl_5072.CB_Output1_Type.SelectedIndex = 2
                End If
            ' These are the same tests as case 0, shifted by three. The 4000 set gives 3, the
            ' 0/20000/0/20800 set gives 4, and anything else gives 5.
            Case Is = 1
                If FormMain.Main_Pnl_5072.txt_Output1_Low.Text = 4000.0 And FormMain.Main_Pnl_5072.txt_Output1_High.Text = 20000.0 _
                And FormMain.Main_Pnl_5072.txt_UnderRange1.Text = 3600.0 And FormMain.Main_Pnl_5072.txt_OverRange1.Text = 20800.0 Then
                    FormMain.Main_Pnl_5072.CB_Output1_Type.SelectedIndex = 3
                ElseIf FormMain.Main_Pnl_5072.txt_Output1_Low.Text = 0.0 And FormMain.Main_Pnl_5072.txt_Output1_High.Text = 20000.0 _
               And FormMain.Main_Pnl_5072.txt_UnderRange1.Text = 0.0 And FormMain.Main_Pnl_5072.txt_OverRange1.Text = 20800.0 Then
                    FormMain.Main_Pnl_5072.CB_Output1_Type.SelectedIndex = 4
                Else : FormMain.Main_Pnl_5072.CB_Output1_Type.SelectedIndex = 5
                End If
        End Select

    End Sub

    Friend Sub Cold_Junction_Source()

        ' The argument is 3: 0 shows Automatic and 1 shows Fixed. Other results leave the text as
        ' it was.
        Select Case D5072Info.DebugInfo.Inputswitch.ToBooleanFlag(3)
            Case 0
                FormMain.Main_Pnl_5072.CB_Cold_Junction_Source_A.Text = "Automatic"
            Case 1
                FormMain.Main_Pnl_5072.CB_Cold_Junction_Source_A.Text = "Fixed"
        End Select

    End Sub

End Module
