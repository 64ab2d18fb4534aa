Imports System.Windows.Forms.DataVisualization.Charting
Imports Microsoft.Win32
Imports WinSCP
Imports System.IO.Ports
Imports System.Management
Imports System.Security.Cryptography
Imports Ionic.Zip
Imports System.Deployment.Application
Imports System.Xml
Imports System.Security

Partial Module modProcFunc
	''' <summary>
	''' Applies the current interface language to every window by rereading each text from the
	''' language resources. Each lookup resolves against the culture the resource class uses when
	''' this runs, so the language has to be selected before this is called. Nothing is accumulated
	''' here, so calling it again with the same language only rewrites the same texts.
	''' </summary>
	Public Sub prLanguageChange()
		' Any exception stops the run at that point. Controls already assigned keep the new
		' language and everything after keeps the old one, so the order of these blocks decides
		' what a failure leaves untranslated.
		Try

			'HMI TEXT
			strText_True = My.Resources.resLanguageResource.Text_True
			' These two module fields must be set before the sensor Active list near the end is
			' refilled, because that list takes its entries from them rather than from the
			' resources directly.
			strText_False = My.Resources.resLanguageResource.Text_False
            ' My.Forms hands out the default instance and creates a new one if none exists or it
            ' was disposed, so this block never works on a closed main window.
            With My.Forms.frmMain
                'Menu
                'Menu1
                .mnuMenu_Exit.Text = My.Resources.resLanguageResource.Menu_Exit
                ' The Setting submenu and its entries. Control names and resource keys do not line
                ' up one to one: SaveSetting reads Menu_Setting_SaveToFile and LoadSetting reads
                ' Menu_Setting_LoadFromFile. Renaming either side means checking this pairing by
                ' hand, because nothing else ties them together.
                .mnuMenu_Setting.Text = My.Resources.resLanguageResource.Menu_Setting
                .mnuMenu_Setting_SaveSetting.Text = My.Resources.resLanguageResource.Menu_Setting_SaveToFile
                .mnuMenu_Setting_LoadSetting.Text = My.Resources.resLanguageResource.Menu_Setting_LoadFromFile
                ' The three default-save entries differ only in the SW, HW and FILE suffix of
                ' their keys. The controls carry the names DefaultSettingSW, DefaultSettingHW and
                ' DefaultFiles, so the last one does not follow the same suffix pattern.
                .mnuMenu_Setting_DefaultSettingSW.Text = My.Resources.resLanguageResource.Menu_Setting_SaveDefault_SW
                .mnuMenu_Setting_DefaultSettingHW.Text = My.Resources.resLanguageResource.Menu_Setting_SaveDefault_HW
                .mnuMenu_Setting_DefaultFiles.Text = My.Resources.resLanguageResource.Menu_Setting_SaveDefault_FILE
                .mnuMenu_Setting_Administration.Text = My.Resources.resLanguageResource.Menu_Setting_Administration
                ' Throughout this method only the Text property is written. Enabled, Visible and
                ' Checked states of menu items and other controls are left as they were, so a
                ' language change never alters what the user can click or what is selected, except
                ' for the two combo boxes rebuilt further down.
                .mnuMenu_Window.Text = My.Resources.resLanguageResource.Menu_Window
                ' The window size entries are numbered 1 to 3 in the control names and map in that
                ' order to the Small, Medium and Big keys.
                .mnuMenu_Window_Size_1.Text = My.Resources.resLanguageResource.Menu_Window_Small
                .mnuMenu_Window_Size_2.Text = My.Resources.resLanguageResource.Menu_Window_Medium
                .mnuMenu_Window_Size_3.Text = My.Resources.resLanguageResource.Menu_Window_Big
                .mnuMenu_Language.Text = My.Resources.resLanguageResource.Menu_Language
                ' The language entries are themselves rewritten, so their captions show whatever
                ' text the selected culture's resources hold for these keys rather than keeping
                ' the text of the previous language.
                .mnuMenu_Language_EN.Text = My.Resources.resLanguageResource.Menu_Language_EN
                .mnuMenu_Language_CZ.Text = My.Resources.resLanguageResource.Menu_Language_CZ
                .mnuMenu_Language_DE.Text = My.Resources.resLanguageResource.Menu_Language_DE
                ' ES is the last of the four language items handled here. A further language item
                ' would need its own line here to be translated.
                .mnuMenu_Language_ES.Text = My.Resources.resLanguageResource.Menu_Language_ES
                ' The Units submenu. Its two entries read Menu_Units_Metric and
                ' Menu_Units_Imperial. These keys are separate from the Units_Metric and
                ' Units_Imperial texts used for the status bar further down, so the menu and the
                ' status bar can word the unit differently.
                .mnuMenu_Units.Text = My.Resources.resLanguageResource.Menu_Units
                .mnuMenu_Units_Metric.Text = My.Resources.resLanguageResource.Menu_Units_Metric
                .mnuMenu_Units_Imperial.Text = My.Resources.resLanguageResource.Menu_Units_Imperial
                ' The Ramp menu item reads Menu_RampSetup, and the ramp setup context entry below
                ' reuses the same key. Changing that resource therefore renames both.
                .mnuMenu_Ramp.Text = My.Resources.resLanguageResource.Menu_RampSetup
                ' Log, Help, Update and About are single items with one key each and no submenu
                ' entries translated here.
                .mnuMenu_Log.Text = My.Resources.resLanguageResource.Menu_Log
                .mnuMenu_Help.Text = My.Resources.resLanguageResource.Menu_Help
                .mnuMenu_Update.Text = My.Resources.resLanguageResource.Menu_Update
                .mnuMenu_About.Text = My.Resources.resLanguageResource.Menu_About
                'Tab
                .tabHardwareMode_Signal.Text = My.Resources.resLanguageResource.ModeSignal_text
                ' Tab captions read the ModeX_text keys. The context menu block below reads the
                ' same keys in the same order, so each tab and its matching context entry show the
                ' same text once both blocks have run.
                .tabHardwareMode_SignalDC.Text = My.Resources.resLanguageResource.ModeSignalDC_text
                .tabHardwareMode_Speed.Text = My.Resources.resLanguageResource.ModeSpeed_text
                .tabHardwareMode_CurrentDC.Text = My.Resources.resLanguageResource.ModeCurrentDC_text
                .tabHardwareMode_Current.Text = My.Resources.resLanguageResource.ModeCurrent_text
                .tabSignalOverview.Text = My.Resources.resLanguageResource.ModeSignalOverview_text
                .tabSensor.Text = My.Resources.resLanguageResource.ModeSensor_text
                ' Ramp overview and ramp setup each have their own _text key for the tab. Only the
                ' overview key is shared with the context menu.
                .tabRampOverview.Text = My.Resources.resLanguageResource.ModeRampOverview_text
                .tabRampSetup.Text = My.Resources.resLanguageResource.ModeRampSetup_text
                .tabVibrationCalculator.Text = My.Resources.resLanguageResource.ModeVibrationCalculator_text
                .tabHardware.Text = My.Resources.resLanguageResource.ModeHardware_text
                'Context
                .mnuMenuContext_ModeSignal.Text = My.Resources.resLanguageResource.ModeSignal_text
                ' These five context entries use the same mode keys as the tab captions above.
                ' Editing one of those resources therefore renames both the tab and its context
                ' entry.
                .mnuMenuContext_ModeSignalDC.Text = My.Resources.resLanguageResource.ModeSignalDC_text
                .mnuMenuContext_ModeSpeed.Text = My.Resources.resLanguageResource.ModeSpeed_text
                .mnuMenuContext_ModeCurrentDC.Text = My.Resources.resLanguageResource.ModeCurrentDC_text
                .mnuMenuContext_ModeCurrent.Text = My.Resources.resLanguageResource.ModeCurrent_text
                .mnuMenuContext_SignalOverview.Text = My.Resources.resLanguageResource.ModeSignalOverview_text
                .mnuMenuContext_Sensor.Text = My.Resources.resLanguageResource.ModeSensor_text
                ' The vibration calculator and hardware entries likewise share their keys with the
                ' tabs of the same name.
                .mnuMenuContext_VibrationCalculator.Text = My.Resources.resLanguageResource.ModeVibrationCalculator_text
                .mnuMenuContext_Hardware.Text = My.Resources.resLanguageResource.ModeHardware_text
                ' The context entry for ramp setup uses the main menu key, not the tab key, so it
                ' matches the Ramp menu item rather than the Ramp Setup tab.
                .mnuMenuContext_RampSetup.Text = My.Resources.resLanguageResource.Menu_RampSetup
                ' Ramp overview is the ramp entry that shares its key with its tab.
                .mnuMenuContext_RampOverview.Text = My.Resources.resLanguageResource.ModeRampOverview_text
                ' Context Exit shares Menu_Exit with the main menu Exit item, so both read the
                ' same text.
                .mnuMenuContext_Exit.Text = My.Resources.resLanguageResource.Menu_Exit
                'Status info
                'Unit - measurement
                Select Case strUnit
                    ' Only the exact values "Metric" and "Imperial" are handled. Any other value
                    ' of strUnit, including an empty one, leaves the status bar unit in the
                    ' previous language.
                    Case "Metric"
                        ' Units_Metric is the status bar key, separate from the menu key
                        ' Menu_Units_Metric used above.
                        .sbarStatusInfo_Unit.Text = My.Resources.resLanguageResource.Units_Metric
                    Case "Imperial"
                        .sbarStatusInfo_Unit.Text = My.Resources.resLanguageResource.Units_Imperial
                End Select
            End With

            'Groupboxes
            gboxCommunication.Text = My.Resources.resLanguageResource.Communication_description
            ' These group boxes, and most controls from here on, are written without a form
            ' qualifier, unlike the menu items inside the With block above. They resolve to
            ' whatever those names refer to in the scope of this module.
            gboxCalculator.Text = My.Resources.resLanguageResource.ModeSignal_Calculator_description
            gboxCalculatorSignalDC.Text = My.Resources.resLanguageResource.ModeSignalDC_Calculator_description
            ' Each calculator group box reads its own _Calculator_description key, one for each
            ' variant: signal, DC signal and DC current.
            gboxCalculatorCurrentDC.Text = My.Resources.resLanguageResource.ModeCurrentDC_Calculator_description
            'Mode
            'Hardware
            gboxHardwareMode_Speed_RampTime.Text = My.Resources.resLanguageResource.ModeSpeed_RampTime_description
            ' The ramp time group and its configuration group read separate description keys, so
            ' each heading can be worded on its own.
            gboxHardwareMode_Speed_RampTime_Configuration.Text = My.Resources.resLanguageResource.ModeSpeed_RampTimeConfiguration_description
            'Mode
            gboxHardwareMode_Signal.Text = My.Resources.resLanguageResource.ModeSignal_description
            ' Mode group boxes read the _description keys, not the _text keys used for the tabs. A
            ' tab caption and the heading of the group inside it can therefore differ.
            gboxHardwareMode_SignalDC.Text = My.Resources.resLanguageResource.ModeSignalDC_description
            gboxHardwareMode_Speed.Text = My.Resources.resLanguageResource.ModeSpeed_description
            gboxHardwareMode_CurrentDC.Text = My.Resources.resLanguageResource.ModeCurrentDC_description
            gboxHardwareMode_Current.Text = My.Resources.resLanguageResource.ModeCurrent_description
            gboxSignalOverview.Text = My.Resources.resLanguageResource.ModeSignalOverview_description
            gboxSensor.Text = My.Resources.resLanguageResource.ModeSensor_description
            gboxRampOverview.Text = My.Resources.resLanguageResource.ModeRampOverview_description
            gboxRampSetup.Text = My.Resources.resLanguageResource.ModeRampSetup_description
            gboxVibrationCalculator.Text = My.Resources.resLanguageResource.ModeVibrationCalculator_description
            gboxHardware.Text = My.Resources.resLanguageResource.ModeHardware_description
            'Ramp
            gboxHardwareMode_Signal_Ramp.Text = My.Resources.resLanguageResource.RampSetup_Step_text
            ' All five per-mode ramp group boxes share RampSetup_Step_text, so one resource change
            ' retitles all of them at once.
            gboxHardwareMode_SignalDC_Ramp.Text = My.Resources.resLanguageResource.RampSetup_Step_text
            gboxHardwareMode_Speed_Ramp.Text = My.Resources.resLanguageResource.RampSetup_Step_text
            gboxHardwareMode_CurrentDC_Ramp.Text = My.Resources.resLanguageResource.RampSetup_Step_text
            gboxHardwareMode_Current_Ramp.Text = My.Resources.resLanguageResource.RampSetup_Step_text
            ' The ramp configuration group reads its own RampSetup_Configuration_text key rather
            ' than the shared step key.
            gboxRampConfiguration.Text = My.Resources.resLanguageResource.RampSetup_Configuration_text

            'Form: Download
            With frmDownload
                ' On a form, this .Text is the caption of the download window's title bar, set
                ' from Download_form.
                .Text = My.Resources.resLanguageResource.Download_form
                .gboxDownload.Text = My.Resources.resLanguageResource.Download_description
                ' Only the two version captions are rewritten. No version value is read or set
                ' here.
                .lblVersionCurrentInfo.Text = My.Resources.resLanguageResource.Download_Version_Current
                .lblVersionUpdateInfo.Text = My.Resources.resLanguageResource.Download_Version_Last
                'Menu
                .rbtnDownloadSetup.Text = My.Resources.resLanguageResource.Download_File_Setup
                ' The setup and EXE radio buttons get new captions only. Which one is checked
                ' stays as it was.
                .rbtnDownloadEXE.Text = My.Resources.resLanguageResource.Download_File_EXE
                ' OK and Cancel read the generic Form_button keys rather than keys specific to the
                ' download form.
                .btnDownloadOK.Text = My.Resources.resLanguageResource.Form_button_OK
                .btnDownloadCancel.Text = My.Resources.resLanguageResource.Form_button_Cancel
            End With

            ' Only .Text goes through the With, and the remaining controls in this block are named
            ' without the form. The same applies to the administration block below, apart from its
            ' tabs.
            With frmConfiguration
                'Form: Configuration
                .Text = My.Resources.resLanguageResource.Configuration_form
                ' The group box heading uses Configuration_description, while the window title set
                ' just above uses Configuration_form.
                gboxConfiguration.Text = My.Resources.resLanguageResource.Configuration_description
                'Label
                lblConfiguration_FolderConfiguration.Text = My.Resources.resLanguageResource.Configuration_FolderConfiguration
                ' The DefaultFile labels read Configuration_FileConfiguration and
                ' Configuration_FileSensor. The control names carry an extra Default prefix that
                ' the keys do not.
                lblConfiguration_FolderLog.Text = My.Resources.resLanguageResource.Configuration_FolderLog
                lblConfiguration_DefaultFileConfiguration.Text = My.Resources.resLanguageResource.Configuration_FileConfiguration
                lblConfiguration_DefaultFileSensor.Text = My.Resources.resLanguageResource.Configuration_FileSensor
                'Button
                btnConfiguration_Folder_Configuration.Text = My.Resources.resLanguageResource.Configuration_button_Open
                ' Both folder buttons share Configuration_button_Open and both default file
                ' buttons share Configuration_button_Select, so the four buttons show only two
                ' distinct texts.
                btnConfiguration_Folder_Log.Text = My.Resources.resLanguageResource.Configuration_button_Open
                btnConfiguration_DefaultFileConfiguration.Text = My.Resources.resLanguageResource.Configuration_button_Select
                btnConfiguration_DefaultFileSensor.Text = My.Resources.resLanguageResource.Configuration_button_Select
            End With

            ' Within this block, only .Text and the six tab lines address the form. The tab lines
            ' name frmAdministration explicitly instead of using the leading dot.
            With frmAdministration
                'Form: Setting - Administration
                .Text = My.Resources.resLanguageResource.Administration_form
                'Tab
                frmAdministration.tabAdministration_Hardware.Text = My.Resources.resLanguageResource.Administration_Hardware_description
                ' Administration tabs read _description keys. This is the reverse of the main
                ' window, where tabs read _text keys and _description keys feed group boxes.
                frmAdministration.tabAdministration_Calibration.Text = My.Resources.resLanguageResource.Administration_Calibration_description
                frmAdministration.tabAdministration_UserFunction.Text = My.Resources.resLanguageResource.Administration_UserFunction_description
                frmAdministration.tabAdministration_Firmware.Text = My.Resources.resLanguageResource.Administration_Firmware_description
                frmAdministration.tabAdministration_Command.Text = My.Resources.resLanguageResource.Administration_Command_description
                frmAdministration.tabAdministration_XML.Text = My.Resources.resLanguageResource.Administration_XML_description
                'Hardware
                'Label
                lblAdministration_Firmware.Text = My.Resources.resLanguageResource.Administration_Hardware_Firmware
                ' These are labels on the hardware tab of the administration form. They read
                ' Administration_Hardware keys, separate from the Hardware keys used by the main
                ' window's hardware page below, so the two pages can word the same item
                ' differently.
                lblAdministration_SerialNumber.Text = My.Resources.resLanguageResource.Administration_Hardware_SerialNumber
                lblAdministration_FactoryReset.Text = My.Resources.resLanguageResource.Administration_Hardware_FactoryReset
                'Button
                btnAdministration_SerialNumber.Text = My.Resources.resLanguageResource.Administration_Hardware_SerialNumber_Update
                'Calibration
                'Label
                lblAdministration_Calibration.Text = My.Resources.resLanguageResource.Administration_Calibration_Function
                ' Calibration labels cover the coefficient pair CoefMulti and CoefAdd plus one
                ' label for each calibrated quantity: frequency, amplitude, DC offset and current.
                lblAdministration_Calibration_CoefMulti.Text = My.Resources.resLanguageResource.Administration_Calibration_CoefMulti
                lblAdministration_Calibration_CoefAdd.Text = My.Resources.resLanguageResource.Administration_Calibration_CoefAdd
                lblAdministration_Calibration_Frequency.Text = My.Resources.resLanguageResource.Administration_Calibration_Frequency
                lblAdministration_Calibration_Amplitude.Text = My.Resources.resLanguageResource.Administration_Calibration_Amplitude
                lblAdministration_Calibration_DCOffset.Text = My.Resources.resLanguageResource.Administration_Calibration_DCOffset
                lblAdministration_Calibration_Current.Text = My.Resources.resLanguageResource.Administration_Calibration_Current
                'Button
                btnAdministration_Calibration.Text = My.Resources.resLanguageResource.Administration_Calibration_Update
                btnAdministration_Calibration_Reset.Text = My.Resources.resLanguageResource.Administration_Calibration_Reset
                'UserFunction
                'Button
                'Firmware
                'Button
                btnAdministration_Firmware_GetList.Text = My.Resources.resLanguageResource.Administration_Firmware_List
                ' GetList reads Administration_Firmware_List, GetFile reads
                ' Administration_Firmware_File, and the plain Firmware button reads
                ' Administration_Firmware_Update.
                btnAdministration_Firmware_GetFile.Text = My.Resources.resLanguageResource.Administration_Firmware_File
                btnAdministration_Firmware.Text = My.Resources.resLanguageResource.Administration_Firmware_Update
                'Command
                'Label
                lblAdministration_Command.Text = My.Resources.resLanguageResource.Administration_Command
                'Button
                btnAdministration_Command.Text = My.Resources.resLanguageResource.Administration_Command_Send
                'XML
                'Button
                btnAdministration_XML_Download.Text = My.Resources.resLanguageResource.Administration_XML_Download
                ' The four XML buttons map one to one onto the Download, Load, Save and Upload
                ' keys.
                btnAdministration_XML_Load.Text = My.Resources.resLanguageResource.Administration_XML_Load
                btnAdministration_XML_Save.Text = My.Resources.resLanguageResource.Administration_XML_Save
                btnAdministration_XML_Upload.Text = My.Resources.resLanguageResource.Administration_XML_Upload
            End With

            'Button
            btnCOMPort_Open.Text = My.Resources.resLanguageResource.Communication_button_Open
            ' Only the captions of the port buttons change. Their Enabled state is left as it is,
            ' so a language change does not alter which of them can be clicked.
            btnCOMPort_Close.Text = My.Resources.resLanguageResource.Communication_button_Close
            btnCOMPort_Scan.Text = My.Resources.resLanguageResource.Communication_button_Scan

            'Calculator
            'Label
            lblCalculatorInput.Text = My.Resources.resLanguageResource.ModeSignal_Calculator_SensorSensitivity
            ' The signal calculator's step labels reuse the hardware mode key ModeSignal_Step, as
            ' do the two output step labels below.
            lblCalculatorStep_Input.Text = My.Resources.resLanguageResource.ModeSignal_Step
            'Button
            btnCalculator_Sensor.Text = My.Resources.resLanguageResource.ModeSignal_Calculator_Sensor
            'Label
            lblCalculatorOutput.Text = My.Resources.resLanguageResource.ModeSignal_Calculator_Signal
            ' This is the output side of the signal calculator: signal, its step, frequency and
            ' the frequency step.
            lblCalculatorStep_Output.Text = My.Resources.resLanguageResource.ModeSignal_Step
            lblCalculatorOutput_Frequency.Text = My.Resources.resLanguageResource.ModeSignal_Frequency
            lblCalculatorStep_Frequency.Text = My.Resources.resLanguageResource.ModeSignal_Step
            'DC signal
            'Input
            lblCalculatorSignalDC_Input.Text = My.Resources.resLanguageResource.ModeSignalDC_Calculator_Input
            ' The DC signal calculator input gets a caption plus min and max labels. The output
            ' side repeats the pattern with its own keys.
            lblCalculatorSignalDCMin_Input.Text = My.Resources.resLanguageResource.ModeSignalDC_Calculator_Input_Min
            lblCalculatorSignalDCMax_Input.Text = My.Resources.resLanguageResource.ModeSignalDC_Calculator_Input_Max
            ''Label
            lblCalculatorSignalDCMin_Output.Text = My.Resources.resLanguageResource.ModeSignalDC_Calculator_Output_Min
            ' Output min, max, value and percentage each have a separate key, so the absolute
            ' value and the percentage can carry different wording.
            lblCalculatorSignalDCMax_Output.Text = My.Resources.resLanguageResource.ModeSignalDC_Calculator_Output_Max
            lblCalculatorSignalDCValue_Output.Text = My.Resources.resLanguageResource.ModeSignalDC_Calculator_Output
            lblCalculatorSignalDCValuePercentage_Output.Text = My.Resources.resLanguageResource.ModeSignalDC_Calculator_Output_Percentage
            'Inversion
            lblCalculatorSignalDC_Inversion.Text = My.Resources.resLanguageResource.ModeSignalDC_Calculator_Inversion

            'Current DC
            'Input
            lblCalculatorCurrentDC_Input.Text = My.Resources.resLanguageResource.ModeCurrentDC_Calculator_Input
            'Output
            lblCalculatorCurrentDCUnit_Output.Text = My.Resources.resLanguageResource.ModeCurrentDC_Calculator_Output_Unit
            ' The DC current calculator reads ModeCurrentDC keys. Its step label reuses
            ' ModeCurrentDC_Step, the same key as the DC current step label on the hardware page
            ' further down.
            lblCalculatorCurrentDCMin_Output.Text = My.Resources.resLanguageResource.ModeCurrentDC_Calculator_Output_Min
            lblCalculatorCurrentDCMax_Output.Text = My.Resources.resLanguageResource.ModeCurrentDC_Calculator_Output_Max
            lblCalculatorCurrentDCValue_Output.Text = My.Resources.resLanguageResource.ModeCurrentDC_Calculator_Output
            lblCalculatorCurrentDCStep_Output.Text = My.Resources.resLanguageResource.ModeCurrentDC_Step
            lblCalculatorCurrentDCValuePercentage_Output.Text = My.Resources.resLanguageResource.ModeCurrentDC_Calculator_Output_Percentage

            'Hardware
            'Signal
            'Label
            lblModeSignal_Frequency.Text = My.Resources.resLanguageResource.ModeSignal_Frequency
            ' Each quantity has a value label plus separate step and range labels. All step labels
            ' in one mode share a single key, and all range labels do too.
            lblModeSignal_Amplitude.Text = My.Resources.resLanguageResource.ModeSignal_Amplitude_0P
            ' Amplitude has two value labels, 0P and RMS, each with its own key.
            lblModeSignal_AmplitudeRMS.Text = My.Resources.resLanguageResource.ModeSignal_Amplitude_RMS
            lblModeSignal_SignalShape.Text = My.Resources.resLanguageResource.ModeSignal_SignalShape
            lblModeSignal_DCOffset.Text = My.Resources.resLanguageResource.ModeSignal_DCOffset
            lblModeSignal_KeyAngle.Text = My.Resources.resLanguageResource.ModeSignal_KeyAngle
            lblModeSignal_KeyPulseLength.Text = My.Resources.resLanguageResource.ModeSignal_KeyPulseLength
            lblModeSignal_Order.Text = My.Resources.resLanguageResource.ModeSignal_Order
            ' KeyLevelHigh reads the KeyLevel_Base key and KeyLevelLow reads KeyLevel_Pulse. The
            ' High/Low control names and the Base/Pulse keys pair up in this order.
            lblModeSignal_KeyLevelHigh.Text = My.Resources.resLanguageResource.ModeSignal_KeyLevel_Base
            lblModeSignal_KeyLevelLow.Text = My.Resources.resLanguageResource.ModeSignal_KeyLevel_Pulse
            ' There are nine step labels, one for each quantity including the RMS amplitude, and
            ' all of them read ModeSignal_Step.
            lblModeSignalStep_Frequency.Text = My.Resources.resLanguageResource.ModeSignal_Step
            lblModeSignalStep_Amplitude.Text = My.Resources.resLanguageResource.ModeSignal_Step
            lblModeSignalStep_AmplitudeRMS.Text = My.Resources.resLanguageResource.ModeSignal_Step
            lblModeSignalStep_DCOffset.Text = My.Resources.resLanguageResource.ModeSignal_Step
            lblModeSignalStep_KeyAngle.Text = My.Resources.resLanguageResource.ModeSignal_Step
            lblModeSignalStep_KeyPulseLength.Text = My.Resources.resLanguageResource.ModeSignal_Step
            lblModeSignalStep_Order.Text = My.Resources.resLanguageResource.ModeSignal_Step
            lblModeSignalStep_KeyLevelHigh.Text = My.Resources.resLanguageResource.ModeSignal_Step
            lblModeSignalStep_KeyLevelLow.Text = My.Resources.resLanguageResource.ModeSignal_Step

            ' There are eight range labels, all from ModeSignal_Range, in the same quantity order
            ' as the step labels.
            lblModeSignalRange_Frequency.Text = My.Resources.resLanguageResource.ModeSignal_Range
            lblModeSignalRange_Amplitude.Text = My.Resources.resLanguageResource.ModeSignal_Range
            lblModeSignalRange_DCOffset.Text = My.Resources.resLanguageResource.ModeSignal_Range
            lblModeSignalRange_KeyAngle.Text = My.Resources.resLanguageResource.ModeSignal_Range
            lblModeSignalRange_KeyPulseLength.Text = My.Resources.resLanguageResource.ModeSignal_Range
            lblModeSignalRange_Order.Text = My.Resources.resLanguageResource.ModeSignal_Range
            lblModeSignalRange_KeyLevelHigh.Text = My.Resources.resLanguageResource.ModeSignal_Range
            lblModeSignalRange_KeyLevelLow.Text = My.Resources.resLanguageResource.ModeSignal_Range
            'DCsignal
            'Label
            lblModeSignalDC_DCOffset.Text = My.Resources.resLanguageResource.ModeSignalDC_DCOffset
            ' DC signal has a single quantity, so it gets one value, one step and one range label.
            lblModeSignalDCStep_DCOffset.Text = My.Resources.resLanguageResource.ModeSignalDC_Step
            lblModeSignalDCRange_DCOffset.Text = My.Resources.resLanguageResource.ModeSignalDC_Range

            'Speed
            'Label
            lblModeSpeed_Frequency.Text = My.Resources.resLanguageResource.ModeSpeed_Frequency
            ' Speed mode shows three quantities, frequency, speed and teeth, each with a step and
            ' a range label from the shared ModeSpeed keys.
            lblModeSpeed_Speed.Text = My.Resources.resLanguageResource.ModeSpeed_Speed
            lblModeSpeed_Teeth.Text = My.Resources.resLanguageResource.ModeSpeed_Teeth
            lblModeSpeedStep_Frequency.Text = My.Resources.resLanguageResource.ModeSpeed_Step
            lblModeSpeedStep_Speed.Text = My.Resources.resLanguageResource.ModeSpeed_Step
            lblModeSpeedStep_Teeth.Text = My.Resources.resLanguageResource.ModeSpeed_Step
            lblModeSpeedRange_Frequency.Text = My.Resources.resLanguageResource.ModeSpeed_Range
            lblModeSpeedRange_Speed.Text = My.Resources.resLanguageResource.ModeSpeed_Range
            lblModeSpeedRange_Teeth.Text = My.Resources.resLanguageResource.ModeSpeed_Range
            ' The two input radio buttons get new captions only. The checked one stays checked, so
            ' the chosen input method survives a language change.
            rbtnModeSpeed_Frequency.Text = My.Resources.resLanguageResource.ModeSpeed_Input_Frequency
            rbtnModeSpeed_SpeedTeeth.Text = My.Resources.resLanguageResource.ModeSpeed_Input_SpeedTeeth

            ' These are the ramp time inputs of the speed mode: total time, acceleration, and
            ' start and stop speed.
            lblModeSpeed_Speed_RampTimeTotal.Text = My.Resources.resLanguageResource.ModeSpeed_RampTimeTotal
            lblModeSpeed_Speed_RampAcceleration.Text = My.Resources.resLanguageResource.ModeSpeed_RampAcceleration
            lblModeSpeed_Speed_RampSpeed_Start.Text = My.Resources.resLanguageResource.ModeSpeed_RampSpeedStart
            lblModeSpeed_Speed_RampSpeed_Stop.Text = My.Resources.resLanguageResource.ModeSpeed_RampSpeedStop
            'Button
            btnModeSpeed_RampTime_Use.Text = My.Resources.resLanguageResource.ModeSpeed_button_Use
            'Label
            lblModeSpeed_RampTimeTotal.Text = My.Resources.resLanguageResource.ModeSpeed_RampTimeRamp
            ' lblModeSpeed_RampTimeTotal reads ModeSpeed_RampTimeRamp, while the similarly named
            ' lblModeSpeed_Speed_RampTimeTotal above reads ModeSpeed_RampTimeTotal. Keep the two
            ' apart when editing.
            lblModeSpeed_RampTimeEvent.Text = My.Resources.resLanguageResource.ModeSpeed_RampTimeEvent
            lblModeSpeed_RampTimeActual.Text = My.Resources.resLanguageResource.ModeSpeed_RampTimeActual

            'Current DC
            'Label
            lblModeCurrentDC_Current.Text = My.Resources.resLanguageResource.ModeCurrentDC_Current
            ' Like DC signal, DC current has one quantity with one step and one range label.
            lblModeCurrentDCStep_Current.Text = My.Resources.resLanguageResource.ModeCurrentDC_Step
            lblModeCurrentDCRange_Current.Text = My.Resources.resLanguageResource.ModeCurrentDC_Range

            'Current
            lblModeCurrent_Frequency.Text = My.Resources.resLanguageResource.ModeCurrent_Frequency
            ' The current mode repeats the signal mode layout with ModeCurrent keys. This includes
            ' the pairing of High with Base and Low with Pulse for the key levels.
            lblModeCurrent_Amplitude.Text = My.Resources.resLanguageResource.ModeCurrent_Amplitude_0P
            lblModeCurrent_AmplitudeRMS.Text = My.Resources.resLanguageResource.ModeCurrent_Amplitude_RMS
            lblModeCurrent_SignalShape.Text = My.Resources.resLanguageResource.ModeCurrent_SignalShape
            lblModeCurrent_DCOffset.Text = My.Resources.resLanguageResource.ModeCurrent_DCOffset
            lblModeCurrent_KeyAngle.Text = My.Resources.resLanguageResource.ModeCurrent_KeyAngle
            lblModeCurrent_KeyPulseLength.Text = My.Resources.resLanguageResource.ModeCurrent_KeyPulseLength
            lblModeCurrent_Order.Text = My.Resources.resLanguageResource.ModeCurrent_Order
            lblModeCurrent_KeyLevelHigh.Text = My.Resources.resLanguageResource.ModeCurrent_KeyLevel_Base
            lblModeCurrent_KeyLevelLow.Text = My.Resources.resLanguageResource.ModeCurrent_KeyLevel_Pulse

            ' There are nine step labels, all from ModeCurrent_Step.
            lblModeCurrentStep_Frequency.Text = My.Resources.resLanguageResource.ModeCurrent_Step
            lblModeCurrentStep_Amplitude.Text = My.Resources.resLanguageResource.ModeCurrent_Step
            lblModeCurrentStep_AmplitudeRMS.Text = My.Resources.resLanguageResource.ModeCurrent_Step
            lblModeCurrentStep_DCOffset.Text = My.Resources.resLanguageResource.ModeCurrent_Step
            lblModeCurrentStep_KeyAngle.Text = My.Resources.resLanguageResource.ModeCurrent_Step
            lblModeCurrentStep_KeyPulseLength.Text = My.Resources.resLanguageResource.ModeCurrent_Step
            lblModeCurrentStep_Order.Text = My.Resources.resLanguageResource.ModeCurrent_Step
            lblModeCurrentStep_KeyLevelHigh.Text = My.Resources.resLanguageResource.ModeCurrent_Step
            lblModeCurrentStep_KeyLevelLow.Text = My.Resources.resLanguageResource.ModeCurrent_Step

            ' There are eight range labels, all from ModeCurrent_Range.
            lblModeCurrentRange_Frequency.Text = My.Resources.resLanguageResource.ModeCurrent_Range
            lblModeCurrentRange_Amplitude.Text = My.Resources.resLanguageResource.ModeCurrent_Range
            lblModeCurrentRange_DCOffset.Text = My.Resources.resLanguageResource.ModeCurrent_Range
            lblModeCurrentRange_KeyAngle.Text = My.Resources.resLanguageResource.ModeCurrent_Range
            lblModeCurrentRange_KeyPulseLength.Text = My.Resources.resLanguageResource.ModeCurrent_Range
            lblModeCurrentRange_Order.Text = My.Resources.resLanguageResource.ModeCurrent_Range
            lblModeCurrentRange_KeyLevelHigh.Text = My.Resources.resLanguageResource.ModeCurrent_Range
            lblModeCurrentRange_KeyLevelLow.Text = My.Resources.resLanguageResource.ModeCurrent_Range

            ' There are four output radio buttons. Only their captions change, and the selected
            ' output stays checked.
            rbtnModeCurrent_Current_DC.Text = My.Resources.resLanguageResource.ModeCurrent_Output_DC
            rbtnModeCurrent_Current_DC_AC.Text = My.Resources.resLanguageResource.ModeCurrent_Output_DC_AC
            rbtnModeCurrent_Current_DC_AC_KPPassive.Text = My.Resources.resLanguageResource.ModeCurrent_Output_DC_AC_KPPassive
            ' rbtnModeCurrent_Current_DC_AC_KP reads the KPActive key, although its control name
            ' has no Active suffix.
            rbtnModeCurrent_Current_DC_AC_KP.Text = My.Resources.resLanguageResource.ModeCurrent_Output_DC_AC_KPActive

            'RampSetup
            'Button
            btnRampSetup_Create.Text = My.Resources.resLanguageResource.ModeRampSetup_button_Create
            'Header
            'Label
            lblRampSetup_Sensor.Text = My.Resources.resLanguageResource.ModeRampSetup_Sensor
            ' These are the header labels of the ramp setup table: sensor, sensitivity, input and
            ' output type, frequency, voltage and value ranges, value limit, tolerance and
            ' inversion.
            lblRampSetup_Sensitivity.Text = My.Resources.resLanguageResource.ModeRampSetup_Sensitivity
            lblRampSetup_Input.Text = My.Resources.resLanguageResource.ModeRampSetup_Type_Input
            lblRampSetup_Output.Text = My.Resources.resLanguageResource.ModeRampSetup_Type_Output
            lblRampSetup_Frequency.Text = My.Resources.resLanguageResource.ModeRampSetup_Frequency
            lblRampSetup_Voltage.Text = My.Resources.resLanguageResource.ModeRampSetup_Range_Voltage
            lblRampSetup_Value.Text = My.Resources.resLanguageResource.ModeRampSetup_Range_Value
            lblRampSetup_ValueLimit.Text = My.Resources.resLanguageResource.ModeRampSetup_Limit_Value
            lblRampSetup_Tolerance.Text = My.Resources.resLanguageResource.ModeRampSetup_Tolerance
            lblRampSetup_Inversion.Text = My.Resources.resLanguageResource.ModeRampSetup_Inversion

            'Configuration
            'Label
            lblRampConfiguration_Mode.Text = My.Resources.resLanguageResource.RampSetup_Configuration_Mode
            'Radio button
            rbtnRampConfiguration_Mode_Cycle.Text = My.Resources.resLanguageResource.RampSetup_Configuration_Mode_Cycle
            ' The ramp mode radio buttons get new captions only. The chosen mode stays selected.
            rbtnRampConfiguration_Mode_NormalReverse.Text = My.Resources.resLanguageResource.RampSetup_Configuration_Mode_NormalReverse
            rbtnRampConfiguration_Mode_Basic.Text = My.Resources.resLanguageResource.RampSetup_Configuration_Mode_Basic
            rbtnRampConfiguration_Mode_Advanced.Text = My.Resources.resLanguageResource.RampSetup_Configuration_Mode_Advanced
            'Label
            lblRampConfiguration_DateTime.Text = My.Resources.resLanguageResource.RampSetup_Configuration_DateTime
            ' The date-time and description captions of the ramp configuration.
            lblRampConfiguration_Description.Text = My.Resources.resLanguageResource.RampSetup_Configuration_Description
            'Button
            btnRampConfiguration_StepUse.Text = My.Resources.resLanguageResource.RampSetup_Configuration_button_Use
            ' Insert and Delete, like the Use button above, read a RampSetup_Configuration_button
            ' key whose suffix matches the control name.
            btnRampConfiguration_StepInsert.Text = My.Resources.resLanguageResource.RampSetup_Configuration_button_Insert
            btnRampConfiguration_StepDelete.Text = My.Resources.resLanguageResource.RampSetup_Configuration_button_Delete
            btnRampConfiguration_RampClear.Text = My.Resources.resLanguageResource.RampSetup_Configuration_button_Clear
            ' Only the Start and Stop captions are rewritten. Their enabled state is not changed
            ' here.
            btnRampConfiguration_Start.Text = My.Resources.resLanguageResource.RampSetup_Configuration_button_Start
            btnRampConfiguration_Stop.Text = My.Resources.resLanguageResource.RampSetup_Configuration_button_Stop
            ' The RampOverview button reads the button_Trend key, so the control name and the key
            ' differ.
            btnRampConfiguration_RampOverview.Text = My.Resources.resLanguageResource.RampSetup_Configuration_button_Trend
            'Label
            lblRampConfiguration_StepTotal.Text = My.Resources.resLanguageResource.RampSetup_Configuration_StepTotal
            ' These are captions for the step count, the total time and the time per step.
            lblRampConfiguration_TimeTotal.Text = My.Resources.resLanguageResource.RampSetup_Configuration_TimeTotal
            lblRampConfiguration_TimeStep.Text = My.Resources.resLanguageResource.RampSetup_Configuration_TimeStep
            'Data table
            lblRampConfiguration_Position.Text = My.Resources.resLanguageResource.RampSetup_Configuration_Position

            'Signal overview
            'Label
            lblSignal_SignalShape.Text = My.Resources.resLanguageResource.ModeSignal_SignalShape
            ' The signal overview reuses the ModeSignal keys of the hardware signal page. A
            ' wording change there therefore also changes this page.
            lblSignal_Frequency.Text = My.Resources.resLanguageResource.ModeSignal_Frequency
            lblSignal_AmplitudeOP.Text = My.Resources.resLanguageResource.ModeSignal_Amplitude_0P
            ' AmplitudePP is the only label in this method that reads ModeSignal_Amplitude_PP.
            lblSignal_AmplitudePP.Text = My.Resources.resLanguageResource.ModeSignal_Amplitude_PP
            lblSignal_AmplitudeRMS.Text = My.Resources.resLanguageResource.ModeSignal_Amplitude_RMS
            lblSignal_DCOffset.Text = My.Resources.resLanguageResource.ModeSignal_DCOffset
            lblSignal_KeyAngle.Text = My.Resources.resLanguageResource.ModeSignal_KeyAngle
            lblSignal_KeyPulseLength.Text = My.Resources.resLanguageResource.ModeSignal_KeyPulseLength
            ' These labels use the same pairing of High with Base and Low with Pulse as the mode
            ' pages.
            lblSignal_KeyLevelHigh.Text = My.Resources.resLanguageResource.ModeSignal_KeyLevel_Base
            lblSignal_KeyLevelLow.Text = My.Resources.resLanguageResource.ModeSignal_KeyLevel_Pulse

            'Sensor
            'Button
            btnSensor_Save.Text = My.Resources.resLanguageResource.ModeSensor_button_Save
            ' The sensor page buttons each read their own ModeSensor_button key.
            btnSensor_Load.Text = My.Resources.resLanguageResource.ModeSensor_button_Load
            btnSensor_Edit.Text = My.Resources.resLanguageResource.ModeSensor_button_Edit
            btnSensor_Change.Text = My.Resources.resLanguageResource.ModeSensor_button_Change
            btnSensor_Insert.Text = My.Resources.resLanguageResource.ModeSensor_button_Insert
            btnSensor_Delete.Text = My.Resources.resLanguageResource.ModeSensor_button_Delete
            btnSensor_Clear.Text = My.Resources.resLanguageResource.ModeSensor_button_Clear
            btnSensor_Default.Text = My.Resources.resLanguageResource.ModeSensor_button_Default
            ' The columns are addressed by position 0 to 6, so the list view must have at least
            ' seven columns in this order. With fewer columns the lookup throws, and every control
            ' from here to the end stays untranslated.
            lstviewSensor.Columns.Item(0).Text = My.Resources.resLanguageResource.ModeSensor_table_ID
            lstviewSensor.Columns.Item(1).Text = My.Resources.resLanguageResource.ModeSensor_table_Active
            lstviewSensor.Columns.Item(2).Text = My.Resources.resLanguageResource.ModeSensor_table_Name
            lstviewSensor.Columns.Item(3).Text = My.Resources.resLanguageResource.ModeSensor_table_INType
            lstviewSensor.Columns.Item(4).Text = My.Resources.resLanguageResource.ModeSensor_table_Sensitivity
            lstviewSensor.Columns.Item(5).Text = My.Resources.resLanguageResource.ModeSensor_table_INUnit
            lstviewSensor.Columns.Item(6).Text = My.Resources.resLanguageResource.ModeSensor_table_OUTUnit

            ' The type list is rebuilt from scratch because its entries are translated texts. The
            ' position of an entry is its only stable meaning: 0 is vibration and 1 is
            ' displacement.
            With cboxRampSetup_Type
                ' Clearing drops the current choice, so after a language change the type is always
                ' back at the first entry whatever was chosen before.
                .Items.Clear()
                ' The two Add calls make sure index 0 exists before SelectedIndex = 0 below.
                ' Assigning 0 to an empty list would throw and end the run in the handler.
                .Items.Add(My.Resources.resLanguageResource.ModeRampSetup_Input_Vibration)
                .Items.Add(My.Resources.resLanguageResource.ModeRampSetup_Input_Displacement)
                ' Setting the index raises the combo box selection event, so any handler runs here
                ' in the middle of the translation.
                .SelectedIndex = 0
            End With

            'Vibration calculator
            btnVibrationCalculator_Convert.Text = My.Resources.resLanguageResource.ModeVibrationCalculator_Button_Convert
            'Label
            lblVibrationCalculator_Value_Metric.Text = My.Resources.resLanguageResource.ModeVibrationCalculator_Unit_Metric
            ' The metric and imperial captions of the vibration calculator.
            lblVibrationCalculator_Value_Imperial.Text = My.Resources.resLanguageResource.ModeVibrationCalculator_Unit_Imperial

            ' The measurement captions for displacement, velocity and acceleration.
            lblVibrationCalculator_Value_Displacement.Text = My.Resources.resLanguageResource.ModeVibrationCalculator_Measurement_Displacement
            lblVibrationCalculator_Value_Velocity.Text = My.Resources.resLanguageResource.ModeVibrationCalculator_Measurement_Velocity
            lblVibrationCalculator_Value_Acceleration.Text = My.Resources.resLanguageResource.ModeVibrationCalculator_Measurement_Acceleration
            ' The plain and the G acceleration labels deliberately show the same text, with the
            ' unit shown elsewhere to tell them apart.
            lblVibrationCalculator_Value_Acceleration_G.Text = My.Resources.resLanguageResource.ModeVibrationCalculator_Measurement_Acceleration

            ' The input captions: heading, unit, type, speed and value, each with its own key.
            lblVibrationCalculator_Input.Text = My.Resources.resLanguageResource.ModeVibrationCalculator_Input
            lblVibrationCalculator_Input_Unit.Text = My.Resources.resLanguageResource.ModeVibrationCalculator_Input_Unit
            lblVibrationCalculator_Input_Type.Text = My.Resources.resLanguageResource.ModeVibrationCalculator_Input_Type
            lblVibrationCalculator_Input_Speed.Text = My.Resources.resLanguageResource.ModeVibrationCalculator_Input_Speed
            lblVibrationCalculator_Input_Value.Text = My.Resources.resLanguageResource.ModeVibrationCalculator_Input_Value

            ' The output speed label reads ModeVibrationCalculator_Speed, not the Input_Speed key
            ' used for the input speed label.
            lblVibrationCalculator_Output_Speed.Text = My.Resources.resLanguageResource.ModeVibrationCalculator_Speed

            'Hardware
            'Label
            lblHardware_Firmware.Text = My.Resources.resLanguageResource.Hardware_Firmware
            ' These are the main window's hardware page labels. Their keys are separate from the
            ' Administration_Hardware ones, so the two pages are worded independently.
            lblHardware_SerialNumber.Text = My.Resources.resLanguageResource.Hardware_SerialNumber
            lblHardware_Calibration.Text = My.Resources.resLanguageResource.Hardware_Calibration
            lblHardware_UserFunction.Text = My.Resources.resLanguageResource.Hardware_UserFunction
            lblHardware_DefaultFunction.Text = My.Resources.resLanguageResource.Hardware_DefaultFunction
            lblHardware_Watchdog.Text = My.Resources.resLanguageResource.Hardware_WatchDog
            lblHardware_PeriodLimit.Text = My.Resources.resLanguageResource.Hardware_PeriodLimit
            lblHardware_RampTime.Text = My.Resources.resLanguageResource.Hardware_RampTime
            ' The linear and exponential ramp time radio buttons get new captions only. The chosen
            ' shape stays checked.
            rbtnHardware_RampTime_Linear.Text = My.Resources.resLanguageResource.Hardware_RampTime_Linear
            rbtnHardware_RampTime_Exponential.Text = My.Resources.resLanguageResource.Hardware_RampTime_Exponential

            ' The Active list is refilled from strText_True and strText_False set at the top.
            ' Index 0 always means true and 1 means false, independent of the language.
            With cboxSensor_Edit_Active
                ' BeginUpdate and EndUpdate hold back repainting while the items are swapped, so
                ' the list does not redraw after each change.
                .BeginUpdate()
                ' Clearing before adding keeps the list at exactly two entries. Without it, each
                ' language change would append another pair.
                .Items.Clear()
                ' Index 0 takes strText_True and index 1 takes strText_False. Both were read from
                ' the resources at the top of this method.
                .Items.Add(strText_True)
                .Items.Add(strText_False)
                .EndUpdate()
                ' The index is set after EndUpdate so the selection applies to the finished list.
                ' The box is then locked, so it only shows a value until editing enables it again.
                .SelectedIndex = 0
                ' Disabling the box after selecting leaves it showing index 0 while the user
                ' cannot change it.
                .Enabled = False
            End With

            ' These calls rebuild the calculator and vibration calculator choices in the new
            ' language. They must run before the info texts below, which read the selections these
            ' calls leave in place.
            prCalculatorInputOutput()
            ' The info texts come from arrCalculator. Column 0 holds the input text and output
            ' choices start at column 1, hence the +1. For example, input index 2 with output
            ' index 0 reads arrCalculator(2, 0) for the input and arrCalculator(2, 1) for the
            ' output. If either combo box has no selection its index is -1, so the lookup goes out
            ' of range and is reported by the handler below.
            prVibrationCalculatorCreate_Input()

            'Info text from help
            'Calculator
            'Input
            lblCalculatorInput_Info.Text = arrCalculator(cboxCalculatorInput.SelectedIndex, 0).sText
            'Output
            lblCalculatorOutput_Info.Text = arrCalculator(cboxCalculatorInput.SelectedIndex, cboxCalculatorOutput.SelectedIndex + 1).sText

		Catch ex As Exception
			' The error is reported and swallowed here, so the caller never learns that the
			' language switch was only partly applied.
			prError_Information()
            ' The location tag and the error text are passed as separate arguments. The message
            ' and the stack trace are joined directly, with no separator between them.
            prError_Message("modProcFunc - prLanguageChange", ex.Message & ex.StackTrace)
		End Try
	End Sub
End Module
