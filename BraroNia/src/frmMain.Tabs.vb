' Puts the form into the mode of the tab the user picks in the hardware-mode tab control, keyed by
' the Tag string of the selected tab page. For the five generator modes it first saves the ramp
' configuration in use into the slot of the mode being left. It then loads the new mode's slot and
' rebuilds the ramp display. Next it updates the tray tooltip and context-menu checks, reopens the
' COM port when the hardware status asks for it, and sends the mode's parameters to the device.
' The other tabs only hide the ramp group, disable the hardware default-settings menu, clear the
' menu checks and sometimes draw a view. Shared state lives in modVariable, chiefly
' txtHardwareMode, which each branch compares against so that selecting the current mode again
' does nothing.
Imports Ionic.Zip
Imports Microsoft.Win32
Imports WinSCP


Partial Public Class frmMain
    Inherits Form

    ''' <summary>
    ''' Runs after the tab control has already switched pages. On entry txtHardwareMode still holds
    ''' the previous mode, and every branch tests and saves against that value.
    ''' </summary>
    Private Sub tabHardwareMode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tabHardwareMode.SelectedIndexChanged
        ' Every tab page must carry a non-null Tag, because ToString is called on it directly. A
        ' Tag that matches none of the cases leaves all state and hardware untouched.
        Select Case tabHardwareMode.SelectedTab.Tag.ToString()
            Case "SIGNAL"
                ' Guard: the switch runs only when the stored mode differs. Reselecting the same
                ' mode neither resends data nor writes another log line.
                If modVariable.txtHardwareMode <> "SIGNAL" Then
                    ' Saves the ramp configuration in use into the slot of the mode being left.
                    ' blnRampAdvanced picks the basic or advanced slot, so each generator mode
                    ' keeps one of each. Example: leaving SPEED with blnRampAdvanced False copies
                    ' iRampConfiguration into iRampBasic_ModeSpeed. When txtHardwareMode holds a
                    ' non-generator value such as SIGNAL_OVERVIEW, no case matches and nothing is
                    ' saved.
                    Select Case modVariable.txtHardwareMode
                        ' The empty case for the target mode cannot be reached behind the guard
                        ' above; it only keeps the list of modes complete.
                        Case "SIGNAL"
                        Case "SIGNAL_DC"
                            If modVariable.blnRampAdvanced = False Then modVariable.iRampBasic_ModeSignalDC = modVariable.iRampConfiguration
                            If modVariable.blnRampAdvanced = True Then modVariable.iRampAdvanced_ModeSignalDC = modVariable.iRampConfiguration
                        Case "SPEED"
                            If modVariable.blnRampAdvanced = False Then modVariable.iRampBasic_ModeSpeed = modVariable.iRampConfiguration
                            If modVariable.blnRampAdvanced = True Then modVariable.iRampAdvanced_ModeSpeed = modVariable.iRampConfiguration
                        Case "CURRENT_DC"
                            If modVariable.blnRampAdvanced = False Then modVariable.iRampBasic_ModeCurrentDC = modVariable.iRampConfiguration
                            If modVariable.blnRampAdvanced = True Then modVariable.iRampAdvanced_ModeCurrentDC = modVariable.iRampConfiguration
                        Case "CURRENT"
                            If modVariable.blnRampAdvanced = False Then modVariable.iRampBasic_ModeCurrent = modVariable.iRampConfiguration
                            If modVariable.blnRampAdvanced = True Then modVariable.iRampAdvanced_ModeCurrent = modVariable.iRampConfiguration
                    End Select

                    ' Generator modes show the ramp configuration group; every non-generator tab
                    ' hides it.
                    modVariable.gboxRampConfiguration.Visible = True
                    ' Recorded before the ramp data is loaded, so the next tab change treats
                    ' SIGNAL as the mode being left.
                    modVariable.txtHardwareMode = "SIGNAL"

                    mnuMenu_Setting_DefaultSettingHW.Enabled = True

                    ' Loads the new mode's own slot. Together with the save above, a round trip
                    ' SIGNAL to SPEED and back restores SIGNAL's configuration while SPEED keeps
                    ' its own. Only one of each pair of Ifs can fire, since blnRampAdvanced is
                    ' tested against False and then True.
                    If modVariable.blnRampAdvanced = False Then modVariable.iRampConfiguration = modVariable.iRampBasic_ModeSignal
                    If modVariable.blnRampAdvanced = True Then modVariable.iRampConfiguration = modVariable.iRampAdvanced_ModeSignal

                    ' The display is prepared first, then its indexes are filled by the basic or
                    ' advanced routine, and only then is step data shown. Every generator branch
                    ' keeps this order.
                    prRampConfiguration_Prepare()

                    If modVariable.blnRampAdvanced = False Then prRampConfiguration_Basic_PrepareIndex()
                    If modVariable.blnRampAdvanced = True Then prRampConfiguration_Advanced_PrepareIndex()

                    ' Step data is drawn only when blnRampShow is set, passing
                    ' iRampConfiguration_Step_MaxVisible as the limit.
                    If modVariable.blnRampShow = True Then prRampConfiguration_ShowData(modVariable.iRampConfiguration_Step_MaxVisible)

                    ' The tooltip is the application name, then vbCrLf, then the localized mode
                    ' name.
                    niNotifyIcon.Text = My.Settings.cnstApplicationName & vbCrLf & My.Resources.resLanguageResource.ModeSignal_text

                    ' In each generator branch exactly one mode item ends up checked; the
                    ' non-generator tabs clear all five.
                    mnuMenuContext_ModeSignal.Checked = True
                    mnuMenuContext_ModeSignalDC.Checked = False
                    mnuMenuContext_ModeSpeed.Checked = False
                    mnuMenuContext_ModeCurrentDC.Checked = False
                    mnuMenuContext_ModeCurrent.Checked = False

                    ' The port is reopened only when it is closed and iHardwareStatus equals 2. If
                    ' Open throws, the exception leaves the handler after the mode state above has
                    ' already changed, so the send and the mode log below are skipped.
                    If COMPort.IsOpen = False And modVariable.iHardwareStatus = 2 Then
                        COMPort.Open()

                        ' This line is written for every language. It places the text of
                        ' cboxCOMPort between two fixed strings, and the next two lines add a
                        ' translated note.
                        prLogging(fnDT() & " - " & "XXXXXXXXXXXXXXXXXXXX" & " (" & modVariable.cboxCOMPort.Text & ") " & "XXXXXXXXXXXXXXXXXXXX")
                        If modVariable.strLanguage = "EN" Then prLogging(fnDT() & " - " & "COM port" & " (" & modVariable.cboxCOMPort.Text & ")" & " reopen")
                        If modVariable.strLanguage = "CZ" Then prLogging(fnDT() & " - " & "COM port" & " (" & modVariable.cboxCOMPort.Text & ")" & " znovu pripojen")
                    End If

                    ' Data goes to the device only when the port is open, whether it was open
                    ' already or was just reopened. With the port closed, the form still switches
                    ' mode but sends nothing and keeps the previous mode picture.
                    If COMPort.IsOpen Then
                        pboxHardwareMode.Image = My.Resources.mode_signal_v3

                        mnuMenu_Setting_DefaultSettingHW.Enabled = True

                        ' The shape code is the first two characters of genSignalSignalShape, so
                        ' that string needs at least two characters or Substring throws. Each
                        ' numeric value is multiplied by its setting and converted. CUInt, CUShort
                        ' and CShort round halves to even and throw OverflowException outside
                        ' their range. Example: 12.345 times a multiplier of 100 is 1234.5, which
                        ' is sent as 1234. Only the DC offset and the two key levels use CShort
                        ' and may be negative.
                        prSendData_Signal(modVariable.genSignalSignalShape.Substring(0, 2),
                                      CUInt(modVariable.genSignalFrequency * My.Settings.cnstSignalFrequency_Multiplier),
                                      CUShort(modVariable.genSignalAmplitude * My.Settings.cnstSignalAmplitude_Multiplier),
                                      CShort(modVariable.genSignalDCoffset * My.Settings.cnstSignalDCOffset_Multiplier),
                                      CUShort(modVariable.genSignalKeyAngle * My.Settings.cnstSignalKeyAngle_Multiplier),
                                      CUShort(modVariable.genSignalKeyPulseLength * My.Settings.cnstSignalKeyPulseLength_Multiplier),
                                      CUShort(modVariable.genSignalOrder * My.Settings.cnstSignalOrder_Multiplier),
                                      CShort(modVariable.genSignalKeyLevelHigh * My.Settings.cnstSignalKeyLevelHigh_Multiplier),
                                      CShort(modVariable.genSignalKeyLevelLow * My.Settings.cnstSignalKeyLevelLow_Multiplier))

                    End If

                    ' Logs the tab's visible text. A language other than EN or CZ writes no switch
                    ' log at all.
                    If modVariable.strLanguage = "EN" Then prLogging(fnDT() + " - generator mode ... " + tabHardwareMode.SelectedTab.Text)
                    If modVariable.strLanguage = "CZ" Then prLogging(fnDT() + " - generator mod ... " + tabHardwareMode.SelectedTab.Text)
                End If

            ' Follows the SIGNAL pattern. Only the saved and loaded slots, the tooltip, the
            ' checked menu item and the data sent differ.
            Case "SIGNAL_DC"
                If modVariable.txtHardwareMode <> "SIGNAL_DC" Then
                    ' Here SIGNAL is saved like any other mode being left, and SIGNAL_DC is the
                    ' unreachable empty case.
                    Select Case modVariable.txtHardwareMode
                        Case "SIGNAL"
                            If modVariable.blnRampAdvanced = False Then modVariable.iRampBasic_ModeSignal = modVariable.iRampConfiguration
                            If modVariable.blnRampAdvanced = True Then modVariable.iRampAdvanced_ModeSignal = modVariable.iRampConfiguration
                        Case "SIGNAL_DC"
                        Case "SPEED"
                            If modVariable.blnRampAdvanced = False Then modVariable.iRampBasic_ModeSpeed = modVariable.iRampConfiguration
                            If modVariable.blnRampAdvanced = True Then modVariable.iRampAdvanced_ModeSpeed = modVariable.iRampConfiguration
                        Case "CURRENT_DC"
                            If modVariable.blnRampAdvanced = False Then modVariable.iRampBasic_ModeCurrentDC = modVariable.iRampConfiguration
                            If modVariable.blnRampAdvanced = True Then modVariable.iRampAdvanced_ModeCurrentDC = modVariable.iRampConfiguration
                        Case "CURRENT"
                            If modVariable.blnRampAdvanced = False Then modVariable.iRampBasic_ModeCurrent = modVariable.iRampConfiguration
                            If modVariable.blnRampAdvanced = True Then modVariable.iRampAdvanced_ModeCurrent = modVariable.iRampConfiguration
                    End Select

                    modVariable.gboxRampConfiguration.Visible = True
                    modVariable.txtHardwareMode = "SIGNAL_DC"

                    mnuMenu_Setting_DefaultSettingHW.Enabled = True

                    ' Loads the SIGNAL_DC slot of the current basic or advanced kind.
                    If modVariable.blnRampAdvanced = False Then modVariable.iRampConfiguration = modVariable.iRampBasic_ModeSignalDC
                    If modVariable.blnRampAdvanced = True Then modVariable.iRampConfiguration = modVariable.iRampAdvanced_ModeSignalDC

                    prRampConfiguration_Prepare()

                    If modVariable.blnRampAdvanced = False Then prRampConfiguration_Basic_PrepareIndex()
                    If modVariable.blnRampAdvanced = True Then prRampConfiguration_Advanced_PrepareIndex()

                    If modVariable.blnRampShow = True Then prRampConfiguration_ShowData(modVariable.iRampConfiguration_Step_MaxVisible)

                    niNotifyIcon.Text = My.Settings.cnstApplicationName & vbCrLf & My.Resources.resLanguageResource.ModeSignalDC_text

                    mnuMenuContext_ModeSignal.Checked = False
                    mnuMenuContext_ModeSignalDC.Checked = True
                    mnuMenuContext_ModeSpeed.Checked = False
                    mnuMenuContext_ModeCurrentDC.Checked = False
                    mnuMenuContext_ModeCurrent.Checked = False

                    ' Called before any port work, so it runs even when no port is open.
                    prShowSignal_SignalDC()

                    If COMPort.IsOpen = False And modVariable.iHardwareStatus = 2 Then
                        COMPort.Open()

                        prLogging(fnDT() & " - " & "XXXXXXXXXXXXXXXXXXXX" & " (" & modVariable.cboxCOMPort.Text & ") " & "XXXXXXXXXXXXXXXXXXXX")
                        If modVariable.strLanguage = "EN" Then prLogging(fnDT() & " - " & "COM port" & " (" & modVariable.cboxCOMPort.Text & ")" & " reopen")
                        If modVariable.strLanguage = "CZ" Then prLogging(fnDT() & " - " & "COM port" & " (" & modVariable.cboxCOMPort.Text & ")" & " znovu pripojen")
                    End If

                    If COMPort.IsOpen Then
                        ' Uses the same picture as SIGNAL mode.
                        pboxHardwareMode.Image = My.Resources.mode_signal_v3

                        mnuMenu_Setting_DefaultSettingHW.Enabled = True

                        ' Sends a DC-only frame. The shape is the first two characters of the Off
                        ' shape setting. Frequency, amplitude, key angle, pulse length and order
                        ' are set to their configured minimums, and both key levels to 0. That
                        ' leaves genSignalDCDCoffset as the only user value sent. It passes
                        ' through CShort, so a negative scaled offset is allowed, but it must stay
                        ' within the Short range.
                        prSendData_SignalDC(My.Settings.cnstSignalShape_Off.Substring(0, 2),
                                          CUInt(My.Settings.cnstSignalFrequency_Min * My.Settings.cnstSignalFrequency_Multiplier),
                                          CUShort(My.Settings.cnstSignalAmplitude_Min * My.Settings.cnstSignalAmplitude_Multiplier),
                                          CShort(modVariable.genSignalDCDCoffset * My.Settings.cnstSignalDCOffset_Multiplier),
                                          CUShort(My.Settings.cnstSignalKeyAngle_Min * My.Settings.cnstSignalKeyAngle_Multiplier),
                                          CUShort(My.Settings.cnstSignalKeyPulseLength_Min * My.Settings.cnstSignalKeyPulseLength_Multiplier),
                                          CUShort(My.Settings.cnstSignalOrder_Min * My.Settings.cnstSignalOrder_Multiplier),
                                          CShort(0 * My.Settings.cnstSignalKeyLevelHigh_Multiplier),
                                          CShort(0 * My.Settings.cnstSignalKeyLevelLow_Multiplier))
                    End If

                    ' Same language-gated switch log as every branch.
                    If modVariable.strLanguage = "EN" Then prLogging(fnDT() + " - generator mode ... " + tabHardwareMode.SelectedTab.Text)
                    If modVariable.strLanguage = "CZ" Then prLogging(fnDT() + " - generator mod ... " + tabHardwareMode.SelectedTab.Text)
                End If

            ' SPEED follows the generator pattern; the port exchange below also reads a reply.
            Case "SPEED"
                If modVariable.txtHardwareMode <> "SPEED" Then
                    ' Saves the slot of the mode being left. SPEED is the empty case here.
                    Select Case modVariable.txtHardwareMode
                        Case "SIGNAL"
                            If modVariable.blnRampAdvanced = False Then modVariable.iRampBasic_ModeSignal = modVariable.iRampConfiguration
                            If modVariable.blnRampAdvanced = True Then modVariable.iRampAdvanced_ModeSignal = modVariable.iRampConfiguration
                        Case "SIGNAL_DC"
                            If modVariable.blnRampAdvanced = False Then modVariable.iRampBasic_ModeSignalDC = modVariable.iRampConfiguration
                            If modVariable.blnRampAdvanced = True Then modVariable.iRampAdvanced_ModeSignalDC = modVariable.iRampConfiguration
                        Case "SPEED"
                        Case "CURRENT_DC"
                            If modVariable.blnRampAdvanced = False Then modVariable.iRampBasic_ModeCurrentDC = modVariable.iRampConfiguration
                            If modVariable.blnRampAdvanced = True Then modVariable.iRampAdvanced_ModeCurrentDC = modVariable.iRampConfiguration
                        Case "CURRENT"
                            If modVariable.blnRampAdvanced = False Then modVariable.iRampBasic_ModeCurrent = modVariable.iRampConfiguration
                            If modVariable.blnRampAdvanced = True Then modVariable.iRampAdvanced_ModeCurrent = modVariable.iRampConfiguration
                    End Select

                    modVariable.gboxRampConfiguration.Visible = True
                    modVariable.txtHardwareMode = "SPEED"

                    mnuMenu_Setting_DefaultSettingHW.Enabled = True

                    ' Loads the SPEED slot of the current basic or advanced kind.
                    If modVariable.blnRampAdvanced = False Then modVariable.iRampConfiguration = modVariable.iRampBasic_ModeSpeed
                    If modVariable.blnRampAdvanced = True Then modVariable.iRampConfiguration = modVariable.iRampAdvanced_ModeSpeed

                    prRampConfiguration_Prepare()

                    If modVariable.blnRampAdvanced = False Then prRampConfiguration_Basic_PrepareIndex()
                    If modVariable.blnRampAdvanced = True Then prRampConfiguration_Advanced_PrepareIndex()

                    If modVariable.blnRampShow = True Then prRampConfiguration_ShowData(modVariable.iRampConfiguration_Step_MaxVisible)

                    niNotifyIcon.Text = My.Settings.cnstApplicationName & vbCrLf & My.Resources.resLanguageResource.ModeSpeed_text

                    mnuMenuContext_ModeSignal.Checked = False
                    mnuMenuContext_ModeSignalDC.Checked = False
                    mnuMenuContext_ModeSpeed.Checked = True
                    mnuMenuContext_ModeCurrentDC.Checked = False
                    mnuMenuContext_ModeCurrent.Checked = False

                    ' The acceleration view is drawn only for a ramp time above 0 together with
                    ' iHardware_RampTime_Type equal to 1. A zero time or any other type skips it.
                    If modVariable.genHardwareRampTime > 0 And modVariable.iHardware_RampTime_Type = 1 Then
                        prShowSignal_Speed_Acceleration()
                    End If

                    ' Same reopen rule as in SIGNAL. It runs after the acceleration view, so that
                    ' view is drawn even if Open throws.
                    If COMPort.IsOpen = False And modVariable.iHardwareStatus = 2 Then
                        COMPort.Open()

                        prLogging(fnDT() & " - " & "XXXXXXXXXXXXXXXXXXXX" & " (" & modVariable.cboxCOMPort.Text & ") " & "XXXXXXXXXXXXXXXXXXXX")
                        If modVariable.strLanguage = "EN" Then prLogging(fnDT() & " - " & "COM port" & " (" & modVariable.cboxCOMPort.Text & ")" & " reopen")
                        If modVariable.strLanguage = "CZ" Then prLogging(fnDT() & " - " & "COM port" & " (" & modVariable.cboxCOMPort.Text & ")" & " znovu pripojen")
                    End If

                    If COMPort.IsOpen Then
                        pboxHardwareMode.Image = My.Resources.mode_speed_v3
                        ' Sends only the "SD" command and one frequency. The frequency is scaled
                        ' with the signal frequency multiplier and rounded by CUInt, so a negative
                        ' product throws OverflowException.
                        prSendData_Speed("SD", CUInt(modVariable.genSpeedFrequency * My.Settings.cnstSignalFrequency_Multiplier))
                        ' Only this branch reads back from the port; it stores one reply line in
                        ' strDataReceive. The call is synchronous, so the UI thread waits here
                        ' until it returns. If it throws, the mode log below is not written.
                        modVariable.strDataReceive = COMPort.ReadLine()
                    End If

                    If modVariable.strLanguage = "EN" Then prLogging(fnDT() + " - generator mode ... " + tabHardwareMode.SelectedTab.Text)
                    If modVariable.strLanguage = "CZ" Then prLogging(fnDT() + " - generator mod ... " + tabHardwareMode.SelectedTab.Text)
                End If

            ' CURRENT_DC follows the generator pattern and sends a single current value.
            Case "CURRENT_DC"
                If modVariable.txtHardwareMode <> "CURRENT_DC" Then
                    ' Saves the slot of the mode being left; CURRENT_DC is the empty case.
                    Select Case modVariable.txtHardwareMode
                        Case "SIGNAL"
                            If modVariable.blnRampAdvanced = False Then modVariable.iRampBasic_ModeSignal = modVariable.iRampConfiguration
                            If modVariable.blnRampAdvanced = True Then modVariable.iRampAdvanced_ModeSignal = modVariable.iRampConfiguration
                        Case "SIGNAL_DC"
                            If modVariable.blnRampAdvanced = False Then modVariable.iRampBasic_ModeSignalDC = modVariable.iRampConfiguration
                            If modVariable.blnRampAdvanced = True Then modVariable.iRampAdvanced_ModeSignalDC = modVariable.iRampConfiguration
                        Case "SPEED"
                            If modVariable.blnRampAdvanced = False Then modVariable.iRampBasic_ModeSpeed = modVariable.iRampConfiguration
                            If modVariable.blnRampAdvanced = True Then modVariable.iRampAdvanced_ModeSpeed = modVariable.iRampConfiguration
                        Case "CURRENT_DC"
                        Case "CURRENT"
                            If modVariable.blnRampAdvanced = False Then modVariable.iRampBasic_ModeCurrent = modVariable.iRampConfiguration
                            If modVariable.blnRampAdvanced = True Then modVariable.iRampAdvanced_ModeCurrent = modVariable.iRampConfiguration
                    End Select
                    ' From here the steps match the other generator branches, with the CURRENT_DC
                    ' slot, tooltip and menu item.
                    modVariable.gboxRampConfiguration.Visible = True
                    modVariable.txtHardwareMode = "CURRENT_DC"

                    mnuMenu_Setting_DefaultSettingHW.Enabled = True

                    If modVariable.blnRampAdvanced = False Then modVariable.iRampConfiguration = modVariable.iRampBasic_ModeCurrentDC
                    If modVariable.blnRampAdvanced = True Then modVariable.iRampConfiguration = modVariable.iRampAdvanced_ModeCurrentDC

                    prRampConfiguration_Prepare()

                    If modVariable.blnRampAdvanced = False Then prRampConfiguration_Basic_PrepareIndex()
                    If modVariable.blnRampAdvanced = True Then prRampConfiguration_Advanced_PrepareIndex()

                    If modVariable.blnRampShow = True Then prRampConfiguration_ShowData(modVariable.iRampConfiguration_Step_MaxVisible)

                    niNotifyIcon.Text = My.Settings.cnstApplicationName & vbCrLf & My.Resources.resLanguageResource.ModeCurrentDC_text

                    mnuMenuContext_ModeSignal.Checked = False
                    mnuMenuContext_ModeSignalDC.Checked = False
                    mnuMenuContext_ModeSpeed.Checked = False
                    mnuMenuContext_ModeCurrentDC.Checked = True
                    mnuMenuContext_ModeCurrent.Checked = False

                    ' Called before any port work, so it runs even when no port is open.
                    prShowSignal_CurrentDC()

                    If COMPort.IsOpen = False And modVariable.iHardwareStatus = 2 Then
                        COMPort.Open()

                        prLogging(fnDT() & " - " & "XXXXXXXXXXXXXXXXXXXX" & " (" & modVariable.cboxCOMPort.Text & ") " & "XXXXXXXXXXXXXXXXXXXX")
                        If modVariable.strLanguage = "EN" Then prLogging(fnDT() & " - " & "COM port" & " (" & modVariable.cboxCOMPort.Text & ")" & " reopen")
                        If modVariable.strLanguage = "CZ" Then prLogging(fnDT() & " - " & "COM port" & " (" & modVariable.cboxCOMPort.Text & ")" & " znovu pripojen")
                    End If

                    If COMPort.IsOpen Then
                        pboxHardwareMode.Image = My.Resources.mode_current_v3
                        ' Sends "IO" with two zero parameters and genCurrentDCCurrent scaled by
                        ' its multiplier. CUShort requires a product between 0 and 65535 after
                        ' rounding, otherwise OverflowException is thrown.
                        prSendData_CurrentDC("IO", 0, 0, CUShort(modVariable.genCurrentDCCurrent * My.Settings.cnstCurrentDCCurrent_Multiplier))
                    End If

                    If modVariable.strLanguage = "EN" Then prLogging(fnDT() + " - generator mode ... " + tabHardwareMode.SelectedTab.Text)
                    If modVariable.strLanguage = "CZ" Then prLogging(fnDT() + " - generator mod ... " + tabHardwareMode.SelectedTab.Text)
                End If

            ' CURRENT handles ramp slots like the other generator modes. What it sends depends on
            ' iModeCurrent_Type.
            Case "CURRENT"
                If modVariable.txtHardwareMode <> "CURRENT" Then
                    ' Saves the slot of the mode being left; CURRENT is the empty case.
                    Select Case modVariable.txtHardwareMode
                        Case "SIGNAL"
                            If modVariable.blnRampAdvanced = False Then modVariable.iRampBasic_ModeSignal = modVariable.iRampConfiguration
                            If modVariable.blnRampAdvanced = True Then modVariable.iRampAdvanced_ModeSignal = modVariable.iRampConfiguration
                        Case "SIGNAL_DC"
                            If modVariable.blnRampAdvanced = False Then modVariable.iRampBasic_ModeSignalDC = modVariable.iRampConfiguration
                            If modVariable.blnRampAdvanced = True Then modVariable.iRampAdvanced_ModeSignalDC = modVariable.iRampConfiguration
                        Case "SPEED"
                            If modVariable.blnRampAdvanced = False Then modVariable.iRampBasic_ModeSpeed = modVariable.iRampConfiguration
                            If modVariable.blnRampAdvanced = True Then modVariable.iRampAdvanced_ModeSpeed = modVariable.iRampConfiguration
                        Case "CURRENT_DC"
                            If modVariable.blnRampAdvanced = False Then modVariable.iRampBasic_ModeCurrentDC = modVariable.iRampConfiguration
                            If modVariable.blnRampAdvanced = True Then modVariable.iRampAdvanced_ModeCurrentDC = modVariable.iRampConfiguration
                        Case "CURRENT"
                    End Select

                    modVariable.gboxRampConfiguration.Visible = True
                    modVariable.txtHardwareMode = "CURRENT"

                    mnuMenu_Setting_DefaultSettingHW.Enabled = True

                    ' Loads the CURRENT slot of the current basic or advanced kind.
                    If modVariable.blnRampAdvanced = False Then modVariable.iRampConfiguration = modVariable.iRampBasic_ModeCurrent
                    If modVariable.blnRampAdvanced = True Then modVariable.iRampConfiguration = modVariable.iRampAdvanced_ModeCurrent

                    prRampConfiguration_Prepare()

                    If modVariable.blnRampAdvanced = False Then prRampConfiguration_Basic_PrepareIndex()
                    If modVariable.blnRampAdvanced = True Then prRampConfiguration_Advanced_PrepareIndex()

                    If modVariable.blnRampShow = True Then prRampConfiguration_ShowData(modVariable.iRampConfiguration_Step_MaxVisible)

                    niNotifyIcon.Text = My.Settings.cnstApplicationName & vbCrLf & My.Resources.resLanguageResource.ModeCurrent_text

                    mnuMenuContext_ModeSignal.Checked = False
                    mnuMenuContext_ModeSignalDC.Checked = False
                    mnuMenuContext_ModeSpeed.Checked = False
                    mnuMenuContext_ModeCurrentDC.Checked = False
                    mnuMenuContext_ModeCurrent.Checked = True

                    ' Same reopen rule as the other generator branches. Nothing is drawn before it
                    ' in this branch.
                    If COMPort.IsOpen = False And modVariable.iHardwareStatus = 2 Then
                        COMPort.Open()

                        prLogging(fnDT() & " - " & "XXXXXXXXXXXXXXXXXXXX" & " (" & modVariable.cboxCOMPort.Text & ") " & "XXXXXXXXXXXXXXXXXXXX")
                        If modVariable.strLanguage = "EN" Then prLogging(fnDT() & " - " & "COM port" & " (" & modVariable.cboxCOMPort.Text & ")" & " reopen")
                        If modVariable.strLanguage = "CZ" Then prLogging(fnDT() & " - " & "COM port" & " (" & modVariable.cboxCOMPort.Text & ")" & " znovu pripojen")
                    End If

                    If COMPort.IsOpen Then
                        pboxHardwareMode.Image = My.Resources.mode_current_v3

                        ' Type 0 sends a DC frame through the CurrentDC routine, and types 1 to 3
                        ' send the full current frame. Any other value sends nothing while still
                        ' switching the mode. Every frame uses the "IO" command.
                        Select Case modVariable.iModeCurrent_Type
                            Case 0
                                ' Type 0 uses the DC routine but sends genCurrentDCoffset with the
                                ' DC offset multiplier. It does not send the genCurrentDCCurrent
                                ' value that the CURRENT_DC tab uses.
                                prSendData_CurrentDC("IO", 0, 0, CUShort(modVariable.genCurrentDCoffset * My.Settings.cnstCurrentDCOffset_Multiplier))
                            Case 1
                                ' Type 1 sends frequency, amplitude, DC offset and shape, and
                                ' zeroes the key angle, pulse length, order and both key levels.
                                ' The shape code is the combo's SelectedIndex plus one, so the
                                ' first entry sends 1 and the third sends 3. The DC offset goes
                                ' through CUShort here, so a negative scaled offset throws
                                ' OverflowException.
                                prSendData_Current("IO", CUInt(modVariable.genCurrentFrequency * My.Settings.cnstCurrentFrequency_Multiplier),
                                               CUShort(modVariable.genCurrentAmplitude * My.Settings.cnstCurrentAmplitude_Multiplier),
                                               CUShort(modVariable.genCurrentDCoffset * My.Settings.cnstCurrentDCOffset_Multiplier),
                                               0,
                                               0,
                                               0,
                                               0,
                                               0,
                                               CUShort(modVariable.cboxModeCurrent_SignalShape.SelectedIndex + 1))
                            Case 2
                                ' Type 2 adds the key angle, pulse length, order and key levels
                                ' from the current-mode values. These are scaled with the signal
                                ' multipliers, and the key levels use CShort, so they may be
                                ' negative.
                                prSendData_Current("IO", CUInt(modVariable.genCurrentFrequency * My.Settings.cnstCurrentFrequency_Multiplier),
                                               CUShort(modVariable.genCurrentAmplitude * My.Settings.cnstCurrentAmplitude_Multiplier),
                                               CUShort(modVariable.genCurrentDCoffset * My.Settings.cnstCurrentDCOffset_Multiplier),
                                               CUShort(modVariable.genCurrentKeyAngle * My.Settings.cnstSignalKeyAngle_Multiplier),
                                               CUShort(modVariable.genCurrentKeyPulseLength * My.Settings.cnstSignalKeyPulseLength_Multiplier),
                                               CUShort(modVariable.genCurrentOrder * My.Settings.cnstSignalOrder_Multiplier),
                                               CShort(modVariable.genCurrentKeyLevelHigh * My.Settings.cnstSignalKeyLevelHigh_Multiplier),
                                               CShort(modVariable.genCurrentKeyLevelLow * My.Settings.cnstSignalKeyLevelLow_Multiplier),
                                               CUShort(modVariable.cboxModeCurrent_SignalShape.SelectedIndex + 1))
                            Case 3
                                ' Type 3 passes the same arguments as type 2, field for field, so
                                ' the device receives an identical frame.
                                prSendData_Current("IO", CUInt(modVariable.genCurrentFrequency * My.Settings.cnstCurrentFrequency_Multiplier),
                                               CUShort(modVariable.genCurrentAmplitude * My.Settings.cnstCurrentAmplitude_Multiplier),
                                               CUShort(modVariable.genCurrentDCoffset * My.Settings.cnstCurrentDCOffset_Multiplier),
                                               CUShort(modVariable.genCurrentKeyAngle * My.Settings.cnstSignalKeyAngle_Multiplier),
                                               CUShort(modVariable.genCurrentKeyPulseLength * My.Settings.cnstSignalKeyPulseLength_Multiplier),
                                               CUShort(modVariable.genCurrentOrder * My.Settings.cnstSignalOrder_Multiplier),
                                               CShort(modVariable.genCurrentKeyLevelHigh * My.Settings.cnstSignalKeyLevelHigh_Multiplier),
                                               CShort(modVariable.genCurrentKeyLevelLow * My.Settings.cnstSignalKeyLevelLow_Multiplier),
                                               CUShort(modVariable.cboxModeCurrent_SignalShape.SelectedIndex + 1))
                        End Select
                    End If

                    ' Logged whether or not a frame was sent.
                    If modVariable.strLanguage = "EN" Then prLogging(fnDT() + " - generator mode ... " + tabHardwareMode.SelectedTab.Text)
                    If modVariable.strLanguage = "CZ" Then prLogging(fnDT() + " - generator mod ... " + tabHardwareMode.SelectedTab.Text)
                End If

            ' The non-generator branches hide the ramp group, disable the default-settings menu,
            ' set the tooltip and clear every mode check. None of them saves a ramp slot.
            Case "SIGNAL_OVERVIEW"
                If modVariable.txtHardwareMode <> "SIGNAL_OVERVIEW" Then
                    modVariable.gboxRampConfiguration.Visible = False
                    mnuMenu_Setting_DefaultSettingHW.Enabled = False
                    niNotifyIcon.Text = My.Settings.cnstApplicationName & vbCrLf & My.Resources.resLanguageResource.ModeSignalOverview_text
                    mnuMenuContext_ModeSignal.Checked = False
                    mnuMenuContext_ModeSignalDC.Checked = False
                    mnuMenuContext_ModeSpeed.Checked = False
                    mnuMenuContext_ModeCurrentDC.Checked = False
                    mnuMenuContext_ModeCurrent.Checked = False

                    ' prShowSignalInfo runs before prShowSignal, and the mode is recorded only
                    ' after both. If either throws, txtHardwareMode keeps the previous value and
                    ' reselecting this tab runs the branch again.
                    prShowSignalInfo()

                    prShowSignal()

                    ' After this, the next generator tab finds no generator mode to save. The
                    ' configuration of the generator mode used before this tab is therefore not
                    ' written to its slot.
                    modVariable.txtHardwareMode = "SIGNAL_OVERVIEW"

                    If modVariable.strLanguage = "EN" Then prLogging(fnDT() + " - generator mode ... " + tabHardwareMode.SelectedTab.Text)
                    If modVariable.strLanguage = "CZ" Then prLogging(fnDT() + " - generator mod ... " + tabHardwareMode.SelectedTab.Text)
                End If

            ' SENSOR changes only the UI and tooltip. It leaves txtHardwareMode as it was, so the
            ' next generator tab still saves the slot of the earlier generator mode.
            Case "SENSOR"
                If modVariable.txtHardwareMode <> "SENSOR" Then
                    modVariable.gboxRampConfiguration.Visible = False

                    ' The hardware default-settings menu is disabled on all non-generator tabs.
                    mnuMenu_Setting_DefaultSettingHW.Enabled = False

                    niNotifyIcon.Text = My.Settings.cnstApplicationName & vbCrLf & My.Resources.resLanguageResource.ModeSensor_text

                    mnuMenuContext_ModeSignal.Checked = False
                    mnuMenuContext_ModeSignalDC.Checked = False
                    mnuMenuContext_ModeSpeed.Checked = False
                    mnuMenuContext_ModeCurrentDC.Checked = False
                    mnuMenuContext_ModeCurrent.Checked = False

                    If modVariable.strLanguage = "EN" Then prLogging(fnDT() + " - generator mode ... " + tabHardwareMode.SelectedTab.Text)
                    If modVariable.strLanguage = "CZ" Then prLogging(fnDT() + " - generator mod ... " + tabHardwareMode.SelectedTab.Text)
                End If

            ' RAMP records its mode first, before any UI work. Like SIGNAL_OVERVIEW, it stops the
            ' next generator tab from saving the slot of the mode used before it.
            Case "RAMP"
                If modVariable.txtHardwareMode <> "RAMP" Then
                    modVariable.txtHardwareMode = "RAMP"
                    modVariable.gboxRampConfiguration.Visible = False

                    mnuMenu_Setting_DefaultSettingHW.Enabled = False

                    niNotifyIcon.Text = My.Settings.cnstApplicationName & vbCrLf & My.Resources.resLanguageResource.ModeRampSetup_text

                    mnuMenuContext_ModeSignal.Checked = False
                    mnuMenuContext_ModeSignalDC.Checked = False
                    mnuMenuContext_ModeSpeed.Checked = False
                    mnuMenuContext_ModeCurrentDC.Checked = False
                    mnuMenuContext_ModeCurrent.Checked = False

                    ' With the port open, the signal picture is shown, and the default-settings
                    ' menu stays disabled either way. Nothing is sent to the device.
                    If COMPort.IsOpen = True Then
                        pboxHardwareMode.Image = My.Resources.mode_signal_v3

                        mnuMenu_Setting_DefaultSettingHW.Enabled = False
                    End If


                    If modVariable.strLanguage = "EN" Then prLogging(fnDT() + " - generator mode ... " + tabHardwareMode.SelectedTab.Text)
                    If modVariable.strLanguage = "CZ" Then prLogging(fnDT() + " - generator mod ... " + tabHardwareMode.SelectedTab.Text)
                End If

            ' RAMP_OVERVIEW calls prShowRamp and leaves txtHardwareMode unchanged, so a later
            ' generator tab still saves the earlier generator mode's slot.
            Case "RAMP_OVERVIEW"
                If modVariable.txtHardwareMode <> "RAMP_OVERVIEW" Then
                    modVariable.gboxRampConfiguration.Visible = False
                    mnuMenu_Setting_DefaultSettingHW.Enabled = False
                    niNotifyIcon.Text = My.Settings.cnstApplicationName & vbCrLf & My.Resources.resLanguageResource.ModeRampOverview_text

                    mnuMenuContext_ModeSignal.Checked = False
                    mnuMenuContext_ModeSignalDC.Checked = False
                    mnuMenuContext_ModeSpeed.Checked = False
                    mnuMenuContext_ModeCurrentDC.Checked = False
                    mnuMenuContext_ModeCurrent.Checked = False

                    ' Runs after the menu checks are cleared, on every entry that passes the
                    ' guard.
                    prShowRamp()

                    If modVariable.strLanguage = "EN" Then prLogging(fnDT() + " - generator mode ... " + tabHardwareMode.SelectedTab.Text)
                    If modVariable.strLanguage = "CZ" Then prLogging(fnDT() + " - generator mod ... " + tabHardwareMode.SelectedTab.Text)
                End If

            ' VIB_CALC changes only the UI state, tooltip and menu checks. It sends nothing and
            ' leaves txtHardwareMode unchanged.
            Case "VIB_CALC"
                If modVariable.txtHardwareMode <> "VIB_CALC" Then
                    modVariable.gboxRampConfiguration.Visible = False

                    mnuMenu_Setting_DefaultSettingHW.Enabled = False

                    niNotifyIcon.Text = My.Settings.cnstApplicationName & vbCrLf & My.Resources.resLanguageResource.ModeVibrationCalculator_text

                    mnuMenuContext_ModeSignal.Checked = False
                    mnuMenuContext_ModeSignalDC.Checked = False
                    mnuMenuContext_ModeSpeed.Checked = False
                    mnuMenuContext_ModeCurrentDC.Checked = False
                    mnuMenuContext_ModeCurrent.Checked = False

                    If modVariable.strLanguage = "EN" Then prLogging(fnDT() + " - generator mode ... " + tabHardwareMode.SelectedTab.Text)
                    If modVariable.strLanguage = "CZ" Then prLogging(fnDT() + " - generator mod ... " + tabHardwareMode.SelectedTab.Text)
                End If

            ' HARDWARE_INFO calls prShowRamp, as RAMP_OVERVIEW does, and likewise leaves
            ' txtHardwareMode unchanged.
            Case "HARDWARE_INFO"
                If modVariable.txtHardwareMode <> "HARDWARE_INFO" Then
                    modVariable.gboxRampConfiguration.Visible = False
                    mnuMenu_Setting_DefaultSettingHW.Enabled = False
                    niNotifyIcon.Text = My.Settings.cnstApplicationName & vbCrLf & My.Resources.resLanguageResource.ModeHardware_text
                    mnuMenuContext_ModeSignal.Checked = False
                    mnuMenuContext_ModeSignalDC.Checked = False
                    mnuMenuContext_ModeSpeed.Checked = False
                    mnuMenuContext_ModeCurrentDC.Checked = False
                    mnuMenuContext_ModeCurrent.Checked = False

                    prShowRamp()

                    ' The final log uses the same EN/CZ gate; no other language produces a line.
                    If modVariable.strLanguage = "EN" Then prLogging(fnDT() + " - generator mode ... " + tabHardwareMode.SelectedTab.Text)
                    If modVariable.strLanguage = "CZ" Then prLogging(fnDT() + " - generator mod ... " + tabHardwareMode.SelectedTab.Text)
                End If

        End Select
    End Sub

End Class
