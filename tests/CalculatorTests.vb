Imports BraroNia

''' <summary>
''' Every test class in this collection shares the one running program from BraroNiaApp, and xUnit
''' runs such classes one after another, so each test leaves the controls as it found them.
''' </summary>
<Collection("BraroNia")>
Public Class CalculatorTests
    Private ReadOnly app As BraroNiaApp

    ''' <summary>
    ''' xUnit passes in the collection's single fixture instance.
    ''' </summary>
    Public Sub New(a As BraroNiaApp)
        app = a
    End Sub

    <Fact>
    Public Sub SignalCalculator_SensorTypesAndValueGiveTheAmplitudeWithinItsLimits()
        app.Ui(Sub()
                   cboxCalculatorInput_Sensor.SelectedIndex = 10  'W793V: 3.94 mV / mm/s, velocity, RMS
                   numCalculatorOutput_Frequency.Value = 10
                   numCalculatorOutput.Value = 100
               End Sub)
        Assert.Equal({"3.94", "mV / mm/s", "RMS [mm/s]"}, app.Ui(Function() {numCalculatorInput.Text, cboxCalculatorInput.Text, cboxCalculatorOutput.Text}))
        Assert.Equal(557.3D, app.Ui(Function() numModeSignal_Amplitude.Value))          '3.94 * 100 * √2
        app.Ui(Sub() cboxCalculatorInput.SelectedIndex = 0)                              'displacement: outputs SMAX, 0-P, P-P
        Assert.Equal({"SMAX. [μm]", "0-P [μm]", "P-P [μm]"}, app.Ui(Function() cboxCalculatorOutput.Items.Cast(Of String).ToArray()))
        app.Ui(Sub() cboxCalculatorInput_Sensor.SelectedIndex = 2)                       'PR6423: 8 mV/μm, P-P
        ' In P-P, 2000 μm is 1000 μm 0-P, and 1000 × 8 mV/μm gives 8000 mV.
        app.Ui(Sub() numCalculatorOutput.Value = 2000)                                   '8000 mV is above the 4000 mV limit
        ' The amplitude stops at the 4000 mV limit, and the calculator's value drops to match it:
        ' 1000 μm P-P, 500 μm 0-P, × 8 = 4000 mV.
        Assert.Equal({4000D, 1000D}, app.Ui(Function() {numModeSignal_Amplitude.Value, numCalculatorOutput.Value}))
        app.Ui(Sub() numCalculatorOutput.Value = 100)
        ' Within the limit the value passes through: 100 μm P-P, 50 μm 0-P, × 8 gives 400 mV.
        Assert.Equal(400D, app.Ui(Function() numModeSignal_Amplitude.Value))
    End Sub

    <Fact>
    Public Sub CurrentDCCalculator_InputRangeAndUnitGiveTheCurrent()
        app.Ui(Sub()
                   numCalculatorCurrentDCMin_Output.Value = 0
                   numCalculatorCurrentDCMax_Output.Value = 100
                   numCalculatorCurrentDCValue_Output.Value = 25
                   cboxCalculatorCurrentDC_Input.SelectedIndex = 2                       '0 ... 24 mA
                   cboxCalculatorCurrentDCUnit_Output.SelectedIndex = 1                  'mm/s
               End Sub)
        ' On a 0 ... 24 mA input, 25 within the 0 ... 100 range is 25 %, and 0.25 × 24 gives 6 mA.
        Assert.Equal({6D, 25D}, app.Ui(Function() {numModeCurrentDC_Current.Value, CDec(lblCalculatorCurrentDCValuePercentageInfo_Output.Text)}))
        Assert.Equal("mm/s", app.Ui(Function() lblCalculatorCurrentDCValueUnit_Output.Text))
        app.Ui(Sub() cboxCalculatorCurrentDC_Input.SelectedIndex = 0)                    '4 ... 20 mA
        ' The same 25 % on 4 ... 20 mA gives 4 + 0.25 × 16 = 8 mA.
        Assert.Equal(8D, app.Ui(Function() numModeCurrentDC_Current.Value))
        ' Puts the unit back to its first entry for the tests that follow.
        app.Ui(Sub() cboxCalculatorCurrentDCUnit_Output.SelectedIndex = 0)
    End Sub

    <Fact>
    Public Sub VibrationCalculator_ValueAndSpeedGiveTheOtherQuantities()
        app.Ui(Sub()
                   app.Form.tabHardwareMode.SelectedTab = app.Form.tabVibrationCalculator
                   cboxVibrationCalculator_Input_Type.SelectedIndex = 1                  'velocity
                   cboxVibrationCalculator_Input_Unit.SelectedIndex = 0                  'metric
                   cboxVibrationCalculator_Input_Value.SelectedIndex = 0                 'RMS
                   cboxVibrationCalculator_Input_Speed.SelectedIndex = 1                 'Hz
                   numVibrationCalculator_Input_Value.Value = 10
                   numVibrationCalculator_Input_ValueSpeed.Value = 50
                   btnVibrationCalculator_Convert.PerformClick()
               End Sub)
        app.Ui(Sub() app.Form.tabHardwareMode.SelectedIndex = 0)
        ' 10 mm/s RMS × √2 gives a peak of 14.14, and 50 Hz × 60 gives 3000 RPM.
        Assert.Equal({"9.997", "14.14", "3000"}, app.Ui(Function() {lblVibrationCalculator_Value_Metric_Velocity_RMS.Text, lblVibrationCalculator_Value_Metric_Velocity_OP.Text, lblVibrationCalculator_Value_Speed_RPM.Text}))
    End Sub

    <Fact>
    Public Sub Units_ImperialAndBackConvertTheCalculatorAndSensors()
        app.Ui(Sub() cboxCalculatorInput_Sensor.SelectedIndex = 2)                       'PR6423: 8 mV/μm
        app.Ui(Sub() app.Form.mnuMenu_Units_Imperial.PerformClick())
        ' 1 mil is 25.4 μm, so 8 mV/μm × 25.4 gives 203.2 mV/mil, both in the input field and in
        ' the sensor's list text.
        Assert.Equal({"203.20", "mV / mils", "PR6423 - 203.2 mV / mils"}, app.Ui(Function() {numCalculatorInput.Text, cboxCalculatorInput.Text, CStr(cboxCalculatorInput_Sensor.Items(2))}))
        app.Ui(Sub() app.Form.mnuMenu_Units_Metric.PerformClick())
        ' Switching back restores the metric figures and strUnit, which the other calculator tests
        ' expect.
        Assert.Equal({"8.00", "mV / μm", "Metric"}, app.Ui(Function() {numCalculatorInput.Text, cboxCalculatorInput.Text, strUnit}))
    End Sub
End Class
