''' <summary>
''' Holds the port name, the chart scale and the RGB components for the three traces. Clone returns
''' a MemberwiseClone copy; since every field is an Integer or an immutable String, the copy shares
''' nothing changeable with the original. CopyValues instead writes each field of source into this
''' existing object, so references already held to it see the new settings.
''' </summary>
Public Class Config
    Public ComPort As String
    Public ChartScale As Integer

    Public IntegratedColorRed As Integer
    Public IntegratedColorGreen As Integer
    Public IntegratedColorBlue As Integer
    Public MomentaryColorRed As Integer
    Public MomentaryColorGreen As Integer
    Public MomentaryColorBlue As Integer
    Public ShortTermColorRed As Integer
    Public ShortTermColorGreen As Integer
    Public ShortTermColorBlue As Integer

    Public Function Clone() As Config
        Return DirectCast(MemberwiseClone(), Config)
    End Function

    Public Sub CopyValues(ByVal source As Config)
        ComPort = source.ComPort
        ChartScale = source.ChartScale
        IntegratedColorRed = source.IntegratedColorRed
        IntegratedColorGreen = source.IntegratedColorGreen
        IntegratedColorBlue = source.IntegratedColorBlue
        MomentaryColorRed = source.MomentaryColorRed
        MomentaryColorGreen = source.MomentaryColorGreen
        MomentaryColorBlue = source.MomentaryColorBlue
        ShortTermColorRed = source.ShortTermColorRed
        ShortTermColorGreen = source.ShortTermColorGreen
        ShortTermColorBlue = source.ShortTermColorBlue
    End Sub

End Class
