' Handles FG320 administration actions: sending calibration coefficients, building or loading a
' 1000-sample user waveform, resetting the default function or the whole device, and choosing a
' firmware file. Commands go out through prSendData, and read-back procedures such as
' prHardware_Calibration_Read and prHardware_Information are called afterwards. Waveform samples
' are written into the shared arrays arrSignalUserFunction and arrSignalUserFunction_File, whose
' indices 0 to 999 hold one period. Firmware selection stores the chosen folder, file name and a
' manual-selection flag in shared variables before calling prHardware_Firmware.
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms.DataVisualization.Charting
Imports WinSCP

Partial Module modProcFunc

    ''' <summary>
    ''' Click handler shared by the calibration reset and set buttons; the sender's Name picks the
    ''' branch that fills the eight values. They are joined with single spaces in the fixed order
    ''' frequency, amplitude, DC offset, current, each as multiplier then shift, and sent as one CA
    ''' command only after a Yes answer.
    ''' </summary>
    Public Sub prHardware_Calibration_Change(ByVal sender As Object, e As EventArgs)

        '*******************************************************************************************************************************************************************

        ' Tato procedura uklada kalibraci do hardware.
        ' Pouziti: prHardware_Calibration_Change()

        '*******************************************************************************************************************************************************************

        Dim Zprava As String
        Dim Parametry As String
        Dim ControlName As String

        ControlName = sender.Name.ToString

        Zprava = ""
        Parametry = ""

        If strLanguage = "EN" Then Zprava = "Would you like to change calibration for FG320?"
        If strLanguage = "CZ" Then Zprava = "Chcete změnit kalibraci pro FG320?"

        Dim strFrequencyMultiplierShift As String
        Dim strFrequencyMultiplier As String
        Dim strAmplitudeMultiplierShift As String
        Dim strAmplitudeMultiplier As String
        Dim strDCOffsetMultiplierShift As String
        Dim strDCOffsetMultiplier As String
        Dim strCurrentMultiplierShift As String
        Dim strCurrentMultiplier As String

        ' Reset uses multiplier 1 and shift 0 for every channel, so the command sent is CA 1 0 1 0
        ' 1 0 1 0.
        If ControlName = btnAdministration_Calibration_Reset.Name Then       ' Reset calibration - default values
            strFrequencyMultiplier = 1
            strFrequencyMultiplierShift = 0
            strAmplitudeMultiplier = 1
            strAmplitudeMultiplierShift = 0
            strDCOffsetMultiplier = 1
            strDCOffsetMultiplierShift = 0
            strCurrentMultiplier = 1
            strCurrentMultiplierShift = 0
        End If

        If ControlName = btnAdministration_Calibration.Name Then       ' Set calibration
            ' Multipliers are formatted with six decimals in the current culture, such as
            ' 1.000000, then passed through fnNumberReplaceDecimalSeparatorHardware.
            strFrequencyMultiplier = fnNumberReplaceDecimalSeparatorHardware(String.Format("{0:N6}", numAdministration_Calibration_Frequency_CoefMulti.Value))    ' 1.00000
            ' Each shift is the field value divided by cnstCalibrationFrequencyAdd_Increment,
            ' which gives a count of increment steps; with an increment of 0.01, a field value of
            ' 0.05 is sent as 5. All four shifts use this same setting.
            strFrequencyMultiplierShift = Convert.ToSingle(numAdministration_Calibration_Frequency_CoefAdd.Value) / My.MySettings.Default.cnstCalibrationFrequencyAdd_Increment
            strAmplitudeMultiplier = fnNumberReplaceDecimalSeparatorHardware(String.Format("{0:N6}", numAdministration_Calibration_Amplitude_CoefMulti.Value))    ' 1.00000
            strAmplitudeMultiplierShift = Convert.ToSingle(numAdministration_Calibration_Amplitude_CoefAdd.Value) / My.MySettings.Default.cnstCalibrationFrequencyAdd_Increment
            strDCOffsetMultiplier = fnNumberReplaceDecimalSeparatorHardware(String.Format("{0:N6}", numAdministration_Calibration_DCOffset_CoefMulti.Value))    ' 1.00000
            strDCOffsetMultiplierShift = Convert.ToSingle(numAdministration_Calibration_DCOffset_CoefAdd.Value) / My.MySettings.Default.cnstCalibrationFrequencyAdd_Increment
            strCurrentMultiplier = fnNumberReplaceDecimalSeparatorHardware(String.Format("{0:N6}", numAdministration_Calibration_Current_CoefMulti.Value))    ' 1.00000
            strCurrentMultiplierShift = Convert.ToSingle(numAdministration_Calibration_Current_CoefAdd.Value) / My.MySettings.Default.cnstCalibrationFrequencyAdd_Increment
        End If

        Parametry = CStr(strFrequencyMultiplier) + " " + CStr(strFrequencyMultiplierShift) + " " + CStr(strAmplitudeMultiplier) + " " + CStr(strAmplitudeMultiplierShift) + " " + CStr(strDCOffsetMultiplier) + " " + CStr(strDCOffsetMultiplierShift) + " " + CStr(strCurrentMultiplier) + " " + CStr(strCurrentMultiplierShift)

        ' On No nothing is sent, and the values built above are discarded.
        If MessageBox.Show(Zprava, My.MySettings.Default.cnstApplicationName, MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Yes Then
            prSendData("CA " + Parametry)
            prHardware_Calibration_Read()
            prHardware_Information()
        End If

    End Sub

    ''' <summary>
    ''' Builds one period from the constant harmonic tables. Each harmonic 1 to 10 whose flag is 1
    ''' adds a sine with that many cycles over 1000 samples, scaled to 4000 times its percentage
    ''' over 100 and rounded before summing; index 0 of both tables is not read. For example,
    ''' harmonic 1 alone at 100 percent gives sample 250 = sin(pi/2) * 4000 = 4000, and harmonic 2
    ''' at 50 percent gives sample 125 = 2000.
    ''' </summary>
    Public Sub prHardware_UserFunction_Default()
        Dim i As Integer

        '*******************************************************************************************************************************************************************

        ' Tato procedura vytazi z paměti preddefinovany průběh.
        ' Pouziti: prHardware_UserFunction_Default()

        '*******************************************************************************************************************************************************************

        arrSignalHarmonic = cnstUserSignalHarmonic
        arrSignalHarmonicValue = cnstUserSignalHarmonicValue
        For i = 0 To 999
            ' Each sample starts at zero, so harmonics from an earlier build do not accumulate.
            arrSignalUserFunction(i) = 0
            If arrSignalHarmonic(1) = 1 Then arrSignalUserFunction(i) = arrSignalUserFunction(i) + Math.Round(Math.Sin(i * 2 * 3.1415927F / 1000 * 1) * 4000 * (arrSignalHarmonicValue(1) / 100), 0)
            If arrSignalHarmonic(2) = 1 Then arrSignalUserFunction(i) = arrSignalUserFunction(i) + Math.Round(Math.Sin(i * 2 * 3.1415927F / 1000 * 2) * 4000 * (arrSignalHarmonicValue(2) / 100), 0)
            If arrSignalHarmonic(3) = 1 Then arrSignalUserFunction(i) = arrSignalUserFunction(i) + Math.Round(Math.Sin(i * 2 * 3.1415927F / 1000 * 3) * 4000 * (arrSignalHarmonicValue(3) / 100), 0)
            If arrSignalHarmonic(4) = 1 Then arrSignalUserFunction(i) = arrSignalUserFunction(i) + Math.Round(Math.Sin(i * 2 * 3.1415927F / 1000 * 4) * 4000 * (arrSignalHarmonicValue(4) / 100), 0)
            If arrSignalHarmonic(5) = 1 Then arrSignalUserFunction(i) = arrSignalUserFunction(i) + Math.Round(Math.Sin(i * 2 * 3.1415927F / 1000 * 5) * 4000 * (arrSignalHarmonicValue(5) / 100), 0)
            If arrSignalHarmonic(6) = 1 Then arrSignalUserFunction(i) = arrSignalUserFunction(i) + Math.Round(Math.Sin(i * 2 * 3.1415927F / 1000 * 6) * 4000 * (arrSignalHarmonicValue(6) / 100), 0)
            If arrSignalHarmonic(7) = 1 Then arrSignalUserFunction(i) = arrSignalUserFunction(i) + Math.Round(Math.Sin(i * 2 * 3.1415927F / 1000 * 7) * 4000 * (arrSignalHarmonicValue(7) / 100), 0)
            If arrSignalHarmonic(8) = 1 Then arrSignalUserFunction(i) = arrSignalUserFunction(i) + Math.Round(Math.Sin(i * 2 * 3.1415927F / 1000 * 8) * 4000 * (arrSignalHarmonicValue(8) / 100), 0)
            If arrSignalHarmonic(9) = 1 Then arrSignalUserFunction(i) = arrSignalUserFunction(i) + Math.Round(Math.Sin(i * 2 * 3.1415927F / 1000 * 9) * 4000 * (arrSignalHarmonicValue(9) / 100), 0)
            If arrSignalHarmonic(10) = 1 Then arrSignalUserFunction(i) = arrSignalUserFunction(i) + Math.Round(Math.Sin(i * 2 * 3.1415927F / 1000 * 10) * 4000 * (arrSignalHarmonicValue(10) / 100), 0)
        Next
        ' The display is refreshed only after all 1000 samples are computed.
        prShowSignal_UserFunction()
        Exit Sub
    End Sub

    ''' <summary>
    ''' Loads a waveform file with one integer per line into arrSignalUserFunction_File and fits it
    ''' to 1000 samples. The file is read once to count lines. A file with fewer than 1000 lines is
    ''' reopened and stretched by repeating lines; a longer file skips that step. A final prompt
    ''' either clears the buffer or rereads the first 1000 lines one per index. The chosen path is
    ''' logged, and it is empty when the dialog was cancelled.
    ''' </summary>
    Public Sub prHardware_UserFunction_Load()
        Dim strDataFile As String = ""
        Dim i As Integer
        Dim strRadek As String
        Dim strVstup As StreamReader
        Dim strZprava As String = ""
        Dim lngMaxPocet As Integer
        Dim lngPoradiRadku As Integer
        Dim uintSearch As UInt16

        '*******************************************************************************************************************************************************************

        ' Tato procedura nahrava průběh ze souboru
        ' Pouziti: prHardware_UserFunction_Load()

        '*******************************************************************************************************************************************************************

        frmMain.dlgOpenFile.InitialDirectory = My.Application.Info.DirectoryPath
        frmMain.dlgOpenFile.Filter = "FG320 user function file (*.csv, *.txt)|*.csv;*.txt"
        frmMain.dlgOpenFile.FileName = ""
        frmMain.dlgOpenFile.ShowDialog()
        strDataFile = frmMain.dlgOpenFile.FileName

        ' An empty name means the dialog was cancelled; all reading is skipped, and the prompt
        ' below then reports 0 samples.
        If strDataFile <> "" Then
            For i = 0 To 999
                arrSignalUserFunction_File(i) = 0
            Next

            strVstup = New StreamReader(strDataFile, True)

            lngMaxPocet = 0
            ' Lines are only counted here. A non-numeric line makes CLng throw later; the Finally
            ' blocks close the reader but do not catch the exception.
            Do While strVstup.EndOfStream = False
                lngMaxPocet = lngMaxPocet + 1
                strRadek = strVstup.ReadLine()
            Loop
            lngPoradiRadku = lngMaxPocet

            strVstup.Close()

            If lngPoradiRadku < 1000 Then
                strZprava = "Samples from file: " + CStr(lngPoradiRadku) + vbCrLf + "Samples for full period: " + CStr(1000UI) + vbCrLf + "Missing samples: " + CStr(1000 - lngMaxPocet) + vbCrLf + vbCrLf
                If MessageBox.Show(strZprava, My.MySettings.Default.cnstApplicationName, MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.Yes Then
                    For i = 0 To 999
                        arrSignalUserFunction_File(i) = 0
                    Next
                End If

                strVstup = New StreamReader(strDataFile, True)

                lngMaxPocet = 0
                ' uintSearch is the number of missing samples and bounds the window of odd indices
                ' that read a line in the lower branch.
                uintSearch = 1000 - lngPoradiRadku
                Try
                For i = 0 To 999
                    ' The division is floating point. When the ratio is 2 or more, a line is read
                    ' wherever i times the line count passes a multiple of 1000 and is repeated.
                    ' For example, 250 lines gives a ratio of 4, so line k fills indices 4k to
                    ' 4k+3.
                    If 1000 / lngPoradiRadku >= 2 Then
                        ' Index 0 always reads. For 300 lines, reads happen at indices 0, 4, 7, 10
                        ' and so on, wherever i times 300 passes a multiple of 1000, which gives
                        ' 300 reads in all.
                        If (i * lngPoradiRadku) Mod 1000 < lngPoradiRadku Or i = 0 Then
                            lngMaxPocet = lngMaxPocet + 1
                            strRadek = strVstup.ReadLine()
                            arrSignalUserFunction_File(i) = CLng(strRadek)
                        Else
                            ' Indices between reads copy the previous sample; i is never 0 here
                            ' because index 0 always reads.
                            arrSignalUserFunction_File(i) = arrSignalUserFunction_File(i - 1)
                        End If
                    Else
                        ' For 501 to 999 lines, every even index reads a line, 500 in all. Odd
                        ' indices strictly between uintSearch and 1000 minus uintSearch read more
                        ' lines, and the other odd indices repeat their left neighbour. For 800
                        ' lines, uintSearch is 200, and odd indices 201 to 799 read 300 more
                        ' lines, 800 in total.
                        If (i Mod 2) = 0 Then
                            lngMaxPocet = lngMaxPocet + 1
                            strRadek = strVstup.ReadLine()
                            arrSignalUserFunction_File(i) = CLng(strRadek)
                        Else
                            If 1000 / lngPoradiRadku < 2 Then
                                If i > uintSearch And i < (1000US - uintSearch) Then
                                    lngMaxPocet = lngMaxPocet + 1
                                    strRadek = strVstup.ReadLine()

                                    arrSignalUserFunction_File(i) = CLng(strRadek)
                                Else
                                    arrSignalUserFunction_File(i) = arrSignalUserFunction_File(i - 1)
                                End If
                            Else
                                arrSignalUserFunction_File(i) = arrSignalUserFunction_File(i - 1)
                            End If
                        End If
                    End If
                Next
                Finally
                strVstup.Close()
                End Try
            End If
        End If

        ' The count is the number of lines read while stretching, or the full line count for a
        ' file of 1000 or more lines. Math.Abs turns the excess of a longer file into the
        ' Remaining figure, so a file of 1200 lines shows 200.
        strZprava = "Samples from file: " + CStr(lngMaxPocet) + vbCrLf + "Samples for full period: " + CStr(1000UI) + vbCrLf + "Remaining samples: " + CStr(Math.Abs(1000 - lngMaxPocet)) + vbCrLf + vbCrLf
        If MessageBox.Show(strZprava, My.MySettings.Default.cnstApplicationName, MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.Yes Then
            For i = 0 To 999
                arrSignalUserFunction_File(i) = 0
            Next
        ElseIf strDataFile <> "" Then
            ' On No, with a file chosen, the first 1000 lines are read again one per index and
            ' replace what the stretching loop wrote; lines after the 1000th are ignored.
            strVstup = New StreamReader(strDataFile, True)

            lngMaxPocet = 0
            Try
            For i = 0 To 999
                lngMaxPocet = lngMaxPocet + 1
                strRadek = strVstup.ReadLine()
                arrSignalUserFunction_File(i) = CLng(strRadek)
            Next
            Finally
            strVstup.Close()
            End Try
        End If

        If strLanguage = "EN" Then Call prLogging(fnDT() + " - user function - data file ... " + strDataFile)
        If strLanguage = "CZ" Then Call prLogging(fnDT() + " - uzivatelska funkce - datovy soubor ... " + strDataFile)
    End Sub

    Public Sub prHardware_UserFunction_Normalize()
    End Sub

    Public Sub prHardware_UserFunction()
    End Sub

    ''' <summary>
    ''' Applies the default function through prHardware_DefaultFunction, then reads it back and
    ''' refreshes the hardware information, in that order.
    ''' </summary>
    Public Sub prDefaultFunction_Reset()

        prHardware_DefaultFunction()
        prHardware_DefaultFunction_Read()
        prHardware_Information()

    End Sub

    ''' <summary>
    ''' Factory reset (FR), then the default function and the calibration are read back.
    ''' </summary>
    Public Sub prHardware_FactoryReset()

        prSendData(cnstHardwareCommand_FactoryReset)
        prHardware_DefaultFunction_Read()
        prHardware_Calibration_Read()
        prHardware_Information()

    End Sub

    ''' <summary>
    ''' The dialog opens in the Firmware subfolder of the download folder when that folder exists,
    ''' otherwise in the application's Configuration folder. Any exception is reported through
    ''' prError_Information and prError_Message, with the message and stack trace.
    ''' </summary>
    Public Sub prFirmware_FileOpen()
        Try

            prWindowsOS_DownloadFolder()

            If Directory.Exists(strDownload_Folder + "\Firmware") Then
                frmMain.dlgOpenFile.InitialDirectory = strDownload_Folder + "\Firmware"
            Else
                frmMain.dlgOpenFile.InitialDirectory = cnstApplicationPath + "\Configuration"
            End If
            frmMain.dlgOpenFile.Filter = My.MySettings.Default.cnstApplication_FileNameFilter_Firmware
            frmMain.dlgOpenFile.FileName = ""
            frmMain.dlgOpenFile.ShowDialog()
            ' Cancelling stores an empty name here, which replaces any earlier
            ' strDownload_FileName.
            strDownload_FileName = frmMain.dlgOpenFile.FileName
            If strDownload_FileName <> "" Then
                ' The full path is split into the shared folder and the bare file name, and the
                ' manual-selection flag is set, before prHardware_Firmware is called without
                ' arguments.
                strDownload_Folder = Path.GetDirectoryName(frmMain.dlgOpenFile.FileName)
                strDownload_FileName = Path.GetFileName(frmMain.dlgOpenFile.FileName)
                blnFirmwareFileManualSelection = True
                prHardware_Firmware()
            End If
        Catch ex As Exception
            Call prError_Information()
            Call prError_Message("modProcFunc - prFirmware_FileOpen", ex.Message + ex.StackTrace)
        End Try
    End Sub

End Module
