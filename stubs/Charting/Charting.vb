' Stand-in for the charting library (System.Windows.Forms.DataVisualization.Charting), whose Mono
' copy is an empty shell: only the members BraroNia calls. The settings are kept; the one piece of
' real work is Chart.OnPaint, which draws each series as a line over its chart area's axes and the
' first title's text. Nothing else is drawn or computed.
Imports System.Collections.ObjectModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Enum AxisType
        Primary
        Secondary
    End Enum

    Public Enum SeriesChartType
        Line
    End Enum

    Public Enum ChartDashStyle
        Dash
        Solid
    End Enum

    Public Enum TextOrientation
        Horizontal
        Rotated270
    End Enum

    ''' <summary>An element found by its name in a chart's collection.</summary>
    Public MustInherit Class ChartNamedElement
        Public Property Name As String
        ''' <summary>The chart that holds it, redrawn when its data change.</summary>
        Friend Property Chart As Chart
    End Class

    ''' <summary>A chart's collection: Add and Item by name or by object and index.</summary>
    Public Class ChartNamedElementCollection(Of T As {ChartNamedElement, New})
        Inherits Collection(Of T)
        Private ReadOnly oChart As Chart

        Friend Sub New(oOwner As Chart)
            oChart = oOwner
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, oItem As T)
            MyBase.InsertItem(index, oItem)
            oItem.Chart = oChart
            oChart.Invalidate()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            oChart.Invalidate()
        End Sub

        Public Overloads Function Add(sName As String) As T
            Dim oItem As New T With {.Name = sName}
            Add(oItem)
            Return oItem
        End Function

        Default Public Overloads ReadOnly Property Item(sName As String) As T
            Get
                For Each oItem As T In Me
                    If oItem.Name = sName Then Return oItem
                Next
                Throw New ArgumentException("no element named " & sName)
            End Get
        End Property
    End Class

    Public Class Title
        Inherits ChartNamedElement
        Public Property Text As String = ""
        Public Property DockedToChartArea As String
        Public Property Font As Font
    End Class

    Public Class Legend
        Inherits ChartNamedElement
    End Class

    Public Class Grid
        Public Property Interval As Double
        Public Property Enabled As Boolean = True
    End Class

    Public Class TickMark
        Public Property Interval As Double
    End Class

    Public Class LabelStyle
        Public Property Enabled As Boolean = True
        Public Property Interval As Double
        Public Property Format As String = ""
    End Class

    Public Class Axis
        Public Property Title As String = ""
        Public Property LineColor As Color = Color.Black
        Public Property TitleForeColor As Color = Color.Black
        Public Property TitleFont As Font
        Public Property TextOrientation As TextOrientation
        Public Property Interval As Double
        Public Property IsReversed As Boolean
        Public Property LineWidth As Integer = 1
        Public Property Crossing As Double
        Public Property IsMarksNextToAxis As Boolean = True
        Public Property LabelStyle As New LabelStyle
        ''' <summary>NaN until set: the axis then spans its points.</summary>
        Public Property Minimum As Double = Double.NaN
        Public Property Maximum As Double = Double.NaN
        Public Property MajorGrid As New Grid
        Public Property MinorGrid As New Grid
        Public Property MajorTickMark As New TickMark
        Public Property MinorTickMark As New TickMark
    End Class

    Public Class ChartArea
        Inherits ChartNamedElement
        Public Property AxisX As New Axis
        Public Property AxisY As New Axis
        Public Property AxisY2 As New Axis
    End Class

    Public Class DataPoint
        Public Property XValue As Double
        Public Property YValues As Double()
    End Class

    Public Class DataPointCollection
        Inherits Collection(Of DataPoint)
        Private ReadOnly oSeries As Series

        Friend Sub New(oOwner As Series)
            oSeries = oOwner
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, oPoint As DataPoint)
            MyBase.InsertItem(index, oPoint)
            If oSeries.Chart IsNot Nothing Then oSeries.Chart.Invalidate()
        End Sub

        Public Function AddXY(xValue As Object, ParamArray yValue As Object()) As Integer
            Add(New DataPoint With {.XValue = Convert.ToDouble(xValue), .YValues = Array.ConvertAll(yValue, AddressOf Convert.ToDouble)})
            Return Count - 1
        End Function

        ''' <summary>A point without X stands at its position, counted from 1.</summary>
        Public Function AddY(ParamArray yValue As Object()) As Integer
            Return AddXY(Count + 1, yValue)
        End Function
    End Class

    Public Class Series
        Inherits ChartNamedElement
        Public ReadOnly Property Points As DataPointCollection
        Public Property LegendText As String = ""
        Public Property YAxisType As AxisType
        Public Property ChartType As SeriesChartType
        Public Property Color As Color = Color.Empty
        Public Property BorderDashStyle As ChartDashStyle = ChartDashStyle.Solid
        Public Property MarkerSize As Integer = 5
        Public Property BorderWidth As Integer = 1

        Public Sub New()
            Points = New DataPointCollection(Me)
        End Sub
    End Class

    Public Class Chart
        Inherits Control
        Public ReadOnly Property ChartAreas As ChartNamedElementCollection(Of ChartArea)
        Public ReadOnly Property Series As ChartNamedElementCollection(Of Series)
        Public ReadOnly Property Titles As ChartNamedElementCollection(Of Title)
        Public ReadOnly Property Legends As ChartNamedElementCollection(Of Legend)

        Public Sub New()
            ChartAreas = New ChartNamedElementCollection(Of ChartArea)(Me)
            Series = New ChartNamedElementCollection(Of Series)(Me)
            Titles = New ChartNamedElementCollection(Of Title)(Me)
            Legends = New ChartNamedElementCollection(Of Legend)(Me)
        End Sub

        ''' <summary>Each series as a line, scaled to its area's axes, and the first title's text.</summary>
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim rPlot As New RectangleF(10, 10, Math.Max(1, Width - 20), Math.Max(1, Height - 20))
            ' Only the first title is drawn, at the top left, and its DockedToChartArea is not
            ' used; the library draws every title, centred by default.
            If Titles.Count > 0 AndAlso Titles(0).Text <> "" Then
                Dim oFont As Font = If(Titles(0).Font, Font)
                Using oBrush As New SolidBrush(ForeColor)
                    e.Graphics.DrawString(Titles(0).Text, oFont, oBrush, rPlot.X, 2)
                End Using
                rPlot.Y += oFont.Height
                rPlot.Height = Math.Max(1, rPlot.Height - oFont.Height)
            End If
            For Each oSeries As Series In Series
                If oSeries.Points.Count < 2 Or ChartAreas.Count = 0 Then Continue For
                ' Every series is drawn in the first chart area, with no gridlines, tick marks,
                ' axis labels, axis titles or legend, all of which the library draws from these
                ' settings.
                Dim oArea As ChartArea = ChartAreas(0)
                Dim oAxisY As Axis = If(oSeries.YAxisType = AxisType.Secondary, oArea.AxisY2, oArea.AxisY)
                Dim dX As Double() = oSeries.Points.Select(Function(p) p.XValue).ToArray()
                Dim dY As Double() = oSeries.Points.Select(Function(p) p.YValues(0)).ToArray()
                Dim dXMin As Double = If(Double.IsNaN(oArea.AxisX.Minimum), dX.Min(), oArea.AxisX.Minimum)
                Dim dXMax As Double = If(Double.IsNaN(oArea.AxisX.Maximum), dX.Max(), oArea.AxisX.Maximum)
                Dim dYMin As Double = If(Double.IsNaN(oAxisY.Minimum), dY.Min(), oAxisY.Minimum)
                Dim dYMax As Double = If(Double.IsNaN(oAxisY.Maximum), dY.Max(), oAxisY.Maximum)
                If dXMax = dXMin Then dXMax = dXMin + 1
                If dYMax = dYMin Then dYMax = dYMin + 1
                Dim pLine(dX.Length - 1) As PointF
                For i As Integer = 0 To dX.Length - 1
                    Dim dHeight As Double = (dY(i) - dYMin) / (dYMax - dYMin)
                    ' Only the Y axis honours IsReversed here; the library reverses AxisX as well.
                    If oAxisY.IsReversed Then dHeight = 1 - dHeight
                    pLine(i) = New PointF(CSng(rPlot.Left + (dX(i) - dXMin) / (dXMax - dXMin) * rPlot.Width),
                                          CSng(rPlot.Bottom - dHeight * rPlot.Height))
                Next
                ' A series without a colour gets the control's ForeColor, where the library takes
                ' the next palette colour; BorderDashStyle is kept but the line is always solid.
                Using oPen As New Pen(If(oSeries.Color.IsEmpty, ForeColor, oSeries.Color), oSeries.BorderWidth)
                    e.Graphics.DrawLines(oPen, pLine)
                End Using
            Next
        End Sub
    End Class

End Namespace
