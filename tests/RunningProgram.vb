Imports System.Collections.Generic
Imports System.IO
Imports System.Reflection
Imports System.Text
Imports System.Threading
Imports Xunit
Imports Xunit.Abstractions

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
<Assembly: TestCollectionOrderer("LoudnessUtilitySoftware.Tests.StartupFirstExitLast", "LoudnessUtilitySoftware.Tests")>

''' <summary>
''' The program as the tests run it: one main form, made through My.Forms as My.MyApplication makes it, on
''' its own UI thread, since SerialPortManager and DataSetManager may be initialised once per process. Its
''' serial port is one end of the socat pair that run.sh starts; the test plays the meter at the other end.
''' </summary>
Public NotInheritable Class RunningProgram
    Public Const PortName As String = "/dev/ttyUSB7"
    Private Const MeterEnd As String = "/tmp/ylm-test-meter"
    Private Shared ReadOnly Sent As New StringBuilder
    Private Shared ReadOnly Meter As FileStream
    Private Shared ReadOnly Form As MainForm
    Public Shared ReadOnly UiThread As Thread

    Shared Sub New()
        Meter = New FileStream(MeterEnd, FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite, 1)
        Dim reader As New Thread(AddressOf ReadMeterEnd) With {.IsBackground = True}
        reader.Start()

        ' The default settings, naming the cable, written by the program's own XmlManager.
        Dim config As New Config
        XmlManager.GetInstance().Initialize()
        XmlManager.GetInstance().OpenXmlFileWithFormLoad(config, "config.xml")
        XmlManager.GetInstance().CreateXmlFile(config, "config.xml")
        config.ComPort = PortName
        XmlManager.GetInstance().OverwriteSaveXmlFile(config)

        ' The UI thread may not touch this class's fields while this constructor runs.
        Dim shown As New ManualResetEvent(False)
        Dim made As MainForm = Nothing
        UiThread = New Thread(Sub()
                                  made = Global.LoudnessUtilitySoftware.My.MyProject.Forms.MainForm
                                  AddHandler made.Shown, Sub() shown.Set()
                                  Application.Run(made)
                              End Sub)
        UiThread.SetApartmentState(ApartmentState.STA)
        UiThread.IsBackground = True
        UiThread.Start()
        shown.WaitOne(TimeSpan.FromSeconds(30))
        Form = made
        DataReceivedStandIn.Start(Function() Form)
    End Sub

    Private Shared Sub ReadMeterEnd()
        Dim buffer(255) As Byte
        Do
            Dim count As Integer = Meter.Read(buffer, 0, buffer.Length)
            SyncLock Sent
                Sent.Append(Encoding.ASCII.GetString(buffer, 0, count))
            End SyncLock
        Loop
    End Sub

    ''' <summary>Runs the action on the program's UI thread, where My.Forms holds this form.</summary>
    Public Shared Sub OnUi(ByVal action As Action(Of MainForm))
        Form.Invoke(action, Form)
    End Sub

    Public Shared Function OnUi(Of T)(ByVal getter As Func(Of MainForm, T)) As T
        Return DirectCast(Form.Invoke(getter, Form), T)
    End Function

    ''' <summary>Starts an action that opens a modal dialog; the result completes when the dialog has closed.</summary>
    Public Shared Function StartOnUi(ByVal action As Action(Of MainForm)) As IAsyncResult
        Return Form.BeginInvoke(action, Form)
    End Function

    Public Shared Function WaitUntil(ByVal condition As Func(Of Boolean)) As Boolean
        Dim deadline As DateTime = DateTime.Now.AddSeconds(5)
        Do Until condition()
            If DateTime.Now > deadline Then Return False
            Thread.Sleep(20)
        Loop
        Return True
    End Function

    ''' <summary>Waits until the program has sent the text to the meter, then forgets what it sent.</summary>
    Public Shared Function WaitSent(ByVal text As String) As Boolean
        Dim found As Boolean = WaitUntil(Function() TakeSent(False).Contains(text))
        TakeSent(True)
        Return found
    End Function

    Public Shared Function TakeSent(ByVal clear As Boolean) As String
        SyncLock Sent
            Dim text As String = Sent.ToString()
            If clear Then Sent.Clear()
            Return text
        End SyncLock
    End Function

    ''' <summary>Writes the meter's reply to the program.</summary>
    Public Shared Sub Answer(ByVal reply As String)
        Dim bytes As Byte() = Encoding.ASCII.GetBytes(reply)
        Meter.Write(bytes, 0, bytes.Length)
        Meter.Flush()
    End Sub

    ''' <summary>
    ''' Puts samples into a new run the way replies do (UpdateLoudnessData), on the UI thread.
    ''' </summary>
    Public Shared Sub Feed(ByVal count As Integer, ByVal momentary As String, ByVal shortTerm As String, ByVal integrated As String)
        OnUi(Sub(f)
                 DataSetManager.GetInstance().ClearDataTable()
                 For i As Integer = 1 To count
                     f.UpdateLoudnessData(momentary, shortTerm, integrated)
                 Next
             End Sub)
    End Sub

    ''' <summary>A mouse click on the chart, as the control receives it.</summary>
    Public Shared Sub ClickChart(ByVal f As MainForm, ByVal button As MouseButtons, ByVal x As Integer, ByVal y As Integer)
        GetType(Control).GetMethod("OnMouseClick", BindingFlags.NonPublic Or BindingFlags.Instance) _
            .Invoke(f.Chart1, New Object() {New MouseEventArgs(button, 1, x, y, 0)})
    End Sub

    ''' <summary>Waits until the program shows the dialog, one of its own default instances (My.Forms).</summary>
    Public Shared Function Dialog(Of T As Form)(ByVal defaultInstance As Func(Of T)) As T
        Dim shown As T = Nothing
        WaitUntil(Function() OnUi(Function(f)
                                      shown = defaultInstance()
                                      Return shown.Visible
                                  End Function))
        Return shown
    End Function
End Class

''' <summary>
''' The start-up tests see the program as it starts, and the exit test ends it; the others run between.
''' </summary>
Public Class StartupFirstExitLast
    Implements ITestCollectionOrderer

    Public Function OrderTestCollections(ByVal testCollections As IEnumerable(Of ITestCollection)) As IEnumerable(Of ITestCollection) _
        Implements ITestCollectionOrderer.OrderTestCollections
        Return testCollections.OrderBy(Function(c) If(c.DisplayName.Contains("StartupTests"), 0, If(c.DisplayName.Contains("ExitTests"), 2, 1))) _
                              .ThenBy(Function(c) c.DisplayName)
    End Function
End Class
