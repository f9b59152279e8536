Imports Xunit

''' <summary>
''' The checks are made on the program as RunningProgram starts it, and the collection orderer runs
''' them before the other collections. Each test reaches the form only through OnUi or StartOnUi.
''' The second test plays the meter by waiting for what the program sends and answering with a model
''' prompt.
''' </summary>
Public Class StartupTests

    <Fact>
    Public Sub MainWindowOpensWithLoadedSettingsAndChart()
        RunningProgram.OnUi(Sub(f)
                                Assert.True(f.Visible)
                                Assert.Equal(13, f.ImageListButton.Images.Count)
                                For Each name As String In {"Integrated", "Momentary", "Short term"}
                                    Assert.Equal(-99.9, f.Chart1.Series(name).Points(0).YValues(0))
                                Next
                                ' The port comes from the settings that RunningProgram wrote
                                ' before starting the form, so the form must have loaded them.
                                Assert.Equal(RunningProgram.PortName, f.ConfigData.ComPort)
                                Assert.Equal(Color.FromArgb(255, 0, 0), f.TextBoxIntegrated.BackColor)
                                Assert.Equal(600.0, f.Chart1.ChartAreas(0).AxisX.ScaleView.Size)
                            End Sub)
    End Sub

    <Fact>
    Public Sub ConnectSendsModelCheckAndTitleShowsModel()
        ' On connecting, the program first sends three carriage returns. WaitSent then clears the
        ' record, so later waits see only newer output.
        Assert.True(RunningProgram.WaitSent(vbCr & vbCr & vbCr))
        ' A model that the table does not give thresholds leaves the threshold controls disabled.
        RunningProgram.Answer("YLM-ND02TS>" & vbCr)
        Assert.True(RunningProgram.WaitUntil(Function() RunningProgram.OnUi(Function(f) f.Text) = "YLM-Utility - [YLM-ND02TS]"))
        Assert.False(RunningProgram.OnUi(Function(f) f.ButtonOpenThreshold.Enabled))

        ' The check is sent again by hand, and this time a single carriage return is expected.
        RunningProgram.OnUi(Sub(f) f.SerialPortManager1.SendModelCheckCommand())
        Assert.True(RunningProgram.WaitSent(vbCr))
        RunningProgram.Answer("YLM-D102H>" & vbCr)
        Assert.True(RunningProgram.WaitUntil(Function() RunningProgram.OnUi(Function(f) f.Text) = "YLM-Utility - [YLM-D102H]"))
        ' This model does have thresholds in the table, so both the button and the menu item are
        ' expected to turn on.
        Assert.True(RunningProgram.OnUi(Function(f) f.ButtonOpenThreshold.Enabled AndAlso f.ThresholdToolStripMenuItem.Enabled))
    End Sub

    <Fact>
    Public Sub VersionDialogShowsIconAndClosesOnOk()
        ' StartOnUi is used because PerformClick opens a modal dialog, and Invoke would not return
        ' until that dialog closed.
        RunningProgram.StartOnUi(Sub(f) f.VersionToolStripMenuItem.PerformClick())
        Dim dialog As VersionDialog = RunningProgram.Dialog(Function() Global.LoudnessUtilitySoftware.My.MyProject.Forms.VersionDialog)
        Assert.NotNull(dialog)
        RunningProgram.OnUi(Sub(f)
                                Assert.NotNull(dialog.LabelVersionIcon.Image)
                                ' While the modal dialog is open, the main form stays disabled.
                                Assert.False(f.Enabled)
                                dialog.ButtonOK.PerformClick()
                            End Sub)
        Assert.True(RunningProgram.WaitUntil(Function() RunningProgram.OnUi(Function(f) f.Enabled AndAlso Not dialog.Visible)))
    End Sub

End Class
