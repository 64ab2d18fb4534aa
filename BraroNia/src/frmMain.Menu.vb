' Handles the main form's menu bar and its "program view" context menu. Most handlers first write
' a timestamped line, taken from the language resources, to the log. They then open a dialog,
' switch a tab, or change shared form state such as strLanguage, strUnit and the ramp flags.
' Setting files pass through the save or open dialog into prSaveXMLfile_Setting or
' prLoadXMLfile_Setting, and a loaded setting is sent to the device at once when the serial port
' is open. Language and unit changes rebuild the dependent lists and labels, and the help and
' update items branch on strLanguage. prValuesCheck_ModeSignal keeps the signal-mode amplitude
' between configured limits, recomputing the output value whenever it clamps.
Imports System.Windows
Imports BraroNia.My.Resources
Imports System.IO.Ports
Imports System.IO
Imports WinSCP

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub mnuMenu_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMenu_Exit.Click

        prLogging(fnDT() & resLanguageResource.LogFile_menu_Exit)

        ' Close raises the form's closing events, so any shutdown work hooked there still runs;
        ' the context-menu Exit item reaches this same path.
        Me.Close()
    End Sub
    ''' <summary>
    ''' Opening the Setting submenu only logs; the real work is in its child items below.
    ''' </summary>
    Private Sub mnuMenu_Setting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMenu_Setting.Click

        prLogging(fnDT() & resLanguageResource.LogFile_menu_Setting)
    End Sub
    Private Sub mnuMenu_Setting_SaveSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMenu_Setting_SaveSetting.Click
        ' Starts empty, so a cancelled dialog leaves it empty and skips the save.
        Dim strFullPath As String = ""

        Try

            dlgSaveFile.InitialDirectory = cnstApplicationPath & "\Configuration"
            dlgSaveFile.Filter = My.Settings.cnstApplication_FileNameFilter_Setting
            ' Clearing the name first matters because ShowDialog's result is ignored: after Cancel
            ' the dialog's FileName stays empty, and that emptiness is the only cancel signal
            ' checked below.
            dlgSaveFile.FileName = ""
            dlgSaveFile.ShowDialog()

            strFullPath = dlgSaveFile.FileName

            If strFullPath <> "" Then

                prSaveXMLfile_Setting(strFullPath)

                prLogging(fnDT() & resLanguageResource.LogFile_menu_Setting_Save)

                ' The written path becomes the remembered configuration file, but only after
                ' prSaveXMLfile_Setting returns without throwing; a failed save jumps to the Catch
                ' and leaves the old path in place.
                My.Settings.cnstApplication_FileName_Configuration = strFullPath

            End If

        Catch ex As Exception
            prError_Information()
            prError_Message("frmMain - mnuMenu_mnuSetting_SaveSetting_Click", ex.Message & ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' Mirrors the save handler: an empty FileName after the dialog means cancel, and nothing is
    ''' loaded.
    ''' </summary>
    Private Sub mnuMenu_Setting_LoadSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMenu_Setting_LoadSetting.Click
        Dim strFullPath As String = ""

        Try

            dlgOpenFile.InitialDirectory = cnstApplicationPath & "\Configuration"
            dlgOpenFile.Filter = My.Settings.cnstApplication_FileNameFilter_Setting
            dlgOpenFile.FileName = ""
            dlgOpenFile.ShowDialog()

            strFullPath = dlgOpenFile.FileName

            If strFullPath <> "" Then

                prLoadXMLfile_Setting(strFullPath)

                prLogging(fnDT() & resLanguageResource.LogFile_menu_Setting_Load)

                ' A freshly loaded setting changes only the form until prValuesSend pushes it to
                ' the device, so it is sent right away when the port is already open; otherwise
                ' the device keeps its old values.
                If COMPort.IsOpen Then prValuesSend()

            End If

        Catch ex As Exception
            prError_Information()
            prError_Message("frmMain - mnuMenu_mnuSetting_LoadSetting_Click", ex.Message & ex.StackTrace)
        End Try

    End Sub
    Private Sub mnuMenu_Setting_DefaultSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMenu_Setting_DefaultSettingSW.Click

        prLogging(fnDT() & resLanguageResource.LogFile_menu_Setting_DefaultSW)

        ' Restores the application's own defaults; the hardware defaults are a separate item that
        ' talks to the device.
        prSetting_DefaultSave_SW()
    End Sub
    Private Sub mnuMenu_Setting_DefaultSettingHW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMenu_Setting_DefaultSettingHW.Click

        prLogging(fnDT() & resLanguageResource.LogFile_menu_Setting_DefaultHW)

        ' Resets the device side by sending a fixed two-character command through prSendData,
        ' rather than changing any form values here.
        prSendData("EE")

    End Sub
    Private Sub mnuMenu_Setting_DefaultFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMenu_Setting_DefaultFiles.Click

        prLogging(fnDT() & resLanguageResource.LogFile_menu_Setting_DefaultFile)

        ' ShowDialog is modal, so this handler and the main form wait until the configuration
        ' window closes.
        frmConfiguration.ShowDialog()
    End Sub
    Private Sub mnuMenu_Setting_Administration_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMenu_Setting_Administration.Click

        prLogging(fnDT() & resLanguageResource.LogFile_menu_Setting_Administration)

        frmAdministration.ShowDialog()
    End Sub

    ''' <summary>
    ''' Like the Setting and Units parent items, this only records that the submenu was opened.
    ''' </summary>
    Private Sub mnuMenu_Language_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMenu_Language.Click

        prLogging(fnDT() & resLanguageResource.LogFile_menu_Language)
    End Sub
    Private Sub mnuMenu_Language_EN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMenu_Language_EN.Click

        prLogging(fnDT() & resLanguageResource.LogFile_menu_Language_EN)

        ' Exactly one language item carries the checkmark image; each of the four handlers clears
        ' the other three so the marks stay exclusive.
        mnuMenu_Language_EN.Image = My.Resources.Resources.checkmark
        mnuMenu_Language_CZ.Image = Nothing
        mnuMenu_Language_DE.Image = Nothing
        mnuMenu_Language_ES.Image = Nothing

        ' strLanguage must be set before prLanguage runs, and later handlers such as Help and
        ' Update branch on this same value.
        strLanguage = "EN"

        prLanguage(strLanguage)
        ' The sensor list view is redrawn after the language switch so its texts follow the newly
        ' chosen language.
        prSensor_ListView_Show()

    End Sub
    Private Sub mnuMenu_Language_CZ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMenu_Language_CZ.Click

        prLogging(fnDT() & resLanguageResource.LogFile_menu_Language_CZ)

        mnuMenu_Language_EN.Image = Nothing
        mnuMenu_Language_CZ.Image = My.Resources.Resources.checkmark
        mnuMenu_Language_DE.Image = Nothing
        mnuMenu_Language_ES.Image = Nothing

        strLanguage = "CZ"

        prLanguage(strLanguage)
        prSensor_ListView_Show()
    End Sub
    Private Sub mnuMenu_Language_DE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMenu_Language_DE.Click

        prLogging(fnDT() & resLanguageResource.LogFile_menu_Language_DE)

        mnuMenu_Language_EN.Image = Nothing
        mnuMenu_Language_CZ.Image = Nothing
        mnuMenu_Language_DE.Image = My.Resources.Resources.checkmark
        mnuMenu_Language_ES.Image = Nothing

        strLanguage = "DE"

        prLanguage(strLanguage)
        prSensor_ListView_Show()
    End Sub
    Private Sub mnuMenu_Language_ES_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMenu_Language_ES.Click

        prLogging(fnDT() & resLanguageResource.LogFile_menu_Language_ES)

        mnuMenu_Language_EN.Image = Nothing
        mnuMenu_Language_CZ.Image = Nothing
        mnuMenu_Language_DE.Image = Nothing
        mnuMenu_Language_ES.Image = My.Resources.Resources.checkmark

        strLanguage = "ES"

        prLanguage(strLanguage)
        prSensor_ListView_Show()
    End Sub

    Private Sub mnuMenu_Units_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMenu_Units.Click

        prLogging(fnDT() & resLanguageResource.LogFile_menu_Units)
    End Sub
    Private Sub mnuMenu_Units_Metric_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMenu_Units_Metric.Click

        prLogging(fnDT() & resLanguageResource.LogFile_menu_Units_Metric)

        mnuMenu_Units_Metric.Image = My.Resources.Resources.checkmark
        mnuMenu_Units_Imperial.Image = Nothing

        ' Selecting the unit already in use only refreshes the checkmarks; nothing is rebuilt.
        If strUnit <> "Metric" Then

            strUnit = "Metric"

            ' While the form is still initializing, the calculator and ramp lists are not rebuilt
            ' here; only prCalculator_Units runs.
            If blnInicialization = False Then

                ' The current selections are read before the lists are rebuilt, so the old indices
                ' can be passed to the create routines and the DC unit choice can be restored
                ' afterwards.
                Dim sngCalculatorInput As Short = cboxCalculatorInput.SelectedIndex
                Dim sngCalculatorOutput As Short = cboxCalculatorOutput.SelectedIndex
                Dim sngCalculatorCurrentDCUnit_Output As Short = CUShort(cboxCalculatorCurrentDCUnit_Output.SelectedIndex)
                Dim sngCalculatorCurrent_Sensor As Short = CUShort(cboxCalculatorInput_Sensor.SelectedIndex)

                ' Input lists are created before output lists because the output builders take the
                ' input index, for example input index 2 and output index 1 give
                ' prCalculatorCreate_Output(2, 1).
                prCalculatorCreate_Input(sngCalculatorInput)
                prCalculatorCreate_Output(sngCalculatorInput, sngCalculatorOutput)

                prRampSetupCreate_Input(sngCalculatorInput)
                prRampSetupCreate_Output(sngCalculatorInput, sngCalculatorOutput)
                prRampSetupShow_UserConfiguration(sngCalculatorInput, sngCalculatorOutput)

                prCalculatorCurrentDCCreate_Unit(sngCalculatorCurrentDCUnit_Output)
                ' Rebuilding the DC unit list with prCalculatorCurrentDCCreate_Unit is followed by
                ' putting the saved index back so the user's choice survives the unit switch.
                cboxCalculatorCurrentDCUnit_Output.SelectedIndex = sngCalculatorCurrentDCUnit_Output

            End If

            ' Runs whenever the unit actually changed, even during initialization, so
            ' unit-dependent labels always follow strUnit.
            prCalculator_Units(strUnit)

        End If
    End Sub
    ''' <summary>
    ''' Same sequence as the metric handler with the opposite unit; the two must stay in step when
    ''' either changes.
    ''' </summary>
    Private Sub mnuMenu_Units_Imperial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMenu_Units_Imperial.Click

        prLogging(fnDT() & resLanguageResource.LogFile_menu_Units_Imperial)


        mnuMenu_Units_Metric.Image = Nothing
        mnuMenu_Units_Imperial.Image = My.Resources.Resources.checkmark

        ' Selecting Imperial while it is already active only refreshes the checkmarks.
        If strUnit <> "Imperial" Then

            strUnit = "Imperial"

            ' The rebuild below is skipped while the form is initializing, as in the metric
            ' handler.
            If blnInicialization = False Then

                ' The indices are captured before any list is rebuilt, exactly as in the metric
                ' handler.
                Dim sngCalculatorInput As UInt16 = cboxCalculatorInput.SelectedIndex
                Dim sngCalculatorOutput As UInt16 = cboxCalculatorOutput.SelectedIndex
                Dim sngCalculatorCurrentDCUnit_Output As UInt16 = cboxCalculatorCurrentDCUnit_Output.SelectedIndex
                Dim sngCalculatorCurrent_Sensor As UInt16 = cboxCalculatorInput_Sensor.SelectedIndex

                prCalculatorCreate_Input(sngCalculatorInput)
                prCalculatorCreate_Output(sngCalculatorInput, sngCalculatorOutput)

                prRampSetupCreate_Input(sngCalculatorInput)
                prRampSetupCreate_Output(sngCalculatorInput, sngCalculatorOutput)
                prRampSetupShow_UserConfiguration(sngCalculatorInput, sngCalculatorOutput)

                prCalculatorCurrentDCCreate_Unit(sngCalculatorCurrentDCUnit_Output)
                ' The saved DC unit index is restored after prCalculatorCurrentDCCreate_Unit
                ' recreates the list.
                cboxCalculatorCurrentDCUnit_Output.SelectedIndex = sngCalculatorCurrentDCUnit_Output

            End If

            ' Applied on every real change to Imperial, including during initialization.
            prCalculator_Units(strUnit)

        End If
    End Sub

    Private Sub mnuMenu_Ramp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMenu_Ramp.Click

        Try

            prLogging(fnDT() & resLanguageResource.LogFile_menu_Units_Imperial)

            ' blnRampShow decides the direction, so this item works as a show/hide toggle, and the
            ' context-menu ramp item calls this handler too.
            If blnRampShow = False Then

                '- show setup window
                prRamp_Show()

                ' After the window is shown, exactly one layout is applied, chosen by
                ' blnRampAdvanced: advanced when True, basic when False.
                If blnRampAdvanced = True Then prRamp_Advanced()
                If blnRampAdvanced = False Then prRamp_Basic()

            Else

                ' When the ramp window is already visible, a second click hides it.
                prRampSetup_Hide()

            End If

        Catch ex As Exception
            prError_Information()
            prError_Message("frmMain - mnuMenu_Ramp_Click", ex.Message & ex.StackTrace)
        End Try

    End Sub

    Private Sub mnuMenu_Log_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMenu_Log.Click

        Try

            ' Opening the Log menu only writes this entry; the Try block keeps a logging failure
            ' from escaping the click event.
            prLogging(fnDT() & resLanguageResource.LogFile_menu_Log)

        Catch ex As Exception
            prError_Information()
            prError_Message("frmMain - mnuMenu_Log_Click", ex.Message & ex.StackTrace)
        End Try

    End Sub
    Private Sub mnuMenu_Help_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMenu_Help.Click
        Dim strHelp As String
        Dim strPage As UInt16
        ' Zoom percentage passed to the PDF reader's open action.
        Dim strZoom As UInt16 = 100

        Try

            prLogging(fnDT() & resLanguageResource.LogFile_menu_Help)


            ' The English manual is the default name; only EN and CZ change or use it, so with DE
            ' or ES the handler logs the click and then opens nothing.
            strHelp = "MAN_FG320_EN.pdf"
            If strLanguage = "EN" Then strHelp = "MAN_FG320_EN.pdf"
            If strLanguage = "CZ" Then strHelp = "MAN_FG320_CZ.pdf"

            ' The page is chosen from the active hardware mode, for example "SPEED" opens page 8.
            ' CURRENT_DC and CURRENT share page 9, and SIGNAL_OVERVIEW and SENSOR share page 10.
            ' An unmatched mode leaves the page at 0.
            If txtHardwareMode = "SIGNAL" Then strPage = 6
            If txtHardwareMode = "SPEED" Then strPage = 8
            If txtHardwareMode = "CURRENT_DC" Then strPage = 9
            If txtHardwareMode = "CURRENT" Then strPage = 9
            If txtHardwareMode = "SIGNAL_OVERVIEW" Then strPage = 10
            If txtHardwareMode = "SENSOR" Then strPage = 10

            ' An active ramp overrides the mode, so with ramp running and mode "SIGNAL" the page
            ' becomes 11 instead of 6.
            If blnRampActive = True Then strPage = 11

            If strLanguage = "EN" Then

                ' The file is checked under the application folder before any reader is started;
                ' if it is missing, a warning is shown instead.
                If My.Computer.FileSystem.FileExists(cnstApplicationPath & "\" & strHelp) = True Then

                    prLogging(fnDT() & " - application - menu Help - help file open EN")

                    ' Launch falls back in three steps: a PDF reader executable with page and zoom
                    ' arguments, then a second reader executable with the same arguments, then the
                    ' shell's default handler for the file, which opens it without the page jump.
                    Try

                        Dim p As New Process
                        p.StartInfo.FileName = "AcroRd32.exe"
                        ' Builds arguments such as /A "zoom=100&page=8=OpenActions" /n
                        ' "MAN_FG320_EN.pdf", asking the reader to open a new instance at that
                        ' page and zoom.
                        p.StartInfo.Arguments = String.Format("/A ""zoom={0}&page={1}=OpenActions"" /n ""{2}""", strZoom.ToString, strPage.ToString, strHelp)
                        p.Start()

                    Catch ex2 As Exception
                        Try
                            Dim p As New Process
                            p.StartInfo.FileName = "Acrobat.exe"
                            p.StartInfo.Arguments = String.Format("/A ""zoom={0}&page={1}=OpenActions"" /n ""{2}""", strZoom.ToString, strPage.ToString, strHelp)
                            p.Start()
                        Catch ex3 As Exception
                            ' The last fallback passes the full path, so the file is found no
                            ' matter which program is registered for PDF files.
                            Process.Start(cnstApplicationPath & "\" & strHelp)
                        End Try
                    End Try

                Else

                    prLogging(fnDT() & " - application - menu Help - help file doesnt exist EN")

                    MessageBox.Show("The file with HELP '" & strHelp & "' doesn't exist.", My.Settings.cnstApplicationName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                End If


            End If

            ' The Czech branch repeats the English one with Czech log and message texts; both must
            ' be changed together.
            If strLanguage = "CZ" Then

                If My.Computer.FileSystem.FileExists(cnstApplicationPath & "\" & strHelp) = True Then

                    prLogging(fnDT() & " - aplikace - menu Napoveda - soubor s napovedou otevren CZ")

                    Try

                        Dim p As New Process
                        p.StartInfo.FileName = "AcroRd32.exe"
                        p.StartInfo.Arguments = String.Format("/A ""zoom={0}&page={1}=OpenActions"" /n ""{2}""", strZoom.ToString, strPage.ToString, strHelp)
                        p.Start()

                    Catch ex2 As Exception
                        Try
                            Dim p As New Process
                            p.StartInfo.FileName = "Acrobat.exe"
                            p.StartInfo.Arguments = String.Format("/A ""zoom={0}&page={1}=OpenActions"" /n ""{2}""", strZoom.ToString, strPage.ToString, strHelp)
                            p.Start()
                        Catch ex3 As Exception
                            Process.Start(cnstApplicationPath & "\" & strHelp)
                        End Try
                    End Try

                Else

                    prLogging(fnDT() & " - aplikace - menu Napoveda - soubor s napovedou neexistuje CZ")

                    MessageBox.Show("Soubor s NÁPOVĚDOU '" & strHelp & "' neexistuje.", My.Settings.cnstApplicationName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                End If

            End If

        Catch ex As Exception
            prError_Information()
            prError_Message("frmMain - mnuMenu_Help_Click", ex.Message & ex.StackTrace)
        End Try


    End Sub
    Private Sub mnuMenu_Update_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMenu_Update.Click

        prLogging(fnDT() & resLanguageResource.LogFile_menu_Update)

        ' Both local-network checks must pass before the internet checks are tried. VB's And
        ' evaluates both operands, so the second check runs even when the first fails, each with a
        ' 500 timeout value.
        If fnConnectionCheck(1, Nothing, 500) = True And fnConnectionCheck(3, Nothing, 500) = True Then
            ' The internet stage needs both host checks to succeed before the download dialog
            ' opens.
            If fnConnectionCheck(4, "www.google.cz", 500) = True And fnConnectionCheck(8, "www.vendor-updates.example", 500) = True Then
                frmDownload.ShowDialog()
            Else
                ' The failure messages exist only for EN and CZ; with any other language a failed
                ' check shows nothing.
                If strLanguage = "EN" Then
                    MessageBox.Show("Application update - you dont have connection to internet.", My.Settings.cnstApplicationName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
                If strLanguage = "CZ" Then
                    MessageBox.Show("Aktualizace aplikace - nemáte připojení k internetu.", My.Settings.cnstApplicationName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            End If
        Else
            ' A failed local-network stage is reported separately from a failed internet stage.
            If strLanguage = "EN" Then
                MessageBox.Show("Application update - you dont have connection to local network.", My.Settings.cnstApplicationName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            If strLanguage = "CZ" Then
                MessageBox.Show("Aktualizace aplikace - nemáte připojení k místní síti.", My.Settings.cnstApplicationName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If

    End Sub

    Private Sub mnuMenu_About_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMenu_About.Click

        prLogging(fnDT() & resLanguageResource.LogFile_menu_About)


        frmAbout.ShowDialog()

    End Sub

    ' CONTEXT MENU "PROGRAM VIEW" 
    Private Sub mnuMenuContext_ModeSignal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMenuContext_ModeSignal.Click
        ' Each context-menu view item simply selects its tab in tabHardwareMode; any work tied to
        ' a mode runs in that control's own tab-change handling.
        tabHardwareMode.SelectedTab = tabHardwareMode_Signal
    End Sub
    Private Sub mnuMenuContext_ModeSpeed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMenuContext_ModeSpeed.Click
        tabHardwareMode.SelectedTab = tabHardwareMode_Speed
    End Sub
    Private Sub mnuMenuContext_ModeCurrentDC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMenuContext_ModeCurrentDC.Click
        tabHardwareMode.SelectedTab = tabHardwareMode_CurrentDC
    End Sub
    Private Sub mnuMenuContext_ModeCurrent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMenuContext_ModeCurrent.Click
        tabHardwareMode.SelectedTab = tabHardwareMode_Current
    End Sub
    Private Sub mnuMenuContext_SignalShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMenuContext_SignalOverview.Click
        tabHardwareMode.SelectedTab = tabSignalOverview
    End Sub
    Private Sub mnuMenuContext_Sensor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMenuContext_Sensor.Click
        tabHardwareMode.SelectedTab = tabSensor
    End Sub
    Private Sub mnuMenuContext_VibrationCalculator_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMenuContext_VibrationCalculator.Click
        tabHardwareMode.SelectedTab = tabVibrationCalculator
    End Sub
    Private Sub mnuMenuContext_Hardware_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMenuContext_Hardware.Click
        tabHardwareMode.SelectedTab = tabHardware
    End Sub
    ''' <summary>
    ''' The Checked mark is flipped on its own, while the actual show or hide follows blnRampShow
    ''' inside mnuMenu_Ramp_Click, so the mark and the window state are tracked separately.
    ''' </summary>
    Private Sub mnuMenuContext_RampSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMenuContext_RampSetup.Click
        '- toggle context menu
        mnuMenuContext_RampSetup.Checked = Not mnuMenuContext_RampSetup.Checked

        '- show/hide setup window
        mnuMenu_Ramp_Click(mnuMenu_Ramp, System.EventArgs.Empty)
    End Sub
    Private Sub mnuMenuContext_RampOverview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMenuContext_RampOverview.Click
        tabHardwareMode.SelectedTab = tabRampOverview
    End Sub
    Private Sub mnuMenuContext_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMenuContext_Exit.Click
        ' Delegating keeps one exit path, so the log entry and Close happen the same way from
        ' either menu.
        mnuMenu_Exit_Click(mnuMenu_Exit, System.EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Brings the calculator input, output and frequency into line with the allowed signal
    ''' amplitude, and writes the results back to the controls and to the shared gen* values.
    ''' </summary>
    Sub prValuesCheck_ModeSignal()
        Dim sngSignalAmplitude As Single

        Try

            If IsNumeric(numCalculatorInput.Value) = True And IsNumeric(numCalculatorOutput.Value) = True And IsNumeric(numModeSignal_Frequency.Value) = True Then

                ' The amplitude is derived forward from the current calculator values, unit system
                ' and selected input and output kinds.
                sngSignalAmplitude = calculateValueVoltage(strUnit, numCalculatorInput.Value, numCalculatorOutput.Value, numModeSignal_Frequency.Value, cboxCalculatorInput.SelectedIndex, cboxCalculatorOutput.SelectedIndex)

                ' Inside the configured range, the computed amplitude is accepted and the output
                ' control is left as the user entered it.
                If sngSignalAmplitude >= My.Settings.cnstSignalAmplitude_Min And sngSignalAmplitude <= My.Settings.cnstSignalAmplitude_Max Then
                    genSignalAmplitude = sngSignalAmplitude
                Else
                    If sngSignalAmplitude < My.Settings.cnstSignalAmplitude_Min Then
                        ' Below the minimum, the amplitude is clamped and the output is
                        ' recalculated backwards from it. For example, with a minimum of 0.1 and a
                        ' computed 0.05, the amplitude becomes 0.1 and the output shows whatever
                        ' value yields 0.1.
                        genSignalAmplitude = My.Settings.cnstSignalAmplitude_Min
                        ' The output is recomputed from the limited amplitude; the amplitude control
                        ' is written only after both branches.
                        genCalculatorOutput = calculateValueOutput(strUnit, numCalculatorInput.Value, genSignalAmplitude, numModeSignal_Frequency.Value, cboxCalculatorInput.SelectedIndex, cboxCalculatorOutput.SelectedIndex)
                        ' Rounding to the configured decimal places keeps the displayed output
                        ' consistent with what the control can show.
                        numCalculatorOutput.Value = Math.Round(genCalculatorOutput, My.Settings.cnstCalculatorOutput_DecimalPlaces)
                    End If
                    If sngSignalAmplitude > My.Settings.cnstSignalAmplitude_Max Then
                        ' Above the maximum, the clamp is the same in reverse: a computed 12 with
                        ' a maximum of 10 becomes 10, and the output is recomputed from 10.
                        genSignalAmplitude = My.Settings.cnstSignalAmplitude_Max
                        genCalculatorOutput = calculateValueOutput(strUnit, numCalculatorInput.Value, genSignalAmplitude, numModeSignal_Frequency.Value, cboxCalculatorInput.SelectedIndex, cboxCalculatorOutput.SelectedIndex)
                        numCalculatorOutput.Value = Math.Round(genCalculatorOutput, My.Settings.cnstCalculatorOutput_DecimalPlaces)
                    End If
                End If

                ' Written after the range handling so the control always shows the final, possibly
                ' clamped, amplitude.
                numModeSignal_Amplitude.Value = Math.Round(genSignalAmplitude, My.Settings.cnstSignalAmplitude_DecimalPlaces)

                prInputClear()

                ' Clearing the change flag marks the signal values as checked until the next edit
                ' sets it again.
                blnChangeSignal = False

            End If

        Catch ex As Exception
            prError_Information()
            prError_Message("frmMain - prValuesCheck_ModeSignal", ex.Message & ex.StackTrace)
        End Try
    End Sub

End Class
