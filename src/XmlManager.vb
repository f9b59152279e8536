' Loads and saves the application's Config object as XML with XmlSerializer, writing UTF-8 without
' a byte order mark. Initialize must be called first: it sets the default file name and the
' per-user folder. accessFileName and accessFilePath then track the last file read or saved
' successfully. That location seeds the open and save dialogs and is the target of
' OverwriteSaveXmlFile. Every successful load passes through xmlErrorCheck, which repairs invalid
' fields in place. The start-up load creates the folder and, when the file cannot be read, writes
' a file of defaults.
Imports System
Imports System.IO
Imports System.Text
Imports System.Xml
Imports System.Xml.Serialization

Public Class XmlManager

    ''' <summary>
    ''' These two fields are updated only by Initialize and SetAccessFileInfo, i.e. after a
    ''' successful read or a successful Save As.
    ''' </summary>
    Private accessFileName As String = ""
    Private accessFilePath As String = ""

    Private Shared xmlManager As XmlManager = New XmlManager()
    Private Sub New()
    End Sub
    Public Shared Function GetInstance() As XmlManager
        Return xmlManager
    End Function

    Public Sub Initialize()
        accessFileName = Common.DefaultConfigFileName

        Dim usersPath As String = "C:\Users\"
        Dim appDataPath As String = "\AppData\Local\Mellavik\YLM-Utility"
        accessFilePath = usersPath & Environment.UserName & appDataPath
    End Sub

    ''' <summary>
    ''' Splits a full path into its two parts, e.g. "D:\cfg\a.xml" becomes "a.xml" and "D:\cfg".
    ''' </summary>
    Private Sub SetAccessFileInfo(ByVal fullPath As String)
        accessFileName = Path.GetFileName(fullPath)
        accessFilePath = Path.GetDirectoryName(fullPath)
    End Sub

    ''' <summary>
    ''' Repairs the deserialized values in place. A ComPort of "" or Nothing (VB string equality
    ''' treats both alike) becomes COM1. Any ChartScale other than the two known scales becomes 1
    ''' minute.
    ''' </summary>
    Private Sub xmlErrorCheck(ByRef config As Config)
        ' config.COM_PORT チェック
        If (config.ComPort = "") Then
            config.ComPort = "COM1"
        End If

        ' config.ChartScale チェック
        If (config.ChartScale <> Common.EChartScale._1Min) And (config.ChartScale <> Common.EChartScale._30Min) Then
            config.ChartScale = Common.EChartScale._1Min
        End If

        ' config.IntegratedColorRed チェック
        xmlColorValueErrorCheck(config.IntegratedColorRed)
        xmlColorValueErrorCheck(config.IntegratedColorGreen)
        xmlColorValueErrorCheck(config.IntegratedColorBlue)

        xmlColorValueErrorCheck(config.MomentaryColorRed)
        xmlColorValueErrorCheck(config.MomentaryColorGreen)
        xmlColorValueErrorCheck(config.MomentaryColorBlue)

        xmlColorValueErrorCheck(config.ShortTermColorRed)
        xmlColorValueErrorCheck(config.ShortTermColorGreen)
        xmlColorValueErrorCheck(config.ShortTermColorBlue)
    End Sub

    Private Sub xmlColorValueErrorCheck(ByRef color As Integer)
        ' Out-of-range channels are reset, not clamped, e.g. 300 and -1 both become 0, while 255
        ' stays.
        If (color < 0) Or (color > 255) Then
            color = 0
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when the chosen file was deserialized. Cancel and any other dialog result
    ''' return False.
    ''' </summary>
    Public Function xmlOpenDialog(ByRef config As Config)
        Dim openFileDialog As OpenFileDialog = New OpenFileDialog()
        Dim result As DialogResult

        With openFileDialog
            .InitialDirectory = accessFilePath
            .Filter = "xml files(*.xml)|*.xml|すべてのファイル(*.*)|*.*"
            .FilterIndex = 1
            .Title = "開くファイルを選択してください"
            .RestoreDirectory = True
            .CheckFileExists = True
            .CheckPathExists = True
        End With

        result = openFileDialog.ShowDialog()
        If (result = Windows.Forms.DialogResult.OK) Then
            ' Passing False means an unreadable chosen file leaves the current config and the
            ' default file untouched.
            Return OpenXmlFile(config, openFileDialog.FileName, False)
        ElseIf (result = Windows.Forms.DialogResult.Cancel) Then
            Return False
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Start-up load. CreateDirectory does nothing if the folder exists, and it ensures the
    ''' default-file fallback in OpenXmlFile has a folder to write into.
    ''' </summary>
    Public Function OpenXmlFileWithFormLoad(ByRef config As Config, ByVal fileName As String)
        Directory.CreateDirectory(accessFilePath)

        Dim fullPath As String = Path.Combine(accessFilePath, fileName)
        Return OpenXmlFile(config, fullPath)
    End Function

    Private Function OpenXmlFile(ByRef config As Config, ByVal fullPath As String, Optional ByVal createWhenUnreadable As Boolean = True)

        Try
            Dim xmlSerializer As New XmlSerializer(GetType(Config))
            ' ByRef replaces the caller's object with the deserialized one. Using closes the file
            ' even when it cannot be read, so the fallback below can rewrite it.
            Using sr As New StreamReader(fullPath, New UTF8Encoding(False))
                config = DirectCast(xmlSerializer.Deserialize(sr), Config)
            End Using

            ' Recording the path here makes later overwrite saves go back to the file just loaded.
            SetAccessFileInfo(fullPath)
            xmlErrorCheck(config)

            Return True
        Catch ex As Exception

            ' At start-up a missing or malformed config.xml resets config to defaults and rewrites
            ' it. A file chosen in the open dialog that cannot be read leaves config and config.xml
            ' as they are.
            If createWhenUnreadable Then CreateXmlFile(config, Common.DefaultConfigFileName)

            Return False
        End Try
    End Function

    ''' <summary>
    ''' The dialog opens on the last used file. The file is written only when the user confirms with
    ''' OK.
    ''' </summary>
    Public Sub SaveAsXmlFile(ByVal config As Config)
        Dim saveFileDialog As SaveFileDialog = New SaveFileDialog()

        With saveFileDialog
            .InitialDirectory = accessFilePath
            .FileName = accessFileName
            .Filter = "xml files(*.xml)|*.xml|すべてのファイル(*.*)|*.*"
            .FilterIndex = 1
            .Title = "保存先のファイルを選択してください"
            .OverwritePrompt = True
            .CheckPathExists = True
        End With

        If (saveFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            SaveXmlFile(config, saveFileDialog.FileName)
        End If
    End Sub

    Private Sub SaveXmlFile(ByVal config As Config, ByVal fullPath As String)
        Dim xmlSerializer As New XmlSerializer(GetType(Config)) 'Serializerオブジェクトの作成

        Try
            ' Passing False to the StreamWriter replaces any existing content. Any exception,
            ' whatever its cause, shows the same message and leaves the access info unchanged.
            Dim sw As New StreamWriter(fullPath, False, New UTF8Encoding(False)) 'Streamの作成
            xmlSerializer.Serialize(sw, config) 'Serialize  
            sw.Close() 'Streamを閉じる

            ' Reached only after a successful write, so Save As moves the overwrite target to the
            ' new file.
            SetAccessFileInfo(fullPath)
        Catch ex As Exception
            MessageBox.Show("別プロセスで使用されているためアクセスできません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Public Sub OverwriteSaveXmlFile(ByVal config As Config)
        Dim xmlSerializer As New XmlSerializer(GetType(Config)) 'Serializerオブジェクトの作成

        Try
            ' Writes to the last recorded location without changing it.
            Dim fullPath As String = Path.Combine(accessFilePath, accessFileName)
            Dim sw As New StreamWriter(fullPath, False, New UTF8Encoding(False)) 'Streamの作成
            xmlSerializer.Serialize(sw, config) 'Serialize  
            sw.Close() 'Streamを閉じる
        Catch ex As Exception
            MessageBox.Show("別プロセスで使用されているためアクセスできません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Overwrites every field of the caller's config with defaults before saving: COM1, 1-minute
    ''' scale, integrated red, momentary green and short-term blue.
    ''' </summary>
    Public Sub CreateXmlFile(ByRef config As Config, ByVal fileName As String)
        Dim fullPath As String = Path.Combine(accessFilePath, fileName)

        With config
            .ComPort = "COM1"

            .ChartScale = Common.EChartScale._1Min

            .IntegratedColorRed = 255
            .IntegratedColorGreen = 0
            .IntegratedColorBlue = 0

            .MomentaryColorRed = 0
            .MomentaryColorGreen = 255
            .MomentaryColorBlue = 0

            .ShortTermColorRed = 0
            .ShortTermColorGreen = 0
            .ShortTermColorBlue = 255
        End With

        Dim xmlSerializer As New XmlSerializer(GetType(Config)) 'Serializerオブジェクトの作成
        ' There is no Try here, so a failed write propagates to the caller. When called from
        ' OpenXmlFile's Catch block, the exception escapes OpenXmlFile.
        Dim sw As New StreamWriter(fullPath, False, New UTF8Encoding(False)) 'Streamの作成
        xmlSerializer.Serialize(sw, config) 'Serialize  
        sw.Close() 'Streamを閉じる
    End Sub

End Class
