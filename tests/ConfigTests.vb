' Jobs 8-13: Read and Write through the module stand-in, .cfg Open/Save/Save As, print preview,
' the °C/°F switch and Load Factory Settings, on both panels, driven as a user drives them.
<Collection("App")>
Public Class ConfigTests

    ' A D5072 configuration in range for every model: input 1 TC K -100.0..800.0 °C, cold junction
    ' 21.5, output 1 4-20 mA, input 2 RTD 3 wires PT_100_385 0.0..150.0, alarm 2 50.0/90.0, tag "TI".
    Private Shared ReadOnly Preset5072() As String = {"116=0", "117=6", "118=215", "165:32=-1000", "167:32=8000",
        "161=4000", "162=3600", "163=20000", "164=20800", "170=22000", "121=1", "122=1", "128=1", "129=1",
        "123=8", "124=15", "176:32=0", "178:32=1500", "172=4000", "173=3600", "174=20000", "175=20800", "181=22000",
        "256:32=500", "260:32=900", "556=0x5449"}
    ''' <summary>
    ''' A folder per test process under /tmp, named with the process id so two runs at the same time
    ''' don't share .cfg files. CfgNode walks the dialog's folder tree along this path, so it must
    ''' stay absolute with "/" separators.
    ''' </summary>
    Private Shared ReadOnly CfgDir As String = "/tmp/swc5090-tconfig-" & Process.GetCurrentProcess().Id

    ''' <summary>
    ''' The one form the collection fixture started. Every test here drives it in turn, so the shown
    ''' model and the open file carry over between tests, and Choose and Read check
    ''' General.D5000ModelIndex before expecting the reset question.
    ''' </summary>
    Private Shared ReadOnly Property Main As FormMain
        Get
            Return AppFixture.Main
        End Get
    End Property

    Private Shared ReadOnly Property P72 As Pnl_5072
        Get
            Return Main.Main_Pnl_5072
        End Get
    End Property

    ''' <summary>Module > Model, confirming the reset question when a model is already shown.</summary>
    Private Shared Sub Choose(ByVal model As Integer)
        ' Indexed by model number: slot 0 is Nothing so models 1 to 5 map straight to their menu
        ' items.
        Dim items() As ToolStripMenuItem = {Nothing, Main.MN_ModuleModelD5293S, Main.MN_ModuleModelD5294S,
            Main.MN_ModuleModelD5072S, Main.MN_ModuleModelD5072D, Main.MN_ModuleModelD5273S}
        ' Clearing first makes the Pending check below count only the answers queued for this
        ' click.
        Dialogs.Clear()
        ' The program asks before it replaces a shown model. With index 0 no question comes, and a
        ' queued "Yes" would stay pending and fail the assert.
        If General.D5000ModelIndex > 0 Then Dialogs.Expect("Yes")
        items(model).PerformClick()
        ' Pending 0 proves every queued answer met its dialog. The failure message lists the
        ' "caption|message" texts seen.
        Assert.True(Dialogs.Pending = 0, SeenText())
    End Sub

    ''' <summary>Presses a button that may ask to reload first, then answers the given dialogs.</summary>
    Private Shared Sub Click(ByVal item As Action, ByVal reloadAsked As Boolean, ParamArray answers() As String)
        ' The reload question comes before the button's own dialogs, and the watcher answers
        ' strictly in queue order, so its "Yes" goes first.
        If reloadAsked Then Dialogs.Expect("Yes")
        Dialogs.Expect(answers)
        ' PerformClick returns only after the modal dialogs close. Meanwhile the watcher timer,
        ' created on this thread, answers them from the dialog's message loop.
        item()
        Assert.True(Dialogs.Pending = 0, SeenText())
    End Sub

    ''' <summary>Read; expected is the message it must end with.</summary>
    Private Shared Sub Read(Optional ByVal expected As String = "Configuration read successfully")
        General.MainComName = StandIn.Port
        Dialogs.Clear()
        ' Read ends with one message box whether it succeeds or fails, so "OK" is always queued.
        ' The reload question comes only when a model is shown.
        Click(AddressOf Main.BT_Read.PerformClick, General.D5000ModelIndex > 0, "OK")
        ' Contains rather than equality, since each entry is "caption|message" and several dialogs
        ' are joined.
        Assert.True(SeenText().Contains(expected), SeenText())
    End Sub

    Private Shared Sub Write(ParamArray answers() As String)
        Dialogs.Clear()
        ' Write always asks a confirmation first, answered "Yes" through reloadAsked True. The
        ' given answers then cover the result boxes.
        Click(AddressOf Main.BT_Write.PerformClick, True, answers)
    End Sub

    ''' <summary>
    ''' Seen keeps each modal dialog's "caption|message" in the order shown, unexpected ones
    ''' included, so the joined text doubles as a failure message.
    ''' </summary>
    Private Shared Function SeenText() As String
        Return String.Join(" / ", Dialogs.Seen)
    End Function

    ''' <summary>
    ''' Answers the next file dialog as a user: opens CfgDir in the folder tree, then picks the file
    ''' and presses Open, or types its name and presses Save.
    ''' </summary>
    Private Shared Sub AnswerFileDialog(ByVal name As String, ByVal save As Boolean)
        ' Dropping earlier answers puts this handler at the head of the queue, ahead of any
        ' answers the caller's Click adds.
        Dialogs.Clear()
        Dialogs.ExpectWith(
            Function(f)
                ' For message boxes and other forms the handler returns False, so it stays queued
                ' until the file dialog is the open modal.
                Dim d = TryCast(f, FormOpenSave)
                If d Is Nothing Then Return False
                Try
                ' Saving selects only the folder; opening selects the file's node inside it.
                d.TreeFiles.SelectedNode = CfgNode(d, If(save, New String() {}, {name}))
                ' In a single-line If, the colon-joined statements all belong to Then. So saving
                ' types the name and presses Save, while opening only presses Open.
                If save Then d.TX_File.Text = name : d.BT_Save.PerformClick() Else d.BT_Open.PerformClick()
                Catch ex As InvalidOperationException
                    d.Close() ' the folder or file is not listed: the user gives up
                End Try
                Return True
            End Function)
    End Sub

    ''' <summary>Opens CfgDir in the dialog's folder tree, then the named entries below it; returns the last node.</summary>
    Private Shared Function CfgNode(ByVal d As FormOpenSave, ByVal ParamArray names() As String) As TreeNode
        Dim node = d.TreeFiles.Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "")
        ' The leading "/" is trimmed so the split yields only real parts: "/tmp/x-42" gives "tmp",
        ' "x-42", then the given names such as "junk.cfg".
        For Each part In CfgDir.Trim("/"c).Split("/"c).Concat(names)
            ' Each node is expanded before its children are searched, as a user opens folders one
            ' at a time.
            node.Expand()
            ' First throws InvalidOperationException when no child has that text.
            node = node.Nodes.Cast(Of TreeNode).First(Function(n) n.Text = part)
        Next
        Return node
    End Function

    ''' <summary>Every editable value (numbers by value, so "0" equals "0.0"), choice and tick inside a control.</summary>
    Private Shared Function Snapshot(ByVal root As Control) As String
        ' Builds "Name=value; " entries depth-first over the control tree. Two snapshots of one
        ' panel are equal only when every listed value matches, in the same order.
        Dim s As String = ""
        For Each c As Control In root.Controls
            ' Read-only text boxes are left out. Numeric text goes through Val and CStr, so "0.0"
            ' and "0" both become "0", and formatting alone never makes snapshots differ.
            If (TypeOf c Is TextBox AndAlso Not CType(c, TextBox).ReadOnly) OrElse TypeOf c Is ComboBox Then s &= c.Name & "=" & If(IsNumeric(c.Text), CStr(Val(c.Text)), c.Text) & "; "
            If TypeOf c Is CheckBox Then s &= c.Name & "=" & CType(c, CheckBox).Checked & "; "
            ' Recursing reaches controls nested in tab pages, group boxes and user controls.
            s &= Snapshot(c)
        Next
        Return s
    End Function

    <Fact, Trait("Run", "first")>
    Public Sub ReadShowsModuleConfigurationOnPnl5293()
        For Each model In {1, 2}
            StandIn.Start(model, "96=2300", "101=150", "98=470", "103=2000", "224=5", "548=0x5055", "549=0x4D50")
            Read()
            Assert.Equal(model, General.D5000ModelIndex)
            Dim p = Main.Main_Pnl_5293
            Assert.True(p.Visible)
            Assert.Equal({"PUMP", "230.0", "0.150", "470", "2000"}, {p.CC_Tag._Text, p.CC_LineVoltNom._Text, p.CC_LoadCurrLim._Text, p.CC_LoadResNom._Text, p.CC_IsoResLim._Text})
            Assert.Equal({True, False, True, False, False}, {p.CC_MonLineVolt._Checked, p.CC_MonLoadCurr._Checked, p.CC_MonLoadRes._Checked, p.CC_MonIsoRes._Checked, p.CC_MonCoilShort._Checked})
        Next
    End Sub

    <Fact, Trait("Run", "first")>
    Public Sub ReadShowsModuleConfigurationOnPnl5072()
        ' Models 3 to 5 share P72. Channel B values are checked only for model 4, the one model
        ' whose channel B fields the factory-settings test counts.
        For Each model In {3, 4, 5}
            StandIn.Start(model, Preset5072)
            Read()
            Assert.Equal(model, General.D5000ModelIndex)
            Assert.True(P72.Visible)
            Assert.Equal({"TC", "TC K", "21.5", "-100.0", "800.0", "4000", "20800", "50.0", "90.0", "TI"},
                         {P72.CB_Sensor_Connection_A_1.Text, P72.CB_Sensor_Type_A.Text, P72.txt_Cold_Junction_Temperature_A.Text,
                          P72.Txt_Input_Low_Out1.Text, P72.Txt_Input_High_Out1.Text, P72.txt_Output1_Low.Text, P72.txt_OverRange1.Text,
                          P72.txt_LowThr_2.Text, P72.txt_HighThr_2.Text, P72.txt_Tag_ChannelI_1.Text})
            If model = 4 Then
                Assert.Equal({"RTD", "3 Wires", "PT_100_385", "0.0", "150.0", "20000"},
                             {P72.CB_Sensor_Connection_B_1.Text, P72.CB_Sensor_Connection_B_2.Text, P72.Cb_Sensor_Type_B.Text,
                              P72.Txt_Input_Low_Out2.Text, P72.Txt_Input_High_Out2.Text, P72.txt_Output2_High.Text})
            End If
        Next
    End Sub

    <Fact, Trait("Run", "first")>
    Public Sub ReadRejectsForeignAndUnsupportedModules()
        StandIn.Start(3, "0=1")
        Read("Not a VALRABEX Module")
        StandIn.Start(3, "1=9")
        Read("Not a supported Module Type (code 9)")
        ' A rejected module leaves no model shown.
        Assert.Equal(0, General.D5000ModelIndex)
    End Sub

    <Fact, Trait("Run", "first")>
    Public Sub WriteAndReadWithoutModuleShowCommunicationError()
        ' The first Read makes a model shown, so Write asks its confirmation; Stop then removes
        ' the port.
        StandIn.Start(1)
        Read()
        StandIn.Stop()
        Write("OK")
        Assert.Contains("Communication Error", SeenText())
        ' The error must replace the success message, not come alongside it.
        Assert.DoesNotContain("written successfully", SeenText())
        ' The failed read then leaves no model shown.
        Read("Communication Error")
        Assert.Equal(0, General.D5000ModelIndex)
    End Sub

    <Fact, Trait("Run", "first")>
    Public Sub WriteStoresEditedFieldsInModulePnl5293()
        StandIn.Start(2, "224=0xFFF7")                           ' every fault-mask bit but isolation, bit 15 too
        Read()
        Dim p = Main.Main_Pnl_5293
        p.CC_Tag._Text = "VALVE 12"
        p.CC_LoadCurrNom._Text = "1.250"
        p.CC_IsoResNom._Text = "900"
        p.CC_MonIsoRes._Checked = True
        p.CC_MonLoadRes._Checked = False
        Write("OK")
        Assert.Contains("Configuration written successfully", SeenText())
        ' Overwriting the edited fields means the equalities below hold only if the second Read
        ' brings the written values back from the module.
        p.CC_Tag._Text = "" : p.CC_LoadCurrNom._Text = "0.000" : p.CC_IsoResNom._Text = "0" : p.CC_MonIsoRes._Checked = False : p.CC_MonLoadRes._Checked = True
        Read()
        Assert.Equal({"VALVE 12", "1.250", "900"}, {p.CC_Tag._Text, p.CC_LoadCurrNom._Text, p.CC_IsoResNom._Text})
        Assert.True(p.CC_MonIsoRes._Checked)
        Assert.False(p.CC_MonLoadRes._Checked)
    End Sub

    <Fact, Trait("Run", "first")>
    Public Sub WriteStoresEditedFieldsInModulePnl5072()
        StandIn.Start(4, Preset5072)
        Read()
        P72.Txt_Input_High_Out1.Text = "500.0"
        P72.txt_Cold_Junction_Temperature_A.Text = "30.0"
        P72.txt_HighThr_2.Text = "95.5"
        P72.txt_Tag_ChannelI_1.Text = "TT-101"
        P72.Txt_Input_High_Out2.Text = "120.0"
        Write("OK")
        Assert.Contains("Configuration written successfully", SeenText())
        ' Choosing the model again loads its defaults, so the read below must restore the edits
        ' from the module.
        Choose(4)
        Read()
        Assert.Equal({"500.0", "30.0", "95.5", "TT-101", "120.0"}, {P72.Txt_Input_High_Out1.Text, P72.txt_Cold_Junction_Temperature_A.Text,
                     P72.txt_HighThr_2.Text, P72.txt_Tag_ChannelI_1.Text, P72.Txt_Input_High_Out2.Text})
    End Sub

    <Fact, Trait("Run", "first")>
    Public Sub SaveAsSaveAndOpenRoundTripEveryFieldPnl5293()
        ' The file dialog lists only existing folders.
        Directory.CreateDirectory(CfgDir)
        Choose(1)
        Dim p = Main.Main_Pnl_5293
        p.CC_Tag._Text = "LINE 3"
        Dim v() As String = {"230.0", "23.0", "2.500", "0.250", "100", "10", "5000", "500"}
        Dim boxes() As CC_TextBox = {p.CC_LineVoltNom, p.CC_LineVoltLim, p.CC_LoadCurrNom, p.CC_LoadCurrLim, p.CC_LoadResNom, p.CC_LoadResLim, p.CC_IsoResNom, p.CC_IsoResLim}
        For i = 0 To boxes.Length - 1 : boxes(i)._Text = v(i) : Next
        p.CC_MonLoadCurr._Checked = True : p.CC_MonCoilShort._Checked = True
        Dim saved = Snapshot(p)
        ' Queued before the click, since Save As returns only once its modal dialog closes.
        AnswerFileDialog("d5293", True)
        Click(AddressOf Main.MN_FileSaveAs.PerformClick, False)
        ' The program appends ".cfg" to the typed name "d5293".
        Assert.True(File.Exists(CfgDir & "/d5293.cfg"), SeenText())
        ' The second pass opens the file that File > Save rewrote at the end of the first pass,
        ' with line voltage 115.0, so it checks Save as well as Save As.
        For Each again In {False, True}
            Choose(1)
            ' Choose loads the defaults; this inequality keeps the later equality from holding
            ' trivially.
            Assert.NotEqual(saved, Snapshot(p))
            AnswerFileDialog("d5293.cfg", False)
            ' The file dialog opens before the reload question, so the handler queued above
            ' precedes the "Yes" queued here.
            Click(AddressOf Main.MN_FileOpen.PerformClick, True)
            Assert.Equal(1, General.D5000ModelIndex)
            Assert.Equal(saved, Snapshot(p))
            ' File > Save (enabled once a file is open) writes the same file again without asking.
            p.CC_LineVoltNom._Text = "115.0"
            saved = Snapshot(p)
            Click(AddressOf Main.MN_FileSave.PerformClick, False)
        Next
    End Sub

    <Fact, Trait("Run", "first")>
    Public Sub SaveAsAndOpenRoundTripEveryFieldPnl5072()
        Directory.CreateDirectory(CfgDir)
        Choose(4)
        Dim cfg = P72.Tab_Configuration
        P72.CB_Sensor_Connection_A_1.Text = "RTD" : P72.CB_Sensor_Connection_A_2.Text = "4 Wires"
        P72.CB_Sensor_Type_A.Text = "PT_1000_385"
        P72.Txt_Input_Low_Out1.Text = "-50.0" : P72.Txt_Input_High_Out1.Text = "250.0"
        P72.CB_Sensor_Connection_B_1.Text = "Voltage"
        P72.Txt_Input_Low_Out2.Text = "1.25" : P72.Txt_Input_High_Out2.Text = "40.00"
        P72.txt_Tag_ChannelI_1.Text = "A-1" : P72.txt_Tag_ChannelII_1.Text = "B-2"
        P72.txt_Fault_Output_Value_Out1.Text = "3500"
        P72.txt_LowThr_2.Text = "10.0" : P72.txt_HighThr_2.Text = "200.0" : P72.txt_OnDelay_2.Text = "2.5"
        ' The last alarm condition and the toggled ticks below differ from the defaults whatever
        ' those are.
        P72.CB_Alr_Condition_2.SelectedIndex = P72.CB_Alr_Condition_2.Items.Count - 1
        For Each c In {P72.FaultConfigurationOut11.CBox_Burnout_Out1, P72.FaultConfigurationOut21.CBox_Out_Saturation_Out2, P72.AlarmFaultConfigurationOut21.CBox_Internal_Fault_Out2}
            c.Checked = Not c.Checked
        Next
        AnswerFileDialog("d5072d", True)
        Click(AddressOf Main.MN_FileSaveAs.PerformClick, False)
        Assert.True(File.Exists(CfgDir & "/d5072d.cfg"), SeenText())
        Dim saved = Snapshot(cfg)
        Choose(4)
        Assert.NotEqual(saved, Snapshot(cfg))
        AnswerFileDialog("d5072d.cfg", False)
        ' As in the other round trip, the file dialog comes before the reload question.
        Click(AddressOf Main.MN_FileOpen.PerformClick, True)
        Assert.Equal(4, General.D5000ModelIndex)
        Assert.Equal(saved, Snapshot(cfg))
    End Sub

    <Fact, Trait("Run", "first")>
    Public Sub OpenRejectsFileThatIsNoConfiguration()
        Directory.CreateDirectory(CfgDir)
        ' BinaryWriter stores the text with a length prefix, so the file is not in the
        ' configuration format.
        Using w As New BinaryWriter(File.Create(CfgDir & "/junk.cfg"))
            w.Write("not a configuration")
        End Using
        ' A model is shown, so Open asks the reload question, and a rejected file must leave that
        ' model in place.
        Choose(3)
        ' New Directory with a file selected makes the folder beside it, and the tree shows it there.
        Dim shown As Boolean
        Dialogs.ExpectWith(Function(f)
                               Dim d = TryCast(f, FormOpenSave)
                               If d Is Nothing Then Return False
                               Dim node = CfgNode(d, "junk.cfg")
                               ' The folder node is kept so its children can be checked after New
                               ' Directory.
                               Dim folder = node.Parent
                               d.TreeFiles.SelectedNode = node
                               d.BT_NewDirectory.PerformClick()
                               shown = folder.Nodes.Cast(Of TreeNode).Any(Function(n) n.Text = "New Directory")
                               ' junk.cfg is looked up again among the folder's current children
                               ' before Open is pressed.
                               d.TreeFiles.SelectedNode = folder.Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "junk.cfg")
                               d.BT_Open.PerformClick()
                               Return True
                           End Function)
        ' Queue order: the file dialog handler, then "Yes" for the reload question, then "OK" for
        ' the format error.
        Click(AddressOf Main.MN_FileOpen.PerformClick, True, "OK")
        Assert.True(shown And Directory.Exists(CfgDir & "/New Directory"))
        Assert.Contains("SWC5090 Configuration File Format Incorrect!", SeenText())
        ' Unlike a rejected read, a rejected file leaves the model shown.
        Assert.Equal(3, General.D5000ModelIndex)
    End Sub

    <Fact, Trait("Run", "first")>
    Public Sub PrintPreviewHasOnePageForModels1And2AndTwoFor3To5()
        For Each model In {1, 2, 3, 4, 5}
            Choose(model)
            Dim pages As Integer = -1
            Dialogs.ExpectWith(
                Function(f)
                    Dim c = Dialogs.Find(Of PrintPreviewControl)(f, Function(x) True)
                    If c Is Nothing Then Return False
                    ' The page count comes from the control's non-public page_infos array. Nothing
                    ' means the pages are not laid out yet, and returning False retries on the
                    ' next watcher tick.
                    Dim info = CType(GetType(PrintPreviewControl).GetField("page_infos", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(c), Array)
                    If info Is Nothing Then Return False
                    pages = info.Length
                    ' Closing the preview lets PerformClick below return.
                    f.Close()
                    Return True
                End Function)
            Main.MN_FilePreview.PerformClick()
            Assert.Equal(If(model < 3, 1, 2), pages)
        Next
    End Sub

    <Fact, Trait("Run", "first")>
    Public Sub TemperatureScaleConvertsEveryTemperatureFieldAndBack()
        Choose(5)
        ' Pressing Celsius first when Fahrenheit is disabled gives the switch below an enabled
        ' item to press.
        If Not Main.FahrenheitToolStripMenuItem.Enabled Then Main.CelsiusToolStripMenuItem.PerformClick()
        P72.CB_Sensor_Connection_A_1.Text = "TC"
        P72.CB_Alr1_Output1_Functions.Text = "Input 1"
        Dim fields() As TextBox = {P72.Txt_Input_Low_Out1, P72.Txt_Input_High_Out1, P72.txt_Cold_Junction_Temperature_A,
                                   P72.txt_LowThr_1, P72.txt_HighThr_1, P72.txt_LowThr_2, P72.txt_HighThr_2}
        Dim celsius() As String = {"0.0", "100.0", "-40.0", "10.0", "100.0", "0.0", "100.0"}
        For i = 0 To fields.Length - 1 : fields(i).Text = celsius(i) : Next
        Main.FahrenheitToolStripMenuItem.PerformClick()
        ' Each value goes through F = C × 9 / 5 + 32: 0.0 becomes 32.0, 100.0 becomes 212.0 and
        ' 10.0 becomes 50.0, while -40.0 stays -40.0, where the two scales meet.
        Assert.Equal({"32.0", "212.0", "-40.0", "50.0", "212.0", "32.0", "212.0"}, fields.Select(Function(t) t.Text).ToArray())
        Assert.Equal("Upscale (°F)", P72.lbl_Input_High_Out1.Text)
        Main.CelsiusToolStripMenuItem.PerformClick()
        ' The way back restores the exact text, so the one-decimal values lose nothing in the
        ' round trip.
        Assert.Equal(celsius, fields.Select(Function(t) t.Text).ToArray())
        Assert.Equal("Upscale (°C)", P72.lbl_Input_High_Out1.Text)
    End Sub

    <Fact, Trait("Run", "first")>
    Public Sub LoadFactorySettingsRestoresTheModelDefaults()
        ' Channel B fields count only for the two-channel D5072D.
        Dim shown = Function(model As Integer) String.Join("; ", Snapshot(P72.Tab_Configuration).Split({"; "}, StringSplitOptions.None).
            Where(Function(f) model = 4 OrElse Not Text.RegularExpressions.Regex.IsMatch(f, "(_B(_\d)?|ChannelII_1)=")))
        For Each model In {3, 4, 5}
            Choose(model)
            ' Taken right after Choose, which loads the model's defaults.
            Dim defaults = shown(model)
            P72.Txt_Input_High_Out1.Text = "123.0" : P72.txt_Tag_ChannelI_1.Text = "CHANGED"
            P72.FaultConfigurationOut11.CBox_Burnout_Out1.Checked = Not P72.FaultConfigurationOut11.CBox_Burnout_Out1.Checked
            If model = 3 Then
                ' Model 3 first answers "No", which must leave the edits in place; that question
                ' is then the only dialog.
                Click(AddressOf Main.LoadFactorySettings.PerformClick, False, "No")
                Assert.Equal("CHANGED", P72.txt_Tag_ChannelI_1.Text)
            End If
            ' Answered "Yes", the question restores the defaults and keeps the model.
            Click(AddressOf Main.LoadFactorySettings.PerformClick, True)
            Assert.Equal(model, General.D5000ModelIndex)
            Assert.Equal(defaults, shown(model))
        Next
    End Sub
End Class
