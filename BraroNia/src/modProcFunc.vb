Imports System.IO.Ports
Imports System.Threading
Imports System.Data.OleDb
Imports Microsoft.VisualBasic.FileIO


Partial Module modProcFunc
    Public Sub prAdministrator_EnableAll()
        'povoleni preklopeni do administratorskeho mood

        blnAdministratorMode = True
        ' DisableAll sets this back to 0.
        iHardwareStatus = 5

        ' Only "EN" and "CZ" are handled. Any other strLanguage leaves the status text unchanged
        ' and logs nothing.
        If strLanguage = "EN" Then frmMain.sbarStatusInfo_COMPort.Text = "Admin mode"
        If strLanguage = "CZ" Then frmMain.sbarStatusInfo_COMPort.Text = "Admin mód"
        ' Fixed display values. Nothing is read from the hardware here.
        frmMain.sbarStatusInfo_SerialNumber.Text = "99999999"
        frmMain.sbarStatusInfo_Firmware.Text = "99.99"

        ' Admin mode enables the inputs without an open COM port. prAdministrator_DisableAll
        ' disables them again.
        Call prInputEnable()

        If strLanguage = "EN" Then prLogging(fnDT() & " - administrator mode ... enable")
        If strLanguage = "CZ" Then prLogging(fnDT() & " - administratorsky mod ... povolen")
    End Sub
    Public Sub prAdministrator_DisableAll()
        'zakazani prekreopeni do administratorskeho mode

        blnAdministratorMode = False
        iHardwareStatus = 0

        frmMain.sbarStatusInfo_COMPort.Text = ""
        frmMain.sbarStatusInfo_SerialNumber.Text = ""
        frmMain.sbarStatusInfo_Firmware.Text = ""

        Call prInputDisable()

        If strLanguage = "EN" Then prLogging(fnDT() & " - administrator mode ... disable")
        If strLanguage = "CZ" Then prLogging(fnDT() & " - administratorsky mod ... zakazan")
    End Sub
    ''' <summary>
    ''' DoEvents runs repeatedly in short steps until iTime has passed, so the window stays
    ''' responsive. Pending events, including clicks that re-enter other handlers, are processed
    ''' during the wait.
    ''' </summary>
    Public Sub prSleep(iTime As Integer)
        'prechod na dalsi proceduru pri cekani aby se dalo na program kliknout a dal se normalni pristup - bez tohoto by program zamrznul
        Dim swWait As Stopwatch = Stopwatch.StartNew()
        Application.DoEvents()
        Do While swWait.ElapsedMilliseconds < iTime
            Thread.Sleep(1)
            Application.DoEvents()
        Loop
    End Sub
    Public Sub prInitialization()
        'inicializace programu pri startu
        'inicializuje promenne nebo importuje sensor soubor do programu

        Try

            ' Any exception in a later step jumps to the Catch and skips every remaining step, so
            ' the buttons and tabs keep whatever state they had reached.
            If strLanguage = "EN" Then prLogging(fnDT() & " - initialization - start")
            If strLanguage = "CZ" Then prLogging(fnDT() & " - inicializace - start")

            ' Every flag is reset here, so calling this a second time discards the current mode,
            ' ramp and change state.
            blnHardware_FirstConnection = True                                      'inicilizace promenne

            blnAdministratorMode = False                                            'inicilizace promenne - blokace administratorskeho mode
            blnUser_FirmwareUpdate = False                                          'inicilizace promenne - blokace user firmware update funkce
            blnErrorReporting = False                                               'inicilizace promenne - blokace reportovani o chybach
            blnUpdateAutomatic = False                                              'inicilizace promenne - blokace automatickeho update
            blnManualChange = False                                                 'inicilizace promenne - blokace manualni zmen hodnot  
            blnCOMPortOpen = False                                                  'inicilizace promenne - claim pripojeni k COM portu
            blnLibraryExist_ZIP = False                                             'inicilizace promenne - neexistuje knihovna pro praci se ZIP soubory
            blnLibraryExist_NET = False                                             'inicilizace promenne - neexistuje knihovna WinSCP

            blnChangeCalculator = False
            blnChangeCalculatorFrequency = False
            blnChangeSignal = False
            blnChangeSignalFrequency = False
            blnRampShow = False
            blnRampActive = False

            blnHardware_SpecialFunction = False                                     'inicilizace promenne - vypnuti specialni cinnost pri startu

            blnUser_FirmwareUpdate = False                                          'inicilizace promenne - vypnuti specialni cinnosti pri startu

            ' Switches match exactly and case-sensitively: "admin" or "/ADMIN" is ignored.
            ' Repeating a switch has no further effect.
            For Each strArg As String In strCommandLineArguments

                If strArg = "ADMIN" Then blnHardware_SpecialFunction = True         'inicilizace promenne - zapnuti specialni cinnosti pri startu
                If strArg = "USER_FW" Then blnUser_FirmwareUpdate = True
            Next
            blnFunctionEnable_IO_AC = True                                          'inicilizace promenne - enable function I/O A/C
            blnFunctionEnable_EE = True                                             'inicilizace promenne - enable function EEPROM
            blnFunctionEnable_US = True                                             'inicilizace promenne - enable function SUPPLY
            blnFunctionEnable_RE = True                                             'inicilizace promenne - enable function RESET
            blnFunctionEnable_SU = True                                             'inicilizace promenne - enable function FACTORY
            blnFunctionEnable_RA = True                                             'inicilizace promenne - iniciace promenne
            blnFunctionEnable_RU = True                                             'inicilizace promenne - iniciace promenne
            blnFunctionEnable_CA = True                                             'inicilizace promenne - iniciace promenne
            blnFunctionEnable_RC = True                                             'inicilizace promenne - iniciace promenne
            blnFunctionEnable_FR = True                                             'inicilizace promenne - iniciace promenne
            blnFunctionEnable_SS = True                                             'inicilizace promenne - iniciace promenne
            blnFunctionEnable_WD = True                                             'inicilizace promenne - iniciace promenne
            blnFunctionEnable_FW = True                                             'inicilizace promenne - iniciace promenne
            blnFunctionEnable_SP = True                                             'inicilizace promenne - iniciace promenne
            blnFunctionEnable_SR = True                                             'inicilizace promenne - iniciace promenne
            blnFunctionEnable_SR_Exp = True                                         'inicilizace promenne - iniciace promenne

            'schovani zalozek a tlacitek, ktere se nepouzivaji
            frmMain.tabHardwareMode.TabPages.Remove(frmMain.tabHardwareMode_SignalDC)
            frmMain.tabHardwareMode.TabPages.Remove(frmMain.tabRampSetup)
            frmMain.tabHardwareMode.TabPages.Remove(frmMain.tabRampOverview)
            btnRampConfiguration_RampOverview.Visible = False
            btnRampConfiguration_RampOverview.Enabled = False
            btnHardware_Firmware.Visible = False

            'overeni existence souboru Ionic.Zip.Reduced.dll ... pro posily po mailu
            If My.Computer.FileSystem.FileExists(cnstApplicationPath & "\Ionic.Zip.Reduced.dll") = True Then blnLibraryExist_ZIP = True
            'overeni zda existuje WinSCP.exe a WinSCPnet.dll 
            If My.Computer.FileSystem.FileExists(cnstApplicationPath & "\WinSCPnet.dll") = True And My.Computer.FileSystem.FileExists(cnstApplicationPath & "\WinSCP.exe") = True Then blnLibraryExist_NET = True

            Call prFormObjectSize() 'definovani kontrolnich objektu ve formulari

            Call prCalculatorInputOutput()
            Call prCalculatorCurrentDCUnit_Output()

            ' iFormSize must be set before prFormResize, which receives it.
            iFormSize = 1
            Call prFormCreate() 'vycisteni a nastaveni formulare, nastaveni handleru pro zadavana cisla
            Call prFormResize(iFormSize) 'nastavem velikost formulare

            Call prRamp_Prepare()
            Call prFormControl_Prepare()


            ' The saved sensor file is loaded only if the setting is non-zero, a file name is
            ' stored and that file exists. In the other three cases the built-in list is loaded
            ' and written to Configuration\default_sensor.fgs.
            If My.Settings.cnstApplication_Default_Sensor <> 0 Then 'nacte seznam senzoru ze souboru definovaneho v settings
                If My.Settings.cnstApplication_FileName_Sensor <> "" Then
                    If My.Computer.FileSystem.FileExists(My.Settings.cnstApplication_FileName_Sensor) Then
                        ' If the stored file exists but fails to load, the exception goes to the
                        ' Catch; this path never falls back to the default list.
                        Call prLoadXMLfile_Sensor(My.Settings.cnstApplication_FileName_Sensor)

                        If strLanguage = "EN" Then prLogging(fnDT() & " - sensor load automatic ... " & My.Settings.cnstApplication_FileName_Sensor)
                        If strLanguage = "CZ" Then prLogging(fnDT() & " - senzor automaticke nahrani ... " & My.Settings.cnstApplication_FileName_Sensor)

                        Call prSensor_ListView_Show()
                        Call prSensor_ComboBox_Show(My.Settings.cnstCalculatorInputSensor_Setting)
                    Else
                        Call prSensor_ImportDefaultList()
                        Call prSensor_ListView_Show()
                        Call prSensor_ComboBox_Show(My.Settings.cnstCalculatorInputSensor_Setting)
                        Call prSaveXMLfile_Sensor(cnstApplicationPath & "\Configuration\default_sensor.fgs")
                    End If
                Else
                    Call prSensor_ImportDefaultList()
                    Call prSensor_ListView_Show()
                    Call prSensor_ComboBox_Show(My.Settings.cnstCalculatorInputSensor_Setting)
                    Call prSaveXMLfile_Sensor(cnstApplicationPath & "\Configuration\default_sensor.fgs")
                End If
            Else
                Call prSensor_ImportDefaultList()
                Call prSensor_ListView_Show()
                Call prSensor_ComboBox_Show(My.Settings.cnstCalculatorInputSensor_Setting)
                Call prSaveXMLfile_Sensor(cnstApplicationPath & "\Configuration\default_sensor.fgs")
            End If

            ' The calculators are built from the saved input/output types before the range checks
            ' below read their values.
            Call prCalculatorCreate_Input(My.Settings.cnstCalculatorInputType_Setting) 'prepinam zobrazovanou kalkulacku
            Call prCalculatorCreate_Output(My.Settings.cnstCalculatorInputType_Setting, My.Settings.cnstCalculatorOutputType_Setting) 'prepinam zobrazovanou kalkulacku
            Call prCalculatorCurrentDCCreate_Unit(My.Settings.cnstCalculatorCurrentDCUnit_Setting)
            Call prVibrationCalculatorCreate_Input()

            Call prSetting_DefaultLoad_SW() 'na formAbout naplni hodnoty

            ' The language texts (strText_True/False among them) are set before the form
            ' controls take them; the sensor list, shown above without them, is shown again.
            Call prLanguage(strLanguage) 'nastaveni okna Settings po startu
            Call prSensor_ListView_Show()

            Call prFormControl_MySetting() 'nastaveni okna Settings po startu

            ' Run after the language and form setup, so that the special-function handling works
            ' on the finished form.
            Call prHardware_SpecialFunction(blnHardware_SpecialFunction)
            ' The ADMIN switch also turns on the user firmware function, even without USER_FW.
            Call prHardware_SpecialFunction_User_Firmware(blnUser_FirmwareUpdate Or blnHardware_SpecialFunction)
            Call prSpeed_RampTime_Exponential_Initialization()
            ' Each mode is checked once at startup, including the DC tabs removed above.
            Call frmMain.prValuesCheck_ModeSignal() 'overi zda vracene hodnoty z kalkulacky jsou v povolenem rozsahu
            Call frmMain.prValuesCheck_ModeCurrentDC() 'overi zda vracene hodnoty z kalkulacky jsou v povolenem rozsahu
            Call frmMain.prValuesCheck_ModeSignalDC() 'overi zda vracene hodnoty z kalkulacky jsou v povolenem rozsahu
            ' Ramp setup uses the same saved input/output types as the calculators, so both start
            ' consistent.
            Call prRampSetupCreate_Input(My.Settings.cnstCalculatorInputType_Setting)
            Call prRampSetupCreate_Output(My.Settings.cnstCalculatorInputType_Setting, My.Settings.cnstCalculatorOutputType_Setting)
            Call prRampSetupShow_UserConfiguration(My.Settings.cnstCalculatorInputType_Setting, My.Settings.cnstCalculatorOutputType_Setting)

            ' Inputs start disabled; prAdministrator_EnableAll is one path that enables them.
            Call prInputDisable()

            ' Acceleration limits are copied from settings once here, so later settings changes
            ' are not picked up until restart.
            iSpeedAccMin = My.Settings.cnstSpeedRampAcceleration_Min
            iSpeedAccMax = My.Settings.cnstSpeedRampAcceleration_Max

            pboxRampConfiguration_Mode_Cycle_A.Image = My.Resources.ramp_mode_cycle_A
            pboxRampConfiguration_Mode_Cycle_B.Image = My.Resources.ramp_mode_cycle_B
            pboxRampConfiguration_Mode_NormalReverse_A.Image = My.Resources.ramp_mode_normalreverse_A
            pboxRampConfiguration_Mode_NormalReverse_B.Image = My.Resources.ramp_mode_normalreverse_B

            txtHardwareMode = ""

            frmMain.tabHardwareMode.SelectedTab = frmMain.tabHardwareMode_Signal
            txtHardwareMode = "SIGNAL"

            ' Only the values 0 and 1 are handled. Advanced shows 5 ramp steps and Basic shows 3.
            ' Any other value leaves the radio buttons, blnRampAdvanced and
            ' iRampConfiguration_Step_MaxVisible untouched.
            Select Case My.Settings.cnstRampConfiguration_Mode_Advanced 'promenne jsou ulozeny ve Settings - naplnim ramp setup tool pro HW a po prepnuti rezimu by nastavoval parametry
                Case 1
                    rbtnRampConfiguration_Mode_Advanced.Checked = My.Settings.cnstRampConfiguration_Mode_Advanced
                    blnRampAdvanced = My.Settings.cnstRampConfiguration_Mode_Advanced
                    ' Upper limit on the number of ramp steps shown in advanced mode.
                    iRampConfiguration_Step_MaxVisible = 5

                Case 0
                    rbtnRampConfiguration_Mode_Basic.Checked = My.Settings.cnstRampConfiguration_Mode_Basic
                    blnRampAdvanced = My.Settings.cnstRampConfiguration_Mode_Advanced
                    ' Upper limit on the number of ramp steps shown in basic mode.
                    iRampConfiguration_Step_MaxVisible = 3

            End Select

            lblConfiguration_FolderConfiguration_Value.Text = cnstApplicationPath & "\Configuration" 'zobrazeni cesty k adresari s konfiguracnimi soubory
            lblConfiguration_FolderLog_Value.Text = cnstApplicationPath & "\Log" 'zobrazeni cesty k adresari s konfiguracnimi soubory
            ' Shows the stored settings as they are. The sensor file load above relies on the same
            ' cnstApplication_Default_Sensor value.
            chkboxConfiguration_DefaultFileConfiguration.Checked = My.Settings.cnstApplication_Default_Configuration 'nastaveni chkboxu v zavislosti na nastaveni ze setting
            chkboxConfiguration_DefaultFileSensor.Checked = My.Settings.cnstApplication_Default_Sensor 'nastaveni chkboxu v zavislosti na nastaveni ze setting
            lblConfiguration_DefaultFileConfiguration_Value.Text = My.Settings.cnstApplication_FileName_Configuration 'zobrazeni poslednich vybranych konfiguracnich a senzor souboru pro moznost vycisteni
            lblConfiguration_DefaultFileSensor_Value.Text = My.Settings.cnstApplication_FileName_Sensor 'zobrazeni poslednich vybranych konfiguracnich a senzor souboru pro moznost vycisteni

            frmMain.niNotifyIcon.Text = My.Settings.cnstApplicationName 'text ikony v tray

            'nastaveni promennych v context menu a jejich prirazeni k radkum v gridu
            frmMain.mnuMenuContext_RampOverview.Visible = False
            frmMain.mnuMenuContext_RampSetup.Visible = False
            'schovani siloveho napeti
            lblModeSignalRange_AmplitudeRMS.Visible = False
            cboxModeSignalRange_AmplitudeRMS.Visible = False
            'nastaveni enable buttonu okna Home

            'tab HOME
            'COMport
            btnCOMPort_Open.Enabled = False
            btnCOMPort_Close.Enabled = False
            btnCOMPort_Scan.Enabled = True
            'Device
            btnHardware_Firmware.Enabled = False
            'serial number
            btnAdministration_SerialNumber.Enabled = False
            'calibration values
            btnAdministration_FactoryReset.Enabled = False
            btnAdministration_Calibration.Enabled = False
            btnAdministration_Calibration_Reset.Enabled = False
            btnAdministration_Command.Enabled = False
            btnAdministration_Firmware.Enabled = False
            'load default settings
            frmMain.mnuMenu_Setting_DefaultSettingHW.Enabled = False

            If strLanguage = "EN" Then prLogging(fnDT() & " - initialization - finish")
            If strLanguage = "CZ" Then prLogging(fnDT() & " - inicializace - konec")

        Catch ex As Exception
            ' Errors are reported through the message routine rather than rethrown, so the program
            ' keeps running with a partly initialized form.
            Call prError_Information()
            Call prError_Message("modProcFunc - prInitialization", ex.Message & ex.StackTrace)
        End Try
    End Sub

#Region "HardwareTasks"
#End Region
#Region "Calculator"




#End Region
#Region "SpecialFunctions"

#End Region
#Region "CMD"
#End Region
End Module
