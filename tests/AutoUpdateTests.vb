''' <summary>
''' Checks the updater end to end on a throwaway folder. The folder holds an old and a new
''' application, each a shell script, plus a stale backup. fnRunAutoUpdate starts the updater's
''' assembly under mono with DIR, APP, UPDATE and NAME arguments, waits up to 60 s for it and
''' returns its exit code. The test then polls for the start log that the restarted application
''' writes. It checks that the old script became App.bck, that the new one replaced App.exe, and
''' that only the new one started.
''' </summary>
Public Class AutoUpdateTests

    ' Runs AutoUpdate.exe as BraroNia starts it, on a folder holding an application and its update.
    Private Function fnRunAutoUpdate(sDir As String, ParamArray args() As String) As Integer
        Dim psi As New ProcessStartInfo("mono", """" & GetType(AutoUpdate.frmMain).Assembly.Location & """ " & String.Join(" ", args))
        psi.UseShellExecute = False
        psi.EnvironmentVariables("MONO_IOMAP") = "all"
        Using p As Process = Process.Start(psi)
            Assert.True(p.WaitForExit(60000))
            Return p.ExitCode
        End Using
    End Function

    ' An application standing for BraroNia: a script that records that it was started.
    Private Sub prWriteApp(sFile As String, sVersion As String, sLog As String)
        ' The script appends its version word to the log, so the log shows which of the two copies
        ' was started and how often.
        File.WriteAllText(sFile, "#!/bin/sh" & vbLf & "echo " & sVersion & " >> '" & sLog & "'" & vbLf)
        ' The updater starts the file directly, so it must be executable; the wait makes sure the
        ' mode is set before the updater runs.
        Process.Start("chmod", "+x """ & sFile & """").WaitForExit()
    End Sub

    <Fact>
    Public Sub Update_SwapsApplicationKeepsBackupAndRestarts()
        Dim sDir As String = Path.Combine(Path.GetTempPath(), "autoupdate_" & Guid.NewGuid().ToString("N"))
        Dim sLog As String = Path.Combine(sDir, "started.txt")
        Directory.CreateDirectory(Path.Combine(sDir, "update"))
        prWriteApp(Path.Combine(sDir, "App.exe"), "old", sLog)
        prWriteApp(Path.Combine(sDir, "update", "App_new.exe"), "new", sLog)
        File.WriteAllText(Path.Combine(sDir, "App.bck"), "previous backup")

        Assert.Equal(0, fnRunAutoUpdate(sDir, "DIR=" & sDir, "APP=App.exe", "UPDATE=App_new.exe", "NAME=App"))

        Dim sw As Stopwatch = Stopwatch.StartNew()
        ' The restarted application can still be running after the updater has exited, so the log
        ' is polled for up to 10 s rather than read at once.
        Do While Not File.Exists(sLog) And sw.ElapsedMilliseconds < 10000 : Threading.Thread.Sleep(100) : Loop
        ' The log file can exist before echo has written its line, so a short pause lets the write
        ' finish.
        Threading.Thread.Sleep(200)
        Assert.Contains("echo old", File.ReadAllText(Path.Combine(sDir, "App.bck")))
        Assert.Contains("echo new", File.ReadAllText(Path.Combine(sDir, "App.exe")))
        ' A single "new" line means the updated copy ran and the old one never did; Trim drops
        ' echo's trailing newline.
        Assert.Equal("new", File.ReadAllText(sLog).Trim())
    End Sub

End Class
