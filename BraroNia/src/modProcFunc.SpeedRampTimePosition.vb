Partial Module modProcFunc
    ''' <summary>
    ''' Refreshes only the on-screen ramp: it rebuilds the curve for the current start, stop and
    ''' total time, updates the event label and the acceleration signal, and sends nothing to the
    ''' hardware.
    ''' </summary>
    Public Sub prSpeedMode_RampTime_Show()
        prSpeed_RampTime_Exponential_Clear()
        prSpeed_RampTime_Exponential_Calculate()
        prSpeed_RampTime_Exponential_Event()
        prShowSignal_Speed_Acceleration()
    End Sub
    Public Sub prSpeedMode_RampTime_Activation()
        prSpeed_RampTime_Exponential_Clear()
        prSpeed_RampTime_Exponential_Calculate()
        prSpeed_RampTime_Exponential_Event()
        prShowSignal_Speed_Acceleration()

        ' Does the same refresh, then sends two pairs of commands in a fixed order: "SR 0 0" with
        ' the start-speed frequency first, then, after prSleep(1000), the scaled hardware ramp
        ' time with flag 1 and the stop-speed frequency.
        prSendData("SR 0 " & 0UI)
        prSendData_Speed("SD", CUInt(calculateFrequency(genSpeedRampSpeedStart, CUShort(genSpeedTeeth)) * My.MySettings.Default.cnstSignalFrequency_Multiplier))

        prSleep(1000)
        prSendData("SR " & genHardwareRampTime * My.MySettings.Default.cnstHardwareRampTime_Multiplier & " " & 1UI)
        prSendData_Speed("SD", CUInt(calculateFrequency(genSpeedRampSpeedStop, CUShort(genSpeedTeeth)) * My.MySettings.Default.cnstSignalFrequency_Multiplier))

        ' The acceleration timer starts only after both command pairs have been sent.
        frmMain.tmrSpeedAcceleration.Enabled = True
    End Sub
    Public Sub prSpeed_RampTime_Exponential_Initialization()
        ' Builds 513 points with sAxisX from 0 to 1 in steps of 1/512. sSigma is a logistic curve
        ' centred at 0.5, so sAxisY rises along an S from about 0.0025 at x=0, through 0.5 at
        ' x=0.5, to about 0.9975 at x=1; it never quite reaches 0 or 1.
        For i As Integer = 0 To 512
            arrHardware_Speed_Exponential(i).sAxisX = i * 0.001953125
            arrHardware_Speed_Exponential(i).sSigma = 1 / (1 + Math.Exp(-(0.5 - arrHardware_Speed_Exponential(i).sAxisX) / 0.0832F))
            arrHardware_Speed_Exponential(i).sAxisY = 1 - arrHardware_Speed_Exponential(i).sSigma
            arrHardware_Speed_Exponential(i).sAxisX_Time = 0
            arrHardware_Speed_Exponential(i).sAxisY_Value = 0
        Next
    End Sub
    Public Sub prSpeed_RampTime_Exponential_Clear()
        ' Resets only the time and value columns and keeps the precomputed shape, so
        ' Initialization must have run once beforehand.
        For i As Integer = 0 To 512
            arrHardware_Speed_Exponential(i).sAxisX_Time = 0
            arrHardware_Speed_Exponential(i).sAxisY_Value = 0
        Next
    End Sub
    Public Sub prSpeed_RampTime_Exponential_Calculate()
        ' Both branches compute start + (stop - start) * (1 - sSigma). For example, start 100,
        ' stop 1100 and total 10 give time 5.0 and speed 600 at the midpoint. Equal speeds take
        ' the Else branch and give a flat line.
        If genSpeedRampSpeedStart < genSpeedRampSpeedStop Then
            For i As Integer = 0 To 512
                arrHardware_Speed_Exponential(i).sAxisX_Time = arrHardware_Speed_Exponential(i).sAxisX * (genSpeedRampTimeTotal - 0)
                arrHardware_Speed_Exponential(i).sAxisY_Value = genSpeedRampSpeedStart + ((genSpeedRampSpeedStop - genSpeedRampSpeedStart) * (1 - arrHardware_Speed_Exponential(i).sSigma))
            Next
        Else
            For i As Integer = 0 To 512
                arrHardware_Speed_Exponential(i).sAxisX_Time = arrHardware_Speed_Exponential(i).sAxisX * (genSpeedRampTimeTotal - 0)
                arrHardware_Speed_Exponential(i).sAxisY_Value = genSpeedRampSpeedStart - ((genSpeedRampSpeedStart - genSpeedRampSpeedStop) * (1 - arrHardware_Speed_Exponential(i).sSigma))
            Next
        End If
    End Sub
    Public Sub prSpeed_RampTime_Exponential_Event()
        Dim iEventIndex As Integer

        Dim vStart As Single = 0, vSpan As Single = 0
        Dim sStep As UShort = 0
        Dim sTimeStart As String = "", sTimeStop As String = ""

        lblModeSpeedValue_RampTimeEvent.Text = "---"

        ' For each point, walks forward through the points whose rounded time is less than that
        ' point's time + 1. sStep ends as the speed change to the last point inside that window,
        ' or to point 512. With total 10, points lie about 0.02 apart, so one window covers about
        ' 51 points.
        For i As Integer = 0 To 512
            vStart = Math.Round(arrHardware_Speed_Exponential(i).sAxisX_Time, 1)
            vSpan = arrHardware_Speed_Exponential(i).sAxisY_Value

            iEventIndex = i
            While (Math.Round(arrHardware_Speed_Exponential(iEventIndex).sAxisX_Time, 1) < vStart + 1)
                sStep = CUShort(Math.Abs(arrHardware_Speed_Exponential(iEventIndex).sAxisY_Value - vSpan))
                If iEventIndex = 512 Then
                    Exit While
                End If
                iEventIndex += 1
            End While

            ' When the change is larger than genSpeedRampAcceleration, the time of iEventIndex is
            ' recorded, which is the first point past the window. The first such time is kept as
            ' the start and the latest as the stop.
            If sStep > genSpeedRampAcceleration Then
                If sTimeStart = "" Then
                    sTimeStart = Math.Round(arrHardware_Speed_Exponential(iEventIndex).sAxisX_Time, 1)
                End If
                sTimeStop = Math.Round(arrHardware_Speed_Exponential(iEventIndex).sAxisX_Time, 1)
                iSpeed_RampTime_Exponential = 0
            End If
        Next
        ' If no window ever exceeds the limit, both strings stay empty and the label reads " - ".
        lblModeSpeedValue_RampTimeEvent.Text = sTimeStart & " - " & sTimeStop
    End Sub
    Public Sub prRampPosition_ValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim sControlName As String = sender.Name.ToString

        ' This suffix does not match the "_Up" or "_Down" names, so each branch handles only its
        ' own control.
        If sControlName.EndsWith("RampConfiguration_Position") Then
            iRampConfiguration.sStepPosition = CUShort(sender.Value)
            lblRampConfiguration_Position_Value.Text = CUInt(iRampConfiguration.sStepPosition) & " / " & CUInt(iRampConfiguration.sStepTotal)
            If blnRampAdvanced Then
                prRampConfiguration_Advanced_PrepareIndex()
            Else
                prRampConfiguration_Basic_PrepareIndex()
            End If
            prRampConfiguration_ShowData(iRampConfiguration_Step_MaxVisible)
        End If
        If sControlName.EndsWith("RampConfiguration_Position_Up") Then
            ' The arrow buttons only nudge the trackbar, clamped to its Minimum and Maximum.
            trackbarRampConfiguration_Position.Value = Math.Min(trackbarRampConfiguration_Position.Maximum, trackbarRampConfiguration_Position.Value + 1)
        End If
        If sControlName.EndsWith("RampConfiguration_Position_Down") Then
            trackbarRampConfiguration_Position.Value = Math.Max(trackbarRampConfiguration_Position.Minimum, trackbarRampConfiguration_Position.Value - 1)
        End If
    End Sub
    Public Sub prRampConfiguration_Prepare()
        numRampConfiguration_StepTotal.Value = iRampConfiguration.sStepTotal
        numRampConfiguration_TimeTotal.Value = iRampConfiguration.sTimeTotal
        numRampConfiguration_TimeStep.Value = iRampConfiguration.sTimeStep

        ' Maximum is set before Value so that a position up to the new step total is accepted.
        trackbarRampConfiguration_Position.Maximum = iRampConfiguration.sStepTotal
        trackbarRampConfiguration_Position.Value = iRampConfiguration.sStepPosition
        btnRampConfiguration_StepDelete.Enabled = True
        ' With exactly 3 steps, deletion is disabled, so this button cannot reduce the total below
        ' 3.
        If iRampConfiguration.sStepTotal = 3 Then
            btnRampConfiguration_StepDelete.Enabled = False
        End If
    End Sub
End Module
