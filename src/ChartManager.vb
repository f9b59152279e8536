' Draws three loudness traces (integrated, momentary and short term) on one shared Chart, and
' moves its X axis window as samples arrive. Code reaches the single instance through GetInstance,
' and SetChart must run before any other method, because each one dereferences the stored chart.
' SetConfigData picks the window size and scroll start for the chosen scale. SetAxisXMaximum and
' SetScrollPosition then combine those two fields with the sample index to grow the axis and keep
' the newest point in view.
Imports System.Windows.Forms.DataVisualization.Charting

Public Class ChartManager

    Private loudnessChart As Chart

    ''' <summary>
    ''' Sizes are counted in points: the 1-minute view shows 600 and starts scrolling once the index
    ''' passes 500, while the 30-minute view shows 18000 and scrolls past 15000.
    ''' </summary>
    Private Const ScaleViewSizeMax1min As Integer = 600
    Private Const ScaleViewSizeMax30min As Integer = 18000
    Private Const ScrollStartSize1min As Integer = 500
    Private Const ScrollStartSize30min As Integer = 15000
    Private Const ScaleViewSizeOffset As Integer = 3

    ''' <summary>
    ''' The current pair read by SetAxisXMaximum and SetScrollPosition; SetConfigData replaces both
    ''' together, so they always belong to the same scale.
    ''' </summary>
    Private ScaleViewSize As Integer = ScaleViewSizeMax1min
    Private ScrollStartSize As Integer = ScrollStartSize1min

    Private Shared Instance As New ChartManager


    Private Sub New()
    End Sub

    Public Shared Function GetInstance() As ChartManager
        Return Instance
    End Function

    Public Sub SetChart(ByVal chart As Chart)
        loudnessChart = chart
    End Sub

    Public Sub initialize()

        ' Adds one seed point per series at -99.9; AddLoudnessData with index 0 clears these
        ' before real samples are added.
        loudnessChart.Series("Integrated").Points.AddY(Double.Parse("-99.9"))
        loudnessChart.Series("Momentary").Points.AddY(Double.Parse("-99.9"))
        loudnessChart.Series("Short term").Points.AddY(Double.Parse("-99.9"))


        loudnessChart.ChartAreas(0).AxisX.Crossing = 0
        MainForm.UpdateChart1Time()

    End Sub

    Public Sub SetConfigData(ByVal config As Config, ByVal index As Integer)

        Dim scaleView As AxisScaleView = loudnessChart.ChartAreas(0).AxisX.ScaleView
        Dim Axisx As Axis = loudnessChart.ChartAreas(0).AxisX

        With scaleView
            .SmallScrollSize = 10
            .Position = 1
        End With
        With Axisx
        End With


        ' Only _1Min selects the short window; any other ChartScale value falls to the 30-minute
        ' branch, not just _30Min.
        If (config.ChartScale = Common.EChartScale._1Min) Then

            ScaleViewSize = ScaleViewSizeMax1min
            ScrollStartSize = ScrollStartSize1min
            With scaleView
                .Size = ScaleViewSizeMax1min
            End With
            With Axisx
                .MajorGrid.Interval = 100
                .LabelStyle.Interval = 100
            End With
            loudnessChart.Series("Integrated").BorderWidth = 3
            loudnessChart.Series("Momentary").BorderWidth = 3
            loudnessChart.Series("Short term").BorderWidth = 3
        Else
            ScaleViewSize = ScaleViewSizeMax30min
            ScrollStartSize = ScrollStartSize30min

            With scaleView
                .Size = ScaleViewSizeMax30min
            End With
            With Axisx
                .MajorGrid.Interval = 3000
                .LabelStyle.Interval = 3000
            End With

            loudnessChart.Series("Integrated").BorderWidth = 1
            loudnessChart.Series("Momentary").BorderWidth = 1
            loudnessChart.Series("Short term").BorderWidth = 1
        End If


        ' Runs after the sizes change, so the axis maximum is recomputed for the new window at the
        ' current index.
        SetAxisXMaximum(index)

        MainForm.UpdateChart1Time()

    End Sub


    Public Sub SetAxisXMaximum(ByVal index As Integer)
        ' On the 1-minute scale, an index up to 500 gives 603, and index 1000 gives 600-500+1000+3
        ' = 1103; past 71897 the maximum is left unchanged, so it peaks at 72000, reached at index
        ' 71897.
        If index <= ScrollStartSize Then
            loudnessChart.ChartAreas(0).AxisX.Maximum = ScaleViewSize + ScaleViewSizeOffset
        ElseIf index > Common.MaxSampleData - (ScaleViewSize - ScrollStartSize) - ScaleViewSizeOffset Then
            Return
        Else
            loudnessChart.ChartAreas(0).AxisX.Maximum = ScaleViewSize - ScrollStartSize + index + ScaleViewSizeOffset
        End If

    End Sub

    Public Sub SetScrollPosition(ByVal index As Integer)


        ' On the 1-minute scale, index 1000 sets position 500, so the 600-point view ends 100
        ' points past the newest sample; from index 71900 on, position stays at 71400, so the view
        ' ends at MaxSampleData.
        If index <= ScrollStartSize Then

            loudnessChart.ChartAreas(0).AxisX.ScaleView.Position = 1

        ElseIf index >= Common.MaxSampleData - (ScaleViewSize - ScrollStartSize) Then
            loudnessChart.ChartAreas(0).AxisX.ScaleView.Position = Common.MaxSampleData - ScaleViewSize


        Else
            loudnessChart.ChartAreas(0).AxisX.ScaleView.Position = index - ScrollStartSize

        End If

        MainForm.UpdateChart1Time()

    End Sub

    Public Sub AddLoudnessData(ByVal index As Integer, ByVal momentary As String, ByVal shortTerm As String, ByVal Integrated As String)
        ' Index 0 starts a new run, so the seed points and any earlier run are cleared first.
        If index = 0 Then
            LoudnessDataClear()
        End If

        ' Samples past MaxSampleData are dropped without error; the kept values go through
        ' Double.Parse, which throws on text that is not a number.
        If index > Common.MaxSampleData Then
            Return
        End If


        loudnessChart.Series("Integrated").Points.AddY(Double.Parse(Integrated))
        loudnessChart.Series("Momentary").Points.AddY(Double.Parse(momentary))
        loudnessChart.Series("Short term").Points.AddY(Double.Parse(shortTerm))

    End Sub

    Public Sub LoudnessDataClear()
        loudnessChart.Series("Integrated").Points.Clear()
        loudnessChart.Series("Momentary").Points.Clear()
        loudnessChart.Series("Short term").Points.Clear()
    End Sub


    Public Sub SetCursor(ByVal point As Point)
        loudnessChart.ChartAreas(0).CursorX.SetCursorPixelPosition(point, True)

    End Sub

    Public Function GetCursorPositionX()
        Return loudnessChart.ChartAreas(0).CursorX.Position
    End Function

    Public Sub ClearCursor()
        loudnessChart.ChartAreas(0).CursorX.SetCursorPosition(0)
    End Sub

    ''' <summary>
    ''' index is a point position, not an X value. CInt rounds it, and an index past the last
    ''' point throws.
    ''' </summary>
    Public Sub GetLoudnessAtPoint(ByVal index As Double, ByRef integrated As Double, ByRef momentary As Double, ByRef shortTerm As Double)
        integrated = loudnessChart.Series("Integrated").Points(CInt(index)).YValues(0)
        momentary = loudnessChart.Series("Momentary").Points(CInt(index)).YValues(0)
        shortTerm = loudnessChart.Series("Short term").Points(CInt(index)).YValues(0)
    End Sub

    ''' <summary>
    ''' Color.FromArgb throws ArgumentException when any component is outside 0 to 255; the built
    ''' colors are applied to the series and also returned to the caller.
    ''' </summary>
    Public Sub ColorMakeChart(ByVal config As Config, ByRef integratedColor As Color, ByRef momentaryColor As Color, ByRef ShortTermColor As Color)
        integratedColor = Color.FromArgb(config.IntegratedColorRed, config.IntegratedColorGreen, config.IntegratedColorBlue)
        momentaryColor = Color.FromArgb(config.MomentaryColorRed, config.MomentaryColorGreen, config.MomentaryColorBlue)
        ShortTermColor = Color.FromArgb(config.ShortTermColorRed, config.ShortTermColorGreen, config.ShortTermColorBlue)
        loudnessChart.Series("Integrated").Color = integratedColor
        loudnessChart.Series("Momentary").Color = momentaryColor
        loudnessChart.Series("Short term").Color = ShortTermColor

    End Sub

End Class
