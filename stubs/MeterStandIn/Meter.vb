' STAND-IN for the loudness meter at the other end of the serial cable. socat runs it with its standard
' input and output joined to a pseudo-terminal that the program opens as its serial port. It speaks the
' protocol that SerialPortManager speaks, every line ending with CR:
'   CR alone       -> "<model>>"             (the model is the first argument, YLM-D102H if none)
'   D              -> "M,<m>,S,<s>,I,<i>"    (5 characters each, "***.*" where there is no reading)
'   S / P / E      -> nothing; integration starts / pauses / resets
'   R              -> "Threshold UP  <upper>" and "Threshold LO  <lower>"
'   U<upper>, L<lower> -> nothing; the thresholds are kept for the next R
' Momentary loudness is a slow wave in time, short term the mean of the last 30 momentary values, and
' integrated the mean of the momentary values while integration runs.
Imports System.Collections.Generic
Imports System.IO
Imports System.Text

Module Meter

    Private Model As String = "YLM-D102H"
    Private ReadOnly Started As DateTime = DateTime.Now
    Private ReadOnly LastMomentary As New Queue(Of Double)
    Private Integrating As Boolean = False
    Private IntegratedSum As Double = 0
    Private IntegratedCount As Integer = 0
    Private UpperThreshold As String = "-21.0"
    Private LowerThreshold As String = "-27.0"

    Sub Main(ByVal args() As String)
        If args.Length > 0 Then Model = args(0)
        Dim input As Stream = Console.OpenStandardInput()
        Dim output As Stream = Console.OpenStandardOutput()
        Dim line As New StringBuilder
        Dim buffer(255) As Byte
        Do
            Dim count As Integer = input.Read(buffer, 0, buffer.Length)
            If count <= 0 Then Return
            For i As Integer = 0 To count - 1
                If buffer(i) = 13 Then
                    Dim reply As String = Answer(line.ToString())
                    line.Clear()
                    If reply <> "" Then
                        Dim bytes As Byte() = Encoding.ASCII.GetBytes(reply)
                        output.Write(bytes, 0, bytes.Length)
                        output.Flush()
                    End If
                Else
                    line.Append(ChrW(buffer(i)))
                End If
            Next
        Loop
    End Sub

    Private Function Answer(ByVal command As String) As String
        If command = "" Then Return Model & ">" & vbCr
        Select Case command(0)
            Case "D"c
                Return Measure()
            Case "S"c
                Integrating = True
            Case "P"c
                Integrating = False
            Case "E"c
                Integrating = False
                IntegratedSum = 0
                IntegratedCount = 0
            Case "R"c
                Return "Threshold UP  " & UpperThreshold.PadLeft(5) & vbCr & "Threshold LO  " & LowerThreshold.PadLeft(5) & vbCr
            Case "U"c
                UpperThreshold = command.Substring(1)
            Case "L"c
                LowerThreshold = command.Substring(1)
        End Select
        Return ""
    End Function

    Private Function Measure() As String
        Dim seconds As Double = (DateTime.Now - Started).TotalSeconds
        Dim momentary As Double = -23 + 8 * Math.Sin(seconds * 2 * Math.PI / 20) + 2 * Math.Sin(seconds * 2 * Math.PI / 3.7)
        LastMomentary.Enqueue(momentary)
        If LastMomentary.Count > 30 Then LastMomentary.Dequeue()
        Dim shortTerm As Double = 0
        For Each value As Double In LastMomentary
            shortTerm += value
        Next
        shortTerm /= LastMomentary.Count
        If Integrating Then
            IntegratedSum += momentary
            IntegratedCount += 1
        End If
        Dim integrated As String = "***.*"
        If IntegratedCount > 0 Then integrated = Format5(IntegratedSum / IntegratedCount)
        Return "M," & Format5(momentary) & ",S," & Format5(shortTerm) & ",I," & integrated & vbCr
    End Function

    Private Function Format5(ByVal value As Double) As String
        Return value.ToString("0.0", Globalization.CultureInfo.InvariantCulture).PadLeft(5)
    End Function

End Module
