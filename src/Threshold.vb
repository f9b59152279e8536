''' <summary>
''' Dialog for reading and writing an upper and a lower threshold through the shared
''' SerialPortManager instance. Read sends a read command and passes this form to the manager. The
''' reply reaches the form through UpdateUpperThresholdData and UpdateLowerThresholdData, which use
''' Invoke so the controls are changed on the form's UI thread. Write formats both NumericUpDown
''' values as text and sends them in one write command.
''' </summary>
Public Class Threshold

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        Close()
    End Sub

    Private Sub ButtonRead_Click(sender As Object, e As EventArgs) Handles ButtonRead.Click
        ' しきい値読み出しコマンドを送る
        Dim serialPortManager As SerialPortManager = SerialPortManager.GetInstance()
        serialPortManager.SendThresholdReadCommand()
        serialPortManager.SetThresholdDialog(Me)
    End Sub

    Private Sub ButtonWrite_Click(sender As Object, e As EventArgs) Handles ButtonWrite.Click
        ' しきい値書き込みコマンドを送る
        Dim serialPortManager As SerialPortManager = SerialPortManager.GetInstance()

        ' The "00.0" pattern pads to two integer digits and one decimal, e.g. 5.2 becomes "05.2"
        ' and 12.3 stays "12.3".
        Dim upperThreshold As String = NumericUpDownUpperThreshold.Value.ToString("00.0")
        ' Only a value that formats as "00.0" gets a minus sign, so zero is sent as "-00.0".
        If (upperThreshold = "00.0") Then
            upperThreshold = "-" + upperThreshold
        End If

        Dim lowerThreshold As String = NumericUpDownLowerThreshold.Value.ToString("00.0")
        If (lowerThreshold = "00.0") Then
            lowerThreshold = "-" + lowerThreshold
        End If

        serialPortManager.SendThresholdWriteCommand(upperThreshold, lowerThreshold)
    End Sub

    '*
    '*****************************************************************************
    '* しきい値読み出しコマンドによって結果が帰ってきたときの処理
    '*****************************************************************************
    '*
    Delegate Sub RecvUpperThresholdAnaDelegate(ByVal upperThreshold As String)
    Public Sub UpdateUpperThresholdData(ByVal upperThreshold As String)
        Dim updateDelegate As New RecvUpperThresholdAnaDelegate(AddressOf UpdateUpperThresholdDataForm)
        ' Invoke blocks the caller until the update has run on the UI thread. It throws if the
        ' form's window handle does not exist yet.
        Invoke(updateDelegate, upperThreshold)
    End Sub

    Private Sub UpdateUpperThresholdDataForm(ByVal upperThreshold As String)
        ' The string is converted implicitly to Decimal. Text that cannot be parsed throws, and a
        ' value outside the control's Minimum to Maximum range makes the Value setter throw
        ' ArgumentOutOfRangeException.
        NumericUpDownUpperThreshold.Value = upperThreshold
    End Sub

    Delegate Sub RecvLowerThresholdAnaDelegate(ByVal lowerThreshold As String)
    Public Sub UpdateLowerThresholdData(ByVal lowerThreshold As String)
        Dim updateDelegate As New RecvLowerThresholdAnaDelegate(AddressOf UpdateLowerThresholdDataForm)
        Invoke(updateDelegate, lowerThreshold)
    End Sub

    Private Sub UpdateLowerThresholdDataForm(ByVal lowerThreshold As String)
        NumericUpDownLowerThreshold.Value = lowerThreshold

        ' Only the lower-threshold update enables the write button and both inputs, so they become
        ' usable once the lower value has arrived.
        ButtonWrite.Enabled = True
        NumericUpDownUpperThreshold.Enabled = True
        NumericUpDownLowerThreshold.Enabled = True
    End Sub

End Class
