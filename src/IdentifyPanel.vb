' Runs the first step of a module test. The user picks one of three models and enters a hardware
' revision and the room temperature. The OK handler writes the identity codes over the serial
' port, loads that model's default configuration file, writes it to the module, then sets fixed
' Modbus parameters and stores them. It then compares the module's cold-junction readings with the
' entered temperature. The shared model index, which the handler sets before the check, decides
' whether a second channel is tested, and only full success advances the test and hides this
' panel.
Imports System.Net.Sockets
Imports System.Security.Cryptography
Imports System.IO.Ports
Imports System.Math
Imports System.Runtime.InteropServices


Public Class IdentifyPanel

    Private Sub IdentifyPanel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        PanelLoad()
    End Sub
#Region "Control of 5090 via serial port"

    ''' <summary>
    ''' Resets the selector to its first entry and the revision to zero, and rewrites the test
    ''' instructions; the temperature field is left as it is.
    ''' </summary>
    Friend Sub PanelLoad()
        CB_InstrumentCode.SelectedIndex = 0
        Txt_HardwareRevision.Text = 0

        FormMain.Collaudo1.T_instructions.Text = "Procedura di collaudo D5072D , D5072S e D5273S." + vbCrLf + _
                                                "- Selezionare il modello di barriera da collaudare." + vbCrLf + _
                                                "- Inserire Hardware revision." + vbCrLf + _
                                                "- Inserire Temperatura ambiente." + vbCrLf + _
                                                "- Scollegare il dispositivo ModBus dal pc tramite rimozione dell'interfaccia usb" + vbCrLf + _
                                                "- Premere Next per continuare."
        FormMain.Collaudo1.T_instructions.TabStop = False
    End Sub
#End Region
#Region "Identifications"
    ''' <summary>
    ''' Returns True only when each checked reading lies within 3 degrees of the entered value,
    ''' bounds included; with 25 entered, readings from 22.0 to 28.0 pass and 28.1 fails.
    ''' </summary>
    Friend Function TemperatureSensorCheck() As Boolean
        ' Accepts a comma as decimal separator, so "24,5" becomes "24.5", which Val reads as 24.5.
        txt_Temp.Text = txt_Temp.Text.Replace(",", ".")
        If Not General.IsNumber(txt_Temp.Text) Then
            MsgBox("Valore di Temperatura errato")
            ' A non-numeric entry is reset to zero and the check fails before the module is read.
            txt_Temp.Text = 0
            Return False
        End If
        D5072Info.InputInfo.ReadFromSerial()
        ' The reading is turned into text by ToStringFormat(1) and parsed back with en-US culture,
        ' so a dot in that text is read as the decimal point whatever the machine's locale.
        If Double.Parse(D5072Info.InputInfo.coldJunctTempA.ToStringFormat(1), New Globalization.CultureInfo("en-US")) > Val(txt_Temp.Text) + 3 Or _
        Double.Parse(D5072Info.InputInfo.coldJunctTempA.ToStringFormat(1), New Globalization.CultureInfo("en-US")) < Val(txt_Temp.Text) - 3 Then
            MsgBox("Attenzione il sensore di temperatura sul Canale 1 potrebbe essere danneggiato." + vbCrLf + _
           " Si prega di verificare", MsgBoxStyle.Critical, "Sensore di Temperatura Ch1")
            Return False
        End If

        ' The second channel is checked only when the shared model index is 4, which the OK
        ' handler sets from the written instrument code just before calling this.
        If D5000ModelIndex = 4 Then
            If Double.Parse(D5072Info.InputInfo.coldJunctTempB.ToStringFormat(1), New Globalization.CultureInfo("en-US")) > Val(txt_Temp.Text) + 3 Or _
        Double.Parse(D5072Info.InputInfo.coldJunctTempB.ToStringFormat(1), New Globalization.CultureInfo("en-US")) < Val(txt_Temp.Text) - 3 Then
                MsgBox("Attenzione il sensore di temperatura sul Canale 2 potrebbe essere danneggiato." + vbCrLf + _
                " Si prega di verificare", MsgBoxStyle.Critical, "Sensore di Temperatura Ch2")
                Return False
            End If
        End If
        Return True
    End Function


    Private Sub BT_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_Ok.Click
        Dim cfgPath As String



        FormComSetup.InitializeComPort()
        'D5072S= 3
        'D5072D= 4
        'D5273S= 5
        General.ModuleInfo.instcode.value = CB_InstrumentCode.SelectedIndex + 3
        General.ModuleInfo.hardcode.value = Me.Txt_HardwareRevision.Text

        ' Any index outside 0 to 2 is rejected here; with no selection, for example, the index is
        ' -1 and the code is 2.
        If (Not General.ModuleInfo.instcode.value = 3 And Not General.ModuleInfo.instcode.value = 4 And Not General.ModuleInfo.instcode.value = 5) Then
            General.MsgError("E' stato inserito una valore errato." + vbCrLf + _
                             "- Inserire  3 per il modello D5072S." + vbCrLf + _
                             "- Inserire  4 per il modello D5072D." + vbCrLf + _
                             "- Inserire  5 per il modello D5273S.")
            Exit Sub
        End If

        D5072Info.ConfigInfo.sEpWrite.value = 3
        D5072Info.ConfigInfo.sEpWrite.WriteToSerial()

        ' Or evaluates every operand, so all four writes are attempted even after one fails, and
        ' any failure aborts the handler.
        If Not General.ModuleInfo.instcode.WriteToSerial() Or _
            Not General.ModuleInfo.optcode.WriteToSerial() Or _
            Not General.ModuleInfo.hardcode.WriteToSerial Or _
            Not D5072Info.ConfigInfo.sEpWrite.WriteToSerial() Then

            General.MsgError("Communication Error")
            Exit Sub
        End If

        cfgPath = ""

        ' cfgPath stays empty if the selected text matches no model.
        If CB_InstrumentCode.Text = "D5072S" Then
            cfgPath = (Application.StartupPath) & "\defaults" + "\D5072S.cfg"
        ElseIf CB_InstrumentCode.Text = "D5072D" Then
            cfgPath = (Application.StartupPath) & "\defaults" + "\D5072D.cfg"
        ElseIf CB_InstrumentCode.Text = "D5273S" Then
            cfgPath = (Application.StartupPath) & "\defaults" + "\D5273S.cfg"
        End If

        ' A failed read stops the handler after the identity codes have already been written to
        ' the module.
        If Not FileIO.ConfigFileRead(cfgPath) Then
            General.MsgError("")
            Exit Sub
        End If
        ' The written model becomes the selected one, as after File > Open.
        General.D5000ModelIndex = General.ModuleInfo.instcode.value
        FormMain.MainPanelSetup()
        General.ReadModule = True
        ' ReadModule is True only while the loaded variables are copied to the main panel's
        ' screen.
        FormMain.Main_Pnl_5072.VarsToScreen()
        General.ReadModule = False
        Channel_A.Output_Function()
        Channel_B.Output_Function_ChB()
        ' The configuration and Modbus settings are written before the temperature check, so a
        ' failed check leaves them already on the module.
        FormMain.WriteOnModule()
        If Not ModBusSettings() Then Exit Sub

        If Not TemperatureSensorCheck() Then
            ' On a failed check the model index is cleared, the main panel is rebuilt for index 0
            ' and this panel's inputs are reset, so the user starts again.
            General.D5000ModelIndex = 0
            FormMain.MainPanelSetup()
            PanelLoad()
            Exit Sub
        End If
        FormMain.Collaudo1.NextStep()
        FormMain.Collaudo1.Btn_StopColl.Visible = True
        FormMain.Collaudo1.B_instructions.Visible = True
        FormMain.Collaudo1.B_instructions_back.Visible = True
        Visible = False

    End Sub

    ''' <summary>
    ''' Forces address 1, baud index 5 and index 0 for format, termination and byte order into the
    ''' Modbus form, then builds the stored values from those controls.
    ''' </summary>
    Private Function ModBusSettings() As Boolean
        FormModbus.TX_Address.Text = 1
        FormModbus.CB_Baud.SelectedIndex = 5
        FormModbus.CB_Format.SelectedIndex = 0
        FormModbus.CB_Termination_Resistance.SelectedIndex = 0
        FormModbus.CB_BigLittleEndian.SelectedIndex = 0

        With General.ModbusInfo
            .address.value = FormModbus.TX_Address.Text
            .baudrate.value = FormModbus.CB_Baud.SelectedIndex
            .format.value = FormModbus.CB_Format.SelectedIndex
            ' The format value packs three choices: the format index, plus 4 for the second
            ' termination option and 8 for the second byte order; format index 1 with both options
            ' set gives 1 + 4 + 8 = 13. With the selections forced above it stays 0.
            If FormModbus.CB_Termination_Resistance.SelectedIndex = 0 Then
                .format.value += 0
            Else
                .format.value += 4
            End If
            If (FormModbus.CB_BigLittleEndian.SelectedIndex = 0) Then
                .format.value += 0
            Else
                .format.value += 8
            End If
        End With
        ' With no main port nothing is written and True is still returned, so the handler goes on
        ' to the temperature check.
        If Not General.MainComPort Is Nothing Then
            If Not FormMain.Main_Pnl_5072.ModBusWriteToSerial() Then
                General.MsgError("Communication Error")
                Return False
            End If

            ' The settings are written first, then ModuleEepromStore is called; either failure
            ' shows an error and returns False.
            If Not Serial.ModuleEepromStore() Then
                General.MsgError("Communication Error")
                Return False
            End If
        End If
        Return True
    End Function
#End Region

    Private Sub txt_Temp_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_Temp.TextChanged

    End Sub
End Class
