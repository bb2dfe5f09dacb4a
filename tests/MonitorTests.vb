' Jobs 14 (live monitoring), 15 (data logger), 16 (custom sensor) and 19 (field checks and
' messages), on both panels, driven through FormMain as a user does against the module stand-in.
<Collection("App")>
Public Class MonitorTests

    Private Shared ReadOnly Property M As FormMain
        Get
            Return AppFixture.Main
        End Get
    End Property

    ''' <summary>Starts the stand-in as the model and presses Read, answering its questions.</summary>
    Private Shared Sub ReadStandIn(ByVal model As Integer, ParamArray presets() As String)
        ' StandIn.Start sets up the module, and Read opens whatever port MainComName names, so
        ' pointing it at StandIn.Port makes the read talk to that fresh module.
        StandIn.Start(model, presets)
        MainComName = StandIn.Port
        Dialogs.Clear()
        ' Read asks before replacing a model already shown (D5000ModelIndex above 0), so Yes is
        ' queued only then and the queued answers match the dialogs exactly.
        If D5000ModelIndex > 0 Then Dialogs.Expect("Yes")
        Dialogs.Expect("OK")
        M.BT_Read.PerformClick()
        Assert.Contains(Dialogs.Seen, Function(s) s.Contains("read successfully"))
        ' Clearing here leaves Dialogs.Seen holding only what the test body causes, which Said
        ' then searches.
        Dialogs.Clear()
    End Sub

    ''' <summary>Starts the stand-in and picks its model from Module > Model (the model's defaults).</summary>
    Private Shared Sub ChooseModel(ByVal model As Integer, ParamArray presets() As String)
        StandIn.Start(model, presets)
        MainComName = StandIn.Port
        Dialogs.Clear()
        If D5000ModelIndex > 0 Then Dialogs.Expect("Yes")
        ' The leading Nothing lets the model number 1 to 5 index the menu item directly, so model
        ' 3 clicks MN_ModuleModelD5072S.
        Dim items() As ToolStripMenuItem = {Nothing, M.MN_ModuleModelD5293S, M.MN_ModuleModelD5294S, M.MN_ModuleModelD5072S, M.MN_ModuleModelD5072D, M.MN_ModuleModelD5273S}
        items(model).PerformClick()
        Assert.Equal(0, Dialogs.Pending)
    End Sub

    ''' <summary>
    ''' Answers the next save dialog: opens the root folder, picks tmp, types the name and presses Save.
    ''' Returns the file the program will write.
    ''' </summary>
    Private Shared Function ExpectSaveAs(ByVal name As String, ByVal ext As String) As String
        ' Only the name is typed into the dialog; the returned path expects the program to add the
        ' extension and save under /tmp.
        Dim path As String = "/tmp/" & name & "." & ext
        ' Deleting first means a file found later was written by this run, not left over.
        File.Delete(path)
        Dialogs.ExpectWith(Function(f)
                               Dim d = TryCast(f, FormOpenSave)
                               ' Returning False for any other form makes this expectation wait
                               ' for the open/save dialog.
                               If d Is Nothing Then Return False
                               ' The tree's root node has empty text; it is expanded so its tmp
                               ' child can be selected.
                               Dim root = d.TreeFiles.Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "")
                               root.Expand()
                               d.TreeFiles.SelectedNode = root.Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "tmp")
                               d.TX_File.Text = name
                               d.BT_Save.PerformClick()
                               Return True
                           End Function)
        Return path
    End Function

    ''' <summary>The user clicks into the box and then into another one.</summary>
    Private Shared Sub TypeAndLeave(ByVal box As Control, ByVal text As String)
        ' The window is activated so Focus takes effect; moving focus on to BT_Read is what raises
        ' the box's leave checks, and the pumps give their message box time to open and be
        ' answered.
        M.Activate()
        box.Focus()
        box.Text = text
        Dialogs.Pump(100)
        M.BT_Read.Focus()
        Dialogs.Pump(300)
    End Sub

    ''' <summary>The mouse moves onto the control; returns the tooltip it then shows.</summary>
    Private Shared Function Hover(ByVal c As Control, ByVal tip As ToolTip) As String
        M.Activate()
        ' The pointer goes first near the corner, then to the centre, so the control sees it enter
        ' and move; the pump after gives the tooltip time before its text is read.
        Cursor.Position = c.PointToScreen(New Point(2, 2))
        Dialogs.Pump(200)
        Cursor.Position = c.PointToScreen(New Point(c.Width \ 2, c.Height \ 2))
        Dialogs.Pump(300)
        Return tip.GetToolTip(c)
    End Function

    ''' <summary>The user picks a step in the list, which asks before values outside it are deleted.</summary>
    Private Shared Sub PickStep(ByVal list As ComboBox, ByVal stepValue As Integer, ByVal answer As String)
        Dialogs.Expect(answer)
        list.SelectedItem = stepValue
        ' Setting SelectedItem from code does not raise SelectionChangeCommitted, which WinForms
        ' raises only for user choices, so the protected OnSelectionChangeCommitted is called by
        ' reflection to run the list's handler.
        GetType(ComboBox).GetMethod("OnSelectionChangeCommitted", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(list, {EventArgs.Empty})
        Assert.Equal(0, Dialogs.Pending)
    End Sub

    Private Shared Function Said(ByVal text As String) As Boolean
        Return Dialogs.Seen.Any(Function(s) s.Contains(text))
    End Function

    Private Shared Function GridRows(ByVal g As DataGridView) As Integer
        ' The empty new-record row of an editable grid is left out, so an empty grid counts 0.
        Return g.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow)
    End Function

    <Fact, Trait("Run", "first")>
    Public Sub Monitor5293ShowsReadingsFaultInRedAndGraph()
        ' The assertions below expect 2305 back as 230.5, 1500 as 1.500 and 900 unchanged, each
        ' preset shown with its field's decimals.
        ReadStandIn(1, "64=2305", "65=1500", "66=120", "67=900", "226=2")
        Dim p = M.Main_Pnl_5293
        p.TabControl1.SelectedTab = p.Tab_Monitor
        p.BT_TimerStart.PerformClick()
        Assert.True(Dialogs.WaitFor(Function() p.CC_LineVoltage._Text = "230.5"))
        ' Letting 1.2 s pass gives the scan time for further readings, so the graph gets at least
        ' two points.
        Dialogs.Pump(1200)
        p.BT_TimerStart.PerformClick()
        Assert.False(M.TickTimer.Enabled)
        Assert.Equal("1.500", p.CC_LoadCurrent._Text)
        Assert.Equal("900", p.CC_IsolationRes._Text)
        Assert.Equal(Color.Red, p.CC_LoadCurrent._TextBackColor)
        Assert.Equal(Color.White, p.CC_LineVoltage._TextBackColor)
        Assert.True(p.Zg1.GraphPane.CurveList(0).Points.Count >= 2)
    End Sub

    <Fact, Trait("Run", "first")>
    Public Sub ModuleLostDuringScanShowsCommunicationErrorAndIdle()
        ReadStandIn(2, "64=2305")
        Dim p = M.Main_Pnl_5293
        p.TabControl1.SelectedTab = p.Tab_Monitor
        p.BT_TimerStart.PerformClick()
        Assert.True(Dialogs.WaitFor(Function() p.CC_LineVoltage._Text = "230.5"))
        ' The OK is queued before the module goes away so the communication error box is answered
        ' as soon as it opens.
        Dialogs.Expect("OK")
        StandIn.Stop()
        ' Up to 10 s are allowed for the failed scan to time out, stop the timer and have its
        ' message answered.
        Assert.True(Dialogs.WaitFor(Function() Not M.TickTimer.Enabled AndAlso Dialogs.Pending = 0, 10000))
        Assert.True(Said("Communication Error"))
        Assert.Equal("---", p.CC_LineVoltage._Text)
        Assert.Equal("Start", p.BT_TimerStart.Text)
    End Sub

    <Fact, Trait("Run", "first")>
    Public Sub Monitor5072ShowsBothChannelsFaultsAlarmAndGraph()
        ' Model 4 is the dual-channel D5072D, so both channels are checked; 253 and -105 are
        ' expected back as 25.3 and -10.5.
        ReadStandIn(4, "74=253", "75=4", "79=-105", "525=12000", "533=1")
        Dim q = M.Main_Pnl_5072
        q.TabControl1.SelectedTab = q.Tab_Monitor
        q.BT_TimerStart_5072.PerformClick()
        Assert.True(Dialogs.WaitFor(Function() q.txt_InfoMeasure_A.Text = "25.3"))
        ' Configuration is locked while scanning and released once the scan stops, as the last
        ' assertion checks.
        Assert.False(q.Tab_Configuration.Enabled)
        Dialogs.Pump(1200)
        Assert.Equal("-10.5", q.txt_InfoMeasure_B.Text)
        Assert.Equal(1, q.CC_BurnoutA._BoxColorIndex)
        Assert.Equal(0, q.CC_BurnoutB._BoxColorIndex)
        Assert.Equal(1, q.CC_Alarm2._BoxColorIndex)
        Assert.Equal("12000", q.Txt_TheoricalOutput_A.Text)
        Assert.True(q.Zg1.GraphPane.CurveList(0).Points.Count >= 2)
        q.BT_TimerStart_5072.PerformClick()
        Assert.False(M.TickTimer.Enabled)
        Assert.Equal("Start", q.BT_TimerStart_5072.Text)
        Assert.Equal(2, q.CC_BurnoutA._BoxColorIndex)
        Assert.True(q.Tab_Configuration.Enabled)
    End Sub

    <Fact, Trait("Run", "first")>
    Public Sub Logger5293WritesCsvRowsUntilStopped()
        ReadStandIn(1, "64=2305")
        Dim p = M.Main_Pnl_5293
        p.TabControl1.SelectedTab = p.Tab_Data_Logger
        p.CBox_Days.SelectedIndex = 0 : p.CBox_Hours.SelectedIndex = 0 : p.CBox_Min.SelectedIndex = 1 : p.CBox_ScanRate.SelectedIndex = 0
        ' Starting the logger opens a save dialog for the CSV, so its answer is queued before the
        ' click.
        Dim csv = ExpectSaveAs("tmonitor_5293", "csv")
        p.Btn_StartLogger.PerformClick()
        Assert.True(M.TickTimer.Enabled)
        Assert.True(Dialogs.WaitFor(Function() File.Exists(csv) AndAlso File.ReadAllLines(csv).Count(Function(l) l.Contains("230.5")) >= 3, 8000))
        ' The second press stops logging; the row count taken then must be unchanged 1.5 s later,
        ' showing no row is written after stopping.
        p.Btn_StartLogger.PerformClick()
        Dim rows = File.ReadAllLines(csv).Length
        Dialogs.Pump(1500)
        Assert.Equal(rows, File.ReadAllLines(csv).Length)
        p.Btn_Continuous_Scan.PerformClick()
        Assert.False(M.TickTimer.Enabled)
    End Sub

    <Fact, Trait("Run", "first")>
    Public Sub Logger5072FillsGridAndCsvAndClearEmptiesGrid()
        ReadStandIn(3, "74=253")
        Dim q = M.Main_Pnl_5072
        q.TabControl1.SelectedTab = q.Tab_Data_Logger
        ' These lists are filled with strings, so items are chosen by text rather than by index as
        ' on the 5293 panel.
        q.CBox_Days.SelectedItem = "0" : q.CBox_Hours.SelectedItem = "0" : q.CBox_Min.SelectedItem = "1" : q.CBox_ScanRate.SelectedItem = "1"
        Dim csv = ExpectSaveAs("tmonitor_5072", "csv")
        q.Btn_Start.PerformClick()
        Assert.True(Dialogs.WaitFor(Function() GridRows(q.Dgv1) >= 3, 8000))
        q.Btn_Start.PerformClick()
        Assert.Equal("Start", q.Btn_Start.Text)
        q.TabControl1.SelectedTab = q.Tab_Monitor
        q.BT_TimerStart_5072.PerformClick()
        Assert.False(M.TickTimer.Enabled)
        Dim lines = File.ReadAllLines(csv)
        Assert.Contains(lines, Function(l) l.StartsWith("-Channel 1 configuration : -TC"))
        ' Each grid row must match exactly one CSV line carrying 25.3 as a semicolon-separated
        ' field.
        Assert.Equal(GridRows(q.Dgv1), lines.Count(Function(l) l.Contains(";25.3;")))
        q.TabControl1.SelectedTab = q.Tab_Data_Logger
        q.Btn_Clear.PerformClick()
        Assert.Equal(0, GridRows(q.Dgv1))
    End Sub

    <Fact, Trait("Run", "first")>
    Public Sub CustomSensorTableIsWrittenOnlyWhenRising()
        ChooseModel(3)
        Dim q = M.Main_Pnl_5072, cs = M.Main_Pnl_5072.CustomSensor_Panel1
        q.TabControl1.SelectedTab = q.Tab_Configuration
        q.TabControl2.SelectedTab = q.Tab_Inputs
        q.CB_Sensor_Connection_A_1.SelectedItem = "TC"
        q.CB_Sensor_Type_A.SelectedItem = "Custom"
        q.Txt_Input_Low_Out1.Text = "0.0"
        q.Txt_Input_High_Out1.Text = "100.0"
        q.Btn_Custom_A.PerformClick()
        Assert.True(cs.Visible)
        cs.txtTmin.Text = "0"
        cs.txtTmax.Text = "90"                                 ' step 1 first: 91 points
        ' A value in the tenth cell of row 0 gives the step change something to delete.
        cs.dgvCustomC.Rows(0).Cells(9).Value = "5000"
        ' Answering No keeps the old values, so the 5000 survives the step change.
        PickStep(cs.CB_Step, 10, "No")
        Assert.Equal("5000", CStr(cs.dgvCustomC.Rows(0).Cells(9).Value))
        PickStep(cs.CB_Step, 10, "Yes")                        ' 10 points fill row 0 exactly
        ' With step 10 the points are 0, 10, … 90, so row 0 is fully editable and row 1 starts
        ' read-only.
        Assert.Equal({False, True}, {cs.dgvCustomC.Rows(0).Cells(9).ReadOnly, cs.dgvCustomC.Rows(1).Cells(0).ReadOnly})
        ' With Tmax 10 the table shrinks to two points, 0 and 10, so only cells 0 and 1 of row 0
        ' need values.
        cs.txtTmax.Text = "10"
        PickStep(cs.CB_Step, 10, "Yes")
        cs.dgvCustomC.Rows(0).Cells(0).Value = "1000"
        cs.Btn_Close.PerformClick()
        Assert.True(q.GB_Configuration_A.Visible)
        ' A table type other than the input's connection stops the write before the module's
        ' configuration is erased (command 10 on register 464).
        cs.cbxCustom.Text = "RTD"
        Dialogs.Expect("Yes", "OK")
        M.BT_Write.PerformClick()
        Assert.True(Said("must be the same"))
        ' Register 464 reading back 0 shows the erase command was never sent.
        Dim command As New VarUInt16(464, 464, 0)
        Assert.True(command.ReadFromSerial())
        Assert.Equal(0, CInt(command.value))
        cs.cbxCustom.Text = "TC"
        Dialogs.Clear()
        Dialogs.Expect("Yes", "OK", "OK")                      ' cell 1 is still empty
        M.BT_Write.PerformClick()
        Assert.True(Said("The Inserted value must be an integer."))
        cs.dgvCustomC.Rows(0).Cells(1).Value = "900"
        Dialogs.Expect("Yes", "OK", "OK")
        M.BT_Write.PerformClick()
        ' 900 after 1000 fails because each cell must exceed the one before it.
        Assert.True(Said("The value must be greater of the previous cell value."))
        ' CustomAddr still 0 shows no table word reached the module after the failed checks.
        Assert.True(D5072Info.ConfigInfo.CustomAddr.ReadFromSerial())
        Assert.Equal(0, CInt(D5072Info.ConfigInfo.CustomAddr.value))
        ' 70000 µV goes out x100 as two words at 2w+4 and 2w+5; the last word written is the high one.
        cs.dgvCustomC.Rows(0).Cells(1).Value = "70000"
        Dialogs.Clear()
        Dialogs.Expect("Yes", "OK")
        M.BT_Write.PerformClick()
        Assert.True(Said("written successfully"))
        Assert.True(D5072Info.ConfigInfo.CustomAddr.ReadFromSerial() And D5072Info.ConfigInfo.CustomData.ReadFromSerial())
        ' Cell 1 is point w = 1, so its words go to 2·1+4 = 6 and 2·1+5 = 7; 7 is the last address
        ' written.
        Assert.Equal(7, CInt(D5072Info.ConfigInfo.CustomAddr.value))
        ' 70000 × 100 = 7000000, whose high word is 7000000 >> 16 = 106, the value left in
        ' CustomData.
        Assert.Equal(7000000 >> 16, CInt(D5072Info.ConfigInfo.CustomData.value))
    End Sub

    <Fact, Trait("Run", "first")>
    Public Sub OutOfRangeFieldsAreResetOnLeavingWithTheirMessage()
        ChooseModel(3)
        Dim q = M.Main_Pnl_5072
        q.TabControl1.SelectedTab = q.Tab_Configuration
        q.TabControl2.SelectedTab = q.Tab_Inputs
        Dialogs.Expect("OK")
        ' 99 is above the multiplier's maximum, so the box is clamped back to 65 and its message
        ' shown.
        TypeAndLeave(q.txt_Mult_A, "99")
        Assert.True(Said("Multiplier A must be a number from 0 to 65"))
        Assert.Equal("65", q.txt_Mult_A.Text)
        q.TabControl2.SelectedTab = q.Tab_Outputs
        Dialogs.Expect("OK")
        ' Copying the low value into the high box makes both scale ends equal, which is refused on
        ' leaving.
        TypeAndLeave(q.txt_Output1_High, q.txt_Output1_Low.Text)
        Assert.True(Said("DownScale and UpScale must be different"))
        Dialogs.Expect("OK")
        ' Text that is no number is reset to the field's default 22000 rather than clamped.
        TypeAndLeave(q.txt_Fault_Output_Value_Out1, "abc")
        Assert.True(Said("Fault Value Output1 must be a number from 0 to 24000"))
        Assert.Equal("22000", q.txt_Fault_Output_Value_Out1.Text)
        Assert.Equal(0, Dialogs.Pending)
    End Sub

    <Fact, Trait("Run", "first")>
    Public Sub OutOfRangeFieldStopsWriteAndSave()
        ChooseModel(3, "164=20000")
        Dim q = M.Main_Pnl_5072
        q.TabControl1.SelectedTab = q.Tab_Configuration
        q.TabControl2.SelectedTab = q.Tab_Outputs
        q.txt_OverRange1.Text = "30000"
        Dialogs.Expect("Yes", "OK")
        ' Yes confirms the write; the field check then fails with the over-range message, answered
        ' by OK, and nothing is written.
        M.BT_Write.PerformClick()
        Assert.True(Said("Over Range Output1 must be a number from 0 to 24000"))
        Assert.False(Said("written successfully"))
        ' The value is typed again so Save As meets the same out-of-range field.
        q.txt_OverRange1.Text = "30000"
        Dim cfg = ExpectSaveAs("tmonitor_bad", "cfg")
        Dialogs.Expect("OK")
        M.MN_FileSaveAs.PerformClick()
        ' Nothing pending means the save dialog was answered too, so the file was chosen and the
        ' save still refused: the message shows twice, once per attempt, and no .cfg exists.
        Assert.Equal(0, Dialogs.Pending)
        Assert.Equal(2, Dialogs.Seen.Where(Function(s) s.Contains("Over Range Output1 must be")).Count())
        Assert.False(File.Exists(cfg))
        ' Reading the module back restores 20000 so the next write starts from valid values.
        ReadStandIn(3, "164=20000")
        Assert.Equal("20000", q.txt_OverRange1.Text)
        q.CB_Output1_Type.Text = "0-20 mA Source"             ' Under Range 0 equals Low 0
        Dialogs.Expect("Yes", "Yes", "OK")                     ' rewrite?, the 0..0 input span
        M.BT_Write.PerformClick()
        Assert.True(Said("written successfully"))
        ' An under-range value above the output's low end of 0 must stop the write.
        q.txt_UnderRange1.Text = "100"
        Dialogs.Clear()
        Dialogs.Expect("Yes", "OK")
        M.BT_Write.PerformClick()
        Assert.True(Said("Under Range must be lower"))
        Assert.False(Said("written successfully"))
    End Sub

    <Fact, Trait("Run", "first")>
    Public Sub HoveringShowsRangeAndEditingMarksTitle()
        ChooseModel(5)
        Dim q = M.Main_Pnl_5072
        q.TabControl1.SelectedTab = q.Tab_Configuration
        q.TabControl2.SelectedTab = q.Tab_Inputs
        ' The range tooltips state the same limits the field checks enforce, 0 to 65 and 0 to
        ' 24000.
        Assert.Contains("0 to 65", Hover(q.txt_Mult_A, q.ToolTip1))
        q.TabControl2.SelectedTab = q.Tab_Outputs
        Assert.Contains("0 to 24000", Hover(q.txt_OverRange1, q.ToolTip1))
        Assert.False(M.Text.EndsWith(" *"))
        q.TabControl2.SelectedTab = q.Tab_Inputs
        q.txt_Tag_ChannelI_1.Text = "PUMP 7"
        Assert.EndsWith(" *", M.Text)
        ' A read replaces the shown configuration and clears the mark; an edit on the 5293 panel
        ' sets it again.
        ReadStandIn(1)
        Assert.False(M.Text.EndsWith(" *"))
        M.Main_Pnl_5293.CC_LineVoltNom._Text = "231.0"
        Assert.EndsWith(" *", M.Text)
    End Sub
End Class
