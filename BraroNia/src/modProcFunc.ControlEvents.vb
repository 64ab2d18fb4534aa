' Handles the main window's ramp, calculator and hardware-mode controls, with one handler serving
' many controls. Most handlers read the late-bound sender's Name and branch on its text with
' EndsWith, Contains or an exact Select Case. Starting a ramp validates its steps, locks the
' editing controls and starts frmMain.tmrRampConfiguration, and stopping undoes that. Ramp-step
' clicks copy the live mode values into the ramp label arrays and save them. The step, calculator
' and mode handlers set numeric increments, look up the sensor and calculator tables and push
' values through frmMain.prValuesSend. While blnInicialization is True, most handlers skip their
' logging and sending, and the ramp handlers do nothing at all.
Option Explicit On
Imports System.Math
Imports System.IO.Ports
Imports Ionic.Zip
Imports WinSCP
Imports System.Windows.Forms.VisualStyles.VisualStyleElement

Partial Module modProcFunc

#Region "Assignments - Standard"

    ''' <summary>
    ''' Serves both the Start and the Stop button: the suffix of the sender's Name picks the branch,
    ''' so a control whose Name ends in neither does nothing. The Start branch runs the ramp check
    ''' first, so a failed check leaves every control and the timer untouched.
    ''' </summary>
    Public Sub prRampConfiguration_StartStop_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim debug As Boolean = True
        Dim sTMP As String = ""
        Dim strErrorMessage As String
        ' During initialization the whole handler is skipped, so the programmatic setup of these
        ' buttons cannot start or stop a ramp.
        If Not blnInicialization Then
            ' sender is typed Object, so Name is resolved at run time and a sender without a Name
            ' member throws here.
            sTMP = sender.Name.ToString

            ' The Advanced or Basic check is chosen by blnRampAdvanced, not by the radio buttons,
            ' which prRampMode reads separately.
            If sTMP.EndsWith("Start") Then
                Select Case blnRampAdvanced
                    Case True
                        ' A failed advanced check shows a message and leaves through Exit Sub
                        ' before the buttons, the groups or the timer are changed.
                        If fnRampConfiguration_Advanced_Check() = False Then
                            If strLanguage = "EN" Then strErrorMessage = "NOT possible to RUN Advanced Ramp." & vbNewLine & "Check all steps."
                            If strLanguage = "CZ" Then strErrorMessage = "Nelze spustit Rozšířenou rampu." & vbNewLine & "Zkontrolujte všechny kroky."
                            MessageBox.Show(strErrorMessage, My.Settings.cnstApplicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Exit Sub
                        End If

                    Case Else
                        ' For the basic ramp the message points the user at the first and last
                        ' step, which is what this check reports on.
                        If fnRampConfiguration_Basic_Check() = False Then
                            If strLanguage = "EN" Then strErrorMessage = "NOT possible to RUN Basic Ramp." & vbNewLine & "Check first and last step."
                            If strLanguage = "CZ" Then strErrorMessage = "Nelze spustit Základní rampu." & vbNewLine & "Zkontrolujte první a poslední krok."
                            MessageBox.Show(strErrorMessage, My.Settings.cnstApplicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Exit Sub
                        End If
                        ' Only the basic ramp prepares its step data before running; the advanced
                        ' path has no matching call here.
                        prRampConfiguration_Basic_PrepareStep()

                End Select

                ' The two buttons are swapped so that only Stop can be pressed while the timer
                ' runs.
                btnRampConfiguration_Start.Enabled = False
                btnRampConfiguration_Stop.Enabled = True

                ' Every control that edits the ramp or the hardware modes is disabled for the run,
                ' and the Stop branch below enables exactly the same list. A control added to one
                ' list needs the mirror line in the other, or it stays locked or unlocked after a
                ' run.
                frmMain.tabHardwareMode.Enabled = False
                gboxCommunication.Enabled = False
                gboxCalculator.Enabled = False
                gboxHardwareMode_Signal.Enabled = False
                gboxHardwareMode_SignalDC.Enabled = False
                gboxHardwareMode_Speed.Enabled = False
                gboxHardwareMode_CurrentDC.Enabled = False
                gboxHardwareMode_Current.Enabled = False
                rbtnRampConfiguration_Mode_Cycle.Enabled = False
                rbtnRampConfiguration_Mode_NormalReverse.Enabled = False
                rbtnRampConfiguration_Mode_Basic.Enabled = False
                rbtnRampConfiguration_Mode_Advanced.Enabled = False
                txtRampConfiguration_Description.Enabled = False
                btnRampConfiguration_StepUse.Enabled = False
                btnRampConfiguration_StepInsert.Enabled = False
                btnRampConfiguration_StepDelete.Enabled = False
                btnRampConfiguration_RampClear.Enabled = False
                numRampConfiguration_StepTotal.Enabled = False
                numRampConfiguration_TimeTotal.Enabled = False
                numRampConfiguration_TimeStep.Enabled = False
                trackbarRampConfiguration_Position.Enabled = False

                ' The step time is copied into the configuration at start, so a later change of
                ' the numeric control does not affect a ramp that is already running.
                ' iRampTimeRemain begins at one full step.
                iRampConfiguration.sTimeStep = numRampConfiguration_TimeStep.Value
                iRampTimeRemain = iRampConfiguration.sTimeStep

                ' The step time is in seconds and the Interval is in milliseconds; a step time of
                ' 2.5 gives 2500 ms. The product must be at least 1, because a Windows Forms timer
                ' rejects a smaller interval.
                frmMain.tmrRampConfiguration.Interval = iRampConfiguration.sTimeStep * 1000
                frmMain.tmrRampConfiguration.Enabled = True
                ' The active flag is raised before the first position is applied, so
                ' prRampConfiguration_Position_UseData already sees a running ramp.
                blnRampActive = True
                ' The data at the current position is applied at once; otherwise the first step
                ' would wait one full interval for the first timer tick.
                prRampConfiguration_Position_UseData()
            End If

            ' The timer is stopped before the controls are unlocked, so no further tick can apply
            ' ramp data once editing is possible again.
            If sTMP.EndsWith("Stop") Then
                frmMain.tmrRampConfiguration.Enabled = False
                btnRampConfiguration_Start.Enabled = True
                btnRampConfiguration_Stop.Enabled = False
                frmMain.tabHardwareMode.Enabled = True
                gboxCommunication.Enabled = True
                gboxCalculator.Enabled = True
                gboxHardwareMode_Signal.Enabled = True
                gboxHardwareMode_SignalDC.Enabled = True
                gboxHardwareMode_Speed.Enabled = True
                gboxHardwareMode_CurrentDC.Enabled = True
                gboxHardwareMode_Current.Enabled = True
                rbtnRampConfiguration_Mode_Cycle.Enabled = True
                rbtnRampConfiguration_Mode_NormalReverse.Enabled = True
                rbtnRampConfiguration_Mode_Basic.Enabled = True
                rbtnRampConfiguration_Mode_Advanced.Enabled = True
                txtRampConfiguration_Description.Enabled = True
                btnRampConfiguration_StepUse.Enabled = True
                btnRampConfiguration_StepInsert.Enabled = True
                btnRampConfiguration_StepDelete.Enabled = True
                btnRampConfiguration_RampClear.Enabled = True
                numRampConfiguration_StepTotal.Enabled = True
                numRampConfiguration_TimeTotal.Enabled = True
                numRampConfiguration_TimeStep.Enabled = True
                trackbarRampConfiguration_Position.Enabled = True
                ' Clearing the flag is the last step, after the timer and every control are
                ' restored.
                blnRampActive = False
            End If

        End If

    End Sub

    ''' <summary>
    ''' Copies the current values of one mode panel into the stored ramp step whose control was
    ''' clicked. The mode is found from the sender's Name and the step from one digit in that Name.
    ''' </summary>
    Public Sub prRamp_Step_Click(sender As Object, e As EventArgs)

        If Not blnInicialization Then
            Dim sTmp As String = sender.Name.ToString
            ' The step position is the third character from the end of the Name. For a Name ending
            ' "…Step2_1", Right gives "2_1" and Left gives "2", so iPosition is 2. Only the
            ' positions 0–9 can be encoded this way, and a non-digit there makes CInt throw.
            Dim iPosition As Integer = CInt(Left(Right(sTmp, 3), 1))

            ' "ModeSignalDC" also contains "ModeSignal", so the DC controls must be excluded here
            ' to keep them out of the AC signal block.
            If sTmp.Contains("ModeSignal") And Not sTmp.Contains("ModeSignalDC") Then
                If sTmp.Contains("Step") Then
                    ' A step whose step label text is empty is skipped, and nothing is copied or
                    ' saved for it.
                    If lblModeSignal_RampStep(iPosition, 1).Text <> "" Then
                        ' Columns 1 to 10 of the step row hold frequency, amplitude, RMS text,
                        ' shape, DC offset, key angle, pulse length, order and the high and low
                        ' key levels. The numeric values are turned into label text by implicit
                        ' conversion.
                        lblModeSignal_Ramp(iPosition, 1).Text = numModeSignal_Frequency.Value
                        lblModeSignal_Ramp(iPosition, 2).Text = numModeSignal_Amplitude.Value
                        lblModeSignal_Ramp(iPosition, 3).Text = lblModeSignal_AmplitudeRMS_Value.Text
                        lblModeSignal_Ramp(iPosition, 4).Text = cboxModeSignal_SignalShape.Text
                        lblModeSignal_Ramp(iPosition, 5).Text = numModeSignal_DCOffset.Value
                        lblModeSignal_Ramp(iPosition, 6).Text = numModeSignal_KeyAngle.Value
                        lblModeSignal_Ramp(iPosition, 7).Text = numModeSignal_KeyPulseLength.Value
                        lblModeSignal_Ramp(iPosition, 8).Text = numModeSignal_Order.Value
                        lblModeSignal_Ramp(iPosition, 9).Text = numModeSignal_KeyLevelHigh.Value
                        lblModeSignal_Ramp(iPosition, 10).Text = numModeSignal_KeyLevelLow.Value
                        ' The step's checkbox is ticked, and then SaveData receives the step
                        ' label's text together with the position.
                        chkboxModeSignal_RampStep(iPosition, 1).Checked = True
                        prRampConfiguration_Position_SaveData(lblModeSignal_RampStep(iPosition, 1).Text, iPosition)
                    End If
                End If
            End If

            ' Handles the DC signal controls; the AC block above excludes them.
            If sTmp.Contains("ModeSignalDC") Then
                If sTmp.Contains("Step") Then
                    If lblModeSignalDC_RampStep(iPosition, 1).Text <> "" Then
                        lblModeSignalDC_Ramp(iPosition, 1).Text = numModeSignalDC_DCOffset.Value
                        chkboxModeSignalDC_RampStep(iPosition, 1).Checked = True
                        prRampConfiguration_Position_SaveData(lblModeSignalDC_RampStep(iPosition, 1).Text, iPosition)
                    End If
                End If
            End If

            If sTmp.Contains("ModeSpeed") Then
                If sTmp.Contains("Step") Then
                    If lblModeSpeed_RampStep(iPosition, 1).Text <> "" Then
                        ' The speed frequency is rounded before it is stored; with two decimal
                        ' places, 123.456 is stored as 123.46.
                        lblModeSpeed_Ramp(iPosition, 1).Text = Math.Round(numModeSpeed_Frequency.Value, My.Settings.cnstSignalFrequency_DecimalPlaces)
                        lblModeSpeed_Ramp(iPosition, 2).Text = numModeSpeed_Speed.Value
                        lblModeSpeed_Ramp(iPosition, 3).Text = numModeSpeed_Teeth.Value
                        chkboxModeSpeed_RampStep(iPosition, 1).Checked = True
                        prRampConfiguration_Position_SaveData(lblModeSpeed_RampStep(iPosition, 1).Text, iPosition)
                    End If
                End If
            End If

            ' A ModeCurrentDC name is also matched by "ModeCurrent", so the AC block below has to
            ' exclude it explicitly.
            If sTmp.Contains("ModeCurrentDC") Then
                If sTmp.Contains("Step") Then
                    If lblModeCurrentDC_RampStep(iPosition, 1).Text <> "" Then
                        lblModeCurrentDC_Ramp(iPosition, 1).Text = numModeCurrentDC_Current.Value
                        chkboxModeCurrentDC_RampStep(iPosition, 1).Checked = True
                        prRampConfiguration_Position_SaveData(lblModeCurrentDC_RampStep(iPosition, 1).Text, iPosition)
                    End If
                End If
            End If

            ' Unlike the other modes, this block needs "Step_1" in the Name rather than just
            ' "Step".
            If sTmp.Contains("ModeCurrent") And Not sTmp.Contains("ModeCurrentDC") Then
                If sTmp.Contains("Step_1") Then
                    If lblModeCurrent_RampStep(iPosition, 1).Text <> "" Then
                        lblModeCurrent_Ramp(iPosition, 1).Text = numModeCurrent_Frequency.Value
                        lblModeCurrent_Ramp(iPosition, 2).Text = numModeCurrent_Amplitude.Value
                        lblModeCurrent_Ramp(iPosition, 3).Text = lblModeCurrent_AmplitudeRMS_Value.Text
                        lblModeCurrent_Ramp(iPosition, 4).Text = cboxModeCurrent_SignalShape.Text
                        lblModeCurrent_Ramp(iPosition, 5).Text = numModeCurrent_DCOffset.Value
                        lblModeCurrent_Ramp(iPosition, 6).Text = numModeCurrent_KeyAngle.Value
                        lblModeCurrent_Ramp(iPosition, 7).Text = numModeCurrent_KeyPulseLength.Value
                        lblModeCurrent_Ramp(iPosition, 8).Text = numModeCurrent_Order.Value
                        lblModeCurrent_Ramp(iPosition, 9).Text = numModeCurrent_KeyLevelHigh.Value
                        lblModeCurrent_Ramp(iPosition, 10).Text = numModeCurrent_KeyLevelLow.Value
                        chkboxModeCurrent_RampStep(iPosition, 1).Checked = True
                        prRampConfiguration_Position_SaveData(lblModeCurrent_RampStep(iPosition, 1).Text, iPosition)
                    End If
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the ramp for the mode that is now selected and sets the cycle flags. Only the basic
    ''' mode also calls prRamp_Show.
    ''' </summary>
    Public Sub prRampMode(ByVal sender As Object, ByVal e As System.EventArgs)

        If rbtnRampConfiguration_Mode_Basic.Checked Then
            prRamp_Basic()
            prRamp_Show()
        Else
            prRamp_Advanced()
        End If

        If rbtnRampConfiguration_Mode_Cycle.Checked Then
            ' Each time this runs with Cycle selected, the cycle direction is reset to forward.
            blnRampCycle = True
            blnRampCycle_Forward = True
        Else
            ' With Cycle off, blnRampCycle_Forward keeps whatever value it last had.
            blnRampCycle = False
        End If

    End Sub

    ''' <summary>
    ''' Sets a numeric control's Increment from a step-size combo. The combo's Name picks the target
    ''' control and its text gives the step.
    ''' </summary>
    Public Sub prStep_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim sender_Name As String = sender.Name.ToString
        ' CDec parses the combo text using the current culture and throws on text that is not a
        ' number; this handler has no Try.
        Dim sender_Text = CDec(sender.Text)

        If sender_Name.Contains("Calculator") Then
            If sender_Name.EndsWith("Input") Then numCalculatorInput.Increment = sender_Text
            ' The DC calculator combos also end in "Output", but they have their own targets
            ' below, so they are excluded from the general output increment.
            If sender_Name.EndsWith("Output") And Not sender_Name.Contains("CalculatorSignalDC") And Not sender_Name.Contains("CalculatorCurrentDC") Then numCalculatorOutput.Increment = sender_Text
            ' The frequency step is shared by the calculator output and the signal mode, and the
            ' two step combos are kept showing the same text. If setting that text raises this
            ' handler again, the texts already match, so the mirroring stops after one round.
            If sender_Name.EndsWith("Frequency") Then
                numModeSignal_Frequency.Increment = sender_Text
                numCalculatorOutput_Frequency.Increment = sender_Text
                If cboxCalculatorStep_Frequency.Text <> cboxModeSignalStep_Frequency.Text And Not blnInicialization Then
                    cboxModeSignalStep_Frequency.Text = cboxCalculatorStep_Frequency.Text
                End If

            End If
        End If

        ' One DC output step combo sets the increment of the min, max and value output controls
        ' together.
        If sender_Name.Contains("CalculatorSignalDC") Then
            If sender_Name.EndsWith("Output") Then numCalculatorSignalDCMin_Output.Increment = sender_Text
            If sender_Name.EndsWith("Output") Then numCalculatorSignalDCMax_Output.Increment = sender_Text
            If sender_Name.EndsWith("Output") Then numCalculatorSignalDCValue_Output.Increment = sender_Text
        End If

        If sender_Name.Contains("CalculatorCurrentDC") Then
            If sender_Name.EndsWith("Output") Then numCalculatorCurrentDCValue_Output.Increment = sender_Text
        End If

        ' The DC signal controls are excluded here, just as in prRamp_Step_Click.
        If sender_Name.Contains("ModeSignal") And Not sender_Name.Contains("ModeSignalDC") Then

            If sender_Name.EndsWith("Frequency") Then
                numModeSignal_Frequency.Increment = sender_Text
                numCalculatorOutput_Frequency.Increment = sender_Text
                ' Mirrors the calculator combo in the opposite direction to the calculator branch
                ' above, and is skipped during initialization.
                If cboxCalculatorStep_Frequency.Text <> cboxModeSignalStep_Frequency.Text And Not blnInicialization Then
                    cboxCalculatorStep_Frequency.Text = cboxModeSignalStep_Frequency.Text
                End If
            End If

            ' EndsWith("Amplitude") does not match a Name ending in "AmplitudeRMS", so the two
            ' amplitude steps stay separate.
            If sender_Name.EndsWith("Amplitude") Then numModeSignal_Amplitude.Increment = sender_Text
            If sender_Name.EndsWith("AmplitudeRMS") Then numModeSignal_AmplitudeRMS.Increment = sender_Text
            If sender_Name.EndsWith("DCOffset") Then numModeSignal_DCOffset.Increment = sender_Text
            If sender_Name.EndsWith("KeyAngle") Then numModeSignal_KeyAngle.Increment = sender_Text
            If sender_Name.EndsWith("KeyPulseLength") Then numModeSignal_KeyPulseLength.Increment = sender_Text
            If sender_Name.EndsWith("Order") Then numModeSignal_Order.Increment = sender_Text
            If sender_Name.EndsWith("KeyLevelHigh") Then numModeSignal_KeyLevelHigh.Increment = sender_Text
            If sender_Name.EndsWith("KeyLevelLow") Then numModeSignal_KeyLevelLow.Increment = sender_Text

        End If

        If sender_Name.Contains("ModeSignalDC") Then
            If sender_Name.EndsWith("DCOffset") Then numModeSignalDC_DCOffset.Increment = sender_Text
        End If

        If sender_Name.Contains("ModeSpeed") Then
            If sender_Name.EndsWith("Frequency") Then numModeSpeed_Frequency.Increment = sender_Text
            If sender_Name.EndsWith("Speed") Then numModeSpeed_Speed.Increment = sender_Text
            If sender_Name.EndsWith("Teeth") Then numModeSpeed_Teeth.Increment = sender_Text
        End If

        ' DC current has a single step, for the current value.
        If sender_Name.Contains("ModeCurrentDC") Then
            If sender_Name.EndsWith("Current") Then numModeCurrentDC_Current.Increment = sender_Text
        End If

        ' This test also matches ModeCurrentDC names. Such a Name changes a ModeCurrent control
        ' only if it ends in one of the suffixes tested below.
        If sender_Name.Contains("ModeCurrent") Then
            If sender_Name.EndsWith("Frequency") Then numModeCurrent_Frequency.Increment = sender_Text
            If sender_Name.EndsWith("Amplitude") Then numModeCurrent_Amplitude.Increment = sender_Text
            If sender_Name.EndsWith("AmplitudeRMS") Then numModeCurrent_AmplitudeRMS.Increment = sender_Text
            If sender_Name.EndsWith("DCOffset") Then numModeCurrent_DCOffset.Increment = sender_Text
            If sender_Name.EndsWith("KeyAngle") Then numModeCurrent_KeyAngle.Increment = sender_Text
            If sender_Name.EndsWith("KeyPulseLength") Then numModeCurrent_KeyPulseLength.Increment = sender_Text
            If sender_Name.EndsWith("Order") Then numModeCurrent_Order.Increment = sender_Text
            If sender_Name.EndsWith("KeyLevelHigh") Then numModeCurrent_KeyLevelHigh.Increment = sender_Text
            If sender_Name.EndsWith("KeyLevelLow") Then numModeCurrent_KeyLevelLow.Increment = sender_Text
        End If

    End Sub

    ''' <summary>
    ''' Shared handler for the calculator and ramp-setup combos and numerics. The DC input ranges
    ''' and unit labels are refreshed on every call, before the early exit. The rest then dispatches
    ''' on the exact Name of the sender.
    ''' </summary>
    Public Sub prCalculator_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim sender_Name As String = sender.Name.ToString
        ' The sensor index comes from the calculator combo unless the ramp-setup sensor combo sent
        ' the event.
        Dim iSensor As Integer = cboxCalculatorInput_Sensor.SelectedIndex

        Try
            'DC input ranges give the signal (V) and current (mA) range the calculator output is mapped on
            Select Case cboxCalculatorSignalDC_Input.SelectedIndex
                Case 0 : iSignalDCMin = My.Settings.cnstCalculatorSignalDCInput_1_Min : iSignalDCMax = My.Settings.cnstCalculatorSignalDCInput_1_Max
                Case 1 : iSignalDCMin = My.Settings.cnstCalculatorSignalDCInput_2_Min : iSignalDCMax = My.Settings.cnstCalculatorSignalDCInput_2_Max
                ' Index 2 takes the range from the two user numerics instead of from the settings.
                ' Any other index, such as -1, leaves iSignalDCMin and iSignalDCMax as they were.
                Case 2 : iSignalDCMin = numCalculatorSignalDCMin_Input.Value : iSignalDCMax = numCalculatorSignalDCMax_Input.Value
            End Select
            Select Case cboxCalculatorCurrentDC_Input.SelectedIndex
                Case 0 : iCurrentDCMin = My.Settings.cnstCalculatorCurrentDCInput_1_Min : iCurrentDCMax = My.Settings.cnstCalculatorCurrentDCInput_1_Max
                Case 1 : iCurrentDCMin = My.Settings.cnstCalculatorCurrentDCInput_2_Min : iCurrentDCMax = My.Settings.cnstCalculatorCurrentDCInput_2_Max
                ' DC current has three fixed ranges from the settings and no user-entered range.
                Case 2 : iCurrentDCMin = My.Settings.cnstCalculatorCurrentDCInput_3_Min : iCurrentDCMax = My.Settings.cnstCalculatorCurrentDCInput_3_Max
            End Select
            ' All three DC current unit labels follow the output unit combo.
            lblCalculatorCurrentDCMinUnit_Output.Text = cboxCalculatorCurrentDCUnit_Output.Text
            lblCalculatorCurrentDCMaxUnit_Output.Text = cboxCalculatorCurrentDCUnit_Output.Text
            lblCalculatorCurrentDCValueUnit_Output.Text = cboxCalculatorCurrentDCUnit_Output.Text

            'Lists being cleared or filled
            If blnInicialization Or (TypeOf sender Is ComboBox AndAlso sender.SelectedIndex < 0) Then Exit Sub

            ' The names here must match the designer names exactly; a control with any other Name
            ' only gets the range refresh above.
            Select Case sender_Name
                Case "cboxCalculatorInput_Sensor", "cboxRampSetup_Sensor"
                    'Sensor gives the sensitivity, input and output type (combo position = sensor slot)
                    If sender_Name = "cboxRampSetup_Sensor" Then iSensor = cboxRampSetup_Sensor.SelectedIndex
                    ' Sensor index 0 leaves the sensitivity and the type combos unchanged.
                    If iSensor = 0 Then Exit Sub
                    If sender_Name = "cboxRampSetup_Sensor" Then
                        ' Only the string "Imperial" selects the US sensitivity; any other value
                        ' of strUnit uses the EU one.
                        If strUnit = "Imperial" Then numRampSetup_Sensitivity.Value = arrCalculatorSensor(iSensor).sSensitivity_US Else numRampSetup_Sensitivity.Value = arrCalculatorSensor(iSensor).sSensitivity_EU
                        ' The table entries are used directly as combo indexes. If these combos
                        ' are wired to this handler, setting them re-enters it and runs their own
                        ' cases below.
                        cboxRampSetup_Input.SelectedIndex = arrCalculatorSensor(iSensor).sTypeInput
                        cboxRampSetup_Output.SelectedIndex = arrCalculatorSensor(iSensor).sTypeOutput
                    Else
                        If strUnit = "Imperial" Then numCalculatorInput.Value = arrCalculatorSensor(iSensor).sSensitivity_US Else numCalculatorInput.Value = arrCalculatorSensor(iSensor).sSensitivity_EU
                        cboxCalculatorInput.SelectedIndex = arrCalculatorSensor(iSensor).sTypeInput
                        cboxCalculatorOutput.SelectedIndex = arrCalculatorSensor(iSensor).sTypeOutput
                    End If

                Case "cboxCalculatorInput"
                    'Outputs offered for the input, the output selection shows and sends the amplitude
                    lblCalculatorInput_Info.Text = arrCalculator(cboxCalculatorInput.SelectedIndex, 0).sText
                    ' The output list is rebuilt for the selected input. The second argument is 0.
                    Call prCalculatorCreate_Output(cboxCalculatorInput.SelectedIndex, 0)

                Case "cboxCalculatorOutput"
                    ' Column 0 of arrCalculator describes the input, so output index k reads
                    ' column k+1. Output index 2 reads column 3.
                    lblCalculatorOutput_Info.Text = arrCalculator(cboxCalculatorInput.SelectedIndex, cboxCalculatorOutput.SelectedIndex + 1).sText
                    ' The signal values are checked before they are sent, so prValuesSend gets the
                    ' checked values.
                    frmMain.prValuesCheck_ModeSignal()
                    frmMain.prValuesSend()

                Case "cboxRampSetup_Input"
                    ' The ramp-setup output list is rebuilt before the user configuration for the
                    ' same input is shown.
                    Call prRampSetupCreate_Output(cboxRampSetup_Input.SelectedIndex, 0)
                    Call prRampSetupShow_UserConfiguration(cboxRampSetup_Input.SelectedIndex, 0)

                Case "cboxRampSetup_Output"
                    ' Uses the same k+1 column offset as the calculator output, then hands over to
                    ' the ramp-setup type handler with the original sender and event arguments.
                    lblRampSetup_Output_Info.Text = arrCalculator(cboxRampSetup_Input.SelectedIndex, cboxRampSetup_Output.SelectedIndex + 1).sText
                    Call prRampSetupType_SelectedIndexChanged(sender, e)

                ' The min and max numerics are routed here too, because the custom DC range
                ' depends on them.
                Case "cboxCalculatorSignalDC_Input", "numCalculatorSignalDCMin_Input", "numCalculatorSignalDCMax_Input"
                    frmMain.prValuesCheck_ModeSignalDC()
                    frmMain.prValuesSend()
                    Call prShowSignal_SignalDC()

                ' A change of the DC current input or unit rechecks, sends and redraws the DC
                ' current signal.
                Case "cboxCalculatorCurrentDC_Input", "cboxCalculatorCurrentDCUnit_Output"
                    frmMain.prValuesCheck_ModeCurrentDC()
                    frmMain.prValuesSend()
                    Call prShowSignal_CurrentDC()
            End Select
        Catch ex As Exception
            ' The exception is reported and not rethrown, so the ranges or combos changed before
            ' the failure stay changed.
            prError_Information()
            prError_Message("modProcFunc - prCalculator_SelectedIndexChanged", ex.Message & ex.StackTrace)
        End Try

    End Sub

    ''' <summary>
    ''' Turns the speed radio buttons into iModeSpeed_Type and enables either the frequency input or
    ''' the speed and teeth inputs, together with their step combos. If neither radio is checked,
    ''' the previous type is kept.
    ''' </summary>
    Public Sub prSpeedModeInput()

        If rbtnModeSpeed_Frequency.Checked = True Then iModeSpeed_Type = 0
        If rbtnModeSpeed_SpeedTeeth.Checked = True Then iModeSpeed_Type = 1

        ' The enabled input controls and the enabled step combos always match, so a step cannot be
        ' changed for a value that cannot be edited.
        Select Case iModeSpeed_Type

            Case 0 'Frequency
                numModeSpeed_Frequency.Enabled = True
                numModeSpeed_Speed.Enabled = False
                numModeSpeed_Teeth.Enabled = False
                cboxModeSpeedStep_Frequency.Enabled = True
                cboxModeSpeedStep_Speed.Enabled = False
                cboxModeSpeedStep_Teeth.Enabled = False

            Case 1 'Speed + Teeth
                numModeSpeed_Frequency.Enabled = False
                numModeSpeed_Speed.Enabled = True
                numModeSpeed_Teeth.Enabled = True
                cboxModeSpeedStep_Frequency.Enabled = False
                cboxModeSpeedStep_Speed.Enabled = True
                cboxModeSpeedStep_Teeth.Enabled = True

        End Select

    End Sub

    ''' <summary>
    ''' Turns the four current-output radio buttons into iModeCurrent_Type. Each higher type enables
    ''' more of the signal controls, keeping each numeric and its step combo in step. The values are
    ''' sent on every call, with no blnInicialization check.
    ''' </summary>
    Public Sub prCurrentModeOutput()
        If rbtnModeCurrent_Current_DC.Checked = True Then iModeCurrent_Type = 0
        If rbtnModeCurrent_Current_DC_AC.Checked = True Then iModeCurrent_Type = 1
        If rbtnModeCurrent_Current_DC_AC_KPPassive.Checked = True Then iModeCurrent_Type = 2
        If rbtnModeCurrent_Current_DC_AC_KP.Checked = True Then iModeCurrent_Type = 3
        Select Case iModeCurrent_Type
            ' Type 0 edits only the DC offset; shape, frequency, amplitude and all key settings
            ' are locked.
            Case 0
                ' Settings - Current + DC
                cboxModeCurrent_SignalShape.Enabled = False
                numModeCurrent_Frequency.Enabled = False
                numModeCurrent_Amplitude.Enabled = False
                numModeCurrent_DCOffset.Enabled = True
                numModeCurrent_KeyAngle.Enabled = False
                numModeCurrent_KeyPulseLength.Enabled = False
                numModeCurrent_Order.Enabled = False
                numModeCurrent_KeyLevelLow.Enabled = False
                numModeCurrent_KeyLevelHigh.Enabled = False
                cboxModeCurrentStep_Frequency.Enabled = False
                cboxModeCurrentStep_Amplitude.Enabled = False
                cboxModeCurrentStep_DCOffset.Enabled = True
                cboxModeCurrentStep_KeyAngle.Enabled = False
                cboxModeCurrentStep_KeyPulseLength.Enabled = False
                cboxModeCurrentStep_Order.Enabled = False
                cboxModeCurrentStep_KeyLevelLow.Enabled = False
                cboxModeCurrentStep_KeyLevelHigh.Enabled = False
            Case 1
                ' Settings - Current + DC + AC
                cboxModeCurrent_SignalShape.Enabled = True
                numModeCurrent_Frequency.Enabled = True
                numModeCurrent_Amplitude.Enabled = True
                numModeCurrent_DCOffset.Enabled = True
                numModeCurrent_KeyAngle.Enabled = False
                numModeCurrent_KeyPulseLength.Enabled = False
                numModeCurrent_Order.Enabled = False
                numModeCurrent_KeyLevelLow.Enabled = False
                numModeCurrent_KeyLevelHigh.Enabled = False
                cboxModeCurrentStep_Frequency.Enabled = True
                cboxModeCurrentStep_Amplitude.Enabled = True
                cboxModeCurrentStep_DCOffset.Enabled = True
                cboxModeCurrentStep_KeyAngle.Enabled = False
                cboxModeCurrentStep_KeyPulseLength.Enabled = False
                cboxModeCurrentStep_Order.Enabled = False
                cboxModeCurrentStep_KeyLevelLow.Enabled = False
                cboxModeCurrentStep_KeyLevelHigh.Enabled = False
            ' Type 2 adds the key angle and order to type 1, while the pulse length and the high
            ' and low key levels stay locked.
            Case 2
                ' Settings - Current + DC + AC + KP Passive
                cboxModeCurrent_SignalShape.Enabled = True
                numModeCurrent_Frequency.Enabled = True
                numModeCurrent_Amplitude.Enabled = True
                numModeCurrent_DCOffset.Enabled = True
                numModeCurrent_KeyAngle.Enabled = True
                numModeCurrent_KeyPulseLength.Enabled = False
                numModeCurrent_Order.Enabled = True
                numModeCurrent_KeyLevelLow.Enabled = False
                numModeCurrent_KeyLevelHigh.Enabled = False
                cboxModeCurrentStep_Frequency.Enabled = True
                cboxModeCurrentStep_Amplitude.Enabled = True
                cboxModeCurrentStep_DCOffset.Enabled = True
                cboxModeCurrentStep_KeyAngle.Enabled = True
                cboxModeCurrentStep_KeyPulseLength.Enabled = False
                cboxModeCurrentStep_Order.Enabled = True
                cboxModeCurrentStep_KeyLevelLow.Enabled = False
                cboxModeCurrentStep_KeyLevelHigh.Enabled = False
            ' Type 3 enables every current control and its step combo.
            Case 3
                ' Settings - Current + DC + AC + KP Active
                cboxModeCurrent_SignalShape.Enabled = True
                numModeCurrent_Frequency.Enabled = True
                numModeCurrent_Amplitude.Enabled = True
                numModeCurrent_DCOffset.Enabled = True
                numModeCurrent_KeyAngle.Enabled = True
                numModeCurrent_KeyPulseLength.Enabled = True
                numModeCurrent_Order.Enabled = True
                numModeCurrent_KeyLevelLow.Enabled = True
                numModeCurrent_KeyLevelHigh.Enabled = True
                cboxModeCurrentStep_Frequency.Enabled = True
                cboxModeCurrentStep_Amplitude.Enabled = True
                cboxModeCurrentStep_DCOffset.Enabled = True
                cboxModeCurrentStep_KeyAngle.Enabled = True
                cboxModeCurrentStep_KeyPulseLength.Enabled = True
                cboxModeCurrentStep_Order.Enabled = True
                cboxModeCurrentStep_KeyLevelLow.Enabled = True
                cboxModeCurrentStep_KeyLevelHigh.Enabled = True
        End Select
        ' Sends even during initialization, unlike most handlers here.
        frmMain.prValuesSend()
    End Sub

    ''' <summary>
    ''' Sets the hardware ramp-time type from the radio buttons, shows the ramp-time groups only for
    ''' the exponential type, then logs and sends the setting.
    ''' </summary>
    Public Sub prHardware_RampTimeOutput()

        If rbtnHardware_RampTime_Linear.Checked = True Then iHardware_RampTime_Type = 0
        If rbtnHardware_RampTime_Exponential.Checked = True Then iHardware_RampTime_Type = 1

        ' The groups follow the Exponential radio alone, so with no radio checked they are hidden.
        If rbtnHardware_RampTime_Exponential.Checked Then
            gboxHardwareMode_Speed_RampTime.Visible = True
            gboxHardwareMode_Speed_RampTime_Configuration.Visible = True
        Else
            gboxHardwareMode_Speed_RampTime.Visible = False
            gboxHardwareMode_Speed_RampTime_Configuration.Visible = False
        End If

        If Not blnInicialization Then
            ' The log line holds genHardwareRampTime, bckHardwareRampTime, the numeric's text and
            ' the type index.
            If strLanguage = "EN" Then prLogging(fnDT() & " - data ... Hardware RampTime = " & genHardwareRampTime & " ... " & bckHardwareRampTime & " & " & numHardware_RampTime.Text & " ... " & iHardware_RampTime_Type)
            If strLanguage = "CZ" Then prLogging(fnDT() & " - data ... Hardware RampTime = " & genHardwareRampTime & " ... " & bckHardwareRampTime & " & " & numHardware_RampTime.Text & " ... " & iHardware_RampTime_Type)
            ' The command is "SR", then the ramp time times the multiplier setting, then the type.
            ' With a ramp time of 5 and a multiplier of 10, the exponential type sends "SR 50 1".
            ' It is sent only after initialization.
            prSendData("SR " & genHardwareRampTime * My.Settings.cnstHardwareRampTime_Multiplier & " " & iHardware_RampTime_Type)
        End If

    End Sub

    ''' <summary>
    ''' Refills the sensor-edit input type and unit combos from column 0 of arrCalculator, for rows
    ''' 0 to cnstCalculatorInput_Max inclusive.
    ''' </summary>
    Public Sub prSensorCreate_Input(ByVal iInput As UInt16)

        Try
            Dim i As Integer

            ' BeginUpdate and EndUpdate hold back redrawing while the list is cleared and
            ' refilled.
            cboxSensor_Edit_INType.BeginUpdate()
            cboxSensor_Edit_INType.Items.Clear()
            For i = 0 To cnstCalculatorInput_Max
                ' Rows with empty text are skipped, so when rows are empty a combo index no longer
                ' equals the row index in arrCalculator.
                If arrCalculator(i, 0).sText <> "" Then cboxSensor_Edit_INType.Items.Add(arrCalculator(i, 0).sText)
            Next i
            cboxSensor_Edit_INType.EndUpdate()

            cboxSensor_Edit_INUnit.BeginUpdate()
            cboxSensor_Edit_INUnit.Items.Clear()
            For i = 0 To cnstCalculatorInput_Max
                ' The unit column follows strUnit. A value other than "Metric" or "Imperial"
                ' leaves the unit list empty.
                Select Case strUnit
                    Case "Metric"
                        If arrCalculator(i, 0).sUnit_EU <> "" Then cboxSensor_Edit_INUnit.Items.Add(arrCalculator(i, 0).sUnit_EU)
                    Case "Imperial"
                        If arrCalculator(i, 0).sUnit_US <> "" Then cboxSensor_Edit_INUnit.Items.Add(arrCalculator(i, 0).sUnit_US)
                End Select
            Next i
            cboxSensor_Edit_INUnit.EndUpdate()
        Catch ex As Exception
            ' Errors are reported and swallowed, so a failure can leave a list half filled.
            Call prError_Information()
            Call prError_Message("modProcFunc - prSensorCreate_Input", ex.Message & ex.StackTrace)
        End Try

    End Sub

    ''' <summary>
    ''' Shape of the signal or current mode: the picture follows the shape (combo order Off, Sine,
    ''' Square, Triangle, Saw, User), the shape is kept and the mode's values are sent.
    ''' </summary>
    Public Sub prSignalShape_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The signal-mode picture is the default; a sender whose Name contains "ModeCurrent"
        ' switches to the current-mode picture. The picture is updated even during initialization,
        ' and an index outside 0–5 leaves it unchanged.
        Dim oPicture As PictureBox = pboxModeSignal_SignalShape
        If sender.Name.ToString.Contains("ModeCurrent") Then oPicture = pboxModeCurrent_SignalShape

        Select Case sender.SelectedIndex
            Case 0 : oPicture.Image = My.Resources.function_off
            Case 1 : oPicture.Image = My.Resources.function_sine
            Case 2 : oPicture.Image = My.Resources.function_square
            Case 3 : oPicture.Image = My.Resources.function_triangle
            Case 4 : oPicture.Image = My.Resources.function_saw
            Case 5 : oPicture.Image = My.Resources.function_user
        End Select
        If blnInicialization = True Then Exit Sub

        ' A reference comparison on the chosen picture decides which global shape is stored, so
        ' the store matches the picture choice above.
        If oPicture Is pboxModeCurrent_SignalShape Then
            genCurrentSignalShape = sender.Text
        Else
            genSignalSignalShape = sender.Text
        End If
        If strLanguage = "EN" Then prLogging(fnDT() & " - data ... Signal Shape = " & sender.Text)
        If strLanguage = "CZ" Then prLogging(fnDT() & " - data ... Tvar signalu = " & sender.Text)

        ' Sends the values only after the shape has been stored and logged.
        frmMain.prValuesSend()
    End Sub

#End Region

End Module
