' Adapts the user interface to the firmware version reported by the connected FG320 and carries
' out the administration actions that talk to it over frmMain.COMPort. prSWFunction_Enable first
' turns every feature flag and its controls on, and prSWFunction_Disable then strips the ones the
' reported version is too old for, so the pair must run in that order. prFirmware_ListView stores
' the chosen firmware file in strDownload_FileName, which prHardware_Firmware later reads to build
' the path, announce the size to the device and stream the raw bytes. The remaining routines show
' or hide groups of controls from one flag or push a new serial number with the SS command. Log
' lines and dialog texts are produced only when strLanguage is "EN" or "CZ".
Imports System.Drawing
Imports System.Threading
Imports System.IO
Imports System.IO.Ports
Imports System.Math
Imports Ionic.Zip
Imports System.Windows.Forms.VisualStyles
Imports WinSCP
Partial Module modProcFunc
    ''' <summary>
    ''' The body is empty and leaves e.Handled untouched, so a key press routed here gets the
    ''' control's normal processing.
    ''' </summary>
    Public Sub prForm_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
    End Sub
    'SW function
    Public Sub prSWFunction_Enable()
        ' Resets the module to the full feature set: each blnFunctionEnable_ flag set here becomes
        ' True and its controls are shown or enabled, giving prSWFunction_Disable a known baseline
        ' to remove features from. With any strLanguage other than "EN" or "CZ" the routine runs
        ' without logging.
        If strLanguage = "EN" Then
            prLogging(fnDT() & " - software ... checking functions")
        End If
        If strLanguage = "CZ" Then
            prLogging(fnDT() & " - software ... kontrola funkci")
        End If
        blnFunctionEnable_SR_Exp = True
        rbtnHardware_RampTime_Linear.Visible = True
        rbtnHardware_RampTime_Exponential.Visible = True
        blnFunctionEnable_SP = True
        blnFunctionEnable_SR = True
        numHardware_PeriodLimit.Visible = True
        numHardware_RampTime.Visible = True
        lblHardware_PeriodLimit.Visible = True
        lblHardware_RampTime.Visible = True
        lblHardware_PeriodLimit_Unit.Visible = True
        lblHardware_RampTime_Unit.Visible = True
        blnFunctionEnable_FW = True
        btnAdministration_Firmware.Enabled = True
        blnFunctionEnable_FW = True
        btnAdministration_Firmware.Enabled = True
        blnFunctionEnable_IO_AC = True
        blnFunctionEnable_WD = True
        ' The page is put back only when it is missing, so repeated calls never add it twice. It
        ' goes right after the current DC page; if that page is itself absent, IndexOf returns -1
        ' and the page lands at index 0.
        If Not frmMain.tabHardwareMode.TabPages.Contains(frmMain.tabHardwareMode_Current) Then
            frmMain.tabHardwareMode.TabPages.Insert(frmMain.tabHardwareMode.TabPages.IndexOf(frmMain.tabHardwareMode_CurrentDC) + 1, frmMain.tabHardwareMode_Current)
        End If
        blnFunctionEnable_RE = True
        blnFunctionEnable_FR = True
        blnFunctionEnable_SS = True
        btnAdministration_FactoryReset.Enabled = True
        btnAdministration_SerialNumber.Enabled = True
        blnFunctionEnable_RC = True
        blnFunctionEnable_RU = True
        blnFunctionEnable_RA = True
        blnFunctionEnable_SU = True
        blnFunctionEnable_CA = True
        btnAdministration_Calibration.Enabled = True
        btnAdministration_Calibration_Reset.Enabled = True
        blnFunctionEnable_EE = True
        frmMain.mnuMenu_Setting_DefaultSettingHW.Visible = True
        If strLanguage = "EN" Then
            prLogging(fnDT() & " - software ... checking functions - OK")
        End If
        If strLanguage = "CZ" Then
            prLogging(fnDT() & " - software ... kontrola funkci - OK")
        End If
    End Sub
    ''' <summary>
    ''' Only ever switches features off and never back on, so it relies on prSWFunction_Enable
    ''' having run first. Without that call, features removed for an older device stay removed after
    ''' a newer one is connected.
    ''' </summary>
    Public Sub prSWFunction_Disable()
        If strLanguage = "EN" Then
            prLogging(fnDT() & " - hardware FW ... checking functions")
        End If
        If strLanguage = "CZ" Then
            prLogging(fnDT() & " - hardware FW ... kontrola funkci")
        End If
        'FW <1.11
        If txtHardware_Firmware < "1.11" Then
            ' Each threshold is its own If rather than an ElseIf, so an older version passes every
            ' check above it and collects all their removals. For example "1.04" is below 1.11
            ' down to 1.05, losing SR exponential, SP, SR, FW, IO (AC) and WD, but not below 1.04,
            ' so RE, FR and SS stay.
            If strLanguage = "EN" Then
                prLogging(fnDT() & " - hardware FW ... < 1.11")
            End If
            If strLanguage = "CZ" Then
                prLogging(fnDT() & " - hardware FW ... < 1.11")
            End If
            If strLanguage = "EN" Then
                prLogging(fnDT() & " - software ... remove functions: SR (exponential)")
            End If
            If strLanguage = "CZ" Then
                prLogging(fnDT() & " - software ... odebrani funkci: SR (exponencialni)")
            End If
            blnFunctionEnable_SR_Exp = False
            ' Linear is forced as the checked option before both radio buttons are hidden, so an
            ' earlier exponential choice cannot stay selected behind controls the user can no
            ' longer reach.
            rbtnHardware_RampTime_Linear.Checked = True
            rbtnHardware_RampTime_Exponential.Checked = False
            rbtnHardware_RampTime_Linear.Visible = False
            rbtnHardware_RampTime_Exponential.Visible = False
        End If
        'FW <1.10
        If txtHardware_Firmware < "1.10" Then
            If strLanguage = "EN" Then
                prLogging(fnDT() & " - hardware FW ... < 1.10")
            End If
            If strLanguage = "CZ" Then
                prLogging(fnDT() & " - hardware FW ... < 1.10")
            End If
            If strLanguage = "EN" Then
                prLogging(fnDT() & " - software ... remove functions: SP, SR")
            End If
            If strLanguage = "CZ" Then
                prLogging(fnDT() & " - software ... odebrani funkci: SP, SR")
            End If
            blnFunctionEnable_SP = False
            blnFunctionEnable_SR = False
            ' prHardware_SpecialFunction sets the Visible property of these same period limit and
            ' ramp time controls from its own flag, so whichever of the two runs last decides what
            ' the user sees.
            numHardware_PeriodLimit.Visible = False
            numHardware_RampTime.Visible = False
            lblHardware_PeriodLimit.Visible = False
            lblHardware_RampTime.Visible = False
            lblHardware_PeriodLimit_Unit.Visible = False
            lblHardware_RampTime_Unit.Visible = False
        End If
        'FW <1.09
        If txtHardware_Firmware < "1.09" Then
            If strLanguage = "EN" Then
                prLogging(fnDT() & " - hardware FW ... < 1.09")
            End If
            If strLanguage = "CZ" Then
                prLogging(fnDT() & " - hardware FW ... < 1.09")
            End If
            If strLanguage = "EN" Then
                prLogging(fnDT() & " - software ... remove functions: ")
            End If
            If strLanguage = "CZ" Then
                prLogging(fnDT() & " - software ... odebrani funkci: ")
            End If
        End If
        'FW <1.08
        If txtHardware_Firmware < "1.08" Then
            If strLanguage = "EN" Then
                prLogging(fnDT() & " - hardware FW ... < 1.08")
            End If
            If strLanguage = "CZ" Then
                prLogging(fnDT() & " - hardware FW ... < 1.08")
            End If
            If strLanguage = "EN" Then
                prLogging(fnDT() & " - software ... remove functions: ")
            End If
            If strLanguage = "CZ" Then
                prLogging(fnDT() & " - software ... odebrani funkci: ")
            End If
        End If
        'FW <1.07
        If txtHardware_Firmware < "1.07" Then
            If strLanguage = "EN" Then
                prLogging(fnDT() & " - hardware FW ... < 1.07")
            End If
            If strLanguage = "CZ" Then
                prLogging(fnDT() & " - hardware FW ... < 1.07")
            End If
            ' prFirmware_ListView sets this button from the list selection and the port state
            ' without reading blnFunctionEnable_FW, so a later selection in the firmware list can
            ' enable it again.
            blnFunctionEnable_FW = False
            btnAdministration_Firmware.Enabled = False
            If strLanguage = "EN" Then
                prLogging(fnDT() & " - software ... remove functions: FW")
            End If
            If strLanguage = "CZ" Then
                prLogging(fnDT() & " - software ... odebrani funkci: FW")
            End If
        End If
        'FW <1.06
        If txtHardware_Firmware < "1.06" Then
            If strLanguage = "EN" Then
                prLogging(fnDT() & " - hardware FW ... < 1.06")
            End If
            If strLanguage = "CZ" Then
                prLogging(fnDT() & " - hardware FW ... < 1.06")
            End If
            blnFunctionEnable_FW = False
            btnAdministration_Firmware.Enabled = False
            If strLanguage = "EN" Then
                prLogging(fnDT() & " - software ... remove functions: FW")
            End If
            If strLanguage = "CZ" Then
                prLogging(fnDT() & " - software ... odebrani funkci: FW")
            End If
        End If
        'FW <1.05
        If txtHardware_Firmware < "1.05" Then
            If strLanguage = "EN" Then
                prLogging(fnDT() & " - hardware FW ... < 1.05")
            End If
            If strLanguage = "CZ" Then
                prLogging(fnDT() & " - hardware FW ... < 1.05")
            End If
            ' Only the flags and the current tab change here; the watchdog input itself is not
            ' touched, and its visibility is set by prHardware_SpecialFunction.
            blnFunctionEnable_IO_AC = False
            blnFunctionEnable_WD = False
            ' This removes the page from the TabControl; prSWFunction_Enable adds it back after
            ' the current DC page.
            frmMain.tabHardwareMode.TabPages.Remove(frmMain.tabHardwareMode_Current)
            If strLanguage = "EN" Then
                prLogging(fnDT() & " - software ... remove functions: IO (AC), WD")
            End If
            If strLanguage = "CZ" Then
                prLogging(fnDT() & " - software ... odebrani funkci: IO (AC), WD")
            End If
        End If
        'FW <1.04
        If txtHardware_Firmware < "1.04" Then
            If strLanguage = "EN" Then
                prLogging(fnDT() & " - hardware FW ... < 1.04")
            End If
            If strLanguage = "CZ" Then
                prLogging(fnDT() & " - hardware FW ... < 1.04")
            End If
            blnFunctionEnable_RE = False
            blnFunctionEnable_FR = False
            blnFunctionEnable_SS = False
            btnAdministration_FactoryReset.Enabled = False
            btnAdministration_SerialNumber.Enabled = False
            If strLanguage = "EN" Then
                prLogging(fnDT() & " - software ... remove functions: RE, FR, SS")
            End If
            If strLanguage = "CZ" Then
                prLogging(fnDT() & " - software ... odebrani funkci: RE, FR, SS")
            End If
        End If
        'FW <1.03
        If txtHardware_Firmware < "1.03" Then
            If strLanguage = "EN" Then
                prLogging(fnDT() & " - hardware FW ... < 1.03")
            End If
            If strLanguage = "CZ" Then
                prLogging(fnDT() & " - hardware FW ... < 1.03")
            End If
            ' Only flags change for RC, RU and RA; no control is hidden or disabled, so any gating
            ' of these functions depends on code that reads the flags.
            blnFunctionEnable_RC = False
            blnFunctionEnable_RU = False
            blnFunctionEnable_RA = False
            If strLanguage = "EN" Then
                prLogging(fnDT() & " - software ... remove functions: RC, RU, RA")
            End If
            If strLanguage = "CZ" Then
                prLogging(fnDT() & " - software ... odebrani funkci: RC, RU, RA")
            End If
        End If
        'FW <1.02
        If txtHardware_Firmware < "1.02" Then
            If strLanguage = "EN" Then
                prLogging(fnDT() & " - hardware FW ... < 1.02")
            End If
            If strLanguage = "CZ" Then
                prLogging(fnDT() & " - hardware FW ... < 1.02")
            End If
            blnFunctionEnable_SU = False
            If strLanguage = "EN" Then
                prLogging(fnDT() & " - software ... remove functions: SU")
            End If
            If strLanguage = "CZ" Then
                prLogging(fnDT() & " - software ... odebrani funkci: SU")
            End If
        End If
        'FW < 1.01
        If txtHardware_Firmware < "1.01" Then
            If strLanguage = "EN" Then
                prLogging(fnDT() & " - hardware FW ... < 1.01")
            End If
            If strLanguage = "CZ" Then
                prLogging(fnDT() & " - hardware FW ... < 1.01")
            End If
            blnFunctionEnable_CA = False
            btnAdministration_Calibration.Enabled = False
            btnAdministration_Calibration_Reset.Enabled = False
            If strLanguage = "EN" Then
                prLogging(fnDT() & " - software ... remove functions: CA")
            End If
            If strLanguage = "CZ" Then
                prLogging(fnDT() & " - software ... odebrani funkci: CA")
            End If
        End If
        'FW < 1.00
        If txtHardware_Firmware < "1.00" Then
            If strLanguage = "EN" Then
                prLogging(fnDT() & " - hardware FW ... < 1.00")
            End If
            If strLanguage = "CZ" Then
                prLogging(fnDT() & " - hardware FW ... < 1.00")
            End If
            ' A version below 1.00 has passed every earlier check as well, so at this point the
            ' feature set is at its smallest, with the hardware default-settings menu entry hidden
            ' too.
            blnFunctionEnable_EE = False
            frmMain.mnuMenu_Setting_DefaultSettingHW.Visible = False
            If strLanguage = "EN" Then
                prLogging(fnDT() & " - software ... remove functions: EE")
            End If
            If strLanguage = "CZ" Then
                prLogging(fnDT() & " - software ... odebrani funkci: EE")
            End If
        End If
        If strLanguage = "EN" Then
            prLogging(fnDT() & " - hardware FW ... checking functions - OK")
        End If
        If strLanguage = "CZ" Then
            prLogging(fnDT() & " - hardware FW ... kontrola funkci - OK")
        End If
    End Sub
    ''' <summary>
    ''' Shows or hides the administration menu and the firmware, watchdog, period limit and ramp
    ''' time controls together from one flag. Visible is set unconditionally, so a call with True
    ''' after prSWFunction_Disable shows the period limit, ramp time and ramp mode controls even
    ''' when the firmware version had hidden them.
    ''' </summary>
    Public Sub prHardware_SpecialFunction(ByVal bFunctionEnable As Boolean)
        frmMain.mnuMenu_Setting_Administration.Visible = bFunctionEnable
        btnHardware_Firmware.Visible = bFunctionEnable
        numHardware_WatchDog.Visible = bFunctionEnable
        numHardware_PeriodLimit.Visible = bFunctionEnable
        numHardware_RampTime.Visible = bFunctionEnable
        lblHardware_Watchdog.Visible = bFunctionEnable
        lblHardware_PeriodLimit.Visible = bFunctionEnable
        lblHardware_RampTime.Visible = bFunctionEnable
        lblHardware_WatchDog_Unit.Visible = bFunctionEnable
        lblHardware_PeriodLimit_Unit.Visible = bFunctionEnable
        lblHardware_RampTime_Unit.Visible = bFunctionEnable
        rbtnHardware_RampTime_Linear.Visible = bFunctionEnable
        rbtnHardware_RampTime_Exponential.Visible = bFunctionEnable
    End Sub
    ''' <summary>
    ''' Narrower variant that touches only the firmware button and leaves the other special controls
    ''' as they are.
    ''' </summary>
    Public Sub prHardware_SpecialFunction_User_Firmware(ByVal bFunctionEnable As Boolean)
        btnHardware_Firmware.Visible = bFunctionEnable
    End Sub
    ''' <summary>
    ''' Both ramp time group boxes on the speed mode page always share one visibility.
    ''' </summary>
    Public Sub prHardware_Speed_RampTime(ByVal blnFunctionEnable As Boolean)
        gboxHardwareMode_Speed_RampTime.Visible = blnFunctionEnable
        gboxHardwareMode_Speed_RampTime_Configuration.Visible = blnFunctionEnable
    End Sub

    ''' <summary>
    ''' Takes the file name from column 1 of the first selected row for prHardware_Firmware. The
    ''' button is enabled only when the COM port is open and column 4 reads strText_True. With no
    ''' selection or a closed port, the name is emptied and the button disabled, so a stale name is
    ''' never uploaded.
    ''' </summary>
    Public Sub prFirmware_ListView()
        If lstviewAdministration_Firmware.SelectedItems.Count <> 0 And blnCOMPortOpen = True Then
            strDownload_FileName = lstviewAdministration_Firmware.SelectedItems(0).SubItems(1).Text
            If lstviewAdministration_Firmware.SelectedItems(0).SubItems(4).Text = strText_True Then
                btnAdministration_Firmware.Enabled = True
            Else
                btnAdministration_Firmware.Enabled = False
            End If
        Else
            strDownload_FileName = ""
            btnAdministration_Firmware.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Runs the whole upload: it resolves and checks the file, asks for confirmation, announces the
    ''' byte count with an "FW &lt;size&gt;" command, streams the file over frmMain.COMPort and
    ''' judges the device's final reply.
    ''' </summary>
    Public Sub prHardware_Firmware()
        ' update firmware on hardware
        Try
            Dim strProgrammer_Message As String = ""
            Dim strFW_file_size As String
            Dim strFW_file_name As String
            Dim strSource As String

            strFW_file_name = strDownload_FileName
            'generate full path and file name with firmware
            'read from FW folder if user do not select go option for reading from another path
            If blnFirmwareFileManualSelection = True Then
                ' A manually chosen file is expected directly in strDownload_Folder; otherwise the
                ' file is taken from its Firmware subfolder.
                strSource = strDownload_Folder & "\" & strFW_file_name
            Else
                strSource = strDownload_Folder & "\" & "Firmware\" & strFW_file_name
            End If
            ' The length stays a string because it is used as text in the FW command and in the
            ' reply check, and goes through CInt only for the byte read and write. A missing file
            ' throws when Length is read, before the flag below is reset, and the outer Catch
            ' reports it.
            strFW_file_size = My.Computer.FileSystem.GetFileInfo(strSource).Length.ToString
            ' The flag is cleared once the path is built, so a manual selection applies to one
            ' upload attempt only, whatever the checks below decide.
            blnFirmwareFileManualSelection = False

            If strLanguage = "EN" Then
                prLogging(fnDT() & " - firmware - file ... " & strFW_file_name)
            End If
            If strLanguage = "CZ" Then
                prLogging(fnDT() & " - firmware - soubor ... " & strFW_file_name)
            End If

            'check file of the firmware
            If IsNumber(strFW_file_size) And strFW_file_size > "0" Then

                ' Reached only when the size passes the check above. The > test compares strings,
                ' so a zero-length file ("0") fails, while any non-empty file's length starts with
                ' a digit from 1 to 9 and compares greater than "0".
                If strLanguage = "EN" Then
                    strProgrammer_Message = "Are you sure to send new firmware to FG320 hardware?"
                End If
                If strLanguage = "CZ" Then
                    strProgrammer_Message = "Chcete poslat novy firmware do pristroje FG320?"
                End If
                ' On Yes the administration window is closed and prHardware_Firmware_Request runs
                ' before the transfer continues below. On No the method returns before any command
                ' is sent or the port buffers are touched.
                If MessageBox.Show(strProgrammer_Message, My.Settings.cnstApplicationName, MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.Yes Then
                    'close windows of administration
                    If strLanguage = "EN" Then
                        prLogging(fnDT() & " - data send - firmware")
                    End If
                    If strLanguage = "CZ" Then
                        prLogging(fnDT() & " - data poslat - firmware")
                    End If
                    frmAdministration.Close()

                    prHardware_Firmware_Request()
                Else
                    Exit Sub
                End If
            Else
                ' A failed size check shows only the file name part of strFW_file_name and ends
                ' without touching the port.
                If strLanguage = "EN" Then
                    strProgrammer_Message = "Firmware is not valid !!!" & vbNewLine & vbNewLine & "FW file: " & Path.GetFileName(strFW_file_name)
                End If
                If strLanguage = "CZ" Then
                    strProgrammer_Message = "Firmware neni platny !!!" & vbNewLine & vbNewLine & "FW soubor: " & Path.GetFileName(strFW_file_name)
                End If
                MessageBox.Show(strProgrammer_Message, My.Settings.cnstApplicationName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            'reading data from COM port - inicialize para variables
            Dim strBuffer As String
            Dim word_from_line_FW_size As String = ""
            Dim fb As BinaryReader
            Dim strFW_Version As String

            'clear COM port from old values
            frmMain.COMPort.DiscardInBuffer()
            ' Both port buffers are emptied before the FW command, so the ReadLine that follows
            ' sees the device's answer to this command rather than bytes left over from earlier
            ' traffic.
            frmMain.COMPort.DiscardOutBuffer()

            'read only size of file from file on COM port - for command request 
            strFW_Version = "FW " & strFW_file_size

            'send on COM port with string value for request
            prSendData(strFW_Version)

            'reading data from COM port - should be status about FW
            strBuffer = ""
            ' ReadLine blocks until a full line arrives or the port's ReadTimeout expires, which
            ' throws into the outer Catch. The cleaned first reply does not decide anything; the
            ' transfer goes ahead whatever it says.
            strBuffer = frmMain.COMPort.ReadLine
            'if status is different from FW that covert this status in clear text
            strBuffer = strBuffer.Replace("FG setting:", "").Trim

            ' File.Open with only a mode opens the file for reading and writing with no sharing,
            ' so it must be writable and not held open elsewhere; otherwise the exception goes to
            ' the outer Catch.
            fb = New BinaryReader(File.Open(strSource, FileMode.Open))
            Try
                ' The whole file goes out in one Write of exactly the announced length, so the
                ' device receives the byte count that the FW command declared. The Finally closes
                ' the reader even when the write throws.
                frmMain.COMPort.Write(fb.ReadBytes(CInt(strFW_file_size)), 0, CInt(strFW_file_size))
            Finally
                fb.Close()
            End Try

            'for waiting answer is there some errors
            Thread.Sleep(1000)

            If strLanguage = "EN" Then
                prLogging(fnDT() & " - data send to COM port - Firmware file BIN ... " & word_from_line_FW_size)
            End If
            If strLanguage = "CZ" Then
                prLogging(fnDT() & " - data poslana do COM portu - Soubor firmware BIN ... " & word_from_line_FW_size)
            End If

            'reading data from COM port - should be status about FW
            strBuffer = ""
            ' Two lines are read and only the second is kept, so the verdict rests on the second
            ' line the device sends after the data.
            strBuffer = frmMain.COMPort.ReadLine
            strBuffer = frmMain.COMPort.ReadLine
            'if status is different from FW that covert this status in clear text
            strBuffer = strBuffer.Replace("FG setting:", "").Trim

            'if not status about FW than Status firmware from hardware is not successful
            If strBuffer.EndsWith("FW") And strBuffer.StartsWith(strFW_file_size) Then
                ' Success needs the cleaned reply to begin with the announced size and end with
                ' FW. For a 24576-byte file the command was "FW 24576", and the reply "FG setting:
                ' 24576 FW" trims to "24576 FW" and passes; any other text gets the error dialog.
                If strLanguage = "EN" Then
                    strProgrammer_Message = "Firmware update for device FG320 finished succesfully."
                End If
                If strLanguage = "CZ" Then
                    strProgrammer_Message = "Aktualizace firmwaru pro zarizeni FG320 bylo uspesne dokonceno"
                End If
                MessageBox.Show(strProgrammer_Message, My.Settings.cnstApplicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                If strLanguage = "EN" Then
                    strProgrammer_Message = "Firmware update for device FG320 not finished succesfully."
                End If
                If strLanguage = "CZ" Then
                    strProgrammer_Message = "Aktualizace firmwaru pro zarizeni FG320 byla predcasne ukoncena chybou."
                End If
                MessageBox.Show(strProgrammer_Message, My.Settings.cnstApplicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            ' Any exception from the file, the dialogs or the port ends up here, including a
            ' ReadLine timeout. prError_Message receives the label prFirmware_Update together with
            ' the message and stack trace.
            prError_Information()
            prError_Message("modProcFunc - prFirmware_Update", ex.Message & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' The typed number is checked with fnCheckSerialNumber. Only after a confirmed Yes is it sent
    ''' as "SS &lt;number&gt;", for example "SS 24010001", and then
    ''' prHardware_Firmware_SerialNumber_Read and prHardware_Information run. There is no Try here,
    ''' so exceptions from these calls pass to the caller.
    ''' </summary>
    Public Sub prHardware_SerialNumber_Change()
        Dim strProgrammer_Message As String = ""
        Dim strSerialNumber As String = ""

        strSerialNumber = txtAdministration_SerialNumber.Text
        If fnCheckSerialNumber(strSerialNumber) = False Then
            If strLanguage = "EN" Then
                strProgrammer_Message = "Input new serial number for FG320 with format YYMMAAAA" & vbNewLine & "(YY - valid year, MM - valid month and AAAA - valid number)"
            End If
            If strLanguage = "CZ" Then
                strProgrammer_Message = "Zadejte nové sériové číslo pro FG320 ve formátu YYMMAAAA" & vbNewLine & "(YY - platný rok, MM - platný měsíc a AAAA - platné číslo)"
            End If

            ' A rejected number only shows the expected YYMMAAAA format; the text box keeps its
            ' content so the user can correct it.
            MessageBox.Show(strProgrammer_Message, My.Settings.cnstApplicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            If strLanguage = "EN" Then
                strProgrammer_Message = "Would you like to change serial number for FG320 - " & strSerialNumber & " ?"
            End If
            If strLanguage = "CZ" Then
                strProgrammer_Message = "Chcete změnit sériové číslo pro FG320 - " & strSerialNumber & " ?"
            End If
            If MessageBox.Show(strProgrammer_Message, My.Settings.cnstApplicationName, MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.Yes Then
                prSendData("SS " & strSerialNumber)
                prHardware_Firmware_SerialNumber_Read()

                ' The text box is cleared only on this confirmed path; declining leaves the
                ' entered number in place.
                prHardware_Information()

                'clear TextBox
                txtAdministration_SerialNumber.Text = ""

            End If
        End If
    End Sub

End Module
