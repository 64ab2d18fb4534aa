' Configures and fills two Windows Forms charts that share one layout: a primary Y series drawn as
' a thick line, and a secondary "Value" series on a 0 to 100 percent right-hand axis with
' gridlines every 25. prShowSignal_Speed_Acceleration plots a precomputed speed ramp over time.
' Its X range comes from genSpeedRampTimeTotal and its Y range from the ramp's start and stop
' speeds. prShowSignal_SignalDC draws a straight line that maps the output span onto the signal
' span, and can overlay a flat percentage line read from a form label. Each procedure reuses any
' existing chart area and title, but rebuilds its series, so calling it again redraws the chart
' rather than adding to it.
Imports System.Drawing.Imaging
Imports System.IO.Ports
Imports System.Reflection.Emit
Imports System.Runtime.CompilerServices
Imports System.Security.Cryptography.Pkcs
Imports System.Threading.Thread
Imports System.Timers
Imports Ionic.Zip
Imports WinSCP.Operation
Imports WinSCP

Partial Module modProcFunc

#Region "PROCEDURE"

    '------------------------------------------------------------------------------------------ prShowSignal_Speed_Acceleration
    '
    '   SCOPE       : Locale
    '   TYPE        : Procedura
    '   DESCRIZIONE : Visualizza grafico risposta
    '
    Public Sub prShowSignal_Speed_Acceleration()


        Dim iStart As UInt32
        Dim iStop As UInt32
        Dim str_SpeedAcc As String = ""


        ' Orders the two ramp speeds so iStart is the lower one, whatever direction the ramp runs.
        ' For example, start 3000 and stop 1000 give iStart 1000 and iStop 3000. Because both are
        ' UInt32, this ordering also keeps the later iStop - iStart from going below zero.
        If genSpeedRampSpeedStart < genSpeedRampSpeedStop Then
            iStart = genSpeedRampSpeedStart
            iStop = genSpeedRampSpeedStop
        Else
            iStart = genSpeedRampSpeedStop
            iStop = genSpeedRampSpeedStart
        End If

        ' Styling is applied on every call, so a chart reused after other drawing gets the same
        ' look each time.
        chrtSpeedAcc.BackColor = cnstFormColorBackground_Chart

        'INIZIALIZZA ASSI DEL GRAFICO
        If chrtSpeedAcc.ChartAreas.Count = 0 Then chrtSpeedAcc.ChartAreas.Add("SpeedAcc")
        ' The chart area and title are created only when missing, so repeated calls reuse them.
        ' The later lookups by the name "SpeedAcc" depend on that area existing.
        If chrtSpeedAcc.Titles.Count = 0 Then chrtSpeedAcc.Titles.Add("Title")

        chrtSpeedAcc.Titles(0).Text = ""
        chrtSpeedAcc.Titles(0).DockedToChartArea = "SpeedAcc"
        chrtSpeedAcc.Titles(0).Font = New Font(chrtSpeedAcc.Font.FontFamily, 12, FontStyle.Regular)

        'INIZIALIZZA SERIE DI DATI
        If chrtSpeedAcc.Series.Count <> 0 Then chrtSpeedAcc.Series.Clear()
        ' The series were just cleared, so these two are always fresh. Points from an earlier call
        ' never pile up on top of the new ones.
        chrtSpeedAcc.Series.Add("SpeedAcc")
        chrtSpeedAcc.Series.Add("Value")
        ' The ramp uses the left speed axis and "Value" uses the right percent axis (AxisY2). This
        ' is what lets the two series have different scales on one plot area.
        chrtSpeedAcc.Series("SpeedAcc").YAxisType = DataVisualization.Charting.AxisType.Primary
        chrtSpeedAcc.Series("Value").YAxisType = DataVisualization.Charting.AxisType.Secondary
        chrtSpeedAcc.Series("SpeedAcc").ChartType = DataVisualization.Charting.SeriesChartType.Line
        chrtSpeedAcc.Series("Value").ChartType = DataVisualization.Charting.SeriesChartType.Line
        chrtSpeedAcc.Series("SpeedAcc").Color = cnstChartColor_SpeedAcc_P
        chrtSpeedAcc.Series("Value").Color = cnstChartColor_SpeedAcc_S
        chrtSpeedAcc.Series("SpeedAcc").BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Solid
        chrtSpeedAcc.Series("Value").BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Solid
        chrtSpeedAcc.Series("SpeedAcc").MarkerSize = 5
        chrtSpeedAcc.Series("Value").MarkerSize = 10
        chrtSpeedAcc.Series("SpeedAcc").BorderWidth = 3
        chrtSpeedAcc.Series("Value").BorderWidth = 3

        chrtSpeedAcc.ChartAreas("SpeedAcc").AxisX.Title = "[s]"
        chrtSpeedAcc.ChartAreas("SpeedAcc").AxisX.LineColor = cnstFormColor_Chart_Text
        chrtSpeedAcc.ChartAreas("SpeedAcc").AxisX.TitleForeColor = cnstFormColor_Chart_Text
        chrtSpeedAcc.ChartAreas("SpeedAcc").AxisX.TitleFont = New Font("Arial", 8.25, FontStyle.Bold)
        chrtSpeedAcc.ChartAreas("SpeedAcc").AxisX.TextOrientation = DataVisualization.Charting.TextOrientation.Horizontal
        chrtSpeedAcc.ChartAreas("SpeedAcc").AxisX.Interval = 1
        chrtSpeedAcc.ChartAreas("SpeedAcc").AxisX.LineWidth = 0
        chrtSpeedAcc.ChartAreas("SpeedAcc").AxisX.Crossing = 0
        chrtSpeedAcc.ChartAreas("SpeedAcc").AxisX.IsMarksNextToAxis = False
        chrtSpeedAcc.ChartAreas("SpeedAcc").AxisX.LabelStyle.Enabled = True
        chrtSpeedAcc.ChartAreas("SpeedAcc").AxisY.LabelStyle.Format = "0"
        ' The time axis is split into quarters of the total ramp time. A 20 s ramp, for example,
        ' gets labels, grid and ticks every 5 s, at 0, 5, 10, 15 and 20.
        chrtSpeedAcc.ChartAreas("SpeedAcc").AxisX.LabelStyle.Interval = genSpeedRampTimeTotal / 4
        chrtSpeedAcc.ChartAreas("SpeedAcc").AxisX.Minimum = 0
        chrtSpeedAcc.ChartAreas("SpeedAcc").AxisX.Maximum = genSpeedRampTimeTotal
        chrtSpeedAcc.ChartAreas("SpeedAcc").AxisX.MajorGrid.Interval = genSpeedRampTimeTotal / 4
        chrtSpeedAcc.ChartAreas("SpeedAcc").AxisX.MinorGrid.Interval = genSpeedRampTimeTotal / 4
        chrtSpeedAcc.ChartAreas("SpeedAcc").AxisX.MajorTickMark.Interval = genSpeedRampTimeTotal / 4
        chrtSpeedAcc.ChartAreas("SpeedAcc").AxisX.MinorTickMark.Interval = genSpeedRampTimeTotal / 4
        chrtSpeedAcc.ChartAreas("SpeedAcc").AxisX.MinorGrid.Enabled = False

        chrtSpeedAcc.ChartAreas("SpeedAcc").AxisY.Title = "SPEED [rpm]"
        chrtSpeedAcc.ChartAreas("SpeedAcc").AxisY.LineColor = cnstChartColor_SpeedAcc_P
        chrtSpeedAcc.ChartAreas("SpeedAcc").AxisY.TitleForeColor = cnstChartColor_SpeedAcc_P
        chrtSpeedAcc.ChartAreas("SpeedAcc").AxisY.TitleFont = New Font("Arial", 8.25, FontStyle.Bold)
        chrtSpeedAcc.ChartAreas("SpeedAcc").AxisY.TextOrientation = DataVisualization.Charting.TextOrientation.Rotated270
        ' The speed axis is split into four equal steps between the ordered limits. A ramp from
        ' 1000 to 3000 rpm gives steps of 500, so labels show 1000, 1500, 2000, 2500 and 3000.
        chrtSpeedAcc.ChartAreas("SpeedAcc").AxisY.Interval = (iStop - iStart) / 4
        chrtSpeedAcc.ChartAreas("SpeedAcc").AxisY.LineWidth = 0
        chrtSpeedAcc.ChartAreas("SpeedAcc").AxisY.Crossing = 0
        chrtSpeedAcc.ChartAreas("SpeedAcc").AxisY.IsMarksNextToAxis = False
        chrtSpeedAcc.ChartAreas("SpeedAcc").AxisY.LabelStyle.Enabled = True
        chrtSpeedAcc.ChartAreas("SpeedAcc").AxisY.LabelStyle.Format = "0"
        chrtSpeedAcc.ChartAreas("SpeedAcc").AxisY.LabelStyle.Interval = (iStop - iStart) / 4
        ' The speed axis is clamped to exactly the ramp's range. Any plotted point outside iStart
        ' to iStop falls outside the visible area.
        chrtSpeedAcc.ChartAreas("SpeedAcc").AxisY.Minimum = iStart
        chrtSpeedAcc.ChartAreas("SpeedAcc").AxisY.Maximum = iStop
        chrtSpeedAcc.ChartAreas("SpeedAcc").AxisY.MajorGrid.Interval = (iStop - iStart) / 4
        chrtSpeedAcc.ChartAreas("SpeedAcc").AxisY.MinorGrid.Interval = (iStop - iStart) / 4
        chrtSpeedAcc.ChartAreas("SpeedAcc").AxisY.MajorTickMark.Interval = (iStop - iStart) / 4
        chrtSpeedAcc.ChartAreas("SpeedAcc").AxisY.MinorTickMark.Interval = (iStop - iStart) / 4
        chrtSpeedAcc.ChartAreas("SpeedAcc").AxisY.MinorGrid.Enabled = False

        ' The secondary axis is fixed at 0 to 100 with labels every 25, so it reads as a
        ' percentage whatever the ramp values are.
        chrtSpeedAcc.ChartAreas("SpeedAcc").AxisY2.Title = "[%]"
        chrtSpeedAcc.ChartAreas("SpeedAcc").AxisY2.LineColor = cnstChartColor_SpeedAcc_S
        chrtSpeedAcc.ChartAreas("SpeedAcc").AxisY2.TitleForeColor = cnstChartColor_SpeedAcc_S
        chrtSpeedAcc.ChartAreas("SpeedAcc").AxisY2.TitleFont = New Font("Arial", 8.25, FontStyle.Bold)
        chrtSpeedAcc.ChartAreas("SpeedAcc").AxisY2.TextOrientation = DataVisualization.Charting.TextOrientation.Rotated270
        chrtSpeedAcc.ChartAreas("SpeedAcc").AxisY2.Interval = 1
        chrtSpeedAcc.ChartAreas("SpeedAcc").AxisY2.LineWidth = 0
        chrtSpeedAcc.ChartAreas("SpeedAcc").AxisY2.Crossing = 0
        chrtSpeedAcc.ChartAreas("SpeedAcc").AxisY2.IsMarksNextToAxis = False
        chrtSpeedAcc.ChartAreas("SpeedAcc").AxisY2.LabelStyle.Enabled = True
        chrtSpeedAcc.ChartAreas("SpeedAcc").AxisY2.LabelStyle.Format = "0"
        chrtSpeedAcc.ChartAreas("SpeedAcc").AxisY2.LabelStyle.Interval = 25
        chrtSpeedAcc.ChartAreas("SpeedAcc").AxisY2.Minimum = 0
        chrtSpeedAcc.ChartAreas("SpeedAcc").AxisY2.Maximum = 100
        chrtSpeedAcc.ChartAreas("SpeedAcc").AxisY2.MajorGrid.Interval = 25
        chrtSpeedAcc.ChartAreas("SpeedAcc").AxisY2.MinorGrid.Interval = 25
        chrtSpeedAcc.ChartAreas("SpeedAcc").AxisY2.MajorTickMark.Interval = 25
        chrtSpeedAcc.ChartAreas("SpeedAcc").AxisY2.MinorTickMark.Interval = 25
        chrtSpeedAcc.ChartAreas("SpeedAcc").AxisY2.MinorGrid.Enabled = False

        ' The bounds are inclusive, so this adds 513 points, indexes 0 through 512.
        ' arrHardware_Speed_Exponential must therefore hold at least 513 entries, each carrying an
        ' X time and a Y value, filled before this is called.
        For k As Integer = 0 To 512
            chrtSpeedAcc.Series("SpeedAcc").Points.AddXY(arrHardware_Speed_Exponential(k).sAxisX_Time, arrHardware_Speed_Exponential(k).sAxisY_Value)
        Next


    End Sub

    '------------------------------------------------------------------------------------------ prShowSignal_SignalDC
    '
    '   SCOPE       : Locale
    '   TYPE        : Procedura
    '   DESCRIZIONE : Visualizza grafico risposta
    '
    Public Sub prShowSignal_SignalDC()

        ' The setup below follows the same pattern as the speed chart. Here the X range comes from
        ' the output limits and the Y range from iSignalDCMin and iSignalDCMax.
        chrtSignalDC.BackColor = cnstFormColorBackground_Chart

        'INIZIALIZZA ASSI DEL GRAFICO
        If chrtSignalDC.ChartAreas.Count = 0 Then chrtSignalDC.ChartAreas.Add("SignalDC")
        ' The title is added only if missing, so repeated calls keep one title docked to the
        ' "SignalDC" area.
        If chrtSignalDC.Titles.Count = 0 Then chrtSignalDC.Titles.Add("Title")
        chrtSignalDC.Titles(0).Text = ""
        chrtSignalDC.Titles(0).DockedToChartArea = "SignalDC"
        chrtSignalDC.Titles(0).Font = New Font(chrtSignalDC.Font.FontFamily, 12, FontStyle.Regular)

        'INIZIALIZZA SERIE DI DATI
        If chrtSignalDC.Series.Count <> 0 Then chrtSignalDC.Series.Clear()
        ' Rebuilding both series on each call makes the line and the percentage overlay always
        ' match the current calculator inputs.
        chrtSignalDC.Series.Add("SignalDC")
        chrtSignalDC.Series.Add("Value")
        chrtSignalDC.Series("SignalDC").YAxisType = DataVisualization.Charting.AxisType.Primary
        chrtSignalDC.Series("Value").YAxisType = DataVisualization.Charting.AxisType.Secondary
        chrtSignalDC.Series("SignalDC").ChartType = DataVisualization.Charting.SeriesChartType.Line
        chrtSignalDC.Series("Value").ChartType = DataVisualization.Charting.SeriesChartType.Line
        chrtSignalDC.Series("SignalDC").Color = cnstChartColor_SignalDC_P
        chrtSignalDC.Series("Value").Color = cnstChartColor_SignalDC_S
        chrtSignalDC.Series("SignalDC").BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Solid
        chrtSignalDC.Series("Value").BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Solid
        chrtSignalDC.Series("SignalDC").MarkerSize = 5
        chrtSignalDC.Series("Value").MarkerSize = 10
        chrtSignalDC.Series("SignalDC").BorderWidth = 3
        chrtSignalDC.Series("Value").BorderWidth = 3


        ' The X axis is labelled in millimetres and spans the output limits, with two decimal
        ' places and labels every 2 units.
        chrtSignalDC.ChartAreas("SignalDC").AxisX.Title = "[mm]"
        chrtSignalDC.ChartAreas("SignalDC").AxisX.LineColor = cnstFormColor_Chart_Text
        chrtSignalDC.ChartAreas("SignalDC").AxisX.TitleForeColor = cnstFormColor_Chart_Text
        chrtSignalDC.ChartAreas("SignalDC").AxisX.TitleFont = New Font("Arial", 8.25, FontStyle.Bold)
        chrtSignalDC.ChartAreas("SignalDC").AxisX.TextOrientation = DataVisualization.Charting.TextOrientation.Horizontal
        chrtSignalDC.ChartAreas("SignalDC").AxisX.Interval = 1
        chrtSignalDC.ChartAreas("SignalDC").AxisX.LineWidth = 0
        chrtSignalDC.ChartAreas("SignalDC").AxisX.Crossing = 0
        chrtSignalDC.ChartAreas("SignalDC").AxisX.IsMarksNextToAxis = False
        chrtSignalDC.ChartAreas("SignalDC").AxisX.LabelStyle.Enabled = True
        chrtSignalDC.ChartAreas("SignalDC").AxisX.LabelStyle.Format = "0.00"
        chrtSignalDC.ChartAreas("SignalDC").AxisX.LabelStyle.Interval = 2
        ' The X range is set exactly to the output limits. These are the same bounds the plotting
        ' loops below walk through.
        chrtSignalDC.ChartAreas("SignalDC").AxisX.Minimum = genCalculatorSignalDCMin_Output
        chrtSignalDC.ChartAreas("SignalDC").AxisX.Maximum = genCalculatorSignalDCMax_Output
        chrtSignalDC.ChartAreas("SignalDC").AxisX.MajorGrid.Interval = 2
        chrtSignalDC.ChartAreas("SignalDC").AxisX.MinorGrid.Interval = 2
        chrtSignalDC.ChartAreas("SignalDC").AxisX.MajorTickMark.Interval = 2
        chrtSignalDC.ChartAreas("SignalDC").AxisX.MinorTickMark.Interval = 2
        chrtSignalDC.ChartAreas("SignalDC").AxisX.MinorGrid.Enabled = False
        chrtSignalDC.ChartAreas("SignalDC").AxisX.IsReversed = False

        chrtSignalDC.ChartAreas("SignalDC").AxisY.Title = "Signal [V]"
        chrtSignalDC.ChartAreas("SignalDC").AxisY.LineColor = cnstChartColor_SignalDC_P
        chrtSignalDC.ChartAreas("SignalDC").AxisY.TitleForeColor = cnstChartColor_SignalDC_P
        chrtSignalDC.ChartAreas("SignalDC").AxisY.TitleFont = New Font("Arial", 8.25, FontStyle.Bold)
        chrtSignalDC.ChartAreas("SignalDC").AxisY.TextOrientation = DataVisualization.Charting.TextOrientation.Rotated270
        chrtSignalDC.ChartAreas("SignalDC").AxisY.Interval = 1
        chrtSignalDC.ChartAreas("SignalDC").AxisY.LineWidth = 0
        ' The Y axis crossing uses the input minimum, while the Y range itself uses iSignalDCMin
        ' and iSignalDCMax.
        chrtSignalDC.ChartAreas("SignalDC").AxisY.Crossing = genCalculatorSignalDCMin_Input
        chrtSignalDC.ChartAreas("SignalDC").AxisY.IsMarksNextToAxis = False
        chrtSignalDC.ChartAreas("SignalDC").AxisY.LabelStyle.Enabled = True
        chrtSignalDC.ChartAreas("SignalDC").AxisY.LabelStyle.Format = "0"
        chrtSignalDC.ChartAreas("SignalDC").AxisY.LabelStyle.Interval = 2
        ' The signal axis spans iSignalDCMin to iSignalDCMax, with labels and major grid every 2
        ' volts.
        chrtSignalDC.ChartAreas("SignalDC").AxisY.Minimum = iSignalDCMin
        chrtSignalDC.ChartAreas("SignalDC").AxisY.Maximum = iSignalDCMax
        chrtSignalDC.ChartAreas("SignalDC").AxisY.MajorGrid.Interval = 2
        chrtSignalDC.ChartAreas("SignalDC").AxisY.MinorGrid.Interval = 2
        chrtSignalDC.ChartAreas("SignalDC").AxisY.MajorTickMark.Interval = 2
        chrtSignalDC.ChartAreas("SignalDC").AxisY.MinorTickMark.Interval = 2
        chrtSignalDC.ChartAreas("SignalDC").AxisY.MinorGrid.Enabled = False

        chrtSignalDC.ChartAreas("SignalDC").AxisY2.Title = "[%]"
        chrtSignalDC.ChartAreas("SignalDC").AxisY2.LineColor = cnstChartColor_SignalDC_S
        chrtSignalDC.ChartAreas("SignalDC").AxisY2.TitleForeColor = cnstChartColor_SignalDC_S
        chrtSignalDC.ChartAreas("SignalDC").AxisY2.TitleFont = New Font("Arial", 8.25, FontStyle.Bold)
        chrtSignalDC.ChartAreas("SignalDC").AxisY2.TextOrientation = DataVisualization.Charting.TextOrientation.Rotated270
        chrtSignalDC.ChartAreas("SignalDC").AxisY2.Interval = 1
        chrtSignalDC.ChartAreas("SignalDC").AxisY2.LineWidth = 0
        chrtSignalDC.ChartAreas("SignalDC").AxisY2.Crossing = 0
        chrtSignalDC.ChartAreas("SignalDC").AxisY2.IsMarksNextToAxis = False
        chrtSignalDC.ChartAreas("SignalDC").AxisY2.LabelStyle.Enabled = True
        ' The percent axis is reversed, so 0 % sits at the top and 100 % at the bottom. A higher
        ' percentage from the label therefore plots lower on the chart.
        chrtSignalDC.ChartAreas("SignalDC").AxisY2.IsReversed = True
        chrtSignalDC.ChartAreas("SignalDC").AxisY2.LabelStyle.Format = "0"
        chrtSignalDC.ChartAreas("SignalDC").AxisY2.LabelStyle.Interval = 25
        chrtSignalDC.ChartAreas("SignalDC").AxisY2.Minimum = 0
        chrtSignalDC.ChartAreas("SignalDC").AxisY2.Maximum = 100
        chrtSignalDC.ChartAreas("SignalDC").AxisY2.MajorGrid.Interval = 25
        chrtSignalDC.ChartAreas("SignalDC").AxisY2.MinorGrid.Interval = 25
        chrtSignalDC.ChartAreas("SignalDC").AxisY2.MajorTickMark.Interval = 25
        chrtSignalDC.ChartAreas("SignalDC").AxisY2.MinorTickMark.Interval = 25
        chrtSignalDC.ChartAreas("SignalDC").AxisY2.MinorGrid.Enabled = False


        Dim HZ As String = ""
        ' The loop visits each integer output from the minimum to the maximum, both included, and
        ' adds one point per step.
        For k As Integer = genCalculatorSignalDCMin_Output To genCalculatorSignalDCMax_Output
            If Not chkboxCalculatorSignalDC_Inversion.Checked Then
                ' This is a straight line from (Min_Output, iSignalDCMax) down to (Max_Output,
                ' iSignalDCMin). The slope is (iSignalDCMin - iSignalDCMax) / (Max_Output -
                ' Min_Output). For example, outputs 0 to 10 with signals 0 to 10 give, at k = 4,
                ' (-10 / 10) * 4 + 10 = 6. When the inversion checkbox is checked, no point is
                ' added.
                chrtSignalDC.Series("SignalDC").Points.AddXY(k, ((iSignalDCMin - iSignalDCMax) / (genCalculatorSignalDCMax_Output - genCalculatorSignalDCMin_Output)) * (k - genCalculatorSignalDCMin_Output) + iSignalDCMax)
            Else
                'asse di inversione
            End If
        Next

        ' With an empty label, the procedure stops here and the "Value" series stays empty, so
        ' only the signal line is shown.
        If lblCalculatorSignalDCValuePercentageInfo_Output.Text = "" Then Exit Sub
        ' This walks the same output range as the signal line, so the overlay covers the full
        ' width of the chart.
        For k As Integer = genCalculatorSignalDCMin_Output To genCalculatorSignalDCMax_Output
            If Not chkboxCalculatorSignalDC_Inversion.Checked Then
                ' Every point gets the same Y, so "Value" draws a horizontal line on the reversed
                ' percent axis. CDec parses the label using the current culture's number format,
                ' and fails if the text is not a valid number.
                chrtSignalDC.Series("Value").Points.AddXY(k, CDec(lblCalculatorSignalDCValuePercentageInfo_Output.Text))
            Else
                'asse di inversione
            End If
        Next

    End Sub

#End Region

End Module
