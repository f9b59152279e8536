' A singleton drives one measuring device over a serial port with CR-terminated ASCII commands,
' and parses its CR-terminated reply lines. A background thread sends "D" about every 100 ms while
' collection runs. The port's DataReceived handler splits incoming bytes at CR and passes each
' line to a parser chosen by the shared WaitState. The send methods set WaitState to say which
' reply is expected. Results go to the main form or the threshold dialog, so SetMainForm and
' SetThresholdDialog must be called before replies of those kinds arrive.
Imports System.IO.Ports

Public Class SerialPortManager


    ''' <summary>
    ''' Says how the next received line is parsed; None drops it.
    ''' </summary>
    Private Enum IWaitState
        None = 0
        Model = 1
        LoudnessData = 2
        Threshold = 3
    End Enum

    ''' <summary>
    ''' Created with the instance and started by initialize; a Thread can be started only once.
    ''' </summary>
    Private timerThread As New System.Threading.Thread(AddressOf DataCollectTimer)

    ''' <summary>
    ''' timeGetTime returns milliseconds since system start; only its value modulo 1000 is used.
    ''' </summary>
    Private Declare Function timeGetTime Lib "winmm.dll" Alias "timeGetTime" () As UInteger    'WindowsAPIの関数宣言
    Private Declare Sub Sleep Lib "kernel32.dll" (ByVal dwMilliseconds As Integer)                      'WindowsAPIの関数宣言
    Public DataSetManager1 As DataSetManager
    ''' <summary>
    ''' Holds the bytes after the last CR, carried over to the next DataReceived event.
    ''' </summary>
    Public serialPortReadStr As String = ""                                              'データ受信用
    Private WithEvents serialPort As New System.IO.Ports.SerialPort()            'SerialPortオブジェクトを作成

    ''' <summary>
    ''' Written by DataCollect and the Send*Command methods, read by ReceiveDataAnalyze.
    ''' </summary>
    Private WaitState As IWaitState = IWaitState.None

    ''' <summary>
    ''' New Byte(1024) gives 1025 elements, since VB takes the upper bound.
    ''' </summary>
    Private RecvDataBuff As Byte() = New Byte(1024) {}

    Private callerForm As MainForm                            '呼び出し元のFormを保存
    Private ThresholdDialog As Threshold                            '呼び出し元のFormを保存


    ''' <summary>
    ''' Shared with the polling thread: Run sends polls, WaitForExit ends the loop, and other values
    ''' leave it idling.
    ''' </summary>
    Private DataCollectState As Integer = Common.EDataCollectTimer.Idle

    '基本的にはシングルトンクラス
    Private Shared Instance As New SerialPortManager
    ''' <summary>
    ''' The constructor is private, so Instance is the only object and GetInstance always returns
    ''' it.
    ''' </summary>
    Private Sub New()
    End Sub

    Public Shared Function GetInstance() As SerialPortManager
        Return Instance
    End Function

#Region "初期化関連"

    ''' <summary>
    ''' Call once; a second call throws ThreadStateException.
    ''' </summary>
    Public Sub initialize()
        timerThread.Start()
    End Sub

    ''' <summary>
    ''' The loop ends on its next pass, within about 16 ms; this does not wait for it. A later
    ''' DataCollect call overwrites this state.
    ''' </summary>
    Public Sub ExitTimerThread()
        DataCollectState = Common.EDataCollectTimer.WaitForExit 'スレッド終了状態へ移行
    End Sub
    Public Sub SetMainForm(ByVal mf As MainForm)
        callerForm = mf
    End Sub


    ''' <summary>
    ''' Because serialPort is WithEvents, assigning it moves the DataReceived handler to the new
    ''' object.
    ''' </summary>
    Public Sub SetSerialPort(ByVal serial As SerialPort)
        serialPort = serial
    End Sub
#End Region

#Region "シリアルポート操作に関する関数群"


    Public Function GetSerialPortName() As Object
        Return serialPort.PortName
    End Function



    ''' <summary>
    ''' Any exception from the PortName setter shows a message and returns False.
    ''' </summary>
    Public Function SetSerialPortName(ByVal portName As String) As Object
        Try
            serialPort.PortName = portName
            Return True
        Catch ex As Exception
            MessageBox.Show("ポート名が正しくありません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return False

    End Function

    ''' <summary>
    ''' Opens only a name found among the system's port names. A name missing from that list leaves
    ''' the port closed and reaches the "does not exist" message. A failed Open reports the port as
    ''' in use.
    ''' </summary>
    Public Function PortOpen() As Object

        If serialPort.PortName = "" Then
            MessageBox.Show("ポート名を入力して下さい。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

        For Each portName As String In My.Computer.Ports.SerialPortNames
            If serialPort.PortName = portName Then
                Try
                    serialPort.Open()
                Catch ex As Exception
                    MessageBox.Show(" ポート ： " + serialPort.PortName + " は使用中です。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End Try

            End If
        Next portName

        If serialPort.IsOpen = False Then
            MessageBox.Show(" ポート ： " + serialPort.PortName + " は存在しません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If


        '接続できた場合true
        Return True
    End Function
    Public Sub PortClose()
        If serialPort.IsOpen = True Then
            serialPort.Close()
        End If
    End Sub


    Public Sub SetDataCollectTimer(ByVal time As Integer)

    End Sub

    ''' <summary>
    ''' True sends one "D" at once, without waiting for the timer's next slot. False sets None, so
    ''' later replies are dropped.
    ''' </summary>
    Public Sub DataCollect(ByVal ctrl As Boolean)
        If ctrl = True Then
            DataCollectState = Common.EDataCollectTimer.Run
            WaitState = IWaitState.LoudnessData
            Dim sendStr As String
            sendStr = "D"
            sendStr += vbCr
            SerialSendWithString(sendStr)
        Else
            DataCollectState = Common.EDataCollectTimer.Idle
            WaitState = IWaitState.None
        End If

    End Sub

    ''' <summary>
    ''' The slot number is the hundreds digit of milliseconds mod 1000, 0 to 9; for example 123456
    ''' gives 456 and then 4. When the slot changes, "D" is sent. A change from 9 to 0 gives pre-now
    ''' = 9 and is normal. Any other drop, or a rise of more than one (3 to 5), means a slot was
    ''' skipped, and "Error" is logged.
    ''' </summary>
    Private Sub DataCollectTimer()

        ' Taking the start slot first makes the first send wait for the next slot change.
        Dim tgtickPre As Long = (timeGetTime() Mod 1000) \ 100
        Dim tgtickNow As Long

        While 1
            tgtickNow = (timeGetTime() Mod 1000) \ 100             'Now時刻を更新
            ' The trailing CR rewrites the same console line on each pass.
            Console.Write((timeGetTime() Mod 1000).ToString("D3") + vbCr)   '表示用
            If DataCollectState = Common.EDataCollectTimer.Run Then
                If tgtickPre <> tgtickNow Then                  'pre時刻と，Now時刻が異なっていたら
                    If tgtickPre > tgtickNow Then
                        If tgtickPre - tgtickNow <> 9 Then
                            Console.WriteLine("Error")
                        End If
                    ElseIf tgtickPre < tgtickNow Then
                        If tgtickNow - tgtickPre > 1 Then
                            Console.WriteLine("Error")
                        End If
                    End If

                    tgtickPre = tgtickNow                       'Pre時刻を更新
                    Dim sendStr As String
                    sendStr = "D"
                    sendStr += vbCr
                    SerialSendWithString(sendStr)

                End If
            ElseIf DataCollectState = Common.EDataCollectTimer.WaitForExit Then
                Exit Sub
            End If

            ' 16 ms sleeps give several passes per 100 ms slot, so each change is seen.
            Sleep(16)


        End While

    End Sub


    ''' <summary>
    ''' Write errors, such as writing to a closed port, are ignored.
    ''' </summary>
    Private Sub SerialSendWithString(ByVal str As String)

        Try
            serialPort.Write(str)
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' length counts the CR itself. For "AB" CR "C", the line "AB"+CR goes to ReceiveDataAnalyze,
    ''' then "C" is kept in serialPortReadStr for the next event.
    ''' </summary>
    Public Sub SerialPortDataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles serialPort.DataReceived
        ' With no bytes waiting, num is -1: the array is empty, the loop is skipped and nothing is
        ' appended.
        Dim num As Integer = serialPort.BytesToRead - 1
        Dim tmpByte As Byte() = New Byte(num) {}

        serialPort.Read(tmpByte, 0, tmpByte.GetLength(0))

        Dim head As Integer = 0
        Dim length As Integer = 1

        For i As Integer = 0 To num
            If tmpByte(i) = &HD Then
                serialPortReadStr += System.Text.Encoding.UTF8.GetString(tmpByte, head, length)
                ReceiveDataAnalyze(serialPortReadStr)
                serialPortReadStr = ""

                head = i + 1
                length = 1
            Else
                'CRがない場合文字をためて順次追加する
                length += 1
            End If
        Next

        'CRがない場合文字を列を保存
        If length > 0 Then
            serialPortReadStr += System.Text.Encoding.UTF8.GetString(tmpByte, head, (length - 1))
        End If


    End Sub

    ''' <summary>
    ''' Lines passed in still end with CR; each parser searches with IndexOf, so the CR does not
    ''' matter.
    ''' </summary>
    Private Sub ReceiveDataAnalyze(ByVal str As String)
        Select Case WaitState
            Case IWaitState.None
            Case IWaitState.Model
                Dim reStr As String = ""
                Dim ret As Object = AnalyzeModelData(str, reStr)
                If ret = True Then
                    callerForm.UpdateModelData(reStr)
                End If

            Case IWaitState.LoudnessData
                Dim retM As Object

                Dim loudnessDataM As String = ""
                Dim loudnessDataS As String = ""
                Dim loudnessDataI As String = ""

                retM = AnalyzeLoudnessData(str, loudnessDataM, loudnessDataS, loudnessDataI)
                If retM = True Then
                    callerForm.UpdateLoudnessData(loudnessDataM, loudnessDataS, loudnessDataI)
                End If

            Case IWaitState.Threshold
                Dim retUp As Object
                Dim retLo As Object
                Dim upperThresholdData As String = ""
                Dim lowerThresholdData As String = ""

                ' Both parsers run on every line, so a line holding either label updates the
                ' dialog.
                retUp = AnalyzeUpperThresholdData(str, upperThresholdData)
                If retUp = True Then
                    ThresholdDialog.UpdateUpperThresholdData(upperThresholdData)
                End If
                retLo = AnalyzeLowerThresholdData(str, lowerThresholdData)
                If retLo = True Then
                    ThresholdDialog.UpdateLowerThresholdData(lowerThresholdData)
                End If

        End Select
    End Sub


    ''' <summary>
    ''' Returns the text before the first "&gt;", e.g. "ABC&gt;" gives "ABC". A leading "&gt;" gives
    ''' an empty model and still True.
    ''' </summary>
    Private Function AnalyzeModelData(ByVal str As String, ByRef model As String) As Object
        Dim index As Integer
        Dim dataStr As String

        dataStr = ">"
        index = str.IndexOf(dataStr)
        If index = -1 Then
            Return False
        Else
            model = str.Substring(0, index)
        End If

        Return True

    End Function

    ''' <summary>
    ''' Each field is the 5 characters after the first "M,", "S," or "I,". For example, "M,-23.4
    ''' S,-20.1 I,-22.0" gives "-23.4", "-20.1" and "-22.0". The device's asterisk placeholders
    ''' become the Common invalid values. A missing label or too few characters returns False, but
    ''' outputs assigned before that point stay set.
    ''' </summary>
    Private Function AnalyzeLoudnessData(ByVal str As String, ByRef momentary As String, ByRef shortTerm As String, ByRef Integrated As String) As Object
        Dim index As Integer
        Dim dataStr As String
        Dim pickupStr As String

        dataStr = "M,"
        index = str.IndexOf(dataStr)
        If index = -1 Then
            Return False
        End If

        index += 2

        If str.Length - index < 5 Then
            Return False
        End If
        pickupStr = str.Substring(index, 5)
        If pickupStr = "***.*" Or pickupStr = "-**.*" Then
            momentary = Common.InvalidDataLoudness
        Else
            momentary = pickupStr
        End If


        dataStr = "S,"
        index = str.IndexOf(dataStr)
        If index = -1 Then
            Return False
        End If

        index += 2
        If str.Length - index < 5 Then
            Return False
        End If
        pickupStr = str.Substring(index, 5)
        If pickupStr = "***.*" Or pickupStr = "-**.*" Then
            shortTerm = Common.InvalidDataLoudness
        Else
            shortTerm = pickupStr
        End If


        dataStr = "I,"
        index = str.IndexOf(dataStr)
        If index = -1 Then
            Return False
        End If

        index += 2

        If str.Length - index < 5 Then
            Return False
        End If
        pickupStr = str.Substring(index, 5)
        If pickupStr = "***.*" Or pickupStr = "-**.*" Then
            Integrated = Common.InvalidDataIntegrated
        Else
            Integrated = pickupStr
        End If


        Return True
    End Function

    Private Sub AnalyzeRecvData()
        Select Case WaitState
            Case IWaitState.None

            Case IWaitState.Model

            Case IWaitState.LoudnessData
                Dim tmp As Byte
                tmp = RecvDataBuff(0)
        End Select
    End Sub

#End Region

#Region "統合計測器制御に関する関数群"

    ''' <summary>
    ''' Replies are parsed as threshold text from here on, including replies that arrive later to
    ''' "D" polls.
    ''' </summary>
    Public Sub SendThresholdReadCommand()
        Dim sendStr As String
        sendStr = "R"
        sendStr += vbCr
        SerialSendWithString(sendStr)

        WaitState = IWaitState.Threshold

    End Sub

    ''' <summary>
    ''' Sends both values in one write. For example, "-10.0" and "-30.0" give "U-10.0" CR "L-30.0"
    ''' CR. WaitState is left unchanged.
    ''' </summary>
    Public Sub SendThresholdWriteCommand(ByVal upper As String, ByVal lower As String)
        Dim sendStr As String

        sendStr = ""
        sendStr += "U"
        sendStr += upper
        sendStr += vbCr

        sendStr += "L"
        sendStr += lower
        sendStr += vbCr

        SerialSendWithString(sendStr)

    End Sub


    ''' <summary>
    ''' Sends three bare CRs, then waits for a line containing "&gt;".
    ''' </summary>
    Public Sub SendModelCheckCommand()
        Dim sendStr As String

        sendStr = vbCr
        SerialSendWithString(sendStr)
        SerialSendWithString(sendStr)
        SerialSendWithString(sendStr)

        WaitState = IWaitState.Model


    End Sub

    ''' <summary>
    ''' An unmatched value sends a lone CR.
    ''' </summary>
    Public Sub IntegratedControl(ByVal ctrl As Common.EIntegratedControl)
        Dim sendStr As String
        sendStr = ""
        Select Case ctrl
            Case Common.EIntegratedControl.Start
                sendStr = "S"
            Case Common.EIntegratedControl.Pause
                sendStr = "P"
            Case Common.EIntegratedControl.Reset
                sendStr = "E"
        End Select
        sendStr += vbCr
        SerialSendWithString(sendStr)
    End Sub

#End Region

#Region "サブウィンドウから呼び出す関数群"
    Public Sub SetThresholdDialog(ByVal th As Threshold)
        ThresholdDialog = th
    End Sub


#End Region

#Region "資料照合用テスト関数"
    ''' <summary>
    ''' The label is 14 characters with two trailing spaces, hence the += 14. For example,
    ''' "Threshold UP  -10.0" gives "-10.0".
    ''' </summary>
    Public Function AnalyzeUpperThresholdData(ByVal str As String, ByRef upperThreshold As String) As Object
        Dim index As Integer
        Dim dataStr As String

        dataStr = "Threshold UP  "
        index = str.IndexOf(dataStr)
        If index = -1 Then
            Return False
        End If

        index += 14

        If str.Length - index < 5 Then
            Return False
        End If
        upperThreshold = str.Substring(index, 5)

        Return True
    End Function

    ''' <summary>
    ''' Same layout as the upper threshold, with the label "Threshold LO  ".
    ''' </summary>
    Public Function AnalyzeLowerThresholdData(ByVal str As String, ByRef lowerThreshold As String) As Object
        Dim index As Integer
        Dim dataStr As String

        dataStr = "Threshold LO  "
        index = str.IndexOf(dataStr)
        If index = -1 Then
            Return False
        End If

        index += 14

        If str.Length - index < 5 Then
            Return False
        End If
        lowerThreshold = str.Substring(index, 5)

        Return True
    End Function


#End Region


End Class
