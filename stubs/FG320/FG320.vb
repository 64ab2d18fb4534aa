' Stand-in for the FG320 generator (the USB serial device BraroNia drives), for use without the
' hardware. socat makes a pseudo-terminal pair: BraroNia opens the app port, registered where
' modRegistry.vb looks for it, and this program answers on the device side each "\n"-terminated
' command the way BraroNia reads it (modProcFunc.InputsHardwareRead.vb,
' .HardwareCommandsSignalInfo.vb, .SoftwareFunctionsFirmware.vb), keeping what it was sent.
' Usage: mono FG320.exe [app port, default /tmp/ttyFG320] [log file, default /tmp/fg320.log]
' BraroNia itself runs with LD_PRELOAD=ptyserial.so (see ptyserial.c), since a pty has no DTR/RTS.
Imports System.Collections.Generic
Imports System.Diagnostics
Imports System.Globalization
Imports System.IO
Imports System.Text
Imports Microsoft.Win32

Module modFG320

    Const cnstReply As String = "FG setting: "
    ' Signal shape codes in the order of the current shapes 1-6 (3 characters apart).
    Const cnstShapes As String = "OF SI SQ TR SA US"
    ' Factory state: generator off, neutral calibration.
    Const cnstMode As String = "0 0 0 0 0 0 0 0 1 OF"
    Const cnstCalibration As String = "1.000000 0 1.000000 0 1.000000 0 1.000000 0"

    Dim strPort As String = "/tmp/ttyFG320"
    Dim strLogFile As String = "/tmp/fg320.log"
    Dim fsIn As FileStream
    Dim fsOut As FileStream

    ' Device state. Modes are kept as RE reports them: "f a dc ka kpl ord klh kll shape mode".
    Dim strMode As String = cnstMode
    Dim strDefault As String = cnstMode
    Dim strCalibration As String = cnstCalibration
    Dim strSerialNumber As String = "24010001"
    Dim strFirmware As String = "1.11"
    Dim strUserName As String = "Sine"
    Dim strUserTable As String
    Dim lngWatchDog, lngPeriodLimit, lngRampTime, lngRampType As Long

    Sub Main(ByVal args() As String)
        If args.Length > 0 Then strPort = args(0)
        If args.Length > 1 Then strLogFile = args(1)
        Dim strDevice As String = strPort & ".dev"
        Dim strRegName As String = "\Device\" & Path.GetFileName(strPort)
        Dim psSocat As Process = Nothing

        ' Built-in user function: one sine period, 1000 points at full scale (BraroNia divides by 8.19...).
        Dim arrTable(999) As String
        For i As Integer = 0 To 999
            arrTable(i) = CInt(Math.Round(32767 * Math.Sin(2 * Math.PI * i / 1000))).ToString()
        Next
        strUserTable = String.Join(" ", arrTable)

        Try
            ' Old links could point at another pty; socat makes new ones. setpriv ends socat with us.
            File.Delete(strPort)
            File.Delete(strDevice)
            psSocat = Process.Start(New ProcessStartInfo("setpriv", "--pdeathsig TERM socat pty,raw,echo=0,link=" & strPort & " pty,raw,echo=0,link=" & strDevice) With {.UseShellExecute = False})
            For i As Integer = 1 To 100
                If File.Exists(strDevice) And File.Exists(strPort) Then Exit For
                Threading.Thread.Sleep(50)
            Next

            ' Registered like a plugged-in device: present in the device map, and as the port of an
            ' instance of the generator's USB vendor/product ID.
            ' Mono writes a key's values to its files when the key is closed.
            Using rkMap As RegistryKey = Registry.LocalMachine.CreateSubKey("Hardware\DeviceMap\SerialComm")
                rkMap.SetValue(strRegName, strPort)
            End Using
            Using rkDevice As RegistryKey = Registry.LocalMachine.CreateSubKey("System\CurrentControlSet\Enum\USB\VID_0483&PID_5740\" & Path.GetFileName(strPort) & "\Device Parameters")
                rkDevice.SetValue("PortName", strPort)
            End Using

            fsIn = New FileStream(strDevice, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
            fsOut = New FileStream(strDevice, FileMode.Open, FileAccess.Write, FileShare.ReadWrite)
            Call prLog("FG320 stand-in on " & strPort & " (device side " & strDevice & ", socat pid " & psSocat.Id & "), log " & strLogFile)

            Dim strLine As String = fnReadLine()
            Do While strLine IsNot Nothing
                Call prLog("< " & strLine)
                Call prCommand(strLine)
                strLine = fnReadLine()
            Loop
        Catch ex As Exception
            Call prLog("stopped: " & ex.Message)
        Finally
            ' Unplugged: gone from the device map (the USB instance stays, as on Windows).
            Using rkMap As RegistryKey = Registry.LocalMachine.CreateSubKey("Hardware\DeviceMap\SerialComm")
                rkMap.DeleteValue(strRegName, False)
            End Using
            If psSocat IsNot Nothing AndAlso Not psSocat.HasExited Then psSocat.Kill()
        End Try
    End Sub

    Sub prCommand(ByVal strLine As String)
        Dim arrField() As String = strLine.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
        Dim strCode As String = If(arrField.Length > 0, arrField(0), "")
        Dim ci As CultureInfo = CultureInfo.InvariantCulture

        Try
            Select Case strCode
                Case "??"
                    Call prReply(strLine.Trim())
                    Call prReply("FG320 (ver. " & strFirmware & ") <S.No.: " & strSerialNumber & ">")
                Case "RE"
                    Call prReply(strDefault)
                Case "RC"
                    Call prReply(strCalibration)
                Case "RA"
                    Call prReply("1000 """ & strUserName & """ " & strUserTable)
                Case "OF", "SI", "SQ", "TR", "SA", "US", "SD", "IO"
                    ' Values 0-7 as sent (missing ones 0); the shape is the 9th value of IO, else
                    ' the signal shape's number.
                    Dim arrValue(8) As String
                    For i As Integer = 0 To 8
                        arrValue(i) = If(i + 1 < arrField.Length, Long.Parse(arrField(i + 1), ci).ToString(ci), If(i = 8, "1", "0"))
                    Next
                    If cnstShapes.Contains(strCode) Then arrValue(8) = (cnstShapes.IndexOf(strCode) \ 3 + 1).ToString()
                    strMode = String.Join(" ", arrValue) & " " & strCode
                    Call prReply(strLine.Trim())
                Case "EE"
                    ' The running mode becomes the default function (read back by RE).
                    strDefault = strMode
                    Call prReply(strLine.Trim())
                Case "CA"
                    If arrField.Length <> 9 Then Throw New FormatException("8 values expected")
                    Dim arrCal(7) As String
                    For i As Integer = 0 To 6 Step 2
                        arrCal(i) = Double.Parse(arrField(i + 1), ci).ToString("0.000000", ci)
                        arrCal(i + 1) = Math.Round(Double.Parse(arrField(i + 2), ci)).ToString(ci)
                    Next
                    strCalibration = String.Join(" ", arrCal)
                    Call prReply(strLine.Trim())
                Case "SS"
                    strSerialNumber = arrField(1)
                    Call prReply(strLine.Trim())
                Case "WD"
                    lngWatchDog = Long.Parse(arrField(1), ci)
                    Call prReply(strLine.Trim())
                Case "SP"
                    lngPeriodLimit = Long.Parse(arrField(1), ci)
                    Call prReply(strLine.Trim())
                Case "SR"
                    lngRampTime = Long.Parse(arrField(1), ci)
                    lngRampType = Long.Parse(arrField(2), ci)
                    Call prReply(strLine.Trim())
                Case "FR"
                    strDefault = cnstMode
                    strCalibration = cnstCalibration
                    Call prReply(strLine.Trim())
                Case "FW"
                    ' "FW <n>": acknowledged, then n raw bytes of firmware, then two lines, the
                    ' second "<n> FW" (modProcFunc.SoftwareFunctionsFirmware.vb). "FW" alone is only acknowledged.
                    Dim iSize As Integer = If(arrField.Length > 1, Integer.Parse(arrField(1), ci), 0)
                    Call prReply("FW " & iSize)
                    If iSize > 0 Then
                        Dim arrImage(iSize - 1) As Byte
                        Dim iRead As Integer = 0
                        Do While iRead < iSize
                            Dim iCount As Integer = fsIn.Read(arrImage, iRead, iSize - iRead)
                            If iCount <= 0 Then Throw New EndOfStreamException()
                            iRead += iCount
                        Loop
                        Call prLog("< (" & iRead & " bytes of firmware)")
                        Call prReply("FW received")
                        Call prReply(iRead & " FW")
                    End If
                Case Else
                    Call prReply("unknown command " & strLine.Trim())
            End Select
        Catch ex As Exception
            Call prReply("error " & strLine.Trim() & " (" & ex.Message & ")")
        End Try
    End Sub

    ' One command line; "\r" is dropped. Nothing at the end of the stream.
    Function fnReadLine() As String
        Dim lstBytes As New List(Of Byte)
        Do
            Dim iByte As Integer = fsIn.ReadByte()
            If iByte < 0 Then Return Nothing
            If iByte = 10 Then Return Encoding.ASCII.GetString(lstBytes.ToArray())
            If iByte <> 13 Then lstBytes.Add(CByte(iByte))
        Loop
    End Function

    Sub prReply(ByVal strText As String)
        Dim arrBytes() As Byte = Encoding.ASCII.GetBytes(cnstReply & strText & vbLf)
        fsOut.Write(arrBytes, 0, arrBytes.Length)
        fsOut.Flush()
        Call prLog("> " & cnstReply & strText)
    End Sub

    Sub prLog(ByVal strText As String)
        Dim strRecord As String = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss.fff") & " " & strText
        Console.WriteLine(strRecord)
        File.AppendAllText(strLogFile, strRecord & vbLf)
    End Sub

End Module
