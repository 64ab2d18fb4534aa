Imports System.Text
Imports System.Runtime.InteropServices.Marshal
Imports System.IO.Ports
Imports System.Threading.CancellationTokenSource
Imports System.Runtime.CompilerServices
Imports WinSCP
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports Ionic.Zip
Imports Ionic.Crc

Partial Module modProcFunc
    ''' <summary>
    ''' Sends "FW" followed by sFirmwareSize and waits for one acknowledgement line, which is left
    ''' in strDataReceive for the caller.
    ''' </summary>
    Public Sub prHardware_Firmware_Request()
        ' Clearing both buffers first keeps leftover bytes from an earlier exchange from being
        ' read by ReadLine below as this command's acknowledgement.
        frmMain.COMPort.DiscardInBuffer()
        frmMain.COMPort.DiscardOutBuffer()

        ' The size is concatenated after one space, so if sFirmwareSize holds 12345 the device
        ' receives "FW 12345".
        Call prSendData("FW " & sFirmwareSize)

        ' SerialPort.ReadLine blocks until the port's NewLine sequence arrives or ReadTimeout
        ' elapses, in which case it throws TimeoutException, and this method does not catch it.
        strDataReceive = frmMain.COMPort.ReadLine() 'ACK
        ' Replace removes the "FG setting:" prefix wherever it appears in the line. Trim then
        ' removes the surrounding spaces and any carriage return left when the device ends lines
        ' with CR LF but NewLine is only LF.
        strDataReceive = strDataReceive.Replace("FG setting:", "").Trim()

        ' Clearing again after the single line is read drops any further output, so the next
        ' exchange starts from an empty buffer.
        frmMain.COMPort.DiscardInBuffer()
        frmMain.COMPort.DiscardOutBuffer()
    End Sub

    ''' <summary>
    ''' Sends "EE", the same text that the "DEFAULT FUNCTION - WRITE" template fills in, and waits
    ''' for one acknowledgement line, using the same buffer-clearing order as the firmware request.
    ''' </summary>
    Public Sub prHardware_DefaultFunction()
        frmMain.COMPort.DiscardInBuffer()
        frmMain.COMPort.DiscardOutBuffer()

        ' Only one reply line is read. Anything else the device sends for "EE" is thrown away by
        ' the discard that follows.
        Call prSendData("EE")

        strDataReceive = frmMain.COMPort.ReadLine() 'ACK
        strDataReceive = strDataReceive.Replace("FG setting:", "").Trim()

        frmMain.COMPort.DiscardInBuffer()
        frmMain.COMPort.DiscardOutBuffer()
    End Sub

    ''' <summary>
    ''' Maps the selected combo box text to an editable command template. Nothing is sent here;
    ''' prHardware_Command transmits the box contents later, so the user can change the numbers
    ''' first.
    ''' </summary>
    Public Sub prHardware_Command_Select()
        ' Clearing the response label keeps the previous command's reply from appearing next to
        ' the new template.
        lblAdministration_Command_Response.Text = ""

        ' Matching uses the exact combo text. Text that matches no Case leaves
        ' txtAdministration_Command as it was.
        Select Case cboxAdministration_Command.Text
            ' The "..." entry empties the box instead of offering a template.
            Case "..."
                txtAdministration_Command.Text = ""

            Case "HARDWARE - INFO"
                txtAdministration_Command.Text = "??"

            Case "MODE SIGNAL - OFF"
                txtAdministration_Command.Text = "OF 1000 10000 -1000 45 25 1 40 -40"

            Case "MODE SIGNAL - SINE"
                txtAdministration_Command.Text = "SI 1000 10000 -1000 45 25 1 40 -40"

            Case "MODE SIGNAL - SQUARE"
                txtAdministration_Command.Text = "SQ 1000 10000 -1000 45 25 1 40 -40"

            Case "MODE SIGNAL - TRIANGLE"
                txtAdministration_Command.Text = "TR 1000 10000 -1000 45 25 1 40 -40"

            Case "MODE SIGNAL - SAW"
                txtAdministration_Command.Text = "SA 1000 10000 -1000 45 25 1 40 -40"

            Case "MODE SIGNAL - USER FUNCTION"
                txtAdministration_Command.Text = "US 1000 10000 -1000 45 25 1 40 -40"

            ' DC signal mode reuses the "OF" command with eight numeric fields, like the other
            ' signal templates, but with different values.
            Case "MODE SIGNAL DC"
                txtAdministration_Command.Text = "OF 1 0 -1000 0 0 0 0 0"

            Case "MODE SPEED"
                txtAdministration_Command.Text = "SD 1000"

            Case "MODE CURRENT DC"
                txtAdministration_Command.Text = "IO 0 0 1200"

            ' This entry and "MODE CURRENT DC" fill in the same "IO 0 0 1200" text, so the two
            ' selections send identical commands.
            Case "MODE CURRENT - ONLY DC"
                txtAdministration_Command.Text = "IO 0 0 1200"

            Case "MODE CURRENT - AC and DC"
                txtAdministration_Command.Text = "IO 1000 10000 -1000 0 0 0 0 0 2"

            Case "MODE CURRENT - AC and DC with KP passive"
                txtAdministration_Command.Text = "IO 1000 10000 -1000 45 25 1 0 0 2"

            Case "MODE CURRENT - AC and DC with KP active"
                txtAdministration_Command.Text = "IO 1000 10000 -1000 45 25 1 40 -40 2"

            Case "DEFAULT FUNCTION - READ"
                txtAdministration_Command.Text = "RE"

            Case "DEFAULT FUNCTION - WRITE"
                txtAdministration_Command.Text = "EE"

            Case "CALIBRATION - READ"
                txtAdministration_Command.Text = "RC"

            Case "CALIBRATION - WRITE"
                txtAdministration_Command.Text = "CA 1.000000 0 1.000000 0 1.000000 0 1.000000 0"

            Case "USER FUNCTION - READ - ASCII"
                txtAdministration_Command.Text = "RA"

            Case "USER FUNCTION - READ - BIN"
                txtAdministration_Command.Text = "RU"

            Case "USER FUNCTION - WRITE"
                ' A row of dashes is written here instead of a command with parameters; the same
                ' placeholder is used for "HARDWARE - FIRMWARE".
                txtAdministration_Command.Text = "-----"

            Case "HARDWARE - WATCHDOG"
                txtAdministration_Command.Text = "WD 10000"

            Case "HARDWARE - PERIOD LIMIT"
                txtAdministration_Command.Text = "SP 10000"

            Case "HARDWARE - RAMP TIME - LINEAR"
                txtAdministration_Command.Text = "SR 10000 0"

            Case "HARDWARE - RAMP TIME - EXPONENTIAL"
                txtAdministration_Command.Text = "SR 10000 1"

            Case "HARDWARE - FIRMWARE"
                txtAdministration_Command.Text = "-----"


            Case "HARDWARE - SERIAL NUMBER"
                txtAdministration_Command.Text = "SS 24010001"

            Case "HARDWARE - FACTORY RESET"
                txtAdministration_Command.Text = "FR"

        End Select
    End Sub

    ''' <summary>
    ''' Sends the text currently in txtAdministration_Command as a raw command and shows the
    ''' device's reply. The reply is also left in strDataReceive.
    ''' </summary>
    Public Sub prHardware_Command()

        frmMain.COMPort.DiscardInBuffer()
        frmMain.COMPort.DiscardOutBuffer()

        ' The box contents go out unchanged, including any edits the user made after
        ' prHardware_Command_Select filled in the template.
        Call prSendData(txtAdministration_Command.Text)

        ' Like the other exchanges, this is a blocking read governed by the port's ReadTimeout.
        strDataReceive = frmMain.COMPort.ReadLine()
        strDataReceive = strDataReceive.Replace("FG setting:", "").Trim()

        ' A first reply that begins with "0 " and ends with " 0" is replaced by the next line from
        ' the port. For example, "0 1000 0" or even "0 0" causes a second ReadLine, and only that
        ' second line is shown. Both tests run because And does not short-circuit, which is
        ' harmless here since both are plain string checks.
        If strDataReceive.StartsWith("0 ") And strDataReceive.EndsWith(" 0") Then
            strDataReceive = frmMain.COMPort.ReadLine()
            strDataReceive = strDataReceive.Replace("FG setting:", "").Trim()
        End If

        ' The label gets the cleaned line from whichever read ran last.
        lblAdministration_Command_Response.Text = strDataReceive

        ' Any further reply lines are discarded so they cannot be mistaken for the answer to the
        ' next command.
        frmMain.COMPort.DiscardInBuffer()
        frmMain.COMPort.DiscardOutBuffer()
    End Sub

    ''' <summary>
    ''' Writes the stored generator settings into the lblSignal_* labels. txtHardwareMode chooses
    ''' between the signal values (mV/V units) and the current values (mA units), and the stored
    ''' shape chooses which labels get numbers and which are blanked.
    ''' </summary>
    Public Sub prShowSignalInfo()
        ' Only "SIGNAL" and "CURRENT" are handled. Any other mode leaves every label as it was.
        Select Case txtHardwareMode
            Case "SIGNAL"
                lblSignal_AmplitudeOP_Unit.Text = "mV"
                lblSignal_AmplitudePP_Unit.Text = "mV"
                lblSignal_AmplitudeRMS_Unit.Text = "mV"

                lblSignal_DCOffset_Unit.Text = "V"

                ' The shape is compared with the My.Settings shape constants. A shape that matches
                ' none of them updates only the unit labels above, and the value labels keep their
                ' earlier text.
                Select Case genSignalSignalShape
                    Case My.Settings.cnstSignalShape_Sine
                        lblSignal_SignalShape_Value.Text = genSignalSignalShape
                        lblSignal_Frequency_Value.Text = genSignalFrequency.ToString
                        lblSignal_AmplitudeOP_Value.Text = genSignalAmplitude.ToString
                        ' Peak-to-peak is shown as twice the stored peak amplitude, so an
                        ' amplitude of 1000 is shown as 2000.
                        lblSignal_AmplitudePP_Value.Text = (genSignalAmplitude * 2).ToString
                        ' The RMS value uses the sine factor 0.707, rounded to
                        ' cnstSignalAmplitude_DecimalPlaces. For example, an amplitude of 1000
                        ' gives 707. The RMS label is left blank for every shape other than sine.
                        lblSignal_AmplitudeRMS_Value.Text = Math.Round(genSignalAmplitude * 0.707F, My.Settings.cnstSignalAmplitude_DecimalPlaces).ToString
                        lblSignal_DCOffset_Value.Text = genSignalDCoffset.ToString
                        lblSignal_KeyAngle_Value.Text = genSignalKeyAngle.ToString
                        lblSignal_KeyPulseLength_Value.Text = genSignalKeyPulseLength.ToString
                        lblSignal_KeyLevelHigh_Value.Text = genSignalKeyLevelHigh.ToString
                        lblSignal_KeyLevelLow_Value.Text = genSignalKeyLevelLow.ToString

                    ' Square, triangle and saw fill the same labels as sine, except that the RMS
                    ' label is left empty.
                    Case My.Settings.cnstSignalShape_Square
                        lblSignal_SignalShape_Value.Text = genSignalSignalShape
                        lblSignal_Frequency_Value.Text = genSignalFrequency.ToString
                        lblSignal_AmplitudeOP_Value.Text = genSignalAmplitude.ToString
                        lblSignal_AmplitudePP_Value.Text = (genSignalAmplitude * 2).ToString
                        lblSignal_AmplitudeRMS_Value.Text = ""
                        lblSignal_DCOffset_Value.Text = genSignalDCoffset.ToString
                        lblSignal_KeyAngle_Value.Text = genSignalKeyAngle.ToString
                        lblSignal_KeyPulseLength_Value.Text = genSignalKeyPulseLength.ToString
                        lblSignal_KeyLevelHigh_Value.Text = genSignalKeyLevelHigh.ToString
                        lblSignal_KeyLevelLow_Value.Text = genSignalKeyLevelLow.ToString

                    Case My.Settings.cnstSignalShape_Triangle
                        lblSignal_SignalShape_Value.Text = genSignalSignalShape
                        lblSignal_Frequency_Value.Text = genSignalFrequency.ToString
                        lblSignal_AmplitudeOP_Value.Text = genSignalAmplitude.ToString
                        lblSignal_AmplitudePP_Value.Text = (genSignalAmplitude * 2).ToString
                        lblSignal_AmplitudeRMS_Value.Text = ""
                        lblSignal_DCOffset_Value.Text = genSignalDCoffset.ToString
                        lblSignal_KeyAngle_Value.Text = genSignalKeyAngle.ToString
                        lblSignal_KeyPulseLength_Value.Text = genSignalKeyPulseLength.ToString
                        lblSignal_KeyLevelHigh_Value.Text = genSignalKeyLevelHigh.ToString
                        lblSignal_KeyLevelLow_Value.Text = genSignalKeyLevelLow.ToString

                    Case My.Settings.cnstSignalShape_Saw
                        lblSignal_SignalShape_Value.Text = genSignalSignalShape
                        lblSignal_Frequency_Value.Text = genSignalFrequency.ToString
                        lblSignal_AmplitudeOP_Value.Text = genSignalAmplitude.ToString
                        lblSignal_AmplitudePP_Value.Text = (genSignalAmplitude * 2).ToString
                        lblSignal_AmplitudeRMS_Value.Text = ""
                        lblSignal_DCOffset_Value.Text = genSignalDCoffset.ToString
                        lblSignal_KeyAngle_Value.Text = genSignalKeyAngle.ToString
                        lblSignal_KeyPulseLength_Value.Text = genSignalKeyPulseLength.ToString
                        lblSignal_KeyLevelHigh_Value.Text = genSignalKeyLevelHigh.ToString
                        lblSignal_KeyLevelLow_Value.Text = genSignalKeyLevelLow.ToString

                    ' In signal mode, "off" blanks the frequency and all three amplitude labels
                    ' but still shows the DC offset and key values.
                    Case My.Settings.cnstSignalShape_Off
                        lblSignal_SignalShape_Value.Text = genSignalSignalShape
                        lblSignal_Frequency_Value.Text = ""
                        lblSignal_AmplitudeOP_Value.Text = ""
                        lblSignal_AmplitudePP_Value.Text = ""
                        lblSignal_AmplitudeRMS_Value.Text = ""
                        lblSignal_DCOffset_Value.Text = genSignalDCoffset.ToString
                        lblSignal_KeyAngle_Value.Text = genSignalKeyAngle.ToString
                        lblSignal_KeyPulseLength_Value.Text = genSignalKeyPulseLength.ToString
                        lblSignal_KeyLevelHigh_Value.Text = genSignalKeyLevelHigh.ToString
                        lblSignal_KeyLevelLow_Value.Text = genSignalKeyLevelLow.ToString

                    ' Only the user-defined shape writes lblSignal_Name, using
                    ' txtHardware_UserFunction. The other shapes leave that label unchanged.
                    Case My.Settings.cnstSignalShape_UserSignal
                        lblSignal_Name.Text = txtHardware_UserFunction
                        lblSignal_SignalShape_Value.Text = genSignalSignalShape
                        lblSignal_Frequency_Value.Text = genSignalFrequency.ToString
                        lblSignal_AmplitudeOP_Value.Text = genSignalAmplitude.ToString
                        lblSignal_AmplitudePP_Value.Text = (genSignalAmplitude * 2).ToString
                        lblSignal_AmplitudeRMS_Value.Text = ""
                        lblSignal_DCOffset_Value.Text = genSignalDCoffset.ToString
                        lblSignal_KeyAngle_Value.Text = genSignalKeyAngle.ToString
                        lblSignal_KeyPulseLength_Value.Text = genSignalKeyPulseLength.ToString
                        lblSignal_KeyLevelHigh_Value.Text = genSignalKeyLevelHigh.ToString
                        lblSignal_KeyLevelLow_Value.Text = genSignalKeyLevelLow.ToString

                End Select

            ' Current mode switches all four unit labels to mA, including the DC offset unit,
            ' which is V in signal mode.
            Case "CURRENT"
                lblSignal_AmplitudeOP_Unit.Text = "mA"
                lblSignal_AmplitudePP_Unit.Text = "mA"
                lblSignal_AmplitudeRMS_Unit.Text = "mA"

                lblSignal_DCOffset_Unit.Text = "mA"

                Select Case genCurrentSignalShape
                    Case My.Settings.cnstSignalShape_Sine
                        lblSignal_SignalShape_Value.Text = genCurrentSignalShape
                        lblSignal_Frequency_Value.Text = genCurrentFrequency.ToString
                        lblSignal_AmplitudeOP_Value.Text = genCurrentAmplitude.ToString
                        lblSignal_AmplitudePP_Value.Text = (genCurrentAmplitude * 2).ToString
                        ' Same 0.707 factor as in signal mode, but rounded to
                        ' cnstCurrentAmplitude_DecimalPlaces.
                        lblSignal_AmplitudeRMS_Value.Text = Math.Round(genCurrentAmplitude * 0.707F, My.Settings.cnstCurrentAmplitude_DecimalPlaces).ToString
                        lblSignal_DCOffset_Value.Text = genCurrentDCoffset.ToString
                        lblSignal_KeyAngle_Value.Text = genCurrentKeyAngle.ToString
                        lblSignal_KeyPulseLength_Value.Text = genCurrentKeyPulseLength.ToString
                        lblSignal_KeyLevelHigh_Value.Text = genCurrentKeyLevelHigh.ToString
                        lblSignal_KeyLevelLow_Value.Text = genCurrentKeyLevelLow.ToString

                    Case My.Settings.cnstSignalShape_Square
                        lblSignal_SignalShape_Value.Text = genCurrentSignalShape
                        lblSignal_Frequency_Value.Text = genCurrentFrequency.ToString
                        lblSignal_AmplitudeOP_Value.Text = genCurrentAmplitude.ToString
                        lblSignal_AmplitudePP_Value.Text = (genCurrentAmplitude * 2).ToString
                        lblSignal_AmplitudeRMS_Value.Text = ""
                        lblSignal_DCOffset_Value.Text = genCurrentDCoffset.ToString
                        lblSignal_KeyAngle_Value.Text = genCurrentKeyAngle.ToString
                        lblSignal_KeyPulseLength_Value.Text = genCurrentKeyPulseLength.ToString
                        lblSignal_KeyLevelHigh_Value.Text = genCurrentKeyLevelHigh.ToString
                        lblSignal_KeyLevelLow_Value.Text = genCurrentKeyLevelLow.ToString

                    Case My.Settings.cnstSignalShape_Triangle
                        lblSignal_SignalShape_Value.Text = genCurrentSignalShape
                        lblSignal_Frequency_Value.Text = genCurrentFrequency.ToString
                        lblSignal_AmplitudeOP_Value.Text = genCurrentAmplitude.ToString
                        lblSignal_AmplitudePP_Value.Text = (genCurrentAmplitude * 2).ToString
                        lblSignal_AmplitudeRMS_Value.Text = ""
                        lblSignal_DCOffset_Value.Text = genCurrentDCoffset.ToString
                        lblSignal_KeyAngle_Value.Text = genCurrentKeyAngle.ToString
                        lblSignal_KeyPulseLength_Value.Text = genCurrentKeyPulseLength.ToString
                        lblSignal_KeyLevelHigh_Value.Text = genCurrentKeyLevelHigh.ToString
                        lblSignal_KeyLevelLow_Value.Text = genCurrentKeyLevelLow.ToString

                    Case My.Settings.cnstSignalShape_Saw
                        lblSignal_SignalShape_Value.Text = genCurrentSignalShape
                        lblSignal_Frequency_Value.Text = genCurrentFrequency.ToString
                        lblSignal_AmplitudeOP_Value.Text = genCurrentAmplitude.ToString
                        lblSignal_AmplitudePP_Value.Text = (genCurrentAmplitude * 2).ToString
                        lblSignal_AmplitudeRMS_Value.Text = ""
                        lblSignal_DCOffset_Value.Text = genCurrentDCoffset.ToString
                        lblSignal_KeyAngle_Value.Text = genCurrentKeyAngle.ToString
                        lblSignal_KeyPulseLength_Value.Text = genCurrentKeyPulseLength.ToString
                        lblSignal_KeyLevelHigh_Value.Text = genCurrentKeyLevelHigh.ToString
                        lblSignal_KeyLevelLow_Value.Text = genCurrentKeyLevelLow.ToString

                    ' Unlike the "off" case in signal mode, this branch still shows
                    ' genCurrentFrequency and blanks only the amplitude labels.
                    Case My.Settings.cnstSignalShape_Off
                        lblSignal_SignalShape_Value.Text = genCurrentSignalShape
                        lblSignal_Frequency_Value.Text = genCurrentFrequency.ToString
                        lblSignal_AmplitudeOP_Value.Text = ""
                        lblSignal_AmplitudePP_Value.Text = ""
                        lblSignal_AmplitudeRMS_Value.Text = ""
                        lblSignal_DCOffset_Value.Text = genCurrentDCoffset.ToString
                        lblSignal_KeyAngle_Value.Text = genCurrentKeyAngle.ToString
                        lblSignal_KeyPulseLength_Value.Text = genCurrentKeyPulseLength.ToString
                        lblSignal_KeyLevelHigh_Value.Text = genCurrentKeyLevelHigh.ToString
                        lblSignal_KeyLevelLow_Value.Text = genCurrentKeyLevelLow.ToString

                    Case My.Settings.cnstSignalShape_UserSignal
                        lblSignal_Name.Text = txtHardware_UserFunction
                        lblSignal_SignalShape_Value.Text = genCurrentSignalShape
                        lblSignal_Frequency_Value.Text = genCurrentFrequency.ToString
                        lblSignal_AmplitudeOP_Value.Text = genCurrentAmplitude.ToString
                        lblSignal_AmplitudePP_Value.Text = (genCurrentAmplitude * 2).ToString
                        lblSignal_AmplitudeRMS_Value.Text = ""
                        lblSignal_DCOffset_Value.Text = genCurrentDCoffset.ToString
                        lblSignal_KeyAngle_Value.Text = genCurrentKeyAngle.ToString
                        lblSignal_KeyPulseLength_Value.Text = genCurrentKeyPulseLength.ToString
                        lblSignal_KeyLevelHigh_Value.Text = genCurrentKeyLevelHigh.ToString
                        lblSignal_KeyLevelLow_Value.Text = genCurrentKeyLevelLow.ToString

                End Select

            ' Leaving here also skips the pulse-length unit update below, so the unit label keeps
            ' its previous text.
            Case Else
                Exit Sub

        End Select

        ' This check reads the pulse length of the mode being shown. When it is zero, the label is
        ' forced to "1" with unit ms, overriding the value written above. Any other value is shown
        ' as a percentage.
        If (txtHardwareMode = "CURRENT" AndAlso genCurrentKeyPulseLength = 0) OrElse (txtHardwareMode <> "CURRENT" AndAlso genSignalKeyPulseLength = 0) Then
            lblSignal_KeyPulseLength_Unit.Text = "ms"
            lblSignal_KeyPulseLength_Value.Text = "1"
        Else
            ' A non-zero pulse length keeps the number written by the shape branch and only
            ' changes the unit to a percent sign.
            lblSignal_KeyPulseLength_Unit.Text = "%"
        End If

    End Sub


End Module
