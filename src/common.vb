Public Class Common
    Public Enum EButtonImageIndex
        Open
        Save
        Config
        Threshold
        DataCollectStart
        DataCollectStop
        MoveFirest
        MoveLast
        SaveCsv
        IntegratedStart
        IntegratedPause
        IntegratedReset
        Icon
    End Enum

    Public Enum EIntegratedControl
        Start
        Pause
        Reset
    End Enum

    Public Enum EDataCollectTimer
        Idle
        Run
        WaitForExit
    End Enum


    ''' <summary>
    ''' Config stores this as an Integer: _1Min is 0 and _30Min is 1.
    ''' </summary>
    Public Enum EChartScale
        _1Min
        _30Min
    End Enum

    Public Const DefaultConfigFileName As String = "config.xml"

    Public Const InvalidDataLoudness As String = "-100.0"
    Public Const InvalidDataIntegrated As String = "-70.0"
    ''' <summary>
    ''' The last sample index of a run: MainForm stops collecting past it, and ChartManager draws no
    ''' point past it.
    ''' </summary>
    Public Const MaxSampleData As Integer = 72000
End Class
