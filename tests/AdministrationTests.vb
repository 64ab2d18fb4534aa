Imports System.Reflection
Imports BraroNia

''' <summary>
''' SETTING > ADMINISTRATION against the generator's stand-in and the local FTP server: hardware,
''' calibration, user function, firmware, command console and the XML version file.
''' </summary>
<Collection("BraroNia")>
Public Class AdministrationTests
    Private ReadOnly app As BraroNiaApp
    Private ReadOnly dev As FG320Device
    Private Const flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
    ''' <summary>
    ''' Folder under the machine-wide application data where the tests expect the downloaded
    ''' firmware (in its Firmware subfolder) and the saved version.xml.
    ''' </summary>
    Private ReadOnly sVendor As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "VENDOR")

    Public Sub New(a As BraroNiaApp)
        app = a
        dev = a.Device
    End Sub

    ' True while the menu's ShowDialog has not returned.
    Private blnShown As Boolean

    ' Opens the (modal) administration window from the menu on the page with the tag.
    Private Function fnAdministration(sTag As String) As frmAdministration
        ' Set before the click is queued, so a later wait on it cannot pass on the previous
        ' window's ended dialog.
        blnShown = True
        ' Queued with BeginInvoke because the click runs the modal ShowDialog, which does not
        ' return until the window closes; the test thread meanwhile polls for the window.
        app.Form.BeginInvoke(Sub()
                                 app.Form.mnuMenu_Setting_Administration.PerformClick()
                                 blnShown = False
                             End Sub)
        Dim f As frmAdministration = Nothing
        Assert.True(FG320Device.WaitFor(Function()
                                            f = app.Ui(Function() Application.OpenForms.OfType(Of frmAdministration)().FirstOrDefault(Function(o) o.Visible))
                                            Return f IsNot Nothing
                                        End Function))
        app.Ui(Sub()
                   f.tabAdministration.SelectedIndex = 0
                   ' The page is found by its Tag; First throws if no page carries that tag.
                   f.tabAdministration.SelectedTab = f.tabAdministration.TabPages.Cast(Of TabPage)().First(Function(t) t.Tag = sTag)
               End Sub)
        Return f
    End Function

    ' Types the file name into the program's open-file dialog and clicks Open.
    Private Sub prOpenFile(sFile As String)
        Dim dlg As OpenFileDialog = app.Ui(Function() app.Form.dlgOpenFile)
        ' The program opens the dialog itself, so the test reaches Mono's managed dialog through
        ' its private fields: it waits for the dialog's form, then fills the name box and clicks
        ' the open button.
        Assert.True(FG320Device.WaitFor(Function() app.Ui(Function() CType(GetType(FileDialog).GetField("form", flags).GetValue(dlg), Form).Visible)))
        app.Ui(Sub()
                   CType(GetType(FileDialog).GetField("fileNameComboBox", flags).GetValue(dlg), ComboBox).Text = sFile
                   CType(GetType(FileDialog).GetField("openSaveButton", flags).GetValue(dlg), Button).PerformClick()
               End Sub)
    End Sub

    ''' <summary>
    ''' Tests that connected keep the default, which also clicks the port's close button; tests that
    ''' never connected pass False.
    ''' </summary>
    Private Sub prClose(f As frmAdministration, Optional blnDisconnect As Boolean = True)
        app.Ui(Sub()
                   f.Close()
                   If blnDisconnect Then btnCOMPort_Close.PerformClick()
               End Sub)
        ' the next open must not reach the window before its ShowDialog has ended
        Assert.True(FG320Device.WaitFor(Function() Not blnShown))
    End Sub

    <Fact>
    Public Sub Hardware_ChangesTheSerialNumberResetsAndSetsTheDefaultFunction()
        app.Connect()
        Dim f As frmAdministration = fnAdministration("HARDWARE")
        Try
            app.Ui(Sub() txtAdministration_SerialNumber.Text = "99130001")
            ' Queued because the click shows a modal message box; app.Answer answers it and its
            ' returned text is checked.
            app.Form.BeginInvoke(Sub() btnAdministration_SerialNumber.PerformClick())
            Assert.Contains("YYMMAAAA", app.Answer(DialogResult.OK))
            For Each sSN As String In {"24020002", "24010001"}
                app.Ui(Sub() txtAdministration_SerialNumber.Text = sSN)
                app.Form.BeginInvoke(Sub() btnAdministration_SerialNumber.PerformClick())
                app.Answer(DialogResult.Yes)
                Assert.True(FG320Device.WaitFor(Function() app.Ui(Function() lblAdministration_SerialNumber_Value.Text = sSN And txtAdministration_SerialNumber.Text = "")))
            Next
            ' Each SS is followed by ??, whose reply carries the serial number; Skip(1) drops the
            ' earliest matching line, and the refused 99130001 sent nothing.
            Assert.Equal({"SS 24020002", "??", "SS 24010001", "??"}, dev.Received().Where(Function(l) l.StartsWith("SS") Or l = "??").Skip(1).ToArray())
            app.Ui(Sub() btnAdministration_FactoryReset.PerformClick())
            ' Comparing the whole tail shows a factory reset sends FR and then only the reads of
            ' the default function (RE) and the calibration (RC).
            Assert.Equal({"FR", "RE", "RC"}, dev.Received().SkipWhile(Function(l) l <> "FR").ToArray())
            app.Ui(Sub() btnAdministration_DefaultFunction.PerformClick())
            Assert.Equal({"EE", "RE"}, dev.Received().SkipWhile(Function(l) l <> "EE").ToArray())
            Assert.EndsWith(" SI", app.Ui(Function() lblHardware_DefaultFunction_Value.Text))
        Finally
            prClose(f)
        End Try
    End Sub

    <Fact>
    Public Sub Calibration_SetsAndResetsTheCoefficients()
        app.Connect()
        Dim f As frmAdministration = fnAdministration("CALIBRATION")
        Try
            app.Ui(Sub()
                       numAdministration_Calibration_Amplitude_CoefMulti.Value = 1.5D
                       numAdministration_Calibration_Amplitude_CoefAdd.Value = 0.25D
                   End Sub)
            app.Form.BeginInvoke(Sub() btnAdministration_Calibration.PerformClick())
            app.Answer(DialogResult.Yes)
            ' The additive coefficient goes out multiplied by 100 (0.25 becomes 25), the
            ' multiplier with six decimals; amplitude is the second of the four pairs.
            Assert.Equal("CA 1.000000 0 1.500000 25 1.000000 0 1.000000 0", dev.Command("CA"))
            Assert.True(FG320Device.WaitFor(Function() app.Ui(Function() lblHardware_Calibration_Value.Text = "1.000000 0 1.500000 25 1.000000 0 1.000000 0")))
            app.Form.BeginInvoke(Sub() btnAdministration_Calibration_Reset.PerformClick())
            app.Answer(DialogResult.Yes)
            ' The trailing space selects the reset line "CA 1 0 ..." rather than the earlier one,
            ' which begins "CA 1.".
            Assert.Equal("CA 1 0 1 0 1 0 1 0", dev.Command("CA 1 "))
            Assert.True(FG320Device.WaitFor(Function() app.Ui(Function() numAdministration_Calibration_Amplitude_CoefMulti.Value = 1 And numAdministration_Calibration_Amplitude_CoefAdd.Value = 0)))
        Finally
            prClose(f)
        End Try
    End Sub

    <Fact>
    Public Sub UserFunction_ShowsTheDefaultAndLoadsAFile()
        Dim f As frmAdministration = fnAdministration("USER_FUNCTION")
        Dim sFile As String = Path.Combine(Path.GetTempPath(), "user_function.csv")
        ' 1000 samples from -500 to 499, so sample 999 is 499.
        File.WriteAllLines(sFile, Enumerable.Range(0, 1000).Select(Function(i) (i - 500).ToString()))
        Try
            app.Ui(Sub() btnAdministration_UserFunction_Default.PerformClick())
            ' 85 % of the fundamental and 50 % of the third harmonic (Mono draws no chart)
            Assert.Equal(3400 - 2000, app.Ui(Function() arrSignalUserFunction(250)))
            app.Form.BeginInvoke(Sub() btnAdministration_UserFunction_Load.PerformClick())
            prOpenFile(sFile)
            Assert.Contains("Samples from file: 1000", app.Answer(DialogResult.No))
            ' the samples are read after the message box
            Assert.True(FG320Device.WaitFor(Function() app.Ui(Function() arrSignalUserFunction_File(999) = 499)))
        Finally
            prClose(f, False)
        End Try
    End Sub

    <Fact>
    Public Sub Firmware_GetsAFileByFTPListsItAndSendsIt()
        ' The name carries the date 20240101 and version 112, which the server list shows in its
        ' columns.
        Dim sName As String = "FG320-20240101-112.bin"
        Dim sFile As String = Path.Combine(Path.GetTempPath(), sName)
        File.WriteAllBytes(sFile, Enumerable.Range(0, 300).Select(Function(i) CByte(i Mod 256)).ToArray())
        ' Removed first so the local column starts False and only the download below can bring the
        ' file back.
        File.Delete(Path.Combine(sVendor, "Firmware", sName))
        ' Put into the server's firmware folder, which the list is read from, through the
        ' program's own upload on port 990, the implicit FTPS port.
        app.Ui(Sub() prFTP_UploadFile(BraroNia.My.MySettings.Default.cnstFTPConnection_Host, 990, BraroNia.My.MySettings.Default.cnstFTPConnection_Credentials_UserName, BraroNia.My.MySettings.Default.cnstFTPConnection_Credentials_Password, Path.GetTempPath(), sName, "/data/_software/FW", sName))
        ' Code page 28591 maps each byte to one character, so any byte sequence of the program
        ' file can be searched as text.
        Dim sExe As String = Text.Encoding.GetEncoding(28591).GetString(File.ReadAllBytes(GetType(BraroNia.frmMain).Assembly.Location))
        Dim sPassword As String = BraroNia.My.MySettings.Default.cnstFTPConnection_Credentials_Password
        Assert.DoesNotContain(sPassword, sExe)                                           'the account is the setting's, not in the program file
        ' The password as UTF-16: each ASCII character is followed by a zero byte, so "ab" appears
        ' as a, NUL, b.
        Assert.DoesNotContain(String.Join(vbNullChar, sPassword.ToCharArray()), sExe)
        app.Connect()
        Dim f As frmAdministration = fnAdministration("FIRMWARE")
        Try
            app.Ui(Sub() btnAdministration_Firmware_GetList.PerformClick())
            Dim item As ListViewItem = app.Ui(Function() lstviewAdministration_Firmware.Items.Cast(Of ListViewItem)().First(Function(i) i.SubItems(1).Text = sName))
            ' From the third column on: version, date and whether the file is held locally.
            Assert.Equal({"112", "20240101", strText_False}, app.Ui(Function() item.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Skip(2).Select(Function(s) s.Text).ToArray()))
            app.Ui(Sub()
                       item.Selected = True
                       btnAdministration_Firmware_GetFile.PerformClick()
                   End Sub)
            Assert.Equal(File.ReadAllBytes(sFile), File.ReadAllBytes(Path.Combine(sVendor, "Firmware", sName)))
            prClose(f, False)
            ' reopened, the local list shows the file
            f = fnAdministration("FIRMWARE")
            ' After reopening, the file's row shows it as held locally, and that row is selected.
            app.Ui(Sub() lstviewAdministration_Firmware.Items.Cast(Of ListViewItem)().First(Function(i) i.SubItems(1).Text = sName And i.SubItems(4).Text = strText_True).Selected = True)
            app.Form.BeginInvoke(Sub() btnAdministration_Firmware.PerformClick())
            app.Answer(DialogResult.Yes)
            ' Yes starts the update; the finish message is then acknowledged with OK.
            Assert.StartsWith("Firmware update for device FG320 finished", app.Answer(DialogResult.OK))
            Assert.Equal("(300 bytes of firmware)", dev.Command("(300"))
            Assert.False(app.Ui(Function() f.Visible))
        Finally
            prClose(f)
        End Try
    End Sub

    <Fact>
    Public Sub Command_SendsAPresetOrFreeTextAndShowsTheReply()
        app.Connect()
        Dim f As frmAdministration = fnAdministration("COMMAND")
        Try
            app.Ui(Sub() cboxAdministration_Command.SelectedItem = "CALIBRATION - READ")
            Assert.Equal("RC", app.Ui(Function() txtAdministration_Command.Text))
            app.Ui(Sub() btnAdministration_Command.PerformClick())
            ' RC's reply is four multiplier and additive pairs, 8 values.
            Assert.Equal(8, app.Ui(Function() lblAdministration_Command_Response.Text).Split(" "c).Length)
            app.Ui(Sub()
                       txtAdministration_Command.Text = "RE"
                       btnAdministration_Command.PerformClick()
                   End Sub)
            ' RE's reply is nine values followed by the shape code, 10 fields.
            Assert.Equal(10, app.Ui(Function() lblAdministration_Command_Response.Text).Split(" "c).Length)
        Finally
            prClose(f)
        End Try
    End Sub

    <Fact>
    Public Sub XML_SavesUploadsAndLoadsTheVersionFile()
        ' The tick count makes the text new on each run, so a file left by an earlier run cannot
        ' match.
        Dim sXml As String = "<?xml version=""1.0""?>" & vbCrLf & "<version>" & Date.Now.Ticks & "</version>"
        Dim f As frmAdministration = fnAdministration("XML")
        Try
            app.Ui(Sub()
                       txtAdministration_XML.Text = sXml
                       btnAdministration_XML_Upload.PerformClick()
                   End Sub)
            Assert.Equal(sXml, File.ReadAllText(Path.Combine(sVendor, "version.xml")))
            ' Upload keeps the text locally and also puts it on the local FTP server, whose
            ' storage holds it under data/_software/SW.
            Assert.Equal(sXml, File.ReadAllText("/var/lib/braronia-ftp/root/data/_software/SW/version.xml"))
            app.Ui(Sub() txtAdministration_XML.Text = "")
            app.Form.BeginInvoke(Sub() btnAdministration_XML_Load.PerformClick())
            prOpenFile(Path.Combine(sVendor, "version.xml"))
            Assert.True(FG320Device.WaitFor(Function() app.Ui(Function() txtAdministration_XML.Text = sXml)))
        Finally
            prClose(f, False)
        End Try
    End Sub
End Class
