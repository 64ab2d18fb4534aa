Imports BraroNia

''' <summary>
''' Checks the state the shared application reaches after starting: the English tab titles in order,
''' where two group boxes are hosted, device controls still disabled with only COM open available,
''' the ready and port-scan lines in today's log, the default sensor file written and the mutex
''' created.
''' </summary>
<Collection("BraroNia")>
Public Class StartTests
    Private ReadOnly app As BraroNiaApp

    Public Sub New(a As BraroNiaApp)
        app = a
    End Sub

    <Fact>
    Public Sub Start_BuildsTheMainWindowInEnglishAndWaitsForADevice()
        Dim tabs As String() = app.Ui(Function() app.Form.tabHardwareMode.TabPages.Cast(Of TabPage)().Select(Function(t) t.Text).ToArray())
        ' Only the first seven titles are compared, so tabs after them do not fail the test.
        Assert.Equal({"Signal", "Speed", "DC current", "Current", "Signal overview", "Sensors", "Vibration calculator"}, tabs.Take(7).ToArray())
        Assert.True(app.Ui(Function() gboxCalculator.Parent Is app.Form.tabHardwareMode_Signal And gboxCommunication.Parent Is app.Form))
        Assert.False(app.Ui(Function() numModeSignal_Frequency.Enabled Or numModeSpeed_Frequency.Enabled))
        Assert.True(app.Ui(Function() btnCOMPort_Open.Enabled And Not btnCOMPort_Close.Enabled))

        Dim sLog As String = File.ReadAllText(Path.Combine(app.AppDir, "Log", "BraroNia_log_" & Date.Now.ToString("yyyyMMdd") & ".txt"))
        Assert.Contains("application ready", sLog)
        Assert.Contains("COM port scan ... DONE", sLog)
        Assert.Contains("<FG-SENSOR>", File.ReadAllText(Path.Combine(app.AppDir, "Configuration", "default_sensor.fgs")))
        Assert.True(app.Ui(Function() BraroNia.My.MyProject.Application.appMutex IsNot Nothing))
    End Sub
End Class
