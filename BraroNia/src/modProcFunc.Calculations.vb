' Converts vibration amplitudes and sensor voltages between units and measures, relates speed,
' pulse frequency and tooth count, and handles two configuration events. prVibrationCalculator
' reads the calculator controls and reduces the input to a peak value and a frequency in Hz. It
' then calls calculateValueOutput_VibrationCalculator once per output quantity and writes RMS,
' peak and peak-to-peak labels. calculateValueVoltage and calculateValueOutput are index-coded
' numeric conversions, and calculateFrequency, calculateSpeed and calculateTeeth clamp their
' results to maxima held in My.Settings. Every routine catches exceptions, reports them through
' prError_Information then prError_Message, and returns whatever it had computed so far (zero if
' nothing was assigned).
Partial Module modProcFunc

    ''' <summary>
    ''' Takes no arguments: every input comes from the calculator's combo boxes and numeric fields,
    ''' and every result goes into its labels, so it can be called again whenever any input changes.
    ''' </summary>
    Public Sub prVibrationCalculator()
        Try
            ' Combo box indices go into UInt16, so an unselected box (index -1) fails this
            ' conversion when overflow checking is on, and the Catch below handles it.
            Dim tUnit, tType, tSpeed, tValue As UInt16
            Dim tValueInput, tValueSpeed As Single
            tUnit = cboxVibrationCalculator_Input_Unit.SelectedIndex
            tType = cboxVibrationCalculator_Input_Type.SelectedIndex
            tSpeed = cboxVibrationCalculator_Input_Speed.SelectedIndex
            tValue = cboxVibrationCalculator_Input_Value.SelectedIndex
            tValueInput = CSng(numVibrationCalculator_Input_Value.Value)
            tValueSpeed = CSng(numVibrationCalculator_Input_ValueSpeed.Value)
            ' Labels are reset before any arithmetic, so if a later step throws, the placeholders
            ' are shown instead of results from an earlier run.
            lblVibrationCalculator_Value_Speed_RPM.Text = "" ' Clear RPM
            lblVibrationCalculator_Value_Speed_Frequency.Text = "" 'Clear Frequency
            lblVibrationCalculator_Value_Metric_Displacement_RMS.Text = "-" 'Unit micrometer
            lblVibrationCalculator_Value_Metric_Displacement_OP.Text = "-" 'Unit micrometer
            lblVibrationCalculator_Value_Metric_Displacement_PP.Text = "-" 'Unit micrometer
            lblVibrationCalculator_Value_Metric_Velocity_RMS.Text = "-" 'Unit mm/s
            lblVibrationCalculator_Value_Metric_Velocity_OP.Text = "-" 'Unit mm/s
            lblVibrationCalculator_Value_Metric_Velocity_PP.Text = "-" 'Unit mm/s
            lblVibrationCalculator_Value_Metric_Acceleration_RMS.Text = "-" 'Unit m/s2
            lblVibrationCalculator_Value_Metric_Acceleration_OP.Text = "-" 'Unit m/s2
            lblVibrationCalculator_Value_Metric_Acceleration_PP.Text = "-" 'Unit m/s2
            lblVibrationCalculator_Value_Metric_Acceleration_G_RMS.Text = "-" 'Unit G
            lblVibrationCalculator_Value_Metric_Acceleration_G_OP.Text = "-" 'Unit G
            lblVibrationCalculator_Value_Metric_Acceleration_G_PP.Text = "-" 'Unit G
            lblVibrationCalculator_Value_Imperial_Displacement_RMS.Text = "-" 'Unit mil
            lblVibrationCalculator_Value_Imperial_Displacement_OP.Text = "-" 'Unit mil
            lblVibrationCalculator_Value_Imperial_Displacement_PP.Text = "-" 'Unit mil
            lblVibrationCalculator_Value_Imperial_Velocity_RMS.Text = "-" 'Unit in/s
            lblVibrationCalculator_Value_Imperial_Velocity_OP.Text = "-" 'Unit in/s
            lblVibrationCalculator_Value_Imperial_Velocity_PP.Text = "-" 'Unit in/s
            lblVibrationCalculator_Value_Imperial_Acceleration_RMS.Text = "-" 'Unit mil/s2
            lblVibrationCalculator_Value_Imperial_Acceleration_OP.Text = "-" 'Unit mil/s2
            lblVibrationCalculator_Value_Imperial_Acceleration_PP.Text = "-" 'Unit mil/s2
            lblVibrationCalculator_Value_Imperial_Acceleration_G_RMS.Text = "-" 'Unit G
            lblVibrationCalculator_Value_Imperial_Acceleration_G_OP.Text = "-" 'Unit G
            lblVibrationCalculator_Value_Imperial_Acceleration_G_PP.Text = "-" 'Unit G

            ' All intermediate results are peak (zero-to-peak) values; any that no branch assigns
            ' stay at the Single default of 0.
            Dim vHz, vValuePeak, vDisplacement_PK_Metric, vVelocity_PK_Metric, vAcceleration_PK_Metric, vAcceleration_PK_Metric_G, vDisplacement_PK_Imperial, vVelocity_PK_Imperial, vAcceleration_PK_Imperial, vAcceleration_PK_Imperial_G As Single
            '-----
            'Get Frequency 
            Select Case tSpeed
                ' RPM is divided by 60, so 1500 RPM gives 25 Hz; any other speed index leaves vHz
                ' at 0.
                Case 0 ' RPM
                    vHz = tValueSpeed / 60
                Case 1 ' Hz
                    vHz = tValueSpeed
            End Select
            ' Both labels are derived back from vHz, so 25 Hz entered directly is shown as 1500
            ' RPM and 25 Hz, rounded to three decimals.
            lblVibrationCalculator_Value_Speed_RPM.Text = Math.Round(vHz * 60, 3)
            lblVibrationCalculator_Value_Speed_Frequency.Text = Math.Round(vHz, 3)
            '-----
            'Convert Peak Value
            Select Case tValue 'Input Value Type
                ' Every measure is normalised to peak: 7.07 RMS times 1.414 gives about 9.997, and
                ' 20 peak-to-peak divided by 2 gives 10.
                Case 0 ' RMS
                    vValuePeak = tValueInput * 1.414F
                Case 1 ' Peak
                    vValuePeak = tValueInput
                Case 2 ' Peak to Peak
                    vValuePeak = tValueInput / 2
            End Select
            ' Imperial displacement and velocity are multiplied by 25.4 so that everything below
            ' works in micrometres and mm/s, e.g. 0.5 in/s peak becomes 12.7 mm/s; an acceleration
            ' input (tType 2) is kept as entered.
            Select Case tUnit 'Input Value Unit
                Case 0 ' Metric
                    vValuePeak = vValuePeak
                Case 1 ' Imperial
                    If tType <> 2 Then 'Acceleration Unit is g or m/s2
                        vValuePeak = vValuePeak * 25.4F
                    End If
            End Select
            '-----
            Select Case tType ' 0 Displacement, 1 Velocity, 2 Acceleration
                Case 0 ' Dsiplacement
                    ' Worked example with 100 µm peak at 25 Hz (omega about 157.08): velocity is
                    ' 15.708 mm/s, and acceleration is about 0.2516 g, which the next line
                    ' multiplies by 9.80665 to give about 2.467 m/s².
                    vDisplacement_PK_Metric = calculateValueOutput_VibrationCalculator(vValuePeak, vHz, tUnit, 0, 0) 'from metric, output = displacement
                    vVelocity_PK_Metric = calculateValueOutput_VibrationCalculator(vValuePeak, vHz, tUnit, 0, 1) 'from metric, output = velocity
                    vAcceleration_PK_Metric = calculateValueOutput_VibrationCalculator(vValuePeak, vHz, tUnit, 0, 2) * 9.80665F 'Convert from g to m/s2
                    vAcceleration_PK_Metric_G = calculateValueOutput_VibrationCalculator(vValuePeak, vHz, tUnit, 0, 2) 'from metric, output = acceleration

                    ' The helper is linear in amplitude, so dividing its input by 25.4 divides its
                    ' result by 25.4: 100 µm gives about 3.937 and 15.708 mm/s gives about 0.618.
                    vDisplacement_PK_Imperial = calculateValueOutput_VibrationCalculator(vValuePeak / 25.4F, vHz, tUnit, 0, 0) 'from imperial, output = displacement
                    vVelocity_PK_Imperial = calculateValueOutput_VibrationCalculator(vValuePeak / 25.4F, vHz, tUnit, 0, 1) 'from imperial, output = velocity
                    ' Here the g result of the scaled input times 9.80665 gives about 2.467 / 25.4
                    ' = 0.0971 for the 25 Hz example, and the output block multiplies that by
                    ' 1000.
                    vAcceleration_PK_Imperial = calculateValueOutput_VibrationCalculator(vValuePeak / 25.4F, vHz, tUnit, 0, 2) * 9.80665F 'Convert from g to m/s2
                    ' The G values use the unscaled peak, so the metric and imperial G labels show
                    ' the same numbers.
                    vAcceleration_PK_Imperial_G = calculateValueOutput_VibrationCalculator(vValuePeak, vHz, tUnit, 0, 2) 'output = acceleration in g
                ' With 10 mm/s peak at 25 Hz, displacement is 10 / 157.08 × 1000 ≈ 63.66 µm and
                ' acceleration is 10 × 157.08 / 1000 / 9.80665 ≈ 0.1602 g.
                Case 1 ' Velocity
                    vDisplacement_PK_Metric = calculateValueOutput_VibrationCalculator(vValuePeak, vHz, tUnit, 1, 0) 'from metric, output = displacement
                    vVelocity_PK_Metric = calculateValueOutput_VibrationCalculator(vValuePeak, vHz, tUnit, 1, 1) 'from metric, output = velocity
                    vAcceleration_PK_Metric = calculateValueOutput_VibrationCalculator(vValuePeak, vHz, tUnit, 1, 2) * 9.80665F 'Convert from g to m/s2
                    vAcceleration_PK_Metric_G = calculateValueOutput_VibrationCalculator(vValuePeak, vHz, tUnit, 1, 2) 'from metric, output = acceleration

                    vDisplacement_PK_Imperial = calculateValueOutput_VibrationCalculator(vValuePeak / 25.4F, vHz, tUnit, 1, 0) 'from imperial, output = displacement
                    vVelocity_PK_Imperial = calculateValueOutput_VibrationCalculator(vValuePeak / 25.4F, vHz, tUnit, 1, 1) 'from imperial, output = velocity
                    vAcceleration_PK_Imperial = calculateValueOutput_VibrationCalculator(vValuePeak / 25.4F, vHz, tUnit, 1, 2) * 9.80665F 'Convert from g to m/s2
                    vAcceleration_PK_Imperial_G = calculateValueOutput_VibrationCalculator(vValuePeak, vHz, tUnit, 1, 2) 'output = acceleration in g
                ' The helper treats an acceleration input as g, so 1 g at 25 Hz gives about 397.4
                ' µm displacement and about 62.43 mm/s velocity, and the acceleration outputs are
                ' 1 g and 9.80665 m/s².
                Case 2 'Acceleration
                    vDisplacement_PK_Metric = calculateValueOutput_VibrationCalculator(vValuePeak, vHz, tUnit, 2, 0) 'from metric, output = displacement
                    vVelocity_PK_Metric = calculateValueOutput_VibrationCalculator(vValuePeak, vHz, tUnit, 2, 1) 'from metric, output = velocity
                    vAcceleration_PK_Metric = calculateValueOutput_VibrationCalculator(vValuePeak, vHz, tUnit, 2, 2) * 9.80665F 'Convert from g to m/s2
                    vAcceleration_PK_Metric_G = calculateValueOutput_VibrationCalculator(vValuePeak, vHz, tUnit, 2, 2) 'from metric, output = acceleration

                    vDisplacement_PK_Imperial = calculateValueOutput_VibrationCalculator(vValuePeak / 25.4F, vHz, tUnit, 2, 0) 'from imperial, output = displacement
                    vVelocity_PK_Imperial = calculateValueOutput_VibrationCalculator(vValuePeak / 25.4F, vHz, tUnit, 2, 1) 'from imperial, output = velocity
                    vAcceleration_PK_Imperial = calculateValueOutput_VibrationCalculator(vValuePeak / 25.4F, vHz, tUnit, 2, 2) * 9.80665F 'Convert from g to m/s2
                    vAcceleration_PK_Imperial_G = calculateValueOutput_VibrationCalculator(vValuePeak, vHz, tUnit, 2, 2) 'output = acceleration in g
            End Select
            '-----
            lblVibrationCalculator_Value_Metric_Displacement_RMS.Text = Math.Round(vDisplacement_PK_Metric * 0.707F, 3) 'Unit micrometer
            lblVibrationCalculator_Value_Metric_Displacement_OP.Text = Math.Round(vDisplacement_PK_Metric, 3) 'Unit micrometer
            lblVibrationCalculator_Value_Metric_Displacement_PP.Text = Math.Round(vDisplacement_PK_Metric * 2, 3) 'Unit micrometer
            lblVibrationCalculator_Value_Metric_Velocity_RMS.Text = Math.Round(vVelocity_PK_Metric * 0.707F, 3) 'Unit mm/s
            lblVibrationCalculator_Value_Metric_Velocity_OP.Text = Math.Round(vVelocity_PK_Metric, 3) 'Unit mm/s
            lblVibrationCalculator_Value_Metric_Velocity_PP.Text = Math.Round(vVelocity_PK_Metric * 2, 3) 'Unit mm/s
            lblVibrationCalculator_Value_Metric_Acceleration_RMS.Text = Math.Round(vAcceleration_PK_Metric * 0.707F, 3) 'Unit m/s2
            lblVibrationCalculator_Value_Metric_Acceleration_OP.Text = Math.Round(vAcceleration_PK_Metric, 3) 'Unit m/s2
            lblVibrationCalculator_Value_Metric_Acceleration_PP.Text = Math.Round(vAcceleration_PK_Metric * 2, 3) 'Unit m/s2
            lblVibrationCalculator_Value_Metric_Acceleration_G_RMS.Text = Math.Round(vAcceleration_PK_Metric_G * 0.707F, 3) 'Unit G
            lblVibrationCalculator_Value_Metric_Acceleration_G_OP.Text = Math.Round(vAcceleration_PK_Metric_G, 3) 'Unit G
            lblVibrationCalculator_Value_Metric_Acceleration_G_PP.Text = Math.Round(vAcceleration_PK_Metric_G * 2, 3) 'Unit G

            lblVibrationCalculator_Value_Imperial_Displacement_RMS.Text = Math.Round(vDisplacement_PK_Imperial * 0.707F, 3)  'Unit mil
            lblVibrationCalculator_Value_Imperial_Displacement_OP.Text = Math.Round(vDisplacement_PK_Imperial, 3)  'Unit mil
            lblVibrationCalculator_Value_Imperial_Displacement_PP.Text = Math.Round(vDisplacement_PK_Imperial * 2, 3)  'Unit mil
            lblVibrationCalculator_Value_Imperial_Velocity_RMS.Text = Math.Round(vVelocity_PK_Imperial * 0.707F, 3)  'Unit in/s
            lblVibrationCalculator_Value_Imperial_Velocity_OP.Text = Math.Round(vVelocity_PK_Imperial, 3)  'Unit in/s
            lblVibrationCalculator_Value_Imperial_Velocity_PP.Text = Math.Round(vVelocity_PK_Imperial * 2, 3)  'Unit in/s
            ' The imperial acceleration values are scaled by 1000 before the RMS, peak and
            ' peak-to-peak factors, e.g. 0.0971 becomes 97.1 peak and about 68.7 RMS.
            lblVibrationCalculator_Value_Imperial_Acceleration_RMS.Text = Math.Round(vAcceleration_PK_Imperial * 1000 * 0.707F, 3)  'Unit mil/s2
            lblVibrationCalculator_Value_Imperial_Acceleration_OP.Text = Math.Round(vAcceleration_PK_Imperial * 1000, 3)  'Unit mil/s2
            lblVibrationCalculator_Value_Imperial_Acceleration_PP.Text = Math.Round(vAcceleration_PK_Imperial * 1000 * 2, 3)  'Unit mil/s2
            lblVibrationCalculator_Value_Imperial_Acceleration_G_RMS.Text = Math.Round(vAcceleration_PK_Imperial_G * 0.707F, 3)  'Unit G
            lblVibrationCalculator_Value_Imperial_Acceleration_G_OP.Text = Math.Round(vAcceleration_PK_Imperial_G, 3)  'Unit G
            lblVibrationCalculator_Value_Imperial_Acceleration_G_PP.Text = Math.Round(vAcceleration_PK_Imperial_G * 2, 3)  'Unit G
        Catch ex As Exception
            ' On failure, the labels keep whatever was written before the exception, either the
            ' placeholders or values already computed.
            Call prError_Information()
            Call prError_Message("modProcFunc - prVibrationCalculator", ex.Message & ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' A single handler for several controls: the Name read off the late-bound sender decides which
    ''' folder opens. That read happens before the Try, so a sender without a Name is not caught
    ''' here.
    ''' </summary>
    Public Sub prConfiguration_FolderOpen(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim tSender As String = sender.Name.ToString()
        Try
            ' The name must contain both "Configuration" and "Folder". Then its ending picks the
            ' label whose text is the path, and the two endings are tested separately.
            If tSender.Contains("Configuration") And tSender.Contains("Folder") Then
                If tSender.EndsWith("Configuration") Then
                    ' The path is wrapped in double quotes so that explorer.exe receives a folder
                    ' containing spaces as one argument.
                    Process.Start("explorer.exe", """" & lblConfiguration_FolderConfiguration_Value.Text & """")
                End If
                If tSender.EndsWith("Log") Then
                    Process.Start("explorer.exe", """" & lblConfiguration_FolderLog_Value.Text & """")
                End If
            End If
        Catch ex As Exception
            Call prError_Information()
            Call prError_Message("modProcFunc - prConfiguration_FolderOpen", ex.Message & ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' Serves both buttons and check boxes, which it tells apart by the runtime type name of the
    ''' sender. The control Name must contain "Configuration" and "Default", and its ending picks
    ''' the Configuration or Sensor setting.
    ''' </summary>
    Public Sub prConfiguration_FileDefault(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim tSender As String = sender.Name.ToString()
        Dim tType As String = sender.GetType.ToString()
        Dim tFileName As String = "" ' Return Value
        Try
            If tSender.Contains("Configuration") And tSender.Contains("Default") Then
                If tType.Contains("Button") Then
                    ' FileName is cleared before the dialog opens, so a cancelled dialog leaves
                    ' tFileName empty and nothing below is saved or logged.
                    With frmMain.dlgOpenFile
                        .InitialDirectory = cnstApplicationPath & "\Configuration"
                        .Filter = My.Settings.cnstApplication_FileNameFilter_Setting
                        .FileName = ""
                        .ShowDialog()
                        tFileName = .FileName
                    End With
                    'Save Default Filename
                    If tFileName <> "" Then
                        ' The load is logged with a timestamp from fnDT before the setting and
                        ' label are updated.
                        Call prLogging(fnDT() & My.Resources.resLanguageResource.LogFile_menu_Setting_Load)
                        If tSender.EndsWith("Configuration") Then
                            My.Settings.cnstApplication_FileName_Configuration = tFileName
                            lblConfiguration_DefaultFileConfiguration_Value.Text = tFileName
                        End If
                        If tSender.EndsWith("Sensor") Then
                            My.Settings.cnstApplication_FileName_Sensor = tFileName
                            lblConfiguration_DefaultFileSensor_Value.Text = tFileName
                        End If
                    End If
                End If
                If tType.Contains("CheckBox") Then
                    ' CSByte(True) is -1 in Visual Basic, so Math.Abs stores 1 for checked and 0
                    ' for unchecked.
                    If tSender.EndsWith("Configuration") Then My.Settings.cnstApplication_Default_Configuration = Math.Abs(CSByte(chkboxConfiguration_DefaultFileConfiguration.Checked))
                    If tSender.EndsWith("Sensor") Then My.Settings.cnstApplication_Default_Sensor = Math.Abs(CSByte(chkboxConfiguration_DefaultFileSensor.Checked))
                End If
            End If
        Catch ex As Exception
            Call prError_Information()
            Call prError_Message("modProcFunc - prConfiguration_FileDefault", ex.Message & ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' vInUnit picks a group and vOutUnit a conversion within it, and each formula scales the
    ''' product vInput × vOutput. Velocity and acceleration cases also multiply by omega = 2πf, and
    ''' codes with no matching case return 0. The Imperial factor is applied only when vUnit is
    ''' exactly "Imperial".
    ''' </summary>
    Public Function calculateValueVoltage(ByVal vUnit As String, ByVal vInput As Single, ByVal vOutput As Single, ByVal vHz As Single, ByVal vInUnit As UInt16, ByVal vOutUnit As UInt16) As Single
        Dim vReturn As Single
        Try
            Select Case vInUnit
                Case 0 ' in Peak
                    Select Case vOutUnit 'Convert to..
                        Case 0 ' => Peak to Peak Volt
                            vReturn = vInput * vOutput * 0.707F
                        Case 1 ' => Peak Volt
                            vReturn = vInput * vOutput
                        Case 2 ' => RMS Volt
                            vReturn = vInput * vOutput / 2
                    End Select
                Case 1 ' in Peak to Peak
                    Select Case vOutUnit 'Convert to..
                        Case 0 ' => Peak to Peak Volt
                            vReturn = vInput * vOutput / 0.707F
                        Case 1 ' => Peak Volt
                            vReturn = vInput * vOutput
                        Case 2 ' => RMS Volt
                            vReturn = vInput * vOutput / 2
                        Case 3 ' => Metric Velocity - mm/s
                            ' Example: vInput × vOutput = 500 at 25 Hz gives 500 × 157.08 / 1000 =
                            ' 78.54, and with "Imperial" 78.54 × 25.4 ≈ 1994.9.
                            vReturn = vInput * vOutput * (CSng(2 * Math.PI) * vHz) / 1000
                            If vUnit = "Imperial" Then
                                vReturn = vReturn * 25.4F
                            End If
                        Case 4 ' => Metric Velocity - mm/s RMS Value
                            vReturn = vInput * vOutput * (CSng(2 * Math.PI) * vHz) / 1000 / 2
                            If vUnit = "Imperial" Then
                                vReturn = vReturn * 25.4F
                            End If
                    End Select
                Case 2 ' in RMS
                    Select Case vOutUnit 'Convert to..
                        Case 0 ' => Peak to Peak Volt
                            vReturn = vInput * vOutput / 0.707F
                        Case 1 ' => Peak Volt
                            vReturn = vInput * vOutput
                        Case 2 ' => RMS Volt
                            vReturn = vInput * vOutput / 2
                        Case 3 ' => Metric Acceleration - m/s2
                            vReturn = vInput * vOutput * (CSng(2 * Math.PI) * vHz) / 1000 / 9.80665F / 0.707F
                            If vUnit = "Imperial" Then
                                vReturn = vReturn * 25.4F
                            End If
                        Case 4 ' => Metric Acceleration - m/s2 RMS Value
                            vReturn = vInput * vOutput * (CSng(2 * Math.PI) * vHz) / 1000 / 9.80665F
                            If vUnit = "Imperial" Then
                                vReturn = vReturn * 25.4F
                            End If
                        Case 5 ' => Metric Acceleration - m/s2 PP Value
                            vReturn = vInput * vOutput * (CSng(2 * Math.PI) * vHz) / 1000 / 9.80665F / 2
                            If vUnit = "Imperial" Then
                                vReturn = vReturn * 25.4F
                            End If
                        Case 6 ' => Metric Acceleration in g
                            ' omega appears squared here, so the Imperial factor is squared too: a
                            ' product of 100 at 25 Hz gives 100 × 24674 / 1e6 / 9.80665 ≈ 0.2516.
                            vReturn = vInput * vOutput * (CSng(2 * Math.PI) * vHz) * (CSng(2 * Math.PI) * vHz) / 1000 / 9.80665F / 1000
                            If vUnit = "Imperial" Then
                                vReturn = vReturn * 25.4F * 25.4F
                            End If
                        Case 7 ' => Metric Acceleration in g RMS Value
                            vReturn = vInput * vOutput * (CSng(2 * Math.PI) * vHz) * (CSng(2 * Math.PI) * vHz) / 1000 / 9.80665F / 1000 / 2
                            If vUnit = "Imperial" Then
                                vReturn = vReturn * 25.4F * 25.4F
                            End If
                    End Select
            End Select
        Catch ex As Exception
            Call prError_Information()
            Call prError_Message("modProcFunc - calculateValueVoltage", ex.Message & ex.StackTrace)
        End Try
        Return vReturn
    End Function
    ''' <summary>
    ''' Mirrors calculateValueVoltage case by case: it divides vAmplitude by vInput and applies the
    ''' reciprocal constants. So 78.54 with vInput 100 at 25 Hz under code 1/3 gives back 5, and
    ''' Imperial divides by 25.4 where the other multiplies. The arithmetic is Single, so vInput or
    ''' vHz of 0 gives Infinity or NaN rather than an exception.
    ''' </summary>
    Public Function calculateValueOutput(ByVal vUnit As String, ByVal vInput As Single, ByVal vAmplitude As Single, ByVal vHz As Single, ByVal vInUnit As UInt16, ByVal vOutUnit As UInt16) As Single
        Dim vReturn As Single
        Try
            Select Case vInUnit
                Case 0
                    Select Case vOutUnit 'Convert to..
                        Case 0
                            ' Code 0 divides by 0.707 where calculateValueVoltage code 0/0
                            ' multiplies by it, and code 2 multiplies by 2 where that one halves.
                            vReturn = vAmplitude / vInput / 0.707F
                        Case 1
                            vReturn = vAmplitude / vInput
                        Case 2
                            vReturn = vAmplitude / vInput * 2
                    End Select
                Case 1
                    Select Case vOutUnit 'Convert to..
                        Case 0
                            vReturn = vAmplitude / vInput * 0.707F
                        Case 1
                            vReturn = vAmplitude / vInput
                        Case 2
                            vReturn = vAmplitude / vInput * 2
                        Case 3 ' => Metric Velocity - mm/s
                            vReturn = vAmplitude * 1000 / (vInput * (CSng(2 * Math.PI) * vHz))
                            If vUnit = "Imperial" Then
                                vReturn = vReturn / 25.4F
                            End If
                        Case 4 ' => Metric Velocity - mm/s RMS Value
                            vReturn = vAmplitude * 1000 / (vInput * (CSng(2 * Math.PI) * vHz)) * 2
                            If vUnit = "Imperial" Then
                                vReturn = vReturn / 25.4F
                            End If
                    End Select
                Case 2
                    Select Case vOutUnit 'Convert to..
                        Case 0
                            vReturn = vAmplitude / vInput * 0.707F
                        Case 1
                            vReturn = vAmplitude / vInput
                        Case 2
                            vReturn = vAmplitude / vInput * 2
                        Case 3 ' => Metric Acceleration - m/s2
                            vReturn = vAmplitude / vInput / (CSng(2 * Math.PI) * vHz) * 1000 * 9.80665F * 0.707F
                            If vUnit = "Imperial" Then
                                vReturn = vReturn / 25.4F
                            End If
                        Case 4 ' => Metric Acceleration - m/s2 RMS Value
                            vReturn = vAmplitude / vInput / (CSng(2 * Math.PI) * vHz) * 1000 * 9.80665F
                            If vUnit = "Imperial" Then
                                vReturn = vReturn / 25.4F
                            End If
                        Case 5 ' => Metric Acceleration - m/s2 PP Value
                            vReturn = vAmplitude / vInput / (CSng(2 * Math.PI) * vHz) * 1000 * 9.80665F * 2
                            If vUnit = "Imperial" Then
                                vReturn = vReturn / 25.4F
                            End If
                        Case 6 ' => Metric Acceleration in g
                            ' omega is divided out twice, so Imperial also divides by 25.4 twice,
                            ' matching the squared factor in calculateValueVoltage cases 6 and 7.
                            vReturn = vAmplitude / vInput / (CSng(2 * Math.PI) * vHz) / (CSng(2 * Math.PI) * vHz) * 1000 * 9.80665F * 1000
                            If vUnit = "Imperial" Then
                                vReturn = vReturn / 25.4F / 25.4F
                            End If
                        Case 7 ' => Metric Acceleration in g RMS Value
                            vReturn = vAmplitude / vInput / (CSng(2 * Math.PI) * vHz) / (CSng(2 * Math.PI) * vHz) * 1000 * 9.80665F * 1000 * 2
                            If vUnit = "Imperial" Then
                                vReturn = vReturn / 25.4F / 25.4F
                            End If
                    End Select
            End Select
        Catch ex As Exception
            Call prError_Information()
            Call prError_Message("modProcFunc - calculateValueOutput", ex.Message & ex.StackTrace)
        End Try
        Return vReturn
    End Function
    ''' <summary>
    ''' Pulse frequency equals revolutions per second times teeth: 1500 RPM with 60 teeth gives 1500
    ''' Hz. Results above cnstSignalFrequency_Max are clamped to it.
    ''' </summary>
    Public Function calculateFrequency(ByVal vSpeed As UInt32, ByVal vTeeth As UInt16) As Single
        Dim vReturn As Single
        Try
            vReturn = (vSpeed / 60) * vTeeth
            If vReturn > My.Settings.cnstSignalFrequency_Max Then
                vReturn = My.Settings.cnstSignalFrequency_Max
            End If
        Catch ex As Exception
            Call prError_Information()
            Call prError_Message("modProcFunc - calculateFrequency", ex.Message & ex.StackTrace)
        End Try
        Return vReturn
    End Function

    ''' <summary>
    ''' Inverts calculateFrequency: 1500 Hz with 60 teeth gives 1500 RPM. The Single quotient is
    ''' rounded when stored in UInt32, so 100 Hz with 7 teeth (857.14) becomes 857. Zero teeth gives
    ''' Infinity, and that conversion fails and is caught, so the function returns 0.
    ''' </summary>
    Public Function calculateSpeed(ByVal vFrequency As Single, ByVal vTeeth As UInt16) As UInt32
        Dim vReturn As UInt32
        Try
            vReturn = (vFrequency * 60) / vTeeth
            ' The clamp runs after rounding, so any value above cnstSpeedSpeed_Max comes back as
            ' exactly that maximum.
            If vReturn > My.Settings.cnstSpeedSpeed_Max Then
                vReturn = My.Settings.cnstSpeedSpeed_Max
            End If
        Catch ex As Exception
            Call prError_Information()
            Call prError_Message("modProcFunc - calculateSpeed", ex.Message & ex.StackTrace)
        End Try
        Return vReturn
    End Function

    ''' <summary>
    ''' Teeth equals pulses per minute divided by RPM: 1500 Hz at 1500 RPM gives 60. A quotient that
    ''' is not whole is rounded into UInt16, and a zero speed or a result beyond the UInt16 range
    ''' fails conversion and returns 0 through the Catch.
    ''' </summary>
    Public Function calculateTeeth(ByVal vFrequency As Single, ByVal vSpeed As UInt32) As UInt16
        Dim vReturn As UInt16
        Try
            vReturn = (vFrequency * 60) / vSpeed
            If vReturn > My.Settings.cnstSpeedTeeth_Max Then
                vReturn = My.Settings.cnstSpeedTeeth_Max
            End If
        Catch ex As Exception
            Call prError_Information()
            Call prError_Message("modProcFunc - calculateTeeth", ex.Message & ex.StackTrace)
        End Try
        Return vReturn
    End Function

    ''' <summary>
    ''' Input and output codes are 0 displacement in µm, 1 velocity in mm/s and 2 acceleration in g.
    ''' Moving up a measure multiplies by omega = 2πf and moving down divides by it, with the powers
    ''' of ten and 9.80665 converting units. The result is linear in vAmplitude, and vHz of 0 gives
    ''' Infinity or NaN without an exception.
    ''' </summary>
    Public Function calculateValueOutput_VibrationCalculator(ByVal vAmplitude As Single, vHz As Single, ByVal vUnit As UInt16, ByVal vInput As UInt16, ByVal vOutput As UInt16) As Single
        Dim vReturn As Single
        Try
            Select Case vInput
                Case 0 ' Displacement in micro meter
                    Select Case vOutput
                        Case 0 ' - Displacement
                            vReturn = vAmplitude
                        Case 1 ' - Velocity
                            ' Dividing by 1000 turns µm × rad/s into mm/s: 100 µm at 25 Hz gives
                            ' 15.708 mm/s.
                            vReturn = vAmplitude * (CSng(2 * Math.PI) * vHz) / 1000
                        Case 2 ' - Acceleration
                            ' omega² turns displacement into acceleration, dividing by 1e6 turns
                            ' µm into m, and dividing by 9.80665 turns m/s² into g.
                            vReturn = vAmplitude * (CSng(2 * Math.PI) * vHz * (CSng(2 * Math.PI) * vHz)) / 1000000 / 9.80665F
                    End Select
                Case 1 ' Velocity in mm/s or m/s or mil/s
                    Select Case vOutput
                        Case 0 ' - Displacement
                            ' Dividing by omega integrates velocity to displacement, and ×1000
                            ' turns mm into µm: 10 mm/s at 25 Hz gives about 63.66 µm.
                            vReturn = vAmplitude / (CSng(2 * Math.PI) * vHz) * 1000
                        Case 1 ' - Velocity
                            vReturn = vAmplitude
                        Case 2 ' - Acceleration
                            vReturn = vAmplitude * (CSng(2 * Math.PI) * vHz) / 1000 / 9.80665F
                    End Select
                Case 2 ' Acceleration in m/s2 or g or mil/s2 or in/s2
                    Select Case vOutput
                        Case 0 ' - Displacement
                            ' g × 9.80665 gives m/s², dividing by omega² gives metres, and × 1e6
                            ' gives µm: 1 g at 25 Hz gives about 397.4 µm.
                            vReturn = vAmplitude / (CSng(2 * Math.PI) * vHz * (CSng(2 * Math.PI) * vHz)) * 1000 * 1000 * 9.80665F
                        Case 1 ' - Velocity
                            vReturn = vAmplitude / (CSng(2 * Math.PI) * vHz) * 1000 * 9.80665F
                        Case 2 ' - Acceleration
                            vReturn = vAmplitude
                    End Select
            End Select
        Catch ex As Exception
            Call prError_Information()
            Call prError_Message("modProcFunc - calculateValueOutput_VibrationCalculator", ex.Message & ex.StackTrace)
        End Try
        Return vReturn
    End Function
End Module
