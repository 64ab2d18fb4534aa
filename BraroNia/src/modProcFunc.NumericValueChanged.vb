' Takes value-change events from the numeric controls and routes each one to update code for its
' field, chosen by substrings and suffixes of the sender's name. For a matched field, the previous
' value is moved to its bck variable and the control's value is stored in the gen variable. The
' change is logged in EN or CZ and then pushed out through frmMain.prValuesSend or prSendData.
' Fields that depend on it are recomputed and written back to their controls, and an assignment
' that changes a control's Value can raise this handler again for that control. The name tests are
' separate If blocks, not ElseIf, so one name can run several blocks, and nothing runs while
' blnInicialization is True.
Partial Module modProcFunc
    Public Sub prNumeric_ValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' While blnInicialization is True every change is ignored, so values loaded into the
        ' controls during setup are not stored in the gen variables, logged or sent to the device.
        If blnInicialization = True Then Exit Sub


        ' sender is typed Object, so Name and Text are resolved at run time. The name alone
        ' decides which of the blocks below run, and every block whose substring and suffix both
        ' match is executed.
        Dim strName As String = sender.Name.ToString

        ' Text that IsNumber rejects is overwritten with N/A. Only the calculator input block
        ' reacts to that marker; every other block still reads its control's Value.
        If IsNumber(sender.text) = False Then
            sender.Text = "N/A"
        End If

        ' The DC calculator controls also contain Calculator in their names, so they are excluded
        ' here and handled only by their own blocks further down.
        If strName.Contains("Calculator") And Not strName.Contains("CalculatorSignalDC") And Not strName.Contains("CalculatorCurrentDC") Then

            ' Input, Output and Frequency are distinct endings, so at most one of the three blocks
            ' in this group runs for a given control.
            If strName.EndsWith("Input") Then
                If sender.Text = "N/A" Then
                    ' When the typed text was rejected, the control is set back to
                    ' bckCalculatorInput, so the read two lines below picks up that stored value
                    ' instead of the invalid entry.
                    numCalculatorInput.Value = bckCalculatorInput
                End If
                ' The old gen value is saved as bck before the control is read, and every field
                ' below keeps this order. Swapping the two lines would make the log and any later
                ' revert see the new value twice.
                bckCalculatorInput = genCalculatorInput
                genCalculatorInput = numCalculatorInput.Value
                ' Writes the shared signal frequency back into the mode control. A NumericUpDown
                ' raises ValueChanged only when its Value actually changes, so this does nothing
                ' when the two already agree.
                numModeSignal_Frequency.Value = genSignalFrequency

                ' Each logged change has an EN line and a CZ line; for any other strLanguage
                ' nothing is logged. The text gives the new value, then the previous value, then
                ' the step shown in the matching step combo box.
                If strLanguage = "EN" Then prLogging(fnDT() & " - data ... Calculator Input = " & genCalculatorInput & " ... " & bckCalculatorInput & " & " & cboxCalculatorStep_Input.Text)
                If strLanguage = "CZ" Then prLogging(fnDT() & " - data ... Kalkulacka Vstup = " & genCalculatorInput & " ... " & bckCalculatorInput & " & " & cboxCalculatorStep_Input.Text)

                ' The calculator blocks call the mode check before prValuesSend. Most ModeSignal
                ' and ModeCurrent blocks below call prValuesSend without any check.
                frmMain.prValuesCheck_ModeSignal()
                frmMain.prValuesSend()

                Select Case strUnit
                    ' If the selected sensor's stored sensitivity (EU for Metric, US for Imperial)
                    ' differs from the typed input, the sensor choice drops to index 0. For any
                    ' other strUnit the selection is kept. SelectedIndex must be a valid index
                    ' into arrCalculatorSensor.
                    Case "Metric" : If arrCalculatorSensor(cboxCalculatorInput_Sensor.SelectedIndex).sSensitivity_EU <> numCalculatorInput.Value Then cboxCalculatorInput_Sensor.SelectedIndex = 0
                    Case "Imperial" : If arrCalculatorSensor(cboxCalculatorInput_Sensor.SelectedIndex).sSensitivity_US <> numCalculatorInput.Value Then cboxCalculatorInput_Sensor.SelectedIndex = 0
                End Select

                ' blnManualChange is cleared at the end of each handled field. The RampSetup and
                ' RampConfiguration blocks do not clear it.
                blnManualChange = False
            End If

            If strName.EndsWith("Output") Then
                bckCalculatorOutput = genCalculatorOutput
                ' If this handler is attached to numCalculatorOutput, the values written by the
                ' ModeSignal frequency and amplitude blocks arrive here when they change. They
                ' then become genCalculatorOutput and are sent.
                genCalculatorOutput = numCalculatorOutput.Value

                If strLanguage = "EN" Then prLogging(fnDT() & " - data ... Calculator Output = " & genCalculatorOutput & " ... " & bckCalculatorOutput & " & " & cboxCalculatorStep_Output.Text)
                If strLanguage = "CZ" Then prLogging(fnDT() & " - data ... Kalkulacka Vystup = " & genCalculatorOutput & " ... " & bckCalculatorOutput & " & " & cboxCalculatorStep_Output.Text)

                ' Changing the output alone leaves the input, the frequency and the sensor
                ' selection untouched.
                frmMain.prValuesCheck_ModeSignal()
                frmMain.prValuesSend()
                blnManualChange = False
            End If

            If strName.EndsWith("Frequency") Then
                bckSignalFrequency = genSignalFrequency
                ' The calculator and the mode control share genSignalFrequency. This block copies
                ' the calculator's value to the mode control, and the ModeSignal Frequency block
                ' copies it back. The exchange stops once both controls hold the same value,
                ' because an unchanged Value raises no event.
                genSignalFrequency = numCalculatorOutput_Frequency.Value
                numModeSignal_Frequency.Value = genSignalFrequency

                If strLanguage = "EN" Then prLogging(fnDT() & " - data ... Calculator Frequency = " & genSignalFrequency & " ... " & bckSignalFrequency & " & " & cboxModeSignalStep_Frequency.Text)
                If strLanguage = "CZ" Then prLogging(fnDT() & " - data ... Kalkulacka Frekvence = " & genSignalFrequency & " ... " & bckSignalFrequency & " & " & cboxModeSignalStep_Frequency.Text)

                frmMain.prValuesCheck_ModeSignal()
                frmMain.prValuesSend()
                blnManualChange = False
            End If
        End If


        ' Every change in this group ends with prShowSignal_SignalDC, even when none of the suffix
        ' tests below match.
        If strName.Contains("CalculatorSignalDC") Then
            If strName.EndsWith("Min_Input") Then
                bckCalculatorSignalDCMin_Input = genCalculatorSignalDCMin_Input
                ' The input limits are only stored, logged and sent; unlike the output limits,
                ' they are not checked against each other here.
                genCalculatorSignalDCMin_Input = numCalculatorSignalDCMin_Input.Value

                If strLanguage = "EN" Then prLogging(fnDT() & " - data ... Calculator Signal DC Min Input = " & genCalculatorSignalDCMin_Input & " ... " & bckCalculatorSignalDCMin_Input)
                If strLanguage = "CZ" Then prLogging(fnDT() & " - data ... Kalkulacka Signal DC Min Vstup = " & genCalculatorSignalDCMin_Input & " ... " & bckCalculatorSignalDCMin_Input)

                frmMain.prValuesCheck_ModeSignalDC()
                frmMain.prValuesSend()
                blnManualChange = False
            End If

            If strName.EndsWith("Max_Input") Then
                bckCalculatorSignalDCMax_Input = genCalculatorSignalDCMax_Input
                genCalculatorSignalDCMax_Input = numCalculatorSignalDCMax_Input.Value

                If strLanguage = "EN" Then prLogging(fnDT() & " - data ... Calculator Signal DC Max Input = " & genCalculatorSignalDCMax_Input & " ... " & bckCalculatorSignalDCMax_Input)
                If strLanguage = "CZ" Then prLogging(fnDT() & " - data ... Kalkulacka Signal DC Max Vstup = " & genCalculatorSignalDCMax_Input & " ... " & bckCalculatorSignalDCMax_Input)

                frmMain.prValuesCheck_ModeSignalDC()
                frmMain.prValuesSend()
                blnManualChange = False
            End If

            If strName.EndsWith("Min_Output") Then
                bckCalculatorSignalDCMin_Output = genCalculatorSignalDCMin_Output
                genCalculatorSignalDCMin_Output = numCalculatorSignalDCMin_Output.Value

                If strLanguage = "EN" Then prLogging(fnDT() & " - data ... Calculator Signal DC Min Output = " & genCalculatorSignalDCMin_Output & " ... " & bckCalculatorSignalDCMin_Output)
                If strLanguage = "CZ" Then prLogging(fnDT() & " - data ... Kalkulacka Signal DC Min Vystup = " & genCalculatorSignalDCMin_Output & " ... " & bckCalculatorSignalDCMin_Output)

                ' A minimum equal to or above the current maximum is rejected by writing the
                ' previous minimum back into the control. Example: max 10, old min 2, new min 10
                ' gives a control value of 2 again. At this point the gen variable still holds the
                ' rejected 10.
                If genCalculatorSignalDCMin_Output >= genCalculatorSignalDCMax_Output Then numCalculatorSignalDCMin_Output.Value = bckCalculatorSignalDCMin_Output
                ' The output value control may not go below the minimum. When the new Minimum
                ' exceeds its Value, NumericUpDown raises the Value to the Minimum.
                numCalculatorSignalDCValue_Output.Minimum = genCalculatorSignalDCMin_Output

                frmMain.prValuesCheck_ModeSignalDC()
                frmMain.prValuesSend()
                blnManualChange = False
            End If

            If strName.EndsWith("Max_Output") Then
                bckCalculatorSignalDCMax_Output = genCalculatorSignalDCMax_Output
                genCalculatorSignalDCMax_Output = numCalculatorSignalDCMax_Output.Value

                If strLanguage = "EN" Then prLogging(fnDT() & " - data ... Calculator Signal DC Max Output = " & genCalculatorSignalDCMax_Output & " ... " & bckCalculatorSignalDCMax_Output)
                If strLanguage = "CZ" Then prLogging(fnDT() & " - data ... Kalkulacka Signal DC Max Vystup = " & genCalculatorSignalDCMax_Output & " ... " & bckCalculatorSignalDCMax_Output)

                ' This mirrors the minimum rule. A maximum equal to or below the current minimum
                ' is set back to the previous maximum, and the value control's Maximum follows,
                ' lowering its Value if needed.
                If genCalculatorSignalDCMax_Output <= genCalculatorSignalDCMin_Output Then numCalculatorSignalDCMax_Output.Value = bckCalculatorSignalDCMax_Output
                numCalculatorSignalDCValue_Output.Maximum = genCalculatorSignalDCMax_Output

                frmMain.prValuesCheck_ModeSignalDC()
                frmMain.prValuesSend()
                blnManualChange = False
            End If

            ' Min_Output and Max_Output also end in Output, so after either block above this one
            ' runs too. It re-reads numCalculatorSignalDCValue_Output and sends again. A direct
            ' change to the value control runs only this block.
            If strName.EndsWith("Output") Then

                bckCalculatorSignalDCValue_Output = genCalculatorSignalDCValue_Output
                genCalculatorSignalDCValue_Output = numCalculatorSignalDCValue_Output.Value

                If strLanguage = "EN" Then prLogging(fnDT() & " - data ... Calculator Signal DC Output = " & genCalculatorSignalDCValue_Output & " ... " & bckCalculatorSignalDCValue_Output)
                If strLanguage = "CZ" Then prLogging(fnDT() & " - data ... Kalkulacka Signal DC Vystup = " & genCalculatorSignalDCValue_Output & " ... " & bckCalculatorSignalDCValue_Output)

                frmMain.prValuesCheck_ModeSignalDC()
                frmMain.prValuesSend()
                blnManualChange = False

            End If
            ' Refreshes the Signal DC display after the stored values above are updated.
            prShowSignal_SignalDC()
        End If


        If strName.Contains("CalculatorCurrentDC") Then
            If strName.EndsWith("Min_Output") Then
                bckCalculatorCurrentDCMin_Output = genCalculatorCurrentDCMin_Output
                genCalculatorCurrentDCMin_Output = numCalculatorCurrentDCMin_Output.Value
                ' Here the controls themselves keep the limits ordered. The new minimum becomes
                ' the lower bound of the max and value controls, and the Max_Output block sets the
                ' matching upper bounds. Neither limit can then be moved past the other, so no
                ' revert is needed as in the Signal DC group.
                numCalculatorCurrentDCMax_Output.Minimum = numCalculatorCurrentDCMin_Output.Value                   'RampConfiguration
                numCalculatorCurrentDCValue_Output.Minimum = numCalculatorCurrentDCMin_Output.Value                 'RampConfiguration

                If strLanguage = "EN" Then prLogging(fnDT() & " - data ... Calculator Current DC Min Output = " & genCalculatorCurrentDCMin_Output & " ... " & bckCalculatorCurrentDCMin_Output)
                If strLanguage = "CZ" Then prLogging(fnDT() & " - data ... Kalkulacka Proud DC Min Vystup = " & genCalculatorCurrentDCMin_Output & " ... " & bckCalculatorCurrentDCMin_Output)

                frmMain.prValuesCheck_ModeCurrentDC()
                frmMain.prValuesSend()
                blnManualChange = False
            End If

            If strName.EndsWith("Max_Output") Then
                bckCalculatorCurrentDCMax_Output = genCalculatorCurrentDCMax_Output
                genCalculatorCurrentDCMax_Output = numCalculatorCurrentDCMax_Output.Value
                ' The new maximum caps both the min control and the value control, which completes
                ' the mutual bounds set in the Min_Output block.
                numCalculatorCurrentDCMin_Output.Maximum = numCalculatorCurrentDCMax_Output.Value                   'RampConfiguration
                numCalculatorCurrentDCValue_Output.Maximum = numCalculatorCurrentDCMax_Output.Value                 'RampConfiguration

                If strLanguage = "EN" Then prLogging(fnDT() & " - data ... Calculator Current DC Max Output = " & genCalculatorCurrentDCMax_Output & " ... " & bckCalculatorCurrentDCMax_Output)
                If strLanguage = "CZ" Then prLogging(fnDT() & " - data ... Kalkulacka Proud DC Max = Vystup " & genCalculatorCurrentDCMax_Output & " ... " & bckCalculatorCurrentDCMax_Output)

                frmMain.prValuesCheck_ModeCurrentDC()
                frmMain.prValuesSend()
                blnManualChange = False
            End If

            ' As in the Signal DC group, names ending in Min_Output or Max_Output also pass this
            ' test. Those changes therefore refresh and send the current DC output value as well.
            If strName.EndsWith("Output") Then
                bckCalculatorCurrentDCValue_Output = genCalculatorCurrentDCValue_Output
                genCalculatorCurrentDCValue_Output = numCalculatorCurrentDCValue_Output.Value

                If strLanguage = "EN" Then prLogging(fnDT() & " - data ... Calculator Current DC Output = " & genCalculatorCurrentDCValue_Output & " ... " & bckCalculatorCurrentDCValue_Output)
                If strLanguage = "CZ" Then prLogging(fnDT() & " - data ... Kalkulacka Proud DC Vystup = " & genCalculatorCurrentDCValue_Output & " ... " & bckCalculatorCurrentDCValue_Output)

                frmMain.prValuesCheck_ModeCurrentDC()
                frmMain.prValuesSend()
                blnManualChange = False

            End If
            ' Runs after any change in the Current DC calculator group, whether a suffix matched
            ' or not.
            prShowSignal_CurrentDC()
        End If


        ' Names containing ModeSignalDC also contain ModeSignal. So numModeSignalDC_DCOffset
        ' enters this group too and matches the DCOffset test, which reads numModeSignal_DCOffset
        ' rather than the DC control. The ModeSignalDC group further down then handles it as well.
        If strName.Contains("ModeSignal") Then
            If strName.EndsWith("Frequency") Then
                bckSignalFrequency = genSignalFrequency
                genSignalFrequency = numModeSignal_Frequency.Value
                ' Keeps the calculator frequency control in step with the mode frequency; the
                ' calculator Frequency block above does the reverse.
                numCalculatorOutput_Frequency.Value = genSignalFrequency

                If strLanguage = "EN" Then prLogging(fnDT() & " - data ... Signal Frequency = " & genSignalFrequency & " ... " & bckSignalFrequency & " & " & cboxModeSignalStep_Frequency.Text)
                If strLanguage = "CZ" Then prLogging(fnDT() & " - data ... Signal Frekvence = " & genSignalFrequency & " ... " & bckSignalFrequency & " & " & cboxModeSignalStep_Frequency.Text)

                ' In the ModeSignal blocks the device is updated before the calculator output is
                ' recomputed, and prValuesCheck_ModeSignal is not called.
                frmMain.prValuesSend()

                ' calculateValueOutput rebuilds the calculator output from the unit system, the
                ' calculator input, the amplitude, the frequency and the two selected unit
                ' indexes. The result is rounded to cnstCalculatorOutput_DecimalPlaces before it
                ' goes into the control. If the control's own change event is routed here, the
                ' Output block then stores the rounded value back in genCalculatorOutput.
                genCalculatorOutput = calculateValueOutput(strUnit, genCalculatorInput, genSignalAmplitude, genSignalFrequency, cboxCalculatorInput.SelectedIndex, cboxCalculatorOutput.SelectedIndex)
                numCalculatorOutput.Value = Math.Round(genCalculatorOutput, My.Settings.cnstCalculatorOutput_DecimalPlaces)

                blnManualChange = False
            End If

            If strName.EndsWith("Amplitude") Then
                bckSignalAmplitude = genSignalAmplitude
                genSignalAmplitude = numModeSignal_Amplitude.Value
                ' Peak to RMS for a sine: amplitude × 0.707 (about 1/√2), rounded to
                ' cnstSignalAmplitude_DecimalPlaces. Example: amplitude 10 gives 7.07, and
                ' amplitude 2.5 gives 1.7675, which shows as 1.77 at two places.
                lblModeSignal_AmplitudeRMS_Value.Text = Math.Round(genSignalAmplitude * 0.707F, My.Settings.cnstSignalAmplitude_DecimalPlaces).ToString

                If strLanguage = "EN" Then prLogging(fnDT() & " - data ... Signal Amplitude = " & genSignalAmplitude & " ... " & bckSignalAmplitude & " & " & cboxModeSignalStep_Amplitude.Text)
                If strLanguage = "CZ" Then prLogging(fnDT() & " - data ... Signal Amplituda = " & genSignalAmplitude & " ... " & bckSignalAmplitude & " & " & cboxModeSignalStep_Amplitude.Text)

                frmMain.prValuesSend()

                ' The amplitude also feeds calculateValueOutput, so the calculator output is
                ' recomputed here exactly as in the Frequency block.
                genCalculatorOutput = calculateValueOutput(strUnit, genCalculatorInput, genSignalAmplitude, genSignalFrequency, cboxCalculatorInput.SelectedIndex, cboxCalculatorOutput.SelectedIndex)
                numCalculatorOutput.Value = Math.Round(genCalculatorOutput, My.Settings.cnstCalculatorOutput_DecimalPlaces)

                blnManualChange = False
            End If

            If strName.EndsWith("AmplitudeRMS") Then


            End If


            'FUNCTION
            If strName.EndsWith("DCOffset") Then
                ' DC offset, key angle, key pulse length, order and the two key levels are stored,
                ' logged and sent with no recalculation of any other field.
                bckSignalDCoffset = genSignalDCoffset
                genSignalDCoffset = numModeSignal_DCOffset.Value

                If strLanguage = "EN" Then prLogging(fnDT() & " - data ... Signal DCOffset = " & genSignalDCoffset & " ... " & bckSignalDCoffset & " & " & cboxModeSignalStep_DCOffset.Text)
                If strLanguage = "CZ" Then prLogging(fnDT() & " - data ... Signal DCOffset = " & genSignalDCoffset & " ... " & bckSignalDCoffset & " & " & cboxModeSignalStep_DCOffset.Text)

                frmMain.prValuesSend()
                blnManualChange = False
            End If


            'FUNCTION
            If strName.EndsWith("KeyAngle") Then
                bckSignalKeyAngle = genSignalKeyAngle
                genSignalKeyAngle = numModeSignal_KeyAngle.Value

                If strLanguage = "EN" Then prLogging(fnDT() & " - data ... Signal KeyAngle = " & genSignalKeyAngle & " ... " & bckSignalKeyAngle & " & " & cboxModeSignalStep_KeyAngle.Text)
                If strLanguage = "CZ" Then prLogging(fnDT() & " - data ... Signal KeyAngle = " & genSignalKeyAngle & " ... " & bckSignalKeyAngle & " & " & cboxModeSignalStep_KeyAngle.Text)

                frmMain.prValuesSend()
                blnManualChange = False
            End If


            'FUNCTION
            If strName.EndsWith("KeyPulseLength") Then
                bckSignalKeyPulseLength = genSignalKeyPulseLength
                genSignalKeyPulseLength = numModeSignal_KeyPulseLength.Value

                If strLanguage = "EN" Then prLogging(fnDT() & " - data ... Signal KeyPulseLength = " & genSignalKeyPulseLength & " ... " & bckSignalKeyPulseLength & " & " & cboxModeSignalStep_KeyPulseLength.Text)
                If strLanguage = "CZ" Then prLogging(fnDT() & " - data ... Signal KeyPulseLength = " & genSignalKeyPulseLength & " ... " & bckSignalKeyPulseLength & " & " & cboxModeSignalStep_KeyPulseLength.Text)

                frmMain.prValuesSend()
                blnManualChange = False
            End If


            'FUNCTION
            If strName.EndsWith("Order") Then
                bckSignalOrder = genSignalOrder
                ' Only names ending exactly in Order reach this block; the key and level fields
                ' have their own suffixes.
                genSignalOrder = numModeSignal_Order.Value

                If strLanguage = "EN" Then prLogging(fnDT() & " - data ... Signal Order = " & genSignalOrder & " ... " & bckSignalOrder & " & " & cboxModeSignalStep_Order.Text)
                If strLanguage = "CZ" Then prLogging(fnDT() & " - data ... Signal Order = " & genSignalOrder & " ... " & bckSignalOrder & " & " & cboxModeSignalStep_Order.Text)

                frmMain.prValuesSend()
                blnManualChange = False
            End If


            'FUNCTION
            If strName.EndsWith("KeyLevelHigh") Then

                bckSignalKeyLevelHigh = genSignalKeyLevelHigh
                genSignalKeyLevelHigh = numModeSignal_KeyLevelHigh.Value

                If strLanguage = "EN" Then prLogging(fnDT() & " - data ... Signal KeyLevelHigh = " & genSignalKeyLevelHigh & " ... " & bckSignalKeyLevelHigh & " & " & cboxModeSignalStep_KeyLevelHigh.Text)
                If strLanguage = "CZ" Then prLogging(fnDT() & " - data ... Signal KeyLevelHigh = " & genSignalKeyLevelHigh & " ... " & bckSignalKeyLevelHigh & " & " & cboxModeSignalStep_KeyLevelHigh.Text)

                frmMain.prValuesSend()
                blnManualChange = False
            End If


            'FUNCTION
            If strName.EndsWith("KeyLevelLow") Then

                bckSignalKeyLevelLow = genSignalKeyLevelLow
                genSignalKeyLevelLow = numModeSignal_KeyLevelLow.Value

                If strLanguage = "EN" Then prLogging(fnDT() & " - data ... Signal KeyLevelLow = " & genSignalKeyLevelLow & " ... " & bckSignalKeyLevelLow & " & " & cboxModeSignalStep_KeyLevelLow.Text)
                If strLanguage = "CZ" Then prLogging(fnDT() & " - data ... Signal KeyLevelLow = " & genSignalKeyLevelLow & " ... " & bckSignalKeyLevelLow & " & " & cboxModeSignalStep_KeyLevelLow.Text)

                frmMain.prValuesSend()
                blnManualChange = False
            End If

        End If

        ' Only the DC offset is handled here. After it is sent, the DC calculator output value is
        ' derived from it.
        If strName.Contains("ModeSignalDC") Then
            If strName.EndsWith("DCOffset") Then
                bckSignalDCDCoffset = genSignalDCDCoffset
                genSignalDCDCoffset = numModeSignalDC_DCOffset.Value

                If strLanguage = "EN" Then prLogging(fnDT() & " - data ... Signal DC = " & genSignalDCDCoffset & " ... " & bckSignalDCDCoffset & " & " & cboxModeSignalDCStep_DCOffset.Text)
                If strLanguage = "CZ" Then prLogging(fnDT() & " - data ... Signal DC = " & genSignalDCDCoffset & " ... " & bckSignalDCDCoffset & " & " & cboxModeSignalDCStep_DCOffset.Text)

                frmMain.prValuesSend()

                ' Linear map from the hardware range iSignalDCMin..iSignalDCMax onto the
                ' calculator range min output..max output. Example: hardware range 0..10,
                ' calculator range 4..20 and offset 5 give (16 / 10) × 5 + 4 = 12. Requires
                ' iSignalDCMax ≠ iSignalDCMin.
                genCalculatorSignalDCValue_Output = ((genCalculatorSignalDCMax_Output - genCalculatorSignalDCMin_Output) / (iSignalDCMax - iSignalDCMin)) * (genSignalDCDCoffset - iSignalDCMin) + genCalculatorSignalDCMin_Output
                ' An offset outside iSignalDCMin..iSignalDCMax maps outside the calculator range.
                ' NumericUpDown rejects a Value outside its Minimum..Maximum, and those bounds
                ' follow the calculator min and max set above.
                numCalculatorSignalDCValue_Output.Value = Math.Round(genCalculatorSignalDCValue_Output, My.Settings.cnstCalculatorSignalDCOutputValue_DecimalPlaces)
                ' Here the check runs after the derived value is written, whereas the calculator
                ' blocks check before sending.
                frmMain.prValuesCheck_ModeSignalDC()

                blnManualChange = False
            End If
        End If


        ' Frequency, speed and teeth are linked. Changing one recomputes another through
        ' calculateSpeed, calculateFrequency or calculateTeeth, and the result is written to its
        ' control.
        If strName.Contains("ModeSpeed") Then
            'Speed Variables**************************************************************************
            'FUNCTION
            If strName.EndsWith("Frequency") Then
                bckSpeedFrequency = genSpeedFrequency
                genSpeedFrequency = numModeSpeed_Frequency.Value

                If strLanguage = "EN" Then prLogging(fnDT() & " - data ... Speed Frequency = " & genSpeedFrequency & " ... " & bckSpeedFrequency & " & " & cboxModeSpeedStep_Frequency.Text)
                If strLanguage = "CZ" Then prLogging(fnDT() & " - data ... Otacky Frekvence = " & genSpeedFrequency & " ... " & bckSpeedFrequency & " & " & cboxModeSpeedStep_Frequency.Text)

                ' The frequency is sent before the speed is derived. The Speed and Teeth blocks
                ' instead send after their derived frequency has been written.
                frmMain.prValuesSend()

                bckSpeedSpeed = genSpeedSpeed
                ' Speed follows from the new frequency and the current tooth count.
                genSpeedSpeed = calculateSpeed(genSpeedFrequency, genSpeedTeeth)

                numModeSpeed_Speed.Value = genSpeedSpeed
                ' When the derived speed equals cnstSpeedSpeed_Max, the frequency is recomputed
                ' from that speed so the two agree at the limit. Only genSpeedFrequency changes;
                ' the frequency control is not rewritten here.
                If genSpeedSpeed = My.Settings.cnstSpeedSpeed_Max Then genSpeedFrequency = calculateFrequency(genSpeedSpeed, genSpeedTeeth)

                blnManualChange = False
            End If


            'FUNCTION
            If strName.EndsWith("Speed") Then
                bckSpeedSpeed = genSpeedSpeed
                ' Here speed is the input and frequency is derived, the reverse of the Frequency
                ' block.
                genSpeedSpeed = numModeSpeed_Speed.Value

                If strLanguage = "EN" Then prLogging(fnDT() & " - data ... Speed Speed = " & genSpeedSpeed & " ... " & bckSpeedSpeed & " & " & cboxModeSpeedStep_Speed.Text)
                If strLanguage = "CZ" Then prLogging(fnDT() & " - data ... Otacky Speed = " & genSpeedSpeed & " ... " & bckSpeedSpeed & " & " & cboxModeSpeedStep_Speed.Text)

                bckSpeedFrequency = genSpeedFrequency
                ' Frequency follows from speed and teeth, and it is written to its control before
                ' the send below.
                genSpeedFrequency = calculateFrequency(genSpeedSpeed, genSpeedTeeth)

                numModeSpeed_Frequency.Value = genSpeedFrequency
                ' When the derived frequency equals cnstSignalFrequency_Max, speed is recomputed
                ' from that frequency and written back. The speed control then shows the speed
                ' that matches the frequency at its ceiling.
                If genSpeedFrequency = My.Settings.cnstSignalFrequency_Max Then
                    genSpeedSpeed = calculateSpeed(genSpeedFrequency, genSpeedTeeth)
                    numModeSpeed_Speed.Value = genSpeedSpeed
                End If

                frmMain.prValuesSend()

                blnManualChange = False
            End If


            'FUNCTION
            If strName.EndsWith("Teeth") Then
                bckSpeedTeeth = genSpeedTeeth
                ' A tooth change keeps the speed and moves the frequency.
                genSpeedTeeth = numModeSpeed_Teeth.Value

                If strLanguage = "EN" Then prLogging(fnDT() & " - data ... Speed Teeth = " & genSpeedTeeth & " ... " & bckSpeedTeeth & " & " & cboxModeSpeedStep_Teeth.Text)
                If strLanguage = "CZ" Then prLogging(fnDT() & " - data ... Otacky Teeth = " & genSpeedTeeth & " ... " & bckSpeedTeeth & " & " & cboxModeSpeedStep_Teeth.Text)

                bckSpeedFrequency = genSpeedFrequency
                genSpeedFrequency = calculateFrequency(genSpeedSpeed, genSpeedTeeth)

                numModeSpeed_Frequency.Value = genSpeedFrequency
                ' At the frequency ceiling the tooth count is adjusted instead, through
                ' calculateTeeth, and written back to its control.
                If genSpeedFrequency = My.Settings.cnstSignalFrequency_Max Then
                    genSpeedTeeth = calculateTeeth(genSpeedFrequency, genSpeedSpeed)
                    numModeSpeed_Teeth.Value = genSpeedTeeth
                End If

                frmMain.prValuesSend()

                blnManualChange = False
            End If

            'FUNCTION
            If strName.EndsWith("TimeRamp") Then
                ' The four ramp fields only store, log and refresh the ramp time display through
                ' prSpeedMode_RampTime_Show; nothing is sent to the device from these blocks.
                bckSpeedRampTimetotal = genSpeedRampTimeTotal
                genSpeedRampTimeTotal = numModeSpeed_Speed_RampTimeTotal.Value

                If strLanguage = "EN" Then prLogging(fnDT() & " - data ... Speed Time Ramp = " & genSpeedRampTimeTotal & " ... " & bckSpeedRampTimetotal)
                If strLanguage = "CZ" Then prLogging(fnDT() & " - data ... Otacky Casova rampa = " & genSpeedRampTimeTotal & " ... " & bckSpeedRampTimetotal)

                prSpeedMode_RampTime_Show()
                blnManualChange = False
            End If


            'FUNCTION
            If strName.EndsWith("Acceleration") Then
                bckSpeedRampAcceleration = genSpeedRampAcceleration
                genSpeedRampAcceleration = numModeSpeed_Speed_RampAcceleration.Value

                If strLanguage = "EN" Then prLogging(fnDT() & " - data ... Speed Acceleration = " & genSpeedRampAcceleration & " ... " & bckSpeedRampAcceleration)
                If strLanguage = "CZ" Then prLogging(fnDT() & " - data ... Otacky Zrychleni = " & genSpeedRampAcceleration & " ... " & bckSpeedRampAcceleration)

                prSpeedMode_RampTime_Show()
                blnManualChange = False
            End If


            'FUNCTION
            If strName.EndsWith("TimeRamp_Start") Then
                bckSpeedRampSpeedStart = genSpeedRampSpeedStart
                genSpeedRampSpeedStart = numModeSpeed_Speed_RampSpeed_Start.Value

                If strLanguage = "EN" Then prLogging(fnDT() & " - data ... Speed TimeRamp-Start = " & genSpeedRampSpeedStart & " ... " & bckSpeedRampSpeedStart)
                If strLanguage = "CZ" Then prLogging(fnDT() & " - data ... Otacky Rampa-Start = " & genSpeedRampSpeedStart & " ... " & bckSpeedRampSpeedStart)

                prSpeedMode_RampTime_Show()
                blnManualChange = False
            End If


            'FUNCTION
            If strName.EndsWith("TimeRamp_Stop") Then
                bckSpeedRampSpeedStop = genSpeedRampSpeedStop
                genSpeedRampSpeedStop = numModeSpeed_Speed_RampSpeed_Stop.Value

                If strLanguage = "EN" Then prLogging(fnDT() & " - data ... Speed TimeRamp-Stop = " & genSpeedRampSpeedStop & " ... " & bckSpeedRampSpeedStop)
                If strLanguage = "CZ" Then prLogging(fnDT() & " - data ... Otacky Ramp-Stop = " & genSpeedRampSpeedStop & " ... " & bckSpeedRampSpeedStop)

                prSpeedMode_RampTime_Show()
                blnManualChange = False
            End If
        End If

        ' numModeCurrentDC_Current also contains ModeCurrent and so enters the ModeCurrent group
        ' below. None of that group's suffixes match Current, so nothing more happens there.
        If strName.Contains("ModeCurrentDC") Then
            'Current DC Variables**************************************************************************
            'FUNCTION
            If strName.EndsWith("Current") Then
                bckCurrentDCCurrent = genCurrentDCCurrent
                genCurrentDCCurrent = numModeCurrentDC_Current.Value

                If strLanguage = "EN" Then prLogging(fnDT() & " - data ... Current DC = " & genCurrentDCCurrent & " ... " & bckCurrentDCCurrent & " & " & cboxModeCurrentDCStep_Current.Text)
                If strLanguage = "CZ" Then prLogging(fnDT() & " - data ... Proud DC = " & genCurrentDCCurrent & " ... " & bckCurrentDCCurrent & " & " & cboxModeCurrentDCStep_Current.Text)

                frmMain.prValuesSend()

                ' Same linear map as the Signal DC offset, from iCurrentDCMin..iCurrentDCMax onto
                ' the calculator's min..max output. Example: 0..100 onto 4..20 with current 50
                ' gives 0.16 × 50 + 4 = 12. Requires iCurrentDCMax ≠ iCurrentDCMin.
                genCalculatorCurrentDCValue_Output = ((genCalculatorCurrentDCMax_Output - genCalculatorCurrentDCMin_Output) / (iCurrentDCMax - iCurrentDCMin)) * (genCurrentDCCurrent - iCurrentDCMin) + genCalculatorCurrentDCMin_Output
                numCalculatorCurrentDCValue_Output.Value = Math.Round(genCalculatorCurrentDCValue_Output, My.Settings.cnstCalculatorCurrentDCValue_DecimalPlaces)
                ' Checked after the calculator value is written, as in the Signal DC offset block.
                frmMain.prValuesCheck_ModeCurrentDC()

                blnManualChange = False
            End If
        End If

        ' The AC current fields follow the ModeSignal pattern, but neither frequency nor amplitude
        ' recomputes a calculator value here.
        If strName.Contains("ModeCurrent") Then
            'Current Variables**************************************************************************
            'FUNCTION
            If strName.EndsWith("Frequency") Then
                bckCurrentFrequency = genCurrentFrequency
                genCurrentFrequency = numModeCurrent_Frequency.Value

                If strLanguage = "EN" Then prLogging(fnDT() & " - data ... Current Frequency = " & genCurrentFrequency & " ... " & bckCurrentFrequency & " & " & cboxModeCurrentStep_Frequency.Text)
                If strLanguage = "CZ" Then prLogging(fnDT() & " - data ... Proud Frekvence = " & genCurrentFrequency & " ... " & bckCurrentFrequency & " & " & cboxModeCurrentStep_Frequency.Text)

                frmMain.prValuesSend()

                blnManualChange = False
            End If


            'FUNCTION
            If strName.EndsWith("Amplitude") Then
                bckCurrentAmplitude = genCurrentAmplitude
                genCurrentAmplitude = numModeCurrent_Amplitude.Value
                ' RMS readout using the same 0.707 factor as the signal amplitude, rounded to
                ' cnstCurrentAmplitude_DecimalPlaces.
                lblModeCurrent_AmplitudeRMS_Value.Text = Math.Round(genCurrentAmplitude * 0.707F, My.Settings.cnstCurrentAmplitude_DecimalPlaces).ToString

                If strLanguage = "EN" Then prLogging(fnDT() & " - data ... Current Amplitude = " & genCurrentAmplitude & " ... " & bckCurrentAmplitude & " & " & cboxModeCurrentStep_Amplitude.Text)
                If strLanguage = "CZ" Then prLogging(fnDT() & " - data ... Proud Amplituda = " & genCurrentAmplitude & " ... " & bckCurrentAmplitude & " & " & cboxModeCurrentStep_Amplitude.Text)

                frmMain.prValuesSend()

                blnManualChange = False
            End If


            If strName.EndsWith("AmplitudeRMS") Then


            End If


            'FUNCTION
            If strName.EndsWith("DCOffset") Then
                bckCurrentDCoffset = genCurrentDCoffset
                genCurrentDCoffset = numModeCurrent_DCOffset.Value

                If strLanguage = "EN" Then prLogging(fnDT() & " - data ... Current DCOffset = " & genCurrentDCoffset & " ... " & bckCurrentDCoffset & " & " & cboxModeCurrentStep_DCOffset.Text)
                If strLanguage = "CZ" Then prLogging(fnDT() & " - data ... Proud DCOffset = " & genCurrentDCoffset & " ... " & bckCurrentDCoffset & " & " & cboxModeCurrentStep_DCOffset.Text)

                frmMain.prValuesSend()
                blnManualChange = False
            End If


            If strName.EndsWith("KeyAngle") Then
                bckCurrentKeyAngle = genCurrentKeyAngle
                genCurrentKeyAngle = numModeCurrent_KeyAngle.Value

                If strLanguage = "EN" Then prLogging(fnDT() & " - data ... Current KeyAngle = " & genCurrentKeyAngle & " ... " & bckCurrentKeyAngle & " & " & cboxModeCurrentStep_KeyAngle.Text)
                If strLanguage = "CZ" Then prLogging(fnDT() & " - data ... Proud KeyAngle = " & genCurrentKeyAngle & " ... " & bckCurrentKeyAngle & " & " & cboxModeCurrentStep_KeyAngle.Text)

                frmMain.prValuesSend()
                blnManualChange = False
            End If


            'FUNCTION
            If strName.EndsWith("KeyPulseLength") Then
                bckCurrentKeyPulseLength = genCurrentKeyPulseLength
                genCurrentKeyPulseLength = numModeCurrent_KeyPulseLength.Value

                If strLanguage = "EN" Then prLogging(fnDT() & " - data ... Current KeyPulseLength = " & genCurrentKeyPulseLength & " ... " & bckCurrentKeyPulseLength & " & " & cboxModeCurrentStep_KeyPulseLength.Text)
                If strLanguage = "CZ" Then prLogging(fnDT() & " - data ... Proud KeyPulseLength = " & genCurrentKeyPulseLength & " ... " & bckCurrentKeyPulseLength & " & " & cboxModeCurrentStep_KeyPulseLength.Text)

                frmMain.prValuesSend()
                blnManualChange = False
            End If


            'FUNCTION
            If strName.EndsWith("Order") Then
                bckCurrentOrder = genCurrentOrder
                genCurrentOrder = numModeCurrent_Order.Value

                If strLanguage = "EN" Then prLogging(fnDT() & " - data ... Current Order = " & genCurrentOrder & " ... " & bckCurrentOrder & " & " & cboxModeCurrentStep_Order.Text)
                If strLanguage = "CZ" Then prLogging(fnDT() & " - data ... Proud Order = " & genCurrentOrder & " ... " & bckCurrentOrder & " & " & cboxModeCurrentStep_Order.Text)

                frmMain.prValuesSend()
                blnManualChange = False
            End If


            'FUNCTION
            If strName.EndsWith("KeyLevelHigh") Then

                bckCurrentKeyLevelHigh = genCurrentKeyLevelHigh
                genCurrentKeyLevelHigh = numModeCurrent_KeyLevelHigh.Value

                If strLanguage = "EN" Then prLogging(fnDT() & " - data ... Current KeyLevelHigh = " & genCurrentKeyLevelHigh & " ... " & bckCurrentKeyLevelHigh & " & " & cboxModeCurrentStep_KeyLevelHigh.Text)
                If strLanguage = "CZ" Then prLogging(fnDT() & " - data ... Proud KeyLevelHigh = " & genCurrentKeyLevelHigh & " ... " & bckCurrentKeyLevelHigh & " & " & cboxModeCurrentStep_KeyLevelHigh.Text)

                frmMain.prValuesSend()
                blnManualChange = False
            End If

            'FUNCTION
            If strName.EndsWith("KeyLevelLow") Then

                bckCurrentKeyLevelLow = genCurrentKeyLevelLow
                genCurrentKeyLevelLow = numModeCurrent_KeyLevelLow.Value

                If strLanguage = "EN" Then prLogging(fnDT() & " - data ... Current KeyLevelLow = " & genCurrentKeyLevelLow & " ... " & bckCurrentKeyLevelLow & " & " & cboxModeCurrentStep_KeyLevelLow.Text)
                If strLanguage = "CZ" Then prLogging(fnDT() & " - data ... Proud KeyLevelLow = " & genCurrentKeyLevelLow & " ... " & bckCurrentKeyLevelLow & " & " & cboxModeCurrentStep_KeyLevelLow.Text)

                frmMain.prValuesSend()
                blnManualChange = False
            End If
        End If

        ' Same sensor rule as the calculator input. A sensitivity that differs from the selected
        ' sensor's stored value for the current unit system resets the choice to index 0. Nothing
        ' is stored, logged or sent here.
        If strName.Contains("RampSetup") Then
            If strName.EndsWith("Sensitivity") Then
                Select Case strUnit
                    Case "Metric" : If arrCalculatorSensor(cboxRampSetup_Sensor.SelectedIndex).sSensitivity_EU <> numRampSetup_Sensitivity.Value Then cboxRampSetup_Sensor.SelectedIndex = 0
                    Case "Imperial" : If arrCalculatorSensor(cboxRampSetup_Sensor.SelectedIndex).sSensitivity_US <> numRampSetup_Sensitivity.Value Then cboxRampSetup_Sensor.SelectedIndex = 0
                End Select
            End If
        End If

        If strName.Contains("RampConfiguration") Then
            ' Refreshed on every RampConfiguration change before the suffix blocks run, so after a
            ' StepTotal change it still shows the values held before that change.
            lblRampConfiguration_Position_Value.Text = iRampConfiguration.sStepPosition & " / " & iRampConfiguration.sStepTotal
            If strName.EndsWith("StepTotal") Then
                ' The step count is the input here. The step time is kept, and the total time is
                ' derived from the two.
                iRampConfiguration.sStepTotal = numRampConfiguration_StepTotal.Value

                If strLanguage = "EN" Then prLogging(fnDT() & " - data ... RampBasic ... StepTotal = " & iRampConfiguration.sStepTotal)
                If strLanguage = "CZ" Then prLogging(fnDT() & " - data ... RampBasic ... StepTotal = " & iRampConfiguration.sStepTotal)

                ' Total time = steps × step time, clamped to the configured total range. When
                ' clamped, the step time is derived back from the clamped total. Example: if the
                ' minimum total were 100, 4 steps × 10 = 40 would become total 100 and step 25.
                ' sStepTotal must not be zero.
                iRampConfiguration.sTimeTotal = iRampConfiguration.sStepTotal * iRampConfiguration.sTimeStep
                If iRampConfiguration.sTimeTotal < My.Settings.cnstRampConfiguration_TimeTotal_Min Then
                    iRampConfiguration.sTimeTotal = My.Settings.cnstRampConfiguration_TimeTotal_Min
                    ' CUShort rounds to the nearest whole number, ties to even. So 3 steps give
                    ' 100 / 3, which becomes 33, while the total stays 100.
                    iRampConfiguration.sTimeStep = CUShort(iRampConfiguration.sTimeTotal / iRampConfiguration.sStepTotal)
                    numRampConfiguration_TimeStep.Value = iRampConfiguration.sTimeStep
                End If
                If iRampConfiguration.sTimeTotal > My.Settings.cnstRampConfiguration_TimeTotal_Max Then
                    iRampConfiguration.sTimeTotal = My.Settings.cnstRampConfiguration_TimeTotal_Max
                    iRampConfiguration.sTimeStep = CUShort(iRampConfiguration.sTimeTotal / iRampConfiguration.sStepTotal)
                    numRampConfiguration_TimeStep.Value = iRampConfiguration.sTimeStep
                End If

                ' Keeps the current position inside a shortened ramp; for example, position 8 with
                ' a new total of 5 becomes 5.
                If iRampConfiguration.sStepPosition > iRampConfiguration.sStepTotal Then iRampConfiguration.sStepPosition = iRampConfiguration.sStepTotal

                ' The trackbar and the total-time control are set after clamping, so they show the
                ' adjusted values.
                trackbarRampConfiguration_Position.Maximum = numRampConfiguration_StepTotal.Value
                numRampConfiguration_TimeTotal.Value = iRampConfiguration.sTimeTotal

                ' The step index is rebuilt for whichever mode radio button is checked.
                If rbtnRampConfiguration_Mode_Basic.Checked = True Then prRampConfiguration_Basic_PrepareIndex()
                If rbtnRampConfiguration_Mode_Advanced.Checked = True Then
                    ' In Advanced mode with 5 steps or fewer, the visible step count shrinks to
                    ' the total. Otherwise iRampConfiguration_Step_MaxVisible keeps its earlier
                    ' value for prRampConfiguration_ShowData.
                    If iRampConfiguration.sStepTotal <= 5 Then
                        iRampConfiguration_Step_MaxVisible = iRampConfiguration.sStepTotal
                    End If
                    prRampConfiguration_Advanced_PrepareIndex()
                End If

                prRampConfiguration_ShowData(iRampConfiguration_Step_MaxVisible)
            End If


            If strName.EndsWith("TimeTotal") Then
                ' Here the total is the input and the step time is derived from it.
                iRampConfiguration.sTimeTotal = numRampConfiguration_TimeTotal.Value

                If strLanguage = "EN" Then prLogging(fnDT() & " - data ... RampBasic ... TimeTotal = " & iRampConfiguration.sTimeTotal)
                If strLanguage = "CZ" Then prLogging(fnDT() & " - data ... RampBasic ... TimeTotal = " & iRampConfiguration.sTimeTotal)

                ' Step = total / steps, rounded by CUShort and clamped to the step range. On
                ' clamping, the total is rebuilt as steps × step so the two stay consistent.
                ' Example: if the minimum step were 10, 5 steps with total 20 would give step 4,
                ' raised to 10, and the total would become 50.
                iRampConfiguration.sTimeStep = CUShort(iRampConfiguration.sTimeTotal / iRampConfiguration.sStepTotal)
                If iRampConfiguration.sTimeStep < My.Settings.cnstRampConfiguration_TimeStep_Min Then
                    iRampConfiguration.sTimeStep = My.Settings.cnstRampConfiguration_TimeStep_Min
                    iRampConfiguration.sTimeTotal = iRampConfiguration.sStepTotal * iRampConfiguration.sTimeStep
                    numRampConfiguration_TimeTotal.Value = iRampConfiguration.sTimeTotal
                End If
                If iRampConfiguration.sTimeStep > My.Settings.cnstRampConfiguration_TimeStep_Max Then
                    iRampConfiguration.sTimeStep = My.Settings.cnstRampConfiguration_TimeStep_Max
                    iRampConfiguration.sTimeTotal = iRampConfiguration.sStepTotal * iRampConfiguration.sTimeStep
                    numRampConfiguration_TimeTotal.Value = iRampConfiguration.sTimeTotal
                End If

                ' Written in every case, so the step control shows the derived step time whether
                ' or not it was clamped.
                numRampConfiguration_TimeStep.Value = iRampConfiguration.sTimeStep
            End If


            If strName.EndsWith("TimeStep") Then
                ' Same rule as StepTotal, with the step time as the input: total = steps × step,
                ' clamped to the total range. A clamped total feeds back a recomputed step time.
                iRampConfiguration.sTimeStep = numRampConfiguration_TimeStep.Value

                If strLanguage = "EN" Then prLogging(fnDT() & " - data ... RampBasic ... TimeStep = " & iRampConfiguration.sTimeStep)
                If strLanguage = "CZ" Then prLogging(fnDT() & " - data ... RampBasic ... TimeStep = " & iRampConfiguration.sTimeStep)

                iRampConfiguration.sTimeTotal = iRampConfiguration.sStepTotal * iRampConfiguration.sTimeStep
                If iRampConfiguration.sTimeTotal < My.Settings.cnstRampConfiguration_TimeTotal_Min Then
                    iRampConfiguration.sTimeTotal = My.Settings.cnstRampConfiguration_TimeTotal_Min
                    iRampConfiguration.sTimeStep = CUShort(iRampConfiguration.sTimeTotal / iRampConfiguration.sStepTotal)
                    numRampConfiguration_TimeStep.Value = iRampConfiguration.sTimeStep
                End If
                If iRampConfiguration.sTimeTotal > My.Settings.cnstRampConfiguration_TimeTotal_Max Then
                    iRampConfiguration.sTimeTotal = My.Settings.cnstRampConfiguration_TimeTotal_Max
                    iRampConfiguration.sTimeStep = CUShort(iRampConfiguration.sTimeTotal / iRampConfiguration.sStepTotal)
                    numRampConfiguration_TimeStep.Value = iRampConfiguration.sTimeStep
                End If


                ' The total control is written last so it matches the total after clamping.
                numRampConfiguration_TimeTotal.Value = iRampConfiguration.sTimeTotal
            End If

            ' After any RampConfiguration change, matched or not, iRampConfiguration is stored in
            ' the slot for the active hardware mode. Basic or Advanced is chosen by
            ' blnRampAdvanced. A txtHardwareMode other than these five stores nothing.
            Select Case txtHardwareMode
                Case "SIGNAL"
                    If blnRampAdvanced = False Then iRampBasic_ModeSignal = iRampConfiguration
                    If blnRampAdvanced = True Then iRampAdvanced_ModeSignal = iRampConfiguration
                Case "SIGNAL_DC"
                    If blnRampAdvanced = False Then iRampBasic_ModeSignalDC = iRampConfiguration
                    If blnRampAdvanced = True Then iRampAdvanced_ModeSignalDC = iRampConfiguration
                Case "SPEED"
                    If blnRampAdvanced = False Then iRampBasic_ModeSpeed = iRampConfiguration
                    If blnRampAdvanced = True Then iRampAdvanced_ModeSpeed = iRampConfiguration
                Case "CURRENT_DC"
                    If blnRampAdvanced = False Then iRampBasic_ModeCurrentDC = iRampConfiguration
                    If blnRampAdvanced = True Then iRampAdvanced_ModeCurrentDC = iRampConfiguration
                Case "CURRENT"
                    If blnRampAdvanced = False Then iRampBasic_ModeCurrent = iRampConfiguration
                    If blnRampAdvanced = True Then iRampAdvanced_ModeCurrent = iRampConfiguration
            End Select
        End If

        ' Hardware settings go straight to the device through prSendData, as a two-letter command
        ' followed by the value times its multiplier. They are sent only when the matching
        ' blnFunctionEnable flag is True; otherwise they are stored and logged only.
        If strName.Contains("Hardware") Then
            If strName.EndsWith("WatchDog") Then
                bckHardwareWatchDog = genHardwareWatchDog
                genHardwareWatchDog = numHardware_WatchDog.Value

                ' Unlike the mode fields, the hardware log lines append the control's own Text
                ' instead of a step combo box.
                If strLanguage = "EN" Then prLogging(fnDT() & " - data ... Hardware WatchDog = " & genHardwareWatchDog & " ... " & bckHardwareWatchDog & " & " & numHardware_WatchDog.Text)
                If strLanguage = "CZ" Then prLogging(fnDT() & " - data ... Hardware WatchDog = " & genHardwareWatchDog & " ... " & bckHardwareWatchDog & " & " & numHardware_WatchDog.Text)

                ' The command text is "WD " followed by the watchdog value times
                ' cnstHardwareWatchDog_Multiplier, turned into text by the concatenation.
                If blnFunctionEnable_WD = True Then prSendData("WD " & genHardwareWatchDog * My.Settings.cnstHardwareWatchDog_Multiplier)
                blnManualChange = False
            End If


            If strName.EndsWith("PeriodLimit") Then
                bckHardwarePeriodLimit = genHardwarePeriodLimit
                genHardwarePeriodLimit = numHardware_PeriodLimit.Value

                If strLanguage = "EN" Then prLogging(fnDT() & " - data ... Hardware PeriodLimit = " & genHardwarePeriodLimit & " ... " & bckHardwarePeriodLimit & " & " & numHardware_PeriodLimit.Text)
                If strLanguage = "CZ" Then prLogging(fnDT() & " - data ... Hardware PeriodLimit = " & genHardwarePeriodLimit & " ... " & bckHardwarePeriodLimit & " & " & numHardware_PeriodLimit.Text)

                ' Same pattern with the command SP and cnstHardwarePeriodLimit_Multiplier.
                If blnFunctionEnable_SP = True Then prSendData("SP " & genHardwarePeriodLimit * My.Settings.cnstHardwarePeriodLimit_Multiplier)
                blnManualChange = False
            End If


            If strName.EndsWith("RampTime") Then
                bckHardwareRampTime = genHardwareRampTime
                genHardwareRampTime = numHardware_RampTime.Value

                If strLanguage = "EN" Then prLogging(fnDT() & " - data ... Hardware RampTime = " & genHardwareRampTime & " ... " & bckHardwareRampTime & " & " & numHardware_RampTime.Text & " ... " & iHardware_RampTime_Type)
                If strLanguage = "CZ" Then prLogging(fnDT() & " - data ... Hardware RampTime = " & genHardwareRampTime & " ... " & bckHardwareRampTime & " & " & numHardware_RampTime.Text & " ... " & iHardware_RampTime_Type)

                ' The ramp command carries two arguments separated by a space: the scaled ramp
                ' time and iHardware_RampTime_Type. The type also appears in the log lines above.
                If blnFunctionEnable_SR = True Then prSendData("SR " & genHardwareRampTime * My.Settings.cnstHardwareRampTime_Multiplier & " " & iHardware_RampTime_Type)
                blnManualChange = False
            End If
        End If
    End Sub


End Module
