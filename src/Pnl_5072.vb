Imports System.Drawing.printing

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Pnl_5072
    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Every control here is declared WithEvents, so a handler that names it in a Handles clause is
    ''' attached when the field is assigned, and moves to the new object if the field is reassigned.
    ''' Removing WithEvents from a field breaks every Handles clause that names it, at compile time.
    ''' Friend lets any code in the same assembly reach these controls directly. The Windows Forms
    ''' designer rewrites this list when the panel is edited in the designer, so hand changes here
    ''' can be lost.
    ''' </summary>
    Friend WithEvents Tab_Outputs_Debug As System.Windows.Forms.TabPage
    Friend WithEvents GB_OUT2_DEBUG_CAL As System.Windows.Forms.GroupBox
    Friend WithEvents GB_Out_Calibration_Out2 As System.Windows.Forms.GroupBox
    Friend WithEvents Btn_Start_AutoCal_Out2 As System.Windows.Forms.Button
    Friend WithEvents GB_Out_Out2 As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Out_Meas_High_Out2 As System.Windows.Forms.Label
    Friend WithEvents txt_Out_Meas_High_Out2 As System.Windows.Forms.TextBox
    Friend WithEvents txt_Forced_High_Out_Out2 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Out_Meas_Low_Out2 As System.Windows.Forms.Label
    Friend WithEvents txt_Out_Meas_Low_Out2 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Forced_High_Out_Out2 As System.Windows.Forms.Label
    Friend WithEvents txt_Forced_Low_Out_Out2 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Out_Forced_Low_Out2 As System.Windows.Forms.Label
    Friend WithEvents GB_Out_Debug_Out2 As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Forced_Value_Out2 As System.Windows.Forms.Label
    Friend WithEvents txt_Forced_Value_Out2 As System.Windows.Forms.TextBox
    Friend WithEvents CBox_Output_Switch_Out2 As System.Windows.Forms.CheckBox
    Friend WithEvents GB_OUT1_DEBUG_CAL As System.Windows.Forms.GroupBox
    Friend WithEvents GB_Out_Debug_Out1 As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Forced_Value_Out1 As System.Windows.Forms.Label
    Friend WithEvents txt_Forced_Value_Out1 As System.Windows.Forms.TextBox
    Friend WithEvents CBox_Output_Switch_Out1 As System.Windows.Forms.CheckBox
    Friend WithEvents GB_Out_Calibration_Out1 As System.Windows.Forms.GroupBox
    Friend WithEvents GB_Out_Out1 As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Out_Meas_High_Out1 As System.Windows.Forms.Label
    Friend WithEvents txt_Out_Meas_High_Out1 As System.Windows.Forms.TextBox
    Friend WithEvents txt_Forced_High_Out_Out1 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Out_Meas_Low_Out1 As System.Windows.Forms.Label
    Friend WithEvents txt_Out_Meas_Low_Out1 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Forced_High_Out_Out1 As System.Windows.Forms.Label
    Friend WithEvents txt_Forced_Low_Out_Out1 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Out_Forced_Low_Out1 As System.Windows.Forms.Label
    Friend WithEvents GB_LED_Relay As System.Windows.Forms.GroupBox
    Friend WithEvents CBox_faultBus As System.Windows.Forms.CheckBox
    Friend WithEvents CBox_LedSwitch As System.Windows.Forms.CheckBox
    Friend WithEvents CC_Red_LED_2 As SWC5090.CC_Check
    Friend WithEvents CC_Red_LED_1 As SWC5090.CC_Check
    Friend WithEvents CC_Green_LED As SWC5090.CC_Check
    Friend WithEvents Tab_Inputs_Debug As System.Windows.Forms.TabPage
    Friend WithEvents GB_Input_B_Debug As System.Windows.Forms.GroupBox
    Friend WithEvents GB_Input_Calibration_B As System.Windows.Forms.GroupBox
    Friend WithEvents Btn_Start_AutoCal_B As System.Windows.Forms.Button
    Friend WithEvents CB_AutoCalSensor_B As System.Windows.Forms.ComboBox
    Friend WithEvents GB_RTD_Extended_B As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Measured_Ext_High_Rtd_B As System.Windows.Forms.Label
    Friend WithEvents txt_Measured_Ext_High_Rtd_B As System.Windows.Forms.TextBox
    Friend WithEvents txt_Forced_Ext_High_Rtd_B As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Measured_Ext_Low_rtd_B As System.Windows.Forms.Label
    Friend WithEvents txt_Measured_Ext_Low_rtd_B As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Forced_Ext_High_Rtd_B As System.Windows.Forms.Label
    Friend WithEvents txt_Forced_Ext_Low_rtd_B As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Forced_Ext_Low_rtd_B As System.Windows.Forms.Label
    Friend WithEvents GB_RTD_B As System.Windows.Forms.GroupBox
    Friend WithEvents txt_Measured_High_Rtd_B As System.Windows.Forms.TextBox
    Friend WithEvents txt_Forced_High_Rtd_B As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Measured_Low_rtd_B As System.Windows.Forms.Label
    Friend WithEvents txt_Measured_Low_rtd_B As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Forced_High_Rtd_B As System.Windows.Forms.Label
    Friend WithEvents txt_Forced_Low_rtd_B As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Sensor_Fault_B As System.Windows.Forms.Label
    Friend WithEvents lbl_Burnout_B As System.Windows.Forms.Label
    Friend WithEvents txt_InfoMeasure_B As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Cold_Junction_Temperature_Measured_B As System.Windows.Forms.Label
    Friend WithEvents lbl_Sensor_Temperature_B As System.Windows.Forms.Label
    Friend WithEvents GB_Faults_A As System.Windows.Forms.GroupBox
    Friend WithEvents CC_ModuleOutOfRange_A As SWC5090.CC_Alarm
    Friend WithEvents lbl_ModOutOfRange_A As System.Windows.Forms.Label
    Friend WithEvents CC_InternalFaultA As SWC5090.CC_Alarm
    Friend WithEvents CC_SensOutOfRangeA As SWC5090.CC_Alarm
    Friend WithEvents lbl_Sensor_Fault_A As System.Windows.Forms.Label
    Friend WithEvents CC_BurnoutA As SWC5090.CC_Alarm
    Friend WithEvents lbl_Burnout_A As System.Windows.Forms.Label
    Friend WithEvents lbl_Sensor_Out_Of_Specs_A As System.Windows.Forms.Label
    Friend WithEvents txt_Cold_Junction_Temperature_Measured_A As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Cold_Junction_Temperature_Measured_A As System.Windows.Forms.Label
    Friend WithEvents lbl_Sensor_Temperature_A As System.Windows.Forms.Label
    Friend WithEvents txt_InfoMeasure_A As System.Windows.Forms.TextBox
    Friend WithEvents CC_OutSat_B As SWC5090.CC_Alarm
    Friend WithEvents lbl_Out_2_Saturation As System.Windows.Forms.Label
    Friend WithEvents CC_OutSat_A As SWC5090.CC_Alarm
    Friend WithEvents lbl_Out_1_Saturation As System.Windows.Forms.Label
    Friend WithEvents Zg1 As ZedGraph.ZedGraphControl
    ''' <summary>
    ''' GraphTimer is a Windows Forms timer, so its Tick runs on the UI thread and the handler may
    ''' touch the controls directly. A slow handler freezes the whole panel, and ticks do not
    ''' overlap while one is still running.
    ''' </summary>
    Friend WithEvents GraphTimer As System.Windows.Forms.Timer
    Friend WithEvents CBox_Out2 As System.Windows.Forms.CheckBox
    Friend WithEvents CBox_Out1 As System.Windows.Forms.CheckBox
    Friend WithEvents CBox_Ch2 As System.Windows.Forms.CheckBox
    Friend WithEvents CBox_Ch1 As System.Windows.Forms.CheckBox
    Friend WithEvents Tab_Configuration As System.Windows.Forms.TabPage
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents Tab_Inputs As System.Windows.Forms.TabPage
    Friend WithEvents CustomSensor_Panel1 As SWC5090.CustomSensor_Panel
    Friend WithEvents GB_Configuration_B As System.Windows.Forms.GroupBox
    Friend WithEvents txt_Mult_B As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txt_Offset_B As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Offset_B As System.Windows.Forms.Label
    Friend WithEvents txt_Tag_ChannelII_1 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Input_Low_Out2 As System.Windows.Forms.Label
    Friend WithEvents Txt_Input_Low_Out2 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Input_High_Out2 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Input_High_Out2 As System.Windows.Forms.Label
    Friend WithEvents txt_Cold_Junction_Temperature_B As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Tag_ChannelII_1 As System.Windows.Forms.Label
    Friend WithEvents lbl_ConversionSpeed_B As System.Windows.Forms.Label
    Friend WithEvents CB_Sensor_Connection_B_2 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_Integration_Speed_B As System.Windows.Forms.Label
    Friend WithEvents CB_Integration_Speed_B As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_Cold_Junction_Temperature_B As System.Windows.Forms.Label
    Friend WithEvents lbl_Cold_Junction_Source_B As System.Windows.Forms.Label
    Friend WithEvents CB_Cold_Junction_Source_B As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_Sensor_Type_B As System.Windows.Forms.Label
    Friend WithEvents Cb_Sensor_Type_B As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_OffDelay1 As System.Windows.Forms.Label
    Friend WithEvents lbl_High_Thr1 As System.Windows.Forms.Label
    Friend WithEvents txt_HighHyst_1 As System.Windows.Forms.TextBox
    Friend WithEvents txt_HighThr_1 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Low_Hyst1 As System.Windows.Forms.Label
    Friend WithEvents lbl_Low_Thr1 As System.Windows.Forms.Label
    Friend WithEvents txt_LowHyst_1 As System.Windows.Forms.TextBox
    Friend WithEvents txt_LowThr_1 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_AlarmCond_1 As System.Windows.Forms.Label
    Friend WithEvents lbl_Type1 As System.Windows.Forms.Label
    Friend WithEvents CB_Alr_Condition_1 As System.Windows.Forms.ComboBox
    Friend WithEvents CB_Alr_Fault_1 As System.Windows.Forms.ComboBox
    Friend WithEvents CB_Alr_Type_1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents CBox_Min As System.Windows.Forms.ComboBox
    Friend WithEvents CBox_Hours As System.Windows.Forms.ComboBox
    Friend WithEvents CBox_Days As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents CBox_ScanRate As System.Windows.Forms.ComboBox
    Friend WithEvents Btn_Start As System.Windows.Forms.Button
    Friend WithEvents GB_DataLogger As System.Windows.Forms.GroupBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents CB_Alr1_Output1_Functions As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents CB_Alr2_Output2_Functions As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Txt_TheoricalOutput_A As System.Windows.Forms.TextBox
    Friend WithEvents txt_Cold_Junction_Temperature_Measured_B As System.Windows.Forms.TextBox
    Friend WithEvents GB_Graph As System.Windows.Forms.GroupBox
    Friend WithEvents BT_TimerStart_5072 As System.Windows.Forms.Button
    Friend WithEvents Txt_TheoricalOutput_B As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents lbl_High_Hyst1 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Btn_Custom_B As System.Windows.Forms.Button
    Friend WithEvents CC_Red_LED_3 As SWC5090.CC_Check
    Friend WithEvents lbl_MessageDisable As System.Windows.Forms.Label
    Friend WithEvents lbl_AlarmB As System.Windows.Forms.Label
    Friend WithEvents CC_Alarm2 As SWC5090.CC_Alarm
    Friend WithEvents CC_Alarm1 As SWC5090.CC_Alarm
    Friend WithEvents lbl_Alarm2 As System.Windows.Forms.Label
    Friend WithEvents lbl_Alarm1 As System.Windows.Forms.Label
    Friend WithEvents GB_AlarmStatus1 As System.Windows.Forms.GroupBox
    Friend WithEvents GB_AlarmStatus2 As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Alarm1_2 As System.Windows.Forms.Label
    Friend WithEvents CC_Alarm1_2 As SWC5090.CC_Alarm
    Friend WithEvents GB_Input_Debug_A As System.Windows.Forms.GroupBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Txt_VirtualCurrent_DebugA As System.Windows.Forms.TextBox
    Friend WithEvents lbl_HeadCommErr As System.Windows.Forms.Label
    Friend WithEvents txt_HeadCommErr_A As System.Windows.Forms.TextBox
    Friend WithEvents CBox_Input_A_Switch As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_Forced_Value_A As System.Windows.Forms.Label
    Friend WithEvents txt_Forced_Value_A As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Measured_Value_A As System.Windows.Forms.Label
    Friend WithEvents txt_Measured_Value_A As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Visual Basic treats the µ and Ω in these names as ordinary Unicode letters. The file must
    ''' stay in an encoding that keeps them, and any code that refers to these labels must spell the
    ''' names with the same characters.
    ''' </summary>
    Friend WithEvents lbl_µV_Forced_A As System.Windows.Forms.Label
    Friend WithEvents lbl_mΩ_Forced_A As System.Windows.Forms.Label
    Friend WithEvents lbl_µV_Measured_A As System.Windows.Forms.Label
    Friend WithEvents lbl_mΩ_Measured_A As System.Windows.Forms.Label
    Friend WithEvents GB_Input_Debug_B As System.Windows.Forms.GroupBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Txt_VirtualCurrent_DebugB As System.Windows.Forms.TextBox
    Friend WithEvents txt_HeadCommErr_B As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents CBox_Input_B_Switch As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_Forced_Value_B As System.Windows.Forms.Label
    Friend WithEvents txt_Forced_Value_B As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Measured_Value_B As System.Windows.Forms.Label
    Friend WithEvents txt_Measured_Value_B As System.Windows.Forms.TextBox
    Friend WithEvents lbl_µV_Measured_B As System.Windows.Forms.Label
    Friend WithEvents lbl_mΩ_Measured_B As System.Windows.Forms.Label
    Friend WithEvents lbl_µV_Forced_B As System.Windows.Forms.Label
    Friend WithEvents lbl_mΩ_Forced_B As System.Windows.Forms.Label
    Friend WithEvents Txt_ModBusTest As System.Windows.Forms.TextBox
    Friend WithEvents lbl_ModBusTest As System.Windows.Forms.Label

    ''' <summary>
    ''' Dim at class level makes these fields Private to this class, unlike the Public fields below.
    ''' Both start at 0, so RecordingTime / ScanRate computed before either is set gives 0 / 0,
    ''' which for Double is NaN and raises no exception.
    ''' </summary>
    Dim ScanRate As Double
    Dim RecordingTime As Double
    ''' <summary>
    ''' These Public Integer fields start at 0 for each new panel and have no guard, so any code
    ''' holding the panel can set them to any value and it is taken as is.
    ''' </summary>
    Public SelectedOutputType1 As Integer
    Public SelectedOutputType2 As Integer
    Public Counter As Integer
    Public CurrentRow As Integer

    ''' <summary>
    ''' These strings are Nothing until assigned, so calling a method on one before then throws
    ''' NullReferenceException.
    ''' </summary>
    Public DataGridUnitCh1 As String
    Public DataGridUnitCh2 As String
    Public DataGridAcqTime As String
    'Variables for the channels
    Public SensorConnection_A As String
    ''' <summary>
    ''' NOfWires_A and NOfWires_B are Strings, so using them as numbers needs a conversion, and that
    ''' conversion fails on non-numeric text.
    ''' </summary>
    Public NOfWires_A As String
    Public SensorTypeA As String
    Public SensorConnection_B As String
    Public NOfWires_B As String
    Public SensorTypeB As String

    ''' <summary>
    ''' These public counters and flags start at 0 each time the panel is created, and nothing here
    ''' keeps them consistent with each other.
    ''' </summary>
    Public CopyFile As Integer
    Public Rowcounter As Integer
    Public RowToWriteOnFIle As Integer
    Public OpenMode As Integer

    Dim inhibit_scroll As Boolean
    Dim x As Double
    Dim y As Double
    ''' <summary>
    ''' alist and zgc are Nothing until assigned, so the point list must be created before points
    ''' are added to it. zgc is a separate field from the designer's graph control and holds no
    ''' object of its own.
    ''' </summary>
    Dim alist As ZedGraph.PointPairList
    Dim zgc As ZedGraph.ZedGraphControl
    ''' <summary>
    ''' PrevValue starts at 0, so the first comparison against it, made before any reading is
    ''' stored, is against 0 and not against an earlier sample.
    ''' </summary>
    Public PrevValue As Double

    ''' <summary>
    ''' All four bounds start at 0, so a range widened with Math.Max and Math.Min from this state
    ''' always includes 0 unless the bounds are first seeded from a real point. For example, samples
    ''' from 20 to 30 give a range of 0 to 30, not 20 to 30.
    ''' </summary>
    Dim maxX As Double
    Dim maxY As Double
    Dim minX As Double
    Dim minY As Double

    ''' <summary>
    ''' Both arrays are Nothing until they are created or ReDim'd, so reading an element or Length
    ''' before then throws NullReferenceException. Their elements are Object, so each value read
    ''' needs a conversion to its real type.
    ''' </summary>
    Public ArrFaults1() As Object
    Public ArrFaults2() As Object
End Class
