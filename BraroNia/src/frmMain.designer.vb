Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.tmrDateTime = New System.Windows.Forms.Timer(Me.components)
        Me.COMPort = New System.IO.Ports.SerialPort(Me.components)
        Me.mnuMenu_Exit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMenu_Setting = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMenu_Setting_SaveSetting = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMenu_Setting_LoadSetting = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMenu_Setting_DefaultSettingSW = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMenu_Setting_DefaultSettingHW = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMenu_Setting_DefaultFiles = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMenu_Setting_Administration = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMenu_Window = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMenu_Window_Size_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMenu_Window_Size_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMenu_Window_Size_3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMenu_Language = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMenu_Language_EN = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMenu_Language_CZ = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMenu_Language_DE = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMenu_Language_ES = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMenu_Units = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMenu_Units_Metric = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMenu_Units_Imperial = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMenu_Ramp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMenu_Log = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMenu_Help = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMenu_Update = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMenu_About = New System.Windows.Forms.ToolStripMenuItem()
        Me.dlgOpenFile = New System.Windows.Forms.OpenFileDialog()
        Me.dlgSaveFile = New System.Windows.Forms.SaveFileDialog()
        Me.sbarStatusInfo_DateTime = New System.Windows.Forms.ToolStripStatusLabel()
        Me.sbarStatusInfo_COMPort = New System.Windows.Forms.ToolStripStatusLabel()
        Me.sbarStatusInfo_SerialNumber = New System.Windows.Forms.ToolStripStatusLabel()
        Me.sbarStatusInfo_Firmware = New System.Windows.Forms.ToolStripStatusLabel()
        Me.sbarStatusInfo_Information = New System.Windows.Forms.ToolStripStatusLabel()
        Me.sbarStatusInfo_RampTimer = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.mnuMenuContext = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuMenuContext_ModeSignal = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMenuContext_ModeSignalDC = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMenuContext_ModeSpeed = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMenuContext_ModeCurrentDC = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMenuContext_ModeCurrent = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMenuContext_SignalOverview = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMenuContext_Sensor = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMenuContext_VibrationCalculator = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMenuContext_Hardware = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMenuContext_Separator = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMenuContext_RampSetup = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMenuContext_RampOverview = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMenuContext_Exit = New System.Windows.Forms.ToolStripMenuItem()
        Me.tabHardwareMode = New System.Windows.Forms.TabControl()
        Me.tabHardwareMode_Signal = New System.Windows.Forms.TabPage()
        Me.tabHardwareMode_SignalDC = New System.Windows.Forms.TabPage()
        Me.tabHardwareMode_Speed = New System.Windows.Forms.TabPage()
        Me.tabHardwareMode_CurrentDC = New System.Windows.Forms.TabPage()
        Me.tabHardwareMode_Current = New System.Windows.Forms.TabPage()
        Me.tabSignalOverview = New System.Windows.Forms.TabPage()
        Me.tabSensor = New System.Windows.Forms.TabPage()
        Me.tabRampSetup = New System.Windows.Forms.TabPage()
        Me.tabRampOverview = New System.Windows.Forms.TabPage()
        Me.tabVibrationCalculator = New System.Windows.Forms.TabPage()
        Me.tabHardware = New System.Windows.Forms.TabPage()
        Me.pboxHardwareMode = New System.Windows.Forms.PictureBox()
        Me.mnuMenu = New System.Windows.Forms.MenuStrip()
        Me.sbarStatusInfo = New System.Windows.Forms.StatusStrip()
        Me.sbarStatusInfo_Language = New System.Windows.Forms.ToolStripStatusLabel()
        Me.sbarStatusInfo_Unit = New System.Windows.Forms.ToolStripStatusLabel()
        Me.sbarStatusInfo_FreeSpace = New System.Windows.Forms.ToolStripStatusLabel()
        Me.niNotifyIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.tmrRampConfiguration = New System.Windows.Forms.Timer(Me.components)
        Me.tmrSpeedAcceleration = New System.Windows.Forms.Timer(Me.components)
        Me.mnuMenuContext.SuspendLayout()
        Me.tabHardwareMode.SuspendLayout()
        CType(Me.pboxHardwareMode, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnuMenu.SuspendLayout()
        Me.sbarStatusInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'tmrDateTime
        '
        Me.tmrDateTime.Interval = 1000
        '
        'mnuMenu_Exit
        '
        Me.mnuMenu_Exit.Name = "mnuMenu_Exit"
        Me.mnuMenu_Exit.Size = New System.Drawing.Size(42, 20)
        Me.mnuMenu_Exit.Text = "E&XIT"
        '
        'mnuMenu_Setting
        '
        Me.mnuMenu_Setting.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMenu_Setting_SaveSetting, Me.mnuMenu_Setting_LoadSetting, Me.mnuMenu_Setting_DefaultSettingSW, Me.mnuMenu_Setting_DefaultSettingHW, Me.mnuMenu_Setting_DefaultFiles, Me.mnuMenu_Setting_Administration})
        Me.mnuMenu_Setting.Name = "mnuMenu_Setting"
        Me.mnuMenu_Setting.Size = New System.Drawing.Size(65, 20)
        Me.mnuMenu_Setting.Text = "&SETTING"
        '
        'mnuMenu_Setting_SaveSetting
        '
        Me.mnuMenu_Setting_SaveSetting.Name = "mnuMenu_Setting_SaveSetting"
        Me.mnuMenu_Setting_SaveSetting.Size = New System.Drawing.Size(239, 22)
        Me.mnuMenu_Setting_SaveSetting.Text = "SAVE Setting"
        '
        'mnuMenu_Setting_LoadSetting
        '
        Me.mnuMenu_Setting_LoadSetting.Name = "mnuMenu_Setting_LoadSetting"
        Me.mnuMenu_Setting_LoadSetting.Size = New System.Drawing.Size(239, 22)
        Me.mnuMenu_Setting_LoadSetting.Text = "LOAD Setting"
        '
        'mnuMenu_Setting_DefaultSettingSW
        '
        Me.mnuMenu_Setting_DefaultSettingSW.Name = "mnuMenu_Setting_DefaultSettingSW"
        Me.mnuMenu_Setting_DefaultSettingSW.Size = New System.Drawing.Size(239, 22)
        Me.mnuMenu_Setting_DefaultSettingSW.Text = "SAVE setting as DEFAULT"
        '
        'mnuMenu_Setting_DefaultSettingHW
        '
        Me.mnuMenu_Setting_DefaultSettingHW.Name = "mnuMenu_Setting_DefaultSettingHW"
        Me.mnuMenu_Setting_DefaultSettingHW.Size = New System.Drawing.Size(239, 22)
        Me.mnuMenu_Setting_DefaultSettingHW.Text = "SAVE setting as DEFAULT in HW"
        '
        'mnuMenu_Setting_DefaultFiles
        '
        Me.mnuMenu_Setting_DefaultFiles.Name = "mnuMenu_Setting_DefaultFiles"
        Me.mnuMenu_Setting_DefaultFiles.Size = New System.Drawing.Size(239, 22)
        Me.mnuMenu_Setting_DefaultFiles.Text = "DEFAULT FILES"
        '
        'mnuMenu_Setting_Administration
        '
        Me.mnuMenu_Setting_Administration.Name = "mnuMenu_Setting_Administration"
        Me.mnuMenu_Setting_Administration.Size = New System.Drawing.Size(239, 22)
        Me.mnuMenu_Setting_Administration.Text = "ADMINISTRATION"
        '
        'mnuMenu_Window
        '
        Me.mnuMenu_Window.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMenu_Window_Size_1, Me.mnuMenu_Window_Size_2, Me.mnuMenu_Window_Size_3})
        Me.mnuMenu_Window.Name = "mnuMenu_Window"
        Me.mnuMenu_Window.Size = New System.Drawing.Size(63, 20)
        Me.mnuMenu_Window.Text = "&WINDOW"
        '
        'mnuMenu_Window_Size_1
        '
        Me.mnuMenu_Window_Size_1.Name = "mnuMenu_Window_Size_1"
        Me.mnuMenu_Window_Size_1.Size = New System.Drawing.Size(147, 22)
        Me.mnuMenu_Window_Size_1.Text = "Size SMALL"
        '
        'mnuMenu_Window_Size_2
        '
        Me.mnuMenu_Window_Size_2.Name = "mnuMenu_Window_Size_2"
        Me.mnuMenu_Window_Size_2.Size = New System.Drawing.Size(147, 22)
        Me.mnuMenu_Window_Size_2.Text = "Size NORMAL"
        '
        'mnuMenu_Window_Size_3
        '
        Me.mnuMenu_Window_Size_3.Name = "mnuMenu_Window_Size_3"
        Me.mnuMenu_Window_Size_3.Size = New System.Drawing.Size(147, 22)
        Me.mnuMenu_Window_Size_3.Text = "Size BIG"
        '
        'mnuMenu_Language
        '
        Me.mnuMenu_Language.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMenu_Language_EN, Me.mnuMenu_Language_CZ, Me.mnuMenu_Language_DE, Me.mnuMenu_Language_ES})
        Me.mnuMenu_Language.Name = "mnuMenu_Language"
        Me.mnuMenu_Language.Size = New System.Drawing.Size(80, 20)
        Me.mnuMenu_Language.Text = "&LANGUAGE"
        '
        'mnuMenu_Language_EN
        '
        Me.mnuMenu_Language_EN.Name = "mnuMenu_Language_EN"
        Me.mnuMenu_Language_EN.Size = New System.Drawing.Size(144, 22)
        Me.mnuMenu_Language_EN.Text = "Language EN"
        '
        'mnuMenu_Language_CZ
        '
        Me.mnuMenu_Language_CZ.Name = "mnuMenu_Language_CZ"
        Me.mnuMenu_Language_CZ.Size = New System.Drawing.Size(144, 22)
        Me.mnuMenu_Language_CZ.Text = "Language CZ"
        '
        'mnuMenu_Language_DE
        '
        Me.mnuMenu_Language_DE.Name = "mnuMenu_Language_DE"
        Me.mnuMenu_Language_DE.Size = New System.Drawing.Size(144, 22)
        Me.mnuMenu_Language_DE.Text = "Language DE"
        '
        'mnuMenu_Language_ES
        '
        Me.mnuMenu_Language_ES.Name = "mnuMenu_Language_ES"
        Me.mnuMenu_Language_ES.Size = New System.Drawing.Size(144, 22)
        Me.mnuMenu_Language_ES.Text = "Language ES"
        '
        'mnuMenu_Units
        '
        Me.mnuMenu_Units.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMenu_Units_Metric, Me.mnuMenu_Units_Imperial})
        Me.mnuMenu_Units.Name = "mnuMenu_Units"
        Me.mnuMenu_Units.Size = New System.Drawing.Size(52, 20)
        Me.mnuMenu_Units.Text = "&UNITS"
        '
        'mnuMenu_Units_Metric
        '
        Me.mnuMenu_Units_Metric.Name = "mnuMenu_Units_Metric"
        Me.mnuMenu_Units_Metric.Size = New System.Drawing.Size(172, 22)
        Me.mnuMenu_Units_Metric.Text = "Units Metric (EU)"
        '
        'mnuMenu_Units_Imperial
        '
        Me.mnuMenu_Units_Imperial.Name = "mnuMenu_Units_Imperial"
        Me.mnuMenu_Units_Imperial.Size = New System.Drawing.Size(172, 22)
        Me.mnuMenu_Units_Imperial.Text = "Units Imperial (US)"
        '
        'mnuMenu_Ramp
        '
        Me.mnuMenu_Ramp.Name = "mnuMenu_Ramp"
        Me.mnuMenu_Ramp.Size = New System.Drawing.Size(52, 20)
        Me.mnuMenu_Ramp.Text = "&RAMP"
        '
        'mnuMenu_Log
        '
        Me.mnuMenu_Log.Name = "mnuMenu_Log"
        Me.mnuMenu_Log.Size = New System.Drawing.Size(42, 20)
        Me.mnuMenu_Log.Text = "L&OG"
        '
        'mnuMenu_Help
        '
        Me.mnuMenu_Help.Name = "mnuMenu_Help"
        Me.mnuMenu_Help.Size = New System.Drawing.Size(47, 20)
        Me.mnuMenu_Help.Text = "&HELP"
        '
        'mnuMenu_Update
        '
        Me.mnuMenu_Update.Name = "mnuMenu_Update"
        Me.mnuMenu_Update.Size = New System.Drawing.Size(62, 20)
        Me.mnuMenu_Update.Text = "U&PDATE"
        '
        'mnuMenu_About
        '
        Me.mnuMenu_About.Name = "mnuMenu_About"
        Me.mnuMenu_About.Size = New System.Drawing.Size(58, 20)
        Me.mnuMenu_About.Text = "&ABOUT"
        '
        'dlgOpenFile
        '
        Me.dlgOpenFile.Title = "FG Programmer - open file dialog"
        '
        'dlgSaveFile
        '
        Me.dlgSaveFile.Title = "FG Programmer - save file dialog"
        '
        'sbarStatusInfo_DateTime
        '
        Me.sbarStatusInfo_DateTime.AutoSize = False
        Me.sbarStatusInfo_DateTime.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.sbarStatusInfo_DateTime.Name = "sbarStatusInfo_DateTime"
        Me.sbarStatusInfo_DateTime.Size = New System.Drawing.Size(120, 19)
        '
        'sbarStatusInfo_COMPort
        '
        Me.sbarStatusInfo_COMPort.AutoSize = False
        Me.sbarStatusInfo_COMPort.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.sbarStatusInfo_COMPort.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.sbarStatusInfo_COMPort.Name = "sbarStatusInfo_COMPort"
        Me.sbarStatusInfo_COMPort.Size = New System.Drawing.Size(70, 19)
        '
        'sbarStatusInfo_SerialNumber
        '
        Me.sbarStatusInfo_SerialNumber.AutoSize = False
        Me.sbarStatusInfo_SerialNumber.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.sbarStatusInfo_SerialNumber.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.sbarStatusInfo_SerialNumber.Name = "sbarStatusInfo_SerialNumber"
        Me.sbarStatusInfo_SerialNumber.Size = New System.Drawing.Size(70, 19)
        '
        'sbarStatusInfo_Firmware
        '
        Me.sbarStatusInfo_Firmware.AutoSize = False
        Me.sbarStatusInfo_Firmware.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.sbarStatusInfo_Firmware.Name = "sbarStatusInfo_Firmware"
        Me.sbarStatusInfo_Firmware.Size = New System.Drawing.Size(50, 19)
        '
        'sbarStatusInfo_Information
        '
        Me.sbarStatusInfo_Information.AutoSize = False
        Me.sbarStatusInfo_Information.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.sbarStatusInfo_Information.Name = "sbarStatusInfo_Information"
        Me.sbarStatusInfo_Information.Size = New System.Drawing.Size(175, 19)
        '
        'sbarStatusInfo_RampTimer
        '
        Me.sbarStatusInfo_RampTimer.AutoSize = False
        Me.sbarStatusInfo_RampTimer.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.sbarStatusInfo_RampTimer.Name = "sbarStatusInfo_RampTimer"
        Me.sbarStatusInfo_RampTimer.Size = New System.Drawing.Size(75, 19)
        '
        'ToolTip
        '
        Me.ToolTip.AutoPopDelay = 3000
        Me.ToolTip.InitialDelay = 500
        Me.ToolTip.ReshowDelay = 500
        Me.ToolTip.ShowAlways = True
        '
        'mnuMenuContext
        '
        Me.mnuMenuContext.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.mnuMenuContext.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.mnuMenuContext.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMenuContext_ModeSignal, Me.mnuMenuContext_ModeSignalDC, Me.mnuMenuContext_ModeSpeed, Me.mnuMenuContext_ModeCurrentDC, Me.mnuMenuContext_ModeCurrent, Me.mnuMenuContext_SignalOverview, Me.mnuMenuContext_Sensor, Me.mnuMenuContext_VibrationCalculator, Me.mnuMenuContext_Hardware, Me.mnuMenuContext_Separator, Me.mnuMenuContext_RampSetup, Me.mnuMenuContext_RampOverview, Me.mnuMenuContext_Exit})
        Me.mnuMenuContext.Name = "mnuMenuContext"
        Me.mnuMenuContext.ShowCheckMargin = True
        Me.mnuMenuContext.ShowImageMargin = False
        Me.mnuMenuContext.Size = New System.Drawing.Size(169, 274)
        '
        'mnuMenuContext_ModeSignal
        '
        Me.mnuMenuContext_ModeSignal.Checked = True
        Me.mnuMenuContext_ModeSignal.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuMenuContext_ModeSignal.Name = "mnuMenuContext_ModeSignal"
        Me.mnuMenuContext_ModeSignal.Size = New System.Drawing.Size(168, 22)
        Me.mnuMenuContext_ModeSignal.Text = "Signal Mode"
        '
        'mnuMenuContext_ModeSignalDC
        '
        Me.mnuMenuContext_ModeSignalDC.Name = "mnuMenuContext_ModeSignalDC"
        Me.mnuMenuContext_ModeSignalDC.Size = New System.Drawing.Size(168, 22)
        Me.mnuMenuContext_ModeSignalDC.Text = "Signal DC Mode"
        '
        'mnuMenuContext_ModeSpeed
        '
        Me.mnuMenuContext_ModeSpeed.Name = "mnuMenuContext_ModeSpeed"
        Me.mnuMenuContext_ModeSpeed.Size = New System.Drawing.Size(168, 22)
        Me.mnuMenuContext_ModeSpeed.Text = "Speed Mode"
        '
        'mnuMenuContext_ModeCurrentDC
        '
        Me.mnuMenuContext_ModeCurrentDC.Name = "mnuMenuContext_ModeCurrentDC"
        Me.mnuMenuContext_ModeCurrentDC.Size = New System.Drawing.Size(168, 22)
        Me.mnuMenuContext_ModeCurrentDC.Text = "Current DC Mode"
        '
        'mnuMenuContext_ModeCurrent
        '
        Me.mnuMenuContext_ModeCurrent.Name = "mnuMenuContext_ModeCurrent"
        Me.mnuMenuContext_ModeCurrent.Size = New System.Drawing.Size(168, 22)
        Me.mnuMenuContext_ModeCurrent.Text = "Current Mode"
        '
        'mnuMenuContext_SignalOverview
        '
        Me.mnuMenuContext_SignalOverview.Name = "mnuMenuContext_SignalOverview"
        Me.mnuMenuContext_SignalOverview.Size = New System.Drawing.Size(168, 22)
        Me.mnuMenuContext_SignalOverview.Text = "Signal Overview"
        '
        'mnuMenuContext_Sensor
        '
        Me.mnuMenuContext_Sensor.Name = "mnuMenuContext_Sensor"
        Me.mnuMenuContext_Sensor.Size = New System.Drawing.Size(168, 22)
        Me.mnuMenuContext_Sensor.Text = "Sensor"
        '
        'mnuMenuContext_VibrationCalculator
        '
        Me.mnuMenuContext_VibrationCalculator.Name = "mnuMenuContext_VibrationCalculator"
        Me.mnuMenuContext_VibrationCalculator.Size = New System.Drawing.Size(168, 22)
        Me.mnuMenuContext_VibrationCalculator.Text = "Vibration Calculator"
        '
        'mnuMenuContext_Hardware
        '
        Me.mnuMenuContext_Hardware.Name = "mnuMenuContext_Hardware"
        Me.mnuMenuContext_Hardware.Size = New System.Drawing.Size(168, 22)
        Me.mnuMenuContext_Hardware.Text = "Hardware"
        '
        'mnuMenuContext_Separator
        '
        Me.mnuMenuContext_Separator.Name = "mnuMenuContext_Separator"
        Me.mnuMenuContext_Separator.Size = New System.Drawing.Size(165, 6)
        '
        'mnuMenuContext_RampSetup
        '
        Me.mnuMenuContext_RampSetup.Name = "mnuMenuContext_RampSetup"
        Me.mnuMenuContext_RampSetup.Size = New System.Drawing.Size(168, 22)
        Me.mnuMenuContext_RampSetup.Text = "Ramp Setup"
        '
        'mnuMenuContext_RampOverview
        '
        Me.mnuMenuContext_RampOverview.Name = "mnuMenuContext_RampOverview"
        Me.mnuMenuContext_RampOverview.Size = New System.Drawing.Size(168, 22)
        Me.mnuMenuContext_RampOverview.Text = "Ramp Overview"
        '
        'mnuMenuContext_Exit
        '
        Me.mnuMenuContext_Exit.Name = "mnuMenuContext_Exit"
        Me.mnuMenuContext_Exit.Size = New System.Drawing.Size(168, 22)
        Me.mnuMenuContext_Exit.Text = "Exit"
        '
        'tabHardwareMode
        '
        Me.tabHardwareMode.Controls.Add(Me.tabHardwareMode_Signal)
        Me.tabHardwareMode.Controls.Add(Me.tabHardwareMode_SignalDC)
        Me.tabHardwareMode.Controls.Add(Me.tabHardwareMode_Speed)
        Me.tabHardwareMode.Controls.Add(Me.tabHardwareMode_CurrentDC)
        Me.tabHardwareMode.Controls.Add(Me.tabHardwareMode_Current)
        Me.tabHardwareMode.Controls.Add(Me.tabSignalOverview)
        Me.tabHardwareMode.Controls.Add(Me.tabSensor)
        Me.tabHardwareMode.Controls.Add(Me.tabRampSetup)
        Me.tabHardwareMode.Controls.Add(Me.tabRampOverview)
        Me.tabHardwareMode.Controls.Add(Me.tabVibrationCalculator)
        Me.tabHardwareMode.Controls.Add(Me.tabHardware)
        Me.tabHardwareMode.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.tabHardwareMode.Location = New System.Drawing.Point(12, 80)
        Me.tabHardwareMode.Name = "tabHardwareMode"
        Me.tabHardwareMode.SelectedIndex = 0
        Me.tabHardwareMode.Size = New System.Drawing.Size(731, 300)
        Me.tabHardwareMode.TabIndex = 0
        '
        'tabHardwareMode_Signal
        '
        Me.tabHardwareMode_Signal.Location = New System.Drawing.Point(4, 23)
        Me.tabHardwareMode_Signal.Name = "tabHardwareMode_Signal"
        Me.tabHardwareMode_Signal.Padding = New System.Windows.Forms.Padding(3)
        Me.tabHardwareMode_Signal.Size = New System.Drawing.Size(723, 273)
        Me.tabHardwareMode_Signal.TabIndex = 0
        Me.tabHardwareMode_Signal.Tag = "SIGNAL"
        Me.tabHardwareMode_Signal.Text = "SIGNAL mode"
        Me.tabHardwareMode_Signal.UseVisualStyleBackColor = True
        '
        'tabHardwareMode_SignalDC
        '
        Me.tabHardwareMode_SignalDC.Location = New System.Drawing.Point(4, 23)
        Me.tabHardwareMode_SignalDC.Name = "tabHardwareMode_SignalDC"
        Me.tabHardwareMode_SignalDC.Padding = New System.Windows.Forms.Padding(3)
        Me.tabHardwareMode_SignalDC.Size = New System.Drawing.Size(723, 273)
        Me.tabHardwareMode_SignalDC.TabIndex = 10
        Me.tabHardwareMode_SignalDC.Tag = "SIGNAL_DC"
        Me.tabHardwareMode_SignalDC.Text = "SIGNAL DC mode"
        Me.tabHardwareMode_SignalDC.UseVisualStyleBackColor = True
        '
        'tabHardwareMode_Speed
        '
        Me.tabHardwareMode_Speed.Location = New System.Drawing.Point(4, 23)
        Me.tabHardwareMode_Speed.Name = "tabHardwareMode_Speed"
        Me.tabHardwareMode_Speed.Padding = New System.Windows.Forms.Padding(3)
        Me.tabHardwareMode_Speed.Size = New System.Drawing.Size(723, 273)
        Me.tabHardwareMode_Speed.TabIndex = 1
        Me.tabHardwareMode_Speed.Tag = "SPEED"
        Me.tabHardwareMode_Speed.Text = "SPEED mode"
        Me.tabHardwareMode_Speed.UseVisualStyleBackColor = True
        '
        'tabHardwareMode_CurrentDC
        '
        Me.tabHardwareMode_CurrentDC.Location = New System.Drawing.Point(4, 23)
        Me.tabHardwareMode_CurrentDC.Name = "tabHardwareMode_CurrentDC"
        Me.tabHardwareMode_CurrentDC.Padding = New System.Windows.Forms.Padding(3)
        Me.tabHardwareMode_CurrentDC.Size = New System.Drawing.Size(723, 273)
        Me.tabHardwareMode_CurrentDC.TabIndex = 2
        Me.tabHardwareMode_CurrentDC.Tag = "CURRENT_DC"
        Me.tabHardwareMode_CurrentDC.Text = "CURRENT DC mode"
        Me.tabHardwareMode_CurrentDC.UseVisualStyleBackColor = True
        '
        'tabHardwareMode_Current
        '
        Me.tabHardwareMode_Current.Location = New System.Drawing.Point(4, 23)
        Me.tabHardwareMode_Current.Name = "tabHardwareMode_Current"
        Me.tabHardwareMode_Current.Padding = New System.Windows.Forms.Padding(3)
        Me.tabHardwareMode_Current.Size = New System.Drawing.Size(723, 273)
        Me.tabHardwareMode_Current.TabIndex = 6
        Me.tabHardwareMode_Current.Tag = "CURRENT"
        Me.tabHardwareMode_Current.Text = "CURRENT mode"
        Me.tabHardwareMode_Current.UseVisualStyleBackColor = True
        '
        'tabSignalOverview
        '
        Me.tabSignalOverview.Location = New System.Drawing.Point(4, 23)
        Me.tabSignalOverview.Name = "tabSignalOverview"
        Me.tabSignalOverview.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSignalOverview.Size = New System.Drawing.Size(723, 273)
        Me.tabSignalOverview.TabIndex = 4
        Me.tabSignalOverview.Tag = "SIGNAL_OVERVIEW"
        Me.tabSignalOverview.Text = "SIGNAL Overiew"
        Me.tabSignalOverview.UseVisualStyleBackColor = True
        '
        'tabSensor
        '
        Me.tabSensor.Location = New System.Drawing.Point(4, 23)
        Me.tabSensor.Name = "tabSensor"
        Me.tabSensor.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSensor.Size = New System.Drawing.Size(723, 273)
        Me.tabSensor.TabIndex = 5
        Me.tabSensor.Tag = "SENSOR"
        Me.tabSensor.Text = "SENSOR"
        Me.tabSensor.UseVisualStyleBackColor = True
        '
        'tabRampSetup
        '
        Me.tabRampSetup.Location = New System.Drawing.Point(4, 23)
        Me.tabRampSetup.Name = "tabRampSetup"
        Me.tabRampSetup.Padding = New System.Windows.Forms.Padding(3)
        Me.tabRampSetup.Size = New System.Drawing.Size(723, 273)
        Me.tabRampSetup.TabIndex = 7
        Me.tabRampSetup.Tag = "RAMP"
        Me.tabRampSetup.Text = "RAMP SETUP"
        Me.tabRampSetup.UseVisualStyleBackColor = True
        '
        'tabRampOverview
        '
        Me.tabRampOverview.Location = New System.Drawing.Point(4, 23)
        Me.tabRampOverview.Name = "tabRampOverview"
        Me.tabRampOverview.Padding = New System.Windows.Forms.Padding(3)
        Me.tabRampOverview.Size = New System.Drawing.Size(723, 273)
        Me.tabRampOverview.TabIndex = 8
        Me.tabRampOverview.Tag = "RAMP_OVERVIEW"
        Me.tabRampOverview.Text = "RAMP OVERVIEW"
        Me.tabRampOverview.UseVisualStyleBackColor = True
        '
        'tabVibrationCalculator
        '
        Me.tabVibrationCalculator.Location = New System.Drawing.Point(4, 23)
        Me.tabVibrationCalculator.Name = "tabVibrationCalculator"
        Me.tabVibrationCalculator.Padding = New System.Windows.Forms.Padding(3)
        Me.tabVibrationCalculator.Size = New System.Drawing.Size(723, 273)
        Me.tabVibrationCalculator.TabIndex = 9
        Me.tabVibrationCalculator.Tag = "VIB_CALC"
        Me.tabVibrationCalculator.Text = "CALC"
        Me.tabVibrationCalculator.UseVisualStyleBackColor = True
        '
        'tabHardware
        '
        Me.tabHardware.Location = New System.Drawing.Point(4, 23)
        Me.tabHardware.Name = "tabHardware"
        Me.tabHardware.Padding = New System.Windows.Forms.Padding(3)
        Me.tabHardware.Size = New System.Drawing.Size(723, 273)
        Me.tabHardware.TabIndex = 11
        Me.tabHardware.Tag = "HARDWARE_INFO"
        Me.tabHardware.Text = "HARDWARE INFO"
        Me.tabHardware.UseVisualStyleBackColor = True
        '
        'pboxHardwareMode
        '
        Me.pboxHardwareMode.Location = New System.Drawing.Point(557, 24)
        Me.pboxHardwareMode.Name = "pboxHardwareMode"
        Me.pboxHardwareMode.Size = New System.Drawing.Size(180, 50)
        Me.pboxHardwareMode.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pboxHardwareMode.TabIndex = 5
        Me.pboxHardwareMode.TabStop = False
        '
        'mnuMenu
        '
        Me.mnuMenu.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.mnuMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMenu_Exit, Me.mnuMenu_Setting, Me.mnuMenu_Language, Me.mnuMenu_Units, Me.mnuMenu_Ramp, Me.mnuMenu_Log, Me.mnuMenu_Help, Me.mnuMenu_Update, Me.mnuMenu_About})
        Me.mnuMenu.Location = New System.Drawing.Point(0, 0)
        Me.mnuMenu.Name = "mnuMenu"
        Me.mnuMenu.Size = New System.Drawing.Size(745, 24)
        Me.mnuMenu.TabIndex = 6
        Me.mnuMenu.Text = "MENU"
        '
        'sbarStatusInfo
        '
        Me.sbarStatusInfo.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.sbarStatusInfo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.sbarStatusInfo_DateTime, Me.sbarStatusInfo_COMPort, Me.sbarStatusInfo_SerialNumber, Me.sbarStatusInfo_Firmware, Me.sbarStatusInfo_Language, Me.sbarStatusInfo_Unit, Me.sbarStatusInfo_Information, Me.sbarStatusInfo_FreeSpace, Me.sbarStatusInfo_RampTimer})
        Me.sbarStatusInfo.Location = New System.Drawing.Point(0, 383)
        Me.sbarStatusInfo.Name = "sbarStatusInfo"
        Me.sbarStatusInfo.Size = New System.Drawing.Size(745, 24)
        Me.sbarStatusInfo.SizingGrip = False
        Me.sbarStatusInfo.TabIndex = 0
        Me.sbarStatusInfo.Text = "sbarStatusStrip"
        '
        'sbarStatusInfo_Language
        '
        Me.sbarStatusInfo_Language.AutoSize = False
        Me.sbarStatusInfo_Language.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.sbarStatusInfo_Language.Name = "sbarStatusInfo_Language"
        Me.sbarStatusInfo_Language.Size = New System.Drawing.Size(50, 19)
        '
        'sbarStatusInfo_Unit
        '
        Me.sbarStatusInfo_Unit.AutoSize = False
        Me.sbarStatusInfo_Unit.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.sbarStatusInfo_Unit.Name = "sbarStatusInfo_Unit"
        Me.sbarStatusInfo_Unit.Size = New System.Drawing.Size(100, 19)
        '
        'sbarStatusInfo_FreeSpace
        '
        Me.sbarStatusInfo_FreeSpace.AutoSize = False
        Me.sbarStatusInfo_FreeSpace.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.sbarStatusInfo_FreeSpace.Name = "sbarStatusInfo_FreeSpace"
        Me.sbarStatusInfo_FreeSpace.Size = New System.Drawing.Size(300, 19)
        '
        'niNotifyIcon
        '
        Me.niNotifyIcon.ContextMenuStrip = Me.mnuMenuContext
        Me.niNotifyIcon.Icon = CType(resources.GetObject("niNotifyIcon.Icon"), System.Drawing.Icon)
        Me.niNotifyIcon.Text = "Programmer - PROFESS"
        Me.niNotifyIcon.Visible = True
        '
        'tmrRampConfiguration
        '
        Me.tmrRampConfiguration.Interval = 1000
        '
        'tmrSpeedAcceleration
        '
        Me.tmrSpeedAcceleration.Interval = 1000
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(745, 407)
        Me.Controls.Add(Me.sbarStatusInfo)
        Me.Controls.Add(Me.mnuMenu)
        Me.Controls.Add(Me.pboxHardwareMode)
        Me.Controls.Add(Me.tabHardwareMode)
        Me.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.mnuMenu
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "frmMain"
        Me.mnuMenuContext.ResumeLayout(False)
        Me.tabHardwareMode.ResumeLayout(False)
        CType(Me.pboxHardwareMode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnuMenu.ResumeLayout(False)
        Me.mnuMenu.PerformLayout()
        Me.sbarStatusInfo.ResumeLayout(False)
        Me.sbarStatusInfo.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
