' Drives the main window's input controls and exchanges commands with the generator over
' frmMain.COMPort. The enable and disable routines set control state from the shared selectors
' iModeSpeed_Type, iModeCurrent_Type and genSignalSignalShape, while prInput_COMPort switches only
' the commands that need the serial link. Each hardware read routine follows the same sequence:
' clear both port buffers, send a two-character command through prSendData, block on ReadLine,
' strip the "FG setting:" prefix from the shared strDataReceive, then store the parsed parts in
' module-level variables. Option Compare Text makes every InStr here that has no explicit compare
' argument case-insensitive, while the StrComp calls pass CompareMethod.Binary and stay
' case-sensitive. A diacritic-stripping helper and an OS report routine stand apart from this
' state.
Option Compare Text

Partial Module modProcFunc
    ''' <summary>
    ''' Re-enables inputs after a disabled period. Controls that depend on the selected speed or
    ''' current type are switched per type rather than all at once. prInputDisable turns off the
    ''' Range combo boxes and the AmplitudeRMS value and step boxes, but this routine does not touch
    ''' them, so they keep whatever state they had.
    ''' </summary>
    Public Sub prInputEnable()

        'generator
        'SIGNAL
        'ModeSignal
        cboxModeSignal_SignalShape.Enabled = True
        numModeSignal_Frequency.Enabled = True
        numModeSignal_Amplitude.Enabled = True
        numModeSignal_DCOffset.Enabled = True
        numModeSignal_KeyAngle.Enabled = True
        numModeSignal_KeyPulseLength.Enabled = True
        numModeSignal_Order.Enabled = True
        numModeSignal_KeyLevelHigh.Enabled = True
        numModeSignal_KeyLevelLow.Enabled = True
        'ModeSignalStep
        cboxModeSignalStep_Frequency.Enabled = True
        cboxModeSignalStep_Amplitude.Enabled = True
        cboxModeSignalStep_DCOffset.Enabled = True
        cboxModeSignalStep_KeyAngle.Enabled = True
        cboxModeSignalStep_KeyPulseLength.Enabled = True
        cboxModeSignalStep_Order.Enabled = True
        cboxModeSignalStep_KeyLevelHigh.Enabled = True
        cboxModeSignalStep_KeyLevelLow.Enabled = True
        'ModeSignalDC
        numModeSignalDC_DCOffset.Enabled = True
        'ModeSignalDCStep
        cboxModeSignalDCStep_DCOffset.Enabled = True
        'SPEED
        'ModeSpeed
        numModeSpeed_Speed_RampTimeTotal.Enabled = True
        numModeSpeed_Speed_RampAcceleration.Enabled = True
        numModeSpeed_Speed_RampSpeed_Start.Enabled = True
        numModeSpeed_Speed_RampSpeed_Stop.Enabled = True
        rbtnModeSpeed_Frequency.Enabled = True
        rbtnModeSpeed_SpeedTeeth.Enabled = True
        btnModeSpeed_RampTime_Use.Enabled = True
        ' Type 0 enables the frequency value and step box and disables speed and teeth; type 1
        ' does the reverse. Any other value matches neither case and leaves these six controls as
        ' they were.
        Select Case iModeSpeed_Type
            Case 0
                numModeSpeed_Frequency.Enabled = True
                numModeSpeed_Speed.Enabled = False
                numModeSpeed_Teeth.Enabled = False
                'ModeSpeedStep
                cboxModeSpeedStep_Frequency.Enabled = True
                cboxModeSpeedStep_Speed.Enabled = False
                cboxModeSpeedStep_Teeth.Enabled = False
            Case 1
                numModeSpeed_Frequency.Enabled = False
                numModeSpeed_Speed.Enabled = True
                numModeSpeed_Teeth.Enabled = True
                'ModeSpeedStep
                cboxModeSpeedStep_Frequency.Enabled = False
                cboxModeSpeedStep_Speed.Enabled = True
                cboxModeSpeedStep_Teeth.Enabled = True
        End Select
        'ModeCurrentDC
        numModeCurrentDC_Current.Enabled = True
        'ModeCurrentDCStep
        cboxModeCurrentDCStep_Current.Enabled = True
        'CURRENT
        'ModeCurrent
        rbtnModeCurrent_Current_DC.Enabled = True
        rbtnModeCurrent_Current_DC_AC.Enabled = True
        rbtnModeCurrent_Current_DC_AC_KPPassive.Enabled = True
        rbtnModeCurrent_Current_DC_AC_KP.Enabled = True
        ' Each higher current type enables a superset of the one before. Type 0 allows only the DC
        ' offset, 1 adds signal shape, frequency and amplitude, 2 adds key angle, pulse length and
        ' order, and 3 adds the two key levels. Value boxes and their step boxes follow the same
        ' pattern. Values outside 0 to 3 leave all seventeen controls unchanged.
        Select Case iModeCurrent_Type
            Case 0
                cboxModeCurrent_SignalShape.Enabled = False
                numModeCurrent_Frequency.Enabled = False
                numModeCurrent_Amplitude.Enabled = False
                numModeCurrent_DCOffset.Enabled = True
                numModeCurrent_KeyAngle.Enabled = False
                numModeCurrent_KeyPulseLength.Enabled = False
                numModeCurrent_Order.Enabled = False
                numModeCurrent_KeyLevelLow.Enabled = False
                numModeCurrent_KeyLevelHigh.Enabled = False
                'ModeCurrentStep
                cboxModeCurrentStep_Frequency.Enabled = False
                cboxModeCurrentStep_Amplitude.Enabled = False
                cboxModeCurrentStep_DCOffset.Enabled = True
                cboxModeCurrentStep_KeyAngle.Enabled = False
                cboxModeCurrentStep_KeyPulseLength.Enabled = False
                cboxModeCurrentStep_Order.Enabled = False
                cboxModeCurrentStep_KeyLevelLow.Enabled = False
                cboxModeCurrentStep_KeyLevelHigh.Enabled = False
            Case 1
                cboxModeCurrent_SignalShape.Enabled = True
                numModeCurrent_Frequency.Enabled = True
                numModeCurrent_Amplitude.Enabled = True
                numModeCurrent_DCOffset.Enabled = True
                numModeCurrent_KeyAngle.Enabled = False
                numModeCurrent_KeyPulseLength.Enabled = False
                numModeCurrent_Order.Enabled = False
                numModeCurrent_KeyLevelLow.Enabled = False
                numModeCurrent_KeyLevelHigh.Enabled = False
                'ModeCurrentStep
                cboxModeCurrentStep_Frequency.Enabled = True
                cboxModeCurrentStep_Amplitude.Enabled = True
                cboxModeCurrentStep_DCOffset.Enabled = True
                cboxModeCurrentStep_KeyAngle.Enabled = False
                cboxModeCurrentStep_KeyPulseLength.Enabled = False
                cboxModeCurrentStep_Order.Enabled = False
                cboxModeCurrentStep_KeyLevelLow.Enabled = False
                cboxModeCurrentStep_KeyLevelHigh.Enabled = False
            Case 2
                cboxModeCurrent_SignalShape.Enabled = True
                numModeCurrent_Frequency.Enabled = True
                numModeCurrent_Amplitude.Enabled = True
                numModeCurrent_DCOffset.Enabled = True
                numModeCurrent_KeyAngle.Enabled = True
                numModeCurrent_KeyPulseLength.Enabled = True
                numModeCurrent_Order.Enabled = True
                numModeCurrent_KeyLevelLow.Enabled = False
                numModeCurrent_KeyLevelHigh.Enabled = False
                'ModeCurrentStep
                cboxModeCurrentStep_Frequency.Enabled = True
                cboxModeCurrentStep_Amplitude.Enabled = True
                cboxModeCurrentStep_DCOffset.Enabled = True
                cboxModeCurrentStep_KeyAngle.Enabled = True
                cboxModeCurrentStep_KeyPulseLength.Enabled = True
                cboxModeCurrentStep_Order.Enabled = True
                cboxModeCurrentStep_KeyLevelLow.Enabled = False
                cboxModeCurrentStep_KeyLevelHigh.Enabled = False
            Case 3
                cboxModeCurrent_SignalShape.Enabled = True
                numModeCurrent_Frequency.Enabled = True
                numModeCurrent_Amplitude.Enabled = True
                numModeCurrent_DCOffset.Enabled = True
                numModeCurrent_KeyAngle.Enabled = True
                numModeCurrent_KeyPulseLength.Enabled = True
                numModeCurrent_Order.Enabled = True
                numModeCurrent_KeyLevelLow.Enabled = True
                numModeCurrent_KeyLevelHigh.Enabled = True
                'ModeCurrentStep
                cboxModeCurrentStep_Frequency.Enabled = True
                cboxModeCurrentStep_Amplitude.Enabled = True
                cboxModeCurrentStep_DCOffset.Enabled = True
                cboxModeCurrentStep_KeyAngle.Enabled = True
                cboxModeCurrentStep_KeyPulseLength.Enabled = True
                cboxModeCurrentStep_Order.Enabled = True
                cboxModeCurrentStep_KeyLevelLow.Enabled = True
                cboxModeCurrentStep_KeyLevelHigh.Enabled = True
        End Select
        'SENSORS
        '(sensors buttons)
        btnSensor_Save.Enabled = True
        btnSensor_Load.Enabled = True
        ' Edit, Change and Delete start disabled. prInputDisable gives the sensor buttons exactly
        ' the same state, so switching inputs on or off never changes them.
        btnSensor_Edit.Enabled = False
        btnSensor_Change.Enabled = False
        btnSensor_Insert.Enabled = True
        btnSensor_Delete.Enabled = False
        btnSensor_Clear.Enabled = True
        btnSensor_Default.Enabled = True
        'CONFIGURATION
        '(ramp configuration buttons)
        btnRampConfiguration_Start.Enabled = True
        btnRampConfiguration_Stop.Enabled = False
        btnRampConfiguration_StepUse.Enabled = True
        btnRampConfiguration_StepInsert.Enabled = True
        btnRampConfiguration_StepDelete.Enabled = True
        'CALCULATOR
        'gboxCalculator
        If StrComp(genSignalSignalShape, My.Settings.cnstSignalShape_Sine, CompareMethod.Binary) = 0 Then
            gboxCalculator.Enabled = True
            lblModeSignal_AmplitudeRMS.Visible = True
            numModeSignal_AmplitudeRMS.Visible = True
            lblModeSignalUnit_AmplitudeRMS.Visible = True
        Else
            gboxCalculator.Enabled = False
            lblModeSignal_AmplitudeRMS.Visible = False
            numModeSignal_AmplitudeRMS.Visible = False
            lblModeSignalUnit_AmplitudeRMS.Visible = False
        End If
        'HARDWARE
        'gboxModeHardware
        numHardware_RampTime.Enabled = True
        numHardware_PeriodLimit.Enabled = True
        numHardware_WatchDog.Enabled = True
        rbtnHardware_RampTime_Linear.Enabled = True
        rbtnHardware_RampTime_Exponential.Enabled = True
        'ADMINISTRATION
        'gboxAdministration
        btnAdministration_SerialNumber.Enabled = True
        btnAdministration_FactoryReset.Enabled = True
        btnAdministration_Calibration.Enabled = True
        btnAdministration_Calibration_Reset.Enabled = True
        btnAdministration_UserFunction.Enabled = True
        ' This Firmware button stays disabled in both the enable and the disable routine.
        ' prInput_COMPort switches btnHardware_Firmware, which is a separate control.
        btnAdministration_Firmware.Enabled = False
        btnAdministration_Command.Enabled = True

    End Sub
    ''' <summary>
    ''' Turns off the generator value, step and range boxes, the mode radio buttons, and the ramp
    ''' configuration, hardware and administration controls. Sensor buttons get the same state as in
    ''' prInputEnable, so they stay usable.
    ''' </summary>
    Public Sub prInputDisable()

        'generator
        'SIGNAL
        'ModeSignal
        cboxModeSignal_SignalShape.Enabled = False
        numModeSignal_Frequency.Enabled = False
        numModeSignal_Amplitude.Enabled = False
        numModeSignal_AmplitudeRMS.Enabled = False
        numModeSignal_DCOffset.Enabled = False
        numModeSignal_KeyAngle.Enabled = False
        numModeSignal_KeyPulseLength.Enabled = False
        numModeSignal_Order.Enabled = False
        numModeSignal_KeyLevelHigh.Enabled = False
        numModeSignal_KeyLevelLow.Enabled = False
        'ModeSignalStep
        cboxModeSignalStep_Frequency.Enabled = False
        cboxModeSignalStep_Amplitude.Enabled = False
        cboxModeSignalStep_AmplitudeRMS.Enabled = False
        cboxModeSignalStep_DCOffset.Enabled = False
        cboxModeSignalStep_KeyAngle.Enabled = False
        cboxModeSignalStep_KeyPulseLength.Enabled = False
        cboxModeSignalStep_Order.Enabled = False
        cboxModeSignalStep_KeyLevelHigh.Enabled = False
        cboxModeSignalStep_KeyLevelLow.Enabled = False
        'ModeSignalRange
        cboxModeSignalRange_Frequency.Enabled = False
        cboxModeSignalRange_Amplitude.Enabled = False
        cboxModeSignalRange_AmplitudeRMS.Enabled = False
        cboxModeSignalRange_DCOffset.Enabled = False
        cboxModeSignalRange_KeyAngle.Enabled = False
        cboxModeSignalRange_KeyPulseLength.Enabled = False
        cboxModeSignalRange_Order.Enabled = False
        cboxModeSignalRange_KeyLevelHigh.Enabled = False
        cboxModeSignalRange_KeyLevelLow.Enabled = False
        'CALCULATOR
        'gboxCalculator
        If StrComp(genSignalSignalShape, My.Settings.cnstSignalShape_Sine, CompareMethod.Binary) = 0 Then
            gboxCalculator.Enabled = True
            lblModeSignal_AmplitudeRMS.Visible = True
            numModeSignal_AmplitudeRMS.Visible = True
            lblModeSignalUnit_AmplitudeRMS.Visible = True
        Else
            gboxCalculator.Enabled = False
            lblModeSignal_AmplitudeRMS.Visible = False
            numModeSignal_AmplitudeRMS.Visible = False
            lblModeSignalUnit_AmplitudeRMS.Visible = False
        End If
        'ModeSignalDC
        numModeSignalDC_DCOffset.Enabled = False
        cboxModeSignalDCStep_DCOffset.Enabled = False
        cboxModeSignalDCRange_DCOffset.Enabled = False
        'SPEED
        'ModeSpeed
        numModeSpeed_Frequency.Enabled = False
        numModeSpeed_Speed.Enabled = False
        numModeSpeed_Teeth.Enabled = False
        numModeSpeed_Speed_RampTimeTotal.Enabled = False
        numModeSpeed_Speed_RampAcceleration.Enabled = False
        numModeSpeed_Speed_RampSpeed_Start.Enabled = False
        numModeSpeed_Speed_RampSpeed_Stop.Enabled = False
        'ModeSpeedStep
        cboxModeSpeedStep_Frequency.Enabled = False
        cboxModeSpeedStep_Speed.Enabled = False
        cboxModeSpeedStep_Teeth.Enabled = False
        'ModeSpeedRange
        cboxModeSpeedRange_Frequency.Enabled = False
        cboxModeSpeedRange_Speed.Enabled = False
        cboxModeSpeedRange_Teeth.Enabled = False
        rbtnModeSpeed_Frequency.Enabled = False
        rbtnModeSpeed_SpeedTeeth.Enabled = False
        btnModeSpeed_RampTime_Use.Enabled = False
        'ModeCurrentDC
        numModeCurrentDC_Current.Enabled = False
        'ModeCurrentDCStep
        cboxModeCurrentDCStep_Current.Enabled = False
        'ModeCurrentDCRange
        cboxModeCurrentDCRange_Current.Enabled = False
        'CURRENT
        'ModeCurrent
        cboxModeCurrent_SignalShape.Enabled = False
        numModeCurrent_Frequency.Enabled = False
        numModeCurrent_Amplitude.Enabled = False
        numModeCurrent_AmplitudeRMS.Enabled = False
        numModeCurrent_DCOffset.Enabled = False
        numModeCurrent_KeyAngle.Enabled = False
        numModeCurrent_KeyPulseLength.Enabled = False
        numModeCurrent_Order.Enabled = False
        numModeCurrent_KeyLevelHigh.Enabled = False
        numModeCurrent_KeyLevelLow.Enabled = False
        'ModeCurrentStep
        cboxModeCurrentStep_Frequency.Enabled = False
        cboxModeCurrentStep_Amplitude.Enabled = False
        cboxModeCurrentStep_AmplitudeRMS.Enabled = False
        cboxModeCurrentStep_DCOffset.Enabled = False
        cboxModeCurrentStep_KeyAngle.Enabled = False
        cboxModeCurrentStep_KeyPulseLength.Enabled = False
        cboxModeCurrentStep_Order.Enabled = False
        cboxModeCurrentStep_KeyLevelHigh.Enabled = False
        cboxModeCurrentStep_KeyLevelLow.Enabled = False
        'ModeCurrentRange
        cboxModeCurrentRange_Frequency.Enabled = False
        cboxModeCurrentRange_Amplitude.Enabled = False
        cboxModeCurrentRange_AmplitudeRMS.Enabled = False
        cboxModeCurrentRange_DCOffset.Enabled = False
        cboxModeCurrentRange_KeyAngle.Enabled = False
        cboxModeCurrentRange_KeyPulseLength.Enabled = False
        cboxModeCurrentRange_Order.Enabled = False
        cboxModeCurrentRange_KeyLevelHigh.Enabled = False
        cboxModeCurrentRange_KeyLevelLow.Enabled = False
        rbtnModeCurrent_Current_DC.Enabled = False
        rbtnModeCurrent_Current_DC_AC.Enabled = False
        rbtnModeCurrent_Current_DC_AC_KPPassive.Enabled = False
        rbtnModeCurrent_Current_DC_AC_KP.Enabled = False
        'SENSORS
        '(sensors buttons)
        btnSensor_Save.Enabled = True
        btnSensor_Load.Enabled = True
        btnSensor_Edit.Enabled = False
        btnSensor_Change.Enabled = False
        btnSensor_Insert.Enabled = True
        btnSensor_Delete.Enabled = False
        btnSensor_Clear.Enabled = True
        btnSensor_Default.Enabled = True
        'CONFIGURATION
        '(ramp configuration buttons)
        btnRampConfiguration_Start.Enabled = False
        btnRampConfiguration_Stop.Enabled = False
        btnRampConfiguration_StepUse.Enabled = False
        btnRampConfiguration_StepInsert.Enabled = False
        btnRampConfiguration_StepDelete.Enabled = False
        'HARDWARE
        'gboxModeHardware
        numHardware_RampTime.Enabled = False
        numHardware_PeriodLimit.Enabled = False
        numHardware_WatchDog.Enabled = False
        rbtnHardware_RampTime_Linear.Enabled = False
        rbtnHardware_RampTime_Exponential.Enabled = False
        'ADMINISTRATION
        'gboxAdministration
        btnAdministration_SerialNumber.Enabled = False
        btnAdministration_FactoryReset.Enabled = False
        btnAdministration_Calibration.Enabled = False
        btnAdministration_Calibration_Reset.Enabled = False
        btnAdministration_UserFunction.Enabled = False
        btnAdministration_Firmware.Enabled = False
        btnAdministration_Command.Enabled = False
    End Sub
    ''' <summary>
    ''' Sets all commands that need a live serial link, including the menu item on frmMain, to the
    ''' same flag in one call. btnAdministration_UserFunction is not part of this set.
    ''' </summary>
    Public Sub prInput_COMPort(ByVal bFunctionEnable As Boolean)
        btnHardware_Firmware.Enabled = bFunctionEnable
        btnAdministration_SerialNumber.Enabled = bFunctionEnable
        btnAdministration_FactoryReset.Enabled = bFunctionEnable
        btnAdministration_Calibration.Enabled = bFunctionEnable
        btnAdministration_Calibration_Reset.Enabled = bFunctionEnable
        btnAdministration_Command.Enabled = bFunctionEnable
        'Menu
        frmMain.mnuMenu_Setting_DefaultSettingHW.Enabled = bFunctionEnable
    End Sub
    ''' <summary>
    ''' Shows the calculator's frequency output, label, unit and step selector as one group.
    ''' prCalculatorFrequency_Hide reverses it over the same five controls.
    ''' </summary>
    Public Sub prCalculatorFrequency_Show()
        numCalculatorOutput_Frequency.Visible = True
        lblCalculatorOutput_Frequency.Visible = True
        lblCalculatorOutputUnit_Frequency.Visible = True
        cboxCalculatorStep_Frequency.Visible = True
        lblCalculatorStep_Frequency.Visible = True
    End Sub
    Public Sub prCalculatorFrequency_Hide()
        numCalculatorOutput_Frequency.Visible = False
        lblCalculatorOutput_Frequency.Visible = False
        lblCalculatorOutputUnit_Frequency.Visible = False
        cboxCalculatorStep_Frequency.Visible = False
        lblCalculatorStep_Frequency.Visible = False
    End Sub
    ''' <summary>
    ''' Only the ramp setup frequency box is involved; prRampSetupFrequency_Hide below is its
    ''' counterpart.
    ''' </summary>
    Public Sub prRampSetupFrequency_Show()
        numRampSetup_Frequency.Visible = True
    End Sub
    Public Sub prRampSetupFrequency_Hide()
        numRampSetup_Frequency.Visible = False
    End Sub
    ''' <summary>
    ''' Replaces accented letters with plain letters, one position at a time. Each match swaps one
    ''' character for one character, so the result always has the same length as the input.
    ''' </summary>
    Public Function fnDiacriticRemove(ByVal sText As String) As String
        'diacritic removal
        'Cislo argumentu Funkce =1 Text obsahujici diakritiku
        'Cislo argument FunkceArg =2 Text bez diakritiky
        Dim iString1 As Integer
        Dim sChar As String
        Dim iString As Integer
        ' The two strings line up by position: the letter at index n of sSimbol maps to index n of
        ' sMaping, with 34 upper case entries followed by 34 lower case ones. Ü appears twice in
        ' the upper case part; InStr finds the first one, and both map to U.
        Dim sSimbol As String = "ÀÁÂÃÄČĎĚÈÉÊËÌÍÎĹŇÑÒÓÔÕÖŘŠŤÜŮÙÚÛÜÝŽàáâãäčďěèéêëìíîïĺňñòóôõöřšťůùúûüýž"
        Dim sMaping As String = "AAAAACDEEEEEIIILNNOOOOORSTUUUUUUYZaaaaacdeeeeeiiiilnnooooorstuuuuuyz"
        ' The result starts as a copy of the input, and the Mid statement below overwrites single
        ' characters inside it. Empty or all-blank text is returned unchanged.
        fnDiacriticRemove = sText
        If Len(Trim(sText)) > 0 Then
            ' The loop stops at the end of the right-trimmed text. Trailing spaces never appear in
            ' sSimbol, so skipping them changes nothing.
            For iString = 1 To Len(RTrim(sText))
                sChar = Mid(sText, iString, 1)
                ' Binary comparison keeps case. Under Option Compare Text, a lowercase č would
                ' match the Č entry first and come out as C. Example: for "Čas", Č is at position
                ' 6 of sSimbol, and position 6 of sMaping is C, giving "Cas".
                iString1 = InStr(sSimbol, sChar, CompareMethod.Binary)
                If iString1 > 0 Then Mid(fnDiacriticRemove, iString, 1) = Mid(sMaping, iString1, 1)
            Next iString
        End If
    End Function
#Disable Warning IDE1006 ' Naming Styles
    ''' <summary>
    ''' Shows operating system and runtime details in three modal message boxes, in this order: the
    ''' runtime system version, the Environment.Version major and minor numbers separated by a tab,
    ''' then the collected report. It returns False in every case.
    ''' </summary>
    Public Function fnWindowsOSCheck() As Boolean
#Enable Warning IDE1006 ' Naming Styles
        Dim fnReturn As Boolean = False
        Dim strMsg As String = ""
        ' Each report line is a label, two tabs and a value, ended by vbNewLine.
        strMsg = strMsg & "OS Full Name" & vbTab & vbTab & My.Computer.Info.OSFullName & vbNewLine
        strMsg = strMsg & "OS Platform" & vbTab & vbTab & My.Computer.Info.OSPlatform.ToString & vbNewLine
        strMsg = strMsg & "OS version - version" & vbTab & vbTab & Environment.OSVersion.Version.ToString & vbNewLine
        strMsg = strMsg & "OS version - version major" & vbTab & vbTab & Environment.OSVersion.Version.Major.ToString & vbNewLine
        strMsg = strMsg & "OS version - version minor" & vbTab & vbTab & Environment.OSVersion.Version.Minor.ToString & vbNewLine
        strMsg = strMsg & "OS version - version build" & vbTab & vbTab & Environment.OSVersion.Version.Build.ToString & vbNewLine
        strMsg = strMsg & "OS version - version revision" & vbTab & vbTab & Environment.OSVersion.Version.Revision.ToString & vbNewLine
        strMsg = strMsg & "OS version - servicepack" & vbTab & vbTab & Environment.OSVersion.ServicePack.ToString & vbNewLine

        MsgBox(System.Runtime.InteropServices.RuntimeEnvironment.GetSystemVersion)
        MsgBox(System.Environment.Version.Major & vbTab & System.Environment.Version.Minor)
        MsgBox(strMsg)

        Return fnReturn
    End Function
    ''' <summary>
    ''' Asks the device for its firmware version and serial number, then stores both in the module
    ''' variables and shows them in the status bar of frmMain.
    ''' </summary>
    Public Sub prHardware_Firmware_SerialNumber_Read()
        Dim stringToSend As String

        ' Clearing both buffers first stops bytes left over from an earlier exchange from being
        ' read as the reply to this command.
        frmMain.COMPort.DiscardInBuffer()
        frmMain.COMPort.DiscardOutBuffer()
        '-- SENDING
        stringToSend = "??"
        prSendData(stringToSend)
        '-- RECEIVING
        strDataReceive = frmMain.COMPort.ReadLine()
        ' The routine uses the second line of the reply; the first is overwritten unread. ReadLine
        ' blocks until a newline arrives, or until the port's read timeout throws.
        strDataReceive = frmMain.COMPort.ReadLine()
        '
        strDataReceive = strDataReceive.Replace("FG setting:", "").Trim
        '
        txtHardware_Firmware = Mid(strDataReceive, InStr(strDataReceive, "(") + 1, InStr(strDataReceive, ")") - InStr(strDataReceive, "(") - 1)
        ' The firmware text is taken from between the first ( and the first ). Example: in A(ver.
        ' 2.1)B, ( is at 2 and ) is at 11, so Mid starts at 3 with length 8 and gives "ver. 2.1",
        ' which this line turns into "2.1". If neither bracket is present, the length is -1 and
        ' Mid throws.
        txtHardware_Firmware = txtHardware_Firmware.Replace("ver.", "").Trim
        '
        txtHardware_SerialNumber = Mid(strDataReceive, InStr(strDataReceive, "<") + 1, InStr(strDataReceive, ">") - InStr(strDataReceive, "<") - 1)
        ' The serial number is cut the same way from between < and >, and then the "S.No.:" label
        ' is removed.
        txtHardware_SerialNumber = txtHardware_SerialNumber.Replace("S.No.:", "").Trim
        '
        frmMain.sbarStatusInfo_Firmware.Text = txtHardware_Firmware
        frmMain.sbarStatusInfo_SerialNumber.Text = txtHardware_SerialNumber
        '
        frmMain.COMPort.DiscardInBuffer()
        ' The closing discard drops any further reply bytes, so the next command starts with empty
        ' buffers.
        frmMain.COMPort.DiscardOutBuffer()

    End Sub
    ''' <summary>
    ''' Sends RE and stores the whole reply line, minus the "FG setting:" prefix, in
    ''' txtHardware_DefaultFunction without further parsing.
    ''' </summary>
    Public Sub prHardware_DefaultFunction_Read()
        Dim stringToSend As String

        frmMain.COMPort.DiscardInBuffer()
        frmMain.COMPort.DiscardOutBuffer()
        '-- SENDING
        stringToSend = "RE"
        prSendData(stringToSend)
        '-- RECEIVING
        strDataReceive = frmMain.COMPort.ReadLine
        '
        strDataReceive = strDataReceive.Replace("FG setting:", "").Trim
        '
        txtHardware_DefaultFunction = strDataReceive
        '
        frmMain.COMPort.DiscardInBuffer()
        frmMain.COMPort.DiscardOutBuffer()
    End Sub
    ''' <summary>
    ''' Same exchange as prHardware_DefaultFunction_Read but with command RC; the reply is kept as
    ''' one string in txtHardware_Calibration.
    ''' </summary>
    Public Sub prHardware_Calibration_Read()
        Dim stringToSend As String

        frmMain.COMPort.DiscardInBuffer()
        frmMain.COMPort.DiscardOutBuffer()
        '-- SENDING
        stringToSend = "RC"
        prSendData(stringToSend)
        '-- RECEIVING
        strDataReceive = frmMain.COMPort.ReadLine
        '
        strDataReceive = strDataReceive.Replace("FG setting:", "").Trim
        '
        txtHardware_Calibration = strDataReceive
        '
        frmMain.COMPort.DiscardInBuffer()
        frmMain.COMPort.DiscardOutBuffer()

    End Sub
    ''' <summary>
    ''' Reads the user function from the device as a quoted name plus whitespace-separated values.
    ''' The raw values go to arrSignalUserFunctionHardware and the scaled values to
    ''' arrSignalUserFunction.
    ''' </summary>
    Public Sub prHardware_UserFunction_Read()
        Dim stringToSend As String

        frmMain.COMPort.DiscardInBuffer()
        frmMain.COMPort.DiscardOutBuffer()
        '-- SENDING
        stringToSend = "RA"
        prSendData(stringToSend)
        ' The log text depends on strLanguage, compared case-sensitively, and any language other
        ' than EN or CZ logs nothing. Logging happens after the command is sent and before the
        ' reply is read.
        If StrComp(strLanguage, "EN", CompareMethod.Binary) = 0 Then prLogging(fnDT() & " - data read - user function")
        If StrComp(strLanguage, "CZ", CompareMethod.Binary) = 0 Then prLogging(fnDT() & " - data cist - uzivatelska funkce")
        '-- RECEIVING
        strDataReceive = frmMain.COMPort.ReadLine
        '
        strDataReceive = strDataReceive.Replace("FG setting:", "").Trim
        '
        txtHardware_UserFunction = Mid(strDataReceive, InStr(strDataReceive, Chr(34)), InStr(InStr(strDataReceive, Chr(34)) + 1, strDataReceive, Chr(34)) - InStr(strDataReceive, Chr(34)) + 1)
        '
        If StrComp(Strings.Left(strDataReceive, 4), "1000", CompareMethod.Binary) = 0 Then strDataReceive = Mid(strDataReceive, 5).Trim
        ' txtHardware_UserFunction was cut from the first double quote up to and including the
        ' next one, so it keeps both quotes. For x"ab"y the quotes are at 2 and 5, which gives
        ' Mid(s, 2, 4), the quoted ab. With no quote at all the start is 0 and Mid throws. A
        ' leading 1000 has just been dropped, and replacing the quoted name removes it wherever it
        ' sits, leaving only the values.
        strDataReceive = strDataReceive.Replace(txtHardware_UserFunction, "").Trim
        ' The name keeps its text but loses the quotes only after it has been used to find and
        ' remove itself from the reply.
        txtHardware_UserFunction = txtHardware_UserFunction.Replace(Chr(34), "")
        ' Split with no arguments breaks on whitespace, and adjacent separators produce empty
        ' entries.
        arrSignalUserFunctionHardware = strDataReceive.Split()
        ' Exactly 1000 values are read, at indexes 0 to 999. Fewer tokens push the index out of
        ' range and throw, and any extra tokens are ignored.
        For i As Integer = 0 To 999
            arrSignalUserFunction(i) = 0
            ' Each token is converted through fnNumberReplaceDecimalSeparator and divided by
            ' 8.191749572753906, so a converted value of 81.91749572753906 stores 10. If the
            ' conversion throws, the zero written just before stays in that slot and the routine
            ' is left.
            arrSignalUserFunction(i) = fnNumberReplaceDecimalSeparator(arrSignalUserFunctionHardware(i)) / 8.191749572753906
        Next

        ' As in the other read routines, anything the device sent after the line is dropped before
        ' returning.
        frmMain.COMPort.DiscardInBuffer()
        frmMain.COMPort.DiscardOutBuffer()
    End Sub

End Module
