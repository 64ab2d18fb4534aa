' Converts between calculator readings and device settings, and sends the active mode's settings
' to the hardware. The two check routines map a calculator value from its Min..Max output range
' onto the device range. They clamp the result to the limits in My.Settings and, when clamped,
' write back the calculator value that matches the limit. They then round the result into the mode
' control, show it as a percentage, call prInputClear and reset blnChangeSignal. prValuesSend
' finds the selected tab by its text and passes values, scaled by settings multipliers to
' integers, to the matching prSendData routine.
Imports System.IO.Ports

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Procedures"

    ''' <summary>
    ''' Maps the calculator value linearly onto iSignalDCMin..iSignalDCMax, optionally inverted, and
    ''' stores the clamped result in genSignalDCDCoffset. The genCalculator fields must already hold
    ''' the control values, and calculator Max and Min must differ or the ratio has no finite value.
    ''' </summary>
    Public Sub prValuesCheck_ModeSignalDC()
        Try
            'Check values
            If IsNumeric(numCalculatorSignalDCMin_Output.Value) And IsNumeric(numCalculatorSignalDCMax_Output.Value) And IsNumeric(numCalculatorSignalDCValue_Output.Value) Then
                ' Single holds the unclamped result, so the range test can still compare it after
                ' genSignalDCDCoffset is fixed to a limit.
                Dim genTEMP As Single

                'Calculate new value
                If chkboxCalculatorSignalDC_Inversion.Checked = False Then
                    ' Example with the DC range -10..10 and calculator 4..20: value 8 gives
                    ' 20*((8-4)/16)-10 = -5, while the inverted branch below gives
                    ' 20*((20-8)/16)-10 = 5.
                    genTEMP = (iSignalDCMax - iSignalDCMin) * ((genCalculatorSignalDCValue_Output - genCalculatorSignalDCMin_Output) / (genCalculatorSignalDCMax_Output - genCalculatorSignalDCMin_Output)) + iSignalDCMin
                Else
                    genTEMP = (iSignalDCMax - iSignalDCMin) * ((genCalculatorSignalDCMax_Output - genCalculatorSignalDCValue_Output) / (genCalculatorSignalDCMax_Output - genCalculatorSignalDCMin_Output)) + iSignalDCMin
                End If

                'Is value in range?
                If genTEMP >= My.Settings.cnstSignalDCDCOffset_Min And genTEMP <= My.Settings.cnstSignalDCDCOffset_Max Then
                    ' Inside the settings limits the mapped value is used as it is and the
                    ' calculator control is left untouched.
                    genSignalDCDCoffset = genTEMP
                Else
                    'Recalculate
                    If genTEMP < My.Settings.cnstSignalDCDCOffset_Min Then
                        'Fix value
                        genSignalDCDCoffset = My.Settings.cnstSignalDCDCOffset_Min

                        'Recalculate
                        genCalculatorSignalDCValue_Output = ((genCalculatorSignalDCMax_Output - genCalculatorSignalDCMin_Output) / (iSignalDCMax - iSignalDCMin)) * (genSignalDCDCoffset - iSignalDCMin) + genCalculatorSignalDCMin_Output

                        'Assign value
                        numCalculatorSignalDCValue_Output.Value = Math.Round(genCalculatorSignalDCValue_Output, My.Settings.cnstCalculatorSignalDCOutputValue_DecimalPlaces)
                    End If
                    ' Both branches run the mapping backwards from the clamped offset. Example
                    ' with DC range -10..10, calculator 4..20 and a settings maximum of 5:
                    ' (16/20)*(5+10)+4 = 16, so the calculator control shows 16 in place of the
                    ' value that overshot.
                    If genTEMP > My.Settings.cnstSignalDCDCOffset_Max Then
                        'Fix value
                        genSignalDCDCoffset = My.Settings.cnstSignalDCDCOffset_Max

                        'Recalculate
                        genCalculatorSignalDCValue_Output = ((genCalculatorSignalDCMax_Output - genCalculatorSignalDCMin_Output) / (iSignalDCMax - iSignalDCMin)) * (genSignalDCDCoffset - iSignalDCMin) + genCalculatorSignalDCMin_Output

                        'Assign value
                        numCalculatorSignalDCValue_Output.Value = Math.Round(genCalculatorSignalDCValue_Output, My.Settings.cnstCalculatorSignalDCOutputValue_DecimalPlaces)
                    End If
                End If

                'Assign value
                numModeSignalDC_DCOffset.Value = Math.Round(genSignalDCDCoffset, My.Settings.cnstSignalDCDCoffset_DecimalPlaces)

                'Optimalizace 04.05.2020 Povolena zmena hodnot a prepocet am/fr -> %
                'Calculate percentage
                lblCalculatorSignalDCValuePercentageInfo_Output.Text = Math.Round(((Convert.ToSingle(numModeSignalDC_DCOffset.Value) - iSignalDCMin) / (iSignalDCMax - iSignalDCMin)) * 100, 2)
                'Optimalizace 04.05.2020 Povolena zmena hodnot a prepocet am/fr -> %

                'Clear the inputs
                prInputClear()

                'Remove the flag
                blnChangeSignal = False
            End If
        Catch ex As Exception
            'Vypis chybu
            prError_Information()

            ' Any exception, including a rounded value the numeric control rejects, is reported
            ' here and leaves blnChangeSignal unchanged.
            prError_Message("frmMain - prValuesCheck_ModeSignalDC", ex.Message & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Same mapping and clamping as the Signal DC check but with no inversion option. The result
    ''' goes to genCurrentDCCurrent and numModeCurrentDC_Current.
    ''' </summary>
    Public Sub prValuesCheck_ModeCurrentDC()
        Try
            'Check values
            If IsNumeric(numCalculatorCurrentDCMin_Output.Value) And IsNumeric(numCalculatorCurrentDCMax_Output.Value) And IsNumeric(numCalculatorCurrentDCValue_Output.Value) Then
                ' Kept separate from genCurrentDCCurrent so that both limit tests below compare
                ' the raw mapped value.
                Dim genTEMP As Single

                'Calculate new value
                genTEMP = (iCurrentDCMax - iCurrentDCMin) * ((genCalculatorCurrentDCValue_Output - genCalculatorCurrentDCMin_Output) / (genCalculatorCurrentDCMax_Output - genCalculatorCurrentDCMin_Output)) + iCurrentDCMin

                'Is value in range?
                If genTEMP >= My.Settings.cnstCurrentDCCurrent_Min And genTEMP <= My.Settings.cnstCurrentDCCurrent_Max Then
                    ' In range: the mapped current is taken directly. Example with current range
                    ' 0..20 and calculator 4..20: value 12 gives 20*(8/16)+0 = 10.
                    genCurrentDCCurrent = genTEMP
                Else
                    'Recalculate
                    If genTEMP < My.Settings.cnstCurrentDCCurrent_Min Then
                        'Fix value
                        genCurrentDCCurrent = My.Settings.cnstCurrentDCCurrent_Min

                        'Recalculate
                        genCalculatorCurrentDCValue_Output = (genCalculatorCurrentDCMax_Output - genCalculatorCurrentDCMin_Output) * ((genCurrentDCCurrent - iCurrentDCMin) / (iCurrentDCMax - iCurrentDCMin)) + genCalculatorCurrentDCMin_Output

                        'Assign value
                        numCalculatorCurrentDCValue_Output.Value = Math.Round(genCalculatorCurrentDCValue_Output, My.Settings.cnstCalculatorCurrentDCValue_DecimalPlaces)
                    End If
                    ' Above the settings maximum the current is pinned to it and the calculator
                    ' value is recomputed from the pinned current. With the ranges above and a
                    ' maximum of 15, this gives 16*(15/20)+4 = 16.
                    If genTEMP > My.Settings.cnstCurrentDCCurrent_Max Then
                        'Fix value
                        genCurrentDCCurrent = My.Settings.cnstCurrentDCCurrent_Max

                        'Recalculate
                        genCalculatorCurrentDCValue_Output = (genCalculatorCurrentDCMax_Output - genCalculatorCurrentDCMin_Output) * ((genCurrentDCCurrent - iCurrentDCMin) / (iCurrentDCMax - iCurrentDCMin)) + genCalculatorCurrentDCMin_Output

                        'Assign value
                        numCalculatorCurrentDCValue_Output.Value = Math.Round(genCalculatorCurrentDCValue_Output, My.Settings.cnstCalculatorCurrentDCValue_DecimalPlaces)
                    End If
                End If

                'Assign value
                numModeCurrentDC_Current.Value = Math.Round(genCurrentDCCurrent, My.Settings.cnstCurrentDCCurrent_DecimalPlaces)

                'Optimalizace 04.05.2020 Povolena zmena hodnot a prepocet am/fr -> %
                'Calculate percentage
                lblCalculatorCurrentDCValuePercentageInfo_Output.Text = Math.Round(((Convert.ToSingle(numModeCurrentDC_Current.Value) - iCurrentDCMin) / (iCurrentDCMax - iCurrentDCMin)) * 100, 2)
                'Optimalizace 04.05.2020 Povolena zmena hodnot a prepocet am/fr -> %

                'Clear the inputs
                prInputClear()

                'Remove the flag
                blnChangeSignal = False
            End If
        Catch ex As Exception
            'Vypis chybu
            prError_Information()

            ' The error is reported with the routine name, message and stack trace, and no value
            ' is sent.
            prError_Message("frmMain - prValuesCheck_ModeCurrentDC", ex.Message & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Sends the current tab's parameters over COMPort. With administrator mode on and the port
    ''' closed, only the sine amplitude write-back and prInputClear run. Each send is also guarded
    ''' separately by IsOpen.
    ''' </summary>
    Public Sub prValuesSend()
        Try
            'If administration mode is on, ignore checking COMPort
            If COMPort.IsOpen = True Or blnAdministratorMode = True Then
                'Generate
                'Signal mode
                If tabHardwareMode.SelectedTab.Text = My.Resources.resLanguageResource.ModeSignal_text Then
                    ' For the sine shape the amplitude control is refreshed from
                    ' genSignalAmplitude before sending.
                    If genSignalSignalShape = My.Settings.cnstSignalShape_Sine Then
                        numModeSignal_Amplitude.Value = genSignalAmplitude
                    End If
                    If COMPort.IsOpen = True Then
                        ' The shape code is the first two characters of genSignalSignalShape. Each
                        ' numeric field is multiplied by its settings multiplier and converted
                        ' with CType, which rounds and throws OverflowException for values outside
                        ' the target integer type. For example, a frequency of 1.5 with a
                        ' multiplier of 1000 is sent as 1500.
                        prSendData_Signal(genSignalSignalShape.Substring(0, 2), CType(genSignalFrequency * My.Settings.cnstSignalFrequency_Multiplier, UInt32), CType(genSignalAmplitude * My.Settings.cnstSignalAmplitude_Multiplier, UInt16), CType(genSignalDCoffset * My.Settings.cnstSignalDCOffset_Multiplier, Int16), CType(genSignalKeyAngle * My.Settings.cnstSignalKeyAngle_Multiplier, UInt16), CType(genSignalKeyPulseLength * My.Settings.cnstSignalKeyPulseLength_Multiplier, UInt16), CType(genSignalOrder * My.Settings.cnstSignalOrder_Multiplier, UInt16), CType(genSignalKeyLevelHigh * My.Settings.cnstSignalKeyLevelHigh_Multiplier, Int16), CType(genSignalKeyLevelLow * My.Settings.cnstSignalKeyLevelLow_Multiplier, Int16))
                    End If
                End If
                'Signal DC mode
                If tabHardwareMode.SelectedTab.Text = My.Resources.resLanguageResource.ModeSignalDC_text Then
                    If COMPort.IsOpen = True Then
                        ' Signal DC reuses the signal packet layout: shape Off, the settings
                        ' minimums in most fields, zero key levels, and only the DC offset taken
                        ' from genSignalDCDCoffset.
                        prSendData_SignalDC(My.Settings.cnstSignalShape_Off.Substring(0, 2), CType(My.Settings.cnstSignalFrequency_Min * My.Settings.cnstSignalFrequency_Multiplier, UInt32), CType(My.Settings.cnstSignalAmplitude_Min * My.Settings.cnstSignalAmplitude_Multiplier, UInt16), CType(genSignalDCDCoffset * My.Settings.cnstSignalDCOffset_Multiplier, Int16), CType(My.Settings.cnstSignalKeyAngle_Min * My.Settings.cnstSignalKeyAngle_Multiplier, UInt16), CType(My.Settings.cnstSignalKeyAngle_Min * My.Settings.cnstSignalKeyPulseLength_Multiplier, UInt16), CType(My.Settings.cnstSignalOrder_Min * My.Settings.cnstSignalOrder_Multiplier, UInt16), CType(0 * My.Settings.cnstSignalKeyLevelHigh_Multiplier, Int16), CType(0 * My.Settings.cnstSignalKeyLevelLow_Multiplier, Int16))
                    End If
                End If
                'Speed mode
                If tabHardwareMode.SelectedTab.Text = My.Resources.resLanguageResource.ModeSpeed_text Then
                    If COMPort.IsOpen = True Then
                        ' Speed mode sends only the fixed code "SD" and the frequency, scaled with
                        ' the signal frequency multiplier.
                        prSendData_Speed("SD", CType(genSpeedFrequency * My.Settings.cnstSignalFrequency_Multiplier, UInt32))
                    End If
                End If
                'Current DC mode
                If tabHardwareMode.SelectedTab.Text = My.Resources.resLanguageResource.ModeCurrentDC_text Then
                    If COMPort.IsOpen = True Then
                        ' Current DC sends code "IO" with two zero fields and the current scaled
                        ' into a UInt16.
                        prSendData_CurrentDC("IO", 0, 0, CType(genCurrentDCCurrent * My.Settings.cnstCurrentDCCurrent_Multiplier, UInt16))
                    End If
                End If
                'Current mode
                If tabHardwareMode.SelectedTab.Text = My.Resources.resLanguageResource.ModeCurrent_text Then
                    'Current waveform type
                    Select Case iModeCurrent_Type
                        ' Type 0 is sent as a DC packet carrying only genCurrentDCoffset.
                        Case 0
                            If COMPort.IsOpen = True Then
                                prSendData_CurrentDC("IO", 0, 0, CType(genCurrentDCoffset * My.Settings.cnstCurrentDCOffset_Multiplier, UInt16))
                            End If
                        ' Type 1 adds frequency and amplitude and zeroes the key fields. The shape
                        ' index is shifted by one, so the first combo entry is sent as 1.
                        Case 1
                            If COMPort.IsOpen = True Then
                                prSendData_Current("IO", CType(genCurrentFrequency * My.Settings.cnstCurrentFrequency_Multiplier, UInt32), CType(genCurrentAmplitude * My.Settings.cnstCurrentAmplitude_Multiplier, UInt16), CType(genCurrentDCoffset * My.Settings.cnstCurrentDCOffset_Multiplier, UInt16), 0, 0, 0, 0, 0, cboxModeCurrent_SignalShape.SelectedIndex + 1)
                            End If
                        ' Type 2 also sends key angle, pulse length and order, scaled with the
                        ' signal multipliers, but leaves the key levels at zero.
                        Case 2
                            If COMPort.IsOpen = True Then
                                prSendData_Current("IO", CType(genCurrentFrequency * My.Settings.cnstCurrentFrequency_Multiplier, UInt32), CType(genCurrentAmplitude * My.Settings.cnstCurrentAmplitude_Multiplier, UInt16), CType(genCurrentDCoffset * My.Settings.cnstCurrentDCOffset_Multiplier, UInt16), CType(genCurrentKeyAngle * My.Settings.cnstSignalKeyAngle_Multiplier, UInt16), CType(genCurrentKeyPulseLength * My.Settings.cnstSignalKeyPulseLength_Multiplier, UInt16), CType(genCurrentOrder * My.Settings.cnstSignalOrder_Multiplier, UInt16), 0, 0, cboxModeCurrent_SignalShape.SelectedIndex + 1)
                            End If
                        ' Type 3 fills every field, including the signed high and low key levels.
                        Case 3
                            If COMPort.IsOpen = True Then
                                prSendData_Current("IO", CType(genCurrentFrequency * My.Settings.cnstCurrentFrequency_Multiplier, UInt32), CType(genCurrentAmplitude * My.Settings.cnstCurrentAmplitude_Multiplier, UInt16), CType(genCurrentDCoffset * My.Settings.cnstCurrentDCOffset_Multiplier, UInt16), CType(genCurrentKeyAngle * My.Settings.cnstSignalKeyAngle_Multiplier, UInt16), CType(genCurrentKeyPulseLength * My.Settings.cnstSignalKeyPulseLength_Multiplier, UInt16), CType(genCurrentOrder * My.Settings.cnstSignalOrder_Multiplier, UInt16), CType(genCurrentKeyLevelHigh * My.Settings.cnstSignalKeyLevelHigh_Multiplier, Int16), CType(genCurrentKeyLevelLow * My.Settings.cnstSignalKeyLevelLow_Multiplier, Int16), cboxModeCurrent_SignalShape.SelectedIndex + 1)
                            End If
                    End Select
                End If

                'Clear the inputs
                prInputClear()
            End If
        Catch ex As Exception
            'Vypis chybu
            prError_Information()

            ' Exceptions from the integer conversions or the send routines end up here, after any
            ' earlier sends and before prInputClear.
            prError_Message("frmMain - prValuesSend", ex.Message & ex.StackTrace)
        End Try
    End Sub
#End Region

End Class
