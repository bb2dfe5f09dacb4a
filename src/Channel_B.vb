''' <summary>
''' Mirrors Channel_A for channel B. It reads the _B fields and OutputType2 of D5072Info and writes
''' the B and Output2 controls of FormMain.Main_Pnl_5072. Input_Debug_ChB is the only routine that
''' writes into D5072Info, and Evaluation_Faults_ChB fills ArrFaults2. All shared state lives on the
''' form panel and in D5072Info, and the routines can be called in any order.
''' </summary>
Module Channel_B

    Friend Sub Input_Debug_ChB()

        ' Runs only while the input B switch box is checked; otherwise ForcedValue_B is left
        ' untouched.
        If FormMain.Main_Pnl_5072.CBox_Input_B_Switch.Checked Then
            ' Text that IsNumber rejects becomes "0" before it is copied into ForcedValue_B.
            If Not IsNumber(FormMain.Main_Pnl_5072.txt_Forced_Value_B.Text) Then FormMain.Main_Pnl_5072.txt_Forced_Value_B.Text = 0
            D5072Info.DebugInfo.ForcedValue_B.value = FormMain.Main_Pnl_5072.txt_Forced_Value_B.Text
        End If
    End Sub

    Friend Sub Mains_Frequency()
    End Sub

    Friend Sub Evaluation_Faults_ChB()
        ' The evaluation runs only when D5000ModelIndex is 4. For any other value, no indicator
        ' color or ArrFaults2 slot is changed, so all of them keep their previous state.
        If D5000ModelIndex = 4 Then

            'Input_B
            'Burn out
            If D5072Info.InputInfo.RPTB.ToBooleanFlag(4) Then
                FormMain.Main_Pnl_5072.CC_BurnoutB._BoxColorIndex = 1
                FormMain.Main_Pnl_5072.ArrFaults2(0) = "1"
            Else
                FormMain.Main_Pnl_5072.CC_BurnoutB._BoxColorIndex = 0
            End If
            'Internal fault
            If D5072Info.InputInfo.RPTB.ToBooleanFlag(35) Then
                FormMain.Main_Pnl_5072.CC_InternalFaultB._BoxColorIndex = 1
                FormMain.Main_Pnl_5072.ArrFaults2(1) = "1"
            Else
                FormMain.Main_Pnl_5072.CC_InternalFaultB._BoxColorIndex = 0
            End If
            'Sensor Out of Range 
            If D5072Info.InputInfo.RPTB.ToBooleanFlag(16) Then
                FormMain.Main_Pnl_5072.CC_SensOutOfRangeB._BoxColorIndex = 1
                FormMain.Main_Pnl_5072.ArrFaults2(2) = "1"
            Else
                FormMain.Main_Pnl_5072.CC_SensOutOfRangeB._BoxColorIndex = 0
            End If
            'Input Module Out of Range
            If D5072Info.InputInfo.RPTB.ToBooleanFlag(64) Then
                FormMain.Main_Pnl_5072.CC_ModuleOutOfRange_B._BoxColorIndex = 1
                FormMain.Main_Pnl_5072.ArrFaults2(3) = "1"
            Else
                FormMain.Main_Pnl_5072.CC_ModuleOutOfRange_B._BoxColorIndex = 0
            End If

            'Output saturation
            If D5072Info.DebugInfo.OutputSaturationB.value Then
                FormMain.Main_Pnl_5072.CC_OutSat_B._BoxColorIndex = 1
                FormMain.Main_Pnl_5072.ArrFaults2(4) = "1"
            Else
                FormMain.Main_Pnl_5072.CC_OutSat_B._BoxColorIndex = 0
            End If

        End If
    End Sub

    Friend Sub Source_Selection()
        ' Shifting the &H1C result right by two gives the connection code. For example, a result
        ' of 4 becomes 1, RTD 2 Wires. Codes above 4 leave the text as it was.
        Select Case (D5072Info.ConfigInfo.SensConnection_B.ToBooleanFlag(&H1C)) >> 2

            Case 0   'Source selection
                FormMain.Main_Pnl_5072.CB_Sensor_Connection_B_1.Text = "TC"
            Case 1
                FormMain.Main_Pnl_5072.CB_Sensor_Connection_B_1.Text = "RTD 2 Wires"
            Case 2
                FormMain.Main_Pnl_5072.CB_Sensor_Connection_B_1.Text = "RTD 3 Wires"
            Case 3
                FormMain.Main_Pnl_5072.CB_Sensor_Connection_B_1.Text = "RTD 4 Wires"
            Case 4
                FormMain.Main_Pnl_5072.CB_Sensor_Connection_B_1.Text = "Potentiometer"
        End Select
    End Sub

    Friend Sub Output_Function_ChB()

        ' The &H3E result of OutputType2 shifted right by one is the function code. For example,
        ' 10 becomes 5, Max(Input 1 , Input 2).
        Select Case (D5072Info.ConfigInfo.OutputType2.ToBooleanFlag(&H3E)) >> 1  'Output Function
            Case 0
                FormMain.Main_Pnl_5072.CB_Output2_Functions.Text = "Input 1"
            Case 1
                FormMain.Main_Pnl_5072.CB_Output2_Functions.Text = "Input 2"
            Case 2
                FormMain.Main_Pnl_5072.CB_Output2_Functions.Text = "Input 1 + Input 2"
            Case 3
                FormMain.Main_Pnl_5072.CB_Output2_Functions.Text = "Input 1 - Input 2"
            Case 4
                FormMain.Main_Pnl_5072.CB_Output2_Functions.Text = "Min(Input 1 , Input 2)"
            Case 5
                FormMain.Main_Pnl_5072.CB_Output2_Functions.Text = "Max(Input 1 , Input 2)"
        End Select

        ' A flag of 0 selects among indexes 0 to 2 and a flag of 1 among 3 to 5. Any other result
        ' leaves SelectedIndex unchanged.
        Select Case D5072Info.ConfigInfo.OutputType2.ToBooleanFlag(1)   'Output type
            Case 0
                ' All four texts are converted for the comparison, since And evaluates every
                ' operand, so each box must hold numeric text. Example: 0, 20000, 0 and 20800 with
                ' flag 0 select index 1.
                If FormMain.Main_Pnl_5072.txt_Output2_Low.Text = 4000.0 And FormMain.Main_Pnl_5072.txt_Output2_High.Text = 20000.0 _
                And FormMain.Main_Pnl_5072.txt_UnderRange2.Text = 3600.0 And FormMain.Main_Pnl_5072.txt_OverRange2.Text = 20800.0 Then
                    FormMain.Main_Pnl_5072.CB_Output2_Type.SelectedIndex = 0
                ElseIf FormMain.Main_Pnl_5072.txt_Output2_Low.Text = 0.0 And FormMain.Main_Pnl_5072.txt_Output2_High.Text = 20000.0 _
                And FormMain.Main_Pnl_5072.txt_UnderRange2.Text = 0.0 And FormMain.Main_Pnl_5072.txt_OverRange2.Text = 20800.0 Then
                    FormMain.Main_Pnl_5072.CB_Output2_Type.SelectedIndex = 1
                Else : FormMain.Main_Pnl_5072.CB_Output2_Type.SelectedIndex = 2
                End If
            Case Is = 1
                ' With flag 1, the 4000/20000/3600/20800 set gives index 3, the zero-based set
                ' gives 4, and any other values give 5.
                If FormMain.Main_Pnl_5072.txt_Output2_Low.Text = 4000.0 And FormMain.Main_Pnl_5072.txt_Output2_High.Text = 20000.0 _
                And FormMain.Main_Pnl_5072.txt_UnderRange2.Text = 3600.0 And FormMain.Main_Pnl_5072.txt_OverRange2.Text = 20800.0 Then
                    FormMain.Main_Pnl_5072.CB_Output2_Type.SelectedIndex = 3
                ElseIf FormMain.Main_Pnl_5072.txt_Output2_Low.Text = 0.0 And FormMain.Main_Pnl_5072.txt_Output2_High.Text = 20000.0 _
               And FormMain.Main_Pnl_5072.txt_UnderRange2.Text = 0.0 And FormMain.Main_Pnl_5072.txt_OverRange2.Text = 20800.0 Then
                    FormMain.Main_Pnl_5072.CB_Output2_Type.SelectedIndex = 4
                Else : FormMain.Main_Pnl_5072.CB_Output2_Type.SelectedIndex = 5
                End If
        End Select

    End Sub

    Friend Sub Cold_Junction_Source()

        ' This reads the same Inputswitch argument as Channel_A's routine, so the A and B cold
        ' junction boxes always show the same text.
        Select Case D5072Info.DebugInfo.Inputswitch.ToBooleanFlag(3)
            Case 0
                FormMain.Main_Pnl_5072.CB_Cold_Junction_Source_B.Text = "Automatic"
            Case 1
                FormMain.Main_Pnl_5072.CB_Cold_Junction_Source_B.Text = "Fixed"
        End Select

    End Sub
End Module
