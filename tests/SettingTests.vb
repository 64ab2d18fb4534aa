Imports System.Threading
Imports BraroNia

''' <summary>
''' Covers the settings menus against the shared main form: saving and loading a setting file,
''' storing the controls as the default setting and reloading it as a start would, the default-files
''' dialog, the language switch, the About box, the tray menu and help. Each test changes control
''' values and sets them back afterwards, so the other tests in the collection see the form as it
''' was. Log checks either read the dated log file or wait for a finished line in a log beside the
''' executable.
''' </summary>
<Collection("BraroNia")>
Public Class SettingTests
    Private ReadOnly app As BraroNiaApp

    Public Sub New(a As BraroNiaApp)
        app = a
    End Sub

    Private Function LogText() As String
        ' The file name carries today's date formatted as yyyyMMdd, the same name the start test
        ' reads.
        Return File.ReadAllText(Path.Combine(app.AppDir, "Log", "BraroNia_log_" & Date.Now.ToString("yyyyMMdd") & ".txt"))
    End Function

    ''' <summary>Waits for the line a stand-in started by the program (stubs/) writes to its log beside the exe.</summary>
    Private Function StandInLog(sName As String) As String
        Dim sFile As String = Path.Combine(app.AppDir, sName & ".log")
        ' Waits until the file exists and ends with a line feed, so only a finished line is read;
        ' the assertion fails with the given name if the wait gives up.
        Assert.True(FG320Device.WaitFor(Function() File.Exists(sFile) AndAlso File.ReadAllText(sFile).EndsWith(vbLf)), sName & " wrote nothing")
        Return File.ReadAllText(sFile)
    End Function

    ''' <summary>Clicks an item whose handler opens a modal form, waits for that form, reads it and closes it.</summary>
    Private Function ShowModal(Of TForm As Form)(item As ToolStripItem, read As Func(Of TForm, String)) As String
        ' The click is posted with BeginInvoke rather than run directly, because a handler that
        ' calls ShowDialog does not return until the form closes and would block this thread.
        app.Form.BeginInvoke(New Action(AddressOf item.PerformClick))
        Dim f As TForm = Nothing
        Do While f Is Nothing
            Thread.Sleep(100)
            f = app.Ui(Function() Application.OpenForms.OfType(Of TForm)().FirstOrDefault(Function(x) x.Visible))
        Loop
        Return app.Ui(Function()
                          Dim s As String = read(f)
                          ' Closing the form ends its modal loop, letting the posted click handler
                          ' return.
                          f.Close()
                          Return s
                      End Function)
    End Function

    <Fact>
    Public Sub SaveAndLoadSetting_PutsTheFileValuesBackIntoTheModes()
        Dim sFile As String = Path.Combine(app.AppDir, "Configuration", "test_setting.fgs")
        Dim dOld As Decimal = app.Ui(Function() numModeSignal_KeyAngle.Value)
        app.Ui(Sub() numModeSignal_KeyAngle.Value = 90)
        app.Ui(Sub() prSaveXMLfile_Setting(sFile))
        Assert.StartsWith("<FG320-SETTING>", File.ReadAllText(sFile))
        app.Ui(Sub() numModeSignal_KeyAngle.Value = dOld)
        ' The value was set back to the old one before loading, so reading 90 proves it came from
        ' the file.
        app.Ui(Sub() prLoadXMLfile_Setting(sFile))
        Assert.Equal(90D, app.Ui(Function() numModeSignal_KeyAngle.Value))
        app.Ui(Sub() numModeSignal_KeyAngle.Value = dOld)
    End Sub

    <Fact>
    Public Sub SaveSettingAsDefault_IsFoundAgainAtTheNextStart()
        Dim dOld As Decimal = app.Ui(Function() numModeCurrent_Order.Value)
        app.Ui(Sub() numModeCurrent_Order.Value = 3)
        app.Ui(Sub() cboxModeCurrent_SignalShape.Text = "SQUARE")
        ' The menu stores the current controls as the default, which the assertion sees at once in
        ' My.Settings.
        app.Ui(Sub() app.Form.mnuMenu_Setting_DefaultSettingSW.PerformClick())
        Assert.Equal(3D, BraroNia.My.Settings.cnstCurrentOrder_Setting)
        ' what the next start runs (prInitialization)
        app.Ui(Sub() numModeCurrent_Order.Value = dOld)
        app.Ui(Sub() cboxModeCurrent_SignalShape.Text = "SINE")
        app.Ui(Sub()
                   ' The flag is raised only around the two load calls and dropped afterwards, as
                   ' during a start.
                   blnInicialization = True
                   prSetting_DefaultLoad_SW()
                   prFormControl_MySetting()
                   blnInicialization = False
               End Sub)
        Assert.Equal({"3", "SQUARE"}, app.Ui(Function() {numModeCurrent_Order.Value.ToString, cboxModeCurrent_SignalShape.Text}))
        Assert.Equal(app.Ui(Function() rbtnRampConfiguration_Mode_Cycle.Checked), app.Ui(Function() blnRampCycle))   'the ramp runs as its buttons show
        app.Ui(Sub() numModeCurrent_Order.Value = dOld)
        app.Ui(Sub() cboxModeCurrent_SignalShape.Text = "SINE")
        ' Saving again with the restored controls puts the stored default back for later tests and
        ' starts.
        app.Ui(Sub() app.Form.mnuMenu_Setting_DefaultSettingSW.PerformClick())
        Assert.Contains("save setting as default - SW", LogText())
    End Sub

    <Fact>
    Public Sub DefaultFiles_ChecksBoxesAndOpensTheFolders()
        ' Removing the old log first means the wait below only sees a line from this click.
        File.Delete(Path.Combine(app.AppDir, "explorer.log"))
        Dim sText As String = ShowModal(Of frmConfiguration)(app.Form.mnuMenu_Setting_DefaultFiles, Function(f)
                                                                                                      chkboxConfiguration_DefaultFileSensor.Checked = True
                                                                                                      btnConfiguration_Folder_Log.PerformClick()
                                                                                                      Return lblConfiguration_FolderLog_Value.Text
                                                                                                  End Function)
        Assert.Equal(app.AppDir & "\Log", sText)
        Assert.Equal(1, BraroNia.My.Settings.cnstApplication_Default_Sensor)
        ' The checkbox still answers after the dialog closed, since Close hides a modally shown
        ' form rather than disposing it; unchecking puts the setting back to 0.
        app.Ui(Sub() chkboxConfiguration_DefaultFileSensor.Checked = False)
        Assert.Equal(0, BraroNia.My.Settings.cnstApplication_Default_Sensor)
        Assert.Contains("menu: Settings - Default files", LogText())
        ' The expected line names the Log folder followed by a file name starting with
        ' BraroNia_log_.
        Assert.Contains(" folder " & app.AppDir & "\Log: BraroNia_log_", StandInLog("explorer"))
    End Sub

    <Fact>
    Public Sub Language_SwitchesTextsCheckmarkAndStatusBar()
        app.Ui(Sub() app.Form.mnuMenu_Language_DE.PerformClick())
        Assert.Equal({"DE", "Einstellungen"}, app.Ui(Function() {app.Form.sbarStatusInfo_Language.Text, app.Form.mnuMenu_Setting.Text}))
        ' The chosen language is marked by a menu image, and only the German item carries one.
        Assert.True(app.Ui(Function() app.Form.mnuMenu_Language_DE.Image IsNot Nothing And app.Form.mnuMenu_Language_EN.Image Is Nothing))
        ' Switching back to English keeps the English texts that other tests compare against.
        app.Ui(Sub() app.Form.mnuMenu_Language_EN.PerformClick())
        Assert.Equal("EN", app.Ui(Function() app.Form.sbarStatusInfo_Language.Text))
        Assert.Contains("menu: Language - German", LogText())
    End Sub

    <Fact>
    Public Sub HelpAboutAndTray()
        Assert.Equal(BraroNia.My.Application.Info.ProductName & vbNewLine & Application.ProductVersion, ShowModal(Of frmAbout)(app.Form.mnuMenu_About, Function(f) f.Controls("lblAbout").Text))
        app.Ui(Sub() app.Form.mnuMenuContext_ModeSpeed.PerformClick())
        Assert.Same(app.Ui(Function() app.Form.tabHardwareMode_Speed), app.Ui(Function() app.Form.tabHardwareMode.SelectedTab))
        app.Ui(Sub() app.Form.mnuMenuContext_ModeSignal.PerformClick())
        ' Cleared first for the same reason as explorer.log, so the help line comes from this
        ' click.
        File.Delete(Path.Combine(app.AppDir, "AcroRd32.log"))
        app.Ui(Sub() app.Form.mnuMenu_Help.PerformClick())
        Assert.Contains(" open " & Path.Combine(app.AppDir, "MAN_FG320_EN.pdf") & " page 6 zoom 100 (file exists)", StandInLog("AcroRd32"))
    End Sub
End Class
