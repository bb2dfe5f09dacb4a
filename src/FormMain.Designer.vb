<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMain))
        Me.StatusBar = New System.Windows.Forms.StatusStrip()
        Me.StatusText = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusProgress = New System.Windows.Forms.ToolStripProgressBar()
        Me.StatusClock = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MN_Main = New System.Windows.Forms.MenuStrip()
        Me.MN_File = New System.Windows.Forms.ToolStripMenuItem()
        Me.MN_FileOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.MN_FileSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.MN_FileSaveAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.MN_FilePreview = New System.Windows.Forms.ToolStripMenuItem()
        Me.MN_FilePrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.MN_FileExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.SettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MN_Serial = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModbusMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.TemperatureScaleMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.FahrenheitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CelsiusToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MN_Module = New System.Windows.Forms.ToolStripMenuItem()
        Me.MN_ModuleModel = New System.Windows.Forms.ToolStripMenuItem()
        Me.MN_ModuleModelD5273S = New System.Windows.Forms.ToolStripMenuItem()
        Me.MN_ModuleModelD5293S = New System.Windows.Forms.ToolStripMenuItem()
        Me.MN_ModuleModelD5294S = New System.Windows.Forms.ToolStripMenuItem()
        Me.MN_ModuleModelD5072S = New System.Windows.Forms.ToolStripMenuItem()
        Me.MN_ModuleModelD5072D = New System.Windows.Forms.ToolStripMenuItem()
        Me.MN_ModuleIdentify = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoadFactorySettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.MN_Help = New System.Windows.Forms.ToolStripMenuItem()
        Me.MN_HelpAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.MN_HelpHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.InstallPP5092Drivers = New System.Windows.Forms.ToolStripMenuItem()
        Me.MN_HelpEULA = New System.Windows.Forms.ToolStripMenuItem()
        Me.MN_Updates = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClockTimer = New System.Windows.Forms.Timer(Me.components)
        Me.BT_Write = New System.Windows.Forms.Button()
        Me.BT_Read = New System.Windows.Forms.Button()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LB_Info = New System.Windows.Forms.Label()
        Me.OFD = New System.Windows.Forms.OpenFileDialog()
        Me.TickTimer = New System.Windows.Forms.Timer(Me.components)
        Me.Collaudo1 = New SWC5090.Collaudo()
        Me.IdentifyPanel1 = New SWC5090.IdentifyPanel()
        Me.Main_Pnl_5293 = New SWC5090.Pnl_5293()
        Me.Main_Pnl_5072 = New SWC5090.Pnl_5072()
        Me.StatusBar.SuspendLayout()
        Me.MN_Main.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusBar
        '
        Me.StatusBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusText, Me.StatusProgress, Me.StatusClock})
        Me.StatusBar.Location = New System.Drawing.Point(0, 514)
        Me.StatusBar.Name = "StatusBar"
        Me.StatusBar.Size = New System.Drawing.Size(774, 22)
        Me.StatusBar.SizingGrip = False
        Me.StatusBar.TabIndex = 15
        '
        'StatusText
        '
        Me.StatusText.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.StatusText.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.StatusText.Name = "StatusText"
        Me.StatusText.Size = New System.Drawing.Size(507, 17)
        Me.StatusText.Spring = True
        Me.StatusText.Text = "Idle..."
        Me.StatusText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'StatusProgress
        '
        Me.StatusProgress.AutoSize = False
        Me.StatusProgress.Margin = New System.Windows.Forms.Padding(1, 5, 1, 5)
        Me.StatusProgress.Name = "StatusProgress"
        Me.StatusProgress.Size = New System.Drawing.Size(100, 12)
        '
        'StatusClock
        '
        Me.StatusClock.AutoSize = False
        Me.StatusClock.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.StatusClock.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.StatusClock.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.StatusClock.Name = "StatusClock"
        Me.StatusClock.Size = New System.Drawing.Size(150, 17)
        '
        'MN_Main
        '
        Me.MN_Main.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MN_File, Me.SettingsToolStripMenuItem, Me.MN_Module, Me.MN_Help})
        Me.MN_Main.Location = New System.Drawing.Point(0, 0)
        Me.MN_Main.Name = "MN_Main"
        Me.MN_Main.Size = New System.Drawing.Size(774, 24)
        Me.MN_Main.TabIndex = 44
        Me.MN_Main.Text = "MenuStrip1"
        '
        'MN_File
        '
        Me.MN_File.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MN_FileOpen, Me.MN_FileSave, Me.MN_FileSaveAs, Me.ToolStripSeparator4, Me.MN_FilePreview, Me.MN_FilePrint, Me.ToolStripSeparator5, Me.MN_FileExit})
        Me.MN_File.Name = "MN_File"
        Me.MN_File.Size = New System.Drawing.Size(35, 20)
        Me.MN_File.Text = "File"
        '
        'MN_FileOpen
        '
        Me.MN_FileOpen.Name = "MN_FileOpen"
        Me.MN_FileOpen.Size = New System.Drawing.Size(137, 22)
        Me.MN_FileOpen.Text = "Open"
        '
        'MN_FileSave
        '
        Me.MN_FileSave.Enabled = False
        Me.MN_FileSave.Name = "MN_FileSave"
        Me.MN_FileSave.Size = New System.Drawing.Size(137, 22)
        Me.MN_FileSave.Text = "Save"
        '
        'MN_FileSaveAs
        '
        Me.MN_FileSaveAs.Name = "MN_FileSaveAs"
        Me.MN_FileSaveAs.Size = New System.Drawing.Size(137, 22)
        Me.MN_FileSaveAs.Text = "Save as..."
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(134, 6)
        '
        'MN_FilePreview
        '
        Me.MN_FilePreview.Enabled = False
        Me.MN_FilePreview.Name = "MN_FilePreview"
        Me.MN_FilePreview.Size = New System.Drawing.Size(137, 22)
        Me.MN_FilePreview.Text = "Print Preview"
        '
        'MN_FilePrint
        '
        Me.MN_FilePrint.Enabled = False
        Me.MN_FilePrint.Name = "MN_FilePrint"
        Me.MN_FilePrint.Size = New System.Drawing.Size(137, 22)
        Me.MN_FilePrint.Text = "Print"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(134, 6)
        '
        'MN_FileExit
        '
        Me.MN_FileExit.Name = "MN_FileExit"
        Me.MN_FileExit.Size = New System.Drawing.Size(137, 22)
        Me.MN_FileExit.Text = "Exit"
        '
        'SettingsToolStripMenuItem
        '
        Me.SettingsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MN_Serial, Me.ModbusMenu, Me.TemperatureScaleMenu})
        Me.SettingsToolStripMenuItem.Name = "SettingsToolStripMenuItem"
        Me.SettingsToolStripMenuItem.Size = New System.Drawing.Size(58, 20)
        Me.SettingsToolStripMenuItem.Text = "Settings"
        '
        'MN_Serial
        '
        Me.MN_Serial.Name = "MN_Serial"
        Me.MN_Serial.Size = New System.Drawing.Size(164, 22)
        Me.MN_Serial.Text = "Serial"
        '
        'ModbusMenu
        '
        Me.ModbusMenu.Enabled = False
        Me.ModbusMenu.Name = "ModbusMenu"
        Me.ModbusMenu.Size = New System.Drawing.Size(164, 22)
        Me.ModbusMenu.Text = "Modbus"
        '
        'TemperatureScaleMenu
        '
        Me.TemperatureScaleMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FahrenheitToolStripMenuItem, Me.CelsiusToolStripMenuItem})
        Me.TemperatureScaleMenu.Enabled = False
        Me.TemperatureScaleMenu.Name = "TemperatureScaleMenu"
        Me.TemperatureScaleMenu.Size = New System.Drawing.Size(164, 22)
        Me.TemperatureScaleMenu.Text = "Temperature Scale"
        Me.TemperatureScaleMenu.Visible = False
        '
        'FahrenheitToolStripMenuItem
        '
        Me.FahrenheitToolStripMenuItem.Name = "FahrenheitToolStripMenuItem"
        Me.FahrenheitToolStripMenuItem.Size = New System.Drawing.Size(126, 22)
        Me.FahrenheitToolStripMenuItem.Text = "Fahrenheit"
        '
        'CelsiusToolStripMenuItem
        '
        Me.CelsiusToolStripMenuItem.Name = "CelsiusToolStripMenuItem"
        Me.CelsiusToolStripMenuItem.Size = New System.Drawing.Size(126, 22)
        Me.CelsiusToolStripMenuItem.Text = "Celsius"
        '
        'MN_Module
        '
        Me.MN_Module.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MN_ModuleModel, Me.MN_ModuleIdentify, Me.LoadFactorySettings})
        Me.MN_Module.Name = "MN_Module"
        Me.MN_Module.Size = New System.Drawing.Size(53, 20)
        Me.MN_Module.Text = "Module"
        '
        'MN_ModuleModel
        '
        Me.MN_ModuleModel.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MN_ModuleModelD5273S, Me.MN_ModuleModelD5293S, Me.MN_ModuleModelD5294S, Me.MN_ModuleModelD5072S, Me.MN_ModuleModelD5072D})
        Me.MN_ModuleModel.Name = "MN_ModuleModel"
        Me.MN_ModuleModel.Size = New System.Drawing.Size(179, 22)
        Me.MN_ModuleModel.Text = "Select Model"
        '
        'MN_ModuleModelD5273S
        '
        Me.MN_ModuleModelD5273S.Name = "MN_ModuleModelD5273S"
        Me.MN_ModuleModelD5273S.Size = New System.Drawing.Size(112, 22)
        Me.MN_ModuleModelD5273S.Text = "D5273S"
        '
        'MN_ModuleModelD5293S
        '
        Me.MN_ModuleModelD5293S.Name = "MN_ModuleModelD5293S"
        Me.MN_ModuleModelD5293S.Size = New System.Drawing.Size(112, 22)
        Me.MN_ModuleModelD5293S.Text = "D5293S"
        '
        'MN_ModuleModelD5294S
        '
        Me.MN_ModuleModelD5294S.Name = "MN_ModuleModelD5294S"
        Me.MN_ModuleModelD5294S.Size = New System.Drawing.Size(112, 22)
        Me.MN_ModuleModelD5294S.Text = "D5294S"
        '
        'MN_ModuleModelD5072S
        '
        Me.MN_ModuleModelD5072S.Name = "MN_ModuleModelD5072S"
        Me.MN_ModuleModelD5072S.Size = New System.Drawing.Size(112, 22)
        Me.MN_ModuleModelD5072S.Text = "D5072S"
        '
        'MN_ModuleModelD5072D
        '
        Me.MN_ModuleModelD5072D.Name = "MN_ModuleModelD5072D"
        Me.MN_ModuleModelD5072D.Size = New System.Drawing.Size(112, 22)
        Me.MN_ModuleModelD5072D.Text = "D5072D"
        '
        'MN_ModuleIdentify
        '
        Me.MN_ModuleIdentify.Enabled = False
        Me.MN_ModuleIdentify.Name = "MN_ModuleIdentify"
        Me.MN_ModuleIdentify.Size = New System.Drawing.Size(179, 22)
        Me.MN_ModuleIdentify.Text = "Show Identification"
        '
        'LoadFactorySettings
        '
        Me.LoadFactorySettings.Name = "LoadFactorySettings"
        Me.LoadFactorySettings.Size = New System.Drawing.Size(179, 22)
        Me.LoadFactorySettings.Text = "Load Factory Settings"
        Me.LoadFactorySettings.Visible = False
        '
        'MN_Help
        '
        Me.MN_Help.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MN_HelpAbout, Me.MN_HelpHelp, Me.InstallPP5092Drivers, Me.MN_HelpEULA, Me.MN_Updates})
        Me.MN_Help.Name = "MN_Help"
        Me.MN_Help.Size = New System.Drawing.Size(24, 20)
        Me.MN_Help.Text = "?"
        '
        'MN_HelpAbout
        '
        Me.MN_HelpAbout.Name = "MN_HelpAbout"
        Me.MN_HelpAbout.Size = New System.Drawing.Size(179, 22)
        Me.MN_HelpAbout.Text = "About SWC5090"
        '
        'MN_HelpHelp
        '
        Me.MN_HelpHelp.Name = "MN_HelpHelp"
        Me.MN_HelpHelp.Size = New System.Drawing.Size(179, 22)
        Me.MN_HelpHelp.Text = "Help"
        '
        'InstallPP5092Drivers
        '
        Me.InstallPP5092Drivers.Name = "InstallPP5092Drivers"
        Me.InstallPP5092Drivers.Size = New System.Drawing.Size(179, 22)
        Me.InstallPP5092Drivers.Text = "Install PP5092 Drivers"
        '
        'MN_HelpEULA
        '
        Me.MN_HelpEULA.Name = "MN_HelpEULA"
        Me.MN_HelpEULA.Size = New System.Drawing.Size(179, 22)
        Me.MN_HelpEULA.Text = "Show EULA"
        '
        'MN_Updates
        '
        Me.MN_Updates.Name = "MN_Updates"
        Me.MN_Updates.Size = New System.Drawing.Size(179, 22)
        Me.MN_Updates.Text = "Updates"
        '
        'ClockTimer
        '
        Me.ClockTimer.Enabled = True
        Me.ClockTimer.Interval = 500
        '
        'BT_Write
        '
        Me.BT_Write.Location = New System.Drawing.Point(650, 5)
        Me.BT_Write.Name = "BT_Write"
        Me.BT_Write.Size = New System.Drawing.Size(120, 20)
        Me.BT_Write.TabIndex = 0
        Me.BT_Write.Text = "Write to Module"
        Me.BT_Write.UseVisualStyleBackColor = True
        '
        'BT_Read
        '
        Me.BT_Read.Location = New System.Drawing.Point(525, 5)
        Me.BT_Read.Name = "BT_Read"
        Me.BT_Read.Size = New System.Drawing.Size(120, 20)
        Me.BT_Read.TabIndex = 1
        Me.BT_Read.Text = "Read from Module"
        Me.BT_Read.UseVisualStyleBackColor = True
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(32, 19)
        '
        'LB_Info
        '
        Me.LB_Info.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LB_Info.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB_Info.Location = New System.Drawing.Point(5, 30)
        Me.LB_Info.Name = "LB_Info"
        Me.LB_Info.Size = New System.Drawing.Size(280, 170)
        Me.LB_Info.TabIndex = 48
        Me.LB_Info.Text = vbCrLf & "No module Selected" & vbCrLf & vbCrLf & "Use" & vbCrLf & vbCrLf & "Module >> Select Model" & vbCrLf & vbCrLf & "from top m" & _
    "enu" & vbCrLf & vbCrLf & "or push Button" & vbCrLf & vbCrLf & "Read from Module"
        Me.LB_Info.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'OFD
        '
        Me.OFD.DefaultExt = "cfg"
        Me.OFD.Filter = "D5000 Series Configuration Files (*.cfg)|*.cfg"
        Me.OFD.Title = """Open VALRABEX 5000 Series Module Configuration"""
        '
        'TickTimer
        '
        Me.TickTimer.Interval = 500
        '
        'Collaudo1
        '
        Me.Collaudo1.Location = New System.Drawing.Point(0, 55)
        Me.Collaudo1.Name = "Collaudo1"
        Me.Collaudo1.Size = New System.Drawing.Size(780, 180)
        Me.Collaudo1.TabIndex = 52
        Me.Collaudo1.Visible = False
        '
        'IdentifyPanel1
        '
        Me.IdentifyPanel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.IdentifyPanel1.Location = New System.Drawing.Point(5, 365)
        Me.IdentifyPanel1.Name = "IdentifyPanel1"
        Me.IdentifyPanel1.Size = New System.Drawing.Size(411, 139)
        Me.IdentifyPanel1.TabIndex = 51
        Me.IdentifyPanel1.Visible = False
        '
        'Main_Pnl_5293
        '
        Me.Main_Pnl_5293.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Main_Pnl_5293.Location = New System.Drawing.Point(310, 30)
        Me.Main_Pnl_5293.Name = "Main_Pnl_5293"
        Me.Main_Pnl_5293.Size = New System.Drawing.Size(780, 480)
        Me.Main_Pnl_5293.TabIndex = 16
        Me.Main_Pnl_5293.Visible = False
        '
        'Main_Pnl_5072
        '
        Me.Main_Pnl_5072.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Main_Pnl_5072.Location = New System.Drawing.Point(310, 30)
        Me.Main_Pnl_5072.Name = "Main_Pnl_5072"
        Me.Main_Pnl_5072.Size = New System.Drawing.Size(780, 480)
        Me.Main_Pnl_5072.TabIndex = 49
        '
        'FormMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(774, 536)
        Me.Controls.Add(Me.Collaudo1)
        Me.Controls.Add(Me.IdentifyPanel1)
        Me.Controls.Add(Me.BT_Write)
        Me.Controls.Add(Me.BT_Read)
        Me.Controls.Add(Me.StatusBar)
        Me.Controls.Add(Me.MN_Main)
        Me.Controls.Add(Me.LB_Info)
        Me.Controls.Add(Me.Main_Pnl_5293)
        Me.Controls.Add(Me.Main_Pnl_5072)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MN_Main
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(780, 568)
        Me.MinimumSize = New System.Drawing.Size(780, 568)
        Me.Name = "FormMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "GalleVel - SWC5090 rev 1.1.3 - D5000 Series Configuration Software"
        Me.StatusBar.ResumeLayout(False)
        Me.StatusBar.PerformLayout()
        Me.MN_Main.ResumeLayout(False)
        Me.MN_Main.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusBar As System.Windows.Forms.StatusStrip
    Friend WithEvents Main_Pnl_5293 As Pnl_5293
    Friend WithEvents MN_Main As System.Windows.Forms.MenuStrip
    Friend WithEvents StatusText As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusProgress As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents StatusClock As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ClockTimer As System.Windows.Forms.Timer
    Friend WithEvents MenuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuSerial As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuUpdates As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuHelpEULA As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuHelpHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuHelpAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFileOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFileSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFileSaveAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Prin As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuFilePreview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFilePrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuFileExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuModule As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BT_Write As System.Windows.Forms.Button
    Friend WithEvents BT_Read As System.Windows.Forms.Button
    Friend WithEvents MenuModbus As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuModuleModel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ModuleModelD5293S As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ModuleModelD5294S As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuModuleIdentify As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintPreviewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ModuleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SerialToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ModbusToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MN_File As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MN_Module As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MN_Help As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MN_ModuleModel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MN_ModuleModelD5293S As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MN_ModuleModelD5294S As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MN_ModuleIdentify As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MN_HelpEULA As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MN_HelpHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MN_HelpAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LB_Info As System.Windows.Forms.Label
    Friend WithEvents MN_FileOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MN_FileSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MN_FileSaveAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MN_FilePreview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MN_FilePrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MN_FileExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OFD As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Main_Pnl_5072 As Pnl_5072
    Friend WithEvents MN_ModuleModelD5072S As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MN_ModuleModelD5072D As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TickTimer As System.Windows.Forms.Timer
    Friend WithEvents MN_ModuleModelD5273S As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoadFactorySettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MN_Serial As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ModbusMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TemperatureScaleMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FahrenheitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CelsiusToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MN_Updates As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InstallPP5092Drivers As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IdentifyPanel1 As SWC5090.IdentifyPanel
    Friend WithEvents Collaudo1 As SWC5090.Collaudo

End Class
