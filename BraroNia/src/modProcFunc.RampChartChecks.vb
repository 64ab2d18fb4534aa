' Builds the ramp overview chart for the mode in txtHardwareMode and supplies small checks for
' version values, serial numbers and signed number text. prShowRamp first scans
' arrRampConfiguration (indexed from 1) for each quantity's lowest and highest value, then folds
' those into one range for the primary Y axis and one for the secondary Y axis. It then rebuilds
' four line series on chrtRampOverview and fills them from the same array. Only one branch runs
' per call, so the range variables can be shared between modes. The check functions are
' independent of the chart and of each other.
Imports System.Security.Cryptography
Imports WinSCP
Imports System.Data.SqlClient
Imports Ionic.Zip
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing.Drawing2D

Partial Module modProcFunc

#Region "Form-Control General"

    '<<-----Chart----->>
    Public Sub prShowRamp()
        ' Each quantity gets an Integer min/max pair that is never explicitly set before the scan,
        ' so every pair starts at 0. A min therefore stays at 0 or below and a max at 0 or above,
        ' which means 0 is always inside the plotted range.
        Dim iRampValue_Fmin, iRampValue_Fmax As Integer
        Dim iRampValue_Amin, iRampValue_Amax As Integer
        Dim iRampValue_Omin, iRampValue_Omax As Integer
        Dim iRampValue_Skmin, iRampValue_Skmax As Integer
        Dim iRampValue_Cmin, iRampValue_Cmax As Integer
        ' Only CURRENT mode fills the KA pair; SIGNAL uses the Sk pair for its key angle.
        Dim iRampValue_KAmin, iRampValue_KAmax As Integer

        ' Shared loop counter for both the range scan and the point-plotting loops below.
        Dim iSignal As Integer

        ' The mode string picks which fields of each step are scanned; a mode outside these four
        ' cases leaves every limit at 0.
        Select Case txtHardwareMode
            Case "SIGNAL"
                ' The scan covers steps 1 through the step-count control's value, converted to
                ' Integer, so a count of 0 skips the loop entirely.
                For iSignal = 1 To Convert.ToInt32(numRampConfiguration_StepTotal.Value)
                    ' Assigning to an Integer holds each limit as a whole number, whatever the
                    ' field's own type.
                    If arrRampConfiguration(iSignal).sSignalFrequency < iRampValue_Fmin Then iRampValue_Fmin = arrRampConfiguration(iSignal).sSignalFrequency
                    If arrRampConfiguration(iSignal).sSignalFrequency > iRampValue_Fmax Then iRampValue_Fmax = arrRampConfiguration(iSignal).sSignalFrequency

                    If arrRampConfiguration(iSignal).sSignalAmplitude < iRampValue_Amin Then iRampValue_Amin = arrRampConfiguration(iSignal).sSignalAmplitude
                    If arrRampConfiguration(iSignal).sSignalAmplitude > iRampValue_Amax Then iRampValue_Amax = arrRampConfiguration(iSignal).sSignalAmplitude

                    If arrRampConfiguration(iSignal).sSignalDCOffset < iRampValue_Omin Then iRampValue_Omin = arrRampConfiguration(iSignal).sSignalDCOffset
                    If arrRampConfiguration(iSignal).sSignalDCOffset > iRampValue_Omax Then iRampValue_Omax = arrRampConfiguration(iSignal).sSignalDCOffset

                    ' For example, key angles of 30, 90 and 45 over three steps give Skmin 0 (its
                    ' starting value) and Skmax 90.
                    If arrRampConfiguration(iSignal).sSignalKeyAngle < iRampValue_Skmin Then iRampValue_Skmin = arrRampConfiguration(iSignal).sSignalKeyAngle
                    If arrRampConfiguration(iSignal).sSignalKeyAngle > iRampValue_Skmax Then iRampValue_Skmax = arrRampConfiguration(iSignal).sSignalKeyAngle
                Next
            ' SPEED keeps its speed values in the Cmin/Cmax pair, the same pair CURRENT_DC uses
            ' for current; the two never run in one call.
            Case "SPEED"
                For iSignal = 1 To Convert.ToInt32(numRampConfiguration_StepTotal.Value)
                    If arrRampConfiguration(iSignal).sSpeedFrequency < iRampValue_Fmin Then iRampValue_Fmin = arrRampConfiguration(iSignal).sSpeedFrequency
                    If arrRampConfiguration(iSignal).sSpeedFrequency > iRampValue_Fmax Then iRampValue_Fmax = arrRampConfiguration(iSignal).sSpeedFrequency

                    If arrRampConfiguration(iSignal).sSpeedSpeed < iRampValue_Cmin Then iRampValue_Cmin = arrRampConfiguration(iSignal).sSpeedSpeed
                    If arrRampConfiguration(iSignal).sSpeedSpeed > iRampValue_Cmax Then iRampValue_Cmax = arrRampConfiguration(iSignal).sSpeedSpeed
                Next
            ' CURRENT_DC scans only one quantity, so only the C pair is filled.
            Case "CURRENT_DC"
                For iSignal = 1 To Convert.ToInt32(numRampConfiguration_StepTotal.Value)
                    If arrRampConfiguration(iSignal).sCurrentDCCurrent < iRampValue_Cmin Then iRampValue_Cmin = arrRampConfiguration(iSignal).sCurrentDCCurrent
                    If arrRampConfiguration(iSignal).sCurrentDCCurrent > iRampValue_Cmax Then iRampValue_Cmax = arrRampConfiguration(iSignal).sCurrentDCCurrent
                Next
            ' CURRENT scans the same four kinds of quantity as SIGNAL but reads the sCurrent
            ' fields and uses the KA pair for key angle.
            Case "CURRENT"
                For iSignal = 1 To Convert.ToInt32(numRampConfiguration_StepTotal.Value)
                    If arrRampConfiguration(iSignal).sCurrentFrequency < iRampValue_Fmin Then iRampValue_Fmin = arrRampConfiguration(iSignal).sCurrentFrequency
                    If arrRampConfiguration(iSignal).sCurrentFrequency > iRampValue_Fmax Then iRampValue_Fmax = arrRampConfiguration(iSignal).sCurrentFrequency

                    If arrRampConfiguration(iSignal).sCurrentAmplitude < iRampValue_Amin Then iRampValue_Amin = arrRampConfiguration(iSignal).sCurrentAmplitude
                    If arrRampConfiguration(iSignal).sCurrentAmplitude > iRampValue_Amax Then iRampValue_Amax = arrRampConfiguration(iSignal).sCurrentAmplitude

                    If arrRampConfiguration(iSignal).sCurrentDCOffset < iRampValue_Omin Then iRampValue_Omin = arrRampConfiguration(iSignal).sCurrentDCOffset
                    If arrRampConfiguration(iSignal).sCurrentDCOffset > iRampValue_Omax Then iRampValue_Omax = arrRampConfiguration(iSignal).sCurrentDCOffset

                    If arrRampConfiguration(iSignal).sCurrentKeyAngle < iRampValue_KAmin Then iRampValue_KAmin = arrRampConfiguration(iSignal).sCurrentKeyAngle
                    If arrRampConfiguration(iSignal).sCurrentKeyAngle > iRampValue_KAmax Then iRampValue_KAmax = arrRampConfiguration(iSignal).sCurrentKeyAngle
                Next
        End Select

        ' The first pair sets the primary Y axis range and the pair ending in 2 sets the secondary
        ' Y axis range.
        Dim iRampMinValue, iRampMaxValue As Integer
        Dim iRampMinValue2, iRampMaxValue2 As Integer

        ' Starting both combined ranges at 0 keeps the zero line visible even when every value is
        ' positive.
        iRampMinValue = 0
        iRampMaxValue = 0
        iRampMinValue2 = 0
        iRampMaxValue2 = 0

        ' Frequency and key angle share the primary axis; amplitude and DC offset share the
        ' secondary axis, matching how the series are assigned below.
        Select Case txtHardwareMode
            Case "SIGNAL"
                ' For example, Fmin 0 and Fmax 50 with Skmax 90 give a primary range of 0 to 90.
                If iRampValue_Fmin < iRampMinValue Then iRampMinValue = iRampValue_Fmin
                If iRampValue_Fmax > iRampMaxValue Then iRampMaxValue = iRampValue_Fmax

                If iRampValue_Amin < iRampMinValue2 Then iRampMinValue2 = iRampValue_Amin
                If iRampValue_Amax > iRampMaxValue2 Then iRampMaxValue2 = iRampValue_Amax

                ' The offset limits widen the same secondary range as amplitude, so a negative
                ' offset such as -5 pulls iRampMinValue2 down to -5.
                If iRampValue_Omin < iRampMinValue2 Then iRampMinValue2 = iRampValue_Omin
                If iRampValue_Omax > iRampMaxValue2 Then iRampMaxValue2 = iRampValue_Omax

                If iRampValue_Skmin < iRampMinValue Then iRampMinValue = iRampValue_Skmin
                If iRampValue_Skmax > iRampMaxValue Then iRampMaxValue = iRampValue_Skmax

            Case "SPEED"
                If iRampValue_Fmin < iRampMinValue Then iRampMinValue = iRampValue_Fmin
                If iRampValue_Fmax > iRampMaxValue Then iRampMaxValue = iRampValue_Fmax

                If iRampValue_Cmin < iRampMinValue2 Then iRampMinValue2 = iRampValue_Cmin
                If iRampValue_Cmax > iRampMaxValue2 Then iRampMaxValue2 = iRampValue_Cmax

            Case "CURRENT_DC"
                ' CURRENT_DC puts its single quantity on the primary axis and leaves the secondary
                ' range at 0 to 0.
                If iRampValue_Cmin < iRampMinValue Then iRampMinValue = iRampValue_Cmin
                If iRampValue_Cmax > iRampMaxValue Then iRampMaxValue = iRampValue_Cmax

            Case "CURRENT"
                If iRampValue_Fmin < iRampMinValue Then iRampMinValue = iRampValue_Fmin
                If iRampValue_Fmax > iRampMaxValue Then iRampMaxValue = iRampValue_Fmax

                If iRampValue_Amin < iRampMinValue2 Then iRampMinValue2 = iRampValue_Amin
                If iRampValue_Amax > iRampMaxValue2 Then iRampMaxValue2 = iRampValue_Amax

                If iRampValue_Omin < iRampMinValue2 Then iRampMinValue2 = iRampValue_Omin
                If iRampValue_Omax > iRampMaxValue2 Then iRampMaxValue2 = iRampValue_Omax

                If iRampValue_KAmin < iRampMinValue Then iRampMinValue = iRampValue_KAmin
                If iRampValue_KAmax > iRampMaxValue Then iRampMaxValue = iRampValue_KAmax

        End Select

        ' The chart is restyled on every call, so changing mode or step data and calling again
        ' redraws it from scratch.
        With chrtRampOverview
            .BackColor = cnstFormColorBackground_Chart
            ' The chart area and title are created only the first time; later calls reuse them by
            ' name.
            If .ChartAreas.Count = 0 Then .ChartAreas.Add("Ramp")
            If .Titles.Count = 0 Then .Titles.Add("Title")
            ' The title shows the user function text only when the selected signal shape equals
            ' the user-signal setting, otherwise it is blanked.
            If genSignalSignalShape = My.Settings.cnstSignalShape_UserSignal Then
                .Titles(0).Text = txtHardware_UserFunction
            Else
                .Titles(0).Text = ""
            End If
            .Titles(0).DockedToChartArea = "Ramp"
            .Titles(0).Font = New Font(.Font.FontFamily, 12, FontStyle.Regular)
            ' Clearing and re-adding the series each call discards earlier points, so repeated
            ' calls never stack data.
            If .Series.Count Then .Series.Clear()
            .Series.Add("Signal_1")
            .Series.Add("Signal_2")
            .Series.Add("Signal_3")
            .Series.Add("Signal_4")
            ' Signal_1 and Signal_4 plot against the primary axis and Signal_2 and Signal_3
            ' against the secondary axis, mirroring the range grouping above.
            .Series("Signal_1").YAxisType = AxisType.Primary
            .Series("Signal_2").YAxisType = AxisType.Secondary
            .Series("Signal_3").YAxisType = AxisType.Secondary
            .Series("Signal_4").YAxisType = AxisType.Primary
            .Series("Signal_1").ChartType = DataVisualization.Charting.SeriesChartType.Line
            .Series("Signal_2").ChartType = DataVisualization.Charting.SeriesChartType.Line
            .Series("Signal_3").ChartType = DataVisualization.Charting.SeriesChartType.Line
            .Series("Signal_4").ChartType = DataVisualization.Charting.SeriesChartType.Line
            ' Colour marks the axis (P for primary, S for secondary) and the dash style separates
            ' the two series on each axis: solid for Signal_1 and Signal_2, dashed for Signal_3
            ' and Signal_4.
            .Series("Signal_1").Color = cnstChartColor_Ramp_P
            .Series("Signal_2").Color = cnstChartColor_Ramp_S
            .Series("Signal_3").Color = cnstChartColor_Ramp_S
            .Series("Signal_4").Color = cnstChartColor_Ramp_P
            .Series("Signal_1").BorderDashStyle = ChartDashStyle.Solid
            .Series("Signal_2").BorderDashStyle = ChartDashStyle.Solid
            .Series("Signal_3").BorderDashStyle = ChartDashStyle.Dash
            .Series("Signal_4").BorderDashStyle = ChartDashStyle.Dash
            .Series("Signal_1").MarkerSize = 2
            .Series("Signal_2").MarkerSize = 2
            .Series("Signal_3").MarkerSize = 2
            .Series("Signal_4").MarkerSize = 2
            .Series("Signal_1").BorderWidth = 3
            .Series("Signal_2").BorderWidth = 3
            .Series("Signal_3").BorderWidth = 3
            .Series("Signal_4").BorderWidth = 3
            ' Legends are rebuilt the same way as the series so their count stays at four across
            ' calls.
            If .Legends.Count Then .Legends.Clear()
            .Legends.Add("Signal_1")
            .Legends.Add("Signal_2")
            .Legends.Add("Signal_3")
            .Legends.Add("Signal_4")
            .ChartAreas("Ramp").AxisX.Title = "T"
            .ChartAreas("Ramp").AxisX.LineColor = cnstFormColor_Chart_Text
            .ChartAreas("Ramp").AxisX.TitleForeColor = cnstFormColor_Chart_Text
            .ChartAreas("Ramp").AxisX.TitleFont = New Font("Arial", 8.25, FontStyle.Bold)
            .ChartAreas("Ramp").AxisX.TextOrientation = TextOrientation.Horizontal
            ' The X axis counts steps, one unit per step, and its labels are hidden.
            .ChartAreas("Ramp").AxisX.Interval = 1
            .ChartAreas("Ramp").AxisX.LineWidth = 0
            .ChartAreas("Ramp").AxisX.Crossing = 0
            .ChartAreas("Ramp").AxisX.IsMarksNextToAxis = False
            .ChartAreas("Ramp").AxisX.LabelStyle.Enabled = False
            .ChartAreas("Ramp").AxisY.LabelStyle.Format = ""
            .ChartAreas("Ramp").AxisX.LabelStyle.Interval = 1
            ' The X range runs from step 1 to the step total, so with 8 steps the points sit at X
            ' = 1 through 8.
            .ChartAreas("Ramp").AxisX.Minimum = 1
            .ChartAreas("Ramp").AxisX.Maximum = Convert.ToDouble(numRampConfiguration_StepTotal.Value)

            ' Grid lines follow a quarter of the total-time control's value, on an axis measured
            ' in steps; for a total time of 40, major grid lines and ticks fall every 10 and minor
            ' ticks every 5.
            .ChartAreas("Ramp").AxisX.MajorGrid.Interval = Convert.ToDouble(numRampConfiguration_TimeTotal.Value / 4)
            .ChartAreas("Ramp").AxisX.MinorGrid.Interval = Convert.ToDouble(numRampConfiguration_TimeTotal.Value / 4)
            .ChartAreas("Ramp").AxisX.MajorTickMark.Interval = Convert.ToDouble(numRampConfiguration_TimeTotal.Value / 4)
            .ChartAreas("Ramp").AxisX.MinorTickMark.Interval = Convert.ToDouble(numRampConfiguration_TimeTotal.Value / 8)
            .ChartAreas("Ramp").AxisX.MinorGrid.Enabled = False

            .ChartAreas("Ramp").AxisY.Title = ""
            .ChartAreas("Ramp").AxisY.LineColor = cnstChartColor_Ramp_P
            .ChartAreas("Ramp").AxisY.TitleForeColor = cnstChartColor_Ramp_P
            .ChartAreas("Ramp").AxisY.TitleFont = New Font("Arial", 8.25, FontStyle.Bold)
            .ChartAreas("Ramp").AxisY.TextOrientation = TextOrientation.Rotated270
            ' Dividing Integers with / gives a Double, so a range of 0 to 90 yields an interval of
            ' 9. If the range is 0 to 0 the interval is 0, the chart's automatic setting.
            .ChartAreas("Ramp").AxisY.Interval = (iRampMaxValue - iRampMinValue) / 10
            .ChartAreas("Ramp").AxisY.LineWidth = 0
            .ChartAreas("Ramp").AxisY.Crossing = 0
            .ChartAreas("Ramp").AxisY.IsMarksNextToAxis = False
            .ChartAreas("Ramp").AxisY.LabelStyle.Enabled = True
            .ChartAreas("Ramp").AxisY.LabelStyle.Format = "0.000"
            .ChartAreas("Ramp").AxisY.LabelStyle.Interval = (iRampMaxValue - iRampMinValue) / 10
            ' Because the minimum is 0 or below, adding 10% of it lowers the bottom edge. For
            ' example, a range of -20 to 90 becomes an axis from -22 to 99.
            .ChartAreas("Ramp").AxisY.Minimum = iRampMinValue + (iRampMinValue * 0.1)
            .ChartAreas("Ramp").AxisY.Maximum = iRampMaxValue + (iRampMaxValue * 0.1)

            .ChartAreas("Ramp").AxisY.MajorGrid.Interval = (iRampMaxValue - iRampMinValue) / 10
            .ChartAreas("Ramp").AxisY.MinorGrid.Interval = (iRampMaxValue - iRampMinValue) / 10
            .ChartAreas("Ramp").AxisY.MajorTickMark.Interval = (iRampMaxValue - iRampMinValue) / 10
            .ChartAreas("Ramp").AxisY.MinorTickMark.Interval = (iRampMaxValue - iRampMinValue) / 10
            .ChartAreas("Ramp").AxisY.MinorGrid.Enabled = False

            .ChartAreas("Ramp").AxisY2.Title = ""
            .ChartAreas("Ramp").AxisY2.LineColor = cnstChartColor_Ramp_S
            .ChartAreas("Ramp").AxisY2.TitleForeColor = cnstChartColor_Ramp_S
            .ChartAreas("Ramp").AxisY2.TitleFont = New Font("Arial", 8.25, FontStyle.Bold)
            .ChartAreas("Ramp").AxisY2.TextOrientation = TextOrientation.Rotated270
            ' The secondary axis uses the same tenth-of-range spacing, for example amplitude 0 to
            ' 10 gives steps of 1.
            .ChartAreas("Ramp").AxisY2.Interval = (iRampMaxValue2 - iRampMinValue2) / 10
            .ChartAreas("Ramp").AxisY2.LineWidth = 0
            .ChartAreas("Ramp").AxisY2.Crossing = 0
            .ChartAreas("Ramp").AxisY2.IsMarksNextToAxis = False
            .ChartAreas("Ramp").AxisY2.LabelStyle.Enabled = True
            .ChartAreas("Ramp").AxisY2.LabelStyle.Format = "0.000"
            .ChartAreas("Ramp").AxisY2.LabelStyle.Interval = (iRampMaxValue2 - iRampMinValue2) / 10
            ' Here 10% of the minimum is subtracted, so a secondary minimum of -20 gives an axis
            ' minimum of -18, while a maximum of 10 gives 11.
            .ChartAreas("Ramp").AxisY2.Minimum = iRampMinValue2 - (iRampMinValue2 * 0.1)
            .ChartAreas("Ramp").AxisY2.Maximum = iRampMaxValue2 + (iRampMaxValue2 * 0.1)

            .ChartAreas("Ramp").AxisY2.MajorGrid.Interval = (iRampMaxValue2 - iRampMinValue2) / 10
            .ChartAreas("Ramp").AxisY2.MinorGrid.Interval = (iRampMaxValue2 - iRampMinValue2) / 10
            .ChartAreas("Ramp").AxisY2.MajorTickMark.Interval = (iRampMaxValue2 - iRampMinValue2) / 10
            .ChartAreas("Ramp").AxisY2.MinorTickMark.Interval = (iRampMaxValue2 - iRampMinValue2) / 10
            .ChartAreas("Ramp").AxisY2.MinorGrid.Enabled = False
        End With

        ' Axis titles and legend text come from the mode's own labels and unit labels, so each
        ' axis title lists every quantity plotted on it.
        Select Case txtHardwareMode
            Case "SIGNAL"

                chrtRampOverview.ChartAreas("Ramp").AxisY.Title = lblModeSignal_Frequency.Text & "[" & lblModeSignalUnit_Frequency.Text & "], " & lblModeSignal_KeyAngle.Text & "[" & lblModeSignalUnit_KeyAngle.Text & "]"
                chrtRampOverview.ChartAreas("Ramp").AxisY2.Title = lblModeSignal_Amplitude.Text & "[" & lblModeSignalUnit_Amplitude.Text & "], " & lblModeSignal_DCOffset.Text & "[" & lblModeSignalUnit_DCOffset.Text & "]"
                chrtRampOverview.Series("Signal_1").LegendText = lblModeSignal_Frequency.Text
                chrtRampOverview.Series("Signal_2").LegendText = lblModeSignal_Amplitude.Text
                chrtRampOverview.Series("Signal_3").LegendText = lblModeSignal_DCOffset.Text
                chrtRampOverview.Series("Signal_4").LegendText = lblModeSignal_KeyAngle.Text

                ' The plotting loop runs to iRampConfiguration.sStepTotal, not to the control
                ' value used for the range scan.
                For iSignal = 1 To iRampConfiguration.sStepTotal
                    If arrRampConfiguration(iSignal).sSignalActive Then
                        ' A point is added only for an active step whose value is above the
                        ' matching minimum setting. Skipped steps leave no point, so the line
                        ' joins the neighbouring points.
                        If arrRampConfiguration(iSignal).sSignalFrequency > My.Settings.cnstSignalFrequency_Min Then chrtRampOverview.Series("Signal_1").Points.AddXY(iSignal, Convert.ToDecimal(arrRampConfiguration(iSignal).sSignalFrequency))
                        If arrRampConfiguration(iSignal).sSignalAmplitude > My.Settings.cnstSignalAmplitude_Min Then chrtRampOverview.Series("Signal_2").Points.AddXY(iSignal, Convert.ToDecimal(arrRampConfiguration(iSignal).sSignalAmplitude))
                        If arrRampConfiguration(iSignal).sSignalDCOffset > My.Settings.cnstSignalDCOffset_Min Then chrtRampOverview.Series("Signal_3").Points.AddXY(iSignal, Convert.ToDecimal(arrRampConfiguration(iSignal).sSignalDCOffset))
                        If arrRampConfiguration(iSignal).sSignalKeyAngle > My.Settings.cnstSignalKeyAngle_Min Then chrtRampOverview.Series("Signal_4").Points.AddXY(iSignal, Convert.ToDecimal(arrRampConfiguration(iSignal).sSignalKeyAngle))
                    End If
                Next

            Case "SPEED"

                chrtRampOverview.ChartAreas("Ramp").AxisY.Title = lblModeSpeed_Frequency.Text & "[" & lblModeSpeedUnit_Frequency.Text & "]"
                chrtRampOverview.ChartAreas("Ramp").AxisY2.Title = lblModeSpeed_Speed.Text & "[" & lblModeSpeedUnit_Speed.Text & "]"
                chrtRampOverview.Series("Signal_1").LegendText = lblModeSpeed_Frequency.Text
                chrtRampOverview.Series("Signal_2").LegendText = lblModeSpeed_Speed.Text
                ' Series without data in this mode get empty legend text.
                chrtRampOverview.Series("Signal_3").LegendText = ""
                chrtRampOverview.Series("Signal_4").LegendText = ""

                ' SPEED fills only Signal_1 (frequency, primary axis) and Signal_2 (speed,
                ' secondary axis).
                For iSignal = 1 To iRampConfiguration.sStepTotal
                    If arrRampConfiguration(iSignal).sSpeedActive Then
                        If arrRampConfiguration(iSignal).sSpeedFrequency > My.Settings.cnstSignalFrequency_Min Then chrtRampOverview.Series("Signal_1").Points.AddXY(iSignal, Convert.ToDecimal(arrRampConfiguration(iSignal).sSpeedFrequency))
                        If arrRampConfiguration(iSignal).sSpeedSpeed > My.Settings.cnstSpeedSpeed_Min Then chrtRampOverview.Series("Signal_2").Points.AddXY(iSignal, Convert.ToDecimal(arrRampConfiguration(iSignal).sSpeedSpeed))
                    End If
                Next

            Case "CURRENT_DC"

                ' CURRENT_DC sets no secondary axis title, and its current values go to Signal_1
                ' on the primary axis.
                chrtRampOverview.ChartAreas("Ramp").AxisY.Title = lblModeCurrentDC_Current.Text & "[" & lblModeCurrentDCUnit_Current.Text & "]"
                chrtRampOverview.Series("Signal_1").LegendText = lblModeCurrentDC_Current.Text
                chrtRampOverview.Series("Signal_2").LegendText = ""
                chrtRampOverview.Series("Signal_3").LegendText = ""
                chrtRampOverview.Series("Signal_4").LegendText = ""

                For iSignal = 1 To iRampConfiguration.sStepTotal
                    If arrRampConfiguration(iSignal).sCurrentDCActive Then
                        If arrRampConfiguration(iSignal).sCurrentDCCurrent > My.Settings.cnstCurrentDCCurrent_Min Then chrtRampOverview.Series("Signal_1").Points.AddXY(iSignal, Convert.ToDecimal(arrRampConfiguration(iSignal).sCurrentDCCurrent))
                    End If
                Next

            Case "CURRENT"

                chrtRampOverview.ChartAreas("Ramp").AxisY.Title = lblModeCurrent_Frequency.Text & "[" & lblModeCurrentUnit_Frequency.Text & "], " & lblModeCurrent_KeyAngle.Text & "[" & lblModeCurrentUnit_KeyAngle.Text & "]"
                chrtRampOverview.ChartAreas("Ramp").AxisY2.Title = lblModeCurrent_Amplitude.Text & "[" & lblModeCurrentUnit_Amplitude.Text & "], " & lblModeCurrent_DCOffset.Text & "[" & lblModeCurrentUnit_DCOffset.Text & "]"
                chrtRampOverview.Series("Signal_1").LegendText = lblModeCurrent_Frequency.Text
                chrtRampOverview.Series("Signal_2").LegendText = lblModeCurrent_Amplitude.Text
                chrtRampOverview.Series("Signal_3").LegendText = lblModeCurrent_DCOffset.Text
                chrtRampOverview.Series("Signal_4").LegendText = lblModeCurrent_KeyAngle.Text

                For iSignal = 1 To iRampConfiguration.sStepTotal
                    If arrRampConfiguration(iSignal).sCurrentActive Then
                        ' CURRENT plots like SIGNAL: frequency and key angle on the primary axis,
                        ' amplitude and DC offset on the secondary axis, each gated by its own
                        ' minimum setting.
                        If arrRampConfiguration(iSignal).sCurrentFrequency > My.Settings.cnstCurrentFrequency_Min Then chrtRampOverview.Series("Signal_1").Points.AddXY(iSignal, Convert.ToDecimal(arrRampConfiguration(iSignal).sCurrentFrequency))
                        If arrRampConfiguration(iSignal).sCurrentAmplitude > My.Settings.cnstCurrentAmplitude_Min Then chrtRampOverview.Series("Signal_2").Points.AddXY(iSignal, Convert.ToDecimal(arrRampConfiguration(iSignal).sCurrentAmplitude))
                        If arrRampConfiguration(iSignal).sCurrentDCOffset > My.Settings.cnstCurrentDCOffset_Min Then chrtRampOverview.Series("Signal_3").Points.AddXY(iSignal, Convert.ToDecimal(arrRampConfiguration(iSignal).sCurrentDCOffset))
                        If arrRampConfiguration(iSignal).sCurrentKeyAngle > My.Settings.cnstSignalKeyAngle_Min Then chrtRampOverview.Series("Signal_4").Points.AddXY(iSignal, Convert.ToDecimal(arrRampConfiguration(iSignal).sCurrentKeyAngle))
                    End If
                Next

        End Select
    End Sub

#End Region

#Region "Check-String"
    '<<-----Check_Function----->>

    '<Check_HardwareVersion>

    Public Function fnCheckValue(valSW As UShort, valHW As UShort) As Boolean
        ' The result starts false and becomes true only when both bounds hold.
        Dim bCheckResult As Boolean = False

        ' Accepts valSW within plus or minus 1% of valHW, bounds included, computed in Single. For
        ' valHW 200, any value from 198 to 202 passes. A valHW of 0 only accepts 0.
        If (valSW >= (valHW - (valHW * 0.01F))) And (valSW <= (valHW + (valHW * 0.01F))) Then bCheckResult = True

        Return bCheckResult
    End Function

    ''' <summary>
    ''' Expects an eight-character serial in three numeric parts: two-digit year, two-digit month,
    ''' then a four-digit sequence. For example, 21051234 splits into 21, 05 and 1234.
    ''' </summary>
    Public Function fnCheckSerialNumber(valSN As String) As Boolean
        ' Each check below can only clear the flag, so a serial must pass all of them to return
        ' true.
        Dim bCheckResult As Boolean = True

        ' The length is tested first so the Substring calls below never run past the end; a
        ' Nothing argument throws here.
        If valSN.Length <> 8 Then
            bCheckResult = False
        Else
            ' The year part must be 17 or more and no later than the current year's last two
            ' digits. The upper bound compares two-digit strings, which order the same as the
            ' numbers. A non-numeric part makes CDbl throw rather than return false.
            If (CDbl(valSN.Substring(0, 2)) < 17) Or (valSN.Substring(0, 2) > Year(Date.Now).ToString.Substring(2, 2)) Then bCheckResult = False
            ' The month part must be from 1 to 12, so 00 and 13 are both rejected.
            If (CDbl(valSN.Substring(2, 2)) < 1) Or (CDbl(valSN.Substring(2, 2)) > 12) Then bCheckResult = False
            ' The sequence part must be from 1 to 9999, which rules out 0000.
            If (CDbl(valSN.Substring(4, 4)) < 1) Or (CDbl(valSN.Substring(4, 4)) > 9999) Then bCheckResult = False
        End If

        Return bCheckResult
    End Function

    '<Convert-String>
    Public Function fnNumber2StringSign(ByVal iNumber As UShort) As String
        ' Returns the number as text, with a leading plus sign when it is above zero.
        Dim isNumber As String = ""

        If iNumber < 0 Then isNumber = iNumber
        If iNumber = 0 Then isNumber = iNumber
        ' For example, 7 gives "+7" and 0 gives "0".
        If iNumber > 0 Then isNumber = "+" & iNumber

        Return isNumber
    End Function

#End Region

End Module
