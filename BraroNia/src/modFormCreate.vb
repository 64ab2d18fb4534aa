Imports System.Windows.Forms.DataVisualization.Charting

Partial Module modForm

#Region "Form - Create / Resize"

    '****************************************************************************************
    'Description:   Clear and set up the form - every control of modVariable is placed on its
    '               tab page or group box, the control arrays are filled and the handlers set
    '****************************************************************************************
    Public Sub prFormCreate()

        ' Every placement and handler below runs inside this one Try, so the first exception ends
        ' the whole setup. A width array shorter than its control list, or a CType on a control of
        ' the wrong type, would do that. Whatever was placed or wired before the failure stays,
        ' and everything after it is skipped.
        Try
            '***********************************************************************************************************
            'GLOBALS/LOCALS

            ' mode row: caption, value, unit, step caption, step, range caption, range
            Dim arrMode() As Integer = {90, 60, 28, 28, 48, 35, 45}
            ' calculator row: caption, value, unit
            Dim arrCalc() As Integer = {100, 80, 40}
            ' Loop variable for the handler pass near the end, which walks each listed calculator,
            ' mode, ramp configuration and hardware group.
            Dim oGroup As GroupBox
            ' Loop variable shared by the bring-to-front pass, the group child walk and the radio
            ' button and combo box handler loops. Its type Control lets BringToFront, AddHandler
            ' on Click and CType accept each entry.
            Dim oControl As Control

            '***********************************************************************************************************
            'Names - each control is named as its variable, the handlers dispatch on sender.Name
            For Each fiField As Reflection.FieldInfo In GetType(modVariable).GetFields()
                ' GetFields with no flags returns the public fields of modVariable, and
                ' GetValue(Nothing) can read them because module members are shared. Only fields
                ' holding a Control get a name; arrays of controls and all other values are
                ' skipped. This must run before any placement, because prFormCreate_Object hands
                ' oObject.Name to the create routines, and the "Step" name test in the handler
                ' pass relies on these names too.
                If TypeOf fiField.GetValue(Nothing) Is Control Then CType(fiField.GetValue(Nothing), Control).Name = fiField.Name
            Next
            ' prNumeric_ValueChanged tests the endings TimeRamp, TimeRamp_Start and TimeRamp_Stop
            numModeSpeed_Speed_RampTimeTotal.Name = "numModeSpeed_Speed_TimeRamp"
            ' These renames run after the reflection pass, which would otherwise set them back to
            ' their field names; moved above the loop they would be lost.
            numModeSpeed_Speed_RampSpeed_Start.Name = "numModeSpeed_Speed_TimeRamp_Start"
            numModeSpeed_Speed_RampSpeed_Stop.Name = "numModeSpeed_Speed_TimeRamp_Stop"

            '***********************************************************************************************************
            'Communication - above the tab control
            prFormCreate_Group(frmMain, gboxCommunication, cnstSizeGroupBox_Communication, 5, frmMain.mnuMenu.Height + 3)
            ' prFormCreate_Row starts at x 5 and adds each width plus 2, so the six controls sit
            ' at x 5, 62, 144, 211, 278 and 345. The last one, lblCommunication, is an 18 by 20 px
            ' box.
            prFormCreate_Row(gboxCommunication, 5, 16, {55, 80, 65, 65, 65, 18}, lblCOMPort, cboxCOMPort, btnCOMPort_Scan, btnCOMPort_Open, btnCOMPort_Close, lblCommunication)
            ' The border gives the small status box a visible outline; its back color starts as
            ' cnstCommunicationColor_Waiting.
            lblCommunication.BorderStyle = BorderStyle.FixedSingle
            lblCommunication.BackColor = cnstCommunicationColor_Waiting

            '***********************************************************************************************************
            'SIGNAL - calculator, mode, ramp steps
            prFormCreate_Group(frmMain.tabHardwareMode_Signal, gboxCalculator, cnstSizeGroupBox_Calculator, 5, 5)
            ' Full-width 240 px caption rows alternate with input rows, so captions, inputs and
            ' info labels stack down the calculator group from y 15 to y 222.
            prFormCreate_Row(gboxCalculator, 5, 15, {240}, lblCalculatorInput)
            ' With widths {60, 70, 30, 65}, the value, unit combo, step caption and step combo
            ' land at x 5, 67, 139 and 171, ending at 236 inside the 240 px caption width above.
            prFormCreate_Row(gboxCalculator, 5, 37, {60, 70, 30, 65}, numCalculatorInput, cboxCalculatorInput, lblCalculatorStep_Input, cboxCalculatorStep_Input)
            prFormCreate_Row(gboxCalculator, 5, 62, {240}, lblCalculatorInput_Info)
            ' The sensor combo box and its button share one row: 160 px from x 5, then 74 px from
            ' x 167.
            prFormCreate_Row(gboxCalculator, 5, 87, {160, 74}, cboxCalculatorInput_Sensor, btnCalculator_Sensor)
            prFormCreate_Row(gboxCalculator, 5, 120, {240}, lblCalculatorOutput)
            ' The output rows repeat the input row layout 105 px lower, so the input and output
            ' blocks line up column for column.
            prFormCreate_Row(gboxCalculator, 5, 142, {60, 70, 30, 65}, numCalculatorOutput, cboxCalculatorOutput, lblCalculatorStep_Output, cboxCalculatorStep_Output)
            prFormCreate_Row(gboxCalculator, 5, 167, {240}, lblCalculatorOutput_Info)
            prFormCreate_Row(gboxCalculator, 5, 200, {240}, lblCalculatorOutput_Frequency)
            ' The frequency row reuses the input row widths, but a unit label stands where the
            ' other rows have a unit combo box, so its unit is fixed text written further down.
            prFormCreate_Row(gboxCalculator, 5, 222, {60, 70, 30, 65}, numCalculatorOutput_Frequency, lblCalculatorOutputUnit_Frequency, lblCalculatorStep_Frequency, cboxCalculatorStep_Frequency)

            ' rows start at 60 and go by 22, the same as the value rows of the ramp steps beside them
            prFormCreate_Group(frmMain.tabHardwareMode_Signal, gboxHardwareMode_Signal, cnstSizeGroupBox_HardwareMode, 260, 5)
            ' arrMode {90, 60, 28, 28, 48, 35, 45} puts caption, value, unit, step caption, step
            ' combo, range caption and range combo at x 5, 97, 159, 189, 219, 269 and 306. Every
            ' arrMode row in the mode groups uses these same seven columns at a 22 px pitch from y
            ' 60.
            prFormCreate_Row(gboxHardwareMode_Signal, 5, 60, arrMode, lblModeSignal_Frequency, numModeSignal_Frequency, lblModeSignalUnit_Frequency, lblModeSignalStep_Frequency, cboxModeSignalStep_Frequency, lblModeSignalRange_Frequency, cboxModeSignalRange_Frequency)
            prFormCreate_Row(gboxHardwareMode_Signal, 5, 82, arrMode, lblModeSignal_Amplitude, numModeSignal_Amplitude, lblModeSignalUnit_Amplitude, lblModeSignalStep_Amplitude, cboxModeSignalStep_Amplitude, lblModeSignalRange_Amplitude, cboxModeSignalRange_Amplitude)
            ' the RMS value sits on the place of the RMS range caption, which has no text (brought to front below)
            prFormCreate_Object(gboxHardwareMode_Signal, lblModeSignal_AmplitudeRMS_Value, 269, 104, 35)
            ' The RMS row is placed after its value label, so both sit at x 269 on the same row;
            ' the bring-to-front pass further down decides which one is on top.
            prFormCreate_Row(gboxHardwareMode_Signal, 5, 104, arrMode, lblModeSignal_AmplitudeRMS, numModeSignal_AmplitudeRMS, lblModeSignalUnit_AmplitudeRMS, lblModeSignalStep_AmplitudeRMS, cboxModeSignalStep_AmplitudeRMS, lblModeSignalRange_AmplitudeRMS, cboxModeSignalRange_AmplitudeRMS)
            ' The shape row leaves the column grid: a 90 px combo box at x 97 and a 78 px picture
            ' box at x 189 follow the caption, and the picture box is zoomed by
            ' prFormCreate_Object.
            prFormCreate_Row(gboxHardwareMode_Signal, 5, 126, {90, 90, 78}, lblModeSignal_SignalShape, cboxModeSignal_SignalShape, pboxModeSignal_SignalShape)
            prFormCreate_Row(gboxHardwareMode_Signal, 5, 148, arrMode, lblModeSignal_DCOffset, numModeSignal_DCOffset, lblModeSignalUnit_DCOffset, lblModeSignalStep_DCOffset, cboxModeSignalStep_DCOffset, lblModeSignalRange_DCOffset, cboxModeSignalRange_DCOffset)
            prFormCreate_Row(gboxHardwareMode_Signal, 5, 170, arrMode, lblModeSignal_KeyAngle, numModeSignal_KeyAngle, lblModeSignalUnit_KeyAngle, lblModeSignalStep_KeyAngle, cboxModeSignalStep_KeyAngle, lblModeSignalRange_KeyAngle, cboxModeSignalRange_KeyAngle)
            ' Pulse length, order and the two key levels continue the 22 px pitch down to y 258,
            ' so these rows match the value rows of the ramp step columns placed to the right.
            prFormCreate_Row(gboxHardwareMode_Signal, 5, 192, arrMode, lblModeSignal_KeyPulseLength, numModeSignal_KeyPulseLength, lblModeSignalUnit_KeyPulseLength, lblModeSignalStep_KeyPulseLength, cboxModeSignalStep_KeyPulseLength, lblModeSignalRange_KeyPulseLength, cboxModeSignalRange_KeyPulseLength)
            prFormCreate_Row(gboxHardwareMode_Signal, 5, 214, arrMode, lblModeSignal_Order, numModeSignal_Order, lblModeSignalUnit_Order, lblModeSignalStep_Order, cboxModeSignalStep_Order, lblModeSignalRange_Order, cboxModeSignalRange_Order)
            prFormCreate_Row(gboxHardwareMode_Signal, 5, 236, arrMode, lblModeSignal_KeyLevelHigh, numModeSignal_KeyLevelHigh, lblModeSignalUnit_KeyLevelHigh, lblModeSignalStep_KeyLevelHigh, cboxModeSignalStep_KeyLevelHigh, lblModeSignalRange_KeyLevelHigh, cboxModeSignalRange_KeyLevelHigh)
            prFormCreate_Row(gboxHardwareMode_Signal, 5, 258, arrMode, lblModeSignal_KeyLevelLow, numModeSignal_KeyLevelLow, lblModeSignalUnit_KeyLevelLow, lblModeSignalStep_KeyLevelLow, cboxModeSignalStep_KeyLevelLow, lblModeSignalRange_KeyLevelLow, cboxModeSignalRange_KeyLevelLow)

            ' prRamp_Basic / prRamp_Advanced size it and put it 5 px right of the mode group
            prFormCreate_Group(frmMain.tabHardwareMode_Signal, gboxHardwareMode_Signal_Ramp, cnstSizeGroupBox_RampAdvanced, 620, 5)
            ' The mode's ramp arrays are passed in, and prFormCreate_Ramp fills them in place.
            ' sMode only builds the names of the new controls; the step button name base is passed
            ' separately, so one mode can use a different base.
            prFormCreate_Ramp(gboxHardwareMode_Signal_Ramp, "ModeSignal", "btnModeSignal_RampStep", panModeSignal_Ramp, lblModeSignal_RampStep, lblModeSignal_RampStepInfo, chkboxModeSignal_RampStep, btnModeSignal_RampStep, lblModeSignal_Ramp)

            '***********************************************************************************************************
            'SIGNAL DC
            prFormCreate_Group(frmMain.tabHardwareMode_SignalDC, gboxCalculatorSignalDC, cnstSizeGroupBox_Calculator, 5, 5)
            ' arrCalc {100, 80, 40} places caption, input and unit at x 5, 107 and 189. These are
            ' the three columns of every arrCalc row in the DC calculator groups and in the speed
            ' ramp time group.
            prFormCreate_Row(gboxCalculatorSignalDC, 5, 15, arrCalc, lblCalculatorSignalDC_Input, cboxCalculatorSignalDC_Input, lblCalculatorSignalDCUnit_Input)
            prFormCreate_Row(gboxCalculatorSignalDC, 5, 40, arrCalc, lblCalculatorSignalDCMin_Input, numCalculatorSignalDCMin_Input, lblCalculatorSignalDCMinUnit_Input)
            prFormCreate_Row(gboxCalculatorSignalDC, 5, 65, arrCalc, lblCalculatorSignalDCMax_Input, numCalculatorSignalDCMax_Input, lblCalculatorSignalDCMaxUnit_Input)
            prFormCreate_Row(gboxCalculatorSignalDC, 5, 90, arrCalc, lblCalculatorSignalDCMin_Output, numCalculatorSignalDCMin_Output, lblCalculatorSignalDCMinUnit_Output)
            prFormCreate_Row(gboxCalculatorSignalDC, 5, 115, arrCalc, lblCalculatorSignalDCMax_Output, numCalculatorSignalDCMax_Output, lblCalculatorSignalDCMaxUnit_Output)
            prFormCreate_Row(gboxCalculatorSignalDC, 5, 140, arrCalc, lblCalculatorSignalDCValue_Output, numCalculatorSignalDCValue_Output, lblCalculatorSignalDCValueUnit_Output)
            ' A label takes the input column here, so the percentage is shown, not entered.
            prFormCreate_Row(gboxCalculatorSignalDC, 5, 165, arrCalc, lblCalculatorSignalDCValuePercentage_Output, lblCalculatorSignalDCValuePercentageInfo_Output, lblCalculatorSignalDCValuePercentageUnit_Output)
            ' Only two controls are given, so the third width of arrCalc goes unused;
            ' prFormCreate_Row reads widths only for as many controls as it receives.
            prFormCreate_Row(gboxCalculatorSignalDC, 5, 190, arrCalc, lblCalculatorSignalDC_Inversion, chkboxCalculatorSignalDC_Inversion)
            ' The step combo box name contains "Step", which later gets it the step handler
            ' through the name test in the handler pass.
            prFormCreate_Row(gboxCalculatorSignalDC, 5, 215, arrCalc, lblCalculatorSignalDCStep_Output, cboxCalculatorSignalDCStep_Output)

            ' The mode group is placed at x 260, right of the 5 px calculator group. Its first row
            ' is at y 60 like the signal mode group, so the ramp value rows beside it line up.
            prFormCreate_Group(frmMain.tabHardwareMode_SignalDC, gboxHardwareMode_SignalDC, cnstSizeGroupBox_HardwareMode, 260, 5)
            prFormCreate_Row(gboxHardwareMode_SignalDC, 5, 60, arrMode, lblModeSignalDC_DCOffset, numModeSignalDC_DCOffset, lblModeSignalDCUnit_DCOffset, lblModeSignalDCStep_DCOffset, cboxModeSignalDCStep_DCOffset, lblModeSignalDCRange_DCOffset, cboxModeSignalDCRange_DCOffset)
            ' The chart fills the group below the single DC offset row: it starts at y 88 and is
            ' 345 by 190 px.
            prFormCreate_Object(gboxHardwareMode_SignalDC, chrtSignalDC, 5, 88, 345, 190)
            prFormCreate_Group(frmMain.tabHardwareMode_SignalDC, gboxHardwareMode_SignalDC_Ramp, cnstSizeGroupBox_RampAdvanced, 620, 5)
            ' Same ramp layout as the signal tab, with names built from "ModeSignalDC".
            prFormCreate_Ramp(gboxHardwareMode_SignalDC_Ramp, "ModeSignalDC", "btnModeSignalDC_RampStep", panModeSignalDC_Ramp, lblModeSignalDC_RampStep, lblModeSignalDC_RampStepInfo, chkboxModeSignalDC_RampStep, btnModeSignalDC_RampStep, lblModeSignalDC_Ramp)

            '***********************************************************************************************************
            'SPEED - ramp time (shown for the exponential ramp time only), mode, ramp steps
            prFormCreate_Group(frmMain.tabHardwareMode_Speed, gboxHardwareMode_Speed_RampTime_Configuration, cnstSizeGroupBox_Calculator, 5, 5)
            ' The number box placed here already carries its renamed name, because the rename
            ' above ran before any placement.
            prFormCreate_Row(gboxHardwareMode_Speed_RampTime_Configuration, 5, 20, arrCalc, lblModeSpeed_Speed_RampTimeTotal, numModeSpeed_Speed_RampTimeTotal, lblModeSpeedUnit_Speed_RampTimeTotal)
            prFormCreate_Row(gboxHardwareMode_Speed_RampTime_Configuration, 5, 45, arrCalc, lblModeSpeed_Speed_RampAcceleration, numModeSpeed_Speed_RampAcceleration, lblModeSpeedUnit_Speed_RampAcceleration)
            prFormCreate_Row(gboxHardwareMode_Speed_RampTime_Configuration, 5, 70, arrCalc, lblModeSpeed_Speed_RampSpeed_Start, numModeSpeed_Speed_RampSpeed_Start, lblModeSpeedUnit_Speed_RampSpeed_Start)
            prFormCreate_Row(gboxHardwareMode_Speed_RampTime_Configuration, 5, 95, arrCalc, lblModeSpeed_Speed_RampSpeed_Stop, numModeSpeed_Speed_RampSpeed_Stop, lblModeSpeedUnit_Speed_RampSpeed_Stop)
            ' x 107 is 5 plus the 100 px caption plus the 2 px gap, so the button sits under the
            ' value column of the rows above.
            prFormCreate_Row(gboxHardwareMode_Speed_RampTime_Configuration, 107, 125, {80}, btnModeSpeed_RampTime_Use)

            ' The explicit height 135 replaces the table height, leaving room for the ramp time
            ' group below it at y 145 = 5 + 135 + 5.
            prFormCreate_Group(frmMain.tabHardwareMode_Speed, gboxHardwareMode_Speed, cnstSizeGroupBox_HardwareMode, 260, 5, 135)
            ' Both speed input radio buttons have this group box as their parent, so checking one
            ' clears the other.
            prFormCreate_Row(gboxHardwareMode_Speed, 5, 15, {340}, rbtnModeSpeed_Frequency)
            prFormCreate_Row(gboxHardwareMode_Speed, 5, 37, {340}, rbtnModeSpeed_SpeedTeeth)
            ' These three arrMode rows start at y 60 like the other mode groups, leaving y 15 and
            ' 37 for the two radio buttons above.
            prFormCreate_Row(gboxHardwareMode_Speed, 5, 60, arrMode, lblModeSpeed_Frequency, numModeSpeed_Frequency, lblModeSpeedUnit_Frequency, lblModeSpeedStep_Frequency, cboxModeSpeedStep_Frequency, lblModeSpeedRange_Frequency, cboxModeSpeedRange_Frequency)
            prFormCreate_Row(gboxHardwareMode_Speed, 5, 82, arrMode, lblModeSpeed_Speed, numModeSpeed_Speed, lblModeSpeedUnit_Speed, lblModeSpeedStep_Speed, cboxModeSpeedStep_Speed, lblModeSpeedRange_Speed, cboxModeSpeedRange_Speed)
            prFormCreate_Row(gboxHardwareMode_Speed, 5, 104, arrMode, lblModeSpeed_Teeth, numModeSpeed_Teeth, lblModeSpeedUnit_Teeth, lblModeSpeedStep_Teeth, cboxModeSpeedStep_Teeth, lblModeSpeedRange_Teeth, cboxModeSpeedRange_Teeth)

            ' Same table width as the mode group but 140 px high at y 145, so the two groups stack
            ' in the middle column of the tab.
            prFormCreate_Group(frmMain.tabHardwareMode_Speed, gboxHardwareMode_Speed_RampTime, cnstSizeGroupBox_HardwareMode, 260, 145, 140)
            ' The chart takes the left 200 px of the group at y 15, 120 px high.
            prFormCreate_Object(gboxHardwareMode_Speed_RampTime, chrtSpeedAcc, 5, 15, 200, 120)
            ' x 210 is the chart's left edge 5 plus its 200 px width plus 5, so the caption and
            ' value pairs run beside the chart.
            prFormCreate_Row(gboxHardwareMode_Speed_RampTime, 210, 15, {140}, lblModeSpeed_RampTimeTotal)
            ' Each value and unit pair sits 18 px under its caption, and the pairs repeat every 40
            ' px.
            prFormCreate_Row(gboxHardwareMode_Speed_RampTime, 210, 33, {90, 40}, lblModeSpeedValue_RampTimeTotal, lblModeSpeedUnit_RampTimeTotal)
            prFormCreate_Row(gboxHardwareMode_Speed_RampTime, 210, 55, {140}, lblModeSpeed_RampTimeEvent)
            prFormCreate_Row(gboxHardwareMode_Speed_RampTime, 210, 73, {90, 40}, lblModeSpeedValue_RampTimeEvent, lblModeSpeedUnit_RampTimeEvent)
            prFormCreate_Row(gboxHardwareMode_Speed_RampTime, 210, 95, {140}, lblModeSpeed_RampTimeActual)
            prFormCreate_Row(gboxHardwareMode_Speed_RampTime, 210, 113, {90, 40}, lblModeSpeedValue_RampTimeActual, lblModeSpeedUnit_RampTimeActual)

            ' Height 135 matches the speed mode group beside it instead of the table height used
            ' by the other ramp groups. prFormCreate_Ramp sizes its step panels from the group
            ' height, so the panels here are shorter.
            prFormCreate_Group(frmMain.tabHardwareMode_Speed, gboxHardwareMode_Speed_Ramp, cnstSizeGroupBox_RampAdvanced, 620, 5, 135)
            prFormCreate_Ramp(gboxHardwareMode_Speed_Ramp, "ModeSpeed", "btnModeSpeed_RampStep", panModeSpeed_Ramp, lblModeSpeed_RampStep, lblModeSpeed_RampStepInfo, chkboxModeSpeed_RampStep, btnModeSpeed_RampStep, lblModeSpeed_Ramp)

            '***********************************************************************************************************
            'CURRENT DC
            prFormCreate_Group(frmMain.tabHardwareMode_CurrentDC, gboxCalculatorCurrentDC, cnstSizeGroupBox_Calculator, 5, 5)
            ' Input caption, input combo and unit follow the arrCalc columns like the SignalDC
            ' calculator.
            prFormCreate_Row(gboxCalculatorCurrentDC, 5, 15, arrCalc, lblCalculatorCurrentDC_Input, cboxCalculatorCurrentDC_Input, lblCalculatorCurrentDCUnit_Input)
            ' {100, 122} keeps the caption column and stretches the combo box across both the
            ' input and unit columns, from x 107 to 229.
            prFormCreate_Row(gboxCalculatorCurrentDC, 5, 40, {100, 122}, lblCalculatorCurrentDCUnit_Output, cboxCalculatorCurrentDCUnit_Output)
            prFormCreate_Row(gboxCalculatorCurrentDC, 5, 65, arrCalc, lblCalculatorCurrentDCMin_Output, numCalculatorCurrentDCMin_Output, lblCalculatorCurrentDCMinUnit_Output)
            prFormCreate_Row(gboxCalculatorCurrentDC, 5, 90, arrCalc, lblCalculatorCurrentDCMax_Output, numCalculatorCurrentDCMax_Output, lblCalculatorCurrentDCMaxUnit_Output)
            prFormCreate_Row(gboxCalculatorCurrentDC, 5, 115, arrCalc, lblCalculatorCurrentDCValue_Output, numCalculatorCurrentDCValue_Output, lblCalculatorCurrentDCValueUnit_Output)
            ' A label stands in the input column, so the percentage is display only.
            prFormCreate_Row(gboxCalculatorCurrentDC, 5, 140, arrCalc, lblCalculatorCurrentDCValuePercentage_Output, lblCalculatorCurrentDCValuePercentageInfo_Output, lblCalculatorCurrentDCValuePercentageUnit_Output)
            prFormCreate_Row(gboxCalculatorCurrentDC, 5, 165, arrCalc, lblCalculatorCurrentDCStep_Output, cboxCalculatorCurrentDCStep_Output)

            ' Same placement as the other mode groups: x 260, one arrMode row at y 60 and a chart
            ' below it.
            prFormCreate_Group(frmMain.tabHardwareMode_CurrentDC, gboxHardwareMode_CurrentDC, cnstSizeGroupBox_HardwareMode, 260, 5)
            prFormCreate_Row(gboxHardwareMode_CurrentDC, 5, 60, arrMode, lblModeCurrentDC_Current, numModeCurrentDC_Current, lblModeCurrentDCUnit_Current, lblModeCurrentDCStep_Current, cboxModeCurrentDCStep_Current, lblModeCurrentDCRange_Current, cboxModeCurrentDCRange_Current)
            prFormCreate_Object(gboxHardwareMode_CurrentDC, chrtCurrentDC, 5, 88, 345, 190)
            prFormCreate_Group(frmMain.tabHardwareMode_CurrentDC, gboxHardwareMode_CurrentDC_Ramp, cnstSizeGroupBox_RampAdvanced, 620, 5)
            ' Same ramp layout again, with names built from "ModeCurrentDC".
            prFormCreate_Ramp(gboxHardwareMode_CurrentDC_Ramp, "ModeCurrentDC", "btnModeCurrentDC_RampStep", panModeCurrentDC_Ramp, lblModeCurrentDC_RampStep, lblModeCurrentDC_RampStepInfo, chkboxModeCurrentDC_RampStep, btnModeCurrentDC_RampStep, lblModeCurrentDC_Ramp)

            '***********************************************************************************************************
            'CURRENT - output type, mode, ramp steps
            prFormCreate_Group(frmMain.tabHardwareMode_Current, gboxHardwareMode_Current_OutputType, cnstSizeGroupBox_Calculator, 5, 5, 120)
            ' All four output type radio buttons are children of this one group box, so they form
            ' one exclusive choice.
            prFormCreate_Row(gboxHardwareMode_Current_OutputType, 5, 18, {240}, rbtnModeCurrent_Current_DC)
            prFormCreate_Row(gboxHardwareMode_Current_OutputType, 5, 43, {240}, rbtnModeCurrent_Current_DC_AC)
            prFormCreate_Row(gboxHardwareMode_Current_OutputType, 5, 68, {240}, rbtnModeCurrent_Current_DC_AC_KPPassive)
            prFormCreate_Row(gboxHardwareMode_Current_OutputType, 5, 93, {240}, rbtnModeCurrent_Current_DC_AC_KP)

            ' The current mode group repeats the signal mode group row for row, with the same y
            ' values and arrMode columns.
            prFormCreate_Group(frmMain.tabHardwareMode_Current, gboxHardwareMode_Current, cnstSizeGroupBox_HardwareMode, 260, 5)
            prFormCreate_Row(gboxHardwareMode_Current, 5, 60, arrMode, lblModeCurrent_Frequency, numModeCurrent_Frequency, lblModeCurrentUnit_Frequency, lblModeCurrentStep_Frequency, cboxModeCurrentStep_Frequency, lblModeCurrentRange_Frequency, cboxModeCurrentRange_Frequency)
            prFormCreate_Row(gboxHardwareMode_Current, 5, 82, arrMode, lblModeCurrent_Amplitude, numModeCurrent_Amplitude, lblModeCurrentUnit_Amplitude, lblModeCurrentStep_Amplitude, cboxModeCurrentStep_Amplitude, lblModeCurrentRange_Amplitude, cboxModeCurrentRange_Amplitude)
            ' Same overlay as in the signal group: x 269 is the range caption column of arrMode on
            ' the RMS row.
            prFormCreate_Object(gboxHardwareMode_Current, lblModeCurrent_AmplitudeRMS_Value, 269, 104, 35)
            prFormCreate_Row(gboxHardwareMode_Current, 5, 104, arrMode, lblModeCurrent_AmplitudeRMS, numModeCurrent_AmplitudeRMS, lblModeCurrentUnit_AmplitudeRMS, lblModeCurrentStep_AmplitudeRMS, cboxModeCurrentStep_AmplitudeRMS, lblModeCurrentRange_AmplitudeRMS, cboxModeCurrentRange_AmplitudeRMS)
            ' Like the signal shape row, a picture box follows the shape combo box at x 189.
            prFormCreate_Row(gboxHardwareMode_Current, 5, 126, {90, 90, 78}, lblModeCurrent_SignalShape, cboxModeCurrent_SignalShape, pboxModeCurrent_SignalShape)
            prFormCreate_Row(gboxHardwareMode_Current, 5, 148, arrMode, lblModeCurrent_DCOffset, numModeCurrent_DCOffset, lblModeCurrentUnit_DCOffset, lblModeCurrentStep_DCOffset, cboxModeCurrentStep_DCOffset, lblModeCurrentRange_DCOffset, cboxModeCurrentRange_DCOffset)
            prFormCreate_Row(gboxHardwareMode_Current, 5, 170, arrMode, lblModeCurrent_KeyAngle, numModeCurrent_KeyAngle, lblModeCurrentUnit_KeyAngle, lblModeCurrentStep_KeyAngle, cboxModeCurrentStep_KeyAngle, lblModeCurrentRange_KeyAngle, cboxModeCurrentRange_KeyAngle)
            prFormCreate_Row(gboxHardwareMode_Current, 5, 192, arrMode, lblModeCurrent_KeyPulseLength, numModeCurrent_KeyPulseLength, lblModeCurrentUnit_KeyPulseLength, lblModeCurrentStep_KeyPulseLength, cboxModeCurrentStep_KeyPulseLength, lblModeCurrentRange_KeyPulseLength, cboxModeCurrentRange_KeyPulseLength)
            prFormCreate_Row(gboxHardwareMode_Current, 5, 214, arrMode, lblModeCurrent_Order, numModeCurrent_Order, lblModeCurrentUnit_Order, lblModeCurrentStep_Order, cboxModeCurrentStep_Order, lblModeCurrentRange_Order, cboxModeCurrentRange_Order)
            prFormCreate_Row(gboxHardwareMode_Current, 5, 236, arrMode, lblModeCurrent_KeyLevelHigh, numModeCurrent_KeyLevelHigh, lblModeCurrentUnit_KeyLevelHigh, lblModeCurrentStep_KeyLevelHigh, cboxModeCurrentStep_KeyLevelHigh, lblModeCurrentRange_KeyLevelHigh, cboxModeCurrentRange_KeyLevelHigh)
            prFormCreate_Row(gboxHardwareMode_Current, 5, 258, arrMode, lblModeCurrent_KeyLevelLow, numModeCurrent_KeyLevelLow, lblModeCurrentUnit_KeyLevelLow, lblModeCurrentStep_KeyLevelLow, cboxModeCurrentStep_KeyLevelLow, lblModeCurrentRange_KeyLevelLow, cboxModeCurrentRange_KeyLevelLow)
            ' prRamp_Step_Click wants "Step_1" in the names of the current mode step buttons
            prFormCreate_Group(frmMain.tabHardwareMode_Current, gboxHardwareMode_Current_Ramp, cnstSizeGroupBox_RampAdvanced, 620, 5)
            ' With this base the fifth column's button is named btnModeCurrent_RampStep_1_5_1; its
            ' third character from the end is still the column number.
            prFormCreate_Ramp(gboxHardwareMode_Current_Ramp, "ModeCurrent", "btnModeCurrent_RampStep_1", panModeCurrent_Ramp, lblModeCurrent_RampStep, lblModeCurrent_RampStepInfo, chkboxModeCurrent_RampStep, btnModeCurrent_RampStep, lblModeCurrent_Ramp)

            '***********************************************************************************************************
            'SIGNAL OVERVIEW
            prFormCreate_Group(frmMain.tabSignalOverview, gboxSignalOverview, cnstSizeGroupBox_Signal, 5, 5)
            ' The chart takes 360 by 260 px on the left, and the value labels start at x 370 = 5 +
            ' 360 + 5.
            prFormCreate_Object(gboxSignalOverview, chrtSignalOverview, 5, 15, 360, 260)
            prFormCreate_Row(gboxSignalOverview, 370, 15, {230}, lblSignal_Name)
            ' Only caption and value are given here, so the 35 px unit column stays empty on the
            ' shape row.
            prFormCreate_Row(gboxSignalOverview, 370, 38, {110, 80, 35}, lblSignal_SignalShape, lblSignal_SignalShape_Value)
            ' Every following row has caption, value and unit at x 370, 482 and 564, 23 px apart
            ' down to y 245.
            prFormCreate_Row(gboxSignalOverview, 370, 61, {110, 80, 35}, lblSignal_Frequency, lblSignal_Frequency_Value, lblSignal_Frequency_Unit)
            prFormCreate_Row(gboxSignalOverview, 370, 84, {110, 80, 35}, lblSignal_AmplitudeOP, lblSignal_AmplitudeOP_Value, lblSignal_AmplitudeOP_Unit)
            prFormCreate_Row(gboxSignalOverview, 370, 107, {110, 80, 35}, lblSignal_AmplitudePP, lblSignal_AmplitudePP_Value, lblSignal_AmplitudePP_Unit)
            prFormCreate_Row(gboxSignalOverview, 370, 130, {110, 80, 35}, lblSignal_AmplitudeRMS, lblSignal_AmplitudeRMS_Value, lblSignal_AmplitudeRMS_Unit)
            prFormCreate_Row(gboxSignalOverview, 370, 153, {110, 80, 35}, lblSignal_DCOffset, lblSignal_DCOffset_Value, lblSignal_DCOffset_Unit)
            prFormCreate_Row(gboxSignalOverview, 370, 176, {110, 80, 35}, lblSignal_KeyAngle, lblSignal_KeyAngle_Value, lblSignal_KeyAngle_Unit)
            prFormCreate_Row(gboxSignalOverview, 370, 199, {110, 80, 35}, lblSignal_KeyPulseLength, lblSignal_KeyPulseLength_Value, lblSignal_KeyPulseLength_Unit)
            prFormCreate_Row(gboxSignalOverview, 370, 222, {110, 80, 35}, lblSignal_KeyLevelHigh, lblSignal_KeyLevelHigh_Value, lblSignal_KeyLevelHigh_Unit)
            prFormCreate_Row(gboxSignalOverview, 370, 245, {110, 80, 35}, lblSignal_KeyLevelLow, lblSignal_KeyLevelLow_Value, lblSignal_KeyLevelLow_Unit)

            '***********************************************************************************************************
            'SENSOR - the edit panel lies over the selected row of the list (prSensor_Edit)
            prFormCreate_Group(frmMain.tabSensor, gboxSensor, cnstSizeGroupBox_Sensor, 5, 5)
            ' The panel starts at the list view's own origin (5, 15) and is 22 px high, one strip
            ' for editing a row.
            prFormCreate_Object(gboxSensor, panSensorEdit, 5, 15, 550, 22)
            ' The six edit widths {75, 150, 90, 75, 75, 75} equal the widths of the last six list
            ' view columns below. The first 35 px column has no editor.
            prFormCreate_Row(panSensorEdit, 0, 0, {75, 150, 90, 75, 75, 75}, cboxSensor_Edit_Active, txtSensor_Edit_Name, cboxSensor_Edit_INType, txtSensor_Edit_Sensitivity, cboxSensor_Edit_INUnit, cboxSensor_Edit_OUTUnit)
            ' The panel is placed hidden, so the list view is what shows until the panel is made
            ' visible.
            panSensorEdit.Visible = False
            ' The list view has no create routine, so the fallback in prFormCreate_Object only
            ' sets its location and size; its behaviour is set in the With block here.
            prFormCreate_Object(gboxSensor, lstviewSensor, 5, 15, 600, 230)
            With lstviewSensor
                ' Details view is needed for the columns added below to appear. FullRowSelect lets
                ' a click anywhere on a row select that row.
                .View = View.Details
                .FullRowSelect = True
                ' With MultiSelect off, the SelectedIndexChanged handler sees at most one selected
                ' item. HideSelection off keeps the row highlighted while focus is on the edit
                ' panel or a button.
                .MultiSelect = False
                .HideSelection = False
                ' Seven columns with empty headers; the widths add up to 575 px inside the 600 px
                ' list.
                For Each iWidth As Integer In {35, 75, 150, 90, 75, 75, 75}
                    .Columns.Add("", iWidth)
                Next
            End With
            ' Eight 73 px buttons advance by 75 from x 5 to 530, so the last one ends at 603,
            ' inside the list's right edge at 605.
            prFormCreate_Row(gboxSensor, 5, 253, {73, 73, 73, 73, 73, 73, 73, 73}, btnSensor_Save, btnSensor_Load, btnSensor_Edit, btnSensor_Change, btnSensor_Insert, btnSensor_Delete, btnSensor_Clear, btnSensor_Default)

            '***********************************************************************************************************
            'RAMP SETUP
            prFormCreate_Group(frmMain.tabRampSetup, gboxRampSetup, cnstSizeGroupBox_RampSetup, 5, 5)
            ' Left column: 90 px captions at x 5 and inputs from x 97, with rows 25 px apart from
            ' y 15 to y 215.
            prFormCreate_Row(gboxRampSetup, 5, 15, {90, 200}, lblRampSetup_Sensor, cboxRampSetup_Sensor)
            prFormCreate_Row(gboxRampSetup, 5, 40, {90, 70, 60}, lblRampSetup_Sensitivity, numRampSetup_Sensitivity, lblRampSetupUnit_Sensitivity)
            prFormCreate_Row(gboxRampSetup, 5, 65, {90, 100}, lblRampSetup_Input, cboxRampSetup_Input)
            ' The info labels are 295 px wide, reaching x 300, just left of the right column that
            ' starts at 310.
            prFormCreate_Row(gboxRampSetup, 5, 90, {295}, lblRampSetup_Input_Info)
            prFormCreate_Row(gboxRampSetup, 5, 115, {90, 100}, lblRampSetup_Output, cboxRampSetup_Output)
            prFormCreate_Row(gboxRampSetup, 5, 140, {295}, lblRampSetup_Output_Info)
            prFormCreate_Row(gboxRampSetup, 5, 165, {90, 70, 30}, lblRampSetup_Frequency, numRampSetup_Frequency, lblRampSetupUnit_Frequency)
            ' A 22 px check box follows the tolerance unit, at x 293.
            prFormCreate_Row(gboxRampSetup, 5, 190, {90, 70, 30, 22}, lblRampSetup_Tolerance, numRampSetup_Tolerance, lblRampSetupUnit_Tolerance, chkboxRampSetup_Tolerance)
            prFormCreate_Row(gboxRampSetup, 5, 215, {90, 22}, lblRampSetup_Inversion, chkboxRampSetup_Inversion)
            ' The type combo box and the create button are set apart at y 252, below the last
            ' setting row.
            prFormCreate_Row(gboxRampSetup, 5, 252, {150, 100}, cboxRampSetup_Type, btnRampSetup_Create)
            ' The right column starts at x 310 with 290 px captions.
            prFormCreate_Row(gboxRampSetup, 310, 15, {290}, lblRampSetup_Voltage)
            ' Widths {40, 70, 40, 70, 30} place Min caption, min box, Max caption, max box and
            ' unit at x 310, 352, 424, 496 and 568.
            prFormCreate_Row(gboxRampSetup, 310, 40, {40, 70, 40, 70, 30}, lblRampSetup_Voltage_Min, numRampSetup_Voltage_Min, lblRampSetup_Voltage_Max, numRampSetup_Voltage_Max, lblRampSetupUnit_Voltage)
            prFormCreate_Row(gboxRampSetup, 310, 70, {290}, lblRampSetup_Value)
            prFormCreate_Row(gboxRampSetup, 310, 95, {40, 70, 40, 70, 40}, lblRampSetup_Value_Min, numRampSetup_Value_Min, lblRampSetup_Value_Max, numRampSetup_Value_Max, lblRampSetupUnit_Value)
            ' Five check boxes, 22 by 20 px, in one row at y 120. Each x is 352 + (i - 1) * (30 +
            ' 22), giving 352, 404, 456, 508 and 560, so the first one starts under the min value
            ' box. chkboxRampSetup_Value needs room for indexes (1..5, 1).
            prForm_CheckBoxArray_Create(gboxRampSetup, chkboxRampSetup_Value, 5, 1, "chkboxRampSetup_Value", "", 22, 20, 30, 0, 352, 120, arrSizeForm(1, iFormSize).sFont, cnstFormColor_Text, cnstFormColorBackground_Form, ContentAlignment.MiddleCenter)
            prFormCreate_Row(gboxRampSetup, 310, 150, {200, 40}, lblRampSetup_ValueLimit, lblRampSetupUnit_ValueLimit)
            ' The two limit rows put captions at x 310 and 444 and boxes at 372 and 506. The top
            ' row holds danger - and alert -, the next one alert + and danger +.
            prFormCreate_Row(gboxRampSetup, 310, 175, {60, 70, 60, 70}, lblRampSetup_Value_Danger_Negative, numRampSetup_ValueLimit_DangerNeg, lblRampSetup_Value_Alert_Negative, numRampSetup_ValueLimit_AlertNeg)
            prFormCreate_Row(gboxRampSetup, 310, 200, {60, 70, 60, 70}, lblRampSetup_Value_Alert_Positive, numRampSetup_ValueLimit_AlertPos, lblRampSetup_Value_Danger_Positive, numRampSetup_ValueLimit_DangerPos)
            ' order of the limit check boxes: danger -, alert -, alert +, danger +
            prForm_CheckBoxArray_Create(gboxRampSetup, chkboxRampSetup_ValueLimit, 4, 1, "chkboxRampSetup_ValueLimit", "", 22, 20, 30, 0, 352, 225, arrSizeForm(1, iFormSize).sFont, cnstFormColor_Text, cnstFormColorBackground_Form, ContentAlignment.MiddleCenter)

            '***********************************************************************************************************
            'RAMP OVERVIEW - prRamp_Basic / prRamp_Advanced size it with the ramp shown
            prFormCreate_Group(frmMain.tabRampOverview, gboxRampOverview, cnstSizeGroupBox_Signal, 5, 5)
            ' The overview chart starts at 5, 15 and is 600 by 265 px.
            prFormCreate_Object(gboxRampOverview, chrtRampOverview, 5, 15, 600, 265)

            '***********************************************************************************************************
            'VIBRATION CALCULATOR
            prFormCreate_Group(frmMain.tabVibrationCalculator, gboxVibrationCalculator, cnstSizeGroupBox_Signal, 5, 5)
            ' The 490 px input caption pushes the convert button to x 497.
            prFormCreate_Row(gboxVibrationCalculator, 5, 15, {490, 100}, lblVibrationCalculator_Input, btnVibrationCalculator_Convert)
            ' The two Nothing entries keep their widths as a gap. Unit caption and combo sit at 5
            ' and 67, nothing fills 159 to 266, and type caption and combo sit at 268 and 330,
            ' matching the value caption and combo of the next row.
            prFormCreate_Row(gboxVibrationCalculator, 5, 40, {60, 90, 70, 35, 60, 110}, lblVibrationCalculator_Input_Unit, cboxVibrationCalculator_Input_Unit, Nothing, Nothing, lblVibrationCalculator_Input_Type, cboxVibrationCalculator_Input_Type)
            ' Speed caption and combo, speed value box and unit at 5, 67, 159 and 231; value
            ' caption, combo, box and unit at 268, 330, 402 and 474.
            prFormCreate_Row(gboxVibrationCalculator, 5, 65, {60, 90, 70, 35, 60, 70, 70, 40}, lblVibrationCalculator_Input_Speed, cboxVibrationCalculator_Input_Speed, numVibrationCalculator_Input_ValueSpeed, lblVibrationCalculator_Unit_Speed, lblVibrationCalculator_Input_Value, cboxVibrationCalculator_Input_Value, numVibrationCalculator_Input_Value, lblVibrationCalculator_Unit_Value)
            ' x 97 is where the second column of the table rows starts (5 + 90 + 2), so the metric
            ' header sits over the metric unit and values. The imperial header starts at 329.
            prFormCreate_Row(gboxVibrationCalculator, 97, 100, {230, 230}, lblVibrationCalculator_Value_Metric, lblVibrationCalculator_Value_Imperial)
            ' On this header row the first two columns and the imperial unit column at 320 are
            ' left empty. The RMS, 0-P and P-P captions land over the value columns at 149, 206,
            ' 263 and 372, 429, 486.
            prFormCreate_Row(gboxVibrationCalculator, 5, 122, {90, 50, 55, 55, 55, 50, 55, 55, 55}, Nothing, Nothing, lblVibrationCalculator_Value_Metric_RMS, lblVibrationCalculator_Value_Metric_OP, lblVibrationCalculator_Value_Metric_PP, Nothing, lblVibrationCalculator_Value_Imperial_RMS, lblVibrationCalculator_Value_Imperial_OP, lblVibrationCalculator_Value_Imperial_PP)
            ' Each quantity row holds caption, metric unit, three metric values, imperial unit and
            ' three imperial values, on the same nine columns as the header row.
            prFormCreate_Row(gboxVibrationCalculator, 5, 144, {90, 50, 55, 55, 55, 50, 55, 55, 55}, lblVibrationCalculator_Value_Displacement, lblVibrationCalculator_Unit_Metric_Displacement, lblVibrationCalculator_Value_Metric_Displacement_RMS, lblVibrationCalculator_Value_Metric_Displacement_OP, lblVibrationCalculator_Value_Metric_Displacement_PP, lblVibrationCalculator_Unit_Imperial_Displacement, lblVibrationCalculator_Value_Imperial_Displacement_RMS, lblVibrationCalculator_Value_Imperial_Displacement_OP, lblVibrationCalculator_Value_Imperial_Displacement_PP)
            prFormCreate_Row(gboxVibrationCalculator, 5, 166, {90, 50, 55, 55, 55, 50, 55, 55, 55}, lblVibrationCalculator_Value_Velocity, lblVibrationCalculator_Unit_Metric_Velocity, lblVibrationCalculator_Value_Metric_Velocity_RMS, lblVibrationCalculator_Value_Metric_Velocity_OP, lblVibrationCalculator_Value_Metric_Velocity_PP, lblVibrationCalculator_Unit_Imperial_Velocity, lblVibrationCalculator_Value_Imperial_Velocity_RMS, lblVibrationCalculator_Value_Imperial_Velocity_OP, lblVibrationCalculator_Value_Imperial_Velocity_PP)
            prFormCreate_Row(gboxVibrationCalculator, 5, 188, {90, 50, 55, 55, 55, 50, 55, 55, 55}, lblVibrationCalculator_Value_Acceleration, lblVibrationCalculator_Unit_Metric_Acceleration, lblVibrationCalculator_Value_Metric_Acceleration_RMS, lblVibrationCalculator_Value_Metric_Acceleration_OP, lblVibrationCalculator_Value_Metric_Acceleration_PP, lblVibrationCalculator_Unit_Imperial_Acceleration, lblVibrationCalculator_Value_Imperial_Acceleration_RMS, lblVibrationCalculator_Value_Imperial_Acceleration_OP, lblVibrationCalculator_Value_Imperial_Acceleration_PP)
            prFormCreate_Row(gboxVibrationCalculator, 5, 210, {90, 50, 55, 55, 55, 50, 55, 55, 55}, lblVibrationCalculator_Value_Acceleration_G, lblVibrationCalculator_Unit_Metric_Acceleration_G, lblVibrationCalculator_Value_Metric_Acceleration_G_RMS, lblVibrationCalculator_Value_Metric_Acceleration_G_OP, lblVibrationCalculator_Value_Metric_Acceleration_G_PP, lblVibrationCalculator_Unit_Imperial_Acceleration_G, lblVibrationCalculator_Value_Imperial_Acceleration_G_RMS, lblVibrationCalculator_Value_Imperial_Acceleration_G_OP, lblVibrationCalculator_Value_Imperial_Acceleration_G_PP)
            ' The speed output row uses its own widths: caption, rpm value and unit, frequency
            ' value and unit at 5, 97, 169, 211 and 283.
            prFormCreate_Row(gboxVibrationCalculator, 5, 245, {90, 70, 40, 70, 40}, lblVibrationCalculator_Output_Speed, lblVibrationCalculator_Value_Speed_RPM, lblVibrationCalculator_Unit_Speed_RPM, lblVibrationCalculator_Value_Speed_Frequency, lblVibrationCalculator_Unit_Speed_Frequency)

            '***********************************************************************************************************
            'HARDWARE INFO
            prFormCreate_Group(frmMain.tabHardware, gboxHardware, cnstSizeGroupBox_Information, 5, 5)
            ' Information rows have 150 px captions and 440 px value labels at x 157, 23 px apart.
            prFormCreate_Row(gboxHardware, 5, 20, {150, 440}, lblHardware_Firmware, lblHardware_Firmware_Value)
            prFormCreate_Row(gboxHardware, 5, 43, {150, 440}, lblHardware_SerialNumber, lblHardware_SerialNumber_Value)
            prFormCreate_Row(gboxHardware, 5, 66, {150, 440}, lblHardware_Calibration, lblHardware_Calibration_Value)
            prFormCreate_Row(gboxHardware, 5, 89, {150, 440}, lblHardware_DefaultFunction, lblHardware_DefaultFunction_Value)
            prFormCreate_Row(gboxHardware, 5, 112, {150, 440}, lblHardware_UserFunction, lblHardware_UserFunction_Value)
            ' The linear and exponential radio buttons are the only radio buttons in gboxHardware,
            ' so they form one exclusive pair.
            prFormCreate_Row(gboxHardware, 5, 145, {150, 70, 30, 150, 150}, lblHardware_RampTime, numHardware_RampTime, lblHardware_RampTime_Unit, rbtnHardware_RampTime_Linear, rbtnHardware_RampTime_Exponential)
            prFormCreate_Row(gboxHardware, 5, 170, {150, 70, 30}, lblHardware_PeriodLimit, numHardware_PeriodLimit, lblHardware_PeriodLimit_Unit)
            prFormCreate_Row(gboxHardware, 5, 195, {150, 70, 30}, lblHardware_Watchdog, numHardware_WatchDog, lblHardware_WatchDog_Unit)
            ' x 157 = 5 + 150 + 2, so the firmware button sits under the value column.
            prFormCreate_Row(gboxHardware, 157, 230, {100}, btnHardware_Firmware)

            '***********************************************************************************************************
            'RAMP CONFIGURATION - below the tab control, shown with the ramp; prRamp_Basic / prRamp_Advanced
            'place its right part, where the values overlay their captions
            prFormCreate_Group(frmMain, gboxRampConfiguration, cnstSizeGroupBox_RampBasic_Configuration, 5, gboxCommunication.Bottom + 5 + arrSizeTabControl(cnstSizeTabControl, iFormSize).sHeight + 5)
            ' The left side of the ramp configuration holds 100 px captions at x 5 with their
            ' values from x 107.
            prFormCreate_Row(gboxRampConfiguration, 5, 15, {100, 200}, lblRampConfiguration_DateTime, lblRampConfiguration_DateTime_Value)
            prFormCreate_Row(gboxRampConfiguration, 5, 40, {100, 370}, lblRampConfiguration_Description, txtRampConfiguration_Description)
            prFormCreate_Row(gboxRampConfiguration, 5, 67, {100}, lblRampConfiguration_Mode)
            ' Basic/Advanced sit in one panel and Cycle/NormalReverse in another. Radio buttons
            ' are exclusive per container, so the two choices are independent of each other.
            prFormCreate_Object(gboxRampConfiguration, panRampConfiguration_Mode_BasicAdvanced, 107, 65, 370, 24)
            ' Inside its panel each radio button is 150 px wide, at x 2 and 154.
            prFormCreate_Row(panRampConfiguration_Mode_BasicAdvanced, 2, 2, {150, 150}, rbtnRampConfiguration_Mode_Basic, rbtnRampConfiguration_Mode_Advanced)
            prFormCreate_Object(gboxRampConfiguration, panRampConfiguration_Mode_NormalCycle, 107, 92, 370, 50)
            ' Each mode radio button is followed by two 50 px picture boxes, at x 154 and 206
            ' inside the panel.
            prFormCreate_Row(panRampConfiguration_Mode_NormalCycle, 2, 2, {150, 50, 50}, rbtnRampConfiguration_Mode_Cycle, pboxRampConfiguration_Mode_Cycle_A, pboxRampConfiguration_Mode_Cycle_B)
            prFormCreate_Row(panRampConfiguration_Mode_NormalCycle, 2, 26, {150, 50, 50}, rbtnRampConfiguration_Mode_NormalReverse, pboxRampConfiguration_Mode_NormalReverse_A, pboxRampConfiguration_Mode_NormalReverse_B)
            ' The Nothing entries make gaps of 3 and 2 px: buttons at 490 and 567, number box at
            ' 643 and unit at 715. The number box and unit fall on the 240 px caption placed at x
            ' 640 on the same row below.
            prFormCreate_Row(gboxRampConfiguration, 490, 15, {70, 3, 70, 2, 70, 25}, btnRampConfiguration_StepUse, Nothing, btnRampConfiguration_Start, Nothing, numRampConfiguration_StepTotal, lblRampConfigurationUnit_StepTotal)
            prFormCreate_Row(gboxRampConfiguration, 490, 42, {70, 3, 70, 2, 70, 25}, btnRampConfiguration_StepInsert, Nothing, btnRampConfiguration_Stop, Nothing, numRampConfiguration_TimeTotal, lblRampConfigurationUnit_TimeTotal)
            prFormCreate_Row(gboxRampConfiguration, 490, 69, {70, 3, 70, 2, 70, 25}, btnRampConfiguration_StepDelete, Nothing, btnRampConfiguration_RampOverview, Nothing, numRampConfiguration_TimeStep, lblRampConfigurationUnit_TimeStep)
            ' x 789 lies inside the position caption (x 640 to 880) placed on the same y further
            ' down.
            prFormCreate_Row(gboxRampConfiguration, 789, 96, {50}, lblRampConfiguration_Position_Value)
            ' Clear button at 490, down and up buttons at 562 and 586, and the track bar from 610
            ' to 830.
            prFormCreate_Row(gboxRampConfiguration, 490, 123, {70, 22, 22, 220}, btnRampConfiguration_RampClear, btnRampConfiguration_Position_Down, btnRampConfiguration_Position_Up, trackbarRampConfiguration_Position)
            ' The four captions are placed after the values that overlap them, so the order of
            ' creation alone would not keep the values visible.
            prFormCreate_Row(gboxRampConfiguration, 640, 15, {240}, lblRampConfiguration_StepTotal)
            prFormCreate_Row(gboxRampConfiguration, 640, 42, {240}, lblRampConfiguration_TimeTotal)
            prFormCreate_Row(gboxRampConfiguration, 640, 69, {240}, lblRampConfiguration_TimeStep)
            prFormCreate_Row(gboxRampConfiguration, 640, 96, {240}, lblRampConfiguration_Position)
            ' controls lying over others to the front (Mono stacks siblings by handle creation)
            For Each oControl In {panSensorEdit, lblModeSignal_AmplitudeRMS_Value, lblModeCurrent_AmplitudeRMS_Value, numRampConfiguration_StepTotal, numRampConfiguration_TimeTotal, numRampConfiguration_TimeStep, lblRampConfigurationUnit_StepTotal, lblRampConfigurationUnit_TimeTotal, lblRampConfigurationUnit_TimeStep, lblRampConfiguration_Position_Value}
                ' BringToFront moves each listed control to the top of its parent's z-order. The
                ' listed controls are the ones placed over the sensor list or over a caption
                ' above.
                oControl.BringToFront()
            Next

            '***********************************************************************************************************
            'SETTING - DEFAULT FILES (frmConfiguration)
            prFormCreate_Object(frmConfiguration, gboxConfiguration, 5, 5, 610, 190)
            ' The Nothing entry leaves the 22 px check box column empty in the folder rows; the
            ' value label starts at 166 and the button at 538.
            prFormCreate_Row(gboxConfiguration, 5, 25, {135, 22, 370, 65}, lblConfiguration_FolderConfiguration, Nothing, lblConfiguration_FolderConfiguration_Value, btnConfiguration_Folder_Configuration)
            prFormCreate_Row(gboxConfiguration, 5, 65, {135, 22, 370, 65}, lblConfiguration_FolderLog, Nothing, lblConfiguration_FolderLog_Value, btnConfiguration_Folder_Log)
            ' In the default file rows a check box fills the column that the folder rows leave
            ' empty.
            prFormCreate_Row(gboxConfiguration, 5, 105, {135, 22, 370, 65}, lblConfiguration_DefaultFileConfiguration, chkboxConfiguration_DefaultFileConfiguration, lblConfiguration_DefaultFileConfiguration_Value, btnConfiguration_DefaultFileConfiguration)
            prFormCreate_Row(gboxConfiguration, 5, 145, {135, 22, 370, 65}, lblConfiguration_DefaultFileSensor, chkboxConfiguration_DefaultFileSensor, lblConfiguration_DefaultFileSensor_Value, btnConfiguration_DefaultFileSensor)

            '***********************************************************************************************************
            'ADMINISTRATION (frmAdministration) - each group fills its tab page
            With frmAdministration
                ' The two arrays are paired by index, so group i fills page i.
                Dim arrPage() As TabPage = {.tabAdministration_Hardware, .tabAdministration_Calibration, .tabAdministration_UserFunction, .tabAdministration_Firmware, .tabAdministration_Command, .tabAdministration_XML}
                Dim arrAdministration() As GroupBox = {gboxAdministration_Hardware, gboxAdministration_Calibration, gboxAdministration_UserFunction, gboxAdministration_Firmware, gboxAdministration_Command, gboxAdministration_XML}
                For i As Integer = 0 To arrPage.Length - 1
                    ' Each group is inset 5 px on every side of its page's client area, so the
                    ' size of every page must already be set when this runs.
                    Call prFormCreate_Object(arrPage(i), arrAdministration(i), 5, 5, arrPage(i).ClientSize.Width - 10, arrPage(i).ClientSize.Height - 10)
                Next
            End With
            ' Administration information rows: 120 px captions at x 5 and 200 px values at x 127.
            prFormCreate_Row(gboxAdministration_Hardware, 5, 20, {120, 200}, lblAdministration_Firmware, lblAdministration_Firmware_Value)
            prFormCreate_Row(gboxAdministration_Hardware, 5, 45, {120, 200}, lblAdministration_SerialNumber, lblAdministration_SerialNumber_Value)
            ' x 127 = 5 + 120 + 2, so the serial number input and its button start under the value
            ' column.
            prFormCreate_Row(gboxAdministration_Hardware, 127, 70, {150, 100}, txtAdministration_SerialNumber, btnAdministration_SerialNumber)
            prFormCreate_Row(gboxAdministration_Hardware, 5, 100, {120, 100}, lblAdministration_FactoryReset, btnAdministration_FactoryReset)
            ' The default function button also starts at x 127, under the value column.
            prFormCreate_Row(gboxAdministration_Hardware, 127, 130, {100}, btnAdministration_DefaultFunction)

            ' Header row: the coefficient captions sit over the two number columns at x 127 and
            ' 229.
            prFormCreate_Row(gboxAdministration_Calibration, 5, 18, {120, 100, 100}, lblAdministration_Calibration, lblAdministration_Calibration_CoefMulti, lblAdministration_Calibration_CoefAdd)
            ' Each calibration row holds caption, multiplier box, additive box and unit, at 5,
            ' 127, 229 and 331.
            prFormCreate_Row(gboxAdministration_Calibration, 5, 40, {120, 100, 100, 40}, lblAdministration_Calibration_Frequency, numAdministration_Calibration_Frequency_CoefMulti, numAdministration_Calibration_Frequency_CoefAdd, lblAdministration_CalibrationUnit_Frequency)
            prFormCreate_Row(gboxAdministration_Calibration, 5, 62, {120, 100, 100, 40}, lblAdministration_Calibration_Amplitude, numAdministration_Calibration_Amplitude_CoefMulti, numAdministration_Calibration_Amplitude_CoefAdd, lblAdministration_CalibrationUnit_Amplitude)
            prFormCreate_Row(gboxAdministration_Calibration, 5, 84, {120, 100, 100, 40}, lblAdministration_Calibration_DCOffset, numAdministration_Calibration_DCOffset_CoefMulti, numAdministration_Calibration_DCOffset_CoefAdd, lblAdministration_CalibrationUnit_DCOffset)
            prFormCreate_Row(gboxAdministration_Calibration, 5, 106, {120, 100, 100, 40}, lblAdministration_Calibration_Current, numAdministration_Calibration_Current_CoefMulti, numAdministration_Calibration_Current_CoefAdd, lblAdministration_CalibrationUnit_Current)
            ' Both calibration buttons start under the coefficient columns and share one handler,
            ' wired below.
            prFormCreate_Row(gboxAdministration_Calibration, 127, 135, {100, 100}, btnAdministration_Calibration, btnAdministration_Calibration_Reset)

            ' The user function chart is 470 by 112 px from y 15; its buttons sit on the row at y
            ' 135.
            prFormCreate_Object(gboxAdministration_UserFunction, chrtAdministration_UserFunction, 5, 15, 470, 112)
            ' Four 100 px buttons at x 5, 107, 209 and 311.
            prFormCreate_Row(gboxAdministration_UserFunction, 5, 135, {100, 100, 100, 100}, btnAdministration_UserFunction_Default, btnAdministration_UserFunction_Load, btnAdministration_USerFunction_Normalize, btnAdministration_UserFunction)

            prFormCreate_Object(gboxAdministration_Firmware, lstviewAdministration_Firmware, 5, 15, 470, 112)
            With lstviewAdministration_Firmware
                .View = View.Details
                .FullRowSelect = True
                .MultiSelect = False
                .HideSelection = False
                ' Five empty-header columns adding up to 465 px inside the 470 px list.
                For Each iWidth As Integer In {35, 230, 60, 80, 60}
                    .Columns.Add("", iWidth)
                Next
            End With
            ' The firmware buttons use the same y 135 row as the chart and XML groups.
            prFormCreate_Row(gboxAdministration_Firmware, 5, 135, {100, 100, 100}, btnAdministration_Firmware_GetList, btnAdministration_Firmware_GetFile, btnAdministration_Firmware)

            ' The command combo box is 300 px at x 107, next to its caption.
            prFormCreate_Row(gboxAdministration_Command, 5, 20, {100, 300}, lblAdministration_Command, cboxAdministration_Command)
            ' The command text and the response label below span 468 px, nearly the full group
            ' width.
            prFormCreate_Row(gboxAdministration_Command, 5, 50, {468}, txtAdministration_Command)
            prFormCreate_Row(gboxAdministration_Command, 5, 80, {100}, btnAdministration_Command)
            prFormCreate_Row(gboxAdministration_Command, 5, 110, {468}, lblAdministration_Command_Response)

            ' The XML text is placed like the chart and list views on the other administration
            ' pages: 470 by 112 px from y 15.
            prFormCreate_Object(gboxAdministration_XML, txtAdministration_XML, 5, 15, 470, 112)
            prFormCreate_Row(gboxAdministration_XML, 5, 135, {100, 100, 100, 100}, btnAdministration_XML_Download, btnAdministration_XML_Load, btnAdministration_XML_Save, btnAdministration_XML_Upload)

            '***********************************************************************************************************
            'Texts that no language routine sets - units and short captions
            prFormCreate_Text(cnstUnit_Frequency, lblModeSignalUnit_Frequency, lblModeSpeedUnit_Frequency, lblModeCurrentUnit_Frequency, lblCalculatorOutputUnit_Frequency, lblSignal_Frequency_Unit, lblRampSetupUnit_Frequency, lblAdministration_CalibrationUnit_Frequency, lblVibrationCalculator_Unit_Speed_Frequency)
            ' prFormCreate_Text writes one string to every control listed after it. These calls
            ' run after all placement, so they replace whatever text the controls carried when
            ' they were created.
            prFormCreate_Text(cnstUnit_VoltageMili, lblModeSignalUnit_Amplitude, lblModeSignalUnit_AmplitudeRMS, lblAdministration_CalibrationUnit_Amplitude)
            ' One volt unit string serves the mode, signal overview, DC calculator, ramp setup and
            ' calibration labels alike.
            prFormCreate_Text(cnstUnit_Voltage, lblModeSignalUnit_DCOffset, lblModeSignalUnit_KeyLevelHigh, lblModeSignalUnit_KeyLevelLow, lblModeSignalDCUnit_DCOffset, lblModeCurrentUnit_KeyLevelHigh, lblModeCurrentUnit_KeyLevelLow, lblSignal_KeyLevelHigh_Unit, lblSignal_KeyLevelLow_Unit, lblCalculatorSignalDCMinUnit_Output, lblCalculatorSignalDCMaxUnit_Output, lblCalculatorSignalDCValueUnit_Output, lblRampSetupUnit_Voltage, lblAdministration_CalibrationUnit_DCOffset)
            prFormCreate_Text(cnstUnit_CurrentMili, lblModeCurrentDCUnit_Current, lblModeCurrentUnit_Amplitude, lblModeCurrentUnit_AmplitudeRMS, lblModeCurrentUnit_DCOffset, lblCalculatorCurrentDCUnit_Input, lblAdministration_CalibrationUnit_Current)
            prFormCreate_Text(cnstUnit_Angle, lblModeSignalUnit_KeyAngle, lblModeCurrentUnit_KeyAngle, lblSignal_KeyAngle_Unit)
            prFormCreate_Text(cnstUnit_Percentage, lblModeSignalUnit_KeyPulseLength, lblModeCurrentUnit_KeyPulseLength, lblCalculatorSignalDCValuePercentageUnit_Output, lblCalculatorCurrentDCValuePercentageUnit_Output, lblRampSetupUnit_Tolerance)
            prFormCreate_Text(cnstUnit_Number, lblModeSignalUnit_Order, lblModeCurrentUnit_Order, lblModeSpeedUnit_Teeth, lblRampConfigurationUnit_StepTotal)
            prFormCreate_Text(cnstUnit_Speed, lblModeSpeedUnit_Speed, lblModeSpeedUnit_Speed_RampSpeed_Start, lblModeSpeedUnit_Speed_RampSpeed_Stop, lblVibrationCalculator_Unit_Speed_RPM)
            prFormCreate_Text(cnstUnit_Acceleration, lblModeSpeedUnit_Speed_RampAcceleration)
            ' All time units, from the speed ramp, the ramp configuration and the hardware
            ' settings, share cnstUnit_Time.
            prFormCreate_Text(cnstUnit_Time, lblModeSpeedUnit_Speed_RampTimeTotal, lblModeSpeedUnit_RampTimeTotal, lblModeSpeedUnit_RampTimeEvent, lblModeSpeedUnit_RampTimeActual, lblRampConfigurationUnit_TimeTotal, lblRampConfigurationUnit_TimeStep, lblHardware_RampTime_Unit, lblHardware_PeriodLimit_Unit, lblHardware_WatchDog_Unit)
            prFormCreate_Text(cnstUnit_Displacement_MeterMili, lblCalculatorSignalDCUnit_Input, lblCalculatorSignalDCMinUnit_Input, lblCalculatorSignalDCMaxUnit_Input)
            prFormCreate_Text(cnstUnit_Displacement_EU, lblVibrationCalculator_Unit_Metric_Displacement)
            prFormCreate_Text(cnstUnit_Velocity_EU, lblVibrationCalculator_Unit_Metric_Velocity)
            prFormCreate_Text(cnstUnit_Acceleration_EU, lblVibrationCalculator_Unit_Metric_Acceleration)
            prFormCreate_Text(cnstUnit_Displacement_US, lblVibrationCalculator_Unit_Imperial_Displacement)
            prFormCreate_Text(cnstUnit_Velocity_US, lblVibrationCalculator_Unit_Imperial_Velocity)
            prFormCreate_Text(cnstUnit_Acceleration_US, lblVibrationCalculator_Unit_Imperial_Acceleration)
            ' The g unit uses the same constant for both the metric and the imperial column.
            prFormCreate_Text(cnstUnit_AccelerationG_EU, lblVibrationCalculator_Unit_Metric_Acceleration_G, lblVibrationCalculator_Unit_Imperial_Acceleration_G)
            ' The RMS, 0-P and P-P captions are the column headers of the vibration table on both
            ' sides.
            prFormCreate_Text("RMS", lblVibrationCalculator_Value_Metric_RMS, lblVibrationCalculator_Value_Imperial_RMS)
            prFormCreate_Text("0-P", lblVibrationCalculator_Value_Metric_OP, lblVibrationCalculator_Value_Imperial_OP)
            prFormCreate_Text("P-P", lblVibrationCalculator_Value_Metric_PP, lblVibrationCalculator_Value_Imperial_PP)
            ' Min and Max label both the voltage row and the value row of the ramp setup.
            prFormCreate_Text("Min", lblRampSetup_Voltage_Min, lblRampSetup_Value_Min)
            prFormCreate_Text("Max", lblRampSetup_Voltage_Max, lblRampSetup_Value_Max)
            prFormCreate_Text("Alert +", lblRampSetup_Value_Alert_Positive)
            prFormCreate_Text("Alert -", lblRampSetup_Value_Alert_Negative)
            prFormCreate_Text("Danger +", lblRampSetup_Value_Danger_Positive)
            prFormCreate_Text("Danger -", lblRampSetup_Value_Danger_Negative)
            ' This caption comes from the language resource, unlike the fixed strings around it.
            prFormCreate_Text(My.Resources.resLanguageResource.ModeSignalDC_Step, lblCalculatorSignalDCStep_Output)
            prFormCreate_Text("COM port", lblCOMPort)
            ' The position buttons are only 22 px wide, so they carry single characters.
            prFormCreate_Text("<", btnRampConfiguration_Position_Down)
            prFormCreate_Text(">", btnRampConfiguration_Position_Up)
            prFormCreate_Text("Firmware", btnHardware_Firmware)
            prFormCreate_Text("Factory reset", btnAdministration_FactoryReset)
            ' Administration button captions are fixed here, after the create routines set their
            ' texts from the control text.
            prFormCreate_Text("Default function", btnAdministration_DefaultFunction)
            prFormCreate_Text("Default", btnAdministration_UserFunction_Default)
            prFormCreate_Text("Load", btnAdministration_UserFunction_Load)
            prFormCreate_Text("Normalize", btnAdministration_USerFunction_Normalize)
            prFormCreate_Text("Upload", btnAdministration_UserFunction)

            '***********************************************************************************************************
            'Handlers - entered numbers and their steps
            For Each oGroup In {gboxCalculator, gboxCalculatorSignalDC, gboxCalculatorCurrentDC, gboxHardwareMode_Signal, gboxHardwareMode_SignalDC, gboxHardwareMode_Speed, gboxHardwareMode_Speed_RampTime_Configuration, gboxHardwareMode_CurrentDC, gboxHardwareMode_Current, gboxRampConfiguration, gboxHardware}
                ' Controls holds only direct children, so number boxes inside panels, such as the
                ' ramp step columns, and those in groups not listed here are not reached.
                For Each oControl In oGroup.Controls
                    ' The TypeOf test makes the narrowing to NumericUpDown succeed, and each
                    ' number box reached gets the three numeric handlers once.
                    If TypeOf oControl Is NumericUpDown Then Call prFormCreate_Numeric(oControl)
                    ' Which combo boxes get the step handler depends only on their names: any
                    ' combo box directly in a listed group whose name contains "Step"
                    ' (case-sensitive), such as cboxModeSignalStep_Frequency or
                    ' cboxCalculatorSignalDCStep_Output. Renaming a field in modVariable changes
                    ' this wiring.
                    If TypeOf oControl Is ComboBox AndAlso oControl.Name.Contains("Step") Then AddHandler CType(oControl, ComboBox).SelectedValueChanged, AddressOf prStep_SelectedValueChanged
                Next
            Next
            ' gboxRampSetup is not in the list above, so among its number boxes only the
            ' sensitivity box gets the numeric handlers, through this separate call.
            Call prFormCreate_Numeric(numRampSetup_Sensitivity)

            'Handlers - communication
            AddHandler btnCOMPort_Scan.Click, AddressOf prCOMPort_Scan
            ' Scan, open and close each have their own handler, and the port combo box reacts to a
            ' new selection.
            AddHandler btnCOMPort_Open.Click, AddressOf prCOMPort_Open
            AddHandler btnCOMPort_Close.Click, AddressOf prCOMPort_Close
            AddHandler cboxCOMPort.SelectedValueChanged, AddressOf prCOMPort_SelectedValueChanged
            ' The key handler hangs on frmMain itself, not on any single control.
            AddHandler frmMain.KeyPress, AddressOf prForm_KeyPress

            'Handlers - modes
            AddHandler rbtnModeSpeed_Frequency.CheckedChanged, AddressOf prSpeedModeInput
            AddHandler rbtnModeSpeed_SpeedTeeth.CheckedChanged, AddressOf prSpeedModeInput
            ' The use button of the ramp time group has its own handler, separate from the radio
            ' buttons.
            AddHandler btnModeSpeed_RampTime_Use.Click, AddressOf prSpeedMode_RampTime_Activation
            ' The four current output buttons share one handler; as with the speed buttons, one
            ' switch raises two CheckedChanged events.
            AddHandler rbtnModeCurrent_Current_DC.CheckedChanged, AddressOf prCurrentModeOutput
            AddHandler rbtnModeCurrent_Current_DC_AC.CheckedChanged, AddressOf prCurrentModeOutput
            AddHandler rbtnModeCurrent_Current_DC_AC_KPPassive.CheckedChanged, AddressOf prCurrentModeOutput
            AddHandler rbtnModeCurrent_Current_DC_AC_KP.CheckedChanged, AddressOf prCurrentModeOutput
            ' Both signal shape combo boxes, in the signal and current groups, share one handler.
            AddHandler cboxModeSignal_SignalShape.SelectedIndexChanged, AddressOf prSignalShape_SelectedIndexChanged
            AddHandler cboxModeCurrent_SignalShape.SelectedIndexChanged, AddressOf prSignalShape_SelectedIndexChanged

            'Handlers - ramp
            AddHandler trackbarRampConfiguration_Position.ValueChanged, AddressOf prRampPosition_ValueChanged
            ' The up and down buttons' Click goes to the same handler as the track bar's
            ' ValueChanged, so that handler is called with either a button or the track bar as
            ' sender.
            AddHandler btnRampConfiguration_Position_Up.Click, AddressOf prRampPosition_ValueChanged
            AddHandler btnRampConfiguration_Position_Down.Click, AddressOf prRampPosition_ValueChanged
            ' Start and Stop share one handler, which receives the pressed button as sender.
            AddHandler btnRampConfiguration_Start.Click, AddressOf prRampConfiguration_StartStop_Click
            AddHandler btnRampConfiguration_Stop.Click, AddressOf prRampConfiguration_StartStop_Click
            ' The step use, insert and delete buttons each have their own handler for the data at
            ' the current position.
            AddHandler btnRampConfiguration_StepUse.Click, AddressOf prRampConfiguration_Position_UseData
            AddHandler btnRampConfiguration_StepInsert.Click, AddressOf prRampConfiguration_Position_InsertData
            AddHandler btnRampConfiguration_StepDelete.Click, AddressOf prRampConfiguration_Position_DeleteData
            AddHandler btnRampConfiguration_RampClear.Click, AddressOf prRampConfiguration_Clear
            AddHandler btnRampConfiguration_RampOverview.Click, AddressOf prRampConfiguration_Overview
            ' Click, not CheckedChanged: prRampMode shows the ramp, setting the mode at start must not
            For Each oControl In {rbtnRampConfiguration_Mode_Cycle, rbtnRampConfiguration_Mode_NormalReverse, rbtnRampConfiguration_Mode_Basic, rbtnRampConfiguration_Mode_Advanced}
                AddHandler oControl.Click, AddressOf prRampMode
            Next
            ' Changing the ramp setup type and pressing create are wired separately, so selecting
            ' a type alone does not create anything through these handlers.
            AddHandler cboxRampSetup_Type.SelectedIndexChanged, AddressOf prRampSetupType_SelectedIndexChanged
            AddHandler btnRampSetup_Create.Click, AddressOf prRampSetup_Create

            'Handlers - sensor
            AddHandler lstviewSensor.SelectedIndexChanged, AddressOf prSensor_ListView
            ' Both edit combo boxes share one handler.
            AddHandler cboxSensor_Edit_INType.SelectedIndexChanged, AddressOf prSensor_Edit_SelectedIndexChange
            AddHandler cboxSensor_Edit_INUnit.SelectedIndexChanged, AddressOf prSensor_Edit_SelectedIndexChange
            ' Each of the eight sensor buttons has its own handler.
            AddHandler btnSensor_Save.Click, AddressOf prSensor_Save
            AddHandler btnSensor_Load.Click, AddressOf prSensor_Load
            AddHandler btnSensor_Edit.Click, AddressOf prSensor_Edit
            AddHandler btnSensor_Change.Click, AddressOf prSensor_Change
            AddHandler btnSensor_Insert.Click, AddressOf prSensor_Insert
            AddHandler btnSensor_Delete.Click, AddressOf prSensor_Delete
            AddHandler btnSensor_Clear.Click, AddressOf prSensor_Clear
            AddHandler btnSensor_Default.Click, AddressOf prSensor_Default

            'Handlers - vibration calculator
            AddHandler cboxVibrationCalculator_Input_Unit.SelectedIndexChanged, AddressOf prVibrationCalculator_SelectedIndexChange
            AddHandler cboxVibrationCalculator_Input_Type.SelectedIndexChanged, AddressOf prVibrationCalculator_SelectedIndexChange
            AddHandler cboxVibrationCalculator_Input_Speed.SelectedIndexChanged, AddressOf prVibrationCalculator_SelectedIndexChange
            AddHandler cboxVibrationCalculator_Input_Value.SelectedIndexChanged, AddressOf prVibrationCalculator_SelectedIndexChange
            AddHandler btnVibrationCalculator_Convert.Click, AddressOf prVibrationCalculator

            'Handlers - calculator, sensor and ramp setup lists, DC input ranges
            For Each oControl In {cboxCalculatorInput, cboxCalculatorOutput, cboxCalculatorInput_Sensor, cboxCalculatorSignalDC_Input, cboxCalculatorCurrentDC_Input, cboxCalculatorCurrentDCUnit_Output, cboxRampSetup_Sensor, cboxRampSetup_Input, cboxRampSetup_Output}
                ' CType throws for any listed control that is not a ComboBox, which would send
                ' setup into the Catch with the remaining handlers unwired.
                AddHandler CType(oControl, ComboBox).SelectedIndexChanged, AddressOf prCalculator_SelectedIndexChanged
            Next
            ' These two number boxes sit directly in gboxCalculatorSignalDC, so the group pass
            ' above already gave them prNumeric_ValueChanged. A value change runs that handler
            ' first and then this one, in order of subscription.
            AddHandler numCalculatorSignalDCMin_Input.ValueChanged, AddressOf prCalculator_SelectedIndexChanged
            AddHandler numCalculatorSignalDCMax_Input.ValueChanged, AddressOf prCalculator_SelectedIndexChanged

            'Handlers - hardware, configuration
            AddHandler rbtnHardware_RampTime_Linear.CheckedChanged, AddressOf prHardware_RampTimeOutput
            AddHandler rbtnHardware_RampTime_Exponential.CheckedChanged, AddressOf prHardware_RampTimeOutput
            ' The firmware button on the hardware tab opens a file through its own handler.
            AddHandler btnHardware_Firmware.Click, AddressOf prFirmware_FileOpen
            ' Both folder buttons share one handler. Both default file buttons and both default
            ' file check boxes share another, so that handler receives either kind of control as
            ' sender.
            AddHandler btnConfiguration_Folder_Configuration.Click, AddressOf prConfiguration_FolderOpen
            AddHandler btnConfiguration_Folder_Log.Click, AddressOf prConfiguration_FolderOpen
            AddHandler btnConfiguration_DefaultFileConfiguration.Click, AddressOf prConfiguration_FileDefault
            AddHandler btnConfiguration_DefaultFileSensor.Click, AddressOf prConfiguration_FileDefault
            AddHandler chkboxConfiguration_DefaultFileConfiguration.CheckedChanged, AddressOf prConfiguration_FileDefault
            AddHandler chkboxConfiguration_DefaultFileSensor.CheckedChanged, AddressOf prConfiguration_FileDefault

            'Handlers - administration
            AddHandler btnAdministration_SerialNumber.Click, AddressOf prHardware_SerialNumber_Change
            ' Each administration button below has its own handler, except the two calibration
            ' buttons.
            AddHandler btnAdministration_DefaultFunction.Click, AddressOf prDefaultFunction_Reset
            AddHandler btnAdministration_FactoryReset.Click, AddressOf prHardware_FactoryReset
            AddHandler btnAdministration_Calibration.Click, AddressOf prHardware_Calibration_Change
            ' Calibration and calibration reset share one handler, which receives the pressed
            ' button as sender.
            AddHandler btnAdministration_Calibration_Reset.Click, AddressOf prHardware_Calibration_Change
            AddHandler btnAdministration_UserFunction_Default.Click, AddressOf prHardware_UserFunction_Default
            AddHandler btnAdministration_UserFunction_Load.Click, AddressOf prHardware_UserFunction_Load
            AddHandler btnAdministration_USerFunction_Normalize.Click, AddressOf prHardware_UserFunction_Normalize
            AddHandler btnAdministration_UserFunction.Click, AddressOf prHardware_UserFunction
            ' The firmware list selection and the three firmware buttons are wired separately.
            AddHandler lstviewAdministration_Firmware.SelectedIndexChanged, AddressOf prFirmware_ListView
            AddHandler btnAdministration_Firmware_GetList.Click, AddressOf prFirmware_GetFileList_FTP
            AddHandler btnAdministration_Firmware_GetFile.Click, AddressOf prFirmware_GetFile
            AddHandler btnAdministration_Firmware.Click, AddressOf prHardware_Firmware
            ' Choosing a command in the combo box and sending it with the button go to two
            ' different handlers.
            AddHandler cboxAdministration_Command.SelectedIndexChanged, AddressOf prHardware_Command_Select
            AddHandler btnAdministration_Command.Click, AddressOf prHardware_Command
            ' The four XML buttons each have their own handler.
            AddHandler btnAdministration_XML_Download.Click, AddressOf prXML_Download
            AddHandler btnAdministration_XML_Load.Click, AddressOf prXML_Load
            AddHandler btnAdministration_XML_Save.Click, AddressOf prXML_Save
            AddHandler btnAdministration_XML_Upload.Click, AddressOf prXML_Upload

        Catch ex As Exception
            ' The error is reported and not rethrown, so the caller continues with whatever part
            ' of the form was set up.
            prError_Information()
            prError_Message("modForm - prFormCreate", ex.Message & ex.StackTrace)
        End Try

    End Sub

    '****************************************************************************************
    'Description:   Form size - frmMain, communication and tab control from the arrSize tables;
    '               the ramp groups are shown only with the ramp (blnRampShow)
    '****************************************************************************************
    Public Sub prFormResize(ByVal iSize As UInt16)

        Try
            ' The communication group is resized from the table row for size iSize and placed at x
            ' 5, 3 px below the menu strip.
            Call prObjectResize(gboxCommunication, arrSizeGroupBox(cnstSizeGroupBox_Communication, iSize).sWidth, arrSizeGroupBox(cnstSizeGroupBox_Communication, iSize).sHeight, 5, frmMain.mnuMenu.Height + 3, arrSizeGroupBox(cnstSizeGroupBox_Communication, iSize).sHeight)
            ' The hardware picture box goes 5 px right of the communication group, top aligned
            ' with it, so the group must be resized first.
            Call prObjectResize(frmMain.pboxHardwareMode, arrSizePictureBox(cnstSizePictureBox_Hardware, iSize).sWidth, arrSizePictureBox(cnstSizePictureBox_Hardware, iSize).sHeight, gboxCommunication.Right + 5, gboxCommunication.Location.Y, arrSizePictureBox(cnstSizePictureBox_Hardware, iSize).sFont)

            ' When the ramp is shown, this branch hands the layout to the ramp routines and
            ' leaves. The centering, tab control sizing and ramp group hiding below do not run on
            ' that path.
            If blnRampShow Then
                ' same as the Ramp menu
                Call prRamp_Show()
                ' blnRampAdvanced chooses between the advanced and the basic ramp layout.
                If blnRampAdvanced Then Call prRamp_Advanced() Else Call prRamp_Basic()
                Exit Sub
            End If

            ' The form is centered in the primary screen's working area. With 1920 px available
            ' and a 1000 px form, X = (1920 - 1000) / 2 = 460; a form larger than the working area
            ' gives a negative position.
            iLocationDefault_X = (Screen.PrimaryScreen.WorkingArea.Width - arrSizeForm(1, iSize).sWidth) / 2
            iLocationDefault_Y = (Screen.PrimaryScreen.WorkingArea.Height - arrSizeForm(1, iSize).sHeight) / 2
            ' The form gets its table size for iSize at the centered position.
            Call prObjectResize(frmMain, arrSizeForm(1, iSize).sWidth, arrSizeForm(1, iSize).sHeight, iLocationDefault_X, iLocationDefault_Y, arrSizeForm(1, iSize).sHeight)
            ' The tab control starts 5 px below the communication group, at the group's top plus
            ' its table height.
            Call prObjectResize(frmMain.tabHardwareMode, arrSizeTabControl(1, iSize).sWidth, arrSizeTabControl(1, iSize).sHeight, 5, gboxCommunication.Location.Y + arrSizeGroupBox(1, iSize).sHeight + 5, arrSizeTabControl(1, iSize).sHeight)
            ' Without the ramp shown, the ramp configuration group and all five mode ramp groups
            ' are hidden.
            gboxRampConfiguration.Visible = False
            gboxHardwareMode_Signal_Ramp.Visible = False
            gboxHardwareMode_SignalDC_Ramp.Visible = False
            gboxHardwareMode_Speed_Ramp.Visible = False
            gboxHardwareMode_CurrentDC_Ramp.Visible = False
            gboxHardwareMode_Current_Ramp.Visible = False

        Catch ex As Exception
            prError_Information()
            prError_Message("modForm - prFormResize", ex.Message & ex.StackTrace)
        End Try

    End Sub

    '****************************************************************************************
    'Description:   Places one control with the prForm_*_Create routine of its kind
    '****************************************************************************************
    Private Sub prFormCreate_Object(ByVal oParent As Object, ByVal oObject As Control, ByVal iX As Integer, ByVal iY As Integer, ByVal iWidth As Integer, Optional ByVal iHeight As Integer = 20)
        ' The font size comes from row 1 of arrSizeForm for the current iFormSize, not from the
        ' control, so every control placed here gets the same size for a given form size.
        Dim iFont As Byte = arrSizeForm(1, iFormSize).sFont

        ' Select Case True takes the first Case whose TypeOf test holds; a type not listed falls
        ' to Case Else.
        Select Case True
            Case TypeOf oObject Is GroupBox
                ' The control's own Name and Text are passed back into the create routine, so both
                ' must be set before placement, as the reflection pass and the ramp routine do.
                prForm_GroupBox_Create(oParent, oObject, oObject.Name, oObject.Text, iWidth, iHeight, iX, iY, iFont, cnstFormColor_Text, cnstFormColorBackground_Form)
            Case TypeOf oObject Is Panel
                ' Panels get an empty text and no border.
                prForm_Panel_Create(oParent, oObject, oObject.Name, "", iWidth, iHeight, iX, iY, iFont, cnstFormColor_Text, cnstFormColorBackground_Form, BorderStyle.None)
            Case TypeOf oObject Is Label
                ' Labels are left aligned with no border, so overlays and captions look alike
                ' apart from their text.
                prForm_Label_Create(oParent, oObject, oObject.Name, oObject.Text, iWidth, iHeight, iX, iY, iFont, cnstFormColor_Text, cnstFormColorBackground_Form, ContentAlignment.MiddleLeft, BorderStyle.None)
            Case TypeOf oObject Is Button
                ' Buttons always get height 22, whatever iHeight is, and use the control
                ' background instead of the form background.
                prForm_Button_Create(oParent, oObject, oObject.Name, oObject.Text, iWidth, 22, iX, iY, iFont, cnstFormColor_Text, cnstFormColorBackground_Control, ContentAlignment.MiddleCenter)
            Case TypeOf oObject Is CheckBox
                ' Check boxes and radio buttons get the same left alignment and form background.
                prForm_CheckBox_Create(oParent, oObject, oObject.Name, oObject.Text, iWidth, iHeight, iX, iY, iFont, cnstFormColor_Text, cnstFormColorBackground_Form, ContentAlignment.MiddleLeft)
            Case TypeOf oObject Is RadioButton
                prForm_RadioButton_Create(oParent, oObject, oObject.Name, oObject.Text, iWidth, iHeight, iX, iY, iFont, cnstFormColor_Text, cnstFormColorBackground_Form, ContentAlignment.MiddleLeft)
            Case TypeOf oObject Is ComboBox
                ' Combo boxes and number boxes get no text argument and use the input background.
                prForm_ComboBox_Create(oParent, oObject, oObject.Name, iWidth, iHeight, iX, iY, iFont, cnstFormColor_Text, cnstFormColorBackground_Input)
            Case TypeOf oObject Is NumericUpDown
                prForm_NumericUpDown_Create(oParent, oObject, oObject.Name, iWidth, iHeight, iX, iY, iFont, cnstFormColor_Text, cnstFormColorBackground_Input, 0, HorizontalAlignment.Left)
            Case TypeOf oObject Is TextBox
                ' Text boxes are created with an empty text, so any text set on them earlier is
                ' not passed on.
                prForm_TextBox_Create(oParent, oObject, oObject.Name, "", iWidth, iHeight, iX, iY, iFont, cnstFormColor_Text, cnstFormColorBackground_Input, HorizontalAlignment.Left, BorderStyle.FixedSingle)
            Case TypeOf oObject Is RichTextBox
                prForm_RichTextBox_Create(oParent, oObject, oObject.Name, "", iWidth, iHeight, iX, iY, iFont, cnstFormColor_Text, cnstFormColorBackground_Input, BorderStyle.FixedSingle)
            Case TypeOf oObject Is TrackBar
                prForm_TrackBar_Create(oParent, oObject, oObject.Name, iWidth, iHeight, iX, iY, iFont, cnstFormColor_Text, cnstFormColorBackground_Control, ContentAlignment.MiddleLeft)
            Case TypeOf oObject Is Chart
                ' Charts use their own text and background color constants.
                prForm_Chart_Create(oParent, oObject, oObject.Name, "", iWidth, iHeight, iX, iY, iFont, cnstFormColor_Chart_Text, cnstFormColorBackground_Chart)
            Case Else
                ' picture boxes and list views have no prForm_*_Create routine
                If TypeOf oObject Is PictureBox Then CType(oObject, PictureBox).SizeMode = PictureBoxSizeMode.Zoom
                oObject.Location = New Point(iX, iY)
                oObject.Size = New Size(iWidth, iHeight)
                ' oParent is typed Object, so Controls.Add is resolved at run time; the parent
                ' must be a form, group box, panel, tab page or another control with a Controls
                ' collection.
                oParent.Controls.Add(oObject)
        End Select
    End Sub

    '****************************************************************************************
    'Description:   Places controls in a row, left to right, with the given widths (Nothing = gap)
    '****************************************************************************************
    Private Sub prFormCreate_Row(ByVal oParent As Object, ByVal iX As Integer, ByVal iY As Integer, ByVal arrWidth() As Integer, ByVal ParamArray arrObject() As Control)
        ' There is one width per control: arrWidth needs at least as many entries as arrObject,
        ' and extra widths are ignored.
        For i As Integer = 0 To arrObject.Length - 1
            ' A Nothing entry places nothing but still uses its width on the next line, so it acts
            ' as a gap.
            If arrObject(i) IsNot Nothing Then Call prFormCreate_Object(oParent, arrObject(i), iX, iY, arrWidth(i))
            ' Each control advances x by its width plus 2 px; from x 5 with widths {55, 80}, the
            ' next starts are 62 and then 144.
            iX += arrWidth(i) + 2
        Next
    End Sub

    Private Sub prFormCreate_Group(ByVal oParent As Object, ByVal oGroup As GroupBox, ByVal iRow As UInt16, ByVal iX As Integer, ByVal iY As Integer, Optional ByVal iHeight As Integer = 0)
        ' A height of 0 means the table height for this row and form size, so an explicit zero
        ' height cannot be requested.
        If iHeight = 0 Then iHeight = arrSizeGroupBox(iRow, iFormSize).sHeight
        ' The width always comes from arrSizeGroupBox for row iRow at the current iFormSize.
        Call prFormCreate_Object(oParent, oGroup, iX, iY, arrSizeGroupBox(iRow, iFormSize).sWidth, iHeight)
    End Sub

    Private Sub prFormCreate_Text(ByVal sText As String, ByVal ParamArray arrObject() As Control)
        For Each oObject As Control In arrObject
            ' Each entry gets the same string; a Nothing entry would throw here.
            oObject.Text = sText
        Next
    End Sub

    Private Sub prFormCreate_Numeric(ByVal oNumeric As NumericUpDown)
        ' Each call adds another set of handlers, so calling it twice for one number box makes
        ' each event run its handler twice.
        AddHandler oNumeric.ValueChanged, AddressOf prNumeric_ValueChanged
        AddHandler oNumeric.KeyPress, AddressOf prNumeric_KeyPress
        AddHandler oNumeric.Leave, AddressOf prNumeric_Leave
    End Sub

    '****************************************************************************************
    'Description:   Ramp steps of one mode - five step columns (panels) with step number, step
    '               info, check box, button "take the values" and one label for each value
    '****************************************************************************************
    Private Sub prFormCreate_Ramp(ByVal oGroup As GroupBox, ByVal sMode As String, ByVal sButtonName As String, ByVal panRamp(,) As Panel, ByVal lblStep(,) As Label, ByVal lblStepInfo(,) As Label, ByVal chkboxStep(,) As CheckBox, ByVal btnStep(,) As Button, ByVal lblRamp(,) As Label)
        ' There is one step column for each index 1 to 5. Each control except the value labels is
        ' stored at (i, 1), so the caller's arrays need a first dimension of at least 5.
        For i As Integer = 1 To 5
            ' Names, and the button text below, are set before placement because
            ' prFormCreate_Object passes Name and Text on to the create routines; for sMode
            ' "ModeSignal" and i = 3 the panel is panModeSignal_Ramp_3_1.
            panRamp(i, 1) = New Panel With {.Name = "pan" & sMode & "_Ramp_" & i & "_1"}
            lblStep(i, 1) = New Label With {.Name = "lbl" & sMode & "_RampStep_" & i & "_1"}
            lblStepInfo(i, 1) = New Label With {.Name = "lbl" & sMode & "_RampStepInfo_" & i & "_1"}
            chkboxStep(i, 1) = New CheckBox With {.Name = "chkbox" & sMode & "_RampStep_" & i & "_1"}
            ' prRamp_Step_Click reads the step position from the third character from the end
            btnStep(i, 1) = New Button With {.Name = sButtonName & "_" & i & "_1", .Text = "<<"}
            ' Column i starts at x 5 + (i - 1) * 70, giving 5, 75, 145, 215 and 285. Each column
            ' is 68 wide, which leaves a 2 px gap, and runs from y 12 to 3 px above the group's
            ' bottom, since its height is the group height minus 15.
            Call prFormCreate_Object(oGroup, panRamp(i, 1), 5 + (i - 1) * 70, 12, 68, oGroup.Height - 15)
            ' Top row of the panel: the step number at x 1 (18 px) and the step info at x 21 (47
            ' px).
            Call prFormCreate_Row(panRamp(i, 1), 1, 3, {18, 47}, lblStep(i, 1), lblStepInfo(i, 1))
            ' The check box and the "<<" button share the second row at y 25, with the same two
            ' columns.
            Call prFormCreate_Row(panRamp(i, 1), 1, 25, {18, 47}, chkboxStep(i, 1), btnStep(i, 1))
            ' Every step button of every mode shares prRamp_Step_Click, and each is told apart by
            ' its name.
            AddHandler btnStep(i, 1).Click, AddressOf prRamp_Step_Click
            ' The number of value labels per column is the upper bound of the second dimension of
            ' the caller's lblRamp; with an upper bound of 0 the columns get no value labels.
            For j As Integer = 1 To lblRamp.GetUpperBound(1)
                ' For column 2, row 4 of the signal mode the label is lblModeSignal_Ramp_2_4, at y
                ' 48 + 3 * 22 = 114 inside the panel.
                lblRamp(i, j) = New Label With {.Name = "lbl" & sMode & "_Ramp_" & i & "_" & j}
                ' value rows line up with the mode rows (group y 60 + 22 per row)
                Call prFormCreate_Object(panRamp(i, 1), lblRamp(i, j), 1, 48 + (j - 1) * 22, 66)
            Next
        Next
    End Sub

#End Region

End Module
