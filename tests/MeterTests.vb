Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports Xunit

Public Class MeterTests

    <Fact>
    Public Sub ConfigDialogOkAppliesSettingsAndCancelChangesNothing()
        ' The dialog shows the configured port wherever it stands in the machine's list.
        Dim lastPort As String = IO.Ports.SerialPort.GetPortNames().Last()
        RunningProgram.OnUi(Sub(f) f.ConfigData.ComPort = lastPort)
        ' Started without waiting; its IAsyncResult completes once the click returns, which the
        ' test awaits only after Cancel.
        Dim opened As IAsyncResult = RunningProgram.StartOnUi(Sub(f) f.ButtonConfig.PerformClick())
        Dim dialog As ConfigDialog = RunningProgram.Dialog(Function() Global.LoudnessUtilitySoftware.My.MyProject.Forms.ConfigDialog)
        RunningProgram.OnUi(Sub(f)
                                Assert.Contains(RunningProgram.PortName, dialog.ComboBoxComPort.Items.Cast(Of String)())
                                Assert.Equal(lastPort, dialog.ComboBoxComPort.Text)
                                ' A scale picked and then cancelled must leave ChartScale at 0.
                                dialog.ComboBoxScale.SelectedIndex = 1
                                dialog.Cancel_Button.PerformClick()
                            End Sub)
        Assert.True(opened.AsyncWaitHandle.WaitOne(5000))
        RunningProgram.OnUi(Sub(f)
                                Assert.True(f.Enabled)
                                Assert.Equal(lastPort, f.ConfigData.ComPort)
                                Assert.Equal(0, f.ConfigData.ChartScale)
                                ' Restores the port the tests talk on, which the second dialog is
                                ' then expected to show.
                                f.ConfigData.ComPort = RunningProgram.PortName
                            End Sub)

        ' The menu item opens the same dialog as the button.
        RunningProgram.StartOnUi(Sub(f) f.MenuToolStripMenuItem.PerformClick())
        dialog = RunningProgram.Dialog(Function() Global.LoudnessUtilitySoftware.My.MyProject.Forms.ConfigDialog)
        ' Discards what was sent so far, so that WaitSent below sees only what follows OK.
        RunningProgram.TakeSent(True)
        RunningProgram.OnUi(Sub(f)
                                Assert.Equal(RunningProgram.PortName, dialog.ComboBoxComPort.Text)
                                dialog.ComboBoxScale.SelectedIndex = 1
                                ' What the colour dialog would pick.
                                dialog.ConfigData.IntegratedColorGreen = 128
                                ' A closed port is opened again, as a changed one is.
                                f.SerialPortManager1.PortClose()
                                dialog.OK_Button.PerformClick()
                            End Sub)
        RunningProgram.OnUi(Sub(f)
                                Assert.True(f.SerialPort.IsOpen)
                                ' Right after OK the title holds the bracketed placeholder instead
                                ' of a model name.
                                Assert.Equal("YLM-Utility - [未検出]", f.Text)
                                Assert.Equal(1, f.ConfigData.ChartScale)
                                ' Scale index 1 gives 18000 indexes, the 30-minute view size seen
                                ' in the chart tests.
                                Assert.Equal(18000.0, f.Chart1.ChartAreas(0).AxisX.ScaleView.Size)
                                ' Green 128 joins the red 255 and blue 0 that the config already
                                ' holds, in both the text box and the Integrated series.
                                Assert.Equal(Color.FromArgb(255, 128, 0), f.TextBoxIntegrated.BackColor)
                                Assert.Equal(Color.FromArgb(255, 128, 0), f.Chart1.Series("Integrated").Color)
                            End Sub)
        ' Reopening sends a bare CR, the model query that the meter answers with "<model>>".
        Assert.True(RunningProgram.WaitSent(vbCr))
        Assert.True(RunningProgram.WaitUntil(Function() RunningProgram.OnUi(Function(f) f.Enabled)))
        RunningProgram.OnUi(Sub(f)
                                ' Puts the scale back to 0 for later tests.
                                f.ConfigData.ChartScale = 0
                                ChartManager.GetInstance().SetConfigData(f.ConfigData, 0)
                            End Sub)
    End Sub

    <Fact>
    Public Sub IntegratedStartPauseAndResetSendTheirCommands()
        ' Clears earlier output so that each WaitSent matches only the command just sent.
        RunningProgram.TakeSent(True)
        RunningProgram.OnUi(Sub(f) f.ButtonIntegratedStart.PerformClick())
        Assert.True(RunningProgram.WaitSent("S" & vbCr))
        ' While integrating, the menu item reads Pause(P) and sends P; once paused it reads
        ' Start(P) and sends S.
        Assert.Equal("Pause(P)", RunningProgram.OnUi(Function(f) f.StartToolStripMenuItem.Text))
        RunningProgram.OnUi(Sub(f) f.StartToolStripMenuItem.PerformClick())
        Assert.True(RunningProgram.WaitSent("P" & vbCr))
        Assert.Equal("Start(P)", RunningProgram.OnUi(Function(f) f.StartToolStripMenuItem.Text))
        RunningProgram.OnUi(Sub(f) f.StartToolStripMenuItem.PerformClick())
        Assert.True(RunningProgram.WaitSent("S" & vbCr))
        RunningProgram.OnUi(Sub(f) f.ButtonIntegratedReset.PerformClick())
        ' Reset sends E and leaves the menu at Start(P).
        Assert.True(RunningProgram.WaitSent("E" & vbCr))
        Assert.Equal("Start(P)", RunningProgram.OnUi(Function(f) f.StartToolStripMenuItem.Text))
    End Sub

    <Fact>
    Public Sub DrawingPollsTheMeterAndShowsEachReply()
        ' A finished export sets CsvOutputIs to true; setting it here stands for an exported run,
        ' so starting is not held up by the export offer.
        DataSetManager.GetInstance().CsvOutputIs = True
        RunningProgram.OnUi(Sub(f) f.ButtonDataCollect.PerformClick())
        ' While drawing, the Open button is disabled.
        Assert.True(RunningProgram.OnUi(Function(f) f.DrawToolStripMenuItem.Text = "Stop Drawing(D)" AndAlso Not f.ButtonOpen.Enabled))
        ' The meter is polled with D followed by CR.
        Assert.True(RunningProgram.WaitSent("D" & vbCr))
        ' Integrated "***.*" shows as "xxxx" and goes into the chart as −70.0; the short term
        ' field keeps its leading space in the label.
        RunningProgram.Answer("M,-23.4,S, -5.2,I,***.*" & vbCr)
        Assert.True(RunningProgram.WaitUntil(Function() RunningProgram.OnUi(Function(f) f.LabelMomentary.Text) = "-23.4"))
        RunningProgram.OnUi(Sub(f)
                                Assert.Equal(" -5.2", f.LabelShortTerm.Text)
                                Assert.Equal("xxxx", f.LabelIntegrated.Text)
                                ' After one sample, its time label is index 0 and the index has
                                ' moved on to 1.
                                Assert.Equal("00:00:00""0", f.LabelTime.Text)
                                Assert.Equal(1, DataSetManager.GetInstance().GetIndex())
                                Assert.Equal(-70.0, f.Chart1.Series("Integrated").Points(0).YValues(0))
                            End Sub)
        ' Ten polls a second.
        RunningProgram.TakeSent(True)
        ' Clears the buffer, then counts the D's sent in one second (the pieces of Split less
        ' one); 7 to 12 allows for timer slack around ten polls.
        Thread.Sleep(1000)
        Assert.InRange(RunningProgram.TakeSent(True).Split("D"c).Length - 1, 7, 12)

        RunningProgram.OnUi(Sub(f) f.ButtonDataCollect.PerformClick())
        ' Stopping enables Open again and clears CsvOutputIs, marking the run as not yet exported;
        ' the test sets it back for later tests.
        Assert.True(RunningProgram.OnUi(Function(f) f.DrawToolStripMenuItem.Text = "Start Drawing(D)" AndAlso f.ButtonOpen.Enabled))
        Assert.False(DataSetManager.GetInstance().CsvOutputIs)
        DataSetManager.GetInstance().CsvOutputIs = True
        ' Gives a poll already under way time to be sent, clears it, then expects no D in the next
        ' 300 ms.
        Thread.Sleep(200)
        RunningProgram.TakeSent(True)
        Thread.Sleep(300)
        Assert.DoesNotContain("D", RunningProgram.TakeSent(True))
    End Sub

    <Fact>
    Public Sub DrawingStopsItselfPast72000Samples()
        DataSetManager.GetInstance().CsvOutputIs = True
        RunningProgram.OnUi(Sub(f)
                                f.ButtonDataCollect.PerformClick()
                                Dim data As DataSetManager = DataSetManager.GetInstance()
                                ' 0 To 72000 makes 72001 calls, filling every index up to the
                                ' limit and one past it.
                                For i As Integer = 0 To 72000
                                    data.SetLoudnessData("-1.0", "-1.0", "-1.0")
                                Next
                                ' Past the limit the update is not shown and drawing has stopped,
                                ' as the enabled Open button shows.
                                f.UpdateLoudnessData("-2.0", "-2.0", "-2.0")
                                Assert.Equal(72001, data.GetIndex())
                                Assert.NotEqual("-2.0", f.LabelMomentary.Text)
                                Assert.True(f.ButtonOpen.Enabled)
                            End Sub)
        ' As after Stop Drawing, a poll already under way is flushed and then no further D may be
        ' sent.
        Thread.Sleep(200)
        RunningProgram.TakeSent(True)
        Thread.Sleep(300)
        Assert.DoesNotContain("D", RunningProgram.TakeSent(True))
        ' As after Stop Drawing, the menu offers a new run, which first offers the CSV export.
        Assert.Equal("Start Drawing(D)", RunningProgram.OnUi(Function(f) f.DrawToolStripMenuItem.Text))
        Assert.False(DataSetManager.GetInstance().CsvOutputIs)
        DataSetManager.GetInstance().CsvOutputIs = True
    End Sub

    <Fact>
    Public Sub CsvExportWritesHeaderAndOneRowPerSample()
        ' Three samples whose short term is −100.0, which the CSV writes as xxxx.
        RunningProgram.Feed(3, "-20.0", "-100.0", "-22.0")
        Dim csv As String = Path.Combine(Path.GetTempPath(), "ylm-test.csv")
        DataSetManager.GetInstance().CsvOutputIs = False
        ' CsvFileOutput is private, so it is called by reflection with the path, and its Boolean
        ' result is expected to be True.
        Dim written As Boolean = RunningProgram.OnUi(Function(f) GetType(DataSetManager) _
            .GetMethod("CsvFileOutput", BindingFlags.NonPublic Or BindingFlags.Instance) _
            .Invoke(DataSetManager.GetInstance(), New Object() {csv}))
        Assert.True(written)
        ' A header, then one row per sample with the time first, 0.1 s apart; momentary and
        ' integrated are written as received.
        Assert.Equal({"Time,Momentary,Short term,Integrated",
                      "00:00:00""0,-20.0,xxxx,-22.0", "00:00:00""1,-20.0,xxxx,-22.0", "00:00:00""2,-20.0,xxxx,-22.0"},
                     File.ReadAllLines(csv))
        ' Writing the file marks the data as exported.
        Assert.True(DataSetManager.GetInstance().CsvOutputIs)
    End Sub

    <Fact>
    Public Sub ThresholdReadShowsTheMeterValuesAndWriteSendsTheEdits()
        ' Stopping drawing first keeps D polls out of what is sent.
        RunningProgram.OnUi(Sub(f) f.StopDataCollect())
        RunningProgram.StartOnUi(Sub(f) f.ButtonOpenThreshold.PerformClick())
        Dim dialog As Threshold = RunningProgram.Dialog(Function() Global.LoudnessUtilitySoftware.My.MyProject.Forms.Threshold)
        RunningProgram.TakeSent(True)
        RunningProgram.OnUi(Sub(f) dialog.ButtonRead.PerformClick())
        Assert.True(RunningProgram.WaitSent("R" & vbCr))
        ' The reply is two lines, each a label, two spaces and a five-character value.
        RunningProgram.Answer("Threshold UP  -20.0" & vbCr & "Threshold LO  -30.5" & vbCr)
        ' The enabled Write button is taken as the sign that the reply has been read.
        Assert.True(RunningProgram.WaitUntil(Function() RunningProgram.OnUi(Function(f) dialog.ButtonWrite.Enabled)))
        RunningProgram.OnUi(Sub(f)
                                Assert.Equal(-20.0D, dialog.NumericUpDownUpperThreshold.Value)
                                Assert.Equal(-30.5D, dialog.NumericUpDownLowerThreshold.Value)
                                dialog.NumericUpDownUpperThreshold.Value = -18D
                                dialog.NumericUpDownLowerThreshold.Value = 0D
                                dialog.ButtonWrite.PerformClick()
                            End Sub)
        ' The values go out as U and L commands with a sign, two integer digits and one decimal,
        ' so 0 is sent as "L-00.0".
        Assert.True(RunningProgram.WaitSent("U-18.0" & vbCr & "L-00.0" & vbCr))
        RunningProgram.OnUi(Sub(f) dialog.ButtonOK.PerformClick())
        Assert.True(RunningProgram.WaitUntil(Function() RunningProgram.OnUi(Function(f) f.Enabled)))
    End Sub

    <Fact>
    Public Sub RepliesAreReadByTheirLabels()
        Dim port As SerialPortManager = SerialPortManager.GetInstance()
        ' The model is the text before ">"; a line without it is no model.
        RunningProgram.OnUi(Sub(f) port.SendModelCheckCommand())
        ' Both lines arrive in one read; the second has no ">", so it must leave the title set
        ' from the first unchanged.
        RunningProgram.Answer("YLM-M208>" & vbCr & "no prompt" & vbCr)
        Assert.True(RunningProgram.WaitUntil(Function() RunningProgram.OnUi(Function(f) f.Text) = "YLM-Utility - [YLM-M208]"))

        RunningProgram.OnUi(Sub(f)
                                DataSetManager.GetInstance().ClearDataTable()
                                ' Empties the table so that the index starts again from 0 before
                                ' replies are handled.
                                port.DataCollect(True)
                            End Sub)
        ' A reply whose fields are all unreadable still counts as a sample, with each value shown
        ' as xxxx.
        RunningProgram.Answer("M,***.*,S,-**.*,I,-**.*" & vbCr)
        Assert.True(RunningProgram.WaitUntil(Function() DataSetManager.GetInstance().GetIndex() = 1))
        Assert.Equal({"xxxx", "xxxx", "xxxx"}, RunningProgram.OnUi(Function(f) {f.LabelMomentary.Text, f.LabelShortTerm.Text, f.LabelIntegrated.Text}))
        ' Without its integrated value, or with one cut short, the line is dropped and the next is read.
        RunningProgram.Answer("M,-20.0,S,-21.0" & vbCr)
        Thread.Sleep(300)
        Assert.Equal(1, DataSetManager.GetInstance().GetIndex())
        ' "-22" is cut short and its line is dropped, while the complete line after it in the same
        ' read is stored.
        RunningProgram.Answer("M,-20.0,S,-21.0,I,-22" & vbCr & "M,-30.0,S,-31.0,I,-32.0" & vbCr)
        Assert.True(RunningProgram.WaitUntil(Function() DataSetManager.GetInstance().GetIndex() = 2))
        Assert.Equal({"-30.0", "-31.0", "-32.0"}, RunningProgram.OnUi(Function(f) {f.LabelMomentary.Text, f.LabelShortTerm.Text, f.LabelIntegrated.Text}))
        RunningProgram.OnUi(Sub(f) port.DataCollect(False))

        Dim value As String = ""
        ' A label match returns True and gives the five characters after the label through the
        ' ByRef value.
        Assert.True(port.AnalyzeUpperThresholdData("Threshold UP  -20.0", value))
        Assert.Equal("-20.0", value)
        Assert.False(port.AnalyzeLowerThresholdData("Threshold UP  -20.0", value))
        ' A wrong label, a value shorter than five characters, or a trailing CR each make the
        ' check fail.
        Assert.False(port.AnalyzeLowerThresholdData("Threshold LO  -2", value))
        Assert.False(port.AnalyzeUpperThresholdData("Threshold UP  -20" & vbCr, value))
    End Sub

    <Fact>
    Public Sub RepliesAreJoinedAcrossReadsAndSplitAtEachCr()
        Dim port As SerialPortManager = SerialPortManager.GetInstance()
        RunningProgram.OnUi(Sub(f)
                                DataSetManager.GetInstance().ClearDataTable()
                                port.DataCollect(True)
                            End Sub)
        ' The first part arrives alone; nothing is stored until the CR in the second part
        ' completes the line.
        RunningProgram.Answer("M,-20.0,S,-2")
        Thread.Sleep(200)
        RunningProgram.Answer("1.0,I,-22.0" & vbCr)
        Assert.True(RunningProgram.WaitUntil(Function() DataSetManager.GetInstance().GetIndex() = 1))
        Assert.Equal({"-20.0", "-21.0", "-22.0"}, RunningProgram.OnUi(Function(f) {f.LabelMomentary.Text, f.LabelShortTerm.Text, f.LabelIntegrated.Text}))

        ' Two lines in one read give two samples, and the labels show the later one.
        RunningProgram.Answer("M,-30.0,S,-31.0,I,-32.0" & vbCr & "M,-40.0,S,-41.0,I,-42.0" & vbCr)
        Assert.True(RunningProgram.WaitUntil(Function() DataSetManager.GetInstance().GetIndex() = 3))
        Assert.Equal("-40.0", RunningProgram.OnUi(Function(f) f.LabelMomentary.Text))
        RunningProgram.OnUi(Sub(f) port.DataCollect(False))
    End Sub

End Class
