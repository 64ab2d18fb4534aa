' Checks sensor settings, looks up unit indexes in the shared calculator table, sends firmware
' bytes and text command lines to the main form's serial port, and fills the vibration calculator
' combo boxes and unit labels. Each text sender follows the same path: it joins its arguments with
' single spaces, logs the line in the language held in strLanguage ("EN" or "CZ"), writes a status
' bar summary, empties both port buffers, writes the line and then pauses. Errors in the senders
' are caught and passed to prError_Information and prError_Message rather than rethrown, so
' callers never see them. Shared state used here includes strLanguage, strUnit, arrCalculator,
' blnInicialization, frmMain.COMPort and My.Settings.
Imports System.IO.Ports
Imports System.Drawing.Drawing2D
Imports System.Threading
Imports System.IO
Partial Module modProcFunc

#Region "Procedure - Functions"
    'Funkce Senzor

    Public Function fnSensorEdit_Check(ByVal sName As String, ByVal sINType As String, ByVal sSensitivity As String, ByVal sINUnit As String, ByVal sOUTUnit As String) As String

        ' An empty string means the sensor passed every check; any other return is a message in
        ' the current language. If strLanguage is neither "EN" nor "CZ", a failing check also
        ' returns the empty string.
        Dim sResult As String = ""

        ' All five values must be non-empty; in VB a Nothing string compares equal to "", so
        ' Nothing fails this test too. And evaluates every comparison rather than stopping at the
        ' first false one.
        If sName <> "" And sINType <> "" And sSensitivity <> "" And sINUnit <> "" And sOUTUnit <> "" Then
            If (IsNumber(sSensitivity) = True) Then
                ' The string is converted to a number for the comparison, and both bounds are
                ' inclusive: with bounds 1 and 10, "10" passes while "10.5" fails.
                If sSensitivity >= My.Settings.cnstCalculatorInput_Min And sSensitivity <= My.Settings.cnstCalculatorInput_Max Then
                    sResult = ""
                Else
                    ' The range shown in the message is read from the same settings as the check,
                    ' so it always matches the bounds actually applied.
                    If strLanguage = "EN" Then sResult = "Sensor sensitivity is not in range (" & My.Settings.cnstCalculatorInput_Min & " ... " & My.Settings.cnstCalculatorInput_Max & ")."
                    If strLanguage = "CZ" Then sResult = "Citlivost sensoru je mimo rozsah (" & My.Settings.cnstCalculatorInput_Min & " ... " & My.Settings.cnstCalculatorInput_Max & ")."
                End If
            Else
                If strLanguage = "EN" Then sResult = "Sensor sensitivity is not number."
                If strLanguage = "CZ" Then sResult = "Citlivost sensoru neni cislo."
            End If
        Else
            If strLanguage = "EN" Then sResult = "Not all parameters of sensor is configured."
            If strLanguage = "CZ" Then sResult = "Nejsou zadany vsechny parametry senzoru."
        End If

        Return sResult

    End Function

    ''' <summary>
    ''' Scans column 0 of arrCalculator row by row and returns the first row whose unit name
    ''' matches, using the metric name or the imperial name as strUnit selects. A return of 0 means
    ''' either a match in row 0 or no match at all, and it is also the result when strUnit holds any
    ''' other value.
    ''' </summary>
    Public Function fnGetSensorInputUnitIndex(ByVal sInputUnit As String) As UInt16

        Dim iUnitIndex As UInt16 = 0

        ' The upper bound is inclusive, so rows 0 through cnstCalculatorInput_Max are all tested.
        For iUnit As UInt16 = 0 To cnstCalculatorInput_Max Step 1
            Select Case strUnit
                Case "Metric"
                    If arrCalculator(iUnit, 0).sUnit_EU = sInputUnit Then
                        iUnitIndex = iUnit
                        Exit For
                    End If
                Case "Imperial"
                    If arrCalculator(iUnit, 0).sUnit_US = sInputUnit Then
                        iUnitIndex = iUnit
                        Exit For
                    End If
            End Select
        Next

        Return iUnitIndex

    End Function
    ''' <summary>
    ''' Works with fnGetSensorInputUnitIndex: the row found there is held fixed and its columns are
    ''' scanned for the output unit name. For example, if the input unit is in row 2 and the output
    ''' name matches arrCalculator(2, 1), the result is 1, and the pair (2, 1) addresses that cell.
    ''' No match also gives 0.
    ''' </summary>
    Public Function fnGetSensorOutputUnitIndex(ByVal iInputUnitIndex As UInt16, ByVal sOutputUnit As String) As UInt16

        Dim iUnitIndex As UInt16 = 0

        For iUnit As UInt16 = 0 To cnstCalculatorInput_Max Step 1
            Select Case strUnit
                Case "Metric"
                    If arrCalculator(iInputUnitIndex, iUnit).sUnit_EU = sOutputUnit Then
                        iUnitIndex = iUnit
                        Exit For
                    End If
                Case "Imperial"
                    If arrCalculator(iInputUnitIndex, iUnit).sUnit_US = sOutputUnit Then
                        iUnitIndex = iUnit
                        Exit For
                    End If
            End Select
        Next

        Return iUnitIndex

    End Function
#End Region

#Region "Procedure - Send data do COM port"
    'Send data - funkce frekvence pres PC
    Public Sub prSendData_BIN_Firmware(ByVal sDataFile As String)

        ' Reads exactly sFirmwareSize bytes and writes them as one block. If the file holds fewer
        ' bytes, ReadBytes returns a shorter array and the Write call throws; that error, like a
        ' missing file, ends up in the Catch below.
        Try

            'Precteni binarniho souboru
            Using reader As New BinaryReader(File.Open(sDataFile, FileMode.Open, FileAccess.Read, FileShare.Read))

            'Poslani dat do COM portu
            frmMain.COMPort.Write(reader.ReadBytes(sFirmwareSize), 0, sFirmwareSize)

            ' Blocks the calling thread for one second after the write, before logging; on the UI
            ' thread the window stops responding for that time.
            Thread.Sleep(1000)

            If strLanguage = "EN" Then prLogging(fnDT() & " - data send to COM port - Firmware file BIN ... " & Path.GetFileName(sDataFile))
            If strLanguage = "CZ" Then prLogging(fnDT() & " - data poslana do COM portu - Soubor firmwaru BIN ... " & Path.GetFileName(sDataFile))

            'Uvolneni pameti
            reader.Close()
            ' The parameter is passed ByVal, so this clears only the local copy; the caller's
            ' variable keeps its value.
            sDataFile = Nothing
            End Using

        Catch ex As Exception
            ' The exception message and stack trace are combined into one text, labelled with the
            ' routine name.
            prError_Information()
            prError_Message("modProcFunc - prSendData_BIN_Firmware", ex.Message & ex.StackTrace)
        End Try

    End Sub
    ''' <summary>
    ''' Sends an already formatted command line unchanged; the other senders build their line first
    ''' and then follow the same write sequence.
    ''' </summary>
    Public Sub prSendData(ByVal sData As String)

        'Send data to COM por into Frequency Generator
        Try
            If strLanguage = "EN" Then prLogging(fnDT() & " - data send to COM port ... (" & sData & ")")
            If strLanguage = "CZ" Then prLogging(fnDT() & " - data poslana do COM portu ... (" & sData & ")")

            ' Both languages show the same fixed text, and the data itself is not shown.
            If strLanguage = "EN" Then frmMain.sbarStatusInfo_Information.Text = "Data (-): "
            If strLanguage = "CZ" Then frmMain.sbarStatusInfo_Information.Text = "Data (-): "

            ' Discarding the input buffer drops any unread reply from the device, and discarding
            ' the output buffer drops unsent bytes, so only this line goes out and a later read
            ' sees only new data.
            frmMain.COMPort.DiscardInBuffer()
            frmMain.COMPort.DiscardOutBuffer()
            ' WriteLine appends the port's NewLine string after the data, which marks the end of
            ' the command.
            frmMain.COMPort.WriteLine(sData)
            ' Pauses 100 ms after each command, so back-to-back calls are spaced at least that far
            ' apart.
            Thread.Sleep(100)

            'Empty data
            sData = Nothing

        Catch ex As Exception
            prError_Information()
            prError_Message("modProcFunc - prSendData", ex.Message & ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' Sends nine space-separated fields in the order shape, frequency, amplitude, DC offset, key
    ''' angle, key angle length, order, key level high, key level low. For example ("X", 1000, 512,
    ''' -20, 90, 10, 1, 5, -5) becomes "X 1000 512 -20 90 10 1 5 -5"; the signed fields keep their
    ''' minus sign.
    ''' </summary>
    Public Sub prSendData_Signal(ByVal vSignalShape As String,
                                 ByVal vFrequency As UInt32,
                                 ByVal vAmplitude As UInt16,
                                 ByVal vDCoffset As Int16,
                                 ByVal vKeyAngle As UInt16,
                                 ByVal vKeyAngleLength As UInt16,
                                 ByVal vOrder As UInt16,
                                 ByVal vKeyLevelHigh As Int16,
                                 ByVal vKeyLevelLow As Int16)

        Dim sFormattedData As String = ""

        'Send data to COM por into Frequency Generator
        Try

            ' Numbers are written with ToString, so no padding or fixed width is used and the
            ' field count alone separates the values.
            sFormattedData = vSignalShape & " " & vFrequency.ToString() & " " & vAmplitude.ToString() & " " & vDCoffset.ToString() & " " & vKeyAngle.ToString() & " " & vKeyAngleLength.ToString() & " " & vOrder.ToString() & " " & vKeyLevelHigh.ToString() & " " & vKeyLevelLow.ToString()

            If strLanguage = "EN" Then prLogging(fnDT() & " - data send to COM port ... signal - (" & sFormattedData & ")")
            If strLanguage = "CZ" Then prLogging(fnDT() & " - data poslana do COM portu ... signal - (" & sFormattedData & ")")

            ' The status text is built from the module's genSignal values, not from the arguments,
            ' so it shows whatever those hold at call time.
            If strLanguage = "EN" Then frmMain.sbarStatusInfo_Information.Text = "Data (Signal): " & genSignalSignalShape & " " & genSignalFrequency & " " & genSignalAmplitude & " " & genSignalDCoffset
            If strLanguage = "CZ" Then frmMain.sbarStatusInfo_Information.Text = "Data (Signal): " & genSignalSignalShape & " " & genSignalFrequency & " " & genSignalAmplitude & " " & genSignalDCoffset

            frmMain.COMPort.DiscardInBuffer()
            frmMain.COMPort.DiscardOutBuffer()
            frmMain.COMPort.WriteLine(sFormattedData)
            Thread.Sleep(100)

            'Empty data
            sFormattedData = Nothing

        Catch ex As Exception
            prError_Information()
            prError_Message("modProcFunc - prSendData_Signal", ex.Message & ex.StackTrace)
        End Try

    End Sub
    ''' <summary>
    ''' Builds exactly the same line as prSendData_Signal; only the status text differs, showing
    ''' just the DC offset.
    ''' </summary>
    Public Sub prSendData_SignalDC(ByVal vSignalShape As String,
                                 ByVal vFrequency As UInt32,
                                 ByVal vAmplitude As UInt16,
                                 ByVal vDCoffset As Int16,
                                 ByVal vKeyAngle As UInt16,
                                 ByVal vKeyAngleLength As UInt16,
                                 ByVal vOrder As UInt16,
                                 ByVal vKeyLevelHigh As Int16,
                                 ByVal vKeyLevelLow As Int16)

        Dim sFormattedData As String = ""

        'Send data to COM por into Frequency Generator
        Try

            ' vSignalShape is already a String, so its ToString call returns the same text.
            sFormattedData = vSignalShape.ToString() & " " & vFrequency.ToString() & " " & vAmplitude.ToString() & " " & vDCoffset.ToString() & " " & vKeyAngle.ToString() & " " & vKeyAngleLength.ToString() & " " & vOrder.ToString() & " " & vKeyLevelHigh.ToString() & " " & vKeyLevelLow.ToString()

            If strLanguage = "EN" Then prLogging(fnDT() & " - data send to COM port ... signal - (" & sFormattedData & ")")
            If strLanguage = "CZ" Then prLogging(fnDT() & " - data poslana do COM portu ... signal - (" & sFormattedData & ")")

            If strLanguage = "EN" Then frmMain.sbarStatusInfo_Information.Text = "Data (Signal DC): " & genSignalDCoffset
            If strLanguage = "CZ" Then frmMain.sbarStatusInfo_Information.Text = "Data (Signal DC): " & genSignalDCoffset

            frmMain.COMPort.DiscardInBuffer()
            frmMain.COMPort.DiscardOutBuffer()
            frmMain.COMPort.WriteLine(sFormattedData)
            Thread.Sleep(100)

            'Empty data
            sFormattedData = Nothing

        Catch ex As Exception
            ' Errors are reported under the same label that prSendData_Signal uses.
            prError_Information()
            prError_Message("modProcFunc - prSendData_Signal", ex.Message & ex.StackTrace)
        End Try

    End Sub
    ''' <summary>
    ''' Sends only two fields, the signal type and the frequency, for example ("X", 50) gives "X
    ''' 50".
    ''' </summary>
    Public Sub prSendData_Speed(ByVal vSignalType As String,
                                ByVal vFrequency As UInt32)


        Dim sFormattedData As String = ""

        'Send data to COM por into Frequency Generator
        Try

            sFormattedData = vSignalType & " " & vFrequency.ToString()

            If strLanguage = "EN" Then prLogging(fnDT() & " - data send to COM port ... speed - (" & sFormattedData & ")")
            If strLanguage = "CZ" Then prLogging(fnDT() & " - data poslana do COM portu ... rychlost - (" & sFormattedData & ")")

            ' The status shows genSpeedFrequency, a module value, not the vFrequency argument.
            If strLanguage = "EN" Then frmMain.sbarStatusInfo_Information.Text = "Data (Speed): " & genSpeedFrequency
            If strLanguage = "CZ" Then frmMain.sbarStatusInfo_Information.Text = "Data (Rychlost): " & genSpeedFrequency

            frmMain.COMPort.DiscardInBuffer()
            frmMain.COMPort.DiscardOutBuffer()
            frmMain.COMPort.WriteLine(sFormattedData)
            Thread.Sleep(100)

            'Empty data
            sFormattedData = Nothing

        Catch ex As Exception
            prError_Information()
            prError_Message("modProcFunc - prSendData_Speed", ex.Message & ex.StackTrace)
        End Try

    End Sub
    ''' <summary>
    ''' Sends four fields in the order type, frequency, amplitude, current.
    ''' </summary>
    Public Sub prSendData_CurrentDC(ByVal vSignalType As String,
                                ByVal vFrequency As UInt32,
                                ByVal vAmplitude As UInt16,
                                ByVal vCurrent As UInt16)

        Dim sFormattedData As String = ""

        'Send data to COM por into Frequency Generator
        Try

            '+current 512 512 0
            sFormattedData = vSignalType & " " & vFrequency.ToString() & " " & vAmplitude.ToString() & " " & vCurrent.ToString()

            If strLanguage = "EN" Then prLogging(fnDT() & " - data send to COM port ... current - (" & sFormattedData & ")")
            If strLanguage = "CZ" Then prLogging(fnDT() & " - data poslana do COM portu ... proud - (" & sFormattedData & ")")

            ' The status shows the module value genCurrentDCCurrent, not the vCurrent argument.
            If strLanguage = "EN" Then frmMain.sbarStatusInfo_Information.Text = "Data (Current DC): " & genCurrentDCCurrent
            If strLanguage = "CZ" Then frmMain.sbarStatusInfo_Information.Text = "Data (Proud DC): " & genCurrentDCCurrent

            frmMain.COMPort.DiscardInBuffer()
            frmMain.COMPort.DiscardOutBuffer()
            frmMain.COMPort.WriteLine(sFormattedData)
            Thread.Sleep(100)

            'Empty data
            sFormattedData = Nothing

        Catch ex As Exception
            ' Errors from this routine are reported under the prSendData_Current label, the same
            ' one prSendData_Current uses.
            prError_Information()
            prError_Message("modProcFunc - prSendData_Current", ex.Message & ex.StackTrace)
        End Try

    End Sub
    ''' <summary>
    ''' Sends ten fields; unlike prSendData_Signal the signal shape is a number and comes last,
    ''' after the current and key values.
    ''' </summary>
    Public Sub prSendData_Current(ByVal vSignalType As String,
                                  ByVal vFrequency As UInt32,
                                  ByVal vAmplitude As UInt16,
                                  ByVal vCurrent As UInt16,
                                  ByVal vKeyAngle As UInt16,
                                  ByVal vKeyAngleLength As UInt16,
                                  ByVal vOrder As UInt16,
                                  ByVal vKeyLevelHigh As Int16,
                                  ByVal vKeyLevelLow As Int16,
                                  ByVal vSignalShape As UInt16)

        Dim sFormattedData As String = ""

        'Send data to COM por into Frequency Generator
        Try

            '+current 512 512 0
            sFormattedData = vSignalType & " " & vFrequency.ToString() & " " & vAmplitude.ToString() & " " & vCurrent.ToString() & " " & vKeyAngle.ToString() & " " & vKeyAngleLength.ToString() & " " & vOrder.ToString() & " " & vKeyLevelHigh.ToString() & " " & vKeyLevelLow.ToString() & " " & vSignalShape.ToString()

            If strLanguage = "EN" Then prLogging(fnDT() & " - data send to COM port ... current - (" & sFormattedData & ")")
            If strLanguage = "CZ" Then prLogging(fnDT() & " - data poslana do COM portu ... proud - (" & sFormattedData & ")")

            ' The status text is built from the genCurrent values, including genCurrentDCoffset,
            ' rather than from the arguments.
            If strLanguage = "EN" Then frmMain.sbarStatusInfo_Information.Text = "Data (Current): " & genCurrentSignalShape & " " & genCurrentFrequency & " " & genCurrentAmplitude & " " & genCurrentDCoffset
            If strLanguage = "CZ" Then frmMain.sbarStatusInfo_Information.Text = "Data (Proud): " & genCurrentSignalShape & " " & genCurrentFrequency & " " & genCurrentAmplitude & " " & genCurrentDCoffset

            frmMain.COMPort.DiscardInBuffer()
            frmMain.COMPort.DiscardOutBuffer()
            frmMain.COMPort.WriteLine(sFormattedData)
            Thread.Sleep(100)

            'Empty data
            sFormattedData = Nothing

        Catch ex As Exception
            prError_Information()
            prError_Message("modProcFunc - prSendData_Current", ex.Message & ex.StackTrace)
        End Try

    End Sub
#End Region

#Region "Procedure - VibrationCalculator"

    ''' <summary>
    ''' Shared change handler for the calculator combo boxes; it reads the sender's Name at run
    ''' time, so the sender must expose a Name property, and it acts on the suffix of that name.
    ''' </summary>
    Public Sub prVibrationCalculator_SelectedIndexChange(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim sControlName As String

        Dim spInput_Unit As Short = 0
        Dim spInput_Type As Short = 0
        Dim spInput_Speed As Short = 0
        Dim spInput_Value As Short = 0

        ' The suffix of this name ("Unit", "Type" or "Speed") decides which label is updated
        ' below.
        sControlName = sender.Name.ToString

        ' A combo with no selection (-1) is treated as index 0, so an empty unit choice falls back
        ' to the metric labels.
        If cboxVibrationCalculator_Input_Unit.SelectedIndex <> -1 Then spInput_Unit = cboxVibrationCalculator_Input_Unit.SelectedIndex
        If cboxVibrationCalculator_Input_Type.SelectedIndex <> -1 Then spInput_Type = cboxVibrationCalculator_Input_Type.SelectedIndex
        If cboxVibrationCalculator_Input_Speed.SelectedIndex <> -1 Then spInput_Speed = cboxVibrationCalculator_Input_Speed.SelectedIndex
        If cboxVibrationCalculator_Input_Value.SelectedIndex <> -1 Then spInput_Value = cboxVibrationCalculator_Input_Value.SelectedIndex

        If sControlName.EndsWith("Value") Then

        End If

        'Byla zmena na unit nebo type ?
        If sControlName.EndsWith("Unit") Or sControlName.EndsWith("Type") Then

            ' Uses the Type combo's raw index rather than spInput_Type, so with no type selected
            ' (-1) no case matches and the label keeps its old text. For example, Type 1 with Unit
            ' 1 gives "inch/s".
            Select Case cboxVibrationCalculator_Input_Type.SelectedIndex
                Case 0
                    Select Case spInput_Unit
                        Case 0
                            lblVibrationCalculator_Unit_Value.Text = "μm"
                        Case 1
                            lblVibrationCalculator_Unit_Value.Text = "mils"
                    End Select
                Case 1
                    Select Case spInput_Unit
                        Case 0
                            lblVibrationCalculator_Unit_Value.Text = "mm/s"
                        Case 1
                            lblVibrationCalculator_Unit_Value.Text = "inch/s"
                    End Select
                Case 2
                    Select Case spInput_Unit
                        Case 0
                            ' Acceleration is shown in g for both unit systems.
                            lblVibrationCalculator_Unit_Value.Text = "g"
                        Case 1
                            lblVibrationCalculator_Unit_Value.Text = "g"
                    End Select
            End Select

        End If

        'Nastaveni jednotek
        If sControlName.EndsWith("Speed") Then

            ' Index 0 labels the speed in rpm and index 1 in Hz; any other index leaves the label
            ' as it is.
            Select Case cboxVibrationCalculator_Input_Speed.SelectedIndex
                Case 0
                    lblVibrationCalculator_Unit_Speed.Text = "rpm"
                Case 1
                    lblVibrationCalculator_Unit_Speed.Text = "Hz"
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Refills all four calculator combo boxes from the language resources. Outside initialization
    ''' it keeps the current selections, because Items.Clear resets SelectedIndex to -1. During
    ''' initialization it uses the saved settings instead.
    ''' </summary>
    Public Sub prVibrationCalculatorCreate_Input()

        Dim iCalculatorUnit As UInt16
        Dim iCalculatorType As UInt16
        Dim iCalculatorSpeed As UInt16
        Dim iCalculatorValue As UInt16

        If blnInicialization = False Then
            ' A combo with no selection gives -1, which cannot convert to UInt16 and throws an
            ' OverflowException; this routine has no handler, so the exception reaches the caller.
            iCalculatorUnit = cboxVibrationCalculator_Input_Unit.SelectedIndex
            iCalculatorType = cboxVibrationCalculator_Input_Type.SelectedIndex
            iCalculatorSpeed = cboxVibrationCalculator_Input_Speed.SelectedIndex
            iCalculatorValue = cboxVibrationCalculator_Input_Value.SelectedIndex
        Else
            ' The saved index must fit the item count added below: a value of 2 or more for unit
            ' or speed, or 3 or more for type or value, makes the SelectedIndex assignment throw.
            iCalculatorUnit = My.Settings.cnstVibrationCalculatorUnit
            iCalculatorType = My.Settings.cnstVibrationCalculatorType
            iCalculatorSpeed = My.Settings.cnstVibrationCalculatorSpeed
            iCalculatorValue = My.Settings.cnstVibrationCalculatorValue
        End If

        'Nastaveni unit vlevo nahore
        With cboxVibrationCalculator_Input_Unit
            .BeginUpdate()
            .Items.Clear()
            .Items.Add(My.Resources.resLanguageResource.Units_Metric)
            .Items.Add(My.Resources.resLanguageResource.Units_Imperial)
            .EndUpdate()
            ' Assigning SelectedIndex after EndUpdate changes it from -1, which raises the combo's
            ' SelectedIndexChanged event.
            .SelectedIndex = iCalculatorUnit
        End With

        'Nastaveni typu vlevo
        With cboxVibrationCalculator_Input_Type
            .BeginUpdate()
            .Items.Clear()
            .Items.Add(My.Resources.resLanguageResource.ModeSignal_Calculator_Input_Displacement)
            .Items.Add(My.Resources.resLanguageResource.ModeSignal_Calculator_Input_Velocity)
            .Items.Add(My.Resources.resLanguageResource.ModeSignal_Calculator_Input_Acceleration)
            .EndUpdate()
            ' The item order here (displacement, velocity, acceleration) matches the index cases
            ' used in prVibrationCalculator_SelectedIndexChange.
            .SelectedIndex = iCalculatorType
        End With

        'Nastaveni typu vlevo
        With cboxVibrationCalculator_Input_Speed
            .BeginUpdate()
            .Items.Clear()
            .Items.Add(My.Resources.resLanguageResource.ModeVibrationCalculator_Speed_Speed)
            .Items.Add(My.Resources.resLanguageResource.ModeVibrationCalculator_Speed_Frequency)
            .EndUpdate()
            ' Item order is speed first, then frequency, matching index 0 giving rpm and index 1
            ' giving Hz in the change handler.
            .SelectedIndex = iCalculatorSpeed
        End With

        'Nastaveni typu vlevo
        With cboxVibrationCalculator_Input_Value
            .BeginUpdate()
            .Items.Clear()
            .Items.Add(My.Resources.resLanguageResource.ModeVibrationCalculator_Value_RMS)
            .Items.Add(My.Resources.resLanguageResource.ModeVibrationCalculator_Value_0P)
            .Items.Add(My.Resources.resLanguageResource.ModeVibrationCalculator_Value_PP)
            .EndUpdate()
            ' The value choices are listed in the order RMS, 0-P, P-P, so index 0 selects RMS.
            .SelectedIndex = iCalculatorValue
        End With

    End Sub

#End Region

End Module
