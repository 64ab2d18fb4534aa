' Copies ramp-step settings between the shared arrRampConfiguration array, rows of label and
' checkbox grids, and the live NumericUpDown controls. Every routine branches on txtHardwareMode,
' and each of its five handled values (SIGNAL, SIGNAL_DC, SPEED, CURRENT_DC, CURRENT) selects its
' own control grid and its own group of fields inside the same array element. iArrayPosition picks
' the array element and iShowPosition picks the grid row, so any stored step can be shown on any
' row. ShowData fills a row from the array, SaveData parses a row back into the array and marks
' that mode's step active, and Clear blanks a row. UseData checks the step at
' iRampConfiguration.sStepPosition against the live controls' limits before copying it into them
' and calling frmMain.prValuesSend. Any other txtHardwareMode value matches no Case, so each
' routine then changes nothing.
Partial Module modProcFunc

    ''' <summary>
    ''' Empties the labels of grid row iShowPosition for the current mode, covering the same columns
    ''' ShowData writes: 10 for SIGNAL and CURRENT, 3 for SPEED, 1 for the two DC modes.
    ''' iArrayPosition is not read, and the row's checkbox is left as it is. Labels are hidden only
    ''' when blnPositionHide is True. This routine never sets Visible back to True, so a hidden row
    ''' stays hidden until other code shows it.
    ''' </summary>
    Public Sub prRampConfiguration_Position_Clear(ByVal iArrayPosition As Integer, ByVal iShowPosition As Integer, ByVal blnPositionHide As Boolean)

        Select Case txtHardwareMode

            Case "SIGNAL"
                'SIGNAL
                For iCount = 1 To 10
                    ' Column 3 is cleared too, even though ShowData always writes an empty string
                    ' there.
                    lblModeSignal_Ramp(iShowPosition, iCount).Text = ""
                    ' With blnPositionHide False, the labels stay visible but empty.
                    If blnPositionHide = True Then
                        lblModeSignal_Ramp(iShowPosition, iCount).Visible = False
                    End If
                Next

            Case "SIGNAL_DC"
                'SIGNAL_DC
                For iCount = 1 To 1
                    lblModeSignalDC_Ramp(iShowPosition, iCount).Text = ""
                    If blnPositionHide = True Then
                        lblModeSignalDC_Ramp(iShowPosition, iCount).Visible = False
                    End If
                Next

            Case "SPEED"
                'SPEED
                For iCount = 1 To 3
                    ' SPEED rows have three labels: frequency, speed and teeth.
                    lblModeSpeed_Ramp(iShowPosition, iCount).Text = ""
                    If blnPositionHide = True Then
                        lblModeSpeed_Ramp(iShowPosition, iCount).Visible = False
                    End If
                Next

            Case "CURRENT_DC"
                'CURRENT_DC
                For iCount = 1 To 1
                    lblModeCurrentDC_Ramp(iShowPosition, iCount).Text = ""
                    If blnPositionHide = True Then
                        lblModeCurrentDC_Ramp(iShowPosition, iCount).Visible = False
                    End If
                Next

            Case "CURRENT"
                'CURRENT
                For iCount = 1 To 10
                    lblModeCurrent_Ramp(iShowPosition, iCount).Text = ""
                    If blnPositionHide = True Then
                        lblModeCurrent_Ramp(iShowPosition, iCount).Visible = False
                    End If
                Next

        End Select

    End Sub

    ''' <summary>
    ''' Writes the fields of element iArrayPosition into grid row iShowPosition for the current
    ''' mode. The label column order set here is the order SaveData parses back, so the two routines
    ''' must change together. Only the active checkbox and the labels are touched, and nothing in
    ''' the array is modified.
    ''' </summary>
    Sub prRampConfiguration_Position_ShowData(ByVal iArrayPosition As Integer, ByVal iShowPosition As Integer)

        Select Case txtHardwareMode

            Case "SIGNAL"
                'SIGNAL
                If arrRampConfiguration(iArrayPosition).sSignalActive = False Then
                    ' In both branches, Checked ends up equal to the stored active flag.
                    chkboxModeSignal_RampStep(iShowPosition, 1).Checked = False
                Else
                    chkboxModeSignal_RampStep(iShowPosition, 1).Checked = arrRampConfiguration(iArrayPosition).sSignalActive
                End If
                ' Numbers are written with ToString, which uses the current culture. SaveData
                ' reads them back with CSng and CUShort, which also use the current culture, so
                ' the round trip keeps the decimal separator consistent.
                lblModeSignal_Ramp(iShowPosition, 1).Text = arrRampConfiguration(iArrayPosition).sSignalFrequency.ToString
                lblModeSignal_Ramp(iShowPosition, 2).Text = arrRampConfiguration(iArrayPosition).sSignalAmplitude.ToString
                ' Column 3 has no backing field and is always blank. SaveData skips it.
                lblModeSignal_Ramp(iShowPosition, 3).Text = ""
                lblModeSignal_Ramp(iShowPosition, 4).Text = arrRampConfiguration(iArrayPosition).sSignalShape
                lblModeSignal_Ramp(iShowPosition, 5).Text = arrRampConfiguration(iArrayPosition).sSignalDCOffset.ToString
                lblModeSignal_Ramp(iShowPosition, 6).Text = arrRampConfiguration(iArrayPosition).sSignalKeyAngle.ToString
                lblModeSignal_Ramp(iShowPosition, 7).Text = arrRampConfiguration(iArrayPosition).sSignalKeyPulseLength.ToString
                lblModeSignal_Ramp(iShowPosition, 8).Text = arrRampConfiguration(iArrayPosition).sSignalOrder.ToString
                lblModeSignal_Ramp(iShowPosition, 9).Text = arrRampConfiguration(iArrayPosition).sSignalKeyLevelHigh.ToString
                lblModeSignal_Ramp(iShowPosition, 10).Text = arrRampConfiguration(iArrayPosition).sSignalKeyLevelLow.ToString

            Case "SIGNAL_DC"
                'SIGNAL_DC
                If arrRampConfiguration(iArrayPosition).sSignalDCActive = False Then
                    chkboxModeSignalDC_RampStep(iShowPosition, 1).Checked = False
                Else
                    chkboxModeSignalDC_RampStep(iShowPosition, 1).Checked = arrRampConfiguration(iArrayPosition).sSignalDCActive
                End If
                ' SIGNAL_DC has a single column, holding the DC offset.
                lblModeSignalDC_Ramp(iShowPosition, 1).Text = arrRampConfiguration(iArrayPosition).sSignalDCDCOffset.ToString

            Case "SPEED"
                'SPEED
                If arrRampConfiguration(iArrayPosition).sSpeedActive = False Then
                    chkboxModeSpeed_RampStep(iShowPosition, 1).Checked = False
                Else
                    chkboxModeSpeed_RampStep(iShowPosition, 1).Checked = arrRampConfiguration(iArrayPosition).sSpeedActive
                End If
                lblModeSpeed_Ramp(iShowPosition, 1).Text = arrRampConfiguration(iArrayPosition).sSpeedFrequency.ToString
                lblModeSpeed_Ramp(iShowPosition, 2).Text = arrRampConfiguration(iArrayPosition).sSpeedSpeed.ToString
                lblModeSpeed_Ramp(iShowPosition, 3).Text = arrRampConfiguration(iArrayPosition).sSpeedTeeth.ToString

            Case "CURRENT_DC"
                'CURRENT_DC
                If arrRampConfiguration(iArrayPosition).sCurrentDCActive = False Then
                    chkboxModeCurrentDC_RampStep(iShowPosition, 1).Checked = False
                Else
                    chkboxModeCurrentDC_RampStep(iShowPosition, 1).Checked = arrRampConfiguration(iArrayPosition).sCurrentDCActive
                End If
                lblModeCurrentDC_Ramp(iShowPosition, 1).Text = arrRampConfiguration(iArrayPosition).sCurrentDCCurrent.ToString

            Case "CURRENT"
                'CURRENT
                If arrRampConfiguration(iArrayPosition).sCurrentActive = False Then
                    chkboxModeCurrent_RampStep(iShowPosition, 1).Checked = False
                Else
                    chkboxModeCurrent_RampStep(iShowPosition, 1).Checked = arrRampConfiguration(iArrayPosition).sCurrentActive
                End If
                lblModeCurrent_Ramp(iShowPosition, 1).Text = arrRampConfiguration(iArrayPosition).sCurrentFrequency.ToString
                lblModeCurrent_Ramp(iShowPosition, 2).Text = arrRampConfiguration(iArrayPosition).sCurrentAmplitude.ToString
                lblModeCurrent_Ramp(iShowPosition, 3).Text = ""
                lblModeCurrent_Ramp(iShowPosition, 4).Text = arrRampConfiguration(iArrayPosition).sCurrentShape
                lblModeCurrent_Ramp(iShowPosition, 5).Text = arrRampConfiguration(iArrayPosition).sCurrentDCOffset.ToString
                lblModeCurrent_Ramp(iShowPosition, 6).Text = arrRampConfiguration(iArrayPosition).sCurrentKeyAngle.ToString
                lblModeCurrent_Ramp(iShowPosition, 7).Text = arrRampConfiguration(iArrayPosition).sCurrentKeyPulseLength.ToString
                lblModeCurrent_Ramp(iShowPosition, 8).Text = arrRampConfiguration(iArrayPosition).sCurrentOrder.ToString
                lblModeCurrent_Ramp(iShowPosition, 9).Text = arrRampConfiguration(iArrayPosition).sCurrentKeyLevelHigh.ToString
                lblModeCurrent_Ramp(iShowPosition, 10).Text = arrRampConfiguration(iArrayPosition).sCurrentKeyLevelLow.ToString

        End Select

    End Sub

    ''' <summary>
    ''' Parses the labels of row iShowPosition back into element iArrayPosition for the current
    ''' mode; it is the reverse of ShowData. The row's checkbox is not read, so the mode's active
    ''' flag is always set to True. CSng, CUShort and CUInt throw InvalidCastException on empty or
    ''' non-numeric text, for example a row just blanked by Clear. Fields assigned before the
    ''' failing line keep their new values.
    ''' </summary>
    Sub prRampConfiguration_Position_SaveData(ByVal iArrayPosition As Integer, ByVal iShowPosition As Integer)

        Select Case txtHardwareMode

            Case "SIGNAL"
                'SIGNAL
                arrRampConfiguration(iArrayPosition).sSignalActive = True
                arrRampConfiguration(iArrayPosition).sSignalFrequency = CSng(lblModeSignal_Ramp(iShowPosition, 1).Text)
                arrRampConfiguration(iArrayPosition).sSignalAmplitude = CSng(lblModeSignal_Ramp(iShowPosition, 2).Text)
                ' The shape is stored as raw label text, with no conversion or check.
                arrRampConfiguration(iArrayPosition).sSignalShape = lblModeSignal_Ramp(iShowPosition, 4).Text
                arrRampConfiguration(iArrayPosition).sSignalDCOffset = CSng(lblModeSignal_Ramp(iShowPosition, 5).Text)
                ' CUShort rounds fractions to the nearest even integer, so "12.5" becomes 12 and
                ' "13.5" becomes 14. Text below 0 or above 65535, such as "-1", throws
                ' OverflowException.
                arrRampConfiguration(iArrayPosition).sSignalKeyAngle = CUShort(lblModeSignal_Ramp(iShowPosition, 6).Text)
                arrRampConfiguration(iArrayPosition).sSignalKeyPulseLength = CUShort(lblModeSignal_Ramp(iShowPosition, 7).Text)
                arrRampConfiguration(iArrayPosition).sSignalOrder = CUShort(lblModeSignal_Ramp(iShowPosition, 8).Text)
                arrRampConfiguration(iArrayPosition).sSignalKeyLevelHigh = CSng(lblModeSignal_Ramp(iShowPosition, 9).Text)
                arrRampConfiguration(iArrayPosition).sSignalKeyLevelLow = CSng(lblModeSignal_Ramp(iShowPosition, 10).Text)

            Case "SIGNAL_DC"
                'SIGNAL_DC
                arrRampConfiguration(iArrayPosition).sSignalDCActive = True
                arrRampConfiguration(iArrayPosition).sSignalDCDCOffset = CSng(lblModeSignalDC_Ramp(iShowPosition, 1).Text)

            Case "SPEED"
                'SPEED
                arrRampConfiguration(iArrayPosition).sSpeedActive = True
                arrRampConfiguration(iArrayPosition).sSpeedFrequency = CSng(lblModeSpeed_Ramp(iShowPosition, 1).Text)
                ' Speed is converted with CUInt, so it accepts values up to 4,294,967,295, while
                ' teeth is limited to 65535 by CUShort.
                arrRampConfiguration(iArrayPosition).sSpeedSpeed = CUInt(lblModeSpeed_Ramp(iShowPosition, 2).Text)
                arrRampConfiguration(iArrayPosition).sSpeedTeeth = CUShort(lblModeSpeed_Ramp(iShowPosition, 3).Text)

            Case "CURRENT_DC"
                'CURRENT_DC
                arrRampConfiguration(iArrayPosition).sCurrentDCActive = True
                arrRampConfiguration(iArrayPosition).sCurrentDCCurrent = CSng(lblModeCurrentDC_Ramp(iShowPosition, 1).Text)

            Case "CURRENT"
                'CURRENT
                arrRampConfiguration(iArrayPosition).sCurrentActive = True
                arrRampConfiguration(iArrayPosition).sCurrentFrequency = CSng(lblModeCurrent_Ramp(iShowPosition, 1).Text)
                arrRampConfiguration(iArrayPosition).sCurrentAmplitude = CSng(lblModeCurrent_Ramp(iShowPosition, 2).Text)
                arrRampConfiguration(iArrayPosition).sCurrentShape = lblModeCurrent_Ramp(iShowPosition, 4).Text
                arrRampConfiguration(iArrayPosition).sCurrentDCOffset = CSng(lblModeCurrent_Ramp(iShowPosition, 5).Text)
                arrRampConfiguration(iArrayPosition).sCurrentKeyAngle = CUShort(lblModeCurrent_Ramp(iShowPosition, 6).Text)
                arrRampConfiguration(iArrayPosition).sCurrentKeyPulseLength = CUShort(lblModeCurrent_Ramp(iShowPosition, 7).Text)
                arrRampConfiguration(iArrayPosition).sCurrentOrder = CUShort(lblModeCurrent_Ramp(iShowPosition, 8).Text)
                arrRampConfiguration(iArrayPosition).sCurrentKeyLevelHigh = CSng(lblModeCurrent_Ramp(iShowPosition, 9).Text)
                arrRampConfiguration(iArrayPosition).sCurrentKeyLevelLow = CSng(lblModeCurrent_Ramp(iShowPosition, 10).Text)
        End Select

    End Sub

    ''' <summary>
    ''' Applies the step at iRampConfiguration.sStepPosition to the live controls for the current
    ''' mode. The step must have that mode's active flag set, and every numeric field must lie
    ''' within its control's Minimum and Maximum. When both hold, all values are copied and
    ''' frmMain.prValuesSend is called. Otherwise the prepared message is shown and no control is
    ''' changed. Checking first keeps the update all-or-nothing, because NumericUpDown.Value throws
    ''' ArgumentOutOfRangeException for a value outside its limits.
    ''' </summary>
    Sub prRampConfiguration_Position_UseData()

        Dim iStepPosition As Integer
        ' The step position is used directly as the array index, so a position outside the array's
        ' bounds throws IndexOutOfRangeException.
        iStepPosition = iRampConfiguration.sStepPosition
        ' The message is built once and reused by every failure branch. If strLanguage is neither
        ' "EN" nor "CZ", it stays empty and the message box shows no text.
        Dim strMessage As String = ""

        'Possible use actual step
        If strLanguage = "EN" Then
            strMessage = "NOT possible to USE Ramp step." & vbNewLine
            strMessage = strMessage & "Check the step position (" & iStepPosition & ")."
        End If
        If strLanguage = "CZ" Then
            strMessage = "Nelze POUŽÍT krok rampy." & vbNewLine
            strMessage = strMessage & "Zkontrolujte tento krok (" & iStepPosition & ")."
        End If

        Select Case txtHardwareMode

            Case "SIGNAL"
                'SIGNAL
                If arrRampConfiguration(iStepPosition).sSignalActive = True Then
                    ' All eight numeric fields must pass together, and the shape is not checked.
                    ' For example, with the frequency control limited to 0 to 100, a stored
                    ' frequency of 150 fails the check, so the message appears and nothing is
                    ' assigned.
                    If fnRampValueInRange(numModeSignal_Frequency, arrRampConfiguration(iStepPosition).sSignalFrequency) And fnRampValueInRange(numModeSignal_Amplitude, arrRampConfiguration(iStepPosition).sSignalAmplitude) _
                        And fnRampValueInRange(numModeSignal_DCOffset, arrRampConfiguration(iStepPosition).sSignalDCOffset) And fnRampValueInRange(numModeSignal_KeyAngle, arrRampConfiguration(iStepPosition).sSignalKeyAngle) _
                        And fnRampValueInRange(numModeSignal_KeyPulseLength, arrRampConfiguration(iStepPosition).sSignalKeyPulseLength) And fnRampValueInRange(numModeSignal_Order, arrRampConfiguration(iStepPosition).sSignalOrder) _
                        And fnRampValueInRange(numModeSignal_KeyLevelHigh, arrRampConfiguration(iStepPosition).sSignalKeyLevelHigh) And fnRampValueInRange(numModeSignal_KeyLevelLow, arrRampConfiguration(iStepPosition).sSignalKeyLevelLow) Then
                        ' CDec converts each stored Single to the Decimal type that
                        ' NumericUpDown.Value requires. These assignments run only after every
                        ' range check has passed.
                        numModeSignal_Frequency.Value = CDec(arrRampConfiguration(iStepPosition).sSignalFrequency)
                        numModeSignal_Amplitude.Value = CDec(arrRampConfiguration(iStepPosition).sSignalAmplitude)
                        ' The shape text is assigned directly to the combo box, because it has no
                        ' numeric limits to check.
                        cboxModeSignal_SignalShape.Text = arrRampConfiguration(iStepPosition).sSignalShape
                        numModeSignal_DCOffset.Value = CDec(arrRampConfiguration(iStepPosition).sSignalDCOffset)
                        numModeSignal_KeyAngle.Value = CDec(arrRampConfiguration(iStepPosition).sSignalKeyAngle)
                        numModeSignal_KeyPulseLength.Value = CDec(arrRampConfiguration(iStepPosition).sSignalKeyPulseLength)
                        numModeSignal_Order.Value = CDec(arrRampConfiguration(iStepPosition).sSignalOrder)
                        numModeSignal_KeyLevelHigh.Value = CDec(arrRampConfiguration(iStepPosition).sSignalKeyLevelHigh)
                        numModeSignal_KeyLevelLow.Value = CDec(arrRampConfiguration(iStepPosition).sSignalKeyLevelLow)
                        'Procedure - send values
                        frmMain.prValuesSend()
                    Else
                        ' Reached when the step is active but at least one value lies outside its
                        ' control's limits.
                        MessageBox.Show(strMessage, My.Settings.cnstApplicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                Else
                    ' Reached when this step's SIGNAL active flag is False. A step becomes active
                    ' only through SaveData or other code that sets the flag.
                    MessageBox.Show(strMessage, My.Settings.cnstApplicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

            Case "SIGNAL_DC"
                'SIGNAL_DC
                If arrRampConfiguration(iStepPosition).sSignalDCActive = True Then
                    ' SIGNAL_DC checks and applies only the DC offset.
                    If fnRampValueInRange(numModeSignalDC_DCOffset, arrRampConfiguration(iStepPosition).sSignalDCDCOffset) Then
                        numModeSignalDC_DCOffset.Value = CDec(arrRampConfiguration(iStepPosition).sSignalDCDCOffset)
                        'Procedure - send values
                        frmMain.prValuesSend()
                    Else
                        MessageBox.Show(strMessage, My.Settings.cnstApplicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                Else
                    MessageBox.Show(strMessage, My.Settings.cnstApplicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If

            Case "SPEED"
                'SPEED
                If arrRampConfiguration(iStepPosition).sSpeedActive = True Then
                    ' Speed and teeth are integer fields, and they are widened to Single here to
                    ' fit fnRampValueInRange's parameter.
                    If fnRampValueInRange(numModeSpeed_Frequency, arrRampConfiguration(iStepPosition).sSpeedFrequency) _
                        And fnRampValueInRange(numModeSpeed_Speed, arrRampConfiguration(iStepPosition).sSpeedSpeed) _
                        And fnRampValueInRange(numModeSpeed_Teeth, arrRampConfiguration(iStepPosition).sSpeedTeeth) Then
                        numModeSpeed_Frequency.Value = CDec(arrRampConfiguration(iStepPosition).sSpeedFrequency)
                        numModeSpeed_Speed.Value = CDec(arrRampConfiguration(iStepPosition).sSpeedSpeed)
                        numModeSpeed_Teeth.Value = CDec(arrRampConfiguration(iStepPosition).sSpeedTeeth)
                        'Procedure - send values
                        frmMain.prValuesSend()
                    Else
                        MessageBox.Show(strMessage, My.Settings.cnstApplicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                Else
                    MessageBox.Show(strMessage, My.Settings.cnstApplicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If

            Case "CURRENT_DC"
                'CURRENT_DC
                If arrRampConfiguration(iStepPosition).sCurrentDCActive = True Then
                    ' CURRENT_DC checks and applies only the current value.
                    If fnRampValueInRange(numModeCurrentDC_Current, arrRampConfiguration(iStepPosition).sCurrentDCCurrent) Then
                        numModeCurrentDC_Current.Value = CDec(arrRampConfiguration(iStepPosition).sCurrentDCCurrent)
                        'Procedure - send values
                        frmMain.prValuesSend()
                    Else
                        MessageBox.Show(strMessage, My.Settings.cnstApplicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                Else
                    MessageBox.Show(strMessage, My.Settings.cnstApplicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If

            Case "CURRENT"
                'CURRENT
                If arrRampConfiguration(iStepPosition).sCurrentActive = True Then
                    ' This is the same eight-field check as SIGNAL, but against the CURRENT mode's
                    ' controls. The shape is again left unchecked.
                    If fnRampValueInRange(numModeCurrent_Frequency, arrRampConfiguration(iStepPosition).sCurrentFrequency) And fnRampValueInRange(numModeCurrent_Amplitude, arrRampConfiguration(iStepPosition).sCurrentAmplitude) _
                        And fnRampValueInRange(numModeCurrent_DCOffset, arrRampConfiguration(iStepPosition).sCurrentDCOffset) And fnRampValueInRange(numModeCurrent_KeyAngle, arrRampConfiguration(iStepPosition).sCurrentKeyAngle) _
                        And fnRampValueInRange(numModeCurrent_KeyPulseLength, arrRampConfiguration(iStepPosition).sCurrentKeyPulseLength) And fnRampValueInRange(numModeCurrent_Order, arrRampConfiguration(iStepPosition).sCurrentOrder) _
                        And fnRampValueInRange(numModeCurrent_KeyLevelHigh, arrRampConfiguration(iStepPosition).sCurrentKeyLevelHigh) And fnRampValueInRange(numModeCurrent_KeyLevelLow, arrRampConfiguration(iStepPosition).sCurrentKeyLevelLow) Then
                        numModeCurrent_Frequency.Value = CDec(arrRampConfiguration(iStepPosition).sCurrentFrequency)
                        numModeCurrent_Amplitude.Value = CDec(arrRampConfiguration(iStepPosition).sCurrentAmplitude)
                        cboxModeCurrent_SignalShape.Text = arrRampConfiguration(iStepPosition).sCurrentShape
                        numModeCurrent_DCOffset.Value = CDec(arrRampConfiguration(iStepPosition).sCurrentDCOffset)
                        numModeCurrent_KeyAngle.Value = CDec(arrRampConfiguration(iStepPosition).sCurrentKeyAngle)
                        numModeCurrent_KeyPulseLength.Value = CDec(arrRampConfiguration(iStepPosition).sCurrentKeyPulseLength)
                        numModeCurrent_Order.Value = CDec(arrRampConfiguration(iStepPosition).sCurrentOrder)
                        numModeCurrent_KeyLevelHigh.Value = CDec(arrRampConfiguration(iStepPosition).sCurrentKeyLevelHigh)
                        numModeCurrent_KeyLevelLow.Value = CDec(arrRampConfiguration(iStepPosition).sCurrentKeyLevelLow)
                        'Procedure - send values
                        frmMain.prValuesSend()
                    Else
                        MessageBox.Show(strMessage, My.Settings.cnstApplicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                Else
                    MessageBox.Show(strMessage, My.Settings.cnstApplicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Tests whether sValue lies within numControl's inclusive limits, after converting it to
    ''' Decimal so it can be compared with Minimum and Maximum. For example, with Minimum 0 and
    ''' Maximum 1000, a value of 1000 returns True and 1000.5 returns False. CDec throws
    ''' OverflowException if the Single is NaN or infinite.
    ''' </summary>
    Private Function fnRampValueInRange(ByVal numControl As NumericUpDown, ByVal sValue As Single) As Boolean
        ' Both comparisons are always evaluated because And does not short-circuit. Since neither
        ' has side effects, the result is the same as with AndAlso.
        Return CDec(sValue) >= numControl.Minimum And CDec(sValue) <= numControl.Maximum
    End Function

End Module
