' Holds the program-wide state and helpers that the forms share: model and sensor tables, serial
' and Modbus port settings, flags that steer reading, writing, logging and printing, and the
' per-device info objects. The helper routines wrap message boxes, split 32-bit values into 16-bit
' halves, hide and restore tab pages on the two device panels, convert temperatures held in tenths
' of a degree, and check numeric text box input. SensorStruct reads the selected temperature
' scale, so sensor limits follow the user's choice. The tab helpers share one list of removed
' pages, and restore calls index into that list.
Imports System.IO.Ports
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing

Public Module General

    Public Enum TTemperatureScale
        Fahrenheit = 0
        Celsius = 1
    End Enum

    ''' <summary>
    ''' Indexes above d5050 are the D5072 family (models 3-5).
    ''' </summary>
    Public Enum D5000Model
        d5050 = 2
    End Enum

    ''' <summary>
    ''' Each entry's first argument equals its position in the array, so an index such as
    ''' D5000ModelIndex selects the model with that number. Models 1 and 2 share the Pnl_5293 panel
    ''' and models 3 to 5 share Pnl_5072, which is the same split the print code uses.
    ''' </summary>
    Public D5000Models() As Model = New Model() { _
        New Model(0, "No Model", Nothing), _
        New Model(1, "D5293S", "Pnl_5293"), _
        New Model(2, "D5294S", "Pnl_5293"), _
        New Model(3, "D5072S", "Pnl_5072"), _
        New Model(4, "D5072D", "Pnl_5072"), _
        New Model(5, "D5273S", "Pnl_5072")}

    Public SelectedDir As String = "" 'to store the dir selected during the connection. 
    Public SelectedFileName As String = ""
    Public Eula As Boolean = False
    Public ModuleInfo As ModuleVars = New ModuleVars
    Public ModbusInfo As ModbusVars = New ModbusVars
    Public D5293Info As D5293Vars = New D5293Vars
    Public D5072Info As D5072Vars = New D5072Vars

    Public D5000ModelIndex As Integer = 0
    Public ModuleFileName As String = ""
    Public MainComName As String = "COM1"
    Public MainComPort As SerialPort = Nothing
    Public SelectOutputCal As Integer = 0
    'to temporanely hidden the tabs trimmed from the D5000TabControl
    Public Tab As TabPage
    ''' <summary>
    ''' Each Hide call adds one page, and the shown helpers never remove pages from it. Both the
    ''' D5000 and the D5200 hide routines add pages here, so the index passed to either UnHide
    ''' routine counts pages hidden on both panels.
    ''' </summary>
    Public TabArr As New ArrayList
    ''' <summary>
    ''' This is stored as an Integer and compared against TTemperatureScale values, with Celsius (1)
    ''' as the default. SensorStruct.Tmin and Tmax read it on every call.
    ''' </summary>
    Public TemperatureScaleSelected As Integer = TTemperatureScale.Celsius
    ' SelectedPwd = 0 (setting value); SelectedPwd = 1 (service value); SelectedPwd = 2 (manufacturer value)
    Public SelectedPwd As Integer = 0
    'variabili necessarie all'implementazione/loggica del software
    Public ReadModule As Boolean = False
    Public WriteModule As Boolean = False
    'FlagDebug to show debug flag
    Public TestPhase As Boolean = False
    Public Debug As Boolean = False
    'AcquireActivation when digital inputs are activated GIO
    Public AcquireActivation As Boolean = False
    Public CheckedStatusInputs As Integer = 0 'status dei canali D5072, da aggiornare ogni qualvolta le mascere dei parametri degli input sono create
    Public CheckedStatusOutputs As Integer = 0 'status degli outputs analogici; simile all'input; da aggiornare ogni qualvolta le mascere dei parametri degli outputs sono create
    Public CellsTowrite As Integer = 0
    Public DataRegistrationSaving As Boolean = False
    Public StartLoggerD5200 As Boolean = False
    Public StartLoggerD5000 As Boolean = False
    ' variabili necessarie per la stampa del Report di Configurazione D5000
    Public CfgReport As Integer = 0
    Public DataRegCompleted As Boolean = False

    Public nDecForm As Integer = 1
    Public ChangeTemperatureScale As Boolean = False
    Public Btn_Read As Boolean = False
    Public Star As Boolean = False
    Public ReadFromSerialCustom As Boolean = False
    Public newbyteArray As Byte() = New Byte() {1, 8, 0, 0, 0, 0, 224, 11}
    ' ModBus GateWay 
    Public ComModBus As String = ""
    Public ModBusSerialPort As New SerialPort
    'ModBus gateway variables
    Public ComportNoModBus(19) As String
    Public ComportModBus(19) As String
    'less than
    Public CalibInLow = 100
    'more than
    Public CalibInHigh = 50000
    ' input sensor min voltage range for calibration to voltage
    Public nTc = 14
    ' input sensor min resistance range for RTD
    Public nRTD = 21
    'less than
    Public CalibInLowRtd = 100000
    'more than
    Public CalibInHighRtd = 500000
    'less than
    Public CalibInLowRtdExt = 500000
    'more than
    Public CalibInHighRtdExt = 2000000
    'less than
    Public CalibOutLow = 4000
    'more than
    Public CalibOutHigh = 20000
    'Sensor types
    Public sensTypes() As String = New String() {"TC A1", "TC A2", "TC A3", "TC B", _
                                                 "TC E", "TC J", "TC K", "TC L", "TC LR", "TC N", _
                                                 "TC R", "TC S", "TC T", "TC U", _
                                                 "PT_50_385", "PT_100_385", "PT_200_385", "PT_300_385", "PT_400_385", "PT_500_385", "PT_1000_385", "PT_100_393", "PT_46_391", "PT_50_391", "PT_100_391", "PT_200_391", "PT_300_391", "PT_400_391", "PT_500_391", _
                                                 "NI_100_618", "NI_120_672", _
                                                 "CU_53_426", "CU_50_428", "CU_100_428", "CU_9035_427", _
                                                 "voltage default", "resistance default", _
                                                 "Custom", "potentiometer default"}
    ' Sensor Range
    ' Usage Example: Sensors(index).Tmin () where index comes from module. Type array index
    Public Sensors() As SensorStruct = New SensorStruct() _
        {
            New SensorStruct("TC A1", -10, 2500), New SensorStruct("TC A2", -10, 1800), _
            New SensorStruct("TC A3", -10, 1800), New SensorStruct("TC B", -10, 1800), _
            New SensorStruct("TC E", -250, 1000), New SensorStruct("TC J", -200, 1200), _
            New SensorStruct("TC K", -250, 1350), New SensorStruct("TC L", -200, 800), _
            New SensorStruct("TC LR", -200, 800), New SensorStruct("TC N", -250, 1300), _
            New SensorStruct("TC R", -50, 1750), New SensorStruct("TC S", -50, 1750), _
            New SensorStruct("TC T", -250, 400), New SensorStruct("TC U", -200, 600), _
            New SensorStruct("PT_50_385", -200, 850), New SensorStruct("PT_100_385", -200, 850), _
            New SensorStruct("PT_200_385", -200, 850), New SensorStruct("PT_300_385", -200, 850), _
            New SensorStruct("PT_400_385", -200, 850), New SensorStruct("PT_500_385", -200, 850), _
            New SensorStruct("PT_1000_385", -200, 850), New SensorStruct("PT_100_393", -200, 625), _
            New SensorStruct("PT_46_391", -200, 650), New SensorStruct("PT_50_391", -200, 650), _
            New SensorStruct("PT_100_391", -200, 650), New SensorStruct("PT_200_391", -200, 650), _
            New SensorStruct("PT_300_391", -200, 650), New SensorStruct("PT_400_391", -200, 650), _
            New SensorStruct("PT_500_391", -200, 650), New SensorStruct("NI_100_618", -60, 180), _
            New SensorStruct("NI_120_672", -80, 320), New SensorStruct("CU_53_426", -50, 200), _
            New SensorStruct("CU_50_428", -50, 200), New SensorStruct("CU_100_428", -50, 200), _
            New SensorStruct("CU_9035_427", -50, 260), New SensorStruct("LowThrC2", 0, 500), _
            New SensorStruct("HThrC2", 0, 500), New SensorStruct("LowHystC2", 0, 500), _
            New SensorStruct("HighhystC2", 0, 500), New SensorStruct("LowThrC1", 0, 500), _
            New SensorStruct("HThrC1", 0, 500), New SensorStruct("LowHystC1", 0, 500), _
            New SensorStruct("HighhystC1", 0, 500), New SensorStruct("CJRefA", -60, 100), _
            New SensorStruct("CJRefB", -60, 100)}

    ''' <summary>
    ''' Limits are stored in whole degrees Celsius, and Tmin and Tmax convert them when read, so
    ''' changing TemperatureScaleSelected changes their results without touching the stored values.
    ''' Sensors entries 0 to 34 match sensTypes by index. From 35 on, sensTypes lists the default
    ''' and Custom types, while Sensors lists threshold, hysteresis and cold-junction ranges.
    ''' </summary>
    Public Structure SensorStruct
        Public name As String
        Public TminC As Double
        Public TmaxC As Double

        ''' <summary>
        ''' The Integer limits are widened to Double, so table entries never carry a fractional
        ''' part.
        ''' </summary>
        Public Sub New(ByVal n As String, ByVal Min As Integer, ByVal Max As Integer)
            name = n : TminC = Min : TmaxC = Max
        End Sub

        Public Function Tmin() As Integer
            If TemperatureScaleSelected = TTemperatureScale.Celsius Then Return CInt(TminC)
            ' CelsiusToFahrenheit works in tenths, so the value is multiplied by 10 before the
            ' call and divided by 10 after it. For TminC -200 this gives -2000, then -3280, then
            ' -328.
            Return CInt(CelsiusToFahrenheit((TminC * 10)) / 10)
        End Function

        Public Function Tmax() As Integer
            If TemperatureScaleSelected = TTemperatureScale.Celsius Then Return CInt(TmaxC)
            ' This uses the same tenths round trip as Tmin: TmaxC 850 becomes 8500, then 15620,
            ' then 1562.
            Return CInt(CelsiusToFahrenheit((TmaxC * 10)) / 10)
        End Function
    End Structure

    Public Sub MsgInfo(ByVal msg As String)
        MsgBox(msg, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Information!")
    End Sub

    Public Sub MsgError(ByVal msg As String)
        MsgBox(msg, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error!")
    End Sub

    ''' <summary>
    ''' Returns True only for Yes, and False for any other result. The return type is not declared,
    ''' so callers receive the Boolean as an Object.
    ''' </summary>
    Public Function MsgYesNo(ByVal msg As String)
        Select Case MsgBox(msg, MsgBoxStyle.YesNo, "Warning!")
            Case MsgBoxResult.Yes : Return True
            Case Else : Return False
        End Select
    End Function

    Friend Function lowPart(ByVal integ As Integer) As Integer
        ' Keeps the low 16 bits; for &H00030004 it returns 4.
        Return (integ And &HFFFF)
    End Function

    Friend Function highPart(ByVal integ As Integer) As Integer
        ' Clears the low 16 bits and shifts the rest down by 16; for &H00030004 it returns 3.
        Return (integ And &HFFFF0000) >> 16
    End Function

    Friend Sub HideTabPageD5000(ByVal tabPage As TabPage)
        ' Tab ends up holding the page most recently hidden on either panel.
        Tab = tabPage
        TabArr.Add(Tab)
        FormMain.Main_Pnl_5072.TabControl1.TabPages.Remove(tabPage)
    End Sub

    Friend Sub UnHideTabPageD5000(ByVal ShowTab As Integer)
        ' ShowTab is an index into TabArr, not into the tab control. The page stays in TabArr
        ' after it is added back, so indexes of pages hidden earlier stay valid. The page goes to
        ' the end of the tab strip, not back to its old position.
        FormMain.Main_Pnl_5072.TabControl1.TabPages.Add(TabArr.Item(ShowTab))
    End Sub

    Friend Sub HideTabPageD5200(ByVal tabPage As TabPage)
        Tab = tabPage
        TabArr.Add(Tab)
        FormMain.Main_Pnl_5293.TabControl1.TabPages.Remove(tabPage)
    End Sub

    Friend Sub UnHideTabPageD5200(ByVal ShowTab As Integer)
        FormMain.Main_Pnl_5293.TabControl1.TabPages.Add(TabArr.Item(ShowTab))
    End Sub

    Public Function FahrenheitToCelsius(ByVal Fahrenheit As Double) As Double
        ' Input and output are both in tenths of a degree: the value is divided by 10, converted,
        ' then multiplied by 10 again. For example, 2120 (212.0 °F) gives 1000 (100.0 °C).
        Return (((Fahrenheit / 10) - 32) / 1.8) * 10
    End Function

    Public Function CelsiusToFahrenheit(ByVal Celsius As Double) As Double
        ' Also in tenths: 1000 (100.0 °C) gives 2120 (212.0 °F).
        Return (((1.8 * Celsius) / 10) + 32) * 10
    End Function

    ''' <summary>
    ''' Checks a text box value in place and returns True only when it is numeric and within Min to
    ''' Max. Non-numeric text is replaced by Def, and out-of-range values are set to the nearer
    ''' bound. For example, with Min 0 and Max 500, "600" becomes "500" and the result is False.
    ''' Passing MsgSwitch as True hides the warning boxes.
    ''' </summary>
    Public Function Txt_Box_Parser(ByRef str As String, ByVal Min As Double, ByVal Max As Double, ByVal Def As Double, ByVal MsgSwitch As Boolean) As Boolean
        Dim parsed As Double

        If IsNumber(str) = False Then
            If MsgSwitch = False Then
                MsgBox("Only numeric values are permitted", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Wrong value")
            End If
            str = Def
            Txt_Box_Parser = False
            Return False
        End If

        ' Commas become dots so that both separators IsNumber accepts parse under the fixed en-US
        ' culture, whatever the machine's regional settings are. The caller's str keeps the dot
        ' form.
        str = str.Replace(",", ".")

        Double.Parse(str, New System.Globalization.CultureInfo("en-US"))

        parsed = Double.Parse(str, New System.Globalization.CultureInfo("en-US"))

        If parsed < Min Or parsed > Max Then
            If parsed < Min Then str = CStr(Min)
            If parsed > Max Then str = CStr(Max)
            If MsgSwitch = False Then
                MsgBox("Value out of range.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Wrong value")
            End If
            Txt_Box_Parser = False
            Return False
        End If

        Txt_Box_Parser = True
        Return True
    End Function

    Public Function IsNumber(ByVal Value As String) As Boolean
        ' One leading + or - is removed before the checks, so "-1,5" is tested as "1,5".
        If Value Like "[+-]*" Then
            Value = Mid(Value, 2)
        End If

        ' Accepts digits with at most one separator, either . or , but not both, and never as the
        ' first or last character. "1,5" and "12" pass, while "1.", ".5", "1.2.3" and an empty or
        ' sign-only string fail. Exponents and thousands grouping are not accepted.
        IsNumber = Not Value Like "*[!0-9.,]*" And _
        Not Value Like "*.*.*" And _
        Not Value Like "*,*,*" And _
        Not Value Like "*.*,*" And _
        Not Value Like "*,*.*" And _
        Len(Value) > 0 And _
        Not Value Like "*." And _
        Not Value Like ".*" And _
        Not Value Like "*," And _
        Not Value Like ",*"
    End Function

    Public Function GetMonthName(ByVal month As Integer)
        Dim monthName() As String = {"Jan", "Feb", "Mar", "Apr", _
                                     "May", "Jun", _
                                     "Jul", "Aug", "Sep", _
                                     "Oct", "Nov", "Dec"}

        ' month must be between 1 and 12, because month - 1 indexes the twelve-entry array
        ' directly.
        Return monthName(month - 1)
    End Function

End Module
