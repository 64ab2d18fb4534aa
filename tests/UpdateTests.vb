Imports BraroNia

''' <summary>
''' Runs the update menu against a copy of the application in a fresh temporary folder, so the
''' downloaded executable replaces the copy and not the running one. The shared form's application
''' path is pointed at the copy and its closing is cancelled while the test runs. The test waits for
''' the download form, picks the EXE option, then waits for the copy's own log to report ready. The
''' finally block restores the path and handler and kills any process whose command line names the
''' temporary folder.
''' </summary>
<Collection("BraroNia")>
Public Class UpdateTests
    Private ReadOnly app As BraroNiaApp

    Public Sub New(a As BraroNiaApp)
        app = a
    End Sub

    ' UPDATE menu against stubs/update-server.sh. The application folder is a copy (the shared BraroNia stays
    ' open: its closing is cancelled), so AutoUpdate swaps and restarts the copy, which is then ended.
    <Fact>
    Public Sub Update_DownloadsUnzipsAndAutoUpdateRestartsTheNewExe()
        ' Application.ExecutablePath is the running test process, so the copied exe and its
        ' .config are named after it.
        Dim sApp As String = Path.GetFileName(Application.ExecutablePath)
        Dim sDir As String = Path.Combine(Path.GetTempPath(), "update_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(sDir)
        For Each f As String In Directory.GetFiles(app.AppDir, "*.dll").Concat({Path.Combine(app.AppDir, "AutoUpdate.exe")})
            File.Copy(f, Path.Combine(sDir, Path.GetFileName(f)))
        Next
        File.Copy(Path.Combine(app.AppDir, "BraroNia.exe.config"), Path.Combine(sDir, sApp & ".config"))
        ' Writing "old" as the exe's content lets the .bck check tell the kept old file apart from
        ' the new one.
        File.WriteAllText(Path.Combine(sDir, sApp), "old")
        Dim sPath As String = cnstApplicationPath
        Dim hCancel As FormClosingEventHandler = Sub(s, e) e.Cancel = True
        Try
            app.Ui(Sub()
                       cnstApplicationPath = sDir
                       AddHandler app.Form.FormClosing, hCancel
                   End Sub)
            app.Form.BeginInvoke(New Action(Sub() app.Form.mnuMenu_Update.PerformClick()))
            Dim sw As Stopwatch = Stopwatch.StartNew()
            ' Polls every 200 ms; the same stopwatch also bounds the later wait, so its 120-second
            ' limit counts from here.
            Do Until app.Ui(Function() BraroNia.My.MyProject.Forms.frmDownload.Visible) Or sw.Elapsed.TotalSeconds > 30 : Threading.Thread.Sleep(200) : Loop
            Assert.Equal("1.0.0.1", app.Ui(Function() BraroNia.My.MyProject.Forms.frmDownload.lblVersionUpdate.Text))
            ' here Application.ProductVersion is the test runner's (2.9.3), above 1.0.0.1: the options are
            ' turned on as frmDownload_Load does for a newer version
            app.Ui(Sub()
                       BraroNia.My.MyProject.Forms.frmDownload.gboxDownloadOption.Enabled = True
                       BraroNia.My.MyProject.Forms.frmDownload.btnDownloadOK.Enabled = True
                       Assert.True(BraroNia.My.MyProject.Forms.frmDownload.rbtnDownloadEXE.Enabled And BraroNia.My.MyProject.Forms.frmDownload.rbtnDownloadSetup.Enabled)
                       BraroNia.My.MyProject.Forms.frmDownload.rbtnDownloadEXE.Checked = True
                       BraroNia.My.MyProject.Forms.frmDownload.btnDownloadOK.PerformClick()
                   End Sub)

            ' AutoUpdate keeps the old exe as .bck, puts the unzipped one in its place and starts it
            Dim sLog As String = Path.Combine(sDir, "Log", "BraroNia_log_" & Date.Now.ToString("yyyyMMdd") & ".txt")
            ' The log path lies inside the copy's folder, so "application ready" there comes from
            ' the restarted copy.
            Do Until (File.Exists(sLog) AndAlso File.ReadAllText(sLog).Contains("application ready")) Or sw.Elapsed.TotalSeconds > 120 : Threading.Thread.Sleep(500) : Loop
            ' ChangeExtension turns X.exe into X.bck, where the old content must survive.
            Assert.Equal("old", File.ReadAllText(Path.Combine(sDir, Path.ChangeExtension(sApp, ".bck"))))
            Assert.Equal(File.ReadAllBytes(Path.Combine(sDir, "update", "EXE_BraroNia_FG320.exe")), File.ReadAllBytes(Path.Combine(sDir, sApp)))
            Assert.Contains("application ready", File.ReadAllText(sLog))
            Assert.False(app.Ui(Function() BraroNia.My.MyProject.Forms.frmDownload.Visible))
        Finally
            app.Ui(Sub()
                       cnstApplicationPath = sPath
                       RemoveHandler app.Form.FormClosing, hCancel
                   End Sub)
            ' the restarted copy: ended by its pid
            For Each d As String In Directory.GetDirectories("/proc")
                Dim iPid As Integer
                If Integer.TryParse(Path.GetFileName(d), iPid) AndAlso iPid <> Process.GetCurrentProcess().Id Then
                    ' Reading or killing fails for processes that have ended or cannot be
                    ' accessed, and those failures are ignored.
                    Try
                        If File.ReadAllText(Path.Combine(d, "cmdline")).Contains(sDir) Then Process.GetProcessById(iPid).Kill()
                    Catch
                    End Try
                End If
            Next
        End Try
    End Sub
End Class
