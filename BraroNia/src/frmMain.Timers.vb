' Drives two form timers. On each tick of the ramp timer, the step position in iRampConfiguration
' advances, the position trackbar follows it, and that step's values are written into the input
' controls of the active hardware mode before prValuesSend is called. Depending on blnRampCycle,
' the position either bounces between 1 and sStepTotal or loops round. Basic ramps compute each
' value from a start row, an end row and a per-step increment, while advanced ramps read a stored
' entry per step from arrRampConfiguration. The direction flag blnRampCycle_Forward carries the
' bounce direction from one tick to the next. The speed acceleration timer only counts ticks up to
' genHardwareRampTime and then stops itself.
Imports ComTrade
Imports GraphInteraction
Imports System.Threading
Imports System.Math
Imports System.Drawing.Drawing2D
Imports System.IO.Ports
Imports GraphOutputControls

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " sub: tmrRampConfiguration_Tick"
    ''' <summary>
    ''' Advances the ramp by one step per timer tick and puts that step's values into the controls.
    ''' Stepping and control updates share one Try, so any exception ends the rest of the tick,
    ''' skips prValuesSend and goes to the error routines. Examples are a control value outside its
    ''' Minimum/Maximum or a label text that cannot be converted to a number. Nothing in this
    ''' handler disables the timer, so the next tick runs again from the already advanced position.
    ''' </summary>
    Private Sub tmrRampConfiguration_Tick( _
       ByVal sender As System.Object, _
       ByVal e As System.EventArgs) _
       Handles tmrRampConfiguration.Tick

        Try

            ' Basic mode computes values from the start and end rows of the ramp labels; the
            ' advanced branch below reads stored per-step values instead.
            If blnRampAdvanced = False Then

                If strLanguage = "EN" Then prLogging(fnDT() & " - ramp basic - active ... " & iRampConfiguration.sStepPosition & "/" & iRampConfiguration.sStepTotal)
                If strLanguage = "CZ" Then prLogging(fnDT() & " - rampa basic - aktivni ... " & iRampConfiguration.sStepPosition & "/" & iRampConfiguration.sStepTotal)

                ' With blnRampCycle False the position bounces between the two ends; with True it
                ' wraps around from the last step to the first.
                If blnRampCycle = False Then

                    If blnRampCycle_Forward Then
                        If iRampConfiguration.sStepPosition <> iRampConfiguration.sStepTotal Then
                            iRampConfiguration.sStepPosition += 1
                        ElseIf iRampConfiguration.sStepTotal > 1 Then
                            blnRampCycle_Forward = False
                            ' At the last step the direction flips and the position moves straight
                            ' back one, so the end value is shown once per pass. With sStepTotal 4
                            ' the sequence is 1,2,3,4,3,2,1,2,... With sStepTotal 1 the position
                            ' stays at 1.
                            iRampConfiguration.sStepPosition -= 1
                        End If
                    Else
                        ' On the backward pass the position counts down to 1, then flips to
                        ' forward and moves straight on to 2, so step 1 is also shown only once
                        ' per turn. With sStepTotal 4 the backward run is 4,3,2,1,2,3.
                        If iRampConfiguration.sStepPosition <> 1 Then
                            iRampConfiguration.sStepPosition -= 1
                        Else
                            blnRampCycle_Forward = True
                            iRampConfiguration.sStepPosition += 1
                        End If
                    End If

                ElseIf blnRampCycle = True Then

                    ' In looping mode with sStepTotal 4 the sequence is 1,2,3,4,1,2,3,4, jumping
                    ' from the end value straight back to the start value.
                    If iRampConfiguration.sStepPosition <> iRampConfiguration.sStepTotal Then
                        iRampConfiguration.sStepPosition += 1
                    Else
                        iRampConfiguration.sStepPosition = 1
                    End If

                End If

                ' TrackBar.Value throws ArgumentOutOfRangeException when the position lies outside
                ' the trackbar's Minimum and Maximum. Its range has to cover 1 to sStepTotal, or
                ' the tick ends in the Catch.
                trackbarRampConfiguration_Position.Value = iRampConfiguration.sStepPosition

                ' The active mode is recognised by comparing the selected tab's caption with the
                ' localized resource text, so these checks follow the current UI language.
                ' prValuesSend is only called inside a matching block, so a tab that matches none
                ' of these captions changes nothing and sends nothing.
                If tabHardwareMode.SelectedTab.Text = My.Resources.resLanguageResource.ModeSignal_text Then

                    ' Step 1 takes the start row (row 1) of the ramp labels and the last step
                    ' takes the end row (row 3). Steps in between add (position - 1) increments to
                    ' the start value. Because Case 1 is tested first, a ramp with sStepTotal 1
                    ' always shows the start values and never the end row. With sStepTotal 2 the
                    ' range 2 To 1 is empty, so step 2 falls through to the last Case.
                    Select Case iRampConfiguration.sStepPosition
                        Case 1
                            numModeSignal_Frequency.Value = lblModeSignal_Ramp(1, 1).Text
                            numModeSignal_Amplitude.Value = lblModeSignal_Ramp(1, 2).Text
                            cboxModeSignal_SignalShape.Text = lblModeSignal_Ramp(1, 4).Text
                            numModeSignal_DCOffset.Value = lblModeSignal_Ramp(1, 5).Text
                            numModeSignal_KeyAngle.Value = lblModeSignal_Ramp(1, 6).Text
                            numModeSignal_KeyPulseLength.Value = lblModeSignal_Ramp(1, 7).Text
                            numModeSignal_Order.Value = lblModeSignal_Ramp(1, 8).Text
                            numModeSignal_KeyLevelHigh.Value = lblModeSignal_Ramp(1, 9).Text
                            numModeSignal_KeyLevelLow.Value = lblModeSignal_Ramp(1, 10).Text
                        ' The range bounds are evaluated on every tick from the current
                        ' sStepTotal.
                        Case 2 To iRampConfiguration.sStepTotal - 1

                            ' The label Text is a String and the increment is numeric, so VB
                            ' converts the text to a number using the current culture and adds
                            ' numerically. Text that does not convert throws into the Catch. With
                            ' a start of 50, an increment of 5 and position 3, the result is 50 +
                            ' 2 * 5 = 60.
                            numModeSignal_Frequency.Value = lblModeSignal_Ramp(1, 1).Text + (((iRampConfiguration.sStepPosition - 1) * iRampBasic_ModeSignal_Step_Frequency))
                            numModeSignal_Amplitude.Value = lblModeSignal_Ramp(1, 2).Text + (((iRampConfiguration.sStepPosition - 1) * iRampBasic_ModeSignal_Step_Amplitude))
                            ' The signal shape is not ramped: every step, including the last,
                            ' copies it from row 1.
                            cboxModeSignal_SignalShape.Text = lblModeSignal_Ramp(1, 4).Text
                            numModeSignal_DCOffset.Value = lblModeSignal_Ramp(1, 5).Text + (((iRampConfiguration.sStepPosition - 1) * iRampBasic_ModeSignal_Step_DCOffset))
                            numModeSignal_KeyAngle.Value = lblModeSignal_Ramp(1, 6).Text + (((iRampConfiguration.sStepPosition - 1) * iRampBasic_ModeSignal_Step_KeyAngle))
                            numModeSignal_KeyPulseLength.Value = lblModeSignal_Ramp(1, 7).Text + (((iRampConfiguration.sStepPosition - 1) * iRampBasic_ModeSignal_Step_KeyPulseLength))
                            numModeSignal_Order.Value = lblModeSignal_Ramp(1, 8).Text + (((iRampConfiguration.sStepPosition - 1) * iRampBasic_ModeSignal_Step_Order))
                            numModeSignal_KeyLevelHigh.Value = lblModeSignal_Ramp(1, 9).Text + (((iRampConfiguration.sStepPosition - 1) * iRampBasic_ModeSignal_Step_KeyLevelHigh))
                            numModeSignal_KeyLevelLow.Value = lblModeSignal_Ramp(1, 10).Text + (((iRampConfiguration.sStepPosition - 1) * iRampBasic_ModeSignal_Step_KeyLevelLow))
                        Case iRampConfiguration.sStepTotal

                            ' The final step copies the end row as it stands instead of adding
                            ' another increment, so the ramp always lands exactly on the row 3
                            ' values.
                            numModeSignal_Frequency.Value = lblModeSignal_Ramp(3, 1).Text
                            numModeSignal_Amplitude.Value = lblModeSignal_Ramp(3, 2).Text
                            cboxModeSignal_SignalShape.Text = lblModeSignal_Ramp(1, 4).Text
                            numModeSignal_DCOffset.Value = lblModeSignal_Ramp(3, 5).Text
                            numModeSignal_KeyAngle.Value = lblModeSignal_Ramp(3, 6).Text
                            numModeSignal_KeyPulseLength.Value = lblModeSignal_Ramp(3, 7).Text
                            numModeSignal_Order.Value = lblModeSignal_Ramp(3, 8).Text
                            numModeSignal_KeyLevelHigh.Value = lblModeSignal_Ramp(3, 9).Text
                            numModeSignal_KeyLevelLow.Value = lblModeSignal_Ramp(3, 10).Text
                    End Select

                    ' Called once per tick, after every control of this mode has been set.
                    prValuesSend()

                End If

                ' DC signal mode ramps only the DC offset, following the same start, increment and
                ' end pattern on column 1.
                If tabHardwareMode.SelectedTab.Text = My.Resources.resLanguageResource.ModeSignalDC_text Then

                    Select Case iRampConfiguration.sStepPosition

                        Case 1
                            numModeSignalDC_DCOffset.Value = lblModeSignalDC_Ramp(1, 1).Text
                        Case 2 To iRampConfiguration.sStepTotal - 1
                            numModeSignalDC_DCOffset.Value = lblModeSignalDC_Ramp(1, 1).Text + (((iRampConfiguration.sStepPosition - 1) * iRampBasic_ModeSignalDC_Step_DCOffset))
                        Case iRampConfiguration.sStepTotal
                            numModeSignalDC_DCOffset.Value = lblModeSignalDC_Ramp(3, 1).Text
                    End Select

                    prValuesSend()

                End If

                ' Speed mode ramps frequency, speed and tooth count together, each with its own
                ' increment.
                If tabHardwareMode.SelectedTab.Text = My.Resources.resLanguageResource.ModeSpeed_text Then

                    Select Case iRampConfiguration.sStepPosition

                        Case 1
                            numModeSpeed_Frequency.Value = lblModeSpeed_Ramp(1, 1).Text
                            numModeSpeed_Speed.Value = lblModeSpeed_Ramp(1, 2).Text
                            numModeSpeed_Teeth.Value = lblModeSpeed_Ramp(1, 3).Text
                        Case 2 To iRampConfiguration.sStepTotal - 1
                            numModeSpeed_Frequency.Value = lblModeSpeed_Ramp(1, 1).Text + (((iRampConfiguration.sStepPosition - 1) * iRampBasic_ModeSpeed_Step_Frequency))
                            numModeSpeed_Speed.Value = lblModeSpeed_Ramp(1, 2).Text + (((iRampConfiguration.sStepPosition - 1) * iRampBasic_ModeSpeed_Step_Speed))
                            numModeSpeed_Teeth.Value = lblModeSpeed_Ramp(1, 3).Text + (((iRampConfiguration.sStepPosition - 1) * iRampBasic_ModeSpeed_Step_Teeth))
                        Case iRampConfiguration.sStepTotal
                            numModeSpeed_Frequency.Value = lblModeSpeed_Ramp(3, 1).Text
                            numModeSpeed_Speed.Value = lblModeSpeed_Ramp(3, 2).Text
                            numModeSpeed_Teeth.Value = lblModeSpeed_Ramp(3, 3).Text

                    End Select

                    prValuesSend()

                End If

                ' Current DC mode ramps only the current, from row 1 through the increments to row
                ' 3.
                If tabHardwareMode.SelectedTab.Text = My.Resources.resLanguageResource.ModeCurrentDC_text Then

                    Select Case iRampConfiguration.sStepPosition

                        Case 1
                            numModeCurrentDC_Current.Value = lblModeCurrentDC_Ramp(1, 1).Text
                        Case 2 To iRampConfiguration.sStepTotal - 1
                            numModeCurrentDC_Current.Value = lblModeCurrentDC_Ramp(1, 1).Text + (((iRampConfiguration.sStepPosition - 1) * iRampBasic_ModeCurrentDC_Step_Current))
                        Case iRampConfiguration.sStepTotal
                            numModeCurrentDC_Current.Value = lblModeCurrentDC_Ramp(3, 1).Text

                    End Select

                    prValuesSend()

                End If

                ' Current mode follows the signal mode column for column, including the shape that
                ' is always taken from row 1.
                If tabHardwareMode.SelectedTab.Text = My.Resources.resLanguageResource.ModeCurrent_text Then
                    Select Case iRampConfiguration.sStepPosition

                        Case 1
                            numModeCurrent_Frequency.Value = lblModeCurrent_Ramp(1, 1).Text
                            numModeCurrent_Amplitude.Value = lblModeCurrent_Ramp(1, 2).Text
                            cboxModeCurrent_SignalShape.Text = lblModeCurrent_Ramp(1, 4).Text
                            numModeCurrent_DCOffset.Value = lblModeCurrent_Ramp(1, 5).Text
                            numModeCurrent_KeyAngle.Value = lblModeCurrent_Ramp(1, 6).Text
                            numModeCurrent_KeyPulseLength.Value = lblModeCurrent_Ramp(1, 7).Text
                            numModeCurrent_Order.Value = lblModeCurrent_Ramp(1, 8).Text
                            numModeCurrent_KeyLevelHigh.Value = lblModeCurrent_Ramp(1, 9).Text
                            numModeCurrent_KeyLevelLow.Value = lblModeCurrent_Ramp(1, 10).Text

                        Case 2 To iRampConfiguration.sStepTotal - 1

                            numModeCurrent_Frequency.Value = lblModeCurrent_Ramp(1, 1).Text + (((iRampConfiguration.sStepPosition - 1) * iRampBasic_ModeCurrent_Step_Frequency))
                            numModeCurrent_Amplitude.Value = lblModeCurrent_Ramp(1, 2).Text + (((iRampConfiguration.sStepPosition - 1) * iRampBasic_ModeCurrent_Step_Amplitude))
                            cboxModeCurrent_SignalShape.Text = lblModeCurrent_Ramp(1, 4).Text
                            numModeCurrent_DCOffset.Value = lblModeCurrent_Ramp(1, 5).Text + (((iRampConfiguration.sStepPosition - 1) * iRampBasic_ModeCurrent_Step_DCOffset))
                            numModeCurrent_KeyAngle.Value = lblModeCurrent_Ramp(1, 6).Text + (((iRampConfiguration.sStepPosition - 1) * iRampBasic_ModeCurrent_Step_KeyAngle))
                            numModeCurrent_KeyPulseLength.Value = lblModeCurrent_Ramp(1, 7).Text + (((iRampConfiguration.sStepPosition - 1) * iRampBasic_ModeCurrent_Step_KeyPulseLength))
                            numModeCurrent_Order.Value = lblModeCurrent_Ramp(1, 8).Text + (((iRampConfiguration.sStepPosition - 1) * iRampBasic_ModeCurrent_Step_Order))
                            numModeCurrent_KeyLevelHigh.Value = lblModeCurrent_Ramp(1, 9).Text + (((iRampConfiguration.sStepPosition - 1) * iRampBasic_ModeCurrent_Step_KeyLevelHigh))
                            numModeCurrent_KeyLevelLow.Value = lblModeCurrent_Ramp(1, 10).Text + (((iRampConfiguration.sStepPosition - 1) * iRampBasic_ModeCurrent_Step_KeyLevelLow))

                        Case iRampConfiguration.sStepTotal
                            numModeCurrent_Frequency.Value = lblModeCurrent_Ramp(3, 1).Text
                            numModeCurrent_Amplitude.Value = lblModeCurrent_Ramp(3, 2).Text
                            cboxModeCurrent_SignalShape.Text = lblModeCurrent_Ramp(1, 4).Text
                            numModeCurrent_DCOffset.Value = lblModeCurrent_Ramp(3, 5).Text
                            numModeCurrent_KeyAngle.Value = lblModeCurrent_Ramp(3, 6).Text
                            numModeCurrent_KeyPulseLength.Value = lblModeCurrent_Ramp(3, 7).Text
                            numModeCurrent_Order.Value = lblModeCurrent_Ramp(3, 8).Text
                            numModeCurrent_KeyLevelHigh.Value = lblModeCurrent_Ramp(3, 9).Text
                            numModeCurrent_KeyLevelLow.Value = lblModeCurrent_Ramp(3, 10).Text

                    End Select

                    prValuesSend()
                End If

            ElseIf blnRampAdvanced = True Then

                ' The stepping rules match the basic branch; only the source of the values
                ' differs.
                If strLanguage = "EN" Then prLogging(fnDT() & " - ramp advanced - active ... " & iRampConfiguration.sStepPosition & "/" & iRampConfiguration.sStepTotal)
                If strLanguage = "CZ" Then prLogging(fnDT() & " - rampa rozsirena - aktivni ... " & iRampConfiguration.sStepPosition & "/" & iRampConfiguration.sStepTotal)

                'Uprava promenne v zadavacim okieniku
                If blnRampCycle = False Then

                    If blnRampCycle_Forward Then
                        If iRampConfiguration.sStepPosition <> iRampConfiguration.sStepTotal Then
                            iRampConfiguration.sStepPosition += 1
                        ElseIf iRampConfiguration.sStepTotal > 1 Then
                            blnRampCycle_Forward = False
                            iRampConfiguration.sStepPosition -= 1
                        End If
                    Else
                        If iRampConfiguration.sStepPosition <> 1 Then
                            iRampConfiguration.sStepPosition -= 1
                        Else
                            blnRampCycle_Forward = True
                            iRampConfiguration.sStepPosition += 1
                        End If
                    End If

                ElseIf blnRampCycle = True Then

                    If iRampConfiguration.sStepPosition <> iRampConfiguration.sStepTotal Then
                        iRampConfiguration.sStepPosition += 1
                    Else
                        iRampConfiguration.sStepPosition = 1
                    End If

                End If

                ' This assignment has the same range requirement as in the basic branch.
                trackbarRampConfiguration_Position.Value = iRampConfiguration.sStepPosition

                'Nacteni hodnot did graficky interface

                Select Case txtHardwareMode
                    ' Here the mode comes from the txtHardwareMode code string instead of the tab
                    ' caption, so it does not depend on the UI language. Each step reads the
                    ' arrRampConfiguration entry at index sStepPosition, so there must be an entry
                    ' for every position from 1 to sStepTotal. An index outside the collection
                    ' throws into the Catch.
                    Case "SIGNAL"
                        numModeSignal_Frequency.Value = arrRampConfiguration(iRampConfiguration.sStepPosition).sSignalFrequency
                        numModeSignal_Amplitude.Value = arrRampConfiguration(iRampConfiguration.sStepPosition).sSignalAmplitude
                        ' Unlike the basic ramp, the shape can change from step to step because it
                        ' is stored per entry.
                        cboxModeSignal_SignalShape.Text = arrRampConfiguration(iRampConfiguration.sStepPosition).sSignalShape
                        numModeSignal_DCOffset.Value = arrRampConfiguration(iRampConfiguration.sStepPosition).sSignalDCOffset
                        numModeSignal_KeyAngle.Value = arrRampConfiguration(iRampConfiguration.sStepPosition).sSignalKeyAngle
                        numModeSignal_KeyPulseLength.Value = arrRampConfiguration(iRampConfiguration.sStepPosition).sSignalKeyPulseLength
                        numModeSignal_Order.Value = arrRampConfiguration(iRampConfiguration.sStepPosition).sSignalOrder
                        numModeSignal_KeyLevelHigh.Value = arrRampConfiguration(iRampConfiguration.sStepPosition).sSignalKeyLevelHigh
                        numModeSignal_KeyLevelLow.Value = arrRampConfiguration(iRampConfiguration.sStepPosition).sSignalKeyLevelLow

                    Case "SIGNAL_DC"
                        numModeSignalDC_DCOffset.Value = arrRampConfiguration(iRampConfiguration.sStepPosition).sSignalDCDCOffset
                    Case "SPEED"
                        numModeSpeed_Frequency.Value = arrRampConfiguration(iRampConfiguration.sStepPosition).sSpeedFrequency
                        numModeSpeed_Speed.Value = arrRampConfiguration(iRampConfiguration.sStepPosition).sSpeedSpeed
                        numModeSpeed_Teeth.Value = arrRampConfiguration(iRampConfiguration.sStepPosition).sSpeedTeeth

                    Case "CURRENT_DC"
                        numModeCurrentDC_Current.Value = arrRampConfiguration(iRampConfiguration.sStepPosition).sCurrentDCCurrent
                    Case "CURRENT"
                        numModeCurrent_Frequency.Value = arrRampConfiguration(iRampConfiguration.sStepPosition).sCurrentFrequency
                        numModeCurrent_Amplitude.Value = arrRampConfiguration(iRampConfiguration.sStepPosition).sCurrentAmplitude
                        cboxModeCurrent_SignalShape.Text = arrRampConfiguration(iRampConfiguration.sStepPosition).sCurrentShape
                        numModeCurrent_DCOffset.Value = arrRampConfiguration(iRampConfiguration.sStepPosition).sCurrentDCOffset
                        numModeCurrent_KeyAngle.Value = arrRampConfiguration(iRampConfiguration.sStepPosition).sCurrentKeyAngle
                        numModeCurrent_KeyPulseLength.Value = arrRampConfiguration(iRampConfiguration.sStepPosition).sCurrentKeyPulseLength
                        numModeCurrent_Order.Value = arrRampConfiguration(iRampConfiguration.sStepPosition).sCurrentOrder
                        numModeCurrent_KeyLevelHigh.Value = arrRampConfiguration(iRampConfiguration.sStepPosition).sCurrentKeyLevelHigh
                        numModeCurrent_KeyLevelLow.Value = arrRampConfiguration(iRampConfiguration.sStepPosition).sCurrentKeyLevelLow

                End Select

                ' Called once after the Select whatever txtHardwareMode holds, so prValuesSend
                ' still runs with unchanged control values when no Case matches.
                prValuesSend()

            End If

        Catch ex As Exception

            ' Both the exception message and the stack trace are passed on, so the report shows
            ' where in the tick the failure happened.
            Call prError_Information()
            Call prError_Message("frmMain - tmrRamp_Tick", ex.Message & ex.StackTrace)

        End Try

    End Sub
#End Region

#Region " sub: tmrSpeedAcceleration"

    ''' <summary>
    ''' Counts ramp time in timer ticks: each tick adds one and shows the count. The timer disables
    ''' itself when the count equals genHardwareRampTime. This handler never resets the counter, so
    ''' a new run continues from the last value unless the counter is reset before the timer is
    ''' enabled.
    ''' </summary>
    Private Sub tmrSpeedAcceleration_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrSpeedAcceleration.Tick

        iSpeed_RampTime_Exponential += 1
        lblModeSpeedValue_RampTimeActual.Text = CStr(iSpeed_RampTime_Exponential)

        If iSpeed_RampTime_Exponential = genHardwareRampTime Then tmrSpeedAcceleration.Enabled = False

    End Sub

#End Region

End Class
