' Saves the current state of the main window's controls and flags as the default application
' settings, prepares the ramp step configuration from stored settings, and switches the main
' window between its normal layout and a larger layout with the ramp panels. The save routine
' copies control values into My.Settings and then writes a log line in the active language.
' Preparing the ramp loads step and time values from settings into the shared ramp configuration,
' copies it into every per-mode Basic and Advanced ramp variable, then clears the configuration
' view. Showing and hiding the ramp mirror each other: each recentres and resizes the form and tab
' control from row 3 or row 1 of the size tables, and toggles the same five ramp group boxes and
' the shared blnRampShow flag.
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Threading.Thread
Imports System.Xml.Serialization
Imports Ionic.Zip
Imports Microsoft.VisualBasic
Imports WinSCP

Partial Module modProcFunc

#Region "Settings"

    ''' <summary>
    ''' Copies the live values of the options, calculator, signal, speed and current controls into
    ''' My.Settings so they become the defaults. Numeric boxes are stored by Value and combo boxes
    ''' by SelectedIndex, which is -1 when nothing is selected. The two signal-shape combos are the
    ''' exception and store their Text. Radio buttons and Boolean flags are stored as UShort
    ''' numbers. Any exception skips the remaining assignments and goes to the error routines, but
    ''' the log line at the end is written either way.
    ''' </summary>
    Public Sub prSetting_DefaultSave_SW()
        Try
            With My.Settings
                ' strHardwareVersion must be text that converts to a UShort, so "3" becomes 3.
                ' Non-numeric or negative text throws and lands in the Catch, which leaves every
                ' later setting unchanged.
                .cnstApplication_HardwareVersion = CUShort(strHardwareVersion)
                .cnstApplication_Language_Setting = strLanguage
                .cnstApplication_Unit_Setting = strUnit
                .cnstApplication_UpdateAutomatic_Setting = CUShort(blnUpdateAutomatic)

                ' The hardware watchdog, period limit and ramp time are reset to zero here rather
                ' than read from any control, whereas the ramp curve choice just below comes from
                ' the two radio buttons.
                .cnstHardwareWatchDog_Setting = 0
                .cnstHardwarePeriodLimit_Setting = 0
                .cnstHardwareRampTime_Setting = 0
                .cnstHardwareRampTimeLinear = CUShort(rbtnHardware_RampTime_Linear.Checked)
                .cnstHardwareRampTimeExponential = CUShort(rbtnHardware_RampTime_Exponential.Checked)

                .cnstApplication_RampActive_Setting = CUShort(blnRampShow)
                ' Not acts on the converted number as a bitwise complement, so Basic stores the
                ' complement of the number derived from blnRampAdvanced. The same pattern below
                ' stores NormalReverse as the complement of the Cycle value.
                .cnstRampConfiguration_Mode_Basic = Not CUShort(blnRampAdvanced)
                ' The Advanced flag is converted to UShort first and only then widened to
                ' UInteger, so it gets the same numeric value as the UShort conversion used for
                ' the other flags.
                .cnstRampConfiguration_Mode_Advanced = CUInt(CUShort(blnRampAdvanced))
                .cnstRampConfiguration_Mode_Cycle = CUShort(blnRampCycle)
                .cnstRampConfiguration_Mode_NormalReverse = Not CUShort(blnRampCycle)

                ' The ramp time step stored here is the value prRamp_Prepare later reads back into
                ' iRampConfiguration.sTimeStep.
                .cnstRampConfiguration_TimeStep_Setting = numRampConfiguration_TimeStep.Value
                .cnstCalculatorInput_Setting = numCalculatorInput.Value
                .cnstCalculatorOutput_Setting = numCalculatorOutput.Value
                .cnstCalculatorInputType_Setting = cboxCalculatorInput.SelectedIndex
                .cnstCalculatorOutputType_Setting = cboxCalculatorOutput.SelectedIndex
                .cnstCalculatorInput_Step_Setting = cboxCalculatorStep_Input.SelectedIndex
                .cnstCalculatorOutput_Step_Setting = cboxCalculatorStep_Output.SelectedIndex
                .cnstCalculatorInputSensor_Setting = cboxCalculatorInput_Sensor.SelectedIndex
                .cnstCalculatorSignalDCInput_Setting = cboxCalculatorSignalDC_Input.SelectedIndex
                .cnstCalculatorSignalDCInputMin_Setting = numCalculatorSignalDCMin_Input.Value
                .cnstCalculatorSignalDCInputMax_Setting = numCalculatorSignalDCMax_Input.Value
                .cnstCalculatorSignalDCOutputMin_Setting = numCalculatorSignalDCMin_Output.Value
                .cnstCalculatorSignalDCOutputMax_Setting = numCalculatorSignalDCMax_Output.Value
                .cnstCalculatorSignalDCOutputValue_Setting = numCalculatorSignalDCValue_Output.Value

                .cnstCalculatorCurrentDCInput_Setting = cboxCalculatorCurrentDC_Input.SelectedIndex
                .cnstCalculatorCurrentDCUnit_Setting = cboxCalculatorCurrentDCUnit_Output.SelectedIndex
                .cnstCalculatorCurrentDCMin_Setting = numCalculatorCurrentDCMin_Output.Value
                .cnstCalculatorCurrentDCMax_Setting = numCalculatorCurrentDCMax_Output.Value
                .cnstCalculatorCurrentDCValue_Setting = numCalculatorCurrentDCValue_Output.Value

                .cnstVibrationCalculatorSpeed = cboxVibrationCalculator_Input_Speed.SelectedIndex
                .cnstVibrationCalculatorType = cboxVibrationCalculator_Input_Type.SelectedIndex
                .cnstVibrationCalculatorUnit = cboxVibrationCalculator_Input_Unit.SelectedIndex
                .cnstVibrationCalculatorValue = cboxVibrationCalculator_Input_Value.SelectedIndex
                .cnstVibrationCalculatorSpeed_Value = numVibrationCalculator_Input_ValueSpeed.Value
                .cnstVibrationCalculatorValue_Value = numVibrationCalculator_Input_Value.Value

                .cnstSignalFrequency_Setting = numModeSignal_Frequency.Value
                .cnstSignalAmplitude_Setting = numModeSignal_Amplitude.Value
                ' The signal shape is stored as the displayed text, not the index, so this setting
                ' depends on the wording of the combo items rather than their order.
                .cnstSignalSignalShape_Setting = cboxModeSignal_SignalShape.Text
                .cnstSignalDCOffset_Setting = numModeSignal_DCOffset.Value
                .cnstSignalKeyAngle_Setting = numModeSignal_KeyAngle.Value
                .cnstSignalKeyPulseLength_Setting = numModeSignal_KeyPulseLength.Value
                .cnstSignalOrder_Setting = numModeSignal_Order.Value
                .cnstSignalKeyLevelHigh_Setting = numModeSignal_KeyLevelHigh.Value
                .cnstSignalKeyLevelLow_Setting = numModeSignal_KeyLevelLow.Value

                .cnstSignalFrequency_Step_Setting = cboxModeSignalStep_Frequency.SelectedIndex
                .cnstSignalAmplitude_Step_Setting = cboxModeSignalStep_Amplitude.SelectedIndex
                .cnstSignalDCOffset_Step_Setting = cboxModeSignalStep_DCOffset.SelectedIndex
                .cnstSignalKeyAngle_Step_Setting = cboxModeSignalStep_KeyAngle.SelectedIndex
                .cnstSignalKeyPulseLength_Step_Setting = cboxModeSignalStep_KeyPulseLength.SelectedIndex
                .cnstSignalOrder_Step_Setting = cboxModeSignalStep_Order.SelectedIndex
                .cnstSignalKeyLevelHigh_Step_Setting = cboxModeSignalStep_KeyLevelHigh.SelectedIndex
                .cnstSignalKeyLevelLow_Step_Setting = cboxModeSignalStep_KeyLevelLow.SelectedIndex

                .cnstSignalFrequency_Range_Setting = cboxModeSignalRange_Frequency.SelectedIndex
                .cnstSignalAmplitude_Range_Setting = cboxModeSignalRange_Amplitude.SelectedIndex
                .cnstSignalDCOffset_Range_Setting = cboxModeSignalRange_DCOffset.SelectedIndex
                .cnstSignalKeyAngle_Range_Setting = cboxModeSignalRange_KeyAngle.SelectedIndex
                .cnstSignalKeyPulseLength_Range_Setting = cboxModeSignalRange_KeyPulseLength.SelectedIndex
                .cnstSignalOrder_Range_Setting = cboxModeSignalRange_Order.SelectedIndex
                .cnstSignalKeyLevelHigh_Range_Setting = cboxModeSignalRange_KeyLevelHigh.SelectedIndex
                .cnstSignalKeyLevelLow_Range_Setting = cboxModeSignalRange_KeyLevelLow.SelectedIndex

                .cnstSpeedFrequency_Setting = numModeSpeed_Frequency.Value
                .cnstSpeedSpeed_Setting = numModeSpeed_Speed.Value
                .cnstSpeedTeeth_Setting = numModeSpeed_Teeth.Value
                .cnstSpeedFrequency_Step_Setting = cboxModeSpeedStep_Frequency.SelectedIndex
                .cnstSpeedSpeed_Step_Setting = cboxModeSpeedStep_Speed.SelectedIndex
                .cnstSpeedTeeth_Step_Setting = cboxModeSpeedStep_Teeth.SelectedIndex
                .cnstSpeedFrequency_Range_Setting = cboxModeSpeedRange_Frequency.SelectedIndex
                .cnstSpeedSpeed_Range_Setting = cboxModeSpeedRange_Speed.SelectedIndex
                .cnstSpeedTeeth_Range_Setting = cboxModeSpeedRange_Teeth.SelectedIndex
                ' Each of the two speed-input radio buttons is saved as its own number, rather
                ' than as a single index of the chosen option.
                .cnstSpeedInputFrequency = CUShort(rbtnModeSpeed_Frequency.Checked)
                .cnstSpeedInputSpeedTeeth = CUShort(rbtnModeSpeed_SpeedTeeth.Checked)

                .cnstCurrentDCCurrent_Setting = numModeCurrentDC_Current.Value
                .cnstCurrentDCCurrent_Step_Setting = cboxModeCurrentDCStep_Current.SelectedIndex
                .cnstCurrentFrequency_Setting = numModeCurrent_Frequency.Value
                .cnstCurrentAmplitude_Setting = numModeCurrent_Amplitude.Value
                .cnstCurrentSignalShape_Setting = cboxModeCurrent_SignalShape.Text
                .cnstCurrentDCOffset_Setting = numModeCurrent_DCOffset.Value
                .cnstCurrentKeyAngle_Setting = numModeCurrent_KeyAngle.Value
                .cnstCurrentKeyPulseLength_Setting = numModeCurrent_KeyPulseLength.Value
                .cnstCurrentOrder_Setting = numModeCurrent_Order.Value
                .cnstCurrentKeyLevelHigh_Setting = numModeCurrent_KeyLevelHigh.Value
                .cnstCurrentKeyLevelLow_Setting = numModeCurrent_KeyLevelLow.Value

                .cnstCurrentFrequency_Step_Setting = cboxModeCurrentStep_Frequency.SelectedIndex
                .cnstCurrentAmplitude_Step_Setting = cboxModeCurrentStep_Amplitude.SelectedIndex
                .cnstCurrentDCOffset_Step_Setting = cboxModeCurrentStep_DCOffset.SelectedIndex
                .cnstCurrentKeyAngle_Step_Setting = cboxModeCurrentStep_KeyAngle.SelectedIndex
                .cnstCurrentKeyPulseLength_Step_Setting = cboxModeCurrentStep_KeyPulseLength.SelectedIndex
                .cnstCurrentOrder_Step_Setting = cboxModeCurrentStep_Order.SelectedIndex
                .cnstCurrentKeyLevelHigh_Step_Setting = cboxModeCurrentStep_KeyLevelHigh.SelectedIndex
                .cnstCurrentKeyLevelLow_Step_Setting = cboxModeCurrentStep_KeyLevelLow.SelectedIndex

                .cnstCurrentFrequency_Range_Setting = cboxModeCurrentRange_Frequency.SelectedIndex
                .cnstCurrentAmplitude_Range_Setting = cboxModeCurrentRange_Amplitude.SelectedIndex
                .cnstCurrentDCOffset_Range_Setting = cboxModeCurrentRange_DCOffset.SelectedIndex
                .cnstCurrentKeyAngle_Range_Setting = cboxModeCurrentRange_KeyAngle.SelectedIndex
                .cnstCurrentKeyPulseLength_Range_Setting = cboxModeCurrentRange_KeyPulseLength.SelectedIndex
                .cnstCurrentOrder_Range_Setting = cboxModeCurrentRange_Order.SelectedIndex
                .cnstCurrentKeyLevelHigh_Range_Setting = cboxModeCurrentRange_KeyLevelHigh.SelectedIndex
                .cnstCurrentKeyLevelLow_Range_Setting = cboxModeCurrentRange_KeyLevelLow.SelectedIndex
                ' The four current-output options are likewise stored as one number per radio
                ' button.
                .cnstCurrentOutputDC = CUShort(rbtnModeCurrent_Current_DC.Checked)
                .cnstCurrentOutputDCAC = CUShort(rbtnModeCurrent_Current_DC_AC.Checked)
                .cnstCurrentOutputDCACKPPassive = CUShort(rbtnModeCurrent_Current_DC_AC_KPPassive.Checked)
                .cnstCurrentOutputDCACKP = CUShort(rbtnModeCurrent_Current_DC_AC_KP.Checked)
            End With
        Catch ex As Exception
            ' Settings assigned before the failing line keep their new values and those after it
            ' keep their old ones, because nothing is rolled back.
            Call prError_Information()
            Call prError_Message("modProcFunc - prSetting_DefaultSave_SW", ex.Message & ex.StackTrace)
        End Try
        ' The log line sits outside the Try, so it is written even after a failed save. Only the
        ' language codes EN and CZ produce a message; any other value logs nothing.
        If strLanguage = "EN" Then
            Call prLogging(fnDT() & " - save setting as default - SW")
        End If
        If strLanguage = "CZ" Then
            Call prLogging(fnDT() & " - ulozit nastaveni jako defaultni - SW")
        End If
    End Sub

    ''' <summary>
    ''' Resets the ramp to its first step using the step total, total time and time step stored in
    ''' My.Settings. It then hands that starting configuration to the Basic and Advanced ramp
    ''' variables of each mode and clears the ramp configuration view.
    ''' </summary>
    Public Sub prRamp_Prepare()
        With My.Settings
            iRampConfiguration.sStepTotal = .cnstRampConfiguration_StepTotal_Setting
            iRampConfiguration.sStepPosition = 1
            iRampConfiguration.sTimeTotal = .cnstRampConfiguration_TimeTotal_Setting
            iRampConfiguration.sTimeStep = .cnstRampConfiguration_TimeStep_Setting

            ' Each per-mode variable is assigned from iRampConfiguration only after its four
            ' fields are set, so all ten start from the same step position, totals and timing.
            iRampAdvanced_ModeSignal = iRampConfiguration
            iRampAdvanced_ModeSignalDC = iRampConfiguration
            iRampAdvanced_ModeSpeed = iRampConfiguration
            iRampAdvanced_ModeCurrentDC = iRampConfiguration
            iRampAdvanced_ModeCurrent = iRampConfiguration
            iRampBasic_ModeSignal = iRampConfiguration
            iRampBasic_ModeSignalDC = iRampConfiguration
            iRampBasic_ModeSpeed = iRampConfiguration
            iRampBasic_ModeCurrentDC = iRampConfiguration
            iRampBasic_ModeCurrent = iRampConfiguration

            ' The clear runs last, after the per-mode variables have already taken the prepared
            ' configuration.
            Call prRampConfiguration_Clear()
        End With
    End Sub

    ''' <summary>
    ''' Switches the main window into its ramp layout. It marks the ramp as shown, then resizes and
    ''' recentres the form and tab control from row 3 of the size tables for the current iFormSize.
    ''' Finally it reveals the ramp group boxes, shows the step position and fills the ramp data.
    ''' </summary>
    Public Sub prRamp_Show()
        blnRampShow = True
        ' Centres the form in the primary screen's working area. For a working area 1920 wide and
        ' a form 1200 wide, X is (1920 - 1200) / 2 = 360; Y is worked out the same way from the
        ' heights.
        iLocationDefault_X = (Screen.PrimaryScreen.WorkingArea.Width - arrSizeForm(3, iFormSize).sWidth) / 2
        iLocationDefault_Y = (Screen.PrimaryScreen.WorkingArea.Height - arrSizeForm(3, iFormSize).sHeight) / 2
        Call prObjectResize(frmMain, arrSizeForm(3, iFormSize).sWidth, arrSizeForm(3, iFormSize).sHeight, iLocationDefault_X, iLocationDefault_Y, arrSizeForm(3, iFormSize).sHeight)
        ' The tab control sits 5 pixels from the left and 5 pixels below the communication group
        ' box, using the row 1 group box height. With the box at Y 10 and a height of 80, the tab
        ' control starts at Y 95.
        Call prObjectResize(frmMain.tabHardwareMode, arrSizeTabControl(3, iFormSize).sWidth, arrSizeTabControl(3, iFormSize).sHeight, 5, gboxCommunication.Location.Y + arrSizeGroupBox(1, iFormSize).sHeight + 5, arrSizeTabControl(3, iFormSize).sHeight)

        gboxRampConfiguration.Visible = True
        gboxHardwareMode_Signal_Ramp.Visible = True
        gboxHardwareMode_Speed_Ramp.Visible = True
        gboxHardwareMode_CurrentDC_Ramp.Visible = True
        gboxHardwareMode_Current_Ramp.Visible = True

        ' Shows the position as current over total, for example 1 / 10 right after prRamp_Prepare
        ' with a stored step total of 10.
        lblRampConfiguration_Position_Value.Text = CStr(iRampConfiguration.sStepPosition) & " / " & CStr(iRampConfiguration.sStepTotal)

        ' The index preparation follows the selected mode. The two checks are independent, so if
        ' neither radio button is checked, neither preparation runs.
        If rbtnRampConfiguration_Mode_Basic.Checked Then
            Call prRampConfiguration_Basic_PrepareIndex()
        End If
        If rbtnRampConfiguration_Mode_Advanced.Checked Then
            Call prRampConfiguration_Advanced_PrepareIndex()
        End If
        ' Data is filled only while blnRampShow is still True after the index preparation, and
        ' iRampConfiguration_Step_MaxVisible is passed as the visible step count.
        If blnRampShow Then
            Call prRampConfiguration_ShowData(iRampConfiguration_Step_MaxVisible)
        End If
    End Sub

    ''' <summary>
    ''' Returns the main window to its normal layout by undoing prRamp_Show. It logs the action in
    ''' the active language, clears blnRampShow and resizes the form and tab control from row 1 of
    ''' the size tables. It then hides the same five ramp group boxes. The tab control keeps the
    ''' same left offset and gap below the communication group box as in the ramp layout.
    ''' </summary>
    Public Sub prRampSetup_Hide()
        If strLanguage = "EN" Then
            Call prLogging(fnDT() & " - application - menu RampSetup - hide")
        End If
        If strLanguage = "CZ" Then
            Call prLogging(fnDT() & " - aplikace - menu Rampa - skryt")
        End If
        ' Clearing the flag also means the next default save stores the ramp as inactive, because
        ' prSetting_DefaultSave_SW writes blnRampShow into the settings.
        blnRampShow = False
        iLocationDefault_X = (Screen.PrimaryScreen.WorkingArea.Width - arrSizeForm(1, iFormSize).sWidth) / 2
        iLocationDefault_Y = (Screen.PrimaryScreen.WorkingArea.Height - arrSizeForm(1, iFormSize).sHeight) / 2

        Call prObjectResize(frmMain, arrSizeForm(1, iFormSize).sWidth, arrSizeForm(1, iFormSize).sHeight, iLocationDefault_X, iLocationDefault_Y, arrSizeForm(1, iFormSize).sHeight)
        Call prObjectResize(frmMain.tabHardwareMode, arrSizeTabControl(1, iFormSize).sWidth, arrSizeTabControl(1, iFormSize).sHeight, 5, gboxCommunication.Location.Y + arrSizeGroupBox(1, iFormSize).sHeight + 5, arrSizeTabControl(1, iFormSize).sHeight)
        ' The group boxes are hidden only after the form has already been shrunk to its row 1
        ' size.
        gboxRampConfiguration.Visible = False
        gboxHardwareMode_Signal_Ramp.Visible = False
        gboxHardwareMode_Speed_Ramp.Visible = False
        gboxHardwareMode_CurrentDC_Ramp.Visible = False
        gboxHardwareMode_Current_Ramp.Visible = False
    End Sub

#End Region

End Module
