Imports System.Threading

''' <summary>
''' Runs the FG320 stand-in (stubs/FG320) on a port of its own, and reads back the commands it
''' received from its log.
''' </summary>
Public Class FG320Device
    Public ReadOnly Port As String
    Private ReadOnly sLog As String
    Private ReadOnly p As Process
    Private iMark As Integer

    Public Sub New()
        Port = "/tmp/ttyFG320_" & Process.GetCurrentProcess().Id
        sLog = Port & ".log"
        File.Delete(sLog)
        Dim sExe As String = Path.Combine(Path.GetDirectoryName(GetType(FG320Device).Assembly.Location), "FG320.exe")
        p = Process.Start(New ProcessStartInfo("mono", """" & sExe & """ " & Port & " " & sLog) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        p.BeginOutputReadLine()
        ' Killed, the stand-in's own Finally doesn't run: unplugged here, its port leaves the device map.
        AddHandler AppDomain.CurrentDomain.ProcessExit, Sub()
                                                            p.Kill()
                                                            Using rkMap As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.CreateSubKey("Hardware\DeviceMap\SerialComm")
                                                                rkMap.DeleteValue("\Device\" & Path.GetFileName(Port), False)
                                                            End Using
                                                        End Sub
        Assert.True(WaitFor(Function() File.Exists(sLog) AndAlso File.ReadAllText(sLog).Contains("stand-in on")))
    End Sub

    Public Shared Function WaitFor(f As Func(Of Boolean), Optional iMilliseconds As Integer = 10000) As Boolean
        Dim sw As Stopwatch = Stopwatch.StartNew()
        Do Until f()
            If sw.ElapsedMilliseconds > iMilliseconds Then Return False
            Thread.Sleep(100)
        Loop
        Return True
    End Function

    ''' <summary>The commands received since the last Mark.</summary>
    Public Function Received() As String()
        Dim lines As String() = File.ReadAllLines(sLog)
        Return lines.Skip(iMark).Where(Function(l) l.Contains(" < ")).Select(Function(l) l.Substring(l.IndexOf(" < ") + 3)).ToArray()
    End Function

    ''' <summary>Waits for a command that starts with sPrefix, received since the last Mark.</summary>
    Public Function Command(sPrefix As String) As String
        Dim s As String = Nothing
        WaitFor(Function()
                    s = Received().LastOrDefault(Function(l) l.StartsWith(sPrefix))
                    Return s IsNot Nothing
                End Function)
        Assert.True(s IsNot Nothing, "the device received no " & sPrefix & ": " & String.Join(" | ", Received()))
        Return s
    End Function

    Public Sub Mark()
        iMark = File.ReadAllLines(sLog).Length
    End Sub
End Class
