' Manages the serial link to the signal generator and resets the numeric inputs on the form.
' prCOMPort_List fills the port combo box and preselects the port saved in
' My.Settings.cnstCOMPort. prCOMPort_Open configures and opens frmMain.COMPort, reads the device's
' details, and switches the UI into its connected state. prCOMPort_Close undoes that and calls
' prInputClear. The routines share module-level state (blnCOMPortOpen, iHardwareStatus, the
' txtHardware_* strings), and the saved port name is written only at the end of a successful open.
' Every status text and log line is chosen by strLanguage, with separate branches for "EN" and
' "CZ".
Imports System.IO.Ports
Imports Ionic.Zip
Imports System.Reflection

Partial Module modProcFunc

#Region "INPUT"

    ''' <summary>
    ''' Sets every NumericUpDown in the eight listed group boxes back to cnstTXTColor_Normal.
    ''' Refresh redraws the new colour at once. Each loop walks only the box's direct Controls
    ''' collection, so a NumericUpDown nested inside an inner panel is not reset. prCOMPort_Close
    ''' calls this after prInputDisable when the link is dropped.
    ''' </summary>
    Public Sub prInputClear()
        ' The TypeOf test skips labels and any other child control, so only numeric inputs are
        ' recoloured.
        For Each ctrl As Object In gboxCalculator.Controls
            If TypeOf ctrl Is NumericUpDown Then
                CType(ctrl, NumericUpDown).BackColor = cnstTXTColor_Normal
                CType(ctrl, NumericUpDown).Refresh()
            End If
        Next

        For Each ctrl As Object In gboxCalculatorSignalDC.Controls
            If TypeOf ctrl Is NumericUpDown Then
                CType(ctrl, NumericUpDown).BackColor = cnstTXTColor_Normal
                CType(ctrl, NumericUpDown).Refresh()
            End If
        Next

        For Each ctrl As Object In gboxCalculatorCurrentDC.Controls
            If TypeOf ctrl Is NumericUpDown Then
                CType(ctrl, NumericUpDown).BackColor = cnstTXTColor_Normal
                CType(ctrl, NumericUpDown).Refresh()
            End If
        Next

        For Each ctrl As Object In gboxHardwareMode_Signal.Controls
            If TypeOf ctrl Is NumericUpDown Then
                CType(ctrl, NumericUpDown).BackColor = cnstTXTColor_Normal
                CType(ctrl, NumericUpDown).Refresh()
            End If
        Next

        For Each ctrl As Object In gboxHardwareMode_SignalDC.Controls
            If TypeOf ctrl Is NumericUpDown Then
                CType(ctrl, NumericUpDown).BackColor = cnstTXTColor_Normal
                CType(ctrl, NumericUpDown).Refresh()
            End If
        Next

        For Each ctrl As Object In gboxHardwareMode_Speed.Controls
            If TypeOf ctrl Is NumericUpDown Then
                CType(ctrl, NumericUpDown).BackColor = cnstTXTColor_Normal
                CType(ctrl, NumericUpDown).Refresh()
            End If
        Next

        For Each ctrl As Object In gboxHardwareMode_CurrentDC.Controls
            If TypeOf ctrl Is NumericUpDown Then
                CType(ctrl, NumericUpDown).BackColor = cnstTXTColor_Normal
                CType(ctrl, NumericUpDown).Refresh()
            End If
        Next

        For Each ctrl As Object In gboxHardwareMode_Current.Controls
            If TypeOf ctrl Is NumericUpDown Then
                CType(ctrl, NumericUpDown).BackColor = cnstTXTColor_Normal
                CType(ctrl, NumericUpDown).Refresh()
            End If
        Next

    End Sub

#End Region

#Region "INPUT - COM port"

    ''' <summary>
    ''' Rebuilds the port list from the ports the system reports now. A port is preselected only if
    ''' its name equals the saved setting exactly. For example, with COM1 and COM3 present and COM3
    ''' saved, the list holds two items, COM3 is shown, and the status bar says it was last used. If
    ''' the saved port is absent, nothing is selected and btnCOMPort_Open keeps whatever enabled
    ''' state it had.
    ''' </summary>
    Public Sub prCOMPort_List()

        Try
            ' Cleared before the scan, so a match from an earlier scan cannot make a vanished port
            ' look present.
            blnCOMPortCheck = False
            cboxCOMPort.Items.Clear()
            ' BeginUpdate/EndUpdate suspend combo box redrawing while the items are added one by
            ' one.
            cboxCOMPort.BeginUpdate()

            For index As Integer = 0 To My.Computer.Ports.SerialPortNames.Count - 1
                cboxCOMPort.Items.Add(My.Computer.Ports.SerialPortNames.Item(index))
                If My.Computer.Ports.SerialPortNames.Item(index) = My.Settings.cnstCOMPort Then
                    blnCOMPortCheck = True
                End If
            Next

            cboxCOMPort.EndUpdate()

            If blnCOMPortCheck = True Then
                cboxCOMPort.Text = My.Settings.cnstCOMPort

                If strLanguage = "EN" Then
                    frmMain.sbarStatusInfo_Information.Text = "Last time used port - " & My.Settings.cnstCOMPort
                End If

                If strLanguage = "CZ" Then
                    frmMain.sbarStatusInfo_Information.Text = "Naposledy použitý port - " & My.Settings.cnstCOMPort
                End If

                btnCOMPort_Open.Enabled = True
            End If

        Catch ex As Exception
            ' A failure is reported through the shared error routines with the message and stack
            ' trace; no rethrow happens.
            prError_Information()
            prError_Message("frmMain - prCOMPort_List", ex.Message & ex.StackTrace)
        End Try

    End Sub

    ''' <summary>
    ''' Opens the port named in the combo box at 115200 baud, 8 data bits, no parity, one stop bit.
    ''' It then reads the device's serial number and firmware, plus the default function,
    ''' calibration and user function where supported. Each step is logged. An exception at any step
    ''' jumps to the Catch block, which treats the chosen port as having no generator on it.
    ''' </summary>
    Public Sub prCOMPort_Open()

        Try
            ' SerialPort does not allow PortName to change while the port is open, so a previous
            ' session is closed first.
            If frmMain.COMPort.IsOpen Then
                frmMain.COMPort.Close()
            End If

            txtHardwareMode = ""

            With frmMain.COMPort
                .PortName = cboxCOMPort.Text
                .BaudRate = 115200
                .Parity = Parity.None
                .DataBits = 8
                .StopBits = StopBits.One
            End With

            ' DTR and RTS are set before Open, so both lines are already asserted when the link
            ' comes up.
            frmMain.COMPort.DtrEnable = True
            frmMain.COMPort.RtsEnable = True
            frmMain.COMPort.Open()
            ' Status 1 marks the port as open but the device not yet read; it becomes 2 only after
            ' every read below has completed.
            iHardwareStatus = 1

            If strLanguage = "EN" Then
                prLogging(fnDT() & " " & "- hardware status ... " & iHardwareStatus)
            End If

            If strLanguage = "CZ" Then
                prLogging(fnDT() & " " & "- hardware status ... " & iHardwareStatus)
            End If

            ' Clears any bytes left in the buffers, so they cannot be mixed into the replies to
            ' the reads that follow.
            frmMain.COMPort.DiscardInBuffer()
            frmMain.COMPort.DiscardOutBuffer()

            ' Port selection, scanning and Open are locked while connected; prCOMPort_Close
            ' re-enables them.
            btnCOMPort_Open.Enabled = False
            btnCOMPort_Close.Enabled = True
            btnCOMPort_Scan.Enabled = False
            cboxCOMPort.Enabled = False

            frmMain.sbarStatusInfo_Information.Text = ""

            btnHardware_Firmware.Enabled = True
            btnAdministration_SerialNumber.Enabled = True
            btnAdministration_FactoryReset.Enabled = True
            btnAdministration_Calibration.Enabled = True
            btnAdministration_Calibration_Reset.Enabled = True
            btnAdministration_UserFunction.Enabled = True
            btnAdministration_Firmware.Enabled = True
            btnAdministration_Command.Enabled = True

            frmMain.mnuMenu_Setting_DefaultSettingHW.Enabled = True

            If strLanguage = "EN" Then
                frmMain.sbarStatusInfo_COMPort.Text = "Connected"
            End If

            If strLanguage = "CZ" Then
                frmMain.sbarStatusInfo_COMPort.Text = "Připojeno"
            End If

            If strLanguage = "EN" Then
                prLogging(fnDT() & " " & "- COM port (" & cboxCOMPort.Text & ") open")
            End If

            If strLanguage = "CZ" Then
                prLogging(fnDT() & " " & "- COM port (" & cboxCOMPort.Text & ") pripojen")
            End If

            If strLanguage = "EN" Then
                prLogging(fnDT() & " " & "- COM port setting (baudrate - " & frmMain.COMPort.BaudRate & ", parity - " & frmMain.COMPort.Parity & ", databits - " & frmMain.COMPort.DataBits & ", stopbits - " & frmMain.COMPort.StopBits & ")")
            End If

            If strLanguage = "CZ" Then
                prLogging(fnDT() & " " & "- COM port nastaveni (rychlost - " & frmMain.COMPort.BaudRate & ", parita - " & frmMain.COMPort.Parity & ", databity - " & frmMain.COMPort.DataBits & ", stopbity - " & frmMain.COMPort.StopBits & ")")
            End If

            ' The log line below prints txtHardware_SerialNumber and txtHardware_Firmware as they
            ' stand after this call, so this read has to come first.
            prHardware_Firmware_SerialNumber_Read()

            If strLanguage = "EN" Then
                prLogging(fnDT() & " " & "- hardware (FG320) - SN: " & txtHardware_SerialNumber & " ... FW: " & txtHardware_Firmware)
            End If

            If strLanguage = "CZ" Then
                prLogging(fnDT() & " " & "- hardware (FG320) - SN: " & txtHardware_SerialNumber & " ... FW: " & txtHardware_Firmware)
            End If

            ' The three optional reads below are gated by blnFunctionEnable_RE, _RC and _RA, which
            ' are tested only after these two calls have run.
            prSWFunction_Enable()
            prSWFunction_Disable()

            ' Preset to "-----" so the variable holds that placeholder whenever the read below is
            ' skipped.
            txtHardware_DefaultFunction = "-----"

            ' When the flag is False, no read is attempted; only a "not supported" line is logged.
            If blnFunctionEnable_RE = True Then
                prHardware_DefaultFunction_Read()

                If strLanguage = "EN" Then
                    prLogging(fnDT() & " " & "- default function - read")
                End If

                If strLanguage = "CZ" Then
                    prLogging(fnDT() & " " & "- defaultni funkce - nactena")
                End If

                If strLanguage = "EN" Then
                    prLogging(fnDT() & " " & "- hardware (FG320) - default function: " & txtHardware_DefaultFunction)
                End If

                If strLanguage = "CZ" Then
                    prLogging(fnDT() & " " & "- hardware (FG320) - defaultní funkce: " & txtHardware_DefaultFunction)
                End If

            Else
                If strLanguage = "EN" Then
                    prLogging(fnDT() & " " & "- default function - NOT read (function not supported)")
                End If

                If strLanguage = "CZ" Then
                    prLogging(fnDT() & " " & "- defaultni funkce - NENI nactena (funkce nepodporovana)")
                End If

            End If

            ' Same pattern as the default function: placeholder first, then a read only when
            ' blnFunctionEnable_RC is True.
            txtHardware_Calibration = "-----"

            If blnFunctionEnable_RC = True Then
                prHardware_Calibration_Read()

                If strLanguage = "EN" Then
                    prLogging(fnDT() & " " & "- calibration - read")
                End If

                If strLanguage = "CZ" Then
                    prLogging(fnDT() & " " & "- kalibrace - nactena")
                End If

                If strLanguage = "EN" Then
                    prLogging(fnDT() & " " & "- hardware (FG320) - calibration: " & txtHardware_Calibration)
                End If

                If strLanguage = "CZ" Then
                    prLogging(fnDT() & " " & "- hardware (FG320) - kalibrace: " & txtHardware_Calibration)
                End If

            Else
                If strLanguage = "EN" Then
                    prLogging(fnDT() & " " & "- calibration - NOT read (function not supported)")
                End If

                If strLanguage = "CZ" Then
                    prLogging(fnDT() & " " & "- kalibrace - NENI nactena (funkce nepodporovana)")
                End If
            End If

            ' Same pattern again, gated by blnFunctionEnable_RA.
            txtHardware_UserFunction = "-----"

            If blnFunctionEnable_RA = True Then
                prHardware_UserFunction_Read()

                If strLanguage = "EN" Then
                    prLogging(fnDT() & " " & "- user function - read")
                End If

                If strLanguage = "CZ" Then
                    prLogging(fnDT() & " " & "- uzivatelska funkce - nactena")
                End If

                If strLanguage = "EN" Then
                    prLogging(fnDT() & " " & "- hardware (FG320) - user function: " & txtHardware_UserFunction)
                End If

                If strLanguage = "CZ" Then
                    prLogging(fnDT() & " " & "- hardware (FG320) - uzivatelska funkce: " & txtHardware_UserFunction)
                End If

            Else
                If strLanguage = "EN" Then
                    prLogging(fnDT() & " " & "- user function - NOT read (function not supported)")
                End If

                If strLanguage = "CZ" Then
                    prLogging(fnDT() & " " & "- uzivatelska funkce - NENI nactena (funkce nepodporovana)")
                End If
            End If

            ' Saved only here, after every read has succeeded. A port that throws during setup
            ' never becomes the one prCOMPort_List preselects next time.
            My.Settings.cnstCOMPort = cboxCOMPort.Text

            ' Status 2 together with blnCOMPortOpen = True marks the session as fully set up;
            ' prInput_COMPort receives that flag.
            iHardwareStatus = 2
            blnCOMPortOpen = True
            prInput_COMPort(blnCOMPortOpen)

            ' The communication indicator turns active only on this success path; the Catch block
            ' and close routine set it back to waiting.
            lblCommunication.BackColor = cnstCommunicationColor_Active

            frmMain.pboxHardwareMode.Show()

            prHardware_Information()

            If strLanguage = "EN" Then
                prLogging(fnDT() & " " & "- hardware status ... " & iHardwareStatus)
            End If

            If strLanguage = "CZ" Then
                prLogging(fnDT() & " " & "- hardware status ... " & iHardwareStatus)
            End If

        Catch ex As Exception
            ' Any exception in the open sequence ends here: an Open failure, a timeout, or an
            ' error raised inside one of the reads. The UI is returned to a disconnected look and
            ' the port is closed if it got open.
            prError_Information()
            prError_Message("frmMain - btnCOMPortOpen_Click", ex.Message & ex.StackTrace)

            lblCommunication.BackColor = cnstCommunicationColor_Waiting

            If strLanguage = "EN" Then
                frmMain.sbarStatusInfo_COMPort.Text = "Disconnected"
            End If

            If strLanguage = "CZ" Then
                frmMain.sbarStatusInfo_COMPort.Text = "Odpojeno"
            End If

            If strLanguage = "EN" Then
                ' The status bar reports the port named in COMPort.PortName, which was already set
                ' from the combo box before the failure.
                frmMain.sbarStatusInfo_Information.Text = frmMain.COMPort.PortName & " disconnected - no FG on this COM port."
            End If

            If strLanguage = "CZ" Then
                frmMain.sbarStatusInfo_Information.Text = frmMain.COMPort.PortName & " odpojen - žádný FG na tomto COM portu."
            End If

            If strLanguage = "EN" Then
                prLogging(fnDT() & " " & "- no generator on this COM port (" & frmMain.COMPort.PortName & ")")
            End If

            If strLanguage = "CZ" Then
                prLogging(fnDT() & " " & "- zadny generator na tomto COM portu (" & frmMain.COMPort.PortName & ")")
            End If

            If strLanguage = "EN" Then
                prLogging(fnDT() & " " & "- COM port (" & cboxCOMPort.Text & ") close")
            End If

            If strLanguage = "CZ" Then
                prLogging(fnDT() & " " & "- COM port (" & cboxCOMPort.Text & ") uzavren")
            End If

            ' Closed only if Open had succeeded before the exception, since closing a port that is
            ' not open is skipped.
            If frmMain.COMPort.IsOpen Then frmMain.COMPort.Close()
            ' The failing port is removed from the list and Open is disabled, so it cannot be
            ' picked again until the next scan. For example, choosing COM5 with nothing attached
            ' leaves COM5 out of the list.
            cboxCOMPort.Items.Remove(cboxCOMPort.Text)
            btnCOMPort_Open.Enabled = False

            ' Keeps blnCOMPortOpen False so the rest of the program treats the link as down.
            blnCOMPortOpen = False
        End Try

    End Sub

    ''' <summary>
    ''' Tears down the session in the reverse order of prCOMPort_Open. It flushes and closes the
    ''' port, disposes it, resets the inputs, restores the button states, and clears the stored
    ''' device strings and their labels. It ends by logging hardware status 0.
    ''' </summary>
    Public Sub prCOMPort_Close()

        Try
            ' Buffers are discarded only while the port is open, because they can only be accessed
            ' on an open port.
            If frmMain.COMPort.IsOpen = True Then
                frmMain.COMPort.DiscardInBuffer()
                frmMain.COMPort.DiscardOutBuffer()
                frmMain.COMPort.Close()
            End If

            ' Resetting this flag means the next successful open is handled as a first connection
            ' again.
            blnHardware_FirstConnection = False

            ' Dispose runs whether or not the port was open at the time.
            frmMain.COMPort.Dispose()
            frmMain.pboxHardwareMode.Hide()

            ' Inputs are disabled before their colours are reset by prInputClear.
            prInputDisable()
            prInputClear()

            blnCOMPortOpen = False
            ' The same routine the open path calls with True, now called with False.
            prInput_COMPort(blnCOMPortOpen)

            lblCommunication.BackColor = cnstCommunicationColor_Waiting

            ' Re-enables port selection and scanning, and disables the device and administration
            ' actions that need a live link.
            btnCOMPort_Open.Enabled = True
            btnCOMPort_Close.Enabled = False
            btnCOMPort_Scan.Enabled = True
            cboxCOMPort.Enabled = True

            btnHardware_Firmware.Enabled = False
            btnAdministration_SerialNumber.Enabled = False
            btnAdministration_FactoryReset.Enabled = False
            btnAdministration_Calibration.Enabled = False
            btnAdministration_Calibration_Reset.Enabled = False
            btnAdministration_UserFunction.Enabled = False
            btnAdministration_Firmware.Enabled = False
            btnAdministration_Command.Enabled = False

            If strLanguage = "EN" Then
                frmMain.sbarStatusInfo_COMPort.Text = "Disconnected"
            End If

            If strLanguage = "CZ" Then
                frmMain.sbarStatusInfo_COMPort.Text = "Odpojeno"
            End If

            ' Status 0 marks no hardware; the stored serial number, firmware, default function and
            ' calibration strings are emptied to match.
            iHardwareStatus = 0
            txtHardware_SerialNumber = ""
            txtHardware_Firmware = ""
            txtHardware_DefaultFunction = ""
            txtHardware_Calibration = ""

            lblHardware_SerialNumber_Value.Text = ""
            lblHardware_Firmware_Value.Text = ""
            lblHardware_Calibration_Value.Text = ""
            lblHardware_UserFunction_Value.Text = ""
            lblHardware_DefaultFunction_Value.Text = ""
            lblAdministration_SerialNumber_Value.Text = ""
            lblAdministration_Firmware_Value.Text = ""

            ' The tooltips on the calibration and default function labels are cleared along with
            ' their text.
            frmMain.ToolTip.SetToolTip(lblHardware_Calibration_Value, "")
            frmMain.ToolTip.SetToolTip(lblHardware_DefaultFunction_Value, "")

            frmMain.sbarStatusInfo_SerialNumber.Text = ""
            frmMain.sbarStatusInfo_Firmware.Text = ""
            frmMain.sbarStatusInfo_Information.Text = ""

            If strLanguage = "EN" Then
                prLogging(fnDT() & " " & "- hardware status ... " & iHardwareStatus)
            End If

            If strLanguage = "CZ" Then
                prLogging(fnDT() & " " & "- hardware status ... " & iHardwareStatus)
            End If

            If strLanguage = "EN" Then
                prLogging(fnDT() & " " & "- COM port (" & cboxCOMPort.Text & ") close")
            End If

            If strLanguage = "CZ" Then
                prLogging(fnDT() & " " & "- COM port (" & cboxCOMPort.Text & ") uzavren")
            End If

        Catch ex As Exception
            ' If the teardown itself throws, only the indicator colour is reset and the close is
            ' logged; the remaining steps after the failing one do not run.
            prError_Information()
            prError_Message("frmMain - btnCOMPortClose_Click", ex.Message & ex.StackTrace)
            lblCommunication.BackColor = cnstCommunicationColor_Waiting

            If strLanguage = "EN" Then
                prLogging(fnDT() & " " & "- COM port (" & cboxCOMPort.Text & ") close")
            End If

            If strLanguage = "CZ" Then
                prLogging(fnDT() & " " & "- COM port (" & cboxCOMPort.Text & ") uzavren")
            End If
        End Try

    End Sub

#End Region

End Module
