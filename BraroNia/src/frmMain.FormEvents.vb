' Startup, shutdown, keyboard shortcuts and a periodic timer for the main window of a tool that
' drives a generator over a serial COM port. Loading prepares the folders, picks the language and
' units (a language falls back to EN when its satellite resource DLL is absent), runs
' prInitialization, starts the timer and triggers a first port scan. The timer handler then acts
' on the shared iHardwareStatus and COMPort state: it rescans for ports while closed, moves a
' newly opened connection from 2 to 5, counts down the ramp step, and closes the port when it
' drops at status 5. Closing asks for confirmation while the port is open, and the shortcuts
' switch modes, language and units through the same menu clicks a user would make.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    '------------------------------------------------------------------------------------------------------------------------------------------------------

#Region "Event - Form Main"

    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            strCommandLineArguments = Environment.GetCommandLineArgs()

            ' Each folder is created only when it is missing, and all three are created before the
            ' first prLogging call below.
            If (System.IO.Directory.Exists(cnstApplicationPath & "\Log") = False) Then System.IO.Directory.CreateDirectory(cnstApplicationPath & "\Log")
            If (System.IO.Directory.Exists(cnstApplicationPath & "\Update") = False) Then System.IO.Directory.CreateDirectory(cnstApplicationPath & "\Update")
            If (System.IO.Directory.Exists(cnstApplicationPath & "\Configuration") = False) Then System.IO.Directory.CreateDirectory(cnstApplicationPath & "\Configuration")
            prLogging(vbNewLine & "###   START   ###" & vbNewLine & "--------------------")
            ' The form stays hidden while it is set up and becomes visible only after
            ' initialization. If an exception is thrown before that point, the Catch block runs
            ' and the window stays invisible.
            Me.Visible = False
            Me.Text = My.Settings.cnstApplicationName & "     " & "(" & Application.ProductVersion & ")"
            Me.Icon = My.Resources.icon_app
            strHardwareType = My.Settings.cnstApplication_HardwareType_FG
            strHardwareVersion = My.Settings.cnstApplication_HardwareVersion
            strLanguage = My.Settings.cnstApplication_Language_Setting
            ' The current culture overrides the saved setting, and the last matching check wins.
            ' For example, culture "de-DE" gives "DE". Any other culture keeps the saved value.
            If (System.Globalization.CultureInfo.CurrentCulture.ToString.ToUpper.Contains("en-US".ToUpper) = True) Then strLanguage = "EN"
            If (System.Globalization.CultureInfo.CurrentCulture.ToString.ToUpper.Contains("cs-CZ".ToUpper) = True) Then strLanguage = "CZ"
            If (System.Globalization.CultureInfo.CurrentCulture.ToString.ToUpper.Contains("de-DE".ToUpper) = True) Then strLanguage = "DE"
            If (System.Globalization.CultureInfo.CurrentCulture.ToString.ToUpper.Contains("es-ES".ToUpper) = True) Then strLanguage = "ES"
            ' The value is saved before it is validated, so an unsupported saved language stays in
            ' the settings while strLanguage falls back to EN on the next line.
            My.Settings.cnstApplication_Language_Setting = strLanguage
            If (strLanguage <> "EN" And strLanguage <> "CZ" And strLanguage <> "DE" And strLanguage <> "ES") Then strLanguage = "EN"
            If (strLanguage = "EN") Then mnuMenu_Language_EN.Image = My.Resources.checkmark
            If (strLanguage = "CZ") Then mnuMenu_Language_CZ.Image = My.Resources.checkmark
            If (strLanguage = "DE") Then mnuMenu_Language_DE.Image = My.Resources.checkmark
            If (strLanguage = "ES") Then mnuMenu_Language_ES.Image = My.Resources.checkmark
            ' When there is no Czech satellite assembly, the CZ menu item is hidden and a chosen
            ' CZ becomes EN. The single-line If runs both statements after the colon only when the
            ' language was CZ.
            If (My.Computer.FileSystem.FileExists(cnstApplicationPath & "\cs\" & My.Application.Info.ProductName & ".resources.dll") = False) Then
                If (strLanguage = "CZ") Then strLanguage = "EN" : mnuMenu_Language_EN.Image = My.Resources.checkmark
                mnuMenu_Language_CZ.Visible = False
            End If
            If (My.Computer.FileSystem.FileExists(cnstApplicationPath & "\de\" & My.Application.Info.ProductName & ".resources.dll") = False) Then
                If (strLanguage = "DE") Then strLanguage = "EN" : mnuMenu_Language_EN.Image = My.Resources.checkmark
                mnuMenu_Language_DE.Visible = False
            End If
            If (My.Computer.FileSystem.FileExists(cnstApplicationPath & "\es\" & My.Application.Info.ProductName & ".resources.dll") = False) Then
                If (strLanguage = "ES") Then strLanguage = "EN" : mnuMenu_Language_EN.Image = My.Resources.checkmark
                mnuMenu_Language_ES.Visible = False
            End If
            sbarStatusInfo_Language.Text = strLanguage
            strUnit = My.Settings.cnstApplication_Unit_Setting
            ' Any unknown stored unit becomes Metric.
            If (strUnit <> "Metric" And strUnit <> "Imperial") Then strUnit = "Metric"
            If (strUnit = "Metric") Then mnuMenu_Units_Metric.Image = My.Resources.checkmark
            If (strUnit = "Imperial") Then mnuMenu_Units_Imperial.Image = My.Resources.checkmark
            ' The decimal separator is read once here from the current culture, so a later change
            ' to the culture is not picked up.
            strNumberDecimalSeparator = System.Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator
            ' Log lines are written only for EN and CZ. With DE or ES selected, these calls log
            ' nothing.
            If (strLanguage = "EN") Then prLogging(fnDT() & " - application started (version : " & Application.ProductVersion & ")")
            If (strLanguage = "CZ") Then prLogging(fnDT() & " - aplikace spustena (verze : " & Application.ProductVersion & ")")

            ' Status starts at 0. The timer handler reacts only to statuses 2 and 5.
            iHardwareStatus = 0
            If (strLanguage = "EN") Then prLogging(fnDT() & " - hardware status ... " & iHardwareStatus)
            If (strLanguage = "CZ") Then prLogging(fnDT() & " - hardware status ... " & iHardwareStatus)

            ' speed
            iModeSpeed_Type = 0
            ' current
            iModeCurrent_Type = 2

            ' The flag is True for exactly the duration of prInitialization, so any code that
            ' checks it during that call can tell start-up apart from user actions.
            blnInicialization = True
            prInitialization()
            blnInicialization = False
            ' The timer starts only after initialization, so its first tick already sees the
            ' initial hardware status and the ramp fields.
            tmrDateTime.Enabled = True
            Me.Refresh()
            Me.Visible = True

            ' Scans at once instead of waiting for the timer's next ten-second mark.
            btnCOMPort_Scan.PerformClick()

            mnuMenu_Window.Visible = False
            mnuMenu_Log.Visible = False

            If (strLanguage = "EN") Then prLogging(fnDT() & " - application ready")
            If (strLanguage = "CZ") Then prLogging(fnDT() & " - aplikace pripravena")
        Catch ex As Exception
            ' An exception skips the rest of loading, including the "application ready" log line.
            prError_Information()
            prError_Message("frmMain - frmMain_Load", ex.Message & ex.StackTrace)
        End Try

    End Sub

    ''' <summary>
    ''' The message is built before the port state is checked, so PortName is read even when the
    ''' port is closed. The confirmation dialog appears only when the port is open.
    ''' </summary>
    Private Sub frmMain_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Dim strQuitMessage As String = ""
        If (strLanguage = "EN") Then strQuitMessage = "COM Port (" & COMPort.PortName & ") is open." & vbNewLine & "Do you want to quit this application?"
        If (strLanguage = "CZ") Then strQuitMessage = "COM Port (" & COMPort.PortName & ") je otevřen." & vbNewLine & "Chcete ukončit aplikaci?"
        If (strLanguage = "DE") Then strQuitMessage = "COM Port (" & COMPort.PortName & ") ist geöffnet." & vbNewLine & "Möchten Sie die Anwendung beenden?"
        If (strLanguage = "ES") Then strQuitMessage = "El puerto COM (" & COMPort.PortName & ") está abierto." & vbNewLine & "¿Desea salir de la aplicación?"

        If (COMPort.IsOpen = True) Then

            If (MessageBox.Show(strQuitMessage, My.Settings.cnstApplicationName, MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.Yes) Then
                ' Both buffers are discarded before Close and Dispose, so pending bytes are
                ' dropped rather than handled.
                COMPort.DiscardInBuffer()
                COMPort.DiscardOutBuffer()
                COMPort.Close()
                COMPort.Dispose()
                If (strLanguage = "EN") Then prLogging(fnDT() & " - automatic close COM port & application quit" & vbNewLine & "--------------------" & vbNewLine & "###   END   ###")
                If (strLanguage = "CZ") Then prLogging(fnDT() & " - automaticke zavreni COM portu & aplikace ukoncena" & vbNewLine & "--------------------" & vbNewLine & "###   END   ###")
            Else
                ' Answering No keeps both the form and the port open.
                e.Cancel = True
            End If
        Else
            If (strLanguage = "EN") Then prLogging(fnDT() & " - application quit" & vbNewLine & "--------------------" & vbNewLine & "###   END   ###")
            If (strLanguage = "CZ") Then prLogging(fnDT() & " - aplikace ukoncena" & vbNewLine & "--------------------" & vbNewLine & "###   END   ###")
        End If

    End Sub

    Private Sub frmMain_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
    End Sub

    Private Sub frmMain_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        If (e.KeyChar = ChrW(Keys.Enter)) Then
        End If
    End Sub

    ''' <summary>
    ''' Each shortcut is tested independently. Ctrl+L, Ctrl+U and Ctrl+H check only Control, so
    ''' adding Shift or Alt still triggers them.
    ''' </summary>
    Private Sub frmMain_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If (e.Control = True And e.Shift = True And e.KeyCode = Keys.Space) Then
            If (blnAdministratorMode = False) Then prAdministrator_EnableAll() Else prAdministrator_DisableAll()
        End If
        If (e.Control = True And e.Shift = True And e.KeyCode = Keys.Delete) Then
            ' The flag is flipped first, and then its new value is passed on, so each press
            ' alternates between on and off.
            blnHardware_SpecialFunction = Not blnHardware_SpecialFunction
            prHardware_SpecialFunction(blnHardware_SpecialFunction)
        End If
        If (e.Control = True And e.Alt = True And e.KeyCode = Keys.M) Then
            ' Ctrl+Alt+M flips the ramp-time mode, passes the new value on, and then refreshes the
            ' ramp-time display.
            blnHardware_Speed_RampTime = Not blnHardware_Speed_RampTime
            prHardware_Speed_RampTime(blnHardware_Speed_RampTime)
            prSpeedMode_RampTime_Show()
        End If
        ' Ctrl+L cycles EN → CZ → DE → ES → EN and skips items that are hidden and therefore not
        ' Available. For example, in EN with CZ hidden, it moves to DE. If none of the next three
        ' is available, nothing happens.
        If (e.Control = True And e.KeyCode = Keys.L) Then
            Select Case strLanguage
                Case "EN"
                    If (mnuMenu_Language_CZ.Available = True) Then mnuMenu_Language_CZ.PerformClick() Else If (mnuMenu_Language_DE.Available = True) Then mnuMenu_Language_DE.PerformClick() Else If (mnuMenu_Language_ES.Available = True) Then mnuMenu_Language_ES.PerformClick()
                Case "CZ"
                    If (mnuMenu_Language_DE.Available = True) Then mnuMenu_Language_DE.PerformClick() Else If (mnuMenu_Language_ES.Available = True) Then mnuMenu_Language_ES.PerformClick() Else If (mnuMenu_Language_EN.Available = True) Then mnuMenu_Language_EN.PerformClick()
                Case "DE"
                    If (mnuMenu_Language_ES.Available = True) Then mnuMenu_Language_ES.PerformClick() Else If (mnuMenu_Language_EN.Available = True) Then mnuMenu_Language_EN.PerformClick() Else If (mnuMenu_Language_CZ.Available = True) Then mnuMenu_Language_CZ.PerformClick()
                Case "ES"
                    If (mnuMenu_Language_EN.Available = True) Then mnuMenu_Language_EN.PerformClick() Else If (mnuMenu_Language_CZ.Available = True) Then mnuMenu_Language_CZ.PerformClick() Else If (mnuMenu_Language_DE.Available = True) Then mnuMenu_Language_DE.PerformClick()
            End Select
        End If
        ' Ctrl+U toggles the units by clicking the opposite menu item, so the same code runs as
        ' for a mouse click.
        If (e.Control = True And e.KeyCode = Keys.U) Then
            Select Case strUnit
                Case "Metric"
                    mnuMenu_Units_Imperial.PerformClick()
                Case "Imperial"
                    mnuMenu_Units_Metric.PerformClick()
            End Select
        End If
        If (e.Control = True And e.KeyCode = Keys.H) Then mnuMenu_Help.PerformClick()
    End Sub

#End Region
    '------------------------------------------------------------------------------------------------------------------------------------------------------

#Region "Event - Timer DateTime and Timer Ramp"

    Private Sub tmrDateTime_Tick(sender As Object, e As EventArgs) Handles tmrDateTime.Tick
        ' The status bar shows the date and the time, for example "2024-01-31   14:05:09".
        sbarStatusInfo_DateTime.Text = Format(Date.Today, "yyyy-MM-dd") & "   " & Format(Date.Now, "HH:mm:ss")
        Try
            If (COMPort.IsOpen = False) Then
                ' A scan runs on ticks whose clock second is 0, 10, …, 50. How many scans happen
                ' in such a second depends on the timer interval.
                If (TimeOfDay.Second Mod 10 = 0) Then
                    btnCOMPort_Scan.PerformClick()
                End If
            End If
            ' The ramp countdown runs only with an open port at status 5. When it reaches 0 it is
            ' reloaded from sTimeStep. For example, with sTimeStep = 5 the value goes 5→4, 3, 2,
            ' 1, 0, and the label shows 5, 4, 3, 2, 1 [s] before it reloads.
            If (COMPort.IsOpen = True And iHardwareStatus = 5) Then
                If (tmrRampConfiguration.Enabled = True) Then
                    If (iRampTimeRemain = 0) Then iRampTimeRemain = iRampConfiguration.sTimeStep
                    iRampTimeRemain -= 1
                    sbarStatusInfo_RampTimer.Text = iRampTimeRemain + 1 & " [s]"
                Else
                    sbarStatusInfo_RampTimer.Text = ""
                End If
            End If

            If (COMPort.IsOpen = True) Then
                ' Status 2 advances to 3, the inputs are enabled and the mode tab is refreshed by
                ' calling its handler directly, and then status becomes 5, all within one tick.
                ' Status 3 therefore exists only while prInputEnable and the tab handler run.
                If (iHardwareStatus = 2) Then
                    iHardwareStatus = 3
                    If (strLanguage = "EN") Then prLogging(fnDT() & " - hardware status ... " & iHardwareStatus)
                    If (strLanguage = "CZ") Then prLogging(fnDT() & " - hardware status ... " & iHardwareStatus)

                    prInputEnable()
                    tabHardwareMode_SelectedIndexChanged(tabHardwareMode, EventArgs.Empty)

                    iHardwareStatus = 5
                    If (strLanguage = "EN") Then prLogging(fnDT() & " - hardware status ... " & iHardwareStatus)
                    If (strLanguage = "CZ") Then prLogging(fnDT() & " - hardware status ... " & iHardwareStatus)

                    If (strLanguage = "EN") Then prLogging(fnDT() & " - generator on this COM port (" & COMPort.PortName & ")")
                    If (strLanguage = "CZ") Then prLogging(fnDT() & " - generator na tomto COM portu (" & COMPort.PortName & ")")
                Else
                End If
            Else
                ' If the port is found closed while the status is still 5, the connection was
                ' lost, and the Close button's handler is triggered to tear the connection down.
                If (iHardwareStatus = 5) Then
                    btnCOMPort_Close.PerformClick()
                End If
            End If

        Catch ex As Exception
            prError_Information()
            prError_Message("frmMain - tmrDateTime_Tick", ex.Message & ex.StackTrace)
        End Try

    End Sub

#End Region
    '------------------------------------------------------------------------------------------------------------------------------------------------------

End Class
