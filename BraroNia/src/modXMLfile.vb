' Reads and writes the application's XML files: a lookup of the latest update version, a full
' device setting file rooted at FG320-SETTING, and a sensor list rooted at FG-SENSOR. Each save
' routine streams elements with XmlTextWriter from module-level globals, form controls and
' My.Settings. The matching load routine walks the file node by node with XmlTextReader, matches
' element names and copies the text node that follows back into the same globals and arrays.
' Setting and sensor files share one layout: header elements, then a setup block of setting
' elements whose id attribute chooses the array index that later child values are stored under.
' Loaders reject a file whose first node is not the expected root, and every routine reports
' exceptions through prError_Information and prError_Message instead of rethrowing them.
Imports System.IO

''' <summary>
''' The routines keep no state of their own. Every value they read or write lives in globals,
''' controls and settings declared outside this module, so each assignment is visible to the rest of
''' the program as soon as it runs, even when a later step fails.
''' </summary>
Module modXMLfile
    ''' <summary>
    ''' Scans for the first element whose name contains strHardwareType and ends with v320, and
    ''' whose very next node is a version element; that element's text becomes strUpdateVersion. If
    ''' nothing matches, strUpdateVersion keeps whatever it held before the call, so a caller that
    ''' needs to detect a missing entry must compare against its earlier value.
    ''' </summary>
    Public Sub prLoadXMLfile_Update(ByVal sFileNameWithPath As String)
        ' The constructor only records the path, and the file is opened on the first Read. A
        ' missing or locked file therefore raises its exception inside the Try and is reported
        ' rather than escaping to the caller.
        Dim XMLdoc As New Xml.XmlTextReader(sFileNameWithPath)

        Try
            ' With whitespace nodes dropped, one Read after a start tag lands directly on that
            ' element's text or on the next element. The single Read calls that follow each match
            ' rely on this, here and in the other loaders.
            XMLdoc.WhitespaceHandling = Xml.WhitespaceHandling.None 'ignore indentation of child elements
            ' Clearing the resolver means DTDs and external entities referenced by the file are
            ' not fetched while it is parsed.
            XMLdoc.XmlResolver = Nothing
            'Read until end of file
            Do While XMLdoc.Read
                'Find element with tag containing strHardwareType and ending with v320
                If InStr(XMLdoc.Name, strHardwareType, CompareMethod.Text) <> 0 And XMLdoc.Name.EndsWith("v320") Then
                    ' The name test compares text without regard to case through InStr, but
                    ' EndsWith is case-sensitive. For example, with a hardware type value of ABC,
                    ' an element named xabc-v320 matches while ABC-V320 does not. This Read steps
                    ' to the node straight after the matching start tag. If that node is not named
                    ' version, the scan simply continues from there.
                    XMLdoc.Read()
                    If XMLdoc.Name = "version" Then
                        ' Moves onto the text node inside version. Value on that text node is the
                        ' version string, whereas Value on the element node itself would be empty.
                        XMLdoc.Read()
                        'Read new update version from xml file
                        strUpdateVersion = XMLdoc.Value
                        ' Leaving the loop at the first match means later entries that also match
                        ' are never considered.
                        Exit Do
                    End If
                End If
            Loop
            XMLdoc.Close()
        Catch ex As Exception
            ' Errors are reported, not rethrown. The caller carries on with strUpdateVersion
            ' unchanged, and the message names this routine and includes the stack trace.
            Call prError_Information()
            Call prError_Message("modXMLFile - prLoadXMLfile_Update", ex.Message & ex.StackTrace)
        Finally
            ' The Finally block closes the reader on every path, including after an exception or
            ' an early exit, so the file is released even when parsing fails.
            XMLdoc.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Restores a setting file written by prSaveXMLfile_Setting in two phases. First, the streaming
    ''' loop copies every recognised element into globals, My.Settings, controls and the
    ''' arrRampConfiguration entry named by the latest setting id. Then the block after the loop
    ''' calls the UI routines that rebuild the form from those values. Because the rebuild runs only
    ''' after the whole file is read, the position of most elements does not matter; the ramp timing
    ''' values are the exception, as noted at their cases.
    ''' </summary>
    Public Sub prLoadXMLfile_Setting(ByVal sFileNameWithPath As String)
        ' Index into arrRampConfiguration for the setting element being read. It changes only when
        ' a setting element with an id attribute is met, so every per-step element is stored under
        ' the most recent id. Its starting value of 1 applies to any per-step element that appears
        ' before the first setting element.
        Dim iID As UShort
        Dim strLanguageHeader, strUnitHeader, strDescription, strDateToday, strTimeToday, strComPort As String
        Dim XMLdoc As New Xml.XmlTextReader(sFileNameWithPath)

        Try
            ' These locals hold header values that are applied only after parsing. They start
            ' empty, so a file without, for example, a description element leaves the description
            ' box blank instead of failing.
            strLanguageHeader = ""
            strUnitHeader = ""
            strDescription = ""
            strDateToday = ""
            strTimeToday = ""
            strComPort = ""

            ' Same whitespace rule as in the update lookup; every Read-then-Value pair inside the
            ' Select below depends on it.
            XMLdoc.WhitespaceHandling = Xml.WhitespaceHandling.None 'ignore indentation of child elements
            XMLdoc.XmlResolver = Nothing
            iID = 1
            'Check if loaded file is Setting    
            XMLdoc.Read()
            ' The first Read must land on the root element, so the file may not begin with an XML
            ' declaration or a comment; the save routine writes neither. A wrong root shows a
            ' message in the current language and returns before anything is changed. If
            ' strLanguage is neither EN nor CZ, no message is shown at all.
            If XMLdoc.Name <> "FG320-SETTING" Then
                If strLanguage = "EN" Then MessageBox.Show("The file header is wrong. The setting was not loaded into application.", My.Settings.cnstApplicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                If strLanguage = "CZ" Then MessageBox.Show("Hlavička souboru je chybná. Nastavení se nenahrálo do aplikace.", My.Settings.cnstApplicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' Exit Sub inside the Try still runs the Finally block, so the reader is closed on
                ' this path too.
                Exit Sub
            End If

            ' Read returns False at the end of the file, which ends the loop. The NodeType test
            ' lets only start tags through. End tags, and text not already consumed by a case
            ' below, are passed over.
            Do While XMLdoc.Read
                If XMLdoc.NodeType = Xml.XmlNodeType.Element Then
                    If XMLdoc.Name = "setting" Then
                        ' A setting element changes the target index for the per-step cases below.
                        ' The save routine writes id 0 for the setup block, and ids from 1 upward
                        ' for ramp steps.
                        If XMLdoc.HasAttributes Then
                            XMLdoc.MoveToAttribute("id")
                            ' The attribute text is converted implicitly to UShort, so it must be
                            ' a whole number from 0 to 65535. Anything else throws, and the Catch
                            ' ends the load at this point.
                            iID = XMLdoc.GetAttribute("id")
                            ' MoveToAttribute left the reader on the id attribute. Returning to
                            ' the element restores Name to setting for the Select, which has no
                            ' case for it, and lets the next Read continue from the element.
                            XMLdoc.MoveToElement()
                        End If
                    End If

                    ' Each case below follows the same pattern: one Read moves from the start tag
                    ' to its text node, and Value is converted implicitly to the type of the
                    ' target. Names with no case pass through unchanged. These include the signal,
                    ' speed, currentdc and current marker elements and the setup wrappers. When
                    ' the same name appears more than once under one id, the last one read wins.
                    Select Case XMLdoc.Name
                        ' Date and time are kept as plain text and shown side by side after
                        ' parsing. They are never parsed as dates, so any text is accepted.
                        Case "date"
                            XMLdoc.Read()
                            strDateToday = XMLdoc.Value

                        Case "time"
                            XMLdoc.Read()
                            strTimeToday = XMLdoc.Value

                        ' The version element sets strHardwareVersion directly, unlike the
                        ' language and units headers, which wait in locals until the form is
                        ' rebuilt.
                        Case "version"
                            XMLdoc.Read()
                            strHardwareVersion = XMLdoc.Value

                        ' The language is held back because it is applied only after prInputClear,
                        ' in the second phase.
                        Case "language"
                            XMLdoc.Read()
                            strLanguageHeader = XMLdoc.Value

                        ' The unit is also held back, so that after parsing it can be compared
                        ' with the unit currently in use.
                        Case "units"
                            XMLdoc.Read()
                            strUnitHeader = XMLdoc.Value

                        ' The save writes 1 or 0 here. Assigning that text to a Boolean converts
                        ' any nonzero number to True, so 1 restores True and 0 restores False.
                        Case "updateautomatic"
                            XMLdoc.Read()
                            blnUpdateAutomatic = XMLdoc.Value

                        ' The text is placed in the description box after parsing. The save
                        ' substitutes the file name when the box is empty, so files written by
                        ' this program always carry some text.
                        Case "description"
                            XMLdoc.Read()
                            strDescription = XMLdoc.Value

                        ' These four values are written into My.Settings immediately, during
                        ' parsing. They therefore change even if a later element throws and the
                        ' load stops partway.
                        Case "default-configuration"
                            XMLdoc.Read()
                            My.Settings.cnstApplication_Default_Configuration = XMLdoc.Value

                        Case "filename-configuration"
                            XMLdoc.Read()
                            My.Settings.cnstApplication_FileName_Configuration = XMLdoc.Value

                        Case "default-sensor"
                            XMLdoc.Read()
                            My.Settings.cnstApplication_Default_Sensor = XMLdoc.Value
                        Case "filename-sensor"
                            XMLdoc.Read()
                            My.Settings.cnstApplication_FileName_Sensor = XMLdoc.Value

                        Case "comport"
                            XMLdoc.Read()
                            strComPort = XMLdoc.Value

                        ' The save routine always writes 0 for this value and the next two
                        ' hardware values, so loading a file produced by it sets all three to 0.
                        Case "hardware-watchdog"
                            XMLdoc.Read()
                            genHardwareWatchDog = XMLdoc.Value

                        Case "hardware-periodlimit"
                            XMLdoc.Read()
                            genHardwarePeriodLimit = XMLdoc.Value

                        Case "hardware-ramptime"
                            XMLdoc.Read()
                            genHardwareRampTime = XMLdoc.Value

                        ' The linear and exponential radio buttons are set straight from the file.
                        ' With 1 and 0 as saved, one ends up checked. Only the exponential state
                        ' is consulted after parsing, to choose the hardware ramp-time curve.
                        Case "hardware-ramptime-linear"
                            XMLdoc.Read()
                            rbtnHardware_RampTime_Linear.Checked = XMLdoc.Value

                        Case "hardware-ramptime-exponential"
                            XMLdoc.Read()
                            rbtnHardware_RampTime_Exponential.Checked = XMLdoc.Value

                        ' The mode text decides, after parsing, which hardware tab is shown and
                        ' which per-mode ramp record is copied into iRampConfiguration. The save
                        ' writes txtHardwareMode unchanged.
                        Case "mode-active"
                            XMLdoc.Read()
                            txtHardwareMode = XMLdoc.Value

                        ' Shows the ramp window after parsing when True.
                        Case "ramp-visible"
                            XMLdoc.Read()
                            blnRampShow = XMLdoc.Value

                        ' ramp-advanced must come before the steptotal, timetotal and timestep
                        ' elements. Each of those cases tests blnRampAdvanced at the moment it is
                        ' read to pick the basic or the advanced record. The save writes it first.
                        ' For example, a file saved in advanced mode sends signal-steptotal 12 to
                        ' iRampAdvanced_ModeSignal and leaves iRampBasic_ModeSignal as it was.
                        Case "ramp-advanced"
                            XMLdoc.Read()
                            blnRampAdvanced = XMLdoc.Value

                        ' Selects cycle or normal/reverse ramp direction once the form is rebuilt.
                        Case "ramp-cycle"
                            XMLdoc.Read()
                            blnRampCycle = XMLdoc.Value

                        Case "ramp-stepmax"
                            XMLdoc.Read()

                        ' Each mode has three ramp timing values: step count, total time and time
                        ' per step. The two If lines exclude each other, so exactly one record
                        ' receives each value.
                        Case "signal-steptotal"
                            XMLdoc.Read()
                            If blnRampAdvanced = False Then iRampBasic_ModeSignal.sStepTotal = XMLdoc.Value
                            If blnRampAdvanced = True Then iRampAdvanced_ModeSignal.sStepTotal = XMLdoc.Value

                        Case "signal-timetotal"
                            XMLdoc.Read()
                            If blnRampAdvanced = False Then iRampBasic_ModeSignal.sTimeTotal = XMLdoc.Value
                            If blnRampAdvanced = True Then iRampAdvanced_ModeSignal.sTimeTotal = XMLdoc.Value

                        Case "signal-timestep"
                            XMLdoc.Read()
                            If blnRampAdvanced = False Then iRampBasic_ModeSignal.sTimeStep = XMLdoc.Value
                            If blnRampAdvanced = True Then iRampAdvanced_ModeSignal.sTimeStep = XMLdoc.Value

                        ' Same choice between basic and advanced record for speed mode, again
                        ' driven by the ramp-advanced flag already read.
                        Case "speed-steptotal"
                            XMLdoc.Read()
                            If blnRampAdvanced = False Then iRampBasic_ModeSpeed.sStepTotal = XMLdoc.Value
                            If blnRampAdvanced = True Then iRampAdvanced_ModeSpeed.sStepTotal = XMLdoc.Value

                        Case "speed-timetotal"
                            XMLdoc.Read()
                            If blnRampAdvanced = False Then iRampBasic_ModeSpeed.sTimeTotal = XMLdoc.Value
                            If blnRampAdvanced = True Then iRampAdvanced_ModeSpeed.sTimeTotal = XMLdoc.Value

                        Case "speed-timestep"
                            XMLdoc.Read()
                            If blnRampAdvanced = False Then iRampBasic_ModeSpeed.sTimeStep = XMLdoc.Value
                            If blnRampAdvanced = True Then iRampAdvanced_ModeSpeed.sTimeStep = XMLdoc.Value

                        ' The current DC timing values go to the DC record for the active ramp
                        ' kind only. The other kind's record keeps whatever it held before the
                        ' load.
                        Case "currentdc-steptotal"
                            XMLdoc.Read()
                            If blnRampAdvanced = False Then iRampBasic_ModeCurrentDC.sStepTotal = XMLdoc.Value
                            If blnRampAdvanced = True Then iRampAdvanced_ModeCurrentDC.sStepTotal = XMLdoc.Value

                        Case "currentdc-timetotal"
                            XMLdoc.Read()
                            If blnRampAdvanced = False Then iRampBasic_ModeCurrentDC.sTimeTotal = XMLdoc.Value
                            If blnRampAdvanced = True Then iRampAdvanced_ModeCurrentDC.sTimeTotal = XMLdoc.Value

                        Case "currentdc-timestep"
                            XMLdoc.Read()
                            If blnRampAdvanced = False Then iRampBasic_ModeCurrentDC.sTimeStep = XMLdoc.Value
                            If blnRampAdvanced = True Then iRampAdvanced_ModeCurrentDC.sTimeStep = XMLdoc.Value

                        ' AC current mode follows the same rule. Together these cases fill all
                        ' four mode records that the mode selection after the loop chooses from.
                        Case "current-steptotal"
                            XMLdoc.Read()
                            If blnRampAdvanced = False Then iRampBasic_ModeCurrent.sStepTotal = XMLdoc.Value
                            If blnRampAdvanced = True Then iRampAdvanced_ModeCurrent.sStepTotal = XMLdoc.Value

                        Case "current-timetotal"
                            XMLdoc.Read()
                            If blnRampAdvanced = False Then iRampBasic_ModeCurrent.sTimeTotal = XMLdoc.Value
                            If blnRampAdvanced = True Then iRampAdvanced_ModeCurrent.sTimeTotal = XMLdoc.Value

                        Case "current-timestep"
                            XMLdoc.Read()
                            If blnRampAdvanced = False Then iRampBasic_ModeCurrent.sTimeStep = XMLdoc.Value
                            If blnRampAdvanced = True Then iRampAdvanced_ModeCurrent.sTimeStep = XMLdoc.Value

                        ' Combo indices pass through CUShort. An index of -1, which is saved for a
                        ' box with nothing selected, raises an overflow, and the Catch then ends
                        ' the load before the form is rebuilt. Files saved in basic mode contain
                        ' no vibcalc elements, so these boxes keep their current selection.
                        Case "vibcalc-unit"
                            XMLdoc.Read()
                            cboxVibrationCalculator_Input_Unit.SelectedIndex = CUShort(XMLdoc.Value)

                        Case "vibcalc-type"
                            XMLdoc.Read()
                            cboxVibrationCalculator_Input_Type.SelectedIndex = CUShort(XMLdoc.Value)

                        Case "vibcalc-speed"
                            XMLdoc.Read()
                            cboxVibrationCalculator_Input_Speed.SelectedIndex = CUShort(XMLdoc.Value)

                        Case "vibcalc-speed-value"
                            XMLdoc.Read()
                            ' The numeric boxes receive the text converted to Decimal. A value
                            ' outside a box's Minimum to Maximum makes the NumericUpDown throw,
                            ' which also stops the load.
                            numVibrationCalculator_Input_ValueSpeed.Value = XMLdoc.Value

                        Case "vibcalc-value"
                            XMLdoc.Read()
                            cboxVibrationCalculator_Input_Value.SelectedIndex = CUShort(XMLdoc.Value)

                        Case "vibcalc-value-value"
                            XMLdoc.Read()
                            numVibrationCalculator_Input_Value.Value = XMLdoc.Value
                            ' ************************************************************************
                            'SIGNAL        
                        Case ("calculator-signal-input")
                            ' From here on, every value goes into arrRampConfiguration(iID). Under
                            ' id 0 these are the main setup values of each mode; under ids from 1
                            ' upward, each setting is one ramp step. For example, a
                            ' signal-frequency inside setting id 3 overwrites only
                            ' arrRampConfiguration(3).sSignalFrequency.
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sCalculatorSignalInput = XMLdoc.Value

                        Case ("calculator-signal-inputtype")
                            XMLdoc.Read()
                            ' The calculator names occur only in the id 0 block of a saved file,
                            ' so in practice these fields are filled for entry 0 alone. The type
                            ' and step values are combo-box positions.
                            arrRampConfiguration(iID).sCalculatorSignalInputType = XMLdoc.Value

                        Case ("calculator-signal-inputstep")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sCalculatorSignalInputStep = XMLdoc.Value

                        Case ("calculator-signal-output")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sCalculatorSignalOutput = XMLdoc.Value

                        Case ("calculator-signal-outputtype")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sCalculatorSignalOutputType = XMLdoc.Value

                        Case ("calculator-signal-outputstep")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sCalculatorSignalOutputStep = XMLdoc.Value

                        Case ("calculator-signal-sensor")
                            XMLdoc.Read()
                            ' The sensor choice is a position in the sensor combo list, stored in
                            ' the entry like the other calculator values.
                            arrRampConfiguration(iID).sCalculatorSignalSensor = XMLdoc.Value

                        Case ("signal-active")
                            XMLdoc.Read()
                            ' Active flags appear only in ramp step blocks, with ids from 1
                            ' upward. Entry 0 keeps whatever active flag it had, because the setup
                            ' block writes none.
                            arrRampConfiguration(iID).sSignalActive = XMLdoc.Value

                        Case ("signal-frequency")
                            XMLdoc.Read()
                            ' signal-frequency occurs both in the setup block and in every ramp
                            ' step, so the current id alone decides which entry receives it.
                            arrRampConfiguration(iID).sSignalFrequency = XMLdoc.Value

                        Case ("signal-amplitude")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sSignalAmplitude = XMLdoc.Value

                        Case ("signal-signalshape")
                            XMLdoc.Read()
                            ' The signal shape is stored as text, exactly as it was written.
                            arrRampConfiguration(iID).sSignalShape = XMLdoc.Value

                        Case ("signal-dcoffset")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sSignalDCOffset = XMLdoc.Value

                        Case ("signal-keyangle")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sSignalKeyAngle = XMLdoc.Value

                        Case ("signal-keypulselength")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sSignalKeyPulseLength = XMLdoc.Value

                        Case ("signal-order")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sSignalOrder = XMLdoc.Value

                        Case ("signal-keylevelhigh")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sSignalKeyLevelHigh = XMLdoc.Value

                        Case ("signal-keylevellow")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sSignalKeyLevelLow = XMLdoc.Value

                        Case ("signal-frequencystep")
                            XMLdoc.Read()
                            ' Step and range elements hold combo-box positions saved from the id 0
                            ' block. They land in entry 0, because ramp step blocks never contain
                            ' them.
                            arrRampConfiguration(iID).sSignalFrequencyStep = XMLdoc.Value

                        Case ("signal-amplitudestep")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sSignalAmplitudeStep = XMLdoc.Value

                        Case ("signal-dcoffsetstep")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sSignalDCOffsetStep = XMLdoc.Value

                        Case ("signal-keyanglestep")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sSignalKeyAngleStep = XMLdoc.Value

                        Case ("signal-keypulselengthstep")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sSignalKeyPulseLengthStep = XMLdoc.Value

                        Case ("signal-orderstep")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sSignalOrderStep = XMLdoc.Value

                        Case ("signal-keylevellowstep")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sSignalKeyLevelLowStep = XMLdoc.Value

                        Case ("signal-keylevelhighstep")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sSignalKeyLevelHighStep = XMLdoc.Value

                        Case ("signal-frequencyrange")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sSignalFrequencyRange = XMLdoc.Value

                        Case ("signal-amplituderange")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sSignalAmplitudeRange = XMLdoc.Value

                        Case ("signal-dcoffsetrange")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sSignalDCOffsetRange = XMLdoc.Value

                        Case ("signal-keyanglerange")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sSignalKeyAngleRange = XMLdoc.Value

                        Case ("signal-keypulselengthrange")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sSignalKeyPulseLengthRange = XMLdoc.Value

                        Case ("signal-orderrange")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sSignalOrderRange = XMLdoc.Value

                        Case ("signal-keylevellowrange")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sSignalKeyLevelLowRange = XMLdoc.Value

                        Case ("signal-keylevelhighrange")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sSignalKeyLevelHighRange = XMLdoc.Value
                            ' ************************************************************************
                            ' SIGNAL DC
                        Case ("calculator-signaldc-input")
                            XMLdoc.Read()
                            ' Signal DC values exist only in the setup block. Ramp step blocks
                            ' carry no signaldc group, so no step entry receives them.
                            arrRampConfiguration(iID).sCalculatorSignalDCInput = XMLdoc.Value

                        Case ("calculator-signaldc-inputminimum")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sCalculatorSignalDCInputMin = XMLdoc.Value

                        Case ("calculator-signaldc-inputmaximum")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sCalculatorSignalDCInputMax = XMLdoc.Value

                        Case ("calculator-signaldc-output")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sCalculatorSignalDCOutput = XMLdoc.Value

                        Case ("calculator-signaldc-outputminimum")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sCalculatorSignalDCOutputMin = XMLdoc.Value

                        Case ("calculator-signaldc-outputmaximum")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sCalculatorSignalDCOutputMax = XMLdoc.Value

                        Case ("calculator-signaldc-outputstep")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sCalculatorSignalDCOutputStep = XMLdoc.Value

                        Case ("calculator-signaldc-inversion")
                            XMLdoc.Read()
                            ' The inversion flag is saved as 1 or 0 from a check box and stored in
                            ' the entry as read.
                            arrRampConfiguration(iID).sCalculatorSignalDCInversion = XMLdoc.Value

                        Case ("signaldc-active")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sSignalDCActive = XMLdoc.Value

                        Case ("signaldc-dcoffset")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sSignalDCDCOffset = XMLdoc.Value

                        Case ("signaldc-dcoffsetstep")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sSignalDCDCOffsetStep = XMLdoc.Value

                        Case ("signaldc-dcoffsetrange")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sSignalDCDCOffsetRange = XMLdoc.Value
                            ' ************************************************************************
                            'SPEED

                        Case ("speed-active")
                            XMLdoc.Read()
                            ' speed-active, like the other active flags, comes only from ramp step
                            ' blocks.
                            arrRampConfiguration(iID).sSpeedActive = XMLdoc.Value

                        Case ("speed-frequency")
                            XMLdoc.Read()
                            ' Frequency, speed and teeth are saved both for the setup and for each
                            ' ramp step. The step blocks write only these three, without their
                            ' step and range positions.
                            arrRampConfiguration(iID).sSpeedFrequency = XMLdoc.Value

                        Case ("speed-speed")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sSpeedSpeed = XMLdoc.Value

                        Case ("speed-teeth")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sSpeedTeeth = XMLdoc.Value

                        Case ("speed-frequencystep")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sSpeedFrequencyStep = XMLdoc.Value

                        Case ("speed-speedstep")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sSpeedSpeedStep = XMLdoc.Value

                        Case ("speed-teethstep")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sSpeedTeethStep = XMLdoc.Value

                        Case ("speed-frequencyrange")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sSpeedFrequencyRange = XMLdoc.Value

                        Case ("speed-speedrange")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sSpeedSpeedRange = XMLdoc.Value

                        Case ("speed-teethrange")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sSpeedTeethRange = XMLdoc.Value

                        Case ("speed-rbtnfrequency")
                            XMLdoc.Read()
                            ' The two speed-mode radio states are kept as separate 1/0 fields of
                            ' entry 0. This routine does not apply them to the radio buttons.
                            arrRampConfiguration(iID).sSpeedRbtnFrequency = XMLdoc.Value

                        Case ("speed-rbtnspeedteeth")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sSpeedRbtnSpeedTeeth = XMLdoc.Value

                        Case ("speed-ramptimetotal")
                            XMLdoc.Read()
                            ' The speed ramp's total time, acceleration and start/stop speeds are
                            ' written only in the setup block, so they always go into entry 0.
                            arrRampConfiguration(iID).sSpeedRampTimeTotal = XMLdoc.Value

                        Case ("speed-rampacceleration")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sSpeedRampAcceleration = XMLdoc.Value

                        Case ("speed-rampspeedstart")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sSpeedRampSpeedStart = XMLdoc.Value

                        Case ("speed-rampspeedstop")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sSpeedRampSpeedStop = XMLdoc.Value
                            ' ************************************************************************
                            'CURRENT DC

                        Case ("calculator-currentdc-input")
                            XMLdoc.Read()
                            ' Current DC calculator values come from the setup block. Their order
                            ' in the file does not matter, because each name has its own case.
                            arrRampConfiguration(iID).sCalculatorCurrentDCInput = XMLdoc.Value

                        Case ("calculator-currentdc-output")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sCalculatorCurrentDCOutput = XMLdoc.Value

                        Case ("calculator-currentdc-outputunit")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sCalculatorCurrentDCOutputUnit = XMLdoc.Value

                        Case ("calculator-currentdc-outputminimum")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sCalculatorCurrentDCOutputMin = XMLdoc.Value

                        Case ("calculator-currentdc-outputmaximum")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sCalculatorCurrentDCOutputMax = XMLdoc.Value

                        Case ("currentdc-active")
                            XMLdoc.Read()
                            ' currentdc-active and currentdc-current are the two current DC values
                            ' a ramp step carries.
                            arrRampConfiguration(iID).sCurrentDCActive = XMLdoc.Value

                        Case ("currentdc-current")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sCurrentDCCurrent = XMLdoc.Value

                        Case ("currentdc-currentstep")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sCurrentDCCurrentStep = XMLdoc.Value

                        Case ("currentdc-currentrange")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sCurrentDCCurrentRange = XMLdoc.Value
                            ' ************************************************************************
                            ' CURRENT

                        Case ("current-active")
                            XMLdoc.Read()
                            ' The current-mode values mirror the signal-mode set: output values in
                            ' every block; step and range positions in the setup block only.
                            arrRampConfiguration(iID).sCurrentActive = XMLdoc.Value

                        Case ("current-frequency")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sCurrentFrequency = XMLdoc.Value

                        Case ("current-amplitude")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sCurrentAmplitude = XMLdoc.Value

                        Case ("current-signalshape")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sCurrentShape = XMLdoc.Value

                        Case ("current-dcoffset")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sCurrentDCOffset = XMLdoc.Value

                        Case ("current-keyangle")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sCurrentKeyAngle = XMLdoc.Value

                        Case ("current-keypulselength")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sCurrentKeyPulseLength = XMLdoc.Value

                        Case ("current-order")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sCurrentOrder = XMLdoc.Value

                        Case ("current-keylevellow")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sCurrentKeyLevelLow = XMLdoc.Value

                        Case ("current-keylevelhigh")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sCurrentKeyLevelHigh = XMLdoc.Value

                        Case ("current-frequencystep")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sCurrentFrequencyStep = XMLdoc.Value

                        Case ("current-amplitudestep")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sCurrentAmplitudeStep = XMLdoc.Value

                        Case ("current-dcoffsetstep")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sCurrentDCOffsetStep = XMLdoc.Value

                        Case ("current-keyanglestep")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sCurrentKeyAngleStep = XMLdoc.Value

                        Case ("current-keypulselengthstep")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sCurrentKeyPulseLengthStep = XMLdoc.Value

                        Case ("current-orderstep")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sCurrentOrderStep = XMLdoc.Value

                        Case ("current-keylevellowstep")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sCurrentKeyLevelLowStep = XMLdoc.Value

                        Case ("current-keylevelhighstep")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sCurrentKeyLevelHighStep = XMLdoc.Value

                        Case ("current-frequencyrange")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sCurrentFrequencyRange = XMLdoc.Value

                        Case ("current-amplituderange")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sCurrentAmplitudeRange = XMLdoc.Value

                        Case ("current-dcoffsetrange")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sCurrentDCOffsetRange = XMLdoc.Value

                        Case ("current-keyanglerange")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sCurrentKeyAngleRange = XMLdoc.Value

                        Case ("current-keypulselengthrange")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sCurrentKeyPulseLengthRange = XMLdoc.Value

                        Case ("current-orderrange")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sCurrentOrderRange = XMLdoc.Value

                        Case ("current-keylevellowrange")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sCurrentKeyLevelLowRange = XMLdoc.Value

                        Case ("current-keylevelhighrange")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sCurrentKeyLevelHighRange = XMLdoc.Value

                        Case ("current-rbtndc")
                            ' The four current-mode radio states are stored as 1/0 fields of the
                            ' entry, not applied to controls here.
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sCurrentRbtnDC = XMLdoc.Value

                        Case ("current-rbtndcac")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sCurrentRbtnDCAC = XMLdoc.Value

                        Case ("current-rbtndcackppassive")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sCurrentRbtnDCACKPPassive = XMLdoc.Value

                        Case ("current-rbtndcackp")
                            XMLdoc.Read()
                            arrRampConfiguration(iID).sCurrentRbtnDCACKP = XMLdoc.Value
                    End Select
                End If
            Loop
            ' The reader is closed before the form is rebuilt, since the UI routines below use
            ' only the values already copied.
            XMLdoc.Close()

            'Load parameters from XML file and show in application
            Call prInputClear()

            ' prInputClear runs first, so the values applied next go onto an emptied form. The
            ' language then comes from the file. A file without a language element sets
            ' strLanguage to an empty string, and later language-dependent messages in this module
            ' are then not shown.
            strLanguage = strLanguageHeader 'Change of language and load translated text into application
            Call prLanguage(strLanguage)
            ' Units are recalculated with the file's unit only when it differs from the current
            ' one. For example, a current unit X and a file unit Y set strUnit to Y and pass Y on.
            ' Equal units pass an empty string instead.
            If strUnit <> strUnitHeader Then
                strUnit = strUnitHeader
                Call prCalculator_Units(strUnit)
            Else
                Call prCalculator_Units("")
            End If
            'Show ramp window
            If blnRampShow Then Call prRamp_Show()
            'Load ramp mode (basic/advanced)
            If blnRampAdvanced Then
                ' Checking the radio button and calling the matching ramp routine keeps the
                ' visible mode and the ramp layout in line with blnRampAdvanced as loaded.
                rbtnRampConfiguration_Mode_Advanced.Checked = True
                Call prRamp_Advanced()
            Else
                rbtnRampConfiguration_Mode_Basic.Checked = True
                Call prRamp_Basic()
            End If

            If blnRampCycle Then
                ' Cycle mode also sets blnRampCycle_Forward to True, so a loaded cyclic ramp
                ' starts going forward. Normal/reverse mode leaves that flag untouched.
                rbtnRampConfiguration_Mode_Cycle.Checked = True
                blnRampCycle_Forward = True
            Else
                rbtnRampConfiguration_Mode_NormalReverse.Checked = True
            End If
            ' The ramp-time curve is read back from the exponential radio button, whose state came
            ' from the file during parsing. The resulting flag is both stored and passed to
            ' prHardware_Speed_RampTime.
            blnHardware_Speed_RampTime = rbtnHardware_RampTime_Exponential.Checked
            Call prHardware_Speed_RampTime(blnHardware_Speed_RampTime)
            'Show ramp time parameters
            Call prSpeedMode_RampTime_Show()
            ' Picks the tab and the ramp record for the saved mode. For example, CURRENT_DC with
            ' advanced ramps copies iRampAdvanced_ModeCurrentDC into iRampConfiguration. Mode text
            ' that matches no case leaves both the tab and iRampConfiguration as they were.
            Select Case txtHardwareMode
                Case "SIGNAL"
                    frmMain.tabHardwareMode.SelectedTab = frmMain.tabHardwareMode_Signal
                    If blnRampAdvanced = False Then iRampConfiguration = iRampBasic_ModeSignal
                    If blnRampAdvanced = True Then iRampConfiguration = iRampAdvanced_ModeSignal
                Case "SPEED"
                    frmMain.tabHardwareMode.SelectedTab = frmMain.tabHardwareMode_Speed
                    If blnRampAdvanced = False Then iRampConfiguration = iRampBasic_ModeSpeed
                    If blnRampAdvanced = True Then iRampConfiguration = iRampAdvanced_ModeSpeed
                Case "CURRENT_DC"
                    frmMain.tabHardwareMode.SelectedTab = frmMain.tabHardwareMode_CurrentDC
                    If blnRampAdvanced = False Then iRampConfiguration = iRampBasic_ModeCurrentDC
                    If blnRampAdvanced = True Then iRampConfiguration = iRampAdvanced_ModeCurrentDC
                Case "CURRENT"
                    frmMain.tabHardwareMode.SelectedTab = frmMain.tabHardwareMode_Current
                    If blnRampAdvanced = False Then iRampConfiguration = iRampBasic_ModeCurrent
                    If blnRampAdvanced = True Then iRampConfiguration = iRampAdvanced_ModeCurrent
            End Select
            'Load ramp parameters

            numRampConfiguration_StepTotal.Value = iRampConfiguration.sStepTotal
            ' The three numeric boxes show the chosen record's step count and times. A value
            ' outside a box's range throws, and the error is reported through the Catch.
            numRampConfiguration_TimeTotal.Value = iRampConfiguration.sTimeTotal
            numRampConfiguration_TimeStep.Value = iRampConfiguration.sTimeStep
            ' Index 0 is the entry filled from the setting id 0 block, which holds the main values
            ' of every mode.
            Call prConfiguration_ShowData(0)
            'Load ramp configuration data
            If blnRampActive = True Then Call prRampConfiguration_ShowData(iRampConfiguration.sStepTotal)
            ' Date and time are joined with three spaces. For example, date text D and time text T
            ' display as D, three spaces, then T.
            txtRampConfiguration_Description.Text = strDescription
            lblRampConfiguration_DateTime_Value.Text = strDateToday & "   " & strTimeToday
        Catch ex As Exception
            ' An error stops the load at the point where it occurs. Values already copied stay in
            ' place, so the program can be left with only part of a file applied.
            Call prError_Information()
            Call prError_Message("modXMLFile - prLoadXMLfile_Setting", ex.Message & ex.StackTrace)
        Finally
            XMLdoc.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Writes the setting file in the order the loader needs. First come the header values, with
    ''' the ramp-advanced flag ahead of the per-mode ramp timings. Next comes a setup block holding
    ''' one setting, id 0, with the current, step and range values of every mode. When the ramp is
    ''' shown, a ramp block of numbered settings follows. Indentation comes from newline and tab
    ''' text written between elements, which the loader discards.
    ''' </summary>
    Public Sub prSaveXMLfile_Setting(ByVal sFileNameWithPath As String)
        Dim iID As UShort
        Dim strDateToday, strTimeToday As String
        ' These hold the highest ramp step count across all modes, one for the basic records and
        ' one for the advanced ones. The value kept decides which step ids the ramp block writes.
        Dim sngRampStepMax, sngRampStepMax_Advanced, sngRampStepMax_Basic As UShort
        ' Creating the writer creates or truncates the file at once, before any data is gathered.
        ' With Nothing as the encoding, the output is UTF-8, and no declaration is written because
        ' WriteStartDocument is never called.
        Dim objXMLdoc As New Xml.XmlTextWriter(sFileNameWithPath, Nothing)

        Try
            ' The date uses literal hyphens between a four-digit year, month and day. In the time
            ' pattern, each colon is replaced by the current culture's time separator, and HH
            ' gives a 24-hour clock.
            strDateToday = Format(Date.Today, "yyyy-MM-dd")
            strTimeToday = Format(DateTime.Now, "HH:mm:ss")
            'Find max ramp step from all modes    
            sngRampStepMax_Basic = Math.Max(iRampConfiguration.sStepTotal, Math.Max(iRampBasic_ModeSignal.sStepTotal, Math.Max(iRampBasic_ModeSpeed.sStepTotal, Math.Max(iRampBasic_ModeCurrentDC.sStepTotal, iRampBasic_ModeCurrent.sStepTotal))))
            sngRampStepMax_Advanced = Math.Max(iRampConfiguration.sStepTotal, Math.Max(iRampAdvanced_ModeSignal.sStepTotal, Math.Max(iRampAdvanced_ModeSpeed.sStepTotal, Math.Max(iRampAdvanced_ModeCurrentDC.sStepTotal, iRampAdvanced_ModeCurrent.sStepTotal))))
            'Set ramp step total
            If blnRampAdvanced = False Then sngRampStepMax = sngRampStepMax_Basic
            ' Exactly one of the two maxima is kept, matching the ramp mode. It is also written
            ' out as ramp-stepmax.
            If blnRampAdvanced = True Then sngRampStepMax = sngRampStepMax_Advanced

            ' The root name must match the loader's header check exactly. Changing it only here
            ' would make every newly saved file fail to load.
            objXMLdoc.WriteStartElement("FG320-SETTING")
            ' These newline strings are text content of the root, not writer formatting. They only
            ' make the file readable and are dropped on load by the reader's whitespace setting.
            objXMLdoc.WriteString(vbNewLine)
            objXMLdoc.WriteStartElement("date")
            objXMLdoc.WriteString(strDateToday)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine)
            objXMLdoc.WriteStartElement("time")
            objXMLdoc.WriteString(strTimeToday)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine)
            objXMLdoc.WriteStartElement("version")
            objXMLdoc.WriteString(strHardwareVersion)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine)
            objXMLdoc.WriteStartElement("language")
            objXMLdoc.WriteString(strLanguage)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine)
            objXMLdoc.WriteStartElement("units")
            objXMLdoc.WriteString(strUnit)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine)
            objXMLdoc.WriteStartElement("updateautomatic")
            ' VB converts True to -1, so CSByte gives -1 and Math.Abs turns it into 1; False gives
            ' 0. Every flag in the file uses this conversion, and the loader turns 1 and 0 back
            ' into True and False.
            objXMLdoc.WriteString(Math.Abs(CSByte(blnUpdateAutomatic)).ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine)
            objXMLdoc.WriteStartElement("description")
            ' An empty description box is replaced by the file name without folder or extension.
            ' For example, saving as setup7.xml stores setup7.
            If txtRampConfiguration_Description.Text = "" Then
                objXMLdoc.WriteString(Path.GetFileNameWithoutExtension(sFileNameWithPath))
            Else
                objXMLdoc.WriteString(txtRampConfiguration_Description.Text)
            End If
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine)
            objXMLdoc.WriteStartElement("default-configuration")
            ' This value goes through the same CSByte and Math.Abs conversion as the flags, so a
            ' True setting is stored as 1.
            objXMLdoc.WriteString(Math.Abs(CSByte(My.Settings.cnstApplication_Default_Configuration)).ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine)
            objXMLdoc.WriteStartElement("filename-configuration")
            objXMLdoc.WriteString(My.Settings.cnstApplication_FileName_Configuration)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine)
            objXMLdoc.WriteStartElement("default-sensor")
            objXMLdoc.WriteString(Math.Abs(CSByte(My.Settings.cnstApplication_Default_Sensor)).ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine)
            objXMLdoc.WriteStartElement("filename-sensor")
            objXMLdoc.WriteString(My.Settings.cnstApplication_FileName_Sensor)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine)
            objXMLdoc.WriteStartElement("comport")
            ' The port name is taken from the serial port object on frmMain at save time.
            objXMLdoc.WriteString(frmMain.COMPort.PortName)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine)
            objXMLdoc.WriteStartElement("hardware-watchdog")
            ' A literal 0 is written for watchdog, period limit and ramp time, whatever the
            ' current genHardware values are.
            objXMLdoc.WriteString(0.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine)
            objXMLdoc.WriteStartElement("hardware-periodlimit")
            objXMLdoc.WriteString(0.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine)
            objXMLdoc.WriteStartElement("hardware-ramptime")
            objXMLdoc.WriteString(0.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine)
            objXMLdoc.WriteStartElement("hardware-ramptime-linear")
            objXMLdoc.WriteString(Math.Abs(CSByte(rbtnHardware_RampTime_Linear.Checked)).ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine)
            objXMLdoc.WriteStartElement("hardware-ramptime-exponential")
            objXMLdoc.WriteString(Math.Abs(CSByte(rbtnHardware_RampTime_Exponential.Checked)).ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine)
            objXMLdoc.WriteStartElement("mode-active")
            ' The mode text is written unchanged. The loader recognises SIGNAL, SPEED, CURRENT_DC
            ' and CURRENT when choosing the tab.
            objXMLdoc.WriteString(txtHardwareMode)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine)
            objXMLdoc.WriteStartElement("ramp-visible")
            objXMLdoc.WriteString(Math.Abs(CSByte(blnRampShow)).ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine)
            objXMLdoc.WriteStartElement("ramp-advanced")
            objXMLdoc.WriteString(Math.Abs(CSByte(blnRampAdvanced)).ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine)
            objXMLdoc.WriteStartElement("ramp-cycle")
            objXMLdoc.WriteString(Math.Abs(CSByte(blnRampCycle)).ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine)
            objXMLdoc.WriteStartElement("ramp-stepmax")
            ' The number is written with its UShort ToString, so it is a plain whole number.
            objXMLdoc.WriteString(sngRampStepMax.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine)
            'Save values of RAMP BASIC
            If blnRampAdvanced = False Then
                ' Only the basic or only the advanced timing records are written, never both, and
                ' both use the same element names. The loader tells them apart solely by the
                ' ramp-advanced flag written earlier.
                objXMLdoc.WriteStartElement("signal-steptotal")
                objXMLdoc.WriteString(iRampBasic_ModeSignal.sStepTotal.ToString)
                objXMLdoc.WriteEndElement()
                objXMLdoc.WriteString(vbNewLine)
                objXMLdoc.WriteStartElement("signal-timetotal")
                objXMLdoc.WriteString(iRampBasic_ModeSignal.sTimeTotal.ToString)
                objXMLdoc.WriteEndElement()
                objXMLdoc.WriteString(vbNewLine)
                objXMLdoc.WriteStartElement("signal-timestep")
                objXMLdoc.WriteString(iRampBasic_ModeSignal.sTimeStep.ToString)
                objXMLdoc.WriteEndElement()
                objXMLdoc.WriteString(vbNewLine)

                objXMLdoc.WriteStartElement("speed-steptotal")
                objXMLdoc.WriteString(iRampBasic_ModeSpeed.sStepTotal.ToString)
                objXMLdoc.WriteEndElement()
                objXMLdoc.WriteString(vbNewLine)
                objXMLdoc.WriteStartElement("speed-timetotal")
                objXMLdoc.WriteString(iRampBasic_ModeSpeed.sTimeTotal.ToString)
                objXMLdoc.WriteEndElement()
                objXMLdoc.WriteString(vbNewLine)
                objXMLdoc.WriteStartElement("speed-timestep")
                objXMLdoc.WriteString(iRampBasic_ModeSpeed.sTimeStep.ToString)
                objXMLdoc.WriteEndElement()
                objXMLdoc.WriteString(vbNewLine)

                objXMLdoc.WriteStartElement("currentdc-steptotal")
                objXMLdoc.WriteString(iRampBasic_ModeCurrentDC.sStepTotal.ToString)
                objXMLdoc.WriteEndElement()
                objXMLdoc.WriteString(vbNewLine)
                objXMLdoc.WriteStartElement("currentdc-timetotal")
                objXMLdoc.WriteString(iRampBasic_ModeCurrentDC.sTimeTotal.ToString)
                objXMLdoc.WriteEndElement()
                objXMLdoc.WriteString(vbNewLine)
                objXMLdoc.WriteStartElement("currentdc-timestep")
                objXMLdoc.WriteString(iRampBasic_ModeCurrentDC.sTimeStep.ToString)
                objXMLdoc.WriteEndElement()
                objXMLdoc.WriteString(vbNewLine)

                objXMLdoc.WriteStartElement("current-steptotal")
                objXMLdoc.WriteString(iRampBasic_ModeCurrent.sStepTotal.ToString)
                objXMLdoc.WriteEndElement()
                objXMLdoc.WriteString(vbNewLine)
                objXMLdoc.WriteStartElement("current-timetotal")
                objXMLdoc.WriteString(iRampBasic_ModeCurrent.sTimeTotal.ToString)
                objXMLdoc.WriteEndElement()
                objXMLdoc.WriteString(vbNewLine)
                objXMLdoc.WriteStartElement("current-timestep")
                objXMLdoc.WriteString(iRampBasic_ModeCurrent.sTimeStep.ToString)
                objXMLdoc.WriteEndElement()
                objXMLdoc.WriteString(vbNewLine)
                '**************************************************************************
            End If
            'Save values of RAMP ADVANCED
            If blnRampAdvanced = True Then
                ' Advanced records use the same twelve element names as the basic branch, in the
                ' same order.
                objXMLdoc.WriteStartElement("signal-steptotal")
                objXMLdoc.WriteString(iRampAdvanced_ModeSignal.sStepTotal.ToString)
                objXMLdoc.WriteEndElement()
                objXMLdoc.WriteString(vbNewLine)
                objXMLdoc.WriteStartElement("signal-timetotal")
                objXMLdoc.WriteString(iRampAdvanced_ModeSignal.sTimeTotal.ToString)
                objXMLdoc.WriteEndElement()
                objXMLdoc.WriteString(vbNewLine)
                objXMLdoc.WriteStartElement("signal-timestep")
                objXMLdoc.WriteString(iRampAdvanced_ModeSignal.sTimeStep.ToString)
                objXMLdoc.WriteEndElement()
                objXMLdoc.WriteString(vbNewLine)

                objXMLdoc.WriteStartElement("speed-steptotal")
                objXMLdoc.WriteString(iRampAdvanced_ModeSpeed.sStepTotal.ToString)
                objXMLdoc.WriteEndElement()
                objXMLdoc.WriteString(vbNewLine)
                objXMLdoc.WriteStartElement("speed-timetotal")
                objXMLdoc.WriteString(iRampAdvanced_ModeSpeed.sTimeTotal.ToString)
                objXMLdoc.WriteEndElement()
                objXMLdoc.WriteString(vbNewLine)
                objXMLdoc.WriteStartElement("speed-timestep")
                objXMLdoc.WriteString(iRampAdvanced_ModeSpeed.sTimeStep.ToString)
                objXMLdoc.WriteEndElement()
                objXMLdoc.WriteString(vbNewLine)

                objXMLdoc.WriteStartElement("currentdc-steptotal")
                objXMLdoc.WriteString(iRampAdvanced_ModeCurrentDC.sStepTotal.ToString)
                objXMLdoc.WriteEndElement()
                objXMLdoc.WriteString(vbNewLine)
                objXMLdoc.WriteStartElement("currentdc-timetotal")
                objXMLdoc.WriteString(iRampAdvanced_ModeCurrentDC.sTimeTotal.ToString)
                objXMLdoc.WriteEndElement()
                objXMLdoc.WriteString(vbNewLine)
                objXMLdoc.WriteStartElement("currentdc-timestep")
                objXMLdoc.WriteString(iRampAdvanced_ModeCurrentDC.sTimeStep.ToString)
                objXMLdoc.WriteEndElement()
                objXMLdoc.WriteString(vbNewLine)

                objXMLdoc.WriteStartElement("current-steptotal")
                objXMLdoc.WriteString(iRampAdvanced_ModeCurrent.sStepTotal.ToString)
                objXMLdoc.WriteEndElement()
                objXMLdoc.WriteString(vbNewLine)
                objXMLdoc.WriteStartElement("current-timetotal")
                objXMLdoc.WriteString(iRampAdvanced_ModeCurrent.sTimeTotal.ToString)
                objXMLdoc.WriteEndElement()
                objXMLdoc.WriteString(vbNewLine)
                objXMLdoc.WriteStartElement("current-timestep")
                objXMLdoc.WriteString(iRampAdvanced_ModeCurrent.sTimeStep.ToString)
                objXMLdoc.WriteEndElement()
                objXMLdoc.WriteString(vbNewLine)
                'VIBRATION CALC parameters
                objXMLdoc.WriteStartElement("vibcalc-unit")
                ' The vibration calculator selections are written only in the advanced branch, so
                ' a file saved in basic mode contains none of them. Each index is -1 when its box
                ' has nothing selected.
                objXMLdoc.WriteString(cboxVibrationCalculator_Input_Unit.SelectedIndex.ToString)
                objXMLdoc.WriteEndElement()
                objXMLdoc.WriteString(vbNewLine)
                objXMLdoc.WriteStartElement("vibcalc-type")
                objXMLdoc.WriteString(cboxVibrationCalculator_Input_Type.SelectedIndex.ToString)
                objXMLdoc.WriteEndElement()
                objXMLdoc.WriteString(vbNewLine)
                objXMLdoc.WriteStartElement("vibcalc-speed")
                objXMLdoc.WriteString(cboxVibrationCalculator_Input_Speed.SelectedIndex.ToString)
                objXMLdoc.WriteEndElement()
                objXMLdoc.WriteString(vbNewLine)
                objXMLdoc.WriteStartElement("vibcalc-speed-value")
                ' Decimal values are formatted with the current culture, and the loader converts
                ' them back with the current culture as well. For example, 2.5 appears as 2,5
                ' under a culture that uses a comma as its decimal separator.
                objXMLdoc.WriteString(numVibrationCalculator_Input_ValueSpeed.Value.ToString)
                objXMLdoc.WriteEndElement()
                objXMLdoc.WriteString(vbNewLine)
                objXMLdoc.WriteStartElement("vibcalc-value")
                objXMLdoc.WriteString(cboxVibrationCalculator_Input_Value.SelectedIndex.ToString)
                objXMLdoc.WriteEndElement()
                objXMLdoc.WriteString(vbNewLine)
                objXMLdoc.WriteStartElement("vibcalc-value-value")
                objXMLdoc.WriteString(numVibrationCalculator_Input_Value.Value.ToString)
                objXMLdoc.WriteEndElement()
                objXMLdoc.WriteString(vbNewLine)
            End If

            ' *******************************************************************
            objXMLdoc.WriteStartElement("setup")
            ' The setup block holds exactly one setting, whose children the loader stores in
            ' arrRampConfiguration(0).
            objXMLdoc.WriteString(vbNewLine & vbTab)

            objXMLdoc.WriteStartElement("setting")
            ' The id value 0 is what sends every following value to entry 0 on load. Ramp steps
            ' use ids from 1.
            objXMLdoc.WriteAttributeString("id", 0.ToString)
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab)
            ' Save values of basic parameters and range from MODE SIGNAL
            objXMLdoc.WriteStartElement("signal")
            ' Marker elements like this one carry a fixed label. The loader has no case for them
            ' and passes them over, so they only group the mode sections for someone reading the
            ' file.
            objXMLdoc.WriteString("ModeSignal")
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)

            objXMLdoc.WriteStartElement("calculator-signal-input")
            ' Calculator values come from globals and from combo-box SelectedIndex; an index is
            ' written as -1 when nothing is selected.
            objXMLdoc.WriteString(genCalculatorInput.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            objXMLdoc.WriteStartElement("calculator-signal-inputtype")
            objXMLdoc.WriteString(cboxCalculatorInput.SelectedIndex.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            objXMLdoc.WriteStartElement("calculator-signal-inputstep")
            objXMLdoc.WriteString(cboxCalculatorStep_Input.SelectedIndex.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            objXMLdoc.WriteStartElement("calculator-signal-output")
            objXMLdoc.WriteString(genCalculatorOutput.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            objXMLdoc.WriteStartElement("calculator-signal-outputtype")
            objXMLdoc.WriteString(cboxCalculatorOutput.SelectedIndex.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            objXMLdoc.WriteStartElement("calculator-signal-outputstep")
            objXMLdoc.WriteString(cboxCalculatorStep_Output.SelectedIndex.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            objXMLdoc.WriteStartElement("calculator-signal-sensor")
            objXMLdoc.WriteString(cboxCalculatorInput_Sensor.SelectedIndex.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)

            objXMLdoc.WriteStartElement("signal-frequency")
            ' These are the signal-mode output values in force at save time. The ramp steps' own
            ' signal values are written later from arrRampConfiguration.
            objXMLdoc.WriteString(genSignalFrequency.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            objXMLdoc.WriteStartElement("signal-amplitude")
            objXMLdoc.WriteString(genSignalAmplitude.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            objXMLdoc.WriteStartElement("signal-signalshape")
            objXMLdoc.WriteString(genSignalSignalShape)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            objXMLdoc.WriteStartElement("signal-dcoffset")
            objXMLdoc.WriteString(genSignalDCoffset.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            objXMLdoc.WriteStartElement("signal-keyangle")
            objXMLdoc.WriteString(genSignalKeyAngle.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            objXMLdoc.WriteStartElement("signal-keypulselength")
            objXMLdoc.WriteString(genSignalKeyPulseLength.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            objXMLdoc.WriteStartElement("signal-order")
            objXMLdoc.WriteString(genSignalOrder.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            objXMLdoc.WriteStartElement("signal-keylevelhigh")
            objXMLdoc.WriteString(genSignalKeyLevelHigh.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            objXMLdoc.WriteStartElement("signal-keylevellow")
            objXMLdoc.WriteString(genSignalKeyLevelLow.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            'Step parameters from MODE SIGNAL
            objXMLdoc.WriteStartElement("signal-frequencystep")
            ' Step and range choices are saved as positions in each combo box's list. They restore
            ' the same choice only if the lists keep their order and length.
            objXMLdoc.WriteString(cboxModeSignalStep_Frequency.SelectedIndex.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            objXMLdoc.WriteStartElement("signal-amplitudestep")
            objXMLdoc.WriteString(cboxModeSignalStep_Amplitude.SelectedIndex.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            objXMLdoc.WriteStartElement("signal-dcoffsetstep")
            objXMLdoc.WriteString(cboxModeSignalStep_DCOffset.SelectedIndex.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            objXMLdoc.WriteStartElement("signal-keyanglestep")
            objXMLdoc.WriteString(cboxModeSignalStep_KeyAngle.SelectedIndex.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            objXMLdoc.WriteStartElement("signal-keypulselengthstep")
            objXMLdoc.WriteString(cboxModeSignalStep_KeyPulseLength.SelectedIndex.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            objXMLdoc.WriteStartElement("signal-orderstep")
            objXMLdoc.WriteString(cboxModeSignalStep_Order.SelectedIndex.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            objXMLdoc.WriteStartElement("signal-keylevelhighstep")
            objXMLdoc.WriteString(cboxModeSignalStep_KeyLevelHigh.SelectedIndex.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            objXMLdoc.WriteStartElement("signal-keylevellowstep")
            objXMLdoc.WriteString(cboxModeSignalStep_KeyLevelLow.SelectedIndex.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            'Range parameters from MODE SIGNAL
            objXMLdoc.WriteStartElement("signal-frequencyrange")
            ' Range positions follow the step positions. They are matched on load by name, not by
            ' position in the file.
            objXMLdoc.WriteString(cboxModeSignalRange_Frequency.SelectedIndex.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            objXMLdoc.WriteStartElement("signal-amplituderange")
            objXMLdoc.WriteString(cboxModeSignalRange_Amplitude.SelectedIndex.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            objXMLdoc.WriteStartElement("signal-dcoffsetrange")
            objXMLdoc.WriteString(cboxModeSignalRange_DCOffset.SelectedIndex.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            objXMLdoc.WriteStartElement("signal-keyanglerange")
            objXMLdoc.WriteString(cboxModeSignalRange_KeyAngle.SelectedIndex.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            objXMLdoc.WriteStartElement("signal-keypulselengthrange")
            objXMLdoc.WriteString(cboxModeSignalRange_KeyPulseLength.SelectedIndex.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            objXMLdoc.WriteStartElement("signal-orderrange")
            objXMLdoc.WriteString(cboxModeSignalRange_Order.SelectedIndex.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            objXMLdoc.WriteStartElement("signal-keylevelhighrange")
            objXMLdoc.WriteString(cboxModeSignalRange_KeyLevelHigh.SelectedIndex.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            objXMLdoc.WriteStartElement("signal-keylevellowrange")
            objXMLdoc.WriteString(cboxModeSignalRange_KeyLevelLow.SelectedIndex.ToString)
            objXMLdoc.WriteEndElement()
            ' The closing text has one tab fewer, so the next mode marker lines up with the signal
            ' marker. Tab depth has no effect on parsing.
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab)
            ' Save values of basic parameters and range from MODE SIGNAL DC
            '********************
            objXMLdoc.WriteStartElement("signaldc")
            objXMLdoc.WriteString("ModeSignalDC")
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)

            objXMLdoc.WriteStartElement("calculator-signaldc-input")
            ' Signal DC mode has only calculator values and a DC offset with its step and range
            ' positions.
            objXMLdoc.WriteString(cboxCalculatorSignalDC_Input.SelectedIndex.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            objXMLdoc.WriteStartElement("calculator-signaldc-inputminimum")
            objXMLdoc.WriteString(genCalculatorSignalDCMin_Input.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            objXMLdoc.WriteStartElement("calculator-signaldc-inputmaximum")
            objXMLdoc.WriteString(genCalculatorSignalDCMax_Input.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            objXMLdoc.WriteStartElement("calculator-signaldc-output")
            objXMLdoc.WriteString(genCalculatorSignalDCValue_Output.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            objXMLdoc.WriteStartElement("calculator-signaldc-outputminimum")
            objXMLdoc.WriteString(genCalculatorSignalDCMin_Output.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            objXMLdoc.WriteStartElement("calculator-signaldc-outputmaximum")
            objXMLdoc.WriteString(genCalculatorSignalDCMax_Output.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            objXMLdoc.WriteStartElement("calculator-signaldc-outputstep")
            objXMLdoc.WriteString(cboxCalculatorSignalDCStep_Output.SelectedIndex.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            objXMLdoc.WriteStartElement("calculator-signaldc-inversion")
            ' The inversion check box is stored as 1 or 0 with the same conversion as the other
            ' flags.
            objXMLdoc.WriteString(Math.Abs(CSByte(chkboxCalculatorSignalDC_Inversion.Checked)).ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            objXMLdoc.WriteStartElement("signaldc-dcoffset")
            objXMLdoc.WriteString(genSignalDCDCoffset.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            objXMLdoc.WriteStartElement("signaldc-dcoffsetstep")
            objXMLdoc.WriteString(cboxModeSignalDCStep_DCOffset.SelectedIndex.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            objXMLdoc.WriteStartElement("signaldc-dcoffsetrange")
            objXMLdoc.WriteString(cboxModeSignalDCRange_DCOffset.SelectedIndex.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab)
            ' Save values of basic parameters and range from MODE SPEED
            '******************************************************
            objXMLdoc.WriteStartElement("speed")
            objXMLdoc.WriteString("ModeSpeed")
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)

            objXMLdoc.WriteStartElement("speed-frequency")
            ' Speed mode's frequency, speed and teeth come from globals, while their step and
            ' range values come from combo positions below.
            objXMLdoc.WriteString(genSpeedFrequency.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            objXMLdoc.WriteStartElement("speed-speed")
            objXMLdoc.WriteString(genSpeedSpeed.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            objXMLdoc.WriteStartElement("speed-teeth")
            objXMLdoc.WriteString(genSpeedTeeth.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            'Step parameters from MODE SPEED
            objXMLdoc.WriteStartElement("speed-frequencystep")
            objXMLdoc.WriteString(cboxModeSpeedStep_Frequency.SelectedIndex.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            objXMLdoc.WriteStartElement("speed-speedstep")
            objXMLdoc.WriteString(cboxModeSpeedStep_Speed.SelectedIndex.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            objXMLdoc.WriteStartElement("speed-teethstep")
            objXMLdoc.WriteString(cboxModeSpeedStep_Teeth.SelectedIndex.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)

            objXMLdoc.WriteStartElement("speed-frequencyrange")
            objXMLdoc.WriteString(cboxModeSpeedRange_Frequency.SelectedIndex.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            objXMLdoc.WriteStartElement("speed-speedrange")
            objXMLdoc.WriteString(cboxModeSpeedRange_Speed.SelectedIndex.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            objXMLdoc.WriteStartElement("speed-teethrange")
            objXMLdoc.WriteString(cboxModeSpeedRange_Teeth.SelectedIndex.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            'Values RBTN from MODE SPEED
            objXMLdoc.WriteStartElement("speed-rbtnfrequency")
            ' The two speed-mode radio buttons are stored as separate 1/0 flags, not as a single
            ' choice.
            objXMLdoc.WriteString(Math.Abs(CSByte(rbtnModeSpeed_Frequency.Checked)).ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            objXMLdoc.WriteStartElement("speed-rbtnspeedteeth")
            objXMLdoc.WriteString(Math.Abs(CSByte(rbtnModeSpeed_SpeedTeeth.Checked)).ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            objXMLdoc.WriteStartElement("speed-ramptimetotal")
            ' The speed ramp values are saved only here, in the setup block, not per ramp step.
            objXMLdoc.WriteString(genSpeedRampTimeTotal.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            objXMLdoc.WriteStartElement("speed-rampacceleration")
            objXMLdoc.WriteString(genSpeedRampAcceleration.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            objXMLdoc.WriteStartElement("speed-rampspeedstart")
            objXMLdoc.WriteString(genSpeedRampSpeedStart.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            objXMLdoc.WriteStartElement("speed-rampspeedstop")
            objXMLdoc.WriteString(genSpeedRampSpeedStop.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab)
            ' Save values of basic parameters and range from MODE CURRENT DC
            '********************
            objXMLdoc.WriteStartElement("currentdc")
            objXMLdoc.WriteString("ModeCurrentDC")
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)

            objXMLdoc.WriteStartElement("calculator-currentdc-input")
            ' The output value is written after its unit, minimum and maximum; the loader matches
            ' each element by name, so this order carries no meaning.
            objXMLdoc.WriteString(cboxCalculatorCurrentDC_Input.SelectedIndex.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            objXMLdoc.WriteStartElement("calculator-currentdc-outputunit")
            objXMLdoc.WriteString(cboxCalculatorCurrentDCUnit_Output.SelectedIndex.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            objXMLdoc.WriteStartElement("calculator-currentdc-outputminimum")
            objXMLdoc.WriteString(genCalculatorCurrentDCMin_Output.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            objXMLdoc.WriteStartElement("calculator-currentdc-outputmaximum")
            objXMLdoc.WriteString(genCalculatorCurrentDCMax_Output.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            objXMLdoc.WriteStartElement("calculator-currentdc-output")
            objXMLdoc.WriteString(genCalculatorCurrentDCValue_Output.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            objXMLdoc.WriteStartElement("currentdc-current")
            objXMLdoc.WriteString(genCurrentDCCurrent.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            'Step parameters from MODE CURRENT DC
            objXMLdoc.WriteStartElement("currentdc-currentstep")
            objXMLdoc.WriteString(cboxModeCurrentDCStep_Current.SelectedIndex.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)

            objXMLdoc.WriteStartElement("currentdc-currentrange")
            objXMLdoc.WriteString(cboxModeCurrentDCRange_Current.SelectedIndex.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab)
            ' Save values of basic parameters and range from MODE CURRENT
            '******************************************************
            objXMLdoc.WriteStartElement("current")
            objXMLdoc.WriteString("ModeCurrent")
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)

            objXMLdoc.WriteStartElement("current-frequency")
            ' Current-mode values follow the same layout as signal mode: output values, then step
            ' positions, then range positions.
            objXMLdoc.WriteString(genCurrentFrequency.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            objXMLdoc.WriteStartElement("current-amplitude")
            objXMLdoc.WriteString(genCurrentAmplitude.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            objXMLdoc.WriteStartElement("current-signalshape")
            objXMLdoc.WriteString(genCurrentSignalShape)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            objXMLdoc.WriteStartElement("current-dcoffset")
            objXMLdoc.WriteString(genCurrentDCoffset.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            objXMLdoc.WriteStartElement("current-keyangle")
            objXMLdoc.WriteString(genCurrentKeyAngle.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            objXMLdoc.WriteStartElement("current-keypulselength")
            objXMLdoc.WriteString(genCurrentKeyPulseLength.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            objXMLdoc.WriteStartElement("current-order")
            objXMLdoc.WriteString(genCurrentOrder.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            objXMLdoc.WriteStartElement("current-keylevelhigh")
            objXMLdoc.WriteString(genCurrentKeyLevelHigh.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            objXMLdoc.WriteStartElement("current-keylevellow")
            objXMLdoc.WriteString(genCurrentKeyLevelLow.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            'Step parameters from MODE CURRENT
            objXMLdoc.WriteStartElement("current-frequencystep")
            objXMLdoc.WriteString(cboxModeCurrentStep_Frequency.SelectedIndex.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            objXMLdoc.WriteStartElement("current-amplitudestep")
            objXMLdoc.WriteString(cboxModeCurrentStep_Amplitude.SelectedIndex.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            objXMLdoc.WriteStartElement("current-dcoffsetstep")
            objXMLdoc.WriteString(cboxModeCurrentStep_DCOffset.SelectedIndex.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            objXMLdoc.WriteStartElement("current-keyanglestep")
            objXMLdoc.WriteString(cboxModeCurrentStep_KeyAngle.SelectedIndex.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            objXMLdoc.WriteStartElement("current-keypulselengthstep")
            objXMLdoc.WriteString(cboxModeCurrentStep_KeyPulseLength.SelectedIndex.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            objXMLdoc.WriteStartElement("current-orderstep")
            objXMLdoc.WriteString(cboxModeCurrentStep_Order.SelectedIndex.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            objXMLdoc.WriteStartElement("current-keylevelhighstep")
            objXMLdoc.WriteString(cboxModeCurrentStep_KeyLevelHigh.SelectedIndex.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            objXMLdoc.WriteStartElement("current-keylevellowstep")
            objXMLdoc.WriteString(cboxModeCurrentStep_KeyLevelLow.SelectedIndex.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            'Range parameters from MODE CURRENT
            objXMLdoc.WriteStartElement("current-frequencyrange")
            objXMLdoc.WriteString(cboxModeCurrentRange_Frequency.SelectedIndex.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            objXMLdoc.WriteStartElement("current-amplituderange")
            objXMLdoc.WriteString(cboxModeCurrentRange_Amplitude.SelectedIndex.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            objXMLdoc.WriteStartElement("current-dcoffsetrange")
            objXMLdoc.WriteString(cboxModeCurrentRange_DCOffset.SelectedIndex.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            objXMLdoc.WriteStartElement("current-keyanglerange")
            objXMLdoc.WriteString(cboxModeCurrentRange_KeyAngle.SelectedIndex.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            objXMLdoc.WriteStartElement("current-keypulselengthrange")
            objXMLdoc.WriteString(cboxModeCurrentRange_KeyPulseLength.SelectedIndex.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            objXMLdoc.WriteStartElement("current-orderrange")
            objXMLdoc.WriteString(cboxModeCurrentRange_Order.SelectedIndex.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            objXMLdoc.WriteStartElement("current-keylevelhighrange")
            objXMLdoc.WriteString(cboxModeCurrentRange_KeyLevelHigh.SelectedIndex.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            objXMLdoc.WriteStartElement("current-keylevellowrange")
            objXMLdoc.WriteString(cboxModeCurrentRange_KeyLevelLow.SelectedIndex.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            objXMLdoc.WriteStartElement("current-rbtndc")
            ' Each of the four current-mode radio buttons is stored as its own 1/0 flag.
            objXMLdoc.WriteString(Math.Abs(CSByte(rbtnModeCurrent_Current_DC.Checked)).ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            objXMLdoc.WriteStartElement("current-rbtndcac")
            objXMLdoc.WriteString(Math.Abs(CSByte(rbtnModeCurrent_Current_DC_AC.Checked)).ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            objXMLdoc.WriteStartElement("current-rbtndcackppassive")
            objXMLdoc.WriteString(Math.Abs(CSByte(rbtnModeCurrent_Current_DC_AC_KPPassive.Checked)).ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
            objXMLdoc.WriteStartElement("current-rbtndcackp")
            objXMLdoc.WriteString(Math.Abs(CSByte(rbtnModeCurrent_Current_DC_AC_KP.Checked)).ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine & vbTab)
            ' Closes setting id 0. The next end tag closes setup, which leaves the writer inside
            ' the root for the optional ramp block.
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine)
            objXMLdoc.WriteEndElement()
            ' *******************************************************************************
            'Save setup and range of ramp

            If blnRampShow = True Then
                'Save setup of RAMP BASIC
                If blnRampAdvanced = False Then
                    ' In basic mode, only two ramp steps are stored: the first and the one at the
                    ' step maximum. For example, with a maximum of 8, the file holds setting ids 1
                    ' and 8, and steps 2 to 7 are not written.
                    objXMLdoc.WriteString(vbNewLine)
                    objXMLdoc.WriteStartElement("setup-ramp-basic")
                    objXMLdoc.WriteString(vbNewLine)
                    'Save first step of RAMP
                    For iID = 1 To 1
                        ' This loop runs exactly once, for id 1.
                        objXMLdoc.WriteString(vbTab)
                        objXMLdoc.WriteStartElement("setting")
                        objXMLdoc.WriteAttributeString("id", iID.ToString)
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab)
                        'Save Mode SIGNAL
                        objXMLdoc.WriteStartElement("signal")
                        objXMLdoc.WriteString("ModeSignal")
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
                        objXMLdoc.WriteStartElement("signal-active")
                        ' Each step writes the active flag and output values of each mode, but
                        ' none of the calculator, step or range data held in the id 0 block.
                        objXMLdoc.WriteString(Math.Abs(CSByte(arrRampConfiguration(iID).sSignalActive)).ToString)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
                        objXMLdoc.WriteStartElement("signal-frequency")
                        objXMLdoc.WriteString(arrRampConfiguration(iID).sSignalFrequency.ToString)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
                        objXMLdoc.WriteStartElement("signal-amplitude")
                        objXMLdoc.WriteString(arrRampConfiguration(iID).sSignalAmplitude.ToString)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
                        objXMLdoc.WriteStartElement("signal-signalshape")
                        objXMLdoc.WriteString(arrRampConfiguration(iID).sSignalShape)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
                        objXMLdoc.WriteStartElement("signal-dcoffset")
                        objXMLdoc.WriteString(arrRampConfiguration(iID).sSignalDCOffset.ToString)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
                        objXMLdoc.WriteStartElement("signal-keyangle")
                        objXMLdoc.WriteString(arrRampConfiguration(iID).sSignalKeyAngle.ToString)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
                        objXMLdoc.WriteStartElement("signal-keypulselength")
                        objXMLdoc.WriteString(arrRampConfiguration(iID).sSignalKeyPulseLength.ToString)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
                        objXMLdoc.WriteStartElement("signal-order")
                        objXMLdoc.WriteString(arrRampConfiguration(iID).sSignalOrder.ToString)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
                        objXMLdoc.WriteStartElement("signal-keylevelhigh")
                        objXMLdoc.WriteString(arrRampConfiguration(iID).sSignalKeyLevelHigh.ToString)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
                        objXMLdoc.WriteStartElement("signal-keylevellow")
                        objXMLdoc.WriteString(arrRampConfiguration(iID).sSignalKeyLevelLow.ToString)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab)
                        'Save Mode SPEED
                        objXMLdoc.WriteStartElement("speed")
                        objXMLdoc.WriteString("ModeSpeed")
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
                        objXMLdoc.WriteStartElement("speed-active")
                        objXMLdoc.WriteString(Math.Abs(CSByte(arrRampConfiguration(iID).sSpeedActive)).ToString)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
                        objXMLdoc.WriteStartElement("speed-frequency")
                        objXMLdoc.WriteString(arrRampConfiguration(iID).sSpeedFrequency.ToString)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
                        objXMLdoc.WriteStartElement("speed-speed")
                        objXMLdoc.WriteString(arrRampConfiguration(iID).sSpeedSpeed.ToString)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
                        objXMLdoc.WriteStartElement("speed-teeth")
                        objXMLdoc.WriteString(arrRampConfiguration(iID).sSpeedTeeth.ToString)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab)
                        'Save Mode CURRENT DC
                        objXMLdoc.WriteStartElement("currentdc")
                        objXMLdoc.WriteString("ModeCurrentDC")
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
                        objXMLdoc.WriteStartElement("currentdc-active")
                        objXMLdoc.WriteString(Math.Abs(CSByte(arrRampConfiguration(iID).sCurrentDCActive)).ToString)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
                        objXMLdoc.WriteStartElement("currentdc-current")
                        objXMLdoc.WriteString(arrRampConfiguration(iID).sCurrentDCCurrent.ToString)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab)
                        'Save Mode CURRENT
                        objXMLdoc.WriteStartElement("current")
                        objXMLdoc.WriteString("ModeCurrent")
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
                        objXMLdoc.WriteStartElement("current-active")
                        objXMLdoc.WriteString(Math.Abs(CSByte(arrRampConfiguration(iID).sCurrentActive)).ToString)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
                        objXMLdoc.WriteStartElement("current-frequency")
                        objXMLdoc.WriteString(arrRampConfiguration(iID).sCurrentFrequency.ToString)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
                        objXMLdoc.WriteStartElement("current-amplitude")
                        objXMLdoc.WriteString(arrRampConfiguration(iID).sCurrentAmplitude.ToString)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
                        objXMLdoc.WriteStartElement("current-signalshape")
                        objXMLdoc.WriteString(arrRampConfiguration(iID).sCurrentShape)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
                        objXMLdoc.WriteStartElement("current-dcoffset")
                        objXMLdoc.WriteString(arrRampConfiguration(iID).sCurrentDCOffset.ToString)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
                        objXMLdoc.WriteStartElement("current-keyangle")
                        objXMLdoc.WriteString(arrRampConfiguration(iID).sCurrentKeyAngle.ToString)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
                        objXMLdoc.WriteStartElement("current-keypulselength")
                        objXMLdoc.WriteString(arrRampConfiguration(iID).sCurrentKeyPulseLength.ToString)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
                        objXMLdoc.WriteStartElement("current-order")
                        objXMLdoc.WriteString(arrRampConfiguration(iID).sCurrentOrder.ToString)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
                        objXMLdoc.WriteStartElement("current-keylevelhigh")
                        objXMLdoc.WriteString(arrRampConfiguration(iID).sCurrentKeyLevelHigh.ToString)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
                        objXMLdoc.WriteStartElement("current-keylevellow")
                        objXMLdoc.WriteString(arrRampConfiguration(iID).sCurrentKeyLevelLow.ToString)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine)
                    Next iID
                    'Save last step of RAMP
                    For iID = sngRampStepMax To sngRampStepMax ' Last step of RAMP must be found from value from mode SIGNAL, SPEED, CUURENT DC and CURRENT
                        ' This loop also runs once, for the id equal to sngRampStepMax. When that
                        ' maximum is 1, id 1 is written a second time with the same data, and the
                        ' loader simply overwrites entry 1 again.
                        objXMLdoc.WriteString(vbTab)
                        objXMLdoc.WriteStartElement("setting")
                        objXMLdoc.WriteAttributeString("id", iID.ToString)
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab)
                        'Save Mode SIGNAL
                        objXMLdoc.WriteStartElement("signal")
                        objXMLdoc.WriteString("ModeSignal")
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
                        objXMLdoc.WriteStartElement("signal-active")
                        objXMLdoc.WriteString(Math.Abs(CSByte(arrRampConfiguration(iID).sSignalActive)).ToString)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
                        objXMLdoc.WriteStartElement("signal-frequency")
                        objXMLdoc.WriteString(arrRampConfiguration(iID).sSignalFrequency.ToString)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
                        objXMLdoc.WriteStartElement("signal-amplitude")
                        objXMLdoc.WriteString(arrRampConfiguration(iID).sSignalAmplitude.ToString)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
                        objXMLdoc.WriteStartElement("signal-signalshape")
                        objXMLdoc.WriteString(arrRampConfiguration(iID).sSignalShape)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
                        objXMLdoc.WriteStartElement("signal-dcoffset")
                        objXMLdoc.WriteString(arrRampConfiguration(iID).sSignalDCOffset.ToString)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
                        objXMLdoc.WriteStartElement("signal-keyangle")
                        objXMLdoc.WriteString(arrRampConfiguration(iID).sSignalKeyAngle.ToString)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
                        objXMLdoc.WriteStartElement("signal-keypulselength")
                        objXMLdoc.WriteString(arrRampConfiguration(iID).sSignalKeyPulseLength.ToString)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
                        objXMLdoc.WriteStartElement("signal-order")
                        objXMLdoc.WriteString(arrRampConfiguration(iID).sSignalOrder.ToString)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
                        objXMLdoc.WriteStartElement("signal-keylevelhigh")
                        objXMLdoc.WriteString(arrRampConfiguration(iID).sSignalKeyLevelHigh.ToString)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
                        objXMLdoc.WriteStartElement("signal-keylevellow")
                        objXMLdoc.WriteString(arrRampConfiguration(iID).sSignalKeyLevelLow.ToString)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab)
                        'Save Mode SPEED
                        objXMLdoc.WriteStartElement("speed")
                        objXMLdoc.WriteString("ModeSpeed")
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
                        objXMLdoc.WriteStartElement("speed-active")
                        objXMLdoc.WriteString(Math.Abs(CSByte(arrRampConfiguration(iID).sSpeedActive)).ToString)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
                        objXMLdoc.WriteStartElement("speed-frequency")
                        objXMLdoc.WriteString(arrRampConfiguration(iID).sSpeedFrequency.ToString)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
                        objXMLdoc.WriteStartElement("speed-speed")
                        objXMLdoc.WriteString(arrRampConfiguration(iID).sSpeedSpeed.ToString)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
                        objXMLdoc.WriteStartElement("speed-teeth")
                        objXMLdoc.WriteString(arrRampConfiguration(iID).sSpeedTeeth.ToString)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab)
                        'Save Mode CURRENT DC
                        objXMLdoc.WriteStartElement("currentdc")
                        objXMLdoc.WriteString("ModeCurrentDC")
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
                        objXMLdoc.WriteStartElement("currentdc-active")
                        objXMLdoc.WriteString(Math.Abs(CSByte(arrRampConfiguration(iID).sCurrentDCActive)).ToString)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
                        objXMLdoc.WriteStartElement("currentdc-current")
                        objXMLdoc.WriteString(arrRampConfiguration(iID).sCurrentDCCurrent.ToString)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab)
                        'Save Mode CURRENT
                        objXMLdoc.WriteStartElement("current")
                        objXMLdoc.WriteString("ModeCurrent")
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
                        objXMLdoc.WriteStartElement("current-active")
                        objXMLdoc.WriteString(Math.Abs(CSByte(arrRampConfiguration(iID).sCurrentActive)).ToString)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
                        objXMLdoc.WriteStartElement("current-frequency")
                        objXMLdoc.WriteString(arrRampConfiguration(iID).sCurrentFrequency.ToString)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
                        objXMLdoc.WriteStartElement("current-amplitude")
                        objXMLdoc.WriteString(arrRampConfiguration(iID).sCurrentAmplitude.ToString)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
                        objXMLdoc.WriteStartElement("current-signalshape")
                        objXMLdoc.WriteString(arrRampConfiguration(iID).sCurrentShape)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
                        objXMLdoc.WriteStartElement("current-dcoffset")
                        objXMLdoc.WriteString(arrRampConfiguration(iID).sCurrentDCOffset.ToString)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
                        objXMLdoc.WriteStartElement("current-keyangle")
                        objXMLdoc.WriteString(arrRampConfiguration(iID).sCurrentKeyAngle.ToString)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
                        objXMLdoc.WriteStartElement("current-keypulselength")
                        objXMLdoc.WriteString(arrRampConfiguration(iID).sCurrentKeyPulseLength.ToString)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
                        objXMLdoc.WriteStartElement("current-order")
                        objXMLdoc.WriteString(arrRampConfiguration(iID).sCurrentOrder.ToString)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
                        objXMLdoc.WriteStartElement("current-keylevelhigh")
                        objXMLdoc.WriteString(arrRampConfiguration(iID).sCurrentKeyLevelHigh.ToString)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
                        objXMLdoc.WriteStartElement("current-keylevellow")
                        objXMLdoc.WriteString(arrRampConfiguration(iID).sCurrentKeyLevelLow.ToString)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine)
                    Next iID
                    ' Closes setup-ramp-basic, which leaves the root open for its final end tag.
                    objXMLdoc.WriteEndElement()
                End If
                'Save setup of RAMP ADVANCED
                If blnRampAdvanced = True Then
                    ' Advanced ramps use their own wrapper name. The loader ignores the wrapper
                    ' name itself and reads only the settings and values inside.
                    objXMLdoc.WriteString(vbNewLine)
                    objXMLdoc.WriteStartElement("setup-ramp-advanced")
                    objXMLdoc.WriteString(vbNewLine)
                    ' Advanced mode writes every step from 1 to the maximum, reading
                    ' arrRampConfiguration(iID) each time. A maximum of 0 makes the loop run zero
                    ' times and leaves the wrapper empty.
                    For iID = 1 To sngRampStepMax ' Last step of RAMP must be found from value from mode SIGNAL, SPEED, CUURENT DC and CURRENT
                        objXMLdoc.WriteString(vbTab)
                        objXMLdoc.WriteStartElement("setting")
                        objXMLdoc.WriteAttributeString("id", iID.ToString)
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab)
                        'Save Mode SIGNAL
                        objXMLdoc.WriteStartElement("signal")
                        objXMLdoc.WriteString("ModeSignal")
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
                        objXMLdoc.WriteStartElement("signal-active")
                        objXMLdoc.WriteString(Math.Abs(CSByte(arrRampConfiguration(iID).sSignalActive)).ToString)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
                        objXMLdoc.WriteStartElement("signal-frequency")
                        objXMLdoc.WriteString(arrRampConfiguration(iID).sSignalFrequency.ToString)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
                        objXMLdoc.WriteStartElement("signal-amplitude")
                        objXMLdoc.WriteString(arrRampConfiguration(iID).sSignalAmplitude.ToString)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
                        objXMLdoc.WriteStartElement("signal-signalshape")
                        objXMLdoc.WriteString(arrRampConfiguration(iID).sSignalShape)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
                        objXMLdoc.WriteStartElement("signal-dcoffset")
                        objXMLdoc.WriteString(arrRampConfiguration(iID).sSignalDCOffset.ToString)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
                        objXMLdoc.WriteStartElement("signal-keyangle")
                        objXMLdoc.WriteString(arrRampConfiguration(iID).sSignalKeyAngle.ToString)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
                        objXMLdoc.WriteStartElement("signal-keypulselength")
                        objXMLdoc.WriteString(arrRampConfiguration(iID).sSignalKeyPulseLength.ToString)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
                        objXMLdoc.WriteStartElement("signal-order")
                        objXMLdoc.WriteString(arrRampConfiguration(iID).sSignalOrder.ToString)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
                        objXMLdoc.WriteStartElement("signal-keylevelhigh")
                        objXMLdoc.WriteString(arrRampConfiguration(iID).sSignalKeyLevelHigh.ToString)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
                        objXMLdoc.WriteStartElement("signal-keylevellow")
                        objXMLdoc.WriteString(arrRampConfiguration(iID).sSignalKeyLevelLow.ToString)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab)
                        'Save Mode SPEED
                        objXMLdoc.WriteStartElement("speed")
                        objXMLdoc.WriteString("ModeSpeed")
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
                        objXMLdoc.WriteStartElement("speed-active")
                        objXMLdoc.WriteString(Math.Abs(CSByte(arrRampConfiguration(iID).sSpeedActive)).ToString)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
                        objXMLdoc.WriteStartElement("speed-frequency")
                        objXMLdoc.WriteString(arrRampConfiguration(iID).sSpeedFrequency.ToString)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
                        objXMLdoc.WriteStartElement("speed-speed")
                        objXMLdoc.WriteString(arrRampConfiguration(iID).sSpeedSpeed.ToString)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
                        objXMLdoc.WriteStartElement("speed-teeth")
                        objXMLdoc.WriteString(arrRampConfiguration(iID).sSpeedTeeth.ToString)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab)
                        'Save Mode CURRENT DC
                        objXMLdoc.WriteStartElement("currentdc")
                        objXMLdoc.WriteString("ModeCurrentDC")
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
                        objXMLdoc.WriteStartElement("currentdc-active")
                        objXMLdoc.WriteString(Math.Abs(CSByte(arrRampConfiguration(iID).sCurrentDCActive)).ToString)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
                        objXMLdoc.WriteStartElement("currentdc-current")
                        objXMLdoc.WriteString(arrRampConfiguration(iID).sCurrentDCCurrent.ToString)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab)
                        'Save Mode CURRENT
                        objXMLdoc.WriteStartElement("current")
                        objXMLdoc.WriteString("ModeCurrent")
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
                        objXMLdoc.WriteStartElement("current-active")
                        objXMLdoc.WriteString(Math.Abs(CSByte(arrRampConfiguration(iID).sCurrentActive)).ToString)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
                        objXMLdoc.WriteStartElement("current-frequency")
                        objXMLdoc.WriteString(arrRampConfiguration(iID).sCurrentFrequency.ToString)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
                        objXMLdoc.WriteStartElement("current-amplitude")
                        objXMLdoc.WriteString(arrRampConfiguration(iID).sCurrentAmplitude.ToString)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
                        objXMLdoc.WriteStartElement("current-signalshape")
                        objXMLdoc.WriteString(arrRampConfiguration(iID).sCurrentShape)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
                        objXMLdoc.WriteStartElement("current-dcoffset")
                        objXMLdoc.WriteString(arrRampConfiguration(iID).sCurrentDCOffset.ToString)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
                        objXMLdoc.WriteStartElement("current-keyangle")
                        objXMLdoc.WriteString(arrRampConfiguration(iID).sCurrentKeyAngle.ToString)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
                        objXMLdoc.WriteStartElement("current-keypulselength")
                        objXMLdoc.WriteString(arrRampConfiguration(iID).sCurrentKeyPulseLength.ToString)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
                        objXMLdoc.WriteStartElement("current-order")
                        objXMLdoc.WriteString(arrRampConfiguration(iID).sCurrentOrder.ToString)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
                        objXMLdoc.WriteStartElement("current-keylevelhigh")
                        objXMLdoc.WriteString(arrRampConfiguration(iID).sCurrentKeyLevelHigh.ToString)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab & vbTab & vbTab)
                        objXMLdoc.WriteStartElement("current-keylevellow")
                        objXMLdoc.WriteString(arrRampConfiguration(iID).sCurrentKeyLevelLow.ToString)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine & vbTab)
                        objXMLdoc.WriteEndElement()
                        objXMLdoc.WriteString(vbNewLine)
                    Next iID
                    ' Closes setup-ramp-advanced.
                    objXMLdoc.WriteEndElement()
                End If
            End If

            ' The last end tag closes the root, and Close then flushes the writer and releases the
            ' file.
            objXMLdoc.WriteString(vbNewLine)
            objXMLdoc.WriteEndElement()

            objXMLdoc.Close()
        Catch ex As Exception
            ' Errors are reported as in the loaders, with this routine's name in the message.
            Call prError_Information()
            Call prError_Message("modXMLFile - prSaveXMLfile_Setting", ex.Message & ex.StackTrace)
        End Try
    End Sub


    ''' <summary>
    ''' Loads a sensor list written by prSaveXMLfile_Sensor. After the root check, the existing
    ''' sensor entries are cleared. Each setting element's id then picks the arrCalculatorSensor
    ''' entry that the following active, name, sensitivity and type values fill. sensorcount is
    ''' copied into iSensorCount as read, not counted from the settings present.
    ''' </summary>
    Public Sub prLoadXMLfile_Sensor(ByVal sFileNameWithPath As String)
        Dim iID As UShort
        Dim strDateToday, strTimeToday, strDescription As String
        Dim XMLdoc As New Xml.XmlTextReader(sFileNameWithPath)

        Try
            strDateToday = ""
            strTimeToday = ""
            strDescription = ""

            XMLdoc.WhitespaceHandling = Xml.WhitespaceHandling.None 'ignore indentation of child elements
            XMLdoc.XmlResolver = Nothing
            ' Any per-sensor element that appears before the first setting element is stored under
            ' entry 1.
            iID = 1
            'Check if loaded file is Setting           
            XMLdoc.Read()
            ' As with the setting file, the root must be the first node. A mismatch shows a
            ' message in EN or CZ and returns with nothing changed.
            If XMLdoc.Name <> "FG-SENSOR" Then
                If strLanguage = "EN" Then MessageBox.Show("The file header is wrong. The sensor setting was not loaded into application.", My.Settings.cnstApplicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                If strLanguage = "CZ" Then MessageBox.Show("Hlavička souboru je chybná. Nastavení snímačů se nenahrálo do aplikace.", My.Settings.cnstApplicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            ' Clearing happens only after the header check has passed, so opening a wrong file
            ' leaves the current sensors in place. Once the entries are cleared, a failure later
            ' in the file leaves only the sensors read up to that point.
            Call prCalculatorSensor_Clear()

            Do While XMLdoc.Read
                If XMLdoc.NodeType = Xml.XmlNodeType.Element Then
                    If XMLdoc.Name = "setting" Then
                        If XMLdoc.HasAttributes Then
                            XMLdoc.MoveToAttribute("id")
                            ' The id must convert to UShort and be a valid index into
                            ' arrCalculatorSensor; the save numbers sensors from 1.
                            iID = XMLdoc.GetAttribute("id")
                            XMLdoc.MoveToElement()
                        End If
                    End If

                    Select Case XMLdoc.Name
                        Case "date"
                            XMLdoc.Read()
                            strDateToday = XMLdoc.Value

                        Case "time"
                            XMLdoc.Read()
                            strTimeToday = XMLdoc.Value

                        Case "description"
                            XMLdoc.Read()
                            strDescription = XMLdoc.Value

                        ' Stores the path recorded when the file was saved, which can differ from
                        ' the path just opened if the file was later moved.
                        Case "filename-sensor"
                            XMLdoc.Read()
                            My.Settings.cnstApplication_FileName_Sensor = XMLdoc.Value

                        Case "sensorcount"
                            XMLdoc.Read()
                            ' If sensorcount is larger than the number of setting blocks, the
                            ' extra entries stay as prCalculatorSensor_Clear left them.
                            iSensorCount = XMLdoc.Value
                        Case "active"
                            XMLdoc.Read()
                            arrCalculatorSensor(iID).sActive = XMLdoc.Value

                        Case "sensorname"
                            XMLdoc.Read()
                            arrCalculatorSensor(iID).sName = XMLdoc.Value

                        ' The EU and US sensitivities are kept as separate fields and written back
                        ' separately by the save.
                        Case "sensitivity_EU"
                            XMLdoc.Read()
                            arrCalculatorSensor(iID).sSensitivity_EU = XMLdoc.Value

                        Case "sensitivity_US"
                            XMLdoc.Read()
                            arrCalculatorSensor(iID).sSensitivity_US = XMLdoc.Value

                        Case "typeinput"
                            XMLdoc.Read()
                            arrCalculatorSensor(iID).sTypeInput = XMLdoc.Value

                        Case "typeoutput"
                            XMLdoc.Read()
                            arrCalculatorSensor(iID).sTypeOutput = XMLdoc.Value
                    End Select
                End If
            Loop
            XMLdoc.Close()
        Catch ex As Exception
            Call prError_Information()
            Call prError_Message("modXMLFile - prLoadXMLfile_Sensor", ex.Message & ex.StackTrace)
        Finally
            ' The reader is closed on every path, including an early exit after a header mismatch.
            XMLdoc.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Writes every sensor from 1 to iSensorCount in the layout prLoadXMLfile_Sensor reads; entry 0
    ''' of arrCalculatorSensor is never written. The description is always the file name without
    ''' extension, and filename-sensor records the full path given.
    ''' </summary>
    Public Sub prSaveXMLfile_Sensor(ByVal sFileNameWithPath As String)
        Dim strDateToday, strTimeToday As String
        Dim iID As UShort
        ' The file is created or truncated as soon as the writer is constructed.
        Dim objXMLdoc As New Xml.XmlTextWriter(sFileNameWithPath, Nothing)

        Try
            strDateToday = Format(Date.Today, "yyyy-MM-dd")
            strTimeToday = Format(DateTime.Now, "HH:mm:ss")

            objXMLdoc.WriteStartElement("FG-SENSOR")
            objXMLdoc.WriteString(vbNewLine)
            objXMLdoc.WriteStartElement("date")
            objXMLdoc.WriteString(strDateToday)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine)
            objXMLdoc.WriteStartElement("time")
            objXMLdoc.WriteString(strTimeToday)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine)
            objXMLdoc.WriteStartElement("description")
            objXMLdoc.WriteString(Path.GetFileNameWithoutExtension(sFileNameWithPath))
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine)
            objXMLdoc.WriteStartElement("filename-sensor")
            ' The full path passed in is stored, and the loader copies it into My.Settings when
            ' the file is opened again.
            objXMLdoc.WriteString(sFileNameWithPath)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine)
            objXMLdoc.WriteStartElement("sensorcount")
            ' The count is written before the setup block. The loader takes it as given, so it
            ' must agree with the number of setting blocks written below.
            objXMLdoc.WriteString(iSensorCount.ToString)
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine)

            objXMLdoc.WriteStartElement("setup")
            objXMLdoc.WriteString(vbNewLine)

            ' With iSensorCount 0, the loop is skipped and setup stays empty. With 3, settings
            ' with ids 1, 2 and 3 are written.
            For iID = 1 To iSensorCount
                objXMLdoc.WriteString(vbTab)
                objXMLdoc.WriteStartElement("setting")
                objXMLdoc.WriteAttributeString("id", iID.ToString)
                objXMLdoc.WriteString(vbNewLine & vbTab & vbTab)
                objXMLdoc.WriteStartElement("active")
                ' The active value goes through CByte before ToString, and on load it is converted
                ' implicitly back to sActive's type.
                objXMLdoc.WriteString(CByte(arrCalculatorSensor(iID).sActive).ToString)
                objXMLdoc.WriteEndElement()
                objXMLdoc.WriteString(vbNewLine & vbTab & vbTab)
                objXMLdoc.WriteStartElement("sensorname")
                objXMLdoc.WriteString(arrCalculatorSensor(iID).sName)
                objXMLdoc.WriteEndElement()

                objXMLdoc.WriteString(vbNewLine & vbTab & vbTab)
                objXMLdoc.WriteStartElement("sensitivity_EU")
                objXMLdoc.WriteString(arrCalculatorSensor(iID).sSensitivity_EU.ToString)
                objXMLdoc.WriteEndElement()

                objXMLdoc.WriteString(vbNewLine & vbTab & vbTab)
                objXMLdoc.WriteStartElement("sensitivity_US")
                objXMLdoc.WriteString(arrCalculatorSensor(iID).sSensitivity_US.ToString)
                objXMLdoc.WriteEndElement()

                objXMLdoc.WriteString(vbNewLine & vbTab & vbTab)
                objXMLdoc.WriteStartElement("typeinput")
                objXMLdoc.WriteString(arrCalculatorSensor(iID).sTypeInput.ToString)
                objXMLdoc.WriteEndElement()

                objXMLdoc.WriteString(vbNewLine & vbTab & vbTab)
                objXMLdoc.WriteStartElement("typeoutput")
                objXMLdoc.WriteString(arrCalculatorSensor(iID).sTypeOutput.ToString)
                objXMLdoc.WriteEndElement()

                objXMLdoc.WriteString(vbNewLine & vbTab)
                objXMLdoc.WriteEndElement()
                objXMLdoc.WriteString(vbNewLine)
            Next iID

            ' Closes setup; the next end tag closes the FG-SENSOR root.
            objXMLdoc.WriteEndElement()
            objXMLdoc.WriteString(vbNewLine)
            objXMLdoc.WriteEndElement()
            objXMLdoc.Close()
        Catch ex As Exception
            ' Failures are reported with this routine's name and stack trace and are not rethrown.
            Call prError_Information()
            Call prError_Message("modXMLFile - prSaveXMLfile_Sensor", ex.Message & ex.StackTrace)
        End Try
    End Sub
End Module
