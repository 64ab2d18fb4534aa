Imports BraroNia

''' <summary>
''' Drives the sensor tab end to end. It restores the 16 default sensors, deletes the first one and
''' edits the next, then checks that the change reaches the list, both combo boxes and the
''' calculator array. It then saves to a test file, resets to defaults, loads the file back and
''' redraws the list and combo, so the counts and names it checks come from the file. At the end the
''' defaults and the first tab are restored and the file is deleted.
''' </summary>
<Collection("BraroNia")>
Public Class SensorTests
    Private ReadOnly app As BraroNiaApp

    Public Sub New(a As BraroNiaApp)
        app = a
    End Sub

    <Fact>
    Public Sub Sensors_DefaultDeleteEditSaveAndLoadFollowInTheLists()
        Dim sFile As String = Path.Combine(app.AppDir, "Configuration", "test_sensor.fgs")
        Assert.Equal(Enumerable.Repeat("Yes", 16), app.SensorActiveAtStart)                'the list the start shows
        app.Ui(Sub()
                   app.Form.tabHardwareMode.SelectedTab = app.Form.tabSensor
                   btnSensor_Default.PerformClick()
               End Sub)
        ' The combo holds one entry more than the list, so list index 0 shows up as combo index 1.
        Assert.Equal({16, 17}, app.Ui(Function() {lstviewSensor.Items.Count, cboxCalculatorInput_Sensor.Items.Count}))
        app.Ui(Sub()
                   lstviewSensor.Items(0).Selected = True
                   btnSensor_Delete.PerformClick()                                        'PR6422 goes
                   lstviewSensor.Items(0).Selected = True
                   btnSensor_Edit.PerformClick()
                   txtSensor_Edit_Name.Text = "TEST"
                   txtSensor_Edit_Sensitivity.Text = "5"
                   btnSensor_Change.PerformClick()
               End Sub)
        Assert.Equal({"15", "TEST - 5 mV / μm", "TEST - 5 mV / μm"}, app.Ui(Function() {lstviewSensor.Items.Count.ToString, CStr(cboxCalculatorInput_Sensor.Items(1)), CStr(cboxRampSetup_Sensor.Items(1))}))
        ' 127 equals the entered 5 multiplied by 25.4.
        Assert.Equal(127.0F, app.Ui(Function() arrCalculatorSensor(1).sSensitivity_US))

        app.Ui(Sub() prSaveXMLfile_Sensor(sFile))
        Assert.Contains("<FG-SENSOR>", File.ReadAllText(sFile))
        ' Resetting to the 16 defaults before loading means a count of 15 afterwards can only come
        ' from the file.
        app.Ui(Sub() btnSensor_Default.PerformClick())
        app.Ui(Sub()
                   prLoadXMLfile_Sensor(sFile)
                   prSensor_ListView_Show()
                   prSensor_ComboBox_Show(0)
               End Sub)
        Assert.Equal({"15", "TEST", "PR6424"}, app.Ui(Function() {lstviewSensor.Items.Count.ToString, lstviewSensor.Items(0).SubItems(2).Text, arrCalculatorSensor(2).sName}))

        app.Ui(Sub()
                   btnSensor_Default.PerformClick()
                   app.Form.tabHardwareMode.SelectedIndex = 0
               End Sub)
        File.Delete(sFile)
    End Sub
End Class
