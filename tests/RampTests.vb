Imports BraroNia

''' <summary>
''' Shares the running program with the other classes in the collection; each test switches the ramp
''' panel back off before it ends.
''' </summary>
<Collection("BraroNia")>
Public Class RampTests
    Private ReadOnly app As BraroNiaApp

    Public Sub New(a As BraroNiaApp)
        app = a
    End Sub

    <Fact>
    Public Sub Ramp_SetupBuildsStepsAndStartSendsThemIntoTheSignalMode()
        ' The Ramp menu item toggles the ramp panel, so the second click at the end hides it
        ' again.
        app.Ui(Sub() app.Form.mnuMenu_Ramp.PerformClick())
        Assert.True(app.Ui(Function() blnRampShow And gboxRampConfiguration.Visible))
        'The ramp setup tab is taken off at start (prInitialization): its Create handler is run directly
        app.Ui(Sub()
                   cboxRampSetup_Sensor.SelectedIndex = 2                                'PR6423: 8 mV/μm, P-P
                   cboxRampSetup_Type.SelectedIndex = 1
                   ' Picking index 1 and then 0 fires the type's change handler even if 0 was
                   ' already selected.
                   cboxRampSetup_Type.SelectedIndex = 0                                  'vibration, 0 ... 125 μm
                   prRampSetup_Create(btnRampSetup_Create, EventArgs.Empty)
               End Sub)
        Assert.Equal({"8", "mV / μm", "P-P [μm]", "P-P [μm]"}, app.Ui(Function() {numRampSetup_Sensitivity.Value.ToString("0"), cboxRampSetup_Input.Text, cboxRampSetup_Output.Text, lblRampSetupUnit_Value.Text}))
        ' The step array is read from index 1 up to the step total.
        Dim arrAmplitude As Single() = app.Ui(Function() Enumerable.Range(1, CInt(numRampConfiguration_StepTotal.Value)).Select(Function(i) arrRampConfiguration(i).sSignalAmplitude).ToArray())
        Assert.Contains(500.0F, arrAmplitude)                                                 '8 mV/μm * 125 μm P-P / 2

        app.Ui(Sub()
                   prAdministrator_EnableAll()                                            'no device: admin mode sends nowhere
                   ' The shortest step time lets the ramp move on within the 1.5 s wait below.
                   numRampConfiguration_TimeStep.Value = numRampConfiguration_TimeStep.Minimum
                   btnRampConfiguration_Start.PerformClick()
               End Sub)
        ' Start sends the first step to the Signal mode at once.
        Assert.Equal(CDec(arrAmplitude(0)), app.Ui(Function() numModeSignal_Amplitude.Value))
        Threading.Thread.Sleep(1500)
        'Basic ramp: evenly from the first to the last step (0 ... 1000 mV in 7 steps)
        Assert.Equal({2D, Math.Round(CDec(arrAmplitude.Last / (arrAmplitude.Length - 1)), 1)}, app.Ui(Function() {CDec(iRampConfiguration.sStepPosition), numModeSignal_Amplitude.Value}))
        app.Ui(Sub()
                   btnRampConfiguration_Stop.PerformClick()
                   prAdministrator_DisableAll()
                   app.Form.mnuMenu_Ramp.PerformClick()
               End Sub)
        ' Stop clears the active flag, and the menu click clears the shown flag.
        Assert.False(app.Ui(Function() blnRampActive Or blnRampShow))
    End Sub

    <Fact>
    Public Sub Ramp_UseOnAnEmptyStepShowsTheMessageAndSendsNothing()
        app.Connect(app.Form.tabHardwareMode_Signal)
        Try
            ' Waits for the SI that opening sends, so the Mark below comes after all of the
            ' connect traffic.
            app.Device.Command("SI")                                                      'the mode Open sends
            app.Ui(Sub()
                       app.Form.mnuMenu_Ramp.PerformClick()
                       btnRampConfiguration_RampClear.PerformClick()                      'no step holds values
                   End Sub)
            app.Device.Mark()
            ' The click opens a modal message box that would block a Ui call, so it is posted with
            ' BeginInvoke and Answer presses OK.
            app.Form.BeginInvoke(Sub() btnRampConfiguration_StepUse.PerformClick())
            Assert.StartsWith("NOT possible to USE Ramp step.", app.Answer(DialogResult.OK))
            ' Nothing reached the device after the Mark.
            Assert.Empty(app.Device.Received())
        Finally
            app.Ui(Sub()
                       app.Form.mnuMenu_Ramp.PerformClick()
                       btnCOMPort_Close.PerformClick()
                   End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub Ramp_InsertAndDeleteMoveEachStepsActiveFlagWithItsValues()
        app.Connect(app.Form.tabHardwareMode_Signal)
        Try
            app.Device.Command("SI")                                                      'the mode Open sends
            app.Ui(Sub()
                       app.Form.mnuMenu_Ramp.PerformClick()
                       rbtnRampConfiguration_Mode_Advanced.PerformClick()
                       btnRampConfiguration_RampClear.PerformClick()
                       ' Each step button stores the current frequency into the step that the
                       ' trackbar selects: step 3 gets 13 Hz, step 2 gets 12 Hz and step 1 gets 11
                       ' Hz.
                       For i As Integer = 3 To 1 Step -1                                  'steps 3, 2, 1: 13, 12, 11 Hz, each by <<
                           trackbarRampConfiguration_Position.Value = i
                           numModeSignal_Frequency.Value = 10 + i
                           btnModeSignal_RampStep(i, 1).PerformClick()
                       Next
                       trackbarRampConfiguration_Position.Value = 2
                       ' Inserting at 2 shifts steps 2 and 3 to 3 and 4, and leaves an empty step
                       ' 2.
                       btnRampConfiguration_StepInsert.PerformClick()
                       trackbarRampConfiguration_Position.Value = 4
                   End Sub)
            app.Device.Mark()
            app.Form.BeginInvoke(Sub() btnRampConfiguration_StepUse.PerformClick())
            ' Step 4 now holds 13 Hz and stays usable, so its active flag moved along with its
            ' values.
            Assert.StartsWith("SI 1300 ", app.Device.Command("SI"))                       'step 3 moved to 4 with its flag
            app.Ui(Sub() trackbarRampConfiguration_Position.Value = 2)
            app.Device.Mark()
            app.Form.BeginInvoke(Sub() btnRampConfiguration_StepUse.PerformClick())
            ' The inserted step holds no values, so Use shows the message and sends nothing.
            Assert.StartsWith("NOT possible to USE Ramp step.", app.Answer(DialogResult.OK))
            Assert.Empty(app.Device.Received())
            app.Ui(Sub()
                       ' Deleting step 2 moves 13 Hz back to step 3.
                       btnRampConfiguration_StepDelete.PerformClick()
                       trackbarRampConfiguration_Position.Value = 3
                   End Sub)
            app.Device.Mark()
            app.Form.BeginInvoke(Sub() btnRampConfiguration_StepUse.PerformClick())
            Assert.StartsWith("SI 1300 ", app.Device.Command("SI"))
            app.Ui(Sub()
                       app.Form.tabHardwareMode.SelectedTab = app.Form.tabHardwareMode_Speed
                       numRampConfiguration_StepTotal.Value = 10
                       trackbarRampConfiguration_Position.Value = 10                     'the speed ramp's step 10
                       ' The five slots show a window of steps, so the slot whose label reads 10
                       ' is looked up.
                       btnModeSpeed_RampStep(Enumerable.Range(1, 5).First(Function(i) lblModeSpeed_RampStep(i, 1).Text = "10"), 1).PerformClick()
                       app.Form.tabHardwareMode.SelectedTab = app.Form.tabHardwareMode_Signal
                       numRampConfiguration_StepTotal.Value = 10
                       btnRampConfiguration_StepDelete.PerformClick()                     'the signal ramp's last step is 10
                   End Sub)
            ' Deleting the signal ramp's step 10 leaves the speed ramp's flag for that step as it
            ' was.
            Assert.True(app.Ui(Function() arrRampConfiguration(10).sSpeedActive))         'and the speed ramp keeps its step 10
        Finally
            app.Ui(Sub()
                       rbtnRampConfiguration_Mode_Basic.PerformClick()
                       app.Form.mnuMenu_Ramp.PerformClick()
                       btnCOMPort_Close.PerformClick()
                   End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub Ramp_AShortRampInAdvancedModeShowsItsSteps()
        ' Saved so Finally can restore the step total for the other ramp tests.
        Dim dStepTotal As Decimal = app.Ui(Function() numRampConfiguration_StepTotal.Value)
        app.Ui(Sub()
                   prAdministrator_EnableAll()                                            'no device: admin mode sends nowhere
                   app.Form.tabHardwareMode.SelectedTab = app.Form.tabHardwareMode_Signal
                   app.Form.mnuMenu_Ramp.PerformClick()
                   numRampConfiguration_StepTotal.Value = 3                              'fewer steps than the five advanced slots
                   rbtnRampConfiguration_Mode_Advanced.PerformClick()
                   trackbarRampConfiguration_Position.Value = 3
               End Sub)
        Try
            ' Slots beyond the step total stay blank.
            Assert.Equal({"1", "2", "3", "", ""}, app.Ui(Function() Enumerable.Range(1, 5).Select(Function(i) lblModeSignal_RampStep(i, 1).Text).ToArray()))
            Assert.NotEqual("", app.Ui(Function() lblModeSignal_RampStepInfo(3, 1).Text))  'the current step
        Finally
            app.Ui(Sub()
                       rbtnRampConfiguration_Mode_Basic.PerformClick()
                       numRampConfiguration_StepTotal.Value = dStepTotal
                       app.Form.mnuMenu_Ramp.PerformClick()
                       prAdministrator_DisableAll()
                   End Sub)
        End Try
    End Sub
End Class
