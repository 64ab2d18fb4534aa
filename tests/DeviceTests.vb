Imports BraroNia

''' <summary>
''' Connect, the Signal, Speed, Current DC, Current and Hardware modes against the generator's
''' stand-in, and admin mode without it.
''' </summary>
<Collection("BraroNia")>
Public Class DeviceTests
    Private ReadOnly app As BraroNiaApp
    Private ReadOnly dev As FG320Device

    Public Sub New(a As BraroNiaApp)
        app = a
        dev = a.Device
    End Sub

    ''' <summary>
    ''' Closes the port and returns to the Signal tab. Each device test calls this in its Finally,
    ''' so the next test starts on a closed port and a known tab.
    ''' </summary>
    Private Sub prDisconnect()
        app.Ui(Sub()
                   btnCOMPort_Close.PerformClick()
                   app.Form.tabHardwareMode.SelectedTab = app.Form.tabHardwareMode_Signal
               End Sub)
    End Sub

    <Fact>
    Public Sub Connect_IdentifiesTheGeneratorAndSendsTheTabsMode()
        ' Connect selects the tab, scans, opens the device's port and waits until the program
        ' reports status 5.
        app.Connect(app.Form.tabHardwareMode_Signal)
        Try
            ' The first four commands after Connect's Mark are the identify query and the three
            ' reads that follow it.
            Assert.Equal({"??", "RE", "RC", "RA"}, dev.Received().Take(4).ToArray())
            ' Opening on the Signal tab sends that tab's settings as an SI command.
            Assert.StartsWith("SI 1000 ", dev.Command("SI"))
            Assert.True(app.Ui(Function() numModeSignal_Frequency.Enabled And app.Form.COMPort.IsOpen))
            Dim sStatus As String = app.Ui(Function() String.Join(" ", app.Form.sbarStatusInfo.Items.Cast(Of ToolStripItem).Select(Function(i) i.Text)))
            ' The status bar shows the identity and version that the device answered with.
            Assert.Contains("24010001", sStatus)
            Assert.Contains("1.11", sStatus)
        Finally
            prDisconnect()
        End Try
        ' After closing, both the port and the mode inputs are off again.
        Assert.False(app.Ui(Function() app.Form.COMPort.IsOpen Or numModeSignal_Frequency.Enabled))
    End Sub

    <Fact>
    Public Sub Open_RefusesAPortThatIsNotAGenerator()
        ' A device of the generator's USB ID that answers each line with two lines of its own.
        Dim sPort As String = dev.Port & "_other"
        Dim sKey As String = "System\CurrentControlSet\Enum\USB\VID_0483&PID_5740\other"
        ' setsid gives socat a process group of its own, so the kill in Finally can end both socat
        ' and the shell loop it starts. socat creates a pseudo-terminal linked at sPort.
        Using p As Process = Process.Start(New ProcessStartInfo("setsid", "socat pty,raw,echo=0,link=" & sPort & " SYSTEM:'while read l; do echo OK; echo OK; done'") With {.UseShellExecute = False})
            Assert.True(FG320Device.WaitFor(Function() File.Exists(sPort)))
            ' The scan finds ports through these registry keys, so the fake port is listed both in
            ' the serial device map and under the USB enumeration key.
            Microsoft.Win32.Registry.LocalMachine.CreateSubKey("Hardware\DeviceMap\SerialComm").SetValue("other", sPort)
            Microsoft.Win32.Registry.LocalMachine.CreateSubKey(sKey & "\Device Parameters").SetValue("PortName", sPort)
            Try
                app.Ui(Sub()
                           btnCOMPort_Scan.PerformClick()
                           cboxCOMPort.Text = sPort
                           btnCOMPort_Open.PerformClick()
                       End Sub)
                ' Two answers to each line do not match the generator's replies, so the program
                ' closes the port and reports why.
                Assert.Contains(sPort & " disconnected - no FG on this COM port.", app.Ui(Function() app.Form.sbarStatusInfo_Information.Text))
                Assert.False(app.Ui(Function() app.Form.COMPort.IsOpen Or numModeSignal_Frequency.Enabled))
            Finally
                Microsoft.Win32.Registry.LocalMachine.CreateSubKey("Hardware\DeviceMap\SerialComm").DeleteValue("other")
                Microsoft.Win32.Registry.LocalMachine.DeleteSubKeyTree(sKey)
                ' A negative id with "--" signals the whole process group started by setsid.
                Process.Start("kill", "-- -" & p.Id).WaitForExit()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub SignalMode_SendsEachChangeOfShapeAndValues()
        app.Connect(app.Form.tabHardwareMode_Signal)
        Try
            app.Ui(Sub() cboxModeSignal_SignalShape.SelectedIndex = 2)
            ' Waits for the SQ that the shape change sends, so the later SQ reads see only newer
            ' commands.
            dev.Command("SQ ")
            app.Ui(Sub() numModeSignal_KeyAngle.Value = 90)
            ' The key angle is the fifth space-separated field of SQ.
            Assert.Equal("90", dev.Command("SQ ").Split(" "c)(4))
            app.Ui(Sub() numModeSignal_Amplitude.Value = 500)
            ' A 500 amplitude goes out as 5000 in the third field of SQ.
            Assert.Equal("SQ 1000 5000", dev.Command("SQ ").Substring(0, 12))
            ' The RMS label shows 500 / √2 = 353.55 as 353.5.
            Assert.Equal("353.5", app.Ui(Function() lblModeSignal_AmplitudeRMS_Value.Text))
        Finally
            app.Ui(Sub()
                       ' Restores the shape and key angle that the other signal tests expect.
                       cboxModeSignal_SignalShape.SelectedIndex = 1
                       numModeSignal_KeyAngle.Value = 45
                   End Sub)
            prDisconnect()
        End Try
    End Sub

    <Fact>
    Public Sub SignalOverview_ChartsTheSignalModesCurve()
        app.Connect(app.Form.tabHardwareMode_Signal)
        Try
            For Each dAmplitude As Decimal In {400D, 700D}
                ' Selecting the overview tab builds the chart from the Signal mode's values, so
                ' setting the value, switching tabs, reading the points and switching back all run
                ' in one UI step.
                Dim dY As Double() = app.Ui(Function()
                                                numModeSignal_Amplitude.Value = dAmplitude
                                                app.Form.tabHardwareMode.SelectedTab = app.Form.tabSignalOverview
                                                Dim d As Double() = chrtSignalOverview.Series("Signal").Points.Select(Function(p) p.YValues(0)).ToArray()
                                                app.Form.tabHardwareMode.SelectedTab = app.Form.tabHardwareMode_Signal
                                                Return d
                                            End Function)
                Dim dOffset As Double = app.Ui(Function() CDbl(numModeSignal_DCOffset.Value))
                Assert.Equal(1501, dY.Length)
                ' The curve peaks at the offset plus the amplitude in volts; with 400 mV and no
                ' offset the peak is 0.4.
                Assert.Equal(dOffset + dAmplitude / 1000, dY.Max(), 6)
                Assert.Equal(dOffset - dAmplitude / 1000, dY.Min(), 6)
            Next
            ' The menu item is enabled only on the mode tabs, so true here means the tab switch
            ' back took effect.
            Assert.True(app.Ui(Function() app.Form.mnuMenu_Setting_DefaultSettingHW.Enabled))  'back on the signal tab
        Finally
            app.Ui(Sub() numModeSignal_Amplitude.Value = 400)
            prDisconnect()
        End Try
    End Sub

    <Fact>
    Public Sub SpeedMode_SendsTheFrequencyOrSpeedAndTeeth()
        app.Connect(app.Form.tabHardwareMode_Speed)
        Try
            ' Opening on the Speed tab sends an SD command.
            Assert.StartsWith("SD ", dev.Command("SD"))
            app.Ui(Sub()
                       rbtnModeSpeed_SpeedTeeth.Checked = True
                       numModeSpeed_Teeth.Value = 2
                       numModeSpeed_Speed.Value = 600
                   End Sub)
            ' 600 RPM with 2 teeth is 600 / 60 × 2 = 20 Hz, which goes out as SD 2000.
            Assert.Equal("SD 2000", dev.Command("SD 2000"))
        Finally
            app.Ui(Sub() rbtnModeSpeed_Frequency.Checked = True)
            prDisconnect()
        End Try
    End Sub

    <Fact>
    Public Sub SpeedRamp_SendsStartThenStopSpeedWithTheRampTimeAndRunsItsTimer()
        app.Connect(app.Form.tabHardwareMode_Speed)
        Try
            app.Ui(Sub()
                       rbtnHardware_RampTime_Exponential.Checked = True
                       ' The Mark is set inside the same UI step as the click, so Received holds
                       ' only the ramp's commands.
                       dev.Mark()
                       btnModeSpeed_RampTime_Use.PerformClick()
                   End Sub)
            Assert.True(FG320Device.WaitFor(Function() dev.Received().Length >= 4))
            Dim sSent As String() = dev.Received()
            Assert.Equal(4, sSent.Length)
            Assert.Equal("SR 0 0", sSent(0))
            Assert.StartsWith("SD ", sSent(1))
            ' The third command carries the exponential ramp choice as its last field, the same
            ' ending the Hardware test checks on SR.
            Assert.EndsWith(" 1", sSent(2))
            ' The second and fourth commands hold the start and stop speeds, which must differ for
            ' the ramp to run.
            Assert.NotEqual(sSent(1), sSent(3))
            Assert.True(app.Ui(Function() app.Form.tmrSpeedAcceleration.Enabled))
        Finally
            app.Ui(Sub()
                       ' Stops the ramp timer so it sends nothing after the port closes.
                       app.Form.tmrSpeedAcceleration.Enabled = False
                       rbtnHardware_RampTime_Linear.Checked = True
                   End Sub)
            prDisconnect()
        End Try
    End Sub

    <Fact>
    Public Sub CurrentModes_SendTheDCCurrentAndTheCurrentWithItsTypeAndShape()
        app.Connect(app.Form.tabHardwareMode_CurrentDC)
        Try
            ' Opening on the Current DC tab sends IO starting with two zero fields.
            Assert.StartsWith("IO 0 0 ", dev.Command("IO 0 0"))
            app.Ui(Sub()
                       app.Form.tabHardwareMode.SelectedTab = app.Form.tabHardwareMode_Current
                       rbtnModeCurrent_Current_DC_AC.Checked = True
                       cboxModeCurrent_SignalShape.SelectedIndex = 3
                   End Sub)
            Dim sField As String() = dev.Command("IO").Split(" "c)
            ' The AC/DC current with a shape sends ten fields, and the last one carries the shape.
            Assert.Equal(10, sField.Length)
            Assert.Equal("4", sField(9))
        Finally
            prDisconnect()
        End Try
    End Sub

    <Fact>
    Public Sub Hardware_SendsWatchdogPeriodRampTimeAndSavesTheDefault()
        app.Connect(app.Form.tabHardware)
        Try
            app.Ui(Sub()
                       ' Each value is moved one step above its minimum, so each one changes and
                       ' sends its own command.
                       numHardware_WatchDog.Value = numHardware_WatchDog.Minimum + 1
                       numHardware_PeriodLimit.Value = numHardware_PeriodLimit.Minimum + 1
                       rbtnHardware_RampTime_Exponential.Checked = True
                       numHardware_RampTime.Value = numHardware_RampTime.Minimum + 1
                   End Sub)
            dev.Command("WD ")
            dev.Command("SP ")
            Assert.EndsWith(" 1", dev.Command("SR "))
            ' SETTING > save setting as default in HW: offered on the mode tabs, not on Hardware.
            Assert.False(app.Ui(Function() app.Form.mnuMenu_Setting_DefaultSettingHW.Enabled))
            app.Ui(Sub()
                       app.Form.tabHardwareMode.SelectedTab = app.Form.tabHardwareMode_Signal
                       app.Form.mnuMenu_Setting_DefaultSettingHW.PerformClick()
                   End Sub)
            ' Waits for the EE command that saving the default sends.
            dev.Command("EE")
        Finally
            app.Ui(Sub() rbtnHardware_RampTime_Linear.Checked = True)
            prDisconnect()
        End Try
    End Sub

    <Fact>
    Public Sub AdminMode_EnablesTheInputsWithoutADevice()
        ' The handler is private, so it is found and called by reflection with the key combination
        ' it checks.
        Dim keyDown As Reflection.MethodInfo = GetType(frmMain).GetMethod("frmMain_KeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Dim args As New KeyEventArgs(Keys.Control Or Keys.Shift Or Keys.Space)
        ' The same keys switch admin mode on here and off again in Finally.
        app.Ui(Sub() keyDown.Invoke(app.Form, {app.Form, args}))
        Try
            ' Admin mode enables the inputs while no port is open.
            Assert.True(app.Ui(Function() blnAdministratorMode And numModeSignal_Frequency.Enabled And Not app.Form.COMPort.IsOpen))
        Finally
            app.Ui(Sub() keyDown.Invoke(app.Form, {app.Form, args}))
        End Try
        Assert.False(app.Ui(Function() blnAdministratorMode Or numModeSignal_Frequency.Enabled))
    End Sub
End Class
