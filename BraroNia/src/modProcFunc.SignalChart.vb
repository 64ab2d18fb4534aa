Option Explicit On
Option Strict On
Option Infer Off

Imports GlobalFunctions.modGeneral
Imports BraroNia.modConstant
Imports BraroNia.modVariable
Imports BraroNia.modMessageBox
Imports BraroNia.modProcGeneral
Imports BraroNia.modProcRegistry
Imports BraroNia.modProcPlunger
Imports BraroNia.modProcHardware
Imports BraroNia.modProcFlowControl
Imports BraroNia.modProcChart

Imports System.IO.File
Imports System.IO.Directory

Partial Module modProcFunc


#Region "Signal"

    ''' <summary>
    ''' Rebuilds the preview chart for the current hardware mode. Every trace is sampled from index
    ''' -250 to 1250. That gives 1501 points, and one waveform period is 1000 points. The preview
    ''' therefore shows a quarter period before the start, one full period, and half a period after
    ''' it. In both modes the key pulse is drawn on the secondary Y axis, so its volt scale stays
    ''' independent of the signal scale.
    ''' </summary>
    Public Sub prShowSignal()
        Dim index As Integer
        Dim int_Angle_Steps As Integer
        Dim int_Angle_Skip_High_Start As Integer
        Dim int_Angle_Skip_Low_Start As Integer
        Dim int_Angle_Skip_High_End As Integer

        ' Only "SIGNAL" and "CURRENT" draw anything. Any other mode leaves the chart exactly as
        ' the last call left it.
        Select Case txtHardwareMode
            Case "SIGNAL"
                ' The voltage Y axis spans two amplitudes on each side of the offset, with a grid
                ' line at every amplitude. For example, amplitude 500 and offset 1 give a range of
                ' 0 V to 2 V with lines every 0.5 V. The X axis has major grid lines every 250
                ' points, which is a quarter period.
                With chrtSignalOverview
                    'Set Chart background color
                    .BackColor = cnstFormColorBackground_Chart

                    'Create Chart Area for Signal and Key Pulse
                    If .ChartAreas.Count = 0 Then
                        ' The chart area and the title are created only on the first call and
                        ' reused afterwards. Later lookups such as Item("Signal") and
                        ' DockedToChartArea depend on this exact name.
                        .ChartAreas.Add("Signal")
                    End If

                    'Create Title for Signal Overview Chart
                    If .Titles.Count = 0 Then
                        .Titles.Add("Title")
                    End If
                    ' The title is set to the user function name only when the shape is the user
                    ' signal. In every other case it is reset to empty, so a name from an earlier
                    ' preview does not linger.
                    If genSignalSignalShape = My.Settings.cnstSignalShape_UserSignal Then
                        .Titles.Item(0).Text = txtHardware_UserFunction
                    Else
                        .Titles.Item(0).Text = ""
                    End If
                    .Titles.Item(0).DockedToChartArea = "Signal"
                    .Titles.Item(0).Font = New Font(.Font.FontFamily, 12, FontStyle.Regular)

                    'Create Series for Signal and Key Pulse
                    If .Series.Count <> 0 Then
                        ' The series are cleared and added again on every call, so a redraw
                        ' replaces the points instead of appending to them. The names "Signal" and
                        ' "KP" must match every Item lookup below.
                        .Series.Clear()
                    End If
                    .Series.Add("Signal")
                    .Series.Add("KP")

                    'Assign Y Axis Type for all Series
                    .Series.Item("Signal").YAxisType = DataVisualization.Charting.AxisType.Primary
                    ' KP uses the secondary axis, which is scaled from the key level limits rather
                    ' than from the signal amplitude.
                    .Series.Item("KP").YAxisType = DataVisualization.Charting.AxisType.Secondary

                    'Set Chart Type for all Series
                    .Series.Item("Signal").ChartType = DataVisualization.Charting.SeriesChartType.Line
                    .Series.Item("KP").ChartType = DataVisualization.Charting.SeriesChartType.Line

                    'Set color for Signal and Key pulse
                    .Series.Item("Signal").Color = cnstChartColor_Signal_P
                    .Series.Item("KP").Color = cnstChartColor_Signal_S

                    'Set border style for all Series
                    .Series.Item("Signal").BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Solid
                    .Series.Item("KP").BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Solid

                    'Set Marker Size for all Series
                    .Series.Item("Signal").MarkerSize = 5
                    .Series.Item("KP").MarkerSize = 2

                    'Set Border Width for all Series
                    .Series.Item("Signal").BorderWidth = 3
                    .Series.Item("KP").BorderWidth = 3

                    ''''Begin: Configure X Axis of chart area "Signal"

                    'Set X Axis Title
                    .ChartAreas.Item("Signal").AxisX.Title = "T"

                    'set X Axis Line Color
                    .ChartAreas.Item("Signal").AxisX.LineColor = cnstFormColor_Chart_Text

                    'Set X Axis Title Color
                    .ChartAreas.Item("Signal").AxisX.TitleForeColor = cnstFormColor_Chart_Text

                    'Set X Axis Title Font
                    .ChartAreas.Item("Signal").AxisX.TitleFont = New Font("Arial", 8.25, FontStyle.Bold)

                    'Set Orientation of X Axis Title to Horizontal
                    .ChartAreas.Item("Signal").AxisX.TextOrientation = DataVisualization.Charting.TextOrientation.Horizontal

                    'Set Minimum Interval on X Axis
                    .ChartAreas.Item("Signal").AxisX.Interval = 1

                    'Set X Axis Cap Line Width to 0
                    .ChartAreas.Item("Signal").AxisX.LineWidth = 0

                    'X Axis cross Y Axis at 0
                    .ChartAreas.Item("Signal").AxisX.Crossing = 0

                    'Set X Axis Label doesn't follow X Axis Position
                    .ChartAreas.Item("Signal").AxisX.IsMarksNextToAxis = False

                    'Disable X Axis Value Labels
                    .ChartAreas.Item("Signal").AxisX.LabelStyle.Enabled = False

                    'Set Interval of X Axis Value Labels
                    .ChartAreas.Item("Signal").AxisX.LabelStyle.Interval = 90

                    'Set X Axis Minimum to 0
                    .ChartAreas.Item("Signal").AxisX.Minimum = 0
                    'Set X Axis Maximum to 1500
                    .ChartAreas.Item("Signal").AxisX.Maximum = 1500
                    'Set X Axis Major Grid Interval
                    .ChartAreas.Item("Signal").AxisX.MajorGrid.Interval = 250
                    'Set X Axis Minor Grid Interval
                    .ChartAreas.Item("Signal").AxisX.MinorGrid.Interval = 250
                    'Set X Axis Major Tick Mark Interval
                    .ChartAreas.Item("Signal").AxisX.MajorTickMark.Interval = 250
                    'Set X Axis Minor Tick Mark Interval
                    .ChartAreas.Item("Signal").AxisX.MinorTickMark.Interval = 125
                    'Disable X Axis Minor Grid
                    .ChartAreas.Item("Signal").AxisX.MinorGrid.Enabled = False

                    ''''End: Configure X Axis of chart area "Signal"

                    ''''Begin: Configure Y Axis of chart area "Signal"

                    'Set Y Axis Title
                    .ChartAreas.Item("Signal").AxisY.Title = "Signal [V]"

                    'Set Y Axis Line Color same as Series Line Color
                    .ChartAreas.Item("Signal").AxisY.LineColor = cnstChartColor_Signal_P

                    'Set Y Axis Title Color same as Series Line Color
                    .ChartAreas.Item("Signal").AxisY.TitleForeColor = cnstChartColor_Signal_P

                    'Set Y Axis Title Font
                    .ChartAreas.Item("Signal").AxisY.TitleFont = New Font("Arial", 8.25, FontStyle.Bold)

                    'Set Orientation of Y Axis Title to Vertical
                    .ChartAreas.Item("Signal").AxisY.TextOrientation = DataVisualization.Charting.TextOrientation.Rotated270

                    'Set Minimum Interval on Y Axis
                    .ChartAreas.Item("Signal").AxisY.Interval = 1

                    'Set Y Axis Cap Line Width to 0
                    .ChartAreas.Item("Signal").AxisY.LineWidth = 0

                    'Y Axis cross X Axis at 0
                    .ChartAreas.Item("Signal").AxisY.Crossing = 0

                    'Set Y Axis not follow addressee
                    .ChartAreas.Item("Signal").AxisY.IsMarksNextToAxis = False

                    'Enable Y Axis Value Labels
                    .ChartAreas.Item("Signal").AxisY.LabelStyle.Enabled = True

                    'Set 3 decimal places Y Axis Value Labels
                    .ChartAreas.Item("Signal").AxisY.LabelStyle.Format = "0.000"

                    'Set Interval of Y Axis Value Labels
                    .ChartAreas.Item("Signal").AxisY.LabelStyle.Interval = genSignalAmplitude / 1000

                    'Set Y Axis Minimum
                    .ChartAreas.Item("Signal").AxisY.Minimum = genSignalDCoffset - (genSignalAmplitude / 1000 * 2)
                    'Set Y Axis Maximum
                    .ChartAreas.Item("Signal").AxisY.Maximum = genSignalDCoffset + (genSignalAmplitude / 1000 * 2)

                    'Set Y Axis Major Grid Interval
                    .ChartAreas.Item("Signal").AxisY.MajorGrid.Interval = genSignalAmplitude / 1000
                    'Set Y Axis Minor Grid Interval
                    .ChartAreas.Item("Signal").AxisY.MinorGrid.Interval = genSignalAmplitude / 1000
                    'Set Y Axis Major Tick Mark Interval
                    .ChartAreas.Item("Signal").AxisY.MajorTickMark.Interval = genSignalAmplitude / 1000
                    'Set Y Axis Minor Tick Mark Interval
                    .ChartAreas.Item("Signal").AxisY.MinorTickMark.Interval = genSignalAmplitude / 1000
                    'Disable Y Axis Minor Grid
                    .ChartAreas.Item("Signal").AxisY.MinorGrid.Enabled = False

                    ''''End: Configure Y Axis of chart area "Signal"

                    ''''Begin: Configure Y Axis2 of chart area "Signal"

                    'Set Y Axis Title
                    .ChartAreas.Item("Signal").AxisY2.Title = "KP [V]"

                    'Set Y Axis Line Color same as Series Line Color
                    .ChartAreas.Item("Signal").AxisY2.LineColor = cnstChartColor_Signal_S

                    'Set Y Axis Title Color same as Series Line Color
                    .ChartAreas.Item("Signal").AxisY2.TitleForeColor = cnstChartColor_Signal_S

                    'Set Y Axis Title Font
                    .ChartAreas.Item("Signal").AxisY2.TitleFont = New Font("Arial", 8.25, FontStyle.Bold)

                    'Set Orientation of Y Axis Title to Vertical
                    .ChartAreas.Item("Signal").AxisY2.TextOrientation = DataVisualization.Charting.TextOrientation.Rotated270

                    'Set Minimum Interval on Y Axis
                    .ChartAreas.Item("Signal").AxisY2.Interval = 1

                    'Set Y Axis Cap Line Width to 0
                    .ChartAreas.Item("Signal").AxisY2.LineWidth = 0

                    'Y Axis cross X Axis at 0
                    .ChartAreas.Item("Signal").AxisY2.Crossing = 0

                    'Set Y Axis not follow addressee
                    .ChartAreas.Item("Signal").AxisY2.IsMarksNextToAxis = False

                    'Enable Y Axis Value Labels
                    .ChartAreas.Item("Signal").AxisY2.LabelStyle.Enabled = True

                    'Set 1 decimal place Y Axis Value Labels
                    .ChartAreas.Item("Signal").AxisY2.LabelStyle.Format = "0.0"

                    'Set Interval of Y Axis Value Labels
                    .ChartAreas.Item("Signal").AxisY2.LabelStyle.Interval = 15

                    'Set Y Axis Minimum
                    .ChartAreas.Item("Signal").AxisY2.Minimum = My.Settings.cnstSignalKeyLevelLow_Min - 8
                    'Set Y Axis Maximum
                    .ChartAreas.Item("Signal").AxisY2.Maximum = My.Settings.cnstSignalKeyLevelHigh_Max + 8

                    'Set Y Axis Major Grid Interval
                    .ChartAreas.Item("Signal").AxisY2.MajorGrid.Interval = 15
                    'Set Y Axis Minor Grid Interval
                    .ChartAreas.Item("Signal").AxisY2.MinorGrid.Interval = 1
                    'Set Y Axis Major Tick Mark Interval
                    .ChartAreas.Item("Signal").AxisY2.MajorTickMark.Interval = 2
                    'Set Y Axis Minor Tick Mark Interval
                    .ChartAreas.Item("Signal").AxisY2.MinorTickMark.Interval = 2
                    'Disable Y Axis Minor Grid
                    .ChartAreas.Item("Signal").AxisY2.MinorGrid.Enabled = False

                    'Create Key Pulse points for series "KP"
                    If genSignalKeyPulseLength = 0 Then
                        ' The factor 2.7777777777777777 is 1000 / 360 and converts the key angle
                        ' in degrees into points of one 1000-point period. For example, 90 degrees
                        ' gives 250 points. CInt rounds to the nearest integer, with halves going
                        ' to even. The high level runs from -250 up to the point just before the
                        ' angle.
                        int_Angle_Steps = CInt(2.7777777777777777 * genSignalKeyAngle - 1)
                        For index = -250 To int_Angle_Steps
                            .Series.Item("KP").Points.AddY(genSignalKeyLevelHigh)
                        Next

                        ' With a zero pulse length, the start and end of this loop are equal, so
                        ' it adds exactly one low point at the key angle.
                        int_Angle_Skip_High_Start = CInt(2.7777777777777777 * genSignalKeyAngle)
                        int_Angle_Skip_Low_Start = CInt(2.7777777777777777 * genSignalKeyAngle)
                        For index = int_Angle_Skip_High_Start To int_Angle_Skip_Low_Start
                            .Series.Item("KP").Points.AddY(genSignalKeyLevelLow)
                        Next

                        ' The high level resumes at the key angle and holds until the last index,
                        ' 1250.
                        int_Angle_Skip_High_End = CInt(2.7777777777777777 * genSignalKeyAngle)
                        For index = int_Angle_Skip_High_End To 1250
                            .Series.Item("KP").Points.AddY(genSignalKeyLevelHigh)
                        Next

                    Else
                        ' A pulse length unit spans 10 points. For example, angle 90 and length 5
                        ' place the low level on points 250 to 299. When the pulse would end past
                        ' 1250, neither branch adds anything and the KP series stays empty.
                        If 2.7777777777777777 * genSignalKeyAngle + 10 * genSignalKeyPulseLength <= 1250 Then
                            ' The high level covers the points before the key angle, starting at
                            ' -250 so that it lines up with the start of the signal trace.
                            int_Angle_Steps = CInt(2.7777777777777777 * genSignalKeyAngle - 1)
                            For index = -250 To int_Angle_Steps
                                .Series.Item("KP").Points.AddY(genSignalKeyLevelHigh)
                            Next

                            int_Angle_Skip_High_Start = CInt(2.7777777777777777 * genSignalKeyAngle)
                            ' The low section ends one point before angle points plus 10 × length.
                            ' For example, 250 + 50 - 1 = 299.
                            int_Angle_Skip_Low_Start = CInt(2.7777777777777777 * genSignalKeyAngle + 10 * genSignalKeyPulseLength - 1)
                            For index = int_Angle_Skip_High_Start To int_Angle_Skip_Low_Start
                                .Series.Item("KP").Points.AddY(genSignalKeyLevelLow)
                            Next

                            ' The high level resumes right after the pulse. In the example above
                            ' that is point 300, and it holds through 1250.
                            int_Angle_Skip_High_End = CInt(2.7777777777777777 * genSignalKeyAngle + 10 * genSignalKeyPulseLength)
                            For index = int_Angle_Skip_High_End To 1250
                                .Series.Item("KP").Points.AddY(genSignalKeyLevelHigh)
                            Next

                        Else

                        End If
                    End If

                    'Set Signal Shape for series "Signal"
                    Select Case genSignalSignalShape
                        Case My.Settings.cnstSignalShape_Sine
                            For index = -250 To 1250
                                ' One full sine cycle spans 1000 points, so index 250 is the
                                ' positive peak and index -250 is the negative peak. The amplitude
                                ' is divided by 1000 to plot on the volt scale, while the offset
                                ' is added unscaled.
                                .Series.Item("Signal").Points.AddY((Math.Sin(index * Math.PI * 2 / 1000)) * genSignalAmplitude / 1000 + genSignalDCoffset)
                            Next
                        ' The square wave is high from 0 to 499 and low from 500 to 999, so its
                        ' edges fall on the quarter-period grid lines. The lead-in before 0 is low
                        ' and the tail after 1000 is high, matching one period earlier and later.
                        Case My.Settings.cnstSignalShape_Square
                            For index = -250 To -1
                                .Series.Item("Signal").Points.AddY((-1) * genSignalAmplitude / 1000 + genSignalDCoffset)    '-250 - -1
                            Next
                            For index = 0 To 249
                                .Series.Item("Signal").Points.AddY((1) * genSignalAmplitude / 1000 + genSignalDCoffset)    '0 - 249
                            Next
                            For index = 250 To 499
                                .Series.Item("Signal").Points.AddY((1) * genSignalAmplitude / 1000 + genSignalDCoffset)    '250 - 499
                            Next
                            For index = 500 To 749
                                .Series.Item("Signal").Points.AddY((-1) * genSignalAmplitude / 1000 + genSignalDCoffset)   '500 - 749
                            Next
                            For index = 750 To 999
                                .Series.Item("Signal").Points.AddY((-1) * genSignalAmplitude / 1000 + genSignalDCoffset)   '750 - 999
                            Next
                            For index = 1000 To 1250
                                .Series.Item("Signal").Points.AddY((1) * genSignalAmplitude / 1000 + genSignalDCoffset)    '1000 - 1250 End of sequence
                            Next
                        ' The triangle rises by amplitude / 250 per point. It goes from -A at
                        ' index -250 to +A at 250, falls to -A at 750, and rises back to +A at
                        ' 1250.
                        Case My.Settings.cnstSignalShape_Triangle
                            For index = -250 To -1
                                .Series.Item("Signal").Points.AddY(genSignalAmplitude / 1000 / 250.0 * index + genSignalDCoffset)
                            Next
                            For index = 0 To 249
                                .Series.Item("Signal").Points.AddY(genSignalAmplitude / 1000 / 250.0 * index + genSignalDCoffset)
                            Next
                            For index = 250 To 499
                                ' 2A minus the slope times the index gives +A at 250 and -A at
                                ' 750, which continues the peak at index 250 into the falling
                                ' edge.
                                .Series.Item("Signal").Points.AddY(2 * genSignalAmplitude / 1000 + (-1 * genSignalAmplitude / 1000 / 250.0 * index) + genSignalDCoffset)
                            Next
                            For index = 500 To 749
                                .Series.Item("Signal").Points.AddY(2 * genSignalAmplitude / 1000 + (-1 * genSignalAmplitude / 1000 / 250.0 * index) + genSignalDCoffset)
                            Next
                            For index = 750 To 999
                                ' -4A plus the slope times the index gives -A at 750, 0 at 1000
                                ' and +A at 1250, so the rising edge joins the falling one.
                                .Series.Item("Signal").Points.AddY(-4 * genSignalAmplitude / 1000 + ((genSignalAmplitude) / 1000 / 250.0) * index + genSignalDCoffset)
                            Next
                            For index = 1000 To 1250
                                .Series.Item("Signal").Points.AddY(-4 * genSignalAmplitude / 1000 + ((genSignalAmplitude) / 1000 / 250.0) * index + genSignalDCoffset)
                            Next
                        ' The saw wave rises by amplitude / 500 per point, so it climbs a full 2A
                        ' over one 1000-point period. It starts at -A/2 at index -250.
                        Case My.Settings.cnstSignalShape_Saw
                            For index = -250 To -1
                                .Series.Item("Signal").Points.AddY(genSignalAmplitude / 1000 / 500.0 * index + genSignalDCoffset)
                            Next
                            For index = 0 To 249
                                .Series.Item("Signal").Points.AddY(genSignalAmplitude / 1000 / 500.0 * index + genSignalDCoffset)
                            Next
                            For index = 250 To 499
                                .Series.Item("Signal").Points.AddY(genSignalAmplitude / 1000 / 500.0 * index + genSignalDCoffset)
                            Next
                            For index = 500 To 749
                                ' Subtracting 2A drops the ramp from +A back to -A near index 500.
                                ' The ramp then climbs again and reaches +A/2 at 1250.
                                .Series.Item("Signal").Points.AddY(genSignalAmplitude / 1000 / 500.0 * index - 2 * genSignalAmplitude / 1000 + genSignalDCoffset)
                            Next
                            For index = 750 To 999
                                .Series.Item("Signal").Points.AddY(genSignalAmplitude / 1000 / 500.0 * index - 2 * genSignalAmplitude / 1000 + genSignalDCoffset)
                            Next
                            For index = 1000 To 1250
                                .Series.Item("Signal").Points.AddY(genSignalAmplitude / 1000 / 500.0 * index - 2 * genSignalAmplitude / 1000 + genSignalDCoffset)
                            Next
                        ' With the output off, only the DC offset is drawn, as a flat line.
                        Case My.Settings.cnstSignalShape_Off
                            For index = -250 To 1250
                                .Series.Item("Signal").Points.AddY(genSignalDCoffset)
                            Next
                        ' The user function is indexed 0 to 999 as one period. Indices before 0
                        ' read from the end of the period (index + 1000), and indices from 1000 on
                        ' read from its start (index - 1000), so the preview wraps around.
                        Case My.Settings.cnstSignalShape_UserSignal
                            For index = -250 To -1
                                ' The samples are scaled relative to the maximum amplitude
                                ' setting. A sample equal to cnstSignalAmplitude_Max plots at
                                ' exactly amplitude / 1000 V above the offset, and a sample of
                                ' half that value plots at half of it.
                                .Series.Item("Signal").Points.AddY(arrSignalUserFunction(index + 1000) * genSignalAmplitude / My.Settings.cnstSignalAmplitude_Max / 1000 + genSignalDCoffset)
                            Next
                            For index = 0 To 999
                                .Series.Item("Signal").Points.AddY(arrSignalUserFunction(index) * genSignalAmplitude / My.Settings.cnstSignalAmplitude_Max / 1000 + genSignalDCoffset)
                            Next
                            ' These indices map back onto 0 to 250 of the stored period.
                            For index = 1000 To 1250
                                .Series.Item("Signal").Points.AddY(arrSignalUserFunction(index - 1000) * genSignalAmplitude / My.Settings.cnstSignalAmplitude_Max / 1000 + genSignalDCoffset)
                            Next

                        ' For an unknown shape the Signal series stays empty, while the KP trace
                        ' is still drawn.
                        Case Else
                            'Do nothing
                    End Select

                End With
            ' Current mode follows the same layout as voltage mode. The difference is that the
            ' amplitude and offset are used as stored, in mA, without the division by 1000, and
            ' the colors come from the current palette.
            Case "CURRENT"
                With chrtSignalOverview
                    'Set Chart background color
                    .BackColor = cnstFormColorBackground_Chart

                    'Create Chart Area for Signal and Key Pulse
                    If .ChartAreas.Count = 0 Then
                        .ChartAreas.Add("Signal")
                    End If

                    'Create Title for Signal Overview Chart
                    If .Titles.Count = 0 Then
                        .Titles.Add("Title")
                    End If
                    ' Current mode takes its shape from genCurrentSignalShape, so the title
                    ' follows that setting and not the voltage shape.
                    If genCurrentSignalShape = My.Settings.cnstSignalShape_UserSignal Then
                        .Titles.Item(0).Text = txtHardware_UserFunction
                    Else
                        .Titles.Item(0).Text = ""
                    End If
                    .Titles.Item(0).DockedToChartArea = "Signal"
                    .Titles.Item(0).Font = New Font(.Font.FontFamily, 12, FontStyle.Regular)

                    'Create Series for Signal and Key Pulse
                    If .Series.Count <> 0 Then
                        .Series.Clear()
                    End If
                    .Series.Add("Signal")
                    .Series.Add("KP")

                    'Assign Y Axis Type for all Series
                    .Series.Item("Signal").YAxisType = DataVisualization.Charting.AxisType.Primary
                    .Series.Item("KP").YAxisType = DataVisualization.Charting.AxisType.Secondary

                    'Set Chart Type for all Series
                    .Series.Item("Signal").ChartType = DataVisualization.Charting.SeriesChartType.Line
                    .Series.Item("KP").ChartType = DataVisualization.Charting.SeriesChartType.Line

                    'Set color for Signal and Key pulse
                    .Series.Item("Signal").Color = cnstChartColor_Current_P
                    .Series.Item("KP").Color = cnstChartColor_Current_S

                    'Set border style for all Series
                    .Series.Item("Signal").BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Solid
                    .Series.Item("KP").BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Solid

                    'Set Marker Size for all Series
                    .Series.Item("Signal").MarkerSize = 5
                    .Series.Item("KP").MarkerSize = 2

                    'Set Border Width for all Series
                    .Series.Item("Signal").BorderWidth = 3
                    .Series.Item("KP").BorderWidth = 3

                    ''''Begin: Configure X Axis of chart area "Signal"

                    'Set X Axis Title
                    .ChartAreas.Item("Signal").AxisX.Title = "T"

                    'set X Axis Line Color
                    .ChartAreas.Item("Signal").AxisX.LineColor = cnstFormColor_Chart_Text

                    'Set X Axis Title Color
                    .ChartAreas.Item("Signal").AxisX.TitleForeColor = cnstFormColor_Chart_Text

                    'Set X Axis Title Font
                    .ChartAreas.Item("Signal").AxisX.TitleFont = New Font("Arial", 8.25, FontStyle.Bold)

                    'Set Orientation of X Axis Title to Horizontal
                    .ChartAreas.Item("Signal").AxisX.TextOrientation = DataVisualization.Charting.TextOrientation.Horizontal

                    'Set Minimum Interval on X Axis
                    .ChartAreas.Item("Signal").AxisX.Interval = 1

                    'Set X Axis Cap Line Width to 0
                    .ChartAreas.Item("Signal").AxisX.LineWidth = 0

                    'X Axis cross Y Axis at 0
                    .ChartAreas.Item("Signal").AxisX.Crossing = 0

                    'Set X Axis Label doesn't follow X Axis Position
                    .ChartAreas.Item("Signal").AxisX.IsMarksNextToAxis = False

                    'Disable X Axis Value Labels
                    .ChartAreas.Item("Signal").AxisX.LabelStyle.Enabled = False

                    'Remove Y Axis Labels
                    .ChartAreas.Item("Signal").AxisY.LabelStyle.Format = ""

                    'Set Interval of X Axis Value Labels
                    .ChartAreas.Item("Signal").AxisX.LabelStyle.Interval = 90

                    'Set X Axis Minimum to 0
                    .ChartAreas.Item("Signal").AxisX.Minimum = 0
                    'Set X Axis Maximum to 1500
                    .ChartAreas.Item("Signal").AxisX.Maximum = 1500
                    'Set X Axis Major Grid Interval
                    .ChartAreas.Item("Signal").AxisX.MajorGrid.Interval = 250
                    'Set X Axis Minor Grid Interval
                    .ChartAreas.Item("Signal").AxisX.MinorGrid.Interval = 250
                    'Set X Axis Major Tick Mark Interval
                    .ChartAreas.Item("Signal").AxisX.MajorTickMark.Interval = 250
                    'Set X Axis Minor Tick Mark Interval
                    .ChartAreas.Item("Signal").AxisX.MinorTickMark.Interval = 125
                    'Disable X Axis Minor Grid
                    .ChartAreas.Item("Signal").AxisX.MinorGrid.Enabled = False

                    ''''End: Configure X Axis of chart area "Signal"

                    ''''Begin: Configure Y Axis of chart area "Signal"

                    'Set Y Axis Title
                    .ChartAreas.Item("Signal").AxisY.Title = "Current [mA]"

                    'Set Y Axis Line Color same as Series Line Color
                    .ChartAreas.Item("Signal").AxisY.LineColor = cnstChartColor_Current_P

                    'Set Y Axis Title Color same as Series Line Color
                    .ChartAreas.Item("Signal").AxisY.TitleForeColor = cnstChartColor_Current_P

                    'Set Y Axis Title Font
                    .ChartAreas.Item("Signal").AxisY.TitleFont = New Font("Arial", 8.25, FontStyle.Bold)

                    'Set Orientation of Y Axis Title to Vertical
                    .ChartAreas.Item("Signal").AxisY.TextOrientation = DataVisualization.Charting.TextOrientation.Rotated270

                    'Set Minimum Interval on Y Axis
                    .ChartAreas.Item("Signal").AxisY.Interval = 1

                    'Set Y Axis Cap Line Width to 0
                    .ChartAreas.Item("Signal").AxisY.LineWidth = 0

                    'Y Axis cross X Axis at 0
                    .ChartAreas.Item("Signal").AxisY.Crossing = 0

                    'Set Y Axis not follow addressee
                    .ChartAreas.Item("Signal").AxisY.IsMarksNextToAxis = False

                    'Enable Y Axis Value Labels
                    .ChartAreas.Item("Signal").AxisY.LabelStyle.Enabled = True

                    'Set 3 decimal places Y Axis Value Labels
                    .ChartAreas.Item("Signal").AxisY.LabelStyle.Format = "0.000"

                    'Set Interval of Y Axis Value Labels
                    .ChartAreas.Item("Signal").AxisY.LabelStyle.Interval = genCurrentAmplitude


                    'Set Y Axis Minimum
                    .ChartAreas.Item("Signal").AxisY.Minimum = genCurrentDCoffset - (genCurrentAmplitude * 2)
                    'Set Y Axis Maximum
                    .ChartAreas.Item("Signal").AxisY.Maximum = genCurrentDCoffset + (genCurrentAmplitude * 2)

                    'Set Y Axis Major Grid Interval
                    .ChartAreas.Item("Signal").AxisY.MajorGrid.Interval = genCurrentAmplitude
                    'Set Y Axis Minor Grid Interval
                    .ChartAreas.Item("Signal").AxisY.MinorGrid.Interval = genCurrentAmplitude
                    'Set Y Axis Major Tick Mark Interval
                    .ChartAreas.Item("Signal").AxisY.MajorTickMark.Interval = genCurrentAmplitude
                    'Set Y Axis Minor Tick Mark Interval
                    .ChartAreas.Item("Signal").AxisY.MinorTickMark.Interval = genCurrentAmplitude
                    'Disable Y Axis Minor Grid
                    .ChartAreas.Item("Signal").AxisY.MinorGrid.Enabled = False

                    ''''End: Configure Y Axis of chart area "Signal"

                    ''''Begin: Configure Y Axis2 of chart area "Signal"

                    'Set Y Axis Title
                    .ChartAreas.Item("Signal").AxisY2.Title = "KP [V]"

                    'Set Y Axis Line Color same as Series Line Color
                    .ChartAreas.Item("Signal").AxisY2.LineColor = cnstChartColor_Current_S

                    'Set Y Axis Title Color same as Series Line Color
                    .ChartAreas.Item("Signal").AxisY2.TitleForeColor = cnstChartColor_Current_S

                    'Set Y Axis Title Font
                    .ChartAreas.Item("Signal").AxisY2.TitleFont = New Font("Arial", 8.25, FontStyle.Bold)

                    'Set Orientation of Y Axis Title to Vertical
                    .ChartAreas.Item("Signal").AxisY2.TextOrientation = DataVisualization.Charting.TextOrientation.Rotated270

                    'Set Minimum Interval on Y Axis
                    .ChartAreas.Item("Signal").AxisY2.Interval = 1

                    'Set Y Axis Cap Line Width to 0
                    .ChartAreas.Item("Signal").AxisY2.LineWidth = 0

                    'Y Axis cross X Axis at 0
                    .ChartAreas.Item("Signal").AxisY2.Crossing = 0

                    'Set Y Axis not follow addressee
                    .ChartAreas.Item("Signal").AxisY2.IsMarksNextToAxis = False

                    'Enable Y Axis Value Labels
                    .ChartAreas.Item("Signal").AxisY2.LabelStyle.Enabled = True

                    'Set 1 decimal place Y Axis Value Labels
                    .ChartAreas.Item("Signal").AxisY2.LabelStyle.Format = "0.0"

                    'Set Interval of Y Axis Value Labels
                    .ChartAreas.Item("Signal").AxisY2.LabelStyle.Interval = 15

                    'Set Y Axis Minimum
                    .ChartAreas.Item("Signal").AxisY2.Minimum = My.Settings.cnstSignalKeyLevelLow_Min - 8
                    'Set Y Axis Maximum
                    .ChartAreas.Item("Signal").AxisY2.Maximum = My.Settings.cnstSignalKeyLevelHigh_Max + 8

                    'Set Y Axis Major Grid Interval
                    .ChartAreas.Item("Signal").AxisY2.MajorGrid.Interval = 15
                    'Set Y Axis Minor Grid Interval
                    .ChartAreas.Item("Signal").AxisY2.MinorGrid.Interval = 1
                    'Set Y Axis Major Tick Mark Interval
                    .ChartAreas.Item("Signal").AxisY2.MajorTickMark.Interval = 2
                    'Set Y Axis Minor Tick Mark Interval
                    .ChartAreas.Item("Signal").AxisY2.MinorTickMark.Interval = 2
                    'Disable Y Axis Minor Grid
                    .ChartAreas.Item("Signal").AxisY2.MinorGrid.Enabled = False

                    'Create Key Pulse points for series "KP"
                    If genCurrentKeyPulseLength = 0 Then
                        ' This key pulse follows the same degree-to-point conversion as voltage
                        ' mode, using 1000 / 360. A zero length still yields one low point at the
                        ' key angle.
                        int_Angle_Steps = CInt(2.7777777777777777 * genCurrentKeyAngle - 1)
                        For index = -250 To int_Angle_Steps
                            .Series.Item("KP").Points.AddY(genCurrentKeyLevelHigh)
                        Next

                        int_Angle_Skip_High_Start = CInt(2.7777777777777777 * genCurrentKeyAngle)
                        int_Angle_Skip_Low_Start = CInt(2.7777777777777777 * genCurrentKeyAngle)
                        For index = int_Angle_Skip_High_Start To int_Angle_Skip_Low_Start
                            .Series.Item("KP").Points.AddY(genCurrentKeyLevelLow)
                        Next

                        int_Angle_Skip_High_End = CInt(2.7777777777777777 * genCurrentKeyAngle)
                        For index = int_Angle_Skip_High_End To 1250
                            .Series.Item("KP").Points.AddY(genCurrentKeyLevelHigh)
                        Next

                    Else
                        ' As in voltage mode, a pulse ending beyond point 1250 leaves the KP
                        ' series empty. Each length unit is 10 points.
                        If 2.7777777777777777 * genCurrentKeyAngle + 10 * genCurrentKeyPulseLength <= 1250 Then
                            int_Angle_Steps = CInt(2.7777777777777777 * genCurrentKeyAngle - 1)
                            For index = -250 To int_Angle_Steps
                                .Series.Item("KP").Points.AddY(genCurrentKeyLevelHigh)
                            Next

                            int_Angle_Skip_High_Start = CInt(2.7777777777777777 * genCurrentKeyAngle)
                            int_Angle_Skip_Low_Start = CInt(2.7777777777777777 * genCurrentKeyAngle + 10 * genCurrentKeyPulseLength - 1)
                            For index = int_Angle_Skip_High_Start To int_Angle_Skip_Low_Start
                                .Series.Item("KP").Points.AddY(genCurrentKeyLevelLow)
                            Next

                            int_Angle_Skip_High_End = CInt(2.7777777777777777 * genCurrentKeyAngle + 10 * genCurrentKeyPulseLength)
                            For index = int_Angle_Skip_High_End To 1250
                                .Series.Item("KP").Points.AddY(genCurrentKeyLevelHigh)
                            Next

                        Else

                        End If
                    End If

                    'Set Signal Shape for series "Signal"
                    Select Case genCurrentSignalShape
                        Case My.Settings.cnstSignalShape_Sine
                            For index = -250 To 1250
                                ' The period is 1000 points, as in voltage mode. Here the
                                ' amplitude is applied directly, because the axis is in mA.
                                .Series.Item("Signal").Points.AddY((Math.Sin(index * Math.PI * 2 / 1000)) * genCurrentAmplitude + genCurrentDCoffset)
                            Next
                        Case My.Settings.cnstSignalShape_Square
                            For index = -250 To -1
                                .Series.Item("Signal").Points.AddY((-1) * genCurrentAmplitude + genCurrentDCoffset)    '-250 - -1
                            Next
                            For index = 0 To 249
                                .Series.Item("Signal").Points.AddY((1) * genCurrentAmplitude + genCurrentDCoffset)    '0 - 249
                            Next
                            For index = 250 To 499
                                .Series.Item("Signal").Points.AddY((1) * genCurrentAmplitude + genCurrentDCoffset)    '250 - 499
                            Next
                            For index = 500 To 749
                                .Series.Item("Signal").Points.AddY((-1) * genCurrentAmplitude + genCurrentDCoffset)   '500 - 749
                            Next
                            For index = 750 To 999
                                .Series.Item("Signal").Points.AddY((-1) * genCurrentAmplitude + genCurrentDCoffset)   '750 - 999
                            Next
                            For index = 1000 To 1250
                                .Series.Item("Signal").Points.AddY((1) * genCurrentAmplitude + genCurrentDCoffset)    '1000 - 1250 End of sequence
                            Next
                        Case My.Settings.cnstSignalShape_Triangle
                            For index = -250 To -1
                                ' The triangle slope is amplitude / 250 per point, giving peaks of
                                ' ±A at indices 250, 750 and 1250 around the offset.
                                .Series.Item("Signal").Points.AddY(genCurrentAmplitude / 250.0 * index + genCurrentDCoffset)
                            Next
                            For index = 0 To 249
                                .Series.Item("Signal").Points.AddY(genCurrentAmplitude / 250.0 * index + genCurrentDCoffset)
                            Next
                            For index = 250 To 499
                                .Series.Item("Signal").Points.AddY(2 * genCurrentAmplitude + ((-1 * genCurrentAmplitude / 250.0) * index) + genCurrentDCoffset)
                            Next
                            For index = 500 To 749
                                .Series.Item("Signal").Points.AddY(2 * genCurrentAmplitude + ((-1 * genCurrentAmplitude / 250.0) * index) + genCurrentDCoffset)
                            Next
                            For index = 750 To 999
                                .Series.Item("Signal").Points.AddY(-4 * genCurrentAmplitude + genCurrentAmplitude / 250.0 * index + genCurrentDCoffset)
                            Next
                            For index = 1000 To 1250
                                .Series.Item("Signal").Points.AddY(-4 * genCurrentAmplitude + genCurrentAmplitude / 250.0 * index + genCurrentDCoffset)
                            Next
                        Case My.Settings.cnstSignalShape_Saw
                            For index = -250 To -1
                                .Series.Item("Signal").Points.AddY(genCurrentAmplitude / 500.0 * index + genCurrentDCoffset)
                            Next
                            For index = 0 To 249
                                .Series.Item("Signal").Points.AddY(genCurrentAmplitude / 500.0 * index + genCurrentDCoffset)
                            Next
                            For index = 250 To 499
                                .Series.Item("Signal").Points.AddY(genCurrentAmplitude / 500.0 * index + genCurrentDCoffset)
                            Next
                            For index = 500 To 749
                                .Series.Item("Signal").Points.AddY(genCurrentAmplitude / 500.0 * index - 2 * genCurrentAmplitude + genCurrentDCoffset)
                            Next
                            For index = 750 To 999
                                .Series.Item("Signal").Points.AddY(genCurrentAmplitude / 500.0 * index - 2 * genCurrentAmplitude + genCurrentDCoffset)
                            Next
                            For index = 1000 To 1250
                                .Series.Item("Signal").Points.AddY(genCurrentAmplitude / 500.0 * index - 2 * genCurrentAmplitude + genCurrentDCoffset)
                            Next
                        Case My.Settings.cnstSignalShape_Off
                            For index = -250 To 1250
                                .Series.Item("Signal").Points.AddY(genCurrentDCoffset)
                            Next
                        Case My.Settings.cnstSignalShape_UserSignal
                            For index = -250 To -1
                                ' The samples are scaled against cnstCurrentAmplitude_Max instead
                                ' of the voltage maximum. A sample equal to that maximum plots at
                                ' the full current amplitude above the offset.
                                .Series.Item("Signal").Points.AddY(arrSignalUserFunction(index + 1000) * genCurrentAmplitude / My.Settings.cnstCurrentAmplitude_Max + genCurrentDCoffset)
                            Next
                            For index = 0 To 999
                                .Series.Item("Signal").Points.AddY(arrSignalUserFunction(index) * genCurrentAmplitude / My.Settings.cnstCurrentAmplitude_Max + genCurrentDCoffset)
                            Next
                            For index = 1000 To 1250
                                .Series.Item("Signal").Points.AddY(arrSignalUserFunction(index - 1000) * genCurrentAmplitude / My.Settings.cnstCurrentAmplitude_Max + genCurrentDCoffset)
                            Next
                        ' For an unknown shape the Signal series stays empty, while the KP trace
                        ' is still drawn.
                        Case Else
                            'Do nothing
                    End Select

                End With
            ' Any other hardware mode returns without touching the chart.
            Case Else
                Exit Sub
        End Select

    End Sub


#End Region


End Module
