Imports System.Reflection
Imports System.Threading
Imports Xunit

' Runs last (StartupFirstExitLast): it ends the program.
Public Class ExitTests

    <Fact>
    Public Sub ExitClosesThePortAndEndsTheTimerThread()
        ' Read while the UI thread still runs; Exit ends that thread, as the Join below expects.
        Dim port As IO.Ports.SerialPort = RunningProgram.OnUi(Function(f) f.SerialPort)
        Assert.True(port.IsOpen)
        ' Started without waiting, since the click ends the UI thread it runs on.
        RunningProgram.StartOnUi(Sub(f) f.ExitToolStripMenuItem.PerformClick())
        Assert.True(RunningProgram.UiThread.Join(5000))
        Assert.False(port.IsOpen)
        ' The poller's thread is read by reflection from the private field timerThread.
        Dim timer As Thread = GetType(SerialPortManager).GetField("timerThread", BindingFlags.NonPublic Or BindingFlags.Instance) _
                                                       .GetValue(SerialPortManager.GetInstance())
        Assert.True(timer.Join(1000))
    End Sub

End Class
