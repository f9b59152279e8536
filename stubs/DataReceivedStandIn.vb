' STAND-IN for the DataReceived event of System.IO.Ports.SerialPort, compiled into the program only where
' the build is not on Windows: Mono's SerialPort never raises DataReceived. From start-up, one background
' thread polls the port that MainForm hands to SerialPortManager (MainForm.SerialPort) and, while bytes
' wait, calls SerialPortManager.SerialPortDataReceived, one call at a time, as Windows raises the event.
Imports System.Threading

Friend Module DataReceivedStandIn

    Friend Sub Start(ByVal findForm As Func(Of Form))
        Dim poller As New Thread(Sub() Poll(findForm))
        poller.IsBackground = True
        poller.Start()
    End Sub

    Private Sub Poll(ByVal findForm As Func(Of Form))
        Do
            Try
                Dim form As MainForm = TryCast(findForm(), MainForm)
                If form IsNot Nothing AndAlso form.SerialPort.IsOpen AndAlso form.SerialPort.BytesToRead > 0 Then
                    SerialPortManager.GetInstance().SerialPortDataReceived(form.SerialPort, Nothing)
                End If
            Catch ex As Exception
                ' A port or form closed under the poller ends only this pass.
            End Try
            Thread.Sleep(5)
        Loop
    End Sub

End Module

Namespace My
    Partial Friend Class MyApplication
        Private Sub StartDataReceivedStandIn(ByVal sender As Object, ByVal e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            DataReceivedStandIn.Start(Function() MainForm)
        End Sub
    End Class
End Namespace
