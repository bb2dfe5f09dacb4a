' Persists the program's settings and module configurations as binary files, and writes the header
' lines of CSV data-logger files. Each BinaryReader/BinaryWriter pair must keep the same field
' order. At start-up IniFileRead loads the licence flag, temperature scale and COM port name from
' the ini file. It shows the licence prompt when the file cannot be opened or holds no acceptance,
' and IniFileWrite stores the values back unless the licence was declined. Configuration files
' hold a format key, the model name, ModuleInfo, ModbusInfo and one model-specific block chosen by
' instcode. Configuration saving and CSV saving share the save-as path, switched by
' DataRegistrationSaving, and that path updates ModuleFileName, which the plain save reuses.
Option Strict On
Option Explicit On
Imports System.IO

Module FileIO
#Region "INI File IO"
    Const IniFileName As String = "SWC5090.ini"
    ''' <summary>
    ''' Written as the first string of the ini; IniFileRead compares it exactly, and any other value
    ''' makes it rewrite the file from the values currently in memory.
    ''' </summary>
    Const IniRevision As String = "SWC5090.ini Revision 1.1.0"
    ''' <summary>
    ''' First string of every configuration file; ConfigFileRead rejects a file before touching the
    ''' form unless this matches exactly.
    ''' </summary>
    Const ConfigFileKey = "SWC5090 Configuration File Format 1.1.0"
    ''' <summary>
    ''' Cleared only when the licence is declined, so no settings file is created for
    ''' a user who did not accept.
    ''' </summary>
    Private RewriteIniFile As Boolean = True
    ''' <summary>
    ''' The ini sits next to the executable, so each installation folder keeps its own settings.
    ''' </summary>
    Friend IniFilePath As String = Application.StartupPath & "\" & IniFileName
    ''' <summary>
    ''' 0 until the licence is accepted, then 1; stored as an Int32 right after the revision string.
    ''' </summary>
    Friend EulaAccepted As Integer = 0

    ''' <summary>
    ''' Returns False on a revision mismatch or a declined licence, and True otherwise, including
    ''' after a read error that was only reported by message.
    ''' </summary>
    Public Function IniFileRead() As Boolean
        Dim iniReader As BinaryReader = Nothing
        Dim revision As String
        Dim ex As Exception
        Try
            ' FileMode.Open throws when the file cannot be opened, leaving iniReader Nothing; the
            ' Catch uses that to tell a first start from a damaged file.
            iniReader = New BinaryReader(File.Open(IniFilePath, FileMode.Open))
            revision = iniReader.ReadString()
            If revision <> IniRevision Then
                MsgError("SWC5090.ini Revision does not match!" & vbCrLf & "ini file will be rewritten!")
                iniReader.Close()
                ' Rewrites the file with whatever values are in memory at this point, then returns
                ' without reading further or showing the licence prompt.
                IniFileWrite()
                IniFileRead = False
                Exit Function
            End If
            ' Field order must match IniFileWrite: Int32 acceptance, Int32 temperature scale, then
            ' the length-prefixed COM port name. A file cut short throws partway through and keeps
            ' the values already read.
            EulaAccepted = iniReader.ReadInt32
            TemperatureScaleSelected = iniReader.ReadInt32
            MainComName = iniReader.ReadString()

        Catch ex
            ' Nothing here means the file could not be opened, which is treated as a first start.
            ' Accepting sets EulaAccepted to 1, so the check after the Try does not ask a second
            ' time.
            If IsNothing(iniReader) Then
                If Not EulaAcceptDeny() Then
                    RewriteIniFile = False
                    Return False
                End If
            Else
                MsgError(ex.Message)
            End If
        End Try
        ' Runs after a full read and after a reported read error alike; the early returns above
        ' either closed the reader themselves or never opened it.
        If Not IsNothing(iniReader) Then iniReader.Close()
        ' An ini without an acceptance asks again; the exit question follows the stored flag.
        If EulaAccepted = 0 AndAlso Not EulaAcceptDeny() Then RewriteIniFile = False : Return False
        ' By this point EulaAccepted is non-zero on every path: either it was read as such, or the
        ' prompt above set it to 1, so Eula ends up True.
        Eula = EulaAccepted <> 0
        IniFileRead = True
    End Function


    ''' <summary>
    ''' Writes the same four fields IniFileRead expects, in the same order, so the next start reads
    ''' them back field for field.
    ''' </summary>
    Public Sub IniFileWrite()
        Dim iniWriter As BinaryWriter = Nothing
        Dim ex As Exception
        If Not RewriteIniFile Then Exit Sub
        Try
            ' OpenOrCreate writes from the start of an existing file without truncating it; the
            ' reader stops after the fourth field, so any bytes beyond it are not read.
            iniWriter = New BinaryWriter(File.Open(IniFilePath, FileMode.OpenOrCreate))
            iniWriter.Write(IniRevision)
            iniWriter.Write(EulaAccepted)
            ' The temperature scale is kept only for models above index 2. Other models store the
            ' default, Celsius (1); 0 would start the next session in Fahrenheit.
            If D5000ModelIndex > D5000Model.d5050 Then
                iniWriter.Write(TemperatureScaleSelected)
            Else
                iniWriter.Write(1)
            End If
            iniWriter.Write(MainComName)
        Catch ex
            MsgError(ex.Message)
        End Try
        If Not IsNothing(iniWriter) Then iniWriter.Close()
    End Sub

    ''' <summary>
    ''' Licence prompt of the first start. Only Accept records the acceptance (stored by
    ''' IniFileWrite) and enables the exit question.
    ''' </summary>
    Public Function EulaAcceptDeny() As Boolean
        ' Using disposes the dialog both on the decline return and on the accept path.
        Using frm As New FormEula
            If frm.ShowDialog() <> DialogResult.OK Then Return False
        End Using
        EulaAccepted = 1
        Eula = True
        Return True
    End Function

    ''' <summary>
    ''' Help > EULA: the same text with Close only; nothing changes.
    ''' </summary>
    Public Sub EulaShow()
        Using frm As New FormEula With {.Ask = False}
            frm.ShowDialog()
        End Using
    End Sub
#End Region


#Region "Config File IO"
    ''' <summary>
    ''' Returns True only when the whole file was read; False after a wrong key or any exception. An
    ''' exception after the key leaves the form reset and only partly loaded.
    ''' </summary>
    Public Function ConfigFileRead(ByVal filename As String) As Boolean
        Dim binReader As BinaryReader = Nothing
        Dim ex As Exception
        Dim tmpstr As String
        Try
            binReader = New BinaryReader(File.Open(filename, FileMode.Open))

            tmpstr = binReader.ReadString
            If tmpstr <> ConfigFileKey Then
                MsgError("SWC5090 Configuration File Format Incorrect!")
                binReader.Close()
                Return False
            End If
            ' The form is reset once the key has matched, so a file with the wrong format keeps the
            ' current settings.
            FormMain.VariablesInizialization()
            FormMain.CheckBoxesInizialization()
            FormMain.TextBoxesInizialization()
            FormMain.ComboBoxesInizialization()
            ' The model name written by ConfigFileWrite is read only to step past it; nothing is
            ' restored from it here.
            tmpstr = binReader.ReadString
            ModuleInfo.ReadFromFile(binReader)
            ModbusInfo.ReadFromFile(binReader)
            ' instcode is tested after ModuleInfo has been read from this file, just as the writer
            ' tested it before writing the same block: 1 or 2 selects the D5293 block, any other
            ' value the D5072 block.
            If ModuleInfo.instcode.value = 1 Or ModuleInfo.instcode.value = 2 Then
                D5293Info.ConfigInfo.ReadFromFile(binReader)
            Else
                D5072Info.ConfigInfo.ReadFromFile(binReader)
            End If
            binReader.Close()
        Catch ex
            MsgError(ex.Message)
            If Not IsNothing(binReader) Then binReader.Close()
            Return False
        End Try
        ConfigFileRead = True
    End Function


    ''' <summary>
    ''' Returns True on success, and False on an exception or when the D5072 block reports it could
    ''' not be written; in that case the partial file is deleted.
    ''' </summary>
    Private Function ConfigFileWrite(ByVal filename As String) As Boolean
        Dim binWriter As BinaryWriter = Nothing
        Dim ex As Exception

        Try
            ' FileMode.Create truncates an existing file, so its previous contents are gone once
            ' this succeeds, even if a later write fails.
            binWriter = New BinaryWriter(File.Open(filename, FileMode.Create))
            binWriter.Write(ConfigFileKey)
            binWriter.Write(D5000Models(D5000ModelIndex).Name)
            ModuleInfo.WriteToFile(binWriter)
            ModbusInfo.WriteToFile(binWriter)
            If ModuleInfo.instcode.value = 1 Or ModuleInfo.instcode.value = 2 Then
                D5293Info.ConfigInfo.WriteToFile(binWriter)
                binWriter.Close()

            Else
                If D5072Info.ConfigInfo.WriteToFile(binWriter) Then
                    binWriter.Close()
                Else
                    binWriter.Close()
                    File.Delete(filename)
                    ' Exit Function with no value assigned returns False, the Boolean default.
                    Exit Function
                End If

            End If
        Catch ex
            MsgError(ex.Message)
            If Not IsNothing(binWriter) Then binWriter.Close()
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Writes only header lines and no data rows; the model index chooses the layout, and the
    ''' columns are separated by semicolons.
    ''' </summary>
    Private Function SaveCsvFile(ByVal filename As String) As Boolean
        ' Opening the file sits outside the Try, so a failure to create it is thrown to the caller
        ' instead of shown by MsgError; LoggerFileSaveAs catches it.
        Dim CsvWriter = New StreamWriter(File.Open(filename, FileMode.Create))
        Const FontName = "Courier New"
        Dim FontSize = 8.0!
        Dim MyFont = New Font(FontName, FontSize)
        Dim ex As Exception
        ' Models above d5050 get a per-channel header and return inside this block; the rest fall
        ' through to the load and isolation layout below.
        If D5000ModelIndex > D5000Model.d5050 Then

            Try
                ' Each channel's unit follows its connection combo: Voltage gives mV, Resistance
                ' Ω, Potentiometer %, and RTD or TC the selected temperature scale. Any other
                ' text, or any other scale, keeps the previous label and unit.
                If FormMain.Main_Pnl_5072.CB_Sensor_Connection_A_1.Text = "Voltage" Then
                    FormMain.Main_Pnl_5072.lbl_Sensor_Temperature_A.Text = "Voltage (mV)"
                    FormMain.Main_Pnl_5072.DataGridUnitCh1 = "Voltage (mV)"
                ElseIf FormMain.Main_Pnl_5072.CB_Sensor_Connection_A_1.Text = "Resistance" Then
                    FormMain.Main_Pnl_5072.lbl_Sensor_Temperature_A.Text = "Resistance (Ω)"
                    FormMain.Main_Pnl_5072.DataGridUnitCh1 = "Resistance (Ω)"
                ElseIf FormMain.Main_Pnl_5072.CB_Sensor_Connection_A_1.Text = "Potentiometer" Then
                    FormMain.Main_Pnl_5072.lbl_Sensor_Temperature_A.Text = "Ratio (%)"
                    FormMain.Main_Pnl_5072.DataGridUnitCh1 = "Ratio (%)"
                ElseIf (FormMain.Main_Pnl_5072.CB_Sensor_Connection_A_1.Text = "RTD" Or FormMain.Main_Pnl_5072.CB_Sensor_Connection_A_1.Text = "TC") Then
                    If TemperatureScaleSelected = TTemperatureScale.Fahrenheit Then
                        FormMain.Main_Pnl_5072.lbl_Sensor_Temperature_A.Text = "Sensor Temperature (°F)"
                        FormMain.Main_Pnl_5072.DataGridUnitCh1 = "Sensor Temperature (°F)"
                    ElseIf TemperatureScaleSelected = TTemperatureScale.Celsius Then
                        FormMain.Main_Pnl_5072.lbl_Sensor_Temperature_A.Text = "Sensor Temperature (°C)"
                        FormMain.Main_Pnl_5072.DataGridUnitCh1 = "Sensor Temperature (°C)"
                    End If
                End If

                ' Channel B uses the same mapping, so both unit strings are current before the
                ' column header below concatenates them.
                If FormMain.Main_Pnl_5072.CB_Sensor_Connection_B_1.Text = "Voltage" Then
                    FormMain.Main_Pnl_5072.lbl_Sensor_Temperature_B.Text = "Voltage (mV)"
                    FormMain.Main_Pnl_5072.DataGridUnitCh2 = "Voltage (mV)"

                ElseIf FormMain.Main_Pnl_5072.CB_Sensor_Connection_B_1.Text = "Resistance" Then
                    FormMain.Main_Pnl_5072.lbl_Sensor_Temperature_B.Text = "Resistance (Ω)"
                    FormMain.Main_Pnl_5072.DataGridUnitCh2 = "Resistance (Ω)"

                ElseIf FormMain.Main_Pnl_5072.CB_Sensor_Connection_B_1.Text = "Potentiometer" Then
                    FormMain.Main_Pnl_5072.lbl_Sensor_Temperature_B.Text = "Ratio (%)"
                    FormMain.Main_Pnl_5072.DataGridUnitCh2 = "Ratio (%)"

                ElseIf (FormMain.Main_Pnl_5072.CB_Sensor_Connection_B_1.Text = "RTD" Or FormMain.Main_Pnl_5072.CB_Sensor_Connection_B_1.Text = "TC") Then
                    If TemperatureScaleSelected = TTemperatureScale.Fahrenheit Then
                        FormMain.Main_Pnl_5072.lbl_Sensor_Temperature_B.Text = "Sensor Temperature (°F)"
                        FormMain.Main_Pnl_5072.DataGridUnitCh2 = "Sensor Temperature (°F)"
                    ElseIf TemperatureScaleSelected = TTemperatureScale.Celsius Then
                        FormMain.Main_Pnl_5072.lbl_Sensor_Temperature_B.Text = "Sensor Temperature (°C)"
                        FormMain.Main_Pnl_5072.DataGridUnitCh2 = "Sensor Temperature (°C)"

                    End If

                End If
                ' Now is turned into text by string concatenation, so the date uses the current
                ' culture's format.
                CsvWriter.WriteLine("-Date          : " & Now)
                CsvWriter.WriteLine("-Barrier Model : " & D5000Models(D5000ModelIndex).Name)
                CsvWriter.WriteLine("-Channel 1 configuration : -" & FormMain.Main_Pnl_5072.SensorConnection_A & "      " & FormMain.Main_Pnl_5072.NOfWires_A & "      -" & FormMain.Main_Pnl_5072.SensorTypeA)
                ' Index 4 writes a second channel configuration line and columns for both
                ' channels. Indexes 3 and 5 are single-channel, and 5 adds an AlarmA column. Any
                ' other index above d5050 gets no column line at all.
                If D5000ModelIndex = 4 Then
                    CsvWriter.WriteLine("-Channel 2 configuration : -" & FormMain.Main_Pnl_5072.SensorConnection_B & "            " & FormMain.Main_Pnl_5072.NOfWires_B & "      -" & FormMain.Main_Pnl_5072.SensorTypeB)
                    CsvWriter.WriteLine("")
                    CsvWriter.WriteLine("  Time[s];Ch1 : " & FormMain.Main_Pnl_5072.DataGridUnitCh1 & ";Ch2 : " & FormMain.Main_Pnl_5072.DataGridUnitCh2 & _
                            ";Burnout(CH1);SensOutOfRange(CH1);Internal Fault(CH1);ModuleTemperatureOutOfRange(CH1);OutSaturation(CH1);AlarmB Status;Burnout(CH2);SensOutOfRange(CH2);Internal Fault(CH2);ModuleTemperatureOutOfRange(CH2);OutSaturation(CH2)")
                    CsvWriter.WriteLine("")
                ElseIf D5000ModelIndex = 3 Then
                    CsvWriter.WriteLine("  Time[s];Ch1 : " & FormMain.Main_Pnl_5072.DataGridUnitCh1 & _
                            ";Burnout(CH1);SensOutOfRange(CH1);Internal Fault(CH1);ModuleTemperatureOutOfRange(CH1);OutSaturation(CH1);AlarmB Status")
                    CsvWriter.WriteLine("")
                ElseIf D5000ModelIndex = 5 Then
                    CsvWriter.WriteLine("  Time[s];Ch1 : " & FormMain.Main_Pnl_5072.DataGridUnitCh1 & _
                            ";Burnout(CH1);SensOutOfRange(CH1);Internal Fault(CH1);ModuleTemperatureOutOfRange(CH1);OutSaturation(CH1);AlarmB Status;AlarmA Status")
                    CsvWriter.WriteLine("")
                End If
                CsvWriter.Close()
            Catch ex
                MsgError(ex.Message)
                If Not IsNothing(CsvWriter) Then CsvWriter.Close()
                Return False
            End Try
            Return True
        End If
        ' Reached only for models at or below d5050, whose fixed columns cover supply voltage,
        ' load current, load-off resistance and isolation resistance.
        Try
            CsvWriter.WriteLine("-Date          : " & Now)
            CsvWriter.WriteLine("")
            CsvWriter.WriteLine("-Barrier Model : " & D5000Models(D5000ModelIndex).Name)
            CsvWriter.WriteLine("")
            CsvWriter.WriteLine("Time[s]; LoadSuppVoltRMS(V); LoadCurrRMS(A);LoadOFFRes(Ohm); IsolationRes(kOhm);Supply Voltage;Load Current;Load Off Resistance;Isolation Resistance")
            CsvWriter.WriteLine("")
            CsvWriter.Close()
        Catch ex
            MsgError(ex.Message)
            If Not IsNothing(CsvWriter) Then CsvWriter.Close()
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' The returned name is stored in ModuleFileName unconditionally, so a later ConfigFileSave
    ''' writes back to the same file; the file itself is read elsewhere.
    ''' </summary>
    Public Function ConfigFileOpenDialog() As String
        Dim FileOpenSave As New FormOpenSave()

        ' Set the Title
        FileOpenSave.Text = "Open Contoso 5000 Series Module Configuration"
        ' Set the Function of the BrowseDialog
        FileOpenSave._OperatingMode = FormOpenSave.OperatingModes.ModeOpen
        ' Set the Filetype
        FileOpenSave._Extension = "cfg"
        ' Show the BrowseDialog
        FileOpenSave.ShowDialog()
        ConfigFileOpenDialog = FileOpenSave._FileName
        FileOpenSave.Dispose()
        ModuleFileName = ConfigFileOpenDialog
    End Function

    Public Function ConfigFileSave() As String
        Dim FileSaveComplete As Boolean = True
        ' With no file name yet, it returns "True" without writing anything; otherwise it returns
        ' ConfigFileWrite's Boolean as "True" or "False".
        If ModuleFileName = "" Then Return CStr(True)
        Return CStr(ConfigFileWrite(ModuleFileName))


    End Function

    ''' <summary>
    ''' Returns False when the dialog yields no name, otherwise the chosen writer's result;
    ''' DataRegistrationSaving decides both the extension and which writer runs.
    ''' </summary>
    Public Function ConfigFileSaveAs() As Boolean
        Dim FileOpenSave As New FormOpenSave()
        ConfigFileSaveAs = False
        ' Set the Title
        FileOpenSave.Text = "Save Contoso 5000 Series Module Configuration"

        ' Set the Function of the BrowseDialog
        FileOpenSave._OperatingMode = FormOpenSave.OperatingModes.ModeSave
        ' Set the Filetype
        If DataRegistrationSaving Then
            FileOpenSave._Extension = "csv"
        Else
            FileOpenSave._Extension = "cfg"
        End If
        ' Show the BrowseDialog
        FileOpenSave.ShowDialog()

        Dim filename As String = FileOpenSave._FileName
        FileOpenSave.Dispose()
        If filename = "" Then Exit Function
        ' ModuleFileName changes before the write, so it names the new file even when writing
        ' fails; LoggerFileSaveAs reads it to learn the CSV name.
        ModuleFileName = filename
        If DataRegistrationSaving Then
            Return SaveCsvFile(filename)
        Else
            Return ConfigFileWrite(filename)
        End If

    End Function

    ''' <summary>
    ''' Data logger: asks for the CSV file, whose header SaveCsvFile writes, and returns its name, or
    ''' "" when cancelled. ModuleFileName stays on the configuration file.
    ''' </summary>
    Public Function LoggerFileSaveAs() As String
        Dim cfgName As String = ModuleFileName
        Dim csv As String = ""
        ' Set just before ConfigFileSaveAs and cleared after the Try, so the flag is not left on
        ' even when opening the CSV throws.
        DataRegistrationSaving = True
        Try
            If ConfigFileSaveAs() Then csv = ModuleFileName
        Catch ex As Exception
            MsgError(ex.Message)
        End Try
        DataRegistrationSaving = False
        ModuleFileName = cfgName
        Return csv
    End Function
#End Region
End Module
