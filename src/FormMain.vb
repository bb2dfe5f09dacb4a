' Main window of the configuration tool. It picks a module model from the model menu, a
' configuration file, a factory defaults file or detection over the serial port, lays out either
' Main_Pnl_5293 or Main_Pnl_5072 for it, and moves configuration between the screen, shared module
' variables, files and the module. D5000ModelIndex (0 for no module, 1–5 for the supported types)
' and ModuleInfo.instcode decide most branches, and MainPanelSetup has to run after the index
' changes so that panels, combo lists and menus match it. The load paths reset variables and
' controls, set up the panel, then copy variables to the screen while the Star and ReadModule
' flags are lowered, raising them again afterwards; writing goes the other way, from screen to
' variables, through validation and an erase-and-rewrite over serial to a final EEPROM store. A
' 500 ms timer polls live measurements until it is stopped, with the menu and close box disabled
' meanwhile.
Option Strict Off
Option Explicit On
Option Compare Binary

''' <summary>
''' The form holds one field of its own; the selected model, the file name, the password level and
''' the load/write flags are shared variables read and set by the handlers below.
''' </summary>
Public Class FormMain

#Region "Forms Global"

    ''' <summary>
    ''' Unsaved-changes mark. Boolean Nothing is False. UpdateTitle appends " *" while it is True,
    ''' and each load, save, reset and successful write here sets it back to False.
    ''' </summary>
    Friend AnyChange As Boolean = Nothing

    ''' <summary>
    ''' Updates Main Window title
    ''' </summary>
    ''' <remarks></remarks>
    Friend Sub UpdateTitle()
        Dim strPath() As String
        Dim strTitle As String
        strPath = Split(ModuleFileName, "\")
        If strPath(UBound(strPath)) = "" Then
            ' With no file name the module tag from D5293Info is shown, whatever model is
            ' selected. If the tag is empty too, the element stays empty and the title ends with
            ' the model name and " - ".
            If Not D5293Info.ConfigInfo.tag.value = "" Then
                strPath(UBound(strPath)) = "Module Tag: " & D5293Info.ConfigInfo.tag.value
            End If
        Else
            strPath(UBound(strPath)) = "File Name: " & strPath(UBound(strPath))
        End If
        strTitle = "GalleVel - SWC5090 Configuration Software - "
        ' D5000Models is indexed directly by D5000ModelIndex, so it must hold an entry for index
        ' 0, the no-module state, as well as for 1–5.
        strTitle &= D5000Models(D5000ModelIndex).name & " - " & strPath(UBound(strPath))
        If AnyChange Then strTitle &= " *"
        Text = strTitle
    End Sub

#End Region

#Region "Forms Layout"

    ''' <summary>
    ''' Sets Forms Layout as compatible with the selected Module
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub MainPanelSetup()
        ' The temperature scale menu exists only for indices 3–5, the models shown on
        ' Main_Pnl_5072. It is hidden for no module and for the two Main_Pnl_5293 models.
        If Not D5000ModelIndex = 1 And Not D5000ModelIndex = 2 And Not D5000ModelIndex = 0 Then
            TemperatureScaleMenu.Enabled = True
            TemperatureScaleMenu.Visible = True
        Else
            TemperatureScaleMenu.Enabled = False
            TemperatureScaleMenu.Visible = False
        End If

        ' Every case sets the visibility of both main panels, so at most one of them is shown.
        ' Cases 3–5 also clear and refill several combo lists, which drops any selection in them.
        ' The load paths in this form therefore follow this method with ComboBoxesInizialization
        ' or VarsToScreen.
        Select Case D5000ModelIndex
            Case 0 ' No Module
                ' SelectedPwd 1 comes from the "pwd=Coll" command-line argument. In the no-module
                ' state that mode shows IdentifyPanel1 and hides the Read button and the main
                ' menu, while the normal modes show the info label and enable Read.
                If SelectedPwd = 1 Then
                    LB_Info.Visible = False

                    IdentifyPanel1.Visible = True
                    BT_Read.Visible = False
                    MN_Main.Visible = False
                Else
                    LB_Info.Visible = True
                    BT_Read.Enabled = True
                End If

                BT_Write.Visible = False
                Main_Pnl_5293.Visible = False
                Main_Pnl_5072.Visible = False
                ' Clearing the file name here makes the end of this method disable File Save.
                ' UpdateTitle then falls back to the module tag.
                ModuleFileName = ""

                MN_FilePreview.Enabled = False
                MN_FilePrint.Enabled = False

                ' Read is enabled on every pass through the no-module case. A failed module read
                ' that has already reset the index to 0 gets the button back through this case.
                BT_Read.Enabled = True

            Case 1 ' Selected model D5200
                ' The timer combos start at days 0, hours 0, minutes index 1 and scan rate 0.
                ' These are the same starting values used for Main_Pnl_5072 in cases 3–5 and in
                ' ComboBoxesInizialization.
                Main_Pnl_5293.CBox_Days.SelectedIndex = 0
                Main_Pnl_5293.CBox_Hours.SelectedIndex = 0
                Main_Pnl_5293.CBox_Min.SelectedIndex = 1
                Main_Pnl_5293.CBox_ScanRate.SelectedIndex = 0
                LB_Info.Visible = False
                BT_Write.Enabled = True
                BT_Write.Visible = True
                Main_Pnl_5293.Visible = True
                Main_Pnl_5072.Visible = False
                MN_FilePreview.Enabled = True
                MN_FilePrint.Enabled = True

                Main_Pnl_5293.GraphD5200Inizialization()
                Main_Pnl_5293.Focus()
                LoadFactorySettings.Visible = False
            ' Same settings as case 1. Only the position of the graph initialization in the
            ' sequence differs.
            Case 2 ' Selected model D5200
                Main_Pnl_5293.CBox_Days.SelectedIndex = 0
                Main_Pnl_5293.CBox_Hours.SelectedIndex = 0
                Main_Pnl_5293.CBox_Min.SelectedIndex = 1
                Main_Pnl_5293.CBox_ScanRate.SelectedIndex = 0
                Main_Pnl_5293.GraphD5200Inizialization()
                LB_Info.Visible = False
                BT_Write.Enabled = True
                BT_Write.Visible = True
                Main_Pnl_5293.Visible = True
                Main_Pnl_5072.Visible = False
                MN_FilePreview.Enabled = True
                MN_FilePrint.Enabled = True
                Main_Pnl_5293.Focus()
                LoadFactorySettings.Visible = False
            Case 3 ' Selected model D5072S
                ' Index 3 has a single input. The controls for input B, output 2 and the second
                ' channel are hidden, and the alarm status group is shown without its alarm 1
                ' label and indicator.
                Main_Pnl_5072.GB_AlarmStatus1.Visible = True
                Main_Pnl_5072.lbl_Alarm1.Visible = False
                Main_Pnl_5072.CC_Alarm1.Visible = False
                Main_Pnl_5072.lbl_MessageDisable.Visible = False
                Main_Pnl_5072.lbl_AlarmB.Visible = False
                Main_Pnl_5293.GraphD5200Inizialization()
                Main_Pnl_5072.GB_Input_B_Debug.Visible = False
                Main_Pnl_5072.CBox_relaySwitch1.Visible = False
                ' The groups are moved to their single-input positions before the panel is made
                ' visible further down.
                Me.ResizeD5072S_Panels()
                Main_Pnl_5072.CBox_Out2.Visible = False
                Main_Pnl_5072.CBox_Ch2.Visible = False
                Main_Pnl_5072.GB_Configuration_B.Visible = False
                LB_Info.Visible = False
                Main_Pnl_5072.BT_TimerStart_5072.Enabled = True
                BT_Write.Enabled = True
                BT_Write.Visible = True
                Main_Pnl_5293.Visible = False
                Main_Pnl_5072.Visible = True
                ' Trims CB_Alr2_Output2_Functions back to its first entry by removing indices 5
                ' down to 1. After index 4 has filled it with six entries, the loop removes the
                ' last five and leaves "Input 1". Going downwards keeps every index valid as the
                ' list shrinks. The list must hold at least six entries whenever it holds more
                ' than one.
                If Main_Pnl_5072.CB_Alr2_Output2_Functions.Items.Count > 1 Then
                    For Ind = 5 To 1 Step -1
                        Main_Pnl_5072.CB_Alr2_Output2_Functions.Items.RemoveAt(Ind)
                    Next
                End If
                Main_Pnl_5072.GB_Input_B.Visible = False
                Main_Pnl_5072.GB_Alarm_Out1.Visible = False
                Main_Pnl_5072.GB_Output_2.Visible = False
                Main_Pnl_5072.GB_OUT2_DEBUG_CAL.Visible = False
                Main_Pnl_5072.CB_Output1_Functions.Items.Clear()
                Main_Pnl_5072.CB_Output1_Functions.Items.Add("Input 1")
                Main_Pnl_5072.CB_Cold_Junction_Source_A.Items.Clear()
                Main_Pnl_5072.CB_Cold_Junction_Source_A.Items.Add("Automatic")
                Main_Pnl_5072.CB_Cold_Junction_Source_A.Items.Add("Fixed")
                MN_FilePreview.Enabled = True
                MN_FilePrint.Enabled = True

                ' The "4 Wires" connection is added back for indices 3 and 5 and removed for index
                ' 4. The Contains test stops it from being added twice when this method runs
                ' again.
                If Not Main_Pnl_5072.CB_Sensor_Connection_A_2.Items.Contains("4 Wires") Then
                    Main_Pnl_5072.CB_Sensor_Connection_A_2.Items.Add("4 Wires")
                End If
                If Not Main_Pnl_5072.CB_Sensor_Connection_B_2.Items.Contains("4 Wires") Then
                    Main_Pnl_5072.CB_Sensor_Connection_B_2.Items.Add("4 Wires")
                End If
                Main_Pnl_5072.Focus()
                ' The graph of Main_Pnl_5072 is initialized after the panel gets focus. This case
                ' also initialized the Main_Pnl_5293 graph earlier.
                Main_Pnl_5072.GraphInizialization()
                Main_Pnl_5072.CBox_Days.SelectedIndex = 0
                Main_Pnl_5072.CBox_Hours.SelectedIndex = 0
                Main_Pnl_5072.CBox_Min.SelectedIndex = 1
                Main_Pnl_5072.CBox_ScanRate.SelectedIndex = 0
                Main_Pnl_5072.CC_Red_LED_3.Visible = False
                Main_Pnl_5072.CBox_relaySwitch1.Visible = False
            ' Index 4 has two inputs and two outputs. The three output-function lists are rebuilt
            ' with six entries that combine the inputs, so they get a fresh selection from
            ' ComboBoxesInizialization or VarsToScreen.
            Case 4 'Selected model D5072D
                Main_Pnl_5072.GB_AlarmStatus1.Visible = False
                Main_Pnl_5072.CC_Red_LED_3.Visible = False
                Me.ResizeD5072D_Panels()
                Main_Pnl_5072.CBox_Out2.Visible = True
                Main_Pnl_5072.CBox_Ch2.Visible = True
                Main_Pnl_5072.GB_Configuration_B.Visible = True
                Main_Pnl_5072.BT_TimerStart_5072.Enabled = True
                BT_Write.Enabled = True
                BT_Write.Visible = True
                LB_Info.Visible = False
                Main_Pnl_5293.Visible = False
                Main_Pnl_5072.Visible = True
                Main_Pnl_5072.GB_Input_B.Visible = True
                Main_Pnl_5072.GB_Input_B_Debug.Visible = True
                Main_Pnl_5072.GB_OUT2_DEBUG_CAL.Enabled = True
                Main_Pnl_5072.GB_OUT2_DEBUG_CAL.Visible = True
                ' Output 2 is enabled only when alarm type 2 reads "None". With any other alarm
                ' type, the group keeps whatever Enabled state it already had.
                If Main_Pnl_5072.CB_Alr_Type_2.Text = "None" Then
                    Main_Pnl_5072.GB_Output_2.Enabled = True
                End If
                Main_Pnl_5072.GB_Output_2.Visible = True
                Main_Pnl_5072.GB_Alarm_Out1.Visible = False
                ' Each list is cleared before it is filled, so running setup repeatedly never
                ' duplicates entries.
                Main_Pnl_5072.CB_Output1_Functions.Items.Clear()
                Main_Pnl_5072.CB_Output1_Functions.Items.Add("Input 1")
                Main_Pnl_5072.CB_Output1_Functions.Items.Add("Input 2")
                Main_Pnl_5072.CB_Output1_Functions.Items.Add("Input 1 + Input 2")
                Main_Pnl_5072.CB_Output1_Functions.Items.Add("Input 1 - Input 2")
                Main_Pnl_5072.CB_Output1_Functions.Items.Add("Min(Input 1 ,  Input 2)")
                Main_Pnl_5072.CB_Output1_Functions.Items.Add("Max(Input 1 ,  Input 2)")
                Main_Pnl_5072.CB_Output2_Functions.Items.Clear()
                Main_Pnl_5072.CB_Output2_Functions.Items.Add("Input 1")
                Main_Pnl_5072.CB_Output2_Functions.Items.Add("Input 2")
                Main_Pnl_5072.CB_Output2_Functions.Items.Add("Input 1 + Input 2")
                Main_Pnl_5072.CB_Output2_Functions.Items.Add("Input 1 - Input 2")
                Main_Pnl_5072.CB_Output2_Functions.Items.Add("Min(Input 1 ,  Input 2)")
                Main_Pnl_5072.CB_Output2_Functions.Items.Add("Max(Input 1 ,  Input 2)")
                Main_Pnl_5072.CB_Alr2_Output2_Functions.Items.Clear()
                Main_Pnl_5072.CB_Alr2_Output2_Functions.Items.Add("Input 1")
                Main_Pnl_5072.CB_Alr2_Output2_Functions.Items.Add("Input 2")
                Main_Pnl_5072.CB_Alr2_Output2_Functions.Items.Add("Input 1 + Input 2")
                Main_Pnl_5072.CB_Alr2_Output2_Functions.Items.Add("Input 1 - Input 2")
                Main_Pnl_5072.CB_Alr2_Output2_Functions.Items.Add("Min(Input 1 ,  Input 2)")
                Main_Pnl_5072.CB_Alr2_Output2_Functions.Items.Add("Max(Input 1 ,  Input 2)")
                ' "Other Input" as a cold junction source is offered only here. Indices 3 and 5
                ' rebuild the list with two entries.
                Main_Pnl_5072.CB_Cold_Junction_Source_A.Items.Clear()
                Main_Pnl_5072.CB_Cold_Junction_Source_A.Items.Add("Automatic")
                Main_Pnl_5072.CB_Cold_Junction_Source_A.Items.Add("Fixed")
                Main_Pnl_5072.CB_Cold_Junction_Source_A.Items.Add("Other Input")
                Main_Pnl_5072.CB_Output2_Type.Enabled = True
                Main_Pnl_5072.txt_Output2_Low.Enabled = True
                Main_Pnl_5072.txt_Output2_High.Enabled = True
                Main_Pnl_5072.txt_Fault_Output_Value_Out2.Visible = True
                If D5000ModelIndex = 4 Then
                    If Main_Pnl_5072.CB_Sensor_Connection_A_2.Items.Contains("4 Wires") Then
                        ' For index 4 the "4 Wires" option is removed from both second-connection
                        ' lists. Remove on an absent item would do nothing, but the Contains test
                        ' keeps the two directions symmetrical with cases 3 and 5.
                        Main_Pnl_5072.CB_Sensor_Connection_A_2.Items.Remove("4 Wires")
                    End If
                    If Main_Pnl_5072.CB_Sensor_Connection_B_2.Items.Contains("4 Wires") Then
                        Main_Pnl_5072.CB_Sensor_Connection_B_2.Items.Remove("4 Wires")
                    End If
                End If
                MN_FilePreview.Enabled = True
                MN_FilePrint.Enabled = True
                Main_Pnl_5072.CBox_Days.SelectedIndex = 0
                Main_Pnl_5072.CBox_Hours.SelectedIndex = 0
                Main_Pnl_5072.CBox_Min.SelectedIndex = 1
                Main_Pnl_5072.CBox_ScanRate.SelectedIndex = 0
                Main_Pnl_5072.Focus()
                Main_Pnl_5072.GraphInizialization()

            ' Index 5 is a single input like index 3. It also shows the alarm 1 label and
            ' indicator, the third LED, both relay switches and the alarm output 1 group, and it
            ' uses its own layout.
            Case 5 ' Selected model D5073S
                Main_Pnl_5072.lbl_Alarm1.Visible = True
                Main_Pnl_5072.CC_Alarm1.Visible = True
                Main_Pnl_5072.GB_AlarmStatus1.Visible = True
                Main_Pnl_5072.lbl_MessageDisable.Visible = False
                Main_Pnl_5072.lbl_AlarmB.Visible = False
                Main_Pnl_5072.CC_Red_LED_3.Visible = True
                Main_Pnl_5072.CBox_relaySwitch1.Visible = True
                Main_Pnl_5072.GB_Input_B_Debug.Visible = False
                Main_Pnl_5072.CBox_relaySwitch2.Visible = True
                Me.ResizeD5073S_Panels()
                Main_Pnl_5072.CBox_Out2.Visible = False
                Main_Pnl_5072.CBox_Ch2.Visible = False
                Main_Pnl_5072.GB_Configuration_B.Visible = False
                LB_Info.Visible = False
                Main_Pnl_5072.BT_TimerStart_5072.Enabled = True
                BT_Write.Enabled = True
                BT_Write.Visible = True
                Main_Pnl_5293.Visible = False
                Main_Pnl_5072.Visible = True
                Main_Pnl_5072.GB_Input_B.Visible = False
                Main_Pnl_5072.GB_Output_2.Visible = False
                Main_Pnl_5072.GB_Input_B_Debug.Enabled = False
                Main_Pnl_5072.GB_OUT2_DEBUG_CAL.Visible = False
                Main_Pnl_5072.GB_Alarm_Out1.Visible = True
                Main_Pnl_5072.CB_Output1_Functions.Items.Clear()
                Main_Pnl_5072.CB_Output1_Functions.Items.Add("Input 1")
                ' The same trim to a single "Input 1" entry as in case 3. It has the same
                ' requirement of at least six entries when there is more than one.
                If Main_Pnl_5072.CB_Alr2_Output2_Functions.Items.Count > 1 Then
                    For Ind = 5 To 1 Step -1
                        Main_Pnl_5072.CB_Alr2_Output2_Functions.Items.RemoveAt(Ind)
                    Next
                End If
                Main_Pnl_5072.CB_Cold_Junction_Source_A.Items.Clear()
                Main_Pnl_5072.CB_Cold_Junction_Source_A.Items.Add("Automatic")
                Main_Pnl_5072.CB_Cold_Junction_Source_A.Items.Add("Fixed")
                MN_FilePreview.Enabled = True
                MN_FilePrint.Enabled = True
                If Not Main_Pnl_5072.CB_Sensor_Connection_A_2.Items.Contains("4 Wires") Then
                    Main_Pnl_5072.CB_Sensor_Connection_A_2.Items.Add("4 Wires")
                End If
                If Not Main_Pnl_5072.CB_Sensor_Connection_B_2.Items.Contains("4 Wires") Then
                    Main_Pnl_5072.CB_Sensor_Connection_B_2.Items.Add("4 Wires")
                End If
                Main_Pnl_5072.Focus()
                Main_Pnl_5072.GraphInizialization()

        End Select
        ' File Save is enabled only while a file name is set. A configuration read from the module
        ' or chosen from the model menu must first be saved with Save As or come from an opened
        ' file.
        UpdateTitle()
        If ModuleFileName <> "" Then
            MN_FileSave.Enabled = True
        Else
            MN_FileSave.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Sets panel layout
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub FormMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        'Initialize D5200 panel
        Main_Pnl_5293.Load_5293()
        ' The start buttons of both panels and the continuous-scan button share one handler. Each
        ' click toggles the same TickTimer through TmStartStop.
        AddHandler Main_Pnl_5072.BT_TimerStart_5072.Click, AddressOf BT_TimerStart_Click
        AddHandler Main_Pnl_5293.BT_TimerStart.Click, AddressOf BT_TimerStart_Click
        AddHandler Main_Pnl_5293.Btn_Continuous_Scan.Click, AddressOf BT_TimerStart_Click

        'Form layout setup
        ResizePanel()

        'Ini file reading
        If Not IniFileRead() Then
            ' If IniFileRead reports failure, the form closes from inside Load, and Exit Sub keeps
            ' the rest of the start-up from running.
            Me.Close()
            Exit Sub
        End If

        ' show Splash
        Dim frmSplash As FormSplash
        ' The splash is modal. Load continues only after it closes and is disposed.
        frmSplash = New FormSplash
        frmSplash.ShowDialog()
        frmSplash.Dispose()

        ' command line check
        If My.Application.CommandLineArgs.Count > 0 Then
            Dim pwd() As String

            ' Only the first argument is examined, split at "=". "pwd=Debug" gives {"pwd",
            ' "Debug"}, and "pwd=Coll=x" still matches Coll because only parts 0 and 1 are
            ' compared. An argument that matches neither leaves SelectedPwd as it was.
            pwd = Split(My.Application.CommandLineArgs.Item(0), "=")
            If pwd.Length >= 2 Then
                If pwd(0) = "pwd" Then
                    ' Debug mode shows the hidden tabs and sets SelectedPwd 2. That value keeps
                    ' the normal confirmation prompts and makes WriteOnModule also write
                    ' calibration, which it does whenever SelectedPwd is not 0.
                    If pwd(1) = "Debug" Then ' debug command line argument
                        'Tab visualization
                        UnHideTabPageD5000(0)
                        UnHideTabPageD5000(1)
                        UnHideTabPageD5200(2)
                        SelectedPwd = 2
                        Debug = True
                    ElseIf pwd(1) = "Coll" Then ' calib command line argument
                        ' With SelectedPwd 1, WriteOnModule skips its confirmation and success
                        ' messages, and start-up skips module detection. MainPanelSetup uses the
                        ' same value to show IdentifyPanel1 while no module is selected.
                        SelectedPwd = 1
                        'Tab visualization
                        UnHideTabPageD5000(0)
                        UnHideTabPageD5000(1)
                        HideTabPageD5000(Main_Pnl_5072.Tab_Configuration)
                        HideTabPageD5000(Main_Pnl_5072.Tab_Data_Logger)
                        HideTabPageD5000(Main_Pnl_5072.Tab_Monitor)
                        ' Calibration mode fixes the window size so that Collaudo1 fits below the
                        ' panel area at y 520.
                        Me.MaximumSize = New Size(780, 760)
                        Me.Size = New Size(780, 760)
                        Collaudo1.Visible = True
                        Collaudo1.Location = New System.Drawing.Point(0, 520)
                    End If
                End If
            End If
        Else
            ' With no arguments, SelectedPwd 0 means calibration data is never written to the
            ' module.
            SelectedPwd = 0
        End If

        ' The index is set before the initializations because TextBoxesInizialization and
        ' MainPanelSetup both branch on it.
        D5000ModelIndex = 0 ' No Module

        AnyChange = False ' Any Change inizialization

        ' Reset order: variables, text boxes, combos, check boxes, then layout. Changing combo
        ' selections may fire panel handlers, which is one reason the layout comes last.
        VariablesInizialization() 'Variables inizialization
        TextBoxesInizialization() 'TextBoxex inizialization
        ComboBoxesInizialization() 'Combobox inizialization
        CheckBoxesInizialization() 'Checkbox inizialization
        'Visualize the Selected model Main Panel
        MainPanelSetup()
        ' Detection is skipped in calibration mode. For the other modes a found module leads to a
        ' prompt, and a missing one leaves the no-module layout in place.
        If Not SelectedPwd = 1 Then
            If AvailableDevices() Then
                Dim modelStr As String = ""
                ' AvailableDevices has already limited instcode to 1–5, so one of the five tests
                ' below always names the model in the prompt.
                If ModuleInfo.instcode.value = 1 Then
                    modelStr = "D5293S"
                End If
                If ModuleInfo.instcode.value = 2 Then
                    modelStr = "D5294S"
                End If
                If ModuleInfo.instcode.value = 3 Then
                    modelStr = "D5072S"
                End If
                If ModuleInfo.instcode.value = 4 Then
                    modelStr = "D5072D"
                End If
                If ModuleInfo.instcode.value = 5 Then
                    modelStr = "D5273S"
                End If
                Select Case MsgBox("Detected " & modelStr & " on port " & MainComName & vbCrLf & _
                           "Read configuration from module?", MsgBoxStyle.YesNo)
                    Case MsgBoxResult.Yes
                        ' Yes reads the configuration as if Read had been pressed, with Btn_Read
                        ' raised for the duration.
                        BtnVirtualClick()
                    Case MsgBoxResult.No
                        ' No repeats the start-up reset. The index is still 0, so the layout stays
                        ' in the no-module state.
                        VariablesInizialization()
                        TextBoxesInizialization()
                        ComboBoxesInizialization()
                        CheckBoxesInizialization()
                        MainPanelSetup()
                End Select
            End If
        End If

    End Sub

    ''' <summary>
    ''' Looks for available Modules Communication
    ''' </summary>
    ''' <returns>A boolean value</returns>
    ''' <remarks></remarks>
    Private Function AvailableDevices() As Boolean

        ' This is a silent probe. A failed identification read or an unexpected gmcode returns
        ' False with no message, and only an instcode outside 1–5 is reported. It runs the same
        ' checks as ReadFromModule but leaves D5000ModelIndex alone.
        FormComSetup.InitializeComPort()
        If Not ModuleInfo.ReadSerial() Then
            Return False
        End If
        ' 18253 is the gmcode value that every identification check in this form requires.
        ' ModuleInfo_Standard writes the same value.
        If Not ModuleInfo.gmcode.value = 18253 Then
            Return False
        End If
        ' The accepted range 1–5 matches the model indices that MainPanelSetup handles.
        If ModuleInfo.instcode.value < 1 Or ModuleInfo.instcode.value > 5 Then
            MsgError("Not a supported Module Type (code " & ModuleInfo.instcode.value & ")")
            Return False
        End If
        Return True

    End Function

    ''' <summary>
    ''' Disconnects whether from serial port is closed and writes configuration to ini file
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub FormMain_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.FormClosed

        ' Runs only after closing was not cancelled. The port is released before the ini settings
        ' are written.
        CloseComPort(MainComPort)
        IniFileWrite()

    End Sub

    ''' <summary>
    ''' Displays the possible change points and asks if the user is sure to close the Form 
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub FormMain_Closing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' The exit question is asked only when Eula is set. Setting e.Cancel keeps the window
        ' open, and FormClosed then does not fire.
        If Eula Then
            If Not MsgYesNo("Exit Program?") Then
                e.Cancel = True
            End If
        End If

    End Sub

#End Region

#Region "Variables"

    ''' <summary>
    ''' Resets Module Variables
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub VariablesInizialization()

        ' Zeroes each listed D5072Info.ConfigInfo field and leaves D5293Info and ModuleInfo alone.
        ' ReadFromModule calls it before reading, so a field the reads do not fill holds zero
        ' rather than a value left from an earlier module or file.
        D5072Info.ConfigInfo.SensConnection_A.value = 0
        D5072Info.ConfigInfo.SensTypeA.value = 0
        D5072Info.ConfigInfo.ColdJunctTempA.value = 0
        D5072Info.ConfigInfo.Offset_A.value = 0
        D5072Info.ConfigInfo.Mult_A.value = 0
        D5072Info.ConfigInfo.Div_A.value = 0
        D5072Info.ConfigInfo.SensConnection_B.value = 0
        D5072Info.ConfigInfo.SensTypeB.value = 0
        D5072Info.ConfigInfo.ColdJunctTempB.value = 0
        D5072Info.ConfigInfo.Offset_B.value = 0
        D5072Info.ConfigInfo.Mult_B.value = 0
        D5072Info.ConfigInfo.Div_B.value = 0
        D5072Info.ConfigInfo.ColdJunctSource.value = 0
        D5072Info.ConfigInfo.CustomAddr.value = 0
        D5072Info.ConfigInfo.CustomData.value = 0
        D5072Info.ConfigInfo.OutputType1.value = 0
        D5072Info.ConfigInfo.OutputLow1.value = 0
        D5072Info.ConfigInfo.OutputURange1.value = 0
        D5072Info.ConfigInfo.OutputHigh1.value = 0
        D5072Info.ConfigInfo.OutputORange1.value = 0
        D5072Info.ConfigInfo.InputLow1.value = 0
        D5072Info.ConfigInfo.InputHigh1.value = 0
        D5072Info.ConfigInfo.FltCfgOut1.value = 0
        D5072Info.ConfigInfo.OutputFltCurr1.value = 0
        D5072Info.ConfigInfo.OutputType2.value = 0
        D5072Info.ConfigInfo.OutputLow2.value = 0
        D5072Info.ConfigInfo.OutputURange2.value = 0
        D5072Info.ConfigInfo.OutputHigh2.value = 0
        D5072Info.ConfigInfo.OutputORange2.value = 0
        D5072Info.ConfigInfo.InputLow2.value = 0
        D5072Info.ConfigInfo.InputHigh2.value = 0
        D5072Info.ConfigInfo.FltCfgOut2.value = 0
        D5072Info.ConfigInfo.OutputFltCurr2.value = 0
        D5072Info.ConfigInfo.AlrCfg1.value = 0
        D5072Info.ConfigInfo.Alr1FltCfg.value = 0
        D5072Info.ConfigInfo.Alr1InputType.value = 0
        D5072Info.ConfigInfo.AlrThrL1.value = 0
        D5072Info.ConfigInfo.AlrHystL1.value = 0
        D5072Info.ConfigInfo.AlrThrH1.value = 0
        D5072Info.ConfigInfo.AlrHystH1.value = 0
        D5072Info.ConfigInfo.AlrDelayOn1.value = 0
        D5072Info.ConfigInfo.AlrDelayOff1.value = 0
        D5072Info.ConfigInfo.AlrCfg2.value = 0
        D5072Info.ConfigInfo.Alr2FltCfg.value = 0
        D5072Info.ConfigInfo.Alr2InputType.value = 0
        D5072Info.ConfigInfo.AlrThrL2.value = 0
        D5072Info.ConfigInfo.AlrHystL2.value = 0
        D5072Info.ConfigInfo.AlrThrH2.value = 0
        D5072Info.ConfigInfo.AlrHystH2.value = 0
        D5072Info.ConfigInfo.AlrDelayOn2.value = 0
        D5072Info.ConfigInfo.AlrDelayOff2.value = 0
        D5072Info.ConfigInfo.sEpWrite.value = 0
        D5072Info.ConfigInfo.HeadACommErr.value = 0
        D5072Info.ConfigInfo.HeadBCommErr.value = 0
        D5072Info.ConfigInfo.TagI.value = 0
        D5072Info.ConfigInfo.TagII.value = 0
        D5072Info.ConfigInfo.Custom.value = 0

    End Sub

    ''' <summary>
    ''' Comboboxes inizialization
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ComboBoxesInizialization()

        ' Selects the first entry in each listed Main_Pnl_5072 combo. Setting SelectedIndex to 0
        ' on an empty list throws ArgumentOutOfRangeException, so lists that MainPanelSetup
        ' rebuilds must already be filled when this runs. A changed selection raises
        ' SelectedIndexChanged on the panel.
        Main_Pnl_5072.CB_Sensor_Connection_A_1.SelectedIndex = 0
        Main_Pnl_5072.CB_Sensor_Connection_A_2.SelectedIndex = 0
        Main_Pnl_5072.CB_Sensor_Connection_B_1.SelectedIndex = 0
        Main_Pnl_5072.CB_Sensor_Connection_B_2.SelectedIndex = 0
        Main_Pnl_5072.Cb_Sensor_Type_B.SelectedIndex = 0
        Main_Pnl_5072.CB_Sensor_Type_A.SelectedIndex = 0
        Main_Pnl_5072.CB_Cold_Junction_Source_A.SelectedIndex = 0
        Main_Pnl_5072.CB_Integration_Speed_A.SelectedIndex = 0
        Main_Pnl_5072.CB_Mains_Frequency_A.SelectedIndex = 0
        Main_Pnl_5072.CustomSensor_Panel1.cbxCustom.SelectedIndex = 0
        Main_Pnl_5072.CBox_Days.SelectedIndex = 0
        Main_Pnl_5072.CBox_Hours.SelectedIndex = 0
        ' Minutes start at index 1 here as well, matching the timer combos set in MainPanelSetup.
        Main_Pnl_5072.CBox_Min.SelectedIndex = 1
        Main_Pnl_5072.CBox_ScanRate.SelectedIndex = 0
        Main_Pnl_5072.CB_Output1_Functions.SelectedIndex = 0
        Main_Pnl_5072.CB_Output1_Type.SelectedIndex = 0
        Main_Pnl_5072.CB_Output2_Functions.SelectedIndex = 0
        Main_Pnl_5072.CB_Output2_Type.SelectedIndex = 0
        Main_Pnl_5072.CB_Alr_Condition_2.SelectedIndex = 0
        Main_Pnl_5072.CB_Alr_Fault_2.SelectedIndex = 0
        Main_Pnl_5072.CB_Alr_Type_2.SelectedIndex = 0
        Main_Pnl_5072.CB_Output1_Type.SelectedIndex = 0
        Main_Pnl_5072.CB_Alr_Condition_1.SelectedIndex = 0
        Main_Pnl_5072.CB_Alr_Fault_1.SelectedIndex = 0
        Main_Pnl_5072.CB_Alr_Type_1.SelectedIndex = 0
        Main_Pnl_5072.CB_Cold_Junction_Source_B.SelectedIndex = 0
        Main_Pnl_5072.CB_Integration_Speed_B.SelectedIndex = 0
        Main_Pnl_5072.CB_Alr1_Output1_Functions.SelectedIndex = 0
        Main_Pnl_5072.CB_Alr2_Output2_Functions.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Checkboxes inizialization
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub CheckBoxesInizialization()

        ' Clears the channel and output check boxes and every fault flag in the four
        ' fault-configuration controls for outputs 1 and 2.
        Main_Pnl_5072.CBox_Ch1.Checked = False
        Main_Pnl_5072.CBox_Ch2.Checked = False
        Main_Pnl_5072.CBox_Out1.Checked = False
        Main_Pnl_5072.CBox_Out2.Checked = False
        Main_Pnl_5072.AlarmFaultConfigurationOut11.CBox_Burnout_Out1.Checked = False
        Main_Pnl_5072.AlarmFaultConfigurationOut11.CBox_Internal_Fault_Out1.Checked = False
        Main_Pnl_5072.AlarmFaultConfigurationOut11.CBox_Module_Out_Of_Range_Out1.Checked = False
        Main_Pnl_5072.AlarmFaultConfigurationOut11.CBox_Sens_Out_Of_Range_Out1.Checked = False
        Main_Pnl_5072.AlarmFaultConfigurationOut21.CBox_Burnout_Out2.Checked = False
        Main_Pnl_5072.AlarmFaultConfigurationOut21.CBox_Internal_Fault_Out2.Checked = False
        Main_Pnl_5072.AlarmFaultConfigurationOut21.CBox_Module_Out_Of_Range_Out2.Checked = False
        Main_Pnl_5072.AlarmFaultConfigurationOut21.CBox_Sens_Out_Of_Range_Out2.Checked = False
        Main_Pnl_5072.FaultConfigurationOut11.CBox_Burnout_Out1.Checked = False
        Main_Pnl_5072.FaultConfigurationOut11.CBox_Internal_Fault_Out1.Checked = False
        Main_Pnl_5072.FaultConfigurationOut11.CBox_Module_Out_Of_Range_Out1.Checked = False
        Main_Pnl_5072.FaultConfigurationOut11.CBox_Out_Saturation_Out1.Checked = False
        Main_Pnl_5072.FaultConfigurationOut11.CBox_Sens_Out_Of_Range_Out1.Checked = False
        Main_Pnl_5072.FaultConfigurationOut21.CBox_Burnout_Out2.Checked = False
        Main_Pnl_5072.FaultConfigurationOut21.CBox_Internal_Fault_Out2.Checked = False
        Main_Pnl_5072.FaultConfigurationOut21.CBox_Module_Out_Of_Range_Out2.Checked = False
        Main_Pnl_5072.FaultConfigurationOut21.CBox_Out_Saturation_Out2.Checked = False
        Main_Pnl_5072.FaultConfigurationOut21.CBox_Sens_Out_Of_Range_Out2.Checked = False

    End Sub

    ''' <summary>
    ''' Inizializes Textboxes on Main Form
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub TextBoxesInizialization()

        'Setting the TextBoxes Text
        Main_Pnl_5072.txt_Tag_ChannelI_1.Text = "0"
        Main_Pnl_5072.txt_Tag_ChannelII_1.Text = "0"
        ' A temperature input is one whose connection combo reads "RTD" or "TC". In Fahrenheit its
        ' limits and cold-junction boxes default to "32.0", the Fahrenheit value of 0 °C, and they
        ' default to "0.0" otherwise. For example, Fahrenheit with A_1 set to "TC" puts "32.0" in
        ' the four A boxes.
        If TemperatureScaleSelected = TTemperatureScale.Fahrenheit And (Main_Pnl_5072.CB_Sensor_Connection_A_1.Text = "RTD" Or Main_Pnl_5072.CB_Sensor_Connection_A_1.Text = "TC") Then
            Main_Pnl_5072.Txt_Input_Low_Out1.Text = "32.0"
            Main_Pnl_5072.Txt_Input_High_Out1.Text = "32.0"
            Main_Pnl_5072.txt_Cold_Junction_Temperature_A.Text = "32.0"
            Main_Pnl_5072.txt_Cold_Junction_Temperature_Measured_A.Text = "32.0"
        Else
            Main_Pnl_5072.Txt_Input_Low_Out1.Text = "0.0"
            Main_Pnl_5072.Txt_Input_High_Out1.Text = "0.0"
            Main_Pnl_5072.txt_Cold_Junction_Temperature_A.Text = "0.0"
            Main_Pnl_5072.txt_Cold_Junction_Temperature_Measured_A.Text = "0.0"
        End If

        If TemperatureScaleSelected = TTemperatureScale.Fahrenheit And (Main_Pnl_5072.CB_Sensor_Connection_B_1.Text = "RTD" Or Main_Pnl_5072.CB_Sensor_Connection_B_1.Text = "TC") Then
            Main_Pnl_5072.Txt_Input_Low_Out2.Text = "32.0"
            Main_Pnl_5072.Txt_Input_High_Out2.Text = "32.0"
            Main_Pnl_5072.txt_Cold_Junction_Temperature_B.Text = "32.0"
            Main_Pnl_5072.txt_Cold_Junction_Temperature_Measured_B.Text = "32.0"
        Else
            Main_Pnl_5072.Txt_Input_Low_Out2.Text = "0.0"
            Main_Pnl_5072.Txt_Input_High_Out2.Text = "0.0"
            Main_Pnl_5072.txt_Cold_Junction_Temperature_B.Text = "0.0"
            Main_Pnl_5072.txt_Cold_Junction_Temperature_Measured_B.Text = "0.0"
        End If
        ' Alarm 1 thresholds are set here only for index 5. Both Fahrenheit branches decide by the
        ' A connection, so the function chosen in CB_Alr1_Output1_Functions does not change the
        ' outcome. In Celsius the block below sets them.
        If D5000ModelIndex = 5 Then
            If TemperatureScaleSelected = TTemperatureScale.Fahrenheit And Main_Pnl_5072.CB_Alr1_Output1_Functions.Text = "Input 2" Then
                If Main_Pnl_5072.CB_Sensor_Connection_A_1.Text = "RTD" Or Main_Pnl_5072.CB_Sensor_Connection_A_1.Text = "TC" Then
                    Main_Pnl_5072.txt_LowThr_1.Text = "32.0"
                    Main_Pnl_5072.txt_HighThr_1.Text = "32.0"
                    Main_Pnl_5072.txt_LowHyst_1.Text = "32.0"
                    Main_Pnl_5072.txt_HighHyst_1.Text = "32.0"
                Else
                    Main_Pnl_5072.txt_LowThr_1.Text = "0.0"
                    Main_Pnl_5072.txt_HighThr_1.Text = "0.0"
                    Main_Pnl_5072.txt_LowHyst_1.Text = "0.0"
                    Main_Pnl_5072.txt_HighHyst_1.Text = "0.0"
                End If
            ElseIf TemperatureScaleSelected = TTemperatureScale.Fahrenheit And Not Main_Pnl_5072.CB_Alr1_Output1_Functions.Text = "Input 2" Then
                If Main_Pnl_5072.CB_Sensor_Connection_A_1.Text = "RTD" Or Main_Pnl_5072.CB_Sensor_Connection_A_1.Text = "TC" Then
                    Main_Pnl_5072.txt_LowThr_1.Text = "32.0"
                    Main_Pnl_5072.txt_HighThr_1.Text = "32.0"
                    Main_Pnl_5072.txt_LowHyst_1.Text = "32.0"
                    Main_Pnl_5072.txt_HighHyst_1.Text = "32.0"
                Else
                    Main_Pnl_5072.txt_LowThr_1.Text = "0.0"
                    Main_Pnl_5072.txt_HighThr_1.Text = "0.0"
                    Main_Pnl_5072.txt_LowHyst_1.Text = "0.0"
                    Main_Pnl_5072.txt_HighHyst_1.Text = "0.0"
                End If
            End If
        End If
        ' For alarm 2, the B connection decides when the function is "Input 2", and the A
        ' connection decides for any other function. Only the Fahrenheit cases are handled here.
        If TemperatureScaleSelected = TTemperatureScale.Fahrenheit And Main_Pnl_5072.CB_Alr2_Output2_Functions.Text = "Input 2" Then
            If Main_Pnl_5072.CB_Sensor_Connection_B_1.Text = "RTD" Or Main_Pnl_5072.CB_Sensor_Connection_B_1.Text = "TC" Then
                Main_Pnl_5072.txt_LowThr_2.Text = "32.0"
                Main_Pnl_5072.txt_HighThr_2.Text = "32.0"
                Main_Pnl_5072.txt_LowHyst_2.Text = "32.0"
                Main_Pnl_5072.txt_HighHyst_2.Text = "32.0"
            Else
                Main_Pnl_5072.txt_LowThr_2.Text = "0.0"
                Main_Pnl_5072.txt_HighThr_2.Text = "0.0"
                Main_Pnl_5072.txt_LowHyst_2.Text = "0.0"
                Main_Pnl_5072.txt_HighHyst_2.Text = "0.0"
            End If
        ElseIf TemperatureScaleSelected = TTemperatureScale.Fahrenheit And Not Main_Pnl_5072.CB_Alr2_Output2_Functions.Text = "Input 2" Then
            If Main_Pnl_5072.CB_Sensor_Connection_A_1.Text = "RTD" Or Main_Pnl_5072.CB_Sensor_Connection_A_1.Text = "TC" Then
                Main_Pnl_5072.txt_LowThr_2.Text = "32.0"
                Main_Pnl_5072.txt_HighThr_2.Text = "32.0"
                Main_Pnl_5072.txt_LowHyst_2.Text = "32.0"
                Main_Pnl_5072.txt_HighHyst_2.Text = "32.0"
            Else
                Main_Pnl_5072.txt_LowThr_2.Text = "0.0"
                Main_Pnl_5072.txt_HighThr_2.Text = "0.0"
                Main_Pnl_5072.txt_LowHyst_2.Text = "0.0"
                Main_Pnl_5072.txt_HighHyst_2.Text = "0.0"
            End If
        End If

        ' In Celsius every limit, cold-junction reference and threshold is overwritten with "0.0",
        ' whatever the branches above chose. The measured cold-junction boxes are not listed, and
        ' the branches above have already set them to "0.0" for Celsius.
        If TemperatureScaleSelected = TTemperatureScale.Celsius Then
            Main_Pnl_5072.Txt_Input_Low_Out1.Text = "0.0"
            Main_Pnl_5072.Txt_Input_High_Out1.Text = "0.0"
            Main_Pnl_5072.Txt_Input_Low_Out2.Text = "0.0"
            Main_Pnl_5072.Txt_Input_High_Out2.Text = "0.0"
            Main_Pnl_5072.txt_Cold_Junction_Temperature_A.Text = "0.0"
            Main_Pnl_5072.txt_Cold_Junction_Temperature_B.Text = "0.0"

            Main_Pnl_5072.txt_LowThr_2.Text = "0.0"
            Main_Pnl_5072.txt_HighThr_2.Text = "0.0"
            Main_Pnl_5072.txt_LowHyst_2.Text = "0.0"
            Main_Pnl_5072.txt_HighHyst_2.Text = "0.0"
            Main_Pnl_5072.txt_LowThr_1.Text = "0.0"
            Main_Pnl_5072.txt_HighThr_1.Text = "0.0"
            Main_Pnl_5072.txt_LowHyst_1.Text = "0.0"
            Main_Pnl_5072.txt_HighHyst_1.Text = "0.0"
        End If

        ' A multiplier of 1 and an offset of 0 leave input values unscaled.
        Main_Pnl_5072.txt_Mult_A.Text = "1"
        Main_Pnl_5072.txt_Mult_B.Text = "1"
        Main_Pnl_5072.txt_Offset_A.Text = "0"
        Main_Pnl_5072.txt_Offset_B.Text = "0"

        ' Numbers assigned to Text become strings through the implicit conversion that Option
        ' Strict Off allows, so "3600" is displayed just like the quoted "22000".
        Main_Pnl_5072.txt_UnderRange1.Text = 3600
        Main_Pnl_5072.txt_OverRange1.Text = 20800
        Main_Pnl_5072.txt_Fault_Output_Value_Out1.Text = "22000"
        Main_Pnl_5072.txt_OffDelay_1.Text = "0.0"
        Main_Pnl_5072.txt_OnDelay_1.Text = "0.0"

        Main_Pnl_5072.txt_UnderRange2.Text = 3600
        Main_Pnl_5072.txt_OverRange2.Text = 20800
        Main_Pnl_5072.txt_Fault_Output_Value_Out2.Text = "22000"
        Main_Pnl_5072.txt_OffDelay_2.Text = "0.0"
        Main_Pnl_5072.txt_OnDelay_2.Text = "0.0"

        ' With no module selected, every temperature box is forced to "0.0" regardless of the
        ' scale.
        If D5000ModelIndex = 0 Then ' No Module Selected
            Main_Pnl_5072.txt_Cold_Junction_Temperature_A.Text = "0.0"
            Main_Pnl_5072.txt_Cold_Junction_Temperature_B.Text = "0.0"

            Main_Pnl_5072.Txt_Input_Low_Out1.Text = "0.0"
            Main_Pnl_5072.Txt_Input_High_Out1.Text = "0.0"
            Main_Pnl_5072.Txt_Input_Low_Out2.Text = "0.0"
            Main_Pnl_5072.Txt_Input_High_Out2.Text = "0.0"

            Main_Pnl_5072.txt_LowThr_2.Text = "0.0"
            Main_Pnl_5072.txt_HighThr_2.Text = "0.0"
            Main_Pnl_5072.txt_LowHyst_2.Text = "0.0"
            Main_Pnl_5072.txt_HighHyst_2.Text = "0.0"
            Main_Pnl_5072.txt_LowThr_1.Text = "0.0"
            Main_Pnl_5072.txt_HighThr_1.Text = "0.0"
            Main_Pnl_5072.txt_LowHyst_1.Text = "0.0"
            Main_Pnl_5072.txt_HighHyst_1.Text = "0.0"
        End If
    End Sub

    ''' <summary>
    ''' Set Module Setup menu checked
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Reset_ToolStripModuleMenu()

        ' Checks exactly one of the five model items for indices 1–5, and leaves the marks
        ' untouched for index 0. It is needed after file and factory loads, where the model comes
        ' from a file instead of a menu click.
        If D5000ModelIndex = 1 Then
            MN_ModuleModelD5072D.Checked = False
            MN_ModuleModelD5072S.Checked = False
            MN_ModuleModelD5273S.Checked = False
            MN_ModuleModelD5293S.Checked = True
            MN_ModuleModelD5294S.Checked = False
        ElseIf D5000ModelIndex = 2 Then
            MN_ModuleModelD5072D.Checked = False
            MN_ModuleModelD5072S.Checked = False
            MN_ModuleModelD5273S.Checked = False
            MN_ModuleModelD5293S.Checked = False
            MN_ModuleModelD5294S.Checked = True
        ElseIf D5000ModelIndex = 3 Then
            MN_ModuleModelD5072D.Checked = False
            MN_ModuleModelD5072S.Checked = True
            MN_ModuleModelD5273S.Checked = False
            MN_ModuleModelD5293S.Checked = False
            MN_ModuleModelD5294S.Checked = False
        ElseIf D5000ModelIndex = 4 Then
            MN_ModuleModelD5072D.Checked = True
            MN_ModuleModelD5072S.Checked = False
            MN_ModuleModelD5273S.Checked = False
            MN_ModuleModelD5293S.Checked = False
            MN_ModuleModelD5294S.Checked = False
        ElseIf D5000ModelIndex = 5 Then
            MN_ModuleModelD5072D.Checked = False
            MN_ModuleModelD5072S.Checked = False
            MN_ModuleModelD5273S.Checked = True
            MN_ModuleModelD5293S.Checked = False
            MN_ModuleModelD5294S.Checked = False
        End If

    End Sub

    ''' <summary>
    ''' Resize and move Buttons and Panels 
    ''' </summary>
    ''' <remarks></remarks>
    Friend Sub ResizePanel()

        'Panels Location 
        IdentifyPanel1.Left = (Me.ClientSize.Width - IdentifyPanel1.Width) / 2
        ' Each panel is centred horizontally in the client area and vertically in the band between
        ' the menu and the status bar, so Top = menu + (client − menu − status − panel) / 2. With
        ' client 700, menu 24, status 22 and panel 600, that gives 24 + 54/2 = 51. The Left values
        ' are converted implicitly and the Top values by CInt, and both round halves to even, so
        ' 22.5 becomes 22.
        IdentifyPanel1.Top = CInt(Me.MN_Main.Height + (Me.ClientSize.Height - MN_Main.Height - Me.StatusBar.Height - IdentifyPanel1.Height) / 2)

        LB_Info.Left = (Me.ClientSize.Width - Me.LB_Info.Width) / 2
        LB_Info.Top = CInt(Me.MN_Main.Height + (Me.ClientSize.Height - MN_Main.Height - Me.StatusBar.Height - LB_Info.Height) / 2)

        Main_Pnl_5293.Left = (Me.ClientSize.Width - Main_Pnl_5293.Width) / 2
        Main_Pnl_5293.Top = CInt(Me.MN_Main.Height + (Me.ClientSize.Height - MN_Main.Height - Me.StatusBar.Height - Main_Pnl_5293.Height) / 2)

        Main_Pnl_5072.Left = (Me.ClientSize.Width - Main_Pnl_5072.Width) / 2
        Main_Pnl_5072.Top = CInt(Me.MN_Main.Height + (Me.ClientSize.Height - MN_Main.Height - Me.StatusBar.Height - Main_Pnl_5072.Height) / 2)

        'Buttons Location
        BT_Read.Location = New Point(650, 5)
        ' The Read and Write buttons use fixed coordinates and are not re-centred when the form
        ' size changes.
        BT_Write.Location = New Point(525, 5)

    End Sub

    ''' <summary>
    ''' Resize Panels of Model D5072D
    ''' </summary>
    ''' <remarks></remarks>
    Friend Sub ResizeD5072D_Panels()

        ' Fixed positions inside Main_Pnl_5072 for the two-input layout. Input A moves to x 5
        ' instead of the x 178 used by the single-input layouts.
        Main_Pnl_5072.GB_Alarm_Out2.Location = New Point(234, 5)
        Main_Pnl_5072.GB_Output1.Location = New Point(66, 30)
        Main_Pnl_5072.GB_Input_A.Location = New Point(5, 5)
        Main_Pnl_5072.GB_Graph.Location = New Point(348 + 4, 5)
        Main_Pnl_5072.BT_TimerStart_5072.Location = New Point(350, 105)
        Main_Pnl_5072.GB_Configuration_A.Location = New Point(40 + 4, 25)

    End Sub

    ''' <summary>
    ''' Resize Panels of Model D5072S
    ''' </summary>
    ''' <remarks></remarks>
    Friend Sub ResizeD5072S_Panels()

        ' Single-input layout. It is identical to ResizeD5073S_Panels except that GB_Alarm_Out2
        ' sits at x 234 instead of 389.
        Main_Pnl_5072.GB_Configuration_A.Location = New Point(214, 25)
        Main_Pnl_5072.GB_Alarm_Out2.Location = New Point(234, 5)
        Main_Pnl_5072.GB_Output1.Location = New Point(229, 30)
        Main_Pnl_5072.GB_Input_A.Location = New Point(174 + 4, 5)
        Main_Pnl_5072.GB_Graph.Location = New Point(525, 5)
        Main_Pnl_5072.BT_TimerStart_5072.Location = New Point(523, 105)

    End Sub

    ''' <summary>
    ''' Resize Panels of Model D5073S
    ''' </summary>
    ''' <remarks></remarks>
    Friend Sub ResizeD5073S_Panels()

        ' Same positions as the index 3 layout, with the alarm output 2 group moved right to x
        ' 389.
        Main_Pnl_5072.GB_Configuration_A.Location = New Point(214, 25)
        Main_Pnl_5072.GB_Alarm_Out2.Location = New Point(389, 5)
        Main_Pnl_5072.GB_Output1.Location = New Point(229, 30)
        Main_Pnl_5072.GB_Input_A.Location = New Point(174 + 4, 5)
        Main_Pnl_5072.GB_Graph.Location = New Point(525, 5)
        Main_Pnl_5072.BT_TimerStart_5072.Location = New Point(523, 105)

    End Sub

    ''' <summary>
    ''' Enable Menu on Main Form
    ''' </summary>
    ''' <remarks></remarks>
    Friend Sub EnableMenu()
        ' The menu always comes back. The two buttons come back only with an open port, so after a
        ' scan with the port closed, Read and Write stay disabled.
        MN_Main.Enabled = True

        ' The IsNothing test keeps IsOpen from being read on a port object that was never created.
        If Not IsNothing(MainComPort) Then
            If MainComPort.IsOpen Then
                BT_Read.Enabled = True
                BT_Write.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Disable Menu on Main Form
    ''' </summary>
    ''' <remarks></remarks>
    Friend Sub DisableMenu()
        ' Unlike EnableMenu, this disables the buttons unconditionally, whatever the port state.
        MN_Main.Enabled = False

        BT_Read.Enabled = False
        BT_Write.Enabled = False
    End Sub

    ''' <summary>
    ''' Asks if the user wants to reload the module
    ''' </summary>
    ''' <param name="msg">Asking question</param>
    ''' <returns>A boolean value</returns>
    ''' <remarks></remarks>
    Private Function AskModuleReload(ByVal msg As String) As Boolean

        ' With no model selected there is nothing to lose, so True is returned without asking.
        ' Otherwise the caller's message is shown with "Proceed?" on its own line, and the Yes/No
        ' answer is returned.
        Dim AnswerYes As Boolean = False
        If D5000ModelIndex = 0 Then 'If no model is selected
            AnswerYes = True
        Else
            AnswerYes = MsgYesNo(msg & vbCrLf & _
                                              "Proceed?")
        End If
        Return AnswerYes

    End Function

#End Region

#Region "File Menu"

    ''' <summary>
    ''' The file where the module configuration are read from is opened
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub MN_FileOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MN_FileOpen.Click

        Dim fileName As String
        ' An empty name ends the handler before anything has been changed.
        fileName = ConfigFileOpenDialog()

        If fileName = "" Then
            Exit Sub
        End If

        ' The reload question is asked only when a model is already loaded.
        If D5000ModelIndex > 0 Then
            If Not AskModuleReload("Module Configuration will be reloaded from File!") Then
                Exit Sub
            End If
        End If

        AnyChange = False

        ' Btn_Read stays raised and ReadModule and Star stay lowered while file values are copied
        ' to the screen. The successful path restores all three at the end.
        Btn_Read = True
        'Disable Star Function for reading module configuration 
        ReadModule = False
        Star = False

        ' If the file cannot be read, the layout is redrawn for the model that was selected
        ' before.
        If Not ConfigFileRead(fileName) Then
            MainPanelSetup()
            Exit Sub
        End If

        ' A file's instcode is held to the same 1–5 range as a serial read. A rejected file leaves
        ' the earlier model index in place.
        If ModuleInfo.instcode.value < 1 Or ModuleInfo.instcode.value > 5 Then
            MsgError("Not a supported Module Type (code " & ModuleInfo.instcode.value & ")")
            MainPanelSetup()
            Exit Sub
        End If
        ' The model comes from the file, so the menu marks are synchronized here because no menu
        ' item was clicked.
        D5000ModelIndex = ModuleInfo.instcode.value
        Reset_ToolStripModuleMenu() 'Set Module selection menu

        AnyChange = False
        ' Codes 1 and 2 use Main_Pnl_5293. Every other accepted code (3–5) takes the Main_Pnl_5072
        ' path with default tabs and the factory-settings item.
        If ModuleInfo.instcode.value = 1 Or ModuleInfo.instcode.value = 2 Then
            'D5293S or D5294S
            MainPanelSetup()
            Main_Pnl_5293.VarsToScreen()
        Else
            'D5072S or D5072D
            MainPanelSetup()
            Main_Pnl_5072.TabControl1.SelectTab(0)
            Main_Pnl_5072.TabControl2.SelectTab(0)
            LoadFactorySettings.Visible = True
            ' ReadModule is True only while VarsToScreen runs. The two output-function calls then
            ' run with it False.
            ReadModule = True
            Main_Pnl_5072.VarsToScreen()
            ReadModule = False
            Channel_A.Output_Function()
            Channel_B.Output_Function_ChB()
            BT_Write.Enabled = True
            ' Unit labels are refreshed for the current scale after the values are shown.
            Call TemperatureScale()
        End If
        AnyChange = False
        UpdateTitle()
        MN_ModuleIdentify.Enabled = True

        ' Btn_Read, ReadModule and Star are set back only on this path. The early exits after the
        ' reload question return with the values set there.
        Btn_Read = False

        'Re-enable Star Function after reading
        ReadModule = True
        Star = True

    End Sub


    ''' <summary>
    ''' Store the module configuration into the last configuration file opened
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub MN_FileSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MN_FileSave.Click

        ' The screen is copied into the variables of the panel matching instcode before saving, so
        ' the file includes edits not yet stored. Codes 1 and 2 pick Main_Pnl_5293, and anything
        ' else picks Main_Pnl_5072.
        If ModuleInfo.instcode.value = 1 Or ModuleInfo.instcode.value = 2 Then
            Main_Pnl_5293.VarsFromScreen()
        Else
            'D5072S or D5072D
            Main_Pnl_5072.VarsFromScreen()
        End If
        ConfigFileSave()
        ' After the save the unsaved mark is cleared, and the title is rebuilt to drop the
        ' asterisk.
        AnyChange = False
        UpdateTitle()

    End Sub

    ''' <summary>
    ''' Store module configuration into a choosen file
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub MN_FileSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MN_FileSaveAs.Click

        ' Save As makes the same screen capture before ConfigFileSaveAs.
        If ModuleInfo.instcode.value = 1 Or ModuleInfo.instcode.value = 2 Then
            Main_Pnl_5293.VarsFromScreen()
        Else
            'D5072S or D5072D
            Main_Pnl_5072.VarsFromScreen()
        End If
        ConfigFileSaveAs()
        AnyChange = False

    End Sub

    ''' <summary>
    ''' Print preview
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub MN_FilePreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MN_FilePreview.Click

        ' CfgReport is reset and the current screen values are captured, so the preview shows what
        ' is on screen rather than the last loaded values.
        CfgReport = 0

        If ModuleInfo.instcode.value = 1 Or ModuleInfo.instcode.value = 2 Then
            Main_Pnl_5293.VarsFromScreen()
        Else
            Main_Pnl_5072.VarsFromScreen()
        End If
        DocPreview(Me)

    End Sub

    ''' <summary>
    ''' Print configuration data
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub MN_FilePrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MN_FilePrint.Click

        ' Same preparation as the preview, followed by DocPrint.
        CfgReport = 0

        If ModuleInfo.instcode.value = 1 Or ModuleInfo.instcode.value = 2 Then
            Main_Pnl_5293.VarsFromScreen()
        Else
            Main_Pnl_5072.VarsFromScreen()
        End If

        DocPrint()

    End Sub

    ''' <summary>
    ''' Exit application
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub MN_FileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MN_FileExit.Click
        Me.Close()
    End Sub

#End Region

#Region "Module Menu"

    ''' <summary>
    ''' Removes check mark from element of Module Menu in DropDown form
    ''' </summary>
    ''' <param name="ptmi">Element of Module Menu Dropdown Menu</param>
    ''' <remarks></remarks>
    Private Sub ModuleItemsUncheck(ByVal ptmi As ToolStripDropDownMenu)
        ' Each drop-down entry is converted to ToolStripMenuItem. A separator or any other item
        ' type in the same drop-down would throw InvalidCastException.
        Dim tstmi As ToolStripMenuItem
        For Each tstmi In ptmi.Items
            tstmi.Checked = False
        Next
    End Sub

    ''' <summary>
    ''' Store the general module information in global variables ModuleInfo
    ''' </summary>
    ''' <param name="InstCode">Inst Code</param>
    ''' <param name="HardCode">Hard Code</param>
    ''' <remarks></remarks>
    Private Sub ModuleInfo_Standard(ByVal InstCode As Integer, ByVal HardCode As Integer)

        ' Fills ModuleInfo as a detected module of this type would, with the gmcode that the
        ' serial checks require and zeroed software and option codes. The handlers that branch on
        ' instcode therefore treat a model chosen from the menu like one read from a module. Every
        ' caller here passes HardCode 0.
        ModuleInfo.gmcode.value = 18253
        ModuleInfo.hardcode.value = HardCode
        ModuleInfo.softcode.value = 0
        ModuleInfo.optcode.value = 0
        ModuleInfo.instcode.value = InstCode
        'Enable ModuleIdentify menu
        MN_ModuleIdentify.Enabled = True

    End Sub

#Region "Module Identify"

    ''' <summary>
    ''' Modules Identification dialog box is showed
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ModuleIdentify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MN_ModuleIdentify.Click

        ' The dialog is modal and is disposed once it returns.
        Dim frmIdentify As FormIdentify
        frmIdentify = New FormIdentify()
        frmIdentify.ShowDialog()
        frmIdentify.Dispose()

    End Sub

#End Region

#Region "Serial Menu"

    ''' <summary>
    ''' Serial Port Configuration (COM Port and Baud Rate) Dialog Box is showed
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub MN_Serial_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MN_Serial.Click

        Dim frmComSetup As FormComSetup
        ' The port is closed before the dialog opens so its settings can be changed freely. It is
        ' reopened only when a port name remains, and with an empty name it stays closed.
        CloseComPort(MainComPort)
        frmComSetup = New FormComSetup()
        frmComSetup.ShowDialog()
        frmComSetup.Dispose()
        ' MainComName decides the reopen. EnableMenu later re-enables Read and Write only for an
        ' open port.
        If MainComName <> "" Then
            OpenComPort(MainComPort, MainComName)
        End If
    End Sub

    ''' <summary>
    ''' Modbus Port Configuration Dialog Box is showed
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub MN_Modbus_Click(ByVal sender As Object, ByVal Ev As EventArgs) Handles ModbusMenu.Click
        ' Modal dialog, disposed once it returns.
        Dim frmModbus As FormModbus
        frmModbus = New FormModbus()
        frmModbus.ShowDialog()
        frmModbus.Dispose()

    End Sub

#End Region

#Region "Updates"

    ''' <summary>
    ''' Update software. If the update is executed the application is closed.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub MenuUpdates_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MN_Updates.Click
        ' The main window closes only when UpdateSoftware returns True, and that close still goes
        ' through the exit question in FormClosing.
        If UpdateSoftware() Then
            Me.Close()
        End If
    End Sub

#End Region

#Region "Help"

    ''' <summary>
    ''' Displays License Agreement
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ShowEULA(ByVal sender As Object, ByVal e As EventArgs) Handles MN_HelpEULA.Click
        EulaShow()
    End Sub

    ''' <summary>
    ''' Opens the drivers for the device PP5092
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InstallPP5092Drivers_Click(sender As Object, e As EventArgs) Handles InstallPP5092Drivers.Click
        ' Starts the executable in the drivers folder next to the program. Process.Start throws
        ' Win32Exception when the file does not exist.
        System.Diagnostics.Process.Start(Application.StartupPath & "\drivers\PPC5092.exe")
    End Sub

    Private Sub Help_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MN_HelpHelp.Click
        ' Under Mono on Linux Process.Start opens no document; the desktop's opener does.
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            ' The path is wrapped in quotes so that a StartupPath containing spaces reaches
            ' xdg-open as one argument. The Windows branch below builds the same path with
            ' backslashes.
            System.Diagnostics.Process.Start("xdg-open", """" & Application.StartupPath & "/manuals/SWC5090_ISM0154.pdf""")
        Else
            System.Diagnostics.Process.Start(Application.StartupPath & "\manuals\SWC5090_ISM0154.pdf")
        End If
    End Sub

    ''' <summary>
    ''' Modal About dialog, disposed once it returns.
    ''' </summary>
    Private Sub About(ByVal sender As Object, ByVal e As EventArgs) Handles MN_HelpAbout.Click
        Dim frmAbout As FormAbout
        frmAbout = New FormAbout()
        frmAbout.ShowDialog()
        frmAbout.Dispose()
    End Sub

#End Region

#Region "SetupModells Menu"

#Region "D5293S Menu"

    ''' <summary>
    ''' Sets Module Selection for Model D5293S
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ModuleD5293S_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MN_ModuleModelD5293S.Click

        ' Switching model resets the configuration, so confirmation is asked only when a model is
        ' already selected.
        If D5000ModelIndex > 0 Then
            If Not MsgYesNo("Configuration will be reset to D5293S Default!" & vbCrLf & _
                     " Proceed?") Then
                Exit Sub
            End If
        End If
        ' Sequence: mark the clicked item alone, set index 1, clear the 5293 variables, drop the
        ' file name so that Save is disabled, lay out the panel, then publish ModuleInfo with
        ' instcode 1.
        Dim tstmi As ToolStripMenuItem
        ' sender must be a ToolStripMenuItem. Its Owner is converted implicitly to
        ' ToolStripDropDownMenu when it is passed to ModuleItemsUncheck.
        tstmi = (DirectCast(sender, ToolStripMenuItem))
        ModuleItemsUncheck(tstmi.Owner)
        tstmi.Checked = True
        D5000ModelIndex = 1
        Main_Pnl_5293.VarsClear()
        ModuleFileName = ""
        MainPanelSetup()
        ' The factory-settings item is hidden because a defaults file is chosen only for indices
        ' 3–5.
        LoadFactorySettings.Visible = False

        ' The Save, Print and write paths branch on instcode, so ModuleInfo must match the new
        ' index before any of them runs.
        ModuleInfo_Standard(1, 0)

        ModbusMenu.Enabled = True
    End Sub

#End Region

#Region "D5294S Menu"

    ''' <summary>
    ''' Sets Module Selection for Model D5294S
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ModuleD5294S_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MN_ModuleModelD5294S.Click

        If D5000ModelIndex > 0 Then
            If Not MsgYesNo("Configuration will be reset to D5294S Default!" & vbCrLf & _
                     " Proceed?") Then
                Exit Sub
            End If
        End If
        Dim tstmi As ToolStripMenuItem
        tstmi = (DirectCast(sender, ToolStripMenuItem))
        ModuleItemsUncheck(tstmi.Owner)
        tstmi.Checked = True
        LB_Info.Visible = False
        ' Same sequence as index 1, for index 2 and instcode 2.
        D5000ModelIndex = 2
        Main_Pnl_5293.VarsClear()
        ModuleFileName = ""
        MainPanelSetup()
        LoadFactorySettings.Visible = False
        ModuleInfo_Standard(2, 0)

        ModbusMenu.Enabled = True

    End Sub

#End Region

#Region "D5072D Menu"

    ''' <summary>
    '''  Sets Module Selection for Model D5072D
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ModuleD5072D_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MN_ModuleModelD5072D.Click

        If D5000ModelIndex > 0 Then
            If Not MsgYesNo("Configuration will be reset to D5072D Default!" & vbCrLf & _
                     " Proceed?") Then
                Exit Sub
            End If
        End If
        ' Star stays False and the unsaved mark stays clear for the whole reset. Star is raised
        ' only at the end.
        Star = False
        AnyChange = False

        Dim tstmi As ToolStripMenuItem
        tstmi = (DirectCast(sender, ToolStripMenuItem))
        ModuleItemsUncheck(tstmi.Owner)
        tstmi.Checked = True
        D5000ModelIndex = 4
        LoadFactorySettings.Visible = True
        ModuleFileName = ""

        ' The custom sensor panel is emptied before layout. Its type combo returns to item 0 and
        ' the 15 × 10 table is blanked.
        ClearCustomSensorParameters()
        ' Layout runs before the resets because index 4 rebuilds the function and cold-junction
        ' lists. ComboBoxesInizialization can then select item 0 in the new lists, and
        ' TextBoxesInizialization reads an index that is already set.
        MainPanelSetup()
        ' ReadModule is lowered only around the resets and the channel formatting.
        ReadModule = False
        VariablesInizialization()
        TextBoxesInizialization()
        ComboBoxesInizialization()
        CheckBoxesInizialization()
        ' Index 4 formats both channels. Indices 3 and 5 call only ChAFormat.
        Main_Pnl_5072.ChAFormat()
        Main_Pnl_5072.ChBFormat()
        ReadModule = True

        LoadFactorySettings.Visible = True
        ModuleInfo_Standard(4, 0)

        ModbusMenu.Enabled = True

        ' The unit labels are brought into line with the selected scale once the values are reset.
        TemperatureScale()

        Star = True

    End Sub

#End Region

#Region "D5072S Menu"

    ''' <summary>
    ''' Sets Module Selection for Model D5072S
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ModuleD5072S_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MN_ModuleModelD5072S.Click

        If D5000ModelIndex > 0 Then
            If Not MsgYesNo("Configuration will be reset to D5072S Default!" & vbCrLf & _
                     " Proceed?") Then
                Exit Sub
            End If
        End If
        ' Same sequence as index 4 with index 3. Only channel A is formatted, and ModuleInfo gets
        ' instcode 3.
        Star = False
        AnyChange = False

        Dim tstmi As ToolStripMenuItem
        tstmi = (DirectCast(sender, ToolStripMenuItem))
        ModuleItemsUncheck(tstmi.Owner)
        tstmi.Checked = True
        D5000ModelIndex = 3
        LoadFactorySettings.Visible = True
        ModuleFileName = ""

        ClearCustomSensorParameters()
        MainPanelSetup()
        ReadModule = False
        VariablesInizialization()
        TextBoxesInizialization()
        ComboBoxesInizialization()
        CheckBoxesInizialization()
        ' Only channel A exists in this layout, so ChBFormat is not called.
        Main_Pnl_5072.ChAFormat()
        ReadModule = True

        LoadFactorySettings.Visible = True
        ModuleInfo_Standard(3, 0)

        ModbusMenu.Enabled = True

        TemperatureScale()

        Star = True

    End Sub

#End Region

#Region "D5073S Menu"

    ''' <summary>
    '''  Sets Module Selection for Model D5073S
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub D5073SToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _
        MN_ModuleModelD5273S.Click

        If D5000ModelIndex > 0 Then
            If Not MsgYesNo("Configuration will be reset to D5273S Default!" & vbCrLf & _
                     " Proceed?") Then
                Exit Sub
            End If
        End If
        Star = False
        AnyChange = False

        Dim tstmi As ToolStripMenuItem
        tstmi = (DirectCast(sender, ToolStripMenuItem))
        ModuleItemsUncheck(tstmi.Owner)
        tstmi.Checked = True
        ' Same sequence as index 3 with index 5. The factory-settings item is made visible only
        ' after the reset, and ModuleInfo gets instcode 5.
        D5000ModelIndex = 5
        ModuleFileName = ""

        ClearCustomSensorParameters()
        MainPanelSetup()
        ReadModule = False
        VariablesInizialization()
        TextBoxesInizialization()
        ComboBoxesInizialization()
        CheckBoxesInizialization()
        Main_Pnl_5072.ChAFormat()
        ReadModule = True
        LoadFactorySettings.Visible = True
        ModuleInfo_Standard(5, 0)

        ModbusMenu.Enabled = True

        TemperatureScale()

        Star = True

    End Sub

    ''' <summary>
    ''' Empties the custom sensor panel: txtTmin, txtTmax, the step list, the type selection back to
    ''' item 0, and the first 15 rows × 10 cells of dgvCustomC.
    ''' </summary>
    Private Sub ClearCustomSensorParameters()
        Main_Pnl_5072.CustomSensor_Panel1.txtTmin.Text = ""
        Main_Pnl_5072.CustomSensor_Panel1.txtTmax.Text = ""
        Main_Pnl_5072.CustomSensor_Panel1.CB_Step.Items.Clear()
        Main_Pnl_5072.CustomSensor_Panel1.cbxCustom.SelectedIndex = 0
        ' An empty grid is skipped. Once the grid has any row, the loops address rows 0–14 and
        ' cells 0–9, so it must hold at least that many.
        If Main_Pnl_5072.CustomSensor_Panel1.dgvCustomC.Rows.Count <> 0 Then
            For J = 0 To 14
                For i = 0 To 9
                    Main_Pnl_5072.CustomSensor_Panel1.dgvCustomC.Rows(J).Cells(i).Value = ""
                Next
            Next
        End If
    End Sub

#End Region

#End Region

#End Region

#Region "Read Button"

    ''' <summary>
    ''' Virtually reads Button clicks 
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub BT_Read_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BT_Read.Click
        BtnVirtualClick()
    End Sub

#End Region

#Region "Read From Module"

    ''' <summary>
    ''' Tracks Read Option Actions
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub BtnVirtualClick()

        ' Btn_Read is True only for the duration of the read. Both the Read button and the
        ' start-up prompt come through here.
        Btn_Read = True
        ReadFromModule()
        Btn_Read = False

    End Sub

    ''' <summary>
    ''' Read Module Configuration from Serial
    ''' </summary>
    ''' <remarks></remarks>
    Friend Sub ReadFromModule()

        ' Both buttons are disabled while the read runs. Failures before the model is known go
        ' through MainPanelSetup with index 0, whose case enables Read again.
        BT_Read.Enabled = False
        BT_Write.Enabled = False
        'Sets the ComPort based on Module (D5000 or D5200)
        FormComSetup.InitializeComPort()

        'Ask module reload only if TestPhase is not active
        If D5000ModelIndex > 0 Then
            ' TestPhase skips the question. The empty Then branch means "proceed", and a No answer
            ' restores the buttons and leaves.
            If TestPhase OrElse AskModuleReload("Configuration will be reloaded from Module!") Then
            Else
                BT_Read.Enabled = True
                BT_Write.Enabled = True
                Exit Sub
            End If
            ' Repaints the form after the message box closes, before the blocking serial reads
            ' start.
            Refresh()

        End If

        AnyChange = False

        'Disable Star Function for reading module configuration from Serial
        Star = False
        ReadModule = False

        ' With the index at 0 during identification, each failure below lays out the no-module
        ' state.
        D5000ModelIndex = 0 'Set No Module Selected

        'Get the Selected Module Characteristics
        If Not ModuleInfo.ReadSerial() Then
            MsgError("Communication Error")
            MainPanelSetup()
            Exit Sub
        End If

        'Checks if the selected module is a VALRABEX 5000 Series Module
        If Not ModuleInfo.gmcode.value = 18253 Then
            MsgError("Not a VALRABEX Module")
            MainPanelSetup()
            Exit Sub
        End If

        'If the module isn't supported, an error message is displayed.
        If ModuleInfo.instcode.value < 1 Or ModuleInfo.instcode.value > 5 Then
            MsgError("Not a supported Module Type (code " & ModuleInfo.instcode.value & ")")
            MainPanelSetup()
            Exit Sub
        End If

        ' From here the index follows the module's instcode, which has already been limited to
        ' 1–5.
        D5000ModelIndex = ModuleInfo.instcode.value
        ' The configuration now comes from the module, so the title shows the tag and File Save is
        ' disabled.
        ModuleFileName = ""  'Reset FileName

        ' Codes 1 and 2 use Main_Pnl_5293, and codes 3–5 use Main_Pnl_5072.
        If ModuleInfo.instcode.value < 3 Then ' D5293S or D5294S
            'Reads configuration from module
            If Not Main_Pnl_5293.ConfigReadFromSerial() Then
                MsgError("Communication Error")
                MainPanelSetup()
                Exit Sub
            End If

            ' The panel is laid out before VarsToScreen so that the timer combos are reset before
            ' the read values are shown.
            MainPanelSetup()
            Main_Pnl_5293.VarsToScreen() 'Module Variables are showed

            ModbusMenu.Enabled = True

            'Enable Star Function after reading
            ReadModule = True

        Else 'D5072S or D5072D

            ' The 5072 variables are zeroed before the reads, so a field none of the reads fills
            ' shows zero.
            VariablesInizialization()
            ' Or evaluates all four operands, so every read is attempted even after one has
            ' failed. Any failure gives the same single error.
            If Not Main_Pnl_5072.ConfigReadFromSerial() Or Not Main_Pnl_5072.CalibReadFromSerial() Or _
                    Not Main_Pnl_5072.DebugReadFromSerial() Or Not ModbusInfo.ReadSerial() Then
                MsgError("Communication Error")
                MainPanelSetup()
                ' The index is already 3–5 at this point, so MainPanelSetup keeps the 5072 layout,
                ' and the buttons are re-enabled explicitly.
                BT_Read.Enabled = True
                BT_Write.Enabled = True
                Exit Sub
            End If

            ModbusMenu.Enabled = True
            Main_Pnl_5072.TabControl1.SelectTab(0)
            Main_Pnl_5072.TabControl2.SelectTab(0)
            LoadFactorySettings.Visible = True
            ' Order: reset text and check boxes, let MainPanelSetup rebuild the lists, select item
            ' 0 in the rebuilt lists, then let VarsToScreen overwrite everything with the values
            ' read.
            TextBoxesInizialization()
            CheckBoxesInizialization()
            MainPanelSetup()
            ComboBoxesInizialization()
            ' Same ReadModule pattern as the file load: True during VarsToScreen, False during the
            ' output-function calls, True afterwards.
            ReadModule = True
            Main_Pnl_5072.VarsToScreen() 'Module Variables are showed
            ReadModule = False
            Channel_A.Output_Function()
            Channel_B.Output_Function_ChB()
            ReadModule = True
            TemperatureScale()

        End If
        AnyChange = False
        UpdateTitle()
        MN_ModuleIdentify.Enabled = True

        BT_Read.Enabled = True
        BT_Write.Enabled = True
        'Reactivated star function
        Star = True

        ' This message is reached only when every read and check above has passed.
        MsgBox("Configuration read successfully ")

    End Sub

#End Region

#Region "Write Button"
    ''' <summary>
    ''' Write Module Configuration to Serial
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub BT_Write_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BT_Write.Click

        'Sets the ComPort based on Module (D5000 or D5200)
        FormComSetup.InitializeComPort()
        ' Both buttons stay disabled for the whole write and are enabled again after WriteOnModule
        ' returns, whichever path it took.
        BT_Read.Enabled = False
        BT_Write.Enabled = False

        'All Check are enabled
        WriteModule = True 'Write On Module Button is clicked

        ' WriteModule is raised before the write and is cleared inside WriteOnModule only after a
        ' successful EEPROM store.
        WriteOnModule()

        BT_Read.Enabled = True
        BT_Write.Enabled = True

    End Sub

#End Region

#Region "Write on Module"

    ''' <summary>
    ''' Asks the User if he wants to proceed in writing Configuration on Module 
    ''' </summary>
    ''' <remarks></remarks>
    Friend Sub WriteOnModule()

        ' In calibration mode (SelectedPwd 1) the confirmation is skipped. A refusal restores the
        ' buttons and sends nothing.
        If SelectedPwd <> 1 Then
            If Not MsgYesNo("Module Configuration will be rewritten!" & vbCrLf & _
                     " Proceed?") Then
                BT_Read.Enabled = True
                BT_Write.Enabled = True
                Exit Sub
            End If
        End If
        ' Repaints after the message box before the blocking serial writes.
        Refresh()

        ' Codes 1 and 2 write through Main_Pnl_5293. Codes 3–5 are validated first, then erased
        ' and rewritten.
        If ModuleInfo.instcode.value < 3 Then ' D5293S or D5294S

            ' The screen is captured so the written values include edits not yet stored.
            Main_Pnl_5293.VarsFromScreen()

            If Not Main_Pnl_5293.ConfigWriteToSerial() Then
                MsgError("Communication Error")
                Exit Sub
            End If

        Else 'D5072S or D5072D

            'Check if there are some errors before writing the configuration
            If Not Main_Pnl_5072.Final_Check Then
                ' Any failing check returns here before anything is sent, so the module keeps its
                ' current configuration.
                Exit Sub
            End If

            If Not Main_Pnl_5072.LowHighThrCheck() Then
                Exit Sub
            End If


            If Not Main_Pnl_5072.DownScaleUpScale_Output1_Check() Then
                Exit Sub
            End If

            If Not Main_Pnl_5072.UnderRange_Output1_Check() Then
                Exit Sub
            End If

            If Not Main_Pnl_5072.MinSpan_Check_Input1() Then
                Exit Sub
            End If

            If Not Main_Pnl_5072.OverRange_Output1_Check Then
                Exit Sub
            End If

            ' Only index 4 validates the second channel and the cold junction source. Indices 3
            ' and 5 stop after the output 1 checks.
            If D5000ModelIndex = 4 Then

                If Not Main_Pnl_5072.Cold_Junction_Source() Then
                    Exit Sub
                End If

                If Not Main_Pnl_5072.DownScaleUpScale_Output2_Check Then
                    Exit Sub
                End If

                If Not Main_Pnl_5072.UnderRange_Output2_Check Then
                    Exit Sub
                End If

                If Not Main_Pnl_5072.MinSpan_Check_Input2 Then
                    Exit Sub
                End If

                If Not Main_Pnl_5072.OverRange_Output2_Check Then
                    Exit Sub
                End If


            End If

            'The custom sensor table is checked before the module configuration is erased
            Dim CustomTable As Boolean = IsNumber(Main_Pnl_5072.CustomSensor_Panel1.txtTmin.Text) And _
                IsNumber(Main_Pnl_5072.CustomSensor_Panel1.txtTmax.Text) And _
                Main_Pnl_5072.CustomSensor_Panel1.CB_Step.SelectedItem <> Nothing
            ' A custom table counts as present when txtTmin and txtTmax are numbers and a step is
            ' selected, and all three tests are evaluated. A present table must pass CustomCheck,
            ' and an absent one is simply not written.
            If CustomTable AndAlso Not Main_Pnl_5072.CustomSensor_Panel1.CustomCheck() Then
                Exit Sub
            End If

            ' Screen values are captured only after every check has passed, and before the erase
            ' commands go out.
            Main_Pnl_5072.VarsFromScreen()
            'Writing th Write Eeprom setting on Module
            D5072Info.ConfigInfo.sEpWrite.value = 9 ' Setting the bit Invalid magic number on the Modul Eprom
            D5072Info.ConfigInfo.sEpWrite.WriteToSerial()
            D5072Info.ConfigInfo.sEpWrite.value = 10 'Erase the configuration and set default values
            D5072Info.ConfigInfo.sEpWrite.WriteToSerial()

            'Custom Sensor writing procedure
            If CustomTable Then
                ' The custom table is written after the erase and before the configuration, so it
                ' sits on the freshly defaulted module.
                Main_Pnl_5072.CustomSensor_Panel1.SaveCustomOnModule()

            End If

            ' The input groups are shown to match the model: both for index 4, only input A
            ' otherwise.
            If D5000ModelIndex = 4 Then
                Main_Pnl_5072.GB_Input_B.Visible = True
                Main_Pnl_5072.GB_Input_A.Visible = True
            Else
                Main_Pnl_5072.GB_Input_B.Visible = False
                Main_Pnl_5072.GB_Input_A.Visible = True
            End If

            'Write module configuration into serial
            If Not Main_Pnl_5072.ConfigWriteToSerial() Or Not Main_Pnl_5072.DebugWriteToSerial() Then
                ' Or sends the debug data even when the configuration write has failed. Either
                ' failure ends here without the EEPROM store.
                MsgError("Communication Error")
                Exit Sub
            End If

            'Write Module Calibration into serial
            If SelectedPwd <> 0 Then
                ' Calibration is written only when the program was started with a pwd argument,
                ' that is, with SelectedPwd 1 or 2.
                If Not Main_Pnl_5072.CalibWriteToSerial() Then
                    MsgError("Communication Error")
                    Exit Sub
                End If
            End If

        End If

        'Store configuration to EEPROM
        If Not ModuleEepromStore() Then
            ' The store runs for both panel families and is the last serial step. On failure the
            ' unsaved mark and WriteModule keep their current values.
            MsgError("Communication Error")
            Exit Sub
        End If

        AnyChange = False
        UpdateTitle()
        WriteModule = False
        'MsgBox the text and waits the user for pressing the OK Button
        If SelectedPwd <> 1 Then
            ' A successful write is silent in calibration mode.
            MsgBox("Configuration written successfully ")
        End If
    End Sub
#End Region


#Region "Timers Tick"

    ''' <summary>
    ''' Clock. 
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ClockTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles ClockTimer.Tick

        Dim StatusDateText As String
        ' Builds the status text as year, month name from GetMonthName and two-digit day, then
        ' hour:minute:second. Format with "00" pads single digits, so 7 becomes "07".
        StatusDateText = CStr(Now().Year) & " " & GetMonthName(Now().Month) & " " & Format(Now().Day, "00")
        StatusDateText = StatusDateText & " - " & Format(Now().Hour, "00") & ":" & Format(Now().Minute, "00") _
                                       & ":" & Format(Now().Second, "00")
        StatusClock.Text = StatusDateText

    End Sub
    ''' <summary>
    ''' Reads the Text's suitable color for Fault Info Group Box
    ''' </summary>
    ''' <param name="faultStatus">Variable of type VarInt16</param>
    ''' <param name="mask">Mask</param>
    ''' <param name="faultName">String input</param>
    ''' <returns>A Color type value</returns>
    ''' <remarks></remarks>
    Friend Function GetControlColor(ByVal faultStatus As VarInt16, ByVal mask As Integer, ByVal faultName As String) As Object

        ' Returns Color.Red when the masked bit of faultStatus is set, and Color.White otherwise.
        ' mask is converted with CShort, so a value above 32767 such as 32768 throws
        ' OverflowException.
        If faultStatus.ToBooleanFlag(CShort(mask)) Then
            'Setting fault arrays
            If (faultName = "Supply Voltage") Then
                Main_Pnl_5293.ArrFaults(0) = 1
            End If
            If (faultName = "Load Current") Then
                Main_Pnl_5293.ArrFaults(1) = 1
            End If
            If faultName = "Load Off Resistance" Then
                Main_Pnl_5293.ArrFaults(2) = 1
            End If
            If faultName = "Isolation Resistance" Then
                Main_Pnl_5293.ArrFaults(3) = 1
            End If
            ' Only the four names tested here record their state in Main_Pnl_5293.ArrFaults slots
            ' 0–3, as 1 when set and 0 when clear. Any other name only gets a colour.
            Return (Color.Red)
        Else
            'Setting fault arrays
            If (faultName = "Supply Voltage") Then
                Main_Pnl_5293.ArrFaults(0) = 0
            End If
            If faultName = "Load Current" Then
                Main_Pnl_5293.ArrFaults(1) = 0
            End If
            If faultName = "Load Off Resistance" Then
                Main_Pnl_5293.ArrFaults(2) = 0
            End If
            If faultName = "Isolation Resistance" Then
                Main_Pnl_5293.ArrFaults(3) = 0
            End If
            Return (Color.White)
        End If
    End Function


#End Region

#Region "Data Acquisition"
    ''' <summary>
    ''' Start and Stop Measure Acquisition
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub TmStartStop()

        ' The running state of TickTimer decides the direction, so one button both starts and
        ' stops scanning.
        If TickTimer.Enabled Then
            'Stop Measure Acquisition
            TimerStop()
        Else
            'Start Measure Acquisition
            TimerStart()
        End If
    End Sub


    ''' <summary>
    ''' Shared by the three start buttons wired up in Load. The port is re-initialized only while
    ''' ReadModule is False.
    ''' </summary>
    Private Sub BT_TimerStart_Click(ByVal sender As Object, ByVal e As EventArgs)
        'Sets the ComPort based on Module (D5000 or D5200)
        If Not ReadModule Then
            FormComSetup.InitializeComPort()
        End If
        'Start and Stop Measure Acquisition
        TmStartStop()
    End Sub

    ''' <summary>
    ''' Start Measure Acquisition
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub TimerStart()

        ' Editing on Main_Pnl_5072 is disabled before polling starts, and TimerStop re-enables it.
        Main_Pnl_5072.EnableFalse()
        ' Setting the test interval
        TickTimer.Interval = 500
        TickTimer.Enabled = True
        'Changes Start button Function
        Main_Pnl_5072.BT_TimerStart_5072.Text = "Stop"
        Main_Pnl_5293.BT_TimerStart.Text = "Stop"
        Main_Pnl_5293.Btn_Continuous_Scan.Text = "Stop"
        Main_Pnl_5293.BT_Acquire.Enabled = True
        'Edit Progress Bar
        StatusProgress.Style = ProgressBarStyle.Marquee
        'Disable Menu
        DisableMenu()
        ' Removing the title-bar close box and disabling the menu keeps file and module commands
        ' out of reach until scanning is stopped.
        ControlBox = False
        StatusText.Text = "Data Scanning"
    End Sub

    ''' <summary>
    '''  Handles the Stop Acquisition Tick Event
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles TickTimer.Tick

        'Constant refresh panel values
        If ModuleInfo.instcode.value < 3 Then ' D5293S or D5294S
            ' Codes 1 and 2 poll D5293Info and update the 5293 panel, and codes 3–5 poll
            ' D5072Info.
            If Not D5293Info.InputInfo.ReadFromSerial Then
                'Serial Error
                TimerStop()
                ' The timer is stopped before the error box appears, because a WinForms timer
                ' keeps ticking during a modal dialog and each tick would report again.
                Main_Pnl_5293.MeasuresShowIdle()
                MsgError(" Communication Error")
                ' If a logger was running, the data collected so far is saved after the error is
                ' shown.
                If StartLoggerD5200 = True Then
                    Main_Pnl_5293.SaveData()
                End If
                Exit Sub
            Else
                Main_Pnl_5293.GraphCreation()
                Main_Pnl_5293.Pnl_5293_Set_Elements()
            End If
        Else ' D5072S or D5072D

            If Not D5072Info.InputInfo.ReadFromSerial Then
                'Serial Error
                TimerStop()
                MsgError(" Communication Error")
                If StartLoggerD5000 = True Then
                    Main_Pnl_5072.SaveData()
                End If
                Exit Sub
            Else
                Main_Pnl_5072.GraphCreation()
                Main_Pnl_5072.Pnl_5072_Set_Elements()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Stops Measure Acquisition 
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub TimerStop()

        ' Reverses TimerStart: labels return to "Start", the progress bar to blocks, and the menu
        ' and close box come back.
        TickTimer.Enabled = False
        Main_Pnl_5072.Btn_Start.Text = "Start"
        Main_Pnl_5072.BT_TimerStart_5072.Text = "Start"
        Main_Pnl_5293.BT_Acquire.Enabled = False
        Main_Pnl_5293.BT_TimerStart.Text = "Start"
        Main_Pnl_5293.Btn_Continuous_Scan.Text = "Start"
        Main_Pnl_5293.Btn_StartLogger.Text = "Start"
        StatusProgress.Style = ProgressBarStyle.Blocks
        EnableMenu()
        ControlBox = True
        StatusText.Text = "Data Editing"
        ' The graph timer and acquisition on Main_Pnl_5072 are stopped before editing is enabled
        ' again, whichever panel was scanning.
        Main_Pnl_5072.GraphTimer.Stop()
        Main_Pnl_5072.Stop_Acquire()
        Main_Pnl_5072.Stop_()
        Main_Pnl_5072.StopAcq()
        Main_Pnl_5072.EnableTrue()

    End Sub

#End Region

#Region "Temperature Scale"

    ''' <summary>
    ''' Temperature Scale Method based on TemperatureScaleSelected selected Value
    ''' </summary>
    ''' <remarks></remarks>
    Friend Sub TemperatureScale()

        ' The menu item for the active scale is disabled so that only the other one can be chosen.
        ' Only labels change here, and values are left as they are.
        If TemperatureScaleSelected = TTemperatureScale.Fahrenheit Then
            CelsiusToolStripMenuItem.Enabled = True
            FahrenheitToolStripMenuItem.Enabled = False
            UpdateLabelUnitF()
        ElseIf TemperatureScaleSelected = TTemperatureScale.Celsius Then
            FahrenheitToolStripMenuItem.Enabled = True
            CelsiusToolStripMenuItem.Enabled = False
            UpdateLabelUnitC()
        End If
    End Sub

    ''' <summary>
    ''' Update measure unit for Celsius temperature 
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub UpdateLabelUnitC()

        ' Labels only. The sensor label changes only for an "RTD" or "TC" connection, and the
        ' input B labels only for index 4.
        If Main_Pnl_5072.CB_Sensor_Connection_A_1.Text = "RTD" Or Main_Pnl_5072.CB_Sensor_Connection_A_1.Text = "TC" Then
            Main_Pnl_5072.lbl_Sensor_Temperature_A.Text = "Sensor Temperature (°C)"
        End If
        Main_Pnl_5072.lbl_Cold_Junction_Temperature_Measured_A.Text = "Cold Junction Temperature (°C)"
        Main_Pnl_5072.lbl_Cold_Junction_Temperature_A.Text = "Cold Junction Reference (°C)"
        'for D5072D
        If D5000ModelIndex = 4 Then
            If Main_Pnl_5072.CB_Sensor_Connection_B_1.Text = "RTD" Or Main_Pnl_5072.CB_Sensor_Connection_B_1.Text = "TC" Then
                Main_Pnl_5072.lbl_Sensor_Temperature_B.Text = "Sensor Temperature (°C)"
            End If
            Main_Pnl_5072.lbl_Cold_Junction_Temperature_Measured_B.Text = "Cold Junction Temperature (°C)"
            Main_Pnl_5072.lbl_Cold_Junction_Temperature_B.Text = "Cold Junction Reference (°C)"
        End If
    End Sub
    ''' <summary>
    ''' Update measure unit for Fahrenheit temperature
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub UpdateLabelUnitF()
        ' Fahrenheit counterpart of UpdateLabelUnitC, with the same conditions.
        If Main_Pnl_5072.CB_Sensor_Connection_A_1.Text = "RTD" Or Main_Pnl_5072.CB_Sensor_Connection_A_1.Text = "TC" Then
            Main_Pnl_5072.lbl_Sensor_Temperature_A.Text = "Sensor Temperature (°F)"
        End If
        Main_Pnl_5072.lbl_Cold_Junction_Temperature_Measured_A.Text = "Cold Junction Temperature (°F)"
        Main_Pnl_5072.lbl_Cold_Junction_Temperature_A.Text = "Cold Junction Reference (°F)"
        'for D5072D
        If D5000ModelIndex = 4 Then
            If Main_Pnl_5072.CB_Sensor_Connection_B_1.Text = "RTD" Or Main_Pnl_5072.CB_Sensor_Connection_B_1.Text = "TC" Then
                Main_Pnl_5072.lbl_Sensor_Temperature_B.Text = "Sensor Temperature (°F)"
            End If
            Main_Pnl_5072.lbl_Cold_Junction_Temperature_Measured_B.Text = "Cold Junction Temperature (°F)"
            Main_Pnl_5072.lbl_Cold_Junction_Temperature_B.Text = "Cold Junction Reference (°F)"
        End If
    End Sub
    ''' <summary>
    ''' Sets the Temperature Fahrenheit Scale 
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub FahrenheitScale()

        ' ChangeTemperatureScale is True while the values are redisplayed, and it is cleared at
        ' the end of the method.
        ChangeTemperatureScale = True
        ' The alarm fields are read from the screen before they are rewritten below, so the
        ' variables hold the values the user last saw.
        Main_Pnl_5072.VarsFromScreen_Alarm1()
        Main_Pnl_5072.VarsFromScreen_Alarm2()
        Main_Pnl_5072.lbl_Cold_Junction_Temperature_Measured_B.Text = "Cold Junction Temperature (°F)"
        Main_Pnl_5072.txt_Cold_Junction_Temperature_Measured_B.Text = D5072Info.InputInfo.coldJunctTempB.ToStringFormat(1)
        Main_Pnl_5072.lbl_Cold_Junction_Temperature_B.Text = "Cold Junction Reference (°F)"
        Main_Pnl_5072.txt_Cold_Junction_Temperature_B.Text = D5072Info.ConfigInfo.ColdJunctTempB.ToStringFormat(1)

        Main_Pnl_5072.lbl_Cold_Junction_Temperature_Measured_A.Text = "Cold Junction Temperature (°F)"
        Main_Pnl_5072.txt_Cold_Junction_Temperature_Measured_A.Text = _
            D5072Info.InputInfo.coldJunctTempA.ToStringFormat(1)
        Main_Pnl_5072.lbl_Cold_Junction_Temperature_A.Text = "Cold Junction Reference (°F)"
        Main_Pnl_5072.txt_Cold_Junction_Temperature_A.Text = D5072Info.ConfigInfo.ColdJunctTempA.ToStringFormat(1)


        ' Limits, sensor temperature and unit labels for output 1 are redisplayed only for an
        ' "RTD" or "TC" connection on input A.
        If Main_Pnl_5072.CB_Sensor_Connection_A_1.Text = "RTD" Or Main_Pnl_5072.CB_Sensor_Connection_A_1.Text = "TC" Then
            Main_Pnl_5072.Txt_Input_Low_Out1.Text = D5072Info.ConfigInfo.InputLow1.ToStringFormat(0, 1, True)
            Main_Pnl_5072.Txt_Input_High_Out1.Text = D5072Info.ConfigInfo.InputHigh1.ToStringFormat(0, 1, True)
            Main_Pnl_5072.lbl_Sensor_Temperature_A.Text = "Sensor Temperature (°F)"
            Main_Pnl_5072.txt_InfoMeasure_A.Text = D5072Info.InputInfo.sensTempA.ToStringFormat(1)

            Main_Pnl_5072.lbl_Input_Low_Out1.Text = "Downscale (°F)"
            Main_Pnl_5072.lbl_Input_High_Out1.Text = "Upscale (°F)"

            ' Alarm 1 is redisplayed only for index 5 when its function is "Input 1".
            If D5000ModelIndex = 5 Then
                If Main_Pnl_5072.CB_Alr1_Output1_Functions.Text = "Input 1" Then
                    Main_Pnl_5072.txt_LowThr_1.Text = D5072Info.ConfigInfo.AlrThrL1.ToStringFormat(0, 1, True)
                    Main_Pnl_5072.txt_HighThr_1.Text = D5072Info.ConfigInfo.AlrThrH1.ToStringFormat(0, 1, True)
                    Main_Pnl_5072.txt_LowHyst_1.Text = D5072Info.ConfigInfo.AlrHystL1.ToStringFormat(0, 1, True)
                    Main_Pnl_5072.txt_HighHyst_1.Text = D5072Info.ConfigInfo.AlrHystH1.ToStringFormat(0, 1, True)

                    Main_Pnl_5072.lbl_Low_Thr1.Text = "Low Set (°F)"
                    Main_Pnl_5072.lbl_High_Thr1.Text = "High Set (°F)"
                    Main_Pnl_5072.lbl_High_Hyst1.Text = "High Hysteresis (°F)"
                    Main_Pnl_5072.lbl_Low_Hyst1.Text = "Low Hysteresis (°F)"
                End If
            End If
            ' Alarm 2 follows input A when its function is anything but "Input 2". The input B
            ' block below handles the "Input 2" case.
            If Main_Pnl_5072.CB_Alr2_Output2_Functions.Text <> "Input 2" Then
                Main_Pnl_5072.txt_LowThr_2.Text = D5072Info.ConfigInfo.AlrThrL2.ToStringFormat(0, 1, True)
                Main_Pnl_5072.txt_HighThr_2.Text = D5072Info.ConfigInfo.AlrThrH2.ToStringFormat(0, 1, True)
                Main_Pnl_5072.txt_LowHyst_2.Text = D5072Info.ConfigInfo.AlrHystL2.ToStringFormat(0, 1, True)
                Main_Pnl_5072.txt_HighHyst_2.Text = D5072Info.ConfigInfo.AlrHystH2.ToStringFormat(0, 1, True)
                Main_Pnl_5072.lbl_Low_Thr2.Text = "Low Set (°F)"
                Main_Pnl_5072.lbl_High_Thr2.Text = "High Set (°F)"
                Main_Pnl_5072.lbl_High_Hyst2.Text = "High Hysteresis (°F)"
                Main_Pnl_5072.lbl_Low_Hyst2.Text = "Low Hysteresis (°F)"
            End If
        End If

        ' Input B values are redisplayed only for an "RTD" or "TC" connection on B.
        If Main_Pnl_5072.CB_Sensor_Connection_B_1.Text = "RTD" Or Main_Pnl_5072.CB_Sensor_Connection_B_1.Text = "TC" Then
            Main_Pnl_5072.Txt_Input_Low_Out2.Text = D5072Info.ConfigInfo.InputLow2.ToStringFormat(0, 1, True)
            Main_Pnl_5072.Txt_Input_High_Out2.Text = D5072Info.ConfigInfo.InputHigh2.ToStringFormat(0, 1, True)
            Main_Pnl_5072.lbl_Sensor_Temperature_B.Text = "Sensor Temperature (°F)"
            Main_Pnl_5072.txt_InfoMeasure_B.Text = D5072Info.InputInfo.sensTempB.ToStringFormat(1)

            Main_Pnl_5072.lbl_Input_Low_Out2.Text = "Downscale (°F)"
            Main_Pnl_5072.lbl_Input_High_Out2.Text = "Upscale (°F)"

            If Main_Pnl_5072.CB_Alr2_Output2_Functions.Text = "Input 2" Then

                Main_Pnl_5072.txt_LowThr_2.Text = D5072Info.ConfigInfo.AlrThrL2.ToStringFormat(0, 1, True)
                Main_Pnl_5072.txt_HighThr_2.Text = D5072Info.ConfigInfo.AlrThrH2.ToStringFormat(0, 1, True)
                Main_Pnl_5072.txt_LowHyst_2.Text = D5072Info.ConfigInfo.AlrHystL2.ToStringFormat(0, 1, True)
                Main_Pnl_5072.txt_HighHyst_2.Text = D5072Info.ConfigInfo.AlrHystH2.ToStringFormat(0, 1, True)

                Main_Pnl_5072.lbl_Low_Thr2.Text = "Low Set (°F)"
                Main_Pnl_5072.lbl_High_Thr2.Text = "High Set (°F)"
                Main_Pnl_5072.lbl_High_Hyst2.Text = "High Hysteresis (°F)"
                Main_Pnl_5072.lbl_Low_Hyst2.Text = "Low Hysteresis (°F)"
            End If
        End If

        ' The flag is lowered again once the redisplay is finished.
        ChangeTemperatureScale = False
    End Sub
    ''' <summary>
    ''' Sets the Temperature Celsius Scale
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CelsiusScale()

        ' Celsius counterpart of FahrenheitScale, with the same captures, conditions and flag
        ' handling.
        ChangeTemperatureScale = True
        Main_Pnl_5072.VarsFromScreen_Alarm1()
        Main_Pnl_5072.VarsFromScreen_Alarm2()
        Main_Pnl_5072.lbl_Cold_Junction_Temperature_Measured_A.Text = "Cold Junction Temperature (°C)"
        Main_Pnl_5072.txt_Cold_Junction_Temperature_Measured_A.Text = D5072Info.InputInfo.coldJunctTempA.ToStringFormat(1)
        Main_Pnl_5072.lbl_Cold_Junction_Temperature_A.Text = "Cold Junction Reference (°C)"
        Main_Pnl_5072.txt_Cold_Junction_Temperature_A.Text = D5072Info.ConfigInfo.ColdJunctTempA.ToStringFormat(1)

        Main_Pnl_5072.lbl_Cold_Junction_Temperature_Measured_B.Text = "Cold Junction Temperature (°C)"
        Main_Pnl_5072.txt_Cold_Junction_Temperature_Measured_B.Text = _
            D5072Info.InputInfo.coldJunctTempB.ToStringFormat(1)
        Main_Pnl_5072.lbl_Cold_Junction_Temperature_B.Text = "Cold Junction Reference (°C)"
        Main_Pnl_5072.txt_Cold_Junction_Temperature_B.Text = D5072Info.ConfigInfo.ColdJunctTempB.ToStringFormat(1)



        ' Same input A conditions as the Fahrenheit version: "RTD" or "TC", alarm 1 only for index
        ' 5 with "Input 1", and alarm 2 here unless its function is "Input 2".
        If Main_Pnl_5072.CB_Sensor_Connection_A_1.Text = "RTD" Or Main_Pnl_5072.CB_Sensor_Connection_A_1.Text = "TC" Then
            Main_Pnl_5072.Txt_Input_Low_Out1.Text = D5072Info.ConfigInfo.InputLow1.ToStringFormat(0, 1, True)
            Main_Pnl_5072.Txt_Input_High_Out1.Text = D5072Info.ConfigInfo.InputHigh1.ToStringFormat(0, 1, True)
            Main_Pnl_5072.lbl_Sensor_Temperature_A.Text = "Sensor Temperature (°C)"
            Main_Pnl_5072.txt_InfoMeasure_A.Text = D5072Info.InputInfo.sensTempA.ToStringFormat(1)
            Main_Pnl_5072.lbl_Input_Low_Out1.Text = "Downscale (°C)"
            Main_Pnl_5072.lbl_Input_High_Out1.Text = "Upscale (°C)"
            If D5000ModelIndex = 5 Then
                If Main_Pnl_5072.CB_Alr1_Output1_Functions.Text = "Input 1" Then

                    Main_Pnl_5072.txt_LowThr_1.Text = D5072Info.ConfigInfo.AlrThrL1.ToStringFormat(0, 1, True)
                    Main_Pnl_5072.txt_HighThr_1.Text = D5072Info.ConfigInfo.AlrThrH1.ToStringFormat(0, 1, True)
                    Main_Pnl_5072.txt_LowHyst_1.Text = D5072Info.ConfigInfo.AlrHystL1.ToStringFormat(0, 1, True)
                    Main_Pnl_5072.txt_HighHyst_1.Text = D5072Info.ConfigInfo.AlrHystH1.ToStringFormat(0, 1, True)

                    Main_Pnl_5072.lbl_Low_Thr1.Text = "Low Set (°C)"
                    Main_Pnl_5072.lbl_High_Thr1.Text = "High Set (°C)"
                    Main_Pnl_5072.lbl_High_Hyst1.Text = "High Hysteresis (°C)"
                    Main_Pnl_5072.lbl_Low_Hyst1.Text = "Low Hysteresis (°C)"

                End If
            End If
            If Main_Pnl_5072.CB_Alr2_Output2_Functions.Text <> "Input 2" Then

                Main_Pnl_5072.txt_LowThr_2.Text = D5072Info.ConfigInfo.AlrThrL2.ToStringFormat(0, 1, True)
                Main_Pnl_5072.txt_HighThr_2.Text = D5072Info.ConfigInfo.AlrThrH2.ToStringFormat(0, 1, True)
                Main_Pnl_5072.txt_LowHyst_2.Text = D5072Info.ConfigInfo.AlrHystL2.ToStringFormat(0, 1, True)
                Main_Pnl_5072.txt_HighHyst_2.Text = D5072Info.ConfigInfo.AlrHystH2.ToStringFormat(0, 1, True)
                Main_Pnl_5072.lbl_Low_Thr2.Text = "Low Set (°C)"
                Main_Pnl_5072.lbl_High_Thr2.Text = "High Set (°C)"
                Main_Pnl_5072.lbl_High_Hyst2.Text = "High Hysteresis (°C)"
                Main_Pnl_5072.lbl_Low_Hyst2.Text = "Low Hysteresis (°C)"
            End If
        End If
        ' Same input B condition as the Fahrenheit version: "RTD" or "TC", with alarm 2
        ' redisplayed only when its function is "Input 2".
        If Main_Pnl_5072.CB_Sensor_Connection_B_1.Text = "RTD" Or Main_Pnl_5072.CB_Sensor_Connection_B_1.Text = "TC" Then
            Main_Pnl_5072.Txt_Input_Low_Out2.Text = D5072Info.ConfigInfo.InputLow2.ToStringFormat(0, 1, True)
            Main_Pnl_5072.Txt_Input_High_Out2.Text = D5072Info.ConfigInfo.InputHigh2.ToStringFormat(0, 1, True)
            Main_Pnl_5072.lbl_Sensor_Temperature_B.Text = "Sensor Temperature (°C)"
            Main_Pnl_5072.txt_InfoMeasure_B.Text = D5072Info.InputInfo.sensTempB.ToStringFormat(1)

            Main_Pnl_5072.lbl_Input_Low_Out2.Text = "Downscale (°C)"
            Main_Pnl_5072.lbl_Input_High_Out2.Text = "Upscale (°C)"
            If Main_Pnl_5072.CB_Alr2_Output2_Functions.Text = "Input 2" Then

                Main_Pnl_5072.txt_LowThr_2.Text = D5072Info.ConfigInfo.AlrThrL2.ToStringFormat(0, 1, True)
                Main_Pnl_5072.txt_HighThr_2.Text = D5072Info.ConfigInfo.AlrThrH2.ToStringFormat(0, 1, True)
                Main_Pnl_5072.txt_LowHyst_2.Text = D5072Info.ConfigInfo.AlrHystL2.ToStringFormat(0, 1, True)
                Main_Pnl_5072.txt_HighHyst_2.Text = D5072Info.ConfigInfo.AlrHystH2.ToStringFormat(0, 1, True)
                Main_Pnl_5072.lbl_Low_Thr2.Text = "Low Set (°C)"
                Main_Pnl_5072.lbl_High_Thr2.Text = "High Set (°C)"
                Main_Pnl_5072.lbl_High_Hyst2.Text = "High Hysteresis (°C)"
                Main_Pnl_5072.lbl_Low_Hyst2.Text = "Low Hysteresis (°C)"
            End If
        End If
        ChangeTemperatureScale = False
    End Sub
    Private Sub FahrenheitToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _
        FahrenheitToolStripMenuItem.Click

        ' Both inputs are captured while TemperatureScaleSelected still holds the previous scale.
        ' Only then is the scale switched and the values redisplayed.
        Main_Pnl_5072.VarsFromScreen_Input1()
        Main_Pnl_5072.VarsFromScreen_Input2()
        TemperatureScaleSelected = TTemperatureScale.Fahrenheit
        CelsiusToolStripMenuItem.Enabled = True
        FahrenheitToolStripMenuItem.Enabled = False
        FahrenheitScale()

    End Sub
    Private Sub CelsiusToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _
        CelsiusToolStripMenuItem.Click

        ' Same capture before the switch as the Fahrenheit handler.
        Main_Pnl_5072.VarsFromScreen_Input1()
        Main_Pnl_5072.VarsFromScreen_Input2()
        TemperatureScaleSelected = TTemperatureScale.Celsius
        FahrenheitToolStripMenuItem.Enabled = True
        CelsiusToolStripMenuItem.Enabled = False
        CelsiusScale()

    End Sub
#End Region

#Region "Load Factory Settings"

    ''' <summary>
    ''' Resets Main_Pnl_5072 and loads the defaults file for index 3, 4 or 5 from the defaults
    ''' folder next to the program.
    ''' </summary>
    Private Sub LoadFactorySettings_Click(sender As Object, e As System.EventArgs) Handles LoadFactorySettings.Click

        ' Asked before anything is reset, so a refusal keeps the current configuration.
        If D5000ModelIndex > 0 Then
            If Not AskModuleReload("Module Configuration will be reloaded from File!") Then
                Exit Sub
            End If
        End If

        ' Same flag pattern as File Open. The successful path and the read-failure path raise Star
        ' again.
        Btn_Read = True
        'Disable Star Function for reading module configuration 
        ReadModule = False
        Star = False

        ' Everything is reset before the file is read, so any field the file does not set stays at
        ' its reset value.
        VariablesInizialization()
        CheckBoxesInizialization()
        TextBoxesInizialization()
        ComboBoxesInizialization()
        Dim fileName As String = ""
        ' The file is chosen by the current index. Indices 0–2 leave the name empty.
        If D5000ModelIndex = 3 Then
            fileName = Application.StartupPath & "\defaults\D5072S.cfg"
        ElseIf D5000ModelIndex = 4 Then
            fileName = Application.StartupPath & "\defaults\D5072D.cfg"
        ElseIf D5000ModelIndex = 5 Then
            fileName = Application.StartupPath & "\defaults\D5273S.cfg"
        End If
        'Set Module selection menu
        Reset_ToolStripModuleMenu()
        ' An empty name leaves after the reset and the menu synchronization, for the models that
        ' have no defaults file.
        If fileName = "" Then
            Exit Sub
        End If

        ' If the defaults file cannot be read, the reset values are shown and Star is raised
        ' again.
        If Not ConfigFileRead(fileName) Then
            MainPanelSetup()
            Main_Pnl_5072.VarsToScreen()
            Star = True
            Exit Sub
        End If

        ' The file's instcode is checked against the same 1–5 range used everywhere else.
        If ModuleInfo.instcode.value < 1 Or ModuleInfo.instcode.value > 5 Then
            MsgError("Not a supported Module Type (code " & ModuleInfo.instcode.value & ")")
            MainPanelSetup()
            Exit Sub
        End If
        ' The index now comes from the defaults file, and the rest of this method assumes a
        ' Main_Pnl_5072 model.
        D5000ModelIndex = ModuleInfo.instcode.value

        AnyChange = False

        'D5072S or D5072D
        MainPanelSetup()
        Main_Pnl_5072.TabControl1.SelectTab(0)
        Main_Pnl_5072.TabControl2.SelectTab(0)
        ' The tabs are reset before the values are shown, as on the file and serial load paths.
        Main_Pnl_5072.VarsToScreen()
        Channel_A.Output_Function()
        Channel_B.Output_Function_ChB()
        BT_Write.Enabled = True

        AnyChange = False
        UpdateTitle()
        MN_ModuleIdentify.Enabled = True

        Btn_Read = False

        'Re-enable Star Function after reading
        ReadModule = True
        Star = True
    End Sub
#End Region

End Class
