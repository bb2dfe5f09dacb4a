' Jobs 1-7: start (licence, detection, exit), Help, Updates, Module > Serial / Model / Identify and
' the Modbus settings, driven through FormMain's menus as a user does.
<Collection("App")>
Public Class StartTests
    ''' <summary>
    ''' One FormMain from AppFixture serves every test, so the model, port and dialogs one test
    ''' leaves carry into the next.
    ''' </summary>
    Private Shared ReadOnly Main As FormMain = AppFixture.Main
    ''' <summary>
    ''' PrintedByStartedProgram looks for this line on standard output; the update test expects it
    ''' too, as the served update is a copy of the same PPC5092.exe.
    ''' </summary>
    Private Const DriverStandInLine As String = "PPC5092 driver installer stand-in"

    ''' <summary>Module > Serial: picks the stand-in's port (this reopens it after a stand-in restart).</summary>
    Private Shared Function ChoosePort() As Boolean
        ' Whether the port is listed is noted before it is selected, so a missing port comes back
        ' as False.
        Dim listed = False
        Answer(Of FormComSetup)(Function(f)
                                    listed = f.CB_Port.Items.Contains(StandIn.Port)
                                    f.CB_Port.SelectedItem = StandIn.Port
                                    Return "Ok"
                                End Function)
        Main.MN_Serial.PerformClick()
        Return listed
    End Function

    ''' <summary>Read button; a model already shown asks before it is reloaded.</summary>
    Private Shared Sub ReadFromStandIn()
        ChoosePort()
        If D5000ModelIndex > 0 Then Dialogs.Expect("Yes")
        Dialogs.Expect("OK")
        Main.BT_Read.PerformClick()
        ' On failure the message lists every dialog seen, joined by " / ".
        Assert.True(Dialogs.Seen.Last().EndsWith("Configuration read successfully "), String.Join(" / ", Dialogs.Seen))
    End Sub

    ''' <summary>
    ''' Answers the next dialog of type T: the handler notes what it shows, types into it and names the
    ''' button to press (Nothing: not ready yet). The press comes on a later tick, so the dialogs it opens are answered too.
    ''' </summary>
    Private Shared Sub Answer(Of T As Form)(ByVal handler As Func(Of T, String))
        Dialogs.ExpectWith(Function(f)
                               ' Other forms give Nothing, so the predicate returns False and
                               ' leaves them for later expectations.
                               Dim button = If(TypeOf f Is T, handler(CType(f, T)), Nothing)
                               If button IsNot Nothing Then PressSoon(f, button)
                               Return button IsNot Nothing
                           End Function)
    End Sub

    Private Shared Sub PressSoon(ByVal f As Form, ByVal button As String)
        ' The timer disposes itself on its first tick, so the button is pressed once; as a
        ' WinForms timer it ticks on the UI thread.
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               t.Dispose()
                               Dialogs.Press(f, button)
                           End Sub
        t.Start()
    End Sub

    Private Declare Function dup Lib "libc" (ByVal fd As Integer) As Integer
    Private Declare Function dup2 Lib "libc" (ByVal fd As Integer, ByVal fd2 As Integer) As Integer

    ''' <summary>
    ''' Runs the action with this process's standard output (which programs it starts inherit) sent
    ''' to a file, and tells whether the line shows up there within 5 s.
    ''' </summary>
    Private Shared Function PrintedByStartedProgram(ByVal action As Action, ByVal line As String) As Boolean
        ' dup keeps a copy of descriptor 1 so the original standard output can be put back
        ' afterwards.
        Dim capture = Path.GetTempFileName(), saved = dup(1)
        Using fs As New FileStream(capture, FileMode.Open, FileAccess.Write, FileShare.ReadWrite)
            ' After dup2, descriptor 1 holds its own reference to the file, so closing fs at the
            ' end of Using leaves the redirection in place.
            dup2(CInt(fs.SafeFileHandle.DangerousGetHandle()), 1)
        End Using
        Try
            action()
            ' The file is read repeatedly while waiting because the started program writes on its
            ' own time.
            Return Dialogs.WaitFor(Function() File.ReadAllText(capture).Contains(line))
        Finally
            ' Restoring descriptor 1 in Finally keeps a failing action from leaving later output
            ' going to a deleted file.
            dup2(saved, 1)
            File.Delete(capture)
        End Try
    End Function

    <Fact, Trait("Run", "first")>
    Public Sub FirstStartShowsLicenceThenMainWindow()
        ' StartDialogs holds the start's dialogs as "title|message"; this start must have shown
        ' the licence.
        Assert.Contains(AppFixture.StartDialogs, Function(s) s.StartsWith("SWC5090 - Licence|"))
        Assert.True(Main.Visible)
        Assert.True(Eula)
    End Sub

    <Fact, Trait("Run", "decline")>
    Public Sub DeclineEndsProgramWithoutIni()
        Assert.Contains(AppFixture.StartDialogs, Function(s) s.StartsWith("SWC5090 - Licence|"))
        ' IniFilePath is written with backslashes, so they become slashes before the existence
        ' check here.
        Assert.False(File.Exists(IniFilePath.Replace("\", "/")))
        Assert.False(Application.OpenForms.OfType(Of FormMain).Any(Function(f) f.Visible))
    End Sub

    <Fact, Trait("Run", "later")>
    Public Sub LaterStartDetectsModuleOnSavedPortAndReadsIt()
        Assert.DoesNotContain(AppFixture.StartDialogs, Function(s) s.StartsWith("SWC5090 - Licence|"))
        ' A later start shows no licence, finds the module on the saved port and reads it.
        Assert.Contains(AppFixture.StartDialogs, Function(s) s.Contains("Detected D5072D on port " & StandIn.Port))
        Assert.Contains(AppFixture.StartDialogs, Function(s) s.Contains("Configuration read successfully"))
    End Sub

    <Fact, Trait("Run", "first"), Trait("Run", "later")>
    Public Sub FileExitAsksExitProgram()
        Dialogs.Clear()
        ' Answering No to the exit question must leave the main window up.
        Dialogs.Expect("No")
        Main.MN_FileExit.PerformClick()
        Assert.Contains("Warning!|Exit Program?", Dialogs.Seen)
        Assert.True(Main.Visible)
    End Sub

    <Fact, Trait("Run", "first")>
    Public Sub HelpEulaAboutAndDriversOpen()
        Dim buttons = ""
        Answer(Of FormEula)(Function(f)
                                ' Only visible buttons are joined, so a result of just "Close"
                                ' shows the licence opened from Help offers no accept or decline.
                                buttons = String.Join(",", {f.BT_Accept, f.BT_Decline, f.BT_Close}.Where(Function(b) b.Visible).Select(Function(b) b.Text))
                                Return "Close"
                            End Function)
        ' This Ok answers the About box, whose title begins "D5000 Series".
        Dialogs.Expect("Ok")
        Main.MN_HelpEULA.PerformClick()
        Main.MN_HelpAbout.PerformClick()
        Assert.Equal("Close", buttons)
        Assert.Equal(1, EulaAccepted)
        Assert.Contains(Dialogs.Seen, Function(s) s.StartsWith("D5000 Series|"))
        Assert.True(PrintedByStartedProgram(AddressOf Main.InstallPP5092Drivers.PerformClick, DriverStandInLine))
        Assert.Equal(0, Dialogs.Pending)
    End Sub

    <Fact, Trait("Run", "first")>
    Public Sub HelpHandsManualToDesktopOpener()
        ' A desktop opener first in PATH notes the file it is handed.
        Dim dir = Path.Combine(Path.GetTempPath(), "swc5090-opener")
        Dim opened = Path.Combine(dir, "opened")
        Directory.CreateDirectory(dir)
        File.Delete(opened)
        ' The script writes its first argument into the file opened, so the path the program hands
        ' over can be read back.
        File.WriteAllText(Path.Combine(dir, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" > " & opened & vbLf)
        Process.Start("chmod", "+x " & Path.Combine(dir, "xdg-open")).WaitForExit()
        Dim oldPath = Environment.GetEnvironmentVariable("PATH")
        ' Putting dir first on PATH makes this xdg-open the one found; PATH is restored in
        ' Finally.
        Environment.SetEnvironmentVariable("PATH", dir & ":" & oldPath)
        Try
            Main.MN_HelpHelp.PerformClick()
            Assert.True(Dialogs.WaitFor(Function() File.Exists(opened)))
        Finally
            Environment.SetEnvironmentVariable("PATH", oldPath)
        End Try
        Dim manual = File.ReadAllText(opened).Trim()
        Assert.EndsWith("manuals/SWC5090_ISM0154.pdf", manual)
        Assert.True(File.Exists(manual))
    End Sub

    ''' <summary>Serves the update stand-in's version file and a harmless SWC5090.exe on updates.example.</summary>
    Private Shared Function StartUpdateServer(Optional ByVal version As String = Nothing) As Process
        Dim dir = Path.Combine(Path.GetTempPath(), "swc5090-updates")
        ' Four levels up from the start-up folder lies the folder holding stubs/UpdateServer.
        Dim repo = Path.Combine(Application.StartupPath, "..", "..", "..", "..", "stubs", "UpdateServer")
        Directory.CreateDirectory(Path.Combine(dir, "software", "updates"))
        Directory.CreateDirectory(Path.Combine(dir, "download", "sw"))
        Dim versionFile = Path.Combine(dir, "software", "updates", "swc5090.php")
        ' Without a version the stub's version file is served; otherwise the given text replaces
        ' it.
        If version Is Nothing Then File.Copy(Path.Combine(repo, "software", "updates", "swc5090.php"), versionFile, True) Else File.WriteAllText(versionFile, version)
        File.Copy(Path.Combine(Application.StartupPath, "drivers", "PPC5092.exe"), Path.Combine(dir, "download", "sw", "SWC5090.exe"), True)
        Dim server = Process.Start(New ProcessStartInfo("python3", "-m http.server 80 --bind 127.0.0.1 --directory " & dir) With {.UseShellExecute = False, .RedirectStandardError = True})
        ' Waits until a TCP connection to port 80 succeeds, so the program never queries before
        ' the server listens.
        Dialogs.WaitFor(Function()
                            Try
                                Using c As New Net.Sockets.TcpClient("127.0.0.1", 80) : End Using
                                Return True
                            Catch
                                Return False
                            End Try
                        End Function)
        Return server
    End Function

    <Fact, Trait("Run", "first")>
    Public Sub UpdatesShowsNewVersionDownloadsAndStartsIt()
        Dim current = "", available = ""
        ' Removing a leftover download first lets the byte comparison prove this run fetched the
        ' file.
        File.Delete("New_SWC5090.exe")
        Answer(Of FormUpdates)(Function(f)
                                   ' BT_Download stays disabled until the version check ends, so
                                   ' Nothing keeps waiting.
                                   If Not f.BT_Download.Enabled Then Return Nothing
                                   current = f.TX_CurrentVersion.Text : available = f.TX_AvaliableVersion.Text
                                   Return "Update"
                               End Function)
        ' This No answers the exit question that follows starting the update, keeping the program
        ' running.
        Dialogs.Expect("No")
        Dim server = StartUpdateServer()
        Try
            ' The served update is a copy of the driver stand-in, so starting it prints its line.
            Assert.True(PrintedByStartedProgram(AddressOf Main.MN_Updates.PerformClick, DriverStandInLine))
        Finally
            server.Kill()
            server.WaitForExit()
        End Try
        Assert.Equal("1.1.3", current)
        Assert.Equal("1.1.4", available)
        Assert.Equal(File.ReadAllBytes(Path.Combine(Application.StartupPath, "drivers", "PPC5092.exe")), File.ReadAllBytes("New_SWC5090.exe"))
        Assert.Contains("Warning!|Exit Program?", Dialogs.Seen)
        File.Delete("New_SWC5090.exe")
    End Sub

    <Fact, Trait("Run", "first")>
    Public Sub UpdatesWithoutServerReportsError()
        ' With no server listening the version query fails and shows this error, answered with OK.
        Dialogs.Expect("OK")
        Main.MN_Updates.PerformClick()
        Assert.Contains(Dialogs.Seen, Function(s) s.StartsWith("Error!|Error retrieving information"))
        Assert.Equal(0, Dialogs.Pending)
        Dim server = StartUpdateServer("n/a")                   ' an answer that is no version
        Try
            Dialogs.Clear()
            Dialogs.Expect("OK")
            Main.MN_Updates.PerformClick()
            Assert.Contains(Dialogs.Seen, Function(s) s.StartsWith("Error!|Error retrieving information"))
        Finally
            server.Kill()
            server.WaitForExit()
        End Try
    End Sub

    <Fact, Trait("Run", "first")>
    Public Sub SerialDialogListsStandInPortAndSetsIt()
        StandIn.Start(4)
        ' Starting from COM1 ensures the choice really changes MainComName to StandIn.Port.
        MainComName = "COM1"
        Assert.True(ChoosePort())
        Assert.Equal(StandIn.Port, MainComName)
        Assert.True(MainComPort.IsOpen)
    End Sub

    <Fact, Trait("Run", "first")>
    Public Sub ModelMenuShowsEachModelsPanelWithDefaults()
        Dim items = {Main.MN_ModuleModelD5293S, Main.MN_ModuleModelD5294S, Main.MN_ModuleModelD5072S, Main.MN_ModuleModelD5072D, Main.MN_ModuleModelD5273S}
        Dim p72 = Main.Main_Pnl_5072, p93 = Main.Main_Pnl_5293
        For model = 1 To 5
            ' A value typed for the previous model must give way to the new model's default.
            p93.CC_LineVoltNom._Text = "7" : p72.Txt_Input_Low_Out1.Text = "12.5"
            ' Each switch after the first asks before resetting the configuration, answered Yes.
            If D5000ModelIndex > 0 Then Dialogs.Expect("Yes")
            items(model - 1).PerformClick()
            ' Tab 0 is selected on both panels because a control on an unselected tab page reports
            ' Visible as False.
            p72.TabControl1.SelectedIndex = 0 : p72.TabControl2.SelectedIndex = 0 : p93.TabControl1.SelectedIndex = 0
            Dialogs.Pump(50)
            ' Index, check mark, panel 5293, panel 5072, Load Factory Settings, temperature scale menu.
            Assert.Equal(String.Join(" ", model, True, model < 3, model > 2, model > 2, model > 2),
                         String.Join(" ", D5000ModelIndex, items(model - 1).Checked, p93.Visible, p72.Visible,
                                     Main.LoadFactorySettings.Available, Main.TemperatureScaleMenu.Available))
            Assert.Contains(D5000Models(model).Name, Main.Text)
            ' Models 1 and 2 use the 5293 panel, so the 5072 checks are skipped for them.
            If model < 3 Then Assert.Equal("0.0", p93.CC_LineVoltNom._Text) : Continue For
            Assert.Equal("0.0", p72.Txt_Input_Low_Out1.Text)
            ' Only the dual-channel D5072D has input B, six output functions and no 4-wire RTD.
            Assert.Equal(model = 4, p72.GB_Configuration_B.Visible)
            Assert.Equal(If(model = 4, 6, 1), p72.CB_Output1_Functions.Items.Count)
            Assert.Equal(model <> 4, p72.CB_Sensor_Connection_A_2.Items.Contains("4 Wires"))
        Next
        ' Declining the reset keeps the model shown.
        Dialogs.Expect("No")
        Main.MN_ModuleModelD5293S.PerformClick()
        Assert.Equal(5, D5000ModelIndex)
        Assert.Contains(Dialogs.Seen, Function(s) s.Contains("Configuration will be reset to D5293S Default!"))
    End Sub

    <Fact, Trait("Run", "first")>
    Public Sub IdentifyShowsCodesReadFromModule()
        StandIn.Start(5, "2=3", "3=7", "4=215")
        ReadFromStandIn()
        Dim codes = ""
        Answer(Of FormIdentify)(Function(f)
                                    codes = String.Join(" ", f.TX_GmCode.Text, f.TX_Model.Text, f.TX_OptCode.Text, f.TX_HardCode.Text, f.TX_SoftCode.Text)
                                    Return "Ok"
                                End Function)
        Main.MN_ModuleIdentify.PerformClick()
        ' The last three fields show the presets of registers 2, 3 and 4 in order.
        Assert.Equal("18253 D5273S 3 7 215", codes)
    End Sub

    ''' <summary>
    ''' Opens Settings > Modbus, returns what it shows ("address baud parity term order", "-" for no
    ''' termination and byte order), types the values given in the same form and presses the button;
    ''' the answers after are queued behind it.
    ''' </summary>
    Private Shared Function ModbusDialog(ByVal button As String, ByVal values As String, ParamArray after() As String) As String
        Dim shown = ""
        Answer(Of FormModbus)(Function(f)
                                  Dim term = f.CB_Termination_Resistance
                                  shown = String.Join(" ", f.TX_Address.Text, f.CB_Baud.SelectedIndex, f.CB_Format.SelectedIndex,
                                                      If(term.Visible, term.SelectedIndex & " " & f.CB_BigLittleEndian.SelectedIndex, "-"))
                                  If values IsNot Nothing Then
                                      ' Values are split on spaces; the last two are used only
                                      ' when the termination list is visible.
                                      Dim v = values.Split(" "c)
                                      f.TX_Address.Text = v(0) : f.CB_Baud.SelectedIndex = CInt(v(1)) : f.CB_Format.SelectedIndex = CInt(v(2))
                                      If term.Visible Then term.SelectedIndex = CInt(v(3)) : f.CB_BigLittleEndian.SelectedIndex = CInt(v(4))
                                  End If
                                  Return button
                              End Function)
        ' These answers are queued behind the Modbus dialog's, for the dialogs its button opens.
        Dialogs.Expect(after)
        Main.ModbusMenu.PerformClick()
        Return shown
    End Function

    <Fact, Trait("Run", "first")>
    Public Sub ModbusSettingsAreReadFromAndWrittenToModule()
        ' Address 9, 9600 baud, odd parity (index 2), termination on (bit 2).
        StandIn.Start(3, "16=9", "17=1", "18=6")
        Dialogs.Clear()
        ReadFromStandIn()
        ' Ok sends the new settings; the next read brings them back, so the Cancel dialog shows
        ' them unchanged.
        Assert.Equal("9 1 2 1 0", ModbusDialog("Ok", "17 5 1 0 1"))
        ReadFromStandIn()
        Assert.Equal("17 5 1 0 1", ModbusDialog("Cancel", Nothing))
        Assert.DoesNotContain(Dialogs.Seen, Function(s) s.StartsWith("Error!"))
    End Sub

    <Fact, Trait("Run", "first")>
    Public Sub ModbusOkWithoutModuleErrsOnlyForModels3To5()
        ' With the module stopped, the Ok press below cannot write.
        StandIn.Stop()
        If D5000ModelIndex > 0 Then Dialogs.Expect("Yes")
        Main.MN_ModuleModelD5072S.PerformClick()
        Dialogs.Clear()
        ' The failed write keeps the dialog open.
        ModbusDialog("Ok", "12 2 1 1 0", "OK", "Cancel")
        Assert.Contains("Error!|Communication Error", Dialogs.Seen)
        ' Models 1-2 have no termination or byte order and keep the settings without sending them.
        Dialogs.Clear()
        Dialogs.Expect("Yes")
        Main.MN_ModuleModelD5294S.PerformClick()
        ' Only three values are given, as models 1 and 2 show no termination or byte order.
        ModbusDialog("Ok", "21 4 2")
        ' Reopening shows the kept values, with "-" for the hidden fields.
        Assert.Equal("21 4 2 -", ModbusDialog("Cancel", Nothing))
        Assert.DoesNotContain(Dialogs.Seen, Function(s) s.StartsWith("Error!"))
    End Sub
End Class
