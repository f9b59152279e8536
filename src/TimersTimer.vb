' Single shared wrapper around a System.Timers.Timer that ticks every 30 ms and logs time.
' Initialize must run before Run, because it attaches the handler and sets the interval; calling
' it twice attaches MyClock twice. Run records the current tenth of a second and starts the timer,
' and Reset stops it.
Imports System
Imports System.Timers

Public Class TimersTimer
    Private Shared timersTimerClass As TimersTimer = New TimersTimer()
    Private Sub New()
    End Sub
    Public Shared Function GetInstance() As TimersTimer
        Return timersTimerClass
    End Function

    Public SerialPortManager1 As SerialPortManager

    Private timer As New System.Timers.Timer
    Private oldMsec As Integer

    Public Sub Initialize()
        SerialPortManager1 = SerialPortManager.GetInstance()

        ' Hook up the Elapsed event for the timer. 
        AddHandler timer.Elapsed, AddressOf MyClock
        timer.Interval = 30
        timer.AutoReset = True
    End Sub

    Public Sub Run()
        Dim dt_now As DateTime = DateTime.Now

        ' Integer division turns milliseconds into a tenth-of-second digit from 0 to 9, e.g. 457
        ' ms gives 4.
        oldMsec = dt_now.Millisecond \ 100
        timer.Enabled = True
    End Sub

    Public Sub Reset()
        timer.Enabled = False
    End Sub

    Public Sub MyClock(ByVal sender As Object, ByVal e As ElapsedEventArgs)
        Dim dt_now As DateTime = DateTime.Now
        Dim newMsec As Integer = dt_now.Millisecond \ 100

        Console.WriteLine(dt_now.Millisecond.ToString("D3"))

        ' With 30 ms ticks the digit changes about every third or fourth tick, and only then is
        ' the new value printed.
        If (oldMsec <> newMsec) Then
            oldMsec = newMsec
            Console.WriteLine(oldMsec)
        End If
    End Sub

End Class
