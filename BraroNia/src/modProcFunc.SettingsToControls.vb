' Fills the form's controls in one pass from two sources: working values held in module-level
' variables (the gen* fields and iRampConfiguration) and the application settings in
' My.MySettings.Default. Numeric boxes get Value and Text, and checkboxes and radio buttons get
' Checked. Combo boxes are handled in one of three ways: they are selected by a stored index,
' refilled from setting constants and then selected, or filled with fixed or localized texts. Each
' step list must be selected before its Text is read, because that text becomes the Increment of
' the numeric box it is paired with. Range lists hold a single "min ... max" item and are
' disabled, so they only display limits. The whole pass sits in one Try, so the first exception
' stops it and hands off to prError_Information and prError_Message.
Partial Module modProcFunc


    ''' <summary>
    ''' Reads its sources and only writes to controls, so it can be run again to refresh the form.
    ''' Every combo list it fills is cleared first, so repeated calls do not stack duplicate items.
    ''' </summary>
    Public Sub prFormControl_MySetting()
        ' One Try covers every assignment, so the first failure stops the whole pass at that
        ' point. A failure can be a number outside a control's Minimum..Maximum, an index past the
        ' end of a combo list, or step text that will not convert to a number. Controls set before
        ' the failure keep their new values, and later ones keep what they held.
        Try

            ' Held in a local only for the first half. From the step lists onward the code reads
            ' My.MySettings.Default directly, which is the same shared settings instance.
            Dim oSetting As My.MySettings = My.MySettings.Default

            ' NumericUpDown.Value throws for any number outside the control's Minimum..Maximum, so
            ' those ranges must already admit the stored value before this runs. Each box gets
            ' Value and then Text from the same number. Setting Value raises ValueChanged when the
            ' number differs, so any handler on these boxes runs during the load.
            numCalculatorInput.Value = genCalculatorInput
            numCalculatorInput.Text = genCalculatorInput.ToString
            numCalculatorOutput.Value = genCalculatorOutput
            numCalculatorOutput.Text = genCalculatorOutput.ToString
            ' The calculator's output frequency shows genSignalFrequency, which also fills the
            ' Signal and Speed mode frequency boxes further down, so all three start equal.
            numCalculatorOutput_Frequency.Value = genSignalFrequency
            numCalculatorOutput_Frequency.Text = genSignalFrequency.ToString
            ' The DC signal group is loaded from its gen* variables as they stand: input min/max,
            ' output min/max and then the output value.
            numCalculatorSignalDCMin_Input.Value = genCalculatorSignalDCMin_Input
            numCalculatorSignalDCMin_Input.Text = genCalculatorSignalDCMin_Input.ToString
            numCalculatorSignalDCMax_Input.Value = genCalculatorSignalDCMax_Input
            numCalculatorSignalDCMax_Input.Text = genCalculatorSignalDCMax_Input.ToString
            numCalculatorSignalDCMin_Output.Value = genCalculatorSignalDCMin_Output
            numCalculatorSignalDCMin_Output.Text = genCalculatorSignalDCMin_Output.ToString
            numCalculatorSignalDCMax_Output.Value = genCalculatorSignalDCMax_Output
            numCalculatorSignalDCMax_Output.Text = genCalculatorSignalDCMax_Output.ToString
            numCalculatorSignalDCValue_Output.Value = genCalculatorSignalDCValue_Output
            numCalculatorSignalDCValue_Output.Text = genCalculatorSignalDCValue_Output.ToString
            ' DC current limits and value follow the same pattern as the DC signal group above,
            ' each from its own gen* variable.
            numCalculatorCurrentDCMin_Output.Value = genCalculatorCurrentDCMin_Output
            numCalculatorCurrentDCMin_Output.Text = genCalculatorCurrentDCMin_Output.ToString
            numCalculatorCurrentDCMax_Output.Value = genCalculatorCurrentDCMax_Output
            numCalculatorCurrentDCMax_Output.Text = genCalculatorCurrentDCMax_Output.ToString
            numCalculatorCurrentDCValue_Output.Value = genCalculatorCurrentDCValue_Output
            numCalculatorCurrentDCValue_Output.Text = genCalculatorCurrentDCValue_Output.ToString

            ' Ramp setup boxes take their numbers from the saved settings instead of gen*
            ' variables, so they show the stored configuration.
            numRampSetup_Sensitivity.Value = oSetting.cnstCalculatorInput_Setting
            numRampSetup_Sensitivity.Text = oSetting.cnstCalculatorInput_Setting.ToString
            numRampSetup_Frequency.Value = oSetting.cnstSignalFrequency_Setting
            numRampSetup_Frequency.Text = oSetting.cnstSignalFrequency_Setting.ToString
            numRampSetup_Voltage_Min.Value = oSetting.cnstRampSetupVoltageMin_Setting
            numRampSetup_Voltage_Min.Text = oSetting.cnstRampSetupVoltageMin_Setting.ToString
            numRampSetup_Voltage_Max.Value = oSetting.cnstRampSetupVoltageMax_Setting
            numRampSetup_Voltage_Max.Text = oSetting.cnstRampSetupVoltageMax_Setting.ToString
            numRampSetup_Value_Min.Value = oSetting.cnstRampSetupValueMin_Setting
            numRampSetup_Value_Min.Text = oSetting.cnstRampSetupValueMin_Setting.ToString
            numRampSetup_Value_Max.Value = oSetting.cnstRampSetupValueMax_Setting
            numRampSetup_Value_Max.Text = oSetting.cnstRampSetupValueMax_Setting.ToString
            ' The four limits are loaded one by one in the order danger-negative, alert-negative,
            ' alert-positive, danger-positive. Each must fit its own box's Minimum..Maximum.
            numRampSetup_ValueLimit_DangerNeg.Value = oSetting.cnstRampSetupValueLimitSVDangerNeg_Setting
            numRampSetup_ValueLimit_DangerNeg.Text = oSetting.cnstRampSetupValueLimitSVDangerNeg_Setting.ToString
            numRampSetup_ValueLimit_AlertNeg.Value = oSetting.cnstRampSetupValueLimitSVAlertNeg_Setting
            numRampSetup_ValueLimit_AlertNeg.Text = oSetting.cnstRampSetupValueLimitSVAlertNeg_Setting.ToString
            numRampSetup_ValueLimit_AlertPos.Value = oSetting.cnstRampSetupValueLimitSVAlertPos_Setting
            numRampSetup_ValueLimit_AlertPos.Text = oSetting.cnstRampSetupValueLimitSVAlertPos_Setting.ToString
            numRampSetup_ValueLimit_DangerPos.Value = oSetting.cnstRampSetupValueLimitSVDangerPos_Setting
            numRampSetup_ValueLimit_DangerPos.Text = oSetting.cnstRampSetupValueLimitSVDangerPos_Setting.ToString
            ' The tolerance number and its enable checkbox are loaded separately. The checkbox
            ' state does not change the number here.
            numRampSetup_Tolerance.Value = oSetting.cnstRampSetupTolerance_Setting
            numRampSetup_Tolerance.Text = oSetting.cnstRampSetupTolerance_Setting.ToString
            ' Checkboxes take the stored Boolean directly, and a change of state raises
            ' CheckedChanged.
            chkboxRampSetup_Tolerance.Checked = oSetting.cnstRampSetupTolerance_CheckSetting
            chkboxRampSetup_Inversion.Checked = oSetting.cnstRampSetupInversion_CheckSetting

            numModeSignal_Frequency.Value = genSignalFrequency
            numModeSignal_Frequency.Text = genSignalFrequency.ToString
            numModeSignal_Amplitude.Value = genSignalAmplitude
            numModeSignal_Amplitude.Text = genSignalAmplitude.ToString
            ' RMS is derived as amplitude × 0.707, rounded to cnstSignalAmplitude_DecimalPlaces
            ' decimals. For example, amplitude 10 with 1 decimal place gives 7.07, shown as 7.1.
            ' The same factor is used whatever signal shape is selected. The product is computed
            ' in Single precision before Math.Round widens it, so the last shown digit can differ
            ' from a Double calculation.
            numModeSignal_AmplitudeRMS.Value = Math.Round((genSignalAmplitude * 0.707F), My.MySettings.Default.cnstSignalAmplitude_DecimalPlaces)
            numModeSignal_AmplitudeRMS.Text = Math.Round((genSignalAmplitude * 0.707F), My.MySettings.Default.cnstSignalAmplitude_DecimalPlaces).ToString
            ' The label shows the same rounded figure as the numeric box. The expression is
            ' written out in full for each of the three targets, so changing the factor or the
            ' precision means editing all three.
            lblModeSignal_AmplitudeRMS_Value.Text = Math.Round((genSignalAmplitude * 0.707F), My.MySettings.Default.cnstSignalAmplitude_DecimalPlaces).ToString
            numModeSignal_DCOffset.Value = genSignalDCoffset
            numModeSignal_DCOffset.Text = genSignalDCoffset.ToString
            numModeSignal_KeyAngle.Value = genSignalKeyAngle
            numModeSignal_KeyAngle.Text = genSignalKeyAngle.ToString
            numModeSignal_KeyPulseLength.Value = genSignalKeyPulseLength
            numModeSignal_KeyPulseLength.Text = genSignalKeyPulseLength.ToString
            numModeSignal_Order.Value = genSignalOrder
            numModeSignal_Order.Text = genSignalOrder.ToString
            numModeSignal_KeyLevelHigh.Value = genSignalKeyLevelHigh
            numModeSignal_KeyLevelHigh.Text = genSignalKeyLevelHigh.ToString
            numModeSignal_KeyLevelLow.Value = genSignalKeyLevelLow
            numModeSignal_KeyLevelLow.Text = genSignalKeyLevelLow.ToString
            ' Signal DC mode has its own offset variable, separate from the AC signal offset
            ' loaded above.
            numModeSignalDC_DCOffset.Value = genSignalDCDCoffset
            numModeSignalDC_DCOffset.Text = genSignalDCDCoffset.ToString
            ' Speed mode frequency also mirrors genSignalFrequency rather than a speed-specific
            ' variable.
            numModeSpeed_Frequency.Value = genSignalFrequency
            numModeSpeed_Frequency.Text = genSignalFrequency.ToString
            ' Speed and teeth are loaded as stored and are not recomputed from the frequency in
            ' this method.
            numModeSpeed_Speed.Value = genSpeedSpeed
            numModeSpeed_Speed.Text = genSpeedSpeed.ToString
            numModeSpeed_Teeth.Value = genSpeedTeeth
            numModeSpeed_Teeth.Text = genSpeedTeeth.ToString
            ' Ramp total time, acceleration and the start and stop speeds are copied
            ' independently. None is derived from the others here.
            numModeSpeed_Speed_RampTimeTotal.Value = genSpeedRampTimeTotal
            numModeSpeed_Speed_RampTimeTotal.Text = genSpeedRampTimeTotal.ToString
            numModeSpeed_Speed_RampAcceleration.Value = genSpeedRampAcceleration
            numModeSpeed_Speed_RampAcceleration.Text = genSpeedRampAcceleration.ToString
            numModeSpeed_Speed_RampSpeed_Start.Value = genSpeedRampSpeedStart
            numModeSpeed_Speed_RampSpeed_Start.Text = genSpeedRampSpeedStart.ToString
            numModeSpeed_Speed_RampSpeed_Stop.Value = genSpeedRampSpeedStop
            numModeSpeed_Speed_RampSpeed_Stop.Text = genSpeedRampSpeedStop.ToString
            ' Current mode has its own gen* variable for every parameter, frequency included, so
            ' the Signal values do not feed these boxes.
            numModeCurrentDC_Current.Value = genCurrentDCCurrent
            numModeCurrentDC_Current.Text = genCurrentDCCurrent.ToString
            numModeCurrent_Frequency.Value = genCurrentFrequency
            numModeCurrent_Frequency.Text = genCurrentFrequency.ToString
            numModeCurrent_Amplitude.Value = genCurrentAmplitude
            numModeCurrent_Amplitude.Text = genCurrentAmplitude.ToString
            ' Uses the same RMS derivation as the signal amplitude but rounds to
            ' cnstCurrentAmplitude_DecimalPlaces. For example, current amplitude 20 with 2
            ' decimals gives 14.14.
            numModeCurrent_AmplitudeRMS.Value = Math.Round((genCurrentAmplitude * 0.707F), My.MySettings.Default.cnstCurrentAmplitude_DecimalPlaces)
            numModeCurrent_AmplitudeRMS.Text = Math.Round((genCurrentAmplitude * 0.707F), My.MySettings.Default.cnstCurrentAmplitude_DecimalPlaces).ToString
            lblModeCurrent_AmplitudeRMS_Value.Text = Math.Round((genCurrentAmplitude * 0.707F), My.MySettings.Default.cnstCurrentAmplitude_DecimalPlaces).ToString
            numModeCurrent_DCOffset.Value = genCurrentDCoffset
            numModeCurrent_DCOffset.Text = genCurrentDCoffset.ToString
            numModeCurrent_KeyAngle.Value = genCurrentKeyAngle
            numModeCurrent_KeyAngle.Text = genCurrentKeyAngle.ToString
            numModeCurrent_KeyPulseLength.Value = genCurrentKeyPulseLength
            numModeCurrent_KeyPulseLength.Text = genCurrentKeyPulseLength.ToString
            numModeCurrent_Order.Value = genCurrentOrder
            numModeCurrent_Order.Text = genCurrentOrder.ToString
            numModeCurrent_KeyLevelHigh.Value = genCurrentKeyLevelHigh
            numModeCurrent_KeyLevelHigh.Text = genCurrentKeyLevelHigh.ToString
            numModeCurrent_KeyLevelLow.Value = genCurrentKeyLevelLow
            numModeCurrent_KeyLevelLow.Text = genCurrentKeyLevelLow.ToString

            ' Stored mode flags go through CBool, so any non-zero setting counts as True and zero
            ' as False. WinForms radio buttons in the same container uncheck each other when one
            ' becomes checked. So if both flags of this pair are non-zero, the one assigned last
            ' (SpeedTeeth) stays checked, and if both are zero neither button is checked.
            rbtnModeSpeed_Frequency.Checked = CBool(oSetting.cnstSpeedInputFrequency)
            rbtnModeSpeed_SpeedTeeth.Checked = CBool(oSetting.cnstSpeedInputSpeedTeeth)
            ' The four current output modes follow the same last-checked-wins rule. The assignment
            ' order DC, DC+AC, KP passive, KP decides which button stays checked if more than one
            ' flag is non-zero.
            rbtnModeCurrent_Current_DC.Checked = CBool(oSetting.cnstCurrentOutputDC)
            rbtnModeCurrent_Current_DC_AC.Checked = CBool(oSetting.cnstCurrentOutputDCAC)
            rbtnModeCurrent_Current_DC_AC_KPPassive.Checked = CBool(oSetting.cnstCurrentOutputDCACKPPassive)
            rbtnModeCurrent_Current_DC_AC_KP.Checked = CBool(oSetting.cnstCurrentOutputDCACKP)

            ' Ramp shape uses the same rule: linear is set first, so exponential stays checked if
            ' both flags are non-zero.
            rbtnHardware_RampTime_Linear.Checked = CBool(oSetting.cnstHardwareRampTimeLinear)
            rbtnHardware_RampTime_Exponential.Checked = CBool(oSetting.cnstHardwareRampTimeExponential)

            ' Step count and timings come from the iRampConfiguration fields, not from settings,
            ' so they show its current contents.
            numRampConfiguration_StepTotal.Value = iRampConfiguration.sStepTotal
            numRampConfiguration_StepTotal.Text = iRampConfiguration.sStepTotal.ToString
            numRampConfiguration_TimeTotal.Value = iRampConfiguration.sTimeTotal
            numRampConfiguration_TimeTotal.Text = iRampConfiguration.sTimeTotal.ToString
            numRampConfiguration_TimeStep.Value = iRampConfiguration.sTimeStep
            numRampConfiguration_TimeStep.Text = iRampConfiguration.sTimeStep.ToString
            ' Each of the four mode buttons is set from its own flag via CBool. Buttons that share
            ' a container still follow last-checked-wins in this assignment order.
            rbtnRampConfiguration_Mode_Cycle.Checked = CBool(oSetting.cnstRampConfiguration_Mode_Cycle)
            rbtnRampConfiguration_Mode_NormalReverse.Checked = CBool(oSetting.cnstRampConfiguration_Mode_NormalReverse)
            rbtnRampConfiguration_Mode_Basic.Checked = CBool(oSetting.cnstRampConfiguration_Mode_Basic)
            rbtnRampConfiguration_Mode_Advanced.Checked = CBool(oSetting.cnstRampConfiguration_Mode_Advanced)

            ' The trackbar starts at the stored minimum step count. TrackBar.Value also throws
            ' outside the trackbar's Minimum..Maximum, so that range must include this setting.
            trackbarRampConfiguration_Position.Value = oSetting.cnstRampConfiguration_StepTotal_Min

            ' Vibration calculator inputs are set back to the saved values each time this runs.
            numVibrationCalculator_Input_Value.Value = oSetting.cnstVibrationCalculatorValue_Value
            numVibrationCalculator_Input_Value.Text = oSetting.cnstVibrationCalculatorValue_Value.ToString
            numVibrationCalculator_Input_ValueSpeed.Value = oSetting.cnstVibrationCalculatorSpeed_Value
            numVibrationCalculator_Input_ValueSpeed.Text = oSetting.cnstVibrationCalculatorSpeed_Value.ToString

            ' Hardware ramp time, period limit and watchdog come from gen* variables, so they show
            ' the working values rather than saved settings.
            numHardware_RampTime.Value = genHardwareRampTime
            numHardware_RampTime.Text = genHardwareRampTime.ToString
            numHardware_PeriodLimit.Value = genHardwarePeriodLimit
            numHardware_PeriodLimit.Text = genHardwarePeriodLimit.ToString
            numHardware_WatchDog.Value = genHardwareWatchDog
            numHardware_WatchDog.Text = genHardwareWatchDog.ToString

            ' Calibration coefficients come in multiply/add pairs for frequency, amplitude, DC
            ' offset and current. Each is loaded exactly as stored.
            numAdministration_Calibration_Frequency_CoefMulti.Value = oSetting.cnstCalibrationFrequencyMulti_Setting
            numAdministration_Calibration_Frequency_CoefMulti.Text = oSetting.cnstCalibrationFrequencyMulti_Setting.ToString
            numAdministration_Calibration_Frequency_CoefAdd.Value = oSetting.cnstCalibrationFrequencyAdd_Setting
            numAdministration_Calibration_Frequency_CoefAdd.Text = oSetting.cnstCalibrationFrequencyAdd_Setting.ToString
            numAdministration_Calibration_Amplitude_CoefMulti.Value = oSetting.cnstCalibrationAmplitudeMulti_Setting
            numAdministration_Calibration_Amplitude_CoefMulti.Text = oSetting.cnstCalibrationAmplitudeMulti_Setting.ToString
            numAdministration_Calibration_Amplitude_CoefAdd.Value = oSetting.cnstCalibrationAmplitudeAdd_Setting
            numAdministration_Calibration_Amplitude_CoefAdd.Text = oSetting.cnstCalibrationAmplitudeAdd_Setting.ToString
            numAdministration_Calibration_DCOffset_CoefMulti.Value = oSetting.cnstCalibrationDCOffsetMulti_Setting
            numAdministration_Calibration_DCOffset_CoefMulti.Text = oSetting.cnstCalibrationDCOffsetMulti_Setting.ToString
            numAdministration_Calibration_DCOffset_CoefAdd.Value = oSetting.cnstCalibrationDCOffsetAdd_Setting
            numAdministration_Calibration_DCOffset_CoefAdd.Text = oSetting.cnstCalibrationDCOffsetAdd_Setting.ToString
            numAdministration_Calibration_Current_CoefMulti.Value = oSetting.cnstCalibrationCurrentMulti_Setting
            numAdministration_Calibration_Current_CoefMulti.Text = oSetting.cnstCalibrationCurrentMulti_Setting.ToString
            numAdministration_Calibration_Current_CoefAdd.Value = oSetting.cnstCalibrationCurrentAdd_Setting
            numAdministration_Calibration_Current_CoefAdd.Text = oSetting.cnstCalibrationCurrentAdd_Setting.ToString
            ' Clears only the local reference. The settings object is untouched, and the code
            ' below keeps reaching it through My.MySettings.Default.
            oSetting = Nothing

            ' The list is selected first and read afterwards, because .Text returns the selected
            ' item. That text is then converted to Decimal as the paired box's Increment. An index
            ' past the list end throws. Item text that is not a number in the current culture
            ' fails the conversion. Either failure lands in the Catch.
            cboxCalculatorStep_Input.SelectedIndex = My.MySettings.Default.cnstCalculatorInput_Step_Setting
            ' Assigning the combo's Text to Increment relies on implicit String-to-Decimal
            ' conversion. For example, a selected item "0.1" becomes an increment of 0.1 in a
            ' culture that uses a dot as decimal separator.
            numCalculatorInput.Increment = cboxCalculatorStep_Input.Text
            cboxCalculatorStep_Output.SelectedIndex = My.MySettings.Default.cnstCalculatorOutput_Step_Setting
            numCalculatorOutput.Increment = cboxCalculatorStep_Output.Text
            ' One stored index, cnstSignalFrequency_Step_Setting, drives this list and the Signal
            ' and Speed frequency step lists below, so all of them open on the same position.
            cboxCalculatorStep_Frequency.SelectedIndex = My.MySettings.Default.cnstSignalFrequency_Step_Setting
            numModeSignal_Frequency.Increment = cboxCalculatorStep_Frequency.Text
            numCalculatorOutput_Frequency.Increment = cboxCalculatorStep_Frequency.Text
            ' The DC input lists only receive a selection. No Increment is taken from them.
            cboxCalculatorSignalDC_Input.SelectedIndex = My.MySettings.Default.cnstCalculatorSignalDCInput_Setting
            cboxCalculatorSignalDCStep_Output.SelectedIndex = My.MySettings.Default.cnstCalculatorSignalDCOutput_Step_Setting
            numCalculatorSignalDCValue_Output.Increment = cboxCalculatorSignalDCStep_Output.Text
            cboxCalculatorCurrentDC_Input.SelectedIndex = My.MySettings.Default.cnstCalculatorCurrentDCInput_Setting
            cboxCalculatorCurrentDCStep_Output.SelectedIndex = My.MySettings.Default.cnstCalculatorCurrentDCOutput_Step_Setting
            numCalculatorCurrentDCValue_Output.Increment = cboxCalculatorCurrentDCStep_Output.Text

            ' Both shape lists are selected by text rather than index, so each setting holds the
            ' item text itself.
            cboxModeSignal_SignalShape.Text = My.MySettings.Default.cnstSignalSignalShape_Setting
            cboxModeCurrent_SignalShape.Text = My.MySettings.Default.cnstCurrentSignalShape_Setting
            ' numModeSignal_Frequency and numCalculatorOutput_Frequency already got an Increment
            ' from cboxCalculatorStep_Frequency above. The next two lines overwrite it from this
            ' list, so the item at the same index in this list is the one that takes effect.
            cboxModeSignalStep_Frequency.SelectedIndex = My.MySettings.Default.cnstSignalFrequency_Step_Setting
            numModeSignal_Frequency.Increment = cboxModeSignalStep_Frequency.Text
            numCalculatorOutput_Frequency.Increment = cboxModeSignalStep_Frequency.Text
            ' The amplitude and RMS amplitude step lists share cnstSignalAmplitude_Step_Setting,
            ' so both open on the same index.
            cboxModeSignalStep_Amplitude.SelectedIndex = My.MySettings.Default.cnstSignalAmplitude_Step_Setting
            numModeSignal_Amplitude.Increment = cboxModeSignalStep_Amplitude.Text
            cboxModeSignalStep_AmplitudeRMS.SelectedIndex = My.MySettings.Default.cnstSignalAmplitude_Step_Setting
            numModeSignal_AmplitudeRMS.Increment = cboxModeSignalStep_AmplitudeRMS.Text
            ' These Signal, Signal DC, Speed and Current DC step lists are only selected, not
            ' refilled here. The items they already hold must therefore cover each stored index.
            cboxModeSignalStep_DCOffset.SelectedIndex = My.MySettings.Default.cnstSignalDCOffset_Step_Setting
            numModeSignal_DCOffset.Increment = cboxModeSignalStep_DCOffset.Text
            cboxModeSignalStep_KeyAngle.SelectedIndex = My.MySettings.Default.cnstSignalKeyAngle_Step_Setting
            numModeSignal_KeyAngle.Increment = cboxModeSignalStep_KeyAngle.Text
            cboxModeSignalStep_KeyPulseLength.SelectedIndex = My.MySettings.Default.cnstSignalKeyPulseLength_Step_Setting
            numModeSignal_KeyPulseLength.Increment = cboxModeSignalStep_KeyPulseLength.Text
            cboxModeSignalStep_Order.SelectedIndex = My.MySettings.Default.cnstSignalOrder_Step_Setting
            numModeSignal_Order.Increment = cboxModeSignalStep_Order.Text
            cboxModeSignalStep_KeyLevelHigh.SelectedIndex = My.MySettings.Default.cnstSignalKeyLevelHigh_Step_Setting
            numModeSignal_KeyLevelHigh.Increment = cboxModeSignalStep_KeyLevelHigh.Text
            cboxModeSignalStep_KeyLevelLow.SelectedIndex = My.MySettings.Default.cnstSignalKeyLevelLow_Step_Setting
            numModeSignal_KeyLevelLow.Increment = cboxModeSignalStep_KeyLevelLow.Text
            cboxModeSignalDCStep_DCOffset.SelectedIndex = My.MySettings.Default.cnstSignalDCDCOffset_Step_Setting
            numModeSignalDC_DCOffset.Increment = cboxModeSignalDCStep_DCOffset.Text
            ' Speed frequency reuses the signal frequency step index but reads its increment from
            ' its own list.
            cboxModeSpeedStep_Frequency.SelectedIndex = My.MySettings.Default.cnstSignalFrequency_Step_Setting
            numModeSpeed_Frequency.Increment = cboxModeSpeedStep_Frequency.Text
            cboxModeSpeedStep_Speed.SelectedIndex = My.MySettings.Default.cnstSpeedSpeed_Step_Setting
            numModeSpeed_Speed.Increment = cboxModeSpeedStep_Speed.Text
            cboxModeSpeedStep_Teeth.SelectedIndex = My.MySettings.Default.cnstSpeedTeeth_Step_Setting
            numModeSpeed_Teeth.Increment = cboxModeSpeedStep_Teeth.Text
            cboxModeCurrentDCStep_Current.SelectedIndex = My.MySettings.Default.cnstCurrentDCCurrent_Step_Setting
            numModeCurrentDC_Current.Increment = cboxModeCurrentDCStep_Current.Text
            ' Each Current-mode step list is refilled from the Signal step constants before
            ' selection. Signal and Current therefore offer the same step values, while each keeps
            ' its own stored cnstCurrent*_Step_Setting index. Clearing first keeps repeated calls
            ' from duplicating items.
            With cboxModeCurrentStep_Frequency
                ' BeginUpdate and EndUpdate suppress repainting while items are added. The
                ' selection is made only after EndUpdate, once the list is complete.
                .BeginUpdate()
                .Items.Clear()
                ' Five items are added, so the stored index must be 0 to 4. For example, index 2
                ' selects cnstSignalFrequency_Step_3.
                .Items.Add(My.MySettings.Default.cnstSignalFrequency_Step_1)
                .Items.Add(My.MySettings.Default.cnstSignalFrequency_Step_2)
                .Items.Add(My.MySettings.Default.cnstSignalFrequency_Step_3)
                .Items.Add(My.MySettings.Default.cnstSignalFrequency_Step_4)
                .Items.Add(My.MySettings.Default.cnstSignalFrequency_Step_5)
                .EndUpdate()
                .SelectedIndex = My.MySettings.Default.cnstCurrentFrequency_Step_Setting
                ' The Increment is read only after the selection, so .Text already holds the
                ' chosen step.
                numModeCurrent_Frequency.Increment = .Text
            End With
            With cboxModeCurrentStep_Amplitude
                .BeginUpdate()
                .Items.Clear()
                .Items.Add(My.MySettings.Default.cnstSignalAmplitude_Step_1)
                .Items.Add(My.MySettings.Default.cnstSignalAmplitude_Step_2)
                .Items.Add(My.MySettings.Default.cnstSignalAmplitude_Step_3)
                .Items.Add(My.MySettings.Default.cnstSignalAmplitude_Step_4)
                .Items.Add(My.MySettings.Default.cnstSignalAmplitude_Step_5)
                .EndUpdate()
                .SelectedIndex = My.MySettings.Default.cnstCurrentAmplitude_Step_Setting
                numModeCurrent_Amplitude.Increment = .Text
            End With
            With cboxModeCurrentStep_AmplitudeRMS
                .BeginUpdate()
                .Items.Clear()
                .Items.Add(My.MySettings.Default.cnstSignalAmplitude_Step_1)
                .Items.Add(My.MySettings.Default.cnstSignalAmplitude_Step_2)
                .Items.Add(My.MySettings.Default.cnstSignalAmplitude_Step_3)
                .Items.Add(My.MySettings.Default.cnstSignalAmplitude_Step_4)
                .Items.Add(My.MySettings.Default.cnstSignalAmplitude_Step_5)
                .EndUpdate()
                .SelectedIndex = My.MySettings.Default.cnstCurrentAmplitude_Step_Setting
                numModeCurrent_AmplitudeRMS.Increment = .Text
            End With
            ' The DC offset, key angle, pulse length and order lists hold four items each, so
            ' their stored indexes must be 0 to 3.
            With cboxModeCurrentStep_DCOffset
                .BeginUpdate()
                .Items.Clear()
                .Items.Add(My.MySettings.Default.cnstSignalDCOffset_Step_1)
                .Items.Add(My.MySettings.Default.cnstSignalDCOffset_Step_2)
                .Items.Add(My.MySettings.Default.cnstSignalDCOffset_Step_3)
                .Items.Add(My.MySettings.Default.cnstSignalDCOffset_Step_4)
                .EndUpdate()
                .SelectedIndex = My.MySettings.Default.cnstCurrentDCOffset_Step_Setting
                numModeCurrent_DCOffset.Increment = .Text
            End With
            With cboxModeCurrentStep_KeyAngle
                .BeginUpdate()
                .Items.Clear()
                .Items.Add(My.MySettings.Default.cnstSignalKeyAngle_Step_1)
                .Items.Add(My.MySettings.Default.cnstSignalKeyAngle_Step_2)
                .Items.Add(My.MySettings.Default.cnstSignalKeyAngle_Step_3)
                .Items.Add(My.MySettings.Default.cnstSignalKeyAngle_Step_4)
                .EndUpdate()
                .SelectedIndex = My.MySettings.Default.cnstCurrentKeyAngle_Step_Setting
                numModeCurrent_KeyAngle.Increment = .Text
            End With
            With cboxModeCurrentStep_KeyPulseLength
                .BeginUpdate()
                .Items.Clear()
                .Items.Add(My.MySettings.Default.cnstSignalKeyPulseLength_Step_1)
                .Items.Add(My.MySettings.Default.cnstSignalKeyPulseLength_Step_2)
                .Items.Add(My.MySettings.Default.cnstSignalKeyPulseLength_Step_3)
                .Items.Add(My.MySettings.Default.cnstSignalKeyPulseLength_Step_4)
                .EndUpdate()
                .SelectedIndex = My.MySettings.Default.cnstCurrentKeyPulseLength_Step_Setting
                numModeCurrent_KeyPulseLength.Increment = .Text
            End With
            With cboxModeCurrentStep_Order
                .BeginUpdate()
                .Items.Clear()
                .Items.Add(My.MySettings.Default.cnstSignalOrder_Step_1)
                .Items.Add(My.MySettings.Default.cnstSignalOrder_Step_2)
                .Items.Add(My.MySettings.Default.cnstSignalOrder_Step_3)
                .Items.Add(My.MySettings.Default.cnstSignalOrder_Step_4)
                .EndUpdate()
                .SelectedIndex = My.MySettings.Default.cnstCurrentOrder_Step_Setting
                numModeCurrent_Order.Increment = .Text
            End With
            ' The key level lists hold only three items, so valid indexes are 0 to 2.
            With cboxModeCurrentStep_KeyLevelHigh
                .BeginUpdate()
                .Items.Clear()
                .Items.Add(My.MySettings.Default.cnstSignalKeyLevelHigh_Step_1)
                .Items.Add(My.MySettings.Default.cnstSignalKeyLevelHigh_Step_2)
                .Items.Add(My.MySettings.Default.cnstSignalKeyLevelHigh_Step_3)
                .EndUpdate()
                .SelectedIndex = My.MySettings.Default.cnstCurrentKeyLevelHigh_Step_Setting
                numModeCurrent_KeyLevelHigh.Increment = .Text
            End With
            With cboxModeCurrentStep_KeyLevelLow
                .BeginUpdate()
                .Items.Clear()
                .Items.Add(My.MySettings.Default.cnstSignalKeyLevelLow_Step_1)
                .Items.Add(My.MySettings.Default.cnstSignalKeyLevelLow_Step_2)
                .Items.Add(My.MySettings.Default.cnstSignalKeyLevelLow_Step_3)
                .EndUpdate()
                .SelectedIndex = My.MySettings.Default.cnstCurrentKeyLevelLow_Step_Setting
                numModeCurrent_KeyLevelLow.Increment = .Text
            End With

            ' Range lists hold one "min ... max" text built with &, which formats each number in
            ' the current culture. For example, min 0 and max 100 give "0 ... 100". With one item,
            ' only index 0 selects it, and any larger stored index throws.
            With cboxModeSignalRange_Frequency
                .BeginUpdate()
                .Items.Clear()
                .Items.Add(My.MySettings.Default.cnstSignalFrequency_Min & " ... " & My.MySettings.Default.cnstSignalFrequency_Max)
                .EndUpdate()
                .SelectedIndex = My.MySettings.Default.cnstSignalFrequency_Range_Setting
                ' Disabled so the range is visible but cannot be changed from the list.
                .Enabled = False
            End With
            With cboxModeSignalRange_Amplitude
                .BeginUpdate()
                .Items.Clear()
                .Items.Add(My.MySettings.Default.cnstSignalAmplitude_Min & " ... " & My.MySettings.Default.cnstSignalAmplitude_Max)
                .EndUpdate()
                .SelectedIndex = My.MySettings.Default.cnstSignalAmplitude_Range_Setting
                .Enabled = False
            End With
            With cboxModeSignalRange_AmplitudeRMS
                .BeginUpdate()
                .Items.Clear()
                .Items.Add(My.MySettings.Default.cnstSignalAmplitude_Min & " ... " & My.MySettings.Default.cnstSignalAmplitude_Max)
                .EndUpdate()
                .SelectedIndex = My.MySettings.Default.cnstSignalAmplitude_Range_Setting
                .Enabled = False
            End With
            With cboxModeSignalRange_DCOffset
                .BeginUpdate()
                .Items.Clear()
                .Items.Add(My.MySettings.Default.cnstSignalDCOffset_Min & " ... " & My.MySettings.Default.cnstSignalDCOffset_Max)
                .EndUpdate()
                .SelectedIndex = My.MySettings.Default.cnstSignalDCOffset_Range_Setting
                .Enabled = False
            End With
            With cboxModeSignalRange_KeyAngle
                .BeginUpdate()
                .Items.Clear()
                .Items.Add(My.MySettings.Default.cnstSignalKeyAngle_Min & " ... " & My.MySettings.Default.cnstSignalKeyAngle_Max)
                .EndUpdate()
                .SelectedIndex = My.MySettings.Default.cnstSignalKeyAngle_Range_Setting
                .Enabled = False
            End With
            With cboxModeSignalRange_KeyPulseLength
                .BeginUpdate()
                .Items.Clear()
                .Items.Add(My.MySettings.Default.cnstSignalKeyPulseLength_Min & " ... " & My.MySettings.Default.cnstSignalKeyPulseLength_Max)
                .EndUpdate()
                .SelectedIndex = My.MySettings.Default.cnstSignalKeyPulseLength_Range_Setting
                .Enabled = False
            End With
            With cboxModeSignalRange_Order
                .BeginUpdate()
                .Items.Clear()
                .Items.Add(My.MySettings.Default.cnstSignalOrder_Min & " ... " & My.MySettings.Default.cnstSignalOrder_Max)
                .EndUpdate()
                .SelectedIndex = My.MySettings.Default.cnstSignalOrder_Range_Setting
                .Enabled = False
            End With
            With cboxModeSignalRange_KeyLevelHigh
                .BeginUpdate()
                .Items.Clear()
                .Items.Add(My.MySettings.Default.cnstSignalKeyLevelHigh_Min & " ... " & My.MySettings.Default.cnstSignalKeyLevelHigh_Max)
                .EndUpdate()
                .SelectedIndex = My.MySettings.Default.cnstSignalKeyLevelHigh_Range_Setting
                .Enabled = False
            End With
            With cboxModeSignalRange_KeyLevelLow
                .BeginUpdate()
                .Items.Clear()
                .Items.Add(My.MySettings.Default.cnstSignalKeyLevelLow_Min & " ... " & My.MySettings.Default.cnstSignalKeyLevelLow_Max)
                .EndUpdate()
                .SelectedIndex = My.MySettings.Default.cnstSignalKeyLevelLow_Range_Setting
                .Enabled = False
            End With

            ' Signal DC mode uses its own DC offset limits and range index.
            With cboxModeSignalDCRange_DCOffset
                .BeginUpdate()
                .Items.Clear()
                .Items.Add(My.MySettings.Default.cnstSignalDCDCOffset_Min & " ... " & My.MySettings.Default.cnstSignalDCDCOffset_Max)
                .EndUpdate()
                .SelectedIndex = My.MySettings.Default.cnstSignalDCDCOffset_Range_Setting
                .Enabled = False
            End With

            ' Speed frequency shows the signal frequency limits but takes its selection from
            ' cnstSpeedFrequency_Range_Setting.
            With cboxModeSpeedRange_Frequency
                .BeginUpdate()
                .Items.Clear()
                .Items.Add(My.MySettings.Default.cnstSignalFrequency_Min & " ... " & My.MySettings.Default.cnstSignalFrequency_Max)
                .EndUpdate()
                .SelectedIndex = My.MySettings.Default.cnstSpeedFrequency_Range_Setting
                .Enabled = False
            End With
            With cboxModeSpeedRange_Speed
                .BeginUpdate()
                .Items.Clear()
                .Items.Add(My.MySettings.Default.cnstSpeedSpeed_Min & " ... " & My.MySettings.Default.cnstSpeedSpeed_Max)
                .EndUpdate()
                .SelectedIndex = My.MySettings.Default.cnstSpeedSpeed_Range_Setting
                .Enabled = False
            End With
            With cboxModeSpeedRange_Teeth
                .BeginUpdate()
                .Items.Clear()
                .Items.Add(My.MySettings.Default.cnstSpeedTeeth_Min & " ... " & My.MySettings.Default.cnstSpeedTeeth_Max)
                .EndUpdate()
                .SelectedIndex = My.MySettings.Default.cnstSpeedTeeth_Range_Setting
                .Enabled = False
            End With

            ' The Current-mode range lists mix sources. Amplitude and DC offset show the DC
            ' current limits and index. Frequency, RMS amplitude, key angle, pulse length, order
            ' and key levels show the Signal limits.
            With cboxModeCurrentDCRange_Current
                .BeginUpdate()
                .Items.Clear()
                .Items.Add(My.MySettings.Default.cnstCurrentDCCurrent_Min & " ... " & My.MySettings.Default.cnstCurrentDCCurrent_Max)
                .EndUpdate()
                .SelectedIndex = My.MySettings.Default.cnstCurrentDCCurrent_Range_Setting
                .Enabled = False
            End With
            ' Unlike Speed, the Current frequency range also takes the Signal range index.
            With cboxModeCurrentRange_Frequency
                .BeginUpdate()
                .Items.Clear()
                .Items.Add(My.MySettings.Default.cnstSignalFrequency_Min & " ... " & My.MySettings.Default.cnstSignalFrequency_Max)
                .EndUpdate()
                .SelectedIndex = My.MySettings.Default.cnstSignalFrequency_Range_Setting
                .Enabled = False
            End With
            With cboxModeCurrentRange_Amplitude
                .BeginUpdate()
                .Items.Clear()
                .Items.Add(My.MySettings.Default.cnstCurrentDCCurrent_Min & " ... " & My.MySettings.Default.cnstCurrentDCCurrent_Max)
                .EndUpdate()
                .SelectedIndex = My.MySettings.Default.cnstCurrentDCCurrent_Range_Setting
                .Enabled = False
            End With
            ' RMS amplitude shows the Signal amplitude limits and index, not the current limits
            ' used for amplitude just above.
            With cboxModeCurrentRange_AmplitudeRMS
                .BeginUpdate()
                .Items.Clear()
                .Items.Add(My.MySettings.Default.cnstSignalAmplitude_Min & " ... " & My.MySettings.Default.cnstSignalAmplitude_Max)
                .EndUpdate()
                .SelectedIndex = My.MySettings.Default.cnstSignalAmplitude_Range_Setting
                .Enabled = False
            End With
            With cboxModeCurrentRange_DCOffset
                .BeginUpdate()
                .Items.Clear()
                .Items.Add(My.MySettings.Default.cnstCurrentDCCurrent_Min & " ... " & My.MySettings.Default.cnstCurrentDCCurrent_Max)
                .EndUpdate()
                .SelectedIndex = My.MySettings.Default.cnstCurrentDCCurrent_Range_Setting
                .Enabled = False
            End With
            ' From here on the limits are the Signal ones, but each index comes from the
            ' Current-specific range setting.
            With cboxModeCurrentRange_KeyAngle
                .BeginUpdate()
                .Items.Clear()
                .Items.Add(My.MySettings.Default.cnstSignalKeyAngle_Min & " ... " & My.MySettings.Default.cnstSignalKeyAngle_Max)
                .EndUpdate()
                .SelectedIndex = My.MySettings.Default.cnstCurrentKeyAngle_Range_Setting
                .Enabled = False
            End With
            With cboxModeCurrentRange_KeyPulseLength
                .BeginUpdate()
                .Items.Clear()
                .Items.Add(My.MySettings.Default.cnstSignalKeyPulseLength_Min & " ... " & My.MySettings.Default.cnstSignalKeyPulseLength_Max)
                .EndUpdate()
                .SelectedIndex = My.MySettings.Default.cnstCurrentKeyPulseLength_Range_Setting
                .Enabled = False
            End With
            With cboxModeCurrentRange_Order
                .BeginUpdate()
                .Items.Clear()
                .Items.Add(My.MySettings.Default.cnstSignalOrder_Min & " ... " & My.MySettings.Default.cnstSignalOrder_Max)
                .EndUpdate()
                .SelectedIndex = My.MySettings.Default.cnstCurrentOrder_Range_Setting
                .Enabled = False
            End With
            With cboxModeCurrentRange_KeyLevelHigh
                .BeginUpdate()
                .Items.Clear()
                .Items.Add(My.MySettings.Default.cnstSignalKeyLevelHigh_Min & " ... " & My.MySettings.Default.cnstSignalKeyLevelHigh_Max)
                .EndUpdate()
                .SelectedIndex = My.MySettings.Default.cnstCurrentKeyLevelHigh_Range_Setting
                .Enabled = False
            End With
            With cboxModeCurrentRange_KeyLevelLow
                .BeginUpdate()
                .Items.Clear()
                .Items.Add(My.MySettings.Default.cnstSignalKeyLevelLow_Min & " ... " & My.MySettings.Default.cnstSignalKeyLevelLow_Max)
                .EndUpdate()
                .SelectedIndex = My.MySettings.Default.cnstCurrentKeyLevelLow_Range_Setting
                .Enabled = False
            End With

            ' The sensor edit lists are set to their first item and disabled, so they act as
            ' read-only displays here.
            With cboxSensor_Edit_Active
                .BeginUpdate()
                .Items.Clear()
                ' strText_True is added first, so the initial selection is the true text.
                .Items.Add(strText_True)
                .Items.Add(strText_False)
                .EndUpdate()
                .SelectedIndex = 0
                .Enabled = False
            End With
            With cboxSensor_Edit_INType
                .BeginUpdate()
                .Items.Clear()
                ' Input types come from column 0 of rows 0 to 2 of arrCalculator, so arrCalculator
                ' must be filled with at least those three rows before this runs.
                .Items.Add(arrCalculator(0, 0).sText)
                .Items.Add(arrCalculator(1, 0).sText)
                .Items.Add(arrCalculator(2, 0).sText)
                .EndUpdate()
                .SelectedIndex = 0
                .Enabled = False
            End With
            With cboxSensor_Edit_INUnit
                .BeginUpdate()
                .Items.Clear()
                ' Unit texts depend on strUnit: "Metric" adds the sUnit_EU texts and "Imperial"
                ' adds the sUnit_US texts. Any other value adds nothing. SelectedIndex = 0 then
                ' throws on the empty list, ending the pass before the ramp type and command lists
                ' are filled.
                If strUnit = "Metric" Then
                    .Items.Add(arrCalculator(0, 0).sUnit_EU)
                    .Items.Add(arrCalculator(1, 0).sUnit_EU)
                    .Items.Add(arrCalculator(2, 0).sUnit_EU)
                End If
                If strUnit = "Imperial" Then
                    .Items.Add(arrCalculator(0, 0).sUnit_US)
                    .Items.Add(arrCalculator(1, 0).sUnit_US)
                    .Items.Add(arrCalculator(2, 0).sUnit_US)
                End If
                .EndUpdate()
                .SelectedIndex = 0
                .Enabled = False
            End With
            With cboxSensor_Edit_OUTUnit
                .BeginUpdate()
                .Items.Clear()
                If strUnit = "Metric" Then
                    ' Output units walk along row 0 across columns 1 to 3, whereas the input lists
                    ' walk down rows 0 to 2 of column 0.
                    .Items.Add(arrCalculator(0, 1).sUnit_EU)
                    .Items.Add(arrCalculator(0, 2).sUnit_EU)
                    .Items.Add(arrCalculator(0, 3).sUnit_EU)
                End If
                If strUnit = "Imperial" Then
                    .Items.Add(arrCalculator(0, 1).sUnit_US)
                    .Items.Add(arrCalculator(0, 2).sUnit_US)
                    .Items.Add(arrCalculator(0, 3).sUnit_US)
                End If
                .EndUpdate()
                .SelectedIndex = 0
                .Enabled = False
            End With

            With cboxRampSetup_Type
                .BeginUpdate()
                .Items.Clear()
                ' The two ramp input types are localized texts from the language resource, so the
                ' item text follows the resource culture. Index 0, the vibration entry, is
                ' selected.
                .Items.Add(My.Resources.resLanguageResource.ModeRampSetup_Input_Vibration)
                .Items.Add(My.Resources.resLanguageResource.ModeRampSetup_Input_Displacement)
                .EndUpdate()
                .SelectedIndex = 0
            End With

            With cboxAdministration_Command
                .BeginUpdate()
                .Items.Clear()
                ' Item 0 is a "..." placeholder, selected at the end so no command is chosen when
                ' the form opens. The list is rebuilt in this fixed order every time, so inserting
                ' or moving an item shifts the index of every item after it.
                .Items.Add("...")
                .Items.Add("HARDWARE - INFO")
                .Items.Add("MODE SIGNAL - OFF")
                .Items.Add("MODE SIGNAL - SINE")
                .Items.Add("MODE SIGNAL - SQUARE")
                .Items.Add("MODE SIGNAL - TRIANGLE")
                .Items.Add("MODE SIGNAL - SAW")
                .Items.Add("MODE SIGNAL - USER FUNCTION")
                .Items.Add("MODE SIGNAL DC")
                .Items.Add("MODE SPEED")
                .Items.Add("MODE CURRENT DC")
                .Items.Add("MODE CURRENT - ONLY DC")
                .Items.Add("MODE CURRENT - AC and DC")
                .Items.Add("MODE CURRENT - AC and DC with KP passive")
                .Items.Add("MODE CURRENT - AC and DC with KP active")
                .Items.Add("DEFAULT FUNCTION - READ")
                .Items.Add("DEFAULT FUNCTION - WRITE")
                .Items.Add("CALIBRATION - READ")
                .Items.Add("CALIBRATION - WRITE")
                .Items.Add("USER FUNCTION - READ - ASCII")
                .Items.Add("USER FUNCTION - READ - BIN")
                .Items.Add("USER FUNCTION - WRITE")
                .Items.Add("HARDWARE - WATCHDOG")
                .Items.Add("HARDWARE - PERIOD LIMIT")
                .Items.Add("HARDWARE - RAMP TIME - LINEAR")
                .Items.Add("HARDWARE - RAMP TIME - EXPONENTIAL")
                .Items.Add("HARDWARE - FIRMWARE")
                .Items.Add("HARDWARE - SERIAL NUMBER")
                .Items.Add("HARDWARE - FACTORY RESET")
                .EndUpdate()
                .SelectedIndex = 0
            End With

        Catch ex As Exception
            ' Errors are reported, not rethrown: prError_Information runs first. prError_Message
            ' then gets the method's location and one string joining the message with the stack
            ' trace. Controls already set keep their new values.
            prError_Information()
            prError_Message("modProcFunc - prFormControl_MySetting", ex.Message & ex.StackTrace)
        End Try
    End Sub

End Module
