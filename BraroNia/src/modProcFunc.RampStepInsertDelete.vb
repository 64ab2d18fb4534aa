' Inserts, deletes and resets ramp steps in the shared array arrRampConfiguration, and redraws the
' ramp grid. The insert, delete, clear and redraw routines branch on txtHardwareMode, so each
' touches only the field group of the active mode: signal, signal DC, speed, current DC or
' current. Insert and delete shift elements between iRampConfiguration.sStepPosition and
' iRampConfiguration.sStepTotal and change sStepTotal by one. They then copy the new total into
' numRampConfiguration_StepTotal and call prRampConfiguration_ShowData, which fills each visible
' row and then sets the delete and up/down buttons from the position and total. Every mode's
' fields sit side by side in the same array elements, so working in one mode leaves the other
' modes' values where they were.
Partial Module modProcFunc
    ''' <summary>
    ''' Opens an empty step at sStepPosition by moving each step from the position through the total
    ''' up one slot. The array must have room for index sStepTotal + 1. Example: with total 4 and
    ''' position 2, the branch copies 4 to 5, 3 to 4 and 2 to 3, blanks slot 2 and leaves the total
    ''' at 5. The old step 2 is then step 3.
    ''' </summary>
    Public Sub prRampConfiguration_Position_InsertData()
        ' txtHardwareMode picks which field group of each element is shifted. Any other value
        ' leaves the array, the total, the control and the display unchanged.
        Select Case txtHardwareMode
            Case "SIGNAL"
                ' The loop walks downward so that each element is copied out before it is
                ' overwritten. Walking upward would copy the old step at the position into every
                ' later slot. If the position is above the total, the loop runs no passes and only
                ' the blank slot and the count change.
                For I As Integer = iRampConfiguration.sStepTotal To iRampConfiguration.sStepPosition Step -1
                    arrRampConfiguration(I + 1).sSignalActive = arrRampConfiguration(I).sSignalActive
                    arrRampConfiguration(I + 1).sSignalFrequency = arrRampConfiguration(I).sSignalFrequency
                    arrRampConfiguration(I + 1).sSignalAmplitude = arrRampConfiguration(I).sSignalAmplitude
                    arrRampConfiguration(I + 1).sSignalShape = arrRampConfiguration(I).sSignalShape
                    arrRampConfiguration(I + 1).sSignalDCOffset = arrRampConfiguration(I).sSignalDCOffset
                    arrRampConfiguration(I + 1).sSignalKeyAngle = arrRampConfiguration(I).sSignalKeyAngle
                    arrRampConfiguration(I + 1).sSignalKeyPulseLength = arrRampConfiguration(I).sSignalKeyPulseLength
                    arrRampConfiguration(I + 1).sSignalOrder = arrRampConfiguration(I).sSignalOrder
                    arrRampConfiguration(I + 1).sSignalKeyLevelHigh = arrRampConfiguration(I).sSignalKeyLevelHigh
                    arrRampConfiguration(I + 1).sSignalKeyLevelLow = arrRampConfiguration(I).sSignalKeyLevelLow
                Next I

                ' Blanks the opened slot so the new step starts inactive, with zero values and an
                ' empty shape, instead of keeping a copy of the step that moved up.
                arrRampConfiguration(iRampConfiguration.sStepPosition).sSignalActive = False
                arrRampConfiguration(iRampConfiguration.sStepPosition).sSignalFrequency = 0
                arrRampConfiguration(iRampConfiguration.sStepPosition).sSignalAmplitude = 0
                arrRampConfiguration(iRampConfiguration.sStepPosition).sSignalShape = ""
                arrRampConfiguration(iRampConfiguration.sStepPosition).sSignalDCOffset = 0
                arrRampConfiguration(iRampConfiguration.sStepPosition).sSignalKeyAngle = 0
                arrRampConfiguration(iRampConfiguration.sStepPosition).sSignalKeyPulseLength = 0
                arrRampConfiguration(iRampConfiguration.sStepPosition).sSignalOrder = 0
                arrRampConfiguration(iRampConfiguration.sStepPosition).sSignalKeyLevelHigh = 0
                arrRampConfiguration(iRampConfiguration.sStepPosition).sSignalKeyLevelLow = 0

                ' The loop bounds were fixed from the old total when the loop started, so the
                ' count is raised only once the shift and blanking are done.
                iRampConfiguration.sStepTotal += 1
                ' Mirrors the new total into the step-total control so the screen shows the same
                ' count the array logic uses.
                numRampConfiguration_StepTotal.Value = iRampConfiguration.sStepTotal

                ' Redraws the visible rows and recomputes the delete and up/down button states
                ' from the raised total.
                prRampConfiguration_ShowData(iRampConfiguration_Step_MaxVisible)
            Case "SIGNAL_DC"
                ' Only the DC offset and its Active flag move in this mode, and the vacated slot keeps
                ' its old value.
                For I As Integer = iRampConfiguration.sStepTotal To iRampConfiguration.sStepPosition Step -1
                    arrRampConfiguration(I + 1).sSignalDCActive = arrRampConfiguration(I).sSignalDCActive
                    arrRampConfiguration(I + 1).sSignalDCDCOffset = arrRampConfiguration(I).sSignalDCDCOffset
                Next I

                ' As in the other branches, the total rises by one even though only two fields per
                ' element were moved.
                iRampConfiguration.sStepTotal += 1
                numRampConfiguration_StepTotal.Value = iRampConfiguration.sStepTotal

                prRampConfiguration_ShowData(iRampConfiguration_Step_MaxVisible)
            Case "SPEED"
                ' Same downward shift as the signal branch, limited to the four speed fields.
                For I As Integer = iRampConfiguration.sStepTotal To iRampConfiguration.sStepPosition Step -1
                    arrRampConfiguration(I + 1).sSpeedActive = arrRampConfiguration(I).sSpeedActive
                    arrRampConfiguration(I + 1).sSpeedFrequency = arrRampConfiguration(I).sSpeedFrequency
                    arrRampConfiguration(I + 1).sSpeedSpeed = arrRampConfiguration(I).sSpeedSpeed
                    arrRampConfiguration(I + 1).sSpeedTeeth = arrRampConfiguration(I).sSpeedTeeth
                Next I

                ' The speed branch resets the vacated slot, so the inserted speed step starts
                ' inactive with zero frequency, speed and teeth.
                arrRampConfiguration(iRampConfiguration.sStepPosition).sSpeedActive = False
                arrRampConfiguration(iRampConfiguration.sStepPosition).sSpeedFrequency = 0
                arrRampConfiguration(iRampConfiguration.sStepPosition).sSpeedSpeed = 0
                arrRampConfiguration(iRampConfiguration.sStepPosition).sSpeedTeeth = 0

                iRampConfiguration.sStepTotal += 1
                numRampConfiguration_StepTotal.Value = iRampConfiguration.sStepTotal

                prRampConfiguration_ShowData(iRampConfiguration_Step_MaxVisible)
            Case "CURRENT_DC"
                ' Only the DC current and its Active flag move in this mode, and the vacated slot
                ' keeps its old value.
                For I As Integer = iRampConfiguration.sStepTotal To iRampConfiguration.sStepPosition Step -1
                    arrRampConfiguration(I + 1).sCurrentDCActive = arrRampConfiguration(I).sCurrentDCActive
                    arrRampConfiguration(I + 1).sCurrentDCCurrent = arrRampConfiguration(I).sCurrentDCCurrent
                Next I

                iRampConfiguration.sStepTotal += 1
                numRampConfiguration_StepTotal.Value = iRampConfiguration.sStepTotal

                prRampConfiguration_ShowData(iRampConfiguration_Step_MaxVisible)
            Case "CURRENT"
                ' Same downward shift as the signal branch, applied to the ten current fields.
                For I As Integer = iRampConfiguration.sStepTotal To iRampConfiguration.sStepPosition Step -1
                    arrRampConfiguration(I + 1).sCurrentActive = arrRampConfiguration(I).sCurrentActive
                    arrRampConfiguration(I + 1).sCurrentFrequency = arrRampConfiguration(I).sCurrentFrequency
                    arrRampConfiguration(I + 1).sCurrentAmplitude = arrRampConfiguration(I).sCurrentAmplitude
                    arrRampConfiguration(I + 1).sCurrentShape = arrRampConfiguration(I).sCurrentShape
                    arrRampConfiguration(I + 1).sCurrentDCOffset = arrRampConfiguration(I).sCurrentDCOffset
                    arrRampConfiguration(I + 1).sCurrentKeyAngle = arrRampConfiguration(I).sCurrentKeyAngle
                    arrRampConfiguration(I + 1).sCurrentKeyPulseLength = arrRampConfiguration(I).sCurrentKeyPulseLength
                    arrRampConfiguration(I + 1).sCurrentOrder = arrRampConfiguration(I).sCurrentOrder
                    arrRampConfiguration(I + 1).sCurrentKeyLevelHigh = arrRampConfiguration(I).sCurrentKeyLevelHigh
                    arrRampConfiguration(I + 1).sCurrentKeyLevelLow = arrRampConfiguration(I).sCurrentKeyLevelLow
                Next I

                ' Resets the opened current step to inactive, with zero values and an empty shape.
                arrRampConfiguration(iRampConfiguration.sStepPosition).sCurrentActive = False
                arrRampConfiguration(iRampConfiguration.sStepPosition).sCurrentFrequency = 0
                arrRampConfiguration(iRampConfiguration.sStepPosition).sCurrentAmplitude = 0
                arrRampConfiguration(iRampConfiguration.sStepPosition).sCurrentShape = ""
                arrRampConfiguration(iRampConfiguration.sStepPosition).sCurrentDCOffset = 0
                arrRampConfiguration(iRampConfiguration.sStepPosition).sCurrentKeyAngle = 0
                arrRampConfiguration(iRampConfiguration.sStepPosition).sCurrentKeyPulseLength = 0
                arrRampConfiguration(iRampConfiguration.sStepPosition).sCurrentOrder = 0
                arrRampConfiguration(iRampConfiguration.sStepPosition).sCurrentKeyLevelHigh = 0
                arrRampConfiguration(iRampConfiguration.sStepPosition).sCurrentKeyLevelLow = 0

                iRampConfiguration.sStepTotal += 1
                numRampConfiguration_StepTotal.Value = iRampConfiguration.sStepTotal

                prRampConfiguration_ShowData(iRampConfiguration_Step_MaxVisible)
        End Select
    End Sub

    ''' <summary>
    ''' Removes the step at sStepPosition by copying each following step down one slot, blanking the
    ''' last used slot and lowering the total by one. Example: with total 5 and position 2, the
    ''' branch copies 3 to 2, 4 to 3 and 5 to 4, then blanks slot 5 and leaves the total at 4. The
    ''' pass at I = total reads index sStepTotal + 1, so the array must reach one element past the
    ''' total.
    ''' </summary>
    Public Sub prRampConfiguration_Position_DeleteData()
        ' An unmatched mode leaves everything unchanged, including sStepTotal and the step-total
        ' control.
        Select Case txtHardwareMode
            Case "SIGNAL"
                ' The loop walks upward so that each source slot is read before a later pass
                ' overwrites it. The counter is UShort, so position and total are taken as
                ' non-negative. A position above the total runs no passes.
                For I As UShort = iRampConfiguration.sStepPosition To iRampConfiguration.sStepTotal
                    arrRampConfiguration(I).sSignalActive = arrRampConfiguration(I + 1).sSignalActive
                    arrRampConfiguration(I).sSignalFrequency = arrRampConfiguration(I + 1).sSignalFrequency
                    arrRampConfiguration(I).sSignalAmplitude = arrRampConfiguration(I + 1).sSignalAmplitude
                    arrRampConfiguration(I).sSignalShape = arrRampConfiguration(I + 1).sSignalShape
                    arrRampConfiguration(I).sSignalDCOffset = arrRampConfiguration(I + 1).sSignalDCOffset
                    arrRampConfiguration(I).sSignalKeyAngle = arrRampConfiguration(I + 1).sSignalKeyAngle
                    arrRampConfiguration(I).sSignalKeyPulseLength = arrRampConfiguration(I + 1).sSignalKeyPulseLength
                    arrRampConfiguration(I).sSignalOrder = arrRampConfiguration(I + 1).sSignalOrder
                    arrRampConfiguration(I).sSignalKeyLevelHigh = arrRampConfiguration(I + 1).sSignalKeyLevelHigh
                    arrRampConfiguration(I).sSignalKeyLevelLow = arrRampConfiguration(I + 1).sSignalKeyLevelLow
                Next I

                ' After the shift, slot sStepTotal still holds the last step's old values, so it
                ' is blanked to mark it unused.
                arrRampConfiguration(iRampConfiguration.sStepTotal).sSignalFrequency = 0
                arrRampConfiguration(iRampConfiguration.sStepTotal).sSignalAmplitude = 0
                arrRampConfiguration(iRampConfiguration.sStepTotal).sSignalShape = ""
                arrRampConfiguration(iRampConfiguration.sStepTotal).sSignalDCOffset = 0
                arrRampConfiguration(iRampConfiguration.sStepTotal).sSignalKeyAngle = 0
                arrRampConfiguration(iRampConfiguration.sStepTotal).sSignalKeyPulseLength = 0
                arrRampConfiguration(iRampConfiguration.sStepTotal).sSignalOrder = 0
                arrRampConfiguration(iRampConfiguration.sStepTotal).sSignalKeyLevelHigh = 0
                arrRampConfiguration(iRampConfiguration.sStepTotal).sSignalKeyLevelLow = 0

                ' Its Active flag is cleared too. The other modes' fields in this element stay.
                arrRampConfiguration(iRampConfiguration.sStepTotal).sSignalActive = False

                ' The grid is redrawn while sStepTotal still holds the old count. The decrement
                ' and the control update follow.
                prRampConfiguration_ShowData(iRampConfiguration_Step_MaxVisible)

                ' The total is lowered last so that the blanking above could still address the old
                ' final slot through sStepTotal.
                iRampConfiguration.sStepTotal -= 1
                numRampConfiguration_StepTotal.Value = iRampConfiguration.sStepTotal
            Case "SIGNAL_DC"
                For I As UShort = iRampConfiguration.sStepPosition To iRampConfiguration.sStepTotal
                    arrRampConfiguration(I).sSignalDCActive = arrRampConfiguration(I + 1).sSignalDCActive
                    arrRampConfiguration(I).sSignalDCDCOffset = arrRampConfiguration(I + 1).sSignalDCDCOffset
                Next I
                ' Unlike the DC insert, which leaves the vacated slot as it was, delete resets the
                ' freed final slot to inactive with a zero offset.
                arrRampConfiguration(iRampConfiguration.sStepTotal).sSignalDCActive = False
                arrRampConfiguration(iRampConfiguration.sStepTotal).sSignalDCDCOffset = 0

                prRampConfiguration_ShowData(iRampConfiguration_Step_MaxVisible)

                iRampConfiguration.sStepTotal -= 1
                numRampConfiguration_StepTotal.Value = iRampConfiguration.sStepTotal
            Case "SPEED"
                ' Same upward shift as the signal branch, limited to the four speed fields.
                For I As UShort = iRampConfiguration.sStepPosition To iRampConfiguration.sStepTotal
                    arrRampConfiguration(I).sSpeedActive = arrRampConfiguration(I + 1).sSpeedActive
                    arrRampConfiguration(I).sSpeedFrequency = arrRampConfiguration(I + 1).sSpeedFrequency
                    arrRampConfiguration(I).sSpeedSpeed = arrRampConfiguration(I + 1).sSpeedSpeed
                    arrRampConfiguration(I).sSpeedTeeth = arrRampConfiguration(I + 1).sSpeedTeeth
                Next I

                arrRampConfiguration(iRampConfiguration.sStepTotal).sSpeedActive = False
                arrRampConfiguration(iRampConfiguration.sStepTotal).sSpeedFrequency = 0
                arrRampConfiguration(iRampConfiguration.sStepTotal).sSpeedSpeed = 0
                arrRampConfiguration(iRampConfiguration.sStepTotal).sSpeedTeeth = 0

                prRampConfiguration_ShowData(iRampConfiguration_Step_MaxVisible)

                iRampConfiguration.sStepTotal -= 1
                numRampConfiguration_StepTotal.Value = iRampConfiguration.sStepTotal
            Case "CURRENT_DC"
                ' Only the DC current and its Active flag move down, matching the two fields the
                ' current DC insert shifts.
                For I As UShort = iRampConfiguration.sStepPosition To iRampConfiguration.sStepTotal
                    arrRampConfiguration(I).sCurrentDCActive = arrRampConfiguration(I + 1).sCurrentDCActive
                    arrRampConfiguration(I).sCurrentDCCurrent = arrRampConfiguration(I + 1).sCurrentDCCurrent
                Next I
                arrRampConfiguration(iRampConfiguration.sStepTotal).sCurrentDCActive = False
                arrRampConfiguration(iRampConfiguration.sStepTotal).sCurrentDCCurrent = 0

                prRampConfiguration_ShowData(iRampConfiguration_Step_MaxVisible)

                iRampConfiguration.sStepTotal -= 1
                numRampConfiguration_StepTotal.Value = iRampConfiguration.sStepTotal
            Case "CURRENT"
                ' Same upward shift as the signal branch, applied to the ten current fields.
                For I As UShort = iRampConfiguration.sStepPosition To iRampConfiguration.sStepTotal
                    arrRampConfiguration(I).sCurrentActive = arrRampConfiguration(I + 1).sCurrentActive
                    arrRampConfiguration(I).sCurrentFrequency = arrRampConfiguration(I + 1).sCurrentFrequency
                    arrRampConfiguration(I).sCurrentAmplitude = arrRampConfiguration(I + 1).sCurrentAmplitude
                    arrRampConfiguration(I).sCurrentShape = arrRampConfiguration(I + 1).sCurrentShape
                    arrRampConfiguration(I).sCurrentDCOffset = arrRampConfiguration(I + 1).sCurrentDCOffset
                    arrRampConfiguration(I).sCurrentKeyAngle = arrRampConfiguration(I + 1).sCurrentKeyAngle
                    arrRampConfiguration(I).sCurrentKeyPulseLength = arrRampConfiguration(I + 1).sCurrentKeyPulseLength
                    arrRampConfiguration(I).sCurrentOrder = arrRampConfiguration(I + 1).sCurrentOrder
                    arrRampConfiguration(I).sCurrentKeyLevelHigh = arrRampConfiguration(I + 1).sCurrentKeyLevelHigh
                    arrRampConfiguration(I).sCurrentKeyLevelLow = arrRampConfiguration(I + 1).sCurrentKeyLevelLow
                Next I

                ' Blanks the freed final current slot, including its Active flag, before the
                ' redraw and the decrement.
                arrRampConfiguration(iRampConfiguration.sStepTotal).sCurrentActive = False
                arrRampConfiguration(iRampConfiguration.sStepTotal).sCurrentFrequency = 0
                arrRampConfiguration(iRampConfiguration.sStepTotal).sCurrentAmplitude = 0
                arrRampConfiguration(iRampConfiguration.sStepTotal).sCurrentShape = ""
                arrRampConfiguration(iRampConfiguration.sStepTotal).sCurrentDCOffset = 0
                arrRampConfiguration(iRampConfiguration.sStepTotal).sCurrentKeyAngle = 0
                arrRampConfiguration(iRampConfiguration.sStepTotal).sCurrentKeyPulseLength = 0
                arrRampConfiguration(iRampConfiguration.sStepTotal).sCurrentOrder = 0
                arrRampConfiguration(iRampConfiguration.sStepTotal).sCurrentKeyLevelHigh = 0
                arrRampConfiguration(iRampConfiguration.sStepTotal).sCurrentKeyLevelLow = 0

                prRampConfiguration_ShowData(iRampConfiguration_Step_MaxVisible)

                iRampConfiguration.sStepTotal -= 1
                numRampConfiguration_StepTotal.Value = iRampConfiguration.sStepTotal
        End Select
    End Sub

    ''' <summary>
    ''' Resets the active mode's fields in every slot from 1 to
    ''' My.Settings.cnstRampConfiguration_StepTotal_Max, not only the slots in use, and then
    ''' redraws. sStepTotal, sStepPosition and the other modes' fields are left as they were. The
    ''' redraw runs even when txtHardwareMode matches no case.
    ''' </summary>
    Public Sub prRampConfiguration_Clear()
        Select Case txtHardwareMode
            Case "SIGNAL"
                ' The loop covers the full configured capacity, so values left behind in slots
                ' beyond the current total, for example by the DC inserts, are also reset.
                For I As Integer = 1 To My.Settings.cnstRampConfiguration_StepTotal_Max
                    arrRampConfiguration(I).sSignalActive = False.ToString
                    arrRampConfiguration(I).sSignalFrequency = 0
                    arrRampConfiguration(I).sSignalAmplitude = 0
                    arrRampConfiguration(I).sSignalShape = ""
                    arrRampConfiguration(I).sSignalDCOffset = 0
                    arrRampConfiguration(I).sSignalKeyAngle = 0
                    arrRampConfiguration(I).sSignalKeyPulseLength = 0
                    arrRampConfiguration(I).sSignalOrder = 0
                    arrRampConfiguration(I).sSignalKeyLevelHigh = 0
                    arrRampConfiguration(I).sSignalKeyLevelLow = 0
                Next I
            Case "SIGNAL_DC"
                For I As Integer = 1 To My.Settings.cnstRampConfiguration_StepTotal_Max
                    arrRampConfiguration(I).sSignalDCActive = False.ToString
                    arrRampConfiguration(I).sSignalDCDCOffset = 0
                Next I
            Case "SPEED"
                For I As Integer = 1 To My.Settings.cnstRampConfiguration_StepTotal_Max
                    arrRampConfiguration(I).sSpeedActive = False.ToString
                    arrRampConfiguration(I).sSpeedFrequency = 0
                    arrRampConfiguration(I).sSpeedSpeed = 0
                    arrRampConfiguration(I).sSpeedTeeth = 0
                Next I
            Case "CURRENT_DC"
                For I As Integer = 1 To My.Settings.cnstRampConfiguration_StepTotal_Max
                    arrRampConfiguration(I).sCurrentDCActive = False.ToString
                    arrRampConfiguration(I).sCurrentDCCurrent = 0
                Next I
            Case "CURRENT"
                For I As Integer = 1 To My.Settings.cnstRampConfiguration_StepTotal_Max
                    arrRampConfiguration(I).sCurrentActive = False.ToString
                    arrRampConfiguration(I).sCurrentFrequency = 0
                    arrRampConfiguration(I).sCurrentAmplitude = 0
                    arrRampConfiguration(I).sCurrentShape = ""
                    arrRampConfiguration(I).sCurrentDCOffset = 0
                    arrRampConfiguration(I).sCurrentKeyAngle = 0
                    arrRampConfiguration(I).sCurrentKeyPulseLength = 0
                    arrRampConfiguration(I).sCurrentOrder = 0
                    arrRampConfiguration(I).sCurrentKeyLevelHigh = 0
                    arrRampConfiguration(I).sCurrentKeyLevelLow = 0
                Next I
        End Select
        ' Redraws the visible rows from the reset data. The button states are recomputed from the
        ' unchanged total and position.
        prRampConfiguration_ShowData(iRampConfiguration_Step_MaxVisible)
    End Sub

    ''' <summary>
    ''' Switches frmMain's mode tab control to the ramp overview page. It changes no ramp data.
    ''' </summary>
    Public Sub prRampConfiguration_Overview()
        frmMain.tabHardwareMode.SelectedTab = frmMain.tabRampOverview
    End Sub

    ''' <summary>
    ''' Redraws rows 1 through iStep_MaxVisible of the active mode's grid and then sets the three
    ''' step buttons. For each row, the text of its first-column label is passed with the row number
    ''' to prRampConfiguration_Position_ShowData. Every caller in this module passes
    ''' iRampConfiguration_Step_MaxVisible.
    ''' </summary>
    Public Sub prRampConfiguration_ShowData(iStep_MaxVisible As UShort)
        ' The mode chooses which label grid is read. With no match, no row is redrawn, but the
        ' button states below are still set.
        Select Case txtHardwareMode
            Case "SIGNAL"
                For I As Integer = 1 To iStep_MaxVisible
                    ' An empty label marks a row with no step to show, so that row is skipped
                    ' instead of being filled.
                    If lblModeSignal_RampStep(I, 1).Text <> "" Then
                        prRampConfiguration_Position_ShowData(lblModeSignal_RampStep(I, 1).Text, I)
                    End If
                Next I
            Case "SIGNAL_DC"
                For I As Integer = 1 To iStep_MaxVisible
                    If lblModeSignalDC_RampStep(I, 1).Text <> "" Then
                        prRampConfiguration_Position_ShowData(lblModeSignalDC_RampStep(I, 1).Text, I)
                    End If
                Next I
            Case "SPEED"
                For I As Integer = 1 To iStep_MaxVisible
                    If lblModeSpeed_RampStep(I, 1).Text <> "" Then
                        prRampConfiguration_Position_ShowData(lblModeSpeed_RampStep(I, 1).Text, I)
                    End If
                Next I
            Case "CURRENT_DC"
                For I As Integer = 1 To iStep_MaxVisible
                    If lblModeCurrentDC_RampStep(I, 1).Text <> "" Then
                        prRampConfiguration_Position_ShowData(lblModeCurrentDC_RampStep(I, 1).Text, I)
                    End If
                Next I
            Case "CURRENT"
                For I As Integer = 1 To iStep_MaxVisible
                    If lblModeCurrent_RampStep(I, 1).Text <> "" Then
                        prRampConfiguration_Position_ShowData(lblModeCurrent_RampStep(I, 1).Text, I)
                    End If
                Next I
        End Select

        ' The button is enabled first and then turned off when the total is 2 or less. Deleting
        ' through this button is therefore offered only while at least 3 steps exist, so it cannot
        ' bring the total below 2.
        btnRampConfiguration_StepDelete.Enabled = True
        If iRampConfiguration.sStepTotal <= 2 Then
            btnRampConfiguration_StepDelete.Enabled = False
        End If

        ' Up is off at the last step, when the position equals the total. For example, position 3
        ' with total 3 disables it.
        btnRampConfiguration_Position_Up.Enabled = True
        If iRampConfiguration.sStepPosition = iRampConfiguration.sStepTotal Then
            btnRampConfiguration_Position_Up.Enabled = False
        End If

        ' Down is off at step 1, the lowest index these routines use for positions.
        btnRampConfiguration_Position_Down.Enabled = True
        If iRampConfiguration.sStepPosition = 1 Then
            btnRampConfiguration_Position_Down.Enabled = False
        End If
    End Sub

    Public Sub prNumeric_Leave(sender As Object, e As EventArgs)
        If blnInicialization = True Then
        Else
        End If
    End Sub
End Module
