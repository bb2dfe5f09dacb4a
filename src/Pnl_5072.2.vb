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
    ''' Parses with en-US, so the boxes need "." as the decimal separator, and empty or non-numeric
    ''' text throws. On failure it shows a blocking error box and returns False, and no config value
    ''' is changed here.
    ''' </summary>
    Friend Function UnderRange_Output1_Check() As Boolean

        Dim High_first_value As Double = Double.Parse(txt_Output1_High.Text, New CultureInfo("en-US"))
        Dim low_second_value As Double = Double.Parse(txt_Output1_Low.Text, New CultureInfo("en-US"))

        ' Strictly lower than the smaller of Low and High, so the check holds whichever way the
        ' output scale runs. Example: with Low 4 and High 20, 3.8 passes and 4 fails.
        If Double.Parse(txt_UnderRange1.Text, New CultureInfo("en-US")) < Math.Min(High_first_value, low_second_value) Then
            Return True
        Else
            MsgBox("Under Range must be lower than UpScale and DownScale Values. " & vbCrLf & _
                  "Please verify and retry. ", MsgBoxStyle.Critical, "Incorrect Under Range Values Output1")
            Return False
        End If

    End Function

    ''' <summary>
    ''' Same rule as UnderRange_Output1_Check, on the output 2 boxes.
    ''' </summary>
    Friend Function UnderRange_Output2_Check() As Boolean

        Dim High_first_value As Double = Double.Parse(txt_Output2_High.Text, New CultureInfo("en-US"))
        Dim low_second_value As Double = Double.Parse(txt_Output2_Low.Text, New CultureInfo("en-US"))

        If Double.Parse(txt_UnderRange2.Text, New CultureInfo("en-US")) < Math.Min(High_first_value, low_second_value) Then
            Return True
        Else
            MsgBox("Under Range must be lower than UpScale and DownScale Values. " & vbCrLf & _
                  "Please verify and retry. ", MsgBoxStyle.Critical, "Incorrect Under Range Values Output2")
            Return False
        End If

    End Function

    Friend Function OverRange_Output1_Check() As Boolean

        Dim High_first_value As Double = Double.Parse(txt_Output1_High.Text, New CultureInfo("en-US"))
        Dim low_second_value As Double = Double.Parse(txt_Output1_Low.Text, New CultureInfo("en-US"))

        ' Strictly greater than the larger of Low and High. Example: with Low 4 and High 20, 20.5
        ' passes and 20 fails.
        If Double.Parse(txt_OverRange1.Text, New CultureInfo("en-US")) > Math.Max(High_first_value, low_second_value) Then
            Return True
        Else
            MsgBox("Over Range must be greater than UpScale and DownScale Values. " & vbCrLf & _
                 "Please verify and retry. ", MsgBoxStyle.Critical, "Incorrect Over Range Values Output1")
            Return False
        End If

    End Function

    ''' <summary>
    ''' Same rule as OverRange_Output1_Check, on the output 2 boxes.
    ''' </summary>
    Friend Function OverRange_Output2_Check() As Boolean

        Dim High_first_value As Double = Double.Parse(txt_Output2_High.Text, New CultureInfo("en-US"))
        Dim low_second_value As Double = Double.Parse(txt_Output2_Low.Text, New CultureInfo("en-US"))

        If Double.Parse(txt_OverRange2.Text, New CultureInfo("en-US")) > Math.Max(High_first_value, low_second_value) Then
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
        ' Returns True when input 1's span meets the minimum for its connection type, otherwise
        ' leaves the decision to the user. Double.Parse throws on empty or non-numeric text, and
        ' with en-US it expects "." as the decimal separator.
        Dim flag_migSpanFather As Boolean
        Dim value_father As Integer
        Dim Temperature_MigSPan As Integer = 0

        flag_migSpanFather = False
        value_father = 0


        ' The TC B test must stay ahead of the general TC branch. A TC B sensor also has
        ' connection "TC" and would otherwise get the smaller 36 or 20 minimum.
        If CB_Sensor_Connection_A_1.Text = "TC" And CB_Sensor_Type_A.Text = "TC B" Then
            If General.TemperatureScaleSelected = 0 Then
                Temperature_MigSPan = 180 'as per CCy10T & CCy20T
            Else
                Temperature_MigSPan = 100 'as per CCy10T & CCy20T
            End If
            ' Span is High minus Low, so a reversed range gives a negative span and always falls
            ' through to the prompt. Example on scale 0: Low 0 and High 150 give 150, which is
            ' below 180, so the user is asked.
            If Double.Parse(Txt_Input_High_Out1.Text, New CultureInfo("en-US")) - Double.Parse(Txt_Input_Low_Out1.Text, New CultureInfo("en-US")) >= Temperature_MigSPan Then
                Return True
            Else
                value_father = Temperature_MigSPan
                flag_migSpanFather = False
            End If
        Else
            If CB_Sensor_Connection_A_1.Text = "RTD" Or CB_Sensor_Connection_A_1.Text = "TC" Then

                ' RTD and the other TC types need 36 on scale 0 and 20 otherwise. That is the same
                ' 1.8 ratio as 180 to 100 for TC B.
                If General.TemperatureScaleSelected = 0 Then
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
                ' Voltage, Potentiometer and Resistance need a span of at least 1 whatever the
                ' temperature scale.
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

        ' Nothing above sets the flag to True, so every path that did not return True reaches this
        ' prompt. Yes accepts the short span and No makes the check fail.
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
        Dim flag_migSpanFather As Boolean
        Dim value_father As Integer
        Dim Temperature_MigSpan As Integer = 0

        flag_migSpanFather = False
        value_father = 0


        ' Same rules as MinSpan_Check_Input1, applied to the channel B controls and the input 2
        ' values.
        If CB_Sensor_Connection_B_1.Text = "TC" And Cb_Sensor_Type_B.Text = "TC B" Then
            If General.TemperatureScaleSelected = 0 Then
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

                If General.TemperatureScaleSelected = 0 Then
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
    ''' Copies the visible fields into the config, then rewrites the boxes from the config so the
    ''' screen shows what was stored. Input 1, output 1 and alarm 2 are always handled. Model index
    ''' 4 adds input and output 2, and model index 5 adds alarm 1.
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

        ' Must run after all the FromStringFormat calls above so the boxes reflect the updated
        ' config.
        RefreshTextBoxes()

    End Sub

    Public Sub UpdateTextBoxesValuesInput1()
        Dim SensorTypeId As Integer
        Dim UnitId As Integer = 0

        SensorTypeId = 0

        ' Mapping: TC or RTD gives UnitId 0 and SensorTypeId 1, Potentiometer gives 3 and 1, and
        ' Voltage gives 1 and 2. Any other text, Resistance or empty included, gives 2 and 1.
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
            ' The last argument is True only for TC and RTD. RefreshValuesInput1 repeats the same
            ' argument choice, and both must pick identical arguments for a value to be written
            ' and shown the same way.
            D5072Info.ConfigInfo.InputLow1.FromStringFormat(Txt_Input_Low_Out1.Text, UnitId, SensorTypeId, True)
            D5072Info.ConfigInfo.InputHigh1.FromStringFormat(Txt_Input_High_Out1.Text, UnitId, SensorTypeId, True)
        Else
            D5072Info.ConfigInfo.InputLow1.FromStringFormat(Txt_Input_Low_Out1.Text, UnitId, SensorTypeId, False)
            D5072Info.ConfigInfo.InputHigh1.FromStringFormat(Txt_Input_High_Out1.Text, UnitId, SensorTypeId, False)
        End If

    End Sub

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

    Public Sub UpdateTextBoxesValuesOutput1()

        ' Output values use the overload without a sensor type, so they are stored the same way
        ' for every input connection.
        D5072Info.ConfigInfo.OutputFltCurr1.FromStringFormat(txt_Fault_Output_Value_Out1.Text, 0, False)
        D5072Info.ConfigInfo.OutputLow1.FromStringFormat(txt_Output1_Low.Text, 0, False)
        D5072Info.ConfigInfo.OutputHigh1.FromStringFormat(txt_Output1_High.Text, 0, False)
        D5072Info.ConfigInfo.OutputURange1.FromStringFormat(txt_UnderRange1.Text, 0, False)
        D5072Info.ConfigInfo.OutputORange1.FromStringFormat(txt_OverRange1.Text, 0, False)

    End Sub

    Public Sub UpdateTextBoxesValuesOutput2()

        D5072Info.ConfigInfo.OutputFltCurr2.FromStringFormat(txt_Fault_Output_Value_Out2.Text, 0, False)
        D5072Info.ConfigInfo.OutputLow2.FromStringFormat(txt_Output2_Low.Text, 0, False)
        D5072Info.ConfigInfo.OutputHigh2.FromStringFormat(txt_Output2_High.Text, 0, False)
        D5072Info.ConfigInfo.OutputURange2.FromStringFormat(txt_UnderRange2.Text, 0, False)
        D5072Info.ConfigInfo.OutputORange2.FromStringFormat(txt_OverRange2.Text, 0, False)

    End Sub

    ''' <summary>
    ''' Alarm 1 always takes its unit from input 1's connection, using the same mapping as
    ''' UpdateTextBoxesValuesInput1.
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

        ' Delays use the overload without a sensor type, passing 1 where the outputs pass 0. They
        ' are therefore stored the same way for every input connection.
        D5072Info.ConfigInfo.AlrDelayOff1.FromStringFormat(txt_OffDelay_1.Text, 1, False)
        D5072Info.ConfigInfo.AlrDelayOn1.FromStringFormat(txt_OnDelay_1.Text, 1, False)

    End Sub

    Public Sub UpdateTextBoxesValueAlarm2()
        Dim SensorTypeId As Integer
        Dim UnitId As Integer = 0

        SensorTypeId = 0

        ' Alarm 2 takes its unit from input 2 only when this combo reads exactly "Input 2". Any
        ' other text, empty included, uses input 1's connection.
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


            If CB_Sensor_Connection_A_1.Text = "RTD" Or CB_Sensor_Connection_A_1.Text = "TC" Then
                ' The fixed 0 and 1 are the same UnitId and SensorTypeId the mapping above yields
                ' for TC and RTD.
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

        ' Same delay handling as alarm 1. It applies whichever input alarm 2 follows.
        D5072Info.ConfigInfo.AlrDelayOff2.FromStringFormat(txt_OffDelay_2.Text, 1, False)
        D5072Info.ConfigInfo.AlrDelayOn2.FromStringFormat(txt_OnDelay_2.Text, 1, False)


    End Sub

#End Region


#Region "REFRESH FUNCTIONS"

    Public Sub RefreshTextBoxes()

        RefreshValuesInput1()
        RefreshValuesOutput1()
        RefreshValuesAlarm2()

        ' Conditions match UpdateTextBoxes, so every field written there is read back here.
        If General.D5000ModelIndex = 4 Then
            RefreshValuesInput2()
            RefreshValuesOutput2()
        End If

        If General.D5000ModelIndex = 5 Then
            RefreshValuesAlarm1()
        End If

    End Sub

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
            ' Must use the same UnitId, SensorTypeId and flag as UpdateTextBoxesValuesInput1 for
            ' the value to read back as it was entered.
            Txt_Input_Low_Out1.Text = D5072Info.ConfigInfo.InputLow1.ToStringFormat(UnitId, SensorTypeId, True)
            Txt_Input_High_Out1.Text = D5072Info.ConfigInfo.InputHigh1.ToStringFormat(UnitId, SensorTypeId, True)
        Else
            Txt_Input_Low_Out1.Text = D5072Info.ConfigInfo.InputLow1.ToStringFormat(UnitId, SensorTypeId, False)
            Txt_Input_High_Out1.Text = D5072Info.ConfigInfo.InputHigh1.ToStringFormat(UnitId, SensorTypeId, False)
        End If
    End Sub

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

    Public Sub RefreshValuesOutput1()


        ' Outputs show the stored value directly through CStr, without the unit formatting used
        ' for inputs.
        txt_Fault_Output_Value_Out1.Text = CStr(D5072Info.ConfigInfo.OutputFltCurr1.value)
        txt_Output1_Low.Text = CStr(D5072Info.ConfigInfo.OutputLow1.value)
        txt_Output1_High.Text = CStr(D5072Info.ConfigInfo.OutputHigh1.value)
        txt_UnderRange1.Text = CStr(D5072Info.ConfigInfo.OutputURange1.value)
        txt_OverRange1.Text = CStr(D5072Info.ConfigInfo.OutputORange1.value)

    End Sub

    Public Sub RefreshValuesOutput2()


        txt_Fault_Output_Value_Out2.Text = CStr(D5072Info.ConfigInfo.OutputFltCurr2.value)
        txt_Output2_Low.Text = CStr(D5072Info.ConfigInfo.OutputLow2.value)
        txt_Output2_High.Text = CStr(D5072Info.ConfigInfo.OutputHigh2.value)
        txt_UnderRange2.Text = CStr(D5072Info.ConfigInfo.OutputURange2.value)
        txt_OverRange2.Text = CStr(D5072Info.ConfigInfo.OutputORange2.value)


    End Sub

#End Region

End Class
