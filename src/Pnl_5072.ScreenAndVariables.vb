' Moves the 5072 configuration between this panel's controls and D5072Info in both directions.
' VarsToScreen selects combos from packed bit fields, rebuilds each channel's layout, and then
' fills the value boxes, fault checkboxes, calibration and debug fields. VarsFromScreen does the
' reverse and writes channel B and output 2 only for model index 4, and alarm 1 only for index 5.
' Packed words go through Bits and PutBits, which keep every bit outside the mask they are given.
' Numeric boxes use a unit pair chosen from the connection text, so combos must be set before the
' boxes that depend on them. The limit checks parse boxes as en-US numbers and either refuse a
' range or ask the user before it is written.
Imports System
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Globalization

Imports SWC5090.General
Imports SWC5090.General.Sensor_Type

Partial Public Class Pnl_5072
    Inherits System.Windows.Forms.UserControl


#Region "LIMITS CHECK"


    ''' <summary>
    ''' True when the under-range value of output 1 is not above either scale end; otherwise it
    ''' shows an error box and returns False. Every box is parsed as an en-US number, and an empty
    ''' or non-numeric box throws FormatException out of this function.
    ''' </summary>
    Friend Function UnderRange_Output1_Check() As Boolean

        ' Both scale ends are parsed from the boxes on each call, so the check sees the text as
        ' currently typed, not the values stored in ConfigInfo.
        Dim HighValue As Double = Double.Parse(txt_Output1_High.Text, New CultureInfo("en-US"))
        Dim LowValue As Double = Double.Parse(txt_Output1_Low.Text, New CultureInfo("en-US"))

        ' Not above the smaller of Low and High, so the check holds whichever way the output
        ' scale runs. Example: with Low 4 and High 20, 3.8 and 4 pass and 4.2 fails.
        If Double.Parse(txt_UnderRange1.Text, New CultureInfo("en-US")) <= Math.Min(HighValue, LowValue) Then
            Return True
        Else
            MsgBox("Under Range must be lower than UpScale and DownScale Values. " & vbCrLf & _
                  "Please verify and retry. ", MsgBoxStyle.Critical, "Incorrect Under Range Values Output1")
            Return False
        End If

    End Function

    ''' <summary>
    ''' Output 2 twin of UnderRange_Output1_Check, reading the output 2 boxes and naming Output2 in
    ''' the error title.
    ''' </summary>
    Friend Function UnderRange_Output2_Check() As Boolean

        Dim HighValue As Double = Double.Parse(txt_Output2_High.Text, New CultureInfo("en-US"))
        Dim LowValue As Double = Double.Parse(txt_Output2_Low.Text, New CultureInfo("en-US"))

        If Double.Parse(txt_UnderRange2.Text, New CultureInfo("en-US")) <= Math.Min(HighValue, LowValue) Then
            Return True
        Else
            MsgBox("Under Range must be lower than UpScale and DownScale Values. " & vbCrLf & _
                  "Please verify and retry. ", MsgBoxStyle.Critical, "Incorrect Under Range Values Output2")
            Return False
        End If

    End Function

    ''' <summary>
    ''' True only when the over-range value is strictly above the larger scale end, so equality
    ''' fails here, while the under-range check accepts equality. Example: with Low 4 and High 20,
    ''' 20.8 passes and both 20 and 19 fail.
    ''' </summary>
    Friend Function OverRange_Output1_Check() As Boolean

        Dim HighValue As Double = Double.Parse(txt_Output1_High.Text, New CultureInfo("en-US"))
        Dim LowValue As Double = Double.Parse(txt_Output1_Low.Text, New CultureInfo("en-US"))

        If Double.Parse(txt_OverRange1.Text, New CultureInfo("en-US")) > Math.Max(HighValue, LowValue) Then
            Return True
        Else
            MsgBox("Over Range must be greater than UpScale and DownScale Values. " & vbCrLf & _
                 "Please verify and retry. ", MsgBoxStyle.Critical, "Incorrect Over Range Values Output1")
            Return False
        End If

    End Function

    ''' <summary>
    ''' Output 2 twin of OverRange_Output1_Check, with the same strict comparison against the larger
    ''' of txt_Output2_Low and txt_Output2_High.
    ''' </summary>
    Friend Function OverRange_Output2_Check() As Boolean

        Dim HighValue As Double = Double.Parse(txt_Output2_High.Text, New CultureInfo("en-US"))
        Dim LowValue As Double = Double.Parse(txt_Output2_Low.Text, New CultureInfo("en-US"))

        If Double.Parse(txt_OverRange2.Text, New CultureInfo("en-US")) > Math.Max(HighValue, LowValue) Then
            Return True
        Else
            MsgBox("Over Range must be greater than UpScale and DownScale Values. " & vbCrLf & _
                    "Please verify and retry. ", MsgBoxStyle.Critical, "Incorrect Over Range Values Output2")
            Return False
        End If

    End Function




    ''' <summary>
    ''' test the ranges for thermocouple, RTD and versions; this visto for a certain code B0102002 (config Ma second output Always ON)
    ''' </summary>
    Friend Function MinSpan_Check_Input1() As Boolean
        ' Set to False on every path below, so any span under its minimum reaches the Yes/No
        ' prompt at the end.
        Dim flag_migSpanFather As Boolean
        ' Minimum span quoted in the prompt; it is filled only by a branch whose span check
        ' failed.
        Dim value_father As Integer
        Dim Temperature_MigSPan As Integer = 0

        flag_migSpanFather = False
        value_father = 0


        ' The TC B sensor type is tested before the general TC case because it needs a larger
        ' span: 100 in Celsius and 180 in Fahrenheit, the same interval since 100 × 1.8 = 180.
        If CB_Sensor_Connection_A_1.Text = "TC" And CB_Sensor_Type_A.Text = "TC B" Then
            If General.TemperatureScaleSelected = TTemperatureScale.Fahrenheit Then
                Temperature_MigSPan = 180 'as per CCy10T & CCy20T
            Else
                Temperature_MigSPan = 100 'as per CCy10T & CCy20T
            End If
            ' Span is Upscale minus Downscale, so a reversed range gives a negative span that
            ' always fails. Example in Celsius: Low 600 and High 650 give 50, which is below 100
            ' and leads to the prompt.
            If Double.Parse(Txt_Input_High_Out1.Text, New CultureInfo("en-US")) - Double.Parse(Txt_Input_Low_Out1.Text, New CultureInfo("en-US")) >= Temperature_MigSPan Then
                Return True
            Else
                value_father = Temperature_MigSPan
                flag_migSpanFather = False
            End If
        Else
            ' Other thermocouples and all RTDs need 20 °C, which is 36 °F (20 × 1.8).
            If CB_Sensor_Connection_A_1.Text = "RTD" Or CB_Sensor_Connection_A_1.Text = "TC" Then

                If General.TemperatureScaleSelected = TTemperatureScale.Fahrenheit Then
                    Temperature_MigSPan = 36 'as per CCy10T & CCy20T
                Else
                    Temperature_MigSPan = 20 'as per CCy10T & CCy20T
                End If

                If Double.Parse(Txt_Input_High_Out1.Text, New CultureInfo("en-US")) - Double.Parse(Txt_Input_Low_Out1.Text, New CultureInfo("en-US")) >= Temperature_MigSPan Then
                    Return True

                Else
                    value_father = Temperature_MigSPan
                    flag_migSpanFather = False
                End If
            ElseIf CB_Sensor_Connection_A_1.Text = "Voltage" Then
                ' Voltage, Potentiometer and Resistance share a minimum span of 1 in their own
                ' units, whatever the temperature scale.
                If Double.Parse(Txt_Input_High_Out1.Text, New CultureInfo("en-US")) - Double.Parse(Txt_Input_Low_Out1.Text, New CultureInfo("en-US")) >= 1 Then
                    Return True
                Else
                    value_father = 1
                    flag_migSpanFather = False
                End If
            ElseIf CB_Sensor_Connection_A_1.Text = "Potentiometer" Then
                If Double.Parse(Txt_Input_High_Out1.Text, New CultureInfo("en-US")) - Double.Parse(Txt_Input_Low_Out1.Text, New CultureInfo("en-US")) >= 1 Then
                    Return True
                Else
                    value_father = 1
                    flag_migSpanFather = False
                End If
            ElseIf CB_Sensor_Connection_A_1.Text = "Resistance" Then
                If Double.Parse(Txt_Input_High_Out1.Text, New CultureInfo("en-US")) - Double.Parse(Txt_Input_Low_Out1.Text, New CultureInfo("en-US")) >= 1 Then
                    Return True
                Else
                    value_father = 1
                    flag_migSpanFather = False
                End If
            End If
        End If

        ' The answer decides the result: a False reply from General.MsgYesNo returns False and
        ' stops the write, and a True reply returns True and keeps the range as typed.
        If flag_migSpanFather = False Then
            If Not General.MsgYesNo("Current configuration on Input 1 would decrease output resolution to a value greater than 20 µA" & vbCrLf & "To avoid this, span between Input Downscale and Upscale should be at least " & value_father & vbCrLf & "Click Yes to continue writing or NO to stop.") Then
                Return False
            Else
                Return True
            End If
        End If

    End Function



    ''' <summary>
    ''' test the ranges for thermocouple, RTD and versions; this visto for a certain code B0102002 (config Ma second output Always ON)
    ''' </summary>
    Friend Function MinSpan_Check_Input2() As Boolean
        ' Channel B twin of MinSpan_Check_Input1, with the same thresholds read from the B
        ' connection and type combos and the Out2 range boxes, and Input2 named in the prompt.
        Dim flag_migSpanFather As Boolean
        Dim value_father As Integer
        Dim Temperature_MigSpan As Integer = 0

        flag_migSpanFather = False
        value_father = 0


        If CB_Sensor_Connection_B_1.Text = "TC" And Cb_Sensor_Type_B.Text = "TC B" Then
            If General.TemperatureScaleSelected = TTemperatureScale.Fahrenheit Then
                Temperature_MigSpan = 180 'as per CCy10T & CCy20T
            Else
                Temperature_MigSpan = 100 'as per CCy10T & CCy20T
            End If
            If Double.Parse(Txt_Input_High_Out2.Text, New CultureInfo("en-US")) - Double.Parse(Txt_Input_Low_Out2.Text, New CultureInfo("en-US")) >= Temperature_MigSpan Then
                Return True
            Else
                value_father = Temperature_MigSpan
                flag_migSpanFather = False
            End If
        Else
            If CB_Sensor_Connection_B_1.Text = "RTD" Or CB_Sensor_Connection_B_1.Text = "TC" Then

                If General.TemperatureScaleSelected = TTemperatureScale.Fahrenheit Then
                    Temperature_MigSpan = 36 'as per CCy10T & CCy20T
                Else
                    Temperature_MigSpan = 20 'as per CCy10T & CCy20T
                End If

                If Double.Parse(Txt_Input_High_Out2.Text, New CultureInfo("en-US")) - Double.Parse(Txt_Input_Low_Out2.Text, New CultureInfo("en-US")) >= Temperature_MigSpan Then
                    Return True

                Else
                    value_father = Temperature_MigSpan
                    flag_migSpanFather = False
                End If
            ElseIf CB_Sensor_Connection_B_1.Text = "Voltage" Then
                If Double.Parse(Txt_Input_High_Out2.Text, New CultureInfo("en-US")) - Double.Parse(Txt_Input_Low_Out2.Text, New CultureInfo("en-US")) >= 1 Then
                    Return True
                Else
                    value_father = 1
                    flag_migSpanFather = False
                End If
            ElseIf CB_Sensor_Connection_B_1.Text = "Potentiometer" Then
                If Double.Parse(Txt_Input_High_Out2.Text, New CultureInfo("en-US")) - Double.Parse(Txt_Input_Low_Out2.Text, New CultureInfo("en-US")) >= 1 Then
                    Return True
                Else
                    value_father = 1
                    flag_migSpanFather = False
                End If
            ElseIf CB_Sensor_Connection_B_1.Text = "Resistance" Then
                If Double.Parse(Txt_Input_High_Out2.Text, New CultureInfo("en-US")) - Double.Parse(Txt_Input_Low_Out2.Text, New CultureInfo("en-US")) >= 1 Then
                    Return True
                Else
                    value_father = 1
                    flag_migSpanFather = False
                End If
            End If
        End If

        ' As for input 1, the write goes on only when MsgYesNo returns True.
        If flag_migSpanFather = False Then
            If Not General.MsgYesNo("Current configuration on Input2 would decrease output resolution to a value greater than 20 µA" & vbCrLf & "To avoid this, span between Input Downscale and Upscale should be at least " & value_father & vbCrLf & "Click Yes to continue writing or NO to stop.") Then
                Return False
            Else
                Return True
            End If
        End If

    End Function

#End Region


#Region "UPDATE FUNCTIONS"


    ''' <summary>
    ''' Stores the range, output and alarm boxes into ConfigInfo and then redraws them. Input 1,
    ''' output 1 and alarm 2 are always stored; model index 4 adds input 2 and output 2, index 5
    ''' adds alarm 1, and the boxes of the other sections are not read.
    ''' </summary>
    Public Sub UpdateTextBoxes()


        UpdateTextBoxesValuesInput1()
        UpdateTextBoxesValuesOutput1()
        UpdateTextBoxesValueAlarm2()

        If General.D5000ModelIndex = 4 Then
            UpdateTextBoxesValuesInput2()
            UpdateTextBoxesValuesOutput2()
        End If

        If General.D5000ModelIndex = 5 Then
            UpdateTextBoxesValueAlarm1()
        End If

        ' Redrawing from the stored values makes each box show what FromStringFormat kept,
        ' formatted by ToStringFormat; RefreshTextBoxes applies the same model conditions.
        RefreshTextBoxes()

    End Sub

    ''' <summary>
    ''' Stores input 1's Downscale and Upscale with a unit pair from the connection text: TC and RTD
    ''' (0, 1), Potentiometer (3, 1), Voltage (1, 2), and anything else, Resistance included, (2,
    ''' 1). UnitOf returns the same pair for the same text.
    ''' </summary>
    Public Sub UpdateTextBoxesValuesInput1()
        Dim SensorTypeId As Integer
        Dim UnitId As Integer = 0

        SensorTypeId = 0

        If CB_Sensor_Connection_A_1.Text = "TC" Or CB_Sensor_Connection_A_1.Text = "RTD" Then
            UnitId = 0
            SensorTypeId = 1
        ElseIf CB_Sensor_Connection_A_1.Text = "Potentiometer" Then
            UnitId = 3
            SensorTypeId = 1
        ElseIf CB_Sensor_Connection_A_1.Text = "Voltage" Then
            UnitId = 1
            SensorTypeId = 2
        Else
            SensorTypeId = 1
            UnitId = 2
        End If

        'Acquiring Values from Input
        'this line is added to solve the issue in case of mV
        If CB_Sensor_Connection_A_1.Text = "TC" Or CB_Sensor_Connection_A_1.Text = "RTD" Then
            ' The last argument is True only for TC and RTD, the same cases for which UnitOf
            ' returns True.
            D5072Info.ConfigInfo.InputLow1.FromStringFormat(Txt_Input_Low_Out1.Text, UnitId, SensorTypeId, True)
            D5072Info.ConfigInfo.InputHigh1.FromStringFormat(Txt_Input_High_Out1.Text, UnitId, SensorTypeId, True)
        Else
            D5072Info.ConfigInfo.InputLow1.FromStringFormat(Txt_Input_Low_Out1.Text, UnitId, SensorTypeId, False)
            D5072Info.ConfigInfo.InputHigh1.FromStringFormat(Txt_Input_High_Out1.Text, UnitId, SensorTypeId, False)
        End If

    End Sub

    ''' <summary>
    ''' Input 2 twin of UpdateTextBoxesValuesInput1, with the same mapping read from
    ''' CB_Sensor_Connection_B_1; UpdateTextBoxes calls it only for model index 4.
    ''' </summary>
    Public Sub UpdateTextBoxesValuesInput2()
        Dim SensorTypeId As Integer
        Dim UnitId As Integer = 0

        SensorTypeId = 0

        If CB_Sensor_Connection_B_1.Text = "TC" Or CB_Sensor_Connection_B_1.Text = "RTD" Then
            UnitId = 0
            SensorTypeId = 1
        ElseIf CB_Sensor_Connection_B_1.Text = "Potentiometer" Then
            UnitId = 3
            SensorTypeId = 1
        ElseIf CB_Sensor_Connection_B_1.Text = "Voltage" Then
            SensorTypeId = 2
            UnitId = 1
        Else
            SensorTypeId = 1
            UnitId = 2
        End If

        'this line is added to solve the issue in case of mV
        'Acquiring Values from Input
        If CB_Sensor_Connection_B_1.Text = "TC" Or CB_Sensor_Connection_B_1.Text = "RTD" Then
            D5072Info.ConfigInfo.InputLow2.FromStringFormat(Txt_Input_Low_Out2.Text, UnitId, SensorTypeId, True)
            D5072Info.ConfigInfo.InputHigh2.FromStringFormat(Txt_Input_High_Out2.Text, UnitId, SensorTypeId, True)
        Else
            D5072Info.ConfigInfo.InputLow2.FromStringFormat(Txt_Input_Low_Out2.Text, UnitId, SensorTypeId, False)
            D5072Info.ConfigInfo.InputHigh2.FromStringFormat(Txt_Input_High_Out2.Text, UnitId, SensorTypeId, False)
        End If

    End Sub

    ''' <summary>
    ''' Output 1 values pass 0 as the second argument and False as the flag; RefreshValuesOutput1
    ''' shows them back as CStr of the stored value.
    ''' </summary>
    Public Sub UpdateTextBoxesValuesOutput1()

        D5072Info.ConfigInfo.OutputFltCurr1.FromStringFormat(txt_Fault_Output_Value_Out1.Text, 0, False)
        D5072Info.ConfigInfo.OutputLow1.FromStringFormat(txt_Output1_Low.Text, 0, False)
        D5072Info.ConfigInfo.OutputHigh1.FromStringFormat(txt_Output1_High.Text, 0, False)
        D5072Info.ConfigInfo.OutputURange1.FromStringFormat(txt_UnderRange1.Text, 0, False)
        D5072Info.ConfigInfo.OutputORange1.FromStringFormat(txt_OverRange1.Text, 0, False)

    End Sub

    ''' <summary>
    ''' Output 2 twin of UpdateTextBoxesValuesOutput1, called only for model index 4.
    ''' </summary>
    Public Sub UpdateTextBoxesValuesOutput2()

        D5072Info.ConfigInfo.OutputFltCurr2.FromStringFormat(txt_Fault_Output_Value_Out2.Text, 0, False)
        D5072Info.ConfigInfo.OutputLow2.FromStringFormat(txt_Output2_Low.Text, 0, False)
        D5072Info.ConfigInfo.OutputHigh2.FromStringFormat(txt_Output2_High.Text, 0, False)
        D5072Info.ConfigInfo.OutputURange2.FromStringFormat(txt_UnderRange2.Text, 0, False)
        D5072Info.ConfigInfo.OutputORange2.FromStringFormat(txt_OverRange2.Text, 0, False)

    End Sub

    ''' <summary>
    ''' Alarm 1 thresholds and hystereses use input 1's unit pair and temperature flag, as
    ''' RefreshValuesAlarm1 reads them back; the two delays pass 1 whatever the connection.
    ''' </summary>
    Public Sub UpdateTextBoxesValueAlarm1()

        Dim SensorTypeId As Integer
        Dim UnitId As Integer = 0

        SensorTypeId = 0

        If CB_Sensor_Connection_A_1.Text = "TC" Or CB_Sensor_Connection_A_1.Text = "RTD" Then
            UnitId = 0
            SensorTypeId = 1
        ElseIf CB_Sensor_Connection_A_1.Text = "Potentiometer" Then
            UnitId = 3
            SensorTypeId = 1
        ElseIf CB_Sensor_Connection_A_1.Text = "Voltage" Then
            UnitId = 1
            SensorTypeId = 2
        Else
            SensorTypeId = 1
            UnitId = 2
        End If

        'Acquiring Values from Input
        'this line is added to solve the issue in case of mV
        If CB_Sensor_Connection_A_1.Text = "RTD" Or CB_Sensor_Connection_A_1.Text = "TC" Then
            D5072Info.ConfigInfo.AlrThrL1.FromStringFormat(txt_LowThr_1.Text, UnitId, SensorTypeId, True)
            D5072Info.ConfigInfo.AlrHystL1.FromStringFormat(txt_LowHyst_1.Text, UnitId, SensorTypeId, True)
            D5072Info.ConfigInfo.AlrThrH1.FromStringFormat(txt_HighThr_1.Text, UnitId, SensorTypeId, True)
            D5072Info.ConfigInfo.AlrHystH1.FromStringFormat(txt_HighHyst_1.Text, UnitId, SensorTypeId, True)
        Else
            D5072Info.ConfigInfo.AlrThrL1.FromStringFormat(txt_LowThr_1.Text, UnitId, SensorTypeId, False)
            D5072Info.ConfigInfo.AlrHystL1.FromStringFormat(txt_LowHyst_1.Text, UnitId, SensorTypeId, False)
            D5072Info.ConfigInfo.AlrThrH1.FromStringFormat(txt_HighThr_1.Text, UnitId, SensorTypeId, False)
            D5072Info.ConfigInfo.AlrHystH1.FromStringFormat(txt_HighHyst_1.Text, UnitId, SensorTypeId, False)
        End If

        D5072Info.ConfigInfo.AlrDelayOff1.FromStringFormat(txt_OffDelay_1.Text, 1, False)
        D5072Info.ConfigInfo.AlrDelayOn1.FromStringFormat(txt_OnDelay_1.Text, 1, False)

    End Sub

    ''' <summary>
    ''' The unit pair follows input 2's connection when the alarm 2 source reads "Input 2" and input
    ''' 1's otherwise, so any other source text, an empty one included, falls to input 1.
    ''' </summary>
    Public Sub UpdateTextBoxesValueAlarm2()
        Dim SensorTypeId As Integer
        Dim UnitId As Integer = 0

        SensorTypeId = 0

        If CB_Alr2_Output2_Functions.Text = "Input 2" Then



            If CB_Sensor_Connection_B_1.Text = "TC" Or CB_Sensor_Connection_B_1.Text = "RTD" Then
                UnitId = 0
                SensorTypeId = 1
            ElseIf CB_Sensor_Connection_B_1.Text = "Potentiometer" Then
                UnitId = 3
                SensorTypeId = 1
            ElseIf CB_Sensor_Connection_B_1.Text = "Voltage" Then
                SensorTypeId = 2
                UnitId = 1
            Else
                SensorTypeId = 1
                UnitId = 2
            End If
        ElseIf CB_Sensor_Connection_A_1.Text = "TC" Or CB_Sensor_Connection_A_1.Text = "RTD" Then
            UnitId = 0
            SensorTypeId = 1
        ElseIf CB_Sensor_Connection_A_1.Text = "Potentiometer" Then
            UnitId = 3
            SensorTypeId = 1
        ElseIf CB_Sensor_Connection_A_1.Text = "Voltage" Then
            SensorTypeId = 2
            UnitId = 1
        Else
            SensorTypeId = 1
            UnitId = 2
        End If

        'Acquiring Values from Input
        'this line is added to solve the issue in case of mV
        If CB_Alr2_Output2_Functions.Text <> "Input 2" Then


            ' On the input 1 path, TC and RTD pass the fixed pair (0, 1) with True, which equals
            ' the pair computed above for those connections, so both branches store in the same
            ' format.
            If CB_Sensor_Connection_A_1.Text = "RTD" Or CB_Sensor_Connection_A_1.Text = "TC" Then
                D5072Info.ConfigInfo.AlrThrL2.FromStringFormat(txt_LowThr_2.Text, 0, 1, True)
                D5072Info.ConfigInfo.AlrHystL2.FromStringFormat(txt_LowHyst_2.Text, 0, 1, True)
                D5072Info.ConfigInfo.AlrThrH2.FromStringFormat(txt_HighThr_2.Text, 0, 1, True)
                D5072Info.ConfigInfo.AlrHystH2.FromStringFormat(txt_HighHyst_2.Text, 0, 1, True)
            Else
                D5072Info.ConfigInfo.AlrThrL2.FromStringFormat(txt_LowThr_2.Text, UnitId, SensorTypeId, False)
                D5072Info.ConfigInfo.AlrHystL2.FromStringFormat(txt_LowHyst_2.Text, UnitId, SensorTypeId, False)
                D5072Info.ConfigInfo.AlrThrH2.FromStringFormat(txt_HighThr_2.Text, UnitId, SensorTypeId, False)
                D5072Info.ConfigInfo.AlrHystH2.FromStringFormat(txt_HighHyst_2.Text, UnitId, SensorTypeId, False)

            End If

        ElseIf CB_Alr2_Output2_Functions.Text = "Input 2" Then
            ' On the input 2 path, the temperature flag is True only for B's TC and RTD.
            If CB_Sensor_Connection_B_1.Text = "RTD" Or CB_Sensor_Connection_B_1.Text = "TC" Then
                D5072Info.ConfigInfo.AlrThrL2.FromStringFormat(txt_LowThr_2.Text, UnitId, SensorTypeId, True)
                D5072Info.ConfigInfo.AlrHystL2.FromStringFormat(txt_LowHyst_2.Text, UnitId, SensorTypeId, True)
                D5072Info.ConfigInfo.AlrThrH2.FromStringFormat(txt_HighThr_2.Text, UnitId, SensorTypeId, True)
                D5072Info.ConfigInfo.AlrHystH2.FromStringFormat(txt_HighHyst_2.Text, UnitId, SensorTypeId, True)
            Else
                D5072Info.ConfigInfo.AlrThrL2.FromStringFormat(txt_LowThr_2.Text, UnitId, SensorTypeId, False)
                D5072Info.ConfigInfo.AlrHystL2.FromStringFormat(txt_LowHyst_2.Text, UnitId, SensorTypeId, False)
                D5072Info.ConfigInfo.AlrThrH2.FromStringFormat(txt_HighThr_2.Text, UnitId, SensorTypeId, False)
                D5072Info.ConfigInfo.AlrHystH2.FromStringFormat(txt_HighHyst_2.Text, UnitId, SensorTypeId, False)
            End If

        End If

        ' The delays are stored with 1 on either path, matching ToStringFormat(1) in
        ' RefreshValuesAlarm2.
        D5072Info.ConfigInfo.AlrDelayOff2.FromStringFormat(txt_OffDelay_2.Text, 1, False)
        D5072Info.ConfigInfo.AlrDelayOn2.FromStringFormat(txt_OnDelay_2.Text, 1, False)


    End Sub

#End Region


#Region "REFRESH FUNCTIONS"

    ''' <summary>
    ''' Inverse of UpdateTextBoxes with the same sections and model conditions: input 1, output 1
    ''' and alarm 2 always, input 2 and output 2 for index 4, and alarm 1 for index 5.
    ''' </summary>
    Public Sub RefreshTextBoxes()

        RefreshValuesInput1()
        RefreshValuesOutput1()
        RefreshValuesAlarm2()

        If General.D5000ModelIndex = 4 Then
            RefreshValuesInput2()
            RefreshValuesOutput2()
        End If

        If General.D5000ModelIndex = 5 Then
            RefreshValuesAlarm1()
        End If

    End Sub

    ''' <summary>
    ''' Draws input 1's range from ConfigInfo with the same unit pair and flag as
    ''' UpdateTextBoxesValuesInput1, so a store followed by a refresh uses one format in both
    ''' directions.
    ''' </summary>
    Public Sub RefreshValuesInput1()
        Dim SensorTypeId As Integer
        Dim UnitId As Integer = 0

        SensorTypeId = 0

        If CB_Sensor_Connection_A_1.Text = "TC" Or CB_Sensor_Connection_A_1.Text = "RTD" Then
            UnitId = 0
            SensorTypeId = 1
        ElseIf CB_Sensor_Connection_A_1.Text = "Potentiometer" Then
            UnitId = 3
            SensorTypeId = 1
        ElseIf CB_Sensor_Connection_A_1.Text = "Voltage" Then
            UnitId = 1
            SensorTypeId = 2
        Else
            SensorTypeId = 1
            UnitId = 2
        End If

        'Acquiring Values from Input
        If CB_Sensor_Connection_A_1.Text = "TC" Or CB_Sensor_Connection_A_1.Text = "RTD" Then
            Txt_Input_Low_Out1.Text = D5072Info.ConfigInfo.InputLow1.ToStringFormat(UnitId, SensorTypeId, True)
            Txt_Input_High_Out1.Text = D5072Info.ConfigInfo.InputHigh1.ToStringFormat(UnitId, SensorTypeId, True)
        Else
            Txt_Input_Low_Out1.Text = D5072Info.ConfigInfo.InputLow1.ToStringFormat(UnitId, SensorTypeId, False)
            Txt_Input_High_Out1.Text = D5072Info.ConfigInfo.InputHigh1.ToStringFormat(UnitId, SensorTypeId, False)
        End If
    End Sub

    ''' <summary>
    ''' Input 2 twin of RefreshValuesInput1, using channel B's connection combo.
    ''' </summary>
    Public Sub RefreshValuesInput2()
        Dim SensorTypeId As Integer
        Dim UnitId As Integer = 0

        SensorTypeId = 0

        If CB_Sensor_Connection_B_1.Text = "TC" Or CB_Sensor_Connection_B_1.Text = "RTD" Then
            UnitId = 0
            SensorTypeId = 1
        ElseIf CB_Sensor_Connection_B_1.Text = "Potentiometer" Then
            UnitId = 3
            SensorTypeId = 1
        ElseIf CB_Sensor_Connection_B_1.Text = "Voltage" Then
            SensorTypeId = 2
            UnitId = 1
        Else
            SensorTypeId = 1
            UnitId = 2
        End If

        'Acquiring Values from Input
        If CB_Sensor_Connection_B_1.Text = "TC" Or CB_Sensor_Connection_B_1.Text = "RTD" Then
            Txt_Input_Low_Out2.Text = D5072Info.ConfigInfo.InputLow2.ToStringFormat(UnitId, SensorTypeId, True)
            Txt_Input_High_Out2.Text = D5072Info.ConfigInfo.InputHigh2.ToStringFormat(UnitId, SensorTypeId, True)
        Else
            Txt_Input_Low_Out2.Text = D5072Info.ConfigInfo.InputLow2.ToStringFormat(UnitId, SensorTypeId, False)
            Txt_Input_High_Out2.Text = D5072Info.ConfigInfo.InputHigh2.ToStringFormat(UnitId, SensorTypeId, False)
        End If

    End Sub

    ''' <summary>
    ''' Output values are shown as the raw stored number through CStr, without a unit pair or flag.
    ''' </summary>
    Public Sub RefreshValuesOutput1()


        txt_Fault_Output_Value_Out1.Text = CStr(D5072Info.ConfigInfo.OutputFltCurr1.value)
        txt_Output1_Low.Text = CStr(D5072Info.ConfigInfo.OutputLow1.value)
        txt_Output1_High.Text = CStr(D5072Info.ConfigInfo.OutputHigh1.value)
        txt_UnderRange1.Text = CStr(D5072Info.ConfigInfo.OutputURange1.value)
        txt_OverRange1.Text = CStr(D5072Info.ConfigInfo.OutputORange1.value)

    End Sub

    ''' <summary>
    ''' Output 2 twin of RefreshValuesOutput1, drawn only for model index 4 through
    ''' RefreshTextBoxes.
    ''' </summary>
    Public Sub RefreshValuesOutput2()


        txt_Fault_Output_Value_Out2.Text = CStr(D5072Info.ConfigInfo.OutputFltCurr2.value)
        txt_Output2_Low.Text = CStr(D5072Info.ConfigInfo.OutputLow2.value)
        txt_Output2_High.Text = CStr(D5072Info.ConfigInfo.OutputHigh2.value)
        txt_UnderRange2.Text = CStr(D5072Info.ConfigInfo.OutputURange2.value)
        txt_OverRange2.Text = CStr(D5072Info.ConfigInfo.OutputORange2.value)


    End Sub

#End Region

#Region "SCREEN AND VARIABLES"

    ''' <summary>
    ''' Fault checkboxes (burnout, internal fault, sensor out of range, module out of range, then
    ''' output saturation when given) to or from a fault configuration word. The masks are the
    ''' status bits Channel_A.Evaluation_Faults reads (4, 35, 16, 64); output saturation has no
    ''' status bit there and takes the free bit 8.
    ''' </summary>
    Private Sub FltBoxes(ByVal toScreen As Boolean, ByRef v As Long, ByVal boxes() As CheckBox)
        ' Masks pair with the boxes by position; the alarm configurations pass four boxes, so only
        ' the first four masks apply and bit 8 of those words is never touched.
        Dim masks() As Integer = {4, 35, 16, 64, 8}
        For i As Integer = 0 To boxes.Length - 1
            If toScreen Then
                ' A box is ticked when any bit of its mask is set, so mask 35 (bits 0, 1 and 5)
                ' ticks its box even when only one of the three is set.
                boxes(i).Checked = (v And masks(i)) <> 0
            Else
                ' Ticking sets every bit of the mask and unticking clears every one, keeping the
                ' other bits of v. Example: v = 2 with the 35 box ticked gives 35, and with it
                ' unticked gives 0.
                v = If(boxes(i).Checked, v Or masks(i), v And Not masks(i))
            End If
        Next
    End Sub

    ''' <summary>
    ''' All four fault configurations; from the screen, output 2 only for model index 4 and alarm 1
    ''' only for index 5, as in VarsFromScreen.
    ''' </summary>
    Private Sub FltAll(ByVal toScreen As Boolean)
        ' v is ByRef, so each call leaves the updated word in the .value it was given.
        With D5072Info.ConfigInfo
            FltBoxes(toScreen, .FltCfgOut1.value, {FaultConfigurationOut11.CBox_Burnout_Out1, FaultConfigurationOut11.CBox_Internal_Fault_Out1, FaultConfigurationOut11.CBox_Sens_Out_Of_Range_Out1, FaultConfigurationOut11.CBox_Module_Out_Of_Range_Out1, FaultConfigurationOut11.CBox_Out_Saturation_Out1})
            FltBoxes(toScreen, .Alr2FltCfg.value, {AlarmFaultConfigurationOut21.CBox_Burnout_Out2, AlarmFaultConfigurationOut21.CBox_Internal_Fault_Out2, AlarmFaultConfigurationOut21.CBox_Sens_Out_Of_Range_Out2, AlarmFaultConfigurationOut21.CBox_Module_Out_Of_Range_Out2})
            ' When drawing, all four configurations are shown whatever the model; when reading,
            ' output 2 and alarm 1 keep their stored words on the other models.
            If toScreen Or D5000ModelIndex = 4 Then
                FltBoxes(toScreen, .FltCfgOut2.value, {FaultConfigurationOut21.CBox_Burnout_Out2, FaultConfigurationOut21.CBox_Internal_Fault_Out2, FaultConfigurationOut21.CBox_Sens_Out_Of_Range_Out2, FaultConfigurationOut21.CBox_Module_Out_Of_Range_Out2, FaultConfigurationOut21.CBox_Out_Saturation_Out2})
            End If
            If toScreen Or D5000ModelIndex = 5 Then
                FltBoxes(toScreen, .Alr1FltCfg.value, {AlarmFaultConfigurationOut11.CBox_Burnout_Out1, AlarmFaultConfigurationOut11.CBox_Internal_Fault_Out1, AlarmFaultConfigurationOut11.CBox_Sens_Out_Of_Range_Out1, AlarmFaultConfigurationOut11.CBox_Module_Out_Of_Range_Out1})
            End If
        End With
    End Sub

    ''' <summary>
    ''' Reads the field of v selected by mask, shifted down by shift.
    ''' </summary>
    Private Function Bits(ByVal v As Long, ByVal mask As Integer, ByVal shift As Integer) As Integer
        ' Masks the field first, then shifts it down. Example: v = &H2A with mask &H3E and shift 1
        ' gives &H2A >> 1 = 21.
        Return CInt((v And mask) >> shift)
    End Function

    ''' <summary>
    ''' Returns v with the field selected by mask set to n. A negative n (no combo selection)
    ''' keeps the stored field, and bits outside mask are always kept.
    ''' </summary>
    Private Function PutBits(ByVal v As Long, ByVal mask As Integer, ByVal shift As Integer, ByVal n As Integer) As Long
        If n < 0 Then Return v
        ' Clears the mask bits of v, then ORs in n shifted to the field and cut to the mask, so an
        ' oversized n cannot spill into other fields. Example: v = 7, mask &H1C, shift 2 and n = 3
        ' give 3 Or 12 = 15, while n = 9 gives 36 And &H1C = 4, so 7.
        Return (v And Not CLng(mask)) Or ((CLng(n) << shift) And mask)
    End Function

    ''' <summary>
    ''' Selects item i when the combo has it, otherwise leaves the selection as it is.
    ''' </summary>
    Private Sub SetIndex(ByVal cb As ComboBox, ByVal i As Long)
        ' Rejects -1 from a failed IndexOf and any index past the list, which leaves the current
        ' selection alone and raises no selection change.
        If i >= 0 And i < cb.Items.Count Then cb.SelectedIndex = CInt(i)
    End Sub

    ''' <summary>
    ''' Selects the sensor type whose General.sensTypes index is typ, if the current list holds it.
    ''' </summary>
    Private Sub SetSensType(ByVal cb As ComboBox, ByVal typ As Long)
        ' The name is looked up in the combo's current items, so ChFormat must already have
        ' rebuilt the list for the connection; a name that is not listed gives -1 and no change.
        If typ < sensTypes.Length Then SetIndex(cb, cb.Items.IndexOf(sensTypes(CInt(typ))))
    End Sub

    ''' <summary>
    ''' The UnitId and SensorTypeId pair of UpdateTextBoxesValuesInput1 for a connection text.
    ''' Returns True for TC and RTD, the connections whose values are temperatures.
    ''' </summary>
    Private Function UnitOf(ByVal conn As String, ByRef unit As Integer, ByRef dec As Integer) As Boolean
        ' Resistance and any unknown text keep the defaults (2, 1), and only Voltage sets dec to
        ' 2.
        unit = 2 : dec = 1
        Select Case conn
            Case "TC", "RTD" : unit = 0
            Case "Potentiometer" : unit = 3
            Case "Voltage" : unit = 1 : dec = 2
        End Select
        Return conn = "TC" Or conn = "RTD"
    End Function

    ''' <summary>
    ''' Unit shown in the labels for a connection text: °F on scale 0, °C otherwise, Ω, % or mV.
    ''' </summary>
    Private Function UnitText(ByVal conn As String) As String
        Select Case conn
            ' The symbol follows TemperatureScaleSelected at the moment of the call.
            Case "TC", "RTD" : Return If(TemperatureScaleSelected = TTemperatureScale.Fahrenheit, "°F", "°C")
            Case "Resistance" : Return "Ω"
            Case "Potentiometer" : Return "%"
            Case "Voltage" : Return "mV"
        End Select
        ' An unknown connection gives an empty string, which Gb_Alarm1_SettingLabels takes as a
        ' reason to leave its labels unchanged.
        Return ""
    End Function

    ''' <summary>
    ''' Sensor connection word, bits 2-4 (&amp;H1C, as Channel_A.Source_Selection reads them): 0 a
    ''' voltage input (TC, or Voltage when the sensor type is "voltage default"), 1 to 3 a resistance
    ''' input with 2 to 4 wires (RTD, or Resistance for "resistance default"), 4 Potentiometer. Bit 0
    ''' is the integration speed (0 slow, 1 fast); bit 5, mains 60 Hz, is handled by the caller.
    ''' </summary>
    Private Sub ConnToScreen(ByVal v As Long, ByVal typ As Long, ByVal conn As ComboBox, ByVal wires As ComboBox, ByVal speed As ComboBox)
        ' Example: v = &H0D has bits 2-4 equal to 3 and bit 0 set, so it shows an RTD input with
        ' "4 Wires" and speed index 1.
        Dim src As Integer = Bits(v, &H1C, 2)
        ' Values 5 to 7 match no case and leave the connection and wires text as they were.
        Select Case src
            Case 0 : conn.Text = If(typ = 35, "Voltage", "TC")
            Case 1 To 3
                conn.Text = If(typ = 36, "Resistance", "RTD")
                ' src + 1 is the wire count, so 1 gives "2 Wires" and 3 gives "4 Wires".
                wires.Text = (src + 1) & " Wires"
            Case 4 : conn.Text = "Potentiometer"
        End Select
        SetIndex(speed, Bits(v, 1, 0))
    End Sub

    ''' <summary>
    ''' Inverse of ConnToScreen. A wired connection with no wires selection keeps the stored count.
    ''' </summary>
    Private Function ConnFromScreen(ByVal v As Long, ByVal conn As String, ByVal wires As String, ByVal speed As Integer) As Long
        ' Starts from the stored source, so a connection text that matches no case keeps it.
        Dim src As Integer = Bits(v, &H1C, 2)
        Select Case conn
            Case "TC", "Voltage" : src = 0
            Case "RTD", "Resistance"
                ' Val reads the leading number of text such as "3 Wires", giving src 2. An empty
                ' wires text gives 0, which keeps a stored 1 to 3 and otherwise falls back to 1
                ' (two wires).
                If Val(wires) >= 2 Then
                    src = CInt(Val(wires)) - 1
                ElseIf src < 1 Or src > 3 Then
                    src = 1
                End If
            Case "Potentiometer" : src = 4
        End Select
        ' Writes the source into bits 2-4 and the speed index into bit 0. A speed index of -1
        ' keeps the stored bit, and bit 5 and all higher bits are carried through.
        Return PutBits(PutBits(v, &H1C, 2, src), 1, 0, speed)
    End Function

    ''' <summary>
    ''' The multiplier box holds Mult / Div. A typed value with n decimals (at most 4) is stored as
    ''' Mult = value * 10^n and Div = 10^n, so "1.5" gives 15 / 10.
    ''' </summary>
    Private Sub MultFromText(ByVal s As String, ByVal mult As VarUInt16, ByVal div As VarUInt16)
        ' Commas count as decimal points here, so "1,25" gives the same n as "1.25".
        Dim p As Integer = s.Replace(",", ".").IndexOf(".")
        ' n is the digit count after the point, capped at 4: "0.25" gives 2 and Div 100, "3" gives
        ' 0 and Div 1, and "0.123456" gives 4 and Div 10000.
        Dim n As Integer = If(p < 0, 0, Math.Min(s.Length - p - 1, 4))
        mult.FromStringFormat(s, n, False)
        div.value = CUInt(10 ^ n)
    End Sub

    Private Function MultToText(ByVal mult As VarUInt16, ByVal div As VarUInt16) As String
        ' The Max with 1 keeps a stored Div of 0 from dividing by zero and shows Mult unchanged.
        ' Invariant culture writes a period, which MultFromText counts back. Example: 15 / 10
        ' gives "1.5".
        Return (mult.value / Math.Max(div.value, 1UI)).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Output type index: index \ 3 is bit 0 of OutputType, and index mod 3 is the preset the
    ''' values match, as Channel_A.Output_Function decides it (4000/20000/3600/20800 gives 0,
    ''' 0/20000/0/20800 gives 1, anything else 2).
    ''' </summary>
    Private Function OutTypeIndex(ByVal typ As Long, ByVal lo As Long, ByVal hi As Long, ByVal under As Long, ByVal over As Long) As Integer
        ' Example: OutputType bit 0 set with 4000, 20000, 3600 and 20800 gives 1 × 3 + 0 = 3.
        Dim preset As Integer = 2
        If lo = 4000 And hi = 20000 And under = 3600 And over = 20800 Then preset = 0
        If lo = 0 And hi = 20000 And under = 0 And over = 20800 Then preset = 1
        ' VarsFromScreen stores back only index \ 3; the preset part is not written from the type
        ' combo.
        Return Bits(typ, 1, 0) * 3 + preset
    End Function

    ''' <summary>
    ''' Shows every ConfigInfo, CalibInfo and DebugInfo field. Combos come first, because their
    ''' handlers may rewrite boxes; the value boxes are then filled from ConfigInfo.
    ''' </summary>
    Public Sub VarsToScreen()

        ' The connection is set first, then ChAFormat rebuilds the type list for it, then the type
        ' is selected, since SetSensType can only pick a name already in the list.
        With D5072Info.ConfigInfo
            ConnToScreen(.SensConnection_A.value, .SensTypeA.value, CB_Sensor_Connection_A_1, CB_Sensor_Connection_A_2, CB_Integration_Speed_A)
            ChAFormat()
            SetSensType(CB_Sensor_Type_A, .SensTypeA.value)
            ConnToScreen(.SensConnection_B.value, .SensTypeB.value, CB_Sensor_Connection_B_1, CB_Sensor_Connection_B_2, CB_Integration_Speed_B)
            ChBFormat()
            SetSensType(Cb_Sensor_Type_B, .SensTypeB.value)
            Channel_A.Mains_Frequency()

            ' ColdJunctSource packs channel A in bits 0-1 and channel B in bits 2-3.
            SetIndex(CB_Cold_Junction_Source_A, Bits(.ColdJunctSource.value, 3, 0))
            SetIndex(CB_Cold_Junction_Source_B, Bits(.ColdJunctSource.value, &HC, 2))

            ' The output function is bits 1-5 of OutputType; bit 0 goes into the type index
            ' together with the preset.
            SetIndex(CB_Output1_Functions, Bits(.OutputType1.value, &H3E, 1))
            SetIndex(CB_Output1_Type, OutTypeIndex(.OutputType1.value, .OutputLow1.value, .OutputHigh1.value, .OutputURange1.value, .OutputORange1.value))
            SetIndex(CB_Output2_Functions, Bits(.OutputType2.value, &H3E, 1))
            SetIndex(CB_Output2_Type, OutTypeIndex(.OutputType2.value, .OutputLow2.value, .OutputHigh2.value, .OutputURange2.value, .OutputORange2.value))

            ' AlrCfg holds three nibbles: type in bits 0-3, condition in bits 4-7 and fault in
            ' bits 8-11.
            SetIndex(CB_Alr_Type_1, Bits(.AlrCfg1.value, &HF, 0))
            SetIndex(CB_Alr_Condition_1, Bits(.AlrCfg1.value, &HF0, 4))
            SetIndex(CB_Alr_Fault_1, Bits(.AlrCfg1.value, &HF00, 8))
            ' The input type word is used whole as the index, and SetIndex ignores values beyond
            ' the list.
            SetIndex(CB_Alr1_Output1_Functions, .Alr1InputType.value)
            SetIndex(CB_Alr_Type_2, Bits(.AlrCfg2.value, &HF, 0))
            SetIndex(CB_Alr_Condition_2, Bits(.AlrCfg2.value, &HF0, 4))
            SetIndex(CB_Alr_Fault_2, Bits(.AlrCfg2.value, &HF00, 8))
            SetIndex(CB_Alr2_Output2_Functions, .Alr2InputType.value)

            ' UnitOf reads the connection text set above, so offsets are formatted in the unit of
            ' the connection now shown; its Boolean result is not used, and offsets pass False.
            Dim u, d As Integer
            UnitOf(CB_Sensor_Connection_A_1.Text, u, d)
            txt_Offset_A.Text = .Offset_A.ToStringFormat(u, d, False)
            UnitOf(CB_Sensor_Connection_B_1.Text, u, d)
            txt_Offset_B.Text = .Offset_B.ToStringFormat(u, d, False)
            txt_Mult_A.Text = MultToText(.Mult_A, .Div_A)
            txt_Mult_B.Text = MultToText(.Mult_B, .Div_B)
            txt_Cold_Junction_Temperature_A.Text = .ColdJunctTempA.ToStringFormat(1)
            txt_Cold_Junction_Temperature_B.Text = .ColdJunctTempB.ToStringFormat(1)
            txt_Tag_ChannelI_1.Text = .TagI.value
            txt_Tag_ChannelII_1.Text = .TagII.value
        End With

        ' Fault boxes, range, output and alarm boxes and calibration come after the combos,
        ' because RefreshTextBoxes picks its units from the connection and alarm source texts.
        FltAll(True)
        RefreshTextBoxes()
        CalibScreen(True)

        With D5072Info.DebugInfo
            ' The arguments are single-bit values: 1 and 2 for the inputs and outputs, and 1, 2, 4
            ' and 8 of ledSwitch for the LED, the two relays and the fault bus.
            CBox_Input_A_Switch.Checked = .Inputswitch.ToBooleanFlag(1)
            CBox_Input_B_Switch.Checked = .Inputswitch.ToBooleanFlag(2)
            txt_Forced_Value_A.Text = CStr(.ForcedValue_A.value)
            txt_Forced_Value_B.Text = CStr(.ForcedValue_B.value)
            CBox_Output_Switch_Out1.Checked = .OutputSwitch.ToBooleanFlag(1)
            CBox_Output_Switch_Out2.Checked = .OutputSwitch.ToBooleanFlag(2)
            txt_Forced_Value_Out1.Text = CStr(.ForcedValueOut1.value)
            txt_Forced_Value_Out2.Text = CStr(.ForcedValueOut2.value)
            CBox_LedSwitch.Checked = .ledSwitch.ToBooleanFlag(1)
            CBox_relaySwitch1.Checked = .ledSwitch.ToBooleanFlag(2)
            CBox_relaySwitch2.Checked = .ledSwitch.ToBooleanFlag(4)
            CBox_faultBus.Checked = .ledSwitch.ToBooleanFlag(8)
            txt_HeadCommErr_A.Text = CStr(.HeadACommError.value)
            txt_HeadCommErr_B.Text = CStr(.HeadBCommError.value)
            Txt_ModBusErrors.Text = CStr(.ModBusErrors.value)
            Txt_VirtualCurrentOut1.Text = CStr(.Output1VirutalCurrent.value)
            Txt_VirtualCurrentOut2.Text = CStr(.Output2VirutalCurrent.value)
        End With

        ' Labels and conversion time come last, because they read the combos just filled.
        Gb_Alarm2_SettingLabels()
        Gb_Alarm1_SettingLabels()
        Conversion_Speed()

    End Sub

    ''' <summary>
    ''' Copies the screen into ConfigInfo, CalibInfo and DebugInfo. Like UpdateTextBoxes, channel B
    ''' and output 2 are taken only for model index 4 and alarm 1 only for index 5; otherwise those
    ''' fields keep what was read or loaded.
    ''' </summary>
    Public Sub VarsFromScreen()

        ' Stores and redraws the range, output and alarm boxes first, under the same model
        ' conditions used below.
        UpdateTextBoxes()

        With D5072Info.ConfigInfo
            Dim u, d, t As Integer
            ' Bit 5 of channel A's connection word takes the mains frequency index; channel B's
            ' word keeps its stored bit 5, because ConnFromScreen carries the bits outside its
            ' masks.
            .SensConnection_A.value = PutBits(ConnFromScreen(.SensConnection_A.value, CB_Sensor_Connection_A_1.Text, CB_Sensor_Connection_A_2.Text, CB_Integration_Speed_A.SelectedIndex), &H20, 5, CB_Mains_Frequency_A.SelectedIndex)
            ' A sensor type name that is not in General.sensTypes gives -1 and leaves the stored
            ' type.
            t = Array.IndexOf(sensTypes, CB_Sensor_Type_A.Text)
            If t >= 0 Then .SensTypeA.value = t
            UnitOf(CB_Sensor_Connection_A_1.Text, u, d)
            ' The offset is read with the unit pair of the connection now selected, the same pair
            ' VarsToScreen formatted it with.
            .Offset_A.FromStringFormat(txt_Offset_A.Text, u, d, False)
            MultFromText(txt_Mult_A.Text, .Mult_A, .Div_A)
            .ColdJunctTempA.FromStringFormat(txt_Cold_Junction_Temperature_A.Text, 1)
            .ColdJunctSource.value = PutBits(.ColdJunctSource.value, 3, 0, CB_Cold_Junction_Source_A.SelectedIndex)
            .TagI.value = txt_Tag_ChannelI_1.Text
            ' Type index \ 3 gives bit 0, so indices 0-2 store 0 and indices 3-5 store 1.
            .OutputType1.value = PutBits(PutBits(.OutputType1.value, &H3E, 1, CB_Output1_Functions.SelectedIndex), 1, 0, CB_Output1_Type.SelectedIndex \ 3)
            .AlrCfg2.value = PutBits(PutBits(PutBits(.AlrCfg2.value, &HF, 0, CB_Alr_Type_2.SelectedIndex), &HF0, 4, CB_Alr_Condition_2.SelectedIndex), &HF00, 8, CB_Alr_Fault_2.SelectedIndex)
            ' Mask &HFFFF replaces the low 16 bits with the combo index, and -1 keeps the stored
            ' value.
            .Alr2InputType.value = PutBits(.Alr2InputType.value, &HFFFF, 0, CB_Alr2_Output2_Functions.SelectedIndex)

            If D5000ModelIndex = 4 Then
                .SensConnection_B.value = ConnFromScreen(.SensConnection_B.value, CB_Sensor_Connection_B_1.Text, CB_Sensor_Connection_B_2.Text, CB_Integration_Speed_B.SelectedIndex)
                t = Array.IndexOf(sensTypes, Cb_Sensor_Type_B.Text)
                If t >= 0 Then .SensTypeB.value = t
                UnitOf(CB_Sensor_Connection_B_1.Text, u, d)
                .Offset_B.FromStringFormat(txt_Offset_B.Text, u, d, False)
                MultFromText(txt_Mult_B.Text, .Mult_B, .Div_B)
                .ColdJunctTempB.FromStringFormat(txt_Cold_Junction_Temperature_B.Text, 1)
                .ColdJunctSource.value = PutBits(.ColdJunctSource.value, &HC, 2, CB_Cold_Junction_Source_B.SelectedIndex)
                .TagII.value = txt_Tag_ChannelII_1.Text
                .OutputType2.value = PutBits(PutBits(.OutputType2.value, &H3E, 1, CB_Output2_Functions.SelectedIndex), 1, 0, CB_Output2_Type.SelectedIndex \ 3)
            End If

            If D5000ModelIndex = 5 Then
                .AlrCfg1.value = PutBits(PutBits(PutBits(.AlrCfg1.value, &HF, 0, CB_Alr_Type_1.SelectedIndex), &HF0, 4, CB_Alr_Condition_1.SelectedIndex), &HF00, 8, CB_Alr_Fault_1.SelectedIndex)
                .Alr1InputType.value = PutBits(.Alr1InputType.value, &HFFFF, 0, CB_Alr1_Output1_Functions.SelectedIndex)
            End If
        End With

        ' Channel strings for the logger's CSV header (FileIO.SaveCsvFile).
        SensorConnection_A = CB_Sensor_Connection_A_1.Text
        ' Wire counts are recorded only for RTD and Resistance; other connections record an empty
        ' string.
        NOfWires_A = If(CB_Sensor_Connection_A_1.Text = "RTD" Or CB_Sensor_Connection_A_1.Text = "Resistance", CB_Sensor_Connection_A_2.Text, "")
        SensorTypeA = CB_Sensor_Type_A.Text
        SensorConnection_B = CB_Sensor_Connection_B_1.Text
        NOfWires_B = If(CB_Sensor_Connection_B_1.Text = "RTD" Or CB_Sensor_Connection_B_1.Text = "Resistance", CB_Sensor_Connection_B_2.Text, "")
        SensorTypeB = Cb_Sensor_Type_B.Text

        ' Fault checkboxes are read after the boxes, followed by calibration and debug fields;
        ' FltAll applies the same model conditions.
        FltAll(False)
        CalibScreen(False)
        DebugFromScreen()

    End Sub

    ''' <summary>
    ''' Called by the °C/°F menu while the old scale is still selected, so input 1's range and cold
    ''' junction reference are stored from the scale they are shown in.
    ''' </summary>
    Public Sub VarsFromScreen_Input1()
        UpdateTextBoxesValuesInput1()
        ' Stored with 1 as the argument, the same one VarsToScreen passes to ToStringFormat for
        ' this field.
        D5072Info.ConfigInfo.ColdJunctTempA.FromStringFormat(txt_Cold_Junction_Temperature_A.Text, 1)
    End Sub

    ''' <summary>
    ''' Channel B twin of VarsFromScreen_Input1, for model index 4 only, as in UpdateTextBoxes.
    ''' </summary>
    Public Sub VarsFromScreen_Input2()
        If D5000ModelIndex <> 4 Then Exit Sub
        UpdateTextBoxesValuesInput2()
        D5072Info.ConfigInfo.ColdJunctTempB.FromStringFormat(txt_Cold_Junction_Temperature_B.Text, 1)
    End Sub

    ''' <summary>
    ''' Called by the °C/°F menu with ChangeTemperatureScale set and the new scale selected. That
    ''' flag makes FromStringFormat convert whatever far says, so the boxes are read only when they
    ''' hold temperatures, under exactly the conditions in which FahrenheitScale and CelsiusScale
    ''' redraw them.
    ''' </summary>
    Public Sub VarsFromScreen_Alarm1()
        Dim u, d As Integer
        ' Mirrors RefreshTextBoxes, which draws alarm 1 only for model index 5; UnitOf returns
        ' True only for TC and RTD.
        If D5000ModelIndex = 5 And CB_Alr1_Output1_Functions.Text = "Input 1" And UnitOf(CB_Sensor_Connection_A_1.Text, u, d) Then
            UpdateTextBoxesValueAlarm1()
        End If
    End Sub

    ''' <summary>
    ''' Alarm 2 twin of VarsFromScreen_Alarm1, with no model check because UpdateTextBoxes always
    ''' handles alarm 2. The source text picks input 2's connection or input 1's, and only TC or RTD
    ''' there leads to a store.
    ''' </summary>
    Public Sub VarsFromScreen_Alarm2()
        Dim u, d As Integer
        If UnitOf(If(CB_Alr2_Output2_Functions.Text = "Input 2", CB_Sensor_Connection_B_1.Text, CB_Sensor_Connection_A_1.Text), u, d) Then
            UpdateTextBoxesValueAlarm2()
        End If
    End Sub

    ''' <summary>
    ''' Inverse of UpdateTextBoxesValueAlarm1: alarm 1 follows input 1's connection.
    ''' </summary>
    Public Sub RefreshValuesAlarm1()
        Dim u, d As Integer
        ' far is True for TC and RTD, and u and d match UpdateTextBoxesValueAlarm1's pair for the
        ' same connection.
        Dim far As Boolean = UnitOf(CB_Sensor_Connection_A_1.Text, u, d)
        With D5072Info.ConfigInfo
            txt_LowThr_1.Text = .AlrThrL1.ToStringFormat(u, d, far)
            txt_LowHyst_1.Text = .AlrHystL1.ToStringFormat(u, d, far)
            txt_HighThr_1.Text = .AlrThrH1.ToStringFormat(u, d, far)
            txt_HighHyst_1.Text = .AlrHystH1.ToStringFormat(u, d, far)
            txt_OffDelay_1.Text = .AlrDelayOff1.ToStringFormat(1)
            txt_OnDelay_1.Text = .AlrDelayOn1.ToStringFormat(1)
        End With
    End Sub

    ''' <summary>
    ''' Inverse of UpdateTextBoxesValueAlarm2: alarm 2 follows input 2's connection only when its
    ''' source reads "Input 2"; TC and RTD give the same (0, 1, True) as the fixed values there.
    ''' </summary>
    Public Sub RefreshValuesAlarm2()
        Dim u, d As Integer
        Dim far As Boolean = UnitOf(If(CB_Alr2_Output2_Functions.Text = "Input 2", CB_Sensor_Connection_B_1.Text, CB_Sensor_Connection_A_1.Text), u, d)
        With D5072Info.ConfigInfo
            txt_LowThr_2.Text = .AlrThrL2.ToStringFormat(u, d, far)
            txt_LowHyst_2.Text = .AlrHystL2.ToStringFormat(u, d, far)
            txt_HighThr_2.Text = .AlrThrH2.ToStringFormat(u, d, far)
            txt_HighHyst_2.Text = .AlrHystH2.ToStringFormat(u, d, far)
            ' Delays are drawn with 1, matching what UpdateTextBoxesValueAlarm2 stores them with.
            txt_OffDelay_2.Text = .AlrDelayOff2.ToStringFormat(1)
            txt_OnDelay_2.Text = .AlrDelayOn2.ToStringFormat(1)
        End With
    End Sub

    ''' <summary>
    ''' Lays out input A for its connection: sensor type list, wires, cold junction, custom button,
    ''' unit labels, and the alarm labels that follow the input.
    ''' </summary>
    Public Sub ChAFormat()
        ChFormat(CB_Sensor_Connection_A_1.Text, CB_Sensor_Connection_A_2, CB_Sensor_Type_A, _
                 {CB_Cold_Junction_Source_A, lbl_Cold_Junction_Source_A, txt_Cold_Junction_Temperature_A, lbl_Cold_Junction_Temperature_A}, _
                 Btn_Custom_A, lbl_Input_Low_Out1, lbl_Input_High_Out1, lbl_Sensor_Temperature_A, _
                 {lbl_µV_Forced_A, lbl_µV_Measured_A}, {lbl_mΩ_Forced_A, lbl_mΩ_Measured_A})
    End Sub

    ''' <summary>
    ''' Channel B twin of ChAFormat, passing the B controls and labels.
    ''' </summary>
    Public Sub ChBFormat()
        ChFormat(CB_Sensor_Connection_B_1.Text, CB_Sensor_Connection_B_2, Cb_Sensor_Type_B, _
                 {CB_Cold_Junction_Source_B, lbl_Cold_Junction_Source_B, txt_Cold_Junction_Temperature_B, lbl_Cold_Junction_Temperature_B}, _
                 Btn_Custom_B, lbl_Input_Low_Out2, lbl_Input_High_Out2, lbl_Sensor_Temperature_B, _
                 {lbl_µV_Forced_B, lbl_µV_Measured_B}, {lbl_mΩ_Forced_B, lbl_mΩ_Measured_B})
    End Sub

    ''' <summary>
    ''' The type list holds the General.sensTypes names of the connection (TC 0-13, RTD 14-34, both
    ''' with "Custom"; one default entry otherwise) and keeps the selected name when it is still
    ''' listed. The wires combo shows for RTD and Resistance, the cold junction controls for TC.
    ''' </summary>
    Private Sub ChFormat(ByVal conn As String, ByVal wires As ComboBox, ByVal types As ComboBox, ByVal cj() As Control, ByVal custom As Button, _
                         ByVal lblLow As Label, ByVal lblHigh As Label, ByVal lblSens As Label, ByVal uV() As Label, ByVal mOhm() As Label)
        Dim first, last As Integer
        ' The ranges are General.sensTypes indices; an unknown connection text returns before
        ' anything is changed.
        Select Case conn
            Case "TC" : first = 0 : last = 13
            Case "RTD" : first = 14 : last = 34
            Case "Voltage" : first = 35 : last = 35
            Case "Resistance" : first = 36 : last = 36
            Case "Potentiometer" : first = 38 : last = 38
            Case Else : Exit Sub
        End Select
        ' The old name is saved before Clear empties the list.
        Dim old As String = types.Text
        types.Items.Clear()
        For i As Integer = first To last
            types.Items.Add(sensTypes(i))
        Next
        ' Index 37 is appended to the TC and RTD lists only, after their own entries.
        If first < 35 Then types.Items.Add(sensTypes(37))
        ' Keeps the old name when it is still listed, else the first entry. Example: going from TC
        ' to RTD drops a thermocouple name and selects entry 14, while "Custom" stays selected.
        types.SelectedIndex = Math.Max(types.Items.IndexOf(old), 0)

        wires.Visible = (conn = "RTD" Or conn = "Resistance")
        For Each c As Control In cj
            c.Visible = (conn = "TC")
        Next
        ' Read after the selection above, so the button follows the name just chosen.
        custom.Enabled = (types.Text = "Custom")
        Dim u As String = UnitText(conn)
        lblLow.Text = "Downscale (" & u & ")"
        lblHigh.Text = "Upscale (" & u & ")"
        Select Case conn
            Case "Voltage" : lblSens.Text = "Voltage (mV)"
            Case "Resistance" : lblSens.Text = "Resistance (Ω)"
            Case "Potentiometer" : lblSens.Text = "Ratio (%)"
            Case Else : lblSens.Text = "Sensor Temperature (" & u & ")"
        End Select
        ' uV and mOhm are walked with one index, so both arrays need the same length; TC and
        ' Voltage show the µV labels, and the other connections show the mΩ labels.
        For i As Integer = 0 To uV.Length - 1
            uV(i).Visible = (conn = "TC" Or conn = "Voltage")
            mOhm(i).Visible = Not (conn = "TC" Or conn = "Voltage")
        Next
        ' Alarm labels take their unit from the inputs, so they are redone whenever a channel
        ' layout changes.
        Gb_Alarm2_SettingLabels()
        Gb_Alarm1_SettingLabels()
    End Sub

    ''' <summary>
    ''' Alarm 1 twin of Gb_Alarm2_SettingLabels: the labels follow input 2 when the source reads
    ''' "Input 2" and input 1 otherwise. An unknown connection leaves them as they are.
    ''' </summary>
    Private Sub Gb_Alarm1_SettingLabels()
        Dim u As String = UnitText(If(CB_Alr1_Output1_Functions.Text = "Input 2", CB_Sensor_Connection_B_1.Text, CB_Sensor_Connection_A_1.Text))
        If u = "" Then Exit Sub
        lbl_Low_Hyst1.Text = "Low Hysteresis (" & u & ")"
        lbl_High_Hyst1.Text = "High Hysteresis (" & u & ")"
        lbl_Low_Thr1.Text = "Low Set (" & u & ")"
        lbl_High_Thr1.Text = "High Set (" & u & ")"
    End Sub

    ''' <summary>
    ''' Shows each channel's conversion time: slow integration rejects both mains frequencies and
    ''' takes longer; fast integrates over mains cycles of the selected frequency.
    ''' </summary>
    Private Sub Conversion_Speed()
        lbl_ConversionSpeed_A.Text = SpeedText(CB_Integration_Speed_A.Text)
        lbl_ConversionSpeed_B.Text = SpeedText(CB_Integration_Speed_B.Text)
    End Sub

    ''' <summary>
    ''' Any text other than "fast", empty included, gives 300 ms; "fast" gives 50 ms at "60Hz" and
    ''' 60 ms otherwise. Both channels read CB_Mains_Frequency_A, the only mains combo
    ''' VarsFromScreen stores.
    ''' </summary>
    Private Function SpeedText(ByVal speed As String) As String
        If speed <> "fast" Then Return "Conversion time 300 ms"
        Return If(CB_Mains_Frequency_A.Text = "60Hz", "Conversion time 50 ms", "Conversion time 60 ms")
    End Function

#End Region

End Class
