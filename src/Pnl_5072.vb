' Displays two input readings and two output currents from a device, plots them on a ZedGraph
' chart, drives fault and alarm indicators, sends forced output values and logs readings to a grid
' and a semicolon-separated file. On each refresh, GraphCreation reads the debug registers and
' adds chart points, then Pnl_5072_Set_Elements fills the text boxes from those registers and the
' input readings. Because Set_Elements relies on DebugRead from the same tick, this order must be
' kept. Btn_Start_Click opens a recording and GraphTimer sets LogDue once per scan interval.
' Set_Elements then calls AddLogRow, which empties the ArrFaults arrays and the LogLines buffer,
' until the recording time runs out or Stop_Acquire is called.
Imports System.Drawing.printing

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Pnl_5072
    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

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
    ''' Scan interval in seconds, parsed with Val from CBox_ScanRate. It sets GraphTimer's period,
    ''' which is never shorter than 500 ms.
    ''' </summary>
    Dim ScanRate As Double
    ''' <summary>
    ''' Total recording length in seconds, compared with the time elapsed since LogStart after each
    ''' logged row. For example, 0 days, 1 hour and 30 minutes gives 5400.
    ''' </summary>
    Dim RecordingTime As Double
    Public SelectedOutputType1 As Integer
    Public SelectedOutputType2 As Integer
    Public Counter As Integer
    Public CurrentRow As Integer

    Public DataGridUnitCh1 As String
    Public DataGridUnitCh2 As String
    Public DataGridAcqTime As String
    'Variables for the channels
    Public SensorConnection_A As String
    Public NOfWires_A As String
    Public SensorTypeA As String
    Public SensorConnection_B As String
    Public NOfWires_B As String
    Public SensorTypeB As String

    Public CopyFile As Integer
    ''' <summary>
    ''' Counts rows built by AddLogRow in the current recording. Reset to zero at each start.
    ''' </summary>
    Public Rowcounter As Integer
    ''' <summary>
    ''' Counts lines actually appended to the CSV file. It only grows when File.AppendAllLines
    ''' succeeds.
    ''' </summary>
    Public RowToWriteOnFIle As Integer
    Public OpenMode As Integer

    Dim inhibit_scroll As Boolean
    ''' <summary>
    ''' Time in seconds of the next chart point. A value of 0 tells GraphCreation to clear every
    ''' curve before adding, which starts a new trace.
    ''' </summary>
    Dim x As Double
    Dim y As Double
    Dim alist As ZedGraph.PointPairList
    Dim zgc As ZedGraph.ZedGraphControl
    Public PrevValue As Double

    Dim maxX As Double
    Dim maxY As Double
    Dim minX As Double
    Dim minY As Double

    ''' <summary>
    ''' Fault slots for the two channels, sized to indexes 0 to 4 in Load. ResetFaults sets each
    ''' slot to the string "0", and AddLogRow writes them out as text in the order 0, 2, 1, 3, 4.
    ''' </summary>
    Public ArrFaults1() As Object
    Public ArrFaults2() As Object

    ' Monitor graph: one rolling list per curve (input 1, input 2, output 1, output 2); x = 0 starts a new trace.
    Private GraphLists(3) As ZedGraph.RollingPointPairList
    ' Data logger: CSV path, start time, rows not yet in the file, and the flag GraphTimer raises at each scan.
    Private LogFile As String = ""
    ''' <summary>
    ''' Set to Now when recording starts. It gives both the elapsed-time column of each row and the
    ''' stop condition.
    ''' </summary>
    Private LogStart As Date
    ''' <summary>
    ''' Rows waiting for the file. SaveData clears it after every append attempt, so a row whose
    ''' write failed is not retried.
    ''' </summary>
    Private LogLines As New List(Of String)
    ''' <summary>
    ''' Raised by GraphTimer and lowered by Set_Elements before it writes a row. Several timer ticks
    ''' between two refreshes therefore produce only one row.
    ''' </summary>
    Private LogDue As Boolean

    ''' <summary>
    ''' Hides the two debug pages first, so they become TabArr items 0 and 1 before FormMain_Load
    ''' shows them again (pwd=Debug/Coll) and Pnl_5293 adds item 2; readies the fault slots and the
    ''' indicator colours (green, red, grey = idle).
    ''' </summary>
    Private Sub Pnl_5072_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        HideTabPageD5000(Tab_Inputs_Debug)
        HideTabPageD5000(Tab_Outputs_Debug)
        ' ReDim with upper bound 4 gives five elements, 0 to 4. This must come before ResetFaults,
        ' which writes all five.
        ReDim ArrFaults1(4)
        ReDim ArrFaults2(4)
        ResetFaults()
        ' Palette positions match the _BoxColorIndex values used elsewhere: 0 is green (no fault),
        ' 1 is red (active) and 2 is grey (idle).
        For Each cc As CC_Alarm In AlarmIndicators()
            cc._BoxColors = New Color() {Color.FromArgb(192, 255, 192), Color.Red, Color.LightGray}
        Next
        ' Starts every indicator grey, so nothing looks like a live reading before the first scan.
        Stop_()
    End Sub

    ''' <summary>
    ''' Gathers the thirteen alarm indicators in one array so Load and Stop_ treat them alike. An
    ''' indicator missing from this list gets neither the palette nor the grey reset.
    ''' </summary>
    Private Function AlarmIndicators() As CC_Alarm()
        Return {CC_BurnoutA, CC_InternalFaultA, CC_SensOutOfRangeA, CC_ModuleOutOfRange_A, CC_OutSat_A, _
                CC_BurnoutB, CC_InternalFaultB, CC_SensOutOfRangeB, CC_ModuleOutOfRange_B, CC_OutSat_B, _
                CC_Alarm1, CC_Alarm2, CC_Alarm1_2}
    End Function

    ''' <summary>
    ''' Expects both arrays to be dimensioned already. It writes the string "0", not a number, so
    ''' the CSV shows 0 for a cleared fault.
    ''' </summary>
    Private Sub ResetFaults()
        For i As Integer = 0 To 4
            ArrFaults1(i) = "0"
            ArrFaults2(i) = "0"
        Next
    End Sub

    ''' <summary>
    ''' A reading in tenths: temperatures (TC, RTD) follow the °C/°F scale, other units do not.
    ''' </summary>
    Private Function MeasureText(ByVal v As VarInt16, ByVal conn As String) As String
        ' Temperature connections go through the register's own formatter. Other connections show
        ' the raw value divided by ten.
        If conn = "TC" Or conn = "RTD" Then Return v.ToStringFormat(1)
        ' The invariant culture always writes a period as the decimal point, so Val in
        ' GraphCreation reads the text back correctly. For example, raw 1234 gives "123.4" and raw
        ' -5 gives "-0.5".
        Return (v.value / 10).ToString("0.0", System.Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' New curves for the model (input 2 and output 2 only on index 4) and the logger grid's
    ''' columns for the model's CSV header.
    ''' </summary>
    Friend Sub GraphInizialization()
        Dim pane As ZedGraph.GraphPane = Zg1.GraphPane
        Dim names() As String = {"Input 1", "Input 2", "Output 1", "Output 2"}
        Dim colors() As Color = {Color.Blue, Color.Green, Color.Red, Color.Orange}
        ' Clearing first stops repeated calls from stacking duplicate curves. GraphCreation
        ' addresses curves by position, so they must be added in the same order as GraphLists.
        pane.CurveList.Clear()
        pane.Title.Text = ""
        pane.XAxis.Title.Text = "Time [s]"
        pane.YAxis.Title.Text = "Inputs"
        pane.Y2Axis.Title.Text = "Outputs [mA]"
        pane.Y2Axis.IsVisible = True
        For i As Integer = 0 To 3
            ' A rolling list keeps only the latest 1200 points and drops older ones. At a
            ' one-second tick this is a twenty-minute window.
            GraphLists(i) = New ZedGraph.RollingPointPairList(1200)
            Dim curve As ZedGraph.LineItem = pane.AddCurve(names(i), GraphLists(i), colors(i), ZedGraph.SymbolType.None)
            ' Curves 2 and 3 (the outputs) are drawn against the right-hand mA axis; the inputs
            ' use the left axis.
            curve.IsY2Axis = i >= 2
            ' Curves 0 and 2 always have a legend entry. Curves 1 and 3 (input 2 and output 2) get
            ' one only when D5000ModelIndex is 4.
            curve.Label.IsVisible = i Mod 2 = 0 Or D5000ModelIndex = 4
        Next
        x = 0
        ' Because grid column indexes equal AddLogRow value indexes, the visible columns match the
        ' CSV fields. Model 5, for example, hides columns 2 and 9 to 13 and shows 14.
        For Each c As DataGridViewColumn In Dgv1.Columns
            c.Visible = LogColumns().Contains(c.Index)
        Next
        ' AxisChange recomputes the axis ranges from the new data, and Invalidate repaints the
        ' control.
        Zg1.AxisChange()
        Zg1.Invalidate()
    End Sub

    ''' <summary>
    ''' Adds the last readings to the curves; CBox_Ch1/Ch2/Out1/Out2 choose the curves shown.
    ''' </summary>
    Friend Sub GraphCreation()
        ' Builds the curves on first use, so the first refresh can draw without an explicit setup
        ' call.
        If GraphLists(0) Is Nothing Then GraphInizialization()
        ' The debug registers hold the output currents drawn here and shown by Set_Elements next.
        DebugRead = D5072Info.DebugInfo.ReadFromSerial()
        Dim boxes() As CheckBox = {CBox_Ch1, CBox_Ch2, CBox_Out1, CBox_Out2}
        ' Inputs pass through MeasureText and Val, so each plotted point equals the displayed
        ' text. Outputs are divided by 1000 to match the mA axis: raw 12000 plots as 12.
        Dim v() As Double = {Val(MeasureText(D5072Info.InputInfo.sensTempA, CB_Sensor_Connection_A_1.Text)), _
                             Val(MeasureText(D5072Info.InputInfo.sensTempB, CB_Sensor_Connection_B_1.Text)), _
                             D5072Info.DebugInfo.Output1VirutalCurrent.value / 1000, D5072Info.DebugInfo.Output2VirutalCurrent.value / 1000}
        For i As Integer = 0 To 3
            ' With x at 0, each list is emptied before its first point, so a new trace starts at
            ' time 0 instead of joining the previous one.
            If x = 0 Then GraphLists(i).Clear()
            GraphLists(i).Add(x, v(i))
            ' Visibility is recomputed on every call, so a checkbox change shows at the next
            ' refresh. Odd curves stay hidden unless the model index is 4.
            Zg1.GraphPane.CurveList(i).IsVisible = boxes(i).Checked And (i Mod 2 = 0 Or D5000ModelIndex = 4)
        Next
        ' The time axis advances one tick interval per call, not by wall-clock time. An Interval
        ' of 500 moves x by 0.5 s per point.
        x += FormMain.TickTimer.Interval / 1000
        Zg1.AxisChange()
        Zg1.Invalidate()
    End Sub

    ''' <summary>
    ''' Shows the readings just received by FormMain's tick and the debug registers GraphCreation read:
    ''' faults, alarm states, virtual currents, error counters and the raw head values that
    ''' auto-calibration reads; sends a forced output value typed while its switch is on; writes
    ''' the logger row when GraphTimer has asked for one.
    ''' </summary>
    Private DebugRead As Boolean

    ''' <summary>
    ''' Call this after GraphCreation in the same tick; otherwise DebugRead and the debug registers
    ''' belong to the previous read.
    ''' </summary>
    Friend Sub Pnl_5072_Set_Elements()
        With D5072Info.InputInfo
            ' Channel A is always shown. Channel B boxes are updated only on model 4 and otherwise
            ' keep their last text, which AddLogRow still reads into value 2.
            txt_InfoMeasure_A.Text = MeasureText(.sensTempA, CB_Sensor_Connection_A_1.Text)
            txt_Cold_Junction_Temperature_Measured_A.Text = .coldJunctTempA.ToStringFormat(1)
            ' The raw head value is shown as an integer, without scaling.
            txt_Measured_Value_A.Text = CStr(.Head_A.value)
            If D5000ModelIndex = 4 Then
                txt_InfoMeasure_B.Text = MeasureText(.sensTempB, CB_Sensor_Connection_B_1.Text)
                txt_Cold_Junction_Temperature_Measured_B.Text = .coldJunctTempB.ToStringFormat(1)
                txt_Measured_Value_B.Text = CStr(.Head_B.value)
            End If
        End With
        ' Fault evaluation runs on every refresh, even when the debug read failed.
        Channel_A.Evaluation_Faults()
        Channel_B.Evaluation_Faults_ChB()
        ' When the debug read fails, alarm colours, currents and counters keep their last values
        ' and no forced value is sent.
        If DebugRead Then
            With D5072Info.DebugInfo
                ' Any nonzero alarm state shows red (index 1); zero shows green (index 0).
                CC_Alarm1._BoxColorIndex = If(.Alarm1State.value <> 0, 1, 0)
                CC_Alarm2._BoxColorIndex = If(.Alarm2State.value <> 0, 1, 0)
                ' This indicator copies Alarm2's colour index, so the two always show the same
                ' state.
                CC_Alarm1_2._BoxColorIndex = CC_Alarm2._BoxColorIndex
                ' The raw virtual currents are copied into three other boxes so every page shows
                ' the same figure.
                Txt_TheoricalOutput_A.Text = CStr(.Output1VirutalCurrent.value)
                Txt_TheoricalOutput_B.Text = CStr(.Output2VirutalCurrent.value)
                Txt_VirtualCurrentOut1.Text = Txt_TheoricalOutput_A.Text
                Txt_VirtualCurrentOut2.Text = Txt_TheoricalOutput_B.Text
                Txt_VirtualCurrent_DebugA.Text = Txt_TheoricalOutput_A.Text
                Txt_VirtualCurrent_DebugB.Text = Txt_TheoricalOutput_B.Text
                Txt_ModBusErrors.Text = CStr(.ModBusErrors.value)
                txt_HeadCommErr_A.Text = CStr(.HeadACommError.value)
                txt_HeadCommErr_B.Text = CStr(.HeadBCommError.value)
                ' A value is sent only when the switch is on, the text is numeric and it differs
                ' from the stored register value. AndAlso ensures CInt(Val(...)) runs only on
                ' numeric text. CInt rounds half to even, so "12.5" sends 12 and "13.5" sends 14.
                If CBox_Output_Switch_Out1.Checked AndAlso IsNumber(txt_Forced_Value_Out1.Text) AndAlso CInt(Val(txt_Forced_Value_Out1.Text)) <> .ForcedValueOut1.value Then
                    ' The register value is set before the write, so on the next tick the
                    ' comparison sees it as already sent and does not resend it.
                    .ForcedValueOut1.value = CInt(Val(txt_Forced_Value_Out1.Text))
                    .ForcedValueOut1.WriteToSerial()
                End If
                If CBox_Output_Switch_Out2.Checked AndAlso IsNumber(txt_Forced_Value_Out2.Text) AndAlso CInt(Val(txt_Forced_Value_Out2.Text)) <> .ForcedValueOut2.value Then
                    .ForcedValueOut2.value = CInt(Val(txt_Forced_Value_Out2.Text))
                    .ForcedValueOut2.WriteToSerial()
                End If
            End With
        End If
        ' LogDue is lowered before the row is built, so at most one row is written per timer
        ' period. Ticks that come between two refreshes merge into one row.
        If StartLoggerD5000 And LogDue Then
            LogDue = False
            AddLogRow()
            ' The stop check follows the write, so the row that reaches RecordingTime is kept.
            ' With 60 s and a 10 s scan, rows fall near 0, 10 and so on up to 60. If all time
            ' boxes are zero or empty, only the first row is written.
            If (Now - LogStart).TotalSeconds >= RecordingTime Then
                DataRegCompleted = True
                Stop_Acquire()
            End If
        End If
    End Sub

#Region "DATA LOGGER"

    ''' <summary>
    ''' The CSV columns of each model, as indexes into the values AddLogRow makes in the order of
    ''' the index 4 header followed by AlarmA, which is also the order of Dgv1's columns.
    ''' </summary>
    Private Function LogColumns() As Integer()
        ' Value layout: 0 time, 1 and 2 inputs A and B, 3 to 7 ArrFaults1, 8 Alarm2State, 9 to 13
        ' ArrFaults2, 14 Alarm1State. Dgv1 must have no more than fifteen columns, because each
        ' column index is looked up in that list.
        Select Case D5000ModelIndex
            Case 4 : Return {0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13}
            Case 5 : Return {0, 1, 3, 4, 5, 6, 7, 8, 14}
            Case Else : Return {0, 1, 3, 4, 5, 6, 7, 8}
        End Select
    End Function

    ''' <summary>
    ''' One logger row: time, readings, the faults seen since the last row (ArrFaults, then
    ''' cleared) and the alarm states; into Dgv1 and, in the model's CSV order, into the file.
    ''' </summary>
    Private Sub AddLogRow()
        ' Puts fault slots 1 and 2 in swapped order in both the grid and the CSV.
        Dim order() As Integer = {0, 2, 1, 3, 4}
        Dim vals As New List(Of String)
        ' Elapsed seconds with one decimal in invariant format. For example, 75.34 s is written as
        ' "75.3".
        vals.Add((Now - LogStart).TotalSeconds.ToString("0.0", System.Globalization.CultureInfo.InvariantCulture))
        vals.Add(txt_InfoMeasure_A.Text)
        vals.Add(txt_InfoMeasure_B.Text)
        For Each i As Integer In order
            vals.Add(CStr(ArrFaults1(i)))
        Next
        ' Position 8 holds Alarm2State and position 14 holds Alarm1State. Moving an entry here
        ' shifts every later index used by LogColumns and by the grid columns.
        vals.Add(If(D5072Info.DebugInfo.Alarm2State.value <> 0, "1", "0"))
        For Each i As Integer In order
            vals.Add(CStr(ArrFaults2(i)))
        Next
        vals.Add(If(D5072Info.DebugInfo.Alarm1State.value <> 0, "1", "0"))
        ' Clearing after the values are copied means each row reports only faults raised since the
        ' previous row.
        ResetFaults()
        ' The grid row is skipped when Dgv1 has no columns, but the CSV line is still queued.
        If Dgv1.Columns.Count > 0 Then
            Dim r As Integer = Dgv1.Rows.Add()
            For Each c As DataGridViewColumn In Dgv1.Columns
                ' Hidden columns are filled too, so showing them later reveals the full data.
                Dgv1.Rows(r).Cells(c.Index).Value = vals(c.Index)
            Next
        End If
        ' Fields are joined with semicolons in the model's LogColumns order. A model 5 line has
        ' nine fields, for example "12.0;23.4;0;0;0;0;0;1;0".
        LogLines.Add(String.Join(";", LogColumns().Select(Function(i) vals(i))))
        Rowcounter += 1
        ' Each row is appended as soon as it is made, so the file is current after every scan and
        ' is opened and closed once per row.
        SaveData()
    End Sub

    ''' <summary>
    ''' Appends the rows not yet written to the logger's CSV file.
    ''' </summary>
    Friend Sub SaveData()
        ' Does nothing when no recording file is set (before start or after stop) or when no rows
        ' are waiting.
        If LogFile = "" Or LogLines.Count = 0 Then Exit Sub
        Try
            ' AppendAllLines creates the file if it is absent and ends each line with a newline,
            ' after the header written when the file was chosen.
            File.AppendAllLines(LogFile, LogLines)
            RowToWriteOnFIle += LogLines.Count
        Catch ex As Exception
            MsgError(ex.Message)
        End Try
        ' Clearing runs whether or not the append succeeded. A failing disk therefore shows one
        ' error per row and loses that row.
        LogLines.Clear()
    End Sub

    ''' <summary>
    ''' Start: asks for the CSV (ConfigFileSaveAs writes its header; ModuleFileName stays on the
    ''' configuration file), then logs every CBox_ScanRate seconds for the chosen days, hours and
    ''' minutes, starting the scan if it is off. Stop: ends the recording only.
    ''' </summary>
    Private Sub Btn_Start_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Start.Click
        ' The same button stops a running recording; the scan itself is left running.
        If StartLoggerD5000 Then
            Stop_Acquire()
            Exit Sub
        End If
        ' The CSV header names the channels from the strings VarsFromScreen sets, as for Save As.
        VarsFromScreen()
        ' An empty result means no file was chosen, so nothing is changed and no recording starts.
        Dim csv As String = LoggerFileSaveAs()
        If csv = "" Then Exit Sub
        LogFile = csv
        ScanRate = Val(CBox_ScanRate.Text)
        ' Val reads empty or non-numeric text as 0. For example, 1 day, 2 hours and 5 minutes
        ' gives 86400 + 7200 + 300 = 93900 s.
        RecordingTime = Val(CBox_Days.Text) * 86400 + Val(CBox_Hours.Text) * 3600 + Val(CBox_Min.Text) * 60
        ' Buffers, counters and fault slots are reset so a new recording never carries rows or
        ' faults from the previous one.
        LogLines.Clear()
        Rowcounter = 0
        RowToWriteOnFIle = 0
        ResetFaults()
        LogStart = Now
        ' Raised at once so the first row is written at the next refresh, with elapsed time near
        ' 0.
        LogDue = True
        DataRegCompleted = False
        StartLoggerD5000 = True
        LoggerTimesEnabled(False)
        ' Timer period in milliseconds, never below 500. A scan rate of "0.2" gives 500 and "5"
        ' gives 5000.
        GraphTimer.Interval = CInt(Math.Max(500, ScanRate * 1000))
        GraphTimer.Start()
        Btn_Start.Text = "Stop"
        ' If polling is off, the logger starts it, since rows are only written during refreshes.
        If Not FormMain.TickTimer.Enabled Then
            If Not ReadModule Then FormComSetup.InitializeComPort()
            FormMain.TimerStart()
        End If
    End Sub

    Private Sub GraphTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GraphTimer.Tick
        ' Only raises the flag; the row itself is built in Set_Elements after the readings have
        ' been refreshed.
        LogDue = True
    End Sub

    Private Sub Btn_Clear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Clear.Click
        ' Clears the on-screen rows only; the file, the buffer and the counters are untouched.
        Dgv1.Rows.Clear()
    End Sub

#End Region

#Region "START / STOP"

    ''' <summary>
    ''' Ends the recording: the last rows go to the file.
    ''' </summary>
    Friend Sub Stop_Acquire()
        ' Stopping the timer first means no new row is requested. A leftover LogDue is ignored
        ' because StartLoggerD5000 is cleared and is raised again at the next start.
        GraphTimer.Stop()
        ' The final flush happens only for an active recording; calling this while idle only
        ' resets the controls.
        If StartLoggerD5000 Then
            StartLoggerD5000 = False
            SaveData()
        End If
        ' LogFile is cleared after the flush because SaveData does nothing once LogFile is empty.
        LogFile = ""
        Btn_Start.Text = "Start"
        LoggerTimesEnabled(True)
    End Sub

    ''' <summary>
    ''' Fault and alarm indicators go grey (no reading).
    ''' </summary>
    Friend Sub Stop_()
        ' Sets every indicator to palette index 2, so stale fault states are not shown while idle.
        For Each cc As CC_Alarm In AlarmIndicators()
            cc._BoxColorIndex = 2
        Next
    End Sub

    ''' <summary>
    ''' The next scan starts a new graph trace.
    ''' </summary>
    Friend Sub StopAcq()
        ' Setting x to 0 makes the next GraphCreation clear all curves and restart the time axis
        ' at zero.
        x = 0
    End Sub

    ''' <summary>
    ''' While scanning the configuration is locked; the monitor, the logger and the debug pages
    ''' stay usable.
    ''' </summary>
    Friend Sub EnableFalse()
        ' Disabling the tab page disables every control it contains.
        Tab_Configuration.Enabled = False
    End Sub

    Friend Sub EnableTrue()
        Tab_Configuration.Enabled = True
    End Sub

    ''' <summary>
    ''' The recording time and scan rate are locked while recording.
    ''' </summary>
    Private Sub LoggerTimesEnabled(ByVal enable As Boolean)
        ' Re-enabled by Stop_Acquire, so the length and the rate cannot change in the middle of a
        ' recording.
        For Each c As Control In New Control() {CBox_Days, CBox_Hours, CBox_Min, CBox_ScanRate}
            c.Enabled = enable
        Next
    End Sub

#End Region
End Class
