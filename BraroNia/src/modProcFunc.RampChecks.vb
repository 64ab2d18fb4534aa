' Copies stored ramp steps into the mode controls, then validates a ramp and turns it into
' per-step increments. Every routine branches on the shared txtHardwareMode string and reads the
' arrRampConfiguration array, which is indexed from 1 to iRampConfiguration.sStepTotal.
' prConfiguration_ShowData loads one stored step back into the input controls.
' fnRampConfiguration_Basic_Check tests the start and stop labels of the active mode's ramp grid.
' prRampConfiguration_Basic_PrepareStep converts those same labels into increments stored in
' module-level iRampBasic_* variables, and it needs numeric text that the basic check screens for.
' fnRampConfiguration_Advanced_Check instead tests every stored step against limits held in
' My.Settings.
Partial Module modProcFunc

    ''' <summary>
    ''' Writes every field of the step record at iPosition into its matching control. Combo boxes
    ''' get the stored index, numeric boxes get the value, check boxes and radio buttons get the
    ''' Boolean. It keeps no state of its own; the controls are the only output.
    ''' </summary>
    Public Sub prConfiguration_ShowData(ByVal iPosition As Integer)
        Try
            ' iPosition must lie within the bounds of arrRampConfiguration. An index outside them
            ' raises IndexOutOfRangeException, which the Catch below handles, and no control
            ' changes.
            With arrRampConfiguration(iPosition)

                ' SelectedIndex must be -1 or a valid item index, otherwise WinForms throws
                ' ArgumentOutOfRangeException. Assignments after the failing one are then skipped,
                ' so the screen can show a mix of old and new values.
                cboxCalculatorInput_Sensor.SelectedIndex = .sCalculatorSignalSensor
                ' A NumericUpDown rejects a Value outside its Minimum..Maximum with
                ' ArgumentOutOfRangeException, so a stored value beyond the control's limits stops
                ' the load at this point.
                numCalculatorInput.Value = .sCalculatorSignalInput
                cboxCalculatorInput.SelectedIndex = .sCalculatorSignalInputType
                cboxCalculatorStep_Input.SelectedIndex = .sCalculatorSignalInputStep

                numCalculatorOutput.Value = .sCalculatorSignalOutput
                cboxCalculatorOutput.SelectedIndex = .sCalculatorSignalOutputType
                cboxCalculatorStep_Output.SelectedIndex = .sCalculatorSignalOutputStep

                numModeSignal_Frequency.Value = .sSignalFrequency
                numModeSignal_Amplitude.Value = .sSignalAmplitude
                ' The signal shape is restored through Text rather than SelectedIndex, so it is
                ' matched against the item text instead of an index.
                cboxModeSignal_SignalShape.Text = .sSignalShape
                numModeSignal_DCOffset.Value = .sSignalDCOffset
                numModeSignal_KeyAngle.Value = .sSignalKeyAngle
                numModeSignal_KeyPulseLength.Value = .sSignalKeyPulseLength
                numModeSignal_Order.Value = .sSignalOrder
                numModeSignal_KeyLevelHigh.Value = .sSignalKeyLevelHigh
                numModeSignal_KeyLevelLow.Value = .sSignalKeyLevelLow

                cboxModeSignalStep_Frequency.SelectedIndex = .sSignalFrequencyStep
                cboxModeSignalStep_Amplitude.SelectedIndex = .sSignalAmplitudeStep
                cboxModeSignalStep_DCOffset.SelectedIndex = .sSignalDCOffsetStep
                cboxModeSignalStep_KeyAngle.SelectedIndex = .sSignalKeyAngleStep
                cboxModeSignalStep_KeyPulseLength.SelectedIndex = .sSignalKeyPulseLengthStep
                cboxModeSignalStep_Order.SelectedIndex = .sSignalOrderStep
                cboxModeSignalStep_KeyLevelHigh.SelectedIndex = .sSignalKeyLevelHighStep
                cboxModeSignalStep_KeyLevelLow.SelectedIndex = .sSignalKeyLevelLowStep

                cboxModeSignalRange_Frequency.SelectedIndex = .sSignalFrequencyRange
                cboxModeSignalRange_Amplitude.SelectedIndex = .sSignalAmplitudeRange
                cboxModeSignalRange_DCOffset.SelectedIndex = .sSignalDCOffsetRange
                cboxModeSignalRange_KeyAngle.SelectedIndex = .sSignalKeyAngleRange
                cboxModeSignalRange_KeyPulseLength.SelectedIndex = .sSignalKeyPulseLengthRange
                cboxModeSignalRange_Order.SelectedIndex = .sSignalOrderRange
                cboxModeSignalRange_KeyLevelHigh.SelectedIndex = .sSignalKeyLevelHighRange
                cboxModeSignalRange_KeyLevelLow.SelectedIndex = .sSignalKeyLevelLowRange

                cboxCalculatorSignalDC_Input.SelectedIndex = .sCalculatorSignalDCInput
                numCalculatorSignalDCMin_Input.Value = .sCalculatorSignalDCInputMin
                numCalculatorSignalDCMax_Input.Value = .sCalculatorSignalDCInputMax
                numCalculatorSignalDCMin_Output.Value = .sCalculatorSignalDCOutputMin
                numCalculatorSignalDCMax_Output.Value = .sCalculatorSignalDCOutputMax
                numCalculatorSignalDCValue_Output.Value = .sCalculatorSignalDCOutput
                cboxCalculatorSignalDCStep_Output.SelectedIndex = .sCalculatorSignalDCOutputStep
                ' The stored inversion flag is assigned straight to Checked, so it must convert to
                ' a Boolean.
                chkboxCalculatorSignalDC_Inversion.Checked = .sCalculatorSignalDCInversion

                numModeSignalDC_DCOffset.Value = .sSignalDCDCOffset
                cboxModeSignalDCStep_DCOffset.SelectedIndex = .sSignalDCDCOffsetStep
                cboxModeSignalDCRange_DCOffset.SelectedIndex = .sSignalDCDCOffsetRange

                numModeSpeed_Frequency.Value = .sSpeedFrequency
                numModeSpeed_Speed.Value = .sSpeedSpeed
                numModeSpeed_Teeth.Value = .sSpeedTeeth
                cboxModeSpeedStep_Frequency.SelectedIndex = .sSpeedFrequencyStep
                cboxModeSpeedStep_Speed.SelectedIndex = .sSpeedSpeedStep
                cboxModeSpeedStep_Teeth.SelectedIndex = .sSpeedTeethStep
                cboxModeSpeedRange_Frequency.SelectedIndex = .sSpeedFrequencyRange
                cboxModeSpeedRange_Speed.SelectedIndex = .sSpeedSpeedRange
                cboxModeSpeedRange_Teeth.SelectedIndex = .sSpeedTeethRange
                ' If these radio buttons share a container, WinForms unchecks one when the other
                ' becomes checked. With both stored flags True, the later line decides, and
                ' SpeedTeeth ends up checked.
                rbtnModeSpeed_Frequency.Checked = .sSpeedRbtnFrequency
                rbtnModeSpeed_SpeedTeeth.Checked = .sSpeedRbtnSpeedTeeth

                ' These four ramp values come from module-level gen* variables, not from the
                ' record, so every iPosition shows the same speed ramp. CInt rounds half to even,
                ' so 2.5 becomes 2 and 3.5 becomes 4.
                numModeSpeed_Speed_RampTimeTotal.Value = CInt(genSpeedRampTimeTotal)
                numModeSpeed_Speed_RampAcceleration.Value = CInt(genSpeedRampAcceleration)
                numModeSpeed_Speed_RampSpeed_Start.Value = CInt(genSpeedRampSpeedStart)
                numModeSpeed_Speed_RampSpeed_Stop.Value = CInt(genSpeedRampSpeedStop)

                cboxCalculatorCurrentDC_Input.SelectedIndex = .sCalculatorCurrentDCInput
                cboxCalculatorCurrentDCUnit_Output.SelectedIndex = .sCalculatorCurrentDCOutputUnit
                numCalculatorCurrentDCMin_Output.Value = .sCalculatorCurrentDCOutputMin
                numCalculatorCurrentDCMax_Output.Value = .sCalculatorCurrentDCOutputMax
                numCalculatorCurrentDCValue_Output.Value = .sCalculatorCurrentDCOutput

                numModeCurrentDC_Current.Value = .sCurrentDCCurrent
                cboxModeCurrentDCStep_Current.SelectedIndex = .sCurrentDCCurrentStep
                cboxModeCurrentDCRange_Current.SelectedIndex = .sCurrentDCCurrentRange
                numModeCurrent_Frequency.Value = .sCurrentFrequency
                numModeCurrent_Amplitude.Value = .sCurrentAmplitude
                cboxModeCurrent_SignalShape.Text = .sCurrentShape
                numModeCurrent_DCOffset.Value = .sCurrentDCOffset
                numModeCurrent_KeyAngle.Value = .sCurrentKeyAngle
                numModeCurrent_KeyPulseLength.Value = .sCurrentKeyPulseLength
                numModeCurrent_Order.Value = .sCurrentOrder
                numModeCurrent_KeyLevelHigh.Value = .sCurrentKeyLevelHigh
                numModeCurrent_KeyLevelLow.Value = .sCurrentKeyLevelLow

                cboxModeCurrentStep_Frequency.SelectedIndex = .sCurrentFrequencyStep
                cboxModeCurrentStep_Amplitude.SelectedIndex = .sCurrentAmplitudeStep
                cboxModeCurrentStep_DCOffset.SelectedIndex = .sCurrentDCOffsetStep
                cboxModeCurrentStep_KeyAngle.SelectedIndex = .sCurrentKeyAngleStep
                cboxModeCurrentStep_KeyPulseLength.SelectedIndex = .sCurrentKeyPulseLengthStep
                cboxModeCurrentStep_Order.SelectedIndex = .sCurrentOrderStep
                cboxModeCurrentStep_KeyLevelHigh.SelectedIndex = .sCurrentKeyLevelHighStep
                cboxModeCurrentStep_KeyLevelLow.SelectedIndex = .sCurrentKeyLevelLowStep

                cboxModeCurrentRange_Frequency.SelectedIndex = .sCurrentFrequencyRange
                cboxModeCurrentRange_Amplitude.SelectedIndex = .sCurrentAmplitudeRange
                cboxModeCurrentRange_DCOffset.SelectedIndex = .sCurrentDCOffsetRange
                cboxModeCurrentRange_KeyAngle.SelectedIndex = .sCurrentKeyAngleRange
                cboxModeCurrentRange_KeyPulseLength.SelectedIndex = .sCurrentKeyPulseLengthRange
                cboxModeCurrentRange_Order.SelectedIndex = .sCurrentOrderRange
                cboxModeCurrentRange_KeyLevelHigh.SelectedIndex = .sCurrentKeyLevelHighRange
                cboxModeCurrentRange_KeyLevelLow.SelectedIndex = .sCurrentKeyLevelLowRange

                ' The same later-line-wins rule applies here across four buttons: the last of them
                ' whose stored flag is True remains checked.
                rbtnModeCurrent_Current_DC.Checked = .sCurrentRbtnDC
                rbtnModeCurrent_Current_DC_AC.Checked = .sCurrentRbtnDCAC
                rbtnModeCurrent_Current_DC_AC_KPPassive.Checked = .sCurrentRbtnDCACKPPassive
                rbtnModeCurrent_Current_DC_AC_KP.Checked = .sCurrentRbtnDCACKP
            End With
        Catch ex As Exception
            ' Any failure during the load ends up here, including a bad index or an out-of-range
            ' control value. The error is reported with the routine name and stack trace, and the
            ' controls stay partly updated.
            prError_Information()
            prError_Message("modProcFunc - prConfiguration_ShowData", ex.Message & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when the active mode's ramp grid has a non-empty, non-zero start value in row 1
    ''' and stop value in row 3 of column 1. Other columns are not examined.
    ''' </summary>
    Public Function fnRampConfiguration_Basic_Check() As Boolean
        Dim bolCheck As Boolean
        bolCheck = True
        ' A mode string that matches no Case skips every test and returns True.
        Select Case txtHardwareMode
            Case "SIGNAL"
                'Frequency
                If lblModeSignal_Ramp(1, 1).Text = "" OrElse lblModeSignal_Ramp(1, 1).Text = 0 OrElse lblModeSignal_Ramp(3, 1).Text = "" OrElse lblModeSignal_Ramp(3, 1).Text = 0 Then bolCheck = False : Exit Function

            Case "SIGNAL_DC"
                'DC-Offset
                If lblModeSignalDC_Ramp(1, 1).Text = "" OrElse lblModeSignalDC_Ramp(1, 1).Text = 0 OrElse lblModeSignalDC_Ramp(3, 1).Text = "" OrElse lblModeSignalDC_Ramp(3, 1).Text = 0 Then bolCheck = False : Exit Function

            ' Only column 1 is tested for this mode, even though the grid holds three quantities.
            Case "SPEED"
                'Frequency, Speed, Teeth,
                If lblModeSpeed_Ramp(1, 1).Text = "" OrElse lblModeSpeed_Ramp(1, 1).Text = 0 OrElse lblModeSpeed_Ramp(3, 1).Text = "" OrElse lblModeSpeed_Ramp(3, 1).Text = 0 Then bolCheck = False : Exit Function

            Case "CURRENT_DC"
                'Current
                If lblModeCurrentDC_Ramp(1, 1).Text = "" OrElse lblModeCurrentDC_Ramp(1, 1).Text = 0 OrElse lblModeCurrentDC_Ramp(3, 1).Text = "" OrElse lblModeCurrentDC_Ramp(3, 1).Text = 0 Then bolCheck = False : Exit Function

            Case "CURRENT"
                'Frequency
                If lblModeCurrent_Ramp(1, 1).Text = "" OrElse lblModeCurrent_Ramp(1, 1).Text = 0 OrElse lblModeCurrent_Ramp(3, 1).Text = "" OrElse lblModeCurrent_Ramp(3, 1).Text = 0 Then bolCheck = False : Exit Function
        End Select

        Return bolCheck
    End Function

    ''' <summary>
    ''' Returns True only if every stored step of the active mode has its main quantity within the
    ''' inclusive Min..Max limits from My.Settings.
    ''' </summary>
    Public Function fnRampConfiguration_Advanced_Check() As Boolean
        Dim bolCheck As Boolean
        Dim iCount As Integer

        bolCheck = True
        Select Case txtHardwareMode
            Case "SIGNAL"
                'Frequency
                For iCount = 1 To iRampConfiguration.sStepTotal
                    ' Or evaluates both comparisons, and the limits are inclusive. With Min 1 and
                    ' Max 1000, a value of 1000 passes and 1000.5 fails.
                    If arrRampConfiguration(iCount).sSignalFrequency < My.Settings.cnstSignalFrequency_Min Or arrRampConfiguration(iCount).sSignalFrequency > My.Settings.cnstSignalFrequency_Max Then bolCheck = False : Exit Function
                Next

            Case "SIGNAL_DC"
                'DC-Offset
                For iCount = 1 To iRampConfiguration.sStepTotal
                    ' DC offset has its own Min and Max settings, separate from the frequency
                    ' limits.
                    If arrRampConfiguration(iCount).sSignalDCDCOffset < My.Settings.cnstSignalDCDCOffset_Min Or arrRampConfiguration(iCount).sSignalDCDCOffset > My.Settings.cnstSignalDCDCOffset_Max Then bolCheck = False : Exit Function
                Next

            Case "SPEED"
                'Frequency, Speed, Teeth,
                For iCount = 1 To iRampConfiguration.sStepTotal
                    ' The speed-mode frequency is held to the same cnstSignalFrequency limits that
                    ' signal mode uses.
                    If arrRampConfiguration(iCount).sSpeedFrequency < My.Settings.cnstSignalFrequency_Min Or arrRampConfiguration(iCount).sSpeedFrequency > My.Settings.cnstSignalFrequency_Max Then bolCheck = False : Exit Function
                Next

            Case "CURRENT_DC"
                'Current
                For iCount = 1 To iRampConfiguration.sStepTotal
                    ' Only the DC current field is range-checked here.
                    If arrRampConfiguration(iCount).sCurrentDCCurrent < My.Settings.cnstCurrentDCCurrent_Min Or arrRampConfiguration(iCount).sCurrentDCCurrent > My.Settings.cnstCurrentDCCurrent_Max Then bolCheck = False : Exit Function
                Next

            Case "CURRENT"
                'Frequency
                For iCount = 1 To iRampConfiguration.sStepTotal
                    ' Here the loop exits with Exit For instead of Exit Function, and bolCheck,
                    ' now False, is returned below, so the result is the same as in the other
                    ' modes.
                    If arrRampConfiguration(iCount).sCurrentFrequency < My.Settings.cnstCurrentFrequency_Min Or arrRampConfiguration(iCount).sCurrentFrequency > My.Settings.cnstCurrentFrequency_Max Then bolCheck = False : Exit For
                Next
        End Select

        Return bolCheck
    End Function

    ''' <summary>
    ''' For the active mode, computes each ramped quantity's per-step increment as (stop − start) /
    ''' (sStepTotal − 1). Stop is read from row 3 and start from row 1 of the label grid. The
    ''' results go into module-level variables.
    ''' </summary>
    Public Sub prRampConfiguration_Basic_PrepareStep()
        Select Case txtHardwareMode
            Case "SIGNAL"
                'Frequency, Amplitude, KeyAngle, KeyPulseLenght, Order, KeyLevelHigh, KeyLevelLow
                iRampBasic_ModeSignal_Step_Frequency = (lblModeSignal_Ramp(3, 1).Text - lblModeSignal_Ramp(1, 1).Text) / (iRampConfiguration.sStepTotal - 1)
                iRampBasic_ModeSignal_Step_Amplitude = (lblModeSignal_Ramp(3, 2).Text - lblModeSignal_Ramp(1, 2).Text) / (iRampConfiguration.sStepTotal - 1)
                ' The RMS amplitude increment is fixed at 0, so that value does not change across
                ' the ramp.
                iRampBasic_ModeSignal_Step_AmplitudeRMS = 0
                ' Grid columns 3 and 4 are not read; the remaining increments come from columns 5
                ' through 10.
                iRampBasic_ModeSignal_Step_DCOffset = (lblModeSignal_Ramp(3, 5).Text - lblModeSignal_Ramp(1, 5).Text) / (iRampConfiguration.sStepTotal - 1)
                iRampBasic_ModeSignal_Step_KeyAngle = (lblModeSignal_Ramp(3, 6).Text - lblModeSignal_Ramp(1, 6).Text) / (iRampConfiguration.sStepTotal - 1)
                iRampBasic_ModeSignal_Step_KeyPulseLength = (lblModeSignal_Ramp(3, 7).Text - lblModeSignal_Ramp(1, 7).Text) / (iRampConfiguration.sStepTotal - 1)
                iRampBasic_ModeSignal_Step_Order = (lblModeSignal_Ramp(3, 8).Text - lblModeSignal_Ramp(1, 8).Text) / (iRampConfiguration.sStepTotal - 1)
                iRampBasic_ModeSignal_Step_KeyLevelHigh = (lblModeSignal_Ramp(3, 9).Text - lblModeSignal_Ramp(1, 9).Text) / (iRampConfiguration.sStepTotal - 1)
                iRampBasic_ModeSignal_Step_KeyLevelLow = (lblModeSignal_Ramp(3, 10).Text - lblModeSignal_Ramp(1, 10).Text) / (iRampConfiguration.sStepTotal - 1)

            Case "SIGNAL_DC"
                'DC-Offset
                iRampBasic_ModeSignalDC_Step_DCOffset = (lblModeSignalDC_Ramp(3, 1).Text - lblModeSignalDC_Ramp(1, 1).Text) / (iRampConfiguration.sStepTotal - 1)

            Case "SPEED"
                'Frequency, Speed, Teeth,
                iRampBasic_ModeSpeed_Step_Frequency = (lblModeSpeed_Ramp(3, 1).Text - lblModeSpeed_Ramp(1, 1).Text) / (iRampConfiguration.sStepTotal - 1)
                iRampBasic_ModeSpeed_Step_Speed = (lblModeSpeed_Ramp(3, 2).Text - lblModeSpeed_Ramp(1, 2).Text) / (iRampConfiguration.sStepTotal - 1)
                iRampBasic_ModeSpeed_Step_Teeth = (lblModeSpeed_Ramp(3, 3).Text - lblModeSpeed_Ramp(1, 3).Text) / (iRampConfiguration.sStepTotal - 1)

            Case "CURRENT_DC"
                'Current
                iRampBasic_ModeCurrentDC_Step_Current = (lblModeCurrentDC_Ramp(3, 1).Text - lblModeCurrentDC_Ramp(1, 1).Text) / (iRampConfiguration.sStepTotal - 1)

            Case "CURRENT"
                'Frequency, Amplitude, KeyAngle, KeyPulseLenght, Order, KeyLevelHigh, KeyLevelLow
                iRampBasic_ModeCurrent_Step_Frequency = (lblModeCurrent_Ramp(3, 1).Text - lblModeCurrent_Ramp(1, 1).Text) / (iRampConfiguration.sStepTotal - 1)
                iRampBasic_ModeCurrent_Step_Amplitude = (lblModeCurrent_Ramp(3, 2).Text - lblModeCurrent_Ramp(1, 2).Text) / (iRampConfiguration.sStepTotal - 1)
                iRampBasic_ModeCurrent_Step_AmplitudeRMS = 0
                iRampBasic_ModeCurrent_Step_DCOffset = (lblModeCurrent_Ramp(3, 5).Text - lblModeCurrent_Ramp(1, 5).Text) / (iRampConfiguration.sStepTotal - 1)
                iRampBasic_ModeCurrent_Step_KeyAngle = (lblModeCurrent_Ramp(3, 6).Text - lblModeCurrent_Ramp(1, 6).Text) / (iRampConfiguration.sStepTotal - 1)
                iRampBasic_ModeCurrent_Step_KeyPulseLength = (lblModeCurrent_Ramp(3, 7).Text - lblModeCurrent_Ramp(1, 7).Text) / (iRampConfiguration.sStepTotal - 1)
                iRampBasic_ModeCurrent_Step_Order = (lblModeCurrent_Ramp(3, 8).Text - lblModeCurrent_Ramp(1, 8).Text) / (iRampConfiguration.sStepTotal - 1)
                iRampBasic_ModeCurrent_Step_KeyLevelHigh = (lblModeCurrent_Ramp(3, 9).Text - lblModeCurrent_Ramp(1, 9).Text) / (iRampConfiguration.sStepTotal - 1)
                iRampBasic_ModeCurrent_Step_KeyLevelLow = (lblModeCurrent_Ramp(3, 10).Text - lblModeCurrent_Ramp(1, 10).Text) / (iRampConfiguration.sStepTotal - 1)
        End Select
    End Sub

End Module
