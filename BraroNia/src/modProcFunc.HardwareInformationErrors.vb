' Turns the raw text the device reports into readable labels and tooltips, sends the start-up
' signal settings, and logs errors. prHardware_Information splits the whitespace-separated
' default-function and calibration strings, divides the raw numbers by the multipliers in
' My.Settings, and builds tooltip text from them. It also copies the calibration coefficients into
' the administration numeric controls. prCOMPortInicialization multiplies the stored signal values
' by the same kind of multipliers before sending them. Its Catch calls prError_Information and
' then prError_Message, so each logged error is preceded by a snapshot of the machine's state.
Partial Module modProcFunc

    Public Sub prHardware_Information()
        Dim strCalibrationHelper As String = ""
        Dim strDefaultFunctionHelper As String = ""

        ' The labels are reset to the placeholder before any parsing. If a conversion below
        ' throws, the labels keep showing "-----" and the tooltips keep their previous text,
        ' because both are assigned only at the end of the method.
        modVariable.lblHardware_Firmware_Value.Text = "-----"
        modVariable.lblHardware_SerialNumber_Value.Text = "-----"
        modVariable.lblHardware_Calibration_Value.Text = "-----"
        modVariable.lblHardware_UserFunction_Value.Text = "-----"
        modVariable.lblHardware_DefaultFunction_Value.Text = "-----"

        modVariable.lblAdministration_Firmware_Value.Text = "-----"
        modVariable.lblAdministration_SerialNumber_Value.Text = "-----"

        ' "-----" marks data that was never read. In that case parsing is skipped and the tooltip
        ' is left as an empty string.
        If Not modVariable.txtHardware_DefaultFunction = "-----" Then
            ' Passing Nothing to Split splits on whitespace. A run of several spaces produces
            ' empty tokens, which shifts every later index. The code expects at least ten tokens:
            ' indexes 0–7 are raw numbers, 8 is the shape code and 9 is the two-letter mode.
            modVariable.arrHardware_DefaultFunction = modVariable.txtHardware_DefaultFunction.Split(Nothing) '(displayed in text box) delimiter = " "

            ' "SD" and "IO" are handled separately. Every other mode falls to Case Else and is
            ' described as signal mode.
            Select Case modVariable.arrHardware_DefaultFunction(9) 'Mode
                Case "SD"
                    strDefaultFunctionHelper = "SPEED MODE (" & modVariable.arrHardware_DefaultFunction(9) & ")"
                    ' Speed mode uses only index 0. For example, with a multiplier of 100 the
                    ' token "5000" displays as 50 Hz.
                    strDefaultFunctionHelper = strDefaultFunctionHelper & vbCrLf & " - Frequency = " & vbTab & " " & vbTab & CStr(CDbl(modVariable.arrHardware_DefaultFunction(0)) / My.Settings.cnstSignalFrequency_Multiplier) & " Hz"
                Case "IO"
                    ' A frequency token of 0 is read as DC current. In that case only index 2 is
                    ' shown, scaled by the DC-current multiplier rather than the DC-offset one.
                    If CDbl(modVariable.arrHardware_DefaultFunction(0)) = 0 Then
                        strDefaultFunctionHelper = "CURRENT MODE - DC (" & modVariable.arrHardware_DefaultFunction(9) & ")"
                        strDefaultFunctionHelper = strDefaultFunctionHelper & vbCrLf & " - Current = " & vbTab & " " & vbTab & CStr(CDbl(modVariable.arrHardware_DefaultFunction(2)) / My.Settings.cnstCurrentDCCurrent_Multiplier) & " mA"
                    Else
                        ' Index 8 is compared as a number from 1 to 6. Any other value leaves the
                        ' title empty, so the tooltip starts directly with the value lines.
                        Select Case modVariable.arrHardware_DefaultFunction(8)
                            Case 1
                                strDefaultFunctionHelper = "CURRENT MODE - AC/DC - OFF" & " (" & modVariable.arrHardware_DefaultFunction(9) & ")"
                            Case 2
                                strDefaultFunctionHelper = "CURRENT MODE - AC/DC - SINE" & "(" & modVariable.arrHardware_DefaultFunction(9) & ")"
                            Case 3
                                strDefaultFunctionHelper = "CURRENT MODE - AC/DC - SQUARE" & " (" & modVariable.arrHardware_DefaultFunction(9) & ")"
                            Case 4
                                strDefaultFunctionHelper = "CURRENT MODE - AC/DC - TRIANGLE" & " (" & modVariable.arrHardware_DefaultFunction(9) & ")"
                            Case 5
                                strDefaultFunctionHelper = "CURRENT MODE - AC/DC - SAW" & " (" & modVariable.arrHardware_DefaultFunction(9) & ")"
                            Case 6
                                strDefaultFunctionHelper = "CURRENT MODE - AC/DC - USER FUNCTION -" & "(" & modVariable.arrHardware_DefaultFunction(9) & ")"
                        End Select
                        ' In AC current mode, frequency, amplitude and DC offset use the current
                        ' multipliers and mA units. The key-pulse, order and level lines reuse the
                        ' signal multipliers, exactly as the signal branch does.
                        strDefaultFunctionHelper = strDefaultFunctionHelper & vbCrLf & " - Frequency = " & CStr(CDbl(modVariable.arrHardware_DefaultFunction(0)) / My.Settings.cnstCurrentFrequency_Multiplier) & " Hz"
                        strDefaultFunctionHelper = strDefaultFunctionHelper & vbCrLf & " - Amplitude = " & CStr(CDbl(modVariable.arrHardware_DefaultFunction(1)) / My.Settings.cnstCurrentAmplitude_Multiplier) & " mA"
                        strDefaultFunctionHelper = strDefaultFunctionHelper & vbCrLf & " - DC offset = " & CStr(CDbl(modVariable.arrHardware_DefaultFunction(2)) / My.Settings.cnstCurrentDCOffset_Multiplier) & " mA"
                        strDefaultFunctionHelper = strDefaultFunctionHelper & vbCrLf & " - Key Angle = " & CStr(CDbl(modVariable.arrHardware_DefaultFunction(3)) / My.Settings.cnstSignalKeyAngle_Multiplier) & " °"
                        strDefaultFunctionHelper = strDefaultFunctionHelper & vbCrLf & " - Key Pulse Length = " & CStr(CDbl(modVariable.arrHardware_DefaultFunction(4)) / My.Settings.cnstSignalKeyPulseLength_Multiplier) & " %"
                        strDefaultFunctionHelper = strDefaultFunctionHelper & vbCrLf & " - Order = " & CStr(CDbl(modVariable.arrHardware_DefaultFunction(5)) / My.Settings.cnstSignalOrder_Multiplier) & " Nr."
                        strDefaultFunctionHelper = strDefaultFunctionHelper & vbCrLf & " - Key Pulse High = " & CStr(CDbl(modVariable.arrHardware_DefaultFunction(6)) / My.Settings.cnstSignalKeyLevelHigh_Multiplier) & " V"
                        strDefaultFunctionHelper = strDefaultFunctionHelper & vbCrLf & " - Key Pulse Low = " & CStr(CDbl(modVariable.arrHardware_DefaultFunction(7)) / My.Settings.cnstSignalKeyLevelLow_Multiplier) & " V"
                    End If
                Case Else
                    ' The same two-letter codes appear here as prCOMPortInicialization sends,
                    ' taken from the first two characters of the shape name. An unknown code gives
                    ' the value lines with no title.
                    Select Case modVariable.arrHardware_DefaultFunction(9) 'Mode
                        Case "SI"
                            strDefaultFunctionHelper = "SIGNAL MODE - SINUS (" & modVariable.arrHardware_DefaultFunction(9) & ")"
                        Case "SQ"
                            strDefaultFunctionHelper = "SIGNAL MODE - SQUARE (" & modVariable.arrHardware_DefaultFunction(9) & ")"
                        Case "TR"
                            strDefaultFunctionHelper = "SIGNAL MODE - TRIANGLE (" & modVariable.arrHardware_DefaultFunction(9) & ")"
                        Case "SA"
                            strDefaultFunctionHelper = "SIGNAL MODE - SAW (" & modVariable.arrHardware_DefaultFunction(9) & ")"
                        Case "OF"
                            strDefaultFunctionHelper = "SIGNAL MODE - OFF (" & modVariable.arrHardware_DefaultFunction(9) & ")"
                        Case "US"
                            strDefaultFunctionHelper = "SIGNAL MODE - USER (" & modVariable.arrHardware_DefaultFunction(9) & ")"
                    End Select
                    strDefaultFunctionHelper = strDefaultFunctionHelper & vbCrLf & " - Frequency = " & CStr(CDbl(modVariable.arrHardware_DefaultFunction(0)) / My.Settings.cnstSignalFrequency_Multiplier) & " Hz"
                    ' Signal amplitude is shown in mV and DC offset in V, whereas the current
                    ' branch shows both in mA.
                    strDefaultFunctionHelper = strDefaultFunctionHelper & vbCrLf & " - Amplitude = " & CStr(CDbl(modVariable.arrHardware_DefaultFunction(1)) / My.Settings.cnstSignalAmplitude_Multiplier) & " mV"
                    strDefaultFunctionHelper = strDefaultFunctionHelper & vbCrLf & " - DC offset = " & CStr(CDbl(modVariable.arrHardware_DefaultFunction(2)) / My.Settings.cnstSignalDCDCOffset_Multiplier) & " V"
                    strDefaultFunctionHelper = strDefaultFunctionHelper & vbCrLf & " - Key Angle = " & CStr(CDbl(modVariable.arrHardware_DefaultFunction(3)) / My.Settings.cnstSignalKeyAngle_Multiplier) & " °"
                    strDefaultFunctionHelper = strDefaultFunctionHelper & vbCrLf & " - Key Pulse Length = " & CStr(CDbl(modVariable.arrHardware_DefaultFunction(4)) / My.Settings.cnstSignalKeyPulseLength_Multiplier) & " %"
                    strDefaultFunctionHelper = strDefaultFunctionHelper & vbCrLf & " - Order = " & CStr(CDbl(modVariable.arrHardware_DefaultFunction(5)) / My.Settings.cnstSignalOrder_Multiplier) & " Nr."
                    strDefaultFunctionHelper = strDefaultFunctionHelper & vbCrLf & " - Key Pulse High = " & CStr(CDbl(modVariable.arrHardware_DefaultFunction(6)) / My.Settings.cnstSignalKeyLevelHigh_Multiplier) & " V"
                    strDefaultFunctionHelper = strDefaultFunctionHelper & vbCrLf & " - Key Pulse Low = " & CStr(CDbl(modVariable.arrHardware_DefaultFunction(7)) / My.Settings.cnstSignalKeyLevelLow_Multiplier) & " V"
            End Select
        End If
        If Not modVariable.txtHardware_Calibration = "-----" Then
            ' The calibration string is expected to hold eight tokens. They are multiplicative and
            ' additive coefficient pairs for frequency, amplitude, DC offset and current, in that
            ' order.
            modVariable.arrHardware_Calibration = modVariable.txtHardware_Calibration.Split(Nothing)

            Dim strValFreq As String = modVariable.arrHardware_Calibration(0)
            Dim strAddFreq As String = modVariable.arrHardware_Calibration(1)
            Dim strValAmp As String = modVariable.arrHardware_Calibration(2)
            Dim strAddAmp As String = modVariable.arrHardware_Calibration(3)
            Dim strValDCOffset As String = modVariable.arrHardware_Calibration(4)
            Dim strAddDCOffset As String = modVariable.arrHardware_Calibration(5)
            Dim strValCurrent As String = modVariable.arrHardware_Calibration(6)
            Dim strAddCurrent As String = modVariable.arrHardware_Calibration(7)

            ' The tooltip shows the raw tokens exactly as received. Only the numeric controls
            ' below receive rescaled additive values.
            strCalibrationHelper = "Calculated Value = Value * Coef. Multiplicative + Coef. Additive"
            strCalibrationHelper = strCalibrationHelper & vbCrLf
            strCalibrationHelper = strCalibrationHelper & vbCrLf & vbTab & "Coef. Multiplicative" & vbTab & "Coef. Additive"
            strCalibrationHelper = strCalibrationHelper & vbCrLf & "Frequency" & vbTab & strValFreq & vbTab & vbTab & vbTab & strAddFreq
            strCalibrationHelper = strCalibrationHelper & vbCrLf & "Amplitude" & vbTab & strValAmp & vbTab & vbTab & vbTab & strAddAmp
            strCalibrationHelper = strCalibrationHelper & vbCrLf & "DC Offset" & vbTab & strValDCOffset & vbTab & vbTab & vbTab & strAddDCOffset
            strCalibrationHelper = strCalibrationHelper & vbCrLf & "Current" & vbTab & vbTab & strValCurrent & vbTab & vbTab & vbTab & strAddCurrent

            ' Multiplicative coefficients go into the controls without scaling, passed through
            ' fnNumberReplaceDecimalSeparator.
            modVariable.numAdministration_Calibration_Frequency_CoefMulti.Value = fnNumberReplaceDecimalSeparator(strValFreq)
            modVariable.numAdministration_Calibration_Amplitude_CoefMulti.Value = fnNumberReplaceDecimalSeparator(strValAmp)
            modVariable.numAdministration_Calibration_DCOffset_CoefMulti.Value = fnNumberReplaceDecimalSeparator(strValDCOffset)
            modVariable.numAdministration_Calibration_Current_CoefMulti.Value = fnNumberReplaceDecimalSeparator(strValCurrent)

            ' Additive coefficients are raw counts multiplied by the increment setting. For
            ' example, with an increment of 0.01, the token "3" becomes 0.03 in the control.
            modVariable.numAdministration_Calibration_Frequency_CoefAdd.Value = fnNumberReplaceDecimalSeparator(CStr(CDbl(strAddFreq) * My.Settings.cnstCalibrationFrequencyAdd_Increment))
            modVariable.numAdministration_Calibration_Amplitude_CoefAdd.Value = fnNumberReplaceDecimalSeparator(CStr(CDbl(strAddAmp) * My.Settings.cnstCalibrationAmplitudeAdd_Increment))
            modVariable.numAdministration_Calibration_DCOffset_CoefAdd.Value = fnNumberReplaceDecimalSeparator(CStr(CDbl(strAddDCOffset) * My.Settings.cnstCalibrationDCOffsetAdd_Increment))
            modVariable.numAdministration_Calibration_Current_CoefAdd.Value = fnNumberReplaceDecimalSeparator(CStr(CDbl(strAddCurrent) * My.Settings.cnstCalibrationCurrentAdd_Increment))
        End If

        ' The labels show the unparsed text. The parsed form appears only in the tooltips set
        ' below.
        modVariable.lblHardware_Firmware_Value.Text = modVariable.txtHardware_Firmware
        modVariable.lblHardware_SerialNumber_Value.Text = modVariable.txtHardware_SerialNumber
        modVariable.lblHardware_Calibration_Value.Text = modVariable.txtHardware_Calibration
        modVariable.lblHardware_UserFunction_Value.Text = modVariable.txtHardware_UserFunction
        modVariable.lblHardware_DefaultFunction_Value.Text = modVariable.txtHardware_DefaultFunction

        modVariable.lblAdministration_Firmware_Value.Text = modVariable.txtHardware_Firmware
        modVariable.lblAdministration_SerialNumber_Value.Text = modVariable.txtHardware_SerialNumber

        ' With no data, an empty string is assigned, so the label has no tooltip.
        frmMain.ToolTip.SetToolTip(modVariable.lblHardware_Calibration_Value, strCalibrationHelper)
        frmMain.ToolTip.SetToolTip(modVariable.lblHardware_DefaultFunction_Value, strDefaultFunctionHelper)
    End Sub
    Public Sub prCOMPortInicialization()
        Try
            ' Selecting the Signal tab and setting txtHardwareMode first keeps the interface and
            ' the mode variable consistent with the signal command sent next.
            frmMain.tabHardwareMode.SelectedTab = frmMain.tabHardwareMode_Signal
            modVariable.txtHardwareMode = "SIGNAL"
            ' Each value is scaled by its multiplier into the device's units; for example, a
            ' frequency of 50 with a multiplier of 100 is sent as 5000. Amplitude is converted to
            ' an unsigned short and DC offset to a signed short, so an out-of-range or negative
            ' amplitude throws OverflowException and lands in the Catch. A shape name shorter than
            ' two characters also throws, from Substring.
            prSendData_Signal(modVariable.genSignalSignalShape.Substring(0, 2), modVariable.genSignalFrequency * My.Settings.cnstSignalFrequency_Multiplier, CUShort(modVariable.genSignalAmplitude * My.Settings.cnstSignalAmplitude_Multiplier), CShort(modVariable.genSignalDCoffset * My.Settings.cnstSignalDCOffset_Multiplier), modVariable.genSignalKeyAngle * My.Settings.cnstSignalKeyAngle_Multiplier, modVariable.genSignalKeyPulseLength * My.Settings.cnstSignalKeyPulseLength_Multiplier, modVariable.genSignalOrder * My.Settings.cnstSignalOrder_Multiplier, modVariable.genSignalKeyLevelHigh * My.Settings.cnstSignalKeyLevelHigh_Multiplier, modVariable.genSignalKeyLevelLow * My.Settings.cnstSignalKeyLevelLow_Multiplier)
            ' The status bar is updated only for "EN" or "CZ". For any other language code it
            ' keeps its previous text.
            If modVariable.strLanguage = "EN" Then frmMain.sbarStatusInfo_Information.Text = "Data (Signal): " & modVariable.genSignalSignalShape & " " & modVariable.genSignalFrequency & " " & modVariable.genSignalAmplitude & " " & modVariable.genSignalDCoffset & " " & modVariable.genSignalKeyAngle & " " & modVariable.genSignalKeyPulseLength & " " & modVariable.genSignalOrder & " " & modVariable.genSignalKeyLevelHigh & " " & modVariable.genSignalKeyLevelLow
            If modVariable.strLanguage = "CZ" Then frmMain.sbarStatusInfo_Information.Text = "Data (Signál): " & modVariable.genSignalSignalShape & " " & modVariable.genSignalFrequency & " " & modVariable.genSignalAmplitude & " " & modVariable.genSignalDCoffset & " " & modVariable.genSignalKeyAngle & " " & modVariable.genSignalKeyPulseLength & " " & modVariable.genSignalOrder & " " & modVariable.genSignalKeyLevelHigh & " " & modVariable.genSignalKeyLevelLow
        Catch ex As Exception
            ' The environment snapshot is logged first so it precedes the procedure name and
            ' message written by prError_Message. The message is followed by the stack trace.
            prError_Information()
            prError_Message("frmMain - prCOMPortInicialization", ex.Message & ex.StackTrace)
        End Try
    End Sub
    Public Sub prError_Information()
        Dim iCounter As Integer
        Dim strHelper As String = ""
        ' Every entry is written only for "EN" or "CZ". With any other language code this method
        ' logs nothing.
        If modVariable.strLanguage = "EN" Then prLogging(fnDT() & " - # ERROR #")
        If modVariable.strLanguage = "CZ" Then prLogging(fnDT() & " - # ERROR - CHYBA #")
        If modVariable.strLanguage = "EN" Then prLogging(fnDT() & " - Application ... " & My.Application.Info.ProductName & " - " & My.Application.Info.Version.ToString)
        If modVariable.strLanguage = "CZ" Then prLogging(fnDT() & " - Aplikace ... " & My.Application.Info.ProductName & " - " & My.Application.Info.Version.ToString)
        If modVariable.strLanguage = "EN" Then prLogging(fnDT() & " - OS version ... " & My.Computer.Info.OSFullName & " - " & My.Computer.Info.OSPlatform & " - " & My.Computer.Info.OSVersion & " - " & My.Computer.Info.InstalledUICulture.ToString)
        If modVariable.strLanguage = "CZ" Then prLogging(fnDT() & " - OS verze ... " & My.Computer.Info.OSFullName & " - " & My.Computer.Info.OSPlatform & " - " & My.Computer.Info.OSVersion & " - " & My.Computer.Info.InstalledUICulture.ToString)
        If modVariable.strLanguage = "EN" Then prLogging(fnDT() & " - computer name ... " & My.Computer.Name)
        If modVariable.strLanguage = "CZ" Then prLogging(fnDT() & " - jmeno pocitace ... " & My.Computer.Name)
        If modVariable.strLanguage = "EN" Then prLogging(fnDT() & " - user name ... " & My.User.Name)
        If modVariable.strLanguage = "CZ" Then prLogging(fnDT() & " - jmeno uzivatele ... " & My.User.Name)
        If modVariable.strLanguage = "EN" Then prLogging(fnDT() & " - current directory ... " & My.Computer.FileSystem.CurrentDirectory)
        If modVariable.strLanguage = "CZ" Then prLogging(fnDT() & " - aktualni adresar ... " & My.Computer.FileSystem.CurrentDirectory)
        ' Collects each drive's name and type into one line, with three spaces between entries.
        ' Enum.GetName returns Nothing for a type value that enumDriveType does not define, which
        ' adds an empty name.
        For iCounter = 0 To My.Computer.FileSystem.Drives.Count - 1
            strHelper = strHelper & My.Computer.FileSystem.Drives(iCounter).Name & " - " & System.Enum.GetName(GetType(enumDriveType), My.Computer.FileSystem.Drives(iCounter).DriveType) & "   "
        Next
        If modVariable.strLanguage = "EN" Then prLogging(fnDT() & " - drive ... " & strHelper)
        If modVariable.strLanguage = "CZ" Then prLogging(fnDT() & " - disk ... " & strHelper)
        ' The byte counts are divided twice by 1024 and rounded to two decimals. For example,
        ' 8589934592 bytes is logged as 8192MB. Each pair is logged as total / available.
        If modVariable.strLanguage = "EN" Then prLogging(fnDT() & " - physical memory ... " & System.Math.Round((My.Computer.Info.TotalPhysicalMemory / 1024) / 1024, 2) & "MB / " & System.Math.Round((My.Computer.Info.AvailablePhysicalMemory / 1024) / 1024, 2) & "MB")
        If modVariable.strLanguage = "CZ" Then prLogging(fnDT() & " - fyzicka pamet ... " & System.Math.Round((My.Computer.Info.TotalPhysicalMemory / 1024) / 1024, 2) & "MB / " & System.Math.Round((My.Computer.Info.AvailablePhysicalMemory / 1024) / 1024, 2) & "MB")
        If modVariable.strLanguage = "EN" Then prLogging(fnDT() & " - virtual memory ... " & System.Math.Round((My.Computer.Info.TotalVirtualMemory / 1024) / 1024, 2) & "MB / " & System.Math.Round((My.Computer.Info.AvailableVirtualMemory / 1024) / 1024, 2) & "MB")
        If modVariable.strLanguage = "CZ" Then prLogging(fnDT() & " - virtualni pamet ... " & System.Math.Round((My.Computer.Info.TotalVirtualMemory / 1024) / 1024, 2) & "MB / " & System.Math.Round((My.Computer.Info.AvailableVirtualMemory / 1024) / 1024, 2) & "MB")
        ' Screen.Primary prints as True or False, followed by the screen size in pixels.
        If modVariable.strLanguage = "EN" Then prLogging(fnDT() & " - screen ... " & My.Computer.Screen.Primary.ToString & " - " & My.Computer.Screen.Bounds.Width & "x" & My.Computer.Screen.Bounds.Height)
        If modVariable.strLanguage = "CZ" Then prLogging(fnDT() & " - obrazovka ... " & My.Computer.Screen.Primary.ToString & " - " & My.Computer.Screen.Bounds.Width & "x" & My.Computer.Screen.Bounds.Height)
    End Sub
    ''' <summary>
    ''' Writes a start line with the procedure name, then the message, then an end line, so that one
    ''' error's text can be found between its markers.
    ''' </summary>
    Public Sub prError_Message(ByVal sProcedureName As String, ByVal sErrorMessage As String)
        If modVariable.strLanguage = "EN" Then prLogging(fnDT() & " - error start ... " & sProcedureName)
        If modVariable.strLanguage = "CZ" Then prLogging(fnDT() & " - error start - chyba zacatek ... " & sProcedureName)
        ' The message line has no timestamp and is written for any language. The start and end
        ' lines appear only for "EN" or "CZ".
        prLogging(sErrorMessage)
        If modVariable.strLanguage = "EN" Then prLogging(fnDT() & " - error end")
        If modVariable.strLanguage = "CZ" Then prLogging(fnDT() & " - error end - chyba konec")
    End Sub
    ''' <summary>
    ''' The date and the time are taken from a single clock read, so they always belong to the
    ''' same moment.
    ''' </summary>
    Public Function fnDT() As String
        ' HH gives a 24-hour clock, and the year-first order makes log lines sort chronologically
        ' as plain text.
        fnDT = Format(Date.Now, "yyyy-MM-dd HH:mm:ss")
    End Function
    Public Function fnDT_FileName() As String
        ' The format has no colons or spaces, since Windows file names cannot contain colons. It
        ' still sorts chronologically.
        fnDT_FileName = Format(Date.Now, "yyyyMMdd_HHmmss")
    End Function
End Module
