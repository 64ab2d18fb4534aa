Partial Module modProcFunc


    ''' <summary>
    ''' Fills every step list and sets the range and decimal places of every numeric box and the
    ''' ramp trackbar. Each list is cleared before it is filled, so the method can run again without
    ''' doubling items.
    ''' </summary>
    Public Sub prFormControl_Prepare()

        Try
            With My.Settings
                ' <formCalculator>
                ' choose between data source by input
                ' combobox cboxCalculatorStep_Input
                With cboxCalculatorStep_Input
                    ' BeginUpdate and EndUpdate hold back redrawing while the items are added one
                    ' by one.
                    .BeginUpdate()
                    ' Clearing first keeps a repeated call from doubling the list. It also drops
                    ' the previous selection, so a step has to be selected again after each call.
                    .Items.Clear()

                    ' The order of the Add calls sets the item index: Step_1 is index 0 and Step_4
                    ' is index 3. Any selection by index depends on this order.
                    .Items.Add(My.Settings.cnstCalculatorInput_Step_1)
                    .Items.Add(My.Settings.cnstCalculatorInput_Step_2)
                    .Items.Add(My.Settings.cnstCalculatorInput_Step_3)
                    .Items.Add(My.Settings.cnstCalculatorInput_Step_4)
                    .EndUpdate()
                End With

                ' choose between units by output
                ' combobox cboxCalculatorStep_Output
                With cboxCalculatorStep_Output
                    .BeginUpdate()
                    .Items.Clear()

                    .Items.Add(My.Settings.cnstCalculatorOutput_Step_1)
                    .Items.Add(My.Settings.cnstCalculatorOutput_Step_2)
                    .Items.Add(My.Settings.cnstCalculatorOutput_Step_3)
                    .Items.Add(My.Settings.cnstCalculatorOutput_Step_4)
                    .Items.Add(My.Settings.cnstCalculatorOutput_Step_5)
                    .EndUpdate()
                End With

                ' choose between frequencies by output
                ' combobox cboxCalculatorStep_Frequency
                With cboxCalculatorStep_Frequency
                    .BeginUpdate()
                    .Items.Clear()

                    ' The same five frequency steps, in the same order, also fill the signal and
                    ' speed frequency lists, so an index means the same step in all three.
                    .Items.Add(My.Settings.cnstSignalFrequency_Step_1)
                    .Items.Add(My.Settings.cnstSignalFrequency_Step_2)
                    .Items.Add(My.Settings.cnstSignalFrequency_Step_3)
                    .Items.Add(My.Settings.cnstSignalFrequency_Step_4)
                    .Items.Add(My.Settings.cnstSignalFrequency_Step_5)
                    .EndUpdate()
                End With

                ' input value limitations 
                ' numeric up down numCalculatorInput
                numCalculatorInput.Minimum = My.Settings.cnstCalculatorInput_Min
                numCalculatorInput.Maximum = My.Settings.cnstCalculatorInput_Max
                ' DecimalPlaces must lie between 0 and 99, or NumericUpDown throws
                ' ArgumentOutOfRangeException and the rest of this method is skipped. It sets how
                ' many digits after the separator the box shows.
                numCalculatorInput.DecimalPlaces = My.Settings.cnstCalculatorInput_DecimalPlaces

                ' output value limitations 
                ' numeric up down numCalculatorOutput
                numCalculatorOutput.Minimum = My.Settings.cnstCalculatorOutput_Min
                numCalculatorOutput.Maximum = My.Settings.cnstCalculatorOutput_Max
                numCalculatorOutput.DecimalPlaces = My.Settings.cnstCalculatorOutput_DecimalPlaces

                ' output value limitations - frequency
                ' numeric up down numCalculatorOutput_Frequency
                numCalculatorOutput_Frequency.Minimum = My.Settings.cnstSignalFrequency_Min
                numCalculatorOutput_Frequency.Maximum = My.Settings.cnstSignalFrequency_Max
                numCalculatorOutput_Frequency.DecimalPlaces = My.Settings.cnstSignalFrequency_DecimalPlaces

                ' choose between data source by input
                ' combobox cboxCalculatorSignalDC_Input
                With cboxCalculatorSignalDC_Input
                    .BeginUpdate()
                    .Items.Clear()

                    ' Each item is built as text from two settings, with the _Max value first.
                    ' With a Max of 10 and a Min of 0 the item reads "10 ... 0". The & operator
                    ' turns the numbers into text with the current culture, so the decimal
                    ' separator follows the Windows regional setting.
                    .Items.Add(My.Settings.cnstCalculatorSignalDCInput_1_Max & " ... " & My.Settings.cnstCalculatorSignalDCInput_1_Min)
                    .Items.Add(My.Settings.cnstCalculatorSignalDCInput_2_Max & " ... " & My.Settings.cnstCalculatorSignalDCInput_2_Min)
                    ' The fixed text item always sits at index 2, after the two ranges taken from
                    ' settings.
                    .Items.Add("USER SETTING")
                    .EndUpdate()
                End With

                ' choose between units by output
                ' combobox cboxCalculatorSignalDCStep_Output
                With cboxCalculatorSignalDCStep_Output
                    .BeginUpdate()
                    .Items.Clear()

                    .Items.Add(My.Settings.cnstCalculatorSignalDCOutput_Step_1)
                    .Items.Add(My.Settings.cnstCalculatorSignalDCOutput_Step_2)
                    .Items.Add(My.Settings.cnstCalculatorSignalDCOutput_Step_3)
                    .EndUpdate()
                End With

                ' input (min) value limitations 
                ' numeric up down numCalculatorSignalDCMin_Input
                numCalculatorSignalDCMin_Input.Minimum = My.Settings.cnstCalculatorSignalDCInputMin_Min
                numCalculatorSignalDCMin_Input.Maximum = My.Settings.cnstCalculatorSignalDCInputMin_Max
                numCalculatorSignalDCMin_Input.DecimalPlaces = My.Settings.cnstCalculatorSignalDCInputMin_DecimalPlaces

                ' input (max) value limitations 
                ' numeric up down numCalculatorSignalDCMax_Input
                numCalculatorSignalDCMax_Input.Minimum = My.Settings.cnstCalculatorSignalDCInputMax_Min
                numCalculatorSignalDCMax_Input.Maximum = My.Settings.cnstCalculatorSignalDCInputMax_Max
                numCalculatorSignalDCMax_Input.DecimalPlaces = My.Settings.cnstCalculatorSignalDCInputMax_DecimalPlaces

                ' output (min) value limitations 
                ' numeric up down numCalculatorSignalDCMin_Output
                numCalculatorSignalDCMin_Output.Minimum = My.Settings.cnstCalculatorSignalDCOutputMin_Min
                numCalculatorSignalDCMin_Output.Maximum = My.Settings.cnstCalculatorSignalDCOutputMin_Max
                numCalculatorSignalDCMin_Output.DecimalPlaces = My.Settings.cnstCalculatorSignalDCOutputMin_DecimalPlaces

                ' output (max) value limitations 
                ' numeric up down numCalculatorSignalDCMax_Output
                numCalculatorSignalDCMax_Output.Minimum = My.Settings.cnstCalculatorSignalDCOutputMax_Min
                numCalculatorSignalDCMax_Output.Maximum = My.Settings.cnstCalculatorSignalDCOutputMax_Max
                numCalculatorSignalDCMax_Output.DecimalPlaces = My.Settings.cnstCalculatorSignalDCOutputMax_DecimalPlaces

                ' output (value) value limitations 
                ' numeric up down numCalculatorSignalDC_Output
                numCalculatorSignalDCValue_Output.Minimum = numCalculatorSignalDCMin_Output.Value
                ' If the Max box value is below the Min box value, NumericUpDown lowers Minimum to
                ' the new Maximum, and the range shrinks to that one value. Example: a Min box of
                ' 4 and a Max box of 20 give a range of 4 to 20, and a current value of 0 is moved
                ' up to 4.
                numCalculatorSignalDCValue_Output.Maximum = numCalculatorSignalDCMax_Output.Value
                numCalculatorSignalDCValue_Output.DecimalPlaces = My.Settings.cnstCalculatorSignalDCOutputValue_DecimalPlaces

                ' choose between data source by input - CurrentDC
                ' combobox cboxCalculatorCurrentDC_Input
                With cboxCalculatorCurrentDC_Input
                    .BeginUpdate()
                    .Items.Clear()

                    ' Here the lower bound comes first, as "_Min ... _Max". With 4 and 20 the item
                    ' reads "4 ... 20", the reverse of the order in the signal DC input list.
                    .Items.Add(My.Settings.cnstCalculatorCurrentDCInput_1_Min & " ... " & My.Settings.cnstCalculatorCurrentDCInput_1_Max)
                    .Items.Add(My.Settings.cnstCalculatorCurrentDCInput_2_Min & " ... " & My.Settings.cnstCalculatorCurrentDCInput_2_Max)
                    .Items.Add(My.Settings.cnstCalculatorCurrentDCInput_3_Min & " ... " & My.Settings.cnstCalculatorCurrentDCInput_3_Max)
                    .EndUpdate()
                End With

                ' choose between units by output - CurrentDC
                ' combobox cboxCalculatorCurrentDCStep_Output
                With cboxCalculatorCurrentDCStep_Output
                    .BeginUpdate()
                    .Items.Clear()

                    .Items.Add(My.Settings.cnstCalculatorCurrentDCOutput_Step_1)
                    .Items.Add(My.Settings.cnstCalculatorCurrentDCOutput_Step_2)
                    .Items.Add(My.Settings.cnstCalculatorCurrentDCOutput_Step_3)
                    .EndUpdate()
                End With

                ' input (min) value limitations - CurrentDC
                ' numeric up down numCalculatorCurrentDCMin_Output
                numCalculatorCurrentDCMin_Output.Minimum = My.Settings.cnstCalculatorCurrentDCMin_Min
                numCalculatorCurrentDCMin_Output.Maximum = My.Settings.cnstCalculatorCurrentDCMin_Max
                numCalculatorCurrentDCMin_Output.DecimalPlaces = My.Settings.cnstCalculatorCurrentDCMin_DecimalPlaces

                ' input (max) value limitations - CurrentDC
                ' numeric up down numCalculatorCurrentDCMax_Output
                numCalculatorCurrentDCMax_Output.Minimum = My.Settings.cnstCalculatorCurrentDCMax_Min
                numCalculatorCurrentDCMax_Output.Maximum = My.Settings.cnstCalculatorCurrentDCMax_Max
                numCalculatorCurrentDCMax_Output.DecimalPlaces = My.Settings.cnstCalculatorCurrentDCMax_DecimalPlaces

                ' output (value) value limitations - CurrentDC
                ' numeric up down numCalculatorCurrentDCValue_Output
                numCalculatorCurrentDCValue_Output.Minimum = numCalculatorCurrentDCMin_Output.Value
                numCalculatorCurrentDCValue_Output.Maximum = numCalculatorCurrentDCMax_Output.Value
                numCalculatorCurrentDCValue_Output.DecimalPlaces = My.Settings.cnstCalculatorCurrentDCValue_DecimalPlaces
                ' </formCalculator>

                ' <ramp setup>
                ' PARAMETERS / PARAMETER LIMITS
                ' input sensitivity: electrical signal sensitiveity (volts/g)
                ' numeric up down numRampSetup_Sensitivity
                numRampSetup_Sensitivity.Minimum = My.Settings.cnstCalculatorInput_Min
                numRampSetup_Sensitivity.Maximum = My.Settings.cnstCalculatorInput_Max
                numRampSetup_Sensitivity.DecimalPlaces = My.Settings.cnstCalculatorInput_DecimalPlaces

                ' signal frequency: frequancy of signal (Hz)
                ' numeric up down numRampSetup_Frequency
                numRampSetup_Frequency.Minimum = My.Settings.cnstSignalFrequency_Min
                numRampSetup_Frequency.Maximum = My.Settings.cnstSignalFrequency_Max
                numRampSetup_Frequency.DecimalPlaces = My.Settings.cnstSignalFrequency_DecimalPlaces

                ' signal voltage: minimal electrical signal (volts)
                ' numeric up down numRampSetup_Voltage_Min
                numRampSetup_Voltage_Min.Minimum = My.Settings.cnstRampSetupVoltage_Min
                numRampSetup_Voltage_Min.Maximum = My.Settings.cnstRampSetupVoltage_Max
                numRampSetup_Voltage_Min.DecimalPlaces = My.Settings.cnstRampSetupVoltage_DecimalPlaces

                ' signal voltage: maximal electrical signal (volts)
                ' numeric up down numRampSetup_Voltage_Max
                numRampSetup_Voltage_Max.Minimum = My.Settings.cnstRampSetupVoltage_Min
                numRampSetup_Voltage_Max.Maximum = My.Settings.cnstRampSetupVoltage_Max
                numRampSetup_Voltage_Max.DecimalPlaces = My.Settings.cnstRampSetupVoltage_DecimalPlaces

                ' signal value: minimal physical signal (g)
                ' numeric up down numRampSetup_Value_Min
                numRampSetup_Value_Min.Minimum = My.Settings.cnstRampSetupValue_Min
                numRampSetup_Value_Min.Maximum = My.Settings.cnstRampSetupValue_Max
                numRampSetup_Value_Min.DecimalPlaces = My.Settings.cnstRampSetupValue_DecimalPlaces

                ' signal value: maximal physical signal (g)
                ' numeric up down numRampSetup_Value_Max
                numRampSetup_Value_Max.Minimum = My.Settings.cnstRampSetupValue_Min
                numRampSetup_Value_Max.Maximum = My.Settings.cnstRampSetupValue_Max
                numRampSetup_Value_Max.DecimalPlaces = My.Settings.cnstRampSetupValue_DecimalPlaces

                ' signal value limit: negative danger value
                ' numeric up down numRampSetup_ValueLimit_DangerNeg
                numRampSetup_ValueLimit_DangerNeg.Minimum = My.Settings.cnstRampSetupValue_Min
                numRampSetup_ValueLimit_DangerNeg.Maximum = My.Settings.cnstRampSetupValue_Max
                numRampSetup_ValueLimit_DangerNeg.DecimalPlaces = My.Settings.cnstRampSetupValue_DecimalPlaces

                ' signal value limit: negative alert value
                ' numeric up down numRampSetup_ValueLimit_AlertNeg
                numRampSetup_ValueLimit_AlertNeg.Minimum = My.Settings.cnstRampSetupValue_Min
                numRampSetup_ValueLimit_AlertNeg.Maximum = My.Settings.cnstRampSetupValue_Max
                numRampSetup_ValueLimit_AlertNeg.DecimalPlaces = My.Settings.cnstRampSetupValue_DecimalPlaces

                ' signal value limit: positive alert value
                ' numeric up down numRampSetup_ValueLimit_AlertPos
                numRampSetup_ValueLimit_AlertPos.Minimum = My.Settings.cnstRampSetupValue_Min
                numRampSetup_ValueLimit_AlertPos.Maximum = My.Settings.cnstRampSetupValue_Max
                numRampSetup_ValueLimit_AlertPos.DecimalPlaces = My.Settings.cnstRampSetupValue_DecimalPlaces

                ' signal value limit: positive danger value
                ' numeric up down numRampSetup_ValueLimit_DangerPos
                numRampSetup_ValueLimit_DangerPos.Minimum = My.Settings.cnstRampSetupValue_Min
                numRampSetup_ValueLimit_DangerPos.Maximum = My.Settings.cnstRampSetupValue_Max
                numRampSetup_ValueLimit_DangerPos.DecimalPlaces = My.Settings.cnstRampSetupValue_DecimalPlaces

                ' signal value tolerance: physical signal tolerance (g)
                ' numeric up down numRampSetup_Tolerance
                numRampSetup_Tolerance.Minimum = My.Settings.cnstRampSetupTolerance_Min
                numRampSetup_Tolerance.Maximum = My.Settings.cnstRampSetupTolerance_Max
                numRampSetup_Tolerance.DecimalPlaces = My.Settings.cnstRampSetupTolerance_DecimalPlaces
                ' </ramp setup>

                ' <signal>
                ' signal shape list
                With cboxModeSignal_SignalShape
                    .BeginUpdate()
                    .Items.Clear()
                    ' Off is index 0. The current mode shape list is filled with the same six
                    ' settings in the same order, so a shape index means the same shape in both
                    ' lists.
                    .Items.Add(My.Settings.cnstSignalShape_Off)
                    .Items.Add(My.Settings.cnstSignalShape_Sine)
                    .Items.Add(My.Settings.cnstSignalShape_Square)
                    .Items.Add(My.Settings.cnstSignalShape_Triangle)
                    .Items.Add(My.Settings.cnstSignalShape_Saw)
                    .Items.Add(My.Settings.cnstSignalShape_UserSignal)
                    .EndUpdate()
                End With

                ' choose between signal frequency by output
                ' used in mode SIGNAL AC
                ' combobox cboxModeSignalStep_Frequency
                With cboxModeSignalStep_Frequency
                    .BeginUpdate()
                    .Items.Clear()

                    .Items.Add(My.Settings.cnstSignalFrequency_Step_1)
                    .Items.Add(My.Settings.cnstSignalFrequency_Step_2)
                    .Items.Add(My.Settings.cnstSignalFrequency_Step_3)
                    .Items.Add(My.Settings.cnstSignalFrequency_Step_4)
                    .Items.Add(My.Settings.cnstSignalFrequency_Step_5)
                    .EndUpdate()
                End With

                ' choose between signal amplitude (peak to peak) by output
                ' used in mode SIGNAL AC
                ' combobox cboxModeSignalStep_Amplitude
                With cboxModeSignalStep_Amplitude
                    .BeginUpdate()
                    .Items.Clear()

                    .Items.Add(My.Settings.cnstSignalAmplitude_Step_1)
                    .Items.Add(My.Settings.cnstSignalAmplitude_Step_2)
                    .Items.Add(My.Settings.cnstSignalAmplitude_Step_3)
                    .Items.Add(My.Settings.cnstSignalAmplitude_Step_4)
                    .Items.Add(My.Settings.cnstSignalAmplitude_Step_5)
                    .EndUpdate()
                End With

                ' choose between signal amplitude (RMS) by output
                ' used in mode SIGNAL AC
                ' combobox cboxModeSignalStep_AmplitudeRMS
                With cboxModeSignalStep_AmplitudeRMS
                    .BeginUpdate()
                    .Items.Clear()

                    ' The RMS step list holds the same amplitude steps as the peak-to-peak list.
                    .Items.Add(My.Settings.cnstSignalAmplitude_Step_1)
                    .Items.Add(My.Settings.cnstSignalAmplitude_Step_2)
                    .Items.Add(My.Settings.cnstSignalAmplitude_Step_3)
                    .Items.Add(My.Settings.cnstSignalAmplitude_Step_4)
                    .Items.Add(My.Settings.cnstSignalAmplitude_Step_5)
                    .EndUpdate()
                End With

                ' choose between signal DC offset by output
                ' used in mode SIGNAL AC
                ' combobox cboxModeSignalStep_DCOffset
                With cboxModeSignalStep_DCOffset
                    .BeginUpdate()
                    .Items.Clear()

                    .Items.Add(My.Settings.cnstSignalDCOffset_Step_1)
                    .Items.Add(My.Settings.cnstSignalDCOffset_Step_2)
                    .Items.Add(My.Settings.cnstSignalDCOffset_Step_3)
                    .Items.Add(My.Settings.cnstSignalDCOffset_Step_4)
                    .EndUpdate()
                End With

                ' choose between signal key angle by output
                ' used in mode SIGNAL AC
                ' combobox cboxModeSignalStep_KeyAngle
                With cboxModeSignalStep_KeyAngle
                    .BeginUpdate()
                    .Items.Clear()

                    .Items.Add(My.Settings.cnstSignalKeyAngle_Step_1)
                    .Items.Add(My.Settings.cnstSignalKeyAngle_Step_2)
                    .Items.Add(My.Settings.cnstSignalKeyAngle_Step_3)
                    .Items.Add(My.Settings.cnstSignalKeyAngle_Step_4)
                    .EndUpdate()
                End With

                ' choose between signal key pulse length by output
                ' used in mode SIGNAL AC
                ' combobox cboxModeSignalStep_KeyPulseLength
                With cboxModeSignalStep_KeyPulseLength
                    .BeginUpdate()
                    .Items.Clear()

                    .Items.Add(My.Settings.cnstSignalKeyPulseLength_Step_1)
                    .Items.Add(My.Settings.cnstSignalKeyPulseLength_Step_2)
                    .Items.Add(My.Settings.cnstSignalKeyPulseLength_Step_3)
                    .Items.Add(My.Settings.cnstSignalKeyPulseLength_Step_4)
                    .EndUpdate()
                End With

                ' choose between signal order by output
                ' used in mode SIGNAL AC
                ' combobox cboxModeSignalStep_Order
                With cboxModeSignalStep_Order
                    .BeginUpdate()
                    .Items.Clear()

                    .Items.Add(My.Settings.cnstSignalOrder_Step_1)
                    .Items.Add(My.Settings.cnstSignalOrder_Step_2)
                    .Items.Add(My.Settings.cnstSignalOrder_Step_3)
                    .Items.Add(My.Settings.cnstSignalOrder_Step_4)
                    .EndUpdate()
                End With

                ' choose between signal key level high by output
                ' used in mode SIGNAL AC
                ' combobox cboxModeSignalStep_KeyLevelHigh
                With cboxModeSignalStep_KeyLevelHigh
                    .BeginUpdate()
                    .Items.Clear()

                    .Items.Add(My.Settings.cnstSignalKeyLevelHigh_Step_1)
                    .Items.Add(My.Settings.cnstSignalKeyLevelHigh_Step_2)
                    .Items.Add(My.Settings.cnstSignalKeyLevelHigh_Step_3)
                    .EndUpdate()
                End With

                ' choose between signal key level low by output
                ' used in mode SIGNAL AC
                ' combobox cboxModeSignalStep_KeyLevelLow
                With cboxModeSignalStep_KeyLevelLow
                    .BeginUpdate()
                    .Items.Clear()

                    .Items.Add(My.Settings.cnstSignalKeyLevelLow_Step_1)
                    .Items.Add(My.Settings.cnstSignalKeyLevelLow_Step_2)
                    .Items.Add(My.Settings.cnstSignalKeyLevelLow_Step_3)
                    .EndUpdate()
                End With

                ' input value limitations - signal frequency
                ' numeric up down numModeSignal_Frequency
                numModeSignal_Frequency.Minimum = My.Settings.cnstSignalFrequency_Min
                numModeSignal_Frequency.Maximum = My.Settings.cnstSignalFrequency_Max
                numModeSignal_Frequency.DecimalPlaces = My.Settings.cnstSignalFrequency_DecimalPlaces

                ' input value limitations - signal amplitude (peak to peak)
                ' numeric up down numModeSignal_Amplitude
                numModeSignal_Amplitude.Minimum = My.Settings.cnstSignalAmplitude_Min
                numModeSignal_Amplitude.Maximum = My.Settings.cnstSignalAmplitude_Max
                numModeSignal_Amplitude.DecimalPlaces = My.Settings.cnstSignalAmplitude_DecimalPlaces

                ' input value limitations - signal amplitude (RMS)
                ' numeric up down numModeSignal_AmplitudeRMS
                numModeSignal_AmplitudeRMS.Minimum = My.Settings.cnstSignalAmplitude_Min
                numModeSignal_AmplitudeRMS.Maximum = My.Settings.cnstSignalAmplitude_Max
                numModeSignal_AmplitudeRMS.DecimalPlaces = My.Settings.cnstSignalAmplitude_DecimalPlaces

                ' input value limitations - signal DC offset
                ' numeric up down numModeSignal_DCOffset
                numModeSignal_DCOffset.Minimum = My.Settings.cnstSignalDCOffset_Min
                numModeSignal_DCOffset.Maximum = My.Settings.cnstSignalDCOffset_Max
                numModeSignal_DCOffset.DecimalPlaces = My.Settings.cnstSignalDCOffset_DecimalPlaces

                ' input value limitations - signal key angle
                ' numeric up down numModeSignal_KeyAngle
                numModeSignal_KeyAngle.Minimum = CType(My.Settings.cnstSignalKeyAngle_Min, Integer)
                numModeSignal_KeyAngle.Maximum = CType(My.Settings.cnstSignalKeyAngle_Max, Integer)
                numModeSignal_KeyAngle.DecimalPlaces = CType(My.Settings.cnstSignalKeyAngle_DecimalPlaces, Integer)

                ' input value limitations - signal key pulse length
                ' numeric up down numModeSignal_KeyPulseLength
                numModeSignal_KeyPulseLength.Minimum = CType(My.Settings.cnstSignalKeyPulseLength_Min, Integer)
                numModeSignal_KeyPulseLength.Maximum = CType(My.Settings.cnstSignalKeyPulseLength_Max, Integer)
                numModeSignal_KeyPulseLength.DecimalPlaces = CType(My.Settings.cnstSignalKeyPulseLength_DecimalPlaces, Integer)

                ' input value limitations - signal order
                ' numeric up down numModeSignal_Order
                numModeSignal_Order.Minimum = CType(My.Settings.cnstSignalOrder_Min, Integer)
                numModeSignal_Order.Maximum = CType(My.Settings.cnstSignalOrder_Max, Integer)
                numModeSignal_Order.DecimalPlaces = CType(My.Settings.cnstSignalOrder_DecimalPlaces, Integer)

                ' input value limitations - signal key level high
                ' window frmSignal
                ' numeric up down numModeSignal_KeyLevelHigh
                numModeSignal_KeyLevelHigh.Minimum = My.Settings.cnstSignalKeyLevelHigh_Min
                numModeSignal_KeyLevelHigh.Maximum = My.Settings.cnstSignalKeyLevelHigh_Max
                numModeSignal_KeyLevelHigh.DecimalPlaces = My.Settings.cnstSignalKeyLevelHigh_DecimalPlaces

                ' input value limitations - signal key level low
                ' numeric up down numModeSignal_KeyLevelLow
                numModeSignal_KeyLevelLow.Minimum = My.Settings.cnstSignalKeyLevelLow_Min
                numModeSignal_KeyLevelLow.Maximum = My.Settings.cnstSignalKeyLevelLow_Max
                numModeSignal_KeyLevelLow.DecimalPlaces = My.Settings.cnstSignalKeyLevelLow_DecimalPlaces

                ' choose between signal DC offset by output
                ' used in mode SIGNAL DC
                ' combobox cboxModeSignalDCStep_DCOffset
                With cboxModeSignalDCStep_DCOffset
                    .BeginUpdate()
                    .Items.Clear()

                    ' The SIGNAL DC offset uses its own cnstSignalDCDCOffset steps and limits,
                    ' apart from the SIGNAL AC offset settings above.
                    .Items.Add(My.Settings.cnstSignalDCDCOffset_Step_1)
                    .Items.Add(My.Settings.cnstSignalDCDCOffset_Step_2)
                    .Items.Add(My.Settings.cnstSignalDCDCOffset_Step_3)
                    .Items.Add(My.Settings.cnstSignalDCDCOffset_Step_4)
                    .EndUpdate()
                End With

                ' input value limitations - signal DC offset - SIGNAL DC
                ' numeric up down numModeSignalDC_DCOffset
                numModeSignalDC_DCOffset.Minimum = My.Settings.cnstSignalDCDCOffset_Min
                numModeSignalDC_DCOffset.Maximum = My.Settings.cnstSignalDCDCOffset_Max
                numModeSignalDC_DCOffset.DecimalPlaces = My.Settings.cnstSignalDCDCOffset_DecimalPlaces

                ' <signal>

                ' <speed>
                ' choose between speed frequency by output
                ' used in mode SIGNAL AC
                ' combobox cboxModeSpeedStep_Frequency
                With cboxModeSpeedStep_Frequency
                    .BeginUpdate()
                    .Items.Clear()

                    .Items.Add(My.Settings.cnstSignalFrequency_Step_1)
                    .Items.Add(My.Settings.cnstSignalFrequency_Step_2)
                    .Items.Add(My.Settings.cnstSignalFrequency_Step_3)
                    .Items.Add(My.Settings.cnstSignalFrequency_Step_4)
                    .Items.Add(My.Settings.cnstSignalFrequency_Step_5)
                    .EndUpdate()
                End With

                ' choose between speed frequency by output
                ' used in mode SIGNAL AC
                ' combobox cboxModeSpeedStep_Speed
                With cboxModeSpeedStep_Speed
                    .BeginUpdate()
                    .Items.Clear()

                    .Items.Add(My.Settings.cnstSpeedSpeed_Step_1)
                    .Items.Add(My.Settings.cnstSpeedSpeed_Step_2)
                    .Items.Add(My.Settings.cnstSpeedSpeed_Step_3)
                    .Items.Add(My.Settings.cnstSpeedSpeed_Step_4)
                    .Items.Add(My.Settings.cnstSpeedSpeed_Step_5)
                    .EndUpdate()
                End With

                ' choose between speed teeth by output
                ' used in mode SIGNAL AC
                ' combobox cboxModeSpeedStep_Teeth
                With cboxModeSpeedStep_Teeth
                    .BeginUpdate()
                    .Items.Clear()

                    .Items.Add(My.Settings.cnstSpeedTeeth_Step_1)
                    .Items.Add(My.Settings.cnstSpeedTeeth_Step_2)
                    .Items.Add(My.Settings.cnstSpeedTeeth_Step_3)
                    .EndUpdate()
                End With

                ' input value limitations - speed frequency
                ' numeric up down numModeSignal_Frequency
                numModeSpeed_Frequency.Minimum = My.Settings.cnstSignalFrequency_Min
                numModeSpeed_Frequency.Maximum = My.Settings.cnstSignalFrequency_Max
                numModeSpeed_Frequency.DecimalPlaces = My.Settings.cnstSignalFrequency_DecimalPlaces

                ' input value limitations - speed speed
                ' numeric up down numModeSpeed_Speed
                numModeSpeed_Speed.Minimum = My.Settings.cnstSpeedSpeed_Min
                numModeSpeed_Speed.Maximum = My.Settings.cnstSpeedSpeed_Max
                numModeSpeed_Speed.DecimalPlaces = My.Settings.cnstSpeedSpeed_DecimalPlaces

                ' input value limitations - speed teeth
                ' numeric up down numModeSpeed_Teeth
                numModeSpeed_Teeth.Minimum = My.Settings.cnstSpeedTeeth_Min
                numModeSpeed_Teeth.Maximum = My.Settings.cnstSpeedTeeth_Max
                numModeSpeed_Teeth.DecimalPlaces = My.Settings.cnstSpeedTeeth_DecimalPlaces

                ' input value limitations - speed ramp total time
                ' numeric up down numModeSpeed_Speed_RampTimeTotal
                numModeSpeed_Speed_RampTimeTotal.Minimum = CType(My.Settings.cnstSpeedRampTimeTotal_Min, Integer)
                numModeSpeed_Speed_RampTimeTotal.Maximum = CType(My.Settings.cnstSpeedRampTimeTotal_Max, Integer)
                numModeSpeed_Speed_RampTimeTotal.DecimalPlaces = CType(My.Settings.cnstSpeedRampTimeTotal_DecimalPlaces, Integer)

                ' input value limitations - speed ramp acceleration
                ' numeric up down numModeSpeed_Speed_RampAcceleration
                numModeSpeed_Speed_RampAcceleration.Minimum = My.Settings.cnstSpeedRampAcceleration_Min
                numModeSpeed_Speed_RampAcceleration.Maximum = My.Settings.cnstSpeedRampAcceleration_Max
                numModeSpeed_Speed_RampAcceleration.DecimalPlaces = My.Settings.cnstSpeedRampAcceleration_DecimalPlaces

                ' input value limitations - speed ramp start frequency
                ' numeric up down numModeSpeed_Speed_RampSpeed_Start
                numModeSpeed_Speed_RampSpeed_Start.Minimum = My.Settings.cnstSpeedSpeed_Min
                numModeSpeed_Speed_RampSpeed_Start.Maximum = My.Settings.cnstSpeedSpeed_Max
                numModeSpeed_Speed_RampSpeed_Start.DecimalPlaces = My.Settings.cnstSpeedSpeed_DecimalPlaces

                ' input value limitations - speed ramp stop frequency
                ' numeric up down numModeSpeed_speed_RampSpeed_Stop
                numModeSpeed_Speed_RampSpeed_Stop.Minimum = My.Settings.cnstSpeedSpeed_Min
                numModeSpeed_Speed_RampSpeed_Stop.Maximum = My.Settings.cnstSpeedSpeed_Max
                numModeSpeed_Speed_RampSpeed_Stop.DecimalPlaces = My.Settings.cnstSpeedSpeed_DecimalPlaces
                ' <speed>

                ' <current DC>
                ' choose between current DC by output
                ' used in mode current DC
                ' combobox cboxModeCurrentDCStep_Current
                With cboxModeCurrentDCStep_Current
                    .BeginUpdate()
                    .Items.Clear()

                    .Items.Add(My.Settings.cnstCurrentDCCurrent_Step_1)
                    .Items.Add(My.Settings.cnstCurrentDCCurrent_Step_2)
                    .Items.Add(My.Settings.cnstCurrentDCCurrent_Step_3)
                    .Items.Add(My.Settings.cnstCurrentDCCurrent_Step_4)
                    .EndUpdate()
                End With

                ' input value limitations - current DC current
                ' numeric up down numModeCurrentDC_Current
                numModeCurrentDC_Current.Minimum = My.Settings.cnstCurrentDCCurrent_Min
                numModeCurrentDC_Current.Maximum = My.Settings.cnstCurrentDCCurrent_Max
                numModeCurrentDC_Current.DecimalPlaces = My.Settings.cnstCurrentDCCurrent_DecimalPlaces
                ' <modes>

                ' <mode Current (AC)>
                ' signal shape
                With cboxModeCurrent_SignalShape
                    .BeginUpdate()
                    .Items.Clear()
                    .Items.Add(My.Settings.cnstSignalShape_Off)
                    .Items.Add(My.Settings.cnstSignalShape_Sine)
                    .Items.Add(My.Settings.cnstSignalShape_Square)
                    .Items.Add(My.Settings.cnstSignalShape_Triangle)
                    .Items.Add(My.Settings.cnstSignalShape_Saw)
                    .Items.Add(My.Settings.cnstSignalShape_UserSignal)
                    .EndUpdate()
                End With

                ' input value limitations - signal frequency
                ' numeric up down numModeCurrent_Frequency
                numModeCurrent_Frequency.Minimum = My.Settings.cnstCurrentFrequency_Min
                numModeCurrent_Frequency.Maximum = My.Settings.cnstCurrentFrequency_Max
                numModeCurrent_Frequency.DecimalPlaces = My.Settings.cnstCurrentFrequency_DecimalPlaces

                ' input value limitations - signal amplitude (peak to peak)
                ' numeric up down numModeCurrent_Amplitude
                numModeCurrent_Amplitude.Minimum = My.Settings.cnstCurrentAmplitude_Min
                numModeCurrent_Amplitude.Maximum = My.Settings.cnstCurrentAmplitude_Max
                numModeCurrent_Amplitude.DecimalPlaces = My.Settings.cnstCurrentAmplitude_DecimalPlaces

                ' input value limitations - signal amplitude (RMS)
                ' numeric up down numModeCurrent_AmplitudeRMS
                numModeCurrent_AmplitudeRMS.Minimum = My.Settings.cnstCurrentAmplitude_Min
                numModeCurrent_AmplitudeRMS.Maximum = My.Settings.cnstCurrentAmplitude_Max
                numModeCurrent_AmplitudeRMS.DecimalPlaces = My.Settings.cnstCurrentAmplitude_DecimalPlaces

                ' input value limitations - signal DC offset
                ' numeric up down numModeCurrent_DCOffset
                numModeCurrent_DCOffset.Minimum = My.Settings.cnstCurrentDCOffset_Min
                numModeCurrent_DCOffset.Maximum = My.Settings.cnstCurrentDCOffset_Max
                numModeCurrent_DCOffset.DecimalPlaces = My.Settings.cnstCurrentDCOffset_DecimalPlaces

                ' input value limitations - signal key angle
                ' numeric up down numModeCurrent_KeyAngle
                numModeCurrent_KeyAngle.Minimum = CType(My.Settings.cnstSignalKeyAngle_Min, Integer)
                numModeCurrent_KeyAngle.Maximum = CType(My.Settings.cnstSignalKeyAngle_Max, Integer)
                numModeCurrent_KeyAngle.DecimalPlaces = CType(My.Settings.cnstSignalKeyAngle_DecimalPlaces, Integer)

                ' input value limitations - signal key pulse length
                ' numeric up down numModeCurrent_KeyPulseLength
                numModeCurrent_KeyPulseLength.Minimum = CType(My.Settings.cnstSignalKeyPulseLength_Min, Integer)
                numModeCurrent_KeyPulseLength.Maximum = CType(My.Settings.cnstSignalKeyPulseLength_Max, Integer)
                numModeCurrent_KeyPulseLength.DecimalPlaces = CType(My.Settings.cnstSignalKeyPulseLength_DecimalPlaces, Integer)

                ' input value limitations - signal order
                ' numeric up down numModeCurrent_Order
                numModeCurrent_Order.Minimum = CType(My.Settings.cnstSignalOrder_Min, Integer)
                numModeCurrent_Order.Maximum = CType(My.Settings.cnstSignalOrder_Max, Integer)
                numModeCurrent_Order.DecimalPlaces = CType(My.Settings.cnstSignalOrder_DecimalPlaces, Integer)

                ' input value limitations - signal key level high
                ' numeric up down numModeCurrent_KeyLevelHigh
                numModeCurrent_KeyLevelHigh.Minimum = My.Settings.cnstSignalKeyLevelHigh_Min
                numModeCurrent_KeyLevelHigh.Maximum = My.Settings.cnstSignalKeyLevelHigh_Max
                numModeCurrent_KeyLevelHigh.DecimalPlaces = My.Settings.cnstSignalKeyLevelHigh_DecimalPlaces

                ' input value limitations - signal key level low
                ' numeric up down numModeCurrent_KeyLevelLow
                numModeCurrent_KeyLevelLow.Minimum = My.Settings.cnstSignalKeyLevelLow_Min
                numModeCurrent_KeyLevelLow.Maximum = My.Settings.cnstSignalKeyLevelLow_Max
                numModeCurrent_KeyLevelLow.DecimalPlaces = My.Settings.cnstSignalKeyLevelLow_DecimalPlaces
                ' <mode Current (AC)>

                ' <ramp configuration>
                ' step total value (on configuratio file)
                ' numeric up down numRampConfiguration_StepTotal
                numRampConfiguration_StepTotal.Minimum = CType(My.Settings.cnstRampConfiguration_StepTotal_MinVisible, Integer)
                numRampConfiguration_StepTotal.Maximum = CType(My.Settings.cnstRampConfiguration_StepTotal_Max, Integer)
                numRampConfiguration_StepTotal.DecimalPlaces = CType(My.Settings.cnstRampConfiguration_StepTotal_DecimalPlaces, Integer)

                ' time total value (on configuratio file)
                ' numeric up down numRampConfiguration_TimeTotal
                numRampConfiguration_TimeTotal.Minimum = CType(My.Settings.cnstRampConfiguration_TimeTotal_Min, Integer)
                numRampConfiguration_TimeTotal.Maximum = CType(My.Settings.cnstRampConfiguration_TimeTotal_Max, Integer)
                numRampConfiguration_TimeTotal.DecimalPlaces = CType(My.Settings.cnstRampConfiguration_TimeTotal_DecimalPlaces, Integer)

                ' time step value (on configuratio file)
                ' numeric up down numRampConfiguration_TimeStep
                numRampConfiguration_TimeStep.Minimum = My.Settings.cnstRampConfiguration_TimeStep_Min
                numRampConfiguration_TimeStep.Maximum = CType(My.Settings.cnstRampConfiguration_TimeStep_Max, Integer)
                numRampConfiguration_TimeStep.DecimalPlaces = CType(My.Settings.cnstRampConfiguration_TimeStep_DecimalPlaces, Integer)

                ' position trackbar value (on configuratio file)
                ' trackbar trackbarRampConfiguration_Position
                trackbarRampConfiguration_Position.Minimum = CType(My.Settings.cnstRampConfiguration_StepTotal_Min, Integer)
                ' The upper end of the trackbar follows the step total held in
                ' modVariable.iRampConfiguration when this runs, not a stored setting. TrackBar
                ' takes only Integer bounds, hence the conversion. If the step total is below the
                ' Minimum just set, TrackBar lowers Minimum to it, and a Value outside the new
                ' range is pulled to the nearest end.
                trackbarRampConfiguration_Position.Maximum = CType(modVariable.iRampConfiguration.sStepTotal, Integer)
                ' <ramp configuration>

                ' <vibration calculator>
                ' input value limitations - 
                ' numeric up down numVibrationCalculator_Input_Value
                numVibrationCalculator_Input_Value.Minimum = My.Settings.cnstCalculatorOutput_Min
                numVibrationCalculator_Input_Value.Maximum = My.Settings.cnstCalculatorOutput_Max
                numVibrationCalculator_Input_Value.DecimalPlaces = My.Settings.cnstCalculatorOutput_DecimalPlaces

                ' input value limitations - 
                ' numeric up down numVibrationCalculator_Input_ValueSpeed
                numVibrationCalculator_Input_ValueSpeed.Minimum = My.Settings.cnstCurrentFrequency_Min
                numVibrationCalculator_Input_ValueSpeed.Maximum = My.Settings.cnstCurrentFrequency_Max
                numVibrationCalculator_Input_ValueSpeed.DecimalPlaces = My.Settings.cnstCurrentFrequency_DecimalPlaces
                ' <vibration calculator>

                ' <hardware>
                ' input value limitations for parameters
                ' smooth step change
                numHardware_RampTime.Minimum = CType(My.Settings.cnstHardwareRampTime_Min, Integer)
                numHardware_RampTime.Maximum = CType(My.Settings.cnstHardwareRampTime_Max, Integer)
                numHardware_RampTime.DecimalPlaces = CType(My.Settings.cnstHardwareRampTime_DecimalPlaces, Integer)

                ' period limit
                numHardware_PeriodLimit.Minimum = CType(My.Settings.cnstHardwarePeriodLimit_Min, Integer)
                numHardware_PeriodLimit.Maximum = CType(My.Settings.cnstHardwarePeriodLimit_Max, Integer)
                numHardware_PeriodLimit.DecimalPlaces = CType(My.Settings.cnstHardwarePeriodLimit_DecimalPlaces, Integer)

                ' watch dog
                numHardware_WatchDog.Minimum = CType(My.Settings.cnstHardwareWatchDog_Min, Integer)
                numHardware_WatchDog.Maximum = CType(My.Settings.cnstHardwareWatchDog_Max, Integer)
                numHardware_WatchDog.DecimalPlaces = CType(My.Settings.cnstHardwareWatchDog_DecimalPlaces, Integer)
                ' <hardware>

                ' <administration>
                '  <calibration>
                ' frequency multiplier
                numAdministration_Calibration_Frequency_CoefMulti.Minimum = My.Settings.cnstCalibrationFrequencyMulti_Min
                numAdministration_Calibration_Frequency_CoefMulti.Maximum = My.Settings.cnstCalibrationFrequencyMulti_Max
                numAdministration_Calibration_Frequency_CoefMulti.DecimalPlaces = My.Settings.cnstCalibrationFrequencyMulti_DecimalPlaces

                ' frequency offset
                numAdministration_Calibration_Frequency_CoefAdd.Minimum = My.Settings.cnstCalibrationFrequencyAdd_Min
                numAdministration_Calibration_Frequency_CoefAdd.Maximum = My.Settings.cnstCalibrationFrequencyAdd_Max
                numAdministration_Calibration_Frequency_CoefAdd.DecimalPlaces = My.Settings.cnstCalibrationFrequencyAdd_DecimalPlaces

                ' amplitude multiplier
                numAdministration_Calibration_Amplitude_CoefMulti.Minimum = My.Settings.cnstCalibrationAmplitudeMulti_Min
                numAdministration_Calibration_Amplitude_CoefMulti.Maximum = My.Settings.cnstCalibrationAmplitudeMulti_Max
                numAdministration_Calibration_Amplitude_CoefMulti.DecimalPlaces = My.Settings.cnstCalibrationAmplitudeMulti_DecimalPlaces

                ' amplitude offset
                numAdministration_Calibration_Amplitude_CoefAdd.Minimum = My.Settings.cnstCalibrationAmplitudeAdd_Min
                numAdministration_Calibration_Amplitude_CoefAdd.Maximum = My.Settings.cnstCalibrationAmplitudeAdd_Max
                numAdministration_Calibration_Amplitude_CoefAdd.DecimalPlaces = My.Settings.cnstCalibrationAmplitudeAdd_DecimalPlaces

                ' DC offset multiplier
                numAdministration_Calibration_DCOffset_CoefMulti.Minimum = My.Settings.cnstCalibrationDCOffsetMulti_Min
                numAdministration_Calibration_DCOffset_CoefMulti.Maximum = My.Settings.cnstCalibrationDCOffsetMulti_Max
                numAdministration_Calibration_DCOffset_CoefMulti.DecimalPlaces = My.Settings.cnstCalibrationDCOffsetMulti_DecimalPlaces

                ' DC offset offset
                numAdministration_Calibration_DCOffset_CoefAdd.Minimum = My.Settings.cnstCalibrationDCOffsetAdd_Min
                numAdministration_Calibration_DCOffset_CoefAdd.Maximum = My.Settings.cnstCalibrationDCOffsetAdd_Max
                numAdministration_Calibration_DCOffset_CoefAdd.DecimalPlaces = My.Settings.cnstCalibrationDCOffsetAdd_DecimalPlaces

                ' current DC
                ' multiplier
                numAdministration_Calibration_Current_CoefMulti.Minimum = My.Settings.cnstCalibrationCurrentMulti_Min
                numAdministration_Calibration_Current_CoefMulti.Maximum = My.Settings.cnstCalibrationCurrentMulti_Max
                numAdministration_Calibration_Current_CoefMulti.DecimalPlaces = My.Settings.cnstCalibrationCurrentMulti_DecimalPlaces

                ' offset
                numAdministration_Calibration_Current_CoefAdd.Minimum = My.Settings.cnstCalibrationCurrentAdd_Min
                numAdministration_Calibration_Current_CoefAdd.Maximum = My.Settings.cnstCalibrationCurrentAdd_Max
                numAdministration_Calibration_Current_CoefAdd.DecimalPlaces = My.Settings.cnstCalibrationCurrentAdd_DecimalPlaces
                '  </calibration>
                ' <administration>
            End With
        Catch ex As Exception
            ' Any exception in the block ends the whole preparation at that point. Controls after
            ' the failing line keep the ranges and lists they had before, and the method returns
            ' normally without rethrowing.
            prError_Information()
            ' The text passed on is the exception message followed directly by the stack trace,
            ' with nothing between the two.
            prError_Message("modProcFunc - prFormControl_Prepare", ex.Message & ex.StackTrace)
        End Try
    End Sub

End Module
