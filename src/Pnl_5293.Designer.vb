<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Pnl_5293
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.Tab_Configuration = New System.Windows.Forms.TabPage
        Me.Tab_Monitor = New System.Windows.Forms.TabPage
        Me.Tab_Data_Logger = New System.Windows.Forms.TabPage
        Me.Tab_Debug = New System.Windows.Forms.TabPage
        Me.GB_Module = New System.Windows.Forms.GroupBox
        Me.LB_Tag = New System.Windows.Forms.Label
        Me.CC_Tag = New SWC5090.CC_TagTexBox
        Me.GB_Limits = New System.Windows.Forms.GroupBox
        Me.CC_LineVoltNom = New SWC5090.CC_TextBox
        Me.CC_LineVoltLim = New SWC5090.CC_TextBox
        Me.CC_LoadCurrNom = New SWC5090.CC_TextBox
        Me.CC_LoadCurrLim = New SWC5090.CC_TextBox
        Me.CC_LoadResNom = New SWC5090.CC_TextBox
        Me.CC_LoadResLim = New SWC5090.CC_TextBox
        Me.CC_IsoResNom = New SWC5090.CC_TextBox
        Me.CC_IsoResLim = New SWC5090.CC_TextBox
        Me.GB_Monitors = New System.Windows.Forms.GroupBox
        Me.CC_MonLineVolt = New SWC5090.CC_Check
        Me.CC_MonLoadCurr = New SWC5090.CC_Check
        Me.CC_MonLoadRes = New SWC5090.CC_Check
        Me.CC_MonIsoRes = New SWC5090.CC_Check
        Me.CC_MonCoilShort = New SWC5090.CC_Check
        Me.GB_Measures = New System.Windows.Forms.GroupBox
        Me.CC_LineVoltage = New SWC5090.CC_TextBoxRO
        Me.CC_LoadCurrent = New SWC5090.CC_TextBoxRO
        Me.CC_LoadOffRes = New SWC5090.CC_TextBoxRO
        Me.CC_IsolationRes = New SWC5090.CC_TextBoxRO
        Me.CC_CoilShort = New SWC5090.CC_Label
        Me.LB_ScanMonitor = New System.Windows.Forms.Label
        Me.BT_TimerStart = New System.Windows.Forms.Button
        Me.GB_Graph = New System.Windows.Forms.GroupBox
        Me.Zg1 = New ZedGraph.ZedGraphControl
        Me.GB_DataLogger = New System.Windows.Forms.GroupBox
        Me.Label_Days = New System.Windows.Forms.Label
        Me.CBox_Days = New System.Windows.Forms.ComboBox
        Me.Label_Hours = New System.Windows.Forms.Label
        Me.CBox_Hours = New System.Windows.Forms.ComboBox
        Me.Label_Min = New System.Windows.Forms.Label
        Me.CBox_Min = New System.Windows.Forms.ComboBox
        Me.Label_ScanRate = New System.Windows.Forms.Label
        Me.CBox_ScanRate = New System.Windows.Forms.ComboBox
        Me.Label_Scan = New System.Windows.Forms.Label
        Me.Btn_Continuous_Scan = New System.Windows.Forms.Button
        Me.Label_Logger = New System.Windows.Forms.Label
        Me.Btn_StartLogger = New System.Windows.Forms.Button
        Me.BT_Acquire = New System.Windows.Forms.Button
        Me.LB_LogStatus = New System.Windows.Forms.Label
        Me.GB_Debug = New System.Windows.Forms.GroupBox
        Me.CC_ResTimeSet = New SWC5090.CC_TextBox
        Me.CC_ResTimeConst = New SWC5090.CC_TextBoxRO
        Me.CC_DriverStatus = New SWC5090.CC_TextBoxRO
        Me.CC_CoilStatus = New SWC5090.CC_TextBoxRO
        Me.CC_FaultStatus = New SWC5090.CC_TextBoxRO
        Me.CC_ModbusErrors = New SWC5090.CC_TextBoxRO
        Me.CC_HeadErrors = New SWC5090.CC_TextBoxRO
        Me.TabControl1.SuspendLayout()
        Me.Tab_Configuration.SuspendLayout()
        Me.Tab_Monitor.SuspendLayout()
        Me.Tab_Data_Logger.SuspendLayout()
        Me.Tab_Debug.SuspendLayout()
        Me.GB_Module.SuspendLayout()
        Me.GB_Limits.SuspendLayout()
        Me.GB_Monitors.SuspendLayout()
        Me.GB_Measures.SuspendLayout()
        Me.GB_Graph.SuspendLayout()
        Me.GB_DataLogger.SuspendLayout()
        Me.GB_Debug.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.Tab_Configuration)
        Me.TabControl1.Controls.Add(Me.Tab_Monitor)
        Me.TabControl1.Controls.Add(Me.Tab_Data_Logger)
        Me.TabControl1.Controls.Add(Me.Tab_Debug)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(776, 476)
        Me.TabControl1.TabIndex = 0
        '
        'Tab_Configuration
        '
        Me.Tab_Configuration.Controls.Add(Me.GB_Module)
        Me.Tab_Configuration.Controls.Add(Me.GB_Limits)
        Me.Tab_Configuration.Controls.Add(Me.GB_Monitors)
        Me.Tab_Configuration.Location = New System.Drawing.Point(4, 22)
        Me.Tab_Configuration.Name = "Tab_Configuration"
        Me.Tab_Configuration.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab_Configuration.Size = New System.Drawing.Size(768, 450)
        Me.Tab_Configuration.TabIndex = 0
        Me.Tab_Configuration.Text = "Configuration"
        Me.Tab_Configuration.UseVisualStyleBackColor = True
        '
        'Tab_Monitor
        '
        Me.Tab_Monitor.Controls.Add(Me.GB_Measures)
        Me.Tab_Monitor.Controls.Add(Me.GB_Graph)
        Me.Tab_Monitor.Location = New System.Drawing.Point(4, 22)
        Me.Tab_Monitor.Name = "Tab_Monitor"
        Me.Tab_Monitor.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab_Monitor.Size = New System.Drawing.Size(768, 450)
        Me.Tab_Monitor.TabIndex = 1
        Me.Tab_Monitor.Text = "Monitor"
        Me.Tab_Monitor.UseVisualStyleBackColor = True
        '
        'Tab_Data_Logger
        '
        Me.Tab_Data_Logger.Controls.Add(Me.GB_DataLogger)
        Me.Tab_Data_Logger.Location = New System.Drawing.Point(4, 22)
        Me.Tab_Data_Logger.Name = "Tab_Data_Logger"
        Me.Tab_Data_Logger.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab_Data_Logger.Size = New System.Drawing.Size(768, 450)
        Me.Tab_Data_Logger.TabIndex = 2
        Me.Tab_Data_Logger.Text = "Data Logger"
        Me.Tab_Data_Logger.UseVisualStyleBackColor = True
        '
        'Tab_Debug
        '
        Me.Tab_Debug.Controls.Add(Me.GB_Debug)
        Me.Tab_Debug.Location = New System.Drawing.Point(4, 22)
        Me.Tab_Debug.Name = "Tab_Debug"
        Me.Tab_Debug.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab_Debug.Size = New System.Drawing.Size(768, 450)
        Me.Tab_Debug.TabIndex = 3
        Me.Tab_Debug.Text = "Debug"
        Me.Tab_Debug.UseVisualStyleBackColor = True
        '
        'GB_Module
        '
        Me.GB_Module.Controls.Add(Me.LB_Tag)
        Me.GB_Module.Controls.Add(Me.CC_Tag)
        Me.GB_Module.Location = New System.Drawing.Point(6, 6)
        Me.GB_Module.Name = "GB_Module"
        Me.GB_Module.Size = New System.Drawing.Size(360, 52)
        Me.GB_Module.TabIndex = 0
        Me.GB_Module.TabStop = False
        Me.GB_Module.Text = "Module"
        '
        'LB_Tag
        '
        Me.LB_Tag.AutoSize = True
        Me.LB_Tag.Location = New System.Drawing.Point(12, 23)
        Me.LB_Tag.Name = "LB_Tag"
        Me.LB_Tag.TabIndex = 0
        Me.LB_Tag.Text = "Module Tag"
        '
        'CC_Tag
        '
        Me.CC_Tag.Location = New System.Drawing.Point(110, 20)
        Me.CC_Tag.Name = "CC_Tag"
        Me.CC_Tag.Size = New System.Drawing.Size(160, 20)
        Me.CC_Tag.TabIndex = 1
        '
        'GB_Limits
        '
        Me.GB_Limits.Controls.Add(Me.CC_LineVoltNom)
        Me.GB_Limits.Controls.Add(Me.CC_LineVoltLim)
        Me.GB_Limits.Controls.Add(Me.CC_LoadCurrNom)
        Me.GB_Limits.Controls.Add(Me.CC_LoadCurrLim)
        Me.GB_Limits.Controls.Add(Me.CC_LoadResNom)
        Me.GB_Limits.Controls.Add(Me.CC_LoadResLim)
        Me.GB_Limits.Controls.Add(Me.CC_IsoResNom)
        Me.GB_Limits.Controls.Add(Me.CC_IsoResLim)
        Me.GB_Limits.Location = New System.Drawing.Point(6, 64)
        Me.GB_Limits.Name = "GB_Limits"
        Me.GB_Limits.Size = New System.Drawing.Size(360, 250)
        Me.GB_Limits.TabIndex = 1
        Me.GB_Limits.TabStop = False
        Me.GB_Limits.Text = "Limits"
        '
        'CC_LineVoltNom
        '
        Me.CC_LineVoltNom._ColorVisible = False
        Me.CC_LineVoltNom._Decimals = 1
        Me.CC_LineVoltNom._LabelText = "Line Voltage Nominal (V)"
        Me.CC_LineVoltNom.Location = New System.Drawing.Point(10, 22)
        Me.CC_LineVoltNom.Name = "CC_LineVoltNom"
        Me.CC_LineVoltNom.Size = New System.Drawing.Size(340, 22)
        Me.CC_LineVoltNom.TabIndex = 0
        '
        'CC_LineVoltLim
        '
        Me.CC_LineVoltLim._ColorVisible = False
        Me.CC_LineVoltLim._Decimals = 1
        Me.CC_LineVoltLim._LabelText = "Line Voltage Limits (V)"
        Me.CC_LineVoltLim.Location = New System.Drawing.Point(10, 50)
        Me.CC_LineVoltLim.Name = "CC_LineVoltLim"
        Me.CC_LineVoltLim.Size = New System.Drawing.Size(340, 22)
        Me.CC_LineVoltLim.TabIndex = 1
        '
        'CC_LoadCurrNom
        '
        Me.CC_LoadCurrNom._ColorVisible = False
        Me.CC_LoadCurrNom._Decimals = 3
        Me.CC_LoadCurrNom._LabelText = "Load Current Nominal (A)"
        Me.CC_LoadCurrNom.Location = New System.Drawing.Point(10, 78)
        Me.CC_LoadCurrNom.Name = "CC_LoadCurrNom"
        Me.CC_LoadCurrNom.Size = New System.Drawing.Size(340, 22)
        Me.CC_LoadCurrNom.TabIndex = 2
        '
        'CC_LoadCurrLim
        '
        Me.CC_LoadCurrLim._ColorVisible = False
        Me.CC_LoadCurrLim._Decimals = 3
        Me.CC_LoadCurrLim._LabelText = "Load Current Limits (A)"
        Me.CC_LoadCurrLim.Location = New System.Drawing.Point(10, 106)
        Me.CC_LoadCurrLim.Name = "CC_LoadCurrLim"
        Me.CC_LoadCurrLim.Size = New System.Drawing.Size(340, 22)
        Me.CC_LoadCurrLim.TabIndex = 3
        '
        'CC_LoadResNom
        '
        Me.CC_LoadResNom._ColorVisible = False
        Me.CC_LoadResNom._Decimals = 0
        Me.CC_LoadResNom._LabelText = "Load Resistance Nominal (Ohm)"
        Me.CC_LoadResNom.Location = New System.Drawing.Point(10, 134)
        Me.CC_LoadResNom.Name = "CC_LoadResNom"
        Me.CC_LoadResNom.Size = New System.Drawing.Size(340, 22)
        Me.CC_LoadResNom.TabIndex = 4
        '
        'CC_LoadResLim
        '
        Me.CC_LoadResLim._ColorVisible = False
        Me.CC_LoadResLim._Decimals = 0
        Me.CC_LoadResLim._LabelText = "Load Resistance Limits (Ohm)"
        Me.CC_LoadResLim.Location = New System.Drawing.Point(10, 162)
        Me.CC_LoadResLim.Name = "CC_LoadResLim"
        Me.CC_LoadResLim.Size = New System.Drawing.Size(340, 22)
        Me.CC_LoadResLim.TabIndex = 5
        '
        'CC_IsoResNom
        '
        Me.CC_IsoResNom._ColorVisible = False
        Me.CC_IsoResNom._Decimals = 0
        Me.CC_IsoResNom._LabelText = "Isolation Resistance Nominal (kOhm)"
        Me.CC_IsoResNom.Location = New System.Drawing.Point(10, 190)
        Me.CC_IsoResNom.Name = "CC_IsoResNom"
        Me.CC_IsoResNom.Size = New System.Drawing.Size(340, 22)
        Me.CC_IsoResNom.TabIndex = 6
        '
        'CC_IsoResLim
        '
        Me.CC_IsoResLim._ColorVisible = False
        Me.CC_IsoResLim._Decimals = 0
        Me.CC_IsoResLim._LabelText = "Isolation Resistance Limits (kOhm)"
        Me.CC_IsoResLim.Location = New System.Drawing.Point(10, 218)
        Me.CC_IsoResLim.Name = "CC_IsoResLim"
        Me.CC_IsoResLim.Size = New System.Drawing.Size(340, 22)
        Me.CC_IsoResLim.TabIndex = 7
        '
        'GB_Monitors
        '
        Me.GB_Monitors.Controls.Add(Me.CC_MonLineVolt)
        Me.GB_Monitors.Controls.Add(Me.CC_MonLoadCurr)
        Me.GB_Monitors.Controls.Add(Me.CC_MonLoadRes)
        Me.GB_Monitors.Controls.Add(Me.CC_MonIsoRes)
        Me.GB_Monitors.Controls.Add(Me.CC_MonCoilShort)
        Me.GB_Monitors.Location = New System.Drawing.Point(376, 6)
        Me.GB_Monitors.Name = "GB_Monitors"
        Me.GB_Monitors.Size = New System.Drawing.Size(384, 172)
        Me.GB_Monitors.TabIndex = 2
        Me.GB_Monitors.TabStop = False
        Me.GB_Monitors.Text = "Monitors"
        '
        'CC_MonLineVolt
        '
        Me.CC_MonLineVolt._ColorVisible = False
        Me.CC_MonLineVolt._Text = "Line Voltage Monitor"
        Me.CC_MonLineVolt.Location = New System.Drawing.Point(10, 22)
        Me.CC_MonLineVolt.Name = "CC_MonLineVolt"
        Me.CC_MonLineVolt.Size = New System.Drawing.Size(360, 21)
        Me.CC_MonLineVolt.TabIndex = 0
        '
        'CC_MonLoadCurr
        '
        Me.CC_MonLoadCurr._ColorVisible = False
        Me.CC_MonLoadCurr._Text = "Load Current Monitor"
        Me.CC_MonLoadCurr.Location = New System.Drawing.Point(10, 50)
        Me.CC_MonLoadCurr.Name = "CC_MonLoadCurr"
        Me.CC_MonLoadCurr.Size = New System.Drawing.Size(360, 21)
        Me.CC_MonLoadCurr.TabIndex = 1
        '
        'CC_MonLoadRes
        '
        Me.CC_MonLoadRes._ColorVisible = False
        Me.CC_MonLoadRes._Text = "Load Resistance Monitor"
        Me.CC_MonLoadRes.Location = New System.Drawing.Point(10, 78)
        Me.CC_MonLoadRes.Name = "CC_MonLoadRes"
        Me.CC_MonLoadRes.Size = New System.Drawing.Size(360, 21)
        Me.CC_MonLoadRes.TabIndex = 2
        '
        'CC_MonIsoRes
        '
        Me.CC_MonIsoRes._ColorVisible = False
        Me.CC_MonIsoRes._Text = "Isolation Resistance Monitor"
        Me.CC_MonIsoRes.Location = New System.Drawing.Point(10, 106)
        Me.CC_MonIsoRes.Name = "CC_MonIsoRes"
        Me.CC_MonIsoRes.Size = New System.Drawing.Size(360, 21)
        Me.CC_MonIsoRes.TabIndex = 3
        '
        'CC_MonCoilShort
        '
        Me.CC_MonCoilShort._ColorVisible = False
        Me.CC_MonCoilShort._Text = "Coil Short Monitor"
        Me.CC_MonCoilShort.Location = New System.Drawing.Point(10, 134)
        Me.CC_MonCoilShort.Name = "CC_MonCoilShort"
        Me.CC_MonCoilShort.Size = New System.Drawing.Size(360, 21)
        Me.CC_MonCoilShort.TabIndex = 4
        '
        'GB_Measures
        '
        Me.GB_Measures.Controls.Add(Me.CC_LineVoltage)
        Me.GB_Measures.Controls.Add(Me.CC_LoadCurrent)
        Me.GB_Measures.Controls.Add(Me.CC_LoadOffRes)
        Me.GB_Measures.Controls.Add(Me.CC_IsolationRes)
        Me.GB_Measures.Controls.Add(Me.CC_CoilShort)
        Me.GB_Measures.Controls.Add(Me.LB_ScanMonitor)
        Me.GB_Measures.Controls.Add(Me.BT_TimerStart)
        Me.GB_Measures.Location = New System.Drawing.Point(6, 6)
        Me.GB_Measures.Name = "GB_Measures"
        Me.GB_Measures.Size = New System.Drawing.Size(756, 82)
        Me.GB_Measures.TabIndex = 0
        Me.GB_Measures.TabStop = False
        Me.GB_Measures.Text = "Measures"
        '
        'CC_LineVoltage
        '
        Me.CC_LineVoltage._ColorVisible = False
        Me.CC_LineVoltage._LabelText = "Supply Voltage (V)"
        Me.CC_LineVoltage.Location = New System.Drawing.Point(8, 20)
        Me.CC_LineVoltage.Name = "CC_LineVoltage"
        Me.CC_LineVoltage.Size = New System.Drawing.Size(248, 22)
        Me.CC_LineVoltage.TabIndex = 0
        '
        'CC_LoadCurrent
        '
        Me.CC_LoadCurrent._ColorVisible = False
        Me.CC_LoadCurrent._LabelText = "Load Current (A)"
        Me.CC_LoadCurrent.Location = New System.Drawing.Point(256, 20)
        Me.CC_LoadCurrent.Name = "CC_LoadCurrent"
        Me.CC_LoadCurrent.Size = New System.Drawing.Size(248, 22)
        Me.CC_LoadCurrent.TabIndex = 1
        '
        'CC_LoadOffRes
        '
        Me.CC_LoadOffRes._ColorVisible = False
        Me.CC_LoadOffRes._LabelText = "Load Off Res. (Ohm)"
        Me.CC_LoadOffRes.Location = New System.Drawing.Point(8, 50)
        Me.CC_LoadOffRes.Name = "CC_LoadOffRes"
        Me.CC_LoadOffRes.Size = New System.Drawing.Size(248, 22)
        Me.CC_LoadOffRes.TabIndex = 2
        '
        'CC_IsolationRes
        '
        Me.CC_IsolationRes._ColorVisible = False
        Me.CC_IsolationRes._LabelText = "Isolation Res. (kOhm)"
        Me.CC_IsolationRes.Location = New System.Drawing.Point(256, 50)
        Me.CC_IsolationRes.Name = "CC_IsolationRes"
        Me.CC_IsolationRes.Size = New System.Drawing.Size(248, 22)
        Me.CC_IsolationRes.TabIndex = 3
        '
        'CC_CoilShort
        '
        Me.CC_CoilShort._ColorVisible = False
        Me.CC_CoilShort._LabelText = "Coil Short"
        Me.CC_CoilShort.Location = New System.Drawing.Point(504, 20)
        Me.CC_CoilShort.Name = "CC_CoilShort"
        Me.CC_CoilShort.Size = New System.Drawing.Size(248, 22)
        Me.CC_CoilShort.TabIndex = 4
        '
        'LB_ScanMonitor
        '
        Me.LB_ScanMonitor.AutoSize = True
        Me.LB_ScanMonitor.Location = New System.Drawing.Point(514, 56)
        Me.LB_ScanMonitor.Name = "LB_ScanMonitor"
        Me.LB_ScanMonitor.TabIndex = 5
        Me.LB_ScanMonitor.Text = "Continuous Scan"
        '
        'BT_TimerStart
        '
        Me.BT_TimerStart.Location = New System.Drawing.Point(664, 50)
        Me.BT_TimerStart.Name = "BT_TimerStart"
        Me.BT_TimerStart.Size = New System.Drawing.Size(85, 25)
        Me.BT_TimerStart.TabIndex = 6
        Me.BT_TimerStart.Text = "Start"
        Me.BT_TimerStart.UseVisualStyleBackColor = True
        '
        'GB_Graph
        '
        Me.GB_Graph.Controls.Add(Me.Zg1)
        Me.GB_Graph.Location = New System.Drawing.Point(6, 94)
        Me.GB_Graph.Name = "GB_Graph"
        Me.GB_Graph.Size = New System.Drawing.Size(756, 350)
        Me.GB_Graph.TabIndex = 1
        Me.GB_Graph.TabStop = False
        Me.GB_Graph.Text = "Graph"
        '
        'Zg1
        '
        Me.Zg1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Zg1.Location = New System.Drawing.Point(3, 16)
        Me.Zg1.Name = "Zg1"
        Me.Zg1.Size = New System.Drawing.Size(750, 331)
        Me.Zg1.TabIndex = 0
        '
        'GB_DataLogger
        '
        Me.GB_DataLogger.Controls.Add(Me.Label_Days)
        Me.GB_DataLogger.Controls.Add(Me.CBox_Days)
        Me.GB_DataLogger.Controls.Add(Me.Label_Hours)
        Me.GB_DataLogger.Controls.Add(Me.CBox_Hours)
        Me.GB_DataLogger.Controls.Add(Me.Label_Min)
        Me.GB_DataLogger.Controls.Add(Me.CBox_Min)
        Me.GB_DataLogger.Controls.Add(Me.Label_ScanRate)
        Me.GB_DataLogger.Controls.Add(Me.CBox_ScanRate)
        Me.GB_DataLogger.Controls.Add(Me.Label_Scan)
        Me.GB_DataLogger.Controls.Add(Me.Btn_Continuous_Scan)
        Me.GB_DataLogger.Controls.Add(Me.Label_Logger)
        Me.GB_DataLogger.Controls.Add(Me.Btn_StartLogger)
        Me.GB_DataLogger.Controls.Add(Me.BT_Acquire)
        Me.GB_DataLogger.Controls.Add(Me.LB_LogStatus)
        Me.GB_DataLogger.Location = New System.Drawing.Point(6, 6)
        Me.GB_DataLogger.Name = "GB_DataLogger"
        Me.GB_DataLogger.Size = New System.Drawing.Size(756, 150)
        Me.GB_DataLogger.TabIndex = 0
        Me.GB_DataLogger.TabStop = False
        Me.GB_DataLogger.Text = "Data Logger"
        '
        'Label_Days
        '
        Me.Label_Days.AutoSize = True
        Me.Label_Days.Location = New System.Drawing.Point(12, 28)
        Me.Label_Days.Name = "Label_Days"
        Me.Label_Days.TabIndex = 0
        Me.Label_Days.Text = "Days"
        '
        'CBox_Days
        '
        Me.CBox_Days.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBox_Days.FormattingEnabled = True
        Me.CBox_Days.Location = New System.Drawing.Point(60, 24)
        Me.CBox_Days.Name = "CBox_Days"
        Me.CBox_Days.Size = New System.Drawing.Size(50, 21)
        Me.CBox_Days.TabIndex = 1
        '
        'Label_Hours
        '
        Me.Label_Hours.AutoSize = True
        Me.Label_Hours.Location = New System.Drawing.Point(130, 28)
        Me.Label_Hours.Name = "Label_Hours"
        Me.Label_Hours.TabIndex = 2
        Me.Label_Hours.Text = "Hours"
        '
        'CBox_Hours
        '
        Me.CBox_Hours.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBox_Hours.FormattingEnabled = True
        Me.CBox_Hours.Location = New System.Drawing.Point(180, 24)
        Me.CBox_Hours.Name = "CBox_Hours"
        Me.CBox_Hours.Size = New System.Drawing.Size(50, 21)
        Me.CBox_Hours.TabIndex = 3
        '
        'Label_Min
        '
        Me.Label_Min.AutoSize = True
        Me.Label_Min.Location = New System.Drawing.Point(250, 28)
        Me.Label_Min.Name = "Label_Min"
        Me.Label_Min.TabIndex = 4
        Me.Label_Min.Text = "Minutes"
        '
        'CBox_Min
        '
        Me.CBox_Min.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBox_Min.FormattingEnabled = True
        Me.CBox_Min.Location = New System.Drawing.Point(310, 24)
        Me.CBox_Min.Name = "CBox_Min"
        Me.CBox_Min.Size = New System.Drawing.Size(50, 21)
        Me.CBox_Min.TabIndex = 5
        '
        'Label_ScanRate
        '
        Me.Label_ScanRate.AutoSize = True
        Me.Label_ScanRate.Location = New System.Drawing.Point(390, 28)
        Me.Label_ScanRate.Name = "Label_ScanRate"
        Me.Label_ScanRate.TabIndex = 6
        Me.Label_ScanRate.Text = "Scan Rate (s)"
        '
        'CBox_ScanRate
        '
        Me.CBox_ScanRate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBox_ScanRate.FormattingEnabled = True
        Me.CBox_ScanRate.Items.AddRange(New Object() {"1", "2", "5", "10", "30", "60"})
        Me.CBox_ScanRate.Location = New System.Drawing.Point(475, 24)
        Me.CBox_ScanRate.Name = "CBox_ScanRate"
        Me.CBox_ScanRate.Size = New System.Drawing.Size(50, 21)
        Me.CBox_ScanRate.TabIndex = 7
        '
        'Label_Scan
        '
        Me.Label_Scan.AutoSize = True
        Me.Label_Scan.Location = New System.Drawing.Point(12, 70)
        Me.Label_Scan.Name = "Label_Scan"
        Me.Label_Scan.TabIndex = 8
        Me.Label_Scan.Text = "Continuous Scan"
        '
        'Btn_Continuous_Scan
        '
        Me.Btn_Continuous_Scan.Location = New System.Drawing.Point(130, 64)
        Me.Btn_Continuous_Scan.Name = "Btn_Continuous_Scan"
        Me.Btn_Continuous_Scan.Size = New System.Drawing.Size(85, 25)
        Me.Btn_Continuous_Scan.TabIndex = 9
        Me.Btn_Continuous_Scan.Text = "Start"
        Me.Btn_Continuous_Scan.UseVisualStyleBackColor = True
        '
        'Label_Logger
        '
        Me.Label_Logger.AutoSize = True
        Me.Label_Logger.Location = New System.Drawing.Point(250, 70)
        Me.Label_Logger.Name = "Label_Logger"
        Me.Label_Logger.TabIndex = 10
        Me.Label_Logger.Text = "Data Logger"
        '
        'Btn_StartLogger
        '
        Me.Btn_StartLogger.Location = New System.Drawing.Point(340, 64)
        Me.Btn_StartLogger.Name = "Btn_StartLogger"
        Me.Btn_StartLogger.Size = New System.Drawing.Size(85, 25)
        Me.Btn_StartLogger.TabIndex = 11
        Me.Btn_StartLogger.Text = "Start"
        Me.Btn_StartLogger.UseVisualStyleBackColor = True
        '
        'BT_Acquire
        '
        Me.BT_Acquire.Enabled = False
        Me.BT_Acquire.Location = New System.Drawing.Point(475, 64)
        Me.BT_Acquire.Name = "BT_Acquire"
        Me.BT_Acquire.Size = New System.Drawing.Size(85, 25)
        Me.BT_Acquire.TabIndex = 12
        Me.BT_Acquire.Text = "Acquire"
        Me.BT_Acquire.UseVisualStyleBackColor = True
        '
        'LB_LogStatus
        '
        Me.LB_LogStatus.Location = New System.Drawing.Point(12, 104)
        Me.LB_LogStatus.Name = "LB_LogStatus"
        Me.LB_LogStatus.Size = New System.Drawing.Size(730, 36)
        Me.LB_LogStatus.TabIndex = 13
        '
        'GB_Debug
        '
        Me.GB_Debug.Controls.Add(Me.CC_ResTimeSet)
        Me.GB_Debug.Controls.Add(Me.CC_ResTimeConst)
        Me.GB_Debug.Controls.Add(Me.CC_DriverStatus)
        Me.GB_Debug.Controls.Add(Me.CC_CoilStatus)
        Me.GB_Debug.Controls.Add(Me.CC_FaultStatus)
        Me.GB_Debug.Controls.Add(Me.CC_ModbusErrors)
        Me.GB_Debug.Controls.Add(Me.CC_HeadErrors)
        Me.GB_Debug.Location = New System.Drawing.Point(6, 6)
        Me.GB_Debug.Name = "GB_Debug"
        Me.GB_Debug.Size = New System.Drawing.Size(360, 230)
        Me.GB_Debug.TabIndex = 0
        Me.GB_Debug.TabStop = False
        Me.GB_Debug.Text = "Debug"
        '
        'CC_ResTimeSet
        '
        Me.CC_ResTimeSet._ColorVisible = False
        Me.CC_ResTimeSet._Decimals = 0
        Me.CC_ResTimeSet._LabelText = "Res. Time Set"
        Me.CC_ResTimeSet.Location = New System.Drawing.Point(10, 22)
        Me.CC_ResTimeSet.Name = "CC_ResTimeSet"
        Me.CC_ResTimeSet.Size = New System.Drawing.Size(340, 22)
        Me.CC_ResTimeSet.TabIndex = 0
        '
        'CC_ResTimeConst
        '
        Me.CC_ResTimeConst._ColorVisible = False
        Me.CC_ResTimeConst._LabelText = "Res. Time Const."
        Me.CC_ResTimeConst.Location = New System.Drawing.Point(10, 50)
        Me.CC_ResTimeConst.Name = "CC_ResTimeConst"
        Me.CC_ResTimeConst.Size = New System.Drawing.Size(248, 22)
        Me.CC_ResTimeConst.TabIndex = 1
        '
        'CC_DriverStatus
        '
        Me.CC_DriverStatus._ColorVisible = False
        Me.CC_DriverStatus._LabelText = "Driver Status"
        Me.CC_DriverStatus.Location = New System.Drawing.Point(10, 78)
        Me.CC_DriverStatus.Name = "CC_DriverStatus"
        Me.CC_DriverStatus.Size = New System.Drawing.Size(248, 22)
        Me.CC_DriverStatus.TabIndex = 2
        '
        'CC_CoilStatus
        '
        Me.CC_CoilStatus._ColorVisible = False
        Me.CC_CoilStatus._LabelText = "Coil Status"
        Me.CC_CoilStatus.Location = New System.Drawing.Point(10, 106)
        Me.CC_CoilStatus.Name = "CC_CoilStatus"
        Me.CC_CoilStatus.Size = New System.Drawing.Size(248, 22)
        Me.CC_CoilStatus.TabIndex = 3
        '
        'CC_FaultStatus
        '
        Me.CC_FaultStatus._ColorVisible = False
        Me.CC_FaultStatus._LabelText = "Fault Status"
        Me.CC_FaultStatus.Location = New System.Drawing.Point(10, 134)
        Me.CC_FaultStatus.Name = "CC_FaultStatus"
        Me.CC_FaultStatus.Size = New System.Drawing.Size(248, 22)
        Me.CC_FaultStatus.TabIndex = 4
        '
        'CC_ModbusErrors
        '
        Me.CC_ModbusErrors._ColorVisible = False
        Me.CC_ModbusErrors._LabelText = "Modbus Errors"
        Me.CC_ModbusErrors.Location = New System.Drawing.Point(10, 162)
        Me.CC_ModbusErrors.Name = "CC_ModbusErrors"
        Me.CC_ModbusErrors.Size = New System.Drawing.Size(248, 22)
        Me.CC_ModbusErrors.TabIndex = 5
        '
        'CC_HeadErrors
        '
        Me.CC_HeadErrors._ColorVisible = False
        Me.CC_HeadErrors._LabelText = "Head Errors"
        Me.CC_HeadErrors.Location = New System.Drawing.Point(10, 190)
        Me.CC_HeadErrors.Name = "CC_HeadErrors"
        Me.CC_HeadErrors.Size = New System.Drawing.Size(248, 22)
        Me.CC_HeadErrors.TabIndex = 6
        '
        'Pnl_5293
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "Pnl_5293"
        Me.Size = New System.Drawing.Size(780, 480)
        Me.TabControl1.ResumeLayout(False)
        Me.Tab_Configuration.ResumeLayout(False)
        Me.Tab_Monitor.ResumeLayout(False)
        Me.Tab_Data_Logger.ResumeLayout(False)
        Me.Tab_Debug.ResumeLayout(False)
        Me.GB_Module.ResumeLayout(False)
        Me.GB_Module.PerformLayout()
        Me.GB_Limits.ResumeLayout(False)
        Me.GB_Limits.PerformLayout()
        Me.GB_Monitors.ResumeLayout(False)
        Me.GB_Monitors.PerformLayout()
        Me.GB_Measures.ResumeLayout(False)
        Me.GB_Measures.PerformLayout()
        Me.GB_Graph.ResumeLayout(False)
        Me.GB_Graph.PerformLayout()
        Me.GB_DataLogger.ResumeLayout(False)
        Me.GB_DataLogger.PerformLayout()
        Me.GB_Debug.ResumeLayout(False)
        Me.GB_Debug.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents Tab_Configuration As System.Windows.Forms.TabPage
    Friend WithEvents Tab_Monitor As System.Windows.Forms.TabPage
    Friend WithEvents Tab_Data_Logger As System.Windows.Forms.TabPage
    Friend WithEvents Tab_Debug As System.Windows.Forms.TabPage
    Friend WithEvents GB_Module As System.Windows.Forms.GroupBox
    Friend WithEvents LB_Tag As System.Windows.Forms.Label
    Friend WithEvents CC_Tag As SWC5090.CC_TagTexBox
    Friend WithEvents GB_Limits As System.Windows.Forms.GroupBox
    Friend WithEvents CC_LineVoltNom As SWC5090.CC_TextBox
    Friend WithEvents CC_LineVoltLim As SWC5090.CC_TextBox
    Friend WithEvents CC_LoadCurrNom As SWC5090.CC_TextBox
    Friend WithEvents CC_LoadCurrLim As SWC5090.CC_TextBox
    Friend WithEvents CC_LoadResNom As SWC5090.CC_TextBox
    Friend WithEvents CC_LoadResLim As SWC5090.CC_TextBox
    Friend WithEvents CC_IsoResNom As SWC5090.CC_TextBox
    Friend WithEvents CC_IsoResLim As SWC5090.CC_TextBox
    Friend WithEvents GB_Monitors As System.Windows.Forms.GroupBox
    Friend WithEvents CC_MonLineVolt As SWC5090.CC_Check
    Friend WithEvents CC_MonLoadCurr As SWC5090.CC_Check
    Friend WithEvents CC_MonLoadRes As SWC5090.CC_Check
    Friend WithEvents CC_MonIsoRes As SWC5090.CC_Check
    Friend WithEvents CC_MonCoilShort As SWC5090.CC_Check
    Friend WithEvents GB_Measures As System.Windows.Forms.GroupBox
    Friend WithEvents CC_LineVoltage As SWC5090.CC_TextBoxRO
    Friend WithEvents CC_LoadCurrent As SWC5090.CC_TextBoxRO
    Friend WithEvents CC_LoadOffRes As SWC5090.CC_TextBoxRO
    Friend WithEvents CC_IsolationRes As SWC5090.CC_TextBoxRO
    Friend WithEvents CC_CoilShort As SWC5090.CC_Label
    Friend WithEvents LB_ScanMonitor As System.Windows.Forms.Label
    Friend WithEvents BT_TimerStart As System.Windows.Forms.Button
    Friend WithEvents GB_Graph As System.Windows.Forms.GroupBox
    Friend WithEvents Zg1 As ZedGraph.ZedGraphControl
    Friend WithEvents GB_DataLogger As System.Windows.Forms.GroupBox
    Friend WithEvents Label_Days As System.Windows.Forms.Label
    Friend WithEvents CBox_Days As System.Windows.Forms.ComboBox
    Friend WithEvents Label_Hours As System.Windows.Forms.Label
    Friend WithEvents CBox_Hours As System.Windows.Forms.ComboBox
    Friend WithEvents Label_Min As System.Windows.Forms.Label
    Friend WithEvents CBox_Min As System.Windows.Forms.ComboBox
    Friend WithEvents Label_ScanRate As System.Windows.Forms.Label
    Friend WithEvents CBox_ScanRate As System.Windows.Forms.ComboBox
    Friend WithEvents Label_Scan As System.Windows.Forms.Label
    Friend WithEvents Btn_Continuous_Scan As System.Windows.Forms.Button
    Friend WithEvents Label_Logger As System.Windows.Forms.Label
    Friend WithEvents Btn_StartLogger As System.Windows.Forms.Button
    Friend WithEvents BT_Acquire As System.Windows.Forms.Button
    Friend WithEvents LB_LogStatus As System.Windows.Forms.Label
    Friend WithEvents GB_Debug As System.Windows.Forms.GroupBox
    Friend WithEvents CC_ResTimeSet As SWC5090.CC_TextBox
    Friend WithEvents CC_ResTimeConst As SWC5090.CC_TextBoxRO
    Friend WithEvents CC_DriverStatus As SWC5090.CC_TextBoxRO
    Friend WithEvents CC_CoilStatus As SWC5090.CC_TextBoxRO
    Friend WithEvents CC_FaultStatus As SWC5090.CC_TextBoxRO
    Friend WithEvents CC_ModbusErrors As SWC5090.CC_TextBoxRO
    Friend WithEvents CC_HeadErrors As SWC5090.CC_TextBoxRO
End Class
