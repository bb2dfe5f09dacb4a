Partial Class Pnl_5072
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.Tab_Configuration = New System.Windows.Forms.TabPage()
        Me.Tab_Monitor = New System.Windows.Forms.TabPage()
        Me.Tab_Data_Logger = New System.Windows.Forms.TabPage()
        Me.Tab_Inputs_Debug = New System.Windows.Forms.TabPage()
        Me.Tab_Outputs_Debug = New System.Windows.Forms.TabPage()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.Tab_Inputs = New System.Windows.Forms.TabPage()
        Me.Tab_Outputs = New System.Windows.Forms.TabPage()
        Me.Tab_Alarms = New System.Windows.Forms.TabPage()
        Me.CustomSensor_Panel1 = New SWC5090.CustomSensor_Panel()
        Me.GB_Configuration_A = New System.Windows.Forms.GroupBox()
        Me.lbl_Tag_ChannelI_1 = New System.Windows.Forms.Label()
        Me.txt_Tag_ChannelI_1 = New System.Windows.Forms.TextBox()
        Me.lbl_Sensor_Connection_A = New System.Windows.Forms.Label()
        Me.CB_Sensor_Connection_A_1 = New System.Windows.Forms.ComboBox()
        Me.CB_Sensor_Connection_A_2 = New System.Windows.Forms.ComboBox()
        Me.lbl_Sensor_Type_A = New System.Windows.Forms.Label()
        Me.CB_Sensor_Type_A = New System.Windows.Forms.ComboBox()
        Me.Btn_Custom_A = New System.Windows.Forms.Button()
        Me.lbl_Input_Low_Out1 = New System.Windows.Forms.Label()
        Me.Txt_Input_Low_Out1 = New System.Windows.Forms.TextBox()
        Me.lbl_Input_High_Out1 = New System.Windows.Forms.Label()
        Me.Txt_Input_High_Out1 = New System.Windows.Forms.TextBox()
        Me.lbl_Cold_Junction_Source_A = New System.Windows.Forms.Label()
        Me.CB_Cold_Junction_Source_A = New System.Windows.Forms.ComboBox()
        Me.lbl_Cold_Junction_Temperature_A = New System.Windows.Forms.Label()
        Me.txt_Cold_Junction_Temperature_A = New System.Windows.Forms.TextBox()
        Me.lbl_Integration_Speed_A = New System.Windows.Forms.Label()
        Me.CB_Integration_Speed_A = New System.Windows.Forms.ComboBox()
        Me.lbl_Mains_Frequency_A = New System.Windows.Forms.Label()
        Me.CB_Mains_Frequency_A = New System.Windows.Forms.ComboBox()
        Me.lbl_ConversionSpeed_A = New System.Windows.Forms.Label()
        Me.lbl_Offset_A = New System.Windows.Forms.Label()
        Me.txt_Offset_A = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txt_Mult_A = New System.Windows.Forms.TextBox()
        Me.GB_Configuration_B = New System.Windows.Forms.GroupBox()
        Me.lbl_Tag_ChannelII_1 = New System.Windows.Forms.Label()
        Me.txt_Tag_ChannelII_1 = New System.Windows.Forms.TextBox()
        Me.lbl_Sensor_Connection_B = New System.Windows.Forms.Label()
        Me.CB_Sensor_Connection_B_1 = New System.Windows.Forms.ComboBox()
        Me.CB_Sensor_Connection_B_2 = New System.Windows.Forms.ComboBox()
        Me.lbl_Sensor_Type_B = New System.Windows.Forms.Label()
        Me.Cb_Sensor_Type_B = New System.Windows.Forms.ComboBox()
        Me.Btn_Custom_B = New System.Windows.Forms.Button()
        Me.lbl_Input_Low_Out2 = New System.Windows.Forms.Label()
        Me.Txt_Input_Low_Out2 = New System.Windows.Forms.TextBox()
        Me.lbl_Input_High_Out2 = New System.Windows.Forms.Label()
        Me.Txt_Input_High_Out2 = New System.Windows.Forms.TextBox()
        Me.lbl_Cold_Junction_Source_B = New System.Windows.Forms.Label()
        Me.CB_Cold_Junction_Source_B = New System.Windows.Forms.ComboBox()
        Me.lbl_Cold_Junction_Temperature_B = New System.Windows.Forms.Label()
        Me.txt_Cold_Junction_Temperature_B = New System.Windows.Forms.TextBox()
        Me.lbl_Integration_Speed_B = New System.Windows.Forms.Label()
        Me.CB_Integration_Speed_B = New System.Windows.Forms.ComboBox()
        Me.lbl_ConversionSpeed_B = New System.Windows.Forms.Label()
        Me.lbl_Offset_B = New System.Windows.Forms.Label()
        Me.txt_Offset_B = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txt_Mult_B = New System.Windows.Forms.TextBox()
        Me.GB_Output1 = New System.Windows.Forms.GroupBox()
        Me.lbl_Otuput1_Functions = New System.Windows.Forms.Label()
        Me.CB_Output1_Functions = New System.Windows.Forms.ComboBox()
        Me.lbl_Output1_Type = New System.Windows.Forms.Label()
        Me.CB_Output1_Type = New System.Windows.Forms.ComboBox()
        Me.lbl_Output1_Low = New System.Windows.Forms.Label()
        Me.txt_Output1_Low = New System.Windows.Forms.TextBox()
        Me.lbl_Output1_High = New System.Windows.Forms.Label()
        Me.txt_Output1_High = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txt_UnderRange1 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txt_OverRange1 = New System.Windows.Forms.TextBox()
        Me.lbl_Fault_Output_Value_Out1 = New System.Windows.Forms.Label()
        Me.txt_Fault_Output_Value_Out1 = New System.Windows.Forms.TextBox()
        Me.lbl_Fault_Configuration_Out1 = New System.Windows.Forms.Label()
        Me.FaultConfigurationOut11 = New SWC5090.FaultConfigurationOut1()
        Me.GB_Output_2 = New System.Windows.Forms.GroupBox()
        Me.lbl_Otuput2_Functions = New System.Windows.Forms.Label()
        Me.CB_Output2_Functions = New System.Windows.Forms.ComboBox()
        Me.lbl_Output2_Type = New System.Windows.Forms.Label()
        Me.CB_Output2_Type = New System.Windows.Forms.ComboBox()
        Me.lbl_Output2_Low = New System.Windows.Forms.Label()
        Me.txt_Output2_Low = New System.Windows.Forms.TextBox()
        Me.lbl_Output2_High = New System.Windows.Forms.Label()
        Me.txt_Output2_High = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txt_UnderRange2 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txt_OverRange2 = New System.Windows.Forms.TextBox()
        Me.lbl_Fault_Output_Value_Out2 = New System.Windows.Forms.Label()
        Me.txt_Fault_Output_Value_Out2 = New System.Windows.Forms.TextBox()
        Me.lbl_Fault_Configuration_Out2 = New System.Windows.Forms.Label()
        Me.FaultConfigurationOut21 = New SWC5090.FaultConfigurationOut2()
        Me.GB_Alarm_Out1 = New System.Windows.Forms.GroupBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.CB_Alr1_Output1_Functions = New System.Windows.Forms.ComboBox()
        Me.lbl_Type1 = New System.Windows.Forms.Label()
        Me.CB_Alr_Type_1 = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.CB_Alr_Fault_1 = New System.Windows.Forms.ComboBox()
        Me.lbl_AlarmCond_1 = New System.Windows.Forms.Label()
        Me.CB_Alr_Condition_1 = New System.Windows.Forms.ComboBox()
        Me.lbl_Low_Thr1 = New System.Windows.Forms.Label()
        Me.txt_LowThr_1 = New System.Windows.Forms.TextBox()
        Me.lbl_High_Thr1 = New System.Windows.Forms.Label()
        Me.txt_HighThr_1 = New System.Windows.Forms.TextBox()
        Me.lbl_High_Hyst1 = New System.Windows.Forms.Label()
        Me.txt_HighHyst_1 = New System.Windows.Forms.TextBox()
        Me.lbl_Low_Hyst1 = New System.Windows.Forms.Label()
        Me.txt_LowHyst_1 = New System.Windows.Forms.TextBox()
        Me.lbl_OffDelay1 = New System.Windows.Forms.Label()
        Me.txt_OffDelay_1 = New System.Windows.Forms.TextBox()
        Me.lbl_OnDelay1 = New System.Windows.Forms.Label()
        Me.txt_OnDelay_1 = New System.Windows.Forms.TextBox()
        Me.AlarmFaultConfigurationOut11 = New SWC5090.AlarmFaultConfigurationOut1()
        Me.GB_Alarm_Out2 = New System.Windows.Forms.GroupBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.CB_Alr2_Output2_Functions = New System.Windows.Forms.ComboBox()
        Me.lbl_Type2 = New System.Windows.Forms.Label()
        Me.CB_Alr_Type_2 = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.CB_Alr_Fault_2 = New System.Windows.Forms.ComboBox()
        Me.lbl_AlarmCond_2 = New System.Windows.Forms.Label()
        Me.CB_Alr_Condition_2 = New System.Windows.Forms.ComboBox()
        Me.lbl_Low_Thr2 = New System.Windows.Forms.Label()
        Me.txt_LowThr_2 = New System.Windows.Forms.TextBox()
        Me.lbl_High_Thr2 = New System.Windows.Forms.Label()
        Me.txt_HighThr_2 = New System.Windows.Forms.TextBox()
        Me.lbl_High_Hyst2 = New System.Windows.Forms.Label()
        Me.txt_HighHyst_2 = New System.Windows.Forms.TextBox()
        Me.lbl_Low_Hyst2 = New System.Windows.Forms.Label()
        Me.txt_LowHyst_2 = New System.Windows.Forms.TextBox()
        Me.lbl_OffDelay2 = New System.Windows.Forms.Label()
        Me.txt_OffDelay_2 = New System.Windows.Forms.TextBox()
        Me.lbl_OnDelay2 = New System.Windows.Forms.Label()
        Me.txt_OnDelay_2 = New System.Windows.Forms.TextBox()
        Me.AlarmFaultConfigurationOut21 = New SWC5090.AlarmFaultConfigurationOut2()
        Me.GB_Input_A = New System.Windows.Forms.GroupBox()
        Me.lbl_Sensor_Temperature_A = New System.Windows.Forms.Label()
        Me.txt_InfoMeasure_A = New System.Windows.Forms.TextBox()
        Me.lbl_Cold_Junction_Temperature_Measured_A = New System.Windows.Forms.Label()
        Me.txt_Cold_Junction_Temperature_Measured_A = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Txt_TheoricalOutput_A = New System.Windows.Forms.TextBox()
        Me.GB_Faults_A = New System.Windows.Forms.GroupBox()
        Me.CC_BurnoutA = New SWC5090.CC_Alarm()
        Me.lbl_Burnout_A = New System.Windows.Forms.Label()
        Me.CC_InternalFaultA = New SWC5090.CC_Alarm()
        Me.lbl_Sensor_Fault_A = New System.Windows.Forms.Label()
        Me.CC_SensOutOfRangeA = New SWC5090.CC_Alarm()
        Me.lbl_Sensor_Out_Of_Specs_A = New System.Windows.Forms.Label()
        Me.CC_ModuleOutOfRange_A = New SWC5090.CC_Alarm()
        Me.lbl_ModOutOfRange_A = New System.Windows.Forms.Label()
        Me.CC_OutSat_A = New SWC5090.CC_Alarm()
        Me.lbl_Out_1_Saturation = New System.Windows.Forms.Label()
        Me.GB_Input_B = New System.Windows.Forms.GroupBox()
        Me.lbl_Sensor_Temperature_B = New System.Windows.Forms.Label()
        Me.txt_InfoMeasure_B = New System.Windows.Forms.TextBox()
        Me.lbl_Cold_Junction_Temperature_Measured_B = New System.Windows.Forms.Label()
        Me.txt_Cold_Junction_Temperature_Measured_B = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Txt_TheoricalOutput_B = New System.Windows.Forms.TextBox()
        Me.GB_Faults_B = New System.Windows.Forms.GroupBox()
        Me.CC_BurnoutB = New SWC5090.CC_Alarm()
        Me.lbl_Burnout_B = New System.Windows.Forms.Label()
        Me.CC_InternalFaultB = New SWC5090.CC_Alarm()
        Me.lbl_Sensor_Fault_B = New System.Windows.Forms.Label()
        Me.CC_SensOutOfRangeB = New SWC5090.CC_Alarm()
        Me.lbl_Sensor_Out_Of_Specs_B = New System.Windows.Forms.Label()
        Me.CC_ModuleOutOfRange_B = New SWC5090.CC_Alarm()
        Me.lbl_ModOutOfRange_B = New System.Windows.Forms.Label()
        Me.CC_OutSat_B = New SWC5090.CC_Alarm()
        Me.lbl_Out_2_Saturation = New System.Windows.Forms.Label()
        Me.GB_AlarmStatus2 = New System.Windows.Forms.GroupBox()
        Me.CC_Alarm1_2 = New SWC5090.CC_Alarm()
        Me.lbl_Alarm1_2 = New System.Windows.Forms.Label()
        Me.GB_AlarmStatus1 = New System.Windows.Forms.GroupBox()
        Me.CC_Alarm1 = New SWC5090.CC_Alarm()
        Me.lbl_Alarm1 = New System.Windows.Forms.Label()
        Me.CC_Alarm2 = New SWC5090.CC_Alarm()
        Me.lbl_Alarm2 = New System.Windows.Forms.Label()
        Me.lbl_AlarmB = New System.Windows.Forms.Label()
        Me.lbl_MessageDisable = New System.Windows.Forms.Label()
        Me.GB_Graph = New System.Windows.Forms.GroupBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.CBox_Ch1 = New System.Windows.Forms.CheckBox()
        Me.CBox_Ch2 = New System.Windows.Forms.CheckBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.CBox_Out1 = New System.Windows.Forms.CheckBox()
        Me.CBox_Out2 = New System.Windows.Forms.CheckBox()
        Me.BT_TimerStart_5072 = New System.Windows.Forms.Button()
        Me.Zg1 = New ZedGraph.ZedGraphControl()
        Me.GB_DataLogger = New System.Windows.Forms.GroupBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.CBox_Days = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.CBox_Hours = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.CBox_Min = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.CBox_ScanRate = New System.Windows.Forms.ComboBox()
        Me.Btn_Start = New System.Windows.Forms.Button()
        Me.Dgv1 = New System.Windows.Forms.DataGridView()
        Me.Btn_Clear = New System.Windows.Forms.Button()
        Me.GB_Input_A_Debug = New System.Windows.Forms.GroupBox()
        Me.GB_Input_Debug_A = New System.Windows.Forms.GroupBox()
        Me.lbl_Measured_Value_A = New System.Windows.Forms.Label()
        Me.txt_Measured_Value_A = New System.Windows.Forms.TextBox()
        Me.lbl_µV_Measured_A = New System.Windows.Forms.Label()
        Me.lbl_mΩ_Measured_A = New System.Windows.Forms.Label()
        Me.lbl_Forced_Value_A = New System.Windows.Forms.Label()
        Me.txt_Forced_Value_A = New System.Windows.Forms.TextBox()
        Me.lbl_µV_Forced_A = New System.Windows.Forms.Label()
        Me.lbl_mΩ_Forced_A = New System.Windows.Forms.Label()
        Me.CBox_Input_A_Switch = New System.Windows.Forms.CheckBox()
        Me.lbl_HeadCommErr = New System.Windows.Forms.Label()
        Me.txt_HeadCommErr_A = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Txt_VirtualCurrent_DebugA = New System.Windows.Forms.TextBox()
        Me.GB_Input_Calibration_A = New System.Windows.Forms.GroupBox()
        Me.CB_AutoCalSensor_A = New System.Windows.Forms.ComboBox()
        Me.Btn_Start_AutoCal_A = New System.Windows.Forms.Button()
        Me.GB_Tc_A = New System.Windows.Forms.GroupBox()
        Me.lbl_Tc_Forced_Low_A = New System.Windows.Forms.Label()
        Me.txt_Tc_Forced_Low_A = New System.Windows.Forms.TextBox()
        Me.lbl_Tc_Meas_Low_A = New System.Windows.Forms.Label()
        Me.txt_Tc_Meas_Low_A = New System.Windows.Forms.TextBox()
        Me.lbl_Forced_High_tc_A = New System.Windows.Forms.Label()
        Me.txt_Tc_Forced_High_A = New System.Windows.Forms.TextBox()
        Me.lbl_Tc_Meas_High_A = New System.Windows.Forms.Label()
        Me.txt_Tc_Meas_High_A = New System.Windows.Forms.TextBox()
        Me.GB_RTD_A = New System.Windows.Forms.GroupBox()
        Me.lbl_Forced_Low_rtd_A = New System.Windows.Forms.Label()
        Me.txt_Forced_Low_rtd_A = New System.Windows.Forms.TextBox()
        Me.lbl_Measured_Low_rtd_A = New System.Windows.Forms.Label()
        Me.txt_Measured_Low_rtd_A = New System.Windows.Forms.TextBox()
        Me.lbl_Forced_High_Rtd_A = New System.Windows.Forms.Label()
        Me.txt_Forced_High_Rtd_A = New System.Windows.Forms.TextBox()
        Me.lbl_Measured_High_Rtd_A = New System.Windows.Forms.Label()
        Me.txt_Measured_High_Rtd_A = New System.Windows.Forms.TextBox()
        Me.GB_RTD_Extended_A = New System.Windows.Forms.GroupBox()
        Me.lbl_Forced_Ext_Low_rtd_A = New System.Windows.Forms.Label()
        Me.txt_Forced_Ext_Low_rtd_A = New System.Windows.Forms.TextBox()
        Me.lbl_Measured_Ext_Low_rtd_A = New System.Windows.Forms.Label()
        Me.txt_Measured_Ext_Low_rtd_A = New System.Windows.Forms.TextBox()
        Me.lbl_Forced_Ext_High_Rtd_A = New System.Windows.Forms.Label()
        Me.txt_Forced_Ext_High_Rtd_A = New System.Windows.Forms.TextBox()
        Me.lbl_Measured_Ext_High_Rtd_A = New System.Windows.Forms.Label()
        Me.txt_Measured_Ext_High_Rtd_A = New System.Windows.Forms.TextBox()
        Me.GB_Input_B_Debug = New System.Windows.Forms.GroupBox()
        Me.GB_Input_Debug_B = New System.Windows.Forms.GroupBox()
        Me.lbl_Measured_Value_B = New System.Windows.Forms.Label()
        Me.txt_Measured_Value_B = New System.Windows.Forms.TextBox()
        Me.lbl_µV_Measured_B = New System.Windows.Forms.Label()
        Me.lbl_mΩ_Measured_B = New System.Windows.Forms.Label()
        Me.lbl_Forced_Value_B = New System.Windows.Forms.Label()
        Me.txt_Forced_Value_B = New System.Windows.Forms.TextBox()
        Me.lbl_µV_Forced_B = New System.Windows.Forms.Label()
        Me.lbl_mΩ_Forced_B = New System.Windows.Forms.Label()
        Me.CBox_Input_B_Switch = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txt_HeadCommErr_B = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Txt_VirtualCurrent_DebugB = New System.Windows.Forms.TextBox()
        Me.GB_Input_Calibration_B = New System.Windows.Forms.GroupBox()
        Me.CB_AutoCalSensor_B = New System.Windows.Forms.ComboBox()
        Me.Btn_Start_AutoCal_B = New System.Windows.Forms.Button()
        Me.GB_Tc_B = New System.Windows.Forms.GroupBox()
        Me.lbl_Tc_Forced_Low_B = New System.Windows.Forms.Label()
        Me.txt_Tc_Forced_Low_B = New System.Windows.Forms.TextBox()
        Me.lbl_Tc_Meas_Low_B = New System.Windows.Forms.Label()
        Me.txt_Tc_Meas_Low_B = New System.Windows.Forms.TextBox()
        Me.lbl_Forced_High_tc_B = New System.Windows.Forms.Label()
        Me.txt_Tc_Forced_High_B = New System.Windows.Forms.TextBox()
        Me.lbl_Tc_Meas_High_B = New System.Windows.Forms.Label()
        Me.txt_Tc_Meas_High_B = New System.Windows.Forms.TextBox()
        Me.GB_RTD_B = New System.Windows.Forms.GroupBox()
        Me.lbl_Forced_Low_rtd_B = New System.Windows.Forms.Label()
        Me.txt_Forced_Low_rtd_B = New System.Windows.Forms.TextBox()
        Me.lbl_Measured_Low_rtd_B = New System.Windows.Forms.Label()
        Me.txt_Measured_Low_rtd_B = New System.Windows.Forms.TextBox()
        Me.lbl_Forced_High_Rtd_B = New System.Windows.Forms.Label()
        Me.txt_Forced_High_Rtd_B = New System.Windows.Forms.TextBox()
        Me.lbl_Measured_High_Rtd_B = New System.Windows.Forms.Label()
        Me.txt_Measured_High_Rtd_B = New System.Windows.Forms.TextBox()
        Me.GB_RTD_Extended_B = New System.Windows.Forms.GroupBox()
        Me.lbl_Forced_Ext_Low_rtd_B = New System.Windows.Forms.Label()
        Me.txt_Forced_Ext_Low_rtd_B = New System.Windows.Forms.TextBox()
        Me.lbl_Measured_Ext_Low_rtd_B = New System.Windows.Forms.Label()
        Me.txt_Measured_Ext_Low_rtd_B = New System.Windows.Forms.TextBox()
        Me.lbl_Forced_Ext_High_Rtd_B = New System.Windows.Forms.Label()
        Me.txt_Forced_Ext_High_Rtd_B = New System.Windows.Forms.TextBox()
        Me.lbl_Measured_Ext_High_Rtd_B = New System.Windows.Forms.Label()
        Me.txt_Measured_Ext_High_Rtd_B = New System.Windows.Forms.TextBox()
        Me.GB_OUT1_DEBUG_CAL = New System.Windows.Forms.GroupBox()
        Me.GB_Out_Debug_Out1 = New System.Windows.Forms.GroupBox()
        Me.lbl_Forced_Value_Out1 = New System.Windows.Forms.Label()
        Me.txt_Forced_Value_Out1 = New System.Windows.Forms.TextBox()
        Me.CBox_Output_Switch_Out1 = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Txt_VirtualCurrentOut1 = New System.Windows.Forms.TextBox()
        Me.GB_Out_Calibration_Out1 = New System.Windows.Forms.GroupBox()
        Me.Btn_Start_AutoCal_Out1 = New System.Windows.Forms.Button()
        Me.GB_Out_Out1 = New System.Windows.Forms.GroupBox()
        Me.lbl_Out_Forced_Low_Out1 = New System.Windows.Forms.Label()
        Me.txt_Forced_Low_Out_Out1 = New System.Windows.Forms.TextBox()
        Me.lbl_Out_Meas_Low_Out1 = New System.Windows.Forms.Label()
        Me.txt_Out_Meas_Low_Out1 = New System.Windows.Forms.TextBox()
        Me.lbl_Forced_High_Out_Out1 = New System.Windows.Forms.Label()
        Me.txt_Forced_High_Out_Out1 = New System.Windows.Forms.TextBox()
        Me.lbl_Out_Meas_High_Out1 = New System.Windows.Forms.Label()
        Me.txt_Out_Meas_High_Out1 = New System.Windows.Forms.TextBox()
        Me.GB_OUT2_DEBUG_CAL = New System.Windows.Forms.GroupBox()
        Me.GB_Out_Debug_Out2 = New System.Windows.Forms.GroupBox()
        Me.lbl_Forced_Value_Out2 = New System.Windows.Forms.Label()
        Me.txt_Forced_Value_Out2 = New System.Windows.Forms.TextBox()
        Me.CBox_Output_Switch_Out2 = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Txt_VirtualCurrentOut2 = New System.Windows.Forms.TextBox()
        Me.GB_Out_Calibration_Out2 = New System.Windows.Forms.GroupBox()
        Me.Btn_Start_AutoCal_Out2 = New System.Windows.Forms.Button()
        Me.GB_Out_Out2 = New System.Windows.Forms.GroupBox()
        Me.lbl_Out_Forced_Low_Out2 = New System.Windows.Forms.Label()
        Me.txt_Forced_Low_Out_Out2 = New System.Windows.Forms.TextBox()
        Me.lbl_Out_Meas_Low_Out2 = New System.Windows.Forms.Label()
        Me.txt_Out_Meas_Low_Out2 = New System.Windows.Forms.TextBox()
        Me.lbl_Forced_High_Out_Out2 = New System.Windows.Forms.Label()
        Me.txt_Forced_High_Out_Out2 = New System.Windows.Forms.TextBox()
        Me.lbl_Out_Meas_High_Out2 = New System.Windows.Forms.Label()
        Me.txt_Out_Meas_High_Out2 = New System.Windows.Forms.TextBox()
        Me.GB_LED_Relay = New System.Windows.Forms.GroupBox()
        Me.CC_Green_LED = New SWC5090.CC_Check()
        Me.CC_Red_LED_1 = New SWC5090.CC_Check()
        Me.CC_Red_LED_2 = New SWC5090.CC_Check()
        Me.CC_Red_LED_3 = New SWC5090.CC_Check()
        Me.CBox_LedSwitch = New System.Windows.Forms.CheckBox()
        Me.CBox_faultBus = New System.Windows.Forms.CheckBox()
        Me.CBox_relaySwitch1 = New System.Windows.Forms.CheckBox()
        Me.CBox_relaySwitch2 = New System.Windows.Forms.CheckBox()
        Me.GB_ModBus = New System.Windows.Forms.GroupBox()
        Me.lbl_ModBusErros = New System.Windows.Forms.Label()
        Me.Txt_ModBusErrors = New System.Windows.Forms.TextBox()
        Me.lbl_ModBusTest = New System.Windows.Forms.Label()
        Me.Txt_ModBusTest = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.GraphTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.Tab_Configuration.SuspendLayout()
        Me.Tab_Monitor.SuspendLayout()
        Me.Tab_Data_Logger.SuspendLayout()
        Me.Tab_Inputs_Debug.SuspendLayout()
        Me.Tab_Outputs_Debug.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.Tab_Inputs.SuspendLayout()
        Me.Tab_Outputs.SuspendLayout()
        Me.Tab_Alarms.SuspendLayout()
        Me.GB_Configuration_A.SuspendLayout()
        Me.GB_Configuration_B.SuspendLayout()
        Me.GB_Output1.SuspendLayout()
        Me.GB_Output_2.SuspendLayout()
        Me.GB_Alarm_Out1.SuspendLayout()
        Me.GB_Alarm_Out2.SuspendLayout()
        Me.GB_Input_A.SuspendLayout()
        Me.GB_Faults_A.SuspendLayout()
        Me.GB_Input_B.SuspendLayout()
        Me.GB_Faults_B.SuspendLayout()
        Me.GB_AlarmStatus2.SuspendLayout()
        Me.GB_AlarmStatus1.SuspendLayout()
        Me.GB_Graph.SuspendLayout()
        Me.GB_DataLogger.SuspendLayout()
        Me.GB_Input_A_Debug.SuspendLayout()
        Me.GB_Input_Debug_A.SuspendLayout()
        Me.GB_Input_Calibration_A.SuspendLayout()
        Me.GB_Tc_A.SuspendLayout()
        Me.GB_RTD_A.SuspendLayout()
        Me.GB_RTD_Extended_A.SuspendLayout()
        Me.GB_Input_B_Debug.SuspendLayout()
        Me.GB_Input_Debug_B.SuspendLayout()
        Me.GB_Input_Calibration_B.SuspendLayout()
        Me.GB_Tc_B.SuspendLayout()
        Me.GB_RTD_B.SuspendLayout()
        Me.GB_RTD_Extended_B.SuspendLayout()
        Me.GB_OUT1_DEBUG_CAL.SuspendLayout()
        Me.GB_Out_Debug_Out1.SuspendLayout()
        Me.GB_Out_Calibration_Out1.SuspendLayout()
        Me.GB_Out_Out1.SuspendLayout()
        Me.GB_OUT2_DEBUG_CAL.SuspendLayout()
        Me.GB_Out_Debug_Out2.SuspendLayout()
        Me.GB_Out_Calibration_Out2.SuspendLayout()
        Me.GB_Out_Out2.SuspendLayout()
        Me.GB_LED_Relay.SuspendLayout()
        Me.GB_ModBus.SuspendLayout()
        CType(Me.Dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'TabControl1
        Me.TabControl1.Controls.Add(Me.Tab_Configuration)
        Me.TabControl1.Controls.Add(Me.Tab_Monitor)
        Me.TabControl1.Controls.Add(Me.Tab_Data_Logger)
        Me.TabControl1.Controls.Add(Me.Tab_Inputs_Debug)
        Me.TabControl1.Controls.Add(Me.Tab_Outputs_Debug)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Name = "TabControl1"
        'Tab_Configuration
        Me.Tab_Configuration.Controls.Add(Me.TabControl2)
        Me.Tab_Configuration.Name = "Tab_Configuration"
        Me.Tab_Configuration.Text = "Configuration"
        Me.Tab_Configuration.UseVisualStyleBackColor = True
        'Tab_Monitor
        Me.Tab_Monitor.Controls.Add(Me.GB_Input_A)
        Me.Tab_Monitor.Controls.Add(Me.GB_Input_B)
        Me.Tab_Monitor.Controls.Add(Me.GB_AlarmStatus1)
        Me.Tab_Monitor.Controls.Add(Me.GB_Graph)
        Me.Tab_Monitor.Controls.Add(Me.BT_TimerStart_5072)
        Me.Tab_Monitor.Controls.Add(Me.Zg1)
        Me.Tab_Monitor.Name = "Tab_Monitor"
        Me.Tab_Monitor.Text = "Monitor"
        Me.Tab_Monitor.UseVisualStyleBackColor = True
        'Tab_Data_Logger
        Me.Tab_Data_Logger.Controls.Add(Me.GB_DataLogger)
        Me.Tab_Data_Logger.Controls.Add(Me.Dgv1)
        Me.Tab_Data_Logger.Controls.Add(Me.Btn_Clear)
        Me.Tab_Data_Logger.Name = "Tab_Data_Logger"
        Me.Tab_Data_Logger.Text = "Data Logger"
        Me.Tab_Data_Logger.UseVisualStyleBackColor = True
        'Tab_Inputs_Debug
        Me.Tab_Inputs_Debug.Controls.Add(Me.GB_Input_A_Debug)
        Me.Tab_Inputs_Debug.Controls.Add(Me.GB_Input_B_Debug)
        Me.Tab_Inputs_Debug.Name = "Tab_Inputs_Debug"
        Me.Tab_Inputs_Debug.Text = "Inputs Debug"
        Me.Tab_Inputs_Debug.UseVisualStyleBackColor = True
        'Tab_Outputs_Debug
        Me.Tab_Outputs_Debug.Controls.Add(Me.GB_OUT1_DEBUG_CAL)
        Me.Tab_Outputs_Debug.Controls.Add(Me.GB_OUT2_DEBUG_CAL)
        Me.Tab_Outputs_Debug.Controls.Add(Me.GB_LED_Relay)
        Me.Tab_Outputs_Debug.Controls.Add(Me.GB_ModBus)
        Me.Tab_Outputs_Debug.Controls.Add(Me.Label18)
        Me.Tab_Outputs_Debug.Name = "Tab_Outputs_Debug"
        Me.Tab_Outputs_Debug.Text = "Outputs Debug"
        Me.Tab_Outputs_Debug.UseVisualStyleBackColor = True
        'TabControl2
        Me.TabControl2.Controls.Add(Me.Tab_Inputs)
        Me.TabControl2.Controls.Add(Me.Tab_Outputs)
        Me.TabControl2.Controls.Add(Me.Tab_Alarms)
        Me.TabControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl2.Name = "TabControl2"
        'Tab_Inputs
        Me.Tab_Inputs.Controls.Add(Me.CustomSensor_Panel1)
        Me.Tab_Inputs.Controls.Add(Me.GB_Configuration_A)
        Me.Tab_Inputs.Controls.Add(Me.GB_Configuration_B)
        Me.Tab_Inputs.Name = "Tab_Inputs"
        Me.Tab_Inputs.Text = "Inputs"
        Me.Tab_Inputs.UseVisualStyleBackColor = True
        'Tab_Outputs
        Me.Tab_Outputs.Controls.Add(Me.GB_Output1)
        Me.Tab_Outputs.Controls.Add(Me.GB_Output_2)
        Me.Tab_Outputs.Name = "Tab_Outputs"
        Me.Tab_Outputs.Text = "Outputs"
        Me.Tab_Outputs.UseVisualStyleBackColor = True
        'Tab_Alarms
        Me.Tab_Alarms.Controls.Add(Me.GB_Alarm_Out1)
        Me.Tab_Alarms.Controls.Add(Me.GB_Alarm_Out2)
        Me.Tab_Alarms.Name = "Tab_Alarms"
        Me.Tab_Alarms.Text = "Alarms"
        Me.Tab_Alarms.UseVisualStyleBackColor = True
        'CustomSensor_Panel1
        Me.CustomSensor_Panel1.Location = New System.Drawing.Point(5, 3)
        Me.CustomSensor_Panel1.Name = "CustomSensor_Panel1"
        Me.CustomSensor_Panel1.Size = New System.Drawing.Size(750, 455)
        Me.CustomSensor_Panel1.Visible = False
        'GB_Configuration_A
        Me.GB_Configuration_A.Controls.Add(Me.lbl_Tag_ChannelI_1)
        Me.GB_Configuration_A.Controls.Add(Me.txt_Tag_ChannelI_1)
        Me.GB_Configuration_A.Controls.Add(Me.lbl_Sensor_Connection_A)
        Me.GB_Configuration_A.Controls.Add(Me.CB_Sensor_Connection_A_1)
        Me.GB_Configuration_A.Controls.Add(Me.CB_Sensor_Connection_A_2)
        Me.GB_Configuration_A.Controls.Add(Me.lbl_Sensor_Type_A)
        Me.GB_Configuration_A.Controls.Add(Me.CB_Sensor_Type_A)
        Me.GB_Configuration_A.Controls.Add(Me.Btn_Custom_A)
        Me.GB_Configuration_A.Controls.Add(Me.lbl_Input_Low_Out1)
        Me.GB_Configuration_A.Controls.Add(Me.Txt_Input_Low_Out1)
        Me.GB_Configuration_A.Controls.Add(Me.lbl_Input_High_Out1)
        Me.GB_Configuration_A.Controls.Add(Me.Txt_Input_High_Out1)
        Me.GB_Configuration_A.Controls.Add(Me.lbl_Cold_Junction_Source_A)
        Me.GB_Configuration_A.Controls.Add(Me.CB_Cold_Junction_Source_A)
        Me.GB_Configuration_A.Controls.Add(Me.lbl_Cold_Junction_Temperature_A)
        Me.GB_Configuration_A.Controls.Add(Me.txt_Cold_Junction_Temperature_A)
        Me.GB_Configuration_A.Controls.Add(Me.lbl_Integration_Speed_A)
        Me.GB_Configuration_A.Controls.Add(Me.CB_Integration_Speed_A)
        Me.GB_Configuration_A.Controls.Add(Me.lbl_Mains_Frequency_A)
        Me.GB_Configuration_A.Controls.Add(Me.CB_Mains_Frequency_A)
        Me.GB_Configuration_A.Controls.Add(Me.lbl_ConversionSpeed_A)
        Me.GB_Configuration_A.Controls.Add(Me.lbl_Offset_A)
        Me.GB_Configuration_A.Controls.Add(Me.txt_Offset_A)
        Me.GB_Configuration_A.Controls.Add(Me.Label9)
        Me.GB_Configuration_A.Controls.Add(Me.txt_Mult_A)
        Me.GB_Configuration_A.Location = New System.Drawing.Point(214, 25)
        Me.GB_Configuration_A.Name = "GB_Configuration_A"
        Me.GB_Configuration_A.Size = New System.Drawing.Size(342, 340)
        Me.GB_Configuration_A.Text = "Input 1"
        'lbl_Tag_ChannelI_1
        Me.lbl_Tag_ChannelI_1.Location = New System.Drawing.Point(8, 23)
        Me.lbl_Tag_ChannelI_1.Name = "lbl_Tag_ChannelI_1"
        Me.lbl_Tag_ChannelI_1.Size = New System.Drawing.Size(160, 15)
        Me.lbl_Tag_ChannelI_1.Text = "Tag"
        'txt_Tag_ChannelI_1
        Me.txt_Tag_ChannelI_1.Location = New System.Drawing.Point(172, 20)
        Me.txt_Tag_ChannelI_1.MaxLength = 16
        Me.txt_Tag_ChannelI_1.Name = "txt_Tag_ChannelI_1"
        Me.txt_Tag_ChannelI_1.Size = New System.Drawing.Size(160, 20)
        'lbl_Sensor_Connection_A
        Me.lbl_Sensor_Connection_A.Location = New System.Drawing.Point(8, 49)
        Me.lbl_Sensor_Connection_A.Name = "lbl_Sensor_Connection_A"
        Me.lbl_Sensor_Connection_A.Size = New System.Drawing.Size(160, 15)
        Me.lbl_Sensor_Connection_A.Text = "Sensor Connection"
        'CB_Sensor_Connection_A_1
        Me.CB_Sensor_Connection_A_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_Sensor_Connection_A_1.Items.AddRange(New Object() {"TC", "RTD", "Voltage", "Resistance", "Potentiometer"})
        Me.CB_Sensor_Connection_A_1.Location = New System.Drawing.Point(172, 46)
        Me.CB_Sensor_Connection_A_1.Name = "CB_Sensor_Connection_A_1"
        Me.CB_Sensor_Connection_A_1.Size = New System.Drawing.Size(95, 21)
        'CB_Sensor_Connection_A_2
        Me.CB_Sensor_Connection_A_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_Sensor_Connection_A_2.Items.AddRange(New Object() {"2 Wires", "3 Wires", "4 Wires"})
        Me.CB_Sensor_Connection_A_2.Location = New System.Drawing.Point(271, 46)
        Me.CB_Sensor_Connection_A_2.Name = "CB_Sensor_Connection_A_2"
        Me.CB_Sensor_Connection_A_2.Size = New System.Drawing.Size(63, 21)
        'lbl_Sensor_Type_A
        Me.lbl_Sensor_Type_A.Location = New System.Drawing.Point(8, 75)
        Me.lbl_Sensor_Type_A.Name = "lbl_Sensor_Type_A"
        Me.lbl_Sensor_Type_A.Size = New System.Drawing.Size(160, 15)
        Me.lbl_Sensor_Type_A.Text = "Sensor Type"
        'CB_Sensor_Type_A
        Me.CB_Sensor_Type_A.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_Sensor_Type_A.DropDownWidth = 150
        Me.CB_Sensor_Type_A.Items.AddRange(New Object() {"PT_50_385", "PT_100_385", "PT_200_385", "PT_300_385", "PT_400_385", "PT_500_385", "PT_1000_385", "PT_100_393", "PT_46_391", "PT_50_391", "PT_100_391", "PT_200_391", "PT_300_391", "PT_400_391", "PT_500_391", "NI_100_618", "NI_120_672", "CU_53_426", "CU_50_428", "CU_100_428", "CU_9035_427"})
        Me.CB_Sensor_Type_A.Location = New System.Drawing.Point(172, 72)
        Me.CB_Sensor_Type_A.Name = "CB_Sensor_Type_A"
        Me.CB_Sensor_Type_A.Size = New System.Drawing.Size(100, 21)
        'Btn_Custom_A
        Me.Btn_Custom_A.Location = New System.Drawing.Point(276, 71)
        Me.Btn_Custom_A.Name = "Btn_Custom_A"
        Me.Btn_Custom_A.Size = New System.Drawing.Size(58, 23)
        Me.Btn_Custom_A.Text = "Custom"
        'lbl_Input_Low_Out1
        Me.lbl_Input_Low_Out1.Location = New System.Drawing.Point(8, 101)
        Me.lbl_Input_Low_Out1.Name = "lbl_Input_Low_Out1"
        Me.lbl_Input_Low_Out1.Size = New System.Drawing.Size(160, 15)
        Me.lbl_Input_Low_Out1.Text = "Downscale (°C)"
        'Txt_Input_Low_Out1
        Me.Txt_Input_Low_Out1.Location = New System.Drawing.Point(172, 98)
        Me.Txt_Input_Low_Out1.Name = "Txt_Input_Low_Out1"
        Me.Txt_Input_Low_Out1.Size = New System.Drawing.Size(80, 20)
        'lbl_Input_High_Out1
        Me.lbl_Input_High_Out1.Location = New System.Drawing.Point(8, 127)
        Me.lbl_Input_High_Out1.Name = "lbl_Input_High_Out1"
        Me.lbl_Input_High_Out1.Size = New System.Drawing.Size(160, 15)
        Me.lbl_Input_High_Out1.Text = "Upscale (°C)"
        'Txt_Input_High_Out1
        Me.Txt_Input_High_Out1.Location = New System.Drawing.Point(172, 124)
        Me.Txt_Input_High_Out1.Name = "Txt_Input_High_Out1"
        Me.Txt_Input_High_Out1.Size = New System.Drawing.Size(80, 20)
        'lbl_Cold_Junction_Source_A
        Me.lbl_Cold_Junction_Source_A.Location = New System.Drawing.Point(8, 153)
        Me.lbl_Cold_Junction_Source_A.Name = "lbl_Cold_Junction_Source_A"
        Me.lbl_Cold_Junction_Source_A.Size = New System.Drawing.Size(160, 15)
        Me.lbl_Cold_Junction_Source_A.Text = "Cold Junction Source"
        'CB_Cold_Junction_Source_A
        Me.CB_Cold_Junction_Source_A.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_Cold_Junction_Source_A.Items.AddRange(New Object() {"Automatic", "Fixed"})
        Me.CB_Cold_Junction_Source_A.Location = New System.Drawing.Point(172, 150)
        Me.CB_Cold_Junction_Source_A.Name = "CB_Cold_Junction_Source_A"
        Me.CB_Cold_Junction_Source_A.Size = New System.Drawing.Size(120, 21)
        'lbl_Cold_Junction_Temperature_A
        Me.lbl_Cold_Junction_Temperature_A.Location = New System.Drawing.Point(8, 179)
        Me.lbl_Cold_Junction_Temperature_A.Name = "lbl_Cold_Junction_Temperature_A"
        Me.lbl_Cold_Junction_Temperature_A.Size = New System.Drawing.Size(160, 15)
        Me.lbl_Cold_Junction_Temperature_A.Text = "Cold Junction Reference (°C)"
        'txt_Cold_Junction_Temperature_A
        Me.txt_Cold_Junction_Temperature_A.Location = New System.Drawing.Point(172, 176)
        Me.txt_Cold_Junction_Temperature_A.Name = "txt_Cold_Junction_Temperature_A"
        Me.txt_Cold_Junction_Temperature_A.Size = New System.Drawing.Size(80, 20)
        'lbl_Integration_Speed_A
        Me.lbl_Integration_Speed_A.Location = New System.Drawing.Point(8, 205)
        Me.lbl_Integration_Speed_A.Name = "lbl_Integration_Speed_A"
        Me.lbl_Integration_Speed_A.Size = New System.Drawing.Size(160, 15)
        Me.lbl_Integration_Speed_A.Text = "Integration Speed"
        'CB_Integration_Speed_A
        Me.CB_Integration_Speed_A.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_Integration_Speed_A.Items.AddRange(New Object() {"slow", "fast"})
        Me.CB_Integration_Speed_A.Location = New System.Drawing.Point(172, 202)
        Me.CB_Integration_Speed_A.Name = "CB_Integration_Speed_A"
        Me.CB_Integration_Speed_A.Size = New System.Drawing.Size(80, 21)
        'lbl_Mains_Frequency_A
        Me.lbl_Mains_Frequency_A.Location = New System.Drawing.Point(8, 231)
        Me.lbl_Mains_Frequency_A.Name = "lbl_Mains_Frequency_A"
        Me.lbl_Mains_Frequency_A.Size = New System.Drawing.Size(160, 15)
        Me.lbl_Mains_Frequency_A.Text = "Mains Frequency"
        'CB_Mains_Frequency_A
        Me.CB_Mains_Frequency_A.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_Mains_Frequency_A.Items.AddRange(New Object() {"50Hz", "60Hz"})
        Me.CB_Mains_Frequency_A.Location = New System.Drawing.Point(172, 228)
        Me.CB_Mains_Frequency_A.Name = "CB_Mains_Frequency_A"
        Me.CB_Mains_Frequency_A.Size = New System.Drawing.Size(80, 21)
        'lbl_ConversionSpeed_A
        Me.lbl_ConversionSpeed_A.Location = New System.Drawing.Point(8, 257)
        Me.lbl_ConversionSpeed_A.Name = "lbl_ConversionSpeed_A"
        Me.lbl_ConversionSpeed_A.Size = New System.Drawing.Size(320, 15)
        Me.lbl_ConversionSpeed_A.Text = ""
        'lbl_Offset_A
        Me.lbl_Offset_A.Location = New System.Drawing.Point(8, 283)
        Me.lbl_Offset_A.Name = "lbl_Offset_A"
        Me.lbl_Offset_A.Size = New System.Drawing.Size(160, 15)
        Me.lbl_Offset_A.Text = "Offset"
        'txt_Offset_A
        Me.txt_Offset_A.Location = New System.Drawing.Point(172, 280)
        Me.txt_Offset_A.Name = "txt_Offset_A"
        Me.txt_Offset_A.Size = New System.Drawing.Size(80, 20)
        'Label9
        Me.Label9.Location = New System.Drawing.Point(8, 309)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(160, 15)
        Me.Label9.Text = "Multiplier"
        'txt_Mult_A
        Me.txt_Mult_A.Location = New System.Drawing.Point(172, 306)
        Me.txt_Mult_A.Name = "txt_Mult_A"
        Me.txt_Mult_A.Size = New System.Drawing.Size(80, 20)
        'GB_Configuration_B
        Me.GB_Configuration_B.Controls.Add(Me.lbl_Tag_ChannelII_1)
        Me.GB_Configuration_B.Controls.Add(Me.txt_Tag_ChannelII_1)
        Me.GB_Configuration_B.Controls.Add(Me.lbl_Sensor_Connection_B)
        Me.GB_Configuration_B.Controls.Add(Me.CB_Sensor_Connection_B_1)
        Me.GB_Configuration_B.Controls.Add(Me.CB_Sensor_Connection_B_2)
        Me.GB_Configuration_B.Controls.Add(Me.lbl_Sensor_Type_B)
        Me.GB_Configuration_B.Controls.Add(Me.Cb_Sensor_Type_B)
        Me.GB_Configuration_B.Controls.Add(Me.Btn_Custom_B)
        Me.GB_Configuration_B.Controls.Add(Me.lbl_Input_Low_Out2)
        Me.GB_Configuration_B.Controls.Add(Me.Txt_Input_Low_Out2)
        Me.GB_Configuration_B.Controls.Add(Me.lbl_Input_High_Out2)
        Me.GB_Configuration_B.Controls.Add(Me.Txt_Input_High_Out2)
        Me.GB_Configuration_B.Controls.Add(Me.lbl_Cold_Junction_Source_B)
        Me.GB_Configuration_B.Controls.Add(Me.CB_Cold_Junction_Source_B)
        Me.GB_Configuration_B.Controls.Add(Me.lbl_Cold_Junction_Temperature_B)
        Me.GB_Configuration_B.Controls.Add(Me.txt_Cold_Junction_Temperature_B)
        Me.GB_Configuration_B.Controls.Add(Me.lbl_Integration_Speed_B)
        Me.GB_Configuration_B.Controls.Add(Me.CB_Integration_Speed_B)
        Me.GB_Configuration_B.Controls.Add(Me.lbl_ConversionSpeed_B)
        Me.GB_Configuration_B.Controls.Add(Me.lbl_Offset_B)
        Me.GB_Configuration_B.Controls.Add(Me.txt_Offset_B)
        Me.GB_Configuration_B.Controls.Add(Me.Label7)
        Me.GB_Configuration_B.Controls.Add(Me.txt_Mult_B)
        Me.GB_Configuration_B.Location = New System.Drawing.Point(392, 25)
        Me.GB_Configuration_B.Name = "GB_Configuration_B"
        Me.GB_Configuration_B.Size = New System.Drawing.Size(342, 340)
        Me.GB_Configuration_B.Text = "Input 2"
        'lbl_Tag_ChannelII_1
        Me.lbl_Tag_ChannelII_1.Location = New System.Drawing.Point(8, 23)
        Me.lbl_Tag_ChannelII_1.Name = "lbl_Tag_ChannelII_1"
        Me.lbl_Tag_ChannelII_1.Size = New System.Drawing.Size(160, 15)
        Me.lbl_Tag_ChannelII_1.Text = "Tag"
        'txt_Tag_ChannelII_1
        Me.txt_Tag_ChannelII_1.Location = New System.Drawing.Point(172, 20)
        Me.txt_Tag_ChannelII_1.MaxLength = 16
        Me.txt_Tag_ChannelII_1.Name = "txt_Tag_ChannelII_1"
        Me.txt_Tag_ChannelII_1.Size = New System.Drawing.Size(160, 20)
        'lbl_Sensor_Connection_B
        Me.lbl_Sensor_Connection_B.Location = New System.Drawing.Point(8, 49)
        Me.lbl_Sensor_Connection_B.Name = "lbl_Sensor_Connection_B"
        Me.lbl_Sensor_Connection_B.Size = New System.Drawing.Size(160, 15)
        Me.lbl_Sensor_Connection_B.Text = "Sensor Connection"
        'CB_Sensor_Connection_B_1
        Me.CB_Sensor_Connection_B_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_Sensor_Connection_B_1.Items.AddRange(New Object() {"TC", "RTD", "Voltage", "Resistance", "Potentiometer"})
        Me.CB_Sensor_Connection_B_1.Location = New System.Drawing.Point(172, 46)
        Me.CB_Sensor_Connection_B_1.Name = "CB_Sensor_Connection_B_1"
        Me.CB_Sensor_Connection_B_1.Size = New System.Drawing.Size(95, 21)
        'CB_Sensor_Connection_B_2
        Me.CB_Sensor_Connection_B_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_Sensor_Connection_B_2.Items.AddRange(New Object() {"2 Wires", "3 Wires", "4 Wires"})
        Me.CB_Sensor_Connection_B_2.Location = New System.Drawing.Point(271, 46)
        Me.CB_Sensor_Connection_B_2.Name = "CB_Sensor_Connection_B_2"
        Me.CB_Sensor_Connection_B_2.Size = New System.Drawing.Size(63, 21)
        'lbl_Sensor_Type_B
        Me.lbl_Sensor_Type_B.Location = New System.Drawing.Point(8, 75)
        Me.lbl_Sensor_Type_B.Name = "lbl_Sensor_Type_B"
        Me.lbl_Sensor_Type_B.Size = New System.Drawing.Size(160, 15)
        Me.lbl_Sensor_Type_B.Text = "Sensor Type"
        'Cb_Sensor_Type_B
        Me.Cb_Sensor_Type_B.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cb_Sensor_Type_B.DropDownWidth = 150
        Me.Cb_Sensor_Type_B.Items.AddRange(New Object() {"PT_50_385", "PT_100_385", "PT_200_385", "PT_300_385", "PT_400_385", "PT_500_385", "PT_1000_385", "PT_100_393", "PT_46_391", "PT_50_391", "PT_100_391", "PT_200_391", "PT_300_391", "PT_400_391", "PT_500_391", "NI_100_618", "NI_120_672", "CU_53_426", "CU_50_428", "CU_100_428", "CU_9035_427"})
        Me.Cb_Sensor_Type_B.Location = New System.Drawing.Point(172, 72)
        Me.Cb_Sensor_Type_B.Name = "Cb_Sensor_Type_B"
        Me.Cb_Sensor_Type_B.Size = New System.Drawing.Size(100, 21)
        'Btn_Custom_B
        Me.Btn_Custom_B.Location = New System.Drawing.Point(276, 71)
        Me.Btn_Custom_B.Name = "Btn_Custom_B"
        Me.Btn_Custom_B.Size = New System.Drawing.Size(58, 23)
        Me.Btn_Custom_B.Text = "Custom"
        'lbl_Input_Low_Out2
        Me.lbl_Input_Low_Out2.Location = New System.Drawing.Point(8, 101)
        Me.lbl_Input_Low_Out2.Name = "lbl_Input_Low_Out2"
        Me.lbl_Input_Low_Out2.Size = New System.Drawing.Size(160, 15)
        Me.lbl_Input_Low_Out2.Text = "Downscale (°C)"
        'Txt_Input_Low_Out2
        Me.Txt_Input_Low_Out2.Location = New System.Drawing.Point(172, 98)
        Me.Txt_Input_Low_Out2.Name = "Txt_Input_Low_Out2"
        Me.Txt_Input_Low_Out2.Size = New System.Drawing.Size(80, 20)
        'lbl_Input_High_Out2
        Me.lbl_Input_High_Out2.Location = New System.Drawing.Point(8, 127)
        Me.lbl_Input_High_Out2.Name = "lbl_Input_High_Out2"
        Me.lbl_Input_High_Out2.Size = New System.Drawing.Size(160, 15)
        Me.lbl_Input_High_Out2.Text = "Upscale (°C)"
        'Txt_Input_High_Out2
        Me.Txt_Input_High_Out2.Location = New System.Drawing.Point(172, 124)
        Me.Txt_Input_High_Out2.Name = "Txt_Input_High_Out2"
        Me.Txt_Input_High_Out2.Size = New System.Drawing.Size(80, 20)
        'lbl_Cold_Junction_Source_B
        Me.lbl_Cold_Junction_Source_B.Location = New System.Drawing.Point(8, 153)
        Me.lbl_Cold_Junction_Source_B.Name = "lbl_Cold_Junction_Source_B"
        Me.lbl_Cold_Junction_Source_B.Size = New System.Drawing.Size(160, 15)
        Me.lbl_Cold_Junction_Source_B.Text = "Cold Junction Source"
        'CB_Cold_Junction_Source_B
        Me.CB_Cold_Junction_Source_B.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_Cold_Junction_Source_B.Items.AddRange(New Object() {"Automatic", "Fixed"})
        Me.CB_Cold_Junction_Source_B.Location = New System.Drawing.Point(172, 150)
        Me.CB_Cold_Junction_Source_B.Name = "CB_Cold_Junction_Source_B"
        Me.CB_Cold_Junction_Source_B.Size = New System.Drawing.Size(120, 21)
        'lbl_Cold_Junction_Temperature_B
        Me.lbl_Cold_Junction_Temperature_B.Location = New System.Drawing.Point(8, 179)
        Me.lbl_Cold_Junction_Temperature_B.Name = "lbl_Cold_Junction_Temperature_B"
        Me.lbl_Cold_Junction_Temperature_B.Size = New System.Drawing.Size(160, 15)
        Me.lbl_Cold_Junction_Temperature_B.Text = "Cold Junction Reference (°C)"
        'txt_Cold_Junction_Temperature_B
        Me.txt_Cold_Junction_Temperature_B.Location = New System.Drawing.Point(172, 176)
        Me.txt_Cold_Junction_Temperature_B.Name = "txt_Cold_Junction_Temperature_B"
        Me.txt_Cold_Junction_Temperature_B.Size = New System.Drawing.Size(80, 20)
        'lbl_Integration_Speed_B
        Me.lbl_Integration_Speed_B.Location = New System.Drawing.Point(8, 205)
        Me.lbl_Integration_Speed_B.Name = "lbl_Integration_Speed_B"
        Me.lbl_Integration_Speed_B.Size = New System.Drawing.Size(160, 15)
        Me.lbl_Integration_Speed_B.Text = "Integration Speed"
        'CB_Integration_Speed_B
        Me.CB_Integration_Speed_B.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_Integration_Speed_B.Items.AddRange(New Object() {"slow", "fast"})
        Me.CB_Integration_Speed_B.Location = New System.Drawing.Point(172, 202)
        Me.CB_Integration_Speed_B.Name = "CB_Integration_Speed_B"
        Me.CB_Integration_Speed_B.Size = New System.Drawing.Size(80, 21)
        'lbl_ConversionSpeed_B
        Me.lbl_ConversionSpeed_B.Location = New System.Drawing.Point(8, 257)
        Me.lbl_ConversionSpeed_B.Name = "lbl_ConversionSpeed_B"
        Me.lbl_ConversionSpeed_B.Size = New System.Drawing.Size(320, 15)
        Me.lbl_ConversionSpeed_B.Text = ""
        'lbl_Offset_B
        Me.lbl_Offset_B.Location = New System.Drawing.Point(8, 283)
        Me.lbl_Offset_B.Name = "lbl_Offset_B"
        Me.lbl_Offset_B.Size = New System.Drawing.Size(160, 15)
        Me.lbl_Offset_B.Text = "Offset"
        'txt_Offset_B
        Me.txt_Offset_B.Location = New System.Drawing.Point(172, 280)
        Me.txt_Offset_B.Name = "txt_Offset_B"
        Me.txt_Offset_B.Size = New System.Drawing.Size(80, 20)
        'Label7
        Me.Label7.Location = New System.Drawing.Point(8, 309)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(160, 15)
        Me.Label7.Text = "Multiplier"
        'txt_Mult_B
        Me.txt_Mult_B.Location = New System.Drawing.Point(172, 306)
        Me.txt_Mult_B.Name = "txt_Mult_B"
        Me.txt_Mult_B.Size = New System.Drawing.Size(80, 20)
        'GB_Output1
        Me.GB_Output1.Controls.Add(Me.lbl_Otuput1_Functions)
        Me.GB_Output1.Controls.Add(Me.CB_Output1_Functions)
        Me.GB_Output1.Controls.Add(Me.lbl_Output1_Type)
        Me.GB_Output1.Controls.Add(Me.CB_Output1_Type)
        Me.GB_Output1.Controls.Add(Me.lbl_Output1_Low)
        Me.GB_Output1.Controls.Add(Me.txt_Output1_Low)
        Me.GB_Output1.Controls.Add(Me.lbl_Output1_High)
        Me.GB_Output1.Controls.Add(Me.txt_Output1_High)
        Me.GB_Output1.Controls.Add(Me.Label3)
        Me.GB_Output1.Controls.Add(Me.txt_UnderRange1)
        Me.GB_Output1.Controls.Add(Me.Label4)
        Me.GB_Output1.Controls.Add(Me.txt_OverRange1)
        Me.GB_Output1.Controls.Add(Me.lbl_Fault_Output_Value_Out1)
        Me.GB_Output1.Controls.Add(Me.txt_Fault_Output_Value_Out1)
        Me.GB_Output1.Controls.Add(Me.lbl_Fault_Configuration_Out1)
        Me.GB_Output1.Controls.Add(Me.FaultConfigurationOut11)
        Me.GB_Output1.Location = New System.Drawing.Point(229, 30)
        Me.GB_Output1.Name = "GB_Output1"
        Me.GB_Output1.Size = New System.Drawing.Size(330, 365)
        Me.GB_Output1.Text = "Output 1"
        'lbl_Otuput1_Functions
        Me.lbl_Otuput1_Functions.Location = New System.Drawing.Point(8, 23)
        Me.lbl_Otuput1_Functions.Name = "lbl_Otuput1_Functions"
        Me.lbl_Otuput1_Functions.Size = New System.Drawing.Size(150, 15)
        Me.lbl_Otuput1_Functions.Text = "Function"
        'CB_Output1_Functions
        Me.CB_Output1_Functions.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_Output1_Functions.Items.AddRange(New Object() {"Input 1", "Input 2", "Input 1 + Input 2", "Input 1 - Input 2", "Min(Input 1 ,  Input 2)", "Max(Input 1 ,  Input 2)"})
        Me.CB_Output1_Functions.Location = New System.Drawing.Point(160, 20)
        Me.CB_Output1_Functions.Name = "CB_Output1_Functions"
        Me.CB_Output1_Functions.Size = New System.Drawing.Size(162, 21)
        'lbl_Output1_Type
        Me.lbl_Output1_Type.Location = New System.Drawing.Point(8, 49)
        Me.lbl_Output1_Type.Name = "lbl_Output1_Type"
        Me.lbl_Output1_Type.Size = New System.Drawing.Size(150, 15)
        Me.lbl_Output1_Type.Text = "Type"
        'CB_Output1_Type
        Me.CB_Output1_Type.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_Output1_Type.Items.AddRange(New Object() {"4-20 mA Source", "0-20 mA Source", "Custom Source", "4-20 mA Sink", "0-20 mA Sink", "Custom Sink"})
        Me.CB_Output1_Type.Location = New System.Drawing.Point(160, 46)
        Me.CB_Output1_Type.Name = "CB_Output1_Type"
        Me.CB_Output1_Type.Size = New System.Drawing.Size(162, 21)
        'lbl_Output1_Low
        Me.lbl_Output1_Low.Location = New System.Drawing.Point(8, 75)
        Me.lbl_Output1_Low.Name = "lbl_Output1_Low"
        Me.lbl_Output1_Low.Size = New System.Drawing.Size(150, 15)
        Me.lbl_Output1_Low.Text = "Downscale (µA)"
        'txt_Output1_Low
        Me.txt_Output1_Low.Location = New System.Drawing.Point(160, 72)
        Me.txt_Output1_Low.Name = "txt_Output1_Low"
        Me.txt_Output1_Low.Size = New System.Drawing.Size(80, 20)
        'lbl_Output1_High
        Me.lbl_Output1_High.Location = New System.Drawing.Point(8, 101)
        Me.lbl_Output1_High.Name = "lbl_Output1_High"
        Me.lbl_Output1_High.Size = New System.Drawing.Size(150, 15)
        Me.lbl_Output1_High.Text = "Upscale (µA)"
        'txt_Output1_High
        Me.txt_Output1_High.Location = New System.Drawing.Point(160, 98)
        Me.txt_Output1_High.Name = "txt_Output1_High"
        Me.txt_Output1_High.Size = New System.Drawing.Size(80, 20)
        'Label3
        Me.Label3.Location = New System.Drawing.Point(8, 127)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(150, 15)
        Me.Label3.Text = "Under Range (µA)"
        'txt_UnderRange1
        Me.txt_UnderRange1.Location = New System.Drawing.Point(160, 124)
        Me.txt_UnderRange1.Name = "txt_UnderRange1"
        Me.txt_UnderRange1.Size = New System.Drawing.Size(80, 20)
        'Label4
        Me.Label4.Location = New System.Drawing.Point(8, 153)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(150, 15)
        Me.Label4.Text = "Over Range (µA)"
        'txt_OverRange1
        Me.txt_OverRange1.Location = New System.Drawing.Point(160, 150)
        Me.txt_OverRange1.Name = "txt_OverRange1"
        Me.txt_OverRange1.Size = New System.Drawing.Size(80, 20)
        'lbl_Fault_Output_Value_Out1
        Me.lbl_Fault_Output_Value_Out1.Location = New System.Drawing.Point(8, 179)
        Me.lbl_Fault_Output_Value_Out1.Name = "lbl_Fault_Output_Value_Out1"
        Me.lbl_Fault_Output_Value_Out1.Size = New System.Drawing.Size(150, 15)
        Me.lbl_Fault_Output_Value_Out1.Text = "Fault Output Value (µA)"
        'txt_Fault_Output_Value_Out1
        Me.txt_Fault_Output_Value_Out1.Location = New System.Drawing.Point(160, 176)
        Me.txt_Fault_Output_Value_Out1.Name = "txt_Fault_Output_Value_Out1"
        Me.txt_Fault_Output_Value_Out1.Size = New System.Drawing.Size(80, 20)
        'lbl_Fault_Configuration_Out1
        Me.lbl_Fault_Configuration_Out1.Location = New System.Drawing.Point(8, 205)
        Me.lbl_Fault_Configuration_Out1.Name = "lbl_Fault_Configuration_Out1"
        Me.lbl_Fault_Configuration_Out1.Size = New System.Drawing.Size(90, 15)
        Me.lbl_Fault_Configuration_Out1.Text = "Faults"
        'FaultConfigurationOut11
        Me.FaultConfigurationOut11.Location = New System.Drawing.Point(30, 222)
        Me.FaultConfigurationOut11.Name = "FaultConfigurationOut11"
        Me.FaultConfigurationOut11.Size = New System.Drawing.Size(280, 135)
        'GB_Output_2
        Me.GB_Output_2.Controls.Add(Me.lbl_Otuput2_Functions)
        Me.GB_Output_2.Controls.Add(Me.CB_Output2_Functions)
        Me.GB_Output_2.Controls.Add(Me.lbl_Output2_Type)
        Me.GB_Output_2.Controls.Add(Me.CB_Output2_Type)
        Me.GB_Output_2.Controls.Add(Me.lbl_Output2_Low)
        Me.GB_Output_2.Controls.Add(Me.txt_Output2_Low)
        Me.GB_Output_2.Controls.Add(Me.lbl_Output2_High)
        Me.GB_Output_2.Controls.Add(Me.txt_Output2_High)
        Me.GB_Output_2.Controls.Add(Me.Label5)
        Me.GB_Output_2.Controls.Add(Me.txt_UnderRange2)
        Me.GB_Output_2.Controls.Add(Me.Label6)
        Me.GB_Output_2.Controls.Add(Me.txt_OverRange2)
        Me.GB_Output_2.Controls.Add(Me.lbl_Fault_Output_Value_Out2)
        Me.GB_Output_2.Controls.Add(Me.txt_Fault_Output_Value_Out2)
        Me.GB_Output_2.Controls.Add(Me.lbl_Fault_Configuration_Out2)
        Me.GB_Output_2.Controls.Add(Me.FaultConfigurationOut21)
        Me.GB_Output_2.Location = New System.Drawing.Point(402, 30)
        Me.GB_Output_2.Name = "GB_Output_2"
        Me.GB_Output_2.Size = New System.Drawing.Size(330, 365)
        Me.GB_Output_2.Text = "Output 2"
        'lbl_Otuput2_Functions
        Me.lbl_Otuput2_Functions.Location = New System.Drawing.Point(8, 23)
        Me.lbl_Otuput2_Functions.Name = "lbl_Otuput2_Functions"
        Me.lbl_Otuput2_Functions.Size = New System.Drawing.Size(150, 15)
        Me.lbl_Otuput2_Functions.Text = "Function"
        'CB_Output2_Functions
        Me.CB_Output2_Functions.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_Output2_Functions.Items.AddRange(New Object() {"Input 1", "Input 2", "Input 1 + Input 2", "Input 1 - Input 2", "Min(Input 1 ,  Input 2)", "Max(Input 1 ,  Input 2)"})
        Me.CB_Output2_Functions.Location = New System.Drawing.Point(160, 20)
        Me.CB_Output2_Functions.Name = "CB_Output2_Functions"
        Me.CB_Output2_Functions.Size = New System.Drawing.Size(162, 21)
        'lbl_Output2_Type
        Me.lbl_Output2_Type.Location = New System.Drawing.Point(8, 49)
        Me.lbl_Output2_Type.Name = "lbl_Output2_Type"
        Me.lbl_Output2_Type.Size = New System.Drawing.Size(150, 15)
        Me.lbl_Output2_Type.Text = "Type"
        'CB_Output2_Type
        Me.CB_Output2_Type.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_Output2_Type.Items.AddRange(New Object() {"4-20 mA Source", "0-20 mA Source", "Custom Source", "4-20 mA Sink", "0-20 mA Sink", "Custom Sink"})
        Me.CB_Output2_Type.Location = New System.Drawing.Point(160, 46)
        Me.CB_Output2_Type.Name = "CB_Output2_Type"
        Me.CB_Output2_Type.Size = New System.Drawing.Size(162, 21)
        'lbl_Output2_Low
        Me.lbl_Output2_Low.Location = New System.Drawing.Point(8, 75)
        Me.lbl_Output2_Low.Name = "lbl_Output2_Low"
        Me.lbl_Output2_Low.Size = New System.Drawing.Size(150, 15)
        Me.lbl_Output2_Low.Text = "Downscale (µA)"
        'txt_Output2_Low
        Me.txt_Output2_Low.Location = New System.Drawing.Point(160, 72)
        Me.txt_Output2_Low.Name = "txt_Output2_Low"
        Me.txt_Output2_Low.Size = New System.Drawing.Size(80, 20)
        'lbl_Output2_High
        Me.lbl_Output2_High.Location = New System.Drawing.Point(8, 101)
        Me.lbl_Output2_High.Name = "lbl_Output2_High"
        Me.lbl_Output2_High.Size = New System.Drawing.Size(150, 15)
        Me.lbl_Output2_High.Text = "Upscale (µA)"
        'txt_Output2_High
        Me.txt_Output2_High.Location = New System.Drawing.Point(160, 98)
        Me.txt_Output2_High.Name = "txt_Output2_High"
        Me.txt_Output2_High.Size = New System.Drawing.Size(80, 20)
        'Label5
        Me.Label5.Location = New System.Drawing.Point(8, 127)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(150, 15)
        Me.Label5.Text = "Under Range (µA)"
        'txt_UnderRange2
        Me.txt_UnderRange2.Location = New System.Drawing.Point(160, 124)
        Me.txt_UnderRange2.Name = "txt_UnderRange2"
        Me.txt_UnderRange2.Size = New System.Drawing.Size(80, 20)
        'Label6
        Me.Label6.Location = New System.Drawing.Point(8, 153)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(150, 15)
        Me.Label6.Text = "Over Range (µA)"
        'txt_OverRange2
        Me.txt_OverRange2.Location = New System.Drawing.Point(160, 150)
        Me.txt_OverRange2.Name = "txt_OverRange2"
        Me.txt_OverRange2.Size = New System.Drawing.Size(80, 20)
        'lbl_Fault_Output_Value_Out2
        Me.lbl_Fault_Output_Value_Out2.Location = New System.Drawing.Point(8, 179)
        Me.lbl_Fault_Output_Value_Out2.Name = "lbl_Fault_Output_Value_Out2"
        Me.lbl_Fault_Output_Value_Out2.Size = New System.Drawing.Size(150, 15)
        Me.lbl_Fault_Output_Value_Out2.Text = "Fault Output Value (µA)"
        'txt_Fault_Output_Value_Out2
        Me.txt_Fault_Output_Value_Out2.Location = New System.Drawing.Point(160, 176)
        Me.txt_Fault_Output_Value_Out2.Name = "txt_Fault_Output_Value_Out2"
        Me.txt_Fault_Output_Value_Out2.Size = New System.Drawing.Size(80, 20)
        'lbl_Fault_Configuration_Out2
        Me.lbl_Fault_Configuration_Out2.Location = New System.Drawing.Point(8, 205)
        Me.lbl_Fault_Configuration_Out2.Name = "lbl_Fault_Configuration_Out2"
        Me.lbl_Fault_Configuration_Out2.Size = New System.Drawing.Size(90, 15)
        Me.lbl_Fault_Configuration_Out2.Text = "Faults"
        'FaultConfigurationOut21
        Me.FaultConfigurationOut21.Location = New System.Drawing.Point(30, 222)
        Me.FaultConfigurationOut21.Name = "FaultConfigurationOut21"
        Me.FaultConfigurationOut21.Size = New System.Drawing.Size(280, 135)
        'GB_Alarm_Out1
        Me.GB_Alarm_Out1.Controls.Add(Me.Label14)
        Me.GB_Alarm_Out1.Controls.Add(Me.CB_Alr1_Output1_Functions)
        Me.GB_Alarm_Out1.Controls.Add(Me.lbl_Type1)
        Me.GB_Alarm_Out1.Controls.Add(Me.CB_Alr_Type_1)
        Me.GB_Alarm_Out1.Controls.Add(Me.Label21)
        Me.GB_Alarm_Out1.Controls.Add(Me.CB_Alr_Fault_1)
        Me.GB_Alarm_Out1.Controls.Add(Me.lbl_AlarmCond_1)
        Me.GB_Alarm_Out1.Controls.Add(Me.CB_Alr_Condition_1)
        Me.GB_Alarm_Out1.Controls.Add(Me.lbl_Low_Thr1)
        Me.GB_Alarm_Out1.Controls.Add(Me.txt_LowThr_1)
        Me.GB_Alarm_Out1.Controls.Add(Me.lbl_High_Thr1)
        Me.GB_Alarm_Out1.Controls.Add(Me.txt_HighThr_1)
        Me.GB_Alarm_Out1.Controls.Add(Me.lbl_High_Hyst1)
        Me.GB_Alarm_Out1.Controls.Add(Me.txt_HighHyst_1)
        Me.GB_Alarm_Out1.Controls.Add(Me.lbl_Low_Hyst1)
        Me.GB_Alarm_Out1.Controls.Add(Me.txt_LowHyst_1)
        Me.GB_Alarm_Out1.Controls.Add(Me.lbl_OffDelay1)
        Me.GB_Alarm_Out1.Controls.Add(Me.txt_OffDelay_1)
        Me.GB_Alarm_Out1.Controls.Add(Me.lbl_OnDelay1)
        Me.GB_Alarm_Out1.Controls.Add(Me.txt_OnDelay_1)
        Me.GB_Alarm_Out1.Controls.Add(Me.AlarmFaultConfigurationOut11)
        Me.GB_Alarm_Out1.Location = New System.Drawing.Point(36, 5)
        Me.GB_Alarm_Out1.Name = "GB_Alarm_Out1"
        Me.GB_Alarm_Out1.Size = New System.Drawing.Size(290, 385)
        Me.GB_Alarm_Out1.Text = "Alarm A"
        'Label14
        Me.Label14.Location = New System.Drawing.Point(8, 23)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(125, 15)
        Me.Label14.Text = "Source"
        'CB_Alr1_Output1_Functions
        Me.CB_Alr1_Output1_Functions.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_Alr1_Output1_Functions.Items.AddRange(New Object() {"Input 1"})
        Me.CB_Alr1_Output1_Functions.Location = New System.Drawing.Point(132, 20)
        Me.CB_Alr1_Output1_Functions.Name = "CB_Alr1_Output1_Functions"
        Me.CB_Alr1_Output1_Functions.Size = New System.Drawing.Size(150, 21)
        'lbl_Type1
        Me.lbl_Type1.Location = New System.Drawing.Point(8, 49)
        Me.lbl_Type1.Name = "lbl_Type1"
        Me.lbl_Type1.Size = New System.Drawing.Size(125, 15)
        Me.lbl_Type1.Text = "Type"
        'CB_Alr_Type_1
        Me.CB_Alr_Type_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_Alr_Type_1.Items.AddRange(New Object() {"None", "Low", "High", "Window"})
        Me.CB_Alr_Type_1.Location = New System.Drawing.Point(132, 46)
        Me.CB_Alr_Type_1.Name = "CB_Alr_Type_1"
        Me.CB_Alr_Type_1.Size = New System.Drawing.Size(150, 21)
        'Label21
        Me.Label21.Location = New System.Drawing.Point(8, 75)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(125, 15)
        Me.Label21.Text = "In case of Fault"
        'CB_Alr_Fault_1
        Me.CB_Alr_Fault_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_Alr_Fault_1.Items.AddRange(New Object() {"Alarm Active", "Alarm Inactive"})
        Me.CB_Alr_Fault_1.Location = New System.Drawing.Point(132, 72)
        Me.CB_Alr_Fault_1.Name = "CB_Alr_Fault_1"
        Me.CB_Alr_Fault_1.Size = New System.Drawing.Size(150, 21)
        'lbl_AlarmCond_1
        Me.lbl_AlarmCond_1.Location = New System.Drawing.Point(8, 101)
        Me.lbl_AlarmCond_1.Name = "lbl_AlarmCond_1"
        Me.lbl_AlarmCond_1.Size = New System.Drawing.Size(125, 15)
        Me.lbl_AlarmCond_1.Text = "Condition"
        'CB_Alr_Condition_1
        Me.CB_Alr_Condition_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_Alr_Condition_1.Items.AddRange(New Object() {"Normally Energized", "Normally De-energized"})
        Me.CB_Alr_Condition_1.Location = New System.Drawing.Point(132, 98)
        Me.CB_Alr_Condition_1.Name = "CB_Alr_Condition_1"
        Me.CB_Alr_Condition_1.Size = New System.Drawing.Size(150, 21)
        'lbl_Low_Thr1
        Me.lbl_Low_Thr1.Location = New System.Drawing.Point(8, 127)
        Me.lbl_Low_Thr1.Name = "lbl_Low_Thr1"
        Me.lbl_Low_Thr1.Size = New System.Drawing.Size(125, 15)
        Me.lbl_Low_Thr1.Text = "Low Set (°C)"
        'txt_LowThr_1
        Me.txt_LowThr_1.Location = New System.Drawing.Point(132, 124)
        Me.txt_LowThr_1.Name = "txt_LowThr_1"
        Me.txt_LowThr_1.Size = New System.Drawing.Size(80, 20)
        'lbl_High_Thr1
        Me.lbl_High_Thr1.Location = New System.Drawing.Point(8, 153)
        Me.lbl_High_Thr1.Name = "lbl_High_Thr1"
        Me.lbl_High_Thr1.Size = New System.Drawing.Size(125, 15)
        Me.lbl_High_Thr1.Text = "High Set (°C)"
        'txt_HighThr_1
        Me.txt_HighThr_1.Location = New System.Drawing.Point(132, 150)
        Me.txt_HighThr_1.Name = "txt_HighThr_1"
        Me.txt_HighThr_1.Size = New System.Drawing.Size(80, 20)
        'lbl_High_Hyst1
        Me.lbl_High_Hyst1.Location = New System.Drawing.Point(8, 179)
        Me.lbl_High_Hyst1.Name = "lbl_High_Hyst1"
        Me.lbl_High_Hyst1.Size = New System.Drawing.Size(125, 15)
        Me.lbl_High_Hyst1.Text = "High Hysteresis (°C)"
        'txt_HighHyst_1
        Me.txt_HighHyst_1.Location = New System.Drawing.Point(132, 176)
        Me.txt_HighHyst_1.Name = "txt_HighHyst_1"
        Me.txt_HighHyst_1.Size = New System.Drawing.Size(80, 20)
        'lbl_Low_Hyst1
        Me.lbl_Low_Hyst1.Location = New System.Drawing.Point(8, 205)
        Me.lbl_Low_Hyst1.Name = "lbl_Low_Hyst1"
        Me.lbl_Low_Hyst1.Size = New System.Drawing.Size(125, 15)
        Me.lbl_Low_Hyst1.Text = "Low Hysteresis (°C)"
        'txt_LowHyst_1
        Me.txt_LowHyst_1.Location = New System.Drawing.Point(132, 202)
        Me.txt_LowHyst_1.Name = "txt_LowHyst_1"
        Me.txt_LowHyst_1.Size = New System.Drawing.Size(80, 20)
        'lbl_OffDelay1
        Me.lbl_OffDelay1.Location = New System.Drawing.Point(8, 231)
        Me.lbl_OffDelay1.Name = "lbl_OffDelay1"
        Me.lbl_OffDelay1.Size = New System.Drawing.Size(125, 15)
        Me.lbl_OffDelay1.Text = "Off Delay (s)"
        'txt_OffDelay_1
        Me.txt_OffDelay_1.Location = New System.Drawing.Point(132, 228)
        Me.txt_OffDelay_1.Name = "txt_OffDelay_1"
        Me.txt_OffDelay_1.Size = New System.Drawing.Size(80, 20)
        'lbl_OnDelay1
        Me.lbl_OnDelay1.Location = New System.Drawing.Point(8, 257)
        Me.lbl_OnDelay1.Name = "lbl_OnDelay1"
        Me.lbl_OnDelay1.Size = New System.Drawing.Size(125, 15)
        Me.lbl_OnDelay1.Text = "On Delay (s)"
        'txt_OnDelay_1
        Me.txt_OnDelay_1.Location = New System.Drawing.Point(132, 254)
        Me.txt_OnDelay_1.Name = "txt_OnDelay_1"
        Me.txt_OnDelay_1.Size = New System.Drawing.Size(80, 20)
        'AlarmFaultConfigurationOut11
        Me.AlarmFaultConfigurationOut11.Location = New System.Drawing.Point(15, 280)
        Me.AlarmFaultConfigurationOut11.Name = "AlarmFaultConfigurationOut11"
        Me.AlarmFaultConfigurationOut11.Size = New System.Drawing.Size(260, 100)
        'GB_Alarm_Out2
        Me.GB_Alarm_Out2.Controls.Add(Me.Label15)
        Me.GB_Alarm_Out2.Controls.Add(Me.CB_Alr2_Output2_Functions)
        Me.GB_Alarm_Out2.Controls.Add(Me.lbl_Type2)
        Me.GB_Alarm_Out2.Controls.Add(Me.CB_Alr_Type_2)
        Me.GB_Alarm_Out2.Controls.Add(Me.Label22)
        Me.GB_Alarm_Out2.Controls.Add(Me.CB_Alr_Fault_2)
        Me.GB_Alarm_Out2.Controls.Add(Me.lbl_AlarmCond_2)
        Me.GB_Alarm_Out2.Controls.Add(Me.CB_Alr_Condition_2)
        Me.GB_Alarm_Out2.Controls.Add(Me.lbl_Low_Thr2)
        Me.GB_Alarm_Out2.Controls.Add(Me.txt_LowThr_2)
        Me.GB_Alarm_Out2.Controls.Add(Me.lbl_High_Thr2)
        Me.GB_Alarm_Out2.Controls.Add(Me.txt_HighThr_2)
        Me.GB_Alarm_Out2.Controls.Add(Me.lbl_High_Hyst2)
        Me.GB_Alarm_Out2.Controls.Add(Me.txt_HighHyst_2)
        Me.GB_Alarm_Out2.Controls.Add(Me.lbl_Low_Hyst2)
        Me.GB_Alarm_Out2.Controls.Add(Me.txt_LowHyst_2)
        Me.GB_Alarm_Out2.Controls.Add(Me.lbl_OffDelay2)
        Me.GB_Alarm_Out2.Controls.Add(Me.txt_OffDelay_2)
        Me.GB_Alarm_Out2.Controls.Add(Me.lbl_OnDelay2)
        Me.GB_Alarm_Out2.Controls.Add(Me.txt_OnDelay_2)
        Me.GB_Alarm_Out2.Controls.Add(Me.AlarmFaultConfigurationOut21)
        Me.GB_Alarm_Out2.Location = New System.Drawing.Point(234, 5)
        Me.GB_Alarm_Out2.Name = "GB_Alarm_Out2"
        Me.GB_Alarm_Out2.Size = New System.Drawing.Size(290, 385)
        Me.GB_Alarm_Out2.Text = "Alarm B"
        'Label15
        Me.Label15.Location = New System.Drawing.Point(8, 23)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(125, 15)
        Me.Label15.Text = "Source"
        'CB_Alr2_Output2_Functions
        Me.CB_Alr2_Output2_Functions.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_Alr2_Output2_Functions.Items.AddRange(New Object() {"Input 1", "Input 2", "Input 1 + Input 2", "Input 1 - Input 2", "Min(Input 1 ,  Input 2)", "Max(Input 1 ,  Input 2)"})
        Me.CB_Alr2_Output2_Functions.Location = New System.Drawing.Point(132, 20)
        Me.CB_Alr2_Output2_Functions.Name = "CB_Alr2_Output2_Functions"
        Me.CB_Alr2_Output2_Functions.Size = New System.Drawing.Size(150, 21)
        'lbl_Type2
        Me.lbl_Type2.Location = New System.Drawing.Point(8, 49)
        Me.lbl_Type2.Name = "lbl_Type2"
        Me.lbl_Type2.Size = New System.Drawing.Size(125, 15)
        Me.lbl_Type2.Text = "Type"
        'CB_Alr_Type_2
        Me.CB_Alr_Type_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_Alr_Type_2.Items.AddRange(New Object() {"None", "Low", "High", "Window"})
        Me.CB_Alr_Type_2.Location = New System.Drawing.Point(132, 46)
        Me.CB_Alr_Type_2.Name = "CB_Alr_Type_2"
        Me.CB_Alr_Type_2.Size = New System.Drawing.Size(150, 21)
        'Label22
        Me.Label22.Location = New System.Drawing.Point(8, 75)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(125, 15)
        Me.Label22.Text = "In case of Fault"
        'CB_Alr_Fault_2
        Me.CB_Alr_Fault_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_Alr_Fault_2.Items.AddRange(New Object() {"Alarm Active", "Alarm Inactive"})
        Me.CB_Alr_Fault_2.Location = New System.Drawing.Point(132, 72)
        Me.CB_Alr_Fault_2.Name = "CB_Alr_Fault_2"
        Me.CB_Alr_Fault_2.Size = New System.Drawing.Size(150, 21)
        'lbl_AlarmCond_2
        Me.lbl_AlarmCond_2.Location = New System.Drawing.Point(8, 101)
        Me.lbl_AlarmCond_2.Name = "lbl_AlarmCond_2"
        Me.lbl_AlarmCond_2.Size = New System.Drawing.Size(125, 15)
        Me.lbl_AlarmCond_2.Text = "Condition"
        'CB_Alr_Condition_2
        Me.CB_Alr_Condition_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_Alr_Condition_2.Items.AddRange(New Object() {"Normally Energized", "Normally De-energized"})
        Me.CB_Alr_Condition_2.Location = New System.Drawing.Point(132, 98)
        Me.CB_Alr_Condition_2.Name = "CB_Alr_Condition_2"
        Me.CB_Alr_Condition_2.Size = New System.Drawing.Size(150, 21)
        'lbl_Low_Thr2
        Me.lbl_Low_Thr2.Location = New System.Drawing.Point(8, 127)
        Me.lbl_Low_Thr2.Name = "lbl_Low_Thr2"
        Me.lbl_Low_Thr2.Size = New System.Drawing.Size(125, 15)
        Me.lbl_Low_Thr2.Text = "Low Set (°C)"
        'txt_LowThr_2
        Me.txt_LowThr_2.Location = New System.Drawing.Point(132, 124)
        Me.txt_LowThr_2.Name = "txt_LowThr_2"
        Me.txt_LowThr_2.Size = New System.Drawing.Size(80, 20)
        'lbl_High_Thr2
        Me.lbl_High_Thr2.Location = New System.Drawing.Point(8, 153)
        Me.lbl_High_Thr2.Name = "lbl_High_Thr2"
        Me.lbl_High_Thr2.Size = New System.Drawing.Size(125, 15)
        Me.lbl_High_Thr2.Text = "High Set (°C)"
        'txt_HighThr_2
        Me.txt_HighThr_2.Location = New System.Drawing.Point(132, 150)
        Me.txt_HighThr_2.Name = "txt_HighThr_2"
        Me.txt_HighThr_2.Size = New System.Drawing.Size(80, 20)
        'lbl_High_Hyst2
        Me.lbl_High_Hyst2.Location = New System.Drawing.Point(8, 179)
        Me.lbl_High_Hyst2.Name = "lbl_High_Hyst2"
        Me.lbl_High_Hyst2.Size = New System.Drawing.Size(125, 15)
        Me.lbl_High_Hyst2.Text = "High Hysteresis (°C)"
        'txt_HighHyst_2
        Me.txt_HighHyst_2.Location = New System.Drawing.Point(132, 176)
        Me.txt_HighHyst_2.Name = "txt_HighHyst_2"
        Me.txt_HighHyst_2.Size = New System.Drawing.Size(80, 20)
        'lbl_Low_Hyst2
        Me.lbl_Low_Hyst2.Location = New System.Drawing.Point(8, 205)
        Me.lbl_Low_Hyst2.Name = "lbl_Low_Hyst2"
        Me.lbl_Low_Hyst2.Size = New System.Drawing.Size(125, 15)
        Me.lbl_Low_Hyst2.Text = "Low Hysteresis (°C)"
        'txt_LowHyst_2
        Me.txt_LowHyst_2.Location = New System.Drawing.Point(132, 202)
        Me.txt_LowHyst_2.Name = "txt_LowHyst_2"
        Me.txt_LowHyst_2.Size = New System.Drawing.Size(80, 20)
        'lbl_OffDelay2
        Me.lbl_OffDelay2.Location = New System.Drawing.Point(8, 231)
        Me.lbl_OffDelay2.Name = "lbl_OffDelay2"
        Me.lbl_OffDelay2.Size = New System.Drawing.Size(125, 15)
        Me.lbl_OffDelay2.Text = "Off Delay (s)"
        'txt_OffDelay_2
        Me.txt_OffDelay_2.Location = New System.Drawing.Point(132, 228)
        Me.txt_OffDelay_2.Name = "txt_OffDelay_2"
        Me.txt_OffDelay_2.Size = New System.Drawing.Size(80, 20)
        'lbl_OnDelay2
        Me.lbl_OnDelay2.Location = New System.Drawing.Point(8, 257)
        Me.lbl_OnDelay2.Name = "lbl_OnDelay2"
        Me.lbl_OnDelay2.Size = New System.Drawing.Size(125, 15)
        Me.lbl_OnDelay2.Text = "On Delay (s)"
        'txt_OnDelay_2
        Me.txt_OnDelay_2.Location = New System.Drawing.Point(132, 254)
        Me.txt_OnDelay_2.Name = "txt_OnDelay_2"
        Me.txt_OnDelay_2.Size = New System.Drawing.Size(80, 20)
        'AlarmFaultConfigurationOut21
        Me.AlarmFaultConfigurationOut21.Location = New System.Drawing.Point(15, 280)
        Me.AlarmFaultConfigurationOut21.Name = "AlarmFaultConfigurationOut21"
        Me.AlarmFaultConfigurationOut21.Size = New System.Drawing.Size(260, 100)
        'GB_Input_A
        Me.GB_Input_A.Controls.Add(Me.lbl_Sensor_Temperature_A)
        Me.GB_Input_A.Controls.Add(Me.txt_InfoMeasure_A)
        Me.GB_Input_A.Controls.Add(Me.lbl_Cold_Junction_Temperature_Measured_A)
        Me.GB_Input_A.Controls.Add(Me.txt_Cold_Junction_Temperature_Measured_A)
        Me.GB_Input_A.Controls.Add(Me.Label16)
        Me.GB_Input_A.Controls.Add(Me.Txt_TheoricalOutput_A)
        Me.GB_Input_A.Controls.Add(Me.GB_Faults_A)
        Me.GB_Input_A.Location = New System.Drawing.Point(178, 5)
        Me.GB_Input_A.Name = "GB_Input_A"
        Me.GB_Input_A.Size = New System.Drawing.Size(140, 248)
        Me.GB_Input_A.Text = "Input 1"
        'lbl_Sensor_Temperature_A
        Me.lbl_Sensor_Temperature_A.Location = New System.Drawing.Point(5, 16)
        Me.lbl_Sensor_Temperature_A.Name = "lbl_Sensor_Temperature_A"
        Me.lbl_Sensor_Temperature_A.Size = New System.Drawing.Size(132, 14)
        Me.lbl_Sensor_Temperature_A.Text = "Sensor Temperature (°C)"
        'txt_InfoMeasure_A
        Me.txt_InfoMeasure_A.Location = New System.Drawing.Point(5, 30)
        Me.txt_InfoMeasure_A.Name = "txt_InfoMeasure_A"
        Me.txt_InfoMeasure_A.ReadOnly = True
        Me.txt_InfoMeasure_A.Size = New System.Drawing.Size(90, 20)
        'lbl_Cold_Junction_Temperature_Measured_A
        Me.lbl_Cold_Junction_Temperature_Measured_A.Location = New System.Drawing.Point(5, 53)
        Me.lbl_Cold_Junction_Temperature_Measured_A.Name = "lbl_Cold_Junction_Temperature_Measured_A"
        Me.lbl_Cold_Junction_Temperature_Measured_A.Size = New System.Drawing.Size(132, 28)
        Me.lbl_Cold_Junction_Temperature_Measured_A.Text = "Cold Junction Temperature (°C)"
        'txt_Cold_Junction_Temperature_Measured_A
        Me.txt_Cold_Junction_Temperature_Measured_A.Location = New System.Drawing.Point(5, 81)
        Me.txt_Cold_Junction_Temperature_Measured_A.Name = "txt_Cold_Junction_Temperature_Measured_A"
        Me.txt_Cold_Junction_Temperature_Measured_A.ReadOnly = True
        Me.txt_Cold_Junction_Temperature_Measured_A.Size = New System.Drawing.Size(90, 20)
        'Label16
        Me.Label16.Location = New System.Drawing.Point(5, 104)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(132, 14)
        Me.Label16.Text = "Theoretical Output 1 (µA)"
        'Txt_TheoricalOutput_A
        Me.Txt_TheoricalOutput_A.Location = New System.Drawing.Point(5, 118)
        Me.Txt_TheoricalOutput_A.Name = "Txt_TheoricalOutput_A"
        Me.Txt_TheoricalOutput_A.ReadOnly = True
        Me.Txt_TheoricalOutput_A.Size = New System.Drawing.Size(90, 20)
        'GB_Faults_A
        Me.GB_Faults_A.Controls.Add(Me.CC_BurnoutA)
        Me.GB_Faults_A.Controls.Add(Me.lbl_Burnout_A)
        Me.GB_Faults_A.Controls.Add(Me.CC_InternalFaultA)
        Me.GB_Faults_A.Controls.Add(Me.lbl_Sensor_Fault_A)
        Me.GB_Faults_A.Controls.Add(Me.CC_SensOutOfRangeA)
        Me.GB_Faults_A.Controls.Add(Me.lbl_Sensor_Out_Of_Specs_A)
        Me.GB_Faults_A.Controls.Add(Me.CC_ModuleOutOfRange_A)
        Me.GB_Faults_A.Controls.Add(Me.lbl_ModOutOfRange_A)
        Me.GB_Faults_A.Controls.Add(Me.CC_OutSat_A)
        Me.GB_Faults_A.Controls.Add(Me.lbl_Out_1_Saturation)
        Me.GB_Faults_A.Location = New System.Drawing.Point(4, 142)
        Me.GB_Faults_A.Name = "GB_Faults_A"
        Me.GB_Faults_A.Size = New System.Drawing.Size(132, 100)
        Me.GB_Faults_A.Text = "Faults"
        'CC_BurnoutA
        Me.CC_BurnoutA.Location = New System.Drawing.Point(6, 16)
        Me.CC_BurnoutA.Name = "CC_BurnoutA"
        Me.CC_BurnoutA.Size = New System.Drawing.Size(10, 15)
        Me.CC_BurnoutA._BoxColors = New System.Drawing.Color() {System.Drawing.Color.White, System.Drawing.Color.Red}
        'lbl_Burnout_A
        Me.lbl_Burnout_A.Location = New System.Drawing.Point(18, 16)
        Me.lbl_Burnout_A.Name = "lbl_Burnout_A"
        Me.lbl_Burnout_A.Size = New System.Drawing.Size(110, 15)
        Me.lbl_Burnout_A.Text = "Burnout"
        'CC_InternalFaultA
        Me.CC_InternalFaultA.Location = New System.Drawing.Point(6, 32)
        Me.CC_InternalFaultA.Name = "CC_InternalFaultA"
        Me.CC_InternalFaultA.Size = New System.Drawing.Size(10, 15)
        Me.CC_InternalFaultA._BoxColors = New System.Drawing.Color() {System.Drawing.Color.White, System.Drawing.Color.Red}
        'lbl_Sensor_Fault_A
        Me.lbl_Sensor_Fault_A.Location = New System.Drawing.Point(18, 32)
        Me.lbl_Sensor_Fault_A.Name = "lbl_Sensor_Fault_A"
        Me.lbl_Sensor_Fault_A.Size = New System.Drawing.Size(110, 15)
        Me.lbl_Sensor_Fault_A.Text = "Internal Fault"
        'CC_SensOutOfRangeA
        Me.CC_SensOutOfRangeA.Location = New System.Drawing.Point(6, 48)
        Me.CC_SensOutOfRangeA.Name = "CC_SensOutOfRangeA"
        Me.CC_SensOutOfRangeA.Size = New System.Drawing.Size(10, 15)
        Me.CC_SensOutOfRangeA._BoxColors = New System.Drawing.Color() {System.Drawing.Color.White, System.Drawing.Color.Red}
        'lbl_Sensor_Out_Of_Specs_A
        Me.lbl_Sensor_Out_Of_Specs_A.Location = New System.Drawing.Point(18, 48)
        Me.lbl_Sensor_Out_Of_Specs_A.Name = "lbl_Sensor_Out_Of_Specs_A"
        Me.lbl_Sensor_Out_Of_Specs_A.Size = New System.Drawing.Size(110, 15)
        Me.lbl_Sensor_Out_Of_Specs_A.Text = "Sensor Out Of Range"
        'CC_ModuleOutOfRange_A
        Me.CC_ModuleOutOfRange_A.Location = New System.Drawing.Point(6, 64)
        Me.CC_ModuleOutOfRange_A.Name = "CC_ModuleOutOfRange_A"
        Me.CC_ModuleOutOfRange_A.Size = New System.Drawing.Size(10, 15)
        Me.CC_ModuleOutOfRange_A._BoxColors = New System.Drawing.Color() {System.Drawing.Color.White, System.Drawing.Color.Red}
        'lbl_ModOutOfRange_A
        Me.lbl_ModOutOfRange_A.Location = New System.Drawing.Point(18, 64)
        Me.lbl_ModOutOfRange_A.Name = "lbl_ModOutOfRange_A"
        Me.lbl_ModOutOfRange_A.Size = New System.Drawing.Size(110, 15)
        Me.lbl_ModOutOfRange_A.Text = "Module Out Of Range"
        'CC_OutSat_A
        Me.CC_OutSat_A.Location = New System.Drawing.Point(6, 80)
        Me.CC_OutSat_A.Name = "CC_OutSat_A"
        Me.CC_OutSat_A.Size = New System.Drawing.Size(10, 15)
        Me.CC_OutSat_A._BoxColors = New System.Drawing.Color() {System.Drawing.Color.White, System.Drawing.Color.Red}
        'lbl_Out_1_Saturation
        Me.lbl_Out_1_Saturation.Location = New System.Drawing.Point(18, 80)
        Me.lbl_Out_1_Saturation.Name = "lbl_Out_1_Saturation"
        Me.lbl_Out_1_Saturation.Size = New System.Drawing.Size(110, 15)
        Me.lbl_Out_1_Saturation.Text = "Output 1 Saturation"
        'GB_Input_B
        Me.GB_Input_B.Controls.Add(Me.lbl_Sensor_Temperature_B)
        Me.GB_Input_B.Controls.Add(Me.txt_InfoMeasure_B)
        Me.GB_Input_B.Controls.Add(Me.lbl_Cold_Junction_Temperature_Measured_B)
        Me.GB_Input_B.Controls.Add(Me.txt_Cold_Junction_Temperature_Measured_B)
        Me.GB_Input_B.Controls.Add(Me.Label19)
        Me.GB_Input_B.Controls.Add(Me.Txt_TheoricalOutput_B)
        Me.GB_Input_B.Controls.Add(Me.GB_Faults_B)
        Me.GB_Input_B.Controls.Add(Me.GB_AlarmStatus2)
        Me.GB_Input_B.Location = New System.Drawing.Point(150, 5)
        Me.GB_Input_B.Name = "GB_Input_B"
        Me.GB_Input_B.Size = New System.Drawing.Size(140, 288)
        Me.GB_Input_B.Text = "Input 2"
        'lbl_Sensor_Temperature_B
        Me.lbl_Sensor_Temperature_B.Location = New System.Drawing.Point(5, 16)
        Me.lbl_Sensor_Temperature_B.Name = "lbl_Sensor_Temperature_B"
        Me.lbl_Sensor_Temperature_B.Size = New System.Drawing.Size(132, 14)
        Me.lbl_Sensor_Temperature_B.Text = "Sensor Temperature (°C)"
        'txt_InfoMeasure_B
        Me.txt_InfoMeasure_B.Location = New System.Drawing.Point(5, 30)
        Me.txt_InfoMeasure_B.Name = "txt_InfoMeasure_B"
        Me.txt_InfoMeasure_B.ReadOnly = True
        Me.txt_InfoMeasure_B.Size = New System.Drawing.Size(90, 20)
        'lbl_Cold_Junction_Temperature_Measured_B
        Me.lbl_Cold_Junction_Temperature_Measured_B.Location = New System.Drawing.Point(5, 53)
        Me.lbl_Cold_Junction_Temperature_Measured_B.Name = "lbl_Cold_Junction_Temperature_Measured_B"
        Me.lbl_Cold_Junction_Temperature_Measured_B.Size = New System.Drawing.Size(132, 28)
        Me.lbl_Cold_Junction_Temperature_Measured_B.Text = "Cold Junction Temperature (°C)"
        'txt_Cold_Junction_Temperature_Measured_B
        Me.txt_Cold_Junction_Temperature_Measured_B.Location = New System.Drawing.Point(5, 81)
        Me.txt_Cold_Junction_Temperature_Measured_B.Name = "txt_Cold_Junction_Temperature_Measured_B"
        Me.txt_Cold_Junction_Temperature_Measured_B.ReadOnly = True
        Me.txt_Cold_Junction_Temperature_Measured_B.Size = New System.Drawing.Size(90, 20)
        'Label19
        Me.Label19.Location = New System.Drawing.Point(5, 104)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(132, 14)
        Me.Label19.Text = "Theoretical Output 2 (µA)"
        'Txt_TheoricalOutput_B
        Me.Txt_TheoricalOutput_B.Location = New System.Drawing.Point(5, 118)
        Me.Txt_TheoricalOutput_B.Name = "Txt_TheoricalOutput_B"
        Me.Txt_TheoricalOutput_B.ReadOnly = True
        Me.Txt_TheoricalOutput_B.Size = New System.Drawing.Size(90, 20)
        'GB_Faults_B
        Me.GB_Faults_B.Controls.Add(Me.CC_BurnoutB)
        Me.GB_Faults_B.Controls.Add(Me.lbl_Burnout_B)
        Me.GB_Faults_B.Controls.Add(Me.CC_InternalFaultB)
        Me.GB_Faults_B.Controls.Add(Me.lbl_Sensor_Fault_B)
        Me.GB_Faults_B.Controls.Add(Me.CC_SensOutOfRangeB)
        Me.GB_Faults_B.Controls.Add(Me.lbl_Sensor_Out_Of_Specs_B)
        Me.GB_Faults_B.Controls.Add(Me.CC_ModuleOutOfRange_B)
        Me.GB_Faults_B.Controls.Add(Me.lbl_ModOutOfRange_B)
        Me.GB_Faults_B.Controls.Add(Me.CC_OutSat_B)
        Me.GB_Faults_B.Controls.Add(Me.lbl_Out_2_Saturation)
        Me.GB_Faults_B.Location = New System.Drawing.Point(4, 142)
        Me.GB_Faults_B.Name = "GB_Faults_B"
        Me.GB_Faults_B.Size = New System.Drawing.Size(132, 100)
        Me.GB_Faults_B.Text = "Faults"
        'CC_BurnoutB
        Me.CC_BurnoutB.Location = New System.Drawing.Point(6, 16)
        Me.CC_BurnoutB.Name = "CC_BurnoutB"
        Me.CC_BurnoutB.Size = New System.Drawing.Size(10, 15)
        Me.CC_BurnoutB._BoxColors = New System.Drawing.Color() {System.Drawing.Color.White, System.Drawing.Color.Red}
        'lbl_Burnout_B
        Me.lbl_Burnout_B.Location = New System.Drawing.Point(18, 16)
        Me.lbl_Burnout_B.Name = "lbl_Burnout_B"
        Me.lbl_Burnout_B.Size = New System.Drawing.Size(110, 15)
        Me.lbl_Burnout_B.Text = "Burnout"
        'CC_InternalFaultB
        Me.CC_InternalFaultB.Location = New System.Drawing.Point(6, 32)
        Me.CC_InternalFaultB.Name = "CC_InternalFaultB"
        Me.CC_InternalFaultB.Size = New System.Drawing.Size(10, 15)
        Me.CC_InternalFaultB._BoxColors = New System.Drawing.Color() {System.Drawing.Color.White, System.Drawing.Color.Red}
        'lbl_Sensor_Fault_B
        Me.lbl_Sensor_Fault_B.Location = New System.Drawing.Point(18, 32)
        Me.lbl_Sensor_Fault_B.Name = "lbl_Sensor_Fault_B"
        Me.lbl_Sensor_Fault_B.Size = New System.Drawing.Size(110, 15)
        Me.lbl_Sensor_Fault_B.Text = "Internal Fault"
        'CC_SensOutOfRangeB
        Me.CC_SensOutOfRangeB.Location = New System.Drawing.Point(6, 48)
        Me.CC_SensOutOfRangeB.Name = "CC_SensOutOfRangeB"
        Me.CC_SensOutOfRangeB.Size = New System.Drawing.Size(10, 15)
        Me.CC_SensOutOfRangeB._BoxColors = New System.Drawing.Color() {System.Drawing.Color.White, System.Drawing.Color.Red}
        'lbl_Sensor_Out_Of_Specs_B
        Me.lbl_Sensor_Out_Of_Specs_B.Location = New System.Drawing.Point(18, 48)
        Me.lbl_Sensor_Out_Of_Specs_B.Name = "lbl_Sensor_Out_Of_Specs_B"
        Me.lbl_Sensor_Out_Of_Specs_B.Size = New System.Drawing.Size(110, 15)
        Me.lbl_Sensor_Out_Of_Specs_B.Text = "Sensor Out Of Range"
        'CC_ModuleOutOfRange_B
        Me.CC_ModuleOutOfRange_B.Location = New System.Drawing.Point(6, 64)
        Me.CC_ModuleOutOfRange_B.Name = "CC_ModuleOutOfRange_B"
        Me.CC_ModuleOutOfRange_B.Size = New System.Drawing.Size(10, 15)
        Me.CC_ModuleOutOfRange_B._BoxColors = New System.Drawing.Color() {System.Drawing.Color.White, System.Drawing.Color.Red}
        'lbl_ModOutOfRange_B
        Me.lbl_ModOutOfRange_B.Location = New System.Drawing.Point(18, 64)
        Me.lbl_ModOutOfRange_B.Name = "lbl_ModOutOfRange_B"
        Me.lbl_ModOutOfRange_B.Size = New System.Drawing.Size(110, 15)
        Me.lbl_ModOutOfRange_B.Text = "Module Out Of Range"
        'CC_OutSat_B
        Me.CC_OutSat_B.Location = New System.Drawing.Point(6, 80)
        Me.CC_OutSat_B.Name = "CC_OutSat_B"
        Me.CC_OutSat_B.Size = New System.Drawing.Size(10, 15)
        Me.CC_OutSat_B._BoxColors = New System.Drawing.Color() {System.Drawing.Color.White, System.Drawing.Color.Red}
        'lbl_Out_2_Saturation
        Me.lbl_Out_2_Saturation.Location = New System.Drawing.Point(18, 80)
        Me.lbl_Out_2_Saturation.Name = "lbl_Out_2_Saturation"
        Me.lbl_Out_2_Saturation.Size = New System.Drawing.Size(110, 15)
        Me.lbl_Out_2_Saturation.Text = "Output 2 Saturation"
        'GB_AlarmStatus2
        Me.GB_AlarmStatus2.Controls.Add(Me.CC_Alarm1_2)
        Me.GB_AlarmStatus2.Controls.Add(Me.lbl_Alarm1_2)
        Me.GB_AlarmStatus2.Location = New System.Drawing.Point(4, 244)
        Me.GB_AlarmStatus2.Name = "GB_AlarmStatus2"
        Me.GB_AlarmStatus2.Size = New System.Drawing.Size(132, 38)
        Me.GB_AlarmStatus2.Text = "Alarm Status"
        'CC_Alarm1_2
        Me.CC_Alarm1_2.Location = New System.Drawing.Point(6, 16)
        Me.CC_Alarm1_2.Name = "CC_Alarm1_2"
        Me.CC_Alarm1_2.Size = New System.Drawing.Size(10, 15)
        Me.CC_Alarm1_2._BoxColors = New System.Drawing.Color() {System.Drawing.Color.White, System.Drawing.Color.Red}
        'lbl_Alarm1_2
        Me.lbl_Alarm1_2.Location = New System.Drawing.Point(18, 16)
        Me.lbl_Alarm1_2.Name = "lbl_Alarm1_2"
        Me.lbl_Alarm1_2.Size = New System.Drawing.Size(110, 15)
        Me.lbl_Alarm1_2.Text = "Alarm B"
        'GB_AlarmStatus1
        Me.GB_AlarmStatus1.Controls.Add(Me.CC_Alarm1)
        Me.GB_AlarmStatus1.Controls.Add(Me.lbl_Alarm1)
        Me.GB_AlarmStatus1.Controls.Add(Me.CC_Alarm2)
        Me.GB_AlarmStatus1.Controls.Add(Me.lbl_Alarm2)
        Me.GB_AlarmStatus1.Controls.Add(Me.lbl_AlarmB)
        Me.GB_AlarmStatus1.Controls.Add(Me.lbl_MessageDisable)
        Me.GB_AlarmStatus1.Location = New System.Drawing.Point(323, 5)
        Me.GB_AlarmStatus1.Name = "GB_AlarmStatus1"
        Me.GB_AlarmStatus1.Size = New System.Drawing.Size(122, 80)
        Me.GB_AlarmStatus1.Text = "Alarm Status"
        'CC_Alarm1
        Me.CC_Alarm1.Location = New System.Drawing.Point(6, 18)
        Me.CC_Alarm1.Name = "CC_Alarm1"
        Me.CC_Alarm1.Size = New System.Drawing.Size(10, 15)
        Me.CC_Alarm1._BoxColors = New System.Drawing.Color() {System.Drawing.Color.White, System.Drawing.Color.Red}
        'lbl_Alarm1
        Me.lbl_Alarm1.Location = New System.Drawing.Point(18, 18)
        Me.lbl_Alarm1.Name = "lbl_Alarm1"
        Me.lbl_Alarm1.Size = New System.Drawing.Size(100, 15)
        Me.lbl_Alarm1.Text = "Alarm A"
        'CC_Alarm2
        Me.CC_Alarm2.Location = New System.Drawing.Point(6, 38)
        Me.CC_Alarm2.Name = "CC_Alarm2"
        Me.CC_Alarm2.Size = New System.Drawing.Size(10, 15)
        Me.CC_Alarm2._BoxColors = New System.Drawing.Color() {System.Drawing.Color.White, System.Drawing.Color.Red}
        'lbl_Alarm2
        Me.lbl_Alarm2.Location = New System.Drawing.Point(18, 38)
        Me.lbl_Alarm2.Name = "lbl_Alarm2"
        Me.lbl_Alarm2.Size = New System.Drawing.Size(100, 15)
        Me.lbl_Alarm2.Text = "Alarm B"
        'lbl_AlarmB
        Me.lbl_AlarmB.Location = New System.Drawing.Point(6, 58)
        Me.lbl_AlarmB.Name = "lbl_AlarmB"
        Me.lbl_AlarmB.Size = New System.Drawing.Size(50, 15)
        Me.lbl_AlarmB.Text = "Alarm B:"
        'lbl_MessageDisable
        Me.lbl_MessageDisable.Location = New System.Drawing.Point(56, 58)
        Me.lbl_MessageDisable.Name = "lbl_MessageDisable"
        Me.lbl_MessageDisable.Size = New System.Drawing.Size(62, 15)
        Me.lbl_MessageDisable.Text = "Disabled"
        'GB_Graph
        Me.GB_Graph.Controls.Add(Me.Label17)
        Me.GB_Graph.Controls.Add(Me.CBox_Ch1)
        Me.GB_Graph.Controls.Add(Me.CBox_Ch2)
        Me.GB_Graph.Controls.Add(Me.Label20)
        Me.GB_Graph.Controls.Add(Me.CBox_Out1)
        Me.GB_Graph.Controls.Add(Me.CBox_Out2)
        Me.GB_Graph.Location = New System.Drawing.Point(525, 5)
        Me.GB_Graph.Name = "GB_Graph"
        Me.GB_Graph.Size = New System.Drawing.Size(168, 80)
        Me.GB_Graph.Text = "Graph"
        'Label17
        Me.Label17.Location = New System.Drawing.Point(6, 22)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(50, 15)
        Me.Label17.Text = "Inputs"
        'CBox_Ch1
        Me.CBox_Ch1.Location = New System.Drawing.Point(56, 20)
        Me.CBox_Ch1.Name = "CBox_Ch1"
        Me.CBox_Ch1.Size = New System.Drawing.Size(52, 19)
        Me.CBox_Ch1.Text = "Ch1"
        'CBox_Ch2
        Me.CBox_Ch2.Location = New System.Drawing.Point(110, 20)
        Me.CBox_Ch2.Name = "CBox_Ch2"
        Me.CBox_Ch2.Size = New System.Drawing.Size(52, 19)
        Me.CBox_Ch2.Text = "Ch2"
        'Label20
        Me.Label20.Location = New System.Drawing.Point(6, 50)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(50, 15)
        Me.Label20.Text = "Outputs"
        'CBox_Out1
        Me.CBox_Out1.Location = New System.Drawing.Point(56, 48)
        Me.CBox_Out1.Name = "CBox_Out1"
        Me.CBox_Out1.Size = New System.Drawing.Size(52, 19)
        Me.CBox_Out1.Text = "Out1"
        'CBox_Out2
        Me.CBox_Out2.Location = New System.Drawing.Point(110, 48)
        Me.CBox_Out2.Name = "CBox_Out2"
        Me.CBox_Out2.Size = New System.Drawing.Size(52, 19)
        Me.CBox_Out2.Text = "Out2"
        'BT_TimerStart_5072
        Me.BT_TimerStart_5072.Location = New System.Drawing.Point(523, 105)
        Me.BT_TimerStart_5072.Name = "BT_TimerStart_5072"
        Me.BT_TimerStart_5072.Size = New System.Drawing.Size(100, 25)
        Me.BT_TimerStart_5072.Text = "Start"
        'Zg1
        Me.Zg1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Zg1.Name = "Zg1"
        Me.Zg1.Size = New System.Drawing.Size(756, 150)
        'GB_DataLogger
        Me.GB_DataLogger.Controls.Add(Me.Label10)
        Me.GB_DataLogger.Controls.Add(Me.CBox_Days)
        Me.GB_DataLogger.Controls.Add(Me.Label11)
        Me.GB_DataLogger.Controls.Add(Me.CBox_Hours)
        Me.GB_DataLogger.Controls.Add(Me.Label12)
        Me.GB_DataLogger.Controls.Add(Me.CBox_Min)
        Me.GB_DataLogger.Controls.Add(Me.Label13)
        Me.GB_DataLogger.Controls.Add(Me.CBox_ScanRate)
        Me.GB_DataLogger.Controls.Add(Me.Btn_Start)
        Me.GB_DataLogger.Location = New System.Drawing.Point(5, 3)
        Me.GB_DataLogger.Name = "GB_DataLogger"
        Me.GB_DataLogger.Size = New System.Drawing.Size(756, 52)
        Me.GB_DataLogger.Text = "Data Logger"
        'Label10
        Me.Label10.Location = New System.Drawing.Point(10, 23)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(36, 15)
        Me.Label10.Text = "Days"
        'CBox_Days
        Me.CBox_Days.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBox_Days.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7"})
        Me.CBox_Days.Location = New System.Drawing.Point(48, 20)
        Me.CBox_Days.Name = "CBox_Days"
        Me.CBox_Days.Size = New System.Drawing.Size(50, 21)
        'Label11
        Me.Label11.Location = New System.Drawing.Point(112, 23)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(40, 15)
        Me.Label11.Text = "Hours"
        'CBox_Hours
        Me.CBox_Hours.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBox_Hours.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23"})
        Me.CBox_Hours.Location = New System.Drawing.Point(154, 20)
        Me.CBox_Hours.Name = "CBox_Hours"
        Me.CBox_Hours.Size = New System.Drawing.Size(50, 21)
        'Label12
        Me.Label12.Location = New System.Drawing.Point(218, 23)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(50, 15)
        Me.Label12.Text = "Minutes"
        'CBox_Min
        Me.CBox_Min.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBox_Min.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59"})
        Me.CBox_Min.Location = New System.Drawing.Point(270, 20)
        Me.CBox_Min.Name = "CBox_Min"
        Me.CBox_Min.Size = New System.Drawing.Size(50, 21)
        'Label13
        Me.Label13.Location = New System.Drawing.Point(336, 23)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(84, 15)
        Me.Label13.Text = "Scan Rate (s)"
        'CBox_ScanRate
        Me.CBox_ScanRate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBox_ScanRate.Items.AddRange(New Object() {"1", "2", "5", "10", "30", "60"})
        Me.CBox_ScanRate.Location = New System.Drawing.Point(422, 20)
        Me.CBox_ScanRate.Name = "CBox_ScanRate"
        Me.CBox_ScanRate.Size = New System.Drawing.Size(50, 21)
        'Btn_Start
        Me.Btn_Start.Location = New System.Drawing.Point(660, 18)
        Me.Btn_Start.Name = "Btn_Start"
        Me.Btn_Start.Size = New System.Drawing.Size(85, 25)
        Me.Btn_Start.Text = "Start"
        'Dgv1
        Me.Dgv1.Location = New System.Drawing.Point(5, 60)
        Me.Dgv1.Name = "Dgv1"
        Me.Dgv1.AllowUserToAddRows = False
        Me.Dgv1.AllowUserToDeleteRows = False
        Me.Dgv1.ReadOnly = True
        Me.Dgv1.RowHeadersVisible = False
        Me.Dgv1.Columns.Add("Time", "Time[s]")
        Me.Dgv1.Columns.Add("Ch1", "Ch1")
        Me.Dgv1.Columns.Add("Ch2", "Ch2")
        Me.Dgv1.Columns.Add("Burnout_CH1", "Burnout(CH1)")
        Me.Dgv1.Columns.Add("SensOutOfRange_CH1", "SensOutOfRange(CH1)")
        Me.Dgv1.Columns.Add("InternalFault_CH1", "Internal Fault(CH1)")
        Me.Dgv1.Columns.Add("ModuleTemperatureOutOfRange_CH1", "ModuleTemperatureOutOfRange(CH1)")
        Me.Dgv1.Columns.Add("OutSaturation_CH1", "OutSaturation(CH1)")
        Me.Dgv1.Columns.Add("AlarmB", "AlarmB Status")
        Me.Dgv1.Columns.Add("Burnout_CH2", "Burnout(CH2)")
        Me.Dgv1.Columns.Add("SensOutOfRange_CH2", "SensOutOfRange(CH2)")
        Me.Dgv1.Columns.Add("InternalFault_CH2", "Internal Fault(CH2)")
        Me.Dgv1.Columns.Add("ModuleTemperatureOutOfRange_CH2", "ModuleTemperatureOutOfRange(CH2)")
        Me.Dgv1.Columns.Add("OutSaturation_CH2", "OutSaturation(CH2)")
        Me.Dgv1.Columns.Add("AlarmA", "AlarmA Status")
        Me.Dgv1.Size = New System.Drawing.Size(756, 350)
        'Btn_Clear
        Me.Btn_Clear.Location = New System.Drawing.Point(686, 416)
        Me.Btn_Clear.Name = "Btn_Clear"
        Me.Btn_Clear.Size = New System.Drawing.Size(75, 25)
        Me.Btn_Clear.Text = "Clear"
        'GB_Input_A_Debug
        Me.GB_Input_A_Debug.Controls.Add(Me.GB_Input_Debug_A)
        Me.GB_Input_A_Debug.Controls.Add(Me.GB_Input_Calibration_A)
        Me.GB_Input_A_Debug.Location = New System.Drawing.Point(5, 3)
        Me.GB_Input_A_Debug.Name = "GB_Input_A_Debug"
        Me.GB_Input_A_Debug.Size = New System.Drawing.Size(376, 436)
        Me.GB_Input_A_Debug.Text = "Input 1"
        'GB_Input_Debug_A
        Me.GB_Input_Debug_A.Controls.Add(Me.lbl_Measured_Value_A)
        Me.GB_Input_Debug_A.Controls.Add(Me.txt_Measured_Value_A)
        Me.GB_Input_Debug_A.Controls.Add(Me.lbl_µV_Measured_A)
        Me.GB_Input_Debug_A.Controls.Add(Me.lbl_mΩ_Measured_A)
        Me.GB_Input_Debug_A.Controls.Add(Me.lbl_Forced_Value_A)
        Me.GB_Input_Debug_A.Controls.Add(Me.txt_Forced_Value_A)
        Me.GB_Input_Debug_A.Controls.Add(Me.lbl_µV_Forced_A)
        Me.GB_Input_Debug_A.Controls.Add(Me.lbl_mΩ_Forced_A)
        Me.GB_Input_Debug_A.Controls.Add(Me.CBox_Input_A_Switch)
        Me.GB_Input_Debug_A.Controls.Add(Me.lbl_HeadCommErr)
        Me.GB_Input_Debug_A.Controls.Add(Me.txt_HeadCommErr_A)
        Me.GB_Input_Debug_A.Controls.Add(Me.Label23)
        Me.GB_Input_Debug_A.Controls.Add(Me.Txt_VirtualCurrent_DebugA)
        Me.GB_Input_Debug_A.Location = New System.Drawing.Point(6, 16)
        Me.GB_Input_Debug_A.Name = "GB_Input_Debug_A"
        Me.GB_Input_Debug_A.Size = New System.Drawing.Size(364, 128)
        Me.GB_Input_Debug_A.Text = "Debug"
        'lbl_Measured_Value_A
        Me.lbl_Measured_Value_A.Location = New System.Drawing.Point(8, 23)
        Me.lbl_Measured_Value_A.Name = "lbl_Measured_Value_A"
        Me.lbl_Measured_Value_A.Size = New System.Drawing.Size(110, 15)
        Me.lbl_Measured_Value_A.Text = "Measured Value"
        'txt_Measured_Value_A
        Me.txt_Measured_Value_A.Location = New System.Drawing.Point(120, 20)
        Me.txt_Measured_Value_A.Name = "txt_Measured_Value_A"
        Me.txt_Measured_Value_A.ReadOnly = True
        Me.txt_Measured_Value_A.Size = New System.Drawing.Size(80, 20)
        'lbl_µV_Measured_A
        Me.lbl_µV_Measured_A.Location = New System.Drawing.Point(204, 23)
        Me.lbl_µV_Measured_A.Name = "lbl_µV_Measured_A"
        Me.lbl_µV_Measured_A.Size = New System.Drawing.Size(24, 15)
        Me.lbl_µV_Measured_A.Text = "µV"
        'lbl_mΩ_Measured_A
        Me.lbl_mΩ_Measured_A.Location = New System.Drawing.Point(230, 23)
        Me.lbl_mΩ_Measured_A.Name = "lbl_mΩ_Measured_A"
        Me.lbl_mΩ_Measured_A.Size = New System.Drawing.Size(28, 15)
        Me.lbl_mΩ_Measured_A.Text = "mΩ"
        'lbl_Forced_Value_A
        Me.lbl_Forced_Value_A.Location = New System.Drawing.Point(8, 49)
        Me.lbl_Forced_Value_A.Name = "lbl_Forced_Value_A"
        Me.lbl_Forced_Value_A.Size = New System.Drawing.Size(110, 15)
        Me.lbl_Forced_Value_A.Text = "Forced Value"
        'txt_Forced_Value_A
        Me.txt_Forced_Value_A.Location = New System.Drawing.Point(120, 46)
        Me.txt_Forced_Value_A.Name = "txt_Forced_Value_A"
        Me.txt_Forced_Value_A.Size = New System.Drawing.Size(80, 20)
        'lbl_µV_Forced_A
        Me.lbl_µV_Forced_A.Location = New System.Drawing.Point(204, 49)
        Me.lbl_µV_Forced_A.Name = "lbl_µV_Forced_A"
        Me.lbl_µV_Forced_A.Size = New System.Drawing.Size(24, 15)
        Me.lbl_µV_Forced_A.Text = "µV"
        'lbl_mΩ_Forced_A
        Me.lbl_mΩ_Forced_A.Location = New System.Drawing.Point(230, 49)
        Me.lbl_mΩ_Forced_A.Name = "lbl_mΩ_Forced_A"
        Me.lbl_mΩ_Forced_A.Size = New System.Drawing.Size(28, 15)
        Me.lbl_mΩ_Forced_A.Text = "mΩ"
        'CBox_Input_A_Switch
        Me.CBox_Input_A_Switch.Location = New System.Drawing.Point(264, 46)
        Me.CBox_Input_A_Switch.Name = "CBox_Input_A_Switch"
        Me.CBox_Input_A_Switch.Size = New System.Drawing.Size(95, 20)
        Me.CBox_Input_A_Switch.Text = "Force Input"
        'lbl_HeadCommErr
        Me.lbl_HeadCommErr.Location = New System.Drawing.Point(8, 75)
        Me.lbl_HeadCommErr.Name = "lbl_HeadCommErr"
        Me.lbl_HeadCommErr.Size = New System.Drawing.Size(110, 15)
        Me.lbl_HeadCommErr.Text = "Head Comm. Errors"
        'txt_HeadCommErr_A
        Me.txt_HeadCommErr_A.Location = New System.Drawing.Point(120, 72)
        Me.txt_HeadCommErr_A.Name = "txt_HeadCommErr_A"
        Me.txt_HeadCommErr_A.ReadOnly = True
        Me.txt_HeadCommErr_A.Size = New System.Drawing.Size(80, 20)
        'Label23
        Me.Label23.Location = New System.Drawing.Point(8, 101)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(110, 15)
        Me.Label23.Text = "Virtual Current (µA)"
        'Txt_VirtualCurrent_DebugA
        Me.Txt_VirtualCurrent_DebugA.Location = New System.Drawing.Point(120, 98)
        Me.Txt_VirtualCurrent_DebugA.Name = "Txt_VirtualCurrent_DebugA"
        Me.Txt_VirtualCurrent_DebugA.ReadOnly = True
        Me.Txt_VirtualCurrent_DebugA.Size = New System.Drawing.Size(80, 20)
        'GB_Input_Calibration_A
        Me.GB_Input_Calibration_A.Controls.Add(Me.CB_AutoCalSensor_A)
        Me.GB_Input_Calibration_A.Controls.Add(Me.Btn_Start_AutoCal_A)
        Me.GB_Input_Calibration_A.Controls.Add(Me.GB_Tc_A)
        Me.GB_Input_Calibration_A.Controls.Add(Me.GB_RTD_A)
        Me.GB_Input_Calibration_A.Controls.Add(Me.GB_RTD_Extended_A)
        Me.GB_Input_Calibration_A.Location = New System.Drawing.Point(6, 148)
        Me.GB_Input_Calibration_A.Name = "GB_Input_Calibration_A"
        Me.GB_Input_Calibration_A.Size = New System.Drawing.Size(364, 282)
        Me.GB_Input_Calibration_A.Text = "Calibration"
        'CB_AutoCalSensor_A
        Me.CB_AutoCalSensor_A.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_AutoCalSensor_A.Items.AddRange(New Object() {"TC", "RTD", "Potentiometer"})
        Me.CB_AutoCalSensor_A.Location = New System.Drawing.Point(8, 20)
        Me.CB_AutoCalSensor_A.Name = "CB_AutoCalSensor_A"
        Me.CB_AutoCalSensor_A.Size = New System.Drawing.Size(110, 21)
        Me.CB_AutoCalSensor_A.SelectedIndex = 0
        'Btn_Start_AutoCal_A
        Me.Btn_Start_AutoCal_A.Location = New System.Drawing.Point(124, 19)
        Me.Btn_Start_AutoCal_A.Name = "Btn_Start_AutoCal_A"
        Me.Btn_Start_AutoCal_A.Size = New System.Drawing.Size(100, 23)
        Me.Btn_Start_AutoCal_A.Text = "Start AutoCal"
        'GB_Tc_A
        Me.GB_Tc_A.Controls.Add(Me.lbl_Tc_Forced_Low_A)
        Me.GB_Tc_A.Controls.Add(Me.txt_Tc_Forced_Low_A)
        Me.GB_Tc_A.Controls.Add(Me.lbl_Tc_Meas_Low_A)
        Me.GB_Tc_A.Controls.Add(Me.txt_Tc_Meas_Low_A)
        Me.GB_Tc_A.Controls.Add(Me.lbl_Forced_High_tc_A)
        Me.GB_Tc_A.Controls.Add(Me.txt_Tc_Forced_High_A)
        Me.GB_Tc_A.Controls.Add(Me.lbl_Tc_Meas_High_A)
        Me.GB_Tc_A.Controls.Add(Me.txt_Tc_Meas_High_A)
        Me.GB_Tc_A.Location = New System.Drawing.Point(6, 48)
        Me.GB_Tc_A.Name = "GB_Tc_A"
        Me.GB_Tc_A.Size = New System.Drawing.Size(352, 72)
        Me.GB_Tc_A.Text = "TC (µV)"
        'lbl_Tc_Forced_Low_A
        Me.lbl_Tc_Forced_Low_A.Location = New System.Drawing.Point(6, 21)
        Me.lbl_Tc_Forced_Low_A.Name = "lbl_Tc_Forced_Low_A"
        Me.lbl_Tc_Forced_Low_A.Size = New System.Drawing.Size(70, 15)
        Me.lbl_Tc_Forced_Low_A.Text = "Forced Low"
        'txt_Tc_Forced_Low_A
        Me.txt_Tc_Forced_Low_A.Location = New System.Drawing.Point(80, 18)
        Me.txt_Tc_Forced_Low_A.Name = "txt_Tc_Forced_Low_A"
        Me.txt_Tc_Forced_Low_A.Size = New System.Drawing.Size(80, 20)
        'lbl_Tc_Meas_Low_A
        Me.lbl_Tc_Meas_Low_A.Location = New System.Drawing.Point(172, 21)
        Me.lbl_Tc_Meas_Low_A.Name = "lbl_Tc_Meas_Low_A"
        Me.lbl_Tc_Meas_Low_A.Size = New System.Drawing.Size(70, 15)
        Me.lbl_Tc_Meas_Low_A.Text = "Meas. Low"
        'txt_Tc_Meas_Low_A
        Me.txt_Tc_Meas_Low_A.Location = New System.Drawing.Point(246, 18)
        Me.txt_Tc_Meas_Low_A.Name = "txt_Tc_Meas_Low_A"
        Me.txt_Tc_Meas_Low_A.Size = New System.Drawing.Size(80, 20)
        'lbl_Forced_High_tc_A
        Me.lbl_Forced_High_tc_A.Location = New System.Drawing.Point(6, 47)
        Me.lbl_Forced_High_tc_A.Name = "lbl_Forced_High_tc_A"
        Me.lbl_Forced_High_tc_A.Size = New System.Drawing.Size(70, 15)
        Me.lbl_Forced_High_tc_A.Text = "Forced High"
        'txt_Tc_Forced_High_A
        Me.txt_Tc_Forced_High_A.Location = New System.Drawing.Point(80, 44)
        Me.txt_Tc_Forced_High_A.Name = "txt_Tc_Forced_High_A"
        Me.txt_Tc_Forced_High_A.Size = New System.Drawing.Size(80, 20)
        'lbl_Tc_Meas_High_A
        Me.lbl_Tc_Meas_High_A.Location = New System.Drawing.Point(172, 47)
        Me.lbl_Tc_Meas_High_A.Name = "lbl_Tc_Meas_High_A"
        Me.lbl_Tc_Meas_High_A.Size = New System.Drawing.Size(70, 15)
        Me.lbl_Tc_Meas_High_A.Text = "Meas. High"
        'txt_Tc_Meas_High_A
        Me.txt_Tc_Meas_High_A.Location = New System.Drawing.Point(246, 44)
        Me.txt_Tc_Meas_High_A.Name = "txt_Tc_Meas_High_A"
        Me.txt_Tc_Meas_High_A.Size = New System.Drawing.Size(80, 20)
        'GB_RTD_A
        Me.GB_RTD_A.Controls.Add(Me.lbl_Forced_Low_rtd_A)
        Me.GB_RTD_A.Controls.Add(Me.txt_Forced_Low_rtd_A)
        Me.GB_RTD_A.Controls.Add(Me.lbl_Measured_Low_rtd_A)
        Me.GB_RTD_A.Controls.Add(Me.txt_Measured_Low_rtd_A)
        Me.GB_RTD_A.Controls.Add(Me.lbl_Forced_High_Rtd_A)
        Me.GB_RTD_A.Controls.Add(Me.txt_Forced_High_Rtd_A)
        Me.GB_RTD_A.Controls.Add(Me.lbl_Measured_High_Rtd_A)
        Me.GB_RTD_A.Controls.Add(Me.txt_Measured_High_Rtd_A)
        Me.GB_RTD_A.Location = New System.Drawing.Point(6, 124)
        Me.GB_RTD_A.Name = "GB_RTD_A"
        Me.GB_RTD_A.Size = New System.Drawing.Size(352, 72)
        Me.GB_RTD_A.Text = "RTD (mΩ)"
        'lbl_Forced_Low_rtd_A
        Me.lbl_Forced_Low_rtd_A.Location = New System.Drawing.Point(6, 21)
        Me.lbl_Forced_Low_rtd_A.Name = "lbl_Forced_Low_rtd_A"
        Me.lbl_Forced_Low_rtd_A.Size = New System.Drawing.Size(70, 15)
        Me.lbl_Forced_Low_rtd_A.Text = "Forced Low"
        'txt_Forced_Low_rtd_A
        Me.txt_Forced_Low_rtd_A.Location = New System.Drawing.Point(80, 18)
        Me.txt_Forced_Low_rtd_A.Name = "txt_Forced_Low_rtd_A"
        Me.txt_Forced_Low_rtd_A.Size = New System.Drawing.Size(80, 20)
        'lbl_Measured_Low_rtd_A
        Me.lbl_Measured_Low_rtd_A.Location = New System.Drawing.Point(172, 21)
        Me.lbl_Measured_Low_rtd_A.Name = "lbl_Measured_Low_rtd_A"
        Me.lbl_Measured_Low_rtd_A.Size = New System.Drawing.Size(70, 15)
        Me.lbl_Measured_Low_rtd_A.Text = "Meas. Low"
        'txt_Measured_Low_rtd_A
        Me.txt_Measured_Low_rtd_A.Location = New System.Drawing.Point(246, 18)
        Me.txt_Measured_Low_rtd_A.Name = "txt_Measured_Low_rtd_A"
        Me.txt_Measured_Low_rtd_A.Size = New System.Drawing.Size(80, 20)
        'lbl_Forced_High_Rtd_A
        Me.lbl_Forced_High_Rtd_A.Location = New System.Drawing.Point(6, 47)
        Me.lbl_Forced_High_Rtd_A.Name = "lbl_Forced_High_Rtd_A"
        Me.lbl_Forced_High_Rtd_A.Size = New System.Drawing.Size(70, 15)
        Me.lbl_Forced_High_Rtd_A.Text = "Forced High"
        'txt_Forced_High_Rtd_A
        Me.txt_Forced_High_Rtd_A.Location = New System.Drawing.Point(80, 44)
        Me.txt_Forced_High_Rtd_A.Name = "txt_Forced_High_Rtd_A"
        Me.txt_Forced_High_Rtd_A.Size = New System.Drawing.Size(80, 20)
        'lbl_Measured_High_Rtd_A
        Me.lbl_Measured_High_Rtd_A.Location = New System.Drawing.Point(172, 47)
        Me.lbl_Measured_High_Rtd_A.Name = "lbl_Measured_High_Rtd_A"
        Me.lbl_Measured_High_Rtd_A.Size = New System.Drawing.Size(70, 15)
        Me.lbl_Measured_High_Rtd_A.Text = "Meas. High"
        'txt_Measured_High_Rtd_A
        Me.txt_Measured_High_Rtd_A.Location = New System.Drawing.Point(246, 44)
        Me.txt_Measured_High_Rtd_A.Name = "txt_Measured_High_Rtd_A"
        Me.txt_Measured_High_Rtd_A.Size = New System.Drawing.Size(80, 20)
        'GB_RTD_Extended_A
        Me.GB_RTD_Extended_A.Controls.Add(Me.lbl_Forced_Ext_Low_rtd_A)
        Me.GB_RTD_Extended_A.Controls.Add(Me.txt_Forced_Ext_Low_rtd_A)
        Me.GB_RTD_Extended_A.Controls.Add(Me.lbl_Measured_Ext_Low_rtd_A)
        Me.GB_RTD_Extended_A.Controls.Add(Me.txt_Measured_Ext_Low_rtd_A)
        Me.GB_RTD_Extended_A.Controls.Add(Me.lbl_Forced_Ext_High_Rtd_A)
        Me.GB_RTD_Extended_A.Controls.Add(Me.txt_Forced_Ext_High_Rtd_A)
        Me.GB_RTD_Extended_A.Controls.Add(Me.lbl_Measured_Ext_High_Rtd_A)
        Me.GB_RTD_Extended_A.Controls.Add(Me.txt_Measured_Ext_High_Rtd_A)
        Me.GB_RTD_Extended_A.Location = New System.Drawing.Point(6, 200)
        Me.GB_RTD_Extended_A.Name = "GB_RTD_Extended_A"
        Me.GB_RTD_Extended_A.Size = New System.Drawing.Size(352, 72)
        Me.GB_RTD_Extended_A.Text = "RTD Extended (mΩ)"
        'lbl_Forced_Ext_Low_rtd_A
        Me.lbl_Forced_Ext_Low_rtd_A.Location = New System.Drawing.Point(6, 21)
        Me.lbl_Forced_Ext_Low_rtd_A.Name = "lbl_Forced_Ext_Low_rtd_A"
        Me.lbl_Forced_Ext_Low_rtd_A.Size = New System.Drawing.Size(70, 15)
        Me.lbl_Forced_Ext_Low_rtd_A.Text = "Forced Low"
        'txt_Forced_Ext_Low_rtd_A
        Me.txt_Forced_Ext_Low_rtd_A.Location = New System.Drawing.Point(80, 18)
        Me.txt_Forced_Ext_Low_rtd_A.Name = "txt_Forced_Ext_Low_rtd_A"
        Me.txt_Forced_Ext_Low_rtd_A.Size = New System.Drawing.Size(80, 20)
        'lbl_Measured_Ext_Low_rtd_A
        Me.lbl_Measured_Ext_Low_rtd_A.Location = New System.Drawing.Point(172, 21)
        Me.lbl_Measured_Ext_Low_rtd_A.Name = "lbl_Measured_Ext_Low_rtd_A"
        Me.lbl_Measured_Ext_Low_rtd_A.Size = New System.Drawing.Size(70, 15)
        Me.lbl_Measured_Ext_Low_rtd_A.Text = "Meas. Low"
        'txt_Measured_Ext_Low_rtd_A
        Me.txt_Measured_Ext_Low_rtd_A.Location = New System.Drawing.Point(246, 18)
        Me.txt_Measured_Ext_Low_rtd_A.Name = "txt_Measured_Ext_Low_rtd_A"
        Me.txt_Measured_Ext_Low_rtd_A.Size = New System.Drawing.Size(80, 20)
        'lbl_Forced_Ext_High_Rtd_A
        Me.lbl_Forced_Ext_High_Rtd_A.Location = New System.Drawing.Point(6, 47)
        Me.lbl_Forced_Ext_High_Rtd_A.Name = "lbl_Forced_Ext_High_Rtd_A"
        Me.lbl_Forced_Ext_High_Rtd_A.Size = New System.Drawing.Size(70, 15)
        Me.lbl_Forced_Ext_High_Rtd_A.Text = "Forced High"
        'txt_Forced_Ext_High_Rtd_A
        Me.txt_Forced_Ext_High_Rtd_A.Location = New System.Drawing.Point(80, 44)
        Me.txt_Forced_Ext_High_Rtd_A.Name = "txt_Forced_Ext_High_Rtd_A"
        Me.txt_Forced_Ext_High_Rtd_A.Size = New System.Drawing.Size(80, 20)
        'lbl_Measured_Ext_High_Rtd_A
        Me.lbl_Measured_Ext_High_Rtd_A.Location = New System.Drawing.Point(172, 47)
        Me.lbl_Measured_Ext_High_Rtd_A.Name = "lbl_Measured_Ext_High_Rtd_A"
        Me.lbl_Measured_Ext_High_Rtd_A.Size = New System.Drawing.Size(70, 15)
        Me.lbl_Measured_Ext_High_Rtd_A.Text = "Meas. High"
        'txt_Measured_Ext_High_Rtd_A
        Me.txt_Measured_Ext_High_Rtd_A.Location = New System.Drawing.Point(246, 44)
        Me.txt_Measured_Ext_High_Rtd_A.Name = "txt_Measured_Ext_High_Rtd_A"
        Me.txt_Measured_Ext_High_Rtd_A.Size = New System.Drawing.Size(80, 20)
        'GB_Input_B_Debug
        Me.GB_Input_B_Debug.Controls.Add(Me.GB_Input_Debug_B)
        Me.GB_Input_B_Debug.Controls.Add(Me.GB_Input_Calibration_B)
        Me.GB_Input_B_Debug.Location = New System.Drawing.Point(387, 3)
        Me.GB_Input_B_Debug.Name = "GB_Input_B_Debug"
        Me.GB_Input_B_Debug.Size = New System.Drawing.Size(376, 436)
        Me.GB_Input_B_Debug.Text = "Input 2"
        'GB_Input_Debug_B
        Me.GB_Input_Debug_B.Controls.Add(Me.lbl_Measured_Value_B)
        Me.GB_Input_Debug_B.Controls.Add(Me.txt_Measured_Value_B)
        Me.GB_Input_Debug_B.Controls.Add(Me.lbl_µV_Measured_B)
        Me.GB_Input_Debug_B.Controls.Add(Me.lbl_mΩ_Measured_B)
        Me.GB_Input_Debug_B.Controls.Add(Me.lbl_Forced_Value_B)
        Me.GB_Input_Debug_B.Controls.Add(Me.txt_Forced_Value_B)
        Me.GB_Input_Debug_B.Controls.Add(Me.lbl_µV_Forced_B)
        Me.GB_Input_Debug_B.Controls.Add(Me.lbl_mΩ_Forced_B)
        Me.GB_Input_Debug_B.Controls.Add(Me.CBox_Input_B_Switch)
        Me.GB_Input_Debug_B.Controls.Add(Me.Label8)
        Me.GB_Input_Debug_B.Controls.Add(Me.txt_HeadCommErr_B)
        Me.GB_Input_Debug_B.Controls.Add(Me.Label24)
        Me.GB_Input_Debug_B.Controls.Add(Me.Txt_VirtualCurrent_DebugB)
        Me.GB_Input_Debug_B.Location = New System.Drawing.Point(6, 16)
        Me.GB_Input_Debug_B.Name = "GB_Input_Debug_B"
        Me.GB_Input_Debug_B.Size = New System.Drawing.Size(364, 128)
        Me.GB_Input_Debug_B.Text = "Debug"
        'lbl_Measured_Value_B
        Me.lbl_Measured_Value_B.Location = New System.Drawing.Point(8, 23)
        Me.lbl_Measured_Value_B.Name = "lbl_Measured_Value_B"
        Me.lbl_Measured_Value_B.Size = New System.Drawing.Size(110, 15)
        Me.lbl_Measured_Value_B.Text = "Measured Value"
        'txt_Measured_Value_B
        Me.txt_Measured_Value_B.Location = New System.Drawing.Point(120, 20)
        Me.txt_Measured_Value_B.Name = "txt_Measured_Value_B"
        Me.txt_Measured_Value_B.ReadOnly = True
        Me.txt_Measured_Value_B.Size = New System.Drawing.Size(80, 20)
        'lbl_µV_Measured_B
        Me.lbl_µV_Measured_B.Location = New System.Drawing.Point(204, 23)
        Me.lbl_µV_Measured_B.Name = "lbl_µV_Measured_B"
        Me.lbl_µV_Measured_B.Size = New System.Drawing.Size(24, 15)
        Me.lbl_µV_Measured_B.Text = "µV"
        'lbl_mΩ_Measured_B
        Me.lbl_mΩ_Measured_B.Location = New System.Drawing.Point(230, 23)
        Me.lbl_mΩ_Measured_B.Name = "lbl_mΩ_Measured_B"
        Me.lbl_mΩ_Measured_B.Size = New System.Drawing.Size(28, 15)
        Me.lbl_mΩ_Measured_B.Text = "mΩ"
        'lbl_Forced_Value_B
        Me.lbl_Forced_Value_B.Location = New System.Drawing.Point(8, 49)
        Me.lbl_Forced_Value_B.Name = "lbl_Forced_Value_B"
        Me.lbl_Forced_Value_B.Size = New System.Drawing.Size(110, 15)
        Me.lbl_Forced_Value_B.Text = "Forced Value"
        'txt_Forced_Value_B
        Me.txt_Forced_Value_B.Location = New System.Drawing.Point(120, 46)
        Me.txt_Forced_Value_B.Name = "txt_Forced_Value_B"
        Me.txt_Forced_Value_B.Size = New System.Drawing.Size(80, 20)
        'lbl_µV_Forced_B
        Me.lbl_µV_Forced_B.Location = New System.Drawing.Point(204, 49)
        Me.lbl_µV_Forced_B.Name = "lbl_µV_Forced_B"
        Me.lbl_µV_Forced_B.Size = New System.Drawing.Size(24, 15)
        Me.lbl_µV_Forced_B.Text = "µV"
        'lbl_mΩ_Forced_B
        Me.lbl_mΩ_Forced_B.Location = New System.Drawing.Point(230, 49)
        Me.lbl_mΩ_Forced_B.Name = "lbl_mΩ_Forced_B"
        Me.lbl_mΩ_Forced_B.Size = New System.Drawing.Size(28, 15)
        Me.lbl_mΩ_Forced_B.Text = "mΩ"
        'CBox_Input_B_Switch
        Me.CBox_Input_B_Switch.Location = New System.Drawing.Point(264, 46)
        Me.CBox_Input_B_Switch.Name = "CBox_Input_B_Switch"
        Me.CBox_Input_B_Switch.Size = New System.Drawing.Size(95, 20)
        Me.CBox_Input_B_Switch.Text = "Force Input"
        'Label8
        Me.Label8.Location = New System.Drawing.Point(8, 75)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(110, 15)
        Me.Label8.Text = "Head Comm. Errors"
        'txt_HeadCommErr_B
        Me.txt_HeadCommErr_B.Location = New System.Drawing.Point(120, 72)
        Me.txt_HeadCommErr_B.Name = "txt_HeadCommErr_B"
        Me.txt_HeadCommErr_B.ReadOnly = True
        Me.txt_HeadCommErr_B.Size = New System.Drawing.Size(80, 20)
        'Label24
        Me.Label24.Location = New System.Drawing.Point(8, 101)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(110, 15)
        Me.Label24.Text = "Virtual Current (µA)"
        'Txt_VirtualCurrent_DebugB
        Me.Txt_VirtualCurrent_DebugB.Location = New System.Drawing.Point(120, 98)
        Me.Txt_VirtualCurrent_DebugB.Name = "Txt_VirtualCurrent_DebugB"
        Me.Txt_VirtualCurrent_DebugB.ReadOnly = True
        Me.Txt_VirtualCurrent_DebugB.Size = New System.Drawing.Size(80, 20)
        'GB_Input_Calibration_B
        Me.GB_Input_Calibration_B.Controls.Add(Me.CB_AutoCalSensor_B)
        Me.GB_Input_Calibration_B.Controls.Add(Me.Btn_Start_AutoCal_B)
        Me.GB_Input_Calibration_B.Controls.Add(Me.GB_Tc_B)
        Me.GB_Input_Calibration_B.Controls.Add(Me.GB_RTD_B)
        Me.GB_Input_Calibration_B.Controls.Add(Me.GB_RTD_Extended_B)
        Me.GB_Input_Calibration_B.Location = New System.Drawing.Point(6, 148)
        Me.GB_Input_Calibration_B.Name = "GB_Input_Calibration_B"
        Me.GB_Input_Calibration_B.Size = New System.Drawing.Size(364, 282)
        Me.GB_Input_Calibration_B.Text = "Calibration"
        'CB_AutoCalSensor_B
        Me.CB_AutoCalSensor_B.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_AutoCalSensor_B.Items.AddRange(New Object() {"TC", "RTD", "Potentiometer"})
        Me.CB_AutoCalSensor_B.Location = New System.Drawing.Point(8, 20)
        Me.CB_AutoCalSensor_B.Name = "CB_AutoCalSensor_B"
        Me.CB_AutoCalSensor_B.Size = New System.Drawing.Size(110, 21)
        Me.CB_AutoCalSensor_B.SelectedIndex = 0
        'Btn_Start_AutoCal_B
        Me.Btn_Start_AutoCal_B.Location = New System.Drawing.Point(124, 19)
        Me.Btn_Start_AutoCal_B.Name = "Btn_Start_AutoCal_B"
        Me.Btn_Start_AutoCal_B.Size = New System.Drawing.Size(100, 23)
        Me.Btn_Start_AutoCal_B.Text = "Start AutoCal"
        'GB_Tc_B
        Me.GB_Tc_B.Controls.Add(Me.lbl_Tc_Forced_Low_B)
        Me.GB_Tc_B.Controls.Add(Me.txt_Tc_Forced_Low_B)
        Me.GB_Tc_B.Controls.Add(Me.lbl_Tc_Meas_Low_B)
        Me.GB_Tc_B.Controls.Add(Me.txt_Tc_Meas_Low_B)
        Me.GB_Tc_B.Controls.Add(Me.lbl_Forced_High_tc_B)
        Me.GB_Tc_B.Controls.Add(Me.txt_Tc_Forced_High_B)
        Me.GB_Tc_B.Controls.Add(Me.lbl_Tc_Meas_High_B)
        Me.GB_Tc_B.Controls.Add(Me.txt_Tc_Meas_High_B)
        Me.GB_Tc_B.Location = New System.Drawing.Point(6, 48)
        Me.GB_Tc_B.Name = "GB_Tc_B"
        Me.GB_Tc_B.Size = New System.Drawing.Size(352, 72)
        Me.GB_Tc_B.Text = "TC (µV)"
        'lbl_Tc_Forced_Low_B
        Me.lbl_Tc_Forced_Low_B.Location = New System.Drawing.Point(6, 21)
        Me.lbl_Tc_Forced_Low_B.Name = "lbl_Tc_Forced_Low_B"
        Me.lbl_Tc_Forced_Low_B.Size = New System.Drawing.Size(70, 15)
        Me.lbl_Tc_Forced_Low_B.Text = "Forced Low"
        'txt_Tc_Forced_Low_B
        Me.txt_Tc_Forced_Low_B.Location = New System.Drawing.Point(80, 18)
        Me.txt_Tc_Forced_Low_B.Name = "txt_Tc_Forced_Low_B"
        Me.txt_Tc_Forced_Low_B.Size = New System.Drawing.Size(80, 20)
        'lbl_Tc_Meas_Low_B
        Me.lbl_Tc_Meas_Low_B.Location = New System.Drawing.Point(172, 21)
        Me.lbl_Tc_Meas_Low_B.Name = "lbl_Tc_Meas_Low_B"
        Me.lbl_Tc_Meas_Low_B.Size = New System.Drawing.Size(70, 15)
        Me.lbl_Tc_Meas_Low_B.Text = "Meas. Low"
        'txt_Tc_Meas_Low_B
        Me.txt_Tc_Meas_Low_B.Location = New System.Drawing.Point(246, 18)
        Me.txt_Tc_Meas_Low_B.Name = "txt_Tc_Meas_Low_B"
        Me.txt_Tc_Meas_Low_B.Size = New System.Drawing.Size(80, 20)
        'lbl_Forced_High_tc_B
        Me.lbl_Forced_High_tc_B.Location = New System.Drawing.Point(6, 47)
        Me.lbl_Forced_High_tc_B.Name = "lbl_Forced_High_tc_B"
        Me.lbl_Forced_High_tc_B.Size = New System.Drawing.Size(70, 15)
        Me.lbl_Forced_High_tc_B.Text = "Forced High"
        'txt_Tc_Forced_High_B
        Me.txt_Tc_Forced_High_B.Location = New System.Drawing.Point(80, 44)
        Me.txt_Tc_Forced_High_B.Name = "txt_Tc_Forced_High_B"
        Me.txt_Tc_Forced_High_B.Size = New System.Drawing.Size(80, 20)
        'lbl_Tc_Meas_High_B
        Me.lbl_Tc_Meas_High_B.Location = New System.Drawing.Point(172, 47)
        Me.lbl_Tc_Meas_High_B.Name = "lbl_Tc_Meas_High_B"
        Me.lbl_Tc_Meas_High_B.Size = New System.Drawing.Size(70, 15)
        Me.lbl_Tc_Meas_High_B.Text = "Meas. High"
        'txt_Tc_Meas_High_B
        Me.txt_Tc_Meas_High_B.Location = New System.Drawing.Point(246, 44)
        Me.txt_Tc_Meas_High_B.Name = "txt_Tc_Meas_High_B"
        Me.txt_Tc_Meas_High_B.Size = New System.Drawing.Size(80, 20)
        'GB_RTD_B
        Me.GB_RTD_B.Controls.Add(Me.lbl_Forced_Low_rtd_B)
        Me.GB_RTD_B.Controls.Add(Me.txt_Forced_Low_rtd_B)
        Me.GB_RTD_B.Controls.Add(Me.lbl_Measured_Low_rtd_B)
        Me.GB_RTD_B.Controls.Add(Me.txt_Measured_Low_rtd_B)
        Me.GB_RTD_B.Controls.Add(Me.lbl_Forced_High_Rtd_B)
        Me.GB_RTD_B.Controls.Add(Me.txt_Forced_High_Rtd_B)
        Me.GB_RTD_B.Controls.Add(Me.lbl_Measured_High_Rtd_B)
        Me.GB_RTD_B.Controls.Add(Me.txt_Measured_High_Rtd_B)
        Me.GB_RTD_B.Location = New System.Drawing.Point(6, 124)
        Me.GB_RTD_B.Name = "GB_RTD_B"
        Me.GB_RTD_B.Size = New System.Drawing.Size(352, 72)
        Me.GB_RTD_B.Text = "RTD (mΩ)"
        'lbl_Forced_Low_rtd_B
        Me.lbl_Forced_Low_rtd_B.Location = New System.Drawing.Point(6, 21)
        Me.lbl_Forced_Low_rtd_B.Name = "lbl_Forced_Low_rtd_B"
        Me.lbl_Forced_Low_rtd_B.Size = New System.Drawing.Size(70, 15)
        Me.lbl_Forced_Low_rtd_B.Text = "Forced Low"
        'txt_Forced_Low_rtd_B
        Me.txt_Forced_Low_rtd_B.Location = New System.Drawing.Point(80, 18)
        Me.txt_Forced_Low_rtd_B.Name = "txt_Forced_Low_rtd_B"
        Me.txt_Forced_Low_rtd_B.Size = New System.Drawing.Size(80, 20)
        'lbl_Measured_Low_rtd_B
        Me.lbl_Measured_Low_rtd_B.Location = New System.Drawing.Point(172, 21)
        Me.lbl_Measured_Low_rtd_B.Name = "lbl_Measured_Low_rtd_B"
        Me.lbl_Measured_Low_rtd_B.Size = New System.Drawing.Size(70, 15)
        Me.lbl_Measured_Low_rtd_B.Text = "Meas. Low"
        'txt_Measured_Low_rtd_B
        Me.txt_Measured_Low_rtd_B.Location = New System.Drawing.Point(246, 18)
        Me.txt_Measured_Low_rtd_B.Name = "txt_Measured_Low_rtd_B"
        Me.txt_Measured_Low_rtd_B.Size = New System.Drawing.Size(80, 20)
        'lbl_Forced_High_Rtd_B
        Me.lbl_Forced_High_Rtd_B.Location = New System.Drawing.Point(6, 47)
        Me.lbl_Forced_High_Rtd_B.Name = "lbl_Forced_High_Rtd_B"
        Me.lbl_Forced_High_Rtd_B.Size = New System.Drawing.Size(70, 15)
        Me.lbl_Forced_High_Rtd_B.Text = "Forced High"
        'txt_Forced_High_Rtd_B
        Me.txt_Forced_High_Rtd_B.Location = New System.Drawing.Point(80, 44)
        Me.txt_Forced_High_Rtd_B.Name = "txt_Forced_High_Rtd_B"
        Me.txt_Forced_High_Rtd_B.Size = New System.Drawing.Size(80, 20)
        'lbl_Measured_High_Rtd_B
        Me.lbl_Measured_High_Rtd_B.Location = New System.Drawing.Point(172, 47)
        Me.lbl_Measured_High_Rtd_B.Name = "lbl_Measured_High_Rtd_B"
        Me.lbl_Measured_High_Rtd_B.Size = New System.Drawing.Size(70, 15)
        Me.lbl_Measured_High_Rtd_B.Text = "Meas. High"
        'txt_Measured_High_Rtd_B
        Me.txt_Measured_High_Rtd_B.Location = New System.Drawing.Point(246, 44)
        Me.txt_Measured_High_Rtd_B.Name = "txt_Measured_High_Rtd_B"
        Me.txt_Measured_High_Rtd_B.Size = New System.Drawing.Size(80, 20)
        'GB_RTD_Extended_B
        Me.GB_RTD_Extended_B.Controls.Add(Me.lbl_Forced_Ext_Low_rtd_B)
        Me.GB_RTD_Extended_B.Controls.Add(Me.txt_Forced_Ext_Low_rtd_B)
        Me.GB_RTD_Extended_B.Controls.Add(Me.lbl_Measured_Ext_Low_rtd_B)
        Me.GB_RTD_Extended_B.Controls.Add(Me.txt_Measured_Ext_Low_rtd_B)
        Me.GB_RTD_Extended_B.Controls.Add(Me.lbl_Forced_Ext_High_Rtd_B)
        Me.GB_RTD_Extended_B.Controls.Add(Me.txt_Forced_Ext_High_Rtd_B)
        Me.GB_RTD_Extended_B.Controls.Add(Me.lbl_Measured_Ext_High_Rtd_B)
        Me.GB_RTD_Extended_B.Controls.Add(Me.txt_Measured_Ext_High_Rtd_B)
        Me.GB_RTD_Extended_B.Location = New System.Drawing.Point(6, 200)
        Me.GB_RTD_Extended_B.Name = "GB_RTD_Extended_B"
        Me.GB_RTD_Extended_B.Size = New System.Drawing.Size(352, 72)
        Me.GB_RTD_Extended_B.Text = "RTD Extended (mΩ)"
        'lbl_Forced_Ext_Low_rtd_B
        Me.lbl_Forced_Ext_Low_rtd_B.Location = New System.Drawing.Point(6, 21)
        Me.lbl_Forced_Ext_Low_rtd_B.Name = "lbl_Forced_Ext_Low_rtd_B"
        Me.lbl_Forced_Ext_Low_rtd_B.Size = New System.Drawing.Size(70, 15)
        Me.lbl_Forced_Ext_Low_rtd_B.Text = "Forced Low"
        'txt_Forced_Ext_Low_rtd_B
        Me.txt_Forced_Ext_Low_rtd_B.Location = New System.Drawing.Point(80, 18)
        Me.txt_Forced_Ext_Low_rtd_B.Name = "txt_Forced_Ext_Low_rtd_B"
        Me.txt_Forced_Ext_Low_rtd_B.Size = New System.Drawing.Size(80, 20)
        'lbl_Measured_Ext_Low_rtd_B
        Me.lbl_Measured_Ext_Low_rtd_B.Location = New System.Drawing.Point(172, 21)
        Me.lbl_Measured_Ext_Low_rtd_B.Name = "lbl_Measured_Ext_Low_rtd_B"
        Me.lbl_Measured_Ext_Low_rtd_B.Size = New System.Drawing.Size(70, 15)
        Me.lbl_Measured_Ext_Low_rtd_B.Text = "Meas. Low"
        'txt_Measured_Ext_Low_rtd_B
        Me.txt_Measured_Ext_Low_rtd_B.Location = New System.Drawing.Point(246, 18)
        Me.txt_Measured_Ext_Low_rtd_B.Name = "txt_Measured_Ext_Low_rtd_B"
        Me.txt_Measured_Ext_Low_rtd_B.Size = New System.Drawing.Size(80, 20)
        'lbl_Forced_Ext_High_Rtd_B
        Me.lbl_Forced_Ext_High_Rtd_B.Location = New System.Drawing.Point(6, 47)
        Me.lbl_Forced_Ext_High_Rtd_B.Name = "lbl_Forced_Ext_High_Rtd_B"
        Me.lbl_Forced_Ext_High_Rtd_B.Size = New System.Drawing.Size(70, 15)
        Me.lbl_Forced_Ext_High_Rtd_B.Text = "Forced High"
        'txt_Forced_Ext_High_Rtd_B
        Me.txt_Forced_Ext_High_Rtd_B.Location = New System.Drawing.Point(80, 44)
        Me.txt_Forced_Ext_High_Rtd_B.Name = "txt_Forced_Ext_High_Rtd_B"
        Me.txt_Forced_Ext_High_Rtd_B.Size = New System.Drawing.Size(80, 20)
        'lbl_Measured_Ext_High_Rtd_B
        Me.lbl_Measured_Ext_High_Rtd_B.Location = New System.Drawing.Point(172, 47)
        Me.lbl_Measured_Ext_High_Rtd_B.Name = "lbl_Measured_Ext_High_Rtd_B"
        Me.lbl_Measured_Ext_High_Rtd_B.Size = New System.Drawing.Size(70, 15)
        Me.lbl_Measured_Ext_High_Rtd_B.Text = "Meas. High"
        'txt_Measured_Ext_High_Rtd_B
        Me.txt_Measured_Ext_High_Rtd_B.Location = New System.Drawing.Point(246, 44)
        Me.txt_Measured_Ext_High_Rtd_B.Name = "txt_Measured_Ext_High_Rtd_B"
        Me.txt_Measured_Ext_High_Rtd_B.Size = New System.Drawing.Size(80, 20)
        'GB_OUT1_DEBUG_CAL
        Me.GB_OUT1_DEBUG_CAL.Controls.Add(Me.GB_Out_Debug_Out1)
        Me.GB_OUT1_DEBUG_CAL.Controls.Add(Me.Label1)
        Me.GB_OUT1_DEBUG_CAL.Controls.Add(Me.Txt_VirtualCurrentOut1)
        Me.GB_OUT1_DEBUG_CAL.Controls.Add(Me.GB_Out_Calibration_Out1)
        Me.GB_OUT1_DEBUG_CAL.Location = New System.Drawing.Point(5, 3)
        Me.GB_OUT1_DEBUG_CAL.Name = "GB_OUT1_DEBUG_CAL"
        Me.GB_OUT1_DEBUG_CAL.Size = New System.Drawing.Size(250, 302)
        Me.GB_OUT1_DEBUG_CAL.Text = "Output 1"
        'GB_Out_Debug_Out1
        Me.GB_Out_Debug_Out1.Controls.Add(Me.lbl_Forced_Value_Out1)
        Me.GB_Out_Debug_Out1.Controls.Add(Me.txt_Forced_Value_Out1)
        Me.GB_Out_Debug_Out1.Controls.Add(Me.CBox_Output_Switch_Out1)
        Me.GB_Out_Debug_Out1.Location = New System.Drawing.Point(6, 16)
        Me.GB_Out_Debug_Out1.Name = "GB_Out_Debug_Out1"
        Me.GB_Out_Debug_Out1.Size = New System.Drawing.Size(238, 74)
        Me.GB_Out_Debug_Out1.Text = "Debug"
        'lbl_Forced_Value_Out1
        Me.lbl_Forced_Value_Out1.Location = New System.Drawing.Point(8, 23)
        Me.lbl_Forced_Value_Out1.Name = "lbl_Forced_Value_Out1"
        Me.lbl_Forced_Value_Out1.Size = New System.Drawing.Size(110, 15)
        Me.lbl_Forced_Value_Out1.Text = "Forced Value (µA)"
        'txt_Forced_Value_Out1
        Me.txt_Forced_Value_Out1.Location = New System.Drawing.Point(120, 20)
        Me.txt_Forced_Value_Out1.Name = "txt_Forced_Value_Out1"
        Me.txt_Forced_Value_Out1.Size = New System.Drawing.Size(80, 20)
        'CBox_Output_Switch_Out1
        Me.CBox_Output_Switch_Out1.Location = New System.Drawing.Point(8, 46)
        Me.CBox_Output_Switch_Out1.Name = "CBox_Output_Switch_Out1"
        Me.CBox_Output_Switch_Out1.Size = New System.Drawing.Size(150, 20)
        Me.CBox_Output_Switch_Out1.Text = "Force Output"
        'Label1
        Me.Label1.Location = New System.Drawing.Point(8, 99)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(116, 15)
        Me.Label1.Text = "Virtual Current (µA)"
        'Txt_VirtualCurrentOut1
        Me.Txt_VirtualCurrentOut1.Location = New System.Drawing.Point(126, 96)
        Me.Txt_VirtualCurrentOut1.Name = "Txt_VirtualCurrentOut1"
        Me.Txt_VirtualCurrentOut1.ReadOnly = True
        Me.Txt_VirtualCurrentOut1.Size = New System.Drawing.Size(80, 20)
        'GB_Out_Calibration_Out1
        Me.GB_Out_Calibration_Out1.Controls.Add(Me.Btn_Start_AutoCal_Out1)
        Me.GB_Out_Calibration_Out1.Controls.Add(Me.GB_Out_Out1)
        Me.GB_Out_Calibration_Out1.Location = New System.Drawing.Point(6, 122)
        Me.GB_Out_Calibration_Out1.Name = "GB_Out_Calibration_Out1"
        Me.GB_Out_Calibration_Out1.Size = New System.Drawing.Size(238, 174)
        Me.GB_Out_Calibration_Out1.Text = "Calibration"
        'Btn_Start_AutoCal_Out1
        Me.Btn_Start_AutoCal_Out1.Location = New System.Drawing.Point(8, 18)
        Me.Btn_Start_AutoCal_Out1.Name = "Btn_Start_AutoCal_Out1"
        Me.Btn_Start_AutoCal_Out1.Size = New System.Drawing.Size(100, 23)
        Me.Btn_Start_AutoCal_Out1.Text = "Start AutoCal"
        'GB_Out_Out1
        Me.GB_Out_Out1.Controls.Add(Me.lbl_Out_Forced_Low_Out1)
        Me.GB_Out_Out1.Controls.Add(Me.txt_Forced_Low_Out_Out1)
        Me.GB_Out_Out1.Controls.Add(Me.lbl_Out_Meas_Low_Out1)
        Me.GB_Out_Out1.Controls.Add(Me.txt_Out_Meas_Low_Out1)
        Me.GB_Out_Out1.Controls.Add(Me.lbl_Forced_High_Out_Out1)
        Me.GB_Out_Out1.Controls.Add(Me.txt_Forced_High_Out_Out1)
        Me.GB_Out_Out1.Controls.Add(Me.lbl_Out_Meas_High_Out1)
        Me.GB_Out_Out1.Controls.Add(Me.txt_Out_Meas_High_Out1)
        Me.GB_Out_Out1.Location = New System.Drawing.Point(6, 46)
        Me.GB_Out_Out1.Name = "GB_Out_Out1"
        Me.GB_Out_Out1.Size = New System.Drawing.Size(226, 122)
        Me.GB_Out_Out1.Text = "Calibration Values (µA)"
        'lbl_Out_Forced_Low_Out1
        Me.lbl_Out_Forced_Low_Out1.Location = New System.Drawing.Point(8, 21)
        Me.lbl_Out_Forced_Low_Out1.Name = "lbl_Out_Forced_Low_Out1"
        Me.lbl_Out_Forced_Low_Out1.Size = New System.Drawing.Size(100, 15)
        Me.lbl_Out_Forced_Low_Out1.Text = "Forced Low"
        'txt_Forced_Low_Out_Out1
        Me.txt_Forced_Low_Out_Out1.Location = New System.Drawing.Point(110, 18)
        Me.txt_Forced_Low_Out_Out1.Name = "txt_Forced_Low_Out_Out1"
        Me.txt_Forced_Low_Out_Out1.Size = New System.Drawing.Size(80, 20)
        'lbl_Out_Meas_Low_Out1
        Me.lbl_Out_Meas_Low_Out1.Location = New System.Drawing.Point(8, 47)
        Me.lbl_Out_Meas_Low_Out1.Name = "lbl_Out_Meas_Low_Out1"
        Me.lbl_Out_Meas_Low_Out1.Size = New System.Drawing.Size(100, 15)
        Me.lbl_Out_Meas_Low_Out1.Text = "Measured Low"
        'txt_Out_Meas_Low_Out1
        Me.txt_Out_Meas_Low_Out1.Location = New System.Drawing.Point(110, 44)
        Me.txt_Out_Meas_Low_Out1.Name = "txt_Out_Meas_Low_Out1"
        Me.txt_Out_Meas_Low_Out1.Size = New System.Drawing.Size(80, 20)
        'lbl_Forced_High_Out_Out1
        Me.lbl_Forced_High_Out_Out1.Location = New System.Drawing.Point(8, 73)
        Me.lbl_Forced_High_Out_Out1.Name = "lbl_Forced_High_Out_Out1"
        Me.lbl_Forced_High_Out_Out1.Size = New System.Drawing.Size(100, 15)
        Me.lbl_Forced_High_Out_Out1.Text = "Forced High"
        'txt_Forced_High_Out_Out1
        Me.txt_Forced_High_Out_Out1.Location = New System.Drawing.Point(110, 70)
        Me.txt_Forced_High_Out_Out1.Name = "txt_Forced_High_Out_Out1"
        Me.txt_Forced_High_Out_Out1.Size = New System.Drawing.Size(80, 20)
        'lbl_Out_Meas_High_Out1
        Me.lbl_Out_Meas_High_Out1.Location = New System.Drawing.Point(8, 99)
        Me.lbl_Out_Meas_High_Out1.Name = "lbl_Out_Meas_High_Out1"
        Me.lbl_Out_Meas_High_Out1.Size = New System.Drawing.Size(100, 15)
        Me.lbl_Out_Meas_High_Out1.Text = "Measured High"
        'txt_Out_Meas_High_Out1
        Me.txt_Out_Meas_High_Out1.Location = New System.Drawing.Point(110, 96)
        Me.txt_Out_Meas_High_Out1.Name = "txt_Out_Meas_High_Out1"
        Me.txt_Out_Meas_High_Out1.Size = New System.Drawing.Size(80, 20)
        'GB_OUT2_DEBUG_CAL
        Me.GB_OUT2_DEBUG_CAL.Controls.Add(Me.GB_Out_Debug_Out2)
        Me.GB_OUT2_DEBUG_CAL.Controls.Add(Me.Label2)
        Me.GB_OUT2_DEBUG_CAL.Controls.Add(Me.Txt_VirtualCurrentOut2)
        Me.GB_OUT2_DEBUG_CAL.Controls.Add(Me.GB_Out_Calibration_Out2)
        Me.GB_OUT2_DEBUG_CAL.Location = New System.Drawing.Point(260, 3)
        Me.GB_OUT2_DEBUG_CAL.Name = "GB_OUT2_DEBUG_CAL"
        Me.GB_OUT2_DEBUG_CAL.Size = New System.Drawing.Size(250, 302)
        Me.GB_OUT2_DEBUG_CAL.Text = "Output 2"
        'GB_Out_Debug_Out2
        Me.GB_Out_Debug_Out2.Controls.Add(Me.lbl_Forced_Value_Out2)
        Me.GB_Out_Debug_Out2.Controls.Add(Me.txt_Forced_Value_Out2)
        Me.GB_Out_Debug_Out2.Controls.Add(Me.CBox_Output_Switch_Out2)
        Me.GB_Out_Debug_Out2.Location = New System.Drawing.Point(6, 16)
        Me.GB_Out_Debug_Out2.Name = "GB_Out_Debug_Out2"
        Me.GB_Out_Debug_Out2.Size = New System.Drawing.Size(238, 74)
        Me.GB_Out_Debug_Out2.Text = "Debug"
        'lbl_Forced_Value_Out2
        Me.lbl_Forced_Value_Out2.Location = New System.Drawing.Point(8, 23)
        Me.lbl_Forced_Value_Out2.Name = "lbl_Forced_Value_Out2"
        Me.lbl_Forced_Value_Out2.Size = New System.Drawing.Size(110, 15)
        Me.lbl_Forced_Value_Out2.Text = "Forced Value (µA)"
        'txt_Forced_Value_Out2
        Me.txt_Forced_Value_Out2.Location = New System.Drawing.Point(120, 20)
        Me.txt_Forced_Value_Out2.Name = "txt_Forced_Value_Out2"
        Me.txt_Forced_Value_Out2.Size = New System.Drawing.Size(80, 20)
        'CBox_Output_Switch_Out2
        Me.CBox_Output_Switch_Out2.Location = New System.Drawing.Point(8, 46)
        Me.CBox_Output_Switch_Out2.Name = "CBox_Output_Switch_Out2"
        Me.CBox_Output_Switch_Out2.Size = New System.Drawing.Size(150, 20)
        Me.CBox_Output_Switch_Out2.Text = "Force Output"
        'Label2
        Me.Label2.Location = New System.Drawing.Point(8, 99)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(116, 15)
        Me.Label2.Text = "Virtual Current (µA)"
        'Txt_VirtualCurrentOut2
        Me.Txt_VirtualCurrentOut2.Location = New System.Drawing.Point(126, 96)
        Me.Txt_VirtualCurrentOut2.Name = "Txt_VirtualCurrentOut2"
        Me.Txt_VirtualCurrentOut2.ReadOnly = True
        Me.Txt_VirtualCurrentOut2.Size = New System.Drawing.Size(80, 20)
        'GB_Out_Calibration_Out2
        Me.GB_Out_Calibration_Out2.Controls.Add(Me.Btn_Start_AutoCal_Out2)
        Me.GB_Out_Calibration_Out2.Controls.Add(Me.GB_Out_Out2)
        Me.GB_Out_Calibration_Out2.Location = New System.Drawing.Point(6, 122)
        Me.GB_Out_Calibration_Out2.Name = "GB_Out_Calibration_Out2"
        Me.GB_Out_Calibration_Out2.Size = New System.Drawing.Size(238, 174)
        Me.GB_Out_Calibration_Out2.Text = "Calibration"
        'Btn_Start_AutoCal_Out2
        Me.Btn_Start_AutoCal_Out2.Location = New System.Drawing.Point(8, 18)
        Me.Btn_Start_AutoCal_Out2.Name = "Btn_Start_AutoCal_Out2"
        Me.Btn_Start_AutoCal_Out2.Size = New System.Drawing.Size(100, 23)
        Me.Btn_Start_AutoCal_Out2.Text = "Start AutoCal"
        'GB_Out_Out2
        Me.GB_Out_Out2.Controls.Add(Me.lbl_Out_Forced_Low_Out2)
        Me.GB_Out_Out2.Controls.Add(Me.txt_Forced_Low_Out_Out2)
        Me.GB_Out_Out2.Controls.Add(Me.lbl_Out_Meas_Low_Out2)
        Me.GB_Out_Out2.Controls.Add(Me.txt_Out_Meas_Low_Out2)
        Me.GB_Out_Out2.Controls.Add(Me.lbl_Forced_High_Out_Out2)
        Me.GB_Out_Out2.Controls.Add(Me.txt_Forced_High_Out_Out2)
        Me.GB_Out_Out2.Controls.Add(Me.lbl_Out_Meas_High_Out2)
        Me.GB_Out_Out2.Controls.Add(Me.txt_Out_Meas_High_Out2)
        Me.GB_Out_Out2.Location = New System.Drawing.Point(6, 46)
        Me.GB_Out_Out2.Name = "GB_Out_Out2"
        Me.GB_Out_Out2.Size = New System.Drawing.Size(226, 122)
        Me.GB_Out_Out2.Text = "Calibration Values (µA)"
        'lbl_Out_Forced_Low_Out2
        Me.lbl_Out_Forced_Low_Out2.Location = New System.Drawing.Point(8, 21)
        Me.lbl_Out_Forced_Low_Out2.Name = "lbl_Out_Forced_Low_Out2"
        Me.lbl_Out_Forced_Low_Out2.Size = New System.Drawing.Size(100, 15)
        Me.lbl_Out_Forced_Low_Out2.Text = "Forced Low"
        'txt_Forced_Low_Out_Out2
        Me.txt_Forced_Low_Out_Out2.Location = New System.Drawing.Point(110, 18)
        Me.txt_Forced_Low_Out_Out2.Name = "txt_Forced_Low_Out_Out2"
        Me.txt_Forced_Low_Out_Out2.Size = New System.Drawing.Size(80, 20)
        'lbl_Out_Meas_Low_Out2
        Me.lbl_Out_Meas_Low_Out2.Location = New System.Drawing.Point(8, 47)
        Me.lbl_Out_Meas_Low_Out2.Name = "lbl_Out_Meas_Low_Out2"
        Me.lbl_Out_Meas_Low_Out2.Size = New System.Drawing.Size(100, 15)
        Me.lbl_Out_Meas_Low_Out2.Text = "Measured Low"
        'txt_Out_Meas_Low_Out2
        Me.txt_Out_Meas_Low_Out2.Location = New System.Drawing.Point(110, 44)
        Me.txt_Out_Meas_Low_Out2.Name = "txt_Out_Meas_Low_Out2"
        Me.txt_Out_Meas_Low_Out2.Size = New System.Drawing.Size(80, 20)
        'lbl_Forced_High_Out_Out2
        Me.lbl_Forced_High_Out_Out2.Location = New System.Drawing.Point(8, 73)
        Me.lbl_Forced_High_Out_Out2.Name = "lbl_Forced_High_Out_Out2"
        Me.lbl_Forced_High_Out_Out2.Size = New System.Drawing.Size(100, 15)
        Me.lbl_Forced_High_Out_Out2.Text = "Forced High"
        'txt_Forced_High_Out_Out2
        Me.txt_Forced_High_Out_Out2.Location = New System.Drawing.Point(110, 70)
        Me.txt_Forced_High_Out_Out2.Name = "txt_Forced_High_Out_Out2"
        Me.txt_Forced_High_Out_Out2.Size = New System.Drawing.Size(80, 20)
        'lbl_Out_Meas_High_Out2
        Me.lbl_Out_Meas_High_Out2.Location = New System.Drawing.Point(8, 99)
        Me.lbl_Out_Meas_High_Out2.Name = "lbl_Out_Meas_High_Out2"
        Me.lbl_Out_Meas_High_Out2.Size = New System.Drawing.Size(100, 15)
        Me.lbl_Out_Meas_High_Out2.Text = "Measured High"
        'txt_Out_Meas_High_Out2
        Me.txt_Out_Meas_High_Out2.Location = New System.Drawing.Point(110, 96)
        Me.txt_Out_Meas_High_Out2.Name = "txt_Out_Meas_High_Out2"
        Me.txt_Out_Meas_High_Out2.Size = New System.Drawing.Size(80, 20)
        'GB_LED_Relay
        Me.GB_LED_Relay.Controls.Add(Me.CC_Green_LED)
        Me.GB_LED_Relay.Controls.Add(Me.CC_Red_LED_1)
        Me.GB_LED_Relay.Controls.Add(Me.CC_Red_LED_2)
        Me.GB_LED_Relay.Controls.Add(Me.CC_Red_LED_3)
        Me.GB_LED_Relay.Controls.Add(Me.CBox_LedSwitch)
        Me.GB_LED_Relay.Controls.Add(Me.CBox_faultBus)
        Me.GB_LED_Relay.Controls.Add(Me.CBox_relaySwitch1)
        Me.GB_LED_Relay.Controls.Add(Me.CBox_relaySwitch2)
        Me.GB_LED_Relay.Location = New System.Drawing.Point(515, 3)
        Me.GB_LED_Relay.Name = "GB_LED_Relay"
        Me.GB_LED_Relay.Size = New System.Drawing.Size(248, 218)
        Me.GB_LED_Relay.Text = "LEDs and Relays"
        'CC_Green_LED
        Me.CC_Green_LED.Location = New System.Drawing.Point(8, 18)
        Me.CC_Green_LED.Name = "CC_Green_LED"
        Me.CC_Green_LED.Size = New System.Drawing.Size(230, 21)
        Me.CC_Green_LED._BoxColors = New System.Drawing.Color() {System.Drawing.Color.White, System.Drawing.Color.Lime}
        Me.CC_Green_LED._Text = "Green LED"
        'CC_Red_LED_1
        Me.CC_Red_LED_1.Location = New System.Drawing.Point(8, 42)
        Me.CC_Red_LED_1.Name = "CC_Red_LED_1"
        Me.CC_Red_LED_1.Size = New System.Drawing.Size(230, 21)
        Me.CC_Red_LED_1._BoxColors = New System.Drawing.Color() {System.Drawing.Color.White, System.Drawing.Color.Red}
        Me.CC_Red_LED_1._Text = "Red LED 1"
        'CC_Red_LED_2
        Me.CC_Red_LED_2.Location = New System.Drawing.Point(8, 66)
        Me.CC_Red_LED_2.Name = "CC_Red_LED_2"
        Me.CC_Red_LED_2.Size = New System.Drawing.Size(230, 21)
        Me.CC_Red_LED_2._BoxColors = New System.Drawing.Color() {System.Drawing.Color.White, System.Drawing.Color.Red}
        Me.CC_Red_LED_2._Text = "Red LED 2"
        'CC_Red_LED_3
        Me.CC_Red_LED_3.Location = New System.Drawing.Point(8, 90)
        Me.CC_Red_LED_3.Name = "CC_Red_LED_3"
        Me.CC_Red_LED_3.Size = New System.Drawing.Size(230, 21)
        Me.CC_Red_LED_3._BoxColors = New System.Drawing.Color() {System.Drawing.Color.White, System.Drawing.Color.Red}
        Me.CC_Red_LED_3._Text = "Red LED 3"
        'CBox_LedSwitch
        Me.CBox_LedSwitch.Location = New System.Drawing.Point(8, 116)
        Me.CBox_LedSwitch.Name = "CBox_LedSwitch"
        Me.CBox_LedSwitch.Size = New System.Drawing.Size(150, 20)
        Me.CBox_LedSwitch.Text = "LED Switch"
        'CBox_faultBus
        Me.CBox_faultBus.Location = New System.Drawing.Point(8, 140)
        Me.CBox_faultBus.Name = "CBox_faultBus"
        Me.CBox_faultBus.Size = New System.Drawing.Size(150, 20)
        Me.CBox_faultBus.Text = "Fault Bus"
        'CBox_relaySwitch1
        Me.CBox_relaySwitch1.Location = New System.Drawing.Point(8, 164)
        Me.CBox_relaySwitch1.Name = "CBox_relaySwitch1"
        Me.CBox_relaySwitch1.Size = New System.Drawing.Size(150, 20)
        Me.CBox_relaySwitch1.Text = "Relay 1"
        'CBox_relaySwitch2
        Me.CBox_relaySwitch2.Location = New System.Drawing.Point(8, 188)
        Me.CBox_relaySwitch2.Name = "CBox_relaySwitch2"
        Me.CBox_relaySwitch2.Size = New System.Drawing.Size(150, 20)
        Me.CBox_relaySwitch2.Text = "Relay 2"
        'GB_ModBus
        Me.GB_ModBus.Controls.Add(Me.lbl_ModBusErros)
        Me.GB_ModBus.Controls.Add(Me.Txt_ModBusErrors)
        Me.GB_ModBus.Controls.Add(Me.lbl_ModBusTest)
        Me.GB_ModBus.Controls.Add(Me.Txt_ModBusTest)
        Me.GB_ModBus.Location = New System.Drawing.Point(515, 226)
        Me.GB_ModBus.Name = "GB_ModBus"
        Me.GB_ModBus.Size = New System.Drawing.Size(248, 76)
        Me.GB_ModBus.Text = "ModBus"
        'lbl_ModBusErros
        Me.lbl_ModBusErros.Location = New System.Drawing.Point(8, 23)
        Me.lbl_ModBusErros.Name = "lbl_ModBusErros"
        Me.lbl_ModBusErros.Size = New System.Drawing.Size(110, 15)
        Me.lbl_ModBusErros.Text = "ModBus Errors"
        'Txt_ModBusErrors
        Me.Txt_ModBusErrors.Location = New System.Drawing.Point(124, 20)
        Me.Txt_ModBusErrors.Name = "Txt_ModBusErrors"
        Me.Txt_ModBusErrors.ReadOnly = True
        Me.Txt_ModBusErrors.Size = New System.Drawing.Size(110, 20)
        'lbl_ModBusTest
        Me.lbl_ModBusTest.Location = New System.Drawing.Point(8, 49)
        Me.lbl_ModBusTest.Name = "lbl_ModBusTest"
        Me.lbl_ModBusTest.Size = New System.Drawing.Size(110, 15)
        Me.lbl_ModBusTest.Text = "ModBus Test"
        'Txt_ModBusTest
        Me.Txt_ModBusTest.Location = New System.Drawing.Point(124, 46)
        Me.Txt_ModBusTest.Name = "Txt_ModBusTest"
        Me.Txt_ModBusTest.Size = New System.Drawing.Size(110, 20)
        'Label18
        Me.Label18.Location = New System.Drawing.Point(515, 310)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(248, 30)
        Me.Label18.Text = "Debug values are sent to the module with Write."
        'Pnl_5072
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "Pnl_5072"
        Me.Size = New System.Drawing.Size(780, 480)
        Me.GB_ModBus.ResumeLayout(False)
        Me.GB_LED_Relay.ResumeLayout(False)
        Me.GB_Out_Out2.ResumeLayout(False)
        Me.GB_Out_Calibration_Out2.ResumeLayout(False)
        Me.GB_Out_Debug_Out2.ResumeLayout(False)
        Me.GB_OUT2_DEBUG_CAL.ResumeLayout(False)
        Me.GB_Out_Out1.ResumeLayout(False)
        Me.GB_Out_Calibration_Out1.ResumeLayout(False)
        Me.GB_Out_Debug_Out1.ResumeLayout(False)
        Me.GB_OUT1_DEBUG_CAL.ResumeLayout(False)
        Me.GB_RTD_Extended_B.ResumeLayout(False)
        Me.GB_RTD_B.ResumeLayout(False)
        Me.GB_Tc_B.ResumeLayout(False)
        Me.GB_Input_Calibration_B.ResumeLayout(False)
        Me.GB_Input_Debug_B.ResumeLayout(False)
        Me.GB_Input_B_Debug.ResumeLayout(False)
        Me.GB_RTD_Extended_A.ResumeLayout(False)
        Me.GB_RTD_A.ResumeLayout(False)
        Me.GB_Tc_A.ResumeLayout(False)
        Me.GB_Input_Calibration_A.ResumeLayout(False)
        Me.GB_Input_Debug_A.ResumeLayout(False)
        Me.GB_Input_A_Debug.ResumeLayout(False)
        Me.GB_DataLogger.ResumeLayout(False)
        Me.GB_Graph.ResumeLayout(False)
        Me.GB_AlarmStatus1.ResumeLayout(False)
        Me.GB_AlarmStatus2.ResumeLayout(False)
        Me.GB_Faults_B.ResumeLayout(False)
        Me.GB_Input_B.ResumeLayout(False)
        Me.GB_Faults_A.ResumeLayout(False)
        Me.GB_Input_A.ResumeLayout(False)
        Me.GB_Alarm_Out2.ResumeLayout(False)
        Me.GB_Alarm_Out1.ResumeLayout(False)
        Me.GB_Output_2.ResumeLayout(False)
        Me.GB_Output1.ResumeLayout(False)
        Me.GB_Configuration_B.ResumeLayout(False)
        Me.GB_Configuration_A.ResumeLayout(False)
        Me.Tab_Alarms.ResumeLayout(False)
        Me.Tab_Outputs.ResumeLayout(False)
        Me.Tab_Inputs.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.Tab_Outputs_Debug.ResumeLayout(False)
        Me.Tab_Inputs_Debug.ResumeLayout(False)
        Me.Tab_Data_Logger.ResumeLayout(False)
        Me.Tab_Monitor.ResumeLayout(False)
        Me.Tab_Configuration.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        CType(Me.Dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents lbl_Forced_Low_rtd_B As System.Windows.Forms.Label
    Friend WithEvents GB_Tc_B As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Tc_Meas_High_B As System.Windows.Forms.Label
    Friend WithEvents txt_Tc_Meas_High_B As System.Windows.Forms.TextBox
    Friend WithEvents txt_Tc_Forced_High_B As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Tc_Meas_Low_B As System.Windows.Forms.Label
    Friend WithEvents txt_Tc_Meas_Low_B As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Forced_High_tc_B As System.Windows.Forms.Label
    Friend WithEvents txt_Tc_Forced_Low_B As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Tc_Forced_Low_B As System.Windows.Forms.Label
    Friend WithEvents GB_Input_A_Debug As System.Windows.Forms.GroupBox
    Friend WithEvents GB_Input_Calibration_A As System.Windows.Forms.GroupBox
    Friend WithEvents Btn_Start_AutoCal_A As System.Windows.Forms.Button
    Friend WithEvents CB_AutoCalSensor_A As System.Windows.Forms.ComboBox
    Friend WithEvents GB_RTD_Extended_A As System.Windows.Forms.GroupBox
    Friend WithEvents txt_Forced_Ext_Low_rtd_A As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Measured_Ext_High_Rtd_A As System.Windows.Forms.Label
    Friend WithEvents txt_Measured_Ext_High_Rtd_A As System.Windows.Forms.TextBox
    Friend WithEvents txt_Forced_Ext_High_Rtd_A As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Measured_Ext_Low_rtd_A As System.Windows.Forms.Label
    Friend WithEvents txt_Measured_Ext_Low_rtd_A As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Forced_Ext_High_Rtd_A As System.Windows.Forms.Label
    Friend WithEvents lbl_Forced_Ext_Low_rtd_A As System.Windows.Forms.Label
    Friend WithEvents GB_RTD_A As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Measured_High_Rtd_A As System.Windows.Forms.Label
    Friend WithEvents txt_Measured_High_Rtd_A As System.Windows.Forms.TextBox
    Friend WithEvents txt_Forced_High_Rtd_A As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Measured_Low_rtd_A As System.Windows.Forms.Label
    Friend WithEvents txt_Measured_Low_rtd_A As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Forced_High_Rtd_A As System.Windows.Forms.Label
    Friend WithEvents txt_Forced_Low_rtd_A As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Forced_Low_rtd_A As System.Windows.Forms.Label
    Friend WithEvents GB_Tc_A As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Tc_Meas_High_A As System.Windows.Forms.Label
    Friend WithEvents txt_Tc_Meas_High_A As System.Windows.Forms.TextBox
    Friend WithEvents txt_Tc_Forced_High_A As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Tc_Meas_Low_A As System.Windows.Forms.Label
    Friend WithEvents txt_Tc_Meas_Low_A As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Forced_High_tc_A As System.Windows.Forms.Label
    Friend WithEvents txt_Tc_Forced_Low_A As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Tc_Forced_Low_A As System.Windows.Forms.Label
    Friend WithEvents Tab_Monitor As System.Windows.Forms.TabPage
    Friend WithEvents GB_Input_B As System.Windows.Forms.GroupBox
    Friend WithEvents GB_Input_A As System.Windows.Forms.GroupBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents Btn_Start_AutoCal_Out1 As System.Windows.Forms.Button
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Tab_Data_Logger As System.Windows.Forms.TabPage
    Friend WithEvents Btn_Clear As System.Windows.Forms.Button
    Friend WithEvents GB_ModBus As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_ModBusErros As System.Windows.Forms.Label
    Friend WithEvents Txt_ModBusErrors As System.Windows.Forms.TextBox
    Friend WithEvents CBox_relaySwitch2 As System.Windows.Forms.CheckBox
    Friend WithEvents CBox_relaySwitch1 As System.Windows.Forms.CheckBox
    Friend WithEvents Dgv1 As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Txt_VirtualCurrentOut1 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Txt_VirtualCurrentOut2 As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents GB_Faults_B As System.Windows.Forms.GroupBox
    Friend WithEvents CC_ModuleOutOfRange_B As SWC5090.CC_Alarm
    Friend WithEvents CC_InternalFaultB As SWC5090.CC_Alarm
    Friend WithEvents lbl_ModOutOfRange_B As System.Windows.Forms.Label
    Friend WithEvents CC_SensOutOfRangeB As SWC5090.CC_Alarm
    Friend WithEvents CC_BurnoutB As SWC5090.CC_Alarm
    Friend WithEvents lbl_Sensor_Out_Of_Specs_B As System.Windows.Forms.Label
End Class
