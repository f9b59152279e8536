Imports System.IO
Imports Xunit

''' <summary>
''' Each test drives XmlManager directly against one settings file, calling Initialize before it
''' loads or saves, then filling a Config and checking the values. OpenXmlFileWithFormLoad returns
''' False for a missing or unparsable file, and the tests expect it to then put defaults into the
''' Config and write them, so that the next load returns True. All tests share the one file through
''' the single XmlManager instance.
''' </summary>
Public Class SettingsFileTests
    ' The folder that XmlManager.Initialize names, below the working folder here.
    Private Shared ReadOnly Folder As String = "C:\Users\" & Environment.UserName & "\AppData\Local\Mellavik\YLM-Utility"
    Private Shared ReadOnly SettingsFile As String = Path.Combine(Folder, "config.xml")
    Private ReadOnly Xml As XmlManager = XmlManager.GetInstance()

    <Fact>
    Public Sub MissingOrBrokenSettingsFileIsWrittenWithDefaults()
        Directory.CreateDirectory(Folder)
        ' Nothing stands for a missing file and the cut-off XML for a broken one, and both must
        ' end the same way.
        For Each broken As String In {Nothing, "<Config><ChartScale>1"}
            If broken Is Nothing Then File.Delete(SettingsFile) Else File.WriteAllText(SettingsFile, broken)
            Xml.Initialize()
            ' The port and scale given here are not the defaults, so the asserts show that a
            ' failed load overwrites what the caller set.
            Dim config As New Config With {.ComPort = "/dev/ttyUSB3", .ChartScale = 1}
            Assert.False(Xml.OpenXmlFileWithFormLoad(config, "config.xml"))
            Assert.Equal("COM1", config.ComPort)

            Dim reread As New Config
            ' This second load succeeds only if the failed load wrote a readable file.
            Assert.True(Xml.OpenXmlFileWithFormLoad(reread, "config.xml"))
            ' The expected defaults are port COM1, scale 0, and integrated, momentary and
            ' short-term colours of pure red, green and blue.
            Assert.Equal({"COM1", "0", "255,0,0", "0,255,0", "0,0,255"},
                         {reread.ComPort, CStr(reread.ChartScale),
                          String.Join(",", reread.IntegratedColorRed, reread.IntegratedColorGreen, reread.IntegratedColorBlue),
                          String.Join(",", reread.MomentaryColorRed, reread.MomentaryColorGreen, reread.MomentaryColorBlue),
                          String.Join(",", reread.ShortTermColorRed, reread.ShortTermColorGreen, reread.ShortTermColorBlue)})
        Next
    End Sub

    <Fact>
    Public Sub OutOfRangeValuesAreRepairedOnLoad()
        Xml.Initialize()
        ' An empty port, scale 2, 300 and -1 are all out of range, while 255 is the upper bound
        ' and must survive; 300 is expected to come back as 0, not 255.
        Xml.OverwriteSaveXmlFile(New Config With {.ComPort = "", .ChartScale = 2, .IntegratedColorRed = 300, .MomentaryColorGreen = -1, .ShortTermColorBlue = 255})
        Dim loaded As New Config
        Assert.True(Xml.OpenXmlFileWithFormLoad(loaded, "config.xml"))
        Assert.Equal("COM1", loaded.ComPort)
        Assert.Equal(0, loaded.ChartScale)
        Assert.Equal(0, loaded.IntegratedColorRed)
        Assert.Equal(0, loaded.MomentaryColorGreen)
        Assert.Equal(255, loaded.ShortTermColorBlue)
    End Sub

    <Fact>
    Public Sub SaveWritesOverTheFileLastLoaded()
        Xml.Initialize()
        Xml.OverwriteSaveXmlFile(New Config With {.ComPort = "COM1"})
        Xml.Initialize()
        Dim config As New Config
        Assert.True(Xml.OpenXmlFileWithFormLoad(config, "config.xml"))
        config.ChartScale = 1
        config.MomentaryColorRed = 17
        ' OverwriteSaveXmlFile is given no file name, so it must write to the file opened just
        ' before.
        Xml.OverwriteSaveXmlFile(config)

        Xml.Initialize()
        Dim reread As New Config
        Assert.True(Xml.OpenXmlFileWithFormLoad(reread, "config.xml"))
        Assert.Equal(1, reread.ChartScale)
        Assert.Equal(17, reread.MomentaryColorRed)
    End Sub

End Class
