' Builds two line charts on module-level chart controls. One plots a DC current input range
' against its scaled output, and the other plots a stored signal array. Both methods run in the
' same order: create the chart area and title only if they are missing, clear and re-create the
' series, style each axis, then add the points. Because of this, every call redraws from scratch
' instead of adding to earlier data. Both charts read shared state that must be filled before the
' call: input and output limits, a unit combo box, a percentage label, a title string and a sample
' array.
Option Strict Off
Option Explicit On

Partial Module modProcFunc

    ''' <summary>
    ''' Draws the current-to-output transfer line on the primary Y axis and the current percentage
    ''' as a flat line on the secondary 0–100 axis. It depends on iCurrentDCMin/iCurrentDCMax and
    ''' genCalculatorCurrentDCMin_Output/genCalculatorCurrentDCMax_Output already holding the
    ''' present range. The percentage label must also hold a number.
    ''' </summary>
    Public Sub prShowSignal_CurrentDC()

        Dim idx As Integer
        Dim strValue As String = ""


        ' Chart formatting
        chrtCurrentDC.BackColor = cnstFormColorBackground_Chart

        ' The area and title are created only on first use and reused after that. Later lines look
        ' them up by the name "CurrentDC" and by title index 0, so those keys must stay in step
        ' with these Add calls.
        If (chrtCurrentDC.ChartAreas.Count = 0) Then
            chrtCurrentDC.ChartAreas.Add("CurrentDC")
        End If

        If (chrtCurrentDC.Titles.Count = 0) Then
            chrtCurrentDC.Titles.Add("Title")
        End If

        chrtCurrentDC.Titles(0).Text = ""
        chrtCurrentDC.Titles(0).DockedToChartArea = "CurrentDC"
        chrtCurrentDC.Titles(0).Font = New System.Drawing.Font(chrtCurrentDC.Font.FontFamily, 12, FontStyle.Regular)

        ' Series are always dropped and rebuilt, so points from a previous call never pile up. For
        ' the same reason, every series property below must be set again on each call.
        If chrtCurrentDC.Series.Count <> 0 Then
            chrtCurrentDC.Series.Clear()
        End If

        chrtCurrentDC.Series.Add("CurrentDC")
        chrtCurrentDC.Series.Add("Value")

        chrtCurrentDC.Series("CurrentDC").YAxisType = DataVisualization.Charting.AxisType.Primary
        ' The percentage series goes on the secondary axis so its fixed 0–100 scale does not
        ' distort the primary axis, which is scaled to the output range.
        chrtCurrentDC.Series("Value").YAxisType = DataVisualization.Charting.AxisType.Secondary

        chrtCurrentDC.Series("CurrentDC").ChartType = DataVisualization.Charting.SeriesChartType.Line
        chrtCurrentDC.Series("Value").ChartType = DataVisualization.Charting.SeriesChartType.Line

        chrtCurrentDC.Series("CurrentDC").Color = cnstChartColor_CurrentDC_P
        chrtCurrentDC.Series("Value").Color = cnstChartColor_CurrentDC_S

        chrtCurrentDC.Series("CurrentDC").BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Solid
        chrtCurrentDC.Series("Value").BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Solid

        chrtCurrentDC.Series("CurrentDC").MarkerSize = 5
        chrtCurrentDC.Series("Value").MarkerSize = 10

        chrtCurrentDC.Series("CurrentDC").BorderWidth = 3
        chrtCurrentDC.Series("Value").BorderWidth = 3

        ' AxisX
        chrtCurrentDC.ChartAreas("CurrentDC").AxisX.Title = "[mA]"
        chrtCurrentDC.ChartAreas("CurrentDC").AxisX.LineColor = cnstFormColor_Chart_Text
        chrtCurrentDC.ChartAreas("CurrentDC").AxisX.TitleForeColor = cnstFormColor_Chart_Text
        chrtCurrentDC.ChartAreas("CurrentDC").AxisX.TitleFont = New System.Drawing.Font("Arial", 8.25!, FontStyle.Bold)
        chrtCurrentDC.ChartAreas("CurrentDC").AxisX.TextOrientation = DataVisualization.Charting.TextOrientation.Horizontal
        chrtCurrentDC.ChartAreas("CurrentDC").AxisX.Interval = 1
        chrtCurrentDC.ChartAreas("CurrentDC").AxisX.LineWidth = 0
        chrtCurrentDC.ChartAreas("CurrentDC").AxisX.Crossing = 0
        chrtCurrentDC.ChartAreas("CurrentDC").AxisX.IsMarksNextToAxis = False
        chrtCurrentDC.ChartAreas("CurrentDC").AxisX.LabelStyle.Enabled = True

        ' X-axis range and spacing are set only when the maximum matches one of the two configured
        ' input ranges. In this branch the span is cut into fifths, so a maximum of 20 would put
        ' labels, grid lines and ticks every 4. If the maximum matches neither setting, these
        ' X-axis values keep whatever an earlier call left on the chart.
        If (iCurrentDCMax = My.Settings.cnstCalculatorCurrentDCInput_1_Max) Then
            chrtCurrentDC.ChartAreas("CurrentDC").AxisY.LabelStyle.Format = "0.00"
            chrtCurrentDC.ChartAreas("CurrentDC").AxisX.LabelStyle.Interval = (iCurrentDCMax / 5)
            chrtCurrentDC.ChartAreas("CurrentDC").AxisX.Minimum = iCurrentDCMin
            chrtCurrentDC.ChartAreas("CurrentDC").AxisX.Maximum = iCurrentDCMax
            chrtCurrentDC.ChartAreas("CurrentDC").AxisX.MajorGrid.Interval = (iCurrentDCMax / 5)
            chrtCurrentDC.ChartAreas("CurrentDC").AxisX.MinorGrid.Interval = (iCurrentDCMax / 5)
            chrtCurrentDC.ChartAreas("CurrentDC").AxisX.MajorTickMark.Interval = (iCurrentDCMax / 5)
            chrtCurrentDC.ChartAreas("CurrentDC").AxisX.MinorTickMark.Interval = (iCurrentDCMax / 5)
            chrtCurrentDC.ChartAreas("CurrentDC").AxisX.MinorGrid.Enabled = False
        End If

        ' The second configured range cuts the axis into sixths instead of fifths, so a maximum of
        ' 24 would give steps of 4. The two checks are independent, so if both settings were equal
        ' this block would run last and win.
        If (iCurrentDCMax = My.Settings.cnstCalculatorCurrentDCInput_3_Max) Then
            chrtCurrentDC.ChartAreas("CurrentDC").AxisY.LabelStyle.Format = "0.00"
            chrtCurrentDC.ChartAreas("CurrentDC").AxisX.LabelStyle.Interval = (iCurrentDCMax / 6)
            chrtCurrentDC.ChartAreas("CurrentDC").AxisX.Minimum = iCurrentDCMin
            chrtCurrentDC.ChartAreas("CurrentDC").AxisX.Maximum = iCurrentDCMax
            chrtCurrentDC.ChartAreas("CurrentDC").AxisX.MajorGrid.Interval = (iCurrentDCMax / 6)
            chrtCurrentDC.ChartAreas("CurrentDC").AxisX.MinorGrid.Interval = (iCurrentDCMax / 6)
            chrtCurrentDC.ChartAreas("CurrentDC").AxisX.MajorTickMark.Interval = (iCurrentDCMax / 6)
            chrtCurrentDC.ChartAreas("CurrentDC").AxisX.MinorTickMark.Interval = (iCurrentDCMax / 6)
            chrtCurrentDC.ChartAreas("CurrentDC").AxisX.MinorGrid.Enabled = False
        End If

        ' AxisY (Primary)
        chrtCurrentDC.ChartAreas("CurrentDC").AxisY.Title = "[" & cboxCalculatorCurrentDCUnit_Output.Text & "]"
        chrtCurrentDC.ChartAreas("CurrentDC").AxisY.LineColor = cnstChartColor_CurrentDC_P
        chrtCurrentDC.ChartAreas("CurrentDC").AxisY.TitleForeColor = cnstChartColor_CurrentDC_P
        chrtCurrentDC.ChartAreas("CurrentDC").AxisY.TitleFont = New System.Drawing.Font("Arial", 8.25!, FontStyle.Bold)
        chrtCurrentDC.ChartAreas("CurrentDC").AxisY.TextOrientation = DataVisualization.Charting.TextOrientation.Rotated270
        ' Primary Y spacing is a quarter of the output span, giving five labelled lines. For
        ' outputs 0 to 10, for example, they fall at 0, 2.5, 5, 7.5 and 10. The axis title above
        ' takes whatever unit text the output combo box shows at call time.
        chrtCurrentDC.ChartAreas("CurrentDC").AxisY.Interval = ((genCalculatorCurrentDCMax_Output - genCalculatorCurrentDCMin_Output) / 4)
        chrtCurrentDC.ChartAreas("CurrentDC").AxisY.LineWidth = 0
        chrtCurrentDC.ChartAreas("CurrentDC").AxisY.Crossing = 0
        chrtCurrentDC.ChartAreas("CurrentDC").AxisY.IsMarksNextToAxis = False
        chrtCurrentDC.ChartAreas("CurrentDC").AxisY.LabelStyle.Enabled = True
        chrtCurrentDC.ChartAreas("CurrentDC").AxisY.LabelStyle.Format = "0.00"
        chrtCurrentDC.ChartAreas("CurrentDC").AxisY.LabelStyle.Interval = ((genCalculatorCurrentDCMax_Output - genCalculatorCurrentDCMin_Output) / 4)
        chrtCurrentDC.ChartAreas("CurrentDC").AxisY.Minimum = genCalculatorCurrentDCMin_Output
        chrtCurrentDC.ChartAreas("CurrentDC").AxisY.Maximum = genCalculatorCurrentDCMax_Output
        chrtCurrentDC.ChartAreas("CurrentDC").AxisY.MajorGrid.Interval = ((genCalculatorCurrentDCMax_Output - genCalculatorCurrentDCMin_Output) / 4)
        chrtCurrentDC.ChartAreas("CurrentDC").AxisY.MinorGrid.Interval = ((genCalculatorCurrentDCMax_Output - genCalculatorCurrentDCMin_Output) / 4)
        chrtCurrentDC.ChartAreas("CurrentDC").AxisY.MajorTickMark.Interval = ((genCalculatorCurrentDCMax_Output - genCalculatorCurrentDCMin_Output) / 4)
        chrtCurrentDC.ChartAreas("CurrentDC").AxisY.MinorTickMark.Interval = ((genCalculatorCurrentDCMax_Output - genCalculatorCurrentDCMin_Output) / 4)
        chrtCurrentDC.ChartAreas("CurrentDC").AxisY.MinorGrid.Enabled = False

        ' AxisY (Secondary)
        chrtCurrentDC.ChartAreas("CurrentDC").AxisY2.Title = "[%]"
        ' The secondary axis shares the percentage series colour so the reader can tell which
        ' scale belongs to which line.
        chrtCurrentDC.ChartAreas("CurrentDC").AxisY2.LineColor = cnstChartColor_CurrentDC_S
        chrtCurrentDC.ChartAreas("CurrentDC").AxisY2.TitleForeColor = cnstChartColor_CurrentDC_S
        chrtCurrentDC.ChartAreas("CurrentDC").AxisY2.TitleFont = New System.Drawing.Font("Arial", 8.25!, FontStyle.Bold)
        chrtCurrentDC.ChartAreas("CurrentDC").AxisY2.TextOrientation = DataVisualization.Charting.TextOrientation.Rotated270
        chrtCurrentDC.ChartAreas("CurrentDC").AxisY2.Interval = 1
        chrtCurrentDC.ChartAreas("CurrentDC").AxisY2.LineWidth = 0
        chrtCurrentDC.ChartAreas("CurrentDC").AxisY2.Crossing = 0
        chrtCurrentDC.ChartAreas("CurrentDC").AxisY2.IsMarksNextToAxis = False
        chrtCurrentDC.ChartAreas("CurrentDC").AxisY2.LabelStyle.Enabled = True
        chrtCurrentDC.ChartAreas("CurrentDC").AxisY2.LabelStyle.Format = "0"
        ' The secondary axis is fixed at 0–100 in steps of 25, giving labels 0, 25, 50, 75 and 100
        ' whatever the current range is.
        chrtCurrentDC.ChartAreas("CurrentDC").AxisY2.LabelStyle.Interval = 25
        chrtCurrentDC.ChartAreas("CurrentDC").AxisY2.Minimum = 0
        chrtCurrentDC.ChartAreas("CurrentDC").AxisY2.Maximum = 100
        chrtCurrentDC.ChartAreas("CurrentDC").AxisY2.MajorGrid.Interval = 25
        chrtCurrentDC.ChartAreas("CurrentDC").AxisY2.MinorGrid.Interval = 25
        chrtCurrentDC.ChartAreas("CurrentDC").AxisY2.MajorTickMark.Interval = 25
        chrtCurrentDC.ChartAreas("CurrentDC").AxisY2.MinorTickMark.Interval = 25
        chrtCurrentDC.ChartAreas("CurrentDC").AxisY2.MinorGrid.Enabled = False

        ' Inseting values
        For idx = iCurrentDCMin To iCurrentDCMax Step 1
            ' Each integer current from min to max is mapped linearly onto the output range:
            ' (outMax − outMin) × (idx − min) / (max − min) + outMin. With min 4, max 20 and
            ' outputs 0 to 100, idx 12 gives 100 × 8/16 + 0 = 50. The / operator returns a Double,
            ' so the fraction is not truncated to an integer.
            chrtCurrentDC.Series("CurrentDC").Points.AddXY(idx, (((genCalculatorCurrentDCMax_Output - genCalculatorCurrentDCMin_Output) * ((idx - iCurrentDCMin) / (iCurrentDCMax - iCurrentDCMin)) + genCalculatorCurrentDCMin_Output)))
        Next

        ' The flat line starts at 0 rather than iCurrentDCMin, so with a nonzero minimum its first
        ' points can lie left of the X-axis minimum. Every point carries the same Y, parsed from
        ' the label text through CDec. CDec throws if the text is not a number in the current
        ' culture.
        For idx = 0 To iCurrentDCMax Step 1
            chrtCurrentDC.Series("Value").Points.AddXY(idx, Convert.ToDouble(CDec(lblCalculatorCurrentDCValuePercentageInfo_Output.Text)))
        Next

    End Sub

    ''' <summary>
    ''' Plots arrSignalUserFunction as a single line on a fixed grid: 1001 samples across an X range
    ''' of 0–1000 and a Y range of −4000 to 4000 mV. The chart title comes from
    ''' txtHardware_UserFunction.
    ''' </summary>
    Public Sub prShowSignal_UserFunction()

        Dim idx As Integer

        ' Chart formatting
        chrtAdministration_UserFunction.BackColor = cnstFormColorBackground_Chart

        ' Uses the same pattern as the current chart: create the area and title once, then rebuild
        ' the series. Here the area is keyed by "Signal", which the axis lines below must match.
        If (chrtAdministration_UserFunction.ChartAreas.Count = 0) Then
            chrtAdministration_UserFunction.ChartAreas.Add("Signal")
        End If

        If (chrtAdministration_UserFunction.Titles.Count = 0) Then
            chrtAdministration_UserFunction.Titles.Add("Title")
        End If

        chrtAdministration_UserFunction.Titles(0).Text = txtHardware_UserFunction
        chrtAdministration_UserFunction.Titles(0).DockedToChartArea = "Signal"
        chrtAdministration_UserFunction.Titles(0).Font = New System.Drawing.Font(chrtAdministration_UserFunction.Font.FontFamily, 12, FontStyle.Regular)

        If chrtAdministration_UserFunction.Series.Count <> 0 Then
            chrtAdministration_UserFunction.Series.Clear()
        End If

        ' Only one series is used, on the primary axis, so no secondary axis is styled for this
        ' chart.
        chrtAdministration_UserFunction.Series.Add("Signal")

        chrtAdministration_UserFunction.Series("Signal").YAxisType = DataVisualization.Charting.AxisType.Primary

        chrtAdministration_UserFunction.Series("Signal").ChartType = DataVisualization.Charting.SeriesChartType.Line

        chrtAdministration_UserFunction.Series("Signal").Color = cnstChartColor_Signal_P

        chrtAdministration_UserFunction.Series("Signal").BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Solid

        chrtAdministration_UserFunction.Series("Signal").MarkerSize = 5

        chrtAdministration_UserFunction.Series("Signal").BorderWidth = 3

        ' AxisX
        chrtAdministration_UserFunction.ChartAreas("Signal").AxisX.Title = "T"
        chrtAdministration_UserFunction.ChartAreas("Signal").AxisX.LineColor = cnstFormColor_Chart_Text
        chrtAdministration_UserFunction.ChartAreas("Signal").AxisX.TitleForeColor = cnstFormColor_Chart_Text
        chrtAdministration_UserFunction.ChartAreas("Signal").AxisX.TitleFont = New System.Drawing.Font("Arial", 8.25!, FontStyle.Bold)
        chrtAdministration_UserFunction.ChartAreas("Signal").AxisX.TextOrientation = DataVisualization.Charting.TextOrientation.Horizontal
        chrtAdministration_UserFunction.ChartAreas("Signal").AxisX.Interval = 1
        chrtAdministration_UserFunction.ChartAreas("Signal").AxisX.LineWidth = 0
        chrtAdministration_UserFunction.ChartAreas("Signal").AxisX.Crossing = 0
        chrtAdministration_UserFunction.ChartAreas("Signal").AxisX.IsMarksNextToAxis = False
        ' X labels are hidden, so the label interval of 90 has no visible effect. The vertical
        ' grid splits 0–1000 into four sections 250 wide, with minor ticks every 125.
        chrtAdministration_UserFunction.ChartAreas("Signal").AxisX.LabelStyle.Enabled = False
        chrtAdministration_UserFunction.ChartAreas("Signal").AxisX.LabelStyle.Interval = 90
        chrtAdministration_UserFunction.ChartAreas("Signal").AxisX.Minimum = 0
        chrtAdministration_UserFunction.ChartAreas("Signal").AxisX.Maximum = 1000
        chrtAdministration_UserFunction.ChartAreas("Signal").AxisX.MajorGrid.Interval = 250
        chrtAdministration_UserFunction.ChartAreas("Signal").AxisX.MinorGrid.Interval = 250
        chrtAdministration_UserFunction.ChartAreas("Signal").AxisX.MajorTickMark.Interval = 250
        chrtAdministration_UserFunction.ChartAreas("Signal").AxisX.MinorTickMark.Interval = 125
        chrtAdministration_UserFunction.ChartAreas("Signal").AxisX.MinorGrid.Enabled = False

        ' AxisY (Primary)
        chrtAdministration_UserFunction.ChartAreas("Signal").AxisY.Title = "Signal [mV]"
        chrtAdministration_UserFunction.ChartAreas("Signal").AxisY.LineColor = cnstChartColor_Signal_P
        chrtAdministration_UserFunction.ChartAreas("Signal").AxisY.TitleForeColor = cnstChartColor_Signal_P
        chrtAdministration_UserFunction.ChartAreas("Signal").AxisY.TitleFont = New System.Drawing.Font("Arial", 8.25!, FontStyle.Bold)
        chrtAdministration_UserFunction.ChartAreas("Signal").AxisY.TextOrientation = DataVisualization.Charting.TextOrientation.Rotated270
        chrtAdministration_UserFunction.ChartAreas("Signal").AxisY.Interval = 1
        chrtAdministration_UserFunction.ChartAreas("Signal").AxisY.LineWidth = 0
        chrtAdministration_UserFunction.ChartAreas("Signal").AxisY.Crossing = 0
        chrtAdministration_UserFunction.ChartAreas("Signal").AxisY.IsMarksNextToAxis = False
        chrtAdministration_UserFunction.ChartAreas("Signal").AxisY.LabelStyle.Enabled = True
        chrtAdministration_UserFunction.ChartAreas("Signal").AxisY.LabelStyle.Format = "0"
        ' Y labels appear every 1000 mV, but grid lines and major ticks appear only every 2000, at
        ' −4000, −2000, 0, 2000 and 4000. Sample values beyond ±4000 fall outside these fixed
        ' limits.
        chrtAdministration_UserFunction.ChartAreas("Signal").AxisY.LabelStyle.Interval = 1000
        chrtAdministration_UserFunction.ChartAreas("Signal").AxisY.Minimum = -4000
        chrtAdministration_UserFunction.ChartAreas("Signal").AxisY.Maximum = 4000
        chrtAdministration_UserFunction.ChartAreas("Signal").AxisY.MajorGrid.Interval = 2000
        chrtAdministration_UserFunction.ChartAreas("Signal").AxisY.MinorGrid.Interval = 2000
        chrtAdministration_UserFunction.ChartAreas("Signal").AxisY.MajorTickMark.Interval = 2000
        chrtAdministration_UserFunction.ChartAreas("Signal").AxisY.MinorTickMark.Interval = 2000
        chrtAdministration_UserFunction.ChartAreas("Signal").AxisY.MinorGrid.Enabled = False


        ' Inseting values
        For idx = 0 To 1000 Step 1
            ' Reads indices 0 through 1000, so the array needs at least 1001 elements or an
            ' IndexOutOfRangeException is raised. AddY supplies no X value, so each point is
            ' placed by its position in the series, which lines up with the 0–1000 X range.
            chrtAdministration_UserFunction.Series("Signal").Points.AddY(arrSignalUserFunction(idx))
        Next

    End Sub

End Module
