Imports Xunit

Public Class ChartTests

    <Fact>
    Public Sub MoveFirstAndMoveLastMoveTheView()
        ' Feed's three values are momentary, short term and integrated, the order the CSV test's
        ' rows show; with 1000 samples fed, MoveLast's 499 is 999 − 500, the same offset below the
        ' index that SetScrollPosition keeps in the axis test.
        RunningProgram.Feed(1000, "-20.0", "-21.0", "-22.0")
        RunningProgram.OnUi(Sub(f)
                                Dim view As AxisScaleView = f.Chart1.ChartAreas(0).AxisX.ScaleView
                                f.MoveFirstToolStripMenuItem.PerformClick()
                                Assert.Equal(1.0, view.Position)
                                ' A time label reads hours:minutes:seconds, then a quote and
                                ' tenths (the doubled quote in a VB string is one quote
                                ' character); one index is 0.1 s, so Position 1 gives 00:00:00"1
                                ' and the right label, 600 indexes on at 601, gives 00:01:00"1.
                                Assert.Equal("00:00:00""1", f.LabelTimeLeft.Text)
                                Assert.Equal("00:01:00""1", f.LabelTimeRight.Text)
                                f.ButtonMoveLast.PerformClick()
                                ' 499 is 49.9 s, and 499 + 600 = 1099 gives the right label
                                ' 00:01:49"9.
                                Assert.Equal(499.0, view.Position)
                                Assert.Equal("00:00:49""9", f.LabelTimeLeft.Text)
                                Assert.Equal("00:01:49""9", f.LabelTimeRight.Text)
                            End Sub)
    End Sub

    <Fact>
    Public Sub ScrollBarClickMovesViewAndTimeLabels()
        RunningProgram.Feed(1000, "-20.0", "-21.0", "-22.0")
        RunningProgram.OnUi(Sub(f)
                                ' Five pixels above the bottom edge falls inside the chart's
                                ' 14-pixel scroll strip.
                                Dim bar As Integer = f.Chart1.ClientSize.Height - 5
                                ' X = 10 is in the left half, so the view steps back; from 499,
                                ' the value asserted in the first test, to 489, a SmallScrollSize
                                ' of 10 indexes.
                                RunningProgram.ClickChart(f, MouseButtons.Left, 10, bar)
                                Assert.Equal(489.0, f.Chart1.ChartAreas(0).AxisX.ScaleView.Position)
                                Assert.Equal("00:00:48""9", f.LabelTimeLeft.Text)
                                Assert.Equal("00:01:48""9", f.LabelTimeRight.Text)
                                ' A click in the right half steps forward by the same 10, back to
                                ' 499.
                                RunningProgram.ClickChart(f, MouseButtons.Left, f.Chart1.ClientSize.Width - 10, bar)
                                Assert.Equal("00:00:49""9", f.LabelTimeLeft.Text)
                            End Sub)
    End Sub

    <Fact>
    Public Sub LeftClickShowsTheSampleAndRightClickRestoresLabels()
        RunningProgram.Feed(300, "-100.0", "-21.0", "-70.0")
        RunningProgram.OnUi(Sub(f)
                                ' Stopping keeps the labels that a right click restores.
                                f.StopDataCollect()
                                f.ButtonMoveFirst.PerformClick()
                                Dim labels As Func(Of String()) = Function() {f.LabelTime.Text, f.LabelIntegrated.Text, f.LabelMomentary.Text, f.LabelShortTerm.Text}
                                Dim kept As String() = labels()

                                ' Pixel X maps linearly over the plot rectangle, which starts at 8
                                ' and is ClientSize.Width − 16 wide, so this X lands 99 of 600
                                ' view indexes in; with the view starting at 1 after MoveFirst,
                                ' that is about index 100, and the range allows for rounding.
                                RunningProgram.ClickChart(f, MouseButtons.Left, CInt(8 + 99 / 600 * (f.Chart1.ClientSize.Width - 16)), 100)
                                Dim index As Double = f.Chart1.ChartAreas(0).CursorX.Position
                                Assert.InRange(index, 99.0, 101.0)
                                ' Momentary −100.0 and integrated −70.0 both come back as "xxxx",
                                ' while short term −21.0 is shown as stored; the labels are in the
                                ' order time, integrated, momentary, short term.
                                Assert.Equal({DataSetManager.GetInstance().ConvertIndexToTime(CInt(index)), "xxxx", "xxxx", "-21.0"}, labels())

                                ' Past the newest sample there is nothing to show.
                                RunningProgram.ClickChart(f, MouseButtons.Left, f.Chart1.ClientSize.Width - 10, 100)
                                Assert.Equal({"xx:xx:xx""x", "----", "----", "----"}, labels())

                                ' A right click over the plot brings back the labels read before
                                ' the first left click.
                                RunningProgram.ClickChart(f, MouseButtons.Right, 100, 100)
                                Assert.Equal(kept, labels())
                            End Sub)
    End Sub

    <Fact>
    Public Sub AxisMaximumAndViewFollowTheNewestIndex()
        RunningProgram.OnUi(Sub(f)
                                Dim chart As ChartManager = ChartManager.GetInstance()
                                Dim axis As Axis = f.Chart1.ChartAreas(0).AxisX
                                ' The asserted values fit Maximum = index + 103 with a floor of
                                ' 603: 100 gives 603, 1000 gives 1103, 71897 gives 72000.
                                chart.SetAxisXMaximum(100)
                                Assert.Equal(603.0, axis.Maximum)
                                chart.SetAxisXMaximum(1000)
                                Assert.Equal(1103.0, axis.Maximum)
                                chart.SetAxisXMaximum(71896)
                                Assert.Equal(71999.0, axis.Maximum)
                                chart.SetAxisXMaximum(71897)
                                Assert.Equal(72000.0, axis.Maximum)

                                ' Position follows index − 500 with a floor of 1: 100 gives 1,
                                ' 1000 gives 500 and 71900 gives 71400.
                                chart.SetScrollPosition(100)
                                Assert.Equal(1.0, axis.ScaleView.Position)
                                chart.SetScrollPosition(1000)
                                Assert.Equal(500.0, axis.ScaleView.Position)
                                chart.SetScrollPosition(71900)
                                Assert.Equal(71400.0, axis.ScaleView.Position)

                                ' The 30 minute scale keeps the axis at its view size up to index 15000.
                                Dim thirtyMinutes As Config = f.ConfigData.Clone()
                                thirtyMinutes.ChartScale = Common.EChartScale._30Min
                                chart.SetConfigData(thirtyMinutes, 1000)
                                ' 18000 indexes at 0.1 s each make 30 minutes, and Maximum is that
                                ' size plus the same 3 as above.
                                Assert.Equal(18000.0, axis.ScaleView.Size)
                                Assert.Equal(18003.0, axis.Maximum)
                                ' At the end of a run the view shows its last 30 minutes.
                                chart.SetScrollPosition(70000)
                                ' 54000 = 72000 − 18000: the view ends at the 72000 limit instead
                                ' of sitting 500 behind index 70000.
                                Assert.Equal(54000.0, axis.ScaleView.Position)
                                ' Puts back the form's own config so that later tests see the
                                ' default scale.
                                chart.SetConfigData(f.ConfigData, 0)
                            End Sub)
    End Sub

    <Fact>
    Public Sub IndexZeroStartsANewRunAndIndexesPast72000AreDropped()
        RunningProgram.OnUi(Sub(f)
                                Dim chart As ChartManager = ChartManager.GetInstance()
                                Dim points As DataPointCollection = f.Chart1.Series("Integrated").Points
                                ' The last value goes to the Integrated series, so its points here
                                ' are −3, −4 and so on.
                                chart.AddLoudnessData(0, "-1.0", "-2.0", "-3.0")
                                chart.AddLoudnessData(1, "-1.0", "-2.0", "-4.0")
                                ' 72001 lies past the 72000 limit and adds no point.
                                chart.AddLoudnessData(72001, "-1.0", "-2.0", "-5.0")
                                Assert.Equal(2, points.Count)
                                ' Index 0 clears the series before adding to it, leaving −6 alone.
                                chart.AddLoudnessData(0, "-1.0", "-2.0", "-6.0")
                                Assert.Equal(1, points.Count)
                                Assert.Equal(-6.0, points(0).YValues(0))
                            End Sub)
    End Sub

    <Fact>
    Public Sub ResizingMovesChartValuesAndTimeLabels()
        RunningProgram.OnUi(Sub(f)
                                f.Size = New Size(f.Width + 100, f.Height + 50)
                                ' As the form grows by 100 by 50, the chart, the loudness group
                                ' box and the right time label keep fixed distances from its right
                                ' and bottom edges.
                                Assert.Equal(New Size(f.Width - 256, f.Height - 164), f.Chart1.Size)
                                Assert.Equal(f.Width - 238, f.GroupBoxLoudness.Left)
                                Assert.Equal(New Point(f.Width - 300, f.Height - 75), f.LabelTimeRight.Location)
                            End Sub)
    End Sub

End Class
