' Resets the application's working state to stored defaults. It reads My.Settings first into
' shared gen*, str* and bln* variables for the calculator, signal, speed, current, hardware and
' ramp areas, then into the matching form controls. Everything runs inside one Try block. An
' exception from any single assignment therefore skips all the assignments after it and is
' reported through prError_Information and prError_Message. A log line is written afterwards in
' either case, in the language held in strLanguage, which this same procedure loads from the
' settings.
Imports System.Drawing.Printing
Imports System.IO.Ports
Imports System.Reflection
Imports System.Windows.Forms
Imports BraroNia.modFunction
Imports BraroNia.modGeneratorFunction
Imports BraroNia.modProcedure
Imports BraroNia.modVariable

Partial Module modProcFunc

#Region "Procedure"
    ''' <summary>
    ''' Takes no arguments and returns nothing; its whole effect lands on shared variables and
    ''' control state. Calling it again repeats the full load and overwrites any values the user has
    ''' changed since.
    ''' </summary>
    Public Sub prSetting_DefaultLoad_SW()
        Try
            ' default setting load
            With My.Settings
                ' calculator
                genCalculatorInput = .cnstCalculatorInput_Setting
                ' The shared calculator variables are filled before any control is touched. If a
                ' later control assignment throws, these variables still hold the stored values
                ' even though some controls do not.
                genCalculatorOutput = .cnstCalculatorOutput_Setting
                genCalculatorSignalDCMin_Input = .cnstCalculatorSignalDCInputMin_Setting
                genCalculatorSignalDCMax_Input = .cnstCalculatorSignalDCInputMax_Setting
                genCalculatorSignalDCMin_Output = .cnstCalculatorSignalDCOutputMin_Setting
                genCalculatorSignalDCMax_Output = .cnstCalculatorSignalDCOutputMax_Setting
                genCalculatorSignalDCValue_Output = .cnstCalculatorSignalDCOutputValue_Setting
                genCalculatorCurrentDCMin_Output = .cnstCalculatorCurrentDCMin_Setting
                genCalculatorCurrentDCMax_Output = .cnstCalculatorCurrentDCMax_Setting
                genCalculatorCurrentDCValue_Output = .cnstCalculatorCurrentDCValue_Setting

                ' signal
                genSignalSignalShape = .cnstSignalSignalShape_Setting
                genSignalFrequency = .cnstSignalFrequency_Setting
                genSignalAmplitude = .cnstSignalAmplitude_Setting
                genSignalDCoffset = .cnstSignalDCOffset_Setting
                genSignalKeyAngle = .cnstSignalKeyAngle_Setting
                genSignalKeyPulseLength = .cnstSignalKeyPulseLength_Setting
                genSignalOrder = .cnstSignalOrder_Setting
                genSignalKeyLevelLow = .cnstSignalKeyLevelLow_Setting
                genSignalKeyLevelHigh = .cnstSignalKeyLevelHigh_Setting
                genSignalDCDCoffset = .cnstSignalDCDCOffset_Setting

                ' speed
                genSpeedFrequency = .cnstSpeedFrequency_Setting
                genSpeedSpeed = .cnstSpeedSpeed_Setting
                genSpeedTeeth = .cnstSpeedTeeth_Setting
                genSpeedRampTimeTotal = .cnstSpeedRampTimeTotal_Setting
                genSpeedRampAcceleration = .cnstSpeedRampAcceleration_Setting
                genSpeedRampSpeedStart = .cnstSpeedRampSpeedStart_Setting
                genSpeedRampSpeedStop = .cnstSpeedRampSpeedStop_Setting

                ' current
                genCurrentDCCurrent = .cnstCurrentDCCurrent_Setting
                genCurrentSignalShape = .cnstCurrentSignalShape_Setting
                genCurrentFrequency = .cnstCurrentFrequency_Setting
                genCurrentAmplitude = .cnstCurrentAmplitude_Setting
                genCurrentDCoffset = .cnstCurrentDCOffset_Setting
                genCurrentKeyAngle = .cnstCurrentKeyAngle_Setting
                genCurrentKeyPulseLength = .cnstCurrentKeyPulseLength_Setting
                genCurrentOrder = .cnstCurrentOrder_Setting
                genCurrentKeyLevelLow = .cnstCurrentKeyLevelLow_Setting
                genCurrentKeyLevelHigh = .cnstCurrentKeyLevelHigh_Setting

                ' hardware
                genHardwareRampTime = .cnstHardwareRampTime_Setting
                genHardwarePeriodLimit = .cnstHardwarePeriodLimit_Setting
                genHardwareWatchDog = .cnstHardwareWatchDog_Setting
                ' strLanguage is assigned here, inside the Try. If an exception is raised before
                ' this line, the log step at the end of the procedure sees whatever language value
                ' was set earlier.
                strHardwareVersion = .cnstApplication_HardwareVersion ' hardware version not load from setting - fixed
                strLanguage = .cnstApplication_Language_Setting
                strUnit = .cnstApplication_Unit_Setting
                blnUpdateAutomatic = .cnstApplication_UpdateAutomatic_Setting

                ' These three hardware variables are set to 0 here, replacing the values read from
                ' settings a few lines above, so all three leave this procedure as 0.
                genHardwareRampTime = 0
                genHardwarePeriodLimit = 0
                genHardwareWatchDog = 0
                ' With AutoCheck, checking a RadioButton clears its checked siblings in the same
                ' container. If both settings are True, the exponential button assigned last stays
                ' checked; if both are False, the unchecked state is only what these assignments
                ' leave behind.
                rbtnHardware_RampTime_Linear.Checked = .cnstHardwareRampTimeLinear
                rbtnHardware_RampTime_Exponential.Checked = .cnstHardwareRampTimeExponential

                ' ramp - signal / speed
                blnRampShow = .cnstApplication_RampActive_Setting

                ' ramp configuration mode
                blnRampAdvanced = .cnstRampConfiguration_Mode_Basic
                blnRampAdvanced = .cnstRampConfiguration_Mode_Advanced
                blnRampCycle = .cnstRampConfiguration_Mode_Cycle
                ' The final value of blnRampCycle is the negation of the NormalReverse setting
                ' converted with CBool, replacing the Cycle value assigned just before it.
                blnRampCycle = Not CBool(.cnstRampConfiguration_Mode_NormalReverse)
                ' NumericUpDown.Value throws ArgumentOutOfRangeException when the value lies
                ' outside the control's Minimum..Maximum. A stored time step outside that range
                ' sends control straight to the Catch block.
                numRampConfiguration_TimeStep.Value = .cnstRampConfiguration_TimeStep_Setting

                '--------------------------------------------------------------------------------
                ' calculator
                numCalculatorInput.Value = .cnstCalculatorInput_Setting
                ' From here on, the same stored values are pushed into the form controls. Each
                ' NumericUpDown and ComboBox assignment can throw on an out-of-range value, so one
                ' bad setting stops the load at that control and leaves every later control in its
                ' previous state.
                numCalculatorOutput.Value = .cnstCalculatorOutput_Setting
                ' SelectedIndex accepts -1, which clears the selection, or 0..Items.Count-1. Any
                ' other stored index throws, so these settings only map to the intended entry
                ' while each combo's item list keeps its current order and length.
                cboxCalculatorInput.SelectedIndex = .cnstCalculatorInputType_Setting
                cboxCalculatorOutput.SelectedIndex = .cnstCalculatorOutputType_Setting
                cboxCalculatorStep_Input.SelectedIndex = .cnstCalculatorInput_Step_Setting
                cboxCalculatorStep_Output.SelectedIndex = .cnstCalculatorOutput_Step_Setting

                cboxCalculatorInput_Sensor.SelectedIndex = .cnstCalculatorInputSensor_Setting
                cboxCalculatorSignalDC_Input.SelectedIndex = .cnstCalculatorSignalDCInput_Setting
                ' The stored minimum and maximum go into separate controls, each checked only
                ' against its own Minimum..Maximum. Nothing here enforces that the stored minimum
                ' is below the stored maximum.
                numCalculatorSignalDCMin_Input.Value = .cnstCalculatorSignalDCInputMin_Setting
                numCalculatorSignalDCMax_Input.Value = .cnstCalculatorSignalDCInputMax_Setting
                numCalculatorSignalDCMin_Output.Value = .cnstCalculatorSignalDCOutputMin_Setting
                numCalculatorSignalDCMax_Output.Value = .cnstCalculatorSignalDCOutputMax_Setting
                numCalculatorSignalDCValue_Output.Value = .cnstCalculatorSignalDCOutputValue_Setting

                cboxCalculatorCurrentDC_Input.SelectedIndex = .cnstCalculatorCurrentDCInput_Setting
                cboxCalculatorCurrentDCUnit_Output.SelectedIndex = .cnstCalculatorCurrentDCUnit_Setting
                numCalculatorCurrentDCMin_Output.Value = .cnstCalculatorCurrentDCMin_Setting
                numCalculatorCurrentDCMax_Output.Value = .cnstCalculatorCurrentDCMax_Setting
                ' Maximum is raised or lowered to the stored maximum before Value is set. For
                ' example, with a stored maximum of 20 and a stored value of 15, the assignment
                ' below succeeds even if the control's previous Maximum was 10. A stored value
                ' above the stored maximum, or below the control's Minimum, still throws.
                numCalculatorCurrentDCValue_Output.Maximum = .cnstCalculatorCurrentDCMax_Setting
                numCalculatorCurrentDCValue_Output.Value = .cnstCalculatorCurrentDCValue_Setting

                ' vibration calculator
                cboxVibrationCalculator_Input_Speed.SelectedIndex = .cnstVibrationCalculatorSpeed
                ' The vibration calculator selections are restored purely by index. They are not
                ' mirrored into shared variables in this procedure.
                cboxVibrationCalculator_Input_Type.SelectedIndex = .cnstVibrationCalculatorType
                cboxVibrationCalculator_Input_Unit.SelectedIndex = .cnstVibrationCalculatorUnit
                cboxVibrationCalculator_Input_Value.SelectedIndex = .cnstVibrationCalculatorValue

                ' Only the two vibration calculator inputs get numeric values here; their units
                ' and types come from the combo indexes set just above.
                numVibrationCalculator_Input_ValueSpeed.Value = .cnstVibrationCalculatorSpeed_Value
                numVibrationCalculator_Input_Value.Value = .cnstVibrationCalculatorValue_Value

                ' mode signal
                numModeSignal_Frequency.Value = .cnstSignalFrequency_Setting
                ' The signal-mode controls read the same settings already copied into the
                ' genSignal* variables, so after a full run both sides describe the same values.
                numModeSignal_Amplitude.Value = .cnstSignalAmplitude_Setting
                ' Signal shape is restored through Text rather than SelectedIndex, so the stored
                ' value is matched as a string against the combo's entries instead of by position.
                cboxModeSignal_SignalShape.Text = .cnstSignalSignalShape_Setting
                numModeSignal_DCOffset.Value = .cnstSignalDCOffset_Setting
                numModeSignal_KeyAngle.Value = .cnstSignalKeyAngle_Setting
                numModeSignal_KeyPulseLength.Value = .cnstSignalKeyPulseLength_Setting
                numModeSignal_Order.Value = .cnstSignalOrder_Setting
                numModeSignal_KeyLevelHigh.Value = .cnstSignalKeyLevelHigh_Setting
                numModeSignal_KeyLevelLow.Value = .cnstSignalKeyLevelLow_Setting

                ' Step selectors for signal mode, one per numeric field above, each restored as a
                ' list index.
                cboxModeSignalStep_Frequency.SelectedIndex = .cnstSignalFrequency_Step_Setting
                cboxModeSignalStep_Amplitude.SelectedIndex = .cnstSignalAmplitude_Step_Setting
                cboxModeSignalStep_DCOffset.SelectedIndex = .cnstSignalDCOffset_Step_Setting
                cboxModeSignalStep_KeyAngle.SelectedIndex = .cnstSignalKeyAngle_Step_Setting
                cboxModeSignalStep_KeyPulseLength.SelectedIndex = .cnstSignalKeyPulseLength_Step_Setting
                cboxModeSignalStep_Order.SelectedIndex = .cnstSignalOrder_Step_Setting
                cboxModeSignalStep_KeyLevelHigh.SelectedIndex = .cnstSignalKeyLevelHigh_Step_Setting
                cboxModeSignalStep_KeyLevelLow.SelectedIndex = .cnstSignalKeyLevelLow_Step_Setting

                ' Range selectors for signal mode, again stored as indexes, so the rule about
                ' valid SelectedIndex values applies to each of them.
                cboxModeSignalRange_Frequency.SelectedIndex = .cnstSignalFrequency_Range_Setting
                cboxModeSignalRange_Amplitude.SelectedIndex = .cnstSignalAmplitude_Range_Setting
                cboxModeSignalRange_DCOffset.SelectedIndex = .cnstSignalDCOffset_Range_Setting
                cboxModeSignalRange_KeyAngle.SelectedIndex = .cnstSignalKeyAngle_Range_Setting
                cboxModeSignalRange_KeyPulseLength.SelectedIndex = .cnstSignalKeyPulseLength_Range_Setting
                cboxModeSignalRange_Order.SelectedIndex = .cnstSignalOrder_Range_Setting
                cboxModeSignalRange_KeyLevelHigh.SelectedIndex = .cnstSignalKeyLevelHigh_Range_Setting
                cboxModeSignalRange_KeyLevelLow.SelectedIndex = .cnstSignalKeyLevelLow_Range_Setting

                ' mode speed
                numModeSpeed_Frequency.Value = .cnstSpeedFrequency_Setting
                numModeSpeed_Speed.Value = .cnstSpeedSpeed_Setting
                numModeSpeed_Teeth.Value = .cnstSpeedTeeth_Setting

                cboxModeSpeedStep_Frequency.SelectedIndex = .cnstSpeedFrequency_Step_Setting
                cboxModeSpeedStep_Speed.SelectedIndex = .cnstSpeedSpeed_Step_Setting
                cboxModeSpeedStep_Teeth.SelectedIndex = .cnstSpeedTeeth_Step_Setting

                cboxModeSpeedRange_Frequency.SelectedIndex = .cnstSpeedFrequency_Range_Setting
                cboxModeSpeedRange_Speed.SelectedIndex = .cnstSpeedSpeed_Range_Setting
                cboxModeSpeedRange_Teeth.SelectedIndex = .cnstSpeedTeeth_Range_Setting

                ' Frequency input and speed-with-teeth input are alternatives. When both are True,
                ' the second assignment leaves the speed-with-teeth button checked, because the
                ' buttons clear each other within one container.
                rbtnModeSpeed_Frequency.Checked = .cnstSpeedInputFrequency
                rbtnModeSpeed_SpeedTeeth.Checked = .cnstSpeedInputSpeedTeeth

                ' mode current
                numModeCurrentDC_Current.Value = .cnstCurrentDCCurrent_Setting
                ' The DC current value and its step selector are restored separately from the AC
                ' current fields that follow.
                cboxModeCurrentDCStep_Current.SelectedIndex = .cnstCurrentDCCurrent_Step_Setting

                numModeCurrent_Frequency.Value = .cnstCurrentFrequency_Setting
                numModeCurrent_Amplitude.Value = .cnstCurrentAmplitude_Setting
                ' As for signal mode, current signal shape is matched by Text against the combo's
                ' entries.
                cboxModeCurrent_SignalShape.Text = .cnstCurrentSignalShape_Setting
                numModeCurrent_DCOffset.Value = .cnstCurrentDCOffset_Setting
                numModeCurrent_KeyAngle.Value = .cnstCurrentKeyAngle_Setting
                numModeCurrent_KeyPulseLength.Value = .cnstCurrentKeyPulseLength_Setting
                numModeCurrent_Order.Value = .cnstCurrentOrder_Setting
                numModeCurrent_KeyLevelHigh.Value = .cnstCurrentKeyLevelHigh_Setting
                numModeCurrent_KeyLevelLow.Value = .cnstCurrentKeyLevelLow_Setting

                cboxModeCurrentStep_Frequency.SelectedIndex = .cnstCurrentFrequency_Step_Setting
                cboxModeCurrentStep_Amplitude.SelectedIndex = .cnstCurrentAmplitude_Step_Setting
                cboxModeCurrentStep_DCOffset.SelectedIndex = .cnstCurrentDCOffset_Step_Setting
                cboxModeCurrentStep_KeyAngle.SelectedIndex = .cnstCurrentKeyAngle_Step_Setting
                cboxModeCurrentStep_KeyPulseLength.SelectedIndex = .cnstCurrentKeyPulseLength_Step_Setting
                cboxModeCurrentStep_Order.SelectedIndex = .cnstCurrentOrder_Step_Setting
                cboxModeCurrentStep_KeyLevelHigh.SelectedIndex = .cnstCurrentKeyLevelHigh_Step_Setting
                cboxModeCurrentStep_KeyLevelLow.SelectedIndex = .cnstCurrentKeyLevelLow_Step_Setting

                cboxModeCurrentRange_Frequency.SelectedIndex = .cnstCurrentFrequency_Range_Setting
                cboxModeCurrentRange_Amplitude.SelectedIndex = .cnstCurrentAmplitude_Range_Setting
                cboxModeCurrentRange_DCOffset.SelectedIndex = .cnstCurrentDCOffset_Range_Setting
                cboxModeCurrentRange_KeyAngle.SelectedIndex = .cnstCurrentKeyAngle_Range_Setting
                cboxModeCurrentRange_KeyPulseLength.SelectedIndex = .cnstCurrentKeyPulseLength_Range_Setting
                cboxModeCurrentRange_Order.SelectedIndex = .cnstCurrentOrder_Range_Setting
                cboxModeCurrentRange_KeyLevelHigh.SelectedIndex = .cnstCurrentKeyLevelHigh_Range_Setting
                cboxModeCurrentRange_KeyLevelLow.SelectedIndex = .cnstCurrentKeyLevelLow_Range_Setting

                ' Four output-type buttons set in sequence. With AutoCheck in one container, the
                ' last one whose setting is True ends up checked, and earlier True settings are
                ' cleared by it.
                rbtnModeCurrent_Current_DC.Checked = .cnstCurrentOutputDC
                rbtnModeCurrent_Current_DC_AC.Checked = .cnstCurrentOutputDCAC
                rbtnModeCurrent_Current_DC_AC_KPPassive.Checked = .cnstCurrentOutputDCACKPPassive
                rbtnModeCurrent_Current_DC_AC_KP.Checked = .cnstCurrentOutputDCACKP
            End With
        Catch ex As Exception
            ' Any exception from the block above lands here. The message passed on joins the
            ' exception text directly to its stack trace, with nothing between them.
            prError_Information()
            prError_Message("modProcFunc - prSetting_DefaultLoad_SW", ex.Message + ex.StackTrace)
        End Try

        ' Logging runs after the Try, so it also happens when the load failed partway. Only "EN"
        ' and "CZ" produce a log line; any other language value writes nothing.
        If strLanguage = "EN" Then
            prLogging(fnDT() + " - load default setting - SW")
        End If

        ' The Czech branch writes the same event as the English one, prefixed with the same fnDT()
        ' output.
        If strLanguage = "CZ" Then
            prLogging(fnDT() + " - nahrat defaultni nastaveni - SW")
        End If
    End Sub
#End Region

End Module
