' Sets up the Ramp tab and builds its steps. When the ramp type changes, the numeric limits,
' default values and checkbox states are loaded from settings. On create, the checked percentage
' steps and alert/danger limits are gathered into one sorted list of target values. Each value
' becomes one step in arrRampConfiguration, starting at index 1. For vibration the value is an
' amplitude from fnValuesCheck_ModeSignal; for displacement it is a DC offset mapped linearly onto
' the voltage range. prRampConfiguration_Clear runs before the steps are filled and
' prRampConfiguration_ShowData after.
Partial Module modProcFunc
    '----------------------------------------------------------------------------------------------------------------------
    ' frmMain - Ramp Tab
    '----------------------------------------------------------------------------------------------------------------------
    Public Sub prRampSetupType_SelectedIndexChanged(sender As Object, e As EventArgs)
        ' Index for the two loops that restore checkbox states from settings.
        Dim i As Integer

        ' The branch compares the combo text against localized resource strings, so any other text
        ' leaves every control unchanged.
        Select Case cboxRampSetup_Type.Text
            Case My.Resources.resLanguageResource.ModeRampSetup_Input_Vibration
                lblRampSetupUnit_Value.Text = cboxRampSetup_Output.Text
                lblRampSetupUnit_ValueLimit.Text = cboxRampSetup_Output.Text
                ' The minimum value is assigned before this branch sets the new Minimum/Maximum,
                ' so it has to fit the range already in force.
                numRampSetup_Value_Min.Value = My.Settings.cnstCalculatorOutput_Min
                numRampSetup_Value_Min.Minimum = My.Settings.cnstRampSetup_Vibration_ValuePP_Min
                numRampSetup_Value_Min.Maximum = My.Settings.cnstRampSetup_Vibration_ValuePP_Max
                numRampSetup_Value_Max.Minimum = My.Settings.cnstRampSetup_Vibration_ValuePP_Min
                numRampSetup_Value_Max.Maximum = My.Settings.cnstRampSetup_Vibration_ValuePP_Max

                ' A full preset amplitude is used only when the output unit equals either unit of
                ' arrCalculator(0, 3); any other output unit gets half, e.g. a setting of 10
                ' becomes 5.
                If cboxRampSetup_Output.Text = arrCalculator(0, 3).sUnit_EU Or cboxRampSetup_Output.Text = arrCalculator(0, 3).sUnit_US Then
                    numRampSetup_Value_Max.Value = My.Settings.cnstRampSetup_Vibration_ValuePP_Setting
                Else
                    numRampSetup_Value_Max.Value = My.Settings.cnstRampSetup_Vibration_ValuePP_Setting / 2
                End If

                ' The SV limits get new ranges as well as values. The BV branch below only assigns
                ' values, so those settings must fit whatever range the limit controls already
                ' have.
                If cboxRampSetup_Input.Text = arrCalculator(0, 0).sUnit_EU Or cboxRampSetup_Input.Text = arrCalculator(0, 0).sUnit_US Then
                    numRampSetup_ValueLimit_DangerNeg.Minimum = My.Settings.cnstRampSetup_Vibration_ValuePP_Min
                    numRampSetup_ValueLimit_DangerNeg.Maximum = My.Settings.cnstRampSetup_Vibration_ValuePP_Max
                    numRampSetup_ValueLimit_AlertNeg.Minimum = My.Settings.cnstRampSetup_Vibration_ValuePP_Min
                    numRampSetup_ValueLimit_AlertNeg.Maximum = My.Settings.cnstRampSetup_Vibration_ValuePP_Max
                    numRampSetup_ValueLimit_AlertPos.Minimum = My.Settings.cnstRampSetup_Vibration_ValuePP_Min
                    numRampSetup_ValueLimit_AlertPos.Maximum = My.Settings.cnstRampSetup_Vibration_ValuePP_Max
                    numRampSetup_ValueLimit_DangerPos.Minimum = My.Settings.cnstRampSetup_Vibration_ValuePP_Min
                    numRampSetup_ValueLimit_DangerPos.Maximum = My.Settings.cnstRampSetup_Vibration_ValuePP_Max

                    numRampSetup_ValueLimit_DangerNeg.Value = My.Settings.cnstRampSetupValueLimitSVDangerNeg_Setting
                    numRampSetup_ValueLimit_AlertNeg.Value = My.Settings.cnstRampSetupValueLimitSVAlertNeg_Setting
                    numRampSetup_ValueLimit_AlertPos.Value = My.Settings.cnstRampSetupValueLimitSVAlertPos_Setting
                    numRampSetup_ValueLimit_DangerPos.Value = My.Settings.cnstRampSetupValueLimitSVDangerPos_Setting
                Else
                    numRampSetup_ValueLimit_DangerNeg.Value = My.Settings.cnstRampSetupValueLimitBVDangerNeg_Setting
                    numRampSetup_ValueLimit_AlertNeg.Value = My.Settings.cnstRampSetupValueLimitBVAlertNeg_Setting
                    numRampSetup_ValueLimit_AlertPos.Value = My.Settings.cnstRampSetupValueLimitBVAlertPos_Setting
                    numRampSetup_ValueLimit_DangerPos.Value = My.Settings.cnstRampSetupValueLimitBVDangerPos_Setting
                End If

                For i = 1 To 5
                    ' Each character of the setting string drives one percentage checkbox, e.g.
                    ' "10101" checks boxes 1, 3 and 5. A string shorter than five characters
                    ' yields an empty Mid result, which cannot convert to Boolean.
                    chkboxRampSetup_Value(i, 1).Checked = Mid(My.Settings.cnstRampSetupUserLimitPercent_Setting, i, 1)
                Next
                For i = 1 To 4
                    ' The four limit checkboxes follow the order DangerNeg, AlertNeg, AlertPos,
                    ' DangerPos, which prRampSetup_Create relies on when reading them.
                    chkboxRampSetup_ValueLimit(i, 1).Checked = Mid(My.Settings.cnstRampSetupUserLimitAlerDanger_Setting, i, 1)
                Next

            ' The displacement branch leaves the checkbox states as they were.
            Case My.Resources.resLanguageResource.ModeRampSetup_Input_Displacement
                lblRampSetupUnit_Value.Text = "mm"
                lblRampSetupUnit_ValueLimit.Text = "mm"
                ' Here the ranges are set before the values, since a NumericUpDown throws when
                ' Value falls outside Minimum..Maximum.
                numRampSetup_Value_Min.Minimum = My.Settings.cnstRampSetup_Displacement_Value_Min
                numRampSetup_Value_Min.Maximum = My.Settings.cnstRampSetup_Displacement_Value_Max
                numRampSetup_Value_Max.Minimum = My.Settings.cnstRampSetup_Displacement_Value_Min
                numRampSetup_Value_Max.Maximum = My.Settings.cnstRampSetup_Displacement_Value_Max
                numRampSetup_Value_Min.Value = 0
                numRampSetup_Value_Max.Value = My.Settings.cnstRampSetup_Displacement_Value_Max
                numRampSetup_ValueLimit_DangerNeg.Minimum = My.Settings.cnstRampSetup_Displacement_Value_Min
                numRampSetup_ValueLimit_DangerNeg.Maximum = My.Settings.cnstRampSetup_Displacement_Value_Max
                numRampSetup_ValueLimit_AlertNeg.Minimum = My.Settings.cnstRampSetup_Displacement_Value_Min
                numRampSetup_ValueLimit_AlertNeg.Maximum = My.Settings.cnstRampSetup_Displacement_Value_Max
                numRampSetup_ValueLimit_AlertPos.Minimum = My.Settings.cnstRampSetup_Displacement_Value_Min
                numRampSetup_ValueLimit_AlertPos.Maximum = My.Settings.cnstRampSetup_Displacement_Value_Max
                numRampSetup_ValueLimit_DangerPos.Minimum = My.Settings.cnstRampSetup_Displacement_Value_Min
                numRampSetup_ValueLimit_DangerPos.Maximum = My.Settings.cnstRampSetup_Displacement_Value_Max

                numRampSetup_ValueLimit_DangerNeg.Value = My.Settings.cnstRampSetupValueLimitDisplacementDangerNeg_Setting
                numRampSetup_ValueLimit_AlertNeg.Value = My.Settings.cnstRampSetupValueLimitDisplacementAlertNeg_Setting
                numRampSetup_ValueLimit_AlertPos.Value = My.Settings.cnstRampSetupValueLimitDisplacementAlertPos_Setting
                numRampSetup_ValueLimit_DangerPos.Value = My.Settings.cnstRampSetupValueLimitDisplacementDangerPos_Setting
        End Select

    End Sub
    ''' <summary>
    ''' Builds the ramp step table from the Ramp Setup controls and shows it on the ramp
    ''' configuration grid.
    ''' </summary>
    Public Sub prRampSetup_Create(sender As Object, e As EventArgs)
        Dim arrValue() As Single
        Dim i As Integer
        Dim cntStep As UShort
        Dim SVvalue As Single
        Dim BVvalue As Single
        Dim cnt1 As Integer = 0
        Dim count As UShort

        ' Opens the ramp view only if it is hidden, since PerformClick on the menu item may toggle
        ' it, then switches to the signal tab.
        If blnRampShow = False Then frmMain.mnuMenu_Ramp.PerformClick()
        frmMain.tabHardwareMode.SelectedTab = frmMain.tabHardwareMode_Signal

        ' The first pass only counts the checked boxes, so the value array can be sized exactly.
        count = 0
        For i = 1 To 5
            If chkboxRampSetup_Value(i, 1).Checked Then count += 1
        Next
        For i = 1 To 4
            If chkboxRampSetup_ValueLimit(i, 1).Checked Then count += 1
        Next

        ' If nothing is checked, count - 1 is -1 and the array is empty; the step total then
        ' becomes 0 and no step is written.
        ReDim arrValue(count - 1)

        count = 0
        For i = 1 To 5
            If chkboxRampSetup_Value(i, 1).Checked Then
                count += 1
                ' Steps sit at 0, 25, 50, 75 and 100 percent of the min–max span, rounded to two
                ' decimals. For min 0 and max 10, box 3 gives 0 + 2 * 0.25 * 10 = 5.00.
                arrValue(count - 1) = Math.Round(CDbl(numRampSetup_Value_Min.Value) + (i - 1) * 0.25 * CDbl(numRampSetup_Value_Max.Value - numRampSetup_Value_Min.Value), 2)
            End If
        Next
        ' The limit values are appended after the percentage values, continuing the same running
        ' index.
        If chkboxRampSetup_ValueLimit(1, 1).Checked Then
            count += 1
            arrValue(count - 1) = numRampSetup_ValueLimit_DangerNeg.Value
        End If
        If chkboxRampSetup_ValueLimit(2, 1).Checked Then
            count += 1
            arrValue(count - 1) = numRampSetup_ValueLimit_AlertNeg.Value
        End If
        If chkboxRampSetup_ValueLimit(3, 1).Checked Then
            count += 1
            arrValue(count - 1) = numRampSetup_ValueLimit_AlertPos.Value
        End If
        If chkboxRampSetup_ValueLimit(4, 1).Checked Then
            count += 1
            arrValue(count - 1) = numRampSetup_ValueLimit_DangerPos.Value
        End If

        ' Ascending sort so the steps run from lowest to highest value whatever their source;
        ' duplicate values remain separate steps.
        Array.Sort(arrValue)

        ' Old steps are cleared before the new ones are written, and the step total is set to the
        ' number of values collected.
        prRampConfiguration_Clear()
        numRampConfiguration_StepTotal.Value = count

        Select Case cboxRampSetup_Type.Text
            Case My.Resources.resLanguageResource.ModeRampSetup_Input_Vibration
                For cnt1 = 0 To count - 1
                    ' Converts each target value into a signal amplitude using the ramp setup
                    ' sensitivity, frequency and the selected input/output unit indexes.
                    SVvalue = fnValuesCheck_ModeSignal(numRampSetup_Sensitivity.Value, arrValue(cnt1), numRampSetup_Frequency.Value, cboxRampSetup_Input.SelectedIndex, cboxRampSetup_Output.SelectedIndex)

                    ' Only the amplitude comes from the ramp value; every other field is copied
                    ' from the Signal mode controls, so all steps share them.
                    arrRampConfiguration(cnt1 + 1).sSignalActive = True
                    arrRampConfiguration(cnt1 + 1).sSignalFrequency = numModeSignal_Frequency.Value
                    arrRampConfiguration(cnt1 + 1).sSignalAmplitude = SVvalue
                    arrRampConfiguration(cnt1 + 1).sSignalShape = cboxModeSignal_SignalShape.Text
                    arrRampConfiguration(cnt1 + 1).sSignalDCOffset = numModeSignal_DCOffset.Value
                    arrRampConfiguration(cnt1 + 1).sSignalKeyAngle = numModeSignal_KeyAngle.Value
                    arrRampConfiguration(cnt1 + 1).sSignalKeyPulseLength = numModeSignal_KeyPulseLength.Value
                    arrRampConfiguration(cnt1 + 1).sSignalOrder = numModeSignal_Order.Value
                    arrRampConfiguration(cnt1 + 1).sSignalKeyLevelHigh = numModeSignal_KeyLevelHigh.Value
                    arrRampConfiguration(cnt1 + 1).sSignalKeyLevelLow = numModeSignal_KeyLevelLow.Value
                Next
                prRampConfiguration_ShowData(iRampConfiguration_Step_MaxVisible)
            Case My.Resources.resLanguageResource.ModeRampSetup_Input_Displacement
                For cnt1 = 0 To count - 1

                    ' Linear map from the value range onto the voltage range: V = Vmin + (x -
                    ' xmin) * (Vmax - Vmin) / (xmax - xmin). With 0–10 mm and 0–5 V, x = 4 gives 2
                    ' V. Equal value min and max divide a Decimal by zero and throw.
                    BVvalue = numRampSetup_Value_Min.Value * ((numRampSetup_Voltage_Max.Value - numRampSetup_Voltage_Min.Value) / (numRampSetup_Value_Max.Value - numRampSetup_Value_Min.Value)) * -1 + numRampSetup_Voltage_Min.Value + ((numRampSetup_Voltage_Max.Value - numRampSetup_Voltage_Min.Value) / (numRampSetup_Value_Max.Value - numRampSetup_Value_Min.Value)) * arrValue(cnt1)

                    arrRampConfiguration(cnt1 + 1).sSignalActive = True
                    arrRampConfiguration(cnt1 + 1).sSignalFrequency = numModeSignal_Frequency.Value
                    ' Amplitude 0 with the shape set to off leaves the DC offset as the only
                    ' output of each displacement step.
                    arrRampConfiguration(cnt1 + 1).sSignalAmplitude = 0
                    arrRampConfiguration(cnt1 + 1).sSignalShape = My.Settings.cnstSignalShape_Off
                    arrRampConfiguration(cnt1 + 1).sSignalDCOffset = BVvalue
                    arrRampConfiguration(cnt1 + 1).sSignalKeyAngle = numModeSignal_KeyAngle.Value
                    arrRampConfiguration(cnt1 + 1).sSignalKeyPulseLength = numModeSignal_KeyPulseLength.Value
                    arrRampConfiguration(cnt1 + 1).sSignalOrder = numModeSignal_Order.Value
                    arrRampConfiguration(cnt1 + 1).sSignalKeyLevelHigh = numModeSignal_KeyLevelHigh.Value
                    arrRampConfiguration(cnt1 + 1).sSignalKeyLevelLow = numModeSignal_KeyLevelLow.Value
                Next
                prRampConfiguration_ShowData(iRampConfiguration_Step_MaxVisible)
        End Select

    End Sub
    ''' <summary>
    ''' Converts a target value into an output amplitude, clamps it to the configured amplitude
    ''' range and rounds it to the configured decimal places.
    ''' </summary>
    Public Function fnValuesCheck_ModeSignal(vInput As Single, vOutput As Single, vFrequency As Single, vInputType As UShort, vOutputType As UShort) As Single
        ' For a Single, Nothing is 0, so 0 is returned when calculation throws.
        fnValuesCheck_ModeSignal = Nothing
        Try
            If IsNumeric(vInput) And IsNumeric(vOutput) And IsNumeric(vFrequency) Then
                Dim Value As Single
                ' strUnit is module state passed through unchanged; CUShort rounds the frequency
                ' to a whole number, with halves going to the even neighbour.
                Value = calculateValueVoltage(strUnit, vInput, vOutput, CUShort(vFrequency), vInputType, vOutputType)
                ' An in-range value is also stored in genSignalAmplitude; a clamped value is
                ' returned but not stored there.
                If Value >= My.Settings.cnstSignalAmplitude_Min And Value <= My.Settings.cnstSignalAmplitude_Max Then
                    genSignalAmplitude = Value
                Else
                    If Value < My.Settings.cnstSignalAmplitude_Min Then
                        Value = My.Settings.cnstSignalAmplitude_Min
                    End If
                    If Value > My.Settings.cnstSignalAmplitude_Max Then
                        Value = My.Settings.cnstSignalAmplitude_Max
                    End If
                End If
                ' Rounded through Decimal and then narrowed back to Single on return, e.g. 1.23456
                ' with 3 places gives 1.235.
                fnValuesCheck_ModeSignal = CDec(Math.Round(Value, My.Settings.cnstSignalAmplitude_DecimalPlaces))
            End If
        Catch ex As Exception
            ' Errors are reported with this function's tag and the stack trace, and the caller
            ' receives 0.
            prError_Information()
            prError_Message("frmMain - fnValuesCheck_ModeSignal", ex.Message & ex.StackTrace)
        End Try
    End Function

End Module
